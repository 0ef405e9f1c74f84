Imports calbeRa

''' <summary>
''' Tests the battery reminder. Each case builds a fresh database with locks whose battery start
''' dates lie a set number of months back. It then runs ModuleForm.CheckBattery or a login on the UI
''' thread. It looks for a visible FormClueBatteries to see whether a reminder came up and which
''' locks it lists. The constructor and the Reminds helper both reset the database, so every check
''' starts from known rows. A reminder that was shown is closed before the next check looks for one.
''' </summary>
<Collection("Program")>
Public Class BatteryTests

    Public Sub New()
        FreshDatabase()
    End Sub

    Private Shared Function Reminder() As calbeRa.FormClueBatteries
        ' Picks the first visible reminder among the open forms. Nothing means CheckBattery showed
        ' no reminder.
        Return Application.OpenForms.OfType(Of calbeRa.FormClueBatteries)().FirstOrDefault(Function(f) f.Visible)
    End Function

    ''' <summary>
    ''' Whether CheckBattery reminds of a lock alone in the database whose battery is the given
    ''' number of months old.
    ''' </summary>
    Private Shared Function Reminds(ByVal months As Integer, ByVal model As String, ByVal groupID As Integer) As Boolean
        ' Reminds runs several times within one test, so it resets the database again. A lock left
        ' over from an earlier call would otherwise make the reminder show whatever age this call
        ' sets.
        FreshDatabase()
        Dim lock As ModuleODB.LockInf = NewLock("1 Main St", "Front", "111111", "0", groupID)
        ' The age is set by moving the battery date back whole months from today. For example, 25
        ' gives a date a month past two years.
        lock.ServiceDate = Today.AddMonths(-months)
        lock.LockModel = model
        ModuleODB.AddLock(lock)
        Dim shown As Boolean
        OnUI(Sub()
                 ModuleForm.CheckBattery()
                 shown = Reminder() IsNot Nothing
                 ' Closing the form here keeps the next call from finding this reminder.
                 If shown Then Reminder().Close()
             End Sub)
        Return shown
    End Function

    <Fact>
    Public Sub BatteriesAreDueAfter24MonthsOr12ForModel2AndGroupsAreSkipped()
        ' The worked cases are these. The default model at 23 and 25 months falls either side of
        ' 24. Model 2 at 11 and 13 months falls either side of 12. The last lock is 30 months old
        ' but is expected not to remind because of its group number.
        Assert.Equal({False, True, False, True, False}, {Reminds(23, "0", 888888), Reminds(25, "0", 888888), Reminds(11, "2", 888888), Reminds(13, "2", 888888), Reminds(30, "0", 999999)})
    End Sub

    <Fact>
    Public Sub LocksWithoutABatteryDateArePassedOverAndEmptyContactsShowBlank()
        For Each lock As ModuleODB.LockInf In {NewLock("3 Hill Rd", "Gate", "333333"), NewLock("1 Main St", "Front", "111111"), NewLock("2 Side St", "Back", "222222")}
            lock.ServiceDate = Today.AddMonths(-25)
            ModuleODB.AddLock(lock)
        Next
        ' First every contact is cleared. Then the battery date of the lowest SN, the first lock
        ' added, is cleared. That lock drops out of the list and the other two show blank contacts
        ' in the order they were added.
        ModuleODB.DBOperate("UPDATE LockInf SET [Contact]=NULL")
        ModuleODB.DBOperate("UPDATE LockInf SET [Battery Start Date]=NULL WHERE [SN]=(SELECT MIN([SN]) FROM LockInf)")
        Dim listed As IEnumerable(Of String) = Nothing
        Answering(DialogResult.OK, Sub()
                                       ModuleForm.CheckBattery()
                                       listed = Reminder().DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Lock Name").Value & "/" & r.Cells("Contact").Value)).ToList()
                                       Reminder().Close()
                                   End Sub)
        Assert.Equal({"Front/", "Back/"}, listed)
    End Sub

    <Fact>
    Public Sub TheReminderAfterLoginMarksTheSelectedLocksReplaced()
        Dim lock As ModuleODB.LockInf = NewLock("1 Main St", "Front", "111111")
        lock.ServiceDate = Today.AddMonths(-25)
        ModuleODB.AddLock(lock)
        LogIn()
        OnUI(Sub()
                 Dim form As calbeRa.FormClueBatteries = Reminder()
                 form.DataGridView1.Rows(0).Selected = True
                 form.CheckBox1.Checked = True
                 form.Button1.PerformClick()
                 Assert.Null(Reminder())
             End Sub)
        ' Selecting the row, ticking the check box and pressing the button must close the form. It
        ' must also write today as the lock's new battery start date.
        Assert.Equal(Today, CDate(Rows("select [Battery Start Date] from LockInf")(0)("Battery Start Date")).Date)
        ' A second login must find the battery fresh and show no reminder.
        LogIn()
        OnUI(Sub() Assert.Null(Reminder()))
    End Sub
End Class
