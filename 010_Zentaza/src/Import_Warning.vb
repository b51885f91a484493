''' <summary>
''' Asks before Med_Import changes the drug table: OK goes on, Cancel stops.
''' </summary>
Public Class Import_Warning
    Inherits System.Windows.Forms.Form

    Friend WithEvents Warning_Text As New Label With {.Location = New Point(12, 12), .Size = New Size(400, 80),
        .Text = "Importing meds adds every NDC of the chosen file to the drug database and replaces the name, description and form of the NDC's already there." & vbCrLf & vbCrLf & "Do you want to continue ?"}
    ''' <summary>
    ''' Each button carries its DialogResult, so a click closes the dialog with that result and
    ''' needs no handler.
    ''' </summary>
    Friend WithEvents OK_Button As New Button With {.Location = New Point(230, 100), .Size = New Size(85, 28), .Text = "OK", .DialogResult = DialogResult.OK}
    Friend WithEvents Cancel_Button As New Button With {.Location = New Point(325, 100), .Size = New Size(85, 28), .Text = "Cancel", .DialogResult = DialogResult.Cancel}

    Public Sub New()
        ClientSize = New Size(424, 140)
        ' A fixed border stops resizing, so the controls at fixed positions stay in place.
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        Text = "Import Meds"
        ' Enter answers OK, and Escape answers Cancel.
        AcceptButton = OK_Button
        CancelButton = Cancel_Button
        Controls.AddRange(New Control() {Warning_Text, OK_Button, Cancel_Button})
    End Sub
End Class
