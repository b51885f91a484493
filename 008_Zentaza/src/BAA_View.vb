''' <summary>
''' Dialog that, on load, shows the app logo and fills its rich text box from the file path the
''' common module returns for the BAA agreement. It skips loading the text when that path is blank.
''' The OK and Cancel handlers set the matching dialog result and then close.
''' </summary>
Public Class BAA_View
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub BAA_View_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        '// Show the app logo.
        PictureBox1.Image = Common_Module.Common.Get_App_Logo("")
        Dim BAA_File_Path As String = Common_Module.Common.Get_Agreement_Version("BAA", "F", "", "")
        If BAA_File_Path.Trim.Length > 0 Then
            RichTextBox1.LoadFile(BAA_File_Path)
        End If
    End Sub
End Class
