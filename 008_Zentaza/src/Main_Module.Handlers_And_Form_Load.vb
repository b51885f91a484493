' Keeps the main configuration form wired to its event handlers, fills every control from the
' loaded configuration and working lists, and keeps the Save and OK buttons in step with pending
' changes. Set_Handlers attaches the full handler set, and the paired Add_/Remove_ routines let a
' caller silence a group of controls while code fills them, so programmatic updates are not taken
' for user edits. Load_Form expects those handlers to be detached, so it calls selection handlers
' directly to refresh dependent panels. Config_Changed, the prescriber editors and
' Custom_SetName_Changed all end with Validate_Change_In_Config(True) followed by Set_Buttons.
' Auto_Timer_Count is shared by every edit path, which resets it, and by the one-second logoff
' tick, which counts it up.
Imports System.Text.RegularExpressions
Imports Common
Imports Common.Non_SQL

' The members of Main_Module that its other pieces call and that no piece held: form loading, the
' handler sets, change tracking, the button states and the small handlers wired in Remove_Handlers.
Partial Module Main_Module

    ''' <summary>
    ''' Index of the pharmacist shown for the current store; Load_Store_Info sets it to 0 when the
    ''' store has no pharmacists, because Math.Max turns the -1 of an empty list into 0.
    ''' </summary>
    Public Curr_Pharmacist As Integer = 0
    Public Active_Socket_Thread As String = ""
    Public Blue_Controls As New List(Of Control)
    ''' <summary>
    ''' Number of one-second ticks since the last edit; Reset_Auto_Logoff_Timer sets it to 0 and
    ''' Auto_Logoff_Timer_Tick increments it and compares it with the logoff limit.
    ''' </summary>
    Public Auto_Timer_Count As Integer = 0
    ''' <summary>
    ''' Its interval is 1000 ms, so one tick counts as one second of inactivity in
    ''' Auto_Logoff_Timer_Tick.
    ''' </summary>
    Public WithEvents Auto_Logoff_Timer As New Timers.Timer(1000)

#Region "Handler sets"
    ''' <summary>
    ''' Attaches every handler that Remove_Handlers detaches, plus the common ones and the two list
    ''' selections that load a facility or a prescriber.
    ''' </summary>
    Public Sub Set_Handlers()
        ' Common handlers come first, then the pharmacy info handlers, so the store fields report
        ' edits as soon as the form is wired.
        Set_Common_Handlers()
        Add_Pharm_Info_Handlers()
        AddHandler Form1.MultiUserToolStripMenuItem.Click, AddressOf MultiUSerToolStripMenuItem_Click
        AddHandler Form1.ExtractFileDialog_Button.Click, AddressOf ExtractFileDialog_Button_Click
        AddHandler Form1.ACC_Path_Choose.Click, AddressOf ACC_PAth_Choose_Button_Click
        AddHandler Form1.ExtractFileName.Leave, AddressOf ExtractFileName_Leave
        AddHandler Form1.interface_name.SelectedIndexChanged, AddressOf interface_name_SelectedIndexChanged
        AddHandler Form1.ExtractFileName.TextChanged, AddressOf ExtractFileName_TextChanged
        AddHandler Form1.Facility_Remove_Btn.Click, AddressOf Facility_Remove_Btn_Click
        AddHandler Form1.New_Facility_Btn.Click, AddressOf New_Facility_Btn_Click
        AddHandler Form1.Extract_CLear.Click, AddressOf Extact_CLear_Click
        AddHandler Form1.ACC_Path_Clear.Click, AddressOf ACC_CLear_Click
        ' The four extract mode radio buttons share one handler, so any change of mode goes
        ' through a single routine whichever button raised it.
        AddHandler Form1.Extract_File_On_Demand.CheckedChanged, AddressOf Extract_Manual_Pick_CheckedChanged
        AddHandler Form1.Auto_Capture.CheckedChanged, AddressOf Extract_Manual_Pick_CheckedChanged
        AddHandler Form1.File_On_Demand.CheckedChanged, AddressOf Extract_Manual_Pick_CheckedChanged
        AddHandler Form1.Terminal_Mode.CheckedChanged, AddressOf Extract_Manual_Pick_CheckedChanged
        AddHandler Form1.Presc_RmvBtn.Click, AddressOf Prescriber_Remove_Btn_Click
        AddHandler Form1.Presc_NewBtn.Click, AddressOf Prescriber_NewBtn_Click
        AddHandler Form1.Custom_SetName.SelectedIndexChanged, AddressOf Custom_SetName_Changed
        ' The logo, serial and compression radio buttons all share Text_Button_Yes_CheckedChanged,
        ' so that handler must read the current state of every button rather than rely on which
        ' sender fired.
        AddHandler Form1.Text_Button_Yes.CheckedChanged, AddressOf Text_Button_Yes_CheckedChanged
        AddHandler Form1.Serial_Short.CheckedChanged, AddressOf Text_Button_Yes_CheckedChanged
        AddHandler Form1.Serial_Random.CheckedChanged, AddressOf Text_Button_Yes_CheckedChanged
        AddHandler Form1.Serial_Long.CheckedChanged, AddressOf Text_Button_Yes_CheckedChanged
        AddHandler Form1.Serial_Continuous.CheckedChanged, AddressOf Text_Button_Yes_CheckedChanged
        AddHandler Form1.Serial_No_Check.CheckedChanged, AddressOf Text_Button_Yes_CheckedChanged
        AddHandler Form1.Compress_Column.CheckedChanged, AddressOf Text_Button_Yes_CheckedChanged
        AddHandler Form1.Compress_Calendar.CheckedChanged, AddressOf Text_Button_Yes_CheckedChanged
        AddHandler Form1.Customizer_MenuItem.Click, AddressOf Customizer_MenuItem_Click
        AddHandler Form1.AdjustCustomSetToolStripMenuItem.Click, AddressOf AdjustCustomSetToolStripMenuItem_Click
        AddHandler Form1.Timer1.Tick, AddressOf Wait_For_Preview_to_Be_Closed
        AddHandler Form1.Intake_Name.SelectedIndexChanged, AddressOf Intake_Name_SelectedIndexChanged
        AddHandler Form1.Int_Time_Icon.CheckedChanged, AddressOf Icon_CheckChanged
        AddHandler Form1.Choose_Icons.Click, AddressOf Choose_Icon_Click
        AddHandler Form1.Remove_Drug_Form_Btn.Click, AddressOf Remove_Drug_Form_Btn_Click
        AddHandler Form1.Drug_Forms_DGV.CellValueChanged, AddressOf Drug_Form_CheckChanged
        AddHandler Form1.Drug_Forms_DGV.SelectionChanged, AddressOf Drug_Form_SelectionChanged
        AddHandler Form1.New_Drug_Form_Btn.Click, AddressOf New_Drug_Form_Btn_Click
        AddHandler Form1.Remove_Abbrev.Click, AddressOf Remove_Abbreviation_Click
        AddHandler Form1.Remove_Printer.Click, AddressOf Remove_Printer_Btn_Click
        AddHandler Form1.New_Abbrev.Click, AddressOf New_Abbreviation_Click
        AddHandler Form1.Edit_Abbrev.Click, AddressOf Edit_Abbreviation_Click
        AddHandler Form1.Rmv_SIG.Click, AddressOf Remove_SIG_Btn_Click
        AddHandler Form1.New_SIG_Btn.Click, AddressOf New_SIG_Btn_Click
        AddHandler Form1.SIG_Codes.CellDoubleClick, AddressOf Edit_SIG_Click
        AddHandler Form1.Tray_TabControl.DrawItem, AddressOf TabControl_DrawItem
        AddHandler Form1.Timer2.Tick, AddressOf Wait_For_Preview_to_Appear
        ' Both KeyPress and ValueChanged are routed to the same handler, so typing in the numeric
        ' boxes is caught before the value is committed, as well as after.
        AddHandler Form1.Smallest_Font_Size.KeyPress, AddressOf Smallest_Font_Size_ValueChanged
        AddHandler Form1.Expiry_Period.KeyPress, AddressOf Smallest_Font_Size_ValueChanged
        AddHandler Form1.Expiry_PRN.KeyPress, AddressOf Smallest_Font_Size_ValueChanged
        AddHandler Form1.Smallest_Font_Size.ValueChanged, AddressOf Smallest_Font_Size_ValueChanged
        AddHandler Form1.Cells_Batch.CheckedChanged, AddressOf Smallest_Font_Size_ValueChanged
        AddHandler Form1.Cells_Imprint.CheckedChanged, AddressOf Smallest_Font_Size_ValueChanged
        AddHandler Form1.Cells_Mfg.CheckedChanged, AddressOf Smallest_Font_Size_ValueChanged
        AddHandler Form1.Cells_Presc.CheckedChanged, AddressOf Smallest_Font_Size_ValueChanged
        AddHandler Form1.Cells_RX.CheckedChanged, AddressOf Smallest_Font_Size_ValueChanged
        AddHandler Form1.Cells_Instr.CheckedChanged, AddressOf Smallest_Font_Size_ValueChanged
        AddHandler Form1.Cells_Photo.CheckedChanged, AddressOf Smallest_Font_Size_ValueChanged
        AddHandler Form1.Cell_Numbers.CheckedChanged, AddressOf Smallest_Font_Size_ValueChanged
        AddHandler Form1.Cells_Expiry.CheckedChanged, AddressOf Smallest_Font_Size_ValueChanged
        AddHandler Form1.CSA_Highlight.SelectedIndexChanged, AddressOf CSA_Changed
        ' Date_Format_CheckedChanged only recomputes Enabled states from the current check values,
        ' so it gives the same result however many times it runs for one change.
        AddHandler Form1.Compress_Button_Yes.CheckedChanged, AddressOf Date_Format_CheckedChanged
        AddHandler Form1.INT_Times_Separate_Labels.CheckedChanged, AddressOf Date_Format_CheckedChanged
        AddHandler Form1.Allow_Non_Continuous.CheckedChanged, AddressOf Date_Format_CheckedChanged
        AddHandler Form1.Unused_Bottom.CheckedChanged, AddressOf Date_Format_CheckedChanged
        AddHandler Form1.Pack_2D.CheckedChanged, AddressOf Date_Format_CheckedChanged
        AddHandler Form1.QM_Force_DB_Desc.Click, AddressOf QM_Force_Saved_Desc_Click
        AddHandler Form1.QM_Compressed.Click, AddressOf QM_Compressed_Click
        AddHandler Form1.QM_Non_Contigu.Click, AddressOf QM_Non_Contigu_Click
        AddHandler Form1.QM_Retention.Click, AddressOf QM_Retention_Click
        AddHandler Form1.QM_Archive.Click, AddressOf QM_Archive_Click
        AddHandler Form1.QM_Header_Format.Click, AddressOf QM_Header_Format_Click
        AddHandler Form1.QM_Split_MOT.Click, AddressOf QM_MOT_Split_Click
        AddHandler Form1.Weekly_32_Video.Click, AddressOf Weekly_32_Click
        AddHandler Form1.Pack_2D_Video.Click, AddressOf Pack_2D_Click
        AddHandler Form1.Video_2D_eMAR.Click, AddressOf Video_2D_Emar_Click
        AddHandler Form1.Video_Backup.Click, AddressOf Video_Backup_Click
        AddHandler Form1.Video_Expiry.Click, AddressOf Video_Expiry_Click
        AddHandler Form1.Video_Header.Click, AddressOf Video_Header_Click
        AddHandler Form1.Video_Header_Cust.Click, AddressOf Video_Header_Cust_Click
        AddHandler Form1.Video_Intake.Click, AddressOf Video_Intake_Click
        AddHandler Form1.Video_Label_Bottom.Click, AddressOf Video_Label_Bottom_Click
        AddHandler Form1.Video_Language.Click, AddressOf Video_Language_Click
        AddHandler Form1.Video_PRN.Click, AddressOf Video_PRN_Click
        AddHandler Form1.Video_Serial.Click, AddressOf Video_Serial_Click
        AddHandler Form1.Video_Date_Format.Click, AddressOf Video_Date_Format_Click
        AddHandler Form1.Video_Manage_Config.Click, AddressOf Video_Manage_Config_Click
        AddHandler Form1.Video_Compressed.Click, AddressOf Video_Compressed_Click
        AddHandler Form1.Video_Drug_Forms.Click, AddressOf Video_Drug_Forms_Click
        AddHandler Form1.Video_MOT.Click, AddressOf Video_MOT_Click
        AddHandler Form1.Video_Blister_Format.Click, AddressOf Video_Blister_Format_Click
        AddHandler Form1.Video_Extract_Mode.Click, AddressOf Video_Extract_Mode_Click
        AddHandler Form1.Video_Print_Options.Click, AddressOf Video_Print_Options_Click
        AddHandler Form1.QM_PRN_Cell_Numbers.Click, AddressOf QM_PRN_Cell_Numbers_Click
        AddHandler Form1.QM_PRN_Number_Seq.Click, AddressOf QM_PRN_Sequence_Click
        AddHandler Form1.QM_PRN_Instr_ASIS.Click, AddressOf QM_PRN_Instr_ASIS_Click
        AddHandler Form1.QM_PRN_ALL_Cells.Click, AddressOf Help_28days_Click
        AddHandler Form1.PRN_Num.CheckedChanged, AddressOf PRN_Num_CheckedChanged
        AddHandler Form1.PRN_Num_Order_RLT.CheckedChanged, AddressOf PRN_Num_Order_CheckedChanged
        AddHandler Form1.PRN_Num_Order_TDR.CheckedChanged, AddressOf PRN_Num_Order_CheckedChanged
        AddHandler Form1.PRN_Num_Order_TDL.CheckedChanged, AddressOf PRN_Num_Order_CheckedChanged
        AddHandler Form1.PRN_Num_Order_RLB.CheckedChanged, AddressOf PRN_Num_Order_CheckedChanged
        AddHandler Form1.PRN_Num_Order_LRT.CheckedChanged, AddressOf PRN_Num_Order_CheckedChanged
        AddHandler Form1.PRN_Num_Order_LRB.CheckedChanged, AddressOf PRN_Num_Order_CheckedChanged
        AddHandler Form1.PRN_Num_Order_BUR.CheckedChanged, AddressOf PRN_Num_Order_CheckedChanged
        AddHandler Form1.PRN_Num_Order_BUL.CheckedChanged, AddressOf PRN_Num_Order_CheckedChanged
        AddHandler Form1.Label_32.CheckedChanged, AddressOf Date_Format_CheckedChanged
        AddHandler Form1.Weekly_32.CheckedChanged, AddressOf Date_Format_CheckedChanged
        AddHandler Form1.Compress_Button_Yes.CheckedChanged, AddressOf Date_Format_CheckedChanged
        AddHandler Form1.Generic_Check.CheckedChanged, AddressOf Generic_Check_CheckedChanged
        AddHandler Form1.Label_Preview.Click, AddressOf Label_Preview_Click
        AddHandler Form1.PRN_Preview_Button.Click, AddressOf PRN_Preview_Click
        AddHandler Form1.Blister_Preview.Click, AddressOf Blister_Preview_Click
        AddHandler Form1.Validate_7_day_Color.Click, AddressOf Validate_7_day_Color_Click
        AddHandler Form1.Validate_7_day_White.Click, AddressOf Validate_7_day_White_Click
        AddHandler Form1.Validate_7_day_Yellow_Blue.Click, AddressOf Validate_7_day_Yellow_Blue_Click
        AddHandler Form1.Validate_8_day_Blue.Click, AddressOf Validate_8_day_Blue_Click
        AddHandler Form1.Validate_8_day_Color.Click, AddressOf Validate_8_day_Color_Click
        AddHandler Form1.Validate_8_day_Orange.Click, AddressOf Validate_8_day_Orange_Click
        AddHandler Form1.Validate_8_day_White.Click, AddressOf Validate_8_day_White_Click
        AddHandler Form1.Validate_8_day_Yellow.Click, AddressOf Validate_8_day_Yellow_Click
        AddHandler Form1.Validate_8day_YB.Click, AddressOf Validate_8_day_YB_Click
        AddHandler Form1.QM_Limit_Color.Click, AddressOf QM_Limit_Color_Click
        AddHandler Form1.QM_Manual_Always_Import.Click, AddressOf QM_Manual_Always_Import_Click
        AddHandler Form1.QM_Manual_Synchro.Click, AddressOf QM_Manual_Synchro_Click
        AddHandler Form1.QM_Auto_Capture.Click, AddressOf QM_Auto_Capture_Click
        AddHandler Form1.Logo_button_Yes.CheckedChanged, AddressOf RadioButton1_CheckedChanged
        AddHandler Form1.QM_Zentaza_eMAR.Click, AddressOf QM_Zentaza_eMAR_Clicked
        AddHandler Form1.Extra_Blister_Info1.Click, AddressOf Extra_Info1_Click
        AddHandler Form1.Extra_Blister_Info2.Click, AddressOf Extra_Info2_Click
        AddHandler Form1.Printer_List.SelectedIndexChanged, AddressOf Printer_List_SelectedIndexChanged
        AddHandler Form1.Config_List.SelectedIndexChanged, AddressOf Change_Of_Config
        ' Removing before adding leaves exactly one subscription on these two lists even when
        ' Set_Handlers runs more than once, because RemoveHandler on a handler that is not
        ' attached does nothing.
        RemoveHandler Form1.Fac_ID.SelectedIndexChanged, AddressOf Facility_ID_SelectedIndexChanged
        AddHandler Form1.Fac_ID.SelectedIndexChanged, AddressOf Facility_ID_SelectedIndexChanged
        RemoveHandler Form1.Presc_FullName.SelectedIndexChanged, AddressOf Presc_FullName_SelectedIndexChanged
        AddHandler Form1.Presc_FullName.SelectedIndexChanged, AddressOf Presc_FullName_SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Subscribes PharmInfo_Changed on each store field and Store_Selected on the store list;
    ''' Load_Store_Info wraps its field filling between Remove_Pharm_Info_Handlers and this call.
    ''' </summary>
    Public Sub Add_Pharm_Info_Handlers()
        For Each C As Control In Pharm_Info_Controls()
            AddHandler C.TextChanged, AddressOf PharmInfo_Changed
        Next
        AddHandler Form1.Dflt_Ph_Name.SelectedIndexChanged, AddressOf Store_Selected
    End Sub

    ''' <summary>
    ''' Mirror of Add_Pharm_Info_Handlers; both use Pharm_Info_Controls, so the two sets always
    ''' match when a control is added to that list.
    ''' </summary>
    Public Sub Remove_Pharm_Info_Handlers()
        For Each C As Control In Pharm_Info_Controls()
            RemoveHandler C.TextChanged, AddressOf PharmInfo_Changed
        Next
        RemoveHandler Form1.Dflt_Ph_Name.SelectedIndexChanged, AddressOf Store_Selected
    End Sub

    ''' <summary>
    ''' A new array is built on each call, so the add and remove routines always see the same
    ''' controls in the same order.
    ''' </summary>
    Private Function Pharm_Info_Controls() As Control()
        Return New Control() {Form1.Dflt_Ph_Phone, Form1.Dflt_Ph_Adr1, Form1.Dflt_ph_Adr2, Form1.Dflt_ph_City, Form1.Dflt_ph_DEA,
                              Form1.Dflt_Ph_Email, Form1.Dflt_Pharm_Fax, Form1.Pharm_NPI, Form1.Dflt_Ph_State, Form1.Dflt_ph_Zip, Form1.Pharmacist}
    End Function

    ''' <summary>
    ''' Each entry must be a NumericUpDown or a ComboBox, because the add and remove routines cast
    ''' every other control to ComboBox and the cast would fail on any other type.
    ''' </summary>
    Private Function Printer_Controls() As Control()
        Return New Control() {Form1.Offset_Down, Form1.OffSet_Down32, Form1.Offset_Right, Form1.OffSet_Right32, Form1.Rpt_Offset_Right,
                              Form1.Rpt_Offset_Down, Form1.Startpos28, Form1.Startpos32, Form1.Color_Tray1, Form1.Prn_Tray1, Form1.Plain_Tray1,
                              Form1.Compress_Yellow_Blue_Tray, Form1.Days8_Color_Tray, Form1.Days8_Orange_Tray, Form1.Days8_White_Tray,
                              Form1.Days8_Blue_Tray, Form1.Days8_Yellow_Tray, Form1.Days8_YB_tray}
    End Function

    ''' <summary>
    ''' Every printer offset and tray control reports to OffSets_Change, through ValueChanged for
    ''' numeric boxes and SelectedIndexChanged for the tray lists.
    ''' </summary>
    Public Sub Add_Printer_Handlers()
        For Each C As Control In Printer_Controls()
            If TypeOf C Is NumericUpDown Then
                AddHandler CType(C, NumericUpDown).ValueChanged, AddressOf OffSets_Change
            Else
                AddHandler CType(C, ComboBox).SelectedIndexChanged, AddressOf OffSets_Change
            End If
        Next
    End Sub

    ''' <summary>
    ''' Detaches exactly what Add_Printer_Handlers attached, so printer fields can be filled without
    ''' OffSets_Change running for each value.
    ''' </summary>
    Public Sub Remove_Printer_Handlers()
        For Each C As Control In Printer_Controls()
            If TypeOf C Is NumericUpDown Then
                RemoveHandler CType(C, NumericUpDown).ValueChanged, AddressOf OffSets_Change
            Else
                RemoveHandler CType(C, ComboBox).SelectedIndexChanged, AddressOf OffSets_Change
            End If
        Next
    End Sub

    ''' <summary>
    ''' Removing first keeps a single subscription per control, so repeated calls do not make
    ''' Expiry_Period_ValueChanged run several times for one change.
    ''' </summary>
    Public Sub Add_Expiry_Handlers()
        RemoveHandler Form1.Expiry_Period.ValueChanged, AddressOf Expiry_Period_ValueChanged
        RemoveHandler Form1.Expiry_PRN.ValueChanged, AddressOf Expiry_Period_ValueChanged
        AddHandler Form1.Expiry_Period.ValueChanged, AddressOf Expiry_Period_ValueChanged
        AddHandler Form1.Expiry_PRN.ValueChanged, AddressOf Expiry_Period_ValueChanged
    End Sub
#End Region

#Region "Change tracking and buttons"
    ''' <summary>
    ''' Shared by every input of Form1 (Set_All_change_Handlers). Any edit restarts the auto logoff
    ''' count; an edit of a control outside Config_Ignore_List marks every section for comparison,
    ''' so Validate_Change_In_Config rebuilds the pending commands from the whole form.
    ''' </summary>
    Public Sub Config_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Every edit restarts the inactivity count, including edits in controls excluded from
        ' change tracking below.
        Reset_Auto_Logoff_Timer()
        Dim Ctrl_Name As String = CType(sender, Control).Name
        ' The name tests are upper-cased, so "qm_x" or "Video_y" are skipped as well; these
        ' controls and the configuration list never mark the configuration as changed.
        If Ctrl_Name.ToUpper.StartsWith("QM_") Or Ctrl_Name.ToUpper.StartsWith("VIDEO_") Then Exit Sub
        If Ctrl_Name.ToUpper = "CONFIG_LIST" Then Exit Sub
        If In_Ignore_List(Ctrl_Name, Config_Ignore_List) Then Exit Sub
        ' Under Mono, Rows.Add raises CellValueChanged for each cell it fills; the row is compared
        ' once its last cell is set.
        If TypeOf sender Is DataGridView AndAlso CType(sender, DataGridView).Rows.Cast(Of DataGridViewRow).Any(
            Function(R) R.Cells.Cast(Of DataGridViewCell).Any(Function(C) C.Value Is Nothing)) Then Exit Sub
        ' Every section flag is raised rather than only the one that owns the edited control, so
        ' the validation below compares the whole form against the stored configuration.
        Language_Changed = True : Drug_Form_Changed = True : SIGS_Changed = True : Abbrevs_Changed = True
        Blisters_Changed = True : Dosette_Changed = True : FileXfer_Changed = True : PRN_Changed = True
        PharmacyInfo_Changed = True : Prescribers_Changed = True : Facilities_Changes = True
        Print_Options_Changed = True : Others_Changed = True : HL7_Changed = True
        ' Set_Buttons runs after validation because it reads Save_Cfg_Cmds, which
        ' Validate_Change_In_Config refreshes.
        Validate_Change_In_Config(True)
        Set_Buttons()
    End Sub

    ''' <summary>
    ''' Save and OK are enabled only when the user may edit and a change is pending; the edit and
    ''' remove buttons follow the current selections.
    ''' </summary>
    Public Sub Set_Buttons()
        ' A change is pending whenever at least one save command is queued; with an empty queue
        ' both Save and OK stay disabled whatever Can_Edit is.
        Dim Pending As Boolean = Save_Cfg_Cmds.Count > 0
        Form1.Save_Btn.Enabled = Can_Edit And Pending
        Form1.OK_Button.Enabled = Can_Edit And Pending
        ' The explanation is shown exactly when OK is disabled, whether from missing edit rights
        ' or from no pending change.
        Form1.Why_OK_Not_Enabled.Visible = Not Form1.OK_Button.Enabled
        Form1.New_Store_Btn.Enabled = Can_Edit
        ' AndAlso stops before Count when Pharm_Info is Nothing; the button needs at least two
        ' stores so that removing one always leaves a store to show.
        Form1.Rm_Store_Btn.Enabled = Can_Edit AndAlso Config.Common.Pharm_Info IsNot Nothing AndAlso Config.Common.Pharm_Info.Count > 1
        ' The remove and edit buttons need both edit rights and a selection; with no row or item
        ' selected they stay disabled even for an editor.
        Form1.Rmv_SIG.Enabled = Can_Edit And Form1.SIG_Codes.SelectedRows.Count > 0
        Form1.Remove_Drug_Form_Btn.Enabled = Can_Edit And Form1.Drug_Forms_DGV.SelectedRows.Count > 0
        Form1.Edit_Lang.Enabled = Can_Edit And Form1.CL_Language.SelectedIndex >= 0
        Form1.Del_Lang.Enabled = Can_Edit And Form1.CL_Language.SelectedIndex >= 0
        Form1.Presc_RmvBtn.Enabled = Can_Edit And Form1.Presc_FullName.SelectedIndex >= 0
        Form1.Update_Intake_Btn.Enabled = Can_Edit And Form1.Intake_Name.SelectedIndex >= 0
        Set_Abbrev_buttons()
    End Sub

    ''' <summary>
    ''' Called on each tracked edit so the inactivity window starts again from zero.
    ''' </summary>
    Public Sub Reset_Auto_Logoff_Timer()
        Auto_Timer_Count = 0
    End Sub

    ''' <summary>
    ''' One tick a second. At (minutes - 1) * 60 + 30 seconds without an edit the session is logged
    ''' off, as in the other programs of the suite.
    ''' </summary>
    Public Sub Auto_Logoff_Timer_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' A limit of 0 or less turns the automatic logoff off entirely, and the count is not
        ' advanced.
        If Config.Common.Security_Auto_Logoff <= 0 Then Exit Sub
        Auto_Timer_Count += 1
        ' The limit is half a minute short of the configured minutes: for a setting of 5 the
        ' session ends after (5 - 1) * 60 + 30 = 270 ticks, about four and a half minutes; for 1
        ' it ends after 30 ticks.
        If Auto_Timer_Count >= (Config.Common.Security_Auto_Logoff - 1) * 60 + 30 Then
            ' The timer is stopped before logging so no further tick runs while the event is
            ' written; the End statement that follows terminates the program immediately.
            Auto_Logoff_Timer.Stop()
            usrProfile.Log_Security_Event(usrProfile.Log_Auto_Logoff, pUserProfile.User_Id, "CONFIGURATION", "")
            End
        End If
    End Sub

    ''' <summary>
    ''' Builds Main_Leave_Open anew on each call, one entry per listed Form1 control, so repeated
    ''' calls never accumulate duplicates.
    ''' </summary>
    Sub Set_Leave_Open_Fields()
        Dim Leave_Open As Non_SQL.Visibility_Struc
        Main_Leave_Open = New List(Of Non_SQL.Visibility_Struc)
        Leave_Open.Form = "FORM1"
        ' These are the controls whose names are listed as left open on FORM1: the configuration
        ' list, Cancel, the three preview buttons and the tab controls.
        For Each Field As String In {"Config_List", "Cancel_Button", "Label_Preview", "PRN_Preview_Button", "Blister_Preview", "TabControl1", "TabControl2", "Tray_TabControl"}
            Leave_Open.Field = Field
            Main_Leave_Open.Add(Leave_Open)
        Next
    End Sub
#End Region

#Region "Loading the form"
    ''' <summary>
    ''' Fills every control of Form1 from Config (and Full_Cfg.HL7) and the working lists that
    ''' ReLoad_Config rebuilt. The caller detaches the handlers first.
    ''' </summary>
    Public Sub Load_Form()
        ' The common part is loaded first; the assignments below then fill the controls specific
        ' to this form.
        Load_Form_Common()
        Form1.Reprint_Retention.Value = CDec(Config.Common.Retention_Period)
        ' Stored values are used directly as list indexes, so each must lie inside its list's item
        ' range; an index outside it makes the assignment throw.
        Form1.Archive_Period.SelectedIndex = CInt(Config.Common.Archive_Period)
        Form1.Error_View_Mode.SelectedIndex = CInt(Config.Std.Error_View_Mode)
        Form1.Man_Int_Synchro.Checked = CBool(Config.Common.Man_Int_Main_Synchro)
        Form1.Always_Import.Checked = CBool(Config.Common.Always_Import)
        Form1.Abbrev_Always.Checked = CBool(Config.Common.Abbrev_Always)
        ' The all-medications option accepts either "ALL" or "True" as its stored value; any other
        ' value leaves the box unchecked.
        Form1.HL7_All_Meds.Checked = (Full_Cfg.HL7.ALL_MEDS = "ALL" Or Full_Cfg.HL7.ALL_MEDS = "True")
        Form1.HL7_NewFiles.Text = Full_Cfg.HL7.HL7_Files_Dir
        Form1.HL7_Processed.Text = Full_Cfg.HL7.HL7_Processed_Files
        Form1.HL7_Drug_Name.SelectedIndex = CInt(Full_Cfg.HL7.Drug_Name)
        Form1.HL7_Expired.Value = CDec(Full_Cfg.HL7.Expired_Retention)
        Form1.HL7_Fill_List.Checked = CBool(Full_Cfg.HL7.Fill_List)
        Form1.HL7_Log_Level.SelectedIndex = CInt(Full_Cfg.HL7.Log_Level)
        Form1.HL7_Log_Size.Value = CDec(Full_Cfg.HL7.Log_Size)
        Form1.HL7_Freq_Code.Text = Full_Cfg.HL7.Frequency_Code_Skip
        Form1.HL7_Refill_Hold.Checked = CBool(Full_Cfg.HL7.Refill_Hold)
        Form1.Print_Rpt_Button_Yes.Checked = CBool(Config.Std.Print_Rpt)
        Form1.PhServ_Dups.Checked = CBool(Config.Common.Interface_Dups)
        Form1.interface_name.Text = Config.Common.Interface_Name
        Form1.Total_Pill_Qty.Checked = CBool(Config.Std.Total_Pill_Qty)
        Form1.Cells_Batch.Checked = CBool(Config.Std.Med_Batch_Cell)
        Form1.Cells_Expiry.Checked = CBool(Config.Std.MEd_Expiry_Cell)
        Form1.Cells_Imprint.Checked = CBool(Config.Std.MEd_Imprint_Cell)
        Form1.Cells_Mfg.Checked = CBool(Config.Std.Med_Mfg_Cell)
        Form1.Cells_Presc.Checked = CBool(Config.Std.Med_Presc_Cell)
        Form1.Cells_RX.Checked = CBool(Config.Std.RxNo_Cell)
        Form1.Cells_Instr.Checked = CBool(Config.Std.Instructions_Cell)
        Form1.Cells_Photo.Checked = CBool(Config.Std.Photo_Cell)
        Form1.Cell_Numbers.Checked = CBool(Config.Std.Numbers_Cell)
        Form1.Blister_Limit_Meds.Value = CDec(Config.Std.Blister_Limit_Meds)
        Form1.Expiry_Period.Value = CDec(Config.Std.Expiry_Period)
        Form1.Expiry_PRN.Value = CDec(Config.Std.Expiry_Period_PRN)
        Form1.Expiry_Calc_Date.SelectedIndex = CInt(Config.Std.Expiry_CalcDate)
        Form1.Date_Format.SelectedIndex = CInt(Config.Std.Date_Format)
        Form1.Med_Formatting.Text = Config.Std.Blister_Meds_Format
        Form1.Blister_Caps.Text = Config.Std.Blister_Caps
        Form1.Smallest_Font_Size.Value = CDec(Config.Std.Smallest_Font_Size)
        Form1.Force_DB_Descript.Checked = CBool(Config.Std.Force_Db_Desc)
        Form1.Compress_Button_Yes.Checked = CBool(Config.Std.Compressed)
        Form1.Page_Count.Checked = CBool(Config.Std.Page_Count)
        Form1.Patient_Photo_Hdr.Checked = CBool(Config.Std.Photo_Hdr)
        Form1.Patient_Name_Bottom_Labels.Checked = CBool(Config.Std.Patient_Bot_Label)
        Form1.Label_32.Checked = CBool(Config.Std.Label_32_Days)
        Form1.Weekly_32.Checked = CBool(Config.Std.Weekly_32)
        Form1.INT_Times_Separate_Labels.Checked = CBool(Config.Std.Int_Times_Separate_Label)
        Form1.Allow_Non_Continuous.Checked = CBool(Config.Std.Allow_Non_Continuous_Label)
        Form1.Unused_Bottom.Checked = CBool(Config.Std.Unused_Bottom)
        Form1.Pack_2D.Checked = CBool(Config.Std.Pack_2D)
        Form1.Pack_Pharmacist.Checked = CBool(Config.Std.Pack_Pharmacist)
        Form1.Custom_SetName.Text = Config.Std.FilterName
        Form1.Sort_Sequence.SelectedIndex = CInt(Config.Std.Sort_Seq)
        Form1.Hdr_2lines_Caution.Checked = CBool(Config.Std.HDR_Grid_Caution)
        Form1.Header_Caps.Text = Config.Std.Top_Hdr_Caps
        Form1.Header_Shading.SelectedIndex = CInt(Config.Std.Header_Shading)
        Form1.Grid_Hdr_Caps.Text = Config.Std.Grid_Hdr_Caps
        Form1.Top_Grid_Font_Size.Value = CDec(Config.Std.Grid_Font_Size)
        Form1.Instr_Language.SelectedIndex = CInt(Config.Std.Instr_Language)
        Form1.CSA_Highlight.SelectedIndex = CInt(Config.Std.CSA_Highlight)
        Form1.CSA_Color.Text = Config.Std.CSA_Color
        Form1.Show_HD_Icon.SelectedIndex = CInt(Config.Std.Show_HD_Icon)
        Form1.Generic_Check.Checked = CBool(Config.Std.Print_Brand)
        Form1.Gen_Txt_Texte.Text = Config.Std.Gen_Text
        Form1.Serial_No_Check.Checked = CBool(Config.Std.Serial_No)
        Form1.PRN_Num.Checked = CBool(Config.Std.PRN_Numbers)
        Form1.PRN_28.Checked = CBool(Config.Std.PRN_28_Days)
        Form1.PRN_Asis_Desc.Checked = CBool(Config.Std.PRN_Asis_Desc)
        Form1.PRN_STD_Hdr.Checked = CBool(Config.Std.PRN_Std_Hdr)
        Form1.Presc_State_Format.SelectedIndex = CInt(Config.Common.Presc_State_Format)
        Form1.Presc_View_Format.SelectedIndex = CInt(Config.Common.Presc_View_Format)
        ' Each group of three radio buttons is derived from one stored text, and the third button
        ' takes every value that is neither of the other two, including Nothing or an empty text,
        ' so exactly one button ends up checked.
        Form1.Logo_button_Yes.Checked = (Config.Std.Cell_LogoType = "LOGO")
        Form1.Text_Button_Yes.Checked = (Config.Std.Cell_LogoType = "TEXT")
        Form1.Nothing_Button_Yes.Checked = (Config.Std.Cell_LogoType <> "LOGO" And Config.Std.Cell_LogoType <> "TEXT")
        Form1.Int_Time_Icon.Checked = (Config.Std.Int_Time_Type = "ICON")
        Form1.Int_Time_Text.Checked = (Config.Std.Int_Time_Type = "TEXT")
        Form1.Int_Time_Nothing.Checked = (Config.Std.Int_Time_Type <> "ICON" And Config.Std.Int_Time_Type <> "TEXT")
        ' Check_Radio picks the button by name from the stored value and falls back to the STD
        ' button when no button carries that value.
        Check_Radio("Expiry_Cell_", Config.Std.Expiry_Within_cell, "STD")
        Check_Radio("Expiry_Hdr_", Config.Std.Expiry_On_HDR, "STD")
        ' Stored font numbers start at 1 while list indexes start at 0: a stored 3 selects index
        ' 2, and 0 or a negative number selects the first font.
        Form1.BlisterFont.SelectedIndex = Math.Max(0, Config.Std.Blister_Font - 1)
        Form1.Grid_Font.SelectedIndex = Math.Max(0, Config.Std.Grid_Font - 1)
        Form1.Prefix_Nothing.Checked = (Config.Std.Med_Prefix = "NOTHING")
        Form1.Prefix_Tag.Checked = (Config.Std.Med_Prefix = "TAG")
        Form1.Prefix_qty.Checked = (Config.Std.Med_Prefix <> "NOTHING" And Config.Std.Med_Prefix <> "TAG")
        ' Only "CALENDAR" selects calendar compression; every other stored mode, including an
        ' empty one, selects the column layout.
        Form1.Compress_Calendar.Checked = (Config.Std.Compress_Mode = "CALENDAR")
        Form1.Compress_Column.Checked = (Config.Std.Compress_Mode <> "CALENDAR")
        Form1.Force_1_Line.Checked = (Config.Std.Hdr_Format = "1")
        Form1.Force_2_Lines.Checked = (Config.Std.Hdr_Format = "2")
        Form1.Force_Opt.Checked = (Config.Std.Hdr_Format <> "1" And Config.Std.Hdr_Format <> "2")
        Form1.Serial_Long.Checked = (Config.Std.Serial_Length = "LONG")
        Form1.Serial_Short.Checked = (Config.Std.Serial_Length <> "LONG")
        Form1.Serial_Random.Checked = (Config.Std.Serial_Numbering = "RANDOM")
        Form1.Serial_Continuous.Checked = (Config.Std.Serial_Numbering <> "RANDOM")
        Form1.PRN_Num_Cont.Checked = (Config.Std.PRN_Numbering = "CONT")
        Form1.PRN_Num_Static.Checked = (Config.Std.PRN_Numbering <> "CONT")
        ' Any stored order with no matching PRN_Num_Order_ button falls back to the LRT button.
        Check_Radio("PRN_Num_Order_", Config.Std.PRN_Number_Order, "LRT")
        ' Called directly because the handlers are detached during loading, so checking the radio
        ' button above did not refresh the dependent controls.
        PRN_Num_Order_CheckedChanged(Form1, Nothing)
        Form1.File_On_Demand.Checked = (Config.Common.Extract_Manual_Pick = "MANUAL")
        Form1.Auto_Capture.Checked = (Config.Common.Extract_Manual_Pick = "AUTO")
        Form1.Terminal_Mode.Checked = (Config.Common.Extract_Manual_Pick = "TERMINAL")
        ' On-demand extraction is the default: it is checked whenever the stored mode is not
        ' MANUAL, AUTO or TERMINAL.
        Form1.Extract_File_On_Demand.Checked = Not (Form1.File_On_Demand.Checked Or Form1.Auto_Capture.Checked Or Form1.Terminal_Mode.Checked)
        Form1.ExtractFileName.Text = Config.Common.ExtractFileName
        Form1.USE_Ptl.Checked = Config.Common.Use_Pick_to_Light
        Form1.Talvoria.Checked = Config.Common.Use_Talvoria
        Form1.Use_Old_Import.Checked = Config.Common.Import_Old_Way
        Form1.Color_Compress.Checked = Config.Std.Use_Color_Compress
        Form1.Color_PRN.Checked = Config.Std.Use_Color_PRN
        Form1.Color_Std.Checked = Config.Std.Use_Color_Std
        Form1.Color_Limited.Checked = Config.Std.Color_Reduce
        ' A true HL7 description setting selects entry 1 of the list and a false one selects entry
        ' 0.
        Form1.HL7_Desc.SelectedIndex = If(CBool(Full_Cfg.HL7.Use_DB_Desc), 1, 0)

        ' Stores and pharmacists
        If Curr_Store_Ix >= Config.Common.Pharm_Info.Count Then Curr_Store_Ix = 0
        ' The stored store index is first reset to 0 when it points past the end of the store
        ' list, such as after a store was removed, so the call always receives a valid index.
        Load_Store_Info(Curr_Store_Ix)

        ' Printers
        Form1.Printer_List.Items.Clear()
        For Each Prt As Printer_OffSets_Struc In Config.Common.Printer_List
            ' Printer names are added in stored order, so list index i corresponds to
            ' Config.Common.Printer_List entry i.
            Form1.Printer_List.Items.Add(Prt.PrinterName)
        Next
        If Form1.Printer_List.Items.Count > 0 Then
            Form1.Printer_List.SelectedIndex = 0
            ' Called directly so the offsets of the first printer are shown even though handlers
            ' are detached while the form loads.
            Printer_List_SelectedIndexChanged(Form1, Nothing)
        End If

        ' Grids
        Form1.SIG_Codes.Rows.Clear()
        For Each S As SIGS_Struc In Config.Common.SIGS
            ' The SIG number is added as text; the three values fill the grid columns in this
            ' order.
            Form1.SIG_Codes.Rows.Add(S.SIG, S.Texte, S.SIG_No.ToString)
        Next
        Form1.Drug_Forms_DGV.Rows.Clear()
        For Each D As Drug_Forms_Struc In Config.Common.Drug_Forms
            Form1.Drug_Forms_DGV.Rows.Add(D.In_Pack, D.Form, D.Desc, D.Form_No.ToString)
        Next
        Form1.Abbreviation_DGV.Rows.Clear()
        For Each A As Abbreviations_Struc In Abbreviation_List
            ' Booleans are shown by their first upper-case letter, so True becomes "T" and False
            ' becomes "F" in the grid.
            Form1.Abbreviation_DGV.Rows.Add(A.Search_Term, A.Abbrev, A.Abbrev_No.ToString,
                                           A.Whole_Word_Only.ToString.ToUpper.Substring(0, 1), A.Not_On_First_Word.ToString.ToUpper.Substring(0, 1))
        Next
        Form1.HL7_Fac_DG.Rows.Clear()
        For Each H As HL7_Facility_Struc In Full_Cfg.HL7.Facilities
            ' Facilities and stores use the same row layout, filling their grids from separate HL7
            ' lists.
            Form1.HL7_Fac_DG.Rows.Add(H.Facility_Id, H.Server, H.Port, H.All_Meds, H.Facility_Index)
        Next
        Form1.HL7_Pharm_DG.Rows.Clear()
        For Each H As HL7_Facility_Struc In Full_Cfg.HL7.Stores
            Form1.HL7_Pharm_DG.Rows.Add(H.Facility_Id, H.Server, H.Port, H.All_Meds, H.Facility_Index)
        Next

        ' Custom sets and facilities
        Reset_Filternames()
        ' The stored set name is assigned again after Reset_Filternames has replaced the list
        ' items, so the name in use stays displayed.
        Form1.Custom_SetName.Text = Config.Std.FilterName
        Form1.Facility_Cfg.Items.Clear()
        ' Entry 0 is the standard configuration, so a named configuration in Full_Cfg.Std at
        ' position i is shown at list index i + 1; the intake time list below follows the same
        ' offset.
        Form1.Facility_Cfg.Items.Add("-- Standard --")
        For Each Std As Detailed_Config_Struc In Full_Cfg.Std
            Form1.Facility_Cfg.Items.Add(Std.Config_Name)
        Next
        Form1.Facility_Intake_Times.Items.Clear()
        Form1.Facility_Intake_Times.Items.Add("-- Standard --")
        For Each Int_T As Int_Times_Struc In Intake_Times
            Form1.Facility_Intake_Times.Items.Add(Int_T.Int_Name)
        Next
        Form1.Fac_ID.Items.Clear()
        For Each Fac As Facility_Struc In Facilities
            Form1.Fac_ID.Items.Add(Fac.Facility_ID)
        Next
        If Form1.Fac_ID.Items.Count > 0 Then
            Form1.Fac_ID.SelectedIndex = 0
            ' With handlers detached, the selection above raised no load, so the first facility's
            ' details are loaded here; with no facility the facility fields are disabled instead.
            Facility_ID_SelectedIndexChanged(Form1, Nothing)
        Else
            Enable_Facility_Fields(False)
        End If

        ' Prescribers
        Load_Prescriber_List(0)
        ' The sample cell is drawn last, after the logo option buttons and the pharmacy name have
        ' been set.
        SetExample_logo()
    End Sub

    ' Checks the radio button named Prefix & Value (any letter case), or Prefix & Fallback when there is none.
    Private Sub Check_Radio(ByVal Prefix As String, ByVal Value As String, ByVal Fallback As String)
        ' Radios receives the RadioButton controls that FindControlRecursive gathers from Form1,
        ' and both lookups below search that list by name.
        Dim Radios As New List(Of Control)
        Cmn_NonSQL.FindControlRecursive(Radios, Form1, GetType(RadioButton))
        ' A Nothing value is treated as empty text and the value is trimmed; with Prefix
        ' "Expiry_Cell_" and Value " abc " the name sought is EXPIRY_CELL_ABC.
        Dim Found As Control = Radios.Find(Function(R) R.Name.ToUpper = (Prefix & If(Value, "").Trim).ToUpper)
        If Found Is Nothing Then Found = Radios.Find(Function(R) R.Name.ToUpper = (Prefix & Fallback).ToUpper)
        ' If neither name exists, no button changes and the group keeps its previous state.
        If Found IsNot Nothing Then CType(Found, RadioButton).Checked = True
    End Sub

    ''' <summary>
    ''' Shows store Ix: its address fields and its pharmacists. Curr_Pharmacist follows the
    ''' pharmacist shown.
    ''' </summary>
    Public Sub Load_Store_Info(ByVal Ix As Integer)
        ' An index outside the store list, or a missing list, leaves the form untouched.
        If Config.Common.Pharm_Info Is Nothing OrElse Ix < 0 OrElse Ix >= Config.Common.Pharm_Info.Count Then Exit Sub
        ' Handlers are removed so that filling the fields below does not run PharmInfo_Changed for
        ' each value or Store_Selected for the list selection.
        Remove_Pharm_Info_Handlers()
        ' Set before the list selection so that Store_Selected, if reached, sees the index already
        ' current and does not reload the store.
        Curr_Store_Ix = Ix
        Dim P As Pharmacy_Struc = Config.Common.Pharm_Info(Ix)
        Form1.Dflt_Ph_Name.Items.Clear()
        For Each Pharm As Pharmacy_Struc In Config.Common.Pharm_Info
            Form1.Dflt_Ph_Name.Items.Add(Pharm.Pharm_Name)
        Next
        ' The store list is rebuilt on every call so that renamed, added or removed stores are
        ' reflected before the selection is set.
        Form1.Dflt_Ph_Name.SelectedIndex = Ix
        Form1.Dflt_Ph_Adr1.Text = P.Pharm_Adr1
        Form1.Dflt_ph_Adr2.Text = P.Pharm_Adr2
        Form1.Dflt_ph_City.Text = P.Pharm_City
        Form1.Dflt_Ph_State.Text = P.Pharm_State
        Form1.Dflt_ph_Zip.Text = P.Pharm_Zip
        Form1.Dflt_Ph_Phone.Text = P.Pharm_Phone
        Form1.Dflt_Pharm_Fax.Text = P.Pharm_Fax
        Form1.Dflt_Ph_Email.Text = P.Pharm_eMail
        Form1.Dflt_ph_DEA.Text = P.Pharm_DEA
        Form1.Pharm_NPI.Text = P.Pharm_NPI
        Form1.Pharmacist.Items.Clear()
        If P.Pharmacist IsNot Nothing Then
            For Each Ph As Pharmacist_Struc In P.Pharmacist
                Form1.Pharmacist.Items.Add(Ph.Pharmacist)
            Next
        End If
        ' The first pharmacist is shown when there is one; otherwise the list stays unselected and
        ' Curr_Pharmacist becomes 0.
        If Form1.Pharmacist.Items.Count > 0 Then Form1.Pharmacist.SelectedIndex = 0
        Curr_Pharmacist = Math.Max(0, Form1.Pharmacist.SelectedIndex)
        ' Handlers go back on only after every field holds the new store's values.
        Add_Pharm_Info_Handlers()
    End Sub

    Public Sub Store_Selected(sender As Object, e As EventArgs)
        ' Ignores a cleared list (index -1) and a reselection of the store already shown, so
        ' Load_Store_Info runs only for a real change of store.
        If Form1.Dflt_Ph_Name.SelectedIndex >= 0 And Form1.Dflt_Ph_Name.SelectedIndex <> Curr_Store_Ix Then
            Load_Store_Info(Form1.Dflt_Ph_Name.SelectedIndex)
        End If
    End Sub

    ''' <summary>
    ''' Fills the custom set lists from the SETS table of the custom set database.
    ''' </summary>
    Public Sub Reset_Filternames()
        Dim Names As New List(Of String)
        ' A connector is made for the custom set database; its connection is opened before the
        ' query and it is disposed whether or not the query succeeds.
        Dim Custom_SQL As New SQL_Cls.SQL_Connectors(1)
        If Common.OpenConnection2(Custom_SQL.Conn, Common.Custom_DataBase, True, True) Then
            Try
                Custom_SQL.Cmd.CommandText = "SELECT SET_NAME FROM SETS ORDER BY SET_NAME"
                Custom_SQL.Rdr = Custom_SQL.Cmd.ExecuteReader
                ' Names are trimmed and arrive sorted by the query; a read error is swallowed and
                ' leaves the names read so far.
                While Custom_SQL.Rdr.Read
                    Names.Add(Custom_SQL.Rdr.Item(0).ToString.Trim)
                End While
            Catch ex As Exception
            End Try
        End If
        Custom_SQL.Dispose()
        ' The set name in use is put first when the database does not list it, so it stays
        ' selectable; the stored name is compared as it is, while database names are trimmed.
        If Config.Std.FilterName IsNot Nothing AndAlso Config.Std.FilterName.Trim.Length > 0 AndAlso Not Names.Contains(Config.Std.FilterName) Then Names.Insert(0, Config.Std.FilterName)
        Form1.Custom_SetName.Items.Clear()
        Form1.Custom_SetName.Items.AddRange(Names.ToArray)
        ' The facility list carries the same names behind its own "-- Standard --" entry at index
        ' 0, so a name at index i of Names is at i + 1 there.
        Form1.Facility_Custom_Set.Items.Clear()
        Form1.Facility_Custom_Set.Items.Add("-- Standard --")
        Form1.Facility_Custom_Set.Items.AddRange(Names.ToArray)
    End Sub

    ''' <summary>
    ''' Changing the custom set raises no section flag here; it only reruns the validation and
    ''' refreshes the buttons.
    ''' </summary>
    Public Sub Custom_SetName_Changed(sender As Object, e As EventArgs)
        Validate_Change_In_Config(True)
        Set_Buttons()
    End Sub

    ''' <summary>
    ''' Shows the sample cell: the pharmacy logo when the logo option is chosen, the pharmacy name
    ''' when text is chosen, nothing otherwise.
    ''' </summary>
    Public Sub SetExample_logo()
        ' The sample is always 160 by 60 pixels on a white background; a logo is stretched to fill
        ' it whatever its proportions.
        Dim Sample As New Bitmap(160, 60)
        Using G As Graphics = Graphics.FromImage(Sample)
            G.Clear(Color.White)
            ' A missing logo file leaves the white sample instead of failing.
            If Form1.Logo_button_Yes.Checked AndAlso IO.File.Exists(Form1.PharmLogoFileName.Text) Then
                Using Logo As Image = Image.FromFile(Form1.PharmLogoFileName.Text)
                    G.DrawImage(Logo, 0, 0, 160, 60)
                End Using
            ElseIf Form1.Text_Button_Yes.Checked Then
                ' Text mode draws the selected pharmacy name in 10-point Arial, 20 pixels down
                ' from the top.
                G.DrawString(Form1.Dflt_Ph_Name.Text, New Font("Arial", 10), Brushes.Black, 2, 20)
            End If
        End Using
        ' A new bitmap replaces the image shown each time, so the sample follows every change of
        ' logo option or pharmacy name.
        Form1.PictureBox9.Image = Sample
    End Sub
#End Region

#Region "Small handlers"
    ''' <summary>
    ''' Each dependent control is enabled only while its parent option is checked: compression
    ''' settings, the weekly 32 option and the pharmacist pack option.
    ''' </summary>
    Public Sub Date_Format_CheckedChanged(sender As Object, e As EventArgs)
        Form1.Compress_GroupBox.Enabled = Form1.Compress_Button_Yes.Checked
        Form1.Weekly_32.Enabled = Form1.Label_32.Checked
        Form1.Pack_Pharmacist.Enabled = Form1.Pack_2D.Checked
    End Sub

    Public Sub Expiry_Period_ValueChanged(sender As Object, e As EventArgs)
        ' Either period above zero enables the expiry settings: with Period 0 and PRN 3 they stay
        ' enabled, and they are disabled only when both are 0.
        Dim Use_Expiry As Boolean = Form1.Expiry_Period.Value > 0 Or Form1.Expiry_PRN.Value > 0
        Form1.Expiry_GroupBox.Enabled = Use_Expiry
        Form1.Expiry_GroupBox2.Enabled = Use_Expiry
        Form1.Expiry_Calc_Date.Enabled = Use_Expiry
    End Sub

    Public Sub Icon_CheckChanged(sender As Object, e As EventArgs)
        ' The icon chooser is available only when icons are chosen for intake times and the user
        ' may edit.
        Form1.Choose_Icons.Enabled = Form1.Int_Time_Icon.Checked And Can_Edit
    End Sub

    Public Sub Choose_Icon_Click(sender As Object, e As EventArgs)
        ' ShowDialog is modal, so the form waits until the icon chooser closes.
        Icon_Chooser.ShowDialog()
    End Sub

    Public Sub ManageConfigurationsToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' After the modal manager closes, the current configuration number is reloaded so changes
        ' made in the dialog appear on the form.
        Config_Mgr.ShowDialog()
        Load_Config(Curr_Cfg_No)
    End Sub

    ''' <summary>
    ''' Encryption at rest needs the MySQL edition (version 10 and later). "" means the
    ''' prerequisite is met.
    ''' </summary>
    Public Function Check_Encryption_MySQL_PreReq() As String
        ' The check reads the running application's major version: 9.x returns the message, 10.0
        ' or later returns "".
        If My.Application.Info.Version.Major >= 10 Then Return ""
        Return "Encryption at rest requires the MySQL edition of Zentaza."
    End Function

    ' Test pages for each tray; the tray comes from the printer's tray selection.
    Public Sub Validate_7_day_Color_Click(sender As Object, e As EventArgs)
        ' Each test page takes its tray from the text of the matching tray list on the printer tab
        ' and is sent on Letter paper.
        Send_Tray_Validate(Form1.Color_Tray1.Text, "7 Days Color Labels", "Letter")
    End Sub
    Public Sub Validate_7_day_White_Click(sender As Object, e As EventArgs)
        Send_Tray_Validate(Form1.Prn_Tray1.Text, "7 Days White Labels", "Letter")
    End Sub
    Public Sub Validate_7_day_Yellow_Blue_Click(sender As Object, e As EventArgs)
        Send_Tray_Validate(Form1.Compress_Yellow_Blue_Tray.Text, "7 Days Yellow/Blue Labels", "Letter")
    End Sub
    Public Sub Validate_8_day_Blue_Click(sender As Object, e As EventArgs)
        Send_Tray_Validate(Form1.Days8_Blue_Tray.Text, "8 Days Blue Labels", "Letter")
    End Sub
    Public Sub Validate_8_day_Color_Click(sender As Object, e As EventArgs)
        Send_Tray_Validate(Form1.Days8_Color_Tray.Text, "8 Days Color Labels", "Letter")
    End Sub
    Public Sub Validate_8_day_Orange_Click(sender As Object, e As EventArgs)
        Send_Tray_Validate(Form1.Days8_Orange_Tray.Text, "8 Days Orange Labels", "Letter")
    End Sub
    Public Sub Validate_8_day_White_Click(sender As Object, e As EventArgs)
        Send_Tray_Validate(Form1.Days8_White_Tray.Text, "8 Days White Labels", "Letter")
    End Sub
    Public Sub Validate_8_day_Yellow_Click(sender As Object, e As EventArgs)
        Send_Tray_Validate(Form1.Days8_Yellow_Tray.Text, "8 Days Yellow Labels", "Letter")
    End Sub
    Public Sub Validate_8_day_YB_Click(sender As Object, e As EventArgs)
        Send_Tray_Validate(Form1.Days8_YB_tray.Text, "8 Days Yellow/Blue Labels", "Letter")
    End Sub
#End Region

#Region "Prescribers"
    ''' <summary>
    ''' View format 1 gives "Last, First"; any other selection gives title, first and last name,
    ''' trimmed, so an empty title turns " Ann Lee" into "Ann Lee".
    ''' </summary>
    Private Function Presc_Display_Name(ByVal P As Prescribers_Struc) As String
        If Form1.Presc_View_Format.SelectedIndex = 1 Then Return P.Prescriber_LastName & ", " & P.Prescriber_FirstName
        Return (P.Prescriber_Title & " " & P.Prescriber_FirstName & " " & P.Prescriber_LastName).Trim
    End Function

    ' Fills the prescriber list from the working list Prescribers and selects entry Ix.
    Public Sub Load_Prescriber_List(ByVal Ix As Integer)
        ' The list shows names in the same order as Prescribers, so list index i always refers to
        ' Prescribers(i).
        Form1.Presc_FullName.Items.Clear()
        For Each P As Prescribers_Struc In Prescribers
            Form1.Presc_FullName.Items.Add(Presc_Display_Name(P))
        Next
        ' When Ix is past the end, the list stays unselected after Clear, and the call below shows
        ' blank fields.
        If Ix < Form1.Presc_FullName.Items.Count Then Form1.Presc_FullName.SelectedIndex = Ix
        ' Called directly so the fields are refreshed even when the selection did not change or
        ' its handler is detached.
        Presc_FullName_SelectedIndexChanged(Form1, Nothing)
    End Sub

    Public Sub Presc_FullName_SelectedIndexChanged(sender As Object, e As EventArgs)
        Dim Ix As Integer = Form1.Presc_FullName.SelectedIndex
        ' Handlers are removed because Prescribers_TextChanged copies every field back into the
        ' list on each text change; filling field by field would otherwise store a mix of old and
        ' new values.
        Remove_Prescribers_Handlers()
        ' The If operator evaluates only the chosen branch, so Prescribers(Ix) is never read for
        ' an index outside the list; the reset prescriber supplies blank values instead.
        Dim P As Prescribers_Struc = If(Ix >= 0 And Ix < Prescribers.Count, Prescribers(Ix), Cmn_NonSQL.Reset_Prescriber)
        ' No selection shows an empty ID rather than the reset prescriber's ID.
        Form1.Presc_ID.Text = If(Ix >= 0, P.Presc_ID.ToString, "")
        Form1.Presc_Title.Text = P.Prescriber_Title
        Form1.Presc_FN.Text = P.Prescriber_FirstName
        Form1.Presc_LN.Text = P.Prescriber_LastName
        Form1.Presc_Adr1.Text = P.Prescriber_Adr1
        Form1.Presc_Adr2.Text = P.Prescriber_Adr2
        Form1.Presc_City.Text = P.Prescriber_City
        Form1.Presc_St.Text = P.Prescriber_State
        Form1.Presc_Zip.Text = P.Prescriber_Zip
        Form1.Presc_Phone.Text = P.Prescriber_Phone
        Form1.Presc_Fax.Text = P.Prescriber_Fax
        Form1.Presc_eMail.Text = P.Prescriber_eMail
        Add_Prescribers_Handlers()
    End Sub

    ''' <summary>
    ''' Copies the prescriber fields into the working list entry of the selected prescriber.
    ''' </summary>
    Public Sub Prescribers_TextChanged(sender As Object, e As EventArgs)
        ' Edits with no valid selection are ignored, since there is no list entry to update.
        Dim Ix As Integer = Form1.Presc_FullName.SelectedIndex
        If Ix < 0 Or Ix >= Prescribers.Count Then Exit Sub
        Dim P As Prescribers_Struc = Prescribers(Ix)
        P.Prescriber_Title = Form1.Presc_Title.Text
        P.Prescriber_FirstName = Form1.Presc_FN.Text
        P.Prescriber_LastName = Form1.Presc_LN.Text
        P.Prescriber_Adr1 = Form1.Presc_Adr1.Text
        P.Prescriber_Adr2 = Form1.Presc_Adr2.Text
        P.Prescriber_City = Form1.Presc_City.Text
        P.Prescriber_State = Form1.Presc_St.Text
        P.Prescriber_Zip = Form1.Presc_Zip.Text
        P.Prescriber_Phone = Form1.Presc_Phone.Text
        P.Prescriber_Fax = Form1.Presc_Fax.Text
        P.Prescriber_eMail = Form1.Presc_eMail.Text
        ' The edited values are written back into the list at the same index before the display
        ' name is recomputed from them.
        Prescribers(Ix) = P
        ' The selection handler is detached while the display text is replaced, so any selection
        ' event this raises does not reload the fields being typed in.
        RemoveHandler Form1.Presc_FullName.SelectedIndexChanged, AddressOf Presc_FullName_SelectedIndexChanged
        Form1.Presc_FullName.Items(Ix) = Presc_Display_Name(P)
        AddHandler Form1.Presc_FullName.SelectedIndexChanged, AddressOf Presc_FullName_SelectedIndexChanged
        ' The prescriber flag is raised here so that validation compares the prescriber section.
        Prescribers_Changed = True
        Validate_Change_In_Config(True)
        Set_Buttons()
    End Sub

    Public Sub Prescriber_NewBtn_Click(sender As Object, e As EventArgs)
        Dim P As Prescribers_Struc = Cmn_NonSQL.Reset_Prescriber
        ' The new ID is one above the highest in both the working list and the saved
        ' configuration, so IDs of prescribers removed but still saved are not reused: with
        ' working IDs 3 and 5 and saved IDs 3, 5 and 7 the new ID is 8; with both lists empty it
        ' is 1.
        Dim Highest As Integer = 0
        For Each Q As Prescribers_Struc In Prescribers
            Highest = Math.Max(Highest, Q.Presc_ID)
        Next
        For Each Q As Prescribers_Struc In Config.Common.Prescribers
            Highest = Math.Max(Highest, Q.Presc_ID)
        Next
        P.Presc_ID = Highest + 1
        P.Prescriber_LastName = "New Prescriber"
        Prescribers.Add(P)
        Prescribers_Changed = True
        ' The new prescriber is last in Prescribers, so this selects it and shows its placeholder
        ' name.
        Load_Prescriber_List(Prescribers.Count - 1)
        Validate_Change_In_Config(True)
        Set_Buttons()
    End Sub

    Public Sub Prescriber_Remove_Btn_Click(sender As Object, e As EventArgs)
        Dim Ix As Integer = Form1.Presc_FullName.SelectedIndex
        If Ix < 0 Or Ix >= Prescribers.Count Then Exit Sub
        ' The removal is recorded with the prescriber's ID and display name and store number 0,
        ' alongside the other pending deletions.
        Dim Del As Store_Info_Del_Struc
        Del.Item_No = Prescribers(Ix).Presc_ID
        Del.Item_Name = Presc_Display_Name(Prescribers(Ix))
        Del.Store_No = 0
        Deleted_Prescribers.Add(Del)
        ' The list entry is removed only after its ID and name are read for the deletion record.
        Prescribers.RemoveAt(Ix)
        Prescribers_Changed = True
        ' Selection returns to the first prescriber; when the last one was removed, index 0 is
        ' past the end and the fields are shown blank.
        Load_Prescriber_List(0)
        Validate_Change_In_Config(True)
        Set_Buttons()
    End Sub
#End Region

End Module
