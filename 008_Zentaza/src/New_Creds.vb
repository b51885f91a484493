''' <summary>
''' Manual entry of the mail account the programs send with (Common.Save_Credentials).
''' </summary>
Public Class New_Creds
    Inherits System.Windows.Forms.Form

    Friend WithEvents Userid As New TextBox With {.Location = New Point(110, 12), .Width = 240}
    Friend WithEvents Password As New TextBox With {.Location = New Point(110, 42), .Width = 240, .UseSystemPasswordChar = True}
    ''' <summary>
    ''' Because DialogResult is set, the dialog closes after the Click handler finishes.
    ''' </summary>
    Friend WithEvents OK_Button As New Button With {.Text = "OK", .Location = New Point(194, 75), .DialogResult = DialogResult.OK}
    Friend WithEvents Cancel_Button As New Button With {.Text = "Cancel", .Location = New Point(275, 75), .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Controls.AddRange(New Control() {New Label With {.Text = "User Id", .Location = New Point(12, 15), .AutoSize = True}, Userid,
                          New Label With {.Text = "Password", .Location = New Point(12, 45), .AutoSize = True}, Password, OK_Button, Cancel_Button})
        Text = "Credentials"
        ClientSize = New Size(365, 110)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        AcceptButton = OK_Button
        CancelButton = Cancel_Button
    End Sub

    Private Sub New_Creds_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' The stored password is never shown. Because the field starts empty, OK stays disabled
        ' until a password is typed again.
        Userid.Text = Config.Common.MAil_Userid
        Password.Text = ""
    End Sub

    ''' <summary>
    ''' This also runs on Shown, so OK's state matches the fields when the dialog opens. Both the
    ''' user id and the password must be non-blank.
    ''' </summary>
    Private Sub Fields_Changed(sender As Object, e As EventArgs) Handles Userid.TextChanged, Password.TextChanged, MyBase.Shown
        ' The trim only tests for blankness. A password of only spaces is refused, but the saved
        ' password keeps its spaces.
        OK_Button.Enabled = Userid.Text.Trim.Length > 0 And Password.Text.Trim.Length > 0
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        ' The current Config values are passed as the last two arguments before the next lines
        ' overwrite them. Config changes even though no save result is checked.
        Common.Save_Credentials(Userid.Text.Trim, Password.Text, Config.Common.MAil_Userid, Config.Common.Mail_password)
        Config.Common.MAil_Userid = Userid.Text.Trim
        Config.Common.Mail_password = Password.Text
    End Sub
End Class
