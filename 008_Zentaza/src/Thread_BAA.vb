' Sends one BAA request to the Zentaza server and reports the outcome through the BAA_Success
' event. Xmit_BAA fills the shared Xmit_Key record and picks a transport: a socket run on the
' Thread_Socket worker, or an asynchronous HTTP POST whose reply arrives in BAA_Call_Completed.
' Key_Timer runs alongside either path and raises a failure once BAA_Timer_Max_Count ticks pass
' while BAA_Response is still False. The reply and error handlers end in Dispose, which can append
' the collected Log_Events lines to Server_Requests.log.
Imports Common
Imports Common.Non_SQL
Imports Common.SQL_Cls
Imports Common_Module
Imports Common_Module.Common
Imports Common_Module.Cmn_NonSQL

Public Class Thread_BAA
    Implements IDisposable

    Friend WithEvents Thread_Web As New System.ComponentModel.BackgroundWorker
    Friend WithEvents Thread_Socket As New System.ComponentModel.BackgroundWorker
    Private Xmit_Key As Xmit_Key_Data_Struc
    Private Key_AsyncState As Object
    Private WithEvents Key_Timer As New System.Timers.Timer(333)
    ''' <summary>
    ''' At 333 ms per tick, 75 ticks give about 25 seconds before a missing reply is reported as a
    ''' failure.
    ''' </summary>
    Private BAA_Response As Boolean, BAA_Timer_Max_Count As Integer = 75
    Private BAA_Timer_Count As Integer = 0
    Public Event BAA_Success(ByVal Result As Boolean)
    Private WithEvents Key_Client As New NewSocket
    Private Request As System.Net.WebRequest, Response As System.Net.WebResponse
    Private DataStream As System.IO.Stream, Reader As System.IO.StreamReader
    Private Const ThreadName As String = "BAA"
    Private Log_Events As New List(Of String)
    Private disposedValue As Boolean = False

    Public Sub BAA_Call_Completed(Result As IAsyncResult)
        Try
            ' Runs on a thread-pool thread once the POST started in Xmit_BAA gets a reply or
            ' fails; an HTTP or network error surfaces here as an exception.
            Response = Request.EndGetResponse(Result)
            DataStream = Response.GetResponseStream()
            Reader = New IO.StreamReader(DataStream)
            Dim Reply As String = Reader.ReadToEnd()
            DataStream.Close()
            Reader.Close()
            Response.Close()
            Request.Abort()

            Xmit_Key = Cmn_NonSQL.Return_HTTP_Key_Response(Reply)
            If Xmit_Key.Valid_Call Then Log_Events.Add("Successful BAA sent with Server " & Config.Common.Zentaza_Service_URL)
            ' Any parsed reply, valid or not, sets this flag, so later timer ticks stop counting
            ' and the timer is not restarted.
            BAA_Response = True
            Common.Delete_Local_Web_Error(ThreadName)
            RaiseEvent BAA_Success(Xmit_Key.Valid_Call)
            Me.Dispose()
        Catch ex As Exception
            Log_Events.Add("Error sending BAA with Server " & Config.Common.Zentaza_Service_URL & " : " & ex.Message)
            Common.Save_Local_Web_Error(ThreadName, System.Reflection.MethodInfo.GetCurrentMethod.Name, ex.Message, Config.Common.Zentaza_Service_URL)
            ' No event is raised here; pushing the count past the limit makes the next Key_Timer
            ' tick, which still sees no response, raise BAA_Success(False).
            BAA_Timer_Count = BAA_Timer_Max_Count + 1 : Me.Dispose()
        End Try
    End Sub

    Public Sub Run_Thread_Socket() Handles Thread_Socket.DoWork
        Dim Loop_Ctr As Integer = 0
        ' Sleeps one second per pass while another socket send is in progress, and after 20 passes
        ' stops waiting and sends anyway.
        Do While Cmn_NonSQL.Socket_Thread_In_Progress(Loop_Ctr)
            Threading.Thread.Sleep(1000)
            Loop_Ctr = Loop_Ctr + 1
            If Loop_Ctr = 20 Then Log_Events.Add("Socket Thread in Progress for more than 20 seconds") : Exit Do
        Loop

        Try
            Log_Events.Add("Trying to Send BAA on Socket")
            ' Paired with Socket_Thread_Stop_Progress in Dispose_Socket, which both socket outcome
            ' handlers call.
            Active_Socket_Thread = ThreadName : Cmn_NonSQL.Socket_Thread_Start_Progress(Active_Socket_Thread)
            Key_Client = New NewSocket
            ' These handlers are attached to NewSocket's shared events, so Dispose_Socket must
            ' remove them again.
            AddHandler NewSocket.OnError, AddressOf BAA_Session_Rejected
            AddHandler NewSocket.OnSuccess_K, AddressOf Receive_Key_Response
            Key_Client.Socket_Client(Cmn_NonSQL.Return_Socket_Msg(Xmit_Key))
        Catch ex As Exception
            BAA_Session_Rejected(ex.Message)
        End Try
    End Sub

    Private Sub BAA_Session_Rejected(ByVal Msg As String)
        Log_Events.Add("Error sending BAA Socket : " & Msg)
        ' The failure is reported here, so the timer is stopped first and reports it no second time.
        ' 150 is well past BAA_Timer_Max_Count.
        Key_Timer.Stop() : RaiseEvent BAA_Success(False) : BAA_Timer_Count = 150
        Common.Save_Local_Web_Error(ThreadName, System.Reflection.MethodInfo.GetCurrentMethod.Name, Msg, "BAA Socket Fail")
        Dispose_Socket() : Me.Dispose()
    End Sub

    ''' <summary>
    ''' The parameter shadows the Xmit_Key field, so this handler reads the server's reply and not
    ''' the record that was sent.
    ''' </summary>
    Private Sub Receive_Key_Response(ByVal Xmit_Key As Xmit_Key_Data_Struc)
        'Valid response but a failed BAA status
        If Xmit_Key.Valid_Call Then
            Log_Events.Add("Success sending BAA Socket")
        Else
            Log_Events.Add("Negative Response : " & Xmit_Key.Return_Msg)
        End If
        ' Stops the timeout count, because the next tick sees a response and does not restart the
        ' timer.
        BAA_Response = True
        RaiseEvent BAA_Success(Xmit_Key.Valid_Call)
        Dispose_Socket() : Me.Dispose()
    End Sub

    Public Sub Dispose_Socket()
        RemoveHandler NewSocket.OnError, AddressOf BAA_Session_Rejected
        RemoveHandler NewSocket.OnSuccess_K, AddressOf Receive_Key_Response
        Cmn_NonSQL.Socket_Thread_Stop_Progress()
        If Not Key_Client Is Nothing Then Key_Client.Dispose()
    End Sub

    Public Sub Xmit_BAA(ByVal Params As String)
        Log_Events.Clear()
        ' Sets TLS 1.2 for the whole process, not just this request.
        System.Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12
        ' Resets the timeout count and response flag before each send so a stale value cannot end
        ' the new wait early.
        BAA_Timer_Count = 0 : BAA_Response = False : Xmit_Key.Task = ThreadName : Xmit_Key.Parameters = Params
        Xmit_Key.CPU_Id = Machine_GUID
        Xmit_Key.Pharm_ID = Config.Common.Pharm_ID
        Xmit_Key.Version = My.Application.Info.Version.ToString
        Xmit_Key.In_Key = ""
        Xmit_Key.Key_Status = " "c
        ' Packs eight "|"-separated fields from the first pharmacy entry: name, two address lines,
        ' city, state, zip, the current pharmacist and email.
        Xmit_Key.Pharm_Name = Config.Common.Pharm_Info(0).Pharm_Name & "|" & Config.Common.Pharm_Info(0).Pharm_Adr1 & "|" & Config.Common.Pharm_Info(0).Pharm_Adr2 & "|" & Config.Common.Pharm_Info(0).Pharm_City &
                        "|" & Config.Common.Pharm_Info(0).Pharm_State & "|" & Config.Common.Pharm_Info(0).Pharm_Zip & "|" & Config.Common.Pharm_Info(0).Pharmacist(Curr_Pharmacist).Pharmacist &
                        "|" & Config.Common.Pharm_Info(0).Pharm_eMail
        Xmit_Key.Pharm_Phone = Config.Common.Pharm_Info(0).Pharm_Phone
        Xmit_Key.Return_Key = ""
        Xmit_Key.Return_Msg = ""
        ' The socket is used only when Comm_Method starts with "S" and "S" is not disabled; for
        ' example, method "S" with "S" disabled falls through to HTTP.
        If Config.Common.Comm_Method.StartsWith("S") And Not Config.Common.Comm_Method_Disabled.Contains("S") Then
            Key_Timer.Start()
            Thread_Socket.RunWorkerAsync()
        Else
            ' HTTP needs none of "1", "2" or "P" in the disabled list and a non-blank service URL.
            If Not Config.Common.Comm_Method_Disabled.Contains("1") And Not Config.Common.Comm_Method_Disabled.Contains("2") And
                            Not Config.Common.Comm_Method_Disabled.Contains("P") And Config.Common.Zentaza_Service_URL.Trim.Length > 0 Then
                Try
                    Key_Timer.Start()
                    Dim Msg As String = Cmn_NonSQL.Return_HTTP_Key_Msg(Xmit_Key)
                    Log_Events.Add("Trying to send BAA using " & Config.Common.Zentaza_Service_URL)
                    Dim ByteStream As Byte() = System.Text.Encoding.UTF8.GetBytes(Msg)
                    Request = Net.WebRequest.Create(Config.Common.Zentaza_Service_URL)
                    Request.ContentType = "text/xml; charset=utf-8"
                    Request.ContentLength = ByteStream.Length
                    Request.Method = "POST"
                    ' The timeout guards the synchronous request-stream write below; Key_Timer
                    ' watches the wait for the asynchronous reply.
                    Request.Timeout = 30000
                    DataStream = Request.GetRequestStream()
                    DataStream.Write(ByteStream, 0, ByteStream.Length)
                    DataStream.Close()

                    ' Returns at once, and BAA_Call_Completed handles the reply.
                    Request.BeginGetResponse(New AsyncCallback(AddressOf BAA_Call_Completed), Key_AsyncState)

                Catch ex As Net.WebException
                    ' No event is raised here and the timer keeps running, so subscribers learn of
                    ' the failure only when the tick count reaches BAA_Timer_Max_Count.
                    Common.Save_Local_Web_Exception(ThreadName, System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, Config.Common.Zentaza_Service_URL)
                    Log_Events.Add("Error sending BAA on " & Config.Common.Zentaza_Service_URL & " : " & ex.Message)
                    Me.Dispose()
                Catch ex As Exception
                    Log_Events.Add("Error sending BAA on " & Config.Common.Zentaza_Service_URL & " : " & ex.Message)
                    ' The failure is reported below, so the timer is stopped and reports it no
                    ' second time.
                    Key_Timer.Stop() : BAA_Timer_Count = BAA_Timer_Max_Count
                    Common.Save_Local_Web_Error(ThreadName, System.Reflection.MethodInfo.GetCurrentMethod.Name, ex.Message, Config.Common.Zentaza_Service_URL)
                    RaiseEvent BAA_Success(False) : Me.Dispose()
                End Try
            Else
                Log_Events.Add("No Valid Method to send BAA")
                ' On this path neither the timer nor BAA_Success runs, so the message box is the
                ' only report.
                MsgBox("No Valid Method to send BAA to Zentaza Server.  Please send by email of Fax to our support Team")
                Me.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Elapsed fires on a thread-pool thread, so BAA_Success may be raised off the UI thread.
    ''' </summary>
    Private Sub Key_Timer_Tick(sender As Object, e As System.EventArgs) Handles Key_Timer.Elapsed
        ' The timer is stopped on every tick and started again while no response has come and the
        ' limit is not reached, so a server that never answers is reported once as a failure.
        Key_Timer.Stop()
        If Not BAA_Response Then
            BAA_Timer_Count += 1
            If BAA_Timer_Count >= BAA_Timer_Max_Count Then RaiseEvent BAA_Success(False) Else Key_Timer.Start()
        End If
    End Sub

    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' The log is written only in debug mode or for an employee, and only when events
                ' were collected.
                If (Config.Common.Debug_Active Or Cmn_NonSQL.Is_Zentaza_Employee()) And Log_Events.Count > 0 Then
                    'update the Requests.log file
                    Dim File_Ctr As Integer = 0, F_Logging As System.IO.StreamWriter
                    Do
                        Try
                            ' Opens in append mode and, if the file is busy, retries up to 10
                            ' times 50 ms apart; the tenth failure skips writing and goes to
                            ' Close_Tasks.
                            F_Logging = New IO.StreamWriter(DataDir & "\Server_Requests.log", True)
                        Catch ex As Exception
                            File_Ctr = File_Ctr + 1
                            If File_Ctr = 10 Then
                                GoTo Close_Tasks
                            Else
                                Threading.Thread.Sleep(50)
                                Continue Do
                            End If
                        End Try
                        Exit Do
                    Loop
                    ' Each run writes a timestamped header, one line per event, and a blank
                    ' separator line.
                    F_Logging.WriteLine(Format(Now, "yyyy-MM-dd HH:mm:ss") & " : BAA Thread")
                    For Ctr As Integer = 0 To Log_Events.Count - 1
                        F_Logging.WriteLine(Log_Events.Item(Ctr))
                    Next
                    F_Logging.WriteLine()
                    F_Logging.Close() : F_Logging.Dispose()
                End If
Close_Tasks:
                ' Reached whether or not the log was written, so the list and both workers are
                ' always released while disposing.
                Log_Events.Clear()
                Thread_Web.Dispose() : Thread_Socket.Dispose()
            End If
        End If
        ' Set outside the checks, so a second Dispose call does nothing.
        Me.disposedValue = True
    End Sub

    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        ' Once cleaned up, the object needs no finalizer run.
        GC.SuppressFinalize(Me)
    End Sub

End Class
