Imports Xunit
Imports Common

' The shipped DISPDDL definitions through the code's own schema path (017/009 DB_Update_Only).
Public Class Schema_Tests

    ' 017's DB update on an empty DataDir: every database and table DDL_DEF lists is created
    ' (STDSETS and the downloaded MASTER_DRUG are data no validation names), patients are mirrored into
    ' DISPRESTORE, MEDS gets its key and CFG_MGR its main configuration.
    <Fact>
    Public Sub DB_Update_Creates_Every_Defined_Table()
        TestData.New_DataDir(True)
        Dim Cmn As New SQL_Cls(Nothing)
        Dim Errors As New List(Of String)
        For Each DB In {Cmn.Image_DataBase, Cmn.Stats_DataBase, Cmn.Custom_DataBase, Cmn.Error_DataBase, Cmn.History_DataBase,
                        Cmn.Manual_Interface_DataBase, Cmn.Drug_DataBase, Cmn.Pill_Photo_DataBase, Cmn.Manual_Photo_DataBase, Cmn.Archive_DataBase}
            Errors.AddRange(Cmn.Validate_SQlite_Database(DB))
        Next
        Assert.Empty(Errors)

        Dim Defined = TestData.Query(Cmn, Cmn.DDL_DataBase, "SELECT DISTINCT DB_NAME, TB_NAME FROM DDL_DEF WHERE DB_NAME NOT IN ('STDSETS', 'MASTER_DRUG')")
        Assert.True(Defined.Count > 60)
        Assert.Empty(Defined.Where(Function(T) Not Cmn.SQLite_Table_Exists(T.Split("."c)(0), T.Split("."c)(1))))
        Assert.True(Cmn.SQLite_Table_Exists("DISPRESTORE", "PATIENT"))
        Assert.Equal({"0.MAIN CONFIG"}, TestData.Query(Cmn, Cmn.Config_DataBase, "SELECT CONFIG_NO, NAME FROM CFG_MGR"))

        Assert.Equal({"MEDS.1"}, TestData.Query(Cmn, Cmn.Manual_Interface_DataBase,
                     "SELECT name, instr(sql, 'PRIMARY KEY (IDNO,PILL_NO)') > 0 FROM sqlite_master WHERE name = 'MEDS'"))
    End Sub

    ' An older DISPERR: COLNAME_CHG renames a column and keeps its data, a column DDL_DEF has and
    ' the table lacks is added with its default, and a table listed in DROPTB is dropped.
    <Fact>
    Public Sub DB_Update_Applies_Renames_Added_Columns_And_Drops()
        TestData.New_DataDir(True)
        Dim Cmn As New SQL_Cls(Nothing)
        TestData.Exec(Cmn, Cmn.Error_DataBase, "CREATE TABLE WEB_ERROR (THREAD VARCHAR(100), METHOD VARCHAR(100), ARGS VARCHAR(500))")
        TestData.Exec(Cmn, Cmn.Error_DataBase, "INSERT INTO WEB_ERROR VALUES ('Main', 'Load', 'Boom')")
        TestData.Exec(Cmn, Cmn.Error_DataBase, "CREATE TABLE OLD_ERRORS (MSG VARCHAR(100))")
        TestData.Exec(Cmn, Cmn.DDL_DataBase, "INSERT INTO COLNAME_CHG (DB_NAME, TB_NAME, OLD_COL_NAME, NEW_COL_NAME) VALUES ('DISPERR','WEB_ERROR','ARGS','ARG')")
        TestData.Exec(Cmn, Cmn.DDL_DataBase, "INSERT INTO DROPTB (DB_NAME, TB_NAME) VALUES ('DISPERR','OLD_ERRORS')")

        Assert.Empty(Cmn.Validate_SQlite_Database(Cmn.Error_DataBase))
        Assert.Equal({"Boom.0"}, TestData.Query(Cmn, Cmn.Error_DataBase, "SELECT ARG, CNT FROM WEB_ERROR"))
        Assert.True(Cmn.DBMS_DB_Field_Exist(Cmn.Error_DataBase, "WEB_ERROR", "TO_TSTMP"))
        Assert.True(Cmn.SQLite_Table_Exists(Cmn.Error_DataBase, "OTH_ERROR"))

        Assert.Empty(Cmn.Drop_Tables_No_Longer_Required())
        Assert.False(Cmn.SQLite_Table_Exists(Cmn.Error_DataBase, "OLD_ERRORS"))
        Assert.True(Cmn.SQLite_Table_Exists(Cmn.Error_DataBase, "WEB_ERROR"))
    End Sub

End Class
