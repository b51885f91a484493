' Turns a medication intake code into per-day dose quantities and readable dosing lines, then
' drives the pick-to-light matrix built from those quantities. Manage_Intake_Code resets the
' shared Pill_Days grid and SignatureLines, decodes either a single code (XXXX, PRN) or four
' semicolon-separated intake slots, and then trims each slot row with Remove_Invalid_Dates before
' Date_Ok judges it. Build_Pick_To_Light_Matrix zeroes PTL_Pack_Qty, has it rebuilt, and sends it
' to the device for the first VFA_DATA pack. Set_Med_Tot_Qty totals that same matrix into the
' selected medication row, so it is only meaningful after the matrix has been built.
Partial Module Main_Module

    ''' <summary>
    ''' Returns True when the code was fully decoded and False when a slot or segment was malformed.
    ''' Pill_Days rows 0 to 3 hold the four intake slots and row 4 holds PRN, indexed by day offset
    ''' from start_print_Date. A False result can leave Pill_Days and SignatureLines partly filled,
    ''' because the method jumps straight to the exit. A non-numeric quantity passed to CSng outside
    ''' a Try raises out of the method instead of setting the flag.
    ''' </summary>
    Public Function Manage_Intake_Code(ByVal Intake_Code As String, ByVal start_print_Date As Date, ByVal NbDays As Integer, ByVal Rx_StartDate As Date, ByVal Rx_End_Date As Date, ByVal RX_HoldUntilDate As Date, ByVal Profile As String, Instr As String) As Boolean

        ' Set whenever decoding fails; the return value is its negation.
        Dim Partial_Month_Mode As Boolean
        Dim i As Integer, j As Integer, x As Integer, y As Integer, n As Integer, Pos As Integer, Pos_Deb As Integer, Pos_Fin As Integer, Pos_Open As Integer
        Dim Odd_Even As Boolean
        ' Indexed by DayOfWeek values (Sunday = 0 to Saturday = 6) for weekday-list segments; slot
        ' 7 is only ever reset.
        Dim Single_Dose_Per_Intake(8) As Single

        Dim Qty As String
        Dim Intake_Result As String
        Dim Day As String
        Dim Days() As String
        Dim d_partial_month() As String
        Dim D As Date
        Dim Freq As Integer

        Dim Str As String
        Dim Intake_str As String

        Dim Start_Time As Date = Now


        Str = ""

        Intake_str = Intake_Code

        Partial_Month_Mode = False

        ' Clears all five rows for every day up to Max_Days inclusive, so nothing from a previous
        ' code survives.
        For i = 0 To 4
            For j = 0 To Max_Days
                Pill_Days(i, j) = 0
            Next
        Next

        SignatureLines.Clear()

        Intake_Result = ""

        ' The position picks the mode: -1 is a single code (XXXX or PRN), 0 is a leading semicolon
        ' and leaves the grid empty with a True result, and above 0 means four intake slots.
        Pos = Intake_str.IndexOf(";")

        If Pos = -1 Then
            ' The XXXX match is exact and case-sensitive, and it fills only slots 0 to 3 with
            ' Blink_Qty on every day; the PRN row stays zero.
            If Intake_str.StartsWith("XXXX") Then
                For j = 0 To Max_Days
                    For i = 0 To 3
                        Pill_Days(i, j) = Blink_Qty
                    Next i
                Next
                SignatureLines.Add("Special Instructions : " & Instr)
            End If
            ' Unlike the XXXX check, PRN is matched after trimming and upper-casing. Only row 4 is
            ' filled, for cells 0 to NbDays-1, and Get_PRN_Qty_Int is evaluated once per cell.
            If Intake_str.ToUpper.Trim.StartsWith("PRN") = True Then
                For j = 0 To NbDays - 1
                    Pill_Days(4, j) = Get_PRN_Qty_Int(Intake_str)
                Next
                SignatureLines.Add("PRN Qty of " & Get_PRN_Qty_Int(Intake_str).ToString & " for " & NbDays.ToString & " cells")
            End If
        Else
            If Pos > 0 Then
                Days = Split(Intake_str, ";")
                ' Anything other than exactly four slots fails; Trim_End is reached with an empty
                ' Intake_Result, so Intake_str ends up empty.
                If Days.Length <> 4 Then
                    Intake_str = "XXXX"
                    Partial_Month_Mode = True
                    GoTo Trim_End
                End If

                ' Each slot i is one intake time, and "##" splits it into segments applied in
                ' order. Segment k = 0 clears the row first, and later segments add to it; for
                ' example "1(MO)##2(FR)" gives 1 on Mondays and 2 on Fridays.
                For i = 0 To 3
                    d_partial_month = Split(Days(i), "##")
                    For k = 0 To d_partial_month.Length - 1
                        Days(i) = d_partial_month(k)
                        ' The markers are tested in this order, and each test needs IndexOf > 0,
                        ' so a marker must have at least one character (the quantity) before it.
                        ' MTH is tested before the bare ")" case, so monthly codes with
                        ' parentheses are not read as weekday lists.
                        If Days(i).IndexOf("SPC") > 0 Then
                            Pos = Days(i).IndexOf("SPC")
                            Qty = Days(i).Substring(0, Pos)
                            If CSng(Qty) > 0 Then
                                Str = Wording_Intake_Time(i) & "Qty = " & Qty & ", "
                                Try
                                    ' Two digits right after SPC give the interval in days; a
                                    ' short or non-numeric value sets the failure flag.
                                    Freq = CInt(Days(i).Substring(Pos + 3, 2))
                                    ' Only intervals 2 to 31 get a phrase; any other value still
                                    ' drives the schedule below but adds no wording.
                                    If Freq = 2 Then Str = Str & "Every Other Day Starting On "
                                    If Freq = 3 Then Str = Str & "Every 3 Days Starting On "
                                    If Freq = 4 Then Str = Str & "Every 4 Days Starting On "
                                    If Freq = 5 Then Str = Str & "Every 5 Days Starting On "
                                    If Freq = 6 Then Str = Str & "Every 6 Days Starting On "
                                    If Freq = 7 Then Str = Str & "Every week Starting On "
                                    If Freq = 8 Then Str = Str & "Every 8th Days Starting On "
                                    If Freq = 9 Then Str = Str & "Every 9th Days Starting On "
                                    If Freq = 10 Then Str = Str & "Every 10th Days Starting On "
                                    If Freq = 11 Then Str = Str & "Every 11th Days Starting On "
                                    If Freq = 12 Then Str = Str & "Every 12th Days Starting On "
                                    If Freq = 13 Then Str = Str & "Every 13th Days Starting On "
                                    If Freq = 14 Then Str = Str & "Every 2 weeks Starting On "
                                    If Freq = 15 Then Str = Str & "Twice a month Starting On "
                                    If Freq = 16 Then Str = Str & "Every 16 Days Starting On "
                                    If Freq = 17 Then Str = Str & "Every 17 Days Starting On "
                                    If Freq = 18 Then Str = Str & "Every 18 Days Starting On "
                                    If Freq = 19 Then Str = Str & "Every 19 Days Starting On "
                                    If Freq = 20 Then Str = Str & "Every 20 Days Starting On "
                                    If Freq = 21 Then Str = Str & "Every 3 Weeks Starting On "
                                    If Freq = 22 Then Str = Str & "Every 22 Days Starting On "
                                    If Freq = 23 Then Str = Str & "Every 23 Days Starting On "
                                    If Freq = 24 Then Str = Str & "Every 24 Days Starting On "
                                    If Freq = 25 Then Str = Str & "Every 25 Days Starting On "
                                    If Freq = 26 Then Str = Str & "Every 26 Days Starting On "
                                    If Freq = 27 Then Str = Str & "Every 27 Days Starting On "
                                    If Freq = 28 Then Str = Str & "Every 4 Weeks Starting On "
                                    If Freq = 29 Then Str = Str & "Every 29 Days Starting On "
                                    If Freq = 30 Then Str = Str & "Every 30 Days Starting On "
                                    If Freq = 31 Then Str = Str & "Every 31 Days Starting On "
                                Catch ex As Exception
                                    Partial_Month_Mode = True
                                    GoTo Exit_Pos
                                End Try

                                Try
                                    ' Six characters after the interval are the first dose date; n
                                    ' is that date's offset from start_print_Date.
                                    D = Cmn_NonSQL.Return_Date(Days(i).Substring(Pos + 5, 6), #12/31/2099#)
                                    n = CInt((D - start_print_Date).TotalDays)
                                Catch ex As Exception
                                    Partial_Month_Mode = True
                                    GoTo Exit_Pos
                                End Try

                                ' Odd_Even makes sure only the first matching date is appended, so
                                ' this segment adds exactly one signature line.
                                Odd_Even = True
                                For j = 0 To Max_Days
                                    If k = 0 Then Pill_Days(i, j) = 0
                                    If start_print_Date.AddDays(j).Date >= D.Date Then
                                        ' A day is dosed when its offset minus n is a multiple of
                                        ' Freq. For example, with start Jan 1, D Jan 3 and Freq 3,
                                        ' n = 2, so offsets 2, 5 and 8 match: Jan 3, Jan 6 and Jan
                                        ' 9.
                                        If (((start_print_Date.AddDays(j).Date - start_print_Date.Date).TotalDays - n) Mod Freq) = 0 Then
                                            If Odd_Even = True Then
                                                Str = Str & Format(start_print_Date.AddDays(j).Date, "MMM dd, yyyy")
                                                Odd_Even = False
                                                SignatureLines.Add(Str)
                                            End If
                                            Pill_Days(i, j) = CSng(Qty)
                                        End If
                                    End If
                                Next
                            End If

                            ' The row must be final before Date_Ok reads it. Date_Ok and the first
                            ' dose date then decide whether this slot shows its quantity or "0" in
                            ' Intake_Result.
                            Remove_Invalid_Dates(RX_HoldUntilDate, Rx_StartDate, Rx_End_Date, start_print_Date, NbDays, i)
                            ' The n > NbDays test blanks a slot whose first dose lies past the
                            ' printed cells; for example, with NbDays 28 and a start 30 days out,
                            ' n = 30 and the slot shows "0".
                            If Date_Ok(NbDays, i) = False OrElse (CSng(Qty) > 0 AndAlso n > NbDays) Then Intake_Result = Intake_Result & "0" Else Intake_Result = Intake_Result & Qty
                        ElseIf Days(i).IndexOf("ODDS") > 0 Then
                            Pos = Days(i).IndexOf("ODDS")
                            Dim temp_s As String = Days(i).Substring(0, Pos)

                            ' In split pack-set mode, the text before the first "-" of the
                            ' pack-set selection is appended to the line.
                            If Form1.Pack_Set_CB.Text.Contains("Split") Then
                                Dim Fract_Set() As String = Split(Form1.Pack_Set_CB.Text, "-")
                                SignatureLines.Add(Wording_Intake_Time(i) & "Odd Days - Qty = " & temp_s & " - " & Fract_Set(0))
                            Else
                                SignatureLines.Add(Wording_Intake_Time(i) & "Odd Days - Qty = " & temp_s)
                            End If
                            For j = 0 To Max_Days
                                If k = 0 Then Pill_Days(i, j) = 0
                                ' Parity uses the day of the month, not the offset, so across a
                                ' month end both the 31st and the 1st are dosed.
                                If (start_print_Date.AddDays(j).Day Mod 2) = 1 Then
                                    Pill_Days(i, j) = CSng(temp_s)
                                End If
                            Next
                            Remove_Invalid_Dates(RX_HoldUntilDate, Rx_StartDate, Rx_End_Date, start_print_Date, NbDays, i)
                            If Date_Ok(NbDays, i) = False Then Intake_Result = Intake_Result & "0" Else Intake_Result = Intake_Result & temp_s
                        ElseIf Days(i).IndexOf("EVEN") > 0 Then
                            Pos = Days(i).IndexOf("EVEN")
                            Dim temp_s As String = Days(i).Substring(0, Pos)

                            If Form1.Pack_Set_CB.Text.Contains("Split") Then
                                Dim Fract_Set() As String = Split(Form1.Pack_Set_CB.Text, "-")
                                SignatureLines.Add(Wording_Intake_Time(i) & "Even Days - Qty = " & temp_s & " - " & Fract_Set(0))
                            Else
                                SignatureLines.Add(Wording_Intake_Time(i) & "Even Days - Qty = " & temp_s)
                            End If

                            For j = 0 To Max_Days
                                If k = 0 Then Pill_Days(i, j) = 0
                                ' Uses day-of-month parity as the ODDS branch does; after a 31-day
                                ' month the 30th and the 2nd are consecutive doses.
                                If (start_print_Date.AddDays(j).Day Mod 2) = 0 Then
                                    Pill_Days(i, j) = CSng(temp_s)
                                End If
                            Next
                            Remove_Invalid_Dates(RX_HoldUntilDate, Rx_StartDate, Rx_End_Date, start_print_Date, NbDays, i)
                            If Date_Ok(NbDays, i) = False Then Intake_Result = Intake_Result & "0" Else Intake_Result = Intake_Result & temp_s
                        ElseIf Days(i).IndexOf("MTH") > 0 Then
                            Pos = Days(i).IndexOf("MTH")
                            Dim temp_s As String = Days(i).Substring(0, Pos)
                            ' The DY form doses on a fixed day number each month; without DY the
                            ' segment means an nth weekday of the month.
                            If Days(i).IndexOf("DY") > 0 Then
                                Pos = Days(i).IndexOf("MTH")
                                Pos_Deb = Days(i).IndexOf("DY")
                                Pos_Open = Days(i).IndexOf("(")
                                Pos_Fin = Days(i).IndexOf(")")
                                ' Needs "(" after MTH and before DY, and ")" after DY; otherwise
                                ' decoding fails.
                                If Pos_Open = -1 Or Pos_Fin = -1 Or Pos_Open > Pos_Deb Or Pos_Fin < Pos_Deb Or Pos_Open < Pos Or Pos_Fin < Pos Then
                                    Partial_Month_Mode = True
                                    GoTo Exit_Pos
                                End If
                                For j = 0 To Max_Days
                                    If k = 0 Then Pill_Days(i, j) = 0
                                    ' The day number lies between MTH+4 and DY, so "1MTH(15DY)"
                                    ' gives Pos 1, Pos_Deb 7 and Substring(5, 2) = "15", which
                                    ' doses the 15th of each month; a day such as 31 never matches
                                    ' in shorter months.
                                    If start_print_Date.AddDays(j).Day = CInt(Days(i).Substring(Pos + 4, Pos_Deb - Pos - 4)) Then
                                        Pill_Days(i, j) = CSng(temp_s)
                                    End If
                                Next
                                ' The DY form adds its own line here; the shared signature step
                                ' below skips codes containing DY.
                                If CSng(temp_s) > 0 Then
                                    If Form1.Pack_Set_CB.Text.Contains("Split") = True Then
                                        Dim Fract_Set() As String = Split(Form1.Pack_Set_CB.Text, "-")
                                        SignatureLines.Add(Wording_Intake_Time(i) & "Qty = " & temp_s & ", Every day #" & Days(i).Substring(Pos + 4, Pos_Deb - Pos - 4) & " Of the Month" & " - " & Fract_Set(0))
                                    Else
                                        SignatureLines.Add(Wording_Intake_Time(i) & "Qty = " & temp_s & ", Every day #" & Days(i).Substring(Pos + 4, Pos_Deb - Pos - 4) & " Of the Month")
                                    End If
                                End If
                            Else
                                Pos = Days(i).IndexOf("MTH")
                                Pos_Open = Days(i).IndexOf("(")

                                Pos_Fin = Days(i).IndexOf(")")
                                If Pos_Open = -1 Or Pos_Fin = -1 Or Pos_Open < Pos Or Pos_Fin < Pos Then
                                    Partial_Month_Mode = True
                                    GoTo Exit_Pos
                                End If

                                ' The weekday code is read as the two characters before the last
                                ' one, which is expected to be ")". For example, "1MTH(2TU)" gives
                                ' "TU", and its ordinal "2" is read at Pos+4.
                                Day = Days(i).Substring(Days(i).Length - 3, 2)
                                If CSng(temp_s) > 0 Then
                                    Str = Wording_Intake_Time(i) & "Qty = " & temp_s & ", "
                                    ' The ordinal is a single digit; only 1 to 5 get wording, and
                                    ' a non-numeric digit raises out of the method.
                                    Freq = CInt(Days(i).Substring(Pos + 4, 1))

                                    If Freq = 1 Then
                                        Str = Str & "Every First "
                                    ElseIf Freq = 2 Then
                                        Str = Str & "Every Second "
                                    ElseIf Freq = 3 Then
                                        Str = Str & "Every Third "
                                    ElseIf Freq = 4 Then
                                        Str = Str & "Every Fourth "
                                    ElseIf Freq = 5 Then
                                        Str = Str & "Every fifth "
                                    End If

                                End If

                                ' x follows the DayOfWeek numbering so it can be compared directly
                                ' with the dates below; an unknown code fails decoding.
                                If Day = "SA" Then
                                    x = 6

                                    If CSng(temp_s) > 0 Then
                                        Str = Str & "Saturday Of Each Month"
                                    End If

                                ElseIf Day = "SU" Then
                                    x = 0
                                    If CSng(temp_s) > 0 Then
                                        Str = Str & " Sunday Of Each Month"
                                    End If

                                ElseIf Day = "MO" Then
                                    x = 1
                                    If CSng(temp_s) > 0 Then
                                        Str = Str & " Monday Of Each Month"
                                    End If

                                ElseIf Day = "TU" Then
                                    x = 2
                                    If CSng(temp_s) > 0 Then
                                        Str = Str & " Tuesday Of Each Month"
                                    End If

                                ElseIf Day = "WE" Then
                                    x = 3
                                    If CSng(temp_s) > 0 Then
                                        Str = Str & " Wednesday Of Each Month"
                                    End If

                                ElseIf Day = "TH" Then
                                    x = 4
                                    If CSng(temp_s) > 0 Then
                                        Str = Str & " Thursday Of Each Month"
                                    End If

                                ElseIf Day = "FR" Then
                                    x = 5
                                    If CSng(temp_s) > 0 Then
                                        Str = Str & " Friday Of Each Month"
                                    End If
                                Else
                                    Partial_Month_Mode = True
                                    GoTo Exit_Pos
                                End If
                                y = 0

                                For j = 0 To Max_Days
                                    If k = 0 Then Pill_Days(i, j) = 0
                                    If start_print_Date.AddDays(j).DayOfWeek = x Then
                                        ' (Day + 6) \ 7 gives the week of the month: the 8th and
                                        ' 14th both give 2 and the 15th gives 3. So "2TU" doses
                                        ' the second Tuesday, and ordinal 5 can only match the
                                        ' 29th to the 31st.
                                        If (start_print_Date.AddDays(j).Day + 6) \ 7 = CInt(Days(i).Substring(Pos + 4, 1)) Then
                                            Pill_Days(i, j) = CSng(temp_s)
                                        End If
                                    End If
                                Next
                            End If

                            ' Skips DY codes because their line was already added inside the DY
                            ' branch.
                            If CSng(temp_s) > 0 AndAlso Days(i).IndexOf("DY") <= 0 Then
                                If Form1.Pack_Set_CB.Text.Contains("Split") Then
                                    Dim Fract_Set() As String = Split(Form1.Pack_Set_CB.Text, "-")
                                    SignatureLines.Add(Str & " - " & Fract_Set(0))
                                Else
                                    SignatureLines.Add(Str)
                                End If
                            End If

                            Remove_Invalid_Dates(RX_HoldUntilDate, Rx_StartDate, Rx_End_Date, start_print_Date, NbDays, i)
                            If Date_Ok(NbDays, i) = False Then Intake_Result = Intake_Result & "0" Else Intake_Result = Intake_Result & temp_s
                        ElseIf Days(i).IndexOf("^") > 0 Then
                            Pos = Days(i).IndexOf("^")
                            Dim temp_s As String = Days(i).Substring(0, Pos)
                            ' After "^" come colon-separated 1-based day offsets into the row.
                            Dim D_date() As String = Split(Days(i).Substring(Pos + 1, Len(Days(i)) - Pos - 1), ":")
                            For j = 0 To Max_Days
                                If k = 0 Then Pill_Days(i, j) = 0
                            Next
                            Try
                                ' The loop reads at most Max_Days+1 entries. "1^1:3:5" doses cells
                                ' 0, 2 and 4, while an entry of 0 or a non-number throws and fails
                                ' decoding.
                                For x = 0 To Math.Min(D_date.Length - 1, Max_Days)
                                    Pos = CInt(D_date(x))
                                    If Pos <= Max_Days Then Pill_Days(i, Pos - 1) = CSng(temp_s)
                                Next
                            Catch ex As Exception
                                Partial_Month_Mode = True
                                GoTo Exit_Pos
                            End Try
                            ' Here the row is trimmed before the signature lines are built; the
                            ' wording does not depend on the trimmed row.
                            Remove_Invalid_Dates(RX_HoldUntilDate, Rx_StartDate, Rx_End_Date, start_print_Date, NbDays, i)
                            If CSng(temp_s) > 0 Then
                                If Form1.Pack_Set_CB.Text.Contains("Split") Then
                                    ' Split mode shows the whole pack-set text; otherwise a
                                    ' generic line and the raw instructions are added.
                                    SignatureLines.Add(Wording_Intake_Time(i) & Form1.Pack_Set_CB.Text)
                                Else
                                    SignatureLines.Add(Wording_Intake_Time(i) & "Specific Dates from Interface File")
                                    SignatureLines.Add(Instr)
                                End If
                            End If
                            If Date_Ok(NbDays, i) = False Then Intake_Result = Intake_Result & "0" Else Intake_Result = Intake_Result & temp_s
                        ElseIf Days(i).IndexOf("~") > 0 Then
                            ' After "~" come colon-separated calendar dates, each parsed by
                            ' Cmn_NonSQL.Return_Date.
                            Dim D_date() As String = Split(Days(i).Substring(Days(i).IndexOf("~") + 1, Days(i).Length - Days(i).IndexOf("~") - 1), ":")
                            Dim temp_s As String = Days(i).Substring(0, Days(i).IndexOf("~"))
                            For j = 0 To Max_Days
                                If k = 0 Then Pill_Days(i, j) = 0
                            Next
                            Dim Temp_String As String = ""
                            For x = 0 To D_date.Length - 1
                                Try
                                    ' Dates before start_print_Date are ignored. A date that fails
                                    ' to parse or lands outside the row is dropped by the empty
                                    ' Catch, so bad entries never fail decoding.
                                    If Cmn_NonSQL.Return_Date(D_date(x), #12/31/2099#) >= start_print_Date Then
                                        Pos = DateDiff(DateInterval.Day, start_print_Date, Cmn_NonSQL.Return_Date(D_date(x), #12/31/2099#))
                                        Pill_Days(i, Pos) = CSng(temp_s)
                                        ' Only dates actually placed are listed, each followed by
                                        ' a comma that is trimmed when the line is added.
                                        Temp_String = Temp_String & Format(Cmn_NonSQL.Return_Date(D_date(x), #12/31/2099#), "MMM dd") & ","
                                    End If

                                Catch ex As Exception
                                End Try
                            Next
                            Remove_Invalid_Dates(RX_HoldUntilDate, Rx_StartDate, Rx_End_Date, start_print_Date, NbDays, i)
                            If CSng(temp_s) > 0 Then
                                If Form1.Pack_Set_CB.Text.Contains("Split") = True Then
                                    Dim Fract_Set() As String = Split(Form1.Pack_Set_CB.Text, "-")
                                    SignatureLines.Add(Wording_Intake_Time(i) & "Custom Days.  Qty = " & temp_s & "  Days = " & Temp_String.TrimEnd(","c) & " - " & Fract_Set(0))
                                Else
                                    SignatureLines.Add(Wording_Intake_Time(i) & "Custom Days.  Qty = " & temp_s & "  Days = " & Temp_String.TrimEnd(","c))
                                End If
                            End If
                            If Date_Ok(NbDays, i) = False Then Intake_Result = Intake_Result & "0" Else Intake_Result = Intake_Result & temp_s
                        ElseIf Days(i).IndexOf(")") > 0 And Days(i).IndexOf("MTH") <= 0 Then
                            Pos = Days(i).IndexOf("(")
                            If Pos <= 0 Then
                                If Days(i) = "0" Then
                                    For j = 0 To Max_Days
                                        Pill_Days(i, j) = 0
                                    Next j
                                End If
                            End If
                            ' The quantity is the text before the first "(".
                            Dim temp_s As String = Days(i).Substring(0, Days(i).IndexOf("("))
                            Pos = Days(i).IndexOf("(")
                            Pos_Fin = Days(i).IndexOf(")")
                            'Mask all days
                            For j = 0 To 7
                                ' Resets the weekday quantities for every segment, so days not
                                ' named in this segment stay zero.
                                Single_Dose_Per_Intake(j) = 0
                            Next
                            'Check doses for weekdays and make modifications
                            If CSng(temp_s) > 0 Then
                                Str = Wording_Intake_Time(i) & "Qty = " & temp_s & " On "
                            End If
                            ' Each pass reads one "(XX)" token, then cuts Days(i) to the text
                            ' after it, ending when no ")" remains. An unknown day code fails
                            ' decoding.
                            Do Until Pos_Fin = -1
                                Day = Days(i).Substring(Pos + 1, (Pos_Fin - Pos - 1))
                                If UCase(Day) = "SU" Then
                                    Single_Dose_Per_Intake(0) = CSng(temp_s)
                                    If CSng(temp_s) > 0 Then Str = Str & "Sun, "
                                ElseIf UCase(Day) = "MO" Then
                                    Single_Dose_Per_Intake(1) = CSng(temp_s)
                                    If CSng(temp_s) > 0 Then Str = Str & "Mon, "
                                ElseIf UCase(Day) = "TU" Then
                                    Single_Dose_Per_Intake(2) = CSng(temp_s)
                                    If CSng(temp_s) > 0 Then Str = Str & "Tue, "
                                ElseIf UCase(Day) = "WE" Then
                                    Single_Dose_Per_Intake(3) = CSng(temp_s)
                                    If CSng(temp_s) > 0 Then Str = Str & "Wed, "
                                ElseIf UCase(Day) = "TH" Then
                                    Single_Dose_Per_Intake(4) = CSng(temp_s)
                                    If CSng(temp_s) > 0 Then Str = Str & "Thu, "
                                ElseIf UCase(Day) = "FR" Then
                                    Single_Dose_Per_Intake(5) = CSng(temp_s)
                                    If CSng(temp_s) > 0 Then Str = Str & "Fri, "
                                ElseIf UCase(Day) = "SA" Then
                                    Single_Dose_Per_Intake(6) = CSng(temp_s)
                                    If CSng(temp_s) > 0 Then Str = Str & "Sat, "
                                Else
                                    Partial_Month_Mode = True
                                    GoTo Exit_Pos
                                End If
                                Days(i) = Days(i).Substring(Pos_Fin + 1, (Len(Days(i)) - Pos_Fin - 1))
                                Pos = Days(i).IndexOf("(")
                                Pos_Fin = Days(i).IndexOf(")")
                            Loop
                            If CSng(temp_s) > 0 Then
                                If Form1.Pack_Set_CB.Text.Contains("Split") Then
                                    Dim Fract_Set() As String = Split(Form1.Pack_Set_CB.Text, "-")
                                    SignatureLines.Add(Str & " - " & Fract_Set(0))
                                Else
                                    ' The trailing comma is trimmed only without split mode; in
                                    ' split mode the " - " suffix follows the comma.
                                    SignatureLines.Add(Str.Trim.TrimEnd(","c))
                                End If
                            End If
                            For j = 0 To Max_Days
                                x = start_print_Date.AddDays(j).DayOfWeek
                                ' Segment k = 0 writes every day, zeros included, while later
                                ' segments only add their non-zero days. So "1(MO)##2(FR)" keeps
                                ' Monday's 1 when Friday is applied.
                                If k = 0 OrElse Single_Dose_Per_Intake(x) <> 0 Then Pill_Days(i, j) = Single_Dose_Per_Intake(x)
                            Next
                            Remove_Invalid_Dates(RX_HoldUntilDate, Rx_StartDate, Rx_End_Date, start_print_Date, NbDays, i)
                            If Date_Ok(NbDays, i) = False Then Intake_Result = Intake_Result & "0" Else Intake_Result = Intake_Result & temp_s
                        Else
                            ' A plain quantity means every day. Cells 0 to NbDays inclusive are
                            ' filled, which is NbDays+1 cells. A zero leaves the row as already
                            ' cleared, and non-numeric text raises out of the method.
                            If CSng(Days(i)) > 0 Then
                                For j = 0 To NbDays
                                    Pill_Days(i, j) = CSng(Days(i))
                                Next
                                If Form1.Pack_Set_CB.Text.Contains("Split") = True Then
                                    Dim Fract_Set() As String = Split(Form1.Pack_Set_CB.Text, "-")
                                    SignatureLines.Add(Wording_Intake_Time(i) & "Qty = " & CSng(Days(i)).ToString & ", Every Day" & " - " & Fract_Set(0))
                                Else
                                    SignatureLines.Add(Wording_Intake_Time(i) & "Qty = " & CSng(Days(i)).ToString & ", Every Day")
                                End If
                                Remove_Invalid_Dates(RX_HoldUntilDate, Rx_StartDate, Rx_End_Date, start_print_Date, NbDays, i)
                            End If
                            ' The raw slot text is appended rather than the converted number.
                            If Date_Ok(NbDays, i) = False Then Intake_Result = Intake_Result & "0" Else Intake_Result = Intake_Result & Days(i)
                        End If
                    Next
                    ' Results of a slot's segments are joined with no separator, then the slot
                    ' ends with ";". For example, "1;0;2;0" gives "1;0;2;0" when every slot passes
                    ' Date_Ok.
                    Intake_Result = Intake_Result & ";"
                Next
Trim_End:
                ' Removes the separator left after the last slot.
                Do Until Not Intake_Result.EndsWith(";")
                    Intake_Result = Intake_Result.Substring(0, (Intake_Result.Length - 1))
                Loop
                ' Intake_str is local, so the rebuilt code is not passed back to the caller.
                Intake_str = Intake_Result
            End If
        End If
Exit_Pos:

        ' True means every segment decoded; on False the grid and lines hold whatever was written
        ' before the jump.
        Return Not Partial_Month_Mode
    End Function

    ''' <summary>
    ''' Zeroes the 17 by 9 quantity matrix, has Build_Pick_To_Light_Matrix_Universal_Single fill it
    ''' for the given label layout, and sends it to the device under the first pack's identifiers.
    ''' </summary>
    Public Sub Build_Pick_To_Light_Matrix(Labels_28_Or_32 As String)

        ' Clearing first keeps quantities from a previous pack out of the rebuilt matrix.
        For i = 0 To 16
            For j = 0 To 8
                PTL_Pack_Qty(i, j) = 0
            Next
        Next
        Build_Pick_To_Light_Matrix_Universal_Single(Labels_28_Or_32)

        ' Only the first VFA_DATA entry supplies the pack identifiers, so VFA_DATA must hold at
        ' least one entry.
        Single_Pack_Guid = VFA_DATA(0).Pack_Guid
        Single_Pack_ID = VFA_DATA(0).PACK_ID
        Form1.GroupBox_AM_8.Visible = True
        Form1.AM_details.Visible = True

        ' Sent only after the matrix is rebuilt and the pack identifiers are taken.
        Form1.Send_Matrix_To_Device(Labels_28_Or_32, Single_Pack_Guid, Single_Pack_ID)

        Form1.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Adds up every PTL_Pack_Qty cell; for example, 28 cells of 1 and one of 0.5 give 28.5.
    ''' </summary>
    Public Sub Set_Med_Tot_Qty()
        Dim Sum As Single
        Sum = 0
        For i = 0 To 16
            For j = 0 To 8
                Sum = Sum + PTL_Pack_Qty(i, j)
            Next
        Next
        ' The total is written to column 2 of the selected row only when that cell is empty or
        ' holds "-1"; any other value is kept as it is.
        If Form1.DGV_Med.SelectedRows.Count > 0 Then
            Dim Cell_Str As String = If(Form1.DGV_Med.SelectedRows(0).Cells(2).Value Is Nothing, Nothing, Form1.DGV_Med.SelectedRows(0).Cells(2).Value.ToString)
            If Cell_Str Is Nothing Then
                Form1.DGV_Med.SelectedRows(0).Cells(2).Value = Sum.ToString
            ElseIf Cell_Str = "-1" Then
                Form1.DGV_Med.SelectedRows(0).Cells(2).Value = Sum.ToString
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the matrix view and result text and deselects the medication grid.
    ''' </summary>
    Private Sub Clear_Button_Click(sender As Object, e As EventArgs)
        Clear_Matrix_View()
        Form1.Result.Text = ""
        Form1.DGV_Med.ClearSelection()

    End Sub

End Module
