''' <summary>
''' Dialog whose two handlers close it with DialogResult OK or Cancel; neither has a Handles clause,
''' so each runs only when attached with AddHandler.
''' </summary>
Public Class Terminal_Refresh

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
