' Form handlers that either close the window or email the grid as an HTML table. For email, the
' user picks a recipient in eMAil_Selector, Rpt_to_HTML converts dgv_List into the body, and the
' message is sent asynchronously over SSL. The configured mail account is both the sender and the
' login. The message and client are disposed only after the send finishes or throws.
Imports Common_Module.Config.Common

Public Class Chooser

    Private Sub but_Close_Click(sender As Object, e As EventArgs) Handles but_Close.Click
        Me.Close()
    End Sub

    Private Sub Btn_Email_Click(sender As Object, e As EventArgs) Handles Btn_Email.Click
        Dim fromAddress As New Net.Mail.MailAddress(Config.Common.MAil_Userid, "Zentaza Info")
        ' Nothing is sent unless the dialog returns OK; cancelling creates no message or SMTP
        ' client.
        If eMAil_Selector.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The typed address is also used as the display name.
            Dim toAddress As New Net.Mail.MailAddress(eMAil_Selector.email.Text, eMAil_Selector.email.Text)
            Dim message As New Net.Mail.MailMessage(fromAddress, toAddress)
            Dim convert As New Rpt_to_HTML
            message.Body = convert.DataTableToHTMLTable(dgv_List)

            ' The host and port come from Non_SQL, which is passed the literal host name and port
            ' 587 as arguments.
            Dim smtp As New Net.Mail.SmtpClient(Non_SQL.Smtp_Host("smtp.gmail.com"), Non_SQL.Smtp_Port(587))
            smtp.EnableSsl = True
            message.Subject = "Zentaza : " & Report_Name.Text
            smtp.Credentials = New Net.NetworkCredential(Config.Common.MAil_Userid, Config.Common.Mail_password)
            message.Sender = fromAddress
            ' Needed because the body is an HTML table.
            message.IsBodyHtml = True
            Try
                Dim userstate As String = "Async Mail"
                ' SendAsync returns before delivery ends; later delivery errors arrive through the
                ' SendCompleted event, not this Catch.
                AddHandler smtp.SendCompleted, Sub(s As Object, args As System.ComponentModel.AsyncCompletedEventArgs)
                                                   If args.Error IsNot Nothing Then
                                                       MsgBox("Report not sent: " & args.Error.Message)
                                                   Else
                                                       MsgBox("Report Sent")
                                                   End If
                                                   ' Disposal happens here rather than after SendAsync
                                                   ' because the message and client must stay alive
                                                   ' until the asynchronous send ends.
                                                   message.Dispose()
                                                   smtp.Dispose()
                                               End Sub
                smtp.SendAsync(message, userstate)
            Catch ex As Net.Mail.SmtpException
                MsgBox("Report not sent: " & ex.Message)
                message.Dispose()
                smtp.Dispose()
            End Try
        End If
    End Sub
    Private Sub but_Export2Excel_Click(sender As Object, e As EventArgs) Handles but_Export2Excel.Click

    End Sub
    Private Sub releaseObject(ByVal obj As Object)
        Try
            ' Decrements the runtime wrapper's reference count on the COM object; any exception
            ' from the release is swallowed.
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            ' Forces a garbage collection whether or not the release succeeded.
            GC.Collect()
        End Try
    End Sub

End Class
