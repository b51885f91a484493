<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MedInfo
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.MassiveUpdateOfSpecialProcessingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BatchExpiryReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MasterDrugRefreshToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DrugDatabaseToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PillPhotosDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportMedsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RxNavChangesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NDC_Code = New System.Windows.Forms.TextBox()
        Me.Lookup_NDC = New System.Windows.Forms.Button()
        Me.Button_scan = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.OTC = New System.Windows.Forms.CheckBox()
        Me.QM_Match11 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Drug_Name = New System.Windows.Forms.TextBox()
        Me.MC_Name = New System.Windows.Forms.Label()
        Me.Lookup_Name = New System.Windows.Forms.Button()
        Me.Lookup_Label = New System.Windows.Forms.Label()
        Me.Med_Combo = New System.Windows.Forms.ComboBox()
        Me.Choose_Button = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Drug_Desc = New System.Windows.Forms.TextBox()
        Me.MC_Desc = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Drug_Form = New System.Windows.Forms.ComboBox()
        Me.MC_Form = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Drug_Batch = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Drug_Expiry = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Drug_Brand = New System.Windows.Forms.TextBox()
        Me.MC_Brand = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Drug_Generic = New System.Windows.Forms.TextBox()
        Me.MC_Generic = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Drug_Mfg = New System.Windows.Forms.TextBox()
        Me.MC_Mfg = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Drug_Imprint = New System.Windows.Forms.TextBox()
        Me.MC_Imprint = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.CSA_Schedules = New System.Windows.Forms.ComboBox()
        Me.MC_CSA = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Hazard_Drug = New System.Windows.Forms.ComboBox()
        Me.MC_Hazard = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Spc_Process = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Drug_Side_effects = New System.Windows.Forms.TextBox()
        Me.MC_Side = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Caution_Statements = New System.Windows.Forms.TextBox()
        Me.Custom1_Lbl = New System.Windows.Forms.Label()
        Me.Custom1 = New System.Windows.Forms.TextBox()
        Me.Custom2_Lbl = New System.Windows.Forms.Label()
        Me.Custom2 = New System.Windows.Forms.TextBox()
        Me.Custom3_lbl = New System.Windows.Forms.Label()
        Me.Custom3 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Man_Status = New System.Windows.Forms.TextBox()
        Me.Active_PreText = New System.Windows.Forms.Label()
        Me.Active_Text = New System.Windows.Forms.Label()
        Me.Active_Inactive = New System.Windows.Forms.Button()
        Me.Pill_Photo = New System.Windows.Forms.PictureBox()
        Me.Picture_Btn = New System.Windows.Forms.Button()
        Me.Import_Pic_Btn = New System.Windows.Forms.Button()
        Me.Chg_Photo = New System.Windows.Forms.Button()
        Me.Clr_Photo = New System.Windows.Forms.Button()
        Me.Video_Drug_DB = New System.Windows.Forms.PictureBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.NewMEd_Btn = New System.Windows.Forms.Button()
        Me.Clear_Button = New System.Windows.Forms.Button()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Auto_Logoff_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MassiveUpdateOfSpecialProcessingToolStripMenuItem, Me.ReportsToolStripMenuItem, Me.MasterDrugRefreshToolStripMenuItem1, Me.ImportMedsToolStripMenuItem, Me.SearchToolStripMenuItem, Me.RxNavChangesToolStripMenuItem})
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MassiveUpdateOfSpecialProcessingToolStripMenuItem.Name = "MassiveUpdateOfSpecialProcessingToolStripMenuItem"
        Me.MassiveUpdateOfSpecialProcessingToolStripMenuItem.Text = "Massive Update of Special Processing"
        Me.ReportsToolStripMenuItem.Name = "ReportsToolStripMenuItem"
        Me.ReportsToolStripMenuItem.Text = "Reports"
        Me.ReportsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BatchExpiryReportToolStripMenuItem})
        Me.BatchExpiryReportToolStripMenuItem.Name = "BatchExpiryReportToolStripMenuItem"
        Me.BatchExpiryReportToolStripMenuItem.Text = "Batch / Expiry Report"
        Me.MasterDrugRefreshToolStripMenuItem1.Name = "MasterDrugRefreshToolStripMenuItem1"
        Me.MasterDrugRefreshToolStripMenuItem1.Text = "Master Drug Refresh"
        Me.MasterDrugRefreshToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DrugDatabaseToolStripMenuItem1, Me.PillPhotosDatabaseToolStripMenuItem})
        Me.DrugDatabaseToolStripMenuItem1.Name = "DrugDatabaseToolStripMenuItem1"
        Me.DrugDatabaseToolStripMenuItem1.Text = "Drug Database"
        Me.PillPhotosDatabaseToolStripMenuItem.Name = "PillPhotosDatabaseToolStripMenuItem"
        Me.PillPhotosDatabaseToolStripMenuItem.Text = "Pill Photos Database"
        Me.ImportMedsToolStripMenuItem.Name = "ImportMedsToolStripMenuItem"
        Me.ImportMedsToolStripMenuItem.Text = "Import Meds"
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        Me.SearchToolStripMenuItem.Text = "Search"
        Me.RxNavChangesToolStripMenuItem.Name = "RxNavChangesToolStripMenuItem"
        Me.RxNavChangesToolStripMenuItem.Text = "RxNav Changes"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(115, 20)
        Me.Label1.Text = "NDC"
        '
        'NDC_Code
        '
        Me.NDC_Code.Location = New System.Drawing.Point(130, 35)
        Me.NDC_Code.Name = "NDC_Code"
        Me.NDC_Code.Size = New System.Drawing.Size(130, 23)
        '
        'Lookup_NDC
        '
        Me.Lookup_NDC.Location = New System.Drawing.Point(270, 34)
        Me.Lookup_NDC.Name = "Lookup_NDC"
        Me.Lookup_NDC.Size = New System.Drawing.Size(90, 25)
        Me.Lookup_NDC.Text = "Lookup NDC"
        '
        'Button_scan
        '
        Me.Button_scan.Location = New System.Drawing.Point(365, 34)
        Me.Button_scan.Name = "Button_scan"
        Me.Button_scan.Size = New System.Drawing.Size(90, 25)
        Me.Button_scan.Text = "Scan Bottle"
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(470, 27)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(200, 42)
        Me.GroupBox1.Text = ""
        '
        'OTC
        '
        Me.OTC.Location = New System.Drawing.Point(8, 15)
        Me.OTC.Name = "OTC"
        Me.OTC.Size = New System.Drawing.Size(150, 20)
        Me.OTC.Text = "Exact 11 digits (OTC)"
        '
        'QM_Match11
        '
        Me.QM_Match11.Location = New System.Drawing.Point(165, 15)
        Me.QM_Match11.Name = "QM_Match11"
        Me.QM_Match11.Size = New System.Drawing.Size(20, 20)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(115, 20)
        Me.Label2.Text = "Drug Name"
        '
        'Drug_Name
        '
        Me.Drug_Name.Location = New System.Drawing.Point(130, 65)
        Me.Drug_Name.Name = "Drug_Name"
        Me.Drug_Name.Size = New System.Drawing.Size(230, 23)
        '
        'MC_Name
        '
        Me.MC_Name.Location = New System.Drawing.Point(362, 68)
        Me.MC_Name.Name = "MC_Name"
        Me.MC_Name.Size = New System.Drawing.Size(12, 20)
        Me.MC_Name.Text = "*"
        Me.MC_Name.ForeColor = System.Drawing.Color.Red
        '
        'Lookup_Name
        '
        Me.Lookup_Name.Location = New System.Drawing.Point(380, 64)
        Me.Lookup_Name.Name = "Lookup_Name"
        Me.Lookup_Name.Size = New System.Drawing.Size(90, 25)
        Me.Lookup_Name.Text = "Lookup Name"
        '
        'Lookup_Label
        '
        Me.Lookup_Label.Location = New System.Drawing.Point(10, 98)
        Me.Lookup_Label.Name = "Lookup_Label"
        Me.Lookup_Label.Size = New System.Drawing.Size(115, 20)
        Me.Lookup_Label.Text = "Choose"
        '
        'Med_Combo
        '
        Me.Med_Combo.Location = New System.Drawing.Point(130, 95)
        Me.Med_Combo.Name = "Med_Combo"
        Me.Med_Combo.Size = New System.Drawing.Size(430, 23)
        Me.Med_Combo.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.Med_Combo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Choose_Button
        '
        Me.Choose_Button.Location = New System.Drawing.Point(565, 94)
        Me.Choose_Button.Name = "Choose_Button"
        Me.Choose_Button.Size = New System.Drawing.Size(90, 25)
        Me.Choose_Button.Text = "Choose"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(10, 133)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(115, 20)
        Me.Label6.Text = "Description"
        '
        'Drug_Desc
        '
        Me.Drug_Desc.Location = New System.Drawing.Point(130, 130)
        Me.Drug_Desc.Name = "Drug_Desc"
        Me.Drug_Desc.Size = New System.Drawing.Size(330, 23)
        '
        'MC_Desc
        '
        Me.MC_Desc.Location = New System.Drawing.Point(462, 133)
        Me.MC_Desc.Name = "MC_Desc"
        Me.MC_Desc.Size = New System.Drawing.Size(12, 20)
        Me.MC_Desc.Text = "*"
        Me.MC_Desc.ForeColor = System.Drawing.Color.Red
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(10, 161)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(115, 20)
        Me.Label4.Text = "Form"
        '
        'Drug_Form
        '
        Me.Drug_Form.Location = New System.Drawing.Point(130, 158)
        Me.Drug_Form.Name = "Drug_Form"
        Me.Drug_Form.Size = New System.Drawing.Size(330, 23)
        Me.Drug_Form.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'MC_Form
        '
        Me.MC_Form.Location = New System.Drawing.Point(462, 161)
        Me.MC_Form.Name = "MC_Form"
        Me.MC_Form.Size = New System.Drawing.Size(12, 20)
        Me.MC_Form.Text = "*"
        Me.MC_Form.ForeColor = System.Drawing.Color.Red
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(10, 189)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(115, 20)
        Me.Label3.Text = "Batch"
        '
        'Drug_Batch
        '
        Me.Drug_Batch.Location = New System.Drawing.Point(130, 186)
        Me.Drug_Batch.Name = "Drug_Batch"
        Me.Drug_Batch.Size = New System.Drawing.Size(330, 23)
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(10, 217)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(115, 20)
        Me.Label5.Text = "Expiry"
        '
        'Drug_Expiry
        '
        Me.Drug_Expiry.Location = New System.Drawing.Point(130, 214)
        Me.Drug_Expiry.Name = "Drug_Expiry"
        Me.Drug_Expiry.Size = New System.Drawing.Size(330, 23)
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(10, 245)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(115, 20)
        Me.Label8.Text = "Brand"
        '
        'Drug_Brand
        '
        Me.Drug_Brand.Location = New System.Drawing.Point(130, 242)
        Me.Drug_Brand.Name = "Drug_Brand"
        Me.Drug_Brand.Size = New System.Drawing.Size(330, 23)
        '
        'MC_Brand
        '
        Me.MC_Brand.Location = New System.Drawing.Point(462, 245)
        Me.MC_Brand.Name = "MC_Brand"
        Me.MC_Brand.Size = New System.Drawing.Size(12, 20)
        Me.MC_Brand.Text = "*"
        Me.MC_Brand.ForeColor = System.Drawing.Color.Red
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(10, 273)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(115, 20)
        Me.Label11.Text = "Generic"
        '
        'Drug_Generic
        '
        Me.Drug_Generic.Location = New System.Drawing.Point(130, 270)
        Me.Drug_Generic.Name = "Drug_Generic"
        Me.Drug_Generic.Size = New System.Drawing.Size(330, 23)
        '
        'MC_Generic
        '
        Me.MC_Generic.Location = New System.Drawing.Point(462, 273)
        Me.MC_Generic.Name = "MC_Generic"
        Me.MC_Generic.Size = New System.Drawing.Size(12, 20)
        Me.MC_Generic.Text = "*"
        Me.MC_Generic.ForeColor = System.Drawing.Color.Red
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(10, 301)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(115, 20)
        Me.Label9.Text = "Manufacturer"
        '
        'Drug_Mfg
        '
        Me.Drug_Mfg.Location = New System.Drawing.Point(130, 298)
        Me.Drug_Mfg.Name = "Drug_Mfg"
        Me.Drug_Mfg.Size = New System.Drawing.Size(330, 23)
        '
        'MC_Mfg
        '
        Me.MC_Mfg.Location = New System.Drawing.Point(462, 301)
        Me.MC_Mfg.Name = "MC_Mfg"
        Me.MC_Mfg.Size = New System.Drawing.Size(12, 20)
        Me.MC_Mfg.Text = "*"
        Me.MC_Mfg.ForeColor = System.Drawing.Color.Red
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(10, 329)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(115, 20)
        Me.Label13.Text = "Imprint"
        '
        'Drug_Imprint
        '
        Me.Drug_Imprint.Location = New System.Drawing.Point(130, 326)
        Me.Drug_Imprint.Name = "Drug_Imprint"
        Me.Drug_Imprint.Size = New System.Drawing.Size(330, 23)
        '
        'MC_Imprint
        '
        Me.MC_Imprint.Location = New System.Drawing.Point(462, 329)
        Me.MC_Imprint.Name = "MC_Imprint"
        Me.MC_Imprint.Size = New System.Drawing.Size(12, 20)
        Me.MC_Imprint.Text = "*"
        Me.MC_Imprint.ForeColor = System.Drawing.Color.Red
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(10, 357)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(115, 20)
        Me.Label12.Text = "CSA Schedule"
        '
        'CSA_Schedules
        '
        Me.CSA_Schedules.Location = New System.Drawing.Point(130, 354)
        Me.CSA_Schedules.Name = "CSA_Schedules"
        Me.CSA_Schedules.Size = New System.Drawing.Size(330, 23)
        Me.CSA_Schedules.Items.AddRange(New Object() {"1 - Very High potential for abuse", "2 - High potential for abuse", "3 - Moderate abuse potential", "4 - Some potential for abuse", "5 - Some potential for abuse", "M - Multiple", "N - Not a controlled Drug"})
        Me.CSA_Schedules.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'MC_CSA
        '
        Me.MC_CSA.Location = New System.Drawing.Point(462, 357)
        Me.MC_CSA.Name = "MC_CSA"
        Me.MC_CSA.Size = New System.Drawing.Size(12, 20)
        Me.MC_CSA.Text = "*"
        Me.MC_CSA.ForeColor = System.Drawing.Color.Red
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(10, 385)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(115, 20)
        Me.Label14.Text = "Hazardous Drug"
        '
        'Hazard_Drug
        '
        Me.Hazard_Drug.Location = New System.Drawing.Point(130, 382)
        Me.Hazard_Drug.Name = "Hazard_Drug"
        Me.Hazard_Drug.Size = New System.Drawing.Size(330, 23)
        Me.Hazard_Drug.Items.AddRange(New Object() {"N - Not a hazardous drug", "1 - Hazardous Group 1", "2 - Hazardous Group 2", "3 - Hazardous Group 3"})
        Me.Hazard_Drug.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'MC_Hazard
        '
        Me.MC_Hazard.Location = New System.Drawing.Point(462, 385)
        Me.MC_Hazard.Name = "MC_Hazard"
        Me.MC_Hazard.Size = New System.Drawing.Size(12, 20)
        Me.MC_Hazard.Text = "*"
        Me.MC_Hazard.ForeColor = System.Drawing.Color.Red
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(10, 413)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(115, 20)
        Me.Label10.Text = "Special Processing"
        '
        'Spc_Process
        '
        Me.Spc_Process.Location = New System.Drawing.Point(130, 410)
        Me.Spc_Process.Name = "Spc_Process"
        Me.Spc_Process.Size = New System.Drawing.Size(330, 23)
        Me.Spc_Process.Items.AddRange(New Object() {"Standard Processing", "Never Print in Blisters", "Always Print alone on a Separate Page", "Print on a Separate Page in Group 1", "Print on a Separate Page in Group 2", "Print on a Separate Page in Group 3", "Print on a Separate Page in Group 4", "Print on a Separate Page in Group 5", "Print on a Separate Page in Group 6", "Print on a Separate Page in Group 7", "Print on a Separate Page in Group 8", "Print on a Separate Page in Group 9"})
        Me.Spc_Process.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(10, 441)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(115, 20)
        Me.Label7.Text = "Side Effects"
        '
        'Drug_Side_effects
        '
        Me.Drug_Side_effects.Location = New System.Drawing.Point(130, 438)
        Me.Drug_Side_effects.Name = "Drug_Side_effects"
        Me.Drug_Side_effects.Size = New System.Drawing.Size(330, 23)
        '
        'MC_Side
        '
        Me.MC_Side.Location = New System.Drawing.Point(462, 441)
        Me.MC_Side.Name = "MC_Side"
        Me.MC_Side.Size = New System.Drawing.Size(12, 20)
        Me.MC_Side.Text = "*"
        Me.MC_Side.ForeColor = System.Drawing.Color.Red
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(10, 469)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(115, 20)
        Me.Label15.Text = "Caution"
        '
        'Caution_Statements
        '
        Me.Caution_Statements.Location = New System.Drawing.Point(130, 466)
        Me.Caution_Statements.Name = "Caution_Statements"
        Me.Caution_Statements.Size = New System.Drawing.Size(330, 23)
        '
        'Custom1_Lbl
        '
        Me.Custom1_Lbl.Location = New System.Drawing.Point(10, 497)
        Me.Custom1_Lbl.Name = "Custom1_Lbl"
        Me.Custom1_Lbl.Size = New System.Drawing.Size(115, 20)
        Me.Custom1_Lbl.Text = "Custom 1"
        '
        'Custom1
        '
        Me.Custom1.Location = New System.Drawing.Point(130, 494)
        Me.Custom1.Name = "Custom1"
        Me.Custom1.Size = New System.Drawing.Size(330, 23)
        '
        'Custom2_Lbl
        '
        Me.Custom2_Lbl.Location = New System.Drawing.Point(10, 525)
        Me.Custom2_Lbl.Name = "Custom2_Lbl"
        Me.Custom2_Lbl.Size = New System.Drawing.Size(115, 20)
        Me.Custom2_Lbl.Text = "Custom 2"
        '
        'Custom2
        '
        Me.Custom2.Location = New System.Drawing.Point(130, 522)
        Me.Custom2.Name = "Custom2"
        Me.Custom2.Size = New System.Drawing.Size(330, 23)
        '
        'Custom3_lbl
        '
        Me.Custom3_lbl.Location = New System.Drawing.Point(10, 553)
        Me.Custom3_lbl.Name = "Custom3_lbl"
        Me.Custom3_lbl.Size = New System.Drawing.Size(115, 20)
        Me.Custom3_lbl.Text = "Custom 3"
        '
        'Custom3
        '
        Me.Custom3.Location = New System.Drawing.Point(130, 550)
        Me.Custom3.Name = "Custom3"
        Me.Custom3.Size = New System.Drawing.Size(330, 23)
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(10, 581)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(115, 20)
        Me.Label16.Text = "Manual Changes"
        '
        'Man_Status
        '
        Me.Man_Status.Location = New System.Drawing.Point(130, 578)
        Me.Man_Status.Name = "Man_Status"
        Me.Man_Status.Size = New System.Drawing.Size(120, 23)
        Me.Man_Status.ReadOnly = True
        '
        'Active_PreText
        '
        Me.Active_PreText.Location = New System.Drawing.Point(260, 581)
        Me.Active_PreText.Name = "Active_PreText"
        Me.Active_PreText.Size = New System.Drawing.Size(50, 20)
        Me.Active_PreText.Text = "Status :"
        '
        'Active_Text
        '
        Me.Active_Text.Location = New System.Drawing.Point(310, 581)
        Me.Active_Text.Name = "Active_Text"
        Me.Active_Text.Size = New System.Drawing.Size(70, 20)
        Me.Active_Text.Text = ""
        '
        'Active_Inactive
        '
        Me.Active_Inactive.Location = New System.Drawing.Point(385, 577)
        Me.Active_Inactive.Name = "Active_Inactive"
        Me.Active_Inactive.Size = New System.Drawing.Size(130, 25)
        Me.Active_Inactive.Text = "Set NDC Inactive"
        '
        'Pill_Photo
        '
        Me.Pill_Photo.Location = New System.Drawing.Point(500, 130)
        Me.Pill_Photo.Name = "Pill_Photo"
        Me.Pill_Photo.Size = New System.Drawing.Size(150, 120)
        Me.Pill_Photo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pill_Photo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        '
        'Picture_Btn
        '
        Me.Picture_Btn.Location = New System.Drawing.Point(500, 255)
        Me.Picture_Btn.Name = "Picture_Btn"
        Me.Picture_Btn.Size = New System.Drawing.Size(150, 25)
        Me.Picture_Btn.Text = "Take Picture"
        '
        'Import_Pic_Btn
        '
        Me.Import_Pic_Btn.Location = New System.Drawing.Point(500, 283)
        Me.Import_Pic_Btn.Name = "Import_Pic_Btn"
        Me.Import_Pic_Btn.Size = New System.Drawing.Size(150, 25)
        Me.Import_Pic_Btn.Text = "Import Picture"
        '
        'Chg_Photo
        '
        Me.Chg_Photo.Location = New System.Drawing.Point(500, 311)
        Me.Chg_Photo.Name = "Chg_Photo"
        Me.Chg_Photo.Size = New System.Drawing.Size(150, 25)
        Me.Chg_Photo.Text = "Change Photo"
        '
        'Clr_Photo
        '
        Me.Clr_Photo.Location = New System.Drawing.Point(500, 339)
        Me.Clr_Photo.Name = "Clr_Photo"
        Me.Clr_Photo.Size = New System.Drawing.Size(150, 25)
        Me.Clr_Photo.Text = "Clear Photo"
        '
        'Video_Drug_DB
        '
        Me.Video_Drug_DB.Location = New System.Drawing.Point(620, 375)
        Me.Video_Drug_DB.Name = "Video_Drug_DB"
        Me.Video_Drug_DB.Size = New System.Drawing.Size(30, 30)
        Me.Video_Drug_DB.Cursor = System.Windows.Forms.Cursors.Hand
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(500, 375)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 25)
        Me.Button1.Text = "Button1"
        '
        'NewMEd_Btn
        '
        Me.NewMEd_Btn.Location = New System.Drawing.Point(130, 618)
        Me.NewMEd_Btn.Name = "NewMEd_Btn"
        Me.NewMEd_Btn.Size = New System.Drawing.Size(100, 30)
        Me.NewMEd_Btn.Text = "New"
        '
        'Clear_Button
        '
        Me.Clear_Button.Location = New System.Drawing.Point(240, 618)
        Me.Clear_Button.Name = "Clear_Button"
        Me.Clear_Button.Size = New System.Drawing.Size(100, 30)
        Me.Clear_Button.Text = "Clear"
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(350, 618)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(100, 30)
        Me.OK_Button.Text = "Save"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Location = New System.Drawing.Point(460, 618)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(100, 30)
        Me.Cancel_Button.Text = "Exit"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "Images|*.jpg;*.jpeg;*.png;*.bmp;*.gif"
        '
        'Auto_Logoff_Timer
        '
        Me.Auto_Logoff_Timer.Interval = 1000
        '
        'MedInfo
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(890, 663)
        Me.GroupBox1.Controls.Add(Me.OTC)
        Me.GroupBox1.Controls.Add(Me.QM_Match11)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.NDC_Code)
        Me.Controls.Add(Me.Lookup_NDC)
        Me.Controls.Add(Me.Button_scan)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Drug_Name)
        Me.Controls.Add(Me.MC_Name)
        Me.Controls.Add(Me.Lookup_Name)
        Me.Controls.Add(Me.Lookup_Label)
        Me.Controls.Add(Me.Med_Combo)
        Me.Controls.Add(Me.Choose_Button)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Drug_Desc)
        Me.Controls.Add(Me.MC_Desc)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Drug_Form)
        Me.Controls.Add(Me.MC_Form)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Drug_Batch)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Drug_Expiry)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Drug_Brand)
        Me.Controls.Add(Me.MC_Brand)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Drug_Generic)
        Me.Controls.Add(Me.MC_Generic)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Drug_Mfg)
        Me.Controls.Add(Me.MC_Mfg)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Drug_Imprint)
        Me.Controls.Add(Me.MC_Imprint)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.CSA_Schedules)
        Me.Controls.Add(Me.MC_CSA)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Hazard_Drug)
        Me.Controls.Add(Me.MC_Hazard)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Spc_Process)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Drug_Side_effects)
        Me.Controls.Add(Me.MC_Side)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Caution_Statements)
        Me.Controls.Add(Me.Custom1_Lbl)
        Me.Controls.Add(Me.Custom1)
        Me.Controls.Add(Me.Custom2_Lbl)
        Me.Controls.Add(Me.Custom2)
        Me.Controls.Add(Me.Custom3_lbl)
        Me.Controls.Add(Me.Custom3)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Man_Status)
        Me.Controls.Add(Me.Active_PreText)
        Me.Controls.Add(Me.Active_Text)
        Me.Controls.Add(Me.Active_Inactive)
        Me.Controls.Add(Me.Pill_Photo)
        Me.Controls.Add(Me.Picture_Btn)
        Me.Controls.Add(Me.Import_Pic_Btn)
        Me.Controls.Add(Me.Chg_Photo)
        Me.Controls.Add(Me.Clr_Photo)
        Me.Controls.Add(Me.Video_Drug_DB)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.NewMEd_Btn)
        Me.Controls.Add(Me.Clear_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "MedInfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Drug Database"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Custom1_Lbl As System.Windows.Forms.Label
    Friend WithEvents Custom2_Lbl As System.Windows.Forms.Label
    Friend WithEvents Custom3_lbl As System.Windows.Forms.Label
    Friend WithEvents MC_Name As System.Windows.Forms.Label
    Friend WithEvents MC_Desc As System.Windows.Forms.Label
    Friend WithEvents MC_Side As System.Windows.Forms.Label
    Friend WithEvents MC_Brand As System.Windows.Forms.Label
    Friend WithEvents MC_Generic As System.Windows.Forms.Label
    Friend WithEvents MC_Imprint As System.Windows.Forms.Label
    Friend WithEvents MC_Form As System.Windows.Forms.Label
    Friend WithEvents MC_Mfg As System.Windows.Forms.Label
    Friend WithEvents MC_Hazard As System.Windows.Forms.Label
    Friend WithEvents MC_CSA As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label


    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Lookup_NDC As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Drug_Name As System.Windows.Forms.TextBox
    Friend WithEvents Lookup_Name As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Drug_Desc As System.Windows.Forms.TextBox
    Friend WithEvents Choose_Button As System.Windows.Forms.Button
    Private WithEvents Med_Combo As System.Windows.Forms.ComboBox
    Friend WithEvents Lookup_Label As System.Windows.Forms.Label
    Friend WithEvents Drug_Form As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Drug_Batch As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Drug_Expiry As System.Windows.Forms.TextBox
    Friend WithEvents Drug_Side_effects As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Drug_Brand As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Drug_Mfg As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Spc_Process As System.Windows.Forms.ComboBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents MassiveUpdateOfSpecialProcessingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Drug_Generic As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents CSA_Schedules As System.Windows.Forms.ComboBox
    Friend WithEvents Drug_Imprint As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Picture_Btn As System.Windows.Forms.Button
    Friend WithEvents Pill_Photo As System.Windows.Forms.PictureBox
    Friend WithEvents Clear_Button As System.Windows.Forms.Button
    Friend WithEvents Chg_Photo As System.Windows.Forms.Button
    Friend WithEvents Clr_Photo As System.Windows.Forms.Button
    Friend WithEvents Man_Status As System.Windows.Forms.TextBox
    Friend WithEvents Import_Pic_Btn As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Auto_Logoff_Timer As System.Windows.Forms.Timer
    Friend WithEvents Caution_Statements As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ReportsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BatchExpiryReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NDC_Code As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents OTC As System.Windows.Forms.CheckBox
    Friend WithEvents QM_Match11 As System.Windows.Forms.PictureBox
    Friend WithEvents NewMEd_Btn As System.Windows.Forms.Button
    Friend WithEvents Active_Text As System.Windows.Forms.Label
    Friend WithEvents Active_PreText As System.Windows.Forms.Label
    Friend WithEvents Active_Inactive As System.Windows.Forms.Button
    Friend WithEvents MasterDrugRefreshToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DrugDatabaseToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PillPhotosDatabaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportMedsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Video_Drug_DB As System.Windows.Forms.PictureBox
    Friend WithEvents SearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RxNavChangesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
