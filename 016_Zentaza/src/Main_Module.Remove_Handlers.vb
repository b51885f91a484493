' Unhooks the event handlers that this module's routines attach to controls on Form1, so that
' clicks, edits, selection changes, timer ticks and tab drawing on those controls stop reaching
' the change-tracking, preview, image, font, quick-menu and metadata routines. Remove_Handlers
' first calls two helper routines and then issues one RemoveHandler per control and event, grouped
' by report section. Each removal only takes effect if it names the same event and the same method
' as the subscription made elsewhere. Removing a pair that is not currently attached does nothing,
' so a repeated call ends in the same state.
Partial Module Main_Module
    ''' <summary>
    ''' Callers rely on this to silence Form1 while its controls are changed in bulk. For example,
    ''' after this call, typing into Mar_Title no longer runs MAR_Info_Changed. Any new AddHandler
    ''' added to the form's setup needs a matching line here, or that handler keeps firing.
    ''' </summary>
    Public Sub Remove_Handlers()
        ' The two helpers run before any direct removal. Nothing in this routine reads a result
        ' from them, and each RemoveHandler below stands on its own.
        Remove_MAR_Separate_Checkchanged_Handlers()
        Remove_MOR_Separate_Checkchanged_Handlers()
        ' Cancel_Button's Click is unhooked first. Until the matching AddHandler runs again,
        ' pressing it no longer reaches Cancel_Button_Click.
        RemoveHandler Form1.Cancel_Button.Click, AddressOf Cancel_Button_Click
        ' CDR_Labels_Doses is the only control routed to CDR_Info_Changed in this routine. Its
        ' CheckedChanged is removed on its own, apart from the MAR group.
        RemoveHandler Form1.CDR_Labels_Doses.CheckedChanged, AddressOf CDR_Info_Changed
        ' The four MAR image path boxes feed the same MAR_Info_Changed routine through
        ' TextChanged. With these gone, setting their Text from code no longer triggers it.
        RemoveHandler Form1.MAR_Top_Image.TextChanged, AddressOf MAR_Info_Changed
        RemoveHandler Form1.MAR_Top2_Image.TextChanged, AddressOf MAR_Info_Changed
        RemoveHandler Form1.MAR_Sig_Image.TextChanged, AddressOf MAR_Info_Changed
        RemoveHandler Form1.MAR_Bot_Image.TextChanged, AddressOf MAR_Info_Changed
        ' The three allergy boxes are removed in reverse order, 3, 2, 1. Order has no effect
        ' because each RemoveHandler targets a different control.
        RemoveHandler Form1.Allergies_3.TextChanged, AddressOf MAR_Info_Changed
        RemoveHandler Form1.Allergies_2.TextChanged, AddressOf MAR_Info_Changed
        RemoveHandler Form1.Allergies_1.TextChanged, AddressOf MAR_Info_Changed
        ' From here, check boxes send CheckedChanged to MAR_Info_Changed. So one shared routine
        ' receives text, check and selection events from many kinds of controls.
        RemoveHandler Form1.MAR_Invalid_Form.CheckedChanged, AddressOf MAR_Info_Changed
        RemoveHandler Form1.MAR_0_Refills.CheckedChanged, AddressOf MAR_Info_Changed
        RemoveHandler Form1.MAR_On_Hold.CheckedChanged, AddressOf MAR_Info_Changed
        RemoveHandler Form1.MAR_Profile.CheckedChanged, AddressOf MAR_Info_Changed
        RemoveHandler Form1.MAR_Treatments.CheckedChanged, AddressOf MAR_Info_Changed
        RemoveHandler Form1.MAR_No_Print.CheckedChanged, AddressOf MAR_Info_Changed
        RemoveHandler Form1.MAR_Empty_Section_ChkBox.CheckedChanged, AddressOf MAR_Info_Changed
        RemoveHandler Form1.Allergy_Section.CheckedChanged, AddressOf MAR_Info_Changed
        ' MAR_USed_No is a list-type control, so its SelectedIndexChanged is the event unhooked
        ' here, not a text or check event.
        RemoveHandler Form1.MAR_USed_No.SelectedIndexChanged, AddressOf MAR_Info_Changed

        ' The MAR field-visibility check boxes continue here, all pointing at MAR_Info_Changed.
        ' Adding a new MAR option means adding a line in this run as well.
        RemoveHandler Form1.MAR_Side_effects.CheckedChanged, AddressOf MAR_Info_Changed
        RemoveHandler Form1.MAR_Refills.CheckedChanged, AddressOf MAR_Info_Changed
        ' Final_Image, Mar_Title and Text_MAR_Unused are text inputs in the same MAR group. They
        ' are detached from TextChanged rather than CheckedChanged.
        RemoveHandler Form1.Final_Image.TextChanged, AddressOf MAR_Info_Changed
        RemoveHandler Form1.Mar_Title.TextChanged, AddressOf MAR_Info_Changed
        RemoveHandler Form1.Text_MAR_Unused.TextChanged, AddressOf MAR_Info_Changed
        RemoveHandler Form1.MAR_Start_ENd_Dates.CheckedChanged, AddressOf MAR_Info_Changed
        RemoveHandler Form1.MAR_Prescriber.CheckedChanged, AddressOf MAR_Info_Changed
        RemoveHandler Form1.MAR_Brand.CheckedChanged, AddressOf MAR_Info_Changed
        ' MAR_CSA_Color is unhooked from SelectedIndexChanged, MAR_CSA_Text from TextChanged and
        ' MAR_CSA_Text_CB from CheckedChanged. All three go to the same MAR_Info_Changed routine.
        RemoveHandler Form1.MAR_CSA_Color.SelectedIndexChanged, AddressOf MAR_Info_Changed
        RemoveHandler Form1.MAR_CSA_Text.TextChanged, AddressOf MAR_Info_Changed
        RemoveHandler Form1.MAR_CSA_Text_CB.CheckedChanged, AddressOf MAR_Info_Changed
        RemoveHandler Form1.MAR_CSA_Every_Time.CheckedChanged, AddressOf MAR_Info_Changed
        ' MAR_Ctrl_Subst is another selection control whose SelectedIndexChanged fed
        ' MAR_Info_Changed.
        RemoveHandler Form1.MAR_Ctrl_Subst.SelectedIndexChanged, AddressOf MAR_Info_Changed
        RemoveHandler Form1.MAR_Pharm_Address.CheckedChanged, AddressOf MAR_Info_Changed
        RemoveHandler Form1.MAR_Patient_Photo.CheckedChanged, AddressOf MAR_Info_Changed
        RemoveHandler Form1.MAR_Gender.CheckedChanged, AddressOf MAR_Info_Changed
        RemoveHandler Form1.MAR_Comments.CheckedChanged, AddressOf MAR_Info_Changed
        RemoveHandler Form1.MAR_Facility.CheckedChanged, AddressOf MAR_Info_Changed
        RemoveHandler Form1.MAR_Drug_Desc.CheckedChanged, AddressOf MAR_Info_Changed
        RemoveHandler Form1.MAR_Doctor.CheckedChanged, AddressOf MAR_Info_Changed
        RemoveHandler Form1.MAR_Birth.CheckedChanged, AddressOf MAR_Info_Changed
        RemoveHandler Form1.MAR_NDC.CheckedChanged, AddressOf MAR_Info_Changed
        RemoveHandler Form1.MAR_Expiry.CheckedChanged, AddressOf MAR_Info_Changed
        RemoveHandler Form1.MAR_Patient_Adress.CheckedChanged, AddressOf MAR_Info_Changed
        RemoveHandler Form1.MAR_Logo.CheckedChanged, AddressOf MAR_Info_Changed
        ' MAR_Orientation and MAR_Sort_Sequence use SelectedIndexChanged. The surrounding boxes
        ' use CheckedChanged. Each line must keep the event the control was originally subscribed
        ' to.
        RemoveHandler Form1.MAR_Orientation.SelectedIndexChanged, AddressOf MAR_Info_Changed
        RemoveHandler Form1.MAR_Repeat_Date_Block.CheckedChanged, AddressOf MAR_Info_Changed
        RemoveHandler Form1.MAR_Sort_Sequence.SelectedIndexChanged, AddressOf MAR_Info_Changed
        ' MAR_PRN_Text is a text input. Its TextChanged is removed in the middle of the check-box
        ' run.
        RemoveHandler Form1.MAR_PRN_Text.TextChanged, AddressOf MAR_Info_Changed
        RemoveHandler Form1.MAR_Main_Ind.CheckedChanged, AddressOf MAR_Info_Changed
        RemoveHandler Form1.MAR_Reduce_Color.CheckedChanged, AddressOf MAR_Info_Changed

        ' MOR options go to a separate routine, MOR_Info_Changed. A MOR control removed with
        ' MAR_Info_Changed would therefore stay attached.
        RemoveHandler Form1.MOR_photo.CheckedChanged, AddressOf MOR_Info_Changed
        RemoveHandler Form1.MOR_Logo.CheckedChanged, AddressOf MOR_Info_Changed
        RemoveHandler Form1.MOR_Pharm_Adress.CheckedChanged, AddressOf MOR_Info_Changed
        RemoveHandler Form1.MOR_Facility.CheckedChanged, AddressOf MOR_Info_Changed
        RemoveHandler Form1.MOR_Doctor.CheckedChanged, AddressOf MOR_Info_Changed
        RemoveHandler Form1.MOR_Birth.CheckedChanged, AddressOf MOR_Info_Changed
        RemoveHandler Form1.MOR_All_Meds.CheckedChanged, AddressOf MOR_Info_Changed
        RemoveHandler Form1.MOR_Start_End_Dates.CheckedChanged, AddressOf MOR_Info_Changed
        RemoveHandler Form1.MOR_Side_Effects.CheckedChanged, AddressOf MOR_Info_Changed
        RemoveHandler Form1.MOR_Prescriber.CheckedChanged, AddressOf MOR_Info_Changed
        RemoveHandler Form1.MOR_Instr_As_Received.CheckedChanged, AddressOf MOR_Info_Changed
        RemoveHandler Form1.MOR_Drug_Desc.CheckedChanged, AddressOf MOR_Info_Changed
        RemoveHandler Form1.MOR_PRN_Date_Block.CheckedChanged, AddressOf MOR_Info_Changed
        RemoveHandler Form1.MOR_X_Date_Block.CheckedChanged, AddressOf MOR_Info_Changed
        RemoveHandler Form1.MOR_Clock.CheckedChanged, AddressOf MOR_Info_Changed
        ' MOR_Int_Time_Date_Block_Qty is unhooked from ValueChanged, the event of a numeric
        ' control. The same applies to the two quantity and size controls below.
        RemoveHandler Form1.MOR_Int_Time_Date_Block_Qty.ValueChanged, AddressOf MOR_Info_Changed
        RemoveHandler Form1.MOR_Date_Outside.CheckedChanged, AddressOf MOR_Info_Changed
        ' MOR_Med_Date_Block_Qty and MOR_Block_Size also raised ValueChanged into
        ' MOR_Info_Changed. Changing their Value programmatically after this point runs nothing.
        RemoveHandler Form1.MOR_Med_Date_Block_Qty.ValueChanged, AddressOf MOR_Info_Changed
        RemoveHandler Form1.MOR_Block_Size.ValueChanged, AddressOf MOR_Info_Changed
        RemoveHandler Form1.MOR_Split_By_Time.CheckedChanged, AddressOf MOR_Info_Changed
        RemoveHandler Form1.MOR_Comments.CheckedChanged, AddressOf MOR_Info_Changed


        ' The PRN sheet column grid had three handlers: cell edits, row removal and row addition.
        ' All three are detached so that filling or clearing the grid raises none of them.
        RemoveHandler Form1.PRN_Med_Sheet_Cols.CellValueChanged, AddressOf PRN_Med_Sheet_Cols_CellValueChanged
        RemoveHandler Form1.PRN_Med_Sheet_Cols.RowsRemoved, AddressOf PRN_Med_Sheet_Cols_RowRemoved
        RemoveHandler Form1.PRN_Med_Sheet_Cols.RowsAdded, AddressOf PRN_Med_Sheet_Cols_RowAdded

        ' The MDC field editor's four buttons insert, remove and reorder fields. Each button has
        ' its own handler, removed one by one.
        RemoveHandler Form1.MDC_Field_Insert.Click, AddressOf MDC_Field_Insert_Click
        RemoveHandler Form1.MDC_Field_Remove.Click, AddressOf MDC_Field_Remove_Click
        RemoveHandler Form1.MDC_Field_Up.Click, AddressOf MDC_Field_up_Click
        RemoveHandler Form1.MDC_Field_down.Click, AddressOf MDC_Field_down_Click
        ' Both MDC grids raised SelectionChanged into handlers named for SelectedIndexChanged. The
        ' removal must use those exact method names, whatever the event is called.
        RemoveHandler Form1.MDC_In_Fields.SelectionChanged, AddressOf MDC_In_Fields_SelectedIndexChanged
        RemoveHandler Form1.MDC_Avail_Fields.SelectionChanged, AddressOf MDC_Avail_Fields_SelectedIndexChanged
        ' A double-click on an MDC_In_Fields cell opened MDC_In_Fields_Modify. That path is cut
        ' here as well.
        RemoveHandler Form1.MDC_In_Fields.CellDoubleClick, AddressOf MDC_In_Fields_Modify
        ' selectbtn, deselectBtn, upBtn and downBtn carry lowercase names unlike the rest. Each
        ' maps to its own _Click routine.
        RemoveHandler Form1.selectbtn.Click, AddressOf selectbtn_Click
        RemoveHandler Form1.deselectBtn.Click, AddressOf deselectBtn_Click
        RemoveHandler Form1.upBtn.Click, AddressOf upBtn_Click
        RemoveHandler Form1.downBtn.Click, AddressOf downBtn_Click

        ' The RxList field grids mirror the MDC pair: one selection handler per grid plus a
        ' double-click modify handler on the in-fields grid.
        RemoveHandler Form1.RxList_In_Fields.SelectionChanged, AddressOf Rxlist_in_fields_SelectedIndexChanged
        RemoveHandler Form1.RxList_Avail_Fields.SelectionChanged, AddressOf RxList_Avail_fields_SelectedIndexChanged
        RemoveHandler Form1.RxList_In_Fields.CellDoubleClick, AddressOf Rxlist_in_fields_Modify

        ' The quick-menu items start here. Each menu item's Click is removed from the routine it
        ' was wired to.
        RemoveHandler Form1.QM_MAR_Facility_Info.Click, AddressOf QM_MAR_Facility_Click
        ' QM_MOR_Facility shares QM_MAR_Facility_Click with the MAR item above. Both removals name
        ' that one method, so both menu items go quiet.
        RemoveHandler Form1.QM_MOR_Facility.Click, AddressOf QM_MAR_Facility_Click
        RemoveHandler Form1.QM_POS_Facility.Click, AddressOf QM_POS_Facility_Click
        ' The MAR quick-menu block pairs each item with its own MAR handler. Menu names and
        ' handler names differ in spelling and case, so copy them exactly when editing.
        RemoveHandler Form1.QM_MAR_All_Meds.Click, AddressOf QM_Mar_ALL_Meds_Click
        RemoveHandler Form1.QM_MAR_Allergies_Usage.Click, AddressOf QM_Mar_ALLergies_Usage_Click
        RemoveHandler Form1.QM_MAR_MEd_Qty.Click, AddressOf QM_MAR_Qty_Click
        RemoveHandler Form1.QM_MAR_Empty_Sections.Click, AddressOf QM_MAR_Empty_Sections_Click
        RemoveHandler Form1.QM_MAR_Text_Unused_Box.Click, AddressOf QM_MAR_Unused_Box_Click
        RemoveHandler Form1.QM_MAR_Patient_Photo.Click, AddressOf QM_MAR_Patient_Photo_Click
        RemoveHandler Form1.QM_MAr_PAtient_Adress.Click, AddressOf QM_MAR_PAtient_Adress_Click
        RemoveHandler Form1.QM_MAR_Patient_Gender.Click, AddressOf QM_MAR_Gender_Click
        RemoveHandler Form1.QM_MAR_Patient_birth.Click, AddressOf QM_MAR_Birth_Date_Click
        RemoveHandler Form1.QM_MAR_Treating_Doctor.Click, AddressOf QM_MAR_Treating_Doctor_Click
        RemoveHandler Form1.QM_MAR_Drug_Desc.Click, AddressOf QM_MAR_Drug_Desc_Click
        RemoveHandler Form1.QM_MAR_Instr_ASIS.Click, AddressOf qm_MAR_Instr_ASIS_Click
        RemoveHandler Form1.QM_MAR_Nb_USed_Boxes.Click, AddressOf QM_MAR_Number_Click
        RemoveHandler Form1.QM_MAR_Side_Effects.Click, AddressOf QM_MAR_Side_Effects_Click
        RemoveHandler Form1.QM_MAR_Pharm_Adress.Click, AddressOf QM_MAR_Pharm_Adress_Click
        RemoveHandler Form1.QM_MAR_Intake_times_Empty.Click, AddressOf QM_MAR_Empty_Intake_Times_Click
        RemoveHandler Form1.QM_MAR_Prescriber.Click, AddressOf QM_MAR_Presc_Click
        RemoveHandler Form1.QM_MAR_Start_END_Dates.Click, AddressOf QM_MAR_start_End_Dates_Click
        RemoveHandler Form1.QM_MAR_Brand.Click, AddressOf QM_MAR_Brand_Click
        RemoveHandler Form1.QM_MAR_Repeat_Date_Block.Click, AddressOf QM_MAR_Date_Block_Repeat_Click

        ' Most MOR quick-menu items reuse MAR quick-menu routines: drug description, instructions,
        ' birth date, photo, pharmacy address, prescriber, side effects, dates and doctor. Only
        ' QM_MOR_ALL_Meds has a MOR-specific routine.
        RemoveHandler Form1.QM_MOR_ALL_Meds.Click, AddressOf QM_MOR_ALL_Meds_Click
        ' QM_MOR_Drug_Desc is removed from QM_MAR_Drug_Desc_Click. It only detaches if that is the
        ' method it was given when subscribed.
        RemoveHandler Form1.QM_MOR_Drug_Desc.Click, AddressOf QM_MAR_Drug_Desc_Click
        RemoveHandler Form1.QM_MOR_Instr_ASIS.Click, AddressOf qm_MAR_Instr_ASIS_Click
        RemoveHandler Form1.QM_MOR_PAtient_Birth.Click, AddressOf QM_MAR_Birth_Date_Click
        RemoveHandler Form1.QM_MOR_Patient_Photo.Click, AddressOf QM_MAR_Patient_Photo_Click
        RemoveHandler Form1.QM_MOR_Pharmacy_Adress.Click, AddressOf QM_MAR_Pharm_Adress_Click
        RemoveHandler Form1.QM_MOR_Prescriber.Click, AddressOf QM_MAR_Presc_Click
        RemoveHandler Form1.QM_MOR_Side_Effects.Click, AddressOf QM_MAR_Side_Effects_Click
        RemoveHandler Form1.QM_MOR_Start_END_Dates.Click, AddressOf QM_MAR_start_End_Dates_Click
        RemoveHandler Form1.QM_MOR_Treating_Doctor.Click, AddressOf QM_MAR_Treating_Doctor_Click

        ' POS quick-menu items each have a dedicated QM_POS_ routine. None of them shares a
        ' handler with the MAR or MOR menus.
        RemoveHandler Form1.QM_POS_Allergies.Click, AddressOf QM_POS_Allergies_Click
        RemoveHandler Form1.QM_POS_All_Meds.Click, AddressOf QM_POS_ALL_Meds_Click
        RemoveHandler Form1.QM_POS_Birth_Date.Click, AddressOf QM_POS_Birth_Date_Click
        RemoveHandler Form1.QM_POS_Disp_Qty.Click, AddressOf QM_POS_Disp_Qty_Click
        RemoveHandler Form1.QM_POS_Gender.Click, AddressOf QM_POS_Gender_Click
        RemoveHandler Form1.QM_POS_Instr_ASIS.Click, AddressOf QM_POS_Instr_ASIS_Click
        RemoveHandler Form1.QM_POS_NDC.Click, AddressOf QM_POS_NDC_Click
        RemoveHandler Form1.QM_POS_Patient_Adress.Click, AddressOf QM_POS_PAtient_Adress_Click
        RemoveHandler Form1.QM_POS_Patient_Photo.Click, AddressOf QM_POS_Patient_Photo_Click
        RemoveHandler Form1.QM_POS_Presc_Qty.Click, AddressOf QM_POS_Presc_Qty_Click
        RemoveHandler Form1.QM_POS_Refills.Click, AddressOf QM_POS_Refills_Click
        ' QM_POS_Rx_TYpe was wired to a routine ending in _Click_1. Removal must use that suffixed
        ' name.
        RemoveHandler Form1.QM_POS_Rx_TYpe.Click, AddressOf QM_POS_RxType_Click_1
        RemoveHandler Form1.QM_POS_Side_Effects.Click, AddressOf QM_POS_Side_Effects_Click
        RemoveHandler Form1.QM_POS_Split_Presc.Click, AddressOf QM_POS_Split_presc_Click
        ' QM_Poc_Split_Presc belongs to the POC group but sits in the POS block. It has its own
        ' QM_POC_Split_presc_Click routine.
        RemoveHandler Form1.QM_Poc_Split_Presc.Click, AddressOf QM_POC_Split_presc_Click

        ' The MVR quick menu has a single item handled here.
        RemoveHandler Form1.QM_MVR_ALL_Meds.Click, AddressOf QM_MVR_ALL_Meds_Click

        ' The RxList quick-menu items each map to a matching QM_Rxlist_ routine.
        RemoveHandler Form1.QM_Rxlist_Patient_Adress.Click, AddressOf QM_Rxlist_Patient_Adress_Click
        RemoveHandler Form1.QM_Rxlist_Birth_Date.Click, AddressOf QM_Rxlist_Birth_Date_Click
        RemoveHandler Form1.QM_Rxlist_Facility.Click, AddressOf QM_Rxlist_Facility_Click
        RemoveHandler Form1.QM_Rxlist_Gender.Click, AddressOf QM_Rxlist_Gender_Click
        RemoveHandler Form1.QM_RXList_Patient_Photo.Click, AddressOf QM_Rxlist_Patient_Photo_Click
        RemoveHandler Form1.QM_RXlist_Pharm_Adress.Click, AddressOf QM_Rxlist_Pharm_Adress_Click

        ' The RxList and Profile grouping items both used QM_Rxlist_Grouping_Click. Removing it
        ' from both leaves neither grouping item active.
        RemoveHandler Form1.QM_RxList_Grouping.Click, AddressOf QM_Rxlist_Grouping_Click
        RemoveHandler Form1.QM_Profile_Grouping.Click, AddressOf QM_Rxlist_Grouping_Click

        ' Four MAR intake-time radio or check controls share MAR_Intake_Hour_CheckedChanged. Each
        ' control's subscription is a separate entry, so all four lines are needed.
        RemoveHandler Form1.MAR_Intake_Hour.CheckedChanged, AddressOf MAR_Intake_Hour_CheckedChanged
        RemoveHandler Form1.MAR_Intake_Other.CheckedChanged, AddressOf MAR_Intake_Hour_CheckedChanged
        RemoveHandler Form1.MAR_Intake_Hour_Desc.CheckedChanged, AddressOf MAR_Intake_Hour_CheckedChanged
        RemoveHandler Form1.MAR_Intake_Desc.CheckedChanged, AddressOf MAR_Intake_Hour_CheckedChanged

        ' The three MAR PRN page-placement options share PRN_MAR_Separate_Page_CheckedChanged and
        ' are unhooked together.
        RemoveHandler Form1.MAR_PRN_With_Others.CheckedChanged, AddressOf PRN_MAR_Separate_Page_CheckedChanged
        RemoveHandler Form1.MAR_Each_PRN_SeparatePage.CheckedChanged, AddressOf PRN_MAR_Separate_Page_CheckedChanged
        RemoveHandler Form1.MAR_All_PRN_Separate_Page.CheckedChanged, AddressOf PRN_MAR_Separate_Page_CheckedChanged


        ' MAR header, footer and signature image buttons come in Choose/Clear pairs. The pairs are
        ' removed as top, top2, signature, bottom.
        RemoveHandler Form1.MAr_Top_Image_Choose.Click, AddressOf Top_1_Image_Btn_Click
        RemoveHandler Form1.MAR_Top_Image_Clear.Click, AddressOf Top_1_Image_Clr_Click
        RemoveHandler Form1.MAR_Top2_Image_Choose.Click, AddressOf Top_2_Image_Btn_Click
        RemoveHandler Form1.MAR_Top2_Image_Clear.Click, AddressOf Top_2_Image_Clr_Click
        RemoveHandler Form1.MAR_Sig_Image_Choose.Click, AddressOf Sig_Image_btn_Click
        RemoveHandler Form1.MAR_Sig_Image_Clear.Click, AddressOf Sig_Image_Clr_Click
        RemoveHandler Form1.MAR_Bot_Image_Choose.Click, AddressOf Bot_Image_Btn_Click
        RemoveHandler Form1.MAR_Bot_Image_Clear.Click, AddressOf Bot_Image_Clr_Click
        ' The final image select button has its own handler. The three final text boxes below
        ' share a TextChanged routine.
        RemoveHandler Form1.Final_Image_select.Click, AddressOf Final_Image_select_Click
        ' Final_Text1, Final_Text2 and Final_Text3 all raised TextChanged into Final_TextChanged.
        ' All three must be removed.
        RemoveHandler Form1.Final_Text1.TextChanged, AddressOf Final_TextChanged
        RemoveHandler Form1.Final_Text2.TextChanged, AddressOf Final_TextChanged
        RemoveHandler Form1.Final_Text3.TextChanged, AddressOf Final_TextChanged
        RemoveHandler Form1.Final_Image_Clear.Click, AddressOf Final_Image_Clear_Click
        ' Leave on all three final text boxes used Final_Text1_Leave, despite the name. So lines
        ' for Text2 and Text3 also name the Text1 routine.
        RemoveHandler Form1.Final_Text1.Leave, AddressOf Final_Text1_Leave
        RemoveHandler Form1.Final_Text3.Leave, AddressOf Final_Text1_Leave
        RemoveHandler Form1.Final_Text2.Leave, AddressOf Final_Text1_Leave

        ' The MOR intake-time controls mirror the MAR ones but go to
        ' MOR_Intake_Hour_CheckedChanged.
        RemoveHandler Form1.MOR_Intake_Hour.CheckedChanged, AddressOf MOR_Intake_Hour_CheckedChanged
        RemoveHandler Form1.MOR_Intake_Other.CheckedChanged, AddressOf MOR_Intake_Hour_CheckedChanged
        RemoveHandler Form1.MOR_Intake_Hour_Desc.CheckedChanged, AddressOf MOR_Intake_Hour_CheckedChanged
        RemoveHandler Form1.MOR_Intake_Desc.CheckedChanged, AddressOf MOR_Intake_Hour_CheckedChanged

        ' The MOR PRN placement options mirror the MAR ones with
        ' PRN_MOR_Separate_Page_CheckedChanged. The control names drop "Page" where the MAR names
        ' keep it.
        RemoveHandler Form1.MOR_PRN_With_Others.CheckedChanged, AddressOf PRN_MOR_Separate_Page_CheckedChanged
        RemoveHandler Form1.MOR_Each_PRN_Separate.CheckedChanged, AddressOf PRN_MOR_Separate_Page_CheckedChanged
        RemoveHandler Form1.MOR_All_PRN_Separate.CheckedChanged, AddressOf PRN_MOR_Separate_Page_CheckedChanged


        ' The MOR image, final text and Leave handlers mirror the MAR block above with
        ' MOR_-prefixed routines. Leave again uses the Text1 routine for all three boxes.
        RemoveHandler Form1.MOR_Top_Image_Choose.Click, AddressOf MOR_Top_1_Image_Btn_Click
        RemoveHandler Form1.MOR_Top_Image_Clear.Click, AddressOf MOR_Top_1_Image_Clr_Click
        RemoveHandler Form1.MOR_Top2_Image_Choose.Click, AddressOf MOR_Top_2_Image_Btn_Click
        RemoveHandler Form1.MOR_Top2_Image_Clear.Click, AddressOf MOR_Top_2_Image_Clr_Click
        RemoveHandler Form1.MOR_Sig_Image_Choose.Click, AddressOf MOR_Sig_Image_btn_Click
        RemoveHandler Form1.MOR_Sig_Image_Clear.Click, AddressOf MOR_Sig_Image_Clr_Click
        RemoveHandler Form1.MOR_Bot_Image_Choose.Click, AddressOf MOR_Bot_Image_Btn_Click
        RemoveHandler Form1.MOR_Bot_Image_Clear.Click, AddressOf MOR_Bot_Image_Clr_Click
        RemoveHandler Form1.MOR_Final_Image_Choose.Click, AddressOf MOR_Final_Image_select_Click
        RemoveHandler Form1.MOR_Final_Text1.TextChanged, AddressOf MOR_Final_TextChanged
        RemoveHandler Form1.MOR_Final_Text2.TextChanged, AddressOf MOR_Final_TextChanged
        RemoveHandler Form1.MOR_Final_Text3.TextChanged, AddressOf MOR_Final_TextChanged
        RemoveHandler Form1.MOR_Final_Image_Clear.Click, AddressOf MOR_Final_Image_Clear_Click
        RemoveHandler Form1.MOR_Final_Text1.Leave, AddressOf MOR_Final_Text1_Leave
        RemoveHandler Form1.MOR_Final_Text3.Leave, AddressOf MOR_Final_Text1_Leave
        RemoveHandler Form1.MOR_Final_Text2.Leave, AddressOf MOR_Final_Text1_Leave

        ' POS top and bottom image buttons. The bottom clear button's odd capitalisation is part
        ' of the control and method names used here.
        RemoveHandler Form1.POS_Top_Img_Choose.Click, AddressOf POS_Top_Img_Choose_Click
        RemoveHandler Form1.POS_Top_Img_Clr.Click, AddressOf POS_Top_Image_Clr_Click
        RemoveHandler Form1.POS_Bot_Img_Choose.Click, AddressOf POS_Bot_Img_Choose_Click
        RemoveHandler Form1.POS_bOT_Img_CleAR.Click, AddressOf POS_bOT_Img_Clear_Click
        ' Why_OK_Not_Enabled maps to Why_Not_Ok_Click. The word order differs between control and
        ' routine.
        RemoveHandler Form1.Why_OK_Not_Enabled.Click, AddressOf Why_Not_Ok_Click
        ' The POC image buttons and POC_Preview have their own POC_ routines. The bottom clear
        ' routine uses the POS-style casing, POC_bOT_Img_Clear_Click.
        RemoveHandler Form1.POC_Top_Img_Choose.Click, AddressOf POC_Top_Img_Choose_Click
        RemoveHandler Form1.POC_Top_Img_Clr.Click, AddressOf POC_Top_Image_Clr_Click
        RemoveHandler Form1.POC_Bot_Img_Choose.Click, AddressOf POC_Bot_Img_Choose_Click
        RemoveHandler Form1.POC_Bot_Img_Clear.Click, AddressOf POC_bOT_Img_Clear_Click
        RemoveHandler Form1.POC_Preview.Click, AddressOf POC_Preview_Click


        ' POC font buttons, bottom then top. Their routines are spelled PoC_.
        RemoveHandler Form1.POC_Bot_Font.Click, AddressOf PoC_Bot_Font_Click
        RemoveHandler Form1.POC_Top_Font.Click, AddressOf PoC_Top_Font_Click

        ' The POC top and bottom text grids raised CellMouseDown into Report_Text_MouseClick. That
        ' shared routine also serves every other report text grid removed further down.
        RemoveHandler Form1.POC_Top.CellMouseDown, AddressOf Report_Text_MouseClick
        RemoveHandler Form1.POC_Bot.CellMouseDown, AddressOf Report_Text_MouseClick


        ' Removing Tick handlers does not stop Timer1 or Timer2. An enabled timer keeps ticking,
        ' with nothing running on each tick until the handlers are re-added.
        RemoveHandler Form1.Timer2.Tick, AddressOf Wait_For_Preview_to_Appear
        ' Timer1 served Wait_For_Preview_to_Be_Closed and Timer2 served
        ' Wait_For_Preview_to_Appear. Both are cut here, so a preview in progress is no longer
        ' polled by either.
        RemoveHandler Form1.Timer1.Tick, AddressOf Wait_For_Preview_to_Be_Closed

        ' Each report type's Preview button has its own routine: MAR, QOH, MOR and POS here, then
        ' Profile, RxList, MDC and the PRN sheet below.
        RemoveHandler Form1.MAR_Preview.Click, AddressOf MAR_Preview_Click
        RemoveHandler Form1.QOH_Preview.Click, AddressOf QOH_Preview_Click
        RemoveHandler Form1.MOR_Preview.Click, AddressOf MOR_Preview_Click
        RemoveHandler Form1.POS_Preview_Button.Click, AddressOf POS_Preview_Click

        ' Profile_Preview_Button is unhooked on its own line, separately from the RxList, MDC and
        ' PRN sheet previews.
        RemoveHandler Form1.Profile_Preview_Button.Click, AddressOf Profile_Preview_Button_Click

        RemoveHandler Form1.RxLIst_Preview_Button.Click, AddressOf RxLIst_Preview_Button_Click
        RemoveHandler Form1.MDC_Preview.Click, AddressOf MDC_Preview_Button_Click
        ' The PRN med sheet preview uses a button named Preview_PRN_Med_Sheet, unlike the
        ' *_Preview naming of the others.
        RemoveHandler Form1.Preview_PRN_Med_Sheet.Click, AddressOf PRN_Sheet_Preview_Button_Click


        ' All four MAR non-blister layout options shared
        ' MAR_Non_Blister_ALL_Separate_CheckedChanged, including the Apply PRN box.
        RemoveHandler Form1.MAR_Non_Blister_ALL_Separate.CheckedChanged, AddressOf MAR_Non_Blister_ALL_Separate_CheckedChanged
        RemoveHandler Form1.MAR_Non_Blister_Together.CheckedChanged, AddressOf MAR_Non_Blister_ALL_Separate_CheckedChanged
        RemoveHandler Form1.MAR_Non_Blister_Each_Separate.CheckedChanged, AddressOf MAR_Non_Blister_ALL_Separate_CheckedChanged
        RemoveHandler Form1.MAR_non_Blister_Apply_PRN.CheckedChanged, AddressOf MAR_Non_Blister_ALL_Separate_CheckedChanged


        '-----------Profile--------------

        RemoveHandler Form1.Profile_Top_Image_Clear.Click, AddressOf Profile_Top_Image_Clear_Click
        ' The Profile image Choose and Clear buttons each had their own routine. Clear is removed
        ' first.
        RemoveHandler Form1.Profile_Top_Image_Choose.Click, AddressOf Profile_Top_Image_Choose_Click
        RemoveHandler Form1.PRofile_Bot_Image_Choose.Click, AddressOf PRofile_Bot_Image_Choose_Click
        RemoveHandler Form1.Profile_Bot_Image_Clear.Click, AddressOf Profile_Bot_Image_Clear_Click

        '-----------RxList--------------

        RemoveHandler Form1.RxList_Top_Image_Choose.Click, AddressOf RxList_Top_Image_Choose_Click
        ' The RxList image button names vary in case (RxList, RXList, Rxlist). VB identifiers are
        ' case-insensitive, so these still refer to single controls and routines.
        RemoveHandler Form1.RXList_Top_Image_Clear.Click, AddressOf RXList_Top_Image_Clear_Click
        RemoveHandler Form1.Rxlist_Bot_Image_Choose.Click, AddressOf RxList_Bot_Image_Choose_Click
        RemoveHandler Form1.Rxlist_Bot_Image_Clear.Click, AddressOf RXList_Bot_Image_Clear_Click


        '-----------MDC--------------
        RemoveHandler Form1.MDC_Top_Image_Choose.Click, AddressOf MDC_Top_Image_Choose_Click
        ' MDC top and bottom image buttons.
        RemoveHandler Form1.MDC_Top_Image_Clear.Click, AddressOf MDC_Top_Image_Clear_Click
        RemoveHandler Form1.MDC_Bot_Image_Choose.Click, AddressOf MDC_Bot_Image_Choose_Click
        RemoveHandler Form1.MDC_Bot_Image_Clear.Click, AddressOf MDC_Bot_Image_Clear_Click
        '-----------MVR--------------
        RemoveHandler Form1.MVR_Top_Image_Choose.Click, AddressOf MVR_Top_Image_Choose_Click
        ' MVR top and bottom image buttons, with the same Choose/Clear pattern as MDC.
        RemoveHandler Form1.MVR_Top_Image_Clear.Click, AddressOf MVR_Top_Image_Clear_Click
        RemoveHandler Form1.MVR_Bot_Image_Choose.Click, AddressOf MVR_Bot_Image_Choose_Click
        RemoveHandler Form1.MVR_Bot_Image_Clear.Click, AddressOf MVR_Bot_Image_Clear_Click


        ' MAR font buttons for bottom, top, second top and signature text. Each has a separate
        ' routine.
        RemoveHandler Form1.MAR_Bot_Font.Click, AddressOf MAR_Bot_Font_Click
        RemoveHandler Form1.MAR_Top_Font.Click, AddressOf MAR_Top_Font_Click
        RemoveHandler Form1.MAR_Top2_Font.Click, AddressOf MAR_Top2_Font_Click
        RemoveHandler Form1.MAR_Sig_Font.Click, AddressOf MAR_Sig_Font_Click
        ' MOR font buttons use lowercase mor_ routines. They resolve to the same names regardless
        ' of case.
        RemoveHandler Form1.MOR_Bot_Font.Click, AddressOf mor_Bot_Font_Click
        RemoveHandler Form1.MOR_Top_Font.Click, AddressOf mor_Top_Font_Click
        RemoveHandler Form1.MOR_Top2_Font.Click, AddressOf mor_Top2_Font_Click
        RemoveHandler Form1.MOR_Sig_Font.Click, AddressOf mor_Sig_Font_Click
        ' POS bottom and top font buttons.
        RemoveHandler Form1.Pos_Bot_Font.Click, AddressOf Pos_Bot_Font_Click
        RemoveHandler Form1.Pos_Top_Font.Click, AddressOf Pos_Top_Font_Click


        ' Profile font choosers, bottom then top.
        RemoveHandler Form1.Profile_Bot_Font_Choose.Click, AddressOf Profile_Bot_Font_Choose_Click
        RemoveHandler Form1.Profile_Top_Font_Choose.Click, AddressOf Profile_Top_Font_Choose_Click

        ' RxList font choosers, bottom then top.
        RemoveHandler Form1.Rxlist_Bot_Font_Choose.Click, AddressOf Rxlist_Bot_Font_Choose_Click
        RemoveHandler Form1.RxList_Top_Font_Choose.Click, AddressOf RxList_Top_Font_Choose_Click

        '-----------Second Header Choose Controls
        RemoveHandler Form1.HDR2_Bot_Font.Click, AddressOf HDR2_Bot_Font_Click
        ' The second-header controls have two font buttons and two image Choose/Clear pairs. The
        ' clear buttons map to _Image_Clear_Click routines, not _Clear_Click.
        RemoveHandler Form1.HDR2_Top_Font.Click, AddressOf HDR2_Top_Font_Click
        RemoveHandler Form1.HDR2_Top_Choose.Click, AddressOf HDR2_Top_Choose_Click
        RemoveHandler Form1.Hdr2_Top_Clear.Click, AddressOf HDR2_Top_Image_Clear_Click
        RemoveHandler Form1.HDR2_Bot_Choose.Click, AddressOf HDR2_Bot_Choose_Click
        RemoveHandler Form1.HDR2_Bot_Clear.Click, AddressOf HDR2_Bot_Image_Clear_Click
        '----PRN Med Schedule Controls
        RemoveHandler Form1.PRN_Med_Sheet_Bot_Font.Click, AddressOf PRN_Med_Sheet_Bot_Font_Choose_Click
        ' The PRN med sheet header and footer have font and image buttons, each with its own
        ' handler.
        RemoveHandler Form1.PRN_Med_Sheet_Top_Font.Click, AddressOf PRN_Med_Sheet_Top_Font_Choose_Click
        RemoveHandler Form1.PRN_Med_Sheet_Top_Image_Choose.Click, AddressOf PRN_Med_Sheet_Top_Image_Choose_Click
        RemoveHandler Form1.PRN_Med_Sheet_Top_Image_Clear.Click, AddressOf PRN_Med_Sheet_Top_Image_Clear_Click
        RemoveHandler Form1.PRN_Med_Sheet_Bot_Image_Choose.Click, AddressOf PRN_Med_Sheet_Bot_Image_Choose_Click
        RemoveHandler Form1.PRN_Med_Sheet_Bot_Image_Clear.Click, AddressOf PRN_Med_Sheet_Bot_Image_Clear_Click


        ' MDC and MVR font choosers.
        RemoveHandler Form1.MDC_Bot_Font_Choose.Click, AddressOf MDC_Bot_Font_Choose_Click
        RemoveHandler Form1.MDC_Top_Font_Choose.Click, AddressOf MDC_Top_Font_Choose_Click
        RemoveHandler Form1.MVR_Bot_Font_Choose.Click, AddressOf MVR_Bot_Font_Choose_Click
        RemoveHandler Form1.MVR_top_Font_Choose.Click, AddressOf MVR_top_Font_Choose_Click


        '----------Misc
        RemoveHandler Form1.MDC_Split_Patient.CheckedChanged, AddressOf MDC_Split_Patient_CheckedChanged
        ' MDC_Split_Patient and MOR_No_PRN each had a dedicated CheckedChanged routine. They are
        ' removed alongside the other miscellaneous hooks.
        RemoveHandler Form1.MOR_No_PRN.CheckedChanged, AddressOf MOR_No_PRN_Changed

        ' Eight tab controls shared TabControl_DrawItem. Whatever that routine draws for their tab
        ' headers stops while these are detached.
        RemoveHandler Form1.TabControl1.DrawItem, AddressOf TabControl_DrawItem
        RemoveHandler Form1.TabControl3.DrawItem, AddressOf TabControl_DrawItem
        RemoveHandler Form1.TabControl4.DrawItem, AddressOf TabControl_DrawItem
        RemoveHandler Form1.TabControl6.DrawItem, AddressOf TabControl_DrawItem
        RemoveHandler Form1.TabControl9.DrawItem, AddressOf TabControl_DrawItem
        RemoveHandler Form1.TabControl10.DrawItem, AddressOf TabControl_DrawItem
        RemoveHandler Form1.TabControl11.DrawItem, AddressOf TabControl_DrawItem
        RemoveHandler Form1.Tab_MAR_Grouping.DrawItem, AddressOf TabControl_DrawItem

        '------Meta Data Menu Commands
        RemoveHandler Form1.FIRSTNAMEToolStripMenuItem.Click, AddressOf Add_Meta_Data
        ' Every metadata menu item below used the single Add_Meta_Data routine, so the sender is
        ' the only thing that tells those clicks apart. Each item still needs its own
        ' RemoveHandler line.
        RemoveHandler Form1.LastNameToolStripMenuItem.Click, AddressOf Add_Meta_Data
        RemoveHandler Form1.FileNoToolStripMenuItem.Click, AddressOf Add_Meta_Data
        RemoveHandler Form1.BirthDateToolStripMenuItem.Click, AddressOf Add_Meta_Data
        RemoveHandler Form1.BirthNameToolStripMenuItem.Click, AddressOf Add_Meta_Data
        RemoveHandler Form1.AddressToolStripMenuItem.Click, AddressOf Add_Meta_Data
        RemoveHandler Form1.Address2ToolStripMenuItem.Click, AddressOf Add_Meta_Data
        RemoveHandler Form1.CityToolStripMenuItem.Click, AddressOf Add_Meta_Data
        RemoveHandler Form1.StateToolStripMenuItem.Click, AddressOf Add_Meta_Data
        RemoveHandler Form1.ZipToolStripMenuItem.Click, AddressOf Add_Meta_Data
        RemoveHandler Form1.PhoneToolStripMenuItem.Click, AddressOf Add_Meta_Data
        RemoveHandler Form1.LanguageToolStripMenuItem.Click, AddressOf Add_Meta_Data
        RemoveHandler Form1.LocationToolStripMenuItem.Click, AddressOf Add_Meta_Data
        RemoveHandler Form1.FacilityToolStripMenuItem.Click, AddressOf Add_Meta_Data
        RemoveHandler Form1.AllergiesToolStripMenuItem.Click, AddressOf Add_Meta_Data
        RemoveHandler Form1.DiagnosisToolStripMenuItem.Click, AddressOf Add_Meta_Data
        RemoveHandler Form1.OtherInfoToolStripMenuItem.Click, AddressOf Add_Meta_Data
        RemoveHandler Form1.CommentsToolStripMenuItem.Click, AddressOf Add_Meta_Data
        RemoveHandler Form1.GenderToolStripMenuItem.Click, AddressOf Add_Meta_Data
        ' The doctor-related metadata items are removed here, address lines before city and name.
        RemoveHandler Form1.DoctorAddress2ToolStripMenuItem.Click, AddressOf Add_Meta_Data
        RemoveHandler Form1.DoctorAddressToolStripMenuItem.Click, AddressOf Add_Meta_Data
        RemoveHandler Form1.DoctorCityToolStripMenuItem.Click, AddressOf Add_Meta_Data
        RemoveHandler Form1.DrFullNameToolStripMenuItem.Click, AddressOf Add_Meta_Data
        RemoveHandler Form1.DoctorFirstNameToolStripMenuItem.Click, AddressOf Add_Meta_Data
        RemoveHandler Form1.DoctorLastNameToolStripMenuItem.Click, AddressOf Add_Meta_Data
        RemoveHandler Form1.DrPhoneToolStripMenuItem.Click, AddressOf Add_Meta_Data
        RemoveHandler Form1.DrStateToolStripMenuItem.Click, AddressOf Add_Meta_Data
        RemoveHandler Form1.DrZipToolStripMenuItem.Click, AddressOf Add_Meta_Data
        ' Items ending in 1 are second menu items with the same caption names, for example
        ' AddressToolStripMenuItem1. Each is a separate control and needs its own line.
        RemoveHandler Form1.AddressToolStripMenuItem1.Click, AddressOf Add_Meta_Data
        RemoveHandler Form1.Adress2ToolStripMenuItem.Click, AddressOf Add_Meta_Data
        RemoveHandler Form1.CityToolStripMenuItem1.Click, AddressOf Add_Meta_Data
        RemoveHandler Form1.StateToolStripMenuItem1.Click, AddressOf Add_Meta_Data
        RemoveHandler Form1.ZipToolStripMenuItem1.Click, AddressOf Add_Meta_Data
        RemoveHandler Form1.PhoneToolStripMenuItem1.Click, AddressOf Add_Meta_Data
        RemoveHandler Form1.FaxToolStripMenuItem.Click, AddressOf Add_Meta_Data
        RemoveHandler Form1.PharmacyDEAToolStripMenuItem.Click, AddressOf Add_Meta_Data
        RemoveHandler Form1.PharmNameToolStripMenuItem.Click, AddressOf Add_Meta_Data
        RemoveHandler Form1.PharmacistToolStripMenuItem.Click, AddressOf Add_Meta_Data
        ' The date, day-count, hour-of-administration and expiry items finish the metadata list.
        ' All of them also go to Add_Meta_Data.
        RemoveHandler Form1.StartDateToolStripMenuItem.Click, AddressOf Add_Meta_Data
        RemoveHandler Form1.NbDaysToolStripMenuItem.Click, AddressOf Add_Meta_Data
        RemoveHandler Form1.FillDateToolStripMenuItem.Click, AddressOf Add_Meta_Data
        RemoveHandler Form1.AMHOAToolStripMenuItem.Click, AddressOf Add_Meta_Data
        RemoveHandler Form1.NoonHOAToolStripMenuItem.Click, AddressOf Add_Meta_Data
        RemoveHandler Form1.EveningHOAToolStripMenuItem.Click, AddressOf Add_Meta_Data
        RemoveHandler Form1.BedTimeHOAToolStripMenuItem.Click, AddressOf Add_Meta_Data
        RemoveHandler Form1.PackExpiryToolStripMenuItem.Click, AddressOf Add_Meta_Data

        ' The MAR and MOR header, footer and signature text grids shared Report_Text_MouseClick on
        ' CellMouseDown.
        RemoveHandler Form1.MAR_Bot_Text.CellMouseDown, AddressOf Report_Text_MouseClick
        RemoveHandler Form1.MAR_Sig_Text.CellMouseDown, AddressOf Report_Text_MouseClick
        RemoveHandler Form1.MAR_Top_Text.CellMouseDown, AddressOf Report_Text_MouseClick
        RemoveHandler Form1.MAR_Top2_Text.CellMouseDown, AddressOf Report_Text_MouseClick

        ' The MOR text grids, in the same order as the MAR group above.
        RemoveHandler Form1.MOR_Bot_Text.CellMouseDown, AddressOf Report_Text_MouseClick
        RemoveHandler Form1.MOR_Sig_Text.CellMouseDown, AddressOf Report_Text_MouseClick
        RemoveHandler Form1.MOR_Top_Text.CellMouseDown, AddressOf Report_Text_MouseClick
        RemoveHandler Form1.MOR_Top2_Text.CellMouseDown, AddressOf Report_Text_MouseClick

        ' The PRN med sheet top and bottom text grids.
        RemoveHandler Form1.PRN_Med_Sheet_Top_Text.CellMouseDown, AddressOf Report_Text_MouseClick
        RemoveHandler Form1.PRN_Med_Sheet_Bot_Text.CellMouseDown, AddressOf Report_Text_MouseClick

        ' These four MAR grid removals repeat the ones above. If each grid was subscribed once,
        ' the second removal does nothing. If it was subscribed twice, this detaches the second
        ' copy.
        RemoveHandler Form1.MAR_Bot_Text.CellMouseDown, AddressOf Report_Text_MouseClick
        RemoveHandler Form1.MAR_Sig_Text.CellMouseDown, AddressOf Report_Text_MouseClick
        RemoveHandler Form1.MAR_Top2_Text.CellMouseDown, AddressOf Report_Text_MouseClick
        RemoveHandler Form1.MAR_Top_Text.CellMouseDown, AddressOf Report_Text_MouseClick

        ' The remaining report text grids for POS, MDC, MVR, Profile and RxList all use
        ' Report_Text_MouseClick.
        RemoveHandler Form1.POS_Top.CellMouseDown, AddressOf Report_Text_MouseClick
        RemoveHandler Form1.Pos_Bot_Text.CellMouseDown, AddressOf Report_Text_MouseClick
        RemoveHandler Form1.MDC_Bot_Text.CellMouseDown, AddressOf Report_Text_MouseClick
        RemoveHandler Form1.MDC_Top_Text.CellMouseDown, AddressOf Report_Text_MouseClick
        RemoveHandler Form1.MVR_BOT_Text.CellMouseDown, AddressOf Report_Text_MouseClick
        RemoveHandler Form1.MVR_TOP.CellMouseDown, AddressOf Report_Text_MouseClick
        RemoveHandler Form1.Profile_Bot_Text.CellMouseDown, AddressOf Report_Text_MouseClick
        RemoveHandler Form1.Profile_Top_Text.CellMouseDown, AddressOf Report_Text_MouseClick
        RemoveHandler Form1.RxList_Bot_Text.CellMouseDown, AddressOf Report_Text_MouseClick
        RemoveHandler Form1.RXList_Top_Text.CellMouseDown, AddressOf Report_Text_MouseClick

        ''''QOH
        RemoveHandler Form1.QOH_TOP_IMAGE.TextChanged, AddressOf qoh_Info_Changed
        ' QOH settings controls all send their change events to qoh_Info_Changed. Image paths and
        ' title use TextChanged, the two selection controls use SelectedIndexChanged, and the
        ' check boxes use CheckedChanged.
        RemoveHandler Form1.QOH_BOT_IMAGE.TextChanged, AddressOf qoh_Info_Changed
        RemoveHandler Form1.QOH_TITLE.TextChanged, AddressOf qoh_Info_Changed
        ' QOH_CSA_COLOR and QOH_CSA are selection controls, so SelectedIndexChanged is the event
        ' removed.
        RemoveHandler Form1.QOH_CSA_COLOR.SelectedIndexChanged, AddressOf qoh_Info_Changed
        RemoveHandler Form1.QOH_CSA.SelectedIndexChanged, AddressOf qoh_Info_Changed
        ' The QOH field-visibility check boxes, all going to qoh_Info_Changed.
        RemoveHandler Form1.QOH_PHARM_ADRESS.CheckedChanged, AddressOf qoh_Info_Changed
        RemoveHandler Form1.QOH_PATIENT_PHOTO.CheckedChanged, AddressOf qoh_Info_Changed
        RemoveHandler Form1.QOH_PHARM_LOGO.CheckedChanged, AddressOf qoh_Info_Changed
        RemoveHandler Form1.QOH_GENDER.CheckedChanged, AddressOf qoh_Info_Changed
        RemoveHandler Form1.QOH_COMMENTS.CheckedChanged, AddressOf qoh_Info_Changed
        RemoveHandler Form1.QOH_Presc.CheckedChanged, AddressOf qoh_Info_Changed
        RemoveHandler Form1.QOH_FACILITY.CheckedChanged, AddressOf qoh_Info_Changed
        RemoveHandler Form1.QOH_DRUG_DESC.CheckedChanged, AddressOf qoh_Info_Changed
        RemoveHandler Form1.QOH_BIRTHDATE.CheckedChanged, AddressOf qoh_Info_Changed
        RemoveHandler Form1.QOH_NDC.CheckedChanged, AddressOf qoh_Info_Changed
        RemoveHandler Form1.QOH_PATIENT_ADRESS.CheckedChanged, AddressOf qoh_Info_Changed
        ' QOH image Choose and Clear buttons for top and bottom. Each pair has its own routine,
        ' named in the Top_1 style of the MAR image routines.
        RemoveHandler Form1.QOH_TOP_IMAGE_CHOOSE.Click, AddressOf QOH_Top_1_Image_Btn_Click
        RemoveHandler Form1.QOH_TOP_IMAGE_CLEAR.Click, AddressOf QOH_Top_1_Image_Clr_Click
        RemoveHandler Form1.QOH_BOT_IMAGE_CHOOSE.Click, AddressOf QOH_Bot_Image_Btn_Click
        RemoveHandler Form1.QOH_BOT_IMAGE_CLEAR.Click, AddressOf QOH_Bot_Image_Clr_Click

        ' QOH font buttons, bottom then top.
        RemoveHandler Form1.QOH_BOT_FONT.Click, AddressOf QOH_Bot_Font_Click
        RemoveHandler Form1.QOH_TOP_FONT.Click, AddressOf QOH_Top_Font_Click

        ' QOH text grids also shared the common Report_Text_MouseClick routine.
        RemoveHandler Form1.QOH_BOT_TEXT.CellMouseDown, AddressOf Report_Text_MouseClick
        RemoveHandler Form1.QOH_TOP_TEXT.CellMouseDown, AddressOf Report_Text_MouseClick

        ' define all menus with selection of video
        RemoveHandler Form1.Video_CDR.Click, AddressOf Video_CDR
        ' Each video menu item maps to a routine with the same name as the item. The last one,
        ' Video_Reporting, ends the routine.
        RemoveHandler Form1.Video_QOH.Click, AddressOf Video_QOH
        RemoveHandler Form1.Video_MAR.Click, AddressOf Video_MAR
        RemoveHandler Form1.Video_RxList.Click, AddressOf Video_RxList
        RemoveHandler Form1.Video_Reporting.Click, AddressOf Video_Reporting

    End Sub

End Module
