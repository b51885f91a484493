' STAND-IN for the mail server (smtp.gmail.com) that 008's mail jobs (Static_WSID, Chooser) send through.
' Listens on 127.0.0.1 only (port: 4th argument of Servers_Standin.exe, default 2525) and speaks the SMTP that
' System.Net.Mail.SmtpClient uses: EHLO/HELO, STARTTLS, AUTH LOGIN/PLAIN (any account is let in; the user name
' is recorded), MAIL FROM, RCPT TO, DATA, RSET, NOOP, QUIT. Each message is kept as <root>/mail/<n>.eml, with a
' line in <root>/received.log. The STARTTLS certificate is <root>/smtp.pfx; when missing it is made with openssl
' (self-signed, for 127.0.0.1 and localhost; its public part is <root>/smtp.crt, for the trust store).
' Point the programs at it with ZENTAZA_SMTP=127.0.0.1:<port> (see Non_SQL.Smtp_Host / Smtp_Port).
Imports System.IO
Imports System.Net
Imports System.Net.Security
Imports System.Net.Sockets
Imports System.Security.Authentication
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports System.Threading

''' <summary>
''' Receives mail on loopback for the test programs and files each message to disk. Start must run
''' first: it creates or loads the certificate, continues message numbering from the .eml files
''' already present, and starts a background thread that hands each accepted connection to Session
''' on the thread pool. Session keeps each connection's sender, recipients and user to itself, and
''' after STARTTLS reads and writes through the SslStream instead; only Count is shared, taken with
''' Interlocked.Increment so concurrent messages get distinct numbers.
''' </summary>
Module Smtp_Server

    Private Root As String
    Private Cert As X509Certificate2
    Private Record As Action(Of String, String)
    Private Count As Integer

    Public Sub Start(ByVal Root_Dir As String, ByVal Port As Integer, ByVal Recorder As Action(Of String, String))
        Root = Root_Dir
        Record = Recorder
        Directory.CreateDirectory(Path.Combine(Root, "mail"))
        Dim Pfx As String = Path.Combine(Root, "smtp.pfx")
        If Not File.Exists(Pfx) Then
            OpenSsl("req -x509 -newkey rsa:2048 -nodes -days 3650 -subj /CN=127.0.0.1 -addext subjectAltName=IP:127.0.0.1,DNS:127.0.0.1,DNS:localhost -keyout smtp.key -out smtp.crt")
            OpenSsl("pkcs12 -export -in smtp.crt -inkey smtp.key -out smtp.pfx -passout pass: -certpbe PBE-SHA1-3DES -keypbe PBE-SHA1-3DES -macalg sha1")
        End If
        Cert = New X509Certificate2(Pfx, "")
        Count = Directory.GetFiles(Path.Combine(Root, "mail"), "*.eml").Length
        Dim Listener As New TcpListener(IPAddress.Loopback, Port)
        Listener.Start()
        Dim Accept As New Thread(Sub()
                                     Do
                                         Dim Client As TcpClient = Listener.AcceptTcpClient()
                                         ThreadPool.QueueUserWorkItem(Sub() Session(Client))
                                     Loop
                                 End Sub) With {.IsBackground = True}
        Accept.Start()
        Console.WriteLine("SMTP on 127.0.0.1:" & Port)
    End Sub

    Private Sub OpenSsl(ByVal Args As String)
        Using P As Process = Process.Start(New ProcessStartInfo("openssl", Args) With {.WorkingDirectory = Root, .UseShellExecute = False})
            P.WaitForExit()
        End Using
    End Sub

    Private Sub Session(ByVal Client As TcpClient)
        Dim Stream As Stream = Client.GetStream()
        Dim Reader As New StreamReader(Stream, Encoding.UTF8)
        Dim Writer As New StreamWriter(Stream, New UTF8Encoding(False)) With {.NewLine = vbCrLf, .AutoFlush = True}
        Dim Secure As Boolean = False, User As String = "", From As String = "", Rcpt As New List(Of String)
        Try
            Using Client
                Writer.WriteLine("220 127.0.0.1 ESMTP Zentaza stand-in")
                Do
                    Dim Line As String = Reader.ReadLine()
                    If Line Is Nothing Then Exit Do
                    Dim Words As String() = Line.Split(" "c)
                    Select Case Words(0).ToUpperInvariant
                        Case "EHLO", "HELO"
                            Writer.WriteLine("250-127.0.0.1")
                            If Not Secure Then Writer.WriteLine("250-STARTTLS")
                            Writer.WriteLine("250 AUTH LOGIN PLAIN")
                        Case "STARTTLS"
                            Writer.WriteLine("220 Ready to start TLS")
                            Dim Ssl As New SslStream(Stream, False)
                            Ssl.AuthenticateAsServer(Cert, False, SslProtocols.Tls12 Or SslProtocols.Tls11 Or SslProtocols.Tls, False)
                            Stream = Ssl
                            Secure = True
                            Reader = New StreamReader(Stream, Encoding.UTF8)
                            Writer = New StreamWriter(Stream, New UTF8Encoding(False)) With {.NewLine = vbCrLf, .AutoFlush = True}
                        Case "AUTH"
                            Dim Mech As String = Words(1).ToUpperInvariant
                            Dim First As String = If(Words.Length > 2, Words(2), Nothing)
                            If Mech = "PLAIN" Then
                                If First Is Nothing Then Writer.WriteLine("334 ") : First = Reader.ReadLine()
                                User = Encoding.UTF8.GetString(Convert.FromBase64String(First)).Split(ChrW(0))(1)
                            ElseIf Mech = "LOGIN" Then
                                If First Is Nothing Then Writer.WriteLine("334 VXNlcm5hbWU6") : First = Reader.ReadLine()
                                User = Encoding.UTF8.GetString(Convert.FromBase64String(First))
                                Writer.WriteLine("334 UGFzc3dvcmQ6")
                                Reader.ReadLine()
                            Else
                                Writer.WriteLine("504 Unrecognized authentication type")
                                Continue Do
                            End If
                            Writer.WriteLine("235 2.7.0 Authentication successful")
                        Case "MAIL"
                            From = Line.Substring(Line.IndexOf(":"c) + 1).Trim
                            Rcpt.Clear()
                            Writer.WriteLine("250 OK")
                        Case "RCPT"
                            Rcpt.Add(Line.Substring(Line.IndexOf(":"c) + 1).Trim)
                            Writer.WriteLine("250 OK")
                        Case "DATA"
                            Writer.WriteLine("354 End data with <CR><LF>.<CR><LF>")
                            Dim Msg As New StringBuilder
                            Do
                                Line = Reader.ReadLine()
                                If Line Is Nothing OrElse Line = "." Then Exit Do
                                Msg.Append(If(Line.StartsWith(".."), Line.Substring(1), Line)).Append(vbCrLf)
                            Loop
                            Dim N As Integer = Interlocked.Increment(Count)
                            File.WriteAllText(Path.Combine(Root, "mail", N & ".eml"), Msg.ToString)
                            Record("SMTP", "mail/" & N & ".eml user " & User & " from " & From & " to " & String.Join(",", Rcpt))
                            Writer.WriteLine("250 OK queued as " & N)
                        Case "RSET"
                            From = ""
                            Rcpt.Clear()
                            Writer.WriteLine("250 OK")
                        Case "NOOP"
                            Writer.WriteLine("250 OK")
                        Case "QUIT"
                            Writer.WriteLine("221 Bye")
                            Exit Do
                        Case Else
                            Writer.WriteLine("502 Command not implemented")
                    End Select
                Loop
            End Using
        Catch ex As Exception
            ' A failed TLS handshake or bad base64 after AUTH ends the session with no SMTP reply,
            ' so the client only sees the connection close, where a real server answers with an
            ' error code.
            Record("SMTP", "error " & ex.Message)
        End Try
    End Sub

End Module
