' Asks a server whether a newer patch for the patcher program exists and records the answer in
' Patch1, over either HTTP or a socket client chosen from configuration. Find_Patches fills a
' shared request structure, starts a one-second timer and launches one of two background workers.
' Each worker's response path sets a status flag to "G" or "F". The timer polls that flag, raises
' Find_Good or Find_Fail, unhooks the socket handlers and disposes the object, which writes the
' collected log lines to a file when debugging is active. If no answer arrives within fifteen
' ticks, the timer reports the failure itself.
Imports System.ComponentModel
Imports System.Net.Http
Imports System.Text
Imports System.Timers
Imports Common
Imports Common.Non_SQL

Public Class Thread_Patch_Patcher
    Implements IDisposable

    Friend WithEvents Thread_Web As New BackgroundWorker
    Friend WithEvents Thread_Socket As New BackgroundWorker

    Dim disposed As Boolean = False
    ''' <summary>
    ''' Holds both the request and its reply. Find_Patches fills it, the web worker replaces it with
    ''' the parsed response, and error paths write Return_Msg here, which Find_Fail later reports.
    ''' </summary>
    Dim Xmit_Stats As Xmit_Stats_Data_Struc = Cmn_NonSQL.Reset_Xmit_Stats()

    Dim WithEvents Patch_Find_Timer As New Timers.Timer(1000)
    ''' <summary>
    ''' Status shared between the worker threads and the timer: "N" is pending, "G" is success and
    ''' "F" is failure. It is the only hand-off of the outcome between them.
    ''' </summary>
    Private Patch_Check_Completed As String = "N"
    Private Patch_Timer_Count As Integer = 0
    ''' <summary>
    ''' With the 1000 ms interval, 15 ticks give the request about fifteen seconds before it is
    ''' treated as a timeout.
    ''' </summary>
    Private Patch_Timer_Max_Count As Integer = 15
    Public Event Find_Fail(Msg As String)
    Public Event Find_Good()
    Public Vers_Info As FileVersionInfo
    ''' <summary>
    ''' Appended from worker threads, so Add_Log and Cleanup lock it.
    ''' </summary>
    Dim Log_Events As New List(Of String)


    ''' <summary>
    ''' Resets Patch1 first, so an empty or unmatched reply leaves no patch. Parameters holds
    ''' entries separated by "|", each with five ";" fields: component, extension, patch version,
    ''' download size and the application version the patch applies to. Later qualifying entries
    ''' overwrite earlier ones, so the last match wins.
    ''' </summary>
    Public Sub Patch_Find_Good(Return_Struc As Xmit_Stats_Data_Struc)

        Patch1.Component = ""
        Patch1.Extension = ""
        Patch1.Patch_Version = 0
        Patch1.Downloaded = False
        Patch1.Download_Size = 0

        ' An empty parameter list skips parsing but still counts as success ("G") with no patch.
        If Return_Struc.Parameters.Trim.Length <= 0 Then
            GoTo Select_Exit
        End If

        Dim Patch_Array() As String = Split(Return_Struc.Parameters, "|")


        For Patch_Entry_Int = 0 To Patch_Array.Length - 1
            Dim Patch_Array_Entry() As String = Split(Patch_Array(Patch_Entry_Int), ";")


            If Patch_Array_Entry.Length <> 5 Then
                Continue For
            End If

            If My.Computer.FileSystem.FileExists(SQL_Cls.ProgramDir & "\" & Patch_Array_Entry(0) & "." & Patch_Array_Entry(1)) Then

                Vers_Info = FileVersionInfo.GetVersionInfo(SQL_Cls.ProgramDir & "\" & "Zentaza_Patcher.exe")
                If (Vers_Info.FileMajorPart.ToString() <> Patch_Array_Entry(2)) And Patch_Array_Entry(4) = My.Application.Info.Version.ToString() Then
                    Patch1.Component = Patch_Array_Entry(0)
                    Patch1.Extension = Patch_Array_Entry(1)
                    ' CInt throws on a non-numeric field. On the web path, that exception lands in
                    ' the parse-error handler and is reported as a failure.
                    Patch1.Patch_Version = CInt(Patch_Array_Entry(2))
                    Patch1.Downloaded = False
                    Patch1.Download_Size = CInt(Patch_Array_Entry(3))
                End If
            Else
                ' The component file is absent, so any well-formed entry is taken without a
                ' version check.
                Patch1.Component = Patch_Array_Entry(0)
                Patch1.Extension = Patch_Array_Entry(1)
                Patch1.Patch_Version = CInt(Patch_Array_Entry(2))
                Patch1.Downloaded = False
                Patch1.Download_Size = CInt(Patch_Array_Entry(3))
            End If


        Next

    Select_Exit:

        ' Reached both after the loop and through the jump for an empty reply.
        Patch_Check_Completed = "G"
    End Sub

    ''' <summary>
    ''' Only sets the flag and logs. The event itself is raised later by the timer.
    ''' </summary>
    Public Sub Patch_Find_Fail(Return_Struc As Xmit_Stats_Data_Struc)
        Patch_Check_Completed = "F"
        Add_Log("Negative Response : " & Return_Struc.Return_Msg)
    End Sub

    Private Sub Add_Log(Msg As String)
        SyncLock Log_Events
            Log_Events.Add(Msg)
        End SyncLock
    End Sub

    ''' <summary>
    ''' Checks the timeout before the status. On tick 15, Patch_Find_Fail sets "F", so the ElseIf
    ''' branch in the same tick stops the timer and raises Find_Fail with "Could Not connect to
    ''' Server".
    ''' </summary>
    Private Sub Patch_Timer_Tick(sender As Object, e As EventArgs) Handles Patch_Find_Timer.Elapsed
        Patch_Timer_Count += 1

        If Patch_Timer_Count >= Patch_Timer_Max_Count Then
            Xmit_Stats.Return_Msg = "Could Not connect to Server"
            Patch_Find_Fail(Xmit_Stats)
            Dispose_Socket()
            Dispose()
        End If

        If Patch_Check_Completed = "G" Then
            Patch_Find_Timer.Stop()
            RaiseEvent Find_Good()

            Dispose_Socket()
            Dispose()
        ElseIf Patch_Check_Completed = "F" Then
            Patch_Find_Timer.Stop()
            RaiseEvent Find_Fail(Xmit_Stats.Return_Msg)
            Dispose_Socket()
            Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Subscribes to the shared Stats_Client before sending, so its callbacks reach this instance.
    ''' A thrown exception takes the same path as a rejection.
    ''' </summary>
    Public Sub Run_Thread_Socket() Handles Thread_Socket.DoWork
        Try
            Add_Log("Trying to Find Patch to Patcher Socket")
            AddHandler Stats_Client.OnError, AddressOf Stats_Session_Rejected
            AddHandler Stats_Client.OnSuccess_S, AddressOf Receive_Stats_Response
            Stats_Client.Socket_Client(Cmn_NonSQL.Return_Socket_Msg(Xmit_Stats))
        Catch ex As Exception
            Stats_Session_Rejected(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Find_Fail receives a fixed message, while the original text goes to the local error log and
    ''' the log list.
    ''' </summary>
    Private Sub Stats_Session_Rejected(Msg As String)
        Xmit_Stats.Return_Msg = "Socket Session Rejected"
        Common.Save_Local_Web_Error("Patch Patcher", System.Reflection.MethodBase.GetCurrentMethod.Name, Msg, "Patch Patcher")
        Add_Log("Error Finding Patch to Patcher Socket :" & Msg)
        Xmit_Stats.Processed_Ok = False
        Patch_Find_Fail(Xmit_Stats)
        Dispose_Socket()
    End Sub

    ''' <summary>
    ''' Detaches this instance from the shared client so later callbacks don't reach it. Removing a
    ''' handler that was never added is harmless, so the timer can call this after a web request
    ''' too.
    ''' </summary>
    Public Sub Dispose_Socket()
        RemoveHandler Stats_Client.OnError, AddressOf Stats_Session_Rejected
        RemoveHandler Stats_Client.OnSuccess_S, AddressOf Receive_Stats_Response
    End Sub

    ''' <summary>
    ''' The parameter shadows the class field, so the socket reply is passed on without being stored
    ''' in it.
    ''' </summary>
    Private Sub Receive_Stats_Response(Xmit_Stats As Xmit_Stats_Data_Struc)
        Add_Log("Success Finding Patch to Patcher Socket")
        If Xmit_Stats.Processed_Ok Then
            Patch_Find_Good(Xmit_Stats)
        Else
            Patch_Find_Fail(Xmit_Stats)
        End If

        Dispose_Socket()
    End Sub

    ''' <summary>
    ''' The timer starts first, so even an immediate failure below is picked up on the next tick.
    ''' </summary>
    Public Sub Find_Patches()
        Patch_Find_Timer.Start()
        Log_Events.Clear()
        Xmit_Stats.Parameters = ""
        Xmit_Stats.Processed_Ok = True
        Xmit_Stats.Return_Msg = ""
        Xmit_Stats.Status_Active = True
        ' Internal users send a different task name to the server.
        If Cmn_NonSQL.Is_Zentaza_Employee Then
            Xmit_Stats.Task = "INTERNAL_PATCH_PATCHER"
        Else
            Xmit_Stats.Task = "PATCH_PATCHER"
        End If

        Xmit_Stats.Version = My.Application.Info.Version.ToString()


        ' Only the first pharmacy entry identifies the caller.
        Xmit_Stats.Pharm_Name = Config.Common.Pharm_Info(0).Pharm_Name
        Xmit_Stats.Pharm_Phone = Config.Common.Pharm_Info(0).Pharm_Phone

        'Will Use Web as it's probable Zentaza_Patcher will be run first and not the communications part.

        If (Config.Common.Comm_Method.StartsWith("W") Or Config.Common.Comm_Method.Trim.Length = 0) And Not Config.Common.Comm_Method_Disabled.Contains("12P") And Config.Common.Zentaza_Service_URL.Trim.Length > 0 Then
            Thread_Web.RunWorkerAsync()
        ElseIf Config.Common.Comm_Method.StartsWith("S") And Not Config.Common.Comm_Method_Disabled.Contains("S") Then
            Thread_Socket.RunWorkerAsync()
        Else
            Log_Events.Add("No Valid Communication Method to Find Patch to Patcher")
            Xmit_Stats.Return_Msg = "No Valid Communication Method to look for Patches"
            Xmit_Stats.Processed_Ok = False
            Patch_Find_Fail(Xmit_Stats)
        End If
    End Sub

    ''' <summary>
    ''' Runs its work once, guarded by disposed. The log block is a timestamped header, the lines
    ''' and a blank line. Write errors are swallowed so disposal continues, and the workers are
    ''' disposed afterwards.
    ''' </summary>
    Protected Sub Cleanup(disposing As Boolean)
        If Not disposed Then
            If disposing Then
                ' Free other state (managed objects).
                SyncLock Log_Events
                If (Config.Common.Debug_Active Or Cmn_NonSQL.Is_Zentaza_Employee) AndAlso Log_Events.Count > 0 Then
                    Try
                        Using sw As New System.IO.StreamWriter(SQL_Cls.DataDir & "\Server_Requests.log", True)

                            sw.WriteLine(Format(Now(), "yyyy-MM-dd HH:mm:ss") & " : Patch Patcher Thread")

                            For Each LogRow As String In Log_Events
                                sw.WriteLine(LogRow)
                            Next
                            sw.WriteLine()
                        End Using
                    Catch ex As Exception

                    End Try
                End If

                Log_Events.Clear()
                End SyncLock
                Thread_Web.Dispose()
                Thread_Socket.Dispose()
            End If
        End If
        disposed = True
    End Sub


#Region "IDisposable Support"

    Sub Dispose() Implements IDisposable.Dispose
        Cleanup(True)
        ' Use SuppressFinalize in case a subclass
        ' of this type implements a finalizer.
        GC.SuppressFinalize(Me)
    End Sub

#End Region


    ''' <summary>
    ''' Posts the XML built from Xmit_Stats as UTF-8 text/xml to the configured URL. A non-success
    ''' status, a parse error and any other exception each report failure with their own message.
    ''' </summary>
    Private Async Sub Do_Work_Web_Patch_Patcher_Async() Handles Thread_Web.DoWork

        Try


            Dim ST_Msg = Cmn_NonSQL.Return_HTTP_Stats_Msg(Xmit_Stats)
            Add_Log("Trying to Find Patch to Patcher with " & Config.Common.Zentaza_Service_URL)

            ' Create the content with proper encoding
            Dim content = New StringContent(ST_Msg, Encoding.UTF8, "text/xml")

            ' Post content
            Dim responseMessage = Await httpClient.PostAsync(Config.Common.Zentaza_Service_URL, content)

            If responseMessage.IsSuccessStatusCode Then
                Dim responseMsg = Await responseMessage.Content.ReadAsStringAsync()

                Try
                    ' Replaces the whole structure, so a server-supplied Return_Msg is what
                    ' Find_Fail reports.
                    Xmit_Stats = Cmn_NonSQL.Return_HTTP_Stats_Response(responseMsg)
                    If Xmit_Stats.Processed_Ok Then
                        Add_Log("Success in Finding Patch Patcher with " & Config.Common.Zentaza_Service_URL)
                        Patch_Find_Good(Xmit_Stats)
                    Else
                        Add_Log("Failure in Finding Patch Patcher with " & Config.Common.Zentaza_Service_URL & " : " & Xmit_Stats.Return_Msg)
                        Patch_Find_Fail(Xmit_Stats)
                    End If

                Catch parseEx As Exception
                    Add_Log("Error parsing Patch Patcher response: " & parseEx.Message)
                    Xmit_Stats.Return_Msg = "Error parsing response: " & parseEx.Message
                    Patch_Find_Fail(Xmit_Stats)
                End Try
            Else
                Add_Log("HTTP failure in Patch Patcher: " & responseMessage.StatusCode.ToString)
                Xmit_Stats.Return_Msg = "HTTP failure: " & responseMessage.StatusCode.ToString
                Patch_Find_Fail(Xmit_Stats)
            End If

        Catch ex As Exception
            Common.Save_Local_Web_Error("Patch Patcher", System.Reflection.MethodBase.GetCurrentMethod.Name, ex.Message, "Patch Patcher")
            Add_Log("Failure in Finding Patch Patcher with " & Config.Common.Zentaza_Service_URL & " : " & ex.Message)
            Xmit_Stats.Return_Msg = "Error Calling Web Service: " & ex.Message
            Patch_Find_Fail(Xmit_Stats)
        End Try

    End Sub


End Class
