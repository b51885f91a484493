' Reports an unhandled exception to a server. Send_Unhandled loads the common configuration and
' packs machine, pharmacy and exception details into Xmit_Stats. It then starts either the web
' worker or the socket worker, depending on Comm_Method and Comm_Method_Disabled. The web worker
' posts the message and finishes in the asynchronous callback Unhandled_Completed. After a
' WebException it falls back to the socket worker unless socket use is disabled. The outcome
' handlers record progress in Unhandled_Events and call Dispose, which may write those lines to
' Server_Requests.log before releasing the workers and Config.
Imports System.Net
Imports System.ComponentModel
Imports Common.Non_SQL
Imports System.IO

Public Class Thread_Unhandled
    Implements IDisposable

    Friend WithEvents Thread_Web As New BackgroundWorker

    Private Config As Config_Struc
    ''' <summary>
    ''' Starts from Reset_Xmit_Stats and is filled by Send_Unhandled. The web post serializes it
    ''' with Return_HTTP_Stats_Msg and the socket send with Return_Socket_Msg.
    ''' </summary>
    Private Xmit_Stats As Xmit_Stats_Data_Struc = Cmn_NonSQL.Reset_Xmit_Stats()

    Private disposed As Boolean = False

    Private AsyncState As Object
    ''' <summary>
    ''' Shared between Do_Work_Web_Unhandled and Unhandled_Completed, which runs later on another
    ''' thread and closes whichever of these were opened.
    ''' </summary>
    Private Request As WebRequest
    Private Response As WebResponse
    Private DataStream As Stream
    Private Reader As StreamReader

    ''' <summary>
    ''' Raised only by Unhandled_Completed after the web reply is read without error; the socket
    ''' path and the failure branches do not raise it.
    ''' </summary>
    Public Event Thread_Completed()

    Private Const ThreadName As String = "Unhandled"

    Friend WithEvents Thread_Socket As New BackgroundWorker
    Private Stats_Client As Common.NewSocket

    ''' <summary>
    ''' Holds the progress and error lines from one send; Send_Unhandled clears it at the start, and
    ''' Cleanup logs and clears it at the end.
    ''' </summary>
    Private Unhandled_Events As New List(Of String)

    Public Sub Unhandled_Completed(ByVal Result As IAsyncResult)

        Try
            ' Runs once the web reply arrives or the request is aborted by Unhandled_Timeout. The
            ' reply body is read to the end and discarded, because only success or failure
            ' matters.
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
            Common.Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, Config.Common.Comm_Method, ex.Message)
        End Try

        ' Reached after both the success branch and the error branch, so the web path ends here
        ' with logging and release of the workers.
        Dispose()

    End Sub

    Private Sub Unhandled_Timeout(ByVal State As Object, ByVal TimedOut As Boolean)
        ' The thread pool calls this with TimedOut True when the response has not completed within
        ' Request.Timeout. Aborting ends the pending request, so Unhandled_Completed then takes
        ' its error branch.
        If TimedOut Then CType(State, WebRequest).Abort()
    End Sub

    Public Sub Do_Work_Web_Unhandled() Handles Thread_Web.DoWork
        Dim Xmit_Stat_Msg As String
        Dim Byte1() As Byte
        Try
            Xmit_Stat_Msg = Cmn_NonSQL.Return_HTTP_Stats_Msg(Xmit_Stats)
            Byte1 = System.Text.Encoding.UTF8.GetBytes(Xmit_Stat_Msg)
            Unhandled_Events.Add("Trying to send Unhandled Data to Server " & Config.Common.Comm_Method)
            Request = System.Net.WebRequest.Create(Config.Common.Zentaza_Service_URL)
            Request.ContentType = "text/xml; charset=utf-8"
            Request.ContentLength = Byte1.Length
            Request.Method = "POST"

            ' This is 30 seconds, for GetRequestStream and, through Unhandled_Timeout, for the
            ' reply.
            Request.Timeout = 30000

            ' The request body must be fully written and its stream closed before BeginGetResponse
            ' is called.
            DataStream = Request.GetRequestStream
            DataStream.Write(Byte1, 0, Byte1.Length)
            DataStream.Close()
            Dim Pending As IAsyncResult = Request.BeginGetResponse(AddressOf Unhandled_Completed, AsyncState)
            ' Waits on the handle that is signaled when the response completes. Because
            ' executeOnlyOnce is True, Unhandled_Timeout fires at most once: either after
            ' completion with TimedOut False, or after 30000 ms with TimedOut True.
            Threading.ThreadPool.RegisterWaitForSingleObject(Pending.AsyncWaitHandle, AddressOf Unhandled_Timeout, Request, Request.Timeout, True)

        Catch ex As WebException
            Common.Save_Local_Web_Exception(ThreadName, System.Reflection.MethodBase.GetCurrentMethod().Name, ex, Config.Common.Zentaza_Service_URL)
            Unhandled_Events.Add("Error sending Unhandled Data to Server " & Config.Common.Comm_Method & " : " & ex.Message)
            ' Only a WebException leads to the socket fallback, whatever Comm_Method says; any
            ' other exception is logged and reported, then the object is disposed.
            If Not Config.Common.Comm_Method_Disabled.Contains("S") Then
                Unhandled_Events.Add(" Trying Socket .........")
                Thread_Socket.RunWorkerAsync()
            Else
                Dispose()
            End If

        Catch ex As Exception
            Log_Unhandled("Error :" & ex.Message)
            Unhandled_Events.Add("Error sending Unhandled Data to Server " & Config.Common.Comm_Method & " : " & ex.Message)
            Common.Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, Config.Common.Comm_Method, ex.Message)
            Dispose()
        End Try


    End Sub

    Public Sub Run_Thread_Socket() Handles Thread_Socket.DoWork
        Dim X As Integer
        Try
            X = 0
            ' Polls once per second while a socket send is marked in progress. X counts the
            ' checks, and at 20 the wait is abandoned and this send goes ahead anyway.
            While Cmn_NonSQL.Socket_Thread_In_Progress(X)
                System.Threading.Thread.Sleep(1000)
                X += 1
                If X = 20 Then
                    Unhandled_Events.Add("Socket Thread in Progress for more than 20 seconds")
                    Exit While
                End If
            End While
            Unhandled_Events.Add("Trying to send Unhandled to Socket")
            Active_Socket_Thread = "Errors Send"

            Stats_Client = New Common.NewSocket()
            ' These handlers attach to events reached through the NewSocket type, not the
            ' Stats_Client instance, so they are class-wide and Dispose_Socket must remove them.
            AddHandler Common.NewSocket.OnError, AddressOf Thread_Error_Session_Rejected
            AddHandler Common.NewSocket.OnSuccess_S, AddressOf Receive_Stats_Response
            ' Dispose_Socket later calls the matching Socket_Thread_Stop_Progress.
            Cmn_NonSQL.Socket_Thread_Start_Progress(Active_Socket_Thread)
            Stats_Client.Socket_Client(Cmn_NonSQL.Return_Socket_Msg(Xmit_Stats))

        Catch ex As Exception
            ' A failure while preparing or starting the send takes the same teardown path as an
            ' error reported by the socket.
            Thread_Error_Session_Rejected(ex.Message)
        End Try
    End Sub

    Public Sub Dispose_Socket()
        RemoveHandler Common.NewSocket.OnError, AddressOf Thread_Error_Session_Rejected
        RemoveHandler Common.NewSocket.OnSuccess_S, AddressOf Receive_Stats_Response
        Cmn_NonSQL.Socket_Thread_Stop_Progress()
        If Not Stats_Client Is Nothing Then
            Stats_Client.Dispose()
        End If
    End Sub

    Private Sub Thread_Error_Session_Rejected(ByVal msg As String)
        Unhandled_Events.Add("Error Sending Unhanled to Socket : " & msg)
        Dispose_Socket()
        Dispose()
    End Sub
    ''' <summary>
    ''' A reply with Processed_Ok False is only logged as a negative response; no retry is
    ''' attempted.
    ''' </summary>
    Private Sub Receive_Stats_Response(ByVal Return_Struc As Xmit_Stats_Data_Struc)

        If Return_Struc.Processed_Ok = True Then
            Unhandled_Events.Add("Success Sending Unhandled to Socket")
        Else
            Unhandled_Events.Add("Negative Response : " & Return_Struc.Return_Msg)
        End If
        Dispose_Socket()
        Dispose()
    End Sub
    Public Sub Log_Unhandled(ByVal Msg As String)
        Dim sw As StreamWriter = New StreamWriter("C:\ProgramData\Zentaza\Unhandled.log", True)
        sw.WriteLine(Msg)
        sw.Close()
        sw.Dispose()
    End Sub
    Public Sub Send_Unhandled(ByVal Sender As String, ByVal Msg As String, ByVal Print_Caller As String, ByVal InnerException As String, ByVal baseException As String, ByVal TargetSite As String, ByVal Stack As String)

        ' Fills Config.Common before anything reads it; both workers and Cleanup depend on this
        ' having run.
        Common.Exec_Load_Common_Config(Config.Common, -1)

        Unhandled_Events.Clear()

        '--- Needed for .net 4.5 which broke previous versions of .net
        System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12

        Dim Disp_Ver As String
        Disp_Ver = My.Application.Info.Version.ToString & " Rev." & FileVersionInfo.GetVersionInfo(Application.ExecutablePath).FileMajorPart.ToString

        Xmit_Stats.Task = "UNHANDLED_6.0"
        Try
            ' If Pharm_Info has no first entry or reading it fails, the Catch blanks the pharmacy
            ' fields and leaves the city slot empty, giving "Interface||version|machine{/}".
            Xmit_Stats.Pharm_Name = Config.Common.Pharm_Info(0).Pharm_Name
            Xmit_Stats.Pharm_Phone = Config.Common.Pharm_Info(0).Pharm_Phone
            Xmit_Stats.Parameters = Config.Common.Interface_Name & "|" & Config.Common.Pharm_Info(0).Pharm_City & "|" & Disp_Ver & "|" & My.Computer.Name & "{/}"
            Xmit_Stats.DEA = Config.Common.Pharm_Info(0).Pharm_DEA
        Catch ex As Exception
            Xmit_Stats.Pharm_Name = ""
            Xmit_Stats.Pharm_Phone = ""
            Xmit_Stats.Parameters = Config.Common.Interface_Name & "||" & Disp_Ver & "|" & My.Computer.Name & "{/}"
            Xmit_Stats.DEA = ""
        End Try
        Xmit_Stats.Return_Msg = ""
        Xmit_Stats.Version = Disp_Ver
        Xmit_Stats.Processed_Ok = True

        Dim I1 As String = ""
        Try
            ' baseException is already a String, so ToString matters only when it is Nothing; that
            ' case throws and leaves I1 empty.
            I1 = baseException.ToString()
        Catch ex As Exception
        End Try
        ' Appends eight pipe-separated fields after the "{/}" marker, with a single space in the
        ' fourth slot and the timestamp last. Each text field has "##" replaced by "~~".
        Xmit_Stats.Parameters &= Sender.Replace("##", "~~") & "|" & Msg.Replace("##", "~~") & "|" & Print_Caller.Replace("##", "~~") & "| |" & I1.Replace("##", "~~") & "|" & TargetSite.Replace("##", "~~") & "|" & Stack.Replace("##", "~~") & "|" & Format(Now, "yyyy-MM-dd HH:mm:ss")

        Try
            ' The web path needs Comm_Method to start with "W" or be blank, none of "1", "2" or
            ' "P" in Comm_Method_Disabled, and a service URL. The socket path needs Comm_Method to
            ' start with "S" with "S" not disabled. For example, a blank Comm_Method with "P"
            ' disabled reaches the Else branch and sends nothing.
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
            Common.Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, Config.Common.Comm_Method, ex.Message)
            Dispose()
        End Try

    End Sub

    Protected Sub Cleanup(ByVal disposing As Boolean)
        If Not Me.disposed Then
            If disposing Then
                ' Events are written only when debugging is on or the employee check passes, and
                ' only if at least one line was recorded.
                If (Config.Common.Debug_Active Or Cmn_NonSQL.Is_Zentaza_Employee) And Unhandled_Events.Count > 0 Then
                    Dim Retries As Integer = 0
                    Dim Str_Log_File As StreamWriter = Nothing
                    While True
                        Try
                            ' Opening the log can fail while the file is busy, so it is tried up
                            ' to 10 times, 50 ms apart. Logging is skipped if every attempt fails.
                            Str_Log_File = New StreamWriter(Common.SQL_Cls.DataDir & "\Server_Requests.log", True)
                            Exit While
                        Catch ex As Exception
                            Retries += 1
                            If Retries = 10 Then
                                Exit While
                            End If
                            System.Threading.Thread.Sleep(50)
                        End Try
                    End While
                    If Str_Log_File IsNot Nothing Then
                        Try
                            ' Each batch is a timestamped header, the recorded lines in order,
                            ' then a blank separator line. Write errors are swallowed so disposal
                            ' still continues.
                            Str_Log_File.WriteLine(Format(Now, "yyyy-MM-dd HH:mm:ss") & " : Unhandled Thread")
                            For X = 0 To Unhandled_Events.Count - 1
                                Str_Log_File.WriteLine(Unhandled_Events(X))
                            Next
                            Str_Log_File.WriteLine()
                            Str_Log_File.Close()
                            Str_Log_File.Dispose()

                        Catch ex As Exception
                        End Try
                    End If
                End If
                Unhandled_Events.Clear()
                Thread_Web.Dispose()
                Thread_Socket.Dispose()
                Config.Dispose()
            End If
        End If
        ' Set even when disposing is False, so later calls to Dispose from other branches do
        ' nothing more.
        Me.disposed = True

    End Sub

#Region " IDisposable Support "
    Public Sub Dispose() Implements IDisposable.Dispose
        Cleanup(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
