''' <summary>
''' Checks the state ProgramFixture recorded at start: the login panel, with every recorded
''' login-only command disabled. It then checks that the window is borderless and ToolStripMenuItem7
''' is enabled.
''' </summary>
<Collection("Program")>
Public Class StartTests

    <Fact>
    Public Sub StartShowsTheBorderlessWindowOnTheLoginPanelWithLoginOnlyCommandsDisabled()
        Assert.Equal("CDLoginPanel", ProgramFixture.StartPanel)
        Assert.DoesNotContain(True, ProgramFixture.StartCommandsEnabled)
        OnUI(Sub()
                 Assert.Same(ProgramFixture.Window, MainForm())
                 Assert.Equal(FormBorderStyle.None, MainForm().FormBorderStyle)
                 Assert.True(MainForm().ToolStripMenuItem7.Enabled)
             End Sub)
    End Sub
End Class
