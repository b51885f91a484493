<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Reprint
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Reprint))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RemoveEntryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Showall_button = New System.Windows.Forms.Button()
        Me.Exit_Button = New System.Windows.Forms.Button()
        Me.Printall_Btn = New System.Windows.Forms.Button()
        Me.Search_Button = New System.Windows.Forms.Button()
        Me.MAR_Button = New System.Windows.Forms.Button()
        Me.POS_Button = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GenerateEMPTYMARToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConsultArchiveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReprintListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowMyDataOnlyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Serial_Srch = New System.Windows.Forms.Button()
        Me.MDC_Button = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Clr_Btn = New System.Windows.Forms.Button()
        Me.Select_Btn = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Facility = New System.Windows.Forms.ComboBox()
        Me.End_Date = New System.Windows.Forms.DateTimePicker()
        Me.St_Date = New System.Windows.Forms.DateTimePicker()
        Me.Stop_Btn = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Refresh_Button = New System.Windows.Forms.Button()
        Me.MVR_Button = New System.Windows.Forms.Button()
        Me.P_Profile_Btn = New System.Windows.Forms.Button()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Activity_Rpt_Btn = New System.Windows.Forms.Button()
        Me.QOH_Select = New System.Windows.Forms.CheckBox()
        Me.QOH = New System.Windows.Forms.Button()
        Me.MOR_Select = New System.Windows.Forms.CheckBox()
        Me.MOR_Button = New System.Windows.Forms.Button()
        Me.CSMDR_Select = New System.Windows.Forms.CheckBox()
        Me.CSMDR_Button = New System.Windows.Forms.Button()
        Me.CtrlDrug_Select = New System.Windows.Forms.CheckBox()
        Me.Ctrl_Drug_Button = New System.Windows.Forms.Button()
        Me.SN_List_Btn = New System.Windows.Forms.Button()
        Me.MDC_Select = New System.Windows.Forms.Button()
        Me.MVR_Select = New System.Windows.Forms.Button()
        Me.Hdr_Button = New System.Windows.Forms.Button()
        Me.RxList_Select = New System.Windows.Forms.CheckBox()
        Me.P_Profile_Select = New System.Windows.Forms.CheckBox()
        Me.Pos_Select = New System.Windows.Forms.CheckBox()
        Me.MAR_Select = New System.Windows.Forms.CheckBox()
        Me.STD_Select = New System.Windows.Forms.CheckBox()
        Me.RXList_Button = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Auto_Logoff_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Progress_Date = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Video_Reprint = New System.Windows.Forms.PictureBox()
        Me.LastName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BirthDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Facility_Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DateRang = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Lbl_Type = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prt_Date = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FileName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.F_LINE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Version = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Video_Reprint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToResizeRows = False
        Me.DataGridView2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataGridView2.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView2.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridView2.CausesValidation = False
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.LastName, Me.BirthDate, Me.Facility_Name, Me.DateRang, Me.Lbl_Type, Me.Prt_Date, Me.FileName, Me.F_LINE, Me.Version})
        Me.DataGridView2.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DataGridView2.Cursor = System.Windows.Forms.Cursors.Default
        Me.DataGridView2.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DataGridView2.Location = New System.Drawing.Point(6, 28)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.RowTemplate.ReadOnly = True
        Me.DataGridView2.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView2.ShowCellErrors = False
        Me.DataGridView2.ShowEditingIcon = False
        Me.DataGridView2.ShowRowErrors = False
        Me.DataGridView2.Size = New System.Drawing.Size(881, 657)
        Me.DataGridView2.TabIndex = 44
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RemoveEntryToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(148, 26)
        '
        'RemoveEntryToolStripMenuItem
        '
        Me.RemoveEntryToolStripMenuItem.Name = "RemoveEntryToolStripMenuItem"
        Me.RemoveEntryToolStripMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.RemoveEntryToolStripMenuItem.Text = "Remove Entry"
        '
        'Showall_button
        '
        Me.Showall_button.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Showall_button.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Showall_button.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Showall_button.Location = New System.Drawing.Point(905, 93)
        Me.Showall_button.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Showall_button.Name = "Showall_button"
        Me.Showall_button.Size = New System.Drawing.Size(87, 28)
        Me.Showall_button.TabIndex = 45
        Me.Showall_button.Text = "Show all"
        Me.Showall_button.UseVisualStyleBackColor = False
        '
        'Exit_Button
        '
        Me.Exit_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Exit_Button.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Exit_Button.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Exit_Button.Location = New System.Drawing.Point(1032, 756)
        Me.Exit_Button.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Exit_Button.Name = "Exit_Button"
        Me.Exit_Button.Size = New System.Drawing.Size(87, 28)
        Me.Exit_Button.TabIndex = 47
        Me.Exit_Button.Text = "Cancel"
        Me.Exit_Button.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Exit_Button.UseVisualStyleBackColor = False
        '
        'Printall_Btn
        '
        Me.Printall_Btn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Printall_Btn.BackgroundImage = CType(resources.GetObject("Printall_Btn.BackgroundImage"), System.Drawing.Image)
        Me.Printall_Btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Printall_Btn.Location = New System.Drawing.Point(5, 4)
        Me.Printall_Btn.Name = "Printall_Btn"
        Me.Printall_Btn.Size = New System.Drawing.Size(95, 75)
        Me.Printall_Btn.TabIndex = 48
        Me.Printall_Btn.UseVisualStyleBackColor = True
        '
        'Search_Button
        '
        Me.Search_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Search_Button.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Search_Button.BackgroundImage = CType(resources.GetObject("Search_Button.BackgroundImage"), System.Drawing.Image)
        Me.Search_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Search_Button.Location = New System.Drawing.Point(905, 27)
        Me.Search_Button.Name = "Search_Button"
        Me.Search_Button.Size = New System.Drawing.Size(68, 61)
        Me.Search_Button.TabIndex = 46
        Me.Search_Button.UseVisualStyleBackColor = True
        '
        'MAR_Button
        '
        Me.MAR_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MAR_Button.BackgroundImage = CType(resources.GetObject("MAR_Button.BackgroundImage"), System.Drawing.Image)
        Me.MAR_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.MAR_Button.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MAR_Button.ForeColor = System.Drawing.Color.GreenYellow
        Me.MAR_Button.Location = New System.Drawing.Point(102, 4)
        Me.MAR_Button.Name = "MAR_Button"
        Me.MAR_Button.Size = New System.Drawing.Size(95, 75)
        Me.MAR_Button.TabIndex = 51
        Me.MAR_Button.Text = "MAR"
        Me.MAR_Button.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.MAR_Button.UseVisualStyleBackColor = True
        '
        'POS_Button
        '
        Me.POS_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.POS_Button.BackgroundImage = CType(resources.GetObject("POS_Button.BackgroundImage"), System.Drawing.Image)
        Me.POS_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.POS_Button.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.POS_Button.Location = New System.Drawing.Point(102, 158)
        Me.POS_Button.Name = "POS_Button"
        Me.POS_Button.Size = New System.Drawing.Size(95, 75)
        Me.POS_Button.TabIndex = 53
        Me.POS_Button.Text = "Physicans Order Sheet"
        Me.POS_Button.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.POS_Button.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OptionsToolStripMenuItem, Me.ReportsToolStripMenuItem, Me.ShowMyDataOnlyToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MenuStrip1.Size = New System.Drawing.Size(266, 24)
        Me.MenuStrip1.Stretch = False
        Me.MenuStrip1.TabIndex = 54
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GenerateEMPTYMARToolStripMenuItem, Me.ConsultArchiveToolStripMenuItem})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(76, 20)
        Me.OptionsToolStripMenuItem.Text = "Options ...."
        Me.OptionsToolStripMenuItem.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'GenerateEMPTYMARToolStripMenuItem
        '
        Me.GenerateEMPTYMARToolStripMenuItem.Name = "GenerateEMPTYMARToolStripMenuItem"
        Me.GenerateEMPTYMARToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.GenerateEMPTYMARToolStripMenuItem.Text = "Generate EMPTY MAR"
        '
        'ConsultArchiveToolStripMenuItem
        '
        Me.ConsultArchiveToolStripMenuItem.Name = "ConsultArchiveToolStripMenuItem"
        Me.ConsultArchiveToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.ConsultArchiveToolStripMenuItem.Text = "Consult Archive"
        '
        'ReportsToolStripMenuItem
        '
        Me.ReportsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReprintListToolStripMenuItem})
        Me.ReportsToolStripMenuItem.Name = "ReportsToolStripMenuItem"
        Me.ReportsToolStripMenuItem.Size = New System.Drawing.Size(59, 20)
        Me.ReportsToolStripMenuItem.Text = "Reports"
        '
        'ReprintListToolStripMenuItem
        '
        Me.ReprintListToolStripMenuItem.Name = "ReprintListToolStripMenuItem"
        Me.ReprintListToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.ReprintListToolStripMenuItem.Text = "Reprint List"
        '
        'ShowMyDataOnlyToolStripMenuItem
        '
        Me.ShowMyDataOnlyToolStripMenuItem.Name = "ShowMyDataOnlyToolStripMenuItem"
        Me.ShowMyDataOnlyToolStripMenuItem.Size = New System.Drawing.Size(123, 20)
        Me.ShowMyDataOnlyToolStripMenuItem.Text = "Show My Data Only"
        '
        'Serial_Srch
        '
        Me.Serial_Srch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Serial_Srch.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Serial_Srch.BackgroundImage = CType(resources.GetObject("Serial_Srch.BackgroundImage"), System.Drawing.Image)
        Me.Serial_Srch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Serial_Srch.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Serial_Srch.Location = New System.Drawing.Point(977, 28)
        Me.Serial_Srch.Name = "Serial_Srch"
        Me.Serial_Srch.Size = New System.Drawing.Size(58, 58)
        Me.Serial_Srch.TabIndex = 56
        Me.Serial_Srch.Text = "Serial No's"
        Me.Serial_Srch.UseVisualStyleBackColor = True
        '
        'MDC_Button
        '
        Me.MDC_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MDC_Button.BackgroundImage = CType(resources.GetObject("MDC_Button.BackgroundImage"), System.Drawing.Image)
        Me.MDC_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MDC_Button.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MDC_Button.Location = New System.Drawing.Point(4, 80)
        Me.MDC_Button.Name = "MDC_Button"
        Me.MDC_Button.Size = New System.Drawing.Size(95, 75)
        Me.MDC_Button.TabIndex = 57
        Me.MDC_Button.Text = "Delivery Checklist"
        Me.MDC_Button.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.MDC_Button.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.Color.FloralWhite
        Me.GroupBox1.Controls.Add(Me.Clr_Btn)
        Me.GroupBox1.Controls.Add(Me.Select_Btn)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Facility)
        Me.GroupBox1.Controls.Add(Me.End_Date)
        Me.GroupBox1.Controls.Add(Me.St_Date)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 692)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(881, 93)
        Me.GroupBox1.TabIndex = 58
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Multiple Selection"
        '
        'Clr_Btn
        '
        Me.Clr_Btn.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Clr_Btn.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Clr_Btn.Location = New System.Drawing.Point(788, 58)
        Me.Clr_Btn.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Clr_Btn.Name = "Clr_Btn"
        Me.Clr_Btn.Size = New System.Drawing.Size(87, 28)
        Me.Clr_Btn.TabIndex = 60
        Me.Clr_Btn.Text = "Clear"
        Me.Clr_Btn.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Clr_Btn.UseVisualStyleBackColor = False
        '
        'Select_Btn
        '
        Me.Select_Btn.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Select_Btn.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Select_Btn.Location = New System.Drawing.Point(690, 58)
        Me.Select_Btn.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Select_Btn.Name = "Select_Btn"
        Me.Select_Btn.Size = New System.Drawing.Size(87, 28)
        Me.Select_Btn.TabIndex = 59
        Me.Select_Btn.Text = "Select"
        Me.Select_Btn.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Select_Btn.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 63)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 16)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Facility :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(236, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(19, 16)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "to"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 16)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Date Range :"
        '
        'Facility
        '
        Me.Facility.FormattingEnabled = True
        Me.Facility.Location = New System.Drawing.Point(101, 60)
        Me.Facility.Name = "Facility"
        Me.Facility.Size = New System.Drawing.Size(161, 24)
        Me.Facility.TabIndex = 2
        '
        'End_Date
        '
        Me.End_Date.CustomFormat = "dd MMM yyyy"
        Me.End_Date.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.End_Date.Location = New System.Drawing.Point(262, 20)
        Me.End_Date.MaxDate = New Date(2100, 12, 31, 0, 0, 0, 0)
        Me.End_Date.MinDate = New Date(2010, 1, 1, 0, 0, 0, 0)
        Me.End_Date.Name = "End_Date"
        Me.End_Date.Size = New System.Drawing.Size(127, 22)
        Me.End_Date.TabIndex = 1
        '
        'St_Date
        '
        Me.St_Date.CustomFormat = "dd MMM yyyy"
        Me.St_Date.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.St_Date.Location = New System.Drawing.Point(101, 21)
        Me.St_Date.MaxDate = New Date(2100, 12, 31, 0, 0, 0, 0)
        Me.St_Date.MinDate = New Date(2010, 1, 1, 0, 0, 0, 0)
        Me.St_Date.Name = "St_Date"
        Me.St_Date.Size = New System.Drawing.Size(127, 22)
        Me.St_Date.TabIndex = 0
        '
        'Stop_Btn
        '
        Me.Stop_Btn.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Stop_Btn.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Stop_Btn.Location = New System.Drawing.Point(345, 750)
        Me.Stop_Btn.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Stop_Btn.Name = "Stop_Btn"
        Me.Stop_Btn.Size = New System.Drawing.Size(87, 28)
        Me.Stop_Btn.TabIndex = 61
        Me.Stop_Btn.Text = "Stop !"
        Me.Stop_Btn.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Stop_Btn.UseVisualStyleBackColor = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.BackColor = System.Drawing.Color.White
        Me.ProgressBar1.ForeColor = System.Drawing.Color.DarkOrange
        Me.ProgressBar1.Location = New System.Drawing.Point(4, 722)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(755, 23)
        Me.ProgressBar1.TabIndex = 60
        Me.ProgressBar1.Visible = False
        '
        'Refresh_Button
        '
        Me.Refresh_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Refresh_Button.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Refresh_Button.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Refresh_Button.Location = New System.Drawing.Point(897, 756)
        Me.Refresh_Button.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Refresh_Button.Name = "Refresh_Button"
        Me.Refresh_Button.Size = New System.Drawing.Size(87, 28)
        Me.Refresh_Button.TabIndex = 61
        Me.Refresh_Button.Text = "Refresh"
        Me.Refresh_Button.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Refresh_Button.UseVisualStyleBackColor = False
        '
        'MVR_Button
        '
        Me.MVR_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MVR_Button.BackgroundImage = CType(resources.GetObject("MVR_Button.BackgroundImage"), System.Drawing.Image)
        Me.MVR_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MVR_Button.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MVR_Button.Location = New System.Drawing.Point(4, 156)
        Me.MVR_Button.Name = "MVR_Button"
        Me.MVR_Button.Size = New System.Drawing.Size(95, 75)
        Me.MVR_Button.TabIndex = 62
        Me.MVR_Button.Text = "Verification Report"
        Me.MVR_Button.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.MVR_Button.UseVisualStyleBackColor = True
        '
        'P_Profile_Btn
        '
        Me.P_Profile_Btn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.P_Profile_Btn.BackgroundImage = CType(resources.GetObject("P_Profile_Btn.BackgroundImage"), System.Drawing.Image)
        Me.P_Profile_Btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.P_Profile_Btn.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P_Profile_Btn.ForeColor = System.Drawing.Color.Orange
        Me.P_Profile_Btn.Location = New System.Drawing.Point(102, 234)
        Me.P_Profile_Btn.Name = "P_Profile_Btn"
        Me.P_Profile_Btn.Size = New System.Drawing.Size(95, 75)
        Me.P_Profile_Btn.TabIndex = 63
        Me.P_Profile_Btn.Text = "Profile"
        Me.P_Profile_Btn.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.P_Profile_Btn.UseVisualStyleBackColor = True
        '
        'TabPage1
        '
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.BackColor = System.Drawing.Color.Thistle
        Me.TabPage1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage1.Controls.Add(Me.Activity_Rpt_Btn)
        Me.TabPage1.Controls.Add(Me.QOH_Select)
        Me.TabPage1.Controls.Add(Me.QOH)
        Me.TabPage1.Controls.Add(Me.MOR_Select)
        Me.TabPage1.Controls.Add(Me.MOR_Button)
        Me.TabPage1.Controls.Add(Me.CSMDR_Select)
        Me.TabPage1.Controls.Add(Me.CSMDR_Button)
        Me.TabPage1.Controls.Add(Me.CtrlDrug_Select)
        Me.TabPage1.Controls.Add(Me.Ctrl_Drug_Button)
        Me.TabPage1.Controls.Add(Me.SN_List_Btn)
        Me.TabPage1.Controls.Add(Me.MDC_Select)
        Me.TabPage1.Controls.Add(Me.MVR_Select)
        Me.TabPage1.Controls.Add(Me.Hdr_Button)
        Me.TabPage1.Controls.Add(Me.RxList_Select)
        Me.TabPage1.Controls.Add(Me.P_Profile_Select)
        Me.TabPage1.Controls.Add(Me.Pos_Select)
        Me.TabPage1.Controls.Add(Me.MAR_Select)
        Me.TabPage1.Controls.Add(Me.STD_Select)
        Me.TabPage1.Controls.Add(Me.RXList_Button)
        Me.TabPage1.Controls.Add(Me.MAR_Button)
        Me.TabPage1.Controls.Add(Me.P_Profile_Btn)
        Me.TabPage1.Controls.Add(Me.MVR_Button)
        Me.TabPage1.Controls.Add(Me.POS_Button)
        Me.TabPage1.Controls.Add(Me.MDC_Button)
        Me.TabPage1.Controls.Add(Me.Printall_Btn)
        Me.TabPage1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage1.Location = New System.Drawing.Point(4, 4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(205, 550)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Print Panel"
        '
        'Activity_Rpt_Btn
        '
        Me.Activity_Rpt_Btn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Activity_Rpt_Btn.BackColor = System.Drawing.Color.White
        Me.Activity_Rpt_Btn.BackgroundImage = CType(resources.GetObject("Activity_Rpt_Btn.BackgroundImage"), System.Drawing.Image)
        Me.Activity_Rpt_Btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Activity_Rpt_Btn.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Activity_Rpt_Btn.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Activity_Rpt_Btn.Location = New System.Drawing.Point(103, 468)
        Me.Activity_Rpt_Btn.Name = "Activity_Rpt_Btn"
        Me.Activity_Rpt_Btn.Size = New System.Drawing.Size(95, 75)
        Me.Activity_Rpt_Btn.TabIndex = 87
        Me.Activity_Rpt_Btn.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Activity_Rpt_Btn.UseVisualStyleBackColor = False
        '
        'QOH_Select
        '
        Me.QOH_Select.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.QOH_Select.Appearance = System.Windows.Forms.Appearance.Button
        Me.QOH_Select.AutoEllipsis = True
        Me.QOH_Select.BackColor = System.Drawing.Color.White
        Me.QOH_Select.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.QOH_Select.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.QOH_Select.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.QOH_Select.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QOH_Select.Location = New System.Drawing.Point(60, 518)
        Me.QOH_Select.Margin = New System.Windows.Forms.Padding(1)
        Me.QOH_Select.Name = "QOH_Select"
        Me.QOH_Select.Size = New System.Drawing.Size(38, 24)
        Me.QOH_Select.TabIndex = 86
        Me.QOH_Select.Text = "ALL"
        Me.QOH_Select.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.QOH_Select.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.QOH_Select.UseVisualStyleBackColor = False
        '
        'QOH
        '
        Me.QOH.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.QOH.BackColor = System.Drawing.Color.White
        Me.QOH.BackgroundImage = CType(resources.GetObject("QOH.BackgroundImage"), System.Drawing.Image)
        Me.QOH.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.QOH.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QOH.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.QOH.Location = New System.Drawing.Point(5, 469)
        Me.QOH.Name = "QOH"
        Me.QOH.Size = New System.Drawing.Size(95, 75)
        Me.QOH.TabIndex = 85
        Me.QOH.Text = "Qty On-Hand"
        Me.QOH.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.QOH.UseVisualStyleBackColor = False
        '
        'MOR_Select
        '
        Me.MOR_Select.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MOR_Select.Appearance = System.Windows.Forms.Appearance.Button
        Me.MOR_Select.AutoEllipsis = True
        Me.MOR_Select.BackColor = System.Drawing.Color.White
        Me.MOR_Select.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.MOR_Select.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.MOR_Select.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.MOR_Select.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MOR_Select.Location = New System.Drawing.Point(157, 128)
        Me.MOR_Select.Margin = New System.Windows.Forms.Padding(1)
        Me.MOR_Select.Name = "MOR_Select"
        Me.MOR_Select.Size = New System.Drawing.Size(38, 24)
        Me.MOR_Select.TabIndex = 84
        Me.MOR_Select.Text = "ALL"
        Me.MOR_Select.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.MOR_Select.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MOR_Select.UseVisualStyleBackColor = False
        '
        'MOR_Button
        '
        Me.MOR_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MOR_Button.BackgroundImage = CType(resources.GetObject("MOR_Button.BackgroundImage"), System.Drawing.Image)
        Me.MOR_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.MOR_Button.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MOR_Button.ForeColor = System.Drawing.Color.Crimson
        Me.MOR_Button.Location = New System.Drawing.Point(102, 80)
        Me.MOR_Button.Name = "MOR_Button"
        Me.MOR_Button.Size = New System.Drawing.Size(95, 75)
        Me.MOR_Button.TabIndex = 83
        Me.MOR_Button.Text = "MOR"
        Me.MOR_Button.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.MOR_Button.UseVisualStyleBackColor = True
        '
        'CSMDR_Select
        '
        Me.CSMDR_Select.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CSMDR_Select.Appearance = System.Windows.Forms.Appearance.Button
        Me.CSMDR_Select.AutoEllipsis = True
        Me.CSMDR_Select.BackColor = System.Drawing.Color.White
        Me.CSMDR_Select.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CSMDR_Select.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CSMDR_Select.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CSMDR_Select.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CSMDR_Select.Location = New System.Drawing.Point(59, 437)
        Me.CSMDR_Select.Margin = New System.Windows.Forms.Padding(1)
        Me.CSMDR_Select.Name = "CSMDR_Select"
        Me.CSMDR_Select.Size = New System.Drawing.Size(38, 24)
        Me.CSMDR_Select.TabIndex = 82
        Me.CSMDR_Select.Text = "ALL"
        Me.CSMDR_Select.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CSMDR_Select.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.CSMDR_Select.UseVisualStyleBackColor = False
        '
        'CSMDR_Button
        '
        Me.CSMDR_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CSMDR_Button.BackColor = System.Drawing.Color.White
        Me.CSMDR_Button.BackgroundImage = CType(resources.GetObject("CSMDR_Button.BackgroundImage"), System.Drawing.Image)
        Me.CSMDR_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CSMDR_Button.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CSMDR_Button.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CSMDR_Button.Location = New System.Drawing.Point(4, 388)
        Me.CSMDR_Button.Name = "CSMDR_Button"
        Me.CSMDR_Button.Size = New System.Drawing.Size(95, 75)
        Me.CSMDR_Button.TabIndex = 81
        Me.CSMDR_Button.Text = "Storage and Destruction Records"
        Me.CSMDR_Button.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CSMDR_Button.UseVisualStyleBackColor = False
        '
        'CtrlDrug_Select
        '
        Me.CtrlDrug_Select.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CtrlDrug_Select.Appearance = System.Windows.Forms.Appearance.Button
        Me.CtrlDrug_Select.AutoEllipsis = True
        Me.CtrlDrug_Select.BackColor = System.Drawing.Color.White
        Me.CtrlDrug_Select.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CtrlDrug_Select.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CtrlDrug_Select.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CtrlDrug_Select.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrlDrug_Select.Location = New System.Drawing.Point(158, 437)
        Me.CtrlDrug_Select.Margin = New System.Windows.Forms.Padding(1)
        Me.CtrlDrug_Select.Name = "CtrlDrug_Select"
        Me.CtrlDrug_Select.Size = New System.Drawing.Size(38, 24)
        Me.CtrlDrug_Select.TabIndex = 80
        Me.CtrlDrug_Select.Text = "ALL"
        Me.CtrlDrug_Select.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CtrlDrug_Select.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.CtrlDrug_Select.UseVisualStyleBackColor = False
        '
        'Ctrl_Drug_Button
        '
        Me.Ctrl_Drug_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Ctrl_Drug_Button.BackColor = System.Drawing.Color.White
        Me.Ctrl_Drug_Button.BackgroundImage = CType(resources.GetObject("Ctrl_Drug_Button.BackgroundImage"), System.Drawing.Image)
        Me.Ctrl_Drug_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Ctrl_Drug_Button.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ctrl_Drug_Button.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Ctrl_Drug_Button.Location = New System.Drawing.Point(103, 388)
        Me.Ctrl_Drug_Button.Name = "Ctrl_Drug_Button"
        Me.Ctrl_Drug_Button.Size = New System.Drawing.Size(95, 75)
        Me.Ctrl_Drug_Button.TabIndex = 79
        Me.Ctrl_Drug_Button.Text = "Controlled Drug Report"
        Me.Ctrl_Drug_Button.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Ctrl_Drug_Button.UseVisualStyleBackColor = False
        '
        'SN_List_Btn
        '
        Me.SN_List_Btn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SN_List_Btn.BackColor = System.Drawing.Color.White
        Me.SN_List_Btn.BackgroundImage = CType(resources.GetObject("SN_List_Btn.BackgroundImage"), System.Drawing.Image)
        Me.SN_List_Btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.SN_List_Btn.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.SN_List_Btn.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.SN_List_Btn.Location = New System.Drawing.Point(103, 311)
        Me.SN_List_Btn.Name = "SN_List_Btn"
        Me.SN_List_Btn.Size = New System.Drawing.Size(95, 75)
        Me.SN_List_Btn.TabIndex = 78
        Me.SN_List_Btn.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.SN_List_Btn.UseVisualStyleBackColor = False
        '
        'MDC_Select
        '
        Me.MDC_Select.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MDC_Select.BackColor = System.Drawing.Color.White
        Me.MDC_Select.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.MDC_Select.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MDC_Select.Location = New System.Drawing.Point(56, 128)
        Me.MDC_Select.Margin = New System.Windows.Forms.Padding(0)
        Me.MDC_Select.Name = "MDC_Select"
        Me.MDC_Select.Size = New System.Drawing.Size(41, 24)
        Me.MDC_Select.TabIndex = 77
        Me.MDC_Select.Text = "ALL"
        Me.MDC_Select.UseVisualStyleBackColor = False
        '
        'MVR_Select
        '
        Me.MVR_Select.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MVR_Select.BackColor = System.Drawing.Color.White
        Me.MVR_Select.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.MVR_Select.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MVR_Select.Location = New System.Drawing.Point(56, 205)
        Me.MVR_Select.Margin = New System.Windows.Forms.Padding(0)
        Me.MVR_Select.Name = "MVR_Select"
        Me.MVR_Select.Size = New System.Drawing.Size(41, 24)
        Me.MVR_Select.TabIndex = 76
        Me.MVR_Select.Text = "ALL"
        Me.MVR_Select.UseVisualStyleBackColor = False
        '
        'Hdr_Button
        '
        Me.Hdr_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Hdr_Button.BackColor = System.Drawing.Color.White
        Me.Hdr_Button.BackgroundImage = CType(resources.GetObject("Hdr_Button.BackgroundImage"), System.Drawing.Image)
        Me.Hdr_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Hdr_Button.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Hdr_Button.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Hdr_Button.Location = New System.Drawing.Point(4, 310)
        Me.Hdr_Button.Name = "Hdr_Button"
        Me.Hdr_Button.Size = New System.Drawing.Size(95, 75)
        Me.Hdr_Button.TabIndex = 74
        Me.Hdr_Button.Text = "Header"
        Me.Hdr_Button.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Hdr_Button.UseVisualStyleBackColor = False
        '
        'RxList_Select
        '
        Me.RxList_Select.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RxList_Select.Appearance = System.Windows.Forms.Appearance.Button
        Me.RxList_Select.AutoEllipsis = True
        Me.RxList_Select.BackColor = System.Drawing.Color.White
        Me.RxList_Select.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.RxList_Select.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RxList_Select.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RxList_Select.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RxList_Select.Location = New System.Drawing.Point(59, 282)
        Me.RxList_Select.Margin = New System.Windows.Forms.Padding(1)
        Me.RxList_Select.Name = "RxList_Select"
        Me.RxList_Select.Size = New System.Drawing.Size(38, 24)
        Me.RxList_Select.TabIndex = 73
        Me.RxList_Select.Text = "ALL"
        Me.RxList_Select.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RxList_Select.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.RxList_Select.UseVisualStyleBackColor = False
        '
        'P_Profile_Select
        '
        Me.P_Profile_Select.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.P_Profile_Select.Appearance = System.Windows.Forms.Appearance.Button
        Me.P_Profile_Select.AutoEllipsis = True
        Me.P_Profile_Select.BackColor = System.Drawing.Color.White
        Me.P_Profile_Select.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.P_Profile_Select.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.P_Profile_Select.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.P_Profile_Select.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P_Profile_Select.Location = New System.Drawing.Point(157, 283)
        Me.P_Profile_Select.Margin = New System.Windows.Forms.Padding(1)
        Me.P_Profile_Select.Name = "P_Profile_Select"
        Me.P_Profile_Select.Size = New System.Drawing.Size(38, 24)
        Me.P_Profile_Select.TabIndex = 72
        Me.P_Profile_Select.Text = "ALL"
        Me.P_Profile_Select.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.P_Profile_Select.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.P_Profile_Select.UseVisualStyleBackColor = False
        '
        'Pos_Select
        '
        Me.Pos_Select.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pos_Select.Appearance = System.Windows.Forms.Appearance.Button
        Me.Pos_Select.AutoEllipsis = True
        Me.Pos_Select.BackColor = System.Drawing.Color.White
        Me.Pos_Select.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Pos_Select.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Pos_Select.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Pos_Select.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pos_Select.Location = New System.Drawing.Point(157, 206)
        Me.Pos_Select.Margin = New System.Windows.Forms.Padding(1)
        Me.Pos_Select.Name = "Pos_Select"
        Me.Pos_Select.Size = New System.Drawing.Size(38, 24)
        Me.Pos_Select.TabIndex = 69
        Me.Pos_Select.Text = "ALL"
        Me.Pos_Select.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Pos_Select.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Pos_Select.UseVisualStyleBackColor = False
        '
        'MAR_Select
        '
        Me.MAR_Select.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MAR_Select.Appearance = System.Windows.Forms.Appearance.Button
        Me.MAR_Select.AutoEllipsis = True
        Me.MAR_Select.BackColor = System.Drawing.Color.White
        Me.MAR_Select.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.MAR_Select.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.MAR_Select.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.MAR_Select.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MAR_Select.Location = New System.Drawing.Point(157, 52)
        Me.MAR_Select.Margin = New System.Windows.Forms.Padding(1)
        Me.MAR_Select.Name = "MAR_Select"
        Me.MAR_Select.Size = New System.Drawing.Size(38, 24)
        Me.MAR_Select.TabIndex = 68
        Me.MAR_Select.Text = "ALL"
        Me.MAR_Select.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.MAR_Select.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MAR_Select.UseVisualStyleBackColor = False
        '
        'STD_Select
        '
        Me.STD_Select.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.STD_Select.Appearance = System.Windows.Forms.Appearance.Button
        Me.STD_Select.AutoEllipsis = True
        Me.STD_Select.BackColor = System.Drawing.Color.White
        Me.STD_Select.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.STD_Select.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.STD_Select.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.STD_Select.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.STD_Select.Location = New System.Drawing.Point(60, 53)
        Me.STD_Select.Margin = New System.Windows.Forms.Padding(1)
        Me.STD_Select.Name = "STD_Select"
        Me.STD_Select.Size = New System.Drawing.Size(38, 24)
        Me.STD_Select.TabIndex = 67
        Me.STD_Select.Text = "ALL"
        Me.STD_Select.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.STD_Select.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.STD_Select.UseVisualStyleBackColor = False
        '
        'RXList_Button
        '
        Me.RXList_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RXList_Button.BackColor = System.Drawing.Color.White
        Me.RXList_Button.BackgroundImage = CType(resources.GetObject("RXList_Button.BackgroundImage"), System.Drawing.Image)
        Me.RXList_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.RXList_Button.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.RXList_Button.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.RXList_Button.Location = New System.Drawing.Point(4, 233)
        Me.RXList_Button.Name = "RXList_Button"
        Me.RXList_Button.Size = New System.Drawing.Size(95, 75)
        Me.RXList_Button.TabIndex = 65
        Me.RXList_Button.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.RXList_Button.UseVisualStyleBackColor = False
        '
        'TabControl1
        '
        Me.TabControl1.Alignment = System.Windows.Forms.TabAlignment.Right
        Me.TabControl1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(893, 127)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(233, 558)
        Me.TabControl1.TabIndex = 66
        '
        'Auto_Logoff_Timer
        '
        Me.Auto_Logoff_Timer.Interval = 1000
        '
        'Progress_Date
        '
        Me.Progress_Date.AutoSize = True
        Me.Progress_Date.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Progress_Date.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.Progress_Date.Location = New System.Drawing.Point(4, 762)
        Me.Progress_Date.Name = "Progress_Date"
        Me.Progress_Date.Size = New System.Drawing.Size(50, 20)
        Me.Progress_Date.TabIndex = 68
        Me.Progress_Date.Text = "Label4"
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button2.BackgroundImage = CType(resources.GetObject("Button2.BackgroundImage"), System.Drawing.Image)
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.Location = New System.Drawing.Point(1047, 28)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(81, 83)
        Me.Button2.TabIndex = 71
        Me.Button2.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(886, 95)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(23, 26)
        Me.PictureBox1.TabIndex = 67
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'Video_Reprint
        '
        Me.Video_Reprint.BackColor = System.Drawing.Color.LightYellow
        Me.Video_Reprint.BackgroundImage = CType(resources.GetObject("Video_Reprint.BackgroundImage"), System.Drawing.Image)
        Me.Video_Reprint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Video_Reprint.ErrorImage = Nothing
        Me.Video_Reprint.InitialImage = Nothing
        Me.Video_Reprint.Location = New System.Drawing.Point(289, 0)
        Me.Video_Reprint.Name = "Video_Reprint"
        Me.Video_Reprint.Size = New System.Drawing.Size(27, 25)
        Me.Video_Reprint.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Video_Reprint.TabIndex = 132
        Me.Video_Reprint.TabStop = False
        '
        'LastName
        '
        Me.LastName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LastName.DefaultCellStyle = DataGridViewCellStyle1
        Me.LastName.Frozen = True
        Me.LastName.HeaderText = "Name"
        Me.LastName.Name = "LastName"
        Me.LastName.ReadOnly = True
        Me.LastName.Width = 67
        '
        'BirthDate
        '
        Me.BirthDate.HeaderText = "BirthDate"
        Me.BirthDate.Name = "BirthDate"
        Me.BirthDate.ReadOnly = True
        Me.BirthDate.Width = 87
        '
        'Facility_Name
        '
        Me.Facility_Name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Facility_Name.HeaderText = "Facility"
        Me.Facility_Name.Name = "Facility_Name"
        Me.Facility_Name.ReadOnly = True
        '
        'DateRang
        '
        Me.DateRang.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateRang.DefaultCellStyle = DataGridViewCellStyle2
        Me.DateRang.HeaderText = "Date Range"
        Me.DateRang.Name = "DateRang"
        Me.DateRang.ReadOnly = True
        Me.DateRang.Width = 101
        '
        'Lbl_Type
        '
        Me.Lbl_Type.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Type.DefaultCellStyle = DataGridViewCellStyle3
        Me.Lbl_Type.HeaderText = "Type"
        Me.Lbl_Type.Name = "Lbl_Type"
        Me.Lbl_Type.ReadOnly = True
        Me.Lbl_Type.Width = 60
        '
        'Prt_Date
        '
        Me.Prt_Date.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Prt_Date.DefaultCellStyle = DataGridViewCellStyle4
        Me.Prt_Date.HeaderText = "Print Date"
        Me.Prt_Date.Name = "Prt_Date"
        Me.Prt_Date.ReadOnly = True
        Me.Prt_Date.Width = 91
        '
        'FileName
        '
        Me.FileName.HeaderText = "FileName"
        Me.FileName.Name = "FileName"
        Me.FileName.ReadOnly = True
        Me.FileName.Visible = False
        Me.FileName.Width = 88
        '
        'F_LINE
        '
        Me.F_LINE.HeaderText = "F_LINE"
        Me.F_LINE.Name = "F_LINE"
        Me.F_LINE.ReadOnly = True
        Me.F_LINE.Visible = False
        Me.F_LINE.Width = 76
        '
        'Version
        '
        Me.Version.HeaderText = "Version"
        Me.Version.Name = "Version"
        Me.Version.ReadOnly = True
        Me.Version.Visible = False
        Me.Version.Width = 76
        '
        'Reprint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(39, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(1133, 796)
        Me.Controls.Add(Me.Video_Reprint)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Progress_Date)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Refresh_Button)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Serial_Srch)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Stop_Btn)
        Me.Controls.Add(Me.Exit_Button)
        Me.Controls.Add(Me.Search_Button)
        Me.Controls.Add(Me.Showall_button)
        Me.Controls.Add(Me.DataGridView2)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MinimumSize = New System.Drawing.Size(1034, 726)
        Me.Name = "Reprint"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Zentaza RePrint"
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Video_Reprint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GenerateEMPTYMARToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents End_Date As System.Windows.Forms.DateTimePicker
    Friend WithEvents St_Date As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Stop_Btn As System.Windows.Forms.Button
    Friend WithEvents ReportsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReprintListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowMyDataOnlyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents RemoveEntryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Auto_Logoff_Timer As System.Windows.Forms.Timer
    Friend WithEvents SN_List_Btn As System.Windows.Forms.Button
    Friend WithEvents Progress_Date As System.Windows.Forms.Label
    Friend WithEvents ConsultArchiveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Video_Reprint As System.Windows.Forms.PictureBox
    Friend WithEvents Activity_Rpt_Btn As System.Windows.Forms.Button
    Friend WithEvents LastName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BirthDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Facility_Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DateRang As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Lbl_Type As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Prt_Date As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FileName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents F_LINE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Version As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents Serial_Srch As System.Windows.Forms.Button
    Public WithEvents Clr_Btn As System.Windows.Forms.Button
    Public WithEvents Search_Button As System.Windows.Forms.Button
    Public WithEvents Showall_button As System.Windows.Forms.Button
    Public WithEvents Exit_Button As System.Windows.Forms.Button
    Public WithEvents Select_Btn As System.Windows.Forms.Button
    Public WithEvents Pos_Select As CheckBox
    Public WithEvents MAR_Button As Button
    Public WithEvents MAR_Select As CheckBox
    Public WithEvents MVR_Button As Button
    Public WithEvents MVR_Select As Button
    Public WithEvents MDC_Button As Button
    Public WithEvents POS_Button As Button
    Public WithEvents QOH_Select As CheckBox
    Public WithEvents QOH As Button
    Public WithEvents STD_Select As CheckBox
    Public WithEvents MOR_Button As Button
    Public WithEvents MOR_Select As CheckBox
    Public WithEvents P_Profile_Btn As Button
    Public WithEvents P_Profile_Select As CheckBox
    Public WithEvents Hdr_Button As Button
    Public WithEvents RxList_Select As CheckBox
    Public WithEvents CSMDR_Select As CheckBox
    Public WithEvents CSMDR_Button As Button
    Public WithEvents CtrlDrug_Select As CheckBox
    Public WithEvents Ctrl_Drug_Button As Button
    Public WithEvents MDC_Select As Button
    Public WithEvents Printall_Btn As Button
    Public WithEvents Refresh_Button As Button
    Public WithEvents RXList_Button As Button
    Public WithEvents Facility As ComboBox
End Class
