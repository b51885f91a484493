' Turns the state of Form1's report controls into text values and checks each one against the
' loaded configuration, the defaults in Dflt and, for fonts, the Initial_Config baseline, through
' Compare_Config and Manage_Text. The work runs top to bottom in one Sub. It first resets the
' lists, then goes report by report, then rebuilds the RxList field, PRN sheet column and MDC
' field grids, then rewires the QOH handlers, and last sets the buttons. All state is module
' level: Save_Cfg_Cmds, Config_Change_List, the Validating flag and the three "Changed" grid
' flags. Some steps depend on order: time slots are blanked before they are compared, and a grid's
' delete command is queued before its rows are rebuilt.
Imports System.Data.SQLite
Imports Common.Non_SQL
Partial Module Main_Module

    ''' <summary>
    ''' Rebuilds the pending save commands for the current configuration and then sets Save and OK
    ''' from the result. Each report option on Form1 is compared with the value loaded into Config
    ''' and with its default in Dflt. Fonts are compared against Initial_Config instead. The Sub can
    ''' be called repeatedly, and every call starts from empty lists.
    ''' </summary>
    ' Set while Validate_Change_In_Config runs: the time slots it blanks raise Config_Changed,
    ' which would otherwise empty the lists and validate again half way through, queuing the
    ' later items twice.
    Private Validating As Boolean
    ''' <summary>
    ''' Needs Form1's controls, Config, Initial_Config, Dflt and Curr_Cfg_No to be loaded before it
    ''' is called, because every step reads them directly. Nothing is returned; the result is the
    ''' contents of Save_Cfg_Cmds and Config_Change_List and the Enabled state of the two buttons.
    ''' </summary>
    Public Sub Validate_Change_In_Config()
        ' Validating is set before the Try, and only the Finally at the end clears it. Any
        ' Config_Changed event raised by the control writes below therefore sees the flag set for
        ' the whole run.
        Validating = True
        Try

        ' The buttons are disabled before any comparison runs. If a comparison throws, the
        ' exception leaves through the Finally, which only clears Validating, so the buttons stay
        ' disabled rather than keeping a state from an earlier run.
        Form1.Save_Btn.Enabled = False '30th Nov 2023
        Form1.OK_Button.Enabled = False
        ' Save_Cfg_Cmds is the list whose Count decides, at the end, whether Save and OK are
        ' enabled. Grid rebuilds below also add Save_Config_Struc entries to it directly.
        Save_Cfg_Cmds.Clear()
        Config_Change_List.Clear()

        ' Argument order for every Compare_Config call below: stored value, item key, current
        ' value built from the control, default from Dflt, and the report section label. A
        ' checkbox state goes through Boolean.ToString and becomes "True" or "False", so the
        ' stored and default values must use that same spelling to match.
        Compare_Config(Config.Rpt.MAR_Photo, "PHOTO MAR", (Form1.MAR_Patient_Photo.Checked).ToString, Dflt.MAR_Photo, "MAR")
        ' The text box is passed as typed, without Trim, so leading or trailing spaces make it
        ' differ from the stored value.
        Compare_Config(Config.Rpt.Hdr_2_copies, "HEADER 2 COPIES", Form1.Hdr_2_Copies.Text, Dflt.Hdr_2_copies, "2nd Header")
        ' Multi-line header text goes through Manage_Text, which receives the control itself
        ' rather than a string, together with the Config value, the item key and the section
        ' label.
        Manage_Text(Form1.HDR2_Top_Text, Config.Rpt.HDR2_Top, "HDR2 TOP TEXT", "2nd Header")
        Manage_Text(Form1.HDR2_Bot_Text, Config.Rpt.HDR2_Bot, "HDR2 BOT TEXT", "2nd Header")

        '*******************************************************************************************************************
        '**************   I M A G E S                                                                       ****************
        '*******************************************************************************************************************
        Compare_Config(Config.Rpt.HDR2_Top_1_Image, "HDR2 TOP1 IMAGE", Form1.HDR2_Top_Image.Text.Trim().ToString, Dflt.HDR2_Top_1_Image, "2nd Header")
        ' Image paths are trimmed before comparison, so a path with stray spaces compares equal to
        ' the stored one. Calling ToString on a String returns the same text.
        Compare_Config(Config.Rpt.HDR2_Bot_Image, "HDR2 BOT IMAGE", Form1.HDR2_Bot_Image.Text.Trim().ToString, Dflt.HDR2_Bot_Image, "2nd Header")
        ' For fonts the roles change. Initial_Config supplies the baseline and Config supplies the
        ' current value, because the chosen font is read from Config and not from a form control.
        Compare_Config(Initial_Config.Rpt.HDR2_Bot_Font, "HDR2 FONT BOT", Config.Rpt.HDR2_Bot_Font, Dflt.HDR2_Bot_Font, "2nd Header")
        Compare_Config(Initial_Config.Rpt.HDR2_Top_Font, "HDR2 FONT TOP", Config.Rpt.HDR2_Top_Font, Dflt.HDR2_Top_Font, "2nd Header")
        ' Repeat mode is encoded as one letter: "P" when the page option is checked, otherwise
        ' "S". For example, an unchecked HDR2_Top_Page gives "S", which is compared with
        ' Config.Rpt.HDR2_Top_Repeat.
        Dim SaveStr As String                         '---Top Repeat on following pages
        If Form1.HDR2_Top_Page.Checked Then
            SaveStr = "P"
        Else
            SaveStr = "S"
        End If

        ' SaveStr is reused for the bottom repeat, the MAR orientation and the MOR orientation.
        ' Each use assigns it on both branches first, so no earlier value carries over.
        Compare_Config(Config.Rpt.HDR2_Top_Repeat, "HDR2 TOP REPEAT", SaveStr, Dflt.HDR2_Top_Repeat, "2nd Header")

        If Form1.HDR2_Bot_Page.Checked Then
            SaveStr = "P"
        Else
            SaveStr = "S"                         '---Bottom Repeat on following pages
        End If
        ' Same "P"/"S" rule as the top repeat, read from HDR2_Bot_Page.
        Compare_Config(Config.Rpt.HDR2_Bot_Repeat, "HDR2 BOT REPEAT", SaveStr, Dflt.HDR2_Bot_Repeat, "2nd Header")

        '**** GLOBAL_OUT IS_FIELDS
        Compare_Config(Config.Rpt.Med_Formatting, "MED FORMATTING", Form1.Med_Formatting.Text, Dflt.Med_Formatting, "Global")
        '*********************************************************************************************************
        '**********             S E C T I O N    M A R     O U T   F I E L D S                              *********
        '*********************************************************************************************************

        If Form1.MAR_Orientation.SelectedIndex = 0 Then
            ' Only index 0 maps to "P". Every other SelectedIndex, including -1 when nothing is
            ' selected, gives "L".
            SaveStr = "P"
        Else
            SaveStr = "L"
        End If
        ' Orientation is stored as the letter, not the index, so reordering the combo box items
        ' would change which choice counts as "P".
        Compare_Config(Config.Rpt.MAR_Orientation, "MAR ORIENTATION", SaveStr, Dflt.MAR_Orientation, "MAR")
        Compare_Config(Config.Rpt.MAR_Small_Font, "MAR SMALL FONT", (Form1.MAR_Small_Font.Checked).ToString, Dflt.MAR_Small_Font, "MAR")
        ' The allergy section flag follows the same Boolean text rule as the other checkboxes.
        Compare_Config(Config.Rpt.MAR_Allergy_Section, "MAR ALLERGY SECTION", (Form1.Allergy_Section.Checked).ToString, Dflt.MAR_Allergy_Section, "MAR")  ' 21 9/20/24

        ' The blanking must come before the four slot comparisons below so that they compare empty
        ' strings. When MAR_Intake_Other is checked, the typed times are kept and compared as they
        ' are.
        If Not Form1.MAR_Intake_Other.Checked Then
            '---First blank out all time slots except the Other which is checked
            Form1.MAR_Morning.Text = ""
            Form1.Mar_Noon.Text = ""
            Form1.MAR_Evening.Text = ""
            Form1.MAR_Bedtime.Text = ""
        End If
        ' The slot values are read back from the controls after the optional blanking above. With
        ' Other unchecked each of these four calls therefore passes "".
        Compare_Config(Config.Rpt.MAR_Morning, "MAR MORNING", Form1.MAR_Morning.Text, Dflt.MAR_Morning, "MAR")   '46 10/10/23 
        Compare_Config(Config.Rpt.MAR_Noon, "MAR NOON", Form1.Mar_Noon.Text, Dflt.MAR_Noon, "MAR")
        Compare_Config(Config.Rpt.MAR_Evening, "MAR EVENING", Form1.MAR_Evening.Text, Dflt.MAR_Evening, "MAR")
        Compare_Config(Config.Rpt.MAR_Bedtime, "MAR BEDTIME", Form1.MAR_Bedtime.Text, Dflt.MAR_Bedtime, "MAR")

        ' A combo box selection is compared as its index in text form, so no selection gives "-1"
        ' and the stored values must be index strings such as "0" or "2".
        Compare_Config(Config.Rpt.MAR_Sort_Seq, "MAR SORT SEQUENCE", Form1.MAR_Sort_Sequence.SelectedIndex.ToString, Dflt.MAR_Sort_Seq, "MAR")
        Compare_Config(Config.Rpt.MAR_Split_Month, "MAR SPLIT MONTH", (Form1.MAR_Split_Month.Checked).ToString, Dflt.MAR_Split_Month, "MAR")

        Dim Save_Str As String
        ' The first checked option wins, in this order: HOUR, HOUR+DESC, DESC, OTHER. When no
        ' option is checked the result is still "OTHER". For example, if both Hour and Desc were
        ' somehow checked, the result would be "HOUR".
        If Form1.MAR_Intake_Hour.Checked Then
            Save_Str = "HOUR"
        ElseIf Form1.MAR_Intake_Hour_Desc.Checked Then
            Save_Str = "HOUR+DESC"
        ElseIf Form1.MAR_Intake_Desc.Checked Then
            Save_Str = "DESC"
        ElseIf Form1.MAR_Intake_Other.Checked Then '26 10/19/24
            Save_Str = "OTHER"
        Else
            Save_Str = "OTHER"   '47 11/15/24 put this back to other 
        End If
        Compare_Config(Config.Rpt.MAR_Intake, "MAR INTAKE", Save_Str, Dflt.MAR_Intake, "MAR")
        ' Time format is stored as the SelectedIndex text, like the sort sequence.
        Compare_Config(Config.Rpt.MAR_Time_Format, "MAR TIME FORMAT", Form1.MAR_Time_Format.SelectedIndex.ToString, Dflt.MAR_Time_Format, "MAR")
        ' Titles and PRN texts are trimmed before comparison. The Trim call without parentheses is
        ' the same method call.
        Compare_Config(Config.Rpt.MAR_Title, "MAR TITLE", Form1.Mar_Title.Text.Trim, Dflt.MAR_Title, "MAR")
        Compare_Config(Config.Rpt.MAR_PRN_Title, "MAR PRN TITLE", Form1.MAR_PRN_Group_Title.Text.Trim, Dflt.MAR_PRN_Title, "MAR")
        Compare_Config(Config.Rpt.MAR_PRN_Text, "MAR PRN INTAKE TEXT", Form1.MAR_PRN_Text.Text.Trim, Dflt.MAR_PRN_Text, "MAR")

        Compare_Config(Config.Rpt.MAR_NB_Title, "MAR NB TITLE", Form1.MAR_NB_Group_Title.Text.Trim, Dflt.MAR_NB_Title, "MAR")
        ' The block of checkboxes from here on all use the "True"/"False" form. Each key string is
        ' passed exactly as written, so changing a key changes what Compare_Config receives for
        ' that option.
        Compare_Config(Config.Rpt.MAR_Empty_Section, "MAR EMPTY SECTION", (Form1.MAR_Empty_Section_ChkBox.Checked).ToString, Dflt.MAR_Empty_Section, "MAR")
        Compare_Config(Config.Rpt.MAR_Invalid_form, "MAR INVALID FORM", (Form1.MAR_Invalid_Form.Checked).ToString, Dflt.MAR_Invalid_form, "MAR")

        Compare_Config(Config.Rpt.MAR_NIBP_DF, "MAR NIBP DF", (Form1.MAR_NIBP_DF.Checked).ToString, Dflt.MAR_NIBP_DF, "MAR")
        Compare_Config(Config.Rpt.MAR_NIBP_HOLD, "MAR NIBP HOLD", (Form1.MAR_NIBP_HOLD.Checked).ToString, Dflt.MAR_NIBP_HOLD, "MAR")
        Compare_Config(Config.Rpt.MAR_NIBP_NOP, "MAR NIBP NOP", (Form1.MAR_NIBP_NOP.Checked).ToString, Dflt.MAR_NIBP_NOP, "MAR")
        Compare_Config(Config.Rpt.MAR_NIBP_PROFILE, "MAR NIBP PROFILE", (Form1.MAR_NIBP_PROFILE.Checked).ToString, Dflt.MAR_NIBP_PROFILE, "MAR")
        Compare_Config(Config.Rpt.MAR_NIBP_TRT, "MAR NIBP TRT", (Form1.MAR_NIBP_TRT.Checked).ToString, Dflt.MAR_NIBP_TRT, "MAR")
        Compare_Config(Config.Rpt.MAR_0_Refills, "MAR 0 REFILLS", (Form1.MAR_0_Refills.Checked).ToString, Dflt.MAR_0_Refills, "MAR")

        Compare_Config(Config.Rpt.MAR_On_Hold, "MAR ON HOLD", (Form1.MAR_On_Hold.Checked).ToString, Dflt.MAR_On_Hold, "MAR")
        Compare_Config(Config.Rpt.MAR_Profile, "MAR PROFILE", (Form1.MAR_Profile.Checked).ToString, Dflt.MAR_Profile, "MAR")
        Compare_Config(Config.Rpt.MAR_Treatments, "MAR TREATMENTS", (Form1.MAR_Treatments.Checked).ToString, Dflt.MAR_Treatments, "MAR")

        Compare_Config(Config.Rpt.Mar_No_Print, "MAR NO PRINT", (Form1.MAR_No_Print.Checked).ToString, Dflt.Mar_No_Print, "MAR")

        Compare_Config(Config.Rpt.MAR_No_PRN, "MAR NO PRN", (Form1.MAR_No_PRN.Checked).ToString, Dflt.MAR_No_PRN, "MAR")
        Compare_Config(Config.Rpt.MAR_Prescriber, "MAR PRESCRIBER", (Form1.MAR_Prescriber.Checked).ToString, Dflt.MAR_Prescriber, "MAR")
        Compare_Config(Config.Rpt.MAR_Start_End_Dates, "MAR START END DATES", (Form1.MAR_Start_ENd_Dates.Checked).ToString, Dflt.MAR_Start_End_Dates, "MAR")
        Compare_Config(Config.Rpt.MAR_Drug_Desc, "MAR DRUG DESC", (Form1.MAR_Drug_Desc.Checked).ToString, Dflt.MAR_Drug_Desc, "MAR")
        Compare_Config(Config.Rpt.MAR_PRN_Separate_Page, "MAR PRN SEPARATE PAGE", (Form1.MAR_All_PRN_Separate_Page.Checked).ToString, Dflt.MAR_PRN_Separate_Page, "MAR")
        Compare_Config(Config.Rpt.MAR_EACH_PRN_Separate_Page, "MAR EACH PRN SEPARATE PAGE", (Form1.MAR_Each_PRN_SeparatePage.Checked).ToString, Dflt.MAR_EACH_PRN_Separate_Page, "MAR")

        Compare_Config(Config.Rpt.MAR_PRN_With_Others, "MAR PRN WITH OTHERS", (Form1.MAR_PRN_With_Others.Checked).ToString, Dflt.MAR_PRN_With_Others, "MAR")

        Compare_Config(Config.Rpt.MAR_Med_Grouping, "MAR MED GROUPING", (Form1.MAR_Med_Grouping.Checked).ToString, Dflt.MAR_Med_Grouping, "MAR")
        Compare_Config(Config.Rpt.MAR_Split_Packaging, "MAR SPLIT PACKAGING", (Form1.MAR_Split_Packaging.Checked).ToString, Dflt.MAR_Split_Packaging, "MAR")
        Compare_Config(Config.Rpt.MAR_Non_Blister_ALL_Separate, "MAR NON BLISTER ALL SEPARATE", (Form1.MAR_Non_Blister_ALL_Separate.Checked).ToString, Dflt.MAR_Non_Blister_ALL_Separate, "MAR")
        Compare_Config(Config.Rpt.MAR_Non_Blister_Each_Separate, "MAR NON BLISTER EACH SEPARATE", (Form1.MAR_Non_Blister_Each_Separate.Checked).ToString, Dflt.MAR_Non_Blister_Each_Separate, "MAR")
        Compare_Config(Config.Rpt.MAR_Non_Blister_Together, "MAR NON BLISTER TOGETHER", (Form1.MAR_Non_Blister_Together.Checked).ToString, Dflt.MAR_Non_Blister_Together, "MAR")
        Compare_Config(Config.Rpt.MAR_Non_Blister_Apply_PRN, "MAR NON BLISTER APPLY PRN", (Form1.MAR_non_Blister_Apply_PRN.Checked).ToString, Dflt.MAR_Non_Blister_Apply_PRN, "MAR")

        Compare_Config(Config.Rpt.MAR_Med_Qty, "MAR MED QTY", (Form1.MAR_Med_Qty.Checked).ToString, Dflt.MAR_Med_Qty, "MAR")
        Compare_Config(Config.Rpt.MAR_Instr_ASIS, "MAR INSTR ASIS", (Form1.MAR_Instr_ASIS.Checked).ToString, Dflt.MAR_Instr_ASIS, "MAR")
        Compare_Config(Config.Rpt.MAR_Pharm_Address, "MAR PHARM ADDRESS", (Form1.MAR_Pharm_Address.Checked).ToString, Dflt.MAR_Pharm_Address, "MAR")
        Compare_Config(Config.Rpt.MAR_Side_Effects, "MAR SIDE EFFECTS", (Form1.MAR_Side_effects.Checked).ToString, Dflt.MAR_Side_Effects, "MAR")
        Compare_Config(Config.Rpt.MAR_Refills, "MAR REFILLS", (Form1.MAR_Refills.Checked).ToString, Dflt.MAR_Refills, "MAR")
        Compare_Config(Config.Rpt.MAR_Caution, "MAR CAUTION", (Form1.MAR_Caution.Checked).ToString, Dflt.MAR_Caution, "MAR")
        Compare_Config(Config.Rpt.MAR_Desc_No_Meds, "MAR DESC NO MEDS", (Form1.MAR_Times_Empty_No_Meds.Checked).ToString, Dflt.MAR_Desc_No_Meds, "MAR")
        Compare_Config(Config.Rpt.MAR_Brand, "MAR BRAND", (Form1.MAR_Brand.Checked).ToString, Dflt.MAR_Brand, "MAR")
        ' The controlled substance choice is stored as an index string, while the CSA text and
        ' color on the next lines are compared as raw, untrimmed text.
        Compare_Config(Config.Rpt.MAR_Ctrl_Subst, "MAR CTRL SUBST", Form1.MAR_Ctrl_Subst.SelectedIndex.ToString, Dflt.MAR_Ctrl_Subst, "MAR")
        ' Untrimmed: trailing spaces in the CSA text count as a difference.
        Compare_Config(Config.Rpt.MAR_CSA_Text, "MAR CSA TEXT", Form1.MAR_CSA_Text.Text, Dflt.MAR_CSA_Text, "MAR")
        Compare_Config(Config.Rpt.MAR_CSA_EVERY_TIME, "MAR CSA EVERY TIME", (Form1.MAR_CSA_Every_Time.Checked).ToString, Dflt.MAR_CSA_EVERY_TIME, "MAR")
        Compare_Config(Config.Rpt.MAR_CSA_Color, "MAR CSA COLOR", Form1.MAR_CSA_Color.Text, Dflt.MAR_CSA_Color, "MAR")

        ' The automatic flag and the date block repeat flag follow the same checkbox rule.
        Compare_Config(Config.Rpt.MAR_Automatic, "MAR AUTOMATIC", (Form1.MAR_Automatic.Checked).ToString, Dflt.MAR_Automatic, "MAR")
        Compare_Config(Config.Rpt.MAR_Date_Block_Repeat, "MAR DATE BLOCK REPEAT", (Form1.MAR_Repeat_Date_Block.Checked).ToString, Dflt.MAR_Date_Block_Repeat, "MAR")

        Compare_Config(Config.Rpt.MAR_RxNumber, "MAR RX NUMBER", (Form1.MAR_RxNumber.Checked).ToString, Dflt.MAR_RxNumber, "MAR")
        Compare_Config(Config.Rpt.MAR_Main_Ind, "MAR MAIN IND", (Form1.MAR_Main_Ind.Checked).ToString, Dflt.MAR_Main_Ind, "MAR")
        Compare_Config(Config.Rpt.MAR_Logo, "MAR LOGO", (Form1.MAR_Logo.Checked).ToString, Dflt.MAR_Logo, "MAR")
        Compare_Config(Config.Rpt.MAR_Med_Photos, "MAR MED PHOTOS", (Form1.MAR_Med_Photos.Checked).ToString, Dflt.MAR_Med_Photos, "MAR")
        Compare_Config(Config.Rpt.MAR_Address, "MAR ADDRESS", (Form1.MAR_Patient_Adress.Checked).ToString, Dflt.MAR_Address, "MAR")
        Compare_Config(Config.Rpt.MAR_Gender, "MAR GENDER", (Form1.MAR_Gender.Checked).ToString, Dflt.MAR_Gender, "MAR")
        Compare_Config(Config.Rpt.MAR_Comments, "MAR COMMENTS", (Form1.MAR_Comments.Checked).ToString, Dflt.MAR_Comments, "MAR")
        Compare_Config(Config.Rpt.MAR_Birth, "MAR BIRTH", (Form1.MAR_Birth.Checked).ToString, Dflt.MAR_Birth, "MAR")
        Compare_Config(Config.Rpt.MAR_NDC, "MAR NDC", (Form1.MAR_NDC.Checked).ToString, Dflt.MAR_NDC, "MAR")
        Compare_Config(Config.Rpt.MAR_Expiry, "MAR EXPIRY", (Form1.MAR_Expiry.Checked).ToString, Dflt.MAR_Expiry, "MAR")

        ' The unused text is compared untrimmed, while the "no used" choice on the next line is
        ' the combo box's SelectedIndex in text form.
        Compare_Config(Config.Rpt.MAR_Text_Unused, "MAR TEXT UNUSED", Form1.Text_MAR_Unused.Text, Dflt.MAR_Text_Unused, "MAR")
        Compare_Config(Config.Rpt.MAR_No_Used, "MAR NO USED", Form1.MAR_USed_No.SelectedIndex.ToString, Dflt.MAR_No_Used, "MAR")
        Compare_Config(Config.Rpt.MAR_Doctor, "MAR DOCTOR", (Form1.MAR_Doctor.Checked).ToString, Dflt.MAR_Doctor, "MAR")
        ' The key ends in "1", in line with "MAR TOP2 1" on the next line and "MAR BOT1 1" and
        ' "MAR SIG 1" further down.
        Manage_Text(Form1.MAR_Top_Text, Config.Rpt.MAR_Top, "MAR TOP1 1", "MAR")                                '50 4/4/25 changed the name to MARTOP1_1 like the top2 to resolve bug
        Manage_Text(Form1.MAR_Top2_Text, Config.Rpt.MAR_Top_2, "MAR TOP2 1", "MAR")

        '*******************************************************************************************************************
        '**************   I M A G E S                                                                       ****************
        '*******************************************************************************************************************
        Compare_Config(Config.Rpt.MAR_Top_1_Image, "MAR TOP1 IMAGE", Form1.MAR_Top_Image.Text.Trim().ToString, Dflt.MAR_Top_1_Image, "MAR")
        ' Second top image, trimmed like the first.
        Compare_Config(Config.Rpt.MAR_Top_2_Image, "MAR TOP2 IMAGE", Form1.MAR_Top2_Image.Text.Trim().ToString, Dflt.MAR_Top_2_Image, "MAR")
        Manage_Text(Form1.MAR_Bot_Text, Config.Rpt.MAR_Bot, "MAR BOT1 1", "MAR")
        ' Four MAR fonts, each compared as Initial_Config (baseline) against Config (current) with
        ' the Dflt font as default.
        Compare_Config(Initial_Config.Rpt.MAR_Bot_Font, "MAR FONT BOT", Config.Rpt.MAR_Bot_Font, Dflt.MAR_Bot_Font, "MAR")
        Compare_Config(Initial_Config.Rpt.MAR_Top_Font, "MAR FONT TOP", Config.Rpt.MAR_Top_Font, Dflt.MAR_Top_Font, "MAR")
        Compare_Config(Initial_Config.Rpt.MAR_Top2_Font, "MAR FONT TOP2", Config.Rpt.MAR_Top2_Font, Dflt.MAR_Top2_Font, "MAR")
        Compare_Config(Initial_Config.Rpt.MAR_Sig_Font, "MAR FONT SIG", Config.Rpt.MAR_Sig_Font, Dflt.MAR_Sig_Font, "MAR")

        ' The bottom image and the three final texts are trimmed before comparison.
        Compare_Config(Config.Rpt.MAR_Bot_1_Image, "MAR BOT1 IMAGE", Form1.MAR_Bot_Image.Text.Trim().ToString, Dflt.MAR_Bot_1_Image, "MAR")
        Compare_Config(Config.Rpt.MAR_Final_Text1, "MAR FINAL TEXT1", Form1.Final_Text1.Text.Trim().ToString, Dflt.MAR_Final_Text1, "MAR")
        Compare_Config(Config.Rpt.MAR_Final_Text2, "MAR FINAL TEXT2", Form1.Final_Text2.Text.Trim().ToString, Dflt.MAR_Final_Text2, "MAR")
        Compare_Config(Config.Rpt.MAR_Final_Text3, "MAR FINAL TEXT3", Form1.Final_Text3.Text.Trim().ToString, Dflt.MAR_Final_Text3, "MAR")
        ' The final text counts come from the controls' Value property turned into text with
        ' ToString. The stored and default values must be written in that same form to compare
        ' equal.
        Compare_Config(Config.Rpt.MAR_Final_Cnt1, "MAR FINAL CNT1", Form1.Final_Txt_Cnt1.Value.ToString, Dflt.MAR_Final_Cnt1, "MAR")
        Compare_Config(Config.Rpt.MAR_Final_Cnt2, "MAR FINAL CNT2", Form1.Final_Txt_Cnt2.Value.ToString, Dflt.MAR_Final_Cnt2, "MAR")
        Compare_Config(Config.Rpt.MAR_Final_cnt3, "MAR FINAL CNT3", Form1.Final_Txt_Cnt3.Value.ToString, Dflt.MAR_Final_cnt3, "MAR")
        Compare_Config(Config.Rpt.MAR_Final_Image, "MAR FINAL IMAGE", Form1.Final_Image.Text.Trim().ToString, Dflt.MAR_Final_Image, "MAR")
        Compare_Config(Config.Rpt.MAR_Final_Next_Page, "MAR FINAL NEXT PAGE", (Form1.Final_Next_Page.Checked).ToString, Dflt.MAR_Final_Next_Page, "MAR")
        ' The final image height uses the same Value.ToString form as the counts.
        Compare_Config(Config.Rpt.MAR_Final_ImageHeight, "MAR FINAL IMAGE HEIGHT", Form1.MAR_Final_ImageHeight.Value.ToString, Dflt.MAR_Final_ImageHeight, "MAR")
        Compare_Config(Config.Rpt.MAR_Final_PRN_Only, "MAR FINAL PRN ONLY", (Form1.MAR_Final_PRN_Only.Checked).ToString, Dflt.MAR_Final_PRN_Only, "MAR")

        ' Signature text goes through Manage_Text. The signature image path on the next line is
        ' trimmed.
        Manage_Text(Form1.MAR_Sig_Text, Config.Rpt.MAR_Sig, "MAR SIG 1", "MAR")
        Compare_Config(Config.Rpt.MAR_Sig_Image, "MAR SIG IMAGE", Form1.MAR_Sig_Image.Text.Trim().ToString, Dflt.MAR_Sig_Image, "MAR")

        '************ MAR   A L L E R G I E S **************************
        Compare_Config(Config.Rpt.MAR_Allerg_1, "MAR ALLERG 1", Form1.Allergies_1.Text.Trim().ToString, Dflt.MAR_Allerg_1, "MAR")
        ' The three allergy lines are trimmed, so blank padding does not count as a change.
        Compare_Config(Config.Rpt.MAR_Allerg_2, "MAR ALLERG 2", Form1.Allergies_2.Text.Trim().ToString, Dflt.MAR_Allerg_2, "MAR")
        Compare_Config(Config.Rpt.MAR_Allerg_3, "MAR ALLERG 3", Form1.Allergies_3.Text.Trim().ToString, Dflt.MAR_Allerg_3, "MAR")
        '------------------------------------ 10/30/23 SEQ AND ALL MEDS
        Compare_Config(Config.Rpt.MAR_Seq_Meds, "MAR SEQ MEDS", Form1.MAR_Seq_Meds.Value.ToString, Dflt.MAR_Seq_Meds, "MAR")
        Compare_Config(Config.Rpt.MAR_Seq_PRN, "MAR SEQ PRN", Form1.MAR_Seq_PRN.Value.ToString, Dflt.MAR_Seq_PRN, "MAR")
        Compare_Config(Config.Rpt.MAR_Seq_Trt, "MAR SEQ TREATMENT", Form1.MAR_Seq_Trt.Value.ToString, Dflt.MAR_Seq_Trt, "MAR")
        Compare_Config(Config.Rpt.MAR_Seq_Oth, "MAR SEQ OTHER", Form1.MAR_Seq_Oth.Value.ToString, Dflt.MAR_Seq_Oth, "MAR")

        ' Facility and reduced color are the last MAR checkboxes. The POS automatic flag follows
        ' under its own section label.
        Compare_Config(Config.Rpt.MAR_Facility, "MAR FACILITY", (Form1.MAR_Facility.Checked).ToString, Dflt.MAR_Facility, "MAR")
        Compare_Config(Config.Rpt.MAR_Reduce_Color, "MAR REDUCE COLOR", (Form1.MAR_Reduce_Color.Checked).ToString, Dflt.MAR_Reduce_Color, "MAR")
        '*********************************************************************************************************
        '   T O   A V O I D    " V E R Y   V E R Y   W E I R D   B U G" AND PROGRAM CRASH            *********
        '*********************************************************************************************************
        Compare_Config(Config.Rpt.POS_Automatic, "POS AUTOMATIC", (Form1.POS_Automatic.Checked).ToString, Dflt.POS_Automatic, "POS")
        '************  V E R I F I E D   P R E S C R I P T I O N   R E P O R T ************************
        Compare_Config(Config.Rpt.MVR_Automatic, "MVR AUTOMATIC", (Form1.MVR_Automatic.Checked).ToString, Dflt.MVR_Automatic, "Verif Report")
        ' Verification report options use the section label "Verif Report".
        Compare_Config(Config.Rpt.MVR_Split_PAtient, "MVR SPLIT PATIENT", (Form1.MVR_Split_Patient.Checked).ToString, Dflt.MVR_Split_PAtient, "Verif Report")
        ' Top and bottom texts of the verification report go through Manage_Text like the other
        ' report texts.
        Manage_Text(Form1.MVR_TOP, Config.Rpt.MVR_TOP, "MVR TOP", "Verif Report")
        Manage_Text(Form1.MVR_BOT_Text, Config.Rpt.MVR_BOT, "MVR BOT", "Verif Report")
        ' Unlike the MAR and POS image paths, the MVR, MDC, Profile, RxList and PRN sheet image
        ' paths are compared without Trim, so surrounding spaces count as a change.
        Compare_Config(Config.Rpt.MVR_Top_Image, "MVR TOP IMAGE", Form1.MVR_Top_Image.Text, Dflt.MVR_Top_Image, "Verif Report")
        Compare_Config(Config.Rpt.MVR_Bot_Image, "MVR BOT IMAGE", Form1.MVR_Bot_Image.Text, Dflt.MVR_Bot_Image, "Verif Report")
        ' The MVR sort order is an index string, compared the same way as the other sort combos.
        Compare_Config(Config.Rpt.MVR_Med_Sort, "MVR SORT SEQUENCE", Form1.MVR_Sort.SelectedIndex.ToString, Dflt.MVR_Med_Sort, "Verif Report")
        '************  D E L I V E R Y    C H E C K L I S T  ************************
        Manage_Text(Form1.MDC_Top_Text, Config.Rpt.MDC_TOP, "MDC TOP", "Delivery Checklist")
        ' Delivery checklist texts and images. The MDC checkbox options and the MDC field grid are
        ' handled further down.
        Manage_Text(Form1.MDC_Bot_Text, Config.Rpt.MDC_BOT, "MDC BOT", "Delivery Checklist")
        Compare_Config(Config.Rpt.MDC_Top_Image, "MDC TOP IMAGE", Form1.MDC_Top_Image.Text, Dflt.MDC_Top_Image, "Delivery Checklist")
        Compare_Config(Config.Rpt.MDC_Bot_Image, "MDC BOT IMAGE", Form1.MDC_Bot_Image.Text, Dflt.MDC_Bot_Image, "Delivery Checklist")

        ' Forecast report sections are an index string. All Meds and Treatment are checkbox texts.
        Compare_Config(Config.Rpt.MFR_Sections, "MFR SECTIONS", Form1.MFR_Sections.SelectedIndex.ToString, Dflt.MFR_Sections, "Forecast Report")
        Compare_Config(Config.Rpt.MFR_All_Meds, "MFR ALL MEDS", (Form1.MFR_All_Meds.Checked).ToString, Dflt.MFR_All_Meds, "Forecast Report")
        Compare_Config(Config.Rpt.MFR_Treatment, "MFR TREATMENT", (Form1.MFR_Treatment.Checked).ToString, Dflt.MFR_Treatment, "Forecast Report")       '42 4/30/241
        '************  C O N T R O L   D R U G S  ************************
        Compare_Config(Config.Rpt.CtrlDrug_All_Meds, "CTRLDRUG ALL MEDS", (Form1.CtrlDrug_All_Meds.Checked).ToString, Dflt.CtrlDrug_All_Meds, "Ctrl Drug")       '42 4/30/241
        ' The key says CTRLDRUG while the control is CDR_Treatment. Keys and control names are
        ' paired only by this line.
        Compare_Config(Config.Rpt.CtrlDrug_Treatment, "CTRLDRUG TREATMENT", (Form1.CDR_Treatment.Checked).ToString, Dflt.CtrlDrug_Treatment, "Ctrl Drug")       '42 4/30/241
        Compare_Config(Config.Rpt.CtrlDrug_Automatic, "CTRLDRUG AUTOMATIC", (Form1.CtrlDrug_Automatic.Checked).ToString, Dflt.CtrlDrug_Automatic, "Ctrl Drug")       '42 4/30/241

        ' The CSA level is an index string. Box count and box height use Value.ToString.
        Compare_Config(Config.Rpt.CtrlDrug_CSA_Level, "CTRLDRUG CSA LEVEL", Form1.CtrlDrug_CSA_Level.SelectedIndex.ToString, Dflt.CtrlDrug_CSA_Level, "Ctrl Drug")       '24 10/16/24
        Compare_Config(Config.Rpt.CtrlDrug_Nb_Boxes, "CTRLDRUG NB BOXES", Form1.CDR_Nb_Box.Value.ToString, Dflt.CtrlDrug_Nb_Boxes, "Ctrl Drug")       '24 10/16/24
        Compare_Config(Config.Rpt.CtrlDrug_Box_Height, "CTRLDRUG BOX HEIGHT", Form1.CDR_Box_Height.Value.ToString, Dflt.CtrlDrug_Box_Height, "Ctrl Drug")       '24 10/16/24
        '************  S T O R A G E   M E D S  ************************
        Compare_Config(Config.Rpt.CSM_All_Meds, "CSM ALL MEDS", (Form1.CSM_All_Meds.Checked).ToString, Dflt.CSM_All_Meds, "Storage Meds")       '43 4/30/241

        ' Storage meds options use the section label "Storage Meds".
        Compare_Config(Config.Rpt.CSM_Treatment, "CSM TREATMENT", (Form1.CSM_Treatment.Checked).ToString, Dflt.CSM_Treatment, "Storage Meds")       '43 4/30/241
        Compare_Config(Config.Rpt.CSM_Automatic, "CSM AUTOMATIC", (Form1.CSM_Automatic.Checked).ToString, Dflt.CSM_Automatic, "Storage Meds")       '43 4/30/241

        '************  P R O F I L E   R E P O R T  ************************
        Manage_Text(Form1.Profile_Top_Text, Config.Rpt.Profile_TOP, "PROFILE TOP", "Profile Rpt")
        ' Profile report texts and images. Its checkbox options are handled further down under
        ' their own heading.
        Manage_Text(Form1.Profile_Bot_Text, Config.Rpt.Profile_BOT, "PROFILE BOT", "Profile Rpt")
        Compare_Config(Config.Rpt.Profile_Top_Image, "PROFILE TOP IMAGE", Form1.Profile_Top_Image.Text, Dflt.Profile_Top_Image, "Profile Rpt")
        Compare_Config(Config.Rpt.Profile_Bot_Image, "PROFILE BOT IMAGE", Form1.Profile_Bot_Image.Text, Dflt.Profile_Bot_Image, "Profile Rpt")

        '************  R X   L I S T  ************************
        Manage_Text(Form1.RXList_Top_Text, Config.Rpt.Rxlist_TOP, "RXLIST TOP", "Rx List")
        ' RxList texts and images. Its checkbox options follow, then the font and the field grid.
        Manage_Text(Form1.RxList_Bot_Text, Config.Rpt.Rxlist_BOT, "RXLIST BOT", "Rx List")
        Compare_Config(Config.Rpt.Rxlist_Top_Image, "RXLIST TOP IMAGE", Form1.RXList_Top_Image.Text, Dflt.Rxlist_Top_Image, "Rx List")
        Compare_Config(Config.Rpt.Rxlist_Bot_Image, "RXLIST BOT IMAGE", Form1.Rxlist_Bot_Image.Text, Dflt.Rxlist_Bot_Image, "Rx List")
        Compare_Config(Config.Rpt.RXList_Pharm_Adr, "RXLIST PHARM ADR", (Form1.RXList_Pharm_Adr.Checked).ToString, Dflt.RXList_Pharm_Adr, "Rx List")
        Compare_Config(Config.Rpt.RXList_Patient_Adr, "RXLIST PATIENT ADR", (Form1.RXList_Patient_Adr.Checked).ToString, Dflt.RXList_Patient_Adr, "Rx List")
        Compare_Config(Config.Rpt.RXList_Patient_Photo, "RXLIST PATIENT PHOTO", (Form1.RxList_Patient_Photo.Checked).ToString, Dflt.RXList_Patient_Photo, "Rx List")
        Compare_Config(Config.Rpt.RXList_Logo, "RXLIST LOGO", (Form1.RxList_Logo.Checked).ToString, Dflt.RXList_Logo, "Rx List")
        Compare_Config(Config.Rpt.RXList_Allergies, "RXLIST ALLERGIES", (Form1.RXList_Allergies.Checked).ToString, Dflt.RXList_Allergies, "Rx List")
        Compare_Config(Config.Rpt.RXList_Birth, "RXLIST BIRTH", (Form1.RxList_Birth.Checked).ToString, Dflt.RXList_Birth, "Rx List")
        Compare_Config(Config.Rpt.RXList_Gender, "RXLIST GENDER", (Form1.RXList_Gender.Checked).ToString, Dflt.RXList_Gender, "Rx List")
        Compare_Config(Config.Rpt.RXList_Patient_ID, "RXLIST PATIENT ID", (Form1.RXList_Patient_ID.Checked).ToString, Dflt.RXList_Patient_ID, "Rx List")
        ' The RxList Rx number font is a font comparison, so its arguments run Initial_Config
        ' first and Config second.
        Compare_Config(Initial_Config.Rpt.RxList_Rxno_Font, "RXLIST RXNO FONT", Config.Rpt.RxList_Rxno_Font, Dflt.RxList_Rxno_Font, "Rx List")
        Compare_Config(Config.Rpt.RXList_Facility, "RXLIST FACILITY", (Form1.RXList_Facility_Info.Checked).ToString, Dflt.RXList_Facility, "Rx List")
        Compare_Config(Config.Rpt.RXList_Location, "RXLIST LOCATION", (Form1.RXLIST_Location.Checked).ToString, Dflt.RXList_Location, "Rx List")
        Compare_Config(Config.Rpt.RXList_Comments, "RXLIST COMMENTS", (Form1.RXLIST_Comments.Checked).ToString, Dflt.RXList_Comments, "Rx List")
        Compare_Config(Config.Rpt.RXList_All_Meds, "RXLIST ALL MEDS", (Form1.RXList_All_Meds.Checked).ToString, Dflt.RXList_All_Meds, "Rx List")
        Compare_Config(Config.Rpt.RXList_Treatments, "RXLIST TREATMENTS", (Form1.RxList_Treatments.Checked).ToString, Dflt.RXList_Treatments, "Rx List")
        Compare_Config(Config.Rpt.RXList_Totals, "RXLIST TOTALS", (Form1.RxList_Totals.Checked).ToString, Dflt.RXList_Totals, "Rx List")
        Compare_Config(Config.Rpt.RXList_Grouping, "RXLIST GROUPING", (Form1.RxList_Grouping.Checked).ToString, Dflt.RXList_Grouping, "Rx List")
        ' The RxList sort order is an index string, like the other sort combos.
        Compare_Config(Config.Rpt.RXList_Med_Sort, "RXLIST SORT SEQUENCE", Form1.Rx_List_Med_Sort.SelectedIndex.ToString, Dflt.RXList_Med_Sort, "Rx List")
        Compare_Config(Config.Rpt.RxList_Automatic, "RXLIST AUTOMATIC", (Form1.RxList_Automatic.Checked).ToString, Dflt.RxList_Automatic, "Rx List")

        ' These locals are shared by the RxList grid, PRN sheet and MDC blocks below. saverFields
        ' and ORIGFields start empty, and Save_Config_Data is refilled before each Add.
        Dim Error_Server As Boolean                         '20 9/16/24
        Dim saverFields, ORIGFields As String               '20 7/3/24
        Dim Save_Config_Data As Common.Non_SQL.Save_Config_Struc '14 4/26/24
        saverFields = ""                                    '14 4/26/24
        ORIGFields = ""
        ' The grid is examined only when RxList_Fields_Changed is set, so an unchanged grid queues
        ' no delete and no row rebuild.
        If RxList_Fields_Changed Then
            Error_Server = False                            '28 1/1/25
            'WE NEED TO RUN THROUGH ALL OF THE ELEMENTS IN RPTOUT.RxList_OUT AND CHECK FOR A MATCH
            If Not Dflt.RxList_Fields.Count = Form1.RxList_In_Fields.RowCount Then
                ' The row count check comes first, so a grid with more or fewer rows than
                ' Dflt.RxList_Fields skips the row-by-row comparison entirely.
                Error_Server = False
            Else
                ' Each grid row is set against the default entry at the same index, in the same
                ' "row|…" form. The comparison is valid only because both strings use the same
                ' column order: name, width, font, size, style.
                For A = 0 To Form1.RxList_In_Fields.RowCount - 1
                    ' Each row becomes "row|col1|col2|...", starting from column 1, so column 0 is
                    ' left out. An empty (Nothing) cell gives "": under Mono, Rows.Add raises
                    ' RowsAdded before the new row's values are set.
                    saverFields = A.ToString & "|"
                    For B = 1 To Form1.RxList_In_Fields.ColumnCount - 1
                        saverFields = saverFields & CStr(Form1.RxList_In_Fields.Rows(A).Cells(B).Value) & "|"
                    Next B
                    saverFields = saverFields.TrimEnd("|")
                    ' Default row text is built from the Dflt entry. For example, an entry at
                    ' index 2 with name "X", width 80, font "F", size 10 and style "S" gives
                    ' "2|X|80|F|10|S".
                    ORIGFields = A.ToString & "|" & Dflt.RxList_Fields(A).Field_Name & "|" & Dflt.RxList_Fields(A).Field_Width.ToString & "|" & Dflt.RxList_Fields(A).Field_Font & "|" & Dflt.RxList_Fields(A).Font_Size.ToString & "|" & Dflt.RxList_Fields(A).Font_Style
                    If Not saverFields = ORIGFields Then       '---No match
                        Error_Server = False
                    End If
                Next
            End If
            ' The rebuild path first queues one entry whose Del_Stmt removes every 'RXLIST FIELD'
            ' row for Curr_Cfg_No, and only then rebuilds the rows. The delete therefore sits
            ' ahead of the rebuilt rows in Save_Cfg_Cmds.
            If Not Error_Server Then                        '20 908/16/24
                '---Rebuild entire record, dflt_rxlist_out we ignore
                Save_Config_Data.Del_Stmt = "DELETE FROM REPORTING WHERE ITEM = 'RXLIST FIELD' AND CONFIG_NO = " & Curr_Cfg_No.ToString
                ' ITEM is set alongside Del_Stmt so the queued entry names the item it clears.
                Save_Config_Data.ITEM = "RXLIST FIELD"                                      '39 9/27/24
                Save_Cfg_Cmds.Add(Save_Config_Data)
                ' Every grid row is rebuilt, whether or not it matches its default, and each row
                ' is rebuilt in the same string form as the comparison loop above.
                For B = 0 To Form1.RxList_In_Fields.RowCount - 1
                    saverFields = B.ToString & "|"
                    For C = 1 To Form1.RxList_In_Fields.ColumnCount - 1                 '28 1/3/25
                        saverFields = saverFields & CStr(Form1.RxList_In_Fields.Rows(B).Cells(C).Value) & "|"
                    Next C
                    saverFields = saverFields.TrimEnd("|")
                    ' Rows past the end of the defaults have no counterpart, so ORIGFields becomes
                    ' "". For example, with 5 defaults and 6 grid rows, row 5 is compared with ""
                    ' and never matches.
                    If B < Dflt.RxList_Fields.Count Then
                        ORIGFields = B.ToString & "|" & Dflt.RxList_Fields(B).Field_Name & "|" & Dflt.RxList_Fields(B).Field_Width.ToString & "|" & Dflt.RxList_Fields(B).Field_Font & "|" & Dflt.RxList_Fields(B).Font_Size.ToString & "|" & Dflt.RxList_Fields(B).Font_Style
                    Else
                        ORIGFields = ""
                    End If
                    If Not saverFields = ORIGFields Then       '---No match
                        Error_Server = False
                    End If
                    ' Rebuild_Field_Lists gets the row text, the item key and the row index, so
                    ' the index both leads the string and is passed separately.
                    Rebuild_Field_Lists(saverFields, "RXLIST FIELD", B)
                Next B
            ElseIf Config.Rpt.RxList_Fields.Count > 0 Then
                '20 9/16/24
                Save_Config_Data.Del_Stmt = "DELETE FROM REPORTING WHERE ITEM = 'RXLIST FIELD' AND CONFIG_NO = " & Curr_Cfg_No.ToString
                ' This branch queues only the delete, with no rows re-added, and only when Config
                ' already holds RxList fields.
                Save_Config_Data.ITEM = "RXLIST FIELD"
                Save_Cfg_Cmds.Add(Save_Config_Data)
            End If
        End If
        '*******************************************************************************************************************
        '*********   P   R   N       S   H   E   E   T                                                              ***********
        '*******************************************************************************************************************
        Manage_Text(Form1.PRN_Med_Sheet_Bot_Text, Config.Rpt.PRN_Med_Sheet_BOT, "PRN_MED_SHEET BOT", "PRN Sheet")
        ' PRN sheet top and bottom texts go through Manage_Text before the column grid is handled.
        Manage_Text(Form1.PRN_Med_Sheet_Top_Text, Config.Rpt.PRN_Med_Sheet_TOP, "PRN_MED_SHEET TOP", "PRN Sheet")

        ' Like the RxList grid, the column grid is examined only when its flag is set. Here the
        ' delete is always queued first, without the count check used for RxList.
        If PRN_Med_Sheet_Cols_Changed Then
            '15 5/10/24 we need to find out how many rows and columns are in the DataGridView
            '---Rebuild entire record                                                                                '30 9/27/24
            Save_Config_Data.Del_Stmt = "DELETE FROM REPORTING WHERE ITEM = 'PRN_MED_SHEET COLUMNS' AND CONFIG_NO = " & Curr_Cfg_No.ToString
            Save_Config_Data.ITEM = "PRN_MED_SHEET COLUMNS"                                      '39 9/27/24
            Save_Cfg_Cmds.Add(Save_Config_Data)
            ' Each row contributes its first two cells as "cell0|cell1". For example, cells "Date"
            ' and "20" give "Date|20".
            For B = 0 To Form1.PRN_Med_Sheet_Cols.RowCount - 1                          '53 7/17/25 change to Col 1
                ' Both Nothing checks come before the ToString calls, so rows with an empty cell
                ' are skipped instead of throwing NullReferenceException.
                If Not Form1.PRN_Med_Sheet_Cols.Rows(B).Cells(0).Value Is Nothing Then
                    If Not Form1.PRN_Med_Sheet_Cols.Rows(B).Cells(1).Value Is Nothing Then
                        saverFields = Form1.PRN_Med_Sheet_Cols.Rows(B).Cells(0).Value.ToString & "|" & Form1.PRN_Med_Sheet_Cols.Rows(B).Cells(1).Value.ToString    '53 8/5/25 changed to fix bug
                        ' The stored and default arguments are empty strings. The section label
                        ' carries the row index and the extra numeric argument is one higher. For
                        ' example, row 2 gives "PRN_MED_SHEET COLUMNS2" and 3.
                        Compare_Config("", "PRN_MED_SHEET COLUMNS", saverFields, "", "PRN_MED_SHEET COLUMNS" & B.ToString, B + 1, "NEW PRN_MED_SHEET COLUMN")
                    End If
                End If
            Next B
        End If
        ' PRN sheet images are compared untrimmed.
        Compare_Config(Config.Rpt.PRN_Med_Sheet_Top_Image, "PRN_MED_SHEET TOP IMAGE", Form1.PRN_Med_Sheet_Top_Image.Text, Dflt.PRN_Med_Sheet_Top_Image, "PRN Sheet")
        Compare_Config(Config.Rpt.PRN_Med_Sheet_Bot_Image, "PRN_MED_SHEET BOT IMAGE", Form1.PRN_Med_Sheet_Bot_Image.Text, Dflt.PRN_Med_Sheet_Bot_Image, "PRN Sheet")

        ' The All Meds flag for the PRN sheet uses the checkbox text form.
        Compare_Config(Config.Rpt.PRN_Med_Sheet_ALL_Meds, "PRN_MED_SHEET ALL MEDS", (Form1.PRN_Sheet_All_Meds.Checked).ToString, Dflt.PRN_Med_Sheet_ALL_Meds, "PRN Sheet")  '37 9/27/24
        '*******************************************************************************************************************
        '*****   C O N T I N U O U S   A D M I N I S T R A T I O N    R E P O R T                      **********
        '*******************************************************************************************************************
        Compare_Config(Config.Rpt.SCR_CA1_Automatic, "SCR CA 1", (Form1.SCR_CA1.Checked).ToString, Dflt.SCR_CA1_Automatic, "CA")

        '*******************************************************************************************************************
        '*****   D E L I V E R Y   C H E C K L I S T   R E P O R T                                      **********
        '*******************************************************************************************************************
        Compare_Config(Config.Rpt.MDC_Automatic, "MDC AUTOMATIC", (Form1.MDC_Automatic.Checked).ToString, Dflt.MDC_Automatic, "Delivery Checklist")
        ' Delivery checklist options. The MDC field grid below is rebuilt only when
        ' MDC_Fields_Changed is set.
        Compare_Config(Config.Rpt.MDC_Split_Patient, "MDC SPLIT PATIENT", (Form1.MDC_Split_Patient.Checked).ToString, Dflt.MDC_Split_Patient, "Delivery Checklist")
        Compare_Config(Config.Rpt.MDC_Patient_Adress, "MDC PATIENT ADRESS", (Form1.MDC_Patient_Address.Checked).ToString, Dflt.MDC_Patient_Adress, "Delivery Checklist")
        ' The scan of Item_List decides whether a delete is needed. If no "MDC FIELD" entry is
        ' loaded, no delete is queued, but the rows are still rebuilt.
        If MDC_Fields_Changed Then
            '---Rebuild entire record
            Dim Any_MDC_Flds As Boolean = False             '36 9/27/24
            ' The loop does not stop at the first match. It checks every Item_List entry and only
            ' ever sets the flag to True.
            For A = 0 To Config.Rpt.Item_List.Count - 1
                If Config.Rpt.Item_List(A) = "MDC FIELD" Then
                    Any_MDC_Flds = True                     '36 9/27/24
                End If
            Next A                                          '36 9/27/24
            If Any_MDC_Flds Then                            '36 9/27/24
                '---Rebuild entire record
                Save_Config_Data.Del_Stmt = "DELETE FROM REPORTING WHERE ITEM = 'MDC FIELD' AND CONFIG_NO = " & Curr_Cfg_No.ToString
                Save_Config_Data.ITEM = "MDC FIELD"                                      '39 9/27/24
                Save_Cfg_Cmds.Add(Save_Config_Data)
            End If
            ORIGFields = ""
            For A = 0 To Form1.MDC_In_Fields.RowCount - 1
                ' ORIGFields is reused here for the grid's own values, not defaults:
                ' "row|col1|...", with column 0 left out and trailing "|" trimmed. An empty cell
                ' gives "" (a row just added under Mono has no values yet).
                ORIGFields = A.ToString & "|"
                For B = 1 To Form1.MDC_In_Fields.ColumnCount - 1
                    ORIGFields = ORIGFields & CStr(Form1.MDC_In_Fields.Rows(A).Cells(B).Value) & "|"
                Next B
                ORIGFields = ORIGFields.TrimEnd("|")
                ' Every MDC grid row is passed to Rebuild_Field_Lists with the "MDC FIELD" key and
                ' its index. No comparison with defaults is made for these rows.
                Rebuild_Field_Lists(ORIGFields, "MDC FIELD", A)
            Next A
        End If
        '*********************************************************************************************************
        '**********             S E C T I O N    2 n d    H E A D E R      O U T    F I E L D S               *********
        '*********************************************************************************************************
        Compare_Config(Config.Rpt.HDR2_Automatic, "HDR2 AUTOMATIC", (Form1.Hdr_2_Auomatic.Checked).ToString, Dflt.HDR2_Automatic, "2nd Header")

        '*********************************************************************************************************
        '**********             S E C T I O N     P R O F I L E      O U T  F I E L D S                  *********
        '*********************************************************************************************************
        Compare_Config(Config.Rpt.Profile_Automatic, "PROFILE AUTOMATIC", (Form1.Profile_Automatic.Checked).ToString, Dflt.Profile_Automatic, "Profile Rpt")
        ' Profile report checkboxes follow the same "True"/"False" rule.
        Compare_Config(Config.Rpt.Profile_All_Meds, "PROFILE ALL MEDS", (Form1.Profile_All_Meds.Checked).ToString, Dflt.Profile_All_Meds, "Profile Rpt")
        Compare_Config(Config.Rpt.Profile_Signoff, "PROFILE SIGNOFF", (Form1.Profile_Signoff.Checked).ToString, Dflt.Profile_Signoff, "Profile Rpt")
        Compare_Config(Config.Rpt.Profile_Med_Photos, "PROFILE MED PHOTOS", (Form1.Profile_Med_Photos.Checked).ToString, Dflt.Profile_Med_Photos, "Profile Rpt")
        Compare_Config(Config.Rpt.Profile_Patient_Photo, "PROFILE PATIENT PHOTO", (Form1.Profile_Patient_Photo.Checked).ToString, Dflt.Profile_Patient_Photo, "Profile Rpt")
        Compare_Config(Config.Rpt.Profile_Facility, "PROFILE FACILITY", (Form1.Profile_Facility.Checked).ToString, Dflt.Profile_Facility, "Profile Rpt")
        Compare_Config(Config.Rpt.Profile_Totals, "PROFILE TOTALS", (Form1.Profile_Totals.Checked).ToString, Dflt.Profile_Totals, "Profile Rpt")
        Compare_Config(Config.Rpt.Profile_Grouping, "PROFILE GROUPING", (Form1.Profile_Grouping.Checked).ToString, Dflt.Profile_Grouping, "Profile Rpt")
        Compare_Config(Config.Rpt.Profile_Logo, "PROFILE LOGO", (Form1.Profile_Logo.Checked).ToString, Dflt.Profile_Logo, "Profile Rpt")

        '*********************************************************************************************************
        '**********             S E C T I O N     M O R     O U T  F I E L D S                  *********
        '*********************************************************************************************************
        If Form1.MOR_Orientation.SelectedIndex = 0 Then
            ' MOR orientation uses the MAR mapping: index 0 gives "P", any other index, including
            ' -1, gives "L".
            SaveStr = "P"
        Else
            SaveStr = "L"
        End If
        ' The section label for the observation record is "Observation Rcd" on every MOR line.
        Compare_Config(Config.Rpt.MOR_Orientation, "MOR ORIENTATION", SaveStr, Dflt.MOR_Orientation, "Observation Rcd")

        ' The blanking comes before the MOR slot comparisons further down (bedtime, evening,
        ' morning, noon), which read these controls back.
        If Not Form1.MOR_Intake_Other.Checked Then
            '---First blank out all time slots except the Other which is Checked
            Form1.MOR_Morning.Text = ""
            Form1.MOR_Noon.Text = ""
            Form1.MOR_Evening.Text = ""
            Form1.MOR_Bedtime.Text = ""
        End If
        ' Save_Str is cleared, but every branch of the chain below assigns it. As with MAR, no
        ' checked option gives "OTHER".
        Save_Str = ""
        If Form1.MOR_Intake_Hour.Checked Then
            Save_Str = "HOUR"
        ElseIf Form1.MOR_Intake_Hour_Desc.Checked Then
            Save_Str = "HOUR+DESC"
        ElseIf Form1.MOR_Intake_Desc.Checked Then
            Save_Str = "DESC"
        ElseIf Form1.MOR_Intake_Other.Checked Then
            Save_Str = "OTHER"
        Else
            Save_Str = "OTHER"
        End If
        ' The intake mode is compared as the word chosen above, not as a radio button state.
        Compare_Config(Config.Rpt.MOR_Intake, "MOR INTAKE", Save_Str, Dflt.MOR_Intake, "Observation Rcd")

        ' The MOR checkboxes below follow the same text rule. Their order here does not depend on
        ' any earlier step.
        Compare_Config(Config.Rpt.MOR_ALL_Meds, "MOR ALL MEDS", (Form1.MOR_All_Meds.Checked).ToString, Dflt.MOR_ALL_Meds, "Observation Rcd")       '39 4/30/241
        Compare_Config(Config.Rpt.MOR_NIBP_DF, "MOR NIBP DF", (Form1.MOR_NIBP_DF.Checked).ToString, Dflt.MOR_NIBP_DF, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_NIBP_HOLD, "MOR NIBP HOLD", (Form1.MOR_NIBP_HOLD.Checked).ToString, Dflt.MOR_NIBP_HOLD, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_NIBP_NOP, "MOR NIBP NOP", (Form1.MOR_NIBP_NOP.Checked).ToString, Dflt.MOR_NIBP_NOP, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_NIBP_PROFILE, "MOR NIBP PROFILE", (Form1.MOR_NIBP_PROFILE.Checked).ToString, Dflt.MOR_NIBP_PROFILE, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_NIBP_TRT, "MOR NIBP TRT", (Form1.MOR_NIBP_TRT.Checked).ToString, Dflt.MOR_NIBP_TRT, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_Address, "MOR ADDRESS", (Form1.MOR_Patient_Adress.Checked).ToString, Dflt.MOR_Address, "Observation Rcd")
        ' The allergy section flag, then the three trimmed allergy lines.
        Compare_Config(Config.Rpt.MOR_Allergy_Section, "MOR ALLERGY SECTION", (Form1.MOR_Allergy_Section.Checked).ToString, Dflt.MOR_Allergy_Section, "Observation Rcd")  '22 9/20/24 error on config change
        '*********************************************************************************************************
        '------------------------------------ 10/30/23     MOR  A L L E R G I E S  
        '*********************************************************************************************************
        Compare_Config(Config.Rpt.MOR_Allerg_1, "MOR ALLERG 1", Form1.MOR_Allergies_1.Text.Trim().ToString, Dflt.MOR_Allerg_1, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_Allerg_2, "MOR ALLERG 2", Form1.MOR_Allergies_2.Text.Trim().ToString, Dflt.MOR_Allerg_2, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_Allerg_3, "MOR ALLERG 3", Form1.MOR_Allergies_3.Text.Trim().ToString, Dflt.MOR_Allerg_3, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_Automatic, "MOR AUTOMATIC", (Form1.MOR_Automatic.Checked).ToString, Dflt.MOR_Automatic, "Observation Rcd")
        ' Compares the bedtime slot after the optional blanking above, so it passes "" when MOR
        ' Other is unchecked.
        Compare_Config(Config.Rpt.MOR_Bedtime, "MOR BEDTIME", Form1.MOR_Bedtime.Text, Dflt.MOR_Bedtime, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_Birth, "MOR BIRTH", (Form1.MOR_Birth.Checked).ToString, Dflt.MOR_Birth, "Observation Rcd")

        '*******************************************************************************************************************
        '**************   I M A G E S                                                                       ****************
        '*******************************************************************************************************************
        Compare_Config(Config.Rpt.MOR_Bot_1_Image, "MOR BOT1 IMAGE", Form1.MOR_Bot_Image.Text.Trim().ToString, Dflt.MOR_Bot_1_Image, "Observation Rcd")
        ' The MOR bottom font is compared baseline against current, like the other font lines.
        Compare_Config(Initial_Config.Rpt.MOR_Bot_Font, "MOR FONT BOT", Config.Rpt.MOR_Bot_Font, Dflt.MOR_Bot_Font, "Observation Rcd")

        Compare_Config(Config.Rpt.MOR_CSA_Color, "MOR CSA COLOR", Form1.MOR_CSA_Color.Text, Dflt.MOR_CSA_Color, "Observation Rcd")

        Compare_Config(Config.Rpt.MOR_Caution, "MOR CAUTION", (Form1.MOR_Caution.Checked).ToString, Dflt.MOR_Caution, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_Clock, "MOR CLOCK", (Form1.MOR_Clock.Checked).ToString, Dflt.MOR_Clock, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_Comments, "MOR COMMENTS", (Form1.MOR_Comments.Checked).ToString, Dflt.MOR_Comments, "Observation Rcd")
        ' The controlled substance choice is an index string. The CSA color just above is compared
        ' untrimmed.
        Compare_Config(Config.Rpt.MOR_Ctrl_Subst, "MOR CTRL SUBST", Form1.MOR_Ctrl_Subst.SelectedIndex.ToString, Dflt.MOR_Ctrl_Subst, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_Date_Block_Outside, "MOR DATE BLOCK OUTSIDE", (Form1.MOR_Date_Outside.Checked).ToString, Dflt.MOR_Date_Block_Outside, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_Doctor, "MOR DOCTOR", (Form1.MOR_Doctor.Checked).ToString, Dflt.MOR_Doctor, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_Drug_Desc, "MOR DRUG DESC", (Form1.MOR_Drug_Desc.Checked).ToString, Dflt.MOR_Drug_Desc, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_Evening, "MOR EVENING", Form1.MOR_Evening.Text, Dflt.MOR_Evening, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_Expiry, "MOR EXPIRY", (Form1.MOR_Expiry.Checked).ToString, Dflt.MOR_Expiry, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_Facility, "MOR FACILITY", (Form1.MOR_Facility.Checked).ToString, Dflt.MOR_Facility, "Observation Rcd")

        ' Final counts, image height, date block quantities and block size all use Value.ToString.
        Compare_Config(Config.Rpt.MOR_Final_Cnt1, "MOR FINAL CNT1", Form1.MOR_Final_Cnt1.Value.ToString, Dflt.MOR_Final_Cnt1, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_Final_Cnt2, "MOR FINAL CNT2", Form1.MOR_Final_Cnt2.Value.ToString, Dflt.MOR_Final_Cnt2, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_Final_cnt3, "MOR FINAL CNT3", Form1.MOR_Final_Cnt3.Value.ToString, Dflt.MOR_Final_cnt3, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_Final_Image, "MOR FINAL IMAGE", Form1.MOR_Final_Image.Text.Trim().ToString, Dflt.MOR_Final_Image, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_Final_ImageHeight, "MOR FINAL IMAGE HEIGHT", Form1.MOR_Final_ImageHeight.Value.ToString, Dflt.MOR_Final_ImageHeight, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_Final_Next_Page, "MOR FINAL NEXT PAGE", (Form1.MOR_Final_Next_Page.Checked).ToString, Dflt.MOR_Final_Next_Page, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_Final_PRN_Only, "MOR FINAL PRN ONLY", (Form1.MOR_Final_PRN_Only.Checked).ToString, Dflt.MOR_Final_PRN_Only, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_Final_Text1, "MOR FINAL TEXT1", Form1.MOR_Final_Text1.Text.Trim().ToString, Dflt.MOR_Final_Text1, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_Final_Text2, "MOR FINAL TEXT2", Form1.MOR_Final_Text2.Text.Trim().ToString, Dflt.MOR_Final_Text2, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_Final_Text3, "MOR FINAL TEXT3", Form1.MOR_Final_Text3.Text.Trim().ToString, Dflt.MOR_Final_Text3, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_Gender, "MOR GENDER", (Form1.MOR_Gender.Checked).ToString, Dflt.MOR_Gender, "Observation Rcd")
        ' Initials are compared as typed, without Trim.
        Compare_Config(Config.Rpt.MOR_Initials, "MOR INITIALS", Form1.MOR_Initials.Text, Dflt.MOR_Initials, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_Instr_ASIS, "MOR INSTR ASIS", (Form1.MOR_Instr_As_Received.Checked).ToString, Dflt.MOR_Instr_ASIS, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_Int_Time_Date_Block_Qty, "MOR INT TIME DATE BLOCK QTY", Form1.MOR_Int_Time_Date_Block_Qty.Value.ToString, Dflt.MOR_Int_Time_Date_Block_Qty, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_Logo, "MOR LOGO", (Form1.MOR_Logo.Checked).ToString, Dflt.MOR_Logo, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_Main_Ind, "MOR MAIN IND", (Form1.MOR_Main_Ind.Checked).ToString, Dflt.MOR_Main_Ind, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_Med_Date_Block_Qty, "MOR MED DATE BLOCK QTY", Form1.MOR_Med_Date_Block_Qty.Value.ToString, Dflt.MOR_Med_Date_Block_Qty, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_Block_Size, "MOR BLOCK SIZE", Form1.MOR_Block_Size.Value.ToString, Dflt.MOR_Block_Size, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_Med_Grouping, "MOR MED GROUPING", (Form1.MOR_Med_Grouping.Checked).ToString, Dflt.MOR_Med_Grouping, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_Split_Packaging, "MOR SPLIT PACKAGING", (Form1.MOR_Split_Packaging.Checked).ToString, Dflt.MOR_Split_Packaging, "Observation Rcd")  '33 7/21/24
        Compare_Config(Config.Rpt.MOR_Med_Photos, "MOR MED PHOTOS", (Form1.MOR_Med_Photos.Checked).ToString, Dflt.MOR_Med_Photos, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_Med_Qty, "MOR MED QTY", (Form1.MOR_Med_Qty.Checked).ToString, Dflt.MOR_Med_Qty, "Observation Rcd")   '48
        Compare_Config(Config.Rpt.MOR_Morning, "MOR MORNING", Form1.MOR_Morning.Text, Dflt.MOR_Morning, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_NB_Title, "MOR NB TITLE", Form1.MOR_NB_Group_Title.Text.Trim, Dflt.MOR_NB_Title, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_NDC, "MOR NDC", (Form1.MOR_NDC.Checked).ToString, Dflt.MOR_NDC, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_No_PRN, "MOR NO PRN", (Form1.MOR_No_PRN.Checked).ToString, Dflt.MOR_No_PRN, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_Non_Blister_ALL_Separate, "MOR NON BLISTER ALL SEPARATE", (Form1.MOR_Non_Blister_All_Separate.Checked).ToString, Dflt.MOR_Non_Blister_ALL_Separate, "Observation Rcd")  '53 12/19/24
        Compare_Config(Config.Rpt.MOR_Non_Blister_Apply_PRN, "MOR NON BLISTER APPLY PRN", (Form1.MOR_Non_Blister_Apply_PRN.Checked).ToString, Dflt.MOR_Non_Blister_Apply_PRN, "Observation Rcd")  '53 12/19/24
        Compare_Config(Config.Rpt.MOR_Non_Blister_Each_Separate, "MOR NON BLISTER EACH SEPARATE", (Form1.MOR_Non_Blister_Each_Separate.Checked).ToString, Dflt.MOR_Non_Blister_Each_Separate, "Observation Rcd")  '53 12/19/24
        Compare_Config(Config.Rpt.MOR_Noon, "MOR NOON", Form1.MOR_Noon.Text, Dflt.MOR_Noon, "Observation Rcd")
        ' The key "MOR DATE BLOCK" goes with the PRN date block control. Keys are paired with
        ' controls only by these lines.
        Compare_Config(Config.Rpt.MOR_PRN_Date_Block, "MOR DATE BLOCK", (Form1.MOR_PRN_Date_Block.Checked).ToString, Dflt.MOR_PRN_Date_Block, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_PRN_Each_Separate_Page, "MOR EACH PRN SEPARATE PAGE", (Form1.MOR_Each_PRN_Separate.Checked).ToString, Dflt.MOR_PRN_Each_Separate_Page, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_PRN_Separate_Page, "MOR PRN SEPARATE PAGE", (Form1.MOR_All_PRN_Separate.Checked).ToString, Dflt.MOR_PRN_Separate_Page, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_PRN_Text, "MOR PRN TEXT", Form1.MOR_PRN_Text.Text.Trim, Dflt.MOR_PRN_Text, "Observation Rcd")  '41 4/30/241
        Compare_Config(Config.Rpt.MOR_PRN_Title, "MOR PRN TITLE", Form1.MOR_PRN_Group_Title.Text.Trim, Dflt.MOR_PRN_Title, "Observation Rcd")
        ' The key keeps its spelling "ADRESS" as written. Matching depends on the exact key text.
        Compare_Config(Config.Rpt.MOR_Pharm_Address, "MOR PHARM ADRESS", (Form1.MOR_Pharm_Adress.Checked).ToString, Dflt.MOR_Pharm_Address, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_Photo, "MOR PHOTO", (Form1.MOR_photo.Checked).ToString, Dflt.MOR_Photo, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_Prescriber, "MOR PRESCRIBER", (Form1.MOR_Prescriber.Checked).ToString, Dflt.MOR_Prescriber, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_RxNumber, "MOR RX NUMBER", (Form1.MOR_RxNo.Checked).ToString, Dflt.MOR_RxNumber, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_Side_Effects, "MOR SIDE EFFECTS", (Form1.MOR_Side_Effects.Checked).ToString, Dflt.MOR_Side_Effects, "Observation Rcd")
        ' The signature font is compared baseline against current. The signature image path on the
        ' next line is trimmed.
        Compare_Config(Initial_Config.Rpt.MOR_Sig_Font, "MOR FONT SIG", Config.Rpt.MOR_Sig_Font, Dflt.MOR_Sig_Font, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_Sig_Image, "MOR SIG IMAGE", Form1.MOR_Sig_Image.Text.Trim().ToString, Dflt.MOR_Sig_Image, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_Small_Font, "MOR SMALL FONT", (Form1.MOR_Small_Font.Checked).ToString, Dflt.MOR_Small_Font, "Observation Rcd")
        ' The MOR sort sequence and time format are index strings.
        Compare_Config(Config.Rpt.MOR_Sort_Seq, "MOR SORT SEQUENCE", Form1.MOR_Sort_Sequence.SelectedIndex.ToString, Dflt.MOR_Sort_Seq, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_Split_By_Time, "MOR SPLIT BY TIME", (Form1.MOR_Split_By_Time.Checked).ToString, Dflt.MOR_Split_By_Time, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_Start_End_Dates, "MOR START END DATES", (Form1.MOR_Start_End_Dates.Checked).ToString, Dflt.MOR_Start_End_Dates, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_Text_Unused, "MOR TEXT UNUSED", Form1.MOR_Unused_Text.Text, Dflt.MOR_Text_Unused, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_Time_Format, "MOR TIME FORMAT", Form1.MOR_Time_Format.SelectedIndex.ToString, Dflt.MOR_Time_Format, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_Title, "MOR TITLE", Form1.MOR_Title.Text.Trim, Dflt.MOR_Title, "Observation Rcd")
        ' The two top fonts are compared baseline against current, then the two top image paths
        ' are trimmed.
        Compare_Config(Initial_Config.Rpt.MOR_Top2_Font, "MOR FONT TOP2", Config.Rpt.MOR_Top2_Font, Dflt.MOR_Top2_Font, "Observation Rcd")
        Compare_Config(Initial_Config.Rpt.MOR_Top_Font, "MOR FONT TOP", Config.Rpt.MOR_Top_Font, Dflt.MOR_Top_Font, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_Top_1_Image, "MOR TOP1 IMAGE", Form1.MOR_Top_Image.Text.Trim().ToString, Dflt.MOR_Top_1_Image, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_Top_2_Image, "MOR TOP2 IMAGE", Form1.MOR_Top2_Image.Text.Trim().ToString, Dflt.MOR_Top_2_Image, "Observation Rcd")
        Compare_Config(Config.Rpt.MOR_X_Date_Block, "MOR X DATE BLOCK", (Form1.MOR_X_Date_Block.Checked).ToString, Dflt.MOR_X_Date_Block, "Observation Rcd")
        ' The four MOR texts go through Manage_Text, with keys numbered like the MAR ones.
        Manage_Text(Form1.MOR_Top_Text, Config.Rpt.MOR_Top, "MOR TOP1 1", "Observation Rcd")
        Manage_Text(Form1.MOR_Top2_Text, Config.Rpt.MOR_Top_2, "MOR TOP2 1", "Observation Rcd")
        Manage_Text(Form1.MOR_Bot_Text, Config.Rpt.MOR_Bot, "MOR BOT1 1", "Observation Rcd")
        Manage_Text(Form1.MOR_Sig_Text, Config.Rpt.MOR_Sig, "MOR SIG 1", "Observation Rcd")

        '*********************************************************************************************************
        '**********             S E C T I O N     P R N   S H E E T      O U T  F I E L D S                  *********
        '*********************************************************************************************************
        Compare_Config(Config.Rpt.PRN_Sheet_Automatic, "PRN SHEET", (Form1.PRN_Sheet.Checked).ToString, Dflt.PRN_Sheet_Automatic, "PRN Sheet")

        '*********************************************************************************************************
        '**********             S E C T I O N     P O S      O U T  F I E L D S                  *********
        '*********************************************************************************************************
        Compare_Config(Config.Rpt.POS_Address, "POS ADDRESS", (Form1.POS_Addr.Checked).ToString, Dflt.POS_Address, "Phys. Order Sheet")
        ' Physician order sheet checkboxes use the section label "Phys. Order Sheet".
        Compare_Config(Config.Rpt.POS_ALL_Meds, "POS ALL MEDS", (Form1.POS_All_Meds.Checked).ToString, Dflt.POS_ALL_Meds, "Phys. Order Sheet")       '39 4/30/241        
        Compare_Config(Config.Rpt.POS_Birth, "POS BIRTH", (Form1.POS_Birth_Date.Checked).ToString, Dflt.POS_Birth, "Phys. Order Sheet")
        Compare_Config(Config.Rpt.POS_Main_Ind, "POS MAIN IND", (Form1.POS_Main_Ind.Checked).ToString, Dflt.POS_Main_Ind, "Phys. Order Sheet")

        Compare_Config(Config.Rpt.POS_Fill_Date, "POS FILL_DATE", (Form1.POS_Fill_Date.Checked).ToString, Dflt.POS_Fill_Date, "Phys. Order Sheet")
        Compare_Config(Config.Rpt.POS_Batch_Exp, "POS BATCH EXP", (Form1.POS_Batch_EXp.Checked).ToString, Dflt.POS_Batch_Exp, "Phys. Order Sheet")
        Compare_Config(Config.Rpt.POS_Gender, "POS GENDER", (Form1.POS_Gender.Checked).ToString, Dflt.POS_Gender, "Phys. Order Sheet")
        Compare_Config(Config.Rpt.POS_Photo, "POS PHOTO", (Form1.POS_Photo.Checked).ToString, Dflt.POS_Photo, "Phys. Order Sheet")
        ' The POS sort order is an index string.
        Compare_Config(Config.Rpt.POS_Sort, "POS SORT", Form1.POS_Sort.SelectedIndex.ToString, Dflt.POS_Sort, "Phys. Order Sheet")
        Compare_Config(Config.Rpt.POS_Refills, "POS REFILLS", (Form1.POS_Refills.Checked).ToString, Dflt.POS_Refills, "Phys. Order Sheet")

        ' POS fonts are compared baseline against current.
        Compare_Config(Initial_Config.Rpt.POS_Bot_Font, "POS FONT BOT", Config.Rpt.POS_Bot_Font, Dflt.POS_Bot_Font, "Phys. Order Sheet")
        Compare_Config(Initial_Config.Rpt.POS_Top_Font, "POS FONT TOP", Config.Rpt.POS_Top_Font, Dflt.POS_Top_Font, "Phys. Order Sheet")

        '*******************************************************************************************************************
        '*****   2019 FONTS FOR ALL REPORTS                                                  **********
        '*******************************************************************************************************************
        Compare_Config(Initial_Config.Rpt.MVR_Bot_Font, "MVR FONT BOT", Config.Rpt.MVR_Bot_Font, Dflt.MVR_Bot_Font, "Verif Report")
        ' Fonts of the other reports are collected here, each compared baseline against current
        ' with its own section label.
        Compare_Config(Initial_Config.Rpt.MVR_Top_Font, "MVR FONT TOP", Config.Rpt.MVR_Top_Font, Dflt.MVR_Top_Font, "Verif Report")
        Compare_Config(Initial_Config.Rpt.MDC_Bot_Font, "MDC FONT BOT", Config.Rpt.MDC_Bot_Font, Dflt.MDC_Bot_Font, "Delivery Checklist")
        Compare_Config(Initial_Config.Rpt.MDC_Top_Font, "MDC FONT TOP", Config.Rpt.MDC_Top_Font, Dflt.MDC_Top_Font, "Delivery Checklist")
        Compare_Config(Initial_Config.Rpt.Profile_Bot_Font, "PROFILE FONT BOT", Config.Rpt.Profile_Bot_Font, Dflt.Profile_Bot_Font, "Profile Rpt")
        Compare_Config(Initial_Config.Rpt.Profile_Top_Font, "PROFILE FONT TOP", Config.Rpt.Profile_Top_Font, Dflt.Profile_Top_Font, "Profile Rpt")
        Compare_Config(Initial_Config.Rpt.Rxlist_Bot_Font, "RXLIST FONT BOT", Config.Rpt.Rxlist_Bot_Font, Dflt.Rxlist_Bot_Font, "Rx List")
        Compare_Config(Initial_Config.Rpt.RXlist_Top_Font, "RXLIST FONT TOP", Config.Rpt.RXlist_Top_Font, Dflt.RXlist_Top_Font, "Rx List")

        ' PRN sheet fonts follow the same baseline against current rule.
        Compare_Config(Initial_Config.Rpt.PRN_Med_Sheet_Bot_Font, "PRN_MED_SHEET FONT BOT", Config.Rpt.PRN_Med_Sheet_Bot_Font, Dflt.PRN_Med_Sheet_Bot_Font, "PRN Sheet")
        Compare_Config(Initial_Config.Rpt.PRN_Med_Sheet_Top_Font, "PRN_MED_SHEET FONT TOP", Config.Rpt.PRN_Med_Sheet_Top_Font, Dflt.PRN_Med_Sheet_Top_Font, "PRN Sheet")
        ' Dispensed is checked before prescribed, and neither checked gives "NO". For example,
        ' only POS_Prescribed_Qty checked gives "PRESCRIBED".
        If Form1.POS_Qty.Checked Then
            Save_Str = "DISPENSED"
        ElseIf Form1.POS_Prescribed_Qty.Checked Then
            Save_Str = "PRESCRIBED"
        Else
            Save_Str = "NO"
        End If
        ' The quantity mode is compared as the word chosen above.
        Compare_Config(Config.Rpt.POS_Qty, "POS QTY", Save_Str, Dflt.POS_Qty, "Phys. Order Sheet")

        Compare_Config(Config.Rpt.POS_NDC, "POS NDC", (Form1.POS_NDC.Checked).ToString, Dflt.POS_NDC, "Phys. Order Sheet")

        Compare_Config(Config.Rpt.POS_Instr_ASIS, "POS INSTR ASIS", (Form1.POS_Instr_ASIS.Checked).ToString, Dflt.POS_Instr_ASIS, "Phys. Order Sheet")
        Compare_Config(Config.Rpt.POS_Split_By_PResc, "POS SPLIT BY PRESC", (Form1.POS_Split_By_Presc.Checked).ToString, Dflt.POS_Split_By_PResc, "Phys. Order Sheet")
        ' The POS title is compared untrimmed, unlike the MAR and MOR titles.
        Compare_Config(Config.Rpt.POS_Title, "POS TITLE", Form1.POS_Title.Text, Dflt.POS_Title, "Phys. Order Sheet")
        Compare_Config(Config.Rpt.POS_Side_Effects, "POS SIDE EFFECTS", (Form1.POS_Side_Effects.Checked).ToString, Dflt.POS_Side_Effects, "Phys. Order Sheet")
        Compare_Config(Config.Rpt.POS_Allergies, "POS ALLERGIES", (Form1.POS_Allergies.Checked).ToString, Dflt.POS_Allergies, "Phys. Order Sheet")
        Compare_Config(Config.Rpt.POS_RxType, "POS RXTYPE", (Form1.POS_RxType.Checked).ToString, Dflt.POS_RxType, "Phys. Order Sheet")
        Compare_Config(Config.Rpt.POS_Start_End_Dates, "POS START END DATES", (Form1.POS_Start_ENd_DAtes.Checked).ToString, Dflt.POS_Start_End_Dates, "Phys. Order Sheet")
        Compare_Config(Config.Rpt.POS_Med_Photos, "POS MED PHOTOS", (Form1.POS_Med_Photos.Checked).ToString, Dflt.POS_Med_Photos, "Phys. Order Sheet")
        Compare_Config(Config.Rpt.POS_Logo, "POS LOGO", (Form1.POS_logo.Checked).ToString, Dflt.POS_Logo, "Phys. Order Sheet")
        Compare_Config(Config.Rpt.POS_Facility, "POS FACILITY", (Form1.POS_Facility.Checked).ToString, Dflt.POS_Facility, "Phys. Order Sheet")

        Manage_Text(Form1.Pos_Bot_Text, Config.Rpt.POS_Bot, "POS BOT 1", "Phys. Order Sheet")
        ' POS texts go through Manage_Text, then the two POS images, which are trimmed.
        Manage_Text(Form1.POS_Top, Config.Rpt.POS_Top, "POS TOP1 1", "Phys. Order Sheet")

        '*******************************************************************************************************************
        '**************   I M A G E S                                                                       ****************
        '*******************************************************************************************************************
        Compare_Config(Config.Rpt.POS_Top_1_Image, "POS TOP1 IMAGE", Form1.POS_Top_Image.Text.Trim().ToString, Dflt.POS_Top_1_Image, "Phys. Order Sheet")
        Compare_Config(Config.Rpt.POS_Bot_Image, "POS BOT IMAGE", Form1.POS_Bot_Image.Text.Trim().ToString, Dflt.POS_Bot_Image, "Phys. Order Sheet")

        '*******************************************************************************************************************
        '*******************************************************************************************************************
        '   s t a r t   o f   P o s t    R x    O u t     C h e c k l i s t      *****************
        '*******************************************************************************************************************
        Compare_Config(Config.Rpt.POC_Top_Image, "POC TOP IMAGE", Form1.POC_Top_Image.Text.Trim().ToString, Dflt.POC_Top_Image, "Order Checklist")
        ' Order checklist images are trimmed, then its checkboxes follow.
        Compare_Config(Config.Rpt.POC_Bot_Image, "POC BOT IMAGE", Form1.POC_Bot_Image.Text.Trim().ToString, Dflt.POC_Bot_Image, "Order Checklist")
        Compare_Config(Config.Rpt.POC_ALL_Meds, "POC ALL MEDS", (Form1.POC_All_Meds.Checked).ToString, Dflt.POC_ALL_Meds, "Order Checklist")     '41 5/6/241
        Compare_Config(Config.Rpt.POC_Automatic, "POC AUTOMATIC", (Form1.POC_Automatic.Checked).ToString, Dflt.POC_Automatic, "Order Checklist")
        Compare_Config(Config.Rpt.POC_Address, "POC ADDRESS", (Form1.POC_Address.Checked).ToString, Dflt.POC_Address, "Order Checklist")
        Compare_Config(Config.Rpt.POC_Allergies, "POC ALLERGIES", (Form1.POC_Allergies.Checked).ToString, Dflt.POC_Allergies, "Order Checklist")
        Compare_Config(Config.Rpt.POC_Birth, "POC BIRTH", (Form1.POC_Birth.Checked).ToString, Dflt.POC_Birth, "Order Checklist")
        Compare_Config(Config.Rpt.POC_Facility, "POC FACILITY", (Form1.POC_Facility.Checked).ToString, Dflt.POC_Facility, "Order Checklist")

        Compare_Config(Config.Rpt.POC_Fill_Date, "POC FILL_DATE", (Form1.POC_Fill_Date.Checked).ToString, Dflt.POC_Fill_Date, "Order Checklist")
        Compare_Config(Config.Rpt.POC_Gender, "POC GENDER", (Form1.POC_Gender.Checked).ToString, Dflt.POC_Gender, "Order Checklist")
        Compare_Config(Config.Rpt.POC_Photo, "POC PHOTO", (Form1.POC_Photo.Checked).ToString, Dflt.POC_Photo, "Order Checklist")
        Compare_Config(Config.Rpt.POC_Split_By_PResc, "POC SPLIT BY PRESC", (Form1.POC_Split_by_Presc.Checked).ToString, Dflt.POC_Split_By_PResc, "Order Checklist")
        ' The POC title is untrimmed and the POC sort order is an index string.
        Compare_Config(Config.Rpt.POC_Title, "POC TITLE", Form1.POC_Title.Text, Dflt.POC_Title, "Order Checklist")
        Compare_Config(Config.Rpt.POC_Sort, "POC SORT", Form1.POC_Sort.SelectedIndex.ToString, Dflt.POC_Sort, "Order Checklist")

        ' POC fonts are compared baseline against current.
        Compare_Config(Initial_Config.Rpt.POC_Bot_Font, "POC FONT BOT", Config.Rpt.POC_Bot_Font, Dflt.POC_Bot_Font, "Order Checklist")
        Compare_Config(Initial_Config.Rpt.POC_Top_Font, "POC FONT TOP", Config.Rpt.POC_Top_Font, Dflt.POC_Top_Font, "Order Checklist")

        ' POC top and bottom texts go through Manage_Text.
        Manage_Text(Form1.POC_Top, Config.Rpt.POC_Top, "POC TOP TEXT", "Order Checklist")
        Manage_Text(Form1.POC_Bot, Config.Rpt.POC_Bot, "POC BOT TEXT", "Order Checklist")

        '*******************************************************************************************************************
        '   End    o f     P o s t    R x    O u t     C h e c k l i s t        *****************
        '*******************************************************************************************************************
        Compare_Config(Config.Rpt.MVR_All_Meds, "MVR ALL MEDS", (Form1.MVR_All_Meds.Checked).ToString, Dflt.MVR_All_Meds, "Verif Report")     '41 5/6/241
        ' The serial number list options use the section label "Serial Number List".
        Compare_Config(Config.Rpt.SN_List_Automatic, "SN_LIST AUTOMATIC", (Form1.SN_List_Automatic.Checked).ToString, Dflt.SN_List_Automatic, "Serial Number List")      '27 1/3/25

        Compare_Config(Config.Rpt.SNList_Presc, "SN_LIST PRESC", (Form1.SNList_Presc.Checked).ToString, Dflt.SNList_Presc, "Serial Number List")
        Compare_Config(Config.Rpt.SNList_Pack_Expiry, "SN_LIST PACK EXPIRY", (Form1.SNList_Pack_Expiry.Checked).ToString, Dflt.SNList_Pack_Expiry, "Serial Number List")
        Compare_Config(Config.Rpt.SNList_Date_Filled, "SN_LIST DATE FILLED", (Form1.SNList_Date_Filled.Checked).ToString, Dflt.SNList_Date_Filled, "Serial Number List")

        '*******************************************************************************************************************
        '   s t a r t   o f   Q t y   O n   H a n d       C h e c k l i s t      *****************
        '*******************************************************************************************************************
        Compare_Config(Config.Rpt.QOH_Title, "QOH TITLE", Form1.QOH_TITLE.Text.Trim, Dflt.QOH_Title, "Qty on Hand")
        ' Qty on Hand options. The title above is trimmed and the CSA choice below is an index
        ' string.
        Compare_Config(Config.Rpt.QOH_Drug_Desc, "QOH DRUG DESC", (Form1.QOH_DRUG_DESC.Checked).ToString, Dflt.QOH_Drug_Desc, "Qty on Hand")
        Compare_Config(Config.Rpt.QOH_Pharm_Address, "QOH PHARM ADDRESS", (Form1.QOH_PHARM_ADRESS.Checked).ToString, Dflt.QOH_Pharm_Address, "Qty on Hand")
        ' The QOH CSA color on the next line is compared untrimmed.
        Compare_Config(Config.Rpt.QOH_Ctrl_Subst, "QOH CTRL SUBST", Form1.QOH_CSA.SelectedIndex.ToString, Dflt.QOH_Ctrl_Subst, "Qty on Hand")
        Compare_Config(Config.Rpt.QOH_CSA_Color, "QOH CSA COLOR", Form1.QOH_CSA_COLOR.Text, Dflt.QOH_CSA_Color, "Qty on Hand")
        Compare_Config(Config.Rpt.QOH_RxNumber, "QOH RX NUMBER", (Form1.QOH_RXNO.Checked).ToString, Dflt.QOH_RxNumber, "Qty on Hand")
        Compare_Config(Config.Rpt.QOH_Logo, "QOH PHARM LOGO", (Form1.QOH_PHARM_LOGO.Checked).ToString, Dflt.QOH_Logo, "Qty on Hand")
        Compare_Config(Config.Rpt.QOH_Med_Photos, "QOH MED PHOTOS", (Form1.QOH_MED_PHOTO.Checked).ToString, Dflt.QOH_Med_Photos, "Qty on Hand")
        Compare_Config(Config.Rpt.QOH_Photo, "QOH PATIENT PHOTO", (Form1.QOH_PATIENT_PHOTO.Checked).ToString, Dflt.QOH_Photo, "Qty on Hand")
        Compare_Config(Config.Rpt.QOH_Address, "QOH PATIENT ADRESS", (Form1.QOH_PATIENT_ADRESS.Checked).ToString, Dflt.QOH_Address, "Qty on Hand")
        Compare_Config(Config.Rpt.QOH_Gender, "QOH GENDER", (Form1.QOH_GENDER.Checked).ToString, Dflt.QOH_Gender, "Qty on Hand")
        Compare_Config(Config.Rpt.QOH_Comments, "QOH COMMENTS", (Form1.QOH_COMMENTS.Checked).ToString, Dflt.QOH_Comments, "Qty on Hand")
        Compare_Config(Config.Rpt.QOH_Presc, "QOH PRESC", (Form1.QOH_Presc.Checked).ToString, Dflt.QOH_Presc, "Qty on Hand")
        Compare_Config(Config.Rpt.QOH_Birth, "QOH BIRTH", (Form1.QOH_BIRTHDATE.Checked).ToString, Dflt.QOH_Birth, "Qty on Hand")
        Compare_Config(Config.Rpt.QOH_NDC, "QOH NDC", (Form1.QOH_NDC.Checked).ToString, Dflt.QOH_NDC, "Qty on Hand")
        Compare_Config(Config.Rpt.QOH_Facility, "QOH FACILITY", (Form1.QOH_FACILITY.Checked).ToString, Dflt.QOH_Facility, "Qty on Hand")

        ' QOH texts go through Manage_Text. Its images are trimmed and its fonts are compared
        ' baseline against current.
        Manage_Text(Form1.QOH_TOP_TEXT, Config.Rpt.QOH_Top, "QOH TOP", "Qty on Hand")
        Manage_Text(Form1.QOH_BOT_TEXT, Config.Rpt.QOH_Bot, "QOH BOT", "Qty on Hand")
        Compare_Config(Config.Rpt.QOH_Top_1_Image, "QOH TOP IMAGE", Form1.QOH_TOP_IMAGE.Text.Trim().ToString, Dflt.QOH_Top_1_Image, "Qty on Hand")
        Compare_Config(Initial_Config.Rpt.QOH_Bot_Font, "QOH FONT BOT", Config.Rpt.QOH_Bot_Font, Dflt.QOH_Bot_Font, "Qty on Hand")
        Compare_Config(Initial_Config.Rpt.QOH_Top_Font, "QOH FONT TOP", Config.Rpt.QOH_Top_Font, Dflt.QOH_Top_Font, "Qty on Hand")
        Compare_Config(Config.Rpt.QOH_Bot_1_Image, "QOH BOT IMAGE", Form1.QOH_BOT_IMAGE.Text.Trim().ToString, Dflt.QOH_Bot_1_Image, "Qty on Hand")
        Compare_Config(Config.Rpt.QOH_Med_Grouping, "QOH MED GROUPING", (Form1.QOH_Med_Grouping.Checked).ToString, Dflt.QOH_Med_Grouping, "Qty on Hand")
        ' QOH sort sequence is an index string. Split month and split packaging are checkbox
        ' texts.
        Compare_Config(Config.Rpt.QOH_Sort_Sequence, "QOH SORT SEQUENCE", Form1.QOH_Sort_Sequence.SelectedIndex.ToString, Dflt.QOH_Sort_Sequence, "Qty on Hand")     '2018
        Compare_Config(Config.Rpt.QOH_Split_Month, "QOH SPLIT MONTH", (Form1.QOH_Split_Month.Checked).ToString, Dflt.QOH_Split_Month, "Qty on Hand")
        Compare_Config(Config.Rpt.QOH_Split_Packaging, "QOH SPLIT PACKAGING", (Form1.QOH_Split_Packaging.Checked).ToString, Dflt.QOH_Split_Packaging, "Qty on Hand") '53 10/7/25
        ' Removed first so that repeated validations keep one handler each, not one more per call.
        RemoveHandler Form1.QOH_Sort_Sequence.SelectedIndexChanged, AddressOf qoh_Info_Changed
        RemoveHandler Form1.QOH_Split_Month.CheckedChanged, AddressOf qoh_Info_Changed
        ' qoh_Info_Changed is attached only after all the QOH comparisons above have run. Both
        ' controls share the same handler.
        AddHandler Form1.QOH_Sort_Sequence.SelectedIndexChanged, AddressOf qoh_Info_Changed             '51 4/10/24
        AddHandler Form1.QOH_Split_Month.CheckedChanged, AddressOf qoh_Info_Changed                     '51 4/10/24
        '*******************************************************************************************************************
        '   End     o f    Q t y   O n   H a n d       C h e c k l i s t      *****************
        '*******************************************************************************************************************

        '*******************************************************************************************************************
        '               IF WE HAVE ANY RECORDS WE NEED TO SEND (Save_Cfg_Cmds  is populated )

        If Not Form1.Why_OK_Not_Enabled.Visible And Save_Cfg_Cmds.Count > 0 Then   '19 6/27/24
            ' Both buttons are enabled only when the Why_OK_Not_Enabled indicator is hidden and at
            ' least one command is queued. For example, with 3 commands queued but the indicator
            ' visible, both stay disabled.
            Form1.Save_Btn.Enabled = True           '18 4/26/24
            Form1.OK_Button.Enabled = True
        Else
            ' This sets the disabled state again explicitly, so the result depends only on this
            ' final check, not on the reset at the top.
            Form1.Save_Btn.Enabled = False
            Form1.OK_Button.Enabled = False
        End If
        Finally
            ' Clearing the flag in Finally means a comparison that throws still leaves Validating
            ' False, so later Config_Changed events are not held back.
            Validating = False
        End Try

    End Sub

End Module
