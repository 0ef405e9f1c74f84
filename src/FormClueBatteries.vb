' A movable tool window that the user drags by its title strip. On load it lists every lock whose
' battery start date is at least 12 calendar months old. The three title-strip mouse handlers
' share _isMouseDown and _MouseOffset, so a drag starts on a left press, follows the cursor, and
' stops on release. Button1 passes the selected rows to SetBatteryTag when CheckBox1 is checked,
' then closes the form.
Partial Public Class FormClueBatteries

    ''' <summary>
    ''' Cursor position relative to the form's corner at the moment of the press; it is only read
    ''' while _isMouseDown is True.
    ''' </summary>
    Private _MouseOffset As Point
    Private _isMouseDown As Boolean = False

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' MouseDown is attached here, while MouseMove and MouseUp use Handles clauses; all three
        ' must be connected for a drag to start and end.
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
        If _isMouseDown Then
            ' Example: the form is at (100,50) and grabbed at (130,60), so the offset is (30,10);
            ' a cursor at (230,160) moves the form to (200,150).
            Dim locx As Point = MousePosition
            locx.X = locx.X - _MouseOffset.X
            locx.Y = locx.Y - _MouseOffset.Y
            Me.Location = locx
        End If
    End Sub


    Private Sub TitleStrip_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TitleStrip.MouseUp
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            _isMouseDown = False
            ' Releases the mouse capture the strip took on the press.
            TitleStrip.Capture = False
        End If
    End Sub


    Private Sub AppCloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AppCloseButton.Click
        Me.Close()
    End Sub

    Private Sub RefreshLocksPanel()
        Dim lsql As String
        Dim tbl As DataTable
        Dim start_date As Date
        Try
            lsql = "select [Site Address],[Lock Name],[Contact],[Battery Start Date] from LockInf"
            tbl = New DataTable
            CreateDataTable(lsql, "LockB", tbl)

            ' These column names are the keys that Button1_Click reads cells by, so renaming one
            ' here requires the same change there.
            DataGridView1.ColumnCount = 4
            DataGridView1.Font = New Font("Tahoma", 9)
            DataGridView1.Columns(0).Name = "Site Address"
            DataGridView1.Columns(1).Name = "Lock Name"
            DataGridView1.Columns(2).Name = "Contact"
            DataGridView1.Columns(3).Name = "Battery Start Date"

            DataGridView1.Columns("Site Address").HeaderText = "Site Address"
            DataGridView1.Columns("Lock Name").HeaderText = "Lock Name"
            DataGridView1.Columns("Contact").HeaderText = "Contact"
            DataGridView1.Columns("Battery Start Date").HeaderText = "Battery Start Date"

            DataGridView1.Columns("Site Address").Width = 190
            DataGridView1.Columns("Lock Name").Width = 90
            DataGridView1.Columns("Contact").Width = 60
            DataGridView1.Columns("Battery Start Date").Width = 140

            If tbl.Rows.Count > 0 Then

                For i = 0 To tbl.Rows.Count - 1
                    ' A lock without a start date can't be judged and is passed over; an empty
                    ' address, name or contact shows as a blank cell.
                    If IsDBNull(tbl.Rows(i).Item("Battery Start Date")) Then Continue For
                    start_date = CDate(tbl.Rows(i).Item("Battery Start Date"))
                    ' DateDiff by month counts month boundaries crossed, not elapsed time: a start
                    ' on the last day of a month, checked on the first day of that month a year
                    ' later, gives 12 and is listed, while the 1st of a month to the 31st of the
                    ' previous month a year on gives 11.
                    If DateDiff(DateInterval.Month, start_date, Now()) >= 12 Then
                        DataGridView1.Rows.Add(tbl.Rows(i).Item("Site Address").ToString, _
                                                tbl.Rows(i).Item("Lock Name").ToString, _
                                                tbl.Rows(i).Item("Contact").ToString, _
                                                Format(start_date, "M\/d\/yyyy"))
                    End If
                Next
            End If
            ' The rows already hold string copies, so the grid no longer needs tbl.
            tbl.Dispose()
            DataGridView1.Focus()


        Catch ex As Exception
        End Try
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim number_of_rows As Integer
        Try
            If CheckBox1.Checked Then
                If DataGridView1.Rows.Count > 0 Then
                    ' With no selected rows this is 0 and the loop body never runs.
                    number_of_rows = DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected)
                    For i = 0 To number_of_rows - 1
                        ' Lock name goes first and site address second, both trimmed of
                        ' surrounding spaces.
                        SetBatteryTag(Trim(DataGridView1.SelectedRows(i).Cells("Lock Name").Value.ToString), _
                                      Trim(DataGridView1.SelectedRows(i).Cells("Site Address").Value.ToString))
                    Next
                End If
            End If
            ' Closes the form whether or not anything was tagged.
            Me.Close()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub FormClueBatteries_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            RefreshLocksPanel()
            ' F1 on this form opens eRLHELP.chm from the startup folder at the named topic.
            HelpProvider1.HelpNamespace = System.Windows.Forms.Application.StartupPath & "\eRLHELP.chm"
            HelpProvider1.SetHelpNavigator(Me, Windows.Forms.HelpNavigator.Topic)
            HelpProvider1.SetShowHelp(Me, True)
            HelpProvider1.SetHelpKeyword(Me, "Battery replacement reminder.htm")
        Catch ex As Exception
        End Try
    End Sub

End Class
