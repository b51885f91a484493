' Probes for a working communication channel and records the one that answers. Check_Comm_Method
' fills the shared Xmit_Stats with a POKE request and normalises Comm_Method. It then awaits
' CheckCommMethodAsync, which posts the request to each enabled web URL in turn and stores the
' first successful URL's code through Set_Comm_Method. If every web URL fails and socket use is
' not disabled, it falls back to Run_Socket_Thread, whose outcome comes back through the OnError
' and OnSuccess_S events. On success, either path removes the local license on the port held in
' Thread_Port and disposes the object, and disposal writes the collected log_events to
' Server_Requests.log.
Imports System.Net.Http

Public Class Thread_Set_Comm_Method
    Implements IDisposable

    Friend WithEvents Thread_Web As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Its DoWork is handled by Run_Socket_Thread, so Send_Message_in_Socket_Thread runs the socket
    ''' send on a worker thread, while CheckCommMethodAsync calls Run_Socket_Thread directly on its
    ''' own context.
    ''' </summary>
    Friend WithEvents Thread_Socket As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Shared request and response state: Check_Comm_Method fills the request fields,
    ''' CheckCommMethodAsync overwrites it with each parsed HTTP response, and Run_Socket_Thread
    ''' serialises whatever it holds when called.
    ''' </summary>
    Dim Xmit_Stats As Common.Non_SQL.Xmit_Stats_Data_Struc = UAC_Module.Cmn_NonSQL.Reset_Xmit_Stats()
    Dim disposed As Boolean = False
    Dim Web_Try_No As Integer = 1
    ''' <summary>
    ''' Starts as the configured MySQL port; Check_Comm_Method replaces it before any probe, and
    ''' both success paths pass it to Remove_Local_License.
    ''' </summary>
    Dim Thread_Port As Integer = UAC_Module.Common.MySQL_Auth.Port
    ''' <summary>
    ''' Cleared at the start of Check_Comm_Method and written out only once, in Cleanup.
    ''' </summary>
    Dim log_events As New List(Of String)

    ''' <summary>
    ''' Reads the workstation's LICENSE row, decrypts it, and deletes the row only when the
    ''' decrypted Location is "L". If the connection cannot be opened, nothing is read or deleted,
    ''' but SQL_Objs is still disposed.
    ''' </summary>
    Public Sub Remove_Local_License(GUID As String, PortNo As Integer)
        Dim SQL_Objs As New Common.SQL_Cls.SQL_Connectors(1)
        Dim Prev_License As String = ""

        If GUID.Trim.Length = 0 Then
            GUID = UAC_Module.Cmn_NonSQL.MachineGUID(UAC_Module.Config.Common.Force_GUID)
        End If

        If UAC_Module.Common.OpenConnection_Port(SQL_Objs.Conn, UAC_Module.Common.Stats_DataBase, PortNo) Then
            SQL_Objs.Cmd.CommandText = "SELECT LICENSE FROM LICENSE WHERE WS_ID = @WS_ID"
            Dim WS_ID_Param = SQL_Objs.Cmd.CreateParameter()
            WS_ID_Param.ParameterName = "@WS_ID"
            WS_ID_Param.Value = GUID
            ' The parameter stays on the command, so the later DELETE reuses @WS_ID without adding
            ' it again.
            SQL_Objs.Cmd.Parameters.Add(WS_ID_Param)
            SQL_Objs.Rdr = SQL_Objs.Cmd.ExecuteReader
            ' If several rows match, the last one read wins; if none match, Prev_License stays
            ' empty and decryption is skipped.
            While (SQL_Objs.Rdr.Read())
                Prev_License = SQL_Objs.Rdr.Item(0)
            End While
            SQL_Objs.Rdr.Close()
            If Prev_License.Trim.Length > 0 Then
                Dim Data As Common.Non_SQL.Zentaza_Key = UAC_Module.Cmn_NonSQL.Reset_License
                Data.Key = Prev_License
                Data = UAC_Module.Cmn_NonSQL.Decrypt_License(Data)
                ' Only a failure of the DELETE is caught and sent to Send_Error; an exception from
                ' the SELECT leaves this method.
                If Data.Location = "L" Then
                    SQL_Objs.Cmd.CommandText = "DELETE FROM LICENSE WHERE WS_ID = @WS_ID"
                    Try
                        SQL_Objs.Cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        UAC_Module.Common.Send_Error(Reflection.MethodBase.GetCurrentMethod.Name, SQL_Objs.Cmd.CommandText, ex.Message)
                    End Try
                End If
            End If
            SQL_Objs.Conn.Close()
        End If
        SQL_Objs.Dispose()
    End Sub

    ''' <summary>
    ''' The handlers are attached before the send so that the response events reach this instance.
    ''' An exception thrown here goes to Stats_Session_Rejected, so the handlers are removed either
    ''' way.
    ''' </summary>
    Public Sub Run_Socket_Thread() Handles Thread_Socket.DoWork
        Try
            AddHandler UAC_Module.Stats_Client.OnError, AddressOf Stats_Session_Rejected
            AddHandler UAC_Module.Stats_Client.OnSuccess_S, AddressOf Receive_Stats_Response
            UAC_Module.Stats_Client.Socket_Client(UAC_Module.Cmn_NonSQL.Return_Socket_Msg(Xmit_Stats))
        Catch ex As Exception
            Stats_Session_Rejected(ex.Message)
        End Try
    End Sub
    Public Sub Send_Message_in_Socket_Thread()
        Thread_Socket.RunWorkerAsync()
    End Sub
    ''' <summary>
    ''' Must pair with each AddHandler in Run_Socket_Thread; every AddHandler adds another
    ''' subscription, so a repeated run without this would deliver each event twice.
    ''' </summary>
    Public Sub Dispose_Socket()
        RemoveHandler UAC_Module.Stats_Client.OnError, AddressOf Stats_Session_Rejected
        RemoveHandler UAC_Module.Stats_Client.OnSuccess_S, AddressOf Receive_Stats_Response
    End Sub
    ''' <summary>
    ''' Logs and detaches but does not dispose, so the log stays in memory until Dispose is called.
    ''' </summary>
    Private Sub Stats_Session_Rejected(Msg As String)
        log_events.Add("Socket Server Rejected : " & Msg)
        Dispose_Socket()
    End Sub
    Private Sub Receive_Stats_Response(Return_Struc As Common.Non_SQL.Xmit_Stats_Data_Struc)
        log_events.Add("Socket Server Valid.  Setting Comm Method to SOC")
        ' Set_Comm_Method receives the previous value as its second argument; it is skipped when
        ' the method is already SOC.
        If UAC_Module.Config.Common.Comm_Method <> "SOC" Then
            UAC_Module.Common.Set_Comm_Method("SOC", UAC_Module.Config.Common.Comm_Method)
        End If
        Remove_Local_License(UAC_Module.Config.Common.Machine_GUID, Thread_Port)
        Dispose_Socket()
        ' Disposing here flushes the log gathered during the socket attempt.
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' The disposed check means a second call neither rewrites the log nor disposes the workers
    ''' again. Holding the shared file lock serialises writes with other users of that lock, and any
    ''' error while writing is swallowed.
    ''' </summary>
    Protected Sub Cleanup(ByVal disposing As Boolean)
        If Not Me.disposed Then
            If UAC_Module.Config.Common.Debug_Active Or UAC_Module.Cmn_NonSQL.Is_Zentaza_Employee Then
                If log_events.Count > 0 Then
                    SyncLock UAC_Module.Server_Request_FileLock
                        Try
                            ' The True argument opens the file in append mode, so each run adds a
                            ' timestamped block.
                            Using LOGFILE As New IO.StreamWriter(Global.Common.SQL_Cls.DataDir & "\Server_Requests.log", True)
                                LOGFILE.WriteLine(Format(Now(), "yyyy-MM-dd HH:mm:ss") & " : " & "Communication Method Thread")
                                For Each lEvent As String In log_events
                                    LOGFILE.WriteLine(lEvent)
                                Next
                                LOGFILE.WriteLine()
                            End Using
                        Catch ex As Exception
                        End Try
                    End SyncLock
                End If
            End If

            If disposing Then
                Me.Thread_Web.Dispose()
                Me.Thread_Socket.Dispose()
            End If
        End If
        Me.disposed = True
    End Sub
    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        Cleanup(True)
        GC.SuppressFinalize(Me)
    End Sub
    ''' <summary>
    ''' Asynchronously checks the best available communication method by trying each web server in sequence.
    ''' If a web server is valid, its communication method is used. If all web servers fail, attempts to use the Socket method.
    ''' Updates configuration and logs all attempts and results.
    ''' </summary>
    Public Async Function CheckCommMethodAsync(Optional portNo As Integer = -1) As Task
        Dim WebServers = New List(Of String)
        ' Maps each URL to the code stored in Comm_Method; it is indexed with URLs taken only from
        ' these three fields.
        Dim WebParams = New Dictionary(Of String, String) From {
                        {UAC_Module.Cmn_NonSQL.URL_PageKite, "WP1"},
                        {UAC_Module.Cmn_NonSQL.URL_Ngrok, "WG1"},
                        {UAC_Module.Cmn_NonSQL.URL_Ngrok2, "WG2"}
                    }
        ' The letters 1, 2 and P disable the three web URLs and S disables the socket;
        ' upper-casing makes lowercase letters count too.
        Dim DisabledWebs As String = UAC_Module.Config.Common.Comm_Method_Disabled.ToUpperInvariant()

        ' Each letter is tested on its own, so any order or position counts, for example "P21".
        If DisabledWebs.Contains("1") AndAlso DisabledWebs.Contains("2") AndAlso DisabledWebs.Contains("P") Then
            log_events.Add("All Web methods disabled: " & DisabledWebs)
        Else
            Dim shuffleList As New List(Of String)
            If Not DisabledWebs.Contains("1") Then shuffleList.Add(UAC_Module.Cmn_NonSQL.URL_Ngrok)
            If Not DisabledWebs.Contains("2") Then shuffleList.Add(UAC_Module.Cmn_NonSQL.URL_Ngrok2)
            If Not DisabledWebs.Contains("P") Then shuffleList.Add(UAC_Module.Cmn_NonSQL.URL_PageKite)

            ' Only the first URL is picked by weight (50, 35, 15 entries). For example, with "1"
            ' disabled the list holds 35 URL_Ngrok2 and 15 URL_PageKite entries, so URL_Ngrok2
            ' comes first with probability 35/50, which is 70%.
            Dim rnd As New Random()
            Dim weightedRandomWeb As New List(Of String)
            If shuffleList.Contains(UAC_Module.Cmn_NonSQL.URL_Ngrok) Then weightedRandomWeb.AddRange(Enumerable.Repeat(UAC_Module.Cmn_NonSQL.URL_Ngrok, 50))
            If shuffleList.Contains(UAC_Module.Cmn_NonSQL.URL_Ngrok2) Then weightedRandomWeb.AddRange(Enumerable.Repeat(UAC_Module.Cmn_NonSQL.URL_Ngrok2, 35))
            If shuffleList.Contains(UAC_Module.Cmn_NonSQL.URL_PageKite) Then weightedRandomWeb.AddRange(Enumerable.Repeat(UAC_Module.Cmn_NonSQL.URL_PageKite, 15))

            Dim firstWebServerURL As String = weightedRandomWeb(rnd.Next(weightedRandomWeb.Count))
            WebServers.Add(firstWebServerURL)

            ' Ordering by fresh random keys puts the remaining enabled URLs after the weighted
            ' pick in a random order.
            For Each WebServerURL As String In shuffleList.Where(Function(x) x <> firstWebServerURL).OrderBy(Function(x) rnd.Next())
                WebServers.Add(WebServerURL)
            Next
        End If

        ' WebServers is empty only when all three web letters are disabled.
        If WebServers.Count = 0 AndAlso Not DisabledWebs.Contains("S") Then
            log_events.Add("Only Socket available, starting Socket thread.")
            Run_Socket_Thread()
            Exit Function
        ElseIf WebServers.Count = 0 Then
            log_events.Add("No communication method available.")
            Exit Function
        End If

        Dim strMsg As String = UAC_Module.Cmn_NonSQL.Return_HTTP_Stats_Msg(Xmit_Stats)

        For Each WebServerURL As String In WebServers
            Try
                log_events.Add("Trying Web Server: " & WebServerURL)
                Dim Content = New StringContent(strMsg, System.Text.Encoding.UTF8, "text/xml")
                ' PostAsync does not throw for a non-success HTTP status, so the body is still
                ' parsed and Processed_Ok decides. Network errors and timeouts fall to the Catch,
                ' and the next URL is tried.
                Dim webResponse As HttpResponseMessage = Await UAC_Module.httpClient.PostAsync(WebServerURL, Content)
                Dim strVerifyText As String = Await webResponse.Content.ReadAsStringAsync

                Xmit_Stats = UAC_Module.Cmn_NonSQL.Return_HTTP_Stats_Response(strVerifyText)
                If Xmit_Stats.Processed_Ok Then
                    Dim Prev_CommMethod As String = UAC_Module.Config.Common.Comm_Method
                    UAC_Module.Config.Common.Comm_Method = WebParams(WebServerURL)
                    UAC_Module.Common.Set_Comm_Method(UAC_Module.Config.Common.Comm_Method, Prev_CommMethod)
                    log_events.Add("Valid Web Server. Setting Comm Method to " & UAC_Module.Config.Common.Comm_Method)
                    Remove_Local_License(UAC_Module.Config.Common.Machine_GUID, Thread_Port)
                    ' Disposing flushes the log, and Exit Function stops any further URLs from
                    ' being tried.
                    Dispose()
                    Exit Function
                Else
                    log_events.Add("Server responded but returned failure")
                End If
            Catch ex As Exception
                log_events.Add("Error contacting " & WebServerURL & " : " & ex.Message)
            End Try
        Next

        ' Reached only after every web URL either failed or threw.
        If Not DisabledWebs.Contains("S") Then
            log_events.Add("All web methods failed. Trying Socket...")
            Run_Socket_Thread()
        Else
            log_events.Add("All methods failed. No communication method available.")
        End If
    End Function

    ''' <summary>
    ''' Prepares a POKE request and checks the communication method asynchronously, logging relevant events and handling errors.
    ''' </summary>
    ''' <param name="PortNo">The database port number to use for license operations.</param>
    Public Async Sub Check_Comm_Method(Optional PortNo As Integer = -1)
        ' -1 means no port was given and falls back to the configured MySQL port.
        If PortNo = -1 Then
            PortNo = UAC_Module.Common.MySQL_Auth.Port
        End If
        Thread_Port = PortNo
        Xmit_Stats.Task = "POKE"
        Xmit_Stats.Parameters = ""
        ' Pharm_Info must have at least one entry, or this line throws before any probe.
        Xmit_Stats.Pharm_Name = UAC_Module.Config.Common.Pharm_Info(0).Pharm_Name
        Xmit_Stats.Pharm_Phone = UAC_Module.Config.Common.Pharm_Info(0).Pharm_Phone
        Xmit_Stats.Version = My.Application.Info.Version.ToString

        log_events.Clear()

        ' Any value shorter than three characters or not starting with W becomes "N" unless it is
        ' "SOC". For example, "W1" becomes "N" while "WG1" is kept.
        If UAC_Module.Config.Common.Comm_Method.Trim.Length < 3 Or Not UAC_Module.Config.Common.Comm_Method.StartsWith("W") Then
            If UAC_Module.Config.Common.Comm_Method <> "SOC" Then ' if it's not a Web Method AND its not SOC then force it to NONE
                UAC_Module.Config.Common.Comm_Method = "N"
            End If

            ' These branches only log, and they test contiguous substrings: "P12" does not match
            ' "12P" but does match "12", so it logs the PageKite message.
            If UAC_Module.Config.Common.Comm_Method_Disabled.Contains("12P") Then
                log_events.Add("URL empty do to disabled Web Servers : " + UAC_Module.Config.Common.Comm_Method_Disabled)

            ElseIf UAC_Module.Config.Common.Comm_Method_Disabled.Contains("12") Then
                log_events.Add("URL forced to PageKite due to disabled Web Servers : " + UAC_Module.Config.Common.Comm_Method_Disabled)

            ElseIf UAC_Module.Config.Common.Comm_Method_Disabled.Contains("1P") Then
                log_events.Add("URL forced to nGrok2 due to disabled Web Servers : " + UAC_Module.Config.Common.Comm_Method_Disabled)

            ElseIf UAC_Module.Config.Common.Comm_Method_Disabled.Contains("2P") Then
                log_events.Add("URL forced to nGrok due to disabled Web Servers : " + UAC_Module.Config.Common.Comm_Method_Disabled)

            End If
        End If
        Try
            ' Being an Async Sub, this cannot be awaited by callers, so failures are visible only
            ' through the log written at disposal.
            Await CheckCommMethodAsync(PortNo)
        Catch ex As Exception
            log_events.Add("Error in Ckeck_Comm_Method_Async: " & ex.Message)
        End Try
    End Sub


End Class
