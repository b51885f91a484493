' Handles Form1's settings-editor events, which read control values back into the shared
' Config.Common lists. Pharmacy and printer edits locate their list entry by matching the name
' shown on the form, then rebuild that entry from the controls and put it back at the same index.
' After such an edit, the handler calls Validate_Change_In_Config(True) and then Set_Buttons.
' Other handlers refresh the logo example, run the customizer dialog, or manage the drug-form
' grid. That grid work uses the shared Can_Edit flag and queues removed form ids in Deleted_Forms.
' Remove_Handlers detaches all of these wirings, along with the common and pharmacy-info groups,
' from the form's controls.
Imports System.Diagnostics
Imports System.Text.RegularExpressions
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports Common
Imports Common.DB_Backup
Imports Common.Non_SQL
Imports Common.Printing
Imports Common.SQL_Cls
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.FileIO.FileSystem


Partial Module Main_Module

    ''' <summary>
    ''' Detaches this module's handlers from Form1's controls, handing the common and pharmacy-info
    ''' groups to their own removal routines first. RemoveHandler on a delegate that is not attached
    ''' has no effect, so running this when only some handlers are wired, or running it twice,
    ''' raises no error.
    ''' </summary>
    Public Sub Remove_Handlers()
        Remove_Common_Handlers()
        Remove_Pharm_Info_Handlers()
        RemoveHandler Form1.MultiUserToolStripMenuItem.Click, AddressOf MultiUSerToolStripMenuItem_Click
        RemoveHandler Form1.ExtractFileDialog_Button.Click, AddressOf ExtractFileDialog_Button_Click
        RemoveHandler Form1.ACC_Path_Choose.Click, AddressOf ACC_PAth_Choose_Button_Click
        RemoveHandler Form1.ExtractFileName.Leave, AddressOf ExtractFileName_Leave
        RemoveHandler Form1.interface_name.SelectedIndexChanged, AddressOf interface_name_SelectedIndexChanged
        RemoveHandler Form1.ExtractFileName.TextChanged, AddressOf ExtractFileName_TextChanged
        RemoveHandler Form1.Facility_Remove_Btn.Click, AddressOf Facility_Remove_Btn_Click
        RemoveHandler Form1.New_Facility_Btn.Click, AddressOf New_Facility_Btn_Click
        RemoveHandler Form1.Extract_CLear.Click, AddressOf Extact_CLear_Click
        RemoveHandler Form1.ACC_Path_Clear.Click, AddressOf ACC_CLear_Click
        ' These four mode options share one handler, so a change to any of them runs the same
        ' logic.
        RemoveHandler Form1.Extract_File_On_Demand.CheckedChanged, AddressOf Extract_Manual_Pick_CheckedChanged
        RemoveHandler Form1.Auto_Capture.CheckedChanged, AddressOf Extract_Manual_Pick_CheckedChanged
        RemoveHandler Form1.File_On_Demand.CheckedChanged, AddressOf Extract_Manual_Pick_CheckedChanged
        RemoveHandler Form1.Terminal_Mode.CheckedChanged, AddressOf Extract_Manual_Pick_CheckedChanged
        RemoveHandler Form1.Presc_RmvBtn.Click, AddressOf Prescriber_Remove_Btn_Click
        RemoveHandler Form1.Presc_NewBtn.Click, AddressOf Prescriber_NewBtn_Click
        RemoveHandler Form1.Custom_SetName.SelectedIndexChanged, AddressOf Custom_SetName_Changed
        RemoveHandler Form1.Text_Button_Yes.CheckedChanged, AddressOf Text_Button_Yes_CheckedChanged
        ' The serial and compression options all reuse Text_Button_Yes_CheckedChanged, so toggling
        ' any of them redraws the logo example, just as the text option does.
        RemoveHandler Form1.Serial_Short.CheckedChanged, AddressOf Text_Button_Yes_CheckedChanged
        RemoveHandler Form1.Serial_Random.CheckedChanged, AddressOf Text_Button_Yes_CheckedChanged
        RemoveHandler Form1.Serial_Long.CheckedChanged, AddressOf Text_Button_Yes_CheckedChanged
        RemoveHandler Form1.Serial_Continuous.CheckedChanged, AddressOf Text_Button_Yes_CheckedChanged
        RemoveHandler Form1.Serial_No_Check.CheckedChanged, AddressOf Text_Button_Yes_CheckedChanged
        RemoveHandler Form1.Compress_Column.CheckedChanged, AddressOf Text_Button_Yes_CheckedChanged
        RemoveHandler Form1.Compress_Calendar.CheckedChanged, AddressOf Text_Button_Yes_CheckedChanged
        RemoveHandler Form1.Customizer_MenuItem.Click, AddressOf Customizer_MenuItem_Click
        RemoveHandler Form1.AdjustCustomSetToolStripMenuItem.Click, AddressOf AdjustCustomSetToolStripMenuItem_Click
        RemoveHandler Form1.Timer1.Tick, AddressOf Wait_For_Preview_to_Be_Closed
        RemoveHandler Form1.Intake_Name.SelectedIndexChanged, AddressOf Intake_Name_SelectedIndexChanged
        RemoveHandler Form1.Int_Time_Icon.CheckedChanged, AddressOf Icon_CheckChanged
        RemoveHandler Form1.Choose_Icons.Click, AddressOf Choose_Icon_Click
        RemoveHandler Form1.Remove_Drug_Form_Btn.Click, AddressOf Remove_Drug_Form_Btn_Click
        RemoveHandler Form1.Drug_Forms_DGV.CellValueChanged, AddressOf Drug_Form_CheckChanged
        RemoveHandler Form1.Drug_Forms_DGV.SelectionChanged, AddressOf Drug_Form_SelectionChanged
        RemoveHandler Form1.New_Drug_Form_Btn.Click, AddressOf New_Drug_Form_Btn_Click
        RemoveHandler Form1.Remove_Abbrev.Click, AddressOf Remove_Abbreviation_Click
        RemoveHandler Form1.Remove_Printer.Click, AddressOf Remove_Printer_Btn_Click
        RemoveHandler Form1.New_Abbrev.Click, AddressOf New_Abbreviation_Click
        RemoveHandler Form1.Edit_Abbrev.Click, AddressOf Edit_Abbreviation_Click
        RemoveHandler Form1.Rmv_SIG.Click, AddressOf Remove_SIG_Btn_Click
        RemoveHandler Form1.New_SIG_Btn.Click, AddressOf New_SIG_Btn_Click
        RemoveHandler Form1.SIG_Codes.CellDoubleClick, AddressOf Edit_SIG_Click
        RemoveHandler Form1.Tray_TabControl.DrawItem, AddressOf TabControl_DrawItem
        RemoveHandler Form1.Timer2.Tick, AddressOf Wait_For_Preview_to_Appear
        ' KeyPress and ValueChanged events from several controls, plus the cell checkboxes below,
        ' all go to the same handler. Typing in these boxes therefore runs it as well, not only a
        ' committed value change.
        RemoveHandler Form1.Smallest_Font_Size.KeyPress, AddressOf Smallest_Font_Size_ValueChanged
        RemoveHandler Form1.Expiry_Period.KeyPress, AddressOf Smallest_Font_Size_ValueChanged
        RemoveHandler Form1.Expiry_PRN.KeyPress, AddressOf Smallest_Font_Size_ValueChanged
        RemoveHandler Form1.Smallest_Font_Size.ValueChanged, AddressOf Smallest_Font_Size_ValueChanged
        RemoveHandler Form1.Cells_Batch.CheckedChanged, AddressOf Smallest_Font_Size_ValueChanged
        RemoveHandler Form1.Cells_Imprint.CheckedChanged, AddressOf Smallest_Font_Size_ValueChanged
        RemoveHandler Form1.Cells_Mfg.CheckedChanged, AddressOf Smallest_Font_Size_ValueChanged
        RemoveHandler Form1.Cells_Presc.CheckedChanged, AddressOf Smallest_Font_Size_ValueChanged
        RemoveHandler Form1.Cells_RX.CheckedChanged, AddressOf Smallest_Font_Size_ValueChanged
        RemoveHandler Form1.Cells_Instr.CheckedChanged, AddressOf Smallest_Font_Size_ValueChanged
        RemoveHandler Form1.Cells_Photo.CheckedChanged, AddressOf Smallest_Font_Size_ValueChanged
        RemoveHandler Form1.Cell_Numbers.CheckedChanged, AddressOf Smallest_Font_Size_ValueChanged
        RemoveHandler Form1.Cells_Expiry.CheckedChanged, AddressOf Smallest_Font_Size_ValueChanged
        RemoveHandler Form1.CSA_Highlight.SelectedIndexChanged, AddressOf CSA_Changed
        RemoveHandler Form1.Compress_Button_Yes.CheckedChanged, AddressOf Date_Format_CheckedChanged
        RemoveHandler Form1.INT_Times_Separate_Labels.CheckedChanged, AddressOf Date_Format_CheckedChanged
        RemoveHandler Form1.Allow_Non_Continuous.CheckedChanged, AddressOf Date_Format_CheckedChanged
        RemoveHandler Form1.Unused_Bottom.CheckedChanged, AddressOf Date_Format_CheckedChanged
        RemoveHandler Form1.Pack_2D.CheckedChanged, AddressOf Date_Format_CheckedChanged
        RemoveHandler Form1.QM_Force_DB_Desc.Click, AddressOf QM_Force_Saved_Desc_Click
        RemoveHandler Form1.QM_Compressed.Click, AddressOf QM_Compressed_Click
        RemoveHandler Form1.QM_Non_Contigu.Click, AddressOf QM_Non_Contigu_Click
        RemoveHandler Form1.QM_Retention.Click, AddressOf QM_Retention_Click
        RemoveHandler Form1.QM_Archive.Click, AddressOf QM_Archive_Click
        RemoveHandler Form1.QM_Header_Format.Click, AddressOf QM_Header_Format_Click
        RemoveHandler Form1.QM_Split_MOT.Click, AddressOf QM_MOT_Split_Click
        RemoveHandler Form1.Weekly_32_Video.Click, AddressOf Weekly_32_Click
        RemoveHandler Form1.Pack_2D_Video.Click, AddressOf Pack_2D_Click
        RemoveHandler Form1.Video_2D_eMAR.Click, AddressOf Video_2D_Emar_Click
        RemoveHandler Form1.Video_Backup.Click, AddressOf Video_Backup_Click
        RemoveHandler Form1.Video_Expiry.Click, AddressOf Video_Expiry_Click
        RemoveHandler Form1.Video_Header.Click, AddressOf Video_Header_Click
        RemoveHandler Form1.Video_Header_Cust.Click, AddressOf Video_Header_Cust_Click
        RemoveHandler Form1.Video_Intake.Click, AddressOf Video_Intake_Click
        RemoveHandler Form1.Video_Label_Bottom.Click, AddressOf Video_Label_Bottom_Click
        RemoveHandler Form1.Video_Language.Click, AddressOf Video_Language_Click
        RemoveHandler Form1.Video_PRN.Click, AddressOf Video_PRN_Click
        RemoveHandler Form1.Video_Serial.Click, AddressOf Video_Serial_Click
        RemoveHandler Form1.Video_Date_Format.Click, AddressOf Video_Date_Format_Click
        RemoveHandler Form1.Video_Manage_Config.Click, AddressOf Video_Manage_Config_Click
        RemoveHandler Form1.Video_Compressed.Click, AddressOf Video_Compressed_Click
        RemoveHandler Form1.Video_Drug_Forms.Click, AddressOf Video_Drug_Forms_Click
        RemoveHandler Form1.Video_MOT.Click, AddressOf Video_MOT_Click
        RemoveHandler Form1.Video_Blister_Format.Click, AddressOf Video_Blister_Format_Click
        RemoveHandler Form1.Video_Extract_Mode.Click, AddressOf Video_Extract_Mode_Click
        RemoveHandler Form1.Video_Print_Options.Click, AddressOf Video_Print_Options_Click
        RemoveHandler Form1.QM_PRN_Cell_Numbers.Click, AddressOf QM_PRN_Cell_Numbers_Click
        RemoveHandler Form1.QM_PRN_Number_Seq.Click, AddressOf QM_PRN_Sequence_Click
        RemoveHandler Form1.QM_PRN_Instr_ASIS.Click, AddressOf QM_PRN_Instr_ASIS_Click
        RemoveHandler Form1.QM_PRN_ALL_Cells.Click, AddressOf Help_28days_Click
        RemoveHandler Form1.PRN_Num.CheckedChanged, AddressOf PRN_Num_CheckedChanged
        RemoveHandler Form1.PRN_Num_Order_RLT.CheckedChanged, AddressOf PRN_Num_Order_CheckedChanged
        RemoveHandler Form1.PRN_Num_Order_TDR.CheckedChanged, AddressOf PRN_Num_Order_CheckedChanged
        RemoveHandler Form1.PRN_Num_Order_TDL.CheckedChanged, AddressOf PRN_Num_Order_CheckedChanged
        RemoveHandler Form1.PRN_Num_Order_RLB.CheckedChanged, AddressOf PRN_Num_Order_CheckedChanged
        RemoveHandler Form1.PRN_Num_Order_LRT.CheckedChanged, AddressOf PRN_Num_Order_CheckedChanged
        RemoveHandler Form1.PRN_Num_Order_LRB.CheckedChanged, AddressOf PRN_Num_Order_CheckedChanged
        RemoveHandler Form1.PRN_Num_Order_BUR.CheckedChanged, AddressOf PRN_Num_Order_CheckedChanged
        RemoveHandler Form1.PRN_Num_Order_BUL.CheckedChanged, AddressOf PRN_Num_Order_CheckedChanged
        RemoveHandler Form1.Label_32.CheckedChanged, AddressOf Date_Format_CheckedChanged
        RemoveHandler Form1.Weekly_32.CheckedChanged, AddressOf Date_Format_CheckedChanged
        RemoveHandler Form1.Compress_Button_Yes.CheckedChanged, AddressOf Date_Format_CheckedChanged
        RemoveHandler Form1.Generic_Check.CheckedChanged, AddressOf Generic_Check_CheckedChanged
        RemoveHandler Form1.Label_Preview.Click, AddressOf Label_Preview_Click
        RemoveHandler Form1.PRN_Preview_Button.Click, AddressOf PRN_Preview_Click
        RemoveHandler Form1.Blister_Preview.Click, AddressOf Blister_Preview_Click
        RemoveHandler Form1.Validate_7_day_Color.Click, AddressOf Validate_7_day_Color_Click
        RemoveHandler Form1.Validate_7_day_White.Click, AddressOf Validate_7_day_White_Click
        RemoveHandler Form1.Validate_7_day_Yellow_Blue.Click, AddressOf Validate_7_day_Yellow_Blue_Click
        RemoveHandler Form1.Validate_8_day_Blue.Click, AddressOf Validate_8_day_Blue_Click
        RemoveHandler Form1.Validate_8_day_Color.Click, AddressOf Validate_8_day_Color_Click
        RemoveHandler Form1.Validate_8_day_Orange.Click, AddressOf Validate_8_day_Orange_Click
        RemoveHandler Form1.Validate_8_day_White.Click, AddressOf Validate_8_day_White_Click
        RemoveHandler Form1.Validate_8_day_Yellow.Click, AddressOf Validate_8_day_Yellow_Click
        RemoveHandler Form1.Validate_8day_YB.Click, AddressOf Validate_8_day_YB_Click
        RemoveHandler Form1.QM_Limit_Color.Click, AddressOf QM_Limit_Color_Click
        RemoveHandler Form1.QM_Manual_Always_Import.Click, AddressOf QM_Manual_Always_Import_Click
        RemoveHandler Form1.QM_Manual_Synchro.Click, AddressOf QM_Manual_Synchro_Click
        RemoveHandler Form1.QM_Auto_Capture.Click, AddressOf QM_Auto_Capture_Click
        RemoveHandler Form1.Logo_button_Yes.CheckedChanged, AddressOf RadioButton1_CheckedChanged
        RemoveHandler Form1.QM_Zentaza_eMAR.Click, AddressOf QM_Zentaza_eMAR_Clicked
        RemoveHandler Form1.Extra_Blister_Info1.Click, AddressOf Extra_Info1_Click
        RemoveHandler Form1.Extra_Blister_Info2.Click, AddressOf Extra_Info2_Click
        RemoveHandler Form1.Printer_List.SelectedIndexChanged, AddressOf Printer_List_SelectedIndexChanged
        RemoveHandler Form1.Config_List.SelectedIndexChanged, AddressOf Change_Of_Config
    End Sub

    ''' <summary>
    ''' Validates the pharmacy contact fields by colouring them LightCoral or White, then copies the
    ''' form values into the selected pharmacy record. The colouring only marks a field; it does not
    ''' stop the write-back that follows.
    ''' </summary>
    Public Sub PharmInfo_Changed(sender As Object, e As EventArgs)
        If Not Regex.IsMatch(Form1.Dflt_Ph_Email.Text.Trim, "\A[A-Za-z0-9._%+-]+@[A-Za-z0-9.-]+\.[A-Za-z]{2,10}\z") Then
            Form1.Dflt_Ph_Email.BackColor = Color.LightCoral
        Else
            Form1.Dflt_Ph_Email.BackColor = Color.White
        End If
        ' This checks the character count after trimming, not the number of digits. "555-1234" has
        ' 8 characters and is flagged, while "(555) 123-4567" has 14 and passes.
        If Form1.Dflt_Ph_Phone.Text.Trim.Length < 10 Then
            Form1.Dflt_Ph_Phone.BackColor = Color.LightCoral
        Else
            Form1.Dflt_Ph_Phone.BackColor = Color.White
        End If
        ' The NPI and pharmacist checks use the same length rule with thresholds of 10 and 4. A
        ' blank field has length 0 and is always flagged.
        If Form1.Pharm_NPI.Text.Trim.Length < 10 Then
            Form1.Pharm_NPI.BackColor = Color.LightCoral
        Else
            Form1.Pharm_NPI.BackColor = Color.White
        End If
        If Form1.Pharmacist.Text.Trim.Length < 4 Then
            Form1.Pharmacist.BackColor = Color.LightCoral
        Else
            Form1.Pharmacist.BackColor = Color.White
        End If
        ' Finds the record whose Pharm_Name equals the name box, comparing case-sensitively and
        ' without trimming. The loop does not stop early, so if there are duplicate names the last
        ' one wins. If nothing matches, Curr_Store_Ix keeps its previous value, and the edit lands
        ' on that earlier record.
        For Ix As Integer = 0 To Config.Common.Pharm_Info.Count - 1
            If Config.Common.Pharm_Info(Ix).Pharm_Name = Form1.Dflt_Ph_Name.Text Then
                Curr_Store_Ix = Ix
            End If
        Next

        ' The record is copied into X, updated, and then swapped back in with RemoveAt followed by
        ' Insert at the same index, so the list order stays the same. Pharm_Name is not assigned,
        ' so the record keeps its name. Any field not listed here keeps the value it had in the
        ' copied record.
        Dim X As Pharmacy_Struc = Config.Common.Pharm_Info(Curr_Store_Ix)
        X.Pharm_Phone = Form1.Dflt_Ph_Phone.Text
        X.Pharm_Adr1 = Form1.Dflt_Ph_Adr1.Text
        X.Pharm_Adr2 = Form1.Dflt_ph_Adr2.Text
        X.Pharm_City = Form1.Dflt_ph_City.Text
        X.Pharm_DEA = Form1.Dflt_ph_DEA.Text
        X.Pharm_eMail = Form1.Dflt_Ph_Email.Text
        X.Pharm_Fax = Form1.Dflt_Pharm_Fax.Text
        X.Pharm_NPI = Form1.Pharm_NPI.Text
        X.Pharm_State = Form1.Dflt_Ph_State.Text
        X.Pharm_Zip = Form1.Dflt_ph_Zip.Text
        Config.Common.Pharm_Info.RemoveAt(Curr_Store_Ix)
        Config.Common.Pharm_Info.Insert(Curr_Store_Ix, X)
        ' Called only after the list entry has been replaced, so the config check and the button
        ' states see the new values.
        Validate_Change_In_Config(True)
        Set_Buttons()
    End Sub
    ''' <summary>
    ''' Rebuilds the offsets and tray names for the printer chosen in Printer_List, then stores them
    ''' back at that printer's index.
    ''' </summary>
    Public Sub OffSets_Change(sender As Object, e As EventArgs)
        ' Ix starts at 0, and the loop keeps the last matching name. If the selected name matches
        ' no entry, the form values overwrite entry 0, although that entry keeps its own name and
        ' number.
        Dim Ix As Integer = 0
        For J As Integer = 0 To Config.Common.Printer_List.Count - 1
            If Config.Common.Printer_List(J).PrinterName = Form1.Printer_List.Text Then
                Ix = J
            End If
        Next
        ' X is created fresh rather than copied from the list. Any member of Printer_OffSets_Struc
        ' not assigned below returns to its default value.
        Dim X As New Printer_OffSets_Struc
        ' Convert.ToInt32 rounds a fractional value to the nearest whole number, with ties going
        ' to the even value. So 2.5 becomes 2 and 3.5 becomes 4.
        X.Offset_Down = Convert.ToInt32(Form1.Offset_Down.Value)
        X.Offset_Down32 = Convert.ToInt32(Form1.OffSet_Down32.Value)
        X.Offset_Right = Convert.ToInt32(Form1.Offset_Right.Value)
        X.Offset_Right32 = Convert.ToInt32(Form1.OffSet_Right32.Value)
        X.Rpt_Offset_Right = Convert.ToInt32(Form1.Rpt_Offset_Right.Value)
        X.Rpt_Offset_Down = Convert.ToInt32(Form1.Rpt_Offset_Down.Value)
        X.StartPos28 = Convert.ToInt32(Form1.Startpos28.Value)
        X.Startpos32 = Convert.ToInt32(Form1.Startpos32.Value)
        X.Color_Tray = Form1.Color_Tray1.Text
        X.Prn_Tray = Form1.Prn_Tray1.Text
        X.Plain_Tray = Form1.Plain_Tray1.Text
        X.Yellow_Blue_Tray = Form1.Compress_Yellow_Blue_Tray.Text
        X.Days_8_Color_Tray = Form1.Days8_Color_Tray.Text
        X.Days_8_Orange_Tray = Form1.Days8_Orange_Tray.Text
        X.Days_8_White_Tray = Form1.Days8_White_Tray.Text
        X.Days_8_Blue_Tray = Form1.Days8_Blue_Tray.Text
        X.Days_8_Yellow_Tray = Form1.Days8_Yellow_Tray.Text
        X.Days_8_YB_Tray = Form1.Days8_YB_tray.Text
        ' The identity fields come from the existing entry instead of the form, so the replacement
        ' keeps the printer's name and number.
        X.PrinterName = Config.Common.Printer_List(Ix).PrinterName
        X.Printer_No = Config.Common.Printer_List(Ix).Printer_No
        Config.Common.Printer_List.RemoveAt(Ix)
        Config.Common.Printer_List.Insert(Ix, X)
        Validate_Change_In_Config(True)
        Set_Buttons()
    End Sub
    ''' <summary>
    ''' Opens FTPLog.txt from DataDir in Notepad, with the path passed as the command-line argument.
    ''' If Start throws, the exception is caught and a message box is shown instead of letting it
    ''' propagate.
    ''' </summary>
    Public Sub FTP_View_Logs(sender As Object, e As EventArgs)
        Dim Dlg As New Process
        Dlg.StartInfo.Arguments = DataDir & "\" & "FTPLog.txt"
        Dlg.StartInfo.FileName = "NotePad.exe"

        Try
            Dlg.Start()

        Catch ex As Exception
            MsgBox("Could Not find the Program to Download the Pill Photos.")
        End Try
    End Sub
    ''' <summary>
    ''' Only redraws the logo example so it reflects the changed option.
    ''' </summary>
    Public Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs)
        SetExample_logo()
    End Sub
    Public Sub Text_Button_Yes_CheckedChanged(sender As Object, e As EventArgs)
        SetExample_logo()
    End Sub
    ''' <summary>
    ''' Clears Customizer and Custom_Name before showing the modal dialog, so the code afterwards
    ''' reacts only to what this run of the dialog set. Once the dialog closes with Customizer set
    ''' to True, the set names are reloaded and the returned name is selected.
    ''' </summary>
    Public Sub Customizer_MenuItem_Click(sender As Object, e As EventArgs)
        Customizer = False
        Custom_Name = ""
        Customizer_Loader.ShowDialog()
        If Customizer Then
            Reset_Filternames()
            ' The match ignores case and surrounding spaces, so " Night Set" selects "night set".
            ' If several items match, the last one is selected. If none matches, the selection is
            ' left as it was after Reset_Filternames.
            For i As Integer = 0 To Form1.Custom_SetName.Items.Count - 1
                If Form1.Custom_SetName.Items(i).ToString.ToUpper.Trim = Custom_Name.ToUpper.Trim Then
                    Form1.Custom_SetName.SelectedIndex = i
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' An edited checkbox cell only triggers the config check and the button refresh; the grid row
    ''' itself already holds the new value.
    ''' </summary>
    Public Sub Drug_Form_CheckChanged(sender As Object, e As EventArgs)
        Validate_Change_In_Config(True)
        Set_Buttons()
    End Sub
    ''' <summary>
    ''' Enables removal only when editing is allowed, exactly one row is selected, and that row's
    ''' column 1 value is not one of the standard drug forms. For example, if "Tablet" is in
    ''' Std_Drug_Forms, selecting that row disables the button. Selecting two rows, or none, also
    ''' disables it.
    ''' </summary>
    Public Sub Drug_Form_SelectionChanged(sender As Object, e As EventArgs)
        Form1.Remove_Drug_Form_Btn.Enabled = Can_Edit
        If Form1.Drug_Forms_DGV.SelectedRows.Count = 1 Then
            For Ix As Integer = 0 To Cmn_NonSQL.Std_Drug_Forms.Length - 1
                ' The = comparison is between the cell's Object value and an array element, so it
                ' is resolved at run time against the element's type.
                If Form1.Drug_Forms_DGV.SelectedRows(0).Cells(1).Value = Cmn_NonSQL.Std_Drug_Forms(Ix) Then
                    Form1.Remove_Drug_Form_Btn.Enabled = False
                    Exit Sub
                End If
            Next
        Else
            Form1.Remove_Drug_Form_Btn.Enabled = False
        End If

    End Sub
    Public Sub Remove_Drug_Form_Btn_Click(sender As Object, e As EventArgs)
        ' The id in column 3 is read before the row is removed, because the selected row no longer
        ' exists afterwards. The removal is only recorded in Deleted_Forms here. The code depends
        ' on Drug_Form_SelectionChanged having enabled the button only when exactly one row is
        ' selected; with no selection, SelectedRows(0) would fail.
        Deleted_Forms.Add(CInt(Form1.Drug_Forms_DGV.SelectedRows(0).Cells(3).Value))
        Form1.Drug_Forms_DGV.Rows.RemoveAt(Form1.Drug_Forms_DGV.SelectedRows(0).Index)
        Set_Buttons()
    End Sub
End Module
