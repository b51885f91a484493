' Reports an unhandled exception to a remote server, either as an HTTP POST or over a socket, and
' records each step's outcome. Send_Unhandled loads the common config, fills Xmit_Stats with
' pharmacy, version and exception fields, and then starts one of two BackgroundWorkers. The web
' worker posts the payload and finishes in the Unhandled_Completed callback. A WebException on the
' web path falls back to the socket worker unless socket use is disabled. The socket worker
' subscribes to shared NewSocket events and ends in one of two handlers. Each path's terminal step
' calls Dispose, which may flush Unhandled_Events to Server_Requests.log.
Imports Common.Non_SQL.TelbeTo
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Windows.Forms
Imports Common
Imports Common_Module
Imports Zentaza.Errors
Public Class Thread_Unhandled
    Implements IDisposable

    Friend WithEvents Thread_Web As New System.ComponentModel.BackgroundWorker

    Dim Config As Common.Non_SQL.Config_Struc
    ''' <summary>
    ''' The payload that both transports send; Send_Unhandled fills it, and both transports read it
    ''' from this shared field.
    ''' </summary>
    Dim Xmit_Stats As Common.Non_SQL.Xmit_Stats_Data_Struc = Cmn_NonSQL.Reset_Xmit_Stats
    Dim disposed = False
    Dim AsyncState As Object
    ''' <summary>
    ''' These objects are assigned on the worker thread in Do_Work_Web_Unhandled and read again on
    ''' the thread-pool thread that runs Unhandled_Completed.
    ''' </summary>
    Dim Request As WebRequest
    Dim Response As WebResponse
    Dim DataStream As Stream
    Dim Reader As StreamReader
    Public Event Thread_Completed()
    Const ThreadName = "Unhandled"
    Friend WithEvents Thread_Socket As New System.ComponentModel.BackgroundWorker
    Dim Stats_Client As NewSocket
    ''' <summary>
    ''' Step-by-step status lines. Send_Unhandled clears them at its start, and Cleanup writes them
    ''' out when enabled.
    ''' </summary>
    Dim Unhandled_Events As New List(Of String)


    ''' <summary>
    ''' Runs as the BeginGetResponse callback. EndGetResponse throws if the request failed or was
    ''' aborted by Unhandled_Timeout, which sends control to the Catch. The response body is read
    ''' and discarded, and Dispose runs after either branch.
    ''' </summary>
    Public Sub Unhandled_Completed(ByVal Result As IAsyncResult)
        Try
            Response = Request.EndGetResponse(Result)
            DataStream = Response.GetResponseStream
            Reader = New StreamReader(DataStream)
            Reader.ReadToEnd()
            DataStream.Close()
            Reader.Close()
            Response.Close()
            Request.Abort()
            RaiseEvent Thread_Completed()
            Unhandled_Events.Add("Successfully Sent Unhandled Data to Server " & Config.Common.Comm_Method)
        Catch ex As Exception
            If Reader IsNot Nothing Then Reader.Close()
            If DataStream IsNot Nothing Then DataStream.Close()
            If Response IsNot Nothing Then Response.Close()
            Log_Unhandled("Error :" & ex.Message)
            Unhandled_Events.Add("Error sending Unhandled Data to Server " & Config.Common.Comm_Method & " : " & ex.Message)
            Common_Module.Common.Send_Error(System.Reflection.MethodInfo.GetCurrentMethod.Name, Config.Common.Comm_Method, ex.Message)
        End Try
        Dispose()
    End Sub

    ''' <summary>
    ''' The thread pool calls this once, either when the response completes or when the wait times
    ''' out; only a timeout aborts the request that was passed as State.
    ''' </summary>
    Private Sub Unhandled_Timeout(ByVal State As Object, ByVal TimedOut As Boolean)
        If TimedOut Then CType(State, WebRequest).Abort()
    End Sub


    Public Sub Do_Work_Web_Unhandled() Handles Thread_Web.DoWork
        Try
            ' The stats payload is encoded as UTF-8 so that ContentLength matches the byte count
            ' written to the request stream.
            Dim Post_data As String = Cmn_NonSQL.Return_HTTP_Stats_Msg(Xmit_Stats)
            Dim bytes As Byte() = Encoding.UTF8.GetBytes(Post_data)
            Unhandled_Events.Add("Trying to send Unhandled Data to Server " & Config.Common.Comm_Method)
            Request = WebRequest.Create(Config.Common.Zentaza_Service_URL)
            Request.ContentType = "text/xml; charset=utf-8"
            Request.ContentLength = bytes.Length
            Request.Method = "POST"
            ' These 30000 ms govern the synchronous GetRequestStream. The asynchronous response
            ' wait reuses the same value through RegisterWaitForSingleObject, with executeOnlyOnce
            ' set to True.
            Request.Timeout = 30000
            DataStream = Request.GetRequestStream
            DataStream.Write(bytes, 0, bytes.Length)
            DataStream.Close()
            Dim Pending As IAsyncResult = Request.BeginGetResponse(New AsyncCallback(AddressOf Unhandled_Completed), AsyncState)
            Threading.ThreadPool.RegisterWaitForSingleObject(Pending.AsyncWaitHandle, AddressOf Unhandled_Timeout, Request, Request.Timeout, True)
        Catch wex As WebException
            Common_Module.Common.Save_Local_Web_Exception(ThreadName, System.Reflection.MethodInfo.GetCurrentMethod.Name, wex, Config.Common.Zentaza_Service_URL)
            Unhandled_Events.Add("Error sending Unhandled Data to Server " & Config.Common.Comm_Method & " : " & wex.Message)
            If Not Config.Common.Comm_Method_Disabled.Contains("S") Then
                Unhandled_Events.Add(" Trying Socket .........")
                Thread_Socket.RunWorkerAsync()
            Else
                Dispose()
            End If
        Catch ex As Exception
            Log_Unhandled("Error :" & ex.Message)
            Unhandled_Events.Add("Error sending Unhandled Data to Server " & Config.Common.Comm_Method & " : " & ex.Message)
            Common_Module.Common.Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, Config.Common.Comm_Method, ex.Message)
            Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Polls the shared socket-in-progress check once per second, passing the loop count. After 20
    ''' polls (about 20 seconds) it logs the wait and sends anyway instead of blocking further.
    ''' </summary>
    Public Sub Run_Thread_Socket() Handles Thread_Socket.DoWork
        Try
            Dim Counter As Int32 = 0
            While Cmn_NonSQL.Socket_Thread_In_Progress(Counter)
                Threading.Thread.Sleep(1000)
                Counter += 1
                If Counter = 20 Then
                    Unhandled_Events.Add("Socket Thread in Progress for more than 20 seconds")
                    Exit While
                End If
            End While
            Unhandled_Events.Add("Trying to send Unhandled to Socket")
            Main_Module.Active_Socket_Thread = "Errors Send"
            Stats_Client = New NewSocket
            ' AddHandler on the type name attaches to shared events, so a NewSocket raising them
            ' reaches this instance. Dispose_Socket detaches them again.
            AddHandler NewSocket.OnError, AddressOf Thread_Error_Session_Rejected
            AddHandler NewSocket.OnSuccess_S, AddressOf Receive_Stats_Response
            ' Marks the socket as busy before sending; Dispose_Socket clears the mark on both
            ' outcome paths.
            Cmn_NonSQL.Socket_Thread_Start_Progress(Main_Module.Active_Socket_Thread)
            Stats_Client.Socket_Client(Cmn_NonSQL.Return_Socket_Msg(Xmit_Stats))
        Catch ex As Exception
            Thread_Error_Session_Rejected(ex.Message)
        End Try
    End Sub
    Public Sub Dispose_Socket()
        RemoveHandler NewSocket.OnError, AddressOf Thread_Error_Session_Rejected
        RemoveHandler NewSocket.OnSuccess_S, AddressOf Receive_Stats_Response
        Cmn_NonSQL.Socket_Thread_Stop_Progress()
        If Stats_Client IsNot Nothing Then
            Stats_Client.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Both socket outcome handlers end with Dispose_Socket and then Dispose, in that order, so the
    ''' shared handlers and progress flag are released before this object is cleaned up.
    ''' </summary>
    Private Sub Thread_Error_Session_Rejected(ByVal msg As String)
        Unhandled_Events.Add("Error Sending Unhanled to Socket : " & msg)
        Dispose_Socket()
        Dispose()
    End Sub
    Private Sub Receive_Stats_Response(ByVal Return_Struc As Common.Non_SQL.Xmit_Stats_Data_Struc)
        If Return_Struc.Processed_Ok Then
            Unhandled_Events.Add("Success Sending Unhandled to Socket")
        Else
            Unhandled_Events.Add("Negative Response : " & Return_Struc.Return_Msg)
        End If
        Dispose_Socket()
        Dispose()
    End Sub
    ''' <summary>
    ''' Appends one line to Unhandled.log in the data directory, opening and closing the file on
    ''' each call.
    ''' </summary>
    Public Sub Log_Unhandled(ByVal Msg As String)
        Dim sw As StreamWriter = New StreamWriter(SQL_Cls.DataDir & "\Unhandled.log", True)
        sw.WriteLine(Msg)
        sw.Close()
        sw.Dispose()
    End Sub
    ''' <summary>
    ''' Entry point. It returns once a worker is started, and the send completes asynchronously.
    ''' </summary>
    Public Sub Send_Unhandled(ByVal Sender As String, ByVal Msg As String, ByVal Print_Caller As String, ByVal InnerException As String, ByVal baseException As String, ByVal TargetSite As String, ByVal Stack As String)
        Common_Module.Common.Exec_Load_Common_Config(Config.Common, -1)

        Unhandled_Events.Clear()
        ' Sets TLS 1.2 for the whole process, which also affects other web requests made
        ' afterwards.
        System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
        Dim Version_String As String = My.Application.Info.Version.ToString & " Rev." & FileVersionInfo.GetVersionInfo(Application.ExecutablePath).FileMajorPart.ToString
        Xmit_Stats.Task = "UNHANDLED_6.0"
        ' If Pharm_Info has no first entry, the Catch blanks the pharmacy fields and leaves the
        ' city slot empty, giving "Interface||version|machine{/}".
        Try
            Xmit_Stats.Pharm_Name = Config.Common.Pharm_Info(0).Pharm_Name
            Xmit_Stats.Pharm_Phone = Config.Common.Pharm_Info(0).Pharm_Phone
            Xmit_Stats.Parameters = Config.Common.Interface_Name & "|" & Config.Common.Pharm_Info(0).Pharm_City & "|" & Version_String & "|" & My.Computer.Name & "{/}"
            Xmit_Stats.DEA = Config.Common.Pharm_Info(0).Pharm_DEA
        Catch
            Xmit_Stats.Pharm_Name = ""
            Xmit_Stats.Pharm_Phone = ""
            Xmit_Stats.Parameters = Config.Common.Interface_Name & "||" & Version_String & "|" & My.Computer.Name & "{/}"
            Xmit_Stats.DEA = ""
        End Try

        Xmit_Stats.Return_Msg = ""
        Xmit_Stats.Version = Version_String
        Xmit_Stats.Processed_Ok = True
        Dim Final_String As String = ""
        ' ToString throws if baseException is Nothing, so the value stays "".
        Try
            Final_String = baseException.ToString
        Catch
        End Try

        ' Appends pipe-separated fields in this order: sender, message, caller, a single-space
        ' field, base exception, target site, stack and timestamp. "##" is rewritten to "~~" in
        ' each field, and a Nothing stack becomes "".
        Xmit_Stats.Parameters &= Sender.Replace("##", "~~") & "|" & Msg.Replace("##", "~~") & "|" & Print_Caller.Replace("##", "~~") & "| |" & Final_String.Replace("##", "~~") & "|" & TargetSite.Replace("##", "~~") & "|" & If(Stack, "").Replace("##", "~~") & "|" & Format(Now, "yyyy-MM-dd HH:mm:ss")

        Try
            ' The web path needs Comm_Method to start with "W" or be blank, none of "1", "2" or
            ' "P" disabled, and a non-blank URL. For example, "W" with "P" disabled fails here and
            ' also fails the socket test, so nothing is sent.
            If (Config.Common.Comm_Method.StartsWith("W") Or Config.Common.Comm_Method.Trim.Length = 0) And Not Config.Common.Comm_Method_Disabled.Contains("1") And Not Config.Common.Comm_Method_Disabled.Contains("2") And Not Config.Common.Comm_Method_Disabled.Contains("P") And Config.Common.Zentaza_Service_URL.Trim.Length > 0 Then
                Thread_Web.RunWorkerAsync()
            ElseIf Config.Common.Comm_Method.StartsWith("S") And Not Config.Common.Comm_Method_Disabled.Contains("S") Then
                Thread_Socket.RunWorkerAsync()
            Else
                Unhandled_Events.Add("No Valid Communication Method to send Unhandled Data to Server")
                Dispose()
            End If
        Catch ex As Exception
            Log_Unhandled("Error :" & ex.Message)
            Common_Module.Common.Send_Error(System.Reflection.MethodInfo.GetCurrentMethod.Name, Config.Common.Comm_Method, ex.Message)
            Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The disposed flag makes later calls do nothing. The log is written only when debug is active
    ''' or the employee check passes, and only if there are events.
    ''' </summary>
    Protected Sub Cleanup(ByVal disposing As Boolean)
        If Not Me.disposed Then
            If disposing Then
                If (Config.Common.Debug_Active Or Cmn_NonSQL.Is_Zentaza_Employee) And Unhandled_Events.Count > 0 Then
                    Dim caught As Integer = 0

                    Dim Result As StreamWriter
                    ' Opening the log is tried up to 10 times with 50 ms pauses to ride out a
                    ' briefly locked file. If all attempts fail, Result stays Nothing, and the
                    ' write below throws into the empty Catch.
                    While True
                        Try
                            Result = New StreamWriter(SQL_Cls.DataDir & "\Server_Requests.log", True)
                        Catch ex As Exception
                            caught += 1
                            If caught = 10 Then Exit While
                            Threading.Thread.Sleep(50)
                            Continue While
                        End Try
                        Exit While
                    End While
                    Try
                        Result.WriteLine(Format(Now, "yyyy-MM-dd HH:mm:ss") & " : Unhandled Thread")
                        For I As Int32 = 0 To Unhandled_Events.Count - 1
                            Result.WriteLine(Unhandled_Events(I))
                        Next
                        Result.WriteLine()
                        Result.Close()
                        Result.Dispose()
                    Catch ex As Exception

                    End Try
                End If
                ' The worker components and the config are disposed here, so this object cannot
                ' send again after Dispose.
                Unhandled_Events.Clear()
                Thread_Web.Dispose()
                Thread_Socket.Dispose()
                Config.Dispose()
            End If
        End If
        Me.disposed = True
    End Sub

    Public Sub Dispose() Implements System.IDisposable.Dispose
        Cleanup(True)
        GC.SuppressFinalize(Me)
    End Sub
End Class
