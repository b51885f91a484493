Partial Public Class SecurityCenter

    Public Sub New()
        InitializeComponent()
    End Sub

    'Required by the Windows Form Designer: every control is created, named and placed in its page.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Main_TabContol = New System.Windows.Forms.TabControl()
        Me.USERS = New System.Windows.Forms.TabPage()
        Me.ROLES = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Reprint_CB = New System.Windows.Forms.CheckBox()
        Me.Security_CB = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Close_Btn = New System.Windows.Forms.Button()
        Me.Role_LB = New System.Windows.Forms.ListBox()
        Me.Remove_Role_Btn = New System.Windows.Forms.Button()
        Me.New_Role_Btn = New System.Windows.Forms.Button()
        Me.New_Role_TB = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Reset_Pw_BTN = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Create_User_Btn = New System.Windows.Forms.Button()
        Me.Email_TB = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Delete_User_BTN = New System.Windows.Forms.Button()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.UserName_TB = New System.Windows.Forms.TextBox()
        Me.Msg_TB = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.USER_ROLE = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Remove_BTN = New System.Windows.Forms.Button()
        Me.Add_Role_Btn = New System.Windows.Forms.Button()
        Me.Role1_LB = New System.Windows.Forms.ListBox()
        Me.User_TV = New System.Windows.Forms.TreeView()
        Me.Mod_User_Btn = New System.Windows.Forms.Button()
        Me.Role_Mod_Btn = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Userid2_TB = New System.Windows.Forms.TextBox()
        Me.OPTIONS = New System.Windows.Forms.TabPage()
        Me.Auto_Logoff_GB = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Auto_Logoff_Delay = New System.Windows.Forms.NumericUpDown()
        Me.Use_Security = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.PW_Rules_Lbl = New System.Windows.Forms.Label()
        Me.PW_GroupBox = New System.Windows.Forms.GroupBox()
        Me.Req_Special = New System.Windows.Forms.CheckBox()
        Me.Req_Upper = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Num_Lock_Fail = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Num_Previous = New System.Windows.Forms.NumericUpDown()
        Me.Num_Chars = New System.Windows.Forms.NumericUpDown()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Num_Change = New System.Windows.Forms.NumericUpDown()
        Me.Req_Number = New System.Windows.Forms.CheckBox()
        Me.Allow_Multiple_Logon = New System.Windows.Forms.CheckBox()
        Me.Custom_Set_CB = New System.Windows.Forms.CheckBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Num_Consec = New System.Windows.Forms.NumericUpDown()
        Me.Restore_CB = New System.Windows.Forms.CheckBox()
        Me.Video_Security = New System.Windows.Forms.PictureBox()
        Me.use_tv_cb = New System.Windows.Forms.CheckBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.MI_Print = New System.Windows.Forms.CheckBox()
        Me.Cfg_GB = New System.Windows.Forms.GroupBox()
        Me.Cfg_Full = New System.Windows.Forms.RadioButton()
        Me.Cfg_View = New System.Windows.Forms.RadioButton()
        Me.Report_GB = New System.Windows.Forms.GroupBox()
        Me.Report_Full = New System.Windows.Forms.RadioButton()
        Me.Report_View = New System.Windows.Forms.RadioButton()
        Me.MI_GB = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.MI_Full = New System.Windows.Forms.RadioButton()
        Me.MI_View = New System.Windows.Forms.RadioButton()
        Me.MI_Export = New System.Windows.Forms.CheckBox()
        Me.MI_Import = New System.Windows.Forms.CheckBox()
        Me.Cfg_No = New System.Windows.Forms.RadioButton()
        Me.Report_No = New System.Windows.Forms.RadioButton()
        Me.MI_No = New System.Windows.Forms.RadioButton()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.DrugDB_GB = New System.Windows.Forms.GroupBox()
        Me.DrugDB_No = New System.Windows.Forms.RadioButton()
        Me.DrugDB_Full = New System.Windows.Forms.RadioButton()
        Me.DrugDB_View = New System.Windows.Forms.RadioButton()
        Me.MI_Limited = New System.Windows.Forms.RadioButton()
        Me.LOGS = New System.Windows.Forms.TabPage()
        Me.GroupBox_Period = New System.Windows.Forms.GroupBox()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.Rpt_From_TimePicker = New System.Windows.Forms.DateTimePicker()
        Me.Rpt_To_TimePicker = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox_Rpt = New System.Windows.Forms.GroupBox()
        Me.Rpt_Inactive_Users = New System.Windows.Forms.RadioButton()
        Me.Rpt_Access_Revoked = New System.Windows.Forms.RadioButton()
        Me.Rpt_Logon_Errors = New System.Windows.Forms.RadioButton()
        Me.Rpt_Security_Activity = New System.Windows.Forms.RadioButton()
        Me.Rpt_User_Activity = New System.Windows.Forms.RadioButton()
        Me.Rpt_Show_Btn = New System.Windows.Forms.Button()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        Me.Main_TabContol.Name = "Main_TabContol"
        Me.Main_TabContol.Location = New System.Drawing.Point(8, 8)
        Me.Main_TabContol.Size = New System.Drawing.Size(860, 520)
        Me.Main_TabContol.TabPages.Add(Me.USERS)
        Me.USERS.Name = "USERS"
        Me.USERS.Text = "Users"
        Me.Main_TabContol.TabPages.Add(Me.ROLES)
        Me.ROLES.Name = "ROLES"
        Me.ROLES.Text = "Roles"
        Me.Main_TabContol.TabPages.Add(Me.USER_ROLE)
        Me.USER_ROLE.Name = "USER_ROLE"
        Me.USER_ROLE.Text = "Users by Role"
        Me.Main_TabContol.TabPages.Add(Me.OPTIONS)
        Me.OPTIONS.Name = "OPTIONS"
        Me.OPTIONS.Text = "Options"
        Me.Main_TabContol.TabPages.Add(Me.LOGS)
        Me.LOGS.Name = "LOGS"
        Me.LOGS.Text = "Logs"
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Text = "Group Box1"
        Me.Reprint_CB.Name = "Reprint_CB"
        Me.Reprint_CB.Text = "Reprint CB"
        Me.Security_CB.Name = "Security_CB"
        Me.Security_CB.Text = "Security CB"
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Text = "Group Box2"
        Me.Role_LB.Name = "Role_LB"
        Me.Remove_Role_Btn.Name = "Remove_Role_Btn"
        Me.Remove_Role_Btn.Text = "Remove Role"
        Me.New_Role_Btn.Name = "New_Role_Btn"
        Me.New_Role_Btn.Text = "New Role"
        Me.New_Role_TB.Name = "New_Role_TB"
        Me.Label1.Name = "Label1"
        Me.Label1.AutoSize = True
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Text = "Group Box3"
        Me.Label2.Name = "Label2"
        Me.Label2.AutoSize = True
        Me.Reset_Pw_BTN.Name = "Reset_Pw_BTN"
        Me.Reset_Pw_BTN.Text = "Reset Password"
        Me.Label5.Name = "Label5"
        Me.Label5.AutoSize = True
        Me.Create_User_Btn.Name = "Create_User_Btn"
        Me.Create_User_Btn.Text = "Create User"
        Me.Email_TB.Name = "Email_TB"
        Me.Label3.Name = "Label3"
        Me.Label3.AutoSize = True
        Me.Delete_User_BTN.Name = "Delete_User_BTN"
        Me.Delete_User_BTN.Text = "Delete User"
        Me.ComboBox1.Name = "ComboBox1"
        Me.Label6.Name = "Label6"
        Me.Label6.AutoSize = True
        Me.UserName_TB.Name = "UserName_TB"
        Me.Msg_TB.Name = "Msg_TB"
        Me.Msg_TB.ReadOnly = True
        Me.Label9.Name = "Label9"
        Me.Label9.AutoSize = True
        Me.Label4.Name = "Label4"
        Me.Label4.AutoSize = True
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Text = "Group Box5"
        Me.Label8.Name = "Label8"
        Me.Label8.AutoSize = True
        Me.Label7.Name = "Label7"
        Me.Label7.AutoSize = True
        Me.Remove_BTN.Name = "Remove_BTN"
        Me.Remove_BTN.Text = "Remove Role"
        Me.Add_Role_Btn.Name = "Add_Role_Btn"
        Me.Add_Role_Btn.Text = "Add Role"
        Me.Role1_LB.Name = "Role1_LB"
        Me.User_TV.Name = "User_TV"
        Me.Mod_User_Btn.Name = "Mod_User_Btn"
        Me.Mod_User_Btn.Text = "Modify User"
        Me.Role_Mod_Btn.Name = "Role_Mod_Btn"
        Me.Role_Mod_Btn.Text = "Save Role"
        Me.Label10.Name = "Label10"
        Me.Label10.AutoSize = True
        Me.Userid2_TB.Name = "Userid2_TB"
        Me.Auto_Logoff_GB.Name = "Auto_Logoff_GB"
        Me.Auto_Logoff_GB.Text = "Auto Logoff GB"
        Me.Label12.Name = "Label12"
        Me.Label12.AutoSize = True
        Me.Label11.Name = "Label11"
        Me.Label11.AutoSize = True
        Me.Auto_Logoff_Delay.Name = "Auto_Logoff_Delay"
        Me.Auto_Logoff_Delay.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.Use_Security.Name = "Use_Security"
        Me.Use_Security.Text = "Use Security"
        Me.Label13.Name = "Label13"
        Me.Label13.AutoSize = True
        Me.PW_Rules_Lbl.Name = "PW_Rules_Lbl"
        Me.PW_Rules_Lbl.AutoSize = True
        Me.PW_GroupBox.Name = "PW_GroupBox"
        Me.PW_GroupBox.Text = "PW Group Box"
        Me.Req_Special.Name = "Req_Special"
        Me.Req_Special.Text = "Req Special"
        Me.Req_Upper.Name = "Req_Upper"
        Me.Req_Upper.Text = "Req Upper"
        Me.Label16.Name = "Label16"
        Me.Label16.AutoSize = True
        Me.Label17.Name = "Label17"
        Me.Label17.AutoSize = True
        Me.Num_Lock_Fail.Name = "Num_Lock_Fail"
        Me.Num_Lock_Fail.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.Label15.Name = "Label15"
        Me.Label15.AutoSize = True
        Me.Label14.Name = "Label14"
        Me.Label14.AutoSize = True
        Me.Num_Previous.Name = "Num_Previous"
        Me.Num_Previous.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.Num_Chars.Name = "Num_Chars"
        Me.Num_Chars.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.Label18.Name = "Label18"
        Me.Label18.AutoSize = True
        Me.Label19.Name = "Label19"
        Me.Label19.AutoSize = True
        Me.Num_Change.Name = "Num_Change"
        Me.Num_Change.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.Req_Number.Name = "Req_Number"
        Me.Req_Number.Text = "Req Number"
        Me.Allow_Multiple_Logon.Name = "Allow_Multiple_Logon"
        Me.Allow_Multiple_Logon.Text = "Allow Multiple Logon"
        Me.Custom_Set_CB.Name = "Custom_Set_CB"
        Me.Custom_Set_CB.Text = "Custom Set CB"
        Me.Label20.Name = "Label20"
        Me.Label20.AutoSize = True
        Me.Label21.Name = "Label21"
        Me.Label21.AutoSize = True
        Me.Num_Consec.Name = "Num_Consec"
        Me.Num_Consec.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.Restore_CB.Name = "Restore_CB"
        Me.Restore_CB.Text = "Restore CB"
        Me.Video_Security.Name = "Video_Security"
        Me.use_tv_cb.Name = "use_tv_cb"
        Me.use_tv_cb.Text = "use tv cb"
        Me.Label24.Name = "Label24"
        Me.Label24.AutoSize = True
        Me.Label22.Name = "Label22"
        Me.Label22.AutoSize = True
        Me.MI_Print.Name = "MI_Print"
        Me.MI_Print.Text = "MI Print"
        Me.Cfg_GB.Name = "Cfg_GB"
        Me.Cfg_GB.Text = "Cfg GB"
        Me.Cfg_Full.Name = "Cfg_Full"
        Me.Cfg_Full.Text = "Cfg Full"
        Me.Cfg_View.Name = "Cfg_View"
        Me.Cfg_View.Text = "Cfg View"
        Me.Report_GB.Name = "Report_GB"
        Me.Report_GB.Text = "Report GB"
        Me.Report_Full.Name = "Report_Full"
        Me.Report_Full.Text = "Report Full"
        Me.Report_View.Name = "Report_View"
        Me.Report_View.Text = "Report View"
        Me.MI_GB.Name = "MI_GB"
        Me.MI_GB.Text = "MI GB"
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Text = "Group Box4"
        Me.MI_Full.Name = "MI_Full"
        Me.MI_Full.Text = "MI Full"
        Me.MI_View.Name = "MI_View"
        Me.MI_View.Text = "MI View"
        Me.MI_Export.Name = "MI_Export"
        Me.MI_Export.Text = "MI Export"
        Me.MI_Import.Name = "MI_Import"
        Me.MI_Import.Text = "MI Import"
        Me.Cfg_No.Name = "Cfg_No"
        Me.Cfg_No.Text = "Cfg No"
        Me.Report_No.Name = "Report_No"
        Me.Report_No.Text = "Report No"
        Me.MI_No.Name = "MI_No"
        Me.MI_No.Text = "MI No"
        Me.Label23.Name = "Label23"
        Me.Label23.AutoSize = True
        Me.DrugDB_GB.Name = "DrugDB_GB"
        Me.DrugDB_GB.Text = "Drug DB GB"
        Me.DrugDB_No.Name = "DrugDB_No"
        Me.DrugDB_No.Text = "Drug DB No"
        Me.DrugDB_Full.Name = "DrugDB_Full"
        Me.DrugDB_Full.Text = "Drug DB Full"
        Me.DrugDB_View.Name = "DrugDB_View"
        Me.DrugDB_View.Text = "Drug DB View"
        Me.MI_Limited.Name = "MI_Limited"
        Me.MI_Limited.Text = "MI Limited"
        Me.GroupBox_Period.Name = "GroupBox_Period"
        Me.GroupBox_Period.Text = "Group Box Period"
        Me.Label103.Name = "Label103"
        Me.Label103.AutoSize = True
        Me.Label102.Name = "Label102"
        Me.Label102.AutoSize = True
        Me.Rpt_From_TimePicker.Name = "Rpt_From_TimePicker"
        Me.Rpt_To_TimePicker.Name = "Rpt_To_TimePicker"
        Me.GroupBox_Rpt.Name = "GroupBox_Rpt"
        Me.GroupBox_Rpt.Text = "Group Box Rpt"
        Me.Rpt_Inactive_Users.Name = "Rpt_Inactive_Users"
        Me.Rpt_Inactive_Users.Text = "Rpt Inactive Users"
        Me.Rpt_Access_Revoked.Name = "Rpt_Access_Revoked"
        Me.Rpt_Access_Revoked.Text = "Rpt Access Revoked"
        Me.Rpt_Logon_Errors.Name = "Rpt_Logon_Errors"
        Me.Rpt_Logon_Errors.Text = "Rpt Logon Errors"
        Me.Rpt_Security_Activity.Name = "Rpt_Security_Activity"
        Me.Rpt_Security_Activity.Text = "Rpt Security Activity"
        Me.Rpt_User_Activity.Name = "Rpt_User_Activity"
        Me.Rpt_User_Activity.Text = "Rpt User Activity"
        Me.Rpt_Show_Btn.Name = "Rpt_Show_Btn"
        Me.Rpt_Show_Btn.Text = "Show"
        Me.ComboBox2.Name = "ComboBox2"
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Size = New System.Drawing.Size(300, 120)
        Me.USERS.Controls.Add(Me.GroupBox1)
        Me.GroupBox2.Location = New System.Drawing.Point(318, 8)
        Me.GroupBox2.Size = New System.Drawing.Size(300, 120)
        Me.USERS.Controls.Add(Me.GroupBox2)
        Me.Label1.Location = New System.Drawing.Point(628, 8)
        Me.Label1.Size = New System.Drawing.Size(170, 20)
        Me.USERS.Controls.Add(Me.Label1)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 134)
        Me.GroupBox3.Size = New System.Drawing.Size(300, 120)
        Me.USERS.Controls.Add(Me.GroupBox3)
        Me.Label2.Location = New System.Drawing.Point(318, 134)
        Me.Label2.Size = New System.Drawing.Size(170, 20)
        Me.USERS.Controls.Add(Me.Label2)
        Me.Reset_Pw_BTN.Location = New System.Drawing.Point(498, 134)
        Me.Reset_Pw_BTN.Size = New System.Drawing.Size(130, 26)
        Me.USERS.Controls.Add(Me.Reset_Pw_BTN)
        Me.Label5.Location = New System.Drawing.Point(638, 134)
        Me.Label5.Size = New System.Drawing.Size(170, 20)
        Me.USERS.Controls.Add(Me.Label5)
        Me.Create_User_Btn.Location = New System.Drawing.Point(8, 260)
        Me.Create_User_Btn.Size = New System.Drawing.Size(130, 26)
        Me.USERS.Controls.Add(Me.Create_User_Btn)
        Me.Email_TB.Location = New System.Drawing.Point(148, 260)
        Me.Email_TB.Size = New System.Drawing.Size(220, 22)
        Me.USERS.Controls.Add(Me.Email_TB)
        Me.Label3.Location = New System.Drawing.Point(378, 260)
        Me.Label3.Size = New System.Drawing.Size(170, 20)
        Me.USERS.Controls.Add(Me.Label3)
        Me.Delete_User_BTN.Location = New System.Drawing.Point(558, 260)
        Me.Delete_User_BTN.Size = New System.Drawing.Size(130, 26)
        Me.USERS.Controls.Add(Me.Delete_User_BTN)
        Me.ComboBox1.Location = New System.Drawing.Point(8, 292)
        Me.ComboBox1.Size = New System.Drawing.Size(220, 24)
        Me.USERS.Controls.Add(Me.ComboBox1)
        Me.Label6.Location = New System.Drawing.Point(238, 292)
        Me.Label6.Size = New System.Drawing.Size(170, 20)
        Me.USERS.Controls.Add(Me.Label6)
        Me.UserName_TB.Location = New System.Drawing.Point(418, 292)
        Me.UserName_TB.Size = New System.Drawing.Size(220, 22)
        Me.USERS.Controls.Add(Me.UserName_TB)
        Me.Msg_TB.Location = New System.Drawing.Point(8, 322)
        Me.Msg_TB.Size = New System.Drawing.Size(220, 22)
        Me.USERS.Controls.Add(Me.Msg_TB)
        Me.Label9.Location = New System.Drawing.Point(238, 322)
        Me.Label9.Size = New System.Drawing.Size(170, 20)
        Me.USERS.Controls.Add(Me.Label9)
        Me.Label4.Location = New System.Drawing.Point(418, 322)
        Me.Label4.Size = New System.Drawing.Size(170, 20)
        Me.USERS.Controls.Add(Me.Label4)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 350)
        Me.GroupBox5.Size = New System.Drawing.Size(300, 120)
        Me.USERS.Controls.Add(Me.GroupBox5)
        Me.Label8.Location = New System.Drawing.Point(318, 350)
        Me.Label8.Size = New System.Drawing.Size(170, 20)
        Me.USERS.Controls.Add(Me.Label8)
        Me.Label7.Location = New System.Drawing.Point(498, 350)
        Me.Label7.Size = New System.Drawing.Size(170, 20)
        Me.USERS.Controls.Add(Me.Label7)
        Me.Mod_User_Btn.Location = New System.Drawing.Point(678, 350)
        Me.Mod_User_Btn.Size = New System.Drawing.Size(130, 26)
        Me.USERS.Controls.Add(Me.Mod_User_Btn)
        Me.Label10.Location = New System.Drawing.Point(8, 476)
        Me.Label10.Size = New System.Drawing.Size(170, 20)
        Me.USERS.Controls.Add(Me.Label10)
        Me.Label12.Location = New System.Drawing.Point(188, 476)
        Me.Label12.Size = New System.Drawing.Size(170, 20)
        Me.USERS.Controls.Add(Me.Label12)
        Me.Label11.Location = New System.Drawing.Point(368, 476)
        Me.Label11.Size = New System.Drawing.Size(170, 20)
        Me.USERS.Controls.Add(Me.Label11)
        Me.Label13.Location = New System.Drawing.Point(548, 476)
        Me.Label13.Size = New System.Drawing.Size(170, 20)
        Me.USERS.Controls.Add(Me.Label13)
        Me.Label16.Location = New System.Drawing.Point(8, 502)
        Me.Label16.Size = New System.Drawing.Size(170, 20)
        Me.USERS.Controls.Add(Me.Label16)
        Me.Label17.Location = New System.Drawing.Point(188, 502)
        Me.Label17.Size = New System.Drawing.Size(170, 20)
        Me.USERS.Controls.Add(Me.Label17)
        Me.Label15.Location = New System.Drawing.Point(368, 502)
        Me.Label15.Size = New System.Drawing.Size(170, 20)
        Me.USERS.Controls.Add(Me.Label15)
        Me.Label14.Location = New System.Drawing.Point(548, 502)
        Me.Label14.Size = New System.Drawing.Size(170, 20)
        Me.USERS.Controls.Add(Me.Label14)
        Me.Label18.Location = New System.Drawing.Point(8, 528)
        Me.Label18.Size = New System.Drawing.Size(170, 20)
        Me.USERS.Controls.Add(Me.Label18)
        Me.Label19.Location = New System.Drawing.Point(188, 528)
        Me.Label19.Size = New System.Drawing.Size(170, 20)
        Me.USERS.Controls.Add(Me.Label19)
        Me.Label20.Location = New System.Drawing.Point(368, 528)
        Me.Label20.Size = New System.Drawing.Size(170, 20)
        Me.USERS.Controls.Add(Me.Label20)
        Me.Label21.Location = New System.Drawing.Point(548, 528)
        Me.Label21.Size = New System.Drawing.Size(170, 20)
        Me.USERS.Controls.Add(Me.Label21)
        Me.Label24.Location = New System.Drawing.Point(8, 554)
        Me.Label24.Size = New System.Drawing.Size(170, 20)
        Me.USERS.Controls.Add(Me.Label24)
        Me.Label22.Location = New System.Drawing.Point(188, 554)
        Me.Label22.Size = New System.Drawing.Size(170, 20)
        Me.USERS.Controls.Add(Me.Label22)
        Me.GroupBox4.Location = New System.Drawing.Point(368, 554)
        Me.GroupBox4.Size = New System.Drawing.Size(300, 120)
        Me.USERS.Controls.Add(Me.GroupBox4)
        Me.Label23.Location = New System.Drawing.Point(8, 680)
        Me.Label23.Size = New System.Drawing.Size(170, 20)
        Me.USERS.Controls.Add(Me.Label23)
        Me.Label103.Location = New System.Drawing.Point(188, 680)
        Me.Label103.Size = New System.Drawing.Size(170, 20)
        Me.USERS.Controls.Add(Me.Label103)
        Me.Label102.Location = New System.Drawing.Point(368, 680)
        Me.Label102.Size = New System.Drawing.Size(170, 20)
        Me.USERS.Controls.Add(Me.Label102)
        Me.Reprint_CB.Location = New System.Drawing.Point(8, 8)
        Me.Reprint_CB.Size = New System.Drawing.Size(240, 22)
        Me.ROLES.Controls.Add(Me.Reprint_CB)
        Me.Security_CB.Location = New System.Drawing.Point(258, 8)
        Me.Security_CB.Size = New System.Drawing.Size(240, 22)
        Me.ROLES.Controls.Add(Me.Security_CB)
        Me.Role_LB.Location = New System.Drawing.Point(508, 8)
        Me.Role_LB.Size = New System.Drawing.Size(220, 160)
        Me.ROLES.Controls.Add(Me.Role_LB)
        Me.Remove_Role_Btn.Location = New System.Drawing.Point(8, 174)
        Me.Remove_Role_Btn.Size = New System.Drawing.Size(130, 26)
        Me.ROLES.Controls.Add(Me.Remove_Role_Btn)
        Me.New_Role_Btn.Location = New System.Drawing.Point(148, 174)
        Me.New_Role_Btn.Size = New System.Drawing.Size(130, 26)
        Me.ROLES.Controls.Add(Me.New_Role_Btn)
        Me.New_Role_TB.Location = New System.Drawing.Point(288, 174)
        Me.New_Role_TB.Size = New System.Drawing.Size(220, 22)
        Me.ROLES.Controls.Add(Me.New_Role_TB)
        Me.Role_Mod_Btn.Location = New System.Drawing.Point(518, 174)
        Me.Role_Mod_Btn.Size = New System.Drawing.Size(130, 26)
        Me.ROLES.Controls.Add(Me.Role_Mod_Btn)
        Me.Custom_Set_CB.Location = New System.Drawing.Point(8, 206)
        Me.Custom_Set_CB.Size = New System.Drawing.Size(240, 22)
        Me.ROLES.Controls.Add(Me.Custom_Set_CB)
        Me.Restore_CB.Location = New System.Drawing.Point(258, 206)
        Me.Restore_CB.Size = New System.Drawing.Size(240, 22)
        Me.ROLES.Controls.Add(Me.Restore_CB)
        Me.MI_Print.Location = New System.Drawing.Point(508, 206)
        Me.MI_Print.Size = New System.Drawing.Size(240, 22)
        Me.ROLES.Controls.Add(Me.MI_Print)
        Me.Cfg_GB.Location = New System.Drawing.Point(8, 234)
        Me.Cfg_GB.Size = New System.Drawing.Size(260, 106)
        Me.ROLES.Controls.Add(Me.Cfg_GB)
        Me.Report_GB.Location = New System.Drawing.Point(278, 234)
        Me.Report_GB.Size = New System.Drawing.Size(260, 106)
        Me.ROLES.Controls.Add(Me.Report_GB)
        Me.MI_GB.Location = New System.Drawing.Point(548, 234)
        Me.MI_GB.Size = New System.Drawing.Size(260, 132)
        Me.ROLES.Controls.Add(Me.MI_GB)
        Me.MI_Export.Location = New System.Drawing.Point(8, 372)
        Me.MI_Export.Size = New System.Drawing.Size(240, 22)
        Me.ROLES.Controls.Add(Me.MI_Export)
        Me.MI_Import.Location = New System.Drawing.Point(258, 372)
        Me.MI_Import.Size = New System.Drawing.Size(240, 22)
        Me.ROLES.Controls.Add(Me.MI_Import)
        Me.DrugDB_GB.Location = New System.Drawing.Point(508, 372)
        Me.DrugDB_GB.Size = New System.Drawing.Size(260, 106)
        Me.ROLES.Controls.Add(Me.DrugDB_GB)
        Me.Remove_BTN.Location = New System.Drawing.Point(8, 8)
        Me.Remove_BTN.Size = New System.Drawing.Size(130, 26)
        Me.USER_ROLE.Controls.Add(Me.Remove_BTN)
        Me.Add_Role_Btn.Location = New System.Drawing.Point(148, 8)
        Me.Add_Role_Btn.Size = New System.Drawing.Size(130, 26)
        Me.USER_ROLE.Controls.Add(Me.Add_Role_Btn)
        Me.Role1_LB.Location = New System.Drawing.Point(288, 8)
        Me.Role1_LB.Size = New System.Drawing.Size(220, 160)
        Me.USER_ROLE.Controls.Add(Me.Role1_LB)
        Me.User_TV.Location = New System.Drawing.Point(518, 8)
        Me.User_TV.Size = New System.Drawing.Size(300, 260)
        Me.USER_ROLE.Controls.Add(Me.User_TV)
        Me.Userid2_TB.Location = New System.Drawing.Point(648, 292)
        Me.Userid2_TB.Size = New System.Drawing.Size(220, 22)
        Me.USERS.Controls.Add(Me.Userid2_TB)
        Me.Auto_Logoff_GB.Location = New System.Drawing.Point(8, 8)
        Me.Auto_Logoff_GB.Size = New System.Drawing.Size(260, 54)
        Me.OPTIONS.Controls.Add(Me.Auto_Logoff_GB)
        Me.Use_Security.Location = New System.Drawing.Point(278, 8)
        Me.Use_Security.Size = New System.Drawing.Size(240, 22)
        Me.OPTIONS.Controls.Add(Me.Use_Security)
        Me.PW_Rules_Lbl.Location = New System.Drawing.Point(528, 8)
        Me.PW_Rules_Lbl.Size = New System.Drawing.Size(170, 20)
        Me.OPTIONS.Controls.Add(Me.PW_Rules_Lbl)
        Me.PW_GroupBox.Location = New System.Drawing.Point(8, 68)
        Me.PW_GroupBox.Size = New System.Drawing.Size(260, 236)
        Me.OPTIONS.Controls.Add(Me.PW_GroupBox)
        Me.Allow_Multiple_Logon.Location = New System.Drawing.Point(278, 68)
        Me.Allow_Multiple_Logon.Size = New System.Drawing.Size(240, 22)
        Me.OPTIONS.Controls.Add(Me.Allow_Multiple_Logon)
        Me.Video_Security.Location = New System.Drawing.Point(528, 68)
        Me.Video_Security.Size = New System.Drawing.Size(20, 20)
        Me.OPTIONS.Controls.Add(Me.Video_Security)
        Me.use_tv_cb.Location = New System.Drawing.Point(558, 68)
        Me.use_tv_cb.Size = New System.Drawing.Size(240, 22)
        Me.OPTIONS.Controls.Add(Me.use_tv_cb)
        Me.Auto_Logoff_Delay.Location = New System.Drawing.Point(10, 20)
        Me.Auto_Logoff_Delay.Size = New System.Drawing.Size(80, 22)
        Me.Auto_Logoff_GB.Controls.Add(Me.Auto_Logoff_Delay)
        Me.Req_Special.Location = New System.Drawing.Point(10, 20)
        Me.Req_Special.Size = New System.Drawing.Size(240, 22)
        Me.PW_GroupBox.Controls.Add(Me.Req_Special)
        Me.Req_Upper.Location = New System.Drawing.Point(10, 46)
        Me.Req_Upper.Size = New System.Drawing.Size(240, 22)
        Me.PW_GroupBox.Controls.Add(Me.Req_Upper)
        Me.Num_Lock_Fail.Location = New System.Drawing.Point(10, 72)
        Me.Num_Lock_Fail.Size = New System.Drawing.Size(80, 22)
        Me.PW_GroupBox.Controls.Add(Me.Num_Lock_Fail)
        Me.Num_Previous.Location = New System.Drawing.Point(10, 98)
        Me.Num_Previous.Size = New System.Drawing.Size(80, 22)
        Me.PW_GroupBox.Controls.Add(Me.Num_Previous)
        Me.Num_Chars.Location = New System.Drawing.Point(10, 124)
        Me.Num_Chars.Size = New System.Drawing.Size(80, 22)
        Me.PW_GroupBox.Controls.Add(Me.Num_Chars)
        Me.Num_Change.Location = New System.Drawing.Point(10, 150)
        Me.Num_Change.Size = New System.Drawing.Size(80, 22)
        Me.PW_GroupBox.Controls.Add(Me.Num_Change)
        Me.Req_Number.Location = New System.Drawing.Point(10, 176)
        Me.Req_Number.Size = New System.Drawing.Size(240, 22)
        Me.PW_GroupBox.Controls.Add(Me.Req_Number)
        Me.Num_Consec.Location = New System.Drawing.Point(10, 202)
        Me.Num_Consec.Size = New System.Drawing.Size(80, 22)
        Me.PW_GroupBox.Controls.Add(Me.Num_Consec)
        Me.Cfg_Full.Location = New System.Drawing.Point(10, 20)
        Me.Cfg_Full.Size = New System.Drawing.Size(140, 22)
        Me.Cfg_GB.Controls.Add(Me.Cfg_Full)
        Me.Cfg_View.Location = New System.Drawing.Point(10, 46)
        Me.Cfg_View.Size = New System.Drawing.Size(140, 22)
        Me.Cfg_GB.Controls.Add(Me.Cfg_View)
        Me.Cfg_No.Location = New System.Drawing.Point(10, 72)
        Me.Cfg_No.Size = New System.Drawing.Size(140, 22)
        Me.Cfg_GB.Controls.Add(Me.Cfg_No)
        Me.Report_Full.Location = New System.Drawing.Point(10, 20)
        Me.Report_Full.Size = New System.Drawing.Size(140, 22)
        Me.Report_GB.Controls.Add(Me.Report_Full)
        Me.Report_View.Location = New System.Drawing.Point(10, 46)
        Me.Report_View.Size = New System.Drawing.Size(140, 22)
        Me.Report_GB.Controls.Add(Me.Report_View)
        Me.Report_No.Location = New System.Drawing.Point(10, 72)
        Me.Report_No.Size = New System.Drawing.Size(140, 22)
        Me.Report_GB.Controls.Add(Me.Report_No)
        Me.MI_Full.Location = New System.Drawing.Point(10, 20)
        Me.MI_Full.Size = New System.Drawing.Size(140, 22)
        Me.MI_GB.Controls.Add(Me.MI_Full)
        Me.MI_View.Location = New System.Drawing.Point(10, 46)
        Me.MI_View.Size = New System.Drawing.Size(140, 22)
        Me.MI_GB.Controls.Add(Me.MI_View)
        Me.MI_No.Location = New System.Drawing.Point(10, 72)
        Me.MI_No.Size = New System.Drawing.Size(140, 22)
        Me.MI_GB.Controls.Add(Me.MI_No)
        Me.MI_Limited.Location = New System.Drawing.Point(10, 98)
        Me.MI_Limited.Size = New System.Drawing.Size(140, 22)
        Me.MI_GB.Controls.Add(Me.MI_Limited)
        Me.DrugDB_No.Location = New System.Drawing.Point(10, 20)
        Me.DrugDB_No.Size = New System.Drawing.Size(140, 22)
        Me.DrugDB_GB.Controls.Add(Me.DrugDB_No)
        Me.DrugDB_Full.Location = New System.Drawing.Point(10, 46)
        Me.DrugDB_Full.Size = New System.Drawing.Size(140, 22)
        Me.DrugDB_GB.Controls.Add(Me.DrugDB_Full)
        Me.DrugDB_View.Location = New System.Drawing.Point(10, 72)
        Me.DrugDB_View.Size = New System.Drawing.Size(140, 22)
        Me.DrugDB_GB.Controls.Add(Me.DrugDB_View)
        Me.GroupBox_Period.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox_Period.Size = New System.Drawing.Size(260, 80)
        Me.LOGS.Controls.Add(Me.GroupBox_Period)
        Me.GroupBox_Rpt.Location = New System.Drawing.Point(278, 8)
        Me.GroupBox_Rpt.Size = New System.Drawing.Size(260, 158)
        Me.LOGS.Controls.Add(Me.GroupBox_Rpt)
        Me.Rpt_Show_Btn.Location = New System.Drawing.Point(548, 8)
        Me.Rpt_Show_Btn.Size = New System.Drawing.Size(130, 26)
        Me.LOGS.Controls.Add(Me.Rpt_Show_Btn)
        Me.ComboBox2.Location = New System.Drawing.Point(8, 172)
        Me.ComboBox2.Size = New System.Drawing.Size(220, 24)
        Me.LOGS.Controls.Add(Me.ComboBox2)
        Me.Rpt_From_TimePicker.Location = New System.Drawing.Point(10, 20)
        Me.Rpt_From_TimePicker.Size = New System.Drawing.Size(200, 22)
        Me.GroupBox_Period.Controls.Add(Me.Rpt_From_TimePicker)
        Me.Rpt_To_TimePicker.Location = New System.Drawing.Point(10, 46)
        Me.Rpt_To_TimePicker.Size = New System.Drawing.Size(200, 22)
        Me.GroupBox_Period.Controls.Add(Me.Rpt_To_TimePicker)
        Me.Rpt_Inactive_Users.Location = New System.Drawing.Point(10, 20)
        Me.Rpt_Inactive_Users.Size = New System.Drawing.Size(140, 22)
        Me.GroupBox_Rpt.Controls.Add(Me.Rpt_Inactive_Users)
        Me.Rpt_Access_Revoked.Location = New System.Drawing.Point(10, 46)
        Me.Rpt_Access_Revoked.Size = New System.Drawing.Size(140, 22)
        Me.GroupBox_Rpt.Controls.Add(Me.Rpt_Access_Revoked)
        Me.Rpt_Logon_Errors.Location = New System.Drawing.Point(10, 72)
        Me.Rpt_Logon_Errors.Size = New System.Drawing.Size(140, 22)
        Me.GroupBox_Rpt.Controls.Add(Me.Rpt_Logon_Errors)
        Me.Rpt_Security_Activity.Location = New System.Drawing.Point(10, 98)
        Me.Rpt_Security_Activity.Size = New System.Drawing.Size(140, 22)
        Me.GroupBox_Rpt.Controls.Add(Me.Rpt_Security_Activity)
        Me.Rpt_User_Activity.Location = New System.Drawing.Point(10, 124)
        Me.Rpt_User_Activity.Size = New System.Drawing.Size(140, 22)
        Me.GroupBox_Rpt.Controls.Add(Me.Rpt_User_Activity)
        Me.Close_Btn.Name = "Close_Btn"
        Me.Close_Btn.Text = "Close"
        Me.Close_Btn.Location = New System.Drawing.Point(760, 535)
        Me.Close_Btn.Size = New System.Drawing.Size(100, 28)
        Me.ClientSize = New System.Drawing.Size(876, 572)
        Me.Controls.Add(Me.Main_TabContol)
        Me.Controls.Add(Me.Close_Btn)
        AddHandler Me.Load, AddressOf Me.SecurityCenter_Load
        AddHandler Me.FormClosing, AddressOf Me.SecurityCenter_FormClosing
        Me.Name = "SecurityCenter"
        Me.Text = "Security Center"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
    End Sub
End Class
