''' <summary>
''' Dialog that closes with an OK result, while Button1 splits the pipe-delimited font text, sends
''' name, size and a style number joined by "##" to Return_Font, and writes the returned font to
''' both font text boxes.
''' </summary>
Public Class RxList_Field_Change
  Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
    DialogResult = DialogResult.OK
    Close()
  End Sub

  Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

    Dim Chooser_Ctrls() As String
    ' The style stays 0 if no style word matches; only the first match counts, so "Bold Italic"
    ' gives 1.
    Dim Style_name As String = "0"
    Dim Fonts() As String

    ' Needs at least three fields, since index 2 is read next.
    Chooser_Ctrls = Split(Field_Font_Delimited.Text, "|")
    If Chooser_Ctrls(2).ToUpper.Trim.Contains("BOLD") Then
      Style_name = "1"
    ElseIf Chooser_Ctrls(2).ToUpper.Trim.Contains("ITALIC") Then
      Style_name = "2"
    ElseIf Chooser_Ctrls(2).ToUpper.Trim.Contains("UNDERLINE") Then
      Style_name = "4"
    End If

    Fonts = Split(Return_Font(Chooser_Ctrls(0) & "##" & Chooser_Ctrls(1) & "##" & Style_name), "##")

    Style_name = Cmn_NonSQL.Get_FontStyle_Name_From_No(CInt(Fonts(2)))

    Field_Font.Text = Fonts(0) & " " & Fonts(1) & " " & Style_name
    Field_Font_Delimited.Text = Fonts(0) & "|" & Fonts(1) & "|" & Style_name

  End Sub
End Class
