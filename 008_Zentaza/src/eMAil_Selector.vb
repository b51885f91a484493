Imports System.Text.RegularExpressions

Public Class eMAil_Selector
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        ' OK_Button has no DialogResult set in the designer.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub eMAil_Selector_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        email.Text = "" '--- Reset email TextBox upon loading form ---
        ' Clearing an already empty box raises no TextChanged, so OK is disabled here.
        OK_Button.Enabled = False ' --- Reset Enabled status of the "OK" button ---
    End Sub

    Private Sub email_TextChanged(sender As Object, e As EventArgs) Handles email.TextChanged
        Dim email = Me.email 'Setup a quicker link , without too much typing :)
        Dim email_X = email.Text
        Dim email_Valid = Regex.IsMatch(email_X.Trim, "\A[A-Za-z0-9._%+-]+@[A-Za-z0-9.-]+\.[A-Za-z]{2,10}\z")
        If (email_Valid = False) Then
            email.BackColor = Color.LightCoral '--- If we have invalid input by the user, change text box color to LightCoral.
            OK_Button.Enabled = False ' --- Disable the "OK" button and wait for the user to enter a valid email address
        Else
            email.BackColor = Color.White '--- If we have valid input by the user, reset the color the text box is coloured to White.
            OK_Button.Enabled = True ' --- Enable "OK" button as the user entered a valid email address
        End If
    End Sub
End Class
