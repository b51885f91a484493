''' <summary>
''' A dialog with two handlers that set DialogResult to OK or Cancel and close it; neither has a
''' Handles clause.
''' </summary>
Public Class Photo_Wait

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

End Class
