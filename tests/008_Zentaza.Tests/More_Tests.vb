Imports System.IO
Imports Xunit
Imports Zentaza
Imports Zentaza.My
Imports System.Windows.Forms

' More jobs of TelbeTo, started as Config_Tests starts it: error reporting, known languages, the BAA,
' quick messages, paper adjustment and offsets, the label designer's preview, icons and pill photos.
Public Class More_Tests

    Private Shared ReadOnly Property F As Form1
        Get
            Return MyProject.Forms.Form1
        End Get
    End Property

    ' Answers (Yes or OK) every message box that the code opens while Act runs, and until Done holds
    ' when it is given, and returns their texts.
    Friend Shared Function Messages(ByVal Act As Action, Optional ByVal Done As Func(Of List(Of String), Boolean) = Nothing) As List(Of String)
        Dim Seen As New List(Of String)
        Dim T As New Timer With {.Interval = 50}
        AddHandler T.Tick, Sub()
                               For Each Frm As Form In Application.OpenForms.Cast(Of Form).ToList
                                   Dim Fld = Frm.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                   If Fld Is Nothing OrElse Not Frm.Visible Then Continue For
                                   Dim Btn = Frm.Controls.OfType(Of Button).FirstOrDefault(Function(B) B.Text.Replace("&", "") = "Yes" Or B.Text.Replace("&", "") = "OK")
                                   If Btn Is Nothing Then Continue For
                                   Seen.Add(CStr(Fld.GetValue(Frm)))
                                   Btn.PerformClick()
                               Next
                           End Sub
        T.Start()
        Try
            Act()
            If Done IsNot Nothing Then Mail_Tests.Wait_For(Function() Done(Seen))
        Finally
            T.Stop()
        End Try
        Return Seen
    End Function

    ' Picks File_Name in the program's own file dialog (Mono's dialog form) when it is next shown.
    Private Shared Sub Pick_File(ByVal Dlg As FileDialog, ByVal File_Name As String)
        Dim Box = CType(GetType(FileDialog).GetField("fileNameComboBox", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Dlg), ComboBox)
        Dim Btn = CType(GetType(FileDialog).GetField("openSaveButton", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Dlg), Button)
        ' The answer is given again at each tick until the dialog has closed: a click that comes while Mono is
        ' still laying the dialog out can be lost, and the modal dialog would then wait for ever.
        Dim T As New Timer With {.Interval = 100}
        Dim Answered As Boolean = False
        AddHandler T.Tick, Sub()
                               If Btn.FindForm Is Nothing OrElse Not Btn.FindForm.Visible Then
                                   If Answered Then T.Stop()
                                   Exit Sub
                               End If
                               Box.Text = File_Name
                               Btn.PerformClick()
                               Answered = True
                           End Sub
        T.Start()
    End Sub

    ' Job 23: an exception that nothing caught reaches the application's UnhandledException handler, which
    ' shows the Unhandled form: it files UNHANDLED.TXT and reports the error to the web service (the stand-in).
    ' Errors kept by Common are sent at start (Thread_Error); the auto log-off timer runs when security asks for it.
    <Fact>
    Public Sub Unhandled_Error_Is_Filed_And_Reported()
        Dim Root As String = Path.Combine(Path.GetTempPath(), "zentaza_srv_" & Guid.NewGuid.ToString("N"))
        Dim Srv As Process = Config_Tests.Start_Servers(Root)
        Try
            Common_Module.Common.Cmn_NonSQL = New Global.Common.Non_SQL ' the service address as a program started now makes it
            Config_Tests.Start("INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, CONFIG_NO) VALUES ('COMM METHOD','WG1',0,-1)",
                               "INSERT INTO CMN_CONFIG (ITEM, VALUECHAR, VALUEINT) VALUES ('SECURITY AUTO_LOGOFF','',5)")
            Dim Logoff_On As Boolean = Main_Module.Auto_Logoff_Timer.Enabled
            Main_Module.Auto_Logoff_Timer.Stop()
            Assert.True(Logoff_On)
            ' An error that Common kept goes to the service (Thread_Error) when the program starts again.
            Common_Module.Common.Send_Error("Check_Tray", "", "Tray 9 missing", New StackTrace())
            Assert.True(File.Exists(Global.Common.SQL_Cls.DataDir & "/ERROR.LOG"))
            MyProject.Forms.Form1 = Nothing
            F.Show()
            Main_Module.Auto_Logoff_Timer.Stop()
            Assert.True(Mail_Tests.Wait_For(Function() Not File.Exists(Global.Common.SQL_Cls.DataDir & "/ERROR.LOG")))
            Assert.Contains("CATCH_ERROR_59", File.ReadAllText(Path.Combine(Root, "received.log")))
            Assert.Contains("Tray 9 missing", File.ReadAllText(Path.Combine(Root, "received.log")))
            Dim Dlg = MyProject.Forms.Unhandled
            Dim Sent As Boolean = False
            Config_Tests.On_Shown(Dlg, Sub()
                                           Sent = Mail_Tests.Wait_For(Function() Dlg.OK_Button.Enabled)
                                           Dlg.Close() ' its Close (OK) button ends every DISP* process and the program: not pressed here
                                       End Sub)
            Dim App = MyProject.Application ' the program's own application object, which the code has made already
            Dim Jam As Exception = Nothing
            Try
                Throw New InvalidOperationException("Tray 3 jammed") ' thrown, so that it carries its stack as a real one does
            Catch ex As InvalidOperationException
                Jam = ex
            End Try
            GetType(Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase).GetMethod("OnUnhandledException", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(App,
                {New Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs(False, Jam)})
            Assert.True(Sent)
            Assert.Contains("Exception : Tray 3 jammed", File.ReadAllText(Global.Common.SQL_Cls.DataDir & "/UNHANDLED.TXT"))
            Assert.Contains("UNHANDLED_6.0", File.ReadAllText(Path.Combine(Root, "received.log")))
            Assert.Contains("Tray 3 jammed", File.ReadAllText(Path.Combine(Root, "received.log")))
        Finally
            Config_Tests.Stop_Servers(Srv)
            Common_Module.Common.Cmn_NonSQL = New Global.Common.Non_SQL
        End Try
    End Sub

    ' Job 4: a listed language other than English or Spanish (French) takes its texts from its TRANSLATE2
    ' row (Translate2.txt, loaded by the database update); its texts and its day and month names (Set_Days_of_Week,
    ' Set_Months) are edited and saved.
    <Fact>
    Public Sub Listed_Language_Is_Added_Edited_And_Saved()
        Config_Tests.Start()
        Dim Dlg = MyProject.Forms.New_Language
        Dim Morning As String = ""
        Config_Tests.On_Shown(Dlg, Sub()
                                       Dlg.Lang.Text = "French"
                                       Morning = Dlg.AM.Text
                                       Dlg.AM.Text = "Matin"
                                       Dim Days = MyProject.Forms.Set_Days_of_Week
                                       Config_Tests.On_Shown(Days, Sub()
                                                                       Days.Sun_2.Text = "Dimanche"
                                                                       Days.OK_Button.PerformClick()
                                                                   End Sub)
                                       Dlg.Dow_btn.PerformClick()
                                       Dim Months = MyProject.Forms.Set_Months
                                       Config_Tests.On_Shown(Months, Sub()
                                                                         Months.Jan_2.Text = "Janvier"
                                                                         Months.OK_Button.PerformClick()
                                                                     End Sub)
                                       Dlg.Month_Btn.PerformClick()
                                       If Dlg.OK_Button.Enabled Then Dlg.OK_Button.PerformClick() Else Dlg.Close()
                                   End Sub)
        Config_Tests.Click(F.Add_Language)
        Assert.Equal("Morning", Morning)
        Config_Tests.Click(F.Save_Btn)
        Dim French = Config.Common.Languages.Single(Function(L) L.Full = "French")
        Assert.Equal("Matin", French.AM_Long)
        Assert.Equal("Dimanche", French.Days_Long(0))
        Assert.Equal("Janvier", French.Month_Long(1))
    End Sub

    ' Job 20: the agreement is shown (BAA_View) and sent by Thread_BAA to the service; the stand-in refuses
    ' it as it refuses every key message, so the fax fallback is offered and no new signature is saved.
    <Fact>
    Public Sub BAA_Is_Shown_And_Sent()
        Dim Root As String = Path.Combine(Path.GetTempPath(), "zentaza_srv_" & Guid.NewGuid.ToString("N"))
        Dim Srv As Process = Config_Tests.Start_Servers(Root)
        Try
            Common_Module.Common.Cmn_NonSQL = New Global.Common.Non_SQL
            Config_Tests.Start("INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, CONFIG_NO) VALUES ('COMM METHOD','WG1',0,-1)",
                               "INSERT INTO STORES (ITEM, VALUECHAR, VALUEINT, STORE_NO) VALUES ('PHARMNAME','Main Pharmacy',0,1)")
            File.WriteAllText(Global.Common.SQL_Cls.DataDir & "/BAA Agreement - V2.rtf", "{\rtf1\ansi Business Associate Agreement, version 2\par}")
            Common_Module.Common.Save_BAA("WS1", "John", "Doe", "john@pharmacy.example", Format(Now, "yyyy-MM-dd HH:mm:ss"))
            Dim Shown_Text As String = "", Answers As New List(Of String), Failure As String = ""
            Config_Tests.On_Shown(MyProject.Forms.Unhandled, Sub()
                                                                 Failure = MyProject.Forms.Unhandled.Ex.Exception.Message
                                                                 MyProject.Forms.Unhandled.Close()
                                                             End Sub)
            Dim Dlg = MyProject.Forms.BAA_Reval
            Config_Tests.On_Shown(Dlg, Sub()
                                           Dlg.E_SIGN_FirstName.Text = "Jane"
                                           Config_Tests.Click(Dlg.OK_Button)
                                           Mail_Tests.Wait_For(Function() File.Exists(Path.Combine(Root, "received.log")) AndAlso File.ReadAllText(Path.Combine(Root, "received.log")).Contains("BAA"))
                                           Mail_Tests.Wait_For(Function() False, 3)
                                           Dlg.Close()
                                       End Sub)
            F.Dflt_Ph_Phone.Text = "5559998888"
            Answers = Messages(Sub() Config_Tests.Click(F.Save_Btn))
            Assert.Contains("|Jane|Doe|john@pharmacy.example|", File.ReadAllText(Path.Combine(Root, "received.log")))
            Assert.Contains(Answers, Function(A) A.StartsWith("Could not send the BAA Agreement"))
            Assert.Equal(1L, Config_Tests.Query("DISPSTATS", "SELECT COUNT(*) FROM BAA"))
            ' The agreement itself, which BAA_Reval's View BAA button shows.
            Dim View = MyProject.Forms.BAA_View
            Config_Tests.On_Shown(View, Sub()
                                            Shown_Text = View.RichTextBox1.Text
                                            View.Button1.PerformClick()
                                        End Sub)
            View.ShowDialog()
            Assert.Equal("", Failure)
            Assert.Contains("Business Associate Agreement, version 2", Shown_Text)
            ' A service that takes the agreement and never answers: about 25 s on, the send is reported failed.
            Dim Silent As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
            Silent.Start()
            Config.Common.Zentaza_Service_URL = "http://127.0.0.1:" & CType(Silent.LocalEndpoint, Net.IPEndPoint).Port & "/"
            Dim Outcome As Boolean? = Nothing, Thr As New Thread_BAA
            AddHandler Thr.BAA_Success, Sub(Result) Outcome = Result
            Thr.Xmit_BAA("WS1|Jane|Doe|john@pharmacy.example|" & Format(Now, "yyyy-MM-dd HH:mm:ss"))
            Mail_Tests.Wait_For(Function() Outcome.HasValue, 40)
            Silent.Stop()
            Assert.True(Outcome.HasValue AndAlso Not Outcome.Value)
        Finally
            Config_Tests.Stop_Servers(Srv)
            Common_Module.Common.Cmn_NonSQL = New Global.Common.Non_SQL
        End Try
    End Sub

    ' Job 22: a quick-message icon explains its option. (The help videos open fixed web addresses: not run.)
    <Fact>
    Public Sub Quick_Message_Explains_The_Option()
        Config_Tests.Start()
        Dim Shown = Messages(Sub() Config_Tests.Click(F.QM_Retention))
        Assert.Single(Shown)
        Assert.Contains("retention period", Shown(0))
    End Sub

    ' Job 7: the paper adjustment is kept with the printer, and the offsets test page goes to the printing
    ' program after the pending change is saved.
    <Fact>
    Public Sub Paper_Adjustment_Is_Saved_And_Offsets_Page_Sent()
        Config_Tests.Start("INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, CONFIG_NO) VALUES ('0_OFFSET_NAME','Label Printer',1,-1)")
        Dim Dlg = MyProject.Forms.Paper_Adj
        Config_Tests.On_Shown(Dlg, Sub()
                                       Dlg.Color_28.Value = 7
                                       Dlg.OK_Button.PerformClick()
                                   End Sub)
        Config_Tests.Click(F.Button50)
        Assert.True(F.Save_Btn.Enabled)
        Dim Asked = Messages(Sub() Config_Tests.Click(F.Validate_OffSets))
        Assert.Contains(Asked, Function(A) A.StartsWith("Configuration changes have been made!"))
        Dim Cfg As Global.Common.Non_SQL.Common_Config_Struc
        Common_Module.Common.Exec_Load_Common_Config(Cfg, -1)
        Assert.Equal(7, Cfg.Printer_List.Single(Function(P) P.PrinterName = "Label Printer").Add_Color_28)
        Dim Job As String = Common_Module.Cmn_NonSQL.AES_Decrypt(File.ReadAllText(Global.Common.SQL_Cls.DataDir & Global.Common.Non_SQL.CfgPreview))
        Assert.Contains(vbCrLf & "T OFFSETS" & vbCrLf, Job)
    End Sub


    ' Job 15: the label designer draws its preview with the 2D code made by ZXing (read back here from the
    ' drawn header), and Print hands the sample order to the printing program.
    <Fact>
    Public Sub Label_Designer_Previews_A_2D_Code_And_Prints()
        Config_Tests.Start()
        Dim Cs = MyProject.Forms.CS_Maker
        Cs.Show()
        Cs.cbo_Info.SelectedItem = "EMAR_2D" ' the preview codes a new GUID in it on every paint
        Cs.Num_Locx.Value = 20 : Cs.Num_LocY.Value = 4 : Cs.Num_Max_Wdth.Value = 240
        Config_Tests.Click(Cs.but_Add)
        Dim Read As ZXing.Result
        Using Bmp As New Drawing.Bitmap(Cs.TopHdr.Width, Cs.TopHdr.Height)
            Cs.TopHdr.DrawToBitmap(Bmp, New Drawing.Rectangle(0, 0, Bmp.Width, Bmp.Height))
            Read = New ZXing.BarcodeReader With {.Options = New ZXing.Common.DecodingOptions With {.TryHarder = True}}.Decode(Bmp)
        End Using
        Config_Tests.Click(Cs.but_Print)
        Cs.Close()
        Assert.True(Read IsNot Nothing AndAlso Guid.TryParse(Read.Text, Nothing))
        Dim Job As String = Common_Module.Cmn_NonSQL.AES_Decrypt(File.ReadAllText(Global.Common.SQL_Cls.DataDir & Global.Common.Non_SQL.CfgPreview))
        Assert.Contains(vbCrLf & "T STD PRN" & vbCrLf, Job)
    End Sub


    ' Job 5: an intake-time icon is picked from a file (Choose_Icons -> Icon_Chooser) and kept in CMN_CONFIG.
    <Fact>
    Public Sub Intake_Icon_Is_Chosen_And_Saved()
        Config_Tests.Start()
        Dim Icon_File As String = Global.Common.SQL_Cls.DataDir & "/Sunrise.bmp"
        Using B As New Drawing.Bitmap(32, 32)
            B.SetPixel(3, 3, Drawing.Color.Orange)
            B.Save(Icon_File, Drawing.Imaging.ImageFormat.Bmp)
        End Using
        F.OpenFileDialog1.InitialDirectory = Global.Common.SQL_Cls.DataDir
        Dim Dlg = MyProject.Forms.Icon_Chooser
        Config_Tests.On_Shown(Dlg, Sub()
                                       Pick_File(F.OpenFileDialog1, Icon_File)
                                       Config_Tests.Click(Dlg.AM_Sel)
                                       Dlg.OK_Button.PerformClick()
                                   End Sub)
        Config_Tests.Click(F.Choose_Icons)
        Assert.Equal(Icon_File, Config_Tests.Query("DISPCFG", "SELECT VALUECHAR FROM CMN_CONFIG WHERE ITEM = 'ICON AM'"))
        Assert.Equal(Icon_File, Config.Common.Icon_AM)
    End Sub


    ' Job 11: using pill photos with no photos yet starts the updater program (015, from ProgramDir). The
    ' child is found among this process's own children and ended at once; its server address goes nowhere.
    <Fact>
    Public Sub Pill_Photos_Updater_Is_Started()
        Config_Tests.Start()
        Dim Own_Dir As String = Global.Common.SQL_Cls.ProgramDir
        Dim Build As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Do Until File.Exists(Path.Combine(Build.FullName, "build", "Pill_Photos_Updater.exe"))
            Build = Build.Parent
        Loop
        Global.Common.SQL_Cls.ProgramDir = Path.Combine(Build.FullName, "build")
        Environment.SetEnvironmentVariable("ZENTAZA_SERVER", "http://127.0.0.1:9")
        Dim Child As Integer = 0
        Try
            Dim Asked = Messages(Sub() F.Use_Pill_Photos.Checked = True)
            Assert.Contains(Asked, Function(A) A.StartsWith("Pill Photos will be downloaded"))
            Mail_Tests.Wait_For(Function()
                         For Each Dir_ As String In Directory.GetDirectories("/proc")
                             Dim Pid As Integer
                             If Not Integer.TryParse(Path.GetFileName(Dir_), Pid) Then Continue For
                             Try
                                 Dim Stat As String = File.ReadAllText(Dir_ & "/stat")
                                 If Stat.Substring(Stat.LastIndexOf(")"c) + 2).Split(" "c)(1) = Process.GetCurrentProcess.Id.ToString AndAlso
                                    File.ReadAllText(Dir_ & "/cmdline").Contains("Pill_Photos_Updater.exe") Then Child = Pid
                             Catch ex As IOException
                             End Try
                         Next
                         Return Child > 0
                     End Function, 10)
            Assert.True(Child > 0)
            Mail_Tests.Wait_For(Function() False, 3) ' the updater loads and stays up (it ended at once when its path kept "\")
            Dim Running As Boolean = File.Exists("/proc/" & Child & "/stat") AndAlso Not File.ReadAllText("/proc/" & Child & "/stat").Contains(") Z ")
            If Running Then Process.GetProcessById(Child).Kill()
            Assert.True(Running)
        Finally
            Global.Common.SQL_Cls.ProgramDir = Own_Dir
            Environment.SetEnvironmentVariable("ZENTAZA_SERVER", Nothing)
        End Try
    End Sub

End Class
