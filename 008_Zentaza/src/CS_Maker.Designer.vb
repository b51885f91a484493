Partial Class CS_Maker
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Save_Btn = New System.Windows.Forms.Button()
        Me.but_Print = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FilterName = New System.Windows.Forms.ComboBox()
        Me.chk_ShowZones = New System.Windows.Forms.CheckBox()
        Me.ButExport = New System.Windows.Forms.Button()
        Me.but_Remove = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RightBtn = New System.Windows.Forms.Button()
        Me.LeftBtn = New System.Windows.Forms.Button()
        Me.New_Field = New System.Windows.Forms.Button()
        Me.HScrollBar1 = New System.Windows.Forms.HScrollBar()
        Me.VScrollBar1 = New System.Windows.Forms.VScrollBar()
        Me.Num_Max_Wdth = New System.Windows.Forms.NumericUpDown()
        Me.Num_LocY = New System.Windows.Forms.NumericUpDown()
        Me.Num_Locx = New System.Windows.Forms.NumericUpDown()
        Me.but_Add = New System.Windows.Forms.Button()
        Me.tb_Text = New System.Windows.Forms.TextBox()
        Me.Txt_Texte = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Num_FontSize = New System.Windows.Forms.NumericUpDown()
        Me.cb_FontStyle = New System.Windows.Forms.ComboBox()
        Me.Txt_Style = New System.Windows.Forms.Label()
        Me.Txt_Size = New System.Windows.Forms.Label()
        Me.cb_FontName = New System.Windows.Forms.ComboBox()
        Me.Txt_Name = New System.Windows.Forms.Label()
        Me.cb_Justify = New System.Windows.Forms.ComboBox()
        Me.Txt_Justify = New System.Windows.Forms.Label()
        Me.cb_format = New System.Windows.Forms.ComboBox()
        Me.Txt_format = New System.Windows.Forms.Label()
        Me.Txt_Maxwidth = New System.Windows.Forms.Label()
        Me.Txt_Locy = New System.Windows.Forms.Label()
        Me.Txt_Locx = New System.Windows.Forms.Label()
        Me.cbo_Info = New System.Windows.Forms.ComboBox()
        Me.Txt_Info = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.dgvTopHD = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn49 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn50 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn51 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn52 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn53 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn54 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn55 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn56 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn57 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn58 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn59 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn60 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.dgvHdr1 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDR1_Width = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.title = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.dgvHDR2 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn61 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.dgvBlist = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn33 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn34 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn35 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn36 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.PRN_Gen_Default = New System.Windows.Forms.Button()
        Me.dgvPRN = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn37 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn38 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn39 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn40 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn41 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn42 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn43 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn44 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn45 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn46 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn47 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn48 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BlistAM = New System.Windows.Forms.Panel()
        Me.BlistPM = New System.Windows.Forms.Panel()
        Me.BlistEv = New System.Windows.Forms.Panel()
        Me.BlistHT = New System.Windows.Forms.Panel()
        Me.TopHdr = New System.Windows.Forms.Panel()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.ComboBox7 = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.ComboBox8 = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.dgv_hdr2_1 = New System.Windows.Forms.Panel()
        Me.Toggle_Hdr = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Config_List = New System.Windows.Forms.ComboBox()
        Me.Copy_Btn = New System.Windows.Forms.Button()
        Me.Del_Set_Btn = New System.Windows.Forms.Button()
        Me.HDR_Adjust = New System.Windows.Forms.Button()
        Me.Load_From_File = New System.Windows.Forms.Button()
        Me.GroupBox2.SuspendLayout()
        CType(Me.Num_Max_Wdth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_LocY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_Locx, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.Num_FontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgvTopHD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.dgvHdr1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.dgvHDR2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        CType(Me.dgvBlist, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        CType(Me.dgvPRN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.dgv_hdr2_1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Save_Btn
        '
        Me.Save_Btn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Save_Btn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Save_Btn.Location = New System.Drawing.Point(970, 852)
        Me.Save_Btn.Name = "Save_Btn"
        Me.Save_Btn.Size = New System.Drawing.Size(91, 23)
        Me.Save_Btn.TabIndex = 32
        Me.Save_Btn.Text = "Save"
        Me.Save_Btn.UseVisualStyleBackColor = True
        '
        'but_Print
        '
        Me.but_Print.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.but_Print.Location = New System.Drawing.Point(970, 766)
        Me.but_Print.Name = "but_Print"
        Me.but_Print.Size = New System.Drawing.Size(90, 23)
        Me.but_Print.TabIndex = 31
        Me.but_Print.Text = "Print Test"
        Me.but_Print.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(858, 645)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 13)
        Me.Label1.TabIndex = 40
        Me.Label1.Text = "Custom Set :"
        '
        'FilterName
        '
        Me.FilterName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FilterName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FilterName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FilterName.FormattingEnabled = True
        Me.FilterName.Location = New System.Drawing.Point(861, 661)
        Me.FilterName.Name = "FilterName"
        Me.FilterName.Size = New System.Drawing.Size(192, 21)
        Me.FilterName.TabIndex = 32
        '
        'chk_ShowZones
        '
        Me.chk_ShowZones.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chk_ShowZones.AutoSize = True
        Me.chk_ShowZones.Location = New System.Drawing.Point(861, 697)
        Me.chk_ShowZones.Name = "chk_ShowZones"
        Me.chk_ShowZones.Size = New System.Drawing.Size(86, 17)
        Me.chk_ShowZones.TabIndex = 39
        Me.chk_ShowZones.Text = "Show Zones"
        Me.chk_ShowZones.UseVisualStyleBackColor = True
        '
        'ButExport
        '
        Me.ButExport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButExport.Location = New System.Drawing.Point(853, 853)
        Me.ButExport.Name = "ButExport"
        Me.ButExport.Size = New System.Drawing.Size(101, 23)
        Me.ButExport.TabIndex = 35
        Me.ButExport.Text = "Export to File"
        Me.ButExport.UseVisualStyleBackColor = True
        '
        'but_Remove
        '
        Me.but_Remove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.but_Remove.Location = New System.Drawing.Point(854, 724)
        Me.but_Remove.Name = "but_Remove"
        Me.but_Remove.Size = New System.Drawing.Size(94, 23)
        Me.but_Remove.TabIndex = 34
        Me.but_Remove.Text = "Remove Info"
        Me.but_Remove.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Bisque
        Me.GroupBox2.Controls.Add(Me.RightBtn)
        Me.GroupBox2.Controls.Add(Me.LeftBtn)
        Me.GroupBox2.Controls.Add(Me.New_Field)
        Me.GroupBox2.Controls.Add(Me.HScrollBar1)
        Me.GroupBox2.Controls.Add(Me.VScrollBar1)
        Me.GroupBox2.Controls.Add(Me.Num_Max_Wdth)
        Me.GroupBox2.Controls.Add(Me.Num_LocY)
        Me.GroupBox2.Controls.Add(Me.Num_Locx)
        Me.GroupBox2.Controls.Add(Me.but_Add)
        Me.GroupBox2.Controls.Add(Me.tb_Text)
        Me.GroupBox2.Controls.Add(Me.Txt_Texte)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.cb_Justify)
        Me.GroupBox2.Controls.Add(Me.Txt_Justify)
        Me.GroupBox2.Controls.Add(Me.cb_format)
        Me.GroupBox2.Controls.Add(Me.Txt_format)
        Me.GroupBox2.Controls.Add(Me.Txt_Maxwidth)
        Me.GroupBox2.Controls.Add(Me.Txt_Locy)
        Me.GroupBox2.Controls.Add(Me.Txt_Locx)
        Me.GroupBox2.Controls.Add(Me.cbo_Info)
        Me.GroupBox2.Controls.Add(Me.Txt_Info)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 405)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(807, 151)
        Me.GroupBox2.TabIndex = 18
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "New Info"
        '
        'RightBtn
        '
        Me.RightBtn.Location = New System.Drawing.Point(735, 25)
        Me.RightBtn.Name = "RightBtn"
        Me.RightBtn.Size = New System.Drawing.Size(62, 23)
        Me.RightBtn.TabIndex = 40
        Me.RightBtn.Text = "Right ==>"
        Me.RightBtn.UseVisualStyleBackColor = True
        '
        'LeftBtn
        '
        Me.LeftBtn.Location = New System.Drawing.Point(672, 25)
        Me.LeftBtn.Name = "LeftBtn"
        Me.LeftBtn.Size = New System.Drawing.Size(57, 23)
        Me.LeftBtn.TabIndex = 39
        Me.LeftBtn.Text = "<== Left"
        Me.LeftBtn.UseVisualStyleBackColor = True
        '
        'New_Field
        '
        Me.New_Field.Location = New System.Drawing.Point(543, 107)
        Me.New_Field.Name = "New_Field"
        Me.New_Field.Size = New System.Drawing.Size(131, 23)
        Me.New_Field.TabIndex = 38
        Me.New_Field.Text = "Add New Field"
        Me.New_Field.UseVisualStyleBackColor = True
        '
        'HScrollBar1
        '
        Me.HScrollBar1.LargeChange = 2
        Me.HScrollBar1.Location = New System.Drawing.Point(570, 47)
        Me.HScrollBar1.Maximum = 850
        Me.HScrollBar1.Name = "HScrollBar1"
        Me.HScrollBar1.Size = New System.Drawing.Size(80, 17)
        Me.HScrollBar1.TabIndex = 33
        '
        'VScrollBar1
        '
        Me.VScrollBar1.Location = New System.Drawing.Point(605, 11)
        Me.VScrollBar1.Name = "VScrollBar1"
        Me.VScrollBar1.Size = New System.Drawing.Size(17, 80)
        Me.VScrollBar1.TabIndex = 37
        '
        'Num_Max_Wdth
        '
        Me.Num_Max_Wdth.Location = New System.Drawing.Point(488, 22)
        Me.Num_Max_Wdth.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.Num_Max_Wdth.Name = "Num_Max_Wdth"
        Me.Num_Max_Wdth.Size = New System.Drawing.Size(53, 20)
        Me.Num_Max_Wdth.TabIndex = 35
        '
        'Num_LocY
        '
        Me.Num_LocY.Location = New System.Drawing.Point(363, 20)
        Me.Num_LocY.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.Num_LocY.Name = "Num_LocY"
        Me.Num_LocY.Size = New System.Drawing.Size(53, 20)
        Me.Num_LocY.TabIndex = 34
        '
        'Num_Locx
        '
        Me.Num_Locx.Location = New System.Drawing.Point(261, 19)
        Me.Num_Locx.Maximum = New Decimal(New Integer() {1150, 0, 0, 0})
        Me.Num_Locx.Name = "Num_Locx"
        Me.Num_Locx.Size = New System.Drawing.Size(53, 20)
        Me.Num_Locx.TabIndex = 33
        '
        'but_Add
        '
        Me.but_Add.Location = New System.Drawing.Point(716, 107)
        Me.but_Add.Name = "but_Add"
        Me.but_Add.Size = New System.Drawing.Size(70, 23)
        Me.but_Add.TabIndex = 32
        Me.but_Add.Text = "Add"
        Me.but_Add.UseVisualStyleBackColor = True
        '
        'tb_Text
        '
        Me.tb_Text.Location = New System.Drawing.Point(380, 60)
        Me.tb_Text.Name = "tb_Text"
        Me.tb_Text.Size = New System.Drawing.Size(123, 20)
        Me.tb_Text.TabIndex = 31
        '
        'Txt_Texte
        '
        Me.Txt_Texte.AutoSize = True
        Me.Txt_Texte.Location = New System.Drawing.Point(345, 63)
        Me.Txt_Texte.Name = "Txt_Texte"
        Me.Txt_Texte.Size = New System.Drawing.Size(34, 13)
        Me.Txt_Texte.TabIndex = 30
        Me.Txt_Texte.Text = "Texte"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Num_FontSize)
        Me.GroupBox3.Controls.Add(Me.cb_FontStyle)
        Me.GroupBox3.Controls.Add(Me.Txt_Style)
        Me.GroupBox3.Controls.Add(Me.Txt_Size)
        Me.GroupBox3.Controls.Add(Me.cb_FontName)
        Me.GroupBox3.Controls.Add(Me.Txt_Name)
        Me.GroupBox3.Location = New System.Drawing.Point(13, 88)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(488, 57)
        Me.GroupBox3.TabIndex = 29
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Font"
        '
        'Num_FontSize
        '
        Me.Num_FontSize.Location = New System.Drawing.Point(256, 13)
        Me.Num_FontSize.Maximum = New Decimal(New Integer() {48, 0, 0, 0})
        Me.Num_FontSize.Minimum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.Num_FontSize.Name = "Num_FontSize"
        Me.Num_FontSize.Size = New System.Drawing.Size(53, 20)
        Me.Num_FontSize.TabIndex = 34
        Me.Num_FontSize.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'cb_FontStyle
        '
        Me.cb_FontStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_FontStyle.FormattingEnabled = True
        Me.cb_FontStyle.Items.AddRange(New Object() {"BOLD", "LOGO", "REGULAR"})
        Me.cb_FontStyle.Location = New System.Drawing.Point(360, 13)
        Me.cb_FontStyle.Name = "cb_FontStyle"
        Me.cb_FontStyle.Size = New System.Drawing.Size(121, 21)
        Me.cb_FontStyle.TabIndex = 5
        '
        'Txt_Style
        '
        Me.Txt_Style.AutoSize = True
        Me.Txt_Style.Location = New System.Drawing.Point(324, 16)
        Me.Txt_Style.Name = "Txt_Style"
        Me.Txt_Style.Size = New System.Drawing.Size(30, 13)
        Me.Txt_Style.TabIndex = 4
        Me.Txt_Style.Text = "Style"
        '
        'Txt_Size
        '
        Me.Txt_Size.AutoSize = True
        Me.Txt_Size.Location = New System.Drawing.Point(227, 16)
        Me.Txt_Size.Name = "Txt_Size"
        Me.Txt_Size.Size = New System.Drawing.Size(27, 13)
        Me.Txt_Size.TabIndex = 2
        Me.Txt_Size.Text = "Size"
        '
        'cb_FontName
        '
        Me.cb_FontName.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cb_FontName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_FontName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_FontName.FormattingEnabled = True
        Me.cb_FontName.Items.AddRange(New Object() {"Arial", "Arial Narrow"})
        Me.cb_FontName.Location = New System.Drawing.Point(44, 13)
        Me.cb_FontName.Name = "cb_FontName"
        Me.cb_FontName.Size = New System.Drawing.Size(161, 23)
        Me.cb_FontName.Sorted = True
        Me.cb_FontName.TabIndex = 1
        '
        'Txt_Name
        '
        Me.Txt_Name.AutoSize = True
        Me.Txt_Name.Location = New System.Drawing.Point(3, 16)
        Me.Txt_Name.Name = "Txt_Name"
        Me.Txt_Name.Size = New System.Drawing.Size(35, 13)
        Me.Txt_Name.TabIndex = 0
        Me.Txt_Name.Text = "Name"
        '
        'cb_Justify
        '
        Me.cb_Justify.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_Justify.FormattingEnabled = True
        Me.cb_Justify.Location = New System.Drawing.Point(221, 60)
        Me.cb_Justify.Name = "cb_Justify"
        Me.cb_Justify.Size = New System.Drawing.Size(118, 21)
        Me.cb_Justify.Sorted = True
        Me.cb_Justify.TabIndex = 28
        '
        'Txt_Justify
        '
        Me.Txt_Justify.AutoSize = True
        Me.Txt_Justify.Location = New System.Drawing.Point(184, 63)
        Me.Txt_Justify.Name = "Txt_Justify"
        Me.Txt_Justify.Size = New System.Drawing.Size(36, 13)
        Me.Txt_Justify.TabIndex = 27
        Me.Txt_Justify.Text = "Justify"
        '
        'cb_format
        '
        Me.cb_format.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_format.FormattingEnabled = True
        Me.cb_format.Location = New System.Drawing.Point(57, 60)
        Me.cb_format.Name = "cb_format"
        Me.cb_format.Size = New System.Drawing.Size(121, 21)
        Me.cb_format.TabIndex = 26
        '
        'Txt_format
        '
        Me.Txt_format.AutoSize = True
        Me.Txt_format.Location = New System.Drawing.Point(12, 63)
        Me.Txt_format.Name = "Txt_format"
        Me.Txt_format.Size = New System.Drawing.Size(39, 13)
        Me.Txt_format.TabIndex = 25
        Me.Txt_format.Text = "Format"
        '
        'Txt_Maxwidth
        '
        Me.Txt_Maxwidth.AutoSize = True
        Me.Txt_Maxwidth.Location = New System.Drawing.Point(434, 25)
        Me.Txt_Maxwidth.Name = "Txt_Maxwidth"
        Me.Txt_Maxwidth.Size = New System.Drawing.Size(55, 13)
        Me.Txt_Maxwidth.TabIndex = 23
        Me.Txt_Maxwidth.Text = "Max width"
        '
        'Txt_Locy
        '
        Me.Txt_Locy.AutoSize = True
        Me.Txt_Locy.Location = New System.Drawing.Point(328, 22)
        Me.Txt_Locy.Name = "Txt_Locy"
        Me.Txt_Locy.Size = New System.Drawing.Size(35, 13)
        Me.Txt_Locy.TabIndex = 21
        Me.Txt_Locy.Text = "Loc Y"
        '
        'Txt_Locx
        '
        Me.Txt_Locx.AutoSize = True
        Me.Txt_Locx.Location = New System.Drawing.Point(220, 22)
        Me.Txt_Locx.Name = "Txt_Locx"
        Me.Txt_Locx.Size = New System.Drawing.Size(35, 13)
        Me.Txt_Locx.TabIndex = 19
        Me.Txt_Locx.Text = "Loc X"
        '
        'cbo_Info
        '
        Me.cbo_Info.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_Info.FormattingEnabled = True
        Me.cbo_Info.Location = New System.Drawing.Point(41, 19)
        Me.cbo_Info.Name = "cbo_Info"
        Me.cbo_Info.Size = New System.Drawing.Size(168, 21)
        Me.cbo_Info.Sorted = True
        Me.cbo_Info.TabIndex = 18
        '
        'Txt_Info
        '
        Me.Txt_Info.AutoSize = True
        Me.Txt_Info.Location = New System.Drawing.Point(10, 22)
        Me.Txt_Info.Name = "Txt_Info"
        Me.Txt_Info.Size = New System.Drawing.Size(25, 13)
        Me.Txt_Info.TabIndex = 17
        Me.Txt_Info.Text = "Info"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(1, 562)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(589, 316)
        Me.TabControl1.TabIndex = 17
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.dgvTopHD)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(581, 290)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "TOPHD"
        Me.TabPage2.ToolTipText = "Header when meds are printed"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'dgvTopHD
        '
        Me.dgvTopHD.AllowUserToAddRows = False
        Me.dgvTopHD.AllowUserToDeleteRows = False
        Me.dgvTopHD.AllowUserToResizeColumns = False
        Me.dgvTopHD.AllowUserToResizeRows = False
        Me.dgvTopHD.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvTopHD.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvTopHD.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTopHD.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn49, Me.DataGridViewTextBoxColumn50, Me.DataGridViewTextBoxColumn51, Me.DataGridViewTextBoxColumn52, Me.DataGridViewTextBoxColumn53, Me.DataGridViewTextBoxColumn54, Me.DataGridViewTextBoxColumn55, Me.DataGridViewTextBoxColumn56, Me.DataGridViewTextBoxColumn57, Me.DataGridViewTextBoxColumn58, Me.DataGridViewTextBoxColumn59, Me.DataGridViewTextBoxColumn60})
        Me.dgvTopHD.Dock = System.Windows.Forms.DockStyle.Left
        Me.dgvTopHD.Location = New System.Drawing.Point(3, 3)
        Me.dgvTopHD.MultiSelect = False
        Me.dgvTopHD.Name = "dgvTopHD"
        Me.dgvTopHD.ReadOnly = True
        Me.dgvTopHD.RowHeadersWidth = 25
        Me.dgvTopHD.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTopHD.Size = New System.Drawing.Size(575, 284)
        Me.dgvTopHD.TabIndex = 20
        '
        'DataGridViewTextBoxColumn49
        '
        Me.DataGridViewTextBoxColumn49.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn49.Frozen = True
        Me.DataGridViewTextBoxColumn49.HeaderText = "Info"
        Me.DataGridViewTextBoxColumn49.Name = "DataGridViewTextBoxColumn49"
        Me.DataGridViewTextBoxColumn49.ReadOnly = True
        Me.DataGridViewTextBoxColumn49.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn49.Width = 50
        '
        'DataGridViewTextBoxColumn50
        '
        Me.DataGridViewTextBoxColumn50.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn50.HeaderText = "X"
        Me.DataGridViewTextBoxColumn50.Name = "DataGridViewTextBoxColumn50"
        Me.DataGridViewTextBoxColumn50.ReadOnly = True
        Me.DataGridViewTextBoxColumn50.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn50.Width = 39
        '
        'DataGridViewTextBoxColumn51
        '
        Me.DataGridViewTextBoxColumn51.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn51.HeaderText = "Y"
        Me.DataGridViewTextBoxColumn51.Name = "DataGridViewTextBoxColumn51"
        Me.DataGridViewTextBoxColumn51.ReadOnly = True
        Me.DataGridViewTextBoxColumn51.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn51.Width = 39
        '
        'DataGridViewTextBoxColumn52
        '
        Me.DataGridViewTextBoxColumn52.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn52.HeaderText = "MaxWidth"
        Me.DataGridViewTextBoxColumn52.Name = "DataGridViewTextBoxColumn52"
        Me.DataGridViewTextBoxColumn52.ReadOnly = True
        Me.DataGridViewTextBoxColumn52.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn52.Width = 80
        '
        'DataGridViewTextBoxColumn53
        '
        Me.DataGridViewTextBoxColumn53.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn53.HeaderText = "Font"
        Me.DataGridViewTextBoxColumn53.Name = "DataGridViewTextBoxColumn53"
        Me.DataGridViewTextBoxColumn53.ReadOnly = True
        Me.DataGridViewTextBoxColumn53.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn53.Width = 53
        '
        'DataGridViewTextBoxColumn54
        '
        Me.DataGridViewTextBoxColumn54.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn54.HeaderText = "Size"
        Me.DataGridViewTextBoxColumn54.Name = "DataGridViewTextBoxColumn54"
        Me.DataGridViewTextBoxColumn54.ReadOnly = True
        Me.DataGridViewTextBoxColumn54.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn54.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn54.Width = 33
        '
        'DataGridViewTextBoxColumn55
        '
        Me.DataGridViewTextBoxColumn55.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn55.HeaderText = "Style"
        Me.DataGridViewTextBoxColumn55.Name = "DataGridViewTextBoxColumn55"
        Me.DataGridViewTextBoxColumn55.ReadOnly = True
        Me.DataGridViewTextBoxColumn55.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn55.Width = 55
        '
        'DataGridViewTextBoxColumn56
        '
        Me.DataGridViewTextBoxColumn56.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn56.HeaderText = "Justify"
        Me.DataGridViewTextBoxColumn56.Name = "DataGridViewTextBoxColumn56"
        Me.DataGridViewTextBoxColumn56.ReadOnly = True
        Me.DataGridViewTextBoxColumn56.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn56.Width = 61
        '
        'DataGridViewTextBoxColumn57
        '
        Me.DataGridViewTextBoxColumn57.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn57.HeaderText = "Format"
        Me.DataGridViewTextBoxColumn57.Name = "DataGridViewTextBoxColumn57"
        Me.DataGridViewTextBoxColumn57.ReadOnly = True
        Me.DataGridViewTextBoxColumn57.Width = 64
        '
        'DataGridViewTextBoxColumn58
        '
        Me.DataGridViewTextBoxColumn58.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn58.HeaderText = "Texte"
        Me.DataGridViewTextBoxColumn58.Name = "DataGridViewTextBoxColumn58"
        Me.DataGridViewTextBoxColumn58.ReadOnly = True
        '
        'DataGridViewTextBoxColumn59
        '
        Me.DataGridViewTextBoxColumn59.HeaderText = "Sample"
        Me.DataGridViewTextBoxColumn59.Name = "DataGridViewTextBoxColumn59"
        Me.DataGridViewTextBoxColumn59.ReadOnly = True
        Me.DataGridViewTextBoxColumn59.Visible = False
        Me.DataGridViewTextBoxColumn59.Width = 67
        '
        'DataGridViewTextBoxColumn60
        '
        Me.DataGridViewTextBoxColumn60.HeaderText = "CellWidth"
        Me.DataGridViewTextBoxColumn60.Name = "DataGridViewTextBoxColumn60"
        Me.DataGridViewTextBoxColumn60.ReadOnly = True
        Me.DataGridViewTextBoxColumn60.Visible = False
        Me.DataGridViewTextBoxColumn60.Width = 77
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.dgvHdr1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(581, 290)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "HDR1"
        Me.TabPage3.ToolTipText = "Medication line in header table for single line"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'dgvHdr1
        '
        Me.dgvHdr1.AllowUserToAddRows = False
        Me.dgvHdr1.AllowUserToDeleteRows = False
        Me.dgvHdr1.AllowUserToResizeColumns = False
        Me.dgvHdr1.AllowUserToResizeRows = False
        Me.dgvHdr1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvHdr1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvHdr1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvHdr1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.HDR1_Width, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12, Me.title})
        Me.dgvHdr1.Dock = System.Windows.Forms.DockStyle.Left
        Me.dgvHdr1.Location = New System.Drawing.Point(0, 0)
        Me.dgvHdr1.MultiSelect = False
        Me.dgvHdr1.Name = "dgvHdr1"
        Me.dgvHdr1.RowHeadersWidth = 25
        Me.dgvHdr1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvHdr1.Size = New System.Drawing.Size(578, 290)
        Me.dgvHdr1.TabIndex = 19
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn1.Frozen = True
        Me.DataGridViewTextBoxColumn1.HeaderText = "Info"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn1.Width = 50
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn2.HeaderText = "X"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 39
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn3.HeaderText = "Y"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Visible = False
        '
        'HDR1_Width
        '
        Me.HDR1_Width.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.HDR1_Width.HeaderText = "Width"
        Me.HDR1_Width.Name = "HDR1_Width"
        Me.HDR1_Width.Width = 60
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn5.HeaderText = "Font"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn5.Width = 34
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn6.HeaderText = "Size"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Width = 52
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn7.HeaderText = "Style"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn7.Visible = False
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn8.HeaderText = "Justify"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn8.Visible = False
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn9.HeaderText = "Format"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.Width = 64
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn10.HeaderText = "Title"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "Sample"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.Visible = False
        Me.DataGridViewTextBoxColumn11.Width = 67
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = "CellWidth"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.Visible = False
        Me.DataGridViewTextBoxColumn12.Width = 77
        '
        'title
        '
        Me.title.HeaderText = "Title"
        Me.title.Name = "title"
        Me.title.Visible = False
        Me.title.Width = 52
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.dgvHDR2)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(581, 290)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "HDR2"
        Me.TabPage4.ToolTipText = "Medication line in header table for double line"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'dgvHDR2
        '
        Me.dgvHDR2.AllowUserToAddRows = False
        Me.dgvHDR2.AllowUserToDeleteRows = False
        Me.dgvHDR2.AllowUserToResizeColumns = False
        Me.dgvHDR2.AllowUserToResizeRows = False
        Me.dgvHDR2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvHDR2.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvHDR2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvHDR2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14, Me.DataGridViewTextBoxColumn15, Me.DataGridViewTextBoxColumn16, Me.DataGridViewTextBoxColumn17, Me.DataGridViewTextBoxColumn18, Me.DataGridViewTextBoxColumn19, Me.DataGridViewTextBoxColumn20, Me.DataGridViewTextBoxColumn21, Me.DataGridViewTextBoxColumn22, Me.DataGridViewTextBoxColumn23, Me.DataGridViewTextBoxColumn24, Me.DataGridViewTextBoxColumn61})
        Me.dgvHDR2.Dock = System.Windows.Forms.DockStyle.Left
        Me.dgvHDR2.Location = New System.Drawing.Point(0, 0)
        Me.dgvHDR2.MultiSelect = False
        Me.dgvHDR2.Name = "dgvHDR2"
        Me.dgvHDR2.RowHeadersWidth = 25
        Me.dgvHDR2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvHDR2.Size = New System.Drawing.Size(575, 290)
        Me.dgvHDR2.TabIndex = 19
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn13.Frozen = True
        Me.DataGridViewTextBoxColumn13.HeaderText = "Info"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn13.Width = 50
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn14.HeaderText = "X"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.Width = 39
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn15.HeaderText = "Y"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.Visible = False
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn16.HeaderText = "Width"
        Me.DataGridViewTextBoxColumn16.MaxInputLength = 3
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn16.Width = 60
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn17.HeaderText = "Font"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn17.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn17.Width = 34
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn18.HeaderText = "Size"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.Width = 52
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn19.HeaderText = "Style"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn19.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn19.Visible = False
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn20.HeaderText = "Justify"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn20.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn20.Visible = False
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn21.HeaderText = "Format"
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.Width = 64
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn22.HeaderText = "Title"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.HeaderText = "Sample"
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.Visible = False
        Me.DataGridViewTextBoxColumn23.Width = 67
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.HeaderText = "CellWidth"
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewTextBoxColumn24.Visible = False
        Me.DataGridViewTextBoxColumn24.Width = 77
        '
        'DataGridViewTextBoxColumn61
        '
        Me.DataGridViewTextBoxColumn61.HeaderText = "title"
        Me.DataGridViewTextBoxColumn61.Name = "DataGridViewTextBoxColumn61"
        Me.DataGridViewTextBoxColumn61.Visible = False
        Me.DataGridViewTextBoxColumn61.Width = 48
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.dgvBlist)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(581, 290)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "BLIST"
        Me.TabPage6.ToolTipText = "Blister info when meds are printed"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'dgvBlist
        '
        Me.dgvBlist.AllowUserToAddRows = False
        Me.dgvBlist.AllowUserToDeleteRows = False
        Me.dgvBlist.AllowUserToResizeColumns = False
        Me.dgvBlist.AllowUserToResizeRows = False
        Me.dgvBlist.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvBlist.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvBlist.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBlist.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn25, Me.DataGridViewTextBoxColumn26, Me.DataGridViewTextBoxColumn27, Me.DataGridViewTextBoxColumn28, Me.DataGridViewTextBoxColumn29, Me.DataGridViewTextBoxColumn30, Me.DataGridViewTextBoxColumn31, Me.DataGridViewTextBoxColumn32, Me.DataGridViewTextBoxColumn33, Me.DataGridViewTextBoxColumn34, Me.DataGridViewTextBoxColumn35, Me.DataGridViewTextBoxColumn36})
        Me.dgvBlist.Dock = System.Windows.Forms.DockStyle.Left
        Me.dgvBlist.Location = New System.Drawing.Point(0, 0)
        Me.dgvBlist.MultiSelect = False
        Me.dgvBlist.Name = "dgvBlist"
        Me.dgvBlist.ReadOnly = True
        Me.dgvBlist.RowHeadersWidth = 25
        Me.dgvBlist.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvBlist.Size = New System.Drawing.Size(578, 290)
        Me.dgvBlist.TabIndex = 19
        '
        'DataGridViewTextBoxColumn25
        '
        Me.DataGridViewTextBoxColumn25.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn25.Frozen = True
        Me.DataGridViewTextBoxColumn25.HeaderText = "Info"
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        Me.DataGridViewTextBoxColumn25.ReadOnly = True
        Me.DataGridViewTextBoxColumn25.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn25.Width = 50
        '
        'DataGridViewTextBoxColumn26
        '
        Me.DataGridViewTextBoxColumn26.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn26.HeaderText = "X"
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        Me.DataGridViewTextBoxColumn26.ReadOnly = True
        Me.DataGridViewTextBoxColumn26.Width = 39
        '
        'DataGridViewTextBoxColumn27
        '
        Me.DataGridViewTextBoxColumn27.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn27.HeaderText = "Y"
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        Me.DataGridViewTextBoxColumn27.ReadOnly = True
        Me.DataGridViewTextBoxColumn27.Width = 39
        '
        'DataGridViewTextBoxColumn28
        '
        Me.DataGridViewTextBoxColumn28.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn28.HeaderText = "MaxWidth"
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        Me.DataGridViewTextBoxColumn28.ReadOnly = True
        Me.DataGridViewTextBoxColumn28.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn28.Width = 80
        '
        'DataGridViewTextBoxColumn29
        '
        Me.DataGridViewTextBoxColumn29.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn29.HeaderText = "Font"
        Me.DataGridViewTextBoxColumn29.MinimumWidth = 15
        Me.DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        Me.DataGridViewTextBoxColumn29.ReadOnly = True
        Me.DataGridViewTextBoxColumn29.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn29.Width = 53
        '
        'DataGridViewTextBoxColumn30
        '
        Me.DataGridViewTextBoxColumn30.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn30.HeaderText = "Size"
        Me.DataGridViewTextBoxColumn30.Name = "DataGridViewTextBoxColumn30"
        Me.DataGridViewTextBoxColumn30.ReadOnly = True
        Me.DataGridViewTextBoxColumn30.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn30.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn30.Width = 33
        '
        'DataGridViewTextBoxColumn31
        '
        Me.DataGridViewTextBoxColumn31.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn31.HeaderText = "Style"
        Me.DataGridViewTextBoxColumn31.Name = "DataGridViewTextBoxColumn31"
        Me.DataGridViewTextBoxColumn31.ReadOnly = True
        Me.DataGridViewTextBoxColumn31.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn31.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn31.Width = 36
        '
        'DataGridViewTextBoxColumn32
        '
        Me.DataGridViewTextBoxColumn32.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn32.HeaderText = "Justify"
        Me.DataGridViewTextBoxColumn32.Name = "DataGridViewTextBoxColumn32"
        Me.DataGridViewTextBoxColumn32.ReadOnly = True
        Me.DataGridViewTextBoxColumn32.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn32.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn32.Width = 42
        '
        'DataGridViewTextBoxColumn33
        '
        Me.DataGridViewTextBoxColumn33.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn33.HeaderText = "Format"
        Me.DataGridViewTextBoxColumn33.Name = "DataGridViewTextBoxColumn33"
        Me.DataGridViewTextBoxColumn33.ReadOnly = True
        Me.DataGridViewTextBoxColumn33.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn33.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn33.Width = 45
        '
        'DataGridViewTextBoxColumn34
        '
        Me.DataGridViewTextBoxColumn34.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn34.HeaderText = "Texte"
        Me.DataGridViewTextBoxColumn34.Name = "DataGridViewTextBoxColumn34"
        Me.DataGridViewTextBoxColumn34.ReadOnly = True
        Me.DataGridViewTextBoxColumn34.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn34.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn35
        '
        Me.DataGridViewTextBoxColumn35.HeaderText = "Sample"
        Me.DataGridViewTextBoxColumn35.Name = "DataGridViewTextBoxColumn35"
        Me.DataGridViewTextBoxColumn35.ReadOnly = True
        Me.DataGridViewTextBoxColumn35.Visible = False
        Me.DataGridViewTextBoxColumn35.Width = 67
        '
        'DataGridViewTextBoxColumn36
        '
        Me.DataGridViewTextBoxColumn36.HeaderText = "CellWidth"
        Me.DataGridViewTextBoxColumn36.Name = "DataGridViewTextBoxColumn36"
        Me.DataGridViewTextBoxColumn36.ReadOnly = True
        Me.DataGridViewTextBoxColumn36.Visible = False
        Me.DataGridViewTextBoxColumn36.Width = 77
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.PRN_Gen_Default)
        Me.TabPage1.Controls.Add(Me.dgvPRN)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(581, 290)
        Me.TabPage1.TabIndex = 6
        Me.TabPage1.Text = "PRN"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'PRN_Gen_Default
        '
        Me.PRN_Gen_Default.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PRN_Gen_Default.Location = New System.Drawing.Point(471, 51)
        Me.PRN_Gen_Default.Name = "PRN_Gen_Default"
        Me.PRN_Gen_Default.Size = New System.Drawing.Size(90, 47)
        Me.PRN_Gen_Default.TabIndex = 46
        Me.PRN_Gen_Default.Text = "Create Default PRN Blister Definition"
        Me.PRN_Gen_Default.UseVisualStyleBackColor = True
        '
        'dgvPRN
        '
        Me.dgvPRN.AllowUserToAddRows = False
        Me.dgvPRN.AllowUserToDeleteRows = False
        Me.dgvPRN.AllowUserToResizeColumns = False
        Me.dgvPRN.AllowUserToResizeRows = False
        Me.dgvPRN.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvPRN.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvPRN.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPRN.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn37, Me.DataGridViewTextBoxColumn38, Me.DataGridViewTextBoxColumn39, Me.DataGridViewTextBoxColumn40, Me.DataGridViewTextBoxColumn41, Me.DataGridViewTextBoxColumn42, Me.DataGridViewTextBoxColumn43, Me.DataGridViewTextBoxColumn44, Me.DataGridViewTextBoxColumn45, Me.DataGridViewTextBoxColumn46, Me.DataGridViewTextBoxColumn47, Me.DataGridViewTextBoxColumn48})
        Me.dgvPRN.Dock = System.Windows.Forms.DockStyle.Left
        Me.dgvPRN.Location = New System.Drawing.Point(3, 3)
        Me.dgvPRN.MultiSelect = False
        Me.dgvPRN.Name = "dgvPRN"
        Me.dgvPRN.RowHeadersWidth = 25
        Me.dgvPRN.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPRN.Size = New System.Drawing.Size(575, 284)
        Me.dgvPRN.TabIndex = 19
        '
        'DataGridViewTextBoxColumn37
        '
        Me.DataGridViewTextBoxColumn37.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn37.Frozen = True
        Me.DataGridViewTextBoxColumn37.HeaderText = "Info"
        Me.DataGridViewTextBoxColumn37.Name = "DataGridViewTextBoxColumn37"
        Me.DataGridViewTextBoxColumn37.ReadOnly = True
        Me.DataGridViewTextBoxColumn37.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn37.Width = 50
        '
        'DataGridViewTextBoxColumn38
        '
        Me.DataGridViewTextBoxColumn38.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn38.HeaderText = "X"
        Me.DataGridViewTextBoxColumn38.Name = "DataGridViewTextBoxColumn38"
        Me.DataGridViewTextBoxColumn38.Width = 39
        '
        'DataGridViewTextBoxColumn39
        '
        Me.DataGridViewTextBoxColumn39.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn39.HeaderText = "Y"
        Me.DataGridViewTextBoxColumn39.Name = "DataGridViewTextBoxColumn39"
        Me.DataGridViewTextBoxColumn39.Width = 39
        '
        'DataGridViewTextBoxColumn40
        '
        Me.DataGridViewTextBoxColumn40.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn40.HeaderText = "MaxWidth"
        Me.DataGridViewTextBoxColumn40.Name = "DataGridViewTextBoxColumn40"
        Me.DataGridViewTextBoxColumn40.Width = 80
        '
        'DataGridViewTextBoxColumn41
        '
        Me.DataGridViewTextBoxColumn41.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn41.HeaderText = "Font"
        Me.DataGridViewTextBoxColumn41.Name = "DataGridViewTextBoxColumn41"
        Me.DataGridViewTextBoxColumn41.ReadOnly = True
        Me.DataGridViewTextBoxColumn41.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn41.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn41.Width = 34
        '
        'DataGridViewTextBoxColumn42
        '
        Me.DataGridViewTextBoxColumn42.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn42.HeaderText = "Size"
        Me.DataGridViewTextBoxColumn42.Name = "DataGridViewTextBoxColumn42"
        Me.DataGridViewTextBoxColumn42.Width = 52
        '
        'DataGridViewTextBoxColumn43
        '
        Me.DataGridViewTextBoxColumn43.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn43.HeaderText = "Style"
        Me.DataGridViewTextBoxColumn43.Name = "DataGridViewTextBoxColumn43"
        Me.DataGridViewTextBoxColumn43.ReadOnly = True
        Me.DataGridViewTextBoxColumn43.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn43.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn43.Width = 36
        '
        'DataGridViewTextBoxColumn44
        '
        Me.DataGridViewTextBoxColumn44.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn44.HeaderText = "Justify"
        Me.DataGridViewTextBoxColumn44.Name = "DataGridViewTextBoxColumn44"
        Me.DataGridViewTextBoxColumn44.ReadOnly = True
        Me.DataGridViewTextBoxColumn44.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn44.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn44.Width = 42
        '
        'DataGridViewTextBoxColumn45
        '
        Me.DataGridViewTextBoxColumn45.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn45.HeaderText = "Format"
        Me.DataGridViewTextBoxColumn45.Name = "DataGridViewTextBoxColumn45"
        Me.DataGridViewTextBoxColumn45.ReadOnly = True
        Me.DataGridViewTextBoxColumn45.Width = 64
        '
        'DataGridViewTextBoxColumn46
        '
        Me.DataGridViewTextBoxColumn46.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn46.HeaderText = "Texte"
        Me.DataGridViewTextBoxColumn46.Name = "DataGridViewTextBoxColumn46"
        '
        'DataGridViewTextBoxColumn47
        '
        Me.DataGridViewTextBoxColumn47.HeaderText = "Sample"
        Me.DataGridViewTextBoxColumn47.Name = "DataGridViewTextBoxColumn47"
        Me.DataGridViewTextBoxColumn47.Visible = False
        Me.DataGridViewTextBoxColumn47.Width = 67
        '
        'DataGridViewTextBoxColumn48
        '
        Me.DataGridViewTextBoxColumn48.HeaderText = "CellWidth"
        Me.DataGridViewTextBoxColumn48.Name = "DataGridViewTextBoxColumn48"
        Me.DataGridViewTextBoxColumn48.Visible = False
        Me.DataGridViewTextBoxColumn48.Width = 77
        '
        'BlistAM
        '
        Me.BlistAM.BackColor = System.Drawing.Color.Yellow
        Me.BlistAM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BlistAM.Location = New System.Drawing.Point(3, 278)
        Me.BlistAM.Name = "BlistAM"
        Me.BlistAM.Size = New System.Drawing.Size(221, 113)
        Me.BlistAM.TabIndex = 7
        '
        'BlistPM
        '
        Me.BlistPM.BackColor = System.Drawing.Color.White
        Me.BlistPM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BlistPM.Location = New System.Drawing.Point(221, 278)
        Me.BlistPM.Name = "BlistPM"
        Me.BlistPM.Size = New System.Drawing.Size(197, 113)
        Me.BlistPM.TabIndex = 9
        '
        'BlistEv
        '
        Me.BlistEv.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BlistEv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BlistEv.Location = New System.Drawing.Point(417, 278)
        Me.BlistEv.Name = "BlistEv"
        Me.BlistEv.Size = New System.Drawing.Size(197, 113)
        Me.BlistEv.TabIndex = 10
        '
        'BlistHT
        '
        Me.BlistHT.BackColor = System.Drawing.Color.LightSteelBlue
        Me.BlistHT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BlistHT.Location = New System.Drawing.Point(613, 278)
        Me.BlistHT.Name = "BlistHT"
        Me.BlistHT.Size = New System.Drawing.Size(197, 113)
        Me.BlistHT.TabIndex = 11
        '
        'TopHdr
        '
        Me.TopHdr.BackColor = System.Drawing.Color.White
        Me.TopHdr.Location = New System.Drawing.Point(3, 1)
        Me.TopHdr.Name = "TopHdr"
        Me.TopHdr.Size = New System.Drawing.Size(811, 70)
        Me.TopHdr.TabIndex = 13
        Me.TopHdr.TabStop = True
        '
        'ComboBox6
        '
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.Items.AddRange(New Object() {"BOLD", "LOGO", "REGULAR"})
        Me.ComboBox6.Location = New System.Drawing.Point(39, 40)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox6.TabIndex = 5
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(3, Barcode_2D_Size)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(30, 13)
        Me.Label25.TabIndex = 4
        Me.Label25.Text = "Style"
        '
        'ComboBox7
        '
        Me.ComboBox7.FormattingEnabled = True
        Me.ComboBox7.Items.AddRange(New Object() {"4", "6", "7", "8", "9", "10", "11", "12", "14", "16", "18", "20", "24"})
        Me.ComboBox7.Location = New System.Drawing.Point(204, 13)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(44, 21)
        Me.ComboBox7.TabIndex = 3
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(171, 16)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(27, 13)
        Me.Label26.TabIndex = 2
        Me.Label26.Text = "Size"
        '
        'ComboBox8
        '
        Me.ComboBox8.FormattingEnabled = True
        Me.ComboBox8.Items.AddRange(New Object() {"Arial", "Arial Narrow"})
        Me.ComboBox8.Location = New System.Drawing.Point(44, 13)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox8.TabIndex = 1
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(3, 16)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(35, 13)
        Me.Label27.TabIndex = 0
        Me.Label27.Text = "Name"
        '
        'dgv_hdr2_1
        '
        Me.dgv_hdr2_1.BackColor = System.Drawing.Color.White
        Me.dgv_hdr2_1.Controls.Add(Me.Toggle_Hdr)
        Me.dgv_hdr2_1.Location = New System.Drawing.Point(3, 70)
        Me.dgv_hdr2_1.Name = "dgv_hdr2_1"
        Me.dgv_hdr2_1.Size = New System.Drawing.Size(811, 208)
        Me.dgv_hdr2_1.TabIndex = 15
        '
        'Toggle_Hdr
        '
        Me.Toggle_Hdr.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Toggle_Hdr.Location = New System.Drawing.Point(740, 180)
        Me.Toggle_Hdr.Name = "Toggle_Hdr"
        Me.Toggle_Hdr.Size = New System.Drawing.Size(62, 23)
        Me.Toggle_Hdr.TabIndex = 18
        Me.Toggle_Hdr.Text = "1<=>2"
        Me.Toggle_Hdr.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(861, 592)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(Barcode_2D_Size, 13)
        Me.Label2.TabIndex = 41
        Me.Label2.Text = "Config :"
        '
        'Config_List
        '
        Me.Config_List.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Config_List.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Config_List.FormattingEnabled = True
        Me.Config_List.Location = New System.Drawing.Point(861, 607)
        Me.Config_List.Name = "Config_List"
        Me.Config_List.Size = New System.Drawing.Size(192, 21)
        Me.Config_List.TabIndex = 17
        '
        'Copy_Btn
        '
        Me.Copy_Btn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Copy_Btn.Location = New System.Drawing.Point(970, 809)
        Me.Copy_Btn.Name = "Copy_Btn"
        Me.Copy_Btn.Size = New System.Drawing.Size(91, 23)
        Me.Copy_Btn.TabIndex = 42
        Me.Copy_Btn.Text = "Copy Set"
        Me.Copy_Btn.UseVisualStyleBackColor = True
        '
        'Del_Set_Btn
        '
        Me.Del_Set_Btn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Del_Set_Btn.Location = New System.Drawing.Point(854, 766)
        Me.Del_Set_Btn.Name = "Del_Set_Btn"
        Me.Del_Set_Btn.Size = New System.Drawing.Size(100, 23)
        Me.Del_Set_Btn.TabIndex = 44
        Me.Del_Set_Btn.Text = "Delete Set"
        Me.Del_Set_Btn.UseVisualStyleBackColor = True
        '
        'HDR_Adjust
        '
        Me.HDR_Adjust.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HDR_Adjust.Location = New System.Drawing.Point(970, 724)
        Me.HDR_Adjust.Name = "HDR_Adjust"
        Me.HDR_Adjust.Size = New System.Drawing.Size(90, 23)
        Me.HDR_Adjust.TabIndex = 45
        Me.HDR_Adjust.Text = "Adjust to 810"
        Me.HDR_Adjust.UseVisualStyleBackColor = True
        '
        'Load_From_File
        '
        Me.Load_From_File.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Load_From_File.Location = New System.Drawing.Point(854, 809)
        Me.Load_From_File.Name = "Load_From_File"
        Me.Load_From_File.Size = New System.Drawing.Size(101, 23)
        Me.Load_From_File.TabIndex = 46
        Me.Load_From_File.Text = "Load From File"
        Me.Load_From_File.UseVisualStyleBackColor = True
        '
        'CS_Maker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(1073, 887)
        Me.Controls.Add(Me.dgv_hdr2_1)
        Me.Controls.Add(Me.BlistHT)
        Me.Controls.Add(Me.TopHdr)
        Me.Controls.Add(Me.BlistAM)
        Me.Controls.Add(Me.Load_From_File)
        Me.Controls.Add(Me.BlistEv)
        Me.Controls.Add(Me.BlistPM)
        Me.Controls.Add(Me.HDR_Adjust)
        Me.Controls.Add(Me.Del_Set_Btn)
        Me.Controls.Add(Me.Copy_Btn)
        Me.Controls.Add(Me.Save_Btn)
        Me.Controls.Add(Me.but_Remove)
        Me.Controls.Add(Me.but_Print)
        Me.Controls.Add(Me.ButExport)
        Me.Controls.Add(Me.chk_ShowZones)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.FilterName)
        Me.Controls.Add(Me.Config_List)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.TabControl1)
        Me.MinimumSize = New System.Drawing.Size(830, 726)
        Me.Name = "CS_Maker"
        Me.Text = "Custom Set Maker"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.Num_Max_Wdth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_LocY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_Locx, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.Num_FontSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        CType(Me.dgvTopHD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.dgvHdr1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        CType(Me.dgvHDR2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        CType(Me.dgvBlist, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        CType(Me.dgvPRN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.dgv_hdr2_1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
