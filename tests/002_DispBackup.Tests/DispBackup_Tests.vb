Imports System.IO
Imports Xunit
Imports Common

Public Class DispBackup_Tests

    Private Shared Function Scalar(Cmn As SQL_Cls, DB As String, Sql As String) As Object
        Dim Cnx As New SQL_Cls.SQL_Connectors(1)
        Assert.True(Cmn.OpenConnection2(Cnx.Conn, DB, False, True))
        Cnx.Cmd.CommandText = Sql
        Scalar = Cnx.Cmd.ExecuteScalar()
        Cnx.Dispose()
    End Function

    ' The scheduled/manual run: the form's Load backs up every table into a zip in the backup
    ' folder, logs it in HIST_BACKUP, and OK closes the form, which removes the in-progress marker.
    <Fact>
    Public Sub Form_Load_Takes_Backup_And_OK_Ends_It()
        Dim Dir As String = TestData.New_DataDir(True)
        Dim Cmn As New SQL_Cls(Nothing)
        Cmn.Validate_SQlite_Database(Cmn.History_DataBase)
        Dim Folder As String = Path.Combine(Dir, "Backups")
        Directory.CreateDirectory(Folder)
        Cmn.Save_Common_Config_Element("BACKUP FOLDER", Folder, 0, "Y", "", False)

        Dim Form As DispBackup.Form1 = DispBackup.My.MyProject.Forms.Form1
        Form.Show()

        Assert.Single(Directory.GetFiles(Folder, "BACKUP ZENTAZA *-S-V4.zip"))
        Assert.Contains("Backup Successful", Scalar(Cmn, Cmn.History_DataBase, "SELECT group_concat(MSG) FROM HIST_BACKUP").ToString)
        Assert.Equal(1L, Scalar(Cmn, Cmn.Config_DataBase, "SELECT COUNT(*) FROM CMN_CONFIG WHERE ITEM = 'BACKUP IN PROGRESS'"))
        Assert.True(Form.OK_Button.Enabled)
        Form.OK_Button.PerformClick()
        Assert.True(Form.IsDisposed)
        Assert.Equal(0L, Scalar(Cmn, Cmn.Config_DataBase, "SELECT COUNT(*) FROM CMN_CONFIG WHERE ITEM = 'BACKUP IN PROGRESS'"))
    End Sub

    ' Each table's export gives that table's result: one on the MySQL engine goes to the MySQL
    ' export (not in this build, so it fails) instead of keeping the SQLite table's success before it.
    <Fact>
    Public Sub MySQL_Table_Gets_Its_Own_Export_Result()
        TestData.New_DataDir(True)
        Dim Cmn As New SQL_Cls(Nothing)
        Directory.CreateDirectory(DispBackup.Backup_Module.Temp_Backup_Folder)
        DispBackup.Backup_Module.Tbl_List.Clear()
        DispBackup.Backup_Module.Tbl_List.Add(New SQL_Cls.Tbl_Struc With {.DB_Name = Cmn.Config_DataBase, .Tb_Name = "CMN_CONFIG", .Engine = "SQLITE"})
        DispBackup.Backup_Module.Tbl_List.Add(New SQL_Cls.Tbl_Struc With {.DB_Name = Cmn.Config_DataBase, .Tb_Name = "LCL_CONFIG", .Engine = "MYSQL"})
        Dim Form As New DispBackup.Form1
        DispBackup.Backup_Module.Tbl_No = 0
        Assert.True(Form.MySQL_Backup().Export_Successful)
        DispBackup.Backup_Module.Tbl_No = 1
        Dim Ret = Form.MySQL_Backup()
        Assert.False(Ret.Export_Successful)
        Assert.StartsWith("MySQL export of " & Cmn.Config_DataBase, Ret.Return_Msg)
        Form.Dispose()
    End Sub
End Class
