' Load_Form prepares the drug-information form either for a new medication or for editing the row
' selected in the patient's medication grid, depending on Med_Action. It first rebuilds the
' module's shared state: the ignore list (seeded only once), groupings, the matched facility, the
' drug-form and prescriber choices, the calendar bounds, and the parallel per-intake lists. The
' "New" path blanks every control and seeds a single intake slot. The "Edit" path copies the grid
' cells into controls, fills blank fields from an NDC lookup, and splits the encoded intake,
' instruction and special-processing strings into the parallel lists, one entry per slot. It then
' sets up the foreign-language instruction tab and, last of all, takes the Original_Med_Info
' snapshot of the loaded data.
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Runtime.CompilerServices
Imports Common.SQL
Imports Common.Non_SQL

Partial Module DrugInfo_Module
    Public Sub Load_Form()
        ' The ignore list is module-level and survives repeated loads, so the Count = 0 guard
        ' fills it on the first call only and never adds duplicate names.
        If DrugInfo_Ignore_List.Count = 0 Then
            DrugInfo_Ignore_List.Add("LOOKUP_NDC")
            DrugInfo_Ignore_List.Add("NAME_LOOKUP")
            DrugInfo_Ignore_List.Add("CHOOSE_BUTTON")
            DrugInfo_Ignore_List.Add("PREVIOUS_TIME")
            DrugInfo_Ignore_List.Add("NEXT_TIME")
            DrugInfo_Ignore_List.Add("CANCEL_BUTTON")
            DrugInfo_Ignore_List.Add("MED_COMBO")
            DrugInfo_Ignore_List.Add("MED_EDIT")
            DrugInfo_Ignore_List.Add("INSTRUC_SIG")
            DrugInfo_Ignore_List.Add("DATAGRID1")
            DrugInfo_Ignore_List.Add("CUSTOM_INFO")
            DrugInfo_Ignore_List.Add("MODIFY_GROUPING")

        End If
        DrugInfo.instruc_SIG.Text = ""
        DrugInfo.Lookup_NDC.Enabled = False
        DrugInfo.NAme_Lookup.Enabled = False
        DrugInfo.Choose_Button.Visible = False
        DrugInfo.Med_Combo.Visible = False
        ' Groupings is cleared before AddRange, so reloading the form replaces the entries for
        ' IDNO instead of appending to them.
        Groupings.Clear()
        Groupings.AddRange(Common.Get_Groupings(IDNO))
        ' Facility_Info starts from the reset value and is replaced by the first configured
        ' facility whose trimmed, upper-cased ID equals the patient's facility ID; if nothing
        ' matches, the reset value stays.
        Facility_Info = Cmn_NonSQL.Reset_Facility
        For i As Integer = 0 To Full_Config.Common.Facilities.Count - 1
            If Full_Config.Common.Facilities(i).Facility_ID.Trim.ToUpper = PatientInfo.Fac_ID.Text.Trim.ToUpper Then
                Facility_Info = Full_Config.Common.Facilities(i)
                Exit For
            End If
        Next
        ' Both combo lists are cleared and rebuilt from Config on every load, so they never hold
        ' stale or duplicate entries; prescribers appear as "Last, First".
        DrugInfo.Drug_Form_List.Items.Clear()
        For i As Integer = 0 To Config.Common.Drug_Forms.Count - 1
            DrugInfo.Drug_Form_List.Items.Add(Config.Common.Drug_Forms(i).Form)
        Next
        DrugInfo.Prescriber.Items.Clear()
        For i As Integer = 0 To Config.Common.Prescribers.Count - 1
            DrugInfo.Prescriber.Items.Add(Config.Common.Prescribers(i).Prescriber_LastName + ", " + Config.Common.Prescribers(i).Prescriber_FirstName)
        Next
        ' Cleared here for both paths; the Edit path clears it again once all its fields and lists
        ' have been filled.
        NDC_Data_Changes = False
        ' Each calendar and the hold-date picker rejects dates before today, and the calendars
        ' open on the current month and year.
        DrugInfo.MonthCalendar_AM.MinDate = Today
        DrugInfo.MonthCalendar_AM.ActiveMonth.Month = Today.Month
        DrugInfo.MonthCalendar_AM.ActiveMonth.Year = Today.Year
        DrugInfo.MonthCalendar_PM.MinDate = Today
        DrugInfo.MonthCalendar_PM.ActiveMonth.Month = Today.Month
        DrugInfo.MonthCalendar_PM.ActiveMonth.Year = Today.Year
        DrugInfo.MonthCalendar_SP.MinDate = Today
        DrugInfo.MonthCalendar_SP.ActiveMonth.Month = Today.Month
        DrugInfo.MonthCalendar_SP.ActiveMonth.Year = Today.Year
        DrugInfo.MonthCalendar_HS.MinDate = Today
        DrugInfo.MonthCalendar_HS.ActiveMonth.Month = Today.Month
        DrugInfo.MonthCalendar_HS.ActiveMonth.Year = Today.Year
        DrugInfo.On_Hold_Date.MinDate = Today
        ' Every per-intake list is emptied before either branch, so each branch rebuilds them from
        ' nothing and their counts depend only on what that branch adds.
        AM_Intake_List.Clear()
        PM_Intake_List.Clear()
        SP_Intake_List.Clear()
        HS_Intake_List.Clear()
        DrugInfo.AM_ListBox.ClearSelected()
        DrugInfo.Noon_ListBox.ClearSelected()
        DrugInfo.Ev_ListBox.ClearSelected()
        DrugInfo.Bed_ListBox.ClearSelected()
        DrugInfo.AM_ListBox.BackColor = Color.White
        DrugInfo.Noon_ListBox.BackColor = Color.White
        DrugInfo.Ev_ListBox.BackColor = Color.White
        DrugInfo.Bed_ListBox.BackColor = Color.White
        Instruction_List.Clear()
        Lng_Instruction_List.Clear()
        SPC_Process_List.Clear()
        ' Only "New" and "Edit" have their own branch; any other value skips both and runs only
        ' the language-tab setup and the snapshot at the end.
        If Med_Action = "New" Then
            DrugInfo.NDC_COde.Text = ""
            Original_Med_Intake_Time = ""
            ' The original special-processing value is stored as the abbreviation that
            ' Return_SPC_Process_Abbrev gives for the standard display text.
            Original_SPC_Process = Return_SPC_Process_Abbrev("Standard Processing")
            Original_Instr = ""
            Original_Lng_Instr = ""
            DrugInfo.Med_Photo.Image = Nothing
            DrugInfo.Med_Photo.Tag = ""
            DrugInfo.Drug_Desc.Text = ""
            DrugInfo.Drug_Mfg.Text = ""
            DrugInfo.Brand_Name.Text = ""
            DrugInfo.Generic_Name.Text = ""
            DrugInfo.Drug_Name.Text = ""
            DrugInfo.Prescriber.Text = ""
            ' A new record carries a prescriber ID of "-1" rather than an empty string.
            DrugInfo.Presc_ID.Text = "-1"
            DrugInfo.Instructions.Text = ""
            DrugInfo.FL_Instr.Text = ""
            DrugInfo.Caution.Text = ""
            DrugInfo.Rx_Batch.Text = ""
            DrugInfo.Drug_Imprint.Text = ""
            DrugInfo.Rx_Expiry.Text = ""
            DrugInfo.Refills.Value = 0
            DrugInfo.PRN_Days.Value = 28
            DrugInfo.PRN_Qty.Value = 1
            DrugInfo.Rx_No.Text = ""
            DrugInfo.Orig_Rx_Date.Value = #1/1/2013#
            DrugInfo.Start_Date.Value = Today
            DrugInfo.End_Date.Value = #12/31/2099#
            DrugInfo.Side_effects.Text = ""
            DrugInfo.Treatment.Checked = False
            DrugInfo.On_Hold_CB.Checked = False
            DrugInfo.On_Hold_Date.Value = Now
            DrugInfo.Morning_Txt.Text = ""
            DrugInfo.Noon_Txt.Text = ""
            DrugInfo.Evening_Txt.Text = ""
            DrugInfo.BedTime_Txt.Text = ""
            DrugInfo.Drug_Main_Ind.Text = ""
            DrugInfo.Notes_Lbl.Text = ""
            DrugInfo.ToolTip2.SetToolTip(DrugInfo.Note_Btn, "")
            DrugInfo.PROFILE_ONLY.Checked = False
            DrugInfo.Manual_Input.Checked = False
            ' Establish_Intake_Times runs here while the intake lists are still empty, because
            ' they are seeded only further down in this branch.
            Cur_Intake_No = 0
            Establish_Intake_Times()
            DrugInfo.Delete_Current.Visible = False
            DrugInfo.Previous_Time.Visible = False
            DrugInfo.Next_Time.Visible = False
            DrugInfo.New_Time.Visible = False
            DrugInfo.DataGrid1.Visible = False
            DrugInfo.PRN_Days.Visible = False
            DrugInfo.PRN_Qty_Icon.Visible = False
            DrugInfo.PRN_Qty_Lbl.Visible = False
            DrugInfo.PRN_Qty.Visible = False
            DrugInfo.PRN_Check.Checked = False
            DrugInfo.Label17.Visible = False
            DrugInfo.Special_Instr_Check.Checked = False
            ' Selecting index 4 needs at least five drug forms in Config.Common.Drug_Forms; with
            ' fewer, setting SelectedIndex throws.
            DrugInfo.Drug_Form_List.SelectedIndex = 4
            ' The loop clears items 0 through 14, so each of the four checked list boxes must hold
            ' at least 15 items or SetItemChecked throws.
            For i As Integer = 0 To 14
                DrugInfo.AM_ListBox.SetItemChecked(i, False)
                DrugInfo.Noon_ListBox.SetItemChecked(i, False)
                DrugInfo.Ev_ListBox.SetItemChecked(i, False)
                DrugInfo.Bed_ListBox.SetItemChecked(i, False)
            Next


            DrugInfo.AM_Qty.Value = 0
            DrugInfo.Noon_Qty.Value = 0
            DrugInfo.Ev_Qty.Value = 0
            DrugInfo.Bed_Qty.Value = 0

            DrugInfo.DT_Am.Visible = False
            DrugInfo.DT_Bed.Visible = False
            DrugInfo.DT_Ev.Visible = False
            DrugInfo.DT_Noon.Visible = False

            DrugInfo.DT_Am.Value = Now
            DrugInfo.DT_Bed.Value = Now
            DrugInfo.DT_Ev.Value = Now
            DrugInfo.DT_Noon.Value = Now

            DrugInfo.Mth_Am.Visible = False
            DrugInfo.Mth_Ev.Visible = False
            DrugInfo.Mth_Noon.Visible = False
            DrugInfo.Mth_Bed.Visible = False

            Selected_Dates_AM.Clear()
            Selected_Dates_HS.Clear()
            Selected_Dates_PM.Clear()
            Selected_Dates_SP.Clear()

            DrugInfo.AM_xxdays.Visible = False
            DrugInfo.PM_xxdays.Visible = False
            DrugInfo.SP_xxdays.Visible = False
            DrugInfo.HS_xxdays.Visible = False
            DrugInfo.MonthCalendar_AM.Visible = False
            DrugInfo.MonthCalendar_PM.Visible = False
            DrugInfo.MonthCalendar_SP.Visible = False
            DrugInfo.MonthCalendar_HS.Visible = False
            DrugInfo.SPC_Process.Text = "Standard Processing"
            ' One slot is seeded in each parallel list ("0" quantities, empty instructions, "STD"
            ' processing), so index 0 exists and Cur_Intake_No = 0 points at it.
            AM_Intake_List.Add("0")
            PM_Intake_List.Add("0")
            SP_Intake_List.Add("0")
            HS_Intake_List.Add("0")
            Instruction_List.Add("")
            Lng_Instruction_List.Add("")
            SPC_Process_List.Add("STD")
            Cur_Intake_No = 0
            Orig_Batch = ""
            Orig_Expiry = ""
            Orig_Drug_Name = ""
            Orig_NDC = ""
            RX_Custom_Fields.TextBox1.Text = ""
            RX_Custom_Fields.TextBox2.Text = ""
            RX_Custom_Fields.TextBox3.Text = ""
            ' Called after batch and expiry are blanked, so their visibility is set from the
            ' cleared state.
            DrugInfo.Set_Batch_Expiry_Vis()
        ElseIf Med_Action = "Edit" Then

            Cur_Intake_No = 0
            ' Every cell read in this branch uses SelectedRows.Item(0), so a row must be selected
            ' in Med_GridView before this runs. Prescriber data is resolved from the row's
            ' PRESC_ID and PRESCRIBER cells against the configured prescribers and view format.
            Dim Presc_Data As Common.Non_SQL.Prescriber_Info_Struc = Cmn_NonSQL.Get_Presc_Data(PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("PRESC_ID").Value, PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("PRESCRIBER").Value.ToString, Config.Common.Prescribers, Config.Common.Presc_View_Format)
            DrugInfo.NDC_COde.Text = PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("NDC").Value
            ' The Orig_ and Original_ fields keep the values as loaded from the grid, separate
            ' from the controls, which the user may then change.
            Orig_NDC = DrugInfo.NDC_COde.Text
            Original_Med_Intake_Time = PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("INTAKE_TIME").Value
            Original_SPC_Process = PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("SPC_PROCESS").Value
            Original_Instr = PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("INSTRUCTIONS").Value
            Original_Lng_Instr = PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("LNG_INSTR").Value
            ' A photo is looked up only when pill photos are enabled and the trimmed NDC is at
            ' least 9 characters long; otherwise the picture box is emptied and its Tag set to "".
            If Config.Common.Use_Pill_Photos And DrugInfo.NDC_COde.Text.Trim.Length >= 9 Then
                Dim ni As Image = Common.Find_Pill_Image(-1, DrugInfo.NDC_COde.Text)
                DrugInfo.Med_Photo.Visible = True
                If ni IsNot Nothing Then
                    ' Clone gives the picture box its own Image instance. The Tag records which
                    ' case applied: "MANUAL" for a found image, "NO_IMAGE" for the placeholder
                    ' resource.
                    DrugInfo.Med_Photo.Image = ni.Clone
                    DrugInfo.Med_Photo.Tag = "MANUAL"
                Else
                    DrugInfo.Med_Photo.Image = My.Resources.no_image
                    DrugInfo.Med_Photo.Tag = "NO_IMAGE"
                End If
            Else
                DrugInfo.Med_Photo.Image = Nothing
                DrugInfo.Med_Photo.Tag = ""
            End If
            DrugInfo.Drug_Name.Text = PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("RXNAME").Value.ToString.Trim
            Orig_Drug_Name = DrugInfo.Drug_Name.Text
            DrugInfo.Drug_Desc.Text = PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("DESCRIPTION").Value.ToString.Trim
            DrugInfo.Drug_Mfg.Text = PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("MANUFACTURER").Value.ToString.Trim
            DrugInfo.Rx_No.Text = PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("RXNO").Value.ToString.Trim
            ' Return_Date gets #1/1/2013# as its fallback, the same default date the New path
            ' uses.
            DrugInfo.Orig_Rx_Date.Value = Cmn_NonSQL.Return_Date(PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("ORIG_RX_DATE").Value, #1/1/2013#)
            ' Both name parts must be non-blank to build a proper-cased "Last, First" (for example
            ' "SMITH"/"JOHN" becomes "Smith, John"); otherwise the prescriber's full name is shown
            ' as given.
            If Presc_Data.Prescriber_LastName.Trim.Length > 0 And Presc_Data.Prescriber_FirstName.Trim.Length > 0 Then
                DrugInfo.Prescriber.Text = StrConv(Presc_Data.Prescriber_LastName.Trim, vbProperCase) & ", " & StrConv(Presc_Data.Prescriber_FirstName.Trim, vbProperCase)
            Else
                DrugInfo.Prescriber.Text = Presc_Data.Prescriber_FullName
            End If
            DrugInfo.Presc_ID.Text = Presc_Data.Presc_ID.ToString
            DrugInfo.Instructions.Text = PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("INSTRUCTIONS").Value.ToString.Trim
            DrugInfo.Caution.Text = PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("CAUTION").Value.ToString.Trim
            DrugInfo.Note_Btn.Tag = PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("RX_NOTE").Value.ToString.Trim
            Establish_Intake_Times()
            DrugInfo.Notes_Lbl.Text = PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("RX_NOTE").Value.ToString.Trim
            DrugInfo.ToolTip2.SetToolTip(DrugInfo.Note_Btn, DrugInfo.Notes_Lbl.Text)
            RX_Custom_Fields.TextBox1.Text = PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("CUSTOM1").Value.ToString.Trim
            RX_Custom_Fields.TextBox2.Text = PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("CUSTOM2").Value.ToString.Trim
            RX_Custom_Fields.TextBox3.Text = PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("CUSTOM3").Value.ToString.Trim
            ' CDec throws on a blank or non-numeric REPEATABILITY cell, so any failure leaves
            ' Refills at 0.
            Try
                DrugInfo.Refills.Value = CDec(PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("REPEATABILITY").Value)
            Catch ex As Exception
                DrugInfo.Refills.Value = 0
            End Try

            DrugInfo.Side_effects.Text = PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("SIDE_EFFECTS").Value.ToString.Trim
            DrugInfo.Brand_Name.Text = PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("BRAND_NAME").Value.ToString.Trim
            ' "NOT SET" in START_DATE maps straight to #1/1/2013# without parsing.
            If PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("START_DATE").Value = "NOT SET" Then
                DrugInfo.Start_Date.Value = #1/1/2013#
            Else
                Dim st_date As Date = Cmn_NonSQL.Return_Date(PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("START_DATE").Value, #1/1/2013#)
                ' A DateTimePicker throws if Value falls outside MinDate..MaxDate, so a parsed
                ' start date outside that range is replaced by MinDate.
                If st_date >= DrugInfo.Start_Date.MinDate And st_date <= DrugInfo.Start_Date.MaxDate Then
                    DrugInfo.Start_Date.Value = st_date
                Else
                    DrugInfo.Start_Date.Value = DrugInfo.Start_Date.MinDate
                End If
            End If
            ' A start date that comes out as #12/31/2099#, the value used as the open end date, is
            ' replaced with #12/31/1999#.
            If DrugInfo.Start_Date.Value = #12/31/2099# Then
                DrugInfo.Start_Date.Value = #12/31/1999#
            End If
            ' "NOT SET" means an open end date, shown as #12/31/2099#. A parsed date outside the
            ' picker's range is replaced by MaxDate, the opposite end from the start-date rule.
            If PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("END_DATE").Value = "NOT SET" Then
                DrugInfo.End_Date.Value = #12/31/2099#
            Else
                Dim en_date As Date = Cmn_NonSQL.Return_Date(PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("END_DATE").Value, #1/1/2100#)
                If en_date >= DrugInfo.End_Date.MinDate And en_date <= DrugInfo.End_Date.MaxDate Then
                    DrugInfo.End_Date.Value = en_date
                Else
                    DrugInfo.End_Date.Value = DrugInfo.End_Date.MaxDate
                End If
            End If
            DrugInfo.Drug_Imprint.Text = PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("IMPRINT").Value.ToString
            DrugInfo.Generic_Name.Text = PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("GENERIC_NAME").Value.ToString.Trim
            DrugInfo.Drug_Main_Ind.Text = PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("MAIN_INDICATION").Value.ToString.Trim
            ' Each of these three check boxes is ticked only when its cell is exactly "Y"; any
            ' other text, including "y", leaves it unticked.
            DrugInfo.PROFILE_ONLY.Checked = PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("PROFILE_ONLY").Value.ToString = "Y"
            DrugInfo.Treatment.Checked = PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("TREATMENT").Value.ToString = "Y"
            DrugInfo.Manual_Input.Checked = PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("MANUAL_INPUT").Value.ToString = "Y"
            ' When HOLD_DATE is empty, the picker keeps whatever value it already had. A value
            ' that Return_Date cannot turn into a valid picker date falls back to Now.
            If PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("HOLD_DATE").Value.ToString.Length > 0 Then
                Try
                    DrugInfo.On_Hold_Date.Value = Cmn_NonSQL.Return_Date(PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("HOLD_DATE").Value)
                Catch ex As Exception
                    DrugInfo.On_Hold_Date.Value = Now
                End Try
            End If
            ' ON_HOLD is upper-cased before the comparison, so "true", "True" and "TRUE" all tick
            ' the box.
            If PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("ON_HOLD").Value.ToString.ToUpper = "TRUE" Then
                DrugInfo.On_Hold_CB.Checked = True
            Else
                DrugInfo.On_Hold_CB.Checked = False
            End If
            ' The default PRN day count is 28, or 32 when Config.Std.Label_32_Days is set.
            Dim default_days As Integer = 28
            If Config.Std.Label_32_Days Then default_days = 32
            ' A blank PRN_QTY cell, or a value of 0, gives the default day count; any other value
            ' goes straight into PRN_Days. For example, "14" gives 14 days.
            If PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("PRN_QTY").Value.ToString.Trim.Length > 0 Then
                If PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("PRN_QTY").Value = 0 Then
                    DrugInfo.PRN_Days.Value = default_days
                Else
                    DrugInfo.PRN_Days.Value = CDec(PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("PRN_QTY").Value.ToString)
                End If
            Else
                DrugInfo.PRN_Days.Value = default_days
                DrugInfo.PRN_Qty.Value = 1
            End If

            ' Batch and expiry are copied only when the lookup is valid and returns exactly the
            ' NDC that was asked for; otherwise both the fields and their Orig_ copies are
            ' blanked.
            NDC_Data = Get_NDC(DrugInfo.NDC_COde.Text)
            If NDC_Data.Valid_Search And NDC_Data.Retrieved_NDC = DrugInfo.NDC_COde.Text Then
                DrugInfo.Rx_Batch.Text = NDC_Data.Batch
                DrugInfo.Rx_Expiry.Text = NDC_Data.Expiry
                Orig_Batch = DrugInfo.Rx_Batch.Text
                Orig_Expiry = DrugInfo.Rx_Expiry.Text
            Else
                Orig_Batch = ""
                Orig_Expiry = ""
                DrugInfo.Rx_Batch.Text = ""
                DrugInfo.Rx_Expiry.Text = ""
            End If
            DrugInfo.Set_Batch_Expiry_Vis()
            ' Blank descriptive fields from the grid row are filled from the NDC lookup; non-empty
            ' grid values take priority.
            If DrugInfo.Drug_Mfg.Text.Length = 0 Then DrugInfo.Drug_Mfg.Text = NDC_Data.Mfg
            If DrugInfo.Brand_Name.Text.Length = 0 Then DrugInfo.Brand_Name.Text = NDC_Data.Brand
            If DrugInfo.Generic_Name.Text.Length = 0 Then DrugInfo.Generic_Name.Text = NDC_Data.Generic
            If DrugInfo.Side_effects.Text.Length = 0 Then DrugInfo.Side_effects.Text = NDC_Data.Side_Effects
            If DrugInfo.Drug_Imprint.Text.Length = 0 Then DrugInfo.Drug_Imprint.Text = NDC_Data.Imprint
            For i As Integer = 0 To 14
                DrugInfo.AM_ListBox.SetItemChecked(i, False)
                DrugInfo.Noon_ListBox.SetItemChecked(i, False)
                DrugInfo.Ev_ListBox.SetItemChecked(i, False)
                DrugInfo.Bed_ListBox.SetItemChecked(i, False)
            Next

            DrugInfo.DT_Am.Visible = False
            DrugInfo.DT_Bed.Visible = False
            DrugInfo.DT_Ev.Visible = False
            DrugInfo.DT_Noon.Visible = False

            DrugInfo.Mth_Am.Visible = False
            DrugInfo.Mth_Noon.Visible = False
            DrugInfo.Mth_Ev.Visible = False
            DrugInfo.Mth_Bed.Visible = False

            DrugInfo.AM_Qty.Value = 0
            DrugInfo.Noon_Qty.Value = 0
            DrugInfo.Ev_Qty.Value = 0
            DrugInfo.Bed_Qty.Value = 0
            ' "???" stays as the drug-form text unless a stored DRUG_FORM matches a list item
            ' below.
            DrugInfo.Drug_Form_List.Text = "???"
            Dim form As String = ""
            ' When DRUG_FORM is blank, the form is inferred from RXNAME first and then from
            ' INSTRUCTIONS, and the first match wins. "TAB " and "CAP " match only when a space
            ' follows them; for example, "ACME TAB 5MG" gives "TAB".
            If PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("DRUG_FORM").Value.ToString.Trim.Length = 0 Then
                If PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("RXNAME").Value.ToString.ToUpper.Contains("TABLET") Then
                    form = "TAB"
                ElseIf PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("RXNAME").Value.ToString.ToUpper.Contains("TAB ") Then
                    form = "TAB"
                ElseIf PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("RXNAME").Value.ToString.ToUpper.Contains("TABS ") Then
                    form = "TAB"
                ElseIf PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("RXNAME").Value.ToString.ToUpper.Contains("CAPSULE") Then
                    form = "CAP"
                ElseIf PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("RXNAME").Value.ToString.ToUpper.Contains("CAP ") Then
                    form = "CAP"
                ElseIf PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("RXNAME").Value.ToString.ToUpper.Contains("CAPS ") Then
                    form = "CAP"
                ElseIf PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("INSTRUCTIONS").Value.ToString.ToUpper.Contains("TABLET") Then
                    form = "TAB"
                ElseIf PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("INSTRUCTIONS").Value.ToString.ToUpper.Contains("TAB ") Then
                    form = "TAB"
                ElseIf PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("INSTRUCTIONS").Value.ToString.ToUpper.Contains("TABS ") Then
                    form = "TAB"
                ElseIf PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("INSTRUCTIONS").Value.ToString.ToUpper.Contains("CAPSULE") Then
                    form = "CAP"
                ElseIf PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("INSTRUCTIONS").Value.ToString.ToUpper.Contains("CAP ") Then
                    form = "CAP"
                ElseIf PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("INSTRUCTIONS").Value.ToString.ToUpper.Contains("CAPS ") Then
                    form = "CAP"
                End If
            Else
                ' The stored form is compared with each list item case-insensitively. The loop has
                ' no Exit For, so if several items match, the last one stays selected.
                form = PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("DRUG_FORM").Value.ToString.ToUpper
                For i As Integer = 0 To DrugInfo.Drug_Form_List.Items.Count - 1
                    If form = DrugInfo.Drug_Form_List.Items(i).ToString.ToUpper Then
                        DrugInfo.Drug_Form_List.SelectedIndex = i
                    End If
                Next
            End If

            DrugInfo.PRN_Check.Checked = False
            DrugInfo.Special_Instr_Check.Checked = False
            DrugInfo.PRN_Days.Visible = False
            DrugInfo.PRN_Qty.Visible = False
            DrugInfo.Label17.Visible = False
            DrugInfo.PRN_Qty.Value = 1
            DrugInfo.PRN_Qty_Icon.Visible = False
            DrugInfo.PRN_Qty_Lbl.Visible = False

            DrugInfo.AM_xxdays.Visible = False
            DrugInfo.PM_xxdays.Visible = False
            DrugInfo.SP_xxdays.Visible = False
            DrugInfo.HS_xxdays.Visible = False
            DrugInfo.MonthCalendar_AM.Visible = False
            DrugInfo.MonthCalendar_PM.Visible = False
            DrugInfo.MonthCalendar_SP.Visible = False
            DrugInfo.MonthCalendar_HS.Visible = False

            ' INTAKE_TIME holds up to four ";"-separated segments in the order AM, PM, SP, HS,
            ' each split on "##" into one entry per intake slot. Commas are first turned into
            ' periods, so "0,5" is read as "0.5".
            Dim finfo() As String = Split(PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("INTAKE_TIME").Value.ToString.Replace(",", "."), ";")
            ' Split on an empty string still returns one empty element, so AM_Intake_List always
            ' gets at least one entry, and its count sets the number of slots.
            Dim finfo2() As String = Split(finfo(0), "##")
            For i As Integer = 0 To finfo2.Length - 1
                AM_Intake_List.Add(finfo2(i))
            Next
            Cur_Intake_No = 0
            If finfo.Length > 1 Then
                finfo2 = Split(finfo(1), "##")
                For i As Integer = 0 To finfo2.Length - 1
                    PM_Intake_List.Add(finfo2(i))
                Next
            End If
            ' Missing PM, SP and HS entries are padded with "0" up to the AM count. For example,
            ' "1##2;1" gives AM {1,2}, PM {1,0}, SP {0,0} and HS {0,0}.
            For i As Integer = PM_Intake_List.Count + 1 To AM_Intake_List.Count
                PM_Intake_List.Add("0")
            Next
            If finfo.Length > 2 Then
                finfo2 = Split(finfo(2), "##")
                For i As Integer = 0 To finfo2.Length - 1
                    SP_Intake_List.Add(finfo2(i))
                Next
            End If
            For i As Integer = SP_Intake_List.Count + 1 To AM_Intake_List.Count
                SP_Intake_List.Add("0")
            Next
            If finfo.Length > 3 Then
                finfo2 = Split(finfo(3), "##")
                For i As Integer = 0 To finfo2.Length - 1
                    HS_Intake_List.Add(finfo2(i))
                Next
            End If
            For i As Integer = HS_Intake_List.Count + 1 To AM_Intake_List.Count
                HS_Intake_List.Add("0")
            Next
            ' The instructions text loaded from the grid is split on "##" into one instruction per
            ' slot and padded with "" to the slot count; the textbox then shows only slot 0.
            finfo2 = Split(DrugInfo.Instructions.Text, "##")
            For i As Integer = 0 To finfo2.Length - 1
                Instruction_List.Add(finfo2(i))
            Next
            For i As Integer = Instruction_List.Count + 1 To AM_Intake_List.Count
                Instruction_List.Add("")
            Next
            DrugInfo.Instructions.Text = Instruction_List.Item(0)
            ' The long instructions are split and padded the same way, and FL_Instr shows slot 0.
            finfo2 = Split(PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("LNG_INSTR").Value.ToString, "##")
            For i As Integer = 0 To finfo2.Length - 1
                Lng_Instruction_List.Add(finfo2(i))
            Next
            For i As Integer = Lng_Instruction_List.Count + 1 To AM_Intake_List.Count
                Lng_Instruction_List.Add("")
            Next

            DrugInfo.FL_Instr.Text = Lng_Instruction_List.Item(0)

            ' SPC_PROCESS is split on "|", one entry per slot. A blank entry becomes the
            ' separate-page abbreviation when that slot's AM intake contains "PRN", and otherwise
            ' the NDC lookup's default processing.
            finfo2 = Split(PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("SPC_PROCESS").Value.ToString, "|")
            For i As Integer = 0 To finfo2.Length - 1
                If finfo2(i).Trim.Length > 0 Then
                    SPC_Process_List.Add(finfo2(i))
                Else
                    If AM_Intake_List(i).Contains("PRN") Then
                        SPC_Process_List.Add(Return_SPC_Process_Abbrev("Always Print alone on a Separate Page"))
                    Else
                        SPC_Process_List.Add(NDC_Data.SPC_Process)
                    End If
                End If
            Next
            ' Slots with no SPC_PROCESS entry get the same PRN-or-default rule, so the list ends
            ' with as many entries as AM_Intake_List.
            For i As Integer = SPC_Process_List.Count To AM_Intake_List.Count - 1
                If AM_Intake_List(i).Contains("PRN") Then
                    SPC_Process_List.Add(Return_SPC_Process_Abbrev("Always Print alone on a Separate Page"))
                Else
                    SPC_Process_List.Add(NDC_Data.SPC_Process)
                End If
            Next
            ' Slot 0's abbreviation is turned back into display text for the combo.
            DrugInfo.SPC_Process.Text = Return_SPC_Text(SPC_Process_List.Item(0))
            ' Called again now that the intake lists are filled, unlike the earlier call in this
            ' branch.
            Establish_Intake_Times()

            NDC_Data_Changes = False

            ' An INTAKE_TIME starting with "PRN" opens slot 0 in PRN mode with its AM entry; any
            ' other value shows the normal intake view for slot 0.
            If PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("INTAKE_TIME").Value.ToString.StartsWith("PRN") Then
                Show_PRN(AM_Intake_List(0), 0)
            Else
                Show_Intake_Info(0)
            End If
        End If
        DrugInfo.Translate_Btn.Visible = False
        ' For any language containing "ENGLISH", the second instruction tab is hidden and FL_Instr
        ' is blanked, even when the Edit path just loaded long instructions into it.
        If PatientInfo.Language_Box.Text.ToUpper.Contains("ENGLISH") Then
            HideTabPage(DrugInfo.TabPage2, DrugInfo.Instr_TC)
            DrugInfo.FL_Instr.Text = ""
        Else
            ShowTabPage(DrugInfo.TabPage2, DrugInfo.Instr_TC)
            ' The tab caption is the language name plus " Instructions", for example "French
            ' Instructions". The translate button appears only when AWS_Language accepts the
            ' abbreviation from Get_AWS_Abbrev.
            DrugInfo.TabPage2.Text = PatientInfo.Language_Box.Text + " Instructions"
            If Cmn_NonSQL.AWS_Language(Get_AWS_Abbrev(PatientInfo.Language_Box.Text)) Then
                DrugInfo.Translate_Btn.Visible = True
            End If
        End If
        DrugInfo.Instr_TC.SelectedIndex = 0
        ' The snapshot is taken last, after every control and list has been filled, so it captures
        ' the fully loaded state rather than a partial one.
        Original_Med_Info = Return_Med_Info_From_Current_Data()
    End Sub
End Module
