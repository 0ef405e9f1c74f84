Imports System.Threading
Imports Mono.Data.Sqlite

''' <summary>
''' The program, started once for all tests as its start does (My.Application with FormMain as its
''' main form), on a thread of its own. Tests run their steps on that thread through OnUI, where the
''' default instance FormMain is the window on the screen, as the panels find it.
''' </summary>
Public Class ProgramFixture
    Implements IDisposable

    Public Shared Window As Form
    ' What the window showed right after the start: its panel and whether the login-only commands
    ' were enabled, for the start test (later tests move on from there).
    Public Shared StartPanel As String
    Public Shared StartCommandsEnabled As Boolean()

    Public Sub New()
        Dim ui As New Thread(Sub() calbeRa.My.MyApplication.Main(New String() {}))
        ui.SetApartmentState(ApartmentState.STA)
        ui.IsBackground = True
        ui.Start()
        Dim deadline As Date = Now.AddSeconds(60)
        Do While Window Is Nothing AndAlso Now < deadline
            Thread.Sleep(200)
            Window = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) TypeOf f Is calbeRa.FormMain AndAlso f.Visible)
        Loop
        ' The login panel is put up by FormMain's Load, which may still be running.
        Do While StartPanel Is Nothing AndAlso Now < deadline
            Thread.Sleep(200)
            OnUI(Sub()
                     If MainForm()._CurrentControl IsNot Nothing Then StartPanel = MainForm()._CurrentControl.Name
                 End Sub)
        Loop
        OnUI(Sub()
                 Dim main As calbeRa.FormMain = MainForm()
                 StartCommandsEnabled = {main.TSManageLocksButton.Enabled, main.TSManageCodesButton.Enabled, main.TSSearchNotesButton.Enabled, main.ToolStripMenuItem8.Enabled, main.ToolStripMenuItem14.Enabled, main.ToolStripMenuItem15.Enabled, main.ToolStripMenuItem20.Enabled}
             End Sub)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Window IsNot Nothing Then Window.Invoke(New Action(AddressOf Window.Close))
    End Sub
End Class

<CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of ProgramFixture)
End Class

Module Program

    ''' <summary>
    ''' The program's default instance FormMain, as the panels reach it on the program's thread.
    ''' </summary>
    Public Function MainForm() As calbeRa.FormMain
        Return calbeRa.My.MyProject.Forms.FormMain
    End Function

    Public Sub OnUI(ByVal steps As Action)
        Dim failure As Exception = Nothing
        ProgramFixture.Window.Invoke(New Action(Sub()
                                                    Try
                                                        steps()
                                                    Catch ex As Exception
                                                        failure = ex
                                                    End Try
                                                End Sub))
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>
    ''' Runs the steps on the program's thread, answering every message box they show with the given
    ''' button and cancelling any other dialog (file, preview, about), or, given a file name, entering
    ''' it in a file dialog as a user types it; gives back what was shown, a line each: a box's caption
    ''' and text, or a dialog's type and title.
    ''' </summary>
    Public Function Answering(ByVal answer As DialogResult, ByVal steps As Action, Optional ByVal fileName As String = Nothing) As List(Of String)
        Dim shown As New List(Of String)
        OnUI(Sub()
                 Dim closer As New System.Windows.Forms.Timer With {.Interval = 50}
                 AddHandler closer.Tick, Sub()
                                             For Each dialog As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal AndAlso f.Visible).ToList()
                                                 Dim text As Reflection.FieldInfo = dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                                 ' Mono's file dialogs are forms whose "owner" is the FileDialog.
                                                 Dim fileDialog As FileDialog = TryCast(dialog.GetType().GetField("owner", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(dialog), FileDialog)
                                                 If text Is Nothing Then
                                                     shown.Add(dialog.GetType().Name & ": " & dialog.Text)
                                                     If fileName IsNot Nothing AndAlso fileDialog IsNot Nothing Then
                                                         CType(GetType(FileDialog).GetField("fileNameComboBox", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(fileDialog), ComboBox).Text = fileName
                                                         CType(GetType(FileDialog).GetField("openSaveButton", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(fileDialog), Button).PerformClick()
                                                     Else
                                                         dialog.DialogResult = DialogResult.Cancel
                                                     End If
                                                 Else
                                                     shown.Add(dialog.Text & ": " & CStr(text.GetValue(dialog)))
                                                     dialog.DialogResult = answer
                                                 End If
                                             Next
                                         End Sub
                 closer.Start()
                 Try
                     steps()
                 Finally
                     closer.Dispose()
                 End Try
             End Sub)
        Return shown
    End Function

    ''' <summary>
    ''' A new database beside the program, made from the schema the program ships.
    ''' </summary>
    Public Sub FreshDatabase()
        Dim file As String = IO.Path.Combine(Application.StartupPath, "eRLDB.mdb")
        IO.File.Delete(file)
        Using db As New SqliteConnection("Data Source=" & file)
            db.Open()
            Using schema As New SqliteCommand(IO.File.ReadAllText(IO.Path.Combine(Application.StartupPath, "eRLDB.sql")), db)
                schema.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' The rows of a query, read through the program's own ModuleForm.CreateDataTable.
    ''' </summary>
    Public Function Rows(ByVal sql As String) As DataRowCollection
        Dim table As New DataTable
        calbeRa.ModuleForm.CreateDataTable(sql, "Test", table)
        Return table.Rows
    End Function

    ''' <summary>
    ''' Logs in through the login panel, as a user does; gives back the message boxes it showed.
    ''' </summary>
    Public Function LogIn(Optional ByVal userName As String = "Admin", Optional ByVal password As String = "") As List(Of String)
        Return Answering(DialogResult.OK, Sub()
                                              MainForm().ToolStripMenuItem20.PerformClick()
                                              Dim panel As calbeRa.CDLoginPanel = MainForm()._CurrentControl
                                              panel.TextBox1.Text = userName
                                              panel.TextBox2.Text = password
                                              panel.Button1.PerformClick()
                                          End Sub)
    End Function

    Public Function NewLock(ByVal address As String, ByVal name As String, ByVal masterCode As String, Optional ByVal usedOn As String = "0", Optional ByVal groupID As Integer = 888888) As calbeRa.ModuleODB.LockInf
        Return New calbeRa.ModuleODB.LockInf With {.SiteLocation = address, .LockName = name, .Contact = "Ann", .ServiceDate = Today, .KeyCode = masterCode, .LockModel = "0", .TimeZone = "Asia/Tokyo", .UsedOn = usedOn, .GroupID = groupID}
    End Function
End Module
