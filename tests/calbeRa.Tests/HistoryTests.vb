Imports calbeRa

''' <summary>
''' Tests the history panel, CDNotesPanel, which is opened from the main menu after a login. The
''' constructor stores two locks at different sites, with one one-time code each. One code is dated
''' three days ago, so it has expired, and the other three days ahead. The list test uses these to
''' check site filtering and the pink marking of expired codes. The later tests add codes of their
''' own. One checks that deleting expired codes, which runs in the background, judges expiry by each
''' lock's time zone. The other writes an event log file to check the audit trail.
''' </summary>
<Collection("Program")>
Public Class HistoryTests

    Public Sub New()
        FreshDatabase()
        ' This master code's digits are the ones the audit trail test writes into its log, so that
        ' log names this lock.
        ModuleODB.AddLock(NewLock("1 Main St", "Front", "123457"))
        ModuleODB.AddLock(NewLock("2 Side St", "Back", "222222"))
        AddOneTimeCode("Front", "1 Main St", "Ann", Today.AddDays(-3))
        AddOneTimeCode("Back", "2 Side St", "Bob", Today.AddDays(3))
        LogIn()
    End Sub

    Private Shared Sub AddOneTimeCode(ByVal lockName As String, ByVal address As String, ByVal holder As String, ByVal day As Date)
        ' Hours 0 to 23 cover the whole day. MakeCode generates the code and stores the row.
        ModuleMC.CodeN = New ModuleMC.CodeInf With {.UserName = holder, .LockName = lockName, .SiteLocation = address, .StartDate = day, .ValidTimeFrom = "0", .ValidTimeTo = "23", .CodeType = "4", .CodeMarking = "25", .LockModel = "0", .TimeZone = "Asia/Tokyo"}
        Assert.True(ModuleMC.MakeCode())
    End Sub

    Private Shared Function OpenHistory() As CDNotesPanel
        MainForm().ToolStripMenuItem14.PerformClick()
        ' _CurrentControl is the panel the menu item has just shown.
        Return MainForm()._CurrentControl
    End Function

    <Fact>
    Public Sub TheListFiltersBySiteShowsExpiredCodesPinkAndOpensACode()
        OnUI(Sub()
                 Dim notes As CDNotesPanel = OpenHistory()
                 Assert.Equal(2, notes.DataGridView1.Rows.Count)
                 ' Exactly one row is pink: the code whose day lies in the past.
                 Dim expired As DataGridViewRow = notes.DataGridView1.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.DefaultCellStyle.BackColor = Color.LightPink)
                 Assert.Equal("Ann", expired.Cells("User Name").Value)
                 ' Choosing the second site must narrow the lock list to that site's lock and the
                 ' grid to its one code.
                 notes.ComboBox2.SelectedItem = "2 Side St"
                 Assert.Equal("Back", notes.ComboBox1.Text)
                 Assert.Equal("Bob", notes.DataGridView1.Rows.Cast(Of DataGridViewRow).Single().Cells("User Name").Value)
                 notes.DataGridView1.Rows(0).Selected = True
                 ' Button2 opens the selected code's letter. Button3 there must return to the same
                 ' panel instance.
                 notes.Button2.PerformClick()
                 Dim letter As CDShowCodePanel = MainForm()._CurrentControl
                 Assert.Equal(Rows("select [Code] from CodeInf where [User Name]='Bob'")(0)("Code"), letter.Label4.Text)
                 letter.Button3.PerformClick()
                 Assert.Same(notes, MainForm()._CurrentControl)
             End Sub)
    End Sub

    <Fact>
    Public Sub DeleteExpiredCodesRemovesOnlyThoseExpiredOnTheirLocksClock()
        ' Pago Pago keeps UTC-11: Cy's stay there ends three hours from now on its clocks, hours ago
        ' on this machine's.
        Dim ends As Date = System.TimeZoneInfo.ConvertTimeBySystemTimeZoneId(Date.UtcNow, "Pacific/Pago_Pago").AddHours(3)
        ' The code runs from midnight to the end hour on the lock's own date. Whether it has
        ' expired therefore depends on reading it in that time zone rather than in local time.
        ModuleMC.CodeN = New ModuleMC.CodeInf With {.UserName = "Cy", .LockName = "Front", .SiteLocation = "1 Main St", .StartDate = ends.Date, .ValidTimeFrom = "0", .ValidTimeTo = ends.Hour.ToString, .CodeType = "0", .LockModel = "0", .TimeZone = "Pacific/Pago_Pago"}
        Assert.True(ModuleMC.MakeCode())
        ' Enough expired codes that the deletion still runs when another site is chosen.
        For day As Integer = 4 To 40
            ' This adds 37 more expired codes, from 4 to 40 days back.
            AddOneTimeCode("Front", "1 Main St", "Ann", Today.AddDays(-day))
        Next
        Dim notes As CDNotesPanel = Nothing
        Answering(DialogResult.Yes, Sub()
                                        notes = OpenHistory()
                                        notes.Refresh()
                                        ' Before deletion, only the first holder's past one-time
                                        ' codes are pink. The code that ends three hours ahead on
                                        ' its lock's clock is not marked.
                                        Assert.Equal({"Ann"}, notes.DataGridView1.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.DefaultCellStyle.BackColor = Color.LightPink).Select(Function(r) r.Cells("User Name").Value).Distinct())
                                        ' Button4 starts the deletion, which BackgroundWorker1
                                        ' carries out.
                                        notes.Button4.PerformClick()
                                        ' Another site chosen while the codes are being deleted.
                                        notes.ComboBox2.SelectedItem = "2 Side St"
                                    End Sub)
        ' This polls for up to ten seconds, 100 checks 100 ms apart. The worker and the progress
        ' bar are read on the UI thread until neither shows work in progress.
        Dim busy As Boolean = True
        For i As Integer = 1 To 100
            Threading.Thread.Sleep(100)
            OnUI(Sub() busy = notes.BackgroundWorker1.IsBusy OrElse notes.ProgressBar1.Visible)
            If Not busy Then Exit For
        Next
        ' Only the expired codes are gone. The other site's future code and the time-zone code
        ' both remain.
        Assert.Equal({"Bob", "Cy"}, Rows("select [User Name] from CodeInf order by [User Name]").Cast(Of DataRow).Select(Function(r) r("User Name")))
    End Sub

    <Fact>
    Public Sub TheAuditTrailListsALockFilesEvents()
        ' An event log as the lock writes it: 1000 records of 8 bytes, the pointer at 8080, the master
        ' code's digits at 8096 and 8112. Record 1, read first, is Ann's code unlocking on 5/17/2024
        ' 9:30; record 0 a master code lock; the empty records carry code 0, which no row holds.
        Dim log(8117) As Byte
        log(8081) = 2
        Dim digits() As Byte = {1, 2, 3, 4, 5, 7}
        digits.CopyTo(log, 8096)
        digits.CopyTo(log, 8112)
        ' Each four-byte word is written with its bytes in the reverse of BitConverter's order.
        ' This is record 1's event word, at offset 8.
        BitConverter.GetBytes(Convert.ToUInt32("00000001100001011000101001011110", 2)).Reverse().ToArray().CopyTo(log, 8)
        Dim code As UInteger = CUInt(Rows("select [Code] from CodeInf where [User Name]='Ann'")(0)("Code"))
        ' Record 1's second word, at offset 12, is the numeric value of the stored code, written
        ' the same way.
        BitConverter.GetBytes(code).Reverse().ToArray().CopyTo(log, 12)
        ' Record 0 gets only an event word, so its code word stays zero.
        BitConverter.GetBytes(Convert.ToUInt32("01010000000000000000000000000000", 2)).Reverse().ToArray().CopyTo(log, 0)
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "calbeRa-event.log")
        ' The log is written to the temp folder, and its path is passed to Answering for the audit
        ' tab's Button5 to read.
        IO.File.WriteAllBytes(file, log)
        Dim events As DataGridView = Nothing
        Dim notes As CDNotesPanel = Nothing
        Answering(DialogResult.OK, Sub()
                                       notes = OpenHistory()
                                       notes.TabControl1.SelectedIndex = 1
                                       notes.Button5.PerformClick()
                                       events = notes.DataGridView2
                                   End Sub, file)
        ' The lock is identified from the master code digits in the log.
        Assert.Equal({"Front", "1 Main St"}, {notes.LockName.Text, notes.LockAdd.Text})
        ' Every one of the 1000 records becomes a row, empty ones included.
        Assert.Equal(1000, events.Rows.Count)
        Assert.Equal({"0", "Personnel", "Ann", "Access Code Unlock", "5/17/2024 9:30"}, {"SN", "Used For", "User Name", "Event Type", "Event Time"}.Select(Function(c) CStr(events.Rows(0).Cells(c).Value)))
        Assert.Equal({"", "Master Code Lock"}, {"User Name", "Event Type"}.Select(Function(c) CStr(events.Rows(1).Cells(c).Value)))
        ' A record whose code matches no row shows N/A, with the code as ten zeros.
        Assert.Equal({"N/A", "0000000000"}, {"User Name", "Access Code"}.Select(Function(c) CStr(events.Rows(2).Cells(c).Value)))
    End Sub
End Class
