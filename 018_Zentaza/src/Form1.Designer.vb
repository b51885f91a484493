Partial Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Required method for Designer support - do not modify
    ''' the contents of this method with the code editor.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QtyToColorConfigToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreferencesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PhotoRetentionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CameraCalibrationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PhotoSearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.CB_1_4_8 = New System.Windows.Forms.PictureBox()
        Me.CB_1_4_7 = New System.Windows.Forms.PictureBox()
        Me.GB_1_3 = New System.Windows.Forms.GroupBox()
        Me.CB_1_3_1 = New System.Windows.Forms.PictureBox()
        Me.CB_1_3_2 = New System.Windows.Forms.PictureBox()
        Me.CB_1_3_3 = New System.Windows.Forms.PictureBox()
        Me.Cb_1_3_4 = New System.Windows.Forms.PictureBox()
        Me.CB_1_3_5 = New System.Windows.Forms.PictureBox()
        Me.CB_1_3_6 = New System.Windows.Forms.PictureBox()
        Me.CB_1_3_8 = New System.Windows.Forms.PictureBox()
        Me.CB_1_3_7 = New System.Windows.Forms.PictureBox()
        Me.GB_1_2 = New System.Windows.Forms.GroupBox()
        Me.CB_1_2_1 = New System.Windows.Forms.PictureBox()
        Me.CB_1_2_2 = New System.Windows.Forms.PictureBox()
        Me.CB_1_2_3 = New System.Windows.Forms.PictureBox()
        Me.CB_1_2_4 = New System.Windows.Forms.PictureBox()
        Me.CB_1_2_5 = New System.Windows.Forms.PictureBox()
        Me.Cb_1_2_6 = New System.Windows.Forms.PictureBox()
        Me.CB_1_2_8 = New System.Windows.Forms.PictureBox()
        Me.CB_1_2_7 = New System.Windows.Forms.PictureBox()
        Me.GB_1_1 = New System.Windows.Forms.GroupBox()
        Me.CB_1_1_1 = New System.Windows.Forms.PictureBox()
        Me.CB_1_1_2 = New System.Windows.Forms.PictureBox()
        Me.CB_1_1_3 = New System.Windows.Forms.PictureBox()
        Me.CB_1_1_4 = New System.Windows.Forms.PictureBox()
        Me.CB_1_1_5 = New System.Windows.Forms.PictureBox()
        Me.CB_1_1_6 = New System.Windows.Forms.PictureBox()
        Me.CB_1_1_8 = New System.Windows.Forms.PictureBox()
        Me.CB_1_1_7 = New System.Windows.Forms.PictureBox()
        Me.GroupBox_PM_8 = New System.Windows.Forms.GroupBox()
        Me.GB_2_4 = New System.Windows.Forms.GroupBox()
        Me.CB_2_4_1 = New System.Windows.Forms.PictureBox()
        Me.CB_2_4_2 = New System.Windows.Forms.PictureBox()
        Me.CB_2_4_3 = New System.Windows.Forms.PictureBox()
        Me.CB_2_4_4 = New System.Windows.Forms.PictureBox()
        Me.CB_2_4_5 = New System.Windows.Forms.PictureBox()
        Me.CB_2_4_6 = New System.Windows.Forms.PictureBox()
        Me.CB_2_4_8 = New System.Windows.Forms.PictureBox()
        Me.CB_2_4_7 = New System.Windows.Forms.PictureBox()
        Me.GB_2_1 = New System.Windows.Forms.GroupBox()
        Me.CB_2_1_1 = New System.Windows.Forms.PictureBox()
        Me.CB_2_1_2 = New System.Windows.Forms.PictureBox()
        Me.CB_2_1_3 = New System.Windows.Forms.PictureBox()
        Me.CB_2_1_4 = New System.Windows.Forms.PictureBox()
        Me.CB_2_1_5 = New System.Windows.Forms.PictureBox()
        Me.CB_2_1_6 = New System.Windows.Forms.PictureBox()
        Me.CB_2_1_8 = New System.Windows.Forms.PictureBox()
        Me.CB_2_1_7 = New System.Windows.Forms.PictureBox()
        Me.GB_2_3 = New System.Windows.Forms.GroupBox()
        Me.CB_2_3_1 = New System.Windows.Forms.PictureBox()
        Me.CB_2_3_2 = New System.Windows.Forms.PictureBox()
        Me.CB_2_3_3 = New System.Windows.Forms.PictureBox()
        Me.CB_2_3_4 = New System.Windows.Forms.PictureBox()
        Me.CB_2_3_5 = New System.Windows.Forms.PictureBox()
        Me.CB_2_3_6 = New System.Windows.Forms.PictureBox()
        Me.CB_2_3_8 = New System.Windows.Forms.PictureBox()
        Me.CB_2_3_7 = New System.Windows.Forms.PictureBox()
        Me.GB_2_2 = New System.Windows.Forms.GroupBox()
        Me.CB_2_2_1 = New System.Windows.Forms.PictureBox()
        Me.CB_2_2_2 = New System.Windows.Forms.PictureBox()
        Me.CB_2_2_3 = New System.Windows.Forms.PictureBox()
        Me.CB_2_2_4 = New System.Windows.Forms.PictureBox()
        Me.CB_2_2_5 = New System.Windows.Forms.PictureBox()
        Me.CB_2_2_6 = New System.Windows.Forms.PictureBox()
        Me.CB_2_2_8 = New System.Windows.Forms.PictureBox()
        Me.CB_2_2_7 = New System.Windows.Forms.PictureBox()
        Me.GroupBox_SP_8 = New System.Windows.Forms.GroupBox()
        Me.GB_3_4 = New System.Windows.Forms.GroupBox()
        Me.CB_3_4_1 = New System.Windows.Forms.PictureBox()
        Me.CB_3_4_2 = New System.Windows.Forms.PictureBox()
        Me.CB_3_4_3 = New System.Windows.Forms.PictureBox()
        Me.CB_3_4_4 = New System.Windows.Forms.PictureBox()
        Me.CB_3_4_5 = New System.Windows.Forms.PictureBox()
        Me.CB_3_4_6 = New System.Windows.Forms.PictureBox()
        Me.CB_3_4_8 = New System.Windows.Forms.PictureBox()
        Me.CB_3_4_7 = New System.Windows.Forms.PictureBox()
        Me.GB_3_1 = New System.Windows.Forms.GroupBox()
        Me.CB_3_1_1 = New System.Windows.Forms.PictureBox()
        Me.CB_3_1_2 = New System.Windows.Forms.PictureBox()
        Me.CB_3_1_3 = New System.Windows.Forms.PictureBox()
        Me.CB_3_1_4 = New System.Windows.Forms.PictureBox()
        Me.CB_3_1_5 = New System.Windows.Forms.PictureBox()
        Me.CB_3_1_6 = New System.Windows.Forms.PictureBox()
        Me.CB_3_1_8 = New System.Windows.Forms.PictureBox()
        Me.CB_3_1_7 = New System.Windows.Forms.PictureBox()
        Me.GB_3_2 = New System.Windows.Forms.GroupBox()
        Me.CB_3_2_1 = New System.Windows.Forms.PictureBox()
        Me.CB_3_2_2 = New System.Windows.Forms.PictureBox()
        Me.CB_3_2_3 = New System.Windows.Forms.PictureBox()
        Me.CB_3_2_4 = New System.Windows.Forms.PictureBox()
        Me.CB_3_2_5 = New System.Windows.Forms.PictureBox()
        Me.CB_3_2_6 = New System.Windows.Forms.PictureBox()
        Me.CB_3_2_8 = New System.Windows.Forms.PictureBox()
        Me.CB_3_2_7 = New System.Windows.Forms.PictureBox()
        Me.GB_3_3 = New System.Windows.Forms.GroupBox()
        Me.CB_3_3_1 = New System.Windows.Forms.PictureBox()
        Me.CB_3_3_2 = New System.Windows.Forms.PictureBox()
        Me.CB_3_3_3 = New System.Windows.Forms.PictureBox()
        Me.CB_3_3_4 = New System.Windows.Forms.PictureBox()
        Me.CB_3_3_5 = New System.Windows.Forms.PictureBox()
        Me.CB_3_3_6 = New System.Windows.Forms.PictureBox()
        Me.CB_3_3_8 = New System.Windows.Forms.PictureBox()
        Me.CB_3_3_7 = New System.Windows.Forms.PictureBox()
        Me.GroupBox_HS = New System.Windows.Forms.GroupBox()
        Me.GB_4_4 = New System.Windows.Forms.GroupBox()
        Me.CB_4_4_1 = New System.Windows.Forms.PictureBox()
        Me.CB_4_4_2 = New System.Windows.Forms.PictureBox()
        Me.CB_4_4_3 = New System.Windows.Forms.PictureBox()
        Me.CB_4_4_4 = New System.Windows.Forms.PictureBox()
        Me.CB_4_4_5 = New System.Windows.Forms.PictureBox()
        Me.CB_4_4_6 = New System.Windows.Forms.PictureBox()
        Me.CB_4_4_8 = New System.Windows.Forms.PictureBox()
        Me.CB_4_4_7 = New System.Windows.Forms.PictureBox()
        Me.GB_4_1 = New System.Windows.Forms.GroupBox()
        Me.CB_4_1_1 = New System.Windows.Forms.PictureBox()
        Me.CB_4_1_2 = New System.Windows.Forms.PictureBox()
        Me.CB_4_1_3 = New System.Windows.Forms.PictureBox()
        Me.CB_4_1_4 = New System.Windows.Forms.PictureBox()
        Me.CB_4_1_5 = New System.Windows.Forms.PictureBox()
        Me.CB_4_1_6 = New System.Windows.Forms.PictureBox()
        Me.CB_4_1_8 = New System.Windows.Forms.PictureBox()
        Me.CB_4_1_7 = New System.Windows.Forms.PictureBox()
        Me.GB_4_3 = New System.Windows.Forms.GroupBox()
        Me.CB_4_3_1 = New System.Windows.Forms.PictureBox()
        Me.CB_4_3_2 = New System.Windows.Forms.PictureBox()
        Me.CB_4_3_3 = New System.Windows.Forms.PictureBox()
        Me.CB_4_3_4 = New System.Windows.Forms.PictureBox()
        Me.CB_4_3_5 = New System.Windows.Forms.PictureBox()
        Me.CB_4_3_6 = New System.Windows.Forms.PictureBox()
        Me.CB_4_3_8 = New System.Windows.Forms.PictureBox()
        Me.CB_4_3_7 = New System.Windows.Forms.PictureBox()
        Me.GB_4_2 = New System.Windows.Forms.GroupBox()
        Me.CB_4_2_1 = New System.Windows.Forms.PictureBox()
        Me.CB_4_2_2 = New System.Windows.Forms.PictureBox()
        Me.CB_4_2_3 = New System.Windows.Forms.PictureBox()
        Me.CB_4_2_4 = New System.Windows.Forms.PictureBox()
        Me.CB_4_2_5 = New System.Windows.Forms.PictureBox()
        Me.CB_4_2_6 = New System.Windows.Forms.PictureBox()
        Me.CB_4_2_8 = New System.Windows.Forms.PictureBox()
        Me.CB_4_2_7 = New System.Windows.Forms.PictureBox()
        Me.Num_Days = New System.Windows.Forms.Label()
        Me.Blink_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Clr_Button = New System.Windows.Forms.Button()
        Me.DGV_Med = New System.Windows.Forms.DataGridView()
        Me.Medication = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MLine = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotQty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Camera = New System.Windows.Forms.DataGridViewImageColumn()
        Me.FLineMed = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Packed = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Hist_Nb_MEds = New System.Windows.Forms.Label()
        Me.Tot_Meds_Lbl = New System.Windows.Forms.Label()
        Me.Hist_Nb_Cells = New System.Windows.Forms.Label()
        Me.Format_Lbl = New System.Windows.Forms.Label()
        Me.Refresh_List = New System.Windows.Forms.Button()
        Me.Hist_View_Med = New System.Windows.Forms.Button()
        Me.DGV_Patient = New System.Windows.Forms.DataGridView()
        Me.FullName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DateRange = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prt_Date = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Print_Date_Show = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FileName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.F_LINE_Val = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Universal = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.View_Photo = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.Status_Camera = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Video_FB = New System.Windows.Forms.PictureBox()
        Me.Pill_Image = New System.Windows.Forms.PictureBox()
        Me.Prev_Btn = New System.Windows.Forms.Button()
        Me.Next_Btn = New System.Windows.Forms.Button()
        Me.Port_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Photo2_1 = New System.Windows.Forms.Label()
        Me.Take_Photo_Btn = New System.Windows.Forms.Button()
        Me.AM_details = New System.Windows.Forms.TextBox()
        Me.PM_details = New System.Windows.Forms.TextBox()
        Me.SP_details = New System.Windows.Forms.TextBox()
        Me.HS_Details = New System.Windows.Forms.TextBox()
        Me.Pump_GroupBox = New System.Windows.Forms.GroupBox()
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
        CType(Me.CB_1_4_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_1_4_7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_1_3.SuspendLayout()
        CType(Me.CB_1_3_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_1_3_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_1_3_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cb_1_3_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_1_3_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_1_3_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_1_3_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_1_3_7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_1_2.SuspendLayout()
        CType(Me.CB_1_2_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_1_2_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_1_2_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_1_2_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_1_2_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cb_1_2_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_1_2_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_1_2_7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_1_1.SuspendLayout()
        CType(Me.CB_1_1_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_1_1_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_1_1_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_1_1_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_1_1_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_1_1_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_1_1_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_1_1_7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_PM_8.SuspendLayout()
        Me.GB_2_4.SuspendLayout()
        CType(Me.CB_2_4_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_2_4_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_2_4_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_2_4_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_2_4_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_2_4_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_2_4_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_2_4_7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_2_1.SuspendLayout()
        CType(Me.CB_2_1_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_2_1_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_2_1_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_2_1_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_2_1_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_2_1_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_2_1_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_2_1_7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_2_3.SuspendLayout()
        CType(Me.CB_2_3_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_2_3_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_2_3_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_2_3_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_2_3_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_2_3_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_2_3_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_2_3_7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_2_2.SuspendLayout()
        CType(Me.CB_2_2_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_2_2_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_2_2_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_2_2_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_2_2_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_2_2_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_2_2_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_2_2_7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_SP_8.SuspendLayout()
        Me.GB_3_4.SuspendLayout()
        CType(Me.CB_3_4_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_3_4_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_3_4_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_3_4_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_3_4_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_3_4_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_3_4_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_3_4_7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_3_1.SuspendLayout()
        CType(Me.CB_3_1_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_3_1_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_3_1_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_3_1_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_3_1_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_3_1_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_3_1_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_3_1_7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_3_2.SuspendLayout()
        CType(Me.CB_3_2_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_3_2_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_3_2_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_3_2_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_3_2_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_3_2_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_3_2_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_3_2_7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_3_3.SuspendLayout()
        CType(Me.CB_3_3_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_3_3_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_3_3_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_3_3_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_3_3_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_3_3_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_3_3_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_3_3_7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_HS.SuspendLayout()
        Me.GB_4_4.SuspendLayout()
        CType(Me.CB_4_4_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_4_4_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_4_4_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_4_4_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_4_4_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_4_4_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_4_4_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_4_4_7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_4_1.SuspendLayout()
        CType(Me.CB_4_1_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_4_1_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_4_1_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_4_1_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_4_1_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_4_1_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_4_1_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_4_1_7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_4_3.SuspendLayout()
        CType(Me.CB_4_3_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_4_3_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_4_3_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_4_3_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_4_3_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_4_3_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_4_3_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_4_3_7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_4_2.SuspendLayout()
        CType(Me.CB_4_2_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_4_2_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_4_2_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_4_2_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_4_2_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_4_2_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_4_2_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CB_4_2_7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV_Med, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV_Patient, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabcontrol1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.Video_FB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pill_Image, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConfigurationToolStripMenuItem, Me.PhotoSearchToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(863, 1)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(190, 24)
        Me.MenuStrip1.TabIndex = 60
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ConfigurationToolStripMenuItem
        '
        Me.ConfigurationToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ConfigurationToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.QtyToColorConfigToolStripMenuItem, Me.PreferencesToolStripMenuItem, Me.PhotoRetentionToolStripMenuItem, Me.CameraCalibrationToolStripMenuItem})
        Me.ConfigurationToolStripMenuItem.Name = "ConfigurationToolStripMenuItem"
        Me.ConfigurationToolStripMenuItem.Size = New System.Drawing.Size(93, 20)
        Me.ConfigurationToolStripMenuItem.Text = "Configuration"
        '
        'QtyToColorConfigToolStripMenuItem
        '
        Me.QtyToColorConfigToolStripMenuItem.Name = "QtyToColorConfigToolStripMenuItem"
        Me.QtyToColorConfigToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.QtyToColorConfigToolStripMenuItem.Text = "Qty to Color Config"
        '
        'PreferencesToolStripMenuItem
        '
        Me.PreferencesToolStripMenuItem.Name = "PreferencesToolStripMenuItem"
        Me.PreferencesToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.PreferencesToolStripMenuItem.Text = "Preferences ..."
        '
        'PhotoRetentionToolStripMenuItem
        '
        Me.PhotoRetentionToolStripMenuItem.Name = "PhotoRetentionToolStripMenuItem"
        Me.PhotoRetentionToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.PhotoRetentionToolStripMenuItem.Text = "Photo Retention"
        '
        'CameraCalibrationToolStripMenuItem
        '
        Me.CameraCalibrationToolStripMenuItem.Name = "CameraCalibrationToolStripMenuItem"
        Me.CameraCalibrationToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.CameraCalibrationToolStripMenuItem.Text = "Camera Calibration"
        '
        'PhotoSearchToolStripMenuItem
        '
        Me.PhotoSearchToolStripMenuItem.Name = "PhotoSearchToolStripMenuItem"
        Me.PhotoSearchToolStripMenuItem.Size = New System.Drawing.Size(89, 20)
        Me.PhotoSearchToolStripMenuItem.Text = "Photo Search"
        '
        'start_print_date
        '
        Me.start_print_date.CustomFormat = "ddd, MMM dd yyyy"
        Me.start_print_date.Enabled = False
        Me.start_print_date.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.start_print_date.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.start_print_date.Location = New System.Drawing.Point(85, 273)
        Me.start_print_date.Name = "start_print_date"
        Me.start_print_date.Size = New System.Drawing.Size(143, 21)
        Me.start_print_date.TabIndex = 118
        '
        'Start_Date_Lbl
        '
        Me.Start_Date_Lbl.AutoSize = True
        Me.Start_Date_Lbl.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Start_Date_Lbl.ForeColor = System.Drawing.Color.Black
        Me.Start_Date_Lbl.Location = New System.Drawing.Point(6, 275)
        Me.Start_Date_Lbl.Name = "Start_Date_Lbl"
        Me.Start_Date_Lbl.Size = New System.Drawing.Size(71, 16)
        Me.Start_Date_Lbl.TabIndex = 116
        Me.Start_Date_Lbl.Text = "Start Date:"
        '
        'Sig_Lbl
        '
        Me.Sig_Lbl.AutoSize = True
        Me.Sig_Lbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sig_Lbl.ForeColor = System.Drawing.Color.White
        Me.Sig_Lbl.Location = New System.Drawing.Point(651, 382)
        Me.Sig_Lbl.Name = "Sig_Lbl"
        Me.Sig_Lbl.Size = New System.Drawing.Size(41, 16)
        Me.Sig_Lbl.TabIndex = 125
        Me.Sig_Lbl.Text = "SIG :"
        '
        'Result
        '
        Me.Result.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Result.ForeColor = System.Drawing.Color.Green
        Me.Result.Location = New System.Drawing.Point(654, 403)
        Me.Result.Multiline = True
        Me.Result.Name = "Result"
        Me.Result.ReadOnly = True
        Me.Result.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Result.Size = New System.Drawing.Size(434, 163)
        Me.Result.TabIndex = 126
        '
        'CheckBox20
        '
        Me.CheckBox20.AutoSize = True
        Me.CheckBox20.Location = New System.Drawing.Point(58, 106)
        Me.CheckBox20.Name = "CheckBox20"
        Me.CheckBox20.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox20.TabIndex = 27
        Me.CheckBox20.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(16, 166)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox1.TabIndex = 7
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(16, 146)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox2.TabIndex = 8
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(16, 126)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox3.TabIndex = 9
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(16, 106)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox4.TabIndex = 10
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Location = New System.Drawing.Point(16, 86)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox5.TabIndex = 11
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Location = New System.Drawing.Point(16, 66)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox6.TabIndex = 12
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Location = New System.Drawing.Point(16, 46)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox7.TabIndex = 13
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'CheckBox25
        '
        Me.CheckBox25.AutoSize = True
        Me.CheckBox25.Location = New System.Drawing.Point(79, 166)
        Me.CheckBox25.Name = "CheckBox25"
        Me.CheckBox25.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox25.TabIndex = 38
        Me.CheckBox25.UseVisualStyleBackColor = True
        '
        'CheckBox8
        '
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.Location = New System.Drawing.Point(16, 26)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox8.TabIndex = 14
        Me.CheckBox8.UseVisualStyleBackColor = True
        '
        'CheckBox26
        '
        Me.CheckBox26.AutoSize = True
        Me.CheckBox26.Location = New System.Drawing.Point(79, 146)
        Me.CheckBox26.Name = "CheckBox26"
        Me.CheckBox26.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox26.TabIndex = 37
        Me.CheckBox26.UseVisualStyleBackColor = True
        '
        'CheckBox16
        '
        Me.CheckBox16.AutoSize = True
        Me.CheckBox16.Location = New System.Drawing.Point(37, 26)
        Me.CheckBox16.Name = "CheckBox16"
        Me.CheckBox16.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox16.TabIndex = 15
        Me.CheckBox16.UseVisualStyleBackColor = True
        '
        'CheckBox27
        '
        Me.CheckBox27.AutoSize = True
        Me.CheckBox27.Location = New System.Drawing.Point(79, 126)
        Me.CheckBox27.Name = "CheckBox27"
        Me.CheckBox27.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox27.TabIndex = 36
        Me.CheckBox27.UseVisualStyleBackColor = True
        '
        'CheckBox15
        '
        Me.CheckBox15.AutoSize = True
        Me.CheckBox15.Location = New System.Drawing.Point(37, 46)
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox15.TabIndex = 16
        Me.CheckBox15.UseVisualStyleBackColor = True
        '
        'CheckBox28
        '
        Me.CheckBox28.AutoSize = True
        Me.CheckBox28.Location = New System.Drawing.Point(79, 106)
        Me.CheckBox28.Name = "CheckBox28"
        Me.CheckBox28.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox28.TabIndex = 35
        Me.CheckBox28.UseVisualStyleBackColor = True
        '
        'CheckBox14
        '
        Me.CheckBox14.AutoSize = True
        Me.CheckBox14.Location = New System.Drawing.Point(37, 66)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox14.TabIndex = 17
        Me.CheckBox14.UseVisualStyleBackColor = True
        '
        'CheckBox29
        '
        Me.CheckBox29.AutoSize = True
        Me.CheckBox29.Location = New System.Drawing.Point(79, 86)
        Me.CheckBox29.Name = "CheckBox29"
        Me.CheckBox29.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox29.TabIndex = 34
        Me.CheckBox29.UseVisualStyleBackColor = True
        '
        'CheckBox13
        '
        Me.CheckBox13.AutoSize = True
        Me.CheckBox13.Location = New System.Drawing.Point(37, 86)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox13.TabIndex = 18
        Me.CheckBox13.UseVisualStyleBackColor = True
        '
        'CheckBox30
        '
        Me.CheckBox30.AutoSize = True
        Me.CheckBox30.Location = New System.Drawing.Point(79, 66)
        Me.CheckBox30.Name = "CheckBox30"
        Me.CheckBox30.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox30.TabIndex = 33
        Me.CheckBox30.UseVisualStyleBackColor = True
        '
        'CheckBox12
        '
        Me.CheckBox12.AutoSize = True
        Me.CheckBox12.Location = New System.Drawing.Point(37, 106)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox12.TabIndex = 19
        Me.CheckBox12.UseVisualStyleBackColor = True
        '
        'CheckBox31
        '
        Me.CheckBox31.AutoSize = True
        Me.CheckBox31.Location = New System.Drawing.Point(79, 46)
        Me.CheckBox31.Name = "CheckBox31"
        Me.CheckBox31.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox31.TabIndex = 32
        Me.CheckBox31.UseVisualStyleBackColor = True
        '
        'CheckBox11
        '
        Me.CheckBox11.AutoSize = True
        Me.CheckBox11.Location = New System.Drawing.Point(37, 126)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox11.TabIndex = 20
        Me.CheckBox11.UseVisualStyleBackColor = True
        '
        'CheckBox32
        '
        Me.CheckBox32.AutoSize = True
        Me.CheckBox32.Location = New System.Drawing.Point(79, 26)
        Me.CheckBox32.Name = "CheckBox32"
        Me.CheckBox32.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox32.TabIndex = 31
        Me.CheckBox32.UseVisualStyleBackColor = True
        '
        'CheckBox10
        '
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.Location = New System.Drawing.Point(37, 146)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox10.TabIndex = 21
        Me.CheckBox10.UseVisualStyleBackColor = True
        '
        'CheckBox17
        '
        Me.CheckBox17.AutoSize = True
        Me.CheckBox17.Location = New System.Drawing.Point(58, 166)
        Me.CheckBox17.Name = "CheckBox17"
        Me.CheckBox17.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox17.TabIndex = 30
        Me.CheckBox17.UseVisualStyleBackColor = True
        '
        'CheckBox9
        '
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.Location = New System.Drawing.Point(37, 166)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox9.TabIndex = 22
        Me.CheckBox9.UseVisualStyleBackColor = True
        '
        'CheckBox18
        '
        Me.CheckBox18.AutoSize = True
        Me.CheckBox18.Location = New System.Drawing.Point(58, 146)
        Me.CheckBox18.Name = "CheckBox18"
        Me.CheckBox18.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox18.TabIndex = 29
        Me.CheckBox18.UseVisualStyleBackColor = True
        '
        'CheckBox24
        '
        Me.CheckBox24.AutoSize = True
        Me.CheckBox24.Location = New System.Drawing.Point(58, 26)
        Me.CheckBox24.Name = "CheckBox24"
        Me.CheckBox24.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox24.TabIndex = 23
        Me.CheckBox24.UseVisualStyleBackColor = True
        '
        'CheckBox19
        '
        Me.CheckBox19.AutoSize = True
        Me.CheckBox19.Location = New System.Drawing.Point(58, 126)
        Me.CheckBox19.Name = "CheckBox19"
        Me.CheckBox19.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox19.TabIndex = 28
        Me.CheckBox19.UseVisualStyleBackColor = True
        '
        'CheckBox23
        '
        Me.CheckBox23.AutoSize = True
        Me.CheckBox23.Location = New System.Drawing.Point(58, 46)
        Me.CheckBox23.Name = "CheckBox23"
        Me.CheckBox23.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox23.TabIndex = 24
        Me.CheckBox23.UseVisualStyleBackColor = True
        '
        'CheckBox22
        '
        Me.CheckBox22.AutoSize = True
        Me.CheckBox22.Location = New System.Drawing.Point(58, 66)
        Me.CheckBox22.Name = "CheckBox22"
        Me.CheckBox22.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox22.TabIndex = 25
        Me.CheckBox22.UseVisualStyleBackColor = True
        '
        'CheckBox21
        '
        Me.CheckBox21.AutoSize = True
        Me.CheckBox21.Location = New System.Drawing.Point(58, 86)
        Me.CheckBox21.Name = "CheckBox21"
        Me.CheckBox21.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox21.TabIndex = 26
        Me.CheckBox21.UseVisualStyleBackColor = True
        '
        'GroupBox_AM_8
        '
        Me.GroupBox_AM_8.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.GroupBox_AM_8.Controls.Add(Me.GB_1_4)
        Me.GroupBox_AM_8.Controls.Add(Me.GB_1_3)
        Me.GroupBox_AM_8.Controls.Add(Me.GB_1_2)
        Me.GroupBox_AM_8.Controls.Add(Me.GB_1_1)
        Me.GroupBox_AM_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_AM_8.Location = New System.Drawing.Point(9, 426)
        Me.GroupBox_AM_8.Name = "GroupBox_AM_8"
        Me.GroupBox_AM_8.Size = New System.Drawing.Size(150, 329)
        Me.GroupBox_AM_8.TabIndex = 131
        Me.GroupBox_AM_8.TabStop = False
        '
        'GB_1_4
        '
        Me.GB_1_4.Controls.Add(Me.CB_1_4_1)
        Me.GB_1_4.Controls.Add(Me.CB_1_4_2)
        Me.GB_1_4.Controls.Add(Me.CB_1_4_3)
        Me.GB_1_4.Controls.Add(Me.CB_1_4_4)
        Me.GB_1_4.Controls.Add(Me.CB_1_4_5)
        Me.GB_1_4.Controls.Add(Me.CB_1_4_6)
        Me.GB_1_4.Controls.Add(Me.CB_1_4_8)
        Me.GB_1_4.Controls.Add(Me.CB_1_4_7)
        Me.GB_1_4.Location = New System.Drawing.Point(105, 12)
        Me.GB_1_4.Margin = New System.Windows.Forms.Padding(0)
        Me.GB_1_4.Name = "GB_1_4"
        Me.GB_1_4.Size = New System.Drawing.Size(36, 261)
        Me.GB_1_4.TabIndex = 134
        Me.GB_1_4.TabStop = False
        '
        'CB_1_4_1
        '
        Me.CB_1_4_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_4_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_4_1.Location = New System.Drawing.Point(6, 229)
        Me.CB_1_4_1.Name = "CB_1_4_1"
        Me.CB_1_4_1.Size = New System.Drawing.Size(25, 25)
        Me.CB_1_4_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_4_1.TabIndex = 22
        Me.CB_1_4_1.TabStop = False
        '
        'CB_1_4_2
        '
        Me.CB_1_4_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_4_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_4_2.Location = New System.Drawing.Point(6, 198)
        Me.CB_1_4_2.Name = "CB_1_4_2"
        Me.CB_1_4_2.Size = New System.Drawing.Size(25, 25)
        Me.CB_1_4_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_4_2.TabIndex = 21
        Me.CB_1_4_2.TabStop = False
        '
        'CB_1_4_3
        '
        Me.CB_1_4_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_4_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_4_3.Location = New System.Drawing.Point(6, 167)
        Me.CB_1_4_3.Name = "CB_1_4_3"
        Me.CB_1_4_3.Size = New System.Drawing.Size(25, 25)
        Me.CB_1_4_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_4_3.TabIndex = 20
        Me.CB_1_4_3.TabStop = False
        '
        'CB_1_4_4
        '
        Me.CB_1_4_4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_4_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_4_4.Location = New System.Drawing.Point(6, 136)
        Me.CB_1_4_4.Name = "CB_1_4_4"
        Me.CB_1_4_4.Size = New System.Drawing.Size(25, 25)
        Me.CB_1_4_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_4_4.TabIndex = 19
        Me.CB_1_4_4.TabStop = False
        '
        'CB_1_4_5
        '
        Me.CB_1_4_5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_4_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_4_5.Location = New System.Drawing.Point(6, 103)
        Me.CB_1_4_5.Name = "CB_1_4_5"
        Me.CB_1_4_5.Size = New System.Drawing.Size(25, 25)
        Me.CB_1_4_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_4_5.TabIndex = 18
        Me.CB_1_4_5.TabStop = False
        '
        'CB_1_4_6
        '
        Me.CB_1_4_6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_4_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_4_6.Location = New System.Drawing.Point(6, 72)
        Me.CB_1_4_6.Name = "CB_1_4_6"
        Me.CB_1_4_6.Size = New System.Drawing.Size(25, 25)
        Me.CB_1_4_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_4_6.TabIndex = 17
        Me.CB_1_4_6.TabStop = False
        '
        'CB_1_4_8
        '
        Me.CB_1_4_8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_4_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_4_8.Location = New System.Drawing.Point(6, 10)
        Me.CB_1_4_8.Name = "CB_1_4_8"
        Me.CB_1_4_8.Size = New System.Drawing.Size(25, 25)
        Me.CB_1_4_8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_4_8.TabIndex = 16
        Me.CB_1_4_8.TabStop = False
        '
        'CB_1_4_7
        '
        Me.CB_1_4_7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_4_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_4_7.Location = New System.Drawing.Point(6, 41)
        Me.CB_1_4_7.Name = "CB_1_4_7"
        Me.CB_1_4_7.Size = New System.Drawing.Size(25, 25)
        Me.CB_1_4_7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_4_7.TabIndex = 15
        Me.CB_1_4_7.TabStop = False
        '
        'GB_1_3
        '
        Me.GB_1_3.Controls.Add(Me.CB_1_3_1)
        Me.GB_1_3.Controls.Add(Me.CB_1_3_2)
        Me.GB_1_3.Controls.Add(Me.CB_1_3_3)
        Me.GB_1_3.Controls.Add(Me.Cb_1_3_4)
        Me.GB_1_3.Controls.Add(Me.CB_1_3_5)
        Me.GB_1_3.Controls.Add(Me.CB_1_3_6)
        Me.GB_1_3.Controls.Add(Me.CB_1_3_8)
        Me.GB_1_3.Controls.Add(Me.CB_1_3_7)
        Me.GB_1_3.Location = New System.Drawing.Point(72, 12)
        Me.GB_1_3.Margin = New System.Windows.Forms.Padding(0)
        Me.GB_1_3.Name = "GB_1_3"
        Me.GB_1_3.Size = New System.Drawing.Size(34, 261)
        Me.GB_1_3.TabIndex = 134
        Me.GB_1_3.TabStop = False
        '
        'CB_1_3_1
        '
        Me.CB_1_3_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_3_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_3_1.Location = New System.Drawing.Point(6, 229)
        Me.CB_1_3_1.Name = "CB_1_3_1"
        Me.CB_1_3_1.Size = New System.Drawing.Size(25, 25)
        Me.CB_1_3_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_3_1.TabIndex = 22
        Me.CB_1_3_1.TabStop = False
        '
        'CB_1_3_2
        '
        Me.CB_1_3_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_3_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_3_2.Location = New System.Drawing.Point(6, 198)
        Me.CB_1_3_2.Name = "CB_1_3_2"
        Me.CB_1_3_2.Size = New System.Drawing.Size(25, 25)
        Me.CB_1_3_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_3_2.TabIndex = 21
        Me.CB_1_3_2.TabStop = False
        '
        'CB_1_3_3
        '
        Me.CB_1_3_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_3_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_3_3.Location = New System.Drawing.Point(6, 167)
        Me.CB_1_3_3.Name = "CB_1_3_3"
        Me.CB_1_3_3.Size = New System.Drawing.Size(25, 25)
        Me.CB_1_3_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_3_3.TabIndex = 20
        Me.CB_1_3_3.TabStop = False
        '
        'Cb_1_3_4
        '
        Me.Cb_1_3_4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Cb_1_3_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Cb_1_3_4.Location = New System.Drawing.Point(6, 136)
        Me.Cb_1_3_4.Name = "Cb_1_3_4"
        Me.Cb_1_3_4.Size = New System.Drawing.Size(25, 25)
        Me.Cb_1_3_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Cb_1_3_4.TabIndex = 19
        Me.Cb_1_3_4.TabStop = False
        '
        'CB_1_3_5
        '
        Me.CB_1_3_5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_3_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_3_5.Location = New System.Drawing.Point(6, 103)
        Me.CB_1_3_5.Name = "CB_1_3_5"
        Me.CB_1_3_5.Size = New System.Drawing.Size(25, 25)
        Me.CB_1_3_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_3_5.TabIndex = 18
        Me.CB_1_3_5.TabStop = False
        '
        'CB_1_3_6
        '
        Me.CB_1_3_6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_3_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_3_6.Location = New System.Drawing.Point(6, 72)
        Me.CB_1_3_6.Name = "CB_1_3_6"
        Me.CB_1_3_6.Size = New System.Drawing.Size(25, 25)
        Me.CB_1_3_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_3_6.TabIndex = 17
        Me.CB_1_3_6.TabStop = False
        '
        'CB_1_3_8
        '
        Me.CB_1_3_8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_3_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_3_8.Location = New System.Drawing.Point(6, 10)
        Me.CB_1_3_8.Name = "CB_1_3_8"
        Me.CB_1_3_8.Size = New System.Drawing.Size(25, 25)
        Me.CB_1_3_8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_3_8.TabIndex = 16
        Me.CB_1_3_8.TabStop = False
        '
        'CB_1_3_7
        '
        Me.CB_1_3_7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_3_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_3_7.Location = New System.Drawing.Point(6, 41)
        Me.CB_1_3_7.Name = "CB_1_3_7"
        Me.CB_1_3_7.Size = New System.Drawing.Size(25, 25)
        Me.CB_1_3_7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_3_7.TabIndex = 15
        Me.CB_1_3_7.TabStop = False
        '
        'GB_1_2
        '
        Me.GB_1_2.Controls.Add(Me.CB_1_2_1)
        Me.GB_1_2.Controls.Add(Me.CB_1_2_2)
        Me.GB_1_2.Controls.Add(Me.CB_1_2_3)
        Me.GB_1_2.Controls.Add(Me.CB_1_2_4)
        Me.GB_1_2.Controls.Add(Me.CB_1_2_5)
        Me.GB_1_2.Controls.Add(Me.Cb_1_2_6)
        Me.GB_1_2.Controls.Add(Me.CB_1_2_8)
        Me.GB_1_2.Controls.Add(Me.CB_1_2_7)
        Me.GB_1_2.Location = New System.Drawing.Point(37, 12)
        Me.GB_1_2.Margin = New System.Windows.Forms.Padding(0)
        Me.GB_1_2.Name = "GB_1_2"
        Me.GB_1_2.Size = New System.Drawing.Size(36, 261)
        Me.GB_1_2.TabIndex = 134
        Me.GB_1_2.TabStop = False
        '
        'CB_1_2_1
        '
        Me.CB_1_2_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_2_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_2_1.Location = New System.Drawing.Point(6, 229)
        Me.CB_1_2_1.Name = "CB_1_2_1"
        Me.CB_1_2_1.Size = New System.Drawing.Size(25, 25)
        Me.CB_1_2_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_2_1.TabIndex = 22
        Me.CB_1_2_1.TabStop = False
        '
        'CB_1_2_2
        '
        Me.CB_1_2_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_2_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_2_2.Location = New System.Drawing.Point(6, 198)
        Me.CB_1_2_2.Name = "CB_1_2_2"
        Me.CB_1_2_2.Size = New System.Drawing.Size(25, 25)
        Me.CB_1_2_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_2_2.TabIndex = 21
        Me.CB_1_2_2.TabStop = False
        '
        'CB_1_2_3
        '
        Me.CB_1_2_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_2_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_2_3.Location = New System.Drawing.Point(6, 167)
        Me.CB_1_2_3.Name = "CB_1_2_3"
        Me.CB_1_2_3.Size = New System.Drawing.Size(25, 25)
        Me.CB_1_2_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_2_3.TabIndex = 20
        Me.CB_1_2_3.TabStop = False
        '
        'CB_1_2_4
        '
        Me.CB_1_2_4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_2_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_2_4.Location = New System.Drawing.Point(6, 136)
        Me.CB_1_2_4.Name = "CB_1_2_4"
        Me.CB_1_2_4.Size = New System.Drawing.Size(25, 25)
        Me.CB_1_2_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_2_4.TabIndex = 19
        Me.CB_1_2_4.TabStop = False
        '
        'CB_1_2_5
        '
        Me.CB_1_2_5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_2_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_2_5.Location = New System.Drawing.Point(6, 103)
        Me.CB_1_2_5.Name = "CB_1_2_5"
        Me.CB_1_2_5.Size = New System.Drawing.Size(25, 25)
        Me.CB_1_2_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_2_5.TabIndex = 18
        Me.CB_1_2_5.TabStop = False
        '
        'Cb_1_2_6
        '
        Me.Cb_1_2_6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Cb_1_2_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Cb_1_2_6.Location = New System.Drawing.Point(6, 72)
        Me.Cb_1_2_6.Name = "Cb_1_2_6"
        Me.Cb_1_2_6.Size = New System.Drawing.Size(25, 25)
        Me.Cb_1_2_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Cb_1_2_6.TabIndex = 17
        Me.Cb_1_2_6.TabStop = False
        '
        'CB_1_2_8
        '
        Me.CB_1_2_8.BackColor = System.Drawing.Color.White
        Me.CB_1_2_8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_2_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_2_8.Location = New System.Drawing.Point(6, 10)
        Me.CB_1_2_8.Name = "CB_1_2_8"
        Me.CB_1_2_8.Size = New System.Drawing.Size(25, 25)
        Me.CB_1_2_8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_2_8.TabIndex = 16
        Me.CB_1_2_8.TabStop = False
        '
        'CB_1_2_7
        '
        Me.CB_1_2_7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_2_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_2_7.Location = New System.Drawing.Point(6, 41)
        Me.CB_1_2_7.Name = "CB_1_2_7"
        Me.CB_1_2_7.Size = New System.Drawing.Size(25, 25)
        Me.CB_1_2_7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_2_7.TabIndex = 15
        Me.CB_1_2_7.TabStop = False
        '
        'GB_1_1
        '
        Me.GB_1_1.Controls.Add(Me.CB_1_1_1)
        Me.GB_1_1.Controls.Add(Me.CB_1_1_2)
        Me.GB_1_1.Controls.Add(Me.CB_1_1_3)
        Me.GB_1_1.Controls.Add(Me.CB_1_1_4)
        Me.GB_1_1.Controls.Add(Me.CB_1_1_5)
        Me.GB_1_1.Controls.Add(Me.CB_1_1_6)
        Me.GB_1_1.Controls.Add(Me.CB_1_1_8)
        Me.GB_1_1.Controls.Add(Me.CB_1_1_7)
        Me.GB_1_1.Location = New System.Drawing.Point(2, 12)
        Me.GB_1_1.Margin = New System.Windows.Forms.Padding(0)
        Me.GB_1_1.Name = "GB_1_1"
        Me.GB_1_1.Size = New System.Drawing.Size(36, 314)
        Me.GB_1_1.TabIndex = 133
        Me.GB_1_1.TabStop = False
        '
        'CB_1_1_1
        '
        Me.CB_1_1_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_1_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_1_1.Location = New System.Drawing.Point(5, 229)
        Me.CB_1_1_1.Name = "CB_1_1_1"
        Me.CB_1_1_1.Size = New System.Drawing.Size(25, 25)
        Me.CB_1_1_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_1_1.TabIndex = 22
        Me.CB_1_1_1.TabStop = False
        '
        'CB_1_1_2
        '
        Me.CB_1_1_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_1_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_1_2.Location = New System.Drawing.Point(5, 198)
        Me.CB_1_1_2.Name = "CB_1_1_2"
        Me.CB_1_1_2.Size = New System.Drawing.Size(25, 25)
        Me.CB_1_1_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_1_2.TabIndex = 21
        Me.CB_1_1_2.TabStop = False
        '
        'CB_1_1_3
        '
        Me.CB_1_1_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_1_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_1_3.Location = New System.Drawing.Point(5, 167)
        Me.CB_1_1_3.Name = "CB_1_1_3"
        Me.CB_1_1_3.Size = New System.Drawing.Size(25, 25)
        Me.CB_1_1_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_1_3.TabIndex = 20
        Me.CB_1_1_3.TabStop = False
        '
        'CB_1_1_4
        '
        Me.CB_1_1_4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_1_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_1_4.Location = New System.Drawing.Point(5, 136)
        Me.CB_1_1_4.Name = "CB_1_1_4"
        Me.CB_1_1_4.Size = New System.Drawing.Size(25, 25)
        Me.CB_1_1_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_1_4.TabIndex = 19
        Me.CB_1_1_4.TabStop = False
        '
        'CB_1_1_5
        '
        Me.CB_1_1_5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_1_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_1_5.Location = New System.Drawing.Point(5, 103)
        Me.CB_1_1_5.Name = "CB_1_1_5"
        Me.CB_1_1_5.Size = New System.Drawing.Size(25, 25)
        Me.CB_1_1_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_1_5.TabIndex = 18
        Me.CB_1_1_5.TabStop = False
        '
        'CB_1_1_6
        '
        Me.CB_1_1_6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_1_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_1_6.Location = New System.Drawing.Point(5, 72)
        Me.CB_1_1_6.Name = "CB_1_1_6"
        Me.CB_1_1_6.Size = New System.Drawing.Size(25, 25)
        Me.CB_1_1_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_1_6.TabIndex = 17
        Me.CB_1_1_6.TabStop = False
        '
        'CB_1_1_8
        '
        Me.CB_1_1_8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_1_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_1_8.Location = New System.Drawing.Point(5, 10)
        Me.CB_1_1_8.Name = "CB_1_1_8"
        Me.CB_1_1_8.Size = New System.Drawing.Size(25, 25)
        Me.CB_1_1_8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_1_8.TabIndex = 16
        Me.CB_1_1_8.TabStop = False
        '
        'CB_1_1_7
        '
        Me.CB_1_1_7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_1_1_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_1_1_7.Location = New System.Drawing.Point(5, 41)
        Me.CB_1_1_7.Name = "CB_1_1_7"
        Me.CB_1_1_7.Size = New System.Drawing.Size(25, 25)
        Me.CB_1_1_7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_1_1_7.TabIndex = 15
        Me.CB_1_1_7.TabStop = False
        '
        'GroupBox_PM_8
        '
        Me.GroupBox_PM_8.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.GroupBox_PM_8.Controls.Add(Me.GB_2_4)
        Me.GroupBox_PM_8.Controls.Add(Me.GB_2_1)
        Me.GroupBox_PM_8.Controls.Add(Me.GB_2_3)
        Me.GroupBox_PM_8.Controls.Add(Me.GB_2_2)
        Me.GroupBox_PM_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_PM_8.Location = New System.Drawing.Point(166, 428)
        Me.GroupBox_PM_8.Name = "GroupBox_PM_8"
        Me.GroupBox_PM_8.Size = New System.Drawing.Size(150, 329)
        Me.GroupBox_PM_8.TabIndex = 136
        Me.GroupBox_PM_8.TabStop = False
        '
        'GB_2_4
        '
        Me.GB_2_4.Controls.Add(Me.CB_2_4_1)
        Me.GB_2_4.Controls.Add(Me.CB_2_4_2)
        Me.GB_2_4.Controls.Add(Me.CB_2_4_3)
        Me.GB_2_4.Controls.Add(Me.CB_2_4_4)
        Me.GB_2_4.Controls.Add(Me.CB_2_4_5)
        Me.GB_2_4.Controls.Add(Me.CB_2_4_6)
        Me.GB_2_4.Controls.Add(Me.CB_2_4_8)
        Me.GB_2_4.Controls.Add(Me.CB_2_4_7)
        Me.GB_2_4.Location = New System.Drawing.Point(101, 11)
        Me.GB_2_4.Margin = New System.Windows.Forms.Padding(0)
        Me.GB_2_4.Name = "GB_2_4"
        Me.GB_2_4.Size = New System.Drawing.Size(32, 261)
        Me.GB_2_4.TabIndex = 136
        Me.GB_2_4.TabStop = False
        '
        'CB_2_4_1
        '
        Me.CB_2_4_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_2_4_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_2_4_1.Location = New System.Drawing.Point(3, 129)
        Me.CB_2_4_1.Name = "CB_2_4_1"
        Me.CB_2_4_1.Size = New System.Drawing.Size(27, 27)
        Me.CB_2_4_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_2_4_1.TabIndex = 22
        Me.CB_2_4_1.TabStop = False
        '
        'CB_2_4_2
        '
        Me.CB_2_4_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_2_4_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_2_4_2.Location = New System.Drawing.Point(3, 112)
        Me.CB_2_4_2.Name = "CB_2_4_2"
        Me.CB_2_4_2.Size = New System.Drawing.Size(27, 27)
        Me.CB_2_4_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_2_4_2.TabIndex = 21
        Me.CB_2_4_2.TabStop = False
        '
        'CB_2_4_3
        '
        Me.CB_2_4_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_2_4_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_2_4_3.Location = New System.Drawing.Point(3, 95)
        Me.CB_2_4_3.Name = "CB_2_4_3"
        Me.CB_2_4_3.Size = New System.Drawing.Size(27, 27)
        Me.CB_2_4_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_2_4_3.TabIndex = 20
        Me.CB_2_4_3.TabStop = False
        '
        'CB_2_4_4
        '
        Me.CB_2_4_4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_2_4_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_2_4_4.Location = New System.Drawing.Point(3, 78)
        Me.CB_2_4_4.Name = "CB_2_4_4"
        Me.CB_2_4_4.Size = New System.Drawing.Size(27, 27)
        Me.CB_2_4_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_2_4_4.TabIndex = 19
        Me.CB_2_4_4.TabStop = False
        '
        'CB_2_4_5
        '
        Me.CB_2_4_5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_2_4_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_2_4_5.Location = New System.Drawing.Point(3, 61)
        Me.CB_2_4_5.Name = "CB_2_4_5"
        Me.CB_2_4_5.Size = New System.Drawing.Size(27, 27)
        Me.CB_2_4_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_2_4_5.TabIndex = 18
        Me.CB_2_4_5.TabStop = False
        '
        'CB_2_4_6
        '
        Me.CB_2_4_6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_2_4_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_2_4_6.Location = New System.Drawing.Point(3, 44)
        Me.CB_2_4_6.Name = "CB_2_4_6"
        Me.CB_2_4_6.Size = New System.Drawing.Size(27, 27)
        Me.CB_2_4_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_2_4_6.TabIndex = 17
        Me.CB_2_4_6.TabStop = False
        '
        'CB_2_4_8
        '
        Me.CB_2_4_8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_2_4_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_2_4_8.Location = New System.Drawing.Point(3, 10)
        Me.CB_2_4_8.Name = "CB_2_4_8"
        Me.CB_2_4_8.Size = New System.Drawing.Size(27, 27)
        Me.CB_2_4_8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_2_4_8.TabIndex = 16
        Me.CB_2_4_8.TabStop = False
        '
        'CB_2_4_7
        '
        Me.CB_2_4_7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_2_4_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_2_4_7.Location = New System.Drawing.Point(3, 27)
        Me.CB_2_4_7.Name = "CB_2_4_7"
        Me.CB_2_4_7.Size = New System.Drawing.Size(27, 27)
        Me.CB_2_4_7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_2_4_7.TabIndex = 15
        Me.CB_2_4_7.TabStop = False
        '
        'GB_2_1
        '
        Me.GB_2_1.Controls.Add(Me.CB_2_1_1)
        Me.GB_2_1.Controls.Add(Me.CB_2_1_2)
        Me.GB_2_1.Controls.Add(Me.CB_2_1_3)
        Me.GB_2_1.Controls.Add(Me.CB_2_1_4)
        Me.GB_2_1.Controls.Add(Me.CB_2_1_5)
        Me.GB_2_1.Controls.Add(Me.CB_2_1_6)
        Me.GB_2_1.Controls.Add(Me.CB_2_1_8)
        Me.GB_2_1.Controls.Add(Me.CB_2_1_7)
        Me.GB_2_1.Location = New System.Drawing.Point(3, 12)
        Me.GB_2_1.Margin = New System.Windows.Forms.Padding(0)
        Me.GB_2_1.Name = "GB_2_1"
        Me.GB_2_1.Size = New System.Drawing.Size(32, 260)
        Me.GB_2_1.TabIndex = 135
        Me.GB_2_1.TabStop = False
        '
        'CB_2_1_1
        '
        Me.CB_2_1_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_2_1_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_2_1_1.Location = New System.Drawing.Point(3, 129)
        Me.CB_2_1_1.Name = "CB_2_1_1"
        Me.CB_2_1_1.Size = New System.Drawing.Size(27, 27)
        Me.CB_2_1_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_2_1_1.TabIndex = 22
        Me.CB_2_1_1.TabStop = False
        '
        'CB_2_1_2
        '
        Me.CB_2_1_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_2_1_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_2_1_2.Location = New System.Drawing.Point(3, 112)
        Me.CB_2_1_2.Name = "CB_2_1_2"
        Me.CB_2_1_2.Size = New System.Drawing.Size(27, 27)
        Me.CB_2_1_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_2_1_2.TabIndex = 21
        Me.CB_2_1_2.TabStop = False
        '
        'CB_2_1_3
        '
        Me.CB_2_1_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_2_1_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_2_1_3.Location = New System.Drawing.Point(3, 95)
        Me.CB_2_1_3.Name = "CB_2_1_3"
        Me.CB_2_1_3.Size = New System.Drawing.Size(27, 27)
        Me.CB_2_1_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_2_1_3.TabIndex = 20
        Me.CB_2_1_3.TabStop = False
        '
        'CB_2_1_4
        '
        Me.CB_2_1_4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_2_1_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_2_1_4.Location = New System.Drawing.Point(3, 78)
        Me.CB_2_1_4.Name = "CB_2_1_4"
        Me.CB_2_1_4.Size = New System.Drawing.Size(27, 27)
        Me.CB_2_1_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_2_1_4.TabIndex = 19
        Me.CB_2_1_4.TabStop = False
        '
        'CB_2_1_5
        '
        Me.CB_2_1_5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_2_1_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_2_1_5.Location = New System.Drawing.Point(3, 61)
        Me.CB_2_1_5.Name = "CB_2_1_5"
        Me.CB_2_1_5.Size = New System.Drawing.Size(27, 27)
        Me.CB_2_1_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_2_1_5.TabIndex = 18
        Me.CB_2_1_5.TabStop = False
        '
        'CB_2_1_6
        '
        Me.CB_2_1_6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_2_1_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_2_1_6.Location = New System.Drawing.Point(3, 44)
        Me.CB_2_1_6.Name = "CB_2_1_6"
        Me.CB_2_1_6.Size = New System.Drawing.Size(27, 27)
        Me.CB_2_1_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_2_1_6.TabIndex = 17
        Me.CB_2_1_6.TabStop = False
        '
        'CB_2_1_8
        '
        Me.CB_2_1_8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_2_1_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_2_1_8.Location = New System.Drawing.Point(3, 10)
        Me.CB_2_1_8.Name = "CB_2_1_8"
        Me.CB_2_1_8.Size = New System.Drawing.Size(27, 27)
        Me.CB_2_1_8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_2_1_8.TabIndex = 16
        Me.CB_2_1_8.TabStop = False
        '
        'CB_2_1_7
        '
        Me.CB_2_1_7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_2_1_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_2_1_7.Location = New System.Drawing.Point(3, 27)
        Me.CB_2_1_7.Name = "CB_2_1_7"
        Me.CB_2_1_7.Size = New System.Drawing.Size(27, 27)
        Me.CB_2_1_7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_2_1_7.TabIndex = 15
        Me.CB_2_1_7.TabStop = False
        '
        'GB_2_3
        '
        Me.GB_2_3.Controls.Add(Me.CB_2_3_1)
        Me.GB_2_3.Controls.Add(Me.CB_2_3_2)
        Me.GB_2_3.Controls.Add(Me.CB_2_3_3)
        Me.GB_2_3.Controls.Add(Me.CB_2_3_4)
        Me.GB_2_3.Controls.Add(Me.CB_2_3_5)
        Me.GB_2_3.Controls.Add(Me.CB_2_3_6)
        Me.GB_2_3.Controls.Add(Me.CB_2_3_8)
        Me.GB_2_3.Controls.Add(Me.CB_2_3_7)
        Me.GB_2_3.Location = New System.Drawing.Point(66, 12)
        Me.GB_2_3.Margin = New System.Windows.Forms.Padding(0)
        Me.GB_2_3.Name = "GB_2_3"
        Me.GB_2_3.Size = New System.Drawing.Size(35, 260)
        Me.GB_2_3.TabIndex = 138
        Me.GB_2_3.TabStop = False
        '
        'CB_2_3_1
        '
        Me.CB_2_3_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_2_3_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_2_3_1.Location = New System.Drawing.Point(3, 129)
        Me.CB_2_3_1.Name = "CB_2_3_1"
        Me.CB_2_3_1.Size = New System.Drawing.Size(27, 27)
        Me.CB_2_3_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_2_3_1.TabIndex = 22
        Me.CB_2_3_1.TabStop = False
        '
        'CB_2_3_2
        '
        Me.CB_2_3_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_2_3_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_2_3_2.Location = New System.Drawing.Point(3, 112)
        Me.CB_2_3_2.Name = "CB_2_3_2"
        Me.CB_2_3_2.Size = New System.Drawing.Size(27, 27)
        Me.CB_2_3_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_2_3_2.TabIndex = 21
        Me.CB_2_3_2.TabStop = False
        '
        'CB_2_3_3
        '
        Me.CB_2_3_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_2_3_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_2_3_3.Location = New System.Drawing.Point(3, 95)
        Me.CB_2_3_3.Name = "CB_2_3_3"
        Me.CB_2_3_3.Size = New System.Drawing.Size(27, 27)
        Me.CB_2_3_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_2_3_3.TabIndex = 20
        Me.CB_2_3_3.TabStop = False
        '
        'CB_2_3_4
        '
        Me.CB_2_3_4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_2_3_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_2_3_4.Location = New System.Drawing.Point(3, 78)
        Me.CB_2_3_4.Name = "CB_2_3_4"
        Me.CB_2_3_4.Size = New System.Drawing.Size(27, 27)
        Me.CB_2_3_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_2_3_4.TabIndex = 19
        Me.CB_2_3_4.TabStop = False
        '
        'CB_2_3_5
        '
        Me.CB_2_3_5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_2_3_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_2_3_5.Location = New System.Drawing.Point(3, 61)
        Me.CB_2_3_5.Name = "CB_2_3_5"
        Me.CB_2_3_5.Size = New System.Drawing.Size(27, 27)
        Me.CB_2_3_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_2_3_5.TabIndex = 18
        Me.CB_2_3_5.TabStop = False
        '
        'CB_2_3_6
        '
        Me.CB_2_3_6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_2_3_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_2_3_6.Location = New System.Drawing.Point(3, 44)
        Me.CB_2_3_6.Name = "CB_2_3_6"
        Me.CB_2_3_6.Size = New System.Drawing.Size(27, 27)
        Me.CB_2_3_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_2_3_6.TabIndex = 17
        Me.CB_2_3_6.TabStop = False
        '
        'CB_2_3_8
        '
        Me.CB_2_3_8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_2_3_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_2_3_8.Location = New System.Drawing.Point(3, 10)
        Me.CB_2_3_8.Name = "CB_2_3_8"
        Me.CB_2_3_8.Size = New System.Drawing.Size(27, 27)
        Me.CB_2_3_8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_2_3_8.TabIndex = 16
        Me.CB_2_3_8.TabStop = False
        '
        'CB_2_3_7
        '
        Me.CB_2_3_7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_2_3_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_2_3_7.Location = New System.Drawing.Point(3, 27)
        Me.CB_2_3_7.Name = "CB_2_3_7"
        Me.CB_2_3_7.Size = New System.Drawing.Size(27, 27)
        Me.CB_2_3_7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_2_3_7.TabIndex = 15
        Me.CB_2_3_7.TabStop = False
        '
        'GB_2_2
        '
        Me.GB_2_2.Controls.Add(Me.CB_2_2_1)
        Me.GB_2_2.Controls.Add(Me.CB_2_2_2)
        Me.GB_2_2.Controls.Add(Me.CB_2_2_3)
        Me.GB_2_2.Controls.Add(Me.CB_2_2_4)
        Me.GB_2_2.Controls.Add(Me.CB_2_2_5)
        Me.GB_2_2.Controls.Add(Me.CB_2_2_6)
        Me.GB_2_2.Controls.Add(Me.CB_2_2_8)
        Me.GB_2_2.Controls.Add(Me.CB_2_2_7)
        Me.GB_2_2.Location = New System.Drawing.Point(35, 12)
        Me.GB_2_2.Margin = New System.Windows.Forms.Padding(0)
        Me.GB_2_2.Name = "GB_2_2"
        Me.GB_2_2.Size = New System.Drawing.Size(31, 260)
        Me.GB_2_2.TabIndex = 137
        Me.GB_2_2.TabStop = False
        '
        'CB_2_2_1
        '
        Me.CB_2_2_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_2_2_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_2_2_1.Location = New System.Drawing.Point(3, 129)
        Me.CB_2_2_1.Name = "CB_2_2_1"
        Me.CB_2_2_1.Size = New System.Drawing.Size(27, 27)
        Me.CB_2_2_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_2_2_1.TabIndex = 22
        Me.CB_2_2_1.TabStop = False
        '
        'CB_2_2_2
        '
        Me.CB_2_2_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_2_2_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_2_2_2.Location = New System.Drawing.Point(3, 112)
        Me.CB_2_2_2.Name = "CB_2_2_2"
        Me.CB_2_2_2.Size = New System.Drawing.Size(27, 27)
        Me.CB_2_2_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_2_2_2.TabIndex = 21
        Me.CB_2_2_2.TabStop = False
        '
        'CB_2_2_3
        '
        Me.CB_2_2_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_2_2_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_2_2_3.Location = New System.Drawing.Point(3, 95)
        Me.CB_2_2_3.Name = "CB_2_2_3"
        Me.CB_2_2_3.Size = New System.Drawing.Size(27, 27)
        Me.CB_2_2_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_2_2_3.TabIndex = 20
        Me.CB_2_2_3.TabStop = False
        '
        'CB_2_2_4
        '
        Me.CB_2_2_4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_2_2_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_2_2_4.Location = New System.Drawing.Point(3, 78)
        Me.CB_2_2_4.Name = "CB_2_2_4"
        Me.CB_2_2_4.Size = New System.Drawing.Size(27, 27)
        Me.CB_2_2_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_2_2_4.TabIndex = 19
        Me.CB_2_2_4.TabStop = False
        '
        'CB_2_2_5
        '
        Me.CB_2_2_5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_2_2_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_2_2_5.Location = New System.Drawing.Point(3, 61)
        Me.CB_2_2_5.Name = "CB_2_2_5"
        Me.CB_2_2_5.Size = New System.Drawing.Size(27, 27)
        Me.CB_2_2_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_2_2_5.TabIndex = 18
        Me.CB_2_2_5.TabStop = False
        '
        'CB_2_2_6
        '
        Me.CB_2_2_6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_2_2_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_2_2_6.Location = New System.Drawing.Point(3, 44)
        Me.CB_2_2_6.Name = "CB_2_2_6"
        Me.CB_2_2_6.Size = New System.Drawing.Size(27, 27)
        Me.CB_2_2_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_2_2_6.TabIndex = 17
        Me.CB_2_2_6.TabStop = False
        '
        'CB_2_2_8
        '
        Me.CB_2_2_8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_2_2_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_2_2_8.Location = New System.Drawing.Point(3, 10)
        Me.CB_2_2_8.Name = "CB_2_2_8"
        Me.CB_2_2_8.Size = New System.Drawing.Size(27, 27)
        Me.CB_2_2_8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_2_2_8.TabIndex = 16
        Me.CB_2_2_8.TabStop = False
        '
        'CB_2_2_7
        '
        Me.CB_2_2_7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_2_2_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_2_2_7.Location = New System.Drawing.Point(3, 27)
        Me.CB_2_2_7.Name = "CB_2_2_7"
        Me.CB_2_2_7.Size = New System.Drawing.Size(27, 27)
        Me.CB_2_2_7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_2_2_7.TabIndex = 15
        Me.CB_2_2_7.TabStop = False
        '
        'GroupBox_SP_8
        '
        Me.GroupBox_SP_8.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.GroupBox_SP_8.Controls.Add(Me.GB_3_4)
        Me.GroupBox_SP_8.Controls.Add(Me.GB_3_1)
        Me.GroupBox_SP_8.Controls.Add(Me.GB_3_2)
        Me.GroupBox_SP_8.Controls.Add(Me.GB_3_3)
        Me.GroupBox_SP_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_SP_8.Location = New System.Drawing.Point(322, 429)
        Me.GroupBox_SP_8.Name = "GroupBox_SP_8"
        Me.GroupBox_SP_8.Size = New System.Drawing.Size(150, 329)
        Me.GroupBox_SP_8.TabIndex = 137
        Me.GroupBox_SP_8.TabStop = False
        '
        'GB_3_4
        '
        Me.GB_3_4.Controls.Add(Me.CB_3_4_1)
        Me.GB_3_4.Controls.Add(Me.CB_3_4_2)
        Me.GB_3_4.Controls.Add(Me.CB_3_4_3)
        Me.GB_3_4.Controls.Add(Me.CB_3_4_4)
        Me.GB_3_4.Controls.Add(Me.CB_3_4_5)
        Me.GB_3_4.Controls.Add(Me.CB_3_4_6)
        Me.GB_3_4.Controls.Add(Me.CB_3_4_8)
        Me.GB_3_4.Controls.Add(Me.CB_3_4_7)
        Me.GB_3_4.Location = New System.Drawing.Point(109, 11)
        Me.GB_3_4.Margin = New System.Windows.Forms.Padding(0)
        Me.GB_3_4.Name = "GB_3_4"
        Me.GB_3_4.Size = New System.Drawing.Size(38, 261)
        Me.GB_3_4.TabIndex = 140
        Me.GB_3_4.TabStop = False
        '
        'CB_3_4_1
        '
        Me.CB_3_4_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_3_4_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_3_4_1.Location = New System.Drawing.Point(3, 129)
        Me.CB_3_4_1.Name = "CB_3_4_1"
        Me.CB_3_4_1.Size = New System.Drawing.Size(27, 27)
        Me.CB_3_4_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_3_4_1.TabIndex = 22
        Me.CB_3_4_1.TabStop = False
        '
        'CB_3_4_2
        '
        Me.CB_3_4_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_3_4_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_3_4_2.Location = New System.Drawing.Point(3, 113)
        Me.CB_3_4_2.Name = "CB_3_4_2"
        Me.CB_3_4_2.Size = New System.Drawing.Size(27, 27)
        Me.CB_3_4_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_3_4_2.TabIndex = 21
        Me.CB_3_4_2.TabStop = False
        '
        'CB_3_4_3
        '
        Me.CB_3_4_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_3_4_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_3_4_3.Location = New System.Drawing.Point(3, 95)
        Me.CB_3_4_3.Name = "CB_3_4_3"
        Me.CB_3_4_3.Size = New System.Drawing.Size(27, 27)
        Me.CB_3_4_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_3_4_3.TabIndex = 20
        Me.CB_3_4_3.TabStop = False
        '
        'CB_3_4_4
        '
        Me.CB_3_4_4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_3_4_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_3_4_4.Location = New System.Drawing.Point(3, 78)
        Me.CB_3_4_4.Name = "CB_3_4_4"
        Me.CB_3_4_4.Size = New System.Drawing.Size(27, 27)
        Me.CB_3_4_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_3_4_4.TabIndex = 19
        Me.CB_3_4_4.TabStop = False
        '
        'CB_3_4_5
        '
        Me.CB_3_4_5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_3_4_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_3_4_5.Location = New System.Drawing.Point(3, 61)
        Me.CB_3_4_5.Name = "CB_3_4_5"
        Me.CB_3_4_5.Size = New System.Drawing.Size(27, 27)
        Me.CB_3_4_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_3_4_5.TabIndex = 18
        Me.CB_3_4_5.TabStop = False
        '
        'CB_3_4_6
        '
        Me.CB_3_4_6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_3_4_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_3_4_6.Location = New System.Drawing.Point(3, 44)
        Me.CB_3_4_6.Name = "CB_3_4_6"
        Me.CB_3_4_6.Size = New System.Drawing.Size(27, 27)
        Me.CB_3_4_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_3_4_6.TabIndex = 17
        Me.CB_3_4_6.TabStop = False
        '
        'CB_3_4_8
        '
        Me.CB_3_4_8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_3_4_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_3_4_8.Location = New System.Drawing.Point(3, 10)
        Me.CB_3_4_8.Name = "CB_3_4_8"
        Me.CB_3_4_8.Size = New System.Drawing.Size(27, 27)
        Me.CB_3_4_8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_3_4_8.TabIndex = 16
        Me.CB_3_4_8.TabStop = False
        '
        'CB_3_4_7
        '
        Me.CB_3_4_7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_3_4_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_3_4_7.Location = New System.Drawing.Point(3, 27)
        Me.CB_3_4_7.Name = "CB_3_4_7"
        Me.CB_3_4_7.Size = New System.Drawing.Size(27, 27)
        Me.CB_3_4_7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_3_4_7.TabIndex = 15
        Me.CB_3_4_7.TabStop = False
        '
        'GB_3_1
        '
        Me.GB_3_1.Controls.Add(Me.CB_3_1_1)
        Me.GB_3_1.Controls.Add(Me.CB_3_1_2)
        Me.GB_3_1.Controls.Add(Me.CB_3_1_3)
        Me.GB_3_1.Controls.Add(Me.CB_3_1_4)
        Me.GB_3_1.Controls.Add(Me.CB_3_1_5)
        Me.GB_3_1.Controls.Add(Me.CB_3_1_6)
        Me.GB_3_1.Controls.Add(Me.CB_3_1_8)
        Me.GB_3_1.Controls.Add(Me.CB_3_1_7)
        Me.GB_3_1.Location = New System.Drawing.Point(3, 12)
        Me.GB_3_1.Margin = New System.Windows.Forms.Padding(0)
        Me.GB_3_1.Name = "GB_3_1"
        Me.GB_3_1.Size = New System.Drawing.Size(36, 260)
        Me.GB_3_1.TabIndex = 139
        Me.GB_3_1.TabStop = False
        '
        'CB_3_1_1
        '
        Me.CB_3_1_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_3_1_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_3_1_1.Location = New System.Drawing.Point(3, 129)
        Me.CB_3_1_1.Name = "CB_3_1_1"
        Me.CB_3_1_1.Size = New System.Drawing.Size(27, 27)
        Me.CB_3_1_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_3_1_1.TabIndex = 22
        Me.CB_3_1_1.TabStop = False
        '
        'CB_3_1_2
        '
        Me.CB_3_1_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_3_1_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_3_1_2.Location = New System.Drawing.Point(3, 112)
        Me.CB_3_1_2.Name = "CB_3_1_2"
        Me.CB_3_1_2.Size = New System.Drawing.Size(27, 27)
        Me.CB_3_1_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_3_1_2.TabIndex = 21
        Me.CB_3_1_2.TabStop = False
        '
        'CB_3_1_3
        '
        Me.CB_3_1_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_3_1_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_3_1_3.Location = New System.Drawing.Point(3, 95)
        Me.CB_3_1_3.Name = "CB_3_1_3"
        Me.CB_3_1_3.Size = New System.Drawing.Size(27, 27)
        Me.CB_3_1_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_3_1_3.TabIndex = 20
        Me.CB_3_1_3.TabStop = False
        '
        'CB_3_1_4
        '
        Me.CB_3_1_4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_3_1_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_3_1_4.Location = New System.Drawing.Point(3, 78)
        Me.CB_3_1_4.Name = "CB_3_1_4"
        Me.CB_3_1_4.Size = New System.Drawing.Size(27, 27)
        Me.CB_3_1_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_3_1_4.TabIndex = 19
        Me.CB_3_1_4.TabStop = False
        '
        'CB_3_1_5
        '
        Me.CB_3_1_5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_3_1_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_3_1_5.Location = New System.Drawing.Point(3, 61)
        Me.CB_3_1_5.Name = "CB_3_1_5"
        Me.CB_3_1_5.Size = New System.Drawing.Size(27, 27)
        Me.CB_3_1_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_3_1_5.TabIndex = 18
        Me.CB_3_1_5.TabStop = False
        '
        'CB_3_1_6
        '
        Me.CB_3_1_6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_3_1_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_3_1_6.Location = New System.Drawing.Point(3, 44)
        Me.CB_3_1_6.Name = "CB_3_1_6"
        Me.CB_3_1_6.Size = New System.Drawing.Size(27, 27)
        Me.CB_3_1_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_3_1_6.TabIndex = 17
        Me.CB_3_1_6.TabStop = False
        '
        'CB_3_1_8
        '
        Me.CB_3_1_8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_3_1_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_3_1_8.Location = New System.Drawing.Point(3, 10)
        Me.CB_3_1_8.Name = "CB_3_1_8"
        Me.CB_3_1_8.Size = New System.Drawing.Size(27, 27)
        Me.CB_3_1_8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_3_1_8.TabIndex = 16
        Me.CB_3_1_8.TabStop = False
        '
        'CB_3_1_7
        '
        Me.CB_3_1_7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_3_1_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_3_1_7.Location = New System.Drawing.Point(3, 27)
        Me.CB_3_1_7.Name = "CB_3_1_7"
        Me.CB_3_1_7.Size = New System.Drawing.Size(27, 27)
        Me.CB_3_1_7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_3_1_7.TabIndex = 15
        Me.CB_3_1_7.TabStop = False
        '
        'GB_3_2
        '
        Me.GB_3_2.Controls.Add(Me.CB_3_2_1)
        Me.GB_3_2.Controls.Add(Me.CB_3_2_2)
        Me.GB_3_2.Controls.Add(Me.CB_3_2_3)
        Me.GB_3_2.Controls.Add(Me.CB_3_2_4)
        Me.GB_3_2.Controls.Add(Me.CB_3_2_5)
        Me.GB_3_2.Controls.Add(Me.CB_3_2_6)
        Me.GB_3_2.Controls.Add(Me.CB_3_2_8)
        Me.GB_3_2.Controls.Add(Me.CB_3_2_7)
        Me.GB_3_2.Location = New System.Drawing.Point(39, 12)
        Me.GB_3_2.Margin = New System.Windows.Forms.Padding(0)
        Me.GB_3_2.Name = "GB_3_2"
        Me.GB_3_2.Size = New System.Drawing.Size(30, 260)
        Me.GB_3_2.TabIndex = 141
        Me.GB_3_2.TabStop = False
        '
        'CB_3_2_1
        '
        Me.CB_3_2_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_3_2_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_3_2_1.Location = New System.Drawing.Point(3, 129)
        Me.CB_3_2_1.Name = "CB_3_2_1"
        Me.CB_3_2_1.Size = New System.Drawing.Size(27, 27)
        Me.CB_3_2_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_3_2_1.TabIndex = 22
        Me.CB_3_2_1.TabStop = False
        '
        'CB_3_2_2
        '
        Me.CB_3_2_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_3_2_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_3_2_2.Location = New System.Drawing.Point(3, 112)
        Me.CB_3_2_2.Name = "CB_3_2_2"
        Me.CB_3_2_2.Size = New System.Drawing.Size(27, 27)
        Me.CB_3_2_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_3_2_2.TabIndex = 21
        Me.CB_3_2_2.TabStop = False
        '
        'CB_3_2_3
        '
        Me.CB_3_2_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_3_2_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_3_2_3.Location = New System.Drawing.Point(3, 95)
        Me.CB_3_2_3.Name = "CB_3_2_3"
        Me.CB_3_2_3.Size = New System.Drawing.Size(27, 27)
        Me.CB_3_2_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_3_2_3.TabIndex = 20
        Me.CB_3_2_3.TabStop = False
        '
        'CB_3_2_4
        '
        Me.CB_3_2_4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_3_2_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_3_2_4.Location = New System.Drawing.Point(3, 78)
        Me.CB_3_2_4.Name = "CB_3_2_4"
        Me.CB_3_2_4.Size = New System.Drawing.Size(27, 27)
        Me.CB_3_2_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_3_2_4.TabIndex = 19
        Me.CB_3_2_4.TabStop = False
        '
        'CB_3_2_5
        '
        Me.CB_3_2_5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_3_2_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_3_2_5.Location = New System.Drawing.Point(3, 61)
        Me.CB_3_2_5.Name = "CB_3_2_5"
        Me.CB_3_2_5.Size = New System.Drawing.Size(27, 27)
        Me.CB_3_2_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_3_2_5.TabIndex = 18
        Me.CB_3_2_5.TabStop = False
        '
        'CB_3_2_6
        '
        Me.CB_3_2_6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_3_2_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_3_2_6.Location = New System.Drawing.Point(3, 44)
        Me.CB_3_2_6.Name = "CB_3_2_6"
        Me.CB_3_2_6.Size = New System.Drawing.Size(27, 27)
        Me.CB_3_2_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_3_2_6.TabIndex = 17
        Me.CB_3_2_6.TabStop = False
        '
        'CB_3_2_8
        '
        Me.CB_3_2_8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_3_2_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_3_2_8.Location = New System.Drawing.Point(3, 10)
        Me.CB_3_2_8.Name = "CB_3_2_8"
        Me.CB_3_2_8.Size = New System.Drawing.Size(27, 27)
        Me.CB_3_2_8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_3_2_8.TabIndex = 16
        Me.CB_3_2_8.TabStop = False
        '
        'CB_3_2_7
        '
        Me.CB_3_2_7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_3_2_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_3_2_7.Location = New System.Drawing.Point(3, 27)
        Me.CB_3_2_7.Name = "CB_3_2_7"
        Me.CB_3_2_7.Size = New System.Drawing.Size(27, 27)
        Me.CB_3_2_7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_3_2_7.TabIndex = 15
        Me.CB_3_2_7.TabStop = False
        '
        'GB_3_3
        '
        Me.GB_3_3.Controls.Add(Me.CB_3_3_1)
        Me.GB_3_3.Controls.Add(Me.CB_3_3_2)
        Me.GB_3_3.Controls.Add(Me.CB_3_3_3)
        Me.GB_3_3.Controls.Add(Me.CB_3_3_4)
        Me.GB_3_3.Controls.Add(Me.CB_3_3_5)
        Me.GB_3_3.Controls.Add(Me.CB_3_3_6)
        Me.GB_3_3.Controls.Add(Me.CB_3_3_8)
        Me.GB_3_3.Controls.Add(Me.CB_3_3_7)
        Me.GB_3_3.Location = New System.Drawing.Point(69, 11)
        Me.GB_3_3.Margin = New System.Windows.Forms.Padding(0)
        Me.GB_3_3.Name = "GB_3_3"
        Me.GB_3_3.Size = New System.Drawing.Size(40, 260)
        Me.GB_3_3.TabIndex = 142
        Me.GB_3_3.TabStop = False
        '
        'CB_3_3_1
        '
        Me.CB_3_3_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_3_3_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_3_3_1.Location = New System.Drawing.Point(3, 129)
        Me.CB_3_3_1.Name = "CB_3_3_1"
        Me.CB_3_3_1.Size = New System.Drawing.Size(27, 27)
        Me.CB_3_3_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_3_3_1.TabIndex = 22
        Me.CB_3_3_1.TabStop = False
        '
        'CB_3_3_2
        '
        Me.CB_3_3_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_3_3_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_3_3_2.Location = New System.Drawing.Point(3, 112)
        Me.CB_3_3_2.Name = "CB_3_3_2"
        Me.CB_3_3_2.Size = New System.Drawing.Size(27, 27)
        Me.CB_3_3_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_3_3_2.TabIndex = 21
        Me.CB_3_3_2.TabStop = False
        '
        'CB_3_3_3
        '
        Me.CB_3_3_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_3_3_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_3_3_3.Location = New System.Drawing.Point(3, 95)
        Me.CB_3_3_3.Name = "CB_3_3_3"
        Me.CB_3_3_3.Size = New System.Drawing.Size(27, 27)
        Me.CB_3_3_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_3_3_3.TabIndex = 20
        Me.CB_3_3_3.TabStop = False
        '
        'CB_3_3_4
        '
        Me.CB_3_3_4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_3_3_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_3_3_4.Location = New System.Drawing.Point(3, 78)
        Me.CB_3_3_4.Name = "CB_3_3_4"
        Me.CB_3_3_4.Size = New System.Drawing.Size(27, 27)
        Me.CB_3_3_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_3_3_4.TabIndex = 19
        Me.CB_3_3_4.TabStop = False
        '
        'CB_3_3_5
        '
        Me.CB_3_3_5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_3_3_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_3_3_5.Location = New System.Drawing.Point(3, 61)
        Me.CB_3_3_5.Name = "CB_3_3_5"
        Me.CB_3_3_5.Size = New System.Drawing.Size(27, 27)
        Me.CB_3_3_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_3_3_5.TabIndex = 18
        Me.CB_3_3_5.TabStop = False
        '
        'CB_3_3_6
        '
        Me.CB_3_3_6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_3_3_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_3_3_6.Location = New System.Drawing.Point(3, 44)
        Me.CB_3_3_6.Name = "CB_3_3_6"
        Me.CB_3_3_6.Size = New System.Drawing.Size(27, 27)
        Me.CB_3_3_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_3_3_6.TabIndex = 17
        Me.CB_3_3_6.TabStop = False
        '
        'CB_3_3_8
        '
        Me.CB_3_3_8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_3_3_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_3_3_8.Location = New System.Drawing.Point(3, 10)
        Me.CB_3_3_8.Name = "CB_3_3_8"
        Me.CB_3_3_8.Size = New System.Drawing.Size(27, 27)
        Me.CB_3_3_8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_3_3_8.TabIndex = 16
        Me.CB_3_3_8.TabStop = False
        '
        'CB_3_3_7
        '
        Me.CB_3_3_7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_3_3_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_3_3_7.Location = New System.Drawing.Point(3, 27)
        Me.CB_3_3_7.Name = "CB_3_3_7"
        Me.CB_3_3_7.Size = New System.Drawing.Size(27, 27)
        Me.CB_3_3_7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_3_3_7.TabIndex = 15
        Me.CB_3_3_7.TabStop = False
        '
        'GroupBox_HS
        '
        Me.GroupBox_HS.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.GroupBox_HS.Controls.Add(Me.GB_4_4)
        Me.GroupBox_HS.Controls.Add(Me.GB_4_1)
        Me.GroupBox_HS.Controls.Add(Me.GB_4_3)
        Me.GroupBox_HS.Controls.Add(Me.GB_4_2)
        Me.GroupBox_HS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_HS.Location = New System.Drawing.Point(478, 428)
        Me.GroupBox_HS.Name = "GroupBox_HS"
        Me.GroupBox_HS.Size = New System.Drawing.Size(150, 329)
        Me.GroupBox_HS.TabIndex = 136
        Me.GroupBox_HS.TabStop = False
        '
        'GB_4_4
        '
        Me.GB_4_4.Controls.Add(Me.CB_4_4_1)
        Me.GB_4_4.Controls.Add(Me.CB_4_4_2)
        Me.GB_4_4.Controls.Add(Me.CB_4_4_3)
        Me.GB_4_4.Controls.Add(Me.CB_4_4_4)
        Me.GB_4_4.Controls.Add(Me.CB_4_4_5)
        Me.GB_4_4.Controls.Add(Me.CB_4_4_6)
        Me.GB_4_4.Controls.Add(Me.CB_4_4_8)
        Me.GB_4_4.Controls.Add(Me.CB_4_4_7)
        Me.GB_4_4.Location = New System.Drawing.Point(109, 9)
        Me.GB_4_4.Margin = New System.Windows.Forms.Padding(0)
        Me.GB_4_4.Name = "GB_4_4"
        Me.GB_4_4.Size = New System.Drawing.Size(38, 258)
        Me.GB_4_4.TabIndex = 144
        Me.GB_4_4.TabStop = False
        '
        'CB_4_4_1
        '
        Me.CB_4_4_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_4_4_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_4_4_1.Location = New System.Drawing.Point(3, 129)
        Me.CB_4_4_1.Name = "CB_4_4_1"
        Me.CB_4_4_1.Size = New System.Drawing.Size(27, 27)
        Me.CB_4_4_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_4_4_1.TabIndex = 22
        Me.CB_4_4_1.TabStop = False
        '
        'CB_4_4_2
        '
        Me.CB_4_4_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_4_4_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_4_4_2.Location = New System.Drawing.Point(3, 113)
        Me.CB_4_4_2.Name = "CB_4_4_2"
        Me.CB_4_4_2.Size = New System.Drawing.Size(27, 27)
        Me.CB_4_4_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_4_4_2.TabIndex = 21
        Me.CB_4_4_2.TabStop = False
        '
        'CB_4_4_3
        '
        Me.CB_4_4_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_4_4_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_4_4_3.Location = New System.Drawing.Point(3, 95)
        Me.CB_4_4_3.Name = "CB_4_4_3"
        Me.CB_4_4_3.Size = New System.Drawing.Size(27, 27)
        Me.CB_4_4_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_4_4_3.TabIndex = 20
        Me.CB_4_4_3.TabStop = False
        '
        'CB_4_4_4
        '
        Me.CB_4_4_4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_4_4_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_4_4_4.Location = New System.Drawing.Point(3, 78)
        Me.CB_4_4_4.Name = "CB_4_4_4"
        Me.CB_4_4_4.Size = New System.Drawing.Size(27, 27)
        Me.CB_4_4_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_4_4_4.TabIndex = 19
        Me.CB_4_4_4.TabStop = False
        '
        'CB_4_4_5
        '
        Me.CB_4_4_5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_4_4_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_4_4_5.Location = New System.Drawing.Point(3, 61)
        Me.CB_4_4_5.Name = "CB_4_4_5"
        Me.CB_4_4_5.Size = New System.Drawing.Size(27, 27)
        Me.CB_4_4_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_4_4_5.TabIndex = 18
        Me.CB_4_4_5.TabStop = False
        '
        'CB_4_4_6
        '
        Me.CB_4_4_6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_4_4_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_4_4_6.Location = New System.Drawing.Point(3, 44)
        Me.CB_4_4_6.Name = "CB_4_4_6"
        Me.CB_4_4_6.Size = New System.Drawing.Size(27, 27)
        Me.CB_4_4_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_4_4_6.TabIndex = 17
        Me.CB_4_4_6.TabStop = False
        '
        'CB_4_4_8
        '
        Me.CB_4_4_8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_4_4_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_4_4_8.Location = New System.Drawing.Point(3, 10)
        Me.CB_4_4_8.Name = "CB_4_4_8"
        Me.CB_4_4_8.Size = New System.Drawing.Size(27, 27)
        Me.CB_4_4_8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_4_4_8.TabIndex = 16
        Me.CB_4_4_8.TabStop = False
        '
        'CB_4_4_7
        '
        Me.CB_4_4_7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_4_4_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_4_4_7.Location = New System.Drawing.Point(3, 27)
        Me.CB_4_4_7.Name = "CB_4_4_7"
        Me.CB_4_4_7.Size = New System.Drawing.Size(27, 27)
        Me.CB_4_4_7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_4_4_7.TabIndex = 15
        Me.CB_4_4_7.TabStop = False
        '
        'GB_4_1
        '
        Me.GB_4_1.Controls.Add(Me.CB_4_1_1)
        Me.GB_4_1.Controls.Add(Me.CB_4_1_2)
        Me.GB_4_1.Controls.Add(Me.CB_4_1_3)
        Me.GB_4_1.Controls.Add(Me.CB_4_1_4)
        Me.GB_4_1.Controls.Add(Me.CB_4_1_5)
        Me.GB_4_1.Controls.Add(Me.CB_4_1_6)
        Me.GB_4_1.Controls.Add(Me.CB_4_1_8)
        Me.GB_4_1.Controls.Add(Me.CB_4_1_7)
        Me.GB_4_1.Location = New System.Drawing.Point(3, 12)
        Me.GB_4_1.Margin = New System.Windows.Forms.Padding(0)
        Me.GB_4_1.Name = "GB_4_1"
        Me.GB_4_1.Size = New System.Drawing.Size(33, 260)
        Me.GB_4_1.TabIndex = 143
        Me.GB_4_1.TabStop = False
        '
        'CB_4_1_1
        '
        Me.CB_4_1_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_4_1_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_4_1_1.Location = New System.Drawing.Point(3, 129)
        Me.CB_4_1_1.Name = "CB_4_1_1"
        Me.CB_4_1_1.Size = New System.Drawing.Size(27, 27)
        Me.CB_4_1_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_4_1_1.TabIndex = 22
        Me.CB_4_1_1.TabStop = False
        '
        'CB_4_1_2
        '
        Me.CB_4_1_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_4_1_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_4_1_2.Location = New System.Drawing.Point(3, 112)
        Me.CB_4_1_2.Name = "CB_4_1_2"
        Me.CB_4_1_2.Size = New System.Drawing.Size(27, 27)
        Me.CB_4_1_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_4_1_2.TabIndex = 21
        Me.CB_4_1_2.TabStop = False
        '
        'CB_4_1_3
        '
        Me.CB_4_1_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_4_1_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_4_1_3.Location = New System.Drawing.Point(3, 95)
        Me.CB_4_1_3.Name = "CB_4_1_3"
        Me.CB_4_1_3.Size = New System.Drawing.Size(27, 27)
        Me.CB_4_1_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_4_1_3.TabIndex = 20
        Me.CB_4_1_3.TabStop = False
        '
        'CB_4_1_4
        '
        Me.CB_4_1_4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_4_1_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_4_1_4.Location = New System.Drawing.Point(3, 78)
        Me.CB_4_1_4.Name = "CB_4_1_4"
        Me.CB_4_1_4.Size = New System.Drawing.Size(27, 27)
        Me.CB_4_1_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_4_1_4.TabIndex = 19
        Me.CB_4_1_4.TabStop = False
        '
        'CB_4_1_5
        '
        Me.CB_4_1_5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_4_1_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_4_1_5.Location = New System.Drawing.Point(3, 61)
        Me.CB_4_1_5.Name = "CB_4_1_5"
        Me.CB_4_1_5.Size = New System.Drawing.Size(27, 27)
        Me.CB_4_1_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_4_1_5.TabIndex = 18
        Me.CB_4_1_5.TabStop = False
        '
        'CB_4_1_6
        '
        Me.CB_4_1_6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_4_1_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_4_1_6.Location = New System.Drawing.Point(3, 44)
        Me.CB_4_1_6.Name = "CB_4_1_6"
        Me.CB_4_1_6.Size = New System.Drawing.Size(27, 27)
        Me.CB_4_1_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_4_1_6.TabIndex = 17
        Me.CB_4_1_6.TabStop = False
        '
        'CB_4_1_8
        '
        Me.CB_4_1_8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_4_1_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_4_1_8.Location = New System.Drawing.Point(3, 10)
        Me.CB_4_1_8.Name = "CB_4_1_8"
        Me.CB_4_1_8.Size = New System.Drawing.Size(27, 27)
        Me.CB_4_1_8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_4_1_8.TabIndex = 16
        Me.CB_4_1_8.TabStop = False
        '
        'CB_4_1_7
        '
        Me.CB_4_1_7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_4_1_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_4_1_7.Location = New System.Drawing.Point(3, 27)
        Me.CB_4_1_7.Name = "CB_4_1_7"
        Me.CB_4_1_7.Size = New System.Drawing.Size(27, 27)
        Me.CB_4_1_7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_4_1_7.TabIndex = 15
        Me.CB_4_1_7.TabStop = False
        '
        'GB_4_3
        '
        Me.GB_4_3.Controls.Add(Me.CB_4_3_1)
        Me.GB_4_3.Controls.Add(Me.CB_4_3_2)
        Me.GB_4_3.Controls.Add(Me.CB_4_3_3)
        Me.GB_4_3.Controls.Add(Me.CB_4_3_4)
        Me.GB_4_3.Controls.Add(Me.CB_4_3_5)
        Me.GB_4_3.Controls.Add(Me.CB_4_3_6)
        Me.GB_4_3.Controls.Add(Me.CB_4_3_8)
        Me.GB_4_3.Controls.Add(Me.CB_4_3_7)
        Me.GB_4_3.Location = New System.Drawing.Point(70, 10)
        Me.GB_4_3.Margin = New System.Windows.Forms.Padding(0)
        Me.GB_4_3.Name = "GB_4_3"
        Me.GB_4_3.Size = New System.Drawing.Size(39, 264)
        Me.GB_4_3.TabIndex = 146
        Me.GB_4_3.TabStop = False
        '
        'CB_4_3_1
        '
        Me.CB_4_3_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_4_3_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_4_3_1.Location = New System.Drawing.Point(3, 129)
        Me.CB_4_3_1.Name = "CB_4_3_1"
        Me.CB_4_3_1.Size = New System.Drawing.Size(27, 27)
        Me.CB_4_3_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_4_3_1.TabIndex = 22
        Me.CB_4_3_1.TabStop = False
        '
        'CB_4_3_2
        '
        Me.CB_4_3_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_4_3_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_4_3_2.Location = New System.Drawing.Point(3, 112)
        Me.CB_4_3_2.Name = "CB_4_3_2"
        Me.CB_4_3_2.Size = New System.Drawing.Size(27, 27)
        Me.CB_4_3_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_4_3_2.TabIndex = 21
        Me.CB_4_3_2.TabStop = False
        '
        'CB_4_3_3
        '
        Me.CB_4_3_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_4_3_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_4_3_3.Location = New System.Drawing.Point(3, 95)
        Me.CB_4_3_3.Name = "CB_4_3_3"
        Me.CB_4_3_3.Size = New System.Drawing.Size(27, 27)
        Me.CB_4_3_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_4_3_3.TabIndex = 20
        Me.CB_4_3_3.TabStop = False
        '
        'CB_4_3_4
        '
        Me.CB_4_3_4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_4_3_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_4_3_4.Location = New System.Drawing.Point(3, 78)
        Me.CB_4_3_4.Name = "CB_4_3_4"
        Me.CB_4_3_4.Size = New System.Drawing.Size(27, 27)
        Me.CB_4_3_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_4_3_4.TabIndex = 19
        Me.CB_4_3_4.TabStop = False
        '
        'CB_4_3_5
        '
        Me.CB_4_3_5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_4_3_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_4_3_5.Location = New System.Drawing.Point(3, 61)
        Me.CB_4_3_5.Name = "CB_4_3_5"
        Me.CB_4_3_5.Size = New System.Drawing.Size(27, 27)
        Me.CB_4_3_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_4_3_5.TabIndex = 18
        Me.CB_4_3_5.TabStop = False
        '
        'CB_4_3_6
        '
        Me.CB_4_3_6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_4_3_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_4_3_6.Location = New System.Drawing.Point(3, 44)
        Me.CB_4_3_6.Name = "CB_4_3_6"
        Me.CB_4_3_6.Size = New System.Drawing.Size(27, 27)
        Me.CB_4_3_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_4_3_6.TabIndex = 17
        Me.CB_4_3_6.TabStop = False
        '
        'CB_4_3_8
        '
        Me.CB_4_3_8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_4_3_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_4_3_8.Location = New System.Drawing.Point(3, 10)
        Me.CB_4_3_8.Name = "CB_4_3_8"
        Me.CB_4_3_8.Size = New System.Drawing.Size(27, 27)
        Me.CB_4_3_8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_4_3_8.TabIndex = 16
        Me.CB_4_3_8.TabStop = False
        '
        'CB_4_3_7
        '
        Me.CB_4_3_7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_4_3_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_4_3_7.Location = New System.Drawing.Point(3, 27)
        Me.CB_4_3_7.Name = "CB_4_3_7"
        Me.CB_4_3_7.Size = New System.Drawing.Size(27, 27)
        Me.CB_4_3_7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_4_3_7.TabIndex = 15
        Me.CB_4_3_7.TabStop = False
        '
        'GB_4_2
        '
        Me.GB_4_2.Controls.Add(Me.CB_4_2_1)
        Me.GB_4_2.Controls.Add(Me.CB_4_2_2)
        Me.GB_4_2.Controls.Add(Me.CB_4_2_3)
        Me.GB_4_2.Controls.Add(Me.CB_4_2_4)
        Me.GB_4_2.Controls.Add(Me.CB_4_2_5)
        Me.GB_4_2.Controls.Add(Me.CB_4_2_6)
        Me.GB_4_2.Controls.Add(Me.CB_4_2_8)
        Me.GB_4_2.Controls.Add(Me.CB_4_2_7)
        Me.GB_4_2.Location = New System.Drawing.Point(36, 11)
        Me.GB_4_2.Margin = New System.Windows.Forms.Padding(0)
        Me.GB_4_2.Name = "GB_4_2"
        Me.GB_4_2.Size = New System.Drawing.Size(34, 265)
        Me.GB_4_2.TabIndex = 145
        Me.GB_4_2.TabStop = False
        '
        'CB_4_2_1
        '
        Me.CB_4_2_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_4_2_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_4_2_1.Location = New System.Drawing.Point(3, 129)
        Me.CB_4_2_1.Name = "CB_4_2_1"
        Me.CB_4_2_1.Size = New System.Drawing.Size(27, 27)
        Me.CB_4_2_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_4_2_1.TabIndex = 22
        Me.CB_4_2_1.TabStop = False
        '
        'CB_4_2_2
        '
        Me.CB_4_2_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_4_2_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_4_2_2.Location = New System.Drawing.Point(3, 112)
        Me.CB_4_2_2.Name = "CB_4_2_2"
        Me.CB_4_2_2.Size = New System.Drawing.Size(27, 27)
        Me.CB_4_2_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_4_2_2.TabIndex = 21
        Me.CB_4_2_2.TabStop = False
        '
        'CB_4_2_3
        '
        Me.CB_4_2_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_4_2_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_4_2_3.Location = New System.Drawing.Point(3, 95)
        Me.CB_4_2_3.Name = "CB_4_2_3"
        Me.CB_4_2_3.Size = New System.Drawing.Size(27, 27)
        Me.CB_4_2_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_4_2_3.TabIndex = 20
        Me.CB_4_2_3.TabStop = False
        '
        'CB_4_2_4
        '
        Me.CB_4_2_4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_4_2_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_4_2_4.Location = New System.Drawing.Point(3, 78)
        Me.CB_4_2_4.Name = "CB_4_2_4"
        Me.CB_4_2_4.Size = New System.Drawing.Size(27, 27)
        Me.CB_4_2_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_4_2_4.TabIndex = 19
        Me.CB_4_2_4.TabStop = False
        '
        'CB_4_2_5
        '
        Me.CB_4_2_5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_4_2_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_4_2_5.Location = New System.Drawing.Point(3, 61)
        Me.CB_4_2_5.Name = "CB_4_2_5"
        Me.CB_4_2_5.Size = New System.Drawing.Size(27, 27)
        Me.CB_4_2_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_4_2_5.TabIndex = 18
        Me.CB_4_2_5.TabStop = False
        '
        'CB_4_2_6
        '
        Me.CB_4_2_6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_4_2_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_4_2_6.Location = New System.Drawing.Point(3, 44)
        Me.CB_4_2_6.Name = "CB_4_2_6"
        Me.CB_4_2_6.Size = New System.Drawing.Size(27, 27)
        Me.CB_4_2_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_4_2_6.TabIndex = 17
        Me.CB_4_2_6.TabStop = False
        '
        'CB_4_2_8
        '
        Me.CB_4_2_8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_4_2_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_4_2_8.Location = New System.Drawing.Point(3, 10)
        Me.CB_4_2_8.Name = "CB_4_2_8"
        Me.CB_4_2_8.Size = New System.Drawing.Size(27, 27)
        Me.CB_4_2_8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_4_2_8.TabIndex = 16
        Me.CB_4_2_8.TabStop = False
        '
        'CB_4_2_7
        '
        Me.CB_4_2_7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CB_4_2_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_4_2_7.Location = New System.Drawing.Point(3, 27)
        Me.CB_4_2_7.Name = "CB_4_2_7"
        Me.CB_4_2_7.Size = New System.Drawing.Size(27, 27)
        Me.CB_4_2_7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CB_4_2_7.TabIndex = 15
        Me.CB_4_2_7.TabStop = False
        '
        'Num_Days
        '
        Me.Num_Days.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Num_Days.AutoSize = True
        Me.Num_Days.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Num_Days.ForeColor = System.Drawing.Color.Black
        Me.Num_Days.Location = New System.Drawing.Point(495, 275)
        Me.Num_Days.Name = "Num_Days"
        Me.Num_Days.Size = New System.Drawing.Size(24, 16)
        Me.Num_Days.TabIndex = 125
        Me.Num_Days.Text = "28"
        '
        'Blink_Timer
        '
        Me.Blink_Timer.Interval = 1200
        '
        'Clr_Button
        '
        Me.Clr_Button.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Clr_Button.Location = New System.Drawing.Point(12, 365)
        Me.Clr_Button.Name = "Clr_Button"
        Me.Clr_Button.Size = New System.Drawing.Size(99, 30)
        Me.Clr_Button.TabIndex = 58
        Me.Clr_Button.Text = "Clear Boards !"
        Me.Clr_Button.UseVisualStyleBackColor = False
        '
        'DGV_Med
        '
        Me.DGV_Med.AllowUserToAddRows = False
        Me.DGV_Med.AllowUserToDeleteRows = False
        Me.DGV_Med.AllowUserToResizeColumns = False
        Me.DGV_Med.AllowUserToResizeRows = False
        Me.DGV_Med.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DGV_Med.BackgroundColor = System.Drawing.Color.White
        Me.DGV_Med.ColumnHeadersHeight = 27
        Me.DGV_Med.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGV_Med.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Medication, Me.MLine, Me.TotQty, Me.Camera, Me.FLineMed, Me.Packed})
        Me.DGV_Med.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGV_Med.Location = New System.Drawing.Point(652, 44)
        Me.DGV_Med.MultiSelect = False
        Me.DGV_Med.Name = "DGV_Med"
        Me.DGV_Med.ReadOnly = True
        Me.DGV_Med.RowHeadersWidth = 25
        Me.DGV_Med.RowTemplate.Height = 25
        Me.DGV_Med.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGV_Med.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_Med.Size = New System.Drawing.Size(434, 223)
        Me.DGV_Med.TabIndex = 140
        '
        'Medication
        '
        Me.Medication.HeaderText = "Drug Name"
        Me.Medication.Name = "Medication"
        Me.Medication.ReadOnly = True
        Me.Medication.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'MLine
        '
        Me.MLine.HeaderText = "Mline"
        Me.MLine.Name = "MLine"
        Me.MLine.ReadOnly = True
        Me.MLine.Visible = False
        '
        'TotQty
        '
        Me.TotQty.HeaderText = "TotQty"
        Me.TotQty.Name = "TotQty"
        Me.TotQty.ReadOnly = True
        Me.TotQty.Visible = False
        '
        'Camera
        '
        Me.Camera.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCellsExceptHeader
        Me.Camera.DividerWidth = 3
        Me.Camera.HeaderText = ""
        Me.Camera.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.Camera.Name = "Camera"
        Me.Camera.ReadOnly = True
        Me.Camera.Width = 5
        '
        'FLineMed
        '
        Me.FLineMed.HeaderText = "F_Line"
        Me.FLineMed.Name = "FLineMed"
        Me.FLineMed.ReadOnly = True
        Me.FLineMed.Visible = False
        '
        'Packed
        '
        Me.Packed.HeaderText = "Packed"
        Me.Packed.Name = "Packed"
        Me.Packed.ReadOnly = True
        Me.Packed.Visible = False
        '
        'Hist_Nb_MEds
        '
        Me.Hist_Nb_MEds.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Hist_Nb_MEds.AutoSize = True
        Me.Hist_Nb_MEds.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Hist_Nb_MEds.Location = New System.Drawing.Point(737, 278)
        Me.Hist_Nb_MEds.Name = "Hist_Nb_MEds"
        Me.Hist_Nb_MEds.Size = New System.Drawing.Size(24, 16)
        Me.Hist_Nb_MEds.TabIndex = 138
        Me.Hist_Nb_MEds.Text = "28"
        '
        'Tot_Meds_Lbl
        '
        Me.Tot_Meds_Lbl.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Tot_Meds_Lbl.AutoSize = True
        Me.Tot_Meds_Lbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tot_Meds_Lbl.Location = New System.Drawing.Point(649, 278)
        Me.Tot_Meds_Lbl.Name = "Tot_Meds_Lbl"
        Me.Tot_Meds_Lbl.Size = New System.Drawing.Size(82, 16)
        Me.Tot_Meds_Lbl.TabIndex = 136
        Me.Tot_Meds_Lbl.Text = "Total meds :"
        '
        'Hist_Nb_Cells
        '
        Me.Hist_Nb_Cells.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Hist_Nb_Cells.AutoSize = True
        Me.Hist_Nb_Cells.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Hist_Nb_Cells.Location = New System.Drawing.Point(326, 275)
        Me.Hist_Nb_Cells.Name = "Hist_Nb_Cells"
        Me.Hist_Nb_Cells.Size = New System.Drawing.Size(24, 16)
        Me.Hist_Nb_Cells.TabIndex = 134
        Me.Hist_Nb_Cells.Text = "28"
        '
        'Format_Lbl
        '
        Me.Format_Lbl.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Format_Lbl.AutoSize = True
        Me.Format_Lbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Format_Lbl.Location = New System.Drawing.Point(274, 275)
        Me.Format_Lbl.Name = "Format_Lbl"
        Me.Format_Lbl.Size = New System.Drawing.Size(56, 16)
        Me.Format_Lbl.TabIndex = 132
        Me.Format_Lbl.Tag = "              "
        Me.Format_Lbl.Text = "Format :"
        '
        'Refresh_List
        '
        Me.Refresh_List.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Refresh_List.Location = New System.Drawing.Point(533, 297)
        Me.Refresh_List.Name = "Refresh_List"
        Me.Refresh_List.Size = New System.Drawing.Size(98, 23)
        Me.Refresh_List.TabIndex = 131
        Me.Refresh_List.Text = "Refresh List"
        Me.Refresh_List.UseVisualStyleBackColor = False
        '
        'Hist_View_Med
        '
        Me.Hist_View_Med.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Hist_View_Med.Location = New System.Drawing.Point(960, 47)
        Me.Hist_View_Med.Name = "Hist_View_Med"
        Me.Hist_View_Med.Size = New System.Drawing.Size(96, 23)
        Me.Hist_View_Med.TabIndex = 61
        Me.Hist_View_Med.Text = "View Details"
        Me.Hist_View_Med.UseVisualStyleBackColor = False
        '
        'DGV_Patient
        '
        Me.DGV_Patient.AllowUserToAddRows = False
        Me.DGV_Patient.AllowUserToDeleteRows = False
        Me.DGV_Patient.AllowUserToResizeRows = False
        Me.DGV_Patient.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DGV_Patient.BackgroundColor = System.Drawing.Color.White
        Me.DGV_Patient.ColumnHeadersHeight = 27
        Me.DGV_Patient.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGV_Patient.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FullName, Me.DateRange, Me.Prt_Date, Me.Print_Date_Show, Me.FileName, Me.F_LINE_Val, Me.Universal, Me.Lbl_Type, Me.Nb_Packs, Me.BirthDate})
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
        Me.DGV_Patient.Size = New System.Drawing.Size(628, 253)
        Me.DGV_Patient.TabIndex = 45
        '
        'FullName
        '
        Me.FullName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FullName.DefaultCellStyle = DataGridViewCellStyle1
        Me.FullName.HeaderText = "Name"
        Me.FullName.Name = "FullName"
        Me.FullName.ReadOnly = True
        Me.FullName.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.FullName.Width = 66
        '
        'DateRange
        '
        Me.DateRange.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateRange.DefaultCellStyle = DataGridViewCellStyle2
        Me.DateRange.HeaderText = "Date Range"
        Me.DateRange.MinimumWidth = 150
        Me.DateRange.Name = "DateRange"
        Me.DateRange.ReadOnly = True
        Me.DateRange.Width = 150
        '
        'Prt_Date
        '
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
        '
        'Print_Date_Show
        '
        Me.Print_Date_Show.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Print_Date_Show.HeaderText = "Print Date"
        Me.Print_Date_Show.Name = "Print_Date_Show"
        Me.Print_Date_Show.ReadOnly = True
        Me.Print_Date_Show.Width = 86
        '
        'FileName
        '
        Me.FileName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.FileName.HeaderText = "FileName"
        Me.FileName.Name = "FileName"
        Me.FileName.ReadOnly = True
        Me.FileName.Visible = False
        Me.FileName.Width = 5
        '
        'F_LINE_Val
        '
        Me.F_LINE_Val.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.F_LINE_Val.HeaderText = "F_LINE"
        Me.F_LINE_Val.Name = "F_LINE_Val"
        Me.F_LINE_Val.ReadOnly = True
        Me.F_LINE_Val.Visible = False
        Me.F_LINE_Val.Width = 68
        '
        'Universal
        '
        Me.Universal.HeaderText = "Universal"
        Me.Universal.Name = "Universal"
        Me.Universal.ReadOnly = True
        Me.Universal.Visible = False
        '
        'Lbl_Type
        '
        Me.Lbl_Type.HeaderText = "Type"
        Me.Lbl_Type.Name = "Lbl_Type"
        Me.Lbl_Type.ReadOnly = True
        Me.Lbl_Type.Visible = False
        '
        'Nb_Packs
        '
        Me.Nb_Packs.HeaderText = "Nb Packs"
        Me.Nb_Packs.Name = "Nb_Packs"
        Me.Nb_Packs.ReadOnly = True
        '
        'BirthDate
        '
        Me.BirthDate.HeaderText = "BirthDate"
        Me.BirthDate.Name = "BirthDate"
        Me.BirthDate.ReadOnly = True
        Me.BirthDate.Visible = False
        '
        'tabcontrol1
        '
        Me.tabcontrol1.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.tabcontrol1.Controls.Add(Me.Pack_Set_CB)
        Me.tabcontrol1.Controls.Add(Me.Pack_Set_Lbl)
        Me.tabcontrol1.Controls.Add(Me.Printed_For_Lbl)
        Me.tabcontrol1.Controls.Add(Me.CElls_Lbl)
        Me.tabcontrol1.Controls.Add(Me.Days_Lbl)
        Me.tabcontrol1.Controls.Add(Me.Hist_View_Med)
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
        Me.tabcontrol1.Location = New System.Drawing.Point(2, 25)
        Me.tabcontrol1.Name = "tabcontrol1"
        Me.tabcontrol1.Size = New System.Drawing.Size(1100, 326)
        Me.tabcontrol1.TabIndex = 141
        Me.tabcontrol1.TabStop = False
        '
        'Pack_Set_CB
        '
        Me.Pack_Set_CB.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pack_Set_CB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Pack_Set_CB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pack_Set_CB.FormattingEnabled = True
        Me.Pack_Set_CB.Location = New System.Drawing.Point(733, 13)
        Me.Pack_Set_CB.Name = "Pack_Set_CB"
        Me.Pack_Set_CB.Size = New System.Drawing.Size(353, 24)
        Me.Pack_Set_CB.TabIndex = 145
        '
        'Pack_Set_Lbl
        '
        Me.Pack_Set_Lbl.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pack_Set_Lbl.AutoSize = True
        Me.Pack_Set_Lbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pack_Set_Lbl.ForeColor = System.Drawing.Color.Black
        Me.Pack_Set_Lbl.Location = New System.Drawing.Point(649, 17)
        Me.Pack_Set_Lbl.Name = "Pack_Set_Lbl"
        Me.Pack_Set_Lbl.Size = New System.Drawing.Size(78, 16)
        Me.Pack_Set_Lbl.TabIndex = 144
        Me.Pack_Set_Lbl.Text = "Pack Set :"
        '
        'Printed_For_Lbl
        '
        Me.Printed_For_Lbl.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Printed_For_Lbl.AutoSize = True
        Me.Printed_For_Lbl.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Printed_For_Lbl.ForeColor = System.Drawing.Color.Black
        Me.Printed_For_Lbl.Location = New System.Drawing.Point(425, 275)
        Me.Printed_For_Lbl.Name = "Printed_For_Lbl"
        Me.Printed_For_Lbl.Size = New System.Drawing.Size(67, 16)
        Me.Printed_For_Lbl.TabIndex = 143
        Me.Printed_For_Lbl.Text = "Printed for"
        '
        'CElls_Lbl
        '
        Me.CElls_Lbl.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CElls_Lbl.AutoSize = True
        Me.CElls_Lbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CElls_Lbl.Location = New System.Drawing.Point(348, 275)
        Me.CElls_Lbl.Name = "CElls_Lbl"
        Me.CElls_Lbl.Size = New System.Drawing.Size(35, 16)
        Me.CElls_Lbl.TabIndex = 142
        Me.CElls_Lbl.Tag = "              "
        Me.CElls_Lbl.Text = "-Cell"
        '
        'Days_Lbl
        '
        Me.Days_Lbl.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Days_Lbl.AutoSize = True
        Me.Days_Lbl.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Days_Lbl.ForeColor = System.Drawing.Color.Black
        Me.Days_Lbl.Location = New System.Drawing.Point(517, 275)
        Me.Days_Lbl.Name = "Days_Lbl"
        Me.Days_Lbl.Size = New System.Drawing.Size(38, 16)
        Me.Days_Lbl.TabIndex = 141
        Me.Days_Lbl.Text = "Days"
        '
        'Hist_Print_Detail
        '
        Me.Hist_Print_Detail.AutoSize = True
        Me.Hist_Print_Detail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Hist_Print_Detail.Location = New System.Drawing.Point(82, 303)
        Me.Hist_Print_Detail.Name = "Hist_Print_Detail"
        Me.Hist_Print_Detail.Size = New System.Drawing.Size(24, 16)
        Me.Hist_Print_Detail.TabIndex = 139
        Me.Hist_Print_Detail.Text = "28"
        '
        'Print_Info_Lbl
        '
        Me.Print_Info_Lbl.AutoSize = True
        Me.Print_Info_Lbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Print_Info_Lbl.Location = New System.Drawing.Point(6, 303)
        Me.Print_Info_Lbl.Name = "Print_Info_Lbl"
        Me.Print_Info_Lbl.Size = New System.Drawing.Size(64, 16)
        Me.Print_Info_Lbl.TabIndex = 137
        Me.Print_Info_Lbl.Text = "Print Info :"
        '
        'Close_btn
        '
        Me.Close_btn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Close_btn.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Close_btn.Location = New System.Drawing.Point(989, 787)
        Me.Close_btn.Name = "Close_btn"
        Me.Close_btn.Size = New System.Drawing.Size(99, 28)
        Me.Close_btn.TabIndex = 143
        Me.Close_btn.Text = "Close"
        Me.Close_btn.UseVisualStyleBackColor = False
        '
        'Imprint_Txt
        '
        Me.Imprint_Txt.AutoSize = True
        Me.Imprint_Txt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Imprint_Txt.ForeColor = System.Drawing.Color.White
        Me.Imprint_Txt.Location = New System.Drawing.Point(959, 582)
        Me.Imprint_Txt.Name = "Imprint_Txt"
        Me.Imprint_Txt.Size = New System.Drawing.Size(62, 16)
        Me.Imprint_Txt.TabIndex = 144
        Me.Imprint_Txt.Text = "Imprint :"
        '
        'Imprint
        '
        Me.Imprint.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Imprint.ForeColor = System.Drawing.Color.White
        Me.Imprint.Location = New System.Drawing.Point(959, 613)
        Me.Imprint.Name = "Imprint"
        Me.Imprint.Size = New System.Drawing.Size(129, 45)
        Me.Imprint.TabIndex = 145
        Me.Imprint.Text = "tres long texte pour valider"
        '
        'Pack_filled
        '
        Me.Pack_filled.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pack_filled.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.Pack_filled.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pack_filled.Location = New System.Drawing.Point(949, 362)
        Me.Pack_filled.Name = "Pack_filled"
        Me.Pack_filled.Size = New System.Drawing.Size(139, 33)
        Me.Pack_filled.TabIndex = 154
        Me.Pack_filled.Text = "Mark Packs as filled"
        Me.Pack_filled.UseVisualStyleBackColor = False
        '
        'View_Photo
        '
        Me.View_Photo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.View_Photo.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.View_Photo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.View_Photo.Location = New System.Drawing.Point(416, 765)
        Me.View_Photo.Name = "View_Photo"
        Me.View_Photo.Size = New System.Drawing.Size(157, 45)
        Me.View_Photo.TabIndex = 157
        Me.View_Photo.TabStop = False
        Me.View_Photo.Text = "Show Photo"
        Me.View_Photo.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StatusStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.StatusStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.StatusStrip1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Status_Camera})
        Me.StatusStrip1.Location = New System.Drawing.Point(905, 790)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(71, 22)
        Me.StatusStrip1.TabIndex = 156
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'Status_Camera
        '
        Me.Status_Camera.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Status_Camera.Name = "Status_Camera"
        Me.Status_Camera.Size = New System.Drawing.Size(54, 17)
        Me.Status_Camera.Text = "Camera"
        '
        'Video_FB
        '
        Me.Video_FB.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Video_FB.BackColor = System.Drawing.Color.LightYellow
        Me.Video_FB.BackgroundImage = CType(resources.GetObject("Video_FB.BackgroundImage"), System.Drawing.Image)
        Me.Video_FB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Video_FB.ErrorImage = Nothing
        Me.Video_FB.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Video_FB.InitialImage = Nothing
        Me.Video_FB.Location = New System.Drawing.Point(1070, 3)
        Me.Video_FB.Name = "Video_FB"
        Me.Video_FB.Size = New System.Drawing.Size(28, 25)
        Me.Video_FB.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Video_FB.TabIndex = 155
        Me.Video_FB.TabStop = False
        '
        'Pill_Image
        '
        Me.Pill_Image.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Pill_Image.ErrorImage = Nothing
        Me.Pill_Image.InitialImage = CType(resources.GetObject("Pill_Image.InitialImage"), System.Drawing.Image)
        Me.Pill_Image.Location = New System.Drawing.Point(773, 582)
        Me.Pill_Image.Name = "Pill_Image"
        Me.Pill_Image.Size = New System.Drawing.Size(180, 170)
        Me.Pill_Image.TabIndex = 142
        Me.Pill_Image.TabStop = False
        '
        'Prev_Btn
        '
        Me.Prev_Btn.BackgroundImage = CType(resources.GetObject("Prev_Btn.BackgroundImage"), System.Drawing.Image)
        Me.Prev_Btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Prev_Btn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Prev_Btn.Location = New System.Drawing.Point(451, 359)
        Me.Prev_Btn.Name = "Prev_Btn"
        Me.Prev_Btn.Size = New System.Drawing.Size(89, 35)
        Me.Prev_Btn.TabIndex = 139
        Me.Prev_Btn.UseVisualStyleBackColor = True
        '
        'Next_Btn
        '
        Me.Next_Btn.BackgroundImage = CType(resources.GetObject("Next_Btn.BackgroundImage"), System.Drawing.Image)
        Me.Next_Btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Next_Btn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Next_Btn.Location = New System.Drawing.Point(549, 359)
        Me.Next_Btn.Name = "Next_Btn"
        Me.Next_Btn.Size = New System.Drawing.Size(88, 35)
        Me.Next_Btn.TabIndex = 138
        Me.Next_Btn.UseVisualStyleBackColor = True
        '
        'Port_Timer
        '
        Me.Port_Timer.Interval = 2000
        '
        'Photo2_1
        '
        Me.Photo2_1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Photo2_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Photo2_1.ForeColor = System.Drawing.Color.White
        Me.Photo2_1.Location = New System.Drawing.Point(322, 507)
        Me.Photo2_1.Name = "Photo2_1"
        Me.Photo2_1.Size = New System.Drawing.Size(200, 43)
        Me.Photo2_1.TabIndex = 160
        Me.Photo2_1.Text = "Take Photo after pills Dropped in Blister"
        '
        'Take_Photo_Btn
        '
        Me.Take_Photo_Btn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Take_Photo_Btn.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.Take_Photo_Btn.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Take_Photo_Btn.Location = New System.Drawing.Point(350, 567)
        Me.Take_Photo_Btn.Name = "Take_Photo_Btn"
        Me.Take_Photo_Btn.Size = New System.Drawing.Size(157, 45)
        Me.Take_Photo_Btn.TabIndex = 159
        Me.Take_Photo_Btn.TabStop = False
        Me.Take_Photo_Btn.Text = "Take Photo"
        Me.Take_Photo_Btn.UseVisualStyleBackColor = False
        '
        'AM_details
        '
        Me.AM_details.BackColor = System.Drawing.Color.White
        Me.AM_details.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AM_details.ForeColor = System.Drawing.Color.Black
        Me.AM_details.Location = New System.Drawing.Point(9, 401)
        Me.AM_details.Multiline = True
        Me.AM_details.Name = "AM_details"
        Me.AM_details.ReadOnly = True
        Me.AM_details.Size = New System.Drawing.Size(150, 37)
        Me.AM_details.TabIndex = 161
        '
        'PM_details
        '
        Me.PM_details.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PM_details.ForeColor = System.Drawing.Color.Green
        Me.PM_details.Location = New System.Drawing.Point(165, 399)
        Me.PM_details.Multiline = True
        Me.PM_details.Name = "PM_details"
        Me.PM_details.ReadOnly = True
        Me.PM_details.Size = New System.Drawing.Size(150, 37)
        Me.PM_details.TabIndex = 162
        '
        'SP_details
        '
        Me.SP_details.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SP_details.ForeColor = System.Drawing.Color.Green
        Me.SP_details.Location = New System.Drawing.Point(322, 399)
        Me.SP_details.Multiline = True
        Me.SP_details.Name = "SP_details"
        Me.SP_details.ReadOnly = True
        Me.SP_details.Size = New System.Drawing.Size(150, 37)
        Me.SP_details.TabIndex = 163
        '
        'HS_Details
        '
        Me.HS_Details.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HS_Details.ForeColor = System.Drawing.Color.Green
        Me.HS_Details.Location = New System.Drawing.Point(478, 397)
        Me.HS_Details.Multiline = True
        Me.HS_Details.Name = "HS_Details"
        Me.HS_Details.ReadOnly = True
        Me.HS_Details.Size = New System.Drawing.Size(150, 37)
        Me.HS_Details.TabIndex = 164
        '
        'Pump_GroupBox
        '
        Me.Pump_GroupBox.Location = New System.Drawing.Point(1012, 699)
        Me.Pump_GroupBox.Name = "Pump_GroupBox"
        Me.Pump_GroupBox.Size = New System.Drawing.Size(76, 53)
        Me.Pump_GroupBox.TabIndex = 165
        Me.Pump_GroupBox.TabStop = False
        Me.Pump_GroupBox.Text = "GroupBox1"
        Me.Pump_GroupBox.Visible = False
        '
        'Deep_Blister
        '
        Me.Deep_Blister.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Deep_Blister.BackColor = System.Drawing.Color.Yellow
        Me.Deep_Blister.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Deep_Blister.ForeColor = System.Drawing.Color.Red
        Me.Deep_Blister.Location = New System.Drawing.Point(164, 358)
        Me.Deep_Blister.Name = "Deep_Blister"
        Me.Deep_Blister.Size = New System.Drawing.Size(179, 35)
        Me.Deep_Blister.TabIndex = 166
        Me.Deep_Blister.TabStop = False
        Me.Deep_Blister.Text = "Use Deep Blisters !"
        Me.Deep_Blister.UseVisualStyleBackColor = False
        Me.Deep_Blister.Visible = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(39, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1100, 822)
        Me.Controls.Add(Me.Deep_Blister)
        Me.Controls.Add(Me.Pump_GroupBox)
        Me.Controls.Add(Me.HS_Details)
        Me.Controls.Add(Me.SP_details)
        Me.Controls.Add(Me.PM_details)
        Me.Controls.Add(Me.AM_details)
        Me.Controls.Add(Me.Photo2_1)
        Me.Controls.Add(Me.Take_Photo_Btn)
        Me.Controls.Add(Me.View_Photo)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Video_FB)
        Me.Controls.Add(Me.Pack_filled)
        Me.Controls.Add(Me.Imprint)
        Me.Controls.Add(Me.Imprint_Txt)
        Me.Controls.Add(Me.Close_btn)
        Me.Controls.Add(Me.Pill_Image)
        Me.Controls.Add(Me.tabcontrol1)
        Me.Controls.Add(Me.Prev_Btn)
        Me.Controls.Add(Me.Next_Btn)
        Me.Controls.Add(Me.GroupBox_HS)
        Me.Controls.Add(Me.GroupBox_SP_8)
        Me.Controls.Add(Me.GroupBox_PM_8)
        Me.Controls.Add(Me.GroupBox_AM_8)
        Me.Controls.Add(Me.Result)
        Me.Controls.Add(Me.Sig_Lbl)
        Me.Controls.Add(Me.Clr_Button)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(1100, 710)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Visual Fill Board"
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
        CType(Me.CB_1_4_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_1_4_7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB_1_3.ResumeLayout(False)
        CType(Me.CB_1_3_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_1_3_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_1_3_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cb_1_3_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_1_3_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_1_3_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_1_3_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_1_3_7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB_1_2.ResumeLayout(False)
        CType(Me.CB_1_2_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_1_2_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_1_2_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_1_2_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_1_2_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cb_1_2_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_1_2_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_1_2_7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB_1_1.ResumeLayout(False)
        CType(Me.CB_1_1_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_1_1_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_1_1_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_1_1_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_1_1_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_1_1_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_1_1_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_1_1_7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_PM_8.ResumeLayout(False)
        Me.GB_2_4.ResumeLayout(False)
        CType(Me.CB_2_4_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_2_4_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_2_4_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_2_4_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_2_4_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_2_4_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_2_4_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_2_4_7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB_2_1.ResumeLayout(False)
        CType(Me.CB_2_1_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_2_1_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_2_1_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_2_1_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_2_1_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_2_1_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_2_1_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_2_1_7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB_2_3.ResumeLayout(False)
        CType(Me.CB_2_3_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_2_3_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_2_3_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_2_3_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_2_3_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_2_3_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_2_3_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_2_3_7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB_2_2.ResumeLayout(False)
        CType(Me.CB_2_2_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_2_2_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_2_2_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_2_2_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_2_2_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_2_2_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_2_2_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_2_2_7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_SP_8.ResumeLayout(False)
        Me.GB_3_4.ResumeLayout(False)
        CType(Me.CB_3_4_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_3_4_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_3_4_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_3_4_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_3_4_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_3_4_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_3_4_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_3_4_7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB_3_1.ResumeLayout(False)
        CType(Me.CB_3_1_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_3_1_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_3_1_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_3_1_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_3_1_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_3_1_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_3_1_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_3_1_7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB_3_2.ResumeLayout(False)
        CType(Me.CB_3_2_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_3_2_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_3_2_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_3_2_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_3_2_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_3_2_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_3_2_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_3_2_7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB_3_3.ResumeLayout(False)
        CType(Me.CB_3_3_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_3_3_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_3_3_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_3_3_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_3_3_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_3_3_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_3_3_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_3_3_7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_HS.ResumeLayout(False)
        Me.GB_4_4.ResumeLayout(False)
        CType(Me.CB_4_4_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_4_4_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_4_4_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_4_4_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_4_4_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_4_4_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_4_4_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_4_4_7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB_4_1.ResumeLayout(False)
        CType(Me.CB_4_1_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_4_1_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_4_1_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_4_1_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_4_1_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_4_1_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_4_1_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_4_1_7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB_4_3.ResumeLayout(False)
        CType(Me.CB_4_3_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_4_3_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_4_3_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_4_3_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_4_3_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_4_3_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_4_3_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_4_3_7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB_4_2.ResumeLayout(False)
        CType(Me.CB_4_2_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_4_2_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_4_2_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_4_2_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_4_2_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_4_2_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_4_2_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CB_4_2_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV_Med, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV_Patient, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabcontrol1.ResumeLayout(False)
        Me.tabcontrol1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.Video_FB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pill_Image, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
