' A configuration manager dialog that lists saved configurations, creates new ones by copying the
' default, changes which one is the default, and deletes them. Load_Config_List fills the list box
' and two lists that run parallel to it, and every handler reads those lists by the list box's
' selected index. Creating, re-defaulting and deleting all write to the database, add a change-log
' entry through Common, and then call Load_Config_List again so the screen shows the stored state.
' The default check box is wired by hand in the selection handler, so programmatic updates to it
' do not write to the database.
Imports Common
Imports Common_Module
Imports Common_Module.Common

Public Class Config_Mgr

    ''' <summary>
    ''' Closes the dialog with a Cancel result and makes no database changes.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Holds the DFLT_CFG flag of each row, at the same index as the name in Cfg_List.Items ("Y"
    ''' marks the default).
    ''' </summary>
    Dim Cfg_Dflt As New List(Of String)
    ''' <summary>
    ''' Holds the CONFIG_NO of each row, at the same index as Cfg_List.Items, so deletes act on the
    ''' number and not on the displayed name.
    ''' </summary>
    Dim Cfg_No_Lst As New List(Of Integer)

    ''' <summary>
    ''' Rebuilds the list box and both parallel lists from CFG_MGR in name order, clearing all three
    ''' first so their indexes stay aligned.
    ''' </summary>
    Public Sub Load_Config_List()
        Dim Config As New SQL_Cls.SQL_Connectors(1)
        Cfg_List.Items.Clear()
        Cfg_Dflt.Clear()
        Cfg_No_Lst.Clear()
        ' If the connection cannot be opened, the list box and both lists stay empty and no row is
        ' selected.
        If Common.OpenConnection2(Config.Conn, Common.Config_DataBase, True, True) Then
            Config.Cmd.CommandText = "SELECT NAME, DFLT_CFG, CONFIG_NO from CFG_MGR order by NAME"
            Config.Rdr = Config.Cmd.ExecuteReader
            While Config.Rdr.Read
                Cfg_List.Items.Add(Config.Rdr(0))
                Cfg_Dflt.Add(Config.Rdr(1).ToString)
                Cfg_No_Lst.Add(CInt(Config.Rdr(2)))
            End While
            Config.Rdr.Close()
            Config.Conn.Close()
        End If
        Config.Dispose()
        ' Selecting the first row raises Cfg_List_SelectedIndexChanged, which sets the default
        ' check box and the Delete button for that row.
        If Cfg_List.Items.Count > 0 Then Cfg_List.SelectedIndex = 0
    End Sub

    Private Sub Config_Mgr_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = Common.Get_App_Icon(False)
        Me.ControlBox = True

        Call Load_Config_List()

    End Sub


    ''' <summary>
    ''' Asks for a name, copies every CONFIG, REPORTING and LCL_CONFIG row of the current default
    ''' under a new CONFIG_NO, registers the name in CFG_MGR, and logs the creation.
    ''' </summary>
    Private Sub New_Config_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles New_Facility_Btn.Click
        Dim Config As New SQL_Cls.SQL_Connectors(1)
        Dim Config_L As New SQL_Cls.SQLite_Connectors(1)
        Dim New_Config As String = ""
        Dim Init_Config As String = ""
        Dim New_Cfg_No As Integer
        Dim Dflt_Cfg_No As Integer
        Dim SQL_Lst As New List(Of String)
        Do
            ' The last value entered is offered again as the prompt's default, so after a rejected
            ' name the user can edit it instead of retyping it.
            New_Config = InputBox("New Configuration Name : ", "New Configuration", New_Config)
            ' The length test uses the trimmed text, so a name of 25 characters padded with spaces
            ' is accepted; the stored name is also trimmed.
            If New_Config.Trim.Length > 25 Then
                MsgBox("Maximum 25 characters allowed in Configuration Name")
                Continue Do
            ElseIf New_Config.Trim.Length <= 0 Then
                ' nothing happens -- cancel or no data
                Exit Sub
            ElseIf Not (Common.OpenConnection2(Config.Conn, Common.Config_DataBase, True, True) And
                    Common.OpenConnection2(Config_L.Conn, Common.Config_DataBase, True, True)) Then
                ' If opening either connection fails, the jump skips the Close calls and only
                ' disposes the connectors.
                GoTo Get_Out_Dispose
            End If
            ' The comparison is made in upper case, so "Plant A" counts as a match for an existing
            ' "PLANT A".
            Config.Cmd.CommandText = "SELECT COUNT(*) FROM CFG_MGR WHERE UPPER(NAME) = '" & New_Config.ToUpper.Trim.Replace("'", "''") & "'"
            If CInt(Config.Cmd.ExecuteScalar) <> 1 Then
                Exit Do
            Else
                MsgBox("This Config Name already exists")
                Continue Do
            End If
        Loop
        Config.Cmd.CommandText = "SELECT MAX(CONFIG_NO) FROM CFG_MGR "
        ' Takes the new number as the highest existing number plus one, for example 5 when the
        ' largest CONFIG_NO is 4.
        New_Cfg_No = Config.Cmd.ExecuteScalar + 1
        Config.Cmd.CommandText = "SELECT CONFIG_NO FROM CFG_MGR WHERE DFLT_CFG = 'Y'"
        ' Reads the number of the row flagged 'Y'; every row copied below is taken from that
        ' configuration.
        Dflt_Cfg_No = Config.Cmd.ExecuteScalar
        ' get All values from Config --- these populate SQL_lst with Insert sql for al Dflt Values
        Config.Cmd.CommandText = "SELECT ITEM, VALUECHAR, VALUEINT, KEEP FROM CONFIG WHERE CONFIG_NO = " & Dflt_Cfg_No.ToString
        Config.Rdr = Config.Cmd.ExecuteReader
        SQL_Lst.Clear()
        While Config.Rdr.Read
            ' Each INSERT is built from the reader and kept in SQL_Lst; the reader is closed
            ' before any of them runs. Quotes are doubled, so a value it's becomes 'it''s', and
            ' VALUEINT goes in without quotes.
            Init_Config = "INSERT INTO CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES ('"
            Init_Config = Init_Config & Config.Rdr(0).ToString.Replace("'", "''") & "','"
            Init_Config = Init_Config & Config.Rdr(1).ToString.Replace("'", "''") & "',"
            Init_Config = Init_Config & Config.Rdr(2).ToString.Replace("'", "''") & ",'"
            Init_Config = Init_Config & Config.Rdr(3).ToString.Replace("'", "''") & "',"
            Init_Config = Init_Config & New_Cfg_No.ToString & ")"
            SQL_Lst.Add(Init_Config)
        End While
        ' Close Reader
        Config.Rdr.Close()
        ' begin Trx and loop through all sql_lst to creat config entries
        Try
            ' All CONFIG inserts commit together; if one fails, the copied CONFIG rows are rolled
            ' back.
            Config.Trx = Config.Conn.BeginTransaction
            Config.Cmd.Transaction = Config.Trx
            For i As Integer = 0 To SQL_Lst.Count - 1
                Config.Cmd.CommandText = SQL_Lst(i)
                Config.Cmd.ExecuteNonQuery()
            Next
            Config.Trx.Commit()
        Catch ex As Exception
            ' Tables that committed earlier stay in place, and the CFG_MGR row is never written,
            ' so the copied rows have no entry in the list.
            Config.Trx.Rollback()
            MsgBox("Error Creating New Config : " & ex.Message)
            GoTo Get_Out
        End Try
        ' get all defaults from Reporting
        Config.Cmd.CommandText = "SELECT ITEM, VALUECHAR, VALUEINT, KEEP FROM REPORTING WHERE CONFIG_NO = " & Dflt_Cfg_No.ToString
        Config.Rdr = Config.Cmd.ExecuteReader
        SQL_Lst.Clear()
        While Config.Rdr.Read
            Init_Config = "INSERT INTO REPORTING (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES ('"
            Init_Config = Init_Config & Config.Rdr(0).ToString.Replace("'", "''") & "','"
            Init_Config = Init_Config & Config.Rdr(1).ToString.Replace("'", "''") & "',"
            Init_Config = Init_Config & Config.Rdr(2).ToString.Replace("'", "''") & ",'"
            Init_Config = Init_Config & Config.Rdr(3).ToString.Replace("'", "''") & "',"
            Init_Config = Init_Config & New_Cfg_No.ToString & ")"
            SQL_Lst.Add(Init_Config)
        End While
        ' Close Reader
        Config.Rdr.Close()
        ' loop through all sql_lst to creat reporting entries
        Try
            ' The REPORTING rows are copied in a separate transaction, after the CONFIG copy has
            ' committed.
            Config.Trx = Config.Conn.BeginTransaction
            Config.Cmd.Transaction = Config.Trx
            For i As Integer = 0 To SQL_Lst.Count - 1
                Config.Cmd.CommandText = SQL_Lst(i)
                Config.Cmd.ExecuteNonQuery()
            Next
            Config.Trx.Commit()
        Catch ex As Exception
            Config.Trx.Rollback()
            MsgBox("Error Creating New Config : " & ex.Message)
            GoTo Get_Out
        End Try

        ' do the local config entries now
        Config_L.Cmd.CommandText = "SELECT ITEM, VALUECHAR, VALUEINT, KEEP FROM LCL_CONFIG WHERE CONFIG_NO = " & Dflt_Cfg_No.ToString
        ' The LCL_CONFIG rows are read through the second connector and use the same
        ' build-then-run pattern.
        Config_L.Rdr = Config_L.Cmd.ExecuteReader
        SQL_Lst.Clear()
        While Config_L.Rdr.Read
            Init_Config = "INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES ('"
            Init_Config = Init_Config & Config_L.Rdr(0).ToString.Replace("'", "''") & "','"
            Init_Config = Init_Config & Config_L.Rdr(1).ToString.Replace("'", "''") & "',"
            Init_Config = Init_Config & Config_L.Rdr(2).ToString.Replace("'", "''") & ",'"
            Init_Config = Init_Config & Config_L.Rdr(3).ToString.Replace("'", "''") & "',"
            Init_Config = Init_Config & New_Cfg_No.ToString & ")"
            SQL_Lst.Add(Init_Config)
        End While
        ' Close Reader
        Config_L.Rdr.Close()
        ' loop through all sql_lst to create local config entries
        Try
            ' The LCL_CONFIG inserts are committed as a group in the same way as the two tables
            ' above.
            Config_L.Trx = Config_L.Conn.BeginTransaction
            For i As Integer = 0 To SQL_Lst.Count - 1
                Config_L.Cmd.CommandText = SQL_Lst(i)
                Config_L.Cmd.ExecuteNonQuery()
            Next
            Config_L.Trx.Commit()
        Catch ex As Exception
            Config_L.Trx.Rollback()
            MsgBox("Error Creating New Config : " & ex.Message)
            GoTo Get_Out
        End Try

        ' The CFG_MGR row is written last and always with DFLT_CFG 'N'. Because the list is filled
        ' from this table, the new configuration only appears once this insert succeeds.
        Config.Trx = Config.Conn.BeginTransaction
        Config.Cmd.Transaction = Config.Trx
        Config.Cmd.CommandText = "INSERT INTO CFG_MGR (CONFIG_NO, NAME, DFLT_CFG) VALUES (" & New_Cfg_No.ToString & ",'" & New_Config.Trim.Replace("'", "''") & "','N')"
        Try
            Config.Cmd.ExecuteNonQuery()
            Config.Trx.Commit()

            ' The log header returns an id, and the single change entry is filed under that id.
            ' Config_Change_List is cleared first because it is shared with the other handlers.
            Dim New_Log As Integer = Common.Insert_Config_Log(New_Config, pUserProfile.Logon_User_Id, -1)
            Dim Config_Change As Non_SQL.Config_Change_Struct
            With Config_Change
                .Component = "NEW CONFIG"
                .Field = ""
                .Sub_Component = ""
                .Old_Value = "-- NEW --"
                .New_Value = New_Config
            End With
            Config_Change_List.Clear()
            Config_Change_List.Add(Config_Change)
            Common.Insert_Config_Log_Details(New_Log, Config_Change_List, -1)

        Catch ex As Exception
            MsgBox("Error Creating New Config : " & ex.Message)
            GoTo Get_Out
        End Try
        MsgBox("New Config Created Successfully" & vbCrLf & "Note : New Configuration has been copied from Default Configuration", MsgBoxStyle.OkCancel, 65)
' On success or after a failed copy, both connections are closed here before disposal.
Get_Out:
        Config.Conn.Close()
        Config_L.Conn.Close()
Get_Out_Dispose:
        Config.Dispose()
        Config_L.Dispose()

        ' Reloading puts the selection back on the first row, not on the new configuration.
        Call Load_Config_List()

    End Sub

    Private Sub Cfg_List_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cfg_List.SelectedIndexChanged
        ' The handler is detached while the check box is updated in code, so showing another row's
        ' flag does not run the default update.
        RemoveHandler Dflt_Config.CheckedChanged, AddressOf Dflt_Config_CheckedChanged
        If Cfg_Dflt(Cfg_List.SelectedIndex) = "Y" Then
            Dflt_Config.Checked = True
            ' A row that is the default cannot be deleted, because its Delete button is disabled
            ' here.
            Delete_Cfg.Enabled = False
        Else
            Dflt_Config.Checked = False
            Delete_Cfg.Enabled = True
        End If
        AddHandler Dflt_Config.CheckedChanged, AddressOf Dflt_Config_CheckedChanged
    End Sub


    ''' <summary>
    ''' Makes the selected configuration the only default and logs the previous default's name next
    ''' to the new one.
    ''' </summary>
    Private Sub Dflt_Config_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Config As New SQL_Cls.SQL_Connectors(1)
        ' The current default is read before any update, so its name can go into the log as the
        ' old value.
        Dim Old_Config As Non_SQL.Cfg_Mgr_Struc = Common.Get_Config_Mgr(-1, -1)
        ' Unchecking is refused. The reload at the end resets the check box from the stored flags.
        If Not Dflt_Config.Checked Then
            MsgBox("Cannot Remove Default Config" & vbCrLf & "To Set default configuration, select the Configuration and then check the Default", MsgBoxStyle.Critical)
            GoTo Get_Out_Dispose
        End If

        If Not Common.OpenConnection2(Config.Conn, Common.Config_DataBase, True, True) Then GoTo Get_Out_Dispose
        Config.Trx = Config.Conn.BeginTransaction
        Config.Cmd.Transaction = Config.Trx
        ' Names are matched in upper case and trimmed, the same way the duplicate check matches
        ' them when a configuration is created.
        Config.Cmd.CommandText = "UPDATE CFG_MGR SET DFLT_CFG = 'Y' WHERE UPPER(NAME) = '" & Cfg_List.Text.ToUpper.Trim.Replace("'", "''") & "'"
        Try
            Config.Cmd.ExecuteNonQuery()
        Catch ex As Exception
            Config.Trx.Rollback()
            MsgBox("Error Updating Default Config : " & ex.Message)
            GoTo Get_Out
        End Try
        ' Clears the flag on every other row in the same transaction, so the two updates commit or
        ' roll back together.
        Config.Cmd.CommandText = "UPDATE CFG_MGR SET DFLT_CFG = 'N' WHERE UPPER(NAME) <> '" & Cfg_List.Text.ToUpper.Trim.Replace("'", "''") & "'"
        Try
            Config.Cmd.ExecuteNonQuery()
        Catch ex As Exception
            Config.Trx.Rollback()
            MsgBox("Error Updating DEfault Config : " & ex.Message)
            GoTo Get_Out
        End Try
        ' The commit happens only after both updates have succeeded; the log entry is written
        ' after the commit.
        Config.Trx.Commit()
        Dim New_Log As Integer = Common.Insert_Config_Log(Cfg_List.Text.ToUpper.Trim, pUserProfile.Logon_User_Id, -1)
        Dim Config_Change As Non_SQL.Config_Change_Struct
        With Config_Change
            .Component = "DEFAULT CONFIG"
            .Field = ""
            .Sub_Component = ""
            .Old_Value = Old_Config.Cfg_Name
            .New_Value = Cfg_List.Text
        End With
        Config_Change_List.Clear()
        Config_Change_List.Add(Config_Change)
        Common.Insert_Config_Log_Details(New_Log, Config_Change_List, -1)
        MsgBox("Default Changed", MsgBoxStyle.ApplicationModal + 65)
Get_Out:
        Config.Conn.Close()
Get_Out_Dispose:
        Config.Dispose()
        ' Runs on every path, including a refused uncheck, so the list box, flags and check box
        ' show the stored state again.
        Call Load_Config_List()
    End Sub


    ''' <summary>
    ''' After the user confirms, deletes the selected configuration's CFG_MGR, CONFIG and REPORTING
    ''' rows in one transaction, then its LCL_CONFIG rows on a separate connection, and logs the
    ''' deletion.
    ''' </summary>
    Private Sub Delete_Cfg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Delete_Cfg.Click
        If MsgBox("Are you sure you want to delete this Configuration ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Dim Config As New SQL_Cls.SQL_Connectors(1)
            Dim Config_L As New SQL_Cls.SQLite_Connectors(1)

            If Common.OpenConnection2(Config.Conn, Common.Config_DataBase, True, True) Then
                Config.Trx = Config.Conn.BeginTransaction
                Config.Cmd.Transaction = Config.Trx
                ' The number comes from Cfg_No_Lst at the selected index, so it depends on that
                ' list being aligned with the list box.
                Config.Cmd.CommandText = "DELETE FROM CFG_MGR WHERE CONFIG_NO = " & Cfg_No_Lst(Cfg_List.SelectedIndex).ToString
                Try
                    Config.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Config.Trx.Rollback()
                    MsgBox("Error Deleting Config : " & ex.Message)
                    GoTo Get_Out
                End Try
                Config.Cmd.CommandText = "DELETE FROM CONFIG WHERE CONFIG_NO = " & Cfg_No_Lst(Cfg_List.SelectedIndex).ToString
                Try
                    Config.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Config.Trx.Rollback()
                    MsgBox("Error Deleting Config : " & ex.Message)
                    GoTo Get_Out
                End Try
                Config.Cmd.CommandText = "DELETE FROM REPORTING WHERE CONFIG_NO = " & Cfg_No_Lst(Cfg_List.SelectedIndex).ToString
                Try
                    Config.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Config.Trx.Rollback()
                    MsgBox("Error Deleting Config : " & ex.Message)
                    GoTo Get_Out
                End Try
                Config.Trx.Commit()
                Dim New_Log As Integer = Common.Insert_Config_Log(Cfg_List.Text, pUserProfile.Logon_User_Id, -1)
                Dim Config_Change As Non_SQL.Config_Change_Struct
                With Config_Change
                    .Component = "DELETE CONFIG"
                    .Field = ""
                    .Sub_Component = ""
                    .Old_Value = Cfg_List.Text
                    .New_Value = "-- DELETED --"
                End With
                Config_Change_List.Clear()
                Config_Change_List.Add(Config_Change)
                Common.Insert_Config_Log_Details(New_Log, Config_Change_List, -1)
Get_Out:
                Config.Conn.Close()
                MsgBox("Configuration Deleted")
            End If
            ' The LCL_CONFIG delete has no transaction; a failure is shown in a message and the
            ' connection is still closed.
            If Common.OpenConnection2(Config_L.Conn, Common.Config_DataBase, True, True) Then
                Config_L.Cmd.CommandText = "DELETE FROM LCL_CONFIG WHERE CONFIG_NO = " & Cfg_No_Lst(Cfg_List.SelectedIndex).ToString
                Try
                    Config_L.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox("Error Deleting Config : " & ex.Message)
                End Try
                Config_L.Conn.Close()
            End If
            Config.Dispose()
            Config_L.Dispose()
            ' Reloading removes the deleted name from the list and selects the first remaining
            ' row.
            Call Load_Config_List()
        End If

    End Sub

End Class
