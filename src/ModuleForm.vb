' Shared helpers for the application: reading and writing keys in an INI file through the kernel32
' profile APIs, loading query results from an Access database file in the startup folder into a
' DataTable, opening a prefilled mail message through Outlook automation, and checking lock
' battery ages. CheckBattery builds on CreateDataTable, which opens and closes its own connection
' on every call, so no call order or setup is needed between them. Failures are mostly reported to
' the user in message boxes rather than passed back to the caller.
Imports System.Drawing.Drawing2D
Imports System.Data.OleDb
Imports JRO


Module ModuleForm
    ''' <summary>
    ''' Built once from the startup folder, so the INI file is expected beside the executable;
    ''' GetINI and WriteINI take the path as a parameter, so callers pass this value in.
    ''' </summary>
    Public IniPath As String = Application.StartupPath & "\eRL.ini"

    Public _LoginStatus As Boolean
    Public _showcodestyle As Boolean
    Public _codepaneltype As Integer
    Public _ALPanelTag As Integer

    '********************读取INI文件 API程序说明*****************
    'lpApplicationName字符串，指定Section的名字
    '(不区分大小写，也就是section="SectionA" 和 section="sectiona"是一样的，下同)。
    'lpKeyName字符串，指定Section中的某个Key的名字。
    'lpDefault你定义的默认值，如果你的程序想知道这个键是不是存在，则可以指定lpDefault=“NO” 或 lpDefault=“” 然后比较。
    'lpReturnedString是接收到到的值，包括字符”\0”（和C语言兼容）。
    'nSize是指nReturnedString字符串中最多可以存放的字符个数。
    'lpFileName是.INI文件的路径名，也可以是在WINDOWS目录下的文件名,Win98的Windows或winNT的winnt35文件夹。
    '返回值是赋值到nReturnedString缓冲器中的字符数。
    'nReturnedString中不以’/0’字符终止的字符串，但如果nReturnedString没有足够的空间来存放指定Section和Key的值，那么将在nReturnedString中以’/0’终止。
    Private Declare Function GetPrivateProfileString Lib "kernel32" _
        Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As _
        String, ByVal lpKeyName As String, ByVal lpDefault As String, _
        ByVal lpReturnedString As String, ByVal nSize As Integer, _
        ByVal lpFileName As String) As Integer '读

    '********************向INI文件写入 API程序说明*************
    'lpApplicationName字符串，指定Section的名字
    '(不区分大小写，也就是section="SectionA" 和 section="sectiona"是一样的，下同)。
    'lpKeyName字符串，指定Section中的某个Key的名字。
    'lpString字符串，要写入的值。
    '必须用双引号把要写入的字符串”引”起来，如果改动后的lpString中包含”\n”，则”\”后面的n被认为是一个新行的开始，如果是\t则是TAB缩进。
    'lpFileName是.INI文件的路径名，也可以是在WINDOWS目录下的文件名,Win98的Windows或winNT的winnt35文件夹。
    '返回值不为零代表非空，反正为零。

    Private Declare Function WritePrivateProfileString Lib "kernel32" _
     Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As _
     String, ByVal lpKeyName As String, ByVal lpString As String, _
     ByVal lpFileName As String) As Integer '写


    Public Function GetINI( _
       ByVal Section As String, _
       ByVal AppName As String, _
       ByVal lpDefault As String, _
       ByVal FileName As String _
    ) As String
        Dim Result As String = ""
        Try
            ' LSet pads the empty string to 256 spaces, which gives the API a writable buffer
            ' whose length is then passed as nSize.
            Result = LSet(Result, 256)
            Call GetPrivateProfileString(Section, AppName, lpDefault, Result, Len(Result), FileName)
            ' The API writes the value followed by a null character, so the text is cut at the
            ' first null; for a stored value of abc, InStr finds the null at position 4 and Left
            ' keeps 3 characters.
            Return Left$(Result, InStr(Result, vbNullChar) - 1)
        Catch ex As Exception
            Return Left$(Result, InStr(Result, vbNullChar) - 1)
        End Try
    End Function
    Public Function WriteINI( _
       ByVal Section As String, _
       ByVal AppName As String, _
       ByVal lpDefault As String, _
       ByVal FileName As String _
    ) As Long
        Try
            ' The value is passed straight through as lpString, and the API's nonzero-on-success
            ' result is returned as the Long.
            Return WritePrivateProfileString(Section, AppName, lpDefault, FileName)
        Catch ex As Exception
        End Try
    End Function
    Public Interface IPanelNavigating
        Function CanNavigate() As Boolean
    End Interface

    ''' <summary>
    ''' 获取指定SQL返回的DATATABLE
    ''' </summary>
    ''' <param name="SQLString">查询表的SQL语句</param>
    ''' <param name="TableName">创建的DATATABLE表名</param>
    ''' <param name="ParaDT">返回指定SQL需要的表</param>
    ''' <remarks></remarks>
    Public Sub CreateDataTable(ByVal SQLString As String, ByVal TableName As String, ByRef ParaDT As DataTable)
        Try
            ' Each call builds its own connection to the database file in the startup folder, so
            ' no connection is shared between callers.
            Dim iConnstr As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\eRLDB.mdb;"
            iConnstr = iConnstr + "Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
            Dim Conn As New OleDbConnection(iConnstr)
            Conn.Open()
            Dim da As System.Data.OleDb.OleDbDataAdapter = New System.Data.OleDb.OleDbDataAdapter(SQLString, Conn)
            Dim ds As DataSet = New DataSet
            da.Fill(ds, TableName)
            Conn.Close()
            Conn.Dispose()
            da.Dispose()
            ds.Dispose()
            ' ParaDT is assigned only after the fill succeeds; on any error the caller keeps the
            ' table it passed in, which is why CheckBattery passes a fresh empty table.
            ParaDT = ds.Tables(TableName)
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Public Function CreateNewMail(ByRef strSendTo As String, ByRef strSubject As String, _
    ByRef strBody As String, ByRef vAttach() As String) As Short
        ' With Resume Next every later failing COM call is skipped silently, so the Err.Number
        ' checks right after GetObject and CreateObject are the only points where a failure
        ' changes the flow.
        On Error Resume Next
        Dim iCount As Short
        Dim myOlApp As Object
        ' GetObject with no path attaches to an Outlook instance that is already running; when
        ' none is running Err is set and a new instance is created instead.
        myOlApp = GetObject(, "Outlook.Application") '获得活动程序
        If Err.Number <> 0 Then '获得程序不成功则创建新的
            Err.Clear()
            myOlApp = CreateObject("Outlook.Application")
            If Err.Number <> 0 Then
                Err.Clear()
                MessageBox.Show("To send the access code by Email, please install Microsoft Outlook first!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Function
            End If
            Dim oMapi, oFolder, oNewMessage As Object
            oMapi = myOlApp.GetNameSpace("MAPI")
            ' 6 is the Inbox.
            oFolder = oMapi.GetDefaultFolder(6)
            ' Only a newly created instance shows the Inbox, before and after the message, which
            ' puts a main window on screen; an attached running instance skips this.
            oFolder.Display()
            oNewMessage = myOlApp.CreateItem(0)
            With oNewMessage
                .To = strSendTo
                .Subject = strSubject
                .Body = strBody

                '附件夹
                For iCount = 0 To UBound(vAttach)
                    ' Empty entries and paths that Dir cannot find are skipped, so a missing
                    ' attachment file does not stop the message from being shown.
                    If vAttach(iCount) <> "" Then
                        If Dir(vAttach(iCount)) <> "" Then
                            .Attachments.Add(vAttach(iCount))
                        End If
                    End If
                Next
                .Display()
            End With
            oNewMessage = Nothing
            oFolder.Display()
        Else
            Dim oNewMessage As Object
            oNewMessage = myOlApp.CreateItem(0)
            With oNewMessage
                .To = strSendTo
                .Subject = strSubject
                .Body = strBody

                '附件夹
                For iCount = 0 To UBound(vAttach)
                    If vAttach(iCount) <> "" Then
                        If Dir(vAttach(iCount)) <> "" Then
                            .Attachments.Add(vAttach(iCount))
                        End If
                    End If
                Next
                .Display()
            End With
            oNewMessage = Nothing
        End If
    End Function

    Public Sub CheckBattery()
        Try
            Dim SqlSelect As String
            Dim dtBattery As DataTable
            Dim BatteryDue As Boolean
            Dim BatteryDate As Date

            SqlSelect = "select [Battery Start Date], [Group ID], [Lock Model] from LockInf"
            dtBattery = New DataTable()
            CreateDataTable(SqlSelect, "LockBattery", dtBattery)
            ' An empty table, whether from no rows or from a failed query, shows nothing.
            If dtBattery.Rows.Count > 0 Then
                BatteryDue = False
                For i As Integer = 0 To dtBattery.Rows.Count - 1
                    ' A lock without a start date can't be judged and is passed over.
                    If IsDBNull(dtBattery.Rows(i).Item("Battery Start Date")) Then Continue For
                    BatteryDate = dtBattery.Rows(i).Item("Battery Start Date")
                    ' Locks in group 999999 are left out of the check entirely.
                    If dtBattery.Rows(i).Item("Group ID") <> 999999 Then
                        ' Model 2 locks are due after 12 months and every other model after 24;
                        ' DateDiff counts month boundaries crossed, so Jan 31 to Feb 1 already
                        ' counts as one month, and a model 2 lock started 13 months ago is due
                        ' while a model 1 lock of the same age is not.
                        If (DateDiff(DateInterval.Month, BatteryDate, Now) >= 24 And dtBattery.Rows(i).Item("Lock Model") <> 2) Then
                            BatteryDue = True
                            ' One due lock is enough to show the reminder form, so the loop stops
                            ' at the first one found.
                            Exit For
                        ElseIf (DateDiff(DateInterval.Month, BatteryDate, Now) >= 12 And dtBattery.Rows(i).Item("Lock Model") = 2) Then
                            BatteryDue = True
                            Exit For
                        End If
                    End If
                Next
                If BatteryDue = True Then
                    FormClueBatteries.Show()
                End If
            End If
            dtBattery.Dispose()
        Catch ex As Exception
            MessageBox.Show("CheckBattery Error:" & ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
End Module
