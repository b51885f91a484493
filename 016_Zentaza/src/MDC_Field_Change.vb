''' <summary>
''' Edits a field's font: the button reads name|size|style from Field_Font_Delimited, turns the
''' style text into a number, sends name##size##number to Return_Font, and writes the returned font
''' back to both text boxes. OK closes with DialogResult.OK so the caller can copy the values.
''' </summary>
Public Class MDC_Field_Change

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim Font_Style_No As String = "0"

        Dim Split_str_new As String = Field_Font_Delimited.Text
        Dim Split_str() As String
        Split_str = Split(Split_str_new, "|")

        'Need to get Font_Style no for Init of font selector
        If Split_str(2).ToUpper.Trim.Contains("BOLD") Then
            Font_Style_No = "1"
        ElseIf Split_str(2).ToUpper.Trim.Contains("ITALIC") Then
            Font_Style_No = "2"
        ElseIf Split_str(2).ToUpper.Trim.Contains("UNDERLINE") Then
            Font_Style_No = "4"
        End If

        ' The result must have three "##" parts, and the third must be numeric for CInt below.
        Split_str = Split(Return_Font(Split_str(0) & "##" & Split_str(1) & "##" & Font_Style_No), "##")

        Font_Style_No = Cmn_NonSQL.Get_FontStyle_Name_From_No(CInt(Split_str(2)))

        Dim This_str As String = Split_str(0) & " " & Split_str(1) & " " & Font_Style_No

        Field_Font.Text = This_str
        Field_Font_Delimited.Text = Split_str(0) & "|" & Split_str(1) & "|" & Font_Style_No
    End Sub
End Class
