' Drives the history view of Form1 when the user picks a patient or a medication. Selecting a
' patient first reloads config or refreshes the list if change records have appeared since
' Last_Tstamp_Config_Read. It then clears the matrix and detail areas, reads the print summary and
' pack data for that patient, and shows the medication grid sorted by name. Selecting a medication
' works only while Trigger_MedChange is True. It reads every M line behind the row, builds the
' Pill_Days grid and the signature text in Result, and draws the pick-to-light matrix.
' Update_SIG_Text and Refresh_Click rebuild parts of the same screen state.
Imports System.ComponentModel
Imports System.Data.SQLite
Imports System.Drawing.Printing
Imports System.Linq.Expressions
Imports System.Runtime
Imports System.Runtime.InteropServices
Imports System.Windows
Imports Common.SQL_Cls
Imports System.Runtime.Serialization.Formatters.Binary
Imports Common.Non_SQL
Imports Common
Imports System.Drawing
Imports System.IO.Ports
Imports System.Dynamic

Partial Module Main_Module


    ''' <summary>
    ''' Only back colors change here, for row 1 to 4 only; any other row does nothing. For example,
    ''' Row 2 with Red paints GB_1_2 and its seven check boxes CB_1_2_1 to CB_1_2_7.
    ''' </summary>
    Public Sub Set_Color_And_Relocate(Row As Integer, Labels_28_or_32 As String, Col As System.Drawing.Color)

        Select Case Row
            Case 1
                ' Passing Color.Empty leaves the current colors as they are.
                If Col <> System.Drawing.Color.Empty Then
                    Form1.GB_1_1.BackColor = Col
                    Form1.CB_1_1_1.BackColor = Col
                    Form1.CB_1_1_2.BackColor = Col
                    Form1.CB_1_1_3.BackColor = Col
                    Form1.CB_1_1_4.BackColor = Col
                    Form1.CB_1_1_5.BackColor = Col
                    Form1.CB_1_1_6.BackColor = Col
                    Form1.CB_1_1_7.BackColor = Col
                End If
            Case 2
                If Col <> System.Drawing.Color.Empty Then
                    Form1.GB_1_2.BackColor = Col
                    Form1.CB_1_2_1.BackColor = Col
                    Form1.CB_1_2_2.BackColor = Col
                    Form1.CB_1_2_3.BackColor = Col
                    Form1.CB_1_2_4.BackColor = Col
                    Form1.CB_1_2_5.BackColor = Col
                    Form1.Cb_1_2_6.BackColor = Col
                    Form1.CB_1_2_7.BackColor = Col
                End If
            Case 3
                If Col <> System.Drawing.Color.Empty Then
                    Form1.GB_1_3.BackColor = Col
                    Form1.CB_1_3_1.BackColor = Col
                    Form1.CB_1_3_2.BackColor = Col
                    Form1.CB_1_3_3.BackColor = Col
                    Form1.Cb_1_3_4.BackColor = Col
                    Form1.CB_1_3_5.BackColor = Col
                    Form1.CB_1_3_6.BackColor = Col
                    Form1.CB_1_3_7.BackColor = Col
                End If
            Case 4
                If Col <> System.Drawing.Color.Empty Then
                    Form1.GB_1_4.BackColor = Col
                    Form1.CB_1_4_1.BackColor = Col
                    Form1.CB_1_4_2.BackColor = Col
                    Form1.CB_1_4_3.BackColor = Col
                    Form1.CB_1_4_4.BackColor = Col
                    Form1.CB_1_4_5.BackColor = Col
                    Form1.CB_1_4_6.BackColor = Col
                    Form1.CB_1_4_7.BackColor = Col
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Empties every picture box of the AM matrix and hides the matrix and its detail text. Only
    ''' the first pass of the loop collects controls; later passes find the list empty and change
    ''' nothing.
    ''' </summary>
    Public Sub Clear_Matrix_View()
        Dim allchildren As New List(Of Control)
        For k As Integer = 1 To 4
            allchildren.Clear()

            If k = 1 Then
                FindControlRecursive(allchildren, Form1.GroupBox_AM_8, GetType(PictureBox))
            End If

            ' Each collected control is cast to PictureBox, so the list may hold only picture
            ' boxes or the loop throws InvalidCastException.
            For Each ctrl As PictureBox In allchildren
                ctrl.BackColor = System.Drawing.Color.White
                ctrl.Image = Nothing
            Next
        Next
        Form1.AM_details.Text = ""
        Form1.GroupBox_AM_8.Visible = False
        Form1.AM_details.Visible = False
    End Sub

    ''' <summary>
    ''' Fills Hist_Nb_Cells and Hist_Print_Detail from history rows matching file, patient name,
    ''' birth date and label type. A value is shown only when all matching rows agree on it;
    ''' otherwise the label reads "Multiple". For example, distinct counts of (1, 3) show the cell
    ''' count and "Multiple" for print detail. No matching rows give counts (0, 0) and both labels
    ''' read "Multiple". If the connection does not open, both labels keep their old text.
    ''' </summary>
    Public Sub Read_V6_Printout_Detail(FileName As String, Label_Type As String, FullName As String, Patient_Birth As String)

        Dim SQL_Con As New SQL_Connectors(1)

        Dim Count_Nb_Cells As Integer
        Dim Count_Print_Detail As Integer

        Try
        If Common.OpenConnection2(SQL_Con.Conn, Common.History_DataBase, True, True) Then
            ' The four parameters are added once and serve both queries, which use the same names.
            SQL_Con.Cmd.Parameters.Clear()
            SQL_Con.Cmd.Parameters.AddWithValue("@FileName", FileName)
            SQL_Con.Cmd.Parameters.AddWithValue("@FullName", FullName)
            SQL_Con.Cmd.Parameters.AddWithValue("@BirthDate", Patient_Birth)
            SQL_Con.Cmd.Parameters.AddWithValue("@LabelType", Label_Type)

            ' HIST_SOFTFILE_DETAIL is joined to HISTORY on CALL_TSTAMP = CALL_TSTMP; the column
            ' names differ between the two tables.
            SQL_Con.Cmd.CommandText = "SELECT COUNT( DISTINCT NB_CELLS),COUNT(DISTINCT PRINT_DETAIL) FROM HIST_SOFTFILE_DETAIL T1, HISTORY T2 "
            SQL_Con.Cmd.CommandText += " WHERE T1.CALL_TSTAMP = T2.CALL_TSTMP"
            SQL_Con.Cmd.CommandText += " AND T2.FILENAME = @FileName"
            SQL_Con.Cmd.CommandText += " AND T2.NAME = @FullName"
            SQL_Con.Cmd.CommandText += " AND BIRTHDATE = @BirthDate"
            SQL_Con.Cmd.CommandText += " AND T2.LABEL_TYPE = @LabelType"
            SQL_Con.Rdr = SQL_Con.Cmd.ExecuteReader

            ' A query made only of COUNT aggregates returns exactly one row, so this Read succeeds
            ' whenever the query runs.
            If SQL_Con.Rdr.Read Then
                Count_Nb_Cells = SQL_Con.Rdr(0)
                Count_Print_Detail = SQL_Con.Rdr(1)
            End If
            SQL_Con.Rdr.Close()

            If Count_Nb_Cells = 1 Or Count_Print_Detail = 1 Then
                SQL_Con.Cmd.CommandText = "SELECT NB_CELLS, PRINT_DETAIL FROM HIST_SOFTFILE_DETAIL T1, HISTORY T2 "
                SQL_Con.Cmd.CommandText += " WHERE T1.CALL_TSTAMP = T2.CALL_TSTMP"
                SQL_Con.Cmd.CommandText += " AND T2.FILENAME = @FileName"
                SQL_Con.Cmd.CommandText += " AND T2.NAME = @FullName"
                SQL_Con.Cmd.CommandText += " AND BIRTHDATE = @BirthDate"
                SQL_Con.Cmd.CommandText += " AND T2.LABEL_TYPE = @LabelType"
                SQL_Con.Rdr = SQL_Con.Cmd.ExecuteReader
                ' Only the first row is read: for a column whose distinct count is 1, every row
                ' holds that same value.
                If SQL_Con.Rdr.Read Then
                    If Count_Nb_Cells = 1 Then
                        Form1.Hist_Nb_Cells.Text = SQL_Con.Rdr(0).ToString
                    Else
                        Form1.Hist_Nb_Cells.Text = "Multiple"
                    End If
                    If Count_Print_Detail = 1 Then
                        Form1.Hist_Print_Detail.Text = SQL_Con.Rdr(1).ToString
                    Else
                        Form1.Hist_Print_Detail.Text = "Multiple"
                    End If
                End If
                SQL_Con.Rdr.Close()
            Else
                Form1.Hist_Nb_Cells.Text = "Multiple"
                Form1.Hist_Print_Detail.Text = "Multiple"
            End If
            SQL_Con.Conn.Close()
        End If
        Finally
            ' Disposal sits in Finally so the connection objects are released even when a query
            ' throws.
            SQL_Con.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Handles a change of patient selection. It disables the patient grid and the tabs while it
    ''' works and enables them again at the end.
    ''' </summary>
    Private Sub Hist_Patient_Selection_Changed(ByVal sender As Object, ByVal e As EventArgs)
        Dim ChangeList As List(Of Config_Change_Info_Struc) = Common.Get_Last_Config_Chg_Tstmp(Last_Tstamp_Config_Read, -1).ToList
        ' The timestamp moves forward right after the check, so the next selection sees only
        ' changes made after this point.
        Last_Tstamp_Config_Read = Now
        If ChangeList.Any(Function(xx) xx.Component = "A") Or ChangeList.Any(Function(xx) xx.Component = "C") Then
            Last_Tstamp_Config_Read = Now
            Reload_Config()
        End If
        If ChangeList.Any(Function(xx) xx.Component = "Y") And My.Application.Info.Version.Major >= 10 Then
            ' The selected index is saved before Refresh_Click clears the patient selection, then
            ' reselected by position afterwards.
            Dim SelectedRow As Integer = If(Form1.DGV_Patient.SelectedRows.Count > 0, Form1.DGV_Patient.SelectedRows(0).Index, -1)
            Last_Tstamp_Config_Read = Now
            Refresh_Click(Form1, Nothing)
            If SelectedRow >= 0 Then Form1.DGV_Patient.Rows(SelectedRow).Selected = True
        End If

        Form1.tabcontrol1.Enabled = False
        ' While this flag is False, dgv_Med_SelectedIndexChanged returns at once. Clearing and
        ' refilling DGV_Med therefore does not run the medication handler for each row.
        Trigger_MedChange = False
        Form1.DGV_Patient.Enabled = False
        Dim LocalMEdLine As M_Line_Struc


        LocalMEdLine.RX_Name = ""
        LocalMEdLine.Rx_NDCNo = ""
        LocalMEdLine.Rx_No = ""
        LocalMEdLine.RX_Desc = ""

        Clear_Matrix_View()
        Clear_Button_Click(Form1, Nothing)

        ' Single_Pack_Guid is passed to Read_VFAData_Detail when a medication is later chosen, so
        ' it is cleared for the new patient.
        Single_Pack_Guid = ""
        Single_Pack_ID = ""

        If Form1.DGV_Patient.SelectedRows.Count = 1 Then
            Form1.DGV_Med.Rows.Clear()
            Form1.DGV_Med.ClearSelection()
            ' DoEvents lets the emptied grid repaint before the slower database reads.
            Common.DoEvents()

            Universal_MOT_Times_Cnt = -1

            ' Read_V6_Printout_Detail takes (file, label type, name, birth date), but
            ' Read_VFA_Pack_Data below takes (file, name, birth date, label type). Keep the
            ' argument order straight when editing either call.
            Read_V6_Printout_Detail(Form1.DGV_Patient.SelectedRows(0).Cells("FileName").Value.ToString(), Form1.DGV_Patient.SelectedRows(0).Cells("Lbl_Type").Value.ToString(), Form1.DGV_Patient.SelectedRows(0).Cells("FullName").Value.ToString(), Form1.DGV_Patient.SelectedRows(0).Cells("BirthDate").Value.ToString())
            ' The combo is emptied before reading pack data, and the empty check further down
            ' relies on that read refilling it.
            Form1.Pack_Set_CB.Items.Clear()
            Read_VFA_Pack_Data(Form1.DGV_Patient.SelectedRows(0).Cells("FileName").Value.ToString(), Form1.DGV_Patient.SelectedRows(0).Cells("FullName").Value.ToString(), Form1.DGV_Patient.SelectedRows(0).Cells("BirthDate").Value.ToString(), Form1.DGV_Patient.SelectedRows(0).Cells("Lbl_Type").Value.ToString())

            ' Parses the row's F line with the configured default day count; only its Deep_Blister
            ' flag is used, to show or hide that label.
            If Common.Read_F_Line(CStr(Form1.DGV_Patient.SelectedRows(0).Cells("F_LINE_Val").Value), False, Config.Std.NbDays_Default).Deep_Blister Then
                Form1.Deep_Blister.Visible = True
            Else
                Form1.Deep_Blister.Visible = False
            End If

            ' With no packs the user is warned and both pack buttons are hidden; otherwise the
            ' count shown comes from the rows now in DGV_Med.
            If Form1.Pack_Set_CB.Items.Count = 0 Then
                MsgBox("Medication List Empty")
                Form1.Pack_filled.Visible = False
                Form1.Send_All_Packs.Visible = False
            Else
                Form1.Hist_Nb_MEds.Text = Form1.DGV_Med.RowCount.ToString
                Form1.DGV_Med.ClearSelection()
                Form1.Result.Text = ""
            End If

        End If
        ' Runs even when no single patient is selected. No medication is left selected or current,
        ' so nothing is treated as a user choice.
        Form1.DGV_Med.ClearSelection()
        Form1.DGV_Med.CurrentCell = Nothing
        Form1.DGV_Med.Sort(Form1.DGV_Med.Columns("Medication"), ListSortDirection.Ascending)
        Common.DoEvents()

        Form1.Pill_Image.Visible = False
        Form1.Imprint_Txt.Visible = False
        Form1.Imprint.Visible = False
        Form1.DGV_Patient.Enabled = True
        Form1.DGV_Patient.Focus()
        Form1.tabcontrol1.Enabled = True
        ' Switching ScrollBars to None and back makes the grid re-evaluate its vertical scrollbar
        ' after its rows changed.
        Form1.DGV_Med.ScrollBars = ScrollBars.None
        Form1.DGV_Med.ScrollBars = ScrollBars.Vertical
        Form1.DGV_Patient.Focus()
    End Sub

    ''' <summary>
    ''' Column 1 of a medication row holds one or more M line guids joined by "||". Each guid is
    ''' processed in turn and its results are added to Result and Pill_Days.
    ''' </summary>
    Sub dgv_Med_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)

        If Trigger_MedChange = True Then
            Form1.tabcontrol1.Enabled = False

            Clear_Matrix_View()

            If Form1.DGV_Med.SelectedRows.Count > 0 And Form1.DGV_Patient.SelectedRows.Count > 0 Then

                Form1.Result.Text = ""

                Dim Rx_Line As M_Line_Struc

                ' Pill_Days is a 5 by 100 grid (indices 0 to 4 and 0 to 99), zeroed once per
                ' selection and then accumulated over all guids.
                For j As Integer = 0 To 4
                    For r As Integer = 0 To 99
                        Pill_Days(j, r) = 0
                    Next
                Next

                ' A value without "||" yields one guid, so the loop runs once.
                Dim Guid_List() As String = Split(Form1.DGV_Med.SelectedRows(0).Cells(1).Value.ToString, "||")
                Rx_Line = Common.Read_M_Line(Guid_List(0), False)

                ' VFA_DATA is cleared once, so the empty check below also sees entries added for
                ' earlier guids.
                VFA_DATA.Clear()
                For c As Integer = 0 To Guid_List.Count - 1
                    Rx_Line = Common.Read_M_Line(Guid_List(c), False)

                    If Rx_Line.Custom_Intake_Time.Trim.Length > 0 Then
                        Establish_Intake_Times_M_Line(Rx_Line.Custom_Intake_Time)
                    Else
                        Establish_Intake_Times()
                    End If


                    ' Snapshots Pill_Days before this guid's reads, for the merge that follows
                    ' when the intake code applies.
                    For j As Integer = 0 To 4
                        For r As Integer = 0 To 99
                            Pill_Days_Temp(j, r) = Pill_Days(j, r)
                        Next
                    Next


                    Read_VFAData_Detail(Form1.DGV_Patient.SelectedRows(0).Cells("FileName").Value.ToString(), Rx_Line.Guid, Single_Pack_Guid, Rx_Line.RX_Intake_Code)
                    Read_Med_MOT_Times(Form1.DGV_Patient.SelectedRows(0).Cells("FileName").Value.ToString(), Form1.DGV_Patient.SelectedRows(0).Cells("Lbl_Type").Value.ToString(), Form1.DGV_Patient.SelectedRows(0).Cells("FullName").Value.ToString(), Form1.DGV_Patient.SelectedRows(0).Cells("BirthDate").Value.ToString(), Rx_Line.Guid)

                    ' File data is the fallback when no VFA rows exist. A print date containing
                    ' "MULTIPLE" (any case) reads by date range; otherwise it reads by the single
                    ' print date.
                    If VFA_DATA.Count = 0 Then
                        If Form1.DGV_Patient.SelectedRows(0).Cells("Prt_Date").Value.ToString.Trim.ToUpper.Contains("MULTIPLE") Then
                            Read_FileData_Detail(Form1.DGV_Patient.SelectedRows(0).Cells("FileName").Value.ToString(), Form1.DGV_Patient.SelectedRows(0).Cells("FullName").Value.ToString(), Form1.DGV_Patient.SelectedRows(0).Cells("BirthDate").Value.ToString(), Form1.DGV_Patient.SelectedRows(0).Cells("DateRange").Value.ToString())
                        Else
                            Read_SoftFile_Detail(Form1.DGV_Patient.SelectedRows(0).Cells("Prt_Date").Value.ToString)
                        End If
                    End If


                    ' PRN intake codes take their day count from the PRN total cells for this drug
                    ' name; others use F_Line.NbDays.
                    If Rx_Line.RX_Intake_Code.StartsWith("PRN") Then
                        Form1.Num_Days.Text = Read_PRN_Total_Cells(Form1.DGV_Patient.SelectedRows(0).Cells("Prt_Date").Value.ToString(), Rx_Line.RX_Name).ToString
                    Else
                        Form1.Num_Days.Text = F_Line.NbDays.ToString
                    End If

                    Dim Intake_Code As String = Rx_Line.RX_Intake_Code

                    ' With a specific pack chosen, the intake code comes from the soft file at the
                    ' first VFA row's timestamp. A blank result falls back to the M line's own
                    ' code. The Catch repeats the same call once, and a second failure propagates.
                    If VFA_DATA.Count > 0 And Form1.Pack_Set_CB.Text <> "All Packs" Then
                        Try
                            Intake_Code = Get_SoftFile_Intake_Code(Rx_Line.Guid, VFA_DATA(0).TSTAMP, Rx_Line.RX_Intake_Code)
                        Catch ex As Exception
                            Intake_Code = Get_SoftFile_Intake_Code(Rx_Line.Guid, VFA_DATA(0).TSTAMP, Rx_Line.RX_Intake_Code)
                        End Try
                        If Intake_Code.Trim.Length = 0 Then
                            Intake_Code = Rx_Line.RX_Intake_Code
                        End If
                    End If

                    ' Only when this returns True are the NDC header, the SignatureLines and the
                    ' day merge applied for this guid.
                    If Manage_Intake_Code(Intake_Code, Form1.start_print_date.Value, Form1.Num_Days.Text, Rx_Line.Rx_StartDate, Rx_Line.Rx_EndDate, Rx_Line.HoldUntil_Date, Rx_Line.Profile_Only, Rx_Line.Rx_Instr) Then
                        If Rx_Line.Rx_NDCNo.Trim.Length > 0 Then
                            ' The NDC header is written once per distinct NDC. Two guids sharing
                            ' an NDC give one header but two signature blocks. The cassette number
                            ' is appended unless the lookup returns "--".
                            If Not Form1.Result.Text.Contains("NDC: " & Rx_Line.Rx_NDCNo) Then
                                Form1.Result.Text += "NDC: " & Rx_Line.Rx_NDCNo
                                If Get_Cassette_NO(Rx_Line.Rx_NDCNo) <> "--" Then
                                    Form1.Result.Text += " ,  Cassette #" & Get_Cassette_NO(Rx_Line.Rx_NDCNo)
                                End If
                                Form1.Result.Text += vbCrLf & vbCrLf
                            End If
                        End If

                        For c2 As Integer = 0 To SignatureLines.Count - 1
                            Form1.Result.Text += SignatureLines(c2) & vbCrLf
                        Next

                        For p As Integer = 0 To 4
                            For r As Integer = 0 To 99
                                ' Restores counts from the snapshot wherever this guid's
                                ' processing left a cell at zero. Example: (0,3)=1 from guid 1
                                ' stays 1 even if guid 2 leaves it 0, while cells guid 2 filled
                                ' keep their new values.
                                If Pill_Days_Temp(p, r) > 0 And Pill_Days(p, r) = 0 Then
                                    Pill_Days(p, r) = Pill_Days_Temp(p, r)
                                End If
                            Next
                        Next
                    End If
                Next

                Array.Clear(Guid_List, 0, Guid_List.Length)

                ' After the loop Rx_Line is the last guid's line, so imprint and pill image follow
                ' the last NDC.
                Form1.Imprint.Text = Get_Imprint(Rx_Line.Rx_NDCNo)

                If Form1.Imprint.Text.Trim.Length = 0 Then
                    Form1.Imprint.Visible = False
                    Form1.Imprint_Txt.Visible = False
                Else
                    Form1.Imprint.Visible = True
                    Form1.Imprint_Txt.Visible = True
                End If

                Form1.Pill_Image.BackgroundImage = Common.Find_Pill_Image(0, Rx_Line.Rx_NDCNo)

                ' The placeholder image is shown only when imprint text exists; with neither image
                ' nor imprint the picture box is hidden.
                If Form1.Pill_Image.BackgroundImage Is Nothing AndAlso Form1.Imprint_Txt.Visible = True Then
                    Form1.Pill_Image.BackgroundImage = My.Resources.No_Image
                End If

                If Form1.Pill_Image.BackgroundImage Is Nothing Then
                    Form1.Pill_Image.Visible = False
                Else
                    Form1.Pill_Image.Visible = True
                End If
                If VFA_DATA.Count > 0 Then
                    ' Hist_Nb_Cells may hold "Multiple", as set by Read_V6_Printout_Detail.
                    Build_Pick_To_Light_Matrix(Form1.Hist_Nb_Cells.Text)
                End If
            Else
                Form1.Result.Text = ""
                Form1.Pill_Image.Visible = False
                Form1.Imprint.Visible = False
                Form1.Imprint_Txt.Visible = False
            End If
            Form1.tabcontrol1.Enabled = True
            Form1.DGV_Med.Focus()
        End If          'if Trigger_Medchange
    End Sub

    ''' <summary>
    ''' Rebuilds Result from the first guid of the selected medication row only, storing that line
    ''' in M_Line. It needs a selected row, since SelectedRows(0) throws without one. The NDC header
    ''' is always written, with no cassette number, and Result stays unchanged when
    ''' Manage_Intake_Code returns False.
    ''' </summary>
    Public Sub Update_SIG_Text()
        Dim Guid_List() As String = Split(Form1.DGV_Med.SelectedRows(0).Cells(1).Value.ToString, "||")
        M_Line = Common.Read_M_Line(Guid_List(0), False)

        Dim Intake_Code As String = M_Line.RX_Intake_Code

        If VFA_DATA.Count > 0 And Form1.Pack_Set_CB.Text <> "All Packs" Then
            Try
                Intake_Code = Get_SoftFile_Intake_Code(M_Line.Guid, VFA_DATA(0).TSTAMP, M_Line.RX_Intake_Code)
            Catch ex As Exception
                Intake_Code = Get_SoftFile_Intake_Code(M_Line.Guid, VFA_DATA(0).TSTAMP, M_Line.RX_Intake_Code)
            End Try
            If Intake_Code.Trim.Length = 0 Then
                Intake_Code = M_Line.RX_Intake_Code
            End If
        End If

        If Manage_Intake_Code(Intake_Code, Form1.start_print_date.Value, Form1.Num_Days.Text, M_Line.Rx_StartDate, M_Line.Rx_EndDate, M_Line.HoldUntil_Date, M_Line.Profile_Only, M_Line.Rx_Instr) Then
            Form1.Result.Text = ""
            If Not Form1.Result.Text.Contains("NDC: " & M_Line.Rx_NDCNo) Then
                Form1.Result.Text += "NDC: " & M_Line.Rx_NDCNo & vbCrLf & vbCrLf
            End If

            For c2 As Integer = 0 To SignatureLines.Count - 1
                Form1.Result.Text += SignatureLines(c2) & vbCrLf
            Next

        End If

        Array.Clear(Guid_List, 0, Guid_List.Length)

    End Sub

    ''' <summary>
    ''' Reloads the patient list; Load_History_Patient's result decides whether the detail fields
    ''' are shown. The medication grid is cleared before and after the reload, and both grids end
    ''' with nothing selected.
    ''' </summary>
    Public Sub Refresh_Click(sender As Object, e As EventArgs)

        Form1.tabcontrol1.Enabled = False
        Form1.DGV_Med.Rows.Clear()

        If Load_History_Patient() Then
            Set_Fields_Visible(True)
        Else
            Set_Fields_Visible(False)
        End If


        Form1.DGV_Med.Rows.Clear()
        Form1.DGV_Med.ClearSelection()
        Form1.DGV_Patient.ClearSelection()

        Form1.tabcontrol1.Enabled = True
        ' Restores the button's plain caption, 9.75 pt regular Arial font and light gray color.
        Form1.Refresh_List.Text = "Refresh List"
        Form1.Refresh_List.Font = New Font("Arial", 9.75, FontStyle.Regular, GraphicsUnit.Point, 0)
        Form1.Refresh_List.BackColor = Color.LightGray
    End Sub

End Module
