' Static_WSID_Is_Mailed stores a mail account and pharmacy name, starts Servers_Standin.exe near a
' free loopback port, points ZENTAZA_SMTP at it, presses Send_Mail and checks the mail file
' written under Root. Wait_For and Accepts are shared helpers, and More_Tests also waits with
' Wait_For.
Imports System.IO
Imports System.Net.Sockets
Imports Xunit
Imports Zentaza.My

' The mail job: Static WSID mails the workstation id, with the mail account from the configuration, to the
' stand-in mail server of build/Servers_Standin.exe, which the ZENTAZA_SMTP setting points the program at.
Public Class Mail_Tests

    <Fact>
    Public Sub Static_WSID_Is_Mailed()
        Config_Tests.Start("INSERT INTO CMN_CONFIG (ITEM, VALUECHAR, VALUEINT) VALUES ('MAIL_USERID','zentaza@pharmacy.example',0)",
                           "INSERT INTO CMN_CONFIG (ITEM, VALUECHAR, VALUEINT) VALUES ('MAIL_PASSWORD','secret',0)",
                           "INSERT INTO STORES (ITEM, VALUECHAR, VALUEINT, STORE_NO) VALUES ('PHARMNAME','Main Pharmacy',0,1)")
        Dim Root As String = Path.Combine(Path.GetTempPath(), "zentaza_mail_" & Guid.NewGuid.ToString("N"))
        ' Port 0 lets the system choose a free port; the listener is stopped at once so that the
        ' server can take it.
        Dim L As New TcpListener(Net.IPAddress.Loopback, 0)
        L.Start()
        Dim Port As Integer = CType(L.LocalEndpoint, Net.IPEndPoint).Port
        L.Stop()
        Dim Servers As String = Path.GetFullPath(Path.Combine(AppContext.BaseDirectory, "../../../../build/Servers_Standin.exe"))
        ' If the free port is 40000, the server gets 40001, 40002 and 40000, and only the last is
        ' named in ZENTAZA_SMTP.
        Using Srv As Process = Process.Start(New ProcessStartInfo("mono", String.Format("""{0}"" ""{1}"" {2} {3} {4}", Servers, Root, Port + 1, Port + 2, Port)) With {.UseShellExecute = False})
            Try
                ' The test trusts the stand-in's own certificate; a run trusts it with cert-sync (README).
                Net.ServicePointManager.ServerCertificateValidationCallback = Function() True
                Environment.SetEnvironmentVariable("ZENTAZA_SMTP", "127.0.0.1:" & Port)
                ' The mail is sent only once the certificate file exists and the port takes a
                ' connection.
                Assert.True(Wait_For(Function() File.Exists(Path.Combine(Root, "smtp.pfx")) AndAlso Accepts(Port)))
                Dim Dlg = MyProject.Forms.Static_WSID
                Dlg.Show()
                Config_Tests.Answering("me@pharmacy.example", Sub() Config_Tests.Click(Dlg.Send_Mail))
                ' Send_Mail being enabled again is taken as the end of the send, so 1.eml is read
                ' only after it.
                Assert.True(Wait_For(Function() Dlg.Send_Mail.Enabled))
                Dim Mail As String = File.ReadAllText(Path.Combine(Root, "mail", "1.eml"))
                Assert.Contains("Subject: WorkStation ID : Main Pharmacy", Mail)
                Assert.Contains("zentaza@pharmacy.example", Mail)
                Assert.Contains(Dlg.WS_ID.Text, Mail)
                Dlg.Close()
            Finally
                Environment.SetEnvironmentVariable("ZENTAZA_SMTP", Nothing)
                Srv.Kill()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' A refused connection is read as not listening; other errors are not caught.
    ''' </summary>
    Friend Shared Function Accepts(ByVal Port As Integer) As Boolean
        Try
            Using C As New TcpClient("127.0.0.1", Port)
            End Using
            Return True
        Catch ex As SocketException
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Polls every 50 ms, pumping window messages, until Done holds or Seconds pass; it returns
    ''' Done's last value, and a Done that is always False makes it a plain wait.
    ''' </summary>
    Friend Shared Function Wait_For(ByVal Done As Func(Of Boolean), Optional ByVal Seconds As Integer = 30) As Boolean
        Dim Limit As Date = Now.AddSeconds(Seconds)
        While Not Done() AndAlso Now < Limit
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        End While
        Return Done()
    End Function

End Class
