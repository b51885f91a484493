Public Class Auto_Logoff
    Private WithEvents Timer1 As New System.Timers.Timer(1000)

    Private Timer_Secs As Integer = 30

    Private d As New SetText_CallBack(AddressOf SetText)

    Public Delegate Sub SetText_CallBack(ByVal [REsult] As Integer)

    Private Sub SetText(ByVal Result As Integer)
        Me.Seconds.Text = Result.ToString

        ' Abort tells the caller the countdown ran out, while Cancel returns OK.
        If Result = 0 Then
            Timer1.Stop()
            Me.DialogResult = Windows.Forms.DialogResult.Abort
            Me.Close()
        End If

    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        ' Stopping first keeps further ticks from counting down while the form closes.
        Timer1.Stop()

        Me.DialogResult = DialogResult.OK

        Me.Close()
    End Sub

    Private Sub Auto_Logoff_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Timer1.Start()

        ' Reset on every Shown so a reused dialog restarts from 30.
        Timer_Secs = 30

        Seconds.Text = Timer_Secs.ToString()
    End Sub

    ''' <summary>
    ''' Elapsed fires on a thread-pool thread, not the UI thread, so the label update and Close must
    ''' go through Invoke with the SetText delegate.
    ''' </summary>
    Sub Auto_Logoff_Timer_Tick(sender As Object, e As EventArgs) Handles Timer1.Elapsed
        ' This event includes a reference to the calling object
        ' which is the Timer1 object. In this case we don't 
        ' care about which object called us.
        Timer_Secs -= 1

        ' Set our Text control now
        If Me.InvokeRequired Then
            Me.Invoke(d, New Object() {(Timer_Secs)})
        Else
            Seconds.Text = Timer_Secs.ToString

            If Timer_Secs = 0 Then
                Timer1.Stop()
                Me.DialogResult = Windows.Forms.DialogResult.Abort
                Me.Close()
            End If

        End If


    End Sub

End Class
