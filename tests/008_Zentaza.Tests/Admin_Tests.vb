' Drives the administration menu and the Security Center report through Form1 and checks what each
' action stores, hands on or sends. Each test first calls Config_Tests.Start, which gives it a new
' data folder and a new Form1. Every gated menu click is preceded by Behind_Gate, so the password
' dialog that click opens is already set to close with OK. Results are read back from the
' databases with Config_Tests.Query, from the program's reloaded config, from the restore
' program's process list, or from the mail file the server writes.
Imports System.IO
Imports Xunit
Imports Zentaza
Imports Zentaza.My
Imports System.Windows.Forms

' The administration menu (behind the Secure_Access password) and the Security Center's log reports,
' each started from Form1 as the program joins it (Config_Tests.Start).
Public Class Admin_Tests

    ''' <summary>
    ''' Read through My.Forms on each use, so after Config_Tests.Start has cleared the forms this
    ''' returns the new Form1 rather than one left by an earlier test.
    ''' </summary>
    Private Shared ReadOnly Property F As Form1
        Get
            Return MyProject.Forms.Form1
        End Get
    End Property

    ' Tests begin behind the password gate: the next gate the code opens is closed with OK by the test.
    Private Shared Sub Behind_Gate()
        ' Clearing the default instance makes the next read create a new Secure_Access, so one
        ' click's gate is never reused by the next click.
        MyProject.Forms.Secure_Access = Nothing
        Dim Gate = MyProject.Forms.Secure_Access
        ' Setting DialogResult on the modal gate ends its ShowDialog with OK, as an accepted
        ' password would, and the one-shot handler leaves later gates alone.
        Config_Tests.On_Shown(Gate, Sub() Gate.DialogResult = DialogResult.OK)
    End Sub

    Private Shared Function Local_Config(ByVal Item As String) As Object
        ' Returns only the first column of the first row, so a missing item gives no value and the
        ' string assertions fail.
        Return Config_Tests.Query("DISPCFG", "SELECT VALUECHAR FROM LCL_CONFIG WHERE ITEM = '" & Item & "'")
    End Function

    <Fact>
    Public Sub Debug_Mode_And_Additional_Headers_Are_Switched_On()
        Config_Tests.Start()
        Behind_Gate()
        Config_Tests.Click(F.SetProgramInDebugModeToolStripMenuItem)
        ' The setting is stored as the text "True", not as a number.
        Assert.Equal("True", Local_Config("DEBUG ACTIVE"))
        ' A second gated click needs its own new gate, because the first one has already been
        ' shown and closed.
        Behind_Gate()
        Config_Tests.Click(F.AdditionalHeadersToolStripMenuItem)
        Assert.Equal("True", Local_Config("ADDHDR PLAIN PAPER"))
        Assert.True(Config.Common.AddHdr_Plain_Paper) ' read back by the reload that follows the save
        Assert.True(Config.Common.Debug_Active)
        Assert.True(F.AdditionalHeadersToolStripMenuItem.Checked)
    End Sub

    <Fact>
    Public Sub Manual_Credentials_Are_Saved()
        ' The seeded user id lets the test see that the dialog opens with the stored value, not an
        ' empty box.
        Config_Tests.Start("INSERT INTO CMN_CONFIG (ITEM, VALUECHAR, VALUEINT) VALUES ('MAIL_USERID','old@pharmacy.example',0)")
        Behind_Gate()
        Dim Dlg = MyProject.Forms.New_Creds
        Dim Shown_Userid As String = ""
        Config_Tests.On_Shown(Dlg, Sub()
                                       Shown_Userid = Dlg.Userid.Text
                                       Dlg.Userid.Text = "rx@pharmacy.example"
                                       Dlg.Password.Text = "s3cret"
                                       ' Closing when OK is disabled lets ShowDialog return, so
                                       ' the test fails at its assertions instead of waiting.
                                       If Dlg.OK_Button.Enabled Then Dlg.OK_Button.PerformClick() Else Dlg.Close()
                                   End Sub)
        Config_Tests.Click(F.ManualCredentialsToolStripMenuItem)
        Assert.Equal("old@pharmacy.example", Shown_Userid)
        Dim Cfg As Common.Non_SQL.Common_Config_Struc
        ' Loading into a new structure with -1 reads the saved values back from the database, not
        ' from the program's loaded copy.
        Common_Module.Common.Exec_Load_Common_Config(Cfg, -1)
        Assert.Equal("rx@pharmacy.example", Cfg.MAil_Userid)
        Assert.Equal("s3cret", Cfg.Mail_password)
    End Sub

    ' The chosen backup goes to the restore program (build/Zentaza Restore.exe) as its only argument;
    ' the test removes the file at once and ends that program, so no restore begins.
    <Fact>
    Public Sub Backup_Is_Handed_To_The_Restore_Program()
        Config_Tests.Start()
        Dim Program_Dir As String = Common.SQL_Cls.ProgramDir
        ' The restore program is looked up under ProgramDir, so it points at the build folder here
        ' and the old value is put back in Finally.
        Common.SQL_Cls.ProgramDir = Path.GetFullPath(Path.Combine(AppContext.BaseDirectory, "../../../../build"))
        Dim Zip As String = Path.Combine(Common.SQL_Cls.DataDir, "BACKUP ZENTAZA9.0-V4.zip")
        ' An empty file is enough for the dialog to accept the path; its content is never read
        ' before it is deleted.
        File.WriteAllText(Zip, "")
        Dim Child As Integer = -1
        Try
            Behind_Gate()
            Dim Dlg = MyProject.Forms.Restore_Backup
            Config_Tests.On_Shown(Dlg, Sub()
                                           Dlg.Backup_File.Text = Zip
                                           If Dlg.OK_Button.Enabled Then Dlg.OK_Button.PerformClick()
                                           If Dlg.DialogResult = DialogResult.None Then Dlg.Close()
                                       End Sub)
            ' Answers, with an empty input, any message or input box that opens during the click.
            Config_Tests.Answering("", Sub() Config_Tests.Click(F.RestoreIndividualBackupToolStripMenuItem))
            File.Delete(Zip) ' gone before the restore program looks for it: it then closes without restoring
            Mail_Tests.Wait_For(Function()
                                    ' Each process directory under /proc has a cmdline file whose
                                    ' arguments are separated by NUL characters; the directory
                                    ' name is the process id.
                                    For Each P As String In Directory.GetDirectories("/proc")
                                        Try
                                            Dim Cmd As String = File.ReadAllText(Path.Combine(P, "cmdline")).Replace(ChrW(0), " ")
                                            ' Both the program name and this backup path must
                                            ' appear, so another running copy of the restore
                                            ' program is not taken.
                                            If Cmd.Contains("Zentaza Restore.exe") And Cmd.Contains(Zip) Then Child = CInt(Path.GetFileName(P))
                                        Catch ex As Exception
                                        End Try
                                    Next
                                    Return Child > 0
                                End Function)
        Finally
            ' The child is ended before the assertion, so a failing test still leaves no restore
            ' program running.
            If Child > 0 Then Process.GetProcessById(Child).Kill()
            File.Delete(Zip)
            Common.SQL_Cls.ProgramDir = Program_Dir
        End Try
        Assert.True(Child > 0)
    End Sub

    ' In this SQLite edition (version 9) the MySQL-only items stay off: encryption at rest is shown
    ' unchecked whatever the setting, and the MySQL instance list does not open.
    <Fact>
    Public Sub MySQL_Items_Need_The_MySQL_Edition()
        Config_Tests.Start()
        ' Turning the setting on first shows that the item stays unchecked whatever the setting
        ' says.
        Config.Common.Security_Encrypt_At_Rest = True
        ' Calling the protected OnDropDownOpened runs the menu's own opening handler, which sets
        ' the check marks as a user opening the menu would.
        F.ToolStripMenuItem1.GetType().GetMethod("OnDropDownOpened", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F.ToolStripMenuItem1, {EventArgs.Empty})
        Assert.False(F.EncryptionAtRestToolStripMenuItem.Checked)
        ' The encryption dialog still opens behind the gate, while the instance list does not.
        Assert.True(Opens_Behind_Gate(F.EncryptionAtRestToolStripMenuItem, MyProject.Forms.ENCRYPTION))
        Assert.False(Opens_Behind_Gate(F.ViewListOfMySQLInstancesToolStripMenuItem, MyProject.Forms.Port_List))
    End Sub

    ' Clicks an admin item behind the gate; tells whether Dlg was shown (and closes it).
    Private Shared Function Opens_Behind_Gate(ByVal Item As ToolStripItem, ByVal Dlg As Form) As Boolean
        Behind_Gate()
        ' Set inside the Shown handler, so it stays False if the click never shows Dlg.
        Dim Shown As Boolean = False
        Config_Tests.On_Shown(Dlg, Sub()
                                       Shown = True
                                       Dlg.Close()
                                   End Sub)
        Config_Tests.Click(Item)
        Return Shown
    End Function

    ' A security log report is shown (Chooser) and mailed as an HTML table (eMAil_Selector,
    ' Rpt_to_HTML) to the mail server's stand-in of build/Servers_Standin.exe.
    <Fact>
    Public Sub Security_Log_Report_Is_Mailed()
        Dim Root As String = Path.Combine(Path.GetTempPath(), "zentaza_srv_" & Guid.NewGuid.ToString("N"))
        Dim Srv As Process = Config_Tests.Start_Servers(Root)
        Try
            ' The SMTP listener is the third port given to the server process, two above the one
            ' in ZENTAZA_SERVER.
            Dim Smtp_Port As Integer = New Uri(Environment.GetEnvironmentVariable("ZENTAZA_SERVER")).Port + 2
            ' Accepts the server's certificate, so the mail client does not reject the test
            ' server.
            Net.ServicePointManager.ServerCertificateValidationCallback = Function() True
            Environment.SetEnvironmentVariable("ZENTAZA_SMTP", "127.0.0.1:" & Smtp_Port)
            ' The certificate file must exist and the port must accept connections before the
            ' program tries to send.
            Assert.True(Mail_Tests.Wait_For(Function() File.Exists(Path.Combine(Root, "smtp.pfx")) AndAlso Mail_Tests.Accepts(Smtp_Port)))
            Config_Tests.Start("INSERT INTO CMN_CONFIG (ITEM, VALUECHAR, VALUEINT) VALUES ('MAIL_USERID','zentaza@pharmacy.example',0)",
                               "INSERT INTO CMN_CONFIG (ITEM, VALUECHAR, VALUEINT) VALUES ('MAIL_PASSWORD','secret',0)")
            Config_Tests.Query("DISPSECU", "INSERT INTO USERS (USER_ID, LOGON_USER_ID, USER_NAME) VALUES (7,'jdoe','John Doe')")
            ' The log row refers to user 7 inserted above and is stamped now, inside a report
            ' window that starts yesterday.
            Config_Tests.Query("DISPSECU", "INSERT INTO LOGS (LOG_EVENT, USERID, FUNCTN, MSG, TSTMP) VALUES (3,7,'CONFIGURATION','Access revoked','" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "')")
            Dim Rows As Integer = 0
            ' The server writes the first message it receives as 1.eml.
            Dim Mail As String = Path.Combine(Root, "mail", "1.eml")
            Config_Tests.On_Open(Of SecurityCenter)(Sub(Sec)
                                                        Sec.Rpt_From_TimePicker.Value = Today.AddDays(-1)
                                                        Sec.Rpt_Security_Activity.Checked = True
                                                        Config_Tests.On_Shown(MyProject.Forms.Chooser, Sub()
                                                                                                           ' Counted before the mail is sent; only the one log
                                                                                                           ' row seeded above should be listed.
                                                                                                           Rows = MyProject.Forms.Chooser.dgv_List.Rows.Count
                                                                                                           Config_Tests.Click(MyProject.Forms.Chooser.Btn_Email)
                                                                                                           Mail_Tests.Wait_For(Function() File.Exists(Mail))
                                                                                                           Mail_Tests.Wait_For(Function() False, 3) ' "Report Sent" comes when the delivery has ended, and is answered here
                                                                                                           MyProject.Forms.Chooser.Close()
                                                                                                       End Sub)
                                                        Config_Tests.Click(Sec.Rpt_Show_Btn)
                                                        Sec.Close()
                                                    End Sub)
            ' The text given here answers the input box for the recipient address, which the mail
            ' file must then contain.
            Config_Tests.Answering("ops@pharmacy.example", Sub() Config_Tests.Click(F.Security_Menu))
            Assert.Equal(1, Rows)
            Dim Text As String = File.ReadAllText(Mail)
            Assert.Contains("Subject: Zentaza : Security Activity from", Text)
            Assert.Contains("ops@pharmacy.example", Text)
            Assert.Contains("<th align=left>USER_NAME</th>", Text)
            Assert.Contains(">John Doe</td>", Text)
        Finally
            Environment.SetEnvironmentVariable("ZENTAZA_SMTP", Nothing)
            Config_Tests.Stop_Servers(Srv)
        End Try
    End Sub

    <Fact>
    Public Sub Change_Log_Search_Finds_The_Patient()
        Config_Tests.Start()
        ' Two rows with different patients, so the result shows that the search filtered rather
        ' than taking the first row.
        Config_Tests.Query("ZENTAZAHIST", "INSERT INTO MANUAL_LOG (CHANGE_ID, USERID, TSTMP, SOURCE, PATIENT_NAME) VALUES (12,'jdoe','2026-01-01 10:00:00','PROFILE','Smith, Anna')")
        Config_Tests.Query("ZENTAZAHIST", "INSERT INTO MANUAL_LOG (CHANGE_ID, USERID, TSTMP, SOURCE, PATIENT_NAME) VALUES (15,'jdoe','2026-01-02 10:00:00','PROFILE','Brown, Tom')")
        Dim Dlg = MyProject.Forms.View_Log_Search_Dlg
        Config_Tests.On_Shown(Dlg, Sub()
                                       Dlg.PAtient.Text = "Smith"
                                       Dlg.OK_Button.PerformClick()
                                   End Sub)
        Config_Tests.Click(F.ViewChangeLogsToolStripMenuItem)
        ' Res holds the CHANGE_ID of the matching row as text, 12 for the patient searched.
        Assert.Equal("12", Dlg.Res)
    End Sub
End Class
