' Connects Form1's controls to the module's event handlers, so that changing a report option,
' image, font or text grid calls back into Main_Module code. Set_Handlers first hands the MAR and
' MOR separate-page wiring to two helper routines, then subscribes everything else directly with
' AddHandler, grouped roughly by report tab. Many controls share one handler, and each shared
' handler receives the control that raised the event as its sender argument. Set_Handlers must run
' exactly once: each AddHandler adds another subscription, so a second call would make every event
' run its handler twice, and events raised before the first call reach none of these handlers.
Partial Module Main_Module

    Public Sub Set_Handlers()

        '' Zentaza handlers
        Set_MAR_Separate_Page_Handlers()
        Set_MOR_Separate_Page_Handlers()


        ' Every control below is reached through Form1, so only the object that name refers to at
        ' this moment gets these subscriptions. Any other Form1 object created later gets none of
        ' them.
        AddHandler Form1.Cancel_Button.Click, AddressOf Cancel_Button_Click
        ' The CDR tab has only this one option wired in this routine, and it goes to
        ' CDR_Info_Changed rather than to the MAR handler.
        AddHandler Form1.CDR_Labels_Doses.CheckedChanged, AddressOf CDR_Info_Changed

        ' TextChanged fires on every keystroke and also whenever code assigns Text. If a routine
        ' loads saved settings into these boxes after Set_Handlers has run, it calls
        ' MAR_Info_Changed once for each assignment it makes.
        AddHandler Form1.MAR_Top_Image.TextChanged, AddressOf MAR_Info_Changed
        AddHandler Form1.MAR_Top2_Image.TextChanged, AddressOf MAR_Info_Changed
        AddHandler Form1.MAR_Sig_Image.TextChanged, AddressOf MAR_Info_Changed
        AddHandler Form1.MAR_Bot_Image.TextChanged, AddressOf MAR_Info_Changed
        AddHandler Form1.Allergies_3.TextChanged, AddressOf MAR_Info_Changed
        AddHandler Form1.Allergies_2.TextChanged, AddressOf MAR_Info_Changed
        AddHandler Form1.Allergies_1.TextChanged, AddressOf MAR_Info_Changed

        ' CheckedChanged fires when a box is cleared as well as when it is ticked.
        ' MAR_Info_Changed therefore runs for both transitions and cannot tell which one happened
        ' from the event alone; it has to read the control's current state.
        AddHandler Form1.MAR_Invalid_Form.CheckedChanged, AddressOf MAR_Info_Changed
        AddHandler Form1.MAR_0_Refills.CheckedChanged, AddressOf MAR_Info_Changed
        AddHandler Form1.MAR_On_Hold.CheckedChanged, AddressOf MAR_Info_Changed
        AddHandler Form1.MAR_Profile.CheckedChanged, AddressOf MAR_Info_Changed
        AddHandler Form1.MAR_Treatments.CheckedChanged, AddressOf MAR_Info_Changed
        AddHandler Form1.MAR_No_Print.CheckedChanged, AddressOf MAR_Info_Changed
        AddHandler Form1.MAR_Treatments.CheckedChanged, AddressOf MAR_Info_Changed
        AddHandler Form1.Allergy_Section.CheckedChanged, AddressOf MAR_Info_Changed

        ' Check boxes, text boxes and selection controls all raise events with plain EventArgs.
        ' That is why one routine can subscribe to CheckedChanged, TextChanged and
        ' SelectedIndexChanged alike, receiving whichever control changed as sender.
        AddHandler Form1.MAR_USed_No.SelectedIndexChanged, AddressOf MAR_Info_Changed
        AddHandler Form1.MAR_Side_effects.CheckedChanged, AddressOf MAR_Info_Changed
        AddHandler Form1.MAR_Refills.CheckedChanged, AddressOf MAR_Info_Changed
        AddHandler Form1.Final_Image.TextChanged, AddressOf MAR_Info_Changed
        AddHandler Form1.Mar_Title.TextChanged, AddressOf MAR_Info_Changed
        AddHandler Form1.Text_MAR_Unused.TextChanged, AddressOf MAR_Info_Changed

        AddHandler Form1.MAR_Start_ENd_Dates.CheckedChanged, AddressOf MAR_Info_Changed
        AddHandler Form1.MAR_Prescriber.CheckedChanged, AddressOf MAR_Info_Changed
        AddHandler Form1.MAR_Brand.CheckedChanged, AddressOf MAR_Info_Changed
        ' SelectedIndexChanged on MAR_CSA_Color, MAR_Ctrl_Subst and MAR_Sort_Sequence also fires
        ' when code changes the selection, including when it sets the index to -1. The handler can
        ' therefore run with nothing selected.
        AddHandler Form1.MAR_CSA_Color.SelectedIndexChanged, AddressOf MAR_Info_Changed
        AddHandler Form1.MAR_CSA_Text.TextChanged, AddressOf MAR_Info_Changed
        AddHandler Form1.MAR_CSA_Text_CB.CheckedChanged, AddressOf MAR_Info_Changed
        AddHandler Form1.MAR_CSA_Every_Time.CheckedChanged, AddressOf MAR_Info_Changed
        AddHandler Form1.MAR_Ctrl_Subst.SelectedIndexChanged, AddressOf MAR_Info_Changed
        AddHandler Form1.MAR_Pharm_Address.CheckedChanged, AddressOf MAR_Info_Changed
        AddHandler Form1.MAR_Patient_Photo.CheckedChanged, AddressOf MAR_Info_Changed
        AddHandler Form1.MAR_Logo.CheckedChanged, AddressOf MAR_Info_Changed
        AddHandler Form1.MAR_Gender.CheckedChanged, AddressOf MAR_Info_Changed
        AddHandler Form1.MAR_Comments.CheckedChanged, AddressOf MAR_Info_Changed
        AddHandler Form1.MAR_Facility.CheckedChanged, AddressOf MAR_Info_Changed
        AddHandler Form1.MAR_Drug_Desc.CheckedChanged, AddressOf MAR_Info_Changed
        AddHandler Form1.MAR_Doctor.CheckedChanged, AddressOf MAR_Info_Changed
        AddHandler Form1.MAR_Birth.CheckedChanged, AddressOf MAR_Info_Changed
        AddHandler Form1.MAR_NDC.CheckedChanged, AddressOf MAR_Info_Changed
        AddHandler Form1.MAR_Expiry.CheckedChanged, AddressOf MAR_Info_Changed
        AddHandler Form1.MAR_Patient_Adress.CheckedChanged, AddressOf MAR_Info_Changed
        AddHandler Form1.MAR_Sort_Sequence.SelectedIndexChanged, AddressOf MAR_Info_Changed
        AddHandler Form1.MAR_PRN_Text.TextChanged, AddressOf MAR_Info_Changed
        AddHandler Form1.MAR_Main_Ind.CheckedChanged, AddressOf MAR_Info_Changed
        ' The four intake options skip MAR_Info_Changed and share MAR_Intake_Hour_CheckedChanged
        ' instead. Because CheckedChanged fires in both directions, that handler runs for each box
        ' both when it is turned on and when it is turned off.
        AddHandler Form1.MAR_Intake_Hour.CheckedChanged, AddressOf MAR_Intake_Hour_CheckedChanged
        AddHandler Form1.MAR_Intake_Other.CheckedChanged, AddressOf MAR_Intake_Hour_CheckedChanged
        AddHandler Form1.MAR_Intake_Hour_Desc.CheckedChanged, AddressOf MAR_Intake_Hour_CheckedChanged
        AddHandler Form1.MAR_Intake_Desc.CheckedChanged, AddressOf MAR_Intake_Hour_CheckedChanged

        ' The three PRN page options share one handler. If ticking one option clears another, each
        ' box raises its own CheckedChanged, so one user action can call the handler more than
        ' once.
        AddHandler Form1.MAR_PRN_With_Others.CheckedChanged, AddressOf PRN_MAR_Separate_Page_CheckedChanged
        AddHandler Form1.MAR_Each_PRN_SeparatePage.CheckedChanged, AddressOf PRN_MAR_Separate_Page_CheckedChanged
        AddHandler Form1.MAR_All_PRN_Separate_Page.CheckedChanged, AddressOf PRN_MAR_Separate_Page_CheckedChanged

        ' Each MAR image slot (Top, Top2, Sig, Bot) has separate choose and clear handlers. If
        ' those handlers write into the matching MAR_*_Image box wired above, the write raises
        ' TextChanged, so MAR_Info_Changed runs as well.
        AddHandler Form1.MAr_Top_Image_Choose.Click, AddressOf Top_1_Image_Btn_Click
        AddHandler Form1.MAR_Top_Image_Clear.Click, AddressOf Top_1_Image_Clr_Click
        AddHandler Form1.MAR_Top2_Image_Choose.Click, AddressOf Top_2_Image_Btn_Click
        AddHandler Form1.MAR_Top2_Image_Clear.Click, AddressOf Top_2_Image_Clr_Click
        AddHandler Form1.MAR_Sig_Image_Choose.Click, AddressOf Sig_Image_btn_Click
        AddHandler Form1.MAR_Sig_Image_Clear.Click, AddressOf Sig_Image_Clr_Click
        AddHandler Form1.MAR_Bot_Image_Choose.Click, AddressOf Bot_Image_Btn_Click
        AddHandler Form1.MAR_Bot_Image_Clear.Click, AddressOf Bot_Image_Clr_Click
        ' Orientation, date-block repetition and colour reduction are treated as ordinary MAR
        ' options and go through MAR_Info_Changed like the others.
        AddHandler Form1.MAR_Orientation.SelectedIndexChanged, AddressOf MAR_Info_Changed
        AddHandler Form1.MAR_Repeat_Date_Block.CheckedChanged, AddressOf MAR_Info_Changed

        AddHandler Form1.MAR_Reduce_Color.CheckedChanged, AddressOf MAR_Info_Changed

        ' Final_Image_select and Final_Image_Clear each get a handler of their own. Final_Image's
        ' own TextChanged is already routed to MAR_Info_Changed above, so any handler that sets
        ' its Text also triggers that routine.
        AddHandler Form1.Final_Image_select.Click, AddressOf Final_Image_select_Click
        ' These three boxes call Final_TextChanged on every keystroke. Below, they call
        ' Final_Text1_Leave once, when focus moves off the box.
        AddHandler Form1.Final_Text1.TextChanged, AddressOf Final_TextChanged
        AddHandler Form1.Final_Text2.TextChanged, AddressOf Final_TextChanged
        AddHandler Form1.Final_Text3.TextChanged, AddressOf Final_TextChanged

        AddHandler Form1.Final_Image_Clear.Click, AddressOf Final_Image_Clear_Click

        ' Final_Text1_Leave is shared by all three boxes despite its name. It receives the box
        ' that lost focus as sender and cannot assume that box is Final_Text1.
        AddHandler Form1.Final_Text1.Leave, AddressOf Final_Text1_Leave
        AddHandler Form1.Final_Text3.Leave, AddressOf Final_Text1_Leave
        AddHandler Form1.Final_Text2.Leave, AddressOf Final_Text1_Leave


        ' The three non-blister layout options and the apply-to-PRN option all go to one handler,
        ' which runs whenever any of the four changes, in either direction.
        AddHandler Form1.MAR_Non_Blister_ALL_Separate.CheckedChanged, AddressOf MAR_Non_Blister_ALL_Separate_CheckedChanged
        AddHandler Form1.MAR_Non_Blister_Together.CheckedChanged, AddressOf MAR_Non_Blister_ALL_Separate_CheckedChanged
        AddHandler Form1.MAR_Non_Blister_Each_Separate.CheckedChanged, AddressOf MAR_Non_Blister_ALL_Separate_CheckedChanged
        AddHandler Form1.MAR_non_Blister_Apply_PRN.CheckedChanged, AddressOf MAR_Non_Blister_ALL_Separate_CheckedChanged

        ' Each MAR text area has a separate font handler. The Top, Top2, Sig and Bot naming
        ' matches the image slots above.
        AddHandler Form1.MAR_Bot_Font.Click, AddressOf MAR_Bot_Font_Click
        AddHandler Form1.MAR_Top_Font.Click, AddressOf MAR_Top_Font_Click
        AddHandler Form1.MAR_Top2_Font.Click, AddressOf MAR_Top2_Font_Click
        AddHandler Form1.MAR_Sig_Font.Click, AddressOf MAR_Sig_Font_Click

        ' Every report text grid on the form routes CellMouseDown to Report_Text_MouseClick: these
        ' MAR grids, plus the MOR, POC, POS, PRN med sheet, MDC, MVR, Profile, RxList and QOH
        ' grids below. A change to that routine therefore affects all of them. The event arguments
        ' carry the mouse button and the cell's row and column, with -1 for header cells, and the
        ' grid arrives as sender.
        AddHandler Form1.MAR_Bot_Text.CellMouseDown, AddressOf Report_Text_MouseClick
        AddHandler Form1.MAR_Sig_Text.CellMouseDown, AddressOf Report_Text_MouseClick
        AddHandler Form1.MAR_Top2_Text.CellMouseDown, AddressOf Report_Text_MouseClick
        AddHandler Form1.MAR_Top_Text.CellMouseDown, AddressOf Report_Text_MouseClick

        '' MOR reporting 
        AddHandler Form1.MOR_Bot_Font.Click, AddressOf mor_Bot_Font_Click
        ' The MOR section mirrors the MAR wiring but uses its own MOR_ handlers. The report text
        ' grids are the exception: they share Report_Text_MouseClick with MAR.
        AddHandler Form1.MOR_Top_Font.Click, AddressOf mor_Top_Font_Click
        AddHandler Form1.MOR_Top2_Font.Click, AddressOf mor_Top2_Font_Click
        AddHandler Form1.MOR_Sig_Font.Click, AddressOf mor_Sig_Font_Click

        AddHandler Form1.MOR_Bot_Text.CellMouseDown, AddressOf Report_Text_MouseClick
        AddHandler Form1.MOR_Sig_Text.CellMouseDown, AddressOf Report_Text_MouseClick
        AddHandler Form1.MOR_Top2_Text.CellMouseDown, AddressOf Report_Text_MouseClick
        AddHandler Form1.MOR_Top_Text.CellMouseDown, AddressOf Report_Text_MouseClick

        ' MOR options go to MOR_Info_Changed and are kept separate from MAR_Info_Changed, so
        ' changing an option on one tab never runs the other tab's change handler.
        AddHandler Form1.MOR_photo.CheckedChanged, AddressOf MOR_Info_Changed
        AddHandler Form1.MOR_Logo.CheckedChanged, AddressOf MOR_Info_Changed
        AddHandler Form1.MOR_Pharm_Adress.CheckedChanged, AddressOf MOR_Info_Changed
        AddHandler Form1.MOR_Facility.CheckedChanged, AddressOf MOR_Info_Changed

        AddHandler Form1.MOR_Doctor.CheckedChanged, AddressOf MOR_Info_Changed
        AddHandler Form1.MOR_Birth.CheckedChanged, AddressOf MOR_Info_Changed
        AddHandler Form1.MOR_All_Meds.CheckedChanged, AddressOf MOR_Info_Changed
        AddHandler Form1.MOR_Start_End_Dates.CheckedChanged, AddressOf MOR_Info_Changed
        AddHandler Form1.MOR_Side_Effects.CheckedChanged, AddressOf MOR_Info_Changed
        AddHandler Form1.MOR_Prescriber.CheckedChanged, AddressOf MOR_Info_Changed
        AddHandler Form1.MOR_Instr_As_Received.CheckedChanged, AddressOf MOR_Info_Changed
        AddHandler Form1.MOR_Drug_Desc.CheckedChanged, AddressOf MOR_Info_Changed
        AddHandler Form1.MOR_PRN_Date_Block.CheckedChanged, AddressOf MOR_Info_Changed
        AddHandler Form1.MOR_X_Date_Block.CheckedChanged, AddressOf MOR_Info_Changed
        AddHandler Form1.MOR_Clock.CheckedChanged, AddressOf MOR_Info_Changed
        ' These three quantities raise ValueChanged whenever Value changes, including when code
        ' sets it. They can share MOR_Info_Changed with the check boxes because ValueChanged also
        ' uses plain EventArgs.
        AddHandler Form1.MOR_Int_Time_Date_Block_Qty.ValueChanged, AddressOf MOR_Info_Changed
        AddHandler Form1.MOR_Med_Date_Block_Qty.ValueChanged, AddressOf MOR_Info_Changed
        AddHandler Form1.MOR_Block_Size.ValueChanged, AddressOf MOR_Info_Changed
        AddHandler Form1.MOR_Date_Outside.CheckedChanged, AddressOf MOR_Info_Changed
        AddHandler Form1.MOR_Split_By_Time.CheckedChanged, AddressOf MOR_Info_Changed
        AddHandler Form1.MOR_Comments.CheckedChanged, AddressOf MOR_Info_Changed
        ' As on the MAR tab, the four MOR intake options share a dedicated handler instead of
        ' MOR_Info_Changed, and it runs on both checking and unchecking.
        AddHandler Form1.MOR_Intake_Hour.CheckedChanged, AddressOf MOR_Intake_Hour_CheckedChanged
        AddHandler Form1.MOR_Intake_Other.CheckedChanged, AddressOf MOR_Intake_Hour_CheckedChanged
        AddHandler Form1.MOR_Intake_Hour_Desc.CheckedChanged, AddressOf MOR_Intake_Hour_CheckedChanged
        AddHandler Form1.MOR_Intake_Desc.CheckedChanged, AddressOf MOR_Intake_Hour_CheckedChanged


        ' The three MOR PRN page options share one handler. As with MAR, one user action that
        ' ticks one option and clears another can call it more than once.
        AddHandler Form1.MOR_PRN_With_Others.CheckedChanged, AddressOf PRN_MOR_Separate_Page_CheckedChanged
        AddHandler Form1.MOR_Each_PRN_Separate.CheckedChanged, AddressOf PRN_MOR_Separate_Page_CheckedChanged
        AddHandler Form1.MOR_All_PRN_Separate.CheckedChanged, AddressOf PRN_MOR_Separate_Page_CheckedChanged

        AddHandler Form1.MOR_Top_Image_Choose.Click, AddressOf MOR_Top_1_Image_Btn_Click
        AddHandler Form1.MOR_Top_Image_Clear.Click, AddressOf MOR_Top_1_Image_Clr_Click
        AddHandler Form1.MOR_Top2_Image_Choose.Click, AddressOf MOR_Top_2_Image_Btn_Click
        AddHandler Form1.MOR_Top2_Image_Clear.Click, AddressOf MOR_Top_2_Image_Clr_Click
        AddHandler Form1.MOR_Sig_Image_Choose.Click, AddressOf MOR_Sig_Image_btn_Click
        AddHandler Form1.MOR_Sig_Image_Clear.Click, AddressOf MOR_Sig_Image_Clr_Click
        AddHandler Form1.MOR_Bot_Image_Choose.Click, AddressOf MOR_Bot_Image_Btn_Click
        AddHandler Form1.MOR_Bot_Image_Clear.Click, AddressOf MOR_Bot_Image_Clr_Click

        ' MOR's final image and final text boxes follow the MAR pattern: separate choose and clear
        ' handlers, and a text handler that runs on every keystroke.
        AddHandler Form1.MOR_Final_Image_Choose.Click, AddressOf MOR_Final_Image_select_Click
        AddHandler Form1.MOR_Final_Text1.TextChanged, AddressOf MOR_Final_TextChanged
        AddHandler Form1.MOR_Final_Text2.TextChanged, AddressOf MOR_Final_TextChanged
        AddHandler Form1.MOR_Final_Text3.TextChanged, AddressOf MOR_Final_TextChanged

        AddHandler Form1.MOR_Final_Image_Clear.Click, AddressOf MOR_Final_Image_Clear_Click
        ' MOR_Final_Text1_Leave serves all three MOR final text boxes, so the box losing focus
        ' must be read from sender.
        AddHandler Form1.MOR_Final_Text1.Leave, AddressOf MOR_Final_Text1_Leave
        AddHandler Form1.MOR_Final_Text3.Leave, AddressOf MOR_Final_Text1_Leave
        AddHandler Form1.MOR_Final_Text2.Leave, AddressOf MOR_Final_Text1_Leave

        ' MOR_No_PRN gets a handler of its own instead of going through MOR_Info_Changed.
        AddHandler Form1.MOR_No_PRN.CheckedChanged, AddressOf MOR_No_PRN_Changed


        '' PRN MED SHEET
        AddHandler Form1.PRN_Med_Sheet_Cols.CellValueChanged, AddressOf PRN_Med_Sheet_Cols_CellValueChanged
        ' RowsAdded and RowsRemoved report a starting row index and a row count, so one event can
        ' cover several rows at once. Both also fire for rows added or removed by code, not only
        ' by the user.
        AddHandler Form1.PRN_Med_Sheet_Cols.RowsRemoved, AddressOf PRN_Med_Sheet_Cols_RowRemoved
        AddHandler Form1.PRN_Med_Sheet_Cols.RowsAdded, AddressOf PRN_Med_Sheet_Cols_RowAdded

        ''MED  DATE Costum Columns Costum Columns
        AddHandler Form1.MDC_Field_Insert.Click, AddressOf MDC_Field_Insert_Click
        ' Each MDC field button has a separate Click handler. Unlike the option controls, these
        ' buttons do not go through a shared change routine.
        AddHandler Form1.MDC_Field_Remove.Click, AddressOf MDC_Field_Remove_Click
        AddHandler Form1.MDC_Field_Up.Click, AddressOf MDC_Field_up_Click
        AddHandler Form1.MDC_Field_down.Click, AddressOf MDC_Field_down_Click
        ' SelectionChanged fires when the selection changes for any reason, including by code or
        ' when rows are cleared. Each handler can therefore run with no row selected.
        AddHandler Form1.MDC_In_Fields.SelectionChanged, AddressOf MDC_In_Fields_SelectedIndexChanged
        AddHandler Form1.MDC_Avail_Fields.SelectionChanged, AddressOf MDC_Avail_Fields_SelectedIndexChanged

        ' A double-click on any cell of the grid opens the selected field for change.
        AddHandler Form1.MDC_In_Fields.CellDoubleClick, AddressOf MDC_In_Fields_Modify

        '' Rxlist Costum Columns Costum Columns
        AddHandler Form1.selectbtn.Click, AddressOf selectbtn_Click
        AddHandler Form1.deselectBtn.Click, AddressOf deselectBtn_Click
        AddHandler Form1.upBtn.Click, AddressOf upBtn_Click
        AddHandler Form1.downBtn.Click, AddressOf downBtn_Click

        ' The RxList field pickers follow the same pattern as the MDC ones above, with the same
        ' empty-selection and double-click rules.
        AddHandler Form1.RxList_In_Fields.SelectionChanged, AddressOf Rxlist_in_fields_SelectedIndexChanged
        AddHandler Form1.RxList_Avail_Fields.SelectionChanged, AddressOf RxList_Avail_fields_SelectedIndexChanged
        ' CellDoubleClick also fires for header cells, which arrive with a RowIndex of -1 rather
        ' than a data row.
        AddHandler Form1.RxList_In_Fields.CellDoubleClick, AddressOf Rxlist_in_fields_Modify

        '' Quick Menu

        AddHandler Form1.QM_MAR_Facility_Info.Click, AddressOf QM_MAR_Facility_Click
        ' QM_MOR_Facility reuses the MAR facility handler, so that handler runs for both menus. To
        ' give MOR different behaviour, the handler would have to check sender, or a separate
        ' handler would have to be wired here.
        AddHandler Form1.QM_MOR_Facility.Click, AddressOf QM_MAR_Facility_Click
        AddHandler Form1.QM_POS_Facility.Click, AddressOf QM_POS_Facility_Click

        ' Each MAR quick-menu entry below maps to exactly one handler. Several of these handlers
        ' are reused by MOR entries further down.
        AddHandler Form1.QM_MAR_All_Meds.Click, AddressOf QM_Mar_ALL_Meds_Click
        AddHandler Form1.QM_MAR_Allergies_Usage.Click, AddressOf QM_Mar_ALLergies_Usage_Click
        AddHandler Form1.QM_MAR_MEd_Qty.Click, AddressOf QM_MAR_Qty_Click
        AddHandler Form1.QM_MAR_Empty_Sections.Click, AddressOf QM_MAR_Empty_Sections_Click
        AddHandler Form1.QM_MAR_Text_Unused_Box.Click, AddressOf QM_MAR_Unused_Box_Click
        AddHandler Form1.QM_MAR_Patient_Photo.Click, AddressOf QM_MAR_Patient_Photo_Click

        AddHandler Form1.QM_MAr_PAtient_Adress.Click, AddressOf QM_MAR_PAtient_Adress_Click
        AddHandler Form1.QM_MAR_Patient_Gender.Click, AddressOf QM_MAR_Gender_Click
        AddHandler Form1.QM_MAR_Patient_birth.Click, AddressOf QM_MAR_Birth_Date_Click
        AddHandler Form1.QM_MAR_Treating_Doctor.Click, AddressOf QM_MAR_Treating_Doctor_Click
        AddHandler Form1.QM_MAR_Drug_Desc.Click, AddressOf QM_MAR_Drug_Desc_Click

        AddHandler Form1.QM_MAR_Instr_ASIS.Click, AddressOf qm_MAR_Instr_ASIS_Click
        AddHandler Form1.QM_MAR_Nb_USed_Boxes.Click, AddressOf QM_MAR_Number_Click
        AddHandler Form1.QM_MAR_Side_Effects.Click, AddressOf QM_MAR_Side_Effects_Click
        AddHandler Form1.QM_MAR_Pharm_Adress.Click, AddressOf QM_MAR_Pharm_Adress_Click
        AddHandler Form1.QM_MAR_Intake_times_Empty.Click, AddressOf QM_MAR_Empty_Intake_Times_Click

        AddHandler Form1.QM_MAR_Prescriber.Click, AddressOf QM_MAR_Presc_Click
        AddHandler Form1.QM_MAR_Start_END_Dates.Click, AddressOf QM_MAR_start_End_Dates_Click
        AddHandler Form1.QM_MAR_Brand.Click, AddressOf QM_MAR_Brand_Click
        AddHandler Form1.QM_MAR_Repeat_Date_Block.Click, AddressOf QM_MAR_Date_Block_Repeat_Click

        ' Except for QM_MOR_ALL_Meds, every MOR quick-menu item in this block reuses the matching
        ' QM_MAR_ handler. Changing one of those handlers changes the MOR menu too.
        AddHandler Form1.QM_MOR_ALL_Meds.Click, AddressOf QM_MOR_ALL_Meds_Click
        AddHandler Form1.QM_MOR_Drug_Desc.Click, AddressOf QM_MAR_Drug_Desc_Click
        AddHandler Form1.QM_MOR_Instr_ASIS.Click, AddressOf qm_MAR_Instr_ASIS_Click
        AddHandler Form1.QM_MOR_PAtient_Birth.Click, AddressOf QM_MAR_Birth_Date_Click
        AddHandler Form1.QM_MOR_Patient_Photo.Click, AddressOf QM_MAR_Patient_Photo_Click
        AddHandler Form1.QM_MOR_Pharmacy_Adress.Click, AddressOf QM_MAR_Pharm_Adress_Click
        AddHandler Form1.QM_MOR_Prescriber.Click, AddressOf QM_MAR_Presc_Click
        AddHandler Form1.QM_MOR_Side_Effects.Click, AddressOf QM_MAR_Side_Effects_Click
        AddHandler Form1.QM_MOR_Start_END_Dates.Click, AddressOf QM_MAR_start_End_Dates_Click
        AddHandler Form1.QM_MOR_Treating_Doctor.Click, AddressOf QM_MAR_Treating_Doctor_Click

        ' The POS quick-menu items each have a POS-specific handler, and QM_Poc_Split_Presc has
        ' its own POC handler.
        AddHandler Form1.QM_POS_Allergies.Click, AddressOf QM_POS_Allergies_Click
        AddHandler Form1.QM_POS_All_Meds.Click, AddressOf QM_POS_ALL_Meds_Click
        AddHandler Form1.QM_POS_Birth_Date.Click, AddressOf QM_POS_Birth_Date_Click
        AddHandler Form1.QM_POS_Disp_Qty.Click, AddressOf QM_POS_Disp_Qty_Click
        AddHandler Form1.QM_POS_Gender.Click, AddressOf QM_POS_Gender_Click
        AddHandler Form1.QM_POS_Instr_ASIS.Click, AddressOf QM_POS_Instr_ASIS_Click
        AddHandler Form1.QM_POS_NDC.Click, AddressOf QM_POS_NDC_Click
        AddHandler Form1.QM_POS_Patient_Adress.Click, AddressOf QM_POS_PAtient_Adress_Click
        AddHandler Form1.QM_POS_Patient_Photo.Click, AddressOf QM_POS_Patient_Photo_Click

        AddHandler Form1.QM_POS_Presc_Qty.Click, AddressOf QM_POS_Presc_Qty_Click
        AddHandler Form1.QM_POS_Refills.Click, AddressOf QM_POS_Refills_Click
        AddHandler Form1.QM_POS_Rx_TYpe.Click, AddressOf QM_POS_RxType_Click_1
        AddHandler Form1.QM_POS_Side_Effects.Click, AddressOf QM_POS_Side_Effects_Click
        AddHandler Form1.QM_POS_Split_Presc.Click, AddressOf QM_POS_Split_presc_Click
        AddHandler Form1.QM_Poc_Split_Presc.Click, AddressOf QM_POC_Split_presc_Click

        ' MVR has one quick-menu entry wired here.
        AddHandler Form1.QM_MVR_ALL_Meds.Click, AddressOf QM_MVR_ALL_Meds_Click

        ' The RxList quick-menu items each have a dedicated handler.
        AddHandler Form1.QM_Rxlist_Patient_Adress.Click, AddressOf QM_Rxlist_Patient_Adress_Click
        AddHandler Form1.QM_Rxlist_Birth_Date.Click, AddressOf QM_Rxlist_Birth_Date_Click
        AddHandler Form1.QM_Rxlist_Facility.Click, AddressOf QM_Rxlist_Facility_Click
        AddHandler Form1.QM_Rxlist_Gender.Click, AddressOf QM_Rxlist_Gender_Click
        AddHandler Form1.QM_RXList_Patient_Photo.Click, AddressOf QM_Rxlist_Patient_Photo_Click
        AddHandler Form1.QM_RXlist_Pharm_Adress.Click, AddressOf QM_Rxlist_Pharm_Adress_Click
        AddHandler Form1.QM_RxList_Grouping.Click, AddressOf QM_Rxlist_Grouping_Click
        ' QM_Profile_Grouping shares QM_Rxlist_Grouping_Click, so Profile grouping and RxList
        ' grouping run the same routine.
        AddHandler Form1.QM_Profile_Grouping.Click, AddressOf QM_Rxlist_Grouping_Click

        ''' "Real Reports"
        '' Zentaza reports
        AddHandler Form1.POS_Top_Img_Choose.Click, AddressOf POS_Top_Img_Choose_Click
        ' POS and POC each have separate choose and clear handlers for their top and bottom
        ' images. POC's preview button is wired here, apart from the other preview buttons further
        ' down.
        AddHandler Form1.POS_Top_Img_Clr.Click, AddressOf POS_Top_Image_Clr_Click
        AddHandler Form1.POS_Bot_Img_Choose.Click, AddressOf POS_Bot_Img_Choose_Click
        AddHandler Form1.POS_bOT_Img_CleAR.Click, AddressOf POS_bOT_Img_Clear_Click
        AddHandler Form1.POC_Top_Img_Choose.Click, AddressOf POC_Top_Img_Choose_Click
        AddHandler Form1.POC_Top_Img_Clr.Click, AddressOf POC_Top_Image_Clr_Click
        AddHandler Form1.POC_Bot_Img_Choose.Click, AddressOf POC_Bot_Img_Choose_Click
        AddHandler Form1.POC_Bot_Img_Clear.Click, AddressOf POC_bOT_Img_Clear_Click
        AddHandler Form1.POC_Preview.Click, AddressOf POC_Preview_Click

        ' POC has font buttons only for top and bottom, matching its two text grids, POC_Top and
        ' POC_Bot.
        AddHandler Form1.POC_Bot_Font.Click, AddressOf PoC_Bot_Font_Click
        AddHandler Form1.POC_Top_Font.Click, AddressOf PoC_Top_Font_Click
        AddHandler Form1.POC_Top.CellMouseDown, AddressOf Report_Text_MouseClick
        AddHandler Form1.POC_Bot.CellMouseDown, AddressOf Report_Text_MouseClick

        ' Why_OK_Not_Enabled gets its own Click handler.
        AddHandler Form1.Why_OK_Not_Enabled.Click, AddressOf Why_Not_Ok_Click

        ' Tick events run on the UI thread, and only while the timer is Enabled. Subscribing here
        ' does not start Timer2.
        AddHandler Form1.Timer2.Tick, AddressOf Wait_For_Preview_to_Appear

        ' Timer1 works the same way: Wait_For_Preview_to_Be_Closed runs only while Timer1 is
        ' Enabled, and this line does not enable it.
        AddHandler Form1.Timer1.Tick, AddressOf Wait_For_Preview_to_Be_Closed

        ' Each report's preview button has its own handler. Nothing in this routine enables either
        ' timer above.
        AddHandler Form1.MAR_Preview.Click, AddressOf MAR_Preview_Click
        AddHandler Form1.QOH_Preview.Click, AddressOf QOH_Preview_Click
        AddHandler Form1.MOR_Preview.Click, AddressOf MOR_Preview_Click
        AddHandler Form1.POS_Preview_Button.Click, AddressOf POS_Preview_Click
        AddHandler Form1.Profile_Preview_Button.Click, AddressOf Profile_Preview_Button_Click
        AddHandler Form1.RxLIst_Preview_Button.Click, AddressOf RxLIst_Preview_Button_Click
        AddHandler Form1.MDC_Preview.Click, AddressOf MDC_Preview_Button_Click
        AddHandler Form1.Preview_PRN_Med_Sheet.Click, AddressOf PRN_Sheet_Preview_Button_Click

        ' Profile, RxList, MDC and MVR each have separate choose and clear handlers for their top
        ' and bottom images.
        AddHandler Form1.Profile_Top_Image_Clear.Click, AddressOf Profile_Top_Image_Clear_Click
        AddHandler Form1.Profile_Top_Image_Choose.Click, AddressOf Profile_Top_Image_Choose_Click
        AddHandler Form1.PRofile_Bot_Image_Choose.Click, AddressOf PRofile_Bot_Image_Choose_Click
        AddHandler Form1.Profile_Bot_Image_Clear.Click, AddressOf Profile_Bot_Image_Clear_Click

        AddHandler Form1.RxList_Top_Image_Choose.Click, AddressOf RxList_Top_Image_Choose_Click
        AddHandler Form1.RXList_Top_Image_Clear.Click, AddressOf RXList_Top_Image_Clear_Click
        AddHandler Form1.Rxlist_Bot_Image_Choose.Click, AddressOf RxList_Bot_Image_Choose_Click
        AddHandler Form1.Rxlist_Bot_Image_Clear.Click, AddressOf RXList_Bot_Image_Clear_Click

        AddHandler Form1.MDC_Top_Image_Choose.Click, AddressOf MDC_Top_Image_Choose_Click
        AddHandler Form1.MDC_Top_Image_Clear.Click, AddressOf MDC_Top_Image_Clear_Click

        AddHandler Form1.MDC_Bot_Image_Choose.Click, AddressOf MDC_Bot_Image_Choose_Click
        AddHandler Form1.MDC_Bot_Image_Clear.Click, AddressOf MDC_Bot_Image_Clear_Click

        AddHandler Form1.MVR_Top_Image_Choose.Click, AddressOf MVR_Top_Image_Choose_Click
        AddHandler Form1.MVR_Top_Image_Clear.Click, AddressOf MVR_Top_Image_Clear_Click
        AddHandler Form1.MVR_Bot_Image_Choose.Click, AddressOf MVR_Bot_Image_Choose_Click
        AddHandler Form1.MVR_Bot_Image_Clear.Click, AddressOf MVR_Bot_Image_Clear_Click

        ' The POS, Profile and RxList font buttons each get a dedicated handler for their top or
        ' bottom text.
        AddHandler Form1.Pos_Bot_Font.Click, AddressOf Pos_Bot_Font_Click
        AddHandler Form1.Pos_Top_Font.Click, AddressOf Pos_Top_Font_Click

        AddHandler Form1.Profile_Bot_Font_Choose.Click, AddressOf Profile_Bot_Font_Choose_Click
        AddHandler Form1.Profile_Top_Font_Choose.Click, AddressOf Profile_Top_Font_Choose_Click
        AddHandler Form1.Rxlist_Bot_Font_Choose.Click, AddressOf Rxlist_Bot_Font_Choose_Click
        AddHandler Form1.RxList_Top_Font_Choose.Click, AddressOf RxList_Top_Font_Choose_Click

        ' HDR2 has the full set of top and bottom buttons for font, image choose and image clear,
        ' each with its own handler.
        AddHandler Form1.HDR2_Bot_Font.Click, AddressOf HDR2_Bot_Font_Click
        AddHandler Form1.HDR2_Top_Font.Click, AddressOf HDR2_Top_Font_Click
        AddHandler Form1.HDR2_Top_Choose.Click, AddressOf HDR2_Top_Choose_Click
        AddHandler Form1.Hdr2_Top_Clear.Click, AddressOf HDR2_Top_Image_Clear_Click
        AddHandler Form1.HDR2_Bot_Choose.Click, AddressOf HDR2_Bot_Choose_Click
        AddHandler Form1.HDR2_Bot_Clear.Click, AddressOf HDR2_Bot_Image_Clear_Click

        ' The PRN med sheet wires its own font and image handlers, separate from the
        ' PRN_Med_Sheet_Cols grid handlers above.
        AddHandler Form1.PRN_Med_Sheet_Bot_Font.Click, AddressOf PRN_Med_Sheet_Bot_Font_Choose_Click
        AddHandler Form1.PRN_Med_Sheet_Top_Font.Click, AddressOf PRN_Med_Sheet_Top_Font_Choose_Click
        AddHandler Form1.PRN_Med_Sheet_Top_Image_Choose.Click, AddressOf PRN_Med_Sheet_Top_Image_Choose_Click
        AddHandler Form1.PRN_Med_Sheet_Top_Image_Clear.Click, AddressOf PRN_Med_Sheet_Top_Image_Clear_Click
        AddHandler Form1.PRN_Med_Sheet_Bot_Image_Choose.Click, AddressOf PRN_Med_Sheet_Bot_Image_Choose_Click
        AddHandler Form1.PRN_Med_Sheet_Bot_Image_Clear.Click, AddressOf PRN_Med_Sheet_Bot_Image_Clear_Click


        ' MDC and MVR font buttons follow the same one-handler-per-button pattern.
        AddHandler Form1.MDC_Bot_Font_Choose.Click, AddressOf MDC_Bot_Font_Choose_Click
        AddHandler Form1.MDC_Top_Font_Choose.Click, AddressOf MDC_Top_Font_Choose_Click


        AddHandler Form1.MVR_Bot_Font_Choose.Click, AddressOf MVR_Bot_Font_Choose_Click
        AddHandler Form1.MVR_top_Font_Choose.Click, AddressOf MVR_top_Font_Choose_Click

        ' MDC_Split_Patient gets its own handler and is not part of any shared change routine.
        AddHandler Form1.MDC_Split_Patient.CheckedChanged, AddressOf MDC_Split_Patient_CheckedChanged

        ' DrawItem is raised only when a TabControl's DrawMode is an owner-draw mode. With the
        ' normal mode, TabControl_DrawItem is never called for that control. One handler draws the
        ' tabs for every control listed here, receiving the TabControl as sender.
        AddHandler Form1.TabControl1.DrawItem, AddressOf TabControl_DrawItem
        AddHandler Form1.TabControl3.DrawItem, AddressOf TabControl_DrawItem
        AddHandler Form1.TabControl4.DrawItem, AddressOf TabControl_DrawItem
        AddHandler Form1.TabControl6.DrawItem, AddressOf TabControl_DrawItem
        AddHandler Form1.TabControl9.DrawItem, AddressOf TabControl_DrawItem
        AddHandler Form1.TabControl10.DrawItem, AddressOf TabControl_DrawItem
        AddHandler Form1.TabControl11.DrawItem, AddressOf TabControl_DrawItem
        AddHandler Form1.Tab_MAR_Grouping.DrawItem, AddressOf TabControl_DrawItem
        ' Every field menu item calls Add_Meta_Data. The handler receives the clicked
        ' ToolStripMenuItem as sender, which is the only way it has to tell one field from
        ' another.
        AddHandler Form1.FIRSTNAMEToolStripMenuItem.Click, AddressOf Add_Meta_Data
        AddHandler Form1.LastNameToolStripMenuItem.Click, AddressOf Add_Meta_Data
        AddHandler Form1.FileNoToolStripMenuItem.Click, AddressOf Add_Meta_Data
        AddHandler Form1.BirthDateToolStripMenuItem.Click, AddressOf Add_Meta_Data
        AddHandler Form1.BirthNameToolStripMenuItem.Click, AddressOf Add_Meta_Data
        AddHandler Form1.AddressToolStripMenuItem.Click, AddressOf Add_Meta_Data
        AddHandler Form1.Address2ToolStripMenuItem.Click, AddressOf Add_Meta_Data
        AddHandler Form1.CityToolStripMenuItem.Click, AddressOf Add_Meta_Data
        AddHandler Form1.StateToolStripMenuItem.Click, AddressOf Add_Meta_Data
        AddHandler Form1.ZipToolStripMenuItem.Click, AddressOf Add_Meta_Data
        AddHandler Form1.PhoneToolStripMenuItem.Click, AddressOf Add_Meta_Data
        AddHandler Form1.LanguageToolStripMenuItem.Click, AddressOf Add_Meta_Data
        AddHandler Form1.LocationToolStripMenuItem.Click, AddressOf Add_Meta_Data
        AddHandler Form1.FacilityToolStripMenuItem.Click, AddressOf Add_Meta_Data
        AddHandler Form1.AllergiesToolStripMenuItem.Click, AddressOf Add_Meta_Data
        AddHandler Form1.DiagnosisToolStripMenuItem.Click, AddressOf Add_Meta_Data
        AddHandler Form1.OtherInfoToolStripMenuItem.Click, AddressOf Add_Meta_Data
        AddHandler Form1.CommentsToolStripMenuItem.Click, AddressOf Add_Meta_Data
        AddHandler Form1.GenderToolStripMenuItem.Click, AddressOf Add_Meta_Data
        AddHandler Form1.DoctorAddress2ToolStripMenuItem.Click, AddressOf Add_Meta_Data
        AddHandler Form1.DoctorAddressToolStripMenuItem.Click, AddressOf Add_Meta_Data
        AddHandler Form1.DoctorCityToolStripMenuItem.Click, AddressOf Add_Meta_Data
        AddHandler Form1.DrFullNameToolStripMenuItem.Click, AddressOf Add_Meta_Data
        AddHandler Form1.DoctorFirstNameToolStripMenuItem.Click, AddressOf Add_Meta_Data
        AddHandler Form1.DoctorLastNameToolStripMenuItem.Click, AddressOf Add_Meta_Data
        AddHandler Form1.DrPhoneToolStripMenuItem.Click, AddressOf Add_Meta_Data
        AddHandler Form1.DrStateToolStripMenuItem.Click, AddressOf Add_Meta_Data
        AddHandler Form1.DrZipToolStripMenuItem.Click, AddressOf Add_Meta_Data
        ' The items ending in 1 are separate objects from their unsuffixed namesakes above.
        ' Comparing sender by reference tells them apart even if their captions match.
        AddHandler Form1.AddressToolStripMenuItem1.Click, AddressOf Add_Meta_Data
        AddHandler Form1.Adress2ToolStripMenuItem.Click, AddressOf Add_Meta_Data
        AddHandler Form1.CityToolStripMenuItem1.Click, AddressOf Add_Meta_Data
        AddHandler Form1.StateToolStripMenuItem1.Click, AddressOf Add_Meta_Data
        AddHandler Form1.ZipToolStripMenuItem1.Click, AddressOf Add_Meta_Data
        AddHandler Form1.PhoneToolStripMenuItem1.Click, AddressOf Add_Meta_Data
        AddHandler Form1.FaxToolStripMenuItem.Click, AddressOf Add_Meta_Data
        AddHandler Form1.PharmacyDEAToolStripMenuItem.Click, AddressOf Add_Meta_Data
        AddHandler Form1.PharmNameToolStripMenuItem.Click, AddressOf Add_Meta_Data
        AddHandler Form1.PharmacistToolStripMenuItem.Click, AddressOf Add_Meta_Data
        AddHandler Form1.StartDateToolStripMenuItem.Click, AddressOf Add_Meta_Data
        AddHandler Form1.NbDaysToolStripMenuItem.Click, AddressOf Add_Meta_Data
        AddHandler Form1.FillDateToolStripMenuItem.Click, AddressOf Add_Meta_Data
        AddHandler Form1.AMHOAToolStripMenuItem.Click, AddressOf Add_Meta_Data
        AddHandler Form1.NoonHOAToolStripMenuItem.Click, AddressOf Add_Meta_Data
        AddHandler Form1.EveningHOAToolStripMenuItem.Click, AddressOf Add_Meta_Data
        AddHandler Form1.BedTimeHOAToolStripMenuItem.Click, AddressOf Add_Meta_Data
        AddHandler Form1.PackExpiryToolStripMenuItem.Click, AddressOf Add_Meta_Data
        ' The PRN med sheet, POS, MDC, MVR, Profile and RxList text grids join the same
        ' CellMouseDown handler described for MAR.
        AddHandler Form1.PRN_Med_Sheet_Top_Text.CellMouseDown, AddressOf Report_Text_MouseClick
        AddHandler Form1.PRN_Med_Sheet_Bot_Text.CellMouseDown, AddressOf Report_Text_MouseClick
        AddHandler Form1.POS_Top.CellMouseDown, AddressOf Report_Text_MouseClick
        AddHandler Form1.Pos_Bot_Text.CellMouseDown, AddressOf Report_Text_MouseClick


        AddHandler Form1.MDC_Bot_Text.CellMouseDown, AddressOf Report_Text_MouseClick
        AddHandler Form1.MDC_Top_Text.CellMouseDown, AddressOf Report_Text_MouseClick

        AddHandler Form1.MVR_BOT_Text.CellMouseDown, AddressOf Report_Text_MouseClick
        AddHandler Form1.MVR_TOP.CellMouseDown, AddressOf Report_Text_MouseClick


        AddHandler Form1.Profile_Bot_Text.CellMouseDown, AddressOf Report_Text_MouseClick
        AddHandler Form1.Profile_Top_Text.CellMouseDown, AddressOf Report_Text_MouseClick

        AddHandler Form1.RXList_Top_Text.CellMouseDown, AddressOf Report_Text_MouseClick
        AddHandler Form1.RxList_Bot_Text.CellMouseDown, AddressOf Report_Text_MouseClick


        '' Video 
        AddHandler Form1.Video_CDR.Click, AddressOf Video_CDR
        ' Each video button has a separate Click handler.
        AddHandler Form1.Video_QOH.Click, AddressOf Video_QOH
        AddHandler Form1.Video_MAR.Click, AddressOf Video_MAR
        AddHandler Form1.Video_RxList.Click, AddressOf Video_RxList
        AddHandler Form1.Video_Reporting.Click, AddressOf Video_Reporting


        ' QOH Report
        AddHandler Form1.QOH_TOP_IMAGE.TextChanged, AddressOf qoh_Info_Changed
        ' QOH options share qoh_Info_Changed, kept separate from the MAR and MOR change handlers.
        ' QOH_TOP_IMAGE and QOH_BOT_IMAGE are watched through TextChanged, so any code that writes
        ' into them also calls this handler.
        AddHandler Form1.QOH_BOT_IMAGE.TextChanged, AddressOf qoh_Info_Changed
        AddHandler Form1.QOH_TITLE.TextChanged, AddressOf qoh_Info_Changed
        AddHandler Form1.QOH_CSA_COLOR.SelectedIndexChanged, AddressOf qoh_Info_Changed
        AddHandler Form1.QOH_CSA.SelectedIndexChanged, AddressOf qoh_Info_Changed
        AddHandler Form1.QOH_PHARM_ADRESS.CheckedChanged, AddressOf qoh_Info_Changed
        AddHandler Form1.QOH_PATIENT_PHOTO.CheckedChanged, AddressOf qoh_Info_Changed
        AddHandler Form1.QOH_PHARM_LOGO.CheckedChanged, AddressOf qoh_Info_Changed
        AddHandler Form1.QOH_GENDER.CheckedChanged, AddressOf qoh_Info_Changed
        AddHandler Form1.QOH_COMMENTS.CheckedChanged, AddressOf qoh_Info_Changed
        AddHandler Form1.QOH_Presc.CheckedChanged, AddressOf qoh_Info_Changed
        AddHandler Form1.QOH_FACILITY.CheckedChanged, AddressOf qoh_Info_Changed
        AddHandler Form1.QOH_DRUG_DESC.CheckedChanged, AddressOf qoh_Info_Changed
        AddHandler Form1.QOH_BIRTHDATE.CheckedChanged, AddressOf qoh_Info_Changed
        AddHandler Form1.QOH_NDC.CheckedChanged, AddressOf qoh_Info_Changed
        AddHandler Form1.QOH_Sort_Sequence.SelectedIndexChanged, AddressOf qoh_Info_Changed
        ' Grouping and month splitting are QOH options like the others and run the same shared
        ' change handler.
        AddHandler Form1.QOH_Med_Grouping.CheckedChanged, AddressOf qoh_Info_Changed

        AddHandler Form1.QOH_Split_Month.CheckedChanged, AddressOf qoh_Info_Changed
        AddHandler Form1.QOH_PATIENT_ADRESS.CheckedChanged, AddressOf qoh_Info_Changed

        ' QOH has only top and bottom image slots, each with separate choose and clear handlers;
        ' it has no Top2 or Sig slot.
        AddHandler Form1.QOH_TOP_IMAGE_CHOOSE.Click, AddressOf QOH_Top_1_Image_Btn_Click
        AddHandler Form1.QOH_TOP_IMAGE_CLEAR.Click, AddressOf QOH_Top_1_Image_Clr_Click
        AddHandler Form1.QOH_BOT_IMAGE_CHOOSE.Click, AddressOf QOH_Bot_Image_Btn_Click
        AddHandler Form1.QOH_BOT_IMAGE_CLEAR.Click, AddressOf QOH_Bot_Image_Clr_Click

        ' QOH's two font buttons mirror its two image slots.
        AddHandler Form1.QOH_BOT_FONT.Click, AddressOf QOH_Bot_Font_Click
        AddHandler Form1.QOH_TOP_FONT.Click, AddressOf QOH_Top_Font_Click

        ' The QOH text grids are the last ones wired to Report_Text_MouseClick. Once Set_Handlers
        ' returns, every report text grid on the form has exactly one subscription to it.
        AddHandler Form1.QOH_BOT_TEXT.CellMouseDown, AddressOf Report_Text_MouseClick
        AddHandler Form1.QOH_TOP_TEXT.CellMouseDown, AddressOf Report_Text_MouseClick

    End Sub

End Module
