' Restores a database backup from a zip archive: Startup_Tasks checks authorization and starts a
' timer whose tick runs RestoreABackup, which picks the archive, stops related programs and
' services, extracts it into DataDir\Restore and calls Restore_All_Sql_Database_Backups. That loop
' hands each .SQLITEBKP or .MYSQLBKP file to the single background worker D through the shared DB,
' Table, Engine and FI fields, then polls Show_Table_Progress while the worker is busy.
' Restore_Table, the worker body, records row counts and errors in module lists and advances
' Cur_Bytes, which with Total_Bytes drives the overall progress bar. Error_Lines decides whether
' the success path or the error grid is shown at the end. AES_Decrypt and Sha512Hash let the
' encryption-at-rest check read backup lines.
Imports System.Drawing
Imports System.IO
Imports Common
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Data.SQLite
Imports System.Security.Cryptography
Module Module1
    Delegate Sub Refresh_CallBack()

    ''' <summary>
    ''' Module fields initialize in declaration order, so Common must stay above Restore_Port, which
    ''' reads Common.MySQL_Auth.Port while the module is being initialized.
    ''' </summary>
    Public Common As SQL_Cls = New SQL_Cls(My.Application.CommandLineArgs)
    Dim usrProfile As UserProfile = New UserProfile
    Public Cmn_NonSQL As Non_SQL = New Non_SQL
    ''' <summary>
    ''' Startup_Tasks fills only the Common member, which RestoreABackup later passes to
    ''' Exec_Load_Common_Config and Validate_SQL_Mode.
    ''' </summary>
    Public Config As Non_SQL.Config_Struc

    Public CurFile_Start As Date
    ''' <summary>
    ''' Show_Table_Progress returns at once while this is Nothing, so table-level progress appears
    ''' only after it is assigned.
    ''' </summary>
    Public Args As SQLBackup.ImportProgressArgs = Nothing
    ''' <summary>
    ''' One worker serves every table; Restore_Table handles its DoWork, and the restore loop waits
    ''' for IsBusy to clear before it changes the shared DB, Table, Engine and FI fields that the
    ''' worker reads.
    ''' </summary>
    Public WithEvents D As System.ComponentModel.BackgroundWorker = New System.ComponentModel.BackgroundWorker
    Public DB As String
    Public Table As String
    Public Engine As String
    ''' <summary>
    ''' Holds the summed length of every backup file found, including files Skip_Restore later
    ''' passes over, which never add to Cur_Bytes.
    ''' </summary>
    Public Total_Bytes As Int64 = 0
    ''' <summary>
    ''' Grows by the finished file's length at the end of each Restore_Table run, whether the import
    ''' succeeded or failed.
    ''' </summary>
    Public Cur_Bytes As Int64 = 0
    Public Avg_KB_Speed As Single = 0
    Public Start_Restore_Time As Date
    Public FI As FileInfo
    ''' <summary>
    ''' RestoreABackup overwrites this from the chosen archive's file name.
    ''' </summary>
    Public Backup_Version As String = "V4"
    ''' <summary>
    ''' Holds estimate values in seconds; zero in Base_Total_Time forces Show_Table_Progress to
    ''' compute a fresh estimate.
    ''' </summary>
    Dim Base_Total_Time As Int32 = 0
    Dim Total_Time As Int32 = 0
    Public Restore_Port As Int32 = Common.MySQL_Auth.Port
    ''' <summary>
    ''' Filled from Find_All_MySQL_Instances; more than one entry makes RestoreABackup ask the user
    ''' to pick an instance.
    ''' </summary>
    Public Instance_Ports As List(Of Non_SQL.SQL_Instance_List) = New List(Of Non_SQL.SQL_Instance_List)
    ''' <summary>
    ''' Any entry here makes RestoreABackup show the error grid instead of the success path.
    ''' </summary>
    Dim Error_Lines As List(Of String) = New List(Of String)
    ''' <summary>
    ''' A structure, so List.Add stores a copy and reusing this variable for the next table leaves
    ''' earlier list entries unchanged.
    ''' </summary>
    Dim Restore_Detail1 As Restore_Detail_Struc
    Public Restore_Details_List As List(Of Restore_Detail_Struc) = New List(Of Restore_Detail_Struc)
    ''' <summary>
    ''' Byte checkpoints for the current file; Show_Table_Progress re-estimates the remaining time
    ''' once per checkpoint passed.
    ''' </summary>
    Public Restore_Progress_List As List(Of Restore_Progress) = New List(Of Restore_Progress)
    ' Read by DB_Update_Only (017's copy).
    Public Error_List As New List(Of String)
    Public Error_Count As Integer = 0
    ''' <summary>
    ''' Major part of the running executable's file version, stored as a string.
    ''' </summary>
    Public CurPatch_No As String = System.Diagnostics.FileVersionInfo.GetVersionInfo(Application.ExecutablePath).FileMajorPart


    ''' <summary>
    ''' One entry per restored table, with the row count the import reported.
    ''' </summary>
    Public Structure Restore_Detail_Struc
        Public Engine As String
        Public Table As String
        Public DB As String
        Public Rowcount As Integer
    End Structure

    ''' <summary>
    ''' Update_Bytes is a byte position inside the current file; Update_Done marks a checkpoint
    ''' already used.
    ''' </summary>
    Public Structure Restore_Progress
        Public Update_Bytes As Int64
        Public Update_Done As Boolean
    End Structure
    Public Structure Running_Process_Struc
        Public ProcessID As Int64
        Public Process_Name As String
        Public Running As Boolean
    End Structure
    Public Running_Apps As List(Of Running_Process_Struc) = New List(Of Running_Process_Struc)
    Public plist As System.Diagnostics.Process()

    ''' <summary>
    ''' Runs on D's worker thread for the file the restore loop selected, reading the shared DB,
    ''' Table, Engine and FI fields.
    ''' </summary>
    Public Sub Restore_Table() Handles D.DoWork
        ' Resetting this makes the next Show_Table_Progress call compute a new estimate for the
        ' new table.
        Base_Total_Time = 0
        Restore_Detail1.DB = DB
        Restore_Detail1.Engine = Engine
        Restore_Detail1.Table = Table
        D.WorkerSupportsCancellation = True
        ' Imports the extracted file from DataDir\Restore into the instance on Restore_Port.
        Dim retstruc As SQLBackup.Main.Import_Return_Struc = Restore_Dialog.MySQL_Restore(DB, Table, Engine, Restore_Port, SQL_Cls.DataDir & "\Restore")
        Restore_Detail1.Rowcount = retstruc.Rows_Imported
        Restore_Details_List.Add(Restore_Detail1)
        ' A failure with a message records that message, and a failure without one records generic
        ' text; either way a cancel is requested, which the loop in
        ' Restore_All_Sql_Database_Backups notices through CancellationPending.
        If retstruc.Return_Msg <> "" And retstruc.Import_Successful = False Then
            Error_Lines.Add(retstruc.Return_Msg)
            D.CancelAsync()
            D.Dispose()
        ElseIf retstruc.Import_Successful = False Then
            Error_Lines.Add("Error Importing - Details unavailable")
            D.CancelAsync()
            D.Dispose()
        End If
        ' Counted even after a failure, so the overall bar still moves past tables that failed.
        Cur_Bytes += FI.Length

    End Sub

    ''' <summary>
    ''' Start_Pct and Range_Pct map finished bytes onto ProgressBar1; RestoreABackup passes 30 and
    ''' 69, so this loop moves the bar between 30 and 99 before the caller sets 100.
    ''' </summary>
    Public Sub Restore_All_Sql_Database_Backups(Start_Pct As Int32, Range_Pct As Int32)
        Dim Files As System.Collections.ObjectModel.ReadOnlyCollection(Of String)
        Dim BackupList As List(Of String) = New List(Of String)
        Dim Idx As Integer
        ' The wildcard catches any extension ending in BKP; the suffix tests below keep only the
        ' SQLite and MySQL backups.
        Files = My.Computer.FileSystem.GetFiles(SQL_Cls.DataDir & "\Restore", FileIO.SearchOption.SearchTopLevelOnly, "*.*BKP")
        For Idx = 0 To Files.Count - 1
            BackupList.Add(Files.Item(Idx))
        Next
        Dim File_Info As FileInfo
        For Idx = 0 To BackupList.Count - 1
            File_Info = My.Computer.FileSystem.GetFileInfo(BackupList(Idx))
            If File_Info.Name.EndsWith("SQLITEBKP") Or File_Info.Name.EndsWith("MYSQLBKP") Then
                Total_Bytes += File_Info.Length
            End If
        Next

        Start_Restore_Time = Now()
        ' 200 ms applies only to waits before the first file sets its own interval.
        Dim Wait_Time As Int32 = 200
        For Idx = 0 To BackupList.Count - 1
            ' Blocks until the previous table's worker finishes, keeping the form updated through
            ' Show_Table_Progress.
            Do While D.IsBusy And D.CancellationPending = False
                Threading.Thread.Sleep(Wait_Time)
                Show_Table_Progress(Wait_Time)
            Loop
            ' A cancel requested by a failed table stays pending after the worker ends, so a new
            ' BackgroundWorker is created; because D is declared WithEvents, assigning it moves
            ' the Restore_Table handler to the new instance.
            If D.CancellationPending Then
                D = New System.ComponentModel.BackgroundWorker
            End If
            FI = My.Computer.FileSystem.GetFileInfo(BackupList(Idx))
            If FI.Name.EndsWith("SQLITEBKP") Then
                ' The first dash splits database from table, so a table name may contain dashes
                ' but a database name cannot.
                Dim Dash_Posn = FI.Name.IndexOf("-")
                Dim Dot_Posn = FI.Name.IndexOf(".SQLITEBKP")
                Engine = "SQLITE"
                ' With no dash the whole name before the extension is the database and Table stays
                ' empty.
                If Dash_Posn = -1 Or Dot_Posn = -1 Then
                    DB = FI.Name.Substring(0, Dot_Posn)
                    Table = ""
                Else
                    DB = FI.Name.Substring(0, Dash_Posn)
                    Table = FI.Name.Substring(Dash_Posn + 1, Dot_Posn - Dash_Posn - 1)
                End If
            ElseIf FI.Name.EndsWith("MYSQLBKP") Then
                ' For "SHOP-ORDERS.MYSQLBKP" the dash is at 4 and the dot at 11, giving DB "SHOP"
                ' and Table Substring(5, 6) = "ORDERS".
                Dim Dash_Posn = FI.Name.IndexOf("-")
                Dim Dot_Posn = FI.Name.IndexOf(".MYSQLBKP")
                Engine = "MYSQL"
                If Dash_Posn = -1 Or Dot_Posn = -1 Then
                    DB = FI.Name.Substring(0, Dot_Posn)
                    Table = ""
                Else
                    DB = FI.Name.Substring(0, Dash_Posn)
                    Table = FI.Name.Substring(Dash_Posn + 1, Dot_Posn - Dash_Posn - 1)
                End If
            Else
                Continue For
            End If

            ' Skipped files are not handed to the worker, and their bytes stay out of Cur_Bytes.
            If Skip_Restore(Table, DB) Then
                Continue For
            End If

            ' The poll interval grows with file size: 1 GiB or more waits 2000 ms, 50 MiB or more
            ' 1000 ms, and anything smaller 500 ms.
            If FI.Length >= 1073741824 Then
                Wait_Time = 2000
            ElseIf FI.Length >= (50 * 1024 * 1024) Then
                Wait_Time = 1000
            Else
                Wait_Time = 500
            End If

            Restore_Dialog.File_PRogress.Text = "Restore DB:" & DB & ", Table:" & Table
            Common.DoEvents()
            Try
                ' Builds progress checkpoints scaled to file size: under 1000 KB one at half,
                ' under 50000 KB at 33% and 66%, under 500000 KB at quarters, and otherwise about
                ' every tenth; the struct is copied on each Add, so one variable serves every
                ' checkpoint.
                Restore_Progress_List.Clear()
                Dim Update_Instance As Restore_Progress
                Update_Instance.Update_Done = False
                If FI.Length / 1024 < 1000 Then
                    Update_Instance.Update_Bytes = FI.Length / 2
                    Restore_Progress_List.Add(Update_Instance)
                ElseIf FI.Length / 1024 < 50000 Then
                    Update_Instance.Update_Bytes = FI.Length * 0.33
                    Restore_Progress_List.Add(Update_Instance)
                    Update_Instance.Update_Bytes = FI.Length * 0.66
                    Restore_Progress_List.Add(Update_Instance)
                ElseIf FI.Length / 1024 < 500000 Then
                    Update_Instance.Update_Bytes = FI.Length * 0.25
                    Restore_Progress_List.Add(Update_Instance)
                    Update_Instance.Update_Bytes = FI.Length * 0.5
                    Restore_Progress_List.Add(Update_Instance)
                    Update_Instance.Update_Bytes = FI.Length * 0.75
                    Restore_Progress_List.Add(Update_Instance)
                Else
                    For Percent As Double = 0.1 To 0.9 Step 0.1
                        Update_Instance.Update_Bytes = FI.Length * Percent
                        Restore_Progress_List.Add(Update_Instance)
                    Next
                End If
                Restore_Dialog.Restore_Estimate_Lbl.Text = "Current Table Estimate Restore Time : Calculating .... "
                ' Start time of this file, used by Show_Table_Progress to project the remaining
                ' time.
                CurFile_Start = Now()
                Restore_Dialog.File_ProgressBar.Value = 0
                Common.DoEvents()
                ' The target database is created first only when the application's major version
                ' is 10 or higher.
                If My.Application.Info.Version.Major >= 10 Then
                    Common.MySQL_Create_Database(DB, Restore_Port)
                End If
                ' Starts the worker and returns at once; the next pass of the loop waits for it
                ' before touching the shared fields.
                D.RunWorkerAsync()
            Catch ex As Exception
                ' A failure to start this table is recorded and the loop moves on to the next
                ' file.
                Error_Lines.Add("Error Restoring " + DB + "/" + Table + ", Error : " + ex.Message)
            End Try

            ' Shows finished bytes only; for example 50 MB done of 200 MB gives 30 + 0.25 * 69 =
            ' 47.25, stored as 47 in the Integer Value.
            Restore_Dialog.ProgressBar1.Value = Start_Pct + (Cur_Bytes / Total_Bytes) * Range_Pct
            Common.DoEvents()
        Next
        'Wait ending of last thread; its end comes through this thread's messages, also when no table has shown progress
        Do While D.IsBusy
            ' Keeps progress and the form updating until the last table's worker finishes.
            Threading.Thread.Sleep(Wait_Time)
            Show_Table_Progress(Wait_Time)
            Common.DoEvents()
        Loop
    End Sub

    ''' <summary>
    ''' Returns True for tables that must not be restored; table names are compared
    ''' case-insensitively, database names exactly as written, and every table in PERF1 is skipped.
    ''' </summary>
    Public Function Skip_Restore(Table As String, DB As String) As Boolean
        If Table.ToUpper = "PREVIEW" And DB = "DISPCFG" Then
            Return True
        End If
        If Table.ToUpper = "FORMS" And DB = "ZENTAZASA" Then
            Return True
        End If
        If Table.ToUpper = "HL7" And DB = "ZENTAZASA" Then
            Return True
        End If
        If Table.ToUpper = "LICENSE" And DB = "ZENTAZASA" Then
            Return True
        End If
        If Table.ToUpper = "GROUPS" And DB = "ZENTAZASA" Then
            Return True
        End If
        If Table.ToUpper = "STATS" And DB = "DISPSTATS" Then
            Return True
        End If
        If Table.ToUpper = "STATS_PTL" And DB = "DISPSTATS" Then
            Return True
        End If
        If Table.ToUpper = "STATS_DETAIL" And DB = "DISPSTATS" Then
            Return True
        End If
        If Table.ToUpper = "STATS2" And DB = "DISPSTATS" Then
            Return True
        End If
        If Table.ToUpper = "PTL_RACK_STATS" And DB = "DISPSTATS" Then
            Return True
        End If
        If Table.ToUpper = "CONFIG" And DB = "MYSQLCFG" Then
            Return True
        End If
        If DB = "PERF1" Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Scans all running processes by Non_SQL.Program_Name, matching some names by substring and
    ''' others exactly after trimming, and adds each match with a display label to Running_Apps; if
    ''' anything matched, the RunningApp dialog is shown.
    ''' </summary>
    Public Function Make_Sure_All_Apps_Closed() As Boolean
        Dim Running As Running_Process_Struc
        Running.Running = True
        plist = System.Diagnostics.Process.GetProcesses()
        For Idx3 = 0 To plist.Length - 1
            ' Names containing VSHOST are dropped before any other test, so they never enter the
            ' list even when they also contain a name checked below.
            If Non_SQL.Program_Name(plist(Idx3)).ToUpper.Contains("VSHOST") Then Continue For
            If Non_SQL.Program_Name(plist(Idx3)).ToUpper.Contains("DISPBATCH") Then
                ' Running is a structure, so each Add stores a copy; a process matching more than
                ' one substring test is added once per match.
                Running.ProcessID = plist(Idx3).Id
                Running.Process_Name = "Main Zentaza Application"
                Running_Apps.Add(Running)
            End If
            If Non_SQL.Program_Name(plist(Idx3)).ToUpper.Contains("ZENTAZACONFIG") Then
                Running.ProcessID = plist(Idx3).Id
                Running.Process_Name = "Zentaza Config"
                Running_Apps.Add(Running)
            End If
            If Non_SQL.Program_Name(plist(Idx3)).ToUpper.Contains("PATIENT PROFILE") Then
                Running.ProcessID = plist(Idx3).Id
                Running.Process_Name = "Patient Profile"
                Running_Apps.Add(Running)
            End If
            If Non_SQL.Program_Name(plist(Idx3)).Trim.ToUpper = "ZENTAZA REPRINT" Then
                Running.ProcessID = plist(Idx3).Id
                Running.Process_Name = "Zentaza Reprint"
                Running_Apps.Add(Running)
            End If
            If Non_SQL.Program_Name(plist(Idx3)).Trim.ToUpper = "DRUG DATABASE" Then
                Running.ProcessID = plist(Idx3).Id
                Running.Process_Name = "Drug Database & Med Photos"
                Running_Apps.Add(Running)
            End If
            If Non_SQL.Program_Name(plist(Idx3)).Trim.ToUpper = "RPTCONFIG" Then
                Running.ProcessID = plist(Idx3).Id
                Running.Process_Name = "Reporting Config"
                Running_Apps.Add(Running)
            End If
            If Non_SQL.Program_Name(plist(Idx3)).Trim.ToUpper = "VISUAL FILL BOARD" Then
                Running.ProcessID = plist(Idx3).Id
                Running.Process_Name = "Visual Fill Board"
                Running_Apps.Add(Running)
            End If
            If Non_SQL.Program_Name(plist(Idx3)).Trim.ToUpper = "PICK_TO_LIGHT" Then
                Running.ProcessID = plist(Idx3).Id
                Running.Process_Name = "Pick-To-Light"
                Running_Apps.Add(Running)
            End If
            If Non_SQL.Program_Name(plist(Idx3)).Trim.ToUpper = "SQL_EDITOR" Then
                Running.ProcessID = plist(Idx3).Id
                Running.Process_Name = Non_SQL.Program_Name(plist(Idx3))
                Running_Apps.Add(Running)
            End If
        Next
        If Running_Apps.Count > 0 Then
            RunningApp.ShowDialog()
        End If
    End Function

    ''' <summary>
    ''' Kills every process recorded in Running_Apps, then asks the related services to stop; every
    ''' failure is swallowed, so the result is always True.
    ''' </summary>
    Public Function Kill_Zentaza() As Boolean
        Dim proc As Process
        Kill_Zentaza = True
        For idx3 = 0 To Running_Apps.Count - 1
            Try
                ' GetProcessById throws when the process has already exited, which the empty Catch
                ' ignores.
                proc = System.Diagnostics.Process.GetProcessById(Running_Apps(idx3).ProcessID)
                If Not IsNothing(proc) Then proc.Kill()
            Catch ex As Exception

            End Try
        Next
1:      Try
            ' Stop is requested only while the service is Running or StartPending; if reading the
            ' first service name throws, for example because no such service exists, the second
            ' spelling is tried instead.
            Using ctrl As ServiceProcess.ServiceController = New ServiceProcess.ServiceController("Zentaza_Service")
                If ctrl.Status.Equals(ServiceProcess.ServiceControllerStatus.Running) Or ctrl.Status.Equals(ServiceProcess.ServiceControllerStatus.StartPending) Then
                    ctrl.Stop()
                End If
            End Using
        Catch ex As Exception
            Try
                Using ctrl1 As ServiceProcess.ServiceController = New ServiceProcess.ServiceController("ZentazaService")
                    If ctrl1.Status.Equals(ServiceProcess.ServiceControllerStatus.Running) Or ctrl1.Status.Equals(ServiceProcess.ServiceControllerStatus.StartPending) Then
                        ctrl1.Stop()
                    End If
                End Using
            Catch ex1 As Exception
            End Try
        End Try
2:      Try
            ' The remaining two services are handled the same way, each in its own Try, so one
            ' failure does not stop the other being tried.
            Using ctrl As ServiceProcess.ServiceController = New ServiceProcess.ServiceController("Zentaza_HL7_Service")
                If ctrl.Status.Equals(ServiceProcess.ServiceControllerStatus.Running) Or ctrl.Status.Equals(ServiceProcess.ServiceControllerStatus.StartPending) Then
                    ctrl.Stop()
                End If
            End Using
        Catch ex As Exception

        End Try
3:      Try
            Using ctrl As ServiceProcess.ServiceController = New ServiceProcess.ServiceController("Zentaza_HL7_Socket_Listener")
                If ctrl.Status.Equals(ServiceProcess.ServiceControllerStatus.Running) Or ctrl.Status.Equals(ServiceProcess.ServiceControllerStatus.StartPending) Then
                    ctrl.Stop()
                End If
            End Using
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Returns the input unchanged unless it is valid Base64 and decrypts cleanly, so plain text
    ''' lines pass through; "abc" fails the length test, and an undecryptable payload makes the byte
    ''' overload return Nothing, so GetString throws and the Catch returns the input.
    ''' </summary>
    Public Function AES_Decrypt(input As String, password As String) As String
        If input.Length Mod 4 <> 0 Then
            Return input
        End If
        If Not Regex.IsMatch(input, "^([A-Za-z0-9+/]{4})*([A-Za-z0-9+/]{3}=|[A-Za-z0-9+/]{2}==)?$") Then
            Return input
        End If
        Try
            Dim DecodedBytes As Byte() = AES_Decrypt(Convert.FromBase64String(input), password)
            Return Encoding.UTF8.GetString(DecodedBytes)
        Catch ex As Exception
            Return input
        End Try
    End Function

    ''' <summary>
    ''' Key and IV come from one PasswordDeriveBytes instance with a fixed salt; the 32-byte key
    ''' must be taken before the 16-byte IV because each GetBytes call continues the same derived
    ''' stream.
    ''' </summary>
    Public Function AES_Decrypt(input As Byte(), password As String) As Byte()
        Dim Salt As Byte() = {&H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0}
        Dim pdb As PasswordDeriveBytes = New PasswordDeriveBytes(password, Salt)
        Return AES_Decrypt(input, pdb.GetBytes(&H20), pdb.GetBytes(&H10))
    End Function

    ''' <summary>
    ''' Decrypts by writing through a CryptoStream into a MemoryStream; Close must come before
    ''' ToArray because it flushes the final block and strips padding, and a padding or key error
    ''' thrown there lands in the empty Catch, which returns Nothing.
    ''' </summary>
    Private Function AES_Decrypt(cipherData As Byte(), Key As Byte(), IV As Byte()) As Byte()
        Try
            Dim decryptedBytes As Byte() = Nothing
            Using ms As MemoryStream = New MemoryStream()
                Using AesAlg As AesCryptoServiceProvider = DirectCast(Aes.Create(), AesCryptoServiceProvider)
                    AesAlg.Key = Key
                    AesAlg.IV = IV
                    Using cs As CryptoStream = New CryptoStream(ms, AesAlg.CreateDecryptor(), CryptoStreamMode.Write)
                        cs.Write(cipherData, 0, cipherData.Length)
                        cs.Close()
                    End Using
                    decryptedBytes = ms.ToArray()
                End Using
            End Using

            Return decryptedBytes
        Catch
        End Try
    End Function

    ''' <summary>
    ''' Returns the SHA-512 digest of the UTF-8 bytes as 128 lowercase hex characters with the
    ''' dashes removed.
    ''' </summary>
    Public Function Sha512Hash(input As String) As String
        Dim bytes As Byte() = Encoding.UTF8.GetBytes(input)
        Dim HashTool As SHA512CryptoServiceProvider = New SHA512CryptoServiceProvider()
        Return BitConverter.ToString(HashTool.ComputeHash(bytes)).Replace("-", String.Empty).ToLower
    End Function

    ''' <summary>
    ''' Checks only the first .MYSQLBKP file that GetFiles returns, decrypting lines until the first
    ''' one containing CREATE TABLE in any case; ENCRYPTION is then matched case-sensitively. With
    ''' no MySQL backup or no such line the result is True without asking; otherwise the user's Yes
    ''' or No decides.
    ''' </summary>
    Public Function Validate_Encryption_at_Rest() As Boolean
        Dim Files As System.Collections.ObjectModel.ReadOnlyCollection(Of String)
        Files = My.Computer.FileSystem.GetFiles(SQL_Cls.DataDir & "\Restore", FileIO.SearchOption.SearchTopLevelOnly, "*.MYSQLBKP")

        Dim Line As String
        Dim Encrypt As Boolean = False
        ' The hex SHA-512 digest of this constant is the password handed to AES_Decrypt for key
        ' derivation.
        Dim PassPhrase As String = Sha512Hash("PLACEHOLDER_PASSWORD")
        If Files.Count > 0 Then
            Dim SR As StreamReader = New StreamReader(Files(0))
            Do Until SR.EndOfStream
                Line = AES_Decrypt(SR.ReadLine(), PassPhrase)
                If Line.ToUpper.Contains("CREATE TABLE") Then
                    If Line.Contains("ENCRYPTION") Then
                        Encrypt = True
                        Exit Do
                    Else
                        Encrypt = False
                        Exit Do
                    End If
                End If
            Loop
            SR.Close()
            SR.Dispose()
        End If
        If Encrypt Then
            Dim response = MsgBox("This Backup was taken with Encryption at Rest" + vbCrLf + vbCrLf + "Make sure the Restore Machine is setup for Encryption at rest also !  Otherwise Restore will fail" + vbCrLf + "Do you want to continue ?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo)
            If response = MsgBoxResult.Yes Then
                Return True
            Else
                Return False
            End If
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Tries the stored decrypted password on the given port, then a fixed fallback, and returns
    ''' whichever opens a connection, or an empty string when neither does; MySQL_Auth.Password is
    ''' left at the last value tried either way.
    ''' </summary>
    Public Function Get_Instance_Zentaza_Password(Port As Int32) As String
        Dim ret = ""
        Dim MySQLConn As SQL_Cls.SQL_Connectors = New SQL_Cls.SQL_Connectors(1)
        Common.MySQL_Auth.Password = Cmn_NonSQL.AES_Decrypt("")
        If Common.OpenConnection_Port(MySQLConn.Conn, "", Port) Then
            ret = Common.MySQL_Auth.Password
            MySQLConn.Conn.Close()
        Else
            Common.MySQL_Auth.Password = "PLACEHOLDER_PASSWORD"
            If Common.OpenConnection_Port(MySQLConn.Conn, "", Port) Then
                ret = Common.MySQL_Auth.Password
                MySQLConn.Conn.Close()
            End If
        End If
        MySQLConn.Dispose()
        Return ret
    End Function

    ''' <summary>
    ''' Exactly one command-line argument naming an existing file is used without prompting;
    ''' otherwise the user must confirm and then pick a zip whose name matches this build's major
    ''' version and -V4.
    ''' </summary>
    Public Sub RestoreABackup()
        Dim resp As DialogResult = DialogResult.No
        If My.Application.CommandLineArgs.Count = 1 Then
            If My.Computer.FileSystem.FileExists(My.Application.CommandLineArgs(0)) Then
                resp = DialogResult.OK
                Restore_Dialog.OpenFileDialog1.FileName = My.Application.CommandLineArgs(0)
            Else
                resp = DialogResult.No
            End If
        Else
            Restore_Dialog.OpenFileDialog1.Filter = "Zentaza Backups|BACKUP ZENTAZA*" & My.Application.Info.Version.Major.ToString & ".*-V4.zip"
            Restore_Dialog.OpenFileDialog1.InitialDirectory = SQL_Cls.DataDir
            Restore_Dialog.OpenFileDialog1.Title = "Select Backup File...."
            Restore_Dialog.OpenFileDialog1.Multiselect = False
            Dim RT As MsgBoxResult = MsgBox("WARNING !!!  Recovering a Backup will replace ALL the Zentaza files including the configuration, Manual patient and Med entries etc.  Are you sure you want to continue ??", MsgBoxStyle.YesNo)
            If RT = MsgBoxResult.Yes Then
                resp = Restore_Dialog.OpenFileDialog1.ShowDialog
            End If
        End If
        If resp = System.Windows.Forms.DialogResult.OK Then
            ' Names with -V4, or -V3 together with _6.0 or _11.0, are treated as V4; every other
            ' name counts as V3.
            If Restore_Dialog.OpenFileDialog1.FileName.Contains("-V4") Then
                Backup_Version = "V4"
            ElseIf Restore_Dialog.OpenFileDialog1.FileName.Contains("-V3") And Restore_Dialog.OpenFileDialog1.FileName.Contains("_6.0") Then
                Backup_Version = "V4"
            ElseIf Restore_Dialog.OpenFileDialog1.FileName.Contains("-V3") And Restore_Dialog.OpenFileDialog1.FileName.Contains("_11.0") Then
                Backup_Version = "V4"
            Else
                Backup_Version = "V3"
            End If
            ' With several instances the user picks one or cancels, and the password is then
            ' looked up for Restore_Port; with only one instance the current port and password are
            ' kept.
            Instance_Ports.AddRange(Common.Find_All_MySQL_Instances())
            If Instance_Ports.Count > 1 Then
                If Port_List.ShowDialog = DialogResult.Cancel Then
                    MsgBox("Restore Process cancelled by User !", MsgBoxStyle.Information)
                    Restore_Dialog.Close()
                    Exit Sub
                End If
                Common.MySQL_Auth.Password = Get_Instance_Zentaza_Password(Restore_Port)
            End If
            ' Programs and services are stopped before any data is touched.
            Make_Sure_All_Apps_Closed()
            Kill_Zentaza()
            Restore_Detail.Detail_Grid.Rows.Clear()
            ' Clearing the folder keeps files from an earlier run out of the BKP scan; a file that
            ' cannot be deleted stays and would be restored too.
            Dim Files1 = My.Computer.FileSystem.GetFiles(SQL_Cls.DataDir & "\Restore", FileIO.SearchOption.SearchTopLevelOnly)
            For Idx = 0 To Files1.Count - 1
                Try
                    My.Computer.FileSystem.DeleteFile(Files1.Item(Idx))
                Catch ex As Exception
                End Try
            Next
            Restore_Dialog.File_PRogress.Visible = True
            Restore_Dialog.File_PRogress.Text = "Extracting Backups from Zip File...."
            Common.DoEvents()
            Try
                ' An extraction failure is recorded and also appended to EXTRACT.LOG, and
                ' processing still continues.
                System.IO.Compression.ZipFile.ExtractToDirectory(Restore_Dialog.OpenFileDialog1.FileName, SQL_Cls.DataDir & "\Restore")
            Catch ex As Exception
                Error_Lines.Add("Error Extracting Zip File : " & ex.Message)
                System.IO.File.AppendAllText(SQL_Cls.DataDir & "\EXTRACT.LOG", ex.Message)
            End Try
            ' From major version 11, declining the encryption warning restarts the main program
            ' and closes the dialog through Button1_Click.
            If My.Application.Info.Version.Major >= 11 Then
                If Validate_Encryption_at_Rest() = False Then
                    Button1_Click(Nothing, Nothing)
                    Exit Sub
                End If
            End If
            Restore_Dialog.File_ProgressBar.Visible = True
            ' Extraction accounts for the first 30% of the overall bar.
            Restore_Dialog.ProgressBar1.Value = 30
            Common.DoEvents()
            Restore_Dialog.Restore_Estimate_Lbl.Visible = True
            Restore_Dialog.Restore_Speed_Lbl.Visible = True

            Try
                ' Common configuration and SQL mode are applied to the chosen instance before any
                ' table is restored.
                Common.Exec_Load_Common_Config(Config.Common, Restore_Port)
                Common.Validate_SQL_Mode(Config.Common.Server_Memory, Restore_Port)
                Restore_All_Sql_Database_Backups(30, 69)
                Restore_Dialog.ProgressBar1.Value = 100
                Common.DoEvents()
            Catch ex As Exception
                Error_Lines.Add("Error Restoring Backup : " & ex.Message)
            End Try
            ' On success the DDL database file is replaced from the embedded resource and the
            ' update dialog runs modally; failures in that step are ignored, while earlier errors
            ' are listed in the grid instead.
            If Error_Lines.Count = 0 Then
                Restore_Dialog.Restore_Success.Visible = True
                If My.Computer.FileSystem.FileExists(SQL_Cls.DataDir & "\DISPDDL.DB3") Then
                    Try
                        My.Computer.FileSystem.DeleteFile(SQL_Cls.DataDir & "\DISPDDL.DB3")
                    Catch ex As Exception
                    End Try
                End If
                Try
                    My.Computer.FileSystem.WriteAllBytes(SQL_Cls.DataDir & "\DISPDDL.DB3", My.Resources.DISPDDL, False)
                    Dim DBUpdate = DB_Update_Only
                    DBUpdate.ShowDialog()
                Catch ex As Exception
                End Try
            Else
                Restore_Dialog.Restore_Success.Text = "Error Restoring Backup .. See details below"
                Restore_Dialog.Restore_Success.Visible = True
                Restore_Dialog.Restore_Success.ForeColor = Color.Red
                For Idx = 0 To Error_Lines.Count - 1
                    Restore_Dialog.Restore_Error.Rows.Add(Error_Lines.Item(Idx))
                Next
                Restore_Dialog.Restore_Error.Visible = True
                Common.DoEvents()
            End If
            Restore_Dialog.Button2.Visible = True
            Restore_Dialog.Button1.Visible = True
        Else
            Restore_Dialog.Close()
        End If
    End Sub
    ''' <summary>
    ''' Launches the main executable from ProgramDir with that folder as working directory, ignoring
    ''' a failed start; on Windows the separator replacement changes nothing.
    ''' </summary>
    Public Sub Restart_Zentaza()
        Dim p As New Process()
        Dim psi As New ProcessStartInfo
        psi.FileName = (SQL_Cls.ProgramDir + "\DispBatch.exe").Replace("\", IO.Path.DirectorySeparatorChar)
        psi.WorkingDirectory = SQL_Cls.ProgramDir
        psi.Arguments = ""
        p.StartInfo = psi
        Try
            p.Start()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Wired to Button1 in Startup_Tasks and also called directly with Nothing arguments when the
    ''' encryption warning is declined.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs)
        Restart_Zentaza()
        Restore_Dialog.Close()
    End Sub

    ''' <summary>
    ''' Called from the polling loops on the UI thread; any exception, such as the overflow from Pct
    ''' being zero, silently skips that update.
    ''' </summary>
    Public Sub Show_Table_Progress(Wait_Time As Int32)
        If IsNothing(Args) Then Exit Sub
        Try
            ' The file bar shows the worker's CurrentBytes as a share of TotalBytes for the table
            ' in progress.
            Restore_Dialog.File_ProgressBar.Value = (Args.CurrentBytes / Args.TotalBytes) * 100
            Dim Pct As Single = Args.CurrentBytes / Args.TotalBytes
            Dim One_File_Pct As Single
            If Pct < 1 Then
                ' Adds the in-progress file's share to the overall bar; at Pct 0.5 with a 100 MB
                ' file out of 400 MB total this gives 0.5 * 0.25 * 65 = 8.125.
                One_File_Pct = (Pct * (FI.Length / Total_Bytes)) * 65
            Else
                One_File_Pct = 0
            End If
            Dim Found_Pos As Boolean = False
            ' Wait_Time is in milliseconds, so a 500 ms wait subtracts 500000 here; the estimate
            ' is then recomputed whenever the result drops to 15 or below.
            Total_Time -= Wait_Time * 1000
            If Base_Total_Time = 0 Or Total_Time <= 15 Then
                ' Elapsed milliseconds divided by Pct projects the whole file's time, and
                ' subtracting elapsed seconds leaves the remainder; 20 s at 25% gives 80 − 20 = 60
                ' s.
                Total_Time = (((Now - CurFile_Start).TotalMilliseconds / Pct) / 1000)
                Total_Time -= DateDiff(DateInterval.Second, CurFile_Start, Now)
                Base_Total_Time = Total_Time
                Found_Pos = True
            Else
                ' Only the first unused checkpoint already passed triggers a re-estimate, and the
                ' loop stops there, so each call uses at most one checkpoint.
                For Idx = 0 To Restore_Progress_List.Count - 1
                    If Args.CurrentBytes >= Restore_Progress_List.Item(Idx).Update_Bytes And Restore_Progress_List.Item(Idx).Update_Done = False Then
                        Total_Time = (((Now - CurFile_Start).TotalMilliseconds / Pct) / 1000)
                        Total_Time -= DateDiff(DateInterval.Second, CurFile_Start, Now)
                        Found_Pos = True
                        ' The List indexer returns a copy of the structure, so the entry is
                        ' modified on a copy and written back at the same index.
                        Dim Pr_In As Restore_Progress = Restore_Progress_List.Item(Idx)
                        Pr_In.Update_Done = True
                        Restore_Progress_List.RemoveAt(Idx)
                        Restore_Progress_List.Insert(Idx, Pr_In)
                        Exit For
                    End If
                Next
            End If
            ' The estimate never shows below 1 second.
            If Total_Time < 1 Then Total_Time = 1
            Restore_Dialog.Restore_Estimate_Lbl.Text = "Current Table Estimate Restore Time : " & Total_Time.ToString("0") & " seconds"
            If Found_Pos Then
                ' Average speed counts finished files plus the current file's bytes over whole
                ' seconds since the restore began.
                Avg_KB_Speed = ((Cur_Bytes + Args.CurrentBytes) / 1024) / DateDiff(DateInterval.Second, Start_Restore_Time, Now)
                Restore_Dialog.Restore_Speed_Lbl.Text = "Restore at " & Avg_KB_Speed.ToString("0") & " Kb/sec"
            End If
            ' Uses the same 30 + 65 scale as One_File_Pct, capped at 100.
            Restore_Dialog.ProgressBar1.Value = Math.Min(30 + ((Cur_Bytes / Total_Bytes) * 65) + One_File_Pct, 100)
            Common.DoEvents()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Returns False without wiring anything when security is on and the user lacks the RESTORE
    ''' BACKUP right; otherwise it hides the progress controls and starts Timer1, so RestoreABackup
    ''' runs from the message loop on the first tick rather than inside this call.
    ''' </summary>
    Public Function Startup_Tasks() As Boolean
        usrProfile.Init_User_Profile()
        Dim retConfig As Non_SQL.Full_Config_Struc
        Common.Exec_Load_Config(retConfig, False, True, False, False, -1)
        Config.Common = retConfig.Common
        If Config.Common.Security Then
            Dim RetAuth = usrProfile.Validate_Authentification("RESTORE BACKUP")
            If RetAuth.Function_Authorized = False Then Return False
        End If

        AddHandler Restore_Dialog.Timer1.Tick, AddressOf Timer1_Tick
        AddHandler Restore_Dialog.Button1.Click, AddressOf Button1_Click
        Restore_Dialog.ProgressBar1.Value = 0
        Restore_Dialog.Restore_Success.Visible = False
        Restore_Dialog.Button1.Visible = False
        Restore_Dialog.Restore_Error.Visible = False
        Restore_Dialog.File_PRogress.Visible = False
        Restore_Dialog.File_ProgressBar.Visible = False
        Restore_Dialog.Restore_Estimate_Lbl.Visible = False
        Restore_Dialog.Restore_Speed_Lbl.Visible = False

        Restore_Dialog.Timer1.Start()
        Return True
    End Function
    Private Sub Timer1_Tick(sender As Object, e As EventArgs)
        ' Stopping the timer first ensures the restore runs only once; afterwards the progress
        ' controls are hidden, leaving the result text, error grid and buttons visible.
        Restore_Dialog.Timer1.Stop()
        RestoreABackup()
        Restore_Dialog.File_PRogress.Visible = False
        Restore_Dialog.File_ProgressBar.Visible = False
        Restore_Dialog.ProgressBar1.Visible = False
        Restore_Dialog.Label1.Visible = False
        Restore_Dialog.Restore_Estimate_Lbl.Visible = False
        Restore_Dialog.Restore_Speed_Lbl.Visible = False
    End Sub

End Module
