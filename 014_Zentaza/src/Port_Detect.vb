''' <summary>
''' Shown while the pick-to-light devices are being detected; the caller hides it.
''' </summary>
Public Class Port_Detect
    Private Sub Port_Detect_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.Refresh()
    End Sub
End Class
