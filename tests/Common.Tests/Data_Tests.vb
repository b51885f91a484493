Imports Xunit
Imports Common

' Jobs of the data layer run on the code's own databases: table copy and DB update on older files,
' archive cleanup and move, sent NDCs, the MOR conversion, orphan meds, security renumbering,
' Search_Med, the serial list, logon tries and the abbreviation order of the configuration load.
Public Class Data_Tests

    Private Shared Function New_Common() As SQL_Cls
        TestData.New_DataDir(True)
        Return New SQL_Cls(Nothing)
    End Function

    ' The table copy of a DB update (Transfer_Table_From_DB): a text longer than its column keeps
    ' the column's full length, a REAL keeps its double precision, a null INTEGER whose default is
    ' blank is written as 0, and another database's definition of the same table adds no value.
    <Fact>
    Public Sub Insert_Statement_Copies_Values_Whole()
        Dim Cmn = New_Common()
        TestData.Exec(Cmn, "COPYSRC", "CREATE TABLE T (NAME VARCHAR(10), QTY INTEGER, PRICE REAL)")
        TestData.Exec(Cmn, "COPYSRC", "INSERT INTO T VALUES ('ABCDEFGHIJKL', NULL, 1234567.891)")
        Dim DDL As New List(Of SQL_Cls.DDL_Def_Struc)
        For Each Col In {"NEWDB|NAME|VARCHAR|10", "NEWDB|QTY|INTEGER|0", "NEWDB|PRICE|REAL|0", "OTHERDB|NAME|VARCHAR|10"}
            Dim P = Col.Split("|"c)
            Dim D As SQL_Cls.DDL_Def_Struc
            D.DB_Name = P(0) : D.Table_Name = "T" : D.Col_Name = P(1) : D.Col_Type = P(2) : D.Col_Length = CInt(P(3)) : D.Col_Default = ""
            DDL.Add(D)
        Next

        Dim Cnx As New SQL_Cls.SQL_Connectors(1)
        Assert.True(Cmn.OpenConnection2(Cnx.Conn, "COPYSRC", False, True))
        Cnx.Cmd.CommandText = "SELECT NAME, QTY, PRICE FROM T"
        Cnx.Rdr = Cnx.Cmd.ExecuteReader
        Assert.True(Cnx.Rdr.Read)
        Dim Stmt As String = Cmn.Build_Insert_Stmt("NEWDB", "T", Cnx.Rdr, DDL)
        Cnx.Dispose()

        Assert.Equal("INSERT INTO T (NAME,QTY,PRICE) VALUES ('ABCDEFGHIJ',0,1234567.891)", Stmt)
    End Sub

    ' 017's table copy to DISPSTATS: when a row of the old table cannot be read, no row is copied
    ' and the old table stays whole.
    <Fact>
    Public Sub Table_Copy_Keeps_Old_Table_When_A_Row_Cannot_Be_Read()
        Dim Cmn = New_Common()
        Assert.Empty(Cmn.Validate_SQlite_Database(Cmn.Stats_DataBase))
        TestData.Exec(Cmn, Cmn.Manual_Interface_DataBase, "CREATE TABLE EULA (VERSION VARCHAR(10), ACCEPTED VARCHAR(1), ACCEP_BY VARCHAR(50), ACCEP_TIME DATETIME, ACCEP_WSNAME VARCHAR(50), FREE_TIME INTEGER)")
        TestData.Exec(Cmn, Cmn.Manual_Interface_DataBase, "INSERT INTO EULA VALUES ('1', 'Y', 'ADMIN', '2026-01-02 10:00:00', 'WS1', 0), ('2', 'Y', 'ADMIN', 'yesterday', 'WS1', 0)")

        Cmn.Transfer_Table_From_DB("EULA", Cmn.Manual_Interface_DataBase, Cmn.Stats_DataBase)

        Assert.Equal({"2"}, TestData.Query(Cmn, Cmn.Manual_Interface_DataBase, "SELECT COUNT(*) FROM EULA"))
        Assert.Equal({"0"}, TestData.Query(Cmn, Cmn.Stats_DataBase, "SELECT COUNT(*) FROM EULA"))
    End Sub

    ' A patient import update whose database cannot be opened is not reported as a success.
    <Fact>
    Public Sub Patient_Import_Update_Fails_When_The_Database_Cannot_Open()
        Dim Cmn = New_Common()
        IO.File.WriteAllText(IO.Path.Combine(SQL_Cls.DataDir, Cmn.Manual_Interface_DataBase & SQL_Cls.SqLite_DB_Ext), "not a database")
        Dim Old_Info = New Non_SQL().Reset_PAtient_Info()
        Old_Info.SEX = "M"
        Dim New_Info = Old_Info
        New_Info.LastName = "DOE"

        Assert.False(Cmn.DO_Import_Update(New_Info, Old_Info).Success)
    End Sub

    ' An imported patient record with an empty sex still updates the patient.
    <Fact>
    Public Sub Patient_Import_Update_Takes_An_Empty_Sex()
        Dim Cmn = New_Common()
        Assert.Empty(Cmn.Validate_SQlite_Database(Cmn.Manual_Interface_DataBase))
        TestData.Exec(Cmn, Cmn.Manual_Interface_DataBase, "INSERT INTO PATIENT (IDNO, LASTNAME, SEX) VALUES (7, 'DOE', 'M')")
        Dim Old_Info = New Non_SQL().Reset_PAtient_Info()
        Old_Info.IDNO = 7 : Old_Info.LastName = "DOE" : Old_Info.SEX = "M"
        Dim New_Info = Old_Info
        New_Info.LastName = "ROE" : New_Info.SEX = ""

        Assert.True(Cmn.DO_Import_Update(New_Info, Old_Info).Success)
        Assert.Equal({"ROE."}, TestData.Query(Cmn, Cmn.Manual_Interface_DataBase, "SELECT LASTNAME, SEX FROM PATIENT"))
    End Sub

    ' Edits of one patient within two minutes go under one log header.
    <Fact>
    Public Sub Log_Header_Is_Reused_For_The_Same_Patient()
        Dim Cmn = New_Common()
        Assert.Empty(Cmn.Validate_SQlite_Database(Cmn.History_DataBase))
        Dim First As Integer = Cmn.Insert_Log_Reuse(7, "DOE", "Zentaza", "Merge Cleanup")

        Assert.Equal(First, Cmn.Insert_Log_Reuse(7, "DOE", "Zentaza", "Merge Cleanup"))
    End Sub

    ' 017's removal of duplicate REPORTING rows: when a re-insert fails, the duplicates stay.
    <Fact>
    Public Sub Config_Duplicates_Stay_When_The_Reinsert_Fails()
        Dim Cmn = New_Common()
        TestData.Exec(Cmn, Cmn.Config_DataBase, "DELETE FROM REPORTING")
        TestData.Exec(Cmn, Cmn.Config_DataBase, "INSERT INTO REPORTING (CONFIG_NO, ITEM, VALUEINT, VALUECHAR, KEEP) VALUES (1, 'X', 1, 'A', 'N'), (1, 'X', 1, 'A', 'N')")
        TestData.Exec(Cmn, Cmn.Config_DataBase, "CREATE TRIGGER NO_X BEFORE INSERT ON REPORTING WHEN NEW.ITEM = 'X' BEGIN SELECT RAISE(ABORT, 'no'); END")

        Cmn.Remove_Config_Duplicates()

        Assert.Equal({"2"}, TestData.Query(Cmn, Cmn.Config_DataBase, "SELECT COUNT(*) FROM REPORTING"))
    End Sub

    ' The service's archive cleanup with no HISTORY row past retention: the other old rows
    ' (serials, pages of an old pack and that pack's blisters) are still deleted.
    <Fact>
    Public Sub Archive_Cleanup_Deletes_Old_Rows_Without_Old_History()
        Dim Cmn = New_Common()
        Assert.Empty(Cmn.Validate_SQlite_Database(Cmn.Archive_DataBase))
        Dim Old As String = "2020-01-01 10:00:00.00"
        TestData.Exec(Cmn, Cmn.Archive_DataBase, "INSERT INTO HIST_SERIAL (CALL_TSTMP, SERIAL, SHEET_NO, PATIENT_SEQ_NO) VALUES ('" & Old & "', 'S1', 1, 1)")
        TestData.Exec(Cmn, Cmn.Archive_DataBase, "INSERT INTO VFA_PAGES (FILENO, PACK_GUID, TSTAMP) VALUES ('F1.PDF', 'P1', '" & Old & "')")
        TestData.Exec(Cmn, Cmn.Archive_DataBase, "INSERT INTO VFA_BLISTER (PACK_GUID) VALUES ('P1')")

        Cmn.Archive_Cleanup(0, 0, Cmn.MySQL_Auth.Port)

        Assert.Equal({"0.0.0"}, TestData.Query(Cmn, Cmn.Archive_DataBase,
                     "SELECT (SELECT COUNT(*) FROM HIST_SERIAL), (SELECT COUNT(*) FROM VFA_PAGES), (SELECT COUNT(*) FROM VFA_BLISTER)"))
    End Sub

    ' The service's move of old history to the archive: a pack page keeps its FILENO as stored, so
    ' it still matches its printout's FILENAME in the archive. A newer MAR printout moves at any age,
    ' but a STD printout inside the retention period stays in HISTORY.
    <Fact>
    Public Sub Archive_Move_Keeps_Page_File_Number()
        Dim Cmn = New_Common()
        Assert.Empty(Cmn.Validate_SQlite_Database(Cmn.History_DataBase))
        Assert.Empty(Cmn.Validate_SQlite_Database(Cmn.Archive_DataBase))
        Dim Old As String = "2020-01-01 10:00:00.00"
        TestData.Exec(Cmn, Cmn.History_DataBase, "INSERT INTO HISTORY (NAME, FILENAME, LABEL_TYPE, CALL_TSTMP) VALUES ('DOE', 'F1.PDF', 'STD', '" & Old & "')")
        TestData.Exec(Cmn, Cmn.History_DataBase, "INSERT INTO VFA_PAGES (FILENO, PACK_GUID, TSTAMP) VALUES ('F1.PDF', 'P1', '" & Old & "')")
        TestData.Exec(Cmn, Cmn.History_DataBase, "INSERT INTO HISTORY (NAME, FILENAME, LABEL_TYPE, CALL_TSTMP) VALUES ('DOE', 'F2.PDF', 'STD', '" & Format(Now.AddDays(-1), "yyyy-MM-dd HH:mm:ss.ff") & "')")
        TestData.Exec(Cmn, Cmn.History_DataBase, "INSERT INTO HISTORY (NAME, FILENAME, LABEL_TYPE, CALL_TSTMP) VALUES ('DOE', 'F3.PDF', 'MAR', '" & Format(Now, "yyyy-MM-dd HH:mm:ss.ff") & "')")

        Cmn.Move_History_To_Archive(185, 0, Cmn.MySQL_Auth.Port)

        Assert.Equal({"F2.PDF"}, TestData.Query(Cmn, Cmn.History_DataBase, "SELECT FILENAME FROM HISTORY"))

        Assert.Equal({"F1.PDF"}, TestData.Query(Cmn, Cmn.Archive_DataBase, "SELECT T1.FILENO FROM VFA_PAGES T1, HISTORY T2 WHERE T1.FILENO = T2.FILENAME"))
    End Sub

    ' A history batch whose archive insert fails stays in HISTORY, and the later phases (manual
    ' logs) still move.
    <Fact>
    Public Sub Archive_Move_Goes_On_After_A_Failed_Batch()
        Dim Cmn = New_Common()
        Assert.Empty(Cmn.Validate_SQlite_Database(Cmn.History_DataBase))
        Assert.Empty(Cmn.Validate_SQlite_Database(Cmn.Archive_DataBase))
        TestData.Exec(Cmn, Cmn.History_DataBase, "INSERT INTO HISTORY (NAME, FILENAME, LABEL_TYPE, CALL_TSTMP) VALUES ('GOOD', 'F1.PDF', 'STD', '2020-01-01 10:00:00.00'), ('BAD', 'F2.PDF', 'STD', '2020-01-02 10:00:00.00')")
        TestData.Exec(Cmn, Cmn.History_DataBase, "INSERT INTO MANUAL_LOG (CHANGE_ID, IDNO, TSTMP) VALUES (1, 7, '2020-01-01 10:00:00'), (2, 7, '2020-01-01 10:00:00')")
        TestData.Exec(Cmn, Cmn.Archive_DataBase, "CREATE TRIGGER NO_BAD BEFORE INSERT ON HISTORY WHEN NEW.NAME = 'BAD' BEGIN SELECT RAISE(ABORT, 'no'); END")

        Cmn.Move_History_To_Archive(185, 0, Cmn.MySQL_Auth.Port)

        Assert.Equal({"BAD"}, TestData.Query(Cmn, Cmn.History_DataBase, "SELECT NAME FROM HISTORY"))
        Assert.Equal({"GOOD"}, TestData.Query(Cmn, Cmn.Archive_DataBase, "SELECT NAME FROM HISTORY"))
        Assert.Equal({"1"}, TestData.Query(Cmn, Cmn.Archive_DataBase, "SELECT CHANGE_ID FROM MANUAL_LOG"))
        Assert.Equal({"2"}, TestData.Query(Cmn, Cmn.History_DataBase, "SELECT CHANGE_ID FROM MANUAL_LOG"))
    End Sub

    ' Drug Database records a newly added NDC with Sent = False: it does not read as sent, and a
    ' code flagged as sent can be flagged back.
    <Fact>
    Public Sub NDC_Flagged_Not_Sent_Reads_As_Not_Sent()
        Dim Cmn = New_Common()
        Assert.Empty(Cmn.Validate_SQlite_Database(Cmn.Drug_DataBase))

        Cmn.Flag_NDC_Already_Sent("00002014101", False)
        Assert.False(Cmn.NDC_Already_Sent("00002014101"))
        Cmn.Flag_NDC_Already_Sent("00002014101", True)
        Assert.True(Cmn.NDC_Already_Sent("00002014101"))
        Cmn.Flag_NDC_Already_Sent("00002014101", False)
        Assert.False(Cmn.NDC_Already_Sent("00002014101"))
    End Sub

    ' The MOR conversion of a DB update: a config holding only the quantity row takes the default
    ' repeat flag (False), not the flag of the config read before it.
    <Fact>
    Public Sub MOR_Conversion_Does_Not_Carry_Repeat_Flag_To_Next_Config()
        Dim Cmn = New_Common()
        TestData.Exec(Cmn, Cmn.Config_DataBase, "INSERT INTO CFG_MGR (CONFIG_NO, NAME, DFLT_CFG) VALUES (1, 'WARD', 'N')")
        TestData.Exec(Cmn, Cmn.Config_DataBase, "DELETE FROM REPORTING WHERE ITEM LIKE 'MOR %'")
        TestData.Exec(Cmn, Cmn.Config_DataBase, "INSERT INTO REPORTING (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES " &
             "('MOR REPEAT DATE BLOCK', 'True', 0, 'N', 0), ('MOR DATE BLOCK QTY', '', 3, 'N', 0), ('MOR DATE BLOCK QTY', '', 2, 'N', 1)")

        Cmn.Convert_MOR_Date_Block_Entries_in_Config()

        Assert.Equal({"0.MOR INT TIME DATE BLOCK QTY.0", "0.MOR MED DATE BLOCK QTY.3", "1.MOR INT TIME DATE BLOCK QTY.2", "1.MOR MED DATE BLOCK QTY.0"},
                     TestData.Query(Cmn, Cmn.Config_DataBase, "SELECT CONFIG_NO, ITEM, VALUEINT FROM REPORTING WHERE ITEM LIKE 'MOR %' ORDER BY CONFIG_NO, ITEM"))
    End Sub

    ' An import's orphan-med step logs only the meds it deletes; a profile-only med stays and is
    ' not logged as deleted.
    <Fact>
    Public Sub Orphan_Med_Delete_Logs_Only_Deleted_Meds()
        Dim Cmn = New_Common()
        Assert.Empty(Cmn.Validate_SQlite_Database(Cmn.Manual_Interface_DataBase))
        Assert.Empty(Cmn.Validate_SQlite_Database(Cmn.History_DataBase))
        TestData.Exec(Cmn, Cmn.Manual_Interface_DataBase, "INSERT INTO PATIENT (IDNO, LASTNAME, FIRSTNAME) VALUES (7, 'DOE', 'JANE')")
        TestData.Exec(Cmn, Cmn.Manual_Interface_DataBase, "INSERT INTO MEDS (IDNO, PILL_NO, RXNO, NAME, PROFILE_ONLY, MANUAL_INPUT, KEEP) VALUES " &
             "(7, 1, 'RX1', 'KEPT', 'N', 'N', 'N'), (7, 2, 'RX2', 'ORPHAN', 'N', 'N', 'N'), (7, 3, 'RX3', 'PROFILE', 'Y', 'N', 'N')")

        Dim RC = Cmn.Delete_Orphan_Meds(7, New List(Of Integer) From {1}, "TECH")

        Assert.True(RC.Success)
        Assert.Equal(1, RC.Meds_Affected)
        Assert.Equal({"1", "3"}, TestData.Query(Cmn, Cmn.Manual_Interface_DataBase, "SELECT PILL_NO FROM MEDS ORDER BY PILL_NO"))
        Assert.Equal({"Rx:RX2  Med:ORPHAN"}, TestData.Query(Cmn, Cmn.History_DataBase, "SELECT OLD_VALUE FROM MANUAL_LOG_DETAILS"))
    End Sub

    ' 017's upgrade renumbers the security IDs 4 to 99: a user's link to a built-in role (1 to 3)
    ' keeps that role, and a built-in user's link to a renumbered role follows the role.
    <Fact>
    Public Sub Renumber_Security_ID_Keeps_User_Role_Links()
        Dim Cmn = New_Common()
        TestData.Exec(Cmn, SQL_Cls.SECURITY_DB, "INSERT INTO USERS (USER_ID, LOGON_USER_ID) VALUES (1, 'admin'), (5, 'jane')")
        TestData.Exec(Cmn, SQL_Cls.SECURITY_DB, "INSERT INTO ROLES (ROLE_ID, ROLE_NAME) VALUES (2, 'Pharmacist'), (7, 'Technician')")
        TestData.Exec(Cmn, SQL_Cls.SECURITY_DB, "INSERT INTO USER_BY_ROLES (USER_ID, ROLE_ID) VALUES (5, 2), (1, 7)")

        Assert.True(Cmn.Renumber_Security_ID())

        Assert.Equal({"1.107", "105.2"}, TestData.Query(Cmn, SQL_Cls.SECURITY_DB, "SELECT USER_ID, ROLE_ID FROM USER_BY_ROLES ORDER BY USER_ID"))
        Assert.Equal({"2.Pharmacist", "107.Technician"}, TestData.Query(Cmn, SQL_Cls.SECURITY_DB, "SELECT ROLE_ID, ROLE_NAME FROM ROLES ORDER BY ROLE_ID"))
    End Sub

    ' 013's import merges an incoming line with its stored med: a stored name or instruction
    ' holding a lone line feed or carriage return comes back on one line.
    <Fact>
    Public Sub Search_Med_Flattens_Lone_Line_Breaks()
        Dim Cmn = New_Common()
        Cmn.Validate_SQlite_Database(Cmn.Manual_Interface_DataBase)
        TestData.Exec(Cmn, Cmn.Manual_Interface_DataBase, "INSERT INTO MEDS (IDNO, PILL_NO, NAME, INSTRUCTIONS) VALUES (1, 1, 'ASPIRIN' || char(10) || '81 MG', 'TAKE ONE' || char(13) || 'DAILY')")
        Dim Line As Non_SQL.Med_Info_Struc = New Non_SQL().Reset_Med_Info()
        Line.IDNO = 1
        Line.Med_No = 1

        Dim Merged = Cmn.Search_Med(Line, "")

        Assert.Equal(1, Merged.Med_No)
        Assert.Equal("ASPIRIN 81 MG", Merged.NAME)
        Assert.Equal("TAKE ONE DAILY", Merged.INSTRUCTIONS)
    End Sub

    ' 003's serial list (old format) for a patient's printout filled twice with the same PRN med:
    ' each fill writes its own F, HDR and M lines once, with that fill's serial.
    <Fact>
    Public Sub Serial_List_Writes_Each_PRN_Fill_Once()
        Dim Cmn = New_Common()
        Cmn.Validate_SQlite_Database(Cmn.History_DataBase)
        Cmn.Validate_SQlite_Database(Cmn.Drug_DataBase)
        For Each Fill In {"1", "2"}
            Dim Tstmp As String = "2026-12-0" & Fill & " 10:00:00.00"
            TestData.Exec(Cmn, Cmn.History_DataBase, "INSERT INTO HISTORY (NAME, LABEL_TYPE, FILENAME, F_LINE, FACILITY, CALL_TSTMP) VALUES ('SMITH, JOHN', 'PRN', 'F1.PDF', 'F1,SMITH,JOHN', 'FAC1', '" & Tstmp & "')")
            TestData.Exec(Cmn, Cmn.History_DataBase, "INSERT INTO HIST_SERIAL (CALL_TSTMP, SERIAL, SHEET_NO) VALUES ('" & Tstmp & "', 'S" & Fill & "', 1)")
            TestData.Exec(Cmn, Cmn.History_DataBase, "INSERT INTO HIST_DETAIL (CALL_TSTMP, DATERANGE, SERIAL, PRN_DRUG_NAME, PRN_NB_CELLS) VALUES ('" & Tstmp & "', 'As Needed', 'S" & Fill & "', 'ASPIRIN', 7)")
            TestData.Exec(Cmn, Cmn.History_DataBase, "INSERT INTO HIST_SOFTFILE (CALL_TSTAMP, LINE, SEQ) VALUES ('" & Tstmp & "', 'F1,SMITH,JOHN', 1), ('" & Tstmp & "', 'M1,ASPIRIN,TAB,81 MG', 2)")
        Next
        Dim Entry As New SQL_Cls.SNList_Data_Struc
        Entry.Patient = "SMITH, JOHN"
        Entry.PRTFile = "F1.PDF"
        Dim Output As String = IO.Path.Combine(SQL_Cls.DataDir, "SNLIST.TXT")

        Assert.True(Cmn.SNList_File_Generate_Old(New List(Of SQL_Cls.SNList_Data_Struc) From {Entry}, Output, Cmn.History_DataBase))

        Dim Lines = New Non_SQL().AES_Decrypt(IO.File.ReadAllText(Output)).Split({vbCrLf}, StringSplitOptions.None)
        Assert.Equal({"HDR:### SMITH, JOHN### PRN### FAC1### S1 ### 7### M1,ASPIRIN,TAB,81 MG", "HDR:### SMITH, JOHN### PRN### FAC1### S2 ### 7### M1,ASPIRIN,TAB,81 MG"},
                     Lines.Where(Function(L) L.StartsWith("HDR")))
        Assert.Equal(2, Lines.Count(Function(L) L.StartsWith("M1")))
    End Sub

    ' Three tries allowed: two wrong passwords are refused without authorizing the logon, the right
    ' one on the third try logs on; three wrong ones in a row block the user, with the blocked event.
    <Fact>
    Public Sub Logon_Allows_The_Set_Number_Of_Tries()
        Dim Cmn = New_Common()
        TestData.Exec(Cmn, SQL_Cls.SECURITY_DB, "INSERT INTO USERS (USER_ID, LOGON_USER_ID, USER_NAME, PASSWORD, FAILED_ATTEMPTS) VALUES (5, 'NURSE', 'Ann Smith', 'Secret1', 0)")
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
        Assert.Equal({"0", "1", "1"}, TestData.Query(Cmn, SQL_Cls.SECURITY_DB, "SELECT LOG_EVENT FROM LOGS ORDER BY LOG_EVENT"))

        Usr.Authenticate_User("NURSE", "Wrong1", "LOGON", Rules)
        Usr.Authenticate_User("NURSE", "Wrong2", "LOGON", Rules)
        Assert.StartsWith("Invalid Password : Maximum number of tries reached", Usr.Authenticate_User("NURSE", "Wrong3", "LOGON", Rules).Error_Message)
        Assert.Contains("3", TestData.Query(Cmn, SQL_Cls.SECURITY_DB, "SELECT LOG_EVENT FROM LOGS"))
        Dim Blocked = Usr.Authenticate_User("NURSE", "Secret1", "LOGON", Rules)
        Assert.False(Blocked.Authenticated)
        Assert.StartsWith("Userid BLOCKED", Blocked.Error_Message)
    End Sub

    ' 017's DB update on an older ZENTAZAHIST: HISTORY has FILENAME but not NAME, and NAME is added
    ' like any other missing column.
    <Fact>
    Public Sub DB_Update_Adds_A_Column_Whose_Name_Ends_Another()
        Dim Cmn = New_Common()
        TestData.Exec(Cmn, Cmn.History_DataBase, "CREATE TABLE HISTORY (CALL_TSTMP VARCHAR(25), FILENAME VARCHAR(255))")
        TestData.Exec(Cmn, Cmn.History_DataBase, "INSERT INTO HISTORY VALUES ('2026-01-02 10:00:00.00', 'Batch.txt')")

        Assert.Empty(Cmn.Validate_SQlite_Database(Cmn.History_DataBase))
        Assert.Equal({"Batch.txt|"}, TestData.Query(Cmn, Cmn.History_DataBase, "SELECT FILENAME || '|' || NAME FROM HISTORY"))
    End Sub

    ' A key rebuild that failed earlier left the only copy of its rows in TEMPZZ; the next update,
    ' which has MEDS to rebuild, keeps those rows and says so.
    <Fact>
    Public Sub DB_Update_Keeps_Rows_Left_In_TEMPZZ()
        Dim Cmn = New_Common()
        TestData.Exec(Cmn, Cmn.Manual_Interface_DataBase, "CREATE TABLE MEDS (IDNO INTEGER, PILL_NO INTEGER, NAME VARCHAR(100))")
        TestData.Exec(Cmn, Cmn.Manual_Interface_DataBase, "INSERT INTO MEDS VALUES (1, 1, 'ASPIRIN')")
        TestData.Exec(Cmn, Cmn.Manual_Interface_DataBase, "CREATE TABLE TEMPZZ (IDNO INTEGER, PILL_NO INTEGER, NAME VARCHAR(100))")
        TestData.Exec(Cmn, Cmn.Manual_Interface_DataBase, "INSERT INTO TEMPZZ VALUES (2, 1, 'IBUPROFEN')")

        Assert.Contains(Cmn.Validate_SQlite_Database(Cmn.Manual_Interface_DataBase), Function(M) M.Contains("TEMPZZ"))
        Assert.Equal({"IBUPROFEN"}, TestData.Query(Cmn, Cmn.Manual_Interface_DataBase, "SELECT NAME FROM TEMPZZ"))
        Assert.Equal({"ASPIRIN"}, TestData.Query(Cmn, Cmn.Manual_Interface_DataBase, "SELECT NAME FROM MEDS"))
    End Sub

    ' Abbreviations as 008 saves them: a search term containing an earlier one comes first after the
    ' load, so TABLET is abbreviated before TAB can cut it.
    <Fact>
    Public Sub Config_Load_Puts_Longer_Abbreviations_First()
        Dim Cmn = New_Common()
        TestData.Exec(Cmn, Cmn.Config_DataBase, "INSERT INTO CMN_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP) VALUES ('ABBREVIATION','TAB|T|F|F',1,'Y')")
        TestData.Exec(Cmn, Cmn.Config_DataBase, "INSERT INTO CMN_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP) VALUES ('ABBREVIATION','TABLET|TAB|F|F',2,'Y')")
        Dim Cfg As Non_SQL.Common_Config_Struc
        Cmn.Exec_Load_Common_Config(Cfg)

        Assert.Equal({"TABLET", "TAB"}, Cfg.Abbreviations.Select(Function(A) A.Search_Term))
    End Sub

End Class
