''' <summary>
''' Dialog whose buttons set OK or Cancel as the result the caller reads, then close the form, first
''' resetting the auto-logoff timer so the click counts as user activity.
''' </summary>
Public Class Export_B
    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        Main_Module.Reset_Auto_Logoff_Timer()
        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs)
        Main_Module.Reset_Auto_Logoff_Timer()
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
