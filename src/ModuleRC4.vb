Imports Microsoft.VisualBasic.Compatibility

Module ModuleRC4

    '加密密鈅
    Public Const strByteKey As String = "YOUR_RC4_KEY"
    Public ByteArray() As Byte

    ''' <summary>
    ''' Works in place: TextByteArray's bytes are overwritten and a copy is returned. XOR with the
    ''' keystream undoes itself, so the same call with the same key both encrypts and decrypts. The
    ''' key is read as UTF-16, so each character gives two key bytes.
    ''' </summary>
    Public Function RC4(ByRef TextByteArray() As Byte, ByRef strKey As String) As Byte()

        Dim i, j As Integer
        Dim ByteArraySBox(255) As Short
        Dim strKeyByte() As Byte = System.Text.Encoding.Unicode.GetBytes(strKey)
        Dim KeyLen As Integer = UBound(strKeyByte) + 1

        For i = 0 To 255
            ByteArraySBox(i) = CShort(i)
        Next i

        j = 0

        For i = 0 To 255
            ' Key scheduling: the 256-entry box starts as 0 to 255, and each entry is swapped with
            ' a position driven by the key bytes, which repeat cyclically.
            j = (j + ByteArraySBox(i) + strKeyByte(i Mod KeyLen)) Mod 256
            Dim temp As Byte = CByte(ByteArraySBox(i))
            ByteArraySBox(i) = ByteArraySBox(j)
            ByteArraySBox(j) = temp
        Next i


        Dim TextByteArrayLen As Integer = UBound(TextByteArray)
        Dim Index As Integer
        i = 0
        j = 0
        ' The inclusive upper bound covers every byte. An empty array has UBound -1, so the loop
        ' does not run.
        For Index = 0 To TextByteArrayLen
            i = (i + 1) Mod 256
            j = (j + ByteArraySBox(i)) Mod 256
            Dim temp As Byte = CByte(ByteArraySBox(i))
            ByteArraySBox(i) = ByteArraySBox(j)
            ByteArraySBox(j) = temp
            ' Each byte is XORed with the next keystream byte, picked from the box by the sum of
            ' the two swapped entries.
            TextByteArray(Index) = CByte(TextByteArray(Index) Xor ByteArraySBox((ByteArraySBox(i) + ByteArraySBox(j)) Mod 256))
        Next Index

        RC4 = CType(TextByteArray.Clone(), Byte())

    End Function


    Public Function SetP(ByVal sStr As String) As String
        Dim i As Integer
        Dim S As String
        S = ""


        If sStr <> "" Then
            ByteArray = System.Text.Encoding.Unicode.GetBytes(sStr)
        Else
            ' Empty input is replaced with fixed text, so the result is never empty.
            ByteArray = System.Text.Encoding.Unicode.GetBytes("Have No PassWord")
        End If

        ByteArray = RC4(ByteArray, strByteKey)

        For i = 0 To UBound(ByteArray)
            ' Each byte becomes three decimal digits, such as 7 becoming "007", so the output is
            ' three times the byte count.
            S = S + VB6.Format(CStr(ByteArray(i)), "000")
        Next i
        SetP = S
    End Function


    Public Function GetP(ByVal sStr As String) As String
        Dim i As Integer
        Dim ByteArrayNew() As Byte

        If sStr <> "" Then
            ReDim ByteArrayNew(Len(sStr) \ 3 - 1)
            ' This reverses SetP: "007200" gives bytes {7,200}. Trailing characters beyond a
            ' multiple of three are ignored.
            For i = 0 To Len(sStr) \ 3 - 1
                ByteArrayNew(i) = CByte(Mid(sStr, i * 3 + 1, 3))
            Next i

            ByteArray = RC4(ByteArrayNew, strByteKey)
            GetP = System.Text.Encoding.Unicode.GetString(ByteArray)
        Else
            ' Empty input returns this fixed string without decrypting.
            GetP = "sed"
        End If

    End Function


End Module
