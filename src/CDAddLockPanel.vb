' Lets the user add or edit a single lock, and holds the save and navigation routines that the
' group panel also calls. Each time the panel is shown, the group rows are read from LockInf into
' ComboBox3, with their SNs kept at the same indexes in _GroupSN, and the fields are then emptied
' or filled according to _ALPanelTag and _editlock. Saving builds a LockInf from the fields and
' maps the chosen group entry back to its SN. It then passes the lock to SaveLock, which checks
' the input, adds or edits the row and, on success, calls ShowLocksPanel to swap back to the lock
' list.
Imports System.Data.OleDb

Public Class CDAddLockPanel
    ''' <summary>
    ''' The SN stored for each entry of ComboBox3, by index: 888888 for "No Group", then the group
    ''' rows.
    ''' </summary>
    Private _GroupSN As New List(Of Integer)

    Private Sub CDAddLockPanel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            For Each tz As TimeZoneInfo In TimeZoneInfo.GetTimeZones()
                ComboBox2.Items.Add(tz.Id)
            Next
            RefreshAddLockPanel()
            '----Help----
            HelpProvider1.HelpNamespace = Application.StartupPath & "\eRLHELP.chm"
            HelpProvider1.SetHelpNavigator(Me, HelpNavigator.Topic)
            HelpProvider1.SetShowHelp(Me, True)
            HelpProvider1.SetHelpKeyword(Me, ("Add Lock.htm"))
            '----End Help----
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CDAddLockPanel_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Try
            If Me.Visible = True Then
                RefreshAddLockPanel()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Lists the groups, then empties the fields for a new lock (_ALPanelTag 0) or fills them from
    ''' _editlock (1).
    ''' </summary>
    Private Sub RefreshAddLockPanel()
        Try
            Dim dt As New DataTable
            ' Each group row gives one entry, shown as "name - address".
            CreateDataTable("select [SN],[Site Address],[Lock Name] from LockInf where [Group ID]=999999", "Groups", dt)
            ComboBox3.Items.Clear()
            ' Both lists are cleared and refilled together, so index i in ComboBox3 always matches
            ' index i in _GroupSN. Button1_Click depends on this when it reads the GroupID by
            ' SelectedIndex.
            _GroupSN.Clear()
            ComboBox3.Items.Add("No Group")
            _GroupSN.Add(888888)
            For Each dr As DataRow In dt.Rows
                ComboBox3.Items.Add(dr("Lock Name").ToString & " - " & dr("Site Address").ToString)
                _GroupSN.Add(CInt(dr("SN")))
            Next
            dt.Dispose()
            If _ALPanelTag = 0 Then
                GroupBox1.Text = "Add Lock"
                TextBox1.Clear()
                TextBox2.Clear()
                TextBox3.Clear()
                TextBox4.Clear()
                DateTimePicker1.Value = Today
                ComboBox1.SelectedIndex = 0
                ComboBox2.SelectedIndex = ComboBox2.Items.IndexOf(System.TimeZoneInfo.Local.Id)
                RadioButton1.Checked = True
                ComboBox3.SelectedIndex = 0
            Else
                GroupBox1.Text = "Edit Lock"
                TextBox1.Text = _editlock.SiteLocation
                TextBox2.Text = _editlock.LockName
                TextBox3.Text = _editlock.Contact
                TextBox4.Text = _editlock.KeyCode
                ComboBox1.SelectedIndex = ComboBox1.Items.IndexOf(_editlock.LockModel)
                ComboBox2.SelectedIndex = ComboBox2.Items.IndexOf(_editlock.TimeZone)
                ' Only UsedOn "1" checks RadioButton2; any other value shows RadioButton1. On
                ' saving, the radio buttons are written back as "1" or "0".
                If _editlock.UsedOn = "1" Then RadioButton2.Checked = True Else RadioButton1.Checked = True
                ' A lock whose group is gone shows "No Group".
                ComboBox3.SelectedIndex = Math.Max(_GroupSN.IndexOf(_editlock.GroupID), 0)
                ' The date shown while editing is read from the database row by the lock's SN, not
                ' taken from _editlock.
                DateTimePicker1.Value = ReadBatteryDate(_editlock.LockSN)
            End If
            ' EditLock does not write the battery start date, so it is only shown when editing.
            DateTimePicker1.Enabled = (_ALPanelTag = 0)
            TextBox1.Focus()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens its own connection to eRLDB.mdb in the startup folder, looks up the row by SN through
    ''' a positional parameter, and converts its first column with CDate.
    ''' </summary>
    Private Function ReadBatteryDate(ByVal LockSN As Long) As Date
        Dim iConnstr As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\eRLDB.mdb;"
        iConnstr = iConnstr + "Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
        Using Conn As New OleDbConnection(iConnstr)
            Conn.Open()
            Using Cmd As New OleDbCommand("select [Battery Start Date] from LockInf where [SN]=?", Conn)
                Cmd.Parameters.AddWithValue("?", LockSN)
                Return CDate(Cmd.ExecuteScalar())
            End Using
        End Using
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' UsedOn is "1" when RadioButton2 is checked and "0" otherwise. GroupID is the SN at
            ' the selected index, so choosing "No Group" saves 888888. ServiceDate keeps only the
            ' date part of the picker's value.
            SaveLock(Me, New LockInf With {.SiteLocation = Trim(TextBox1.Text), .LockName = Trim(TextBox2.Text), .Contact = Trim(TextBox3.Text), .ServiceDate = DateTimePicker1.Value.Date, .KeyCode = Trim(TextBox4.Text), .LockModel = ComboBox1.Text, .TimeZone = ComboBox2.Text, .UsedOn = IIf(RadioButton2.Checked, "1", "0"), .GroupID = _GroupSN(ComboBox3.SelectedIndex)}, New Control() {TextBox1, TextBox2, TextBox3, TextBox4, ComboBox1, ComboBox2})
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            ShowLocksPanel(Me)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Also used by CDAddGroupPanel. An empty field or a master code that is not six digits is
    ''' refused; otherwise the row is added (_ALPanelTag 0) or the row of _editlock is edited (1).
    ''' AddLock and EditLock show their own refusals; on success the lock list is shown again.
    ''' </summary>
    Friend Shared Sub SaveLock(ByVal Panel As Control, ByVal Lock As LockInf, ByVal Fields() As Control)
        ' Fields are checked in array order. The first one that is empty after trimming gets the
        ' focus, and the check stops there, so a click shows at most one such message.
        For Each c As Control In Fields
            If Trim(c.Text) = "" Then
                MessageBox.Show("Please fill in all required information.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
                c.Focus()
                Exit Sub
            End If
        Next
        ' Like "######" matches exactly six digit characters: "012345" passes, while "12345" or
        ' "12a456" are refused.
        If Not (Lock.KeyCode Like "######") Then
            MessageBox.Show("The master code must be 6 digits.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim bSaved As Boolean
        If _ALPanelTag = 0 Then
            ' VerifyKeyCode is consulted only when adding. An edit is held only to the six-digit
            ' rule above.
            If Not VerifyKeyCode(Lock.KeyCode) Then
                MessageBox.Show("This master code is already used or not allowed, please try another one.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            bSaved = AddLock(Lock)
        Else
            ' The LockInf built from the form has no SN, so the SN of the row being edited is
            ' copied from _editlock before EditLock runs.
            Lock.LockSN = _editlock.LockSN
            bSaved = EditLock(Lock)
        End If
        ' On a refusal the panel stays visible with its fields as typed, so they can be corrected.
        If bSaved Then
            ShowLocksPanel(Panel)
        End If
    End Sub

    ''' <summary>
    ''' Hides Panel and shows the lock list, which reloads when it becomes visible.
    ''' </summary>
    Friend Shared Sub ShowLocksPanel(ByVal Panel As Control)
        ' The lock list is reused when it is found in the main form's right pane under the key
        ' CDLocksPanel; otherwise it is created there, docked to fill the pane.
        Dim pn As Control = FormMain.SplitContainer1.Panel2.Controls("CDLocksPanel")
        If pn Is Nothing Then
            pn = New CDLocksPanel()
            pn.Tag = "CDLocksPanel"
            pn.Dock = DockStyle.Fill
            FormMain.SplitContainer1.Panel2.Controls.Add(pn)
        End If
        ' The calling panel is hidden rather than removed, so it can be shown again later.
        Panel.Visible = False
        pn.Visible = True
        ' Records the lock list as the panel that FormMain is now showing.
        FormMain._CurrentControl = pn
    End Sub
End Class
