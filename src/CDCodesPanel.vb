' Lists locks and guest stays for the lock-code panel, reading LockInf and CodeInf through
' CreateDataTable into DataTables. RefreshCodesPanel fills the site-address combo boxes according
' to each lock's Used On value. AddLockNameCom fills a lock-name box for one address using the
' same mapping. RefreshReservedDGV shows a lock's guest stays that have not yet ended. Load bounds
' the date pickers and then refreshes, and each time the panel becomes visible it refreshes again
' and focuses the text box for the tab in _codepaneltype; every method swallows its exceptions, so
' a failed query leaves the controls unchanged or partly filled.
Imports System.Data.OleDb
Partial Class CDCodesPanel
    Inherits System.Windows.Forms.UserControl
    Implements ModuleForm.IPanelNavigating

    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents DateTimePicker13 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker14 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker15 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker16 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents RadioButton10 As System.Windows.Forms.RadioButton
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents RadioButton11 As System.Windows.Forms.RadioButton
    Friend WithEvents ComboBox8 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox7 As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label

    Private bWasLogin As Boolean = False

    ''' <summary>
    ''' Both branches return True, so this panel never blocks navigation, whatever bWasLogin holds.
    ''' </summary>
    Public Function CanNavigate() As Boolean Implements ModuleForm.IPanelNavigating.CanNavigate
        If bWasLogin = False Then
            Return True
        Else
            Return True
        End If
    End Function

    Private Sub RefreshCodesPanel()
        Try
            ' The first query returns every lock row with its site, so the loops below can test
            ' Used On per site. The second query returns each site once and drives the outer loop.
            Dim SQLstr = "select [Site Address], [Used On] from LockInf"
            Dim dtblLock As New DataTable
            CreateDataTable(SQLstr, "GetUsedOn", dtblLock)

            SQLstr = "select distinct [Site Address] from LockInf"
            Dim dtblSiteAdd As New DataTable
            CreateDataTable(SQLstr, "AddressInf", dtblSiteAdd)

            ' The lists are cleared only when at least one site exists, so with an empty LockInf
            ' they keep their earlier items. ComboBox1, 3, 5 and 7 are cleared here but not
            ' refilled.
            If dtblSiteAdd.Rows.Count > 0 Then
                ComboBox1.Items.Clear()
                ComboBox2.Items.Clear()
                ComboBox3.Items.Clear()
                ComboBox4.Items.Clear()
                ComboBox5.Items.Clear()
                ComboBox6.Items.Clear()
                ComboBox8.Items.Clear()
                ComboBox7.Items.Clear()
                ' Each site is tested three times over all lock rows: Used On 0 puts it in
                ' ComboBox2 and ComboBox4, 1 puts it in ComboBox6, and 2 puts it in ComboBox8. A
                ' site with one lock of value 0 and one of value 2 lands in ComboBox2, 4 and 8.
                ' The work grows as the number of sites times the number of locks.
                For i = 0 To dtblSiteAdd.Rows.Count - 1
                    Dim found As Boolean = False
                    For j = 0 To dtblLock.Rows.Count - 1
                        ' "And" evaluates both sides for every row. Once one lock at the site
                        ' matches, found stays True for the rest of the scan.
                        If dtblSiteAdd.Rows(i).Item("Site Address") = dtblLock.Rows(j).Item("Site Address") And dtblLock.Rows(j).Item("Used On") = 0 Then
                            found = True
                        End If
                    Next
                    If found = True Then
                        ComboBox2.Items.Add(dtblSiteAdd.Rows(i).Item("Site Address"))
                        ComboBox4.Items.Add(dtblSiteAdd.Rows(i).Item("Site Address"))
                    End If
                    ' found must be reset before each scan, or a match from the previous Used On
                    ' value would carry over to the next list.
                    found = False
                    For j = 0 To dtblLock.Rows.Count - 1
                        If dtblSiteAdd.Rows(i).Item("Site Address") = dtblLock.Rows(j).Item("Site Address") And dtblLock.Rows(j).Item("Used On") = 1 Then
                            found = True
                        End If
                    Next
                    If found = True Then
                        ComboBox6.Items.Add(dtblSiteAdd.Rows(i).Item("Site Address"))
                    End If
                    found = False
                    For j = 0 To dtblLock.Rows.Count - 1
                        If dtblSiteAdd.Rows(i).Item("Site Address") = dtblLock.Rows(j).Item("Site Address") And dtblLock.Rows(j).Item("Used On") = 2 Then
                            found = True
                        End If
                    Next
                    If found = True Then
                        ComboBox8.Items.Add(dtblSiteAdd.Rows(i).Item("Site Address"))
                    End If
                Next
            End If
            dtblSiteAdd.Dispose()
            dtblLock.Dispose()
            ' The tab is chosen after the lists are rebuilt; an exception earlier in the method
            ' skips this step and the grid clear.
            TabControl1.SelectedIndex = _codepaneltype
            ' Clearing the grid removes stays shown for a previously chosen lock;
            ' RefreshReservedDGV fills it again.
            DataGridView1.Rows.Clear()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub RefreshReservedDGV(ByVal LockName As String, ByVal Address As String)
        Try
            ' Single quotes in the lock name and address are doubled so they stay inside the SQL
            ' string literals. Rows come back with the latest end date first.
            Dim SQLstr = "select [Site Address],[Lock Name],[Used for],[User Name],[Start Date],[End Date],[ValidTimeFrom],[ValidTimeTo] from CodeInf where  [Lock Name]= '" + Replace(LockName, "'", "''") + "' AND [Site Address]='" + Replace(Address, "'", "''") + "' AND [Used for]='Guest' order by [End Date] desc"
            Dim dtbl As New DataTable
            CreateDataTable(SQLstr, "CodeB", dtbl)

            ' The columns are rebuilt on every call, and setting ColumnCount to 3 keeps the grid
            ' at exactly these three columns.
            DataGridView1.ColumnCount = 3
            DataGridView1.Font = New Font("Tahoma", 9)
            DataGridView1.Columns(0).Name = "Check In"
            DataGridView1.Columns(1).Name = "Check Out"
            DataGridView1.Columns(2).Name = "Guest"

            DataGridView1.Columns("Check In").HeaderText = "Check In"
            DataGridView1.Columns("Check Out").HeaderText = "Check Out"
            DataGridView1.Columns("Guest").HeaderText = "Guest"

            DataGridView1.Columns("Check In").Width = 120
            DataGridView1.Columns("Check Out").Width = 120
            DataGridView1.Columns("Guest").Width = 75

            Dim stime As Date
            Dim etime As Date
            DataGridView1.Rows.Clear()
            If dtbl.Rows.Count > 0 Then
                For i = 0 To dtbl.Rows.Count - 1
                    ' The end moment is the end date plus ValidTimeTo with 59 seconds added. A
                    ' ValidTimeTo of 14:30 gives 14:30:59 on that day, so the whole last minute
                    ' still counts as valid.
                    etime = CDate("#" & dtbl.Rows(i).Item("End Date").ToShortDateString & " " & dtbl.Rows(i).Item("ValidTimeTo").ToString & ":59#")
                    ' A stay is listed until its end time has passed.
                    If DateDiff(DateInterval.Second, etime, Now) < 0 Then
                        ' The start is built the same way with 00 seconds. It is only displayed,
                        ' never tested.
                        stime = CDate("#" & dtbl.Rows(i).Item("Start Date").ToShortDateString & " " & dtbl.Rows(i).Item("ValidTimeFrom").ToString & ":00#")
                        ' The escaped slashes in the format give a literal slash whatever the
                        ' current culture's date separator is.
                        DataGridView1.Rows.Add(New String() {Format(stime, "M\/d\/yyyy H:mm"), Format(etime, "M\/d\/yyyy H:mm"), CStr(dtbl.Rows(i).Item("User Name"))})
                    End If
                Next
            End If
            dtbl.Dispose()
            DataGridView1.Focus()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' BoxNum is a String compared with numbers, so VB converts it for each test. "1" or "3" take
    ''' locks with Used On 0, "5" takes Used On 1, "7" takes Used On 2, and any other value adds
    ''' nothing.
    ''' </summary>
    Private Sub AddLockNameCom(ByVal address As String, ByVal _combox As ComboBox, ByVal BoxNum As String)
        Try
            Dim SQLstr = "select [Lock Name], [Used On] from LockInf where [Site Address]='" + Replace(address, "'", "''") + "'"
            Dim dtblLock As New DataTable
            CreateDataTable(SQLstr, "LNameInf", dtblLock)
            ' When the address has no locks, the box is neither cleared nor changed.
            If dtblLock.Rows.Count > 0 Then
                _combox.Items.Clear()
                For k = 0 To dtblLock.Rows.Count - 1
                    If BoxNum = 1 Or BoxNum = 3 Then
                        If dtblLock.Rows(k).Item("Used On") = 0 Then
                            _combox.Items.Add(dtblLock.Rows(k).Item("Lock Name"))
                        End If
                    ElseIf BoxNum = 5 And dtblLock.Rows(k).Item("Used On") = 1 Then
                        _combox.Items.Add(dtblLock.Rows(k).Item("Lock Name"))
                    ElseIf BoxNum = 7 And dtblLock.Rows(k).Item("Used On") = 2 Then
                        _combox.Items.Add(dtblLock.Rows(k).Item("Lock Name"))
                    End If
                Next
                ' If no lock matched the filter, the box is empty, selecting index 0 raises an
                ' exception, and the Catch absorbs it.
                _combox.SelectedIndex = 0
            End If
            dtblLock.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CDCodesPanel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The first picker of each pair may range one year either side of the current moment.
            DateTimePicker1.MinDate = DateAdd(DateInterval.Year, -1, Now)
            DateTimePicker1.MaxDate = DateAdd(DateInterval.Year, 1, Now)
            DateTimePicker5.MinDate = DateAdd(DateInterval.Year, -1, Now)
            DateTimePicker5.MaxDate = DateAdd(DateInterval.Year, 1, Now)
            DateTimePicker8.MinDate = DateAdd(DateInterval.Year, -1, Now)
            DateTimePicker8.MaxDate = DateAdd(DateInterval.Year, 1, Now)
            DateTimePicker14.MinDate = DateAdd(DateInterval.Year, -1, Now)
            DateTimePicker14.MaxDate = DateAdd(DateInterval.Year, 1, Now)
            ' Each second picker (2, 11, 12 and 13) may not go before its first picker's value or
            ' more than 31 days past it. These bounds come from the first picker's value at load
            ' time.
            DateTimePicker2.MinDate = DateTimePicker1.Value
            DateTimePicker2.MaxDate = DateAdd(DateInterval.DayOfYear, 31, DateTimePicker1.Value)
            DateTimePicker11.MinDate = DateTimePicker5.Value
            DateTimePicker11.MaxDate = DateAdd(DateInterval.DayOfYear, 31, DateTimePicker5.Value)
            DateTimePicker12.MinDate = DateTimePicker8.Value
            DateTimePicker12.MaxDate = DateAdd(DateInterval.DayOfYear, 31, DateTimePicker8.Value)
            DateTimePicker13.MinDate = DateTimePicker14.Value
            DateTimePicker13.MaxDate = DateAdd(DateInterval.DayOfYear, 31, DateTimePicker14.Value)

            ' The lists are filled after the pickers are bounded. Help then points at the compiled
            ' help file beside the executable, and Paint chooses the topic keyword.
            RefreshCodesPanel()
            HelpProvider1.HelpNamespace() = Application.StartupPath + "\eRLHELP.chm"
            HelpProvider1.SetHelpNavigator(Me, HelpNavigator.Topic)
            HelpProvider1.SetShowHelp(Me, True)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CDCodesPanel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            ' This runs on every repaint, so the help topic is set again each time the panel
            ' redraws; the holder box takes the focus only when no control of the panel has it.
            ' Tab 3 shares the Personnel topic with tab 1.
            Select Case _codepaneltype
                Case 0
                    If Not ContainsFocus Then TextBox1.Focus()
                    HelpProvider1.SetHelpKeyword(Me, "Used for Guest.htm")
                Case 1
                    If Not ContainsFocus Then TextBox2.Focus()
                    HelpProvider1.SetHelpKeyword(Me, "Used for Personnel.htm")
                Case 2
                    If Not ContainsFocus Then TextBox3.Focus()
                    HelpProvider1.SetHelpKeyword(Me, "Used for Facility.htm")
                Case 3
                    If Not ContainsFocus Then TextBox4.Focus()
                    HelpProvider1.SetHelpKeyword(Me, "Used for Personnel.htm")
                Case Else
                    If Not ContainsFocus Then TextBox1.Focus()
                    HelpProvider1.SetHelpKeyword(Me, "Used for Guest.htm")
            End Select

        Catch ex As Exception

        End Try

    End Sub

    Private Sub CDCodesPanel_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Try
            ' Reloading each time the panel becomes visible lets it reflect lock changes made
            ' while it was hidden. Hiding the panel does nothing.
            If _
                Me.Visible Then
                RefreshCodesPanel()
                ' Unlike Paint, this moves the focus even when another control of the panel
                ' already holds it. Values other than 0 to 3 fall back to TextBox1.
                Select Case _codepaneltype
                    Case 0
                        TextBox1.Focus()
                    Case 1
                        TextBox2.Focus()
                    Case 2
                        TextBox3.Focus()
                    Case 3
                        TextBox4.Focus()
                    Case Else
                        TextBox1.Focus()
                End Select
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
