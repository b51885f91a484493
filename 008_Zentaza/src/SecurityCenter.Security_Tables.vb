' Keeps in-memory copies of users, roles, user-role links and role-function links in step with the
' SQLite security database, and builds the Users, User Roles and Roles tabs from those copies.
' Read_All_Security_Items refills the lists from the database, while the tab loaders only rebuild
' controls from the lists, so a write has to be followed by a reread before a reload shows it.
' Each database routine opens its own connection through Common.OpenConnection2, runs its SQL and
' closes the connection when done. SQL failures are shown in a message box and not raised to the
' caller.
Imports System.Data.SQLite
Imports Common.SQL_Cls
Partial Public Class SecurityCenter
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Filled by Read_Roles with every ROLES row, each carrying the full function list flagged
    ''' Active or not; Get_Role_Info and the role list boxes read from it.
    ''' </summary>
    Dim Roles_lst As New List(Of Roles_Struc)
    ''' <summary>
    ''' Holds one entry per user-role pair from Read_User_By_Roles, plus one entry with Role_Id 0
    ''' and an empty Role_Name for a user with no roles; Load_UserRoleTab_component builds the tree
    ''' from it.
    ''' </summary>
    Dim User_Roles_lst As New List(Of User_By_Roles_Struc)

    Private Sub Delete_User_BTN_Click(sender As System.Object, e As System.EventArgs) Handles Delete_User_BTN.Click

        Dim RESP As MsgBoxResult
        Dim USER_REC As Users_Struc
        Dim i As Integer
        Dim Found As Boolean = False
        Dim Del_Err As Boolean = False
        Dim Conn As SQL_Connectors

        RESP = MsgBox("WARNING: All roles and permissions will be removed. Do you realy want to delete the User Id?", MsgBoxStyle.YesNo)
        If RESP <> MsgBoxResult.Yes Then
            Exit Sub
        End If


        USER_REC = New Users_Struc
        Reset_User_Struct(USER_REC)
        ' Matches the combo box text against Logon_User_Id. The " Select ..." placeholder matches
        ' no user unless one has that exact logon id, so Found stays False and the handler exits
        ' before touching the database.
        For i = 0 To Users_lst.Count - 1
            If Users_lst(i).Logon_User_Id = ComboBox1.SelectedItem.ToString Then
                USER_REC = Users_lst(i)
                Found = True
                ' The user is dropped from Users_lst and the combo box before the database delete
                ' runs. The reread at the end rebuilds Users_lst from whatever the database then
                ' holds.
                Users_lst.RemoveAt(i)
                Dim j As Integer = ComboBox1.SelectedIndex
                ComboBox1.Items.RemoveAt(j)
                Exit For
            End If
        Next

        If Not Found Then Exit Sub

        ' Remove Roels
        Conn = New SQL_Connectors(1)
        If Common.OpenConnection2(Conn.Conn, SECURITY_DB, True, True) Then

            ' Role links are deleted before the user row. A failure here only sets Del_Err, and
            ' the USERS delete still runs.
            Conn.Cmd.CommandText = "DELETE FROM USER_BY_ROLES "
            Conn.Cmd.CommandText &= "WHERE USER_ID = " & USER_REC.User_Id.ToString
            Try
                Conn.Cmd.ExecuteNonQuery()
            Catch ex As Exception
                Del_Err = True
                MsgBox("Database Error : " & ex.Message)
            End Try

            Conn.Cmd.CommandText = "DELETE FROM USERS "
            Conn.Cmd.CommandText &= "WHERE USER_ID = " & USER_REC.User_Id.ToString
            Try
                Conn.Cmd.ExecuteNonQuery()
            Catch ex As Exception
                Del_Err = True
                MsgBox("Database Error : " & ex.Message)
            End Try

            Conn.Conn.Close()
        End If


        ' Reloads users, links and roles from the database and rebuilds the User Roles tree, so a
        ' user whose delete failed appears there again.
        Read_All_Security_Items()
        Load_UserRoleTab_component()
        ' The event is logged and the success message shown only when neither DELETE raised.
        ' UserName_TB is read for the log before it is cleared below.
        If Not Del_Err Then
            PP.Log_Security_Event(PP.Log_Delete_User, ADMIN_USER, "SECURITY CONSOLE", UserName_TB.Text)
            Msg_TB.Text = "User Deleted successfully"
        End If
        UserName_TB.Text = ""
        Email_TB.Text = ""
        Conn.Dispose()
    End Sub

    ''' <summary>
    ''' Removes only the ROLES row with the given id. The role's FUNCTION_BY_ROLES and USER_BY_ROLES
    ''' rows are removed separately by DELETE_FUNC_ROLE and DELETE_USERS_ROLE. rId is passed ByRef
    ''' but is not changed.
    ''' </summary>
    Private Sub DELETE_ROLE(ByRef rId As Integer, Role_Name As String)

        Dim Conn As SQL_Connectors
        Conn = New SQL_Connectors(1)

        If Common.OpenConnection2(Conn.Conn, SECURITY_DB, True, True) Then

            Conn.Cmd.CommandText = "DELETE FROM ROLES "
            Conn.Cmd.CommandText &= "WHERE ROLE_ID = " & rId.ToString
            Try
                Conn.Cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Database Error : " & ex.Message)
            End Try
            Conn.Conn.Close()
        End If
        Conn.Dispose()

    End Sub

    ''' <summary>
    ''' Removes every function link of the role, so the role has no functions until INSERT_FUNC_ROLE
    ''' adds some.
    ''' </summary>
    Private Sub DELETE_FUNC_ROLE(ByRef rId As Integer)

        Dim Conn As SQL_Connectors
        Conn = New SQL_Connectors(1)

        If Common.OpenConnection2(Conn.Conn, SECURITY_DB, True, True) Then

            Conn.Cmd.CommandText = "DELETE FROM FUNCTION_BY_ROLES "
            Conn.Cmd.CommandText &= "WHERE ROLE_ID = " & rId.ToString
            Try
                Conn.Cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Database Error : " & ex.Message)
            End Try
            Conn.Conn.Close()
        End If
        Conn.Dispose()

    End Sub

    ''' <summary>
    ''' Takes the role away from every user that holds it.
    ''' </summary>
    Private Sub DELETE_USERS_ROLE(ByRef rId As Integer)

        Dim Conn As SQL_Connectors
        Conn = New SQL_Connectors(1)

        If Common.OpenConnection2(Conn.Conn, SECURITY_DB, True, True) Then

            Conn.Cmd.CommandText = "DELETE FROM USER_BY_ROLES "
            Conn.Cmd.CommandText &= "WHERE ROLE_ID = " & rId.ToString
            Try
                Conn.Cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Database Error : " & ex.Message)
            End Try
            Conn.Conn.Close()
        End If
        Conn.Dispose()

    End Sub

    ''' <summary>
    ''' Copies the role whose Role_Name equals strName exactly from Roles_lst. If several roles
    ''' match, the last one wins, and if none does, the record keeps whatever Reset_Role_Struct put
    ''' in it. Functions becomes a new list holding only entries with Active True, or every entry
    ''' when All_Functions is True. For a role linked to functions 2 and 5 out of 1 to 5, the
    ''' default call returns two entries and All_Functions returns five.
    ''' </summary>
    Private Function Get_Role_Info(strName As String, Optional All_Functions As Boolean = False) As Roles_Struc

        Dim i As Integer
        Dim j As Integer
        Dim Role_Rec As New Roles_Struc

        Reset_Role_Struct(Role_Rec)
        For i = 0 To Roles_lst.Count - 1
            If Roles_lst(i).Role_Name = strName Then
                Role_Rec.Role_Id = Roles_lst(i).Role_Id
                Role_Rec.Role_Name = Roles_lst(i).Role_Name
                Role_Rec.Keep_Flg = Roles_lst(i).Keep_Flg
                Role_Rec.Last_Tmst = Roles_lst(i).Last_Tmst
                Role_Rec.Userid = Roles_lst(i).Userid
                Role_Rec.Functions = New List(Of Function_By_Roles_Struc)
                For j = 0 To Roles_lst(i).Functions.Count - 1
                    If Roles_lst(i).Functions(j).Active = True Or All_Functions = True Then
                        Role_Rec.Functions.Add(Roles_lst(i).Functions(j))
                    End If
                Next
            End If
        Next

        Return Role_Rec

    End Function

    ''' <summary>
    ''' Looks the user up by User_Name, not Logon_User_Id. The last match wins, and an unmatched
    ''' name returns the record as left by Reset_User_Struct.
    ''' </summary>
    Private Function Get_User_Info(str As String) As Users_Struc
        Dim i As Integer
        Dim User_Struc_Rec As New Users_Struc

        Reset_User_Struct(User_Struc_Rec)
        For i = 0 To Users_lst.Count - 1
            If Users_lst(i).User_Name = str Then
                User_Struc_Rec.User_Id = Users_lst(i).User_Id
                User_Struc_Rec.User_Name = Users_lst(i).User_Name
                User_Struc_Rec.Logon_User_Id = Users_lst(i).Logon_User_Id
                User_Struc_Rec.New_Flg = Users_lst(i).New_Flg
                User_Struc_Rec.Keep_Flg = Users_lst(i).Keep_Flg
                User_Struc_Rec.Password = Users_lst(i).Password
                User_Struc_Rec.Email_addr = Users_lst(i).Email_addr
                User_Struc_Rec.Last_Tmst = Users_lst(i).Last_Tmst
                User_Struc_Rec.Mod_Userid = Users_lst(i).Mod_Userid
            End If
        Next
        Return User_Struc_Rec
    End Function

    ''' <summary>
    ''' Refills Users_lst, User_Roles_lst and Roles_lst from the database, each through its own
    ''' connection.
    ''' </summary>
    Private Sub Read_All_Security_Items()


        Read_Users()
        Read_User_By_Roles()
        Read_Roles()



    End Sub

    ''' <summary>
    ''' Reads only users whose KEEP_FLG is 'N'.
    ''' </summary>
    Private Sub Read_Users()

        Dim User_Rec As Users_Struc
        Dim Conn As SQL_Connectors
        Conn = New SQL_Connectors(1)

        If Common.OpenConnection2(Conn.Conn, SECURITY_DB, True, True) Then

            Conn.Cmd.CommandText = "SELECT USER_ID, LOGON_USER_ID, USER_NAME, PASSWORD, NEW_FLG, LAST_TMST, "
            Conn.Cmd.CommandText &= "MOD_USERID, KEEP_FLG, EMAIL_ADDR "
            Conn.Cmd.CommandText &= "FROM USERS "
            Conn.Cmd.CommandText &= "WHERE KEEP_FLG = 'N' "

            Try
                Conn.Rdr = Conn.Cmd.ExecuteReader()
                User_Rec = New Users_Struc
                ' The list is cleared only after ExecuteReader succeeds, so a failed query leaves
                ' the previous contents in place.
                Users_lst.Clear()
                While Conn.Rdr.Read()
                    User_Rec.User_Id = Conn.Rdr.Item(0)
                    User_Rec.Logon_User_Id = Conn.Rdr.Item(1).ToString
                    User_Rec.User_Name = Conn.Rdr.Item(2).ToString
                    User_Rec.Password = Conn.Rdr.Item(3).ToString
                    User_Rec.New_Flg = Conn.Rdr.Item(4).ToString
                    User_Rec.Last_Tmst = Conn.Rdr.Item(5).ToString
                    User_Rec.Mod_Userid = Conn.Rdr.Item(6).ToString
                    User_Rec.Keep_Flg = Conn.Rdr.Item(7).ToString
                    User_Rec.Email_addr = Conn.Rdr.Item(8).ToString
                    Users_lst.Add(User_Rec)
                End While
                Conn.Rdr.Close()

            Catch ex As Exception
                MsgBox("Database Error : " & ex.Message)
            End Try
            Conn.Conn.Close()
        End If
        Conn.Dispose()

    End Sub

    ''' <summary>
    ''' Unlike Read_Users, this applies no KEEP_FLG filter, so every ROLES row is loaded.
    ''' </summary>
    Private Sub Read_Roles()

        Dim Role_Rec As Roles_Struc
        Dim Conn As SQL_Connectors

        Conn = New SQL_Connectors(1)

        If Common.OpenConnection2(Conn.Conn, SECURITY_DB, True, True) Then

            Conn.Cmd.CommandText = "SELECT ROLE_ID, ROLE_NAME, KEEP_FLG, LAST_TMST, USERID FROM ROLES "

            Try
                Conn.Rdr = Conn.Cmd.ExecuteReader()
                Role_Rec = New Roles_Struc
                Roles_lst.Clear()
                While Conn.Rdr.Read()
                    Role_Rec.Role_Id = Conn.Rdr.Item(0)
                    Role_Rec.Role_Name = Conn.Rdr.Item(1).ToString
                    Role_Rec.Keep_Flg = Conn.Rdr.Item(2).ToString
                    Role_Rec.Last_Tmst = Conn.Rdr.Item(3).ToString
                    Role_Rec.Userid = Conn.Rdr.Item(4).ToString
                    ' Each role gets its own new Functions list, which the per-role query below
                    ' fills.
                    Role_Rec.Functions = New List(Of Function_By_Roles_Struc)
                    Roles_lst.Add(Role_Rec)

                End While
                Conn.Rdr.Close()

            Catch ex As Exception
                MsgBox("Database Error : " & ex.Message)
            End Try

            Dim Func_Rec As Function_By_Roles_Struc
            Dim i As Integer

            ' Runs one query per role. The first SELECT returns the functions linked to the role,
            ' tagged 'YES', and the second returns every other function, tagged 'NO', so each role
            ' lists all functions. For functions 1, 2 and 3 with only 2 linked to role 101, the
            ' rows are (2, 'YES'), (1, 'NO') and (3, 'NO').
            For i = 0 To Roles_lst.Count - 1

                ' we are reading functions alloted to that role
                Conn.Cmd.CommandText = "  SELECT T1.FUNC_ID, T2.FUNC_NAME, 'YES'"
                Conn.Cmd.CommandText &= " FROM FUNCTION_BY_ROLES T1, FUNCTIONS T2"
                Conn.Cmd.CommandText &= " WHERE T1.FUNC_ID = T2.FUNC_ID "
                Conn.Cmd.CommandText &= " AND T1.ROLE_ID = " & Roles_lst(i).Role_Id.ToString
                Conn.Cmd.CommandText &= " UNION "
                Conn.Cmd.CommandText &= " SELECT FUNC_ID, FUNC_NAME, 'NO'"
                Conn.Cmd.CommandText &= " FROM FUNCTIONS T3 WHERE NOT EXISTS "
                Conn.Cmd.CommandText &= " (SELECT FUNC_ID FROM FUNCTION_BY_ROLES T4"
                Conn.Cmd.CommandText &= " WHERE T3.FUNC_ID = T4.FUNC_ID AND"
                Conn.Cmd.CommandText &= " T4.ROLE_ID = " & Roles_lst(i).Role_Id.ToString
                Conn.Cmd.CommandText &= ")"

                Try
                    Conn.Rdr = Conn.Cmd.ExecuteReader()
                    While Conn.Rdr.Read()

                        Func_Rec.Func_Id = Conn.Rdr.Item(0)
                        Func_Rec.Func_Name = Conn.Rdr.Item(1)
                        ' Active is True only for rows from the linked half of the UNION.
                        Func_Rec.Active = (Conn.Rdr.Item(2) = "YES")
                        Roles_lst(i).Functions.Add(Func_Rec)

                    End While
                    Conn.Rdr.Close()

                Catch ex As Exception
                    MsgBox("Database Error : " & ex.Message)
                End Try
            Next

            Conn.Conn.Close()


        End If
        Conn.Dispose()

    End Sub

    ''' <summary>
    ''' The LEFT JOINs keep users that have no role. Such a user yields one row whose ROLE_ID is
    ''' NULL, while a user with two roles yields two rows.
    ''' </summary>
    Private Sub Read_User_By_Roles()
        Dim Conn As SQL_Connectors
        Dim User_Roles_Rec As User_By_Roles_Struc


        Conn = New SQL_Connectors(1)

        If Common.OpenConnection2(Conn.Conn, SECURITY_DB, True, True) Then

            Conn.Cmd.CommandText = "SELECT A.USER_ID, B.ROLE_ID, A.LOGON_USER_ID, A.USER_NAME, C.ROLE_NAME "
            Conn.Cmd.CommandText &= "FROM USERS A LEFT JOIN USER_BY_ROLES B ON A.USER_ID = B.USER_ID "
            Conn.Cmd.CommandText &= "LEFT JOIN ROLES C ON B.ROLE_ID = C.ROLE_ID "
            Conn.Cmd.CommandText &= "WHERE A.KEEP_FLG = 'N' "

            Try
                Conn.Rdr = Conn.Cmd.ExecuteReader()
                User_Roles_Rec = New User_By_Roles_Struc
                User_Roles_lst.Clear()
                While Conn.Rdr.Read()
                    User_Roles_Rec.User_Id = Conn.Rdr.Item(0)
                    ' A NULL ROLE_ID becomes an empty string through ToString, so those rows get
                    ' Role_Id 0 and an empty Role_Name. Load_UserRoleTab_component then adds the
                    ' user node with no child.
                    If Conn.Rdr.Item(1).ToString.Trim.Length > 0 Then
                        User_Roles_Rec.Role_Id = Conn.Rdr.Item(1)
                        User_Roles_Rec.Role_Name = Conn.Rdr.Item(4).ToString
                    Else
                        User_Roles_Rec.Role_Id = 0
                        User_Roles_Rec.Role_Name = ""
                    End If
                    User_Roles_Rec.Logon_User_Id = Conn.Rdr.Item(2).ToString
                    User_Roles_Rec.User_Name = Conn.Rdr.Item(3).ToString

                    User_Roles_lst.Add(User_Roles_Rec)

                End While
                Conn.Rdr.Close()

            Catch ex As Exception
                MsgBox("Database Error : " & ex.Message)
            End Try

            Conn.Conn.Close()
        End If
        Conn.Dispose()


    End Sub

    ''' <summary>
    ''' Links one function to a role. LAST_TMST is stamped with the local time as yyyy-MM-dd HH:mm,
    ''' and USERID is set to the logged-on user's logon id through a parameter.
    ''' </summary>
    Private Sub INSERT_FUNC_ROLE(ByRef Role_ID As Integer, itm As Function_By_Roles_Struc)
        Dim Cur_DT As String
        Dim Conn As SQL_Connectors

        Cur_DT = Format(Date.Now(), "yyyy-MM-dd HH:mm")
        Conn = New SQL_Connectors(1)
        If Common.OpenConnection2(Conn.Conn, SECURITY_DB, True, True) Then

            Conn.Cmd.CommandText = "INSERT INTO FUNCTION_BY_ROLES (ROLE_ID, FUNC_ID, LAST_TMST, USERID) "
            Conn.Cmd.CommandText &= "VALUES( " & Role_ID.ToString & "," & itm.Func_Id.ToString & ",'"
            Conn.Cmd.CommandText &= Cur_DT & "',@USERID)"
            Conn.Cmd.Parameters.AddWithValue("@USERID", pUserProfile.Logon_User_Id)

            Try
                Conn.Cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Database Error : " & ex.Message)
            End Try


            Conn.Conn.Close()
        End If
        Conn.Dispose()
    End Sub

    ''' <summary>
    ''' Removes the single link for this role and function; the role's other functions are
    ''' untouched.
    ''' </summary>
    Private Sub REMOVE_FUNC_ROLE(ByRef Role_ID As Integer, itm As Function_By_Roles_Struc)
        Dim Cur_DT As String
        Dim Conn As SQL_Connectors

        Cur_DT = Format(Date.Now(), "yyyy-MM-dd HH:mm")
        Conn = New SQL_Connectors(1)
        If Common.OpenConnection2(Conn.Conn, SECURITY_DB, True, True) Then

            Conn.Cmd.CommandText = "DELETE FROM FUNCTION_BY_ROLES WHERE ROLE_ID  = " & Role_ID.ToString & " AND FUNC_ID = " & itm.Func_Id.ToString
            Try
                Conn.Cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Database Error : " & ex.Message)
            End Try

            Conn.Conn.Close()
        End If
        Conn.Dispose()
    End Sub


    ''' <summary>
    ''' Returns the index of the top-level node tagged ROOT whose text equals strName exactly, or
    ''' -1. The caller passes the padded label, so the padding must match the text the node was
    ''' created with.
    ''' </summary>
    Private Function IsTreeNodeExist(strName As String) As Integer
        Dim Nd As TreeNode
        Dim RetIndex As Integer

        RetIndex = -1
        For Each Nd In User_TV.Nodes
            If Nd.Tag.ToString = "ROOT" And Nd.Text = strName Then
                RetIndex = Nd.Index
                Exit For
            End If
        Next

        Return RetIndex

    End Function

    ''' <summary>
    ''' The placeholder is added first and reselected after sorting, so no user is selected after a
    ''' reload.
    ''' </summary>
    Private Sub Load_UserTab_component()

        ' Add Users

        ComboBox1.Items.Clear()

        ComboBox1.Items.Add(" Select ...")

        For i = 0 To Users_lst.Count - 1
            ComboBox1.Items.Add(Users_lst(i).Logon_User_Id)
        Next
        ComboBox1.Sorted = True
        ComboBox1.SelectedItem = " Select ..."
    End Sub

    Private Sub Load_UserRoleTab_component()

        Dim FirstLevelNode As TreeNode
        Dim SecondLevelNode As TreeNode
        Dim index As Integer
        Dim strSearch As String

        ' Load all Roles 
        Role1_LB.Items.Clear()
        For i = 0 To Roles_lst.Count - 1
            Role1_LB.Items.Add(Roles_lst(i).Role_Name)
        Next
        Role1_LB.Sorted = True

        ' Sorting stays off while nodes are added, so a newly added root is the last node and
        ' Count - 1 is its index. Sorting is switched on only after the tree is built.
        User_TV.Nodes.Clear()
        User_TV.Sorted = False

        For i = 0 To User_Roles_lst.Count - 1
            ' The root label is the user name, two spaces and the logon id in parentheses, padded
            ' with spaces to 60 characters. A user named Ann with logon ann01 gives "Ann  (ann01)"
            ' followed by 48 spaces. Rows for the same user produce the same label, so that user's
            ' roles collect under one root.
            strSearch = (User_Roles_lst(i).User_Name.ToString & "  (" & User_Roles_lst(i).Logon_User_Id.ToString & ")").PadRight(60)
            index = IsTreeNodeExist(strSearch)
            If index = -1 Then
                FirstLevelNode = New TreeNode(strSearch)
                FirstLevelNode.Tag = "ROOT"
                FirstLevelNode.ForeColor = Drawing.Color.DarkBlue
                User_TV.Nodes.Add(FirstLevelNode)
                FirstLevelNode.NodeFont = New Font("Calibri", 11, FontStyle.Bold)
                index = User_TV.Nodes.Count - 1
            End If
            ' Rows with an empty Role_Name come from users without roles and add no child node.
            If User_Roles_lst(i).Role_Name <> "" Then

                SecondLevelNode = New TreeNode(User_Roles_lst(i).Role_Name.ToString)
                User_TV.Nodes(index).Nodes.Add(SecondLevelNode)
            End If
        Next

        User_TV.Sorted = True
        User_TV.Sort()
        User_TV.CollapseAll()

        ' Both buttons start disabled after each rebuild.
        Remove_BTN.Enabled = False
        Add_Role_Btn.Enabled = False

    End Sub

    ''' <summary>
    ''' Rebuilds the Roles tab from Roles_lst. When Cur_Role is given, assigning it to Role_LB.Text
    ''' selects the list item with that text.
    ''' </summary>
    Private Sub Load_RoleTab_component(Optional Cur_Role As String = "")

        ' Load Tab with current information                    
        Role_LB.Items.Clear()
        For i = 0 To Roles_lst.Count - 1
            Role_LB.Items.Add(Roles_lst(i).Role_Name)
        Next

        Reset_Function_CB()

        Role_LB.Sorted = True

        'Reset Role Added Textbox
        New_Role_TB.Text = ""

        'Disable Remove Role Button
        Remove_Role_Btn.Enabled = False

        If Cur_Role.Trim.Length > 0 Then Role_LB.Text = Cur_Role

    End Sub

    Private Sub New_Role_Btn_Click(sender As System.Object, e As System.EventArgs) Handles New_Role_Btn.Click

        Dim Cur_DT As String
        Dim Conn As SQL_Connectors
        Dim NewRole As Integer

        Cur_DT = Format(Date.Now(), "yyyy-MM-dd HH:mm")

        ' A role is created only when Valid_New_Role returns True.
        If Valid_New_Role() Then
            Conn = New SQL_Connectors(1)
            NewRole = 0
            If Common.OpenConnection2(Conn.Conn, SECURITY_DB, True, True) Then

                Conn.Cmd.CommandText = "SELECT MAX(ROLE_ID) FROM ROLES "

                Try
                    ' The new id is one above the larger of the current maximum and 100. An empty
                    ' ROLES table, where MAX is NULL, gives 101; a maximum of 105 gives 106; a
                    ' maximum of 40 gives 101.
                    Dim MaxId As Object = Conn.Cmd.ExecuteScalar()
                    If Not IsDBNull(MaxId) Then NewRole = MaxId
                    If NewRole < 100 Then NewRole = 100
                    NewRole += 1
                Catch ex As Exception
                    MsgBox("Database Error : " & ex.Message)
                End Try

                Conn.Cmd.CommandText = "INSERT INTO ROLES (ROLE_ID, ROLE_NAME, KEEP_FLG, LAST_TMST, USERID) "
                Conn.Cmd.CommandText &= "VALUES(" & NewRole.ToString & ",@ROLE_NAME,'N'"
                Conn.Cmd.CommandText &= ",'" & Cur_DT & "',@USERID)"
                ' The role name is stored upper-cased, and the same upper-cased text is later
                ' passed to Load_RoleTab_component to select the new role.
                Conn.Cmd.Parameters.AddWithValue("@ROLE_NAME", New_Role_TB.Text.ToUpper.ToString)
                Conn.Cmd.Parameters.AddWithValue("@USERID", pUserProfile.Logon_User_Id)

                Try
                    Conn.Cmd.ExecuteNonQuery()
                    Conn.Conn.Close()
                Catch ex As Exception
                    MsgBox("Database Error : " & ex.Message)
                    Conn.Conn.Close()
                    Conn.Dispose()
                    Exit Sub
                End Try
                Conn.Dispose()
            End If


            Read_All_Security_Items()
            ' The log entry reads New_Role_TB.Text, so it has to come before Load_RoleTab_component
            ' clears the text box.
            PP.Log_Security_Event(PP.Log_New_Role, ADMIN_USER, "SECURITY CONSOLE", New_Role_TB.Text)
            ' The argument is evaluated before Load_RoleTab_component clears New_Role_TB, so the
            ' new name still reaches it.
            Load_RoleTab_component(New_Role_TB.Text.ToUpper.ToString)
            Load_UserRoleTab_component()
            New_Role_TB.Text = ""
            Msg_TB.Text = "Successful: Role Created. Please select Functions to assign."

        End If
    End Sub

    Private Sub Main_TabContol_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Main_TabContol.SelectedIndexChanged

        ' On selection, each tab rebuilds its controls from the in-memory lists; no database read
        ' happens here.
        If Main_TabContol.SelectedTab.Name = "USERS" Then
            Load_UserTab_component()
        ElseIf Main_TabContol.SelectedTab.Name = "USER_ROLE" Then
            Load_UserRoleTab_component()
        ElseIf Main_TabContol.SelectedTab.Name = "ROLES" Then
            Load_RoleTab_component()
            ' Index 0 is selected only when Role_LB holds at least one role.
            If Role_LB.Items.Count > 0 Then Role_LB.SelectedIndex = 0
        End If
        Msg_TB.Text = ""
    End Sub


End Class
