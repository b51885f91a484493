' A Windows Forms security console that creates users, assigns roles to them and holds the form
' open until an admin-capable user exists. Each write handler runs the same way: validate the
' input, open its own connection to the security SQLite database, run a parameterized command,
' then close and dispose it. After that it refreshes the tree, lists and message box, and calls
' Log_Security_Event with ADMIN_USER. The combo-box handler fills the user fields from Users_lst.
Imports System.Data.SQLite
Imports Zentaza.Common
Imports Zentaza.Common.SQL_Cls


Partial Public Class SecurityCenter
    Inherits System.Windows.Forms.Form
    Dim Cfg1 As Non_SQL.Common_Config_Struc

    ''' <summary>
    ''' Declared WithEvents so that Handles clauses can bind to these controls' events.
    ''' </summary>
    Friend WithEvents Custom_Set_CB As System.Windows.Forms.CheckBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Num_Consec As System.Windows.Forms.NumericUpDown
    Friend WithEvents Restore_CB As System.Windows.Forms.CheckBox
    Friend WithEvents Video_Security As System.Windows.Forms.PictureBox
    Friend WithEvents use_tv_cb As System.Windows.Forms.CheckBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents MI_Print As System.Windows.Forms.CheckBox
    Friend WithEvents Cfg_GB As System.Windows.Forms.GroupBox
    Friend WithEvents Cfg_Full As System.Windows.Forms.RadioButton
    Friend WithEvents Cfg_View As System.Windows.Forms.RadioButton
    Friend WithEvents Report_GB As System.Windows.Forms.GroupBox
    Friend WithEvents Report_Full As System.Windows.Forms.RadioButton
    Friend WithEvents Report_View As System.Windows.Forms.RadioButton
    Friend WithEvents MI_GB As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents MI_Full As System.Windows.Forms.RadioButton
    Friend WithEvents MI_View As System.Windows.Forms.RadioButton
    Friend WithEvents MI_Export As System.Windows.Forms.CheckBox
    Friend WithEvents MI_Import As System.Windows.Forms.CheckBox
    Friend WithEvents Cfg_No As System.Windows.Forms.RadioButton
    Friend WithEvents Report_No As System.Windows.Forms.RadioButton
    Friend WithEvents MI_No As System.Windows.Forms.RadioButton
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents DrugDB_GB As System.Windows.Forms.GroupBox
    Friend WithEvents DrugDB_No As System.Windows.Forms.RadioButton
    Friend WithEvents DrugDB_Full As System.Windows.Forms.RadioButton
    Friend WithEvents DrugDB_View As System.Windows.Forms.RadioButton
    Friend WithEvents MI_Limited As System.Windows.Forms.RadioButton
    Friend WithEvents LOGS As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox_Period As System.Windows.Forms.GroupBox
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents Rpt_From_TimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents Rpt_To_TimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox_Rpt As System.Windows.Forms.GroupBox
    Friend WithEvents Rpt_Inactive_Users As System.Windows.Forms.RadioButton
    Friend WithEvents Rpt_Access_Revoked As System.Windows.Forms.RadioButton
    Friend WithEvents Rpt_Logon_Errors As System.Windows.Forms.RadioButton
    Friend WithEvents Rpt_Security_Activity As System.Windows.Forms.RadioButton
    Friend WithEvents Rpt_User_Activity As System.Windows.Forms.RadioButton
    Friend WithEvents Rpt_Show_Btn As System.Windows.Forms.Button
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Searched by the ComboBox1 handler, which matches on the trimmed Logon_User_Id of each entry.
    ''' </summary>
    Private Users_lst As New List(Of Users_Struc)
    Private PP As New Common.UserProfile
    ''' <summary>
    ''' Passed as the acting-user argument to every Log_Security_Event call in this class.
    ''' </summary>
    Public ADMIN_USER As Integer

    Private Sub Add_Role_Btn_Click(sender As Object, e As EventArgs) Handles Add_Role_Btn.Click
        ' Minute precision; the yyyy-MM-dd HH:mm layout makes the stored text sort in time order.
        Dim updateTime As String = Format(Date.Now, "yyyy-MM-dd HH:mm")

        Msg_TB.Text = ""
        If Not Valid_Add_Role() Then Exit Sub

        Dim Values() As String = New String(2) {}
        ' The lookup key is the node text before the first "(", trimmed. If the text has no "(",
        ' the whole text is used.
        Values = Split(User_TV.SelectedNode.Text, "(")
        Dim U_Rec = Get_User_Info(Values(0).Trim)
        Dim R1_Rec = Get_Role_Info(Role1_LB.SelectedItem.ToString, False)
        ' The plain And evaluates both sides. The row is written only when both lookups returned a
        ' positive id; otherwise the message at the Else is shown.
        If R1_Rec.Role_Id > 0 And U_Rec.User_Id > 0 Then
            Dim D1 As New SQL_Cls.SQL_Connectors(1)
            If Common.OpenConnection2(D1.Conn, SQL_Cls.SECURITY_DB, True, True) Then
                D1.Cmd.CommandText = "INSERT INTO USER_BY_ROLES ( USER_ID, ROLE_ID, LAST_TMST, USERID) VALUES("
                D1.Cmd.CommandText &= "@USER_ID,@ROLE_ID,"
                D1.Cmd.CommandText &= "@LAST_TMST,@USERID)"
                D1.Cmd.Parameters.AddWithValue("@USER_ID", U_Rec.User_Id)
                D1.Cmd.Parameters.AddWithValue("@ROLE_ID", R1_Rec.Role_Id)
                D1.Cmd.Parameters.AddWithValue("@LAST_TMST", updateTime)
                D1.Cmd.Parameters.AddWithValue("@USERID", pUserProfile.Logon_User_Id)
                ' On an insert failure the connection is closed and disposed before exiting, so no
                ' tree node is added, nothing is refreshed and no event is logged.
                Try
                    D1.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox("Database Error : " & ex.Message)
                    D1.Conn.Close()
                    D1.Dispose()
                    Exit Sub
                End Try
                D1.Conn.Close()
            End If
            D1.Dispose()

            ' TreeView:  Display the new added roles
            Dim Role1 As New TreeNode(R1_Rec.Role_Name.ToString)
            ' The new role node is appended directly under the selected user node, so the tree
            ' shows the insert without being rebuilt.
            User_TV.SelectedNode.Nodes.Add(Role1)
            User_TV.SelectedNode.Expand()

            ' Show Success Message and refresh the roles
            Msg_TB.Text = "Successful: Role Added."
            Msg_TB.ForeColor = Color.Green
            ' Roles are reloaded before user-role links.
            Read_Roles()
            Read_User_By_Roles()

            ' Log Event
            PP.Log_Security_Event(PP.Log_User_Roles, ADMIN_USER, "SECURITY CONSOLE", R1_Rec.Role_Name & "Added to User " & U_Rec.User_Name)
        Else
            MsgBox("Error: Can't retrieve Role Id or User Id")
        End If
    End Sub
    ''' <summary>
    ''' Userid2_TB is cleared on every selection. Index 0 clears the name and email fields.
    ''' </summary>
    Private Sub ComboBox1_SelectedValueChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedValueChanged
        Userid2_TB.Text = ""
        If ComboBox1.SelectedIndex = 0 Then
            UserName_TB.Text = ""
            Email_TB.Text = ""
        Else
            ' Only the first user whose trimmed logon id equals the combo text is used. If none
            ' matches, the name and email fields keep their previous values.
            For i As Integer = 0 To Users_lst.Count - 1
                If ComboBox1.Text = Users_lst(i).Logon_User_Id.Trim Then
                    UserName_TB.Text = Users_lst(i).User_Name
                    Email_TB.Text = Users_lst(i).Email_addr
                    Exit For
                End If
            Next
        End If
    End Sub
    Private Sub Close_Btn_Click(sender As Object, e As EventArgs) Handles Close_Btn.Click
        ' The configuration is saved before the admin check, so it is saved even when closing is
        ' refused.
        SaveCfg()
        If Use_Security.Checked Then
            ' Verify that there is at least one user id with Configuration security role and Logon role.
            ' If not show message then reload the configuration
            If Validate_Admin_UserId() Then
                Me.Close()
            Else
                MsgBox("You need to assign at least one user id with the Logon, Configuration and Manage Security role before leaving.", vbInformation)
                ' The form stays open in this branch. The user must assign the roles and press
                ' Close again.
                ReLoad_Config(Curr_Cfg_No)
            End If
        Else
            Me.Close()
        End If
    End Sub
    Private Sub Create_User_Btn_Click(sender As Object, e As EventArgs) Handles Create_User_Btn.Click
        Dim updateTime As String = Format(Date.Now, "yyyy-MM-dd HH:mm")
        ' If validation fails, nothing is opened or written.
        If Not Valid_User_creation() Then Exit Sub

        Dim D1 As New SQL_Cls.SQL_Connectors(1)
        Dim User_Id As Integer : User_Id = 0
        If Common.OpenConnection2(D1.Conn, SQL_Cls.SECURITY_DB, True, True) Then
            ' A new user id is one more than the current maximum, with a floor applied below.
            D1.Cmd.CommandText = "SELECT MAX(USER_ID) FROM USERS "
            Try
                Dim Max_Obj As Object = D1.Cmd.ExecuteScalar
                ' MAX returns DBNull when USERS is empty. That leaves User_Id at 0.
                If Max_Obj IsNot Nothing AndAlso Not IsDBNull(Max_Obj) Then User_Id = CInt(Max_Obj)
                ' Ids start at 101. An empty table or a maximum of 42 becomes 100 and then 101,
                ' while a maximum of 250 gives 251.
                If User_Id < 100 Then User_Id = 100
                User_Id = User_Id + 1
            Catch ex As Exception
                MsgBox("Database Error : " & ex.Message)
            End Try
            ' NEW_FLG is fixed at 'Y' and KEEP_FLG at 'N' as SQL literals, not parameters.
            D1.Cmd.CommandText = "INSERT INTO USERS (USER_ID, LOGON_USER_ID, USER_NAME, PASSWORD, NEW_FLG, KEEP_FLG, EMAIL_ADDR, LAST_TMST, MOD_USERID) VALUES("
            D1.Cmd.CommandText &= "@USER_ID,@LOGON_USER_ID,"
            D1.Cmd.CommandText &= "@USER_NAME,@PASSWORD,'Y','N',"
            D1.Cmd.CommandText &= "@EMAIL_ADDR,@LAST_TMST,"
            D1.Cmd.CommandText &= "@MOD_USERID)"
            D1.Cmd.Parameters.AddWithValue("@USER_ID", User_Id)
            D1.Cmd.Parameters.AddWithValue("@LOGON_USER_ID", Userid2_TB.Text)
            D1.Cmd.Parameters.AddWithValue("@USER_NAME", UserName_TB.Text)
            ' The initial password is the logon id text, as the success message at the end tells
            ' the operator.
            D1.Cmd.Parameters.AddWithValue("@PASSWORD", Userid2_TB.Text)
            D1.Cmd.Parameters.AddWithValue("@EMAIL_ADDR", Email_TB.Text)
            D1.Cmd.Parameters.AddWithValue("@LAST_TMST", updateTime)
            D1.Cmd.Parameters.AddWithValue("@MOD_USERID", pUserProfile.Logon_User_Id)
            ' On failure the connection is closed and disposed and the handler exits before any
            ' refresh or logging.
            Try
                D1.Cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Database Error : " & ex.Message)
                D1.Conn.Close()
                D1.Dispose()
                Exit Sub
            End Try
            D1.Conn.Close()
        End If

        ' Refresh the Users listview and treeview. Load_UserTab_component clears UserName_TB, so
        ' the name for the log entry is read first.
        Dim New_User_Name As String = UserName_TB.Text
        ' All security items are re-read before the user and user-role tabs are rebuilt from them.
        Read_All_Security_Items()
        Load_UserTab_component()
        Load_UserRoleTab_component()

        ' Pass success message and clear all input fields
        Userid2_TB.Text = ""
        UserName_TB.Text = ""
        Email_TB.Text = ""
        ' The message stays visible after the input fields are cleared.
        Msg_TB.Text = "Successful: User Id Created. Note that the Password is the same as the Logon ID for first attempt. "
        Msg_TB.ForeColor = Color.Green

        ' Log Event
        PP.Log_Security_Event(PP.Log_New_User, ADMIN_USER, "SECURITY CONSOLE", New_User_Name)
        ' Users are re-read again after the event is logged.
        Read_Users()

        ' D1 is disposed here, after the refresh and logging, on the paths that did not exit
        ' early.
        D1.Dispose()

    End Sub
End Class
