''' <summary>
''' A dialog that collects a description and an abbreviation for a new drug form and reports OK or
''' Cancel through DialogResult. OK is enabled only when the trimmed description has at least three
''' characters, the abbreviation has at least two, and the abbreviation matches no existing entry in
''' Config.Common.Drug_Forms.
''' </summary>
Public Class New_Drug_Form

    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Desc_TextChanged(sender As System.Object, e As System.EventArgs) Handles Form_Desc.TextChanged
        OK_Button.Enabled = True
        ' Already_Defined is set only by the abbreviation handler, so this check reuses its last
        ' duplicate result.
        If Form_Desc.Text.Trim.Length < 3 Or Form_Abbrev.Text.Length < 2 Or Already_Defined.Visible = True Then
            OK_Button.Enabled = False
        End If
    End Sub

    Private Sub Form_Abbrev_TextChanged(sender As System.Object, e As System.EventArgs) Handles Form_Abbrev.TextChanged
        ' Detached because changing Text below would re-enter this handler; it is reattached at
        ' the end.
        RemoveHandler Form_Abbrev.TextChanged, AddressOf Form_Abbrev_TextChanged
        Already_Defined.Visible = False
        OK_Button.Enabled = True
        ' Lowercase letters are not listed, so they are removed rather than converted.
        Dim ALA() As Char = " ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789"
Redo:
        For L = 0 To Form_Abbrev.Text.Length - 1
            If Form_Abbrev.Text(L).ToString.IndexOfAny(ALA) < 0 Then
                Form_Abbrev.Text = Form_Abbrev.Text.Remove(L, 1)
                Beep()
                ' Restarts the scan because removal shifts later indexes; "A-B" becomes "AB".
                GoTo Redo
            End If
        Next

        For X = 0 To Config.Common.Drug_Forms.Count - 1
            ' Case-insensitive, so "tab" would match an existing "TAB".
            If Form_Abbrev.Text.Trim.ToUpper = Config.Common.Drug_Forms.Item(X).Form.ToUpper Then
                Already_Defined.Visible = True
                OK_Button.Enabled = False
            End If
        Next


        If Form_Desc.Text.Trim.Length < 3 Or Form_Abbrev.Text.Length < 2 Or Already_Defined.Visible = True Then
            OK_Button.Enabled = False
        End If

        AddHandler Form_Abbrev.TextChanged, AddressOf Form_Abbrev_TextChanged

    End Sub

    Private Sub New_Drug_Form_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.Icon = Common.Get_App_Icon(False)
        Already_Defined.Visible = False
        OK_Button.Enabled = False
        Form_Desc.Text = ""
        Form_Abbrev.Text = ""
    End Sub
End Class
