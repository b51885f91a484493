' Sends the stored usage statistics to the configured web service on a BackgroundWorker.
' Send_Message_in_Thread fills the header fields from the config and starts the worker. The DoWork
' handler builds the message body, posts it as XML through the shared httpclient and reads the
' reply. When the reply reports success, the local stats tables are cleared and the credentials
' and version it returns are stored. Web errors are saved or cleared under the name Stats, and the
' object disposes itself at the end, so each instance serves a single send.
Imports System.ComponentModel
Imports System.Net.Http
Imports Common.Non_SQL
Imports Common.SQL_Cls
Imports Common.Classes.Drug_Cls


Public Class Thread_Stats
    Implements IDisposable
    Friend WithEvents Thread_Web As New BackgroundWorker
    ''' <summary>
    ''' Each instance starts from a freshly reset stats structure.
    ''' </summary>
    Private Xmit_Stats As Xmit_Stats_Data_Struc = Cmn_NonSQL.Reset_Xmit_Stats
    Private disposed As Boolean = False
    Const ThreadName As String = "Stats"
    Public Sub Delete_Stats()
        Dim SQL As New SQL_Connectors(1)
        If Common.OpenConnection2(SQL.Conn, Common.Stats_DataBase, True, True) Then
            SQL.Cmd.CommandText = "DELETE FROM STATS2"
            Try
                SQL.Cmd.ExecuteNonQuery()
            Catch ex As Exception
                Common.Send_Error("Thread_Stats - Delete Stats", SQL.Cmd.CommandText, ex.Message)
            End Try
            SQL.Cmd.CommandText = "DELETE FROM STATS_DETAIL"
            Try
                SQL.Cmd.ExecuteNonQuery()
            Catch ex As Exception
                Common.Send_Error("Thread_Stats - Delete Stats", SQL.Cmd.CommandText, ex.Message)
            End Try
            SQL.Conn.Close()
        End If
        SQL.Dispose()

    End Sub
    Public Sub Send_Message_in_Thread()
        Xmit_Stats.Task = "STATS3"
        ' Pharm_Info must hold at least one entry, or indexing element 0 throws.
        Xmit_Stats.Pharm_Name = Config.Common.Pharm_Info(0).Pharm_Name
        Xmit_Stats.Pharm_Phone = Config.Common.Pharm_Info(0).Pharm_Phone
        Xmit_Stats.Version = My.Application.Info.Version.ToString() & " Rev." & FileVersionInfo.GetVersionInfo(System.Windows.Forms.Application.ExecutablePath).FileMajorPart.ToString()
        Xmit_Stats.Return_Msg = Config.Common.Comm_Method

        ' The worker also starts when Comm_Method is blank, although Stats_Timer_Tick only calls
        ' this for W methods.
        If Config.Common.Comm_Method.StartsWith("W") Or Config.Common.Comm_Method.Trim.Length = 0 Then
            Thread_Web.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' As an Async Sub, the handler returns to the worker at its first Await, and the rest runs as
    ''' a continuation.
    ''' </summary>
    Private Async Sub Stats_Thread_Web_Async() Handles Thread_Web.DoWork
        Xmit_Stats.Parameters = Stats_Module.Build_Stats_Message()
        ' An empty message means nothing is sent and the tables are left unchanged.
        If String.IsNullOrWhiteSpace(Xmit_Stats.Parameters) Then
            Me.Dispose()
            Exit Sub
        End If
        Dim SendStats As String = Cmn_NonSQL.Return_HTTP_Stats_Msg(Xmit_Stats)
        Try
            Dim STR As New StringContent(SendStats, System.Text.Encoding.UTF8, "text/xml")
            Dim Msg As HttpResponseMessage = Await httpclient.PostAsync(Config.Common.Zentaza_Service_URL, STR)
            Dim Resp As String = Await Msg.Content.ReadAsStringAsync()
            If Msg.IsSuccessStatusCode Then
                Dim Return_Struc As Xmit_Stats_Data_Struc = Cmn_NonSQL.Return_HTTP_Stats_Response(Resp)
                ' The stats tables are deleted only when the service reports Processed_Ok; any
                ' other reply keeps them for the next send.
                If Return_Struc.Processed_Ok Then
                    Me.Delete_Stats()
                    ' For example, a Return_Msg of "a|b" passes "a" and "b" to Save_Credentials
                    ' together with the configured mail user and password; fewer than two tokens
                    ' skips this step.
                    Dim Tokens() As String = Split(Return_Struc.Return_Msg, "|")
                    If Tokens.Length >= 2 Then
                        Common.Save_Credentials(Tokens(0), Tokens(1), Config.Common.MAil_Userid, Config.Common.Mail_password)
                    End If
                    ' Only a version string containing a dot is saved as NEW_VERSION.
                    If Return_Struc.Version.Contains(".") Then
                        Common.Save_Local_Config_Element("NEW_VERSION", Return_Struc.Version, 0, "Y", "Public", False)
                    End If

                End If
                ' The stored web error is cleared on any success status, even when Processed_Ok is
                ' false.
                Common.Delete_Local_Web_Error(ThreadName)
            Else
                Common.Save_Local_Web_Error(ThreadName, System.Reflection.MethodInfo.GetCurrentMethod.Name, "HTTP status: " & Msg.StatusCode, $"End Stats WebService at {Config.Common.Zentaza_Service_URL}")
            End If
        Catch ex As Exception
            Common.Save_Local_Web_Error(ThreadName, System.Reflection.MethodInfo.GetCurrentMethod.Name, ex.Message, $"End Stats WebService at {Config.Common.Zentaza_Service_URL}")
        End Try
        Me.Dispose()
    End Sub

    Protected Sub Cleanup(disposing As Boolean)
        If Not Me.disposed Then
            If disposing Then
                Thread_Web.Dispose()
            End If
        End If
        ' The flag is set on every call, so a later call does nothing.
        Me.disposed = True
    End Sub

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        Cleanup(True)
        GC.SuppressFinalize(Me)
    End Sub

End Class
