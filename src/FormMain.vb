''' <summary>
''' Runs the main window: the user moves it by dragging its title strip, the right panel of a split
''' container shows one content panel at a time, and a menu and toolbar switch between those panels.
''' Each panel switch follows the same steps. It unchecks the current toolbar button, then finds the
''' target panel among Panel2's children by key or creates it docked to fill, then checks the new
''' button, hides _CurrentControl, shows the target and makes it current. Every switch reads
''' _CurrentControl and _CurrentClickedButton, so FormMain_Load sets both first. RefreshMenu enables
''' or disables the signed-in features as a group, and the logout item (ToolStripMenuItem20) returns
''' to the login panel and stops Timer1, which Timer1_Tick triggers after a stretch without system
''' input. Other menu items back up or restore the database file beside the executable by copying
''' it.
''' </summary>
Public Class FormMain
    ''' <summary>
    ''' Cursor position minus form location, captured at the left-button press and held unchanged
    ''' for the whole drag.
    ''' </summary>
    Private _MouseOffset As Point
    ''' <summary>
    ''' True from a left press until a left release on the title strip; TitleStrip_MouseMove only
    ''' moves the form while it is set.
    ''' </summary>
    Private _isMouseDown As Boolean = False
    ''' <summary>
    ''' The panel now visible in Panel2. Every switch hides it before showing the target, and
    ''' Navigate compares the clicked button's Tag against its Name.
    ''' </summary>
    Public _CurrentControl As Control
    ''' <summary>
    ''' The toolbar button drawn as checked; each switch unchecks it before replacing the reference,
    ''' since the old button is unreachable afterwards.
    ''' </summary>
    Public _CurrentClickedButton As ToolStripButton = Nothing

    Public Sub New()
        InitializeComponent()
        ' The MouseDown handler has no Handles clause, so this line is its only hookup; without it
        ' a drag could never start.
        AddHandler TitleStrip.MouseDown, AddressOf TitleStrip_MouseDown
    End Sub

    ''' <summary>
    ''' Only the left button starts a drag. Example: with the form at (100, 50) and the cursor at
    ''' (130, 60), the offset is (30, 10).
    ''' </summary>
    Private Sub TitleStrip_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            _isMouseDown = True
            ' The grab point relative to the form's top-left corner; TitleStrip_MouseMove
            ' subtracts it from the cursor.
            _MouseOffset = New Point(MousePosition.X - Me.Location.X, MousePosition.Y - Me.Location.Y)
        End If
    End Sub

    ''' <summary>
    ''' MousePosition is in screen coordinates, as Location is for a top-level form. Continuing the
    ''' example, a cursor at (200, 90) puts the form at (170, 80), so the grab point stays under the
    ''' cursor.
    ''' </summary>
    Private Sub TitleStrip_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TitleStrip.MouseMove
        If (_isMouseDown) Then
            Dim _newLocation As Point = MousePosition
            _newLocation.X -= _MouseOffset.X
            _newLocation.Y -= _MouseOffset.Y
            Me.Location = _newLocation
        End If
    End Sub

    ''' <summary>
    ''' Ends the drag and releases the strip's mouse capture so later moves outside the strip are
    ''' not routed to it.
    ''' </summary>
    Private Sub TitleStrip_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TitleStrip.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            _isMouseDown = False
            Me.TitleStrip.Capture = False
        End If
    End Sub

    Private Sub AppCloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AppCloseButton.Click
        Me.Close()
    End Sub
    Private Sub AppMinimizeButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AppMinimizeButton.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' Disables and disposes Timer1 so no further Tick can run the logout while the form closes;
    ''' any exception is ignored so closing goes ahead.
    ''' </summary>
    Private Sub FormMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            Timer1.Enabled = False
            Timer1.Dispose()
        Catch ex As Exception

        End Try

    End Sub
#Region "Menu bar"
    ''' <summary>
    ''' Makes the login panel the first current panel and gives the login button the same Tag.
    ''' RefreshMenu(False) then disables the signed-in features until something enables them again.
    ''' </summary>
    Private Sub FormMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim LoginPanel As Control = New CDLoginPanel
            LoginPanel.Tag = "CDLoginPanel"
            TSLoginButton.Tag = "CDLoginPanel"
            LoginPanel.Dock = DockStyle.Fill
            Me.SplitContainer1.Panel2.Controls.Add(LoginPanel)
            _CurrentControl = LoginPanel
            _CurrentClickedButton = Me.TSLoginButton
            _CurrentClickedButton.Checked = True
            RefreshMenu(False)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Shows the panel named by the clicked button's Tag. A sender that is not a ToolStripButton,
    ''' or a button with no Tag, throws before any state changes, and the Catch swallows it.
    ''' </summary>
    Private Sub Navigate(ByVal sender As Object)
        Dim _selectedTag As String
        Try
            Dim clickedbutton As System.Windows.Forms.ToolStripButton = DirectCast(sender, ToolStripButton)
            _selectedTag = clickedbutton.Tag.ToString()
            'If the user clicked the same button as the current button, do nothing.
            If _selectedTag = _CurrentControl.Name Then Exit Sub

            ' The old button is unchecked here, before the reference moves to the clicked one,
            ' because after the next line it can no longer be reached.
            Me._CurrentClickedButton.Checked = False
            _CurrentClickedButton = clickedbutton
            ' Once the user has signed in, the login button opens the change-password panel.
            ' Logging out sets its Tag back to CDLoginPanel. A panel already in Panel2 is reused.
            Dim _selectedControl As Control = SplitContainer1.Panel2.Controls.Item(If(_selectedTag = "CDLoginPanel", "CDChangePWPanel", _selectedTag))
            If _selectedControl Is Nothing Then
                ' Only these four tags create a panel; for any other tag _selectedControl stays
                ' Nothing, the Dock assignment below throws, and the Catch leaves the old panel
                ' visible.
                Select Case _selectedTag
                    Case "CDLoginPanel"
                        _selectedControl = New CDChangePWPanel()
                        _selectedControl.Tag = "CDChangePWPanel"
                    Case "CDLocksPanel"
                        _selectedControl = New CDLocksPanel()
                        _selectedControl.Tag = "CDLocksPanel"
                    Case "CDCodesPanel"
                        _selectedControl = New CDCodesPanel()
                        _selectedControl.Tag = "CDCodesPanel"
                    Case "CDNotesPanel"
                        _selectedControl = New CDNotesPanel()
                        _selectedControl.Tag = "CDNotesPanel"
                End Select
                _selectedControl.Dock = System.Windows.Forms.DockStyle.Fill

                Me.SplitContainer1.Panel2.Controls.Add(_selectedControl)
            End If
            ' The previous panel is only hidden, not removed, so a later lookup in Panel2 finds it
            ' again and reuses it with its state.
            Me._CurrentClickedButton.Checked = True
            Me._CurrentControl.Visible = False
            _selectedControl.Visible = True
            _CurrentControl = _selectedControl
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Shared by the four toolbar buttons and run on MouseDown. If the current panel implements
    ''' IPanelNavigating, its CanNavigate result decides whether the switch happens. Any other panel
    ''' lets it through unconditionally.
    ''' </summary>
    Private Sub ToolStripButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TSSearchNotesButton.MouseDown, TSManageCodesButton.MouseDown, TSManageLocksButton.MouseDown, TSLoginButton.MouseDown
        Try
            If TypeOf Me._CurrentControl Is ModuleForm.IPanelNavigating Then
                Dim _nav As ModuleForm.IPanelNavigating = DirectCast(Me._CurrentControl, ModuleForm.IPanelNavigating)
                If _nav.CanNavigate() Then
                    Me.Navigate(sender)
                End If
            Else
                Me.Navigate(sender)
            End If
        Catch ex As Exception
        End Try
    End Sub

    'Menu
    Private Sub ToolStripMenuItem7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem7.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Shows the add-lock panel with the Locks button checked, after setting _ALPanelTag to 0.
    ''' Unlike Navigate, this and the menu handlers below skip both the CanNavigate check and the
    ''' same-panel check. If the target is already current, it is hidden and shown again in one pass
    ''' and ends up visible.
    ''' </summary>
    Private Sub ToolStripMenuItem8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.Click
        Try
            _ALPanelTag = 0
            Me._CurrentClickedButton.Checked = False
            Me._CurrentClickedButton = Me.TSManageLocksButton
            Dim _selectedControl As Control = Me.SplitContainer1.Panel2.Controls.Item("CDAddLockPanel")
            If _selectedControl Is Nothing Then
                _selectedControl = New CDAddLockPanel()
                _selectedControl.Tag = "CDAddLockPanel"
                _selectedControl.Dock = System.Windows.Forms.DockStyle.Fill
                Me.SplitContainer1.Panel2.Controls.Add(_selectedControl)
            End If
            Me._CurrentClickedButton.Checked = True
            Me._CurrentControl.Visible = False
            _selectedControl.Visible = True
            Me._CurrentControl = _selectedControl
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The same switch steps for the locks panel, with the Locks button checked.
    ''' </summary>
    Private Sub ToolStripMenuItem9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem9.Click
        Try
            Me._CurrentClickedButton.Checked = False
            Me._CurrentClickedButton = Me.TSManageLocksButton
            Dim _selectedControl As Control = Me.SplitContainer1.Panel2.Controls.Item("CDLocksPanel")
            If _selectedControl Is Nothing Then
                _selectedControl = New CDLocksPanel()
                _selectedControl.Tag = "CDLocksPanel"
                _selectedControl.Dock = System.Windows.Forms.DockStyle.Fill
                Me.SplitContainer1.Panel2.Controls.Add(_selectedControl)
            End If
            Me._CurrentClickedButton.Checked = True
            Me._CurrentControl.Visible = False
            _selectedControl.Visible = True
            Me._CurrentControl = _selectedControl
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Items 11, 12, 13 and 22 all show the single CDCodesPanel and differ only in the
    ''' _codepaneltype they write (0, 1, 2, 3). The value is written before the reused or new panel
    ''' becomes visible.
    ''' </summary>
    Private Sub ToolStripMenuItem11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem11.Click
        Try
            Me._CurrentClickedButton.Checked = False
            Me._CurrentClickedButton = Me.TSManageCodesButton
            ModuleForm._codepaneltype = 0
            Dim _selectedControl As Control = Me.SplitContainer1.Panel2.Controls.Item("CDCodesPanel")
            If _selectedControl Is Nothing Then
                _selectedControl = New CDCodesPanel()
                _selectedControl.Tag = "CDCodesPanel"
                _selectedControl.Dock = System.Windows.Forms.DockStyle.Fill
                Me.SplitContainer1.Panel2.Controls.Add(_selectedControl)
            End If
            Me._CurrentClickedButton.Checked = True
            Me._CurrentControl.Visible = False
            _selectedControl.Visible = True
            Me._CurrentControl = _selectedControl
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same as item 11 but writes _codepaneltype 1; an existing codes panel is reused, not
    ''' recreated.
    ''' </summary>
    Private Sub ToolStripMenuItem12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem12.Click
        Try
            Me._CurrentClickedButton.Checked = False
            Me._CurrentClickedButton = Me.TSManageCodesButton
            ModuleForm._codepaneltype = 1
            Dim _selectedControl As Control = Me.SplitContainer1.Panel2.Controls.Item("CDCodesPanel")
            If _selectedControl Is Nothing Then
                _selectedControl = New CDCodesPanel()
                _selectedControl.Tag = "CDCodesPanel"
                _selectedControl.Dock = System.Windows.Forms.DockStyle.Fill
                Me.SplitContainer1.Panel2.Controls.Add(_selectedControl)
            End If
            Me._CurrentClickedButton.Checked = True
            Me._CurrentControl.Visible = False
            _selectedControl.Visible = True
            Me._CurrentControl = _selectedControl
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same as item 11 but writes _codepaneltype 2.
    ''' </summary>
    Private Sub ToolStripMenuItem13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem13.Click
        Try
            Me._CurrentClickedButton.Checked = False
            Me._CurrentClickedButton = Me.TSManageCodesButton
            ModuleForm._codepaneltype = 2
            Dim _selectedControl As Control = Me.SplitContainer1.Panel2.Controls.Item("CDCodesPanel")
            If _selectedControl Is Nothing Then
                _selectedControl = New CDCodesPanel()
                _selectedControl.Tag = "CDCodesPanel"
                _selectedControl.Dock = System.Windows.Forms.DockStyle.Fill
                Me.SplitContainer1.Panel2.Controls.Add(_selectedControl)
            End If
            Me._CurrentClickedButton.Checked = True
            Me._CurrentControl.Visible = False
            _selectedControl.Visible = True
            Me._CurrentControl = _selectedControl
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same as item 11 but writes _codepaneltype 3.
    ''' </summary>
    Private Sub ToolStripMenuItem22_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem22.Click
        Try
            Me._CurrentClickedButton.Checked = False
            Me._CurrentClickedButton = Me.TSManageCodesButton
            ModuleForm._codepaneltype = 3
            Dim _selectedControl As Control = Me.SplitContainer1.Panel2.Controls.Item("CDCodesPanel")
            If _selectedControl Is Nothing Then
                _selectedControl = New CDCodesPanel()
                _selectedControl.Tag = "CDCodesPanel"
                _selectedControl.Dock = System.Windows.Forms.DockStyle.Fill
                Me.SplitContainer1.Panel2.Controls.Add(_selectedControl)
            End If
            Me._CurrentClickedButton.Checked = True
            Me._CurrentControl.Visible = False
            _selectedControl.Visible = True
            Me._CurrentControl = _selectedControl
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Shows the notes panel with the Notes button checked and resets _codepaneltype to 0.
    ''' </summary>
    Private Sub ToolStripMenuItem14_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem14.Click
        Try
            Me._CurrentClickedButton.Checked = False
            Me._CurrentClickedButton = Me.TSSearchNotesButton
            ModuleForm._codepaneltype = 0
            Dim _selectedControl As Control = Me.SplitContainer1.Panel2.Controls.Item("CDNotesPanel")
            If _selectedControl Is Nothing Then
                _selectedControl = New CDNotesPanel()
                _selectedControl.Tag = "CDNotesPanel"
                _selectedControl.Dock = System.Windows.Forms.DockStyle.Fill
                Me.SplitContainer1.Panel2.Controls.Add(_selectedControl)
            End If
            Me._CurrentClickedButton.Checked = True
            Me._CurrentControl.Visible = False
            _selectedControl.Visible = True
            Me._CurrentControl = _selectedControl
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Shows the change-password panel and checks the login button, the same panel Navigate opens
    ''' for a login button tagged CDLoginPanel.
    ''' </summary>
    Private Sub ToolStripMenuItem15_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem15.Click
        Try
            Me._CurrentClickedButton.Checked = False
            Me._CurrentClickedButton = Me.TSLoginButton
            ModuleForm._codepaneltype = 0
            Dim _selectedControl As Control = Me.SplitContainer1.Panel2.Controls.Item("CDChangePWPanel")
            If _selectedControl Is Nothing Then
                _selectedControl = New CDChangePWPanel()
                _selectedControl.Tag = "CDChangePWPanel"
                _selectedControl.Dock = System.Windows.Forms.DockStyle.Fill
                Me.SplitContainer1.Panel2.Controls.Add(_selectedControl)
            End If
            Me._CurrentClickedButton.Checked = True
            Me._CurrentControl.Visible = False
            _selectedControl.Visible = True
            Me._CurrentControl = _selectedControl
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Copies the live database to the chosen path, overwriting it, and refreshes eRLDBLT.mdb
    ''' beside the executable. A cancelled dialog leaves FileName empty, so nothing is copied. Any
    ''' copy failure is shown in a message box.
    ''' </summary>
    Private Sub ToolStripMenuItem16_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem16.Click
        Try
            Dim SaveFileDialog As New System.Windows.Forms.SaveFileDialog()
            SaveFileDialog.Title = "Database save as"
            SaveFileDialog.Filter = "RichTextBox files (*.mdb)|*.mdb"
            SaveFileDialog.ShowDialog()
            If SaveFileDialog.FileName <> "" Then
                My.Computer.FileSystem.CopyFile(Application.StartupPath + "\eRLDB.mdb", SaveFileDialog.FileName, True)
                ' It is also kept next to the executable as eRLDBLT.mdb, the copy Restore Last Database brings back.
                My.Computer.FileSystem.CopyFile(Application.StartupPath + "\eRLDB.mdb", Application.StartupPath + "\eRLDBLT.mdb", True)
                MessageBox.Show("Backup database successful!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    ''' <summary>
    ''' After a Yes, overwrites eRLDB.mdb with the chosen file. A cancelled dialog leaves FileName
    ''' empty and skips the question.
    ''' </summary>
    Private Sub ToolStripMenuItem17_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem17.Click
        Try
            Dim opd As New System.Windows.Forms.OpenFileDialog()
            opd.Filter = "RichTextBox files (*.mdb)|*.mdb"
            opd.FilterIndex = 1
            opd.ShowDialog()
            If opd.FileName <> "" Then
                Dim result As DialogResult = MessageBox.Show("Do you want to restore database?", "Question", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

                If result = Windows.Forms.DialogResult.Yes Then

                    My.Computer.FileSystem.CopyFile(opd.FileName, Application.StartupPath + "\eRLDB.mdb", True)
                    ' Hiding and reshowing the current panel raises its VisibleChanged event
                    ' twice; no other refresh is done here.
                    Me._CurrentControl.Visible = False
                    Me._CurrentControl.Visible = True
                    MessageBox.Show("Restore database successful!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    ''' <summary>
    ''' Restores eRLDB.mdb from eRLDBLT.mdb, the copy the backup item writes. If that file is
    ''' absent, it only tells the user so.
    ''' </summary>
    Private Sub ToolStripMenuItem18_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem18.Click
        Try
            Dim _isfile As Boolean = My.Computer.FileSystem.FileExists(Application.StartupPath + "\eRLDBLT.mdb")
            If _isfile Then
                Dim result As DialogResult = MessageBox.Show("Do you want to restore database?", "Question", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                If result = Windows.Forms.DialogResult.Yes Then
                    My.Computer.FileSystem.CopyFile(Application.StartupPath + "\eRLDBLT.mdb", Application.StartupPath + "\eRLDB.mdb", True)
                    Me._CurrentControl.Visible = False
                    Me._CurrentControl.Visible = True
                    MessageBox.Show("Restore database successful!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                End If
            Else
                MessageBox.Show("Did not find the last database!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    Private Sub ToolStripMenuItem19_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem19.Click
        Try
            FormAbout.ShowDialog()
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Logout: the same switch steps to the login panel. It also puts the login button's Tag back
    ''' to CDLoginPanel, clears ModuleForm._LoginStatus, disables the signed-in features and stops
    ''' Timer1. Timer1_Tick also reaches this handler through PerformClick.
    ''' </summary>
    Private Sub ToolStripMenuItem20_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem20.Click
        Try
            Me._CurrentClickedButton.Checked = False
            Me._CurrentClickedButton = Me.TSLoginButton
            Dim _selectedControl As Control = Me.SplitContainer1.Panel2.Controls.Item("CDLoginPanel")
            If _selectedControl Is Nothing Then
                _selectedControl = New CDLoginPanel()
                _selectedControl.Tag = "CDLoginPanel"
                _selectedControl.Dock = System.Windows.Forms.DockStyle.Fill
                Me.SplitContainer1.Panel2.Controls.Add(_selectedControl)
            End If
            Me.TSLoginButton.Tag = "CDLoginPanel"
            Me._CurrentControl.Visible = False
            _selectedControl.Visible = True
            Me._CurrentClickedButton.Checked = True
            Me._CurrentControl = _selectedControl
            ModuleForm._LoginStatus = False
            RefreshMenu(False)
            Timer1.Enabled = False
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' True enables and False disables every toolbar button and menu item listed here. The login
    ''' button and menu items 7, 19 and 21 are not listed, so exit, about and help stay usable
    ''' either way.
    ''' </summary>
    Public Sub RefreshMenu(ByVal _showtag As Boolean)
        Try
            TSManageLocksButton.Enabled = _showtag
            TSManageCodesButton.Enabled = _showtag
            TSSearchNotesButton.Enabled = _showtag
            ToolStripMenuItem8.Enabled = _showtag
            ToolStripMenuItem9.Enabled = _showtag
            ToolStripMenuItem10.Enabled = _showtag
            ToolStripMenuItem11.Enabled = _showtag
            ToolStripMenuItem12.Enabled = _showtag
            ToolStripMenuItem13.Enabled = _showtag
            ToolStripMenuItem14.Enabled = _showtag
            ToolStripMenuItem15.Enabled = _showtag
            ToolStripMenuItem16.Enabled = _showtag
            ToolStripMenuItem17.Enabled = _showtag
            ToolStripMenuItem18.Enabled = _showtag
            ToolStripMenuItem20.Enabled = _showtag
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Buffer reused on every Tick. Its cbSize must hold the structure's size before each
    ''' GetLastInputInfo call, which Timer1_Tick sets.
    ''' </summary>
    Private mEvent As LASTINPUTINFO
    Private Structure LASTINPUTINFO
        Public cbSize As Integer
        Public dwTime As Integer
    End Structure
    ''' <summary>
    ''' GetLastInputInfo fills dwTime with the tick count of the last keyboard or mouse input
    ''' anywhere in the session, not just in this form.
    ''' </summary>
    Private Declare Function GetLastInputInfo Lib "user32" (ByRef plii As LASTINPUTINFO) As Boolean
    Private Declare Function GetTickCount Lib "kernel32" () As Integer
    ''' <summary>
    ''' GetTickCount value taken on the Tick that first saw the current dwTime; idle time counts
    ''' from here.
    ''' </summary>
    Private StopTime As Integer
    ''' <summary>
    ''' The last dwTime seen. It starts at 0, so the first Tick normally treats the input time as
    ''' new and sets StopTime.
    ''' </summary>
    Private PrvEvent As Integer
    ''' <summary>
    ''' Polls for idle time and logs out once no input has arrived for 300000 ms.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            Dim IdleTime As Integer
            ' Len of two Integer fields gives 8, the size GetLastInputInfo expects.
            mEvent.cbSize = Len(mEvent)
            GetLastInputInfo(mEvent)
            ' A changed timestamp means new input, so the idle clock restarts from the current
            ' tick count.
            If mEvent.dwTime <> PrvEvent Then
                PrvEvent = mEvent.dwTime
                StopTime = GetTickCount()
            Else
                ' Idle time is measured from the Tick that noticed the last input, not from the
                ' input itself, so logout can come up to one timer interval after five minutes.
                ' For example, if StopTime is 1,000,500, the logout fires on the first Tick at or
                ' after 1,300,500.
                ' The tick count wraps past Integer's range after 24.9 days of uptime, so the
                ' difference is taken in Long and kept to 32 bits, as the count itself is.
                IdleTime = (CLng(GetTickCount) - StopTime) And &HFFFFFFFFL
                ' Logs out through the menu item so the same steps run as for a manual logout;
                ' that handler disables Timer1, which stops further checks.
                If IdleTime >= 300000 Then
                    ToolStripMenuItem20.PerformClick()
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Opens eRLHELP.chm from the executable's folder; any failure is shown in a message box.
    ''' </summary>
    Private Sub ToolStripMenuItem21_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem21.Click
        Try
            Help.ShowHelp(Me, Application.StartupPath & "\eRLHELP.chm")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
#End Region

End Class
