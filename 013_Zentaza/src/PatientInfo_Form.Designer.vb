<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PatientInfo_Form
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.FirstNameTextBox = New System.Windows.Forms.TextBox()
        Me.LastNameTextBox = New System.Windows.Forms.TextBox()
        Me.BirthNameTextBox = New System.Windows.Forms.TextBox()
        Me.FileIdTextBox = New System.Windows.Forms.TextBox()
        Me.Adress1TxtBox = New System.Windows.Forms.TextBox()
        Me.Adress2TextBox = New System.Windows.Forms.TextBox()
        Me.City_TextBox = New System.Windows.Forms.TextBox()
        Me.State_TextBox = New System.Windows.Forms.TextBox()
        Me.ZipCode_TextBox = New System.Windows.Forms.TextBox()
        Me.phone_TextBox = New System.Windows.Forms.TextBox()
        Me.BirthDateDateTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.Sex_CB = New System.Windows.Forms.ComboBox()
        Me.Fac_ID = New System.Windows.Forms.ComboBox()
        Me.Location_Txt = New System.Windows.Forms.TextBox()
        Me.Language_Box = New System.Windows.Forms.ComboBox()
        Me.Intake_Times = New System.Windows.Forms.ComboBox()
        Me.Custom_Set = New System.Windows.Forms.ComboBox()
        Me.Config_List = New System.Windows.Forms.ComboBox()
        Me.Patient_Doctor = New System.Windows.Forms.ComboBox()
        Me.Patient_Dr_ID = New System.Windows.Forms.TextBox()
        Me.Diagnosis = New System.Windows.Forms.TextBox()
        Me.Allergies = New System.Windows.Forms.TextBox()
        Me.Patient_Comment = New System.Windows.Forms.TextBox()
        Me.Other_Info = New System.Windows.Forms.TextBox()
        Me.DayCare_Value = New System.Windows.Forms.TextBox()
        Me.Import_Freeze = New System.Windows.Forms.CheckBox()
        Me.Deep_Blister = New System.Windows.Forms.CheckBox()
        Me.Deep_Blister_Icon = New System.Windows.Forms.PictureBox()
        Me.Facility_Clear = New System.Windows.Forms.Button()
        Me.Patient_Picture = New System.Windows.Forms.PictureBox()
        Me.Picture = New System.Windows.Forms.Button()
        Me.Med_Status = New System.Windows.Forms.ComboBox()
        Me.Med_No_CB = New System.Windows.Forms.CheckBox()
        Me.Only_Show_Zentaza_Meds = New System.Windows.Forms.CheckBox()
        Me.Med_GridView = New System.Windows.Forms.DataGridView()
        Me.NewMEd_Button = New System.Windows.Forms.Button()
        Me.Edit_Med_Button = New System.Windows.Forms.Button()
        Me.Del_Med_Button = New System.Windows.Forms.Button()
        Me.Med_Grouping_Btn = New System.Windows.Forms.Button()
        Me.Suspend_Button = New System.Windows.Forms.Button()
        Me.Show_Meds_Grid = New System.Windows.Forms.Button()
        Me.Printall_Btn = New System.Windows.Forms.Button()
        Me.Modify_CalDate = New System.Windows.Forms.Button()
        Me.Extra_Info = New System.Windows.Forms.Button()
        Me.DayCare_Btn = New System.Windows.Forms.Button()
        Me.Font_Plus = New System.Windows.Forms.Button()
        Me.Font_Less = New System.Windows.Forms.Button()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Col_PILL_NO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_STATUS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_ICON1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Col_RXNO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_NDC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_RXNAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_DESCRIPTION = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_INTAKE_TIME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_INSTRUCTIONS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_LNG_INSTR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_SPC_PROCESS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_PRESCRIBER = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_PRESC_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_REPEATABILITY = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_DRUG_FORM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_SIDE_EFFECTS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_PRN_QTY = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_ON_HOLD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_HOLD_DATE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_BRAND_NAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_GENERIC_NAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_MANUFACTURER = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_START_DATE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_END_DATE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_ORIG_RX_DATE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_IMPRINT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_AM_RCV = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_PM_RCV = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_SP_RCV = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_HS_RCV = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_MAIN_INDICATION = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_RX_NOTE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_PROFILE_ONLY = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_TREATMENT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_MANUAL_INPUT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_KEEP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_CAUTION = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_CUSTOM1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_CUSTOM2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_CUSTOM3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_BATCH = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_EXPIRY = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Photo_Menu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ClearPictureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Med_Menu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.HoldMedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.Med_GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.FirstNameTextBox.Location = New System.Drawing.Point(95, 10)
        Me.FirstNameTextBox.Name = "FirstNameTextBox"
        Me.FirstNameTextBox.Size = New System.Drawing.Size(150, 20)
        Me.LastNameTextBox.Location = New System.Drawing.Point(95, 36)
        Me.LastNameTextBox.Name = "LastNameTextBox"
        Me.LastNameTextBox.Size = New System.Drawing.Size(150, 20)
        Me.BirthNameTextBox.Location = New System.Drawing.Point(95, 62)
        Me.BirthNameTextBox.Name = "BirthNameTextBox"
        Me.BirthNameTextBox.Size = New System.Drawing.Size(150, 20)
        Me.FileIdTextBox.Location = New System.Drawing.Point(95, 88)
        Me.FileIdTextBox.Name = "FileIdTextBox"
        Me.FileIdTextBox.Size = New System.Drawing.Size(150, 20)
        Me.Adress1TxtBox.Location = New System.Drawing.Point(95, 114)
        Me.Adress1TxtBox.Name = "Adress1TxtBox"
        Me.Adress1TxtBox.Size = New System.Drawing.Size(150, 20)
        Me.Adress2TextBox.Location = New System.Drawing.Point(345, 10)
        Me.Adress2TextBox.Name = "Adress2TextBox"
        Me.Adress2TextBox.Size = New System.Drawing.Size(150, 20)
        Me.City_TextBox.Location = New System.Drawing.Point(345, 36)
        Me.City_TextBox.Name = "City_TextBox"
        Me.City_TextBox.Size = New System.Drawing.Size(150, 20)
        Me.State_TextBox.Location = New System.Drawing.Point(345, 62)
        Me.State_TextBox.Name = "State_TextBox"
        Me.State_TextBox.Size = New System.Drawing.Size(150, 20)
        Me.ZipCode_TextBox.Location = New System.Drawing.Point(345, 88)
        Me.ZipCode_TextBox.Name = "ZipCode_TextBox"
        Me.ZipCode_TextBox.Size = New System.Drawing.Size(150, 20)
        Me.phone_TextBox.Location = New System.Drawing.Point(345, 114)
        Me.phone_TextBox.Name = "phone_TextBox"
        Me.phone_TextBox.Size = New System.Drawing.Size(150, 20)
        Me.BirthDateDateTimePicker.Location = New System.Drawing.Point(95, 140)
        Me.BirthDateDateTimePicker.Name = "BirthDateDateTimePicker"
        Me.BirthDateDateTimePicker.Size = New System.Drawing.Size(150, 20)
        Me.Sex_CB.Location = New System.Drawing.Point(345, 140)
        Me.Sex_CB.Name = "Sex_CB"
        Me.Sex_CB.Size = New System.Drawing.Size(150, 20)
        Me.Sex_CB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Fac_ID.Location = New System.Drawing.Point(600, 10)
        Me.Fac_ID.Name = "Fac_ID"
        Me.Fac_ID.Size = New System.Drawing.Size(150, 20)
        Me.Fac_ID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Location_Txt.Location = New System.Drawing.Point(600, 36)
        Me.Location_Txt.Name = "Location_Txt"
        Me.Location_Txt.Size = New System.Drawing.Size(150, 20)
        Me.Language_Box.Location = New System.Drawing.Point(600, 62)
        Me.Language_Box.Name = "Language_Box"
        Me.Language_Box.Size = New System.Drawing.Size(150, 20)
        Me.Language_Box.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Intake_Times.Location = New System.Drawing.Point(600, 88)
        Me.Intake_Times.Name = "Intake_Times"
        Me.Intake_Times.Size = New System.Drawing.Size(150, 20)
        Me.Intake_Times.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Custom_Set.Location = New System.Drawing.Point(600, 114)
        Me.Custom_Set.Name = "Custom_Set"
        Me.Custom_Set.Size = New System.Drawing.Size(150, 20)
        Me.Custom_Set.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Config_List.Location = New System.Drawing.Point(600, 140)
        Me.Config_List.Name = "Config_List"
        Me.Config_List.Size = New System.Drawing.Size(150, 20)
        Me.Config_List.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Patient_Doctor.Location = New System.Drawing.Point(95, 166)
        Me.Patient_Doctor.Name = "Patient_Doctor"
        Me.Patient_Doctor.Size = New System.Drawing.Size(150, 20)
        Me.Patient_Dr_ID.Location = New System.Drawing.Point(250, 166)
        Me.Patient_Dr_ID.Name = "Patient_Dr_ID"
        Me.Patient_Dr_ID.Size = New System.Drawing.Size(40, 20)
        Me.Diagnosis.Location = New System.Drawing.Point(370, 166)
        Me.Diagnosis.Name = "Diagnosis"
        Me.Diagnosis.Size = New System.Drawing.Size(130, 20)
        Me.Allergies.Location = New System.Drawing.Point(95, 192)
        Me.Allergies.Name = "Allergies"
        Me.Allergies.Size = New System.Drawing.Size(150, 20)
        Me.Patient_Comment.Location = New System.Drawing.Point(345, 192)
        Me.Patient_Comment.Name = "Patient_Comment"
        Me.Patient_Comment.Size = New System.Drawing.Size(155, 20)
        Me.Other_Info.Location = New System.Drawing.Point(95, 218)
        Me.Other_Info.Name = "Other_Info"
        Me.Other_Info.Size = New System.Drawing.Size(150, 20)
        Me.DayCare_Value.Location = New System.Drawing.Point(345, 218)
        Me.DayCare_Value.Name = "DayCare_Value"
        Me.DayCare_Value.Size = New System.Drawing.Size(100, 20)
        Me.Import_Freeze.Location = New System.Drawing.Point(510, 166)
        Me.Import_Freeze.Name = "Import_Freeze"
        Me.Import_Freeze.Size = New System.Drawing.Size(110, 20)
        Me.Import_Freeze.Text = "Import Freeze"
        Me.Deep_Blister.Location = New System.Drawing.Point(625, 166)
        Me.Deep_Blister.Name = "Deep_Blister"
        Me.Deep_Blister.Size = New System.Drawing.Size(110, 20)
        Me.Deep_Blister.Text = "Deep Blister"
        Me.Deep_Blister_Icon.Location = New System.Drawing.Point(740, 166)
        Me.Deep_Blister_Icon.Name = "Deep_Blister_Icon"
        Me.Deep_Blister_Icon.Size = New System.Drawing.Size(20, 20)
        Me.Deep_Blister_Icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Facility_Clear.Location = New System.Drawing.Point(755, 10)
        Me.Facility_Clear.Name = "Facility_Clear"
        Me.Facility_Clear.Size = New System.Drawing.Size(20, 21)
        Me.Facility_Clear.Text = "X"
        Me.Patient_Picture.Location = New System.Drawing.Point(775, 40)
        Me.Patient_Picture.Name = "Patient_Picture"
        Me.Patient_Picture.Size = New System.Drawing.Size(80, 100)
        Me.Patient_Picture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Picture.Location = New System.Drawing.Point(775, 142)
        Me.Picture.Name = "Picture"
        Me.Picture.Size = New System.Drawing.Size(80, 22)
        Me.Picture.Text = "Photo..."
        Me.Med_Status.Location = New System.Drawing.Point(510, 218)
        Me.Med_Status.Name = "Med_Status"
        Me.Med_Status.Size = New System.Drawing.Size(120, 20)
        Me.Med_Status.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Med_No_CB.Location = New System.Drawing.Point(640, 218)
        Me.Med_No_CB.Name = "Med_No_CB"
        Me.Med_No_CB.Size = New System.Drawing.Size(90, 20)
        Me.Med_No_CB.Text = "Med No"
        Me.Only_Show_Zentaza_Meds.Location = New System.Drawing.Point(730, 218)
        Me.Only_Show_Zentaza_Meds.Name = "Only_Show_Zentaza_Meds"
        Me.Only_Show_Zentaza_Meds.Size = New System.Drawing.Size(130, 20)
        Me.Only_Show_Zentaza_Meds.Text = "Zentaza Meds Only"
        Me.Med_GridView.Location = New System.Drawing.Point(10, 246)
        Me.Med_GridView.Name = "Med_GridView"
        Me.Med_GridView.Size = New System.Drawing.Size(845, 330)
        Me.NewMEd_Button.Location = New System.Drawing.Point(10, 584)
        Me.NewMEd_Button.Name = "NewMEd_Button"
        Me.NewMEd_Button.Size = New System.Drawing.Size(78, 26)
        Me.NewMEd_Button.Text = "New Med"
        Me.Edit_Med_Button.Location = New System.Drawing.Point(92, 584)
        Me.Edit_Med_Button.Name = "Edit_Med_Button"
        Me.Edit_Med_Button.Size = New System.Drawing.Size(78, 26)
        Me.Edit_Med_Button.Text = "Edit Med"
        Me.Del_Med_Button.Location = New System.Drawing.Point(174, 584)
        Me.Del_Med_Button.Name = "Del_Med_Button"
        Me.Del_Med_Button.Size = New System.Drawing.Size(78, 26)
        Me.Del_Med_Button.Text = "Delete Med"
        Me.Med_Grouping_Btn.Location = New System.Drawing.Point(256, 584)
        Me.Med_Grouping_Btn.Name = "Med_Grouping_Btn"
        Me.Med_Grouping_Btn.Size = New System.Drawing.Size(78, 26)
        Me.Med_Grouping_Btn.Text = "Med Grouping"
        Me.Suspend_Button.Location = New System.Drawing.Point(338, 584)
        Me.Suspend_Button.Name = "Suspend_Button"
        Me.Suspend_Button.Size = New System.Drawing.Size(78, 26)
        Me.Suspend_Button.Text = "Suspend"
        Me.Show_Meds_Grid.Location = New System.Drawing.Point(420, 584)
        Me.Show_Meds_Grid.Name = "Show_Meds_Grid"
        Me.Show_Meds_Grid.Size = New System.Drawing.Size(78, 26)
        Me.Show_Meds_Grid.Text = "Meds Grid"
        Me.Printall_Btn.Location = New System.Drawing.Point(502, 584)
        Me.Printall_Btn.Name = "Printall_Btn"
        Me.Printall_Btn.Size = New System.Drawing.Size(78, 26)
        Me.Printall_Btn.Text = "Print"
        Me.Modify_CalDate.Location = New System.Drawing.Point(584, 584)
        Me.Modify_CalDate.Name = "Modify_CalDate"
        Me.Modify_CalDate.Size = New System.Drawing.Size(78, 26)
        Me.Modify_CalDate.Text = "Calendar Date"
        Me.Extra_Info.Location = New System.Drawing.Point(666, 584)
        Me.Extra_Info.Name = "Extra_Info"
        Me.Extra_Info.Size = New System.Drawing.Size(78, 26)
        Me.Extra_Info.Text = "Extra Info"
        Me.DayCare_Btn.Location = New System.Drawing.Point(748, 584)
        Me.DayCare_Btn.Name = "DayCare_Btn"
        Me.DayCare_Btn.Size = New System.Drawing.Size(78, 26)
        Me.DayCare_Btn.Text = "Day Care"
        Me.Font_Plus.Location = New System.Drawing.Point(10, 618)
        Me.Font_Plus.Name = "Font_Plus"
        Me.Font_Plus.Size = New System.Drawing.Size(30, 26)
        Me.Font_Plus.Text = "+"
        Me.Font_Less.Location = New System.Drawing.Point(44, 618)
        Me.Font_Less.Name = "Font_Less"
        Me.Font_Less.Size = New System.Drawing.Size(30, 26)
        Me.Font_Less.Text = "-"
        Me.OK_Button.Location = New System.Drawing.Point(700, 618)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(75, 26)
        Me.OK_Button.Text = "OK"
        Me.Cancel_Button.Location = New System.Drawing.Point(780, 618)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 26)
        Me.Cancel_Button.Text = "Cancel"
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "First Name"
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Last Name"
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Birth Name"
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 90)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "File ID"
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 116)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Address 1"
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(260, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Address 2"
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(260, 38)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "City"
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(260, 64)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "State"
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(260, 90)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Zip"
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(260, 116)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Phone"
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(10, 142)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Birth Date"
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(260, 142)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "Sex"
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(510, 12)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Facility"
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(510, 38)
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "Location"
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(510, 64)
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "Language"
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(510, 90)
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "Intake Times"
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(510, 116)
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "Print Option"
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(510, 142)
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "Configuration"
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(10, 168)
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "Doctor"
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(300, 168)
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "Diagnosis"
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(10, 194)
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "Allergies"
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(260, 194)
        Me.Label22.Name = "Label22"
        Me.Label22.Text = "Comment"
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(10, 220)
        Me.Label23.Name = "Label23"
        Me.Label23.Text = "Other Info"
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(260, 220)
        Me.Label24.Name = "Label24"
        Me.Label24.Text = "Day Care"
        Me.Sex_CB.Items.AddRange(New Object() {"Male", "Female", "Unknown"})
        Me.Med_Status.Items.AddRange(New Object() {"Active Meds", "On Hold Meds", "Ended Meds", "All Meds"})
        Me.Custom_Set.Items.AddRange(New Object() {"-- Standard --", "Name Only", "Name and Description", "Name, Description and Imprint", "Name and Instructions", "Pill Photos"})
        Me.Patient_Dr_ID.Text = "-1"
        Me.Patient_Dr_ID.Visible = False
        Me.Med_GridView.AllowUserToAddRows = False
        Me.Med_GridView.AllowUserToDeleteRows = False
        Me.Med_GridView.ReadOnly = True
        Me.Med_GridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Med_GridView.MultiSelect = False
        Me.Med_GridView.RowHeadersVisible = False
        Me.Med_GridView.ContextMenuStrip = Me.Med_Menu
        Me.Med_GridView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Med_GridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_PILL_NO, Me.Col_STATUS, Me.Col_ICON1, Me.Col_RXNO, Me.Col_NDC, Me.Col_RXNAME, Me.Col_DESCRIPTION, Me.Col_INTAKE_TIME, Me.Col_INSTRUCTIONS, Me.Col_LNG_INSTR, Me.Col_SPC_PROCESS, Me.Col_PRESCRIBER, Me.Col_PRESC_ID, Me.Col_REPEATABILITY, Me.Col_DRUG_FORM, Me.Col_SIDE_EFFECTS, Me.Col_PRN_QTY, Me.Col_ON_HOLD, Me.Col_HOLD_DATE, Me.Col_BRAND_NAME, Me.Col_GENERIC_NAME, Me.Col_MANUFACTURER, Me.Col_START_DATE, Me.Col_END_DATE, Me.Col_ORIG_RX_DATE, Me.Col_IMPRINT, Me.Col_AM_RCV, Me.Col_PM_RCV, Me.Col_SP_RCV, Me.Col_HS_RCV, Me.Col_MAIN_INDICATION, Me.Col_RX_NOTE, Me.Col_PROFILE_ONLY, Me.Col_TREATMENT, Me.Col_MANUAL_INPUT, Me.Col_KEEP, Me.Col_CAUTION, Me.Col_CUSTOM1, Me.Col_CUSTOM2, Me.Col_CUSTOM3, Me.Col_BATCH, Me.Col_EXPIRY})
        Me.Col_PILL_NO.Name = "PILL_NO"
        Me.Col_PILL_NO.HeaderText = "No"
        Me.Col_PILL_NO.DataPropertyName = "PILL_NO"
        Me.Col_STATUS.Name = "STATUS"
        Me.Col_STATUS.HeaderText = "Status"
        Me.Col_STATUS.DataPropertyName = ""
        Me.Col_STATUS.Visible = False
        Me.Col_ICON1.Name = "ICON1"
        Me.Col_ICON1.HeaderText = ""
        Me.Col_ICON1.DataPropertyName = ""
        Me.Col_RXNO.Name = "RXNO"
        Me.Col_RXNO.HeaderText = "Rx No"
        Me.Col_RXNO.DataPropertyName = "RXNO"
        Me.Col_NDC.Name = "NDC"
        Me.Col_NDC.HeaderText = "Ndc"
        Me.Col_NDC.DataPropertyName = "NDC"
        Me.Col_RXNAME.Name = "RXNAME"
        Me.Col_RXNAME.HeaderText = "Med Name"
        Me.Col_RXNAME.DataPropertyName = "NAME"
        Me.Col_DESCRIPTION.Name = "DESCRIPTION"
        Me.Col_DESCRIPTION.HeaderText = "Description"
        Me.Col_DESCRIPTION.DataPropertyName = "DESCRIPTION"
        Me.Col_INTAKE_TIME.Name = "INTAKE_TIME"
        Me.Col_INTAKE_TIME.HeaderText = "Intake"
        Me.Col_INTAKE_TIME.DataPropertyName = "INTAKE_TIME"
        Me.Col_INSTRUCTIONS.Name = "INSTRUCTIONS"
        Me.Col_INSTRUCTIONS.HeaderText = "Instructions"
        Me.Col_INSTRUCTIONS.DataPropertyName = "INSTRUCTIONS"
        Me.Col_LNG_INSTR.Name = "LNG_INSTR"
        Me.Col_LNG_INSTR.HeaderText = "Lng Instr"
        Me.Col_LNG_INSTR.DataPropertyName = "LNG_INSTR"
        Me.Col_SPC_PROCESS.Name = "SPC_PROCESS"
        Me.Col_SPC_PROCESS.HeaderText = "Processing"
        Me.Col_SPC_PROCESS.DataPropertyName = "SPC_PROCESS"
        Me.Col_PRESCRIBER.Name = "PRESCRIBER"
        Me.Col_PRESCRIBER.HeaderText = "Prescriber"
        Me.Col_PRESCRIBER.DataPropertyName = "PRESCRIBER"
        Me.Col_PRESC_ID.Name = "PRESC_ID"
        Me.Col_PRESC_ID.HeaderText = "Presc ID"
        Me.Col_PRESC_ID.DataPropertyName = "PRESC_ID"
        Me.Col_REPEATABILITY.Name = "REPEATABILITY"
        Me.Col_REPEATABILITY.HeaderText = "Refills"
        Me.Col_REPEATABILITY.DataPropertyName = "REPEATABILITY"
        Me.Col_DRUG_FORM.Name = "DRUG_FORM"
        Me.Col_DRUG_FORM.HeaderText = "Form"
        Me.Col_DRUG_FORM.DataPropertyName = "DRUG_FORM"
        Me.Col_SIDE_EFFECTS.Name = "SIDE_EFFECTS"
        Me.Col_SIDE_EFFECTS.HeaderText = "Side Effects"
        Me.Col_SIDE_EFFECTS.DataPropertyName = "SIDE_EFFECTS"
        Me.Col_PRN_QTY.Name = "PRN_QTY"
        Me.Col_PRN_QTY.HeaderText = "PRN Qty"
        Me.Col_PRN_QTY.DataPropertyName = "PRN_QTY"
        Me.Col_ON_HOLD.Name = "ON_HOLD"
        Me.Col_ON_HOLD.HeaderText = "On Hold"
        Me.Col_ON_HOLD.DataPropertyName = "ON_HOLD"
        Me.Col_HOLD_DATE.Name = "HOLD_DATE"
        Me.Col_HOLD_DATE.HeaderText = "Hold Date"
        Me.Col_HOLD_DATE.DataPropertyName = "HOLD_DATE"
        Me.Col_BRAND_NAME.Name = "BRAND_NAME"
        Me.Col_BRAND_NAME.HeaderText = "Brand"
        Me.Col_BRAND_NAME.DataPropertyName = "BRAND_NAME"
        Me.Col_GENERIC_NAME.Name = "GENERIC_NAME"
        Me.Col_GENERIC_NAME.HeaderText = "Generic"
        Me.Col_GENERIC_NAME.DataPropertyName = "GENERIC_NAME"
        Me.Col_MANUFACTURER.Name = "MANUFACTURER"
        Me.Col_MANUFACTURER.HeaderText = "Manufacturer"
        Me.Col_MANUFACTURER.DataPropertyName = "MANUFACTURER"
        Me.Col_START_DATE.Name = "START_DATE"
        Me.Col_START_DATE.HeaderText = "Start"
        Me.Col_START_DATE.DataPropertyName = "START_DATE"
        Me.Col_END_DATE.Name = "END_DATE"
        Me.Col_END_DATE.HeaderText = "End"
        Me.Col_END_DATE.DataPropertyName = "END_DATE"
        Me.Col_ORIG_RX_DATE.Name = "ORIG_RX_DATE"
        Me.Col_ORIG_RX_DATE.HeaderText = "Orig Rx Date"
        Me.Col_ORIG_RX_DATE.DataPropertyName = "ORIG_RX_DATE"
        Me.Col_IMPRINT.Name = "IMPRINT"
        Me.Col_IMPRINT.HeaderText = "Imprint"
        Me.Col_IMPRINT.DataPropertyName = "IMPRINT"
        Me.Col_AM_RCV.Name = "AM_RCV"
        Me.Col_AM_RCV.HeaderText = "AM Rcv"
        Me.Col_AM_RCV.DataPropertyName = "AM_RECEIVED"
        Me.Col_PM_RCV.Name = "PM_RCV"
        Me.Col_PM_RCV.HeaderText = "PM Rcv"
        Me.Col_PM_RCV.DataPropertyName = "PM_RECEIVED"
        Me.Col_SP_RCV.Name = "SP_RCV"
        Me.Col_SP_RCV.HeaderText = "SP Rcv"
        Me.Col_SP_RCV.DataPropertyName = "SP_RECEIVED"
        Me.Col_HS_RCV.Name = "HS_RCV"
        Me.Col_HS_RCV.HeaderText = "HS Rcv"
        Me.Col_HS_RCV.DataPropertyName = "HS_RECEIVED"
        Me.Col_MAIN_INDICATION.Name = "MAIN_INDICATION"
        Me.Col_MAIN_INDICATION.HeaderText = "Main Ind."
        Me.Col_MAIN_INDICATION.DataPropertyName = "MAIN_INDICATION"
        Me.Col_RX_NOTE.Name = "RX_NOTE"
        Me.Col_RX_NOTE.HeaderText = "Note"
        Me.Col_RX_NOTE.DataPropertyName = "RX_NOTE"
        Me.Col_PROFILE_ONLY.Name = "PROFILE_ONLY"
        Me.Col_PROFILE_ONLY.HeaderText = "Profile Only"
        Me.Col_PROFILE_ONLY.DataPropertyName = "PROFILE_ONLY"
        Me.Col_TREATMENT.Name = "TREATMENT"
        Me.Col_TREATMENT.HeaderText = "Treatment"
        Me.Col_TREATMENT.DataPropertyName = "TREATMENT"
        Me.Col_MANUAL_INPUT.Name = "MANUAL_INPUT"
        Me.Col_MANUAL_INPUT.HeaderText = "Manual Input"
        Me.Col_MANUAL_INPUT.DataPropertyName = "MANUAL_INPUT"
        Me.Col_KEEP.Name = "KEEP"
        Me.Col_KEEP.HeaderText = "Keep"
        Me.Col_KEEP.DataPropertyName = "KEEP"
        Me.Col_KEEP.Visible = False
        Me.Col_CAUTION.Name = "CAUTION"
        Me.Col_CAUTION.HeaderText = "Caution"
        Me.Col_CAUTION.DataPropertyName = "CAUTION"
        Me.Col_CUSTOM1.Name = "CUSTOM1"
        Me.Col_CUSTOM1.HeaderText = "Custom 1"
        Me.Col_CUSTOM1.DataPropertyName = "CUSTOM1"
        Me.Col_CUSTOM2.Name = "CUSTOM2"
        Me.Col_CUSTOM2.HeaderText = "Custom 2"
        Me.Col_CUSTOM2.DataPropertyName = "CUSTOM2"
        Me.Col_CUSTOM3.Name = "CUSTOM3"
        Me.Col_CUSTOM3.HeaderText = "Custom 3"
        Me.Col_CUSTOM3.DataPropertyName = "CUSTOM3"
        Me.Col_BATCH.Name = "RX_BATCH"
        Me.Col_BATCH.HeaderText = "Batch"
        Me.Col_BATCH.DataPropertyName = "BATCH"
        Me.Col_EXPIRY.Name = "RX_EXPIRY"
        Me.Col_EXPIRY.HeaderText = "Expiry"
        Me.Col_EXPIRY.DataPropertyName = "EXPIRY"
        Me.Photo_Menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClearPictureToolStripMenuItem})
        Me.ClearPictureToolStripMenuItem.Text = "Clear Picture"
        Me.Patient_Picture.ContextMenuStrip = Me.Photo_Menu
        Me.Med_Menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HoldMedToolStripMenuItem})
        Me.HoldMedToolStripMenuItem.Text = "Hold Med"
        Me.NewMEd_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Edit_Med_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Del_Med_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Med_Grouping_Btn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Suspend_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Show_Meds_Grid.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Printall_Btn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Modify_CalDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Extra_Info.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DayCare_Btn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Font_Plus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Font_Less.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.OK_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Cancel_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(866, 652)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.FirstNameTextBox, Me.LastNameTextBox, Me.BirthNameTextBox, Me.FileIdTextBox, Me.Adress1TxtBox, Me.Adress2TextBox, Me.City_TextBox, Me.State_TextBox, Me.ZipCode_TextBox, Me.phone_TextBox, Me.BirthDateDateTimePicker, Me.Sex_CB, Me.Fac_ID, Me.Location_Txt, Me.Language_Box, Me.Intake_Times, Me.Custom_Set, Me.Config_List, Me.Patient_Doctor, Me.Patient_Dr_ID, Me.Diagnosis, Me.Allergies, Me.Patient_Comment, Me.Other_Info, Me.DayCare_Value, Me.Import_Freeze, Me.Deep_Blister, Me.Deep_Blister_Icon, Me.Facility_Clear, Me.Patient_Picture, Me.Picture, Me.Med_Status, Me.Med_No_CB, Me.Only_Show_Zentaza_Meds, Me.Med_GridView, Me.NewMEd_Button, Me.Edit_Med_Button, Me.Del_Med_Button, Me.Med_Grouping_Btn, Me.Suspend_Button, Me.Show_Meds_Grid, Me.Printall_Btn, Me.Modify_CalDate, Me.Extra_Info, Me.DayCare_Btn, Me.Font_Plus, Me.Font_Less, Me.OK_Button, Me.Cancel_Button, Me.Label1, Me.Label2, Me.Label3, Me.Label4, Me.Label5, Me.Label6, Me.Label7, Me.Label8, Me.Label9, Me.Label10, Me.Label11, Me.Label12, Me.Label13, Me.Label14, Me.Label15, Me.Label16, Me.Label17, Me.Label18, Me.Label19, Me.Label20, Me.Label21, Me.Label22, Me.Label23, Me.Label24})
        Me.Name = "PatientInfo_Form"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Patient Information"
        CType(Me.Med_GridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents FirstNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LastNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BirthNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FileIdTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Adress1TxtBox As System.Windows.Forms.TextBox
    Friend WithEvents Adress2TextBox As System.Windows.Forms.TextBox
    Friend WithEvents City_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents State_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents ZipCode_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents phone_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents BirthDateDateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents Sex_CB As System.Windows.Forms.ComboBox
    Friend WithEvents Fac_ID As System.Windows.Forms.ComboBox
    Friend WithEvents Location_Txt As System.Windows.Forms.TextBox
    Friend WithEvents Language_Box As System.Windows.Forms.ComboBox
    Friend WithEvents Intake_Times As System.Windows.Forms.ComboBox
    Friend WithEvents Custom_Set As System.Windows.Forms.ComboBox
    Friend WithEvents Config_List As System.Windows.Forms.ComboBox
    Friend WithEvents Patient_Doctor As System.Windows.Forms.ComboBox
    Friend WithEvents Patient_Dr_ID As System.Windows.Forms.TextBox
    Friend WithEvents Diagnosis As System.Windows.Forms.TextBox
    Friend WithEvents Allergies As System.Windows.Forms.TextBox
    Friend WithEvents Patient_Comment As System.Windows.Forms.TextBox
    Friend WithEvents Other_Info As System.Windows.Forms.TextBox
    Friend WithEvents DayCare_Value As System.Windows.Forms.TextBox
    Friend WithEvents Import_Freeze As System.Windows.Forms.CheckBox
    Friend WithEvents Deep_Blister As System.Windows.Forms.CheckBox
    Friend WithEvents Deep_Blister_Icon As System.Windows.Forms.PictureBox
    Friend WithEvents Facility_Clear As System.Windows.Forms.Button
    Friend WithEvents Patient_Picture As System.Windows.Forms.PictureBox
    Friend WithEvents Picture As System.Windows.Forms.Button
    Friend WithEvents Med_Status As System.Windows.Forms.ComboBox
    Friend WithEvents Med_No_CB As System.Windows.Forms.CheckBox
    Friend WithEvents Only_Show_Zentaza_Meds As System.Windows.Forms.CheckBox
    Friend WithEvents Med_GridView As System.Windows.Forms.DataGridView
    Friend WithEvents NewMEd_Button As System.Windows.Forms.Button
    Friend WithEvents Edit_Med_Button As System.Windows.Forms.Button
    Friend WithEvents Del_Med_Button As System.Windows.Forms.Button
    Friend WithEvents Med_Grouping_Btn As System.Windows.Forms.Button
    Friend WithEvents Suspend_Button As System.Windows.Forms.Button
    Friend WithEvents Show_Meds_Grid As System.Windows.Forms.Button
    Friend WithEvents Printall_Btn As System.Windows.Forms.Button
    Friend WithEvents Modify_CalDate As System.Windows.Forms.Button
    Friend WithEvents Extra_Info As System.Windows.Forms.Button
    Friend WithEvents DayCare_Btn As System.Windows.Forms.Button
    Friend WithEvents Font_Plus As System.Windows.Forms.Button
    Friend WithEvents Font_Less As System.Windows.Forms.Button
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Col_PILL_NO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_STATUS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_ICON1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Col_RXNO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_NDC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_RXNAME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_DESCRIPTION As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_INTAKE_TIME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_INSTRUCTIONS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_LNG_INSTR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_SPC_PROCESS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_PRESCRIBER As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_PRESC_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_REPEATABILITY As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_DRUG_FORM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_SIDE_EFFECTS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_PRN_QTY As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_ON_HOLD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_HOLD_DATE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_BRAND_NAME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_GENERIC_NAME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_MANUFACTURER As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_START_DATE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_END_DATE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_ORIG_RX_DATE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_IMPRINT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_AM_RCV As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_PM_RCV As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_SP_RCV As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_HS_RCV As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_MAIN_INDICATION As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_RX_NOTE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_PROFILE_ONLY As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_TREATMENT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_MANUAL_INPUT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_KEEP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_CAUTION As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_CUSTOM1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_CUSTOM2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_CUSTOM3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_BATCH As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_EXPIRY As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Photo_Menu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ClearPictureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Med_Menu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents HoldMedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
