' Find_Patches empties the shared Patch_List and Other_File_List, starts the timer and then either
' starts one of the two workers or marks the lookup failed at once. Each worker ends by writing
' its outcome to Patch_Check_Completed and Xmit_Stats.Return_Msg, either directly or through
' Read_Answer. The timer is the only code that reads that flag and raises the events. Because
' System.Timers.Timer raises Elapsed on a pool thread, Find_Good and Find_Fail arrive off the UI
' thread. The socket handlers are attached to NewSocket_Patcher's shared events, so Dispose must
' detach them.
Imports System.ComponentModel
Imports System.Net.Http
Imports System.Text
Imports Common

''' <summary>
''' Asks the server which patches and other files this version needs, through the web service or the
''' patch socket server as Comm_Method says, and fills Patch_List and Other_File_List. The answer's
''' Parameters hold entries separated by "|": "component;extension;patch no;size;app version" for a
''' patch and "file name;folder;size" for another file. As in the patcher's own lookup, the timer
''' raises Find_Good or Find_Fail, or Find_Fail after 15 seconds without an answer.
''' </summary>
Public Class Thread_Download_Patches
    Implements IDisposable

    ''' <summary>
    ''' Raised once per lookup, carrying Xmit_Stats.Return_Msg as the reason.
    ''' </summary>
    Public Event Find_Fail(Msg As String)
    Public Event Find_Good()

    ''' <summary>
    ''' Only one of the two workers is started on each call to Find_Patches.
    ''' </summary>
    Friend WithEvents Thread_Web As New BackgroundWorker
    Friend WithEvents Thread_Socket As New BackgroundWorker
    ''' <summary>
    ''' The interval is 1000 ms, so Patch_Timer_Count counts roughly the seconds since the lookup
    ''' started.
    ''' </summary>
    Private WithEvents Patch_Find_Timer As New Timers.Timer(1000)
    Private ReadOnly Cmn_NonSQL As New Non_SQL
    Private ReadOnly Http As New HttpClient With {.Timeout = TimeSpan.FromSeconds(10)}
    ''' <summary>
    ''' Carries the request (Task and Version) and the server's reply message, and is shared by both
    ''' workers.
    ''' </summary>
    Private Xmit_Stats As Non_SQL.Xmit_Stats_Data_Struc = Cmn_NonSQL.Reset_Xmit_Stats()
    ' "N" pending, "G" found, "F" failed: set by the workers, acted on by the timer only.
    Private Patch_Check_Completed As String = "N"
    Private Patch_Timer_Count As Integer = 0
    Private disposed As Boolean = False

    Public Sub Find_Patches()
        Patch_List.Clear()
        Other_File_List.Clear()
        Patch_Find_Timer.Start()
        If Cmn_NonSQL.Is_Zentaza_Employee Then
            Xmit_Stats.Task = "INTERNAL_PATCHES"
        Else
            Xmit_Stats.Task = "PATCHES"
        End If
        Xmit_Stats.Version = My.Application.Info.Version.ToString
        ' The first letter of Comm_Method picks the channel, and Comm_Method_Disabled can veto it.
        ' For example, "WG2" with an empty disabled list uses the web service, and "S1" with "S"
        ' disabled fails.
        If Comm_Method.StartsWith("W") And Not Comm_Method_Disabled.Contains("12P") Then
            Thread_Web.RunWorkerAsync()
        ElseIf Comm_Method.StartsWith("S") And Not Comm_Method_Disabled.Contains("S") Then
            Thread_Socket.RunWorkerAsync()
        Else
            Xmit_Stats.Return_Msg = "No Valid Communication Method to look for Patches"
            Patch_Check_Completed = "F"
        End If
    End Sub

    Private Sub Do_Work_Web() Handles Thread_Web.DoWork
        ' Any W code other than WG2 and WP1 keeps the first URL.
        Dim Url As String = Cmn_NonSQL.URL_Ngrok
        If Comm_Method = "WG2" Then Url = Cmn_NonSQL.URL_Ngrok2
        If Comm_Method = "WP1" Then Url = Cmn_NonSQL.URL_PageKite
        Try
            ' Blocking on .Result is done on the worker's thread, not the UI thread.
            Dim Reply As HttpResponseMessage = Http.PostAsync(Url, New StringContent(Cmn_NonSQL.Return_HTTP_Stats_Msg(Xmit_Stats), Encoding.UTF8, "text/xml")).Result
            If Reply.IsSuccessStatusCode Then
                Read_Answer(Cmn_NonSQL.Return_HTTP_Stats_Response(Reply.Content.ReadAsStringAsync().Result))
            Else
                Xmit_Stats.Return_Msg = "HTTP failure: " & Reply.StatusCode.ToString
                Patch_Check_Completed = "F"
            End If
        Catch ex As Exception
            Xmit_Stats.Return_Msg = "Error Calling Web Service: " & ex.GetBaseException.Message
            Patch_Check_Completed = "F"
        End Try
    End Sub

    ' NewSocket_Patcher takes the message as plain "{|}" fields ending in STATS.
    Private Sub Do_Work_Socket() Handles Thread_Socket.DoWork
        ' These handlers are attached to NewSocket_Patcher's shared events, not to Client, and
        ' Dispose removes them.
        AddHandler NewSocket_Patcher.OnError, AddressOf Socket_Error
        AddHandler NewSocket_Patcher.OnSuccess_S, AddressOf Socket_Answer
        Using Client As New NewSocket_Patcher
            ' The ten fields are the task, an empty field, "True", "True", the version, four empty
            ' fields and the STATS marker.
            Client.Socket_Client(String.Join("{|}", Xmit_Stats.Task, "", "True", "True", Xmit_Stats.Version, "", "", "", "", "STATS"))
        End Using
    End Sub

    Private Sub Socket_Error(Msg As String)
        Xmit_Stats.Return_Msg = "Socket Session Rejected : " & Msg
        Patch_Check_Completed = "F"
    End Sub

    Private Sub Socket_Answer(Stats As NewSocket_Patcher.Xmit_Stats_Data_Struc)
        Xmit_Stats.Processed_Ok = Stats.Processed_Ok
        Xmit_Stats.Parameters = Stats.Parameters
        Xmit_Stats.Return_Msg = Stats.Return_Msg
        Read_Answer(Xmit_Stats)
    End Sub

    Private Sub Read_Answer(Answer As Non_SQL.Xmit_Stats_Data_Struc)
        Xmit_Stats.Return_Msg = Answer.Return_Msg
        If Not Answer.Processed_Ok Then
            Patch_Check_Completed = "F"
            Exit Sub
        End If
        Try
            ' A Nothing Parameters value is read as "". That yields one empty entry with one
            ' field, which is skipped, so the lookup succeeds with both lists empty.
            For Each Entry As String In Split(If(Answer.Parameters, ""), "|")
                Dim Fields() As String = Split(Entry, ";")
                ' An entry with any field count other than 5 or 3 is ignored.
                If Fields.Length = 5 Then
                    ' A patch whose program file already has this revision, or that is for another version, is passed over.
                    Dim Target As String = If(Fields(0).Contains("HL7"), ProgramDir_HL7, ProgramDir) & "\" & Fields(0) & "." & Fields(1)
                    If Fields(4) = My.Application.Info.Version.ToString AndAlso
                        (Not My.Computer.FileSystem.FileExists(Target) OrElse FileVersionInfo.GetVersionInfo(Target).FileMajorPart.ToString <> Fields(2)) Then
                        ' A non-numeric patch number or size throws to the Catch below. Entries
                        ' added before it stay in the lists.
                        Patch_List.Add(New Patch_Struc With {.Component = Fields(0), .Extension = Fields(1), .Patch_Version = CInt(Fields(2)), .Download_Size = CLng(Fields(3))})
                    End If
                ElseIf Fields.Length = 3 Then
                    Other_File_List.Add(New Other_File_Struc With {.Other_File_Name = Fields(0), .Folder = Fields(1), .Download_Size = CLng(Fields(2))})
                End If
            Next
            Patch_Check_Completed = "G"
        Catch ex As Exception
            Xmit_Stats.Return_Msg = "Error reading the Patch List : " & ex.Message
            Patch_Check_Completed = "F"
        End Try
    End Sub

    Private Sub Patch_Timer_Tick(sender As Object, e As EventArgs) Handles Patch_Find_Timer.Elapsed
        Patch_Timer_Count += 1
        ' On the 15th tick with no outcome, the lookup is declared failed.
        If Patch_Timer_Count >= 15 And Patch_Check_Completed = "N" Then
            Xmit_Stats.Return_Msg = "Could Not connect to Server"
            Patch_Check_Completed = "F"
        End If
        ' The timer is stopped before the event is raised, so each lookup reports only once.
        If Patch_Check_Completed = "G" Then
            Patch_Find_Timer.Stop()
            RaiseEvent Find_Good()
        ElseIf Patch_Check_Completed = "F" Then
            Patch_Find_Timer.Stop()
            RaiseEvent Find_Fail(Xmit_Stats.Return_Msg)
        End If
    End Sub

    ''' <summary>
    ''' Removing the shared handlers stops the socket class from calling back into a disposed
    ''' instance.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not disposed Then
            RemoveHandler NewSocket_Patcher.OnError, AddressOf Socket_Error
            RemoveHandler NewSocket_Patcher.OnSuccess_S, AddressOf Socket_Answer
            Patch_Find_Timer.Dispose()
            Thread_Web.Dispose()
            Thread_Socket.Dispose()
            Http.Dispose()
        End If
        disposed = True
    End Sub

End Class
