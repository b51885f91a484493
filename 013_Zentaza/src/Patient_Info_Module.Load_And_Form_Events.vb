' Builds and runs the patient form for creating, editing or viewing one patient. Load_Patient_Form
' must run first: it sets the module state (Action, IDNO and the change and save flags), fills the
' combos from Config, fills the fields and med grid from the database, takes a text snapshot of
' the fields, and only then adds handlers and sets Form_Loaded. Field edits, med edits and holds
' set a STATUS cell or change the text that Validate_Patient_Changes compares with that snapshot,
' which sets Data_Updated. Set_Grid_Color is called after every grid change to refilter and
' recolour the rows. On closing, Data_Updated and Changes_Saved decide whether to prompt, the lock
' is released and any changed view settings are saved.
Imports Common

Partial Module Patient_Info_Module

    ' "New" for a patient being created, "Edit" or "View" for an existing one.
    Public Action As String = ""

#Region "Open / Load Patient"

    ''' <summary>
    ''' Builds the patient form for Action ("New", "Edit" or "View") and patient ID_No: combos from
    ''' the configuration, fields, photo and meds from the database. The caller shows the form.
    ''' </summary>
    Public Sub Load_Patient_Form(ByVal Act As String, ByVal ID_No As Integer)
        ' Action and IDNO are module-wide because the OK, closing, new-med and calendar handlers
        ' read them after this sub returns.
        Action = Act
        IDNO = ID_No
        ' The flags are reset on each open so nothing carries over from the previous patient. For
        ' example, Changes_Saved must be False here or Form_Closing would skip its prompt.
        Changes_Saved = False
        Data_Updated = False
        Patient_Info_Config_Changed = False
        Suspended = False
        ' Each call makes a new form instance, and everything below fills that instance.
        PatientInfo = New PatientInfo_Form

        With PatientInfo
            .Fac_ID.Items.Clear()
            ' Facility IDs are listed as plain text so that FindStringExact can later match the
            ' stored FACILITY_ID against them.
            For Each Fac In Config.Common.Facilities
                .Fac_ID.Items.Add(Fac.Facility_ID)
            Next
            .Language_Box.Items.Clear()
            For Each Language_Item In Config.Common.Languages
                .Language_Box.Items.Add(Language_Item.Full)
            Next
            .Intake_Times.Items.Clear()
            ' "-- Standard --" is always index 0, so a failed FindStringExact (-1) wrapped in
            ' Math.Max(0, ...) falls back to it.
            .Intake_Times.Items.Add("-- Standard --")
            For Each Int_Time In Config.Common.Intake_Times
                ' Contains skips names already listed, so a name found in several intake entries
                ' shows once.
                If Not .Intake_Times.Items.Contains(Int_Time.Int_Name) Then .Intake_Times.Items.Add(Int_Time.Int_Name)
            Next
            .Config_List.Items.Clear()
            .Config_List.Items.Add("-- Standard --")
            For Each Std_Cfg In Full_Config.Std
                ' Config names that are Nothing, empty or all spaces are skipped, and repeated
                ' names are listed once.
                If Std_Cfg.Config_Name IsNot Nothing AndAlso Std_Cfg.Config_Name.Trim.Length > 0 AndAlso Not .Config_List.Items.Contains(Std_Cfg.Config_Name) Then .Config_List.Items.Add(Std_Cfg.Config_Name)
            Next
            .Patient_Doctor.Items.Clear()
            For Each Presc In Config.Common.Prescribers
                ' Builds proper-case "Last, First", e.g. " SMITH " and "john" give "Smith, John".
                ' Patient_Doctor_TextChanged rebuilds the same string to find the Presc_ID, so
                ' both formats must stay identical.
                .Patient_Doctor.Items.Add(StrConv(Presc.Prescriber_LastName.Trim, VbStrConv.ProperCase) & ", " & StrConv(Presc.Prescriber_FirstName.Trim, VbStrConv.ProperCase))
            Next
            ' A width of 0 means no size was saved, so the designer size is kept. Location only
            ' takes effect when StartPosition is Manual.
            If Manual_Config.PatientInfo_Size.Width > 0 Then .Size = Manual_Config.PatientInfo_Size
            If Not Manual_Config.PatientInfo_Loc.IsEmpty Then .StartPosition = FormStartPosition.Manual : .Location = Manual_Config.PatientInfo_Loc
            ' Clamps the saved index to 0..3, the four filter cases in Set_Grid_Color. For
            ' example, 7 becomes 3 and -1 becomes 0.
            .Med_Status.SelectedIndex = Math.Max(0, Math.Min(3, Manual_Config.Med_Status))
            .Med_No_CB.Checked = Manual_Config.Med_No
            .Only_Show_Zentaza_Meds.Checked = Manual_Config.Show_Only_Zentaza_Meds
            ' A saved size of 0 keeps the grid's own font. Only the size is restored; the font
            ' name is taken from the grid.
            If Manual_Config.Med_Grid_Font_Size > 0 Then .Med_GridView.DefaultCellStyle.Font = New Font(.Med_GridView.Font.Name, Manual_Config.Med_Grid_Font_Size)
            ' The placeholder stays unless a stored photo replaces it below.
            .Patient_Picture.Image = My.Resources.no_image

            ' A new patient has no database row yet, so only defaults are set. IDNO is assigned
            ' later, in OK_Button_Click.
            If Act = "New" Then
                .Intake_Times.SelectedIndex = 0
                .Config_List.SelectedIndex = 0
                .Custom_Set.SelectedIndex = 0
                .Sex_CB.SelectedIndex = 0
                ' The language list can be empty, and setting index 0 on an empty combo would
                ' fail, so the count is checked.
                If .Language_Box.Items.Count > 0 Then .Language_Box.SelectedIndex = 0
                .BirthDateDateTimePicker.Value = Today
            Else
                ' Edit and View both read the stored record; they differ only in locking and in
                ' Can_Edit.
                Dim Pat As Non_SQL.Patient_Info_Struc = Common.Read_Current_Patient_Info(IDNO)
                .FirstNameTextBox.Text = Pat.FirstName
                .LastNameTextBox.Text = Pat.LastName
                .BirthNameTextBox.Text = Pat.BIRTHNAME
                .FileIdTextBox.Text = Pat.FileNo
                .BirthDateDateTimePicker.Value = Cmn_NonSQL.Return_Date(Pat.BIRTHDATE, Today)
                .Adress1TxtBox.Text = Pat.ADRESS1
                .Adress2TextBox.Text = Pat.ADRESS2
                .City_TextBox.Text = Pat.CITY
                .State_TextBox.Text = Pat.STATE
                .ZipCode_TextBox.Text = Pat.ZIP
                .phone_TextBox.Text = Pat.PHONE
                ' FindStringExact returns -1 when nothing matches, which leaves no facility
                ' selected and Fac_ID.Text empty.
                .Fac_ID.SelectedIndex = .Fac_ID.FindStringExact(Pat.FACILITY_ID)
                .Location_Txt.Text = Pat.LOCATION
                ' The stored language value goes through DrugInfo_Module.Get_AWS_Full before it is
                ' matched against the Full names listed above.
                .Language_Box.SelectedIndex = .Language_Box.FindStringExact(DrugInfo_Module.Get_AWS_Full(Pat.LANGUAGE))
                .Patient_Comment.Text = Pat.COMMENT
                .Diagnosis.Text = Pat.DIAGNOSIS
                .Allergies.Text = Pat.ALLERGIES
                .Other_Info.Text = Pat.OTHER_INFO
                ' FindString matches a prefix, unlike the exact matches used elsewhere. When
                ' nothing matches, Math.Max picks the first entry.
                .Sex_CB.SelectedIndex = Math.Max(0, .Sex_CB.FindString(Pat.SEX))
                .Patient_Doctor.Text = Pat.PATIENT_DOCTOR
                .Patient_Dr_ID.Text = Pat.PATIENT_DR_ID.ToString
                .Intake_Times.SelectedIndex = Math.Max(0, .Intake_Times.FindStringExact(Pat.INTAKE_TIMES))
                .Custom_Set.SelectedIndex = Math.Max(0, .Custom_Set.FindStringExact(Pat.CUSTOM_SET))
                .Config_List.SelectedIndex = Math.Max(0, .Config_List.FindStringExact(Pat.Config_Name))
                .Import_Freeze.Checked = Pat.Import_Freeze
                .DayCare_Value.Text = Pat.DayCare
                .Deep_Blister.Checked = Pat.Deep_Blister
                ' Only the exact text "Y" counts as suspended.
                Suspended = (Pat.SUSPEND = "Y")
                Dim Photo As Image = Common.Find_Patient_Image_In_DB(IDNO)
                If Photo IsNot Nothing Then .Patient_Picture.Image = Photo
                ' Meds are loaded only for an existing patient, so a new patient starts with an
                ' empty grid.
                Load_Meds_Grid()
            End If
            ' Both values are captured after the fields are filled, so they hold the facility as
            ' loaded, before any edits.
            Orig_FAC_ID = .Fac_ID.Text
            Orig_Facility = .Fac_ID.Text
            ' The title is "Last, First" for an existing patient.
            .Text = If(Act = "New", "New Patient", .LastNameTextBox.Text & ", " & .FirstNameTextBox.Text)
            ' A view-only user sees the patient but cannot change it.
            For Each Ctl As Control In .Controls
                ' Form.Controls holds only the form's direct children. Controls placed inside
                ' containers are not reached by this loop.
                If TypeOf Ctl Is TextBox OrElse TypeOf Ctl Is ComboBox OrElse TypeOf Ctl Is CheckBox OrElse TypeOf Ctl Is DateTimePicker Then Ctl.Enabled = Can_Edit
            Next
            ' These three are view settings, not patient data, so they stay enabled even when
            ' Can_Edit is False.
            .Med_Status.Enabled = True
            .Med_No_CB.Enabled = True
            .Only_Show_Zentaza_Meds.Enabled = True
        End With
        ' Runs after the With block so it gets the final config and facility selections.
        Load_Required_Config(PatientInfo.Config_List.Text, PatientInfo.Fac_ID.Text)
        ' The snapshot is taken after every field is filled but before handlers are added. Taken
        ' earlier, every load would compare as changed.
        Original_Patient_Text = Current_Patient_Info()
        Main.Apply_Patient_Columns(PatientInfo.Med_GridView, Meds_Cols)
        Set_Grid_Color()
        PatientInfo.Set_buttons()
        ' Handlers are attached last so that filling the fields above raises no change events
        ' through them.
        Patient_Info_Add_Handlers()
        ' Patient_Info_Changed ignores events until this flag is True.
        Form_Loaded = True
    End Sub

    ''' <summary>Fills the med grid from the patient's MEDS rows.</summary>
    Public Sub Load_Meds_Grid()
        ' Clears the grid so that a reload does not duplicate rows.
        PatientInfo.Med_GridView.Rows.Clear()
        ' Read_Current_Meds fills Old_Meds_Info, which the loop below then walks.
        Common.Read_Current_Meds(IDNO, Old_Meds_Info)
        For Each Med In Old_Meds_Info
            Dim Row As New DataGridViewRow
            ' CreateCells gives the row one cell per grid column. The row is added before filling
            ' because Fill_Row_From_Med looks cells up by column name, and that lookup needs the
            ' row to belong to the grid.
            Row.CreateCells(PatientInfo.Med_GridView)
            PatientInfo.Med_GridView.Rows.Add(Row)
            Fill_Row_From_Med(PatientInfo.Med_GridView.Rows(PatientInfo.Med_GridView.RowCount - 1), Med)
            ' An empty STATUS marks a row as unchanged. Validate_Patient_Changes counts any
            ' non-blank STATUS as a change.
            PatientInfo.Med_GridView.Rows(PatientInfo.Med_GridView.RowCount - 1).Cells("STATUS").Value = ""
        Next
    End Sub

    ''' <summary>
    ''' Copies one stored med into grid cells. Dates become yyyy-MM-dd text, and Set_Grid_Color
    ''' reads END_DATE back from that text.
    ''' </summary>
    Private Sub Fill_Row_From_Med(Row As DataGridViewRow, Med As Non_SQL.Med_Info_Struc)
        Row.Cells("PILL_NO").Value = Med.Med_No.ToString
        Row.Cells("RXNO").Value = Med.RXNO
        Row.Cells("NDC").Value = Med.NDC
        Row.Cells("RXNAME").Value = Med.NAME
        Row.Cells("DESCRIPTION").Value = Med.DESCRIPTION
        Row.Cells("MANUFACTURER").Value = Med.MANUFACTURER
        Row.Cells("PRESCRIBER").Value = Med.PRESCRIBER
        Row.Cells("PRESC_ID").Value = Med.Presc_ID.ToString
        Row.Cells("REPEATABILITY").Value = Med.REFILLS.ToString
        Row.Cells("INSTRUCTIONS").Value = Med.INSTRUCTIONS
        Row.Cells("LNG_INSTR").Value = Med.Lng_Instr
        Row.Cells("INTAKE_TIME").Value = Med.INTAKE_Code
        Row.Cells("DRUG_FORM").Value = Med.DRUG_FORM
        Row.Cells("SIDE_EFFECTS").Value = Med.Side_Effects
        Row.Cells("PRN_QTY").Value = Med.PRN_QTY
        Row.Cells("ON_HOLD").Value = Med.ON_HOLD
        Row.Cells("HOLD_DATE").Value = Format(Med.HOLD_DATE, "yyyy-MM-dd")
        Row.Cells("BRAND_NAME").Value = Med.BRAND_NAME
        Row.Cells("GENERIC_NAME").Value = Med.GENERIC
        Row.Cells("START_DATE").Value = Format(Med.START_DATE, "yyyy-MM-dd")
        Row.Cells("END_DATE").Value = Format(Med.END_DATE, "yyyy-MM-dd")
        Row.Cells("ORIG_RX_DATE").Value = Format(Med.Orig_Rx_Date, "yyyy-MM-dd")
        Row.Cells("IMPRINT").Value = Med.IMPRINT
        Row.Cells("AM_RCV").Value = Med.AM_RECEIVED
        Row.Cells("PM_RCV").Value = Med.PM_RECEIVED
        Row.Cells("SP_RCV").Value = Med.SP_RECEIVED
        Row.Cells("HS_RCV").Value = Med.HS_RECEIVED
        Row.Cells("MAIN_INDICATION").Value = Med.MAIN_INDICATION
        Row.Cells("RX_NOTE").Value = Med.RX_NOTE
        Row.Cells("SPC_PROCESS").Value = Med.SPC_PROCESS
        Row.Cells("PROFILE_ONLY").Value = Med.PROFILE_ONLY
        Row.Cells("TREATMENT").Value = Med.Treatment
        Row.Cells("MANUAL_INPUT").Value = Med.Manual_Input
        ' KEEP is always blank on load.
        Row.Cells("KEEP").Value = ""
        Row.Cells("CAUTION").Value = Med.Cautionary_Statement
        Row.Cells("CUSTOM1").Value = Med.Custom1
        Row.Cells("CUSTOM2").Value = Med.Custom2
        Row.Cells("CUSTOM3").Value = Med.Custom3
        ' Batch and expiry come from an NDC lookup, not from the med record. If(x, "") turns
        ' Nothing into an empty string.
        Dim NDC_Data As Non_SQL.NDCData_Struc = Get_NDC(If(Med.NDC, ""))
        Row.Cells("RX_BATCH").Value = If(NDC_Data.Batch, "")
        Row.Cells("RX_EXPIRY").Value = If(NDC_Data.Expiry, "")
    End Sub

    ''' <summary>
    ''' The med just accepted in DrugInfo, as a new grid row.
    ''' </summary>
    Public Function Return_Row_From_DrugInfo(ByVal Pill_No As Integer) As DataGridViewRow
        ' This row is not in the grid yet, so the cells below are addressed by the column index
        ' taken from the grid's Columns.
        Dim Row As New DataGridViewRow
        Row.CreateCells(PatientInfo.Med_GridView)
        For Each Cell As DataGridViewCell In Row.Cells
            ' Every non-image cell starts as "", so columns the DrugInfo data does not fill show
            ' empty instead of Nothing. Image cells keep their default.
            If Not TypeOf Cell Is DataGridViewImageCell Then Cell.Value = ""
        Next
        ' The caller supplies the pill number. NewMed_Button_Click computes it to be above every
        ' existing one.
        Row.Cells(PatientInfo.Med_GridView.Columns("PILL_NO").Index).Value = Pill_No.ToString
        Fill_Row_From_DrugInfo(Row)
        Return Row
    End Function

    Public Sub Fill_Row_From_DrugInfo(Row As DataGridViewRow)
        ' Most values come from the DrugInfo data struct. Instructions, intake time, SPC process
        ' and the three custom fields are read straight from the DrugInfo and RX_Custom_Fields
        ' forms and module.
        Dim Med As Non_SQL.Med_Info_Change_Struc = DrugInfo_Module.Return_Med_Info_From_Current_Data()
        ' Maps a column name to its index, which works whether or not the row is in the grid.
        Dim Col = Function(Name As String) PatientInfo.Med_GridView.Columns(Name).Index
        Row.Cells(Col("RXNO")).Value = Med.RXNO
        Row.Cells(Col("NDC")).Value = Med.NDC
        Row.Cells(Col("RXNAME")).Value = Med.NAME
        Row.Cells(Col("DESCRIPTION")).Value = Med.DESCRIPTION
        Row.Cells(Col("MANUFACTURER")).Value = Med.MANUFACTURER
        Row.Cells(Col("PRESCRIBER")).Value = Med.PRESCRIBER
        Row.Cells(Col("PRESC_ID")).Value = Med.Presc_ID.ToString
        Row.Cells(Col("REPEATABILITY")).Value = Med.REFILLS.ToString
        Row.Cells(Col("INSTRUCTIONS")).Value = DrugInfo.Instructions.Text
        Row.Cells(Col("LNG_INSTR")).Value = DrugInfo.FL_Instr.Text
        Row.Cells(Col("INTAKE_TIME")).Value = DrugInfo_Module.Intake_Time
        Row.Cells(Col("DRUG_FORM")).Value = Med.DRUG_FORM
        Row.Cells(Col("SIDE_EFFECTS")).Value = Med.Side_Effects
        Row.Cells(Col("PRN_QTY")).Value = Med.PRN_QTY
        Row.Cells(Col("ON_HOLD")).Value = Med.ON_HOLD
        Row.Cells(Col("HOLD_DATE")).Value = Format(Med.HOLD_DATE, "yyyy-MM-dd")
        Row.Cells(Col("BRAND_NAME")).Value = Med.BRAND_NAME
        Row.Cells(Col("GENERIC_NAME")).Value = Med.GENERIC
        Row.Cells(Col("START_DATE")).Value = Format(Med.START_DATE, "yyyy-MM-dd")
        Row.Cells(Col("END_DATE")).Value = Format(Med.END_DATE, "yyyy-MM-dd")
        Row.Cells(Col("ORIG_RX_DATE")).Value = Format(Med.Orig_Rx_Date, "yyyy-MM-dd")
        Row.Cells(Col("IMPRINT")).Value = Med.IMPRINT
        ' The received columns become "" when their value is Nothing.
        Row.Cells(Col("AM_RCV")).Value = If(Med.AM_RECEIVED, "")
        Row.Cells(Col("PM_RCV")).Value = If(Med.PM_RECEIVED, "")
        Row.Cells(Col("SP_RCV")).Value = If(Med.SP_RECEIVED, "")
        Row.Cells(Col("HS_RCV")).Value = If(Med.HS_RECEIVED, "")
        Row.Cells(Col("MAIN_INDICATION")).Value = Med.MAIN_INDICATION
        Row.Cells(Col("RX_NOTE")).Value = Med.RX_NOTE
        Row.Cells(Col("SPC_PROCESS")).Value = DrugInfo_Module.SPC_Process_Full
        Row.Cells(Col("PROFILE_ONLY")).Value = Med.PROFILE_ONLY
        Row.Cells(Col("TREATMENT")).Value = Med.Treatment
        Row.Cells(Col("MANUAL_INPUT")).Value = Med.Manual_Input
        Row.Cells(Col("CAUTION")).Value = Med.Cautionary_Statement
        Row.Cells(Col("CUSTOM1")).Value = RX_Custom_Fields.TextBox1.Text
        Row.Cells(Col("CUSTOM2")).Value = RX_Custom_Fields.TextBox2.Text
        Row.Cells(Col("CUSTOM3")).Value = RX_Custom_Fields.TextBox3.Text
        Row.Cells(Col("RX_BATCH")).Value = Med.Batch
        Row.Cells(Col("RX_EXPIRY")).Value = Med.Expiry
    End Sub

    ''' <summary>
    ''' Joins 27 values with "|" into one string, and string equality with Original_Patient_Text is
    ''' the change test. Patient_Dr_ID is not included, but Patient_Doctor is.
    ''' </summary>
    Private Function Current_Patient_Info() As String
        With PatientInfo
            Return String.Join("|", { .FirstNameTextBox.Text, .LastNameTextBox.Text, .BirthNameTextBox.Text, .FileIdTextBox.Text, Format(.BirthDateDateTimePicker.Value, "yyyy-MM-dd"),
                .Adress1TxtBox.Text, .Adress2TextBox.Text, .City_TextBox.Text, .State_TextBox.Text, .ZipCode_TextBox.Text, .phone_TextBox.Text, .Location_Txt.Text, .Fac_ID.Text,
                .Language_Box.Text, .Patient_Comment.Text, .Diagnosis.Text, .Allergies.Text, .Other_Info.Text, .Sex_CB.Text, .Patient_Doctor.Text, .Intake_Times.Text,
                .Custom_Set.Text, .Config_List.Text, .Import_Freeze.Checked.ToString, .DayCare_Value.Text, .Deep_Blister.Checked.ToString, Suspended.ToString})
        End With
    End Function
    ''' <summary>
    ''' Set once per load, after the fields are filled; compared on every change.
    ''' </summary>
    Private Original_Patient_Text As String = ""

#End Region

#Region "Change tracking"

    ''' <summary>
    ''' The logoff timer is reset even before the form has finished loading, but validation waits
    ''' for Form_Loaded.
    ''' </summary>
    Public Sub Patient_Info_Changed(ByVal sender As Object, ByVal e As EventArgs)
        Reset_Auto_Logoff_Timer()
        If Not Form_Loaded Then Exit Sub
        Validate_Patient_Changes()
        PatientInfo.Set_buttons()
    End Sub

    ''' <summary>
    ''' Data_Updated is True when a patient field differs from what was loaded, or a med row carries
    ''' a status (NEW, EDIT, DELETE).
    ''' </summary>
    Public Sub Validate_Patient_Changes()
        ' A comparison, not a latch. For example, changing City and typing the old value back
        ' makes Data_Updated False again.
        Data_Updated = (Current_Patient_Info() <> Original_Patient_Text)
        For Each Row As DataGridViewRow In PatientInfo.Med_GridView.Rows
            ' A STATUS that is blank after trimming is ignored. Any other text, such as NEW, EDIT
            ' or DELETE, marks the patient as changed.
            If Row.Cells("STATUS").Value IsNot Nothing AndAlso Row.Cells("STATUS").Value.ToString.Trim.Length > 0 Then Data_Updated = True
        Next
    End Sub

    ''' <summary>
    ''' Colours each med by its state (new, edited, deleted, on hold) and shows only the meds that
    ''' Med_Status (active, on hold, ended, all) and "Zentaza meds only" ask for.
    ''' </summary>
    Public Sub Set_Grid_Color()
        ' The PILL_NO column is shown only when the Med No box is checked.
        PatientInfo.Med_GridView.Columns("PILL_NO").Visible = PatientInfo.Med_No_CB.Checked
        For Each Row As DataGridViewRow In PatientInfo.Med_GridView.Rows
            Dim Status As String = If(Row.Cells("STATUS").Value, "").ToString.ToUpper
            ' ON_HOLD is compared as text, ignoring case. HoldMedToolStripMenuItem_Click writes
            ' "TRUE" or "FALSE".
            Dim On_Hold As Boolean = If(Row.Cells("ON_HOLD").Value, "").ToString.ToUpper = "TRUE"
            ' #12/31/2099# is the fallback date passed to Return_Date. A row counts as ended only
            ' when its date is before today; for example, an end date of today still counts as
            ' active.
            Dim Ended As Boolean = Cmn_NonSQL.Return_Date(If(Row.Cells("END_DATE").Value, "").ToString, #12/31/2099#) < Today
            Dim Show As Boolean
            ' 0 shows active meds (not on hold and not ended), 1 shows on-hold meds, 2 shows ended
            ' meds, and 3 shows all.
            Select Case PatientInfo.Med_Status.SelectedIndex
                Case 0 : Show = Not On_Hold And Not Ended
                Case 1 : Show = On_Hold
                Case 2 : Show = Ended
                Case Else : Show = True
            End Select
            ' With the filter checked, PROFILE_ONLY "Y" rows are hidden whatever Med_Status says.
            If PatientInfo.Only_Show_Zentaza_Meds.Checked AndAlso If(Row.Cells("PROFILE_ONLY").Value, "").ToString = "Y" Then Show = False
            ' Rows with a pending status are always shown, so unsaved NEW, EDIT or DELETE rows
            ' cannot be filtered out of view.
            If Status.Length > 0 Then Show = True
            ' Clears the current cell first so that the row about to be hidden is not left as the
            ' grid's current row.
            If Not Show AndAlso PatientInfo.Med_GridView.CurrentRow Is Row Then PatientInfo.Med_GridView.CurrentCell = Nothing
            Row.Visible = Show
            ' Status colours take priority over the hold grey. StartsWith lets any status
            ' beginning with DELETE count.
            If Status.StartsWith("DELETE") Then
                Row.DefaultCellStyle.BackColor = Color.LightCoral
            ElseIf Status = "NEW" Then
                Row.DefaultCellStyle.BackColor = Color.LightGreen
            ElseIf Status = "EDIT" Then
                Row.DefaultCellStyle.BackColor = Color.LightYellow
            ElseIf On_Hold Then
                Row.DefaultCellStyle.BackColor = Color.LightGray
            Else
                Row.DefaultCellStyle.BackColor = Color.White
            End If
        Next
    End Sub

    ''' <summary>Med grouping button shows whether the patient has a grouping (G in Get_Button_Info).</summary>
    Public Sub Set_Intake_Times_View()
        ' Get_Button_Info returns a string of flag letters: G lights the grouping button, D the
        ' day-care button and E the extra-info button.
        Button_Colors = Get_Button_Info()
        PatientInfo.Med_Grouping_Btn.BackColor = If(Button_Colors.Contains("G"), Color.LightGreen, SystemColors.Control)
        PatientInfo.DayCare_Btn.BackColor = If(Button_Colors.Contains("D"), Color.LightGreen, SystemColors.Control)
        PatientInfo.Extra_Info.BackColor = If(Button_Colors.Contains("E"), Color.LightGreen, SystemColors.Control)
    End Sub

#End Region

#Region "Form events"

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs)
        Reset_Auto_Logoff_Timer()
        ' A new patient gets an ID only when first saved. The IDNO = 0 test stops a second ID from
        ' being drawn.
        If Action = "New" And IDNO = 0 Then IDNO = Common.Get_Next_IDNO()
        Dim Res As DialogResult = Save_Patient_DB()
        ' Both flags are set before Close so that Form_Closing does not ask about unsaved changes.
        Changes_Saved = True
        Data_Updated = False
        PatientInfo.DialogResult = DialogResult.OK
        PatientInfo.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Setting DialogResult closes a modally shown form, which raises Form_Closing and its
        ' unsaved-changes prompt.
        PatientInfo.DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>Asks before losing changes; saves the changed med view settings (Med No, Med Status, med grid font, form size and place); releases the lock an edit set (a view holds none).</summary>
    Private Sub Form_Closing(ByVal sender As Object, ByVal e As FormClosingEventArgs)
        ' The prompt appears only when something changed, nothing was saved and the user could
        ' edit. A view-only user never gets it.
        If Data_Updated AndAlso Not Changes_Saved AndAlso Can_Edit Then
            If MsgBox("Updates were made.  Do you want to quit without saving ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Quit Without saving ?") = MsgBoxResult.No Then
                ' Cancelling returns before the lock release and handler removal, so the form
                ' stays open and fully working.
                e.Cancel = True
                Exit Sub
            End If
        End If
        ' View never sets a lock, so there is none to release.
        If Action <> "View" Then Set_Patient_Lock(IDNO, False)
        If Patient_Info_Config_Changed Then
            ' Settings are written only when something changed them during this session.
            Common.Save_Patient_Info_Config(Manual_Config.Med_Status, Manual_Config.Med_No)
            Common.Save_PatientInfo_Font_Sizes(Manual_Config.Med_Grid_Font_Size)
            ' The size comes from Manual_Config, which holds the last Normal-state size, but the
            ' location is the form's current one.
            Common.Save_MI_FormSize_And_Loc("PATIENTINFO", Manual_Config.PatientInfo_Size, PatientInfo.Location)
            Patient_Info_Config_Changed = False
        End If
        ' Clearing the flag makes Patient_Info_Changed ignore any events raised after closing.
        Form_Loaded = False
        Patient_Info_Release_Handlers()
    End Sub

    Private Sub PatientInfo_SizeChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Only Normal-state bounds are recorded, so a maximised or minimised size is never saved.
        If PatientInfo.WindowState = FormWindowState.Normal Then
            Manual_Config.PatientInfo_Size = PatientInfo.Size
            Manual_Config.PatientInfo_Loc = PatientInfo.Location
            Patient_Info_Config_Changed = True
        End If
    End Sub

    Private Sub Suspend_Button_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Suspended is part of the snapshot, so toggling twice compares as unchanged again.
        Suspended = Not Suspended
        Validate_Patient_Changes()
        PatientInfo.Set_buttons()
    End Sub

    Private Sub Language_Change(ByVal sender As Object, ByVal e As EventArgs)
        Reset_Auto_Logoff_Timer()
    End Sub

    Private Sub DayCare_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' The current day-care text is offered as the default answer.
        Dim Value As String = InputBox("Day care days / information", "Day Care", PatientInfo.DayCare_Value.Text)
        If Value IsNot Nothing Then PatientInfo.DayCare_Value.Text = Value
    End Sub

    Private Sub Deep_Blister_Icon_Click(ByVal sender As Object, ByVal e As EventArgs)
        If Can_Edit Then PatientInfo.Deep_Blister.Checked = Not PatientInfo.Deep_Blister.Checked
    End Sub

    ''' <summary>Sets the date of the patient's next calendar (LAST_DISP_DATE).</summary>
    Private Sub Modify_CalDate_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' A new patient has no PATIENT row yet to update.
        If Action = "New" Then Exit Sub
        Dim Value As String = InputBox("Next calendar date (yyyy-MM-dd)", "Calendar Date", Format(Today, "yyyy-MM-dd"))
        ' Input that is not a date changes nothing.
        If Not IsDate(Value) Then Exit Sub
        ' The date is written to the database at once, apart from Save_Patient_DB and the OK
        ' button. If the connection fails to open, nothing is written and no message is shown.
        Dim Cn As New SQL_Cls.SQL_Connectors(1)
        If Common.OpenConnection2(Cn.Conn, Common.Manual_Interface_DataBase, True, True) Then
            Cn.Cmd.CommandText = "UPDATE PATIENT SET LAST_DISP_DATE = @DT WHERE IDNO = @ID"
            ' The date is stored as yyyy-MM-dd text, whatever format the user typed.
            Cn.Cmd.Parameters.AddWithValue("@DT", Format(CDate(Value), "yyyy-MM-dd"))
            Cn.Cmd.Parameters.AddWithValue("@ID", IDNO)
            Cn.Cmd.ExecuteNonQuery()
            Cn.Conn.Close()
        End If
        Cn.Dispose()
    End Sub

    Private Sub Printall_Btn_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Tag carries "tomorrow's date (yyyy-MM-dd):IDNO" to the dialog and is cleared after it
        ' closes.
        PrintAll_Dialog.Tag = Format(Today.AddDays(1), "yyyy-MM-dd") & ":" & IDNO.ToString
        PrintAll_Dialog.ShowDialog()
        PrintAll_Dialog.Tag = ""
    End Sub

    Private Sub Show_Meds_Grid_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' sColView tells SelectColumnView which column set to edit. On OK, the saved choice is
        ' reloaded from the configuration and applied to the grid.
        sColView = "MAN INT VIEW MEDS"
        If SelectColumnView.ShowDialog() = DialogResult.OK Then
            Manual_Config.Man_Int_Meds = Common.Load_Manual_Config().Man_Int_Meds
            Meds_Cols = Manual_Config.Man_Int_Meds
            Main.Apply_Patient_Columns(PatientInfo.Med_GridView, Meds_Cols)
            Set_Grid_Color()
        End If
    End Sub

    Private Sub Zentaza_Only_Checkchanged(ByVal sender As Object, ByVal e As EventArgs)
        ' The setting is kept in Manual_Config and written by Form_Closing.
        Manual_Config.Show_Only_Zentaza_Meds = PatientInfo.Only_Show_Zentaza_Meds.Checked
        Patient_Info_Config_Changed = True
        Set_Grid_Color()
    End Sub

    Private Sub Font_Plus_Click(ByVal sender As Object, ByVal e As EventArgs)
        Change_Med_Grid_Font(1)
    End Sub
    Private Sub Font_Less_Click(ByVal sender As Object, ByVal e As EventArgs)
        Change_Med_Grid_Font(-1)
    End Sub
    Private Sub Change_Med_Grid_Font(ByVal Delta As Integer)
        Dim Cur_Font As Font = PatientInfo.Med_GridView.DefaultCellStyle.Font
        If Cur_Font Is Nothing Then Cur_Font = PatientInfo.Med_GridView.Font
        ' Keeps the size within 6..20 points. For example, at 20 the plus button does nothing.
        If Cur_Font.Size + Delta < 6 Or Cur_Font.Size + Delta > 20 Then Exit Sub
        PatientInfo.Med_GridView.DefaultCellStyle.Font = New Font(Cur_Font.Name, Cur_Font.Size + Delta, Cur_Font.Style, Cur_Font.Unit)
        ' CInt rounds, so a current size of 8.25 plus 1 is saved as 9.
        Manual_Config.Med_Grid_Font_Size = CInt(Cur_Font.Size + Delta)
        Patient_Info_Config_Changed = True
    End Sub

    Private Sub Datagridview1_Sorted(ByVal sender As Object, ByVal e As EventArgs)
        If PatientInfo.Med_GridView.SortedColumn IsNot Nothing Then
            ' Only a real sort column is saved. The grid is refiltered and recoloured after every
            ' sort either way.
            Manual_Config.Man_Int_Med_Grid_Sort = PatientInfo.Med_GridView.SortedColumn.Name
            Patient_Info_Config_Changed = True
        End If
        Set_Grid_Color()
    End Sub

#End Region

#Region "Meds"

    Private Sub NewMed_Button_Click(ByVal sender As Object, ByVal e As EventArgs)
        Reset_Auto_Logoff_Timer()
        Med_Action = "New"
        ' Starts at 1 for a new patient, otherwise at the database's next number. The loop then
        ' raises it above every number in the grid, including unsaved rows. For example, a start
        ' of 5 with rows 6, 5 and 7 gives 8.
        New_Pill_No = If(Action = "New", 1, Common.Get_Next_Pill_No(IDNO))
        For Each Row As DataGridViewRow In PatientInfo.Med_GridView.Rows
            If Val(Row.Cells("PILL_NO").Value) >= New_Pill_No Then New_Pill_No = CInt(Val(Row.Cells("PILL_NO").Value)) + 1
        Next
        ' Cur_Pill_No is the shared value set before DrugInfo is shown, so DrugInfo can use it.
        Cur_Pill_No = New_Pill_No
        If DrugInfo.ShowDialog() = DialogResult.OK Then
            ' DrugInfo's OK has removed the row a Modify added, so the med always takes a new row.
            PatientInfo.Med_GridView.Rows.Add(Return_Row_From_DrugInfo(New_Pill_No))
            ' NEW marks the row for saving, keeps it visible and colours it green.
            PatientInfo.Med_GridView.Rows(PatientInfo.Med_GridView.RowCount - 1).Cells("STATUS").Value = "NEW"
        End If
        After_Med_Change()
    End Sub

    Private Sub Edit_Med_Button_Click(ByVal sender As Object, ByVal e As EventArgs)
        Reset_Auto_Logoff_Timer()
        ' Without a selected row there is no med to edit.
        If PatientInfo.Med_GridView.SelectedRows.Count = 0 Then Exit Sub
        Med_Action = "Edit"
        ' Edits the first selected row. Val turns the pill-number text into a number, giving 0
        ' when it is blank.
        Cur_Pill_No = CInt(Val(PatientInfo.Med_GridView.SelectedRows(0).Cells("PILL_NO").Value))
        ' The row is refilled only when DrugInfo returned OK and counted at least one change.
        If DrugInfo.ShowDialog() = DialogResult.OK AndAlso DrugInfo_Module.DrugInfo_Changes_Made > 0 Then
            Dim Row As DataGridViewRow = PatientInfo.Med_GridView.SelectedRows(0)
            Fill_Row_From_DrugInfo(Row)
            ' An existing status is kept, so a NEW row that is edited stays NEW.
            If If(Row.Cells("STATUS").Value, "").ToString.Trim.Length = 0 Then Row.Cells("STATUS").Value = "EDIT"
        End If
        After_Med_Change()
    End Sub

    ''' <summary>
    ''' Visibility and colour are set first, then Data_Updated, then the buttons.
    ''' </summary>
    Private Sub After_Med_Change()
        Set_Grid_Color()
        Validate_Patient_Changes()
        PatientInfo.Set_buttons()
    End Sub

    Private Sub datagridview1_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        ' A header double-click (row index -1), or one before loading has finished, is ignored.
        If e.RowIndex >= 0 AndAlso Form_Loaded Then Edit_Med_Button_Click(sender, e)
    End Sub

    Private Sub datagridview1_CellMouseDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs)
    End Sub

    ''' <summary>A right click selects the med under the mouse; the menu shows its hold state.</summary>
    Private Sub Med_GridView_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs)
        ' Only a right click selects a row and updates the hold menu.
        If e.Button <> MouseButtons.Right Then Exit Sub
        Dim Hit = PatientInfo.Med_GridView.HitTest(e.X, e.Y)
        If Hit.RowIndex >= 0 Then
            PatientInfo.Med_GridView.ClearSelection()
            PatientInfo.Med_GridView.Rows(Hit.RowIndex).Selected = True
            PatientInfo.HoldMedToolStripMenuItem.Checked = If(PatientInfo.Med_GridView.Rows(Hit.RowIndex).Cells("ON_HOLD").Value, "").ToString.ToUpper = "TRUE"
        End If
        ' The hold item is usable only by an editor, and only when the click hit a row.
        PatientInfo.HoldMedToolStripMenuItem.Enabled = Can_Edit AndAlso Hit.RowIndex >= 0
    End Sub

    ''' <summary>Puts the selected med on hold from today, or takes it off hold.</summary>
    Private Sub HoldMedToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        If PatientInfo.Med_GridView.SelectedRows.Count = 0 Then Exit Sub
        Dim Row As DataGridViewRow = PatientInfo.Med_GridView.SelectedRows(0)
        Dim On_Hold As Boolean = If(Row.Cells("ON_HOLD").Value, "").ToString.ToUpper = "TRUE"
        ' Toggles between "TRUE" and "FALSE", the same text that Set_Grid_Color tests.
        Row.Cells("ON_HOLD").Value = (Not On_Hold).ToString.ToUpper
        ' The hold date is set to today both when a med goes on hold and when it comes off.
        Row.Cells("HOLD_DATE").Value = Format(Today, "yyyy-MM-dd")
        ' As with editing, an existing NEW or DELETE status is kept.
        If If(Row.Cells("STATUS").Value, "").ToString.Trim.Length = 0 Then Row.Cells("STATUS").Value = "EDIT"
        After_Med_Change()
    End Sub

#End Region

#Region "Patient locks"

    ''' <summary>
    ''' Marks the patient as in use ("user|workstation" in PATIENT.LOCKED) or frees it ("0").
    ''' </summary>
    Public Sub Set_Patient_Lock(ByVal ID_No As Integer, ByVal Lock As Boolean)
        ' Writes the lock at once. If the connection does not open, nothing is written and no
        ' error is raised.
        Dim Cn As New SQL_Cls.SQL_Connectors(1)
        If Common.OpenConnection2(Cn.Conn, Common.Manual_Interface_DataBase, True, True) Then
            Cn.Cmd.CommandText = "UPDATE PATIENT SET LOCKED = @LCK WHERE IDNO = @ID"
            ' The lock value is "user|machine" when locking and "0" when freeing.
            Cn.Cmd.Parameters.AddWithValue("@LCK", If(Lock, pUserProfile.Logon_User_Id & "|" & Environment.MachineName, "0"))
            Cn.Cmd.Parameters.AddWithValue("@ID", ID_No)
            Cn.Cmd.ExecuteNonQuery()
            Cn.Conn.Close()
        End If
        Cn.Dispose()
    End Sub

#End Region

End Module
