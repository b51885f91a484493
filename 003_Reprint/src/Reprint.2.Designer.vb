<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Reprint
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Reprint))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.MenuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReprintListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SN_List_Btn = New System.Windows.Forms.ToolStripMenuItem()
        Me.GenerateEMPTYMARToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveEntryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Activity_Rpt_Btn = New System.Windows.Forms.ToolStripMenuItem()
        Me.Close_Button = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuView = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConsultArchiveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Facility = New System.Windows.Forms.ComboBox()
        Me.Serial_Srch = New System.Windows.Forms.Button()
        Me.Clr_Btn = New System.Windows.Forms.Button()
        Me.Select_Btn = New System.Windows.Forms.Button()
        Me.MDC_Button = New System.Windows.Forms.Button()
        Me.MDC_Select = New System.Windows.Forms.CheckBox()
        Me.POS_Button = New System.Windows.Forms.Button()
        Me.Pos_Select = New System.Windows.Forms.CheckBox()
        Me.QOH = New System.Windows.Forms.Button()
        Me.QOH_Select = New System.Windows.Forms.CheckBox()
        Me.P_Profile_Btn = New System.Windows.Forms.Button()
        Me.P_Profile_Select = New System.Windows.Forms.CheckBox()
        Me.Showall_button = New System.Windows.Forms.Button()
        Me.Search_Button = New System.Windows.Forms.Button()
        Me.Exit_Button = New System.Windows.Forms.Button()
        Me.Printall_Btn = New System.Windows.Forms.Button()
        Me.Refresh_Button = New System.Windows.Forms.Button()
        Me.MVR_Button = New System.Windows.Forms.Button()
        Me.MVR_Select = New System.Windows.Forms.CheckBox()
        Me.MAR_Button = New System.Windows.Forms.Button()
        Me.MAR_Select = New System.Windows.Forms.CheckBox()
        Me.MOR_Button = New System.Windows.Forms.Button()
        Me.MOR_Select = New System.Windows.Forms.CheckBox()
        Me.STD_Select = New System.Windows.Forms.CheckBox()
        Me.CSMDR_Select = New System.Windows.Forms.CheckBox()
        Me.CSMDR_Button = New System.Windows.Forms.Button()
        Me.CtrlDrug_Select = New System.Windows.Forms.CheckBox()
        Me.Ctrl_Drug_Button = New System.Windows.Forms.Button()
        Me.Hdr_Button = New System.Windows.Forms.Button()
        Me.RXList_Button = New System.Windows.Forms.Button()
        Me.RxList_Select = New System.Windows.Forms.CheckBox()
        Me.Font36 = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FilterResidents = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.St_Date = New System.Windows.Forms.DateTimePicker()
        Me.End_Date = New System.Windows.Forms.DateTimePicker()
        Me.FilterFacility = New System.Windows.Forms.TextBox()
        Me.Pnt_Srvr_IP_Label = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Tool_Tip_1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.Fullname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BirthDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Facility_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prt_Date = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Time = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridPDFname1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridPdfname2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Version = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Auto_Logoff_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Stop_Btn = New System.Windows.Forms.Button()
        Me.Progress_Date = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.Black
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuFile, Me.MenuView})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(884, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'MenuFile
        '
        Me.MenuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReprintListToolStripMenuItem, Me.SN_List_Btn, Me.GenerateEMPTYMARToolStripMenuItem, Me.RemoveEntryToolStripMenuItem, Me.Activity_Rpt_Btn, Me.Close_Button})
        Me.MenuFile.Name = "MenuFile"
        Me.MenuFile.Size = New System.Drawing.Size(37, 20)
        Me.MenuFile.Text = "File"
        '
        'ReprintListToolStripMenuItem
        '
        Me.ReprintListToolStripMenuItem.Name = "ReprintListToolStripMenuItem"
        Me.ReprintListToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.ReprintListToolStripMenuItem.Text = "Reprint List"
        '
        'SN_List_Btn
        '
        Me.SN_List_Btn.Name = "SN_List_Btn"
        Me.SN_List_Btn.Size = New System.Drawing.Size(178, 22)
        Me.SN_List_Btn.Text = "Serial Number List"
        '
        'GenerateEMPTYMARToolStripMenuItem
        '
        Me.GenerateEMPTYMARToolStripMenuItem.Name = "GenerateEMPTYMARToolStripMenuItem"
        Me.GenerateEMPTYMARToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.GenerateEMPTYMARToolStripMenuItem.Text = "Blank MAR"
        '
        'RemoveEntryToolStripMenuItem
        '
        Me.RemoveEntryToolStripMenuItem.Name = "RemoveEntryToolStripMenuItem"
        Me.RemoveEntryToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.RemoveEntryToolStripMenuItem.Text = "Remove Entry"
        '
        'Activity_Rpt_Btn
        '
        Me.Activity_Rpt_Btn.Name = "Activity_Rpt_Btn"
        Me.Activity_Rpt_Btn.Size = New System.Drawing.Size(178, 22)
        Me.Activity_Rpt_Btn.Text = "Activity Report"
        '
        'Close_Button
        '
        Me.Close_Button.Name = "Close_Button"
        Me.Close_Button.Size = New System.Drawing.Size(178, 22)
        Me.Close_Button.Text = "Close"
        '
        'MenuView
        '
        Me.MenuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConsultArchiveToolStripMenuItem})
        Me.MenuView.Name = "MenuView"
        Me.MenuView.Size = New System.Drawing.Size(44, 20)
        Me.MenuView.Text = "View"
        '
        'ConsultArchiveToolStripMenuItem
        '
        Me.ConsultArchiveToolStripMenuItem.Name = "ConsultArchiveToolStripMenuItem"
        Me.ConsultArchiveToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.ConsultArchiveToolStripMenuItem.Text = "Consult Archive"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Facility)
        Me.Panel1.Controls.Add(Me.Serial_Srch)
        Me.Panel1.Controls.Add(Me.Clr_Btn)
        Me.Panel1.Controls.Add(Me.Select_Btn)
        Me.Panel1.Controls.Add(Me.MDC_Button)
        Me.Panel1.Controls.Add(Me.MDC_Select)
        Me.Panel1.Controls.Add(Me.POS_Button)
        Me.Panel1.Controls.Add(Me.Pos_Select)
        Me.Panel1.Controls.Add(Me.QOH)
        Me.Panel1.Controls.Add(Me.QOH_Select)
        Me.Panel1.Controls.Add(Me.P_Profile_Btn)
        Me.Panel1.Controls.Add(Me.P_Profile_Select)
        Me.Panel1.Controls.Add(Me.Showall_button)
        Me.Panel1.Controls.Add(Me.Search_Button)
        Me.Panel1.Controls.Add(Me.Exit_Button)
        Me.Panel1.Controls.Add(Me.Printall_Btn)
        Me.Panel1.Controls.Add(Me.Refresh_Button)
        Me.Panel1.Controls.Add(Me.MVR_Button)
        Me.Panel1.Controls.Add(Me.MVR_Select)
        Me.Panel1.Controls.Add(Me.MAR_Button)
        Me.Panel1.Controls.Add(Me.MAR_Select)
        Me.Panel1.Controls.Add(Me.MOR_Button)
        Me.Panel1.Controls.Add(Me.MOR_Select)
        Me.Panel1.Controls.Add(Me.STD_Select)
        Me.Panel1.Controls.Add(Me.CSMDR_Select)
        Me.Panel1.Controls.Add(Me.CSMDR_Button)
        Me.Panel1.Controls.Add(Me.CtrlDrug_Select)
        Me.Panel1.Controls.Add(Me.Ctrl_Drug_Button)
        Me.Panel1.Controls.Add(Me.Hdr_Button)
        Me.Panel1.Controls.Add(Me.RXList_Button)
        Me.Panel1.Controls.Add(Me.RxList_Select)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 24)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(884, 77)
        Me.Panel1.TabIndex = 3
        '
        'Facility
        '
        Me.Facility.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Facility.FormattingEnabled = True
        Me.Facility.Location = New System.Drawing.Point(1, 33)
        Me.Facility.Name = "Facility"
        Me.Facility.Size = New System.Drawing.Size(210, 21)
        Me.Facility.TabIndex = 40
        Me.Tool_Tip_1.SetToolTip(Me.Facility, "Filter on Facility")
        '
        'Serial_Srch
        '
        Me.Serial_Srch.Image = CType(resources.GetObject("Serial_Srch.Image"), System.Drawing.Image)
        Me.Serial_Srch.Location = New System.Drawing.Point(240, 1)
        Me.Serial_Srch.Name = "Serial_Srch"
        Me.Serial_Srch.Size = New System.Drawing.Size(39, 28)
        Me.Serial_Srch.Text = "Serial &Search"
        Me.Serial_Srch.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Tool_Tip_1.SetToolTip(Me.Serial_Srch, "Lookup Serial Numbers")
        '
        'Clr_Btn
        '
        Me.Clr_Btn.Image = CType(resources.GetObject("Clr_Btn.Image"), System.Drawing.Image)
        Me.Clr_Btn.Location = New System.Drawing.Point(393, 1)
        Me.Clr_Btn.Name = "Clr_Btn"
        Me.Clr_Btn.Size = New System.Drawing.Size(39, 28)
        Me.Clr_Btn.Text = "&Clear"
        Me.Clr_Btn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Tool_Tip_1.SetToolTip(Me.Clr_Btn, "Remove Request(s)")
        Me.Clr_Btn.Visible = False
        '
        'Select_Btn
        '
        Me.Select_Btn.BackColor = System.Drawing.Color.Transparent
        Me.Select_Btn.Location = New System.Drawing.Point(217, 1)
        Me.Select_Btn.Name = "Select_Btn"
        Me.Select_Btn.Size = New System.Drawing.Size(20, 28)
        Me.Select_Btn.Text = "Select ALL"
        Me.Tool_Tip_1.SetToolTip(Me.Select_Btn, "Select ALL that match criteria above")
        Me.Select_Btn.Visible = False
        '
        'MDC_Button
        '
        Me.MDC_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.MDC_Button.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MDC_Button.Location = New System.Drawing.Point(550, 1)
        Me.MDC_Button.Name = "MDC_Button"
        Me.MDC_Button.Size = New System.Drawing.Size(39, 28)
        Me.MDC_Button.TabIndex = 43
        Me.MDC_Button.Text = "MRD"
        Me.Tool_Tip_1.SetToolTip(Me.MDC_Button, "Generate MRD File")
        Me.MDC_Button.UseVisualStyleBackColor = False
        Me.MDC_Button.Visible = False
        '
        'MDC_Select
        '
        Me.MDC_Select.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.MDC_Select.BackgroundImage = CType(resources.GetObject("MDC_Select.BackgroundImage"), System.Drawing.Image)
        Me.MDC_Select.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MDC_Select.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MDC_Select.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MDC_Select.Location = New System.Drawing.Point(589, 1)
        Me.MDC_Select.Name = "MDC_Select"
        Me.MDC_Select.Size = New System.Drawing.Size(18, 28)
        Me.MDC_Select.TabIndex = 50
        Me.Tool_Tip_1.SetToolTip(Me.MDC_Select, "New Style")
        Me.MDC_Select.UseVisualStyleBackColor = False
        Me.MDC_Select.Visible = False
        '
        'POS_Button
        '
        Me.POS_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.POS_Button.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.POS_Button.Location = New System.Drawing.Point(697, 1)
        Me.POS_Button.Name = "POS_Button"
        Me.POS_Button.Size = New System.Drawing.Size(39, 28)
        Me.POS_Button.TabIndex = 45
        Me.POS_Button.Text = "POS"
        Me.Tool_Tip_1.SetToolTip(Me.POS_Button, "Generate POS Files")
        Me.POS_Button.UseVisualStyleBackColor = False
        Me.POS_Button.Visible = False
        '
        'Pos_Select
        '
        Me.Pos_Select.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Pos_Select.BackgroundImage = CType(resources.GetObject("Pos_Select.BackgroundImage"), System.Drawing.Image)
        Me.Pos_Select.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Pos_Select.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pos_Select.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Pos_Select.Location = New System.Drawing.Point(736, 1)
        Me.Pos_Select.Name = "Pos_Select"
        Me.Pos_Select.Size = New System.Drawing.Size(18, 28)
        Me.Pos_Select.TabIndex = 49
        Me.Tool_Tip_1.SetToolTip(Me.Pos_Select, "New Style")
        Me.Pos_Select.UseVisualStyleBackColor = False
        Me.Pos_Select.Visible = False
        '
        'QOH
        '
        Me.QOH.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.QOH.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.QOH.Location = New System.Drawing.Point(633, 1)
        Me.QOH.Name = "QOH"
        Me.QOH.Size = New System.Drawing.Size(39, 28)
        Me.QOH.TabIndex = 48
        Me.QOH.Text = "QOH"
        Me.Tool_Tip_1.SetToolTip(Me.QOH, "Generate QOH Files")
        Me.QOH.UseVisualStyleBackColor = False
        Me.QOH.Visible = False
        '
        'QOH_Select
        '
        Me.QOH_Select.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.QOH_Select.BackgroundImage = CType(resources.GetObject("QOH_Select.BackgroundImage"), System.Drawing.Image)
        Me.QOH_Select.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QOH_Select.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QOH_Select.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.QOH_Select.Location = New System.Drawing.Point(672, 1)
        Me.QOH_Select.Name = "QOH_Select"
        Me.QOH_Select.Size = New System.Drawing.Size(18, 28)
        Me.QOH_Select.TabIndex = 51
        Me.Tool_Tip_1.SetToolTip(Me.QOH_Select, "New Style")
        Me.QOH_Select.UseVisualStyleBackColor = False
        Me.QOH_Select.Visible = False
        '
        'P_Profile_Btn
        '
        Me.P_Profile_Btn.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.P_Profile_Btn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.P_Profile_Btn.Location = New System.Drawing.Point(243, 1)
        Me.P_Profile_Btn.Name = "P_Profile_Btn"
        Me.P_Profile_Btn.Size = New System.Drawing.Size(48, 28)
        Me.P_Profile_Btn.TabIndex = 40
        Me.P_Profile_Btn.Text = "Profile"
        Me.Tool_Tip_1.SetToolTip(Me.P_Profile_Btn, "Generate Patient Profile File")
        Me.P_Profile_Btn.UseVisualStyleBackColor = False
        Me.P_Profile_Btn.Visible = False
        '
        'P_Profile_Select
        '
        Me.P_Profile_Select.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.P_Profile_Select.BackgroundImage = CType(resources.GetObject("P_Profile_Select.BackgroundImage"), System.Drawing.Image)
        Me.P_Profile_Select.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.P_Profile_Select.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P_Profile_Select.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.P_Profile_Select.Location = New System.Drawing.Point(290, 1)
        Me.P_Profile_Select.Name = "P_Profile_Select"
        Me.P_Profile_Select.Size = New System.Drawing.Size(18, 28)
        Me.P_Profile_Select.TabIndex = 42
        Me.Tool_Tip_1.SetToolTip(Me.P_Profile_Select, "New Style")
        Me.P_Profile_Select.UseVisualStyleBackColor = False
        Me.P_Profile_Select.Visible = False
        '
        'Showall_button
        '
        Me.Showall_button.Image = CType(resources.GetObject("Showall_button.Image"), System.Drawing.Image)
        Me.Showall_button.Location = New System.Drawing.Point(437, 1)
        Me.Showall_button.Name = "Showall_button"
        Me.Showall_button.Size = New System.Drawing.Size(39, 28)
        Me.Showall_button.Text = "&Show All"
        Me.Showall_button.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Tool_Tip_1.SetToolTip(Me.Showall_button, "Show Complete List")
        '
        'Search_Button
        '
        Me.Search_Button.Image = CType(resources.GetObject("Search_Button.Image"), System.Drawing.Image)
        Me.Search_Button.Location = New System.Drawing.Point(352, 1)
        Me.Search_Button.Name = "Search_Button"
        Me.Search_Button.Size = New System.Drawing.Size(39, 28)
        Me.Search_Button.Text = "Name || Facility"
        Me.Search_Button.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Tool_Tip_1.SetToolTip(Me.Search_Button, "Lookup a Name or a Facility")
        '
        'Exit_Button
        '
        Me.Exit_Button.Image = CType(resources.GetObject("Exit_Button.Image"), System.Drawing.Image)
        Me.Exit_Button.Location = New System.Drawing.Point(810, 1)
        Me.Exit_Button.Name = "Exit_Button"
        Me.Exit_Button.Size = New System.Drawing.Size(43, 28)
        Me.Exit_Button.Text = "&Exit"
        Me.Exit_Button.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Tool_Tip_1.SetToolTip(Me.Exit_Button, "Exit Reprint")
        '
        'Printall_Btn
        '
        Me.Printall_Btn.BackColor = System.Drawing.Color.White
        Me.Printall_Btn.Image = CType(resources.GetObject("Printall_Btn.Image"), System.Drawing.Image)
        Me.Printall_Btn.Location = New System.Drawing.Point(502, 1)
        Me.Printall_Btn.Name = "Printall_Btn"
        Me.Printall_Btn.Size = New System.Drawing.Size(39, 28)
        Me.Printall_Btn.Text = "&Reprint"
        Me.Printall_Btn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Tool_Tip_1.SetToolTip(Me.Printall_Btn, "Generate PRT file")
        Me.Printall_Btn.Visible = False
        '
        'Refresh_Button
        '
        Me.Refresh_Button.Image = CType(resources.GetObject("Refresh_Button.Image"), System.Drawing.Image)
        Me.Refresh_Button.Location = New System.Drawing.Point(776, 1)
        Me.Refresh_Button.Name = "Refresh_Button"
        Me.Refresh_Button.Size = New System.Drawing.Size(34, 28)
        Me.Refresh_Button.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Tool_Tip_1.SetToolTip(Me.Refresh_Button, "Refresh List")
        '
        'MVR_Button
        '
        Me.MVR_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.MVR_Button.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MVR_Button.Location = New System.Drawing.Point(85, 1)
        Me.MVR_Button.Name = "MVR_Button"
        Me.MVR_Button.Size = New System.Drawing.Size(28, 28)
        Me.MVR_Button.TabIndex = 51
        Me.MVR_Button.Text = "MVR"
        Me.Tool_Tip_1.SetToolTip(Me.MVR_Button, "Generate HOL File")
        Me.MVR_Button.UseVisualStyleBackColor = False
        Me.MVR_Button.Visible = False
        '
        'MVR_Select
        '
        Me.MVR_Select.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.MVR_Select.BackgroundImage = CType(resources.GetObject("MVR_Select.BackgroundImage"), System.Drawing.Image)
        Me.MVR_Select.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MVR_Select.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MVR_Select.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MVR_Select.Location = New System.Drawing.Point(112, 1)
        Me.MVR_Select.Name = "MVR_Select"
        Me.MVR_Select.Size = New System.Drawing.Size(18, 28)
        Me.MVR_Select.TabIndex = 52
        Me.Tool_Tip_1.SetToolTip(Me.MVR_Select, "New Style")
        Me.MVR_Select.UseVisualStyleBackColor = False
        Me.MVR_Select.Visible = False
        '
        'MAR_Button
        '
        Me.MAR_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.MAR_Button.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MAR_Button.Location = New System.Drawing.Point(4, 1)
        Me.MAR_Button.Name = "MAR_Button"
        Me.MAR_Button.Size = New System.Drawing.Size(39, 28)
        Me.MAR_Button.TabIndex = 46
        Me.MAR_Button.Text = "MAR"
        Me.Tool_Tip_1.SetToolTip(Me.MAR_Button, "Generate MAR File")
        Me.MAR_Button.UseVisualStyleBackColor = False
        Me.MAR_Button.Visible = False
        '
        'MAR_Select
        '
        Me.MAR_Select.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.MAR_Select.BackgroundImage = CType(resources.GetObject("MAR_Select.BackgroundImage"), System.Drawing.Image)
        Me.MAR_Select.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MAR_Select.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MAR_Select.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MAR_Select.Location = New System.Drawing.Point(43, 1)
        Me.MAR_Select.Name = "MAR_Select"
        Me.MAR_Select.Size = New System.Drawing.Size(18, 28)
        Me.MAR_Select.TabIndex = 50
        Me.Tool_Tip_1.SetToolTip(Me.MAR_Select, "Old Style")
        Me.MAR_Select.UseVisualStyleBackColor = False
        Me.MAR_Select.Visible = False
        '
        'MOR_Button
        '
        Me.MOR_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.MOR_Button.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MOR_Button.Location = New System.Drawing.Point(142, 1)
        Me.MOR_Button.Name = "MOR_Button"
        Me.MOR_Button.Size = New System.Drawing.Size(39, 28)
        Me.MOR_Button.TabIndex = 47
        Me.MOR_Button.Text = "MOR"
        Me.Tool_Tip_1.SetToolTip(Me.MOR_Button, "Generate MOR File")
        Me.MOR_Button.UseVisualStyleBackColor = False
        Me.MOR_Button.Visible = False
        '
        'MOR_Select
        '
        Me.MOR_Select.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.MOR_Select.BackgroundImage = CType(resources.GetObject("MOR_Select.BackgroundImage"), System.Drawing.Image)
        Me.MOR_Select.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MOR_Select.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MOR_Select.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MOR_Select.Location = New System.Drawing.Point(179, 1)
        Me.MOR_Select.Name = "MOR_Select"
        Me.MOR_Select.Size = New System.Drawing.Size(18, 28)
        Me.MOR_Select.TabIndex = 50
        Me.Tool_Tip_1.SetToolTip(Me.MOR_Select, "New Style")
        Me.MOR_Select.UseVisualStyleBackColor = False
        Me.MOR_Select.Visible = False
        '
        'STD_Select
        '
        Me.STD_Select.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.STD_Select.BackgroundImage = CType(resources.GetObject("STD_Select.BackgroundImage"), System.Drawing.Image)
        Me.STD_Select.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.STD_Select.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.STD_Select.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.STD_Select.Location = New System.Drawing.Point(467, 1)
        Me.STD_Select.Name = "STD_Select"
        Me.STD_Select.Size = New System.Drawing.Size(18, 28)
        Me.STD_Select.TabIndex = 49
        Me.Tool_Tip_1.SetToolTip(Me.STD_Select, "Old Style")
        Me.STD_Select.UseVisualStyleBackColor = False
        Me.STD_Select.Visible = False
        '
        'CSMDR_Select
        '
        Me.CSMDR_Select.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.CSMDR_Select.BackgroundImage = CType(resources.GetObject("CSMDR_Select.BackgroundImage"), System.Drawing.Image)
        Me.CSMDR_Select.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CSMDR_Select.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CSMDR_Select.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CSMDR_Select.Location = New System.Drawing.Point(844, 1)
        Me.CSMDR_Select.Name = "CSMDR_Select"
        Me.CSMDR_Select.Size = New System.Drawing.Size(18, 28)
        Me.CSMDR_Select.TabIndex = 53
        Me.Tool_Tip_1.SetToolTip(Me.CSMDR_Select, "New Style")
        Me.CSMDR_Select.UseVisualStyleBackColor = False
        Me.CSMDR_Select.Visible = False
        '
        'CSMDR_Button
        '
        Me.CSMDR_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CSMDR_Button.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CSMDR_Button.Location = New System.Drawing.Point(805, 1)
        Me.CSMDR_Button.Name = "CSMDR_Button"
        Me.CSMDR_Button.Size = New System.Drawing.Size(39, 28)
        Me.CSMDR_Button.TabIndex = 52
        Me.CSMDR_Button.Text = "CII"
        Me.Tool_Tip_1.SetToolTip(Me.CSMDR_Button, "Generate RX List")
        Me.CSMDR_Button.UseVisualStyleBackColor = False
        Me.CSMDR_Button.Visible = False
        '
        'CtrlDrug_Select
        '
        Me.CtrlDrug_Select.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.CtrlDrug_Select.BackgroundImage = CType(resources.GetObject("CtrlDrug_Select.BackgroundImage"), System.Drawing.Image)
        Me.CtrlDrug_Select.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CtrlDrug_Select.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrlDrug_Select.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CtrlDrug_Select.Location = New System.Drawing.Point(766, 1)
        Me.CtrlDrug_Select.Name = "CtrlDrug_Select"
        Me.CtrlDrug_Select.Size = New System.Drawing.Size(18, 28)
        Me.CtrlDrug_Select.TabIndex = 51
        Me.Tool_Tip_1.SetToolTip(Me.CtrlDrug_Select, "New Style")
        Me.CtrlDrug_Select.UseVisualStyleBackColor = False
        Me.CtrlDrug_Select.Visible = False
        '
        'Ctrl_Drug_Button
        '
        Me.Ctrl_Drug_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Ctrl_Drug_Button.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Ctrl_Drug_Button.Location = New System.Drawing.Point(727, 1)
        Me.Ctrl_Drug_Button.Name = "Ctrl_Drug_Button"
        Me.Ctrl_Drug_Button.Size = New System.Drawing.Size(39, 28)
        Me.Ctrl_Drug_Button.TabIndex = 50
        Me.Ctrl_Drug_Button.Text = "CDR"
        Me.Tool_Tip_1.SetToolTip(Me.Ctrl_Drug_Button, "Generate CDR File")
        Me.Ctrl_Drug_Button.UseVisualStyleBackColor = False
        Me.Ctrl_Drug_Button.Visible = False
        '
        'Hdr_Button
        '
        Me.Hdr_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Hdr_Button.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Hdr_Button.Location = New System.Drawing.Point(487, 1)
        Me.Hdr_Button.Name = "Hdr_Button"
        Me.Hdr_Button.Size = New System.Drawing.Size(18, 28)
        Me.Hdr_Button.TabIndex = 41
        Me.Hdr_Button.TabStop = False
        Me.Hdr_Button.Text = "List"
        Me.Tool_Tip_1.SetToolTip(Me.Hdr_Button, "Reprint List Only (Reprint Next Day or Next session)")
        Me.Hdr_Button.UseVisualStyleBackColor = False
        Me.Hdr_Button.Visible = False
        '
        'RXList_Button
        '
        Me.RXList_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.RXList_Button.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RXList_Button.Location = New System.Drawing.Point(326, 1)
        Me.RXList_Button.Name = "RXList_Button"
        Me.RXList_Button.Size = New System.Drawing.Size(20, 28)
        Me.RXList_Button.TabIndex = 40
        Me.RXList_Button.Text = "Rx"
        Me.Tool_Tip_1.SetToolTip(Me.RXList_Button, "Generate Rx List Report")
        Me.RXList_Button.UseVisualStyleBackColor = False
        Me.RXList_Button.Visible = False
        '
        'RxList_Select
        '
        Me.RxList_Select.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.RxList_Select.BackgroundImage = CType(resources.GetObject("RxList_Select.BackgroundImage"), System.Drawing.Image)
        Me.RxList_Select.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.RxList_Select.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RxList_Select.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RxList_Select.Location = New System.Drawing.Point(345, 1)
        Me.RxList_Select.Name = "RxList_Select"
        Me.RxList_Select.Size = New System.Drawing.Size(18, 28)
        Me.RxList_Select.TabIndex = 42
        Me.Tool_Tip_1.SetToolTip(Me.RxList_Select, "New Style")
        Me.RxList_Select.UseVisualStyleBackColor = False
        Me.RxList_Select.Visible = False
        '
        'FilterResidents
        '
        Me.FilterResidents.Location = New System.Drawing.Point(1, 33)
        Me.FilterResidents.Name = "FilterResidents"
        Me.FilterResidents.Size = New System.Drawing.Size(165, 20)
        Me.FilterResidents.TabIndex = 7
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(1, 54)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(0, 13)
        Me.Label38.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(301, 106)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(0, 13)
        Me.Label5.TabIndex = 43
        '
        'St_Date
        '
        Me.St_Date.Location = New System.Drawing.Point(36, 1)
        Me.St_Date.Name = "St_Date"
        Me.St_Date.Size = New System.Drawing.Size(168, 20)
        Me.St_Date.TabIndex = 39
        Me.St_Date.Visible = False
        '
        'End_Date
        '
        Me.End_Date.Location = New System.Drawing.Point(36, 21)
        Me.End_Date.Name = "End_Date"
        Me.End_Date.Size = New System.Drawing.Size(168, 20)
        Me.End_Date.TabIndex = 40
        Me.End_Date.Visible = False
        '
        'FilterFacility
        '
        Me.FilterFacility.Location = New System.Drawing.Point(72, 41)
        Me.FilterFacility.Name = "FilterFacility"
        Me.FilterFacility.Size = New System.Drawing.Size(132, 20)
        Me.FilterFacility.TabIndex = 65
        '
        'Pnt_Srvr_IP_Label
        '
        Me.Pnt_Srvr_IP_Label.AutoSize = True
        Me.Pnt_Srvr_IP_Label.Location = New System.Drawing.Point(2, 44)
        Me.Pnt_Srvr_IP_Label.Name = "Pnt_Srvr_IP_Label"
        Me.Pnt_Srvr_IP_Label.Size = New System.Drawing.Size(40, 13)
        Me.Pnt_Srvr_IP_Label.TabIndex = 64
        Me.Pnt_Srvr_IP_Label.Text = "Facility"
        '
        'GroupBox1
        '
        Me.GroupBox1.Name = "GroupBox1"
        '
        'Tool_Tip_1
        '
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToOrderColumns = True
        Me.DataGridView2.AllowUserToResizeRows = False
        Me.DataGridView2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DataGridView2.CausesValidation = False
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Fullname, Me.BirthDate, Me.Facility_name, Me.Prt_Date, Me.Ty, Me.Time, Me.GridPDFname1, Me.GridPdfname2, Me.Version})
        Me.DataGridView2.Location = New System.Drawing.Point(0, 101)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView2.Size = New System.Drawing.Size(884, 556)
        Me.DataGridView2.TabIndex = 4
        Me.Tool_Tip_1.SetToolTip(Me.DataGridView2, "Select one or more Requests from selectin Below")
        '
        'Fullname
        '
        Me.Fullname.HeaderText = "Name"
        Me.Fullname.Name = "Fullname"
        Me.Fullname.ReadOnly = True
        Me.Fullname.Width = 200
        '
        'BirthDate
        '
        Me.BirthDate.HeaderText = "BirthDate"
        Me.BirthDate.Name = "BirthDate"
        '
        'Facility_name
        '
        Me.Facility_name.HeaderText = "Facility"
        Me.Facility_name.Name = "Facility_name"
        Me.Facility_name.ReadOnly = True
        '
        'Prt_Date
        '
        Me.Prt_Date.FillWeight = 60.0!
        Me.Prt_Date.HeaderText = "Date"
        Me.Prt_Date.Name = "Prt_Date"
        Me.Prt_Date.ReadOnly = True
        Me.Prt_Date.Width = 60
        '
        'Ty
        '
        Me.Ty.FillWeight = 25.0!
        Me.Ty.HeaderText = "Type"
        Me.Ty.Name = "Ty"
        Me.Ty.ReadOnly = True
        Me.Ty.Width = 140
        '
        'Time
        '
        Me.Time.FillWeight = 60.0!
        Me.Time.HeaderText = "Time"
        Me.Time.Name = "Time"
        Me.Time.ReadOnly = True
        Me.Time.Width = 140
        '
        'GridPDFname1
        '
        Me.GridPDFname1.FillWeight = 40.0!
        Me.GridPDFname1.HeaderText = "File"
        Me.GridPDFname1.Name = "GridPDFname1"
        Me.GridPDFname1.ReadOnly = True
        Me.GridPDFname1.Width = 50
        '
        'GridPdfname2
        '
        Me.GridPdfname2.FillWeight = 40.0!
        Me.GridPdfname2.HeaderText = "FLine"
        Me.GridPdfname2.Name = "GridPdfname2"
        Me.GridPdfname2.ReadOnly = True
        Me.GridPdfname2.Width = 50
        '
        'Version
        '
        Me.Version.HeaderText = "Version"
        Me.Version.Name = "Version"
        Me.Version.ReadOnly = True
        Me.Version.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 200
        '
        'Auto_Logoff_Timer
        '
        Me.Auto_Logoff_Timer.Interval = 1000
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(139, 116)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(439, 23)
        Me.ProgressBar1.TabIndex = 51
        Me.ProgressBar1.Visible = False
        '
        'Stop_Btn
        '
        Me.Stop_Btn.BackColor = System.Drawing.SystemColors.Control
        Me.Stop_Btn.Location = New System.Drawing.Point(592, 681)
        Me.Stop_Btn.Name = "Stop_Btn"
        Me.Stop_Btn.Size = New System.Drawing.Size(39, 32)
        Me.Stop_Btn.TabIndex = 52
        Me.Stop_Btn.Text = "STOP"
        Me.Stop_Btn.UseVisualStyleBackColor = False
        Me.Stop_Btn.Visible = False
        '
        'Progress_Date
        '
        Me.Progress_Date.BackColor = System.Drawing.Color.White
        Me.Progress_Date.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Progress_Date.Location = New System.Drawing.Point(198, 688)
        Me.Progress_Date.Name = "Progress_Date"
        Me.Progress_Date.Size = New System.Drawing.Size(227, 17)
        Me.Progress_Date.TabIndex = 53
        Me.Progress_Date.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(216, 11)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(15, 15)
        Me.PictureBox1.TabIndex = 59
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.ItemSize = New System.Drawing.Size(0, 1)
        Me.TabControl1.Location = New System.Drawing.Point(856, 130)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(233, 527)
        Me.TabControl1.TabIndex = 60
        '
        'TabPage1
        '
        Me.TabPage1.Location = New System.Drawing.Point(4, 4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(225, 501)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Location = New System.Drawing.Point(4, 4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(225, 501)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Reprint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(884, 661)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Progress_Date)
        Me.Controls.Add(Me.Stop_Btn)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.DataGridView2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Reprint"
        Me.Text = "Reprint"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Close_Button As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Font36 As System.Drawing.Font
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents FilterResidents As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents FilterFacility As System.Windows.Forms.TextBox
    Friend WithEvents Pnt_Srvr_IP_Label As System.Windows.Forms.Label
    Friend WithEvents Tool_Tip_1 As System.Windows.Forms.ToolTip
    Public WithEvents Serial_Srch As System.Windows.Forms.Button
    Public WithEvents Clr_Btn As System.Windows.Forms.Button
    Public WithEvents Search_Button As System.Windows.Forms.Button
    Public WithEvents Showall_button As System.Windows.Forms.Button
    Public WithEvents Exit_Button As System.Windows.Forms.Button
    Public WithEvents Select_Btn As System.Windows.Forms.Button
    Friend WithEvents Fullname As DataGridViewTextBoxColumn
    Friend WithEvents Ty As DataGridViewTextBoxColumn
    Friend WithEvents Time As DataGridViewTextBoxColumn
    Friend WithEvents GridPDFname1 As DataGridViewTextBoxColumn
    Friend WithEvents GridPdfname2 As DataGridViewTextBoxColumn
    Public WithEvents Pos_Select As CheckBox
    Public WithEvents MAR_Button As Button
    Public WithEvents MAR_Select As CheckBox
    Public WithEvents MVR_Button As Button
    Public WithEvents MVR_Select As CheckBox
    Public WithEvents MDC_Button As Button
    Public WithEvents POS_Button As Button
    Public WithEvents QOH_Select As CheckBox
    Public WithEvents QOH As Button
    Public WithEvents STD_Select As CheckBox
    Public WithEvents MOR_Button As Button
    Public WithEvents MOR_Select As CheckBox
    Friend WithEvents TabPage2 As TabPage
    Public WithEvents P_Profile_Btn As Button
    Public WithEvents P_Profile_Select As CheckBox
    Public WithEvents Hdr_Button As Button
    Public WithEvents RxList_Select As CheckBox
    Public WithEvents CSMDR_Select As CheckBox
    Public WithEvents CSMDR_Button As Button
    Public WithEvents CtrlDrug_Select As CheckBox
    Public WithEvents Ctrl_Drug_Button As Button
    Public WithEvents MDC_Select As CheckBox
    Public WithEvents Printall_Btn As Button
    Public WithEvents Refresh_Button As Button
    Public WithEvents RXList_Button As Button
    Public WithEvents Facility As ComboBox
End Class
