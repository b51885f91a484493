' Builds a tilde-separated text file that describes every blister slot of one pack for a packing
' robot, and runs the form controls that start it and show its status. Produce_RobotFile loads the
' pack's blister data, reads the patient from the selected DGV_Patient row and the medications
' from DGV_Med, then writes one line per medication in each blister plus a placeholder line for
' each of case numbers 1 to 28 that has no blister. The lines are sorted and written to the
' configured input folder. Pack_Set_CB chooses which pack set is sent, and its items are drawn in
' colours by status. Set_PTL_Status marks the robot as connected when the input folder exists.
Imports System.IO
Imports System.Text
Imports Common.Non_SQL.Cmn_NonSQL
Imports Common.Non_SQL.Common
Imports Common.Non_SQL
Imports Zentaza.Main_Module


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub Produce_RobotFile(ByVal Pack_GUID As String, ByVal Message_Me As Boolean)
        ' Loads VFA_DATA for this pack. Every later read uses only VFA_DATA(0); a pack with no
        ' blister rows loads no page, and no file is produced.
        Read_Full_Pack_VFA(Pack_GUID)
        If VFA_DATA.Count = 0 Then Exit Sub

        ' A patient row must be selected in DGV_Patient, because its F_LINE_Val cell supplies the
        ' name, address, birth date, FirstDay and NbDays written on every line.
        Dim yy As F_Line_Struc = Common.Read_F_Line(DGV_Patient.SelectedRows(0).Cells("F_LINE_Val").Value.ToString, False, 30)

        Dim ZentazaFile As New Text.StringBuilder
        Dim Ch As String = "~"
        Dim Med_Desc As New List(Of String)
        Dim Slot_Number As New List(Of String)
        Dim Case_Number As New List(Of String)
        Dim Printable_Lines As List(Of String)

        ' The first pass gathers only counts that every output line repeats. Slot_Number holds the
        ' distinct Int_Time_Text values and Case_Number holds the distinct Caseno values of the
        ' blisters. Med_Desc holds the distinct name-plus-NDC keys of the medication lines, and a
        ' key is added only if at least one blister has at least one med detail.
        For i As Integer = 0 To DGV_Med.RowCount - 1
            ' A single Mline cell can hold several medication lines joined by "||", and each part
            ' is parsed separately.
            For Each M_Str As String In Split(DGV_Med.Rows(i).Cells("Mline").Value, "||")
            Dim MedLine As M_Line_Struc = Common.Read_M_Line(M_Str, False)
            For B As Integer = 0 To VFA_DATA(0).Blisters.Count - 1
                If Not Slot_Number.Exists(Function(x) x = VFA_DATA(0).Blisters(B).Int_Time_Text) Then
                    Slot_Number.Add(VFA_DATA(0).Blisters(B).Int_Time_Text)
                End If
                If Not Case_Number.Exists(Function(x) x = VFA_DATA(0).Blisters(B).Caseno) Then
                    Case_Number.Add(VFA_DATA(0).Blisters(B).Caseno)
                End If
                For T As Integer = 0 To VFA_DATA(0).Blisters(B).Med_Details.Count - 1
                    If Not Med_Desc.Exists(Function(x) x = MedLine.RX_Name & MedLine.Rx_NDCNo) Then
                        Med_Desc.Add(MedLine.RX_Name & MedLine.Rx_NDCNo)
                    End If
                Next
            Next
            Next
        Next

        ' The second pass writes one line for each blister med detail whose Med_Guid matches a
        ' parsed medication line. A medication that appears in three blisters therefore gives
        ' three lines, and a medication with no matching detail gives none.
        For i As Integer = 0 To DGV_Med.RowCount - 1
            Dim M_Line() As String = Split(DGV_Med.Rows(i).Cells("Mline").Value, "||")
            For V As Integer = 0 To M_Line.Length - 1
                Dim MedData As M_Line_Struc = Common.Read_M_Line(M_Line(V), False)
                For B As Integer = 0 To VFA_DATA(0).Blisters.Count - 1

                    For T As Integer = 0 To VFA_DATA(0).Blisters(B).Med_Details.Count - 1

                        If VFA_DATA(0).Blisters(B).Med_Details(T).Med_Guid = MedData.Guid Then
                            ZentazaFile.Append(yy.FirstName & " " & yy.LastName & Ch)
                            ZentazaFile.Append(yy.Facility & Ch)
                            ZentazaFile.Append(yy.Location & Ch)
                            ZentazaFile.Append(Ch)
                            ZentazaFile.Append(Ch) 'Field16 (Weight)
                            ZentazaFile.Append(MedData.RX_Name & Ch)
                            ' When the medication has no NDC, the first 15 characters of its Guid
                            ' take its place, so the Guid must be at least 15 characters long.
                            If MedData.Rx_NDCNo.Trim.Length > 0 Then
                                ZentazaFile.Append(MedData.Rx_NDCNo & Ch)
                            Else
                                ZentazaFile.Append(MedData.Guid.Substring(0, 15) & Ch)
                            End If
                            ' Dates are written as two-digit month, two-digit day and four-digit
                            ' year with no separators.
                            ZentazaFile.Append(Format(Cmn_NonSQL.Return_Date(VFA_DATA(0).Blisters(B).Blister_Date, #12/31/2099#), "MMddyyyy") & Ch) 'Field10 DateFilled
                            ZentazaFile.Append(VFA_DATA(0).Blisters(B).HOA & Ch) 'Amount of Field Units 
                            ZentazaFile.Append(VFA_DATA(0).Blisters(B).Med_Details(T).Qty.ToString & Ch) 'Amount of Field Units Ends

                            ZentazaFile.Append(MedData.RX_Prescriber & Ch)

                            ZentazaFile.Append(MedData.Rx_No & Ch)
                            ZentazaFile.Append(Format(Cmn_NonSQL.Return_Date(MedData.Rx_EndDate, #12/31/2099#), "MMddyyyy") & Ch) 'Field15 RXdate
                            ZentazaFile.Append(Ch) 'Prescriber First Name
                            ' Writes the English day name of the blister date, such as "Monday".
                            ' Formatting a string with an empty format returns it unchanged.
                            ZentazaFile.Append(Format(Cmn_NonSQL.Return_Date(VFA_DATA(0).Blisters(B).Blister_Date, #12/31/2099#).DayOfWeek.ToString, "") & Ch) 'Pack Cycle Startday
                            ZentazaFile.Append(Ch) ' Remarks
                            ZentazaFile.Append(Ch) 'Day Repeated
                            ZentazaFile.Append(MedData.Rx_Instr & Ch) 'Rx Intructions
                            ' Leading spaces are removed and zeros are padded on the left up to 13
                            ' characters, so "4521" becomes "0000000004521". PadLeft never
                            ' shortens a longer ID.
                            ZentazaFile.Append(VFA_DATA(0).PACK_ID.TrimStart().PadLeft(13, "0"c) & Ch) 'Pack_ID

                            ZentazaFile.Append(Ch) 'Entered By
                            ZentazaFile.Append(Ch) 'Pharmacist Initial
                            ZentazaFile.Append(Ch) 'Date Corrected


                            ZentazaFile.Append(MedData.Generic_Name & Ch)
                            ZentazaFile.Append(MedData.Drug_Mfg & Ch) 'manufacturer 2of2
                            'O over the counter
                            'N not over tye counter
                            'U Indeterminate 
                            If MedData.Rx_NDCNo.Trim.Length > 0 Then
                                ' The NDC lookup runs only when an NDC is present. A search that
                                ' is not valid gives "U", just as a missing NDC does.
                                Dim NDC_Dt As NDCData_Struc = Common.Read_NDC(MedData.Rx_NDCNo)
                                If NDC_Dt.Valid_Search Then
                                    If NDC_Dt.OTC Then
                                        ZentazaFile.Append("O" & Ch)
                                    Else
                                        ZentazaFile.Append("N" & Ch)
                                    End If
                                Else
                                    ZentazaFile.Append("U" & Ch)
                                End If
                            Else
                                ZentazaFile.Append("U" & Ch)
                            End If
                            ZentazaFile.Append(Format(Today, "MMddyyyy") & Ch) 'ZentazaDate_Day()
                            ZentazaFile.Append(Ch) 'Slot
                            ZentazaFile.Append(Ch) 'Slot Time
                            ZentazaFile.Append(Format(Cmn_NonSQL.Return_Date(yy.BirthDate, #12/31/2099#), "MMddyyyy") & Ch) 'DOB

                            ZentazaFile.Append(yy.Adr1 & Ch) 'add_line1
                            ZentazaFile.Append(yy.City & Ch) 'City
                            ZentazaFile.Append(yy.State & Ch) 'State
                            ZentazaFile.Append(yy.Zip & Ch) 'Zip

                            ZentazaFile.Append(Ch) ' --Pharm_Addr_line1
                            ZentazaFile.Append(Ch) ' --Pharm_Addr_line2
                            ZentazaFile.Append(Ch) '   --City
                            ZentazaFile.Append(Ch) ' --State
                            ZentazaFile.Append(Ch) '  --Zip

                            ZentazaFile.Append(Config.Common.Pharm_Info(0).Pharm_NPI & Ch) 'Pharmacy_NPI

                            ZentazaFile.Append(Ch) 'Pharmacy Phone
                            ZentazaFile.Append(Ch) 'Pharmacy Fax
                            ZentazaFile.Append(Ch) 'Reg_Number

                            ' Total_Sets and cur_sets come from Pack_Set_CB, so the selected item
                            ' must be the set being produced. Send_All_Packs_Click selects each
                            ' set before it calls this method.
                            ZentazaFile.Append(Pack_Set_CB.Items.Count.ToString & Ch) ' Total_Sets
                            ZentazaFile.Append((Pack_Set_CB.SelectedIndex + 1).ToString & Ch) 'cur_sets
                            ZentazaFile.Append(VFA_DATA(0).Tot_Columns.ToString & Ch) 'Tot_column
                            ' Converts the case number into a four-column grid. Case 5 gives
                            ' column 1 and row 2. Case 8 gives Mod 0, so the column becomes 4 and
                            ' the row drops from 3 to 2. Cases 1 to 4 therefore fill row 1, and
                            ' cases 5 to 8 fill row 2.
                            Dim Set_col As Integer = VFA_DATA(0).Blisters(B).Caseno Mod 4
                            Dim Set_Row As Integer = (VFA_DATA(0).Blisters(B).Caseno \ 4) + 1
                            If Set_col = 0 Then Set_col = 4
                            If VFA_DATA(0).Blisters(B).Caseno Mod 4 = 0 Then Set_Row = Set_Row - 1

                            ' cur_column is written one higher than the grid column. The last
                            ' field on the line holds the grid column itself.
                            ZentazaFile.Append((Set_col + 1).ToString & Ch) 'cur_column
                            ZentazaFile.Append(yy.NbDays & Ch) 'days_row
                            ZentazaFile.Append(Slot_Number.Count.ToString & Ch) 'Set_days   'Slot Tot
                            ' Counts the days from the patient's FirstDay to the blister date. A
                            ' blister three days after FirstDay gives 3.
                            ZentazaFile.Append(DateDiff(DateInterval.Day, yy.FirstDay, Cmn_NonSQL.Return_Date(VFA_DATA(0).Blisters(B).Blister_Date, #12/31/2099#)).ToString & Ch) 'day_num
                            ZentazaFile.Append(Med_Desc.Count.ToString & Ch) 'total_columns
                            ZentazaFile.Append(VFA_DATA(0).Blisters(B).Int_Time_Text & Ch) 'day_time
                            ' The sequence number is the DGV_Med row index plus one, so medication
                            ' lines that share one Mline cell get the same number.
                            ZentazaFile.Append((i + 1).ToString & Ch) 'Seq_no
                            ZentazaFile.Append(VFA_DATA(0).Blisters(B).Caseno & Ch) 'RX_No
                            ZentazaFile.Append(Set_Row.ToString & Ch) 'RX_Wdays  'Set Row
                            ZentazaFile.AppendLine(Set_col) ' Dues_Date 'Slot Col
                        End If

                    Next
                Next
            Next
        Next


        ' Case numbers 1 to 28 with no blister still get a line with empty drug fields, fixed
        ' "0800" and "1" values, and the far-future date. Case_Number holds strings, and each one
        ' is compared with the integer i.
        For i As Integer = 1 To 28
            Dim Found As Boolean = False
            For B As Integer = 0 To Case_Number.Count - 1
                If Case_Number(B) = i Then Found = True
            Next
            If Not Found Then
                ZentazaFile.Append(yy.FirstName & " " & yy.LastName & Ch)
                ZentazaFile.Append(yy.Facility & Ch)
                ZentazaFile.Append(yy.Location & Ch)
                ZentazaFile.Append(Ch)
                ZentazaFile.Append(Ch) 'Field16 (Weight)
                ZentazaFile.Append(Ch) 'Drug Name
                ZentazaFile.Append(Ch) 'NDC
                ZentazaFile.Append(Format(Cmn_NonSQL.Return_Date(#12/31/2099#, #12/31/2099#), "MMddyyyy") & Ch) 'Field10 DateFilled
                ZentazaFile.Append("0800" & Ch) 'Amount of Field Units
                ZentazaFile.Append("1" & Ch) 'Amount of Field Units Ends
                ZentazaFile.Append(Ch) 'Prescriber Name
                ZentazaFile.Append(Ch) 'PharmPresc_No
                ZentazaFile.Append(Format(Cmn_NonSQL.Return_Date(#12/31/2099#, #12/31/2099#), "MMddyyyy") & Ch) 'Field15 RXdate
                ZentazaFile.Append(Ch) 'Prescriber First Name
                ZentazaFile.Append("0" & Ch) 'Pack Cycle Startday
                ZentazaFile.Append(Ch) ' Remarks
                ZentazaFile.Append(Ch) 'Day Repeated
                ZentazaFile.Append(Ch) 'Rx Intructions
                ZentazaFile.Append(VFA_DATA(0).PACK_ID.PadLeft(13, "0"c) & Ch) 'Pack_ID
                ZentazaFile.Append(Ch) 'Entered By
                ZentazaFile.Append(Ch) 'Pharmacist Initial
                ZentazaFile.Append(Ch) 'Date Corrected
                ZentazaFile.Append(Ch) 'Generic Name
                ZentazaFile.Append(Ch) 'manufacturer
                ZentazaFile.Append("U" & Ch)
                ZentazaFile.Append(Format(Today, "MMddyyyy") & Ch) 'ZentazaDate_Day()
                ZentazaFile.Append(Ch)
                ZentazaFile.Append(Ch)
                ZentazaFile.Append(Format(Cmn_NonSQL.Return_Date(yy.BirthDate, #12/31/2099#), "MMddyyyy") & Ch) 'DOB
                ZentazaFile.Append(yy.Adr1 & Ch) 'add_line1
                ZentazaFile.Append(yy.City & Ch) 'City
                ZentazaFile.Append(yy.State & Ch) 'State
                ZentazaFile.Append(yy.Zip & Ch) 'Zip
                ZentazaFile.Append(Ch) ' --Pharm_Addr_line1
                ZentazaFile.Append(Ch) ' --Pharm_Addr_line2
                ZentazaFile.Append(Ch) '   --City
                ZentazaFile.Append(Ch) ' --State
                ZentazaFile.Append(Ch) '  --Zip
                ZentazaFile.Append(Config.Common.Pharm_Info(0).Pharm_NPI & Ch) 'Pharmacy_NPI
                ZentazaFile.Append(Ch) 'Pharmacy Phone
                ZentazaFile.Append(Ch) 'Pharmacy Fax
                ZentazaFile.Append(Ch) 'Reg_Number
                ZentazaFile.Append(Pack_Set_CB.Items.Count.ToString & Ch) ' Total_Sets
                ZentazaFile.Append((Pack_Set_CB.SelectedIndex + 1).ToString & Ch) 'cur_sets
                ZentazaFile.Append(VFA_DATA(0).Tot_Columns.ToString & Ch) 'Tot_column 

                ' Uses the same grid arithmetic as the medication lines, applied to the case
                ' number i. Case 12 gives column 4 and row 3.
                Dim i_1 As Integer = i Mod 4
                Dim i_2 As Integer = (i \ 4) + 1
                If i_1 = 0 Then i_1 = 4
                If i Mod 4 = 0 Then i_2 = i_2 - 1

                ZentazaFile.Append((i_1 + 1).ToString & Ch) 'cur_column
                ZentazaFile.Append(yy.NbDays & Ch) 'days_row
                ZentazaFile.Append(Slot_Number.Count.ToString & Ch) 'Set_days   'Slot Tot
                ZentazaFile.Append("0" & Ch) 'day_num
                ZentazaFile.Append(Med_Desc.Count.ToString & Ch) 'total_columns
                ZentazaFile.Append(Ch) 'day_time
                ' Placeholder lines write the number of DGV_Med rows in this field and the case
                ' number in the next one, where medication lines write the case number and the
                ' grid row.
                ZentazaFile.Append(DGV_Med.RowCount.ToString & Ch) 'RX_No
                ZentazaFile.Append(i.ToString & Ch) 'RX_Wdays  'Set Row
                ZentazaFile.Append(i_2.ToString & Ch) 'Dues_Date 'Slot Col
                ZentazaFile.AppendLine(i_1) ' Dues_Date 'Slot Col
            End If

        Next


        ' All lines are re-sorted as whole strings, so the order in which they were appended is
        ' not kept. They all start with the same patient name, so later fields decide the order.
        ' Splitting on the line end AppendLine wrote (Environment.NewLine) leaves a trailing empty
        ' entry, which is dropped by the length check when writing.
        Printable_Lines = New List(Of String)
        Printable_Lines.AddRange(Split(ZentazaFile.ToString, Environment.NewLine))
        Printable_Lines.Sort()

        Try
            ' The file name holds the pack ID and a timestamp to the second. StreamWriter replaces
            ' an existing file, so two runs for the same pack in the same second leave only the
            ' second file.
            Using sw As New StreamWriter(Config.Common.Yuy_In_Loc & "\Zentaza_" & VFA_DATA(0).PACK_ID.ToString & "_" & Format(Now, "yyyyMMddHHmmss") & ".txt")
            For i As Integer = 0 To Printable_Lines.Count - 1
                ' Whitespace-only entries are skipped, and this drops the empty entry that follows
                ' the last line break.
                If Printable_Lines(i).Trim.Length > 0 Then sw.WriteLine(Printable_Lines(i).ToString)
            Next
            End Using

            ' The status is set to "S" only after the main file has been written and closed
            ' without an exception.
            Set_Robot_Filled_Status("S", Message_Me)
            ' On machines where Is_Zentaza_Employee is true, a second copy goes to a fixed local
            ' folder. Errors in that copy are ignored, because the status has already been set.
            If Cmn_NonSQL.Is_Zentaza_Employee() Then
                Try
                    Using sw_Temp As New StreamWriter("C:\Zentaza\" & VFA_DATA(0).PACK_ID.ToString & "_" & Format(Now, "yyyyMMddHHmmss") & ".txt")
                    For i As Integer = 0 To Printable_Lines.Count - 1
                        If Printable_Lines(i).Trim.Length > 0 Then sw_Temp.WriteLine(Printable_Lines(i).ToString)
                    Next
                    End Using
                Catch ex As Exception

                End Try
            End If
        Catch ex As Exception
            ' When the main write fails, those machines try the local copy instead and still set
            ' status "S" if it succeeds. In every other case the failure is logged and shown with
            ' the message of the first exception.
            If Cmn_NonSQL.Is_Zentaza_Employee() Then
                Try
                    Dim sw_Temp As New StreamWriter("C:\Zentaza\" & VFA_DATA(0).PACK_ID.ToString & "_" & Format(Now, "yyyyMMddHHmmss") & ".txt")
                    For i As Integer = 0 To Printable_Lines.Count - 1
                        If Printable_Lines(i).Trim.Length > 0 Then sw_Temp.WriteLine(Printable_Lines(i).ToString)
                    Next
                    sw_Temp.Close()
                    sw_Temp.Dispose()

                    Set_Robot_Filled_Status("S", Message_Me)
                Catch ex1 As Exception
                    Common.Insert_Talvoria_Log(pUserProfile.Logon_User_Id, Single_Pack_ID, "", "Error sending Script to Seldetec Robot", -1)
                    MsgBox("Error Sending Script to Seldetec Robot" & vbCrLf & "Msg:" & ex.Message, MsgBoxStyle.Critical)
                End Try
            Else
                Common.Insert_Talvoria_Log(pUserProfile.Logon_User_Id, Single_Pack_ID, "", "Error sending Script to Seldetec Robot", -1)
                MsgBox("Error Sending Script to Seldetec Robot" & vbCrLf & "Msg:" & ex.Message, MsgBoxStyle.Critical)
            End If

        End Try

        Med_Desc.Clear()
        Slot_Number.Clear()
    End Sub
    ''' <summary>
    ''' The button is hidden before the file is produced, and a single-pack send always asks for the
    ''' completion message.
    ''' </summary>
    Private Sub Pack_filled_Click(sender As Object, e As EventArgs) Handles Pack_filled.Click
        Pack_filled.Visible = False
        Produce_RobotFile(Single_Pack_Guid, True)
    End Sub

    ''' <summary>
    ''' Draws each set item with a fill colour chosen by the first keyword found in its text, in the
    ''' order Filled, Sent, Waiting, Partial, and grey otherwise. "Set 2 Sent" is drawn gold. An
    ''' index below zero means there is no item to draw.
    ''' </summary>
    Private Sub Pack_Set_CB_DrawItem(sender As Object, e As DrawItemEventArgs) Handles Pack_Set_CB.DrawItem
        If e.Index < 0 Then
            Exit Sub
        End If

        Dim cmb As ComboBox = DirectCast(sender, ComboBox)
        Dim Item_Text As String = CStr(cmb.Items(e.Index))
        Dim Cmb_Font As Font = cmb.Font
        Dim fc_pen As New Pen(Color.Black, 1.5)

        e.DrawBackground()
        ' R1 is inset from the item bounds so that the fill leaves the black outline drawn on
        ' e.Bounds visible.
        Dim R1 As Rectangle = e.Bounds
        R1.X += 1.5
        R1.Y += 1.5
        R1.Width -= 3
        R1.Height -= 3

        e.Graphics.DrawRectangle(fc_pen, e.Bounds)
        fc_pen.Dispose()
        If cmb.Items(e.Index).Contains("Filled") Then
            e.Graphics.FillRectangle(Brushes.LimeGreen, R1)
        ElseIf cmb.Items(e.Index).Contains("Sent") Then
            e.Graphics.FillRectangle(Brushes.Gold, R1)
        ElseIf cmb.Items(e.Index).Contains("Waiting") Then
            e.Graphics.FillRectangle(Brushes.LightGreen, R1)
        ElseIf cmb.Items(e.Index).Contains("Partial") Then
            e.Graphics.FillRectangle(Brushes.LightYellow, R1)
        Else
            e.Graphics.FillRectangle(Brushes.LightGray, R1)
        End If
        e.Graphics.DrawString(Item_Text, Cmb_Font, Brushes.Black, e.Bounds.X, e.Bounds.Y)
    End Sub
    Private Sub Log_Status_Click(sender As Object, e As EventArgs) Handles Log_Status.Click
        View_Logs.ShowDialog()
    End Sub

    ''' <summary>
    ''' Sends every set in turn. DoEvents after each selection lets the selection change be handled
    ''' before the send. Only the last set asks for the completion message, so a run shows one
    ''' message instead of one per set.
    ''' </summary>
    Private Sub Send_All_Packs_Click(sender As Object, e As EventArgs) Handles Send_All_Packs.Click
        For i As Integer = 0 To Pack_Set_CB.Items.Count - 1
            Pack_Set_CB.SelectedIndex = i
            Common.DoEvents()
            Produce_RobotFile(Single_Pack_Guid, If(i = Pack_Set_CB.Items.Count - 1, True, False))
            Common.DoEvents()
        Next
    End Sub
    ''' <summary>
    ''' This handler has no Handles clause and is attached to Port_Timer only by Set_PTL_Status.
    ''' </summary>
    Private Sub Port_Timer_Tick(sender As Object, e As EventArgs)
        Set_PTL_Status()
    End Sub
    ''' <summary>
    ''' The handler is removed first and added again at the end. It stays attached exactly once,
    ''' however often this runs, and the first call is what connects the timer.
    ''' </summary>
    Public Sub Set_PTL_Status()
        RemoveHandler Port_Timer.Tick, AddressOf Port_Timer_Tick

        ' The status starts as not connected and switches to connected only when the configured
        ' input folder exists.
        Status_Robot.ForeColor = Color.Red
        Status_Robot.Font = Not_connected_Font
        Status_Robot.BackColor = Color.DarkGray
        If My.Computer.FileSystem.DirectoryExists(Config.Common.Yuy_In_Loc) Then
            Status_Robot.ForeColor = Color.DarkGreen
            Status_Robot.BackColor = Color.Yellow
            Status_Robot.Font = Connected_Font
        End If

        AddHandler Port_Timer.Tick, AddressOf Port_Timer_Tick
    End Sub

    Private Sub Refresh_Btn_Click(sender As Object, e As EventArgs) Handles Refresh_Btn.Click
        Set_PTL_Status()
    End Sub


End Class
