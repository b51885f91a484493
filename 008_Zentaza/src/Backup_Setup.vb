' Drives a backup settings dialog. On load it collects the database instances returned by
' Find_All_MySQL_Instances, reads the common configuration from the first one and fills the
' controls. Handlers attached during load keep the visible options and the OK button in step with
' the inputs. On OK it may collect network credentials, then rewrites the BACKUP rows of
' CMN_CONFIG, either on one connection or on each found instance port, logs the changed fields,
' reloads the configuration and asks Common to schedule the backup task. The form-level
' Backup_Change_List, Backup_Userid, Backup_pw and Backup_Corpo carry state from the handlers into
' the save routines.
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports System.IO.Path
Imports Common
Imports Common.Non_SQL

Public Class Backup_Setup

    ''' <summary>
    ''' Configuration shown and compared against. It is loaded in Backup_Setup_Load from the first
    ''' instance port and loaded again after a save, before Schedule_Task receives it. Load may
    ''' force Backup_Corporate to True when several instances run on the local server.
    ''' </summary>
    Friend Config As Common_Config_Struc
    Dim Init_Folder As String
    ''' <summary>
    ''' Config_Change_Struct entries written to the config log after a save. The list is cleared
    ''' only in Backup_Setup_Load, so each load starts a fresh change set.
    ''' </summary>
    Dim Backup_Change_List As New List(Of Config_Change_Struct)
    Public Logon_User_ID As String = ""
    Public Common As New SQL_Cls(Nothing)
    Public Cmn_NonSQL As New Common.Non_SQL
    Dim ClassUser As New Common.Admin_User
    ''' <summary>
    ''' Credentials set by OK_Button_Click and read by the save routines. The userid is SYSTEM and
    ''' the password empty unless a network folder and an admin user lead to the credentials dialog.
    ''' </summary>
    Dim Backup_pw As String = ""
    Dim Backup_Userid As String = ""
    ''' <summary>
    ''' Corporate flag. Set_Buttons sets it from Config.Backup_Corporate, and
    ''' Save_Config_Multiple_Instance recomputes it before it is compared or saved.
    ''' </summary>
    Dim Backup_Corpo As Boolean = False
    ''' <summary>
    ''' One entry per database instance found on load. Its count chooses the single or per-port
    ''' save, and entry 0 supplies the port the configuration is read from, so load needs at least
    ''' one entry.
    ''' </summary>
    Dim Instance_Ports As New List(Of SQL_Instance_List)

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal, e.g. Bob's
    ''' becomes Bob''s. Nothing is returned unchanged.
    ''' </summary>
    Private Function SQL_Text(ByVal Value As String) As String
        If Value Is Nothing Then Return Value
        Return Value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Works against two baselines. The change list compares each control with the passed
    ''' configuration (OK_Button_Click passes the form's Config), while the INSERTs compare with the
    ''' reset defaults. If anything changed, it rewrites the BACKUP rows on the configured
    ''' connection in two transactions and then writes one log header with its details.
    ''' </summary>
    Sub Save_Config_Single_Instance(ByVal Config As Common_Config_Struc)
        ' Shared prefix. Each INSERT appends item name, text value, integer value and KEEP = 'N',
        ' so the DELETE of a later save removes these rows again.
        Dim SQL1 As String = "INSERT INTO CMN_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP) VALUES ('"
        Dim Cmd_List As New List(Of String) ' To store SQL update commands
        Dim SqlDel As New List(Of String) ' SQL commands
        Dim Change_List_Item As Config_Change_Struct
        Change_List_Item.Component = "BACKUPS"
        Change_List_Item.Sub_Component = ""

        ' One variable is reused for every entry. Because Config_Change_Struct is assigned field
        ' by field without New, it is a structure, and each Add stores a copy, so later
        ' assignments don't alter entries already in the list.
        If Not Backup_Check.Checked = Config.Backup_Check Then
            Change_List_Item.Field = "BACKUP CHECK"
            Change_List_Item.Old_Value = Config.Backup_Check
            Change_List_Item.New_Value = Backup_Check.Checked
            Backup_Change_List.Add(Change_List_Item)
        End If
        If Not No_Backup.Checked = Config.Backup_Other_Solution Then
            Change_List_Item.Field = "BACKUP OTHER SOLUTION"
            Change_List_Item.Old_Value = Config.Backup_Other_Solution
            Change_List_Item.New_Value = No_Backup.Checked
            Backup_Change_List.Add(Change_List_Item)
        End If
        If Not Backup_Frequency.Text = Config.Backup_Frequency Then
            Change_List_Item.Field = "BACKUP FREQUENCY"
            Change_List_Item.Old_Value = Config.Backup_Frequency
            Change_List_Item.New_Value = Backup_Frequency.Text
            Backup_Change_List.Add(Change_List_Item)
        End If
        If Not Backup_Day.Text = Config.Backup_Day Then
            Change_List_Item.Field = "BACKUP DAY"
            Change_List_Item.Old_Value = Config.Backup_Day
            Change_List_Item.New_Value = Backup_Day.Text
            Backup_Change_List.Add(Change_List_Item)
        End If
        ' The control value is a Decimal, so the stored copy count is converted with CDec before
        ' comparing.
        If Not Backup_Copies.Value = CDec(Config.Backup_Copies) Then
            Change_List_Item.Field = "BACKUP COPIES"
            Change_List_Item.Old_Value = Config.Backup_Copies.ToString
            Change_List_Item.New_Value = Backup_Copies.Value.ToString
            Backup_Change_List.Add(Change_List_Item)
        End If
        If Not Backup_Folder.Text = Config.Backup_Folder Then
            Change_List_Item.Field = "BACKUP FOLDER"
            Change_List_Item.Old_Value = Config.Backup_Folder
            Change_List_Item.New_Value = Backup_Folder.Text
            Backup_Change_List.Add(Change_List_Item)
        End If
        ' TimeOfDay.ToString yields hh:mm:ss, e.g. 08:00:00 for 8 AM. This is the pattern the load
        ' step parses, so an untouched picker compares equal.
        If Not Backup_Time.Value.TimeOfDay.ToString = Config.Backup_Time Then
            Change_List_Item.Field = "BACKUP TIME"
            Change_List_Item.Old_Value = Config.Backup_Time
            Change_List_Item.New_Value = Backup_Time.Value.TimeOfDay.ToString
            Backup_Change_List.Add(Change_List_Item)
        End If
        If Not Backup_DrugDB.Checked = Config.Backup_Drug_DB Then
            Change_List_Item.Field = "BACKUP DRUG DB"
            Change_List_Item.Old_Value = Config.Backup_Drug_DB
            Change_List_Item.New_Value = Backup_DrugDB.Checked
            Backup_Change_List.Add(Change_List_Item)
        End If
        If Not Pill_Photo_Backup.Checked = Config.Backup_Pill_Photos Then
            Change_List_Item.Field = "BACKUP PILL PHOTOS"
            Change_List_Item.Old_Value = Config.Backup_Pill_Photos
            Change_List_Item.New_Value = Pill_Photo_Backup.Checked
            Backup_Change_List.Add(Change_List_Item)
        End If
        If Not Archive_Backup.Checked = Config.Backup_Archive Then
            Change_List_Item.Field = "BACKUP ARCHIVE"
            Change_List_Item.Old_Value = Config.Backup_Archive
            Change_List_Item.New_Value = Archive_Backup.Checked
            Backup_Change_List.Add(Change_List_Item)
        End If
        If Not Backup_Userid = Config.Backup_Userid Then
            Change_List_Item.Field = "BACKUP USERID"
            Change_List_Item.Old_Value = Config.Backup_Userid
            Change_List_Item.New_Value = Backup_Userid
            Backup_Change_List.Add(Change_List_Item)
        End If
        If Not Backup_pw = Config.Backup_Password Then
            Change_List_Item.Field = "BACKUP PASSWORD"
            ' The password itself never reaches the log: Old_Value is masked.
            Change_List_Item.Old_Value = "********"
            Change_List_Item.New_Value = Backup_Userid
            Backup_Change_List.Add(Change_List_Item)
        End If
        Dim Config_Struct As New Common_Config_Struc
        Config_Struct = Common.Reset_Common_Config(Config_Struct) ' We need the original value for "Keep" field & Field Name
        ' When no field differs from the loaded configuration, nothing is deleted, written or
        ' logged.
        If Backup_Change_List.Count > 0 Then
            ' All non-kept BACKUP rows are removed, then only settings that differ from the reset
            ' defaults are inserted. A setting returned to its default therefore ends with no row
            ' at all.
            SqlDel.Add("DELETE FROM CMN_CONFIG WHERE ITEM LIKE 'BACKUP %' AND KEEP = 'N'")
            If Not Backup_Check.Checked = Config_Struct.Backup_Check Then
                Cmd_List.Add(SQL1 & "BACKUP CHECK','" & Backup_Check.Checked.ToString + "',0,'N')")
            End If
            If Not No_Backup.Checked = Config_Struct.Backup_Other_Solution Then
                Cmd_List.Add(SQL1 & "BACKUP OTHER SOLUTION','" & No_Backup.Checked.ToString + "',0,'N')")
            End If
            If Not Backup_Frequency.Text = Config_Struct.Backup_Frequency Then
                Cmd_List.Add(SQL1 & "BACKUP FREQUENCY','" & Backup_Frequency.Text + "',0,'N')")
            End If
            ' The day row is skipped whenever the frequency text contains DAY in any letter case,
            ' even if the day combo differs from its default.
            If (Not Backup_Day.Text = Config_Struct.Backup_Day) And (Not Backup_Frequency.Text.ToUpper.Contains("DAY")) Then
                Cmd_List.Add(SQL1 & "BACKUP DAY','" & Backup_Day.Text + "',0,'N')")
            End If
            If Not Backup_Copies.Value = CInt(Config_Struct.Backup_Copies) Then
                ' Copies go in the integer column with an empty text value, e.g. 7 copies gives
                ' VALUES ('BACKUP COPIES','',7,'N').
                Cmd_List.Add(SQL1 & "BACKUP COPIES','',"  + Backup_Copies.Value.ToString + ",'N')")
            End If
            If Not Backup_Folder.Text = Config_Struct.Backup_Folder Then
                ' Only the folder and the userid pass through SQL_Text. The other values come from
                ' checkboxes, list texts or the time picker.
                Cmd_List.Add(SQL1 & "BACKUP FOLDER','" & SQL_Text(Backup_Folder.Text) + "',0,'N')")
            End If
            If Not Backup_Time.Value.TimeOfDay.ToString = Config_Struct.Backup_Time Then
                Cmd_List.Add(SQL1 & "BACKUP TIME','" & Backup_Time.Value.TimeOfDay.ToString + "',0,'N')")
            End If
            If Not Backup_DrugDB.Checked = Config_Struct.Backup_Drug_DB Then
                Cmd_List.Add(SQL1 & "BACKUP DRUG DB','" & Backup_DrugDB.Checked.ToString + "',0,'N')")
            End If
            If Not Pill_Photo_Backup.Checked = Config_Struct.Backup_Pill_Photos Then
                Cmd_List.Add(SQL1 & "BACKUP PILL PHOTOS','" & Pill_Photo_Backup.Checked.ToString + "',0,'N')")
            End If
            If Not Archive_Backup.Checked = Config_Struct.Backup_Archive Then
                Cmd_List.Add(SQL1 & "BACKUP ARCHIVE','" & Archive_Backup.Checked.ToString + "',0,'N')")
            End If
            If Not Backup_Userid = Config_Struct.Backup_Userid Then
                Cmd_List.Add(SQL1 & "BACKUP USERID','" & SQL_Text(Backup_Userid) + "',0,'N')")
            End If
            If Not Backup_pw = Config_Struct.Backup_Password Then
                ' Stored as the AES_Encrypt result of Cmn_NonSQL, not as typed.
                Cmd_List.Add(SQL1 & "BACKUP PASSWORD','" & Cmn_NonSQL.AES_Encrypt(Backup_pw) + "',0,'N')")
            End If
            Dim SQL_Zero As New SQL_Cls.SQL_Connectors(1)
            ' If the connection fails, nothing is written or logged and no message is shown here.
            If Common.OpenConnection2(SQL_Zero.Conn, Common.Config_DataBase, True, True) Then
                SQL_Zero.Trx = SQL_Zero.Conn.BeginTransaction
                SQL_Zero.Cmd.Transaction = SQL_Zero.Trx
                ' We MUST delete non kept rows from CMN_CONFIG first, as they get re-populated at start-up
                For i = 0 To SqlDel.Count - 1
                    SQL_Zero.Cmd.CommandText = SqlDel(i)
                    SQL_Zero.Cmd.ExecuteNonQuery()
                Next
                ' The delete is committed on its own, so it stays in effect even when some inserts
                ' below fail.
                SQL_Zero.Trx.Commit()
                SQL_Zero.Trx = SQL_Zero.Conn.BeginTransaction
                SQL_Zero.Cmd.Transaction = SQL_Zero.Trx
                ' Then the entered new values
                For i = 0 To Cmd_List.Count - 1
                    SQL_Zero.Cmd.CommandText = Cmd_List(i)
                    ' A failed INSERT is reported together with its SQL text and the loop
                    ' continues; the remaining inserts still commit.
                    Try
                        SQL_Zero.Cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        MsgBox("Error Saving Config : " & ex.Message & SQL_Zero.Cmd.CommandText, MsgBoxStyle.OkOnly, "")
                    End Try
                Next
                SQL_Zero.Trx.Commit()
                SQL_Zero.Conn.Close()
                Dim Log_ID As Integer = Common.Insert_Config_Log("BACKUPS", Logon_User_ID, -1)
                Common.Insert_Config_Log_Details(Log_ID, Backup_Change_List, -1)
            End If
            SQL_Zero.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Performs the same change detection and row building as the single-instance save, plus a
    ''' BACKUP CORPORATE setting, then replays the commands on each port in Instance_Ports. The
    ''' change list compares with the form's Config field.
    ''' </summary>
    Sub Save_Config_Multiple_Instance(ByVal Corpo_Config As Common_Config_Struc)
        Dim SQL1 As String = "INSERT INTO CMN_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP) VALUES ('"
        Dim Cmd_List As New List(Of String) ' To store SQL update commands
        Dim SqlDel As New List(Of String) ' SQL commands
        Dim Change_List_Item As Config_Change_Struct
        Change_List_Item.Component = "BACKUPS"
        Change_List_Item.Sub_Component = ""

        If Not Backup_Check.Checked = Config.Backup_Check Then
            Change_List_Item.Field = "BACKUP CHECK"
            Change_List_Item.Old_Value = Config.Backup_Check
            Change_List_Item.New_Value = Backup_Check.Checked
            Backup_Change_List.Add(Change_List_Item)
        End If
        If Not No_Backup.Checked = Config.Backup_Other_Solution Then
            Change_List_Item.Field = "BACKUP OTHER SOLUTION"
            Change_List_Item.Old_Value = Config.Backup_Other_Solution
            Change_List_Item.New_Value = No_Backup.Checked
            Backup_Change_List.Add(Change_List_Item)
        End If
        If Not Backup_Frequency.Text = Config.Backup_Frequency Then
            Change_List_Item.Field = "BACKUP FREQUENCY"
            Change_List_Item.Old_Value = Config.Backup_Frequency
            Change_List_Item.New_Value = Backup_Frequency.Text
            Backup_Change_List.Add(Change_List_Item)
        End If
        If Not Backup_Day.Text = Config.Backup_Day Then
            Change_List_Item.Field = "BACKUP DAY"
            Change_List_Item.Old_Value = Config.Backup_Day
            Change_List_Item.New_Value = Backup_Day.Text
            Backup_Change_List.Add(Change_List_Item)
        End If
        If Not Backup_Copies.Value = CDec(Config.Backup_Copies) Then
            Change_List_Item.Field = "BACKUP COPIES"
            Change_List_Item.Old_Value = Config.Backup_Copies.ToString
            Change_List_Item.New_Value = Backup_Copies.Value.ToString
            Backup_Change_List.Add(Change_List_Item)
        End If
        If Not Backup_Folder.Text = Config.Backup_Folder Then
            Change_List_Item.Field = "BACKUP FOLDER"
            Change_List_Item.Old_Value = Config.Backup_Folder
            Change_List_Item.New_Value = Backup_Folder.Text
            Backup_Change_List.Add(Change_List_Item)
        End If
        If Not Backup_Time.Value.TimeOfDay.ToString = Config.Backup_Time Then
            Change_List_Item.Field = "BACKUP TIME"
            Change_List_Item.Old_Value = Config.Backup_Time
            Change_List_Item.New_Value = Backup_Time.Value.TimeOfDay.ToString
            Backup_Change_List.Add(Change_List_Item)
        End If
        If Not Backup_DrugDB.Checked = Config.Backup_Drug_DB Then
            Change_List_Item.Field = "BACKUP DRUG DB"
            Change_List_Item.Old_Value = Config.Backup_Drug_DB
            Change_List_Item.New_Value = Backup_DrugDB.Checked
            Backup_Change_List.Add(Change_List_Item)
        End If
        If Not Pill_Photo_Backup.Checked = Config.Backup_Pill_Photos Then
            Change_List_Item.Field = "BACKUP PILL PHOTOS"
            Change_List_Item.Old_Value = Config.Backup_Pill_Photos
            Change_List_Item.New_Value = Pill_Photo_Backup.Checked
            Backup_Change_List.Add(Change_List_Item)
        End If
        If Not Archive_Backup.Checked = Config.Backup_Archive Then
            Change_List_Item.Field = "BACKUP ARCHIVE"
            Change_List_Item.Old_Value = Config.Backup_Archive
            Change_List_Item.New_Value = Archive_Backup.Checked
            Backup_Change_List.Add(Change_List_Item)
        End If
        If Not Backup_Userid = Config.Backup_Userid Then
            Change_List_Item.Field = "BACKUP USERID"
            Change_List_Item.Old_Value = Config.Backup_Userid
            Change_List_Item.New_Value = Backup_Userid
            Backup_Change_List.Add(Change_List_Item)
        End If
        If Not Backup_pw = Config.Backup_Password Then
            Change_List_Item.Field = "BACKUP PASSWORD"
            Change_List_Item.Old_Value = "********"
            Change_List_Item.New_Value = Backup_Userid
            Backup_Change_List.Add(Change_List_Item)
        End If
        ' Corporate mode holds only when more than one instance was found, the application major
        ' version is at least 11, and the configured server equals Cmn_NonSQL.LocalHost. For
        ' example, two instances on another server give False.
        If (Instance_Ports.Count > 1) And (My.Application.Info.Version.Major >= 11) _
                    And (Common.MySQL_Auth.Server.Trim.ToUpper = Cmn_NonSQL.LocalHost) Then
            Backup_Corpo = True
        Else
            Backup_Corpo = False
        End If
        ' This recomputed flag replaces whatever Set_Buttons last assigned.
        If Not Backup_Corpo = Config.Backup_Corporate Then
            Change_List_Item.Field = "BACKUP CORPORATE"
            Change_List_Item.Old_Value = Config.Backup_Corporate
            Change_List_Item.New_Value = Backup_Corpo
            Backup_Change_List.Add(Change_List_Item)
        End If
        Dim Config_Struct As New Common_Config_Struc
        Config_Struct = Common.Reset_Common_Config(Config_Struct) ' We need the original value for "Keep" field & Field Name
        If Backup_Change_List.Count > 0 Then
            SqlDel.Add("DELETE FROM CMN_CONFIG WHERE ITEM LIKE 'BACKUP %' AND KEEP = 'N'")
            If Not Backup_Check.Checked = Config_Struct.Backup_Check Then
                Cmd_List.Add(SQL1 & "BACKUP CHECK','" & Backup_Check.Checked.ToString + "',0,'N')")
            End If
            If Not No_Backup.Checked = Config_Struct.Backup_Other_Solution Then
                Cmd_List.Add(SQL1 & "BACKUP OTHER SOLUTION','" & No_Backup.Checked.ToString + "',0,'N')")
            End If
            If Not Backup_Frequency.Text = Config_Struct.Backup_Frequency Then
                Cmd_List.Add(SQL1 & "BACKUP FREQUENCY','" & Backup_Frequency.Text + "',0,'N')")
            End If
            If (Not Backup_Day.Text = Config_Struct.Backup_Day) And (Not Backup_Frequency.Text.ToUpper.Contains("DAY")) Then
                Cmd_List.Add(SQL1 & "BACKUP DAY','" & Backup_Day.Text + "',0,'N')")
            End If
            If Not Backup_Copies.Value = CInt(Config_Struct.Backup_Copies) Then
                Cmd_List.Add(SQL1 & "BACKUP COPIES','',"  + Backup_Copies.Value.ToString + ",'N')")
            End If
            If Not Backup_Folder.Text = Config_Struct.Backup_Folder Then
                Cmd_List.Add(SQL1 & "BACKUP FOLDER','" & SQL_Text(Backup_Folder.Text) + "',0,'N')")
            End If
            If Not Backup_Time.Value.TimeOfDay.ToString = Config_Struct.Backup_Time Then
                Cmd_List.Add(SQL1 & "BACKUP TIME','" & Backup_Time.Value.TimeOfDay.ToString + "',0,'N')")
            End If
            If Not Backup_DrugDB.Checked = Config_Struct.Backup_Drug_DB Then
                Cmd_List.Add(SQL1 & "BACKUP DRUG DB','" & Backup_DrugDB.Checked.ToString + "',0,'N')")
            End If
            If Not Pill_Photo_Backup.Checked = Config_Struct.Backup_Pill_Photos Then
                Cmd_List.Add(SQL1 & "BACKUP PILL PHOTOS','" & Pill_Photo_Backup.Checked.ToString + "',0,'N')")
            End If
            If Not Archive_Backup.Checked = Config_Struct.Backup_Archive Then
                Cmd_List.Add(SQL1 & "BACKUP ARCHIVE','" & Archive_Backup.Checked.ToString + "',0,'N')")
            End If
            If Not Backup_Userid = Config_Struct.Backup_Userid Then
                Cmd_List.Add(SQL1 & "BACKUP USERID','" & SQL_Text(Backup_Userid) + "',0,'N')")
            End If
            If Not Backup_pw = Config_Struct.Backup_Password Then
                Cmd_List.Add(SQL1 & "BACKUP PASSWORD','" & Cmn_NonSQL.AES_Encrypt(Backup_pw) + "',0,'N')")
            End If
            ' Not applies to the comparison alone, so the row is added when the flag differs from
            ' its default and the major version is at least 11.
            If Not Backup_Corpo = Config_Struct.Backup_Corporate And (My.Application.Info.Version.Major >= 11) Then
                Cmd_List.Add(SQL1 & "BACKUP CORPORATE','" & Backup_Corpo.ToString + "',0,'N')")
            End If
            ' One connector object serves every instance. Its connection is opened per port and
            ' closed after each commit.
            Dim SQL_Zero As New SQL_Cls.SQL_Connectors(1)
            Dim Saved As Boolean = False
            For Instance As Integer = 0 To Instance_Ports.Count - 1
                ' An instance whose connection fails is skipped without a message, and the loop
                ' moves on to the next port.
                If Common.OpenConnection_Port(SQL_Zero.Conn, Common.Config_DataBase, Instance_Ports(Instance).Port) Then
                    SQL_Zero.Trx = SQL_Zero.Conn.BeginTransaction
                    SQL_Zero.Cmd.Transaction = SQL_Zero.Trx
                    ' We MUST delete non kept rows from CMN_CONFIG first, as they get re-populated at start-up
                    For i = 0 To SqlDel.Count - 1
                        SQL_Zero.Cmd.CommandText = SqlDel(i)
                        SQL_Zero.Cmd.ExecuteNonQuery()
                    Next
                    SQL_Zero.Trx.Commit()
                    SQL_Zero.Trx = SQL_Zero.Conn.BeginTransaction
                    SQL_Zero.Cmd.Transaction = SQL_Zero.Trx
                    ' Then the entered new values
                    For i = 0 To Cmd_List.Count - 1
                        SQL_Zero.Cmd.CommandText = Cmd_List(i)
                        Try
                            SQL_Zero.Cmd.ExecuteNonQuery()
                        Catch ex As Exception
                            MsgBox("Error Saving Config : " & ex.Message & SQL_Zero.Cmd.CommandText, MsgBoxStyle.OkOnly, "")
                        End Try
                    Next
                    SQL_Zero.Trx.Commit()
                    SQL_Zero.Conn.Close()
                    ' Records that at least one instance received the commands.
                    Saved = True
                End If
            Next
            ' One log entry is written for the whole save, not one per instance, once an instance saved.
            If Saved Then
                Dim Log_ID As Integer = Common.Insert_Config_Log("BACKUPS", Logon_User_ID, -1)
                Common.Insert_Config_Log_Details(Log_ID, Backup_Change_List, -1)
            End If
            SQL_Zero.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Detaches the handlers attached in Backup_Setup_Load before closing, so a later load of the
    ''' same form instance does not attach each handler twice.
    ''' </summary>
    Sub Close_it()
        RemoveHandler Backup_Folder_Clear.Click, AddressOf Backup_Folder_Clear_Click
        RemoveHandler Backup_Folder_Select.Click, AddressOf Backup_Folder_Select_Click
        RemoveHandler Backup_Frequency.SelectedIndexChanged, AddressOf Backup_Frequency_SelectedIndexChanged
        RemoveHandler Backup_Folder.TextChanged, AddressOf Backup_Data_Changed
        RemoveHandler Backup_Check.CheckedChanged, AddressOf Backup_Data_Changed
        RemoveHandler No_Backup.CheckedChanged, AddressOf Backup_Data_Changed
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs the save and reschedule even when nothing changed. In that case the save routines write
    ''' nothing, but the configuration is still reloaded and Schedule_Task is still called.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Backup_pw = ""
        Backup_Userid = "SYSTEM"
        ' Only a UNC folder with backups enabled needs credentials. An admin user types them into
        ' Bkp_Credentials; otherwise the userid stays SYSTEM and a message asks for a manual
        ' update.
        If Backup_Folder.Text.StartsWith("\\") And Backup_Check.Checked Then
            If ClassUser.Valid_Admin_User Then
                Backup_Userid = ""
                Bkp_Credentials.ShowDialog()
                Backup_pw = Bkp_Credentials.PasswordTextBox.Text
                Backup_Userid = Bkp_Credentials.Userid.Text
            Else
                MsgBox("Admin Account required to set Credentials in Task Scheduler for Network Drive" & vbCrLf _
                        & "Please update manually", MsgBoxStyle.Critical)
            End If
        End If

        ' Exactly one instance takes the single-connection path; any other count goes through the
        ' per-port loop.
        If Instance_Ports.Count = 1 Then
            Save_Config_Single_Instance(Config)
        Else
            Save_Config_Multiple_Instance(Config)
        End If
        Common.Exec_Load_Common_Config(Config, Instance_Ports(0).Port) ' Default instance as we only care about the Backup Setting
        If Not Common.Schedule_Task(Config) Then
            Dim Error_Txt As String = "Task Scheduler Not Updated successfully, please update manually"
            ' For a UNC folder the message adds a note that the user should stay logged on.
            If Backup_Folder.Text.StartsWith("\\") Then
                Error_Txt = Error_Txt & vbCrLf & "Also, please stay logged on for Backups to run"
            End If
            MsgBox(Error_Txt)
        End If
        Common.Update_Config_Chg_Tstmp("C", -1)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Close_it()
    End Sub

    ''' <summary>
    ''' Writes nothing; Backup_Change_List and the credential fields are left as they are.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Close_it()
    End Sub

    ''' <summary>
    ''' Loads instances and configuration, attaches the handlers, then fills the controls. Since the
    ''' handlers are already attached, the control assignments below can re-run Set_Buttons, and the
    ''' final explicit call settles the state.
    ''' </summary>
    Private Sub Backup_Setup_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Icon = Common.Get_App_Icon(False)
        Instance_Ports.Clear()
        Backup_Change_List.Clear()
        Instance_Ports.AddRange(Common.Find_All_MySQL_Instances)
        Common.Exec_Load_Common_Config(Config, Instance_Ports(0).Port)
        Init_Folder = Config.Backup_Folder
        ' No version check is made here. Set_Buttons applies the version 11 test before showing
        ' Corp_Setting.
        If ((Instance_Ports.Count > 1) And (Common.MySQL_Auth.Server.ToUpper.Trim = Cmn_NonSQL.LocalHost)) Then
            Config.Backup_Corporate = True
        End If

        AddHandler Backup_Folder_Clear.Click, AddressOf Backup_Folder_Clear_Click
        AddHandler Backup_Folder_Select.Click, AddressOf Backup_Folder_Select_Click
        AddHandler Backup_Frequency.SelectedIndexChanged, AddressOf Backup_Frequency_SelectedIndexChanged
        AddHandler Backup_Folder.TextChanged, AddressOf Backup_Data_Changed
        AddHandler Backup_Check.CheckedChanged, AddressOf Backup_Data_Changed
        AddHandler No_Backup.CheckedChanged, AddressOf Backup_Data_Changed

        Backup_Check.Checked = Config.Backup_Check
        Backup_Folder.Text = Config.Backup_Folder
        ' Setting index 0 first lets the frequency handler hide and reset Backup_Day. The loops
        ' below then select the stored entries, and a stored value not in the list leaves index 0.
        Backup_Frequency.SelectedIndex = 0
        Backup_Day.SelectedIndex = 0
        ' A stored copy count that won't convert to an integer falls back to 10.
        Try
            Backup_Copies.Value = CInt(Config.Backup_Copies)
        Catch ex As Exception
            Backup_Copies.Value = 10
        End Try
        Pill_Photo_Backup.Checked = Config.Backup_Pill_Photos
        Archive_Backup.Checked = Config.Backup_Archive
        Backup_DrugDB.Checked = Config.Backup_Drug_DB
        ' The stored time must match HH:mm:ss exactly. Anything else, including an empty value,
        ' falls back to 8 AM.
        Try
            Backup_Time.Value = Date.ParseExact(Config.Backup_Time, "HH:mm:ss", Nothing)
        Catch ex As Exception
            Backup_Time.Value = #1/1/2001 8:00:00 AM#
        End Try
        ' There is no Exit For, so when several items match, the last one wins. Selecting index 1
        ' makes the frequency handler show the day list.
        For i = 0 To Backup_Frequency.Items.Count - 1
            If Backup_Frequency.Items(i) = Config.Backup_Frequency Then
                Backup_Frequency.SelectedIndex = i
            End If
        Next
        For i = 0 To Backup_Day.Items.Count - 1
            If Backup_Day.Items(i) = Config.Backup_Day Then
                Backup_Day.SelectedIndex = i
            End If
        Next
        ' The folder box is editable only in debug mode; otherwise the folder changes only through
        ' the browse and clear buttons.
        If Config.Debug_Active Then ' Debug mode
            Backup_Folder.Enabled = True
        Else
            Backup_Folder.Enabled = False
        End If
        No_Backup.Checked = Config.Backup_Other_Solution

        Set_Buttons()
    End Sub

    ''' <summary>
    ''' Index 0 hides the day list and index 1 shows it, and both reset the day to its first entry.
    ''' Any other index leaves the day list as it is.
    ''' </summary>
    Sub Backup_Frequency_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Backup_Frequency.SelectedIndex = 0 Then ' Every day
            Backup_Day.Visible = False
            Backup_Day.SelectedIndex = 0
        ElseIf Backup_Frequency.SelectedIndex = 1 Then ' Every Week
            Backup_Day.Visible = True
            Backup_Day.SelectedIndex = 0
        End If
        Set_Buttons()
    End Sub

    ''' <summary>
    ''' Recomputes option visibility, OK availability and the corporate flag from the current
    ''' controls. It runs after each tracked change and at the end of load.
    ''' </summary>
    Sub Set_Buttons()

        If Backup_Check.Checked Then
            Backup_GroupBox.Visible = True
            Backup_DrugDB.Visible = True
            Pill_Photo_Backup.Visible = True
            Archive_Backup.Visible = True
        Else
            Backup_GroupBox.Visible = False
            Backup_DrugDB.Visible = False
            Pill_Photo_Backup.Visible = False
            Archive_Backup.Visible = False
        End If
        Dim Valid_Folder As Boolean = True
        ' Folder existence is checked only for major versions below 10. From version 10 on, any
        ' non-blank text is accepted.
        If (My.Application.Info.Version.Major < 10) Then
            If Not My.Computer.FileSystem.DirectoryExists(Backup_Folder.Text) Then
                Valid_Folder = False
            End If
        End If
        ' OK is enabled when backups are off, or when they are on with a non-blank, valid folder.
        ' For example, backups on with an empty folder disables OK.
        If ((Backup_Check.Checked) And (Backup_Folder.Text.Trim.Length > 0) And Valid_Folder) Then
            OK_Button.Enabled = True
        ElseIf Not Backup_Check.Checked Then
            OK_Button.Enabled = True
        Else
            OK_Button.Enabled = False
        End If
        If Config.Backup_Corporate And (My.Application.Info.Version.Major >= 11) Then
            Corp_Setting.Visible = True
            Backup_Corpo = True
        Else
            Corp_Setting.Visible = False
            Backup_Corpo = False
        End If
    End Sub

    ''' <summary>
    ''' Shared handler for the folder text and the two backup checkboxes.
    ''' </summary>
    Sub Backup_Data_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Set_Buttons()
    End Sub

    Sub Backup_Folder_Select_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FolderBrowserDialog1.ShowNewFolderButton = False
        FolderBrowserDialog1.Description = "Choose Backup Dialog ..."
        FolderBrowserDialog1.ShowNewFolderButton = True
        ' Opens the browser at the current folder when Cmn_NonSQL.Directory_Exists accepts it
        ' (called with Config.No_Ping); otherwise it opens at My Computer with no preselection.
        If Cmn_NonSQL.Directory_Exists(Backup_Folder.Text, Config.No_Ping) Then
            ' Location is where the folder browser dialog will open to
            FolderBrowserDialog1.RootFolder = System.Environment.SpecialFolder.MyComputer
            FolderBrowserDialog1.SelectedPath = Backup_Folder.Text
        Else
            FolderBrowserDialog1.RootFolder = System.Environment.SpecialFolder.MyComputer
        End If
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The stored text is whatever ResolveToUNC returns. If it starts with \\,
            ' OK_Button_Click will ask for network credentials.
            Backup_Folder.Text = Cmn_NonSQL.ResolveToUNC(FolderBrowserDialog1.SelectedPath)
        End If
        Set_Buttons()
    End Sub
    ''' <summary>
    ''' Clearing the folder while backups are enabled leaves OK disabled until a folder is chosen.
    ''' </summary>
    Sub Backup_Folder_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Backup_Folder.Text = ""
        Set_Buttons()
    End Sub
End Class
