<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form1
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

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QtyToColorConfigToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreferencesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.start_print_date = New System.Windows.Forms.DateTimePicker()
        Me.Start_Date_Lbl = New System.Windows.Forms.Label()
        Me.Sig_Lbl = New System.Windows.Forms.Label()
        Me.Result = New System.Windows.Forms.TextBox()
        Me.CheckBox20 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox25 = New System.Windows.Forms.CheckBox()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.CheckBox26 = New System.Windows.Forms.CheckBox()
        Me.CheckBox16 = New System.Windows.Forms.CheckBox()
        Me.CheckBox27 = New System.Windows.Forms.CheckBox()
        Me.CheckBox15 = New System.Windows.Forms.CheckBox()
        Me.CheckBox28 = New System.Windows.Forms.CheckBox()
        Me.CheckBox14 = New System.Windows.Forms.CheckBox()
        Me.CheckBox29 = New System.Windows.Forms.CheckBox()
        Me.CheckBox13 = New System.Windows.Forms.CheckBox()
        Me.CheckBox30 = New System.Windows.Forms.CheckBox()
        Me.CheckBox12 = New System.Windows.Forms.CheckBox()
        Me.CheckBox31 = New System.Windows.Forms.CheckBox()
        Me.CheckBox11 = New System.Windows.Forms.CheckBox()
        Me.CheckBox32 = New System.Windows.Forms.CheckBox()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.CheckBox17 = New System.Windows.Forms.CheckBox()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.CheckBox18 = New System.Windows.Forms.CheckBox()
        Me.CheckBox24 = New System.Windows.Forms.CheckBox()
        Me.CheckBox19 = New System.Windows.Forms.CheckBox()
        Me.CheckBox23 = New System.Windows.Forms.CheckBox()
        Me.CheckBox22 = New System.Windows.Forms.CheckBox()
        Me.CheckBox21 = New System.Windows.Forms.CheckBox()
        Me.GroupBox_AM_8 = New System.Windows.Forms.GroupBox()
        Me.GB_1_4 = New System.Windows.Forms.GroupBox()
        Me.CB_1_4_1 = New System.Windows.Forms.PictureBox()
        Me.CB_1_4_2 = New System.Windows.Forms.PictureBox()
        Me.CB_1_4_3 = New System.Windows.Forms.PictureBox()
        Me.CB_1_4_4 = New System.Windows.Forms.PictureBox()
        Me.CB_1_4_5 = New System.Windows.Forms.PictureBox()
        Me.CB_1_4_6 = New System.Windows.Forms.PictureBox()
        Me.CB_1_4_7 = New System.Windows.Forms.PictureBox()
        Me.GB_1_3 = New System.Windows.Forms.GroupBox()
        Me.CB_1_3_1 = New System.Windows.Forms.PictureBox()
        Me.CB_1_3_2 = New System.Windows.Forms.PictureBox()
        Me.CB_1_3_3 = New System.Windows.Forms.PictureBox()
        Me.Cb_1_3_4 = New System.Windows.Forms.PictureBox()
        Me.CB_1_3_5 = New System.Windows.Forms.PictureBox()
        Me.CB_1_3_6 = New System.Windows.Forms.PictureBox()
        Me.CB_1_3_7 = New System.Windows.Forms.PictureBox()
        Me.GB_1_2 = New System.Windows.Forms.GroupBox()
        Me.CB_1_2_1 = New System.Windows.Forms.PictureBox()
        Me.CB_1_2_2 = New System.Windows.Forms.PictureBox()
        Me.CB_1_2_3 = New System.Windows.Forms.PictureBox()
        Me.CB_1_2_4 = New System.Windows.Forms.PictureBox()
        Me.CB_1_2_5 = New System.Windows.Forms.PictureBox()
        Me.Cb_1_2_6 = New System.Windows.Forms.PictureBox()
        Me.CB_1_2_7 = New System.Windows.Forms.PictureBox()
        Me.GB_1_1 = New System.Windows.Forms.GroupBox()
        Me.CB_1_1_1 = New System.Windows.Forms.PictureBox()
        Me.CB_1_1_2 = New System.Windows.Forms.PictureBox()
        Me.CB_1_1_3 = New System.Windows.Forms.PictureBox()
        Me.CB_1_1_4 = New System.Windows.Forms.PictureBox()
        Me.CB_1_1_5 = New System.Windows.Forms.PictureBox()
        Me.CB_1_1_6 = New System.Windows.Forms.PictureBox()
        Me.CB_1_1_7 = New System.Windows.Forms.PictureBox()
        Me.Num_Days = New System.Windows.Forms.Label()
        Me.Clr_Button = New System.Windows.Forms.Button()
        Me.DGV_Med = New System.Windows.Forms.DataGridView()
        Me.Medication = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MLine = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotQty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FLineMed = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cassette = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Hist_Nb_MEds = New System.Windows.Forms.Label()
        Me.Tot_Meds_Lbl = New System.Windows.Forms.Label()
        Me.Hist_Nb_Cells = New System.Windows.Forms.Label()
        Me.Format_Lbl = New System.Windows.Forms.Label()
        Me.Refresh_List = New System.Windows.Forms.Button()
        Me.DGV_Patient = New System.Windows.Forms.DataGridView()
        Me.FullName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DateRange = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prt_Date = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Print_Date_Show = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FileName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.F_LINE_Val = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Lbl_Type = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nb_Packs = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BirthDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tabcontrol1 = New System.Windows.Forms.GroupBox()
        Me.Pack_Set_CB = New System.Windows.Forms.ComboBox()
        Me.Pack_Set_Lbl = New System.Windows.Forms.Label()
        Me.Printed_For_Lbl = New System.Windows.Forms.Label()
        Me.CElls_Lbl = New System.Windows.Forms.Label()
        Me.Days_Lbl = New System.Windows.Forms.Label()
        Me.Hist_Print_Detail = New System.Windows.Forms.Label()
        Me.Print_Info_Lbl = New System.Windows.Forms.Label()
        Me.Close_btn = New System.Windows.Forms.Button()
        Me.Imprint_Txt = New System.Windows.Forms.Label()
        Me.Imprint = New System.Windows.Forms.Label()
        Me.Pack_filled = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.AM_details = New System.Windows.Forms.TextBox()
        Me.Log_Status = New System.Windows.Forms.Button()
        Me.Video_FB = New System.Windows.Forms.PictureBox()
        Me.Pill_Image = New System.Windows.Forms.PictureBox()
        Me.Send_All_Packs = New System.Windows.Forms.Button()
        Me.Refresh_Btn = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Status_Robot = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Port_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Deep_Blister = New System.Windows.Forms.Button()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox_AM_8.SuspendLayout()
        Me.GB_1_4.SuspendLayout()
        CType(Me.CB_1_4_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_1_4_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_1_4_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_1_4_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_1_4_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_1_4_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_1_4_7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_1_3.SuspendLayout()
        CType(Me.CB_1_3_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_1_3_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_1_3_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cb_1_3_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_1_3_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_1_3_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_1_3_7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_1_2.SuspendLayout()
        CType(Me.CB_1_2_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_1_2_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_1_2_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_1_2_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_1_2_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cb_1_2_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_1_2_7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_1_1.SuspendLayout()
        CType(Me.CB_1_1_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_1_1_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_1_1_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_1_1_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_1_1_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_1_1_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_1_1_7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV_Med, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV_Patient, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabcontrol1.SuspendLayout()
        CType(Me.Video_FB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pill_Image, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        'MenuStrip1
        Me.MenuStrip1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConfigurationToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(1018, 1)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(101, 24)
        Me.MenuStrip1.TabIndex = 60
        Me.MenuStrip1.Text = "MenuStrip1"
        'ConfigurationToolStripMenuItem
        Me.ConfigurationToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ConfigurationToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.QtyToColorConfigToolStripMenuItem, Me.PreferencesToolStripMenuItem})
        Me.ConfigurationToolStripMenuItem.Name = "ConfigurationToolStripMenuItem"
        Me.ConfigurationToolStripMenuItem.Size = New System.Drawing.Size(93, 20)
        Me.ConfigurationToolStripMenuItem.Text = "Configuration"
        'QtyToColorConfigToolStripMenuItem
        Me.QtyToColorConfigToolStripMenuItem.Name = "QtyToColorConfigToolStripMenuItem"
        Me.QtyToColorConfigToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.QtyToColorConfigToolStripMenuItem.Text = "Qty to Color Config"
        'PreferencesToolStripMenuItem
        Me.PreferencesToolStripMenuItem.Name = "PreferencesToolStripMenuItem"
        Me.PreferencesToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.PreferencesToolStripMenuItem.Text = "Preferences ..."
        'start_print_date
        Me.start_print_date.CustomFormat = "ddd, MMM dd yyyy"
        Me.start_print_date.Enabled = False
        Me.start_print_date.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.start_print_date.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.start_print_date.Location = New System.Drawing.Point(85, 322)
        Me.start_print_date.Name = "start_print_date"
        Me.start_print_date.Size = New System.Drawing.Size(143, 21)
        Me.start_print_date.TabIndex = 118
        'Start_Date_Lbl
        Me.Start_Date_Lbl.AutoSize = True
        Me.Start_Date_Lbl.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Start_Date_Lbl.ForeColor = System.Drawing.Color.Black
        Me.Start_Date_Lbl.Location = New System.Drawing.Point(6, 324)
        Me.Start_Date_Lbl.Name = "Start_Date_Lbl"
        Me.Start_Date_Lbl.Size = New System.Drawing.Size(70, 16)
        Me.Start_Date_Lbl.TabIndex = 116
        Me.Start_Date_Lbl.Text = "Start Date:"
        'Sig_Lbl
        Me.Sig_Lbl.AutoSize = True
        Me.Sig_Lbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sig_Lbl.ForeColor = System.Drawing.Color.White
        Me.Sig_Lbl.Location = New System.Drawing.Point(684, 496)
        Me.Sig_Lbl.Name = "Sig_Lbl"
        Me.Sig_Lbl.Size = New System.Drawing.Size(40, 16)
        Me.Sig_Lbl.TabIndex = 125
        Me.Sig_Lbl.Text = "SIG :"
        'Result
        Me.Result.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Result.ForeColor = System.Drawing.Color.Green
        Me.Result.Location = New System.Drawing.Point(680, 515)
        Me.Result.Multiline = True
        Me.Result.Name = "Result"
        Me.Result.ReadOnly = True
        Me.Result.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Result.Size = New System.Drawing.Size(434, 163)
        Me.Result.TabIndex = 126
        'CheckBox20
        Me.CheckBox20.AutoSize = True
        Me.CheckBox20.Location = New System.Drawing.Point(58, 106)
        Me.CheckBox20.Name = "CheckBox20"
        Me.CheckBox20.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox20.TabIndex = 27
        Me.CheckBox20.UseVisualStyleBackColor = True
        'CheckBox1
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(16, 166)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox1.TabIndex = 7
        Me.CheckBox1.UseVisualStyleBackColor = True
        'CheckBox2
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(16, 146)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox2.TabIndex = 8
        Me.CheckBox2.UseVisualStyleBackColor = True
        'CheckBox3
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(16, 126)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox3.TabIndex = 9
        Me.CheckBox3.UseVisualStyleBackColor = True
        'CheckBox4
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(16, 106)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox4.TabIndex = 10
        Me.CheckBox4.UseVisualStyleBackColor = True
        'CheckBox5
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Location = New System.Drawing.Point(16, 86)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox5.TabIndex = 11
        Me.CheckBox5.UseVisualStyleBackColor = True
        'CheckBox6
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Location = New System.Drawing.Point(16, 66)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox6.TabIndex = 12
        Me.CheckBox6.UseVisualStyleBackColor = True
        'CheckBox7
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Location = New System.Drawing.Point(16, 46)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox7.TabIndex = 13
        Me.CheckBox7.UseVisualStyleBackColor = True
        'CheckBox25
        Me.CheckBox25.AutoSize = True
        Me.CheckBox25.Location = New System.Drawing.Point(79, 166)
        Me.CheckBox25.Name = "CheckBox25"
        Me.CheckBox25.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox25.TabIndex = 38
        Me.CheckBox25.UseVisualStyleBackColor = True
        'CheckBox8
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.Location = New System.Drawing.Point(16, 26)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox8.TabIndex = 14
        Me.CheckBox8.UseVisualStyleBackColor = True
        'CheckBox26
        Me.CheckBox26.AutoSize = True
        Me.CheckBox26.Location = New System.Drawing.Point(79, 146)
        Me.CheckBox26.Name = "CheckBox26"
        Me.CheckBox26.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox26.TabIndex = 37
        Me.CheckBox26.UseVisualStyleBackColor = True
        'CheckBox16
        Me.CheckBox16.AutoSize = True
        Me.CheckBox16.Location = New System.Drawing.Point(37, 26)
        Me.CheckBox16.Name = "CheckBox16"
        Me.CheckBox16.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox16.TabIndex = 15
        Me.CheckBox16.UseVisualStyleBackColor = True
        'CheckBox27
        Me.CheckBox27.AutoSize = True
        Me.CheckBox27.Location = New System.Drawing.Point(79, 126)
        Me.CheckBox27.Name = "CheckBox27"
        Me.CheckBox27.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox27.TabIndex = 36
        Me.CheckBox27.UseVisualStyleBackColor = True
        'CheckBox15
        Me.CheckBox15.AutoSize = True
        Me.CheckBox15.Location = New System.Drawing.Point(37, 46)
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox15.TabIndex = 16
        Me.CheckBox15.UseVisualStyleBackColor = True
        'CheckBox28
        Me.CheckBox28.AutoSize = True
        Me.CheckBox28.Location = New System.Drawing.Point(79, 106)
        Me.CheckBox28.Name = "CheckBox28"
        Me.CheckBox28.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox28.TabIndex = 35
        Me.CheckBox28.UseVisualStyleBackColor = True
        'CheckBox14
        Me.CheckBox14.AutoSize = True
        Me.CheckBox14.Location = New System.Drawing.Point(37, 66)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox14.TabIndex = 17
        Me.CheckBox14.UseVisualStyleBackColor = True
        'CheckBox29
        Me.CheckBox29.AutoSize = True
        Me.CheckBox29.Location = New System.Drawing.Point(79, 86)
        Me.CheckBox29.Name = "CheckBox29"
        Me.CheckBox29.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox29.TabIndex = 34
        Me.CheckBox29.UseVisualStyleBackColor = True
        'CheckBox13
        Me.CheckBox13.AutoSize = True
        Me.CheckBox13.Location = New System.Drawing.Point(37, 86)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox13.TabIndex = 18
        Me.CheckBox13.UseVisualStyleBackColor = True
        'CheckBox30
        Me.CheckBox30.AutoSize = True
        Me.CheckBox30.Location = New System.Drawing.Point(79, 66)
        Me.CheckBox30.Name = "CheckBox30"
        Me.CheckBox30.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox30.TabIndex = 33
        Me.CheckBox30.UseVisualStyleBackColor = True
        'CheckBox12
        Me.CheckBox12.AutoSize = True
        Me.CheckBox12.Location = New System.Drawing.Point(37, 106)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox12.TabIndex = 19
        Me.CheckBox12.UseVisualStyleBackColor = True
        'CheckBox31
        Me.CheckBox31.AutoSize = True
        Me.CheckBox31.Location = New System.Drawing.Point(79, 46)
        Me.CheckBox31.Name = "CheckBox31"
        Me.CheckBox31.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox31.TabIndex = 32
        Me.CheckBox31.UseVisualStyleBackColor = True
        'CheckBox11
        Me.CheckBox11.AutoSize = True
        Me.CheckBox11.Location = New System.Drawing.Point(37, 126)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox11.TabIndex = 20
        Me.CheckBox11.UseVisualStyleBackColor = True
        'CheckBox32
        Me.CheckBox32.AutoSize = True
        Me.CheckBox32.Location = New System.Drawing.Point(79, 26)
        Me.CheckBox32.Name = "CheckBox32"
        Me.CheckBox32.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox32.TabIndex = 31
        Me.CheckBox32.UseVisualStyleBackColor = True
        'CheckBox10
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.Location = New System.Drawing.Point(37, 146)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox10.TabIndex = 21
        Me.CheckBox10.UseVisualStyleBackColor = True
        'CheckBox17
        Me.CheckBox17.AutoSize = True
        Me.CheckBox17.Location = New System.Drawing.Point(58, 166)
        Me.CheckBox17.Name = "CheckBox17"
        Me.CheckBox17.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox17.TabIndex = 30
        Me.CheckBox17.UseVisualStyleBackColor = True
        'CheckBox9
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.Location = New System.Drawing.Point(37, 166)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox9.TabIndex = 22
        Me.CheckBox9.UseVisualStyleBackColor = True
        'CheckBox18
        Me.CheckBox18.AutoSize = True
        Me.CheckBox18.Location = New System.Drawing.Point(58, 146)
        Me.CheckBox18.Name = "CheckBox18"
        Me.CheckBox18.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox18.TabIndex = 29
        Me.CheckBox18.UseVisualStyleBackColor = True
        'CheckBox24
        Me.CheckBox24.AutoSize = True
        Me.CheckBox24.Location = New System.Drawing.Point(58, 26)
        Me.CheckBox24.Name = "CheckBox24"
        Me.CheckBox24.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox24.TabIndex = 23
        Me.CheckBox24.UseVisualStyleBackColor = True
        'CheckBox19
        Me.CheckBox19.AutoSize = True
        Me.CheckBox19.Location = New System.Drawing.Point(58, 126)
        Me.CheckBox19.Name = "CheckBox19"
        Me.CheckBox19.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox19.TabIndex = 28
        Me.CheckBox19.UseVisualStyleBackColor = True
        'CheckBox23
        Me.CheckBox23.AutoSize = True
        Me.CheckBox23.Location = New System.Drawing.Point(58, 46)
        Me.CheckBox23.Name = "CheckBox23"
        Me.CheckBox23.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox23.TabIndex = 24
        Me.CheckBox23.UseVisualStyleBackColor = True
        'CheckBox22
        Me.CheckBox22.AutoSize = True
        Me.CheckBox22.Location = New System.Drawing.Point(58, 66)
        Me.CheckBox22.Name = "CheckBox22"
        Me.CheckBox22.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox22.TabIndex = 25
        Me.CheckBox22.UseVisualStyleBackColor = True
        'CheckBox21
        Me.CheckBox21.AutoSize = True
        Me.CheckBox21.Location = New System.Drawing.Point(58, 86)
        Me.CheckBox21.Name = "CheckBox21"
        Me.CheckBox21.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox21.TabIndex = 26
        Me.CheckBox21.UseVisualStyleBackColor = True
        'GroupBox_AM_8
        Me.GroupBox_AM_8.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.GroupBox_AM_8.Controls.Add(Me.GB_1_4)
        Me.GroupBox_AM_8.Controls.Add(Me.GB_1_3)
        Me.GroupBox_AM_8.Controls.Add(Me.GB_1_2)
        Me.GroupBox_AM_8.Controls.Add(Me.GB_1_1)
        Me.GroupBox_AM_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_AM_8.Location = New System.Drawing.Point(682, 86)
        Me.GroupBox_AM_8.Name = "GroupBox_AM_8"
        Me.GroupBox_AM_8.Size = New System.Drawing.Size(207, 340)
        Me.GroupBox_AM_8.TabIndex = 131
        Me.GroupBox_AM_8.TabStop = False
        'GB_1_4
        Me.GB_1_4.Controls.Add(Me.CB_1_4_1)
        Me.GB_1_4.Controls.Add(Me.CB_1_4_2)
        Me.GB_1_4.Controls.Add(Me.CB_1_4_3)
        Me.GB_1_4.Controls.Add(Me.CB_1_4_4)
        Me.GB_1_4.Controls.Add(Me.CB_1_4_5)
        Me.GB_1_4.Controls.Add(Me.CB_1_4_6)
        Me.GB_1_4.Controls.Add(Me.CB_1_4_7)
        Me.GB_1_4.Location = New System.Drawing.Point(154, 0)
        Me.GB_1_4.Margin = New System.Windows.Forms.Padding(0)
        Me.GB_1_4.Name = "GB_1_4"
        Me.GB_1_4.Size = New System.Drawing.Size(50, 341)
        Me.GB_1_4.TabIndex = 134
        Me.GB_1_4.TabStop = False
        'CB_1_4_1
        Me.CB_1_4_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_4_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_4_1.Location = New System.Drawing.Point(6, 289)
        Me.CB_1_4_1.Name = "CB_1_4_1"
        Me.CB_1_4_1.Size = New System.Drawing.Size(40, 40)
        Me.CB_1_4_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_4_1.TabIndex = 22
        Me.CB_1_4_1.TabStop = False
        'CB_1_4_2
        Me.CB_1_4_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_4_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_4_2.Location = New System.Drawing.Point(6, 243)
        Me.CB_1_4_2.Name = "CB_1_4_2"
        Me.CB_1_4_2.Size = New System.Drawing.Size(40, 40)
        Me.CB_1_4_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_4_2.TabIndex = 21
        Me.CB_1_4_2.TabStop = False
        'CB_1_4_3
        Me.CB_1_4_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_4_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_4_3.Location = New System.Drawing.Point(6, 197)
        Me.CB_1_4_3.Name = "CB_1_4_3"
        Me.CB_1_4_3.Size = New System.Drawing.Size(40, 40)
        Me.CB_1_4_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_4_3.TabIndex = 20
        Me.CB_1_4_3.TabStop = False
        'CB_1_4_4
        Me.CB_1_4_4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_4_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_4_4.Location = New System.Drawing.Point(6, 151)
        Me.CB_1_4_4.Name = "CB_1_4_4"
        Me.CB_1_4_4.Size = New System.Drawing.Size(40, 40)
        Me.CB_1_4_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_4_4.TabIndex = 19
        Me.CB_1_4_4.TabStop = False
        'CB_1_4_5
        Me.CB_1_4_5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_4_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_4_5.Location = New System.Drawing.Point(6, 105)
        Me.CB_1_4_5.Name = "CB_1_4_5"
        Me.CB_1_4_5.Size = New System.Drawing.Size(40, 40)
        Me.CB_1_4_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_4_5.TabIndex = 18
        Me.CB_1_4_5.TabStop = False
        'CB_1_4_6
        Me.CB_1_4_6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_4_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_4_6.Location = New System.Drawing.Point(6, 59)
        Me.CB_1_4_6.Name = "CB_1_4_6"
        Me.CB_1_4_6.Size = New System.Drawing.Size(40, 40)
        Me.CB_1_4_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_4_6.TabIndex = 17
        Me.CB_1_4_6.TabStop = False
        'CB_1_4_7
        Me.CB_1_4_7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_4_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_4_7.Location = New System.Drawing.Point(6, 12)
        Me.CB_1_4_7.Name = "CB_1_4_7"
        Me.CB_1_4_7.Size = New System.Drawing.Size(40, 40)
        Me.CB_1_4_7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_4_7.TabIndex = 15
        Me.CB_1_4_7.TabStop = False
        'GB_1_3
        Me.GB_1_3.Controls.Add(Me.CB_1_3_1)
        Me.GB_1_3.Controls.Add(Me.CB_1_3_2)
        Me.GB_1_3.Controls.Add(Me.CB_1_3_3)
        Me.GB_1_3.Controls.Add(Me.Cb_1_3_4)
        Me.GB_1_3.Controls.Add(Me.CB_1_3_5)
        Me.GB_1_3.Controls.Add(Me.CB_1_3_6)
        Me.GB_1_3.Controls.Add(Me.CB_1_3_7)
        Me.GB_1_3.Location = New System.Drawing.Point(104, 0)
        Me.GB_1_3.Margin = New System.Windows.Forms.Padding(0)
        Me.GB_1_3.Name = "GB_1_3"
        Me.GB_1_3.Size = New System.Drawing.Size(50, 341)
        Me.GB_1_3.TabIndex = 134
        Me.GB_1_3.TabStop = False
        'CB_1_3_1
        Me.CB_1_3_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_3_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_3_1.Location = New System.Drawing.Point(4, 289)
        Me.CB_1_3_1.Name = "CB_1_3_1"
        Me.CB_1_3_1.Size = New System.Drawing.Size(40, 40)
        Me.CB_1_3_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_3_1.TabIndex = 22
        Me.CB_1_3_1.TabStop = False
        'CB_1_3_2
        Me.CB_1_3_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_3_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_3_2.Location = New System.Drawing.Point(4, 243)
        Me.CB_1_3_2.Name = "CB_1_3_2"
        Me.CB_1_3_2.Size = New System.Drawing.Size(40, 40)
        Me.CB_1_3_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_3_2.TabIndex = 21
        Me.CB_1_3_2.TabStop = False
        'CB_1_3_3
        Me.CB_1_3_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_3_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_3_3.Location = New System.Drawing.Point(4, 197)
        Me.CB_1_3_3.Name = "CB_1_3_3"
        Me.CB_1_3_3.Size = New System.Drawing.Size(40, 40)
        Me.CB_1_3_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_3_3.TabIndex = 20
        Me.CB_1_3_3.TabStop = False
        'Cb_1_3_4
        Me.Cb_1_3_4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Cb_1_3_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Cb_1_3_4.Location = New System.Drawing.Point(4, 151)
        Me.Cb_1_3_4.Name = "Cb_1_3_4"
        Me.Cb_1_3_4.Size = New System.Drawing.Size(40, 40)
        Me.Cb_1_3_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Cb_1_3_4.TabIndex = 19
        Me.Cb_1_3_4.TabStop = False
        'CB_1_3_5
        Me.CB_1_3_5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_3_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_3_5.Location = New System.Drawing.Point(4, 105)
        Me.CB_1_3_5.Name = "CB_1_3_5"
        Me.CB_1_3_5.Size = New System.Drawing.Size(40, 40)
        Me.CB_1_3_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_3_5.TabIndex = 18
        Me.CB_1_3_5.TabStop = False
        'CB_1_3_6
        Me.CB_1_3_6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_3_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_3_6.Location = New System.Drawing.Point(4, 59)
        Me.CB_1_3_6.Name = "CB_1_3_6"
        Me.CB_1_3_6.Size = New System.Drawing.Size(40, 40)
        Me.CB_1_3_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_3_6.TabIndex = 17
        Me.CB_1_3_6.TabStop = False
        'CB_1_3_7
        Me.CB_1_3_7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_3_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_3_7.Location = New System.Drawing.Point(4, 13)
        Me.CB_1_3_7.Name = "CB_1_3_7"
        Me.CB_1_3_7.Size = New System.Drawing.Size(40, 40)
        Me.CB_1_3_7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_3_7.TabIndex = 15
        Me.CB_1_3_7.TabStop = False
        'GB_1_2
        Me.GB_1_2.Controls.Add(Me.CB_1_2_1)
        Me.GB_1_2.Controls.Add(Me.CB_1_2_2)
        Me.GB_1_2.Controls.Add(Me.CB_1_2_3)
        Me.GB_1_2.Controls.Add(Me.CB_1_2_4)
        Me.GB_1_2.Controls.Add(Me.CB_1_2_5)
        Me.GB_1_2.Controls.Add(Me.Cb_1_2_6)
        Me.GB_1_2.Controls.Add(Me.CB_1_2_7)
        Me.GB_1_2.Location = New System.Drawing.Point(54, 0)
        Me.GB_1_2.Margin = New System.Windows.Forms.Padding(0)
        Me.GB_1_2.Name = "GB_1_2"
        Me.GB_1_2.Size = New System.Drawing.Size(50, 341)
        Me.GB_1_2.TabIndex = 134
        Me.GB_1_2.TabStop = False
        'CB_1_2_1
        Me.CB_1_2_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_2_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_2_1.Location = New System.Drawing.Point(5, 289)
        Me.CB_1_2_1.Name = "CB_1_2_1"
        Me.CB_1_2_1.Size = New System.Drawing.Size(40, 40)
        Me.CB_1_2_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_2_1.TabIndex = 22
        Me.CB_1_2_1.TabStop = False
        'CB_1_2_2
        Me.CB_1_2_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_2_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_2_2.Location = New System.Drawing.Point(5, 243)
        Me.CB_1_2_2.Name = "CB_1_2_2"
        Me.CB_1_2_2.Size = New System.Drawing.Size(40, 40)
        Me.CB_1_2_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_2_2.TabIndex = 21
        Me.CB_1_2_2.TabStop = False
        'CB_1_2_3
        Me.CB_1_2_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_2_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_2_3.Location = New System.Drawing.Point(5, 197)
        Me.CB_1_2_3.Name = "CB_1_2_3"
        Me.CB_1_2_3.Size = New System.Drawing.Size(40, 40)
        Me.CB_1_2_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_2_3.TabIndex = 20
        Me.CB_1_2_3.TabStop = False
        'CB_1_2_4
        Me.CB_1_2_4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_2_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_2_4.Location = New System.Drawing.Point(5, 151)
        Me.CB_1_2_4.Name = "CB_1_2_4"
        Me.CB_1_2_4.Size = New System.Drawing.Size(40, 40)
        Me.CB_1_2_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_2_4.TabIndex = 19
        Me.CB_1_2_4.TabStop = False
        'CB_1_2_5
        Me.CB_1_2_5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_2_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_2_5.Location = New System.Drawing.Point(5, 105)
        Me.CB_1_2_5.Name = "CB_1_2_5"
        Me.CB_1_2_5.Size = New System.Drawing.Size(40, 40)
        Me.CB_1_2_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_2_5.TabIndex = 18
        Me.CB_1_2_5.TabStop = False
        'Cb_1_2_6
        Me.Cb_1_2_6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Cb_1_2_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Cb_1_2_6.Location = New System.Drawing.Point(5, 59)
        Me.Cb_1_2_6.Name = "Cb_1_2_6"
        Me.Cb_1_2_6.Size = New System.Drawing.Size(40, 40)
        Me.Cb_1_2_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Cb_1_2_6.TabIndex = 17
        Me.Cb_1_2_6.TabStop = False
        'CB_1_2_7
        Me.CB_1_2_7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_2_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_2_7.Location = New System.Drawing.Point(5, 13)
        Me.CB_1_2_7.Name = "CB_1_2_7"
        Me.CB_1_2_7.Size = New System.Drawing.Size(40, 40)
        Me.CB_1_2_7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_2_7.TabIndex = 15
        Me.CB_1_2_7.TabStop = False
        'GB_1_1
        Me.GB_1_1.Controls.Add(Me.CB_1_1_1)
        Me.GB_1_1.Controls.Add(Me.CB_1_1_2)
        Me.GB_1_1.Controls.Add(Me.CB_1_1_3)
        Me.GB_1_1.Controls.Add(Me.CB_1_1_4)
        Me.GB_1_1.Controls.Add(Me.CB_1_1_5)
        Me.GB_1_1.Controls.Add(Me.CB_1_1_6)
        Me.GB_1_1.Controls.Add(Me.CB_1_1_7)
        Me.GB_1_1.Location = New System.Drawing.Point(4, 0)
        Me.GB_1_1.Margin = New System.Windows.Forms.Padding(0)
        Me.GB_1_1.Name = "GB_1_1"
        Me.GB_1_1.Size = New System.Drawing.Size(50, 341)
        Me.GB_1_1.TabIndex = 133
        Me.GB_1_1.TabStop = False
        'CB_1_1_1
        Me.CB_1_1_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_1_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_1_1.Location = New System.Drawing.Point(5, 289)
        Me.CB_1_1_1.Name = "CB_1_1_1"
        Me.CB_1_1_1.Size = New System.Drawing.Size(40, 40)
        Me.CB_1_1_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_1_1.TabIndex = 22
        Me.CB_1_1_1.TabStop = False
        'CB_1_1_2
        Me.CB_1_1_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_1_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_1_2.Location = New System.Drawing.Point(5, 243)
        Me.CB_1_1_2.Name = "CB_1_1_2"
        Me.CB_1_1_2.Size = New System.Drawing.Size(40, 40)
        Me.CB_1_1_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_1_2.TabIndex = 21
        Me.CB_1_1_2.TabStop = False
        'CB_1_1_3
        Me.CB_1_1_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_1_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_1_3.Location = New System.Drawing.Point(5, 197)
        Me.CB_1_1_3.Name = "CB_1_1_3"
        Me.CB_1_1_3.Size = New System.Drawing.Size(40, 40)
        Me.CB_1_1_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_1_3.TabIndex = 20
        Me.CB_1_1_3.TabStop = False
        'CB_1_1_4
        Me.CB_1_1_4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_1_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_1_4.Location = New System.Drawing.Point(5, 151)
        Me.CB_1_1_4.Name = "CB_1_1_4"
        Me.CB_1_1_4.Size = New System.Drawing.Size(40, 40)
        Me.CB_1_1_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_1_4.TabIndex = 19
        Me.CB_1_1_4.TabStop = False
        'CB_1_1_5
        Me.CB_1_1_5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_1_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_1_5.Location = New System.Drawing.Point(5, 105)
        Me.CB_1_1_5.Name = "CB_1_1_5"
        Me.CB_1_1_5.Size = New System.Drawing.Size(40, 40)
        Me.CB_1_1_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_1_5.TabIndex = 18
        Me.CB_1_1_5.TabStop = False
        'CB_1_1_6
        Me.CB_1_1_6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_1_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_1_6.Location = New System.Drawing.Point(5, 59)
        Me.CB_1_1_6.Name = "CB_1_1_6"
        Me.CB_1_1_6.Size = New System.Drawing.Size(40, 40)
        Me.CB_1_1_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_1_6.TabIndex = 17
        Me.CB_1_1_6.TabStop = False
        'CB_1_1_7
        Me.CB_1_1_7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_1_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_1_7.Location = New System.Drawing.Point(5, 13)
        Me.CB_1_1_7.Name = "CB_1_1_7"
        Me.CB_1_1_7.Size = New System.Drawing.Size(40, 40)
        Me.CB_1_1_7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_1_7.TabIndex = 15
        Me.CB_1_1_7.TabStop = False
        'Num_Days
        Me.Num_Days.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Num_Days.AutoSize = True
        Me.Num_Days.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Num_Days.ForeColor = System.Drawing.Color.Black
        Me.Num_Days.Location = New System.Drawing.Point(405, 352)
        Me.Num_Days.Name = "Num_Days"
        Me.Num_Days.Size = New System.Drawing.Size(23, 16)
        Me.Num_Days.TabIndex = 125
        Me.Num_Days.Text = "28"
        'Clr_Button
        Me.Clr_Button.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Clr_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Clr_Button.Location = New System.Drawing.Point(680, 685)
        Me.Clr_Button.Name = "Clr_Button"
        Me.Clr_Button.Size = New System.Drawing.Size(99, 30)
        Me.Clr_Button.TabIndex = 58
        Me.Clr_Button.Text = "Clear !"
        Me.Clr_Button.UseVisualStyleBackColor = False
        'DGV_Med
        Me.DGV_Med.AllowUserToAddRows = False
        Me.DGV_Med.AllowUserToDeleteRows = False
        Me.DGV_Med.AllowUserToResizeColumns = False
        Me.DGV_Med.AllowUserToResizeRows = False
        Me.DGV_Med.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DGV_Med.BackgroundColor = System.Drawing.Color.White
        Me.DGV_Med.ColumnHeadersHeight = 27
        Me.DGV_Med.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGV_Med.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Medication, Me.MLine, Me.TotQty, Me.FLineMed, Me.Cassette})
        Me.DGV_Med.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGV_Med.Location = New System.Drawing.Point(9, 455)
        Me.DGV_Med.MultiSelect = False
        Me.DGV_Med.Name = "DGV_Med"
        Me.DGV_Med.ReadOnly = True
        Me.DGV_Med.RowHeadersWidth = 25
        Me.DGV_Med.RowTemplate.Height = 25
        Me.DGV_Med.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGV_Med.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_Med.Size = New System.Drawing.Size(648, 247)
        Me.DGV_Med.TabIndex = 140
        'Medication
        Me.Medication.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Medication.FillWeight = 90.0!
        Me.Medication.Frozen = True
        Me.Medication.HeaderText = "Drug Name"
        Me.Medication.Name = "Medication"
        Me.Medication.ReadOnly = True
        Me.Medication.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Medication.Width = 550
        'MLine
        Me.MLine.HeaderText = "Mline"
        Me.MLine.Name = "MLine"
        Me.MLine.ReadOnly = True
        Me.MLine.Visible = False
        'TotQty
        Me.TotQty.HeaderText = "TotQty"
        Me.TotQty.Name = "TotQty"
        Me.TotQty.ReadOnly = True
        Me.TotQty.Visible = False
        'FLineMed
        Me.FLineMed.HeaderText = "F_Line"
        Me.FLineMed.Name = "FLineMed"
        Me.FLineMed.ReadOnly = True
        Me.FLineMed.Visible = False
        'Cassette
        Me.Cassette.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cassette.DefaultCellStyle = DataGridViewCellStyle1
        Me.Cassette.FillWeight = 10.0!
        Me.Cassette.Frozen = True
        Me.Cassette.HeaderText = "Cassette No"
        Me.Cassette.MaxInputLength = 3
        Me.Cassette.MinimumWidth = 70
        Me.Cassette.Name = "Cassette"
        Me.Cassette.ReadOnly = True
        Me.Cassette.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Cassette.Width = 70
        'Hist_Nb_MEds
        Me.Hist_Nb_MEds.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Hist_Nb_MEds.AutoSize = True
        Me.Hist_Nb_MEds.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Hist_Nb_MEds.Location = New System.Drawing.Point(631, 429)
        Me.Hist_Nb_MEds.Name = "Hist_Nb_MEds"
        Me.Hist_Nb_MEds.Size = New System.Drawing.Size(23, 16)
        Me.Hist_Nb_MEds.TabIndex = 138
        Me.Hist_Nb_MEds.Text = "28"
        'Tot_Meds_Lbl
        Me.Tot_Meds_Lbl.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Tot_Meds_Lbl.AutoSize = True
        Me.Tot_Meds_Lbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tot_Meds_Lbl.Location = New System.Drawing.Point(551, 429)
        Me.Tot_Meds_Lbl.Name = "Tot_Meds_Lbl"
        Me.Tot_Meds_Lbl.Size = New System.Drawing.Size(81, 16)
        Me.Tot_Meds_Lbl.TabIndex = 136
        Me.Tot_Meds_Lbl.Text = "Total meds :"
        'Hist_Nb_Cells
        Me.Hist_Nb_Cells.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Hist_Nb_Cells.AutoSize = True
        Me.Hist_Nb_Cells.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Hist_Nb_Cells.Location = New System.Drawing.Point(391, 329)
        Me.Hist_Nb_Cells.Name = "Hist_Nb_Cells"
        Me.Hist_Nb_Cells.Size = New System.Drawing.Size(23, 16)
        Me.Hist_Nb_Cells.TabIndex = 134
        Me.Hist_Nb_Cells.Text = "28"
        Me.Hist_Nb_Cells.Visible = False
        'Format_Lbl
        Me.Format_Lbl.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Format_Lbl.AutoSize = True
        Me.Format_Lbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Format_Lbl.Location = New System.Drawing.Point(339, 329)
        Me.Format_Lbl.Name = "Format_Lbl"
        Me.Format_Lbl.Size = New System.Drawing.Size(55, 16)
        Me.Format_Lbl.TabIndex = 132
        Me.Format_Lbl.Tag = "              "
        Me.Format_Lbl.Text = "Format :"
        Me.Format_Lbl.Visible = False
        'Refresh_List
        Me.Refresh_List.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Refresh_List.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Refresh_List.Location = New System.Drawing.Point(500, 322)
        Me.Refresh_List.Name = "Refresh_List"
        Me.Refresh_List.Size = New System.Drawing.Size(157, 31)
        Me.Refresh_List.TabIndex = 131
        Me.Refresh_List.Text = "Refresh List"
        Me.Refresh_List.UseVisualStyleBackColor = False
        'DGV_Patient
        Me.DGV_Patient.AllowUserToAddRows = False
        Me.DGV_Patient.AllowUserToDeleteRows = False
        Me.DGV_Patient.AllowUserToResizeRows = False
        Me.DGV_Patient.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DGV_Patient.BackgroundColor = System.Drawing.Color.White
        Me.DGV_Patient.ColumnHeadersHeight = 27
        Me.DGV_Patient.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGV_Patient.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FullName, Me.DateRange, Me.Prt_Date, Me.Print_Date_Show, Me.FileName, Me.F_LINE_Val, Me.Lbl_Type, Me.Nb_Packs, Me.BirthDate})
        Me.DGV_Patient.Cursor = System.Windows.Forms.Cursors.Default
        Me.DGV_Patient.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGV_Patient.Location = New System.Drawing.Point(9, 14)
        Me.DGV_Patient.MultiSelect = False
        Me.DGV_Patient.Name = "DGV_Patient"
        Me.DGV_Patient.ReadOnly = True
        Me.DGV_Patient.RowHeadersWidth = 25
        Me.DGV_Patient.RowTemplate.ReadOnly = True
        Me.DGV_Patient.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Patient.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_Patient.Size = New System.Drawing.Size(648, 302)
        Me.DGV_Patient.TabIndex = 45
        'FullName
        Me.FullName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FullName.DefaultCellStyle = DataGridViewCellStyle2
        Me.FullName.HeaderText = "Name"
        Me.FullName.Name = "FullName"
        Me.FullName.ReadOnly = True
        Me.FullName.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.FullName.Width = 66
        'DateRange
        Me.DateRange.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateRange.DefaultCellStyle = DataGridViewCellStyle4
        Me.DateRange.HeaderText = "Date Range"
        Me.DateRange.MinimumWidth = 150
        Me.DateRange.Name = "DateRange"
        Me.DateRange.ReadOnly = True
        Me.DateRange.Width = 150
        'Prt_Date
        Me.Prt_Date.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Prt_Date.DefaultCellStyle = DataGridViewCellStyle5
        Me.Prt_Date.HeaderText = "Print Date"
        Me.Prt_Date.MinimumWidth = 150
        Me.Prt_Date.Name = "Prt_Date"
        Me.Prt_Date.ReadOnly = True
        Me.Prt_Date.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Prt_Date.Visible = False
        Me.Prt_Date.Width = 150
        'Print_Date_Show
        Me.Print_Date_Show.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Print_Date_Show.HeaderText = "Print Date"
        Me.Print_Date_Show.Name = "Print_Date_Show"
        Me.Print_Date_Show.ReadOnly = True
        Me.Print_Date_Show.Width = 86
        'FileName
        Me.FileName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.FileName.HeaderText = "FileName"
        Me.FileName.Name = "FileName"
        Me.FileName.ReadOnly = True
        Me.FileName.Visible = False
        Me.FileName.Width = 5
        'F_LINE_Val
        Me.F_LINE_Val.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.F_LINE_Val.HeaderText = "F_LINE"
        Me.F_LINE_Val.Name = "F_LINE_Val"
        Me.F_LINE_Val.ReadOnly = True
        Me.F_LINE_Val.Visible = False
        Me.F_LINE_Val.Width = 68
        'Lbl_Type
        Me.Lbl_Type.HeaderText = "Type"
        Me.Lbl_Type.Name = "Lbl_Type"
        Me.Lbl_Type.ReadOnly = True
        Me.Lbl_Type.Visible = False
        'Nb_Packs
        Me.Nb_Packs.HeaderText = "Nb Packs"
        Me.Nb_Packs.Name = "Nb_Packs"
        Me.Nb_Packs.ReadOnly = True
        'BirthDate
        Me.BirthDate.HeaderText = "BirthDate"
        Me.BirthDate.Name = "BirthDate"
        Me.BirthDate.ReadOnly = True
        Me.BirthDate.Visible = False
        'tabcontrol1
        Me.tabcontrol1.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.tabcontrol1.Controls.Add(Me.Pack_Set_CB)
        Me.tabcontrol1.Controls.Add(Me.Pack_Set_Lbl)
        Me.tabcontrol1.Controls.Add(Me.Printed_For_Lbl)
        Me.tabcontrol1.Controls.Add(Me.CElls_Lbl)
        Me.tabcontrol1.Controls.Add(Me.Days_Lbl)
        Me.tabcontrol1.Controls.Add(Me.DGV_Med)
        Me.tabcontrol1.Controls.Add(Me.Refresh_List)
        Me.tabcontrol1.Controls.Add(Me.Format_Lbl)
        Me.tabcontrol1.Controls.Add(Me.Num_Days)
        Me.tabcontrol1.Controls.Add(Me.Hist_Print_Detail)
        Me.tabcontrol1.Controls.Add(Me.Hist_Nb_Cells)
        Me.tabcontrol1.Controls.Add(Me.Tot_Meds_Lbl)
        Me.tabcontrol1.Controls.Add(Me.Hist_Nb_MEds)
        Me.tabcontrol1.Controls.Add(Me.start_print_date)
        Me.tabcontrol1.Controls.Add(Me.Print_Info_Lbl)
        Me.tabcontrol1.Controls.Add(Me.Start_Date_Lbl)
        Me.tabcontrol1.Controls.Add(Me.DGV_Patient)
        Me.tabcontrol1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabcontrol1.Location = New System.Drawing.Point(2, 0)
        Me.tabcontrol1.Name = "tabcontrol1"
        Me.tabcontrol1.Size = New System.Drawing.Size(663, 708)
        Me.tabcontrol1.TabIndex = 141
        Me.tabcontrol1.TabStop = False
        'Pack_Set_CB
        Me.Pack_Set_CB.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pack_Set_CB.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.Pack_Set_CB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Pack_Set_CB.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pack_Set_CB.FormattingEnabled = True
        Me.Pack_Set_CB.Location = New System.Drawing.Point(88, 423)
        Me.Pack_Set_CB.Name = "Pack_Set_CB"
        Me.Pack_Set_CB.Size = New System.Drawing.Size(432, 26)
        Me.Pack_Set_CB.TabIndex = 145
        'Pack_Set_Lbl
        Me.Pack_Set_Lbl.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pack_Set_Lbl.AutoSize = True
        Me.Pack_Set_Lbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pack_Set_Lbl.ForeColor = System.Drawing.Color.Black
        Me.Pack_Set_Lbl.Location = New System.Drawing.Point(8, 427)
        Me.Pack_Set_Lbl.Name = "Pack_Set_Lbl"
        Me.Pack_Set_Lbl.Size = New System.Drawing.Size(77, 16)
        Me.Pack_Set_Lbl.TabIndex = 144
        Me.Pack_Set_Lbl.Text = "Pack Set :"
        'Printed_For_Lbl
        Me.Printed_For_Lbl.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Printed_For_Lbl.AutoSize = True
        Me.Printed_For_Lbl.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Printed_For_Lbl.ForeColor = System.Drawing.Color.Black
        Me.Printed_For_Lbl.Location = New System.Drawing.Point(339, 352)
        Me.Printed_For_Lbl.Name = "Printed_For_Lbl"
        Me.Printed_For_Lbl.Size = New System.Drawing.Size(66, 16)
        Me.Printed_For_Lbl.TabIndex = 143
        Me.Printed_For_Lbl.Text = "Printed for"
        'CElls_Lbl
        Me.CElls_Lbl.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CElls_Lbl.AutoSize = True
        Me.CElls_Lbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CElls_Lbl.Location = New System.Drawing.Point(414, 329)
        Me.CElls_Lbl.Name = "CElls_Lbl"
        Me.CElls_Lbl.Size = New System.Drawing.Size(34, 16)
        Me.CElls_Lbl.TabIndex = 142
        Me.CElls_Lbl.Tag = "              "
        Me.CElls_Lbl.Text = "-Cell"
        Me.CElls_Lbl.Visible = False
        'Days_Lbl
        Me.Days_Lbl.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Days_Lbl.AutoSize = True
        Me.Days_Lbl.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Days_Lbl.ForeColor = System.Drawing.Color.Black
        Me.Days_Lbl.Location = New System.Drawing.Point(430, 352)
        Me.Days_Lbl.Name = "Days_Lbl"
        Me.Days_Lbl.Size = New System.Drawing.Size(37, 16)
        Me.Days_Lbl.TabIndex = 141
        Me.Days_Lbl.Text = "Days"
        'Hist_Print_Detail
        Me.Hist_Print_Detail.AutoSize = True
        Me.Hist_Print_Detail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Hist_Print_Detail.Location = New System.Drawing.Point(73, 352)
        Me.Hist_Print_Detail.Name = "Hist_Print_Detail"
        Me.Hist_Print_Detail.Size = New System.Drawing.Size(23, 16)
        Me.Hist_Print_Detail.TabIndex = 139
        Me.Hist_Print_Detail.Text = "28"
        'Print_Info_Lbl
        Me.Print_Info_Lbl.AutoSize = True
        Me.Print_Info_Lbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Print_Info_Lbl.Location = New System.Drawing.Point(6, 352)
        Me.Print_Info_Lbl.Name = "Print_Info_Lbl"
        Me.Print_Info_Lbl.Size = New System.Drawing.Size(63, 16)
        Me.Print_Info_Lbl.TabIndex = 137
        Me.Print_Info_Lbl.Text = "Print Info :"
        'Close_btn
        Me.Close_btn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Close_btn.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Close_btn.Location = New System.Drawing.Point(1071, 687)
        Me.Close_btn.Name = "Close_btn"
        Me.Close_btn.Size = New System.Drawing.Size(72, 28)
        Me.Close_btn.TabIndex = 143
        Me.Close_btn.Text = "Close"
        Me.Close_btn.UseVisualStyleBackColor = False
        'Imprint_Txt
        Me.Imprint_Txt.AutoSize = True
        Me.Imprint_Txt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Imprint_Txt.ForeColor = System.Drawing.Color.White
        Me.Imprint_Txt.Location = New System.Drawing.Point(931, 393)
        Me.Imprint_Txt.Name = "Imprint_Txt"
        Me.Imprint_Txt.Size = New System.Drawing.Size(61, 16)
        Me.Imprint_Txt.TabIndex = 144
        Me.Imprint_Txt.Text = "Imprint :"
        'Imprint
        Me.Imprint.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Imprint.ForeColor = System.Drawing.Color.White
        Me.Imprint.Location = New System.Drawing.Point(931, 424)
        Me.Imprint.Name = "Imprint"
        Me.Imprint.Size = New System.Drawing.Size(129, 45)
        Me.Imprint.TabIndex = 145
        Me.Imprint.Text = "tres long texte pour valider"
        'Pack_filled
        Me.Pack_filled.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pack_filled.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.Pack_filled.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pack_filled.Location = New System.Drawing.Point(916, 43)
        Me.Pack_filled.Name = "Pack_filled"
        Me.Pack_filled.Size = New System.Drawing.Size(227, 41)
        Me.Pack_filled.TabIndex = 154
        Me.Pack_filled.Text = "Send 1 Pack to Robot !"
        Me.Pack_filled.UseVisualStyleBackColor = False
        'AM_details
        Me.AM_details.BackColor = System.Drawing.Color.White
        Me.AM_details.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AM_details.ForeColor = System.Drawing.Color.Black
        Me.AM_details.Location = New System.Drawing.Point(682, 43)
        Me.AM_details.Multiline = True
        Me.AM_details.Name = "AM_details"
        Me.AM_details.ReadOnly = True
        Me.AM_details.Size = New System.Drawing.Size(207, 37)
        Me.AM_details.TabIndex = 161
        'Log_Status
        Me.Log_Status.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Log_Status.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Log_Status.Location = New System.Drawing.Point(965, 185)
        Me.Log_Status.Name = "Log_Status"
        Me.Log_Status.Size = New System.Drawing.Size(125, 26)
        Me.Log_Status.TabIndex = 162
        Me.Log_Status.Text = "Show Status Logs"
        Me.Log_Status.UseVisualStyleBackColor = False
        'Video_FB
        Me.Video_FB.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Video_FB.BackColor = System.Drawing.Color.LightYellow
        Me.Video_FB.BackgroundImage = CType(resources.GetObject("Video_FB.BackgroundImage"), System.Drawing.Image)
        Me.Video_FB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Video_FB.ErrorImage = Nothing
        Me.Video_FB.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Video_FB.InitialImage = Nothing
        Me.Video_FB.Location = New System.Drawing.Point(1136, 3)
        Me.Video_FB.Name = "Video_FB"
        Me.Video_FB.Size = New System.Drawing.Size(28, 25)
        Me.Video_FB.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Video_FB.TabIndex = 155
        Me.Video_FB.TabStop = False
        'Pill_Image
        Me.Pill_Image.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Pill_Image.ErrorImage = Nothing
        Me.Pill_Image.InitialImage = CType(resources.GetObject("Pill_Image.InitialImage"), System.Drawing.Image)
        Me.Pill_Image.Location = New System.Drawing.Point(934, 217)
        Me.Pill_Image.Name = "Pill_Image"
        Me.Pill_Image.Size = New System.Drawing.Size(180, 170)
        Me.Pill_Image.TabIndex = 142
        Me.Pill_Image.TabStop = False
        'Send_All_Packs
        Me.Send_All_Packs.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Send_All_Packs.BackColor = System.Drawing.Color.YellowGreen
        Me.Send_All_Packs.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Send_All_Packs.Location = New System.Drawing.Point(916, 99)
        Me.Send_All_Packs.Name = "Send_All_Packs"
        Me.Send_All_Packs.Size = New System.Drawing.Size(227, 59)
        Me.Send_All_Packs.TabIndex = 163
        Me.Send_All_Packs.Text = "Send ALL Packs to Robot !"
        Me.Send_All_Packs.UseVisualStyleBackColor = False
        'Refresh_Btn
        Me.Refresh_Btn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Refresh_Btn.BackgroundImage = CType(resources.GetObject("Refresh_Btn.BackgroundImage"), System.Drawing.Image)
        Me.Refresh_Btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Refresh_Btn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Refresh_Btn.Location = New System.Drawing.Point(912, 685)
        Me.Refresh_Btn.Name = "Refresh_Btn"
        Me.Refresh_Btn.Size = New System.Drawing.Size(37, 33)
        Me.Refresh_Btn.TabIndex = 165
        Me.Refresh_Btn.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Refresh_Btn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Refresh_Btn.UseVisualStyleBackColor = True
        'StatusStrip1
        Me.StatusStrip1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StatusStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.StatusStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.StatusStrip1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel2, Me.Status_Robot})
        Me.StatusStrip1.Location = New System.Drawing.Point(952, 696)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(102, 22)
        Me.StatusStrip1.TabIndex = 164
        Me.StatusStrip1.Text = "StatusStrip1"
        'ToolStripStatusLabel2
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(0, 17)
        'Status_Robot
        Me.Status_Robot.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Status_Robot.Name = "Status_Robot"
        Me.Status_Robot.Size = New System.Drawing.Size(85, 17)
        Me.Status_Robot.Text = "Blient Robot"
        'Port_Timer
        Me.Port_Timer.Interval = 30000
        'Deep_Blister
        Me.Deep_Blister.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Deep_Blister.BackColor = System.Drawing.Color.Yellow
        Me.Deep_Blister.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Deep_Blister.ForeColor = System.Drawing.Color.Red
        Me.Deep_Blister.Location = New System.Drawing.Point(682, 3)
        Me.Deep_Blister.Name = "Deep_Blister"
        Me.Deep_Blister.Size = New System.Drawing.Size(179, 35)
        Me.Deep_Blister.TabIndex = 167
        Me.Deep_Blister.TabStop = False
        Me.Deep_Blister.Text = "Use Deep Blisters !"
        Me.Deep_Blister.UseVisualStyleBackColor = False
        Me.Deep_Blister.Visible = False
        'Form1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(39, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1166, 727)
        Me.Controls.Add(Me.Deep_Blister)
        Me.Controls.Add(Me.Refresh_Btn)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Send_All_Packs)
        Me.Controls.Add(Me.Log_Status)
        Me.Controls.Add(Me.AM_details)
        Me.Controls.Add(Me.Video_FB)
        Me.Controls.Add(Me.Pack_filled)
        Me.Controls.Add(Me.Imprint)
        Me.Controls.Add(Me.Imprint_Txt)
        Me.Controls.Add(Me.Close_btn)
        Me.Controls.Add(Me.Pill_Image)
        Me.Controls.Add(Me.tabcontrol1)
        Me.Controls.Add(Me.GroupBox_AM_8)
        Me.Controls.Add(Me.Result)
        Me.Controls.Add(Me.Sig_Lbl)
        Me.Controls.Add(Me.Clr_Button)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1100, 710)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DorreVik Interface"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox_AM_8.ResumeLayout(False)
        Me.GB_1_4.ResumeLayout(False)
        CType(Me.CB_1_4_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_1_4_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_1_4_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_1_4_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_1_4_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_1_4_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_1_4_7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB_1_3.ResumeLayout(False)
        CType(Me.CB_1_3_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_1_3_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_1_3_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cb_1_3_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_1_3_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_1_3_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_1_3_7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB_1_2.ResumeLayout(False)
        CType(Me.CB_1_2_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_1_2_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_1_2_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_1_2_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_1_2_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cb_1_2_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_1_2_7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB_1_1.ResumeLayout(False)
        CType(Me.CB_1_1_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_1_1_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_1_1_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_1_1_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_1_1_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_1_1_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_1_1_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV_Med, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV_Patient, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabcontrol1.ResumeLayout(False)
        Me.tabcontrol1.PerformLayout()
        CType(Me.Video_FB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pill_Image, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
