' Shows a persistent workstation ID and lets the user copy it to the clipboard or email it. On
' load, it reuses the configured static machine GUID or, when that is blank, generates a new one
' and saves it at once. Sending asks for a return address, builds an HTML message from the first
' pharmacy record, and sends it asynchronously. The form-level message and the SMTP client stay
' open until Async_Message_Completed disposes them and re-enables the send button.
Imports System.Net.Mail
Imports Common_Module
Partial Public Class Static_WSID
	Dim fromAddr As New MailAddress(Config.Common.MAil_Userid, "Zentaza Info")
	Dim message As MailMessage
	Public Delegate Sub SetText_CallBack(ByVal [Text] As String, Col As Color)

	Public Sub Save_Static_WSID(ByVal WS As String)

		' Persists the ID under the STATIC WS_ID key for the logged-on user.
		Common.Save_Local_Config_Element("STATIC WS_ID", WS, 0, "Y", pUserProfile.Logon_User_Id, True)

	End Sub

	Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

		DialogResult = System.Windows.Forms.DialogResult.OK
		Me.Close()
	End Sub

	''' <summary>
	''' Matches the SetText_CallBack signature and shows a coloured status line.
	''' </summary>
	Private Sub SetText(ByVal [Text] As String, Col As Color)

		Msg.Text = [Text]
		Msg.ForeColor = Col
		Msg.Visible = True

	End Sub

	Private Sub Static_WSID_Load(sender As Object, e As EventArgs) Handles MyBase.Load

		Icon = Common.Get_App_Icon(False)
		Timer1.Enabled = False
		Timer1.Interval = 100 ' 1/10 second
		Msg.Text = ""
		If Config.Common.Static_Machine_GUID.Trim.Length > 0 Then
			WS_ID.Text = Config.Common.Static_Machine_GUID
		Else
			' A GUID such as 3f2504e0-4f89-11d3-9a0c-0305e82c3301 becomes the 32-character
			' 3F2504E04F8911D39A0C0305E82C3301.
			WS_ID.Text = System.Guid.NewGuid().ToString.Replace("-", "").ToUpper
			Save_Static_WSID(WS_ID.Text)
		End If

	End Sub

	Public Sub Async_Message_Completed(ByVal Sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

		If (e.Error IsNot Nothing) Then
			MsgBox("Error Sending info to Zentaza : " & e.Error.Message & vbCrLf & vbCrLf & "Please copy to Clipboard and send email to support@vendor-support.example")
		Else
			' Attachments are disposed only on success, but the message and client are disposed on
			' both paths.
			message.Attachments.Dispose()
		End If
		message.Dispose()
		DirectCast(Sender, SmtpClient).Dispose()
		Msg.Visible = False
		Send_Mail.Enabled = True

	End Sub

	Private Sub Send_Data(ByVal email As String)
		Dim toAddress = New MailAddress("support@vendor-support.example")
		message = New MailMessage(fromAddr, toAddress)
		Msg.ForeColor = Color.Blue
		Msg.Text = "Sending Information ... "
		Msg.Visible = True
		' Disabling the button keeps a second click from replacing the shared message while a send
		' is pending, and Refresh plus DoEvents paint the status before the SMTP connection
		' starts.
		Send_Mail.Enabled = False
		Me.Refresh()
		Common.DoEvents()
		Dim smtp = New SmtpClient(Non_SQL.Smtp_Host("smtp.gmail.com"), Non_SQL.Smtp_Port(Cmn_NonSQL.Port_eMail))
		smtp.EnableSsl = True
		message.Subject = "WorkStation ID : " & Config.Common.Pharm_Info(0).Pharm_Name
		smtp.Credentials = New System.Net.NetworkCredential(Config.Common.MAil_Userid, Config.Common.Mail_password)
		message.Sender = fromAddr
		message.IsBodyHtml = True
		message.Body &= "<head>This is the STATIC WorkStation ID for the Pharmacy Workstation</head><br><br>"
		message.Body &= "<body>"
		message.Body &= "<p>WorkStation ID : <span style=""font-family: arial,helvetica,sans-serif; color: #3366ff;""><strong><span style=""font-size: small;"">" & WS_ID.Text & "</span></strong></span></p><br>"
		message.Body &= "<p>Pharmacy Address : " & Config.Common.Pharm_Info(0).Pharm_Adr1 & "</p>"
		message.Body &= "<p>Pharmacy City    : " & Config.Common.Pharm_Info(0).Pharm_City & "</p>"
		message.Body &= "<p>Pharmacy State   : " & Config.Common.Pharm_Info(0).Pharm_State & "</p>"
		message.Body &= "<p>Pharmacy Zip     : " & Config.Common.Pharm_Info(0).Pharm_Zip & "</p>"
		message.Body &= "<p>Pharmacy Phone   : " & Config.Common.Pharm_Info(0).Pharm_Phone & "</p><br>"
		message.Body &= "<p>Return email : " & email & "</p><br>"
		message.Body &= "</body>"
		Dim userState As [String] = "Async Mail"
		Try
			' Removing the handler before adding it keeps the client at a single subscription.
			RemoveHandler smtp.SendCompleted, AddressOf Async_Message_Completed
			AddHandler smtp.SendCompleted, AddressOf Async_Message_Completed
			smtp.SendAsync(message, userState)
		Catch ex As SmtpException
			MsgBox("Error Sending info to Zentaza : " & ex.Message & vbCrLf & vbCrLf & "Please copy to Clipboard and send email to support@vendor-support.example")
			Msg.Visible = False
			Send_Mail.Enabled = True
			message.Dispose()
			smtp.Dispose()
		End Try
	End Sub

	Private Sub Send_Mail_Click(sender As Object, e As EventArgs) Handles Send_Mail.Click

		Dim email As String
		' Malformed input re-prompts, while blank input, which InputBox also returns on Cancel,
		' leaves the loop and reaches the cancel message.
		Do
			email = InputBox("Your email address", "Return email")
			If System.Text.RegularExpressions.Regex.IsMatch(email.Trim, "\A[A-Za-z0-9._%+-]+@[A-Za-z0-9.-]+\.[A-Za-z]{2,10}\z") Then
				Send_Data(email)
				Exit Sub
			Else
				If email.Trim.Length <= 0 Then
					Exit Do
				Else
					MsgBox("Invalid Email Address.  Mail NOT Sent.  Please try again", MsgBoxStyle.Critical)
				End If
			End If
		Loop

		MsgBox("Action Cancelled by User!", MsgBoxStyle.Critical)
	End Sub

	Private Sub Copy_CB_Click(sender As Object, e As EventArgs) Handles Copy_CB.Click

		Try
			' Clipboard calls can throw when another process holds the clipboard, so the catch
			' shows a red status instead.
			Clipboard.Clear()
			Clipboard.SetText(WS_ID.Text)
			Msg.Text = "Copied to Clipboard"
			Msg.ForeColor = Color.Green
			Msg.Visible = True
		Catch ex As Exception
			Msg.Text = "Could not copy to Clipboard"
			Msg.ForeColor = Color.Red
			Msg.Visible = True
		End Try

	End Sub

End Class
