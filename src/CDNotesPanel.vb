''' <summary>
''' Shows the stored access-code history for a chosen site and lock. It marks codes whose end time
''' has passed in pink and can delete those expired codes on a background worker. A second grid
''' decodes a binary lock file into an event list. ComboBox2 picks a site or one of three section
''' headers, and ComboBox1 picks a lock. Their change handlers call RefreshNotesPanel, which queries
''' CodeInf, binds the grid and stores the choice in _LockN and _SiteL for printing, deleting and
''' the refresh after deleting. Expiry uses one rule in four places: End Date plus ValidTimeTo,
''' moved a day later for overnight non-Guest codes, compared with the current time in the row's
''' zone.
''' </summary>
Public Class CDNotesPanel
    Implements ModuleForm.IPanelNavigating

    ''' <summary>
    ''' Read only by CanNavigate; nothing in this class sets it, so it stays False.
    ''' </summary>
    Private bWasLogin As Boolean = False
    ''' <summary>
    ''' These two fields are copied from the combo box texts at the start of every RefreshNotesPanel
    ''' call. The print title, the delete worker's arguments and the refresh after deletion read
    ''' them, so they follow the last refresh rather than the live combo boxes.
    ''' </summary>
    Private _LockN As String
    Private _SiteL As String
    Private _tzi As TimeZoneInfo

    ''' <summary>
    ''' The zone list that ZoneNow and RefreshNotesPanel scan by Id. It is filled once when the
    ''' panel object is created and never reassigned.
    ''' </summary>
    Private timeZoneInfos() As TimeZoneInfo = TimeZoneInfo.GetTimeZones()


    Public Property Tzi() As TimeZoneInfo
        Get
            Return _tzi
        End Get
        Set(ByVal value As TimeZoneInfo)
            ' A zone with the same Id as the current one is not stored again, so rows of one zone
            ' keep the same object. The first assignment always stores, because Tzi starts as
            ' Nothing.
            If Me.Tzi IsNot Nothing AndAlso Me.Tzi.Id = value.Id Then Return
            _tzi = value
        End Set
    End Property


    ''' <summary>
    ''' Both branches return True, so the value of bWasLogin does not change the result.
    ''' </summary>
    Public Function CanNavigate() As Boolean Implements ModuleForm.IPanelNavigating.CanNavigate
        If Not bWasLogin Then
            Return True
        Else


            Return True
        End If
    End Function

    ''' <summary>
    ''' The time now in the zone with the given Id, or local time when no zone has that Id.
    ''' </summary>
    Private Function ZoneNow(ByVal zoneId As String) As Date
        For Each zone As TimeZoneInfo In timeZoneInfos
            If zone.Id = zoneId Then Return zone.CurrentTime
        Next
        Return Now
    End Function

    ''' <summary>
    ''' Rebuilds DataGridView1 from CodeInf, newest Generated time first, then hides helper columns
    ''' and paints expired rows. Address either names a site or is one of the three header strings.
    ''' LockName is used only in the per-site query. Any exception ends the refresh silently in the
    ''' empty Catch.
    ''' </summary>
    Private Sub RefreshNotesPanel(ByVal LockName As String, ByVal Address As String)

        Try
            Dim _cmd As String = ""
            Dim _showTag As Boolean = False

            ' The stored selection comes from the combo box texts, not from LockName and Address;
            ' the two agree whenever the caller passes the combo texts.
            _LockN = Me.ComboBox1.Text
            _SiteL = Me.ComboBox2.Text

            ' Address is compared with the exact header strings put into ComboBox2, leading spaces
            ' included. Editing a header in RefreshComboBox or in the ComboBox2 handler needs the
            ' same edit here and in the column visibility test below.
            If Address = "     -------- All Locks and Groups --------" Then
                _cmd = "select  [SN],[Site Address],[Lock Name],[Used For],[User Name],[Code],[Valid Time],[Generated time],[Start Date],[End Date],[ValidTimeFrom],[ValidTimeTo],[Code Type],[DST], [Lock Model], [Time Zone] from CodeInf order by [Generated time] desc"
            ElseIf Address = "                -------- All Locks --------" Then
                _cmd = "select  [SN],[Site Address],[Lock Name],[Used For],[User Name],[Code],[Valid Time],[Generated time],[Start Date],[End Date],[ValidTimeFrom],[ValidTimeTo],[Code Type],[DST], [Lock Model], [Time Zone] from CodeInf where  [Used for] <> 'Group' order by [Generated time] desc"
            ElseIf Address = "                -------- All Groups --------" Then
                _cmd = "select  [SN],[Site Address],[Lock Name],[Used For],[User Name],[Code],[Valid Time],[Generated time],[Start Date],[End Date],[ValidTimeFrom],[ValidTimeTo],[Code Type],[DST], [Lock Model], [Time Zone] from CodeInf where  [Used for] = 'Group' order by [Generated time] desc"
            Else
                ' Any other Address is treated as a real site. Single quotes in both values are
                ' doubled so they stay inside the SQL literals: the text a'b becomes 'a''b'.
                _cmd = "select  [SN],[Site Address],[Lock Name],[Used For],[User Name],[Code],[Valid Time],[Generated time],[Start Date],[End Date],[ValidTimeFrom],[ValidTimeTo],[Code Type],[DST], [Lock Model], [Time Zone] from CodeInf where  [Lock Name]= '" + Replace(LockName, "'", "''") + "' AND [Site Address]='" + Replace(Address, "'", "''") + "' order by [Generated time] desc"
            End If
            Dim _tempdt As New DataTable
            ' The grid setup below finds columns by name, so these names must match the select
            ' list exactly, or the settings on a missing column fail and the Catch ends the
            ' refresh.
            ModuleForm.CreateDataTable(_cmd, "CodeInf", _tempdt)

            Me.DataGridView1.DataSource = _tempdt

            Me.DataGridView1.Font = New Font("Tahoma", 9)

            Me.DataGridView1.Columns("SN").Width = 35

            ' This block and the next one set the same two columns. The Address test runs last, so
            ' it alone decides: the columns are visible for the three headers and hidden for a
            ' single site.
            If _LockN = "All Locks" Then
                Me.DataGridView1.Columns("Site Address").Visible = True
                Me.DataGridView1.Columns("Lock Name").Visible = True
            Else
                Me.DataGridView1.Columns("Site Address").Visible = False
                Me.DataGridView1.Columns("Lock Name").Visible = False
            End If
            If Address = "     -------- All Locks and Groups --------" Or Address = "                -------- All Locks --------" Or Address = "                -------- All Groups --------" Then
                Me.DataGridView1.Columns("Site Address").Visible = True
                Me.DataGridView1.Columns("Lock Name").Visible = True
            Else
                Me.DataGridView1.Columns("Site Address").Visible = False
                Me.DataGridView1.Columns("Lock Name").Visible = False
            End If
            Me.DataGridView1.Columns("Used For").Width = 80
            Me.DataGridView1.Columns("User Name").Width = 90
            Me.DataGridView1.Columns("Code").Width = 85
            Me.DataGridView1.Columns("Valid Time").Width = 233
            Me.DataGridView1.Columns("Generated time").Width = 120
            ' The backslashes make the slashes literal, so they appear whatever the culture's date
            ' separator is. H is the 24-hour clock without a leading zero.
            Me.DataGridView1.Columns("Generated time").DefaultCellStyle.Format = "M\/d\/yyyy H:mm"
            ' These columns stay bound while hidden, because the expiry check, Button2 and the
            ' delete worker read them by name.
            Me.DataGridView1.Columns("Start Date").Visible = False
            Me.DataGridView1.Columns("End Date").Visible = False
            Me.DataGridView1.Columns("ValidTimeFrom").Visible = False
            Me.DataGridView1.Columns("ValidTimeTo").Visible = False
            Me.DataGridView1.Columns("Code Type").Visible = False
            Me.DataGridView1.Columns("DST").Visible = False
            Me.DataGridView1.Columns("Lock Model").Visible = False
            Me.DataGridView1.Columns("Time Zone").Visible = False

            If _tempdt.Rows.Count > 0 Then
                ' Runs on the freshly bound rows. RefreshNotesPanel binds a new table each time,
                ' so here a row can only gain the pink colour.
                For _Row As Integer = 0 To Me.DataGridView1.Rows.Count - 1

                    Dim tziItem As TimeZoneInfo
                    ' There is no Exit For, so the last matching zone is kept. When no zone
                    ' matches, Tzi keeps the zone of an earlier row, and this row is judged
                    ' against that zone's time.
                    For Each tziItem In timeZoneInfos
                        'Obtain the TimeZoneInfo that occurs in the array 
                        'with a matching id.
                        If tziItem.Id = Me.DataGridView1.Rows(_Row).Cells("Time Zone").Value.ToString Then
                            'Assign the working TimeZoneInfo to the initialized working
                            'variable Tzi.
                            Me.Tzi = tziItem
                        End If
                    Next

                    ' The end moment is built as text from End Date's short date, a space,
                    ' ValidTimeTo and ':00', then converted to Date. A ValidTimeTo of 17 gives
                    ' 17:00 on the end day.
                    Dim _endDate As Date = "#" + CType(Me.DataGridView1.Rows(_Row).Cells("End Date").Value, Date).ToShortDateString + " " + Me.DataGridView1.Rows(_Row).Cells("ValidTimeTo").Value.ToString + ":00#"

                    ' An end hour of 0, or one below the start hour, is treated as crossing
                    ' midnight, and the end moves one day later. From 22 to 6, the end becomes
                    ' 06:00 on the day after End Date. Or evaluates both sides, so both values
                    ' must convert with CInt even when ValidTimeTo is "0". Guest rows are not
                    ' shifted.
                    If Me.DataGridView1.Rows(_Row).Cells("ValidTimeTo").Value.ToString = "0" Or CInt(Me.DataGridView1.Rows(_Row).Cells("ValidTimeTo").Value) < CInt(Me.DataGridView1.Rows(_Row).Cells("ValidTimeFrom").Value) Then
                        If Me.DataGridView1.Rows(_Row).Cells("Used For").Value <> "Guest" Then
                            _endDate = DateAdd(DateInterval.DayOfYear, 1, _endDate)
                        End If
                    End If
                    ' The Paint, header-click and delete paths compare against the row's zone too,
                    ' through ZoneNow. If no zone has matched yet, Tzi is Nothing and the exception
                    ' ends the refresh in the empty Catch, after binding but before the buttons are
                    ' set.
                    If DateDiff(DateInterval.Hour, Me.Tzi.CurrentTime, _endDate) < 0 Then
                        ' DateDiff by hours is negative only once the end lies an hour or more
                        ' before the zone's time. With an end of 17:00, 17:59 gives 0 and the row
                        ' stays unpainted, while 18:00 gives -1.
                        Me.DataGridView1.Rows(_Row).DefaultCellStyle.BackColor = Color.LightPink
                        _showTag = True
                    End If

                Next
                ' ControlButton turns on Button4 along with the others. The assignment after this
                ' If then narrows Button4 to whether any row was painted, so delete is offered
                ' only when something has expired.
                ControlButton(True)
            Else
                ControlButton(False)
            End If

            Me.Button4.Enabled = _showTag
            ' Button4 later copies this same table through DataSource, after this Dispose.
            _tempdt.Dispose()
            Me.DataGridView1.Focus()
        Catch ex As Exception


        End Try
    End Sub

    ''' <summary>
    ''' Fills ComboBox2 with two headers, then the sites whose Group ID is not 999999, then the All
    ''' Groups header, then the sites with that Group ID. It also resets ComboBox1 to All Locks.
    ''' When LockInf returns no rows, the All Groups header is never added.
    ''' </summary>
    Private Sub RefreshComboBox()
        Try
            ' Distinct runs over both columns, so a site stored under more than one Group ID can
            ' be listed more than once.
            Dim _cmd As String = "select distinct [Site Address], [Group ID] from LockInf"
            Dim _AddressInf As New DataTable
            ModuleForm.CreateDataTable(_cmd, "AddressInf", _AddressInf)

            Me.ComboBox1.Items.Clear()
            Me.ComboBox2.Items.Clear()
            Me.ComboBox1.Items.Add("All Locks")
            Me.ComboBox2.Items.Add("     -------- All Locks and Groups --------")
            Me.ComboBox2.Items.Add("                -------- All Locks --------")
            If _AddressInf.Rows.Count > 0 Then
                For i As Integer = 0 To _AddressInf.Rows.Count - 1
                    If _AddressInf.Rows(i).Item("Group ID") <> 999999 Then
                        Me.ComboBox2.Items.Add(_AddressInf.Rows(i).Item("Site Address"))
                    End If
                Next
                Me.ComboBox2.Items.Add("                -------- All Groups --------")
                For i As Integer = 0 To _AddressInf.Rows.Count - 1
                    If _AddressInf.Rows(i).Item("Group ID") = 999999 Then
                        Me.ComboBox2.Items.Add(_AddressInf.Rows(i).Item("Site Address"))
                    End If
                Next
            End If

            ' Items.Clear left both boxes with no selection, so these two assignments raise
            ' SelectedIndexChanged. Each handler reloads the grid before the caller's own
            ' RefreshNotesPanel runs.
            Me.ComboBox1.SelectedIndex = 0
            Me.ComboBox2.SelectedIndex = 0
            _AddressInf.Dispose()
        Catch ex As Exception


        End Try
    End Sub

    ''' <summary>
    ''' Replaces ComboBox1's items with All Locks and the locks at the given site. When the site has
    ''' no locks, ComboBox1 keeps its previous items and selection.
    ''' </summary>
    Private Sub AddLockNameCom(ByVal address As String)
        Try
            Dim _cmd As String = "select [Lock Name] from LockInf where [Site Address]='" + Replace(address, "'", "''") + "'"
            Dim _AddressInf As New DataTable
            ModuleForm.CreateDataTable(_cmd, "LNameInf", _AddressInf)
            If _AddressInf.Rows.Count > 0 Then
                Me.ComboBox1.Items.Clear()
                Me.ComboBox1.Items.Add("All Locks")
                For i As Integer = 0 To _AddressInf.Rows.Count - 1
                    Me.ComboBox1.Items.Add(_AddressInf.Rows(i).Item("Lock Name"))
                Next
                ' Index 1 is the first real lock. Selecting it fires ComboBox1's handler, which
                ' reloads the grid for that lock.
                Me.ComboBox1.SelectedIndex = 1
            End If
            _AddressInf.Dispose()
        Catch ex As Exception


        End Try
    End Sub

    ''' <summary>
    ''' Loads both selector lists and the grid with every lock and group, then points F1 help at the
    ''' help file beside the executable. A failure skips the rest of the setup, help settings
    ''' included.
    ''' </summary>
    Private Sub CDNotesPanel_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            RefreshComboBox()
            RefreshNotesPanel("All Locks", "     -------- All Locks and Groups --------")
            Me.HelpProvider1.HelpNamespace = Application.StartupPath & "\eRLHELP.chm"
            Me.HelpProvider1.SetHelpNavigator(Me, HelpNavigator.Topic)
            Me.HelpProvider1.SetShowHelp(Me, True)
            Me.HelpProvider1.SetHelpKeyword(Me, "History Codes.htm")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' This re-applies the expiry highlight against the time in each row's zone. It only adds pink
    ''' and never clears it.
    ''' </summary>
    Private Sub CDNotesPanel_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Try
            If Me.DataGridView1.Rows.Count > 0 Then
                For _Row As Integer = 0 To Me.DataGridView1.Rows.Count - 1
                    ' This is the same end-time rule as RefreshNotesPanel, but the zone comes from
                    ' ZoneNow for each row instead of Tzi. Paint fires on every repaint of the
                    ' panel, so this loop runs each time.
                    Dim _endDate As Date = "#" + CType(Me.DataGridView1.Rows(_Row).Cells("End Date").Value, Date).ToShortDateString + " " + Me.DataGridView1.Rows(_Row).Cells("ValidTimeTo").Value.ToString + ":00#"
                    If Me.DataGridView1.Rows(_Row).Cells("ValidTimeTo").Value.ToString = "0" Or CInt(Me.DataGridView1.Rows(_Row).Cells("ValidTimeTo").Value) < CInt(Me.DataGridView1.Rows(_Row).Cells("ValidTimeFrom").Value) Then
                        If Me.DataGridView1.Rows(_Row).Cells("Used For").Value <> "Guest" Then
                            _endDate = DateAdd(DateInterval.DayOfYear, 1, _endDate)
                        End If
                    End If
                    If DateDiff(DateInterval.Hour, ZoneNow(Me.DataGridView1.Rows(_Row).Cells("Time Zone").Value.ToString), _endDate) < 0 Then
                        Me.DataGridView1.Rows(_Row).DefaultCellStyle.BackColor = Color.LightPink
                    End If
                Next
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Each time the panel is shown again, the lists and the grid are rebuilt with every lock and
    ''' group, so the earlier selection is not kept.
    ''' </summary>
    Private Sub CDNotesPanel_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        Try
            If Me.Visible Then

                RefreshComboBox()
                RefreshNotesPanel("All Locks", "     -------- All Locks and Groups --------")
            End If
        Catch ex As Exception


        End Try
    End Sub


    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        Try
            ' Also runs when code sets ComboBox1's SelectedIndex, as RefreshComboBox,
            ' AddLockNameCom and the ComboBox2 handler do.
            RefreshNotesPanel(Me.ComboBox1.Text, Me.ComboBox2.Text)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        Try
            ' A header entry resets ComboBox1 to its single All Locks entry, and setting that
            ' index fires ComboBox1's handler. The refresh after this If reloads again, so one
            ' change can load the grid more than once.
            If Me.ComboBox2.SelectedItem.ToString = "     -------- All Locks and Groups --------" Or Me.ComboBox2.SelectedItem.ToString = "                -------- All Locks --------" Or Me.ComboBox2.SelectedItem.ToString = "                -------- All Groups --------" Then
                Me.ComboBox1.Items.Clear()
                Me.ComboBox1.Items.Add("All Locks")
                Me.ComboBox1.SelectedIndex = 0
            Else
                AddLockNameCom(Me.ComboBox2.SelectedItem.ToString)
            End If
            RefreshNotesPanel(Me.ComboBox1.Text, Me.ComboBox2.Text)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Prints the lock grid with a title built from the selection stored at the last refresh. When
    ''' _LockN is All Locks, the title names no lock or site.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            If Me.DataGridView1.Rows.Count > 0 Then
                Dim _str As String
                If _LockN = "All Locks" Then
                    _str = "Access Code List" & vbCrLf & _LockN
                Else
                    _str = "Code List" & vbCrLf & "Lock Name:     " & _LockN & vbCrLf & "Site Address: " & _SiteL
                End If

                ClassPrintDGV.Print_DataGridView(Me.DataGridView1, _str)
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Copies the first entry of SelectedRows into CodeN's shared fields, works out its length and
    ''' switches to the code detail panel. When no row is selected, nothing happens.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            If Me.DataGridView1.Rows.Count > 0 Then
                Dim _count As Integer = Me.DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected)
                If _count > 0 Then

                    ' Site Address and Lock Name are read even while their columns are hidden;
                    ' hidden columns keep their values.
                    CodeN.SiteLocation = Trim(Me.DataGridView1.SelectedRows(0).Cells("Site Address").Value.ToString)
                    CodeN.LockName = Trim(Me.DataGridView1.SelectedRows(0).Cells("Lock Name").Value.ToString)
                    CodeN.UserName = Trim(Me.DataGridView1.SelectedRows(0).Cells("User Name").Value.ToString)
                    CodeN.LockModel = Trim(Me.DataGridView1.SelectedRows(0).Cells("Lock Model").Value.ToString)
                    CodeN.Code = Trim(Me.DataGridView1.SelectedRows(0).Cells("Code").Value.ToString)
                    CodeN.StartDate = CType(Me.DataGridView1.SelectedRows(0).Cells("Start Date").Value, Date).Date
                    CodeN.ValidTimeFrom = Trim(Me.DataGridView1.SelectedRows(0).Cells("ValidTimeFrom").Value.ToString)
                    CodeN.ValidTimeTo = Trim(Me.DataGridView1.SelectedRows(0).Cells("ValidTimeTo").Value.ToString)
                    CodeN.DST = Trim(Me.DataGridView1.SelectedRows(0).Cells("DST").Value.ToString)
                    CodeN.CodeType = Trim(Me.DataGridView1.SelectedRows(0).Cells("Code Type").Value.ToString)

                    Dim _endDate As Date = CType(Me.DataGridView1.SelectedRows(0).Cells("End Date").Value, Date).Date

                    ' Code types 0, 1, 2, 5 and 8 count days, 3, 6 and 9 count months, and any
                    ' other type gives 0. An End Date 30 days after Start Date gives 30. DateDiff
                    ' by Month counts calendar month changes, so the 15th of one month to the 1st
                    ' of the next gives 1.
                    Select Case CodeN.CodeType
                        Case "0", "1", "2", "5", "8"
                            CodeN.NumberOfDaysOrMonths = DateDiff(DateInterval.DayOfYear, CodeN.StartDate.Date, _endDate.Date)
                        Case "3", "6", "9"
                            CodeN.NumberOfDaysOrMonths = DateDiff(DateInterval.Month, CodeN.StartDate.Date, _endDate.Date)
                        Case Else
                            CodeN.NumberOfDaysOrMonths = 0
                    End Select
                    ' Every CodeN field is set before the panel switch takes place.
                    ShowHistoryPWP()
                End If
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Runs the same path as Button2, acting on the selected row. PerformClick does nothing while
    ''' Button2 is disabled.
    ''' </summary>
    Private Sub DataGridView1_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseDoubleClick
        Try
            Me.Button2.PerformClick()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shows the code detail panel in FormMain's Panel2, creating it and docking it to fill on
    ''' first use. It then records the panel in FormMain._CurrentControl so the next switch can hide
    ''' it.
    ''' </summary>
    Private Sub ShowHistoryPWP()
        Try
            Dim temp As Control = FormMain.SplitContainer1.Panel2.Controls("CDShowCodePanel")
            If temp Is Nothing Then
                temp = New CDShowCodePanel
                temp.Tag = "CDShowCodePanel"
                temp.Dock = DockStyle.Fill
                FormMain.SplitContainer1.Panel2.Controls.Add(temp)
            End If
            _showcodestyle = True
            ' The old control is hidden before _CurrentControl is overwritten; swapping these two
            ' steps would leave it visible and hide the new panel instead.
            FormMain._CurrentControl.Visible = False
            temp.Visible = True
            FormMain._CurrentControl = temp

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then starts the delete worker. The progress bar runs as a marquee
    ''' until RunWorkerCompleted hides it.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Try
            Dim result As DialogResult
            result = MessageBox.Show("Are you sure you want to delete the invalid access codes in the table?", "Information", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

            If result = DialogResult.Yes Then
                Me.BackgroundWorker1.WorkerSupportsCancellation = True
                ' A second click while the worker is busy makes RunWorkerAsync throw, and the
                ' empty Catch absorbs it. The worker gets a copy of the listed rows with the lock
                ' and site of the last refresh, so a refresh while it runs changes nothing it reads.
                Me.BackgroundWorker1.RunWorkerAsync(New Object() {CType(Me.DataGridView1.DataSource, DataTable).Copy, _LockN, _SiteL})
                Me.ProgressBar1.Visible = True
                Me.ProgressBar1.Style = ProgressBarStyle.Marquee
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The rows handed over by Button4 are judged expired against the time in each row's zone and
    ''' deleted using the lock and site captured at the last refresh. CompactDB runs once after the
    ''' loop, whether or not anything was deleted.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Try
            ' e.Argument is the Object array built in Button4_Click: index 0 is the copied table,
            ' 1 the lock and 2 the site. Changing the order on either side breaks the other.
            Dim _rows As DataRowCollection = e.Argument(0).Rows
            If _rows.Count > 0 Then
                For _Row As Integer = 0 To _rows.Count - 1
                    ' This is the same end-time rule as the grid, read from the copied DataRows,
                    ' with the zone looked up for each row through ZoneNow.
                    Dim _endDate As Date = "#" + CType(_rows(_Row)("End Date"), Date).ToShortDateString + " " + _rows(_Row)("ValidTimeTo").ToString + ":00#"
                    If _rows(_Row)("ValidTimeTo").ToString = "0" Or CInt(_rows(_Row)("ValidTimeTo")) < CInt(_rows(_Row)("ValidTimeFrom")) Then
                        If _rows(_Row)("Used For") <> "Guest" Then
                            _endDate = DateAdd(DateInterval.DayOfYear, 1, _endDate)
                        End If
                    End If
                    If DateDiff(DateInterval.Hour, ZoneNow(_rows(_Row)("Time Zone").ToString), _endDate) < 0 Then
                        ' Rows are deleted one at a time as they are found. An exception stops the
                        ' loop, keeping the earlier deletions and skipping CompactDB.
                        DelCode(e.Argument(1), e.Argument(2), _rows(_Row)("SN").ToString)
                    End If
                Next
                ' An empty table skips this.
                CompactDB()
            End If
        Catch ex As Exception


        End Try
    End Sub

    ''' <summary>
    ''' Runs after DoWork returns. The grid is reloaded from the stored selection, which shows the
    ''' remaining rows and works out Button4 again. The progress bar is then reset.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Try
            RefreshNotesPanel(_LockN, _SiteL)
            Me.ProgressBar1.Style = ProgressBarStyle.Blocks
            Me.ProgressBar1.Visible = False
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sets print, details and delete together. RefreshNotesPanel overrides Button4 straight after
    ''' calling this.
    ''' </summary>
    Private Sub ControlButton(ByVal _showtag As Boolean)
        Try
            Me.Button1.Enabled = _showtag
            Me.Button2.Enabled = _showtag
            Me.Button4.Enabled = _showtag
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' After a header click, pink is applied again using each row's zone time from ZoneNow. Like
    ''' Paint, this only adds the colour.
    ''' </summary>
    Private Sub DataGridView1_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView1.ColumnHeaderMouseClick
        Try
            If Me.DataGridView1.Rows.Count > 0 Then
                For _Row As Integer = 0 To Me.DataGridView1.Rows.Count - 1
                    Dim _endDate As Date = "#" + CType(Me.DataGridView1.Rows(_Row).Cells("End Date").Value, Date).ToShortDateString + " " + Me.DataGridView1.Rows(_Row).Cells("ValidTimeTo").Value.ToString + ":00#"
                    If Me.DataGridView1.Rows(_Row).Cells("ValidTimeTo").Value.ToString = "0" Or CInt(Me.DataGridView1.Rows(_Row).Cells("ValidTimeTo").Value) < CInt(Me.DataGridView1.Rows(_Row).Cells("ValidTimeFrom").Value) Then
                        If Me.DataGridView1.Rows(_Row).Cells("Used For").Value <> "Guest" Then
                            _endDate = DateAdd(DateInterval.DayOfYear, 1, _endDate)
                        End If
                    End If
                    If DateDiff(DateInterval.Hour, ZoneNow(Me.DataGridView1.Rows(_Row).Cells("Time Zone").Value.ToString), _endDate) < 0 Then

                        Me.DataGridView1.Rows(_Row).DefaultCellStyle.BackColor = Color.LightPink
                    End If
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reads the chosen file whole into vBuff and finds the lock from the digits at fixed offsets.
    ''' It then lists 1000 eight-byte event slots in DataGridView2, starting from a stored pointer
    ''' and going backward. Unlike the other handlers, errors here are shown in a message box.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Try
            ' A cancelled dialog leaves the path box, the lock boxes and the grid as they were.
            If Me.OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
            Dim vFile As String = Me.OpenFileDialog1.FileName.ToString
            Me.FileBox.Text = vFile

            Dim fnumb As Integer, vBuff() As Byte, vMasterCode1 As String, vMasterCode2 As String
            ' FreeFile gives an unused file number. ReDim sizes the buffer to the file length, so
            ' FileGet reads every byte in one call.
            fnumb = FreeFile()
            FileOpen(fnumb, vFile, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
            ReDim Preserve vBuff(LOF(fnumb) - 1)
            FileGet(fnumb, vBuff, , False, False)
            FileClose(fnumb)
            ' Six bytes are joined as decimal numbers with no separator, so bytes 1,2,3,4,5,6 give
            ' "123456". The string is matched against Master Code. A file shorter than 8118 bytes
            ' throws in these two lines. The Catch then shows the error and leaves the grid and
            ' lock boxes as they were, but FileBox already shows the new path.
            vMasterCode1 = vBuff(8096) & vBuff(8097) & vBuff(8098) & vBuff(8099) & vBuff(8100) & vBuff(8101)
            ' This second six-byte group is used only to widen the CodeInf lookup below.
            vMasterCode2 = vBuff(8112) & vBuff(8113) & vBuff(8114) & vBuff(8115) & vBuff(8116) & vBuff(8117)

            Dim _datatable As DataTable

            ' vMasterCode1 holds only digits, so it goes into the quoted literal without the Replace
            ' used elsewhere.
            Dim _cmd As String = "select [Site Address], [Lock Name] from LockInf WHERE [Master Code] = '" + vMasterCode1 + "' "
            _datatable = New DataTable
            ModuleForm.CreateDataTable(_cmd, "AddressInf", _datatable)

            ' When several locks share the master code, the first returned row is shown. When none
            ' match, both boxes show N/A, which also appears in the Button3 print title.
            If _datatable.Rows.Count >= 1 Then
                Me.LockAdd.Text = _datatable.Rows(0).Item("Site Address")
                Me.LockName.Text = _datatable.Rows(0).Item("Lock Name")
            Else
                Me.LockAdd.Text = "N/A"
                Me.LockName.Text = "N/A"
            End If

            _datatable.Dispose()

            ' Two bytes, high byte first, give the stored pointer, and reading starts one slot
            ' below it. Bytes 1 and 2 give 258, so the first slot read is 257. A value of 0 starts
            ' at slot 999.
            Dim EventLogPtr As Integer = vBuff(8080) * 256 + vBuff(8081)
            If EventLogPtr >= 1 Then
                EventLogPtr = EventLogPtr - 1
            Else
                EventLogPtr = 999
            End If

            ' Codes stored under either master code can supply the Used For and User Name of an
            ' event.
            _cmd = "select [Used For], [User Name], [Code] from CodeInf WHERE [Master Code] = '" + vMasterCode1 + "' OR [Master Code] = '" + vMasterCode2 + "'"
            Dim _infDt As DataTable
            _infDt = New DataTable
            ModuleForm.CreateDataTable(_cmd, "CodeInf", _infDt)

            Dim _eventdt As New DataTable

            _eventdt.Columns.Add("SN", GetType(String))
            _eventdt.Columns.Add("Used For", GetType(String))
            _eventdt.Columns.Add("User Name", GetType(String))
            _eventdt.Columns.Add("Access Code", GetType(String))
            _eventdt.Columns.Add("Event Type", GetType(String))
            _eventdt.Columns.Add("Event Time", GetType(String))

            ' _index counts slots read, from 0 to 999, and is written as SN, so SN 0 is the first
            ' slot read.
            Dim _index As Integer = 0


            Do
                ' Each slot is 8 bytes at offset 8 times EventLogPtr: four bytes of packed fields,
                ' then four bytes of code, each joined high byte first. Bytes 0, 0, 1, 2 give 258.
                ' Long holds values from a first byte of 128 or more, which go past Integer's
                ' range.
                Dim _EventFields As Long = vBuff((8 * EventLogPtr))
                _EventFields = _EventFields * 256 + vBuff((8 * EventLogPtr + 1))
                _EventFields = _EventFields * 256 + vBuff((8 * EventLogPtr + 2))
                _EventFields = _EventFields * 256 + vBuff((8 * EventLogPtr + 3))
                Dim _EventCode As Long = vBuff((8 * EventLogPtr + 4))
                _EventCode = _EventCode * 256 + vBuff((8 * EventLogPtr + 5))
                _EventCode = _EventCode * 256 + vBuff((8 * EventLogPtr + 6))
                _EventCode = _EventCode * 256 + vBuff((8 * EventLogPtr + 7))
                ' Slots are walked downward and wrap from 0 to 999, so 1000 reads visit each slot
                ' once.
                If EventLogPtr > 0 Then
                    EventLogPtr = EventLogPtr - 1
                Else
                    EventLogPtr = 999
                End If
                Dim vAccessCode As String = FormatStr(_EventCode, 10)
                Dim vEventBits As String = FormatStr(Dec2Bin(_EventFields), 32)
                ' Positions in vEventBits, counted from 1: 1-4 event type, 5-12 years after 2000,
                ' 13-16 month, 17-21 day, 22-26 hour, 27-32 minute. A string starting with 0010
                ' gives type 2, Master Code Unlock.
                Dim vUnlockingType As Integer = Bin2Dec(Mid(vEventBits, 1, 4))
                Dim _year As Integer = Bin2Dec(Mid(vEventBits, 5, 8)) + 2000
                Dim vMonth As Integer = Bin2Dec(Mid(vEventBits, 13, 4))
                Dim _day As Integer = Bin2Dec(Mid(vEventBits, 17, 5))
                Dim _hour As Integer = Bin2Dec(Mid(vEventBits, 22, 5))
                Dim _minute As Integer = Bin2Dec(Mid(vEventBits, 27, 6))
                ' Numbers are joined without padding, so hour 9 and minute 5 show as 9:5. The
                ' column is a String, so sorting on it is textual.
                Dim vValidTime As String = vMonth & "/" & _day & "/" & _year & " " & _hour & ":" & _minute
                Dim vUnlockingType_str As String = ""
                ' Types above 6 get no text here and no row below.
                If vUnlockingType = 0 Then
                    vUnlockingType_str = "Access Code Unlock"
                ElseIf vUnlockingType = 1 Then
                    vUnlockingType_str = "Personalized Code Unlock"
                ElseIf vUnlockingType = 2 Then
                    vUnlockingType_str = "Master Code Unlock"
                ElseIf vUnlockingType = 3 Then
                    vUnlockingType_str = "Access Code Lock"
                ElseIf vUnlockingType = 4 Then
                    vUnlockingType_str = "Personalized Code Lock"
                ElseIf vUnlockingType = 5 Then
                    vUnlockingType_str = "Master Code Lock"
                ElseIf vUnlockingType = 6 Then
                    vUnlockingType_str = "FENLEFEN Key Lock"
                End If
                ' Code events are matched to stored codes by comparing the text. Each matching
                ' CodeInf row adds its own row with the same SN, and no match adds one row with
                ' N/A in the user columns.
                If vUnlockingType = 0 Or vUnlockingType = 1 Or vUnlockingType = 3 Or vUnlockingType = 4 Then
                    If _infDt.Rows.Count >= 1 Then
                        Dim _found As Boolean = False
                        For i_code As Integer = 0 To _infDt.Rows.Count - 1
                            If _infDt.Rows(i_code).Item("Code") = vAccessCode Then
                                _eventdt.Rows.Add(_index, _infDt.Rows(i_code).Item("Used For"), _infDt.Rows(i_code).Item("User Name"), _infDt.Rows(i_code).Item("Code"), vUnlockingType_str, vValidTime)
                                _found = True
                            End If
                        Next
                        If _found = False Then
                            _eventdt.Rows.Add(_index, "N/A", "N/A", vAccessCode, vUnlockingType_str, vValidTime)
                        End If
                    Else
                        _eventdt.Rows.Add(_index, "N/A", "N/A", vAccessCode, vUnlockingType_str, vValidTime)
                    End If
                ElseIf vUnlockingType = 2 Or vUnlockingType = 5 Or vUnlockingType = 6 Then
                    ' These three types get empty user and code columns.
                    _eventdt.Rows.Add(_index, "", "", "", vUnlockingType_str, vValidTime)
                End If
                ' _index rises even when no row was added, so SN values can skip numbers.
                _index = _index + 1
            Loop While _index <= 999

            ' Column widths are set after binding, because the grid creates its columns from the
            ' table only then.
            Me.DataGridView2.DataSource = _eventdt
            Me.DataGridView2.Font = New Font("Tahoma", 9)
            Me.DataGridView2.Columns("SN").Width = 39
            Me.DataGridView2.Columns("Used For").Width = 100
            Me.DataGridView2.Columns("User Name").Width = 100
            Me.DataGridView2.Columns("Access Code").Width = 110
            Me.DataGridView2.Columns("Event Type").Width = 160
            Me.DataGridView2.Columns("Event Time").Width = 160
            _infDt.Dispose()

            _eventdt.Dispose()

            Me.DataGridView2.Focus()

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the event grid titled with the lock name and site now in the two text boxes. These
    ''' show N/A when no lock matched the file.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Try
            If Me.DataGridView2.Rows.Count > 0 Then
                Dim _lname As String
                Dim _laddr As String = Me.LockAdd.Text
                _lname = Me.LockName.Text
                Dim _str As String = "Audit Trail List" & vbCrLf & "Lock Name:     " & _lname & vbCrLf & "Site Address: " & _laddr

                ClassPrintDGV.Print_DataGridView(Me.DataGridView2, _str)
            End If

        Catch ex As Exception

        End Try
    End Sub
End Class
