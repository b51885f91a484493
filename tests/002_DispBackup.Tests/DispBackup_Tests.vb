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

End Class
