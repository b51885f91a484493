Imports Xunit
Public Class zz_tmp_Unh
    <Fact>
    Public Sub Unhandled_Tmp()
        TestData.New_DataDir()
        TestData.Exec(Reprint_Module.Common.Config_DataBase, "DELETE FROM LCL_CONFIG WHERE ITEM IN ('COMM METHOD','COMM DISABLED'); INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, CONFIG_NO) VALUES ('COMM METHOD', 'WG1', 0, -1)")
        Dim Cfg As New Global.Common.Non_SQL.Common_Config_Struc
        Reprint_Module.Common.Exec_Load_Common_Config(Cfg, -1)
        IO.File.WriteAllText("/tmp/003_cfg.txt", "[" & Cfg.Comm_Method & "][" & Cfg.Zentaza_Service_URL & "][" & If(Cfg.Comm_Method_Disabled, "NOTHING") & "]")
        Dim T As New Thread_Unhandled
        T.Send_Unhandled("Zentaza Reprint", "boom", "", "", "", "Main", "stack here")
        System.Threading.Thread.Sleep(8000)
        Dim Log = IO.File.ReadAllText("/tmp/srv003/received.log")
        Assert.Contains("UNHANDLED_6.0", Log)
    End Sub
End Class
