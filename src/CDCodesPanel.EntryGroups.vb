' Builds access codes from four groups of entry controls. Each group collects a user, a lock and
' its site, a date range and an hour window, writes them into the shared CodeN object and calls
' MakeCode. In each group the radio buttons choose the code type and set the allowed range of the
' end-date picker. A check box, or the Valid Date choice, replaces the hour pickers with the full
' 0 to 23 window. Buttons 1, 3, 5 and 7 validate the input, look up the lock's model and time zone
' in LockInf, run MakeCode, and then either warn on a duplicate schedule or hand over to ShowPWP,
' while Buttons 2, 4, 6 and 8 restore defaults. Every event handler wraps its body in a Try with
' an empty Catch, so a step that throws ends the rest of that handler without a message.
Imports System.Data.OleDb

Partial Public Class CDCodesPanel
    Inherits System.Windows.Forms.UserControl
    Implements ModuleForm.IPanelNavigating

    ''' <summary>
    ''' WithEvents is what lets the Handles clauses below attach to these controls.
    ''' </summary>
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' End date of the Button1 group. RadioButton1 limits it to 0 to 31 days after DateTimePicker1,
    ''' and RadioButton2 limits it to 31 to 731 days after.
    ''' </summary>
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker4 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker7 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker6 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker10 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker9 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker8 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker5 As System.Windows.Forms.DateTimePicker
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' When checked, the Button3 group ignores DateTimePicker6 and DateTimePicker7 and sends hours
    ''' 0 to 23. CheckBox2 does the same for the Button5 group.
    ''' </summary>
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Start date of the Button1 group. Its date part becomes CodeN.StartDate and is the base of
    ''' DateTimePicker2's range.
    ''' </summary>
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    ''' <summary>
    ''' End date of the Button3 group. The day or month count sent to MakeCode is measured from
    ''' DateTimePicker5 to this value.
    ''' </summary>
    Friend WithEvents DateTimePicker11 As System.Windows.Forms.DateTimePicker
    ''' <summary>
    ''' End date of the Button5 group, measured from DateTimePicker8 in the same way.
    ''' </summary>
    Friend WithEvents DateTimePicker12 As System.Windows.Forms.DateTimePicker

    ''' <summary>
    ''' Selects code type 0: a stay of up to 31 days with an hour window, so the hour pickers and
    ''' their labels are shown and the end date is held within DateTimePicker1 plus 0 to 31 days.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        Try
            ' CheckedChanged also fires on the button that loses the check, so only the newly
            ' checked button's handler does any work; the other radio handlers below follow the
            ' same rule.
            If RadioButton1.Checked Then
                DateTimePicker3.Visible = True
                DateTimePicker4.Visible = True
                Label34.Visible = True
                Label35.Visible = True
                ' DateTimePicker moves its Value into a new Min/Max range, so an end date picked
                ' earlier is pulled to the nearest bound. MinDate drops first, as in RadioButton3.
                DateTimePicker2.MinDate = DateTimePicker.MinimumDateTime
                ' DayOfYear in DateAdd adds plain days. For a start of 1 Mar the end date may run
                ' from 1 Mar to 1 Apr.
                DateTimePicker2.MaxDate = DateAdd(DateInterval.DayOfYear, 31, DateTimePicker1.Value)
                DateTimePicker2.MinDate = DateTimePicker1.Value
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Selects code type 1: a stay of 31 to 731 days with no hour window, so the hour pickers are
    ''' hidden and Button1 sends 0 to 23. For a start of 1 Mar the end date may run from 1 Apr to
    ''' 731 days after 1 Mar.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        Try
            If RadioButton2.Checked Then
                DateTimePicker3.Visible = False
                DateTimePicker4.Visible = False
                Label34.Visible = False
                Label35.Visible = False
                ' Setting a MinDate above the current MaxDate throws, so the maximum is raised
                ' first and the minimum is raised after it.
                DateTimePicker2.MaxDate = DateAdd(DateInterval.DayOfYear, 731, DateTimePicker1.Value)
                DateTimePicker2.MinDate = DateAdd(DateInterval.DayOfYear, 31, DateTimePicker1.Value)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Selects code type 2 for the Button3 group: an end date within 31 days of DateTimePicker5,
    ''' counted in days, with an optional hour window.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        Try
            If RadioButton3.Checked Then
                Label14.Text = "Start Date"
                ' Setting a MaxDate below the current MinDate throws ArgumentOutOfRangeException.
                ' The empty Catch would swallow that and skip every visibility line below, so the
                ' minimum is dropped to the lowest value first.
                DateTimePicker11.MinDate = DateTimePicker.MinimumDateTime
                DateTimePicker11.MaxDate = DateAdd(DateInterval.DayOfYear, 31, DateTimePicker5.Value)
                DateTimePicker11.MinDate = DateTimePicker5.Value
                ' Resets the end date to the start date, so the day count is 0 until the user
                ' moves it.
                DateTimePicker11.Value = DateTimePicker5.Value
                Label15.Visible = True
                Label16.Visible = True
                Label7.Visible = True
                Label8.Visible = True
                DateTimePicker11.Visible = True
                DateTimePicker6.Visible = True
                DateTimePicker7.Visible = True
                CheckBox1.Visible = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Selects code type 3: the end date lies 1 to 24 months after DateTimePicker5, and Button3
    ''' counts it in months. For a start of 15 Jan the end may run from 15 Feb to 15 Jan two years
    ''' later. With no Value line here, an earlier end date is pulled up to the new minimum.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        Try
            If RadioButton4.Checked Then
                Label14.Text = "Start Date"
                DateTimePicker11.MinDate = DateTimePicker.MinimumDateTime
                DateTimePicker11.MaxDate = DateAdd(DateInterval.Month, 24, DateTimePicker5.Value)
                DateTimePicker11.MinDate = DateAdd(DateInterval.Month, 1, DateTimePicker5.Value)
                Label15.Visible = True
                Label16.Visible = True
                Label7.Visible = True
                Label8.Visible = True
                DateTimePicker11.Visible = True
                DateTimePicker6.Visible = True
                DateTimePicker7.Visible = True
                CheckBox1.Visible = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Selects code type 4, a single valid date. The end date, hour pickers and all-day box are
    ''' hidden, and Button3 sends hours 0 to 23 with CodeMarking 25. Label14 is renamed because
    ''' DateTimePicker5 is then the only date shown.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        Try
            If RadioButton5.Checked Then
                Label14.Text = "Valid Date"
                Label15.Visible = False
                Label16.Visible = False
                Label7.Visible = False
                Label8.Visible = False
                DateTimePicker11.Visible = False
                DateTimePicker6.Visible = False
                DateTimePicker7.Visible = False
                CheckBox1.Visible = False
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Greys out the hour window instead of hiding it, so the picked hours come back when the box
    ''' is cleared. Button3 reads the box itself, not the pickers' Enabled state.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        Try
            Label7.Enabled = Not CheckBox1.Checked
            Label8.Enabled = Not CheckBox1.Checked
            DateTimePicker6.Enabled = Not CheckBox1.Checked
            DateTimePicker7.Enabled = Not CheckBox1.Checked
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Mirrors RadioButton3 for the Button5 group (code type 5), with DateTimePicker8 as the start
    ''' and DateTimePicker12 as the end. The MinDate drop before MaxDate is needed here for the same
    ''' reason.
    ''' </summary>
    Private Sub RadioButton6_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        Try
            If RadioButton6.Checked Then
                Label20.Text = "Start Date"
                DateTimePicker12.MinDate = DateTimePicker.MinimumDateTime
                DateTimePicker12.MaxDate = DateAdd(DateInterval.DayOfYear, 31, DateTimePicker8.Value)
                DateTimePicker12.MinDate = DateTimePicker8.Value
                DateTimePicker12.Value = DateTimePicker8.Value
                Label21.Visible = True
                Label22.Visible = True
                Label23.Visible = True
                Label24.Visible = True
                DateTimePicker12.Visible = True
                DateTimePicker9.Visible = True
                DateTimePicker10.Visible = True
                CheckBox2.Visible = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Mirrors RadioButton4 for the Button5 group (code type 6): the end date lies 1 to 24 months
    ''' after DateTimePicker8.
    ''' </summary>
    Private Sub RadioButton7_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged
        Try
            If RadioButton7.Checked Then
                Label20.Text = "Start Date"
                DateTimePicker12.MinDate = DateTimePicker.MinimumDateTime
                DateTimePicker12.MaxDate = DateAdd(DateInterval.Month, 24, DateTimePicker8.Value)
                DateTimePicker12.MinDate = DateAdd(DateInterval.Month, 1, DateTimePicker8.Value)
                Label21.Visible = True
                Label22.Visible = True
                Label23.Visible = True
                Label24.Visible = True
                DateTimePicker12.Visible = True
                DateTimePicker9.Visible = True
                DateTimePicker10.Visible = True
                CheckBox2.Visible = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Mirrors RadioButton5 for the Button5 group (code type 7). It hides the end date and hour
    ''' controls, and Button5 then sends the full day.
    ''' </summary>
    Private Sub RadioButton8_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton8.CheckedChanged
        Try
            If RadioButton8.Checked Then
                Label20.Text = "Valid Date"
                Label21.Visible = False
                Label22.Visible = False
                Label23.Visible = False
                Label24.Visible = False
                DateTimePicker12.Visible = False
                DateTimePicker9.Visible = False
                DateTimePicker10.Visible = False
                CheckBox2.Visible = False
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same as CheckBox1, for DateTimePicker9 and DateTimePicker10 of the Button5 group.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        Try
            Label23.Enabled = Not CheckBox2.Checked
            Label24.Enabled = Not CheckBox2.Checked
            DateTimePicker9.Enabled = Not CheckBox2.Checked
            DateTimePicker10.Enabled = Not CheckBox2.Checked
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Mirrors RadioButton3 for the Button7 group (code type 8). Here DateTimePicker14 is the start
    ''' and DateTimePicker13 the end, the reverse of the numbering in the other groups.
    ''' </summary>
    Private Sub RadioButton11_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton11.CheckedChanged
        Try
            If RadioButton11.Checked Then
                Label29.Text = "Start Date"
                DateTimePicker13.MinDate = DateTimePicker.MinimumDateTime
                DateTimePicker13.MaxDate = DateAdd(DateInterval.DayOfYear, 31, DateTimePicker14.Value)
                DateTimePicker13.MinDate = DateTimePicker14.Value
                DateTimePicker13.Value = DateTimePicker14.Value
                Label28.Visible = True
                Label27.Visible = True
                Label26.Visible = True
                Label25.Visible = True
                DateTimePicker13.Visible = True
                DateTimePicker16.Visible = True
                DateTimePicker15.Visible = True
                CheckBox3.Visible = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Mirrors RadioButton4 for the Button7 group (code type 9), with 1 to 24 months after
    ''' DateTimePicker14.
    ''' </summary>
    Private Sub RadioButton10_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton10.CheckedChanged
        Try
            If RadioButton10.Checked Then
                Label29.Text = "Start Date"
                DateTimePicker13.MinDate = DateTimePicker.MinimumDateTime
                DateTimePicker13.MaxDate = DateAdd(DateInterval.Month, 24, DateTimePicker14.Value)
                DateTimePicker13.MinDate = DateAdd(DateInterval.Month, 1, DateTimePicker14.Value)
                Label28.Visible = True
                Label27.Visible = True
                Label26.Visible = True
                Label25.Visible = True
                DateTimePicker13.Visible = True
                DateTimePicker16.Visible = True
                DateTimePicker15.Visible = True
                CheckBox3.Visible = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Mirrors RadioButton5 for the Button7 group (code type 10).
    ''' </summary>
    Private Sub RadioButton9_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton9.CheckedChanged
        Try
            If RadioButton9.Checked Then
                Label29.Text = "Valid Date"
                Label28.Visible = False
                Label27.Visible = False
                Label26.Visible = False
                Label25.Visible = False
                DateTimePicker13.Visible = False
                DateTimePicker16.Visible = False
                DateTimePicker15.Visible = False
                CheckBox3.Visible = False
            End If
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Same as CheckBox1. DateTimePicker16 holds the start hour and DateTimePicker15 the end hour.
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        Try
            Label26.Enabled = Not CheckBox3.Checked
            Label25.Enabled = Not CheckBox3.Checked
            DateTimePicker16.Enabled = Not CheckBox3.Checked
            DateTimePicker15.Enabled = Not CheckBox3.Checked
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Passes the chosen site, together with the lock-name combo of the same group, to
    ''' AddLockNameCom; the last argument is 1, 3, 5 or 7 by group. With no item selected,
    ''' SelectedItem is Nothing, so ToString throws, the call never runs and ComboBox1 is left as it
    ''' was.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        Try
            AddLockNameCom(ComboBox2.SelectedItem.ToString, ComboBox1, 1)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same for the Button3 group, with ComboBox3 and 3.
    ''' </summary>
    Private Sub ComboBox4_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox4.SelectedIndexChanged
        Try
            AddLockNameCom(ComboBox4.SelectedItem.ToString, ComboBox3, 3)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same for the Button5 group, with ComboBox5 and 5.
    ''' </summary>
    Private Sub ComboBox6_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox6.SelectedIndexChanged
        Try
            AddLockNameCom(ComboBox6.SelectedItem.ToString, ComboBox5, 5)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same for the Button7 group, with ComboBox7 and 7.
    ''' </summary>
    Private Sub ComboBox8_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox8.SelectedIndexChanged
        Try
            AddLockNameCom(ComboBox8.SelectedItem.ToString, ComboBox7, 7)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds a type 0 or type 1 code. The checks run in order: required fields, then day order,
    ''' then hour order for a same-day type 0 code; only after all three does it fill CodeN, look up
    ''' the lock and run MakeCode.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' Or evaluates all three sides, and any blank or space-only field stops the build
            ' here.
            If Trim(TextBox1.Text) = "" Or Trim(ComboBox1.Text) = "" Or Trim(ComboBox2.Text) = "" Then
                MessageBox.Show("Please fill in all required information.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                ' Compares whole days, so the time parts of the pickers do not matter. For
                ' example, 15 Mar to 14 Mar gives -1 and is refused.
                If DateDiff(DateInterval.DayOfYear, DateTimePicker1.Value.Date, DateTimePicker2.Value.Date) < 0 Then
                    MessageBox.Show("The end date is earlier than start date, please try again.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                ' Applies only to type 0 on a single day. DateDiff by hour counts hour boundaries,
                ' so 14:00 to 09:00 gives -5 and is refused, while the defaults of 12:00 to 12:59
                ' give 0 and pass.
                If RadioButton1.Checked And DateDiff(DateInterval.DayOfYear, DateTimePicker1.Value.Date, DateTimePicker2.Value.Date) = 0 _
                    And DateDiff(DateInterval.Hour, DateTimePicker3.Value, DateTimePicker4.Value) < 0 Then
                    MessageBox.Show("The end date is earlier than start date, please try again.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    DateTimePicker4.Focus()
                    Exit Sub
                End If
                CodeN.UserName = TextBox1.Text
                CodeN.LockName = ComboBox1.Text
                CodeN.SiteLocation = ComboBox2.Text
                CodeN.StartDate = DateTimePicker1.Value.Date
                ' In days. 1 Mar to 15 Mar gives 14, and a same-day code gives 0.
                CodeN.NumberOfDaysOrMonths = DateDiff(DateInterval.DayOfYear, DateTimePicker1.Value.Date, DateTimePicker2.Value.Date)
                ' IIf returns Object, hence the ToString.
                CodeN.CodeType = IIf(RadioButton1.Checked, "0", "1").ToString
                ' Single quotes in the names are doubled so they stay inside the SQL string
                ' literals; lock name and site must both match exactly.
                Dim sSQL As String = "SELECT * FROM LockInf WHERE [Lock Name]='" & Replace(CodeN.LockName, "'", "''") & "' AND [Site Address]='" & Replace(CodeN.SiteLocation, "'", "''") & "'"
                Dim tmpDT As New DataTable
                CreateDataTable(sSQL, "LockInf", tmpDT)
                ' Only the first matching row is used. With no match, "-1" is sent for both model
                ' and time zone.
                If tmpDT.Rows.Count > 0 Then
                    CodeN.LockModel = tmpDT.Rows(0).Item("Lock Model")
                    CodeN.TimeZone = tmpDT.Rows(0).Item("Time Zone")
                Else
                    CodeN.LockModel = "-1"
                    CodeN.TimeZone = "-1"
                End If
                tmpDT.Dispose()
                ' Only the hour of each picker is kept, so 12:59 is sent as 12. Type 1 has no hour
                ' window and gets the full 0 to 23.
                If RadioButton1.Checked Then
                    CodeN.ValidTimeFrom = DateTimePicker3.Value.Hour.ToString
                    CodeN.ValidTimeTo = DateTimePicker4.Value.Hour.ToString
                Else
                    CodeN.ValidTimeFrom = "0"
                    CodeN.ValidTimeTo = "23"
                End If
                ' MakeCode works from CodeN as filled above. When it returns True, _bHaveSameCode
                ' chooses between the warning and showing the code, and the flag is cleared so it
                ' is not left set from this attempt.
                If MakeCode() Then
                    If _bHaveSameCode Then
                        MessageBox.Show("Same access time schedule as other user. Please set different access time schedule and try again.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        DateTimePicker4.Focus()
                        _bHaveSameCode = False
                    Else
                        ShowPWP()
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Restores the Button1 group's defaults. If RadioButton1 was not already checked, checking it
    ''' runs its handler, which shows the hour pickers and resets the end-date range before the
    ''' dates are assigned.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            TextBox1.Clear()
            RadioButton1.Checked = True
            DateTimePicker1.Value = Now
            DateTimePicker2.Value = Now
            ' Today's date with a fixed time: 12:00 to 12:59, which Button1 sends as hours 12 to
            ' 12.
            DateTimePicker3.Value = CDate("#" & Now.Date.ToShortDateString & " 12:00#")
            DateTimePicker4.Value = CDate("#" & Now.Date.ToShortDateString & " 12:59#")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds a code of type 2, 3 or 4 from the Button3 group. Unlike Button1 it runs no date-order
    ''' check; the end picker's range comes from the radio handlers.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            If Trim(TextBox2.Text) = "" Or Trim(ComboBox3.Text) = "" Or Trim(ComboBox4.Text) = "" Then
                MessageBox.Show("Please fill in all required information.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                CodeN.UserName = TextBox2.Text
                CodeN.LockName = ComboBox3.Text
                CodeN.SiteLocation = ComboBox4.Text
                CodeN.StartDate = DateTimePicker5.Value.Date
                Dim sSQL As String = "SELECT * FROM LockInf WHERE [Lock Name]='" & Replace(CodeN.LockName, "'", "''") & "' AND [Site Address]='" & Replace(CodeN.SiteLocation, "'", "''") & "'"
                Dim tmpDT As New DataTable
                CreateDataTable(sSQL, "LockInf", tmpDT)
                If tmpDT.Rows.Count > 0 Then
                    CodeN.LockModel = tmpDT.Rows(0).Item("Lock Model")
                    CodeN.TimeZone = tmpDT.Rows(0).Item("Time Zone")
                Else
                    CodeN.LockModel = "-1"
                    CodeN.TimeZone = "-1"
                End If
                ' Counts days for type 2 and months otherwise. DateDiff by month counts month
                ' boundaries crossed, so 15 Jan to 14 Mar gives 2 and 15 Jan to 15 Feb gives 1.
                If RadioButton3.Checked Then
                    CodeN.NumberOfDaysOrMonths = DateDiff(DateInterval.DayOfYear, DateTimePicker5.Value.Date, DateTimePicker11.Value.Date)
                Else
                    CodeN.NumberOfDaysOrMonths = DateDiff(DateInterval.Month, DateTimePicker5.Value.Date, DateTimePicker11.Value.Date)
                End If
                ' Type 4 has no end date and no hour window, so the full day is sent along with
                ' CodeMarking 25.
                If RadioButton5.Checked Then
                    CodeN.CodeType = "4"
                    CodeN.CodeMarking = "25"
                    CodeN.ValidTimeFrom = "0"
                    CodeN.ValidTimeTo = "23"
                Else
                    ' When CheckBox1 is checked the full 0 to 23 range is sent. Otherwise the
                    ' pickers' hours are sent, so 08:00 and 16:59 give 8 and 16.
                    CodeN.ValidTimeFrom = IIf(CheckBox1.Checked, "0", DateTimePicker6.Value.Hour.ToString).ToString
                    CodeN.ValidTimeTo = IIf(CheckBox1.Checked, "23", DateTimePicker7.Value.Hour.ToString).ToString
                    CodeN.CodeType = IIf(RadioButton3.Checked, "2", "3").ToString
                End If
                If MakeCode() Then
                    If _bHaveSameCode Then
                        MessageBox.Show("Same access time schedule as other user. Please set different access time schedule and try again.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        DateTimePicker7.Focus()
                        _bHaveSameCode = False
                    Else
                        ShowPWP()
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Restores the Button3 group to type 2, with today as start and end, and 08:00 to 16:59 (hours
    ''' 8 to 16). Clearing CheckBox1 runs its handler, which re-enables the hour pickers if the box
    ''' had been checked.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            TextBox2.Clear()
            RadioButton3.Checked = True
            DateTimePicker5.Value = Now
            DateTimePicker11.Value = Now
            DateTimePicker6.Value = CDate("#" & Now.Date.ToShortDateString & " 08:00#")
            DateTimePicker7.Value = CDate("#" & Now.Date.ToShortDateString & " 16:59#")
            CheckBox1.Checked = False
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sets CodeN's LockModel and TimeZone from the first LockInf row with its lock name and site,
    ''' or "-1" for both when there is none, as Button3 does.
    ''' </summary>
    Private Sub ReadLockModelAndTimeZone()
        ' The defaults are set first, so when no row is read, or the query throws, both stay "-1".
        CodeN.LockModel = "-1"
        CodeN.TimeZone = "-1"
        ' The Jet 4.0 OLE DB provider opens eRLDB.mdb from the application's start folder. An
        ' error while opening it propagates to the calling button's Try, which ends that build.
        Dim iConnstr As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\eRLDB.mdb;"
        iConnstr = iConnstr + "Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
        ' The Using blocks close the reader, command and connection even when a read throws.
        Using Conn As New OleDbConnection(iConnstr)
            Conn.Open()
            ' The values go in as parameters, so quotes in the names need no doubling here, unlike
            ' in Button1's and Button3's queries.
            Using Cmd As New OleDbCommand("SELECT [Lock Model], [Time Zone] FROM LockInf WHERE [Lock Name]=? AND [Site Address]=?", Conn)
                ' OleDb binds each ? by its place; the names only tell the two apart.
                Cmd.Parameters.AddWithValue("LockName", CodeN.LockName)
                Cmd.Parameters.AddWithValue("SiteLocation", CodeN.SiteLocation)
                Using Reader = Cmd.ExecuteReader()
                    ' Only the first row read is used.
                    If Reader.Read() Then
                        CodeN.LockModel = Reader("Lock Model")
                        CodeN.TimeZone = Reader("Time Zone")
                    End If
                End Using
            End Using
        End Using
    End Sub

    Private Sub Button5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.Click
        Try
            ' Same as Button3, with the facility tab's controls and types 5, 6 and 7.
            If Trim(TextBox3.Text) = "" Or Trim(ComboBox5.Text) = "" Or Trim(ComboBox6.Text) = "" Then
                MessageBox.Show("Please fill in all required information.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                CodeN.UserName = TextBox3.Text
                CodeN.LockName = ComboBox5.Text
                CodeN.SiteLocation = ComboBox6.Text
                CodeN.StartDate = DateTimePicker8.Value.Date
                ' The lookup reads CodeN.LockName and CodeN.SiteLocation, so this call must come
                ' after the two lines that set them.
                ReadLockModelAndTimeZone()
                ' Counts days for type 5 and months for types 6 and 7. For example, 15 Jan to 14
                ' Mar counts as 2 months.
                If RadioButton6.Checked Then
                    CodeN.NumberOfDaysOrMonths = DateDiff(DateInterval.DayOfYear, DateTimePicker8.Value.Date, DateTimePicker12.Value.Date)
                Else
                    CodeN.NumberOfDaysOrMonths = DateDiff(DateInterval.Month, DateTimePicker8.Value.Date, DateTimePicker12.Value.Date)
                End If
                ' Type 7 is the single valid date: it sends the full day and CodeMarking 25, as
                ' type 4 does in Button3.
                If RadioButton8.Checked Then
                    CodeN.CodeType = "7"
                    CodeN.CodeMarking = "25"
                    CodeN.ValidTimeFrom = "0"
                    CodeN.ValidTimeTo = "23"
                Else
                    ' When CheckBox2 is checked, the picked hours are replaced with 0 to 23.
                    CodeN.ValidTimeFrom = IIf(CheckBox2.Checked, "0", DateTimePicker9.Value.Hour.ToString).ToString
                    CodeN.ValidTimeTo = IIf(CheckBox2.Checked, "23", DateTimePicker10.Value.Hour.ToString).ToString
                    CodeN.CodeType = IIf(RadioButton6.Checked, "5", "6").ToString
                End If
                If MakeCode() Then
                    If _bHaveSameCode Then
                        MessageBox.Show("Same access time schedule as other user. Please set different access time schedule and try again.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        DateTimePicker10.Focus()
                        _bHaveSameCode = False
                    Else
                        ShowPWP()
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Restores the Button5 group to type 5, with today for both dates, 08:00 to 16:59, and the
    ''' hour pickers re-enabled.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button6.Click
        Try
            TextBox3.Clear()
            RadioButton6.Checked = True
            DateTimePicker8.Value = Now
            DateTimePicker12.Value = Now
            DateTimePicker9.Value = CDate("#" & Now.Date.ToShortDateString & " 08:00#")
            DateTimePicker10.Value = CDate("#" & Now.Date.ToShortDateString & " 16:59#")
            CheckBox2.Checked = False
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button7.Click
        Try
            ' Same as Button3, with the group tab's controls and types 8, 9 and 10. ComboBox7 holds
            ' the group name and ComboBox8 its address.
            If Trim(TextBox4.Text) = "" Or Trim(ComboBox7.Text) = "" Or Trim(ComboBox8.Text) = "" Then
                MessageBox.Show("Please fill in all required information.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                CodeN.UserName = TextBox4.Text
                CodeN.LockName = ComboBox7.Text
                CodeN.SiteLocation = ComboBox8.Text
                CodeN.StartDate = DateTimePicker14.Value.Date
                ' This must also follow the LockName and SiteLocation lines, since the lookup
                ' reads those two fields from CodeN.
                ReadLockModelAndTimeZone()
                ' Counts days for type 8 and months for types 9 and 10, from DateTimePicker14 to
                ' DateTimePicker13.
                If RadioButton11.Checked Then
                    CodeN.NumberOfDaysOrMonths = DateDiff(DateInterval.DayOfYear, DateTimePicker14.Value.Date, DateTimePicker13.Value.Date)
                Else
                    CodeN.NumberOfDaysOrMonths = DateDiff(DateInterval.Month, DateTimePicker14.Value.Date, DateTimePicker13.Value.Date)
                End If
                If RadioButton9.Checked Then
                    CodeN.CodeType = "10"
                    CodeN.CodeMarking = "25"
                    CodeN.ValidTimeFrom = "0"
                    CodeN.ValidTimeTo = "23"
                Else
                    ' DateTimePicker16 supplies the start hour and DateTimePicker15 the end hour,
                    ' unless CheckBox3 asks for the full day.
                    CodeN.ValidTimeFrom = IIf(CheckBox3.Checked, "0", DateTimePicker16.Value.Hour.ToString).ToString
                    CodeN.ValidTimeTo = IIf(CheckBox3.Checked, "23", DateTimePicker15.Value.Hour.ToString).ToString
                    CodeN.CodeType = IIf(RadioButton11.Checked, "8", "9").ToString
                End If
                If MakeCode() Then
                    If _bHaveSameCode Then
                        MessageBox.Show("Same access time schedule as other user. Please set different access time schedule and try again.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        DateTimePicker15.Focus()
                        _bHaveSameCode = False
                    Else
                        ShowPWP()
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Restores the Button7 group to type 8, with today for both dates, 08:00 to 16:59, and the
    ''' hour pickers re-enabled.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button8.Click
        Try
            TextBox4.Clear()
            RadioButton11.Checked = True
            DateTimePicker14.Value = Now
            DateTimePicker13.Value = Now
            DateTimePicker16.Value = CDate("#" & Now.Date.ToShortDateString & " 08:00#")
            DateTimePicker15.Value = CDate("#" & Now.Date.ToShortDateString & " 16:59#")
            CheckBox3.Checked = False
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Lists the booked stays of the guest tab's lock in DataGridView1.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button9.Click
        Try
            ' Needs only the lock and the site, not the user name, so TextBox1 may be empty here.
            If Trim(ComboBox1.Text) = "" Or Trim(ComboBox2.Text) = "" Then
                MessageBox.Show("Please fill in all required information.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                RefreshReservedDGV(ComboBox1.Text, ComboBox2.Text)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shows the new code in CDShowCodePanel. With _showcodestyle False, its Back button returns to
    ''' this panel.
    ''' </summary>
    Private Sub ShowPWP()
        ' The code panel is created once and reused on later calls; it is only added to FormMain's
        ' right-hand panel when the lookup finds none.
        Try
            ' The string indexer of a ControlCollection matches on a control's Name and returns
            ' Nothing when no control matches.
            Dim temp As Control = FormMain.SplitContainer1.Panel2.Controls("CDShowCodePanel")
            If temp Is Nothing Then
                temp = New CDShowCodePanel
                temp.Tag = "CDShowCodePanel"
                temp.Dock = DockStyle.Fill
                FormMain.SplitContainer1.Panel2.Controls.Add(temp)
            End If
            _showcodestyle = False
            ' This panel is hidden rather than removed, so its entries remain when the user comes
            ' back. The new panel is then recorded as FormMain._CurrentControl.
            FormMain._CurrentControl.Visible = False
            temp.Visible = True
            FormMain._CurrentControl = temp
        Catch ex As Exception

        End Try
    End Sub
End Class
