Imports Xunit
Imports Common

' Issue 46, group 4: logon tries (UserProfile), the database update on older files (SQL_Cls.36/37)
' and the abbreviation order the configuration load gives (SQL_Cls.32).
Public Class G4_Mend_Tests

    Private Shared Sub Exec(ByVal Cmn As SQL_Cls, ByVal DB As String, ByVal Sql As String)
        Dim Cnx As New SQL_Cls.SQL_Connectors(1)
        Assert.True(Cmn.OpenConnection2(Cnx.Conn, DB, False, True))
        Cnx.Cmd.CommandText = Sql
        Cnx.Cmd.ExecuteNonQuery()
        Cnx.Dispose()
    End Sub

    Private Shared Function Query(ByVal Cmn As SQL_Cls, ByVal DB As String, ByVal Sql As String) As List(Of String)
        Dim Cnx As New SQL_Cls.SQL_Connectors(1)
        Dim Rows As New List(Of String)
        Assert.True(Cmn.OpenConnection2(Cnx.Conn, DB, False, True))
        Cnx.Cmd.CommandText = Sql
        Cnx.Rdr = Cnx.Cmd.ExecuteReader
        While Cnx.Rdr.Read
            Rows.Add(Cnx.Rdr(0).ToString)
        End While
        Cnx.Rdr.Close()
        Cnx.Dispose()
        Return Rows
    End Function

    ' Three tries allowed: two wrong passwords are refused without authorizing the logon, the right
    ' one on the third try logs on; three wrong ones in a row block the user, with the blocked event.
    <Fact>
    Public Sub Logon_Allows_The_Set_Number_Of_Tries()
        TestData.New_DataDir(True)
        Dim Cmn As New SQL_Cls(Nothing)
        Exec(Cmn, SQL_Cls.SECURITY_DB, "INSERT INTO USERS (USER_ID, LOGON_USER_ID, USER_NAME, PASSWORD, FAILED_ATTEMPTS) VALUES (5, 'NURSE', 'Ann Smith', 'Secret1', 0)")
        Dim Rules As Non_SQL.Common_Config_Struc
        Rules.Security_Revoke_Tries = 3
        Dim Usr As New UserProfile

        Dim Wrong = Usr.Authenticate_User("NURSE", "Wrong1", "LOGON", Rules)
        Assert.False(Wrong.Authenticated)
        Assert.False(Wrong.Function_Authorized)
        Usr.Authenticate_User("NURSE", "Wrong2", "LOGON", Rules)
        Dim Right = Usr.Authenticate_User("NURSE", "Secret1", "LOGON", Rules)
        Assert.True(Right.Authenticated)
        Assert.True(Right.Function_Authorized)
        Assert.Equal(0, Right.Failed_Attempts)
        ' One authorized event (the logon) and one invalid-logon event per wrong password.
        Assert.Equal({"0", "1", "1"}, Query(Cmn, SQL_Cls.SECURITY_DB, "SELECT LOG_EVENT FROM LOGS ORDER BY LOG_EVENT"))

        Usr.Authenticate_User("NURSE", "Wrong1", "LOGON", Rules)
        Usr.Authenticate_User("NURSE", "Wrong2", "LOGON", Rules)
        Assert.StartsWith("Invalid Password : Maximum number of tries reached", Usr.Authenticate_User("NURSE", "Wrong3", "LOGON", Rules).Error_Message)
        Assert.Contains("3", Query(Cmn, SQL_Cls.SECURITY_DB, "SELECT LOG_EVENT FROM LOGS"))
        Dim Blocked = Usr.Authenticate_User("NURSE", "Secret1", "LOGON", Rules)
        Assert.False(Blocked.Authenticated)
        Assert.StartsWith("Userid BLOCKED", Blocked.Error_Message)
    End Sub

    ' 017's DB update on an older ZENTAZAHIST: HISTORY has FILENAME but not NAME, and NAME is added
    ' like any other missing column.
    <Fact>
    Public Sub DB_Update_Adds_A_Column_Whose_Name_Ends_Another()
        TestData.New_DataDir(True)
        Dim Cmn As New SQL_Cls(Nothing)
        Exec(Cmn, Cmn.History_DataBase, "CREATE TABLE HISTORY (CALL_TSTMP VARCHAR(25), FILENAME VARCHAR(255))")
        Exec(Cmn, Cmn.History_DataBase, "INSERT INTO HISTORY VALUES ('2026-01-02 10:00:00.00', 'Batch.txt')")

        Assert.Empty(Cmn.Validate_SQlite_Database(Cmn.History_DataBase))
        Assert.Equal({"Batch.txt|"}, Query(Cmn, Cmn.History_DataBase, "SELECT FILENAME || '|' || NAME FROM HISTORY"))
    End Sub

    ' A key rebuild that failed earlier left the only copy of its rows in TEMPZZ; the next update,
    ' which has MEDS to rebuild, keeps those rows and says so.
    <Fact>
    Public Sub DB_Update_Keeps_Rows_Left_In_TEMPZZ()
        TestData.New_DataDir(True)
        Dim Cmn As New SQL_Cls(Nothing)
        Exec(Cmn, Cmn.Manual_Interface_DataBase, "CREATE TABLE MEDS (IDNO INTEGER, PILL_NO INTEGER, NAME VARCHAR(100))")
        Exec(Cmn, Cmn.Manual_Interface_DataBase, "INSERT INTO MEDS VALUES (1, 1, 'ASPIRIN')")
        Exec(Cmn, Cmn.Manual_Interface_DataBase, "CREATE TABLE TEMPZZ (IDNO INTEGER, PILL_NO INTEGER, NAME VARCHAR(100))")
        Exec(Cmn, Cmn.Manual_Interface_DataBase, "INSERT INTO TEMPZZ VALUES (2, 1, 'IBUPROFEN')")

        Assert.Contains(Cmn.Validate_SQlite_Database(Cmn.Manual_Interface_DataBase), Function(M) M.Contains("TEMPZZ"))
        Assert.Equal({"IBUPROFEN"}, Query(Cmn, Cmn.Manual_Interface_DataBase, "SELECT NAME FROM TEMPZZ"))
        Assert.Equal({"ASPIRIN"}, Query(Cmn, Cmn.Manual_Interface_DataBase, "SELECT NAME FROM MEDS"))
    End Sub

    ' Abbreviations as 008 saves them: a search term containing an earlier one comes first after the
    ' load, so TABLET is abbreviated before TAB can cut it.
    <Fact>
    Public Sub Config_Load_Puts_Longer_Abbreviations_First()
        TestData.New_DataDir(True)
        Dim Cmn As New SQL_Cls(Nothing)
        Exec(Cmn, Cmn.Config_DataBase, "INSERT INTO CMN_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP) VALUES ('ABBREVIATION','TAB|T|F|F',1,'Y')")
        Exec(Cmn, Cmn.Config_DataBase, "INSERT INTO CMN_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP) VALUES ('ABBREVIATION','TABLET|TAB|F|F',2,'Y')")
        Dim Cfg As Non_SQL.Common_Config_Struc
        Cmn.Exec_Load_Common_Config(Cfg)

        Assert.Equal({"TABLET", "TAB"}, Cfg.Abbreviations.Select(Function(A) A.Search_Term))
    End Sub

End Class
