' Builds a report of an unhandled exception and sends it to a remote stats service, either by HTTP
' POST or through Stats_Client over a socket, depending on the configured communication method.
' Send_Unhandled loads the common config, fills Xmit_Stats and picks a transport. The web path
' blocks the caller until SendUnhandledAsync finishes. The socket path starts a BackgroundWorker
' whose DoWork subscribes to Stats_Client events, and the error or success handler later unhooks,
' raises Thread_Completed and disposes. Progress messages collect in Unhandled_Events and are
' appended to a log file on dispose, but only when debug is active or the Cmn_NonSQL check passes.
Imports System.ComponentModel
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Net
Imports System.Text
Imports System.Threading
Imports System.Threading.Tasks
Imports Common

Public Class Thread_Unhandled
    Implements IDisposable
    Dim Config As Non_SQL.Config_Struc
    ''' <summary>
    ''' Send_Unhandled fills this and the socket and web senders read it; it is reset again at the
    ''' start of each send so no fields carry over from an earlier report.
    ''' </summary>
    Dim Xmit_Stats As Non_SQL.Xmit_Stats_Data_Struc = Cmn_NonSQL.Reset_Xmit_Stats()
    Private disposed As Boolean = False
    ''' <summary>
    ''' Holds status lines in send order; it is cleared at the start of each send and again after
    ''' Cleanup has written them out.
    ''' </summary>
    Dim Unhandled_Events As New List(Of String)
    Const ThreadName As String = "Unhandled"

    Friend WithEvents Thread_Socket As New BackgroundWorker
    Public Event Thread_Completed()

    ''' <summary>
    ''' Runs on a pool thread. Handlers are attached before the send so an early reply or error is
    ''' not lost, and a thrown exception goes down the same rejection path as a reported error.
    ''' </summary>
    Public Sub Run_Thread_Socket() Handles Thread_Socket.DoWork
        Try
            Unhandled_Events.Add("📤 Trying to send Unhandled data via Socket...")
            AddHandler Stats_Client.OnError, AddressOf Thread_Error_Session_Rejected
            AddHandler Stats_Client.OnSuccess_S, AddressOf Receive_Stats_Response
            Stats_Client.Socket_Client(Cmn_NonSQL.Return_Socket_Msg(Xmit_Stats))

        Catch Ex As Exception
            Thread_Error_Session_Rejected(Ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Both outcome handlers end the same way: they detach from Stats_Client and signal completion,
    ''' then dispose, which writes the collected messages to the log.
    ''' </summary>
    Private Sub Thread_Error_Session_Rejected(msg As String)
        Unhandled_Events.Add("❌ Socket Error : " & msg)
        Dispose_Socket()
        Dispose()
    End Sub

    Private Sub Receive_Stats_Response(Return_Struc As Non_SQL.Xmit_Stats_Data_Struc)
        If Return_Struc.Processed_Ok Then
            Unhandled_Events.Add("✅ Socket Successful")
        Else
            Unhandled_Events.Add("⚠ Socket Failed : " & Return_Struc.Return_Msg)
        End If

        Dispose_Socket()
        Dispose()
    End Sub

    ''' <summary>
    ''' Stats_Client is not owned by this class, so the handlers must be removed, or its later
    ''' events would still call into this disposed instance.
    ''' </summary>
    Public Sub Dispose_Socket()
        RemoveHandler Stats_Client.OnError, AddressOf Thread_Error_Session_Rejected
        RemoveHandler Stats_Client.OnSuccess_S, AddressOf Receive_Stats_Response
        RaiseEvent Thread_Completed()
    End Sub

    Public Sub Send_Unhandled(Sender As String, Msg As String, Print_Caller As String, InnerException As String, baseException As String,
                              TargetSite As String, Stack As String)

        Medinfo_Module.Common.Exec_Load_Common_Config(Config.Common, -1)
        Unhandled_Events.Clear()
        Dim Prog_Version As String = My.Application.Info.Version.ToString & " Rev." &
            FileVersionInfo.GetVersionInfo(Application.ExecutablePath).FileMajorPart.ToString
        Xmit_Stats = Cmn_NonSQL.Reset_Xmit_Stats()
        Xmit_Stats.Task = "UNHANDLED_6.0"
        Dim Pharm_City As String = ""
        ' If Pharm_Info has no first entry, the catch blanks the three pharmacy fields and
        ' Pharm_City stays empty, so the report is still sent.
        Try
            Xmit_Stats.Pharm_Name = Config.Common.Pharm_Info(0).Pharm_Name
            Xmit_Stats.Pharm_Phone = Config.Common.Pharm_Info(0).Pharm_Phone
            Xmit_Stats.DEA = Config.Common.Pharm_Info(0).Pharm_DEA
            Pharm_City = Config.Common.Pharm_Info(0).Pharm_City
        Catch
            Xmit_Stats.Pharm_Name = ""
            Xmit_Stats.Pharm_Phone = ""
            Xmit_Stats.DEA = ""
        End Try
        Xmit_Stats.Version = Prog_Version
        Xmit_Stats.Processed_Ok = True
        Dim xbase As String = ""
        Try
            xbase = baseException.ToString

        Catch
        End Try

        ' These limits keep the message size bounded: the stack trace is cut to 100000 characters
        ' and the base exception text to 10000. When Stack is Nothing, the ?. comparison gives
        ' Nothing, which If treats as False, so no truncation happens.
        If Stack?.Trim.Length > 100000 Then
            Stack = Stack.Substring(0, 100000)
        End If
        If xbase?.Trim.Length > 10000 Then
            xbase = xbase.Substring(0, 10000)
        End If
        ' The header fields are joined with "|", then "{/}", then Sender|Msg|Print_Caller| |base
        ' exception|TargetSite|Stack|timestamp. "##" is replaced by "~~" in each free-text field
        ' so the sequence never appears inside the payload.
        Xmit_Stats.Parameters = Config.Common.Interface_Name & "|" & Pharm_City & "|" & Prog_Version & "|" &
            My.Computer.Name & "{/}" & Sender.Replace("##", "~~") & "|" & Msg.Replace("##", "~~") & "|" & Print_Caller.Replace("##", "~~") &
            "| |" & xbase.Replace("##", "~~") & "|" & TargetSite.Replace("##", "~~") &
            "|" & If(Stack, "").Replace("##", "~~") & "|" & Format(Now, "yyyy-MM-dd HH:mm:ss")

        Try
            ' Web is used when Comm_Method starts with "W" or is blank, "12P" is not disabled and
            ' a URL is set; Exit Try then skips the socket test. For example, a blank method with
            ' no URL falls through, fails the "S" test, and ends with the no-mode message.
            If Config.Common.Comm_Method.StartsWith("W") OrElse Config.Common.Comm_Method.Trim.Length = 0 Then
                If Not Config.Common.Comm_Method_Disabled.Contains("12P") AndAlso Config.Common.Zentaza_Service_URL.Trim.Length > 0 Then
                    ' Task.Run plus Wait blocks this thread until the post completes or times out.
                    ' Running it on the pool keeps the await from resuming on a caller's
                    ' synchronization context that is itself blocked in Wait.
                    Task.Run(Sub() SendUnhandledAsync().Wait()).Wait()
                    Exit Try
                End If
            End If
            If Config.Common.Comm_Method.StartsWith("S") AndAlso
                    Not Config.Common.Comm_Method_Disabled.Contains("S") Then
                ' Returns at once; disposal happens later in the Stats_Client handlers.
                Thread_Socket.RunWorkerAsync()
            Else
                Unhandled_Events.Add("❌ No communication mode valid for Unhandled.")
                Dispose()
            End If

        Catch Ex As Exception
            Unhandled_Events.Add("Error :" & Ex.Message)
            Medinfo_Module.Common.Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, Config.Common.Comm_Method, Ex.Message)
            Dispose()
        End Try

    End Sub

    Protected Sub Cleanup(ByVal disposing As Boolean)
        ' The flag makes repeated Dispose calls from the several completion paths write the log
        ' and free resources only once.
        If Not Me.disposed Then
            If disposing Then
                If Config.Common.Debug_Active OrElse Cmn_NonSQL.Is_Zentaza_Employee() Then
                    If Unhandled_Events.Count > 0 Then
                        Try
                            ' Appends to the log in the data directory. Write failures are
                            ' swallowed so logging never throws out of Dispose.
                            Using file As New System.IO.StreamWriter(SQL_Cls.DataDir & "\Server_Requests.log", True)
                                file.WriteLine(Format(Now, "yyyy-MM-dd HH:mm:ss") & " : " & "Unhandled Thread")
                                For Each Event_Msg In Unhandled_Events
                                    file.WriteLine(Event_Msg)
                                Next
                                file.WriteLine()
                            End Using
                        Catch
                        End Try
                    End If
                End If
                Unhandled_Events.Clear()
                Thread_Socket.Dispose()
                Config.Dispose()
            End If
            Me.disposed = True
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Cleanup(True)
        GC.SuppressFinalize(Me)
    End Sub

    Public Async Function SendUnhandledAsync() As Task
        Dim Encoded_Msg As String
        Try

            Encoded_Msg = Cmn_NonSQL.Return_HTTP_Stats_Msg(Xmit_Stats)
            Unhandled_Events.Add("📤 Trying to send data Unhandled via Web...")
            ' Sets TLS 1.2 for the whole process before the post.
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
            ' Perform the HTTP request asynchronously

            Using cts As New CancellationTokenSource(15000) ' Timeout in 15 seconds
                Using byteContent As New ByteArrayContent(Encoding.UTF8.GetBytes(Encoded_Msg))
                    byteContent.Headers.ContentType = New MediaTypeHeaderValue("text/xml")
                    byteContent.Headers.ContentType.CharSet = "utf-8"
                    Using response As HttpResponseMessage = Await httpClient.PostAsync(Config.Common.Zentaza_Service_URL, byteContent, cts.Token)

                    If response.IsSuccessStatusCode Then
                        Unhandled_Events.Add("✅ Successfull sending data with " & Config.Common.Zentaza_Service_URL)
                    Else
                        Unhandled_Events.Add("❌ HTTP Error " & response.StatusCode & ": " & response.ReasonPhrase)
                    End If
                    End Using
                End Using
            End Using
        Catch ex As TaskCanceledException
            Unhandled_Events.Add("⏱ Timeout reached sending data Unhandled.")
        Catch ex As Exception
            Unhandled_Events.Add("❌ Exception HttpClient: " & ex.Message)
            Medinfo_Module.Common.Save_Local_Web_Error(ThreadName, Config.Common.Comm_Method, ex.Message, "")
        Finally
            ' Runs after success, HTTP error, timeout or exception alike, so the caller is always
            ' signalled and the messages are always flushed.
            RaiseEvent Thread_Completed()
            Dispose()
        End Try
    End Function

End Class
