''' <summary>
''' Drives login, logout, the toolbar buttons and the password change through the program's own
''' panels, checking the boxes each step shows and whether the login-only commands are enabled. Each
''' test starts from a fresh database without logging in. LogIn reaches the login panel through
''' ToolStripMenuItem20, which also logs out when someone is logged in.
''' </summary>
<Collection("Program")>
Public Class LoginTests

    Public Sub New()
        FreshDatabase()
    End Sub

    <Fact>
    Public Sub LoginTakesOnlyTheStoredPasswordAndLogoutUndoesIt()
        ' An empty user name and a wrong password each show one box and leave the login status
        ' off.
        Assert.Equal({"Information: Please enter the user name!"}, LogIn(""))
        Assert.Equal({"Information: The user name or password is incorrect!"}, LogIn("Admin", "x"))
        Assert.False(calbeRa.ModuleForm._LoginStatus)
        ' In a fresh database, Admin takes the empty password, and a successful login shows no
        ' box.
        Assert.Empty(LogIn("Admin", ""))
        OnUI(Sub()
                 Assert.True(calbeRa.ModuleForm._LoginStatus)
                 Assert.True(MainForm().TSManageLocksButton.Enabled)
                 Assert.True(MainForm().ToolStripMenuItem16.Enabled)
                 Assert.True(MainForm().Timer1.Enabled)
                 MainForm().ToolStripMenuItem20.PerformClick()
                 Assert.False(calbeRa.ModuleForm._LoginStatus)
                 Assert.False(MainForm().TSManageLocksButton.Enabled)
                 Assert.False(MainForm().Timer1.Enabled)
                 Assert.Equal("CDLoginPanel", MainForm()._CurrentControl.Name)
             End Sub)
    End Sub

    <Fact>
    Public Sub EachToolbarButtonShowsItsOnePanel()
        LogIn()
        OnUI(Sub()
                 Dim main As calbeRa.FormMain = MainForm()
                 Dim shown As New List(Of Control)
                 For Each button As ToolStripButton In {main.TSManageLocksButton, main.TSSearchNotesButton, main.TSLoginButton, main.TSManageLocksButton, main.TSSearchNotesButton, main.TSLoginButton}
                     ' Each button is pressed by raising its protected OnMouseDown through
                     ' reflection as a left press at (5, 5). The list holds each of the three
                     ' buttons twice.
                     GetType(ToolStripItem).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(button, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
                     shown.Add(main._CurrentControl)
                 Next
                 ' While logged in, TSLoginButton shows the password change panel.
                 Assert.Equal({"CDLocksPanel", "CDNotesPanel", "CDChangePWPanel"}, shown.Take(3).Select(Function(c) c.Name))
                 ' The second round must bring back the same control objects, so panels are reused
                 ' rather than made anew.
                 Assert.Equal(shown.Take(3), shown.Skip(3))
             End Sub)
    End Sub

    <Fact>
    Public Sub AChangedPasswordLogsInAndTheOldOneNoLonger()
        LogIn()
        Dim shown As List(Of String) = Answering(DialogResult.OK, Sub()
                                                                     MainForm().ToolStripMenuItem15.PerformClick()
                                                                     Dim change As calbeRa.CDChangePWPanel = MainForm()._CurrentControl
                                                                     ' The attempts are a wrong current password, then
                                                                     ' new passwords that differ, then a correct change;
                                                                     ' each is answered by one box.
                                                                     For Each attempt As String() In {({"x", "abc", "abc"}), ({"", "abc", "abd"}), ({"", "abc", "abc"})}
                                                                         change.TextBox1.Text = attempt(0)
                                                                         change.TextBox2.Text = attempt(1)
                                                                         change.TextBox3.Text = attempt(2)
                                                                         change.Button1.PerformClick()
                                                                     Next
                                                                 End Sub)
        Assert.Equal({"Information: The current password is incorrect!", "Information: The new passwords do not match!", "Information: The password has been changed!"}, shown)
        ' The old empty password now shows a box, while the new one logs in without any.
        Assert.NotEmpty(LogIn("Admin", ""))
        Assert.Empty(LogIn("Admin", "abc"))
    End Sub
End Class
