''' <summary>
''' Sets OK or Cancel as the dialog result for the caller and closes the form, without resetting the
''' auto-logoff timer as Export_B does.
''' </summary>
Public Class Progress_Dlg
    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs)
        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs)
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
