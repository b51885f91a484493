' A dialog that collects the user's choice of fields as one letter per field in a public string
' that stays readable after the dialog closes. Load clears that string, hides OK and copies the
' text of MedInfo.NDC_Code into NDC_No. Each Apply button appends its letter, hides itself and
' shows OK. OK closes with DialogResult.OK and keeps the letters, while Cancel empties them first.
Option Strict On

Public Class RxNav_Changes
    ''' <summary>
    ''' Letters appear in click order, so clicking Apply_Brand and then Apply_Name gives "BN".
    ''' </summary>
    Public To_Apply As String = ""

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        ' A cancelled dialog leaves an empty string even if fields were already chosen.
        To_Apply = ""
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Apply_Name_Click(sender As Object, e As EventArgs) Handles Apply_Name.Click
        To_Apply += "N"
        ' Hiding the button stops the same letter from being appended twice.
        Apply_Name.Visible = False
        OK_Button.Visible = True
    End Sub

    Private Sub RxNav_Changes_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' OK stays hidden until at least one Apply button has been clicked.
        OK_Button.Visible = False
        Me.NDC_No.Text = MedInfo.NDC_Code.Text
        To_Apply = ""
    End Sub

    Private Sub Apply_Desc_Click(sender As Object, e As EventArgs) Handles Apply_Desc.Click
        To_Apply += "D"
        Apply_Desc.Visible = False
        OK_Button.Visible = True
    End Sub

    Private Sub Apply_Form_Click(sender As Object, e As EventArgs) Handles Apply_Form.Click
        To_Apply += "F"
        Apply_Form.Visible = False
        OK_Button.Visible = True
    End Sub

    Private Sub Apply_Brand_Click(sender As Object, e As EventArgs) Handles Apply_Brand.Click
        To_Apply += "B"
        Apply_Brand.Visible = False
        OK_Button.Visible = True
    End Sub

    Private Sub Apply_Generic_Click(sender As Object, e As EventArgs) Handles Apply_Generic.Click
        To_Apply += "G"
        Apply_Generic.Visible = False
        OK_Button.Visible = True
    End Sub

    Private Sub Apply_Mfg_Click(sender As Object, e As EventArgs) Handles Apply_Mfg.Click
        To_Apply += "M"
        Apply_Mfg.Visible = False
        OK_Button.Visible = True
    End Sub

    Private Sub Apply_Imprint_Click(sender As Object, e As EventArgs) Handles Apply_Imprint.Click
        To_Apply += "I"
        Apply_Imprint.Visible = False
        OK_Button.Visible = True
    End Sub

    Private Sub Apply_CSA_Click(sender As Object, e As EventArgs) Handles Apply_CSA.Click
        To_Apply += "C"
        Apply_CSA.Visible = False
        OK_Button.Visible = True
    End Sub

End Class
