' A settings dialog edits the backup options (the "other solution" flag, the target folder, the
' daily time, the archive flag and the network credentials) and writes them as rows of CMN_CONFIG.
' Load finds the database instances, reads Config from the first port, fills the controls and
' attaches the change handlers that Close_it detaches again. OK asks for credentials when the
' folder is a UNC path, saves to one or several instances, reloads Config, updates the scheduled
' task and touches the change timestamps. Each save routine builds an audit list against the
' loaded Config, then decides which rows to insert by comparing against Reset_Common_Config.
Imports Common

Public Class Backup_Setup
    ''' <summary>
    ''' Filled in Load from the first instance port. It is the baseline for the audit comparisons
    ''' and is reloaded in OK after saving, so Schedule_Task sees the saved values.
    ''' </summary>
    Public Config As Non_SQL.Common_Config_Struc
    Dim Init_Folder As String
    ''' <summary>
    ''' Audit entries for the current save. It is cleared only in Load, and a non-empty list is the
    ''' sole trigger for touching the database.
    ''' </summary>
    Dim Backup_Change_List As New List(Of Non_SQL.Config_Change_Struct)
    Public Logon_User_ID As String = ""
    Public Common As New SQL_Cls(Nothing)
    Public Cmn_NonSQL As New Non_SQL
    Dim ClassUser As New Admin_User
    ''' <summary>
    ''' Reset to empty on every OK and set only from the credentials dialog for UNC folders, so for
    ''' local folders it is compared against the stored password as an empty string.
    ''' </summary>
    Dim Backup_pw As String = ""
    Dim Backup_Userid As String = ""
    ''' <summary>
    ''' Set by Set_Buttons from Config and recomputed in Save_Config_Multiple_Instance before it is
    ''' compared and saved.
    ''' </summary>
    Dim Backup_Corpo As Boolean = False
    ''' <summary>
    ''' Ports returned by Find_All_MySQL_Instances. Load and OK read element 0 for loading config,
    ''' and the count chooses the save routine, so at least one entry is expected.
    ''' </summary>
    Dim Instance_Ports As New List(Of Non_SQL.SQL_Instance_List)

    ''' <summary>
    ''' The Config parameter hides the field of the same name. Changes against it go to the audit
    ''' list, and changes against the Reset_Common_Config result decide which rows are inserted into
    ''' the single config database.
    ''' </summary>
    Sub Save_Config_Single_Instance(ByVal Config As Non_SQL.Common_Config_Struc)

        Const Config_INSERT As String = "INSERT INTO CMN_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP) VALUES ('"

        Dim Config_Inserts As New List(Of String)
        Dim Config_Deletes As New List(Of String)

        ' One variable is refilled for each changed field, and Component and Sub_Component stay
        ' the same for every entry.
        Dim Change_Item As Non_SQL.Config_Change_Struct
        Change_Item.Component = "BACKUPS"
        Change_Item.Sub_Component = ""
        If Me.No_Backup.Checked <> Config.Backup_Other_Solution Then
            Change_Item.Field = "BACKUP OTHER SOLUTION"
            Change_Item.Old_Value = Config.Backup_Other_Solution
            Change_Item.New_Value = Me.No_Backup.Checked
            Backup_Change_List.Add(Change_Item)
        End If
        If Me.Backup_Folder.Text <> Config.Backup_Folder Then
            Change_Item.Field = "BACKUP FOLDER"
            Change_Item.Old_Value = Config.Backup_Folder
            Change_Item.New_Value = Me.Backup_Folder.Text
            Backup_Change_List.Add(Change_Item)
        End If
        ' TimeSpan.ToString gives the "HH:mm:ss" text that Load parses. For example, 8:00 AM
        ' becomes "08:00:00".
        If Me.Backup_Time.Value.TimeOfDay.ToString <> Config.Backup_Time Then
            Change_Item.Field = "BACKUP TIME"
            Change_Item.Old_Value = Config.Backup_Time
            Change_Item.New_Value = Me.Backup_Time.Value.TimeOfDay.ToString
            Backup_Change_List.Add(Change_Item)
        End If
        If Me.Archive_Backup.Checked <> Config.Backup_Archive Then
            Change_Item.Field = "BACKUP ARCHIVE"
            Change_Item.Old_Value = Config.Backup_Archive
            Change_Item.New_Value = Me.Archive_Backup.Checked
            Backup_Change_List.Add(Change_Item)
        End If

        If Me.Backup_Userid <> Config.Backup_Userid Then
            Change_Item.Field = "BACKUP USERID"
            Change_Item.Old_Value = Config.Backup_Userid
            Change_Item.New_Value = Me.Backup_Userid
            Backup_Change_List.Add(Change_Item)
        End If
        ' The password change is recorded with masked values on both sides, so the audit log never
        ' holds the typed or stored password.
        If Me.Backup_pw <> Config.Backup_Password Then
            Change_Item.Field = "BACKUP PASSWORD"
            Change_Item.Old_Value = "********"
            Change_Item.New_Value = "********"
            Backup_Change_List.Add(Change_Item)
        End If

        Dim last_Config As Non_SQL.Common_Config_Struc
        ' Rows are inserted only for values that differ from this struct. A value equal to it gets
        ' no row after the delete below.
        last_Config = Common.Reset_Common_Config(last_Config)

        If Backup_Change_List.Count > 0 Then

            ' This removes every non-kept item whose name starts with "BACKUP " before the
            ' inserts. The inserts also use KEEP 'N', so the next save replaces them the same way.
            Config_Deletes.Add("DELETE FROM CMN_CONFIG WHERE ITEM LIKE 'BACKUP %' AND KEEP = 'N'")

            If Me.No_Backup.Checked <> last_Config.Backup_Other_Solution Then
                Config_Inserts.Add(Config_INSERT & "BACKUP OTHER SOLUTION','" & Me.No_Backup.Checked.ToString & "',0,'N')")
            End If
            If Me.Backup_Folder.Text <> last_Config.Backup_Folder Then
                ' Doubling single quotes keeps the value inside the SQL literal. For example, a
                ' path containing O'Neil becomes O''Neil.
                Config_Inserts.Add(Config_INSERT & "BACKUP FOLDER','" & Me.Backup_Folder.Text.Replace("'", "''") & "',0,'N')")
            End If
            If Me.Backup_Time.Value.TimeOfDay.ToString <> last_Config.Backup_Time Then
                Config_Inserts.Add(Config_INSERT & "BACKUP TIME','" & Me.Backup_Time.Value.TimeOfDay.ToString & "',0,'N')")
            End If
            If Me.Archive_Backup.Checked <> last_Config.Backup_Archive Then
                Config_Inserts.Add(Config_INSERT & "BACKUP ARCHIVE','" & Me.Archive_Backup.Checked.ToString() & "',0,'N')")
            End If
            If Me.Backup_Userid <> last_Config.Backup_Userid Then
                Config_Inserts.Add(Config_INSERT & "BACKUP USERID','" & Me.Backup_Userid.Replace("'", "''") & "',0,'N')")
            End If
            If Me.Backup_pw <> last_Config.Backup_Password Then
                ' The password is stored only in the form returned by AES_Encrypt.
                Config_Inserts.Add(Config_INSERT & "BACKUP PASSWORD','" & Cmn_NonSQL.AES_Encrypt(Me.Backup_pw) & "',0,'N')")
            End If

            Dim SC_SQL As New SQL_Cls.SQL_Connectors(1)
            Dim ID As Integer
            Try
                ' If the connection cannot be opened, nothing is written and no log entry is made.
                If Me.Common.OpenConnection2(SC_SQL.Conn, Me.Common.Config_DataBase, True, True) Then
                    SC_SQL.Trx = SC_SQL.Conn.BeginTransaction
                    SC_SQL.Cmd.Transaction = SC_SQL.Trx
                    For Cmd_Inc = 0 To Config_Deletes.Count - 1
                        SC_SQL.Cmd.CommandText = Config_Deletes(Cmd_Inc)
                        SC_SQL.Cmd.ExecuteNonQuery()
                    Next
                    ' The deletes commit in their own transaction before the inserts start. A
                    ' failing insert therefore cannot bring back the deleted rows.
                    SC_SQL.Trx.Commit()
                    SC_SQL.Trx = SC_SQL.Conn.BeginTransaction
                    SC_SQL.Cmd.Transaction = SC_SQL.Trx
                    For Cmd_Inc = 0 To Config_Inserts.Count - 1
                        SC_SQL.Cmd.CommandText = Config_Inserts(Cmd_Inc)
                        ' A failed insert is shown to the user and the loop continues. The
                        ' remaining inserts still run and are committed together.
                        Try
                            SC_SQL.Cmd.ExecuteNonQuery()
                        Catch ex As Exception
                            MsgBox("Error Saving Config : " & ex.Message & SC_SQL.Cmd.CommandText, MsgBoxStyle.OkOnly, "")
                        End Try
                    Next
                    SC_SQL.Trx.Commit()
                    SC_SQL.Conn.Close()
                    ' The log header and its details are written only after both transactions
                    ' committed and the connection closed.
                    ID = Common.Insert_Config_Log("BACKUPS", Logon_User_ID, -1)
                    Common.Insert_Config_Log_Details(ID, Backup_Change_List, -1)
                End If
            Finally
                SC_SQL.Dispose()
            End Try

        End If

    End Sub

    ''' <summary>
    ''' This routine follows the same steps as the single-instance save. It also tracks BACKUP
    ''' CORPORATE and repeats the delete and insert on every instance port, writing one audit log
    ''' once any instance succeeded.
    ''' </summary>
    Sub Save_Config_Multiple_Instance(ByVal Corpo_Config As Non_SQL.Common_Config_Struc)

        Const Config_INSERT As String = "INSERT INTO CMN_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP) VALUES ('"

        Dim Config_Inserts As New List(Of String)
        Dim Config_Deletes As New List(Of String)

        Dim Change_Item As Non_SQL.Config_Change_Struct
        Change_Item.Component = "BACKUPS"
        Change_Item.Sub_Component = ""
        If Me.No_Backup.Checked <> Config.Backup_Other_Solution Then
            Change_Item.Field = "BACKUP OTHER SOLUTION"
            Change_Item.Old_Value = Config.Backup_Other_Solution
            Change_Item.New_Value = Me.No_Backup.Checked
            Backup_Change_List.Add(Change_Item)
        End If
        If Me.Backup_Folder.Text <> Config.Backup_Folder Then
            Change_Item.Field = "BACKUP FOLDER"
            Change_Item.Old_Value = Config.Backup_Folder
            Change_Item.New_Value = Me.Backup_Folder.Text
            Backup_Change_List.Add(Change_Item)
        End If
        If Me.Backup_Time.Value.TimeOfDay.ToString <> Config.Backup_Time Then
            Change_Item.Field = "BACKUP TIME"
            Change_Item.Old_Value = Config.Backup_Time
            Change_Item.New_Value = Me.Backup_Time.Value.TimeOfDay.ToString
            Backup_Change_List.Add(Change_Item)
        End If
        If Me.Archive_Backup.Checked <> Config.Backup_Archive Then
            Change_Item.Field = "BACKUP ARCHIVE"
            Change_Item.Old_Value = Config.Backup_Archive
            Change_Item.New_Value = Me.Archive_Backup.Checked
            Backup_Change_List.Add(Change_Item)
        End If

        If Me.Backup_Userid <> Config.Backup_Userid Then
            Change_Item.Field = "BACKUP USERID"
            Change_Item.Old_Value = Config.Backup_Userid
            Change_Item.New_Value = Me.Backup_Userid
            Backup_Change_List.Add(Change_Item)
        End If
        If Me.Backup_pw <> Config.Backup_Password Then
            Change_Item.Field = "BACKUP PASSWORD"
            Change_Item.Old_Value = "********"
            Change_Item.New_Value = "********"
            Backup_Change_List.Add(Change_Item)
        End If

        ' Corporate mode needs more than one instance, application major version 11 or higher, and
        ' the configured server equal to LocalHost. `And` evaluates all three parts.
        If Instance_Ports.Count > 1 And My.Application.Info.Version.Major >= 11 And Common.MySQL_Auth.Server.Trim.ToUpper = Cmn_NonSQL.LocalHost Then
            Backup_Corpo = True
        Else
            Backup_Corpo = False
        End If
        If Backup_Corpo <> Config.Backup_Corporate Then
            Change_Item.Field = "BACKUP CORPORATE"
            Change_Item.Old_Value = Config.Backup_Corporate
            Change_Item.New_Value = Backup_Corpo
            Backup_Change_List.Add(Change_Item)
        End If

        Dim last_Config As Non_SQL.Common_Config_Struc
        last_Config = Common.Reset_Common_Config(last_Config)

        If Backup_Change_List.Count > 0 Then

            Config_Deletes.Add("DELETE FROM CMN_CONFIG WHERE ITEM LIKE 'BACKUP %' AND KEEP = 'N'")

            If Me.No_Backup.Checked <> last_Config.Backup_Other_Solution Then
                Config_Inserts.Add(Config_INSERT & "BACKUP OTHER SOLUTION','" & Me.No_Backup.Checked.ToString & "',0,'N')")
            End If
            If Me.Backup_Folder.Text <> last_Config.Backup_Folder Then
                Config_Inserts.Add(Config_INSERT & "BACKUP FOLDER','" & Me.Backup_Folder.Text.Replace("'", "''") & "',0,'N')")
            End If
            If Me.Backup_Time.Value.TimeOfDay.ToString <> last_Config.Backup_Time Then
                Config_Inserts.Add(Config_INSERT & "BACKUP TIME','" & Me.Backup_Time.Value.TimeOfDay.ToString & "',0,'N')")
            End If
            If Me.Archive_Backup.Checked <> last_Config.Backup_Archive Then
                Config_Inserts.Add(Config_INSERT & "BACKUP ARCHIVE','" & Me.Archive_Backup.Checked.ToString() & "',0,'N')")
            End If
            If Me.Backup_Userid <> last_Config.Backup_Userid Then
                Config_Inserts.Add(Config_INSERT & "BACKUP USERID','" & Me.Backup_Userid.Replace("'", "''") & "',0,'N')")
            End If
            If Me.Backup_pw <> last_Config.Backup_Password Then
                Config_Inserts.Add(Config_INSERT & "BACKUP PASSWORD','" & Cmn_NonSQL.AES_Encrypt(Me.Backup_pw) & "',0,'N')")
            End If
            ' The corporate row is written only for major version 11 or higher, even when the flag
            ' differs.
            If Me.Backup_Corpo <> last_Config.Backup_Corporate And My.Application.Info.Version.Major >= 11 Then
                Config_Inserts.Add(Config_INSERT & "BACKUP CORPORATE','" & Me.Backup_Corpo.ToString() & "',0,'N')")
            End If

            Dim SC_SQL As New SQL_Cls.SQL_Connectors(1)
            Dim ID As Integer
            Dim Saved As Boolean = False
            Try
                ' One connector object is reused for each port. Its connection is opened, used in
                ' two transactions and closed in each pass.
                For Port_Inc = 0 To Instance_Ports.Count - 1
                    ' A port whose connection fails is skipped without a message, and the loop
                    ' moves on to the next port.
                    If Me.Common.OpenConnection_Port(SC_SQL.Conn, Me.Common.Config_DataBase, Instance_Ports(Port_Inc).Port) Then
                        SC_SQL.Trx = SC_SQL.Conn.BeginTransaction
                        SC_SQL.Cmd.Transaction = SC_SQL.Trx
                        For Cmd_Inc = 0 To Config_Deletes.Count - 1
                            SC_SQL.Cmd.CommandText = Config_Deletes(Cmd_Inc)
                            SC_SQL.Cmd.ExecuteNonQuery()
                        Next
                        SC_SQL.Trx.Commit()
                        SC_SQL.Trx = SC_SQL.Conn.BeginTransaction
                        SC_SQL.Cmd.Transaction = SC_SQL.Trx
                        For Cmd_Inc = 0 To Config_Inserts.Count - 1
                            SC_SQL.Cmd.CommandText = Config_Inserts(Cmd_Inc)
                            Try
                                SC_SQL.Cmd.ExecuteNonQuery()
                            Catch ex As Exception
                                MsgBox("Error Saving Config : " & ex.Message & SC_SQL.Cmd.CommandText, MsgBoxStyle.OkOnly, "")
                            End Try
                        Next
                        SC_SQL.Trx.Commit()
                        SC_SQL.Conn.Close()
                        Saved = True
                    End If
                Next
                ' A single log entry is written for all instances together, once one of them saved.
                If Saved Then
                    ID = Common.Insert_Config_Log("BACKUPS", Logon_User_ID, -1)
                    Common.Insert_Config_Log_Details(ID, Backup_Change_List, -1)
                End If
            Finally
                SC_SQL.Dispose()
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Detaches the four handlers attached in Load before closing, so a later Load does not attach
    ''' them a second time.
    ''' </summary>
    Sub Close_it()
        RemoveHandler Backup_Folder_Clear.Click, AddressOf Backup_Folder_Clear_Click
        RemoveHandler Backup_Folder_Select.Click, AddressOf Backup_Folder_Select_Click
        RemoveHandler Backup_Folder.TextChanged, AddressOf Backup_Data_Changed
        RemoveHandler No_Backup.CheckedChanged, AddressOf Backup_Data_Changed
        Me.Close()

    End Sub
    ''' <summary>
    ''' Saves the settings, refreshes Config from the first port, reschedules the backup task and
    ''' closes the dialog with OK.
    ''' </summary>
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Backup_pw = ""
        Backup_Userid = ""
        Dim Backup_Admin As String = ""
        Dim Backup_Admin_pw As String = ""

        ' Only a UNC folder prompts for share and admin credentials. Otherwise the userid and
        ' password stay empty.
        If Me.Backup_Folder.Text.StartsWith("\\") Then
            Bkp_Credentials.ShowDialog()
            Backup_pw = Bkp_Credentials.PasswordTextBox.Text
            Backup_Userid = Bkp_Credentials.Userid.Text
            Backup_Admin_pw = Bkp_Credentials.Admin_PW.Text
            Backup_Admin = Bkp_Credentials.Admin_User.Text
        End If

        ' Exactly one instance uses the single save, and any other count goes to the per-port
        ' save.
        If Instance_Ports.Count = 1 Then
            Save_Config_Single_Instance(Config)
        Else
            Save_Config_Multiple_Instance(Config)
        End If

        Common.Exec_Load_Common_Config(Config, Instance_Ports(0).Port)
        ' When scheduling fails, the warning adds a line for a missing admin account and one for
        ' UNC targets.
        If Not Me.Common.Schedule_Task(Config, Backup_Admin, Backup_Admin_pw) Then
            Dim Warning_Msg As String = "Task Scheduler Not Updated successfully, please update manually"
            If Not ClassUser.Valid_Admin_User Then
                Warning_Msg &= vbCrLf & "Admin account required to Update Task Scheduler"
            End If
            If Me.Backup_Folder.Text.StartsWith("\\") Then
                Warning_Msg &= vbCrLf & "Also, please stay logged on for Backups to run"
            End If
            MsgBox(Warning_Msg)
        End If

        ' Both timestamps are updated on every OK, even when no setting changed.
        Me.Common.Update_Config_Chg_Tstmp("C", -1)
        Me.Common.Update_Config_Chg_Tstmp("B", -1)

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close_it()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close_it()
    End Sub

    ''' <summary>
    ''' Builds the instance list, loads Config and fills the controls before the dialog is shown.
    ''' </summary>
    Private Sub Backup_Setup_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = Me.Common.Get_App_Icon(False)
        Instance_Ports.Clear()
        Backup_Change_List.Clear()
        Instance_Ports.AddRange(Me.Common.Find_All_MySQL_Instances)
        Me.Common.Exec_Load_Common_Config(Config, Instance_Ports(0).Port)
        Init_Folder = Config.Backup_Folder

        ' This sets the in-memory baseline, so a later multiple-instance save that also computes
        ' corporate mode finds no change to log for it.
        If Instance_Ports.Count > 1 And Common.MySQL_Auth.Server.ToUpper.Trim = Cmn_NonSQL.LocalHost Then
            Config.Backup_Corporate = True
        End If

        ' Handlers are attached before the controls are filled, so the assignments below can
        ' already run Set_Buttons through them.
        AddHandler Backup_Folder_Clear.Click, AddressOf Backup_Folder_Clear_Click
        AddHandler Backup_Folder_Select.Click, AddressOf Backup_Folder_Select_Click
        AddHandler Backup_Folder.TextChanged, AddressOf Backup_Data_Changed
        AddHandler No_Backup.CheckedChanged, AddressOf Backup_Data_Changed
        Backup_Folder.Text = Config.Backup_Folder
        Archive_Backup.Checked = Config.Backup_Archive
        Try
            ' A stored time that does not match "HH:mm:ss" falls back to 8:00 AM.
            Backup_Time.Value = DateTime.ParseExact(Config.Backup_Time, "HH:mm:ss", Nothing)
        Catch ex As Exception
            Backup_Time.Value = #1/1/2001 8:00:00 AM#
        End Try
        ' Outside debug mode the folder box cannot be typed in, so it changes only through the
        ' select and clear buttons.
        If Config.Debug_Active Then
            Backup_Folder.Enabled = True
        Else
            Backup_Folder.Enabled = False
        End If
        Me.No_Backup.Checked = Config.Backup_Other_Solution
        Set_Buttons()
    End Sub

    ''' <summary>
    ''' Keeps the visibility of the controls, the OK button and Backup_Corpo in line with the
    ''' current inputs. It runs after every relevant change.
    ''' </summary>
    Sub Set_Buttons()

        If No_Backup.Checked Then
            Backup_GroupBox.Visible = False
            Archive_Backup.Visible = False
        Else
            Backup_GroupBox.Visible = True
            Archive_Backup.Visible = True
        End If
        ' OK is enabled when another solution is chosen, or when the folder has non-blank text. A
        ' folder of only spaces keeps OK disabled.
        If Not No_Backup.Checked AndAlso (Backup_Folder.Text.Trim.Length > 0) Then
            OK_Button.Enabled = True
        ElseIf No_Backup.Checked Then
            OK_Button.Enabled = True
        Else
            OK_Button.Enabled = False
        End If
        ' Shows the corporate note and sets Backup_Corpo only when Config marks corporate mode and
        ' the major version is 11 or higher.
        If Config.Backup_Corporate And My.Application.Info.Version.Major >= 11 Then
            Corp_Setting.Visible = True
            Backup_Corpo = True
        Else
            Corp_Setting.Visible = False
            Backup_Corpo = False
        End If

    End Sub

    Sub Backup_Data_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        Set_Buttons()
    End Sub

    ''' <summary>
    ''' Opens a folder picker and stores the chosen path, converted by ResolveToUNC. A resulting
    ''' path that starts with "\\" makes OK ask for credentials.
    ''' </summary>
    Sub Backup_Folder_Select_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim dialog As New Microsoft.WindowsAPICodePack.Dialogs.CommonOpenFileDialog

        dialog.IsFolderPicker = True
        dialog.Multiselect = False
        dialog.Title = "Choose Backup Dialog ..."
        dialog.AllowNonFileSystemItems = False
        dialog.EnsureFileExists = True
        dialog.EnsurePathExists = True

        ' The picker starts in the current folder only if Directory_Exists accepts it under the
        ' No_Ping setting.
        If Cmn_NonSQL.Directory_Exists(Backup_Folder.Text, Config.No_Ping) Then
            dialog.InitialDirectory = Backup_Folder.Text
        Else
            dialog.DefaultDirectory = Environment.SpecialFolder.MyComputer
        End If

        If dialog.ShowDialog() = Microsoft.WindowsAPICodePack.Dialogs.CommonFileDialogResult.Ok Then
            Backup_Folder.Text = Cmn_NonSQL.ResolveToUNC(dialog.FileName)
        End If
        Set_Buttons()

    End Sub

    ''' <summary>
    ''' Clears the folder, and Set_Buttons then disables OK unless another solution is chosen.
    ''' </summary>
    Sub Backup_Folder_Clear_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Backup_Folder.Text = ""
        Set_Buttons()

    End Sub

End Class
