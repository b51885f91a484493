' Sends one pill-photo request, made of an NDC number and a medication string, to the server from
' a background worker, by socket or by HTTP POST depending on the configured communication method.
' Send_Photo_in_Thread fills the shared Xmit_Stats record and starts at most one of the two
' workers. Each path adds progress lines to Log_Events. Each path ends by calling Dispose, which
' appends those lines to Server_Requests.log when debugging or for employees, then releases both
' workers.
Imports System.Net.Http
Imports System.Text
Imports Common
Imports Common.Non_SQL

Public Class Thread_Pill_Photo
    Implements IDisposable
    ''' <summary>
    ''' Filled in Send_Photo_in_Thread before either worker starts, so both send paths read the same
    ''' task, parameters, pharmacy and version.
    ''' </summary>
    Dim Xmit_Stats As Xmit_Stats_Data_Struc = Cmn_NonSQL.Reset_Xmit_Stats()
    Dim AsyncState As Object
    Friend WithEvents Thread_Socket As New System.ComponentModel.BackgroundWorker
    Friend WithEvents Thread_Web As New System.ComponentModel.BackgroundWorker
    Dim Store_No As Integer
    ''' <summary>
    ''' Buffers log lines from whichever path runs. They reach the disk only in Dispose(disposing).
    ''' </summary>
    Dim Log_Events As New List(Of String)

    Public Function Send_Photo_in_Thread(ByVal NDC_NO As String, ByVal Med_String As String) As Boolean
        ' This sets TLS 1.2 for the whole process through ServicePointManager, not only for this
        ' request.
        System.Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12

        Log_Events.Clear()
        ' This sets Store_No to 0. If no store matches Active_Store, the first store's name and
        ' phone are sent. If several match, the last one wins. With no store, none are sent.
        Store_No = Nothing
        For x As Integer = 0 To Config.Common.Pharm_Info.Count - 1
            If Config.Common.Pharm_Info(x).Pharm_No = Config.Common.Active_Store Then Store_No = x
        Next

        Xmit_Stats.Task = "PILL_PHOTO"
        ' For example, NDC_NO "12345" and Med_String "ABC" give "12345|ABC".
        Xmit_Stats.Parameters = NDC_NO & "|" & Med_String
        ' This guard avoids indexing an empty Pharm_Info list with Store_No 0.
        If Config.Common.Pharm_Info.Count > 0 Then
            Xmit_Stats.Pharm_Name = Config.Common.Pharm_Info(Store_No).Pharm_Name
            Xmit_Stats.Pharm_Phone = Config.Common.Pharm_Info(Store_No).Pharm_Phone
        End If
        Xmit_Stats.Version = My.Application.Info.Version.ToString
        ' VB's And does not short-circuit, so every condition is evaluated. Comm_Method,
        ' Comm_Method_Disabled and Zentaza_Service_URL must not be Nothing.
        If Config.Common.Comm_Method.StartsWith("S") And Not Config.Common.Comm_Method_Disabled.Contains("S") Then
            ' For example, Comm_Method "SOCKET" with a disabled list that lacks "S" takes this
            ' branch. A "W" method also needs "12P" absent and a non-blank URL.
            Thread_Socket.RunWorkerAsync()
        ElseIf Config.Common.Comm_Method.StartsWith("W") And Not Config.Common.Comm_Method_Disabled.Contains("12P") And Config.Common.Zentaza_Service_URL.Trim.Length > 0 Then
            Thread_Web.RunWorkerAsync()
        Else
            ' When no channel applies, the object is disposed at once. Log_Events was just
            ' cleared, so nothing is logged.
            Dispose()
        End If
        ' Nothing in a Boolean function yields False. The send runs later on a worker, so this
        ' value says nothing about success.
        Return Nothing
    End Function
    Sub Run_Thread_Socket() Handles Thread_Socket.DoWork
        Try
            ' The handlers are attached before sending so the reply reaches this instance.
            ' Dispose_Socket detaches them on either outcome.
            AddHandler Stats_Client.OnError, AddressOf Stats_Session_Rejected
            AddHandler Stats_Client.OnSuccess_S, AddressOf Receive_Stats_Response
            Log_Events.Add("Trying to send Pill Photos Socket")
            Active_Socket_Thread = "Pill Photo Send"
            Stats_Client.Socket_Client(Cmn_NonSQL.Return_Socket_Msg(Xmit_Stats))
        Catch ex As Exception
            ' A thrown exception goes through the same rejection path, so the handlers are removed
            ' and the object is disposed.
            Stats_Session_Rejected(ex.Message)
        End Try
    End Sub
    Sub Dispose_Socket()
        RemoveHandler Stats_Client.OnError, AddressOf Stats_Session_Rejected
        RemoveHandler Stats_Client.OnSuccess_S, AddressOf Receive_Stats_Response
    End Sub

    Private Sub Stats_Session_Rejected(Msg As String)
        Log_Events.Add("Pill Photos Socket Error : " & Msg)
        Log_Events.Add("Error sending Pill Photos Socket")
        Dispose_Socket()
        Dispose()
    End Sub

    Private Sub Receive_Stats_Response(ByVal xm As Xmit_Stats_Data_Struc)
        Log_Events.Add("Success sending Pill Photos Socket")
        Dispose_Socket()
        Dispose()
    End Sub

#Region "IDisposable Support"
    ''' <summary>
    ''' The flag is set even when disposing is False, so only the first call does any cleanup.
    ''' </summary>
    Private disposedValue As Boolean = False ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                If Config.Common.Debug_Active Or Cmn_NonSQL.Is_Zentaza_Employee Then
                    If Log_Events.Count > 0 Then
                        ' Serializes appends to the shared Server_Requests.log with other writers
                        ' that lock the same object.
                        SyncLock Server_Request_FileLock

                            ' Write failures are swallowed so disposal still clears the log buffer
                            ' and releases the workers.
                            Try
                                Using logFile As New System.IO.StreamWriter(SQL_Cls.DataDir & "\Server_Requests.log", True)
                                    logFile.WriteLine(Format(Now, "yyyy-MM-dd HH:mm:ss") & " : Pill Photos Thread")
                                    For Each e1 As String In Log_Events
                                        logFile.WriteLine(e1)
                                    Next
                                    logFile.WriteLine()
                                End Using
                            Catch ex As Exception
                            End Try
                        End SyncLock
                    End If
                End If
                Log_Events.Clear()
                Thread_Web.Dispose()
                Thread_Socket.Dispose()
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
    ''' <summary>
    ''' Because this is an Async Sub, DoWork returns at the first Await. The worker treats its work
    ''' as done while the POST is still running.
    ''' </summary>
    Public Async Sub Do_Work_Web_Pill_Photos() Handles Thread_Web.DoWork
        Await SendPillPhotosAsync()
    End Sub

    Public Async Function SendPillPhotosAsync() As Task
        Try
            Dim Zentaza_Service_URL As String = Config.Common.Zentaza_Service_URL
            Log_Events.Add("Trying sending Pill Photos by Web Server " & Zentaza_Service_URL)

            Dim Stats_Msg As String = Cmn_NonSQL.Return_HTTP_Stats_Msg(Xmit_Stats)
            Dim Post_Content As New StringContent(Stats_Msg, Encoding.UTF8, "text/xml")
            Dim response As HttpResponseMessage = Await httpClient.PostAsync(Zentaza_Service_URL, Post_Content)
            Dim content As String = Await response.Content.ReadAsStringAsync()
            If response.IsSuccessStatusCode Then
                Log_Events.Add("Success sending Pill Photos by Web Server " & Zentaza_Service_URL)
            Else
                Log_Events.Add("Web server responded but with error code: " & response.StatusCode)
            End If

        Catch ex As Exception
            ' The True argument captures file and line details, where available, for Send_Error.
            Dim ex_Trace = New StackTrace(ex, True)
            Log_Events.Add("Error sending Pill Photos by Web Server " & Config.Common.Zentaza_Service_URL & " : " & ex.Message)
            Common.Send_Error("Thread Pill Photos", Config.Common.Comm_Method, ex.Message, ex_Trace)
        Finally
            ' Runs on success, error status and exception alike, so every web attempt flushes its
            ' log and releases the workers.
            Me.Dispose()
        End Try
    End Function

End Class
