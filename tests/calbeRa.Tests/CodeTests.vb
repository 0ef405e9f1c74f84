Imports calbeRa
Imports calbeRa.ModuleMC

''' <summary>
''' Tests code making, both through ModuleMC.MakeCode and through the codes panel's four tabs.
''' SetCode fills the shared ModuleMC.CodeN record. MakeCode reads that record and writes the
''' generated code back into it, so each MakeCode call here follows a SetCode. Every test starts
''' from one lock in a fresh database. The panel tests log in, open a tab from the main menu, fill
''' it and press its buttons. They then read the results back from the CodeInf and LockInf tables,
''' or from the panel that comes up.
''' </summary>
<Collection("Program")>
Public Class CodeTests

    Public Sub New()
        FreshDatabase()
        ' This lock's name and site match those SetCode uses. Its six-digit key is what the stored
        ' code row must carry as master code.
        ModuleODB.AddLock(NewLock("1 Main St", "Front", "111111"))
    End Sub

    Private Shared Sub SetCode(ByVal codeType As String)
        ' The schedule is three units from the start date, hours 8 to 16, in a fixed time zone.
        ' Only the code type varies between the tests.
        CodeN = New CodeInf With {.UserName = "Ann", .LockName = "Front", .SiteLocation = "1 Main St", .StartDate = #7/5/2027#, .NumberOfDaysOrMonths = 3, .ValidTimeFrom = "8", .ValidTimeTo = "16", .CodeType = codeType, .CodeMarking = "25", .LockModel = "0", .TimeZone = "Asia/Tokyo"}
    End Sub

    <Fact>
    Public Sub MakeCodeStoresATenDigitCodeAndFlagsTheSameScheduleAgain()
        SetCode("2")
        Assert.True(MakeCode())
        ' MakeCode leaves the new code in CodeN as exactly ten digits.
        Assert.Matches("^\d{10}$", CodeN.Code)
        Dim row As DataRow = Rows("select * from CodeInf").Cast(Of DataRow).Single()
        Assert.Equal({CodeN.Code, "Personnel", "111111", "2"}, {row("Code"), row("Used For"), row("Master Code"), row("Code Type")})
        ' The end date is three days after the start date, following NumberOfDaysOrMonths = 3 for
        ' this code type.
        Assert.Equal(#7/8/2027#, row("End Date"))
        ' _bHaveSameCode is a shared flag that MakeCode sets when it finds a code with the same
        ' schedule. It is cleared before the second call so that it reflects only that call. It is
        ' cleared again afterwards so it does not carry into other tests.
        ModuleODB._bHaveSameCode = False
        SetCode("2")
        MakeCode()
        Assert.True(ModuleODB._bHaveSameCode)
        ModuleODB._bHaveSameCode = False
        ' The repeated schedule must not add a second row.
        Assert.Equal(1, Rows("select * from CodeInf").Count)
    End Sub

    <Fact>
    Public Sub GuestAndCodeIDsCountUpToNineteenAndBackToZero()
        ' Each round makes one code of type 1 and one of type 4. Both counters on the lock must
        ' then match. After round 19 they read 19, and round 20 brings them back to 0, so they
        ' count modulo 20.
        For i As Integer = 1 To 20
            SetCode("1")
            MakeCode()
            SetCode("4")
            MakeCode()
            Dim ids As DataRow = Rows("select [Guest ID], [Code ID] from LockInf")(0)
            Dim expected As String = CStr(If(i = 20, 0, i))
            Assert.Equal({expected, expected}, {ids("Guest ID"), ids("Code ID")})
        Next
    End Sub

    ''' <summary>
    ''' Opens the codes panel on a tab through its menu item, fills holder, site and lock, and makes
    ''' the code with the tab's generate button.
    ''' </summary>
    Private Shared Function MakeFromTab(ByVal menu As ToolStripMenuItem, ByVal holder As String) As CDCodesPanel
        menu.PerformClick()
        Dim codes As CDCodesPanel = MainForm()._CurrentControl
        ' One table, indexed by the selected tab, supplies that tab's holder text box, lock combo
        ' box and generate button. This lets one helper drive all four tabs.
        Dim fields = {({codes.TextBox1, codes.ComboBox2, codes.Button1}), ({codes.TextBox2, codes.ComboBox4, codes.Button3}), ({codes.TextBox3, codes.ComboBox6, codes.Button5}), ({codes.TextBox4, codes.ComboBox8, codes.Button7})}(codes.TabControl1.SelectedIndex)
        fields(0).Text = holder
        ' Only the first tab is given an end date, two days ahead.
        If codes.TabControl1.SelectedIndex = 0 Then codes.DateTimePicker2.Value = Now.AddDays(2)
        ' A lock is chosen only when the combo box lists one. Otherwise the button is pressed with
        ' no lock selected.
        If CType(fields(1), ComboBox).Items.Count > 0 Then CType(fields(1), ComboBox).SelectedIndex = 0
        CType(fields(2), Button).PerformClick()
        Return codes
    End Function

    <Fact>
    Public Sub TheGuestTabKeepsTheFocusWhereTheUserPutsItAndItsRangedEndWithin31Days()
        LogIn()
        OnUI(Sub()
                 MainForm().ToolStripMenuItem11.PerformClick()
                 Dim codes As CDCodesPanel = MainForm()._CurrentControl
                 codes.DateTimePicker1.Focus()
                 ' Refresh forces a repaint, and the focus must survive it.
                 codes.Refresh()
                 Assert.True(codes.DateTimePicker1.Focused)
                 codes.RadioButton2.Checked = True
                 ' The test switches to the second radio button, sets a start ten days back and
                 ' switches back. The end picker's range must then run from that start to 31 days
                 ' after it, which here is ten days ago to 21 days ahead.
                 codes.DateTimePicker1.Value = Today.AddDays(-10)
                 codes.RadioButton1.Checked = True
                 Assert.Equal({Today.AddDays(-10), Today.AddDays(21)}, {codes.DateTimePicker2.MinDate.Date, codes.DateTimePicker2.MaxDate.Date})
             End Sub)
    End Sub

    <Fact>
    Public Sub EachTabRefusesAnEmptyHolderName()
        LogIn()
        Dim shown As List(Of String) = Answering(DialogResult.OK, Sub()
                                                                     For Each menu As ToolStripMenuItem In {MainForm().ToolStripMenuItem11, MainForm().ToolStripMenuItem12, MainForm().ToolStripMenuItem13, MainForm().ToolStripMenuItem22}
                                                                         ' A single space counts as empty. Each tab must
                                                                         ' refuse it with the same message and store nothing.
                                                                         MakeFromTab(menu, " ")
                                                                     Next
                                                                 End Sub)
        Assert.Equal(Enumerable.Repeat("Information: Please fill in all required information.", 4), shown)
        Assert.Equal(0, Rows("select * from CodeInf").Count)
    End Sub

    <Fact>
    Public Sub EachTabMakesItsCodeAndShowsTheLetterWhichMailsAndGoesBack()
        ' A lock name and a site that hold an apostrophe check that making and storing codes still
        ' works when names contain a quote character.
        ModuleODB.AddLock(NewLock("2 Pool Rd", "North's Pool", "222222", "1"))
        ModuleODB.AddLock(NewLock("North's Estate", "All Rooms", "333333", "2", 999999))
        LogIn()
        Dim mail As New IO.StringWriter
        Dim output As IO.TextWriter = Console.Out
        Answering(DialogResult.Yes, Sub()
                                        For Each menu As ToolStripMenuItem In {MainForm().ToolStripMenuItem11, MainForm().ToolStripMenuItem12, MainForm().ToolStripMenuItem13, MainForm().ToolStripMenuItem22}
                                            Dim codes As CDCodesPanel = MakeFromTab(menu, "Ann")
                                            Dim letter As CDShowCodePanel = MainForm()._CurrentControl
                                            Assert.Equal(CodeN.Code, letter.Label4.Text)
                                            Console.SetOut(mail)
                                            letter.Button1.PerformClick()
                                            Console.SetOut(output)
                                            ' Button3 must return to the same codes panel
                                            ' instance, not a new one.
                                            letter.Button3.PerformClick()
                                            Assert.Same(codes, MainForm()._CurrentControl)
                                        Next
                                        Dim guest As CDCodesPanel = MainForm()._CurrentControl
                                        guest.TabControl1.SelectedIndex = 0
                                        guest.ComboBox2.SelectedIndex = 0
                                        ' Back on the guest tab with the first lock chosen,
                                        ' Button9 must list the guest code made earlier under the
                                        ' holder's name.
                                        guest.Button9.PerformClick()
                                        Assert.Equal("Ann", guest.DataGridView1.Rows(0).Cells("Guest").Value)
                                    End Sub)
        ' There is one code per tab, in the order the tabs were used. Each is stored with its
        ' tab's own code type, and all four carry the same time zone.
        Assert.Equal({"0", "2", "5", "8"}, Rows("select [Code Type] from CodeInf order by [SN]").Cast(Of DataRow).Select(Function(r) r("Code Type")))
        Assert.Equal({"Asia/Tokyo", "Asia/Tokyo", "Asia/Tokyo", "Asia/Tokyo"}, Rows("select [Time Zone] from CodeInf").Cast(Of DataRow).Select(Function(r) r("Time Zone")))
        ' CodeN holds only the latest code, so the mail is checked against the code made on the
        ' last tab.
        Assert.Contains("Dear Ann,", mail.ToString)
        Assert.Contains(CodeN.Code, mail.ToString)
    End Sub
End Class
