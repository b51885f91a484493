' Runs a full backup for each database instance found on the machine, started from Form1 and
' showing progress on its controls. Take_Backup loops over the instances. For each one it clears
' the work folders, decides whether the drug and pill photo sets are needed, and builds the table
' list and checks free space in Calc_Disk_Space. Backup_Databases then exports the tables one at a
' time on the BackgroundWorker D, while the calling thread polls and redraws progress. The export
' files and chosen data-folder files are grouped into up to four zip archives in the temp folder,
' copied to the backup folder, and every outcome is written through Log_Details and
' Log_Final_Backup_Result, with module-level fields carrying the table list, row totals, current
' port, error flag and detail messages between these steps.
Imports System.Collections.ObjectModel
Imports System.IO
Imports System.IO.Compression
Imports System.Text.RegularExpressions
Imports System.Threading
Imports Common
Imports Zentaza.Form1
Imports SQLBackup
Module Backup_Module
    ''' <summary>
    ''' The worker runs Backup_Table once per RunWorkerAsync, for one table each time; Backup_Table
    ''' swaps in a fresh instance at the end of each run.
    ''' </summary>
    Public WithEvents D As New System.ComponentModel.BackgroundWorker
    Public Backup_Tb_Progress As Single = 0
    Public Common As New Common.SQL_Cls(My.Application.CommandLineArgs)
    Public Cmn_NonSQL As New Common.Non_SQL
    Dim Cmn_Util As New Common.Admin_User
    Public Args As SQLBackup.ExportProgressArgs
    ''' <summary>
    ''' Fraction of all rows exported so far, between 0 and 1 when the totals are right; recomputed
    ''' on every Show_Table_Progress call.
    ''' </summary>
    Dim Backup_Total_Progress As Single
    ''' <summary>
    ''' Starting remaining-time estimate for the current table, in seconds; zero means the next
    ''' progress update sets it afresh.
    ''' </summary>
    Public Base_Total_Time As Integer = 0
    ''' <summary>
    ''' Time the current table's export started; Backup_Databases sets it just before RunWorkerAsync
    ''' and the remaining-time estimate counts from it.
    ''' </summary>
    Public CurFile_Start As Date
    ''' <summary>
    ''' Tables to export for the current port, rebuilt by Calc_Disk_Space and walked in order by
    ''' Backup_Databases.
    ''' </summary>
    Public Tbl_List As New List(Of Common.SQL_Cls.Tbl_Struc)
    ''' <summary>
    ''' Index into Tbl_List of the table being exported, read by Backup_Table for its log lines.
    ''' </summary>
    Public Tbl_No As Integer = 0
    ''' <summary>
    ''' Scratch record filled for each row read in Calc_Disk_Space before it is added to Tbl_List.
    ''' </summary>
    Public Table As SQL_Cls.Tbl_Struc
    ''' <summary>
    ''' Denominator for overall progress: SQLite row counts plus the table_rows sums that
    ''' information_schema gives for MySQL tables.
    ''' </summary>
    Public Total_Table_Rows As Integer = 0
    ''' <summary>
    ''' Rows of tables already finished, grown by Backup_Table after each export using the last
    ''' progress report.
    ''' </summary>
    Public Cur_Total_Rows As Integer = 0
    ''' <summary>
    ''' Rows per second in Show_Table_Progress is counted from this moment, across all tables of the
    ''' port.
    ''' </summary>
    Public DB_Backup_Start_Time As Date
    Public Backup_Start As Date = Now
    ''' <summary>
    ''' When False, table exclusions are not written to the log; other DoLog_Debug calls are not
    ''' gated by it.
    ''' </summary>
    Public Log_Debug As Boolean = False
    ''' <summary>
    ''' Log file for DoLog_Debug; Take_Backup points it at Backup_Log.Log while running and at
    ''' Service.log when it ends.
    ''' </summary>
    Public Debug_File As String = SQL_Cls.DataDir & "\BACKUP_LOG.LOG"
    Public Cmn_Config As Common.Non_SQL.Common_Config_Struc
    ''' <summary>
    ''' Exports and finished zip files are written here before the zips are copied to the backup
    ''' folder.
    ''' </summary>
    Public Temp_Backup_Folder As String = SQL_Cls.DataDir & "\Temp"
    ''' <summary>
    ''' Staging folder whose whole content becomes one zip file; it is emptied before each archive
    ''' is built.
    ''' </summary>
    Public ToZip_Folder As String = SQL_Cls.DataDir & "\ToZip"
    ''' <summary>
    ''' Set by any failure while a port is processed; Log_Final_Backup_Result reads it to record
    ''' success or failure, and Take_Backup resets it for the next port.
    ''' </summary>
    Dim Err_Found As Boolean = False
    ''' <summary>
    ''' Port of the instance being backed up; 3306 is only the starting value until Take_Backup sets
    ''' it from the instance list.
    ''' </summary>
    Dim Backup_Port As Integer = 3306
    Public BRS As SQLBackup.Main.Backup_Return_Struc
    ''' <summary>
    ''' Messages for the current port, written to the backup detail log by Log_Details, which then
    ''' clears the list.
    ''' </summary>
    Public Backup_Details As New List(Of String)
    ''' <summary>
    ''' Set per port by Check_Backup_Drug_DB; decides whether file number 2 tables, the drug
    ''' data-folder file and the drug zip are included.
    ''' </summary>
    Private Backup_Drug_DB As Boolean
    ''' <summary>
    ''' Set per port by Check_Backup_Pill_Photos; decides whether file number 3 tables, the photo
    ''' data-folder file and the photo zip are included.
    ''' </summary>
    Private Backup_Pill_Photos As Boolean
    ''' <summary>
    ''' Full paths of data-folder files chosen by Get_ProgramData_Backup_Space, copied into the main
    ''' zip by Take_Backup.
    ''' </summary>
    Dim ProgramData_Files_To_Copy As New List(Of String)
    ''' <summary>
    ''' Count of exports that Backup_Table accepts as success; reset to zero for each port.
    ''' </summary>
    Public Success_Tables As Integer = 0
    Public Kicker As String = "S" 'Empty if backup from existing backups or S if manual backup from Zentaza Service

    ''' <summary>
    ''' Prepares Form1 before a backup: Timer1 gets a handler that stops it on its first tick, the
    ''' common configuration is loaded into Cmn_Config with the argument -1, progress and result
    ''' controls are hidden and OK is disabled.
    ''' </summary>
    Sub Startup_Tasks()
        AddHandler Form1.Timer1.Tick, AddressOf Timer1_Tick
        ' Cmn_Config must be loaded before Calc_Disk_Space, Get_ProgramData_Backup_Space and
        ' Take_Backup read Backup_Archive, Backup_Userid and Backup_Password.
        Common.Exec_Load_Common_Config(Cmn_Config, -1)

        Form1.DB_Backup_Lbl.Visible = False
        Form1.DB_Backup_Progressbar.Visible = False
        Form1.Backup_Table_Progress.Visible = False
        Form1.Table_Progress_Lbl.Visible = False
        Form1.OK_Button.Enabled = False
        Form1.Backup_Error.Visible = False
        Form1.Backup_Success.Visible = False
        Form1.Backup_Estimate_Lbl.Visible = False
        Form1.Backup_Speed_Lbl.Visible = False
        Form1.ProgressBar1.Value = 0
        Form1.Backup_Dtl.Text = "Backup Initial Steps"
        Form1.Refresh()
        Common.DoEvents()
        Form1.Timer1.Start()

    End Sub

    ''' <summary>
    ''' Runs on the worker thread for the table at Tbl_No. A failed export result is logged and
    ''' added to Backup_Details, so Take_Backup marks the port as failed; a thrown exception is only
    ''' logged. Afterwards the finished table's size is added to Cur_Total_Rows, so the next table's
    ''' progress starts from the right base.
    ''' </summary>
    Sub Backup_Table() Handles D.DoWork
        ' Zero tells Show_Table_Progress to take its next estimate as the new base for this table.
        Base_Total_Time = 0

        Try
            BRS = Form1.MySQL_Backup(Backup_Port)
            If BRS.Export_Successful = False Then
                ' Tbl_List(Tbl_No) names the table that Backup_Databases selected before starting
                ' this run.
                DoLog_Debug("Error Backing Up : " & Tbl_List(Tbl_No).DB_Name & "." & Tbl_List(Tbl_No).Tb_Name & " Msg =  " & BRS.Return_Msg)
                Backup_Details.Add("Error Backing Up : " & Tbl_List(Tbl_No).DB_Name & "." & Tbl_List(Tbl_No).Tb_Name & "  Msg = " & BRS.Return_Msg)
            Else
                ' Success_Tables decides in Take_Backup whether this port holds a Zentaza
                ' database. Below major version 11 every successful export counts; from 11 one
                ' counts only when the first listed table uses the MYSQL engine.
                If My.Application.Info.Version.Major < 11 Then
                    Success_Tables += 1
                ElseIf My.Application.Info.Version.Major >= 11 Then
                    If Tbl_List(0).Engine = "MYSQL" Then
                        Success_Tables += 1
                    End If
                End If
                DoLog_Debug(BRS.Rows_Exported.ToString & " rows Exported")
            End If
            ' TotalRowsInCurrentTable from the last progress report is taken as the finished
            ' table's size. Example: after tables of 500 and 300 rows, Cur_Total_Rows is 800. When
            ' no report arrived, Args is Nothing and nothing is added.
            If Args IsNot Nothing Then Cur_Total_Rows += Args.TotalRowsInCurrentTable
        Catch ex As Exception
            DoLog_Debug("Error Backing Up : " & Tbl_List(Tbl_No).DB_Name & "." & Tbl_List(Tbl_No).Tb_Name & " Msg =  " & ex.Message)
        End Try

        ' Assigning a new worker to a WithEvents field moves the Handles D.DoWork binding onto it,
        ' so the next RunWorkerAsync still runs Backup_Table. Clearing Args makes Show_Table_Progress
        ' return early until the next export reports progress.
        D.Dispose()
        D = New System.ComponentModel.BackgroundWorker
        Args = Nothing

    End Sub

    ''' <summary>
    ''' Returns the row count of one table, or 0 when the connection cannot be opened or the query
    ''' fails; each query failure is logged. Calc_Disk_Space calls it only for SQLite tables, where
    ''' the count feeds Total_Table_Rows.
    ''' </summary>
    Function Count_Table_Rows(DB As String, table As String, Engine As String, PortNo As Integer) As Integer

        Dim SQLiteConnector As New Common.SQL_Cls.SQLite_Connectors(1)
        Dim Conn_SQL As New SQL_Cls.SQL_Connectors(1)
        Dim RowCnt As Integer = 0

        ' SQLite tables are opened by database name through OpenConnection2; any other engine goes
        ' to the MySQL instance on PortNo.
        If Engine = "SQLITE" Then
            If Common.OpenConnection2(SQLiteConnector.Conn, DB, False, True) Then
                SQLiteConnector.Cmd.CommandText = "SELECT COUNT(*) FROM " & table

                Try
                    RowCnt = CInt(SQLiteConnector.Cmd.ExecuteScalar)
                Catch ex As Exception
                    DoLog_Debug("Error Counting Rows from Sqlite DB :" & DB & " - " & ex.Message)
                End Try
                SQLiteConnector.Conn.Close()
            End If

        Else
            If Common.OpenConnection_Port(Conn_SQL.Conn, DB, PortNo) Then
                ' Tables whose upper-cased name contains HIST_P take the Rows figure from SHOW
                ' TABLE STATUS instead of a COUNT(*) scan; for InnoDB tables that figure is an
                ' estimate.
                If Not table.ToUpper.Contains("HIST_P") Then
                    Conn_SQL.Cmd.CommandText = "SELECT COUNT(*) FROM " & table
                    Try
                        RowCnt = CInt(Conn_SQL.Cmd.ExecuteScalar)
                    Catch ex As Exception
                        DoLog_Debug("Error Counting Rows from MYSQL DB :" & DB & " - " & ex.Message)
                    End Try
                Else
                    ' Single quotes in the name are doubled so it stays inside the quoted LIKE
                    ' pattern.
                    Conn_SQL.Cmd.CommandText = "SHOW TABLE STATUS LIKE '" & table.Replace("'", "''") & "'"
                    Try
                        Conn_SQL.Rdr = Conn_SQL.Cmd.ExecuteReader
                        If Conn_SQL.Rdr.Read = True Then
                            RowCnt = CInt(Conn_SQL.Rdr("Rows"))
                        End If
                        Conn_SQL.Rdr.Close()
                    Catch ex As Exception
                        DoLog_Debug("Error Getting Rows Status for HIST_PRINTOUT from MySql - " & ex.Message)
                    End Try
                End If
                Conn_SQL.Conn.Close()
            End If
        End If
        ' Both connector objects are disposed whichever engine branch ran.
        Conn_SQL.Dispose()
        SQLiteConnector.Dispose()
        Return RowCnt

    End Function
    ''' <summary>
    ''' Estimates the MySQL working space in MB for the tables in table_List, a parenthesised list
    ''' of quoted names such as ('A','B'). One UNION ALL branch per schema group (ZENTAZA,
    ''' ZENTAZAARCH, PILL_PHOTOS and other DISP% schemas) sums data plus index size and row
    ''' estimates. The result is the total plus the largest branch. Example: branches of 300, 50, 20
    ''' and 10 MB give 380 + 300 = 680.
    ''' </summary>
    Function Count_Mysql_Database_Space(table_List As String, PortNo As Integer) As Integer

        Dim Conn_SQL As New SQL_Cls.SQL_Connectors(1)
        Dim TotalSize As Integer = 0
        Dim Size As Integer = 0
        Dim Max_Tbl_Size As Integer = 0
        'Note update Minimum free space in Verify_Backup_Path if change code
        If Common.OpenConnection_Port(Conn_SQL.Conn, "", PortNo) Then
            Conn_SQL.Cmd.CommandText = "select sum((data_length+index_length)/1024/1024), " &
                                       "sum(table_rows) AS MB from information_schema.tables where table_schema = 'ZENTAZA'"
            Conn_SQL.Cmd.CommandText &= " and Table_name in " & table_List
            Conn_SQL.Cmd.CommandText &= " UNION ALL "
            Conn_SQL.Cmd.CommandText &= "select sum((data_length+index_length)/1024/1024), " &
                                       "sum(table_rows) AS MB from information_schema.tables where table_schema = 'ZENTAZAARCH'"
            Conn_SQL.Cmd.CommandText &= " and Table_name in " & table_List
            Conn_SQL.Cmd.CommandText &= " UNION ALL "
            Conn_SQL.Cmd.CommandText &= "select sum((data_length+index_length)/1024/1024), " &
                                       "sum(table_rows) AS MB from information_schema.tables where table_schema = 'PILL_PHOTOS' "
            Conn_SQL.Cmd.CommandText &= " and Table_name in " & table_List
            Conn_SQL.Cmd.CommandText &= " UNION ALL "
            Conn_SQL.Cmd.CommandText &= "select sum((data_length+index_length)/1024/1024), " &
                                       "sum(table_rows) AS MB from information_schema.tables where table_schema like 'DISP%' and not table_schema in ('ZENTAZA', 'ZENTAZAARCH') "
            Conn_SQL.Cmd.CommandText &= " and Table_name in " & table_List

            Conn_SQL.Rdr = Conn_SQL.Cmd.ExecuteReader

            ' A branch with no matching tables returns NULL sums; CInt then throws and Size
            ' becomes 0, and the row addition is skipped by its own catch.
            Do While Conn_SQL.Rdr.Read
                Try
                    Size = CInt(Conn_SQL.Rdr(0))
                Catch ex As Exception
                    Size = 0
                End Try
                TotalSize += Size
                If Size > Max_Tbl_Size Then Max_Tbl_Size = Size
                Try
                    ' Adds to the module total rather than to a local, so Calc_Disk_Space must
                    ' reset Total_Table_Rows before calling this.
                    Total_Table_Rows += Conn_SQL.Rdr(1)
                Catch ex As Exception
                    'Keep going no matter what
                End Try
            Loop
            Conn_SQL.Rdr.Close()
            Conn_SQL.Conn.Close()
        End If

        Conn_SQL.Dispose()
        Return TotalSize + Max_Tbl_Size

    End Function
    ''' <summary>
    ''' Redraws progress from the latest export report in Args while Backup_Databases waits on the
    ''' worker. It shows the current table's percentage, overall progress mapped into the Start_PCT
    ''' to End_PCT band of ProgressBar1, and the database bar. Example: with Start_PCT 10, End_PCT
    ''' 45, Total_Table_Rows 1000, Cur_Total_Rows 400 and current row 100, overall is 0.5 and
    ''' ProgressBar1 shows CInt(10 + 35 * 0.5) = 28.
    ''' </summary>
    Sub Show_Table_Progress(Start_PCT As Integer, End_PCT As Integer)
        Dim Backup_Percentage As Integer
        Dim Backup_Current_Time As Single
        Dim Backup_Speed As Integer
        Dim Pct As Single

        ' There is no report yet for this table, so there is nothing to draw.
        If Args Is Nothing Then Return
        Try
            Backup_Percentage = CInt(Args.CurrentRowIndexInCurrentTable / Args.TotalRowsInCurrentTable * 100)
            ' Math.Min keeps the value within the bar's 0 to 100 range if the index ever passes
            ' the reported total.
            Form1.Backup_Table_Progress.Value = Math.Min(Backup_Percentage, 100)
            Pct = CSng(Args.CurrentRowIndexInCurrentTable / Args.TotalRowsInCurrentTable)
            Backup_Total_Progress = CSng((Cur_Total_Rows + Args.CurrentRowIndexInCurrentTable) / Total_Table_Rows)
            Form1.ProgressBar1.Value = CInt(Start_PCT + (End_PCT - Start_PCT) * Backup_Total_Progress)
            '** Estimate Remaining time for file
            Backup_Current_Time = CSng((Now - CurFile_Start).TotalMilliseconds / Pct / 1000)
            ' The first estimate for each table becomes the base; the label is only written once
            ' an estimate falls below it.
            If Base_Total_Time = 0 Then Base_Total_Time = CInt(Backup_Current_Time)
            Backup_Current_Time -= DateDiff(DateInterval.Second, CurFile_Start, Now)
            If Backup_Current_Time < 0 Then Backup_Current_Time = 0
            ' The label only changes when the estimate drops, so the shown time never climbs back
            ' up. Backup_Table resets Base_Total_Time to 0 for each table.
            If Backup_Current_Time < Base_Total_Time Then
                Form1.Backup_Estimate_Lbl.Text = "Current Table Estimate Backup Time : " & Backup_Current_Time.ToString("0") & " seconds"
                Base_Total_Time = CInt(Backup_Current_Time)
            End If
            '** Calculate Backup Speed
            Backup_Speed = CInt((Cur_Total_Rows + Args.CurrentRowIndexInCurrentTable) / (Now - DB_Backup_Start_Time).TotalSeconds)
            Form1.Backup_Speed_Lbl.Text = "Backup Speed at : " & Backup_Speed.ToString("0") & " rows / second"
            '*** Update Pct
            Backup_Percentage = CInt((Cur_Total_Rows + Args.CurrentRowIndexInCurrentTable) / Total_Table_Rows * 100)
            Form1.DB_Backup_Progressbar.Value = Math.Min(Backup_Percentage, 100)
            Common.DoEvents()
        Catch
            'Nothing - Just being invalid data here
        End Try

    End Sub
    ''' <summary>
    ''' Appends one timestamped line to Debug_File, opening and closing the file on each call; it is
    ''' called from the worker thread as well as the form thread.
    ''' </summary>
    Sub DoLog_Debug(Msg As String)

        Using sw As StreamWriter = New StreamWriter(Debug_File, True)
            sw.WriteLine(Format(Now, "yyyy-MM-dd HH:mm:ss") & " : " & Msg)
        End Using

    End Sub


    ''' <summary>
    ''' From major version 10 this leaves out SQLite tables of ZENTAZASA other than MAN_CONFIG, of
    ''' DISPCFG other than LCL_CONFIG, and all of DISPSECU. MySQL tables are never excluded here.
    ''' </summary>
    Function Exclude_Table(table As Common.SQL_Cls.Tbl_Struc) As Boolean

        Dim Excluded As Boolean = False
        'Exclude Tables for Version 10+
        If My.Application.Info.Version.Major >= 10 Then
            If table.Engine = "SQLITE" Then
                If table.DB_Name = "ZENTAZASA" Then
                    If Not table.Tb_Name = "MAN_CONFIG" Then
                        Excluded = True
                    End If
                ElseIf table.DB_Name = "DISPCFG" Then
                    If Not table.Tb_Name = "LCL_CONFIG" Then
                        Excluded = True
                    End If
                Else
                    If table.DB_Name = "DISPSECU" Then
                        Excluded = True
                    End If
                End If
            End If
        End If

        ' Exclusions are logged only when Log_Debug is True.
        If Excluded And Log_Debug Then
            DoLog_Debug("Table Excluded : Engine=" & table.Engine & ", Table=" & table.DB_Name & "." & table.Tb_Name)
        End If

        Return Excluded

    End Function

    ''' <summary>
    ''' Exports each table in Tbl_List in order, one at a time, on the worker D. Before starting a
    ''' table the loop waits for the previous one, redrawing progress every 300 ms; after the loop
    ''' it waits once more for the last table. Start_PCT to End_PCT is the share of ProgressBar1
    ''' this phase fills.
    ''' </summary>
    Sub Backup_Databases(Start_PCT As Integer, End_PCT As Integer)

        Form1.DB_Backup_Progressbar.Value = 0
        Form1.DB_Backup_Lbl.Visible = True
        Form1.DB_Backup_Progressbar.Visible = True
        Form1.Backup_Table_Progress.Visible = True
        Form1.Table_Progress_Lbl.Visible = True
        Form1.Backup_Estimate_Lbl.Visible = True
        Form1.Backup_Speed_Lbl.Visible = True
        Form1.Backup_Dtl.Text = "Backup Databases"

        DB_Backup_Start_Time = Now

        For i As Integer = 0 To Tbl_List.Count - 1
            'Call back ever 1/4 sec
            While D.IsBusy
                Thread.Sleep(300)
                Show_Table_Progress(Start_PCT, End_PCT)
            End While

            ' Tbl_No and CurFile_Start must be set before RunWorkerAsync, since Backup_Table and the time
            ' estimate read them.
            Tbl_No = i
            Form1.DB_Backup_Lbl.Text = "Exporting : " & Tbl_List(i).DB_Name & ", Table : " & Tbl_List(i).Tb_Name
            Form1.Backup_Table_Progress.Value = 0
            Common.DoEvents()
            DoLog_Debug("Executing Export of : " & Tbl_List(i).DB_Name & ", Table : " & Tbl_List(i).Tb_Name)
            CurFile_Start = Now
            D.RunWorkerAsync()

        Next i
        'Wait ending of last thread
        While D.IsBusy
            Thread.Sleep(300)
            Show_Table_Progress(Start_PCT, End_PCT)
        End While

        D.Dispose()
        Form1.DB_Backup_Lbl.Visible = False
        Form1.DB_Backup_Progressbar.Visible = False
        Form1.Backup_Table_Progress.Visible = False
        Form1.Table_Progress_Lbl.Visible = False

    End Sub

    Function Check_Backup_Drug_DB(portNo As Integer) As Boolean

        Dim Conn_SQL As SQL_Cls.SQL_Connectors = New SQL_Cls.SQL_Connectors(1)
        Dim Drug_Count As Integer = 0

        If Common.DBMS_Table_Exists(Common.Drug_DataBase, "NDC", portNo) Then
            If Common.OpenConnection_Port(Conn_SQL.Conn, Common.Drug_DataBase, portNo) Then
                Conn_SQL.Cmd.CommandText = "select count(*) from NDC " &
                       "where MANUAL_STATUS <> '' OR DRUG_BATCH <> '' OR DRUG_EXPIRY <> '' OR PHOTO_ID >= 5000000"
                Try
                    Drug_Count = CInt(Conn_SQL.Cmd.ExecuteScalar)
                Catch ex As Exception
                    'Just ignore it - Not Important
                End Try
                Conn_SQL.Conn.Close()
            End If
        End If

        Conn_SQL.Dispose()
        Return (Drug_Count > 0)

    End Function

    Function Check_Backup_Pill_Photos(portNo As Integer) As Boolean

        Dim Conn_SQL As SQL_Cls.SQL_Connectors = New SQL_Cls.SQL_Connectors(1)
        Dim Pill_Count As Integer = 0

        If Common.DBMS_Table_Exists(Common.Pill_Photo_DataBase, "PILL_PHOTOS", portNo) Then
            If Common.OpenConnection_Port(Conn_SQL.Conn, Common.Pill_Photo_DataBase, portNo) Then
                Conn_SQL.Cmd.CommandText = "select count(*) from PILL_PHOTOS " &
                           "where PHOTO_ID >= 5000000"
                Try
                    Pill_Count = CInt(Conn_SQL.Cmd.ExecuteScalar)
                Catch ex As Exception
                    'Ignore if error
                End Try
                Conn_SQL.Conn.Close()
            End If
        End If
        If Pill_Count = 0 Then
            If Common.DBMS_Table_Exists(Common.Manual_Photo_DataBase, "PILL_PHOTOS", portNo) Then
                If Common.OpenConnection_Port(Conn_SQL.Conn, Common.Manual_Photo_DataBase, portNo) Then
                    Conn_SQL.Cmd.CommandText = "select count(*) from PILL_PHOTOS"
                    Try
                        Pill_Count = CInt(Conn_SQL.Cmd.ExecuteScalar)
                    Catch ex As Exception
                        'Ignore if error
                    End Try
                    Conn_SQL.Conn.Close()
                End If
            End If
        End If

        Conn_SQL.Dispose()
        Return (Pill_Count > 0)

    End Function

    ''' <summary>
    ''' Builds Tbl_List for this port and checks that drive C: has room for the work. Names come
    ''' from the DDL database's DDL_DEF joined to DB_BACKUP on database and engine, one query per
    ''' backup file number: 1 always, 2 only with Backup_Drug_DB, 3 only with Backup_Pill_Photos, 4
    ''' only when the configuration asks for the archive. Get_ProgramData_Backup_Space also runs
    ''' here and fills the data-folder copy list. Returns False, with a message in Backup_Details,
    ''' when free space is short; otherwise True, even for an empty table list.
    ''' </summary>
    Function Calc_Disk_Space(REG_CS As Char, PortNo As Integer) As Boolean

        Dim SQLiteConnector As New Common.SQL_Cls.SQLite_Connectors(1)
        Dim TblList As String = "("
        Dim Total_Backups As Long
        ' Both row totals start at zero here; Count_Mysql_Database_Space adds to Total_Table_Rows
        ' later in this call.
        Total_Table_Rows = 0
        Cur_Total_Rows = 0

        Tbl_List.Clear()
        If Common.OpenConnection_Local_UnEncrypted(SQLiteConnector.Conn, Common.DDL_DataBase, Nothing) Then
            For i As Integer = 1 To 4
                If i = 2 AndAlso Not Backup_Drug_DB Then
                    Continue For
                ElseIf i = 3 AndAlso Not Backup_Pill_Photos Then
                    Continue For
                ElseIf i = 4 AndAlso Not Cmn_Config.Backup_Archive Then
                    Continue For
                End If

                SQLiteConnector.Cmd.CommandText = "SELECT DISTINCT T1.DB_NAME, T1.TB_NAME, T1.ENGINE "
                SQLiteConnector.Cmd.CommandText &= "FROM DDL_DEF T1, DB_BACKUP T2"
                ' Rows marked '2' apply in both modes; the other accepted value is the REG_CS
                ' passed by Take_Backup, R below major version 10 and C from 10.
                SQLiteConnector.Cmd.CommandText &= " WHERE T2.REG_CS IN ('2','" & REG_CS & "')"
                SQLiteConnector.Cmd.CommandText &= " AND T2.BKP_FILENO = " & i.ToString
                SQLiteConnector.Cmd.CommandText &= " AND T1.DB_NAME = T2.DB"
                ' Database and table names starting with LTC are never exported.
                SQLiteConnector.Cmd.CommandText &= " AND T1.DB_NAME NOT LIKE 'LTC%'"
                SQLiteConnector.Cmd.CommandText &= " AND T1.TB_NAME NOT LIKE 'LTC%'"
                SQLiteConnector.Cmd.CommandText &= " AND T1.ENGINE = T2.ENGINE"
                SQLiteConnector.Cmd.CommandText &= " ORDER BY T1.DB_NAME, T1.TB_NAME"
                Try
                    SQLiteConnector.Rdr = SQLiteConnector.Cmd.ExecuteReader
                    Do While SQLiteConnector.Rdr.Read
                        Table.DB_Name = SQLiteConnector.Rdr(0)
                        Table.Tb_Name = SQLiteConnector.Rdr(1)
                        Table.Engine = SQLiteConnector.Rdr(2)
                        ' Exclude_Table drops SQLite tables that version 10 and later do not back
                        ' up; they add nothing to the list or to the totals.
                        If Exclude_Table(Table) Then Continue Do

                        ' SQLite tables are counted now and their rows go into Total_Table_Rows.
                        ' MySQL tables are listed with Rows 0; their row and size figures come
                        ' later, from one information_schema query over the names gathered in
                        ' TblList.
                        If Table.Engine = "SQLITE" Then
                            If Common.SQLite_Table_Exists(Table.DB_Name, Table.Tb_Name) = True Then
                                Table.Rows = Count_Table_Rows(Table.DB_Name, Table.Tb_Name, Table.Engine, PortNo)
                                Tbl_List.Add(Table)
                                Total_Table_Rows += Table.Rows
                            End If
                        Else
                            If Common.MySQL_Table_Exists(Table.DB_Name, Table.Tb_Name, PortNo) = True Then
                                Table.Rows = 0
                                Tbl_List.Add(Table)
                                ' Builds the IN list as 'A','B', with the trailing comma trimmed
                                ' after the loop.
                                TblList &= "'" & Table.Tb_Name.Replace("'", "''") & "',"
                            End If
                        End If

                    Loop
                    SQLiteConnector.Rdr.Close()
                    ' This is a list of all the DB.Tb to backup
                Catch ex As Exception
                    DoLog_Debug("Error Reading DDL Table : " & ex.Message)
                End Try
            Next i
            ' With no MySQL tables this yields (), which the length test below treats as empty.
            TblList = TblList.TrimEnd(CType(",", Char)) & ")"
            SQLiteConnector.Conn.Close()
        End If
        SQLiteConnector.Dispose()

        'Check amount of space for backup in ProgramData
        Total_Backups = CType(Get_ProgramData_Backup_Space(), Long)

        'Check Backup Space for Mysql databases
        If My.Application.Info.Version.Major >= 11 And TblList.Trim.Length > 4 Then
            ' Runs only from major version 11 and only when TblList holds a name: () is 2
            ' characters, while one table A gives ('A') at 5. Without this call Total_Table_Rows
            ' holds SQLite rows only.
            Total_Backups += Count_Mysql_Database_Space(TblList, Backup_Port)
        End If

        'Check space on C: drive available
        Dim MyDrives() As DriveInfo = DriveInfo.GetDrives
        ' Only the drive whose root starts with C:\ is checked, whatever folders the backup uses.
        For i As Integer = 0 To MyDrives.Count - 1
            If MyDrives(i).RootDirectory.ToString.StartsWith("C:\") Then
                ' Free bytes divided by 1048000 give roughly megabytes, compared with the MB
                ' total. Example: 2,096,000,000 free bytes is 2000, so a 2500 MB need fails and no
                ' export runs for this port.
                If MyDrives(i).TotalFreeSpace / 1048000 < CDbl(Total_Backups) Then
                    DoLog_Debug("C: Drive requires " & Total_Backups.ToString & " MB of free working space.  Please cleanup drive before doing a Backup")
                    Backup_Details.Add("C: Drive requires " & Total_Backups.ToString & " MB of free working space.  Please cleanup drive before doing a Backup")
                    Return False
                End If
            End If
        Next i
        Return True

    End Function

    ''' <summary>
    ''' Deletes the files in the top level of Folder that match FileSearch, leaving subfolders
    ''' alone. Returns False when any delete fails, but still tries the rest. The folder must exist;
    ''' otherwise GetFiles throws to the caller.
    ''' </summary>
    Function Empty_Folder(Folder As String, Optional FileSearch As String = "*.*") As Boolean

        Dim Cur_Files As ReadOnlyCollection(Of String)
        Dim i As Integer
        Empty_Folder = True

        Cur_Files = My.Computer.FileSystem.GetFiles(Folder, FileIO.SearchOption.SearchTopLevelOnly, FileSearch)
        For i = 0 To Cur_Files.Count - 1
            Try
                My.Computer.FileSystem.DeleteFile(Cur_Files(i))
            Catch ex As Exception
                Empty_Folder = False
            End Try
        Next i
        Return Empty_Folder

    End Function

    ''' <summary>
    ''' Chooses which top-level files of the data folder go into the main zip and returns their
    ''' total size in MB. ProgramData_Files_To_Copy is rebuilt on every call, so Take_Backup copies
    ''' what the last Calc_Disk_Space found. A file must pass the long name filter first, and the
    ''' later tests can only remove it again. Any exception ends the scan and returns the size of
    ''' the files accepted so far; Calc_Disk_Space converts the result with CType to Long.
    ''' </summary>
    Public Function Get_ProgramData_Backup_Space()
        Dim Backup As Single = 0
        Dim Include As Boolean
        ProgramData_Files_To_Copy.Clear()
        Try
            Dim Cur_File As FileInfo
            Dim Cur_Files As ReadOnlyCollection(Of String)
            Cur_Files = My.Computer.FileSystem.GetFiles(SQL_Cls.DataDir, FileIO.SearchOption.SearchTopLevelOnly)
            Include = False
            For i As Integer = 0 To Cur_Files.Count - 1
                Cur_File = My.Computer.FileSystem.GetFileInfo(Cur_Files(i))
                ' Rules out programs, images, temp, log and zip files, the exported BKP files, the
                ' photo and master drug files, and other files named by prefix, suffix or
                ' substring of the upper-cased name.
                If Not Cur_File.Name.ToUpper.EndsWith(".EXE") And
                   Not Cur_File.Name.ToUpper.EndsWith(".JPG") And
                   Not Cur_File.Name.ToUpper.EndsWith(".TMP") And
                   Not Cur_File.Name.ToUpper.EndsWith(".DLL") And
                   Not Cur_File.Name.ToUpper.EndsWith(".BKP") And
                   Not Cur_File.Name.ToUpper.EndsWith(".ZIP") And
                   Not Cur_File.Name.ToUpper.Contains("PRINT_TEST.PDF") And
                   Not Cur_File.Name.ToUpper.StartsWith("PILL_PHOTO") And
                   Not Cur_File.Name.ToUpper.StartsWith("MAN_PHOTO") And
                   Not Cur_File.Name.ToUpper.StartsWith("MASTER_DRUG") And
                   Not Cur_File.Name.ToUpper.Contains("BACKUP ZENTAZA") And
                   Not Cur_File.Name.ToUpper.Contains("AGREEMENT") And
                   Not Cur_File.Name.ToUpper.Contains("CONFIGLOADED") And
                   Not Cur_File.Name.ToUpper.Contains("DSP_SNLIST") And
                   Not Cur_File.Name.ToUpper.StartsWith("EMAR_") And
                   Not Cur_File.Name.ToUpper.Contains("HDR2FILE") And
                   Not Cur_File.Name.ToUpper.Contains("TC_OUTPUT") And
                   Not Cur_File.Name.ToUpper.Contains("TRAYLOG") And
                   Not Cur_File.Name.ToUpper.Contains("UNINSTALL") And
                   Not Cur_File.Name.ToUpper.Contains("-SHM") And
                   Not Cur_File.Name.ToUpper.Contains("-WAL") And
                   Not Cur_File.Name.ToUpper.EndsWith(".LOG") And
                   Not Cur_File.Name.ToUpper.StartsWith("QS1") And
                   Not Cur_File.Name.ToUpper.StartsWith("PHARMASERV") And
                   Not Cur_File.Name.ToUpper.StartsWith("PHSERV") And
                   Not Cur_File.Name.ToUpper.StartsWith("PIONEER") And
                   Not Cur_File.Name.ToUpper.Contains("SQLITEBKP") And
                   Not Cur_File.Name.ToUpper.Contains("MYSQLBKP") Then
                    ' Include resets to True for each file that passes the filter, so the checks
                    ' below only ever turn it off.
                    Include = True

                    'Exclude Databases removed 
                    If My.Application.Info.Version.Major >= 11 AndAlso
                        (Cur_File.FullName.ToUpper.Contains("ZENTAZAHIST.DB") Or
                         Cur_File.FullName.ToUpper.Contains("DISPCUST.DB") Or
                         Cur_File.FullName.ToUpper.Contains("DISPSECU.DB") Or
                         Cur_File.Name.ToUpper.StartsWith("ZENTAZA-NDC") Or
                         Cur_File.Name.ToUpper.StartsWith("ZENTAZAARCH") Or
                         Cur_File.FullName.ToUpper.Contains("ZENTAZA.DB")) Then
                        Include = False
                    End If
                    ' The archive, drug and photo files follow the same switches as the table
                    ' exports: Backup_Archive in the configuration, Backup_Drug_DB and
                    ' Backup_Pill_Photos.
                    If Cur_File.Name.ToUpper.StartsWith("ZENTAZAARCH") And Not Cmn_Config.Backup_Archive Then
                        Include = False
                    ElseIf Cur_File.Name.ToUpper.StartsWith("ZENTAZA.DB") And Not Backup_Drug_DB Then
                        Include = False
                    ElseIf Cur_File.Name.ToUpper.StartsWith("PILL_PHOTOS") And Not Backup_Pill_Photos Then
                        Include = False
                    End If

                    ' .DB3 files are left out below major version 10.
                    If (Cur_File.Name.ToUpper.EndsWith(".DB3") Or Cur_File.Name.ToUpper.EndsWith(".DB3")) And
                        My.Application.Info.Version.Major < 10 Then
                        Include = False
                    End If

                    If Include Then
                        ' Sizes are summed in KB and divided once more on return. Example: files
                        ' of 3 MB and 2 MB (5,242,880 bytes) give 5120 KB, and 5 is returned.
                        Backup = Backup + Cur_File.Length / 1024
                        ProgramData_Files_To_Copy.Add(Cur_File.FullName)
                    End If
                End If
            Next i
        Catch
        End Try

        Return Backup / 1024

    End Function
    ''' <summary>
    ''' Backs up each instance returned by Find_All_Instance_Store_Names in turn, writing the zips
    ''' to Backup_Folder. Per port it creates and clears the work folders, sets the drug and photo
    ''' switches, lists tables and checks space, exports the tables, builds the main, drug, photo
    ''' and archive zips in the temp folder, reaches the backup folder (mapping a network drive if
    ''' needed), copies the zips there and deletes the temp copies. Every path through a port,
    ''' including GoTo Exit_Bup_Folder, ends at the final result logging, except the Continue For
    ''' taken for a port with no counted export.
    ''' </summary>
    Sub Take_Backup(Backup_Folder As String)
        Dim REG_CS As Char = CType("R", Char)
        Dim Backup_Tstamp As String
        Dim Backup_Main_File As String
        Dim Backup_Drug_File As String
        Dim Backup_Pill_Photo_File As String
        Dim Backup_Arch_File As String
        Dim backup_file As String
        Dim drug_backup_file As String
        Dim photo_backup_file As String
        Dim arch_backup_file As String
        Dim Backup_Ok As Boolean

        ' Hundredths are kept so the string can be parsed back with CDate for every log entry; it
        ' is taken once, so all ports of the run share it.
        Backup_Tstamp = Format(Now, "yyyy-MM-dd HH:mm:ss.ff")
        Err_Found = False
        Backup_Ok = True

        Backup_Details.Clear()
        ' Version 10 and later select DB_BACKUP rows marked C; earlier versions use R.
        If My.Application.Info.Version.Major >= 10 Then REG_CS = CType("C", Char)
        Dim Cur_Files As ReadOnlyCollection(Of String)
        Dim Cur_File As FileInfo
        Dim Drive_Path As String = ""

        If My.Application.Info.Version.Major >= 11 Then
            DoLog_Debug("Finding List of MySQL Instances")
        End If
        Dim SQL_Instances As New List(Of Common.Non_SQL.SQL_Instance_List)
        SQL_Instances.AddRange(Common.Find_All_Instance_Store_Names())

        ' Log lines of this run go to Backup_Log.Log; the path is set back to Service.log after
        ' the last port.
        Debug_File = SQL_Cls.DataDir & "\Backup_Log.Log"
        For Inst = 0 To SQL_Instances.Count - 1
            ' Each port starts with no counted exports, so one port's result cannot carry over to
            ' the next.
            Success_Tables = 0

            Form1.Label1.Text = "Backup in Progress .... Please wait"
            Form1.DB_Backup_Lbl.Visible = False
            Form1.DB_Backup_Progressbar.Visible = False
            Form1.Backup_Table_Progress.Visible = False
            Form1.Table_Progress_Lbl.Visible = False

            ' Both the shared MySQL authentication port and Backup_Port move to this instance; the
            ' exports and every query below use them.
            Common.MySQL_Auth.Port = SQL_Instances(Inst).Port
            Backup_Port = SQL_Instances(Inst).Port

            ' A folder that cannot be created ends this port: the message is logged and control
            ' jumps to the final result logging.
            If Not My.Computer.FileSystem.DirectoryExists(Temp_Backup_Folder) Then
                Try
                    My.Computer.FileSystem.CreateDirectory(Temp_Backup_Folder)
                Catch ex As Exception
                    Backup_Details.Add("No access to :  " & Temp_Backup_Folder)
                    DoLog_Debug("No access to :  " & Temp_Backup_Folder)
                    Err_Found = True
                    Log_Details(Backup_Details, Backup_Folder, Backup_Tstamp, Backup_Port)
                    GoTo Exit_Bup_Folder
                End Try
            End If
            If Not My.Computer.FileSystem.DirectoryExists(ToZip_Folder) Then
                Try
                    My.Computer.FileSystem.CreateDirectory(ToZip_Folder)
                Catch ex As Exception
                    Backup_Details.Add("No access to :  " & ToZip_Folder)
                    Err_Found = True

                    Log_Details(Backup_Details, Backup_Folder, Backup_Tstamp, Backup_Port)
                    GoTo Exit_Bup_Folder
                End Try
            End If
            Form1.OK_Button.Enabled = False
            Form1.Backup_Error.Visible = False
            Form1.Backup_Success.Visible = False
            ' The port number is shown only when there are several instances, from version 11.
            If My.Application.Info.Version.Major >= 11 And SQL_Instances.Count > 1 Then Form1.Label1.Text = "Backup Port #" & SQL_Instances(Inst).Port.ToString & " in Progress .... Please wait"
            Form1.ProgressBar1.Value = 0
            Form1.Refresh()
            Common.DoEvents()

            'Cleanup Folders
            Form1.Backup_Dtl.Text = "Cleaning Data Folder"
            Form1.Refresh()
            Common.DoEvents()

            ' Leftovers from an earlier run are removed, including export files left in the data
            ' folder.
            Empty_Folder(Temp_Backup_Folder)
            Empty_Folder(ToZip_Folder)
            Empty_Folder(SQL_Cls.DataDir, "*.SQLITEBKP")
            Empty_Folder(SQL_Cls.DataDir, "*.MYSQLBKP")

            ' Progress runs in bands: 5 after cleanup, 10 after the space check, 10 to 45 for
            ' exports, 50 to 65 for zips, 70 to 85 for copies, and 96 to 98 in the final logging.
            Form1.ProgressBar1.Value = 5
            Form1.Backup_Dtl.Text = "Verifying Disk Space"
            Form1.Refresh()
            Common.DoEvents()

            DoLog_Debug("Verifying if Drug Database Backup Required")
            ' These two flags must be set before Calc_Disk_Space, which uses them to choose file
            ' numbers and data-folder files.
            Backup_Drug_DB = Check_Backup_Drug_DB(Backup_Port)
            DoLog_Debug("Verifying if Pill Photos Backup Required")
            Backup_Pill_Photos = Check_Backup_Pill_Photos(Backup_Port)

            DoLog_Debug("Verifying Disk Space")
            'Check if enough disk space available:
            If Calc_Disk_Space(REG_CS, Backup_Port) Then
                Form1.ProgressBar1.Value = 10
                DoLog_Debug("Backup Started for Port #" & Backup_Port.ToString)
                Form1.Backup_Dtl.Text = "Backing Up Databases"
                Form1.Refresh()
                Common.DoEvents()

                Try
                    ' Exports fill progress from 10 to 45 percent; an exception here is only
                    ' logged, and the Success_Tables test below decides what follows.
                    Backup_Databases(10, 45)
                Catch ex As Exception
                    DoLog_Debug("Error in Backup_Databases : " & ex.Message)
                End Try
                ' When no exported table counted, the port is not treated as a Zentaza database.
                ' Continue For skips every zip, copy and logging step for it.
                If Success_Tables = 0 Then
                    DoLog_Debug("Port #" & Backup_Port & " is not a Zentaza Database,  Port Skipped")
                    Backup_Details.Clear()
                    Err_Found = False
                    Continue For
                End If
                ' Any message added during export means at least one table failed, so the port is
                ' reported as failed even though the zips are still built.
                If Backup_Details.Count = 0 Then
                    Backup_Details.Add("Databases all Backed Up Successfully !")
                Else
                    Err_Found = True
                End If

                Form1.ProgressBar1.Value = 45
                DoLog_Debug("Database Exports Completed")
                Form1.Backup_Table_Progress.Visible = False
                Form1.DB_Backup_Progressbar.Visible = False
                Form1.DB_Backup_Lbl.Visible = False
                Form1.Table_Progress_Lbl.Visible = False
                Form1.Backup_Estimate_Lbl.Visible = False
                Form1.Backup_Speed_Lbl.Visible = False
                Form1.Backup_Dtl.Text = "Gathering File List to Backup "
                Common.DoEvents()

                '**Backup Zentaza File
                Try
                    If My.Application.Info.Version.Major >= 10 And SQL_Instances.Count > 1 Then
                        ' With several instances from version 10, the name carries the instance's
                        ' version and port so zips of different ports differ; otherwise the
                        ' application version is used. Kicker adds S or an empty string before the
                        ' -V4 suffix.
                        Backup_Main_File = "\BACKUP ZENTAZA " & Format(Now, "yyyy-MM-dd HH.mm.ss") & "_" & SQL_Instances(Inst).Zentaza_Version & "_" & SQL_Instances(Inst).Port.ToString & "-" & Kicker & "-V4.zip"
                    Else
                        Backup_Main_File = "\BACKUP ZENTAZA " & Format(Now, "yyyy-MM-dd HH.mm.ss") & "_" & My.Application.Info.Version.ToString & "-" & Kicker & "-V4.zip"
                    End If

                    backup_file = Temp_Backup_Folder & Backup_Main_File
                    Form1.Backup_Dtl.Text = "File : " & Backup_Main_File

                    'Copy All files in Progamdata other than Exe, Jpg, Temp, SQLITE-*, BKP and Zip files to Zentaza_zip directory
                    For i As Integer = 0 To ProgramData_Files_To_Copy.Count - 1
                        'drop directory portion of file name to get the file name
                        Try
                            ' The regex removes everything up to the last slash or backslash.
                            ' Example: C:\Data\CONFIG.DB becomes CONFIG.DB.
                            Dim cur_filename As String = Regex.Replace(ProgramData_Files_To_Copy.Item(i), ".*[\\/]", "")
                            My.Computer.FileSystem.CopyFile(ProgramData_Files_To_Copy.Item(i), ToZip_Folder & "\" & cur_filename)
                        Catch ex As Exception
                            Backup_Ok = False
                            Err_Found = True
                            Backup_Details.Add("Error Copying File " & ProgramData_Files_To_Copy.Item(i) & " - " & ex.Message)
                            DoLog_Debug("Error Copying File " & ProgramData_Files_To_Copy.Item(i) & " - " & ex.Message)
                        End Try
                    Next i
                    Form1.ProgressBar1.Value = 50
                    Form1.Backup_Dtl.Text = "Creating Zip File"
                    DoLog_Debug("Creating Main Zip File")
                    Try
                        ' Every export whose extension ends in BKP is considered; those for the
                        ' drug, archive and photo sets stay in the temp folder for their own zips.
                        Cur_Files = My.Computer.FileSystem.GetFiles(Temp_Backup_Folder, FileIO.SearchOption.SearchTopLevelOnly, "*.*BKP")
                        For i As Integer = 0 To Cur_Files.Count - 1
                            Cur_File = My.Computer.FileSystem.GetFileInfo(Cur_Files(i))
                            'Backup everyting except backup Db to Disk directory
                            If Not Cur_File.Name.ToUpper.StartsWith("ZENTAZA-NDC") And
                               Not Cur_File.Name.ToUpper.StartsWith("ZENTAZAARCH") And
                               Not Cur_File.Name.ToUpper.StartsWith("MAN_PHOTO") And
                               Not Cur_File.Name.ToUpper.StartsWith("PILL_PHOTO") Then
                                My.Computer.FileSystem.MoveFile(Cur_File.FullName, ToZip_Folder & "\" & Cur_File.Name)

                            End If
                        Next i

                        'Now zip all the files
                        Form1.DB_Backup_Lbl.Text = "Compressing Backup Files"
                        Form1.DB_Backup_Progressbar.Value = 0
                        Form1.DB_Backup_Lbl.Visible = True
                        Form1.DB_Backup_Progressbar.Visible = True
                        Common.DoEvents()
                        Cur_Files = My.Computer.FileSystem.GetFiles(ToZip_Folder, FileIO.SearchOption.SearchTopLevelOnly, "*.*")
                        ' No zip is created from an empty staging folder, and the later FileExists
                        ' test then skips its copy.
                        If Cur_Files.Count > 0 Then
                            ' The zip is written to the temp folder, outside ToZip_Folder, so the
                            ' archive does not include itself.
                            ZipFile.CreateFromDirectory(ToZip_Folder, backup_file)
                            DoLog_Debug("Saving Main Backup in Zip File Completed")
                        End If
                    Catch ex As Exception
                        Backup_Ok = False
                        Err_Found = True
                        Backup_Details.Add("Error Saving Main Backup in Zip File - " & ex.Message)
                        DoLog_Debug("Error Saving Main Backup in Zip File - " & ex.Message)
                    End Try
                Catch ex As Exception
                    Backup_Ok = False
                    Backup_Details.Add("Error Backing Up the file :  " & backup_file & " - " & ex.Message)
                    DoLog_Debug("Error Backing Up the file :  " & backup_file & " - " & ex.Message)
                    Err_Found = True
                End Try
                If Backup_Ok Then
                    Backup_Details.Add("Main Backup File Successful !")
                    DoLog_Debug("Main Backup File Successful !")
                End If

                Form1.ProgressBar1.Value = 55
                Form1.DB_Backup_Progressbar.Visible = False
                Common.DoEvents()
                '**Backup Drug File
                Try
                    ' Each later archive resets Backup_Ok and empties ToZip_Folder first, so the
                    ' previous set's files are not zipped again.
                    Backup_Ok = True
                    Empty_Folder(ToZip_Folder)
                    If Backup_Drug_DB Then
                        If My.Application.Info.Version.Major >= 10 And SQL_Instances.Count > 1 Then
                            Backup_Drug_File = "\BACKUP ZENTAZA_DRUG " & Format(Now, "yyyy-MM-dd HH.mm.ss") & "_" & SQL_Instances(Inst).Zentaza_Version & "_" & SQL_Instances(Inst).Port.ToString & "-" & Kicker & "-V4.zip"
                        Else
                            Backup_Drug_File = "\BACKUP ZENTAZA_DRUG " & Format(Now, "yyyy-MM-dd HH.mm.ss") & "_" & My.Application.Info.Version.ToString & "-" & Kicker & "-V4.zip"
                        End If

                        drug_backup_file = Temp_Backup_Folder & Backup_Drug_File
                        Form1.Backup_Dtl.Text = "File : " & Backup_Drug_File
                        Try
                            ' Only exports named ZENTAZA-NDC go into the drug zip.
                            Cur_Files = My.Computer.FileSystem.GetFiles(Temp_Backup_Folder, FileIO.SearchOption.SearchTopLevelOnly, "ZENTAZA-NDC*.*BKP")
                            For i As Integer = 0 To Cur_Files.Count - 1
                                Cur_File = My.Computer.FileSystem.GetFileInfo(Cur_Files(i))
                                My.Computer.FileSystem.MoveFile(Cur_Files(i), ToZip_Folder & "\" & Cur_File.Name)
                            Next i
                            'Now zip all the files
                            Cur_Files = My.Computer.FileSystem.GetFiles(ToZip_Folder, FileIO.SearchOption.SearchTopLevelOnly, "*.*")
                            If Cur_Files.Count > 0 Then
                                ZipFile.CreateFromDirectory(ToZip_Folder, drug_backup_file)
                                DoLog_Debug("Saving Drug Database Zip File Completed")
                            End If
                        Catch ex As Exception
                            DoLog_Debug("Error Saving Drug Database Zip File - " & ex.Message)
                            Backup_Details.Add("Error Saving Drug Database Zip File - " & ex.Message)
                            Backup_Ok = False
                            Err_Found = True
                        End Try
                    Else
                        Backup_Details.Add("No Manual Updates to Drug Database.  Backup Not Taken")
                        DoLog_Debug("No Manual Updates to Drug Database.  Backup Not Taken")
                    End If
                Catch ex As Exception
                    Backup_Details.Add("Error Backing Up the Drug Database - " & ex.Message)
                    Err_Found = True
                End Try
                ' Success is reported only when the drug set was wanted and built without error.
                If Backup_Ok And Backup_Drug_DB Then
                    Backup_Details.Add("Drug Database Backup Successful !")
                    DoLog_Debug("Drug Database Backup Successful !")
                End If

                Form1.ProgressBar1.Value = 60
                Form1.DB_Backup_Progressbar.Visible = False
                Common.DoEvents()
                '**Backup Photo File
                Try
                    Backup_Ok = True
                    Empty_Folder(ToZip_Folder)
                    If Backup_Pill_Photos Then
                        If My.Application.Info.Version.Major >= 10 And SQL_Instances.Count > 1 Then
                            Backup_Pill_Photo_File = "\BACKUP ZENTAZA_PHOTOS " & Format(Now, "yyyy-MM-dd HH.mm.ss") & "_" & SQL_Instances(Inst).Zentaza_Version & "_" & SQL_Instances(Inst).Port.ToString & "-" & Kicker & "-V4.zip"
                        Else
                            Backup_Pill_Photo_File = "\BACKUP ZENTAZA_PHOTOS " & Format(Now, "yyyy-MM-dd HH.mm.ss") & "_" & My.Application.Info.Version.ToString & "-" & Kicker & "-V4.zip"
                        End If
                        photo_backup_file = Temp_Backup_Folder & Backup_Pill_Photo_File
                        Form1.Backup_Dtl.Text = "File : " & Backup_Pill_Photo_File
                        Try
                            ' The *_PHOTOS* pattern picks the photo exports for this zip.
                            Cur_Files = My.Computer.FileSystem.GetFiles(Temp_Backup_Folder, FileIO.SearchOption.SearchTopLevelOnly, "*_PHOTOS*.*BKP")
                            For i As Integer = 0 To Cur_Files.Count - 1
                                Cur_File = My.Computer.FileSystem.GetFileInfo(Cur_Files(i))
                                My.Computer.FileSystem.MoveFile(Cur_Files(i), ToZip_Folder & "\" & Cur_File.Name)
                            Next i
                            'Now zip all the files
                            Cur_Files = My.Computer.FileSystem.GetFiles(ToZip_Folder, FileIO.SearchOption.SearchTopLevelOnly, "*.*")
                            If Cur_Files.Count > 0 Then
                                ZipFile.CreateFromDirectory(ToZip_Folder, photo_backup_file)
                                DoLog_Debug("Saving Pill Photos Zip File Completed")
                            End If
                        Catch ex As Exception
                            DoLog_Debug("Error Saving Pill Photos Zip File - " & ex.Message)
                            Backup_Details.Add("Error Saving Pill Photos Zip File - " & ex.Message)
                            Backup_Ok = False
                            Err_Found = True
                        End Try
                    Else
                        Backup_Details.Add("No Manual Updates to Pill Photos.  Backup Not Taken")
                        DoLog_Debug("No Manual Updates to Pill Photos.  Backup Not Taken")
                    End If
                Catch ex As Exception
                    Backup_Details.Add("Error Backing Up the Pill Photos Database - " & ex.Message)
                    Err_Found = True
                End Try
                If Backup_Pill_Photos And Backup_Ok Then
                    Backup_Details.Add("Pill Photos Backup Successful !")
                    DoLog_Debug("Pill Photos Backup Successful !")
                End If

                Form1.ProgressBar1.Value = 65
                Form1.DB_Backup_Progressbar.Visible = False
                Common.DoEvents()
                '**Backup Archive Database
                Try
                    Backup_Ok = True
                    Empty_Folder(ToZip_Folder)
                    If Cmn_Config.Backup_Archive Then
                        If My.Application.Info.Version.Major >= 10 And SQL_Instances.Count > 1 Then
                            Backup_Arch_File = "\BACKUP ZENTAZA_ARCHIVE " & Format(Now, "yyyy-MM-dd HH.mm.ss") & "_" & SQL_Instances(Inst).Zentaza_Version & "_" & SQL_Instances(Inst).Port.ToString & "-" & Kicker & "-V4.zip"
                        Else
                            Backup_Arch_File = "\BACKUP ZENTAZA_ARCHIVE " & Format(Now, "yyyy-MM-dd HH.mm.ss") & "_" & My.Application.Info.Version.ToString & "-" & Kicker & "-V4.zip"
                        End If
                        arch_backup_file = Temp_Backup_Folder & Backup_Arch_File
                        Form1.Backup_Dtl.Text = "File : " & Backup_Arch_File
                        Try
                            ' Only exports starting with ZENTAZAARCH go into the archive zip.
                            Cur_Files = My.Computer.FileSystem.GetFiles(Temp_Backup_Folder, FileIO.SearchOption.SearchTopLevelOnly, "ZENTAZAARCH*.*BKP")
                            For i As Integer = 0 To Cur_Files.Count - 1
                                Cur_File = My.Computer.FileSystem.GetFileInfo(Cur_Files(i))
                                My.Computer.FileSystem.MoveFile(Cur_Files(i), ToZip_Folder & "\" & Cur_File.Name)
                            Next i
                            'Now zip all the files
                            Cur_Files = My.Computer.FileSystem.GetFiles(ToZip_Folder, FileIO.SearchOption.SearchTopLevelOnly, "*.*")
                            If Cur_Files.Count > 0 Then
                                ZipFile.CreateFromDirectory(ToZip_Folder, arch_backup_file)
                                DoLog_Debug("Saving Archive Backup Completed")
                            End If
                        Catch ex As Exception
                            DoLog_Debug("Error Saving Archive File - " & ex.Message)
                            Backup_Details.Add("Error Saving Archive File - " & ex.Message)
                            Backup_Ok = False
                            Err_Found = True
                        End Try
                    Else
                        Backup_Details.Add("Archive Database not configured for Backup")
                        DoLog_Debug("Archive Database not configured for Backup")
                    End If
                Catch ex As Exception
                    Backup_Details.Add("Error Backing Up Archive Database - " & ex.Message)
                    DoLog_Debug("Error Backing Up Archive Database - " & ex.Message)
                    Err_Found = True
                End Try
                If Cmn_Config.Backup_Archive And Backup_Ok Then
                    Backup_Details.Add("Archive Backup Successful !")
                    DoLog_Debug("Archive Backup Successful !")
                End If
                Common.DoEvents()
                ' ToZip_Folder is left empty once all archives of the port are built.
                Empty_Folder(ToZip_Folder)
                '**********END OF THIS PER PORT ---------------------------------
                '*** Start of end of bacbup single port

                Dim Drive_Letter As String = ""
                Dim Drive_Type As String = ""
                ' Trailing backslashes are removed so the paths built below get exactly one
                ' separator.
                Do While Backup_Folder.EndsWith("\")
                    Backup_Folder = Backup_Folder.TrimEnd("\"c)
                Loop
                ' For a drive letter path, the drive type comes from DriveInfo; that type decides
                ' below whether network access is tested.
                If Backup_Folder.Substring(1, 1) = ":" Then
                    Drive_Letter = Backup_Folder.Substring(0, 1)
                    Dim Drives() As DriveInfo = DriveInfo.GetDrives()

                    For Each Drive As DriveInfo In Drives
                        If Drive.Name.Substring(0, 1) = Drive_Letter Then Drive_Type = Drive.DriveType.ToString.ToUpperInvariant
                    Next
                Else
                    'Maybe a UNC path and if so possible use an existing mapping?
                    If Backup_Folder.StartsWith("\\") Then
                        DoLog_Debug("Searching for Mapped Drive for " & Backup_Folder)
                        Dim MappedDrive As String = Cmn_Util.GetDriveForUNC(Backup_Folder)
                        If MappedDrive IsNot Nothing Then
                            DoLog_Debug("Mapped Drive Found " & MappedDrive)
                            Backup_Folder = MappedDrive
                        Else
                            DoLog_Debug("Mapped Drive not Found")
                        End If
                    End If
                End If

                'This trys to confirm if an existing connection exists
                If Backup_Folder.StartsWith("\\") Or Drive_Type = "NETWORK" Then
                    Try
                        DoLog_Debug("Validating Network Folder Access : " & Backup_Folder)
                        If My.Computer.FileSystem.DirectoryExists(Backup_Folder) Then
                            Using sw As StreamWriter = New StreamWriter(Backup_Folder & "\test.txt")
                                sw.WriteLine(1)
                            End Using
                            My.Computer.FileSystem.DeleteFile(Backup_Folder & "\test.txt")
                            DoLog_Debug("Valid Network Folder Access !")
                        Else
                            DoLog_Debug("No Access to Network. Trying to add Connection")
                            Drive_Path = Cmn_Util.MapNetworkDrive(Backup_Folder, Cmn_Config.Backup_Userid, Cmn_Config.Backup_Password)
                            If Drive_Path.Trim.Length > 0 Then
                                Err_Found = True
                                DoLog_Debug("Unable to connect to Network Drive : " & vbCrLf & Drive_Path)
                                Backup_Details.Add("Unable to connect to Network Drive : " & vbCrLf & Drive_Path)
                                Log_Details(Backup_Details, Backup_Folder, Backup_Tstamp, Backup_Port)
                            Else
                                DoLog_Debug("Valid Connection Added")
                            End If
                        End If
                    Catch
                        ' A failed write or delete is handled like an unreachable folder, and a
                        ' mapping is attempted.
                        DoLog_Debug("Exception Thrown.  No Access to Network Drive.  Trying to add Connection")
                        Drive_Path = Cmn_Util.MapNetworkDrive(Backup_Folder, Cmn_Config.Backup_Userid, Cmn_Config.Backup_Password)
                        If Drive_Path.Trim.Length > 0 Then
                            Err_Found = True
                            DoLog_Debug("Unable to connect to Network Drive : " & vbCrLf & Drive_Path)
                            Backup_Details.Add("Unable to connect to Network Drive : " & vbCrLf & Drive_Path)
                            Log_Details(Backup_Details, Backup_Folder, Backup_Tstamp, Backup_Port)
                        Else
                            DoLog_Debug("Valid Connection Added")
                        End If
                    End Try
                End If
                ' Only a failed mapping leaves Drive_Path non-empty. The zips then stay in the
                ' temp folder, and because Err_Found is set, Log_Final_Backup_Result does not
                ' empty it.
                If Drive_Path.Trim.Length = 0 Then
                    DoLog_Debug("Copying Main Backup File at Final Location : " & Backup_Folder)
                Else
                    Err_Found = True
                    DoLog_Debug("Backup Folder not found.  Leaving File in TEMP")
                    Backup_Details.Add("Backup Folder not found.  Leaving File in TEMP folder")
                    Log_Details(Backup_Details, Backup_Folder, Backup_Tstamp, Backup_Port)
                    GoTo Exit_Bup_Folder
                End If
                '*** end of add cony to folder

                'Copy Main Backup File to Final Location
                If My.Computer.FileSystem.FileExists(backup_file) Then
                    Try
                        Form1.DB_Backup_Lbl.Text = "Copying Main Backup File to Final Location"
                        My.Computer.FileSystem.CopyFile(backup_file, Backup_Folder & "\" & Backup_Main_File)
                        Form1.ProgressBar1.Value = 70
                        Common.DoEvents()
                        Try
                            My.Computer.FileSystem.DeleteFile(backup_file)
                        Catch ex As Exception
                            DoLog_Debug("Error Deleting File " & backup_file & " - " & ex.Message)
                        End Try
                    Catch ex As Exception
                        Err_Found = True
                        DoLog_Debug("Error Copying Main File to " & Backup_Folder & " - " & ex.Message)
                    End Try
                End If
                ' The drug, photo and archive copies move progress from 73 to 85 as each
                ' completes.
                If My.Computer.FileSystem.FileExists(drug_backup_file) Then
                    Try
                        DoLog_Debug("Copying Drug Database Backup File at Final Location")
                        Form1.DB_Backup_Lbl.Text = "Copying Drug Database Backup File to Final Location"
                        My.Computer.FileSystem.CopyFile(drug_backup_file, Backup_Folder & "\" & Backup_Drug_File)
                        Form1.ProgressBar1.Value = 73
                        Common.DoEvents()

                        Try
                            My.Computer.FileSystem.DeleteFile(drug_backup_file)
                            Form1.ProgressBar1.Value = 75
                            Common.DoEvents()
                        Catch ex As Exception
                            DoLog_Debug("Error Deleting File " & drug_backup_file & " - " & ex.Message)
                        End Try
                    Catch ex As Exception
                        DoLog_Debug("Error Copying Drug Database Backup File at Final Location - " & ex.Message)
                        Backup_Details.Add("Error Copying Drug Database Backup File at final Location - " & ex.Message)
                        Err_Found = True
                    End Try

                End If
                If My.Computer.FileSystem.FileExists(photo_backup_file) Then
                    Try
                        DoLog_Debug("Copying Pill Photos Zip File at Final Location")
                        Form1.DB_Backup_Lbl.Text = "Copying Pill Photos Backup File to Final Location"
                        My.Computer.FileSystem.CopyFile(photo_backup_file, Backup_Folder & "\" & Backup_Pill_Photo_File)
                        Form1.ProgressBar1.Value = 77
                        Common.DoEvents()

                        Try
                            My.Computer.FileSystem.DeleteFile(photo_backup_file)
                            Form1.ProgressBar1.Value = 80
                            Common.DoEvents()
                        Catch ex As Exception
                            DoLog_Debug("Error Deleting File " & photo_backup_file & " - " & ex.Message)
                        End Try
                    Catch ex As Exception
                        Err_Found = True
                        DoLog_Debug("Error Copying Pill Photos Backup to " & Backup_Folder & " - " & ex.Message)
                        Backup_Details.Add("Error Copying Pill Photos Backup to " & Backup_Folder & " - " & ex.Message)
                    End Try
                End If

                ' A failed archive copy logs its details at once and jumps to the final result
                ' logging, skipping the Log_Details call below.
                If My.Computer.FileSystem.FileExists(arch_backup_file) Then
                    Try
                        DoLog_Debug("Copying Archive Zip File at Final Location")
                        Form1.DB_Backup_Lbl.Text = "Copying Archive Backup File to Final Location"
                        My.Computer.FileSystem.CopyFile(arch_backup_file, Backup_Folder & "\" & Backup_Arch_File)
                        Form1.ProgressBar1.Value = 82
                        Common.DoEvents()

                        Try
                            My.Computer.FileSystem.DeleteFile(arch_backup_file)
                            Form1.ProgressBar1.Value = 85
                            Common.DoEvents()
                        Catch ex As Exception
                            DoLog_Debug("Error Deleting File " & arch_backup_file & " - " & ex.Message)
                        End Try
                    Catch ex As Exception
                        Err_Found = True
                        DoLog_Debug("Error Copying Archive Backup File to " & Backup_Folder & " - " & ex.Message)
                        Backup_Details.Add("Error Copying Archive Backup File to " & Backup_Folder & " - " & ex.Message)
                        Log_Details(Backup_Details, Backup_Folder, Backup_Tstamp, Backup_Port)
                        GoTo Exit_Bup_Folder
                    End Try
                End If
            Else
                ' Calc_Disk_Space returned False, and its message is already in Backup_Details.
                Err_Found = True
            End If

            ' Writes whatever messages remain; earlier Log_Details calls have already cleared what
            ' they wrote.
            Log_Details(Backup_Details, Backup_Folder, Backup_Tstamp, Backup_Port)

            '** Delete files in Bup_Folder 
Exit_Bup_Folder:
            ' Every port that reaches here gets one history entry and the folder cleanup.
            Log_Final_Backup_Result(Backup_Folder, Backup_Tstamp, Backup_Port)
            Backup_Details.Clear()


            ' VALIDATE THE LAST BACKUP TAKEN / PULLED
            Common.Validate_Last_Backup(Cmn_Config, Backup_Port)

            ' Err_Found is cleared so the next port starts with no error.
            Err_Found = False
        Next Inst

        ' The log path returns to Service.log after the last port.
        Debug_File = SQL_Cls.DataDir & "\Service.log"
        Form1.Backup_Dtl.Visible = False

    End Sub


    ''' <summary>
    ''' Writes each message to the backup detail log under the run timestamp and port, then clears
    ''' the list, so a message is written only once even when Log_Details is called again later for
    ''' the same port.
    ''' </summary>
    Sub Log_Details(Backup_Details As List(Of String), Backup_Folder As String, Backup_Tstamp As String, Backup_Port As Integer)

        For i As Integer = 0 To Backup_Details.Count - 1
            ' CDate parses the yyyy-MM-dd HH:mm:ss.ff string made in Take_Backup.
            Common.Log_Backup_Detail(Backup_Details(i), CDate(Backup_Tstamp), Backup_Port)
        Next i
        Backup_Details.Clear()

    End Sub


    ''' <summary>
    ''' Records one overall result per port in the backup history and tidies the work folders. With
    ''' Err_Found set, the history says failed and the temp folder keeps its zips; only export files
    ''' and the staging folder are removed. Old copies in Backup_Folder then go to
    ''' Clean_Backup_Copies with the count 10, and the debug log is trimmed.
    ''' </summary>
    Sub Log_Final_Backup_Result(Backup_Folder As String, Backup_Tstamp As String, PortNo As Integer)

        Form1.ProgressBar1.Value = 96
        Form1.DB_Backup_Lbl.Visible = False
        Common.DoEvents()

        If Err_Found Then
            Form1.Backup_Success.Text = "Error during Backup !"
            Form1.Backup_Success.BackColor = Color.Red
            Common.Log_Backup_History("Backup Failed - See details", CDate(Backup_Tstamp), PortNo)
        Else
            Common.Log_Backup_History("Backup Successful !", CDate(Backup_Tstamp), PortNo)
            Form1.Backup_Success.Text = "Backup Successful !"
        End If

        'Clean Folders
        If Not Err_Found Then Empty_Folder(Temp_Backup_Folder)
        Empty_Folder(Temp_Backup_Folder, "*.SQLITEBKP")
        Empty_Folder(Temp_Backup_Folder, "*.MYSQLBKP")
        Empty_Folder(ToZip_Folder)
        Form1.ProgressBar1.Value = 97
        Common.DoEvents()
        Common.Clean_Backup_Copies(Backup_Folder, 10, CDate(Backup_Tstamp), PortNo)
        ' Stops the log from growing past about 2 MB by dropping its oldest lines.
        KeepLast2MBOfFile(Debug_File)

        Form1.ProgressBar1.Value = 98
        Common.DoEvents()

    End Sub


    ''' <summary>
    ''' Stops Timer1 on its first tick, so the timer started in Startup_Tasks fires only once.
    ''' </summary>
    Sub Timer1_Tick(sender As Object, e As EventArgs)
        Form1.Timer1.Stop()
    End Sub

    ''' <summary>
    ''' Rewrites filePath to its newest lines when it is larger than 2 MB (2,097,152 bytes). Lines
    ''' are read in order, and the oldest are dropped while the kept lines exceed the limit, with at
    ''' least one line always kept. The kept total counts characters and leaves out line breaks, so
    ''' the rewritten file can be larger in bytes than the limit. The file must exist, because its
    ''' length is read first.
    ''' </summary>
    Public Sub KeepLast2MBOfFile(ByVal filePath As String)
        Dim maxFileSize As Long = 2 * 1024 * 1024

        If My.Computer.FileSystem.GetFileInfo(filePath).Length > maxFileSize Then
            Dim linesBuffer As LinkedList(Of String) = New LinkedList(Of String)()
            Dim totalSize As Long = 0

            Using reader As StreamReader = New StreamReader(filePath)

                While Not reader.EndOfStream
                    Dim line As String = reader.ReadLine()
                    Dim lineSize As Long = line.Length
                    linesBuffer.AddLast(line)
                    totalSize += lineSize

                    ' Example: a file of 100-character lines keeps its last 20,971 lines, whose
                    ' 2,097,100 characters fit within the limit.
                    While totalSize > maxFileSize AndAlso linesBuffer.Count > 1

                        Dim firstLine As String = linesBuffer.First.Value
                        totalSize -= firstLine.Length
                        linesBuffer.RemoveFirst()
                    End While
                End While
            End Using

            ' The file is overwritten only after reading has finished and the reader is closed.
            Using writer As StreamWriter = New StreamWriter(filePath, False)
                For Each remainingLine As String In linesBuffer
                    writer.WriteLine(remainingLine)
                Next
            End Using
        End If
    End Sub
End Module
