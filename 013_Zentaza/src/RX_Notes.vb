''' <summary>Edits the free-text note of one prescription; OK keeps the text.</summary>
Public Class RX_Notes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' MaxLength caps the note at 250 characters, for typed and pasted text alike.
    ''' </summary>
    Friend WithEvents Note As New TextBox With {.Multiline = True, .ScrollBars = ScrollBars.Vertical, .Location = New Point(12, 12), .Size = New Size(360, 150), .MaxLength = 250}
    ''' <summary>
    ''' DialogResult OK makes a click close the modal dialog with OK, so the caller reads Note only
    ''' on that result.
    ''' </summary>
    Friend WithEvents OK_Button As New Button With {.Text = "OK", .Location = New Point(216, 172), .Size = New Size(75, 26), .DialogResult = DialogResult.OK}
    Friend WithEvents Cancel_Button As New Button With {.Text = "Cancel", .Location = New Point(297, 172), .Size = New Size(75, 26), .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Me.Text = "Rx Note"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(384, 208)
        ' Note keeps AcceptsReturn off, so Enter in it presses OK rather than adding a line;
        ' Ctrl+Enter adds one.
        Me.AcceptButton = OK_Button
        Me.CancelButton = Cancel_Button
        Me.Controls.AddRange({Note, OK_Button, Cancel_Button})
    End Sub
End Class
