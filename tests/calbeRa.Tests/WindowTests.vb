''' <summary>
''' Checks dragging the borderless window by its title strip, and the Help About command, both on
''' the running program. Raise calls a control's protected mouse handlers by reflection, so the test
''' can place the cursor itself and then fire each handler in turn.
''' </summary>
<Collection("Program")>
Public Class WindowTests

    Private Shared Sub Raise(ByVal strip As Control, ByVal handler As String, ByVal button As MouseButtons)
        GetType(Control).GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(strip, {New MouseEventArgs(button, 1, 5, 5, 0)})
    End Sub

    <Fact>
    Public Sub DraggingTheTitleStripMovesTheWindowUntilTheButtonIsReleased()
        OnUI(Sub()
                 Dim main As calbeRa.FormMain = MainForm()
                 Dim start As Point = main.Location
                 ' The press is at (40, 10) inside the window and the drag moves the cursor by
                 ' (50, 40), so the window must shift by exactly that amount.
                 Cursor.Position = New Point(start.X + 40, start.Y + 10)
                 Raise(main.TitleStrip, "OnMouseDown", MouseButtons.Left)
                 Cursor.Position = New Point(start.X + 90, start.Y + 50)
                 Raise(main.TitleStrip, "OnMouseMove", MouseButtons.Left)
                 Raise(main.TitleStrip, "OnMouseUp", MouseButtons.Left)
                 ' After the release, a further move with no button held must leave the window
                 ' where it is.
                 Cursor.Position = New Point(start.X + 300, start.Y + 300)
                 Raise(main.TitleStrip, "OnMouseMove", MouseButtons.None)
                 Dim moved As Point = main.Location
                 ' The start position is restored before asserting, so a failure does not leave
                 ' the window moved for later tests.
                 main.Location = start
                 Assert.Equal(New Point(start.X + 50, start.Y + 40), moved)
             End Sub)
    End Sub

    <Fact>
    Public Sub HelpAboutShowsTheAboutBox()
        Assert.Contains("FormAbout: About calbeRa", Answering(DialogResult.OK, Sub() MainForm().ToolStripMenuItem19.PerformClick()))
    End Sub
End Class
