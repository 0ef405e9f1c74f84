' Displays a generated access code on a panel and turns the same content into a printed page and
' an email body. RefreshShowCodePanel reads CodeN (user name, code, site, lock, code type, lock
' model and a DST flag) into labels and text boxes, and it runs on Load and again each time the
' panel becomes visible. PrintDocument1_PrintPage and Button1_Click read those controls back, so
' the screen, the printout and the mail agree only if a refresh has run first. Button1_Click
' recomputes the date range from CodeN instead of from the labels, so any change to the date rules
' must be made in both places. Button3_Click hides the panel and shows another panel of FormMain.
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic
Imports System.Drawing.Printing
Public Class CDShowCodePanel
    ''' <summary>
    ''' Fills the display controls from CodeN in a fixed order: greeting and code, then site and
    ''' lock, then the DST layout, then the per-type texts. Each case overrides only what it needs,
    ''' so Label3's text and Label4's position are reset at the top of every call. Without that
    ''' reset, "Access code is" from types 5 to 7, or the wider group spacing from types 8 to 10,
    ''' would carry over into the next refresh. An exception stops the fill part way and is
    ''' swallowed, which leaves a mix of old and new values.
    ''' </summary>
    Private Sub RefreshShowCodePanel()
        Try
            ' Button2 is the print preview button (see Button2_Click), so it takes focus whenever
            ' the panel is refilled.
            Button2.Focus()

            Label1.Text = "Dear"
            ' Label2 goes 10 units right of Label1's right edge so the name follows the greeting
            ' on one line, and the position uses Label1's width after its text is set.
            Label2.Location = New Point(Label1.Left + Label1.Width + 10, Label1.Top)
            Label2.Text = CodeN.UserName + ","


            Label3.Text = "Your access code is"
            Label4.Text = CodeN.Code()
            ' Places Label4 20 units right of Label3. Types 5 to 10 move it again after they
            ' change Label3's text, because the new text changes Label3's width.
            Label4.Location = New Point(Label3.Left + Label3.Width + 20, Label3.Top)

            Label6.Text = CodeN.SiteLocation
            Label8.Text = CodeN.LockName
            ' When DST is "0", TextBox3 is hidden and Label12 plus the instruction box move up
            ' into its space. The box grows from 140 to 180, so its bottom stays roughly where it
            ' was. Any other value shows TextBox3, not just "1". PrintPage and Button1_Click test
            ' TextBox3.Visible instead of CodeN.DST, so this branch alone decides whether the DST
            ' text appears on paper and in the mail.
            If CodeN.DST = "0" Then
                TextBox3.Visible = False
                ' Label12 takes TextBox3's top, and the instruction box then sits 3 units below
                ' Label12.
                Label12.Location = New Point(Label12.Left, TextBox3.Top)
                TextBox1.Location = New Point(Label12.Left, Label12.Top + Label12.Height + 3)
                TextBox1.Height = 180
            Else
                TextBox3.Visible = True
                ' With TextBox3 shown, Label12 sits 3 units below it, and TextBox1 shrinks to 140
                ' to make up for the lower start.
                Label12.Location = New Point(Label12.Left, TextBox3.Top + TextBox3.Height + 3)
                TextBox1.Location = New Point(Label12.Left, Label12.Top + Label12.Height + 3)
                TextBox1.Height = 140
            End If

            ' End dates are StartDate plus NumberOfDaysOrMonths, counted as days for types 0, 1,
            ' 2, 5 and 8 and as months for types 3, 6 and 9. Single-date types 4, 7 and 10 show
            ' only the start date, in Label10, and blank Label9 and Label11. The instruction text
            ' is copied from one of three preset text boxes per family, chosen by LockModel.
            Select Case CodeN.CodeType()
                Case "0"
                    ' "M\/d\/yyyy" escapes the slashes, so they print as literal slashes in every
                    ' culture instead of the local date separator. For example, ValidTimeFrom "14"
                    ' gives ", 14:00", and the check-out line with NumberOfDaysOrMonths 3 shows
                    ' the date three days later with ValidTimeTo plus ":59", the last minute of
                    ' that hour.
                    Label9.Text = "Check-In Time:   " & Format(CodeN.StartDate(), "M\/d\/yyyy") & ", " & CodeN.ValidTimeFrom & ":00"
                    Label10.Text = "Check-Out Time: " & Format(DateAdd(DateInterval.DayOfYear, CodeN.NumberOfDaysOrMonths(), CodeN.StartDate()), "M\/d\/yyyy") & ", " & CodeN.ValidTimeTo & ":59"
                    Label11.Text = ""
                    Label5.Text = "Site Address:"
                    Label7.Text = "Lock Address:"
                    ' For check-in types, LockModel "0", "1" and any other value pick TextBox2,
                    ' TextBox10 and TextBox11 respectively.
                    If CodeN.LockModel = "0" Then
                        TextBox1.Text = TextBox2.Text
                    ElseIf CodeN.LockModel = "1" Then
                        TextBox1.Text = TextBox10.Text
                    Else
                        TextBox1.Text = TextBox11.Text
                    End If
                ' Same as type 0 but shows dates only, with no check-in or check-out hour.
                Case "1"
                    Label9.Text = "Check-In Date:   " & Format(CodeN.StartDate(), "M\/d\/yyyy")
                    Label10.Text = "Check-Out Date: " & Format(DateAdd(DateInterval.DayOfYear, CodeN.NumberOfDaysOrMonths(), CodeN.StartDate()), "M\/d\/yyyy")
                    Label11.Text = ""
                    Label5.Text = "Site Address:"
                    Label7.Text = "Lock Address:"
                    If CodeN.LockModel = "0" Then
                        TextBox1.Text = TextBox2.Text
                    ElseIf CodeN.LockModel = "1" Then
                        TextBox1.Text = TextBox10.Text
                    Else
                        TextBox1.Text = TextBox11.Text
                    End If
                ' Example of the daily window line: ValidTimeFrom "8" and ValidTimeTo "16" give
                ' "8:00  - 16:59".
                Case "2"
                    Label9.Text = "Start Date: " & Format(CodeN.StartDate(), "M\/d\/yyyy")
                    Label10.Text = "End Date:    " & Format(DateAdd(DateInterval.DayOfYear, CodeN.NumberOfDaysOrMonths(), CodeN.StartDate()), "M\/d\/yyyy")
                    Label11.Text = "Daily Valid Time: " & CodeN.ValidTimeFrom & ":00  - " & CodeN.ValidTimeTo & ":59"
                    Label5.Text = "Site Address:"
                    Label7.Text = "Lock Address:"
                    ' Types 2, 3, 5, 6, 8 and 9 share the instruction boxes TextBox4, TextBox6 and
                    ' TextBox8.
                    If CodeN.LockModel = "0" Then
                        TextBox1.Text = TextBox4.Text
                    ElseIf CodeN.LockModel = "1" Then
                        TextBox1.Text = TextBox6.Text
                    Else
                        TextBox1.Text = TextBox8.Text
                    End If
                Case "3"
                    Label9.Text = "Start Date: " & Format(CodeN.StartDate(), "M\/d\/yyyy")
                    ' DateInterval.Month adds calendar months, and a start day missing from the
                    ' target month clamps to that month's last day. For example, the 31st plus one
                    ' month into a 30-day month ends on the 30th.
                    Label10.Text = "End Date:    " & Format(DateAdd(DateInterval.Month, CodeN.NumberOfDaysOrMonths(), CodeN.StartDate()), "M\/d\/yyyy")
                    Label11.Text = "Daily Valid Time: " & CodeN.ValidTimeFrom & ":00  - " & CodeN.ValidTimeTo & ":59"
                    Label5.Text = "Site Address:"
                    Label7.Text = "Lock Address:"
                    If CodeN.LockModel = "0" Then
                        TextBox1.Text = TextBox4.Text
                    ElseIf CodeN.LockModel = "1" Then
                        TextBox1.Text = TextBox6.Text
                    Else
                        TextBox1.Text = TextBox8.Text
                    End If
                Case "4"
                    ' The text is the same one set at the top of the method, so Label4 keeps its
                    ' 20-unit gap for this type.
                    Label3.Text = "Your access code is"
                    Label9.Text = ""
                    Label10.Text = "Valid Date:  " & Format(CodeN.StartDate(), "M\/d\/yyyy")
                    Label11.Text = ""
                    Label5.Text = "Site Address:"
                    Label7.Text = "Lock Address:"
                    ' Single-date types 4, 7 and 10 take their instructions from TextBox5,
                    ' TextBox7 or TextBox9.
                    If CodeN.LockModel = "0" Then
                        TextBox1.Text = TextBox5.Text
                    ElseIf CodeN.LockModel = "1" Then
                        TextBox1.Text = TextBox7.Text
                    Else
                        TextBox1.Text = TextBox9.Text
                    End If
                Case "5"
                    ' Types 5 to 7 use a shorter Label3 text, so Label4 is re-placed from the new
                    ' width with a 10-unit gap; the Label2 line repeats the placement made at the
                    ' top.
                    Label2.Location = New Point(Label1.Left + Label1.Width + 10, Label1.Top)
                    Label3.Text = "Access code is"
                    Label4.Location = New Point(Label3.Left + Label3.Width + 10, Label3.Top)
                    Label9.Text = "Start Date: " & Format(CodeN.StartDate(), "M\/d\/yyyy")
                    Label10.Text = "End Date:    " & Format(DateAdd(DateInterval.DayOfYear, CodeN.NumberOfDaysOrMonths(), CodeN.StartDate()), "M\/d\/yyyy")
                    Label11.Text = "Daily Valid Time: " & CodeN.ValidTimeFrom & ":00  - " & CodeN.ValidTimeTo & ":59"
                    Label5.Text = "Site Address:"
                    Label7.Text = "Lock Address:"
                    If CodeN.LockModel = "0" Then
                        TextBox1.Text = TextBox4.Text
                    ElseIf CodeN.LockModel = "1" Then
                        TextBox1.Text = TextBox6.Text
                    Else
                        TextBox1.Text = TextBox8.Text
                    End If
                Case "6"
                    Label2.Location = New Point(Label1.Left + Label1.Width + 10, Label1.Top)
                    Label3.Text = "Access code is"
                    Label4.Location = New Point(Label3.Left + Label3.Width + 10, Label3.Top)
                    Label9.Text = "Start Date: " & Format(CodeN.StartDate(), "M\/d\/yyyy")
                    Label10.Text = "End Date:    " & Format(DateAdd(DateInterval.Month, CodeN.NumberOfDaysOrMonths(), CodeN.StartDate()), "M\/d\/yyyy")
                    Label11.Text = "Daily Valid Time: " & CodeN.ValidTimeFrom & ":00  - " & CodeN.ValidTimeTo & ":59"
                    Label5.Text = "Site Address:"
                    Label7.Text = "Lock Address:"
                    If CodeN.LockModel = "0" Then
                        TextBox1.Text = TextBox4.Text
                    ElseIf CodeN.LockModel = "1" Then
                        TextBox1.Text = TextBox6.Text
                    Else
                        TextBox1.Text = TextBox8.Text
                    End If
                Case "7"
                    Label2.Location = New Point(Label1.Left + Label1.Width + 10, Label1.Top)
                    Label3.Text = "Access code is"
                    Label4.Location = New Point(Label3.Left + Label3.Width + 10, Label3.Top)
                    Label9.Text = ""
                    Label10.Text = "Valid Date:  " & Format(CodeN.StartDate(), "M\/d\/yyyy")
                    Label11.Text = ""
                    Label5.Text = "Site Address:"
                    Label7.Text = "Lock Address:"
                    If CodeN.LockModel = "0" Then
                        TextBox1.Text = TextBox5.Text
                    ElseIf CodeN.LockModel = "1" Then
                        TextBox1.Text = TextBox7.Text
                    Else
                        TextBox1.Text = TextBox9.Text
                    End If
                Case "8"
                    Label3.Text = "Your group access code is"
                    ' Group types use a 40-unit gap after the longer Label3 text. Label6 and
                    ' Label8 still hold SiteLocation and LockName, but they are now captioned as
                    ' group address and group name.
                    Label4.Location = New Point(Label3.Left + Label3.Width + 40, Label3.Top)
                    Label5.Text = "Group Address:"
                    Label7.Text = "Group Name:"
                    Label9.Text = "Start Date: " & Format(CodeN.StartDate(), "M\/d\/yyyy")
                    Label10.Text = "End Date:    " & Format(DateAdd(DateInterval.DayOfYear, CodeN.NumberOfDaysOrMonths(), CodeN.StartDate()), "M\/d\/yyyy")
                    Label11.Text = "Daily Valid Time: " & CodeN.ValidTimeFrom & ":00  - " & CodeN.ValidTimeTo & ":59"
                    If CodeN.LockModel = "0" Then
                        TextBox1.Text = TextBox4.Text
                    ElseIf CodeN.LockModel = "1" Then
                        TextBox1.Text = TextBox6.Text
                    Else
                        TextBox1.Text = TextBox8.Text
                    End If
                Case "9"
                    Label3.Text = "Your group access code is"
                    Label4.Location = New Point(Label3.Left + Label3.Width + 40, Label3.Top)
                    Label5.Text = "Group Address:"
                    Label7.Text = "Group Name:"
                    Label9.Text = "Start Date: " & Format(CodeN.StartDate(), "M\/d\/yyyy")
                    Label10.Text = "End Date:    " & Format(DateAdd(DateInterval.Month, CodeN.NumberOfDaysOrMonths(), CodeN.StartDate()), "M\/d\/yyyy")
                    Label11.Text = "Daily Valid Time: " & CodeN.ValidTimeFrom & ":00  - " & CodeN.ValidTimeTo & ":59"
                    If CodeN.LockModel = "0" Then
                        TextBox1.Text = TextBox4.Text
                    ElseIf CodeN.LockModel = "1" Then
                        TextBox1.Text = TextBox6.Text
                    Else
                        TextBox1.Text = TextBox8.Text
                    End If
                Case "10"
                    Label3.Text = "Your group access code is"
                    Label4.Location = New Point(Label3.Left + Label3.Width + 40, Label3.Top)
                    Label5.Text = "Group Address:"
                    Label7.Text = "Group Name:"
                    Label9.Text = ""
                    Label10.Text = "Valid Date:  " & Format(CodeN.StartDate(), "M\/d\/yyyy")
                    Label11.Text = ""
                    If CodeN.LockModel = "0" Then
                        TextBox1.Text = TextBox5.Text
                    ElseIf CodeN.LockModel = "1" Then
                        TextBox1.Text = TextBox7.Text
                    Else
                        TextBox1.Text = TextBox9.Text
                    End If
                ' For any other type, Label5, Label7, Label9 to Label11 and TextBox1 keep whatever
                ' an earlier refresh put there.
                Case Else
            End Select
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Draws a single page from the current control texts, not from CodeN, so the print matches the
    ''' panel; HasMorePages is never set. Rows stack down from the top margin: one LineSpacing per
    ''' 15-point row and one AccessSpacing for the 25-point code row. Blank labels still take up
    ''' their row. An exception stops the rest of the drawing silently.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim yPos, xPos, LineSpacing As Single
        Dim AccessSpacing As Single
        Try

            yPos = e.MarginBounds.Top
            xPos = e.MarginBounds.Left

            ' LineSpacing is the measured height of Label1's text in Tahoma 15, wrapped to the
            ' margin width, plus 10. Every 15-point row uses it whatever its own text, and
            ' AccessSpacing does the same for Label3 at size 25.
            LineSpacing = e.Graphics.MeasureString(Label1.Text, New Font("Tahoma", _
            15), e.MarginBounds.Width).Height + 10
            AccessSpacing = e.Graphics.MeasureString(Label3.Text, New Font("Tahoma", _
            25), e.MarginBounds.Width).Height + 10

            e.Graphics.DrawString(Label1.Text, New Font("Tahoma", 15), Brushes.Black, _
               xPos, yPos, New StringFormat())
            ' The name starts exactly at the measured width of Label1's text, with no gap of its
            ' own, unlike the 10-unit gap on screen.
            e.Graphics.DrawString(Label2.Text, New Font("Tahoma", 15, FontStyle.Underline), Brushes.Black, _
              xPos + e.Graphics.MeasureString(Label1.Text, New Font("Tahoma", 15), _
              e.MarginBounds.Width).Width, yPos, New StringFormat())
            ' Label3 is indented by Label1's width, so the code line starts under the name instead
            ' of at the margin.
            e.Graphics.DrawString(Label3.Text, New Font("Tahoma", 25), _
               Brushes.Black, xPos + e.Graphics.MeasureString(Label1.Text, _
               New Font("Tahoma", 15) _
              , e.MarginBounds.Width).Width, yPos + LineSpacing, _
              New StringFormat())

            ' The code's x position is the left margin plus the width of Label1 at 15 points plus
            ' the width of Label3 at 25 points. For example, with a margin of 100 and widths of 50
            ' and 300, the red code starts at 450.
            e.Graphics.DrawString(Label4.Text, New Font("Tahoma", 25), _
               Brushes.Red, xPos + e.Graphics.MeasureString(Label1.Text, _
               New Font("Tahoma", 15) _
              , e.MarginBounds.Width).Width + e.Graphics.MeasureString(Label3.Text, _
               New Font("Tahoma", 25) _
              , e.MarginBounds.Width).Width, yPos + LineSpacing, _
              New StringFormat())

            ' Row offsets below the code line: Label5 and Label6 at top+L+A, Label7 and Label8 at
            ' top+2L+A, and Label9 to Label11 at top+3L+A through top+5L+A.
            e.Graphics.DrawString(Label5.Text, New Font("Tahoma", 15), _
               Brushes.Black, xPos, yPos + LineSpacing + AccessSpacing, _
               New StringFormat())
            e.Graphics.DrawString(Label6.Text, New Font("Tahoma", 15, FontStyle.Underline), _
                Brushes.Black, xPos + e.Graphics.MeasureString(Label5.Text, _
                New Font("Tahoma", 15) _
                , e.MarginBounds.Width).Width, yPos + LineSpacing + AccessSpacing, _
                New StringFormat())

            e.Graphics.DrawString(Label7.Text, New Font("Tahoma", 15), _
               Brushes.Black, xPos, yPos + LineSpacing * 2 + AccessSpacing, _
               New StringFormat())
            e.Graphics.DrawString(Label8.Text, New Font("Tahoma", 15, FontStyle.Underline), _
                Brushes.Black, xPos + e.Graphics.MeasureString(Label7.Text, _
                New Font("Tahoma", 15) _
                , e.MarginBounds.Width).Width, yPos + LineSpacing * 2 + AccessSpacing, _
                New StringFormat())

            e.Graphics.DrawString(Label9.Text, New Font("Tahoma", 15), _
               Brushes.Black, xPos, yPos + LineSpacing * 3 + AccessSpacing, _
               New StringFormat())
            e.Graphics.DrawString(Label10.Text, New Font("Tahoma", 15), _
               Brushes.Black, xPos, yPos + LineSpacing * 4 + AccessSpacing, _
               New StringFormat())
            e.Graphics.DrawString(Label11.Text, New Font("Tahoma", 15), _
               Brushes.Black, xPos, yPos + LineSpacing * 5 + AccessSpacing, _
               New StringFormat())
            ' The fixed warning contains two vbLf breaks, so it fills rows 6 to 8, and Label12
            ' drops to row 9 with the instructions at row 10. Without it, they sit at rows 6 and
            ' 7. If the warning gains or loses a line, the 9 and 10 must change with it. The
            ' warning printed here is this literal string, not TextBox3.Text.
            If TextBox3.Visible Then
                e.Graphics.DrawString("Warning:During Daylight Saving Time," & vbLf & "the daily access time will be one hour late for this Access Code," & vbLf & "e.g. the defined access time 8:00 - 16:00 will be valid as 9:00 - 17:00.", New Font("Tahoma", 15), _
                                                    Brushes.Red, xPos, yPos + LineSpacing * 6 + AccessSpacing, _
                                                    New StringFormat())
                e.Graphics.DrawString(Label12.Text, New Font("Tahoma", 15, FontStyle.Bold), _
                                                    Brushes.Black, xPos, yPos + LineSpacing * 9 + AccessSpacing, _
                                                    New StringFormat())

                ' The instructions print at 10 points, which keeps their longer text compact. They
                ' are drawn at a point, not in a rectangle, so line breaks come only from the text
                ' itself and lines are not wrapped to the margin width.
                e.Graphics.DrawString(TextBox1.Text, New Font("Tahoma", 10), _
                   Brushes.Black, xPos, yPos + LineSpacing * 10 + AccessSpacing, _
                   New StringFormat())
            Else
                e.Graphics.DrawString(Label12.Text, New Font("Tahoma", 15, FontStyle.Bold), _
                                                  Brushes.Black, xPos, yPos + LineSpacing * 6 + AccessSpacing, _
                                                  New StringFormat())

                e.Graphics.DrawString(TextBox1.Text, New Font("Tahoma", 10), _
                   Brushes.Black, xPos, yPos + LineSpacing * 7 + AccessSpacing, _
                   New StringFormat())
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Fills the panel once, then wires help so that F1 on the panel opens the compiled help file
    ''' at the given keyword topic. The help path is built from Application.StartupPath, so the file
    ''' has to sit in the application's folder. A failure in any step is swallowed, which skips the
    ''' steps after it.
    ''' </summary>
    Private Sub CDShowCodePanel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Call RefreshShowCodePanel()
            ClassPrintDGV.HookPrintButton(PrintPreviewDialog1)
            HelpProvider1.HelpNamespace = Application.StartupPath & "\eRLHELP.chm"
            HelpProvider1.SetHelpNavigator(Me, HelpNavigator.Topic)
            HelpProvider1.SetShowHelp(Me, True)
            HelpProvider1.SetHelpKeyword(Me, "Code Generation.htm")
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The panel is hidden and shown instead of being recreated, as Button3_Click does, so Load
    ''' runs only once. This handler refreshes on every show, which lets a newly generated code
    ''' appear. It also fires on the first show, so the panel can be filled twice.
    ''' </summary>
    Private Sub CDShowCodePanel_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Try
            If Me.Visible = True Then
                Call RefreshShowCodePanel()
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Builds the mail body for the current type and passes an empty recipient and a fixed subject
    ''' to CreateNewMail. Names, code, site, lock and instructions come from the controls, but dates
    ''' are recomputed from CodeN with the same day or month rules as the refresh. Line breaks are
    ''' vbCr only. There is no Try block here, so an exception from CodeN or CreateNewMail reaches
    ''' the caller.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim m_sendTo As String = ""
        Dim m_subject As String = "The Access Code to be used to access our property"
        Dim m_body As String = ""
        ' The wording varies by group: types 0 to 4 speak of a property, types 5 to 7 of a
        ' facility, and types 8 to 10 of properties and all locks in a group.
        Select Case ModuleMC.CodeN.CodeType()
            Case "0"
                ' "[m/d/y]" follows each date to tell the reader the order of the fixed
                ' month/day/year format.
                m_body = Label1.Text & " " & Label2.Text & vbCr & vbCr & "Welcome to our property. Our property is protected by eRentalLock system. To access our property, you need the following Access Code:" _
                      & vbCr & vbCr & Label4.Text & vbCr & vbCr & "Our property address is " & Label6.Text _
                       & ". The Access Code is used to unlock the " & Label8.Text _
                      & "." & vbCr & vbCr & "Your Check-In time is on " & Format(CodeN.StartDate(), "M\/d\/yyyy") & " [m/d/y] at " & CodeN.ValidTimeFrom & ":00, and Check-Out time is on " & Format(DateAdd(DateInterval.DayOfYear, CodeN.NumberOfDaysOrMonths(), CodeN.StartDate()), "M\/d\/yyyy") & " [m/d/y] at " & CodeN.ValidTimeTo & ":59." _
                      & vbCr & vbCr & "Following is the operation instruction about how to use the Access Code to unlock the lock." _
                      & vbCr & vbCr & TextBox1.Text

            Case "1"
                ' Type 1 gives dates without hours, matching Label9 and Label10 for this type.
                m_body = Label1.Text & " " & Label2.Text & vbCr & vbCr & "Welcome to our property. Our property is protected by eRentalLock system. To access our property, you need the following Access Code:" _
                      & vbCr & vbCr & Label4.Text & vbCr & vbCr & "Our property address is " & Label6.Text _
                      & ". The Access Code is used to unlock the " & Label8.Text _
                      & "." & vbCr & vbCr & "Your Check-In date is on " & Format(CodeN.StartDate(), "M\/d\/yyyy") & " [m/d/y], and Check-Out date is on " & Format(DateAdd(DateInterval.DayOfYear, CodeN.NumberOfDaysOrMonths(), CodeN.StartDate()), "M\/d\/yyyy") & " [m/d/y]." _
                     & vbCr & vbCr & "Following is the operation instruction about how to use the Access Code to unlock the lock." _
                     & vbCr & vbCr & TextBox1.Text
            Case "2"
                ' IIf evaluates both branches, so TextBox3.Text is read either way. When TextBox3
                ' is visible, its text and two vbCr are inserted; otherwise one more vbCr is
                ' added. Types 0, 1, 4, 7 and 10 never include TextBox3, even when it is visible.
                m_body = Label1.Text & " " & Label2.Text & vbCr & vbCr & "Welcome to our property. Our property is protected by eRentalLock system. To access our property, you need the following Access Code:" _
                         & vbCr & vbCr & Label4.Text & vbCr & vbCr & "Our property address is " & Label6.Text _
                         & ". The Access Code is used to unlock the " & Label8.Text _
                         & "." & vbCr & vbCr & "The Access Code valid date is from " & Format(CodeN.StartDate(), "M\/d\/yyyy") & " [m/d/y] to " & Format(DateAdd(DateInterval.DayOfYear, CodeN.NumberOfDaysOrMonths(), CodeN.StartDate()), "M\/d\/yyyy") & " [m/d/y], and the daily valid time is " & CodeN.ValidTimeFrom & ":00  - " & CodeN.ValidTimeTo & ":59" _
                         & vbCr & vbCr & IIf(TextBox3.Visible, TextBox3.Text & vbCr & vbCr, vbCr) & "Following is the operation instruction about how to use the Access Code to unlock the lock." _
                         & vbCr & vbCr & TextBox1.Text

            Case "3"
                ' Same as type 2 except the end date adds months, matching the refresh for type 3.
                m_body = Label1.Text & " " & Label2.Text & vbCr & vbCr & "Welcome to our property. Our property is protected by eRentalLock system. To access our property, you need the following Access Code:" _
                     & vbCr & vbCr & Label4.Text & vbCr & vbCr & "Our property address is " & Label6.Text _
                     & ". The Access Code is used to unlock the " & Label8.Text _
                     & "." & vbCr & vbCr & "The Access Code valid date is from " & Format(CodeN.StartDate(), "M\/d\/yyyy") & " [m/d/y] to " & Format(DateAdd(DateInterval.Month, CodeN.NumberOfDaysOrMonths(), CodeN.StartDate()), "M\/d\/yyyy") & " [m/d/y], and the daily valid time is " & CodeN.ValidTimeFrom & ":00  - " & CodeN.ValidTimeTo & ":59" _
                     & vbCr & vbCr & IIf(TextBox3.Visible, TextBox3.Text & vbCr & vbCr, vbCr) & "Following is the operation instruction about how to use the Access Code to unlock the lock." _
                     & vbCr & vbCr & TextBox1.Text
            Case "4"
                ' Single-date types state one valid day and single use, and type 10 says each lock
                ' can be opened once.
                m_body = Label1.Text & " " & Label2.Text & vbCr & vbCr & "Welcome to our property. Our property is protected by eRentalLock system. To access our property, you need the following Access Code:" _
                  & vbCr & vbCr & Label4.Text & vbCr & vbCr & "Our property address is " & Label6.Text _
                  & ". The Access Code is used to unlock the " & Label8.Text _
                  & "." & vbCr & vbCr & "The Access Code is valid on " & Format(CodeN.StartDate(), "M\/d\/yyyy") & " [m/d/y], and can be used to unlock the lock once only." _
                  & vbCr & vbCr & "Following is the operation instruction about how to use the Access Code to unlock the lock." _
                  & vbCr & vbCr & TextBox1.Text
            Case "5"
                m_body = Label1.Text & " " & Label2.Text & vbCr & vbCr & "Welcome to our facility. Our facility is protected by eRentalLock system. To access our facility, you need the following Access Code:" _
                         & vbCr & vbCr & Label4.Text & vbCr & vbCr & "Our facility address is " & Label6.Text _
                         & ". The Access Code is used to unlock the " & Label8.Text _
                         & "." & vbCr & vbCr & "The Access Code valid date is from " & Format(CodeN.StartDate(), "M\/d\/yyyy") & " [m/d/y] to " & Format(DateAdd(DateInterval.DayOfYear, CodeN.NumberOfDaysOrMonths(), CodeN.StartDate()), "M\/d\/yyyy") & " [m/d/y], and the daily valid time is " & CodeN.ValidTimeFrom & ":00  - " & CodeN.ValidTimeTo & ":59" _
                           & vbCr & vbCr & IIf(TextBox3.Visible, TextBox3.Text & vbCr & vbCr, vbCr) & "Following is the operation instruction about how to use the Access Code to unlock the lock." _
                         & vbCr & vbCr & TextBox1.Text

            Case "6"
                m_body = Label1.Text & " " & Label2.Text & vbCr & vbCr & "Welcome to our facility. Our facility is protected by eRentalLock system. To access our facility, you need the following Access Code:" _
                         & vbCr & vbCr & Label4.Text & vbCr & vbCr & "Our facility address is " & Label6.Text _
                         & ". The Access Code is used to unlock the " & Label8.Text _
                         & "." & vbCr & vbCr & "The Access Code valid date is from " & Format(CodeN.StartDate(), "M\/d\/yyyy") & " [m/d/y] to " & Format(DateAdd(DateInterval.Month, CodeN.NumberOfDaysOrMonths(), CodeN.StartDate()), "M\/d\/yyyy") & " [m/d/y], and the daily valid time is " & CodeN.ValidTimeFrom & ":00  - " & CodeN.ValidTimeTo & ":59" _
                         & vbCr & vbCr & IIf(TextBox3.Visible, TextBox3.Text & vbCr & vbCr, vbCr) & "Following is the operation instruction about how to use the Access Code to unlock the lock." _
                         & vbCr & vbCr & TextBox1.Text

            Case "7"
                m_body = Label1.Text & " " & Label2.Text & vbCr & vbCr & "Welcome to our facility. Our facility is protected by eRentalLock system. To access our facility, you need the following Access Code:" _
                  & vbCr & vbCr & Label4.Text & vbCr & vbCr & "Our facility address is " & Label6.Text _
                  & ". The Access Code is used to unlock the " & Label8.Text _
                  & "." & vbCr & vbCr & "The Access Code is valid on " & Format(CodeN.StartDate(), "M\/d\/yyyy") & " [m/d/y], and can be used to unlock the lock once only." _
                  & vbCr & vbCr & "Following is the operation instruction about how to use the Access Code to unlock the lock." _
                  & vbCr & vbCr & TextBox1.Text
            Case "8"
                ' Group types name Label8 as the group and say the code opens all locks in it.
                m_body = Label1.Text & " " & Label2.Text & vbCr & vbCr & "Welcome to our properties. Our properties are protected by eRentalLock system. To access our properties, you need the following Access Code:" _
                      & vbCr & vbCr & Label4.Text & vbCr & vbCr & "Our properties address is " & Label6.Text _
                      & ". The Access Code is used to unlock all locks in " & Label8.Text & " group." _
                      & vbCr & vbCr & "The Access Code valid date is from " & Format(CodeN.StartDate(), "M\/d\/yyyy") & " [m/d/y] to " & Format(DateAdd(DateInterval.DayOfYear, CodeN.NumberOfDaysOrMonths(), CodeN.StartDate()), "M\/d\/yyyy") & " [m/d/y], and the daily valid time is " & CodeN.ValidTimeFrom & ":00  - " & CodeN.ValidTimeTo & ":59" _
                      & vbCr & vbCr & IIf(TextBox3.Visible, TextBox3.Text & vbCr & vbCr, vbCr) & "Following is the operation instruction about how to use the Access Code to unlock the lock." _
                      & vbCr & vbCr & TextBox1.Text

            Case "9"
                m_body = Label1.Text & " " & Label2.Text & vbCr & vbCr & "Welcome to our properties. Our properties are protected by eRentalLock system. To access our properties, you need the following Access Code:" _
                      & vbCr & vbCr & Label4.Text & vbCr & vbCr & "Our properties address is " & Label6.Text _
                      & ". The Access Code is used to unlock all locks in " & Label8.Text & " group." _
                      & vbCr & vbCr & "The Access Code valid date is from " & Format(CodeN.StartDate(), "M\/d\/yyyy") & " [m/d/y] to " & Format(DateAdd(DateInterval.Month, CodeN.NumberOfDaysOrMonths(), CodeN.StartDate()), "M\/d\/yyyy") & " [m/d/y], and the daily valid time is " & CodeN.ValidTimeFrom & ":00  - " & CodeN.ValidTimeTo & ":59" _
                      & vbCr & vbCr & IIf(TextBox3.Visible, TextBox3.Text & vbCr & vbCr, vbCr) & "Following is the operation instruction about how to use the Access Code to unlock the lock." _
                      & vbCr & vbCr & TextBox1.Text

            Case "10"
                m_body = Label1.Text & " " & Label2.Text & vbCr & vbCr & "Welcome to our properties. Our properties are protected by eRentalLock system. To access our properties, you need the following Access Code:" _
                      & vbCr & vbCr & Label4.Text & vbCr & vbCr & "Our properties address is " & Label6.Text _
                      & ". The Access Code is used to unlock all locks in " & Label8.Text & " group." _
                      & vbCr & vbCr & "The Access Code is valid on " & Format(CodeN.StartDate(), "M\/d\/yyyy") & " [m/d/y], and can be used to unlock each lock once only." _
                      & vbCr & vbCr & "Following is the operation instruction about how to use the Access Code to unlock the lock." _
                      & vbCr & vbCr & TextBox1.Text

            ' For an unknown type m_body stays empty, and CreateNewMail is still called with only
            ' the subject.
            Case Else

        End Select
        ' m_sendTo is still empty here, so no recipient is set by this code.
        If CreateNewMail(m_sendTo, m_subject, m_body, {"", "", ""}) Then

        End If
    End Sub

    ''' <summary>
    ''' PrintDocument1 is attached before each modal preview, and the preview then raises PrintPage
    ''' to render. The preview therefore shows the controls as they are when the button is pressed.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            PrintPreviewDialog1.Document = PrintDocument1
            PrintPreviewDialog1.ShowDialog()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Returns to the notes panel or the codes panel depending on _showcodestyle. The panels are
    ''' looked up by control name in FormMain's right-hand split panel, so those names must match
    ''' exactly. If the name is not found, Item returns Nothing, the Visible call throws and is
    ''' swallowed, and this panel stays hidden.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            ' Hiding first raises VisibleChanged with Visible False, so no refresh runs on the way
            ' out.
            Me.Visible = False
            If _showcodestyle = True Then
                FormMain._CurrentControl = FormMain.SplitContainer1.Panel2.Controls.Item("CDNotesPanel")
            Else
                FormMain._CurrentControl = FormMain.SplitContainer1.Panel2.Controls.Item("CDCodesPanel")
            End If
            FormMain._CurrentControl.Visible = True
        Catch ex As Exception

        End Try
    End Sub
End Class
