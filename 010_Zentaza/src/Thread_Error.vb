' Gathers logged errors from a local error database, packs them with store and version details
' into one stats message, and sends it over HTTP or through a socket client, as the configuration
' selects. Send_Error_Messages is the entry point: it fills Xmit_Stats and calls Get_DB_Errors,
' then starts one of two background workers, or disposes at once when there is nothing to send or
' no usable channel. Get_DB_Errors records the latest timestamps it read. Delete_DB_Errors runs
' only after a positive reply and removes rows up to those timestamps, so it must follow a read.
' Progress messages collect in Log_Events and are written out when the instance is disposed.
Option Explicit On

Imports Common
Imports Common.SQL_Cls
Imports Common.Non_SQL
Imports Common.NewSocket
Imports System.ComponentModel
Imports System.Net.Http
Imports System.Text
Imports System.IO

''' <summary>
''' Each instance handles one send cycle and disposes itself once the socket path finishes or when
''' no send is started.
''' </summary>
Public Class Thread_Error
    Implements IDisposable

    Private disposed As Boolean = False

    Private Procedure As String
    Private Arg As String
    Private Cmd As String
    Private Errors_Sent As Integer = 0
    ''' <summary>
    ''' Set by Get_DB_Errors to the TO_TSTMP of the last row read, which is the latest because rows
    ''' are read in TO_TSTMP order; Delete_DB_Errors uses it as the deletion bound.
    ''' </summary>
    Private Max_Web_Date As String = ""
    Private Max_Oth_Date As String = ""
    ''' <summary>
    ''' Starts from the reset structure, is filled by Send_Error_Messages, and is then serialized by
    ''' whichever transport worker runs.
    ''' </summary>
    Private Xmit_Stats As Xmit_Stats_Data_Struc = Medinfo_Module.Cmn_NonSQL.Reset_Xmit_Stats
    Private Store_No As Integer = 0
    ''' <summary>
    ''' Holds progress text for the whole cycle; Cleanup writes it to the request log.
    ''' </summary>
    Private Log_Events As New List(Of String)

#Region "  Backgroup Workers  "

    Friend WithEvents Thread_Web As New BackgroundWorker
        ''' <summary>
        ''' Runs the HTTP path on the worker; the worker's DoWork returns at the first Await, before
        ''' the request completes.
        ''' </summary>
        Public Async Sub Do_Work_Web_Error_WS() Handles Thread_Web.DoWork
            Await SendErrorsAsync()
        End Sub

    Friend WithEvents Thread_Socket As New BackgroundWorker
    Public Sub Run_Thread_Socket() Handles Thread_Socket.DoWork
        Try
            Me.Log_Events.Add("Trying to send Errors Socket")
            ' The handlers attach to the shared Stats_Client, so exactly one of the two callbacks
            ' ends this cycle and detaches them again.
            AddHandler Stats_Client.OnError, AddressOf Thread_Error_Session_Rejected
            AddHandler Stats_Client.OnSuccess_S, AddressOf Receive_Stats_Response
            Stats_Client.Socket_Client(Medinfo_Module.Cmn_NonSQL.Return_Socket_Msg(Xmit_Stats))
        Catch ex As Exception
            ' A failure while building or sending the message goes through the same path as a
            ' rejection, so handlers are removed and the instance is disposed.
            Thread_Error_Session_Rejected(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Detaching keeps later events from the shared client from reaching this instance after it is
    ''' disposed.
    ''' </summary>
    Public Sub Dispose_Socket()
        RemoveHandler Stats_Client.OnError, AddressOf Thread_Error_Session_Rejected
        RemoveHandler Stats_Client.OnSuccess_S, AddressOf Receive_Stats_Response
    End Sub

    Private Sub Thread_Error_Session_Rejected(ByVal msg As String)
        Me.Log_Events.Add("Error Sending Errors Socket : " & msg)
        Dispose_Socket()
        Me.Dispose()
    End Sub

#End Region

#Region "   Web Service Return   "

    ''' <summary>
    ''' Local rows are deleted only when the reply reports Processed_Ok; a negative reply leaves
    ''' them in place to be sent again on a later cycle.
    ''' </summary>
    Private Sub Receive_Stats_Response(ByVal Return_Struc As Xmit_Stats_Data_Struc)
        If Return_Struc.Processed_Ok Then
            Me.Log_Events.Add("Success Sending Errors Socket")
            Me.Delete_DB_Errors()
        Else
            Me.Log_Events.Add("Negative Response : " & Return_Struc.Return_Msg)
        End If
        Dispose_Socket()
        Me.Dispose()
    End Sub

#End Region

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Builds records separated by "{-}". A row with CNT 3, FROM_TSTMP A, TO_TSTMP B, METHOD M, ARG
    ''' X and ERROR E becomes "|(3) A - B|M|X|E{-}". Any "##" in the text fields is rewritten as
    ''' "~~".
    ''' </summary>
    Public Function Get_DB_Errors() As String
        Dim Db As New SQLite_Connectors(1)
        Dim Err_Msgs As String = ""
        Dim Oth_Cnt As Integer = 0

        If Medinfo_Module.Common.OpenConnection2(Db.Conn, Medinfo_Module.Common.Error_DataBase, True, True) Then
            ' Only web errors counted more than once are sent; rows with CNT 1 are neither read
            ' here nor deleted later.
            Db.Cmd.CommandText = "SELECT ARG, ERROR, CNT, METHOD, FROM_TSTMP, TO_TSTMP FROM WEB_ERROR WHERE CNT > 1 ORDER BY TO_TSTMP "
            Db.Rdr = Db.Cmd.ExecuteReader
            While Db.Rdr.Read
                Max_Web_Date = Db.Rdr(5)
                Err_Msgs &= "|(" & Db.Rdr(2).ToString & ") " & Db.Rdr(4) & " - " & Db.Rdr(5) & "|" & Db.Rdr(3).Replace("##", "~~") & "|" & Db.Rdr(0).Replace("##", "~~") & "|" & Db.Rdr(1).Replace("##", "~~") & "{-}"
            End While
            Db.Rdr.Close()
            If Oth_Cnt < 1000 Then
                Db.Cmd.CommandText = "Select ARG, ERROR, CNT, METHOD, FROM_TSTMP, TO_TSTMP FROM OTH_ERROR ORDER BY TO_TSTMP"
                Db.Rdr = Db.Cmd.ExecuteReader
                While Db.Rdr.Read
                    Oth_Cnt += 1
                    Max_Oth_Date = Db.Rdr(5)
                    ' An error seen once is sent with only its first timestamp, as in
                    ' "|A|M|X|E{-}"; repeated errors use the count-and-range form.
                    If Db.Rdr(2) = 1 Then
                        Err_Msgs &= "|" & Db.Rdr(4) & "|" & Db.Rdr(3).Replace("##", "~~") & "|" & Db.Rdr(0).Replace("##", "~~") & "|" & Db.Rdr(1).Replace("##", "~~") & "{-}"
                    Else
                        Err_Msgs &= "|(" & Db.Rdr(2).ToString & ") " & Db.Rdr(4) & " - " & Db.Rdr(5) & "|" & Db.Rdr(3).Replace("##", "~~") & "|" & Db.Rdr(0).Replace("##", "~~") & "|" & Db.Rdr(1).Replace("##", "~~") & "{-}"
                    End If
                    ' Caps the OTH_ERROR part at 1000 rows, so Max_Oth_Date then holds the 1000th
                    ' row's timestamp and later rows stay for a later cycle.
                    If Oth_Cnt = 1000 Then
                        Exit While
                    End If
                End While
                Db.Rdr.Close()
            End If
            Db.Conn.Close()
        End If
        Db.Dispose()
        Return Err_Msgs
    End Function

    Public Sub Delete_DB_Errors()
        Dim Db As New SQLite_Connectors(1)
        Dim Err_Cnt As Integer = 0

        If Medinfo_Module.Common.OpenConnection2(Db.Conn, Medinfo_Module.Common.Error_DataBase, True, True) Then
            ' Both deletes run in one transaction, so either table is cleared only if the other
            ' delete also succeeds.
            Db.Trx = Db.Conn.BeginTransaction
            Db.Cmd.Transaction = Db.Trx
            ' The bound limits deletion to rows no later than the last row sent; rows logged with
            ' a later TO_TSTMP after the read survive.
            Db.Cmd.CommandText = "DELETE FROM WEB_ERROR WHERE CNT > 1 AND TO_TSTMP <= @Max_Date"
            Dim Date_Param = Db.Cmd.CreateParameter
            Date_Param.ParameterName = "@Max_Date"
            Date_Param.Value = Max_Web_Date
            Db.Cmd.Parameters.Add(Date_Param)
            Db.Cmd.ExecuteNonQuery()
            Db.Cmd.CommandText = "DELETE FROM OTH_ERROR WHERE TO_TSTMP <= @Max_Date"
            ' The same parameter object is reused; only its value changes for the second table.
            Date_Param.Value = Max_Oth_Date
            Db.Cmd.ExecuteNonQuery()
            Db.Cmd.Parameters.Clear()
            Db.Trx.Commit()
            Db.Cmd.CommandText = "SELECT COUNT(*) FROM WEB_ERROR "
            Err_Cnt += Db.Cmd.ExecuteScalar
            Db.Cmd.CommandText = "SELECT COUNT(*) FROM OTH_ERROR "
            Err_Cnt += Db.Cmd.ExecuteScalar
            ' The error log file is removed only when both tables are empty; a failed file delete
            ' is ignored.
            If Err_Cnt = 0 Then
                Try
                    My.Computer.FileSystem.DeleteFile(Global.Common.SQL_Cls.DataDir & "\ERROR.LOG")
                Catch ex As Exception
                End Try
            End If
            Db.Conn.Close()
        End If
        Db.Dispose()
    End Sub

    ''' <summary>
    ''' A non-default Cfg replaces the shared common configuration; an all-default one makes the
    ''' configuration load from storage instead.
    ''' </summary>
    Public Sub Send_Error_Messages(ByVal Cfg As Common_Config_Struc)
        Dim Place_Ptr As Integer

        Me.Log_Events.Clear()
        If Not Cfg.Equals(New Common_Config_Struc) Then
            Medinfo_Module.Config.Common = Cfg
        Else
            Call Medinfo_Module.Common.Exec_Load_Common_Config(Medinfo_Module.Config.Common, -1)
        End If
        Store_No = 0
        Dim version As String = My.Application.Info.Version.ToString & " Rev." & System.Diagnostics.FileVersionInfo.GetVersionInfo(System.Windows.Forms.Application.ExecutablePath).FileMajorPart.ToString
        Xmit_Stats.Task = "CATCH_ERROR_59"
        Xmit_Stats.Pharm_Name = Medinfo_Module.Config.Common.Pharm_Info(Store_No).Pharm_Name
        Xmit_Stats.Pharm_Phone = Medinfo_Module.Config.Common.Pharm_Info(Store_No).Pharm_Phone
        ' Header of the payload: interface name, city of store 0, version and machine name, ended
        ' by "{/}"; error records are appended after it.
        Xmit_Stats.Parameters = Medinfo_Module.Config.Common.Interface_Name & "|" & Medinfo_Module.Config.Common.Pharm_Info(Store_No).Pharm_City & "|" & version & "|" & My.Computer.Name & "{/}"
        Xmit_Stats.Return_Msg = ""
        Xmit_Stats.Version = version
        ' The header length is remembered so the check below can tell whether Get_DB_Errors added
        ' any records.
        Place_Ptr = Xmit_Stats.Parameters.Length
        Xmit_Stats.Parameters &= Get_DB_Errors()
        If Xmit_Stats.Parameters.Length > Place_Ptr Then
            ' The web path needs a method starting with "W", "12P" not listed as disabled, and a
            ' non-blank service URL. The socket path is tried only when those are not all met.
            If Medinfo_Module.Config.Common.Comm_Method.StartsWith("W") And Not Medinfo_Module.Config.Common.Comm_Method_Disabled.Contains("12P") And Medinfo_Module.Config.Common.Zentaza_Service_URL.Trim.Length > 0 Then
                Me.Thread_Web.RunWorkerAsync()
            ElseIf Medinfo_Module.Config.Common.Comm_Method.StartsWith("S") And Not Medinfo_Module.Config.Common.Comm_Method_Disabled.Contains("S") Then
                Me.Thread_Socket.RunWorkerAsync()
            Else
                Me.Dispose()
            End If
        Else
            Me.Dispose()
        End If

    End Sub

    Public Async Function SendErrorsAsync() As Task

        ' The token source cancels after 15000 ms, independent of the HTTP client's own timeout.
        Using cts As New System.Threading.CancellationTokenSource(15000)
            Try
                ' -------------------- 1) Préparer les données --------------------
                Me.Log_Events.Add("Trying to send Errors to " & Medinfo_Module.Config.Common.Zentaza_Service_URL)
                Dim request As String = Medinfo_Module.Cmn_NonSQL.Return_HTTP_Stats_Msg(Me.Xmit_Stats)
                Dim content As New StringContent(request, Encoding.UTF8, "text/xml")

                ' -------------------- 2) Envoyer la requête --------------------
                Dim response = Await Medinfo_Module.httpClient.PostAsync(Medinfo_Module.Config.Common.Zentaza_Service_URL, content, cts.Token)

                ' -------------------- 3) Traiter la réponse --------------------
                If response.IsSuccessStatusCode Then
                    Dim responseString As String = Await response.Content.ReadAsStringAsync()
                    Dim Return_Struc = Medinfo_Module.Cmn_NonSQL.Return_HTTP_Stats_Response(responseString)
                    ' A success status alone is not enough; the parsed reply must also report
                    ' Processed_Ok before local rows are deleted.
                    If Return_Struc.Processed_Ok Then
                        Me.Log_Events.Add("✅ Success sending Errors to " & Medinfo_Module.Config.Common.Zentaza_Service_URL)
                        Me.Delete_DB_Errors()
                    Else
                        Me.Log_Events.Add("⚠ Le service a répondu mais Processed_Ok = False")
                    End If
                Else
                    Me.Log_Events.Add($"❌ HTTP Error {CInt(response.StatusCode)}: {response.ReasonPhrase}")
                End If

                ' -------------------- 4) Gérer les exceptions --------------------
            Catch ex As TaskCanceledException When Not cts.Token.IsCancellationRequested
                ' -> Timeout du HttpClient (HttpClient.Timeout atteint, pas annulation manuelle)
                Me.Log_Events.Add("⏳ Timeout général de la requête (HttpClient.Timeout atteint).")
            Catch ex As TaskCanceledException
                ' -> Timeout forcé par le CancellationTokenSource (15 s dépassés)
                Me.Log_Events.Add("⏱ Timeout spécifique de la requête (15000 ms) dépassé.")
            Catch ex As Exception
                ' -> Toutes les autres erreurs (DNS, socket, serveur inaccessible, etc.)
                Me.Log_Events.Add("❌ Erreur d'envoi des erreurs : " & ex.Message)
            End Try
        End Using
    End Function


#Region "  Thread Cleanup  "

    ''' <summary>
    ''' The disposed flag makes repeated calls no-ops, which matters because both the socket
    ''' callbacks and Send_Error_Messages call Dispose.
    ''' </summary>
    Protected Sub Cleanup(ByVal disposing As Boolean)
        If Not Me.disposed Then
            ' If disposing equals true, dispose all managed
            ' and unmanaged resources.
            If disposing Then
                ' Dispose managed resources.
                If Medinfo_Module.Config.Common.Debug_Active Or Medinfo_Module.Cmn_NonSQL.Is_Zentaza_Employee Then
                    If Log_Events.Count > 0 Then
                        ' The shared lock keeps concurrent instances from interleaving lines in
                        ' the same log file; write failures are ignored.
                        SyncLock Medinfo_Module.Server_Request_FileLock
                            Try
                                Using objWriter As New System.IO.StreamWriter(Global.Common.SQL_Cls.DataDir & "\" & "Server_Requests.log", True)
                                    objWriter.WriteLine(Format(Now, "yyyy-MM-dd HH:mm:ss") & " : Errors Thread")
                                    For Each SO_Event As String In Log_Events
                                        objWriter.WriteLine(SO_Event)
                                    Next
                                    objWriter.WriteLine()
                                End Using
                            Catch
                            End Try
                        End SyncLock
                    End If
                End If
                Log_Events.Clear()

                ' Both workers are disposed, whichever one actually ran.
                Thread_Web.Dispose()
                Thread_Socket.Dispose()

            End If
        End If
        Me.disposed = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Call Cleanup(True)
        System.GC.SuppressFinalize(Me)
    End Sub

#End Region

End Class
