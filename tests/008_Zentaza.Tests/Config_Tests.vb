Imports Xunit
Imports Zentaza
Imports Zentaza.My
Imports System.Windows.Forms

' Each test starts TelbeTo's own start path (Initialize_Data, as Form1_Load runs it) on a new
' DataDir whose databases come from the shipped schema, then drives the job through Form1.
Public Class Config_Tests

    Private Shared ReadOnly Property F As Form1
        Get
            Return MyProject.Forms.Form1
        End Get
    End Property

    Private Shared Made_Dir As String

    ' The databases are made once as `./run.sh data` makes them: the installer's own database update
    ' (017's DB_Update_Only, from build/UAC_Zentaza.exe) on a folder holding DISPDDL.DB3 and Translate2.txt.
    ' Each start copies them into a new DataDir.
    Friend Shared Sub Start(ParamArray ByVal Seed() As String)
        Dim Build As String = IO.Path.GetFullPath(IO.Path.Combine(AppContext.BaseDirectory, "../../../../build"))
        If Made_Dir Is Nothing Then
            Made_Dir = TestData.New_DataDir()
            For Each Name As String In {"DISPDDL.DB3", "Translate2.txt"}
                IO.File.Copy(IO.Path.Combine(Build, Name), IO.Path.Combine(Made_Dir, Name))
            Next
            Dim Upd = CType(Activator.CreateInstance(Reflection.Assembly.LoadFrom(IO.Path.Combine(Build, "UAC_Zentaza.exe")).GetType("Zentaza.DB_Update_Only")), Form)
            Upd.Show()
            Assert.True(Mail_Tests.Wait_For(Function() Upd.IsDisposed, 120), "the database update listed errors")
        End If
        TestData.New_DataDir()
        For Each File_ As String In IO.Directory.GetFiles(Made_Dir)
            IO.File.Copy(File_, IO.Path.Combine(Common.SQL_Cls.DataDir, IO.Path.GetFileName(File_)))
        Next
        For Each Sql As String In Seed
            Query("DISPCFG", Sql)
        Next
        ' A form closed after ShowDialog is kept and raises no Shown again: each start lets go of every form
        ' that the tests before left (Form1 too), so that a test that waits for a dialog gets a new one.
        For Each P In MyProject.Forms.GetType.GetProperties
            P.SetValue(MyProject.Forms, Nothing)
        Next
        F.Show()
        Application.DoEvents()
    End Sub

    ' Runs Act once, when Dlg is next shown (inside its ShowDialog).
    Friend Shared Sub On_Shown(ByVal Dlg As Form, ByVal Act As Action)
        Dim H As EventHandler = Nothing
        H = Sub(Sender As Object, E As EventArgs)
                RemoveHandler Dlg.Shown, H
                Act()
            End Sub
        AddHandler Dlg.Shown, H
    End Sub

    ' Raises Click as the user would, also for a button on a tab page that is not in front.
    Friend Shared Sub Click(ByVal Ctrl As Object)
        Ctrl.GetType().GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Ctrl, {EventArgs.Empty})
    End Sub

    ' Answers the message and input boxes that the code opens while Act runs: an input box gets
    ' Input, a message box its Yes or OK button. Returns how many boxes were answered.
    Friend Shared Function Answering(ByVal Input As String, ByVal Act As Action) As Integer
        Dim Seen As Integer = 0
        Dim T As New Timer With {.Interval = 100}
        AddHandler T.Tick, Sub()
                               For Each Frm As Form In Application.OpenForms.Cast(Of Form).ToList
                                   If Not Frm.Modal OrElse Frm Is F Then Continue For
                                   Dim Ctrls = Frm.Controls.Cast(Of Control).ToList
                                   Dim Box = Ctrls.OfType(Of TextBox).FirstOrDefault
                                   Dim Btn = Ctrls.OfType(Of Button).FirstOrDefault(Function(B) B.Text.Replace("&", "") = "Yes" Or B.Text.Replace("&", "") = "OK")
                                   If Btn Is Nothing Then Continue For
                                   If Box IsNot Nothing Then Box.Text = Input
                                   Seen += 1
                                   Btn.PerformClick()
                               Next
                           End Sub
        T.Start()
        Try
            Act()
        Finally
            T.Stop()
        End Try
        Return Seen
    End Function

    ' Runs Act once on the first open form of type T (a dialog the code creates itself).
    Friend Shared Sub On_Open(Of T As Form)(ByVal Act As Action(Of T))
        Dim Tmr As New Timer With {.Interval = 100}
        AddHandler Tmr.Tick, Sub()
                                 Dim Frm = Application.OpenForms.OfType(Of T).FirstOrDefault
                                 If Frm Is Nothing OrElse Not Frm.Visible Then Exit Sub
                                 Tmr.Stop()
                                 Act(Frm)
                             End Sub
        Tmr.Start()
    End Sub

    ' Raises a protected event method such as OnLeave, as the user's action would.
    Friend Shared Sub Raise(ByVal Ctrl As Control, ByVal Method As String)
        Ctrl.GetType().GetMethod(Method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Ctrl, {EventArgs.Empty})
    End Sub

    ' Starts the servers' stand-in (build/Servers_Standin.exe) on free ports and points the program at it.
    Friend Shared Function Start_Servers(ByVal Root As String) As Process
        Dim L As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        L.Start()
        Dim Port As Integer = CType(L.LocalEndpoint, Net.IPEndPoint).Port
        L.Stop()
        Dim Build As String = IO.Path.GetFullPath(IO.Path.Combine(AppContext.BaseDirectory, "../../../../build"))
        Start_Servers = Process.Start(New ProcessStartInfo("mono", String.Format("""{0}"" ""{1}"" {2} {3} {4}", IO.Path.Combine(Build, "Servers_Standin.exe"), Root, Port, Port + 1, Port + 2)) With {.UseShellExecute = False})
        Environment.SetEnvironmentVariable("ZENTAZA_SERVER", "http://127.0.0.1:" & Port)
        For Try_No As Integer = 1 To 100 ' until it listens
            Threading.Thread.Sleep(200)
            Try
                Using C As New Net.Sockets.TcpClient("127.0.0.1", Port)
                End Using
                Exit For
            Catch ex As Net.Sockets.SocketException
            End Try
        Next
    End Function

    ' Stops what Start_Servers started and lets go of its address.
    Friend Shared Sub Stop_Servers(ByVal Srv As Process)
        Environment.SetEnvironmentVariable("ZENTAZA_SERVER", Nothing)
        Srv.Kill()
    End Sub

    Friend Shared Function Query(ByVal DB As String, ByVal Sql As String) As Object
        Dim Cnx As New Common.SQL_Cls.SQL_Connectors(1)
        Common_Module.Common.OpenConnection2(Cnx.Conn, DB, True, True)
        Cnx.Cmd.CommandText = Sql
        Query = Cnx.Cmd.ExecuteScalar
        Cnx.Dispose()
    End Function

    <Fact>
    Public Sub Load_Config_Fills_The_Window()
        Start()
        Assert.Equal("MAIN CONFIG", F.Config_List.Text)
        Assert.True(F.Printer_List.Items.Count > 0)
        Assert.Equal(Config.Std.NbDays_Default, CInt(F.NbDays_Default.Value))
        Assert.False(F.Save_Btn.Enabled)
    End Sub

    <Fact>
    Public Sub Change_Is_Detected_Saved_And_Read_Back()
        Start()
        Dim Days As Integer = CInt(F.Reprint_Retention.Value) + 7
        F.Reprint_Retention.Value = Days
        Assert.True(F.Save_Btn.Enabled)
        Assert.Contains(Config_Change_List, Function(C) C.Field = "RETENTION PERIOD")
        Click(F.Save_Btn)
        Assert.Equal(Days, Config.Common.Retention_Period)
        Assert.False(F.Save_Btn.Enabled)
        Dim Cfg As Common.Non_SQL.Common_Config_Struc
        Common_Module.Common.Exec_Load_Common_Config(Cfg, -1)
        Assert.Equal(Days, Cfg.Retention_Period)
    End Sub

    <Fact>
    Public Sub New_Store_Is_Created_And_Shown()
        Start()
        Dim Dlg = MyProject.Forms.Basic_Config
        On_Shown(Dlg, Sub()
                          Dlg.Dflt_ph_name.Text = "Second Pharmacy"
                          Dlg.Dflt_Ph_Adr1.Text = "12 Main Street"
                          Dlg.Dflt_ph_City.Text = "Springfield"
                          Dlg.Dflt_Ph_State.SelectedIndex = 5
                          Dlg.Dflt_ph_Zip.Text = "12345"
                          Dlg.Dflt_Ph_Phone.Text = "5551234567"
                          Dlg.Dflt_Ph_Email.Text = "rx@second.example"
                          Dlg.Pharm_NPI.Text = "1234567890"
                          Dlg.Pharmacist.Text = "Jane Doe"
                          If Dlg.Button1.Enabled Then Dlg.Button1.PerformClick() Else Dlg.Close()
                      End Sub)
        Click(F.New_Store_Btn)
        Assert.Contains(Config.Common.Pharm_Info, Function(P) P.Pharm_Name = "Second Pharmacy")
        Assert.Contains("Second Pharmacy", F.Dflt_Ph_Name.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub New_SIG_Is_Saved()
        Start()
        Dim Dlg = MyProject.Forms.New_SIG
        On_Shown(Dlg, Sub()
                          Dlg.SIG_Abbrev.Text = "BIDX"
                          Dlg.SIG_Instr.Text = "Take twice a day"
                          If Dlg.OK_Button.Enabled Then Dlg.OK_Button.PerformClick() Else Dlg.Close()
                      End Sub)
        Click(F.New_SIG_Btn)
        Assert.True(F.Save_Btn.Enabled)
        Click(F.Save_Btn)
        Assert.Contains(Config.Common.SIGS, Function(S) S.SIG = "BIDX" And S.Texte = "Take twice a day")
    End Sub

    ' Two prescribers are saved (the second does not take the first one's city), then the first is
    ' picked from the list on the Prescribers tab and edited.
    <Fact>
    Public Sub Prescribers_Are_Saved_Picked_And_Edited()
        Start()
        Click(F.Presc_NewBtn)
        F.Presc_FN.Text = "Gregory"
        F.Presc_LN.Text = "House"
        F.Presc_City.Text = "Princeton"
        Raise(F.Presc_City, "OnLeave")
        Assert.True(F.Save_Btn.Enabled)
        Click(F.Save_Btn)
        Click(F.Presc_NewBtn)
        Assert.Equal("", F.Presc_City.Text)
        F.Presc_FN.Text = "James"
        F.Presc_LN.Text = "Wilson"
        Click(F.Save_Btn)
        Assert.Same(F.Tab_Presc, F.Presc_FullName.Parent)
        F.Presc_FullName.SelectedItem = "House, Gregory"
        Assert.Equal("Princeton", F.Presc_City.Text)
        F.Presc_Phone.Text = "5551234567"
        Raise(F.Presc_Phone, "OnLeave")
        Click(F.Save_Btn)
        Assert.Contains(Config.Common.Prescribers, Function(P) P.Prescriber_LastName = "House" And P.Prescriber_City = "Princeton" And P.Prescriber_Phone = "5551234567")
        Assert.Contains(Config.Common.Prescribers, Function(P) P.Prescriber_LastName = "Wilson" And P.Prescriber_City = "" And P.Prescriber_Phone = "")
    End Sub

    <Fact>
    Public Sub Tray_Test_Page_Goes_To_The_Printing_Program()
        Start()
        Dim Job As String = Common.SQL_Cls.DataDir & "\DSPREPRINT.TXT"
        Click(F.Validate_8_day_Blue)
        Dim Msg As String = Common_Module.Cmn_NonSQL.AES_Decrypt(IO.File.ReadAllText(Job))
        Assert.Contains("T TRAYS-" & F.Days8_Blue_Tray.Text & "##8 Days Blue Labels##Letter", Msg)
    End Sub

    ' The preview job goes whole to the printing program's stand-in (build/DispBatch.exe), which hands
    ' the preview back (PREVIEW_ON) and logs the job; the wait window closes when it is done.
    <Fact>
    Public Sub Label_Preview_Reaches_The_Printing_Program()
        Start()
        Dim Build As String = IO.Path.GetFullPath(IO.Path.Combine(AppContext.BaseDirectory, "../../../../build"))
        Dim Printer As Process = Process.Start(New ProcessStartInfo("mono", String.Format("""{0}"" ""{1}""", IO.Path.Combine(Build, "DispBatch.exe"), Common.SQL_Cls.DataDir)) With {.UseShellExecute = False})
        Try
            Click(F.Label_Preview)
            Assert.True(MyProject.Forms.Generate_Preview.Visible)
            Assert.True(Mail_Tests.Wait_For(Function() Not MyProject.Forms.Generate_Preview.Visible))
        Finally
            Printer.Kill()
        End Try
        Dim Log As String = IO.File.ReadAllText(IO.Path.Combine(Common.SQL_Cls.DataDir, "DISPBATCH_PRINTED.LOG"))
        Assert.Contains(vbCrLf & "T STD" & vbCrLf, Common_Module.Cmn_NonSQL.AES_Decrypt(Log.Substring(Log.IndexOf(vbLf) + 1).Trim))
    End Sub

    ' A configuration made in the manager; the menus still answer after the configuration is read
    ' again, and the new one, chosen in the list, shows and saves its own rows.
    <Fact>
    Public Sub Configuration_Manager_Creates_A_Configuration_That_Is_Chosen_And_Saved()
        Start()
        Dim Mgr = MyProject.Forms.Config_Mgr
        On_Shown(Mgr, Sub()
                          Answering("WEEKLY", Sub() Click(Mgr.New_Facility_Btn))
                          Mgr.Close()
                      End Sub)
        Click(F.ManageConfigurationsToolStripMenuItem)
        Assert.Contains("WEEKLY", F.Config_List.Items.Cast(Of String))
        Dim Opened As Boolean = False
        On_Open(Of SecurityCenter)(Sub(Sec)
                                       Opened = True
                                       Sec.Close()
                                   End Sub)
        Answering("", Sub() Click(F.Security_Menu))
        Assert.True(Opened)
        Dim Weekly As Integer = Common_Module.Common.Get_Config_No_From_Config_Name("WEEKLY")
        F.Config_List.SelectedItem = "WEEKLY"
        Assert.Equal("WEEKLY", Config.Std.Config_Name)
        F.Total_Pill_Qty.Checked = Not F.Total_Pill_Qty.Checked
        Click(F.Save_Btn)
        Assert.Equal(CLng(Weekly), Query("DISPCFG", "SELECT CONFIG_NO FROM CONFIG WHERE ITEM = 'TOTAL PILL QTY'"))
    End Sub

    <Fact>
    Public Sub Security_Center_Creates_A_User()
        Start()
        Dim Can_Create As Boolean = False
        On_Open(Of SecurityCenter)(Sub(Sec)
                                       Sec.Use_Security.Checked = True
                                       Sec.Main_TabContol.SelectedTab = Sec.USERS
                                       Sec.Userid2_TB.Text = "jdoe"
                                       Sec.UserName_TB.Text = "John Doe"
                                       Sec.Email_TB.Text = "jdoe@pharmacy.example"
                                       Can_Create = Sec.USERS.Contains(Sec.Userid2_TB) And Sec.Create_User_Btn.Enabled
                                       Answering("", Sub()
                                                         Click(Sec.Create_User_Btn)
                                                         Sec.Use_Security.Checked = False
                                                         Sec.Close()
                                                     End Sub)
                                   End Sub)
        Answering("", Sub() Click(F.Security_Menu))
        Assert.True(Can_Create)
        Assert.Equal("John Doe", Query("DISPSECU", "SELECT USER_NAME FROM USERS WHERE LOGON_USER_ID = 'jdoe'"))
        Assert.Equal(101L, Query("DISPSECU", "SELECT USER_ID FROM USERS WHERE LOGON_USER_ID = 'jdoe'")) ' the first user on an empty table
        Assert.Equal(1L, Query("DISPSECU", "SELECT COUNT(*) FROM LOGS WHERE MSG = 'John Doe'"))
    End Sub

    ' The Roles tab opens on a table with no roles, and the first role gets id 101 and is logged by name.
    <Fact>
    Public Sub Security_Center_Creates_The_First_Role()
        Start()
        On_Open(Of SecurityCenter)(Sub(Sec)
                                       Sec.Use_Security.Checked = True
                                       Answering("", Sub()
                                                         Sec.Main_TabContol.SelectedTab = Sec.ROLES
                                                         Sec.New_Role_TB.Text = "Pharmacist"
                                                         Click(Sec.New_Role_Btn)
                                                         Sec.Use_Security.Checked = False
                                                         Sec.Close()
                                                     End Sub)
                                   End Sub)
        Answering("", Sub() Click(F.Security_Menu))
        Assert.Equal(101L, Query("DISPSECU", "SELECT ROLE_ID FROM ROLES WHERE ROLE_NAME = 'PHARMACIST'"))
        Assert.Equal(1L, Query("DISPSECU", "SELECT COUNT(*) FROM LOGS WHERE MSG = 'Pharmacist'"))
    End Sub

    <Fact>
    Public Sub Backup_Settings_Are_Saved()
        Start()
        Dim Dlg = MyProject.Forms.Backup_Setup
        Dim Folder As String = IO.Path.Combine(Common.SQL_Cls.DataDir, "backups")
        IO.Directory.CreateDirectory(Folder)
        On_Shown(Dlg, Sub()
                          Dlg.Backup_Check.Checked = True
                          Dlg.Backup_Frequency.Text = "Every Week"
                          Dlg.Backup_Day.Text = "Monday"
                          Dlg.Backup_Copies.Value = 5
                          Dlg.Backup_Folder.Text = Folder
                          If Dlg.OK_Button.Enabled Then Answering("", Sub() Dlg.OK_Button.PerformClick()) Else Dlg.Close()
                      End Sub)
        Click(F.Backup_change)
        Assert.Equal("Monday", Backup_Config.Backup_Day)
        Assert.Equal(5, Backup_Config.Backup_Copies)
        Assert.Equal(Folder, F.Backup_Folder.Text)
    End Sub

    <Fact>
    Public Sub HL7_Facility_Is_Added_And_Saved()
        Start()
        Dim Dlg = MyProject.Forms.HL7_Facility
        On_Shown(Dlg, Sub()
                          Dlg.Facility_ID.Text = "NORTHWING"
                          Dlg.Server_Name.Text = "hl7.pharmacy.example"
                          Dlg.Port_No.Text = "6903"
                          Dlg.OK_Button.PerformClick()
                      End Sub)
        Click(F.HL7_New_Fac)
        Assert.Equal("NORTHWING", F.HL7_Fac_DG.Rows(0).Cells(0).Value)
        ' A double-click on the row (CellDoubleClick, which Mono raises) opens it in the same dialog.
        On_Open(Of HL7_Facility)(Sub(Edit)
                                     Edit.Port_No.Text = "6904"
                                     Edit.OK_Button.PerformClick()
                                 End Sub)
        F.HL7_Fac_DG.Rows(0).Selected = True
        F.HL7_Fac_DG.GetType().GetMethod("OnCellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F.HL7_Fac_DG, {New DataGridViewCellEventArgs(1, 0)})
        Assert.Equal("6904", F.HL7_Fac_DG.Rows(0).Cells(2).Value)
        On_Shown(MyProject.Forms.HL7_Monitor, Sub() MyProject.Forms.HL7_Monitor.Close())
        Click(F.HL7_DashBoard)
        Assert.Equal(6, MyProject.Forms.HL7_Monitor.ImageList1.Images.Count)
        ' An entry by ID alone, through the New button and the dialog it opens.
        Dim Add_HL7 = Sub(New_Btn As Button, Id As String)
                          On_Open(Of HL7_Facility)(Sub(Entry)
                                                       Entry.Facility_ID.Text = Id
                                                       Entry.OK_Button.PerformClick()
                                                   End Sub)
                          Click(New_Btn)
                      End Sub
        Add_HL7(F.HL7_New_Pharm, "MAINRX")
        Click(F.Save_Btn)
        Assert.Contains(Full_Cfg.HL7.Facilities, Function(H) H.Facility_Id = "NORTHWING" And H.Port = "6904")
        ' A later save of an unrelated setting keeps the saved HL7 rows (the save reads them back).
        F.Cells_RX.Checked = Not F.Cells_RX.Checked
        Click(F.Save_Btn)
        Assert.Contains(Full_Cfg.HL7.Facilities, Function(H) H.Facility_Id = "NORTHWING" And H.Port = "6904")
        Assert.Contains(Full_Cfg.HL7.Stores, Function(H) H.Facility_Id = "MAINRX")
        ' With a second of each saved, removing the first of each and saving, then the one left of each
        ' (now grid row 0, stored as VALUEINT 1) and saving, leaves none stored.
        Add_HL7(F.HL7_New_Fac, "SOUTHWING")
        Add_HL7(F.HL7_New_Pharm, "BRANCHRX")
        Click(F.Save_Btn)
        For Round As Integer = 1 To 2
            F.HL7_Fac_DG.Rows(0).Selected = True
            Click(F.HL7_Remove_Fac)
            F.HL7_Pharm_DG.Rows(0).Selected = True
            Click(F.HL7_Remove_Pharm)
            Click(F.Save_Btn)
        Next
        Assert.Empty(Full_Cfg.HL7.Facilities)
        Assert.Empty(Full_Cfg.HL7.Stores)
        ' One of each saved, then removed and replaced by another in the same session: the new ones are stored.
        Add_HL7(F.HL7_New_Fac, "EASTWING")
        Add_HL7(F.HL7_New_Pharm, "EASTRX")
        Click(F.Save_Btn)
        F.HL7_Fac_DG.Rows(0).Selected = True
        Click(F.HL7_Remove_Fac)
        F.HL7_Pharm_DG.Rows(0).Selected = True
        Click(F.HL7_Remove_Pharm)
        Add_HL7(F.HL7_New_Fac, "WESTWING")
        Add_HL7(F.HL7_New_Pharm, "WESTRX")
        Click(F.Save_Btn)
        Assert.Equal({"WESTWING", "WESTRX"}, Full_Cfg.HL7.Facilities.Concat(Full_Cfg.HL7.Stores).Select(Function(H) H.Facility_Id))
    End Sub

    ' The agreement is asked for again after the pharmacy's contact changes, only when it was
    ' signed before and not by fax.
    <Fact>
    Public Sub BAA_Is_Asked_Again_Only_When_Signed_By_A_Person()
        For Each Case_ As String In {"John", "Fax"}
            Start("INSERT INTO STORES (ITEM, VALUECHAR, VALUEINT, STORE_NO) VALUES ('PHARMNAME','Main Pharmacy',0,1)",
                  "INSERT INTO STORES (ITEM, VALUECHAR, VALUEINT, STORE_NO) VALUES ('PHARMPHONE','5551112222',0,1)")
            Common_Module.Common.Save_BAA("WS1", Case_, "Doe", "john@pharmacy.example", Format(Now, "yyyy-MM-dd HH:mm:ss"))
            Dim Asked As Boolean = False
            On_Shown(MyProject.Forms.BAA_Reval, Sub()
                                                    Asked = True
                                                    MyProject.Forms.BAA_Reval.Close()
                                                End Sub)
            F.Dflt_Ph_Phone.Text = "5559998888"
            Answering("", Sub() Click(F.Save_Btn))
            Assert.Equal(Case_ = "John", Asked)
        Next
    End Sub

    ' The admin menu stays closed without the administrator password.
    <Fact>
    Public Sub Admin_Functions_Stay_Behind_The_Password()
        Start()
        Dim Gate = MyProject.Forms.Secure_Access
        Dim OK_Enabled As Boolean = True
        On_Shown(Gate, Sub()
                           Gate.PasswordTextBox.Text = "admin"
                           OK_Enabled = Gate.OK.Enabled
                           Gate.Close()
                       End Sub)
        Dim Boxes As Integer = Answering("", Sub() Click(F.AdjustCustomSetToolStripMenuItem))
        Assert.False(OK_Enabled)
        Assert.Equal(1, Boxes)
        Assert.False(Application.OpenForms.OfType(Of CS_Maker).Any)
    End Sub

    <Fact>
    Public Sub New_Facility_Is_Saved()
        Start()
        Answering("NORTH", Sub() Click(F.New_Facility_Btn))
        F.Facility_Name.Text = "North Wing Care Home"
        Raise(F.Facility_Name, "OnLeave")
        Assert.True(F.Save_Btn.Enabled)
        Click(F.Save_Btn)
        Assert.Contains(Config.Common.Facilities, Function(Fac) Fac.Facility_ID = "NORTH" And Fac.Facility_name = "North Wing Care Home")
    End Sub
    ' The list and the set come from the download server (the stand-in, build/Servers_Standin.exe).
    <Fact>
    Public Sub Custom_Set_Is_Downloaded_And_Offered()
        Dim Root As String = IO.Path.Combine(IO.Path.GetTempPath(), "zentaza_srv_" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(IO.Path.Combine(Root, "Customization"))
        IO.File.WriteAllText(IO.Path.Combine(Root, "Customization", "CustomList.txt"), "Hilltop Pharmacy,Springfield,IL,HILLTOP.TXT" & vbCrLf)
        IO.File.WriteAllText(IO.Path.Combine(Root, "Customization", "HILLTOP.TXT"), "1,""HDR"",""PHARMNAME"","""",""Arial"",""Bold"",10,5,5,200,""L"",""Hilltop"")" & vbCrLf)
        Dim Srv As Process = Start_Servers(Root)
        Try
            Start()
            ' Options > Download Custom Sets, first row, Choose; each download opens a new dialog.
            Dim Download = Sub()
                               MyProject.Forms.Customizer_Loader = Nothing
                               Dim Dlg = MyProject.Forms.Customizer_Loader
                               On_Shown(Dlg, Sub()
                                                 Dlg.DGV1.Rows(0).Selected = True
                                                 Answering("", Sub() Click(Dlg.Select_Button))
                                                 Dlg.Close()
                                             End Sub)
                               Click(F.Customizer_MenuItem)
                           End Sub
            Download()
            Assert.Equal(1L, Query("DISPCUST", "SELECT COUNT(*) FROM SETS WHERE SET_NAME = 'Hilltop Pharmacy, Springfield, IL'"))
            Assert.Equal("Hilltop Pharmacy, Springfield, IL", F.Custom_SetName.Text)
            ' Replacing it with a set that does not load (its row lacks values) keeps the set there was.
            IO.File.WriteAllText(IO.Path.Combine(Root, "Customization", "HILLTOP.TXT"), "1,""HDR"",""PHARMNAME"")" & vbCrLf)
            Download()
            Assert.Equal(1L, Query("DISPCUST", "SELECT COUNT(*) FROM CUSTOMSET C JOIN SETS S ON S.SET_NO = C.SET_NO WHERE S.SET_NAME = 'Hilltop Pharmacy, Springfield, IL'"))
        Finally
            Stop_Servers(Srv)
        End Try
    End Sub
    <Fact>
    Public Sub New_Intake_Times_Are_Saved()
        Start()
        Dim Dlg = MyProject.Forms.Int_Time
        On_Shown(Dlg, Sub()
                          Dlg.New_Intake_Name.Text = "Care Home"
                          If Dlg.OK_Button.Enabled Then Answering("", Sub() Dlg.OK_Button.PerformClick()) Else Dlg.Close()
                      End Sub)
        Click(F.New_Intake_Button)
        Assert.Contains("Care Home", F.Intake_Name.Items.Cast(Of String))
        Assert.Equal(1L, Query("DISPCFG", "SELECT COUNT(*) FROM INT_TIMES WHERE ITEM = 'INTAKE NAME' AND VALUECHAR = 'Care Home'"))
    End Sub
    <Fact>
    Public Sub New_Language_Is_Saved()
        Start()
        Dim Dlg = MyProject.Forms.New_Language
        On_Shown(Dlg, Sub()
                          Dlg.Lang.SelectedIndex = Dlg.Lang.Items.Count - 1
                          Dlg.Lng_Name.Text = "Esperanto"
                          Dlg.Abbrev_Name.Text = "eo"
                          Dlg.AM.Text = "Mateno" : Dlg.PM.Text = "Tagmezo" : Dlg.SP.Text = "Vespero" : Dlg.HS.Text = "Nokto"
                          Dlg.unused.Text = "Neuzata" : Dlg.PRN.Text = "Laubezone"
                          If Dlg.OK_Button.Enabled Then Dlg.OK_Button.PerformClick() Else Dlg.Close()
                      End Sub)
        Click(F.Add_Language)
        Assert.True(F.Save_Btn.Enabled)
        Click(F.Save_Btn)
        Assert.Contains(Config.Common.Languages, Function(L) L.Full = "Esperanto" And L.Abbrev = "EO" And L.AM_Long = "Mateno")
    End Sub

    ' The installer's conversion stores the default set first; both sets must load back after the save.
    <Fact>
    Public Sub Colour_Set_Is_Saved_And_Read_Back()
        Start()
        Common_Module.Common.Convert_MAR_To_MOR_and_Color_Sets_in_Config()
        Dim Dlg = MyProject.Forms.Color_Sel
        On_Shown(Dlg, Sub()
                          Dlg.New_Set_Name.Text = "Night Shift"
                          Answering("", Sub() Dlg.New_Set_Btn.PerformClick())
                          Dlg.OK_Button.PerformClick()
                      End Sub)
        Click(F.Color_Select)
        Assert.Equal({"Zentaza", "Night Shift"}, Config.Common.Color_Sets.Select(Function(C) C.Color_Set_Name).OrderByDescending(Function(N) N = "Zentaza").ToArray)
    End Sub

    <Fact>
    Public Sub Header_Title_Is_Saved()
        Start()
        Dim Dlg = MyProject.Forms.Hdr_Titles
        Dim Field As String = ""
        On_Shown(Dlg, Sub()
                          Field = Dlg.ListBox1.Text
                          Dlg.Lbl_Title.Text = "Resident"
                          Raise(Dlg.Lbl_Title, "OnLeave")
                          Dlg.OK_Button.PerformClick()
                      End Sub)
        Click(F.Hdr_Titles_Btn)
        Click(F.Save_Btn)
        Assert.Equal("Resident", Config.Std.Field_Titles.First(Function(T) T.Field_Name = Field).Label_Title)
    End Sub

    <Fact>
    Public Sub Logo_From_Image_Database_Is_Saved()
        Start()
        Dim Png As String = IO.Path.Combine(Common.SQL_Cls.DataDir, "Logo.png")
        Using B As New Drawing.Bitmap(40, 20)
            B.Save(Png, Drawing.Imaging.ImageFormat.Png)
        End Using
        Common_Module.Common.Insert_Config_Image_in_DB(Png, 50, True, -1)
        Dim Dlg = MyProject.Forms.Choose_DB_Image
        On_Shown(Dlg, Sub() Raise(Dlg.PictureBox1, "OnDoubleClick"))
        Click(F.DB_Logo_Btn)
        Click(F.Save_Btn)
        Assert.Equal(Png, Config.Common.LogoFileName)
    End Sub

    <Fact>
    Public Sub Interface_Settings_Are_Saved()
        Start()
        F.interface_name.Text = "QS/1 HL7"
        F.Auto_Capture.Checked = True
        Assert.True(F.TabControl1.TabPages.Contains(F.QS1_HL7))
        Click(F.Save_Btn)
        Assert.Equal("QS/1 HL7", Config.Common.Interface_Name)
        Assert.Equal("AUTO", Config.Common.Extract_Manual_Pick)
    End Sub

    ' The designer opens behind the administrator password (Secure_Access), so the test starts it directly.
    <Fact>
    Public Sub Custom_Set_Designer_Saves_A_New_Set()
        Start()
        Dim Cs = MyProject.Forms.CS_Maker
        Cs.Show()
        Cs.cbo_Info.SelectedIndex = 1
        Cs.tb_Text.Text = "Night"
        Click(Cs.but_Add)
        Dim Info As String = Cs.cbo_Info.Text
        Answering("Night Labels", Sub() Click(Cs.Save_Btn))
        Cs.Close()
        Assert.Equal("TOPHD/" & Info & "/Night", Query("DISPCUST", "SELECT C.SECTION || '/' || C.INFO || '/' || C.TEXT FROM CUSTOMSET C JOIN SETS S ON S.SET_NO = C.SET_NO WHERE S.SET_NAME = 'Night Labels'"))
    End Sub

    <Fact>
    Public Sub Comm_Method_Is_Tried_And_Set()
        Dim Srv As Process = Start_Servers(IO.Path.Combine(IO.Path.GetTempPath(), "zentaza_srv_" & Guid.NewGuid.ToString("N")))
        Try
            Start()
            ' The relay addresses are made when Non_SQL is made: remake it as a program started now would.
            Common_Module.Cmn_NonSQL = New Global.Common.Non_SQL
            Dim Dlg = MyProject.Forms.Comm_Method
            Dim Result As String = ""
            On_Shown(Dlg, Sub()
                              Click(Dlg.Try_Ngrok)
                              Dim Limit As Date = Now.AddSeconds(20)
                              While Not Dlg.Set_NGrok.Visible AndAlso Now < Limit
                                  Application.DoEvents()
                              End While
                              Result = Dlg.Ngrok_Result.Text
                              Click(Dlg.Set_NGrok)
                              Dlg.Close()
                          End Sub)
            Click(F.SwitchWebServiceProviderToolStripMenuItem)
            Assert.StartsWith("Valid Connection", Result)
            Assert.Equal("WG1", Query("DISPCFG", "SELECT VALUECHAR FROM LCL_CONFIG WHERE ITEM = 'COMM METHOD'"))
        Finally
            Stop_Servers(Srv)
        End Try
    End Sub
    ' Admin menu: the multi-user setting (behind Secure_Access, so started directly) lets a second copy run
    ' while its folder exists, also after the configuration is read again.
    <Fact>
    Public Sub Multi_User_Setting_Allows_A_Second_Copy()
        Start()
        Dim Dlg = MyProject.Forms.MultiUser
        On_Shown(Dlg, Sub()
                          Dlg.Kind.Text = "DIRECTORY"
                          Dlg.Path_Txt.Text = Common.SQL_Cls.DataDir
                          Dlg.OK_Button.PerformClick()
                      End Sub)
        Dlg.ShowDialog()
        Dim Cfg As Common.Non_SQL.Common_Config_Struc
        Common_Module.Common.Exec_Load_Common_Config(Cfg, -1)
        Assert.True(Common_Module.Cmn_NonSQL.Check_Multi_User_Allowed(Cfg.Multi_User))
    End Sub
End Class
