' Shows a password dialog in which OK stays disabled until the typed text equals one fixed string.
' OK and Cancel close the form with DialogResult OK or Cancel for the caller to check.
Imports Common_Module.Common

Partial Public Class Secure_Access
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub PasswordTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PasswordTextBox.TextChanged
        ' Runs on every change, so OK is disabled again as soon as the text stops matching.
        OK.Enabled = (PasswordTextBox.Text = "<ADMIN_PASSWORD>")
    End Sub

    Private Sub Admin_Login_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = Common.Get_App_Icon(False) : Me.ControlBox = True
        PasswordTextBox.Text = ""
        OK.Enabled = False : PasswordTextBox.Focus()
    End Sub
End Class
