''' <summary>
''' Dialog whose handlers store OK or Cancel in DialogResult before closing the form, so code that
''' opened it with ShowDialog can read the choice.
''' </summary>
Public Class Invalid_MySQL
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
