Imports calbeRa.ModuleODB

''' <summary>
''' Tests ModuleODB's lock and code storage directly, each test on a fresh database. It covers
''' adding, editing and deleting locks and codes, the date columns, compacting, ModuleRC4's password
''' helpers, and restoring the last database through the main menu. AddCodeFor fills the shared
''' ModuleMC.CodeN and calls AddCode, so the code rows look as the program itself writes them.
''' Refusals are checked both by the Boolean results and by the messages that Answering returns.
''' </summary>
<Collection("Program")>
Public Class DatabaseTests

    Public Sub New()
        FreshDatabase()
    End Sub

    <Fact>
    Public Sub AddLockRefusesATakenNameAtTheSameAddressATakenMasterCodeAndAllLocks()
        Dim added As New List(Of Boolean)
        Dim shown As List(Of String) = Answering(DialogResult.OK, Sub()
                                                                     added.Add(AddLock(NewLock("1 Main St", "Front", "111111")))
                                                                     added.Add(AddLock(NewLock("1 Main St", "Front", "222222")))
                                                                     added.Add(AddLock(NewLock("2 Side St", "Back", "111111")))
                                                                     added.Add(AddLock(NewLock("1 Main St", "All Locks", "333333")))
                                                                     added.Add(AddLock(NewLock("2 Side St", "Front", "222222")))
                                                                 End Sub)
        ' The first add is stored. The second repeats a name at the same site, the third repeats a
        ' master code, and the fourth uses the name All Locks. Those three are refused with one
        ' message each, and the fifth is stored.
        Assert.Equal({True, False, False, False, True}, added)
        Assert.Equal(3, shown.Count)
        Assert.Equal(2, Rows("select * from LockInf").Count)
        ' A newly added lock starts with its Code ID at 0.
        Assert.Equal("0", Rows("select [Guest ID], [Code ID] from LockInf")(0)("Code ID"))
    End Sub

    <Fact>
    Public Sub EditLockChecksOtherLocksOnlyAndCarriesTheCodesOverToTheNewNameAndMasterCode()
        AddLock(NewLock("1 Main St", "Front", "111111"))
        AddLock(NewLock("1 Main St", "Back", "222222"))
        AddCodeFor("Front", "1 Main St", "0000000001")
        Dim front As LockInf = NewLock("1 Main St", "Front", "111111")
        ' EditLock matches the lock by SN, so the stored row's SN is copied in.
        front.LockSN = Rows("select [SN] from LockInf where [Lock Name]='Front'")(0)("SN")
        Dim results As New List(Of Boolean)
        Answering(DialogResult.OK, Sub()
                                       ' The four edits run in this order. First the lock is
                                       ' unchanged, which must pass because a lock is not compared
                                       ' with itself. Then it is renamed to the other lock's name,
                                       ' which is refused. Then it gets a free name but the other
                                       ' lock's master code, which is refused. Last it gets a free
                                       ' name and a new master code, which is accepted.
                                       results.Add(EditLock(front))
                                       front.LockName = "Back"
                                       results.Add(EditLock(front))
                                       front.LockName = "Side"
                                       front.KeyCode = "222222"
                                       results.Add(EditLock(front))
                                       front.KeyCode = "333333"
                                       results.Add(EditLock(front))
                                   End Sub)
        Assert.Equal({True, False, False, True}, results)
        ' The code row made for the old name must follow the lock to its new name and master code.
        Assert.Equal({"Side", "333333"}, {Rows("select [Lock Name] from CodeInf")(0)("Lock Name"), Rows("select [Master Code] from CodeInf")(0)("Master Code")})
        Assert.Equal(1, Rows("select * from LockInf where [Lock Name]='Side'").Count)
    End Sub

    <Fact>
    Public Sub DelLockRemovesTheLockAndItsCodes()
        AddLock(NewLock("1 Main St", "Front", "111111"))
        AddLock(NewLock("1 Main St", "Back", "222222"))
        AddCodeFor("Front", "1 Main St", "0000000001")
        AddCodeFor("Back", "1 Main St", "0000000002")
        ' Deletion is asked for by lock name and master code only, with no site given.
        Assert.True(DelLock(New LockInf With {.LockName = "Front", .KeyCode = "111111"}))
        Assert.Equal(1, Rows("select * from LockInf").Count)
        ' The other lock's code row must remain.
        Assert.Equal("Back", Rows("select [Lock Name] from CodeInf")(0)("Lock Name"))
        Assert.Equal(1, Rows("select * from CodeInf").Count)
    End Sub

    <Fact>
    Public Sub DelCodeWithAllLocksMatchesBySNAlone()
        AddLock(NewLock("1 Main St", "Front", "111111"))
        AddCodeFor("Front", "1 Main St", "0000000001")
        AddCodeFor("Front", "1 Main St", "0000000002")
        Dim first As String = Rows("select [SN] from CodeInf where [Code]='0000000001'")(0)("SN").ToString
        Dim second As String = Rows("select [SN] from CodeInf where [Code]='0000000002'")(0)("SN").ToString
        ' A code asked for at a different site is not found. With the lock name All Locks, the SN
        ' alone decides.
        Assert.False(DelCode("Front", "9 Other St", first))
        Assert.True(DelCode("All Locks", "9 Other St", first))
        Assert.True(DelCode("Front", "1 Main St", second))
        Assert.Equal(0, Rows("select * from CodeInf").Count)
    End Sub

    <Fact>
    Public Sub DatesComeBackAsDatesInTimeOrder()
        Dim front As LockInf = NewLock("1 Main St", "Front", "111111")
        front.ServiceDate = #3/5/2024#
        AddLock(front)
        ' Text order and date order of these two dates disagree. So the descending sort on End
        ' Date shows whether the column holds real dates.
        AddCodeFor("Front", "1 Main St", "0000000001", #9/28/2026#)
        AddCodeFor("Front", "1 Main St", "0000000002", #10/2/2026#)
        Assert.Equal(#3/5/2024#, Rows("select [Battery Start Date] from LockInf")(0)("Battery Start Date"))
        Dim codes As DataRowCollection = Rows("select [Code], [End Date] from CodeInf order by [End Date] desc")
        Assert.Equal("0000000002", codes(0)("Code"))
        Assert.IsType(Of Date)(codes(0)("End Date"))
        ' SetBatteryTag must set the battery start date of the lock at that site to today.
        Assert.True(SetBatteryTag("Front", "1 Main St"))
        Assert.Equal(Today, CDate(Rows("select [Battery Start Date] from LockInf")(0)("Battery Start Date")).Date)
    End Sub

    <Fact>
    Public Sub CompactDBKeepsTheData()
        AddLock(NewLock("1 Main St", "Front", "111111"))
        AddCodeFor("Front", "1 Main St", "0000000001")
        ' Compacting must keep both tables' rows and leave no temporary file in the program
        ' folder.
        CompactDB()
        Assert.Equal(1, Rows("select * from LockInf").Count)
        Assert.Equal(1, Rows("select * from CodeInf").Count)
        Assert.False(IO.File.Exists(IO.Path.Combine(Application.StartupPath, "tmpDB8.mdb")))
    End Sub

    <Fact>
    Public Sub SetPAndGetPGiveBackThePasswordAndTheNewDatabaseHoldsAdminWithAnEmptyOne()
        ' SetP followed by GetP must give back the original password.
        Assert.Equal("abc", calbeRa.ModuleRC4.GetP(calbeRa.ModuleRC4.SetP("abc")))
        ' A new database must store the Admin login's password as whatever SetP makes of an empty
        ' password.
        Assert.Equal(calbeRa.ModuleRC4.SetP(""), Rows("select [UserPW] from LoginInf where [UserName]='Admin'")(0)("UserPW"))
    End Sub

    <Fact>
    Public Sub RestoreLastDatabaseBringsBackTheLastBackupOrSaysItIsMissing()
        Dim last As String = IO.Path.Combine(Application.StartupPath, "eRLDBLT.mdb")
        Dim backup As String = IO.Path.Combine(Application.StartupPath, "Backup.mdb")
        ' Both files are removed first, so the first restore finds no last database and says so.
        IO.File.Delete(last)
        IO.File.Delete(backup)
        LogIn()
        Dim shown As List(Of String) = Answering(DialogResult.Yes, Sub() MainForm().ToolStripMenuItem18.PerformClick())
        Assert.Equal({"Information: Did not find the last database!"}, shown)
        AddLock(NewLock("1 Main St", "Front", "111111"))
        ' The backup is taken with one lock stored, and the backup path is passed to Answering.
        shown = Answering(DialogResult.OK, Sub() MainForm().ToolStripMenuItem16.PerformClick(), backup)
        Assert.Equal("Information: Backup database successful!", shown.Last())
        Assert.True(DelLock(New LockInf With {.LockName = "Front", .KeyCode = "111111"}))
        ' After the lock is deleted, restoring must bring it back. The files are deleted before
        ' the assert so that a failure leaves neither of them behind.
        Answering(DialogResult.Yes, Sub() MainForm().ToolStripMenuItem18.PerformClick())
        IO.File.Delete(last)
        IO.File.Delete(backup)
        Assert.Equal(1, Rows("select * from LockInf").Count)
    End Sub

    ''' <summary>
    ''' A code row stored through the program's own AddCode, for a one-time code on the given date.
    ''' </summary>
    Private Sub AddCodeFor(ByVal lockName As String, ByVal address As String, ByVal code As String, Optional ByVal day As Date = Nothing)
        ' The key code is read back from the stored lock. Date's default value stands for no day
        ' given and falls back to today.
        calbeRa.ModuleMC.CodeN = New calbeRa.ModuleMC.CodeInf With {.LockName = lockName, .SiteLocation = address, .KeyCode = GetKeyCode(lockName, address), .UserName = "Ann", .Code = code, .CodeType = "4", .StartDate = If(day = Nothing, Today, day), .ValidTimeFrom = "0", .ValidTimeTo = "23", .DST = "0", .LockModel = "0", .TimeZone = "Asia/Tokyo"}
        Assert.True(AddCode())
    End Sub
End Class
