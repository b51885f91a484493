' Housekeeping for backups and the archive database: one routine trims backup files in a folder,
' the other purges aged rows from the archive tables. Clean_Backup_Copies sorts a folder's
' top-level files into four kinds by name and deletes the earliest-sorting ones beyond a per-kind
' limit. Archive_Cleanup turns a retention choice into a cutoff timestamp and counts the rows it
' expects to remove, so progress can be reported as a fraction. It then deletes table by table
' inside one transaction, raising SplashBox_Progress and Task_Progress events. Step failures go to
' Send_Error and are folded into a status flag that Save_Common_Config_Element stores when the run
' ends.
Imports System.Collections.ObjectModel
Imports System.Data.SqlClient
Imports System.Data.SQLite
Imports System.IO
Imports System.Reflection
Imports System.Security.Cryptography
Imports System.Windows.Forms
Imports Common.Non_SQL

Partial Public Class SQL_Cls
    Implements IDisposable


#Region "Database Clean Backup Copies"
    ''' <summary>
    ''' Keeps at most Backup_Copies files of each backup kind (scaled by instance count) in
    ''' Backup_Folder and deletes the rest. Backup_Tstamp and PortNo are not read by this routine.
    ''' </summary>
    Public Sub Clean_Backup_Copies(ByVal Backup_Folder As String, ByVal Backup_Copies As Integer, ByVal Backup_Tstamp As Date, ByVal PortNo As Integer)
        Dim Inst_List As New List(Of SQL_Instance_List)
        Dim Backup_File_List As ReadOnlyCollection(Of String)
        Dim Backup_Zentaza_List As New List(Of String)
        Dim Backup_Drug_List As New List(Of String)
        Dim Backup_Photo_List As New List(Of String)
        Dim Backup_Archive_List As New List(Of String)
        Dim File_Info As IO.FileInfo

        ' A missing folder makes the whole routine a no-op: no instance lookup and no deletions.
        If My.Computer.FileSystem.DirectoryExists(Backup_Folder) Then
            Inst_List.AddRange(Find_All_MySQL_Instances)
            ' Each instance writes its own set of backups, so the limit scales with the instance
            ' count: 3 copies with 2 instances keeps 6 files per kind. With no instances found the
            ' limit stays at Backup_Copies.
            If Inst_List.Count > 0 Then Backup_Copies = Backup_Copies * Inst_List.Count

            ' Only files directly in the folder are examined; backups in subfolders are never
            ' counted or deleted.
            Backup_File_List = My.Computer.FileSystem.GetFiles(Backup_Folder, FileIO.SearchOption.SearchTopLevelOnly)

            For File_Index As Integer = 0 To Backup_File_List.Count - 1
                ' Files whose names match none of the four patterns are left untouched.
                File_Info = My.Computer.FileSystem.GetFileInfo(Backup_File_List(File_Index))
                ' "BACKUP ZENTAZA" is a prefix of the other three names, so it must be tested
                ' last. Otherwise drug, photo and archive backups would fall into the general
                ' list. ToUpper makes the match case-insensitive.
                If File_Info.Name.ToUpper.Contains("BACKUP ZENTAZA_DRUG") Then
                    Backup_Drug_List.Add(File_Info.FullName)
                ElseIf File_Info.Name.ToUpper.Contains("BACKUP ZENTAZA_PHOTO") Then
                    Backup_Photo_List.Add(File_Info.FullName)
                ElseIf File_Info.Name.ToUpper.Contains("BACKUP ZENTAZA_ARCHIVE") Then
                    Backup_Archive_List.Add(File_Info.FullName)
                ElseIf File_Info.Name.ToUpper.Contains("BACKUP ZENTAZA") Then
                    Backup_Zentaza_List.Add(File_Info.FullName)
                End If
            Next

            ' Each list is sorted by full path using the default string comparer, and deletion
            ' always takes entries from the front. The files kept are therefore the ones whose
            ' paths sort last, which are the newest only if the names sort in time order.
            Backup_Zentaza_List.Sort()
            Backup_Drug_List.Sort()
            Backup_Photo_List.Sort()
            Backup_Archive_List.Sort()

            ' Worked example: 5 general backups with a limit of 3 runs Nb_Del from 1 to 2 and
            ' deletes indexes 0 and 1, leaving indexes 2 to 4.
            If Backup_Zentaza_List.Count > Backup_Copies Then
                For Nb_Del As Integer = 1 To Backup_Zentaza_List.Count - Backup_Copies
                    ' A delete that throws, for example on a locked file, is swallowed and the
                    ' loop moves on. That file stays, so more than Backup_Copies copies can remain
                    ' until a later run.
                    Try
                        My.Computer.FileSystem.DeleteFile(Backup_Zentaza_List(Nb_Del - 1))
                    Catch ex As Exception
                    End Try
                Next
            End If
            If Backup_Drug_List.Count > Backup_Copies Then
                For Nb_Del As Integer = 1 To Backup_Drug_List.Count - Backup_Copies
                    Try
                        My.Computer.FileSystem.DeleteFile(Backup_Drug_List(Nb_Del - 1))
                    Catch ex As Exception
                    End Try
                Next
            End If
            If Backup_Photo_List.Count > Backup_Copies Then
                For Nb_Del As Integer = 1 To Backup_Photo_List.Count - Backup_Copies
                    Try
                        My.Computer.FileSystem.DeleteFile(Backup_Photo_List(Nb_Del - 1))
                    Catch ex As Exception
                    End Try
                Next
            End If
            If Backup_Archive_List.Count > Backup_Copies Then
                For Nb_Del As Integer = 1 To Backup_Archive_List.Count - Backup_Copies
                    Try
                        My.Computer.FileSystem.DeleteFile(Backup_Archive_List(Nb_Del - 1))
                    Catch ex As Exception
                    End Try
                Next
            End If

            Backup_Zentaza_List.Clear()
            Backup_Drug_List.Clear()
            Backup_Photo_List.Clear()
            Backup_Archive_List.Clear()
        End If

    End Sub
#End Region

#Region "Archive Cleanup"
    ''' <summary>
    ''' Purges archive rows older than a retention cutoff, plus HISTORY rows whose LABEL_TYPE is
    ''' neither STD nor PRN, on the archive database reached through PortNo. Start_PCT is the base
    ''' value for the splash percentages, which this routine raises in steps up to Start_PCT + 17.
    ''' </summary>
    Public Sub Archive_Cleanup(ByVal Retention_Index As Integer, ByVal Start_PCT As Integer, ByVal PortNo As Integer)
        Dim SQL_Connect As New SQL_Connectors(1)
        Dim Retention_Days As Integer = 730
        ' Retention_Index selects a period of about half a year to 25 years. For example, index 1
        ' gives 365 days and index 6 gives 3650. Index 99 gives 0 days, so the cutoff is the
        ' current moment, and any other value falls back to 730.
        Select Case Retention_Index
            Case 0 : Retention_Days = 185
            Case 1 : Retention_Days = 365
            Case 2 : Retention_Days = 730
            Case 3 : Retention_Days = 1095
            Case 4 : Retention_Days = 1460
            Case 5 : Retention_Days = 1825
            Case 6 : Retention_Days = 3650
            Case 7 : Retention_Days = 5475
            Case 8 : Retention_Days = 7300
            Case 9 : Retention_Days = 9125
            Case 99 : Retention_Days = 0
            Case Else : Retention_Days = 730
        End Select
        Dim Retention_Tstamp As String
        Dim Fname As Integer
        Dim Ret_List As New List(Of String)
        Dim Nb_Rows, Nb_Tot_Rows As Integer
        Dim PCT_Completed As Double
        Dim Cleanup_Status As Boolean

        ' Example: with 365 days, run at 2:30 PM, the cutoff is one year earlier at 14:30:00.00 in
        ' the form yyyy-MM-dd HH:mm:ss.ff. This fixed-width format is compared as a string against
        ' the timestamp columns in every WHERE clause below.
        Retention_Tstamp = Format(Now.AddDays(Retention_Days * -1), "yyyy-MM-dd HH:mm:ss.ff")
        Nb_Rows = 0
        Nb_Tot_Rows = 0
        PCT_Completed = 0
        ' The flag starts True and any failing step sets it False. Later steps still run after a
        ' failure.
        Cleanup_Status = True

        RaiseEvent SplashBox_Progress(Start_PCT, "Calculating Nb Rows to Delete from Archive On Port " + PortNo.ToString)
        RaiseEvent Archive_Task_Debug("Calculating Nb Rows to Delete from Archive On Port " + PortNo.ToString)

        ' If the connection cannot be opened, no counting, deleting or VACUUM happens, but the
        ' status is still saved below with Cleanup_Status unchanged.
        If OpenConnection_Port(SQL_Connect.Conn, Archive_DataBase, PortNo) Then
            Dim P_guid_list As New List(Of String)
            Dim P_guid_list_str As String
            Dim Max_Change_ID As Integer

            'Validate if tables exist.
            SQL_Connect.Cmd.CommandText = "SELECT COUNT(*) FROM MANUAL_LOG"
            ' This count serves only as a probe. If the query throws, the archive database is
            ' passed to Validate_DBMS_Database before any other table is read.
            Try
                SQL_Connect.Cmd.ExecuteScalar()
            Catch ex As Exception
                Validate_DBMS_Database(Archive_DataBase, -1)
            End Try

            ' The filenames are captured before HISTORY is purged because the file-data deletes
            ' below need them after the HISTORY rows are gone.
            SQL_Connect.Cmd.CommandText = "SELECT FILENAME FROM HISTORY "
            SQL_Connect.Cmd.CommandText += "WHERE CALL_TSTMP < '" + Retention_Tstamp + "' OR  LABEL_TYPE NOT IN('STD','PRN')"
            Try
                SQL_Connect.Rdr = SQL_Connect.Cmd.ExecuteReader
                While SQL_Connect.Rdr.Read
                    Ret_List.Add(SQL_Connect.Rdr(0).ToString)
                End While
                If SQL_Connect.Rdr IsNot Nothing Then SQL_Connect.Rdr.Close()
            Catch ex As Exception
                Send_Error(MethodInfo.GetCurrentMethod.Name, SQL_Connect.Cmd.CommandText, ex.Message)
                Cleanup_Status = False
            End Try

            ' COALESCE yields -1 when no manual-log entry is older than the cutoff. Max_Change_ID
            ' stays 0 if the query throws.
            SQL_Connect.Cmd.CommandText = "SELECT COALESCE(MAX(CHANGE_ID),-1) FROM MANUAL_LOG WHERE TSTMP < '" + Retention_Tstamp + "'"
            Max_Change_ID = 0
            Try
                Max_Change_ID = SQL_Connect.Cmd.ExecuteScalar
            Catch ex As Exception
                Send_Error(MethodInfo.GetCurrentMethod.Name, SQL_Connect.Cmd.CommandText, ex.Message)
                Cleanup_Status = False
            End Try

            'First Loop through HISTORY table
            For Del_Fname = 0 To Ret_List.Count - 1
                SQL_Connect.Cmd.Parameters.Clear()
                SQL_Connect.Cmd.Parameters.AddWithValue("@FILENAME", Ret_List(Del_Fname))
                SQL_Connect.Cmd.CommandText = "SELECT COUNT(*) FROM HIST_FILEDATA_ROOT WHERE FILENAME = @FILENAME"
                Nb_Tot_Rows += SQL_Connect.Cmd.ExecuteScalar
                SQL_Connect.Cmd.CommandText = "SELECT FILE_SEQ FROM HIST_FILEDATA_ROOT WHERE FILENAME = @FILENAME"
                ' When no root row matches, ExecuteScalar returns Nothing, which converts to 0 for
                ' Fname.
                Fname = SQL_Connect.Cmd.ExecuteScalar
                SQL_Connect.Cmd.CommandText = "SELECT COUNT(*) FROM HIST_FILEDATA WHERE FILE_SEQ = " + Fname.ToString
                Nb_Tot_Rows += SQL_Connect.Cmd.ExecuteScalar
            Next
            SQL_Connect.Cmd.Parameters.Clear()
            SQL_Connect.Cmd.CommandText = "SELECT COUNT(*) FROM HISTORY WHERE CALL_TSTMP < '" + Retention_Tstamp + "' OR LABEL_TYPE NOT IN('STD','PRN')"
            Nb_Tot_Rows += SQL_Connect.Cmd.ExecuteScalar
            SQL_Connect.Cmd.CommandText = "SELECT COUNT(*) FROM HIST_SERIAL WHERE CALL_TSTMP < '" + Retention_Tstamp + "'"
            Nb_Tot_Rows += SQL_Connect.Cmd.ExecuteScalar
            SQL_Connect.Cmd.CommandText = "SELECT COUNT(*) FROM HIST_DETAIL WHERE CALL_TSTMP < '" + Retention_Tstamp + "'"
            Nb_Tot_Rows += SQL_Connect.Cmd.ExecuteScalar
            SQL_Connect.Cmd.CommandText = "SELECT COUNT(*) FROM HIST_SOFTFILE WHERE CALL_TSTAMP < '" + Retention_Tstamp + "'"
            Nb_Tot_Rows += SQL_Connect.Cmd.ExecuteScalar
            SQL_Connect.Cmd.CommandText = "SELECT COUNT(*) FROM HIST_SOFTFILE_DETAIL WHERE CALL_TSTAMP < '" + Retention_Tstamp + "'"
            Nb_Tot_Rows += SQL_Connect.Cmd.ExecuteScalar

            'Get Blister GUID List
            P_guid_list = New List(Of String)
            ' Example: pack GUIDs a and b build ('a','b','zz'), and with no GUIDs the string is
            ' ('zz'). The IN clause therefore always holds at least one item, and any single quote
            ' inside a GUID is doubled.
            P_guid_list_str = "("
            SQL_Connect.Cmd.CommandText = "SELECT DISTINCT PACK_GUID FROM VFA_PAGES WHERE TSTAMP < '" + Retention_Tstamp + "'"
            SQL_Connect.Rdr = SQL_Connect.Cmd.ExecuteReader
            While SQL_Connect.Rdr.Read
                P_guid_list.Add(SQL_Connect.Rdr(0))
            End While
            If SQL_Connect.Rdr IsNot Nothing Then SQL_Connect.Rdr.Close()

            For p_guid_index As Integer = 0 To P_guid_list.Count - 1
                P_guid_list_str += "'" + P_guid_list(p_guid_index).Replace("'", "''") + "',"
            Next
            ' TrimEnd drops the trailing comma from the last GUID, and the next line restores one
            ' before 'zz' only when GUIDs were added.
            P_guid_list_str = P_guid_list_str.TrimEnd(",")
            P_guid_list_str += If(P_guid_list.Count > 0, ",", "") + "'zz')"

            ' The VFA_PAGES step is counted as one unit per distinct pack GUID, not per page row.
            Nb_Tot_Rows = Nb_Tot_Rows + P_guid_list.Count
            SQL_Connect.Cmd.CommandText = "SELECT COUNT(*) FROM VFA_BLISTER WHERE PACK_GUID IN " + P_guid_list_str
            Nb_Tot_Rows += SQL_Connect.Cmd.ExecuteScalar

            SQL_Connect.Cmd.CommandText = "SELECT COUNT(*) FROM HIST_PTL_PHOTO WHERE CALL_TSTAMP < '" + Retention_Tstamp + "'"
            Nb_Tot_Rows += SQL_Connect.Cmd.ExecuteScalar
            SQL_Connect.Cmd.CommandText = "SELECT COUNT(*) FROM HIST_MEDS WHERE CALL_TSTMP < '" + Retention_Tstamp + "'"
            Nb_Tot_Rows += SQL_Connect.Cmd.ExecuteScalar
            SQL_Connect.Cmd.CommandText = "SELECT COUNT(*) FROM HIST_PRINTOUT WHERE CALL_TSTMP < '" + Retention_Tstamp + "'"
            Nb_Tot_Rows += SQL_Connect.Cmd.ExecuteScalar

            ' The strict less-than means the entry whose id equals Max_Change_ID is kept. If older
            ' entries have ids 1 to 50, rows 1 to 49 are counted and later deleted.
            SQL_Connect.Cmd.CommandText = "SELECT COUNT(*) FROM MANUAL_LOG WHERE CHANGE_ID < " + Max_Change_ID.ToString
            Nb_Tot_Rows += SQL_Connect.Cmd.ExecuteScalar
            SQL_Connect.Cmd.CommandText = "SELECT COUNT(*) FROM MANUAL_LOG_DETAILS WHERE CHANGE_ID < " + Max_Change_ID.ToString
            Nb_Tot_Rows += SQL_Connect.Cmd.ExecuteScalar

            ' When nothing is counted, no transaction is opened and no delete runs; only the
            ' VACUUM step and the close follow.
            If Nb_Tot_Rows > 0 Then

                RaiseEvent SplashBox_Progress(Start_PCT + 1, "Cleaning Up History FileData")
                ' All deletes share this one transaction and are committed together at the end. A
                ' step that throws is logged but does not roll back, so the rows of the other
                ' steps are still committed.
                SQL_Connect.Trx = SQL_Connect.Conn.BeginTransaction
                SQL_Connect.Cmd.Transaction = SQL_Connect.Trx
                'Block History & History FileData
                'First Loop through HISTORY table
                For Del_Fname = 0 To Ret_List.Count - 1
                    Try
                        SQL_Connect.Cmd.Parameters.Clear()
                        SQL_Connect.Cmd.Parameters.AddWithValue("@FILENAME", Ret_List(Del_Fname))
                        ' FILE_SEQ must be read before the root row is deleted on the next
                        ' statement, because afterwards the filename no longer leads to it.
                        SQL_Connect.Cmd.CommandText = "SELECT FILE_SEQ FROM HIST_FILEDATA_ROOT WHERE FILENAME = @FILENAME"
                        Fname = SQL_Connect.Cmd.ExecuteScalar
                        SQL_Connect.Cmd.CommandText = "DELETE FROM HIST_FILEDATA_ROOT WHERE FILENAME = @FILENAME"
                        Nb_Rows += SQL_Connect.Cmd.ExecuteNonQuery
                        SQL_Connect.Cmd.CommandText = "DELETE FROM HIST_FILEDATA WHERE FILE_SEQ = " + Fname.ToString
                        Nb_Rows += SQL_Connect.Cmd.ExecuteNonQuery

                        ' Task_Progress receives rows done and the precounted total. Because the
                        ' total is an estimate, the two need not match exactly at the end.
                        RaiseEvent Task_Progress(Nb_Rows, Nb_Tot_Rows)

                    Catch ex As Exception
                        Send_Error(MethodInfo.GetCurrentMethod.Name, SQL_Connect.Cmd.CommandText, ex.Message)
                        Cleanup_Status = False
                    End Try
                Next
                SQL_Connect.Cmd.Parameters.Clear()

                ' The filename list is no longer needed once the file-data rows have been removed.
                Ret_List.Clear()

                'Block History 
                RaiseEvent SplashBox_Progress(Start_PCT + 2, "Cleaning Up History")
                SQL_Connect.Cmd.CommandText = "DELETE FROM HISTORY WHERE CALL_TSTMP < '" + Retention_Tstamp + "' OR LABEL_TYPE NOT IN('STD','PRN')"
                Try
                    Nb_Rows += SQL_Connect.Cmd.ExecuteNonQuery
                Catch ex As Exception
                    Send_Error(MethodInfo.GetCurrentMethod.Name, SQL_Connect.Cmd.CommandText, ex.Message)
                    Cleanup_Status = False
                End Try

                'Block History Serial
                If Nb_Tot_Rows > 0 Then
                    RaiseEvent SplashBox_Progress(Start_PCT + 3, "Cleaning Up History Serial")
                    SQL_Connect.Cmd.CommandText = "DELETE FROM HIST_SERIAL WHERE CALL_TSTMP < '" + Retention_Tstamp + "'"
                    Try
                        Nb_Rows += SQL_Connect.Cmd.ExecuteNonQuery
                        RaiseEvent Task_Progress(Nb_Rows, Nb_Tot_Rows)
                    Catch ex As Exception
                        Send_Error(MethodInfo.GetCurrentMethod.Name, SQL_Connect.Cmd.CommandText, ex.Message)
                        Cleanup_Status = False
                    End Try


                    'Block History Detail
                    RaiseEvent SplashBox_Progress(Start_PCT + 4, "Cleaning Up History Detail")
                    SQL_Connect.Cmd.CommandText = "DELETE FROM HIST_DETAIL WHERE CALL_TSTMP < '" + Retention_Tstamp + "'"
                    Try
                        Nb_Rows += SQL_Connect.Cmd.ExecuteNonQuery
                        RaiseEvent Task_Progress(Nb_Rows, Nb_Tot_Rows)
                    Catch ex As Exception
                        Send_Error(MethodInfo.GetCurrentMethod.Name, SQL_Connect.Cmd.CommandText, ex.Message)
                        Cleanup_Status = False
                    End Try

                    'Block History SoftFile
                    RaiseEvent SplashBox_Progress(Start_PCT + 5, "Cleaning Up History SoftFile")
                    SQL_Connect.Cmd.CommandText = "DELETE FROM HIST_SOFTFILE WHERE CALL_TSTAMP < '" + Retention_Tstamp + "'"
                    Try
                        Nb_Rows += SQL_Connect.Cmd.ExecuteNonQuery
                        RaiseEvent Task_Progress(Nb_Rows, Nb_Tot_Rows)
                    Catch ex As Exception
                        Send_Error(MethodInfo.GetCurrentMethod.Name, SQL_Connect.Cmd.CommandText, ex.Message)
                        Cleanup_Status = False
                    End Try

                    'Block History SoftFile Detail
                    RaiseEvent SplashBox_Progress(Start_PCT + 6, "Cleaning Up History SoftFile Detail")
                    SQL_Connect.Cmd.CommandText = "DELETE FROM HIST_SOFTFILE_DETAIL WHERE CALL_TSTAMP < '" + Retention_Tstamp + "'"
                    Try
                        Nb_Rows += SQL_Connect.Cmd.ExecuteNonQuery
                        RaiseEvent Task_Progress(Nb_Rows, Nb_Tot_Rows)
                    Catch ex As Exception
                        Send_Error(MethodInfo.GetCurrentMethod.Name, SQL_Connect.Cmd.CommandText, ex.Message)
                        Cleanup_Status = False
                    End Try

                    'Block History Meds
                    RaiseEvent SplashBox_Progress(Start_PCT + 7, "Cleaning Up History Meds")
                    SQL_Connect.Cmd.CommandText = "DELETE FROM HIST_MEDS WHERE CALL_TSTMP < '" + Retention_Tstamp + "'"
                    Try
                        Nb_Rows += SQL_Connect.Cmd.ExecuteNonQuery
                        RaiseEvent Task_Progress(Nb_Rows, Nb_Tot_Rows)
                    Catch ex As Exception
                        Send_Error(MethodInfo.GetCurrentMethod.Name, SQL_Connect.Cmd.CommandText, ex.Message)
                        Cleanup_Status = False
                    End Try

                    'BLOCK VFA_BLISTER
                    RaiseEvent SplashBox_Progress(Start_PCT + 8, "Cleaning Up VFA Blisters")
                    ' The blister and page deletes reuse the GUID list built before the
                    ' transaction, so their order relative to each other does not change which
                    ' rows match.
                    SQL_Connect.Cmd.CommandText = "DELETE FROM VFA_BLISTER WHERE PACK_GUID IN " + P_guid_list_str
                    Try
                        Nb_Rows += SQL_Connect.Cmd.ExecuteNonQuery
                        RaiseEvent Task_Progress(Nb_Rows, Nb_Tot_Rows)
                    Catch ex As Exception
                        Send_Error(MethodInfo.GetCurrentMethod.Name, SQL_Connect.Cmd.CommandText, ex.Message)
                        Cleanup_Status = False
                    End Try

                    'BLOCK VFA_PAGES
                    RaiseEvent SplashBox_Progress(Start_PCT + 9, "Cleaning Up VFA Pages")
                    SQL_Connect.Cmd.CommandText = "DELETE FROM VFA_PAGES WHERE PACK_GUID IN" + P_guid_list_str
                    Try
                        Nb_Rows += SQL_Connect.Cmd.ExecuteNonQuery
                        RaiseEvent Task_Progress(Nb_Rows, Nb_Tot_Rows)
                    Catch ex As Exception
                        Send_Error(MethodInfo.GetCurrentMethod.Name, SQL_Connect.Cmd.CommandText, ex.Message)
                        Cleanup_Status = False
                    End Try

                    'Block PTL Photo
                    RaiseEvent SplashBox_Progress(Start_PCT + 10, "Cleaning Up PTL Photos")
                    SQL_Connect.Cmd.CommandText = "DELETE FROM HIST_PTL_PHOTO WHERE CALL_TSTAMP < '" + Retention_Tstamp + "'"
                    Try
                        Nb_Rows += SQL_Connect.Cmd.ExecuteNonQuery
                        RaiseEvent Task_Progress(Nb_Rows, Nb_Tot_Rows)
                    Catch ex As Exception
                        Send_Error(MethodInfo.GetCurrentMethod.Name, SQL_Connect.Cmd.CommandText, ex.Message)
                        Cleanup_Status = False
                    End Try

                    'Block Printout
                    Dim Printout_Del_List As New List(Of String)
                    Dim Printout_Index As Integer = 0
                    Dim Last_tstmp As String = ""
                    RaiseEvent SplashBox_Progress(Start_PCT + 11, "Cleaning Up History Printout")
                    ' Only distinct timestamps are read here. Deletes below match CALL_TSTMP
                    ' exactly, one timestamp per statement.
                    SQL_Connect.Cmd.CommandText = "SELECT DISTINCT CALL_TSTMP FROM HIST_PRINTOUT WHERE CALL_TSTMP < '" + Retention_Tstamp + "'"
                    Try
                        SQL_Connect.Rdr = SQL_Connect.Cmd.ExecuteReader
                        While SQL_Connect.Rdr.Read
                            ' Every fifth timestamp (indexes 0, 5, 10, ...) is queued, and the
                            ' last one read is appended after the loop. Example: 12 distinct
                            ' timestamps queue indexes 0, 5, 10 and 11, so four delete statements
                            ' run this pass.
                            If Printout_Index Mod 5 = 0 Then
                                Printout_Del_List.Add(Return_TimeStamp(SQL_Connect.Rdr, 0))
                            End If
                            Printout_Index += 1
                            Last_tstmp = Return_TimeStamp(SQL_Connect.Rdr, 0)
                        End While
                        If SQL_Connect.Rdr IsNot Nothing Then SQL_Connect.Rdr.Close()
                        Printout_Del_List.Add(Last_tstmp)
                    Catch ex As Exception
                        Send_Error(MethodInfo.GetCurrentMethod.Name, SQL_Connect.Cmd.CommandText, ex.Message)
                        Cleanup_Status = False
                    End Try

                    'Delete in Loop
                    RaiseEvent SplashBox_Progress(Start_PCT + 12, "Cleaning Up History Printout")
                    ' Each queued timestamp is bound as a parameter, and the parameters are
                    ' cleared again after the loop so later statements start empty.
                    For Del_Index As Integer = 0 To Printout_Del_List.Count - 1
                        SQL_Connect.Cmd.Parameters.Clear()
                        SQL_Connect.Cmd.Parameters.AddWithValue("@CALL_TSTMP", Printout_Del_List(Del_Index))
                        SQL_Connect.Cmd.CommandText = "DELETE FROM HIST_PRINTOUT WHERE CALL_TSTMP = @CALL_TSTMP"

                        Try
                            Nb_Rows += SQL_Connect.Cmd.ExecuteNonQuery
                            RaiseEvent Task_Progress(Nb_Rows, Nb_Tot_Rows)
                        Catch ex As Exception
                            Send_Error(MethodInfo.GetCurrentMethod.Name, SQL_Connect.Cmd.CommandText, ex.Message)
                            Cleanup_Status = False
                        End Try
                    Next
                    SQL_Connect.Cmd.Parameters.Clear()
                End If

                ' Clean-up Manual Logs / CHANGE_ID
                RaiseEvent SplashBox_Progress(Start_PCT + 16, "Cleaning Up Manual Logs")
                ' This guard skips the manual-log deletes when no older entry exists (-1) and when
                ' the lookup failed (0).
                If Max_Change_ID > 0 Then
                    SQL_Connect.Cmd.CommandText = "DELETE FROM MANUAL_LOG WHERE CHANGE_ID < " + Max_Change_ID.ToString
                    Try
                        Nb_Rows += SQL_Connect.Cmd.ExecuteNonQuery
                        RaiseEvent Task_Progress(Nb_Rows, Nb_Tot_Rows)
                    Catch ex As Exception
                        Send_Error(MethodInfo.GetCurrentMethod.Name, SQL_Connect.Cmd.CommandText, ex.Message)
                        Cleanup_Status = False
                    End Try
                    SQL_Connect.Cmd.CommandText = "DELETE FROM MANUAL_LOG_DETAILS WHERE CHANGE_ID < " + Max_Change_ID.ToString
                    Try
                        Nb_Rows += SQL_Connect.Cmd.ExecuteNonQuery
                        RaiseEvent Task_Progress(Nb_Rows, Nb_Tot_Rows)
                    Catch ex As Exception
                        Send_Error(MethodInfo.GetCurrentMethod.Name, SQL_Connect.Cmd.CommandText, ex.Message)
                        Cleanup_Status = False
                    End Try
                End If

                RaiseEvent SplashBox_Progress(Start_PCT + 17, "CleanUp - Final Steps")
                ' Commit also runs when some steps failed. Their errors are visible only through
                ' Send_Error and Cleanup_Status.
                SQL_Connect.Trx.Commit()
                RaiseEvent Archive_Task_Debug("Archive Cleanup Completed On Port " + PortNo.ToString + ".   " + Nb_Rows.ToString + " rows Deleted !")
                RaiseEvent Archive_Task_Debug("")
            End If

            ' VACUUM runs after the commit, outside the transaction, and only when the
            ' application's major version is below 10. It also runs when nothing was deleted, and
            ' any error from it is ignored.
            If My.Application.Info.Version.Major < 10 Then
                SQL_Connect.Cmd.CommandText = "VACUUM"
                Try
                    SQL_Connect.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                End Try
            End If
            SQL_Connect.Conn.Close()
        End If

        ' The stored value is the negation of success. It is "True" when any step failed and
        ' "False" when every step succeeded or the connection never opened.
        Save_Common_Config_Element("ARCHIVE CLEANUP", (Not Cleanup_Status).ToString, 0, "Y", "", False, PortNo)

        ' The connectors object is disposed whether or not the connection opened.
        SQL_Connect.Dispose()

    End Sub
#End Region


End Class
