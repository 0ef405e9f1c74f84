''' <summary>
''' Lets the user add a lock group or edit one, and saving hands the fields to
''' CDAddLockPanel.SaveLock, which checks them, writes the row and goes back to the lock list. The
''' time-zone list is filled once on Load, before the first refresh, so the refresh can select the
''' local zone by its Id. Each time the panel is shown, its fields are emptied or filled again from
''' _ALPanelTag and _editlock as they stand then, not as they stood when the panel first loaded. F1
''' opens the Add Group help topic.
''' </summary>
Public Class CDAddGroupPanel

    Private Sub CDAddGroupPanel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' The zones are added only here, so every later refresh picks from this one list and
            ' never adds to it twice.
            For Each tz As TimeZoneInfo In TimeZoneInfo.GetTimeZones()
                ComboBox2.Items.Add(tz.Id)
            Next
            RefreshAddGroupPanel()
            '----Help----
            HelpProvider1.HelpNamespace = Application.StartupPath & "\eRLHELP.chm"
            HelpProvider1.SetHelpNavigator(Me, HelpNavigator.Topic)
            HelpProvider1.SetShowHelp(Me, True)
            HelpProvider1.SetHelpKeyword(Me, ("Add Group.htm"))
            '----End Help----
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CDAddGroupPanel_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Try
            If Me.Visible = True Then
                ' The panel is reused, so this refresh is what clears the last entry or loads the
                ' lock that was just chosen for editing.
                RefreshAddGroupPanel()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Empties the fields for a new group (_ALPanelTag 0) or fills them from _editlock (1).
    ''' </summary>
    Private Sub RefreshAddGroupPanel()
        Try
            If _ALPanelTag = 0 Then
                GroupBox1.Text = "Add Group"
                TextBox1.Clear()
                TextBox2.Clear()
                TextBox3.Clear()
                TextBox4.Clear()
                ComboBox1.SelectedIndex = 0
                ' If the local zone's Id is not in the list, IndexOf gives -1 and no zone is
                ' selected, which SaveLock then refuses as an empty field.
                ComboBox2.SelectedIndex = ComboBox2.Items.IndexOf(System.TimeZoneInfo.Local.Id)
            Else
                GroupBox1.Text = "Edit Group"
                TextBox1.Text = _editlock.SiteLocation
                TextBox2.Text = _editlock.LockName
                TextBox3.Text = _editlock.Contact
                TextBox4.Text = _editlock.KeyCode
                ' A model or zone that is not in the lists gives -1, which leaves that box with
                ' nothing selected.
                ComboBox1.SelectedIndex = ComboBox1.Items.IndexOf(_editlock.LockModel)
                ComboBox2.SelectedIndex = ComboBox2.Items.IndexOf(_editlock.TimeZone)
            End If
            TextBox1.Focus()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' A group is a LockInf row with Used On 2 and Group ID 999999; its address and name are kept
    ''' as Site Address and Lock Name.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' A group always gets today as its service date, since this panel has no date picker.
            ' The controls are checked for empty text in the order they are listed here.
            CDAddLockPanel.SaveLock(Me, New LockInf With {.SiteLocation = Trim(TextBox1.Text), .LockName = Trim(TextBox2.Text), .Contact = Trim(TextBox3.Text), .ServiceDate = Today, .KeyCode = Trim(TextBox4.Text), .LockModel = ComboBox1.Text, .TimeZone = ComboBox2.Text, .UsedOn = "2", .GroupID = 999999}, New Control() {TextBox1, TextBox2, TextBox3, TextBox4, ComboBox1, ComboBox2})
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            ' Cancel goes back to the lock list without saving anything.
            CDAddLockPanel.ShowLocksPanel(Me)
        Catch ex As Exception

        End Try
    End Sub
End Class
