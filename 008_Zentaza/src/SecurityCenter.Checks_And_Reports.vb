' Holds the validation, field-state and reporting logic of the security screen, plus the record
' structures for users, roles and their functions. Role assignment and role creation are checked
' against the user tree and the in-memory role list before anything changes, while the text-change
' handlers all end in Set_Create_Button so the user buttons follow the entered id, name and email.
' Closing the form saves the configuration and, when security is on, refuses to close until some
' user with an id above 3 holds the LOGON, CONFIGURATION and MANAGE_SECURITY functions. Reports
' run in two steps: a Check_ function counts matching rows for the chosen date range, and only on
' a nonzero count does Run_Report fill the Chooser grid and show it modally.
Partial Public Class SecurityCenter
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when a role is picked in Role1_LB and the selected tree node is a user
    ''' node (Tag "ROOT") that has non-empty text and does not already hold that role. Each failure
    ''' shows its own message and returns False at once, so at most one message appears per call.
    ''' </summary>
    Private Function Valid_Add_Role() As Boolean
        Valid_Add_Role = True
        ' The role is checked first, so with nothing selected anywhere only the role message is
        ' shown.
        If Role1_LB.SelectedIndex = -1 Then
            MsgBox("Please select a Role to Add.")
            Valid_Add_Role = False
            Exit Function
        End If
        ' With no node selected, control falls to the Else branch and gives the same "select a
        ' User Id" message as a non-user node.
        If Not (User_TV.SelectedNode Is Nothing) Then
            If User_TV.SelectedNode.Text = "" Or Not User_TV.SelectedNode.Tag.ToString = "ROOT" Then
                MsgBox("Please select a User Id.")
                Valid_Add_Role = False
                Exit Function
            Else
                ' A user node's children are its assigned roles, so an exact text match with the
                ' chosen role marks a duplicate. The comparison is case-sensitive, unlike the one
                ' in Valid_New_Role.
                For Each Nd As TreeNode In User_TV.SelectedNode.Nodes
                    If Nd.Text = Role1_LB.SelectedItem.ToString Then
                        MsgBox("The role is already assigned to the User Id selected.")
                        Valid_Add_Role = False
                        Exit Function
                    End If
                Next
            End If
        Else
            MsgBox("Please select a User Id.")
            Valid_Add_Role = False
            Exit Function
        End If
    End Function

    ''' <summary>
    ''' Rejects an empty name or one already in Roles_lst. The comparison upper-cases both sides, so
    ''' "admin" is refused when "Admin" exists.
    ''' </summary>
    Private Function Valid_New_Role() As Boolean
        Valid_New_Role = True
        If New_Role_TB.Text = "" Then
            MsgBox("Please enter a Role name.")
            Valid_New_Role = False
            Exit Function
        End If
        For x As Integer = 0 To Roles_lst.Count - 1
            If New_Role_TB.Text.ToUpper = Roles_lst(x).Role_Name.ToUpper Then
                MsgBox("The role already exist. Please enter a valid role name. ")
                Valid_New_Role = False
                ' The result has already been set to False, so leaving the loop early is enough;
                ' later entries cannot turn it back to True.
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' One function entry attached to a role. Active carries whether that function is switched on
    ''' for the role.
    ''' </summary>
    Public Structure Function_By_Roles_Struc
        Public Func_Id As Integer
        Public Func_Name As String
        Public Active As Boolean
    End Structure
    ''' <summary>
    ''' A role record with its function list. A new instance leaves Functions as Nothing until a
    ''' list is assigned, so code that reads it must create it first.
    ''' </summary>
    Public Structure Roles_Struc
        Public Role_Id As Integer
        Public Role_Name As String
        Public Keep_Flg As String
        Public Last_Tmst As String
        Public Userid As String
        Public Functions As List(Of Function_By_Roles_Struc)
    End Structure

    ''' <summary>
    ''' A user record as held in memory, including the stored password and flag fields kept as
    ''' strings.
    ''' </summary>
    Public Structure Users_Struc
        Public User_Id As Integer
        Public Logon_User_Id As String
        Public User_Name As String
        Public Password As String
        Public New_Flg As String
        Public Keep_Flg As String
        Public Email_addr As String
        Public Last_Tmst As String
        Public Mod_Userid As String
    End Structure
    ''' <summary>
    ''' One user-to-role pairing, carrying both ids and both display names, so a row can be shown
    ''' without another lookup.
    ''' </summary>
    Public Structure User_By_Roles_Struc
        Public User_Id As Integer
        Public Logon_User_Id As String
        Public User_Name As String
        Public Role_Id As Integer
        Public Role_Name As String
    End Structure

    ''' <summary>
    ''' Colours the email box coral while non-empty text fails the address pattern and white once it
    ''' passes. The trimmed text is tested, so surrounding spaces do not count against it.
    ''' </summary>
    Private Sub Email_TB_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Email_TB.TextChanged
        If Email_TB.Text.Trim.Length > 0 Then
            If Not System.Text.RegularExpressions.Regex.IsMatch(Email_TB.Text.Trim, "\A[A-Za-z0-9._%+-]+@[A-Za-z0-9.-]+\.[A-Za-z]{2,10}\z") Then
                Email_TB.BackColor = Color.Coral
            Else
                Email_TB.BackColor = Color.White
            End If
        End If
        Set_Create_Button()
    End Sub

    Private Sub Userid2_TB_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Userid2_TB.TextChanged
        ' Spaces are stripped from the id as it is typed, so the pattern test and
        ' Set_Create_Button only ever see a space-free id.
        Userid2_TB.Text = Userid2_TB.Text.Replace(" ", "")
        If Userid2_TB.Text.Length > 0 Then
            If Not System.Text.RegularExpressions.Regex.IsMatch(Userid2_TB.Text, "[A-Za-z0-9]{2,30}") Then
                Userid2_TB.BackColor = Color.Coral
            Else
                Userid2_TB.BackColor = Color.White
            End If
        End If
        Set_Create_Button()
    End Sub
    ''' <summary>
    ''' Central rule for the user buttons, called by all three text-change handlers. Create is
    ''' enabled when the id passes the pattern, the user name is not blank, and the email is either
    ''' empty or valid. An empty email therefore never blocks creation.
    ''' </summary>
    Sub Set_Create_Button()
        '//---- Validate the Create Button
        If Not System.Text.RegularExpressions.Regex.IsMatch(Userid2_TB.Text, "[A-Za-z0-9]{2,30}") Or UserName_TB.Text.Trim.Length = 0 Then
            Create_User_Btn.Enabled = False
        ElseIf Email_TB.Text.Trim.Length > 0 And Not System.Text.RegularExpressions.Regex.IsMatch(Email_TB.Text.Trim, "\A[A-Za-z0-9._%+-]+@[A-Za-z0-9.-]+\.[A-Za-z]{2,10}\z") Then
            Create_User_Btn.Enabled = False
        Else
            Create_User_Btn.Enabled = True
        End If
        ' Modify, reset password and delete are enabled only when ComboBox1 is past index 0 and
        ' Create is disabled, so the create buttons and the edit buttons are never both active.
        If ComboBox1.SelectedIndex = 0 Or Create_User_Btn.Enabled Then
            Mod_User_Btn.Enabled = False
            Reset_Pw_BTN.Enabled = False
            Delete_User_BTN.Enabled = False
        Else
            Mod_User_Btn.Enabled = True
            Reset_Pw_BTN.Enabled = True
            Delete_User_BTN.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Same colouring rule as the id box, but spaces are not removed here, so a name may contain
    ''' them.
    ''' </summary>
    Private Sub UserName_TB_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserName_TB.TextChanged
        If UserName_TB.Text.Length > 0 Then
            If Not System.Text.RegularExpressions.Regex.IsMatch(UserName_TB.Text, "[A-Za-z0-9]{2,30}") Then
                UserName_TB.BackColor = Color.Coral
            Else
                UserName_TB.BackColor = Color.White
            End If
        End If
        Set_Create_Button()
    End Sub

    ''' <summary>
    ''' Turning security on shows the password and auto-logoff groups and the security tabs. LOGS is
    ''' hidden first and its show call comes after those of USERS, ROLES and USER_ROLE.
    ''' </summary>
    Private Sub Use_Security_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Use_Security.CheckedChanged
        If Use_Security.Checked Then
            Auto_Logoff_GB.Visible = True
            PW_GroupBox.Visible = True
            Call HideTabPage(LOGS, Main_TabContol)
            Call ShowTabPage(USERS, Main_TabContol)
            Call ShowTabPage(ROLES, Main_TabContol)
            Call ShowTabPage(USER_ROLE, Main_TabContol)
            Call ShowTabPage(LOGS, Main_TabContol)
        Else
            ' Turning security off hides the groups and the three management tabs but leaves LOGS
            ' as it is, and resets the auto-logoff delay to 0.
            PW_GroupBox.Visible = False
            Auto_Logoff_GB.Visible = False
            Call HideTabPage(USERS, Main_TabContol)
            Call HideTabPage(ROLES, Main_TabContol)
            Call HideTabPage(USER_ROLE, Main_TabContol)
            Auto_Logoff_Delay.Value = 0
        End If
    End Sub

    ''' <summary>
    ''' The Delete key acts as the Remove button, but only while that button is enabled, so the
    ''' keyboard cannot bypass the button's own enabling rules.
    ''' </summary>
    Private Sub User_TV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles User_TV.KeyDown
        If e.KeyCode = Keys.Delete AndAlso Remove_BTN.Enabled = True Then
            Call Remove_BTN_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Same Delete-key shortcut for the role list, gated on Remove_Role_Btn being enabled.
    ''' </summary>
    Private Sub Role_LB_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Role_LB.KeyDown
        If e.KeyCode = Keys.Delete AndAlso Remove_Role_Btn.Enabled = True Then
            Call Remove_Role_Btn_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' The configuration is saved before the admin check, so it is written even when the close is
    ''' then cancelled.
    ''' </summary>
    Private Sub SecurityCenter_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        Call SaveCfg()
        If Use_Security.Checked Then
            If Not Validate_Admin_UserId() Then
                MsgBox("You need to assign at least one user id with the Logon, Configuration and Manage Security role before leaving.", MsgBoxStyle.Information)
                ' Cancelling keeps the form open, and reloading configuration Curr_Cfg_No restores
                ' the current configuration's state so the user can add the missing role.
                e.Cancel = True
                Call ReLoad_Config(Curr_Cfg_No)
            End If
        End If
    End Sub
    ''' <summary>
    ''' True when at least one row comes back, meaning some user with an id above 3 has roles that
    ''' between them grant all three functions. If the connection fails or the query throws, the
    ''' result stays False, which blocks closing.
    ''' </summary>
    Private Function Validate_Admin_UserId() As Boolean
        Validate_Admin_UserId = False
        Dim SQL_Connectors As New Global.Common.SQL_Cls.SQL_Connectors(1)
        If Common.OpenConnection2(SQL_Connectors.Conn, Global.Common.SQL_Cls.SECURITY_DB, True, True) Then
            SQL_Connectors.Cmd.CommandText = "SELECT A.USER_ID, COUNT(*) "
            SQL_Connectors.Cmd.CommandText += "FROM USERS A LEFT JOIN USER_BY_ROLES B ON A.USER_ID = B.USER_ID "
            SQL_Connectors.Cmd.CommandText += "LEFT JOIN FUNCTION_BY_ROLES C ON B.ROLE_ID = C.ROLE_ID "
            SQL_Connectors.Cmd.CommandText += "LEFT JOIN FUNCTIONS D ON C.FUNC_ID = D.FUNC_ID "
            ' Ids 1 to 3 are left out, the same ids the reports and user lists exclude.
            SQL_Connectors.Cmd.CommandText += "WHERE A.USER_ID > 3 "
            SQL_Connectors.Cmd.CommandText += "AND FUNC_NAME IN ('LOGON','CONFIGURATION','MANAGE_SECURITY') "
            SQL_Connectors.Cmd.CommandText += "GROUP BY A.USER_ID "
            ' Distinct function names are counted per user, so only a user whose roles give all
            ' three functions reaches 3.
            SQL_Connectors.Cmd.CommandText += "HAVING COUNT(DISTINCT FUNC_NAME) >= 3 "
            Try
                SQL_Connectors.Rdr = SQL_Connectors.Cmd.ExecuteReader()
                ' Any single returned row is enough. The loop only drains the reader, setting True
                ' on each row.
                While SQL_Connectors.Rdr.Read()
                    Validate_Admin_UserId = True
                End While
                SQL_Connectors.Rdr.Close()
                SQL_Connectors.Conn.Close()
            Catch ex As Exception
                MsgBox("Database Error : " + ex.Message)
            End Try
        End If
        SQL_Connectors.Dispose()
    End Function

    ''' <summary>
    ''' Opens the link through the system's default handler. Any failure to launch is swallowed, so
    ''' the user sees nothing happen.
    ''' </summary>
    Private Sub Video_Security_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Video_Security.Click
        Dim MyProc As New System.Diagnostics.Process
        Try
            System.Diagnostics.Process.Start("https://youtu.be/53fUibTrqE4")
            MyProc.Dispose()
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' One handler for the three access options, so it runs for both the option being cleared and
    ''' the one being set. It reads the current state rather than the sender, and the final state is
    ''' the same either way.
    ''' </summary>
    Private Sub MI_View_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
               MI_No.CheckedChanged, MI_View.CheckedChanged, MI_Full.CheckedChanged
        ' No access and view-only both force print, import and export off and lock them.
        If MI_No.Checked Or MI_View.Checked Then
            MI_Print.Enabled = False
            MI_Import.Enabled = False
            MI_Export.Enabled = False
            MI_Print.Checked = False
            MI_Import.Checked = False
            MI_Export.Checked = False
        ElseIf MI_Full.Checked Then
            MI_Print.Enabled = False
            MI_Import.Enabled = False
            MI_Export.Enabled = False
            MI_Print.Checked = True
            MI_Import.Checked = True
            MI_Export.Checked = True
        Else
            MI_Print.Enabled = True
            MI_Import.Enabled = True
            MI_Export.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Runs any query against the security database and shows its result in the Chooser dialog. The
    ''' grid's columns are rebuilt from the reader's field names, so each report can have its own
    ''' shape.
    ''' </summary>
    Public Sub Run_Report(ByVal Query As String)
        Dim SQL_Connectors As New Global.Common.SQL_Cls.SQL_Connectors(1)
        Dim Row_Cnt As Integer = 0
        If Common.OpenConnection2(SQL_Connectors.Conn, Global.Common.SQL_Cls.SECURITY_DB, True, True) Then
            SQL_Connectors.Cmd.CommandText = Query
            SQL_Connectors.Rdr = SQL_Connectors.Cmd.ExecuteReader()
            ' Rows are cleared before the column count is reset, and Row_Cnt starts at 0. The
            ' index of each added row therefore equals Row_Cnt.
            Chooser.dgv_List.Rows.Clear()
            Chooser.dgv_List.ColumnCount = SQL_Connectors.Rdr.FieldCount
            For C As Integer = 0 To SQL_Connectors.Rdr.FieldCount - 1
                Chooser.dgv_List.Columns(C).HeaderText = SQL_Connectors.Rdr.GetName(C).Trim()
                Chooser.dgv_List.Columns(C).Name = SQL_Connectors.Rdr.GetName(C).Trim()
                Chooser.dgv_List.Columns(C).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            Next
            If SQL_Connectors.Rdr.HasRows Then
                While SQL_Connectors.Rdr.Read()
                    Chooser.dgv_List.Rows.Add()
                    For C As Integer = 0 To SQL_Connectors.Rdr.FieldCount - 1
                        Chooser.dgv_List.Rows(Row_Cnt).Cells(C).Value = SQL_Connectors.Rdr(C)
                    Next
                    Row_Cnt = Row_Cnt + 1
                End While
                SQL_Connectors.Rdr.Close()
            End If
            SQL_Connectors.Conn.Close()
        End If
        SQL_Connectors.Dispose()
        ' Every column but the last sizes to its content, and the last fills the remaining width.
        ' With 5 fields, columns 0 to 3 get AllCells and column 4 gets Fill. The count check keeps
        ' an empty result from indexing column -1.
        For J As Integer = 0 To Chooser.dgv_List.ColumnCount - 2
            Chooser.dgv_List.Columns(J).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        Next
        If Chooser.dgv_List.ColumnCount > 0 Then
            Chooser.dgv_List.Columns(Chooser.dgv_List.ColumnCount - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        End If
        ' Shown modally, so this call returns only after the user closes the report.
        Chooser.ShowDialog()
    End Sub
    ''' <summary>
    ''' Each report first confirms there is data through its matching Check_ function, then sets the
    ''' Chooser title and runs the query. The LOG_EVENT codes and date filter in each branch match
    ''' those in its Check_ function, so the count and the report agree.
    ''' </summary>
    Private Sub Rpt_Show_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rpt_Show_Btn.Click
        Dim Query As String
        If Rpt_Security_Activity.Checked Then
            If Check_Security_Activity() Then
                Query = "SELECT USER_NAME, TSTMP, FUNCTN, LOG_EVENT, MSG  FROM LOGS T1, USERS T2 WHERE LOG_EVENT IN (3,8,9,10,12,13,14) AND "
                ' The range is from the From picker's exact time up to, but not including,
                ' midnight at the start of the day after the To date. If To is day D, every entry
                ' logged on D is included.
                Query += " TSTMP >= '" + Format(Rpt_From_TimePicker.Value, "yyyy-MM-dd HH:mm:ss") + "' AND TSTMP < '" + Format(Rpt_To_TimePicker.Value.AddDays(1), "yyyy-MM-dd") + "'"
                Query += " AND T1.USERID = T2.USER_ID "
                Chooser.Report_Name.Text = "Security Activity from " + Format(Rpt_From_TimePicker.Value, "MM/dd/yyyy") + " to " + Format(Rpt_To_TimePicker.Value, "MM/dd/yyyy")
                Run_Report(Query)
            End If
        ElseIf Rpt_User_Activity.Checked Then
            ' No count check is done here. This report relies on Load_User_Activity_CB having
            ' filled ComboBox2 and having enabled Rpt_Show_Btn only when users were found.
            Query = "SELECT USER_NAME, TSTMP, FUNCTN, LOG_EVENT, MSG  FROM LOGS T1, USERS T2 WHERE LOG_EVENT IN (0,4,6,7) "
            Query += " And TSTMP >= '" + Format(Rpt_From_TimePicker.Value, "yyyy-MM-dd HH:mm:ss") + "' AND TSTMP < '" + Format(Rpt_To_TimePicker.Value.AddDays(1), "yyyy-MM-dd") + "'"
            ' Single quotes in the chosen name are doubled so the name stays one SQL string
            ' literal.
            Query += " AND USER_NAME = '" + ComboBox2.Text.Replace("'", "''") + "' AND T1.USERID = T2.USER_ID "
            Chooser.Report_Name.Text = "User Activity for " + ComboBox2.Text + " from " + Format(Rpt_From_TimePicker.Value, "MM/dd/yyyy") + " To " + Format(Rpt_To_TimePicker.Value, "MM/dd/yyyy")
            Run_Report(Query)
        ElseIf Rpt_Logon_Errors.Checked Then
            If Check_Logon_errors() Then
                Query = "Select USER_NAME, TSTMP, FUNCTN, LOG_EVENT, MSG  FROM LOGS T1, USERS T2 WHERE LOG_EVENT In (1,2) "
                Query += " And TSTMP >= '" + Format(Rpt_From_TimePicker.Value, "yyyy-MM-dd HH:mm:ss") + "' AND TSTMP < '" + Format(Rpt_To_TimePicker.Value.AddDays(1), "yyyy-MM-dd") + "'"
                Query += " AND T1.USERID = T2.USER_ID "
                Chooser.Report_Name.Text = "Logon Errors from " + Format(Rpt_From_TimePicker.Value, "MM/dd/yyyy") + " to " + Format(Rpt_To_TimePicker.Value, "MM/dd/yyyy")
                Run_Report(Query)
            End If
        ElseIf Rpt_Access_Revoked.Checked Then
            If Check_Access_Revoked() Then
                Query = "SELECT USER_NAME, TSTMP, FUNCTN, LOG_EVENT, MSG  FROM LOGS T1, USERS T2 WHERE LOG_EVENT = 3 "
                Query += " And TSTMP >= '" + Format(Rpt_From_TimePicker.Value, "yyyy-MM-dd HH:mm:ss") + "' AND TSTMP < '" + Format(Rpt_To_TimePicker.Value.AddDays(1), "yyyy-MM-dd") + "'"
                Query += " AND T1.USERID = T2.USER_ID "
                Chooser.Report_Name.Text = "Security Access Revoked from " + Format(Rpt_From_TimePicker.Value, "MM/dd/yyyy") + " to " + Format(Rpt_To_TimePicker.Value, "MM/dd/yyyy")
                Run_Report(Query)
            End If
        ElseIf Rpt_Inactive_Users.Checked Then
            If Check_Inactive_Users() Then
                ' Lists users other than ids 1 to 3 that have no LOGS entry of any event in the
                ' range.
                Query = "SELECT USER_NAME FROM USERS T1 WHERE T1.USER_ID NOT IN (1,2,3) AND NOT EXISTS ("
                Query += " SELECT USERID FROM LOGS T2 WHERE T1.USER_ID = T2.USERID AND "
                Query += " TSTMP >= '" + Format(Rpt_From_TimePicker.Value, "yyyy-MM-dd HH:mm:ss") + "' AND TSTMP < '" + Format(Rpt_To_TimePicker.Value.AddDays(1), "yyyy-MM-dd") + "')"
                Chooser.Report_Name.Text = "Security Inactive Users between " + Format(Rpt_From_TimePicker.Value, "MM/dd/yyyy") + " and " + Format(Rpt_To_TimePicker.Value, "MM/dd/yyyy")
                Run_Report(Query)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Checking this option reloads the user list for the current date range. The list therefore
    ''' reflects the dates set at that moment.
    ''' </summary>
    Private Sub Rpt_User_Activity_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rpt_User_Activity.CheckedChanged
        If Rpt_User_Activity.Checked Then
            Call Load_User_Activity_CB()
            ComboBox2.Enabled = True
        Else
            ComboBox2.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Counts LOGS rows with event 1 or 2 in the date range. If the connection cannot be opened,
    ''' Num_Rows stays 0, so the user gets the no-records message and False.
    ''' </summary>
    Public Function Check_Logon_errors() As Boolean
        Dim SQL_Connectors As New Global.Common.SQL_Cls.SQL_Connectors(1)
        Dim Num_Rows As Integer = 0
        If Common.OpenConnection2(SQL_Connectors.Conn, Global.Common.SQL_Cls.SECURITY_DB, True, True) Then
            SQL_Connectors.Cmd.CommandText = "SELECT COUNT(*) FROM LOGS"
            SQL_Connectors.Cmd.CommandText += " WHERE LOG_EVENT IN (1,2) AND "
            SQL_Connectors.Cmd.CommandText += " TSTMP >= '" + Format(Rpt_From_TimePicker.Value, "yyyy-MM-dd HH:mm:ss") + "' AND TSTMP < '" + Format(Rpt_To_TimePicker.Value.AddDays(1), "yyyy-MM-dd") + "'"
            ' ExecuteScalar returns an Object, and the assignment converts the COUNT result to
            ' Integer.
            Num_Rows = SQL_Connectors.Cmd.ExecuteScalar
            SQL_Connectors.Conn.Close()
        End If
        SQL_Connectors.Dispose()
        If Num_Rows = 0 Then
            MsgBox("No Records found that Match your Criteria !", MsgBoxStyle.Exclamation)
            Check_Logon_errors = False
        Else
            Check_Logon_errors = True
        End If
    End Function
    ''' <summary>
    ''' Same count-then-decide pattern for event 3 in the range. It counts LOGS alone, without the
    ''' join to USERS that the report itself uses.
    ''' </summary>
    Public Function Check_Access_Revoked() As Boolean
        Dim SQL_Connectors As New Global.Common.SQL_Cls.SQL_Connectors(1)
        Dim Num_Rows As Integer = 0
        If Common.OpenConnection2(SQL_Connectors.Conn, Global.Common.SQL_Cls.SECURITY_DB, True, True) Then
            SQL_Connectors.Cmd.CommandText = "SELECT COUNT(*) FROM LOGS"
            SQL_Connectors.Cmd.CommandText += " WHERE LOG_EVENT = 3 AND "
            SQL_Connectors.Cmd.CommandText += " TSTMP >= '" + Format(Rpt_From_TimePicker.Value, "yyyy-MM-dd HH:mm:ss") + "' AND TSTMP < '" + Format(Rpt_To_TimePicker.Value.AddDays(1), "yyyy-MM-dd") + "'"
            Num_Rows = SQL_Connectors.Cmd.ExecuteScalar
            SQL_Connectors.Conn.Close()
        End If
        SQL_Connectors.Dispose()
        If Num_Rows = 0 Then
            MsgBox("No Records found that Match your Criteria !", MsgBoxStyle.Exclamation)
            Check_Access_Revoked = False
        Else
            Check_Access_Revoked = True
        End If
    End Function
    ''' <summary>
    ''' Counts LOGS rows for the security-activity event set over the range, in the same way as the
    ''' other Check_ functions.
    ''' </summary>
    Public Function Check_Security_Activity() As Boolean
        Dim SQL_Connectors As New Global.Common.SQL_Cls.SQL_Connectors(1)
        Dim Num_Rows As Integer = 0
        If Common.OpenConnection2(SQL_Connectors.Conn, Global.Common.SQL_Cls.SECURITY_DB, True, True) Then
            SQL_Connectors.Cmd.CommandText = "SELECT COUNT(*) FROM LOGS"
            SQL_Connectors.Cmd.CommandText += " WHERE LOG_EVENT IN (3,8,9,10,12,13,14) AND "
            SQL_Connectors.Cmd.CommandText += " TSTMP >= '" + Format(Rpt_From_TimePicker.Value, "yyyy-MM-dd HH:mm:ss") + "' AND TSTMP < '" + Format(Rpt_To_TimePicker.Value.AddDays(1), "yyyy-MM-dd") + "'"
            Num_Rows = SQL_Connectors.Cmd.ExecuteScalar
            SQL_Connectors.Conn.Close()
        End If
        SQL_Connectors.Dispose()
        If Num_Rows = 0 Then
            MsgBox("No Records found that Match your Criteria !", MsgBoxStyle.Exclamation)
            Check_Security_Activity = False
        Else
            Check_Security_Activity = True
        End If
    End Function
    ''' <summary>
    ''' Uses the same NOT EXISTS condition as the inactive-users report, so a nonzero count means
    ''' the report will list that many names.
    ''' </summary>
    Public Function Check_Inactive_Users() As Boolean
        Dim SQL_Connectors As New Global.Common.SQL_Cls.SQL_Connectors(1)
        Dim Num_Rows As Integer = 0
        If Common.OpenConnection2(SQL_Connectors.Conn, Global.Common.SQL_Cls.SECURITY_DB, True, True) Then
            SQL_Connectors.Cmd.CommandText = "SELECT COUNT(*) FROM USERS T1 WHERE T1.USER_ID NOT IN (1,2,3) AND NOT EXISTS ("
            SQL_Connectors.Cmd.CommandText += " SELECT USERID FROM LOGS T2 WHERE T1.USER_ID = T2.USERID AND "
            SQL_Connectors.Cmd.CommandText += " TSTMP >= '" + Format(Rpt_From_TimePicker.Value, "yyyy-MM-dd HH:mm:ss") + "' AND TSTMP < '" + Format(Rpt_To_TimePicker.Value.AddDays(1), "yyyy-MM-dd") + "')"
            Num_Rows = SQL_Connectors.Cmd.ExecuteScalar
            SQL_Connectors.Conn.Close()
        End If
        SQL_Connectors.Dispose()
        If Num_Rows = 0 Then
            MsgBox("No Records found that Match your Criteria !", MsgBoxStyle.Exclamation)
            Check_Inactive_Users = False
        Else
            Check_Inactive_Users = True
        End If
    End Function

    ''' <summary>
    ''' Fills ComboBox2 with the distinct names of users, other than ids 1 to 3, who have activity
    ''' events in the range. It also decides whether Rpt_Show_Btn is enabled for the User Activity
    ''' report.
    ''' </summary>
    Public Function Load_User_Activity_CB() As Boolean
        Dim SQL_Connectors As New Global.Common.SQL_Cls.SQL_Connectors(1)

        ' The list is cleared before the connection is tried, so a failed connection leaves it
        ' empty and leads to the no-records branch.
        ComboBox2.Items.Clear()
        If Common.OpenConnection2(SQL_Connectors.Conn, Global.Common.SQL_Cls.SECURITY_DB, True, True) Then
            SQL_Connectors.Cmd.CommandText = "SELECT DISTINCT USER_NAME FROM LOGS T1, USERS T2"
            SQL_Connectors.Cmd.CommandText += " WHERE LOG_EVENT IN (0,4,6,7) AND USER_ID NOT IN (1,2,3) AND "
            SQL_Connectors.Cmd.CommandText += " TSTMP >= '" + Format(Rpt_From_TimePicker.Value, "yyyy-MM-dd HH:mm:ss") + "' AND TSTMP < '" + Format(Rpt_To_TimePicker.Value.AddDays(1), "yyyy-MM-dd") + "'"
            SQL_Connectors.Cmd.CommandText += " AND T1.USERID = T2.USER_ID"

            SQL_Connectors.Rdr = SQL_Connectors.Cmd.ExecuteReader()
            While SQL_Connectors.Rdr.Read()
                ComboBox2.Items.Add(SQL_Connectors.Rdr(0))
            End While
            SQL_Connectors.Rdr.Close()
            SQL_Connectors.Conn.Close()
        End If
        SQL_Connectors.Dispose()
        ' Selecting the first name ensures ComboBox2.Text is set when the report query reads it.
        If ComboBox2.Items.Count > 0 Then
            ComboBox2.SelectedIndex = 0
            Rpt_Show_Btn.Enabled = True
            Load_User_Activity_CB = True
        Else
            MsgBox("No Records found that Match your Criteria !", MsgBoxStyle.Exclamation)
            Rpt_Show_Btn.Enabled = False
            Load_User_Activity_CB = False
        End If
    End Function

End Class
