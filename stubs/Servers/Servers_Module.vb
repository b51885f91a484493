' STAND-IN for the servers that the suite talks to and that are not in these files. Listens on 127.0.0.1 only:
'  - the web service (SOAP posts to .../Service1.asmx): stats messages (<Zentaza_Message>) and key/licence
'    messages (<Key_Message>), read and answered through Common's own message builders and parsers;
'  - the download server (GET /<host>/download/...): files from <root>/download/... (Non_SQL.Server_URL puts the
'    original host name first in the path; it is dropped here);
'  - the RxNav REST service (GET /REST/..., see RxNav.vb);
'  - the socket server (TCP, port 51490 unless set) that Common.NewSocket talks to ("{|}" messages ending in
'    STATS or KEY).
' Every request is recorded in <root>/received.log. A stats task is answered with Processed_Ok and, as its
' Parameters, the text of <root>/tasks/<TASK>.txt when a test or a run put one there (else empty). A key or
' licence request is always refused (Valid_Call False, status "I"): this stand-in grants nothing.
' Usage: Servers_Standin.exe <root folder> [http port, default 8080] [socket port, default 51490] [smtp port, default 2525]
' Point the programs at it with ZENTAZA_SERVER=http://127.0.0.1:<http port> (see Non_SQL.Server_URL).
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports Common

Module Servers_Module

    Private Root As String
    Private ReadOnly Cmn_NonSQL As New Non_SQL
    Private ReadOnly Log_Lock As New Object

    Sub Main(ByVal Args As String())
        Root = Path.GetFullPath(If(Args.Length > 0, Args(0), "stub_root"))
        Directory.CreateDirectory(Root)
        Dim Http_Port As Integer = If(Args.Length > 1, CInt(Args(1)), 8080)
        Dim Socket_Port As Integer = If(Args.Length > 2, CInt(Args(2)), 51490)

        Dim Sock As New TcpListener(IPAddress.Loopback, Socket_Port)
        Sock.Start()
        Dim Sock_Thread As New Thread(Sub() Socket_Loop(Sock)) With {.IsBackground = True}
        Sock_Thread.Start()
        Smtp_Server.Start(Root, If(Args.Length > 3, CInt(Args(3)), 2525), AddressOf Record) ' the mail server, Smtp.vb

        Dim Listener As New HttpListener
        Listener.Prefixes.Add("http://127.0.0.1:" & Http_Port & "/")
        Listener.Start()
        Console.WriteLine("Serving " & Root & " on http://127.0.0.1:" & Http_Port & "/ and socket port " & Socket_Port)
        Do
            Dim Ctx As HttpListenerContext = Listener.GetContext()
            ThreadPool.QueueUserWorkItem(Sub() Handle_Http(Ctx))
        Loop
    End Sub

    Private Sub Record(ByVal Kind As String, ByVal Text As String)
        SyncLock Log_Lock
            File.AppendAllText(Path.Combine(Root, "received.log"), Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & Kind & " " & Text & vbLf)
        End SyncLock
    End Sub

    Private Sub Handle_Http(ByVal Ctx As HttpListenerContext)
        Dim Reply As Byte() = Nothing
        Dim Status As Integer = 200
        Try
            Dim Url_Path As String = Uri.UnescapeDataString(Ctx.Request.Url.AbsolutePath)
            Dim Host_End As Integer = Url_Path.IndexOf("/"c, 1)
            If Host_End > 0 AndAlso Url_Path.Substring(1, Host_End - 1).Contains(".") Then Url_Path = Url_Path.Substring(Host_End)
            If Ctx.Request.HttpMethod = "POST" Then
                Dim Body As String = New StreamReader(Ctx.Request.InputStream, Encoding.UTF8).ReadToEnd()
                Reply = Encoding.UTF8.GetBytes(Soap_Reply(Body))
                Ctx.Response.ContentType = "text/xml; charset=utf-8"
            ElseIf Url_Path.StartsWith("/REST/") Then
                Record("GET", Url_Path & Ctx.Request.Url.Query)
                Dim Rx As String = RxNav.Answer(Root, Url_Path, Ctx.Request.QueryString)
                If Rx Is Nothing Then Status = 404 Else Reply = Encoding.UTF8.GetBytes(Rx)
                Ctx.Response.ContentType = "text/xml; charset=utf-8"
            Else
                Record("GET", Url_Path)
                Dim File_Name As String = Path.GetFullPath(Path.Combine(Root, Url_Path.TrimStart("/"c)))
                If File_Name.StartsWith(Root) AndAlso File.Exists(File_Name) Then
                    Reply = File.ReadAllBytes(File_Name)
                Else
                    Status = 404
                End If
            End If
        Catch ex As Exception
            Status = 500
            Reply = Encoding.UTF8.GetBytes(ex.Message)
        End Try
        Ctx.Response.StatusCode = Status
        If Reply IsNot Nothing Then
            Ctx.Response.ContentLength64 = Reply.Length
            Ctx.Response.OutputStream.Write(Reply, 0, Reply.Length)
        End If
        Ctx.Response.Close()
    End Sub

    ' The task's answer: Parameters from <root>/tasks/<TASK>.txt when present.
    Private Function Stats_Answer(ByVal Task As String) As Non_SQL.Xmit_Stats_Data_Struc
        Dim Answer As Non_SQL.Xmit_Stats_Data_Struc = Cmn_NonSQL.Reset_Xmit_Stats()
        Dim Task_File As String = Path.Combine(Root, "tasks", Task.Trim & ".txt")
        Answer.Task = Task
        Answer.Processed_Ok = True
        Answer.Status_Active = True
        Answer.Version = ""
        Answer.Return_Msg = "OK"
        If File.Exists(Task_File) Then Answer.Parameters = File.ReadAllText(Task_File).Trim
        Return Answer
    End Function

    Private Function Key_Refusal(ByVal Task As String) As Non_SQL.Xmit_Key_Data_Struc
        Dim Answer As New Non_SQL.Xmit_Key_Data_Struc
        Answer.Task = Task
        Answer.Valid_Call = False
        Answer.Key_Status = "I"c
        Answer.Return_Msg = "License request refused"
        Return Answer
    End Function

    ' Common's key message builders always send Valid_Call (the 7th field) as True; a refusal carries False there.
    Private Function Refuse(ByVal Payload As String, ByVal Del As String) As String
        Dim Fields As String() = Split(Payload, Del)
        Fields(6) = False.ToString
        Return String.Join(Del, Fields)
    End Function

    Private Function Soap_Reply(ByVal Body As String) As String
        Dim Start As Integer = Body.IndexOf("<Msg>") + 5
        Dim Payload As String = Body.Substring(Start, Body.IndexOf("</Msg>") - Start).Replace("&amp;", "&")
        Dim Fields As String() = Split(Cmn_NonSQL.AES_Decrypt(Payload).Replace("&lt;", "<").Replace("&gt;", ">"), "##")
        If Body.Contains("<Key_Message") Then
            Record("KEY", String.Join("##", Fields))
            Dim Key_Reply As String = Cmn_NonSQL.Return_HTTP_Key_Msg(Key_Refusal(Fields(0)))
            Dim Enc_At As Integer = Key_Reply.IndexOf("<Msg>") + 5
            Dim Enc_Len As Integer = Key_Reply.IndexOf("</Msg>") - Enc_At
            Dim Refused As String = Refuse(Cmn_NonSQL.AES_Decrypt(Key_Reply.Substring(Enc_At, Enc_Len).Replace("&amp;", "&")), "##")
            Return Key_Reply.Substring(0, Enc_At) & Cmn_NonSQL.AES_Encrypt(Refused).Replace("&", "&amp;") & Key_Reply.Substring(Enc_At + Enc_Len)
        End If
        Record("STATS", String.Join("##", Fields))
        ' Common's builder makes the encrypted payload; the parser reads it inside <Zentaza_MessageResult>.
        Dim Built As String = Cmn_NonSQL.Return_HTTP_Stats_Msg(Stats_Answer(Fields(0)))
        Dim Enc_Start As Integer = Built.IndexOf("<Msg>") + 5
        Dim Enc As String = Built.Substring(Enc_Start, Built.IndexOf("</Msg>") - Enc_Start)
        Return "<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body>" &
               "<Zentaza_MessageResponse xmlns=""Zentaza_Server""><Zentaza_MessageResult>" & Enc & "</Zentaza_MessageResult></Zentaza_MessageResponse></soap:Body></soap:Envelope>"
    End Function

    Private Sub Socket_Loop(ByVal Sock As TcpListener)
        Do
            Dim Client As TcpClient = Sock.AcceptTcpClient()
            ThreadPool.QueueUserWorkItem(Sub() Handle_Socket(Client))
        Loop
    End Sub

    ' One message in (ASCII, plain or AES), one AES answer out, in the "{|}" layout Return_Socket_Response reads.
    Private Sub Handle_Socket(ByVal Client As TcpClient)
        Try
            Using Client
                Dim Stream As NetworkStream = Client.GetStream()
                Dim Buffer(65535) As Byte
                Dim Count As Integer = Stream.Read(Buffer, 0, Buffer.Length)
                Thread.Sleep(100)
                While Stream.DataAvailable
                    Count += Stream.Read(Buffer, Count, Buffer.Length - Count)
                End While
                Dim Msg As String = Encoding.ASCII.GetString(Buffer, 0, Count).TrimEnd(ChrW(0))
                If Not Msg.Contains("{|}") Then Msg = Cmn_NonSQL.AES_Decrypt(Msg)
                Record("SOCKET", Msg)
                Dim Fields As String() = Split(Msg, "{|}")
                Dim Answer As String
                If Msg.EndsWith("{|}KEY") Then
                    Answer = Cmn_NonSQL.AES_Encrypt(Refuse(Cmn_NonSQL.AES_Decrypt(Cmn_NonSQL.Return_Socket_Msg(Key_Refusal(Fields(0)))), "{|}"))
                Else
                    Answer = Cmn_NonSQL.Return_Socket_Msg(Stats_Answer(Fields(0)))
                End If
                Dim Out As Byte() = Encoding.ASCII.GetBytes(Answer)
                Stream.Write(Out, 0, Out.Length)
            End Using
        Catch ex As Exception
            Record("SOCKET-ERROR", ex.Message)
        End Try
    End Sub

End Module
