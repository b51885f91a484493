' Reports an unhandled exception to a remote service and can log the attempt locally.
' Send_Unhandled loads the common config and fills Xmit_Stats with pharmacy, version and exception
' text. It then sends by web POST through SendUnhandledAsync, which it blocks on, or by socket on
' the Thread_Socket worker, whose outcome arrives through Stats_Client events. The web and socket
' paths end by raising Thread_Completed and calling Dispose; the no-mode and error paths only call
' Dispose. Unhandled_Events collects progress lines from every path, and Cleanup writes them to
' Server_Requests.log for debug sessions or employees.
Imports System.ComponentModel
Imports System.IO
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Text
Imports System.Threading
Imports Common
Imports Common.Non_SQL


Public Class Thread_Unhandled
    Implements IDisposable

    Private Config As Non_SQL.Config_Struc
    ''' <summary>
    ''' Rebuilt by Send_Unhandled and read by both the web and socket senders.
    ''' </summary>
    Private Xmit_Stats As Non_SQL.Xmit_Stats_Data_Struc = Cmn_NonSQL.Reset_Xmit_Stats
    Private disposed As Boolean = False
    Private Unhandled_Events As New List(Of String)
    Const ThreadName As String = "Unhandled"

    Friend WithEvents Thread_Socket As New BackgroundWorker

    Event Thread_Completed()

#Region "SOCKET Methods"
    ''' <summary>
    ''' Handlers are attached before Socket_Client runs, so a reply or error raised during the call
    ''' reaches this object. Any exception thrown here follows the same route as a socket error.
    ''' </summary>
    Public Sub Run_Thread_Socket() Handles Thread_Socket.DoWork
        Try
            Unhandled_Events.Add("📤 Trying to send Unhandled data via Socket...")
            AddHandler Stats_Client.OnError, AddressOf Thread_Error_Session_Rejected
            AddHandler Stats_Client.OnSuccess_S, AddressOf Receive_Stats_Response
            Stats_Client.Socket_Client(Cmn_NonSQL.Return_Socket_Msg(Xmit_Stats))
        Catch ex As Exception
            Thread_Error_Session_Rejected(ex.Message)
        End Try
    End Sub

    Private Sub Thread_Error_Session_Rejected(ByVal msg As String)
        Unhandled_Events.Add("❌ Socket Error : " & msg)
        Dispose_Socket()
        Dispose()
    End Sub

    Private Sub Receive_Stats_Response(ByVal Return_Struc As Non_SQL.Xmit_Stats_Data_Struc)
        If Return_Struc.Processed_Ok Then
            Unhandled_Events.Add("✅ Socket Successful")
        Else
            Unhandled_Events.Add("⚠ Socket Failed : " & Return_Struc.Return_Msg)
        End If
        Dispose_Socket()
        Dispose()
    End Sub

    ''' <summary>
    ''' Detaching both handlers stops further Stats_Client events from reaching this object before
    ''' Thread_Completed is raised.
    ''' </summary>
    Sub Dispose_Socket()
        RemoveHandler Stats_Client.OnError, AddressOf Thread_Error_Session_Rejected
        RemoveHandler Stats_Client.OnSuccess_S, AddressOf Receive_Stats_Response
        RaiseEvent Thread_Completed
    End Sub
#End Region

    Public Sub Send_Unhandled(ByVal Sender As String, ByVal Msg As String, ByVal Print_Caller As String, ByVal InnerException As String, ByVal baseException As String, ByVal TargetSite As String, ByVal Stack As String)
        Common.Exec_Load_Common_Config(Config.Common, -1)
        Unhandled_Events.Clear()

        Dim version As String = My.Application.Info.Version.ToString & " Rev." & FileVersionInfo.GetVersionInfo(Application.ExecutablePath).FileMajorPart.ToString

        Xmit_Stats = Cmn_NonSQL.Reset_Xmit_Stats
        Xmit_Stats.Task = "UNHANDLED_6.0"
        Dim Pharm_City_Name As String = ""
        ' If Pharm_Info is empty or Nothing, the three identity fields are blanked and the city
        ' stays "".
        Try
            Xmit_Stats.Pharm_Name = Config.Common.Pharm_Info(0).Pharm_Name
            Xmit_Stats.Pharm_Phone = Config.Common.Pharm_Info(0).Pharm_Phone
            Xmit_Stats.DEA = Config.Common.Pharm_Info(0).Pharm_DEA
            Pharm_City_Name = Config.Common.Pharm_Info(0).Pharm_City
        Catch ex As Exception
            Xmit_Stats.Pharm_Name = ""
            Xmit_Stats.Pharm_Phone = ""
            Xmit_Stats.DEA = ""
        End Try
        Xmit_Stats.Version = version
        Xmit_Stats.Processed_Ok = True

        Dim InnerExceptionString As String = ""

        ' The inner-exception text comes from baseException; if it is Nothing, ToString throws and
        ' the text stays "".
        Try
            InnerExceptionString = baseException.ToString()
        Catch ex As Exception
        End Try

        ' When Stack is Nothing, the null-conditional comparison yields Nothing, which counts as
        ' False, so no cut happens. The length is measured after Trim but the untrimmed string is
        ' cut.
        If Stack?.Trim.Length > 100000 Then
            Stack = Stack.Substring(0, 100000)
        End If

        If InnerExceptionString?.Trim.Length > 10000 Then
            InnerExceptionString = InnerExceptionString.Substring(0, 10000)
        End If


        ' Layout is interface|city|version|machine, then "{/}", then sender|msg|caller|
        ' |inner|target|stack|timestamp, with "##" changed to "~~" in caller texts. This runs
        ' before the Try, so a Nothing Sender, Msg, Print_Caller or TargetSite throws to the
        ' caller.
        Xmit_Stats.Parameters = Config.Common.Interface_Name & "|" & Pharm_City_Name & "|" & version & "|" & My.Computer.Name & "{/}" &
                                    Sender.Replace("##", "~~") & "|" &
                                    Msg.Replace("##", "~~") & "|" &
                                    Print_Caller.Replace("##", "~~") & "| |" &
                                    InnerExceptionString.Replace("##", "~~") & "|" &
                                    TargetSite.Replace("##", "~~") & "|" &
                                    If(Stack, "").Replace("##", "~~") & "|" &
                                    Format(Now, "yyyy-MM-dd HH:mm:ss")

        Try
            ' Web is used when Comm_Method starts with "W" or is blank, none of "1", "2" or "P" is
            ' disabled, and a URL is set. For example, "W" with "P" disabled falls through to the
            ' socket test, which needs a leading "S".
            If Config.Common.Comm_Method.StartsWith("W") OrElse Config.Common.Comm_Method.Trim.Length = 0 Then
                If Not Config.Common.Comm_Method_Disabled.Contains("1") AndAlso
                    Not Config.Common.Comm_Method_Disabled.Contains("2") AndAlso
                    Not Config.Common.Comm_Method_Disabled.Contains("P") AndAlso
                    Config.Common.Zentaza_Service_URL.Trim.Length > 0 Then

                    ' Blocks until the POST ends, bounded by its 15-second token.
                    ' SendUnhandledAsync has already disposed this object, so the method exits
                    ' here.
                    Task.Run(Sub() SendUnhandledAsync().Wait()).Wait()
                    Exit Sub
                End If
            End If

            If Config.Common.Comm_Method.StartsWith("S") AndAlso Not Config.Common.Comm_Method_Disabled.Contains("S") Then
                ' RunWorkerAsync returns immediately; disposal happens later from the Stats_Client
                ' handlers or the DoWork catch.
                Thread_Socket.RunWorkerAsync()
            Else
                ' No communication mode valid
                Unhandled_Events.Add("❌ No communication mode valid for Unhandled.")
                Dispose()
            End If
        Catch ex As Exception
            Unhandled_Events.Add("Error :" & ex.Message)
            Common.Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, Config.Common.Comm_Method, ex.Message)
            Dispose()
        End Try

    End Sub

    Protected Sub Cleanup(ByVal disposing As Boolean)
        ' Several paths can reach Dispose, so the disposed flag makes repeat calls do nothing. Log
        ' write failures are swallowed.
        If Not disposed Then
            If disposing Then
                If Config.Common.Debug_Active OrElse Cmn_NonSQL.Is_Zentaza_Employee() Then
                    If Unhandled_Events.Count > 0 Then
                        Try
                            Using outfile As New StreamWriter(SQL_Cls.DataDir & "\" & "Server_Requests.log", True)
                                outfile.WriteLine(Format(Now, "yyyy-MM-dd HH:mm:ss") & " : " & "Unhandled Thread")
                                For Each pEv In Unhandled_Events
                                    outfile.WriteLine(pEv)
                                Next
                                outfile.WriteLine()
                            End Using
                        Catch
                        End Try
                    End If
                End If

                Unhandled_Events.Clear()

                Thread_Socket.Dispose()
                Config.Dispose()
            End If
            disposed = True
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Cleanup(True)
        GC.SuppressFinalize(Me)
    End Sub

#Region "ENVOI AUTO-NETTOYÉ via WEB (API Web)"
    ''' <summary>
    ''' Posts the message as UTF-8 text/xml, cancelling after 15000 ms. A timeout surfaces as
    ''' TaskCanceledException; other failures are also saved through Save_Local_Web_Error. The
    ''' Finally block signals completion and disposes whatever the outcome.
    ''' </summary>
    Public Async Function SendUnhandledAsync() As Task

        Try
            Dim json As String = Cmn_NonSQL.Return_HTTP_Stats_Msg(Xmit_Stats)
            Unhandled_Events.Add("📤 Trying to send data Unhandled via Web...")

            ' This setting is process-wide, so it also affects other connections made afterwards.
            Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12

            Using cts As New CancellationTokenSource(15000)
                Using content = New ByteArrayContent(Encoding.UTF8.GetBytes(json))
                    content.Headers.ContentType = New MediaTypeHeaderValue("text/xml")
                    content.Headers.ContentType.CharSet = "utf-8"

                    Dim response = Await httpClient.PostAsync(Config.Common.Zentaza_Service_URL, content, cts.Token)

                    If response.IsSuccessStatusCode Then
                        Unhandled_Events.Add("✅ Successfull sending data with " & Config.Common.Zentaza_Service_URL)
                    Else
                        Unhandled_Events.Add("❌ HTTP Error " & CInt(response.StatusCode) & ": " & response.ReasonPhrase)
                    End If
                End Using
            End Using

        Catch ex As TaskCanceledException
            Unhandled_Events.Add("⏱ Timeout reached sending data Unhandled.")
        Catch ex As Exception
            Unhandled_Events.Add("❌ Exception HttpClient: " & ex.Message)
            Common.Save_Local_Web_Error(ThreadName, Config.Common.Comm_Method, ex.Message, "")
        Finally
            RaiseEvent Thread_Completed()
            Dispose()
        End Try
    End Function

#End Region

End Class
