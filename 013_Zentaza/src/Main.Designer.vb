<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.EditButton = New System.Windows.Forms.Button()
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.NewButton = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Import_Data = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Export_Data = New System.Windows.Forms.ToolStripMenuItem()
        Me.CustomExport_MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CalendarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Reporting_Menu = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintPatientListToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OtherToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetSharingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PostImportMaintenanceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NDCMassiveChangeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DefineAdditionInfoTemplateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TrainingVideosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NextDueCalendarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintCurrentScreenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintSelectionScreenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MedsGroupingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangeLogsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NDCChangesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintPatientListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FontSizeAdjustmentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitPackagingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MergeSameNamePatientsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Column_Selection = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainScreen_ColSelect_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PatientInfo_ColSelect_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintSelectionScreenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewLogsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.PrintCurrent_Btn = New System.Windows.Forms.ToolStripButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.LASTNAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Last_Import_Date = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LOCKED = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FIRSTNAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BIRTHDATE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDNO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FACILITY_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ADRESS1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ADRESS2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CITY = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.STATE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ZIP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PHONE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ALLERGIES = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BIRTHNAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.COMMENT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CUSTOM_SET = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DIAGNOSIS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SEX = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.INTAKE_TIMES = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LANGUAGE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LOC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OTHER_INFO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PATIENT_DOCTOR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SUSPEND = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LAST_DISP_DATE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CONFIG_NAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ADDINFO = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Suspend_Patient = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SuspendToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Exit_Button = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Refresh_Btn = New System.Windows.Forms.Button()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.eMAR_Pending_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Auto_Logoff_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Show_Active_Only = New System.Windows.Forms.CheckBox()
        Me.Nb_Patients = New System.Windows.Forms.Label()
        Me.HL7_Button = New System.Windows.Forms.Button()
        Me.PrintCurrent_Btn2 = New System.Windows.Forms.Button()
        Me.Printall_Btn = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Filter_Box = New System.Windows.Forms.TextBox()
        Me.Search_Button = New System.Windows.Forms.Button()
        Me.Filter_Clear = New System.Windows.Forms.Button()
        Me.Showall_button = New System.Windows.Forms.Button()
        Me.Font_Less = New System.Windows.Forms.Button()
        Me.Font_Plus = New System.Windows.Forms.Button()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Suspend_Patient.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'EditButton
        '
        Me.EditButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.EditButton.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.EditButton.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.EditButton.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.EditButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EditButton.Location = New System.Drawing.Point(99, 546)
        Me.EditButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.EditButton.Name = "EditButton"
        Me.EditButton.Size = New System.Drawing.Size(79, 25)
        Me.EditButton.TabIndex = 13
        Me.EditButton.Text = "Edit"
        Me.EditButton.UseVisualStyleBackColor = False
        '
        'DeleteButton
        '
        Me.DeleteButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DeleteButton.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.DeleteButton.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.DeleteButton.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DeleteButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeleteButton.Location = New System.Drawing.Point(183, 546)
        Me.DeleteButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DeleteButton.Name = "DeleteButton"
        Me.DeleteButton.Size = New System.Drawing.Size(79, 25)
        Me.DeleteButton.TabIndex = 14
        Me.DeleteButton.Text = "Delete"
        Me.DeleteButton.UseVisualStyleBackColor = False
        '
        'NewButton
        '
        Me.NewButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NewButton.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.NewButton.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.NewButton.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.NewButton.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.NewButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NewButton.Location = New System.Drawing.Point(13, 546)
        Me.NewButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.NewButton.Name = "NewButton"
        Me.NewButton.Size = New System.Drawing.Size(79, 25)
        Me.NewButton.TabIndex = 12
        Me.NewButton.Text = "New"
        Me.NewButton.UseVisualStyleBackColor = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.Menu
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.CalendarToolStripMenuItem, Me.Reporting_Menu, Me.OtherToolStripMenuItem, Me.Column_Selection, Me.ViewLogsToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(5, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(424, 24)
        Me.MenuStrip1.TabIndex = 36
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrintToolStripMenuItem, Me.ToolStripSeparator2, Me.Import_Data, Me.ToolStripMenuItem2, Me.Export_Data, Me.CustomExport_MenuItem, Me.ToolStripMenuItem4, Me.ExitToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.ShortcutKeyDisplayString = "F"
        Me.ToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(37, 20)
        Me.ToolStripMenuItem1.Text = "&File"
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Enabled = False
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.PrintToolStripMenuItem.Text = "Print"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(150, 6)
        '
        'Import_Data
        '
        Me.Import_Data.Name = "Import_Data"
        Me.Import_Data.Size = New System.Drawing.Size(153, 22)
        Me.Import_Data.Text = "Import Data"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(153, 22)
        Me.ToolStripMenuItem2.Text = "Merge Data"
        '
        'Export_Data
        '
        Me.Export_Data.Name = "Export_Data"
        Me.Export_Data.Size = New System.Drawing.Size(153, 22)
        Me.Export_Data.Text = "Export Data"
        '
        'CustomExport_MenuItem
        '
        Me.CustomExport_MenuItem.Name = "CustomExport_MenuItem"
        Me.CustomExport_MenuItem.Size = New System.Drawing.Size(153, 22)
        Me.CustomExport_MenuItem.Text = "Custom Export"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(150, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'CalendarToolStripMenuItem
        '
        Me.CalendarToolStripMenuItem.Name = "CalendarToolStripMenuItem"
        Me.CalendarToolStripMenuItem.Size = New System.Drawing.Size(66, 20)
        Me.CalendarToolStripMenuItem.Text = "Calendar"
        '
        'Reporting_Menu
        '
        Me.Reporting_Menu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrintPatientListToolStripMenuItem1})
        Me.Reporting_Menu.Name = "Reporting_Menu"
        Me.Reporting_Menu.Size = New System.Drawing.Size(71, 20)
        Me.Reporting_Menu.Text = "Reporting"
        '
        'PrintPatientListToolStripMenuItem1
        '
        Me.PrintPatientListToolStripMenuItem1.Name = "PrintPatientListToolStripMenuItem1"
        Me.PrintPatientListToolStripMenuItem1.Size = New System.Drawing.Size(160, 22)
        Me.PrintPatientListToolStripMenuItem1.Text = "Print Patient List"
        '
        'OtherToolStripMenuItem
        '
        Me.OtherToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ResetSharingToolStripMenuItem, Me.PostImportMaintenanceToolStripMenuItem, Me.NDCMassiveChangeToolStripMenuItem, Me.DefineAdditionInfoTemplateToolStripMenuItem, Me.TrainingVideosToolStripMenuItem, Me.MergeSameNamePatientsToolStripMenuItem})
        Me.OtherToolStripMenuItem.Name = "OtherToolStripMenuItem"
        Me.OtherToolStripMenuItem.Size = New System.Drawing.Size(58, 20)
        Me.OtherToolStripMenuItem.Text = "Other..."
        '
        'ResetSharingToolStripMenuItem
        '
        Me.ResetSharingToolStripMenuItem.Name = "ResetSharingToolStripMenuItem"
        Me.ResetSharingToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.ResetSharingToolStripMenuItem.Text = "Reset Sharing"
        '
        'PostImportMaintenanceToolStripMenuItem
        '
        Me.PostImportMaintenanceToolStripMenuItem.Name = "PostImportMaintenanceToolStripMenuItem"
        Me.PostImportMaintenanceToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.PostImportMaintenanceToolStripMenuItem.Text = "Post Import Maintenance"
        '
        'NDCMassiveChangeToolStripMenuItem
        '
        Me.NDCMassiveChangeToolStripMenuItem.Name = "NDCMassiveChangeToolStripMenuItem"
        Me.NDCMassiveChangeToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.NDCMassiveChangeToolStripMenuItem.Text = "NDC Massive Change"
        '
        'DefineAdditionInfoTemplateToolStripMenuItem
        '
        Me.DefineAdditionInfoTemplateToolStripMenuItem.Name = "DefineAdditionInfoTemplateToolStripMenuItem"
        Me.DefineAdditionInfoTemplateToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.DefineAdditionInfoTemplateToolStripMenuItem.Text = "Define Additional Info Template"
        '
        'TrainingVideosToolStripMenuItem
        '
        Me.TrainingVideosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NextDueCalendarToolStripMenuItem, Me.ImportExportToolStripMenuItem, Me.PrintCurrentScreenToolStripMenuItem, Me.PrintSelectionScreenToolStripMenuItem1, Me.MedsGroupingToolStripMenuItem, Me.ChangeLogsToolStripMenuItem, Me.NDCChangesToolStripMenuItem, Me.PrintPatientListToolStripMenuItem, Me.FontSizeAdjustmentToolStripMenuItem, Me.SplitPackagingToolStripMenuItem})
        Me.TrainingVideosToolStripMenuItem.Name = "TrainingVideosToolStripMenuItem"
        Me.TrainingVideosToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.TrainingVideosToolStripMenuItem.Text = "Training Videos"
        '
        'NextDueCalendarToolStripMenuItem
        '
        Me.NextDueCalendarToolStripMenuItem.Name = "NextDueCalendarToolStripMenuItem"
        Me.NextDueCalendarToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.NextDueCalendarToolStripMenuItem.Text = "Next Due Calendar"
        '
        'ImportExportToolStripMenuItem
        '
        Me.ImportExportToolStripMenuItem.Name = "ImportExportToolStripMenuItem"
        Me.ImportExportToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.ImportExportToolStripMenuItem.Text = "Import /Export"
        '
        'PrintCurrentScreenToolStripMenuItem
        '
        Me.PrintCurrentScreenToolStripMenuItem.Name = "PrintCurrentScreenToolStripMenuItem"
        Me.PrintCurrentScreenToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.PrintCurrentScreenToolStripMenuItem.Text = "Print Current Screen"
        '
        'PrintSelectionScreenToolStripMenuItem1
        '
        Me.PrintSelectionScreenToolStripMenuItem1.Name = "PrintSelectionScreenToolStripMenuItem1"
        Me.PrintSelectionScreenToolStripMenuItem1.Size = New System.Drawing.Size(188, 22)
        Me.PrintSelectionScreenToolStripMenuItem1.Text = "Print Selection Screen"
        '
        'MedsGroupingToolStripMenuItem
        '
        Me.MedsGroupingToolStripMenuItem.Name = "MedsGroupingToolStripMenuItem"
        Me.MedsGroupingToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.MedsGroupingToolStripMenuItem.Text = "Meds Grouping"
        '
        'ChangeLogsToolStripMenuItem
        '
        Me.ChangeLogsToolStripMenuItem.Name = "ChangeLogsToolStripMenuItem"
        Me.ChangeLogsToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.ChangeLogsToolStripMenuItem.Text = "Change Logs"
        '
        'NDCChangesToolStripMenuItem
        '
        Me.NDCChangesToolStripMenuItem.Name = "NDCChangesToolStripMenuItem"
        Me.NDCChangesToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.NDCChangesToolStripMenuItem.Text = "NDC Massive Change"
        '
        'PrintPatientListToolStripMenuItem
        '
        Me.PrintPatientListToolStripMenuItem.Name = "PrintPatientListToolStripMenuItem"
        Me.PrintPatientListToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.PrintPatientListToolStripMenuItem.Text = "Print Patient List"
        '
        'FontSizeAdjustmentToolStripMenuItem
        '
        Me.FontSizeAdjustmentToolStripMenuItem.Name = "FontSizeAdjustmentToolStripMenuItem"
        Me.FontSizeAdjustmentToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.FontSizeAdjustmentToolStripMenuItem.Text = "Font Size Adjustment"
        '
        'SplitPackagingToolStripMenuItem
        '
        Me.SplitPackagingToolStripMenuItem.Name = "SplitPackagingToolStripMenuItem"
        Me.SplitPackagingToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.SplitPackagingToolStripMenuItem.Text = "Split Packaging"
        '
        'MergeSameNamePatientsToolStripMenuItem
        '
        Me.MergeSameNamePatientsToolStripMenuItem.Name = "MergeSameNamePatientsToolStripMenuItem"
        Me.MergeSameNamePatientsToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.MergeSameNamePatientsToolStripMenuItem.Text = "Merge Same Name Patients"
        '
        'Column_Selection
        '
        Me.Column_Selection.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MainScreen_ColSelect_ToolStripMenuItem, Me.PatientInfo_ColSelect_ToolStripMenuItem, Me.PrintSelectionScreenToolStripMenuItem})
        Me.Column_Selection.Name = "Column_Selection"
        Me.Column_Selection.Size = New System.Drawing.Size(113, 20)
        Me.Column_Selection.Text = "Column Selection"
        '
        'MainScreen_ColSelect_ToolStripMenuItem
        '
        Me.MainScreen_ColSelect_ToolStripMenuItem.Name = "MainScreen_ColSelect_ToolStripMenuItem"
        Me.MainScreen_ColSelect_ToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.MainScreen_ColSelect_ToolStripMenuItem.Text = "Main Screen"
        '
        'PatientInfo_ColSelect_ToolStripMenuItem
        '
        Me.PatientInfo_ColSelect_ToolStripMenuItem.Name = "PatientInfo_ColSelect_ToolStripMenuItem"
        Me.PatientInfo_ColSelect_ToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.PatientInfo_ColSelect_ToolStripMenuItem.Text = "Patient Info"
        '
        'PrintSelectionScreenToolStripMenuItem
        '
        Me.PrintSelectionScreenToolStripMenuItem.Name = "PrintSelectionScreenToolStripMenuItem"
        Me.PrintSelectionScreenToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.PrintSelectionScreenToolStripMenuItem.Text = "Print Selection Screen"
        '
        'ViewLogsToolStripMenuItem
        '
        Me.ViewLogsToolStripMenuItem.Name = "ViewLogsToolStripMenuItem"
        Me.ViewLogsToolStripMenuItem.Size = New System.Drawing.Size(72, 20)
        Me.ViewLogsToolStripMenuItem.Text = "View Logs"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrintCurrent_Btn})
        Me.ToolStrip1.Location = New System.Drawing.Point(539, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(36, 27)
        Me.ToolStrip1.TabIndex = 37
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'PrintCurrent_Btn
        '
        Me.PrintCurrent_Btn.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.PrintCurrent_Btn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintCurrent_Btn.Image = CType(resources.GetObject("PrintCurrent_Btn.Image"), System.Drawing.Image)
        Me.PrintCurrent_Btn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintCurrent_Btn.Name = "PrintCurrent_Btn"
        Me.PrintCurrent_Btn.Size = New System.Drawing.Size(24, 24)
        Me.PrintCurrent_Btn.Text = "Print Current"
        Me.PrintCurrent_Btn.ToolTipText = "Print Current"
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToResizeRows = False
        Me.DataGridView2.BackgroundColor = System.Drawing.Color.LightYellow
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.LASTNAME, Me.Last_Import_Date, Me.LOCKED, Me.FIRSTNAME, Me.PID, Me.BIRTHDATE, Me.IDNO, Me.FACILITY_ID, Me.ADRESS1, Me.ADRESS2, Me.CITY, Me.STATE, Me.ZIP, Me.PHONE, Me.ALLERGIES, Me.BIRTHNAME, Me.COMMENT, Me.CUSTOM_SET, Me.DIAGNOSIS, Me.SEX, Me.INTAKE_TIMES, Me.LANGUAGE, Me.LOC, Me.OTHER_INFO, Me.PATIENT_DOCTOR, Me.SUSPEND, Me.LAST_DISP_DATE, Me.CONFIG_NAME, Me.ADDINFO})
        Me.DataGridView2.ContextMenuStrip = Me.Suspend_Patient
        Me.DataGridView2.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView2.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DataGridView2.Location = New System.Drawing.Point(1, 58)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridView2.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView2.RowTemplate.ReadOnly = True
        Me.DataGridView2.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView2.Size = New System.Drawing.Size(702, 432)
        Me.DataGridView2.TabIndex = 44
        Me.DataGridView2.Tag = ""
        '
        'LASTNAME
        '
        Me.LASTNAME.DataPropertyName = "LASTNAME"
        Me.LASTNAME.FillWeight = 150.0!
        Me.LASTNAME.HeaderText = "Last Name"
        Me.LASTNAME.Name = "LASTNAME"
        Me.LASTNAME.ReadOnly = True
        Me.LASTNAME.Width = 96
        '
        'Last_Import_Date
        '
        Me.Last_Import_Date.DataPropertyName = "LAST_IMPORT_DATE"
        Me.Last_Import_Date.HeaderText = "Last_Import"
        Me.Last_Import_Date.Name = "Last_Import_Date"
        Me.Last_Import_Date.ReadOnly = True
        '
        'LOCKED
        '
        Me.LOCKED.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.LOCKED.DataPropertyName = "LOCKED"
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LOCKED.DefaultCellStyle = DataGridViewCellStyle3
        Me.LOCKED.HeaderText = "Lock"
        Me.LOCKED.Name = "LOCKED"
        Me.LOCKED.ReadOnly = True
        Me.LOCKED.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.LOCKED.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.LOCKED.Width = 20
        '
        'FIRSTNAME
        '
        Me.FIRSTNAME.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.FIRSTNAME.DataPropertyName = "FIRSTNAME"
        Me.FIRSTNAME.HeaderText = "First Name"
        Me.FIRSTNAME.Name = "FIRSTNAME"
        Me.FIRSTNAME.ReadOnly = True
        Me.FIRSTNAME.Width = 97
        '
        'PID
        '
        Me.PID.DataPropertyName = "PID"
        Me.PID.HeaderText = "Patient ID"
        Me.PID.Name = "PID"
        Me.PID.ReadOnly = True
        Me.PID.Width = 90
        '
        'BIRTHDATE
        '
        Me.BIRTHDATE.DataPropertyName = "BIRTHDATE"
        Me.BIRTHDATE.HeaderText = "Birth Date"
        Me.BIRTHDATE.Name = "BIRTHDATE"
        Me.BIRTHDATE.ReadOnly = True
        Me.BIRTHDATE.Width = 91
        '
        'IDNO
        '
        Me.IDNO.DataPropertyName = "IDNO"
        Me.IDNO.HeaderText = "IDNO"
        Me.IDNO.Name = "IDNO"
        Me.IDNO.ReadOnly = True
        Me.IDNO.Visible = False
        Me.IDNO.Width = 64
        '
        'FACILITY_ID
        '
        Me.FACILITY_ID.DataPropertyName = "FACILITY_ID"
        Me.FACILITY_ID.HeaderText = "Facility"
        Me.FACILITY_ID.Name = "FACILITY_ID"
        Me.FACILITY_ID.ReadOnly = True
        Me.FACILITY_ID.Width = 75
        '
        'ADRESS1
        '
        Me.ADRESS1.DataPropertyName = "ADRESS1"
        Me.ADRESS1.HeaderText = "Address #1"
        Me.ADRESS1.Name = "ADRESS1"
        Me.ADRESS1.ReadOnly = True
        '
        'ADRESS2
        '
        Me.ADRESS2.DataPropertyName = "ADRESS2"
        Me.ADRESS2.HeaderText = "Address #2"
        Me.ADRESS2.Name = "ADRESS2"
        Me.ADRESS2.ReadOnly = True
        '
        'CITY
        '
        Me.CITY.DataPropertyName = "CITY"
        Me.CITY.HeaderText = "City"
        Me.CITY.Name = "CITY"
        Me.CITY.ReadOnly = True
        '
        'STATE
        '
        Me.STATE.DataPropertyName = "STATE"
        Me.STATE.HeaderText = "State"
        Me.STATE.Name = "STATE"
        Me.STATE.ReadOnly = True
        '
        'ZIP
        '
        Me.ZIP.DataPropertyName = "ZIP"
        Me.ZIP.HeaderText = "Zip Code"
        Me.ZIP.Name = "ZIP"
        Me.ZIP.ReadOnly = True
        '
        'PHONE
        '
        Me.PHONE.DataPropertyName = "PHONE"
        Me.PHONE.HeaderText = "Phone"
        Me.PHONE.Name = "PHONE"
        Me.PHONE.ReadOnly = True
        '
        'ALLERGIES
        '
        Me.ALLERGIES.DataPropertyName = "ALLERGIES"
        Me.ALLERGIES.HeaderText = "Allergies"
        Me.ALLERGIES.Name = "ALLERGIES"
        Me.ALLERGIES.ReadOnly = True
        '
        'BIRTHNAME
        '
        Me.BIRTHNAME.DataPropertyName = "BIRTHNAME"
        Me.BIRTHNAME.HeaderText = "Birth Name"
        Me.BIRTHNAME.Name = "BIRTHNAME"
        Me.BIRTHNAME.ReadOnly = True
        '
        'COMMENT
        '
        Me.COMMENT.DataPropertyName = "COMMENT"
        Me.COMMENT.HeaderText = "Comments"
        Me.COMMENT.Name = "COMMENT"
        Me.COMMENT.ReadOnly = True
        '
        'CUSTOM_SET
        '
        Me.CUSTOM_SET.DataPropertyName = "CUSTOM_SET"
        Me.CUSTOM_SET.HeaderText = "Custom Print Set"
        Me.CUSTOM_SET.Name = "CUSTOM_SET"
        Me.CUSTOM_SET.ReadOnly = True
        '
        'DIAGNOSIS
        '
        Me.DIAGNOSIS.DataPropertyName = "DIAGNOSIS"
        Me.DIAGNOSIS.HeaderText = "Diagnosis"
        Me.DIAGNOSIS.Name = "DIAGNOSIS"
        Me.DIAGNOSIS.ReadOnly = True
        '
        'SEX
        '
        Me.SEX.DataPropertyName = "SEX"
        Me.SEX.HeaderText = "Gender"
        Me.SEX.Name = "SEX"
        Me.SEX.ReadOnly = True
        '
        'INTAKE_TIMES
        '
        Me.INTAKE_TIMES.DataPropertyName = "INTAKE_TIMES"
        Me.INTAKE_TIMES.HeaderText = "Int Time Set"
        Me.INTAKE_TIMES.Name = "INTAKE_TIMES"
        Me.INTAKE_TIMES.ReadOnly = True
        '
        'LANGUAGE
        '
        Me.LANGUAGE.DataPropertyName = "LANGUAGE"
        Me.LANGUAGE.HeaderText = "Language"
        Me.LANGUAGE.Name = "LANGUAGE"
        Me.LANGUAGE.ReadOnly = True
        '
        'LOC
        '
        Me.LOC.DataPropertyName = "LOCATION"
        Me.LOC.HeaderText = "Location"
        Me.LOC.Name = "LOC"
        Me.LOC.ReadOnly = True
        '
        'OTHER_INFO
        '
        Me.OTHER_INFO.DataPropertyName = "OTHER_INFO"
        Me.OTHER_INFO.HeaderText = "Other Info"
        Me.OTHER_INFO.Name = "OTHER_INFO"
        Me.OTHER_INFO.ReadOnly = True
        '
        'PATIENT_DOCTOR
        '
        Me.PATIENT_DOCTOR.DataPropertyName = "PATIENT_DOCTOR"
        Me.PATIENT_DOCTOR.HeaderText = "Patient Doctor"
        Me.PATIENT_DOCTOR.Name = "PATIENT_DOCTOR"
        Me.PATIENT_DOCTOR.ReadOnly = True
        '
        'SUSPEND
        '
        Me.SUSPEND.DataPropertyName = "SUSPEND"
        Me.SUSPEND.HeaderText = "Suspended"
        Me.SUSPEND.Name = "SUSPEND"
        Me.SUSPEND.ReadOnly = True
        '
        'LAST_DISP_DATE
        '
        Me.LAST_DISP_DATE.DataPropertyName = "LAST_DISP_DATE"
        Me.LAST_DISP_DATE.HeaderText = "Due Date"
        Me.LAST_DISP_DATE.Name = "LAST_DISP_DATE"
        Me.LAST_DISP_DATE.ReadOnly = True
        '
        'CONFIG_NAME
        '
        Me.CONFIG_NAME.DataPropertyName = "CONFIG_NAME"
        Me.CONFIG_NAME.HeaderText = "Configuration"
        Me.CONFIG_NAME.Name = "CONFIG_NAME"
        Me.CONFIG_NAME.ReadOnly = True
        '
        'ADDINFO
        '
        Me.ADDINFO.HeaderText = "Add Info"
        Me.ADDINFO.Name = "ADDINFO"
        Me.ADDINFO.ReadOnly = True
        Me.ADDINFO.Text = "Add Info"
        Me.ADDINFO.UseColumnTextForButtonValue = True
        '
        'Suspend_Patient
        '
        Me.Suspend_Patient.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.Suspend_Patient.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SuspendToolStripMenuItem})
        Me.Suspend_Patient.Name = "Suspend_Patient"
        Me.Suspend_Patient.ShowCheckMargin = True
        Me.Suspend_Patient.Size = New System.Drawing.Size(142, 26)
        Me.Suspend_Patient.Text = "Suspend Patient"
        '
        'SuspendToolStripMenuItem
        '
        Me.SuspendToolStripMenuItem.Name = "SuspendToolStripMenuItem"
        Me.SuspendToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.SuspendToolStripMenuItem.Text = "Suspend"
        '
        'Exit_Button
        '
        Me.Exit_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Exit_Button.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Exit_Button.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Exit_Button.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Exit_Button.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Exit_Button.Location = New System.Drawing.Point(751, 539)
        Me.Exit_Button.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Exit_Button.Name = "Exit_Button"
        Me.Exit_Button.Size = New System.Drawing.Size(79, 25)
        Me.Exit_Button.TabIndex = 47
        Me.Exit_Button.Text = "Exit"
        Me.Exit_Button.UseVisualStyleBackColor = False
        '
        'Refresh_Btn
        '
        Me.Refresh_Btn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Refresh_Btn.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Refresh_Btn.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Refresh_Btn.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Refresh_Btn.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Refresh_Btn.Location = New System.Drawing.Point(530, 506)
        Me.Refresh_Btn.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Refresh_Btn.Name = "Refresh_Btn"
        Me.Refresh_Btn.Size = New System.Drawing.Size(79, 25)
        Me.Refresh_Btn.TabIndex = 49
        Me.Refresh_Btn.Text = "Refresh"
        Me.Refresh_Btn.UseVisualStyleBackColor = False
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'eMAR_Pending_Timer
        '
        Me.eMAR_Pending_Timer.Interval = 5000
        '
        'Auto_Logoff_Timer
        '
        Me.Auto_Logoff_Timer.Interval = 1000
        '
        'Show_Active_Only
        '
        Me.Show_Active_Only.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Show_Active_Only.AutoSize = True
        Me.Show_Active_Only.ForeColor = System.Drawing.Color.White
        Me.Show_Active_Only.Location = New System.Drawing.Point(526, 541)
        Me.Show_Active_Only.Name = "Show_Active_Only"
        Me.Show_Active_Only.Size = New System.Drawing.Size(177, 20)
        Me.Show_Active_Only.TabIndex = 51
        Me.Show_Active_Only.Text = "Show only Active Patients"
        Me.Show_Active_Only.UseVisualStyleBackColor = True
        '
        'Nb_Patients
        '
        Me.Nb_Patients.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Nb_Patients.AutoSize = True
        Me.Nb_Patients.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nb_Patients.ForeColor = System.Drawing.Color.White
        Me.Nb_Patients.Location = New System.Drawing.Point(4, 506)
        Me.Nb_Patients.Name = "Nb_Patients"
        Me.Nb_Patients.Size = New System.Drawing.Size(131, 16)
        Me.Nb_Patients.TabIndex = 53
        Me.Nb_Patients.Text = "1000 / 2000 Patients"
        '
        'HL7_Button
        '
        Me.HL7_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HL7_Button.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.HL7_Button.BackColor = System.Drawing.Color.Red
        Me.HL7_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.HL7_Button.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.HL7_Button.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.HL7_Button.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HL7_Button.Location = New System.Drawing.Point(738, 374)
        Me.HL7_Button.Name = "HL7_Button"
        Me.HL7_Button.Size = New System.Drawing.Size(110, 60)
        Me.HL7_Button.TabIndex = 54
        Me.HL7_Button.Text = "HL7 Errors"
        Me.HL7_Button.UseVisualStyleBackColor = False
        Me.HL7_Button.Visible = False
        '
        'PrintCurrent_Btn2
        '
        Me.PrintCurrent_Btn2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PrintCurrent_Btn2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PrintCurrent_Btn2.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.PrintCurrent_Btn2.BackgroundImage = CType(resources.GetObject("PrintCurrent_Btn2.BackgroundImage"), System.Drawing.Image)
        Me.PrintCurrent_Btn2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PrintCurrent_Btn2.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.PrintCurrent_Btn2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PrintCurrent_Btn2.Location = New System.Drawing.Point(738, 246)
        Me.PrintCurrent_Btn2.Name = "PrintCurrent_Btn2"
        Me.PrintCurrent_Btn2.Size = New System.Drawing.Size(110, 60)
        Me.PrintCurrent_Btn2.TabIndex = 50
        Me.PrintCurrent_Btn2.UseVisualStyleBackColor = False
        '
        'Printall_Btn
        '
        Me.Printall_Btn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Printall_Btn.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Printall_Btn.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Printall_Btn.BackgroundImage = My.Resources.Resources.checklist
        Me.Printall_Btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Printall_Btn.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Printall_Btn.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Printall_Btn.Location = New System.Drawing.Point(738, 161)
        Me.Printall_Btn.Name = "Printall_Btn"
        Me.Printall_Btn.Size = New System.Drawing.Size(110, 60)
        Me.Printall_Btn.TabIndex = 48
        Me.Printall_Btn.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(707, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(157, 38)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 43
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(4, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 16)
        Me.Label1.TabIndex = 55
        Me.Label1.Text = "Filter :"
        '
        'Filter_Box
        '
        Me.Filter_Box.Location = New System.Drawing.Point(57, 30)
        Me.Filter_Box.Name = "Filter_Box"
        Me.Filter_Box.Size = New System.Drawing.Size(250, 22)
        Me.Filter_Box.TabIndex = 56
        '
        'Search_Button
        '
        Me.Search_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Search_Button.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Search_Button.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Search_Button.BackgroundImage = CType(resources.GetObject("Search_Button.BackgroundImage"), System.Drawing.Image)
        Me.Search_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Search_Button.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Search_Button.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Search_Button.Location = New System.Drawing.Point(738, 75)
        Me.Search_Button.Name = "Search_Button"
        Me.Search_Button.Size = New System.Drawing.Size(110, 60)
        Me.Search_Button.TabIndex = 46
        Me.Search_Button.UseVisualStyleBackColor = False
        '
        'Filter_Clear
        '
        Me.Filter_Clear.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Filter_Clear.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Filter_Clear.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Filter_Clear.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Filter_Clear.Location = New System.Drawing.Point(323, 29)
        Me.Filter_Clear.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Filter_Clear.Name = "Filter_Clear"
        Me.Filter_Clear.Size = New System.Drawing.Size(65, 25)
        Me.Filter_Clear.TabIndex = 57
        Me.Filter_Clear.Text = "Clear"
        Me.Filter_Clear.UseVisualStyleBackColor = False
        Me.Filter_Clear.Visible = False
        '
        'Showall_button
        '
        Me.Showall_button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Showall_button.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Showall_button.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Showall_button.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Showall_button.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Showall_button.Location = New System.Drawing.Point(140, 502)
        Me.Showall_button.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Showall_button.Name = "Showall_button"
        Me.Showall_button.Size = New System.Drawing.Size(79, 25)
        Me.Showall_button.TabIndex = 45
        Me.Showall_button.Text = "Show all"
        Me.Showall_button.UseVisualStyleBackColor = False
        '
        'Font_Less
        '
        Me.Font_Less.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Font_Less.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Font_Less.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Font_Less.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Font_Less.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Font_Less.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Font_Less.Location = New System.Drawing.Point(648, 15)
        Me.Font_Less.Name = "Font_Less"
        Me.Font_Less.Size = New System.Drawing.Size(23, 39)
        Me.Font_Less.TabIndex = 102
        Me.Font_Less.Text = "A"
        Me.Font_Less.UseVisualStyleBackColor = False
        '
        'Font_Plus
        '
        Me.Font_Plus.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Font_Plus.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Font_Plus.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Font_Plus.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Font_Plus.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Font_Plus.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Font_Plus.Location = New System.Drawing.Point(613, 15)
        Me.Font_Plus.Name = "Font_Plus"
        Me.Font_Plus.Size = New System.Drawing.Size(29, 39)
        Me.Font_Plus.TabIndex = 101
        Me.Font_Plus.Text = "A"
        Me.Font_Plus.UseVisualStyleBackColor = False
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(39, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(864, 577)
        Me.Controls.Add(Me.Font_Less)
        Me.Controls.Add(Me.Font_Plus)
        Me.Controls.Add(Me.Filter_Clear)
        Me.Controls.Add(Me.Filter_Box)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.HL7_Button)
        Me.Controls.Add(Me.Nb_Patients)
        Me.Controls.Add(Me.Show_Active_Only)
        Me.Controls.Add(Me.PrintCurrent_Btn2)
        Me.Controls.Add(Me.Refresh_Btn)
        Me.Controls.Add(Me.Printall_Btn)
        Me.Controls.Add(Me.Exit_Button)
        Me.Controls.Add(Me.Search_Button)
        Me.Controls.Add(Me.Showall_button)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.DataGridView2)
        Me.Controls.Add(Me.NewButton)
        Me.Controls.Add(Me.DeleteButton)
        Me.Controls.Add(Me.EditButton)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MinimumSize = New System.Drawing.Size(880, 466)
        Me.Name = "Main"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Zentaza Manual Print"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Suspend_Patient.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents EditButton As System.Windows.Forms.Button
    Friend WithEvents DeleteButton As System.Windows.Forms.Button
    Friend WithEvents NewButton As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents PrintCurrent_Btn As System.Windows.Forms.ToolStripButton
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents Exit_Button As System.Windows.Forms.Button
    Friend WithEvents Printall_Btn As System.Windows.Forms.Button
    Friend WithEvents CalendarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Import_Data As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Export_Data As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OtherToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResetSharingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Refresh_Btn As System.Windows.Forms.Button
    Friend WithEvents PostImportMaintenanceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintPreviewDialog1 As PrintPreviewDialog
    Friend WithEvents PrintDialog1 As PrintDialog
    Friend WithEvents Suspend_Patient As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SuspendToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Column_Selection As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainScreen_ColSelect_ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PatientInfo_ColSelect_ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PrintSelectionScreenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NDCMassiveChangeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ViewLogsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Reporting_Menu As ToolStripMenuItem
    Friend WithEvents PrintPatientListToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents eMAR_Pending_Timer As Timer
    Friend WithEvents DefineAdditionInfoTemplateToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Auto_Logoff_Timer As Timer
    Friend WithEvents PrintCurrent_Btn2 As Button
    Friend WithEvents CustomExport_MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Show_Active_Only As System.Windows.Forms.CheckBox
    Friend WithEvents Nb_Patients As System.Windows.Forms.Label
    Friend WithEvents HL7_Button As System.Windows.Forms.Button
    Friend WithEvents Filter_Box As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Search_Button As System.Windows.Forms.Button
    Friend WithEvents Filter_Clear As System.Windows.Forms.Button
    Friend WithEvents Showall_button As System.Windows.Forms.Button
    Friend WithEvents TrainingVideosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NextDueCalendarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportExportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintCurrentScreenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintSelectionScreenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MedsGroupingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangeLogsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NDCChangesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintPatientListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Font_Less As System.Windows.Forms.Button
    Friend WithEvents Font_Plus As System.Windows.Forms.Button
    Friend WithEvents FontSizeAdjustmentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitPackagingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MergeSameNamePatientsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LASTNAME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Last_Import_Date As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LOCKED As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FIRSTNAME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BIRTHDATE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDNO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FACILITY_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ADRESS1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ADRESS2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CITY As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents STATE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ZIP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PHONE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ALLERGIES As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BIRTHNAME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents COMMENT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CUSTOM_SET As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DIAGNOSIS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SEX As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents INTAKE_TIMES As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LANGUAGE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LOC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OTHER_INFO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PATIENT_DOCTOR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SUSPEND As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LAST_DISP_DATE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CONFIG_NAME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ADDINFO As System.Windows.Forms.DataGridViewButtonColumn
End Class
