' Converts between each intake slot's stored schedule string and the DrugInfo form's controls, and
' handles the PRN and event-handler side of that form. Show_HS_Intake_Time and Show_PRN decode a
' string into checkboxes, dates and quantities. Return_Intake rebuilds a string from the same
' controls, so a string it writes should decode back to the same selections. Show_Intake_Info uses
' one index into several parallel lists to fill all four slots and the instruction fields.
' Remove_Handlers detaches the form's change handlers, so controls can be filled without those
' handlers firing.
Partial Module DrugInfo_Module







    ''' <summary>
    ''' Decodes a bedtime schedule string into Bed_ListBox, DT_Bed, HS_xxdays and Bed_Qty. Each
    ''' marker branch keeps only the text before the marker, and the final block turns that leading
    ''' number into the quantity.
    ''' </summary>
    Sub Show_HS_Intake_Time(ByVal Int_Time As String)

        ' Clears every check before decoding, so nothing is left from the previous drug;
        ' Bed_ListBox must have at least 15 items.
        For Idx = 0 To 14
            DrugInfo.Bed_ListBox.SetItemChecked(Idx, False)
        Next

        ' Resets the defaults every decode needs: a 3-day interval, zero quantity, and the date
        ' picker and calendar hidden until a dated schedule shows them.
        DrugInfo.HS_xxdays.Value = 3
        DrugInfo.Bed_Qty.Value = 0.0
        DrugInfo.DT_Bed.Visible = False
        DrugInfo.MonthCalendar_HS.Visible = False

        ' PRN and XXXX strings skip all parsing, are not numeric, and so fall through to a zero
        ' quantity at the end.
        If Int_Time.StartsWith("PRN") = False And Int_Time.StartsWith("XXXX") = False Then

            ' A plain number is a daily dose with no modifier, so only item 0 is checked, and only
            ' when the number is non-zero.
            If IsNumeric(Int_Time) Then
                If CSng(Int_Time) <> 0 Then
                    DrugInfo.Bed_ListBox.SetItemChecked(0, True)
                End If

            ElseIf Int_Time.IndexOf("SPC") > 0 Then
                Dim SPC_Pos As Integer = Int_Time.IndexOf("SPC")
                ' Code "02" selects item 1 and anything else selects item 2, whose two digits are
                ' the day interval. For "2SPC05" plus six yyMMdd digits, SPC_Pos is 1, the
                ' interval is 5, the date comes from characters 6 to 11, and Int_Time becomes "2".
                If Int_Time.Substring(SPC_Pos + 3, 2) = "02" Then
                    DrugInfo.Bed_ListBox.SetItemChecked(1, True)
                    DrugInfo.DT_Bed.Visible = True
                    ' Return_Date gets the six yyMMdd digits and the far-future date as its second
                    ' argument.
                    DrugInfo.DT_Bed.Value = Cmn_NonSQL.Return_Date(Int_Time.Substring(SPC_Pos + 5, 6), #12/31/2099#)
                    Int_Time = Int_Time.Substring(0, SPC_Pos)


                Else
                    DrugInfo.HS_xxdays.Value = CType(Int_Time.Substring(SPC_Pos + 3, 2), Decimal)
                    DrugInfo.HS_xxdays.Visible = True
                    DrugInfo.Bed_ListBox.SetItemChecked(2, True)
                    DrugInfo.DT_Bed.Visible = True
                    DrugInfo.DT_Bed.Value = Cmn_NonSQL.Return_Date(Int_Time.Substring(SPC_Pos + 5, 6), #12/31/2099#)
                    Int_Time = Int_Time.Substring(0, SPC_Pos)
                End If

            ElseIf Int_Time.IndexOf("ODDS") > 0 Then
                Dim ODDS_Pos As Integer = Int_Time.IndexOf("ODDS")
                DrugInfo.Bed_ListBox.SetItemChecked(5, True)
                Int_Time = Int_Time.Substring(0, ODDS_Pos)

            ElseIf Int_Time.IndexOf("EVEN") > 0 Then
                Dim EVEN_Pos As Integer = Int_Time.IndexOf("EVEN")
                DrugInfo.Bed_ListBox.SetItemChecked(6, True)
                Int_Time = Int_Time.Substring(0, EVEN_Pos)


            ElseIf Int_Time.IndexOf("MTH") > 0 Then

                If Int_Time.IndexOf("DY") > 0 Then
                    DrugInfo.Bed_ListBox.SetItemChecked(3, True)
                    Dim MTH_Pos As Integer = Int_Time.IndexOf("MTH")
                    Dim DY_Pos As Integer = Int_Time.IndexOf("DY")
                    ' Builds yyyyMMdd from the current year and month plus the day written between
                    ' "MTH(" and "DY". For "1MTH(15DY)", MTH_Pos is 1, DY_Pos is 7, the length is
                    ' 2, and the day is "15".
                    DrugInfo.DT_Bed.Value = Cmn_NonSQL.Return_Date(Now.Year.ToString & Now.Month.ToString.PadLeft(2, "0") & Int_Time.Substring(MTH_Pos + 4, DY_Pos - MTH_Pos - 4).PadLeft(2, "0"), #12/31/2099#)
                Else

                    Dim MTH_Pos As Integer = Int_Time.IndexOf("MTH")
                    ' Takes the two letters before the closing parenthesis and wraps them in
                    ' parentheses so they can be compared with the weekday abbreviation fields.
                    ' M_Abb stays 0 when nothing matches.
                    Dim Wkd As String = "(" & Int_Time.Substring(Int_Time.Length - 3, 2) & ")"
                    Dim M_Abb As Integer
                    If Wkd = Sat_Abbrev Then
                        M_Abb = 6
                    ElseIf Wkd = Sun_Abbrev Then
                        M_Abb = 0
                    ElseIf Wkd = Mon_Abbrev Then
                        M_Abb = 1
                    ElseIf Wkd = Tue_Abbrev Then
                        M_Abb = 2
                    ElseIf Wkd = Wed_Abbrev Then
                        M_Abb = 3
                    ElseIf Wkd = Thu_Abbrev Then
                        M_Abb = 4
                    ElseIf Wkd = Fri_Abbrev Then
                        M_Abb = 5
                    End If

                    Dim X As Integer = 0
                    ' Walks days 1 to 28 of the current month, counting days that fall on the
                    ' weekday M_Abb, and stops at the occurrence given by the digit after "MTH(".
                    ' DT_Bed is left on the last date it was set to, which is day 28 if the loop
                    ' never exits early.
                    For y As Integer = 1 To 28
                        DrugInfo.DT_Bed.Value = Cmn_NonSQL.Return_Date(Now.Year.ToString & Now.Month.ToString.PadLeft(2, "0") & y.ToString.PadLeft(2, "0"), #12/31/2099#)


                        If DrugInfo.DT_Bed.Value.DayOfWeek = M_Abb Then
                            X = X + 1
                            If X = Int_Time.Substring(MTH_Pos + 4, 1) Then
                                Exit For
                            End If
                        End If
                    Next
                    DrugInfo.Bed_ListBox.SetItemChecked(4, True)
                End If

                ' Both monthly forms show the picker and cut the string at "MTH" so that only the
                ' quantity is left.
                DrugInfo.DT_Bed.Visible = True
                Dim MTH_Index As Integer = Int_Time.IndexOf("MTH")

                Int_Time = Int_Time.Substring(0, MTH_Index)

            ElseIf Int_Time.IndexOf("~") > 0 Then
                DrugInfo.Bed_ListBox.SetItemChecked(7, True)
                ' The shared HS date list is rebuilt from the text after "~", a colon-separated
                ' list of yyMMdd dates.
                Selected_Dates_HS.Clear()

                Dim T() As String = Split(Int_Time.Substring(Int_Time.IndexOf("~") + 1, Int_Time.Length - Int_Time.IndexOf("~") - 1), ":")
                Int_Time = Int_Time.Substring(0, Int_Time.IndexOf("~"))

                For YY As Integer = 0 To T.Length - 1
                    ' Dates before today are dropped, so only the current or future dates in the
                    ' string are kept.
                    If Cmn_NonSQL.Return_Date(T(YY), #12/31/2099#).Date >= Today.Date Then
                        Selected_Dates_HS.Add(Cmn_NonSQL.Return_Date(T(YY), #12/31/2099#))
                    End If
                Next
                ' If every listed date has passed, a date two days ago is added so the list is not
                ' empty.
                If T.Length > 0 And Selected_Dates_HS.Count = 0 Then
                    Selected_Dates_HS.Add(Today.AddDays(-2))
                End If
            Else

                ' The weekday form is the quantity followed by parenthesised abbreviations. The
                ' digits before the first "(" go to Bed_Qty. If there is no "(", Substring throws,
                ' the empty Catch swallows it, and the string is left unchanged.
                If Int_Time.Contains(Mon_Abbrev) Or Int_Time.Contains(Tue_Abbrev) Or Int_Time.Contains(Wed_Abbrev) Or Int_Time.Contains(Thu_Abbrev) Or Int_Time.Contains(Fri_Abbrev) Or Int_Time.Contains(Sat_Abbrev) Or Int_Time.Contains(Sun_Abbrev) Then
                    Try
                        Dim d As Integer = Int_Time.IndexOf("(")
                        DrugInfo.Bed_Qty.Value = Int_Time.Substring(0, d)
                        Int_Time = Int_Time.Substring(d, Int_Time.Length - d)
                    Catch ex As Exception
                    End Try
                End If


                ' Each weekday found is checked and removed from the string. Items 9 and 14 and
                ' the Chk_ constants map Monday to Saturday, and item 8 is Sunday.
                If Int_Time.Contains(Mon_Abbrev) Then
                    DrugInfo.Bed_ListBox.SetItemChecked(9, True)
                    Int_Time = Int_Time.Replace(Mon_Abbrev, "")
                End If
                If Int_Time.Contains(Tue_Abbrev) Then
                    DrugInfo.Bed_ListBox.SetItemChecked(Chk_Tue, True)
                    Int_Time = Int_Time.Replace(Tue_Abbrev, "")
                End If
                If Int_Time.Contains(Wed_Abbrev) Then
                    DrugInfo.Bed_ListBox.SetItemChecked(Chk_Wed, True)
                    Int_Time = Int_Time.Replace(Wed_Abbrev, "")
                End If
                If Int_Time.Contains(Thu_Abbrev) Then
                    DrugInfo.Bed_ListBox.SetItemChecked(Chk_Thu, True)
                    Int_Time = Int_Time.Replace(Thu_Abbrev, "")
                End If
                If Int_Time.Contains(Fri_Abbrev) Then
                    DrugInfo.Bed_ListBox.SetItemChecked(Chk_Fri, True)
                    Int_Time = Int_Time.Replace(Fri_Abbrev, "")
                End If
                If Int_Time.Contains(Sat_Abbrev) Then
                    DrugInfo.Bed_ListBox.SetItemChecked(14, True)
                    Int_Time = Int_Time.Replace(Sat_Abbrev, "")
                End If
                If Int_Time.Contains(Sun_Abbrev) Then
                    DrugInfo.Bed_ListBox.SetItemChecked(8, True)
                    Int_Time = Int_Time.Replace(Sun_Abbrev, "")
                End If

                ' Replaces the string with the quantity read above, so the final block assigns
                ' that quantity back to Bed_Qty.
                Int_Time = DrugInfo.Bed_Qty.Value


            End If
        End If

        ' Only a non-zero number becomes the quantity. Anything else, or a value the control
        ' rejects, leaves Bed_Qty at zero.
        If Int_Time <> "0" And IsNumeric(Int_Time) = True Then
            Try
                DrugInfo.Bed_Qty.Value = Int_Time
            Catch ex As Exception
                DrugInfo.Bed_Qty.Value = 0.0
            End Try
        Else
            DrugInfo.Bed_Qty.Value = 0.0
        End If
    End Sub

    ''' <summary>
    ''' Switches the form to PRN mode, shows the PRN controls, and reads the dose that follows the
    ''' "PRN" prefix. Instruction and special-process text come from the Int_No entries of their
    ''' lists.
    ''' </summary>
    Sub Show_PRN(ByVal Int_Time As String, ByVal Int_No As Integer)
        DrugInfo.PRN_Check.Checked = True
        DrugInfo.PRN_Days.Visible = True
        DrugInfo.PRN_Qty.Visible = True
        DrugInfo.PRN_Qty_Icon.Visible = True
        DrugInfo.PRN_Qty_Lbl.Visible = True
        DrugInfo.Label17.Visible = True
        Try
            With Int_Time
                Dim V As Single = -1
                ' "PRN2" gives 2. A bare "PRN" gives an empty string that fails conversion, and
                ' the Catch sets the quantity to 1, the same as a zero or negative value does.
                V = .Substring(3, .Length - 3)
                If V <= 0 Then
                    DrugInfo.PRN_Qty.Value = 1
                Else
                    DrugInfo.PRN_Qty.Value = V
                End If
            End With
        Catch ex As Exception
            DrugInfo.PRN_Qty.Value = 1
        End Try
        DrugInfo.FL_Instr.Text = Lng_Instruction_List.Item(Int_No)
        DrugInfo.SPC_Process.Text = Return_SPC_Text(SPC_Process_List.Item(Int_No))
        ' Called last so the slot buttons reflect the PRN state just set.
        Set_Intake_Times_buttons()
    End Sub
    ''' <summary>
    ''' Encodes one slot ("AM", "PM", "SP" or "HS") into its schedule string, the inverse of the
    ''' Show_ decoders. Any other Time leaves Qty at 0 and an empty list, so the result is "0".
    ''' </summary>
    Function Return_Intake(ByVal Time As String) As String

        Dim Int_Time As String = "0"
        Dim Check_List As New CheckedListBox
        Dim DT_List As New DateTimePicker
        Dim xxDays As NumericUpDown = DrugInfo.AM_xxdays
        Dim D_List As New List(Of DateTime)
        D_List.Clear()
        Dim Qty As Single
        If Time = "AM" Then
            Qty = DrugInfo.AM_Qty.Value
            Check_List = DrugInfo.AM_ListBox
            DT_List = DrugInfo.DT_Am
            ' A copy of the slot's selected dates is used, so the shared list itself is not
            ' changed here.
            D_List.AddRange(Selected_Dates_AM)
            xxDays = DrugInfo.AM_xxdays
        ElseIf Time = "PM" Then
            Qty = DrugInfo.Noon_Qty.Value
            Check_List = DrugInfo.Noon_ListBox
            DT_List = DrugInfo.DT_Noon
            D_List.AddRange(Selected_Dates_PM)
            xxDays = DrugInfo.PM_xxdays
        ElseIf Time = "SP" Then
            Qty = DrugInfo.Ev_Qty.Value
            Check_List = DrugInfo.Ev_ListBox
            DT_List = DrugInfo.DT_Ev
            D_List.AddRange(Selected_Dates_SP)
            xxDays = DrugInfo.SP_xxdays
        ElseIf Time = "HS" Then
            Qty = DrugInfo.Bed_Qty.Value
            Check_List = DrugInfo.Bed_ListBox
            DT_List = DrugInfo.DT_Bed
            D_List.AddRange(Selected_Dates_HS)
            xxDays = DrugInfo.HS_xxdays
        End If
        ' The PRN and special-instruction checks apply to the whole form, so every slot returns
        ' the same "PRN" plus quantity, or "XXXX", whatever its own quantity is.
        If DrugInfo.PRN_Check.Checked = True Then
            Return "PRN" & DrugInfo.PRN_Qty.Value.ToString
        ElseIf DrugInfo.Special_Instr_Check.Checked = True Then
            Return "XXXX"
        Else
            ' The quantity always leads the string. Each checked item then appends its marker in
            ' ascending index order, which is the order CheckedIndices returns.
            If Qty > 0 Then
                Int_Time = Qty.ToString

                For y As Integer = 0 To Check_List.CheckedItems.Count - 1
                    If Check_List.CheckedIndices.Item(y) = 1 Then
                        ' Item 1 writes "SPC02" and the picker date as yyMMdd, using the last two
                        ' digits of the year, which is what Show_HS_Intake_Time reads back.
                        Int_Time = Int_Time & "SPC02" & DT_List.Value.Year.ToString.Substring(2, 2)
                        Int_Time = Int_Time & DT_List.Value.Month.ToString.PadLeft(2, "0")
                        Int_Time = Int_Time & DT_List.Value.Day.ToString.PadLeft(2, "0")
                    End If
                    If Check_List.CheckedIndices.Item(y) = 2 Then
                        ' Item 2 writes the interval as two digits in place of "02". An interval
                        ' of 5 gives "SPC05" followed by yyMMdd.
                        Int_Time = Int_Time & "SPC" & xxDays.Value.ToString.PadLeft(2, "0") & DT_List.Value.Year.ToString.Substring(2, 2)
                        Int_Time = Int_Time & DT_List.Value.Month.ToString.PadLeft(2, "0")
                        Int_Time = Int_Time & DT_List.Value.Day.ToString.PadLeft(2, "0")
                    End If
                    If Check_List.CheckedIndices.Item(y) = 3 Then
                        ' Item 3 stores only the day of month, for example "MTH(15DY)". The
                        ' decoder applies it to the current month.
                        Int_Time = Int_Time & "MTH(" & DT_List.Value.Day.ToString & "DY)"
                    End If
                    If Check_List.CheckedIndices.Item(y) = 5 Then
                        Int_Time = Int_Time & "ODDS"
                    End If
                    If Check_List.CheckedIndices.Item(y) = 6 Then
                        Int_Time = Int_Time & "EVEN"
                    End If


                    If Check_List.CheckedIndices.Item(y) = 4 Then
                        ' Item 4 stores the weekday's ordinal in the month and its first two
                        ' letters in upper case. Day 15 gives (15 + 6) \ 7 = 3, so a Monday
                        ' becomes "MTH(3MO)", the third Monday.
                        Int_Time = Int_Time & "MTH(" & ((DT_List.Value.Day + 6) \ 7).ToString & DT_List.Value.DayOfWeek.ToString.ToUpper.Substring(0, 2) & ")"
                    End If
                    If Check_List.CheckedIndices.Item(y) = 8 Then
                        Int_Time = Int_Time & DrugInfo_Module.Sun_Abbrev
                    End If
                    If Check_List.CheckedIndices.Item(y) = 9 Then
                        Int_Time = Int_Time & DrugInfo_Module.Mon_Abbrev
                    End If
                    If Check_List.CheckedIndices.Item(y) = Chk_Tue Then
                        Int_Time = Int_Time & DrugInfo_Module.Tue_Abbrev
                    End If
                    If Check_List.CheckedIndices.Item(y) = Chk_Wed Then
                        Int_Time = Int_Time & DrugInfo_Module.Wed_Abbrev
                    End If
                    If Check_List.CheckedIndices.Item(y) = Chk_Thu Then
                        Int_Time = Int_Time & DrugInfo_Module.Thu_Abbrev
                    End If
                    If Check_List.CheckedIndices.Item(y) = Chk_Fri Then
                        Int_Time = Int_Time & DrugInfo_Module.Fri_Abbrev
                    End If
                    If Check_List.CheckedIndices.Item(y) = 14 Then
                        Int_Time = Int_Time & DrugInfo_Module.Sat_Abbrev
                    End If
                    If Check_List.CheckedIndices.Item(y) = 7 Then
                        ' Item 7 appends "~" and each date as yyMMdd followed by a colon, then
                        ' drops the final character. With no dates, that character is the "~"
                        ' itself.
                        Int_Time = Int_Time & "~"
                        For t As Integer = 0 To D_List.Count - 1
                            Int_Time = Int_Time & Format(D_List(t).Date, "yyMMdd") & ":"
                        Next
                        Int_Time = Int_Time.Substring(0, Int_Time.Length - 1)
                    End If

                Next
            Else
                Int_Time = "0"
            End If
            Return Int_Time
        End If
    End Function


    ''' <summary>
    ''' Fills the whole form for entry Int_No. Every intake, instruction and SPC list must hold that
    ''' index.
    ''' </summary>
    Sub Show_Intake_Info(ByVal Int_No As Integer)


        ' Only the AM decoder receives the index, as well as the string.
        Show_AM_Intake_Time(AM_Intake_List.Item(Int_No), Int_No)
        Show_PM_Intake_Time(PM_Intake_List.Item(Int_No))
        Show_SP_Intake_Time(SP_Intake_List.Item(Int_No))
        Show_HS_Intake_Time(HS_Intake_List.Item(Int_No))


        DrugInfo.Instructions.Text = Instruction_List.Item(Int_No)
        DrugInfo.FL_Instr.Text = Lng_Instruction_List.Item(Int_No)
        DrugInfo.SPC_Process.Text = Return_SPC_Text(SPC_Process_List.Item(Int_No))
        ' Runs after all four slots are decoded so the buttons reflect the final state.
        Set_Intake_Times_buttons()

    End Sub


    ''' <summary>
    ''' Detaches the form's change handlers so controls can be filled by code without triggering
    ''' change processing.
    ''' </summary>
    Sub Remove_Handlers()
        ' Each RemoveHandler detaches one attachment. Repeating the block four times clears a
        ' handler that was attached up to four times, and extra removals have no effect.
        For X As Integer = 0 To 3
            RemoveHandler DrugInfo.AM_Qty.ValueChanged, AddressOf Drug_Intake_Time_Changed
            RemoveHandler DrugInfo.Noon_Qty.ValueChanged, AddressOf Drug_Intake_Time_Changed
            RemoveHandler DrugInfo.Ev_Qty.ValueChanged, AddressOf Drug_Intake_Time_Changed
            RemoveHandler DrugInfo.Bed_Qty.ValueChanged, AddressOf Drug_Intake_Time_Changed
            RemoveHandler DrugInfo.PRN_Check.CheckedChanged, AddressOf PRN_Check_CheckedChanged
            RemoveHandler DrugInfo.AM_ListBox.SelectedValueChanged, AddressOf Drug_Intake_Time_Changed
            RemoveHandler DrugInfo.Noon_ListBox.SelectedValueChanged, AddressOf Drug_Intake_Time_Changed
            RemoveHandler DrugInfo.Ev_ListBox.SelectedValueChanged, AddressOf Drug_Intake_Time_Changed
            RemoveHandler DrugInfo.Bed_ListBox.SelectedValueChanged, AddressOf Drug_Intake_Time_Changed
            RemoveHandler DrugInfo.Special_Instr_Check.CheckedChanged, AddressOf Drug_Intake_Time_Changed
            RemoveHandler DrugInfo.NDC_COde.TextChanged, AddressOf NDC_Code_TextChanged
            RemoveHandler DrugInfo.Drug_Name.TextChanged, AddressOf Drug_Other_TextChanged
            RemoveHandler DrugInfo.Refills.ValueChanged, AddressOf Drug_Other_TextChanged
            RemoveHandler DrugInfo.Prescriber.TextChanged, AddressOf Drug_Other_TextChanged
            RemoveHandler DrugInfo.Drug_Form_List.SelectedIndexChanged, AddressOf Drug_Other_TextChanged
            RemoveHandler DrugInfo.Instructions.TextChanged, AddressOf Drug_Other_TextChanged
            RemoveHandler DrugInfo.FL_Instr.TextChanged, AddressOf Drug_Other_TextChanged
            RemoveHandler DrugInfo.Caution.TextChanged, AddressOf Drug_Other_TextChanged
            RemoveHandler DrugInfo.On_Hold_CB.CheckedChanged, AddressOf Drug_Other_TextChanged
            RemoveHandler DrugInfo.DataGrid1.CellClick, AddressOf Specific_Intake_Click
            RemoveHandler DrugInfo.DataGrid1.KeyUp, AddressOf Split_SIG_KeyUp
            RemoveHandler DrugInfo.Drug_Desc.TextChanged, AddressOf Drug_Other_TextChanged
            RemoveHandler DrugInfo.Rx_No.TextChanged, AddressOf Drug_Other_TextChanged
            RemoveHandler DrugInfo.Orig_Rx_Date.ValueChanged, AddressOf Drug_Other_TextChanged
            RemoveHandler DrugInfo.Start_Date.ValueChanged, AddressOf Drug_Other_TextChanged
            RemoveHandler DrugInfo.End_Date.ValueChanged, AddressOf Drug_Other_TextChanged
            RemoveHandler DrugInfo.Drug_Main_Ind.TextChanged, AddressOf Drug_Other_TextChanged
            RemoveHandler DrugInfo.Side_effects.TextChanged, AddressOf Rx_Batch_TextChanged
            RemoveHandler DrugInfo.Rx_Batch.TextChanged, AddressOf Rx_Batch_TextChanged
            RemoveHandler DrugInfo.Rx_Expiry.TextChanged, AddressOf Rx_Batch_TextChanged
            RemoveHandler DrugInfo.Brand_Name.TextChanged, AddressOf Rx_Batch_TextChanged
            RemoveHandler DrugInfo.Generic_Name.TextChanged, AddressOf Rx_Batch_TextChanged
            RemoveHandler DrugInfo.Drug_Imprint.TextChanged, AddressOf Rx_Batch_TextChanged
            RemoveHandler DrugInfo.Drug_Mfg.TextChanged, AddressOf Rx_Batch_TextChanged
            RemoveHandler DrugInfo.DT_Am.ValueChanged, AddressOf Drug_Intake_Time_Changed
            RemoveHandler DrugInfo.DT_Noon.ValueChanged, AddressOf Drug_Intake_Time_Changed
            RemoveHandler DrugInfo.DT_Ev.ValueChanged, AddressOf Drug_Intake_Time_Changed
            RemoveHandler DrugInfo.DT_Bed.ValueChanged, AddressOf Drug_Intake_Time_Changed
            RemoveHandler DrugInfo.PRN_Qty.ValueChanged, AddressOf Drug_Intake_Time_Changed
            RemoveHandler DrugInfo.PROFILE_ONLY.CheckedChanged, AddressOf Drug_Other_TextChanged
            ' PROFILE_ONLY and Prescriber each have two handlers, and both are removed.
            RemoveHandler DrugInfo.PROFILE_ONLY.CheckedChanged, AddressOf Drug_Intake_Time_Changed
            RemoveHandler DrugInfo.Treatment.CheckedChanged, AddressOf Drug_Other_TextChanged
            RemoveHandler DrugInfo.Prescriber.TextChanged, AddressOf Prescriber_TextChanged
        Next
    End Sub

End Module
