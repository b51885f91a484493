' Gathers logged error rows from the error SQLite database, packs them into one message and sends
' it to a remote service over HTTP POST or a socket client, deleting the sent rows after a
' positive reply. Send_Error_Messages is the entry point: it loads the config, fills the
' Xmit_Stats header, appends Get_DB_Errors output and starts one of two BackgroundWorkers, or
' disposes at once. The web path writes the body synchronously and handles the reply in
' Error_Completed, with Error_Timeout aborting a late reply. The socket path ends in
' Receive_Stats_Response or Thread_Error_Session_Rejected. Max_Web_Date and Max_Oth_Date link the
' read to the later delete.
Imports System.Data.SQLite
Imports Common
Imports Common.SQL_Cls
Imports System
Imports System.IO
Imports System.Net
Imports System.Threading
Imports Common.Non_SQL
Imports Common_Module

''' <summary>
''' Each instance serves one send: Cleanup sets the disposed flag and disposes both workers, so the
''' object is not reused after a send finishes.
''' </summary>
Public Class Thread_Error
    Implements IDisposable

    Friend WithEvents Thread_Web As New System.ComponentModel.BackgroundWorker
    Friend WithEvents Thread_Socket As New System.ComponentModel.BackgroundWorker

    Private WithEvents Stats_Client As NewSocket
    ''' <summary>
    ''' Filled by Send_Error_Messages before either worker starts; both send paths build their
    ''' message from it.
    ''' </summary>
    Dim Xmit_Stats As Xmit_Stats_Data_Struc = Cmn_NonSQL.Reset_Xmit_Stats()

    Private disposed As Boolean = False

    ''' <summary>
    ''' Passed as the state object to BeginGetResponse; Error_Completed does not read it.
    ''' </summary>
    Private AsyncState As Object
    Dim Procedure As String

    Dim Arg As String
    Dim Cmd As String
    Dim Request As WebRequest
    Dim Response As WebResponse
    Dim DataStream As Stream
    Dim Reader As StreamReader
    Dim Errors_Sent As Integer = 0
    ''' <summary>
    ''' Set by Get_DB_Errors to the TO_TSTMP of the last row read. Since rows are read in TO_TSTMP
    ''' order, Delete_DB_Errors uses them as upper bounds so that rows logged later with a later
    ''' timestamp stay for the next send.
    ''' </summary>
    Dim Max_Web_Date As String = ""
    Dim Max_Oth_Date As String = ""
    Dim Store_No As Integer = 0

    ''' <summary>
    ''' Filled from the caller, worker and callback threads, and written to the trace file only in
    ''' Cleanup.
    ''' </summary>
    Dim Log_Events As New List(Of String)

    Public Function Get_DB_Errors() As String

        Dim DB_Conn As New SQLite_Connectors(SQLite_Connectors.Access_Type.Reader)
        Dim ErrMsg As String = ""
        Dim Max As Integer = 0

        If Common.OpenConnection2(DB_Conn.Conn, Common.Error_DataBase, True, True) Then

            ' Only WEB_ERROR rows with CNT above 1 are sent. Each becomes "|(CNT) FROM -
            ' TO|METHOD|ARG|ERROR{-}" with "##" turned into "~~". For example, CNT 3 gives a
            ' record starting "|(3) ".
            DB_Conn.Cmd.CommandText = "SELECT ARG, ERROR, CNT, METHOD, FROM_TSTMP, TO_TSTMP " & _
                "FROM WEB_ERROR " & _
                "WHERE CNT > 1 " & _
                "ORDER BY TO_TSTMP "
            DB_Conn.Rdr = DB_Conn.Cmd.ExecuteReader
            Do While DB_Conn.Rdr.Read
                Max_Web_Date = DB_Conn.Rdr.Item(5)
                ErrMsg &= "|(" & DB_Conn.Rdr.Item(2).ToString & ") " & DB_Conn.Rdr.Item(4) & " - " & DB_Conn.Rdr.Item(5) & "|" & _
                    DB_Conn.Rdr.Item(3).Replace("##", "~~") & "|" & DB_Conn.Rdr.Item(0).Replace("##", "~~") & "|" & DB_Conn.Rdr.Item(1).Replace("##", "~~") & _
                    "{-}"
            Loop
            DB_Conn.Rdr.Close()

            ' Max counts only OTH_ERROR rows read below, which caps that table at 1000 records per
            ' send.
            If Max < 1000 Then
                DB_Conn.Cmd.CommandText = "Select ARG, ERROR, CNT, METHOD, FROM_TSTMP, TO_TSTMP FROM OTH_ERROR ORDER BY TO_TSTMP"
                DB_Conn.Rdr = DB_Conn.Cmd.ExecuteReader
                Do While DB_Conn.Rdr.Read
                    Max += 1
                    Max_Oth_Date = DB_Conn.Rdr.Item(5)

                    ' A row with count 1 shows only its FROM_TSTMP with no count prefix; other
                    ' rows use the same range form as WEB_ERROR.
                    If DB_Conn.Rdr.Item(2) = 1 Then
                        ErrMsg &= "|" & DB_Conn.Rdr.Item(4) & "|" & DB_Conn.Rdr.Item(3).Replace("##", "~~") & "|" & DB_Conn.Rdr.Item(0).Replace("##", "~~") & "|" & DB_Conn.Rdr.Item(1).Replace("##", "~~") & _
                            "{-}"
                    Else
                        ErrMsg &= "|(" & DB_Conn.Rdr.Item(2).ToString & ") " & DB_Conn.Rdr.Item(4) & " - " & DB_Conn.Rdr.Item(5) & "|" & DB_Conn.Rdr.Item(3).Replace("##", "~~") & "|" & DB_Conn.Rdr.Item(0).Replace("##", "~~") & "|" & DB_Conn.Rdr.Item(1).Replace("##", "~~") & _
                            "{-}"
                    End If

                    ' When the loop stops at row 1000, Max_Oth_Date holds that row's TO_TSTMP, so
                    ' the later delete is bounded by the last record actually sent.
                    If Max = 1000 Then
                        Exit Do
                    End If
                Loop
                DB_Conn.Rdr.Close()
            End If

            DB_Conn.Conn.Close()
        End If
        DB_Conn.Dispose()

        ' Returns an empty string if the connection fails or no rows qualify. The caller detects
        ' this by comparing lengths.
        Get_DB_Errors = ErrMsg

    End Function

    Sub Delete_DB_Errors()
        Dim DB_Conn As New SQLite_Connectors(SQLite_Connectors.Access_Type.Reader)
        Dim Errors As Integer = 0
        If Common.OpenConnection2(DB_Conn.Conn, Common.Error_DataBase, True, True) Then
            ' Both deletes run in one transaction, so either both tables are trimmed or neither
            ' is.
            DB_Conn.Trx = DB_Conn.Conn.BeginTransaction()
            DB_Conn.Cmd.Transaction = DB_Conn.Trx

            ' The CNT > 1 filter matches the select, so single-count web rows that were never sent
            ' are kept.
            DB_Conn.Cmd.CommandText = "DELETE FROM WEB_ERROR WHERE CNT > 1 AND TO_TSTMP <= @MaxDate"
            DB_Conn.Cmd.Parameters.Clear()
            DB_Conn.Cmd.Parameters.AddWithValue("@MaxDate", Max_Web_Date)
            DB_Conn.Cmd.ExecuteNonQuery()

            DB_Conn.Cmd.CommandText = "DELETE FROM OTH_ERROR WHERE TO_TSTMP <= @MaxDate"
            DB_Conn.Cmd.Parameters.Clear()
            DB_Conn.Cmd.Parameters.AddWithValue("@MaxDate", Max_Oth_Date)
            DB_Conn.Cmd.ExecuteNonQuery()
            DB_Conn.Cmd.Parameters.Clear()

            DB_Conn.Trx.Commit()

            ' Counts the rows left after the commit. ERROR.LOG under DataDir is deleted only when
            ' both tables are empty, and a failed file delete is ignored.
            DB_Conn.Cmd.CommandText = "SELECT COUNT(*) FROM WEB_ERROR "
            Errors += DB_Conn.Cmd.ExecuteScalar

            DB_Conn.Cmd.CommandText = "SELECT COUNT(*) FROM OTH_ERROR "
            Errors += DB_Conn.Cmd.ExecuteScalar

            If Errors = 0 Then
                Try
                    My.Computer.FileSystem.DeleteFile(DataDir & "\" & "ERROR.LOG")
                Catch ex As Exception
                End Try
            End If

            DB_Conn.Conn.Close()
        End If
        DB_Conn.Dispose()

    End Sub
    ''' <summary>
    ''' Runs on a thread-pool callback when the reply arrives or after Error_Timeout aborts the
    ''' request. In that second case EndGetResponse throws and the catch block logs the failure.
    ''' </summary>
    Sub Error_Completed(ByVal Result As IAsyncResult)

        Try
            Response = Request.EndGetResponse(Result)
            DataStream = Response.GetResponseStream()
            Reader = New StreamReader(DataStream)
            Dim Rtn As String = Reader.ReadToEnd()
            DataStream.Close()
            Reader.Close()

            Response.Close()
            Request.Abort()

            ' Rows are deleted only when the parsed reply reports Processed_Ok; any other reply
            ' leaves them for a later send.
            If Cmn_NonSQL.Return_HTTP_Stats_Response(Rtn).Processed_Ok Then
                Log_Events.Add("Success sending Errors to " & Config.Common.Zentaza_Service_URL)
                Delete_DB_Errors()
            End If

        Catch ex As Exception
            If Reader IsNot Nothing Then Reader.Close()
            If DataStream IsNot Nothing Then DataStream.Close()
            If Response IsNot Nothing Then Response.Close()
            Log_Events.Add("Error sending Errors to " & Config.Common.Zentaza_Service_URL & " : " & ex.Message)
        End Try
        ' Runs after success or failure so the trace log is flushed and the workers are released.
        Dispose()

    End Sub

    ''' <summary>
    ''' Registered to run once. TimedOut is true when the reply wait handle is not signalled within
    ''' Request.Timeout, and aborting then forces Error_Completed to finish.
    ''' </summary>
    Private Sub Error_Timeout(ByVal State As Object, ByVal TimedOut As Boolean)
        If TimedOut Then CType(State, WebRequest).Abort()
    End Sub

    Sub Do_Work_Web_Error_WS() Handles Thread_Web.DoWork

        Try

            Log_Events.Add("Trying to send Errors to " & Config.Common.Zentaza_Service_URL)

            Dim xmitMsg As String = Cmn_NonSQL.Return_HTTP_Stats_Msg(Xmit_Stats)
            Dim xmitArr As Byte() = System.Text.Encoding.UTF8.GetBytes(xmitMsg)

            Request = WebRequest.Create(Config.Common.Zentaza_Service_URL)
            Request.ContentType = "text/xml; charset=utf-8"
            Request.ContentLength = xmitArr.Length
            Request.Method = "POST"
            ' 30000 ms applies to the synchronous GetRequestStream call and, through
            ' Error_Timeout, to the reply.
            Request.Timeout = 30000
            DataStream = Request.GetRequestStream()
            DataStream.Write(xmitArr, 0, xmitArr.Length)
            DataStream.Close()
            ' Only the reply is awaited asynchronously, so the DoWork handler returns as soon as
            ' the timeout wait is registered.
            Dim Pending As IAsyncResult = Request.BeginGetResponse(New AsyncCallback(AddressOf Error_Completed), AsyncState)
            ThreadPool.RegisterWaitForSingleObject(Pending.AsyncWaitHandle, AddressOf Error_Timeout, Request, Request.Timeout, True)


        Catch ex As Exception
            ' Failures up to this point are only added to Log_Events.
            Log_Events.Add("Error sending Errors to " & Config.Common.Zentaza_Service_URL & " : " & ex.Message)
        End Try

    End Sub


    Public Sub Run_Thread_Socket() Handles Thread_Socket.DoWork
        Try
            Dim SecondsWaiting As Integer = 0
            ' Waits for another socket send to finish, one second per check. After 20 seconds it
            ' logs this and sends anyway.
            Do While Cmn_NonSQL.Socket_Thread_In_Progress(SecondsWaiting)
                Thread.Sleep(1000)
                SecondsWaiting += 1
                If SecondsWaiting = 20 Then
                    Log_Events.Add("Socket Thread in Progress for more than 20 seconds")
                    Exit Do
                End If
            Loop

            Log_Events.Add("Trying to send Errors Socket")
            Active_Socket_Thread = "Errors Send"

            Stats_Client = New NewSocket
            ' These are Shared events on NewSocket, so Dispose_Socket must detach them. Otherwise
            ' this instance would keep receiving results raised for other senders.
            AddHandler NewSocket.OnError, AddressOf Thread_Error_Session_Rejected
            AddHandler NewSocket.OnSuccess_S, AddressOf Receive_Stats_Response

            ' Marks the socket as busy for this send; Dispose_Socket clears it so a waiting sender
            ' can proceed.
            Cmn_NonSQL.Socket_Thread_Start_Progress(Active_Socket_Thread)

            Stats_Client.Socket_Client(Cmn_NonSQL.Return_Socket_Msg(Xmit_Stats))
        Catch ex As Exception
            Thread_Error_Session_Rejected(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Called from both socket outcome handlers before Dispose. It detaches the shared handlers,
    ''' releases the in-progress mark and disposes the client.
    ''' </summary>
    Sub Dispose_Socket()
        RemoveHandler NewSocket.OnError, AddressOf Thread_Error_Session_Rejected
        RemoveHandler NewSocket.OnSuccess_S, AddressOf Receive_Stats_Response
        Cmn_NonSQL.Socket_Thread_Stop_Progress()
        If Not Stats_Client Is Nothing Then
            Stats_Client.Dispose()
        End If
    End Sub

    Private Sub Thread_Error_Session_Rejected(msg As String)
        Log_Events.Add("Error Sending Errors Socket : " & msg)
        Dispose_Socket()
        Dispose()
    End Sub

    Private Sub Receive_Stats_Response(Return_Struc As Xmit_Stats_Data_Struc)
        If Return_Struc.Processed_Ok Then
            Log_Events.Add("Success Sending Errors Socket")
            ' Deletion happens only on a positive reply; a negative one is logged and the rows
            ' remain.
            Delete_DB_Errors()
        Else
            Log_Events.Add("Negative Response : " & Return_Struc.Return_Msg)
        End If

        Dispose_Socket()
        Dispose()

    End Sub


    Public Sub Send_Error_Messages(ByVal Cfg As Common_Config_Struc)

        Log_Events.Clear()

        ' A default-valued structure means no config was passed, so the common config is loaded
        ' instead.
        If Not Cfg.Equals(New Common_Config_Struc) Then
            Config.Common = Cfg
        Else
            Common.Exec_Load_Common_Config(Config.Common, -1)
        End If

        ' Index 0 selects the first entry of Pharm_Info for name, phone and city.
        Store_No = 0

        Dim Version As String = My.Application.Info.Version.ToString & " Rev." & FileVersionInfo.GetVersionInfo(Application.ExecutablePath).FileMajorPart.ToString

        ' Sets TLS 1.2 process-wide through ServicePointManager before the web request is created.
        System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12

        With Xmit_Stats

            .Task = "CATCH_ERROR_59"
            .Pharm_Name = Config.Common.Pharm_Info(Store_No).Pharm_Name
            .Pharm_Phone = Config.Common.Pharm_Info(Store_No).Pharm_Phone
            ' The header ends in "{/}", which separates it from the error records appended below.
            .Parameters = Config.Common.Interface_Name & "|" & Config.Common.Pharm_Info(Store_No).Pharm_City & "|" & Version & "|" & My.Computer.Name & "{/}"
            .Return_Msg = ""
            .Version = Version

            Dim Len As Integer = .Parameters.Length

            .Parameters &= Get_DB_Errors()

            ' A longer Parameters string means Get_DB_Errors returned at least one record;
            ' otherwise nothing is sent.
            If .Parameters.Length > Len Then
                ' The web path needs a method starting with W, none of 1, 2 or P disabled, and a
                ' non-blank URL. The socket path needs S and S not disabled. Otherwise the
                ' instance is disposed without sending.
                If Config.Common.Comm_Method.StartsWith("W") And
                            Not Config.Common.Comm_Method_Disabled.Contains("1") And
                            Not Config.Common.Comm_Method_Disabled.Contains("2") And
                            Not Config.Common.Comm_Method_Disabled.Contains("P") And Config.Common.Zentaza_Service_URL.Trim.Length > 0 Then
                    Thread_Web.RunWorkerAsync()
                ElseIf Config.Common.Comm_Method.StartsWith("S") And Not Config.Common.Comm_Method_Disabled.Contains("S") Then
                    Thread_Socket.RunWorkerAsync()
                Else
                    Dispose()
                End If
            Else
                Dispose()
            End If

        End With

    End Sub

    ' Do not change or add Overridable to these methods.
    ' Put cleanup code in Cleanup(ByVal disposing As Boolean).
    Public Sub Dispose() Implements IDisposable.Dispose
        Cleanup(True)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Sub Cleanup(ByVal disposing As Boolean)
        ' The disposed flag makes repeat calls from several completion paths do nothing.
        If Not Me.disposed Then
            If disposing Then

                '**** Start Trace File (Append)
                If (Config.Common.Debug_Active Or Cmn_NonSQL.Is_Zentaza_Employee()) And Log_Events.Count > 0 Then

                    Dim DebugLog As StreamWriter
                    Dim Loop_Ctr As Integer = 0

Re_Open:
                    ' Retries opening the shared log in append mode every 50 ms and gives up after
                    ' 10 failed attempts, skipping the trace but still clearing events and
                    ' disposing the workers.
                    Try
                        DebugLog = New StreamWriter(DataDir & "\Server_Requests.log", True)
                    Catch ex As Exception
                        Loop_Ctr += 1
                        If Loop_Ctr = 10 Then
                            GoTo Skip_Debug
                        End If
                        System.Threading.Thread.Sleep(50)
                        GoTo Re_Open
                    End Try

                    ' Each trace block starts with a timestamp line, then one line per event and a
                    ' blank separator line.
                    DebugLog.WriteLine(Format(Now, "yyyy-MM-dd HH:mm:ss") & " : Errors Thread")

                    For i As Integer = 0 To Log_Events.Count - 1
                        DebugLog.WriteLine(Log_Events(i))
                    Next

                    DebugLog.WriteLine()
                    DebugLog.Close()
                    DebugLog.Dispose()
                End If

Skip_Debug:


                Log_Events.Clear()

                Thread_Web.Dispose()
                Thread_Socket.Dispose()

            End If

            ' Dispose of unmanaged resources.
        End If
        Me.disposed = True
    End Sub

End Class
