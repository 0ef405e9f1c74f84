Imports System.ComponentModel
Public Class FormAbout

    ''' <summary>
    ''' The cursor position relative to the form's top-left corner when the drag began;
    ''' TitleStrip_MouseMove relies on it.
    ''' </summary>
    Private _MouseOffset As Point
    Private _isMouseDown As Boolean = False

    Public Sub New()
        InitializeComponent()
        ' The MouseDown handler is attached here, while MouseMove and MouseUp are wired through
        ' Handles.
        AddHandler TitleStrip.MouseDown, AddressOf TitleStrip_MouseDown
    End Sub

    Private Sub TitleStrip_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            _isMouseDown = True
            ' The grab point relative to the form's top-left corner; TitleStrip_MouseMove
            ' subtracts it from the cursor.
            _MouseOffset = New Point(MousePosition.X - Me.Location.X, MousePosition.Y - Me.Location.Y)
        End If
    End Sub

    Private Sub TitleStrip_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TitleStrip.MouseMove
        ' ---------------------------------------------------------------------------------------------------------------------------
        ' Move This Form
        ' ---------------------------------------------------------------------------------------------------------------------------
        If Me._isMouseDown = True Then
            ' Location is the screen cursor minus _MouseOffset, so the form keeps the grab point
            ' under the cursor. For example, cursor (500, 300) with offset (40, 10) puts the form
            ' at (460, 290).
            Dim mousePos As Point
            mousePos = Control.MousePosition()
            mousePos.X -= Me._MouseOffset.X
            mousePos.Y -= Me._MouseOffset.Y
            Me.Location = mousePos
        End If

    End Sub

    ''' <summary>
    ''' Only a left-button release ends the drag, so releasing another button keeps the form moving.
    ''' </summary>
    Private Sub TitleStrip_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TitleStrip.MouseUp
        ' --------------------------------------------------------------------------------------
        ' Enable Form Movement back to Normal
        ' --------------------------------------------------------------------------------------
        ' If MouseButton equals Left then...
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' IsMouse Is Not Down
            Me._isMouseDown = False
            ' Set Capture to False
            Me.TitleStrip.Capture = False
        End If
    End Sub

    Private Sub AppCloseButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AppCloseButton.Click
        ' ----------------------------------------------------------
        ' Close The Form
        ' ----------------------------------------------------------
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' ----------------------------------------------------------
        ' Close The Form
        ' ----------------------------------------------------------
        Me.Close()
    End Sub

    Private Sub FormAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '----------------------------------------------------------------------------------
        ' HELP 
        ' Be sure to Add Microsoft HTML Help Workshop to your VB Toolbox
        ' Then Generate .chm file 
        ' Set properites of HelpProvider1 Control from VB.Designer
        ' Copy Helpfiles to Debug directory..Debug to find them
        ' HelpNamespace to the "eRLHELP.chm" file to point to the database
        ' Access to the Help file will be Public when deployed..therefore ApplicationPath
        ' SetHelpNavigator can be used to determine how specifically the Chm file is invoked
        ' SetShowHelp and SetHelpKeyword are used to directly open a specific topic in the chm file
        ' Table of Contents is a HTML file which invokes many of the topics within the Chm.file
        '----------------------------------------------------------------------------------

        ' Wrap in the Try Catch block 
        ' Any offending line of code in the block, will skip to Catch
        Try
            ' Try it 
            Me.HelpProvider1.HelpNamespace = Application.StartupPath & "\eRLHELP.chm"
            ' A Topic is invoked by Using the Keyword 
            Me.HelpProvider1.SetHelpNavigator(Me, HelpNavigator.Topic)
            ' Any failure is swallowed, so the form still opens, just without this help setup.
            Me.HelpProvider1.SetShowHelp(Me, True)
            ' Under HelpNavigator.Topic the keyword is a topic file name inside the .chm.
            Me.HelpProvider1.SetHelpKeyword(Me, "Getting Started With eRL-08 Program.htm")
        Catch ex As Exception
            ' Don't Do Anything on ERROR
        End Try
    End Sub

    Private Sub Label3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label3.Click

    End Sub

    Private Sub TitleStrip_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles TitleStrip.ItemClicked

    End Sub
End Class
