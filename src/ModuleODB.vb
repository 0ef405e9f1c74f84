' Provides the data layer for a lock and access-code database kept in an Access file next to the
' executable and opened through the Jet OLE DB provider. Read helpers build a SELECT, pass it to
' CreateDataTable to fill a DataTable, and return the first row's trimmed value or an empty
' string. Write helpers first run such a SELECT as an existence check, then send an UPDATE, INSERT
' or DELETE through DBOperate, which opens a fresh connection for each statement. Lock rows are
' matched by lock name plus site address, or by SN when editing. Changes to a lock are carried
' into the CodeInf rows that copy its name, address and master code. Each public routine catches
' its own exceptions and reports failure to the caller only as False or an empty string.
Imports System.Data.OleDb
Imports JRO
Imports System.Runtime.InteropServices


Module ModuleODB

    ''' <summary>
    ''' Holds one lock row as it passes between the program and these routines. SiteLocation maps to
    ''' the [Site Address] column, KeyCode to [Master Code], ServiceDate to [Battery Start Date],
    ''' and LockSN to the [SN] key that EditLock uses to find the row. AddLock and EditLock do not
    ''' write GuestID or CodeID; those columns change only through SetGuestID and SetCodeID.
    ''' </summary>
    Public Structure LockInf
        Public SiteLocation As String
        Public LockName As String
        Public Contact As String
        Public ServiceDate As Date
        Public KeyCode As String
        Public GuestID As String
        Public CodeID As String
        Public LockSN As Int64
        Public LockModel As String
        Public TimeZone As String
        Public UsedOn As String
        Public GroupID As Integer
    End Structure

    Public _editlock As LockInf
    ''' <summary>
    ''' AddCode sets this to True when the same code already exists for that lock and site, so a
    ''' caller can tell that case apart from other False results. Nothing in this module sets it
    ''' back to False, so a caller must clear it before each AddCode call.
    ''' </summary>
    Public _bHaveSameCode As Boolean = False

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a '...' literal in the concatenated
    ''' SQL. For example, North's Gate becomes North''s Gate. It only helps values placed between
    ''' quotes, not numbers appended directly to the statement.
    ''' </summary>
    Private Function SqlText(ByVal Value As String) As String
        Return Replace(Value, "'", "''")
    End Function

    ''' <summary>
    ''' Runs one non-query statement against eRLDB.mdb using a connection created, closed and
    ''' disposed within this call. It returns True whenever no exception occurs, even if an UPDATE
    ''' or DELETE matched no rows. On an exception it shows the message and returns False, which is
    ''' the only signal callers receive.
    ''' </summary>
    Public Function DBOperate(ByVal SQLString As String) As Boolean
        Try
            ' The path comes from Application.StartupPath, so the database must sit beside the
            ' executable. CompactDB builds the same connection string for the same file, so the
            ' two must be changed together.
            Dim connstring As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath() & "\eRLDB.mdb;"
            connstring &= "Jet OLEDB:Database Password=YOUR_DB_PASSWORD"

            Dim DBcn As New OleDbConnection(connstring)
            Dim DBcm As New OleDbCommand(SQLString, DBcn)

            DBcm.CommandType = CommandType.Text
            If DBcn.State <> ConnectionState.Open Then
                DBcn.Open()
            End If
            DBcm.ExecuteNonQuery()
            If DBcn.State <> ConnectionState.Closed Then
                DBcn.Close()
            End If
            DBcm.Dispose()
            DBcn.Dispose()
            Return True
        Catch ex As Exception
            MessageBox.Show("DBOperate Error:" & ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the master code of the lock with this name and site address. If several rows match,
    ''' only the first is used. Both "no match" and an error return an empty string, so callers
    ''' cannot tell them apart.
    ''' </summary>
    Public Function GetKeyCode(ByVal LockName As String, ByVal Address As String) As String
        Try
            Dim sSQL As String = "select [Master Code] from LockInf WHERE [Lock Name]='" & SqlText(LockName) & "' AND [Site Address]='" & SqlText(Address) & "'"
            Dim data As New DataTable
            CreateDataTable(sSQL, "GetKeyCode", data)
            If data.Rows.Count > 0 Then
                GetKeyCode = Trim(data.Rows(0).Item("Master Code"))
            Else
                GetKeyCode = ""
            End If
            data.Dispose()
        Catch ex As Exception
            MessageBox.Show("GetKeyCode Error:" & ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Works the same way as GetKeyCode but reads [Guest ID]. It returns an empty string when no
    ''' lock matches or when an error occurs.
    ''' </summary>
    Public Function GetGuestID(ByVal LockName As String, ByVal Address As String) As String
        Try
            Dim sSQL As String = "select [Guest ID] from LockInf WHERE [Lock Name]='" & SqlText(LockName) & "' AND [Site Address]='" & SqlText(Address) & "'"
            Dim data As New DataTable
            CreateDataTable(sSQL, "GetGuestID", data)

            If data.Rows.Count > 0 Then
                GetGuestID = Trim(data.Rows(0).Item("Guest ID"))
            Else
                GetGuestID = ""
            End If
            data.Dispose()
        Catch ex As Exception
            MessageBox.Show("GetGuestID Error:" & ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' The SELECT only confirms that the lock exists. A False result therefore means either no
    ''' matching lock or a failed update. The UPDATE then rewrites [Guest ID] on every row with this
    ''' name and address.
    ''' </summary>
    Public Function SetGuestID(ByVal LockName As String, ByVal Address As String, ByVal GuestID As String) As Boolean
        Try
            Dim sSQL As String = "select [Guest ID] from LockInf WHERE [Lock Name]='" & SqlText(LockName) & "' AND [Site Address]='" & SqlText(Address) & "'"
            Dim data As New DataTable
            CreateDataTable(sSQL, "ResetGuestID", data)
            If data.Rows.Count >= 1 Then
                sSQL = "UPDATE LockInf SET [Guest ID]='" & SqlText(GuestID) & "' WHERE [Lock Name]='" & SqlText(LockName) & "' AND [Site Address]='" & SqlText(Address) & "'"
                If DBOperate(sSQL) Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show("SetGuestID Error:" & ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Works the same way as GetKeyCode but reads [Code ID]. It returns an empty string when no
    ''' lock matches or when an error occurs.
    ''' </summary>
    Public Function GetCodeID(ByVal LockName As String, ByVal Address As String) As String
        Try
            Dim sSQL As String = "select [Code ID] from LockInf WHERE [Lock Name]='" & SqlText(LockName) & "' AND [Site Address]='" & SqlText(Address) & "'"
            Dim data As New DataTable
            CreateDataTable(sSQL, "GetCodeID", data)

            If data.Rows.Count > 0 Then
                GetCodeID = Trim(data.Rows(0).Item("Code ID"))
            Else
                GetCodeID = ""
            End If
            data.Dispose()
        Catch ex As Exception
            MessageBox.Show("GetCodeID Error:" & ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Works the same way as SetGuestID but writes [Code ID]. It returns False when the lock is
    ''' missing or the update fails.
    ''' </summary>
    Public Function SetCodeID(ByVal LockName As String, ByVal Address As String, ByVal CodeID As String) As Boolean
        Try
            Dim sSQL As String = "select [Code ID] from LockInf WHERE [Lock Name]='" & SqlText(LockName) & "' AND [Site Address]='" & SqlText(Address) & "'"
            Dim data As New DataTable
            CreateDataTable(sSQL, "ResetCodeID", data)

            If data.Rows.Count >= 1 Then
                sSQL = "UPDATE LockInf SET [Code ID]='" & SqlText(CodeID) & "' WHERE [Lock Name]='" & SqlText(LockName) & "' AND [Site Address]='" & SqlText(Address) & "'"
                If DBOperate(sSQL) Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show("SetCodeID Error:" & ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Refuses a name and address pair that already exists, and refuses the name "All Locks", which
    ''' DelCode treats as meaning every lock. It then refuses a master code held by any other lock,
    ''' which keeps master codes unique across LockInf. Only after both checks pass does it insert.
    ''' Duplicates are reported through MsgBox and return False without reaching the Catch block.
    ''' </summary>
    Public Function AddLock(ByVal Lock As LockInf) As Boolean
        Try
            Dim sSQL As String = "SELECT * FROM LockInf WHERE [Lock Name]='" & SqlText(Lock.LockName) & "' AND [Site Address]='" & SqlText(Lock.SiteLocation) & "'"
            Dim data As New DataTable
            CreateDataTable(sSQL, "LockInf", data)
            If data.Rows.Count >= 1 Or Lock.LockName = "All Locks" Then
                MsgBox("Existed lock name and site address, please try again.", MsgBoxStyle.Exclamation, "Information")
                Return False
            End If

            sSQL = "SELECT * FROM LockInf WHERE [Master Code]='" & SqlText(Lock.KeyCode) & "'"
            CreateDataTable(sSQL, "LockInf", data)
            If data.Rows.Count >= 1 Then
                MsgBox("Existed Master Code, please try again.", MsgBoxStyle.Exclamation, "Information")
                Return False
            End If


            ' ServiceDate is written as its culture-formatted text and GroupID as a quoted number.
            ' The insert leaves Guest ID and Code ID unset.
            sSQL = "INSERT INTO LockInf ([Site Address],[Lock Name],[Contact],[Battery Start Date],[Master Code], [Lock Model], [Time Zone], [Used On], [Group ID]) VALUES('" & SqlText(Lock.SiteLocation) & "','" & SqlText(Lock.LockName) & "','" & SqlText(Lock.Contact) & "','" & Lock.ServiceDate & "','" & SqlText(Lock.KeyCode) & "','" & SqlText(Lock.LockModel) & "','" & SqlText(Lock.TimeZone) & "', '" & SqlText(Lock.UsedOn) & "', '" & Lock.GroupID & "')"


            If DBOperate(sSQL) Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show("AddLock Error:" & ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Matches the lock on name plus master code, not site address. After deleting the lock it
    ''' removes every CodeInf row carrying the same master code, and returns True when there are
    ''' none. If that second delete fails, the lock row is already gone but the result is False.
    ''' </summary>
    Public Function DelLock(ByVal Lock As LockInf) As Boolean
        Try
            Dim sSQL As String = "SELECT * FROM LockInf WHERE [Lock Name]='" & SqlText(Lock.LockName) & "' AND [Master Code]='" & SqlText(Lock.KeyCode) & "'"
            Dim data As New DataTable
            CreateDataTable(sSQL, "LockInf", data)
            If data.Rows.Count >= 1 Then
                sSQL = "DELETE FROM LockInf WHERE [Lock Name]='" & SqlText(Lock.LockName) & "' AND [Master Code]='" & SqlText(Lock.KeyCode) & "'"
                If DBOperate(sSQL) Then
                    sSQL = "SELECT * FROM CodeInf WHERE [Master Code]='" & SqlText(Lock.KeyCode) & "'"
                    CreateDataTable(sSQL, "CodeInf", data)
                    If data.Rows.Count >= 1 Then
                        sSQL = "DELETE FROM CodeInf WHERE [Master Code]='" & SqlText(Lock.KeyCode) & "'"
                        If DBOperate(sSQL) Then
                            Return True
                        Else
                            Return False
                        End If
                    Else
                        Return True
                    End If
                Else
                    Return False
                End If
            Else
                Return False
            End If

        Catch ex As Exception
            MessageBox.Show("DelLock Error:" & ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Runs three lookups before updating. The first catches a name and address clash with another
    ''' SN, the second a master code clash with another SN, and the third loads the row being
    ''' edited. The [SN]&lt;&gt; filter excludes the row itself, so saving SN 7 with its own
    ''' unchanged name and code finds zero clashes and passes.
    ''' </summary>
    Public Function EditLock(ByVal Lock As LockInf) As Boolean
        Try
            Dim sSQL As String = "SELECT * FROM LockInf WHERE [Lock Name]='" & SqlText(Lock.LockName) & "' AND [Site Address]='" & SqlText(Lock.SiteLocation) & "' AND [SN]<>" & Lock.LockSN
            Dim data As New DataTable
            CreateDataTable(sSQL, "LockInf", data)
            If data.Rows.Count >= 1 Or Lock.LockName = "All Locks" Then
                MessageBox.Show("Existed lock name, please try again.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If

            sSQL = "SELECT * FROM LockInf WHERE [Master Code]='" & SqlText(Lock.KeyCode) & "' AND [SN]<>" & Lock.LockSN
            CreateDataTable(sSQL, "LockInf", data)
            If data.Rows.Count >= 1 Or Lock.LockName = "All Locks" Then
                MessageBox.Show("Existed Master Code, please try again.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If

            sSQL = "SELECT * FROM LockInf WHERE [SN]=" & Lock.LockSN
            CreateDataTable(sSQL, "LockInf", data)
            If data.Rows.Count >= 1 Then
                ' The old name and address must be captured before the UPDATE. CodeInf rows are
                ' linked to the lock by these text values, not by SN, so after the update they
                ' could no longer be found.
                Dim OldAddress As String = data.Rows(0).Item("Site Address").ToString
                Dim OldName As String = data.Rows(0).Item("Lock Name").ToString

                sSQL = "UPDATE LockInf SET [Site Address]='" & SqlText(Lock.SiteLocation) & "',[Lock Name]='" & SqlText(Lock.LockName) & "',[Contact]='" & SqlText(Lock.Contact) & "',[Master Code]='" & SqlText(Lock.KeyCode) & "',[Lock Model]='" & SqlText(Lock.LockModel) & "',[Time Zone]='" & SqlText(Lock.TimeZone) & "',[Used On]='" & SqlText(Lock.UsedOn) & "',[Group ID]='" & Lock.GroupID & "' WHERE [SN]=" & Lock.LockSN
                If DBOperate(sSQL) Then
                    sSQL = "SELECT * FROM CodeInf WHERE [Lock Name]='" & SqlText(OldName) & "' AND [Site Address]='" & SqlText(OldAddress) & "'"
                    CreateDataTable(sSQL, "CodeInf", data)
                    If data.Rows.Count >= 1 Then
                        ' Copies only the columns CodeInf keeps, so Contact, Used On and Group ID
                        ' are not carried over. Every code row for the old name and address moves
                        ' to the new values.
                        sSQL = "UPDATE CodeInf SET [Site Address]='" & SqlText(Lock.SiteLocation) & "',[Lock Name]='" & SqlText(Lock.LockName) & "',[Master Code]='" & SqlText(Lock.KeyCode) & "',[Lock Model]='" & SqlText(Lock.LockModel) & "',[Time Zone]='" & SqlText(Lock.TimeZone) & "' WHERE [Lock Name]='" & SqlText(OldName) & "' AND [Site Address]='" & SqlText(OldAddress) & "'"
                        If DBOperate(sSQL) Then
                            Return True
                        Else
                            Return False
                        End If
                    Else
                        Return True
                    End If
                Else
                    Return False
                End If
            Else
                MessageBox.Show("Can’t find this lock, update failed!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show("EditLock Error:" & ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads all its input from CodeN rather than from parameters. It rejects a code already
    ''' present for the same lock and site by setting _bHaveSameCode. The Select then derives the
    ''' [Used For] label, the start and end dates, and a readable validity string from CodeType
    ''' before inserting.
    ''' </summary>
    Public Function AddCode() As Boolean
        Try
            Dim sSQL As String = "SELECT * FROM CodeInf WHERE [Lock Name]='" & SqlText(CodeN.LockName) & "' AND [Site Address]='" & SqlText(CodeN.SiteLocation) & "' AND [Code]='" & SqlText(CodeN.Code) & "'"
            Dim data As New DataTable
            CreateDataTable(sSQL, "CodeInf", data)
            If data.Rows.Count >= 1 Then
                _bHaveSameCode = True
                Return False
            End If

            Dim strUsedFor As String, StDate As String, dtSD As Date, dtED As Date
            Select Case CodeN.CodeType
                Case "0" ''''One Day User
                    strUsedFor = "Guest"
                    dtSD = CodeN.StartDate
                    ' Adds NumberOfDaysOrMonths whole days to StartDate. With a count of 2,
                    ' ValidTimeFrom 9 and ValidTimeTo 17, the stored text reads "<start>, 9:00 —
                    ' <start+2>, 17:59".
                    dtED = DateAdd(DateInterval.DayOfYear, CodeN.NumberOfDaysOrMonths, CodeN.StartDate)
                    ' The backslash makes each slash a literal character rather than the culture's
                    ' date separator, so the text always uses slashes.
                    StDate = Format(dtSD, "M\/d\/yyyy") & ", " & CodeN.ValidTimeFrom & ":00 — " & Format(dtED, "M\/d\/yyyy") & ", " & CodeN.ValidTimeTo & ":59"
                Case "1" ''''Date Range Access
                    strUsedFor = "Guest"
                    dtSD = CodeN.StartDate
                    dtED = DateAdd(DateInterval.DayOfYear, CodeN.NumberOfDaysOrMonths, CodeN.StartDate)
                    StDate = Format(dtSD, "M\/d\/yyyy") & " — " & Format(dtED, "M\/d\/yyyy")
                Case "2", "5" ''''Personnel Access- Recurrent , facility access- Recurrent
                    ' Types "2" and "5" share this branch and differ only in the label. A
                    ' day-based end date is combined with a daily time window.
                    strUsedFor = IIf(CodeN.CodeType = "2", "Personnel", "Facility")
                    dtSD = CodeN.StartDate
                    dtED = DateAdd(DateInterval.DayOfYear, CodeN.NumberOfDaysOrMonths, CodeN.StartDate)
                    StDate = Format(dtSD, "M\/d\/yyyy") & " — " & Format(dtED, "M\/d\/yyyy") & ", " & CodeN.ValidTimeFrom & ":00—" & CodeN.ValidTimeTo & ":59"
                Case "8"  ''''Group Access
                    strUsedFor = "Group"
                    dtSD = CodeN.StartDate
                    ' Group access uses the same day-based end date and time window text as the
                    ' personnel and facility recurrent types.
                    dtED = DateAdd(DateInterval.DayOfYear, CodeN.NumberOfDaysOrMonths, CodeN.StartDate)
                    StDate = Format(dtSD, "M\/d\/yyyy") & " — " & Format(dtED, "M\/d\/yyyy") & ", " & CodeN.ValidTimeFrom & ":00—" & CodeN.ValidTimeTo & ":59"
                Case "3", "6" ''''Personnel Access-Monthly, Facility Access-Monthly
                    strUsedFor = IIf(CodeN.CodeType = "3", "Personnel", "Facility")
                    dtSD = CodeN.StartDate
                    ' Uses a month-based end date. DateAdd clamps to the last valid day, so day 31
                    ' plus one month lands on the last day of a shorter month.
                    dtED = DateAdd(DateInterval.Month, CodeN.NumberOfDaysOrMonths, CodeN.StartDate)
                    StDate = Format(dtSD, "M\/d\/yyyy") & " — " & Format(dtED, "M\/d\/yyyy") & ", " & CodeN.ValidTimeFrom & ":00—" & CodeN.ValidTimeTo & ":59"
                Case "9" ''''Group Access- Monthly
                    strUsedFor = "Group"
                    dtSD = CodeN.StartDate
                    ' Monthly group access uses the same month arithmetic and text layout as types
                    ' "3" and "6".
                    dtED = DateAdd(DateInterval.Month, CodeN.NumberOfDaysOrMonths, CodeN.StartDate)
                    StDate = Format(dtSD, "M\/d\/yyyy") & " — " & Format(dtED, "M\/d\/yyyy") & ", " & CodeN.ValidTimeFrom & ":00—" & CodeN.ValidTimeTo & ":59"
                Case "4", "7" ''''Personnel Access-One Time Use, Facility Access- One-Time Use
                    strUsedFor = IIf(CodeN.CodeType = "4", "Personnel", "Facility")
                    dtSD = CodeN.StartDate
                    ' One-time types set the end date equal to the start date and ignore
                    ' NumberOfDaysOrMonths. Their text shows only the start date.
                    dtED = CodeN.StartDate
                    StDate = Format(dtSD, "M\/d\/yyyy") & " One Time Use"
                Case "10"
                    strUsedFor = "Group"
                    dtSD = CodeN.StartDate
                    dtED = CodeN.StartDate
                    StDate = Format(dtSD, "M\/d\/yyyy") & " One Time Use"
                ' An unlisted CodeType returns False with no message and leaves _bHaveSameCode
                ' untouched, so the caller sees a plain failure.
                Case Else
                    Return False
            End Select

            ' [Generated time] takes the current clock, and the two dates are written as
            ' culture-formatted text. strUsedFor is not passed through SqlText because it is
            ' always one of the fixed labels set above.
            sSQL = "INSERT INTO CodeInf ([Site Address],[Lock Name],[Master Code],[Used For],[User Name],[Code],[Valid Time],[Generated time],[Start Date],[End Date],[ValidTimeFrom],[ValidTimeTo],[Code Type],[DST], [Lock Model], [Time Zone]) VALUES('" & SqlText(CodeN.SiteLocation) & "','" & SqlText(CodeN.LockName) & "','" & SqlText(CodeN.KeyCode) & "','" & strUsedFor & "','" & SqlText(CodeN.UserName) & "','" & SqlText(CodeN.Code) & "','" & SqlText(StDate) & "','" & Now() & "','" & dtSD & "','" & dtED & "','" & SqlText(CodeN.ValidTimeFrom) & "','" & SqlText(CodeN.ValidTimeTo) & "','" & SqlText(CodeN.CodeType) & "','" & SqlText(CodeN.DST) & "','" & SqlText(CodeN.LockModel) & "','" & SqlText(CodeN.TimeZone) & "')"
            If DBOperate(sSQL) Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show("AddCode Error:" & ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' When LockName is "All Locks", the code is found and deleted by SN alone, whatever lock it
    ''' belongs to. Otherwise the SN must also belong to the given lock and site, or nothing is
    ''' deleted and the result is False. Val turns SN text into a number, so non-numeric text
    ''' becomes 0.
    ''' </summary>
    Public Function DelCode(ByVal LockName As String, ByVal Address As String, ByVal SN As String) As Boolean
        Try
            Dim sSQL As String
            If LockName = "All Locks" Then
                sSQL = "SELECT * FROM CodeInf WHERE [SN]=" & Val(SN)
            Else
                sSQL = "SELECT * FROM CodeInf WHERE [Lock Name]='" & SqlText(LockName) & "' AND [Site Address]='" & SqlText(Address) & "' AND [SN]=" & Val(SN)
            End If
            Dim data As New DataTable
            CreateDataTable(sSQL, "DelCode", data)
            If data.Rows.Count >= 1 Then
                If LockName = "All Locks" Then
                    sSQL = "DELETE FROM CodeInf WHERE [SN]=" & Val(SN)
                Else
                    sSQL = "DELETE FROM CodeInf WHERE [Lock Name]='" & SqlText(LockName) & "' AND [Site Address]='" & SqlText(Address) & "' AND [SN]=" & Val(SN)
                End If
                If DBOperate(sSQL) Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show("DelCode Error:" & ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Returns True only when the key is available: it is not the literal "123456" and no lock
    ''' already uses it as master code. An error also returns False, which looks the same as
    ''' "already in use".
    ''' </summary>
    Public Function VerifyKeyCode(ByVal Key As String) As Boolean
        Try
            If Key = "123456" Then
                Return False
            End If
            Dim data As New DataTable
            Dim sSQL As String = "SELECT * FROM LockInf WHERE [Master Code]='" & SqlText(Key) & "'"
            CreateDataTable(sSQL, "LockInf", data)
            If data.Rows.Count >= 1 Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            MessageBox.Show("VerifyKeyCode Error:" & ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Stamps [Battery Start Date] with the current time, as culture-formatted text, on every row
    ''' with this name and address. It returns False when no such lock exists.
    ''' </summary>
    Public Function SetBatteryTag(ByVal LockName As String, ByVal Address As String) As Boolean
        Try
            Dim sSQL As String = "select [Battery Start Date] from LockInf WHERE [Lock Name]='" & SqlText(LockName) & "' AND [Site Address]='" & SqlText(Address) & "'"
            Dim data As New DataTable
            CreateDataTable(sSQL, "SetBatteryTag", data)
            If data.Rows.Count >= 1 Then
                sSQL = "UPDATE LockInf SET [Battery Start Date]='" & Now.ToString & "' WHERE [Lock Name]='" & SqlText(LockName) & "' AND [Site Address]='" & SqlText(Address) & "'"
                If DBOperate(sSQL) Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show("SetBatteryTag Error:" & ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Changes the password on every LoginInf row whose UserName begins with "Admin", where % is
    ''' the OLE DB wildcard. It returns False when there is no such row.
    ''' </summary>
    Public Function ChangeLoginPW(ByVal UserPW As String) As Boolean
        Try
            Dim sSQL As String = "select [UserPW] from LoginInf Where [UserName] Like 'Admin%'"
            Dim data As New DataTable
            CreateDataTable(sSQL, "userpw", data)
            If data.Rows.Count >= 1 Then
                sSQL = "UPDATE LoginInf SET [UserPW]='" & SqlText(UserPW) & "' WHERE [UserName] Like 'Admin%'"
                If DBOperate(sSQL) Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show("ChangeLoginPW Error:" & ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Compacts eRLDB.mdb into tmpDB8.mdb through JRO, deletes the original, and renames the copy
    ''' back to eRLDB.mdb. The delete must come only after compaction succeeds, or the data would be
    ''' lost. Any failure returns False without a message. Because DBOperate closes its connection
    ''' after each statement, this method can replace the file between operations.
    ''' </summary>
    Public Function CompactDB() As Boolean
        Try
            Dim oldConnstring As String, newConnstring As String
            Dim jroEngine As JetEngine = New JRO.JetEngineClass
            Dim srcDb As String = Application.StartupPath & "\eRLDB.mdb"
            Dim desDb As String = Application.StartupPath & "\tmpDB8.mdb"

            oldConnstring = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & srcDb & ";"
            oldConnstring &= "Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
            newConnstring = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & desDb & ";"
            newConnstring &= "Jet OLEDB:Database Password=YOUR_DB_PASSWORD"

            jroEngine.CompactDatabase(oldConnstring, newConnstring)

            My.Computer.FileSystem.DeleteFile(srcDb)
            My.Computer.FileSystem.RenameFile(desDb, "eRLDB.mdb")
            ' Releases the COM engine explicitly so its reference does not linger until garbage
            ' collection.
            Marshal.ReleaseComObject(jroEngine)
            jroEngine = Nothing
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Module
