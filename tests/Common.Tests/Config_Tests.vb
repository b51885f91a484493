' Checks how SQL_Cls loads configuration against a freshly built data directory. Each test first
' resets the directory with TestData.New_DataDir. It then writes rows either through SQL_Cls's own
' save methods or as raw INSERTs through the Exec helper. Finally it calls Exec_Load_Config and
' asserts on the Full_Config_Struc that the load fills.
Imports Xunit
Imports Common

Public Class Config_Tests

    ''' <summary>
    ''' Runs one statement on the configuration database with no result read back. The Assert makes
    ''' a failed open fail the test at that point, before any statement is run.
    ''' </summary>
    Private Shared Sub Exec(ByVal Cmn As SQL_Cls, ByVal Sql As String)
        Dim Cnx As New SQL_Cls.SQL_Connectors(1)
        Assert.True(Cmn.OpenConnection2(Cnx.Conn, Cmn.Config_DataBase, False, True))
        Cnx.Cmd.CommandText = Sql
        Cnx.Cmd.ExecuteNonQuery()
        Cnx.Dispose()
    End Sub

    ' 017's install: load, add the report defaults, load again.
    <Fact>
    Public Sub Exec_Load_Config_Reads_Back_Report_Defaults()
        TestData.New_DataDir(True)
        Dim Cmn As New SQL_Cls(Nothing)
        Dim Progress As New List(Of Long)
        ' Records every progress value the load raises, so the test can check that the last one
        ' reached 100.
        AddHandler Cmn.Config_Progress_Changed, Sub(P) Progress.Add(P)
        Dim Cfg As Non_SQL.Full_Config_Struc
        Cmn.Exec_Load_Config(Cfg, True, True, True, False)
        Cmn.Rpt_Config_Add_Defaults(Cfg)
        ' The reload is what brings the rows written by Rpt_Config_Add_Defaults into Cfg.Rpt, and
        ' every assert below reads this second result.
        Cmn.Exec_Load_Config(Cfg, True, True, True, False)

        Assert.Equal("MAIN CONFIG", Cfg.Std.Single.Config_Name)
        Assert.True(Cfg.Common.Report_Defaults_Added)
        Assert.StartsWith("Signature :", Cfg.Rpt.Single.POS_Bot.Single)
        Assert.Contains("POS BOT 10", Cfg.Rpt(0).Item_List)
        Assert.Equal(100, Progress.Last)
    End Sub

    ' Rows as 008 and 016 write them: each configuration gets its own values, a field title
    ' replaces its default in place, an unknown item is listed for deletion.
    <Fact>
    Public Sub Exec_Load_Config_Splits_Rows_By_Configuration()
        TestData.New_DataDir(True)
        Dim Cmn As New SQL_Cls(Nothing)
        ' Registers configuration 1, so the load builds a second entry after MAIN CONFIG; every
        ' row below carries CONFIG_NO 1.
        Exec(Cmn, "INSERT INTO CFG_MGR (CONFIG_NO, NAME, DFLT_CFG) VALUES (1,'WEEKLY','N')")
        Exec(Cmn, "INSERT INTO CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES ('PRINTCOMPRESS','True',0,'N',1)")
        Exec(Cmn, "INSERT INTO CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES ('NB DAYS','',28,'N',1)")
        ' The value is pipe-separated: the first part, REFILLS, is matched against the default
        ' field names, and the second, Refills, becomes Show_Name.
        Exec(Cmn, "INSERT INTO CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES ('FIELD TITLE','REFILLS|Refills|False|M|Rf|Rf:|Rf:|Rf:|Rf|Rf:',5,'N',1)")
        Exec(Cmn, "INSERT INTO CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES ('FOLDING LABEL','False',0,'N',1)")
        Exec(Cmn, "INSERT INTO REPORTING (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES ('MAR TITLE','Weekly MAR',0,'N',1)")
        Exec(Cmn, "INSERT INTO REPORTING (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES ('RXLIST FIELD','0|Rx No|40|Arial|8|Bold',0,'N',1)")
        Dim Cfg As Non_SQL.Full_Config_Struc
        Cmn.Exec_Load_Config(Cfg, True, False, True, False)

        Assert.Equal({"MAIN CONFIG", "WEEKLY"}, Cfg.Std.Select(Function(S) S.Config_Name))
        ' PRINTCOMPRESS was written only for configuration 1, so configuration 0 keeps its
        ' default.
        Assert.False(Cfg.Std(0).Compressed)
        Assert.True(Cfg.Std(1).Compressed)
        Assert.Equal(28, Cfg.Std(1).NbDays_Default)
        Dim Titles = Cfg.Std(1).Field_Titles
        ' Equal counts, plus the lookup at the default's own index, show the title was replaced
        ' rather than appended.
        Assert.Equal(Cfg.Std(0).Field_Titles.Count, Titles.Count)
        Assert.Equal("Refills", Titles(Cfg.Std(0).Field_Titles.FindIndex(Function(T) T.Field_Name = "REFILLS")).Show_Name)
        ' The item key is ITEM followed directly by the field name.
        Assert.Contains("FIELD TITLEREFILLS", Cfg.Std(1).Item_List)
        Assert.Equal({"FOLDING LABEL"}, Cfg.Std(1).NotFound_Item_List)
        Assert.Equal("", Cfg.Rpt(0).MAR_Title)
        Assert.Equal("Weekly MAR", Cfg.Rpt(1).MAR_Title)
        ' The third pipe part of the RXLIST FIELD value, 40, becomes Field_Width.
        Assert.Equal(40, Cfg.Rpt(1).RxList_Fields.Single.Field_Width)
    End Sub

    <Fact>
    Public Sub Common_Config_Element_Save_And_Load()
        TestData.New_DataDir(True)
        Dim Cmn As New SQL_Cls(Nothing)
        Assert.True(Cmn.Save_Common_Config_Element("BACKUP FOLDER", "/backups/zentaza", 0, "Y", "", False))
        Dim Cfg As Non_SQL.Full_Config_Struc
        Cmn.Exec_Load_Config(Cfg, False, True)

        Assert.Equal("/backups/zentaza", Cfg.Common.Backup_Folder)
        ' With these arguments the load fills Common but builds no Std entries.
        Assert.Empty(Cfg.Std)
    End Sub

End Class
