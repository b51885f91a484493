''' <summary>
''' Dialog whose OK button closes it and reports DialogResult.OK to the code that showed it.
''' </summary>
Public Class Update_Detail
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click

        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub


End Class
