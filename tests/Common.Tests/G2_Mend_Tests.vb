Imports Xunit
Imports Common

' Issue 46 mends of SQL_Cls.4, .5, .7, SQL_CLS.8 and .12, run on the code's own databases.
Public Class G2_Mend_Tests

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
            Dim Cols As New List(Of String)
            For i As Integer = 0 To Cnx.Rdr.FieldCount - 1
                Cols.Add(Cnx.Rdr(i).ToString)
            Next
            Rows.Add(String.Join("|", Cols))
        End While
        Cnx.Rdr.Close()
        Cnx.Dispose()
        Return Rows
    End Function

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
        Exec(Cmn, "COPYSRC", "CREATE TABLE T (NAME VARCHAR(10), QTY INTEGER, PRICE REAL)")
        Exec(Cmn, "COPYSRC", "INSERT INTO T VALUES ('ABCDEFGHIJKL', NULL, 1234567.891)")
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

    ' The service's archive cleanup with no HISTORY row past retention: the other old rows
    ' (serials, pages of an old pack and that pack's blisters) are still deleted.
    <Fact>
    Public Sub Archive_Cleanup_Deletes_Old_Rows_Without_Old_History()
        Dim Cmn = New_Common()
        Assert.Empty(Cmn.Validate_SQlite_Database(Cmn.Archive_DataBase))
        Dim Old As String = "2020-01-01 10:00:00.00"
        Exec(Cmn, Cmn.Archive_DataBase, "INSERT INTO HIST_SERIAL (CALL_TSTMP, SERIAL, SHEET_NO, PATIENT_SEQ_NO) VALUES ('" & Old & "', 'S1', 1, 1)")
        Exec(Cmn, Cmn.Archive_DataBase, "INSERT INTO VFA_PAGES (FILENO, PACK_GUID, TSTAMP) VALUES ('F1.PDF', 'P1', '" & Old & "')")
        Exec(Cmn, Cmn.Archive_DataBase, "INSERT INTO VFA_BLISTER (PACK_GUID) VALUES ('P1')")

        Cmn.Archive_Cleanup(0, 0, Cmn.MySQL_Auth.Port)

        Assert.Equal({"0|0|0"}, Query(Cmn, Cmn.Archive_DataBase,
                     "SELECT (SELECT COUNT(*) FROM HIST_SERIAL), (SELECT COUNT(*) FROM VFA_PAGES), (SELECT COUNT(*) FROM VFA_BLISTER)"))
    End Sub

    ' The service's move of old history to the archive: a pack page keeps its FILENO as stored, so
    ' it still matches its printout's FILENAME in the archive.
    <Fact>
    Public Sub Archive_Move_Keeps_Page_File_Number()
        Dim Cmn = New_Common()
        Assert.Empty(Cmn.Validate_SQlite_Database(Cmn.History_DataBase))
        Assert.Empty(Cmn.Validate_SQlite_Database(Cmn.Archive_DataBase))
        Dim Old As String = "2020-01-01 10:00:00.00"
        Exec(Cmn, Cmn.History_DataBase, "INSERT INTO HISTORY (NAME, FILENAME, LABEL_TYPE, CALL_TSTMP) VALUES ('DOE', 'F1.PDF', 'STD', '" & Old & "')")
        Exec(Cmn, Cmn.History_DataBase, "INSERT INTO VFA_PAGES (FILENO, PACK_GUID, TSTAMP) VALUES ('F1.PDF', 'P1', '" & Old & "')")

        Cmn.Move_History_To_Archive(185, 0, Cmn.MySQL_Auth.Port)

        Assert.Equal({"F1.PDF"}, Query(Cmn, Cmn.Archive_DataBase, "SELECT T1.FILENO FROM VFA_PAGES T1, HISTORY T2 WHERE T1.FILENO = T2.FILENAME"))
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
        Exec(Cmn, Cmn.Config_DataBase, "INSERT INTO CFG_MGR (CONFIG_NO, NAME, DFLT_CFG) VALUES (1, 'WARD', 'N')")
        Exec(Cmn, Cmn.Config_DataBase, "DELETE FROM REPORTING WHERE ITEM LIKE 'MOR %'")
        Exec(Cmn, Cmn.Config_DataBase, "INSERT INTO REPORTING (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES " &
             "('MOR REPEAT DATE BLOCK', 'True', 0, 'N', 0), ('MOR DATE BLOCK QTY', '', 3, 'N', 0), ('MOR DATE BLOCK QTY', '', 2, 'N', 1)")

        Cmn.Convert_MOR_Date_Block_Entries_in_Config()

        Assert.Equal({"0|MOR INT TIME DATE BLOCK QTY|0", "0|MOR MED DATE BLOCK QTY|3", "1|MOR INT TIME DATE BLOCK QTY|2", "1|MOR MED DATE BLOCK QTY|0"},
                     Query(Cmn, Cmn.Config_DataBase, "SELECT CONFIG_NO, ITEM, VALUEINT FROM REPORTING WHERE ITEM LIKE 'MOR %' ORDER BY CONFIG_NO, ITEM"))
    End Sub

    ' An import's orphan-med step logs only the meds it deletes; a profile-only med stays and is
    ' not logged as deleted.
    <Fact>
    Public Sub Orphan_Med_Delete_Logs_Only_Deleted_Meds()
        Dim Cmn = New_Common()
        Assert.Empty(Cmn.Validate_SQlite_Database(Cmn.Manual_Interface_DataBase))
        Assert.Empty(Cmn.Validate_SQlite_Database(Cmn.History_DataBase))
        Exec(Cmn, Cmn.Manual_Interface_DataBase, "INSERT INTO PATIENT (IDNO, LASTNAME, FIRSTNAME) VALUES (7, 'DOE', 'JANE')")
        Exec(Cmn, Cmn.Manual_Interface_DataBase, "INSERT INTO MEDS (IDNO, PILL_NO, RXNO, NAME, PROFILE_ONLY, MANUAL_INPUT, KEEP) VALUES " &
             "(7, 1, 'RX1', 'KEPT', 'N', 'N', 'N'), (7, 2, 'RX2', 'ORPHAN', 'N', 'N', 'N'), (7, 3, 'RX3', 'PROFILE', 'Y', 'N', 'N')")

        Dim RC = Cmn.Delete_Orphan_Meds(7, New List(Of Integer) From {1}, "TECH")

        Assert.True(RC.Success)
        Assert.Equal(1, RC.Meds_Affected)
        Assert.Equal({"1", "3"}, Query(Cmn, Cmn.Manual_Interface_DataBase, "SELECT PILL_NO FROM MEDS ORDER BY PILL_NO"))
        Assert.Equal({"Rx:RX2  Med:ORPHAN"}, Query(Cmn, Cmn.History_DataBase, "SELECT OLD_VALUE FROM MANUAL_LOG_DETAILS"))
    End Sub

End Class
