''' <summary>
''' Loads the LockInf table and shows it in three grids, with buttons to add, edit, delete and print
''' entries. RefreshLocksPanel puts rows whose Group ID is 999999 in the group grid (DataGridView2)
''' and appends a "No Group" row with Group ID 888888. All other rows go to the lock grid
''' (DataGridView1), and DataGridView3 gets the locks of the first group row. Clicking a group row
''' refills DataGridView3 through RefreshgroupPanel. The panel reloads on load and whenever it
''' becomes visible again after the add and edit panels, which the handlers show in Panel2 of
''' FormMain.SplitContainer1. Edit handlers copy the selected row into the shared _editlock and set
''' _ALPanelTag to 1; add handlers set it to 0.
''' </summary>
Public Class CDLocksPanel
    Implements ModuleForm.IPanelNavigating
    ''' <summary>
    ''' Only CanNavigate reads this, and it returns True whichever value it holds.
    ''' </summary>
    Private bWasLogin As Boolean = False
    ''' <summary>
    ''' True while Button5 has made DataGridView1's Master Code column visible; it tells the next
    ''' click which way to toggle.
    ''' </summary>
    Private _DisplayKeyCode As Boolean = False
    ''' <summary>
    ''' Same toggle state as _DisplayKeyCode, but for DataGridView3 and Button15.
    ''' </summary>
    Private _DisplayKeyCode1 As Boolean = False
    ''' <summary>
    ''' Same toggle state for DataGridView2 and Button25.
    ''' </summary>
    Private _DisplayKeyCode2 As Boolean = False
    ''' <summary>
    ''' Both branches return True, so this panel never stops the main form from moving to another
    ''' panel.
    ''' </summary>
    Public Function CanNavigate() As Boolean Implements ModuleForm.IPanelNavigating.CanNavigate
        If (bWasLogin = False) Then
            Return True
        Else
            Return True
        End If

    End Function
    ''' <summary>
    ''' Rebuilds all three grids from a fresh read of LockInf and enables or disables each grid's
    ''' buttons by its row count. Any exception ends the method silently, keeping whatever grid
    ''' settings had already been applied.
    ''' </summary>
    Private Sub RefreshLocksPanel()

        Dim dt As DataTable

        Try
            ' The column order here matters: the group grid later renames headers by index, so
            ' Columns(1) must stay Site Address and Columns(2) Lock Name.
            Dim sqlstr As String = "select [SN],[Site Address],[Lock Name],[Contact],[Battery Start Date],[Master Code], [Lock Model], [Time Zone], [Used On], [Group ID] " & _
            "from LockInf"

            dt = New DataTable
            CreateDataTable(sqlstr, "LockInf", dt)
            ' Clone copies only the schema, so ImportRow can copy rows into these tables with
            ' matching columns. dtg gets group rows, dtl gets lock rows and dta gets the locks
            ' shown under the chosen group.
            Dim dtg As DataTable = dt.Clone
            Dim dtl As DataTable = dt.Clone
            Dim dta As DataTable = dt.Clone
            Dim dr As DataRow
            Dim dr1 As DataRow
            For Each dr In dt.Rows
                ' The split uses the Group ID value alone: exactly 999999 makes the row a group,
                ' and any other value makes it a lock.
                If dr("Group ID") = 999999 Then

                    dtg.ImportRow(dr)
                Else

                    dtl.ImportRow(dr)

                End If

            Next
            ' The row is appended after the import, so it is always the last row of dtg, and
            ' dtg.Rows(0) is a real group row whenever one exists. Its SN and the other columns
            ' stay unset.
            dr1 = dtg.NewRow
            dr1("Site Address") = "No Group"
            dr1("Group ID") = 888888
            dtg.Rows.Add(dr1)
            For Each dr In dt.Rows
                ' A count of 1 means dtg holds only the "No Group" row. Then DataGridView3 shows
                ' the locks with Group ID 888888. Otherwise it shows the rows whose Group ID
                ' equals the SN of the first group row: a first group with SN 5 selects every row
                ' with Group ID 5.
                If dtg.Rows.Count = 1 Then
                    If dr("Group ID") = 888888 Then
                        dta.ImportRow(dr)
                    End If
                Else
                    If dr("Group ID") = dtg.Rows(0)("SN") Then
                        dta.ImportRow(dr)

                    End If
                End If
            Next

            ' Column settings must follow the DataSource assignment because binding generates the
            ' columns. Only the first five query columns are visible, and SN stays bound so the
            ' edit handlers can read it.
            DataGridView1.DataSource = dtl
            DataGridView1.Font = New Font("Tahoma", 9)
            DataGridView1.Columns("SN").Width = 120
            DataGridView1.Columns("SN").Visible = False
            DataGridView1.Columns("Site Address").Width = 317
            DataGridView1.Columns("Lock Name").Width = 115
            DataGridView1.Columns("Contact").Width = 115
            DataGridView1.Columns("Battery Start Date").Width = 135
            ' The backslashes make the slashes literal, so dates show month/day/four-digit year
            ' whatever the culture's date separator is.
            DataGridView1.Columns("Battery Start Date").DefaultCellStyle.Format = "M\/d\/yyyy"
            DataGridView1.Columns("Master Code").Visible = False
            DataGridView1.Columns("Lock Model").Visible = False
            DataGridView1.Columns("Time Zone").Visible = False
            DataGridView1.Columns("Used On").Visible = False
            DataGridView1.Columns("Group ID").Visible = False
            ' Delete, edit, print and key-code toggle for the lock grid only make sense when there
            ' is at least one lock row.
            If dtl.Rows.Count > 0 Then
                ControlButton1(True)
            Else
                ControlButton1(False)
            End If
            DataGridView3.DataSource = dta
            DataGridView3.Font = New Font("Tahoma", 8)
            DataGridView3.Columns("SN").Width = 120
            DataGridView3.Columns("SN").Visible = False
            DataGridView3.Columns("Site Address").Width = 317
            DataGridView3.Columns("Lock Name").Width = 115
            DataGridView3.Columns("Contact").Width = 115
            DataGridView3.Columns("Battery Start Date").Width = 135
            DataGridView3.Columns("Battery Start Date").DefaultCellStyle.Format = "M\/d\/yyyy"
            DataGridView3.Columns("Master Code").Visible = False
            DataGridView3.Columns("Lock Model").Visible = False
            DataGridView3.Columns("Time Zone").Visible = False
            DataGridView3.Columns("Used On").Visible = False
            DataGridView3.Columns("Group ID").Visible = False
            If dta.Rows.Count > 0 Then
                ControlButton2(True)
            Else
                ControlButton2(False)
            End If
            ' The group grid reuses the lock columns: Site Address and Lock Name are shown under
            ' the group headings set below, and the date column is hidden.
            DataGridView2.DataSource = dtg
            DataGridView2.Font = New Font("Tahoma", 8)
            DataGridView2.Columns("SN").Width = 120
            DataGridView2.Columns("SN").Visible = False
            DataGridView2.Columns("Site Address").Width = 403
            DataGridView2.Columns("Lock Name").Width = 155
            DataGridView2.Columns("Contact").Width = 155
            DataGridView3.Columns("Battery Start Date").Width = 135
            DataGridView2.Columns("Battery Start Date").DefaultCellStyle.Format = "M\/d\/yyyy"
            DataGridView2.Columns("Battery Start Date").Visible = False
            DataGridView2.Columns("Master Code").Visible = False
            DataGridView2.Columns("Lock Model").Visible = False
            DataGridView2.Columns("Time Zone").Visible = False
            DataGridView2.Columns("Used On").Visible = False
            DataGridView2.Columns("Group ID").Visible = False
            DataGridView2.Columns(1).HeaderText = "Group Address"
            DataGridView2.Columns(2).HeaderText = "Group Name"
            ' The threshold is 1, not 0, because the appended "No Group" row is always present.
            ' The group buttons are enabled only when at least one real group exists.
            If dtg.Rows.Count > 1 Then
                ControlButton3(True)
            Else
                ControlButton3(False)
            End If
            ' Rebinding resets column widths and hides Master Code in every grid, so the toggle
            ' flags go back to False to match.
            _DisplayKeyCode = False
            _DisplayKeyCode1 = False
            _DisplayKeyCode2 = False
            dt.Dispose()
            dtl.Dispose()
            dta.Dispose()
            dtg.Dispose()
            ' The grids receive focus in turn, and the last call decides which one holds focus
            ' when the refresh ends.
            DataGridView1.Focus()
            DataGridView2.Focus()
            DataGridView3.Focus()
        Catch ex As Exception


        End Try
    End Sub

    ''' <summary>
    ''' Fills the grids and sets up F1 help to open the Lock Management topic from the help file in
    ''' the application's startup folder.
    ''' </summary>
    Private Sub CDLocksPanel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try

            RefreshLocksPanel()
            '----Help----
            HelpProvider1.HelpNamespace = Application.StartupPath & "\eRLHELP.chm"
            HelpProvider1.SetHelpNavigator(Me, HelpNavigator.Topic)
            HelpProvider1.SetShowHelp(Me, True)
            HelpProvider1.SetHelpKeyword(Me, ("Lock Management.htm"))
            '----End Help----
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Reloads the data each time the panel is shown again. This is how changes made in the add,
    ''' edit or group panels reach these grids after the user comes back.
    ''' </summary>
    Private Sub CDLocksPanel_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Try
            If Me.Visible = True Then
                RefreshLocksPanel()
            End If


        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Opens the add-lock panel in Panel2 of FormMain.SplitContainer1, creating and docking it only
    ''' if the lookup finds none.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' 0 marks a plain add. The edit handlers set 1 and fill _editlock first; this handler
            ' leaves _editlock as it was.
            _ALPanelTag = 0
            Dim pn As Control = FormMain.SplitContainer1.Panel2.Controls("CDAddLockPanel")
            If pn Is Nothing Then
                pn = New CDAddLockPanel()
                pn.Tag = "CDAddLockPanel"
                pn.Dock = DockStyle.Fill
                FormMain.SplitContainer1.Panel2.Controls.Add(pn)
            End If
            ' FormMain._CurrentControl must already hold the visible panel: it is hidden, the
            ' target is shown, and then the target becomes the current control. Hiding this panel
            ' does not refresh it; showing it again does.
            FormMain._CurrentControl.Visible = False
            pn.Visible = True
            FormMain._CurrentControl = pn
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same navigation as Button1, triggered from the buttons of the lock-in-group grid.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Try
            _ALPanelTag = 0
            Dim pn As Control = FormMain.SplitContainer1.Panel2.Controls("CDAddLockPanel")
            If pn Is Nothing Then
                pn = New CDAddLockPanel()
                pn.Tag = "CDAddLockPanel"
                pn.Dock = DockStyle.Fill
                FormMain.SplitContainer1.Panel2.Controls.Add(pn)
            End If
            FormMain._CurrentControl.Visible = False
            pn.Visible = True
            FormMain._CurrentControl = pn
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same navigation pattern, but opens the add-group panel.
    ''' </summary>
    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        Try
            _ALPanelTag = 0
            Dim pn As Control = FormMain.SplitContainer1.Panel2.Controls("CDAddGroupPanel")
            If pn Is Nothing Then
                pn = New CDAddGroupPanel()
                pn.Tag = "CDAddGroupPanel"
                pn.Dock = DockStyle.Fill
                FormMain.SplitContainer1.Panel2.Controls.Add(pn)
            End If
            FormMain._CurrentControl.Visible = False
            pn.Visible = True
            FormMain._CurrentControl = pn
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Deletes the first selected lock in DataGridView1 after a Yes answer, then rebuilds every
    ''' grid so the removed row disappears and the button states are recomputed.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Try
            If DataGridView1.Rows.Count > 0 Then
                ' A row count alone is not enough: with no selected row, SelectedRows(0) below
                ' would fail, so nothing happens without a selection.
                Dim _count As Integer = DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected)


                If _count > 0 Then
                    Dim Result As DialogResult = MessageBox.Show("Warning: All history codes for the selected lock will be removed. " & vbCr & "Are you sure you want to delete the selected lock?", "Information", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

                    If Result = DialogResult.Yes Then

                        ' The lock is identified to DelLock only by its trimmed Lock Name and
                        ' Master Code, not by SN.
                        DelLock(New LockInf With {.LockName = Trim(DataGridView1.SelectedRows(0).Cells("Lock Name").Value.ToString), .KeyCode = Trim(DataGridView1.SelectedRows(0).Cells("Master Code").Value.ToString)})
                        RefreshLocksPanel()

                    End If

                End If

            End If
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Same delete flow as Button2, taken from the lock-in-group grid DataGridView3.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click

        Try
            If DataGridView3.Rows.Count > 0 Then
                Dim _count As Integer = DataGridView3.Rows.GetRowCount(DataGridViewElementStates.Selected)


                If _count > 0 Then
                    Dim Result As DialogResult = MessageBox.Show("Warning: All history codes for the selected lock will be removed. " & vbCr & "Are you sure you want to delete the selected lock?", "Information", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

                    If Result = DialogResult.Yes Then

                        DelLock(New LockInf With {.LockName = Trim(DataGridView3.SelectedRows(0).Cells("Lock Name").Value.ToString), .KeyCode = Trim(DataGridView3.SelectedRows(0).Cells("Master Code").Value.ToString)})
                        RefreshLocksPanel()

                    End If

                End If

            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Deletes the selected group row through DelLock, passing the row's Lock Name and Master Code
    ''' values as it does for locks.
    ''' </summary>
    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click
        Try
            ' More than one row is needed because the "No Group" row is always there.
            If DataGridView2.Rows.Count > 1 Then
                Dim _count As Integer = DataGridView2.Rows.GetRowCount(DataGridViewElementStates.Selected)


                If _count > 0 Then
                    ' The synthetic "No Group" row has no database record, so it is skipped
                    ' without asking.
                    If Not Trim(DataGridView2.SelectedRows(0).Cells("Site Address").Value.ToString) = "No Group" Then
                        Dim Result As DialogResult = MessageBox.Show("Warning: All history codes for the selected group will be removed. " & vbCr & "Are you sure you want to delete the selected group?", "Information", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

                        If Result = DialogResult.Yes Then

                            DelLock(New LockInf With {.LockName = Trim(DataGridView2.SelectedRows(0).Cells("Lock Name").Value.ToString), .KeyCode = Trim(DataGridView2.SelectedRows(0).Cells("Master Code").Value.ToString)})
                            RefreshLocksPanel()

                        End If

                    End If

                End If

            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Copies every column of the first selected lock into _editlock and opens the lock panel with
    ''' _ALPanelTag set to 1. The data must be in place before the panel becomes visible.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Try
            Dim _count As Integer = DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected)


            If _count > 0 Then
                _ALPanelTag = 1

                ' SN goes through CLng and Group ID through CInt. Text columns are trimmed, and a
                ' null text cell becomes an empty string through ToString.
                _editlock.LockSN = CLng(DataGridView1.SelectedRows(0).Cells("SN").Value)
                _editlock.SiteLocation = Trim(DataGridView1.SelectedRows(0).Cells("Site Address").Value.ToString)
                _editlock.LockName = Trim(DataGridView1.SelectedRows(0).Cells("Lock Name").Value.ToString)
                _editlock.Contact = Trim(DataGridView1.SelectedRows(0).Cells("Contact").Value.ToString)
                _editlock.KeyCode = Trim(DataGridView1.SelectedRows(0).Cells("Master Code").Value.ToString)
                _editlock.LockModel = Trim(DataGridView1.SelectedRows(0).Cells("Lock Model").Value.ToString)
                _editlock.TimeZone = Trim(DataGridView1.SelectedRows(0).Cells("Time Zone").Value.ToString)
                _editlock.UsedOn = Trim(DataGridView1.SelectedRows(0).Cells("Used On").Value.ToString)
                _editlock.GroupID = CInt(Trim(CStr(DataGridView1.SelectedRows(0).Cells("Group ID").Value)))
                Dim pn As Control = FormMain.SplitContainer1.Panel2.Controls("CDAddLockPanel")
                If pn Is Nothing Then
                    pn = New CDAddLockPanel()
                    pn.Tag = "CDAddLockPanel"
                    pn.Dock = DockStyle.Fill
                    FormMain.SplitContainer1.Panel2.Controls.Add(pn)
                End If
                FormMain._CurrentControl.Visible = False
                pn.Visible = True
                FormMain._CurrentControl = pn
            End If
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Same edit flow as Button3, reading the selected row of DataGridView3.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click

        Try
            Dim _count As Integer = DataGridView3.Rows.GetRowCount(DataGridViewElementStates.Selected)


            If _count > 0 Then
                _ALPanelTag = 1

                _editlock.LockSN = CLng(DataGridView3.SelectedRows(0).Cells("SN").Value)
                _editlock.SiteLocation = Trim(DataGridView3.SelectedRows(0).Cells("Site Address").Value.ToString)
                _editlock.LockName = Trim(DataGridView3.SelectedRows(0).Cells("Lock Name").Value.ToString)
                _editlock.Contact = Trim(DataGridView3.SelectedRows(0).Cells("Contact").Value.ToString)
                _editlock.KeyCode = Trim(DataGridView3.SelectedRows(0).Cells("Master Code").Value.ToString)
                _editlock.LockModel = Trim(DataGridView3.SelectedRows(0).Cells("Lock Model").Value.ToString)
                _editlock.TimeZone = Trim(DataGridView3.SelectedRows(0).Cells("Time Zone").Value.ToString)
                _editlock.UsedOn = Trim(DataGridView3.SelectedRows(0).Cells("Used On").Value.ToString)
                _editlock.GroupID = CInt(Trim(CStr(DataGridView3.SelectedRows(0).Cells("Group ID").Value)))
                Dim pn As Control = FormMain.SplitContainer1.Panel2.Controls("CDAddLockPanel")
                If pn Is Nothing Then
                    pn = New CDAddLockPanel()
                    pn.Tag = "CDAddLockPanel"
                    pn.Dock = DockStyle.Fill
                    FormMain.SplitContainer1.Panel2.Controls.Add(pn)
                End If
                FormMain._CurrentControl.Visible = False
                pn.Visible = True
                FormMain._CurrentControl = pn
            End If
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Edits a group row through the add-group panel. The "No Group" row is excluded because it
    ''' exists only in this grid.
    ''' </summary>
    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click

        Try
            Dim _count As Integer = DataGridView2.Rows.GetRowCount(DataGridViewElementStates.Selected)


            If _count > 0 Then
                If Not Trim(DataGridView2.SelectedRows(0).Cells("Site Address").Value.ToString) = "No Group" Then
                    _ALPanelTag = 1

                    _editlock.LockSN = CLng(DataGridView2.SelectedRows(0).Cells("SN").Value)
                    _editlock.SiteLocation = Trim(DataGridView2.SelectedRows(0).Cells("Site Address").Value.ToString)
                    _editlock.LockName = Trim(DataGridView2.SelectedRows(0).Cells("Lock Name").Value.ToString)
                    _editlock.Contact = Trim(DataGridView2.SelectedRows(0).Cells("Contact").Value.ToString)
                    _editlock.KeyCode = Trim(DataGridView2.SelectedRows(0).Cells("Master Code").Value.ToString)
                    _editlock.LockModel = Trim(DataGridView2.SelectedRows(0).Cells("Lock Model").Value.ToString)
                    _editlock.TimeZone = Trim(DataGridView2.SelectedRows(0).Cells("Time Zone").Value.ToString)
                    _editlock.UsedOn = Trim(DataGridView2.SelectedRows(0).Cells("Used On").Value.ToString)
                    ' Group rows were chosen by having Group ID 999999, so the value is set
                    ' directly instead of being read from the cell.
                    _editlock.GroupID = 999999
                    Dim pn As Control = FormMain.SplitContainer1.Panel2.Controls("CDAddGroupPanel")
                    If pn Is Nothing Then
                        pn = New CDAddGroupPanel()
                        pn.Tag = "CDAddGroupPanel"
                        pn.Dock = DockStyle.Fill
                        FormMain.SplitContainer1.Panel2.Controls.Add(pn)
                    End If
                    FormMain._CurrentControl.Visible = False
                    pn.Visible = True
                    FormMain._CurrentControl = pn
                End If
            End If
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Prints the lock grid as it currently looks, so the Master Code column is included only when
    ''' it is toggled on.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        Try
            If DataGridView1.Rows.Count > 0 Then

                ClassPrintDGV.Print_DataGridView(DataGridView1, "Lock List")


            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click


        Try
            If DataGridView3.Rows.Count > 0 Then


                ClassPrintDGV.Print_DataGridView(DataGridView3, "Lock List")


            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click


        Try
            ' This check always passes because of the "No Group" row. ControlButton3 is what keeps
            ' Button24 disabled when no real group exists.
            If DataGridView2.Rows.Count > 0 Then


                ClassPrintDGV.Print_DataGridView(DataGridView2, "Lock List")


            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Toggles the Master Code column in the lock grid and adjusts Site Address to make room,
    ''' recording the state in _DisplayKeyCode.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        Try
            If DataGridView1.Rows.Count > 0 Then
                If _DisplayKeyCode = True Then
                    DataGridView1.Columns("Site Address").Width = 317
                    DataGridView1.Columns("Lock Name").Width = 115
                    DataGridView1.Columns("Contact").Width = 115
                    DataGridView1.Columns("Battery Start Date").Width = 135
                    DataGridView1.Columns("Master Code").Visible = False
                    _DisplayKeyCode = False
                Else
                    ' Site Address loses 100 pixels so the 100-pixel Master Code column fits. The
                    ' visible widths total 682 in both states: 317+115+115+135 hidden, and
                    ' 217+115+115+135+100 shown.
                    DataGridView1.Columns("Site Address").Width = 217
                    DataGridView1.Columns("Lock Name").Width = 115
                    DataGridView1.Columns("Contact").Width = 115
                    DataGridView1.Columns("Battery Start Date").Width = 135
                    DataGridView1.Columns("Master Code").Visible = True
                    DataGridView1.Columns("Master Code").Width = 100
                    _DisplayKeyCode = True
                End If

            End If
        Catch ex As Exception
        End Try


    End Sub
    ''' <summary>
    ''' Same toggle as Button5 for DataGridView3, tracked by _DisplayKeyCode1.
    ''' </summary>
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click

        Try
            If DataGridView3.Rows.Count > 0 Then
                If _DisplayKeyCode1 = True Then
                    DataGridView3.Columns("Site Address").Width = 317
                    DataGridView3.Columns("Lock Name").Width = 115
                    DataGridView3.Columns("Contact").Width = 115
                    DataGridView3.Columns("Battery Start Date").Width = 135
                    DataGridView3.Columns("Master Code").Visible = False
                    _DisplayKeyCode1 = False
                Else
                    DataGridView3.Columns("Site Address").Width = 217
                    DataGridView3.Columns("Lock Name").Width = 115
                    DataGridView3.Columns("Contact").Width = 115
                    DataGridView3.Columns("Battery Start Date").Width = 135
                    DataGridView3.Columns("Master Code").Visible = True
                    DataGridView3.Columns("Master Code").Width = 100
                    _DisplayKeyCode1 = True
                End If

            End If
        Catch ex As Exception
        End Try


    End Sub
    ''' <summary>
    ''' Same toggle for the group grid. It acts only when a real group row exists beyond "No Group".
    ''' </summary>
    Private Sub Button25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button25.Click

        Try
            If DataGridView2.Rows.Count > 1 Then
                If _DisplayKeyCode2 = True Then
                    DataGridView2.Columns("Site Address").Width = 403
                    DataGridView2.Columns("Lock Name").Width = 155
                    DataGridView2.Columns("Contact").Width = 155
                    DataGridView2.Columns("Master Code").Visible = False
                    _DisplayKeyCode2 = False
                Else
                    ' Site Address drops from 403 to 272, freeing 131 pixels for the 100-pixel
                    ' Master Code column. This grid has no visible date column to adjust.
                    DataGridView2.Columns("Site Address").Width = 272
                    DataGridView2.Columns("Lock Name").Width = 155
                    DataGridView2.Columns("Contact").Width = 155
                    DataGridView2.Columns("Master Code").Visible = True
                    DataGridView2.Columns("Master Code").Width = 100
                    _DisplayKeyCode2 = True
                End If

            End If
        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Enables or disables the delete, edit, print and key-code buttons of the lock grid together.
    ''' ControlButton2 and ControlButton3 do the same for DataGridView3 and DataGridView2.
    ''' </summary>
    Private Sub ControlButton1(ByVal _showtag As Boolean)
        Try
            Button2.Enabled = _showtag
            Button3.Enabled = _showtag
            Button4.Enabled = _showtag

            Button5.Enabled = _showtag
        Catch ex As Exception

        End Try

    End Sub
    Private Sub ControlButton2(ByVal _showtag As Boolean)
        Try
            Button12.Enabled = _showtag
            Button13.Enabled = _showtag
            Button14.Enabled = _showtag

            Button15.Enabled = _showtag
        Catch ex As Exception

        End Try

    End Sub
    Private Sub ControlButton3(ByVal _showtag As Boolean)
        Try
            Button22.Enabled = _showtag
            Button23.Enabled = _showtag
            Button24.Enabled = _showtag

            Button25.Enabled = _showtag
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Any cell click in the group grid, including a header click, refilters DataGridView3 by
    ''' whatever row is selected at that moment.
    ''' </summary>
    Private Sub DataGridView2_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView2.CellMouseClick
        Try
            RefreshgroupPanel()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Reloads LockInf and shows in DataGridView3 only the locks that belong to the group row
    ''' selected in DataGridView2. An exception stops it silently, leaving DataGridView3 unbound if
    ''' it failed after the first step.
    ''' </summary>
    Private Sub RefreshgroupPanel()

        Dim dt As DataTable

        Try
            ' Unbinding first means DataGridView3 is cleared even if loading or filtering fails
            ' later.
            DataGridView3.DataSource = Nothing
            Dim sqlstr As String = "select [SN],[Site Address],[Lock Name],[Contact],[Battery Start Date],[Master Code], [Lock Model], [Time Zone], [Used On], [Group ID] " & _
            "from LockInf"

            dt = New DataTable
            CreateDataTable(sqlstr, "LockInf", dt)
            Dim dtl As DataTable = dt.Clone
            For Each dr As DataRow In dt.Rows
                ' Only lock rows are kept; group rows (Group ID 999999) never appear in
                ' DataGridView3 from this path.
                If dr("Group ID") <> 999999 Then

                    dtl.ImportRow(dr)
                End If

            Next
            Dim dta As DataTable = dtl.Clone
            ' The buttons depend on whether any lock exists at all, not on how many rows the
            ' chosen group ends up with.
            If dtl.Rows.Count > 0 Then
                ControlButton2(True)
            Else
                ControlButton2(False)
            End If
            ' The "No Group" row carries 888888, so choosing it lists the locks with Group ID
            ' 888888. Any other row matches locks by its SN: selecting the group with SN 12 lists
            ' locks whose Group ID is 12.
            If DataGridView2.SelectedRows(0).Cells("Group ID").Value = 888888 Then
                For Each dr As DataRow In dtl.Rows
                    If dr("Group ID") = 888888 Then

                        dta.ImportRow(dr)
                    End If
                Next
            Else
                For Each dr As DataRow In dtl.Rows
                    If dr("Group ID") = DataGridView2.SelectedRows(0).Cells("SN").Value Then

                        dta.ImportRow(dr)
                    End If
                Next
            End If
            ' Rebinding regenerates the columns, so the widths, date format and hidden columns
            ' from RefreshLocksPanel have to be applied again here.
            DataGridView3.DataSource = dta
            DataGridView3.Font = New Font("Tahoma", 8)
            DataGridView3.Columns("SN").Width = 120
            DataGridView3.Columns("SN").Visible = False
            DataGridView3.Columns("Site Address").Width = 317
            DataGridView3.Columns("Lock Name").Width = 115
            DataGridView3.Columns("Contact").Width = 115
            DataGridView3.Columns("Battery Start Date").Width = 135
            DataGridView3.Columns("Battery Start Date").DefaultCellStyle.Format = "M\/d\/yyyy"
            DataGridView3.Columns("Master Code").Visible = False
            DataGridView3.Columns("Lock Model").Visible = False
            DataGridView3.Columns("Time Zone").Visible = False
            DataGridView3.Columns("Used On").Visible = False
            DataGridView3.Columns("Group ID").Visible = False

            dt.Dispose()
            dtl.Dispose()
            dta.Dispose()

        Catch ex As Exception


        End Try
    End Sub
End Class
