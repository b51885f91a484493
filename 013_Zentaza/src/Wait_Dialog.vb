''' <summary>Small "please wait" window with a progress bar, shown during exports and print selection.</summary>
Public Class Wait_Dialog
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As New Label With {.Text = "Please wait...", .AutoSize = True, .Location = New Point(12, 12)}
    Friend WithEvents ProgressBar1 As New ProgressBar With {.Location = New Point(12, 36), .Size = New Size(260, 20)}

    Public Sub New()
        Me.Text = "Processing"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.ControlBox = False
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(284, 68)
        Me.TopMost = True
        Me.Controls.Add(Label1)
        Me.Controls.Add(ProgressBar1)
    End Sub
End Class
