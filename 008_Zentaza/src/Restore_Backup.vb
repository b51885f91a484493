''' <summary>
''' Picks one backup file (by default in the backup folder) and hands it to the restore program
''' (ProgramDir\Zentaza Restore.exe takes the file as its only argument).
''' </summary>
Public Class Restore_Backup
    Inherits System.Windows.Forms.Form

    Friend WithEvents Backup_File As New TextBox With {.Location = New Point(12, 12), .Width = 380}
    Friend WithEvents Browse_Btn As New Button With {.Text = "...", .Location = New Point(398, 10), .Width = 30}
    ''' <summary>
    ''' Because DialogResult is set, the dialog closes once the Click handler returns, unless the
    ''' handler resets it.
    ''' </summary>
    Friend WithEvents OK_Button As New Button With {.Text = "Restore", .Location = New Point(272, 45), .DialogResult = DialogResult.OK}
    Friend WithEvents Cancel_Button As New Button With {.Text = "Cancel", .Location = New Point(353, 45), .DialogResult = DialogResult.Cancel}
    Friend WithEvents OpenFileDialog1 As New OpenFileDialog With {.Filter = "Backups (*.zip;*.bak)|*.zip;*.bak|All files (*.*)|*.*"}

    Public Sub New()
        Controls.AddRange(New Control() {Backup_File, Browse_Btn, OK_Button, Cancel_Button})
        Text = "Restore a Backup"
        ClientSize = New Size(440, 80)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        ' No AcceptButton is set, so pressing Enter does not start a restore.
        CancelButton = Cancel_Button
    End Sub

    Private Sub Browse_Btn_Click(sender As Object, e As EventArgs) Handles Browse_Btn.Click
        ' The start folder is set only when the backup folder is configured and exists. Otherwise
        ' the dialog uses its own default.
        If Backup_Config.Backup_Folder IsNot Nothing AndAlso IO.Directory.Exists(Backup_Config.Backup_Folder) Then OpenFileDialog1.InitialDirectory = Backup_Config.Backup_Folder
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then Backup_File.Text = OpenFileDialog1.FileName
    End Sub

    ''' <summary>
    ''' This also runs on Shown, so Restore starts disabled while the path is empty. File.Exists is
    ''' False for an empty or missing path.
    ''' </summary>
    Private Sub Backup_File_TextChanged(sender As Object, e As EventArgs) Handles Backup_File.TextChanged, MyBase.Shown
        OK_Button.Enabled = IO.File.Exists(Backup_File.Text)
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Try
            ' The path is built with backslashes, which are then swapped for the platform
            ' separator. The quotes keep a path with spaces as one argument, so "C:\Backups\store
            ' 1.zip" arrives whole.
            Process.Start((SQL_Cls.ProgramDir & "\Zentaza Restore.exe").Replace("\", IO.Path.DirectorySeparatorChar), """" & Backup_File.Text & """")
        Catch ex As Exception
            MsgBox("Could not start the restore program: " & ex.Message, MsgBoxStyle.Critical)
            ' Resetting DialogResult cancels the close that OK_Button's DialogResult would cause,
            ' so the user can pick another file or retry.
            DialogResult = DialogResult.None
        End Try
    End Sub
End Class
