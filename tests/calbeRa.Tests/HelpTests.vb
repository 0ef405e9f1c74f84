<Collection("Program")>
Public Class HelpTests

    Private Shared ReadOnly HelpFile As String = IO.Path.Combine(Application.StartupPath, "eRLHELP.chm")

    <Fact>
    Public Sub TheHelpFileHoldsEveryTopicThatThePanelsName()
        Dim pages As String = Text.Encoding.UTF8.GetString(IO.File.ReadAllBytes(HelpFile))
        For Each topic As String In {"Getting Started With eRL-08 Program.htm", "Login.htm", "Change Password.htm", "Lock Management.htm", "Add Lock.htm", "Add Group.htm", "Used for Guest.htm", "Used for Personnel.htm", "Used for Facility.htm", "Code Generation.htm", "History Codes.htm", "Battery replacement reminder.htm"}
            Assert.Contains("/" & topic, pages)
        Next
    End Sub

    ''' <summary>
    ''' Help > Help starts the viewer that MONO_HELP_VIEWER names on the help file, and F1 on a panel
    ''' on the file's page for that panel, as "file::/page". With mkdir as the viewer, the page comes
    ''' out as a folder under a folder named "file::".
    ''' </summary>
    <Fact>
    Public Sub HelpMenuAndF1StartTheViewerOnTheFileAndThePanelsTopic()
        Dim pageFolder As String = HelpFile & "::"
        IO.Directory.CreateDirectory(pageFolder)
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", "/usr/bin/touch")
        Dim before As Date = Now.AddSeconds(-2)
        IO.File.SetLastWriteTime(HelpFile, before)
        LogIn()
        OnUI(Sub() MainForm().ToolStripMenuItem21.PerformClick())
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", "/bin/mkdir")
        OnUI(Sub()
                 MainForm().ToolStripMenuItem9.PerformClick()
                 Dim locks As calbeRa.CDLocksPanel = MainForm()._CurrentControl
                 GetType(Control).GetMethod("OnHelpRequested", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(locks.DataGridView1, {New HelpEventArgs(Point.Empty)})
             End Sub)
        Threading.Thread.Sleep(1000)
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", Nothing)
        Dim opened As Boolean = IO.File.GetLastWriteTime(HelpFile) > before.AddSeconds(1)
        Dim topic As Boolean = IO.Directory.Exists(IO.Path.Combine(pageFolder, "Lock Management.htm"))
        IO.Directory.Delete(pageFolder, True)
        Assert.True(opened)
        Assert.True(topic)
    End Sub
End Class
