''' <summary>
''' A dialog that hands OK or Cancel back to its caller through DialogResult and closes itself. Two
''' help controls each show a message box that explains one abbreviation rule with worked examples.
''' </summary>
Public Class Abbreviations

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Explains whole-word matching, where a term is replaced only when it stands alone and never
    ''' inside a longer word.
    ''' </summary>
    Private Sub QM_Non_Contigu_Click(sender As Object, e As EventArgs) Handles QM_Non_Contigu.Click
        MsgBox("This option will only Abbreviate Whole words. " & vbCrLf & _
               "Ex : and -> &" & vbCrLf & _
               "Blue and White -> Blue & White" & vbCrLf & _
               "but ...  Avandamet will remain Avandamet ( not Av&damet )")
    End Sub

    ''' <summary>
    ''' Explains that a term is never abbreviated when it is the first word.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        MsgBox("Abbreviation will only be Applied if the Term is not the First word" & vbCrLf & _
               "Ex: Potassium -> Pot" & vbCrLf & _
               "Losartan Potassium => Losartan Pot" & vbCrLf & _
               "But ... Potassium Chloride will not be affected")
    End Sub
End Class
