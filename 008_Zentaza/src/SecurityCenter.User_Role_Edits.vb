' Backs the security console's user, role and password-rule tabs: the handlers read the form's
' controls, change rows in the security database (USERS, USER_BY_ROLES and the role-function
' links), and record each change with PP.Log_Security_Event. After each write they reload shared
' state such as Users_lst and the role and user-role tabs, so the controls match the database
' again. Role checkboxes are filled from a role's function ids when a role is selected, and
' Role_Mod_Btn compares those same checkboxes against the stored functions to decide what to add
' or remove. Password-rule settings are staged in Save_Cfg_Cmds and written by Save_Config.
Imports System.Data.SQLite
Imports Common.SQL_Cls
Imports Common
Imports Common_Module.Common
Imports Common.Non_SQL

Partial Public Class SecurityCenter
    Inherits Form


    ''' <summary>
    ''' Saves only the user's name and e-mail; the logon id is used just to find the row. Nothing is
    ''' written when both values already match the text boxes.
    ''' </summary>
    Private Sub Mod_User_Btn_Click(sender As Object, e As EventArgs) Handles Mod_User_Btn.Click

        ' The firssssssst LogonUserId is less possible of changing. So, the code is focused on just updating Name and Email.

        If ComboBox1.SelectedIndex = 0 Then
            MsgBox("Please select a User Id.")
            Exit Sub
        End If

        Dim TBoxes As New Users_Struc
        Dim i As Integer

        For i = 0 To Users_lst.Count - 1
            ' Finds the cached user whose logon id equals the selected combo item; its User_Id is
            ' the key for the UPDATE.
            If Users_lst(i).Logon_User_Id = ComboBox1.SelectedItem Then
                TBoxes = New Users_Struc
                TBoxes = Users_lst(i)

                ' Using Or means a change to either field triggers the update. For example, an
                ' edited e-mail with the same name still writes both columns.
                If TBoxes.User_Name <> UserName_TB.Text Or TBoxes.Email_addr <> Email_TB.Text Then
                    TBoxes.User_Name = UserName_TB.Text
                    TBoxes.Email_addr = Email_TB.Text
                    With New SQL_Connectors(1)
                        If Common.OpenConnection2(.Conn, SECURITY_DB, True, True) Then
                            ' Name and e-mail go in as parameters, so quotes or other special
                            ' characters typed in the boxes do not change the SQL text.
                            .Cmd.CommandText = "UPDATE USERS SET USER_NAME = @USER_NAME, "
                            .Cmd.CommandText += "EMAIL_ADDR = @EMAIL_ADDR "
                            .Cmd.CommandText += "WHERE USER_ID = " & TBoxes.User_Id.ToString
                            .Cmd.Parameters.AddWithValue("@USER_NAME", UserName_TB.Text)
                            .Cmd.Parameters.AddWithValue("@EMAIL_ADDR", Email_TB.Text)

                            Try
                                .Cmd.ExecuteNonQuery()
                            Catch ex As Exception
                                ' On failure the connection is closed and the handler returns
                                ' before the reload, so the form keeps showing the old cached
                                ' values.
                                MsgBox("Database Error : " & ex.Message)
                                .Conn.Close()
                                .Dispose()
                                Exit Sub
                            End Try
                            .Conn.Close()
                        End If
                        .Dispose()
                    End With
                    ' The cache and the user-role tab are rebuilt from the database, so the combo
                    ' box and tree show the saved name.
                    Read_Users()
                    Load_UserRoleTab_component()

                    Msg_TB.Text = "Successful: Changes saved."
                    Msg_TB.ForeColor = Color.Green
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Removes one role from one user, using the tree: role nodes sit under a user node tagged
    ''' "ROOT".
    ''' </summary>
    Private Sub Remove_BTN_Click(sender As Object, e As EventArgs) Handles Remove_BTN.Click


        ' Set_Buttons enables this button only when a non-root node is selected, so SelectedNode
        ' is expected to be set here.
        If User_TV.SelectedNode.Tag = "ROOT" Then
            MsgBox("Please select a Role to remove.")
            Exit Sub
        End If

        Dim wParent_node As New TreeNode
        Dim prt_name(2) As String

        wParent_node = User_TV.SelectedNode.Parent
        ' The user node text carries the user's name before a "(", so Split and Trim recover the
        ' name. For example, "Alpha (a1)" gives "Alpha".
        prt_name = Split(wParent_node.Text, "(")

        Dim User = Get_User_Info(prt_name(0).Trim)
        Dim Role = Get_Role_Info(User_TV.SelectedNode.Text, False)
        ' Both lookups must find a row (id above zero) before the link row is deleted; otherwise
        ' the handler does nothing.
        If Role.Role_Id > 0 And User.User_Id > 0 Then

            With New SQL_Connectors(1)
                If Common.OpenConnection2(.Conn, SECURITY_DB, True, True) Then
                    .Cmd.CommandText = "DELETE FROM USER_BY_ROLES "
                    .Cmd.CommandText += "WHERE USER_ID = " & User.User_Id.ToString
                    .Cmd.CommandText += " AND ROLE_ID = " & Role.Role_Id.ToString
                    Try
                        .Cmd.ExecuteNonQuery()
                        .Conn.Close()
                    Catch ex As Exception
                        MsgBox("Database Error : " & ex.Message)
                        .Conn.Close()
                        .Dispose()
                        Exit Sub
                    End Try
                End If
                .Dispose()
            End With

            ' The node is removed from the tree directly, without rebuilding the tree;
            ' Read_User_By_Roles then refreshes the cached user-role links.
            User_TV.SelectedNode.Remove()
            PP.Log_Security_Event(PP.Log_User_Roles, ADMIN_USER, "SECURITY CONSOLE", Role.Role_Name & " Removed from User " & User.User_Name)

            Read_User_By_Roles()

            Msg_TB.Text = "Successfully: Role Removed."
            Msg_TB.ForeColor = Color.Green
        End If
    End Sub

    ''' <summary>
    ''' Resets the selected user's password to their logon id and sets NEW_FLG to 'Y'.
    ''' </summary>
    Private Sub Reset_Pw_BTN_Click(sender As Object, e As EventArgs) Handles Reset_Pw_BTN.Click
        If ComboBox1.SelectedIndex = 0 Then
            MsgBox("Please select a User Id.")
            Exit Sub
        End If

        Dim wTB As New Users_Struc
        Dim row As Integer

        For row = 0 To Users_lst.Count - 1
            ' The cached entry is updated first and moved to the end of Users_lst by RemoveAt and
            ' Add, so list order can change after a reset.
            If Users_lst(row).Logon_User_Id = ComboBox1.SelectedItem.ToString Then
                wTB = Users_lst(row)
                wTB.Password = Users_lst(row).Logon_User_Id
                wTB.User_Name = Users_lst(row).User_Name
                wTB.New_Flg = "Y"
                Users_lst.RemoveAt(row)
                Users_lst.Add(wTB)
                Exit For
            End If
        Next

        With New SQL_Connectors(1)
            If Common.OpenConnection2(.Conn, SECURITY_DB, True, True) Then
                ' In an SQL UPDATE, every right-hand side reads the row as it was before the
                ' update. So the ten-slot history shifts down by one: the old PASSWORD goes to
                ' LAST_PASSWORD1, and LAST_PASSWORD10 loses its previous value.
                .Cmd.CommandText = " UPDATE USERS SET PASSWORD = @PASSWORD, NEW_FLG = 'Y', "
                .Cmd.CommandText += " LAST_PASSWORD10 = LAST_PASSWORD9, LAST_PASSWORD9 = LAST_PASSWORD8, LAST_PASSWORD8 = LAST_PASSWORD7, LAST_PASSWORD7 = LAST_PASSWORD6, "
                .Cmd.CommandText += " LAST_PASSWORD6 = LAST_PASSWORD5, LAST_PASSWORD5 = LAST_PASSWORD4, "
                .Cmd.CommandText += " LAST_PASSWORD4 = LAST_PASSWORD3, LAST_PASSWORD3 = LAST_PASSWORD2, LAST_PASSWORD2 = LAST_PASSWORD1, LAST_PASSWORD1 = PASSWORD, "
                .Cmd.CommandText += " LAST_TMST = '" & Format(Now, "yyyy-MM-dd HH:mm") & "',"
                ' FAILED_ATTEMPTS is cleared so that a user locked out by failed logons can log on
                ' again with the reset password.
                .Cmd.CommandText += " FAILED_ATTEMPTS = 0"
                .Cmd.CommandText += " WHERE USER_ID = " & wTB.User_Id.ToString
                .Cmd.Parameters.AddWithValue("@PASSWORD", wTB.Password.ToString)
                Try
                    .Cmd.ExecuteNonQuery()
                    ' The success message and the log entry are written only after ExecuteNonQuery
                    ' returns, so a database error leaves neither behind.
                    Msg_TB.Text = "Successfull PASSWORD Reset."
                    Msg_TB.ForeColor = Color.Green
                    PP.Log_Security_Event(PP.Log_Password_Reset, ADMIN_USER, "SECURITY CONSOLE", wTB.User_Name)
                Catch ex As Exception
                    MsgBox("Database Error : " & ex.Message)
                End Try
                .Conn.Close()
            End If
            .Dispose()
        End With


    End Sub

    ''' <summary>
    ''' Reset the the structure passed parameter.
    ''' </summary>
    ''' <param name="s">The data structure for Role Table.</param>
    ''' <remarks></remarks>
    Private Sub Reset_Role_Struct(ByRef s As Roles_Struc)
        ' ByRef lets the caller's variable itself be blanked: numeric ids go to 0 and text fields
        ' to "".
        s.Role_Id = 0
        s.Role_Name = ""
        s.Keep_Flg = ""
        s.Last_Tmst = ""
        s.Userid = ""
    End Sub

    ''' <summary>
    ''' Reset the the structure passed parameter.
    ''' </summary>
    ''' <param name="s">The data structure for Users Table.</param>
    ''' <remarks></remarks>
    Private Sub Reset_User_Struct(ByRef s As Users_Struc)
        ' Email_addr is not among the fields cleared here, so it keeps its previous value.
        s.User_Id = 0
        s.User_Name = ""
        s.Logon_User_Id = ""
        s.New_Flg = ""
        s.Password = ""
        s.Last_Tmst = ""
        s.Mod_Userid = ""
    End Sub

    ''' <summary>
    ''' Reset the backcolors for the treeview.
    ''' </summary>
    ''' <param name="TV">The Treeview name to reset backcolors.</param>
    ''' <remarks></remarks>
    Private Sub Refresh_Treeview_BackColor(ByRef TV As TreeView)
        ' Only nodes tagged "ROOT" and their direct children are whitened, which covers the
        ' two-level user/role tree this form builds.
        Dim rowNode As TreeNode
        For Each rowNode In TV.Nodes
            If rowNode.Tag = "ROOT" Then
                rowNode.BackColor = Color.White
                For Each Item As TreeNode In rowNode.Nodes
                    Item.BackColor = Color.White
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shows the selected role's functions as checkbox and radio states. The controls are locked
    ''' when no role is selected or when the role is marked Keep_Flg "Y".
    ''' </summary>
    Private Sub Role_LB_SelectedValueChanged(sender As Object, e As EventArgs) Handles Role_LB.SelectedValueChanged

        If Role_LB.SelectedItem Is Nothing Then
            Report_GB.Enabled = False
            Cfg_GB.Enabled = False
            Reprint_CB.Enabled = False
            MI_GB.Enabled = False
            DrugDB_GB.Enabled = False
            Security_CB.Enabled = False
            Role_Mod_Btn.Enabled = False
            Remove_Role_Btn.Enabled = False
            Restore_CB.Enabled = False
            Exit Sub
        End If
        ' Reset_Function_CB clears every check and re-enables every group, so nothing from the
        ' previously selected role carries over.
        Reset_Function_CB()
        Dim i As Integer
        Dim s As Roles_Struc = Get_Role_Info(CType(Role_LB.SelectedItem, String), False)

        ' Initial values
        MI_No.Checked = True
        Cfg_No.Checked = True
        DrugDB_No.Checked = True
        Report_No.Checked = True

        MI_Export.Checked = False
        MI_Import.Checked = False
        MI_Print.Checked = False

        ' Each function id sets one or more controls. Id 3 sets MI_Full plus Print, Import and
        ' Export; ids 4 and 40 both set DrugDB_Full, and 5/50 and 8/80 pair up the same way for
        ' Cfg_Full and Report_Full.
        For i = 0 To s.Functions.Count - 1
            Select Case s.Functions.Item(i).Func_Id
                Case 2
                    Reprint_CB.Checked = True

                Case 3
                    MI_Full.Checked = True
                    MI_Print.Checked = True
                    MI_Import.Checked = True
                    MI_Export.Checked = True

                Case 30
                    MI_Full.Checked = True

                Case 31
                    MI_View.Checked = True

                Case 32
                    MI_Import.Checked = True

                Case 33
                    MI_Export.Checked = True

                Case 34
                    MI_Print.Checked = True

                Case 35
                    MI_Limited.Checked = True

                Case 4
                    DrugDB_Full.Checked = True

                Case 40
                    DrugDB_Full.Checked = True

                Case 41
                    DrugDB_View.Checked = True

                Case 5
                    Cfg_Full.Checked = True

                Case 50
                    Cfg_Full.Checked = True

                Case 51
                    Cfg_View.Checked = True

                Case 6
                    Security_CB.Checked = True

                Case 8
                    Report_Full.Checked = True

                Case 80
                    Report_Full.Checked = True

                Case 81
                    Report_View.Checked = True

                Case 9
                    Restore_CB.Checked = True

            End Select
        Next
        ' Custom_Set_CB is always left disabled here, even though Role_Mod_Btn still reads its
        ' Checked state for function 7.
        Custom_Set_CB.Enabled = False

        ' The admin role and essential roles cannot be modified, so their checkboxes are disabled.
        If s.Keep_Flg = "Y" Then
            Report_GB.Enabled = False
            Cfg_GB.Enabled = False
            Reprint_CB.Enabled = False
            MI_GB.Enabled = False
            DrugDB_GB.Enabled = False
            Security_CB.Enabled = False
            Role_Mod_Btn.Enabled = False
            Remove_Role_Btn.Enabled = False
            Restore_CB.Enabled = False
        Else
            Remove_Role_Btn.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Puts the function controls back to a blank, editable state. The "No" radio buttons are
    ''' checked in each group, so no access level stays selected.
    ''' </summary>
    Private Sub Reset_Function_CB()
        DrugDB_No.Checked = True
        Reprint_CB.Checked = False
        MI_No.Checked = True
        Cfg_No.Checked = True
        Security_CB.Checked = False
        Custom_Set_CB.Checked = False
        Report_No.Checked = True
        Restore_CB.Checked = False

        DrugDB_GB.Enabled = True
        Reprint_CB.Enabled = True
        MI_GB.Enabled = True
        Cfg_GB.Enabled = True
        Security_CB.Enabled = True
        Custom_Set_CB.Enabled = False
        Report_GB.Enabled = True
        Restore_CB.Enabled = True
        Role_Mod_Btn.Enabled = True

    End Sub

    ''' <summary>
    ''' Deletes a role in three steps: its function links, then the role row, then every user's link
    ''' to it. This is why the warning says all users holding the role are affected.
    ''' </summary>
    Private Sub Remove_Role_Btn_Click(sender As Object, e As EventArgs) Handles Remove_Role_Btn.Click

        If Role_LB.SelectedIndex < 0 Then Exit Sub

        Dim Ans = MsgBox("WARNING: All User Id with this role will be affected. Do you want to continue?", MsgBoxStyle.YesNo)
        If Ans <> MsgBoxResult.Yes Then Exit Sub

        Dim role As New Roles_Struc

        role = Get_Role_Info(Role_LB.SelectedItem.ToString, False)

        DELETE_FUNC_ROLE(role.Role_Id)
        DELETE_ROLE(role.Role_Id, role.Role_Name)
        DELETE_USERS_ROLE(role.Role_Id)

        ' The caches and both tabs are rebuilt. Setting SelectedIndex to 0 then fires
        ' Role_LB_SelectedValueChanged, which refreshes the checkboxes for the first remaining
        ' role.
        Read_All_Security_Items()
        Load_RoleTab_component("")
        Load_UserRoleTab_component()
        If Role_LB.Items.Count > 0 Then Role_LB.SelectedIndex = 0

        PP.Log_Security_Event(PP.Log_Delete_Role, ADMIN_USER, "SECURITY CONSOLE", role.Role_Name)

        Msg_TB.Text = "Successful: Role deleted."
        Msg_TB.ForeColor = Color.Green

    End Sub


    ''' <summary>
    ''' Compares the checkbox state with the stored function list and writes only the differences,
    ''' one insert or delete per function.
    ''' </summary>
    Private Sub Role_Mod_Btn_Click(sender As Object, e As EventArgs) Handles Role_Mod_Btn.Click
        Dim i As Integer
        Dim changes As Integer = 0
        If Role_LB.SelectedIndex < 0 Then Exit Sub

        ' Passing True to Get_Role_Info yields entries whose Active flag is treated here as the
        ' stored state. Each entry is compared against its control.
        Dim s As Roles_Struc = Get_Role_Info(Role_LB.SelectedItem.ToString, True)
        Dim correction As String = ""
        For i = 0 To s.Functions.Count - 1
            correction = ""
            ' Only ids with a case here can change; ids 3, 4, 5 and 8 have no case, so this
            ' handler never adds or removes them.
            Select Case s.Functions.Item(i).Func_Id
                Case 2
                    If Reprint_CB.Checked = False And s.Functions.Item(i).Active = True Then
                        correction = "DEL"
                    ElseIf Reprint_CB.Checked = True And s.Functions.Item(i).Active = False Then
                        correction = "ADD"
                    End If

                Case 30
                    If MI_Full.Checked = False And s.Functions.Item(i).Active = True Then
                        correction = "DEL"
                    ElseIf MI_Full.Checked = True And s.Functions.Item(i).Active = False Then
                        correction = "ADD"
                    End If

                Case 31
                    If MI_View.Checked = False And s.Functions.Item(i).Active = True Then
                        correction = "DEL"
                    ElseIf MI_View.Checked = True And s.Functions.Item(i).Active = False Then
                        correction = "ADD"
                    End If

                Case 32
                    If MI_Import.Checked = False And s.Functions.Item(i).Active = True Then
                        correction = "DEL"
                    ElseIf MI_Import.Checked = True And s.Functions.Item(i).Active = False Then
                        correction = "ADD"
                    End If

                Case 33
                    If MI_Export.Checked = False And s.Functions.Item(i).Active = True Then
                        correction = "DEL"
                    ElseIf MI_Export.Checked = True And s.Functions.Item(i).Active = False Then
                        correction = "ADD"
                    End If

                Case 34
                    If MI_Print.Checked = False And s.Functions.Item(i).Active = True Then
                        correction = "DEL"
                    ElseIf MI_Print.Checked = True And s.Functions.Item(i).Active = False Then
                        correction = "ADD"
                    End If

                Case 35
                    If MI_Limited.Checked = False And s.Functions.Item(i).Active = True Then
                        correction = "DEL"
                    ElseIf MI_Limited.Checked = True And s.Functions.Item(i).Active = False Then
                        correction = "ADD"
                    End If

                Case 40
                    If DrugDB_Full.Checked = False And s.Functions.Item(i).Active = True Then
                        correction = "DEL"
                    ElseIf DrugDB_Full.Checked = True And s.Functions.Item(i).Active = False Then
                        correction = "ADD"
                    End If

                Case 41
                    If DrugDB_View.Checked = False And s.Functions.Item(i).Active = True Then
                        correction = "DEL"
                    ElseIf DrugDB_View.Checked = True And s.Functions.Item(i).Active = False Then
                        correction = "ADD"
                    End If

                Case 50
                    If Cfg_Full.Checked = False And s.Functions.Item(i).Active = True Then
                        correction = "DEL"
                    ElseIf Cfg_Full.Checked = True And s.Functions.Item(i).Active = False Then
                        correction = "ADD"
                    End If

                Case 51
                    If Cfg_View.Checked = False And s.Functions.Item(i).Active = True Then
                        correction = "DEL"
                    ElseIf Cfg_View.Checked = True And s.Functions.Item(i).Active = False Then
                        correction = "ADD"
                    End If

                Case 6
                    If Security_CB.Checked = False And s.Functions.Item(i).Active = True Then
                        correction = "DEL"
                    ElseIf Security_CB.Checked = True And s.Functions.Item(i).Active = False Then
                        correction = "ADD"
                    End If

                Case 7
                    If Custom_Set_CB.Checked = False And s.Functions.Item(i).Active = True Then
                        correction = "DEL"
                    ElseIf Custom_Set_CB.Checked = True And s.Functions.Item(i).Active = False Then
                        correction = "ADD"
                    End If

                Case 80
                    If Report_Full.Checked = False And s.Functions.Item(i).Active = True Then
                        correction = "DEL"
                    ElseIf Report_Full.Checked = True And s.Functions.Item(i).Active = False Then
                        correction = "ADD"
                    End If

                Case 81
                    If Report_View.Checked = False And s.Functions.Item(i).Active = True Then
                        correction = "DEL"
                    ElseIf Report_View.Checked = True And s.Functions.Item(i).Active = False Then
                        correction = "ADD"
                    End If

                Case 9
                    If Restore_CB.Checked = False And s.Functions.Item(i).Active = True Then
                        correction = "DEL"
                    ElseIf Restore_CB.Checked = True And s.Functions.Item(i).Active = False Then
                        correction = "ADD"
                    End If
            End Select

            If correction = "ADD" Then
                INSERT_FUNC_ROLE(s.Role_Id, s.Functions.Item(i))
                PP.Log_Security_Event(PP.Log_Function_Role_Change, ADMIN_USER, "SECURITY CONSOLE", s.Functions.Item(i).Func_Name & " added to Role " & s.Role_Name)
                changes += 1
            ElseIf correction = "DEL" Then
                REMOVE_FUNC_ROLE(s.Role_Id, s.Functions.Item(i))
                PP.Log_Security_Event(PP.Log_Function_Role_Change, ADMIN_USER, "SECURITY CONSOLE", s.Functions.Item(i).Func_Name & " removed from Role " & s.Role_Name)
                changes += 1
            End If

        Next

        ' Roles are re-read only when at least one row was written; otherwise only "No Changes!"
        ' is shown.
        If changes > 0 Then
            Read_Roles()
            Msg_TB.Text = "Successful : Changes saved."
            Msg_TB.ForeColor = Color.Green
        Else
            Msg_TB.Text = "No Changes!"
            Msg_TB.ForeColor = Color.Green
        End If

    End Sub

    ''' <summary>
    ''' Keeps the add and remove buttons in step with the tree: a user (root) node allows adding a
    ''' role, and a role node allows removing it.
    ''' </summary>
    Sub Set_Buttons()
        If User_TV.SelectedNode Is Nothing Then
            Remove_BTN.Enabled = False
            Add_Role_Btn.Enabled = False
            Exit Sub
        End If

        If User_TV.SelectedNode.Tag = "ROOT" Then
            Remove_BTN.Enabled = False
            Add_Role_Btn.Enabled = True
        Else
            Remove_BTN.Enabled = True
            Add_Role_Btn.Enabled = False
            ' Clearing Role1_LB's selection when a role node is chosen keeps a role from being
            ' added while Add_Role_Btn is disabled.
            Role1_LB.ClearSelected()
        End If
    End Sub

    Private Sub SecurityCenter_Load(sender As Object, e As EventArgs)
        Me.Icon = Common.Get_App_Icon(False)
        Read_All_Security_Items()
        Load_UserTab_component()
        Set_Create_Button()

        ' Cfg1 is filled here first because every control value below is read from it.
        Common.Exec_Load_Common_Config(Cfg1, -1)

        ' The multiple-logon option is shown only when the application's major version is 10 or
        ' higher.
        If My.Application.Info.Version.Major >= 10 Then
            Allow_Multiple_Logon.Visible = True
        Else
            Allow_Multiple_Logon.Visible = False
        End If

        use_tv_cb.Checked = Cfg1.Security_TV_Use
        Auto_Logoff_Delay.Value = Cfg1.Security_Auto_Logoff
        Num_Change.Value = Cfg1.Security_Force_PW_Change
        Num_Chars.Value = Cfg1.Security_Chars
        Num_Lock_Fail.Value = Cfg1.Security_Revoke_Tries
        Num_Previous.Value = Cfg1.Security_No_Reuse_Cnt
        Req_Upper.Checked = Cfg1.Security_Upper_Lower
        Req_Special.Checked = Cfg1.Security_Sepcial_Char
        Req_Number.Checked = Cfg1.Security_Number
        Num_Consec.Value = Cfg1.Security_Consecutive
        Allow_Multiple_Logon.Checked = Cfg1.Security_Double_Logon

        If Cfg1.Security Then
            Use_Security.Checked = True
            PW_GroupBox.Visible = True
        Else
            Use_Security.Checked = False
            PW_GroupBox.Visible = False
        End If


        ' The report date range defaults to the last 365 days, ending today.
        Rpt_From_TimePicker.Value = Today.AddDays(-365)
        Rpt_To_TimePicker.Value = Today


        ' Called directly with no event args so that the dependent controls match the loaded
        ' Use_Security state before the user clicks anything.
        Use_Security_CheckedChanged(Me, Nothing)

    End Sub


    ''' <summary>
    ''' Builds Save_Cfg_Cmds from the controls and then writes it with Save_Config. With security
    ''' on, each setting is compared with its stored and default values; with security off, one
    ''' delete command is queued.
    ''' </summary>
    Private Sub SaveCfg()

        Save_Cfg_Cmds.Clear()
        Compare_Security_Config(Cfg1.Security, "SECURITY USE", Use_Security.Checked.ToString, Default_Config.Common.Security, -99, "")
        If Use_Security.Checked Then
            Compare_Security_Config(Cfg1.Security_TV_Use, "SECURITY TV USE", use_tv_cb.Checked.ToString, Default_Config.Common.Security_TV_Use, -99, "")
            Compare_Security_Config(Cfg1.Security_Auto_Logoff, "SECURITY AUTO_LOGOFF", Auto_Logoff_Delay.Value.ToString, Default_Config.Common.Security_Auto_Logoff, -99, "")
            Compare_Security_Config(Cfg1.Security_Chars, "PASSWORD CHARS", Num_Chars.Value.ToString, Default_Config.Common.Security_Chars, -99, "")
            Compare_Security_Config(Cfg1.Security_Number, "PASSWORD NUMBER", Req_Number.Checked.ToString, Default_Config.Common.Security_Number, -99, "")
            Compare_Security_Config(Cfg1.Security_Sepcial_Char, "PASSWORD SPECIAL", Req_Special.Checked.ToString, Default_Config.Common.Security_Sepcial_Char, -99, "")
            Compare_Security_Config(Cfg1.Security_Upper_Lower, "PASSWORD UPPER LOWER", Req_Upper.Checked.ToString, Default_Config.Common.Security_Upper_Lower, -99, "")
            Compare_Security_Config(Cfg1.Security_Revoke_Tries, "PASSWORD REVOKE TRIES", Num_Lock_Fail.Value, Default_Config.Common.Security_Revoke_Tries, -99, "")
            Compare_Security_Config(Cfg1.Security_Force_PW_Change, "PASSWORD FORCE CHANGE", Num_Change.Value.ToString, Default_Config.Common.Security_Force_PW_Change, -99, "")
            Compare_Security_Config(Cfg1.Security_No_Reuse_Cnt, "PASSWORD NO REUSE", Num_Previous.Value.ToString, Default_Config.Common.Security_No_Reuse_Cnt, -99, "")
            Compare_Security_Config(Cfg1.Security_Double_Logon, "SECURITY DOUBLE LOGON", Allow_Multiple_Logon.Checked.ToString, Default_Config.Common.Security_Double_Logon.ToString, -99, "")
            Compare_Security_Config(Cfg1.Security_Consecutive, "PASSWORD CONSECUTIVE", Num_Consec.Value.ToString, Default_Config.Common.Security_Consecutive, -99, "")
        Else
            Dim wCmd As New Save_Config_Struc
            wCmd.Local_Or_Server = "S"c
            wCmd.Upd_Stmt = ""
            wCmd.Insert_Stmt = ""
            ' The list leaves off its outer quotes because Del_Stmt wraps it in "('" and "')".
            ' This gives IN ('SECURITY AUTO_LOGOFF',...,'PASSWORD CONSECUTIVE'). SECURITY USE and
            ' SECURITY TV USE are not in the list, so those rows are kept.
            wCmd.ITEM = "SECURITY AUTO_LOGOFF','PASSWORD CHARS','PASSWORD NUMBER'," &
            "'PASSWORD SPECIAL','PASSWORD UPPER LOWER','PASSWORD REVOKE TRIES'," &
            "'PASSWORD FORCE CHANGE','PASSWORD NO REUSE','SECURITY DOUBLE LOGON'," &
            "'PASSWORD CONSECUTIVE"
            wCmd.Del_Stmt = "DELETE FROM CMN_CONFIG WHERE ITEM IN ('" & wCmd.ITEM & "')"

            Save_Cfg_Cmds.Add(wCmd)
        End If
        ' One security event is logged for each queued command, so the number of log entries
        ' follows the number of entries in Save_Cfg_Cmds.
        For i = 0 To Save_Cfg_Cmds.Count - 1
            PP.Log_Security_Event(PP.Log_Security_Change, ADMIN_USER, "Password Rules", "Password Rules changed")
        Next
        Save_Config()

    End Sub


    Private Sub User_TV_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles User_TV.AfterSelect
        ' All backgrounds are whitened first, so only the newly selected node keeps the highlight.
        Refresh_Treeview_BackColor(User_TV)
        User_TV.SelectedNode.BackColor = Color.LemonChiffon
        Set_Buttons()
    End Sub


    ''' <summary>
    ''' Returns True unless a check fails. Each failure shows a message, usually moves focus to the
    ''' bad field, and returns False at once.
    ''' </summary>
    Private Function Valid_User_creation() As Boolean
        Valid_User_creation = True

        If Userid2_TB.Text.Trim = "" Then
            MsgBox("Please enter a Logon User Id")
            Userid2_TB.Focus()
            Return False
        ElseIf UserName_TB.Text.Trim = "" Then
            MsgBox("Please enter a User Name")
            UserName_TB.Focus()
            Return False
        ElseIf Userid2_TB.Text.Trim = "Zentaza" Or Userid2_TB.Text.Trim = "ADMIN" Or Userid2_TB.Text.Trim = "Public" Then
            MsgBox("ZENTAZA, ADMIN and Public are reserved. Please enter another Logon User Id. ")
            Userid2_TB.Focus()
            Return False
        Else
            Dim i As Integer
            For i = 0 To Users_lst.Count - 1
                ' A duplicate is found by comparing trimmed ids against every cached user in
                ' Users_lst, so the check uses whatever the last Read_Users loaded.
                If Userid2_TB.Text.Trim = Users_lst(i).Logon_User_Id.Trim Then
                    MsgBox("The User Id already exist. Please enter a valid Logon User Id ")
                    Return False
                End If
            Next
        End If
    End Function


End Class
