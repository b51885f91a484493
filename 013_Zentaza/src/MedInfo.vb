''' <summary>
''' Drug lookup for the mass NDC change: the user enters an NDC, Lookup reads it from the drug
''' database (table NDC) and shows its data; OK hands the chosen drug to the caller through the
''' text boxes. (The full drug editor of the same name is the Drug Database program.)
''' </summary>
Public Class MedInfo
    Inherits System.Windows.Forms.Form

    Friend WithEvents NDC_Code As New TextBox
    Friend WithEvents Drug_Name As New TextBox
    Friend WithEvents Drug_Desc As New TextBox
    Friend WithEvents Drug_Form As New TextBox
    Friend WithEvents Drug_Side_effects As New TextBox
    Friend WithEvents Drug_Mfg As New TextBox
    Friend WithEvents Drug_Brand As New TextBox
    Friend WithEvents Drug_Generic As New TextBox
    Friend WithEvents Drug_Imprint As New TextBox
    Friend WithEvents Lookup_Btn As New Button With {.Text = "Lookup"}
    ''' <summary>
    ''' OK starts disabled and is enabled only by a lookup whose result has a non-blank NDC_No, so
    ''' the dialog cannot return OK before a successful lookup.
    ''' </summary>
    Friend WithEvents OK_Button As New Button With {.Text = "OK", .Enabled = False}
    ''' <summary>
    ''' Giving the button a DialogResult closes the modal dialog as Cancel with no click handler,
    ''' and as the form's CancelButton it also answers Escape.
    ''' </summary>
    Friend WithEvents Cancel_Button As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "Drug Lookup"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(420, 320)
        CancelButton = Cancel_Button
        Dim Boxes = {NDC_Code, Drug_Name, Drug_Desc, Drug_Form, Drug_Side_effects, Drug_Mfg, Drug_Brand, Drug_Generic, Drug_Imprint}
        Dim Labels = {"NDC", "Name", "Description", "Form", "Side Effects", "Manufacturer", "Brand", "Generic", "Imprint"}
        For I = 0 To Boxes.Length - 1
            ' Each row is 28 pixels tall and the label sits 4 pixels below its box; for I = 2 the
            ' label is at y 70 and the box at y 66, and the last box (I = 8) ends at y 254, above
            ' the buttons at 285.
            Controls.Add(New Label With {.Text = Labels(I), .Location = New Point(10, 14 + I * 28), .AutoSize = True})
            Boxes(I).Location = New Point(100, 10 + I * 28)
            Boxes(I).Size = New Size(If(I = 0, 200, 300), 20)
            ' Only the NDC box, index 0, is editable, and it is narrower to leave room for the
            ' Lookup button.
            Boxes(I).ReadOnly = I > 0
            Controls.Add(Boxes(I))
        Next
        Lookup_Btn.Location = New Point(310, 8)
        OK_Button.Location = New Point(250, 285)
        Cancel_Button.Location = New Point(335, 285)
        Controls.AddRange({Lookup_Btn, OK_Button, Cancel_Button})
    End Sub

    Private Sub Lookup_Btn_Click(sender As Object, e As EventArgs) Handles Lookup_Btn.Click
        Reset_Auto_Logoff_Timer()
        Dim Data As Non_SQL.NDCData_Struc = Common.Read_NDC(NDC_Code.Text.Trim)
        ' A missing record is recognised from the returned structure: an NDC_No that is Nothing or
        ' only spaces counts as not found.
        Dim Found As Boolean = Data.NDC_No IsNot Nothing AndAlso Data.NDC_No.Trim.Length > 0
        ' On a miss every field is cleared, so no data from an earlier successful lookup stays
        ' beside the new NDC.
        Drug_Name.Text = If(Found, Data.Name, "")
        Drug_Desc.Text = If(Found, Data.Desc, "")
        Drug_Form.Text = If(Found, Data.Form, "")
        Drug_Side_effects.Text = If(Found, Data.Side_Effects, "")
        Drug_Mfg.Text = If(Found, Data.Mfg, "")
        Drug_Brand.Text = If(Found, Data.Brand, "")
        Drug_Generic.Text = If(Found, Data.Generic, "")
        Drug_Imprint.Text = If(Found, Data.Imprint, "")
        ' A failed lookup disables OK again, even after an earlier hit.
        OK_Button.Enabled = Found
        If Not Found Then MsgBox("NDC not found in the drug database.")
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        ' Setting DialogResult to OK is what makes ShowDialog report OK to the caller once Close
        ' ends the dialog.
        DialogResult = DialogResult.OK
        Close()
    End Sub
End Class
