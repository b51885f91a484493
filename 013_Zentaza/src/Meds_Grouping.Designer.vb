Partial Class Meds_Grouping
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Meds_Grouping))
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.CONFIG_STD = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Int_Time_STD = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.STD_LV = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.CONFIG_SEP = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Int_Time_SEP = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SEP_LV = New System.Windows.Forms.ListView()
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.CONFIG_GR1 = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Int_Time_GR1 = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GR1_LV = New System.Windows.Forms.ListView()
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.NOP_LV = New System.Windows.Forms.ListView()
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.CONFIG_GR2 = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Int_Time_GR2 = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GR2_LV = New System.Windows.Forms.ListView()
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Reset = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.CONFIG_GR7 = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Int_Time_GR7 = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GR7_LV = New System.Windows.Forms.ListView()
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.CONFIG_GR3 = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Int_Time_GR3 = New System.Windows.Forms.ComboBox()
        Me.GR3_LV = New System.Windows.Forms.ListView()
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.CONFIG_GR6 = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Int_Time_GR6 = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.GR6_LV = New System.Windows.Forms.ListView()
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.CONFIG_GR5 = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Int_Time_GR5 = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.GR5_LV = New System.Windows.Forms.ListView()
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.CONFIG_GR4 = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Int_Time_GR4 = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GR4_LV = New System.Windows.Forms.ListView()
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Video_Med_Grouping = New System.Windows.Forms.PictureBox()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel10.SuspendLayout()
        CType(Me.Video_Med_Grouping, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.OK_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OK_Button.Location = New System.Drawing.Point(452, 693)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK !"
        Me.OK_Button.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.CONFIG_STD)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.Int_Time_STD)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.STD_LV)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Location = New System.Drawing.Point(5, 59)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(190, 300)
        Me.Panel1.TabIndex = 1
        '
        'CONFIG_STD
        '
        Me.CONFIG_STD.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CONFIG_STD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CONFIG_STD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CONFIG_STD.FormattingEnabled = True
        Me.CONFIG_STD.Items.AddRange(New Object() {"Female", "Male"})
        Me.CONFIG_STD.Location = New System.Drawing.Point(7, 265)
        Me.CONFIG_STD.Name = "CONFIG_STD"
        Me.CONFIG_STD.Size = New System.Drawing.Size(167, 24)
        Me.CONFIG_STD.Sorted = True
        Me.CONFIG_STD.TabIndex = 63
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(7, 247)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(86, 15)
        Me.Label21.TabIndex = 62
        Me.Label21.Text = "Configuration :"
        '
        'Int_Time_STD
        '
        Me.Int_Time_STD.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Int_Time_STD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Int_Time_STD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Int_Time_STD.FormattingEnabled = True
        Me.Int_Time_STD.Items.AddRange(New Object() {"Female", "Male"})
        Me.Int_Time_STD.Location = New System.Drawing.Point(7, 219)
        Me.Int_Time_STD.Name = "Int_Time_STD"
        Me.Int_Time_STD.Size = New System.Drawing.Size(167, 24)
        Me.Int_Time_STD.Sorted = True
        Me.Int_Time_STD.TabIndex = 61
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 201)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 15)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Intake Time :"
        '
        'STD_LV
        '
        Me.STD_LV.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.STD_LV.AllowDrop = True
        Me.STD_LV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.STD_LV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.STD_LV.FullRowSelect = True
        Me.STD_LV.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.STD_LV.HideSelection = False
        Me.STD_LV.HoverSelection = True
        Me.STD_LV.LabelWrap = False
        Me.STD_LV.Location = New System.Drawing.Point(3, 24)
        Me.STD_LV.MultiSelect = False
        Me.STD_LV.Name = "STD_LV"
        Me.STD_LV.Size = New System.Drawing.Size(184, 175)
        Me.STD_LV.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.STD_LV.TabIndex = 0
        Me.STD_LV.UseCompatibleStateImageBehavior = False
        Me.STD_LV.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = ""
        Me.ColumnHeader1.Width = 180
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(43, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Standard Process"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(25, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(140, 15)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Alone on Separate Page"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.CONFIG_SEP)
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Controls.Add(Me.Int_Time_SEP)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.SEP_LV)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Location = New System.Drawing.Point(200, 59)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(190, 300)
        Me.Panel2.TabIndex = 3
        '
        'CONFIG_SEP
        '
        Me.CONFIG_SEP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CONFIG_SEP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CONFIG_SEP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CONFIG_SEP.FormattingEnabled = True
        Me.CONFIG_SEP.Items.AddRange(New Object() {"Female", "Male"})
        Me.CONFIG_SEP.Location = New System.Drawing.Point(9, 265)
        Me.CONFIG_SEP.Name = "CONFIG_SEP"
        Me.CONFIG_SEP.Size = New System.Drawing.Size(167, 24)
        Me.CONFIG_SEP.Sorted = True
        Me.CONFIG_SEP.TabIndex = 65
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(9, 247)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(86, 15)
        Me.Label22.TabIndex = 64
        Me.Label22.Text = "Configuration :"
        '
        'Int_Time_SEP
        '
        Me.Int_Time_SEP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Int_Time_SEP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Int_Time_SEP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Int_Time_SEP.FormattingEnabled = True
        Me.Int_Time_SEP.Items.AddRange(New Object() {"Female", "Male"})
        Me.Int_Time_SEP.Location = New System.Drawing.Point(9, 219)
        Me.Int_Time_SEP.Name = "Int_Time_SEP"
        Me.Int_Time_SEP.Size = New System.Drawing.Size(167, 24)
        Me.Int_Time_SEP.Sorted = True
        Me.Int_Time_SEP.TabIndex = 61
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(9, 201)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 15)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Intake Time :"
        '
        'SEP_LV
        '
        Me.SEP_LV.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.SEP_LV.AllowDrop = True
        Me.SEP_LV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SEP_LV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2})
        Me.SEP_LV.FullRowSelect = True
        Me.SEP_LV.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.SEP_LV.HideSelection = False
        Me.SEP_LV.HoverSelection = True
        Me.SEP_LV.LabelWrap = False
        Me.SEP_LV.Location = New System.Drawing.Point(3, 24)
        Me.SEP_LV.MultiSelect = False
        Me.SEP_LV.Name = "SEP_LV"
        Me.SEP_LV.Size = New System.Drawing.Size(184, 175)
        Me.SEP_LV.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.SEP_LV.TabIndex = 0
        Me.SEP_LV.UseCompatibleStateImageBehavior = False
        Me.SEP_LV.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = ""
        Me.ColumnHeader2.Width = 180
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(66, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(58, 15)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Group #1"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.Controls.Add(Me.CONFIG_GR1)
        Me.Panel3.Controls.Add(Me.Label23)
        Me.Panel3.Controls.Add(Me.Int_Time_GR1)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.GR1_LV)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Location = New System.Drawing.Point(395, 59)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(190, 300)
        Me.Panel3.TabIndex = 5
        '
        'CONFIG_GR1
        '
        Me.CONFIG_GR1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CONFIG_GR1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CONFIG_GR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CONFIG_GR1.FormattingEnabled = True
        Me.CONFIG_GR1.Items.AddRange(New Object() {"Female", "Male"})
        Me.CONFIG_GR1.Location = New System.Drawing.Point(10, 265)
        Me.CONFIG_GR1.Name = "CONFIG_GR1"
        Me.CONFIG_GR1.Size = New System.Drawing.Size(167, 24)
        Me.CONFIG_GR1.Sorted = True
        Me.CONFIG_GR1.TabIndex = 67
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(10, 247)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(86, 15)
        Me.Label23.TabIndex = 66
        Me.Label23.Text = "Configuration :"
        '
        'Int_Time_GR1
        '
        Me.Int_Time_GR1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Int_Time_GR1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Int_Time_GR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Int_Time_GR1.FormattingEnabled = True
        Me.Int_Time_GR1.Items.AddRange(New Object() {"Female", "Male"})
        Me.Int_Time_GR1.Location = New System.Drawing.Point(10, 219)
        Me.Int_Time_GR1.Name = "Int_Time_GR1"
        Me.Int_Time_GR1.Size = New System.Drawing.Size(167, 24)
        Me.Int_Time_GR1.Sorted = True
        Me.Int_Time_GR1.TabIndex = 61
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(10, 201)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(77, 15)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Intake Time :"
        '
        'GR1_LV
        '
        Me.GR1_LV.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.GR1_LV.AllowDrop = True
        Me.GR1_LV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GR1_LV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3})
        Me.GR1_LV.FullRowSelect = True
        Me.GR1_LV.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.GR1_LV.HideSelection = False
        Me.GR1_LV.HoverSelection = True
        Me.GR1_LV.LabelWrap = False
        Me.GR1_LV.Location = New System.Drawing.Point(3, 24)
        Me.GR1_LV.MultiSelect = False
        Me.GR1_LV.Name = "GR1_LV"
        Me.GR1_LV.Size = New System.Drawing.Size(184, 175)
        Me.GR1_LV.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.GR1_LV.TabIndex = 0
        Me.GR1_LV.UseCompatibleStateImageBehavior = False
        Me.GR1_LV.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = ""
        Me.ColumnHeader3.Width = 180
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(17, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(157, 15)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Never Print on Blister Packs"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.White
        Me.Panel4.Controls.Add(Me.NOP_LV)
        Me.Panel4.Controls.Add(Me.Label7)
        Me.Panel4.Location = New System.Drawing.Point(786, 371)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(190, 300)
        Me.Panel4.TabIndex = 7
        '
        'NOP_LV
        '
        Me.NOP_LV.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.NOP_LV.AllowDrop = True
        Me.NOP_LV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NOP_LV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5})
        Me.NOP_LV.FullRowSelect = True
        Me.NOP_LV.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.NOP_LV.HideSelection = False
        Me.NOP_LV.HoverSelection = True
        Me.NOP_LV.LabelWrap = False
        Me.NOP_LV.Location = New System.Drawing.Point(3, 24)
        Me.NOP_LV.MultiSelect = False
        Me.NOP_LV.Name = "NOP_LV"
        Me.NOP_LV.Size = New System.Drawing.Size(184, 258)
        Me.NOP_LV.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.NOP_LV.TabIndex = 0
        Me.NOP_LV.UseCompatibleStateImageBehavior = False
        Me.NOP_LV.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = ""
        Me.ColumnHeader5.Width = 180
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(66, 4)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(58, 15)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "Group #2"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.White
        Me.Panel5.Controls.Add(Me.CONFIG_GR2)
        Me.Panel5.Controls.Add(Me.Label24)
        Me.Panel5.Controls.Add(Me.Int_Time_GR2)
        Me.Panel5.Controls.Add(Me.Label10)
        Me.Panel5.Controls.Add(Me.Label9)
        Me.Panel5.Controls.Add(Me.GR2_LV)
        Me.Panel5.Location = New System.Drawing.Point(590, 59)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(190, 300)
        Me.Panel5.TabIndex = 9
        '
        'CONFIG_GR2
        '
        Me.CONFIG_GR2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CONFIG_GR2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CONFIG_GR2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CONFIG_GR2.FormattingEnabled = True
        Me.CONFIG_GR2.Items.AddRange(New Object() {"Female", "Male"})
        Me.CONFIG_GR2.Location = New System.Drawing.Point(10, 265)
        Me.CONFIG_GR2.Name = "CONFIG_GR2"
        Me.CONFIG_GR2.Size = New System.Drawing.Size(167, 24)
        Me.CONFIG_GR2.Sorted = True
        Me.CONFIG_GR2.TabIndex = 69
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(10, 247)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(86, 15)
        Me.Label24.TabIndex = 68
        Me.Label24.Text = "Configuration :"
        '
        'Int_Time_GR2
        '
        Me.Int_Time_GR2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Int_Time_GR2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Int_Time_GR2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Int_Time_GR2.FormattingEnabled = True
        Me.Int_Time_GR2.Items.AddRange(New Object() {"Female", "Male"})
        Me.Int_Time_GR2.Location = New System.Drawing.Point(10, 219)
        Me.Int_Time_GR2.Name = "Int_Time_GR2"
        Me.Int_Time_GR2.Size = New System.Drawing.Size(167, 24)
        Me.Int_Time_GR2.Sorted = True
        Me.Int_Time_GR2.TabIndex = 61
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(10, 201)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(77, 15)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "Intake Time :"
        '
        'GR2_LV
        '
        Me.GR2_LV.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.GR2_LV.AllowDrop = True
        Me.GR2_LV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GR2_LV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4})
        Me.GR2_LV.FullRowSelect = True
        Me.GR2_LV.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.GR2_LV.HideSelection = False
        Me.GR2_LV.HoverSelection = True
        Me.GR2_LV.LabelWrap = False
        Me.GR2_LV.Location = New System.Drawing.Point(3, 24)
        Me.GR2_LV.MultiSelect = False
        Me.GR2_LV.Name = "GR2_LV"
        Me.GR2_LV.Size = New System.Drawing.Size(184, 175)
        Me.GR2_LV.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.GR2_LV.TabIndex = 0
        Me.GR2_LV.UseCompatibleStateImageBehavior = False
        Me.GR2_LV.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = ""
        Me.ColumnHeader4.Width = 180
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Label8.Location = New System.Drawing.Point(6, 19)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(678, 16)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "To modify a processing, drag and drop the meds and select the intake time to use " & _
    "for each group."
        '
        'Reset
        '
        Me.Reset.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Reset.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Reset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Reset.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Reset.Location = New System.Drawing.Point(771, 12)
        Me.Reset.Name = "Reset"
        Me.Reset.Size = New System.Drawing.Size(139, 30)
        Me.Reset.TabIndex = 12
        Me.Reset.Text = "Reset Original Values"
        Me.Reset.UseVisualStyleBackColor = False
        '
        'Cancel_Button
        '
        Me.Cancel_Button.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(897, 698)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.TabIndex = 13
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.UseVisualStyleBackColor = False
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.White
        Me.Panel6.Controls.Add(Me.CONFIG_GR7)
        Me.Panel6.Controls.Add(Me.Label29)
        Me.Panel6.Controls.Add(Me.Int_Time_GR7)
        Me.Panel6.Controls.Add(Me.Label11)
        Me.Panel6.Controls.Add(Me.Label12)
        Me.Panel6.Controls.Add(Me.GR7_LV)
        Me.Panel6.Location = New System.Drawing.Point(590, 371)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(190, 300)
        Me.Panel6.TabIndex = 66
        '
        'CONFIG_GR7
        '
        Me.CONFIG_GR7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CONFIG_GR7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CONFIG_GR7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CONFIG_GR7.FormattingEnabled = True
        Me.CONFIG_GR7.Items.AddRange(New Object() {"Female", "Male"})
        Me.CONFIG_GR7.Location = New System.Drawing.Point(10, 264)
        Me.CONFIG_GR7.Name = "CONFIG_GR7"
        Me.CONFIG_GR7.Size = New System.Drawing.Size(167, 24)
        Me.CONFIG_GR7.Sorted = True
        Me.CONFIG_GR7.TabIndex = 79
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(10, 246)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(86, 15)
        Me.Label29.TabIndex = 78
        Me.Label29.Text = "Configuration :"
        '
        'Int_Time_GR7
        '
        Me.Int_Time_GR7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Int_Time_GR7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Int_Time_GR7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Int_Time_GR7.FormattingEnabled = True
        Me.Int_Time_GR7.Items.AddRange(New Object() {"Female", "Male"})
        Me.Int_Time_GR7.Location = New System.Drawing.Point(10, 218)
        Me.Int_Time_GR7.Name = "Int_Time_GR7"
        Me.Int_Time_GR7.Size = New System.Drawing.Size(167, 24)
        Me.Int_Time_GR7.Sorted = True
        Me.Int_Time_GR7.TabIndex = 61
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(10, 201)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(77, 15)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Intake Time :"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(66, 4)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(58, 15)
        Me.Label12.TabIndex = 10
        Me.Label12.Text = "Group #7"
        '
        'GR7_LV
        '
        Me.GR7_LV.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.GR7_LV.AllowDrop = True
        Me.GR7_LV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GR7_LV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader6})
        Me.GR7_LV.FullRowSelect = True
        Me.GR7_LV.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.GR7_LV.HideSelection = False
        Me.GR7_LV.HoverSelection = True
        Me.GR7_LV.LabelWrap = False
        Me.GR7_LV.Location = New System.Drawing.Point(3, 24)
        Me.GR7_LV.MultiSelect = False
        Me.GR7_LV.Name = "GR7_LV"
        Me.GR7_LV.Size = New System.Drawing.Size(184, 175)
        Me.GR7_LV.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.GR7_LV.TabIndex = 0
        Me.GR7_LV.UseCompatibleStateImageBehavior = False
        Me.GR7_LV.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = ""
        Me.ColumnHeader6.Width = 180
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.White
        Me.Panel7.Controls.Add(Me.CONFIG_GR3)
        Me.Panel7.Controls.Add(Me.Label25)
        Me.Panel7.Controls.Add(Me.Int_Time_GR3)
        Me.Panel7.Controls.Add(Me.GR3_LV)
        Me.Panel7.Controls.Add(Me.Label20)
        Me.Panel7.Controls.Add(Me.Label13)
        Me.Panel7.Location = New System.Drawing.Point(786, 59)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(190, 300)
        Me.Panel7.TabIndex = 65
        '
        'CONFIG_GR3
        '
        Me.CONFIG_GR3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CONFIG_GR3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CONFIG_GR3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CONFIG_GR3.FormattingEnabled = True
        Me.CONFIG_GR3.Items.AddRange(New Object() {"Female", "Male"})
        Me.CONFIG_GR3.Location = New System.Drawing.Point(11, 265)
        Me.CONFIG_GR3.Name = "CONFIG_GR3"
        Me.CONFIG_GR3.Size = New System.Drawing.Size(167, 24)
        Me.CONFIG_GR3.Sorted = True
        Me.CONFIG_GR3.TabIndex = 71
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(11, 247)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(86, 15)
        Me.Label25.TabIndex = 70
        Me.Label25.Text = "Configuration :"
        '
        'Int_Time_GR3
        '
        Me.Int_Time_GR3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Int_Time_GR3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Int_Time_GR3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Int_Time_GR3.FormattingEnabled = True
        Me.Int_Time_GR3.Items.AddRange(New Object() {"Female", "Male"})
        Me.Int_Time_GR3.Location = New System.Drawing.Point(11, 219)
        Me.Int_Time_GR3.Name = "Int_Time_GR3"
        Me.Int_Time_GR3.Size = New System.Drawing.Size(167, 24)
        Me.Int_Time_GR3.Sorted = True
        Me.Int_Time_GR3.TabIndex = 63
        '
        'GR3_LV
        '
        Me.GR3_LV.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.GR3_LV.AllowDrop = True
        Me.GR3_LV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GR3_LV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader7})
        Me.GR3_LV.FullRowSelect = True
        Me.GR3_LV.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.GR3_LV.HideSelection = False
        Me.GR3_LV.HoverSelection = True
        Me.GR3_LV.LabelWrap = False
        Me.GR3_LV.Location = New System.Drawing.Point(3, 24)
        Me.GR3_LV.MultiSelect = False
        Me.GR3_LV.Name = "GR3_LV"
        Me.GR3_LV.Size = New System.Drawing.Size(184, 175)
        Me.GR3_LV.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.GR3_LV.TabIndex = 0
        Me.GR3_LV.UseCompatibleStateImageBehavior = False
        Me.GR3_LV.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = ""
        Me.ColumnHeader7.Width = 180
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(11, 201)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(77, 15)
        Me.Label20.TabIndex = 62
        Me.Label20.Text = "Intake Time :"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(66, 6)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(58, 15)
        Me.Label13.TabIndex = 8
        Me.Label13.Text = "Group #3"
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.White
        Me.Panel8.Controls.Add(Me.CONFIG_GR6)
        Me.Panel8.Controls.Add(Me.Label28)
        Me.Panel8.Controls.Add(Me.Int_Time_GR6)
        Me.Panel8.Controls.Add(Me.Label14)
        Me.Panel8.Controls.Add(Me.GR6_LV)
        Me.Panel8.Controls.Add(Me.Label15)
        Me.Panel8.Location = New System.Drawing.Point(395, 371)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(190, 300)
        Me.Panel8.TabIndex = 64
        '
        'CONFIG_GR6
        '
        Me.CONFIG_GR6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CONFIG_GR6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CONFIG_GR6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CONFIG_GR6.FormattingEnabled = True
        Me.CONFIG_GR6.Items.AddRange(New Object() {"Female", "Male"})
        Me.CONFIG_GR6.Location = New System.Drawing.Point(10, 264)
        Me.CONFIG_GR6.Name = "CONFIG_GR6"
        Me.CONFIG_GR6.Size = New System.Drawing.Size(167, 24)
        Me.CONFIG_GR6.Sorted = True
        Me.CONFIG_GR6.TabIndex = 77
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(10, 246)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(86, 15)
        Me.Label28.TabIndex = 76
        Me.Label28.Text = "Configuration :"
        '
        'Int_Time_GR6
        '
        Me.Int_Time_GR6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Int_Time_GR6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Int_Time_GR6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Int_Time_GR6.FormattingEnabled = True
        Me.Int_Time_GR6.Items.AddRange(New Object() {"Female", "Male"})
        Me.Int_Time_GR6.Location = New System.Drawing.Point(10, 218)
        Me.Int_Time_GR6.Name = "Int_Time_GR6"
        Me.Int_Time_GR6.Size = New System.Drawing.Size(167, 24)
        Me.Int_Time_GR6.Sorted = True
        Me.Int_Time_GR6.TabIndex = 61
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(10, 201)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(77, 15)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "Intake Time :"
        '
        'GR6_LV
        '
        Me.GR6_LV.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.GR6_LV.AllowDrop = True
        Me.GR6_LV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GR6_LV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader8})
        Me.GR6_LV.FullRowSelect = True
        Me.GR6_LV.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.GR6_LV.HideSelection = False
        Me.GR6_LV.HoverSelection = True
        Me.GR6_LV.LabelWrap = False
        Me.GR6_LV.Location = New System.Drawing.Point(3, 24)
        Me.GR6_LV.MultiSelect = False
        Me.GR6_LV.Name = "GR6_LV"
        Me.GR6_LV.Size = New System.Drawing.Size(184, 175)
        Me.GR6_LV.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.GR6_LV.TabIndex = 0
        Me.GR6_LV.UseCompatibleStateImageBehavior = False
        Me.GR6_LV.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = ""
        Me.ColumnHeader8.Width = 180
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(66, 4)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(58, 15)
        Me.Label15.TabIndex = 6
        Me.Label15.Text = "Group #6"
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.White
        Me.Panel9.Controls.Add(Me.CONFIG_GR5)
        Me.Panel9.Controls.Add(Me.Label27)
        Me.Panel9.Controls.Add(Me.Int_Time_GR5)
        Me.Panel9.Controls.Add(Me.Label16)
        Me.Panel9.Controls.Add(Me.GR5_LV)
        Me.Panel9.Controls.Add(Me.Label17)
        Me.Panel9.Location = New System.Drawing.Point(200, 371)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(190, 300)
        Me.Panel9.TabIndex = 63
        '
        'CONFIG_GR5
        '
        Me.CONFIG_GR5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CONFIG_GR5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CONFIG_GR5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CONFIG_GR5.FormattingEnabled = True
        Me.CONFIG_GR5.Items.AddRange(New Object() {"Female", "Male"})
        Me.CONFIG_GR5.Location = New System.Drawing.Point(9, 264)
        Me.CONFIG_GR5.Name = "CONFIG_GR5"
        Me.CONFIG_GR5.Size = New System.Drawing.Size(167, 24)
        Me.CONFIG_GR5.Sorted = True
        Me.CONFIG_GR5.TabIndex = 75
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(9, 246)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(86, 15)
        Me.Label27.TabIndex = 74
        Me.Label27.Text = "Configuration :"
        '
        'Int_Time_GR5
        '
        Me.Int_Time_GR5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Int_Time_GR5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Int_Time_GR5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Int_Time_GR5.FormattingEnabled = True
        Me.Int_Time_GR5.Items.AddRange(New Object() {"Female", "Male"})
        Me.Int_Time_GR5.Location = New System.Drawing.Point(9, 218)
        Me.Int_Time_GR5.Name = "Int_Time_GR5"
        Me.Int_Time_GR5.Size = New System.Drawing.Size(167, 24)
        Me.Int_Time_GR5.Sorted = True
        Me.Int_Time_GR5.TabIndex = 61
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(9, 201)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(77, 15)
        Me.Label16.TabIndex = 1
        Me.Label16.Text = "Intake Time :"
        '
        'GR5_LV
        '
        Me.GR5_LV.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.GR5_LV.AllowDrop = True
        Me.GR5_LV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GR5_LV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader9})
        Me.GR5_LV.FullRowSelect = True
        Me.GR5_LV.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.GR5_LV.HideSelection = False
        Me.GR5_LV.HoverSelection = True
        Me.GR5_LV.LabelWrap = False
        Me.GR5_LV.Location = New System.Drawing.Point(3, 24)
        Me.GR5_LV.MultiSelect = False
        Me.GR5_LV.Name = "GR5_LV"
        Me.GR5_LV.Size = New System.Drawing.Size(184, 175)
        Me.GR5_LV.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.GR5_LV.TabIndex = 0
        Me.GR5_LV.UseCompatibleStateImageBehavior = False
        Me.GR5_LV.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = ""
        Me.ColumnHeader9.Width = 180
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(69, 4)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(58, 15)
        Me.Label17.TabIndex = 4
        Me.Label17.Text = "Group #5"
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.White
        Me.Panel10.Controls.Add(Me.CONFIG_GR4)
        Me.Panel10.Controls.Add(Me.Label26)
        Me.Panel10.Controls.Add(Me.Int_Time_GR4)
        Me.Panel10.Controls.Add(Me.Label18)
        Me.Panel10.Controls.Add(Me.GR4_LV)
        Me.Panel10.Controls.Add(Me.Label19)
        Me.Panel10.Location = New System.Drawing.Point(5, 371)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(190, 300)
        Me.Panel10.TabIndex = 62
        '
        'CONFIG_GR4
        '
        Me.CONFIG_GR4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CONFIG_GR4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CONFIG_GR4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CONFIG_GR4.FormattingEnabled = True
        Me.CONFIG_GR4.Items.AddRange(New Object() {"Female", "Male"})
        Me.CONFIG_GR4.Location = New System.Drawing.Point(7, 264)
        Me.CONFIG_GR4.Name = "CONFIG_GR4"
        Me.CONFIG_GR4.Size = New System.Drawing.Size(167, 24)
        Me.CONFIG_GR4.Sorted = True
        Me.CONFIG_GR4.TabIndex = 73
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(7, 246)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(86, 15)
        Me.Label26.TabIndex = 72
        Me.Label26.Text = "Configuration :"
        '
        'Int_Time_GR4
        '
        Me.Int_Time_GR4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Int_Time_GR4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Int_Time_GR4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Int_Time_GR4.FormattingEnabled = True
        Me.Int_Time_GR4.Items.AddRange(New Object() {"Female", "Male"})
        Me.Int_Time_GR4.Location = New System.Drawing.Point(7, 218)
        Me.Int_Time_GR4.Name = "Int_Time_GR4"
        Me.Int_Time_GR4.Size = New System.Drawing.Size(167, 24)
        Me.Int_Time_GR4.Sorted = True
        Me.Int_Time_GR4.TabIndex = 62
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(7, 201)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(77, 15)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "Intake Time :"
        '
        'GR4_LV
        '
        Me.GR4_LV.AllowDrop = True
        Me.GR4_LV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GR4_LV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader10})
        Me.GR4_LV.FullRowSelect = True
        Me.GR4_LV.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.GR4_LV.HideSelection = False
        Me.GR4_LV.HoverSelection = True
        Me.GR4_LV.LabelWrap = False
        Me.GR4_LV.Location = New System.Drawing.Point(3, 24)
        Me.GR4_LV.MultiSelect = False
        Me.GR4_LV.Name = "GR4_LV"
        Me.GR4_LV.Size = New System.Drawing.Size(184, 175)
        Me.GR4_LV.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.GR4_LV.TabIndex = 0
        Me.GR4_LV.UseCompatibleStateImageBehavior = False
        Me.GR4_LV.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = ""
        Me.ColumnHeader10.Width = 180
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(60, 6)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(58, 15)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "Group #4"
        '
        'Video_Med_Grouping
        '
        Me.Video_Med_Grouping.BackColor = System.Drawing.Color.LightYellow
        Me.Video_Med_Grouping.BackgroundImage = CType(resources.GetObject("Video_Med_Grouping.BackgroundImage"), System.Drawing.Image)
        Me.Video_Med_Grouping.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Video_Med_Grouping.ErrorImage = Nothing
        Me.Video_Med_Grouping.InitialImage = Nothing
        Me.Video_Med_Grouping.Location = New System.Drawing.Point(942, 12)
        Me.Video_Med_Grouping.Name = "Video_Med_Grouping"
        Me.Video_Med_Grouping.Size = New System.Drawing.Size(30, 23)
        Me.Video_Med_Grouping.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Video_Med_Grouping.TabIndex = 84
        Me.Video_Med_Grouping.TabStop = False
        '
        'Meds_Grouping
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(39, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(984, 728)
        Me.ControlBox = False
        Me.Controls.Add(Me.Video_Med_Grouping)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Reset)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Panel10)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Meds_Grouping"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Manage processing & Intake Times"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        CType(Me.Video_Med_Grouping, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
