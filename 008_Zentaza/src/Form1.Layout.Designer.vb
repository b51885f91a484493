Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer. Every control that the code uses is created, named and placed
    'in its tab page; radio buttons that form one choice share one container.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.OptionsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.HS_lbl = New System.Windows.Forms.Label()
        Me.SP_lbl = New System.Windows.Forms.Label()
        Me.PM_lbl = New System.Windows.Forms.Label()
        Me.AM_lbl = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.Customizer_MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.TabPage11 = New System.Windows.Forms.TabPage()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        Me.TabPage12 = New System.Windows.Forms.TabPage()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.RadioButton8 = New System.Windows.Forms.RadioButton()
        Me.RadioButton9 = New System.Windows.Forms.RadioButton()
        Me.RadioButton10 = New System.Windows.Forms.RadioButton()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.GroupBox22 = New System.Windows.Forms.GroupBox()
        Me.RadioButton11 = New System.Windows.Forms.RadioButton()
        Me.RadioButton12 = New System.Windows.Forms.RadioButton()
        Me.RadioButton13 = New System.Windows.Forms.RadioButton()
        Me.RadioButton14 = New System.Windows.Forms.RadioButton()
        Me.RadioButton15 = New System.Windows.Forms.RadioButton()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.GroupBox23 = New System.Windows.Forms.GroupBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.GroupBox24 = New System.Windows.Forms.GroupBox()
        Me.RadioButton16 = New System.Windows.Forms.RadioButton()
        Me.RadioButton17 = New System.Windows.Forms.RadioButton()
        Me.RadioButton18 = New System.Windows.Forms.RadioButton()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.TabPage13 = New System.Windows.Forms.TabPage()
        Me.GroupBox25 = New System.Windows.Forms.GroupBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.TabPage14 = New System.Windows.Forms.TabPage()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.TabPage15 = New System.Windows.Forms.TabPage()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.TextBox15 = New System.Windows.Forms.TextBox()
        Me.TextBox16 = New System.Windows.Forms.TextBox()
        Me.TextBox17 = New System.Windows.Forms.TextBox()
        Me.TextBox18 = New System.Windows.Forms.TextBox()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.TabPage16 = New System.Windows.Forms.TabPage()
        Me.GroupBox26 = New System.Windows.Forms.GroupBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.NumericUpDown3 = New System.Windows.Forms.NumericUpDown()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.NumericUpDown4 = New System.Windows.Forms.NumericUpDown()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.GroupBox27 = New System.Windows.Forms.GroupBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.TabPage17 = New System.Windows.Forms.TabPage()
        Me.GroupBox28 = New System.Windows.Forms.GroupBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.TabPage19 = New System.Windows.Forms.TabPage()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.Remove_Drug_Form_Btn = New System.Windows.Forms.Button()
        Me.New_Drug_Form_Btn = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Print_Rpt_Button_Yes = New System.Windows.Forms.CheckBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Facility_Remove_Btn = New System.Windows.Forms.Button()
        Me.New_Facility_Btn = New System.Windows.Forms.Button()
        Me.Facility_Name = New System.Windows.Forms.TextBox()
        Me.Facility_Phone = New System.Windows.Forms.TextBox()
        Me.Facility_Zip = New System.Windows.Forms.TextBox()
        Me.Facility_State = New System.Windows.Forms.TextBox()
        Me.Facility_City = New System.Windows.Forms.TextBox()
        Me.Facility_Adr2 = New System.Windows.Forms.TextBox()
        Me.Facility_Adr1 = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Fac_ID = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Dflt_ph_Zip = New System.Windows.Forms.TextBox()
        Me.Dflt_ph_City = New System.Windows.Forms.TextBox()
        Me.Dflt_ph_Adr2 = New System.Windows.Forms.TextBox()
        Me.Dflt_Ph_Adr1 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.Prefix_Nothing = New System.Windows.Forms.RadioButton()
        Me.Prefix_qty = New System.Windows.Forms.RadioButton()
        Me.Prefix_Tag = New System.Windows.Forms.RadioButton()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Nothing_Button_Yes = New System.Windows.Forms.RadioButton()
        Me.Logo_button_Yes = New System.Windows.Forms.RadioButton()
        Me.Text_Button_Yes = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Expiry_Period = New System.Windows.Forms.NumericUpDown()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.Force_Opt = New System.Windows.Forms.RadioButton()
        Me.Force_1_Line = New System.Windows.Forms.RadioButton()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Force_2_Lines = New System.Windows.Forms.RadioButton()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Generic_Check = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Compress_Button_Yes = New System.Windows.Forms.CheckBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.ShowPrtSel_Action = New System.Windows.Forms.ComboBox()
        Me.Serial_No_Check = New System.Windows.Forms.CheckBox()
        Me.Int_Time_Nothing = New System.Windows.Forms.RadioButton()
        Me.Int_Time_Text = New System.Windows.Forms.RadioButton()
        Me.Int_Time_Icon = New System.Windows.Forms.RadioButton()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Patient_Photo_Hdr = New System.Windows.Forms.CheckBox()
        Me.TabPage18 = New System.Windows.Forms.TabPage()
        Me.GroupBox33 = New System.Windows.Forms.GroupBox()
        Me.QM_PRN_Cell_Numbers = New System.Windows.Forms.PictureBox()
        Me.QM_PRN_ALL_Cells = New System.Windows.Forms.PictureBox()
        Me.PRN_28 = New System.Windows.Forms.CheckBox()
        Me.PRN_Num = New System.Windows.Forms.CheckBox()
        Me.GroupBox31 = New System.Windows.Forms.GroupBox()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.Reprint_Retention = New System.Windows.Forms.NumericUpDown()
        Me.QM_Retention = New System.Windows.Forms.PictureBox()
        Me.GroupBox35 = New System.Windows.Forms.GroupBox()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.NbDays_Default = New System.Windows.Forms.NumericUpDown()
        Me.Sort_Sequence = New System.Windows.Forms.ComboBox()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.Security_Menu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Label131 = New System.Windows.Forms.Label()
        Me.QM_Force_DB_Desc = New System.Windows.Forms.PictureBox()
        Me.Force_DB_Descript = New System.Windows.Forms.CheckBox()
        Me.Dflt_ph_DEA = New System.Windows.Forms.TextBox()
        Me.Label132 = New System.Windows.Forms.Label()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.GroupBox38 = New System.Windows.Forms.GroupBox()
        Me.PRN_Num_Static = New System.Windows.Forms.RadioButton()
        Me.PRN_Num_Cont = New System.Windows.Forms.RadioButton()
        Me.QM_PRN_Number_Seq = New System.Windows.Forms.PictureBox()
        Me.GroupBox39 = New System.Windows.Forms.GroupBox()
        Me.PRN_Num_Order_LRT = New System.Windows.Forms.RadioButton()
        Me.PRN_Num_Order_RLT = New System.Windows.Forms.RadioButton()
        Me.PRN_Num_Order_BUR = New System.Windows.Forms.RadioButton()
        Me.PRN_Num_Order_TDL = New System.Windows.Forms.RadioButton()
        Me.PRN_Num_Order_LRB = New System.Windows.Forms.RadioButton()
        Me.PRN_Num_Order_TDR = New System.Windows.Forms.RadioButton()
        Me.PRN_Num_Order_BUL = New System.Windows.Forms.RadioButton()
        Me.PRN_Num_Order_RLB = New System.Windows.Forms.RadioButton()
        Me.GroupBox40 = New System.Windows.Forms.GroupBox()
        Me.Smallest_Font_Size = New System.Windows.Forms.NumericUpDown()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label133 = New System.Windows.Forms.Label()
        Me.Remove_Intake = New System.Windows.Forms.Button()
        Me.New_Intake_Button = New System.Windows.Forms.Button()
        Me.Intake_Name = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Facility_Intake_Times = New System.Windows.Forms.ComboBox()
        Me.Label134 = New System.Windows.Forms.Label()
        Me.Label135 = New System.Windows.Forms.Label()
        Me.Facility_Custom_Set = New System.Windows.Forms.ComboBox()
        Me.Custom_SetName = New System.Windows.Forms.ComboBox()
        Me.Serial_GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Serial_Short = New System.Windows.Forms.RadioButton()
        Me.Serial_Long = New System.Windows.Forms.RadioButton()
        Me.Serial_GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Serial_Continuous = New System.Windows.Forms.RadioButton()
        Me.Serial_Random = New System.Windows.Forms.RadioButton()
        Me.Compress_GroupBox = New System.Windows.Forms.GroupBox()
        Me.Compress_Calendar = New System.Windows.Forms.RadioButton()
        Me.Compress_Column = New System.Windows.Forms.RadioButton()
        Me.Header_Caps = New System.Windows.Forms.ComboBox()
        Me.Label136 = New System.Windows.Forms.Label()
        Me.Label137 = New System.Windows.Forms.Label()
        Me.Blister_Caps = New System.Windows.Forms.ComboBox()
        Me.GroupBox29 = New System.Windows.Forms.GroupBox()
        Me.GroupBox44 = New System.Windows.Forms.GroupBox()
        Me.Label138 = New System.Windows.Forms.Label()
        Me.Med_Formatting = New System.Windows.Forms.ComboBox()
        Me.Max_Pills_Txt = New System.Windows.Forms.Label()
        Me.Dflt_Pharm_Fax = New System.Windows.Forms.TextBox()
        Me.Label140 = New System.Windows.Forms.Label()
        Me.TabPage29 = New System.Windows.Forms.TabPage()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label141 = New System.Windows.Forms.Label()
        Me.TextBox19 = New System.Windows.Forms.TextBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label142 = New System.Windows.Forms.Label()
        Me.Label143 = New System.Windows.Forms.Label()
        Me.Label144 = New System.Windows.Forms.Label()
        Me.TextBox20 = New System.Windows.Forms.TextBox()
        Me.TextBox21 = New System.Windows.Forms.TextBox()
        Me.TextBox22 = New System.Windows.Forms.TextBox()
        Me.TabPage32 = New System.Windows.Forms.TabPage()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label145 = New System.Windows.Forms.Label()
        Me.TextBox23 = New System.Windows.Forms.TextBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Label146 = New System.Windows.Forms.Label()
        Me.Label147 = New System.Windows.Forms.Label()
        Me.Label148 = New System.Windows.Forms.Label()
        Me.TextBox24 = New System.Windows.Forms.TextBox()
        Me.TextBox25 = New System.Windows.Forms.TextBox()
        Me.TextBox26 = New System.Windows.Forms.TextBox()
        Me.TabPage33 = New System.Windows.Forms.TabPage()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Label149 = New System.Windows.Forms.Label()
        Me.TextBox27 = New System.Windows.Forms.TextBox()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Label150 = New System.Windows.Forms.Label()
        Me.Label151 = New System.Windows.Forms.Label()
        Me.Label152 = New System.Windows.Forms.Label()
        Me.TextBox28 = New System.Windows.Forms.TextBox()
        Me.TextBox29 = New System.Windows.Forms.TextBox()
        Me.TextBox30 = New System.Windows.Forms.TextBox()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.Label153 = New System.Windows.Forms.Label()
        Me.Label154 = New System.Windows.Forms.Label()
        Me.Label155 = New System.Windows.Forms.Label()
        Me.Label156 = New System.Windows.Forms.Label()
        Me.TextBox31 = New System.Windows.Forms.TextBox()
        Me.TextBox32 = New System.Windows.Forms.TextBox()
        Me.TextBox33 = New System.Windows.Forms.TextBox()
        Me.TabPage35 = New System.Windows.Forms.TabPage()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Label157 = New System.Windows.Forms.Label()
        Me.TextBox34 = New System.Windows.Forms.TextBox()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Label158 = New System.Windows.Forms.Label()
        Me.Label159 = New System.Windows.Forms.Label()
        Me.Label160 = New System.Windows.Forms.Label()
        Me.TextBox35 = New System.Windows.Forms.TextBox()
        Me.TextBox36 = New System.Windows.Forms.TextBox()
        Me.TextBox37 = New System.Windows.Forms.TextBox()
        Me.TabPage36 = New System.Windows.Forms.TabPage()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Label161 = New System.Windows.Forms.Label()
        Me.TextBox38 = New System.Windows.Forms.TextBox()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Label162 = New System.Windows.Forms.Label()
        Me.Label163 = New System.Windows.Forms.Label()
        Me.Label164 = New System.Windows.Forms.Label()
        Me.TextBox39 = New System.Windows.Forms.TextBox()
        Me.TextBox40 = New System.Windows.Forms.TextBox()
        Me.TextBox41 = New System.Windows.Forms.TextBox()
        Me.TabPage37 = New System.Windows.Forms.TabPage()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Label165 = New System.Windows.Forms.Label()
        Me.TextBox42 = New System.Windows.Forms.TextBox()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Label166 = New System.Windows.Forms.Label()
        Me.Label167 = New System.Windows.Forms.Label()
        Me.Label168 = New System.Windows.Forms.Label()
        Me.TextBox43 = New System.Windows.Forms.TextBox()
        Me.TextBox44 = New System.Windows.Forms.TextBox()
        Me.TextBox45 = New System.Windows.Forms.TextBox()
        Me.TabPage38 = New System.Windows.Forms.TabPage()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Label169 = New System.Windows.Forms.Label()
        Me.TextBox46 = New System.Windows.Forms.TextBox()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Label170 = New System.Windows.Forms.Label()
        Me.Label171 = New System.Windows.Forms.Label()
        Me.Label172 = New System.Windows.Forms.Label()
        Me.TextBox47 = New System.Windows.Forms.TextBox()
        Me.TextBox48 = New System.Windows.Forms.TextBox()
        Me.TextBox49 = New System.Windows.Forms.TextBox()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.Label173 = New System.Windows.Forms.Label()
        Me.Label174 = New System.Windows.Forms.Label()
        Me.Label175 = New System.Windows.Forms.Label()
        Me.Label176 = New System.Windows.Forms.Label()
        Me.TextBox50 = New System.Windows.Forms.TextBox()
        Me.TextBox51 = New System.Windows.Forms.TextBox()
        Me.TextBox52 = New System.Windows.Forms.TextBox()
        Me.TabPage40 = New System.Windows.Forms.TabPage()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Label177 = New System.Windows.Forms.Label()
        Me.TextBox53 = New System.Windows.Forms.TextBox()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Label178 = New System.Windows.Forms.Label()
        Me.Label179 = New System.Windows.Forms.Label()
        Me.Label180 = New System.Windows.Forms.Label()
        Me.TextBox54 = New System.Windows.Forms.TextBox()
        Me.TextBox55 = New System.Windows.Forms.TextBox()
        Me.TextBox56 = New System.Windows.Forms.TextBox()
        Me.GroupBox46 = New System.Windows.Forms.GroupBox()
        Me.GroupBox49 = New System.Windows.Forms.GroupBox()
        Me.Label187 = New System.Windows.Forms.Label()
        Me.Why_OK_Not_Enabled = New System.Windows.Forms.PictureBox()
        Me.Expiry_GroupBox = New System.Windows.Forms.GroupBox()
        Me.Expiry_Cell_PRN = New System.Windows.Forms.RadioButton()
        Me.Expiry_Cell_STD = New System.Windows.Forms.RadioButton()
        Me.Label191 = New System.Windows.Forms.Label()
        Me.Expiry_Cell_Both = New System.Windows.Forms.RadioButton()
        Me.Expiry_Cell_None = New System.Windows.Forms.RadioButton()
        Me.Expiry_Hdr_None = New System.Windows.Forms.RadioButton()
        Me.Expiry_Hdr_Both = New System.Windows.Forms.RadioButton()
        Me.Expiry_Hdr_PRN = New System.Windows.Forms.RadioButton()
        Me.Expiry_Hdr_STD = New System.Windows.Forms.RadioButton()
        Me.Label193 = New System.Windows.Forms.Label()
        Me.Expiry_GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox55 = New System.Windows.Forms.GroupBox()
        Me.Gen_Txt_Lbl = New System.Windows.Forms.Label()
        Me.Gen_Txt_Texte = New System.Windows.Forms.TextBox()
        Me.INT_Times_Separate_Labels = New System.Windows.Forms.CheckBox()
        Me.Total_Pill_Qty = New System.Windows.Forms.CheckBox()
        Me.Grid_Hdr_Caps = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Extract_File_On_Demand = New System.Windows.Forms.RadioButton()
        Me.Auto_Capture = New System.Windows.Forms.RadioButton()
        Me.File_On_Demand = New System.Windows.Forms.RadioButton()
        Me.Label_32 = New System.Windows.Forms.CheckBox()
        Me.QM_PRN_Instr_ASIS = New System.Windows.Forms.PictureBox()
        Me.PRN_Asis_Desc = New System.Windows.Forms.CheckBox()
        Me.Color_Select = New System.Windows.Forms.Button()
        Me.PRN_STD_Hdr = New System.Windows.Forms.CheckBox()
        Me.Label_Preview = New System.Windows.Forms.Button()
        Me.PRN_Preview_Button = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Blister_Preview = New System.Windows.Forms.Button()
        Me.QM_Manual_Always_Import = New System.Windows.Forms.PictureBox()
        Me.Always_Import = New System.Windows.Forms.CheckBox()
        Me.QM_Compressed = New System.Windows.Forms.PictureBox()
        Me.QM_Split_MOT = New System.Windows.Forms.PictureBox()
        Me.QM_Header_Format = New System.Windows.Forms.PictureBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Color_Std = New System.Windows.Forms.CheckBox()
        Me.Color_PRN = New System.Windows.Forms.CheckBox()
        Me.Color_Compress = New System.Windows.Forms.CheckBox()
        Me.Color_Reports = New System.Windows.Forms.CheckBox()
        Me.Fac_Date_Format_Std = New System.Windows.Forms.CheckBox()
        Me.Fac_Date_Format = New System.Windows.Forms.ComboBox()
        Me.Date_Format = New System.Windows.Forms.ComboBox()
        Me.Monthly_Fill = New System.Windows.Forms.CheckBox()
        Me.Cells_Batch = New System.Windows.Forms.CheckBox()
        Me.Cells_Expiry = New System.Windows.Forms.CheckBox()
        Me.Expiry_PRN = New System.Windows.Forms.NumericUpDown()
        Me.Label125 = New System.Windows.Forms.Label()
        Me.Cells_Imprint = New System.Windows.Forms.CheckBox()
        Me.ManageConfigurationsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label126 = New System.Windows.Forms.Label()
        Me.Facility_Cfg = New System.Windows.Forms.ComboBox()
        Me.Label128 = New System.Windows.Forms.Label()
        Me.QM_Auto_Capture = New System.Windows.Forms.PictureBox()
        Me.Terminal_Mode = New System.Windows.Forms.RadioButton()
        Me.QM_MOnthly_Fill = New System.Windows.Forms.PictureBox()
        Me.Cells_Mfg = New System.Windows.Forms.CheckBox()
        Me.Dflt_Ph_State = New System.Windows.Forms.ComboBox()
        Me.Dflt_Ph_Email = New System.Windows.Forms.TextBox()
        Me.Label122 = New System.Windows.Forms.Label()
        Me.Label129 = New System.Windows.Forms.Label()
        Me.TabPage34 = New System.Windows.Forms.TabPage()
        Me.Label189 = New System.Windows.Forms.Label()
        Me.Backup_HIstory = New System.Windows.Forms.ComboBox()
        Me.History_Details = New System.Windows.Forms.Button()
        Me.State_Print = New System.Windows.Forms.ComboBox()
        Me.Label195 = New System.Windows.Forms.Label()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetStaticWorkStationIDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Page_Count = New System.Windows.Forms.CheckBox()
        Me.Blister_Limit_Meds = New System.Windows.Forms.NumericUpDown()
        Me.Label203 = New System.Windows.Forms.Label()
        Me.Cells_RX = New System.Windows.Forms.CheckBox()
        Me.CSA_Highlight = New System.Windows.Forms.ComboBox()
        Me.Label204 = New System.Windows.Forms.Label()
        Me.CSA_Color_Txt = New System.Windows.Forms.Label()
        Me.CSA_Color = New System.Windows.Forms.ComboBox()
        Me.Choose_Icons = New System.Windows.Forms.Button()
        Me.Facility_eMAR = New System.Windows.Forms.CheckBox()
        Me.TabPage23 = New System.Windows.Forms.TabPage()
        Me.TabControl13 = New System.Windows.Forms.TabControl()
        Me.TabPage65 = New System.Windows.Forms.TabPage()
        Me.CheckBox11 = New System.Windows.Forms.CheckBox()
        Me.CheckBox12 = New System.Windows.Forms.CheckBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.CheckBox13 = New System.Windows.Forms.CheckBox()
        Me.TabPage66 = New System.Windows.Forms.TabPage()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Label208 = New System.Windows.Forms.Label()
        Me.TextBox57 = New System.Windows.Forms.TextBox()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.TabPage67 = New System.Windows.Forms.TabPage()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.DataGridView3 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.Label209 = New System.Windows.Forms.Label()
        Me.TextBox58 = New System.Windows.Forms.TextBox()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.Button26 = New System.Windows.Forms.Button()
        Me.TabPage68 = New System.Windows.Forms.TabPage()
        Me.TabControl14 = New System.Windows.Forms.TabControl()
        Me.TabPage69 = New System.Windows.Forms.TabPage()
        Me.CheckBox14 = New System.Windows.Forms.CheckBox()
        Me.CheckBox15 = New System.Windows.Forms.CheckBox()
        Me.CheckBox16 = New System.Windows.Forms.CheckBox()
        Me.TabPage70 = New System.Windows.Forms.TabPage()
        Me.Button27 = New System.Windows.Forms.Button()
        Me.DataGridView4 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button28 = New System.Windows.Forms.Button()
        Me.Label210 = New System.Windows.Forms.Label()
        Me.TextBox59 = New System.Windows.Forms.TextBox()
        Me.Button29 = New System.Windows.Forms.Button()
        Me.TabPage71 = New System.Windows.Forms.TabPage()
        Me.Button30 = New System.Windows.Forms.Button()
        Me.DataGridView5 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button31 = New System.Windows.Forms.Button()
        Me.Label211 = New System.Windows.Forms.Label()
        Me.TextBox60 = New System.Windows.Forms.TextBox()
        Me.Button32 = New System.Windows.Forms.Button()
        Me.Button33 = New System.Windows.Forms.Button()
        Me.TabPage72 = New System.Windows.Forms.TabPage()
        Me.TabControl15 = New System.Windows.Forms.TabControl()
        Me.TabPage73 = New System.Windows.Forms.TabPage()
        Me.CheckBox17 = New System.Windows.Forms.CheckBox()
        Me.CheckBox18 = New System.Windows.Forms.CheckBox()
        Me.CheckBox19 = New System.Windows.Forms.CheckBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.CheckBox20 = New System.Windows.Forms.CheckBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.CheckBox21 = New System.Windows.Forms.CheckBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.CheckBox22 = New System.Windows.Forms.CheckBox()
        Me.CheckBox23 = New System.Windows.Forms.CheckBox()
        Me.CheckBox24 = New System.Windows.Forms.CheckBox()
        Me.CheckBox25 = New System.Windows.Forms.CheckBox()
        Me.CheckBox26 = New System.Windows.Forms.CheckBox()
        Me.TabPage74 = New System.Windows.Forms.TabPage()
        Me.CheckBox27 = New System.Windows.Forms.CheckBox()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.Label212 = New System.Windows.Forms.Label()
        Me.CheckBox28 = New System.Windows.Forms.CheckBox()
        Me.CheckBox29 = New System.Windows.Forms.CheckBox()
        Me.CheckBox30 = New System.Windows.Forms.CheckBox()
        Me.CheckBox31 = New System.Windows.Forms.CheckBox()
        Me.Button34 = New System.Windows.Forms.Button()
        Me.CheckBox32 = New System.Windows.Forms.CheckBox()
        Me.TabPage75 = New System.Windows.Forms.TabPage()
        Me.Button35 = New System.Windows.Forms.Button()
        Me.DataGridView6 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button36 = New System.Windows.Forms.Button()
        Me.Label213 = New System.Windows.Forms.Label()
        Me.TextBox61 = New System.Windows.Forms.TextBox()
        Me.Button37 = New System.Windows.Forms.Button()
        Me.TabPage76 = New System.Windows.Forms.TabPage()
        Me.Button38 = New System.Windows.Forms.Button()
        Me.DataGridView7 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button39 = New System.Windows.Forms.Button()
        Me.Label214 = New System.Windows.Forms.Label()
        Me.TextBox62 = New System.Windows.Forms.TextBox()
        Me.Button40 = New System.Windows.Forms.Button()
        Me.Button41 = New System.Windows.Forms.Button()
        Me.TabPage77 = New System.Windows.Forms.TabPage()
        Me.TabControl16 = New System.Windows.Forms.TabControl()
        Me.TabPage78 = New System.Windows.Forms.TabPage()
        Me.CheckBox33 = New System.Windows.Forms.CheckBox()
        Me.CheckBox34 = New System.Windows.Forms.CheckBox()
        Me.CheckBox35 = New System.Windows.Forms.CheckBox()
        Me.TabPage79 = New System.Windows.Forms.TabPage()
        Me.Button42 = New System.Windows.Forms.Button()
        Me.DataGridView8 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button43 = New System.Windows.Forms.Button()
        Me.Label215 = New System.Windows.Forms.Label()
        Me.TextBox63 = New System.Windows.Forms.TextBox()
        Me.Button44 = New System.Windows.Forms.Button()
        Me.TabPage80 = New System.Windows.Forms.TabPage()
        Me.Button45 = New System.Windows.Forms.Button()
        Me.DataGridView9 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button46 = New System.Windows.Forms.Button()
        Me.Label216 = New System.Windows.Forms.Label()
        Me.TextBox64 = New System.Windows.Forms.TextBox()
        Me.Button47 = New System.Windows.Forms.Button()
        Me.Button48 = New System.Windows.Forms.Button()
        Me.TabPage81 = New System.Windows.Forms.TabPage()
        Me.CheckBox36 = New System.Windows.Forms.CheckBox()
        Me.TabPage82 = New System.Windows.Forms.TabPage()
        Me.ComboBox7 = New System.Windows.Forms.ComboBox()
        Me.CheckBox37 = New System.Windows.Forms.CheckBox()
        Me.Dflt_Ph_Phone = New System.Windows.Forms.MaskedTextBox()
        Me.Label217 = New System.Windows.Forms.Label()
        Me.Fac_eMAR_2D = New System.Windows.Forms.CheckBox()
        Me.GroupBox52 = New System.Windows.Forms.GroupBox()
        Me.Cells_Photo = New System.Windows.Forms.CheckBox()
        Me.Cells_Instr = New System.Windows.Forms.CheckBox()
        Me.RestoreIndividualBackupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetProgramInDebugModeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Error_View_Mode = New System.Windows.Forms.ComboBox()
        Me.Expiry_Calc_Date = New System.Windows.Forms.ComboBox()
        Me.Expiry_Calc_Label = New System.Windows.Forms.Label()
        Me.SIG = New System.Windows.Forms.TabPage()
        Me.SIG_Codes = New System.Windows.Forms.DataGridView()
        Me.Save_Btn = New System.Windows.Forms.Button()
        Me.Tab_Presc = New System.Windows.Forms.TabPage()
        Me.Label198 = New System.Windows.Forms.Label()
        Me.Presc_FullName = New System.Windows.Forms.ComboBox()
        Me.Presc_RmvBtn = New System.Windows.Forms.Button()
        Me.Presc_NewBtn = New System.Windows.Forms.Button()
        Me.Presc_Phone = New System.Windows.Forms.MaskedTextBox()
        Me.Presc_eMail = New System.Windows.Forms.TextBox()
        Me.Label200 = New System.Windows.Forms.Label()
        Me.Presc_St = New System.Windows.Forms.ComboBox()
        Me.Presc_Fax = New System.Windows.Forms.TextBox()
        Me.Label201 = New System.Windows.Forms.Label()
        Me.Presc_LN = New System.Windows.Forms.TextBox()
        Me.Label227 = New System.Windows.Forms.Label()
        Me.Label228 = New System.Windows.Forms.Label()
        Me.Label229 = New System.Windows.Forms.Label()
        Me.Label233 = New System.Windows.Forms.Label()
        Me.Presc_Zip = New System.Windows.Forms.TextBox()
        Me.Presc_City = New System.Windows.Forms.TextBox()
        Me.Presc_Adr2 = New System.Windows.Forms.TextBox()
        Me.Presc_Adr1 = New System.Windows.Forms.TextBox()
        Me.Presc_FN = New System.Windows.Forms.TextBox()
        Me.Label234 = New System.Windows.Forms.Label()
        Me.Label235 = New System.Windows.Forms.Label()
        Me.Label236 = New System.Windows.Forms.Label()
        Me.Label237 = New System.Windows.Forms.Label()
        Me.Label238 = New System.Windows.Forms.Label()
        Me.Label239 = New System.Windows.Forms.Label()
        Me.Label240 = New System.Windows.Forms.Label()
        Me.Label199 = New System.Windows.Forms.Label()
        Me.Presc_Title = New System.Windows.Forms.ComboBox()
        Me.Label196 = New System.Windows.Forms.Label()
        Me.Presc_State_Format = New System.Windows.Forms.ComboBox()
        Me.Label230 = New System.Windows.Forms.Label()
        Me.Presc_View_Format = New System.Windows.Forms.ComboBox()
        Me.Presc_View_Lbl = New System.Windows.Forms.Label()
        Me.Label231 = New System.Windows.Forms.Label()
        Me.Presc_ID = New System.Windows.Forms.Label()
        Me.Label242 = New System.Windows.Forms.Label()
        Me.Print_Preview = New System.Windows.Forms.ComboBox()
        Me.AdjustCustomSetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Pill_Photos_Tab = New System.Windows.Forms.TabPage()
        Me.Pill_Photos_GB = New System.Windows.Forms.GroupBox()
        Me.Use_Pill_Photos = New System.Windows.Forms.CheckBox()
        Me.Photos_WebCam = New System.Windows.Forms.CheckBox()
        Me.Label250 = New System.Windows.Forms.Label()
        Me.Photo_Coverage = New System.Windows.Forms.Label()
        Me.QM_Limit_Color = New System.Windows.Forms.PictureBox()
        Me.Color_Limited = New System.Windows.Forms.CheckBox()
        Me.GB_eMAR_Cie = New System.Windows.Forms.GroupBox()
        Me.QuickMAR_eMAR = New System.Windows.Forms.RadioButton()
        Me.QM_Zentaza_eMAR = New System.Windows.Forms.PictureBox()
        Me.ChartMeds_eMAR = New System.Windows.Forms.RadioButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Header_Shading = New System.Windows.Forms.ComboBox()
        Me.Hdr_Titles_Btn = New System.Windows.Forms.Button()
        Me.Config_List = New System.Windows.Forms.ComboBox()
        Me.Dflt_Config_Lbl = New System.Windows.Forms.Label()
        Me.ManualCredentialsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Fac_Settings_GB = New System.Windows.Forms.GroupBox()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.GroupBox47 = New System.Windows.Forms.GroupBox()
        Me.QM_Manual_Synchro = New System.Windows.Forms.PictureBox()
        Me.Man_Int_Synchro = New System.Windows.Forms.CheckBox()
        Me.Label115 = New System.Windows.Forms.Label()
        Me.Hdr_2lines_Caution = New System.Windows.Forms.CheckBox()
        Me.Label117 = New System.Windows.Forms.Label()
        Me.QM_Archive = New System.Windows.Forms.PictureBox()
        Me.Archive_Period = New System.Windows.Forms.ComboBox()
        Me.Add_Language = New System.Windows.Forms.Button()
        Me.Cell_Numbers = New System.Windows.Forms.CheckBox()
        Me.Instr_Language = New System.Windows.Forms.ComboBox()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.ACC_eMAR = New System.Windows.Forms.RadioButton()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.USE_Ptl = New System.Windows.Forms.CheckBox()
        Me.ACC_Path_Clear = New System.Windows.Forms.Button()
        Me.ACC_Path = New System.Windows.Forms.TextBox()
        Me.ACC_Path_Choose = New System.Windows.Forms.Button()
        Me.ACC_PAth_Lbl = New System.Windows.Forms.Label()
        Me.Label123 = New System.Windows.Forms.Label()
        Me.Facility_TabControl = New System.Windows.Forms.TabControl()
        Me.Fac_Info_tp = New System.Windows.Forms.TabPage()
        Me.Fac_eMAR_tp = New System.Windows.Forms.TabPage()
        Me.MultiUserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.Patient_Name_Bottom_Labels = New System.Windows.Forms.CheckBox()
        Me.Allow_Non_Continuous = New System.Windows.Forms.CheckBox()
        Me.QM_Non_Contigu = New System.Windows.Forms.PictureBox()
        Me.Cerner_eMAR = New System.Windows.Forms.RadioButton()
        Me.SwitchWebServiceProviderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DB_Logo_Btn = New System.Windows.Forms.Button()
        Me.QM_Include_Logo = New System.Windows.Forms.PictureBox()
        Me.Logo_Header = New System.Windows.Forms.CheckBox()
        Me.Photo_Clear = New System.Windows.Forms.Button()
        Me.Logo_Clear = New System.Windows.Forms.Button()
        Me.Extract_CLear = New System.Windows.Forms.Button()
        Me.PhServ_Dups = New System.Windows.Forms.CheckBox()
        Me.Patient_Photo_Dir = New System.Windows.Forms.TextBox()
        Me.Patient_Photo_Button = New System.Windows.Forms.Button()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.interface_name = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PharmLogoFileName = New System.Windows.Forms.TextBox()
        Me.ExtractFileName = New System.Windows.Forms.TextBox()
        Me.LogoFiledialog_Button = New System.Windows.Forms.Button()
        Me.ExtractFileDialog_Button = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Cells_Presc = New System.Windows.Forms.CheckBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Pharmacist = New System.Windows.Forms.ComboBox()
        Me.AccuFlow_eMAR = New System.Windows.Forms.RadioButton()
        Me.Drug_Forms_DGV = New System.Windows.Forms.DataGridView()
        Me.Unused_Bottom = New System.Windows.Forms.CheckBox()
        Me.HS_LD = New System.Windows.Forms.Label()
        Me.SP_LD = New System.Windows.Forms.Label()
        Me.PM_LD = New System.Windows.Forms.Label()
        Me.AM_LD = New System.Windows.Forms.Label()
        Me.HS_SD = New System.Windows.Forms.Label()
        Me.SP_SD = New System.Windows.Forms.Label()
        Me.PM_SD = New System.Windows.Forms.Label()
        Me.AM_SD = New System.Windows.Forms.Label()
        Me.AM_Start = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.PM_Start = New System.Windows.Forms.Label()
        Me.Ev_Start = New System.Windows.Forms.Label()
        Me.Bed_Start = New System.Windows.Forms.Label()
        Me.Intake_Color_Set = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Default_Intake = New System.Windows.Forms.Label()
        Me.Update_Intake_Btn = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ResetZentazaDefaultIntakeTimeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Validate_AWS = New System.Windows.Forms.Button()
        Me.Pack_2D = New System.Windows.Forms.CheckBox()
        Me.Show_HD_Icon = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Weekly_32 = New System.Windows.Forms.CheckBox()
        Me.Weekly_32_Video = New System.Windows.Forms.PictureBox()
        Me.Pack_2D_Video = New System.Windows.Forms.PictureBox()
        Me.Video_2D_eMAR = New System.Windows.Forms.PictureBox()
        Me.Video_Intake = New System.Windows.Forms.PictureBox()
        Me.Video_Language = New System.Windows.Forms.PictureBox()
        Me.Video_Backup = New System.Windows.Forms.PictureBox()
        Me.Video_Expiry = New System.Windows.Forms.PictureBox()
        Me.Video_Header = New System.Windows.Forms.PictureBox()
        Me.Video_Serial = New System.Windows.Forms.PictureBox()
        Me.Video_PRN = New System.Windows.Forms.PictureBox()
        Me.Video_Label_Bottom = New System.Windows.Forms.PictureBox()
        Me.Video_Header_Cust = New System.Windows.Forms.PictureBox()
        Me.Video_Date_Format = New System.Windows.Forms.PictureBox()
        Me.Video_Manage_Config = New System.Windows.Forms.PictureBox()
        Me.Video_Compressed = New System.Windows.Forms.PictureBox()
        Me.Video_Drug_Forms = New System.Windows.Forms.PictureBox()
        Me.Video_MOT = New System.Windows.Forms.PictureBox()
        Me.Video_Blister_Format = New System.Windows.Forms.PictureBox()
        Me.Video_Extract_Mode = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Pharm_NPI = New System.Windows.Forms.MaskedTextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Top_Grid_Font_Size = New System.Windows.Forms.NumericUpDown()
        Me.Rmv_SIG = New System.Windows.Forms.Button()
        Me.New_SIG_Btn = New System.Windows.Forms.Button()
        Me.SIG_Abbrev = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Desc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SIG_NO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Form_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Use_Old_Import = New System.Windows.Forms.CheckBox()
        Me.Extra_Blister_Info1 = New System.Windows.Forms.PictureBox()
        Me.Extra_Blister_Info2 = New System.Windows.Forms.PictureBox()
        Me.Del_Lang = New System.Windows.Forms.Button()
        Me.Edit_Lang = New System.Windows.Forms.Button()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Lng_Morn = New System.Windows.Forms.Label()
        Me.Lng_Noon = New System.Windows.Forms.Label()
        Me.Lng_Bed = New System.Windows.Forms.Label()
        Me.Lng_Eve = New System.Windows.Forms.Label()
        Me.Label225 = New System.Windows.Forms.Label()
        Me.Label226 = New System.Windows.Forms.Label()
        Me.Label232 = New System.Windows.Forms.Label()
        Me.Label241 = New System.Windows.Forms.Label()
        Me.CL_Language = New System.Windows.Forms.ComboBox()
        Me.Label194 = New System.Windows.Forms.Label()
        Me.Label188 = New System.Windows.Forms.Label()
        Me.Label130 = New System.Windows.Forms.Label()
        Me.Label186 = New System.Windows.Forms.Label()
        Me.Backup_Copies = New System.Windows.Forms.Label()
        Me.Backup_Folder = New System.Windows.Forms.Label()
        Me.Backup_Time = New System.Windows.Forms.Label()
        Me.Backup_Frequency = New System.Windows.Forms.Label()
        Me.Backup_change = New System.Windows.Forms.Button()
        Me.ViewChangeLogsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.New_Store_Btn = New System.Windows.Forms.Button()
        Me.Dflt_Ph_Name = New System.Windows.Forms.ComboBox()
        Me.Rm_Store_Btn = New System.Windows.Forms.Button()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.Abbreviation_DGV = New System.Windows.Forms.DataGridView()
        Me.Remove_Abbrev = New System.Windows.Forms.Button()
        Me.New_Abbrev = New System.Windows.Forms.Button()
        Me.Edit_Abbrev = New System.Windows.Forms.Button()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Abbrev_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Whole_Words = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Not_First = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BlisterFont = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Grid_Font = New System.Windows.Forms.ComboBox()
        Me.EncryptionAtRestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdditionalHeadersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Video_Print_Options = New System.Windows.Forms.PictureBox()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.Printer_List = New System.Windows.Forms.ComboBox()
        Me.Tray_TabControl = New System.Windows.Forms.TabControl()
        Me.Cell_28 = New System.Windows.Forms.TabPage()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.Validate_7_day_Yellow_Blue = New System.Windows.Forms.Button()
        Me.Color_Tray1 = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Compress_Yellow_Blue_Label = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Compress_Yellow_Blue_Tray = New System.Windows.Forms.ComboBox()
        Me.Prn_Tray1 = New System.Windows.Forms.ComboBox()
        Me.Validate_7_day_Color = New System.Windows.Forms.Button()
        Me.Validate_7_day_White = New System.Windows.Forms.Button()
        Me.Cell_32 = New System.Windows.Forms.TabPage()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.Validate_8day_YB = New System.Windows.Forms.Button()
        Me.Label246 = New System.Windows.Forms.Label()
        Me.Days8_YB_tray = New System.Windows.Forms.ComboBox()
        Me.Validate_8_day_Color = New System.Windows.Forms.Button()
        Me.Days8_Color_Tray = New System.Windows.Forms.ComboBox()
        Me.Label120 = New System.Windows.Forms.Label()
        Me.Validate_8_day_Blue = New System.Windows.Forms.Button()
        Me.Days8_Blue_Tray = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Validate_8_day_Orange = New System.Windows.Forms.Button()
        Me.Days8_Orange_Tray = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Validate_8_day_Yellow = New System.Windows.Forms.Button()
        Me.Days8_Yellow_Tray = New System.Windows.Forms.ComboBox()
        Me.Days_8_Label = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Days8_White_Tray = New System.Windows.Forms.ComboBox()
        Me.Validate_8_day_White = New System.Windows.Forms.Button()
        Me.Reports = New System.Windows.Forms.TabPage()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.Validate_Plain_Paper = New System.Windows.Forms.Button()
        Me.Plain_Tray1 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Startpos32 = New System.Windows.Forms.NumericUpDown()
        Me.Label139 = New System.Windows.Forms.Label()
        Me.Startpos28 = New System.Windows.Forms.NumericUpDown()
        Me.OffSet_Down32 = New System.Windows.Forms.NumericUpDown()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.OffSet_Right32 = New System.Windows.Forms.NumericUpDown()
        Me.Validate_Offsets_32 = New System.Windows.Forms.Button()
        Me.Label121 = New System.Windows.Forms.Label()
        Me.Label119 = New System.Windows.Forms.Label()
        Me.Label118 = New System.Windows.Forms.Label()
        Me.Validate_OffSets = New System.Windows.Forms.Button()
        Me.Label190 = New System.Windows.Forms.Label()
        Me.Rpt_Offset_Right = New System.Windows.Forms.NumericUpDown()
        Me.Rpt_Offset_Down = New System.Windows.Forms.NumericUpDown()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Offset_Down = New System.Windows.Forms.NumericUpDown()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Offset_Right = New System.Windows.Forms.NumericUpDown()
        Me.QM_Tray_Selection = New System.Windows.Forms.PictureBox()
        Me.Remove_Printer = New System.Windows.Forms.Button()
        Me.Pack_Pharmacist = New System.Windows.Forms.CheckBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.GroupBox30 = New System.Windows.Forms.GroupBox()
        Me.Button49 = New System.Windows.Forms.Button()
        Me.ECP_EMAR = New System.Windows.Forms.RadioButton()
        Me.Video_Abbreviations = New System.Windows.Forms.PictureBox()
        Me.Video_Stores = New System.Windows.Forms.PictureBox()
        Me.Video_Font_Width = New System.Windows.Forms.PictureBox()
        Me.Video_Font_Width2 = New System.Windows.Forms.PictureBox()
        Me.QS1_HL7 = New System.Windows.Forms.TabPage()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.HL7_Log_Level = New System.Windows.Forms.ComboBox()
        Me.Label127 = New System.Windows.Forms.Label()
        Me.HL7_Drug_Name = New System.Windows.Forms.ComboBox()
        Me.Label181 = New System.Windows.Forms.Label()
        Me.HL7_Desc = New System.Windows.Forms.ComboBox()
        Me.HL7_Desc_Lbl = New System.Windows.Forms.Label()
        Me.HL7_NewFiles = New System.Windows.Forms.TextBox()
        Me.New_Files_Btn = New System.Windows.Forms.Button()
        Me.Freq_Code_Txt = New System.Windows.Forms.Label()
        Me.HL7_Freq_Code = New System.Windows.Forms.TextBox()
        Me.HL7_Fill_List = New System.Windows.Forms.CheckBox()
        Me.Label184 = New System.Windows.Forms.Label()
        Me.HL7_Fac_DG = New System.Windows.Forms.DataGridView()
        Me.HL7_Remove_Fac = New System.Windows.Forms.Button()
        Me.HL7_New_Fac = New System.Windows.Forms.Button()
        Me.HL7_Processed = New System.Windows.Forms.TextBox()
        Me.Processed_Files_Btn = New System.Windows.Forms.Button()
        Me.Label124 = New System.Windows.Forms.Label()
        Me.Label185 = New System.Windows.Forms.Label()
        Me.HL7_Log_Size = New System.Windows.Forms.NumericUpDown()
        Me.Label192 = New System.Windows.Forms.Label()
        Me.HL7_Expired = New System.Windows.Forms.NumericUpDown()
        Me.Label197 = New System.Windows.Forms.Label()
        Me.Label202 = New System.Windows.Forms.Label()
        Me.HL7_Remove_Pharm = New System.Windows.Forms.Button()
        Me.HL7_New_Pharm = New System.Windows.Forms.Button()
        Me.HL7_Pharm_DG = New System.Windows.Forms.DataGridView()
        Me.HL7_Refill_Hold = New System.Windows.Forms.CheckBox()
        Me.HL7_All_Meds = New System.Windows.Forms.CheckBox()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Port = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.All_Meds = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ix = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HL7_DashBoard = New System.Windows.Forms.Button()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button50 = New System.Windows.Forms.Button()
        Me.Talvoria = New System.Windows.Forms.CheckBox()
        Me.Paper_Adj_Video = New System.Windows.Forms.PictureBox()
        Me.Abbrev_Always = New System.Windows.Forms.CheckBox()
        Me.ViewListOfMySQLInstancesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Dim RG_Panel1 As New System.Windows.Forms.Panel()
        Dim RG_Panel4 As New System.Windows.Forms.Panel()
        Dim RG_Panel12 As New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OptionsToolStripMenuItem1, Me.ToolStripMenuItem1})
        Me.OptionsToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Customizer_MenuItem, Me.AdjustCustomSetToolStripMenuItem, Me.ToolStripSeparator1, Me.ManageConfigurationsToolStripMenuItem, Me.Security_Menu, Me.ViewChangeLogsToolStripMenuItem, Me.ToolStripSeparator2, Me.SwitchWebServiceProviderToolStripMenuItem, Me.ResetZentazaDefaultIntakeTimeToolStripMenuItem})
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SetStaticWorkStationIDToolStripMenuItem, Me.ManualCredentialsToolStripMenuItem, Me.SetProgramInDebugModeToolStripMenuItem, Me.AdditionalHeadersToolStripMenuItem, Me.RestoreIndividualBackupToolStripMenuItem, Me.EncryptionAtRestToolStripMenuItem, Me.ViewListOfMySQLInstancesToolStripMenuItem, Me.MultiUserToolStripMenuItem})
        Me.OptionsToolStripMenuItem1.Name = "OptionsToolStripMenuItem1"
        Me.OptionsToolStripMenuItem1.Text = "Options"
        Me.Customizer_MenuItem.Name = "Customizer_MenuItem"
        Me.Customizer_MenuItem.Text = "Download Custom Sets"
        Me.Security_Menu.Name = "Security_Menu"
        Me.Security_Menu.Text = "Security Center"
        Me.ManageConfigurationsToolStripMenuItem.Name = "ManageConfigurationsToolStripMenuItem"
        Me.ManageConfigurationsToolStripMenuItem.Text = "Manage Configurations"
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Text = "Administration"
        Me.SetStaticWorkStationIDToolStripMenuItem.Name = "SetStaticWorkStationIDToolStripMenuItem"
        Me.SetStaticWorkStationIDToolStripMenuItem.Text = "Set Static Work Station ID"
        Me.RestoreIndividualBackupToolStripMenuItem.Name = "RestoreIndividualBackupToolStripMenuItem"
        Me.RestoreIndividualBackupToolStripMenuItem.Text = "Restore Individual Backup"
        Me.SetProgramInDebugModeToolStripMenuItem.Name = "SetProgramInDebugModeToolStripMenuItem"
        Me.SetProgramInDebugModeToolStripMenuItem.Text = "Set Program In Debug Mode"
        Me.AdjustCustomSetToolStripMenuItem.Name = "AdjustCustomSetToolStripMenuItem"
        Me.AdjustCustomSetToolStripMenuItem.Text = "Adjust Custom Set"
        Me.ManualCredentialsToolStripMenuItem.Name = "ManualCredentialsToolStripMenuItem"
        Me.ManualCredentialsToolStripMenuItem.Text = "Manual Credentials"
        Me.MultiUserToolStripMenuItem.Name = "MultiUserToolStripMenuItem"
        Me.MultiUserToolStripMenuItem.Text = "Multi User"
        Me.SwitchWebServiceProviderToolStripMenuItem.Name = "SwitchWebServiceProviderToolStripMenuItem"
        Me.SwitchWebServiceProviderToolStripMenuItem.Text = "Switch Web Service Provider"
        Me.ResetZentazaDefaultIntakeTimeToolStripMenuItem.Name = "ResetZentazaDefaultIntakeTimeToolStripMenuItem"
        Me.ResetZentazaDefaultIntakeTimeToolStripMenuItem.Text = "Reset Zentaza Default Intake Time"
        Me.ViewChangeLogsToolStripMenuItem.Name = "ViewChangeLogsToolStripMenuItem"
        Me.ViewChangeLogsToolStripMenuItem.Text = "View Change Logs"
        Me.EncryptionAtRestToolStripMenuItem.Name = "EncryptionAtRestToolStripMenuItem"
        Me.EncryptionAtRestToolStripMenuItem.Text = "Encryption At Rest"
        Me.AdditionalHeadersToolStripMenuItem.Name = "AdditionalHeadersToolStripMenuItem"
        Me.AdditionalHeadersToolStripMenuItem.Text = "Additional Headers"
        Me.ViewListOfMySQLInstancesToolStripMenuItem.Name = "ViewListOfMySQLInstancesToolStripMenuItem"
        Me.ViewListOfMySQLInstancesToolStripMenuItem.Text = "View List Of My SQLInstances"
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.StatusStrip1.Items.Add(Me.ToolStripStatusLabel1)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.Timer1.Interval = 500
        Me.Timer2.Interval = 500
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Location = New System.Drawing.Point(8, 60)
        Me.TabControl1.Size = New System.Drawing.Size(1180, 600)
        Me.TabControl1.Anchor = CType(15, System.Windows.Forms.AnchorStyles)
        Me.TabControl1.TabPages.Add(Me.TabPage3)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Text = "Pharmacy"
        Me.TabPage3.AutoScroll = True
        Me.TabControl1.TabPages.Add(Me.TabPage7)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Text = "Blister Cells"
        Me.TabPage7.AutoScroll = True
        Me.TabControl1.TabPages.Add(Me.TabPage1)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "Header / Print"
        Me.TabPage1.AutoScroll = True
        Me.TabControl1.TabPages.Add(Me.TabPage18)
        Me.TabPage18.Name = "TabPage18"
        Me.TabPage18.Text = "PRN"
        Me.TabPage18.AutoScroll = True
        Me.TabControl1.TabPages.Add(Me.TabPage8)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Text = "Intake Times"
        Me.TabPage8.AutoScroll = True
        Me.TabControl1.TabPages.Add(Me.TabPage5)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Text = "Languages"
        Me.TabPage5.AutoScroll = True
        Me.TabControl1.TabPages.Add(Me.SIG)
        Me.SIG.Name = "SIG"
        Me.SIG.Text = "SIG Codes"
        Me.SIG.AutoScroll = True
        Me.TabControl1.TabPages.Add(Me.TabPage10)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Text = "Abbreviations"
        Me.TabPage10.AutoScroll = True
        Me.TabControl1.TabPages.Add(Me.TabPage19)
        Me.TabPage19.Name = "TabPage19"
        Me.TabPage19.Text = "Drug Forms"
        Me.TabPage19.AutoScroll = True
        Me.TabControl1.TabPages.Add(Me.TabPage2)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Text = "Printers"
        Me.TabPage2.AutoScroll = True
        Me.TabControl1.TabPages.Add(Me.TabPage4)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Text = "Facilities"
        Me.TabPage4.AutoScroll = True
        Me.TabControl1.TabPages.Add(Me.Tab_Presc)
        Me.Tab_Presc.Name = "Tab_Presc"
        Me.Tab_Presc.Text = "Prescribers"
        Me.Tab_Presc.AutoScroll = True
        Me.TabControl1.TabPages.Add(Me.QS1_HL7)
        Me.QS1_HL7.Name = "QS1_HL7"
        Me.QS1_HL7.Text = "HL7"
        Me.QS1_HL7.AutoScroll = True
        Me.TabControl1.TabPages.Add(Me.TabPage6)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Text = "Interface"
        Me.TabPage6.AutoScroll = True
        Me.TabControl1.TabPages.Add(Me.TabPage34)
        Me.TabPage34.Name = "TabPage34"
        Me.TabPage34.Text = "Backup"
        Me.TabPage34.AutoScroll = True
        Me.TabControl1.TabPages.Add(Me.Pill_Photos_Tab)
        Me.Pill_Photos_Tab.Name = "Pill_Photos_Tab"
        Me.Pill_Photos_Tab.Text = "Pill Photos"
        Me.Pill_Photos_Tab.AutoScroll = True
        Me.TabControl1.TabPages.Add(Me.TabPage23)
        Me.TabPage23.Name = "TabPage23"
        Me.TabPage23.Text = "Help"
        Me.TabPage23.AutoScroll = True
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.TabPages.Add(Me.TabPage16)
        Me.TabPage16.Name = "TabPage16"
        Me.TabPage16.Text = "Options"
        Me.TabPage16.AutoScroll = True
        Me.TabControl2.TabPages.Add(Me.TabPage17)
        Me.TabPage17.Name = "TabPage17"
        Me.TabPage17.Text = "Help"
        Me.TabPage17.AutoScroll = True
        Me.TabPage23.Controls.Add(Me.TabControl2)
        Me.Tray_TabControl.Size = New System.Drawing.Size(560, 260)
        Me.Tray_TabControl.TabPages.Add(Me.Cell_28)
        Me.Cell_28.Name = "Cell_28"
        Me.Cell_28.Text = "28 Cells"
        Me.Tray_TabControl.TabPages.Add(Me.Cell_32)
        Me.Cell_32.Name = "Cell_32"
        Me.Cell_32.Text = "32 Cells"
        Me.Tray_TabControl.TabPages.Add(Me.Reports)
        Me.Reports.Name = "Reports"
        Me.Reports.Text = "Reports"
        Me.Remove_Drug_Form_Btn.Name = "Remove_Drug_Form_Btn"
        Me.Remove_Drug_Form_Btn.Text = "Remove Drug Form Btn"
        Me.New_Drug_Form_Btn.Name = "New_Drug_Form_Btn"
        Me.New_Drug_Form_Btn.Text = "New Drug Form Btn"
        Me.Print_Rpt_Button_Yes.Name = "Print_Rpt_Button_Yes"
        Me.Print_Rpt_Button_Yes.Text = "Print Rpt Button Yes"
        Me.Facility_Remove_Btn.Name = "Facility_Remove_Btn"
        Me.Facility_Remove_Btn.Text = "Facility Remove Btn"
        Me.New_Facility_Btn.Name = "New_Facility_Btn"
        Me.New_Facility_Btn.Text = "New Facility Btn"
        Me.Facility_Name.Name = "Facility_Name"
        Me.Facility_Phone.Name = "Facility_Phone"
        Me.Facility_Zip.Name = "Facility_Zip"
        Me.Facility_State.Name = "Facility_State"
        Me.Facility_City.Name = "Facility_City"
        Me.Facility_Adr2.Name = "Facility_Adr2"
        Me.Facility_Adr1.Name = "Facility_Adr1"
        Me.Fac_ID.Name = "Fac_ID"
        Me.Fac_ID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Dflt_ph_Zip.Name = "Dflt_ph_Zip"
        Me.Dflt_ph_City.Name = "Dflt_ph_City"
        Me.Dflt_ph_Adr2.Name = "Dflt_ph_Adr2"
        Me.Dflt_Ph_Adr1.Name = "Dflt_Ph_Adr1"
        Me.Prefix_Nothing.Name = "Prefix_Nothing"
        Me.Prefix_Nothing.Text = "Prefix Nothing"
        Me.Prefix_qty.Name = "Prefix_qty"
        Me.Prefix_qty.Text = "Prefix qty"
        Me.Prefix_Tag.Name = "Prefix_Tag"
        Me.Prefix_Tag.Text = "Prefix Tag"
        Me.Nothing_Button_Yes.Name = "Nothing_Button_Yes"
        Me.Nothing_Button_Yes.Text = "Nothing Button Yes"
        Me.Logo_button_Yes.Name = "Logo_button_Yes"
        Me.Logo_button_Yes.Text = "Logo button Yes"
        Me.Text_Button_Yes.Name = "Text_Button_Yes"
        Me.Text_Button_Yes.Text = "Text Button Yes"
        Me.Expiry_Period.Name = "Expiry_Period"
        Me.Expiry_Period.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.Expiry_Period.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.Force_Opt.Name = "Force_Opt"
        Me.Force_Opt.Text = "Force Opt"
        Me.Force_1_Line.Name = "Force_1_Line"
        Me.Force_1_Line.Text = "Force 1 Line"
        Me.Force_2_Lines.Name = "Force_2_Lines"
        Me.Force_2_Lines.Text = "Force 2 Lines"
        Me.Generic_Check.Name = "Generic_Check"
        Me.Generic_Check.Text = "Generic Check"
        Me.Compress_Button_Yes.Name = "Compress_Button_Yes"
        Me.Compress_Button_Yes.Text = "Compress Button Yes"
        Me.ShowPrtSel_Action.Name = "ShowPrtSel_Action"
        Me.ShowPrtSel_Action.Items.AddRange(New Object() {"No", "All", "PRN", "Labels", "MAR + PRN", "PRN + Reports", "Reports"})
        Me.Serial_No_Check.Name = "Serial_No_Check"
        Me.Serial_No_Check.Text = "Serial No Check"
        Me.Int_Time_Nothing.Name = "Int_Time_Nothing"
        Me.Int_Time_Nothing.Text = "Int Time Nothing"
        Me.Int_Time_Text.Name = "Int_Time_Text"
        Me.Int_Time_Text.Text = "Int Time Text"
        Me.Int_Time_Icon.Name = "Int_Time_Icon"
        Me.Int_Time_Icon.Text = "Int Time Icon"
        Me.Patient_Photo_Hdr.Name = "Patient_Photo_Hdr"
        Me.Patient_Photo_Hdr.Text = "Patient Photo Hdr"
        Me.QM_PRN_Cell_Numbers.Name = "QM_PRN_Cell_Numbers"
        Me.QM_PRN_Cell_Numbers.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.QM_PRN_Cell_Numbers.Cursor = System.Windows.Forms.Cursors.Hand
        Me.QM_PRN_ALL_Cells.Name = "QM_PRN_ALL_Cells"
        Me.QM_PRN_ALL_Cells.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.QM_PRN_ALL_Cells.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PRN_28.Name = "PRN_28"
        Me.PRN_28.Text = "PRN 28"
        Me.PRN_Num.Name = "PRN_Num"
        Me.PRN_Num.Text = "PRN Num"
        Me.Reprint_Retention.Name = "Reprint_Retention"
        Me.Reprint_Retention.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.Reprint_Retention.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.QM_Retention.Name = "QM_Retention"
        Me.QM_Retention.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.QM_Retention.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NbDays_Default.Name = "NbDays_Default"
        Me.NbDays_Default.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NbDays_Default.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.Sort_Sequence.Name = "Sort_Sequence"
        Me.Sort_Sequence.Items.AddRange(New Object() {"Intake Time", "Drug Name", "Rx Number"})
        Me.QM_Force_DB_Desc.Name = "QM_Force_DB_Desc"
        Me.QM_Force_DB_Desc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.QM_Force_DB_Desc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Force_DB_Descript.Name = "Force_DB_Descript"
        Me.Force_DB_Descript.Text = "Force DB Descript"
        Me.Dflt_ph_DEA.Name = "Dflt_ph_DEA"
        Me.GroupBox38.Name = "GroupBox38"
        Me.GroupBox38.Text = "Group Box38"
        Me.PRN_Num_Static.Name = "PRN_Num_Static"
        Me.PRN_Num_Static.Text = "PRN Num Static"
        Me.PRN_Num_Cont.Name = "PRN_Num_Cont"
        Me.PRN_Num_Cont.Text = "PRN Num Cont"
        Me.QM_PRN_Number_Seq.Name = "QM_PRN_Number_Seq"
        Me.QM_PRN_Number_Seq.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.QM_PRN_Number_Seq.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PRN_Num_Order_LRT.Name = "PRN_Num_Order_LRT"
        Me.PRN_Num_Order_LRT.Text = "PRN Num Order LRT"
        Me.PRN_Num_Order_RLT.Name = "PRN_Num_Order_RLT"
        Me.PRN_Num_Order_RLT.Text = "PRN Num Order RLT"
        Me.PRN_Num_Order_BUR.Name = "PRN_Num_Order_BUR"
        Me.PRN_Num_Order_BUR.Text = "PRN Num Order BUR"
        Me.PRN_Num_Order_TDL.Name = "PRN_Num_Order_TDL"
        Me.PRN_Num_Order_TDL.Text = "PRN Num Order TDL"
        Me.PRN_Num_Order_LRB.Name = "PRN_Num_Order_LRB"
        Me.PRN_Num_Order_LRB.Text = "PRN Num Order LRB"
        Me.PRN_Num_Order_TDR.Name = "PRN_Num_Order_TDR"
        Me.PRN_Num_Order_TDR.Text = "PRN Num Order TDR"
        Me.PRN_Num_Order_BUL.Name = "PRN_Num_Order_BUL"
        Me.PRN_Num_Order_BUL.Text = "PRN Num Order BUL"
        Me.PRN_Num_Order_RLB.Name = "PRN_Num_Order_RLB"
        Me.PRN_Num_Order_RLB.Text = "PRN Num Order RLB"
        Me.Smallest_Font_Size.Name = "Smallest_Font_Size"
        Me.Smallest_Font_Size.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.Smallest_Font_Size.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.Remove_Intake.Name = "Remove_Intake"
        Me.Remove_Intake.Text = "Remove Intake"
        Me.New_Intake_Button.Name = "New_Intake_Button"
        Me.New_Intake_Button.Text = "New Intake Button"
        Me.Intake_Name.Name = "Intake_Name"
        Me.Intake_Name.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Facility_Intake_Times.Name = "Facility_Intake_Times"
        Me.Facility_Intake_Times.Items.AddRange(New Object() {"-- Standard --"})
        Me.Facility_Custom_Set.Name = "Facility_Custom_Set"
        Me.Facility_Custom_Set.Items.AddRange(New Object() {"-- Standard --"})
        Me.Custom_SetName.Name = "Custom_SetName"
        Me.Custom_SetName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Serial_Short.Name = "Serial_Short"
        Me.Serial_Short.Text = "Serial Short"
        Me.Serial_Long.Name = "Serial_Long"
        Me.Serial_Long.Text = "Serial Long"
        Me.Serial_Continuous.Name = "Serial_Continuous"
        Me.Serial_Continuous.Text = "Serial Continuous"
        Me.Serial_Random.Name = "Serial_Random"
        Me.Serial_Random.Text = "Serial Random"
        Me.Compress_Calendar.Name = "Compress_Calendar"
        Me.Compress_Calendar.Text = "Compress Calendar"
        Me.Compress_Column.Name = "Compress_Column"
        Me.Compress_Column.Text = "Compress Column"
        Me.Header_Caps.Name = "Header_Caps"
        Me.Header_Caps.Items.AddRange(New Object() {"Optimized ( Default )", "UPPER CASE", "lower case", "As Received"})
        Me.Blister_Caps.Name = "Blister_Caps"
        Me.Blister_Caps.Items.AddRange(New Object() {"Optimized ( Default )", "UPPER CASE", "lower case", "As Received"})
        Me.Med_Formatting.Name = "Med_Formatting"
        Me.Med_Formatting.Items.AddRange(New Object() {"Optimized ( Default )", "One Line", "Two Lines"})
        Me.Max_Pills_Txt.Name = "Max_Pills_Txt"
        Me.Max_Pills_Txt.AutoSize = True
        Me.Dflt_Pharm_Fax.Name = "Dflt_Pharm_Fax"
        Me.Why_OK_Not_Enabled.Name = "Why_OK_Not_Enabled"
        Me.Why_OK_Not_Enabled.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Why_OK_Not_Enabled.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Expiry_Cell_PRN.Name = "Expiry_Cell_PRN"
        Me.Expiry_Cell_PRN.Text = "Expiry Cell PRN"
        Me.Expiry_Cell_STD.Name = "Expiry_Cell_STD"
        Me.Expiry_Cell_STD.Text = "Expiry Cell STD"
        Me.Expiry_Cell_Both.Name = "Expiry_Cell_Both"
        Me.Expiry_Cell_Both.Text = "Expiry Cell Both"
        Me.Expiry_Cell_None.Name = "Expiry_Cell_None"
        Me.Expiry_Cell_None.Text = "Expiry Cell None"
        Me.Expiry_Hdr_None.Name = "Expiry_Hdr_None"
        Me.Expiry_Hdr_None.Text = "Expiry Hdr None"
        Me.Expiry_Hdr_Both.Name = "Expiry_Hdr_Both"
        Me.Expiry_Hdr_Both.Text = "Expiry Hdr Both"
        Me.Expiry_Hdr_PRN.Name = "Expiry_Hdr_PRN"
        Me.Expiry_Hdr_PRN.Text = "Expiry Hdr PRN"
        Me.Expiry_Hdr_STD.Name = "Expiry_Hdr_STD"
        Me.Expiry_Hdr_STD.Text = "Expiry Hdr STD"
        Me.Gen_Txt_Lbl.Name = "Gen_Txt_Lbl"
        Me.Gen_Txt_Lbl.AutoSize = True
        Me.Gen_Txt_Texte.Name = "Gen_Txt_Texte"
        Me.INT_Times_Separate_Labels.Name = "INT_Times_Separate_Labels"
        Me.INT_Times_Separate_Labels.Text = "INT Times Separate Labels"
        Me.Total_Pill_Qty.Name = "Total_Pill_Qty"
        Me.Total_Pill_Qty.Text = "Total Pill Qty"
        Me.Grid_Hdr_Caps.Name = "Grid_Hdr_Caps"
        Me.Grid_Hdr_Caps.Items.AddRange(New Object() {"Optimized ( Default )", "UPPER CASE", "lower case", "As Received"})
        Me.Extract_File_On_Demand.Name = "Extract_File_On_Demand"
        Me.Extract_File_On_Demand.Text = "Extract File On Demand"
        Me.Auto_Capture.Name = "Auto_Capture"
        Me.Auto_Capture.Text = "Auto Capture"
        Me.File_On_Demand.Name = "File_On_Demand"
        Me.File_On_Demand.Text = "File On Demand"
        Me.Label_32.Name = "Label_32"
        Me.Label_32.Text = "Label 32"
        Me.QM_PRN_Instr_ASIS.Name = "QM_PRN_Instr_ASIS"
        Me.QM_PRN_Instr_ASIS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.QM_PRN_Instr_ASIS.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PRN_Asis_Desc.Name = "PRN_Asis_Desc"
        Me.PRN_Asis_Desc.Text = "PRN Asis Desc"
        Me.Color_Select.Name = "Color_Select"
        Me.Color_Select.Text = "Color Sets"
        Me.PRN_STD_Hdr.Name = "PRN_STD_Hdr"
        Me.PRN_STD_Hdr.Text = "PRN STD Hdr"
        Me.Label_Preview.Name = "Label_Preview"
        Me.Label_Preview.Text = "Label Preview"
        Me.PRN_Preview_Button.Name = "PRN_Preview_Button"
        Me.PRN_Preview_Button.Text = "PRN Preview Button"
        Me.Blister_Preview.Name = "Blister_Preview"
        Me.Blister_Preview.Text = "Blister Preview"
        Me.QM_Manual_Always_Import.Name = "QM_Manual_Always_Import"
        Me.QM_Manual_Always_Import.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.QM_Manual_Always_Import.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Always_Import.Name = "Always_Import"
        Me.Always_Import.Text = "Always Import"
        Me.QM_Compressed.Name = "QM_Compressed"
        Me.QM_Compressed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.QM_Compressed.Cursor = System.Windows.Forms.Cursors.Hand
        Me.QM_Split_MOT.Name = "QM_Split_MOT"
        Me.QM_Split_MOT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.QM_Split_MOT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.QM_Header_Format.Name = "QM_Header_Format"
        Me.QM_Header_Format.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.QM_Header_Format.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Color_Std.Name = "Color_Std"
        Me.Color_Std.Text = "Color Std"
        Me.Color_PRN.Name = "Color_PRN"
        Me.Color_PRN.Text = "Color PRN"
        Me.Color_Compress.Name = "Color_Compress"
        Me.Color_Compress.Text = "Color Compress"
        Me.Color_Reports.Name = "Color_Reports"
        Me.Color_Reports.Text = "Color Reports"
        Me.Fac_Date_Format_Std.Name = "Fac_Date_Format_Std"
        Me.Fac_Date_Format_Std.Text = "Fac Date Format Std"
        Me.Fac_Date_Format.Name = "Fac_Date_Format"
        Me.Date_Format.Name = "Date_Format"
        Me.Monthly_Fill.Name = "Monthly_Fill"
        Me.Monthly_Fill.Text = "Monthly Fill"
        Me.Cells_Batch.Name = "Cells_Batch"
        Me.Cells_Batch.Text = "Cells Batch"
        Me.Cells_Expiry.Name = "Cells_Expiry"
        Me.Cells_Expiry.Text = "Cells Expiry"
        Me.Expiry_PRN.Name = "Expiry_PRN"
        Me.Expiry_PRN.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.Expiry_PRN.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.Cells_Imprint.Name = "Cells_Imprint"
        Me.Cells_Imprint.Text = "Cells Imprint"
        Me.Facility_Cfg.Name = "Facility_Cfg"
        Me.Facility_Cfg.Items.AddRange(New Object() {"-- Standard --"})
        Me.QM_Auto_Capture.Name = "QM_Auto_Capture"
        Me.QM_Auto_Capture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.QM_Auto_Capture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Terminal_Mode.Name = "Terminal_Mode"
        Me.Terminal_Mode.Text = "Terminal Mode"
        Me.QM_MOnthly_Fill.Name = "QM_MOnthly_Fill"
        Me.QM_MOnthly_Fill.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.QM_MOnthly_Fill.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Cells_Mfg.Name = "Cells_Mfg"
        Me.Cells_Mfg.Text = "Cells Mfg"
        Me.Dflt_Ph_State.Name = "Dflt_Ph_State"
        Me.Dflt_Ph_State.Items.AddRange(New Object() {"Choose one ....", "AK - Alaska", "AL - Alabama", "AR - Arkansas", "AS - American Samoa", "AZ - Arizona", "BA - Bermuda", "BB - Barbados", "CA - California", "CO - Colorado", "CT - Connecticut", "DC - District of Columbia", "DE - Delaware", "FL - Florida", "GA - Georgia", "GU - Guam", "HI - Hawaii", "IA - Iowa", "ID - Idaho", "IL - Illinois", "IN - Indiana", "KS - Kansas", "KY - Kentucky", "LA - Louisiana", "MA - Massachusetts", "MD - Maryland", "ME - Maine", "MI - Michigan", "MN - Minnesota", "MO - Missouri", "MP - Northern Mariana Islands", "MS - Mississippi", "MT - Montana", "NC - North Carolina", "ND - North Dakota", "NE - Nebraska", "NH - New Hampshire", "NJ - New Jersey", "NM - New Mexico", "NV - Nevada", "NY - New York", "OH - Ohio", "OK - Oklahoma", "OR - Oregon", "PA - Pennsylvania", "PR - Puerto Rico", "RI - Rhode Island", "SC - South Carolina", "SD - South Dakota", "TN - Tennessee", "TX - Texas", "UT - Utah", "VA - Virginia", "VI - US Virgin Islands", "VT - Vermont", "WA - Washington", "WI - Wisconsin", "WV - West Virginia", "WY - Wyoming", "ZZ - Other"})
        Me.Dflt_Ph_Email.Name = "Dflt_Ph_Email"
        Me.Backup_HIstory.Name = "Backup_HIstory"
        Me.History_Details.Name = "History_Details"
        Me.History_Details.Text = "History Details"
        Me.Page_Count.Name = "Page_Count"
        Me.Page_Count.Text = "Page Count"
        Me.Blister_Limit_Meds.Name = "Blister_Limit_Meds"
        Me.Blister_Limit_Meds.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.Blister_Limit_Meds.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.Cells_RX.Name = "Cells_RX"
        Me.Cells_RX.Text = "Cells RX"
        Me.CSA_Highlight.Name = "CSA_Highlight"
        Me.CSA_Highlight.Items.AddRange(New Object() {"None", "Bold", "Color"})
        Me.CSA_Color_Txt.Name = "CSA_Color_Txt"
        Me.CSA_Color_Txt.AutoSize = True
        Me.CSA_Color.Name = "CSA_Color"
        Me.CSA_Color.Items.AddRange(New Object() {"Yellow", "Red", "Blue", "Green", "Orange"})
        Me.Choose_Icons.Name = "Choose_Icons"
        Me.Choose_Icons.Text = "Choose Icons"
        Me.Facility_eMAR.Name = "Facility_eMAR"
        Me.Facility_eMAR.Text = "Facility e MAR"
        Me.Dflt_Ph_Phone.Name = "Dflt_Ph_Phone"
        Me.Fac_eMAR_2D.Name = "Fac_eMAR_2D"
        Me.Fac_eMAR_2D.Text = "Fac e MAR 2D"
        Me.Cells_Photo.Name = "Cells_Photo"
        Me.Cells_Photo.Text = "Cells Photo"
        Me.Cells_Instr.Name = "Cells_Instr"
        Me.Cells_Instr.Text = "Cells Instr"
        Me.Error_View_Mode.Name = "Error_View_Mode"
        Me.Error_View_Mode.Items.AddRange(New Object() {"Summary", "Detailed"})
        Me.Expiry_Calc_Date.Name = "Expiry_Calc_Date"
        Me.Expiry_Calc_Date.Items.AddRange(New Object() {"From Start Date", "From Date of Printing"})
        Me.SIG_Codes.Name = "SIG_Codes"
        Me.SIG_Abbrev.Name = "SIG_Abbrev"
        Me.SIG_Abbrev.HeaderText = "SIG"
        Me.Desc.Name = "Desc"
        Me.Desc.HeaderText = "Instructions"
        Me.SIG_NO.Name = "SIG_NO"
        Me.SIG_NO.HeaderText = "No"
        Me.SIG_Codes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SIG_Abbrev, Me.Desc, Me.SIG_NO})
        Me.SIG_Codes.AllowUserToAddRows = False
        Me.SIG_Codes.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.SIG_Codes.MultiSelect = False
        Me.SIG_Codes.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.Presc_RmvBtn.Name = "Presc_RmvBtn"
        Me.Presc_RmvBtn.Text = "Presc Rmv Btn"
        Me.Presc_NewBtn.Name = "Presc_NewBtn"
        Me.Presc_NewBtn.Text = "Presc New Btn"
        Me.Presc_Phone.Name = "Presc_Phone"
        Me.Presc_eMail.Name = "Presc_eMail"
        Me.Presc_St.Name = "Presc_St"
        Me.Presc_St.Items.AddRange(New Object() {"Choose one ....", "AK - Alaska", "AL - Alabama", "AR - Arkansas", "AS - American Samoa", "AZ - Arizona", "BA - Bermuda", "BB - Barbados", "CA - California", "CO - Colorado", "CT - Connecticut", "DC - District of Columbia", "DE - Delaware", "FL - Florida", "GA - Georgia", "GU - Guam", "HI - Hawaii", "IA - Iowa", "ID - Idaho", "IL - Illinois", "IN - Indiana", "KS - Kansas", "KY - Kentucky", "LA - Louisiana", "MA - Massachusetts", "MD - Maryland", "ME - Maine", "MI - Michigan", "MN - Minnesota", "MO - Missouri", "MP - Northern Mariana Islands", "MS - Mississippi", "MT - Montana", "NC - North Carolina", "ND - North Dakota", "NE - Nebraska", "NH - New Hampshire", "NJ - New Jersey", "NM - New Mexico", "NV - Nevada", "NY - New York", "OH - Ohio", "OK - Oklahoma", "OR - Oregon", "PA - Pennsylvania", "PR - Puerto Rico", "RI - Rhode Island", "SC - South Carolina", "SD - South Dakota", "TN - Tennessee", "TX - Texas", "UT - Utah", "VA - Virginia", "VI - US Virgin Islands", "VT - Vermont", "WA - Washington", "WI - Wisconsin", "WV - West Virginia", "WY - Wyoming", "ZZ - Other"})
        Me.Presc_Fax.Name = "Presc_Fax"
        Me.Presc_LN.Name = "Presc_LN"
        Me.Presc_Zip.Name = "Presc_Zip"
        Me.Presc_City.Name = "Presc_City"
        Me.Presc_Adr2.Name = "Presc_Adr2"
        Me.Presc_Adr1.Name = "Presc_Adr1"
        Me.Presc_FN.Name = "Presc_FN"
        Me.Presc_Title.Name = "Presc_Title"
        Me.Presc_Title.Items.AddRange(New Object() {"Dr.", "NP", "PA", "RN"})
        Me.Presc_State_Format.Name = "Presc_State_Format"
        Me.Presc_State_Format.Items.AddRange(New Object() {"Abbreviation", "Full Name"})
        Me.Presc_View_Format.Name = "Presc_View_Format"
        Me.Presc_View_Format.Items.AddRange(New Object() {"First Last", "Last, First", "Title First Last"})
        Me.Print_Preview.Name = "Print_Preview"
        Me.Print_Preview.Items.AddRange(New Object() {"No Preview", "Preview", "Preview and Print"})
        Me.Pill_Photos_GB.Name = "Pill_Photos_GB"
        Me.Pill_Photos_GB.Text = "Pill Photos GB"
        Me.Use_Pill_Photos.Name = "Use_Pill_Photos"
        Me.Use_Pill_Photos.Text = "Use Pill Photos"
        Me.Photos_WebCam.Name = "Photos_WebCam"
        Me.Photos_WebCam.Text = "Photos Web Cam"
        Me.Photo_Coverage.Name = "Photo_Coverage"
        Me.Photo_Coverage.AutoSize = True
        Me.QM_Limit_Color.Name = "QM_Limit_Color"
        Me.QM_Limit_Color.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.QM_Limit_Color.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Color_Limited.Name = "Color_Limited"
        Me.Color_Limited.Text = "Color Limited"
        Me.GB_eMAR_Cie.Name = "GB_eMAR_Cie"
        Me.GB_eMAR_Cie.Text = "GB e MAR Cie"
        Me.QuickMAR_eMAR.Name = "QuickMAR_eMAR"
        Me.QuickMAR_eMAR.Text = "Quick MAR e MAR"
        Me.QM_Zentaza_eMAR.Name = "QM_Zentaza_eMAR"
        Me.QM_Zentaza_eMAR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.QM_Zentaza_eMAR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ChartMeds_eMAR.Name = "ChartMeds_eMAR"
        Me.ChartMeds_eMAR.Text = "Chart Meds e MAR"
        Me.Header_Shading.Name = "Header_Shading"
        Me.Header_Shading.Items.AddRange(New Object() {"None", "Light", "Medium", "Dark"})
        Me.Hdr_Titles_Btn.Name = "Hdr_Titles_Btn"
        Me.Hdr_Titles_Btn.Text = "Header Titles"
        Me.Fac_Settings_GB.Name = "Fac_Settings_GB"
        Me.Fac_Settings_GB.Text = "Fac Settings GB"
        Me.QM_Manual_Synchro.Name = "QM_Manual_Synchro"
        Me.QM_Manual_Synchro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.QM_Manual_Synchro.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Man_Int_Synchro.Name = "Man_Int_Synchro"
        Me.Man_Int_Synchro.Text = "Man Int Synchro"
        Me.Hdr_2lines_Caution.Name = "Hdr_2lines_Caution"
        Me.Hdr_2lines_Caution.Text = "Hdr 2lines Caution"
        Me.QM_Archive.Name = "QM_Archive"
        Me.QM_Archive.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.QM_Archive.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Archive_Period.Name = "Archive_Period"
        Me.Archive_Period.Items.AddRange(New Object() {"6 Months", "1 Year", "2 Years", "3 Years", "4 Years", "5 Years", "10 Years"})
        Me.Add_Language.Name = "Add_Language"
        Me.Add_Language.Text = "Add Language"
        Me.Cell_Numbers.Name = "Cell_Numbers"
        Me.Cell_Numbers.Text = "Cell Numbers"
        Me.Instr_Language.Name = "Instr_Language"
        Me.Instr_Language.Items.AddRange(New Object() {"Patient Language", "English"})
        Me.ACC_eMAR.Name = "ACC_eMAR"
        Me.ACC_eMAR.Text = "ACC e MAR"
        Me.USE_Ptl.Name = "USE_Ptl"
        Me.USE_Ptl.Text = "USE Ptl"
        Me.ACC_Path_Clear.Name = "ACC_Path_Clear"
        Me.ACC_Path_Clear.Text = "ACC Path Clear"
        Me.ACC_Path.Name = "ACC_Path"
        Me.ACC_Path_Choose.Name = "ACC_Path_Choose"
        Me.ACC_Path_Choose.Text = "ACC Path Choose"
        Me.ACC_PAth_Lbl.Name = "ACC_PAth_Lbl"
        Me.ACC_PAth_Lbl.AutoSize = True
        Me.Patient_Name_Bottom_Labels.Name = "Patient_Name_Bottom_Labels"
        Me.Patient_Name_Bottom_Labels.Text = "Patient Name Bottom Labels"
        Me.Allow_Non_Continuous.Name = "Allow_Non_Continuous"
        Me.Allow_Non_Continuous.Text = "Allow Non Continuous"
        Me.QM_Non_Contigu.Name = "QM_Non_Contigu"
        Me.QM_Non_Contigu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.QM_Non_Contigu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Cerner_eMAR.Name = "Cerner_eMAR"
        Me.Cerner_eMAR.Text = "Cerner e MAR"
        Me.DB_Logo_Btn.Name = "DB_Logo_Btn"
        Me.DB_Logo_Btn.Text = "Logo from Database"
        Me.QM_Include_Logo.Name = "QM_Include_Logo"
        Me.QM_Include_Logo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.QM_Include_Logo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Logo_Header.Name = "Logo_Header"
        Me.Logo_Header.Text = "Logo Header"
        Me.Photo_Clear.Name = "Photo_Clear"
        Me.Photo_Clear.Text = "Photo Clear"
        Me.Logo_Clear.Name = "Logo_Clear"
        Me.Logo_Clear.Text = "Logo Clear"
        Me.Extract_CLear.Name = "Extract_CLear"
        Me.Extract_CLear.Text = "Extract CLear"
        Me.PhServ_Dups.Name = "PhServ_Dups"
        Me.PhServ_Dups.Text = "Ph Serv Dups"
        Me.Patient_Photo_Dir.Name = "Patient_Photo_Dir"
        Me.Patient_Photo_Button.Name = "Patient_Photo_Button"
        Me.Patient_Photo_Button.Text = "Photo Folder ..."
        Me.interface_name.Name = "interface_name"
        Me.interface_name.Items.AddRange(New Object() {"Axys", "Epic HL7", "Liberty", "NewLeaf", "OpusRx", "PDX", "PacMed Generic with NDC", "PharmNet", "PharmacyRx", "Pharmaserv", "PioneerRx", "PrimeRx Cloud", "PrimeRx Enterprise", "QS/1", "QS/1 HL7", "RNA", "RxGenesys", "ScriptPro", "SharpRx", "SpeedScript", "Tag Software", "Win-Rx"})
        Me.Label1.Name = "Label1"
        Me.Label1.AutoSize = True
        Me.PharmLogoFileName.Name = "PharmLogoFileName"
        Me.ExtractFileName.Name = "ExtractFileName"
        Me.LogoFiledialog_Button.Name = "LogoFiledialog_Button"
        Me.LogoFiledialog_Button.Text = "Logo File ..."
        Me.ExtractFileDialog_Button.Name = "ExtractFileDialog_Button"
        Me.ExtractFileDialog_Button.Text = "Extract File Dialog Button"
        Me.Cells_Presc.Name = "Cells_Presc"
        Me.Cells_Presc.Text = "Cells Presc"
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "Pharmacists ..."
        Me.Pharmacist.Name = "Pharmacist"
        Me.AccuFlow_eMAR.Name = "AccuFlow_eMAR"
        Me.AccuFlow_eMAR.Text = "Accu Flow e MAR"
        Me.Drug_Forms_DGV.Name = "Drug_Forms_DGV"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.HeaderText = "Active"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.HeaderText = "Form"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.HeaderText = "Description"
        Me.Form_No.Name = "Form_No"
        Me.Form_No.HeaderText = "No"
        Me.Drug_Forms_DGV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.Form_No})
        Me.Drug_Forms_DGV.AllowUserToAddRows = False
        Me.Drug_Forms_DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Drug_Forms_DGV.MultiSelect = False
        Me.Drug_Forms_DGV.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.Unused_Bottom.Name = "Unused_Bottom"
        Me.Unused_Bottom.Text = "Unused Bottom"
        Me.HS_LD.Name = "HS_LD"
        Me.HS_LD.AutoSize = True
        Me.SP_LD.Name = "SP_LD"
        Me.SP_LD.AutoSize = True
        Me.PM_LD.Name = "PM_LD"
        Me.PM_LD.AutoSize = True
        Me.AM_LD.Name = "AM_LD"
        Me.AM_LD.AutoSize = True
        Me.HS_SD.Name = "HS_SD"
        Me.HS_SD.AutoSize = True
        Me.SP_SD.Name = "SP_SD"
        Me.SP_SD.AutoSize = True
        Me.PM_SD.Name = "PM_SD"
        Me.PM_SD.AutoSize = True
        Me.AM_SD.Name = "AM_SD"
        Me.AM_SD.AutoSize = True
        Me.AM_Start.Name = "AM_Start"
        Me.AM_Start.AutoSize = True
        Me.PM_Start.Name = "PM_Start"
        Me.PM_Start.AutoSize = True
        Me.Ev_Start.Name = "Ev_Start"
        Me.Ev_Start.AutoSize = True
        Me.Bed_Start.Name = "Bed_Start"
        Me.Bed_Start.AutoSize = True
        Me.Intake_Color_Set.Name = "Intake_Color_Set"
        Me.Intake_Color_Set.AutoSize = True
        Me.Default_Intake.Name = "Default_Intake"
        Me.Default_Intake.AutoSize = True
        Me.Update_Intake_Btn.Name = "Update_Intake_Btn"
        Me.Update_Intake_Btn.Text = "Update Intake Btn"
        Me.Pack_2D.Name = "Pack_2D"
        Me.Pack_2D.Text = "Pack 2D"
        Me.Show_HD_Icon.Name = "Show_HD_Icon"
        Me.Show_HD_Icon.Items.AddRange(New Object() {"No", "Yes"})
        Me.Weekly_32.Name = "Weekly_32"
        Me.Weekly_32.Text = "Weekly 32"
        Me.Weekly_32_Video.Name = "Weekly_32_Video"
        Me.Weekly_32_Video.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Weekly_32_Video.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Pack_2D_Video.Name = "Pack_2D_Video"
        Me.Pack_2D_Video.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pack_2D_Video.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Video_2D_eMAR.Name = "Video_2D_eMAR"
        Me.Video_2D_eMAR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Video_2D_eMAR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Video_Intake.Name = "Video_Intake"
        Me.Video_Intake.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Video_Intake.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Video_Language.Name = "Video_Language"
        Me.Video_Language.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Video_Language.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Video_Backup.Name = "Video_Backup"
        Me.Video_Backup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Video_Backup.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Video_Expiry.Name = "Video_Expiry"
        Me.Video_Expiry.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Video_Expiry.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Video_Header.Name = "Video_Header"
        Me.Video_Header.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Video_Header.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Video_Serial.Name = "Video_Serial"
        Me.Video_Serial.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Video_Serial.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Video_PRN.Name = "Video_PRN"
        Me.Video_PRN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Video_PRN.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Video_Label_Bottom.Name = "Video_Label_Bottom"
        Me.Video_Label_Bottom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Video_Label_Bottom.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Video_Header_Cust.Name = "Video_Header_Cust"
        Me.Video_Header_Cust.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Video_Header_Cust.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Video_Date_Format.Name = "Video_Date_Format"
        Me.Video_Date_Format.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Video_Date_Format.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Video_Compressed.Name = "Video_Compressed"
        Me.Video_Compressed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Video_Compressed.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Video_Drug_Forms.Name = "Video_Drug_Forms"
        Me.Video_Drug_Forms.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Video_Drug_Forms.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Video_MOT.Name = "Video_MOT"
        Me.Video_MOT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Video_MOT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Video_Blister_Format.Name = "Video_Blister_Format"
        Me.Video_Blister_Format.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Video_Blister_Format.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Video_Extract_Mode.Name = "Video_Extract_Mode"
        Me.Video_Extract_Mode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Video_Extract_Mode.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Pharm_NPI.Name = "Pharm_NPI"
        Me.Top_Grid_Font_Size.Name = "Top_Grid_Font_Size"
        Me.Top_Grid_Font_Size.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.Top_Grid_Font_Size.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.Rmv_SIG.Name = "Rmv_SIG"
        Me.Rmv_SIG.Text = "Rmv SIG"
        Me.New_SIG_Btn.Name = "New_SIG_Btn"
        Me.New_SIG_Btn.Text = "New SIG Btn"
        Me.Use_Old_Import.Name = "Use_Old_Import"
        Me.Use_Old_Import.Text = "Use Old Import"
        Me.Extra_Blister_Info1.Name = "Extra_Blister_Info1"
        Me.Extra_Blister_Info1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Extra_Blister_Info1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Extra_Blister_Info2.Name = "Extra_Blister_Info2"
        Me.Extra_Blister_Info2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Extra_Blister_Info2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Del_Lang.Name = "Del_Lang"
        Me.Del_Lang.Text = "Del Lang"
        Me.Edit_Lang.Name = "Edit_Lang"
        Me.Edit_Lang.Text = "Edit Lang"
        Me.Lng_Morn.Name = "Lng_Morn"
        Me.Lng_Morn.AutoSize = True
        Me.Lng_Noon.Name = "Lng_Noon"
        Me.Lng_Noon.AutoSize = True
        Me.Lng_Bed.Name = "Lng_Bed"
        Me.Lng_Bed.AutoSize = True
        Me.Lng_Eve.Name = "Lng_Eve"
        Me.Lng_Eve.AutoSize = True
        Me.CL_Language.Name = "CL_Language"
        Me.CL_Language.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Backup_Copies.Name = "Backup_Copies"
        Me.Backup_Copies.AutoSize = True
        Me.Backup_Folder.Name = "Backup_Folder"
        Me.Backup_Folder.AutoSize = True
        Me.Backup_Time.Name = "Backup_Time"
        Me.Backup_Time.AutoSize = True
        Me.Backup_Frequency.Name = "Backup_Frequency"
        Me.Backup_Frequency.AutoSize = True
        Me.Backup_change.Name = "Backup_change"
        Me.Backup_change.Text = "Change Backup Settings"
        Me.New_Store_Btn.Name = "New_Store_Btn"
        Me.New_Store_Btn.Text = "New Store"
        Me.Dflt_Ph_Name.Name = "Dflt_Ph_Name"
        Me.Dflt_Ph_Name.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Rm_Store_Btn.Name = "Rm_Store_Btn"
        Me.Rm_Store_Btn.Text = "Remove Store"
        Me.Abbreviation_DGV.Name = "Abbreviation_DGV"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Search Term"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Abbreviation"
        Me.Abbrev_No.Name = "Abbrev_No"
        Me.Abbrev_No.HeaderText = "No"
        Me.Whole_Words.Name = "Whole_Words"
        Me.Whole_Words.HeaderText = "Whole Words"
        Me.Not_First.Name = "Not_First"
        Me.Not_First.HeaderText = "Not First"
        Me.Abbreviation_DGV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn1, Me.Abbrev_No, Me.Whole_Words, Me.Not_First})
        Me.Abbreviation_DGV.AllowUserToAddRows = False
        Me.Abbreviation_DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Abbreviation_DGV.MultiSelect = False
        Me.Abbreviation_DGV.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.Remove_Abbrev.Name = "Remove_Abbrev"
        Me.Remove_Abbrev.Text = "Remove Abbrev"
        Me.New_Abbrev.Name = "New_Abbrev"
        Me.New_Abbrev.Text = "New Abbrev"
        Me.Edit_Abbrev.Name = "Edit_Abbrev"
        Me.Edit_Abbrev.Text = "Edit Abbrev"
        Me.BlisterFont.Name = "BlisterFont"
        Me.BlisterFont.Items.AddRange(New Object() {"Font 1", "Font 2", "Font 3", "Font 4", "Font 5"})
        Me.Grid_Font.Name = "Grid_Font"
        Me.Grid_Font.Items.AddRange(New Object() {"Font 1", "Font 2", "Font 3", "Font 4", "Font 5"})
        Me.Video_Print_Options.Name = "Video_Print_Options"
        Me.Video_Print_Options.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Video_Print_Options.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Printer_List.Name = "Printer_List"
        Me.Printer_List.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Tray_TabControl.Name = "Tray_TabControl"
        Me.Validate_7_day_Yellow_Blue.Name = "Validate_7_day_Yellow_Blue"
        Me.Validate_7_day_Yellow_Blue.Text = "Validate 7 day Yellow Blue"
        Me.Color_Tray1.Name = "Color_Tray1"
        Me.Color_Tray1.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "Manual", "Automatic", "Multi-Purpose", "Not Used"})
        Me.Compress_Yellow_Blue_Tray.Name = "Compress_Yellow_Blue_Tray"
        Me.Compress_Yellow_Blue_Tray.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "Manual", "Automatic", "Multi-Purpose", "Not Used"})
        Me.Prn_Tray1.Name = "Prn_Tray1"
        Me.Prn_Tray1.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "Manual", "Automatic", "Multi-Purpose", "Not Used"})
        Me.Validate_7_day_Color.Name = "Validate_7_day_Color"
        Me.Validate_7_day_Color.Text = "Validate 7 day Color"
        Me.Validate_7_day_White.Name = "Validate_7_day_White"
        Me.Validate_7_day_White.Text = "Validate 7 day White"
        Me.Validate_8day_YB.Name = "Validate_8day_YB"
        Me.Validate_8day_YB.Text = "Validate 8day YB"
        Me.Days8_YB_tray.Name = "Days8_YB_tray"
        Me.Days8_YB_tray.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "Manual", "Automatic", "Multi-Purpose", "Not Used"})
        Me.Validate_8_day_Color.Name = "Validate_8_day_Color"
        Me.Validate_8_day_Color.Text = "Validate 8 day Color"
        Me.Days8_Color_Tray.Name = "Days8_Color_Tray"
        Me.Days8_Color_Tray.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "Manual", "Automatic", "Multi-Purpose", "Not Used"})
        Me.Validate_8_day_Blue.Name = "Validate_8_day_Blue"
        Me.Validate_8_day_Blue.Text = "Validate 8 day Blue"
        Me.Days8_Blue_Tray.Name = "Days8_Blue_Tray"
        Me.Days8_Blue_Tray.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "Manual", "Automatic", "Multi-Purpose", "Not Used"})
        Me.Validate_8_day_Orange.Name = "Validate_8_day_Orange"
        Me.Validate_8_day_Orange.Text = "Validate 8 day Orange"
        Me.Days8_Orange_Tray.Name = "Days8_Orange_Tray"
        Me.Days8_Orange_Tray.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "Manual", "Automatic", "Multi-Purpose", "Not Used"})
        Me.Validate_8_day_Yellow.Name = "Validate_8_day_Yellow"
        Me.Validate_8_day_Yellow.Text = "Validate 8 day Yellow"
        Me.Days8_Yellow_Tray.Name = "Days8_Yellow_Tray"
        Me.Days8_Yellow_Tray.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "Manual", "Automatic", "Multi-Purpose", "Not Used"})
        Me.Days8_White_Tray.Name = "Days8_White_Tray"
        Me.Days8_White_Tray.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "Manual", "Automatic", "Multi-Purpose", "Not Used"})
        Me.Validate_8_day_White.Name = "Validate_8_day_White"
        Me.Validate_8_day_White.Text = "Validate 8 day White"
        Me.Validate_Plain_Paper.Name = "Validate_Plain_Paper"
        Me.Validate_Plain_Paper.Text = "Validate Plain Paper"
        Me.Plain_Tray1.Name = "Plain_Tray1"
        Me.Plain_Tray1.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "Manual", "Automatic", "Multi-Purpose", "Not Used"})
        Me.Startpos32.Name = "Startpos32"
        Me.Startpos32.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.Startpos32.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.Startpos28.Name = "Startpos28"
        Me.Startpos28.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.Startpos28.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.OffSet_Down32.Name = "OffSet_Down32"
        Me.OffSet_Down32.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.OffSet_Down32.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.OffSet_Right32.Name = "OffSet_Right32"
        Me.OffSet_Right32.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.OffSet_Right32.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.Validate_Offsets_32.Name = "Validate_Offsets_32"
        Me.Validate_Offsets_32.Text = "Validate Offsets 32"
        Me.Validate_OffSets.Name = "Validate_OffSets"
        Me.Validate_OffSets.Text = "Validate Off Sets"
        Me.Rpt_Offset_Right.Name = "Rpt_Offset_Right"
        Me.Rpt_Offset_Right.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.Rpt_Offset_Right.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.Rpt_Offset_Down.Name = "Rpt_Offset_Down"
        Me.Rpt_Offset_Down.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.Rpt_Offset_Down.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.Offset_Down.Name = "Offset_Down"
        Me.Offset_Down.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.Offset_Down.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.Offset_Right.Name = "Offset_Right"
        Me.Offset_Right.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.Offset_Right.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.QM_Tray_Selection.Name = "QM_Tray_Selection"
        Me.QM_Tray_Selection.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.QM_Tray_Selection.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Remove_Printer.Name = "Remove_Printer"
        Me.Remove_Printer.Text = "Remove Printer"
        Me.Pack_Pharmacist.Name = "Pack_Pharmacist"
        Me.Pack_Pharmacist.Text = "Pack Pharmacist"
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button49.Name = "Button49"
        Me.Button49.Text = "Change Store Name"
        Me.ECP_EMAR.Name = "ECP_EMAR"
        Me.ECP_EMAR.Text = "ECP EMAR"
        Me.Video_Abbreviations.Name = "Video_Abbreviations"
        Me.Video_Abbreviations.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Video_Abbreviations.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Video_Stores.Name = "Video_Stores"
        Me.Video_Stores.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Video_Stores.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Video_Font_Width.Name = "Video_Font_Width"
        Me.Video_Font_Width.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Video_Font_Width.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Video_Font_Width2.Name = "Video_Font_Width2"
        Me.Video_Font_Width2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Video_Font_Width2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HL7_Log_Level.Name = "HL7_Log_Level"
        Me.HL7_Log_Level.Items.AddRange(New Object() {"0 - Debug Detailed", "1 - Debug", "2 - Info", "3 - Warning", "4 - Error"})
        Me.HL7_Drug_Name.Name = "HL7_Drug_Name"
        Me.HL7_Drug_Name.Items.AddRange(New Object() {"RXE-2", "RXE-3", "Database"})
        Me.HL7_Desc.Name = "HL7_Desc"
        Me.HL7_Desc.Items.AddRange(New Object() {"HL7 Description", "Database Description"})
        Me.HL7_NewFiles.Name = "HL7_NewFiles"
        Me.New_Files_Btn.Name = "New_Files_Btn"
        Me.New_Files_Btn.Text = "New Files Btn"
        Me.Freq_Code_Txt.Name = "Freq_Code_Txt"
        Me.Freq_Code_Txt.AutoSize = True
        Me.HL7_Freq_Code.Name = "HL7_Freq_Code"
        Me.HL7_Fill_List.Name = "HL7_Fill_List"
        Me.HL7_Fill_List.Text = "HL7 Fill List"
        Me.Label184.Name = "Label184"
        Me.Label184.AutoSize = True
        Me.HL7_Fac_DG.Name = "HL7_Fac_DG"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.HeaderText = "Facility ID"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.HeaderText = "Server"
        Me.Port.Name = "Port"
        Me.Port.HeaderText = "Port"
        Me.All_Meds.Name = "All_Meds"
        Me.All_Meds.HeaderText = "All Meds"
        Me.Ix.Name = "Ix"
        Me.Ix.HeaderText = "Ix"
        Me.HL7_Fac_DG.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.Port, Me.All_Meds, Me.Ix})
        Me.HL7_Fac_DG.AllowUserToAddRows = False
        Me.HL7_Fac_DG.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.HL7_Fac_DG.MultiSelect = False
        Me.HL7_Fac_DG.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.HL7_Remove_Fac.Name = "HL7_Remove_Fac"
        Me.HL7_Remove_Fac.Text = "HL7 Remove Fac"
        Me.HL7_New_Fac.Name = "HL7_New_Fac"
        Me.HL7_New_Fac.Text = "HL7 New Fac"
        Me.HL7_Processed.Name = "HL7_Processed"
        Me.Processed_Files_Btn.Name = "Processed_Files_Btn"
        Me.Processed_Files_Btn.Text = "Processed Files Btn"
        Me.HL7_Log_Size.Name = "HL7_Log_Size"
        Me.HL7_Log_Size.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.HL7_Log_Size.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.HL7_Expired.Name = "HL7_Expired"
        Me.HL7_Expired.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.HL7_Expired.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.HL7_Remove_Pharm.Name = "HL7_Remove_Pharm"
        Me.HL7_Remove_Pharm.Text = "HL7 Remove Pharm"
        Me.HL7_New_Pharm.Name = "HL7_New_Pharm"
        Me.HL7_New_Pharm.Text = "HL7 New Pharm"
        Me.HL7_Pharm_DG.Name = "HL7_Pharm_DG"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.HeaderText = "Pharm ID"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.HeaderText = "Server"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.HeaderText = "Port"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.HeaderText = "All Meds"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.HeaderText = "Ix"
        Me.HL7_Pharm_DG.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12})
        Me.HL7_Pharm_DG.AllowUserToAddRows = False
        Me.HL7_Pharm_DG.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.HL7_Pharm_DG.MultiSelect = False
        Me.HL7_Pharm_DG.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.HL7_Refill_Hold.Name = "HL7_Refill_Hold"
        Me.HL7_Refill_Hold.Text = "HL7 Refill Hold"
        Me.HL7_All_Meds.Name = "HL7_All_Meds"
        Me.HL7_All_Meds.Text = "HL7 All Meds"
        Me.HL7_DashBoard.Name = "HL7_DashBoard"
        Me.HL7_DashBoard.Text = "HL7 Dashboard"
        Me.Button50.Name = "Button50"
        Me.Button50.Text = "Paper Adjust"
        Me.Talvoria.Name = "Talvoria"
        Me.Talvoria.Text = "Talvoria"
        Me.Paper_Adj_Video.Name = "Paper_Adj_Video"
        Me.Paper_Adj_Video.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Paper_Adj_Video.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Abbrev_Always.Name = "Abbrev_Always"
        Me.Abbrev_Always.Text = "Abbrev Always"
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Text = "Group Box4"
        Me.Expiry_GroupBox.Name = "Expiry_GroupBox"
        Me.Expiry_GroupBox.Text = "Expiry Group Box"
        Me.Expiry_GroupBox2.Name = "Expiry_GroupBox2"
        Me.Expiry_GroupBox2.Text = "Expiry Group Box2"
        Me.Compress_GroupBox.Name = "Compress_GroupBox"
        Me.Compress_GroupBox.Text = "Compress Group Box"
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Text = "Group Box10"
        Me.Serial_GroupBox1.Name = "Serial_GroupBox1"
        Me.Serial_GroupBox1.Text = "Serial Group Box1"
        Me.Serial_GroupBox2.Name = "Serial_GroupBox2"
        Me.Serial_GroupBox2.Text = "Serial Group Box2"
        Me.GroupBox39.Name = "GroupBox39"
        Me.GroupBox39.Text = "Group Box39"
        RG_Panel1.Name = "RG_Panel1"
        RG_Panel4.Name = "RG_Panel4"
        RG_Panel12.Name = "RG_Panel12"
        Dim Cap_Dflt_Ph_Name As New System.Windows.Forms.Label() With {.Text = "Dflt Ph Name", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(8, 10)}
        Me.TabPage3.Controls.Add(Cap_Dflt_Ph_Name)
        Me.Dflt_Ph_Name.Location = New System.Drawing.Point(168, 8)
        Me.Dflt_Ph_Name.Size = New System.Drawing.Size(220, 24)
        Me.TabPage3.Controls.Add(Me.Dflt_Ph_Name)
        Dim Cap_Dflt_ph_Zip As New System.Windows.Forms.Label() With {.Text = "Dflt ph Zip", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(398, 10)}
        Me.TabPage3.Controls.Add(Cap_Dflt_ph_Zip)
        Me.Dflt_ph_Zip.Location = New System.Drawing.Point(558, 8)
        Me.Dflt_ph_Zip.Size = New System.Drawing.Size(220, 22)
        Me.TabPage3.Controls.Add(Me.Dflt_ph_Zip)
        Dim Cap_Dflt_ph_City As New System.Windows.Forms.Label() With {.Text = "Dflt ph City", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(8, 40)}
        Me.TabPage3.Controls.Add(Cap_Dflt_ph_City)
        Me.Dflt_ph_City.Location = New System.Drawing.Point(168, 38)
        Me.Dflt_ph_City.Size = New System.Drawing.Size(220, 22)
        Me.TabPage3.Controls.Add(Me.Dflt_ph_City)
        Dim Cap_Dflt_ph_Adr2 As New System.Windows.Forms.Label() With {.Text = "Dflt ph Adr2", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(398, 40)}
        Me.TabPage3.Controls.Add(Cap_Dflt_ph_Adr2)
        Me.Dflt_ph_Adr2.Location = New System.Drawing.Point(558, 38)
        Me.Dflt_ph_Adr2.Size = New System.Drawing.Size(220, 22)
        Me.TabPage3.Controls.Add(Me.Dflt_ph_Adr2)
        Dim Cap_Dflt_Ph_Adr1 As New System.Windows.Forms.Label() With {.Text = "Dflt Ph Adr1", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(8, 68)}
        Me.TabPage3.Controls.Add(Cap_Dflt_Ph_Adr1)
        Me.Dflt_Ph_Adr1.Location = New System.Drawing.Point(168, 66)
        Me.Dflt_Ph_Adr1.Size = New System.Drawing.Size(220, 22)
        Me.TabPage3.Controls.Add(Me.Dflt_Ph_Adr1)
        Dim Cap_Dflt_ph_DEA As New System.Windows.Forms.Label() With {.Text = "Dflt ph DEA", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(398, 68)}
        Me.TabPage3.Controls.Add(Cap_Dflt_ph_DEA)
        Me.Dflt_ph_DEA.Location = New System.Drawing.Point(558, 66)
        Me.Dflt_ph_DEA.Size = New System.Drawing.Size(220, 22)
        Me.TabPage3.Controls.Add(Me.Dflt_ph_DEA)
        Dim Cap_Dflt_Pharm_Fax As New System.Windows.Forms.Label() With {.Text = "Dflt Pharm Fax", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(8, 96)}
        Me.TabPage3.Controls.Add(Cap_Dflt_Pharm_Fax)
        Me.Dflt_Pharm_Fax.Location = New System.Drawing.Point(168, 94)
        Me.Dflt_Pharm_Fax.Size = New System.Drawing.Size(220, 22)
        Me.TabPage3.Controls.Add(Me.Dflt_Pharm_Fax)
        Dim Cap_Dflt_Ph_State As New System.Windows.Forms.Label() With {.Text = "Dflt Ph State", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(398, 96)}
        Me.TabPage3.Controls.Add(Cap_Dflt_Ph_State)
        Me.Dflt_Ph_State.Location = New System.Drawing.Point(558, 94)
        Me.Dflt_Ph_State.Size = New System.Drawing.Size(220, 24)
        Me.TabPage3.Controls.Add(Me.Dflt_Ph_State)
        Dim Cap_Dflt_Ph_Email As New System.Windows.Forms.Label() With {.Text = "Dflt Ph Email", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(8, 126)}
        Me.TabPage3.Controls.Add(Cap_Dflt_Ph_Email)
        Me.Dflt_Ph_Email.Location = New System.Drawing.Point(168, 124)
        Me.Dflt_Ph_Email.Size = New System.Drawing.Size(220, 22)
        Me.TabPage3.Controls.Add(Me.Dflt_Ph_Email)
        Dim Cap_Dflt_Ph_Phone As New System.Windows.Forms.Label() With {.Text = "Dflt Ph Phone", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(398, 126)}
        Me.TabPage3.Controls.Add(Cap_Dflt_Ph_Phone)
        Me.Dflt_Ph_Phone.Location = New System.Drawing.Point(558, 124)
        Me.Dflt_Ph_Phone.Size = New System.Drawing.Size(220, 22)
        Me.TabPage3.Controls.Add(Me.Dflt_Ph_Phone)
        Me.DB_Logo_Btn.Location = New System.Drawing.Point(788, 124)
        Me.DB_Logo_Btn.Size = New System.Drawing.Size(150, 26)
        Me.TabPage3.Controls.Add(Me.DB_Logo_Btn)
        Me.QM_Include_Logo.Location = New System.Drawing.Point(948, 124)
        Me.QM_Include_Logo.Size = New System.Drawing.Size(20, 20)
        Me.TabPage3.Controls.Add(Me.QM_Include_Logo)
        Me.Logo_Header.Location = New System.Drawing.Point(8, 156)
        Me.Logo_Header.Size = New System.Drawing.Size(260, 22)
        Me.TabPage3.Controls.Add(Me.Logo_Header)
        Me.Photo_Clear.Location = New System.Drawing.Point(278, 156)
        Me.Photo_Clear.Size = New System.Drawing.Size(150, 26)
        Me.TabPage3.Controls.Add(Me.Photo_Clear)
        Me.Logo_Clear.Location = New System.Drawing.Point(438, 156)
        Me.Logo_Clear.Size = New System.Drawing.Size(150, 26)
        Me.TabPage3.Controls.Add(Me.Logo_Clear)
        Dim Cap_Patient_Photo_Dir As New System.Windows.Forms.Label() With {.Text = "Patient Photo Dir", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(598, 158)}
        Me.TabPage3.Controls.Add(Cap_Patient_Photo_Dir)
        Me.Patient_Photo_Dir.Location = New System.Drawing.Point(758, 156)
        Me.Patient_Photo_Dir.Size = New System.Drawing.Size(220, 22)
        Me.TabPage3.Controls.Add(Me.Patient_Photo_Dir)
        Me.Patient_Photo_Button.Location = New System.Drawing.Point(8, 188)
        Me.Patient_Photo_Button.Size = New System.Drawing.Size(150, 26)
        Me.TabPage3.Controls.Add(Me.Patient_Photo_Button)
        Dim Cap_PharmLogoFileName As New System.Windows.Forms.Label() With {.Text = "Pharm Logo File Name", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(168, 190)}
        Me.TabPage3.Controls.Add(Cap_PharmLogoFileName)
        Me.PharmLogoFileName.Location = New System.Drawing.Point(328, 188)
        Me.PharmLogoFileName.Size = New System.Drawing.Size(220, 22)
        Me.TabPage3.Controls.Add(Me.PharmLogoFileName)
        Me.LogoFiledialog_Button.Location = New System.Drawing.Point(558, 188)
        Me.LogoFiledialog_Button.Size = New System.Drawing.Size(150, 26)
        Me.TabPage3.Controls.Add(Me.LogoFiledialog_Button)
        Me.Button1.Location = New System.Drawing.Point(718, 188)
        Me.Button1.Size = New System.Drawing.Size(150, 26)
        Me.TabPage3.Controls.Add(Me.Button1)
        Dim Cap_Pharmacist As New System.Windows.Forms.Label() With {.Text = "Pharmacist", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(8, 222)}
        Me.TabPage3.Controls.Add(Cap_Pharmacist)
        Me.Pharmacist.Location = New System.Drawing.Point(168, 220)
        Me.Pharmacist.Size = New System.Drawing.Size(220, 24)
        Me.TabPage3.Controls.Add(Me.Pharmacist)
        Dim Cap_Pharm_NPI As New System.Windows.Forms.Label() With {.Text = "Pharm NPI", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(398, 222)}
        Me.TabPage3.Controls.Add(Cap_Pharm_NPI)
        Me.Pharm_NPI.Location = New System.Drawing.Point(558, 220)
        Me.Pharm_NPI.Size = New System.Drawing.Size(220, 22)
        Me.TabPage3.Controls.Add(Me.Pharm_NPI)
        Me.New_Store_Btn.Location = New System.Drawing.Point(788, 220)
        Me.New_Store_Btn.Size = New System.Drawing.Size(150, 26)
        Me.TabPage3.Controls.Add(Me.New_Store_Btn)
        Me.Rm_Store_Btn.Location = New System.Drawing.Point(948, 220)
        Me.Rm_Store_Btn.Size = New System.Drawing.Size(150, 26)
        Me.TabPage3.Controls.Add(Me.Rm_Store_Btn)
        Me.Button49.Location = New System.Drawing.Point(8, 252)
        Me.Button49.Size = New System.Drawing.Size(150, 26)
        Me.TabPage3.Controls.Add(Me.Button49)
        Me.Video_Stores.Location = New System.Drawing.Point(168, 252)
        Me.Video_Stores.Size = New System.Drawing.Size(20, 20)
        Me.TabPage3.Controls.Add(Me.Video_Stores)
        Me.Remove_Drug_Form_Btn.Location = New System.Drawing.Point(8, 8)
        Me.Remove_Drug_Form_Btn.Size = New System.Drawing.Size(150, 26)
        Me.TabPage19.Controls.Add(Me.Remove_Drug_Form_Btn)
        Me.New_Drug_Form_Btn.Location = New System.Drawing.Point(168, 8)
        Me.New_Drug_Form_Btn.Size = New System.Drawing.Size(150, 26)
        Me.TabPage19.Controls.Add(Me.New_Drug_Form_Btn)
        Me.Drug_Forms_DGV.Location = New System.Drawing.Point(8, 40)
        Me.Drug_Forms_DGV.Size = New System.Drawing.Size(900, 260)
        Me.TabPage19.Controls.Add(Me.Drug_Forms_DGV)
        Me.Video_Drug_Forms.Location = New System.Drawing.Point(918, 40)
        Me.Video_Drug_Forms.Size = New System.Drawing.Size(20, 20)
        Me.TabPage19.Controls.Add(Me.Video_Drug_Forms)
        Me.Print_Rpt_Button_Yes.Location = New System.Drawing.Point(8, 8)
        Me.Print_Rpt_Button_Yes.Size = New System.Drawing.Size(260, 22)
        Me.TabPage2.Controls.Add(Me.Print_Rpt_Button_Yes)
        Dim Cap_ShowPrtSel_Action As New System.Windows.Forms.Label() With {.Text = "Show Prt Sel Action", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(278, 10)}
        Me.TabPage2.Controls.Add(Cap_ShowPrtSel_Action)
        Me.ShowPrtSel_Action.Location = New System.Drawing.Point(438, 8)
        Me.ShowPrtSel_Action.Size = New System.Drawing.Size(220, 24)
        Me.TabPage2.Controls.Add(Me.ShowPrtSel_Action)
        Dim Cap_Print_Preview As New System.Windows.Forms.Label() With {.Text = "Print Preview", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(668, 10)}
        Me.TabPage2.Controls.Add(Cap_Print_Preview)
        Me.Print_Preview.Location = New System.Drawing.Point(828, 8)
        Me.Print_Preview.Size = New System.Drawing.Size(220, 24)
        Me.TabPage2.Controls.Add(Me.Print_Preview)
        Me.Video_Print_Options.Location = New System.Drawing.Point(1058, 8)
        Me.Video_Print_Options.Size = New System.Drawing.Size(20, 20)
        Me.TabPage2.Controls.Add(Me.Video_Print_Options)
        Dim Cap_Printer_List As New System.Windows.Forms.Label() With {.Text = "Printer List", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(8, 40)}
        Me.TabPage2.Controls.Add(Cap_Printer_List)
        Me.Printer_List.Location = New System.Drawing.Point(168, 38)
        Me.Printer_List.Size = New System.Drawing.Size(220, 24)
        Me.TabPage2.Controls.Add(Me.Printer_List)
        Me.Tray_TabControl.Location = New System.Drawing.Point(398, 38)
        Me.Tray_TabControl.Size = New System.Drawing.Size(560, 260)
        Me.TabPage2.Controls.Add(Me.Tray_TabControl)
        Dim Cap_Startpos32 As New System.Windows.Forms.Label() With {.Text = "Startpos32", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(8, 306)}
        Me.TabPage2.Controls.Add(Cap_Startpos32)
        Me.Startpos32.Location = New System.Drawing.Point(168, 304)
        Me.Startpos32.Size = New System.Drawing.Size(90, 22)
        Me.TabPage2.Controls.Add(Me.Startpos32)
        Dim Cap_Startpos28 As New System.Windows.Forms.Label() With {.Text = "Startpos28", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(268, 306)}
        Me.TabPage2.Controls.Add(Cap_Startpos28)
        Me.Startpos28.Location = New System.Drawing.Point(428, 304)
        Me.Startpos28.Size = New System.Drawing.Size(90, 22)
        Me.TabPage2.Controls.Add(Me.Startpos28)
        Dim Cap_OffSet_Down32 As New System.Windows.Forms.Label() With {.Text = "Off Set Down32", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(528, 306)}
        Me.TabPage2.Controls.Add(Cap_OffSet_Down32)
        Me.OffSet_Down32.Location = New System.Drawing.Point(688, 304)
        Me.OffSet_Down32.Size = New System.Drawing.Size(90, 22)
        Me.TabPage2.Controls.Add(Me.OffSet_Down32)
        Dim Cap_OffSet_Right32 As New System.Windows.Forms.Label() With {.Text = "Off Set Right32", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(788, 306)}
        Me.TabPage2.Controls.Add(Cap_OffSet_Right32)
        Me.OffSet_Right32.Location = New System.Drawing.Point(948, 304)
        Me.OffSet_Right32.Size = New System.Drawing.Size(90, 22)
        Me.TabPage2.Controls.Add(Me.OffSet_Right32)
        Me.Validate_Offsets_32.Location = New System.Drawing.Point(8, 332)
        Me.Validate_Offsets_32.Size = New System.Drawing.Size(150, 26)
        Me.TabPage2.Controls.Add(Me.Validate_Offsets_32)
        Me.Validate_OffSets.Location = New System.Drawing.Point(168, 332)
        Me.Validate_OffSets.Size = New System.Drawing.Size(150, 26)
        Me.TabPage2.Controls.Add(Me.Validate_OffSets)
        Dim Cap_Rpt_Offset_Right As New System.Windows.Forms.Label() With {.Text = "Rpt Offset Right", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(328, 334)}
        Me.TabPage2.Controls.Add(Cap_Rpt_Offset_Right)
        Me.Rpt_Offset_Right.Location = New System.Drawing.Point(488, 332)
        Me.Rpt_Offset_Right.Size = New System.Drawing.Size(90, 22)
        Me.TabPage2.Controls.Add(Me.Rpt_Offset_Right)
        Dim Cap_Rpt_Offset_Down As New System.Windows.Forms.Label() With {.Text = "Rpt Offset Down", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(588, 334)}
        Me.TabPage2.Controls.Add(Cap_Rpt_Offset_Down)
        Me.Rpt_Offset_Down.Location = New System.Drawing.Point(748, 332)
        Me.Rpt_Offset_Down.Size = New System.Drawing.Size(90, 22)
        Me.TabPage2.Controls.Add(Me.Rpt_Offset_Down)
        Dim Cap_Offset_Down As New System.Windows.Forms.Label() With {.Text = "Offset Down", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(848, 334)}
        Me.TabPage2.Controls.Add(Cap_Offset_Down)
        Me.Offset_Down.Location = New System.Drawing.Point(1008, 332)
        Me.Offset_Down.Size = New System.Drawing.Size(90, 22)
        Me.TabPage2.Controls.Add(Me.Offset_Down)
        Dim Cap_Offset_Right As New System.Windows.Forms.Label() With {.Text = "Offset Right", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(8, 366)}
        Me.TabPage2.Controls.Add(Cap_Offset_Right)
        Me.Offset_Right.Location = New System.Drawing.Point(168, 364)
        Me.Offset_Right.Size = New System.Drawing.Size(90, 22)
        Me.TabPage2.Controls.Add(Me.Offset_Right)
        Me.QM_Tray_Selection.Location = New System.Drawing.Point(268, 364)
        Me.QM_Tray_Selection.Size = New System.Drawing.Size(20, 20)
        Me.TabPage2.Controls.Add(Me.QM_Tray_Selection)
        Me.Remove_Printer.Location = New System.Drawing.Point(298, 364)
        Me.Remove_Printer.Size = New System.Drawing.Size(150, 26)
        Me.TabPage2.Controls.Add(Me.Remove_Printer)
        Me.Button50.Location = New System.Drawing.Point(458, 364)
        Me.Button50.Size = New System.Drawing.Size(150, 26)
        Me.TabPage2.Controls.Add(Me.Button50)
        Me.Paper_Adj_Video.Location = New System.Drawing.Point(618, 364)
        Me.Paper_Adj_Video.Size = New System.Drawing.Size(20, 20)
        Me.TabPage2.Controls.Add(Me.Paper_Adj_Video)
        Me.Facility_Remove_Btn.Location = New System.Drawing.Point(8, 8)
        Me.Facility_Remove_Btn.Size = New System.Drawing.Size(150, 26)
        Me.TabPage4.Controls.Add(Me.Facility_Remove_Btn)
        Dim Cap_Facility_Name As New System.Windows.Forms.Label() With {.Text = "Facility Name", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(168, 10)}
        Me.TabPage4.Controls.Add(Cap_Facility_Name)
        Me.Facility_Name.Location = New System.Drawing.Point(328, 8)
        Me.Facility_Name.Size = New System.Drawing.Size(220, 22)
        Me.TabPage4.Controls.Add(Me.Facility_Name)
        Dim Cap_Facility_Phone As New System.Windows.Forms.Label() With {.Text = "Facility Phone", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(558, 10)}
        Me.TabPage4.Controls.Add(Cap_Facility_Phone)
        Me.Facility_Phone.Location = New System.Drawing.Point(718, 8)
        Me.Facility_Phone.Size = New System.Drawing.Size(220, 22)
        Me.TabPage4.Controls.Add(Me.Facility_Phone)
        Dim Cap_Facility_Zip As New System.Windows.Forms.Label() With {.Text = "Facility Zip", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(8, 42)}
        Me.TabPage4.Controls.Add(Cap_Facility_Zip)
        Me.Facility_Zip.Location = New System.Drawing.Point(168, 40)
        Me.Facility_Zip.Size = New System.Drawing.Size(220, 22)
        Me.TabPage4.Controls.Add(Me.Facility_Zip)
        Dim Cap_Facility_State As New System.Windows.Forms.Label() With {.Text = "Facility State", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(398, 42)}
        Me.TabPage4.Controls.Add(Cap_Facility_State)
        Me.Facility_State.Location = New System.Drawing.Point(558, 40)
        Me.Facility_State.Size = New System.Drawing.Size(220, 22)
        Me.TabPage4.Controls.Add(Me.Facility_State)
        Dim Cap_Facility_City As New System.Windows.Forms.Label() With {.Text = "Facility City", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(8, 70)}
        Me.TabPage4.Controls.Add(Cap_Facility_City)
        Me.Facility_City.Location = New System.Drawing.Point(168, 68)
        Me.Facility_City.Size = New System.Drawing.Size(220, 22)
        Me.TabPage4.Controls.Add(Me.Facility_City)
        Dim Cap_Facility_Adr2 As New System.Windows.Forms.Label() With {.Text = "Facility Adr2", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(398, 70)}
        Me.TabPage4.Controls.Add(Cap_Facility_Adr2)
        Me.Facility_Adr2.Location = New System.Drawing.Point(558, 68)
        Me.Facility_Adr2.Size = New System.Drawing.Size(220, 22)
        Me.TabPage4.Controls.Add(Me.Facility_Adr2)
        Dim Cap_Facility_Adr1 As New System.Windows.Forms.Label() With {.Text = "Facility Adr1", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(8, 98)}
        Me.TabPage4.Controls.Add(Cap_Facility_Adr1)
        Me.Facility_Adr1.Location = New System.Drawing.Point(168, 96)
        Me.Facility_Adr1.Size = New System.Drawing.Size(220, 22)
        Me.TabPage4.Controls.Add(Me.Facility_Adr1)
        Dim Cap_Fac_ID As New System.Windows.Forms.Label() With {.Text = "Fac ID", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(398, 98)}
        Me.TabPage4.Controls.Add(Cap_Fac_ID)
        Me.Fac_ID.Location = New System.Drawing.Point(558, 96)
        Me.Fac_ID.Size = New System.Drawing.Size(220, 24)
        Me.TabPage4.Controls.Add(Me.Fac_ID)
        Dim Cap_Facility_Intake_Times As New System.Windows.Forms.Label() With {.Text = "Facility Intake Times", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(8, 128)}
        Me.TabPage4.Controls.Add(Cap_Facility_Intake_Times)
        Me.Facility_Intake_Times.Location = New System.Drawing.Point(168, 126)
        Me.Facility_Intake_Times.Size = New System.Drawing.Size(220, 24)
        Me.TabPage4.Controls.Add(Me.Facility_Intake_Times)
        Dim Cap_Facility_Custom_Set As New System.Windows.Forms.Label() With {.Text = "Facility Custom Set", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(398, 128)}
        Me.TabPage4.Controls.Add(Cap_Facility_Custom_Set)
        Me.Facility_Custom_Set.Location = New System.Drawing.Point(558, 126)
        Me.Facility_Custom_Set.Size = New System.Drawing.Size(220, 24)
        Me.TabPage4.Controls.Add(Me.Facility_Custom_Set)
        Me.Fac_Date_Format_Std.Location = New System.Drawing.Point(788, 126)
        Me.Fac_Date_Format_Std.Size = New System.Drawing.Size(260, 22)
        Me.TabPage4.Controls.Add(Me.Fac_Date_Format_Std)
        Dim Cap_Fac_Date_Format As New System.Windows.Forms.Label() With {.Text = "Fac Date Format", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(8, 158)}
        Me.TabPage4.Controls.Add(Cap_Fac_Date_Format)
        Me.Fac_Date_Format.Location = New System.Drawing.Point(168, 156)
        Me.Fac_Date_Format.Size = New System.Drawing.Size(220, 24)
        Me.TabPage4.Controls.Add(Me.Fac_Date_Format)
        Dim Cap_Facility_Cfg As New System.Windows.Forms.Label() With {.Text = "Facility Cfg", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(398, 158)}
        Me.TabPage4.Controls.Add(Cap_Facility_Cfg)
        Me.Facility_Cfg.Location = New System.Drawing.Point(558, 156)
        Me.Facility_Cfg.Size = New System.Drawing.Size(220, 24)
        Me.TabPage4.Controls.Add(Me.Facility_Cfg)
        Me.Facility_eMAR.Location = New System.Drawing.Point(788, 156)
        Me.Facility_eMAR.Size = New System.Drawing.Size(260, 22)
        Me.TabPage4.Controls.Add(Me.Facility_eMAR)
        Me.Fac_eMAR_2D.Location = New System.Drawing.Point(8, 186)
        Me.Fac_eMAR_2D.Size = New System.Drawing.Size(260, 22)
        Me.TabPage4.Controls.Add(Me.Fac_eMAR_2D)
        Me.Fac_Settings_GB.Location = New System.Drawing.Point(278, 186)
        Me.Fac_Settings_GB.Size = New System.Drawing.Size(300, 100)
        Me.TabPage4.Controls.Add(Me.Fac_Settings_GB)
        Me.Label184.Location = New System.Drawing.Point(588, 186)
        Me.Label184.Size = New System.Drawing.Size(170, 20)
        Me.TabPage4.Controls.Add(Me.Label184)
        Me.New_Facility_Btn.Location = New System.Drawing.Point(8, 8)
        Me.New_Facility_Btn.Size = New System.Drawing.Size(150, 26)
        Me.TabPage1.Controls.Add(Me.New_Facility_Btn)
        Me.Generic_Check.Location = New System.Drawing.Point(168, 8)
        Me.Generic_Check.Size = New System.Drawing.Size(260, 22)
        Me.TabPage1.Controls.Add(Me.Generic_Check)
        Me.Compress_Button_Yes.Location = New System.Drawing.Point(438, 8)
        Me.Compress_Button_Yes.Size = New System.Drawing.Size(260, 22)
        Me.TabPage1.Controls.Add(Me.Compress_Button_Yes)
        Me.Serial_No_Check.Location = New System.Drawing.Point(708, 8)
        Me.Serial_No_Check.Size = New System.Drawing.Size(260, 22)
        Me.TabPage1.Controls.Add(Me.Serial_No_Check)
        Me.Patient_Photo_Hdr.Location = New System.Drawing.Point(8, 40)
        Me.Patient_Photo_Hdr.Size = New System.Drawing.Size(260, 22)
        Me.TabPage1.Controls.Add(Me.Patient_Photo_Hdr)
        Dim Cap_NbDays_Default As New System.Windows.Forms.Label() With {.Text = "Nb Days Default", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(278, 42)}
        Me.TabPage1.Controls.Add(Cap_NbDays_Default)
        Me.NbDays_Default.Location = New System.Drawing.Point(438, 40)
        Me.NbDays_Default.Size = New System.Drawing.Size(90, 22)
        Me.TabPage1.Controls.Add(Me.NbDays_Default)
        Dim Cap_Sort_Sequence As New System.Windows.Forms.Label() With {.Text = "Sort Sequence", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(538, 42)}
        Me.TabPage1.Controls.Add(Cap_Sort_Sequence)
        Me.Sort_Sequence.Location = New System.Drawing.Point(698, 40)
        Me.Sort_Sequence.Size = New System.Drawing.Size(220, 24)
        Me.TabPage1.Controls.Add(Me.Sort_Sequence)
        Me.Force_DB_Descript.Location = New System.Drawing.Point(8, 70)
        Me.Force_DB_Descript.Size = New System.Drawing.Size(260, 22)
        Me.TabPage1.Controls.Add(Me.Force_DB_Descript)
        Dim Cap_Custom_SetName As New System.Windows.Forms.Label() With {.Text = "Custom Set Name", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(278, 72)}
        Me.TabPage1.Controls.Add(Cap_Custom_SetName)
        Me.Custom_SetName.Location = New System.Drawing.Point(438, 70)
        Me.Custom_SetName.Size = New System.Drawing.Size(220, 24)
        Me.TabPage1.Controls.Add(Me.Custom_SetName)
        Dim Cap_Header_Caps As New System.Windows.Forms.Label() With {.Text = "Header Caps", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(668, 72)}
        Me.TabPage1.Controls.Add(Cap_Header_Caps)
        Me.Header_Caps.Location = New System.Drawing.Point(828, 70)
        Me.Header_Caps.Size = New System.Drawing.Size(220, 24)
        Me.TabPage1.Controls.Add(Me.Header_Caps)
        Me.Gen_Txt_Lbl.Location = New System.Drawing.Point(8, 100)
        Me.Gen_Txt_Lbl.Size = New System.Drawing.Size(170, 20)
        Me.TabPage1.Controls.Add(Me.Gen_Txt_Lbl)
        Dim Cap_Gen_Txt_Texte As New System.Windows.Forms.Label() With {.Text = "Gen Txt Texte", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(188, 102)}
        Me.TabPage1.Controls.Add(Cap_Gen_Txt_Texte)
        Me.Gen_Txt_Texte.Location = New System.Drawing.Point(348, 100)
        Me.Gen_Txt_Texte.Size = New System.Drawing.Size(220, 22)
        Me.TabPage1.Controls.Add(Me.Gen_Txt_Texte)
        Me.INT_Times_Separate_Labels.Location = New System.Drawing.Point(578, 100)
        Me.INT_Times_Separate_Labels.Size = New System.Drawing.Size(260, 22)
        Me.TabPage1.Controls.Add(Me.INT_Times_Separate_Labels)
        Dim Cap_Grid_Hdr_Caps As New System.Windows.Forms.Label() With {.Text = "Grid Hdr Caps", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(8, 130)}
        Me.TabPage1.Controls.Add(Cap_Grid_Hdr_Caps)
        Me.Grid_Hdr_Caps.Location = New System.Drawing.Point(168, 128)
        Me.Grid_Hdr_Caps.Size = New System.Drawing.Size(220, 24)
        Me.TabPage1.Controls.Add(Me.Grid_Hdr_Caps)
        Me.Label_32.Location = New System.Drawing.Point(398, 128)
        Me.Label_32.Size = New System.Drawing.Size(260, 22)
        Me.TabPage1.Controls.Add(Me.Label_32)
        Me.Monthly_Fill.Location = New System.Drawing.Point(668, 128)
        Me.Monthly_Fill.Size = New System.Drawing.Size(260, 22)
        Me.TabPage1.Controls.Add(Me.Monthly_Fill)
        Me.Page_Count.Location = New System.Drawing.Point(8, 158)
        Me.Page_Count.Size = New System.Drawing.Size(260, 22)
        Me.TabPage1.Controls.Add(Me.Page_Count)
        Dim Cap_CSA_Highlight As New System.Windows.Forms.Label() With {.Text = "CSA Highlight", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(278, 160)}
        Me.TabPage1.Controls.Add(Cap_CSA_Highlight)
        Me.CSA_Highlight.Location = New System.Drawing.Point(438, 158)
        Me.CSA_Highlight.Size = New System.Drawing.Size(220, 24)
        Me.TabPage1.Controls.Add(Me.CSA_Highlight)
        Me.CSA_Color_Txt.Location = New System.Drawing.Point(668, 158)
        Me.CSA_Color_Txt.Size = New System.Drawing.Size(170, 20)
        Me.TabPage1.Controls.Add(Me.CSA_Color_Txt)
        Dim Cap_CSA_Color As New System.Windows.Forms.Label() With {.Text = "CSA Color", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(8, 190)}
        Me.TabPage1.Controls.Add(Cap_CSA_Color)
        Me.CSA_Color.Location = New System.Drawing.Point(168, 188)
        Me.CSA_Color.Size = New System.Drawing.Size(220, 24)
        Me.TabPage1.Controls.Add(Me.CSA_Color)
        Dim Cap_Header_Shading As New System.Windows.Forms.Label() With {.Text = "Header Shading", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(398, 190)}
        Me.TabPage1.Controls.Add(Cap_Header_Shading)
        Me.Header_Shading.Location = New System.Drawing.Point(558, 188)
        Me.Header_Shading.Size = New System.Drawing.Size(220, 24)
        Me.TabPage1.Controls.Add(Me.Header_Shading)
        Me.Hdr_Titles_Btn.Location = New System.Drawing.Point(788, 188)
        Me.Hdr_Titles_Btn.Size = New System.Drawing.Size(150, 26)
        Me.TabPage1.Controls.Add(Me.Hdr_Titles_Btn)
        Me.Hdr_2lines_Caution.Location = New System.Drawing.Point(8, 220)
        Me.Hdr_2lines_Caution.Size = New System.Drawing.Size(260, 22)
        Me.TabPage1.Controls.Add(Me.Hdr_2lines_Caution)
        Me.Patient_Name_Bottom_Labels.Location = New System.Drawing.Point(278, 220)
        Me.Patient_Name_Bottom_Labels.Size = New System.Drawing.Size(260, 22)
        Me.TabPage1.Controls.Add(Me.Patient_Name_Bottom_Labels)
        Me.Allow_Non_Continuous.Location = New System.Drawing.Point(548, 220)
        Me.Allow_Non_Continuous.Size = New System.Drawing.Size(260, 22)
        Me.TabPage1.Controls.Add(Me.Allow_Non_Continuous)
        Me.Label1.Location = New System.Drawing.Point(818, 220)
        Me.Label1.Size = New System.Drawing.Size(170, 20)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.Unused_Bottom.Location = New System.Drawing.Point(8, 248)
        Me.Unused_Bottom.Size = New System.Drawing.Size(260, 22)
        Me.TabPage1.Controls.Add(Me.Unused_Bottom)
        Me.Pack_2D.Location = New System.Drawing.Point(278, 248)
        Me.Pack_2D.Size = New System.Drawing.Size(260, 22)
        Me.TabPage1.Controls.Add(Me.Pack_2D)
        Dim Cap_Show_HD_Icon As New System.Windows.Forms.Label() With {.Text = "Show HD Icon", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(548, 250)}
        Me.TabPage1.Controls.Add(Cap_Show_HD_Icon)
        Me.Show_HD_Icon.Location = New System.Drawing.Point(708, 248)
        Me.Show_HD_Icon.Size = New System.Drawing.Size(220, 24)
        Me.TabPage1.Controls.Add(Me.Show_HD_Icon)
        Me.Weekly_32.Location = New System.Drawing.Point(8, 278)
        Me.Weekly_32.Size = New System.Drawing.Size(260, 22)
        Me.TabPage1.Controls.Add(Me.Weekly_32)
        Me.Weekly_32_Video.Location = New System.Drawing.Point(278, 278)
        Me.Weekly_32_Video.Size = New System.Drawing.Size(20, 20)
        Me.TabPage1.Controls.Add(Me.Weekly_32_Video)
        Me.Pack_2D_Video.Location = New System.Drawing.Point(308, 278)
        Me.Pack_2D_Video.Size = New System.Drawing.Size(20, 20)
        Me.TabPage1.Controls.Add(Me.Pack_2D_Video)
        Dim Cap_Top_Grid_Font_Size As New System.Windows.Forms.Label() With {.Text = "Top Grid Font Size", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(338, 280)}
        Me.TabPage1.Controls.Add(Cap_Top_Grid_Font_Size)
        Me.Top_Grid_Font_Size.Location = New System.Drawing.Point(498, 278)
        Me.Top_Grid_Font_Size.Size = New System.Drawing.Size(90, 22)
        Me.TabPage1.Controls.Add(Me.Top_Grid_Font_Size)
        Dim Cap_Grid_Font As New System.Windows.Forms.Label() With {.Text = "Grid Font", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(598, 280)}
        Me.TabPage1.Controls.Add(Cap_Grid_Font)
        Me.Grid_Font.Location = New System.Drawing.Point(758, 278)
        Me.Grid_Font.Size = New System.Drawing.Size(220, 24)
        Me.TabPage1.Controls.Add(Me.Grid_Font)
        Me.Pack_Pharmacist.Location = New System.Drawing.Point(8, 308)
        Me.Pack_Pharmacist.Size = New System.Drawing.Size(260, 22)
        Me.TabPage1.Controls.Add(Me.Pack_Pharmacist)
        Me.GroupBox4.Location = New System.Drawing.Point(278, 308)
        Me.GroupBox4.Size = New System.Drawing.Size(220, 98)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.Compress_GroupBox.Location = New System.Drawing.Point(508, 308)
        Me.Compress_GroupBox.Size = New System.Drawing.Size(220, 74)
        Me.TabPage1.Controls.Add(Me.Compress_GroupBox)
        Me.GroupBox10.Location = New System.Drawing.Point(738, 308)
        Me.GroupBox10.Size = New System.Drawing.Size(220, 98)
        Me.TabPage1.Controls.Add(Me.GroupBox10)
        Me.Serial_GroupBox1.Location = New System.Drawing.Point(8, 412)
        Me.Serial_GroupBox1.Size = New System.Drawing.Size(220, 74)
        Me.TabPage1.Controls.Add(Me.Serial_GroupBox1)
        Me.Serial_GroupBox2.Location = New System.Drawing.Point(238, 412)
        Me.Serial_GroupBox2.Size = New System.Drawing.Size(220, 74)
        Me.TabPage1.Controls.Add(Me.Serial_GroupBox2)
        Me.Prefix_Nothing.Location = New System.Drawing.Point(8, 8)
        Me.Prefix_Nothing.Size = New System.Drawing.Size(200, 22)
        RG_Panel4.Controls.Add(Me.Prefix_Nothing)
        Me.Prefix_qty.Location = New System.Drawing.Point(8, 32)
        Me.Prefix_qty.Size = New System.Drawing.Size(200, 22)
        RG_Panel4.Controls.Add(Me.Prefix_qty)
        Me.Prefix_Tag.Location = New System.Drawing.Point(8, 56)
        Me.Prefix_Tag.Size = New System.Drawing.Size(200, 22)
        RG_Panel4.Controls.Add(Me.Prefix_Tag)
        Me.Nothing_Button_Yes.Location = New System.Drawing.Point(8, 20)
        Me.Nothing_Button_Yes.Size = New System.Drawing.Size(200, 22)
        Me.GroupBox4.Controls.Add(Me.Nothing_Button_Yes)
        Me.Logo_button_Yes.Location = New System.Drawing.Point(8, 44)
        Me.Logo_button_Yes.Size = New System.Drawing.Size(200, 22)
        Me.GroupBox4.Controls.Add(Me.Logo_button_Yes)
        Me.Text_Button_Yes.Location = New System.Drawing.Point(8, 68)
        Me.Text_Button_Yes.Size = New System.Drawing.Size(200, 22)
        Me.GroupBox4.Controls.Add(Me.Text_Button_Yes)
        Dim Cap_Expiry_Period As New System.Windows.Forms.Label() With {.Text = "Expiry Period", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(8, 10)}
        Me.TabPage7.Controls.Add(Cap_Expiry_Period)
        Me.Expiry_Period.Location = New System.Drawing.Point(168, 8)
        Me.Expiry_Period.Size = New System.Drawing.Size(90, 22)
        Me.TabPage7.Controls.Add(Me.Expiry_Period)
        Dim Cap_Smallest_Font_Size As New System.Windows.Forms.Label() With {.Text = "Smallest Font Size", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(268, 10)}
        Me.TabPage7.Controls.Add(Cap_Smallest_Font_Size)
        Me.Smallest_Font_Size.Location = New System.Drawing.Point(428, 8)
        Me.Smallest_Font_Size.Size = New System.Drawing.Size(90, 22)
        Me.TabPage7.Controls.Add(Me.Smallest_Font_Size)
        Dim Cap_Blister_Caps As New System.Windows.Forms.Label() With {.Text = "Blister Caps", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(528, 10)}
        Me.TabPage7.Controls.Add(Cap_Blister_Caps)
        Me.Blister_Caps.Location = New System.Drawing.Point(688, 8)
        Me.Blister_Caps.Size = New System.Drawing.Size(220, 24)
        Me.TabPage7.Controls.Add(Me.Blister_Caps)
        Dim Cap_Med_Formatting As New System.Windows.Forms.Label() With {.Text = "Med Formatting", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(8, 40)}
        Me.TabPage7.Controls.Add(Cap_Med_Formatting)
        Me.Med_Formatting.Location = New System.Drawing.Point(168, 38)
        Me.Med_Formatting.Size = New System.Drawing.Size(220, 24)
        Me.TabPage7.Controls.Add(Me.Med_Formatting)
        Me.Max_Pills_Txt.Location = New System.Drawing.Point(398, 38)
        Me.Max_Pills_Txt.Size = New System.Drawing.Size(170, 20)
        Me.TabPage7.Controls.Add(Me.Max_Pills_Txt)
        Me.Total_Pill_Qty.Location = New System.Drawing.Point(578, 38)
        Me.Total_Pill_Qty.Size = New System.Drawing.Size(260, 22)
        Me.TabPage7.Controls.Add(Me.Total_Pill_Qty)
        Me.Label_Preview.Location = New System.Drawing.Point(848, 38)
        Me.Label_Preview.Size = New System.Drawing.Size(150, 26)
        Me.TabPage7.Controls.Add(Me.Label_Preview)
        Me.Blister_Preview.Location = New System.Drawing.Point(8, 70)
        Me.Blister_Preview.Size = New System.Drawing.Size(150, 26)
        Me.TabPage7.Controls.Add(Me.Blister_Preview)
        Dim Cap_Date_Format As New System.Windows.Forms.Label() With {.Text = "Date Format", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(168, 72)}
        Me.TabPage7.Controls.Add(Cap_Date_Format)
        Me.Date_Format.Location = New System.Drawing.Point(328, 70)
        Me.Date_Format.Size = New System.Drawing.Size(220, 24)
        Me.TabPage7.Controls.Add(Me.Date_Format)
        Me.Cells_Batch.Location = New System.Drawing.Point(558, 70)
        Me.Cells_Batch.Size = New System.Drawing.Size(260, 22)
        Me.TabPage7.Controls.Add(Me.Cells_Batch)
        Me.Cells_Expiry.Location = New System.Drawing.Point(828, 70)
        Me.Cells_Expiry.Size = New System.Drawing.Size(260, 22)
        Me.TabPage7.Controls.Add(Me.Cells_Expiry)
        Dim Cap_Expiry_PRN As New System.Windows.Forms.Label() With {.Text = "Expiry PRN", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(8, 104)}
        Me.TabPage7.Controls.Add(Cap_Expiry_PRN)
        Me.Expiry_PRN.Location = New System.Drawing.Point(168, 102)
        Me.Expiry_PRN.Size = New System.Drawing.Size(90, 22)
        Me.TabPage7.Controls.Add(Me.Expiry_PRN)
        Me.Cells_Imprint.Location = New System.Drawing.Point(268, 102)
        Me.Cells_Imprint.Size = New System.Drawing.Size(260, 22)
        Me.TabPage7.Controls.Add(Me.Cells_Imprint)
        Me.Cells_Mfg.Location = New System.Drawing.Point(538, 102)
        Me.Cells_Mfg.Size = New System.Drawing.Size(260, 22)
        Me.TabPage7.Controls.Add(Me.Cells_Mfg)
        Dim Cap_Blister_Limit_Meds As New System.Windows.Forms.Label() With {.Text = "Blister Limit Meds", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(808, 104)}
        Me.TabPage7.Controls.Add(Cap_Blister_Limit_Meds)
        Me.Blister_Limit_Meds.Location = New System.Drawing.Point(968, 102)
        Me.Blister_Limit_Meds.Size = New System.Drawing.Size(90, 22)
        Me.TabPage7.Controls.Add(Me.Blister_Limit_Meds)
        Me.Cells_RX.Location = New System.Drawing.Point(8, 130)
        Me.Cells_RX.Size = New System.Drawing.Size(260, 22)
        Me.TabPage7.Controls.Add(Me.Cells_RX)
        Me.Cells_Photo.Location = New System.Drawing.Point(278, 130)
        Me.Cells_Photo.Size = New System.Drawing.Size(260, 22)
        Me.TabPage7.Controls.Add(Me.Cells_Photo)
        Me.Cells_Instr.Location = New System.Drawing.Point(548, 130)
        Me.Cells_Instr.Size = New System.Drawing.Size(260, 22)
        Me.TabPage7.Controls.Add(Me.Cells_Instr)
        Dim Cap_Expiry_Calc_Date As New System.Windows.Forms.Label() With {.Text = "Expiry Calc Date", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(8, 160)}
        Me.TabPage7.Controls.Add(Cap_Expiry_Calc_Date)
        Me.Expiry_Calc_Date.Location = New System.Drawing.Point(168, 158)
        Me.Expiry_Calc_Date.Size = New System.Drawing.Size(220, 24)
        Me.TabPage7.Controls.Add(Me.Expiry_Calc_Date)
        Me.Cell_Numbers.Location = New System.Drawing.Point(398, 158)
        Me.Cell_Numbers.Size = New System.Drawing.Size(260, 22)
        Me.TabPage7.Controls.Add(Me.Cell_Numbers)
        Me.Cells_Presc.Location = New System.Drawing.Point(668, 158)
        Me.Cells_Presc.Size = New System.Drawing.Size(260, 22)
        Me.TabPage7.Controls.Add(Me.Cells_Presc)
        Me.Video_Expiry.Location = New System.Drawing.Point(938, 158)
        Me.Video_Expiry.Size = New System.Drawing.Size(20, 20)
        Me.TabPage7.Controls.Add(Me.Video_Expiry)
        Me.Video_Date_Format.Location = New System.Drawing.Point(968, 158)
        Me.Video_Date_Format.Size = New System.Drawing.Size(20, 20)
        Me.TabPage7.Controls.Add(Me.Video_Date_Format)
        Me.Video_Blister_Format.Location = New System.Drawing.Point(998, 158)
        Me.Video_Blister_Format.Size = New System.Drawing.Size(20, 20)
        Me.TabPage7.Controls.Add(Me.Video_Blister_Format)
        Me.Extra_Blister_Info1.Location = New System.Drawing.Point(1028, 158)
        Me.Extra_Blister_Info1.Size = New System.Drawing.Size(20, 20)
        Me.TabPage7.Controls.Add(Me.Extra_Blister_Info1)
        Me.Extra_Blister_Info2.Location = New System.Drawing.Point(1058, 158)
        Me.Extra_Blister_Info2.Size = New System.Drawing.Size(20, 20)
        Me.TabPage7.Controls.Add(Me.Extra_Blister_Info2)
        Dim Cap_BlisterFont As New System.Windows.Forms.Label() With {.Text = "Blister Font", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(8, 190)}
        Me.TabPage7.Controls.Add(Cap_BlisterFont)
        Me.BlisterFont.Location = New System.Drawing.Point(168, 188)
        Me.BlisterFont.Size = New System.Drawing.Size(220, 24)
        Me.TabPage7.Controls.Add(Me.BlisterFont)
        Me.PictureBox9.Location = New System.Drawing.Point(398, 188)
        Me.PictureBox9.Size = New System.Drawing.Size(20, 20)
        Me.TabPage7.Controls.Add(Me.PictureBox9)
        Me.Video_Font_Width.Location = New System.Drawing.Point(428, 188)
        Me.Video_Font_Width.Size = New System.Drawing.Size(20, 20)
        Me.TabPage7.Controls.Add(Me.Video_Font_Width)
        Me.Expiry_GroupBox.Location = New System.Drawing.Point(458, 188)
        Me.Expiry_GroupBox.Size = New System.Drawing.Size(220, 122)
        Me.TabPage7.Controls.Add(Me.Expiry_GroupBox)
        Me.Expiry_GroupBox2.Location = New System.Drawing.Point(688, 188)
        Me.Expiry_GroupBox2.Size = New System.Drawing.Size(220, 122)
        Me.TabPage7.Controls.Add(Me.Expiry_GroupBox2)
        RG_Panel1.Location = New System.Drawing.Point(8, 316)
        RG_Panel1.Size = New System.Drawing.Size(220, 98)
        Me.TabPage7.Controls.Add(RG_Panel1)
        RG_Panel4.Location = New System.Drawing.Point(238, 316)
        RG_Panel4.Size = New System.Drawing.Size(220, 98)
        Me.TabPage7.Controls.Add(RG_Panel4)
        Me.Force_Opt.Location = New System.Drawing.Point(8, 20)
        Me.Force_Opt.Size = New System.Drawing.Size(200, 22)
        Me.GroupBox10.Controls.Add(Me.Force_Opt)
        Me.Force_1_Line.Location = New System.Drawing.Point(8, 44)
        Me.Force_1_Line.Size = New System.Drawing.Size(200, 22)
        Me.GroupBox10.Controls.Add(Me.Force_1_Line)
        Me.Force_2_Lines.Location = New System.Drawing.Point(8, 68)
        Me.Force_2_Lines.Size = New System.Drawing.Size(200, 22)
        Me.GroupBox10.Controls.Add(Me.Force_2_Lines)
        Me.Int_Time_Nothing.Location = New System.Drawing.Point(8, 8)
        Me.Int_Time_Nothing.Size = New System.Drawing.Size(200, 22)
        RG_Panel1.Controls.Add(Me.Int_Time_Nothing)
        Me.Int_Time_Text.Location = New System.Drawing.Point(8, 32)
        Me.Int_Time_Text.Size = New System.Drawing.Size(200, 22)
        RG_Panel1.Controls.Add(Me.Int_Time_Text)
        Me.Int_Time_Icon.Location = New System.Drawing.Point(8, 56)
        Me.Int_Time_Icon.Size = New System.Drawing.Size(200, 22)
        RG_Panel1.Controls.Add(Me.Int_Time_Icon)
        Me.QM_PRN_Cell_Numbers.Location = New System.Drawing.Point(8, 8)
        Me.QM_PRN_Cell_Numbers.Size = New System.Drawing.Size(20, 20)
        Me.TabPage18.Controls.Add(Me.QM_PRN_Cell_Numbers)
        Me.QM_PRN_ALL_Cells.Location = New System.Drawing.Point(38, 8)
        Me.QM_PRN_ALL_Cells.Size = New System.Drawing.Size(20, 20)
        Me.TabPage18.Controls.Add(Me.QM_PRN_ALL_Cells)
        Me.PRN_28.Location = New System.Drawing.Point(68, 8)
        Me.PRN_28.Size = New System.Drawing.Size(260, 22)
        Me.TabPage18.Controls.Add(Me.PRN_28)
        Me.PRN_Num.Location = New System.Drawing.Point(338, 8)
        Me.PRN_Num.Size = New System.Drawing.Size(260, 22)
        Me.TabPage18.Controls.Add(Me.PRN_Num)
        Me.GroupBox38.Location = New System.Drawing.Point(608, 8)
        Me.GroupBox38.Size = New System.Drawing.Size(220, 74)
        Me.TabPage18.Controls.Add(Me.GroupBox38)
        Me.QM_PRN_Number_Seq.Location = New System.Drawing.Point(838, 8)
        Me.QM_PRN_Number_Seq.Size = New System.Drawing.Size(20, 20)
        Me.TabPage18.Controls.Add(Me.QM_PRN_Number_Seq)
        Me.QM_PRN_Instr_ASIS.Location = New System.Drawing.Point(868, 8)
        Me.QM_PRN_Instr_ASIS.Size = New System.Drawing.Size(20, 20)
        Me.TabPage18.Controls.Add(Me.QM_PRN_Instr_ASIS)
        Me.PRN_Asis_Desc.Location = New System.Drawing.Point(8, 88)
        Me.PRN_Asis_Desc.Size = New System.Drawing.Size(260, 22)
        Me.TabPage18.Controls.Add(Me.PRN_Asis_Desc)
        Me.PRN_STD_Hdr.Location = New System.Drawing.Point(278, 88)
        Me.PRN_STD_Hdr.Size = New System.Drawing.Size(260, 22)
        Me.TabPage18.Controls.Add(Me.PRN_STD_Hdr)
        Me.PRN_Preview_Button.Location = New System.Drawing.Point(548, 88)
        Me.PRN_Preview_Button.Size = New System.Drawing.Size(150, 26)
        Me.TabPage18.Controls.Add(Me.PRN_Preview_Button)
        Me.Video_PRN.Location = New System.Drawing.Point(708, 88)
        Me.Video_PRN.Size = New System.Drawing.Size(20, 20)
        Me.TabPage18.Controls.Add(Me.Video_PRN)
        Me.GroupBox39.Location = New System.Drawing.Point(738, 88)
        Me.GroupBox39.Size = New System.Drawing.Size(220, 218)
        Me.TabPage18.Controls.Add(Me.GroupBox39)
        Dim Cap_Reprint_Retention As New System.Windows.Forms.Label() With {.Text = "Reprint Retention", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(8, 10)}
        Me.TabPage34.Controls.Add(Cap_Reprint_Retention)
        Me.Reprint_Retention.Location = New System.Drawing.Point(168, 8)
        Me.Reprint_Retention.Size = New System.Drawing.Size(90, 22)
        Me.TabPage34.Controls.Add(Me.Reprint_Retention)
        Me.QM_Retention.Location = New System.Drawing.Point(268, 8)
        Me.QM_Retention.Size = New System.Drawing.Size(20, 20)
        Me.TabPage34.Controls.Add(Me.QM_Retention)
        Dim Cap_Backup_HIstory As New System.Windows.Forms.Label() With {.Text = "Backup HIstory", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(298, 10)}
        Me.TabPage34.Controls.Add(Cap_Backup_HIstory)
        Me.Backup_HIstory.Location = New System.Drawing.Point(458, 8)
        Me.Backup_HIstory.Size = New System.Drawing.Size(220, 24)
        Me.TabPage34.Controls.Add(Me.Backup_HIstory)
        Me.History_Details.Location = New System.Drawing.Point(688, 8)
        Me.History_Details.Size = New System.Drawing.Size(150, 26)
        Me.TabPage34.Controls.Add(Me.History_Details)
        Me.QM_Archive.Location = New System.Drawing.Point(848, 8)
        Me.QM_Archive.Size = New System.Drawing.Size(20, 20)
        Me.TabPage34.Controls.Add(Me.QM_Archive)
        Dim Cap_Archive_Period As New System.Windows.Forms.Label() With {.Text = "Archive Period", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(8, 42)}
        Me.TabPage34.Controls.Add(Cap_Archive_Period)
        Me.Archive_Period.Location = New System.Drawing.Point(168, 40)
        Me.Archive_Period.Size = New System.Drawing.Size(220, 24)
        Me.TabPage34.Controls.Add(Me.Archive_Period)
        Me.Video_Backup.Location = New System.Drawing.Point(398, 40)
        Me.Video_Backup.Size = New System.Drawing.Size(20, 20)
        Me.TabPage34.Controls.Add(Me.Video_Backup)
        Me.Backup_Copies.Location = New System.Drawing.Point(428, 40)
        Me.Backup_Copies.Size = New System.Drawing.Size(170, 20)
        Me.TabPage34.Controls.Add(Me.Backup_Copies)
        Me.Backup_Folder.Location = New System.Drawing.Point(608, 40)
        Me.Backup_Folder.Size = New System.Drawing.Size(170, 20)
        Me.TabPage34.Controls.Add(Me.Backup_Folder)
        Me.Backup_Time.Location = New System.Drawing.Point(788, 40)
        Me.Backup_Time.Size = New System.Drawing.Size(170, 20)
        Me.TabPage34.Controls.Add(Me.Backup_Time)
        Me.Backup_Frequency.Location = New System.Drawing.Point(8, 70)
        Me.Backup_Frequency.Size = New System.Drawing.Size(170, 20)
        Me.TabPage34.Controls.Add(Me.Backup_Frequency)
        Me.Backup_change.Location = New System.Drawing.Point(188, 70)
        Me.Backup_change.Size = New System.Drawing.Size(150, 26)
        Me.TabPage34.Controls.Add(Me.Backup_change)
        Me.QM_Force_DB_Desc.Location = New System.Drawing.Point(8, 8)
        Me.QM_Force_DB_Desc.Size = New System.Drawing.Size(20, 20)
        Me.TabPage17.Controls.Add(Me.QM_Force_DB_Desc)
        Me.QM_Compressed.Location = New System.Drawing.Point(38, 8)
        Me.QM_Compressed.Size = New System.Drawing.Size(20, 20)
        Me.TabPage17.Controls.Add(Me.QM_Compressed)
        Me.QM_Split_MOT.Location = New System.Drawing.Point(68, 8)
        Me.QM_Split_MOT.Size = New System.Drawing.Size(20, 20)
        Me.TabPage17.Controls.Add(Me.QM_Split_MOT)
        Me.QM_Header_Format.Location = New System.Drawing.Point(98, 8)
        Me.QM_Header_Format.Size = New System.Drawing.Size(20, 20)
        Me.TabPage17.Controls.Add(Me.QM_Header_Format)
        Me.QM_MOnthly_Fill.Location = New System.Drawing.Point(128, 8)
        Me.QM_MOnthly_Fill.Size = New System.Drawing.Size(20, 20)
        Me.TabPage17.Controls.Add(Me.QM_MOnthly_Fill)
        Me.QM_Non_Contigu.Location = New System.Drawing.Point(158, 8)
        Me.QM_Non_Contigu.Size = New System.Drawing.Size(20, 20)
        Me.TabPage17.Controls.Add(Me.QM_Non_Contigu)
        Me.Video_2D_eMAR.Location = New System.Drawing.Point(188, 8)
        Me.Video_2D_eMAR.Size = New System.Drawing.Size(20, 20)
        Me.TabPage17.Controls.Add(Me.Video_2D_eMAR)
        Me.Video_Header.Location = New System.Drawing.Point(218, 8)
        Me.Video_Header.Size = New System.Drawing.Size(20, 20)
        Me.TabPage17.Controls.Add(Me.Video_Header)
        Me.Video_Serial.Location = New System.Drawing.Point(248, 8)
        Me.Video_Serial.Size = New System.Drawing.Size(20, 20)
        Me.TabPage17.Controls.Add(Me.Video_Serial)
        Me.Video_Label_Bottom.Location = New System.Drawing.Point(278, 8)
        Me.Video_Label_Bottom.Size = New System.Drawing.Size(20, 20)
        Me.TabPage17.Controls.Add(Me.Video_Label_Bottom)
        Me.Video_Header_Cust.Location = New System.Drawing.Point(308, 8)
        Me.Video_Header_Cust.Size = New System.Drawing.Size(20, 20)
        Me.TabPage17.Controls.Add(Me.Video_Header_Cust)
        Me.Video_Compressed.Location = New System.Drawing.Point(338, 8)
        Me.Video_Compressed.Size = New System.Drawing.Size(20, 20)
        Me.TabPage17.Controls.Add(Me.Video_Compressed)
        Me.Video_MOT.Location = New System.Drawing.Point(368, 8)
        Me.Video_MOT.Size = New System.Drawing.Size(20, 20)
        Me.TabPage17.Controls.Add(Me.Video_MOT)
        Me.Video_Font_Width2.Location = New System.Drawing.Point(398, 8)
        Me.Video_Font_Width2.Size = New System.Drawing.Size(20, 20)
        Me.TabPage17.Controls.Add(Me.Video_Font_Width2)
        Me.PRN_Num_Static.Location = New System.Drawing.Point(8, 20)
        Me.PRN_Num_Static.Size = New System.Drawing.Size(200, 22)
        Me.GroupBox38.Controls.Add(Me.PRN_Num_Static)
        Me.PRN_Num_Cont.Location = New System.Drawing.Point(8, 44)
        Me.PRN_Num_Cont.Size = New System.Drawing.Size(200, 22)
        Me.GroupBox38.Controls.Add(Me.PRN_Num_Cont)
        Me.PRN_Num_Order_LRT.Location = New System.Drawing.Point(8, 20)
        Me.PRN_Num_Order_LRT.Size = New System.Drawing.Size(200, 22)
        Me.GroupBox39.Controls.Add(Me.PRN_Num_Order_LRT)
        Me.PRN_Num_Order_RLT.Location = New System.Drawing.Point(8, 44)
        Me.PRN_Num_Order_RLT.Size = New System.Drawing.Size(200, 22)
        Me.GroupBox39.Controls.Add(Me.PRN_Num_Order_RLT)
        Me.PRN_Num_Order_BUR.Location = New System.Drawing.Point(8, 68)
        Me.PRN_Num_Order_BUR.Size = New System.Drawing.Size(200, 22)
        Me.GroupBox39.Controls.Add(Me.PRN_Num_Order_BUR)
        Me.PRN_Num_Order_TDL.Location = New System.Drawing.Point(8, 92)
        Me.PRN_Num_Order_TDL.Size = New System.Drawing.Size(200, 22)
        Me.GroupBox39.Controls.Add(Me.PRN_Num_Order_TDL)
        Me.PRN_Num_Order_LRB.Location = New System.Drawing.Point(8, 116)
        Me.PRN_Num_Order_LRB.Size = New System.Drawing.Size(200, 22)
        Me.GroupBox39.Controls.Add(Me.PRN_Num_Order_LRB)
        Me.PRN_Num_Order_TDR.Location = New System.Drawing.Point(8, 140)
        Me.PRN_Num_Order_TDR.Size = New System.Drawing.Size(200, 22)
        Me.GroupBox39.Controls.Add(Me.PRN_Num_Order_TDR)
        Me.PRN_Num_Order_BUL.Location = New System.Drawing.Point(8, 164)
        Me.PRN_Num_Order_BUL.Size = New System.Drawing.Size(200, 22)
        Me.GroupBox39.Controls.Add(Me.PRN_Num_Order_BUL)
        Me.PRN_Num_Order_RLB.Location = New System.Drawing.Point(8, 188)
        Me.PRN_Num_Order_RLB.Size = New System.Drawing.Size(200, 22)
        Me.GroupBox39.Controls.Add(Me.PRN_Num_Order_RLB)
        Me.Remove_Intake.Location = New System.Drawing.Point(8, 8)
        Me.Remove_Intake.Size = New System.Drawing.Size(150, 26)
        Me.TabPage8.Controls.Add(Me.Remove_Intake)
        Me.New_Intake_Button.Location = New System.Drawing.Point(168, 8)
        Me.New_Intake_Button.Size = New System.Drawing.Size(150, 26)
        Me.TabPage8.Controls.Add(Me.New_Intake_Button)
        Dim Cap_Intake_Name As New System.Windows.Forms.Label() With {.Text = "Intake Name", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(328, 10)}
        Me.TabPage8.Controls.Add(Cap_Intake_Name)
        Me.Intake_Name.Location = New System.Drawing.Point(488, 8)
        Me.Intake_Name.Size = New System.Drawing.Size(220, 24)
        Me.TabPage8.Controls.Add(Me.Intake_Name)
        Me.Color_Select.Location = New System.Drawing.Point(718, 8)
        Me.Color_Select.Size = New System.Drawing.Size(150, 26)
        Me.TabPage8.Controls.Add(Me.Color_Select)
        Me.Color_Std.Location = New System.Drawing.Point(8, 40)
        Me.Color_Std.Size = New System.Drawing.Size(260, 22)
        Me.TabPage8.Controls.Add(Me.Color_Std)
        Me.Color_PRN.Location = New System.Drawing.Point(278, 40)
        Me.Color_PRN.Size = New System.Drawing.Size(260, 22)
        Me.TabPage8.Controls.Add(Me.Color_PRN)
        Me.Color_Compress.Location = New System.Drawing.Point(548, 40)
        Me.Color_Compress.Size = New System.Drawing.Size(260, 22)
        Me.TabPage8.Controls.Add(Me.Color_Compress)
        Me.Color_Reports.Location = New System.Drawing.Point(818, 40)
        Me.Color_Reports.Size = New System.Drawing.Size(260, 22)
        Me.TabPage8.Controls.Add(Me.Color_Reports)
        Me.Choose_Icons.Location = New System.Drawing.Point(8, 68)
        Me.Choose_Icons.Size = New System.Drawing.Size(150, 26)
        Me.TabPage8.Controls.Add(Me.Choose_Icons)
        Me.QM_Limit_Color.Location = New System.Drawing.Point(168, 68)
        Me.QM_Limit_Color.Size = New System.Drawing.Size(20, 20)
        Me.TabPage8.Controls.Add(Me.QM_Limit_Color)
        Me.Color_Limited.Location = New System.Drawing.Point(198, 68)
        Me.Color_Limited.Size = New System.Drawing.Size(260, 22)
        Me.TabPage8.Controls.Add(Me.Color_Limited)
        Me.HS_LD.Location = New System.Drawing.Point(468, 68)
        Me.HS_LD.Size = New System.Drawing.Size(170, 20)
        Me.TabPage8.Controls.Add(Me.HS_LD)
        Me.SP_LD.Location = New System.Drawing.Point(648, 68)
        Me.SP_LD.Size = New System.Drawing.Size(170, 20)
        Me.TabPage8.Controls.Add(Me.SP_LD)
        Me.PM_LD.Location = New System.Drawing.Point(828, 68)
        Me.PM_LD.Size = New System.Drawing.Size(170, 20)
        Me.TabPage8.Controls.Add(Me.PM_LD)
        Me.AM_LD.Location = New System.Drawing.Point(8, 100)
        Me.AM_LD.Size = New System.Drawing.Size(170, 20)
        Me.TabPage8.Controls.Add(Me.AM_LD)
        Me.HS_SD.Location = New System.Drawing.Point(188, 100)
        Me.HS_SD.Size = New System.Drawing.Size(170, 20)
        Me.TabPage8.Controls.Add(Me.HS_SD)
        Me.SP_SD.Location = New System.Drawing.Point(368, 100)
        Me.SP_SD.Size = New System.Drawing.Size(170, 20)
        Me.TabPage8.Controls.Add(Me.SP_SD)
        Me.PM_SD.Location = New System.Drawing.Point(548, 100)
        Me.PM_SD.Size = New System.Drawing.Size(170, 20)
        Me.TabPage8.Controls.Add(Me.PM_SD)
        Me.AM_SD.Location = New System.Drawing.Point(728, 100)
        Me.AM_SD.Size = New System.Drawing.Size(170, 20)
        Me.TabPage8.Controls.Add(Me.AM_SD)
        Me.AM_Start.Location = New System.Drawing.Point(908, 100)
        Me.AM_Start.Size = New System.Drawing.Size(170, 20)
        Me.TabPage8.Controls.Add(Me.AM_Start)
        Me.PM_Start.Location = New System.Drawing.Point(8, 126)
        Me.PM_Start.Size = New System.Drawing.Size(170, 20)
        Me.TabPage8.Controls.Add(Me.PM_Start)
        Me.Ev_Start.Location = New System.Drawing.Point(188, 126)
        Me.Ev_Start.Size = New System.Drawing.Size(170, 20)
        Me.TabPage8.Controls.Add(Me.Ev_Start)
        Me.Bed_Start.Location = New System.Drawing.Point(368, 126)
        Me.Bed_Start.Size = New System.Drawing.Size(170, 20)
        Me.TabPage8.Controls.Add(Me.Bed_Start)
        Me.Intake_Color_Set.Location = New System.Drawing.Point(548, 126)
        Me.Intake_Color_Set.Size = New System.Drawing.Size(170, 20)
        Me.TabPage8.Controls.Add(Me.Intake_Color_Set)
        Me.Default_Intake.Location = New System.Drawing.Point(728, 126)
        Me.Default_Intake.Size = New System.Drawing.Size(170, 20)
        Me.TabPage8.Controls.Add(Me.Default_Intake)
        Me.Update_Intake_Btn.Location = New System.Drawing.Point(908, 126)
        Me.Update_Intake_Btn.Size = New System.Drawing.Size(150, 26)
        Me.TabPage8.Controls.Add(Me.Update_Intake_Btn)
        Me.Video_Intake.Location = New System.Drawing.Point(1068, 126)
        Me.Video_Intake.Size = New System.Drawing.Size(20, 20)
        Me.TabPage8.Controls.Add(Me.Video_Intake)
        Me.Serial_Short.Location = New System.Drawing.Point(8, 20)
        Me.Serial_Short.Size = New System.Drawing.Size(200, 22)
        Me.Serial_GroupBox1.Controls.Add(Me.Serial_Short)
        Me.Serial_Long.Location = New System.Drawing.Point(8, 44)
        Me.Serial_Long.Size = New System.Drawing.Size(200, 22)
        Me.Serial_GroupBox1.Controls.Add(Me.Serial_Long)
        Me.Serial_Continuous.Location = New System.Drawing.Point(8, 20)
        Me.Serial_Continuous.Size = New System.Drawing.Size(200, 22)
        Me.Serial_GroupBox2.Controls.Add(Me.Serial_Continuous)
        Me.Serial_Random.Location = New System.Drawing.Point(8, 44)
        Me.Serial_Random.Size = New System.Drawing.Size(200, 22)
        Me.Serial_GroupBox2.Controls.Add(Me.Serial_Random)
        Me.Compress_Calendar.Location = New System.Drawing.Point(8, 20)
        Me.Compress_Calendar.Size = New System.Drawing.Size(200, 22)
        Me.Compress_GroupBox.Controls.Add(Me.Compress_Calendar)
        Me.Compress_Column.Location = New System.Drawing.Point(8, 44)
        Me.Compress_Column.Size = New System.Drawing.Size(200, 22)
        Me.Compress_GroupBox.Controls.Add(Me.Compress_Column)
        Me.Why_OK_Not_Enabled.Location = New System.Drawing.Point(8, 8)
        Me.Why_OK_Not_Enabled.Size = New System.Drawing.Size(20, 20)
        Me.TabPage6.Controls.Add(Me.Why_OK_Not_Enabled)
        Me.QM_Manual_Always_Import.Location = New System.Drawing.Point(38, 8)
        Me.QM_Manual_Always_Import.Size = New System.Drawing.Size(20, 20)
        Me.TabPage6.Controls.Add(Me.QM_Manual_Always_Import)
        Me.Always_Import.Location = New System.Drawing.Point(68, 8)
        Me.Always_Import.Size = New System.Drawing.Size(260, 22)
        Me.TabPage6.Controls.Add(Me.Always_Import)
        Me.QM_Auto_Capture.Location = New System.Drawing.Point(338, 8)
        Me.QM_Auto_Capture.Size = New System.Drawing.Size(20, 20)
        Me.TabPage6.Controls.Add(Me.QM_Auto_Capture)
        Dim Cap_Error_View_Mode As New System.Windows.Forms.Label() With {.Text = "Error View Mode", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(368, 10)}
        Me.TabPage6.Controls.Add(Cap_Error_View_Mode)
        Me.Error_View_Mode.Location = New System.Drawing.Point(528, 8)
        Me.Error_View_Mode.Size = New System.Drawing.Size(220, 24)
        Me.TabPage6.Controls.Add(Me.Error_View_Mode)
        Me.GB_eMAR_Cie.Location = New System.Drawing.Point(758, 8)
        Me.GB_eMAR_Cie.Size = New System.Drawing.Size(220, 170)
        Me.TabPage6.Controls.Add(Me.GB_eMAR_Cie)
        Me.QM_Zentaza_eMAR.Location = New System.Drawing.Point(988, 8)
        Me.QM_Zentaza_eMAR.Size = New System.Drawing.Size(20, 20)
        Me.TabPage6.Controls.Add(Me.QM_Zentaza_eMAR)
        Me.QM_Manual_Synchro.Location = New System.Drawing.Point(1018, 8)
        Me.QM_Manual_Synchro.Size = New System.Drawing.Size(20, 20)
        Me.TabPage6.Controls.Add(Me.QM_Manual_Synchro)
        Me.Man_Int_Synchro.Location = New System.Drawing.Point(8, 184)
        Me.Man_Int_Synchro.Size = New System.Drawing.Size(260, 22)
        Me.TabPage6.Controls.Add(Me.Man_Int_Synchro)
        Me.USE_Ptl.Location = New System.Drawing.Point(278, 184)
        Me.USE_Ptl.Size = New System.Drawing.Size(260, 22)
        Me.TabPage6.Controls.Add(Me.USE_Ptl)
        Me.ACC_Path_Clear.Location = New System.Drawing.Point(548, 184)
        Me.ACC_Path_Clear.Size = New System.Drawing.Size(150, 26)
        Me.TabPage6.Controls.Add(Me.ACC_Path_Clear)
        Dim Cap_ACC_Path As New System.Windows.Forms.Label() With {.Text = "ACC Path", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(708, 186)}
        Me.TabPage6.Controls.Add(Cap_ACC_Path)
        Me.ACC_Path.Location = New System.Drawing.Point(868, 184)
        Me.ACC_Path.Size = New System.Drawing.Size(220, 22)
        Me.TabPage6.Controls.Add(Me.ACC_Path)
        Me.ACC_Path_Choose.Location = New System.Drawing.Point(8, 216)
        Me.ACC_Path_Choose.Size = New System.Drawing.Size(150, 26)
        Me.TabPage6.Controls.Add(Me.ACC_Path_Choose)
        Me.ACC_PAth_Lbl.Location = New System.Drawing.Point(168, 216)
        Me.ACC_PAth_Lbl.Size = New System.Drawing.Size(170, 20)
        Me.TabPage6.Controls.Add(Me.ACC_PAth_Lbl)
        Me.Extract_CLear.Location = New System.Drawing.Point(348, 216)
        Me.Extract_CLear.Size = New System.Drawing.Size(150, 26)
        Me.TabPage6.Controls.Add(Me.Extract_CLear)
        Me.PhServ_Dups.Location = New System.Drawing.Point(508, 216)
        Me.PhServ_Dups.Size = New System.Drawing.Size(260, 22)
        Me.TabPage6.Controls.Add(Me.PhServ_Dups)
        Dim Cap_interface_name As New System.Windows.Forms.Label() With {.Text = "interface name", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(8, 250)}
        Me.TabPage6.Controls.Add(Cap_interface_name)
        Me.interface_name.Location = New System.Drawing.Point(168, 248)
        Me.interface_name.Size = New System.Drawing.Size(220, 24)
        Me.TabPage6.Controls.Add(Me.interface_name)
        Dim Cap_ExtractFileName As New System.Windows.Forms.Label() With {.Text = "Extract File Name", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(398, 250)}
        Me.TabPage6.Controls.Add(Cap_ExtractFileName)
        Me.ExtractFileName.Location = New System.Drawing.Point(558, 248)
        Me.ExtractFileName.Size = New System.Drawing.Size(220, 22)
        Me.TabPage6.Controls.Add(Me.ExtractFileName)
        Me.ExtractFileDialog_Button.Location = New System.Drawing.Point(788, 248)
        Me.ExtractFileDialog_Button.Size = New System.Drawing.Size(150, 26)
        Me.TabPage6.Controls.Add(Me.ExtractFileDialog_Button)
        Me.Video_Extract_Mode.Location = New System.Drawing.Point(948, 248)
        Me.Video_Extract_Mode.Size = New System.Drawing.Size(20, 20)
        Me.TabPage6.Controls.Add(Me.Video_Extract_Mode)
        Me.Use_Old_Import.Location = New System.Drawing.Point(8, 280)
        Me.Use_Old_Import.Size = New System.Drawing.Size(260, 22)
        Me.TabPage6.Controls.Add(Me.Use_Old_Import)
        Me.Talvoria.Location = New System.Drawing.Point(278, 280)
        Me.Talvoria.Size = New System.Drawing.Size(260, 22)
        Me.TabPage6.Controls.Add(Me.Talvoria)
        RG_Panel12.Location = New System.Drawing.Point(548, 280)
        RG_Panel12.Size = New System.Drawing.Size(220, 122)
        Me.TabPage6.Controls.Add(RG_Panel12)
        Me.Expiry_Cell_PRN.Location = New System.Drawing.Point(8, 20)
        Me.Expiry_Cell_PRN.Size = New System.Drawing.Size(200, 22)
        Me.Expiry_GroupBox.Controls.Add(Me.Expiry_Cell_PRN)
        Me.Expiry_Cell_STD.Location = New System.Drawing.Point(8, 44)
        Me.Expiry_Cell_STD.Size = New System.Drawing.Size(200, 22)
        Me.Expiry_GroupBox.Controls.Add(Me.Expiry_Cell_STD)
        Me.Expiry_Cell_Both.Location = New System.Drawing.Point(8, 68)
        Me.Expiry_Cell_Both.Size = New System.Drawing.Size(200, 22)
        Me.Expiry_GroupBox.Controls.Add(Me.Expiry_Cell_Both)
        Me.Expiry_Cell_None.Location = New System.Drawing.Point(8, 92)
        Me.Expiry_Cell_None.Size = New System.Drawing.Size(200, 22)
        Me.Expiry_GroupBox.Controls.Add(Me.Expiry_Cell_None)
        Me.Expiry_Hdr_None.Location = New System.Drawing.Point(8, 20)
        Me.Expiry_Hdr_None.Size = New System.Drawing.Size(200, 22)
        Me.Expiry_GroupBox2.Controls.Add(Me.Expiry_Hdr_None)
        Me.Expiry_Hdr_Both.Location = New System.Drawing.Point(8, 44)
        Me.Expiry_Hdr_Both.Size = New System.Drawing.Size(200, 22)
        Me.Expiry_GroupBox2.Controls.Add(Me.Expiry_Hdr_Both)
        Me.Expiry_Hdr_PRN.Location = New System.Drawing.Point(8, 68)
        Me.Expiry_Hdr_PRN.Size = New System.Drawing.Size(200, 22)
        Me.Expiry_GroupBox2.Controls.Add(Me.Expiry_Hdr_PRN)
        Me.Expiry_Hdr_STD.Location = New System.Drawing.Point(8, 92)
        Me.Expiry_Hdr_STD.Size = New System.Drawing.Size(200, 22)
        Me.Expiry_GroupBox2.Controls.Add(Me.Expiry_Hdr_STD)
        Me.Extract_File_On_Demand.Location = New System.Drawing.Point(8, 8)
        Me.Extract_File_On_Demand.Size = New System.Drawing.Size(200, 22)
        RG_Panel12.Controls.Add(Me.Extract_File_On_Demand)
        Me.Auto_Capture.Location = New System.Drawing.Point(8, 32)
        Me.Auto_Capture.Size = New System.Drawing.Size(200, 22)
        RG_Panel12.Controls.Add(Me.Auto_Capture)
        Me.File_On_Demand.Location = New System.Drawing.Point(8, 56)
        Me.File_On_Demand.Size = New System.Drawing.Size(200, 22)
        RG_Panel12.Controls.Add(Me.File_On_Demand)
        Me.Terminal_Mode.Location = New System.Drawing.Point(8, 80)
        Me.Terminal_Mode.Size = New System.Drawing.Size(200, 22)
        RG_Panel12.Controls.Add(Me.Terminal_Mode)
        Me.SIG_Codes.Location = New System.Drawing.Point(8, 8)
        Me.SIG_Codes.Size = New System.Drawing.Size(900, 260)
        Me.SIG.Controls.Add(Me.SIG_Codes)
        Me.Rmv_SIG.Location = New System.Drawing.Point(918, 8)
        Me.Rmv_SIG.Size = New System.Drawing.Size(150, 26)
        Me.SIG.Controls.Add(Me.Rmv_SIG)
        Me.New_SIG_Btn.Location = New System.Drawing.Point(8, 274)
        Me.New_SIG_Btn.Size = New System.Drawing.Size(150, 26)
        Me.SIG.Controls.Add(Me.New_SIG_Btn)
        Me.Presc_RmvBtn.Location = New System.Drawing.Point(8, 8)
        Me.Presc_RmvBtn.Size = New System.Drawing.Size(150, 26)
        Me.Tab_Presc.Controls.Add(Me.Presc_RmvBtn)
        Me.Presc_NewBtn.Location = New System.Drawing.Point(168, 8)
        Me.Presc_NewBtn.Size = New System.Drawing.Size(150, 26)
        Me.Tab_Presc.Controls.Add(Me.Presc_NewBtn)
        Dim Cap_Presc_Phone As New System.Windows.Forms.Label() With {.Text = "Presc Phone", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(328, 10)}
        Me.Tab_Presc.Controls.Add(Cap_Presc_Phone)
        Me.Presc_Phone.Location = New System.Drawing.Point(488, 8)
        Me.Presc_Phone.Size = New System.Drawing.Size(220, 22)
        Me.Tab_Presc.Controls.Add(Me.Presc_Phone)
        Dim Cap_Presc_eMail As New System.Windows.Forms.Label() With {.Text = "Presc e Mail", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(718, 10)}
        Me.Tab_Presc.Controls.Add(Cap_Presc_eMail)
        Me.Presc_eMail.Location = New System.Drawing.Point(878, 8)
        Me.Presc_eMail.Size = New System.Drawing.Size(220, 22)
        Me.Tab_Presc.Controls.Add(Me.Presc_eMail)
        Dim Cap_Presc_St As New System.Windows.Forms.Label() With {.Text = "Presc St", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(8, 42)}
        Me.Tab_Presc.Controls.Add(Cap_Presc_St)
        Me.Presc_St.Location = New System.Drawing.Point(168, 40)
        Me.Presc_St.Size = New System.Drawing.Size(220, 24)
        Me.Tab_Presc.Controls.Add(Me.Presc_St)
        Dim Cap_Presc_Fax As New System.Windows.Forms.Label() With {.Text = "Presc Fax", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(398, 42)}
        Me.Tab_Presc.Controls.Add(Cap_Presc_Fax)
        Me.Presc_Fax.Location = New System.Drawing.Point(558, 40)
        Me.Presc_Fax.Size = New System.Drawing.Size(220, 22)
        Me.Tab_Presc.Controls.Add(Me.Presc_Fax)
        Dim Cap_Presc_LN As New System.Windows.Forms.Label() With {.Text = "Presc LN", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(8, 72)}
        Me.Tab_Presc.Controls.Add(Cap_Presc_LN)
        Me.Presc_LN.Location = New System.Drawing.Point(168, 70)
        Me.Presc_LN.Size = New System.Drawing.Size(220, 22)
        Me.Tab_Presc.Controls.Add(Me.Presc_LN)
        Dim Cap_Presc_Zip As New System.Windows.Forms.Label() With {.Text = "Presc Zip", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(398, 72)}
        Me.Tab_Presc.Controls.Add(Cap_Presc_Zip)
        Me.Presc_Zip.Location = New System.Drawing.Point(558, 70)
        Me.Presc_Zip.Size = New System.Drawing.Size(220, 22)
        Me.Tab_Presc.Controls.Add(Me.Presc_Zip)
        Dim Cap_Presc_City As New System.Windows.Forms.Label() With {.Text = "Presc City", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(8, 100)}
        Me.Tab_Presc.Controls.Add(Cap_Presc_City)
        Me.Presc_City.Location = New System.Drawing.Point(168, 98)
        Me.Presc_City.Size = New System.Drawing.Size(220, 22)
        Me.Tab_Presc.Controls.Add(Me.Presc_City)
        Dim Cap_Presc_Adr2 As New System.Windows.Forms.Label() With {.Text = "Presc Adr2", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(398, 100)}
        Me.Tab_Presc.Controls.Add(Cap_Presc_Adr2)
        Me.Presc_Adr2.Location = New System.Drawing.Point(558, 98)
        Me.Presc_Adr2.Size = New System.Drawing.Size(220, 22)
        Me.Tab_Presc.Controls.Add(Me.Presc_Adr2)
        Dim Cap_Presc_Adr1 As New System.Windows.Forms.Label() With {.Text = "Presc Adr1", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(8, 128)}
        Me.Tab_Presc.Controls.Add(Cap_Presc_Adr1)
        Me.Presc_Adr1.Location = New System.Drawing.Point(168, 126)
        Me.Presc_Adr1.Size = New System.Drawing.Size(220, 22)
        Me.Tab_Presc.Controls.Add(Me.Presc_Adr1)
        Dim Cap_Presc_FN As New System.Windows.Forms.Label() With {.Text = "Presc FN", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(398, 128)}
        Me.Tab_Presc.Controls.Add(Cap_Presc_FN)
        Me.Presc_FN.Location = New System.Drawing.Point(558, 126)
        Me.Presc_FN.Size = New System.Drawing.Size(220, 22)
        Me.Tab_Presc.Controls.Add(Me.Presc_FN)
        Dim Cap_Presc_Title As New System.Windows.Forms.Label() With {.Text = "Presc Title", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(8, 156)}
        Me.Tab_Presc.Controls.Add(Cap_Presc_Title)
        Me.Presc_Title.Location = New System.Drawing.Point(168, 154)
        Me.Presc_Title.Size = New System.Drawing.Size(220, 24)
        Me.Tab_Presc.Controls.Add(Me.Presc_Title)
        Dim Cap_Presc_State_Format As New System.Windows.Forms.Label() With {.Text = "Presc State Format", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(398, 156)}
        Me.Tab_Presc.Controls.Add(Cap_Presc_State_Format)
        Me.Presc_State_Format.Location = New System.Drawing.Point(558, 154)
        Me.Presc_State_Format.Size = New System.Drawing.Size(220, 24)
        Me.Tab_Presc.Controls.Add(Me.Presc_State_Format)
        Dim Cap_Presc_View_Format As New System.Windows.Forms.Label() With {.Text = "Presc View Format", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(8, 186)}
        Me.Tab_Presc.Controls.Add(Cap_Presc_View_Format)
        Me.Presc_View_Format.Location = New System.Drawing.Point(168, 184)
        Me.Presc_View_Format.Size = New System.Drawing.Size(220, 24)
        Me.Tab_Presc.Controls.Add(Me.Presc_View_Format)
        Dim Cap_Presc_FullName As New System.Windows.Forms.Label() With {.Text = "Prescriber", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(398, 186)}
        Me.Tab_Presc.Controls.Add(Cap_Presc_FullName)
        Me.Presc_FullName.Location = New System.Drawing.Point(558, 184)
        Me.Presc_FullName.Size = New System.Drawing.Size(220, 24)
        Me.Tab_Presc.Controls.Add(Me.Presc_FullName)
        Me.Pill_Photos_GB.Location = New System.Drawing.Point(8, 8)
        Me.Pill_Photos_GB.Size = New System.Drawing.Size(300, 100)
        Me.Pill_Photos_Tab.Controls.Add(Me.Pill_Photos_GB)
        Me.Use_Pill_Photos.Location = New System.Drawing.Point(318, 8)
        Me.Use_Pill_Photos.Size = New System.Drawing.Size(260, 22)
        Me.Pill_Photos_Tab.Controls.Add(Me.Use_Pill_Photos)
        Me.Photos_WebCam.Location = New System.Drawing.Point(588, 8)
        Me.Photos_WebCam.Size = New System.Drawing.Size(260, 22)
        Me.Pill_Photos_Tab.Controls.Add(Me.Photos_WebCam)
        Me.Photo_Coverage.Location = New System.Drawing.Point(858, 8)
        Me.Photo_Coverage.Size = New System.Drawing.Size(170, 20)
        Me.Pill_Photos_Tab.Controls.Add(Me.Photo_Coverage)
        Me.QuickMAR_eMAR.Location = New System.Drawing.Point(8, 20)
        Me.QuickMAR_eMAR.Size = New System.Drawing.Size(200, 22)
        Me.GB_eMAR_Cie.Controls.Add(Me.QuickMAR_eMAR)
        Me.ChartMeds_eMAR.Location = New System.Drawing.Point(8, 44)
        Me.ChartMeds_eMAR.Size = New System.Drawing.Size(200, 22)
        Me.GB_eMAR_Cie.Controls.Add(Me.ChartMeds_eMAR)
        Me.ACC_eMAR.Location = New System.Drawing.Point(8, 68)
        Me.ACC_eMAR.Size = New System.Drawing.Size(200, 22)
        Me.GB_eMAR_Cie.Controls.Add(Me.ACC_eMAR)
        Me.Cerner_eMAR.Location = New System.Drawing.Point(8, 92)
        Me.Cerner_eMAR.Size = New System.Drawing.Size(200, 22)
        Me.GB_eMAR_Cie.Controls.Add(Me.Cerner_eMAR)
        Me.AccuFlow_eMAR.Location = New System.Drawing.Point(8, 116)
        Me.AccuFlow_eMAR.Size = New System.Drawing.Size(200, 22)
        Me.GB_eMAR_Cie.Controls.Add(Me.AccuFlow_eMAR)
        Me.ECP_EMAR.Location = New System.Drawing.Point(8, 140)
        Me.ECP_EMAR.Size = New System.Drawing.Size(200, 22)
        Me.GB_eMAR_Cie.Controls.Add(Me.ECP_EMAR)
        Me.Add_Language.Location = New System.Drawing.Point(8, 8)
        Me.Add_Language.Size = New System.Drawing.Size(150, 26)
        Me.TabPage5.Controls.Add(Me.Add_Language)
        Dim Cap_Instr_Language As New System.Windows.Forms.Label() With {.Text = "Instr Language", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(168, 10)}
        Me.TabPage5.Controls.Add(Cap_Instr_Language)
        Me.Instr_Language.Location = New System.Drawing.Point(328, 8)
        Me.Instr_Language.Size = New System.Drawing.Size(220, 24)
        Me.TabPage5.Controls.Add(Me.Instr_Language)
        Me.Video_Language.Location = New System.Drawing.Point(558, 8)
        Me.Video_Language.Size = New System.Drawing.Size(20, 20)
        Me.TabPage5.Controls.Add(Me.Video_Language)
        Me.Del_Lang.Location = New System.Drawing.Point(588, 8)
        Me.Del_Lang.Size = New System.Drawing.Size(150, 26)
        Me.TabPage5.Controls.Add(Me.Del_Lang)
        Me.Edit_Lang.Location = New System.Drawing.Point(748, 8)
        Me.Edit_Lang.Size = New System.Drawing.Size(150, 26)
        Me.TabPage5.Controls.Add(Me.Edit_Lang)
        Me.Lng_Morn.Location = New System.Drawing.Point(908, 8)
        Me.Lng_Morn.Size = New System.Drawing.Size(170, 20)
        Me.TabPage5.Controls.Add(Me.Lng_Morn)
        Me.Lng_Noon.Location = New System.Drawing.Point(8, 40)
        Me.Lng_Noon.Size = New System.Drawing.Size(170, 20)
        Me.TabPage5.Controls.Add(Me.Lng_Noon)
        Me.Lng_Bed.Location = New System.Drawing.Point(188, 40)
        Me.Lng_Bed.Size = New System.Drawing.Size(170, 20)
        Me.TabPage5.Controls.Add(Me.Lng_Bed)
        Me.Lng_Eve.Location = New System.Drawing.Point(368, 40)
        Me.Lng_Eve.Size = New System.Drawing.Size(170, 20)
        Me.TabPage5.Controls.Add(Me.Lng_Eve)
        Dim Cap_CL_Language As New System.Windows.Forms.Label() With {.Text = "CL Language", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(548, 42)}
        Me.TabPage5.Controls.Add(Cap_CL_Language)
        Me.CL_Language.Location = New System.Drawing.Point(708, 40)
        Me.CL_Language.Size = New System.Drawing.Size(220, 24)
        Me.TabPage5.Controls.Add(Me.CL_Language)
        Me.Abbreviation_DGV.Location = New System.Drawing.Point(8, 8)
        Me.Abbreviation_DGV.Size = New System.Drawing.Size(900, 260)
        Me.TabPage10.Controls.Add(Me.Abbreviation_DGV)
        Me.Remove_Abbrev.Location = New System.Drawing.Point(918, 8)
        Me.Remove_Abbrev.Size = New System.Drawing.Size(150, 26)
        Me.TabPage10.Controls.Add(Me.Remove_Abbrev)
        Me.New_Abbrev.Location = New System.Drawing.Point(8, 274)
        Me.New_Abbrev.Size = New System.Drawing.Size(150, 26)
        Me.TabPage10.Controls.Add(Me.New_Abbrev)
        Me.Edit_Abbrev.Location = New System.Drawing.Point(168, 274)
        Me.Edit_Abbrev.Size = New System.Drawing.Size(150, 26)
        Me.TabPage10.Controls.Add(Me.Edit_Abbrev)
        Me.Video_Abbreviations.Location = New System.Drawing.Point(328, 274)
        Me.Video_Abbreviations.Size = New System.Drawing.Size(20, 20)
        Me.TabPage10.Controls.Add(Me.Video_Abbreviations)
        Me.Abbrev_Always.Location = New System.Drawing.Point(358, 274)
        Me.Abbrev_Always.Size = New System.Drawing.Size(260, 22)
        Me.TabPage10.Controls.Add(Me.Abbrev_Always)
        Me.Validate_7_day_Yellow_Blue.Location = New System.Drawing.Point(8, 8)
        Me.Validate_7_day_Yellow_Blue.Size = New System.Drawing.Size(150, 26)
        Me.Cell_28.Controls.Add(Me.Validate_7_day_Yellow_Blue)
        Dim Cap_Color_Tray1 As New System.Windows.Forms.Label() With {.Text = "Color Tray1", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(168, 10)}
        Me.Cell_28.Controls.Add(Cap_Color_Tray1)
        Me.Color_Tray1.Location = New System.Drawing.Point(328, 8)
        Me.Color_Tray1.Size = New System.Drawing.Size(220, 24)
        Me.Cell_28.Controls.Add(Me.Color_Tray1)
        Dim Cap_Compress_Yellow_Blue_Tray As New System.Windows.Forms.Label() With {.Text = "Compress Yellow Blue Tray", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(558, 10)}
        Me.Cell_28.Controls.Add(Cap_Compress_Yellow_Blue_Tray)
        Me.Compress_Yellow_Blue_Tray.Location = New System.Drawing.Point(718, 8)
        Me.Compress_Yellow_Blue_Tray.Size = New System.Drawing.Size(220, 24)
        Me.Cell_28.Controls.Add(Me.Compress_Yellow_Blue_Tray)
        Dim Cap_Prn_Tray1 As New System.Windows.Forms.Label() With {.Text = "Prn Tray1", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(8, 42)}
        Me.Cell_28.Controls.Add(Cap_Prn_Tray1)
        Me.Prn_Tray1.Location = New System.Drawing.Point(168, 40)
        Me.Prn_Tray1.Size = New System.Drawing.Size(220, 24)
        Me.Cell_28.Controls.Add(Me.Prn_Tray1)
        Me.Validate_7_day_Color.Location = New System.Drawing.Point(398, 40)
        Me.Validate_7_day_Color.Size = New System.Drawing.Size(150, 26)
        Me.Cell_28.Controls.Add(Me.Validate_7_day_Color)
        Me.Validate_7_day_White.Location = New System.Drawing.Point(558, 40)
        Me.Validate_7_day_White.Size = New System.Drawing.Size(150, 26)
        Me.Cell_28.Controls.Add(Me.Validate_7_day_White)
        Me.Validate_8day_YB.Location = New System.Drawing.Point(8, 8)
        Me.Validate_8day_YB.Size = New System.Drawing.Size(150, 26)
        Me.Cell_32.Controls.Add(Me.Validate_8day_YB)
        Dim Cap_Days8_YB_tray As New System.Windows.Forms.Label() With {.Text = "Days8 YB tray", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(168, 10)}
        Me.Cell_32.Controls.Add(Cap_Days8_YB_tray)
        Me.Days8_YB_tray.Location = New System.Drawing.Point(328, 8)
        Me.Days8_YB_tray.Size = New System.Drawing.Size(220, 24)
        Me.Cell_32.Controls.Add(Me.Days8_YB_tray)
        Me.Validate_8_day_Color.Location = New System.Drawing.Point(558, 8)
        Me.Validate_8_day_Color.Size = New System.Drawing.Size(150, 26)
        Me.Cell_32.Controls.Add(Me.Validate_8_day_Color)
        Dim Cap_Days8_Color_Tray As New System.Windows.Forms.Label() With {.Text = "Days8 Color Tray", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(718, 10)}
        Me.Cell_32.Controls.Add(Cap_Days8_Color_Tray)
        Me.Days8_Color_Tray.Location = New System.Drawing.Point(878, 8)
        Me.Days8_Color_Tray.Size = New System.Drawing.Size(220, 24)
        Me.Cell_32.Controls.Add(Me.Days8_Color_Tray)
        Me.Validate_8_day_Blue.Location = New System.Drawing.Point(8, 40)
        Me.Validate_8_day_Blue.Size = New System.Drawing.Size(150, 26)
        Me.Cell_32.Controls.Add(Me.Validate_8_day_Blue)
        Dim Cap_Days8_Blue_Tray As New System.Windows.Forms.Label() With {.Text = "Days8 Blue Tray", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(168, 42)}
        Me.Cell_32.Controls.Add(Cap_Days8_Blue_Tray)
        Me.Days8_Blue_Tray.Location = New System.Drawing.Point(328, 40)
        Me.Days8_Blue_Tray.Size = New System.Drawing.Size(220, 24)
        Me.Cell_32.Controls.Add(Me.Days8_Blue_Tray)
        Me.Validate_8_day_Orange.Location = New System.Drawing.Point(558, 40)
        Me.Validate_8_day_Orange.Size = New System.Drawing.Size(150, 26)
        Me.Cell_32.Controls.Add(Me.Validate_8_day_Orange)
        Dim Cap_Days8_Orange_Tray As New System.Windows.Forms.Label() With {.Text = "Days8 Orange Tray", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(718, 42)}
        Me.Cell_32.Controls.Add(Cap_Days8_Orange_Tray)
        Me.Days8_Orange_Tray.Location = New System.Drawing.Point(878, 40)
        Me.Days8_Orange_Tray.Size = New System.Drawing.Size(220, 24)
        Me.Cell_32.Controls.Add(Me.Days8_Orange_Tray)
        Me.Validate_8_day_Yellow.Location = New System.Drawing.Point(8, 72)
        Me.Validate_8_day_Yellow.Size = New System.Drawing.Size(150, 26)
        Me.Cell_32.Controls.Add(Me.Validate_8_day_Yellow)
        Dim Cap_Days8_Yellow_Tray As New System.Windows.Forms.Label() With {.Text = "Days8 Yellow Tray", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(168, 74)}
        Me.Cell_32.Controls.Add(Cap_Days8_Yellow_Tray)
        Me.Days8_Yellow_Tray.Location = New System.Drawing.Point(328, 72)
        Me.Days8_Yellow_Tray.Size = New System.Drawing.Size(220, 24)
        Me.Cell_32.Controls.Add(Me.Days8_Yellow_Tray)
        Dim Cap_Days8_White_Tray As New System.Windows.Forms.Label() With {.Text = "Days8 White Tray", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(558, 74)}
        Me.Cell_32.Controls.Add(Cap_Days8_White_Tray)
        Me.Days8_White_Tray.Location = New System.Drawing.Point(718, 72)
        Me.Days8_White_Tray.Size = New System.Drawing.Size(220, 24)
        Me.Cell_32.Controls.Add(Me.Days8_White_Tray)
        Me.Validate_8_day_White.Location = New System.Drawing.Point(948, 72)
        Me.Validate_8_day_White.Size = New System.Drawing.Size(150, 26)
        Me.Cell_32.Controls.Add(Me.Validate_8_day_White)
        Me.Validate_Plain_Paper.Location = New System.Drawing.Point(8, 8)
        Me.Validate_Plain_Paper.Size = New System.Drawing.Size(150, 26)
        Me.Reports.Controls.Add(Me.Validate_Plain_Paper)
        Dim Cap_Plain_Tray1 As New System.Windows.Forms.Label() With {.Text = "Plain Tray1", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(168, 10)}
        Me.Reports.Controls.Add(Cap_Plain_Tray1)
        Me.Plain_Tray1.Location = New System.Drawing.Point(328, 8)
        Me.Plain_Tray1.Size = New System.Drawing.Size(220, 24)
        Me.Reports.Controls.Add(Me.Plain_Tray1)
        Dim Cap_HL7_Log_Level As New System.Windows.Forms.Label() With {.Text = "HL7 Log Level", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(8, 10)}
        Me.QS1_HL7.Controls.Add(Cap_HL7_Log_Level)
        Me.HL7_Log_Level.Location = New System.Drawing.Point(168, 8)
        Me.HL7_Log_Level.Size = New System.Drawing.Size(220, 24)
        Me.QS1_HL7.Controls.Add(Me.HL7_Log_Level)
        Dim Cap_HL7_Drug_Name As New System.Windows.Forms.Label() With {.Text = "HL7 Drug Name", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(398, 10)}
        Me.QS1_HL7.Controls.Add(Cap_HL7_Drug_Name)
        Me.HL7_Drug_Name.Location = New System.Drawing.Point(558, 8)
        Me.HL7_Drug_Name.Size = New System.Drawing.Size(220, 24)
        Me.QS1_HL7.Controls.Add(Me.HL7_Drug_Name)
        Dim Cap_HL7_Desc As New System.Windows.Forms.Label() With {.Text = "HL7 Desc", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(8, 40)}
        Me.QS1_HL7.Controls.Add(Cap_HL7_Desc)
        Me.HL7_Desc.Location = New System.Drawing.Point(168, 38)
        Me.HL7_Desc.Size = New System.Drawing.Size(220, 24)
        Me.QS1_HL7.Controls.Add(Me.HL7_Desc)
        Dim Cap_HL7_NewFiles As New System.Windows.Forms.Label() With {.Text = "HL7 New Files", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(398, 40)}
        Me.QS1_HL7.Controls.Add(Cap_HL7_NewFiles)
        Me.HL7_NewFiles.Location = New System.Drawing.Point(558, 38)
        Me.HL7_NewFiles.Size = New System.Drawing.Size(220, 22)
        Me.QS1_HL7.Controls.Add(Me.HL7_NewFiles)
        Me.New_Files_Btn.Location = New System.Drawing.Point(788, 38)
        Me.New_Files_Btn.Size = New System.Drawing.Size(150, 26)
        Me.QS1_HL7.Controls.Add(Me.New_Files_Btn)
        Me.Freq_Code_Txt.Location = New System.Drawing.Point(948, 38)
        Me.Freq_Code_Txt.Size = New System.Drawing.Size(170, 20)
        Me.QS1_HL7.Controls.Add(Me.Freq_Code_Txt)
        Dim Cap_HL7_Freq_Code As New System.Windows.Forms.Label() With {.Text = "HL7 Freq Code", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(8, 72)}
        Me.QS1_HL7.Controls.Add(Cap_HL7_Freq_Code)
        Me.HL7_Freq_Code.Location = New System.Drawing.Point(168, 70)
        Me.HL7_Freq_Code.Size = New System.Drawing.Size(220, 22)
        Me.QS1_HL7.Controls.Add(Me.HL7_Freq_Code)
        Me.HL7_Fill_List.Location = New System.Drawing.Point(398, 70)
        Me.HL7_Fill_List.Size = New System.Drawing.Size(260, 22)
        Me.QS1_HL7.Controls.Add(Me.HL7_Fill_List)
        Me.HL7_Fac_DG.Location = New System.Drawing.Point(8, 98)
        Me.HL7_Fac_DG.Size = New System.Drawing.Size(900, 260)
        Me.QS1_HL7.Controls.Add(Me.HL7_Fac_DG)
        Me.HL7_Remove_Fac.Location = New System.Drawing.Point(918, 98)
        Me.HL7_Remove_Fac.Size = New System.Drawing.Size(150, 26)
        Me.QS1_HL7.Controls.Add(Me.HL7_Remove_Fac)
        Me.HL7_New_Fac.Location = New System.Drawing.Point(8, 364)
        Me.HL7_New_Fac.Size = New System.Drawing.Size(150, 26)
        Me.QS1_HL7.Controls.Add(Me.HL7_New_Fac)
        Dim Cap_HL7_Processed As New System.Windows.Forms.Label() With {.Text = "HL7 Processed", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(168, 366)}
        Me.QS1_HL7.Controls.Add(Cap_HL7_Processed)
        Me.HL7_Processed.Location = New System.Drawing.Point(328, 364)
        Me.HL7_Processed.Size = New System.Drawing.Size(220, 22)
        Me.QS1_HL7.Controls.Add(Me.HL7_Processed)
        Me.Processed_Files_Btn.Location = New System.Drawing.Point(558, 364)
        Me.Processed_Files_Btn.Size = New System.Drawing.Size(150, 26)
        Me.QS1_HL7.Controls.Add(Me.Processed_Files_Btn)
        Dim Cap_HL7_Log_Size As New System.Windows.Forms.Label() With {.Text = "HL7 Log Size", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(718, 366)}
        Me.QS1_HL7.Controls.Add(Cap_HL7_Log_Size)
        Me.HL7_Log_Size.Location = New System.Drawing.Point(878, 364)
        Me.HL7_Log_Size.Size = New System.Drawing.Size(90, 22)
        Me.QS1_HL7.Controls.Add(Me.HL7_Log_Size)
        Dim Cap_HL7_Expired As New System.Windows.Forms.Label() With {.Text = "HL7 Expired", .AutoSize = False, .Size = New System.Drawing.Size(155, 20), .Location = New System.Drawing.Point(8, 398)}
        Me.QS1_HL7.Controls.Add(Cap_HL7_Expired)
        Me.HL7_Expired.Location = New System.Drawing.Point(168, 396)
        Me.HL7_Expired.Size = New System.Drawing.Size(90, 22)
        Me.QS1_HL7.Controls.Add(Me.HL7_Expired)
        Me.HL7_Remove_Pharm.Location = New System.Drawing.Point(268, 396)
        Me.HL7_Remove_Pharm.Size = New System.Drawing.Size(150, 26)
        Me.QS1_HL7.Controls.Add(Me.HL7_Remove_Pharm)
        Me.HL7_New_Pharm.Location = New System.Drawing.Point(428, 396)
        Me.HL7_New_Pharm.Size = New System.Drawing.Size(150, 26)
        Me.QS1_HL7.Controls.Add(Me.HL7_New_Pharm)
        Me.HL7_Pharm_DG.Location = New System.Drawing.Point(8, 428)
        Me.HL7_Pharm_DG.Size = New System.Drawing.Size(900, 260)
        Me.QS1_HL7.Controls.Add(Me.HL7_Pharm_DG)
        Me.HL7_Refill_Hold.Location = New System.Drawing.Point(8, 694)
        Me.HL7_Refill_Hold.Size = New System.Drawing.Size(260, 22)
        Me.QS1_HL7.Controls.Add(Me.HL7_Refill_Hold)
        Me.HL7_All_Meds.Location = New System.Drawing.Point(278, 694)
        Me.HL7_All_Meds.Size = New System.Drawing.Size(260, 22)
        Me.QS1_HL7.Controls.Add(Me.HL7_All_Meds)
        Me.HL7_DashBoard.Location = New System.Drawing.Point(548, 694)
        Me.HL7_DashBoard.Size = New System.Drawing.Size(150, 26)
        Me.QS1_HL7.Controls.Add(Me.HL7_DashBoard)
        Me.Config_List.Name = "Config_List"
        Me.Config_List.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Config_List.Location = New System.Drawing.Point(110, 30)
        Me.Config_List.Size = New System.Drawing.Size(260, 24)
        Dim Cap_Config_List As New System.Windows.Forms.Label() With {.Text = "Configuration", .Location = New System.Drawing.Point(8, 33), .AutoSize = True}
        Me.Dflt_Config_Lbl.Name = "Dflt_Config_Lbl"
        Me.Dflt_Config_Lbl.Text = "Default Configuration"
        Me.Dflt_Config_Lbl.AutoSize = True
        Me.Dflt_Config_Lbl.Location = New System.Drawing.Point(380, 33)
        Me.Video_Manage_Config.Name = "Video_Manage_Config"
        Me.Video_Manage_Config.Location = New System.Drawing.Point(560, 32)
        Me.Video_Manage_Config.Size = New System.Drawing.Size(20, 20)
        Me.Video_Manage_Config.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Save_Btn.Name = "Save_Btn"
        Me.Save_Btn.Text = "Save"
        Me.Save_Btn.Anchor = CType(10, System.Windows.Forms.AnchorStyles)
        Me.Save_Btn.Location = New System.Drawing.Point(860, 668)
        Me.Save_Btn.Size = New System.Drawing.Size(100, 28)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Text = "OK"
        Me.OK_Button.Anchor = CType(10, System.Windows.Forms.AnchorStyles)
        Me.OK_Button.Location = New System.Drawing.Point(970, 668)
        Me.OK_Button.Size = New System.Drawing.Size(100, 28)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.Anchor = CType(10, System.Windows.Forms.AnchorStyles)
        Me.Cancel_Button.Location = New System.Drawing.Point(1080, 668)
        Me.Cancel_Button.Size = New System.Drawing.Size(100, 28)
        Me.AcceptButton = Nothing
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(1196, 726)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Cap_Config_List)
        Me.Controls.Add(Me.Config_List)
        Me.Controls.Add(Me.Dflt_Config_Lbl)
        Me.Controls.Add(Me.Video_Manage_Config)
        Me.Controls.Add(Me.Save_Btn)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Zentaza Configuration"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
