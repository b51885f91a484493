''' <summary>
''' Wait window shown while the printing program builds a preview from CFGPREVIEW.TXT. It is
''' hidden by Wait_For_Preview_to_Appear once the preview is on screen.
''' </summary>
Public Class Generate_Preview
    Inherits System.Windows.Forms.Form

    Friend WithEvents Wait_Lbl As New Label With {.Text = "Generating the preview, please wait ...", .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}

    Public Sub New()
        Controls.Add(Wait_Lbl)
        Text = "Preview"
        ClientSize = New Size(320, 80)
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        StartPosition = FormStartPosition.CenterScreen
        TopMost = True
        ControlBox = False
    End Sub
End Class
