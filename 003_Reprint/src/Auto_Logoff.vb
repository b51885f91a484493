' Warning dialog opened by the auto-logoff tick. While it is visible, its timer fills
' LogOff_Progress from the shared Auto_Timer_Count, and the Log Off button closes it with OK.
Imports System.ComponentModel
Public Class Auto_Logoff

    Private Sub Vend_Button_Click(sender As Object, e As EventArgs)
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub LogOff_Button_Click(sender As Object, e As EventArgs) Handles Log_Off_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub


    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Dim pct As Int32
        ' With Security_Auto_Logoff at 5 the threshold is 270, so a count of 285 gives (285 − 270)
        ' / 30 × 100 = 50%; results outside 0–100 are clamped.
        pct = (Auto_Timer_Count - ((Config.Common.Security_Auto_Logoff - 1) * 60 + 30)) / 30 * 100
        LogOff_Progress.Value = System.Math.Min(Math.Max(pct, 0), 100)
        Application.DoEvents()
    End Sub


    Private Sub Auto_Logoff_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        Timer1.Stop()
        Timer1.Enabled = False
    End Sub

    Private Sub Auto_Logoff_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Timer1.Enabled = True

    End Sub

End Class
