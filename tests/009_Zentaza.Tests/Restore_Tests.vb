Imports System.IO
Imports System.IO.Compression
Imports Xunit
Imports Common

Public Class Restore_Tests

    Private Shared Function Config_Rows(Cmn As SQL_Cls) As String
        Dim Cnx As New SQL_Cls.SQL_Connectors(1)
        If Not Cmn.OpenConnection2(Cnx.Conn, Cmn.Config_DataBase, False, True) Then Return ""
        Cnx.Cmd.CommandText = "SELECT group_concat(ITEM || '=' || VALUECHAR, '|') FROM (SELECT * FROM CMN_CONFIG ORDER BY ITEM)"
        Try
            Config_Rows = Cnx.Cmd.ExecuteScalar().ToString
        Catch ex As Exception
            Config_Rows = ""
        End Try
        Cnx.Dispose()
    End Function

    ' DispBackup's backup job makes the zip; the restore unpacks it (as RestoreABackup does) into an
    ' empty DataDir and imports every table file.
    Private Shared Function Backup_Into_Empty_DataDir(Cmn As SQL_Cls) As String
        Dim Dir As String = TestData.New_DataDir(True)
        Cmn.Validate_SQlite_Database(Cmn.History_DataBase)
        Dim Folder As String = Path.Combine(Dir, "Backups")
        Directory.CreateDirectory(Folder)
        Cmn.Save_Common_Config_Element("BACKUP FOLDER", Folder, 0, "Y", "", False)
        Dim Before As String = Config_Rows(Cmn)
        DispBackup.Backup_Module.Startup_Tasks()
        DispBackup.Backup_Module.Take_Backup(Folder)
        Dim Zip As String = Directory.GetFiles(Folder, "BACKUP ZENTAZA *-V4.zip").Single

        Dim Empty As String = TestData.New_DataDir()
        ZipFile.ExtractToDirectory(Zip, Path.Combine(Empty, "Restore"))
        Zentaza.Module1.Restore_Details_List.Clear()
        Return Before
    End Function

    ' A file of another kind in the restore folder is passed over.
    <Fact>
    Public Sub Backup_Restores_Rows_Into_Empty_DataDir()
        Dim Cmn As New SQL_Cls(Nothing)
        Dim Before As String = Backup_Into_Empty_DataDir(Cmn)
        Assert.Contains("BACKUP FOLDER=", Before)
        File.WriteAllText(Path.Combine(SQL_Cls.DataDir, "Restore", "NOTES.OLDBKP"), "old notes")
        Zentaza.Module1.Restore_All_Sql_Database_Backups(30, 69)
        Assert.Equal(Before, Config_Rows(Cmn))
        Assert.Equal(Zentaza.Module1.Restore_Details_List.Count, Zentaza.Module1.Restore_Details_List.Select(Function(D) D.DB & "." & D.Table).Distinct.Count)
        Assert.All(Zentaza.Module1.Restore_Details_List, Sub(D) Assert.True(D.Rowcount >= 0, D.DB & "." & D.Table))
        Assert.Contains(Zentaza.Module1.Restore_Details_List, Function(D) D.DB = "DISPCFG" AndAlso D.Table = "CMN_CONFIG")
    End Sub

    ' A damaged table file is reported (error list, detail rows) and its table is not restored.
    <Fact>
    Public Sub Damaged_Backup_File_Is_Reported_Not_Restored()
        Dim Cmn As New SQL_Cls(Nothing)
        Backup_Into_Empty_DataDir(Cmn)
        Dim Bkp As String = Path.Combine(SQL_Cls.DataDir, "Restore", "DISPCFG-CMN_CONFIG.SQLITEBKP")
        File.WriteAllText(Bkp, "not a backup" & vbCrLf & File.ReadAllText(Bkp))
        Zentaza.Module1.Restore_All_Sql_Database_Backups(30, 69)
        Assert.Equal("", Config_Rows(Cmn))
        Assert.Equal(-1, Zentaza.Module1.Restore_Details_List.Single(Function(D) D.Table = "CMN_CONFIG").Rowcount)
        Dim Error_Lines = CType(GetType(Zentaza.Module1).GetField("Error_Lines", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing), List(Of String))
        Assert.Contains(Error_Lines, Function(L) L.StartsWith("Error Importing DISPCFG from DISPCFG-CMN_CONFIG.SQLITEBKP"))
    End Sub

    ' No table file of the backup can be read (the configuration's, each damaged): under the restore
    ' screen's message loop the wait for the last table still ends, each file reported.
    <Fact>
    Public Sub Unreadable_Backup_Ends_Under_The_Restore_Screen()
        Dim Cmn As New SQL_Cls(Nothing)
        Backup_Into_Empty_DataDir(Cmn)
        For Each Bkp As String In Directory.GetFiles(Path.Combine(SQL_Cls.DataDir, "Restore"), "*.SQLITEBKP")
            If Bkp.Contains("DISPCFG-") Then File.WriteAllText(Bkp, "not a backup" & vbCrLf & File.ReadAllText(Bkp)) Else File.Delete(Bkp)
        Next
        Zentaza.Module1.Args = Nothing                                   ' as at the program's start
        Dim Ctx = Threading.SynchronizationContext.Current
        Threading.SynchronizationContext.SetSynchronizationContext(New Windows.Forms.WindowsFormsSynchronizationContext)
        Dim Stuck As Boolean = False
        Using Rescue As New Threading.Timer(Sub()
                                                Stuck = True
                                                Zentaza.Module1.Args = New SQLBackup.ImportProgressArgs With {.CurrentBytes = 1, .TotalBytes = 1}
                                            End Sub, Nothing, 20000, Threading.Timeout.Infinite)
            Zentaza.Module1.Restore_All_Sql_Database_Backups(30, 69)
        End Using
        Threading.SynchronizationContext.SetSynchronizationContext(Ctx)
        Assert.False(Stuck)
        Assert.NotEmpty(Zentaza.Module1.Restore_Details_List)
        Assert.All(Zentaza.Module1.Restore_Details_List, Sub(D) Assert.Equal(-1, D.Rowcount))
    End Sub

    ' OK after a restore relaunches the printing program from the program folder; the next restore's
    ' running-programs step lists it and goes on once it has ended.
    <Fact>
    Public Sub Relaunched_Printing_Program_Is_Listed_Until_It_Ends()
        SQL_Cls.ProgramDir = Path.GetFullPath(Path.Combine(AppContext.BaseDirectory, "../../../../build"))
        Zentaza.Module1.Running_Apps.Clear()
        Zentaza.Module1.Restart_Zentaza()
        Dim Closer As New Threading.Thread(Sub()
                                               Threading.Thread.Sleep(3000)
                                               Process.Start("pkill", "-P " & Process.GetCurrentProcess.Id & " -f DispBatch.exe").WaitForExit()
                                           End Sub)
        Closer.Start()
        Zentaza.Module1.Make_Sure_All_Apps_Closed()             ' RunningApp shows until the program ends
        Assert.Contains(Zentaza.Module1.Running_Apps, Function(A) A.Process_Name = "Main Zentaza Application" AndAlso Not A.Running)
    End Sub

End Class
