' Runs the service's scheduled work on System.Timers timers, whose Elapsed events arrive on pool
' threads. Load_Tasks loads the configuration, watches the config database file and starts three
' timers. Timer1 bumps usage hourly, and Stats_Timer sends statistics about every twelve hours.
' Timer2 ticks each minute: it reloads the config once the watcher has counted a change, then
' starts the backup when the clock's HH:mm equals Backup_Time, unless another backup began under
' 60 minutes ago. The same tick runs archiving two hours after that time and database validation
' at 03:00. Take_Scheduled_Backup stops Timer2 while it works, so backups do not overlap.
Imports System.IO
Imports System.ServiceProcess
Imports Common
Imports Common.SQL_Cls
Imports System.Security
Imports Common.Non_SQL
Imports System.Net.Http
Imports System.Timers


Module Module1
    Public Config As Common.Non_SQL.Config_Struc

    Dim Full_Config As Common.Non_SQL.Full_Config_Struc
    Public MySQL_Auth As DBMS_Auth_Struc
    Public Machine_GUID As String = ""
    Public WithEvents Config_Watcher As New FileSystemWatcher
    Public Config_Change_Count As Integer = 0
    ''' <summary>
    ''' 3600000 ms is one hour.
    ''' </summary>
    Public WithEvents Timer1 As New Timer(3600000)

    Public WithEvents Timer2 As New Timer(60000)

    ''' <summary>
    ''' The interval is 43240000 ms (12 h 0 min 40 s) plus up to 100000 ms from Rnd(), which returns
    ''' a value in [0, 1).
    ''' </summary>
    Public WithEvents Stats_Timer As New Timer(43240000 + Rnd() * 100000)

    Dim HL7_Config As Common.Non_SQL.HL7_Config_Struc
    Public httpclient As New HttpClient() With {
                    .Timeout = System.TimeSpan.FromSeconds(30)
                    }

    ''' <summary>
    ''' Any failure to write the log is swallowed, so logging can never stop the caller.
    ''' </summary>
    Sub ServiceLog_Debug(Txt As String)
        Try
            Using Logfile As New StreamWriter(SQL_Cls.DataDir & "\Service.log", True)
                Logfile.WriteLine(Format(Now(), "yyyy-MM-dd HH:mm:ss") & " - " & Txt)
            End Using
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Elapsed
        Common.Increase_Usage()
    End Sub

    Public Sub Take_Scheduled_Backup()
        ' Timer2 stays stopped for the whole backup, so no tick can start a second backup
        ' meanwhile.
        Timer2.Stop()
        Cmn_Config = Config.Common
        Common.Exec_Load_Common_Config(Config.Common)

        Try
            ServiceLog_Debug("Starting Backup Program")
            If My.Computer.FileSystem.FileExists(SQL_Cls.ProgramDir & "\DispBackup.exe") Then
                Try
                    ' Strips any quotes wrapped around the configured folder; for example, "D:\Bk"
                    ' in quotes becomes D:\Bk before Take_Backup receives it.
                    While Config.Common.Backup_Folder.StartsWith("""")
                        Config.Common.Backup_Folder = Config.Common.Backup_Folder.TrimStart(CType("""", Char))
                    End While
                    While Config.Common.Backup_Folder.EndsWith("""")
                        Config.Common.Backup_Folder = Config.Common.Backup_Folder.TrimEnd(CType("""", Char))
                    End While
                    Take_Backup(Config.Common.Backup_Folder)
                Catch ex As Exception
                    ServiceLog_Debug("Zentaza Backup Program could not Start" & vbCrLf & "Error : " & ex.Message)
                End Try
            Else
                ServiceLog_Debug("Could Not find the Zentaza Backup Program")
            End If
        Catch ex As Exception
            ServiceLog_Debug("Error with Service Backup - " & ex.Message)
        End Try

        ' The 63-second wait makes sure the clock has left the scheduled HH:mm minute before
        ' Timer2 restarts, so the same minute cannot match again.
        Threading.Thread.Sleep(63000)
        Timer2.Start()

    End Sub
    Sub Debug_Handler(Msg As String)
        ServiceLog_Debug(Msg)
    End Sub
    ''' <summary>
    ''' Handlers for Timer2, Stats_Timer and Archive_Task_Debug are attached with AddHandler, so
    ''' calling this more than once would attach each handler again.
    ''' </summary>
    Public Sub Load_Tasks()
        Timer1.Stop()
        Timer2.Stop()
        Stats_Timer.Stop()
        ServiceLog_Debug("Start of BridaRia")
        AddHandler Timer2.Elapsed, AddressOf Timer2_Tick
        AddHandler Stats_Timer.Elapsed, AddressOf Stats_Timer_Tick
        AddHandler Common.Archive_Task_Debug, AddressOf Debug_Handler
        ' Form1's Backup_Logs writes to Debug_File, so backup log lines land in the same
        ' Service.log.
        Debug_File = SQL_Cls.DataDir & "\Service.log"
        Config_Watcher.Path = SQL_Cls.DataDir.Replace("\", IO.Path.DirectorySeparatorChar)
        Config_Watcher.EnableRaisingEvents = True
        ' The watcher reacts only to last-write changes on the config database file;
        ' Config_Changed counts each one, and Timer2 consumes the count.
        Config_Watcher.Filter = Common.Config_DataBase & ".DB3"
        Config_Watcher.NotifyFilter = IO.NotifyFilters.LastWrite
        AddHandler Config_Watcher.Changed, New IO.FileSystemEventHandler(AddressOf Config_Changed)

        Common.Exec_Load_Config(Full_Config, False, True)
        Config.Common = Full_Config.Common
        MySQL_Auth = Common.MySQL_Auth
        Startup_Tasks()
        ' A non-blank Static_Machine_GUID takes precedence over Machine_GUID.
        If Config.Common.Static_Machine_GUID.Trim.Length > 0 Then
            Machine_GUID = Config.Common.Static_Machine_GUID
        Else
            Machine_GUID = Config.Common.Machine_GUID
        End If
        If Config.Common.Debug_Active Then
            Log_Debug = True
        Else
            Log_Debug = False
        End If
        ServiceLog_Debug("Backup Time : " & Config.Common.Backup_Time)
        ServiceLog_Debug("Backup Folder : " & Config.Common.Backup_Folder)
        Timer2.Interval = 60000
        Timer1.Start()
        Timer2.Start()
        Stats_Timer.Start()


    End Sub

    Private Sub Config_Changed(sender As Object, e As FileSystemEventArgs)
        ' Interlocked is used because watcher events arrive on other threads, and Timer2_Tick
        ' resets the count with Exchange.
        Threading.Interlocked.Increment(Config_Change_Count)
    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs)
        Dim TakeBackup As Boolean = False
        If Config_Change_Count > 0 Then
            ' The old time and folder are kept so that only values that really changed are logged
            ' after the reload.
            Dim backup_Time As String = Config.Common.Backup_Time
            Dim Backup_Folder As String = Config.Common.Backup_Folder

            Threading.Interlocked.Exchange(Config_Change_Count, 0)
            Common.Exec_Load_Common_Config(Config.Common)

            If Config.Common.Debug_Active Then
                ServiceLog_Debug("Debug Active !")
                Log_Debug = True
            Else
                Log_Debug = False
            End If
            If Backup_Folder <> Config.Common.Backup_Folder Then
                ServiceLog_Debug("Config Changed : Backup Folder = " & Config.Common.Backup_Folder)
            End If
            If backup_Time <> Config.Common.Backup_Time Then
                ServiceLog_Debug("Config Changed : Backup Time = " & Config.Common.Backup_Time)
            End If

            Timer2.Interval = 60000

        End If
        ' TimeOfDay.ToString yields hh:mm:ss.fffffff, so its first five characters are HH:mm (for
        ' example 14:30). Backup_Time must hold at least five characters in that same form, or
        ' Substring throws.
        If Now.TimeOfDay.ToString.Substring(0, 5) = Config.Common.Backup_Time.Substring(0, 5) Then
            TakeBackup = True
        End If
        Dim Backup_in_Progress As Boolean = False
        If TakeBackup Then
            ' If the tick lands after second 10, this loop waits until the seconds wrap to 0
            ' through 10, which is in the next minute. The config reload after it makes the
            ' in-progress marker read next current.
            Do While Now.Second > 10
                Threading.Thread.Sleep(1000)
            Loop
            Common.Exec_Load_Common_Config(Config.Common)
        End If
        ' A blank marker means no backup is running; a marker 60 or more minutes old is treated as
        ' stale and ignored.
        If Config.Common.Backup_In_Progress.Trim.Length > 0 Then
            Dim Bkup_Start As Date = Cmn_NonSQL.Return_Date(Config.Common.Backup_In_Progress)
            Backup_in_Progress = (DateDiff(DateInterval.Minute, Bkup_Start, Now) < 60)
        End If
        If TakeBackup Then
            If Backup_in_Progress Then
                ServiceLog_Debug("Backup Skipped.  Already Started at " & Config.Common.Backup_In_Progress)
                TakeBackup = False
            Else
                Take_Scheduled_Backup()
            End If
        End If
        ' Archiving fires when the current time minus two hours equals Backup_Time; for example, a
        ' 01:00 backup gives archiving at 03:00.
        If (Now().AddHours(-2).TimeOfDay.ToString.Substring(0, 5) = Config.Common.Backup_Time.Substring(0, 5)) Then
            Common.Move_History_To_Archive(Config.Common.Retention_Period, 0, Common.MySQL_Auth.Port)
            Common.Archive_Cleanup(Config.Common.Archive_Period, 0, Common.MySQL_Auth.Port)
        End If

        ' The checks run only in minute 0 of hour 3, and only when the configured server is
        ' localhost.
        If Now.Minute = 0& And Now.Hour = 3 And MySQL_Auth.Server.Trim.ToUpper = "LOCALHOST" Then
            Common.Validate_SQlite_Database(Common.History_DataBase)
            Common.Validate_SQlite_Database(Common.Drug_DataBase)
            Common.Validate_SQlite_Database(Common.Config_DataBase)
            Common.Validate_SQlite_Database(Common.Stats_DataBase)
            Common.Validate_SQlite_Database(Common.Manual_Interface_DataBase)

        End If
    End Sub


    ''' <summary>
    ''' Only when Comm_Method starts with W are STATS2 rows counted whose LAST_TSTMP is at least 12
    ''' hours old. The send runs only if there is at least one such row.
    ''' </summary>
    Public Sub Stats_Timer_Tick(sender As Object, e As EventArgs)
        If Config.Common.Comm_Method.StartsWith("W") Then
            Dim SQL As New SQL_Connectors(1)
            Dim Stored_Rows As Integer = 0
            Stats_Timer.Stop()
            If Common.OpenConnection2(SQL.Conn, Common.Stats_DataBase, True, True) Then

                SQL.Cmd.CommandText = "SELECT COUNT(*) FROM STATS2 WHERE LAST_TSTMP <= '" & Format(Now().AddHours(-12), "yyyy-MM-dd HH:mm:ss") & "'"
                Try
                    ' A failed query counts as zero rows, so nothing is sent.
                    Stored_Rows = SQL.Cmd.ExecuteScalar
                Catch ex As Exception
                    Stored_Rows = 0
                End Try
                SQL.Conn.Close()
            End If
            SQL.Dispose()
            If Stored_Rows > 0 Then
                Try
                    ' Each send uses a new Thread_Stats, which disposes itself when its work ends.
                    Dim ThreadObj As New Thread_Stats
                    ThreadObj.Send_Message_in_Thread()
                Catch ex As Exception

                End Try
            End If

        End If     '' OPT_COMM_METHOD starts with W
        ' This sits outside the If, so the timer is restarted on every tick and its interval
        ' starts counting again.
        Stats_Timer.Start()

    End Sub
End Module
