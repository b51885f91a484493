' Builds a report of an unhandled exception into an Xmit_Stats record and sends it to the server,
' either by HTTP POST on the Thread_Web worker or over a socket on the Thread_Socket worker.
' Send_Unhandled is the entry point: it loads the common config, fills the record and picks a
' worker from Comm_Method and Comm_Method_Disabled. A WebException on the web path falls back to
' the socket worker unless sockets are disabled. The completion, error and no-method branches end
' in Dispose, which may append the collected Unhandled_Events lines to Server_Requests.log and
' then disposes both workers and the config.
Imports System.IO
Imports System.Text
Imports System.Net
Imports System.ComponentModel
Imports System.Threading
Imports Common
Imports Common.Non_SQL
Public Class Thread_Unhandled : Implements System.IDisposable
	Friend WithEvents Thread_Web As New System.ComponentModel.BackgroundWorker
	Dim Config As Config_Struc
	''' <summary>
	''' Starts from Reset_Xmit_Stats and is filled by Send_Unhandled before either worker reads it.
	''' </summary>
	Dim Xmit_Stats As Xmit_Stats_Data_Struc = Cmn_Nonsql.Reset_Xmit_Stats()
	Dim disposed As Boolean = False
	Dim AsyncState As Object

	''' <summary>
	''' These fields are shared between Do_Work_Web_Unhandled and the Unhandled_Completed callback,
	''' so each instance carries one request at a time.
	''' </summary>
	Dim Request As System.Net.WebRequest
	Dim Response As System.Net.WebResponse
	Dim DataStream As System.IO.Stream
	Dim Reader As System.IO.StreamReader

	Public Event Thread_Completed()
	Const ThreadName As String = "Unhandled"

	''' <summary>
	''' Callback for BeginGetResponse. It reads the body and discards it, so success means only that
	''' EndGetResponse and the read did not throw. An abort by Unhandled_Timeout also arrives here
	''' as an exception and takes the Catch path.
	''' </summary>
	Public Sub Unhandled_Completed(ByVal Result As System.IAsyncResult)
		Try
			Response = Request.EndGetResponse(Result)
			DataStream = Response.GetResponseStream()
			Reader = New StreamReader(DataStream)

			Dim m_StrResponse As String
			m_StrResponse = Reader.ReadToEnd()

			DataStream.Close()
			Reader.Close()
			Response.Close()
			Request.Abort()

			RaiseEvent Thread_Completed()

			Unhandled_Events.Add("Successfully Sent Unhandled Data to Server " & Config.Common.Comm_Method)

		Catch ex As Exception
			If Reader IsNot Nothing Then Reader.Close()
			If DataStream IsNot Nothing Then DataStream.Close()
			If Response IsNot Nothing Then Response.Close()
			Log_Unhandled("Error :" & ex.Message)
			Unhandled_Events.Add("Error sending Unhandled Data to Server " & Config.Common.Comm_Method & " : " & ex.Message)
			Reprint_Module.Common.Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, Config.Common.Comm_Method, ex.Message)
		End Try

		' Reached on success and on failure, so an instance cannot be reused for a second send.
		Dispose()
	End Sub

	''' <summary>
	''' The thread pool calls this once, when the pending response completes or after
	''' Request.Timeout elapses. Aborting on timeout is what makes the awaited callback fail instead
	''' of hanging.
	''' </summary>
	Private Sub Unhandled_Timeout(ByVal State As Object, ByVal TimedOut As Boolean)
		If TimedOut Then CType(State, System.Net.WebRequest).Abort()
	End Sub

	''' <summary>
	''' The body is written synchronously, but the response is awaited asynchronously, so this
	''' DoWork handler returns before the reply arrives.
	''' </summary>
	Public Sub Do_Work_Web_Unhandled() Handles Thread_Web.DoWork
		Try
			Dim Data As String = Cmn_Nonsql.Return_HTTP_Stats_Msg(Xmit_Stats)
			Dim byteData As Byte() = UTF8Encoding.UTF8.GetBytes(Data)

			Unhandled_Events.Add("Trying to send Unhandled Data to Server " & Config.Common.Comm_Method)

			Request = HttpWebRequest.Create(Config.Common.Zentaza_Service_URL)
			Request.ContentType = "text/xml; charset=utf-8"
			Request.ContentLength = byteData.Length
			Request.Method = "POST"
			' The same 30000 ms is passed to the registered wait below, because Timeout does not
			' govern the asynchronous BeginGetResponse.
			Request.Timeout = 30000
			DataStream = Request.GetRequestStream()
			DataStream.Write(byteData, 0, byteData.Length)
			DataStream.Close()
			Dim Pending As IAsyncResult = Request.BeginGetResponse(AddressOf Unhandled_Completed, AsyncState)
			ThreadPool.RegisterWaitForSingleObject(Pending.AsyncWaitHandle, AddressOf Unhandled_Timeout, Request, Request.Timeout, True)

		Catch ex As WebException
			' Only a WebException triggers the socket fallback; other exceptions are logged and
			' end the instance.
			Reprint_Module.Common.Save_Local_Web_Exception(ThreadName, System.Reflection.MethodBase.GetCurrentMethod().Name, ex, Config.Common.Zentaza_Service_URL)
			Unhandled_Events.Add("Error sending Unhandled Data to Server " & Config.Common.Comm_Method & " : " & ex.Message)
			If Not Config.Common.Comm_Method_Disabled.Contains("S") Then
				Unhandled_Events.Add(" Trying Socket .........")
				Thread_Socket.RunWorkerAsync()
			Else
				Dispose()
			End If

		Catch ex As Exception
			Log_Unhandled("Error :" & ex.Message)
			Unhandled_Events.Add("Error sending Unhandled Data to Server " & Config.Common.Comm_Method & " : " & ex.Message)
			Reprint_Module.Common.Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, Config.Common.Comm_Method, ex.Message)
			Dispose()
		End Try
	End Sub

	Friend WithEvents Thread_Socket As New System.ComponentModel.BackgroundWorker
	Dim Stats_Client As NewSocket
	Public Sub Run_Thread_Socket() Handles Thread_Socket.DoWork
		Try
			Dim WaitCount As Integer = 0
			' Polls once a second for a socket send already in progress, giving up after 20 checks
			' and sending anyway.
			While Cmn_Nonsql.Socket_Thread_In_Progress(WaitCount)
				Thread.Sleep(1000)
				WaitCount += 1
				If WaitCount = 20 Then
					Unhandled_Events.Add("Socket Thread in Progress for more than 20 seconds")
					Exit While
				End If
			End While

			Unhandled_Events.Add("Trying to send Unhandled to Socket")
			Active_Socket_Thread = "Errors Send"

			Stats_Client = New NewSocket
			' The handlers are attached to NewSocket's events by type name, so Dispose_Socket must
			' remove them once this send ends.
			AddHandler NewSocket.OnError, AddressOf Thread_Error_Session_Rejected
			AddHandler NewSocket.OnSuccess_S, AddressOf Receive_Stats_Response
			Cmn_Nonsql.Socket_Thread_Start_Progress(Active_Socket_Thread)
			Stats_Client.Socket_Client(Cmn_Nonsql.Return_Socket_Msg(Xmit_Stats))

		Catch ex As Exception
			Thread_Error_Session_Rejected(ex.Message)
		End Try
	End Sub
	''' <summary>
	''' Undoes the setup of Run_Thread_Socket: it detaches the handlers, clears the in-progress flag
	''' and disposes the client if one was created.
	''' </summary>
	Public Sub Dispose_Socket()
		RemoveHandler NewSocket.OnError, AddressOf Thread_Error_Session_Rejected
		RemoveHandler NewSocket.OnSuccess_S, AddressOf Receive_Stats_Response
		Cmn_Nonsql.Socket_Thread_Stop_Progress()
		If Stats_Client IsNot Nothing Then Stats_Client.Dispose()
	End Sub
	Private Sub Thread_Error_Session_Rejected(ByVal msg As String)
		Unhandled_Events.Add("Error Sending Unhanled to Socket : " & msg)
		Dispose_Socket()
		Dispose()
	End Sub
	Private Sub Receive_Stats_Response(ByVal Return_Struc As Xmit_Stats_Data_Struc)
		If Return_Struc.Processed_Ok Then
			Unhandled_Events.Add("Success Sending Unhandled to Socket")
		Else
			Unhandled_Events.Add("Negative Response : " & Return_Struc.Return_Msg)
		End If
		Dispose_Socket()
		Dispose()
	End Sub

	Public Sub Log_Unhandled(ByVal Msg As String)
		' Appends to Unhandled.log in DataDir. An I/O failure here is not caught and propagates
		' out of the calling Catch block.
		Dim SW As New StreamWriter(SQL_Cls.DataDir & "\Unhandled.log", True)
		SW.WriteLine(Msg)
		SW.Close()
		SW.Dispose()
	End Sub

	Dim Unhandled_Events As New List(Of String)

	''' <summary>
	''' Fields are appended to Parameters after its "{/}" marker and joined by "|". Each "##"
	''' becomes "~~", and a blank " " slot sits between Print_Caller and InnerError. The timestamp
	''' comes last.
	''' </summary>
	Public Sub Send_Unhandled(ByVal Sender As String, ByVal Msg As String, ByVal Print_Caller As String, ByVal InnerException As String, ByVal baseException As String, ByVal TargetSite As String, ByVal Stack As String)
		Reprint_Module.Common.Exec_Load_Common_Config(Config.Common, -1)
		Unhandled_Events.Clear()

		System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12

		Dim Version As String = My.Application.Info.Version.ToString & " Rev." & FileVersionInfo.GetVersionInfo(Application.ExecutablePath).FileMajorPart.ToString

		Xmit_Stats.Task = "UNHANDLED_6.0"
		' If Pharm_Info(0) cannot be read, the pharmacy fields become empty. The city slot stays
		' as an empty "||", so the separator count is unchanged.
		Try
			Xmit_Stats.Pharm_Name = Config.Common.Pharm_Info(0).Pharm_Name
			Xmit_Stats.Pharm_Phone = Config.Common.Pharm_Info(0).Pharm_Phone
			Xmit_Stats.Parameters = Config.Common.Interface_Name & "|" & Config.Common.Pharm_Info(0).Pharm_City & "|" & Version & "|" & My.Computer.Name & "{/}"
			Xmit_Stats.DEA = Config.Common.Pharm_Info(0).Pharm_DEA
		Catch ex As Exception
			Xmit_Stats.Pharm_Name = ""
			Xmit_Stats.Pharm_Phone = ""
			Xmit_Stats.Parameters = Config.Common.Interface_Name & "||" & Version & "|" & My.Computer.Name & "{/}"
			Xmit_Stats.DEA = ""
		End Try
		Xmit_Stats.Return_Msg = ""
		Xmit_Stats.Version = Version
		Xmit_Stats.Processed_Ok = True

		Dim InnerError As String = ""
		Try
			' ToString throws when baseException is Nothing, leaving InnerError as "". Only Stack
			' gets a similar guard, through If(Stack, "").
			InnerError = baseException.ToString
		Catch ex As Exception
		End Try

		Xmit_Stats.Parameters &= Sender.Replace("##", "~~") & "|" & Msg.Replace("##", "~~") & "|" & Print_Caller.Replace("##", "~~") & "| |" & InnerError.Replace("##", "~~") & "|" & TargetSite.Replace("##", "~~") & "|" & If(Stack, "").Replace("##", "~~") & "|" & Format(Now, "yyyy-MM-dd HH:mm:ss")

		Try
			' Web is chosen when Comm_Method starts with "W" or is blank, none of "1", "2" or "P"
			' is disabled, and a URL is set. For example, a blank method with "S" disabled and a
			' URL goes web, while "S" with "S" disabled logs that there is no valid method.
			If (Config.Common.Comm_Method.StartsWith("W") Or Config.Common.Comm_Method.Trim.Length = 0) And (Not Config.Common.Comm_Method_Disabled.Contains("1") And Not Config.Common.Comm_Method_Disabled.Contains("2") And Not Config.Common.Comm_Method_Disabled.Contains("P")) And (Config.Common.Zentaza_Service_URL.Trim.Length > 0) Then
				Thread_Web.RunWorkerAsync()
			ElseIf Config.Common.Comm_Method.StartsWith("S") And Not Config.Common.Comm_Method_Disabled.Contains("S") Then
				Thread_Socket.RunWorkerAsync()
			Else
				Unhandled_Events.Add("No Valid Communication Method to send Unhandled Data to Server")
				Dispose()
			End If
		Catch ex As Exception
			Log_Unhandled("Error :" & ex.Message)
			Reprint_Module.Common.Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, Config.Common.Comm_Method, ex.Message)
			Dispose()
		End Try
	End Sub

	Protected Sub Cleanup(ByVal disposing As Boolean)
		' The disposed flag makes repeated calls harmless, which matters because several paths
		' call Dispose.
		If Not disposed Then
			If disposing Then

				If Config.Common.Debug_Active Or Cmn_Nonsql.Is_Zentaza_Employee Then
					If Unhandled_Events.Count > 0 Then
						Dim Retry As Integer = 0
						Dim SW As StreamWriter
						' Tries to open the log up to 10 times, 50 ms apart. If every attempt
						' fails, SW stays Nothing and the empty Catch below swallows the failed
						' write.
						While True
							Try
								SW = New StreamWriter(SQL_Cls.DataDir & "\Server_Requests.log", True)
							Catch ex As Exception
								Retry += 1
								If Retry = 10 Then Exit While
								Thread.Sleep(50)
								Continue While
							End Try
							Exit While
						End While
						Try
							SW.WriteLine(Format(Now, "yyyy-MM-dd HH:mm:ss") & " : Unhandled Thread")
							For i As Integer = 0 To Unhandled_Events.Count - 1
								SW.WriteLine(Unhandled_Events.Item(i))
							Next
							SW.WriteLine()
							SW.Close()
							SW.Dispose()
						Catch
						End Try
					End If
				End If

				' Cleared after logging, so the events are written at most once.
				Unhandled_Events.Clear()

				Thread_Web.Dispose()
				Thread_Socket.Dispose()
				Config.Dispose()
			End If
		End If

		disposed = True
	End Sub
#Region "IDisposable Support"
	Public Sub Dispose() Implements IDisposable.Dispose
		Cleanup(True)
		GC.SuppressFinalize(Me)
	End Sub
#End Region

End Class
