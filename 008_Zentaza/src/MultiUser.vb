''' <summary>
''' Sets CMN_CONFIG MULTIUSER, read by Check_Multi_User_Allowed: "FILE|path|" or
''' "DIRECTORY|path|". While that file or folder exists, several copies of the configuration
''' program may run at once. An empty path removes the setting.
''' </summary>
Public Class MultiUser
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Kind is a drop-down list, so its Text is always the chosen item, and the Shown handler
    ''' always picks one. That means OK_Button_Click writes either FILE or DIRECTORY.
    ''' </summary>
    Friend WithEvents Kind As New ComboBox With {.Location = New Point(12, 12), .Width = 120, .DropDownStyle = ComboBoxStyle.DropDownList}
    Friend WithEvents Path_Txt As New TextBox With {.Location = New Point(140, 12), .Width = 300}
    ''' <summary>
    ''' Because DialogResult is set, the dialog closes after the Click handler returns, whether or
    ''' not the save succeeded.
    ''' </summary>
    Friend WithEvents OK_Button As New Button With {.Text = "OK", .Location = New Point(284, 45), .DialogResult = DialogResult.OK}
    Friend WithEvents Cancel_Button As New Button With {.Text = "Cancel", .Location = New Point(365, 45), .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Kind.Items.AddRange(New Object() {"FILE", "DIRECTORY"})
        Controls.AddRange(New Control() {Kind, Path_Txt, OK_Button, Cancel_Button})
        Text = "Multi User"
        ClientSize = New Size(455, 80)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        AcceptButton = OK_Button
        CancelButton = Cancel_Button
    End Sub

    Private Sub MultiUser_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' A stored "DIRECTORY|C:\Shared|" splits into "DIRECTORY", "C:\Shared" and "". Nothing
        ' becomes "", and Split("") still gives one empty element, so Parts(0) always exists. Any
        ' first part other than DIRECTORY selects FILE.
        Dim Parts() As String = Split(If(Config.Common.Multi_User, ""), "|")
        Kind.SelectedIndex = If(Parts(0).ToUpper = "DIRECTORY", 1, 0)
        Path_Txt.Text = If(Parts.Length > 1, Parts(1), "")
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        ' The trailing pipe keeps the layout that the Shown handler splits again. For example,
        ' DIRECTORY with " C:\Shared " gives "DIRECTORY|C:\Shared|", while a blank path gives "".
        Dim Value As String = If(Path_Txt.Text.Trim.Length > 0, Kind.Text & "|" & Path_Txt.Text.Trim & "|", "")
        ' The in-memory setting changes only when the save reports success, so it never differs
        ' from what was stored.
        If Common.Save_Common_Config_Element("MULTIUSER", Value, 0, "Y", pUserProfile.Logon_User_Id, True) Then
            Config.Common.Multi_User = Value
        End If
    End Sub
End Class
