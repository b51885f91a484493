' Decodes a stored morning intake string into the AM controls of the DrugInfo form and reloads
' per-intake processing codes from the patient's med grid. Show_AM_Intake_Time resets the AM
' controls and ticks AM_ListBox items for the schedule token it finds: SPC, ODDS, EVEN, MTH, a "~"
' date list or weekday abbreviations. It then ends at Show_Qty, where the numeric text left over
' becomes the AM quantity. Reset_SPC_Process updates the shared SPC_Process_List from the selected
' or newly added grid row and shows one intake's code.
Partial Module DrugInfo_Module

    ''' <summary>
    ''' Morning counterpart of Show_PM_Intake_Time (AM controls, AM_xxdays, Selected_Dates_AM) for
    ''' intake Int_No.
    ''' </summary>
    Public Sub Show_AM_Intake_Time(Int_Time As String, Int_No As Integer)

        Dim i As Integer
        Dim pos As Integer
        Dim pos2 As Integer
        Dim week_abbrev As String
        Dim cnt As Integer
        Dim day_of_week As Integer


        ' All 15 items are cleared and the defaults restored, so nothing from the previously shown
        ' intake remains.
        For i = 0 To 14
            DrugInfo.AM_ListBox.SetItemChecked(i, False)
        Next
        DrugInfo.AM_xxdays.Value = 3
        DrugInfo.AM_Qty.Value = 0
        DrugInfo.DT_Am.Visible = False
        DrugInfo.MonthCalendar_AM.Visible = False


        ' PRN and XXXX strings are not numeric, so Show_Qty sets the quantity to 0.
        If Int_Time.StartsWith("PRN") = True Or Int_Time.StartsWith("XXXX") = True Then
            GoTo Show_Qty
        End If

        ' A plain number is a quantity: "1.5" ticks item 0 and shows 1.5, while "0" ticks nothing.
        If IsNumeric(Int_Time) = True Then

            If CSng(Int_Time) <> 0 Then
                DrugInfo.AM_ListBox.SetItemChecked(0, True)
            End If

            GoTo Show_Qty

        End If

        ' IndexOf must be above 0, so a token at the very start is not taken as a schedule. The
        ' text before each token is kept as the quantity.
        If Int_Time.IndexOf("SPC") > 0 Then
            pos = Int_Time.IndexOf("SPC")

            ' "02" after SPC ticks item 1; any other pair is the day interval for item 2. The next
            ' six characters go to Return_Date for DT_Am. Example: "2SPC05" plus six date
            ' characters gives interval 5 and quantity 2.
            If Int_Time.Substring(pos + 3, 2) = "02" Then

                DrugInfo.AM_ListBox.SetItemChecked(1, True)
                DrugInfo.DT_Am.Visible = True
                DrugInfo.DT_Am.Value = Cmn_NonSQL.Return_Date(Int_Time.Substring(pos + 5, 6), #12/31/2099#)
                Int_Time = Int_Time.Substring(0, pos)

            Else
                DrugInfo.AM_xxdays.Value = CDec(Int_Time.Substring(pos + 3, 2))
                DrugInfo.AM_xxdays.Visible = True

                DrugInfo.AM_ListBox.SetItemChecked(2, True)
                DrugInfo.DT_Am.Visible = True
                DrugInfo.DT_Am.Value = Cmn_NonSQL.Return_Date(Int_Time.Substring(pos + 5, 6), #12/31/2099#)
                Int_Time = Int_Time.Substring(0, pos)

            End If

        ElseIf Int_Time.IndexOf("ODDS") > 0 Then

            pos = Int_Time.IndexOf("ODDS")
            DrugInfo.AM_ListBox.SetItemChecked(5, True)
            Int_Time = Int_Time.Substring(0, pos)


        ElseIf Int_Time.IndexOf("EVEN") > 0 Then

            pos = Int_Time.IndexOf("EVEN")
            DrugInfo.AM_ListBox.SetItemChecked(6, True)
            Int_Time = Int_Time.Substring(0, pos)


        Else
            If Int_Time.IndexOf("MTH") > 0 Then

                If Int_Time.IndexOf("DY") > 0 Then
                    DrugInfo.AM_ListBox.SetItemChecked(3, True)
                    pos = Int_Time.IndexOf("MTH")
                    pos2 = Int_Time.IndexOf("DY")
                    ' The day lies between MTH plus one character and DY. In "1MTH 15DY", pos is 1
                    ' and pos2 is 7, so Substring(5, 2) is "15" and DT_Am gets day 15 of the
                    ' current month.
                    DrugInfo.DT_Am.Value = Cmn_NonSQL.Return_Date(Now.Year.ToString & Now.Month.ToString.PadLeft(2, "0"c) & Int_Time.Substring(pos + 4, pos2 - pos - 4).PadLeft(2, "0"c), #12/31/2099#)
                Else
                    pos = Int_Time.IndexOf("MTH")
                    ' The two characters before the last one are wrapped in parentheses and
                    ' compared with the *_Abbrev values. If none matches, day_of_week stays 0,
                    ' Sunday.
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
                    ' Stops on the nth match of the weekday, where n is the digit one character
                    ' after MTH. Days 1 to 28 hold each weekday exactly four times, so an n above
                    ' 4 leaves DT_Am on day 28.
                    For i = 1 To 28
                        DrugInfo.DT_Am.Value = Cmn_NonSQL.Return_Date(Now.Year.ToString & Now.Month.ToString.PadLeft(2, "0"c) & i.ToString.PadLeft(2, "0"c), #12/31/2099#)
                        If DrugInfo.DT_Am.Value.DayOfWeek = day_of_week Then
                            cnt += 1
                            If cnt = Int_Time.Substring(pos + 4, 1) Then
                                Exit For
                            End If
                        End If
                    Next

                    DrugInfo.AM_ListBox.SetItemChecked(4, True)

                End If

                DrugInfo.DT_Am.Visible = True
                pos = Int_Time.IndexOf("MTH")
                Int_Time = Int_Time.Substring(0, pos)

            ElseIf Int_Time.IndexOf("~") > 0 Then
                DrugInfo.AM_ListBox.SetItemChecked(7, True)
                ' Dates after "~" are separated by ":". Only dates from today on are kept, and
                ' entries that Return_Date cannot handle are skipped by the empty Catch.
                Selected_Dates_AM.Clear()
                Dim arDates() As String = Split(Int_Time.Substring(Int_Time.IndexOf("~") + 1, Int_Time.Length - Int_Time.IndexOf("~") - 1), ":")
                Int_Time = Int_Time.Substring(0, Int_Time.IndexOf("~"))
                For i = 0 To arDates.Length - 1
                    Try
                        If Cmn_NonSQL.Return_Date(arDates(i), #12/31/2099#).Date >= Today.Date Then
                            Selected_Dates_AM.Add(Cmn_NonSQL.Return_Date(arDates(i), #12/31/2099#))
                        End If
                    Catch ex As Exception

                    End Try
                Next

                ' If no listed date is kept, a date two days back is added, so Selected_Dates_AM
                ' is not empty.
                If arDates.Length > 0 And Selected_Dates_AM.Count = 0 Then
                    Selected_Dates_AM.Add(Today.AddDays(-2))
                End If

            Else

                If Int_Time.Contains(Mon_Abbrev) = True Or
                Int_Time.Contains(Tue_Abbrev) = True Or
                Int_Time.Contains(Wed_Abbrev) = True Or
                Int_Time.Contains(Thu_Abbrev) = True Or
                Int_Time.Contains(Fri_Abbrev) = True Or
                Int_Time.Contains(Sat_Abbrev) = True Or
                Int_Time.Contains(Sun_Abbrev) = True Then

                    Try
                        ' The quantity is the text before the first "(", and Int_Time keeps the
                        ' weekday part. Without a "(", Substring throws and the Catch leaves the
                        ' quantity at 0.
                        Dim pos1 As Integer = Int_Time.IndexOf("(")
                        DrugInfo.AM_Qty.Value = CSng(Int_Time.Substring(0, pos1))
                        Int_Time = Int_Time.Substring(pos1, Int_Time.Length - pos1)
                    Catch ex As Exception

                    End Try
                End If

                ' Each abbreviation found ticks its item (Sunday 8, Monday 9, Saturday 14, the
                ' rest through the Chk_ values) and is removed from the string.
                If Int_Time.Contains(Mon_Abbrev) = True Then
                    DrugInfo.AM_ListBox.SetItemChecked(9, True)
                    Int_Time = Int_Time.Replace(Mon_Abbrev, "")
                End If
                If Int_Time.Contains(Tue_Abbrev) = True Then
                    DrugInfo.AM_ListBox.SetItemChecked(Chk_Tue, True)
                    Int_Time = Int_Time.Replace(Tue_Abbrev, "")
                End If
                If Int_Time.Contains(Wed_Abbrev) = True Then
                    DrugInfo.AM_ListBox.SetItemChecked(Chk_Wed, True)
                    Int_Time = Int_Time.Replace(Wed_Abbrev, "")
                End If
                If Int_Time.Contains(Thu_Abbrev) = True Then
                    DrugInfo.AM_ListBox.SetItemChecked(Chk_Thu, True)
                    Int_Time = Int_Time.Replace(Thu_Abbrev, "")
                End If
                If Int_Time.Contains(Fri_Abbrev) = True Then
                    DrugInfo.AM_ListBox.SetItemChecked(Chk_Fri, True)
                    Int_Time = Int_Time.Replace(Fri_Abbrev, "")
                End If
                If Int_Time.Contains(Sat_Abbrev) = True Then
                    DrugInfo.AM_ListBox.SetItemChecked(14, True)
                    Int_Time = Int_Time.Replace(Sat_Abbrev, "")
                End If
                If Int_Time.Contains(Sun_Abbrev) = True Then
                    DrugInfo.AM_ListBox.SetItemChecked(8, True)
                    Int_Time = Int_Time.Replace(Sun_Abbrev, "")
                End If

                ' The leftover is replaced with the quantity read above, so Show_Qty keeps it.
                ' With no weekday found, this is "0".
                Int_Time = CStr(DrugInfo.AM_Qty.Value)


            End If
        End If

Show_Qty:
        ' Zero, non-numeric text or any error while assigning gives a quantity of 0.
        If Int_Time <> "0" And IsNumeric(Int_Time) Then
            Try
                DrugInfo.AM_Qty.Value = CDec(Int_Time)
            Catch ex As Exception
                DrugInfo.AM_Qty.Value = 0
            End Try
        Else
            DrugInfo.AM_Qty.Value = 0
        End If


    End Sub

    ''' <summary>
    ''' After the grouping dialog: takes this intake's processing code back from the med's grid row
    ''' (SPC_PROCESS, "|" per intake) and shows it.
    ''' </summary>
    Public Sub Reset_SPC_Process(ByVal Int_No As Integer)
        Dim Row As DataGridViewRow = Nothing
        ' Edit mode uses the selected row. A new med uses the last grid row, and only when
        ' Row_Added is set; otherwise no codes are reloaded.
        If Med_Action = "Edit" Then
            If PatientInfo.Med_GridView.SelectedRows.Count > 0 Then Row = PatientInfo.Med_GridView.SelectedRows(0)
        ElseIf Row_Added Then
            Row = PatientInfo.Med_GridView.Rows(PatientInfo.Med_GridView.RowCount - 1)
        End If
        If Row IsNot Nothing Then
            ' Codes are split on "|", one per intake. A blank entry keeps the current value, and
            ' copying stops at the shorter length. Example: "STD||GR2" over three entries gives
            ' STD, the old second value, then GR2.
            Dim Codes() As String = If(Row.Cells("SPC_PROCESS").Value, "").ToString.Split("|"c)
            For I As Integer = 0 To Math.Min(Codes.Length, SPC_Process_List.Count) - 1
                If Codes(I).Trim.Length > 0 Then SPC_Process_List(I) = Codes(I)
            Next
        End If
        If Int_No >= 0 And Int_No < SPC_Process_List.Count Then DrugInfo.SPC_Process.Text = Return_SPC_Text(SPC_Process_List(Int_No))
    End Sub

End Module
