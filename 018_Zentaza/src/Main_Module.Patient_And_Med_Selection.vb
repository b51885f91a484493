' Drives the history screen, where choosing a patient row reloads that printout's details and
' packs, and choosing a medication row rebuilds its dose data and lights the pick-to-light matrix.
' Hist_Patient_Selection_Changed resets the grids and clears Trigger_MedChange, so
' dgv_Med_SelectedIndexChanged does nothing while the medication grid is being refilled. Both
' handlers call Clear_Matrix_View before new data is drawn. The two handlers and the called
' helpers share module state: PTL_Matrix, Pill_Days, Pill_Days_Temp, VFA_DATA, Flash_Pass_Number
' and the Form1 labels. Set_Med_Row_Status_And_Color colours medication rows from the Packed cell
' or the column 3 Tag, depending on Config.Common.PTL_Photo.
Partial Module Main_Module
#Region "Folder for bdd"
#End Region

    Public Sub Clear_Matrix_View(Labels_28_Or_32 As String)
        ' Stops blinking first. Then every PictureBox in the four slot groups is set to white with
        ' no image, the HS inner group boxes are set to white, the detail labels and group
        ' captions are cleared and hidden, and PTL_Matrix is reset.
        Form1.Stop_Blinking()
        Dim PBox_List As New List(Of Control)
        For Tab_Nr As Integer = 1 To 4
            ' The same list is reused for each group, so clearing it keeps boxes found for an
            ' earlier group from being processed again.
            PBox_List.Clear()
            Select Case Tab_Nr
                Case 1
                    FindControlRecursive(PBox_List, Form1.GroupBox_AM_8, GetType(PictureBox))
                Case 2
                    FindControlRecursive(PBox_List, Form1.GroupBox_PM_8, GetType(PictureBox))
                Case 3
                    FindControlRecursive(PBox_List, Form1.GroupBox_SP_8, GetType(PictureBox))
                Case 4
                    FindControlRecursive(PBox_List, Form1.GroupBox_HS, GetType(PictureBox))
            End Select
            ' The cast to PictureBox holds because the search above was limited to that type.
            For Each C As PictureBox In PBox_List
                C.BackColor = Color.White
                C.Image = Nothing
            Next
        Next
        PBox_List.Clear()
        ' Only GroupBox_HS has its nested group boxes recoloured.
        FindControlRecursive(PBox_List, Form1.GroupBox_HS, GetType(GroupBox))
        For Each C As GroupBox In PBox_List
            C.BackColor = Color.White
        Next
        Form1.AM_details.Text = ""
        Form1.PM_details.Text = ""
        Form1.SP_details.Text = ""
        Form1.HS_Details.Text = ""
        Form1.GroupBox_HS.Text = ""
        Form1.GroupBox_PM_8.Text = ""
        Form1.GroupBox_SP_8.Text = ""

        Form1.GroupBox_AM_8.Visible = False
        Form1.AM_details.Visible = False
        Form1.PM_details.Visible = False
        Form1.SP_details.Visible = False
        Form1.HS_Details.Visible = False
        Form1.GroupBox_HS.Visible = False
        Form1.GroupBox_PM_8.Visible = False
        Form1.GroupBox_SP_8.Visible = False

        ' Both bounds are inclusive, so this resets a 9 by 49 grid of matrix flags.
        For i = 0 To 8
            For j = 0 To 48
                PTL_Matrix(i, j) = False
            Next
        Next


    End Sub

    ''' <summary>
    ''' Counts distinct NB_CELLS and PRINT_DETAIL values across history rows for this file, patient,
    ''' birth date and label type, joined on the call timestamp. A value is shown only when exactly
    ''' one distinct value exists; otherwise "Multiple" is shown. For example, passes printed with
    ''' 28 and 32 cells give a count of 2, so the label shows "Multiple".
    ''' </summary>
    Public Sub Read_V6_Printout_Detail(FileName As String, Label_Type As String, FullName As String, Patient_Birth As String)
        Dim MyVars As New Common.SQL_Cls.SQL_Connectors(1)
        Dim NbCellDiff As Integer
        Dim PrintDetailDiff As Integer
        Dim FileNo As Long
        Try
        If Common.OpenConnection2(MyVars.Conn, Common.History_DataBase, True, True) Then
            MyVars.Cmd.CommandText = "SELECT COUNT( DISTINCT NB_CELLS),COUNT(DISTINCT PRINT_DETAIL) FROM HIST_SOFTFILE_DETAIL T1, HISTORY T2 "
            MyVars.Cmd.CommandText += " WHERE T1.CALL_TSTAMP = T2.CALL_TSTMP"
            MyVars.Cmd.CommandText += " AND T2.FILENAME = @FileName"
            MyVars.Cmd.CommandText += " AND T2.NAME = @FullName"
            MyVars.Cmd.CommandText += " AND BIRTHDATE = @Birth"
            MyVars.Cmd.CommandText += " AND T2.LABEL_TYPE = @LabelType"
            MyVars.Cmd.Parameters.Clear()
            ' A FileName that parses as a number is sent as a Long, so "00123" is sent as 123. Any
            ' other name is sent as text.
            MyVars.Cmd.Parameters.AddWithValue("@FileName", If(Long.TryParse(FileName, FileNo), CObj(FileNo), FileName))
            MyVars.Cmd.Parameters.AddWithValue("@FullName", FullName)
            MyVars.Cmd.Parameters.AddWithValue("@Birth", Patient_Birth)
            MyVars.Cmd.Parameters.AddWithValue("@LabelType", Label_Type)
            MyVars.Rdr = MyVars.Cmd.ExecuteReader
            If MyVars.Rdr.Read() Then
                NbCellDiff = CInt(MyVars.Rdr(0))
                PrintDetailDiff = CInt(MyVars.Rdr(1))
            End If
            MyVars.Rdr.Close()
            ' If neither count is 1, including the case of zero matching rows, both labels get
            ' "Multiple". If only one count is 1, the second query fills that label and the other
            ' label gets "Multiple".
            If NbCellDiff = 1 Or PrintDetailDiff = 1 Then
                MyVars.Cmd.CommandText = "SELECT NB_CELLS, PRINT_DETAIL FROM HIST_SOFTFILE_DETAIL T1, HISTORY T2 "
                MyVars.Cmd.CommandText += " WHERE T1.CALL_TSTAMP = T2.CALL_TSTMP"
                MyVars.Cmd.CommandText += " AND T2.FILENAME = @FileName"
                MyVars.Cmd.CommandText += " AND T2.NAME = @FullName"
                MyVars.Cmd.CommandText += " AND BIRTHDATE = @Birth"
                MyVars.Cmd.CommandText += " AND T2.LABEL_TYPE = @LabelType"
                ' The second query reuses the four parameters added above, because they are not
                ' cleared, so it applies the same filter.
                MyVars.Rdr = MyVars.Cmd.ExecuteReader
                If MyVars.Rdr.Read() Then
                    If NbCellDiff = 1 Then Form1.Hist_Nb_Cells.Text = MyVars.Rdr(0).ToString Else Form1.Hist_Nb_Cells.Text = "Multiple"
                    If PrintDetailDiff = 1 Then Form1.Hist_Print_Detail.Text = MyVars.Rdr(1).ToString Else Form1.Hist_Print_Detail.Text = "Multiple"
                End If
                MyVars.Rdr.Close()
            Else
                Form1.Hist_Nb_Cells.Text = "Multiple"
                Form1.Hist_Print_Detail.Text = "Multiple"
            End If
            MyVars.Conn.Close()
        End If
        Finally
            ' Dispose runs even if a query throws. There is no Catch, so the exception still
            ' reaches the caller. If the connection does not open, both labels keep their previous
            ' text.
            MyVars.Dispose()
        End Try
    End Sub

    Private Sub Hist_Patient_Selection_Changed(sender As Object, e As EventArgs)
        Dim M_Line As Common.Non_SQL.M_Line_Struc
        Form1.tabcontrol1.Enabled = False

        Trigger_MedChange = False
        Dim Photo_Params As New Photo_Info_Struc
        Photo_Params.General_Photo = My.Resources.No_Image
        Photo_Params.General_Photo.Tag = ""

        Form1.DGV_Patient.Enabled = False
        Form1.Hist_View_Med.Enabled = False
        Form1.Next_Btn.Visible = False
        Form1.Prev_Btn.Visible = False
        With M_Line
            .RX_Name = ""
            .Rx_NDCNo = ""
            .Rx_No = ""
            .RX_Desc = ""

        End With
        ' Column 3 is visible only when PTL_Photo is above zero and the station is "VFA".
        ' Set_Med_Row_Status_And_Color reads that column's Tag in those photo modes.
        If Config.Common.PTL_Photo > 0 And Stats_Abbrev = "VFA" Then Form1.DGV_Med.Columns(3).Visible = True Else Form1.DGV_Med.Columns(3).Visible = False

        ' Only a single selected patient row is loaded. With no selection or with several rows
        ' selected, only the reset steps after this block run.
        If Form1.DGV_Patient.SelectedRows.Count = 1 Then
            Form1.DGV_Med.Rows.Clear()
            Form1.DGV_Med.ClearSelection()
            Form1.Clear_Devices()
            Common.DoEvents()
            Universal_MOT_Times_Cnt = -1
            'Check Is Modern Printing
            If Form1.DGV_Patient.SelectedRows(0).Cells("Universal").Value.ToString.Trim.Length > 0 Then
                V6_Mode = True
                Read_V6_Printout_Detail(Form1.DGV_Patient.SelectedRows(0).Cells("FileName").Value, Form1.DGV_Patient.SelectedRows(0).Cells("Lbl_Type").Value, Form1.DGV_Patient.SelectedRows(0).Cells("FullName").Value, Form1.DGV_Patient.SelectedRows(0).Cells("BirthDate").Value)
                Form1.Pack_Set_CB.Items.Clear()
                Read_VFA_Pack_Data(Form1.DGV_Patient.SelectedRows(0).Cells("FileName").Value, Form1.DGV_Patient.SelectedRows(0).Cells("FullName").Value, Form1.DGV_Patient.SelectedRows(0).Cells("BirthDate").Value, Form1.DGV_Patient.SelectedRows(0).Cells("Lbl_Type").Value)
                ' This depends on Read_V6_Printout_Detail having filled Hist_Nb_Cells first. A
                ' value of "Multiple" or "32" hides the Deep_Blister indicator even when the F
                ' line flag is set.
                If Common.Read_F_Line(Form1.DGV_Patient.SelectedRows(0).Cells("F_LINE_Val").Value, False, Config.Std.NbDays_Default).Deep_Blister And Form1.Hist_Nb_Cells.Text = "28" Then Form1.Deep_Blister.Visible = True Else Form1.Deep_Blister.Visible = False
                ' Pack_Set_CB was cleared just before Read_VFA_Pack_Data, so an empty list here
                ' means that call added no packs.
                If Form1.Pack_Set_CB.Items.Count = 0 Then
                    MsgBox("Medication List Empty")
                Else
                    ' DGV_Med was cleared at the start of this block, so this count only covers
                    ' rows added by the reads above.
                    Form1.Hist_Nb_MEds.Text = Form1.DGV_Med.RowCount.ToString
                    Form1.DGV_Med.ClearSelection()
                    Form1.Result.Text = ""
                    ' Starts at the first pack. The medication handler treats this number as
                    ' 1-based and indexes VFA_DATA with Flash_Pass_Number - 1.
                    Flash_Pass_Number = 1
                End If
            Else
                MsgBox("Printout done with older version of Zentaza no longer supported !")
            End If
        End If
        Form1.DGV_Med.ClearSelection()
        Form1.DGV_Med.CurrentCell = Nothing
        ' Rows are sorted by the Medication column in ascending order, whether or not a patient
        ' was loaded.
        Form1.DGV_Med.Sort(Form1.DGV_Med.Columns("Medication"), System.ComponentModel.ListSortDirection.Ascending)
        Common.DoEvents()

        Form1.Pill_Image.Visible = False
        Form1.Imprint_Txt.Visible = False
        Form1.Imprint.Visible = False
        Form1.DGV_Patient.Enabled = True
        Form1.DGV_Patient.Focus()

        ' This also resets PTL_Matrix, so no lights from the previous patient remain.
        Clear_Matrix_View("32")
        Clear_Button_Click(Form1, Nothing)
        Form1.tabcontrol1.Enabled = True

        ' Switching to None and then back to Vertical re-applies the scroll bar setting after the
        ' rows have changed.
        Form1.DGV_Med.ScrollBars = ScrollBars.None
        Form1.DGV_Med.ScrollBars = ScrollBars.Vertical
        Form1.DGV_Patient.Focus()
        Set_Photo_Buttons("", "", Nothing)
    End Sub

    ''' <summary>
    ''' Picks one back colour and applies it to cells 0 to 2. In mode 0, or on a "PTL" station, the
    ''' row turns green when Packed is "Y", when Force_Green is set, or when the pack set text
    ''' contains "FILLED" in any case. In modes 1 and 2, the column 3 Tag decides the colour: the
    ''' mode digit gives green, the digit with "*" gives salmon, and "0" gives white.
    ''' </summary>
    Public Sub Set_Med_Row_Status_And_Color(Row As DataGridViewRow, Optional Force_Green As Boolean = False)
        Dim Back_Color As Color
        Back_Color = Color.Empty
        If Config.Common.PTL_Photo = 0 Or Stats_Abbrev = "PTL" Then
            If Row.Cells("Packed").Value = "Y" Or Force_Green Or Form1.Pack_Set_CB.Text.ToUpper.Contains("FILLED") Then
                Back_Color = Color.LimeGreen
            End If
        ElseIf Config.Common.PTL_Photo = 1 Then
            If Row.Cells(3).Tag = "1" Then
                Back_Color = Color.LimeGreen
            ElseIf Row.Cells(3).Tag = "1*" Then
                Back_Color = Color.LightSalmon
            ElseIf Row.Cells(3).Tag = "0" Then
                Back_Color = Color.White
            End If
        ElseIf Config.Common.PTL_Photo = 2 Then
            If Row.Cells(3).Tag = "2" Then
                Back_Color = Color.LimeGreen
            ElseIf Row.Cells(3).Tag = "2*" Then
                Back_Color = Color.LightSalmon
            ElseIf Row.Cells(3).Tag = "0" Then
                Back_Color = Color.White
            End If
        End If
        ' Color.Empty means no rule matched, so the row keeps its current colours. For example, in
        ' mode 2 a Tag of "1" changes nothing.
        If Back_Color <> Color.Empty Then
            For i = 0 To 2
                Row.Cells(i).Style.BackColor = Back_Color
            Next
        End If
    End Sub

    Public Function Xfer_Medinfo_From_M_Line(M_Line As Common.Non_SQL.M_Line_Struc) As Common.Non_SQL.Med_Info_Struc
        ' Starts from the defaults returned by Reset_Med_Info. Fields not assigned below keep
        ' those defaults.
        Xfer_Medinfo_From_M_Line = Cmn_NonSQL.Reset_Med_Info()
        With Xfer_Medinfo_From_M_Line
            .AM_RECEIVED = M_Line.AM_Receive_Time
            .BRAND_NAME = M_Line.Brand_Name
            .DESCRIPTION = M_Line.RX_Desc
            .DRUG_FORM = M_Line.RX_Form
            .END_DATE = M_Line.Rx_EndDate
            .GENERIC = M_Line.Generic_Name
            .HOLD_DATE = M_Line.HoldUntil_Date
            .HS_RECEIVED = M_Line.HS_Receive_Time
            .IDNO = -1
            .IMPRINT = M_Line.Rx_Imprint
            .INSTRUCTIONS = M_Line.Rx_Instr
            .INTAKE_Code = M_Line.RX_Intake_Code
            .MAIN_INDICATION = M_Line.Main_Indication
            .Manual_Input = "N" '=> No Sorry
            .MANUFACTURER = M_Line.Drug_Mfg
            .Med_No = 0 '            VARCHAR(13),            
            .NAME = M_Line.RX_Name
            .NDC = M_Line.Rx_NDCNo
            .ON_HOLD = "N" 'No because this field was read b4 (hold_until) use Hold_Date 
            .PM_RECEIVED = M_Line.PM_Receive_Time
            .PRESCRIBER = M_Line.RX_Prescriber
            .PRN_QTY = M_Line.Qty_PRN
            .PROFILE_ONLY = M_Line.Profile_Only
            .REFILLS = M_Line.Refills
            .RX_NOTE = "" '            VARCHAR(64),           
            .RXNO = M_Line.Rx_No
            .Side_Effects = M_Line.Side_Effects
            .SP_RECEIVED = M_Line.SP_Receive_Time
            .SPC_PROCESS = "STD" ''STD' 'STD', 'OTC', 'NDC', 'OEM'
            .START_DATE = M_Line.Rx_StartDate
            ' The date literal is in month/day/year order and is passed to Return_Date as its
            ' second argument.
            .Orig_Rx_Date = Cmn_NonSQL.Return_Date(M_Line.Orig_Rx_Date, #12/31/2099#)

            .Cautionary_Statement = M_Line.Cautionary_Statement
            .Custom_Intake_Time = M_Line.Custom_Intake_Time
            .Presc_ID = M_Line.Presc_ID
            .Lng_Instr = M_Line.Lng_Instr
        End With
    End Function

    Public Sub dgv_Med_SelectedIndexChanged(sender As Object, e As EventArgs)
        ' Trigger_MedChange is cleared while the patient handler reloads the grid, so selection
        ' changes during that reload do nothing here.
        If Trigger_MedChange Then
            Form1.tabcontrol1.Enabled = False
            Clear_Matrix_View(Form1.Hist_Nb_Cells.Text)
            If Form1.DGV_Med.SelectedRows.Count > 0 And Form1.DGV_Patient.SelectedRows.Count > 0 Then
                Form1.Hist_View_Med.Enabled = True
                Form1.Result.Text = ""
                ' Pill_Days is a 5 by 100 table, and it is zeroed so that only this medication's
                ' lines add to it.
                For i = 0 To 4
                    For j = 0 To 99
                        Pill_Days(i, j) = 0
                    Next
                Next
                ' One grid cell can hold several M lines joined by "||". For example, "A||B" is
                ' processed as line A and then line B, which both add to the same Pill_Days table.
                Dim OneRX_Line() As String = Split(Form1.DGV_Med.SelectedRows(0).Cells(1).Value, "||")
                Dim M_Line As Common.Non_SQL.M_Line_Struc = Common.Read_M_Line(OneRX_Line(0), False)
                VFA_DATA.Clear()
                Dim All_Is_Fine As Boolean = True
                ' The NDC dialog checks only the first M line. It runs when the station's NDC
                ' check is on, when the "PTL" station has no active rack, and when the trimmed NDC
                ' has at least 9 characters. Its first 9 characters are sent to the dialog. Any
                ' result other than OK skips everything below: the row is not marked packed,
                ' nothing is lit, and Meds_Flashed is not increased.
                If ((Config.Common.Visual_Filler_NDC_Chk And Stats_Abbrev = "VFA") Or (Config.Common.PTL_NDC_Chk And Stats_Abbrev = "PTL" And Not Rack_Active)) AndAlso M_Line.Rx_NDCNo.Trim.Length >= 9 Then
                    NDC_Validation.Lookup_NDC = M_Line.Rx_NDCNo.Substring(0, 9)
                    All_Is_Fine = NDC_Validation.ShowDialog = DialogResult.OK
                End If
                If All_Is_Fine Then
                    ' The row is marked packed before processing. In colour mode 0, this is what
                    ' makes Set_Med_Row_Status_And_Color turn the row green.
                    Form1.DGV_Med.SelectedRows(0).Cells("Packed").Value = "Y"
                    For iCnt = 0 To OneRX_Line.Count - 1
                        M_Line = Common.Read_M_Line(OneRX_Line(iCnt), False)
                        If M_Line.Custom_Intake_Time.Trim.Length > 0 Then
                            Establish_Intake_Times_M_Line(M_Line.Custom_Intake_Time)
                        Else
                            Establish_Intake_Times()
                        End If
                        ' Takes a snapshot of the totals built from earlier M lines before this
                        ' line's reads and intake handling run.
                        For i = 0 To 4
                            For j = 0 To 99
                                Pill_Days_Temp(i, j) = Pill_Days(i, j)
                            Next
                        Next
                        'Check for Modified Intake Codes
                        Read_VFAData_Detail(Form1.DGV_Patient.SelectedRows(0).Cells("FileName").Value.ToString, M_Line.Guid, M_Line.RX_Intake_Code)
                        Read_Med_MOT_Times(Form1.DGV_Patient.SelectedRows(0).Cells("FileName").Value, Form1.DGV_Patient.SelectedRows(0).Cells("Lbl_Type").Value, Form1.DGV_Patient.SelectedRows(0).Cells("FullName").Value, Form1.DGV_Patient.SelectedRows(0).Cells("BirthDate").Value, M_Line.Guid)
                        ' When no pack data was found, the fallback depends on the print date. A
                        ' Prt_Date containing "MULTIPLE" reads the file detail by date range;
                        ' otherwise the soft file detail is read for that print date.
                        If VFA_DATA.Count = 0 Then
                            If Form1.DGV_Patient.SelectedRows(0).Cells("Prt_Date").Value.ToString.Trim.ToUpper.Contains("MULTIPLE") Then
                                'in this case we will use an F_line from the File until find a record
                                Read_FileData_Detail(Form1.DGV_Patient.SelectedRows(0).Cells("FileName").Value, Form1.DGV_Patient.SelectedRows(0).Cells("FullName").Value, Form1.DGV_Patient.SelectedRows(0).Cells("BirthDate").Value, Form1.DGV_Patient.SelectedRows(0).Cells("DateRange").Value)
                            Else
                                'Case normal (no multiple inside filename)
                                Read_SoftFile_Detail(Form1.DGV_Patient.SelectedRows(0).Cells("Prt_Date").Value)
                            End If
                        End If
                        ' PRN codes take the day count from the total number of cells stored for
                        ' this print date and medication. All other codes use F_Line.NbDays.
                        If M_Line.RX_Intake_Code.StartsWith("PRN") Then
                            Form1.Num_Days.Text = Read_PRN_Total_Cells(Form1.DGV_Patient.SelectedRows(0).Cells("Prt_Date").Value, M_Line.RX_Name)
                        Else
                            Form1.Num_Days.Text = F_Line.NbDays
                        End If
                        Dim Newer_Intake_Code As String = M_Line.RX_Intake_Code
                        ' The stored intake code is replaced only when pack data exists and a
                        ' single pack is selected. If indexing with Flash_Pass_Number throws, the
                        ' first pack's timestamp is used instead. For example, pass 3 with two
                        ' packs fails and falls back to pack 1. An empty result keeps the M line's
                        ' own code.
                        If VFA_DATA.Count > 0 And Form1.Pack_Set_CB.Text <> "All Packs" Then
                            Try
                                Newer_Intake_Code = Get_SoftFile_Intake_Code(M_Line.Guid, VFA_DATA(Flash_Pass_Number - 1).TSTAMP, M_Line.RX_Intake_Code)
                            Catch ex As Exception
                                Newer_Intake_Code = Get_SoftFile_Intake_Code(M_Line.Guid, VFA_DATA(0).TSTAMP, M_Line.RX_Intake_Code)
                            End Try
                            If Newer_Intake_Code.Trim.Length = 0 Then Newer_Intake_Code = M_Line.RX_Intake_Code
                        End If
                        ' The NDC and the SIG text are added to Result only when
                        ' Manage_Intake_Code returns True for this line.
                        If Manage_Intake_Code(Newer_Intake_Code, Form1.start_print_date.Value, Form1.Num_Days.Text, _
                                              M_Line.Rx_StartDate, M_Line.Rx_EndDate, M_Line.HoldUntil_Date, _
                                              M_Line.Profile_Only, M_Line.Rx_Instr) Then

                            If M_Line.Rx_NDCNo.Trim.Length > 0 Then
                                ' Each NDC is written once, even when several M lines share it.
                                If Not Form1.Result.Text.Contains("NDC: " & M_Line.Rx_NDCNo) Then
                                    Form1.Result.Text += "NDC: " & M_Line.Rx_NDCNo & vbCrLf & vbCrLf
                                End If
                            End If
                            For i = 0 To SIG.Count - 1
                                Form1.Result.Text += SIG(i) & vbCrLf
                            Next
                            If VFA_DATA.Count = 0 Then
                                For i = 0 To 4
                                    For j = 0 To 99
                                        ' Without pack data, day slots that this line left at zero
                                        ' are restored from the snapshot. For example, a slot
                                        ' holding 2 from line A that line B leaves at 0 goes back
                                        ' to 2, while a value of 1 set by line B stays.
                                        If Pill_Days_Temp(i, j) > 0 And Pill_Days(i, j) = 0 Then Pill_Days(i, j) = Pill_Days_Temp(i, j)
                                    Next
                                Next
                            End If
                        End If
                    Next
                    System.Array.Clear(OneRX_Line, 0, OneRX_Line.Length)
                    ' M_Line still holds the last processed line, so the pill image and imprint
                    ' come from the last line's NDC.
                    Form1.Pill_Image.BackgroundImage = Common.Find_Pill_Image(0, M_Line.Rx_NDCNo)
                    If Form1.Pill_Image.BackgroundImage Is Nothing Then
                        Form1.Pill_Image.Visible = False
                    Else
                        Form1.Pill_Image.Visible = True
                    End If
                    Form1.Imprint.Text = Get_Imprint(M_Line.Rx_NDCNo)
                    If Form1.Imprint.Text.Trim.Length = 0 Then
                        Form1.Imprint.Visible = False
                        Form1.Imprint_Txt.Visible = False
                    Else
                        Form1.Imprint.Visible = True
                        Form1.Imprint_Txt.Visible = True
                    End If
                    If VFA_DATA.Count > 0 Then
                        ' A pass number beyond the pack count wraps to 1. For example, pass 3 with
                        ' two packs lights pass 1.
                        If Flash_Pass_Number > VFA_DATA.Count Then
                            Flash_Pass_Number = 1
                        End If
                        Build_Pick_To_Light_Matrix(Form1.Hist_Nb_Cells.Text, Flash_Pass_Number)
                    End If
                    ' This counts one per accepted selection, whatever the number of M lines.
                    Meds_Flashed += 1
                End If
            Else
                ' With no medication or no patient row selected, the result text, device lights,
                ' pill image and imprint are cleared.
                Form1.Hist_View_Med.Enabled = False
                Form1.Clear_Devices()
                Form1.Result.Text = ""
                Form1.Pill_Image.Visible = False
                Form1.Imprint.Visible = False
                Form1.Imprint_Txt.Visible = False
            End If
            Form1.tabcontrol1.Enabled = True
            Form1.DGV_Med.Focus()
        End If
    End Sub

End Module
