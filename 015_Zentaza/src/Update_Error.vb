''' <summary>
''' Tells the user that the pill photo update failed; Label1 holds the reason set by Form1.
''' </summary>
Public Class Update_Error
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Me.Close()
    End Sub
End Class
