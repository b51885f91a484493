' Fills the controls of Form1 from the loaded report settings, one report section after another:
' MAR, MOR, then the smaller reports, ending with QOH. Each value goes into a check box, text box,
' combo index, numeric box or grid row. For the MDC and RxList field grids, the "available" grid
' gets every known field that is not already in the chosen-fields grid. Once the controls are
' filled, Remove_Handlers is called and several change handlers are run directly so that dependent
' controls match the loaded values. After that, fonts and handlers are set, the three
' field-changed flags are cleared and photo visibility is applied.
Imports Zentaza.Cmn_NonSQL
Imports Zentaza.Config

Partial Module Main_Module
    ' Load_Form reads the loaded report settings as Rpt.
    Private ReadOnly Property Rpt As Global.Common.Non_SQL.Reporting_Config_Struc
        Get
            ' Nothing is cached here, so each Rpt use in Load_Form reads Config.Rpt again at the
            ' moment that line runs.
            Return Config.Rpt
        End Get
    End Property
    ''' <summary>
    ''' Assumes Config.Rpt and Config.Common are loaded, and that every list, string and index it
    ''' reads is usable. A Nothing list or string throws on Count or Trim. An index outside a combo
    ''' box's items, or a number outside a NumericUpDown's Minimum to Maximum, throws
    ''' ArgumentOutOfRangeException. Only MOR_Sort_Sequence is guarded against that.
    ''' </summary>
    Public Sub Load_Form()
        ' Works on the Form1 default instance, so every dotted member below is a control on that
        ' form.
        With Form1
            ' Setting Checked or Text from code raises the control's changed event when the value
            ' differs, so any handler already attached can run while the form is being filled.
            .MAR_Patient_Photo.Checked = Rpt.MAR_Photo
            .MAR_Empty_Section_ChkBox.Checked = Rpt.MAR_Empty_Section
            .MAR_Invalid_Form.Checked = Rpt.MAR_Invalid_form
            .MAR_NIBP_DF.Checked = Rpt.MAR_NIBP_DF
            .MAR_NIBP_HOLD.Checked = Rpt.MAR_NIBP_HOLD
            .MAR_NIBP_NOP.Checked = Rpt.MAR_NIBP_NOP
            .MAR_NIBP_PROFILE.Checked = Rpt.MAR_NIBP_PROFILE
            .MAR_NIBP_TRT.Checked = Rpt.MAR_NIBP_TRT

            ' The match ignores case because of ToUpper and finds "HL7" anywhere in the name, so
            ' "Hl7_Link" shows the box. For any other interface, the box is unchecked and hidden
            ' whatever Rpt.MAR_0_Refills holds.
            If Config.Common.Interface_Name.ToUpper.Contains("HL7") Then
                .MAR_0_Refills.Checked = Rpt.MAR_0_Refills
                .MAR_0_Refills.Visible = True
            Else
                .MAR_0_Refills.Checked = False
                .MAR_0_Refills.Visible = False
            End If

            .MAR_On_Hold.Checked = Rpt.MAR_On_Hold
            .MAR_Profile.Checked = Rpt.MAR_Profile
            .MAR_Treatments.Checked = Rpt.MAR_Treatments
            .MAR_No_PRN.Checked = Rpt.MAR_No_PRN
            .MAR_No_Print.Checked = Rpt.Mar_No_Print
            .MAR_Side_effects.Checked = Rpt.MAR_Side_Effects
            .MAR_Refills.Checked = Rpt.MAR_Refills
            .MAR_Caution.Checked = Rpt.MAR_Caution
            .MAR_Pharm_Address.Checked = Rpt.MAR_Pharm_Address
            .MAR_Prescriber.Checked = Rpt.MAR_Prescriber
            .MAR_Start_ENd_Dates.Checked = Rpt.MAR_Start_End_Dates
            ' All three MAR non-blister choices are read as stored. In contrast, the MOR section
            ' below derives its Together box from the two separate flags.
            .MAR_Non_Blister_ALL_Separate.Checked = Rpt.MAR_Non_Blister_ALL_Separate
            .MAR_Non_Blister_Each_Separate.Checked = Rpt.MAR_Non_Blister_Each_Separate
            .MAR_Non_Blister_Together.Checked = Rpt.MAR_Non_Blister_Together

            .MAR_non_Blister_Apply_PRN.Checked = Rpt.MAR_Non_Blister_Apply_PRN
            .MAR_Med_Qty.Checked = Rpt.MAR_Med_Qty
            .MAR_Med_Photos.Checked = Rpt.MAR_Med_Photos

            ' na textboxe sediji
            .MAR_Morning.Text = Rpt.MAR_Morning
            .Mar_Noon.Text = Rpt.MAR_Noon
            .MAR_Evening.Text = Rpt.MAR_Evening
            .MAR_Bedtime.Text = Rpt.MAR_Bedtime
            .Mar_Title.Text = Rpt.MAR_Title

            .MAR_PRN_Group_Title.Text = Rpt.MAR_PRN_Title
            .MAR_NB_Group_Title.Text = Rpt.MAR_NB_Title
            .MAR_PRN_Text.Text = Rpt.MAR_PRN_Text

            .MAR_Patient_Adress.Checked = Rpt.MAR_Address

            .MAR_Birth.Checked = Rpt.MAR_Birth
            .MAR_NDC.Checked = Rpt.MAR_NDC
            .MAR_Expiry.Checked = Rpt.MAR_Expiry
            .MAR_Gender.Checked = Rpt.MAR_Gender
            .MAR_Comments.Checked = Rpt.MAR_Comments
            .MAR_Facility.Checked = Rpt.MAR_Facility
            .Text_MAR_Unused.Text = Rpt.MAR_Text_Unused
            ' Stored as a plain index into the combo items, with no range check.
            .MAR_USed_No.SelectedIndex = Rpt.MAR_No_Used
            .MAR_Doctor.Checked = Rpt.MAR_Doctor
            .MAR_Brand.Checked = Rpt.MAR_Brand

            .MAR_CSA_Color.Text = Rpt.MAR_CSA_Color
            ' The check box is derived from the text rather than stored on its own. "  " trims to
            ' length 0 and gives unchecked, while "CS" gives checked.
            .MAR_CSA_Text_CB.Checked = (Rpt.MAR_CSA_Text.Trim.Length > 0)
            .MAR_CSA_Every_Time.Checked = Rpt.MAR_CSA_EVERY_TIME
            .MAR_CSA_Text.Text = Rpt.MAR_CSA_Text

            .MAR_Ctrl_Subst.SelectedIndex = Rpt.MAR_Ctrl_Subst
            .MAR_Reduce_Color.Checked = Rpt.MAR_Reduce_Color
            .MAR_Drug_Desc.Checked = Rpt.MAR_Drug_Desc
            .MAR_Instr_ASIS.Checked = Rpt.MAR_Instr_ASIS
            .MAR_Times_Empty_No_Meds.Checked = Rpt.MAR_Desc_No_Meds
            .MAR_Automatic.Checked = Rpt.MAR_Automatic

            .MAR_Small_Font.Checked = Rpt.MAR_Small_Font
            .MAR_Repeat_Date_Block.Checked = Rpt.MAR_Date_Block_Repeat
            .MAR_RxNumber.Checked = Rpt.MAR_RxNumber
            .MAR_Main_Ind.Checked = Rpt.MAR_Main_Ind
            .MAR_Logo.Checked = Rpt.MAR_Logo
            .Med_Formatting.Text = Rpt.Med_Formatting
            ' Only the exact string "P" selects item 0. Any other value, including an empty one,
            ' selects item 1.
            If Rpt.MAR_Orientation = "P" Then
                .MAR_Orientation.SelectedIndex = 0
            Else
                .MAR_Orientation.SelectedIndex = 1
            End If

            ' Only the matching radio button is set to True, and the others are not cleared here.
            ' An unknown or empty intake code falls back to the OTHER button, the same as "OTHER"
            ' itself.
            If Rpt.MAR_Intake = "OTHER" Then
                .MAR_Intake_Other.Checked = True
            ElseIf Rpt.MAR_Intake = "HOUR" Then
                .MAR_Intake_Hour.Checked = True
            ElseIf Rpt.MAR_Intake = "DESC" Then
                .MAR_Intake_Desc.Checked = True
            ElseIf Rpt.MAR_Intake = "HOUR+DESC" Then
                .MAR_Intake_Hour_Desc.Checked = True
            Else
                .MAR_Intake_Other.Checked = True
            End If


            ' These indexes are not range-checked, so a stored value beyond the combo's item count
            ' throws.
            .MAR_Time_Format.SelectedIndex = Rpt.MAR_Time_Format
            .MAR_Sort_Sequence.SelectedIndex = Rpt.MAR_Sort_Seq
            ' A NumericUpDown rejects a Value outside its Minimum to Maximum range, so each stored
            ' sequence number must fit the control's limits.
            .MAR_Seq_Meds.Value = Rpt.MAR_Seq_Meds
            .MAR_Seq_Oth.Value = Rpt.MAR_Seq_Oth
            .MAR_Seq_PRN.Value = Rpt.MAR_Seq_PRN
            .MAR_Seq_Trt.Value = Rpt.MAR_Seq_Trt
            .MAR_Med_Grouping.Checked = Rpt.MAR_Med_Grouping
            .MAR_Split_Packaging.Checked = Rpt.MAR_Split_Packaging
            .MAR_Split_Month.Checked = Rpt.MAR_Split_Month
            .Allergy_Section.Checked = Rpt.MAR_Allergy_Section

            ' Each grid is cleared before it is refilled, so loading twice does not duplicate
            ' rows. Each stored string becomes one row, with the value in the first column. An
            ' empty list leaves the grid empty.
            .MAR_Top_Text.Rows.Clear()
            For i = 0 To Rpt.MAR_Top.Count - 1
                .MAR_Top_Text.Rows.Add(Rpt.MAR_Top(i))
            Next
            .MAR_Top2_Text.Rows.Clear()
            For i = 0 To Rpt.MAR_Top_2.Count - 1
                .MAR_Top2_Text.Rows.Add(Rpt.MAR_Top_2(i))
            Next
            .MAR_Bot_Text.Rows.Clear()
            For i = 0 To Rpt.MAR_Bot.Count - 1
                .MAR_Bot_Text.Rows.Add(Rpt.MAR_Bot(i))
            Next

            .MAR_Bot_Image.Text = Rpt.MAR_Bot_1_Image

            .Final_Text1.Text = Rpt.MAR_Final_Text1
            .Final_Text2.Text = Rpt.MAR_Final_Text2
            .Final_Text3.Text = Rpt.MAR_Final_Text3
            ' The same Minimum to Maximum rule applies to these three count boxes and to the image
            ' height at the end of this group.
            .Final_Txt_Cnt1.Value = Rpt.MAR_Final_Cnt1
            .Final_Txt_Cnt2.Value = Rpt.MAR_Final_Cnt2
            .Final_Txt_Cnt3.Value = Rpt.MAR_Final_cnt3
            .Final_Image.Text = Rpt.MAR_Final_Image
            .Final_Next_Page.Checked = Rpt.MAR_Final_Next_Page
            .MAR_Final_PRN_Only.Checked = Rpt.MAR_Final_PRN_Only
            .MAR_Final_ImageHeight.Value = Rpt.MAR_Final_ImageHeight

            .MAR_Sig_Text.Rows.Clear()
            For i = 0 To Rpt.MAR_Sig.Count - 1
                .MAR_Sig_Text.Rows.Add(Rpt.MAR_Sig(i))
            Next

            .Allergies_1.Text = Rpt.MAR_Allerg_1
            .Allergies_2.Text = Rpt.MAR_Allerg_2
            .Allergies_3.Text = Rpt.MAR_Allerg_3

            .MAR_Top_Image.Text = Rpt.MAR_Top_1_Image
            .MAR_Top2_Image.Text = Rpt.MAR_Top_2_Image
            .MAR_Sig_Image.Text = Rpt.MAR_Sig_Image

            .MAR_All_PRN_Separate_Page.Checked = Rpt.MAR_PRN_Separate_Page
            .MAR_Each_PRN_SeparatePage.Checked = Rpt.MAR_EACH_PRN_Separate_Page
            .MAR_PRN_With_Others.Checked = Rpt.MAR_PRN_With_Others


            '* '************ MOR *********************************************************
            .MOR_All_Meds.Checked = Rpt.MOR_ALL_Meds
            ' The MOR section mirrors MAR with its own Rpt members. However, some of its boxes are
            ' derived rather than read, and its sort-sequence index is guarded.
            .MOR_NIBP_DF.Checked = Rpt.MOR_NIBP_DF
            .MOR_NIBP_HOLD.Checked = Rpt.MOR_NIBP_HOLD
            .MOR_NIBP_NOP.Checked = Rpt.MOR_NIBP_NOP
            .MOR_NIBP_PROFILE.Checked = Rpt.MOR_NIBP_PROFILE
            .MOR_NIBP_TRT.Checked = Rpt.MOR_NIBP_TRT
            .MOR_Allergy_Section.Checked = Rpt.MOR_Allergy_Section
            .MOR_Allergies_1.Text = Rpt.MOR_Allerg_1
            .MOR_Allergies_2.Text = Rpt.MOR_Allerg_2
            .MOR_Allergies_3.Text = Rpt.MOR_Allerg_3

            .MOR_All_PRN_Separate.Checked = Rpt.MOR_PRN_Separate_Page
            .MOR_Automatic.Checked = Rpt.MOR_Automatic
            .MOR_Birth.Checked = Rpt.MOR_Birth

            .MOR_Bot_Image.Text = Rpt.MOR_Bot_1_Image

            .MOR_Bot_Text.Rows.Clear()
            For i = 0 To Rpt.MOR_Bot.Count - 1
                .MOR_Bot_Text.Rows.Add(Rpt.MOR_Bot(i))
            Next

            .MOR_Caution.Checked = Rpt.MOR_Caution
            .MOR_Clock.Checked = Rpt.MOR_Clock
            .MOR_Comments.Checked = Rpt.MOR_Comments
            .MOR_CSA_Color.Text = Rpt.MOR_CSA_Color
            .MOR_Ctrl_Subst.SelectedIndex = Rpt.MOR_Ctrl_Subst
            .MOR_Date_Outside.Checked = Rpt.MOR_Date_Block_Outside
            .MOR_Doctor.Checked = Rpt.MOR_Doctor
            .MOR_Drug_Desc.Checked = Rpt.MOR_Drug_Desc
            .MOR_Each_PRN_Separate.Checked = Rpt.MOR_PRN_Each_Separate_Page
            .MOR_Facility.Checked = Rpt.MOR_Facility
            .MOR_Final_Cnt1.Value = Rpt.MOR_Final_Cnt1
            .MOR_Final_Cnt2.Value = Rpt.MOR_Final_Cnt2
            .MOR_Final_Cnt3.Value = Rpt.MOR_Final_cnt3
            .MOR_Final_Image.Text = Rpt.MOR_Final_Image
            .MOR_Final_ImageHeight.Value = Rpt.MOR_Final_ImageHeight
            .MOR_Final_Next_Page.Checked = Rpt.MOR_Final_Next_Page
            .MOR_Final_PRN_Only.Checked = Rpt.MOR_Final_PRN_Only
            .MOR_Final_Text1.Text = Rpt.MOR_Final_Text1
            .MOR_Final_Text2.Text = Rpt.MOR_Final_Text2
            .MOR_Final_Text3.Text = Rpt.MOR_Final_Text3
            .MOR_Initials.Text = Rpt.MOR_Initials
            .MOR_Instr_As_Received.Checked = Rpt.MOR_Instr_ASIS
            .MOR_Int_Time_Date_Block_Qty.Value = Rpt.MOR_Int_Time_Date_Block_Qty

            ' Same mapping as the MAR intake: an unknown or empty code selects the OTHER button.
            If Rpt.MOR_Intake = "OTHER" Then
                .MOR_Intake_Other.Checked = True
            ElseIf Rpt.MOR_Intake = "HOUR" Then
                .MOR_Intake_Hour.Checked = True
            ElseIf Rpt.MOR_Intake = "DESC" Then
                .MOR_Intake_Desc.Checked = True
            ElseIf Rpt.MOR_Intake = "HOUR+DESC" Then
                .MOR_Intake_Hour_Desc.Checked = True
            Else
                .MOR_Intake_Other.Checked = True
            End If
            .MOR_Med_Date_Block_Qty.Value = Rpt.MOR_Med_Date_Block_Qty
            .MOR_Block_Size.Value = Rpt.MOR_Block_Size

            .MOR_Med_Grouping.Checked = Rpt.MOR_Med_Grouping
            .MOR_Split_Packaging.Checked = Rpt.MOR_Split_Packaging
            .MOR_Med_Photos.Checked = Rpt.MOR_Med_Photos
            .MOR_Med_Qty.Checked = Rpt.MOR_Med_Qty
            .MOR_Morning.Text = Rpt.MOR_Morning
            .MOR_Noon.Text = Rpt.MOR_Noon
            .MOR_Evening.Text = Rpt.MOR_Evening
            .MOR_Bedtime.Text = Rpt.MOR_Bedtime
            .MOR_Nb_Group_Title.Text = Rpt.MOR_NB_Title
            .MOR_No_PRN.Checked = Rpt.MOR_No_PRN
            .MOR_Non_Blister_All_Separate.Checked = Rpt.MOR_Non_Blister_ALL_Separate
            .MOR_Non_Blister_Each_Separate.Checked = Rpt.MOR_Non_Blister_Each_Separate
            ' Derived, not read: checked only when neither separate flag is set. For example,
            ' All=False and Each=False gives True, and either flag True gives False.
            .MOR_Non_Blister_Together.Checked = Not Rpt.MOR_Non_Blister_ALL_Separate And Not Rpt.MOR_Non_Blister_Each_Separate
            .MOR_Non_Blister_Apply_PRN.Checked = Rpt.MOR_Non_Blister_Apply_PRN
            If Rpt.MOR_Orientation = "P" Then
                .MOR_Orientation.SelectedIndex = 0
            Else
                .MOR_Orientation.SelectedIndex = 1
            End If
            .MOR_Pharm_Adress.Checked = Rpt.MOR_Pharm_Address
            .MOR_photo.Checked = Rpt.MOR_Photo
            .MOR_Logo.Checked = Rpt.MOR_Logo
            .MOR_Prescriber.Checked = Rpt.MOR_Prescriber
            .MOR_PRN_Date_Block.Checked = Rpt.MOR_PRN_Date_Block
            .MOR_PRN_Group_Title.Text = Rpt.MOR_PRN_Title
            .MOR_PRN_Text.Text = Rpt.MOR_PRN_Text
            .MOR_RxNo.Checked = Rpt.MOR_RxNumber
            .MOR_Side_Effects.Checked = Rpt.MOR_Side_Effects
            .MOR_Sig_Image.Text = Rpt.MOR_Sig_Image
            .MOR_Sig_Text.Rows.Clear()
            For i = 0 To Rpt.MOR_Sig.Count - 1
                .MOR_Sig_Text.Rows.Add(Rpt.MOR_Sig(i))
            Next
            .MOR_Small_Font.Checked = Rpt.MOR_Small_Font
            .MOR_Split_By_Time.Checked = Rpt.MOR_Split_By_Time
            .MOR_Start_End_Dates.Checked = Rpt.MOR_Start_End_Dates
            .MOR_Unused_Text.Text = Rpt.MOR_Text_Unused
            .MOR_Title.Text = Rpt.MOR_Title
            .MOR_Time_Format.SelectedIndex = Rpt.MOR_Time_Format
            .MOR_Top_Image.Text = Rpt.MOR_Top_1_Image
            .MOR_Top_Text.Rows.Clear()
            For i = 0 To Rpt.MOR_Top.Count - 1
                .MOR_Top_Text.Rows.Add(Rpt.MOR_Top(i))
            Next
            .MOR_Top2_Image.Text = Rpt.MOR_Top_2_Image
            .MOR_Top2_Text.Rows.Clear()
            For i = 0 To Rpt.MOR_Top_2.Count - 1
                .MOR_Top2_Text.Rows.Add(Rpt.MOR_Top_2(i))
            Next
            .MOR_X_Date_Block.Checked = Rpt.MOR_X_Date_Block
            ' A stored index outside the combo's items, such as 7 on a three-item list, throws
            ' ArgumentOutOfRangeException. That is caught here and item 0 is selected instead.
            Try
                .MOR_Sort_Sequence.SelectedIndex = Rpt.MOR_Sort_Seq
            Catch ex As Exception
                .MOR_Sort_Sequence.SelectedIndex = 0
            End Try

            .MOR_Patient_Adress.Checked = Rpt.MOR_Address
            .MOR_NDC.Checked = Rpt.MOR_NDC
            .MOR_Expiry.Checked = Rpt.MOR_Expiry
            .MOR_Gender.Checked = Rpt.MOR_Gender
            .MOR_Main_Ind.Checked = Rpt.MOR_Main_Ind
            ' Derived like the non-blister Together box: checked only when PRN items go neither on
            ' one separate page nor each on its own page.
            .MOR_PRN_With_Others.Checked = Not Rpt.MOR_PRN_Separate_Page And Not Rpt.MOR_PRN_Each_Separate_Page
            Remove_MOR_Separate_Checkchanged_Handlers()

            ' The "Automatic" flags of the other reports are plain one-to-one copies.
            .POS_Automatic.Checked = Rpt.POS_Automatic
            .MVR_Automatic.Checked = Rpt.MVR_Automatic
            .SN_List_Automatic.Checked = Rpt.SN_List_Automatic
            .SNList_Presc.Checked = Rpt.SNList_Presc
            .SNList_Pack_Expiry.Checked = Rpt.SNList_Pack_Expiry
            .SNList_Date_Filled.Checked = Rpt.SNList_Date_Filled


            '* ' *************************************************************

            .MDC_Automatic.Checked = Rpt.MDC_Automatic

            .MDC_Split_Patient.Checked = Rpt.MDC_Split_Patient
            .MDC_Patient_Address.Checked = Rpt.MDC_Patient_Adress

            ' Each chosen field becomes a row of position, name, width, font, size and style.
            ' Column 1 holds the name that the available-fields loop below compares against.
            .MDC_In_Fields.Rows.Clear()
            For i = 0 To Rpt.MDC_Fields.Count - 1
                .MDC_In_Fields.Rows.Add(i, Rpt.MDC_Fields(i).Field_Name,
                                        Rpt.MDC_Fields(i).Field_Width,
                                        Rpt.MDC_Fields(i).Field_Font,
                                        Rpt.MDC_Fields(i).Font_Size,
                                        Rpt.MDC_Fields(i).Font_Style)
            Next
            ' The available grid is the known-field list minus the fields already chosen. For
            ' example, known {A, B, C} with chosen {B} gives rows A and C. Every chosen row is
            ' scanned for each known field without stopping early. A name that appears twice in
            ' the known list is added twice.
            .MDC_Avail_Fields.Rows.Clear()
            For i = 0 To Cmn_NonSQL.MDC_Avail_Fields.Length - 1
                Dim Found As Boolean = False
                For i2 = 0 To .MDC_In_Fields.RowCount - 1
                    If .MDC_In_Fields.Rows(i2).Cells(1).Value = Cmn_NonSQL.MDC_Avail_Fields(i) Then
                        Found = True
                    End If
                Next
                If Found = False Then
                    .MDC_Avail_Fields.Rows.Add(Cmn_NonSQL.MDC_Avail_Fields(i))
                End If
            Next


            .RxList_Automatic.Checked = Rpt.RxList_Automatic
            .RXList_Facility_Info.Checked = Rpt.RXList_Facility
            .RXLIST_Location.Checked = Rpt.RXList_Location
            .RXLIST_Comments.Checked = Rpt.RXList_Comments
            .RXList_Gender.Checked = Rpt.RXList_Gender
            .RXList_Patient_ID.Checked = Rpt.RXList_Patient_ID
            .RXList_Patient_Adr.Checked = Rpt.RXList_Patient_Adr
            .RxList_Patient_Photo.Checked = Rpt.RXList_Patient_Photo
            .RXList_Pharm_Adr.Checked = Rpt.RXList_Pharm_Adr

            .RXList_Allergies.Checked = Rpt.RXList_Allergies
            .RxList_Birth.Checked = Rpt.RXList_Birth
            .RXList_All_Meds.Checked = Rpt.RXList_All_Meds

            .RxList_Treatments.Checked = Rpt.RXList_Treatments
            .RxList_Totals.Checked = Rpt.RXList_Totals
            .Rx_List_Med_Sort.SelectedIndex = Rpt.RXList_Med_Sort
            .RxList_Grouping.Checked = Rpt.RXList_Grouping
            .RxList_Logo.Checked = Rpt.RXList_Logo

            Dim ColTemp As New DataGridViewColumn
            ColTemp.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            ColTemp.Visible = False

            .RxList_In_Fields.Rows.Clear()
            ' Same layout as the MDC chosen-fields grid, with the name in column 1 for the
            ' comparison below.
            For i = 0 To Rpt.RxList_Fields.Count - 1
                .RxList_In_Fields.Rows.Add(i, Rpt.RxList_Fields(i).Field_Name,
                                        Rpt.RxList_Fields(i).Field_Width,
                                        Rpt.RxList_Fields(i).Field_Font,
                                        Rpt.RxList_Fields(i).Font_Size,
                                        Rpt.RxList_Fields(i).Font_Style)
            Next

            .RxList_Avail_Fields.Rows.Clear()
            ' Same complement rule as for MDC: known RxList fields not already chosen are listed
            ' as available.
            For i = 0 To Cmn_NonSQL.Rx_List_Avail_Fields.Length - 1
                Dim Found As Boolean = False
                For i2 = 0 To .RxList_In_Fields.RowCount - 1
                    If .RxList_In_Fields.Rows(i2).Cells(1).Value = Cmn_NonSQL.Rx_List_Avail_Fields(i) Then
                        Found = True
                    End If
                Next
                If Found = False Then
                    .RxList_Avail_Fields.Rows.Add(Cmn_NonSQL.Rx_List_Avail_Fields(i))
                End If
            Next

            .Profile_Automatic.Checked = Rpt.Profile_Automatic

            .SCR_CA1.Checked = Rpt.SCR_CA1_Automatic
            .MFR_Sections.SelectedIndex = Rpt.MFR_Sections
            .MFR_All_Meds.Checked = Rpt.MFR_All_Meds
            .MFR_Treatment.Checked = Rpt.MFR_Treatment

            .CtrlDrug_All_Meds.Checked = Rpt.CtrlDrug_All_Meds
            .CDR_Treatment.Checked = Rpt.CtrlDrug_Treatment
            .CtrlDrug_Automatic.Checked = Rpt.CtrlDrug_Automatic
            .CtrlDrug_CSA_Level.SelectedIndex = Rpt.CtrlDrug_CSA_Level
            .CDR_Box_Height.Value = Rpt.CtrlDrug_Box_Height
            ' A stored count of zero or less means "label doses" mode. Minimum is lowered to -1
            ' before Value is set, because a Value below Minimum throws. For example, 0 shows -1,
            ' ticks Labels_Doses and disables the box.
            If Rpt.CtrlDrug_Nb_Boxes <= 0 Then
                .CDR_Nb_Box.Minimum = -1
                .CDR_Nb_Box.Value = -1
                .CDR_Labels_Doses.Checked = True
                .CDR_Nb_Box.Enabled = False

            Else
                ' Raising Minimum to 1 first also lifts a -1 left over from an earlier load up to
                ' 1, so the stored count, for example 4, can then be set. Whether the box is
                ' editable follows Can_Edit.
                .CDR_Nb_Box.Minimum = 1
                .CDR_Nb_Box.Value = Rpt.CtrlDrug_Nb_Boxes
                .CDR_Labels_Doses.Checked = False
                .CDR_Nb_Box.Enabled = Can_Edit

            End If

            .CSM_All_Meds.Checked = Rpt.CSM_All_Meds
            .CSM_Automatic.Checked = Rpt.CSM_Automatic
            .CSM_Treatment.Checked = Rpt.CSM_Treatment

            ' The MVR, MDC, Profile, RxList and PRN sheet text grids use the same clear-then-add
            ' pattern, one string per row.
            .MVR_BOT_Text.Rows.Clear()
            For i = 0 To Rpt.MVR_BOT.Count - 1
                .MVR_BOT_Text.Rows.Add(Rpt.MVR_BOT(i))
            Next
            .MVR_TOP.Rows.Clear()
            For i = 0 To Rpt.MVR_TOP.Count - 1
                .MVR_TOP.Rows.Add(Rpt.MVR_TOP(i))
            Next
            .MVR_Top_Image.Text = Rpt.MVR_Top_Image
            .MVR_Bot_Image.Text = Rpt.MVR_Bot_Image

            .MVR_Sort.SelectedIndex = Rpt.MVR_Med_Sort

            .MDC_Bot_Text.Rows.Clear()
            For i = 0 To Rpt.MDC_BOT.Count - 1
                .MDC_Bot_Text.Rows.Add(Rpt.MDC_BOT(i))
            Next
            .MDC_Top_Text.Rows.Clear()
            For i = 0 To Rpt.MDC_TOP.Count - 1
                .MDC_Top_Text.Rows.Add(Rpt.MDC_TOP(i))
            Next
            .MDC_Top_Image.Text = Rpt.MDC_Top_Image
            .MDC_Bot_Image.Text = Rpt.MDC_Bot_Image

            .Profile_Bot_Text.Rows.Clear()
            For i = 0 To Rpt.Profile_BOT.Count - 1
                .Profile_Bot_Text.Rows.Add(Rpt.Profile_BOT(i))
            Next
            .Profile_Top_Text.Rows.Clear()
            For i = 0 To Rpt.Profile_TOP.Count - 1
                .Profile_Top_Text.Rows.Add(Rpt.Profile_TOP(i))
            Next
            .Profile_Top_Image.Text = Rpt.Profile_Top_Image
            .Profile_Bot_Image.Text = Rpt.Profile_Bot_Image
            .RxList_Bot_Text.Rows.Clear()
            For i = 0 To Rpt.Rxlist_BOT.Count - 1
                .RxList_Bot_Text.Rows.Add(Rpt.Rxlist_BOT(i))
            Next
            .RXList_Top_Text.Rows.Clear()
            For i = 0 To Rpt.Rxlist_TOP.Count - 1
                .RXList_Top_Text.Rows.Add(Rpt.Rxlist_TOP(i))
            Next
            .RXList_Top_Image.Text = Rpt.Rxlist_Top_Image
            .Rxlist_Bot_Image.Text = Rpt.Rxlist_Bot_Image

            .PRN_Med_Sheet_Bot_Text.Rows.Clear()
            For i = 0 To Rpt.PRN_Med_Sheet_BOT.Count - 1
                .PRN_Med_Sheet_Bot_Text.Rows.Add(Rpt.PRN_Med_Sheet_BOT(i))
            Next
            .PRN_Med_Sheet_Top_Text.Rows.Clear()
            For i = 0 To Rpt.PRN_Med_Sheet_TOP.Count - 1
                .PRN_Med_Sheet_Top_Text.Rows.Add(Rpt.PRN_Med_Sheet_TOP(i))
            Next
            .PRN_Med_Sheet_Cols.Rows.Clear()
            For i = 0 To Rpt.PRN_Med_Sheet_Columns.Count - 1
                ' This grid has only two columns, name and width, with no position column, unlike
                ' the MDC and RxList field grids.
                .PRN_Med_Sheet_Cols.Rows.Add(Rpt.PRN_Med_Sheet_Columns(i).Field_Name,
                                             Rpt.PRN_Med_Sheet_Columns(i).Field_Width)
            Next
            .PRN_Med_Sheet_Top_Image.Text = Rpt.PRN_Med_Sheet_Top_Image
            .PRN_Med_Sheet_Bot_Image.Text = Rpt.PRN_Med_Sheet_Bot_Image
            .PRN_Sheet_All_Meds.Checked = Rpt.PRN_Med_Sheet_ALL_Meds
            .PRN_Sheet.Checked = Rpt.PRN_Sheet_Automatic

            .POS_Addr.Checked = Rpt.POS_Address
            .POS_All_Meds.Checked = Rpt.POS_ALL_Meds
            .POS_Birth_Date.Checked = Rpt.POS_Birth
            .POS_Facility.Checked = Rpt.POS_Facility

            .POS_Main_Ind.Checked = Rpt.POS_Main_Ind

            .POS_Fill_Date.Checked = Rpt.POS_Fill_Date
            .POS_Batch_EXp.Checked = Rpt.POS_Batch_Exp

            .POS_Gender.Checked = Rpt.POS_Gender
            .POS_Photo.Checked = Rpt.POS_Photo
            .POS_logo.Checked = Rpt.POS_Logo
            .POS_Refills.Checked = Rpt.POS_Refills
            .POS_Split_By_Presc.Checked = Rpt.POS_Split_By_PResc
            .POS_Title.Text = Rpt.POS_Title
            .POS_Med_Photos.Checked = Rpt.POS_Med_Photos
            ' "DISPENSED" selects the dispensed-quantity box and "PRESCRIBED" selects the
            ' prescribed one. Any other value, including an empty one, selects the no-quantity
            ' box.
            If Rpt.POS_Qty = "DISPENSED" Then
                .POS_Qty.Checked = True
            ElseIf Rpt.POS_Qty = "PRESCRIBED" Then
                .POS_Prescribed_Qty.Checked = True
            Else
                .POS_No_Qty.Checked = True
            End If

            .POS_Instr_ASIS.Checked = Rpt.POS_Instr_ASIS
            .POS_NDC.Checked = Rpt.POS_NDC
            .POS_Allergies.Checked = Rpt.POS_Allergies
            .POS_Side_Effects.Checked = Rpt.POS_Side_Effects
            .POS_RxType.Checked = Rpt.POS_RxType
            .POS_Start_ENd_DAtes.Checked = Rpt.POS_Start_End_Dates

            .POS_Sort.SelectedIndex = Rpt.POS_Sort

            .POS_Top_Image.Text = Rpt.POS_Top_1_Image
            .POS_Top.Rows.Clear()
            For i = 0 To Rpt.POS_Top.Count - 1
                .POS_Top.Rows.Add(Rpt.POS_Top(i))
            Next


            .POS_Bot_Image.Text = Rpt.POS_Bot_Image
            .Pos_Bot_Text.Rows.Clear()
            For i = 0 To Rpt.POS_Bot.Count - 1
                .Pos_Bot_Text.Rows.Add(Rpt.POS_Bot(i))
            Next


            .POC_Automatic.Checked = Rpt.POC_Automatic
            .POC_All_Meds.Checked = Rpt.POC_ALL_Meds
            .POC_Split_by_Presc.Checked = Rpt.POC_Split_By_PResc
            .POC_Title.Text = Rpt.POC_Title
            .POC_Sort.SelectedIndex = Rpt.POC_Sort
            .POC_All_Meds.Checked = Rpt.POC_ALL_Meds
            .POC_Birth.Checked = Rpt.POC_Birth
            .POC_Facility.Checked = Rpt.POC_Facility
            .POC_Fill_Date.Checked = Rpt.POC_Fill_Date
            .POC_Gender.Checked = Rpt.POC_Gender
            .POC_Photo.Checked = Rpt.POC_Photo
            .POC_Address.Checked = Rpt.POC_Address
            .POC_Allergies.Checked = Rpt.POC_Allergies
            .POC_Top_Image.Text = Rpt.POC_Top_Image
            .POC_Bot_Image.Text = Rpt.POC_Bot_Image
            .POC_Top.Rows.Clear()
            For i = 0 To Rpt.POC_Top.Count - 1
                .POC_Top.Rows.Add(Rpt.POC_Top(i))
            Next
            .POC_Bot.Rows.Clear()
            For i = 0 To Rpt.POC_Bot.Count - 1
                .POC_Bot.Rows.Add(Rpt.POC_Bot(i))
            Next

            .MVR_All_Meds.Checked = Rpt.MVR_All_Meds
            .MVR_Split_Patient.Checked = Rpt.MVR_Split_PAtient
            .Profile_All_Meds.Checked = Rpt.Profile_All_Meds
            .Profile_Signoff.Checked = Rpt.Profile_Signoff

            .Profile_Med_Photos.Checked = Rpt.Profile_Med_Photos
            .Profile_Patient_Photo.Checked = Rpt.Profile_Patient_Photo
            .Profile_Facility.Checked = Rpt.Profile_Facility
            .Profile_Totals.Checked = Rpt.Profile_Totals
            .Profile_Grouping.Checked = Rpt.Profile_Grouping
            .Profile_Logo.Checked = Rpt.Profile_Logo

            .Hdr_2_Auomatic.Checked = Rpt.HDR2_Automatic

            ' The stored copies value is matched against the combo's items by equality. If nothing
            ' matches, SelectedIndex is -1, so the first item is chosen and automatic printing is
            ' switched off. This overrides the flag just loaded above, so these two steps must
            ' stay in this order.
            .Hdr_2_Copies.SelectedItem = Rpt.Hdr_2_copies
            If .Hdr_2_Copies.SelectedIndex < 0 Then
                .Hdr_2_Copies.SelectedIndex = 0
                .Hdr_2_Auomatic.Checked = False
            End If

            .HDR2_Bot_Text.Rows.Clear()
            For i = 0 To Rpt.HDR2_Bot.Count - 1
                .HDR2_Bot_Text.Rows.Add(Rpt.HDR2_Bot(i))
            Next
            .HDR2_Top_Text.Rows.Clear()
            For i = 0 To Rpt.HDR2_Top.Count - 1
                .HDR2_Top_Text.Rows.Add(Rpt.HDR2_Top(i))
            Next
            .HDR2_Top_Image.Text = Rpt.HDR2_Top_1_Image
            .HDR2_Bot_Image.Text = Rpt.HDR2_Bot_Image

            ' One stored code drives each pair of boxes. "P" ticks the page box, "S" ticks the
            ' section box, and any other value leaves both unticked.
            .HDR2_Top_Page.Checked = Rpt.HDR2_Top_Repeat = "P"
            .HDR2_Top_Section.Checked = Rpt.HDR2_Top_Repeat = "S"
            .HDR2_Bot_Page.Checked = Rpt.HDR2_Bot_Repeat = "P"
            .HDR2_Bot_Section.Checked = Rpt.HDR2_Bot_Repeat = "S"

            ' This reads the text box filled from MAR_Final_Image earlier, so it must run after
            ' that assignment. A path that is blank after trimming hides the height label and box.
            If .Final_Image.Text.Trim.Length > 0 Then
                .Final_Image_Height_Lbl.Visible = True
                .MAR_Final_ImageHeight.Visible = True
            Else
                .Final_Image_Height_Lbl.Visible = False
                .MAR_Final_ImageHeight.Visible = False
            End If

            ' Same visibility rule for the MOR final image, based on the text set from
            ' MOR_Final_Image above.
            If .MOR_Final_Image.Text.Trim.Length > 0 Then
                .MOR_Final_ImageHeight_Lbl.Visible = True
                .MOR_Final_ImageHeight.Visible = True
            Else
                .MOR_Final_ImageHeight_Lbl.Visible = False
                .MOR_Final_ImageHeight.Visible = False
            End If

            .QOH_PATIENT_PHOTO.Checked = Rpt.QOH_Photo
            .QOH_PHARM_ADRESS.Checked = Rpt.QOH_Pharm_Address
            .QOH_MED_PHOTO.Checked = Rpt.QOH_Med_Photos
            .QOH_TITLE.Text = Rpt.QOH_Title
            .QOH_PATIENT_ADRESS.Checked = Rpt.QOH_Address
            .QOH_BIRTHDATE.Checked = Rpt.QOH_Birth
            .QOH_NDC.Checked = Rpt.QOH_NDC
            .QOH_GENDER.Checked = Rpt.QOH_Gender
            .QOH_COMMENTS.Checked = Rpt.QOH_Comments
            .QOH_Presc.Checked = Rpt.QOH_Presc
            .QOH_FACILITY.Checked = Rpt.QOH_Facility
            .QOH_CSA_COLOR.Text = Rpt.QOH_CSA_Color
            ' The QOH controlled-substance and sort combos are set by index without a guard, like
            ' the MAR ones.
            .QOH_CSA.SelectedIndex = Rpt.QOH_Ctrl_Subst
            .QOH_DRUG_DESC.Checked = Rpt.QOH_Drug_Desc
            .QOH_RXNO.Checked = Rpt.QOH_RxNumber
            .QOH_PHARM_LOGO.Checked = Rpt.QOH_Logo

            .QOH_Sort_Sequence.SelectedIndex = Rpt.QOH_Sort_Sequence
            .QOH_Med_Grouping.Checked = Rpt.QOH_Med_Grouping
            .QOH_Split_Month.Checked = Rpt.QOH_Split_Month
            .QOH_Split_Packaging.Checked = Rpt.QOH_Split_Packaging


            .QOH_TOP_TEXT.Rows.Clear()
            For i = 0 To Rpt.QOH_Top.Count - 1
                .QOH_TOP_TEXT.Rows.Add(Rpt.QOH_Top(i))
            Next
            .QOH_BOT_TEXT.Rows.Clear()
            For i = 0 To Rpt.QOH_Bot.Count - 1
                .QOH_BOT_TEXT.Rows.Add(Rpt.QOH_Bot(i))
            Next
            .QOH_BOT_IMAGE.Text = Rpt.QOH_Bot_1_Image
            .QOH_TOP_IMAGE.Text = Rpt.QOH_Top_1_Image

            ' Run with Form1 as sender and Nothing as event args, before Remove_Handlers, unlike
            ' the group of handler calls after it.
            qoh_Info_Changed(Form1, Nothing)

            ' Between this call and Set_Handlers, the handler procedures below are each called
            ' directly once, with Nothing as event args. Each of them must therefore cope with e
            ' being Nothing.
            Remove_Handlers()

            PRN_MAR_Separate_Page_CheckedChanged(Form1, Nothing)
            ' This is the one direct call that passes a string literal as sender instead of Form1.
            PRN_Med_Sheet_Cols_CellValueChanged("MAN INT VIEW MEDS", Nothing)


            MAR_Info_Changed(Form1, Nothing)
            CDR_Info_Changed(Form1, Nothing)
            PRN_MOR_Separate_Page_CheckedChanged(Form1, Nothing)
            MOR_Info_Changed(Form1, Nothing)
            MOR_Final_Text1_Leave(Form1, Nothing)

            ' The intake handlers run after the intake radio buttons were set in both the MAR and
            ' MOR sections, so they see the loaded choice.
            MAR_Intake_Hour_CheckedChanged(Form1, Nothing)
            MOR_Intake_Hour_CheckedChanged(Form1, Nothing)

            ' Fonts are applied before the handlers are attached again.
            Set_Fonts_Everywhere()
            Set_Handlers()
            ' Cleared only after every field grid has been refilled and the handlers have run, so
            ' nothing set during loading leaves these flags true.
            MDC_Fields_Changed = False
            RxList_Fields_Changed = False
            PRN_Med_Sheet_Cols_Changed = False

            ' Runs last, after all photo check boxes have been loaded and the handlers are
            ' attached again.
            Set_Photo_Visibility()

        End With
    End Sub


End Module
