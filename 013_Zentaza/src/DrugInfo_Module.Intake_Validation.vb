' Validates the intake being edited on the DrugInfo form and recolours its controls to match. One
' routine runs the same sequence four times, for the morning, noon, evening and bedtime slots;
' each slot pairs a quantity spinner with a checked list of schedule options, a date picker, a
' label and a month calendar. It then checks the PRN and special-instruction boxes against those
' slots. Failed checks write their message to the shared Intake_Error, so only the last message
' assigned survives, and a non-empty message hides the navigation buttons. The current intake is
' saved first, and the intake grid, button views and button text are refreshed last.
Partial Module DrugInfo_Module

    ''' <summary>
    ''' Callers get no return value; the result is left in Intake_Error, the control colours and the
    ''' visibility of the navigation buttons.
    ''' </summary>
    Sub Set_Intake_Times_buttons()

        ' Per-slot result of the schedule checks; these drive the date-picker visibility and the
        ' list colour further down.
        Dim AM_Valid, PM_Valid, EV_Valid, BED_Valid As Boolean
        ' Whole part of a quantity as rounded by Convert.ToInt32, reused for every slot and for
        ' PRN_Qty.
        Dim CNT, FRACTION As Integer
        ' Checked indices of the slot being processed, in ascending order, with slots 0 to 14. It
        ' is shared by all four slots and is refilled only when that slot has checked items.
        Dim Selected(14) As Integer
        ' SI_Ok colours Special_Instr_Check and OKtoPrint colours PRN_Check at the end; both start
        ' True and are cleared only by the PRN and special-instruction checks.
        Dim OKtoPrint, SI_Ok As Boolean
        ' Despite the names, these are set from the list boxes' checked count, not from the
        ' quantity. True means no schedule option is checked.
        Dim AM_QTY_Empty, PM_QTY_Empty, EV_QTY_EMpty, BED_QTY_Empty As Boolean
        ' Counts how many of the checked items are index 3 or 4, the two month-based options that
        ' need the date picker.
        Dim AM_X, PM_X, EV_X, BED_X As Integer
        ' Set only when index 7 (custom dates) is checked. Being locals, they stay False for a
        ' slot whose checks jump ahead.
        Dim AM_C, PM_C, EV_C, BED_C As Boolean
        '
        Intake_Error = ""
        '
        Remove_Handlers()
        ' Runs before any check, so the current entries are saved whether or not they pass.
        Save_Current_Intake_Data()
        '
        DrugInfo.GroupBox1.BackColor = ListBox_Color(Cur_Intake_No)
        '
        DrugInfo.AM_Qty.Value = Format(DrugInfo.AM_Qty.Value, "#0.00")
        ' The value was just rounded to two decimals. Stepping up and then down by the control's
        ' Increment changes it near the control's Maximum, so the entered value is put back.
        Dim AM_Entered As Decimal = DrugInfo.AM_Qty.Value
        DrugInfo.AM_Qty.UpButton()
        DrugInfo.AM_Qty.DownButton()
        DrugInfo.AM_Qty.Value = AM_Entered
        'VALIDATE AM_Qty
        If DrugInfo.AM_Qty.Value > 0 Then
            ' Convert.ToInt32 rounds a Decimal to the nearest integer, with halves going to the
            ' even number. The remainder is therefore between -0.5 and 0.5: 1.25 gives 1 and 0.25,
            ' 1.75 gives 2 and -0.25, and 1.5 gives 2 and -0.5.
            FRACTION = Convert.ToInt32(DrugInfo.AM_Qty.Value)
            If FRACTION <> DrugInfo.AM_Qty.Value Then
                Dim Frctn = Convert.ToDouble(DrugInfo.AM_Qty.Value - FRACTION)
                ' The rejected bands leave accepted fractional parts of 0.20 to 0.35, exactly 0.50
                ' and 0.64 to 0.80. For example, 1.33 (remainder 0.33) and 1.67 (remainder -0.33)
                ' pass, while 1.1 (0.1), 1.4 (0.4), 1.6 (-0.4) and 1.9 (-0.1) fail.
                If (Frctn > 0 And Frctn < 0.2) Or (Frctn >= 0.36 And Frctn < 0.5) Or (Frctn < -0.36 And Frctn > -0.5) Or (Frctn <= -0.01 And Frctn >= -0.2) Then
                    AM_Valid = False
                    Intake_Error = "Fraction of pill not supported. Accepted is 1/4, 1/3, 1/2, 2/3,3/4."
                    DrugInfo.AM_Qty.BackColor = Color.LightCoral
                    ' Skips the list-box checks and colouring for this slot but still runs the
                    ' calendar and date-picker step after the label. AM_QTY_Empty keeps its
                    ' default False, so the later PRN and special-instruction checks count this
                    ' slot as filled.
                    GoTo CHECK_PM
                End If
            End If
        End If
        '
        If DrugInfo.AM_ListBox.CheckedItems.Count = 0 Then
            ' An empty list forces the slot invalid; the colour cascade below then decides between
            ' white (nothing entered) and yellow (quantity without times).
            AM_QTY_Empty = True
            AM_Valid = False
        Else
            AM_QTY_Empty = False
        End If
        '
        DrugInfo.Mth_Am.Visible = False
        DrugInfo.AM_xxdays.Visible = False
        If DrugInfo.AM_ListBox.CheckedItems.Count > 0 Then
            '
            For CNT = 1 To 14
                ' Index 0 is left alone because the loop below always overwrites it. Clearing the
                ' rest stops the previous slot's checked indices leaking into the combination
                ' test.
                Selected(CNT) = -1
            Next
            '
            AM_X = 0
            AM_C = False
            ' CheckedIndices come back in ascending order, so Selected(0) ends up as the lowest
            ' checked option.
            For CNT = 0 To DrugInfo.AM_ListBox.CheckedItems.Count - 1
                Selected(CNT) = DrugInfo.AM_ListBox.CheckedIndices(CNT)
                ' Each checked 3 or 4 adds one. A non-zero count later keeps DT_Am visible so the
                ' day of month can be picked.
                If DrugInfo.AM_ListBox.CheckedIndices(CNT) = 3 Or DrugInfo.AM_ListBox.CheckedIndices(CNT) = 4 Then AM_X = AM_X + 1
                ' Custom dates count as valid when at least one stored date, parsed by CDate,
                ' falls on or after Today. Dates that are all in the past give the Coral colour
                ' below.
                If DrugInfo.AM_ListBox.CheckedIndices(CNT) = 7 Then
                    AM_C = True
                    Valid_AM_Custom_dates = False
                    For X = 0 To Selected_Dates_AM.Count - 1
                        If CDate(Selected_Dates_AM(X)) >= Today Then Valid_AM_Custom_dates = True
                    Next
                End If
                ' Option 2 shows the extra days field; nothing here checks its contents.
                If DrugInfo.AM_ListBox.CheckedIndices(CNT) = 2 Then DrugInfo.AM_xxdays.Visible = True
                If DrugInfo.AM_ListBox.CheckedIndices(CNT) = 3 Then
                    ' The monthly option accepts day 1 to 28 only, so day 29 of any month produces
                    ' this message. A valid day such as 12 sets the label to "Day 12 of each
                    ' Month".
                    If DrugInfo.DT_Am.Value.Day > 28 Then
                        AM_Valid = False
                        Intake_Error = "Dates supported are from Day 1 to 28"
                    Else
                        DrugInfo.Mth_Am.Visible = True
                        DrugInfo.Mth_Am.Text = "Day " & DrugInfo.DT_Am.Value.Day.ToString & " of each Month"
                    End If
                End If
                If DrugInfo.AM_ListBox.CheckedIndices(CNT) = 4 Then
                    ' (Day + 6) \ 7 is the week of the month containing that day. Days 1–7 give 1,
                    ' 8–14 give 2 and 22–28 give 4, while day 29 gives 35 \ 7 = 5, which is
                    ' refused.
                    If ((DrugInfo.DT_Am.Value.Day) + 6) \ 7 > 4 Then
                        AM_Valid = False
                        Intake_Error = "Cannot support 5th Day in a month"
                    Else
                        DrugInfo.Mth_Am.Visible = True
                        Select Case ((DrugInfo.DT_Am.Value.Day) + 6) \ 7
                            Case 1
                                DrugInfo.Mth_Am.Text = "1st "
                            Case 2
                                DrugInfo.Mth_Am.Text = "2nd "
                            Case 3
                                DrugInfo.Mth_Am.Text = "3rd "
                            Case 4
                                DrugInfo.Mth_Am.Text = "4th "
                        End Select
                        ' Appends the first three letters of the English DayOfWeek name. Day 15
                        ' falling on a Wednesday yields "3rd Wed of each Month".
                        DrugInfo.Mth_Am.Text = DrugInfo.Mth_Am.Text & DrugInfo.DT_Am.Value.DayOfWeek.ToString.Substring(0, 3) & " of each Month"
                    End If
                End If
            Next
            ' With ascending indices, a lowest pick below 8 combined with any second pick fails.
            ' Only items from index 8 onward may be checked together.
            If (Selected(0) >= 0 And Selected(0) < 8) And Selected(1) >= 0 Then
                AM_Valid = False
                Intake_Error = "Only Days of the Week can be combined"
            ElseIf (Selected(0) = 7 And Selected_Dates_AM.Count = 0) Then
                ' Custom dates were chosen but the stored list is empty. This is separate from the
                ' Coral case, which needs dates to exist but all be past.
                AM_Valid = False


                Intake_Error = "Select at least 1 date with the Custom Dates"

            Else
                ' Reached for a single pick, or for picks that all lie at index 8 or above. It
                ' overrides any False set inside the loop.
                AM_Valid = True
            End If
        Else
            AM_Valid = False
        End If
        '
        If AM_QTY_Empty = True And DrugInfo.AM_Qty.Value = 0 Then
            ' Only the first matching branch applies. Quantity 0 with no picks gives white, picks
            ' with quantity 0 give a yellow quantity, and a quantity with no picks gives a yellow
            ' list. Past-only custom dates give Coral; otherwise a filled slot is PowderBlue, with
            ' a LightCoral list when invalid.
            DrugInfo.AM_Qty.BackColor = Color.White
            DrugInfo.AM_ListBox.BackColor = Color.White
        ElseIf AM_Valid And DrugInfo.AM_Qty.Value = 0 Then
            DrugInfo.AM_Qty.BackColor = Color.Yellow
            Intake_Error = "Specify a Qty if intake Times are provided"
            ' The morning list takes the intake's own colour here; the other three slots use
            ' PowderBlue in this case.
            DrugInfo.AM_ListBox.BackColor = ListBox_Color(Cur_Intake_No)
        ElseIf DrugInfo.AM_Qty.Value > 0 And AM_QTY_Empty = True Then
            DrugInfo.AM_ListBox.BackColor = Color.Yellow
            Intake_Error = "Specify Intake Times when Qty is provided"
            DrugInfo.AM_Qty.BackColor = Color.PowderBlue
        ElseIf AM_C = True And Valid_AM_Custom_dates = False Then
            ' Valid_AM_Custom_dates is read only when AM_C is True, which guarantees the loop
            ' above has just set it.
            DrugInfo.AM_ListBox.BackColor = Color.Coral
            Intake_Error = "Specify at least 1 Valid Custom Date"
        ElseIf DrugInfo.AM_Qty.Value > 0 And AM_QTY_Empty = False Then
            DrugInfo.AM_Qty.BackColor = Color.PowderBlue
            If AM_Valid Then
                DrugInfo.AM_ListBox.BackColor = Color.PowderBlue
            Else
                DrugInfo.AM_ListBox.BackColor = Color.LightCoral
            End If
        End If
        '
CHECK_PM:
        '
        DrugInfo.MonthCalendar_AM.Visible = False
        ' With custom dates as the lowest pick, the month calendar replaces the date picker and
        ' the monthly label for this slot.
        If AM_C = True And Selected(0) = 7 Then
            DrugInfo.MonthCalendar_AM.Visible = True
            DrugInfo.DT_Am.Visible = False
            DrugInfo.Mth_Am.Visible = False
        End If
        If AM_Valid = True And DrugInfo.AM_Qty.Value > 0 And AM_QTY_Empty = False Then
            ' The picker is shown for options 1 and 2 as the lowest pick, or whenever 3 or 4 is
            ' among the picks.
            If Selected(0) = 1 Or Selected(0) = 2 Or AM_X > 0 Then
                DrugInfo.DT_Am.Visible = True
            Else
                DrugInfo.DT_Am.Visible = False
                DrugInfo.Mth_Am.Visible = False
            End If
        ElseIf AM_QTY_Empty = True And DrugInfo.AM_Qty.Value = 0 Then
            ' Both remaining branches hide the picker and label, for an empty slot and for any
            ' invalid or incomplete one.
            DrugInfo.DT_Am.Visible = False
            DrugInfo.Mth_Am.Visible = False
        Else
            DrugInfo.DT_Am.Visible = False
            DrugInfo.Mth_Am.Visible = False
        End If
        '
        DrugInfo.Noon_Qty.Value = Format(DrugInfo.Noon_Qty.Value, "#0.00")
        ' Same round, step and restore sequence as for the morning quantity.
        Dim PM_Entered As Decimal = DrugInfo.Noon_Qty.Value
        DrugInfo.Noon_Qty.UpButton()
        DrugInfo.Noon_Qty.DownButton()
        DrugInfo.Noon_Qty.Value = PM_Entered
        'VALIDATE NN_Qty
        If DrugInfo.Noon_Qty.Value > 0 Then
            ' Same fraction rule as the morning slot; for example, 0.75 rounds to 1 and leaves
            ' -0.25, which is accepted.
            FRACTION = Convert.ToInt32(DrugInfo.Noon_Qty.Value)
            If FRACTION <> DrugInfo.Noon_Qty.Value Then
                Dim Frctn = Convert.ToDouble(DrugInfo.Noon_Qty.Value - FRACTION)
                If (Frctn > 0 And Frctn < 0.2) Or (Frctn >= 0.36 And Frctn < 0.5) Or (Frctn < -0.36 And Frctn > -0.5) Or (Frctn <= -0.01 And Frctn >= -0.2) Then
                    PM_Valid = False
                    Intake_Error = "Fraction of pill not supported. Accepted is 1/4, 1/3, 1/2, 2/3, 3/4."
                    DrugInfo.Noon_Qty.BackColor = Color.LightCoral
                    ' Jumps to the noon calendar step. PM_C is still False because it is set only
                    ' after this point.
                    GoTo CHECK_EV
                End If
            End If
        End If
        '
        If DrugInfo.Noon_ListBox.CheckedItems.Count = 0 Then
            PM_QTY_Empty = True
            PM_Valid = False
        Else
            PM_QTY_Empty = False
        End If

        '
        PM_C = False
        DrugInfo.PM_xxdays.Visible = False
        If DrugInfo.Noon_ListBox.CheckedItems.Count > 0 Then
            For CNT = 1 To 14
                Selected(CNT) = -1
            Next

            PM_X = 0
            DrugInfo.Mth_Noon.Visible = False
            For CNT = 0 To DrugInfo.Noon_ListBox.CheckedItems.Count - 1
                Selected(CNT) = DrugInfo.Noon_ListBox.CheckedIndices(CNT)
                If DrugInfo.Noon_ListBox.CheckedIndices(CNT) = 7 Then
                    PM_C = True
                    Valid_PM_Custom_dates = False
                    For X = 0 To Selected_Dates_PM.Count - 1
                        If CDate(Selected_Dates_PM(X)) >= Today Then Valid_PM_Custom_dates = True
                    Next
                End If
                If DrugInfo.Noon_ListBox.CheckedIndices(CNT) = 2 Then DrugInfo.PM_xxdays.Visible = True
                ' Noon counts options 3 and 4 after the custom-date test; the order has no effect
                ' on the result.
                If DrugInfo.Noon_ListBox.CheckedIndices(CNT) = 3 Or DrugInfo.Noon_ListBox.CheckedIndices(CNT) = 4 Then PM_X = PM_X + 1
                If DrugInfo.Noon_ListBox.CheckedIndices(CNT) = 3 Then
                    If DrugInfo.DT_Noon.Value.Day > 28 Then
                        PM_Valid = False
                        Intake_Error = "Dates supported are from Day 1 to 28"
                    Else
                        DrugInfo.Mth_Noon.Visible = True
                        DrugInfo.Mth_Noon.Text = "Day " & DrugInfo.DT_Noon.Value.Day.ToString & " of each Month"
                    End If
                End If
                If DrugInfo.Noon_ListBox.CheckedIndices(CNT) = 4 Then
                    If ((DrugInfo.DT_Noon.Value.Day) + 6) \ 7 > 4 Then
                        PM_Valid = False
                        Intake_Error = "Cannot support 5th Day in a month"
                    Else
                        DrugInfo.Mth_Noon.Visible = True
                        Select Case ((DrugInfo.DT_Noon.Value.Day) + 6) \ 7
                            Case 1
                                DrugInfo.Mth_Noon.Text = "1st "
                            Case 2
                                DrugInfo.Mth_Noon.Text = "2nd "
                            Case 3
                                DrugInfo.Mth_Noon.Text = "3rd "
                            Case 4
                                DrugInfo.Mth_Noon.Text = "4th "
                        End Select
                        DrugInfo.Mth_Noon.Text = DrugInfo.Mth_Noon.Text & DrugInfo.DT_Noon.Value.DayOfWeek.ToString.Substring(0, 3) & " of each Month"
                    End If
                End If
            Next
            ' Same combination rule as the morning slot, applied to the noon picks now held in
            ' Selected.
            If (Selected(0) >= 0 And Selected(0) < 8) And Selected(1) >= 0 Then
                PM_Valid = False
                Intake_Error = "Only Days of the Week can be combined"
            ElseIf (Selected(0) = 7 And Selected_Dates_PM.Count = 0) Then
                PM_Valid = False

                Intake_Error = "Select at least 1 date with the Custom Dates"

            Else
                PM_Valid = True
            End If
        Else
            PM_Valid = False
        End If
        '
        If PM_QTY_Empty = True And DrugInfo.Noon_Qty.Value = 0 Then
            DrugInfo.Noon_Qty.BackColor = Color.White
            DrugInfo.Noon_ListBox.BackColor = Color.White
        ElseIf PM_Valid And DrugInfo.Noon_Qty.Value = 0 Then
            DrugInfo.Noon_Qty.BackColor = Color.Yellow
            Intake_Error = "Specify a Qty if intake Times are provided"
            ' With times picked but no quantity, the noon list turns PowderBlue while the quantity
            ' turns yellow.
            DrugInfo.Noon_ListBox.BackColor = Color.PowderBlue
        ElseIf DrugInfo.Noon_Qty.Value > 0 And PM_QTY_Empty = True Then
            DrugInfo.Noon_ListBox.BackColor = Color.Yellow
            Intake_Error = "Specify Intake Times when Qty is provided"
            DrugInfo.Noon_Qty.BackColor = Color.PowderBlue
        ElseIf PM_C = True And Valid_PM_Custom_dates = False Then
            DrugInfo.Noon_ListBox.BackColor = Color.Coral
            Intake_Error = "Specify at least 1 Valid Custom Date"
        ElseIf DrugInfo.Noon_Qty.Value > 0 And PM_QTY_Empty = False Then
            DrugInfo.Noon_Qty.BackColor = Color.PowderBlue
            If PM_Valid Then
                DrugInfo.Noon_ListBox.BackColor = Color.PowderBlue
            Else
                DrugInfo.Noon_ListBox.BackColor = Color.LightCoral
            End If
        End If
        '
CHECK_EV:
        '
        DrugInfo.MonthCalendar_PM.Visible = False
        ' Selected(0) here belongs to the noon slot only when PM_C is True, because PM_C is set in
        ' the same pass that refills Selected.
        If PM_C = True And Selected(0) = 7 Then
            DrugInfo.MonthCalendar_PM.Visible = True
            DrugInfo.DT_Noon.Visible = False
            DrugInfo.Mth_Noon.Visible = False
        End If
        ' Noon follows the same picker rule as the morning slot: options 1 or 2 first, or any 3 or
        ' 4.
        If PM_Valid = True And DrugInfo.Noon_Qty.Value > 0 And PM_QTY_Empty = False Then
            If Selected(0) = 1 Or Selected(0) = 2 Or PM_X > 0 Then
                DrugInfo.DT_Noon.Visible = True
            Else
                DrugInfo.DT_Noon.Visible = False
                DrugInfo.Mth_Noon.Visible = False
            End If
        ElseIf PM_QTY_Empty = True And DrugInfo.Noon_Qty.Value = 0 Then
            DrugInfo.DT_Noon.Visible = False
            DrugInfo.Mth_Noon.Visible = False
        Else
            DrugInfo.DT_Noon.Visible = False
            DrugInfo.Mth_Noon.Visible = False
        End If
        '
        '
        DrugInfo.Ev_Qty.Value = Format(DrugInfo.Ev_Qty.Value, "#0.00")
        ' The evening quantity goes through the same two-decimal round trip before it is
        ' validated.
        Dim EV_Entered As Decimal = DrugInfo.Ev_Qty.Value
        DrugInfo.Ev_Qty.UpButton()
        DrugInfo.Ev_Qty.DownButton()
        DrugInfo.Ev_Qty.Value = EV_Entered
        'VALIDATE EV_Qty
        If DrugInfo.Ev_Qty.Value > 0 Then
            ' Evening quantities use the same accepted fractional parts: 0.20–0.35, 0.50 and
            ' 0.64–0.80.
            FRACTION = Convert.ToInt32(DrugInfo.Ev_Qty.Value)
            If FRACTION <> DrugInfo.Ev_Qty.Value Then
                Dim Frctn = Convert.ToDouble(DrugInfo.Ev_Qty.Value - FRACTION)
                If (Frctn > 0 And Frctn < 0.2) Or (Frctn >= 0.36 And Frctn < 0.5) Or (Frctn < -0.36 And Frctn > -0.5) Or (Frctn <= -0.01 And Frctn >= -0.2) Then
                    EV_Valid = False
                    DrugInfo.Ev_Qty.BackColor = Color.LightCoral
                    Intake_Error = "Fraction of pill not supported. Accepted is 1/4, 1/3, 1/2, 2/3, 3/4."
                    ' This jump still runs the evening month-calendar step, because CHECK_BED sits
                    ' before it.
                    GoTo CHECK_BED
                End If
            End If
        End If
        '
        If DrugInfo.Ev_ListBox.CheckedItems.Count = 0 Then
            EV_QTY_EMpty = True
            EV_Valid = False
        Else
            EV_QTY_EMpty = False
        End If
        '
        DrugInfo.SP_xxdays.Visible = False
        ' Hidden up front and shown again only by a valid option 3 or 4 in the loop.
        DrugInfo.Mth_Ev.Visible = False
        If DrugInfo.Ev_ListBox.CheckedItems.Count > 0 Then
            For CNT = 1 To 14
                Selected(CNT) = -1
            Next

            EV_X = 0
            ' The evening custom-date results go into the SP-named flags and lists
            ' (Valid_SP_Custom_dates, Selected_Dates_SP).
            EV_C = False

            For CNT = 0 To DrugInfo.Ev_ListBox.CheckedItems.Count - 1
                Selected(CNT) = DrugInfo.Ev_ListBox.CheckedIndices(CNT)
                If DrugInfo.Ev_ListBox.CheckedIndices(CNT) = 3 Or DrugInfo.Ev_ListBox.CheckedIndices(CNT) = 4 Then EV_X = EV_X + 1
                If DrugInfo.Ev_ListBox.CheckedIndices(CNT) = 7 Then
                    EV_C = True
                    Valid_SP_Custom_dates = False
                    For X = 0 To Selected_Dates_SP.Count - 1
                        If CDate(Selected_Dates_SP(X)) >= Today Then Valid_SP_Custom_dates = True
                    Next
                End If
                If DrugInfo.Ev_ListBox.CheckedIndices(CNT) = 2 Then DrugInfo.SP_xxdays.Visible = True
                If DrugInfo.Ev_ListBox.CheckedIndices(CNT) = 3 Then
                    If DrugInfo.DT_Ev.Value.Day > 28 Then
                        EV_Valid = False
                        Intake_Error = "Dates supported are from Day 1 to 28"
                    Else
                        DrugInfo.Mth_Ev.Visible = True
                        DrugInfo.Mth_Ev.Text = "Day " & DrugInfo.DT_Ev.Value.Day.ToString & " of each Month"
                    End If
                End If
                If DrugInfo.Ev_ListBox.CheckedIndices(CNT) = 4 Then
                    If ((DrugInfo.DT_Ev.Value.Day) + 6) \ 7 > 4 Then
                        EV_Valid = False
                        Intake_Error = "Cannot support 5th Day in a month"
                    Else
                        DrugInfo.Mth_Ev.Visible = True
                        Select Case ((DrugInfo.DT_Ev.Value.Day) + 6) \ 7
                            Case 1
                                DrugInfo.Mth_Ev.Text = "1st "
                            Case 2
                                DrugInfo.Mth_Ev.Text = "2nd "
                            Case 3
                                DrugInfo.Mth_Ev.Text = "3rd "
                            Case 4
                                DrugInfo.Mth_Ev.Text = "4th "
                        End Select
                        DrugInfo.Mth_Ev.Text = DrugInfo.Mth_Ev.Text & DrugInfo.DT_Ev.Value.DayOfWeek.ToString.Substring(0, 3) & " of each Month"
                    End If
                End If
            Next
            ' Same combination rule; the custom-date emptiness test uses Selected_Dates_SP.
            If (Selected(0) >= 0 And Selected(0) < 8) And Selected(1) >= 0 Then
                EV_Valid = False
                Intake_Error = "Only Days of the Week can be combined"
            ElseIf (Selected(0) = 7 And Selected_Dates_SP.Count = 0) Then 'check the indicator for 'Custom dates' and if 0 dates have been selected
                EV_Valid = False
                Intake_Error = "Select at least 1 date with the Custom Dates"
            Else
                EV_Valid = True
            End If
        Else
            EV_Valid = False
        End If
        '
        If EV_QTY_EMpty = True And DrugInfo.Ev_Qty.Value = 0 Then
            DrugInfo.Ev_Qty.BackColor = Color.White
            DrugInfo.Ev_ListBox.BackColor = Color.White
        ElseIf EV_Valid And DrugInfo.Ev_Qty.Value = 0 Then
            DrugInfo.Ev_Qty.BackColor = Color.Yellow
            Intake_Error = "Specify a Qty if intake Times are provided"
            DrugInfo.Ev_ListBox.BackColor = Color.PowderBlue
        ElseIf DrugInfo.Ev_Qty.Value > 0 And EV_QTY_EMpty = True Then
            DrugInfo.Ev_ListBox.BackColor = Color.Yellow
            Intake_Error = "Specify Intake Times when Qty is provided"
            DrugInfo.Ev_Qty.BackColor = Color.PowderBlue
        ElseIf EV_C = True And Valid_SP_Custom_dates = False Then
            DrugInfo.Ev_ListBox.BackColor = Color.Coral
            Intake_Error = "Specify at least 1 Valid Custom Date"
        ElseIf DrugInfo.Ev_Qty.Value > 0 And EV_QTY_EMpty = False Then
            DrugInfo.Ev_Qty.BackColor = Color.PowderBlue
            If EV_Valid Then
                DrugInfo.Ev_ListBox.BackColor = Color.PowderBlue
            Else
                DrugInfo.Ev_ListBox.BackColor = Color.LightCoral
            End If
        End If
        '
CHECK_BED:
        DrugInfo.MonthCalendar_SP.Visible = False
        ' After a fraction jump, EV_C is still False, so Selected(0) from an earlier slot cannot
        ' show this calendar.
        If EV_C = True And Selected(0) = 7 Then
            DrugInfo.MonthCalendar_SP.Visible = True
            DrugInfo.DT_Ev.Visible = False
            DrugInfo.Mth_Ev.Visible = False
        End If
        '
        If EV_Valid = True And DrugInfo.Ev_Qty.Value > 0 And EV_QTY_EMpty = False Then
            ' EV_Valid is True only after the evening picks have refilled Selected, so Selected(0)
            ' is the evening value here.
            If Selected(0) = 1 Or Selected(0) = 2 Or EV_X > 0 Then
                DrugInfo.DT_Ev.Visible = True
            Else
                DrugInfo.DT_Ev.Visible = False
                DrugInfo.Mth_Ev.Visible = False
            End If
        ElseIf EV_QTY_EMpty = True And DrugInfo.Ev_Qty.Value = 0 Then
            DrugInfo.DT_Ev.Visible = False
            DrugInfo.Mth_Ev.Visible = False
        Else
            DrugInfo.DT_Ev.Visible = False
            DrugInfo.Mth_Ev.Visible = False
        End If
        '
        DrugInfo.Bed_Qty.Value = Format(DrugInfo.Bed_Qty.Value, "#0.00")
        ' The bedtime quantity uses the same round, step and restore sequence before its checks.
        Dim BED_Entered As Decimal = DrugInfo.Bed_Qty.Value
        DrugInfo.Bed_Qty.UpButton()
        DrugInfo.Bed_Qty.DownButton()
        DrugInfo.Bed_Qty.Value = BED_Entered
        'VALIDATE BED_Qty
        If DrugInfo.Bed_Qty.Value > 0 Then
            FRACTION = Convert.ToInt32(DrugInfo.Bed_Qty.Value)
            If FRACTION <> DrugInfo.Bed_Qty.Value Then
                Dim Frctn = Convert.ToDouble(DrugInfo.Bed_Qty.Value - FRACTION)
                If (Frctn > 0 And Frctn < 0.2) Or (Frctn >= 0.36 And Frctn < 0.5) Or (Frctn < -0.36 And Frctn > -0.5) Or (Frctn <= -0.01 And Frctn >= -0.2) Then
                    BED_Valid = False
                    Intake_Error = "Fraction of pill not supported. Accepted is 1/4, 1/3, 1/2, 2/3, 3/4."
                    DrugInfo.Bed_Qty.BackColor = Color.LightCoral
                    ' Jumps to the bedtime calendar step, leaving BED_QTY_Empty False for the
                    ' special-instruction checks.
                    GoTo CHECK_DATES
                End If
            End If
        End If
        '
        If DrugInfo.Bed_ListBox.CheckedItems.Count = 0 Then
            ' No bedtime picks; BED_Valid is forced False and the colours then depend on whether a
            ' quantity was entered.
            BED_QTY_Empty = True
            BED_Valid = False
        Else
            BED_QTY_Empty = False
        End If
        '
        DrugInfo.HS_xxdays.Visible = False
        DrugInfo.Mth_Bed.Visible = False
        If DrugInfo.Bed_ListBox.CheckedItems.Count > 0 Then

            For CNT = 1 To 14
                Selected(CNT) = -1
            Next
            BED_X = 0
            BED_C = False
            ' The bedtime results use the HS-named custom-date state (Selected_Dates_HS,
            ' Valid_HS_Custom_dates).
            For CNT = 0 To DrugInfo.Bed_ListBox.CheckedItems.Count - 1
                Selected(CNT) = DrugInfo.Bed_ListBox.CheckedIndices(CNT)
                If DrugInfo.Bed_ListBox.CheckedIndices(CNT) = 3 Or DrugInfo.Bed_ListBox.CheckedIndices(CNT) = 4 Then BED_X = BED_X + 1
                If DrugInfo.Bed_ListBox.CheckedIndices(CNT) = 7 Then
                    BED_C = True
                    Valid_HS_Custom_dates = False
                    For X = 0 To Selected_Dates_HS.Count - 1
                        If CDate(Selected_Dates_HS(X)) >= Today Then Valid_HS_Custom_dates = True
                    Next
                End If
                If DrugInfo.Bed_ListBox.CheckedIndices(CNT) = 2 Then DrugInfo.HS_xxdays.Visible = True
                If DrugInfo.Bed_ListBox.CheckedIndices(CNT) = 3 Then
                    If DrugInfo.DT_Bed.Value.Day > 28 Then
                        BED_Valid = False
                        Intake_Error = "Dates supported are from Day 1 to 28"
                    Else
                        DrugInfo.Mth_Bed.Visible = True
                        DrugInfo.Mth_Bed.Text = "Day " & DrugInfo.DT_Bed.Value.Day.ToString & " of each Month"
                    End If
                End If
                If DrugInfo.Bed_ListBox.CheckedIndices(CNT) = 4 Then
                    If ((DrugInfo.DT_Bed.Value.Day) + 6) \ 7 > 4 Then
                        BED_Valid = False
                        Intake_Error = "Cannot support 5th Day in a month"
                    Else
                        DrugInfo.Mth_Bed.Visible = True
                        Select Case ((DrugInfo.DT_Bed.Value.Day) + 6) \ 7
                            Case 1
                                DrugInfo.Mth_Bed.Text = "1st "
                            Case 2
                                DrugInfo.Mth_Bed.Text = "2nd "
                            Case 3
                                DrugInfo.Mth_Bed.Text = "3rd "
                            Case 4
                                DrugInfo.Mth_Bed.Text = "4th "
                        End Select
                        DrugInfo.Mth_Bed.Text = DrugInfo.Mth_Bed.Text & DrugInfo.DT_Bed.Value.DayOfWeek.ToString.Substring(0, 3) & " of each Month"
                    End If
                End If
            Next
            ' Same combination rule for the bedtime slot. This is the last slot to write Selected.
            If (Selected(0) >= 0 And Selected(0) < 8) And Selected(1) >= 0 Then
                BED_Valid = False
                Intake_Error = "Only Days of the Week can be combined"
            ElseIf Selected(0) = 7 And Selected_Dates_HS.Count = 0 Then
                BED_Valid = False
                Intake_Error = "Select at least 1 date with the Custom Dates"
            Else
                BED_Valid = True
            End If
        Else
            BED_Valid = False
        End If
        '
        If BED_QTY_Empty = True And DrugInfo.Bed_Qty.Value = 0 Then
            DrugInfo.Bed_Qty.BackColor = Color.White
            DrugInfo.Bed_ListBox.BackColor = Color.White
        ElseIf BED_Valid And DrugInfo.Bed_Qty.Value = 0 Then
            DrugInfo.Bed_Qty.BackColor = Color.Yellow
            Intake_Error = "Specify a Qty if intake Times are provided"
            DrugInfo.Bed_ListBox.BackColor = Color.PowderBlue
        ElseIf DrugInfo.Bed_Qty.Value > 0 And BED_QTY_Empty = True Then
            DrugInfo.Bed_ListBox.BackColor = Color.Yellow
            Intake_Error = "Specify Intake Times when Qty is provided"
            DrugInfo.Bed_Qty.BackColor = Color.PowderBlue
        ElseIf BED_C = True And Valid_HS_Custom_dates = False Then
            DrugInfo.Bed_ListBox.BackColor = Color.Coral
            Intake_Error = "Specify at least 1 Valid Custom Date"
        ElseIf DrugInfo.Bed_Qty.Value > 0 And BED_QTY_Empty = False Then
            DrugInfo.Bed_Qty.BackColor = Color.PowderBlue
            If BED_Valid Then
                DrugInfo.Bed_ListBox.BackColor = Color.PowderBlue
            Else
                DrugInfo.Bed_ListBox.BackColor = Color.LightCoral
            End If
        End If
        '
CHECK_DATES:
        DrugInfo.MonthCalendar_HS.Visible = False
        ' The bedtime calendar is shown only for custom dates picked in this slot.
        If BED_C = True And Selected(0) = 7 Then
            DrugInfo.MonthCalendar_HS.Visible = True
            DrugInfo.DT_Bed.Visible = False
            DrugInfo.Mth_Bed.Visible = False
        End If
        ' Last slot-level visibility step; everything after this looks across all slots.
        If BED_Valid = True And DrugInfo.Bed_Qty.Value > 0 And BED_QTY_Empty = False Then
            If Selected(0) = 1 Or Selected(0) = 2 Or BED_X > 0 Then
                DrugInfo.DT_Bed.Visible = True
            Else
                DrugInfo.DT_Bed.Visible = False
                DrugInfo.Mth_Bed.Visible = False
            End If
        ElseIf BED_QTY_Empty = True And DrugInfo.Bed_Qty.Value = 0 Then
            DrugInfo.DT_Bed.Visible = False
            DrugInfo.Mth_Bed.Visible = False
        Else
            DrugInfo.DT_Bed.Visible = False
            DrugInfo.Mth_Bed.Visible = False
        End If
        '
        OKtoPrint = True
        ' Both flags start True; each branch below clears only the one its rule concerns.
        SI_Ok = True
        ' Checking both boxes clears both flags, so both check boxes turn LightCoral.
        If DrugInfo.Special_Instr_Check.Checked = True And DrugInfo.PRN_Check.Checked = True Then
            SI_Ok = False
            OKtoPrint = False
            Intake_Error = "Cannot Supply PRN and Special instructions at the same time"
        ElseIf DrugInfo.Special_Instr_Check.Checked = True Then
            ' A slot counts as used if it has any pick or a quantity above 0. For example, Bed_Qty
            ' 1 with nothing checked still blocks special instructions.
            If AM_QTY_Empty = False Or DrugInfo.AM_Qty.Value > 0 _
                    Or PM_QTY_Empty = False _
                    Or DrugInfo.Noon_Qty.Value > 0 Or EV_QTY_EMpty = False _
                    Or DrugInfo.Ev_Qty.Value > 0 Or BED_QTY_Empty = False Or DrugInfo.Bed_Qty.Value > 0 _
                    Then
                SI_Ok = False
                Intake_Error = "Special instructions must be used alone"
            End If
        ElseIf DrugInfo.PRN_Check.Checked = True Then
            ' PRN follows the same rule as special instructions, but a conflict clears OKtoPrint
            ' instead of SI_Ok.
            If AM_QTY_Empty = False Or DrugInfo.AM_Qty.Value > 0 _
                    Or PM_QTY_Empty = False _
                    Or DrugInfo.Noon_Qty.Value > 0 Or EV_QTY_EMpty = False _
                    Or DrugInfo.Ev_Qty.Value > 0 Or BED_QTY_Empty = False Or DrugInfo.Bed_Qty.Value > 0 _
                    Then
                OKtoPrint = False
                Intake_Error = "PRN must be used alone"
            End If
        ElseIf DrugInfo.PRN_Check.Checked = False And DrugInfo.Special_Instr_Check.Checked = False And AM_QTY_Empty = True And PM_QTY_Empty = True And EV_QTY_EMpty = True And BED_QTY_Empty = True Then
            ' Only the message is set here; neither flag is cleared, but the non-empty message
            ' still hides navigation below.
            Intake_Error = "No Intake Times Specified - Please Select a Valid Intake Time"
        End If
        '
        If DrugInfo.PRN_Qty.Value > 0 Then
            ' PRN_Qty gets the same fraction rule without the two-decimal rounding first. A
            ' failure clears OKtoPrint even when PRN is not checked.
            FRACTION = Convert.ToInt32(DrugInfo.PRN_Qty.Value)
            If FRACTION <> DrugInfo.PRN_Qty.Value Then
                Dim Frctn = Convert.ToDouble(DrugInfo.PRN_Qty.Value - FRACTION)
                If (Frctn > 0 And Frctn < 0.2) Or (Frctn >= 0.36 And Frctn < 0.5) Or (Frctn < -0.36 And Frctn > -0.5) Or (Frctn <= -0.01 And Frctn >= -0.2) Then
                    OKtoPrint = False
                    Intake_Error = "Fraction of pill not supported. Accepted is 1/4, 1/3, 1/2, 2/3, 3/4."
                    DrugInfo.PRN_Qty.BackColor = Color.LightCoral
                End If
            End If
        End If

        ' Edit permission is reapplied on every run, independent of the validation result.
        DrugInfo.PROFILE_ONLY.Enabled = Can_Edit
        DrugInfo.Treatment.Enabled = Can_Edit
        ' The patient form may not exist, so its fields are touched only when PatientInfo is set.
        If Not PatientInfo Is Nothing Then
            PatientInfo.Allergies.Enabled = Can_Edit
            PatientInfo.Patient_Comment.Enabled = Can_Edit
            PatientInfo.Other_Info.Enabled = Can_Edit
            PatientInfo.Diagnosis.Enabled = Can_Edit
        End If

        ' A LightCoral box marks a special-instruction conflict found above.
        If SI_Ok = True Then
            DrugInfo.Special_Instr_Check.BackColor = Color.PowderBlue
        Else
            DrugInfo.Special_Instr_Check.BackColor = Color.LightCoral
        End If
        ' The print process text is set only while PRN is checked and no PRN conflict or bad PRN
        ' fraction was found.
        If OKtoPrint = False Then
            DrugInfo.PRN_Check.BackColor = Color.LightCoral
        Else
            DrugInfo.PRN_Check.BackColor = Color.PowderBlue
            If DrugInfo.PRN_Check.Checked = True Then
                ' A drug form that Valid_Drug_Form rejects always gets "Never Print in Blisters",
                ' whatever is stored for this intake.
                If Cmn_NonSQL.Valid_Drug_Form(DrugInfo.Drug_Form_List.Text, Config.Common) = False Then
                    DrugInfo.SPC_Process.Text = "Never Print in Blisters"
                ElseIf SPC_Process_List(Cur_Intake_No) = Return_SPC_Process_Abbrev("Never Print in Blisters") Then
                    DrugInfo.SPC_Process.Text = "Never Print in Blisters"
                ElseIf SPC_Process_List(Cur_Intake_No) = Return_SPC_Process_Abbrev("Always Print alone on a Separate Page") Then
                    DrugInfo.SPC_Process.Text = "Always Print alone on a Separate Page"
                Else
                    ' Any other stored value falls back to printing alone on a separate page.
                    DrugInfo.SPC_Process.Text = "Always Print alone on a Separate Page"
                End If
            End If
        End If
        If Cur_Intake_No = 0 Then
            ' Intake numbers start at 0, so the first intake has no previous one.
            DrugInfo.Previous_Time.Visible = False
        Else
            DrugInfo.Previous_Time.Visible = True
        End If
        '
        If Cur_Intake_No >= AM_Intake_List.Count - 1 Then
            ' Cur_Intake_No indexes AM_Intake_List; at the last index there is no next intake.
            DrugInfo.Next_Time.Visible = False
        Else
            DrugInfo.Next_Time.Visible = True
        End If
        '
        If AM_Intake_List.Count = 1 Then
            ' A lone intake cannot be deleted.
            DrugInfo.Delete_Current.Visible = False
        Else
            DrugInfo.Delete_Current.Visible = True
        End If
        '
        If Intake_Error.Trim.Length > 0 Then
            ' Runs after the lines above, so any message overrides their choices and keeps the
            ' user on this intake until it validates.
            DrugInfo.Previous_Time.Visible = False
            DrugInfo.New_Time.Visible = False
            DrugInfo.Next_Time.Visible = False
        Else
            ' New intakes can be added until the list holds 8.
            If AM_Intake_List.Count = 8 Then
                DrugInfo.New_Time.Visible = False
            Else
                DrugInfo.New_Time.Visible = True
            End If
            '
        End If
        '
        If AM_Intake_List.Count > 1 Then
            ' The grid is shown and filled only when there is more than one intake to compare.
            DrugInfo.DataGrid1.Visible = True
            Show_Intake_Grid()
        Else
            DrugInfo.DataGrid1.Visible = False
        End If
        '
        Apply_Button_Views()
        ' Runs after Apply_Button_Views, as the last step.
        Set_Text_buttons()

    End Sub


End Module
