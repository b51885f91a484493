''' <summary>
''' Counts down thirty seconds in a dialog. At zero it closes with Abort; clicking Cancel closes it
''' at once with OK. Timer1 fires every second on a thread-pool thread. Its Elapsed handler
''' decrements Timer_Secs and passes the new value through delegate d to SetText, which updates the
''' label and closes the form at zero. Shown resets the count and starts the timer, and closing
''' stops it.
''' </summary>
Public Class Auto_Logoff
    Private WithEvents Timer1 As System.Timers.Timer = New System.Timers.Timer(1000)
    Private Timer_Secs As Integer = 30
    Delegate Sub SetText_CallBack(ByVal REsult As Integer)
    Private d As New SetText_CallBack(AddressOf SetText)
    Private Sub SetText(ByVal Result As Integer)
        Seconds.Text = Result.ToString()
        If Result = 0 Then
            Timer1.Stop()
            Me.DialogResult = DialogResult.Abort
            Close()
        End If
    End Sub
    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Timer1.Stop()
        Me.DialogResult = DialogResult.OK
        Close()
    End Sub
    Private Sub Auto_Logoff_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Timer1.Stop()
    End Sub
    Private Sub Auto_Logoff_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Timer1.Start()
        ' Resetting here means each showing of the dialog starts again from 30.
        Timer_Secs = 30
        Seconds.Text = Timer_Secs.ToString()
    End Sub

    ''' <summary>
    ''' System.Timers callbacks run off the UI thread, so InvokeRequired is normally true and the
    ''' value goes through SetText. For example, the 30th tick takes Timer_Secs from 1 to 0 and the
    ''' form closes with Abort.
    ''' </summary>
    Public Sub Auto_Logoff_Timer_Tick(sender As Object, e As EventArgs) Handles Timer1.Elapsed
        Timer_Secs = Timer_Secs - 1

        If Me.InvokeRequired Then
            Me.Invoke(d, New Object() {Timer_Secs})
        Else
            Seconds.Text = Timer_Secs.ToString()
            If Timer_Secs = 0 Then
                Timer1.Stop()
                Me.DialogResult = DialogResult.Abort
                Close()
            End If
        End If
    End Sub
End Class
