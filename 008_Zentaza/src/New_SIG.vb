''' <summary>
''' Dialog for entering or editing a SIG abbreviation and its instruction text, closing with
''' DialogResult OK or Cancel. On load, a Main_Module.SIG_Action of "NEW" clears both fields and
''' unlocks the abbreviation, while any other value locks it. Both text handlers enable OK under one
''' rule: at least 3 trimmed instruction characters, at least 2 abbreviation characters, and no
''' duplicate warning. Only the abbreviation handler refreshes that warning, so instruction edits
''' reuse its last result.
''' </summary>
Public Class New_SIG


    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
        DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel_Button.Click
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Desc_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SIG_Instr.TextChanged
        OK_Button.Enabled = True
        ' The instructions are trimmed but the abbreviation is not, so "  ab " fails as "ab" (2
        ' characters), while an abbreviation of one letter plus a space passes its length check.
        If SIG_Instr.Text.Trim.Length < 3 Or SIG_Abbrev.Text.Length < 2 Or Already_Defined.Visible Then
            OK_Button.Enabled = False
        End If
    End Sub

    Private Sub SIG_Abbrev_TextChanged(sender As Object, e As EventArgs) Handles SIG_Abbrev.TextChanged
        RemoveHandler SIG_Abbrev.TextChanged, AddressOf SIG_Abbrev_TextChanged

        Already_Defined.Visible = False
        OK_Button.Enabled = True

        For i As Integer = 0 To Common_Module.Config.Common.SIGS.Count - 1
            ' The match ignores case, and only the typed text is trimmed, so "ab " matches a
            ' stored "AB".
            If SIG_Abbrev.Text.Trim.ToUpper = Common_Module.Config.Common.SIGS(i).SIG.ToUpper Then
                Already_Defined.Visible = True
                OK_Button.Enabled = False
            End If
        Next

        If SIG_Instr.Text.Trim.Length < 3 Or SIG_Abbrev.Text.Length < 2 Or Already_Defined.Visible Then
            OK_Button.Enabled = False
        End If

        AddHandler SIG_Abbrev.TextChanged, AddressOf SIG_Abbrev_TextChanged
    End Sub

    Private Sub New_SIG_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Icon = Common_Module.Common.Get_App_Icon(False)

        Already_Defined.Visible = False
        ' OK starts disabled in both branches and stays so until a text change passes the checks.
        If Main_Module.SIG_Action = "NEW" Then
            OK_Button.Enabled = False
            SIG_Instr.Text = ""
            SIG_Abbrev.Text = ""
            SIG_Abbrev.Enabled = True
        Else
            OK_Button.Enabled = False
            SIG_Abbrev.Enabled = False
        End If
    End Sub
End Class
