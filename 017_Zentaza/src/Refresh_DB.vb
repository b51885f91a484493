''' <summary>
''' Yes/No confirmation dialog: OK closes it with DialogResult.Yes and Cancel with No, so a caller
''' using ShowDialog can branch on the answer.
''' </summary>
Public Class Refresh_DB
    Private Sub OK_Button_Click(sender As Object, e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Yes
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.No
        Me.Close()
    End Sub

End Class
