' Shows a dialog that collects credentials for the backup share and a local admin account, then
' prepares the backup target and the service that uses it. On OK, the admin login is validated and
' the share credentials are stored in the Windows Credential Manager, keyed by the backup folder
' path. The folder is then made writable, either directly or by mapping it with those credentials.
' Only when every step succeeds is Zentaza_Service stopped, set to run under the admin account,
' restarted, and the dialog closed with OK. The Unknown button skips all of this and also closes
' with OK, leaving the passwords blank.
Imports System.IO
Imports CredentialManagement

Public Class Bkp_Credentials
    Dim AU As New Common.Admin_User
    Dim Cmn_NonSQL As New Common.Non_SQL

    ''' <summary>
    ''' Returns True when the generic, machine-persisted entry for Target ends up holding exactly
    ''' these values. An identical entry is left untouched, a differing one is deleted and
    ''' rewritten, and False means the delete or the save failed.
    ''' </summary>
    Public Function SaveCredential(Target As String, UserName As String, Password As String) As Boolean
        Using cred = New Credential()
            cred.Target = Target
            cred.Username = UserName
            cred.Password = Password
            cred.Type = CredentialType.Generic
            cred.PersistanceType = PersistanceType.LocalComputer

            Dim Reload_Credentials As Boolean = False
            ' Load overwrites Username and Password with the stored values, which is why they are
            ' compared here and set again before saving.
            If cred.Load() Then
                If cred.Username = UserName And cred.Password = Password Then Return True
                If cred.Delete() Then
                    Reload_Credentials = True
                Else
                    Return False
                End If
            Else
                Reload_Credentials = True
            End If

            If Reload_Credentials Then
                cred.Username = UserName
                cred.Password = Password
                If cred.Save() Then Return True
                Return False
            End If
        End Using

        Return True
    End Function

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK.Click
        'Ensure Valid Admin Credentials are Entered

        Dim Valid_Credentials As Boolean = True
        ' The check is skipped when either admin field is blank, which leaves Valid_Credentials
        ' True.
        If Admin_User.Text.Trim.Length > 0 And Admin_PW.Text.Trim.Length > 0 Then
            If AU.ValidateUserCredentials(Admin_User.Text, Admin_PW.Text) = False Then
                Valid_Credentials = False
                Error2.Text = "Invalid Admin Credentials for : " + Admin_User.Text
                Admin_PW.Text = ""
            End If
        End If

        'Mapping Network Drive (only if needed)
        If Valid_Credentials Then
            ' A failure to store stops here, before any network access or service change.
            If Not SaveCredential(Backup_Setup.Backup_Folder.Text, Userid.Text, PasswordTextBox.Text) Then
                Error1.Text = "Unable to store the credentials for : " + Backup_Setup.Backup_Folder.Text
                Exit Sub
            End If
            ' For a UNC path such as \\server\share the Uri host is the server name; for a drive
            ' path it is empty.
            Dim URIBackupVol As Uri = New Uri(Backup_Setup.Backup_Folder.Text)
            Dim targetHostName As String = URIBackupVol.Host
            Dim pngr As New Net.NetworkInformation.Ping
            Dim Return_Value As Net.NetworkInformation.PingReply
            Dim Return_Value2 As String
            Dim Host_Reachable As Boolean = False
            Try
                Return_Value = pngr.Send(targetHostName, 1000)
                ' Status 0 is IPStatus.Success, so any other reply, including a timeout after 1000
                ' ms, counts as unreachable and goes straight to mapping.
                Host_Reachable = (Return_Value.Status = 0)
            Catch ex As Exception
                ' A local path has no host and is checked by the write test below.
                Host_Reachable = (targetHostName.Length = 0)
            Finally
                pngr.Dispose()
            End Try
            If Host_Reachable Then
                Try
                    ' Writing and then deleting a probe file shows the folder is already usable;
                    ' only if this throws is the share mapped with the backup user and password.
                    File.WriteAllText(Backup_Setup.Backup_Folder.Text + "\test.txt", "test")
                    My.Computer.FileSystem.DeleteFile(Backup_Setup.Backup_Folder.Text + "\test.txt")
                Catch ex As Exception
                    Return_Value2 = AU.MapNetworkDrive(Backup_Setup.Backup_Folder.Text, Userid.Text, PasswordTextBox.Text)
                    ' MapNetworkDrive reports success as a blank string; any text is shown as the
                    ' error, and the backup password is cleared for re-entry.
                    If Return_Value2.Trim.Length > 0 Then
                        Error1.Text = Return_Value2
                        PasswordTextBox.Text = ""
                        Valid_Credentials = False
                    End If
                End Try
            Else
                Return_Value2 = AU.MapNetworkDrive(Backup_Setup.Backup_Folder.Text, Userid.Text, PasswordTextBox.Text)
                If Return_Value2.Trim.Length > 0 Then
                    Error1.Text = Return_Value2
                    PasswordTextBox.Text = ""
                    Valid_Credentials = False
                End If
            End If

        End If

        If Valid_Credentials Then
            Cmn_NonSQL.Stop_Service()
            If Admin_User.Text.ToUpper.Contains(Environment.MachineName + "\") Then
                AU.SetServiceAccount("Zentaza_Service", Admin_User.Text, Admin_PW.Text)
            ElseIf Admin_User.Text.Contains("\") Then
                Dim Credential_Parts = Admin_User.Text.Substring(Admin_User.Text.IndexOf("\") + 1)
                AU.SetServiceAccount("Zentaza_Service", ".\" + Credential_Parts, Admin_PW.Text)
            Else
                AU.SetServiceAccount("Zentaza_Service", ".\" + Admin_User.Text, Admin_PW.Text)
            End If
            Cmn_NonSQL.Start_Service()
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub

    Private Sub Admin_Login_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Hiding the control box leaves OK and Unknown as the ways to close. The text assignments
        ' below raise TextChanged, so the shared handler decides again whether OK is enabled.
        Me.ControlBox = False
        Error1.Text = ""
        Error2.Text = ""
        OK.Enabled = False
        PasswordTextBox.Text = Backup_Setup.Config.Backup_Password
        PasswordTextBox.Focus()
        If Backup_Setup.Config.Backup_Userid.Trim.Length > 0 Then
            Userid.Text = Backup_Setup.Config.Backup_Userid
        Else
            Userid.Text = Environment.UserName
        End If
        Admin_User.Text = Environment.MachineName + "\" + Environment.UserName
    End Sub

    Private Sub Unknown_Click(sender As Object, e As EventArgs) Handles Unknown.Click
        PasswordTextBox.Text = ""
        Admin_PW.Text = ""
        ' On this path no credentials are stored and no service account is changed, yet the dialog
        ' still returns OK.
        MsgBox("Please note that without Windows Credentials, the Backup will only run if the user is logged in.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub PasswordTextBox_TextChanged(sender As Object, e As EventArgs) Handles PasswordTextBox.TextChanged, Userid.TextChanged, Admin_PW.TextChanged, Admin_User.TextChanged
        ' OK is enabled only when all four fields hold non-blank text, so the admin validation in
        ' OK_Button_Click runs on every accepted click.
        If Admin_PW.Text.Trim.Length > 0 AndAlso Admin_User.Text.Trim.Length > 0 AndAlso Userid.Text.Trim.Length > 0 AndAlso PasswordTextBox.Text.Trim.Length > 0 Then
            OK.Enabled = True
        Else
            OK.Enabled = False
        End If
    End Sub
End Class
