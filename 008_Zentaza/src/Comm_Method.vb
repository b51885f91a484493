' Tests each outside connection route (PageKite, nGrok, a second nGrok tunnel and a socket server)
' by sending a "POKE" stats message and timing the reply, then lets the user adopt a route that
' answered. Web tests run on a fresh BackgroundWorker that posts the message, waits on an
' asynchronous response in Message_Done and aborts the request through Request_Timed_Out. The
' socket test runs on Thread_Socket and completes through NewSocket events. Both paths finish in
' SetText, which writes the result label picked by Curr_Test and re-enables the buttons.
' Start_Time, End_Time, Curr_Test, URL and the request objects are fields shared by whichever test
' is running, so only one test runs at a time.
Imports Common.Non_SQL
Imports System.ComponentModel
Imports System.Net
Imports System.IO
Imports Common
Imports System.Text
Imports Common_Module

Public Class Comm_Method

    ''' <summary>
    ''' Socket client for the socket test, created in Run_Thread_Socket and disposed by
    ''' Dispose_Socket once a result or error arrives.
    ''' </summary>
    Private WithEvents Stats_Client As NewSocket

    ''' <summary>
    ''' Replaced with a new worker on every web test, and its DoWork handler is attached by hand
    ''' instead of by a Handles clause.
    ''' </summary>
    Friend WithEvents Thread_Web As BackgroundWorker
    Friend WithEvents Thread_Socket As New BackgroundWorker

    ''' <summary>
    ''' Signature used with Me.Invoke so worker and callback threads can update the form; Tester is
    ''' one of "S", "P", "G" or "G2".
    ''' </summary>
    Public Delegate Sub SetText_CallBack(ByVal [Text] As String,
                                         ByVal Col As System.Drawing.Color,
                                         ByVal Tester As String)

    ''' <summary>
    ''' Runs on the UI thread and is the common end point of every test, so its call to
    ''' Set_All_Buttons(True) re-enables the buttons disabled when the test began.
    ''' </summary>
    Private Sub SetText(ByVal [Text] As String,
                        ByVal Col As System.Drawing.Color,
                        ByVal Tester As String)

        Me.Progress.Text = [Text]
        Me.Progress.ForeColor = Col
        Call Set_All_Buttons(True)
        ' Any other Tester value leaves every result label unchanged and keeps the text in
        ' Progress.
        Select Case Tester
            Case "S"
                Me.Socket_Result.Text = [Text]
                Me.Socket_Result.ForeColor = Col
                Me.Progress.Text = ""
            Case "P"
                Me.PageKite_Result.Text = [Text]
                Me.PageKite_Result.ForeColor = Col
                Me.Progress.Text = ""
            Case "G"
                Me.Ngrok_Result.Text = [Text]
                Me.Ngrok_Result.ForeColor = Col
                Me.Progress.Text = ""
            Case "G2"
                Me.nGrok2_Result.Text = [Text]
                Me.nGrok2_Result.ForeColor = Col
                Me.Progress.Text = ""
        End Select

        ' A "Set" button is shown only when its test produced text in green, which happens only
        ' for a "Valid Connection" result.
        If (Me.Socket_Result.Text.Trim.Length > 0) And (Me.Socket_Result.ForeColor = Color.Green) Then
            Me.Set_Socket.Visible = True
        Else
            Me.Set_Socket.Visible = False
        End If

        If (Me.PageKite_Result.Text.Trim.Length > 0) And (Me.PageKite_Result.ForeColor = Color.Green) Then
            Me.Set_PageKite.Visible = True
        Else
            Me.Set_PageKite.Visible = False
        End If

        If (Me.Ngrok_Result.Text.Trim.Length > 0) And (Me.Ngrok_Result.ForeColor = Color.Green) Then
            Me.Set_NGrok.Visible = True
        Else
            Me.Set_NGrok.Visible = False
        End If

        If (Me.nGrok2_Result.Text.Trim.Length > 0) And (Me.nGrok2_Result.ForeColor = Color.Green) Then
            Me.Set_NGrok2.Visible = True
        Else
            Me.Set_NGrok2.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Message sent by every test; Comm_Method_Load fills in its task, pharmacy and version fields.
    ''' </summary>
    Private Xmit_Stats As Xmit_Stats_Data_Struc = Cmn_NonSQL.Reset_Xmit_Stats()
    Private Web_Try_No As Integer = 1
    Private URL As String
    ''' <summary>
    ''' Set just before each send and compared with End_Time to give the round-trip time shown to
    ''' the user.
    ''' </summary>
    Private Start_Time As Date
    Private End_Time As Date
    ''' <summary>
    ''' Tester code of the test in progress, passed to SetText so the result lands in the matching
    ''' label.
    ''' </summary>
    Private Curr_Test As String

    ''' <summary>
    ''' Asynchronous callback from BeginGetResponse, so it runs on a pool thread and must use
    ''' Me.Invoke to touch the form.
    ''' </summary>
    Public Sub Message_Done(ByVal Result As IAsyncResult)

        Dim d As New SetText_CallBack(AddressOf SetText)

        Try
            ' EndGetResponse throws if the server failed or the request was aborted by
            ' Request_Timed_Out, which sends control to the Catch block and shows "Error : " plus
            ' the message.
            Response = Request.EndGetResponse(Result)
            DataStream = Response.GetResponseStream
            Reader = New StreamReader(DataStream)

            'The Reader reads the DATA into a STRING
            Dim Message As String = Reader.ReadToEnd()
            DataStream.Close()
            Reader.Close()
            Response.Close()
            Request.Abort()
            ' The reply text is parsed back into a stats structure and its Processed_Ok flag
            ' decides between green and red.
            Xmit_Stats = Cmn_NonSQL.Return_HTTP_Stats_Response(Message)

            End_Time = Now
            ' Example: a send at 10:00:00.000 and a reply at 10:00:01.250 give 1250, shown as
            ' "Valid Connection in 1250 ms".
            Dim Tot_Time As Long = CInt((End_Time - Start_Time).TotalMilliseconds)

            If Xmit_Stats.Processed_Ok Then
                Me.Invoke(d, New Object() {"Valid Connection in " & Tot_Time.ToString & " ms",
                                           System.Drawing.Color.Green,
                                           Curr_Test})
            Else
                Me.Invoke(d, New Object() {"Connection returned False Return Code",
                                           System.Drawing.Color.Red,
                                           Curr_Test})
            End If

        Catch ex As System.Exception
            ' Reader and Response are fields, so they are closed here only when they were
            ' assigned.
            If Reader IsNot Nothing Then Reader.Close()
            If Response IsNot Nothing Then Response.Close()
            Me.Invoke(d, New Object() {"Error : " & ex.Message, System.Drawing.Color.Red, Curr_Test})

        End Try
    End Sub

 
    ''' <summary>
    ''' Called once by the thread pool when the response wait handle is signalled or the timeout
    ''' passes; aborting on timeout makes the pending BeginGetResponse complete with an exception in
    ''' Message_Done.
    ''' </summary>
    Private Sub Request_Timed_Out(ByVal State As Object, ByVal Timed_Out As Boolean)
        If Timed_Out AndAlso State IsNot Nothing Then CType(State, WebRequest).Abort()
    End Sub

    ''' <summary>
    ''' Request state shared between the worker that sends the request and Message_Done, which reads
    ''' the reply.
    ''' </summary>
    Private AsyncState As Object
    Private DataStream As Stream
    Private Reader As StreamReader
    Private Request As WebRequest
    Private Response As WebResponse
 
    ''' <summary>
    ''' DoWork handler for the web tests; it returns once the request is sent, and Message_Done
    ''' reports the outcome later.
    ''' </summary>
    Public Sub Comm_Method_Thread_Web(ByVal sender As Object, ByVal e As DoWorkEventArgs)
        Start_Time = Now

        ' The message is built from Xmit_Stats as set up at load, encoded as UTF-8 and sent as the
        ' POST body.
        Dim SendStr As String = Cmn_NonSQL.Return_HTTP_Stats_Msg(Me.Xmit_Stats)

        Try
            Dim byteArray() As Byte = Encoding.UTF8.GetBytes(SendStr)

            ' URL was set by the click handler before the worker started.
            Request = WebRequest.Create(URL)

            ' Set the Method property of the request to POST.
            Request.ContentType = "text/xml; charset=utf-8"
            Request.ContentLength = byteArray.Length
            Request.Method = "POST"
            ' Timeout does not apply to the asynchronous BeginGetResponse call, so the same 30000
            ' ms value is also given to the thread-pool wait below.
            Request.Timeout = 30000

            ' Get the request stream.
            DataStream = Request.GetRequestStream()
            ' Write the data to the request stream.
            DataStream.Write(byteArray, 0, byteArray.Length)
            ' Close the Stream object.
            DataStream.Close()

            ' Returns right away; Message_Done runs when the response arrives or the request is
            ' aborted.
            Dim Pending As IAsyncResult = Request.BeginGetResponse(New AsyncCallback(AddressOf Message_Done), AsyncState)
            ' executeOnlyOnce is True, so Request_Timed_Out runs at most once per request.
            System.Threading.ThreadPool.RegisterWaitForSingleObject(Pending.AsyncWaitHandle, New System.Threading.WaitOrTimerCallback(AddressOf Request_Timed_Out), Request, Request.Timeout, True)

        Catch ex As WebException
            Dim d As New SetText_CallBack(AddressOf SetText)
            ' With an inner exception, a connect failure is shown as "Access Denied"; any other
            ' status shows the innermost message, looking up to two levels down.
            If ex.InnerException IsNot Nothing Then
                If ex.Status = WebExceptionStatus.ConnectFailure Then
                    Me.Invoke(d, New Object() {"Access Denied", System.Drawing.Color.Red, Curr_Test})
                Else
                    Me.Invoke(d, New Object() {If(ex.InnerException.InnerException IsNot Nothing, ex.InnerException.InnerException.Message, ex.InnerException.Message), System.Drawing.Color.Red, Curr_Test})
                End If
            Else
                Me.Invoke(d, New Object() {ex.Message, System.Drawing.Color.Red, Curr_Test})
            End If

        Catch ex As Exception
            Dim d As New SetText_CallBack(AddressOf SetText)
            Me.Invoke(d, New Object() {ex.Message, System.Drawing.Color.Red, Curr_Test})

        End Try

    End Sub

    ''' <summary>
    ''' DoWork handler for the socket test; it sends the message and returns, and the NewSocket
    ''' events report the outcome.
    ''' </summary>
    Public Sub Run_Thread_Socket() Handles Thread_Socket.DoWork
        Try
            Dim Wait As Integer = 0
            ' Polls once a second while another socket thread is marked in progress and gives up
            ' on the twentieth wait, about 20 seconds; SetText then re-enables the buttons.
            Do While Cmn_NonSQL.Socket_Thread_In_Progress(Wait)
                System.Threading.Thread.Sleep(1000)
                Wait += 1
                If Wait = 20 Then
                    MsgBox("Socket Thread Already in Progress")
                    Me.Invoke(New SetText_CallBack(AddressOf SetText), New Object() {"Socket Thread Already in Progress", System.Drawing.Color.Red, Curr_Test})
                    Exit Sub
                End If
            Loop

            ' Label recorded by Socket_Thread_Start_Progress so other callers can see which socket
            ' thread is active.
            Active_Socket_Thread = "Switch Provider Socket"
            Stats_Client = New NewSocket()
            ' The handlers are attached to events on the NewSocket type, not on Stats_Client, so
            ' Dispose_Socket must remove them or a later test would run each handler twice.
            AddHandler NewSocket.OnError, AddressOf Socket_Session_Rejected
            AddHandler NewSocket.OnSuccess_S, AddressOf Socket_Response_Receive
 
            Call Cmn_NonSQL.Socket_Thread_Start_Progress(Active_Socket_Thread)

            Start_Time = Now

            ' The result arrives asynchronously through OnSuccess_S or OnError.
            Stats_Client.Socket_Client(Cmn_NonSQL.Return_Socket_Msg(Xmit_Stats))


        Catch ex As Exception
            ' Going through Socket_Session_Rejected also runs Dispose_Socket, so handlers and the
            ' in-progress marker are cleared even when the send never started.
            Socket_Session_Rejected(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Cleanup for both socket outcomes: detaches the type-level handlers, clears the in-progress
    ''' marker and disposes the client.
    ''' </summary>
    Public Sub Dispose_Socket()
        RemoveHandler NewSocket.OnError, AddressOf Socket_Session_Rejected
        RemoveHandler NewSocket.OnSuccess_S, AddressOf Socket_Response_Receive

        Call Cmn_NonSQL.Socket_Thread_Stop_Progress()
        If Stats_Client IsNot Nothing Then Stats_Client.Dispose()
    End Sub

    ''' <summary>
    ''' Raised through NewSocket.OnError or called from Run_Thread_Socket's Catch block; reports in
    ''' red and then cleans up.
    ''' </summary>
    Private Sub Socket_Session_Rejected(ByVal Msg As String)
        Dim d As New SetText_CallBack(AddressOf SetText)

        Me.Invoke(d, New Object() {"Socket Session Revoked.  Error = " & Msg, System.Drawing.Color.Red, Curr_Test})

        Call Dispose_Socket()

    End Sub

    ''' <summary>
    ''' Success path of the socket test; End_Time is taken first so cleanup time is not counted in
    ''' the reported duration.
    ''' </summary>
    Private Sub Socket_Response_Receive(ByVal return_Struc As Common.Non_SQL.Xmit_Stats_Data_Struc)
        End_Time = Now
        ' Cleanup comes before the UI update so the in-progress marker is cleared even if Invoke
        ' fails.
        Call Dispose_Socket()

            Dim Tot_Time As Long = CInt((End_Time - Start_Time).TotalMilliseconds)

            Dim d As New SetText_CallBack(AddressOf SetText)
            If return_Struc.Processed_Ok Then
                Me.Invoke(d, New Object() {"Valid Connection in " & Tot_Time.ToString & " ms",
                                                                    System.Drawing.Color.Green,
                                            Curr_Test})
            Else
                Me.Invoke(d, New Object() {"Connection returned False Return Code",
                                           System.Drawing.Color.Red,
                                           Curr_Test})
            End If
       
    End Sub

    ''' <summary>
    ''' The four web and socket Try buttons share one pattern: disable buttons, set Curr_Test and
    ''' the target, then start a worker.
    ''' </summary>
    Private Sub Try_Pagekite_Click(sender As Object, e As EventArgs) Handles Try_Pagekite.Click
        Call Set_All_Buttons(False)

        ' The previous worker is unhooked and disposed so the old instance keeps no handler
        ' pointing at this form.
        If Thread_Web IsNot Nothing Then
            RemoveHandler Thread_Web.DoWork, AddressOf Comm_Method_Thread_Web
            Thread_Web.Dispose()
        End If

        ' "P" routes the result to PageKite_Result in SetText.
        Curr_Test = "P"

        Me.Progress.Text = "Sending Message To PageKite"
        Me.Progress.ForeColor = System.Drawing.Color.Black

        URL = Cmn_NonSQL.URL_PageKite

        Thread_Web = New BackgroundWorker
        AddHandler Thread_Web.DoWork, AddressOf Comm_Method_Thread_Web
        Thread_Web.RunWorkerAsync()

    End Sub

    ''' <summary>
    ''' Same flow as the PageKite test, using "G" and the nGrok URL.
    ''' </summary>
    Private Sub Try_Ngrok_Click(sender As Object, e As EventArgs) Handles Try_Ngrok.Click
        Call Set_All_Buttons(False)
        If Thread_Web IsNot Nothing Then
            RemoveHandler Thread_Web.DoWork, AddressOf Comm_Method_Thread_Web
            Thread_Web.Dispose()
        End If

        Curr_Test = "G"

        Me.Progress.Text = "Sending Message To NGrok"
        Me.Progress.ForeColor = System.Drawing.Color.Black

        URL = Cmn_NonSQL.URL_Ngrok

        Thread_Web = New BackgroundWorker
        AddHandler Thread_Web.DoWork, AddressOf Comm_Method_Thread_Web
        Thread_Web.RunWorkerAsync()
     End Sub

    ''' <summary>
    ''' Thread_Socket is reused, so the disabled buttons keep RunWorkerAsync from being called again
    ''' until SetText re-enables them.
    ''' </summary>
    Private Sub Try_Socket_Click(sender As Object, e As EventArgs) Handles Try_Socket.Click

        Call Set_All_Buttons(False)

        ' A new GUID per attempt gives each socket message its own Return_Msg value.
        Xmit_Stats.Return_Msg = System.Guid.NewGuid.ToString

        Curr_Test = "S"

        Me.Progress.Text = "Sending Message To Socket Server"
        Me.Progress.ForeColor = System.Drawing.Color.Black

        URL = Cmn_NonSQL.URL_Ngrok

        Thread_Socket.RunWorkerAsync()

     End Sub

    ''' <summary>
    ''' Loads configuration, clears results and fills the parts of Xmit_Stats that stay the same for
    ''' every test.
    ''' </summary>
    Private Sub Comm_Method_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Common_Module.Common.Get_App_Icon(False)
        ' Config.Common must be loaded here because the pharmacy info, method code and disabled
        ' flags below are read from it.
        Call Common_Module.Common.Exec_Load_Common_Config(Config.Common, -1)

        Me.Ngrok_Result.Text = ""
        Me.nGrok2_Result.Text = ""
        Me.Socket_Result.Text = ""
        Me.PageKite_Result.Text = ""
        Me.Progress.Text = ""
        Me.Dis_Soc.Checked = False
        Me.Dis_WG.Checked = False
        Me.Dis_WG2.Checked = False
        Me.Dis_WP.Checked = False

        Call Set_All_Buttons(True)

        Xmit_Stats.Task = "POKE"
        Xmit_Stats.Parameters = ""
        ' Uses the first entry of Pharm_Info, so at least one pharmacy must be configured.
        Xmit_Stats.Pharm_Name = Config.Common.Pharm_Info(0).Pharm_Name
        Xmit_Stats.Pharm_Phone = Config.Common.Pharm_Info(0).Pharm_Phone
        Xmit_Stats.Version = My.Application.Info.Version.ToString

        Xmit_Stats.Return_Msg = System.Guid.NewGuid.ToString()


        ' Shows the configured method code; "WG" and "WG1" share a label, as do "WP"/"WP1" and
        ' "S"/"SOC", and an empty or unknown code shows "Not Set".
        Select Case Config.Common.Comm_Method
            Case "W"
                Me.Current_Method.Text = "Web Service - Not Specific"

            Case "WG"
                Me.Current_Method.Text = "Web Service - nGrok"

            Case "WG1"
                Me.Current_Method.Text = "Web Service - nGrok"

            Case "WG2"
                Me.Current_Method.Text = "Web Service - nGrok - Tunnel #2"

            Case "WP", "WP1"
                Me.Current_Method.Text = "Web Service - PageKite"

            Case "S", "SOC"
                Me.Current_Method.Text = "Socket Server"

            Case "N"
                Me.Current_Method.Text = "No Outside Connection"

            Case "M"
                Me.Current_Method.Text = "Mail only"

            Case ""
                Me.Current_Method.Text = "Not Set"

            Case Else
                Me.Current_Method.Text = "Not Set"

        End Select


        ' Each character of the disabled string marks one route: "1" nGrok, "2" nGrok tunnel 2,
        ' "P" PageKite, "S" socket; Button5_Click writes the same characters.
        If Config.Common.Comm_Method_Disabled.Contains("1") Then Me.Dis_WG.Checked = True
        If Config.Common.Comm_Method_Disabled.Contains("2") Then Me.Dis_WG2.Checked = True
        If Config.Common.Comm_Method_Disabled.Contains("P") Then Me.Dis_WP.Checked = True
        If Config.Common.Comm_Method_Disabled.Contains("S") Then Me.Dis_Soc.Checked = True

        ' This flag is saved back by Comm_Method_FormClosing.
        Me.No_Ping.Checked = Config.Common.No_Ping

    End Sub

    ''' <summary>
    ''' The codes written by the Set buttons ("WP1", "WG1", "WG2", "SOC") are among those
    ''' Comm_Method_Load maps to labels.
    ''' </summary>
    Private Sub Set_PageKite_Click(sender As Object, e As EventArgs) Handles Set_PageKite.Click
        Call Common_Module.Common.Set_Comm_Method("WP1", Config.Common.Comm_Method)

        Me.Progress.Text = "Communications Method Set to Web PageKite"
        Me.Progress.ForeColor = System.Drawing.Color.Green
    End Sub

    Private Sub Set_NGrok_Click(sender As Object, e As EventArgs) Handles Set_NGrok.Click
        Call Common_Module.Common.Set_Comm_Method("WG1", Config.Common.Comm_Method)

        Me.Progress.Text = "Communications Method Set to Web nGrok"
        Me.Progress.ForeColor = System.Drawing.Color.Green
    End Sub

    Private Sub Set_NGrok2_Click(sender As Object, e As EventArgs) Handles Set_NGrok2.Click
        Call Common_Module.Common.Set_Comm_Method("WG2", Config.Common.Comm_Method)

        Me.Progress.Text = "Communications Method Set to Web nGrok - Tunnel #2"
        Me.Progress.ForeColor = System.Drawing.Color.Green
    End Sub

    Private Sub Set_Socket_Click(sender As Object, e As EventArgs) Handles Set_Socket.Click
        Call Common_Module.Common.Set_Comm_Method("SOC", Config.Common.Comm_Method)

        Me.Progress.Text = "Communications Method Set to Socket"
        Me.Progress.ForeColor = System.Drawing.Color.Green
    End Sub

    ''' <summary>
    ''' Saves the disabled routes and closes the form; FormClosing then also saves the No Ping flag.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim Dis_Str As String = ""

        ' Characters are added in the order S, 1, 2, P, so checking socket and nGrok tunnel 2
        ' saves "S2".
        If Me.Dis_Soc.Checked = True Then Dis_Str &= "S"
        If Me.Dis_WG.Checked = True Then Dis_Str &= "1"
        If Me.Dis_WG2.Checked = True Then Dis_Str &= "2"
        If Me.Dis_WP.Checked = True Then Dis_Str &= "P"

        ' With nothing checked, the config element is deleted instead of being saved as an empty
        ' string.
        If Dis_Str.Trim.Length = 0 Then
            Call Common_Module.Common.Delete_Local_Config_Element("COMM DISABLED")
        Else
            Call Common_Module.Common.Save_Local_Config_Element("COMM DISABLED", Dis_Str, 0, "Y", pUserProfile.Logon_User_Id, True)
        End If

        Me.Close()
    End Sub

    ''' <summary>
    ''' Enable applies only to routes whose disable box is unchecked; a disabled route's Try and Set
    ''' buttons stay off whatever Enable is.
    ''' </summary>
    Public Sub Set_All_Buttons(ByVal Enable As Boolean)
        If Me.Dis_WP.Checked Then
            Me.Try_Pagekite.Enabled = False
            Me.Set_PageKite.Enabled = False
        Else
            Me.Try_Pagekite.Enabled = Enable
            Me.Set_PageKite.Enabled = Enable
        End If

        If Me.Dis_WG.Checked Then
            Me.Try_Ngrok.Enabled = False
            Me.Set_NGrok.Enabled = False
        Else
            Me.Try_Ngrok.Enabled = Enable
            Me.Set_NGrok.Enabled = Enable
        End If

        If Me.Dis_WG2.Checked Then
            Me.Try_Ngrok2.Enabled = False
            Me.Set_NGrok2.Enabled = False
        Else
            Me.Try_Ngrok2.Enabled = Enable
            Me.Set_NGrok2.Enabled = Enable
        End If

        If Me.Dis_Soc.Checked Then
            Me.Try_Socket.Enabled = False
            Me.Set_Socket.Enabled = False
        Else
            Me.Try_Socket.Enabled = Enable
            Me.Set_Socket.Enabled = Enable
        End If

        ' Same visibility rule as in SetText, so a Set button stays shown only while its last
        ' result is green.
        If (Me.Socket_Result.Text.Trim.Length > 0) And (Me.Socket_Result.ForeColor = Color.Green) Then
            Me.Set_Socket.Visible = True
        Else
            Me.Set_Socket.Visible = False
        End If

        If (Me.PageKite_Result.Text.Trim.Length > 0) And (Me.PageKite_Result.ForeColor = Color.Green) Then
            Me.Set_PageKite.Visible = True
        Else
            Me.Set_PageKite.Visible = False
        End If

        If (Me.Ngrok_Result.Text.Trim.Length > 0) And (Me.Ngrok_Result.ForeColor = Color.Green) Then
            Me.Set_NGrok.Visible = True
        Else
            Me.Set_NGrok.Visible = False
        End If

        If (Me.nGrok2_Result.Text.Trim.Length > 0) And (Me.nGrok2_Result.ForeColor = Color.Green) Then
            Me.Set_NGrok2.Visible = True
        Else
            Me.Set_NGrok2.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Same flow as the other web tests, using "G2" and the second nGrok URL.
    ''' </summary>
    Private Sub Try_Ngrok2_Click(sender As Object, e As EventArgs) Handles Try_Ngrok2.Click
        Call Set_All_Buttons(False)
        If Thread_Web IsNot Nothing Then
            RemoveHandler Thread_Web.DoWork, AddressOf Comm_Method_Thread_Web
            Thread_Web.Dispose()
        End If

        Curr_Test = "G2"

        Me.Progress.Text = "Sending Message To NGrok2"
        Me.Progress.ForeColor = System.Drawing.Color.Black

        URL = Cmn_NonSQL.URL_Ngrok2

        Thread_Web = New BackgroundWorker
        AddHandler Thread_Web.DoWork, AddressOf Comm_Method_Thread_Web
        Thread_Web.RunWorkerAsync()

    End Sub

    ''' <summary>
    ''' Re-evaluates every button as soon as a disable box changes, so the change is shown before it
    ''' is saved.
    ''' </summary>
    Private Sub Disable_CheckedChanged(sender As Object, e As EventArgs) Handles Dis_WP.CheckedChanged, Dis_WG.CheckedChanged, Dis_WG2.CheckedChanged, Dis_Soc.CheckedChanged
        Call Set_All_Buttons(True)
    End Sub

    ''' <summary>
    ''' Runs on every close, including after Button5_Click, and saves the flag as the text "True" or
    ''' "False".
    ''' </summary>
    Private Sub Comm_Method_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Call Common_Module.Common.Save_Local_Config_Element("NO PING", Me.No_Ping.Checked.ToString, 0, "Y", pUserProfile.Logon_User_Id, True)
    End Sub
End Class
