' Drives the Zentaza service module's ticks directly against a test data folder. One test points
' ProgramDir at the built programs and changes BACKUP TIME while the config watcher runs. It then
' calls Timer2_Tick on a background thread and polls HIST_BACKUP until a message appears. The
' other test seeds a day-old STATS2 row, runs Stats_Timer_Tick once against a Stub_Server, and
' polls until STATS2 is empty. Both stop Timer2 after Load_Tasks, so the backup tick runs only
' when a test calls it.
Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports Xunit
Imports Common

Public Class Service_Tests

    ' Backup_Time changed while the service runs (DataDir written as the program's own, with a "\") is
    ' seen by the config watcher; Timer2's minute tick at that time runs the backup: the zip lands in
    ' Backup_Folder and HIST_BACKUP records it.
    <Fact>
    Public Sub Minute_Tick_Runs_Backup_At_Backup_Time()
        Dim Dir As String = TestData.New_DataDir(True)
        SQL_Cls.DataDir = Path.GetDirectoryName(Dir) & "\" & Path.GetFileName(Dir)
        Dim Cmn As New SQL_Cls(Nothing)
        Cmn.Validate_SQlite_Database(Cmn.History_DataBase)
        Dim Folder As String = Path.Combine(Dir, "Backups")
        Directory.CreateDirectory(Folder)
        ' ProgramDir leads to the built programs, where Take_Scheduled_Backup looks for DispBackup.exe.
        Dim Build As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        ' Walks up the parent folders from the test's base directory until one of them holds
        ' build/DispBackup.exe.
        Do Until File.Exists(Path.Combine(Build.FullName, "build", "DispBackup.exe"))
            Build = Build.Parent
        Loop
        SQL_Cls.ProgramDir = Path.Combine(Build.FullName, "build")
        Cmn.Save_Common_Config_Element("BACKUP FOLDER", Folder, 0, "Y", "", False)
        ' Waits until at least 15 seconds of the minute remain, so the HH:mm written below is
        ' still the current minute when the tick compares it. For example, a start at 10:30:50
        ' waits until 10:31:00.
        Do While Now.Second >= 45
            Thread.Sleep(1000)
        Loop
        ' A different time is saved before Load_Tasks, so that the write after it is a change for
        ' the watcher to report.
        Cmn.Save_Common_Config_Element("BACKUP TIME", "23:59", 0, "Y", "", False)

        Zentaza.Module1.Load_Tasks()
        Zentaza.Module1.Timer2.Stop()
        Cmn.Save_Common_Config_Element("BACKUP TIME", Format(Now, "HH:mm"), 0, "Y", "", False)
        Dim Seen As Date = Now.AddSeconds(10)
        ' A rising Config_Change_Count shows the watcher saw the new time. After 10 seconds the
        ' test goes on anyway, and the backup assertions decide.
        Do Until Zentaza.Module1.Config_Change_Count > 0 OrElse Now > Seen
            Thread.Sleep(100)
        Loop
        Dim Tick As MethodInfo = GetType(Zentaza.Module1).GetMethod("Timer2_Tick", BindingFlags.NonPublic Or BindingFlags.Static)
        ' Timer2_Tick is private, so it is invoked by reflection with a null sender. The
        ' background thread does not keep the test process alive if the backup never ends.
        Dim Worker As New Thread(Sub() Tick.Invoke(Nothing, {Nothing, EventArgs.Empty})) With {.IsBackground = True}
        Worker.Start()

        Dim Deadline As Date = Now.AddSeconds(120)
        Dim History As String = ""
        ' Once a second, all HIST_BACKUP messages are read through a fresh connection. The loop
        ' ends once any message is present or after 120 seconds.
        Do While Now < Deadline
            Thread.Sleep(1000)
            Dim Cnx As New SQL_Cls.SQL_Connectors(1)
            If Cmn.OpenConnection2(Cnx.Conn, Cmn.History_DataBase, False, True) Then
                Cnx.Cmd.CommandText = "SELECT group_concat(MSG) FROM HIST_BACKUP"
                History = Cnx.Cmd.ExecuteScalar().ToString
                Cnx.Conn.Close()
            End If
            Cnx.Dispose()
            If History.Length > 0 Then Exit Do
        Loop
        Assert.Contains("Backup Successful", History)
        Assert.Single(Directory.GetFiles(Folder, "BACKUP ZENTAZA *-S-V4.zip"))
    End Sub

    ''' <summary>
    ''' Asserts that DB opens and returns COUNT(*) of Table. Table is joined into the SQL text, so
    ''' it must be a plain table name.
    ''' </summary>
    Private Shared Function Count(Cmn As SQL_Cls, DB As String, Table As String) As Long
        Dim Cnx As New SQL_Cls.SQL_Connectors(1)
        Assert.True(Cmn.OpenConnection2(Cnx.Conn, DB, True, True))
        Cnx.Cmd.CommandText = "SELECT COUNT(*) FROM " & Table
        Count = CLng(Cnx.Cmd.ExecuteScalar())
        Cnx.Conn.Close()
        Cnx.Dispose()
    End Function

    ' The stats tick posts STATS2's rows older than 12 hours (task STATS3) to the web service; on its
    ' Processed_Ok both stats tables are emptied, with no error row.
    <Fact>
    Public Sub Stats_Upload_Empties_The_Stats_Tables()
        Using Srv As New Stub_Server
            Dim Cmn As SQL_Cls = Srv.New_DataDir("DISPSTATS", "DISPERR")
            Cmn.Save_Local_Config_Element("COMM METHOD", "WG1", 0, "N", "", False)
            Dim Cnx As New SQL_Cls.SQL_Connectors(1)
            Assert.True(Cmn.OpenConnection2(Cnx.Conn, Cmn.Stats_DataBase, True, True))
            Cnx.Cmd.CommandText = "INSERT INTO STATS2 (MANUALL, REPRINT, AUTO, PRINT_TYPE, LAST_TSTMP, MOIS) VALUES (1, 2, 3, 'STD', @T, '2026:01')"
            ' A timestamp one day back puts the row past the 12-hour age limit, so the upload
            ' takes it.
            Cnx.Cmd.Parameters.AddWithValue("@T", Format(Now.AddDays(-1), "yyyy-MM-dd HH:mm:ss"))
            Cnx.Cmd.ExecuteNonQuery()
            Cnx.Conn.Close()
            Zentaza.Backup_Module.Common = New SQL_Cls(Nothing)                 ' relay addresses of this test's stand-in, as at a start
            Zentaza.Module1.Load_Tasks()
            Zentaza.Module1.Stats_Timer_Tick(Nothing, EventArgs.Empty)
            Zentaza.Module1.Timer1.Stop()
            Zentaza.Module1.Timer2.Stop()
            Zentaza.Module1.Stats_Timer.Stop()
            Dim Deadline As Date = Now.AddSeconds(30)
            ' Polls until STATS2 is empty or 30 seconds pass. The extra second afterwards gives
            ' the tick time to finish its remaining writes before the counts and the error table
            ' are checked.
            Do While Count(Cmn, Cmn.Stats_DataBase, "STATS2") > 0 AndAlso Now < Deadline
                Thread.Sleep(500)
            Loop
            Thread.Sleep(1000)
            Assert.Contains("STATS3", File.ReadAllText(Path.Combine(Srv.Root, "received.log")))
            Assert.Equal(0L, Count(Cmn, Cmn.Stats_DataBase, "STATS2"))
            Assert.Equal(0L, Count(Cmn, "DISPERR", "OTH_ERROR"))
        End Using
    End Sub

End Class
