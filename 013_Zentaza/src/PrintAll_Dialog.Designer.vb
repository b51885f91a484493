Partial Class PrintAll_Dialog
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrintAll_Dialog))
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.PrintAll_DGV = New System.Windows.Forms.DataGridView()
        Me.LastName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FirstName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BirthDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDNO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FACILITY_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SEX = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LOC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PATIENT_DOCTOR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LAST_DISP_DATE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BIRTHNAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LABEL = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Label_MenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MOR = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.MAR = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.POS = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.POC = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.MDC = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.MVR = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.RxList = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Profile = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.SHEET = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.MFR = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.CDR = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Num_Days = New System.Windows.Forms.NumericUpDown()
        Me.Start_Date = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SelectAll_Btn = New System.Windows.Forms.Button()
        Me.Clear_Btn = New System.Windows.Forms.Button()
        Me.Print_SElect_Btn = New System.Windows.Forms.Button()
        Me.Gen_Empty_MAR = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Chk_Fac_Label = New System.Windows.Forms.CheckBox()
        Me.Chk_Fac_POS = New System.Windows.Forms.CheckBox()
        Me.Chk_Fac_MAR = New System.Windows.Forms.CheckBox()
        Me.FacilityCListBox = New System.Windows.Forms.CheckedListBox()
        Me.Chk_Fac_MDC = New System.Windows.Forms.CheckBox()
        Me.Chk_Fac_MVR = New System.Windows.Forms.CheckBox()
        Me.Chk_Fac_RxList = New System.Windows.Forms.CheckBox()
        Me.Prt_Sel_Menu = New System.Windows.Forms.MenuStrip()
        Me.SelectReportsToShowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MedAdminReportMARToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MOR_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PhysORderSheetPOSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.POC_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MedDeliveryChecklistMDCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MedVerifReportMVRToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RxListRxLstToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProfileReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PRNSheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MedicationForecastToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ControlledDrugReportCDRToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Chk_Fac_Profile = New System.Windows.Forms.CheckBox()
        Me.Fill_Date = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Chk_Fac_PRN_Sheet = New System.Windows.Forms.CheckBox()
        Me.Chk_Fac_Med_ForeCast = New System.Windows.Forms.CheckBox()
        Me.Chk_Fac_Ctrl_Drug = New System.Windows.Forms.CheckBox()
        Me.Chk_Fac_MOR = New System.Windows.Forms.CheckBox()
        Me.Chk_Fac_POC = New System.Windows.Forms.CheckBox()
        Me.Video_Print_Selection = New System.Windows.Forms.PictureBox()
        Me.Out_Of_Cycle = New System.Windows.Forms.CheckBox()
        Me.Out_of_Cycle_Vid = New System.Windows.Forms.PictureBox()
        CType(Me.PrintAll_DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Label_MenuStrip1.SuspendLayout()
        CType(Me.Num_Days, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Prt_Sel_Menu.SuspendLayout()
        CType(Me.Video_Print_Selection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Out_of_Cycle_Vid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cancel_Button.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(924, 513)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 36)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.UseVisualStyleBackColor = False
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OK_Button.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.OK_Button.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.OK_Button.ImageKey = "(none)"
        Me.OK_Button.Location = New System.Drawing.Point(826, 513)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(76, 36)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Print all Meds !"
        Me.OK_Button.UseVisualStyleBackColor = False
        '
        'PrintAll_DGV
        '
        Me.PrintAll_DGV.AllowUserToAddRows = False
        Me.PrintAll_DGV.AllowUserToDeleteRows = False
        Me.PrintAll_DGV.AllowUserToResizeRows = False
        Me.PrintAll_DGV.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.PrintAll_DGV.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.PrintAll_DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.PrintAll_DGV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.LastName, Me.FirstName, Me.PID, Me.BirthDate, Me.IDNO, Me.FACILITY_ID, Me.SEX, Me.LOC, Me.PATIENT_DOCTOR, Me.LAST_DISP_DATE, Me.BIRTHNAME, Me.LABEL, Me.MOR, Me.MAR, Me.POS, Me.POC, Me.MDC, Me.MVR, Me.RxList, Me.Profile, Me.SHEET, Me.MFR, Me.CDR})
        Me.PrintAll_DGV.ContextMenuStrip = Me.Label_MenuStrip1
        Me.PrintAll_DGV.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Arial Narrow", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.PrintAll_DGV.DefaultCellStyle = DataGridViewCellStyle5
        Me.PrintAll_DGV.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.PrintAll_DGV.Location = New System.Drawing.Point(0, 27)
        Me.PrintAll_DGV.MinimumSize = New System.Drawing.Size(500, 300)
        Me.PrintAll_DGV.Name = "PrintAll_DGV"
        Me.PrintAll_DGV.ReadOnly = True
        Me.PrintAll_DGV.RowHeadersWidth = 40
        Me.PrintAll_DGV.RowTemplate.ReadOnly = True
        Me.PrintAll_DGV.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.PrintAll_DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.PrintAll_DGV.Size = New System.Drawing.Size(772, 466)
        Me.PrintAll_DGV.TabIndex = 45
        '
        'LastName
        '
        Me.LastName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.LastName.DataPropertyName = "LASTNAME"
        Me.LastName.Frozen = True
        Me.LastName.HeaderText = "Last Name"
        Me.LastName.Name = "LASTNAME"
        Me.LastName.ReadOnly = True
        Me.LastName.Width = 83
        '
        'FirstName
        '
        Me.FirstName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.FirstName.DataPropertyName = "FIRSTNAME"
        Me.FirstName.Frozen = True
        Me.FirstName.HeaderText = "First Name"
        Me.FirstName.Name = "FIRSTNAME"
        Me.FirstName.ReadOnly = True
        Me.FirstName.Width = 82
        '
        'PID
        '
        Me.PID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.PID.DataPropertyName = "PID"
        Me.PID.Frozen = True
        Me.PID.HeaderText = "ID#"
        Me.PID.Name = "PID"
        Me.PID.ReadOnly = True
        Me.PID.Width = 50
        '
        'BirthDate
        '
        Me.BirthDate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.BirthDate.DataPropertyName = "BIRTHDATE"
        Me.BirthDate.Frozen = True
        Me.BirthDate.HeaderText = "Birth Dt"
        Me.BirthDate.Name = "BIRTHDATE"
        Me.BirthDate.ReadOnly = True
        Me.BirthDate.Width = 67
        '
        'IDNO
        '
        Me.IDNO.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.IDNO.DataPropertyName = "IDNO"
        Me.IDNO.HeaderText = "IDNO"
        Me.IDNO.Name = "IDNO"
        Me.IDNO.ReadOnly = True
        Me.IDNO.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.IDNO.Visible = False
        '
        'FACILITY_ID
        '
        Me.FACILITY_ID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.FACILITY_ID.DataPropertyName = "FACILITY_ID"
        Me.FACILITY_ID.HeaderText = "Facility"
        Me.FACILITY_ID.MaxInputLength = 20
        Me.FACILITY_ID.Name = "FACILITY_ID"
        Me.FACILITY_ID.ReadOnly = True
        '
        'SEX
        '
        Me.SEX.DataPropertyName = "SEX"
        Me.SEX.HeaderText = "Gender"
        Me.SEX.Name = "SEX"
        Me.SEX.ReadOnly = True
        '
        'LOC
        '
        Me.LOC.DataPropertyName = "LOCATION"
        Me.LOC.HeaderText = "Location"
        Me.LOC.Name = "LOC"
        Me.LOC.ReadOnly = True
        '
        'PATIENT_DOCTOR
        '
        Me.PATIENT_DOCTOR.DataPropertyName = "PATIENT_DOCTOR"
        Me.PATIENT_DOCTOR.HeaderText = "Prescriber"
        Me.PATIENT_DOCTOR.Name = "PATIENT_DOCTOR"
        Me.PATIENT_DOCTOR.ReadOnly = True
        '
        'LAST_DISP_DATE
        '
        Me.LAST_DISP_DATE.DataPropertyName = "LAST_DISP_DATE"
        Me.LAST_DISP_DATE.HeaderText = "Due Date"
        Me.LAST_DISP_DATE.Name = "LAST_DISP_DATE"
        Me.LAST_DISP_DATE.ReadOnly = True
        '
        'BIRTHNAME
        '
        Me.BIRTHNAME.DataPropertyName = "BIRTHNAME"
        Me.BIRTHNAME.HeaderText = "Birth Name"
        Me.BIRTHNAME.Name = "BIRTHNAME"
        Me.BIRTHNAME.ReadOnly = True
        '
        'LABEL
        '
        Me.LABEL.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.LABEL.ContextMenuStrip = Me.Label_MenuStrip1
        Me.LABEL.HeaderText = "Label"
        Me.LABEL.Name = Type_Label
        Me.LABEL.ReadOnly = True
        Me.LABEL.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.LABEL.Width = 39
        '
        'Label_MenuStrip1
        '
        Me.Label_MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectAllToolStripMenuItem, Me.ClearAllToolStripMenuItem})
        Me.Label_MenuStrip1.Name = "Label_MenuStrip1"
        Me.Label_MenuStrip1.Size = New System.Drawing.Size(123, 48)
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.CheckOnClick = True
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.SelectAllToolStripMenuItem.Text = "Select All"
        '
        'ClearAllToolStripMenuItem
        '
        Me.ClearAllToolStripMenuItem.Name = "ClearAllToolStripMenuItem"
        Me.ClearAllToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.ClearAllToolStripMenuItem.Text = "Clear All"
        '
        'MOR
        '
        Me.MOR.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.MOR.HeaderText = "MOR"
        Me.MOR.Name = "MOR"
        Me.MOR.ReadOnly = True
        Me.MOR.Width = 39
        '
        'MAR
        '
        Me.MAR.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.MAR.HeaderText = "MAR"
        Me.MAR.Name = "MAR"
        Me.MAR.ReadOnly = True
        Me.MAR.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.MAR.Width = 39
        '
        'POS
        '
        Me.POS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.POS.HeaderText = "POS"
        Me.POS.Name = "POS"
        Me.POS.ReadOnly = True
        Me.POS.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.POS.Width = 39
        '
        'POC
        '
        Me.POC.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.POC.HeaderText = "POC"
        Me.POC.Name = "POC"
        Me.POC.ReadOnly = True
        Me.POC.Width = 39
        '
        'MDC
        '
        Me.MDC.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.MDC.HeaderText = "MDC"
        Me.MDC.Name = "MDC"
        Me.MDC.ReadOnly = True
        Me.MDC.Width = 39
        '
        'MVR
        '
        Me.MVR.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.MVR.HeaderText = "MVR"
        Me.MVR.Name = "MVR"
        Me.MVR.ReadOnly = True
        Me.MVR.Width = 39
        '
        'RxList
        '
        Me.RxList.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.RxList.HeaderText = "RxList"
        Me.RxList.Name = "RXLIST"
        Me.RxList.ReadOnly = True
        Me.RxList.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RxList.Width = 42
        '
        'Profile
        '
        Me.Profile.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Profile.HeaderText = "Profile"
        Me.Profile.Name = "PROFILE"
        Me.Profile.ReadOnly = True
        Me.Profile.Width = 42
        '
        'SHEET
        '
        Me.SHEET.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SHEET.HeaderText = "PRN_Sheet"
        Me.SHEET.Name = "SHEET"
        Me.SHEET.ReadOnly = True
        Me.SHEET.Width = 39
        '
        'MFR
        '
        Me.MFR.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.MFR.HeaderText = "MFR"
        Me.MFR.Name = "MFR"
        Me.MFR.ReadOnly = True
        Me.MFR.Width = 36
        '
        'CDR
        '
        Me.CDR.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CDR.HeaderText = "CDR"
        Me.CDR.Name = "CDR"
        Me.CDR.ReadOnly = True
        Me.CDR.Width = 39
        '
        'Num_Days
        '
        Me.Num_Days.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Num_Days.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Num_Days.Location = New System.Drawing.Point(908, 135)
        Me.Num_Days.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.Num_Days.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Num_Days.Name = "Num_Days"
        Me.Num_Days.Size = New System.Drawing.Size(56, 22)
        Me.Num_Days.TabIndex = 49
        Me.Num_Days.Value = New Decimal(New Integer() {7, 0, 0, 0})
        '
        'Start_Date
        '
        Me.Start_Date.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Start_Date.CustomFormat = "ddd, MMM dd yyyy"
        Me.Start_Date.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Start_Date.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Start_Date.Location = New System.Drawing.Point(791, 46)
        Me.Start_Date.Name = "Start_Date"
        Me.Start_Date.Size = New System.Drawing.Size(200, 22)
        Me.Start_Date.TabIndex = 48
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(792, 138)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(109, 16)
        Me.Label2.TabIndex = 47
        Me.Label2.Text = "Number of Days :"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(788, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 16)
        Me.Label1.TabIndex = 46
        Me.Label1.Text = "Start Date :"
        '
        'SelectAll_Btn
        '
        Me.SelectAll_Btn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SelectAll_Btn.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.SelectAll_Btn.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectAll_Btn.Location = New System.Drawing.Point(616, 526)
        Me.SelectAll_Btn.Name = "SelectAll_Btn"
        Me.SelectAll_Btn.Size = New System.Drawing.Size(75, 23)
        Me.SelectAll_Btn.TabIndex = 50
        Me.SelectAll_Btn.Text = "Select All"
        Me.SelectAll_Btn.UseVisualStyleBackColor = False
        '
        'Clear_Btn
        '
        Me.Clear_Btn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Clear_Btn.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Clear_Btn.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Clear_Btn.Location = New System.Drawing.Point(697, 526)
        Me.Clear_Btn.Name = "Clear_Btn"
        Me.Clear_Btn.Size = New System.Drawing.Size(75, 23)
        Me.Clear_Btn.TabIndex = 51
        Me.Clear_Btn.Text = "Clear"
        Me.Clear_Btn.UseVisualStyleBackColor = False
        '
        'Print_SElect_Btn
        '
        Me.Print_SElect_Btn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Print_SElect_Btn.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Print_SElect_Btn.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Print_SElect_Btn.ImageKey = "(none)"
        Me.Print_SElect_Btn.Location = New System.Drawing.Point(826, 469)
        Me.Print_SElect_Btn.Name = "Print_SElect_Btn"
        Me.Print_SElect_Btn.Size = New System.Drawing.Size(76, 36)
        Me.Print_SElect_Btn.TabIndex = 54
        Me.Print_SElect_Btn.Text = "Select Meds to Print !"
        Me.Print_SElect_Btn.UseVisualStyleBackColor = False
        '
        'Gen_Empty_MAR
        '
        Me.Gen_Empty_MAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Gen_Empty_MAR.AutoSize = True
        Me.Gen_Empty_MAR.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Gen_Empty_MAR.Location = New System.Drawing.Point(795, 189)
        Me.Gen_Empty_MAR.Name = "Gen_Empty_MAR"
        Me.Gen_Empty_MAR.Size = New System.Drawing.Size(164, 20)
        Me.Gen_Empty_MAR.TabIndex = 55
        Me.Gen_Empty_MAR.Text = "Generate Empty MAR's"
        Me.Gen_Empty_MAR.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(792, 217)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 13)
        Me.Label3.TabIndex = 57
        Me.Label3.Text = "Facility :"
        '
        'Chk_Fac_Label
        '
        Me.Chk_Fac_Label.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Chk_Fac_Label.AutoSize = True
        Me.Chk_Fac_Label.Location = New System.Drawing.Point(795, 351)
        Me.Chk_Fac_Label.Name = "Chk_Fac_Label"
        Me.Chk_Fac_Label.Size = New System.Drawing.Size(52, 17)
        Me.Chk_Fac_Label.TabIndex = 61
        Me.Chk_Fac_Label.Text = "Label"
        Me.Chk_Fac_Label.UseVisualStyleBackColor = True
        '
        'Chk_Fac_POS
        '
        Me.Chk_Fac_POS.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Chk_Fac_POS.AutoSize = True
        Me.Chk_Fac_POS.Location = New System.Drawing.Point(795, 374)
        Me.Chk_Fac_POS.Name = "Chk_Fac_POS"
        Me.Chk_Fac_POS.Size = New System.Drawing.Size(48, 17)
        Me.Chk_Fac_POS.TabIndex = 60
        Me.Chk_Fac_POS.Text = "POS"
        Me.Chk_Fac_POS.UseVisualStyleBackColor = True
        '
        'Chk_Fac_MAR
        '
        Me.Chk_Fac_MAR.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Chk_Fac_MAR.AutoSize = True
        Me.Chk_Fac_MAR.Location = New System.Drawing.Point(852, 351)
        Me.Chk_Fac_MAR.Name = "Chk_Fac_MAR"
        Me.Chk_Fac_MAR.Size = New System.Drawing.Size(50, 17)
        Me.Chk_Fac_MAR.TabIndex = 59
        Me.Chk_Fac_MAR.Text = "MAR"
        Me.Chk_Fac_MAR.UseVisualStyleBackColor = True
        '
        'FacilityCListBox
        '
        Me.FacilityCListBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FacilityCListBox.CheckOnClick = True
        Me.FacilityCListBox.FormattingEnabled = True
        Me.FacilityCListBox.Location = New System.Drawing.Point(793, 236)
        Me.FacilityCListBox.Name = "FacilityCListBox"
        Me.FacilityCListBox.Size = New System.Drawing.Size(198, 94)
        Me.FacilityCListBox.TabIndex = 62
        '
        'Chk_Fac_MDC
        '
        Me.Chk_Fac_MDC.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Chk_Fac_MDC.AutoSize = True
        Me.Chk_Fac_MDC.Location = New System.Drawing.Point(795, 396)
        Me.Chk_Fac_MDC.Name = "Chk_Fac_MDC"
        Me.Chk_Fac_MDC.Size = New System.Drawing.Size(50, 17)
        Me.Chk_Fac_MDC.TabIndex = 65
        Me.Chk_Fac_MDC.Text = "MDC"
        Me.Chk_Fac_MDC.UseVisualStyleBackColor = True
        '
        'Chk_Fac_MVR
        '
        Me.Chk_Fac_MVR.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Chk_Fac_MVR.AutoSize = True
        Me.Chk_Fac_MVR.Location = New System.Drawing.Point(852, 396)
        Me.Chk_Fac_MVR.Name = "Chk_Fac_MVR"
        Me.Chk_Fac_MVR.Size = New System.Drawing.Size(50, 17)
        Me.Chk_Fac_MVR.TabIndex = 66
        Me.Chk_Fac_MVR.Text = "MVR"
        Me.Chk_Fac_MVR.UseVisualStyleBackColor = True
        '
        'Chk_Fac_RxList
        '
        Me.Chk_Fac_RxList.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Chk_Fac_RxList.AutoSize = True
        Me.Chk_Fac_RxList.Location = New System.Drawing.Point(908, 373)
        Me.Chk_Fac_RxList.Name = "Chk_Fac_RxList"
        Me.Chk_Fac_RxList.Size = New System.Drawing.Size(55, 17)
        Me.Chk_Fac_RxList.TabIndex = 68
        Me.Chk_Fac_RxList.Text = "RxList"
        Me.Chk_Fac_RxList.UseVisualStyleBackColor = True
        '
        'Prt_Sel_Menu
        '
        Me.Prt_Sel_Menu.BackColor = System.Drawing.Color.Tan
        Me.Prt_Sel_Menu.Dock = System.Windows.Forms.DockStyle.None
        Me.Prt_Sel_Menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectReportsToShowToolStripMenuItem})
        Me.Prt_Sel_Menu.Location = New System.Drawing.Point(0, 0)
        Me.Prt_Sel_Menu.Name = "Prt_Sel_Menu"
        Me.Prt_Sel_Menu.Size = New System.Drawing.Size(147, 24)
        Me.Prt_Sel_Menu.TabIndex = 69
        Me.Prt_Sel_Menu.Text = "MenuStrip1"
        '
        'SelectReportsToShowToolStripMenuItem
        '
        Me.SelectReportsToShowToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MedAdminReportMARToolStripMenuItem, Me.MOR_ToolStripMenuItem, Me.PhysORderSheetPOSToolStripMenuItem, Me.POC_ToolStripMenuItem, Me.MedDeliveryChecklistMDCToolStripMenuItem, Me.MedVerifReportMVRToolStripMenuItem, Me.RxListRxLstToolStripMenuItem, Me.ProfileReportToolStripMenuItem, Me.PRNSheetToolStripMenuItem, Me.MedicationForecastToolStripMenuItem, Me.ControlledDrugReportCDRToolStripMenuItem})
        Me.SelectReportsToShowToolStripMenuItem.Name = "SelectReportsToShowToolStripMenuItem"
        Me.SelectReportsToShowToolStripMenuItem.Size = New System.Drawing.Size(139, 20)
        Me.SelectReportsToShowToolStripMenuItem.Text = "Select Reports to Show"
        '
        'MedAdminReportMARToolStripMenuItem
        '
        Me.MedAdminReportMARToolStripMenuItem.CheckOnClick = True
        Me.MedAdminReportMARToolStripMenuItem.Name = "MedAdminReportMARToolStripMenuItem"
        Me.MedAdminReportMARToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.MedAdminReportMARToolStripMenuItem.Text = "Med Admin Report ( MAR )"
        '
        'MOR_ToolStripMenuItem
        '
        Me.MOR_ToolStripMenuItem.CheckOnClick = True
        Me.MOR_ToolStripMenuItem.Name = "MOR_ToolStripMenuItem"
        Me.MOR_ToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.MOR_ToolStripMenuItem.Text = "Med Observation Record ( MOR )"
        '
        'PhysORderSheetPOSToolStripMenuItem
        '
        Me.PhysORderSheetPOSToolStripMenuItem.CheckOnClick = True
        Me.PhysORderSheetPOSToolStripMenuItem.Name = "PhysORderSheetPOSToolStripMenuItem"
        Me.PhysORderSheetPOSToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.PhysORderSheetPOSToolStripMenuItem.Text = "Phys. Order Sheet ( POS )"
        '
        'POC_ToolStripMenuItem
        '
        Me.POC_ToolStripMenuItem.CheckOnClick = True
        Me.POC_ToolStripMenuItem.Name = "POC_ToolStripMenuItem"
        Me.POC_ToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.POC_ToolStripMenuItem.Text = "Phys. Order Checklist ( POC )"
        '
        'MedDeliveryChecklistMDCToolStripMenuItem
        '
        Me.MedDeliveryChecklistMDCToolStripMenuItem.CheckOnClick = True
        Me.MedDeliveryChecklistMDCToolStripMenuItem.Name = "MedDeliveryChecklistMDCToolStripMenuItem"
        Me.MedDeliveryChecklistMDCToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.MedDeliveryChecklistMDCToolStripMenuItem.Text = "Med Delivery Checklist ( MDC )"
        '
        'MedVerifReportMVRToolStripMenuItem
        '
        Me.MedVerifReportMVRToolStripMenuItem.CheckOnClick = True
        Me.MedVerifReportMVRToolStripMenuItem.Name = "MedVerifReportMVRToolStripMenuItem"
        Me.MedVerifReportMVRToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.MedVerifReportMVRToolStripMenuItem.Text = "Med Verif.  report ( MVR )"
        '
        'RxListRxLstToolStripMenuItem
        '
        Me.RxListRxLstToolStripMenuItem.CheckOnClick = True
        Me.RxListRxLstToolStripMenuItem.Name = "RxListRxLstToolStripMenuItem"
        Me.RxListRxLstToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.RxListRxLstToolStripMenuItem.Text = "Rx List ( RxLst )"
        '
        'ProfileReportToolStripMenuItem
        '
        Me.ProfileReportToolStripMenuItem.CheckOnClick = True
        Me.ProfileReportToolStripMenuItem.Name = "ProfileReportToolStripMenuItem"
        Me.ProfileReportToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.ProfileReportToolStripMenuItem.Text = "Profile Report"
        '
        'PRNSheetToolStripMenuItem
        '
        Me.PRNSheetToolStripMenuItem.CheckOnClick = True
        Me.PRNSheetToolStripMenuItem.Name = "PRNSheetToolStripMenuItem"
        Me.PRNSheetToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.PRNSheetToolStripMenuItem.Text = "PRN Sheet"
        '
        'MedicationForecastToolStripMenuItem
        '
        Me.MedicationForecastToolStripMenuItem.CheckOnClick = True
        Me.MedicationForecastToolStripMenuItem.Name = "MedicationForecastToolStripMenuItem"
        Me.MedicationForecastToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.MedicationForecastToolStripMenuItem.Text = "Medication Forecast Report ( MFR )"
        '
        'ControlledDrugReportCDRToolStripMenuItem
        '
        Me.ControlledDrugReportCDRToolStripMenuItem.CheckOnClick = True
        Me.ControlledDrugReportCDRToolStripMenuItem.Name = "ControlledDrugReportCDRToolStripMenuItem"
        Me.ControlledDrugReportCDRToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.ControlledDrugReportCDRToolStripMenuItem.Text = "Controlled Drug Report ( CDR )"
        '
        'Chk_Fac_Profile
        '
        Me.Chk_Fac_Profile.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Chk_Fac_Profile.AutoSize = True
        Me.Chk_Fac_Profile.Location = New System.Drawing.Point(795, 419)
        Me.Chk_Fac_Profile.Name = "Chk_Fac_Profile"
        Me.Chk_Fac_Profile.Size = New System.Drawing.Size(55, 17)
        Me.Chk_Fac_Profile.TabIndex = 71
        Me.Chk_Fac_Profile.Text = "Profile"
        Me.Chk_Fac_Profile.UseVisualStyleBackColor = True
        '
        'Fill_Date
        '
        Me.Fill_Date.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Fill_Date.CustomFormat = "ddd, MMM dd yyyy"
        Me.Fill_Date.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Fill_Date.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Fill_Date.Location = New System.Drawing.Point(795, 100)
        Me.Fill_Date.Name = "Fill_Date"
        Me.Fill_Date.Size = New System.Drawing.Size(200, 22)
        Me.Fill_Date.TabIndex = 73
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(792, 81)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 16)
        Me.Label4.TabIndex = 72
        Me.Label4.Text = "Fill Date :"
        '
        'Chk_Fac_PRN_Sheet
        '
        Me.Chk_Fac_PRN_Sheet.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Chk_Fac_PRN_Sheet.AutoSize = True
        Me.Chk_Fac_PRN_Sheet.Location = New System.Drawing.Point(908, 396)
        Me.Chk_Fac_PRN_Sheet.Name = "Chk_Fac_PRN_Sheet"
        Me.Chk_Fac_PRN_Sheet.Size = New System.Drawing.Size(80, 17)
        Me.Chk_Fac_PRN_Sheet.TabIndex = 74
        Me.Chk_Fac_PRN_Sheet.Text = "PRN Sheet"
        Me.Chk_Fac_PRN_Sheet.UseVisualStyleBackColor = True
        '
        'Chk_Fac_Med_ForeCast
        '
        Me.Chk_Fac_Med_ForeCast.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Chk_Fac_Med_ForeCast.AutoSize = True
        Me.Chk_Fac_Med_ForeCast.Location = New System.Drawing.Point(852, 419)
        Me.Chk_Fac_Med_ForeCast.Name = "Chk_Fac_Med_ForeCast"
        Me.Chk_Fac_Med_ForeCast.Size = New System.Drawing.Size(49, 17)
        Me.Chk_Fac_Med_ForeCast.TabIndex = 75
        Me.Chk_Fac_Med_ForeCast.Text = "MFR"
        Me.Chk_Fac_Med_ForeCast.UseVisualStyleBackColor = True
        '
        'Chk_Fac_Ctrl_Drug
        '
        Me.Chk_Fac_Ctrl_Drug.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Chk_Fac_Ctrl_Drug.AutoSize = True
        Me.Chk_Fac_Ctrl_Drug.Location = New System.Drawing.Point(908, 419)
        Me.Chk_Fac_Ctrl_Drug.Name = "Chk_Fac_Ctrl_Drug"
        Me.Chk_Fac_Ctrl_Drug.Size = New System.Drawing.Size(67, 17)
        Me.Chk_Fac_Ctrl_Drug.TabIndex = 76
        Me.Chk_Fac_Ctrl_Drug.Text = "Ctrl Drug"
        Me.Chk_Fac_Ctrl_Drug.UseVisualStyleBackColor = True
        '
        'Chk_Fac_MOR
        '
        Me.Chk_Fac_MOR.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Chk_Fac_MOR.AutoSize = True
        Me.Chk_Fac_MOR.Location = New System.Drawing.Point(908, 351)
        Me.Chk_Fac_MOR.Name = "Chk_Fac_MOR"
        Me.Chk_Fac_MOR.Size = New System.Drawing.Size(51, 17)
        Me.Chk_Fac_MOR.TabIndex = 77
        Me.Chk_Fac_MOR.Text = "MOR"
        Me.Chk_Fac_MOR.UseVisualStyleBackColor = True
        '
        'Chk_Fac_POC
        '
        Me.Chk_Fac_POC.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Chk_Fac_POC.AutoSize = True
        Me.Chk_Fac_POC.Location = New System.Drawing.Point(852, 373)
        Me.Chk_Fac_POC.Name = "Chk_Fac_POC"
        Me.Chk_Fac_POC.Size = New System.Drawing.Size(48, 17)
        Me.Chk_Fac_POC.TabIndex = 78
        Me.Chk_Fac_POC.Text = "POC"
        Me.Chk_Fac_POC.UseVisualStyleBackColor = True
        '
        'Video_Print_Selection
        '
        Me.Video_Print_Selection.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Video_Print_Selection.BackColor = System.Drawing.Color.LightYellow
        Me.Video_Print_Selection.BackgroundImage = CType(resources.GetObject("Video_Print_Selection.BackgroundImage"), System.Drawing.Image)
        Me.Video_Print_Selection.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Video_Print_Selection.ErrorImage = Nothing
        Me.Video_Print_Selection.InitialImage = Nothing
        Me.Video_Print_Selection.Location = New System.Drawing.Point(969, 8)
        Me.Video_Print_Selection.Name = "Video_Print_Selection"
        Me.Video_Print_Selection.Size = New System.Drawing.Size(30, 23)
        Me.Video_Print_Selection.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Video_Print_Selection.TabIndex = 82
        Me.Video_Print_Selection.TabStop = False
        '
        'Out_Of_Cycle
        '
        Me.Out_Of_Cycle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Out_Of_Cycle.AutoSize = True
        Me.Out_Of_Cycle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Out_Of_Cycle.Location = New System.Drawing.Point(795, 163)
        Me.Out_Of_Cycle.Name = "Out_Of_Cycle"
        Me.Out_Of_Cycle.Size = New System.Drawing.Size(99, 20)
        Me.Out_Of_Cycle.TabIndex = 87
        Me.Out_Of_Cycle.Text = "Out of Cycle"
        Me.Out_Of_Cycle.UseVisualStyleBackColor = True
        '
        'Out_of_Cycle_Vid
        '
        Me.Out_of_Cycle_Vid.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Out_of_Cycle_Vid.BackColor = System.Drawing.Color.LightYellow
        Me.Out_of_Cycle_Vid.BackgroundImage = CType(resources.GetObject("Out_of_Cycle_Vid.BackgroundImage"), System.Drawing.Image)
        Me.Out_of_Cycle_Vid.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Out_of_Cycle_Vid.ErrorImage = Nothing
        Me.Out_of_Cycle_Vid.InitialImage = Nothing
        Me.Out_of_Cycle_Vid.Location = New System.Drawing.Point(893, 162)
        Me.Out_of_Cycle_Vid.Name = "Out_of_Cycle_Vid"
        Me.Out_of_Cycle_Vid.Size = New System.Drawing.Size(25, 20)
        Me.Out_of_Cycle_Vid.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Out_of_Cycle_Vid.TabIndex = 88
        Me.Out_of_Cycle_Vid.TabStop = False
        '
        'PrintAll_Dialog
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(1007, 561)
        Me.Controls.Add(Me.Out_of_Cycle_Vid)
        Me.Controls.Add(Me.Out_Of_Cycle)
        Me.Controls.Add(Me.Video_Print_Selection)
        Me.Controls.Add(Me.Chk_Fac_POC)
        Me.Controls.Add(Me.Chk_Fac_MOR)
        Me.Controls.Add(Me.Chk_Fac_Ctrl_Drug)
        Me.Controls.Add(Me.Chk_Fac_Med_ForeCast)
        Me.Controls.Add(Me.Chk_Fac_PRN_Sheet)
        Me.Controls.Add(Me.Fill_Date)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Chk_Fac_Profile)
        Me.Controls.Add(Me.Chk_Fac_RxList)
        Me.Controls.Add(Me.Prt_Sel_Menu)
        Me.Controls.Add(Me.Chk_Fac_MVR)
        Me.Controls.Add(Me.Chk_Fac_MDC)
        Me.Controls.Add(Me.FacilityCListBox)
        Me.Controls.Add(Me.Chk_Fac_Label)
        Me.Controls.Add(Me.Chk_Fac_POS)
        Me.Controls.Add(Me.Chk_Fac_MAR)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Gen_Empty_MAR)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Print_SElect_Btn)
        Me.Controls.Add(Me.Clear_Btn)
        Me.Controls.Add(Me.SelectAll_Btn)
        Me.Controls.Add(Me.Start_Date)
        Me.Controls.Add(Me.Num_Days)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PrintAll_DGV)
        Me.MainMenuStrip = Me.Prt_Sel_Menu
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "PrintAll_Dialog"
        Me.ShowIcon = True
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Print Selection"
        CType(Me.PrintAll_DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Label_MenuStrip1.ResumeLayout(False)
        CType(Me.Num_Days, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Prt_Sel_Menu.ResumeLayout(False)
        Me.Prt_Sel_Menu.PerformLayout()
        CType(Me.Video_Print_Selection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Out_of_Cycle_Vid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
