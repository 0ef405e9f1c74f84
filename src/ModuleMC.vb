''' <summary>
''' Turns a lock access request held in the shared CodeN structure into a numeric code. MakeCode has
''' ReviseDST adjust the start date, hours and count for daylight saving in the chosen time zone. It
''' then packs them with a type prefix and a four-bit checksum into two 16-bit blocks and enciphers
''' those with Encrypt_Proc, keyed by the lock's key code. Encrypt_Proc expands the key into 26
''' subkeys and runs 12 rounds of XOR, rotation and addition. Callers fill CodeN before MakeCode,
''' which writes its results back there.
''' </summary>
Module ModuleMC
    ''' <summary>
    ''' Shared module state: callers set the request fields, and MakeCode and ReviseDST read them
    ''' and write KeyCode, DST, CheckSum, GuestID or CodeID and Code back into this one instance.
    ''' </summary>
    Public CodeN As CodeInf
    ''' <summary>
    ''' Hours and counts are held as text and converted to numbers only where they are parsed or
    ''' packed.
    ''' </summary>
    Structure CodeInf
        Dim UserName As String
        Dim SiteLocation As String
        ''' <summary>
        ''' LockName and SiteLocation are passed together to GetKeyCode and to the guest-ID and
        ''' code-ID getters and setters.
        ''' </summary>
        Dim LockName As String
        ''' <summary>
        ''' Overwritten by MakeCode from GetKeyCode; its first six characters become key bytes, so
        ''' they must be decimal digits.
        ''' </summary>
        Dim KeyCode As String
        ''' <summary>
        ''' Result of MakeCode: the enciphered 32 bits as a decimal string, zero-padded to at least
        ''' ten characters.
        ''' </summary>
        Property Code As String
        ''' <summary>
        ''' A string from "0" to "10"; both MakeCode and ReviseDST group "2","5","8", "3","6","9"
        ''' and "4","7","10", and any other value makes both return False.
        ''' </summary>
        Property CodeType As String
        ''' <summary>
        ''' Set by MakeCode to the packed value Mod 16, which is its last four bits, stored as text.
        ''' </summary>
        Dim CheckSum As String
        ''' <summary>
        ''' Entered first valid day; ReviseDST may move it back one day when the one-hour shift
        ''' crosses midnight.
        ''' </summary>
        Property StartDate As Date
        ''' <summary>
        ''' Start hour as text; it is appended to a date with ":00" for parsing and packed into 5
        ''' bits, so it must be a whole hour from 0 to 23.
        ''' </summary>
        Dim ValidTimeFrom As String
        ''' <summary>
        ''' End hour in the same form; together with ValidTimeFrom "0", the value "23" marks a
        ''' whole-day window that the daily and monthly types never shift.
        ''' </summary>
        Dim ValidTimeTo As String
        ''' <summary>
        ''' A count of days for types "0" and "2","5","8", but months for "3","6","9", where
        ''' ReviseDST adds it with DateInterval.Month. Type "1" packs it in 10 bits; the other types
        ''' give it only 5 bits, so at most 31.
        ''' </summary>
        Property NumberOfDaysOrMonths As Integer
        ''' <summary>
        ''' Filled by MakeCode for type "1" from GetGuestID and packed in 5 bits; it cycles from 0
        ''' to 19.
        ''' </summary>
        Dim GuestID As String
        ''' <summary>
        ''' Filled by MakeCode for types "4","7","10" from GetCodeID and packed twice, once in each
        ''' hour field.
        ''' </summary>
        Dim CodeID As String
        ''' <summary>
        ''' Packed into the last 5 bits for types "4","7","10", so its low four bits also become the
        ''' checksum.
        ''' </summary>
        Dim CodeMarking As String
        ''' <summary>
        ''' "1" when ReviseDST cannot shift the window as a whole; MakeCode then asks the user
        ''' before going on.
        ''' </summary>
        Dim DST As String
        Dim LockModel As String
        ''' <summary>
        ''' Compared with each zone's Id in ReviseDST.
        ''' </summary>
        Dim TimeZone As String
    End Structure

    ' 目前的時區資訊
    Private _tzi As TimeZoneInfo
    ' 支援的時區資訊清單
    Private timeZoneInfos As TimeZoneInfo() = TimeZoneInfo.GetTimeZones()

    ' 使用指定識別碼的時區資訊排列
    Public Property Tzi() As TimeZoneInfo
        Get
            Return _tzi
        End Get
        Set(ByVal value As TimeZoneInfo)
            ' Assigning a zone whose Id matches the current one keeps the existing instance; while
            ' Tzi is Nothing, any zone is stored.
            If Not (Tzi Is Nothing) AndAlso Tzi.Id = value.Id Then Return
            _tzi = value
        End Set
    End Property


    ''' <summary>
    ''' Left-pads with zeros to iBit characters, e.g. ("101", 5) gives "00101". A longer string
    ''' comes back unchanged rather than cut, so a value too wide for its bit field lengthens the
    ''' packed string.
    ''' </summary>
    Public Function FormatStr(ByVal sStr As String, ByVal iBit As Integer) As String
        Try
            Dim i As Integer
            Dim Temp As Integer
            If Len(sStr) < iBit Then
                Temp = iBit - Len(sStr)
                For i = 1 To Temp
                    sStr = "0" & sStr
                Next
                FormatStr = sStr
            Else
                FormatStr = sStr
            End If
        Catch ex As Exception
            MessageBox.Show("FormatStr Error:" & ex.Message.ToString, "Error", _
                    MessageBoxButtons.OK, MessageBoxIcon.Error, _
                    MessageBoxDefaultButton.Button1)
            FormatStr = ""
        End Try
    End Function

    ''' <summary>
    ''' Builds the binary digits by prepending the remainder of each halving, e.g. 6 gives 0, 1, 1 →
    ''' "110". The Do...Loop Until body runs at least once, so 0 gives "0".
    ''' </summary>
    Public Function Dec2Bin(ByVal num As String) As String
        Try
            Dim Num2 As Long
            Dim k As String
            Num2 = CLng(Trim(num))
            k = ""
            Do
                If (Num2 Mod 2) = 0 Then
                    k = "0" & k
                Else
                    k = "1" & k
                End If
                Num2 = Int(Num2 / 2)
            Loop Until (Num2 = 0)
            Dec2Bin = k
        Catch ex As Exception
            MessageBox.Show("Dec2Bin Error:" & ex.Message.ToString, "Error", _
                    MessageBoxButtons.OK, MessageBoxIcon.Error, _
                    MessageBoxDefaultButton.Button1)
            Dec2Bin = ""
        End Try
    End Function

    ''' <summary>
    ''' Weights each character from the right by 2^i, e.g. "1011" = 1+2+0+8 = 11. The sum is an
    ''' Integer returned as text, and a character that cannot become a number takes the error path
    ''' and returns "".
    ''' </summary>
    Public Function Bin2Dec(ByVal sBin As String) As String
        Try
            Dim Dec As Integer
            Dim Temp As String
            Dim BinLen As Long
            Dim i As Long
            Dec = 0
            Temp = Trim(sBin)
            BinLen = Len(Temp)
            For i = 0 To (BinLen - 1)
                Dec = Dec + Mid(Temp, BinLen - i, 1) * (2 ^ i)
            Next
            Bin2Dec = Dec
        Catch ex As Exception
            MessageBox.Show("Bin2Dec Error:" & ex.Message.ToString, "Error", _
                    MessageBoxButtons.OK, MessageBoxIcon.Error, _
                    MessageBoxDefaultButton.Button1)
            Bin2Dec = ""
        End Try
    End Function

    ''' <summary>
    ''' Converts a decimal string to hex without large-integer arithmetic. Because 10000 is a
    ''' multiple of 16, the last four decimal digits Mod 16 give the lowest hex digit, and four
    ''' calls to half divide by 16. Once two digits or fewer remain, Hex finishes. E.g. 300: 300 Mod
    ''' 16 = 12 → "C"; halving gives 150, 75, 37, 18; Hex(18) = "12", so the result is "12C".
    ''' </summary>
    Public Function dectohex(ByVal hugenum As String) As String
        Try
            Dim quotient As Decimal
            Dim hexnum As String
            Dim i As Integer
            hexnum = ""
            ' Round-tripping through Decimal normalises the text, dropping surrounding spaces and
            ' leading zeros, and throws on non-numeric input.
            quotient = CDec(hugenum)
            hugenum = CStr(quotient)
            Do While Len(hugenum) > 2
                hexnum = Hex(Val(Right(hugenum, 4)) Mod 16) & hexnum
                For i = 1 To 4
                    hugenum = half(hugenum)
                Next
            Loop
            hexnum = Hex(Val(hugenum)) & hexnum
            dectohex = hexnum
        Catch ex As Exception
            MessageBox.Show("DecToHex Error:" & ex.Message.ToString, "Error", _
                    MessageBoxButtons.OK, MessageBoxIcon.Error, _
                    MessageBoxDefaultButton.Button1)
            dectohex = ""
        End Try
    End Function

    ''' <summary>
    ''' Halves a decimal string digit by digit, like long division: each digit becomes its value \
    ''' 2, plus 5 when the digit to its left is odd. E.g. "37" → "037" → 1 and 3+5 → "18". The
    ''' prefixed 0 gives the first digit a left neighbour; slots 0 and 1 join as empty text, and
    ''' only one leading zero is removed.
    ''' </summary>
    Public Function half(ByVal x As String) As String
        Try
            Dim i As Long
            x = 0 & x
            Dim bignum(0 To Len(x)) As String
            For i = 2 To Len(x)
                bignum(i) = Val(Mid(x, i, 1)) \ 2 + IIf(Val(Mid(x, i - 1, 1)) Mod 2 = 1, 5, 0)
            Next i
            half = Join(bignum, "")
            If Left(half, 1) = "0" Then half = Right(half, Len(half) - 1)
        Catch ex As Exception
            MessageBox.Show("Half Error:" & ex.Message.ToString, "Error", _
                    MessageBoxButtons.OK, MessageBoxIcon.Error, _
                    MessageBoxDefaultButton.Button1)
            half = ""
        End Try
    End Function

    ''' <summary>
    ''' Rotates the low 16 bits of x left by y And 15 places: SHL moves the bits up and SHR brings
    ''' back in at the bottom those pushed out. E.g. x = &amp;H8001, y = 1: SHL gives &amp;H0002,
    ''' SHR by 15 gives 1, result &amp;H0003. When y And 15 is 0, SHR by 16 is 0 for a 16-bit x, so
    ''' x comes back.
    ''' </summary>
    Public Function ROTL(ByVal x As Integer, ByVal y As Integer) As Integer
        Try
            Dim n As Integer
            Dim m As Integer
            Dim z As Integer
            n = y And 15
            m = 16 - n
            z = SHL(x, n) Or SHR(x, m)
            ROTL = z Mod 65536
        Catch ex As Exception
            MessageBox.Show("ROTL Error:" & ex.Message.ToString, "Error", _
                    MessageBoxButtons.OK, MessageBoxIcon.Error, _
                    MessageBoxDefaultButton.Button1)
            ROTL = 0
        End Try
    End Function

    ''' <summary>
    ''' Enciphers the two 16-bit words Inp(0) and Inp(1) under the first eight bytes of LockKey and
    ''' returns each output word as four hex digits, eight in all; Inp(2) and the ninth key byte are
    ''' never read.
    ''' </summary>
    Public Function Encrypt_Proc(ByVal Inp() As Integer, ByVal LockKey() As Byte) As String
        Try
            Dim L(0 To 4) As Integer
            Dim Sub_Key(0 To 26) As Integer
            Dim Inp_Block(0 To 2) As Integer
            Dim Out_Block(0 To 2) As Integer
            Dim iBytes(0 To 8) As Byte
            Dim i As Integer
            Dim A As Integer, B As Integer
            Dim j As Integer, Intermediate As Integer, Temp As Integer
            iBytes = LockKey
            Inp_Block = Inp
            ' Packs the key bytes little-endian into four 16-bit words, L(i) = byte(2i+1)*256 +
            ' byte(2i). Key bytes 1,2,3,4,5,6,0,0 give 513, 1027, 1541 and 0.
            For i = 0 To 3
                L(i) = iBytes(2 * i + 1)
                L(i) = SHL(L(i), 8)
                L(i) = (L(i) + iBytes(2 * i)) Mod 65536
            Next i '拿到了L數組
            ' Subkeys start as a fixed arithmetic sequence mod 65536; the second is 47073 + 40503
            ' - 65536 = 22040. Only entries 0 to 25 are used.
            Sub_Key(0) = 47073
            For i = 1 To 25
                Sub_Key(i) = (Sub_Key(i - 1) + 40503) Mod 65536
            Next
            A = 0
            B = 0
            i = 0 : j = 0 : Intermediate = 0
            ' Mixing runs 78 steps, three passes over the 26 subkeys. i cycles the subkeys and j
            ' the four key words, while A and B carry each result into the next step.
            Do Until Intermediate > 77
                Sub_Key(i) = ROTL((Sub_Key(i) + (A + B)) Mod 65536, 3)
                A = Sub_Key(i)
                ' The rotation amount is A + B, of which ROTL uses only the low four bits.
                L(j) = ROTL((L(j) + (A + B)) Mod 65536, (A + B) Mod 65536)
                B = L(j)
                i = (i + 1) Mod 26
                j = (j + 1) Mod 4
                Intermediate = Intermediate + 1
            Loop
            ' Before the rounds, the two input words are offset by the first two subkeys.
            A = (Inp_Block(0) + Sub_Key(0)) Mod 65536
            B = (Inp_Block(1) + Sub_Key(1)) Mod 65536
            ' In each of the 12 rounds, a word is XORed with the other word, rotated by the other
            ' word's low four bits, and has the next subkey added; this uses Sub_Key(2) to
            ' Sub_Key(25).
            For i = 1 To 12
                A = (ROTL(A Xor B, B) + Sub_Key(2 * i)) Mod 65536
                B = (ROTL(B Xor A, A) + Sub_Key(2 * i + 1)) Mod 65536
            Next i
            Out_Block(0) = A
            Out_Block(1) = B
            ' Leading zeros are kept so that each word fills four hex digits, e.g. 300 → "12C" →
            ' "012C".
            Encrypt_Proc = _
            FormatStr(dectohex(Out_Block(0)), 4) & FormatStr(dectohex(Out_Block(1)), 4)
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", _
                   MessageBoxButtons.OK, MessageBoxIcon.Error, _
                   MessageBoxDefaultButton.Button1)
            Encrypt_Proc = ""
        End Try
    End Function


    ''' <summary>
    ''' Shifts left n times, masking with &amp;H7FFF before each doubling so only 16 bits survive.
    ''' For non-negative OPR the result is (OPR * 2^n) Mod 65536, e.g. (&amp;HC000, 1) → &amp;H8000.
    ''' </summary>
    Public Function SHL(ByVal OPR As Integer, ByVal n As Integer) As Integer
        Try
            Dim temp As Long
            Dim i As Integer
            If n = 0 Then
                SHL = OPR
            Else
                temp = OPR
                For i = 1 To n - 1
                    temp = (temp And &H7FFF) * 2
                Next
                SHL = (temp And &H7FFF) * 2
            End If
        Catch ex As Exception
            MessageBox.Show("SHL Error:" & ex.Message.ToString, "Error", _
                    MessageBoxButtons.OK, MessageBoxIcon.Error, _
                    MessageBoxDefaultButton.Button1)
            SHL = 0
        End Try
    End Function

    ''' <summary>
    ''' Integer-divides by 2 n times, giving OPR \ 2^n for non-negative OPR; ROTL uses it to recover
    ''' the bits a left shift pushes past bit 15.
    ''' </summary>
    Public Function SHR(ByVal OPR As Integer, ByVal n As Integer) As Integer
        Try
            Dim temp As Integer
            Dim i As Integer
            If n = 0 Then
                SHR = OPR
            Else
                temp = OPR
                For i = 1 To n - 1
                    temp = temp \ 2
                Next
                SHR = temp \ 2
            End If
        Catch ex As Exception
            MessageBox.Show("SHR Error:" & ex.Message.ToString, "Error", _
                    MessageBoxButtons.OK, MessageBoxIcon.Error, _
                    MessageBoxDefaultButton.Button1)
            SHR = 0
        End Try
    End Function

    ''' <summary>
    ''' Returns True once AddCode has run. It returns False when the user declines the
    ''' daylight-saving prompt, for an unknown CodeType, or on any exception, which is swallowed
    ''' without a message.
    ''' </summary>
    Public Function MakeCode() As Boolean
        Try
            Dim i As Integer
            'The number of blocks passed to the routine
            Dim Data(0 To 2) As Integer
            Dim key(0 To 8) As Byte
            Dim STRTemp As String
            Dim STRCode As String
            Dim STRA As String
            Dim STRB As String
            Dim STRC As String
            Dim STRD As String
            Dim STRE As String
            Dim valiT As Date
            Dim valiF As String
            Dim valiTo As String
            Dim valiDay As String
            ' The key is the first six characters of the key code, each read as a single-digit
            ' byte, plus two zero bytes. A short code or a non-digit character throws, and
            ' MakeCode returns False.
            CodeN.KeyCode = GetKeyCode(CodeN.LockName, CodeN.SiteLocation)
            For i = 0 To 7
                If i < 6 Then
                    key(i) = Mid(CodeN.KeyCode, i + 1, 1)
                Else
                    key(i) = 0
                End If
            Next i
            valiF = ""
            valiTo = ""
            valiDay = ""
            ' ReviseDST must run before packing: it supplies the possibly shifted date, hours and
            ' count in valiT, valiF, valiTo and valiDay, and it sets the CodeN.DST flag tested
            ' next.
            Call ReviseDST(valiT, valiF, valiTo, valiDay)
            If CodeN.DST = "1" Then
                Dim DR As DialogResult = _
                MessageBox.Show("During Daylight Saving Time, the daily access time will be one hour late for this Access Code," & vbLf _
                & "e.g. the defined access time 8:00 - 16:00 will be valid as 9:00 - 17:00. Continue?", "Question", _
                MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                MessageBoxDefaultButton.Button1)
                If DR = DialogResult.No Then
                    Return False
                End If
            End If
            ' Every branch packs 26 bits: 2 bits of year Mod 4, 4 of month and 5 of day, then 15
            ' bits that depend on the type.
            Select Case CodeN.CodeType
                Case "0"
                    ' Type "0" packs start hour, end hour and day count in 5 bits each. E.g. 15
                    ' March 2024, 8 to 16, 2 days gives 00 0011 01111 01000 10000 00010.
                    STRCode = FormatStr(Dec2Bin(CStr(valiT.Year Mod 4)), 2) & _
                    FormatStr(Dec2Bin(CStr(valiT.Month)), 4) & _
                    FormatStr(Dec2Bin(CStr((valiT.Day))), 5) & _
                    FormatStr(Dec2Bin(valiF), 5) & _
                    FormatStr(Dec2Bin(valiTo), 5) & _
                    FormatStr(Dec2Bin(valiDay), 5)
                    ' Mod 16 keeps only the last four bits, so the checksum is the low four bits
                    ' of the final field; in the example above it is 0010 = 2.
                    CodeN.CheckSum = CLng(Bin2Dec(STRCode)) Mod 16
                    'Checksum值為0到15
                    STRA = "00" & FormatStr(Dec2Bin(CodeN.CheckSum), 4) & Left(STRCode, 2)
                    ' The 2-bit prefix, the 4-bit checksum and the 26 bits make 32. STRA holds the
                    ' prefix, the checksum and bits 1–2; STRB, STRC and STRD take bits 3–10, 11–18
                    ' and 19–26. This slicing relies on STRCode being exactly 26 bits.
                    STRB = Mid(STRCode, 3, 8)
                    STRC = Mid(STRCode, 11, 8)
                    STRD = Right(STRCode, 8)
                    ' Data(0) holds prefix, checksum and bits 1 to 10; Data(1) holds bits 11 to
                    ' 26; each is a 16-bit value.
                    Data(0) = Bin2Dec(STRA & STRB)
                    Data(1) = Bin2Dec(STRC & STRD)
                    ' The eight hex digits are read back as a number and written in decimal,
                    ' padded to at least ten characters.
                    CodeN.Code = FormatStr(CLng("&H" + Encrypt_Proc(Data, key)), 10)
                Case "1"
                    ' Type "1" replaces the hours and the 5-bit count with a 10-bit count and the
                    ' 5-bit guest ID fetched for this lock.
                    CodeN.GuestID = GetGuestID(CodeN.LockName, CodeN.SiteLocation)

                    STRCode = FormatStr(Dec2Bin(CStr(valiT.Year Mod 4)), 2) & _
                   FormatStr(Dec2Bin(CStr(valiT.Month)), 4) & _
                   FormatStr(Dec2Bin(CStr(valiT.Day)), 5) & _
                   FormatStr(Dec2Bin(CodeN.NumberOfDaysOrMonths), 10) & _
                   FormatStr(Dec2Bin(CodeN.GuestID), 5)

                    CodeN.CheckSum = CLng(Bin2Dec(STRCode)) Mod 16
                    'Checksum值為0到15
                    STRA = "01" & FormatStr(Dec2Bin(CodeN.CheckSum), 4) & Left(STRCode, 2)
                    STRB = Mid(STRCode, 3, 8)
                    STRC = Mid(STRCode, 11, 8)
                    STRD = Right(STRCode, 8)
                    Data(0) = Bin2Dec(STRA & STRB)
                    Data(1) = Bin2Dec(STRC & STRD)
                    CodeN.Code = FormatStr(CLng("&H" + Encrypt_Proc(Data, key)), 10)
                    ' After the code is built, the lock's guest ID advances by one and wraps from
                    ' 19 to 0, so successive guest codes cycle through 20 IDs.
                    If CodeN.GuestID = "19" Then
                        SetGuestID(CodeN.LockName, CodeN.SiteLocation, "0")
                    Else
                        SetGuestID(CodeN.LockName, CodeN.SiteLocation, CInt(CodeN.GuestID) + 1)
                    End If
                ' Types "2","5","8" share one layout and the prefix "02", so the packed bits do
                ' not tell these three apart.
                Case "2", "5", "8"
                    STRCode = FormatStr(Dec2Bin(CStr(valiT.Year Mod 4)), 2) & _
                              FormatStr(Dec2Bin(CStr(valiT.Month)), 4) & _
                              FormatStr(Dec2Bin(CStr(valiT.Day)), 5) & _
                              FormatStr(Dec2Bin(valiF), 5) & _
                              FormatStr(Dec2Bin(valiTo), 5) & _
                              FormatStr(Dec2Bin(CodeN.NumberOfDaysOrMonths), 5)
                    CodeN.CheckSum = CLng(Bin2Dec(STRCode)) Mod 16
                    'Checksum值為0到15
                    STRA = "02" & FormatStr(Dec2Bin(CodeN.CheckSum), 4) & Left(STRCode, 2)
                    STRB = Mid(STRCode, 3, 8)
                    STRC = Mid(STRCode, 11, 8)
                    STRD = Right(STRCode, 8)
                    Data(0) = Bin2Dec(STRA & STRB)
                    Data(1) = Bin2Dec(STRC & STRD)
                    CodeN.Code = FormatStr(CLng("&H" + Encrypt_Proc(Data, key)), 10)

                ' Types "3","6","9" pack the same fields as "2" with prefix "03"; here the 5-bit
                ' count is a number of months.
                Case "3", "6", "9"
                    STRCode = FormatStr(Dec2Bin(CStr(valiT.Year Mod 4)), 2) & _
                 FormatStr(Dec2Bin(CStr(valiT.Month)), 4) & _
                 FormatStr(Dec2Bin(CStr(valiT.Day)), 5) & _
                 FormatStr(Dec2Bin(valiF), 5) & _
                 FormatStr(Dec2Bin(valiTo), 5) & _
                 FormatStr(Dec2Bin(CodeN.NumberOfDaysOrMonths), 5)
                    CodeN.CheckSum = CLng(Bin2Dec(STRCode)) Mod 16
                    'Checksum值為0到15
                    STRA = "03" & FormatStr(Dec2Bin(CodeN.CheckSum), 4) & Left(STRCode, 2)
                    STRB = Mid(STRCode, 3, 8)
                    STRC = Mid(STRCode, 11, 8)
                    STRD = Right(STRCode, 8)
                    Data(0) = Bin2Dec(STRA & STRB)
                    Data(1) = Bin2Dec(STRC & STRD)
                    CodeN.Code = FormatStr(CLng("&H" + Encrypt_Proc(Data, key)), 10)

                ' These types pack the code ID into both hour fields and CodeMarking into the last
                ' field, with prefix "03".
                Case "4", "7", "10"
                    CodeN.CodeID = GetCodeID(CodeN.LockName, CodeN.SiteLocation)
                    STRCode = FormatStr(Dec2Bin(CStr(valiT.Year Mod 4)), 2) & _
                    FormatStr(Dec2Bin(CStr(valiT.Month)), 4) & _
                    FormatStr(Dec2Bin(CStr((valiT.Day))), 5) & _
                    FormatStr(Dec2Bin(CodeN.CodeID), 5) & _
                    FormatStr(Dec2Bin(CodeN.CodeID), 5) & _
                    FormatStr(Dec2Bin(CodeN.CodeMarking), 5)
                    CodeN.CheckSum = CLng(Bin2Dec(STRCode)) Mod 16
                    'Checksum值為0到15
                    STRA = "03" & FormatStr(Dec2Bin(CodeN.CheckSum), 4) & Left(STRCode, 2)
                    STRB = Mid(STRCode, 3, 8)
                    STRC = Mid(STRCode, 11, 8)
                    STRD = Right(STRCode, 8)
                    Data(0) = Bin2Dec(STRA & STRB)
                    Data(1) = Bin2Dec(STRC & STRD)
                    CodeN.Code = FormatStr(CLng("&H" + Encrypt_Proc(Data, key)), 10)

                    ' Code IDs cycle from 0 to 19 in the same way as guest IDs.
                    If CodeN.CodeID = "19" Then
                        SetCodeID(CodeN.LockName, CodeN.SiteLocation, "0")
                    Else
                        SetCodeID(CodeN.LockName, CodeN.SiteLocation, CInt(CodeN.CodeID) + 1)
                    End If
                ' Unknown types leave before AddCode is called.
                Case Else
                    Return False
            End Select
            AddCode()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Fills the ByRef values with the start date, hours and day count to encode, shifted back one
    ''' hour when the window lies in daylight saving time. Sets CodeN.DST to "1" only when a daily
    ''' or monthly window can't be shifted as a whole. On an exception the entered start date, hours
    ''' and day count come back and DST is "0".
    ''' </summary>
    Public Function ReviseDST(ByRef StartDate As Date, ByRef ValidTimeFrom As String, ByRef ValidTimeTO As String, ByRef NumberOfDays As String) As Boolean
        Try
            ' Picks the zone whose Id equals CodeN.TimeZone. When none matches, Tzi keeps the zone
            ' from an earlier call, and if there was none the next line throws into the Catch.
            For Each tziItem As TimeZoneInfo In timeZoneInfos
                If tziItem.Id = CodeN.TimeZone Then Tzi = tziItem
            Next

            ' The no-DST test uses the current year, not the start date's year. A year whose
            ' change start and end coincide counts as having no daylight saving, and all values
            ' pass through unchanged.
            Dim yearChanges As System.Globalization.DaylightTime = Tzi.GetDaylightChanges(Now.Year)
            If yearChanges.Start = yearChanges.End Then
                StartDate = CodeN.StartDate
                ValidTimeFrom = CodeN.ValidTimeFrom
                ValidTimeTO = CodeN.ValidTimeTo
                NumberOfDays = CodeN.NumberOfDaysOrMonths
                CodeN.DST = "0"    '代表無夏令日光節約時間或是恰逢到另一半段，恢復原值
                Return True
            End If

            ' Set before the Select, so every branch, Case Else included, returns the entered
            ' count unless type "0" changes it.
            NumberOfDays = CodeN.NumberOfDaysOrMonths

            Select Case CodeN.CodeType
                Case "0"
                    Dim StartDateReVise As Date
                    Dim EndDateReVise As Date
                    ' Escaped slashes give a literal month/day/year string that is parsed with
                    ' en-US rules, so the result does not depend on the machine's culture.
                    Dim strCodeNStartDate As String = "#" & Format(CodeN.StartDate, "M\/d\/yyyy") & " " & CodeN.ValidTimeFrom & ":00#"
                    StartDateReVise = Date.Parse(strCodeNStartDate, System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))
                    ' The end instant is the start date plus NumberOfDaysOrMonths days, at the
                    ' ValidTimeTo hour.
                    Dim strCodeNEndDate As String = "#" & Format(DateAdd(DateInterval.DayOfYear, CDbl(CodeN.NumberOfDaysOrMonths), CodeN.StartDate), "M\/d\/yyyy") & " " & CodeN.ValidTimeTo & ":00#"
                    EndDateReVise = Date.Parse(strCodeNEndDate, System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))
                    ' A 31-day stay from 0:00 can't take the day the shift adds (the count has
                    ' 5 bits), so it keeps its start and begins an hour late.
                    If Tzi.IsDaylightSavingTime(StartDateReVise) And Not (CodeN.ValidTimeFrom = "0" And CInt(NumberOfDays) >= 31) Then
                        ' Moving back an hour from 0:00 crosses into the previous day, so the date
                        ' changes and the count gains a day to keep the same end. E.g. 15 March
                        ' 0:00 becomes 14 March 23:00, and 3 days become 4.
                        StartDateReVise = DateAdd(DateInterval.Hour, -1, StartDateReVise)
                        StartDate = StartDateReVise.Date
                        ValidTimeFrom = CStr(StartDateReVise.Hour)
                        If ValidTimeFrom = "23" Then NumberOfDays = (CInt(NumberOfDays) + 1).ToString
                    Else
                        StartDate = CodeN.StartDate
                        ValidTimeFrom = CodeN.ValidTimeFrom
                    End If

                    If Tzi.IsDaylightSavingTime(EndDateReVise) Then
                        EndDateReVise = DateAdd(DateInterval.Hour, -1, EndDateReVise)
                        ValidTimeTO = CStr(EndDateReVise.Hour)
                        ' An end at 0:00 likewise becomes 23:00 the day before, so the count loses
                        ' a day but never drops below zero. E.g. end "0" with 4 days gives "23"
                        ' and 3.
                        If ValidTimeTO = "23" AndAlso CInt(NumberOfDays) > 0 Then NumberOfDays = (CInt(NumberOfDays) - 1).ToString
                    Else
                        ValidTimeTO = CodeN.ValidTimeTo
                    End If

                    CodeN.DST = "0"  '代表年月日時分秒可立即修正
                ' Type "1" gets its date and hours unshifted.
                Case "1"
                    StartDate = CodeN.StartDate
                    ValidTimeFrom = CodeN.ValidTimeFrom
                    ValidTimeTO = CodeN.ValidTimeTo
                    CodeN.DST = "0"  '代表表示不變的時區
                Case "2", "5", "8"
                    Dim StartDateReVise As Date
                    Dim EndDateReVise As Date
                    Dim strCodeNStartDate As String = "#" & Format(CodeN.StartDate, "M\/d\/yyyy") & " " & CodeN.ValidTimeFrom & ":00#"
                    StartDateReVise = Date.Parse(strCodeNStartDate, System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))
                    Dim strCodeNEndDate As String = "#" & Format(DateAdd(DateInterval.DayOfYear, CDbl(CodeN.NumberOfDaysOrMonths), CodeN.StartDate), "M\/d\/yyyy") & " " & CodeN.ValidTimeTo & ":00#"
                    EndDateReVise = Date.Parse(strCodeNEndDate, System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))

                    ' A daily window whose start and end are both in daylight time moves back one
                    ' hour at both ends, with the count left as entered.
                    If Tzi.IsDaylightSavingTime(StartDateReVise) And Tzi.IsDaylightSavingTime(EndDateReVise) Then
                        StartDateReVise = DateAdd(DateInterval.Hour, -1, StartDateReVise)
                        StartDate = StartDateReVise.Date
                        ValidTimeFrom = CStr(StartDateReVise.Hour)

                        EndDateReVise = DateAdd(DateInterval.Hour, -1, EndDateReVise)
                        ValidTimeTO = CStr(EndDateReVise.Hour)
                        CodeN.DST = "0"    '代表下半段已無需要修正
                    ElseIf Tzi.IsDaylightSavingTime(StartDateReVise) Or Tzi.IsDaylightSavingTime(EndDateReVise) Then
                        If CodeN.ValidTimeFrom = "0" And CodeN.ValidTimeTo = "23" Then
                            CodeN.DST = "0"    '代表下半段已無需要修正
                        Else
                            CodeN.DST = "1"  '代表日期欄年月日有變
                        End If
                        StartDate = CodeN.StartDate
                        ValidTimeFrom = CodeN.ValidTimeFrom
                        ValidTimeTO = CodeN.ValidTimeTo
                    Else
                        CodeN.DST = "0"  '代表年月日時分秒可立即修正
                        StartDate = CodeN.StartDate
                        ValidTimeFrom = CodeN.ValidTimeFrom
                        ValidTimeTO = CodeN.ValidTimeTo
                    End If

                Case "3", "6", "9"
                    StartDate = CodeN.StartDate
                    ValidTimeFrom = CodeN.ValidTimeFrom
                    ValidTimeTO = CodeN.ValidTimeTo
                    If CodeN.ValidTimeFrom = "0" And CodeN.ValidTimeTo = "23" Then
                        CodeN.DST = "0"    '代表下半段已無需要修正
                    Else
                        Dim StartDateReVise As Date
                        Dim EndDateReVise As Date
                        Dim strCodeNStartDate As String = "#" & Format(CodeN.StartDate, "M\/d\/yyyy") & " " & CodeN.ValidTimeFrom & ":00#"

                        StartDateReVise = Date.Parse(strCodeNStartDate, System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))
                        ' Here the count is added in months, so the end lies that many calendar
                        ' months after the start.
                        Dim strCodeNEndDate As String = "#" & Format(DateAdd(DateInterval.Month, CDbl(CodeN.NumberOfDaysOrMonths), CodeN.StartDate), "M\/d\/yyyy") & " " & CodeN.ValidTimeTo & ":00#"
                        EndDateReVise = Date.Parse(strCodeNEndDate, System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))

                        Dim beforeChanges As System.Globalization.DaylightTime = Tzi.GetDaylightChanges(StartDateReVise.Year)
                        Dim afterChanges As System.Globalization.DaylightTime = Tzi.GetDaylightChanges(EndDateReVise.Year)
                        Dim isDaylightSaving As Boolean = Tzi.IsDaylightSavingTime(StartDateReVise)
                        Dim isChangeInWindow As Boolean = False

                        ' Steps hour by hour from one hour after the start towards the end and
                        ' sets isChangeInWindow when a stepped-to hour's daylight state differs
                        ' from the start's. The loop stops at that hour, but a window without a
                        ' change walks every hour, about 8,760 steps for twelve months.
                        Dim chkTime As Date = DateAdd(DateInterval.Hour, 1, StartDateReVise)

                        While Tzi.IsDaylightSavingTime(chkTime) = isDaylightSaving And chkTime <= EndDateReVise
                            chkTime = DateAdd(DateInterval.Hour, 1, chkTime)
                            If Not Tzi.IsDaylightSavingTime(chkTime) = isDaylightSaving Then isChangeInWindow = True
                        End While

                        ' With no change found, a window in daylight time shifts both ends back an
                        ' hour, while one in standard time keeps the values as entered. A change
                        ' sets DST to "1" and keeps them unshifted.
                        If Not isChangeInWindow Then
                            If isDaylightSaving Then
                                StartDateReVise = DateAdd(DateInterval.Hour, -1, StartDateReVise)
                                StartDate = StartDateReVise.Date
                                ValidTimeFrom = CStr(StartDateReVise.Hour)

                                EndDateReVise = DateAdd(DateInterval.Hour, -1, EndDateReVise)
                                ValidTimeTO = CStr(EndDateReVise.Hour)
                                CodeN.DST = "0"    '代表下半段已無需要修正
                            Else
                                CodeN.DST = "0"    '代表下半段已無需要修正
                            End If
                        Else
                            CodeN.DST = "1"
                        End If
                    End If
                ' MakeCode takes only the date from this call for these types, so they pass
                ' through unshifted.
                Case "4", "7", "10"
                    StartDate = CodeN.StartDate
                    ValidTimeFrom = CodeN.ValidTimeFrom
                    ValidTimeTO = CodeN.ValidTimeTo
                    CodeN.DST = "0"  '代表年月日時分秒可立即修正
                ' An unknown type returns False with the entered values, and MakeCode then rejects
                ' it in its own Select.
                Case Else
                    StartDate = CodeN.StartDate
                    ValidTimeFrom = CodeN.ValidTimeFrom
                    ValidTimeTO = CodeN.ValidTimeTo
                    CodeN.DST = "0"
                    Return False
            End Select


            Return True
        Catch ex As Exception
            ' Any failure, such as an unparsable hour or an unset zone, falls back to the entered
            ' values with DST "0", so MakeCode packs them unshifted.
            StartDate = CodeN.StartDate
            ValidTimeFrom = CodeN.ValidTimeFrom
            ValidTimeTO = CodeN.ValidTimeTo
            NumberOfDays = CodeN.NumberOfDaysOrMonths
            CodeN.DST = "0"
            MessageBox.Show("ReviseDST Error:" & ex.Message.ToString, "Error", _
                    MessageBoxButtons.OK, MessageBoxIcon.Error, _
                    MessageBoxDefaultButton.Button1)
            Return False
        End Try
    End Function

End Module
