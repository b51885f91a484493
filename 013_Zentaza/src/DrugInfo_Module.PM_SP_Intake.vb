' Decodes an encoded intake-time string into the schedule controls of the DrugInfo form, once for
' the PM slot (Noon_ListBox, Noon_Qty, DT_Noon, PM_xxdays, Selected_Dates_PM) and once for the SP
' slot (the Ev controls, SP_xxdays, Selected_Dates_SP). Each sub first resets its checkboxes,
' quantity, repeat count and date controls. It then looks for one schedule code in the string,
' checks the matching list items, and fills the date picker or the selected-date list. It cuts the
' string down to its leading quantity, which the Show_Qty label writes into the quantity box. The
' reset has to run first because the branches only ever check items.
Partial Module DrugInfo_Module

    ''' <summary>
    ''' The leading part of the string is the dose quantity, and a code after it (SPC, ODDS, EVEN,
    ''' MTH, "~" or day abbreviations) picks the schedule. The list box must hold at least 15 items,
    ''' since each index from 0 to 14 is written. Text matching no code ends with no item checked
    ''' and quantity 0.
    ''' </summary>
    Public Sub Show_PM_Intake_Time(Int_Time As String)

        Dim i As Integer
        Dim pos As Integer
        Dim pos2 As Integer
        Dim week_abbrev As String
        Dim cnt As Integer
        Dim day_of_week As Integer

        '---------------------------------------------------------------------------------------------

        'reset values
        '---------------------------------------------------------------------------------------------
        For i = 0 To 14
            ' Clearing matters because the branches below only check items and never uncheck them,
            ' so a previously shown schedule would otherwise remain.
            DrugInfo.Noon_ListBox.SetItemChecked(i, False)
        Next
        ' 3 is the repeat interval shown when the string has no SPC repeat code. The picker starts
        ' hidden, and only the SPC and MTH branches make it visible again.
        DrugInfo.PM_xxdays.Value = 3
        DrugInfo.Noon_Qty.Value = 0
        DrugInfo.DT_Noon.Visible = False
        DrugInfo.MonthCalendar_PM.Visible = False
        '---------------------------------------------------------------------------------------------

        'separate string into components and use them to set checkbox, datetimepicker, numericupdown values
        '--------------------------------------------------------------------------------------------------

        If Int_Time.StartsWith("PRN") = True Or Int_Time.StartsWith("XXXX") = True Then
            ' PRN and XXXX strings are not numeric, so Show_Qty leaves the quantity at 0 with no
            ' item checked.
            GoTo Show_Qty
        End If

        ' A plain number is a single dose. "2" checks item 0 and Show_Qty puts 2 in Noon_Qty,
        ' while "0" checks nothing and leaves 0.
        If IsNumeric(Int_Time) = True Then

            If CSng(Int_Time) <> 0 Then
                'Checkbox at index 0 is single dose
                DrugInfo.Noon_ListBox.SetItemChecked(0, True)
            End If

            GoTo Show_Qty

        End If

        ' IndexOf > 0 needs at least one character, the quantity, before the code, so a string
        ' starting with SPC is not taken here. Codes are tried in the order SPC, ODDS, EVEN, MTH,
        ' "~", so only the first one found is decoded.
        If Int_Time.IndexOf("SPC") > 0 Then
            pos = Int_Time.IndexOf("SPC")

            ' The two characters after SPC are either "02" for one special date or a repeat
            ' interval in days. The six characters right after them go to Return_Date to fill the
            ' picker.
            If Int_Time.Substring(pos + 3, 2) = "02" Then

                'Checkbox at index 1 is special
                DrugInfo.Noon_ListBox.SetItemChecked(1, True)
                DrugInfo.DT_Noon.Visible = True
                'create a date from the string
                DrugInfo.DT_Noon.Value = Cmn_NonSQL.Return_Date(Int_Time.Substring(pos + 5, 6), #12/31/2099#)
                ' Cutting at the code leaves only the quantity text for Show_Qty, e.g. "1" from a
                ' string starting "1SPC02".
                Int_Time = Int_Time.Substring(0, pos)

            Else
                ' A string starting "1SPC07" sets the interval to 7, checks item 2 and later
                ' leaves Int_Time as "1".
                DrugInfo.PM_xxdays.Value = CDec(Int_Time.Substring(pos + 3, 2))
                DrugInfo.PM_xxdays.Visible = True

                'Checkbox at index 2 is special and repeat
                DrugInfo.Noon_ListBox.SetItemChecked(2, True)
                DrugInfo.DT_Noon.Visible = True
                'create a date from the string
                DrugInfo.DT_Noon.Value = Cmn_NonSQL.Return_Date(Int_Time.Substring(pos + 5, 6), #12/31/2099#)
                Int_Time = Int_Time.Substring(0, pos)

            End If

        ElseIf Int_Time.IndexOf("ODDS") > 0 Then

            ' ODDS and EVEN carry no date, so "2ODDS" checks item 5 and leaves "2" as the
            ' quantity.
            pos = Int_Time.IndexOf("ODDS")
            'Checkbox at index 5 is odds
            DrugInfo.Noon_ListBox.SetItemChecked(5, True)
            Int_Time = Int_Time.Substring(0, pos)


        ElseIf Int_Time.IndexOf("EVEN") > 0 Then

            pos = Int_Time.IndexOf("EVEN")
            'Checkbox at index 6 is evens
            DrugInfo.Noon_ListBox.SetItemChecked(6, True)
            Int_Time = Int_Time.Substring(0, pos)


        Else
            ' MTH marks a monthly schedule: a fixed day of the month when DY is present, otherwise
            ' the nth weekday. In both forms one character sits between "MTH" and the number,
            ' which is why the reads start at pos + 4.
            If Int_Time.IndexOf("MTH") > 0 Then

                If Int_Time.IndexOf("DY") > 0 Then
                    'Checkbox at index 3 is qty in week of month
                    DrugInfo.Noon_ListBox.SetItemChecked(3, True)
                    pos = Int_Time.IndexOf("MTH")
                    pos2 = Int_Time.IndexOf("DY")
                    ' The day number lies between that character and "DY" and is padded to two
                    ' digits after the four-digit current year and two-digit month. With MTH at 1
                    ' and DY at 6, the day text is the single character at 5, so "5" becomes "05",
                    ' the fifth of the current month.
                    DrugInfo.DT_Noon.Value = Cmn_NonSQL.Return_Date(Now.Year.ToString & Now.Month.ToString.PadLeft(2, "0"c) & Int_Time.Substring(pos + 4, pos2 - pos - 4).PadLeft(2, "0"c), #12/31/2099#)
                Else
                    pos = Int_Time.IndexOf("MTH")
                    ' The weekday form ends with a two-letter abbreviation and one more character.
                    ' Wrapping the two letters in parentheses must equal one of the *_Abbrev
                    ' values exactly. If none matches, day_of_week keeps its initial 0 and Sunday
                    ' is used.
                    week_abbrev = "(" & Int_Time.Substring(Int_Time.Length - 3, 2) & ")"

                    If week_abbrev = Sat_Abbrev Then
                        day_of_week = 6  'weekday starts week with 0 = Sunday
                    ElseIf week_abbrev = Sun_Abbrev Then
                        day_of_week = 0
                    ElseIf week_abbrev = Mon_Abbrev Then
                        day_of_week = 1
                    ElseIf week_abbrev = Tue_Abbrev Then
                        day_of_week = 2
                    ElseIf week_abbrev = Wed_Abbrev Then
                        day_of_week = 3
                    ElseIf week_abbrev = Thu_Abbrev Then
                        day_of_week = 4
                    ElseIf week_abbrev = Fri_Abbrev Then
                        day_of_week = 5
                    End If

                    cnt = 0
                    ' Steps the picker through days 1 to 28 of the current month, counting days of
                    ' the wanted weekday, and stops at the nth one, where n is the digit after
                    ' MTH's separator. For n = 2 and Tuesday it stops between day 8 and 14.
                    ' Because 28 days hold exactly four of each weekday, an n above 4 is never
                    ' reached and the picker stays on day 28.
                    For i = 1 To 28
                        DrugInfo.DT_Noon.Value = Cmn_NonSQL.Return_Date(Now.Year.ToString & Now.Month.ToString.PadLeft(2, "0"c) & i.ToString.PadLeft(2, "0"c), #12/31/2099#)
                        If DrugInfo.DT_Noon.Value.DayOfWeek = day_of_week Then
                            cnt += 1
                            ' cnt is compared with a one-character string, so the digit is
                            ' converted implicitly before the comparison.
                            If cnt = Int_Time.Substring(pos + 4, 1) Then
                                Exit For
                            End If
                        End If
                    Next

                    'Checkbox at index 4 is same day/time each week
                    DrugInfo.Noon_ListBox.SetItemChecked(4, True)

                End If

                ' Both monthly forms show the picker and keep only the text before MTH as the
                ' quantity.
                DrugInfo.DT_Noon.Visible = True
                pos = Int_Time.IndexOf("MTH")
                Int_Time = Int_Time.Substring(0, pos)

            ElseIf Int_Time.IndexOf("~") > 0 Then
                'Checkbox at index 7 is flexible schedule
                DrugInfo.Noon_ListBox.SetItemChecked(7, True)
                ' Clearing first means the list holds only dates decoded from this string.
                Selected_Dates_PM.Clear()
                ' Everything after the first "~" is split on ":" into date texts, and the text
                ' before the "~" becomes the quantity.
                Dim arDates() As String = Split(Int_Time.Substring(Int_Time.IndexOf("~") + 1, Int_Time.Length - Int_Time.IndexOf("~") - 1), ":")
                Int_Time = Int_Time.Substring(0, Int_Time.IndexOf("~"))
                For i = 0 To arDates.Length - 1
                    ' Only dates from today onward are kept. An entry that makes Return_Date throw
                    ' is skipped without stopping the loop.
                    Try
                        If Cmn_NonSQL.Return_Date(arDates(i), #12/31/2099#).Date >= Today.Date Then
                            Selected_Dates_PM.Add(Cmn_NonSQL.Return_Date(arDates(i), #12/31/2099#))
                        End If
                    Catch ex As Exception

                    End Try
                Next

                ' Split returns at least one element even for empty text, so this runs whenever no
                ' date survived. It adds a date two days in the past, so the list is not left
                ' empty.
                If arDates.Length > 0 And Selected_Dates_PM.Count = 0 Then
                    Selected_Dates_PM.Add(Today.AddDays(-2))
                End If

            Else

                'Checkbox at index 8 to 14 are specific days of the week (9 is Mon)
                If Int_Time.Contains(Mon_Abbrev) = True Or
                Int_Time.Contains(Tue_Abbrev) = True Or
                Int_Time.Contains(Wed_Abbrev) = True Or
                Int_Time.Contains(Thu_Abbrev) = True Or
                Int_Time.Contains(Fri_Abbrev) = True Or
                Int_Time.Contains(Sat_Abbrev) = True Or
                Int_Time.Contains(Sun_Abbrev) = True Then

                    ' These strings look like a quantity followed by parenthesised abbreviations,
                    ' so the text before the first "(" is read as the quantity and the rest kept.
                    ' With no "(" pos1 is -1 and Substring throws, and the catch then leaves the
                    ' quantity at 0 and Int_Time unchanged.
                    Try
                        Dim pos1 As Integer = Int_Time.IndexOf("(")
                        DrugInfo.Noon_Qty.Value = CSng(Int_Time.Substring(0, pos1))
                        Int_Time = Int_Time.Substring(pos1, Int_Time.Length - pos1)
                    Catch ex As Exception

                    End Try
                End If

                ' Each abbreviation found checks its item and is removed. Sunday uses 8, Monday 9
                ' and Saturday 14, while Tuesday to Friday use the Chk_ indexes.
                If Int_Time.Contains(Mon_Abbrev) = True Then
                    DrugInfo.Noon_ListBox.SetItemChecked(9, True)
                    Int_Time = Int_Time.Replace(Mon_Abbrev, "")
                End If
                If Int_Time.Contains(Tue_Abbrev) = True Then
                    DrugInfo.Noon_ListBox.SetItemChecked(Chk_Tue, True)
                    Int_Time = Int_Time.Replace(Tue_Abbrev, "")
                End If
                If Int_Time.Contains(Wed_Abbrev) = True Then
                    DrugInfo.Noon_ListBox.SetItemChecked(Chk_Wed, True)
                    Int_Time = Int_Time.Replace(Wed_Abbrev, "")
                End If
                If Int_Time.Contains(Thu_Abbrev) = True Then
                    DrugInfo.Noon_ListBox.SetItemChecked(Chk_Thu, True)
                    Int_Time = Int_Time.Replace(Thu_Abbrev, "")
                End If
                If Int_Time.Contains(Fri_Abbrev) = True Then
                    DrugInfo.Noon_ListBox.SetItemChecked(Chk_Fri, True)
                    Int_Time = Int_Time.Replace(Fri_Abbrev, "")
                End If
                If Int_Time.Contains(Sat_Abbrev) = True Then
                    DrugInfo.Noon_ListBox.SetItemChecked(14, True)
                    Int_Time = Int_Time.Replace(Sat_Abbrev, "")
                End If
                If Int_Time.Contains(Sun_Abbrev) = True Then
                    DrugInfo.Noon_ListBox.SetItemChecked(8, True)
                    Int_Time = Int_Time.Replace(Sun_Abbrev, "")
                End If

                ' The quantity was already stored above, so Int_Time is replaced with it. If no
                ' abbreviation was found it is still the reset 0, and Show_Qty ends with 0.
                Int_Time = CStr(DrugInfo.Noon_Qty.Value)


            End If
        End If

' All paths arrive here with Int_Time holding just the quantity text, and "0" or non-numeric text
' gives 0.
Show_Qty:
        If Int_Time <> "0" And IsNumeric(Int_Time) Then
            Try
                ' A CDec overflow, or a value outside the control's Minimum–Maximum range
                ' (NumericUpDown throws ArgumentOutOfRangeException), falls back to 0.
                DrugInfo.Noon_Qty.Value = CDec(Int_Time)
            Catch ex As Exception
                DrugInfo.Noon_Qty.Value = 0
            End Try
        Else
            DrugInfo.Noon_Qty.Value = 0
        End If

        '--------------------------------------------------------------------------------

    End Sub

    ''' <summary>
    ''' Performs the same decoding as Show_PM_Intake_Time, but writes to Ev_ListBox, Ev_Qty, DT_Ev,
    ''' SP_xxdays and Selected_Dates_SP. Any change to the string format has to be made in both
    ''' subs.
    ''' </summary>
    Public Sub Show_SP_Intake_Time(Int_Time As String)

        Dim i As Integer
        Dim pos As Integer
        Dim pos2 As Integer
        Dim week_abbrev As String
        Dim cnt As Integer
        Dim day_of_week As Integer

        '---------------------------------------------------------------------------------------------

        'reset values
        '---------------------------------------------------------------------------------------------
        For i = 0 To 14
            ' The same full reset is needed because later branches only set items to checked.
            DrugInfo.Ev_ListBox.SetItemChecked(i, False)
        Next
        DrugInfo.SP_xxdays.Value = 3
        DrugInfo.Ev_Qty.Value = 0
        DrugInfo.DT_Ev.Visible = False
        DrugInfo.MonthCalendar_SP.Visible = False
        '---------------------------------------------------------------------------------------------

        'separate string into components and use them to set checkbox, datetimepicker, numericupdown values
        '--------------------------------------------------------------------------------------------------

        If Int_Time.StartsWith("PRN") = True Or Int_Time.StartsWith("XXXX") = True Then
            GoTo Show_Qty
        End If

        ' A nonzero plain number checks item 0, and Show_Qty copies it into Ev_Qty.
        If IsNumeric(Int_Time) = True Then

            If CSng(Int_Time) <> 0 Then
                'Checkbox at index 0 is single dose
                DrugInfo.Ev_ListBox.SetItemChecked(0, True)
            End If

            GoTo Show_Qty

        End If

        ' A string beginning "3SPC02" followed by six date characters checks item 1, shows DT_Ev
        ' and leaves "3" as the quantity.
        If Int_Time.IndexOf("SPC") > 0 Then
            pos = Int_Time.IndexOf("SPC")

            If Int_Time.Substring(pos + 3, 2) = "02" Then

                'Checkbox at index 1 is special
                DrugInfo.Ev_ListBox.SetItemChecked(1, True)
                DrugInfo.DT_Ev.Visible = True
                'create a date from the string
                DrugInfo.DT_Ev.Value = Cmn_NonSQL.Return_Date(Int_Time.Substring(pos + 5, 6), #12/31/2099#)
                Int_Time = Int_Time.Substring(0, pos)

            Else
                ' Any code other than "02" is taken as a two-digit repeat interval in days.
                DrugInfo.SP_xxdays.Value = CDec(Int_Time.Substring(pos + 3, 2))
                DrugInfo.SP_xxdays.Visible = True

                'Checkbox at index 2 is special and repeat
                DrugInfo.Ev_ListBox.SetItemChecked(2, True)
                DrugInfo.DT_Ev.Visible = True
                'create a date from the string
                DrugInfo.DT_Ev.Value = Cmn_NonSQL.Return_Date(Int_Time.Substring(pos + 5, 6), #12/31/2099#)
                Int_Time = Int_Time.Substring(0, pos)

            End If

        ElseIf Int_Time.IndexOf("ODDS") > 0 Then

            ' As in the PM decoding, the text before ODDS or EVEN is the quantity.
            pos = Int_Time.IndexOf("ODDS")
            'Checkbox at index 5 is odds
            DrugInfo.Ev_ListBox.SetItemChecked(5, True)
            Int_Time = Int_Time.Substring(0, pos)


        ElseIf Int_Time.IndexOf("EVEN") > 0 Then

            pos = Int_Time.IndexOf("EVEN")
            'Checkbox at index 6 is evens
            DrugInfo.Ev_ListBox.SetItemChecked(6, True)
            Int_Time = Int_Time.Substring(0, pos)


        Else
            ' pos + 4 skips "MTH" and the one separator character before the number.
            If Int_Time.IndexOf("MTH") > 0 Then

                If Int_Time.IndexOf("DY") > 0 Then
                    'Checkbox at index 3 is qty in week of month
                    DrugInfo.Ev_ListBox.SetItemChecked(3, True)
                    pos = Int_Time.IndexOf("MTH")
                    pos2 = Int_Time.IndexOf("DY")
                    ' Builds the current year and month plus the padded day number, e.g. day text
                    ' "12" is used as is and "7" becomes "07".
                    DrugInfo.DT_Ev.Value = Cmn_NonSQL.Return_Date(Now.Year.ToString & Now.Month.ToString.PadLeft(2, "0"c) & Int_Time.Substring(pos + 4, pos2 - pos - 4).PadLeft(2, "0"c), #12/31/2099#)
                Else
                    pos = Int_Time.IndexOf("MTH")
                    week_abbrev = "(" & Int_Time.Substring(Int_Time.Length - 3, 2) & ")"

                    If week_abbrev = Sat_Abbrev Then
                        day_of_week = 6  'weekday starts week with 0 = Sunday
                    ElseIf week_abbrev = Sun_Abbrev Then
                        day_of_week = 0
                    ElseIf week_abbrev = Mon_Abbrev Then
                        day_of_week = 1
                    ElseIf week_abbrev = Tue_Abbrev Then
                        day_of_week = 2
                    ElseIf week_abbrev = Wed_Abbrev Then
                        day_of_week = 3
                    ElseIf week_abbrev = Thu_Abbrev Then
                        day_of_week = 4
                    ElseIf week_abbrev = Fri_Abbrev Then
                        day_of_week = 5
                    End If

                    cnt = 0
                    For i = 1 To 28
                        ' Each day 1 to 28 is tried through the picker. This date text puts the
                        ' last two digits of the year ahead of the padded month and day.
                        DrugInfo.DT_Ev.Value = Cmn_NonSQL.Return_Date(Now.Year.ToString.Substring(2, 2) & Now.Month.ToString.PadLeft(2, "0"c) & i.ToString.PadLeft(2, "0"c), #12/31/2099#)
                        If DrugInfo.DT_Ev.Value.DayOfWeek = day_of_week Then
                            cnt += 1
                            ' If the ordinal is never reached, the loop ends with the picker on
                            ' day 28.
                            If cnt = Int_Time.Substring(pos + 4, 1) Then
                                Exit For
                            End If
                        End If
                    Next

                    'Checkbox at index 4 is same day/time each week
                    DrugInfo.Ev_ListBox.SetItemChecked(4, True)

                End If

                DrugInfo.DT_Ev.Visible = True
                pos = Int_Time.IndexOf("MTH")
                Int_Time = Int_Time.Substring(0, pos)

            ElseIf Int_Time.IndexOf("~") > 0 Then
                'Checkbox at index 7 is flexible schedule
                DrugInfo.Ev_ListBox.SetItemChecked(7, True)
                ' The SP list is refilled only from the dates after "~".
                Selected_Dates_SP.Clear()
                Dim arDates() As String = Split(Int_Time.Substring(Int_Time.IndexOf("~") + 1, Int_Time.Length - Int_Time.IndexOf("~") - 1), ":")
                Int_Time = Int_Time.Substring(0, Int_Time.IndexOf("~"))
                For i = 0 To arDates.Length - 1
                    Try
                        ' Past dates are dropped, and unparsable entries are skipped by the empty
                        ' catch.
                        If Cmn_NonSQL.Return_Date(arDates(i), #12/31/2099#).Date >= Today.Date Then
                            Selected_Dates_SP.Add(Cmn_NonSQL.Return_Date(arDates(i), #12/31/2099#))
                        End If
                    Catch ex As Exception

                    End Try
                Next

                ' A date two days back is added when none of the listed dates is today or later.
                If arDates.Length > 0 And Selected_Dates_SP.Count = 0 Then
                    Selected_Dates_SP.Add(Today.AddDays(-2))
                End If

            Else

                'Checkbox at index 8 to 14 are specific days of the week (9 is Mon)
                If Int_Time.Contains(Mon_Abbrev) = True Or
                Int_Time.Contains(Tue_Abbrev) = True Or
                Int_Time.Contains(Wed_Abbrev) = True Or
                Int_Time.Contains(Thu_Abbrev) = True Or
                Int_Time.Contains(Fri_Abbrev) = True Or
                Int_Time.Contains(Sat_Abbrev) = True Or
                Int_Time.Contains(Sun_Abbrev) = True Then

                    ' Reads the quantity before the first "(". A missing "(" or non-numeric prefix
                    ' leaves Ev_Qty at its reset 0.
                    Try
                        Dim pos1 As Integer = Int_Time.IndexOf("(")
                        DrugInfo.Ev_Qty.Value = CSng(Int_Time.Substring(0, pos1))
                        Int_Time = Int_Time.Substring(pos1, Int_Time.Length - pos1)
                    Catch ex As Exception

                    End Try
                End If

                ' Items 8 to 14 follow Sunday to Saturday, as in the PM decoding.
                If Int_Time.Contains(Mon_Abbrev) = True Then
                    DrugInfo.Ev_ListBox.SetItemChecked(9, True)
                    Int_Time = Int_Time.Replace(Mon_Abbrev, "")
                End If
                If Int_Time.Contains(Tue_Abbrev) = True Then
                    DrugInfo.Ev_ListBox.SetItemChecked(Chk_Tue, True)
                    Int_Time = Int_Time.Replace(Tue_Abbrev, "")
                End If
                If Int_Time.Contains(Wed_Abbrev) = True Then
                    DrugInfo.Ev_ListBox.SetItemChecked(Chk_Wed, True)
                    Int_Time = Int_Time.Replace(Wed_Abbrev, "")
                End If
                If Int_Time.Contains(Thu_Abbrev) = True Then
                    DrugInfo.Ev_ListBox.SetItemChecked(Chk_Thu, True)
                    Int_Time = Int_Time.Replace(Thu_Abbrev, "")
                End If
                If Int_Time.Contains(Fri_Abbrev) = True Then
                    DrugInfo.Ev_ListBox.SetItemChecked(Chk_Fri, True)
                    Int_Time = Int_Time.Replace(Fri_Abbrev, "")
                End If
                If Int_Time.Contains(Sat_Abbrev) = True Then
                    DrugInfo.Ev_ListBox.SetItemChecked(14, True)
                    Int_Time = Int_Time.Replace(Sat_Abbrev, "")
                End If
                If Int_Time.Contains(Sun_Abbrev) = True Then
                    DrugInfo.Ev_ListBox.SetItemChecked(8, True)
                    Int_Time = Int_Time.Replace(Sun_Abbrev, "")
                End If

                ' Feeds the stored quantity back through Show_Qty, so it ends unchanged, or 0 when
                ' nothing was parsed.
                Int_Time = CStr(DrugInfo.Ev_Qty.Value)


            End If
        End If

Show_Qty:
        ' "0", empty or non-numeric text sets 0.
        If Int_Time <> "0" And IsNumeric(Int_Time) Then
            Try
                ' A value the control rejects is replaced by 0.
                DrugInfo.Ev_Qty.Value = CDec(Int_Time)
            Catch ex As Exception
                DrugInfo.Ev_Qty.Value = 0
            End Try
        Else
            DrugInfo.Ev_Qty.Value = 0
        End If

        '--------------------------------------------------------------------------------

    End Sub

End Module
