' Collects every pending configuration edit into two shared lists: Config_Change_List, the change
' entries (component, sub-component, field, old and new value), and Save_Cfg_Cmds, the records
' holding the SQL commands queued for saving. Validate_Change_In_Config walks the edit areas in a
' fixed order, and most areas run only when their *_Changed flag is set. Within an area, values
' read from Form1 controls or from the edited lists go to the Compare_ helpers together with the
' loaded value and a default. Removed items are turned here into DELETE commands, most with a
' matching 'DELETED !' entry. Both lists are cleared on entry, so each call rebuilds them from
' scratch.
Imports System.Windows.Forms
Imports System.Environment

Imports Microsoft.Win32

Imports System.Collections.Generic
Imports System.Linq
Imports System.IO
Imports System.IO.Directory
Imports System.IO.Path

Imports System.Drawing
Imports System.Runtime.Versioning
Imports ZXing
Imports System.Reflection


Partial Module Main_Module

    ''' <summary>
    ''' With Only_Detect_Changes set, the method becomes a quick dirty check. Checkpoints follow the
    ''' common settings, HL7, the local config, the display options, facilities, languages, drug
    ''' forms and field titles. Each checkpoint returns as soon as Save_Cfg_Cmds is non-empty.
    ''' Prescribers, SIG codes and the stale-item cleanup at the end have no checkpoint after them,
    ''' so in detect mode they still run whenever nothing earlier queued a command. When the flag is
    ''' False, every flagged area is checked in turn.
    ''' </summary>
    Public Sub Validate_Change_In_Config(ByVal Only_Detect_Changes As Boolean)
        Dim Disable_Pharmacist As New List(Of String)
        Dim Pharmacy_Logo_Text As String
        ' One scratch record is reused for every DELETE this method queues. A field that is not
        ' reassigned before an Add keeps its earlier value. Upd_Stmt and Insert_Stmt are only ever
        ' set to empty here, so every command queued directly by this method carries only a
        ' Del_Stmt.
        Dim Individual_Config_Settings As Common.Non_SQL.Save_Config_Struc
        Dim Pharm_cnt, Pharm_cnt2, Pharmacist_Cnt, Pharmacist_Cnt2 As Integer
        Dim Pharmacist_Found As Boolean
        Dim Pharmacist_cnt4, Pharmacist_Cnt5, Pharmacist_Cnt6 As Integer

        'sets the default for all config field options

        Individual_Config_Settings = New Common.Non_SQL.Save_Config_Struc
        ' Local_Or_Server is only ever set to "S" until the LCL_CONFIG cleanup at the very end
        ' switches it to "L".
        Individual_Config_Settings.Local_Or_Server = "S"
        Individual_Config_Settings.Upd_Stmt = ""
        Individual_Config_Settings.Insert_Stmt = ""

        ' Both buttons are turned off on entry, and nothing in this method turns them back on.
        Form1.Save_Btn.Enabled = False
        Form1.OK_Button.Enabled = False

        ' Both lists are rebuilt from nothing on each call, so entries from an earlier validation
        ' never linger. Callers must read them after this returns and before the next call.
        Config_Change_List.Clear()
        Save_Cfg_Cmds.Clear()

        If PharmacyInfo_Changed Then

            ' Pharmacy records are paired with Init_Config by position, not by key.
            ' Init_Config.Pharm_Info therefore needs at least as many entries as
            ' Config.Common.Pharm_Info, or the index goes out of range. Every field's fallback
            ' comes from the first default pharmacy, whatever Pharm_cnt is.
            For Pharm_cnt = 0 To Config.Common.Pharm_Info.Count - 1
                ' Compare_Pharm_Info takes, in order, the Config.Common value, the item name, the
                ' Init_Config value, the default and the pharmacy index. The other Compare_
                ' helpers below order their arguments differently, so check each call's pattern
                ' before adding a field.
                Compare_Pharm_Info(Config.Common.Pharm_Info(Pharm_cnt).Pharm_Name, "PHARMNAME", Init_Config.Pharm_Info(Pharm_cnt).Pharm_Name, Default_Config.Common.Pharm_Info(0).Pharm_Name, Pharm_cnt)
                Compare_Pharm_Info(Config.Common.Pharm_Info(Pharm_cnt).Pharm_Adr1, "PHARMADR1", Init_Config.Pharm_Info(Pharm_cnt).Pharm_Adr1, Default_Config.Common.Pharm_Info(0).Pharm_Adr1, Pharm_cnt)
                Compare_Pharm_Info(Config.Common.Pharm_Info(Pharm_cnt).Pharm_Adr2, "PHARMADR2", Init_Config.Pharm_Info(Pharm_cnt).Pharm_Adr2, Default_Config.Common.Pharm_Info(0).Pharm_Adr2, Pharm_cnt)
                Compare_Pharm_Info(Config.Common.Pharm_Info(Pharm_cnt).Pharm_City, "PHARMCITY", Init_Config.Pharm_Info(Pharm_cnt).Pharm_City, Default_Config.Common.Pharm_Info(0).Pharm_City, Pharm_cnt)
                Compare_Pharm_Info(Config.Common.Pharm_Info(Pharm_cnt).Pharm_State, "PHARMSTATE", Init_Config.Pharm_Info(Pharm_cnt).Pharm_State, Default_Config.Common.Pharm_Info(0).Pharm_State, Pharm_cnt)
                Compare_Pharm_Info(Config.Common.Pharm_Info(Pharm_cnt).Pharm_State_Print, "PHARM STATE PRINT", Init_Config.Pharm_Info(Pharm_cnt).Pharm_State_Print, Default_Config.Common.Pharm_Info(0).Pharm_State_Print, Pharm_cnt)
                Compare_Pharm_Info(Config.Common.Pharm_Info(Pharm_cnt).Pharm_Zip, "PHARMZIP", Init_Config.Pharm_Info(Pharm_cnt).Pharm_Zip, Default_Config.Common.Pharm_Info(0).Pharm_Zip, Pharm_cnt)
                Compare_Pharm_Info(Config.Common.Pharm_Info(Pharm_cnt).Pharm_Phone, "PHARMPHONE", Init_Config.Pharm_Info(Pharm_cnt).Pharm_Phone, Default_Config.Common.Pharm_Info(0).Pharm_Phone, Pharm_cnt)
                Compare_Pharm_Info(Config.Common.Pharm_Info(Pharm_cnt).Pharm_Fax, "PHARMFAX", Init_Config.Pharm_Info(Pharm_cnt).Pharm_Fax, Default_Config.Common.Pharm_Info(0).Pharm_Fax, Pharm_cnt)
                Compare_Pharm_Info(Config.Common.Pharm_Info(Pharm_cnt).Pharm_eMail, "PHARM_EMAIL", Init_Config.Pharm_Info(Pharm_cnt).Pharm_eMail, Default_Config.Common.Pharm_Info(0).Pharm_eMail, Pharm_cnt)
                Compare_Pharm_Info(Config.Common.Pharm_Info(Pharm_cnt).Pharm_DEA, "PHARMDEA", Init_Config.Pharm_Info(Pharm_cnt).Pharm_DEA, Default_Config.Common.Pharm_Info(0).Pharm_DEA, Pharm_cnt)
                Compare_Pharm_Info(Config.Common.Pharm_Info(Pharm_cnt).Pharm_NPI, "PHARM NPI", Init_Config.Pharm_Info(Pharm_cnt).Pharm_NPI, Default_Config.Common.Pharm_Info(0).Pharm_NPI, Pharm_cnt)

                ' Only pharmacists that are absent from Init_Config are compared. For each
                ' pharmacist in Config, the inner loop scans the same pharmacy's list in
                ' Init_Config for an equal Pharmacist_No. Example: Config holds numbers 3 and 5
                ' and Init_Config holds only 3. Number 3 sets Pharmacist_Found and is skipped,
                ' while number 5 goes to Compare_Pharmacist.
                For Pharmacist_Cnt = 0 To Config.Common.Pharm_Info(Pharm_cnt).Pharmacist.Count - 1
                    ' The flag is reset for each pharmacist, so a hit for one pharmacist never
                    ' carries over to the next.
                    Pharmacist_Found = False
                    For Pharmacist_Cnt2 = 0 To Init_Config.Pharm_Info(Pharm_cnt).Pharmacist.Count - 1
                        If Init_Config.Pharm_Info(Pharm_cnt).Pharmacist(Pharmacist_Cnt2).Pharmacist_No = Config.Common.Pharm_Info(Pharm_cnt).Pharmacist(Pharmacist_Cnt).Pharmacist_No Then Pharmacist_Found = True
                    Next Pharmacist_Cnt2
                    If Not Pharmacist_Found Then
                        Compare_Pharmacist(Config.Common.Pharm_Info(Pharm_cnt).Pharmacist(Pharmacist_Cnt).Pharmacist, Pharm_cnt, Config.Common.Pharm_Info(Pharm_cnt).Pharmacist(Pharmacist_Cnt).Pharmacist_No)
                    End If
                Next Pharmacist_Cnt
            Next Pharm_cnt

            ' -------------------- Stores Check ----------------------------
            For Pharmacist_cnt5 = 0 To Deleted_Stores.Count - 1
                ' Each entry of Deleted_Stores yields one DELETE on STORES keyed by Store_No, plus
                ' one change entry. ITEM is blanked first because the same record also serves the
                ' pharmacist deletions, which set it to "PHARMACIST".
                Individual_Config_Settings.ITEM = ""
                Individual_Config_Settings.Local_Or_Server = "S"
                Individual_Config_Settings.Upd_Stmt = ""
                Individual_Config_Settings.Insert_Stmt = ""
                ' Store_No is a number, so it is appended without quotes. Example: store 3 gives
                ' "DELETE FROM STORES WHERE STORE_NO = 3".
                Individual_Config_Settings.Del_Stmt = "DELETE FROM STORES WHERE STORE_NO = " & Deleted_Stores(Pharmacist_cnt5).Store_No.ToString
                Save_Cfg_Cmds.Add(Individual_Config_Settings)
                Dim temp_config_change As New Common.Non_SQL.Config_Change_Struct
                ' Every deletion entry in this method leaves Old_Value empty or holding the name,
                ' and puts the marker "DELETED !" in New_Value. For stores, the store's Item_Name
                ' goes into Sub_Component.
                temp_config_change.Component = "STORE"
                temp_config_change.Field = ""
                temp_config_change.Old_Value = ""
                temp_config_change.New_Value = "DELETED !"
                temp_config_change.Sub_Component = Deleted_Stores(Pharmacist_cnt5).Item_Name
                Config_Change_List.Add(temp_config_change)
            Next Pharmacist_cnt5
            For Pharmacist_Cnt6 = 0 To Deleted_Pharmacist.Count - 1
                ' A removed pharmacist is a STORES row whose ITEM is 'PHARMACIST'. VALUEINT holds
                ' its Item_No, and STORE_NO limits the delete to one pharmacy, so the same number
                ' under another store survives. Example: Item_No 4 with Store_No 2 gives "...
                ' VALUEINT = 4 AND STORE_NO = 2".
                Individual_Config_Settings.ITEM = "PHARMACIST"
                Individual_Config_Settings.Local_Or_Server = "S"
                Individual_Config_Settings.Upd_Stmt = ""
                Individual_Config_Settings.Insert_Stmt = ""
                Individual_Config_Settings.Del_Stmt = "DELETE FROM STORES WHERE ITEM = 'PHARMACIST' AND VALUEINT = " & Deleted_Pharmacist(Pharmacist_Cnt6).Item_No.ToString & " AND STORE_NO = " & Deleted_Pharmacist(Pharmacist_Cnt6).Store_No.ToString
                Save_Cfg_Cmds.Add(Individual_Config_Settings)
                Dim temp_config_change As New Common.Non_SQL.Config_Change_Struct
                temp_config_change.Component = "PHARMACIST"
                temp_config_change.Field = ""
                ' Unlike the store entries, the removed pharmacist's name goes into Old_Value, and
                ' Sub_Component is left empty.
                temp_config_change.Old_Value = Deleted_Pharmacist(Pharmacist_Cnt6).Item_Name
                temp_config_change.New_Value = "DELETED !"
                temp_config_change.Sub_Component = ""
                Config_Change_List.Add(temp_config_change)
            Next Pharmacist_Cnt6
        End If

        If Others_Changed Then
            ' Compare_Cmn_Config and Compare_Config take the loaded value, the item name, the
            ' value now on the form, the default, a numeric key and a label. Every single-valued
            ' setting passes -99 and an empty label, while list items pass their own key and
            ' label. Retention is sent as text, so a Reprint_Retention of 30 becomes "30".
            Compare_Cmn_Config(Config.Common.Retention_Period, "RETENTION PERIOD", Form1.Reprint_Retention.Value.ToString, Default_Config.Common.Retention_Period, -99, "")
            ' Archive period is stored as the combo's zero-based SelectedIndex. Reordering that
            ' combo's items would change the meaning of values already saved.
            Compare_Cmn_Config(Config.Common.Archive_Period, "ARCHIVE PERIOD", Form1.Archive_Period.SelectedIndex.ToString, Default_Config.Common.Archive_Period, -99, "")
            ' Error view mode lives in Config.Std, so it goes through Compare_Config, while its
            ' neighbours go through Compare_Cmn_Config.
            Compare_Config(Config.Std.Error_View_Mode, "ERROR VIEW MODE", Form1.Error_View_Mode.SelectedIndex.ToString, Default_Config.Std.Error_View_Mode, -99, "")
            ' Checked.ToString gives "True" or "False". That is the text form every checkbox
            ' setting in this method is compared in, unless it is mapped to a keyword first.
            Compare_Cmn_Config(Config.Common.Man_Int_Main_Synchro, "MAN INT SYNCHRO", Form1.Man_Int_Synchro.Checked.ToString, Default_Config.Common.Man_Int_Main_Synchro, -99, "")
        End If

        ' These four common settings have no change flag guarding them. They are compared on every
        ' call, so any difference in them is always caught.
        Compare_Cmn_Config(Config.Common.Always_Import, "ALWAYS IMPORT", Form1.Always_Import.Checked.ToString, Default_Config.Common.Always_Import, -99, "")
        Compare_Cmn_Config(Config.Common.Abbrev_Always, "ALWAYS ABBREV", Form1.Abbrev_Always.Checked.ToString, Default_Config.Common.Abbrev_Always, -99, "")
        Compare_Cmn_Config(Config.Common.Use_Pill_Photos, "USE PILL PHOTOS", Form1.Use_Pill_Photos.Checked.ToString, Default_Config.Common.Use_Pill_Photos, -99, "")
        Compare_Cmn_Config(Config.Common.Photos_WebCam, "PILL_PHOTOS_WEBCAM", Form1.Photos_WebCam.Checked.ToString, Default_Config.Common.Photos_WebCam, -99, "")

        ' if we find a change in non sql config for local server settings, don't bother validating local config yet
        If only_detect_changes And Save_Cfg_Cmds.Count > 0 Then Exit Sub

        ' HL7 settings are read from Full_Cfg rather than Config. Because of the checkpoint just
        ' above, detect mode reaches this block only when nothing earlier queued a command.
        If HL7_Changed Then

            ' The loader turns a stored "True" into "ALL", so a ticked box is compared, and saved,
            ' as "ALL".
            Compare_Cmn_Config(Full_Cfg.HL7.ALL_MEDS, "HL7_ALL_MEDS", If(Form1.HL7_All_Meds.Checked, "ALL", "False"), Default_Config.HL7.ALL_MEDS.ToString, -99, "")
            ' Both directory settings are compared as the text box contents exactly as typed.
            Compare_Cmn_Config(Full_Cfg.HL7.HL7_Files_Dir, "HL7_FILES", Form1.HL7_NewFiles.Text, Default_Config.HL7.HL7_Files_Dir, -99, "")
            Compare_Cmn_Config(Full_Cfg.HL7.HL7_Processed_Files, "HL7_PROCESSED_FILES", Form1.HL7_Processed.Text, Default_Config.HL7.HL7_Processed_Files, -99, "")
            ' Drug name and log level are passed as the raw SelectedIndex. Expired retention and
            ' log size are passed as the raw numeric Value. None of them is converted with
            ' ToString first, unlike the neighbouring settings.
            Compare_Cmn_Config(Full_Cfg.HL7.Drug_Name, "HL7_DRUG_NAME", Form1.HL7_Drug_Name.SelectedIndex, Default_Config.HL7.Drug_Name, -99, "")
            Compare_Cmn_Config(Full_Cfg.HL7.Expired_Retention, "HL7_EXPIRED_RETENTION", Form1.HL7_Expired.Value, Default_Config.HL7.Expired_Retention, -99, "")
            ' Fill_List's default is turned into text so it has the same "True"/"False" form as
            ' the checkbox.
            Compare_Cmn_Config(Full_Cfg.HL7.Fill_List, "HL7_FILL_LIST", Form1.HL7_Fill_List.Checked.ToString, Default_Config.HL7.Fill_List.ToString, -99, "")
            Compare_Cmn_Config(Full_Cfg.HL7.Log_Level, "HL7_LOG_LEVEL", Form1.HL7_Log_Level.SelectedIndex, Default_Config.HL7.Log_Level, -99, "")
            Compare_Cmn_Config(Full_Cfg.HL7.Log_Size, "HL7_LOG_SIZE", Form1.HL7_Log_Size.Value, Default_Config.HL7.Log_Size, -99, "")
            ' Use_DB_Desc is compared as a Boolean string that is "True" only when the second
            ' combo entry (index 1) is selected. Any other index, including -1 for no selection,
            ' compares as "False".
            Compare_Cmn_Config(Full_Cfg.HL7.Use_DB_Desc, "HL7_USE_DB_DESC", (Form1.HL7_Desc.SelectedIndex = 1).ToString, Default_Config.HL7.Use_DB_Desc, -99, "")
            Compare_Cmn_Config(Full_Cfg.HL7.Frequency_Code_Skip, "HL7_FREQUENCY_CODE_SKIP", Form1.HL7_Freq_Code.Text, Default_Config.HL7.Frequency_Code_Skip, -99, "")
            ' Refill_Hold passes the Checked Boolean itself, not its text form.
            Compare_Cmn_Config(Full_Cfg.HL7.Refill_Hold, "HL7_REFILL_HOLD", Form1.HL7_Refill_Hold.Checked, Default_Config.HL7.Refill_Hold, -99, "")
            Dim Fac_Cnt As Integer
            Dim Fac_Line As String
            Dim final_Fac_Line As String
            Dim Config_Cnt As Integer
            ' Each facility grid row is flattened to "Id|Server|Port|AllMeds" from cells 0–3. The
            ' stored facility with the same Facility_Id is flattened the same way, so both compare
            ' as one value. Every one of cells 0–3 must hold a value, because .ToString is called
            ' on each. Example: a row F1, srv, 5000, True gives "F1|srv|5000|True". A stored F1 on
            ' port 5001 gives "F1|srv|5001|True", so the two differ.
            For Fac_Cnt = 0 To Form1.HL7_Fac_DG.RowCount - 1
                Fac_Line = Form1.HL7_Fac_DG.Rows(Fac_Cnt).Cells(0).Value.ToString & "|" & Form1.HL7_Fac_DG.Rows(Fac_Cnt).Cells(1).Value.ToString & "|" & Form1.HL7_Fac_DG.Rows(Fac_Cnt).Cells(2).Value.ToString & "|" & Form1.HL7_Fac_DG.Rows(Fac_Cnt).Cells(3).Value.ToString
                final_Fac_Line = ""
                For Config_Cnt = 0 To Full_Cfg.HL7.Facilities.Count - 1
                    ' The loop has no Exit For. If two stored facilities share an Id, the later
                    ' one wins; if none match, final_Fac_Line stays empty, and a newly added row
                    ' is compared against that.
                    If Full_Cfg.HL7.Facilities(Config_Cnt).Facility_Id = Form1.HL7_Fac_DG.Rows(Fac_Cnt).Cells(0).Value.ToString Then final_Fac_Line = Full_Cfg.HL7.Facilities(Config_Cnt).Facility_Id & "|" & Full_Cfg.HL7.Facilities(Config_Cnt).Server & "|" & Full_Cfg.HL7.Facilities(Config_Cnt).Port & "|" & Full_Cfg.HL7.Facilities(Config_Cnt).All_Meds.ToString
                Next Config_Cnt
                ' The default is empty, and cell 4's raw value is passed as the last argument.
                Compare_HL7_Facility(Fac_Line, "HL7_FACILITY", final_Fac_Line, "", Form1.HL7_Fac_DG.Rows(Fac_Cnt).Cells(4).Value)
            Next Fac_Cnt

            Dim Store_Line As String
            Dim final_Store_Line As String
            ' Pharmacy rows use the same four-part flattening and are matched against
            ' Full_Cfg.HL7.Stores by Facility_Id. They reuse Fac_Cnt and Config_Cnt as counters,
            ' which is harmless because the facility loop has already finished.
            For Fac_Cnt = 0 To Form1.HL7_Pharm_DG.RowCount - 1
                Store_Line = Form1.HL7_Pharm_DG.Rows(Fac_Cnt).Cells(0).Value.ToString & "|" & Form1.HL7_Pharm_DG.Rows(Fac_Cnt).Cells(1).Value.ToString & "|" & Form1.HL7_Pharm_DG.Rows(Fac_Cnt).Cells(2).Value.ToString & "|" & Form1.HL7_Pharm_DG.Rows(Fac_Cnt).Cells(3).Value.ToString
                final_Store_Line = ""
                For Config_Cnt = 0 To Full_Cfg.HL7.Stores.Count - 1
                    If Full_Cfg.HL7.Stores(Config_Cnt).Facility_Id = Form1.HL7_Pharm_DG.Rows(Fac_Cnt).Cells(0).Value.ToString Then final_Store_Line = Full_Cfg.HL7.Stores(Config_Cnt).Facility_Id & "|" & Full_Cfg.HL7.Stores(Config_Cnt).Server & "|" & Full_Cfg.HL7.Stores(Config_Cnt).Port & "|" & Full_Cfg.HL7.Stores(Config_Cnt).All_Meds.ToString
                Next Config_Cnt
                Compare_HL7_Stores(Store_Line, "HL7_STORES", final_Store_Line, "", Form1.HL7_Pharm_DG.Rows(Fac_Cnt).Cells(4).Value)
            Next Fac_Cnt
            ' Removed HL7 stores and facilities are CMN_CONFIG rows, told apart by ITEM
            ' ('HL7_STORES' or 'HL7_FACILITY') and keyed by VALUEINT. The key's text also becomes
            ' the Sub_Component shown in the change list. Example: a deleted store key 7 queues
            ' "... ITEM = 'HL7_STORES' AND VALUEINT = 7".
            For Pharmacist_Cnt6 = 0 To Deleted_HL7_Stores.Count - 1
                Individual_Config_Settings.ITEM = ""
                Individual_Config_Settings.Local_Or_Server = "S"
                Individual_Config_Settings.Upd_Stmt = ""
                Individual_Config_Settings.Insert_Stmt = ""
                Individual_Config_Settings.Del_Stmt = "DELETE FROM CMN_CONFIG WHERE ITEM = 'HL7_STORES' AND VALUEINT = " & Deleted_HL7_Stores(Pharmacist_Cnt6).ToString
                Save_Cfg_Cmds.Add(Individual_Config_Settings)
                Dim temp_config_change As New Common.Non_SQL.Config_Change_Struct
                temp_config_change.Component = "HL7 STORE"
                temp_config_change.Field = ""
                temp_config_change.Old_Value = ""
                temp_config_change.New_Value = "DELETED !"
                temp_config_change.Sub_Component = Deleted_HL7_Stores(Pharmacist_Cnt6).ToString
                Config_Change_List.Add(temp_config_change)
            Next Pharmacist_Cnt6
            For Pharmacist_Cnt6 = 0 To Deleted_HL7_Facilities.Count - 1
                Individual_Config_Settings.ITEM = ""
                Individual_Config_Settings.Local_Or_Server = "S"
                Individual_Config_Settings.Upd_Stmt = ""
                Individual_Config_Settings.Insert_Stmt = ""
                Individual_Config_Settings.Del_Stmt = "DELETE FROM CMN_CONFIG WHERE ITEM = 'HL7_FACILITY' AND VALUEINT = " & Deleted_HL7_Facilities(Pharmacist_Cnt6).ToString
                Save_Cfg_Cmds.Add(Individual_Config_Settings)
                Dim temp_config_change As New Common.Non_SQL.Config_Change_Struct
                temp_config_change.Component = "HL7 FACILITY"
                temp_config_change.Field = ""
                temp_config_change.Old_Value = ""
                temp_config_change.New_Value = "DELETED !"
                temp_config_change.Sub_Component = Deleted_HL7_Facilities(Pharmacist_Cnt6).ToString
                Config_Change_List.Add(temp_config_change)
            Next Pharmacist_Cnt6
            ' This runs whenever HL7_Changed is set, even in detect mode and even when no HL7
            ' value differed. It sits inside the block and does not depend on any comparison
            ' result.
            Common_Module.Common.Update_Config_Chg_Tstmp("H", -1)
        End If

        ' This checkpoint stops detect mode after HL7, before the local settings are validated.
        If only_detect_changes And Save_Cfg_Cmds.Count > 0 Then Exit Sub

        ' Validate_Local_Config runs after the common and HL7 areas and before the display
        ' options. With a checkpoint on each side, detect mode reaches it only with an empty
        ' command list and returns straight after it if it queued anything.
        Validate_Local_Config()

        If only_detect_changes And Save_Cfg_Cmds.Count > 0 Then Exit Sub

        ' Print_Rpt has no change flag, so it is compared on every call that gets this far.
        Compare_Config(Config.Std.Print_Rpt, "PRINTREPORT", Form1.Print_Rpt_Button_Yes.Checked.ToString, Default_Config.Std.Print_Rpt, -99, "")
        ' -------------------------   fileXfer Updates ----------------------

        If FileXfer_Changed Then
            ' Logo header is a Std setting, while the other three are Common settings. The
            ' interface name and logo file are compared as the text box contents as typed.
            Compare_Config(Config.Std.Logo_Header, "LOGO HEADER", Form1.Logo_Header.Checked.ToString, Default_Config.Std.Logo_Header, -99, "")
            Compare_Cmn_Config(Config.Common.Interface_Dups, "PHARMASERV DUPLICATES", Form1.PhServ_Dups.Checked.ToString, Default_Config.Common.Interface_Dups, -99, "")
            Compare_Cmn_Config(Config.Common.Interface_Name, "INTERFACE", Form1.interface_name.Text, Default_Config.Common.Interface_Name, -99, "")
            Compare_Cmn_Config(Config.Common.LogoFileName, "LOGOFILE", Form1.PharmLogoFileName.Text, Default_Config.Common.LogoFileName, -99, "")
        End If

        ' ------------------------- Med Cell Changes ----------------------
        If (Blisters_Changed) Then

            ' Each radio group is folded into one keyword before comparing. The first checked
            ' button in the If order wins, and when none is checked the value falls back to
            ' "NOTHING". Pharmacy_Logo_Text is a scratch string reused for every radio group
            ' below, whatever its name suggests.
            If Form1.Logo_button_Yes.Checked Then
                Pharmacy_Logo_Text = "LOGO"
            ElseIf Form1.Text_Button_Yes.Checked Then
                Pharmacy_Logo_Text = "TEXT"
            Else
                Pharmacy_Logo_Text = "NOTHING"
            End If
            Compare_Config(Config.Std.Cell_LogoType, "LOGO/TEXT", Pharmacy_Logo_Text, Default_Config.Std.Cell_LogoType, -99, "")
            Compare_Config(Config.Std.Total_Pill_Qty, "TOTAL PILL QTY", Form1.Total_Pill_Qty.Checked.ToString, Default_Config.Std.Total_Pill_Qty, -99, "")
            ' Intake-time display maps to "ICON", "TEXT" or "NOTHING", using the same
            ' first-checked-wins order.
            If Form1.Int_Time_Icon.Checked Then
                Pharmacy_Logo_Text = "ICON"
            ElseIf Form1.Int_Time_Text.Checked Then
                Pharmacy_Logo_Text = "TEXT"
            Else
                Pharmacy_Logo_Text = "NOTHING"
            End If
            Compare_Config(Config.Std.Int_Time_Type, "CELL INT TIME", Pharmacy_Logo_Text, Default_Config.Std.Int_Time_Type, -99, "")
            ' The eight cell checkboxes each map straight to "True"/"False" under their own item
            ' names.
            Compare_Config(Config.Std.Med_Batch_Cell, "BATCH CELLS", Form1.Cells_Batch.Checked.ToString, Default_Config.Std.Med_Batch_Cell, -99, "")
            Compare_Config(Config.Std.MEd_Expiry_Cell, "EXPIRY CELLS", Form1.Cells_Expiry.Checked.ToString, Default_Config.Std.MEd_Expiry_Cell, -99, "")
            Compare_Config(Config.Std.MEd_Imprint_Cell, "IMPRINT CELLS", Form1.Cells_Imprint.Checked.ToString, Default_Config.Std.MEd_Imprint_Cell, -99, "")
            Compare_Config(Config.Std.Med_Mfg_Cell, "MFG CELLS", Form1.Cells_Mfg.Checked.ToString, Default_Config.Std.Med_Mfg_Cell, -99, "")
            Compare_Config(Config.Std.Med_Presc_Cell, "PRESC CELLS", Form1.Cells_Presc.Checked.ToString, Default_Config.Std.Med_Presc_Cell, -99, "")
            Compare_Config(Config.Std.RxNo_Cell, "RXNO CELLS", Form1.Cells_RX.Checked.ToString, Default_Config.Std.RxNo_Cell, -99, "")
            Compare_Config(Config.Std.Instructions_Cell, "INSTR CELLS", Form1.Cells_Instr.Checked.ToString, Default_Config.Std.Instructions_Cell, -99, "")
            Compare_Config(Config.Std.Photo_Cell, "PHOTO CELLS", Form1.Cells_Photo.Checked.ToString, Default_Config.Std.Photo_Cell, -99, "")
            Compare_Config(Config.Std.Numbers_Cell, "NUMBERS CELLS", Form1.Cell_Numbers.Checked.ToString, Default_Config.Std.Numbers_Cell, -99, "")
            ' Up-down values are converted to text, so a limit of 6 is compared as "6".
            Compare_Config(Config.Std.Blister_Limit_Meds, "BLISTER LIMIT MEDS", Form1.Blister_Limit_Meds.Value.ToString, Default_Config.Std.Blister_Limit_Meds, -99, "")
            Compare_Config(Config.Std.Expiry_Period, "EXPIRYPERIOD", Form1.Expiry_Period.Value.ToString, Default_Config.Std.Expiry_Period, -99, "")
            Compare_Config(Config.Std.Expiry_Period_PRN, "EXPIRY PERIOD PRN", Form1.Expiry_PRN.Value.ToString, Default_Config.Std.Expiry_Period_PRN, -99, "")
            ' Expiry calculation date and date format are stored as zero-based combo indexes, so
            ' the combo item order matters.
            Compare_Config(Config.Std.Expiry_CalcDate, "EXPIRY CALC DATE", Form1.Expiry_Calc_Date.SelectedIndex.ToString, Default_Config.Std.Expiry_CalcDate, -99, "")
            Compare_Config(Config.Std.Date_Format, "DATE/DAY", Form1.Date_Format.SelectedIndex.ToString, Default_Config.Std.Date_Format, -99, "")
            ' Expiry-in-cell falls back to "STD" when None, Both and PRN are all unchecked, so the
            ' STD button is never tested directly. The header group below uses the same mapping.
            If Form1.Expiry_Cell_None.Checked Then
                Pharmacy_Logo_Text = "NONE"
            ElseIf Form1.Expiry_Cell_Both.Checked Then
                Pharmacy_Logo_Text = "BOTH"
            ElseIf Form1.Expiry_Cell_PRN.Checked Then
                Pharmacy_Logo_Text = "PRN"
            Else
                Pharmacy_Logo_Text = "STD"
            End If
            Compare_Config(Config.Std.Expiry_Within_cell, "EXPIRYINCELLS", Pharmacy_Logo_Text, Default_Config.Std.Expiry_Within_cell, -99, "")
            If Form1.Expiry_Hdr_None.Checked Then
                Pharmacy_Logo_Text = "NONE"
            ElseIf Form1.Expiry_Hdr_Both.Checked Then
                Pharmacy_Logo_Text = "BOTH"
            ElseIf Form1.Expiry_Hdr_PRN.Checked Then
                Pharmacy_Logo_Text = "PRN"
            Else
                Pharmacy_Logo_Text = "STD"
            End If
            Compare_Config(Config.Std.Expiry_On_HDR, "EXPIRY ON HDR", Pharmacy_Logo_Text, Default_Config.Std.Expiry_On_HDR, -99, "")
            ' Formatting and caps settings are compared as the raw control text.
            Compare_Config(Config.Std.Blister_Meds_Format, "BLISTER MED FORMAT", Form1.Med_Formatting.Text, Default_Config.Std.Blister_Meds_Format, -99, "")
            Compare_Config(Config.Std.Blister_Caps, "BLISTER CAPS", Form1.Blister_Caps.Text, Default_Config.Std.Blister_Caps, -99, "")
            ' The font is saved one-based: SelectedIndex 0 is compared as 1, and index 2 as 3. The
            ' grid font further down uses the same +1 shift, so a combo with no selection (-1)
            ' yields 0.
            Compare_Config(Config.Std.Blister_Font, "BLISTER FONT", Form1.BlisterFont.SelectedIndex + 1, Default_Config.Std.Blister_Font, -99, "")
            ' Med prefix falls back to "QTY", the same keyword as an explicit Prefix_qty, when no
            ' option is checked.
            If Form1.Prefix_Nothing.Checked Then
                Pharmacy_Logo_Text = "NOTHING"
            ElseIf Form1.Prefix_qty.Checked Then
                Pharmacy_Logo_Text = "QTY"
            ElseIf Form1.Prefix_Tag.Checked Then
                Pharmacy_Logo_Text = "TAG"
            Else
                Pharmacy_Logo_Text = "QTY"
            End If
            Compare_Config(Config.Std.Med_Prefix, "MED PREFIX", Pharmacy_Logo_Text, Default_Config.Std.Med_Prefix, -99, "")
            Compare_Config(Config.Std.Smallest_Font_Size, "SMALLEST SIZE", Form1.Smallest_Font_Size.Value.ToString, Default_Config.Std.Smallest_Font_Size, -99, "")
        End If

        ' ------------------------- Print Option Changes ----------------------
        If Print_Options_Changed Then
            ' Default number of days is an up-down value sent as text; Monthly fill is a plain
            ' checkbox.
            Compare_Config(Config.Std.NbDays_Default, "NB DAYS", Form1.NbDays_Default.Value.ToString, Default_Config.Std.NbDays_Default, -99, "")
            Compare_Config(Config.Std.Monthly_Fill, "MONTHLY FILL", Form1.Monthly_Fill.Checked.ToString, Default_Config.Std.Monthly_Fill, -99, "")

        End If

        ' ------------------------- DoSette  Option Changes ----------------------
        If Dosette_Changed Then
            ' Dosette options are mostly checkboxes compared as "True"/"False". The filter name is
            ' the custom set text, and the radio-based options are mapped to keywords below.
            Compare_Config(Config.Std.Force_Db_Desc, "FORCE DB DESC", Form1.Force_DB_Descript.Checked.ToString, Default_Config.Std.Force_Db_Desc, -99, "")
            Compare_Config(Config.Std.Compressed, "PRINTCOMPRESS", Form1.Compress_Button_Yes.Checked.ToString, Default_Config.Std.Compressed, -99, "")

            Compare_Config(Config.Std.Page_Count, "PAGE COUNT", Form1.Page_Count.Checked.ToString, Default_Config.Std.Page_Count, -99, "")
            Compare_Config(Config.Std.Photo_Hdr, "PHOTO HDR", Form1.Patient_Photo_Hdr.Checked.ToString, Default_Config.Std.Photo_Hdr, -99, "")
            Compare_Config(Config.Std.Patient_Bot_Label, "PATIENT BOTTOM LABEL", Form1.Patient_Name_Bottom_Labels.Checked.ToString, Default_Config.Std.Patient_Bot_Label, -99, "")
            Compare_Config(Config.Std.Label_32_Days, "32 DAYS LABEL", Form1.Label_32.Checked.ToString, Default_Config.Std.Label_32_Days, -99, "")
            Compare_Config(Config.Std.Weekly_32, "32 DAYS WEEKLY", Form1.Weekly_32.Checked.ToString, Default_Config.Std.Weekly_32, -99, "")
            Compare_Config(False, "FOLDING LABEL", False, False, -99, "")
            Compare_Config(False, "TOP LABEL ID", False, False, -99, "")
            Compare_Config(Config.Std.Int_Times_Separate_Label, "INT TIMES SEPARATE LABEL", Form1.INT_Times_Separate_Labels.Checked.ToString, Default_Config.Std.Int_Times_Separate_Label, -99, "")
            Compare_Config(Config.Std.Allow_Non_Continuous_Label, "ALLOW NON CONTINUOUS LABEL", Form1.Allow_Non_Continuous.Checked.ToString, Default_Config.Std.Allow_Non_Continuous_Label, -99, "")
            Compare_Config(Config.Std.Unused_Bottom, "UNUSED BOTTOM", Form1.Unused_Bottom.Checked.ToString, Default_Config.Std.Unused_Bottom, -99, "")

            Compare_Config(Config.Std.Pack_2D, "PACK_2D", Form1.Pack_2D.Checked.ToString, Default_Config.Std.Pack_2D, -99, "")
            Compare_Config(Config.Std.Pack_Pharmacist, "PACK_PHARMACIST", Form1.Pack_Pharmacist.Checked.ToString, Default_Config.Std.Pack_Pharmacist, -99, "")

            Compare_Config(Config.Std.FilterName, "FILTERNAME", Form1.Custom_SetName.Text, Default_Config.Std.FilterName, -99, "")

            ' Compress mode is a two-way choice: "CALENDAR" when Compress_Calendar is checked,
            ' otherwise "COLUMN".
            If Form1.Compress_Calendar.Checked Then
                Pharmacy_Logo_Text = "CALENDAR"
            Else
                Pharmacy_Logo_Text = "COLUMN"
            End If
            Compare_Config(Config.Std.Compress_Mode, "COMPRESS MODE", Pharmacy_Logo_Text, Default_Config.Std.Compress_Mode, -99, "")

            Compare_Config(Config.Std.Sort_Seq, "SORT SEQUENCE", Form1.Sort_Sequence.SelectedIndex.ToString, Default_Config.Std.Sort_Seq, -99, "")
            ' Header format maps to "1", "2" or "Opt". When no button is checked it also falls
            ' back to "Opt", the same as an explicit Force_Opt.
            If Form1.Force_1_Line.Checked Then
                Pharmacy_Logo_Text = "1"
            ElseIf Form1.Force_2_Lines.Checked Then
                Pharmacy_Logo_Text = "2"
            ElseIf Form1.Force_Opt.Checked Then
                Pharmacy_Logo_Text = "Opt"
            Else
                Pharmacy_Logo_Text = "Opt"
            End If
            Compare_Config(Config.Std.Hdr_Format, "HEADER FORMAT", Pharmacy_Logo_Text, Default_Config.Std.Hdr_Format, -99, "")
            Compare_Config(Config.Std.HDR_Grid_Caution, "HEADER GRID CAUTION", Form1.Hdr_2lines_Caution.Checked.ToString, Default_Config.Std.HDR_Grid_Caution, -99, "")
            Compare_Config(Config.Std.Top_Hdr_Caps, "HEADER CAPS", Form1.Header_Caps.Text, Default_Config.Std.Top_Hdr_Caps, -99, "")
            Compare_Config(Config.Std.Header_Shading, "HEADER SHADING", Form1.Header_Shading.SelectedIndex.ToString, Default_Config.Std.Header_Shading, -99, "")
            Compare_Config(Config.Std.Grid_Hdr_Caps, "HEADER GRID CAPS", Form1.Grid_Hdr_Caps.Text, Default_Config.Std.Grid_Hdr_Caps, -99, "")
            ' The grid font size passes the up-down Value as is, while most other numeric settings
            ' here are converted to text first.
            Compare_Config(Config.Std.Grid_Font_Size, "GRID FONT SIZE", Form1.Top_Grid_Font_Size.Value, Default_Config.Std.Grid_Font_Size, -99, "")
            Compare_Config(Config.Std.Instr_Language, "INSTR LANGUAGE", Form1.Instr_Language.SelectedIndex.ToString, Default_Config.Std.Instr_Language, -99, "")
            Compare_Config(Config.Std.CSA_Highlight, "CSA HIGHLIGHT", Form1.CSA_Highlight.SelectedIndex.ToString, Default_Config.Std.CSA_Highlight, -99, "")
            Compare_Config(Config.Std.CSA_Color, "CSA iCOLOR", Form1.CSA_Color.Text, Default_Config.Std.CSA_Color, -99, "")
            Compare_Config(Config.Std.Show_HD_Icon, "SHOW HD ICON", Form1.Show_HD_Icon.SelectedIndex.ToString, Default_Config.Std.Show_HD_Icon, -99, "")
            Compare_Config(Config.Std.Grid_Font, "GRID FONT", Form1.Grid_Font.SelectedIndex + 1, Default_Config.Std.Grid_Font, -99, "")
            Compare_Config(Config.Std.Print_Brand, "PRINT BRAND", Form1.Generic_Check.Checked.ToString, Default_Config.Std.Print_Brand, -99, "")
            Compare_Config(Config.Std.Gen_Text, "GENERIC TEXT", Form1.Gen_Txt_Texte.Text, Default_Config.Std.Gen_Text, -99, "")
            Compare_Config(Config.Std.Serial_No, "SERIAL NO", Form1.Serial_No_Check.Checked.ToString, Default_Config.Std.Serial_No, -99, "")

            ' Serial length and serial numbering are each two-way choices. Anything other than
            ' Serial_Long counts as "SHORT", and anything other than Serial_Random counts as
            ' "CONT".
            If Form1.Serial_Long.Checked Then
                Pharmacy_Logo_Text = "LONG"      ' they have to choose one
            Else
                Pharmacy_Logo_Text = "SHORT"
            End If
            Compare_Config(Config.Std.Serial_Length, "SERIAL LENGTH", Pharmacy_Logo_Text, Default_Config.Std.Serial_Length, -99, "")
            If Form1.Serial_Random.Checked Then
                Pharmacy_Logo_Text = "RANDOM"
            Else
                Pharmacy_Logo_Text = "CONT"
            End If
            Compare_Config(Config.Std.Serial_Numbering, "SERIAL NUMBERING", Pharmacy_Logo_Text, Default_Config.Std.Serial_Numbering, -99, "")

        End If

        ' -------------------------   PRN Updates ----------------------

        If PRN_Changed Then
            ' All PRN checkboxes are compared in their "True"/"False" form.
            Compare_Config(Config.Std.PRN_Numbers, "PRN NUMBERS", Form1.PRN_Num.Checked.ToString, Default_Config.Std.PRN_Numbers, -99, "")
            Compare_Config(Config.Std.PRN_28_Days, "PRN 28 DAYS", Form1.PRN_28.Checked.ToString, Default_Config.Std.PRN_28_Days, -99, "")
            Compare_Config(Config.Std.PRN_Asis_Desc, "PRN ASIS DESC", Form1.PRN_Asis_Desc.Checked.ToString, Default_Config.Std.PRN_Asis_Desc, -99, "")
            Compare_Config(Config.Std.PRN_Std_Hdr, "PRN STD HEADER", Form1.PRN_STD_Hdr.Checked.ToString, Default_Config.Std.PRN_Std_Hdr, -99, "")
            ' PRN numbering is "CONT" only when PRN_Num_Cont is checked; otherwise it is "STATIC".
            If Form1.PRN_Num_Cont.Checked Then
                Pharmacy_Logo_Text = "CONT"
            Else
                Pharmacy_Logo_Text = "STATIC"
            End If

            Compare_Config(Config.Std.PRN_Numbering, "PRN NUMBERING", Pharmacy_Logo_Text, Default_Config.Std.PRN_Numbering, -99, "")
            ' The number order is not read from a control here. It comes from
            ' PRN_Number_Config_String, which this method reads but never sets, so it must be up
            ' to date before the call.
            Compare_Config(Config.Std.PRN_Number_Order, "PRN NUMBER ORDER", PRN_Number_Config_String, Default_Config.Std.PRN_Number_Order, -99, "")
        End If
        ' Everything from Print_Rpt through PRN shares this one checkpoint. In detect mode, all
        ' those areas are therefore compared before the method can stop.
        If only_detect_changes And Save_Cfg_Cmds.Count > 0 Then Exit Sub


        ' ---------------- Facilities ----------------------------------------

        If (Facilities_Changes) Then
            ' Facility_Save is the record Reset_Facility returns, and it supplies the default for
            ' every facility field. A facility's fallback is that reset record, not
            ' Default_Config.
            Dim Facility_Save As Common.Non_SQL.Facility_Struc
            Facility_Save = Cmn_NonSQL.Reset_Facility
            ' Edited facilities are matched to the loaded ones by Facility_ID, and the last match
            ' wins. With no match, Facility_config stays the reset record, so a new facility is
            ' compared against that. Unlike most helpers here, Compare_Facilities takes the edited
            ' value first and the loaded value third, with the facility ID as the last argument.
            For Pharm_cnt2 = 0 To Facilities.Count - 1
                Dim Facility_config As Common.Non_SQL.Facility_Struc
                Facility_config = Cmn_NonSQL.Reset_Facility
                For Pharm_cnt = 0 To Config.Common.Facilities.Count - 1
                    If Config.Common.Facilities(Pharm_cnt).Facility_ID = Facilities(Pharm_cnt2).Facility_ID Then Facility_config = Config.Common.Facilities(Pharm_cnt)
                Next Pharm_cnt
                Compare_Facilities(Facilities(Pharm_cnt2).Facility_ID, "FAC ID", Facility_config.Facility_ID, Facility_Save.Facility_ID, Facilities(Pharm_cnt2).Facility_ID)
                Compare_Facilities(Facilities(Pharm_cnt2).Facility_name, "FAC NAME", Facility_config.Facility_name, Facility_Save.Facility_name, Facilities(Pharm_cnt2).Facility_ID)
                Compare_Facilities(Facilities(Pharm_cnt2).Facility_Adr1, "FAC ADR1", Facility_config.Facility_Adr1, Facility_Save.Facility_Adr1, Facilities(Pharm_cnt2).Facility_ID)
                Compare_Facilities(Facilities(Pharm_cnt2).Facility_Adr2, "FAC ADR2", Facility_config.Facility_Adr2, Facility_Save.Facility_Adr2, Facilities(Pharm_cnt2).Facility_ID)
                Compare_Facilities(Facilities(Pharm_cnt2).Facility_City, "FAC CITY", Facility_config.Facility_City, Facility_Save.Facility_City, Facilities(Pharm_cnt2).Facility_ID)
                Compare_Facilities(Facilities(Pharm_cnt2).Facility_State, "FAC STATE", Facility_config.Facility_State, Facility_Save.Facility_State, Facilities(Pharm_cnt2).Facility_ID)
                Compare_Facilities(Facilities(Pharm_cnt2).Facility_Phone, "FAC PHONE", Facility_config.Facility_Phone, Facility_Save.Facility_Phone, Facilities(Pharm_cnt2).Facility_ID)
                Compare_Facilities(Facilities(Pharm_cnt2).Facility_Zip, "FAC ZIP", Facility_config.Facility_Zip, Facility_Save.Facility_Zip, Facilities(Pharm_cnt2).Facility_ID)
                Compare_Facilities(Facilities(Pharm_cnt2).Facility_Intake, "FAC INTAKE", Facility_config.Facility_Intake, Facility_Save.Facility_Intake, Facilities(Pharm_cnt2).Facility_ID)
                Compare_Facilities(Facilities(Pharm_cnt2).Facility_Custom_Set, "FAC CUSTOM_SET", Facility_config.Facility_Custom_Set, Facility_Save.Facility_Custom_Set, Facilities(Pharm_cnt2).Facility_ID)
                Compare_Facilities(Facilities(Pharm_cnt2).Facility_Config, "FAC CONFIG", Facility_config.Facility_Config, Facility_Save.Facility_Config, Facilities(Pharm_cnt2).Facility_ID)
                ' For date format, eMAR 2D and ACC path, the loaded value is converted with
                ' ToString, while the edited side is passed as is.
                Compare_Facilities(Facilities(Pharm_cnt2).Facility_Date_Format, "FAC DATE FORMAT", Facility_config.Facility_Date_Format.ToString, Facility_Save.Facility_Date_Format, Facilities(Pharm_cnt2).Facility_ID)
                Compare_Facilities(Facilities(Pharm_cnt2).Facility_eMAR_Cie, "FAC EMAR CIE", Facility_config.Facility_eMAR_Cie, Facility_Save.Facility_eMAR_Cie, Facilities(Pharm_cnt2).Facility_ID)
                Compare_Facilities(Facilities(Pharm_cnt2).Facility_eMAR_2D, "FAC EMAR 2D", Facility_config.Facility_eMAR_2D.ToString, Facility_Save.Facility_eMAR_2D, Facilities(Pharm_cnt2).Facility_ID)
                Compare_Facilities(Facilities(Pharm_cnt2).Facility_eMAR_ACC_Path, "FAC ACC PATH", Facility_config.Facility_eMAR_ACC_Path.ToString, Facility_Save.Facility_eMAR_ACC_Path, Facilities(Pharm_cnt2).Facility_ID)
                ' A facility without a GUID is compared against a fresh Guid.NewGuid. Each call
                ' therefore produces a different GUID for the same unsaved facility. A facility
                ' that already has a GUID is compared against the loaded one.
                If Facilities(Pharm_cnt2).Facility_GUID = "" Then
                    Compare_Facilities(Facilities(Pharm_cnt2).Facility_GUID, "FAC GUID", Guid.NewGuid.ToString, "", Facilities(Pharm_cnt2).Facility_ID)
                Else
                    Compare_Facilities(Facilities(Pharm_cnt2).Facility_GUID, "FAC GUID", Facility_config.Facility_GUID.ToString, "", Facilities(Pharm_cnt2).Facility_ID)
                End If
            Next Pharm_cnt2
            ' Deleted_Facilities holds Fac_No values. Each one queues a FACILITIES delete by
            ' VALUEINT, and its change entry takes the name of the loaded facility with that
            ' Fac_No, staying empty when none matches. Only Del_Stmt is reassigned here, so ITEM
            ' and the other fields keep their values from earlier loops.
            For Pharm_cnt = 0 To Deleted_Facilities.Count - 1
                Individual_Config_Settings.Del_Stmt = "DELETE FROM FACILITIES WHERE VALUEINT = " & Deleted_Facilities(Pharm_cnt).ToString
                Save_Cfg_Cmds.Add(Individual_Config_Settings)
                Dim temp_config_change As New Common.Non_SQL.Config_Change_Struct
                temp_config_change.Component = "FACILITIES"
                temp_config_change.Field = ""
                temp_config_change.Old_Value = ""
                temp_config_change.New_Value = "DELETED !"
                temp_config_change.Sub_Component = ""

                For Pharm_cnt2 = 0 To Config.Common.Facilities.Count - 1
                    If Config.Common.Facilities(Pharm_cnt2).Fac_No = Deleted_Facilities(Pharm_cnt) Then temp_config_change.Sub_Component = Config.Common.Facilities(Pharm_cnt2).Facility_name
                Next Pharm_cnt2
                Config_Change_List.Add(temp_config_change)
            Next Pharm_cnt

        End If

        ' This checkpoint stops detect mode after facilities, before languages are flattened.
        If only_detect_changes And Save_Cfg_Cmds.Count > 0 Then Exit Sub

        ' -------------- LANGUAGES -----------------------------------------------------------------------------
        If Language_Changed Then
            ' Each edited language is flattened into 46 colon-separated fields. These are the
            ' abbreviation and seven texts (AM, PM, SP and HS long forms, PRN, unused, full name),
            ' then short and long day names at indexes 0–6, then short and long month names at
            ' indexes 1–12. The day arrays need seven entries and the month arrays an index 12, or
            ' the build throws.
            Dim Language_Line As String
            Dim Final_Language_Line As String
            For Pharm_cnt2 = 0 To Languages.Count - 1
                Language_Line = Languages(Pharm_cnt2).Abbrev.ToString & ":"
                Language_Line = Language_Line & Languages(Pharm_cnt2).AM_Long & ":"
                Language_Line = Language_Line & Languages(Pharm_cnt2).PM_Long & ":"
                Language_Line = Language_Line & Languages(Pharm_cnt2).SP_Long & ":"
                Language_Line = Language_Line & Languages(Pharm_cnt2).HS_Long & ":"
                Language_Line = Language_Line & Languages(Pharm_cnt2).PRN_Text & ":"
                Language_Line = Language_Line & Languages(Pharm_cnt2).Unused_Text & ":"
                Language_Line = Language_Line & Languages(Pharm_cnt2).Full & ":"
                Language_Line = Language_Line & Languages(Pharm_cnt2).Days_Short(0) & ":"
                Language_Line = Language_Line & Languages(Pharm_cnt2).Days_Short(1) & ":"
                Language_Line = Language_Line & Languages(Pharm_cnt2).Days_Short(2) & ":"
                Language_Line = Language_Line & Languages(Pharm_cnt2).Days_Short(3) & ":"
                Language_Line = Language_Line & Languages(Pharm_cnt2).Days_Short(4) & ":"
                Language_Line = Language_Line & Languages(Pharm_cnt2).Days_Short(5) & ":"
                Language_Line = Language_Line & Languages(Pharm_cnt2).Days_Short(6) & ":"
                Language_Line = Language_Line & Languages(Pharm_cnt2).Days_Long(0) & ":"
                Language_Line = Language_Line & Languages(Pharm_cnt2).Days_Long(1) & ":"
                Language_Line = Language_Line & Languages(Pharm_cnt2).Days_Long(2) & ":"
                Language_Line = Language_Line & Languages(Pharm_cnt2).Days_Long(3) & ":"
                Language_Line = Language_Line & Languages(Pharm_cnt2).Days_Long(4) & ":"
                Language_Line = Language_Line & Languages(Pharm_cnt2).Days_Long(5) & ":"
                Language_Line = Language_Line & Languages(Pharm_cnt2).Days_Long(6) & ":"
                Language_Line = Language_Line & Languages(Pharm_cnt2).Month_Short(1) & ":"
                Language_Line = Language_Line & Languages(Pharm_cnt2).Month_Short(2) & ":"
                Language_Line = Language_Line & Languages(Pharm_cnt2).Month_Short(3) & ":"
                Language_Line = Language_Line & Languages(Pharm_cnt2).Month_Short(4) & ":"
                Language_Line = Language_Line & Languages(Pharm_cnt2).Month_Short(5) & ":"
                Language_Line = Language_Line & Languages(Pharm_cnt2).Month_Short(6) & ":"
                Language_Line = Language_Line & Languages(Pharm_cnt2).Month_Short(7) & ":"
                Language_Line = Language_Line & Languages(Pharm_cnt2).Month_Short(8) & ":"
                Language_Line = Language_Line & Languages(Pharm_cnt2).Month_Short(9) & ":"
                Language_Line = Language_Line & Languages(Pharm_cnt2).Month_Short(10) & ":"
                Language_Line = Language_Line & Languages(Pharm_cnt2).Month_Short(11) & ":"
                Language_Line = Language_Line & Languages(Pharm_cnt2).Month_Short(12) & ":"
                Language_Line = Language_Line & Languages(Pharm_cnt2).Month_Long(1) & ":"
                Language_Line = Language_Line & Languages(Pharm_cnt2).Month_Long(2) & ":"
                Language_Line = Language_Line & Languages(Pharm_cnt2).Month_Long(3) & ":"
                Language_Line = Language_Line & Languages(Pharm_cnt2).Month_Long(4) & ":"
                Language_Line = Language_Line & Languages(Pharm_cnt2).Month_Long(5) & ":"
                Language_Line = Language_Line & Languages(Pharm_cnt2).Month_Long(6) & ":"
                Language_Line = Language_Line & Languages(Pharm_cnt2).Month_Long(7) & ":"
                Language_Line = Language_Line & Languages(Pharm_cnt2).Month_Long(8) & ":"
                Language_Line = Language_Line & Languages(Pharm_cnt2).Month_Long(9) & ":"
                Language_Line = Language_Line & Languages(Pharm_cnt2).Month_Long(10) & ":"
                Language_Line = Language_Line & Languages(Pharm_cnt2).Month_Long(11) & ":"
                Language_Line = Language_Line & Languages(Pharm_cnt2).Month_Long(12)

                ' language search

                Final_Language_Line = ""

                ' The loaded language with the same Lang_No is flattened in the identical field
                ' order, so the two lines compare field for field. With no match,
                ' Final_Language_Line stays empty, the baseline for a newly added language.
                ' Compare_Language_Change runs only for a matched language, with the loaded record
                ' first and the edited one second.
                For Pharm_cnt = 0 To Config.Common.Languages.Count - 1
                    If Config.Common.Languages(Pharm_cnt).Lang_No = Languages(Pharm_cnt2).Lang_No Then
                        Final_Language_Line = Config.Common.Languages(Pharm_cnt).Abbrev & ":"
                        Final_Language_Line = Final_Language_Line & Config.Common.Languages(Pharm_cnt).AM_Long & ":"
                        Final_Language_Line = Final_Language_Line & Config.Common.Languages(Pharm_cnt).PM_Long & ":"
                        Final_Language_Line = Final_Language_Line & Config.Common.Languages(Pharm_cnt).SP_Long & ":"
                        Final_Language_Line = Final_Language_Line & Config.Common.Languages(Pharm_cnt).HS_Long & ":"
                        Final_Language_Line = Final_Language_Line & Config.Common.Languages(Pharm_cnt).PRN_Text & ":"
                        Final_Language_Line = Final_Language_Line & Config.Common.Languages(Pharm_cnt).Unused_Text & ":"
                        Final_Language_Line = Final_Language_Line & Config.Common.Languages(Pharm_cnt).Full & ":"
                        Final_Language_Line = Final_Language_Line & Config.Common.Languages(Pharm_cnt).Days_Short(0) & ":"
                        Final_Language_Line = Final_Language_Line & Config.Common.Languages(Pharm_cnt).Days_Short(1) & ":"
                        Final_Language_Line = Final_Language_Line & Config.Common.Languages(Pharm_cnt).Days_Short(2) & ":"
                        Final_Language_Line = Final_Language_Line & Config.Common.Languages(Pharm_cnt).Days_Short(3) & ":"
                        Final_Language_Line = Final_Language_Line & Config.Common.Languages(Pharm_cnt).Days_Short(4) & ":"
                        Final_Language_Line = Final_Language_Line & Config.Common.Languages(Pharm_cnt).Days_Short(5) & ":"
                        Final_Language_Line = Final_Language_Line & Config.Common.Languages(Pharm_cnt).Days_Short(6) & ":"
                        Final_Language_Line = Final_Language_Line & Config.Common.Languages(Pharm_cnt).Days_Long(0) & ":"
                        Final_Language_Line = Final_Language_Line & Config.Common.Languages(Pharm_cnt).Days_Long(1) & ":"
                        Final_Language_Line = Final_Language_Line & Config.Common.Languages(Pharm_cnt).Days_Long(2) & ":"
                        Final_Language_Line = Final_Language_Line & Config.Common.Languages(Pharm_cnt).Days_Long(3) & ":"
                        Final_Language_Line = Final_Language_Line & Config.Common.Languages(Pharm_cnt).Days_Long(4) & ":"
                        Final_Language_Line = Final_Language_Line & Config.Common.Languages(Pharm_cnt).Days_Long(5) & ":"
                        Final_Language_Line = Final_Language_Line & Config.Common.Languages(Pharm_cnt).Days_Long(6) & ":"
                        Final_Language_Line = Final_Language_Line & Config.Common.Languages(Pharm_cnt).Month_Short(1) & ":"
                        Final_Language_Line = Final_Language_Line & Config.Common.Languages(Pharm_cnt).Month_Short(2) & ":"
                        Final_Language_Line = Final_Language_Line & Config.Common.Languages(Pharm_cnt).Month_Short(3) & ":"
                        Final_Language_Line = Final_Language_Line & Config.Common.Languages(Pharm_cnt).Month_Short(4) & ":"
                        Final_Language_Line = Final_Language_Line & Config.Common.Languages(Pharm_cnt).Month_Short(5) & ":"
                        Final_Language_Line = Final_Language_Line & Config.Common.Languages(Pharm_cnt).Month_Short(6) & ":"
                        Final_Language_Line = Final_Language_Line & Config.Common.Languages(Pharm_cnt).Month_Short(7) & ":"
                        Final_Language_Line = Final_Language_Line & Config.Common.Languages(Pharm_cnt).Month_Short(8) & ":"
                        Final_Language_Line = Final_Language_Line & Config.Common.Languages(Pharm_cnt).Month_Short(9) & ":"
                        Final_Language_Line = Final_Language_Line & Config.Common.Languages(Pharm_cnt).Month_Short(10) & ":"
                        Final_Language_Line = Final_Language_Line & Config.Common.Languages(Pharm_cnt).Month_Short(11) & ":"
                        Final_Language_Line = Final_Language_Line & Config.Common.Languages(Pharm_cnt).Month_Short(12) & ":"
                        Final_Language_Line = Final_Language_Line & Config.Common.Languages(Pharm_cnt).Month_Long(1) & ":"
                        Final_Language_Line = Final_Language_Line & Config.Common.Languages(Pharm_cnt).Month_Long(2) & ":"
                        Final_Language_Line = Final_Language_Line & Config.Common.Languages(Pharm_cnt).Month_Long(3) & ":"
                        Final_Language_Line = Final_Language_Line & Config.Common.Languages(Pharm_cnt).Month_Long(4) & ":"
                        Final_Language_Line = Final_Language_Line & Config.Common.Languages(Pharm_cnt).Month_Long(5) & ":"
                        Final_Language_Line = Final_Language_Line & Config.Common.Languages(Pharm_cnt).Month_Long(6) & ":"
                        Final_Language_Line = Final_Language_Line & Config.Common.Languages(Pharm_cnt).Month_Long(7) & ":"
                        Final_Language_Line = Final_Language_Line & Config.Common.Languages(Pharm_cnt).Month_Long(8) & ":"
                        Final_Language_Line = Final_Language_Line & Config.Common.Languages(Pharm_cnt).Month_Long(9) & ":"
                        Final_Language_Line = Final_Language_Line & Config.Common.Languages(Pharm_cnt).Month_Long(10) & ":"
                        Final_Language_Line = Final_Language_Line & Config.Common.Languages(Pharm_cnt).Month_Long(11) & ":"
                        Final_Language_Line = Final_Language_Line & Config.Common.Languages(Pharm_cnt).Month_Long(12)

                        Compare_Language_Change(Config.Common.Languages(Pharm_cnt), Languages(Pharm_cnt2))
                    End If
                Next Pharm_cnt
                ' The whole line is compared once as a LANGUAGE item, keyed by Lang_No and
                ' labelled with the language's full name. There is no default, so an empty string
                ' is passed.
                Compare_Cmn_Config(Final_Language_Line, "LANGUAGE", Language_Line, "", Languages(Pharm_cnt2).Lang_No, Languages(Pharm_cnt2).Full)
            Next Pharm_cnt2
            ' Deleted_Language entries carry a Language_No for the CMN_CONFIG delete and a
            ' Language_Name for the change entry. Only Del_Stmt is reassigned, so other fields
            ' carry over from earlier loops.
            For Pharm_cnt = 0 To Deleted_Language.Count - 1
                Individual_Config_Settings.Del_Stmt = "DELETE FROM CMN_CONFIG WHERE ITEM = 'LANGUAGE' AND VALUEINT = " & Deleted_Language(Pharm_cnt).Language_No.ToString
                Save_Cfg_Cmds.Add(Individual_Config_Settings)
                Dim temp_config_change As New Common.Non_SQL.Config_Change_Struct
                temp_config_change.Component = "LANGUAGE"
                temp_config_change.Field = ""
                temp_config_change.Old_Value = ""
                temp_config_change.New_Value = "DELETED !"
                temp_config_change.Sub_Component = Deleted_Language(Pharm_cnt).Language_Name
                Config_Change_List.Add(temp_config_change)
            Next Pharm_cnt
        End If
        ' This checkpoint stops detect mode after languages, before the drug form grid is read.
        If only_detect_changes And Save_Cfg_Cmds.Count > 0 Then Exit Sub

        ' ------------------------- Drug Form ----------------------------------------
        If Drug_Form_Changed Then
            ' Drug forms reuse the Language_Line names as scratch strings. Each grid row becomes
            ' "Form|Desc|InPack" from cells 1, 2 and 0, with cell 0 holding the in-pack value.
            ' Cell 3 holds the Form_No, used both to find the loaded form and as the comparison
            ' key.
            Dim Language_Line As String
            Dim Final_Language_Line As String

            For Pharm_cnt2 = 0 To Form1.Drug_Forms_DGV.RowCount - 1
                Form1.Drug_Forms_DGV.Rows(Pharm_cnt2).Cells(0).Value.ToString()
                Convert.ToBoolean(Form1.Drug_Forms_DGV.Rows(Pharm_cnt2).Cells(0).Value)
                Language_Line = Form1.Drug_Forms_DGV.Rows(Pharm_cnt2).Cells(1).Value + "|" + Form1.Drug_Forms_DGV.Rows(Pharm_cnt2).Cells(2).Value + "|" + Form1.Drug_Forms_DGV.Rows(Pharm_cnt2).Cells(0).Value.ToString

                ' Example: a loaded form TAB, Tablet, in-pack True gives "TAB|Tablet|True".
                ' Unticking the grid's in-pack cell yields "TAB|Tablet|False", so the lines
                ' differ. A new row with no loaded match is compared against an empty string.
                Final_Language_Line = ""
                For Pharm_cnt = 0 To Config.Common.Drug_Forms.Count - 1
                    If Config.Common.Drug_Forms(Pharm_cnt).Form_No = Form1.Drug_Forms_DGV.Rows(Pharm_cnt2).Cells(3).Value Then
                        Final_Language_Line = Config.Common.Drug_Forms(Pharm_cnt).Form & "|" & Config.Common.Drug_Forms(Pharm_cnt).Desc & "|" & Config.Common.Drug_Forms(Pharm_cnt).In_Pack.ToString
                    End If
                Next Pharm_cnt
                ' The label is "DRUG FORM" joined directly to the form number with no space, e.g.
                ' form 12 gives "DRUG FORM12".
                Compare_Cmn_Config(Final_Language_Line, "DRUG FORM", Language_Line, "", Form1.Drug_Forms_DGV.Rows(Pharm_cnt2).Cells(3).Value, "DRUG FORM" & Form1.Drug_Forms_DGV.Rows(Pharm_cnt2).Cells(3).Value.ToString)
                ' Compare_DrugForm_Change receives the loaded line first and the edited line
                ' second; either may be empty.
                Compare_DrugForm_Change(Final_Language_Line, Language_Line)
            Next Pharm_cnt2
            ' Removed drug forms only queue a delete. Unlike the other deletion loops, no change
            ' entry is added, so they do not appear in Config_Change_List.
            For Pharm_cnt = 0 To Deleted_Forms.Count - 1
                Individual_Config_Settings.Del_Stmt = "DELETE FROM CMN_CONFIG WHERE ITEM = 'DRUG FORM' AND VALUEINT = " & Deleted_Forms(Pharm_cnt).ToString
                Save_Cfg_Cmds.Add(Individual_Config_Settings)
            Next Pharm_cnt

        End If

        ' This checkpoint stops detect mode after drug forms.
        If only_detect_changes And Save_Cfg_Cmds.Count > 0 Then Exit Sub

        ' --------------------------------- Abbreviations -----------------------------------------------------
        If Abbrevs_Changed Then
            ' Each abbreviation becomes "Search|Abbrev|W|N". Each flag is the first letter of the
            ' upper-cased Boolean text, so True gives "T" and False gives "F". Example: search
            ' "qd", abbrev "daily", Whole_Word_Only True and Not_On_First_Word False gives
            ' "qd|daily|T|F".
            Dim Abrrev_Line As String
            Dim Final_Abrev_Line As String
            For Pharm_cnt2 = 0 To Abbreviation_List.Count - 1
                Abrrev_Line = Abbreviation_List(Pharm_cnt2).Search_Term & "|" & Abbreviation_List(Pharm_cnt2).Abbrev & "|"
                Abrrev_Line = Abrrev_Line & Abbreviation_List(Pharm_cnt2).Whole_Word_Only.ToString.ToUpper.Substring(0, 1) & "|"
                Abrrev_Line = Abrrev_Line & (Abbreviation_List(Pharm_cnt2).Not_On_First_Word.ToString.ToUpper.Substring(0, 1))
                Final_Abrev_Line = ""
                For Pharm_cnt = 0 To Config.Common.Abbreviations.Count - 1
                    ' The loaded abbreviation is matched by Abbrev_No and flattened the same way.
                    ' A new abbreviation leaves Final_Abrev_Line empty.
                    If Config.Common.Abbreviations(Pharm_cnt).Abbrev_No = Abbreviation_List(Pharm_cnt2).Abbrev_No Then
                        Final_Abrev_Line = Config.Common.Abbreviations(Pharm_cnt).Search_Term & "|" & Config.Common.Abbreviations(Pharm_cnt).Abbrev & "|"
                        Final_Abrev_Line = Final_Abrev_Line & Config.Common.Abbreviations(Pharm_cnt).Whole_Word_Only.ToString.ToUpper.Substring(0, 1) & "|"
                        Final_Abrev_Line = Final_Abrev_Line & (Config.Common.Abbreviations(Pharm_cnt).Not_On_First_Word.ToString.ToUpper.Substring(0, 1))
                    End If
                Next Pharm_cnt
                ' Here the key is passed as text (Abbrev_No.ToString) rather than as a number. The
                ' label is "ABBREVIATION" followed directly by the number.
                Compare_Cmn_Config(Final_Abrev_Line, "ABBREVIATION", Abrrev_Line, "", Abbreviation_List(Pharm_cnt2).Abbrev_No.ToString, "ABBREVIATION" & Abbreviation_List(Pharm_cnt2).Abbrev_No.ToString)
                Compare_Abbreviation_Change(Final_Abrev_Line, Abrrev_Line)
            Next Pharm_cnt2
            ' Deleted_Abbrev holds Abbrev_No values. The change entry's Sub_Component is the
            ' loaded Search_Term with that number, or stays empty when none is found.
            For Pharm_cnt = 0 To Deleted_Abbrev.Count - 1
                Individual_Config_Settings.Del_Stmt = "DELETE FROM CMN_CONFIG WHERE ITEM = 'ABBREVIATION' AND VALUEINT = " & Deleted_Abbrev(Pharm_cnt).ToString
                Save_Cfg_Cmds.Add(Individual_Config_Settings)
                Dim temp_config_change As New Common.Non_SQL.Config_Change_Struct
                temp_config_change.Component = "ABBREVIATION"
                temp_config_change.Field = ""
                temp_config_change.Old_Value = ""
                temp_config_change.New_Value = "DELETED !"

                temp_config_change.Sub_Component = ""
                For Pharm_cnt2 = 0 To Config.Common.Abbreviations.Count - 1
                    If Config.Common.Abbreviations(Pharm_cnt2).Abbrev_No = Deleted_Abbrev(Pharm_cnt) Then temp_config_change.Sub_Component = Config.Common.Abbreviations(Pharm_cnt2).Search_Term
                Next Pharm_cnt2
                Config_Change_List.Add(temp_config_change)
            Next Pharm_cnt
        End If

        ' -------------------   field Titles  --------------------
        If Hdr_Titles_Changed Then
            ' Edited and loaded field titles are paired by position, with Pharm_cnt2 indexing both
            ' lists. Config.Std.Field_Titles therefore needs at least as many entries as
            ' Field_Titles, in the same order. Each side is flattened into ten pipe-separated
            ' parts: name, show name, availability, section and the six report titles.
            For Pharm_cnt2 = 0 To Field_Titles.Count - 1
                Dim Temp_Field_Titles As String
                Dim temp_field_titles2 As String
                Temp_Field_Titles = Field_Titles(Pharm_cnt2).Field_Name.ToString & "|"
                Temp_Field_Titles = Temp_Field_Titles & Field_Titles(Pharm_cnt2).Show_Name.ToString & "|"
                Temp_Field_Titles = Temp_Field_Titles & Field_Titles(Pharm_cnt2).Avail.ToString & "|"
                Temp_Field_Titles = Temp_Field_Titles & Field_Titles(Pharm_cnt2).Section & "|"
                Temp_Field_Titles = Temp_Field_Titles & Field_Titles(Pharm_cnt2).Label_Title.ToString & "|"
                Temp_Field_Titles = Temp_Field_Titles & Field_Titles(Pharm_cnt2).MAR_MOR_Title.ToString & "|"
                Temp_Field_Titles = Temp_Field_Titles & Field_Titles(Pharm_cnt2).POS_Title.ToString & "|"
                Temp_Field_Titles = Temp_Field_Titles & Field_Titles(Pharm_cnt2).MDC_MVR_Title.ToString & "|"
                Temp_Field_Titles = Temp_Field_Titles & Field_Titles(Pharm_cnt2).RXLIST_Profile_Title.ToString & "|"
                Temp_Field_Titles = Temp_Field_Titles & Field_Titles(Pharm_cnt2).SNList_Title.ToString

                temp_field_titles2 = Config.Std.Field_Titles(Pharm_cnt2).Field_Name.ToString & "|"
                temp_field_titles2 = temp_field_titles2 & Config.Std.Field_Titles(Pharm_cnt2).Show_Name.ToString & "|"
                temp_field_titles2 = temp_field_titles2 & Config.Std.Field_Titles(Pharm_cnt2).Avail.ToString & "|"
                temp_field_titles2 = temp_field_titles2 & Config.Std.Field_Titles(Pharm_cnt2).Section & "|"
                temp_field_titles2 = temp_field_titles2 & Config.Std.Field_Titles(Pharm_cnt2).Label_Title.ToString & "|"
                temp_field_titles2 = temp_field_titles2 & Config.Std.Field_Titles(Pharm_cnt2).MAR_MOR_Title.ToString & "|"
                temp_field_titles2 = temp_field_titles2 & Config.Std.Field_Titles(Pharm_cnt2).POS_Title.ToString & "|"
                temp_field_titles2 = temp_field_titles2 & Config.Std.Field_Titles(Pharm_cnt2).MDC_MVR_Title.ToString & "|"
                temp_field_titles2 = temp_field_titles2 & Config.Std.Field_Titles(Pharm_cnt2).RXLIST_Profile_Title.ToString & "|"
                temp_field_titles2 = temp_field_titles2 & Config.Std.Field_Titles(Pharm_cnt2).SNList_Title.ToString

                Dim temp_field_titles3 As String
                temp_field_titles3 = ""
                ' The default is looked up by Field_Name rather than by position. It is appended
                ' to inside the loop rather than reset, so a name listed twice in Default_Config
                ' would yield both records run together. No match leaves the default empty.
                For Pharm_cnt = 0 To Default_Config.Std.Field_Titles.Count - 1
                    If Default_Config.Std.Field_Titles(Pharm_cnt).Field_Name = Field_Titles(Pharm_cnt2).Field_Name Then
                        temp_field_titles3 = temp_field_titles3 & Default_Config.Std.Field_Titles(Pharm_cnt).Field_Name.ToString & "|"
                        temp_field_titles3 = temp_field_titles3 & Default_Config.Std.Field_Titles(Pharm_cnt).Show_Name.ToString & "|"
                        temp_field_titles3 = temp_field_titles3 & Default_Config.Std.Field_Titles(Pharm_cnt).Avail.ToString & "|"
                        temp_field_titles3 = temp_field_titles3 & Default_Config.Std.Field_Titles(Pharm_cnt).Section & "|"
                        temp_field_titles3 = temp_field_titles3 & Default_Config.Std.Field_Titles(Pharm_cnt).Label_Title.ToString & "|"
                        temp_field_titles3 = temp_field_titles3 & Default_Config.Std.Field_Titles(Pharm_cnt).MAR_MOR_Title.ToString & "|"
                        temp_field_titles3 = temp_field_titles3 & Default_Config.Std.Field_Titles(Pharm_cnt).POS_Title.ToString & "|"
                        temp_field_titles3 = temp_field_titles3 & Default_Config.Std.Field_Titles(Pharm_cnt).MDC_MVR_Title.ToString & "|"
                        temp_field_titles3 = temp_field_titles3 & Default_Config.Std.Field_Titles(Pharm_cnt).RXLIST_Profile_Title.ToString & "|"
                        temp_field_titles3 = temp_field_titles3 & Default_Config.Std.Field_Titles(Pharm_cnt).SNList_Title.ToString

                    End If
                Next

                ' Field titles go through Compare_Config with the list position as the numeric
                ' key. The label is "FIELD TITLE" followed directly by the field name.
                Compare_Config(temp_field_titles2, "FIELD TITLE", Temp_Field_Titles, temp_field_titles3, Pharm_cnt2, "FIELD TITLE" & Field_Titles(Pharm_cnt2).Field_Name.ToString)
            Next Pharm_cnt2
        End If
        '  ----------------  Prescribers ------------------------------------
        If only_detect_changes And Save_Cfg_Cmds.Count > 0 Then Exit Sub

        ' Nothing stops detect mode from here on. The two prescriber display formats are compared
        ' as combo SelectedIndex values, before the per-prescriber fields.
        If Prescribers_Changed Then
            Dim Prescriber_ID As Integer = 0
            Dim Prescriber_Save As Common.Non_SQL.Prescribers_Struc
            ' The Reset_Prescriber record serves as the default for every prescriber field.
            Prescriber_Save = Cmn_NonSQL.Reset_Prescriber

            Compare_Cmn_Config(Config.Common.Presc_State_Format, "PRESC STATE FORMAT", Form1.Presc_State_Format.SelectedIndex.ToString, Default_Config.Common.Presc_State_Format, -99, "")
            Compare_Cmn_Config(Config.Common.Presc_View_Format, "PRESC VIEW FORMAT", Form1.Presc_View_Format.SelectedIndex.ToString, Default_Config.Common.Presc_View_Format, -99, "")

            ' Each edited prescriber is matched to the loaded list by Presc_ID. With no match,
            ' Prescriber_config stays the reset record, so a new prescriber is compared against
            ' that.
            For Pharm_cnt2 = 0 To Prescribers.Count - 1
                Prescriber_ID = Prescribers(Pharm_cnt2).Presc_ID

                Dim Prescriber_config As Common.Non_SQL.Prescribers_Struc
                Prescriber_config = Cmn_NonSQL.Reset_Prescriber
                For Pharm_cnt = 0 To Config.Common.Prescribers.Count - 1
                    If Config.Common.Prescribers(Pharm_cnt).Presc_ID = Prescribers(Pharm_cnt2).Presc_ID Then Prescriber_config = Config.Common.Prescribers(Pharm_cnt)
                Next Pharm_cnt
                ' Compare_Prescribers takes the loaded value first, the edited value third, the
                ' prescriber ID fourth and the default last. This order differs from
                ' Compare_Facilities. The edited ID and title are converted to text, while the
                ' other edited fields are passed as stored.
                Compare_Prescribers(Prescriber_config.Presc_ID, "PRESC ID", Prescribers(Pharm_cnt2).Presc_ID.ToString, Prescriber_ID, Prescriber_Save.Presc_ID)
                Compare_Prescribers(Prescriber_config.Prescriber_Title, "PRESC TITLE", Prescribers(Pharm_cnt2).Prescriber_Title.ToString, Prescriber_ID, Prescriber_Save.Prescriber_Title)
                Compare_Prescribers(Prescriber_config.Prescriber_FirstName, "PRESC FIRSTNAME", Prescribers(Pharm_cnt2).Prescriber_FirstName, Prescriber_ID, Prescriber_Save.Prescriber_FirstName)
                Compare_Prescribers(Prescriber_config.Prescriber_LastName, "PRESC LASTNAME", Prescribers(Pharm_cnt2).Prescriber_LastName, Prescriber_ID, Prescriber_Save.Prescriber_LastName)

                Compare_Prescribers(Prescriber_config.Prescriber_Adr1, "PRESC ADR1", Prescribers(Pharm_cnt2).Prescriber_Adr1, Prescriber_ID, Prescriber_Save.Prescriber_Adr1)
                Compare_Prescribers(Prescriber_config.Prescriber_Adr2, "PRESC ADR2", Prescribers(Pharm_cnt2).Prescriber_Adr2, Prescriber_ID, Prescriber_Save.Prescriber_Adr2)
                Compare_Prescribers(Prescriber_config.Prescriber_City, "PRESC CITY", Prescribers(Pharm_cnt2).Prescriber_City, Prescriber_ID, Prescriber_Save.Prescriber_City)
                Compare_Prescribers(Prescriber_config.Prescriber_State, "PRESC STATE", Prescribers(Pharm_cnt2).Prescriber_State, Prescriber_ID, Prescriber_Save.Prescriber_State)
                Compare_Prescribers(Prescriber_config.Prescriber_Zip, "PRESC ZIP", Prescribers(Pharm_cnt2).Prescriber_Zip, Prescriber_ID, Prescriber_Save.Prescriber_Zip)
                Compare_Prescribers(Prescriber_config.Prescriber_Phone, "PRESC PHONE", Prescribers(Pharm_cnt2).Prescriber_Phone, Prescriber_ID, Prescriber_Save.Prescriber_Phone)
                Compare_Prescribers(Prescriber_config.Prescriber_Fax, "PRESC FAX", Prescribers(Pharm_cnt2).Prescriber_Fax, Prescriber_ID, Prescriber_Save.Prescriber_Fax)
                Compare_Prescribers(Prescriber_config.Prescriber_eMail, "PRESC EMAIL", Prescribers(Pharm_cnt2).Prescriber_eMail, Prescriber_ID, Prescriber_Save.Prescriber_eMail)
            Next Pharm_cnt2
            ' Deleted_Prescribers entries carry an Item_No for the PRESCRIBERS delete and an
            ' Item_Name for the change entry. Here the change entry is added before the command,
            ' the reverse of the other loops. That has no effect, because the two lists are kept
            ' separately.
            For Pharm_cnt = 0 To Deleted_Prescribers.Count - 1
                Individual_Config_Settings.Del_Stmt = "DELETE FROM PRESCRIBERS WHERE VALUEINT = " & Deleted_Prescribers(Pharm_cnt).Item_No.ToString
                Dim temp_config_change As New Common.Non_SQL.Config_Change_Struct
                temp_config_change.Component = "PRESCRIBERS"
                temp_config_change.Sub_Component = Deleted_Prescribers(Pharm_cnt).Item_Name
                temp_config_change.Field = ""
                temp_config_change.Old_Value = ""
                temp_config_change.New_Value = "DELETED !"
                Config_Change_List.Add(temp_config_change)
                Save_Cfg_Cmds.Add(Individual_Config_Settings)
            Next
        End If


        ' --------------- SIG CODES --------------------------------------------------------------
        If SIGS_Changed Then
            ' Grid rows with an empty code or text are skipped, whether the cell is Nothing or
            ' only blanks after Trim. This also skips a blank new-entry row if the grid shows one.
            ' The code is trimmed and upper-cased before comparing, while the text is passed as
            ' typed.
            For Pharm_cnt = 0 To Form1.SIG_Codes.RowCount - 1
                If Not Form1.SIG_Codes.Rows(Pharm_cnt).Cells(0).Value Is Nothing AndAlso Not Form1.SIG_Codes.Rows(Pharm_cnt).Cells(1).Value Is Nothing AndAlso (Form1.SIG_Codes.Rows(Pharm_cnt).Cells(0).Value.ToString.Trim.Length > 0 And Form1.SIG_Codes.Rows(Pharm_cnt).Cells(1).Value.ToString.Trim.Length > 0) Then
                    Dim temp_sig_code As String
                    temp_sig_code = ""
                    ' The loaded text is found where SIG_No equals cell 2. It stays empty for a
                    ' new code, and a later duplicate SIG_No would override an earlier one.
                    For Pharm_cnt2 = 0 To Config.Common.SIGS.Count - 1
                        If Config.Common.SIGS(Pharm_cnt2).SIG_No = Form1.SIG_Codes.Rows(Pharm_cnt).Cells(2).Value Then temp_sig_code = Config.Common.SIGS(Pharm_cnt2).Texte
                    Next Pharm_cnt2
                    ' Compare_SIGS takes the loaded text, the normalised code, the edited text and
                    ' the SIG number as text, in that order.
                    Compare_SIGS(temp_sig_code, Form1.SIG_Codes.Rows(Pharm_cnt).Cells(0).Value.ToString.Trim.ToUpper, Form1.SIG_Codes.Rows(Pharm_cnt).Cells(1).Value.ToString, Form1.SIG_Codes.Rows(Pharm_cnt).Cells(2).Value.ToString)
                End If
            Next Pharm_cnt
            For Pharm_cnt = 0 To Deleted_SIGS.Count - 1
                ' Removed SIG codes are deleted by their upper-cased code, matched against
                ' UPPER(SIG), so the stored case does not matter. Single quotes are doubled for
                ' the SQL literal: a code O'D becomes "... WHERE UPPER(SIG) = 'O''D'". As with
                ' drug forms, no change entry is added.
                Individual_Config_Settings.Del_Stmt = "DELETE FROM SIGS WHERE UPPER(SIG) = '" & Replace(Deleted_SIGS(Pharm_cnt).ToString.ToUpper, "'", "''") & "'"

                Save_Cfg_Cmds.Add(Individual_Config_Settings)
            Next Pharm_cnt


        End If

        ' ---------------------- End of Update Global Config from Server -------------------------

        For Pharm_cnt = 0 To Config.Common.NotFound_Item_List.Count - 1
            ' Names held in each NotFound list are deleted on every call, with no change flag.
            ' Config.Common's list clears rows from CMN_CONFIG and Config.Std's list clears rows
            ' from CONFIG, both still marked "S". ITEM is set to the name each time, so each
            ' queued command carries the item it removes.
            Individual_Config_Settings.Del_Stmt = "DELETE FROM CMN_CONFIG WHERE ITEM = '" & Replace(Config.Common.NotFound_Item_List(Pharm_cnt), "'", "''") & "'"
            Individual_Config_Settings.ITEM = Config.Common.NotFound_Item_List(Pharm_cnt)
            Save_Cfg_Cmds.Add(Individual_Config_Settings)
        Next Pharm_cnt
        For Pharm_cnt = 0 To Config.Std.NotFound_Item_List.Count - 1
            Individual_Config_Settings.Del_Stmt = "DELETE FROM CONFIG WHERE ITEM = '" & Replace(Config.Std.NotFound_Item_List(Pharm_cnt), "'", "''") & "'"
            Individual_Config_Settings.ITEM = Config.Std.NotFound_Item_List(Pharm_cnt)
            Save_Cfg_Cmds.Add(Individual_Config_Settings)
        Next Pharm_cnt
        ' The switch happens only now, so the server-side commands above keep "S". Every
        ' LCL_CONFIG delete that follows is marked local, and any command queued after this point
        ' would inherit "L" too.
        Individual_Config_Settings.Local_Or_Server = "L"
        For Pharm_cnt = 0 To Config.Common.NotFound_LocalItem_List.Count - 1
            Individual_Config_Settings.Del_Stmt = "DELETE FROM LCL_CONFIG WHERE ITEM = '" & Replace(Config.Common.NotFound_LocalItem_List(Pharm_cnt), "'", "''") & "'"
            Individual_Config_Settings.ITEM = Config.Common.NotFound_LocalItem_List(Pharm_cnt)
            Save_Cfg_Cmds.Add(Individual_Config_Settings)
        Next
    End Sub

End Module
