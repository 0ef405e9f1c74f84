Imports calbeRa

<Collection("Program")>
Public Class LockTests

    ''' <summary>
    ''' xUnit makes a new instance for each test, so every test here starts from a freshly made
    ''' database with the program logged in.
    ''' </summary>
    Public Sub New()
        FreshDatabase()
        LogIn()
    End Sub

    ''' <summary>
    ''' The panel the main form shows now. Assigning this result to a panel type throws whenever a
    ''' click has put up a different panel, so each such assignment also checks where the program
    ''' went.
    ''' </summary>
    Private Shared Function Current() As Control
        Return MainForm()._CurrentControl
    End Function

    ''' <summary>
    ''' Fills the add-lock panel, which must already be current, and saves it with Button1. group is
    ''' an index into ComboBox3: the first test passes 1 for the group it has just made and 0
    ''' otherwise. Every lock gets the same contact and zone.
    ''' </summary>
    Private Shared Sub FillLock(ByVal address As String, ByVal name As String, ByVal masterCode As String, ByVal group As Integer)
        Dim panel As CDAddLockPanel = Current()
        panel.TextBox1.Text = address
        panel.TextBox2.Text = name
        panel.TextBox3.Text = "Ann"
        panel.TextBox4.Text = masterCode
        panel.ComboBox2.SelectedItem = "Asia/Tokyo"
        panel.ComboBox3.SelectedIndex = group
        panel.Button1.PerformClick()
    End Sub

    <Fact>
    Public Sub LocksAndGroupsAreAddedEditedAndRefusedThroughThePanels()
        ' Every message box is answered OK and recorded, so shown holds one line per box or
        ' dialog.
        Dim shown As List(Of String) = Answering(DialogResult.OK, Sub()
                                                                     MainForm().ToolStripMenuItem9.PerformClick()
                                                                     Dim locks As CDLocksPanel = Current()
                                                                     ' Button21 on the second tab opens the add-group
                                                                     ' panel, as the assignment below requires.
                                                                     locks.TabControl1.SelectedIndex = 1
                                                                     locks.Button21.PerformClick()
                                                                     Dim groupPanel As CDAddGroupPanel = Current()
                                                                     groupPanel.TextBox1.Text = "1 Main St"
                                                                     groupPanel.TextBox2.Text = "All Rooms"
                                                                     groupPanel.TextBox3.Text = "Ann"
                                                                     groupPanel.TextBox4.Text = "200000"
                                                                     groupPanel.ComboBox2.SelectedItem = "Asia/Tokyo"
                                                                     groupPanel.Button1.PerformClick()
                                                                     ' Saving the group must return to the very same
                                                                     ' locks panel object, not a new one.
                                                                     Assert.Same(locks, Current())
                                                                     MainForm().ToolStripMenuItem8.PerformClick()
                                                                     ' Index 1 ties Room 1 to the group just saved. The
                                                                     ' final table holds only this lock and the group, so
                                                                     ' this is the one add that is kept.
                                                                     FillLock("1 Main St", "Room 1", "100001", 1)
                                                                     ' The add panel is opened again for the three
                                                                     ' attempts that follow. Each attempt leaves that
                                                                     ' panel up, since FillLock takes the current control
                                                                     ' as the add panel again.
                                                                     MainForm().ToolStripMenuItem8.PerformClick()
                                                                     ' Compared with the stored lock, these attempts
                                                                     ' first repeat its address and name, then its master
                                                                     ' code, then give a five-digit code. None of them is
                                                                     ' stored, and with the group's save this accounts
                                                                     ' for the three boxes and the row count of 2 checked
                                                                     ' below.
                                                                     FillLock("1 Main St", "Room 1", "100002", 0)
                                                                     FillLock("2 Side St", "Room 1", "100001", 0)
                                                                     FillLock("2 Side St", "Room 2", "10003", 0)
                                                                     CType(Current(), CDAddLockPanel).Button2.PerformClick()
                                                                     locks.TabControl1.SelectedIndex = 0
                                                                     ' The first tab lists locks only, so row 0 is Room
                                                                     ' 1; Button3 opens it in the add-lock panel for
                                                                     ' editing.
                                                                     locks.DataGridView1.Rows(0).Selected = True
                                                                     locks.Button3.PerformClick()
                                                                     CType(Current(), CDAddLockPanel).TextBox2.Text = "Room 1A"
                                                                     CType(Current(), CDAddLockPanel).Button1.PerformClick()
                                                                     Assert.Same(locks, Current())
                                                                 End Sub)
        Assert.Equal(3, shown.Count)
        ' Groups are stored in LockInf beside the locks and are marked by Group ID 999999. A
        ' lock's Group ID holds the SN of its group.
        Dim group As DataRow = Rows("select * from LockInf where [Group ID]=999999")(0)
        Assert.Equal({"All Rooms", "2"}, {group("Lock Name"), group("Used On")})
        Dim lock As DataRow = Rows("select * from LockInf where [Group ID]<>999999")(0)
        ' The edit changed only the name; the master code and Used On keep their first values.
        Assert.Equal({"Room 1A", "100001", "0"}, {lock("Lock Name"), lock("Master Code"), lock("Used On")})
        Assert.Equal(group("SN"), CLng(lock("Group ID")))
        Assert.Equal(2, Rows("select * from LockInf").Count)
    End Sub

    <Fact>
    Public Sub TheListsShowLocksGroupsAndTheLocksOfTheClickedGroupAndDeleteThem()
        ' Builds the data directly: a group row (Group ID 999999, Used On "2"), Room 1 joined to
        ' it through its SN, and Room 2 with the helper's default Group ID 888888.
        ModuleODB.AddLock(NewLock("1 Main St", "All Rooms", "200000", "2", 999999))
        ' The table is new, so the group is its only row and the first row's SN is the group's.
        Dim groupSN As Integer = Rows("select [SN] from LockInf")(0)("SN")
        ModuleODB.AddLock(NewLock("1 Main St", "Room 1", "100001", "0", groupSN))
        ModuleODB.AddLock(NewLock("1 Main St", "Room 2", "100002"))
        ' Every box is answered Yes, so any confirmation the deletes ask for is accepted.
        Answering(DialogResult.Yes, Sub()
                                        MainForm().ToolStripMenuItem9.PerformClick()
                                        Dim locks As CDLocksPanel = Current()
                                        ' The first grid lists the two locks but not the group,
                                        ' and it hides the master codes until Button5 shows them.
                                        Assert.Equal(2, locks.DataGridView1.Rows.Count)
                                        Assert.False(locks.DataGridView1.Columns("Master Code").Visible)
                                        locks.Button5.PerformClick()
                                        Assert.True(locks.DataGridView1.Columns("Master Code").Visible)
                                        locks.TabControl1.SelectedIndex = 1
                                        Assert.Equal(2, locks.DataGridView2.Rows.Count)
                                        locks.DataGridView2.ClearSelection()
                                        locks.DataGridView2.Rows(1).Selected = True
                                        ' Selecting a row raises no click, so the grid's protected
                                        ' OnCellMouseClick is called by reflection as a left click
                                        ' on column 1, row 1, at point (5, 5).
                                        GetType(DataGridView).GetMethod("OnCellMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(locks.DataGridView2, {New DataGridViewCellMouseEventArgs(1, 1, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))})
                                        ' Clicking the second row lists exactly one lock in the
                                        ' third grid: the ungrouped Room 2.
                                        Assert.Equal("Room 2", locks.DataGridView3.Rows.Cast(Of DataGridViewRow).Single().Cells("Lock Name").Value)
                                        locks.DataGridView2.ClearSelection()
                                        locks.DataGridView2.Rows(0).Selected = True
                                        ' Button22 deletes the selected group row. Then Button2
                                        ' deletes the first lock listed on the first tab.
                                        locks.Button22.PerformClick()
                                        locks.TabControl1.SelectedIndex = 0
                                        locks.DataGridView1.ClearSelection()
                                        locks.DataGridView1.Rows(0).Selected = True
                                        locks.Button2.PerformClick()
                                    End Sub)
        ' After both deletes, Room 2 is the only row left in the table.
        Assert.Equal("Room 2", Rows("select [Lock Name] from LockInf").Cast(Of DataRow).Single()("Lock Name"))
    End Sub

    <Fact>
    Public Sub ThePrintButtonsShowAPreview()
        ModuleODB.AddLock(NewLock("1 Main St", "Room 1", "100001"))
        Dim shown As List(Of String) = Answering(DialogResult.OK, Sub()
                                                                     MainForm().ToolStripMenuItem9.PerformClick()
                                                                     ' Button4 opens a print preview, which Answering
                                                                     ' cancels and records as its type with an empty
                                                                     ' title.
                                                                     CType(Current(), CDLocksPanel).Button4.PerformClick()
                                                                 End Sub)
        Assert.Equal({"PrintPreviewDialog: "}, shown)
    End Sub
End Class
