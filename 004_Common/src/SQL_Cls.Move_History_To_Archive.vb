Imports System.Collections.Generic
Imports System.Data.SQLite.SQLiteConnection
Imports System.IO
Imports System.Net.Mail
Imports System.Runtime.CompilerServices
Imports System.Text
Imports Common.SQL_Cls

Partial Public Class SQL_Cls
    Implements IDisposable


    ''' <summary>
    ''' Moves one port's history older than Retention_Period days, plus HISTORY rows of any age
    ''' whose LABEL_TYPE is not STD or PRN, from the history database into the archive database.
    ''' Progress is reported from Start_PCT up to Start_PCT + 14. The history ratio can push it past
    ''' Start_PCT + 13.
    ''' </summary>
    Public Sub Move_History_To_Archive(Retention_Period As Integer, Start_PCT As Integer, PortNo As Integer)

        ' Both connectors are SQLite. The first opens History_DataBase and the second
        ' Archive_DataBase for the same port, and each keeps its own command, reader and
        ' transaction.
        Dim SQLConnector As SQL_Connectors = New SQL_Connectors(Source_SQL.SQLite)
        Dim SQLConnector_Archive As SQL_Connectors = New SQL_Connectors(Source_SQL.SQLite)


        ' This holds the cutoff text shared by every age test in the method. It is concatenated
        ' straight into most statements and is also bound once as the @Retention parameter that
        ' the batch filters and the HIST_BACKUP deletes read.
        Dim Retention_TimeStamp As String
        ' This holds the timestamp text of the row being copied. Return_TimeStamp produces it, and
        ' it is written into the INSERT in place of the raw column value, so the archive gets it
        ' in the same text layout that the batch bounds are built from.
        Dim MyTimeStamp As String
        ' This holds the FILE_SEQ of the file name being handled. The counting loop and the move
        ' loop share it, and each lookup overwrites it. It is not reset between names.
        Dim FLST_Seq As Integer

        ' This variable owns no command of its own. It is pointed at SQLConnector.Cmd or
        ' SQLConnector_Archive.Cmd just before text is appended, so each append lands on the
        ' command that will run the statement.
        Dim SQL_COMMAND As System.Data.SQLite.SQLiteCommand

        ' The cutoff is Retention_Period days before now, to hundredths of a second. The text is
        ' fixed width with the largest unit first, so text comparison in SQLite matches time
        ' order. A Retention_Period of 0 puts the cutoff at the current moment, and a negative one
        ' puts it in the future.
        Retention_TimeStamp = Format(Now.AddDays(Retention_Period * -1), "yyyy-MM-dd HH:mm:ss.ff")

        ' The list holds the distinct FILENAME values of the qualifying HISTORY rows and is filled
        ' before anything is deleted. The file data phase walks it, so the names have to be read
        ' while their HISTORY rows are still in the source.
        Dim Ret_List As List(Of String) = New List(Of String)

        ' This is the progress total for the history phase: the qualifying HISTORY rows plus child
        ' rows older than the cutoff. It also gates the whole move phase, and the free-space check
        ' forces it to 0 to stop that phase.
        Dim ARC_NB_ROWS As Integer = 0
        ' This is filled during counting and serves only as the denominator of the manual log
        ' phase's Task_Progress events. A count that failed leaves that phase reporting against a
        ' smaller total.
        Dim ARC_Man_NB_Rows As Integer = 0
        ' This sums the root and data rows of the listed file names during counting. The file data
        ' phase itself reports its progress against ARC_NB_ROWS, not against this sum.
        Dim ARC_Cfg_NB_Rows As Integer = 0
        ' This is the denominator of the config log phase's Task_Progress events. During counting,
        ' CFG_LOG sets it and CFG_LOG_DETAILS adds to it, both taken below MAX_CFG_SEQ.
        Dim ARC_CfgLog_NB_Rows As Integer = 0
        ' This is raised together with LOADED_NBROWS for each root and data row read in the file
        ' data phase. A blank data row that is not inserted still adds to it.
        Dim DEL_NB_ROWS As Integer = 0
        ' This counts the rows copied in the current phase. It is reset at the start of the file
        ' data, history, manual log and config log phases, and it is the first argument of every
        ' Task_Progress event raised here.
        Dim LOADED_NBROWS As Integer = 0
        ' This counts the rows deleted from the source in the current phase and is reset alongside
        ' LOADED_NBROWS. In the history phase it also decides whether a batch's child tables run
        ' at all.
        Dim DELETED_NBROWS As Integer = 0
        ' Proceed is the overall error flag and is never set back to True. To_Proceed is per table
        ' and per batch: it is reset before each SELECT and decides whether that table's commits
        ' and delete run.
        Dim Proceed As Boolean = True
        Dim To_Proceed As Boolean = True
        ' This builds the single multi-row INSERT for HIST_PRINTOUT. The same builder is reused
        ' for every batch and cleared before each one, so a batch never resends another batch's
        ' text.
        Dim str_str As System.Text.StringBuilder = New System.Text.StringBuilder

        ' This index is shared by the file name count, the drive scan and the file data move. Each
        ' For loop sets it from its own start value, so none of them depends on what the previous
        ' loop left in it.
        Dim i As Integer

        Dim Common_Cfg As Non_SQL.Common_Config_Struc

        ' This loads the port's common configuration into Common_Cfg before either database is
        ' opened.
        Exec_Load_Common_Config(Common_Cfg, PortNo)
        Convert_History_PRT_To_No(-1)

        ' The splash box stays at Start_PCT for the whole counting phase. The next splash step is
        ' Start_PCT + 1, when the file data move begins.
        RaiseEvent SplashBox_Progress(Start_PCT, "Calculating Nb Rows to Archive on Port " + PortNo.ToString)
        ' The debug event repeats the splash text, so the log shows which port was being counted
        ' when a later error is reported.
        RaiseEvent Archive_Task_Debug("Calculating Nb Rows to Archive on Port " + PortNo.ToString)

        ' "And" evaluates both sides, so both OpenConnection_Port calls always run, even when the
        ' first returns False. If either is False, nothing below runs up to the completion
        ' message.
        Try
        ' The surrounding Try has only a Finally. Any exception that escapes the inner handlers
        ' leaves the method after both connectors are disposed, and it skips the completion
        ' message and the ARCHIVE ERRORS save at the end.
        If OpenConnection_Port(SQLConnector.Conn, History_DataBase, PortNo) And OpenConnection_Port(SQLConnector_Archive.Conn, Archive_DataBase, PortNo) Then

            SQLConnector_Archive.Cmd.CommandText = "SELECT COUNT(*) FROM MANUAL_LOG "

            Try
                ' The count itself is discarded. The query only tests whether the archive's
                ' MANUAL_LOG can be read; if not, Validate_DBMS_Database is called for the
                ' archive.
                SQLConnector_Archive.Cmd.ExecuteScalar()

            Catch ex As Exception
                ' After this call the method continues with the archive connection it already
                ' opened. The test SELECT is not run again, so the next archive failure surfaces
                ' only when the first INSERT or transaction on it runs.
                Validate_DBMS_Database(Archive_DataBase, -1)
            End Try


            ' A NULL LABEL_TYPE makes the NOT IN test unknown rather than true, so such rows
            ' qualify only by age.
            SQLConnector.Cmd.CommandText = "SELECT DISTINCT FILENAME FROM HISTORY "

            SQL_COMMAND = SQLConnector.Cmd
            ' SQL_COMMAND refers to the same command object as SQLConnector.Cmd, so "&=" appends
            ' to that command's text. The same pattern builds every statement below, on either
            ' connector.
            SQL_COMMAND.CommandText &= "WHERE CALL_TSTMP < '" & Retention_TimeStamp & "' OR LABEL_TYPE NOT IN ('STD','PRN')"

            Try
                ' No transaction has been started yet, so this read and the counts that follow see
                ' only what is already committed in the history database.
                SQLConnector.Rdr = SQLConnector.Cmd.ExecuteReader
            Catch ex As Exception
                ' Every catch of this form sends the failing statement text to Archive_Task_Debug,
                ' reports it through Send_Error under this method's name, and clears Proceed, so
                ' the run is saved as having errors when the end of the method is reached.
                RaiseEvent Archive_Task_Debug("Error : " & SQLConnector.Cmd.CommandText & vbNewLine & ex.Message)
                Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector.Cmd.CommandText, ex.Message)
                Proceed = False
            End Try

            Try
                Do While SQLConnector.Rdr.Read
                    ' Because of DISTINCT in the query, each name is added once, and the move loop
                    ' handles each file name a single time even when many HISTORY rows share it.
                    Ret_List.Add(SQLConnector.Rdr.Item(0).ToString + "")
                Loop

                If SQLConnector.Rdr IsNot Nothing Then
                    SQLConnector.Rdr.Close()
                End If


            Catch ex As Exception
                RaiseEvent Archive_Task_Debug("Error : " & SQLConnector.Cmd.CommandText & vbNewLine & ex.Message)
                Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector.Cmd.CommandText, ex.Message)
                Proceed = False
            End Try


            ' COALESCE gives -1 when no MANUAL_LOG row is older than the cutoff, and the manual
            ' log phase then skips on its "> 0" check. All later queries use CHANGE_ID <
            ' MAX_MANUAL_SEQ, strictly below. If the old rows hold CHANGE_IDs 1 to 40, rows 1 to
            ' 39 move and row 40 stays for a later run.
            SQLConnector.Cmd.CommandText = "SELECT COALESCE(MAX(CHANGE_ID),-1) FROM MANUAL_LOG WHERE TSTMP < '" & Retention_TimeStamp & "'"
            ' This stays 0 if the query below fails. Zero fails the later > 0 test, so the manual
            ' log phase is skipped, and its counts become CHANGE_ID < 0.
            Dim MAX_MANUAL_SEQ As Integer = 0
            Try
                ' ExecuteScalar returns the SQLite integer as Int64, and assigning it to Integer
                ' narrows it. A value above Integer.MaxValue throws and lands in this catch.
                MAX_MANUAL_SEQ = SQLConnector.Cmd.ExecuteScalar
            Catch ex As Exception
                RaiseEvent Archive_Task_Debug("Error : " & SQLConnector.Cmd.CommandText & vbNewLine & ex.Message)
                Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector.Cmd.CommandText, ex.Message)
                Proceed = False
            End Try


            ' This works the same way as for MANUAL_LOG. -1 means no old CFG_LOG rows, and the
            ' config phase runs only when the value is above zero.
            SQLConnector.Cmd.CommandText = "SELECT COALESCE(MAX(CHANGE_ID),-1) FROM CFG_LOG WHERE TSTMP < '" & Retention_TimeStamp & "'"
            ' This stays 0 on a failed query, which skips the config log phase the same way and
            ' turns its counts into CHANGE_ID < 0.
            Dim MAX_CFG_SEQ As Integer = 0
            Try
                MAX_CFG_SEQ = SQLConnector.Cmd.ExecuteScalar
            Catch ex As Exception
                RaiseEvent Archive_Task_Debug("Error : " & SQLConnector.Cmd.CommandText & vbNewLine & ex.Message)
                Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector.Cmd.CommandText, ex.Message)
                Proceed = False
            End Try


            Try
                ' For each name the loop counts its root rows, looks up its FILE_SEQ and then
                ' counts the data rows of that FILE_SEQ. The lookup has to sit between the two
                ' counts because the data count is keyed by FILE_SEQ, not by name.
                For i = 0 To Ret_List.Count - 1

                    ' File names are embedded as SQL string literals. Doubling each single quote
                    ' is the SQL escape that keeps a name such as O'Neil inside the literal.
                    SQLConnector.Cmd.CommandText = "SELECT COUNT(*) FROM HIST_FILEDATA_ROOT WHERE FILENAME = '" + Ret_List.Item(i).Replace("'", "''") + "'"

                    ' A failing count is skipped silently and adds nothing to the total.
                    Try
                        ' The COUNT(*) result arrives as an Object holding an Int64, and the
                        ' addition converts it implicitly to Integer.
                        ARC_Cfg_NB_Rows += SQLConnector.Cmd.ExecuteScalar()
                    Catch ex As Exception

                    End Try


                    SQLConnector.Cmd.CommandText = "SELECT FILE_SEQ FROM HIST_FILEDATA_ROOT WHERE FILENAME = '" + Ret_List.Item(i).Replace("'", "''") + "'"

                    Try
                        ' ExecuteScalar returns Nothing when no root row matches, and assigning
                        ' Nothing to Integer gives 0.
                        FLST_Seq = SQLConnector.Cmd.ExecuteScalar
                    Catch ex As Exception

                    End Try


                    ' When no root row matched, FLST_Seq is 0 here, and the count is of rows whose
                    ' FILE_SEQ is 0.
                    SQLConnector.Cmd.CommandText = "SELECT COUNT(*) FROM HIST_FILEDATA WHERE FILE_SEQ = " + FLST_Seq.ToString

                    Try
                        ARC_Cfg_NB_Rows += SQLConnector.Cmd.ExecuteScalar
                    Catch ex As Exception

                    End Try
                Next


                ' ARC_NB_ROWS counts only rows against the retention cutoff. It is the progress
                ' total for the history phase and also its gate. When it stays 0, nothing is
                ' archived or deleted afterwards, not even the manual and config logs, because all
                ' of that sits under the ARC_NB_ROWS > 0 check.
                SQLConnector.Cmd.CommandText = "SELECT COUNT(*) FROM HISTORY WHERE CALL_TSTMP < '" + Retention_TimeStamp + "' OR LABEL_TYPE NOT IN('STD','PRN')"
                ' This count is not in an inner Try. A failure here goes to the outer catch, skips
                ' the manual and config counts, and leaves ARC_NB_ROWS at 0.
                ARC_NB_ROWS += SQLConnector.Cmd.ExecuteScalar
                If ARC_NB_ROWS > 0 Then

                    ' The timestamp column is spelled differently by table: CALL_TSTMP,
                    ' CALL_TSTAMP or TSTAMP. Each count, SELECT and DELETE must use the spelling
                    ' of its own table.
                    SQLConnector.Cmd.CommandText = "SELECT COUNT(*) FROM HIST_SERIAL WHERE CALL_TSTMP < '" + Retention_TimeStamp + "'"
                    Try
                        ' Each child count has its own empty catch. A count that fails, for
                        ' example on a table missing from this database, adds nothing, and the
                        ' next table is still counted.
                        ARC_NB_ROWS += SQLConnector.Cmd.ExecuteScalar()
                    Catch ex As Exception

                    End Try


                    ' The child counts apply only the age test. Child rows that a batch later
                    ' moves because its bound lies past the cutoff are not included, which is one
                    ' reason the history progress can pass its total.
                    SQLConnector.Cmd.CommandText = "SELECT COUNT(*) FROM HIST_DETAIL WHERE CALL_TSTMP < '" + Retention_TimeStamp + "'"
                    Try
                        ARC_NB_ROWS += SQLConnector.Cmd.ExecuteScalar()
                    Catch ex As Exception

                    End Try

                    SQLConnector.Cmd.CommandText = "SELECT COUNT(*) FROM HIST_SOFTFILE WHERE CALL_TSTAMP < '" + Retention_TimeStamp + "'"
                    Try
                        ARC_NB_ROWS += SQLConnector.Cmd.ExecuteScalar()
                    Catch ex As Exception

                    End Try


                    SQLConnector.Cmd.CommandText = "SELECT COUNT(*) FROM HIST_SOFTFILE_DETAIL WHERE CALL_TSTAMP < '" + Retention_TimeStamp + "'"
                    Try
                        ARC_NB_ROWS += SQLConnector.Cmd.ExecuteScalar()
                    Catch ex As Exception

                    End Try


                    SQLConnector.Cmd.CommandText = "SELECT COUNT(*) FROM HIST_MEDS WHERE CALL_TSTMP < '" + Retention_TimeStamp + "'"
                    Try
                        ARC_NB_ROWS += SQLConnector.Cmd.ExecuteScalar()
                    Catch ex As Exception

                    End Try

                    ' HIST_PRINTOUT rows are counted like the other child tables, but later each
                    ' batch inserts them with one statement, and they are counted as they are
                    ' queued into it.
                    SQLConnector.Cmd.CommandText = "SELECT COUNT(*) FROM HIST_PRINTOUT WHERE CALL_TSTMP < '" + Retention_TimeStamp + "'"
                    Try
                        ARC_NB_ROWS += SQLConnector.Cmd.ExecuteScalar()
                    Catch ex As Exception

                    End Try

                    SQLConnector.Cmd.CommandText = "SELECT COUNT(*) FROM VFA_PAGES WHERE TSTAMP < '" + Retention_TimeStamp + "'"
                    Try
                        ARC_NB_ROWS += SQLConnector.Cmd.ExecuteScalar()
                    Catch ex As Exception

                    End Try

                    ' Blister rows are counted through the PACK_GUIDs of old VFA_PAGES rows, just
                    ' as they are selected for moving later.
                    SQLConnector.Cmd.CommandText = "SELECT COUNT(*) FROM VFA_BLISTER WHERE PACK_GUID IN ( SELECT DISTINCT PACK_GUID FROM VFA_PAGES WHERE TSTAMP < '" + Retention_TimeStamp + "')"
                    Try
                        ' This count reads VFA_PAGES before any page has moved, so it includes the
                        ' blister rows of every page older than the cutoff.
                        ARC_NB_ROWS += SQLConnector.Cmd.ExecuteScalar()
                    Catch ex As Exception

                    End Try

                    SQLConnector.Cmd.CommandText = "SELECT COUNT(*) FROM HIST_PTL_PHOTO WHERE CALL_TSTAMP < '" + Retention_TimeStamp + "'"
                    Try
                        ARC_NB_ROWS += SQLConnector.Cmd.ExecuteScalar()
                    Catch ex As Exception

                    End Try

                End If

                ' The counts use the same strict "<" bound as the moves below, so the progress
                ' totals match the rows that are moved.
                SQLConnector.Cmd.CommandText = "SELECT COUNT(*) FROM MANUAL_LOG WHERE CHANGE_ID < " & MAX_MANUAL_SEQ.ToString
                Try
                    ' Plain assignment starts the manual total from MANUAL_LOG, and the detail
                    ' count below adds to it. With MAX_MANUAL_SEQ at -1 the bound reads CHANGE_ID
                    ' < -1.
                    ARC_Man_NB_Rows = SQLConnector.Cmd.ExecuteScalar()
                Catch ex As Exception

                End Try


                ' MANUAL_LOG_DETAILS is counted by the same CHANGE_ID bound as MANUAL_LOG, not by
                ' any age of its own, which matches how the details are selected when they are
                ' moved.
                SQLConnector.Cmd.CommandText = "SELECT COUNT(*) FROM MANUAL_LOG_DETAILS WHERE CHANGE_ID < " & MAX_MANUAL_SEQ.ToString
                Try
                    ARC_Man_NB_Rows += SQLConnector.Cmd.ExecuteScalar()
                Catch ex As Exception

                End Try


                SQLConnector.Cmd.CommandText = "SELECT COUNT(*) FROM CFG_LOG WHERE CHANGE_ID < " & MAX_CFG_SEQ.ToString
                Try
                    ARC_CfgLog_NB_Rows = SQLConnector.Cmd.ExecuteScalar()
                Catch ex As Exception

                End Try

                SQLConnector.Cmd.CommandText = "SELECT COUNT(*) FROM CFG_LOG_DETAILS WHERE CHANGE_ID < " & MAX_CFG_SEQ.ToString
                Try
                    ARC_CfgLog_NB_Rows += SQLConnector.Cmd.ExecuteScalar()
                Catch ex As Exception

                End Try


            Catch ex As Exception

                ' Any failure outside the inner Try blocks of the counting phase ends up here. The
                ' remaining counts are skipped and Proceed is left as it is.
                RaiseEvent Archive_Task_Debug("Error : " & SQLConnector.Cmd.CommandText & vbNewLine & ex.Message)
                Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector.Cmd.CommandText, ex.Message)
            End Try


            ' Both counters start from zero for the file data phase. They are zeroed again before
            ' the history, manual log and config log phases.
            LOADED_NBROWS = 0
            DELETED_NBROWS = 0

            ' This is the count against the retention cutoff only. The batches below can move
            ' more.
            RaiseEvent Archive_Task_Debug(ARC_NB_ROWS.ToString & " Rows to Archive in History")

            Dim Min_Free_Space As Long

            ' 100 * 1024 * 1024 = 104,857,600 bytes. This is computed as Integer, which fits, and
            ' then stored as Long.
            Min_Free_Space = 100 * 1024 * 1024
            ' The drive list is read once, just before the move phase, so the free-space test
            ' reflects the disk at that moment and is not repeated while rows are being written.
            Dim oDrives() As DriveInfo = DriveInfo.GetDrives()

            ' Every drive is looked at, but only one whose root starts with C:\ can trip the
            ' check. On a system with no such root, the move never stops for lack of space.
            For i = 0 To oDrives.Length - 1

                ' Only the drive whose root starts with "C:\" is checked, whatever drive the
                ' databases are on. Falling short sets ARC_NB_ROWS to 0, which skips the whole
                ' archive phase below.
                If oDrives(i).RootDirectory.ToString.StartsWith("C:\") Then

                    ' TotalFreeSpace is the free byte count of the whole volume and ignores
                    ' per-user quotas. For example, 80 MB free is 83,886,080 bytes, which is below
                    ' 104,857,600, so the archive phase is skipped.
                    If oDrives(i).TotalFreeSpace < Min_Free_Space Then
                        RaiseEvent Archive_Task_Debug("C: Drive has less than 100 MB of free Space.  Please cleanup drive before using Zentaza")
                        Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, "", "C: Drive has less than 100 MB of free Space.")
                        ARC_NB_ROWS = 0
                    End If

                End If


            Next


            ' Everything from here to the No_Commit label runs only when there is something to
            ' archive and the free-space check above left ARC_NB_ROWS untouched.
            If ARC_NB_ROWS > 0 Then

                ' This is the first splash step of the move. While the file data phase runs, finer
                ' progress goes out only through Task_Progress.
                RaiseEvent SplashBox_Progress(Start_PCT + 1, "Archiving History FileData")


                ' An empty list skips the file data phase and its transactions, and the history
                ' phase below still runs.
                If Ret_List.Count > 0 Then

                    Try
                        ' One pair of transactions covers every file name in the list. All root
                        ' and data moves are committed together after the loop.
                        SQLConnector_Archive.Trx = SQLConnector_Archive.Conn.BeginTransaction
                        ' From here on, the statements on SQLConnector_Archive.Cmd belong to this
                        ' transaction until it is committed or rolled back after the loop.
                        SQLConnector_Archive.Cmd.Transaction = SQLConnector_Archive.Trx

                        SQLConnector.Trx = SQLConnector.Conn.BeginTransaction
                        ' The source-side deletes of roots and data join this transaction too, so
                        ' they can be rolled back when any file name fails.
                        SQLConnector.Cmd.Transaction = SQLConnector.Trx
                    Catch ex As Exception
                        RaiseEvent Archive_Task_Debug("Unable to Start DB Transaction on Archive.  " & ex.Message)
                        Proceed = False
                        ' GoTo No_Commit skips every remaining batch and table, the manual and
                        ' config logs, and the orphan cleanup. It still reaches VACUUM and the
                        ' closing of both connections.
                        GoTo No_Commit
                    End Try


                    ' Each file name runs, in order: lookup, copy of roots, delete of roots, copy
                    ' of data, delete of data. All of it happens inside the shared transactions. A
                    ' name's root and data rows move as soon as any qualifying HISTORY row carries
                    ' it, even if newer STD or PRN rows with the same FILENAME stay in HISTORY.
                    For i = 0 To Ret_List.Count - 1

                        Try

                            SQLConnector.Cmd.CommandText = "SELECT FILE_SEQ FROM HIST_FILEDATA_ROOT WHERE FILENAME = '" + Ret_List.Item(i).Replace("'", "''") + "'"

                            ' FLST_Seq is read before the root row is deleted below. The
                            ' HIST_FILEDATA lookup then needs only this number, not the root row.
                            ' If several root rows share the FILENAME, only the first one's
                            ' FILE_SEQ is used. If none matches, Nothing converts to 0.
                            FLST_Seq = SQLConnector.Cmd.ExecuteScalar

                            SQLConnector.Cmd.CommandText = "SELECT FILE_SEQ, FILENAME FROM HIST_FILEDATA_ROOT WHERE FILENAME = '" + Ret_List.Item(i).Replace("'", "''") + "'"

                            ' Every root row with this FILENAME is read and copied here, and the
                            ' DELETE further down removes all of them by name.
                            SQLConnector.Rdr = SQLConnector.Cmd.ExecuteReader


                            Do While SQLConnector.Rdr.Read

                                SQLConnector_Archive.Cmd.CommandText = "INSERT INTO HIST_FILEDATA_ROOT (FILE_SEQ, FILENAME) "
                                SQLConnector_Archive.Cmd.CommandText = SQLConnector_Archive.Cmd.CommandText + " VALUES("
                                SQL_COMMAND = SQLConnector_Archive.Cmd
                                ' FILE_SEQ is copied as it is, not generated anew, so the archived
                                ' HIST_FILEDATA rows still point at their archived root.
                                SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(0).ToString + ",'"
                                SQL_COMMAND = SQLConnector_Archive.Cmd
                                ' FILENAME is quoted with its single quotes doubled, the same
                                ' escape used when the name went into the WHERE clause.
                                SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(1).ToString.Replace("'", "''") + "')"

                                ' The INSERT runs on the archive connection while the history
                                ' reader is still open. These are separate connections, so the
                                ' open reader does not hold up the archive statement.
                                SQLConnector_Archive.Cmd.ExecuteNonQuery()

                                LOADED_NBROWS = LOADED_NBROWS + 1
                                DEL_NB_ROWS = DEL_NB_ROWS + 1

                            Loop

                            If SQLConnector.Rdr IsNot Nothing Then
                                ' The reader must be closed before the command gets new text,
                                ' because System.Data.SQLite refuses to change a command's text
                                ' while its reader is open. Rdr is a single field that every query
                                ' reuses.
                                SQLConnector.Rdr.Close()
                            End If


                            ' ARC_NB_ROWS does not include root or data rows, so during this phase
                            ' the reported fraction can pass 1 by itself. For example, 300 file
                            ' rows moved against a history total of 200 are reported as 300 of
                            ' 200.
                            RaiseEvent Task_Progress(LOADED_NBROWS, ARC_NB_ROWS)

                            ' The root rows are deleted before their data rows are copied. This
                            ' order works only because FLST_Seq was captured first.
                            SQLConnector.Cmd.CommandText = "DELETE FROM HIST_FILEDATA_ROOT WHERE FILENAME = '" + Ret_List.Item(i).Replace("'", "''") + "'"

                            ' This is an assignment, not an addition. After each name,
                            ' DELETED_NBROWS holds only that name's root and data deletions, and
                            ' the history phase resets it anyway.
                            DELETED_NBROWS = SQLConnector.Cmd.ExecuteNonQuery

                            SQLConnector.Cmd.CommandText = "SELECT SEQ, FILE_SEQ, DATA FROM HIST_FILEDATA WHERE FILE_SEQ = " + FLST_Seq.ToString

                            ' This reader takes the place of the one closed above in the same Rdr
                            ' field. It has to be closed again before SQLConnector.Cmd gets the
                            ' DELETE of the data rows.
                            SQLConnector.Rdr = SQLConnector.Cmd.ExecuteReader()

                            Do While SQLConnector.Rdr.Read

                                ' Data rows that are empty or only spaces are not inserted into
                                ' the archive. They are still counted and are still deleted with
                                ' the rest of the FILE_SEQ.
                                If SQLConnector.Rdr.Item(2).ToString.Trim.Length > 0 Then

                                    ' The INSERT carries SEQ as well, so archived data rows keep
                                    ' the same SEQ values they had in the source.
                                    SQLConnector_Archive.Cmd.CommandText = "INSERT INTO HIST_FILEDATA (SEQ, FILE_SEQ, DATA) "
                                    SQLConnector_Archive.Cmd.CommandText = SQLConnector_Archive.Cmd.CommandText + " VALUES("
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    ' SEQ and FILE_SEQ are written unquoted, straight from the
                                    ' source text, so both stay numbers in the archive. DATA is
                                    ' the only quoted value.
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(0).ToString + ","
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(1).ToString + ",'"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(2).ToString.Replace("'", "''") + "')"

                                    SQLConnector_Archive.Cmd.ExecuteNonQuery()

                                End If
                                LOADED_NBROWS = LOADED_NBROWS + 1
                                DEL_NB_ROWS = DEL_NB_ROWS + 1

                            Loop

                            If SQLConnector.Rdr IsNot Nothing Then
                                SQLConnector.Rdr.Close()
                            End If

                            ' Task_Progress is raised twice per file name, after the roots and
                            ' after the data, not once per row.
                            RaiseEvent Task_Progress(LOADED_NBROWS, ARC_NB_ROWS)


                            SQLConnector.Cmd.CommandText = "DELETE FROM HIST_FILEDATA WHERE FILE_SEQ = " + FLST_Seq.ToString

                            DELETED_NBROWS = DELETED_NBROWS + SQLConnector.Cmd.ExecuteNonQuery


                        Catch ex As Exception
                            ' An error on one file name is logged and the loop moves on. Whatever
                            ' that file name already inserted or deleted stays in the open
                            ' transactions, which are then rolled back after the loop.
                            RaiseEvent Archive_Task_Debug("Error : " & SQLConnector.Cmd.CommandText & vbNewLine & ex.Message)
                            Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector.Cmd.CommandText, ex.Message)
                            Proceed = False
                            To_Proceed = False
                        End Try

                    Next


                    ' Nothing below reads the list again, so it is emptied as soon as the file
                    ' data loop ends.
                    Ret_List.Clear()
                    ' The archive commits before the source. If the source commit fails, the file
                    ' data exists in both databases rather than in neither.
                    If To_Proceed Then SQLConnector_Archive.Trx.Commit() Else SQLConnector_Archive.Trx.Rollback() : SQLConnector.Trx.Rollback()
                    If To_Proceed Then SQLConnector.Trx.Commit()

                End If

                ' This closes any reader left open by the file data phase before Rdr is reused for
                ' the HISTORY timestamps.
                Try
                    If SQLConnector.Rdr IsNot Nothing Then
                        SQLConnector.Rdr.Close()
                    End If

                Catch ex As Exception

                End Try


                ' Splash step Start_PCT + 3 marks the start of the history phase. The per-batch
                ' updates climb from here toward Start_PCT + 13.
                RaiseEvent SplashBox_Progress(Start_PCT + 3, "Archiving History")
                RaiseEvent Archive_Task_Debug("Archiving HISTORY....")

                ' These are the upper bounds of the batches, in ascending order. Each batch SELECT
                ' and DELETE tests its table's timestamp column with "<= bound".
                Dim Date_List As List(Of String) = New List(Of String)
                ' This counts the distinct timestamps read, so that every fifth one, starting with
                ' the first, becomes a bound.
                Dim i_date As Integer = 0
                ' This holds the timestamp of the row read last. Because the query orders by
                ' CALL_TSTMP, after the loop it is the newest qualifying value.
                Dim TimeStamp_Str As String = ""

                ' Rows whose LABEL_TYPE is not STD or PRN qualify at any age, so the later bounds
                ' in Date_List can be newer than Retention_TimeStamp. The batch SELECTs and
                ' DELETEs below therefore leave every row stamped like a STD or PRN HISTORY row
                ' inside the retention period, and every child table follows the same bound. The
                ' ORDER BY sorts CALL_TSTMP as stored text.
                Dim Recent_STD_PRN As String = " NOT IN (SELECT CALL_TSTMP FROM HISTORY WHERE CALL_TSTMP >= @Retention AND LABEL_TYPE IN ('STD','PRN'))"
                ' The parameter stays in SQLConnector.Cmd.Parameters for the rest of the method.
                ' Every later statement on this command can therefore refer to @Retention,
                ' including the batch filters through Recent_STD_PRN and the HIST_BACKUP deletes.
                ' It carries the same cutoff text that is concatenated elsewhere.
                SQLConnector.Cmd.Parameters.AddWithValue("@Retention", Retention_TimeStamp)
                SQLConnector.Cmd.CommandText = "SELECT DISTINCT CALL_TSTMP FROM HISTORY WHERE CALL_TSTMP < '" & Retention_TimeStamp & "' OR LABEL_TYPE NOT IN ('STD','PRN') ORDER BY CALL_TSTMP"

                ' The reader lists distinct timestamps only, so a batch is measured in timestamps,
                ' not rows. A single timestamp shared by many rows still counts as one step toward
                ' the next bound.
                SQLConnector.Rdr = SQLConnector.Cmd.ExecuteReader

                Do While SQLConnector.Rdr.Read

                    ' Only every fifth distinct timestamp becomes a bound, starting with the
                    ' first. Each batch takes everything at or before its bound, and the rows of
                    ' earlier bounds are already gone, so a batch holds about five distinct
                    ' timestamps. With 12 timestamps t0..t11 the bounds are t0, t5, t10 and then
                    ' t11, so the batches cover {t0}, {t1..t5}, {t6..t10} and {t11}.
                    If i_date Mod 5 = 0 Then
                        Date_List.Add(Return_TimeStamp(SQLConnector.Rdr, 0))
                    End If

                    i_date += 1
                    ' Bounds are compared as text against the stored column. A bound only includes
                    ' its own rows if Return_TimeStamp gives the same text layout as the stored
                    ' values.
                    TimeStamp_Str = Return_TimeStamp(SQLConnector.Rdr, 0)
                Loop

                If SQLConnector.Rdr IsNot Nothing Then
                    SQLConnector.Rdr.Close()
                End If

                ' The last timestamp read is always appended so that the newest qualifying rows
                ' are covered. When the count minus one is a multiple of five it repeats the last
                ' bound. With 11 timestamps the list is t0, t5, t10, t10, and the second t10 batch
                ' finds no HISTORY rows left.
                Date_List.Add(TimeStamp_Str)


                ' The counters restart for the history phase. From here both add up across all
                ' batches and all tables until the manual log phase resets them.
                LOADED_NBROWS = 0
                DELETED_NBROWS = 0

                ' Each batch moves HISTORY first. The child tables run only after some HISTORY row
                ' has been deleted, and each is filtered by its own timestamp against the same
                ' bound, not joined to HISTORY.
                For ii = 0 To Date_List.Count - 1

                    Try
                        ' HISTORY gets a fresh transaction pair for each batch, so batches that
                        ' already committed stay moved when a later batch fails.
                        SQLConnector_Archive.Trx = SQLConnector_Archive.Conn.BeginTransaction
                        SQLConnector_Archive.Cmd.Transaction = SQLConnector_Archive.Trx

                        SQLConnector.Trx = SQLConnector.Conn.BeginTransaction
                        SQLConnector.Cmd.Transaction = SQLConnector.Trx
                    Catch ex As Exception
                        RaiseEvent Archive_Task_Debug("Unable to Start DB Transaction on Archive.  " & ex.Message)
                        Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector.Cmd.CommandText, ex.Message)
                        Proceed = False
                        GoTo No_Commit
                    End Try

                    Try
                        To_Proceed = True
                        ' The SELECT lists fifteen columns, and the INSERT below names the same
                        ' fifteen in the same order, with CALL_TSTMP fifth.
                        SQLConnector.Cmd.CommandText = "SELECT NAME, DATERANGE, FILENAME, LABEL_TYPE, CALL_TSTMP, CALLER, RESULT, F_LINE, FACILITY, PAPERTYPE, PAPERSIZE, CONFIG, PTL_FILLED, VERSION, BIRTHDATE"
                        SQL_COMMAND = SQLConnector.Cmd
                        ' Appended after the column name, Recent_STD_PRN makes the clause read
                        ' "AND CALL_TSTMP NOT IN (SELECT CALL_TSTMP FROM HISTORY WHERE CALL_TSTMP
                        ' >= @Retention AND LABEL_TYPE IN ('STD','PRN'))". The test is by value,
                        ' so a row of another LABEL_TYPE that shares its CALL_TSTMP with a recent
                        ' STD or PRN row is left in HISTORY.
                        SQL_COMMAND.CommandText &= " FROM HISTORY WHERE CALL_TSTMP <= '" & Date_List.Item(ii) & "' AND CALL_TSTMP" & Recent_STD_PRN

                        SQLConnector.Rdr = SQLConnector.Cmd.ExecuteReader
                    Catch ex As Exception
                        RaiseEvent Archive_Task_Debug("Error : " & SQLConnector.Cmd.CommandText & vbNewLine & ex.Message)
                        Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector.Cmd.CommandText, ex.Message)
                        Proceed = False
                        To_Proceed = False
                    End Try

                    If To_Proceed Then
                        ' Rows are read and inserted one at a time across the two connections. The
                        ' source reader stays open for the whole loop and is closed only after it
                        ' ends.
                        Do While SQLConnector.Rdr.Read
                            Try
                                ' Item(4) must stay the CALL_TSTMP position in the SELECT above.
                                ' The other values are copied by index in SELECT order.
                                MyTimeStamp = Return_TimeStamp(SQLConnector.Rdr, 4)

                                SQLConnector_Archive.Cmd.CommandText = "INSERT INTO HISTORY (NAME, DATERANGE, FILENAME, LABEL_TYPE, CALL_TSTMP, CALLER, RESULT, F_LINE, FACILITY, PAPERTYPE, PAPERSIZE, CONFIG, PTL_FILLED, VERSION, BIRTHDATE) "
                                SQLConnector_Archive.Cmd.CommandText = SQLConnector_Archive.Cmd.CommandText + " VALUES('"
                                SQL_COMMAND = SQLConnector_Archive.Cmd
                                ' Every HISTORY value, numeric or not, is written as a quoted
                                ' string literal. SQLite then stores each one according to the
                                ' type affinity of its archive column.
                                SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(0).ToString.Replace("'", "''") + "','"
                                SQL_COMMAND = SQLConnector_Archive.Cmd
                                SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(1).ToString.Replace("'", "''") + "','"
                                SQL_COMMAND = SQLConnector_Archive.Cmd
                                SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(2).ToString.Replace("'", "''") + "','"
                                SQL_COMMAND = SQLConnector_Archive.Cmd
                                SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(3).ToString.Replace("'", "''") + "','"
                                SQL_COMMAND = SQLConnector_Archive.Cmd
                                SQL_COMMAND.CommandText &= MyTimeStamp & "','"
                                SQL_COMMAND = SQLConnector_Archive.Cmd
                                SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(5).ToString.Replace("'", "''") + "','"
                                SQL_COMMAND = SQLConnector_Archive.Cmd
                                SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(6).ToString.Replace("'", "''") + "','"
                                SQL_COMMAND = SQLConnector_Archive.Cmd
                                SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(7).ToString.Replace("'", "''") + "','"
                                SQL_COMMAND = SQLConnector_Archive.Cmd
                                SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(8).ToString.Replace("'", "''") + "','"
                                SQL_COMMAND = SQLConnector_Archive.Cmd
                                SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(9).ToString.Replace("'", "''") + "','"
                                SQL_COMMAND = SQLConnector_Archive.Cmd
                                SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(10).ToString.Replace("'", "''") + "','"
                                SQL_COMMAND = SQLConnector_Archive.Cmd
                                SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(11).ToString.Replace("'", "''") + "','"
                                SQL_COMMAND = SQLConnector_Archive.Cmd
                                SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(12).ToString.Replace("'", "''") + "','"
                                SQL_COMMAND = SQLConnector_Archive.Cmd
                                SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(13).ToString.Replace("'", "''") + "','"
                                SQL_COMMAND = SQLConnector_Archive.Cmd
                                SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(14).ToString.Replace("'", "''") + "')"

                                ' A failed row does not stop the loop, but To_Proceed stays False,
                                ' so this batch's HISTORY copy is not committed and the source
                                ' rows stay.
                                SQLConnector_Archive.Cmd.ExecuteNonQuery()

                                ' A row is counted only after its INSERT succeeds. HIST_PRINTOUT,
                                ' further down, is different and counts rows as they are queued.
                                LOADED_NBROWS = LOADED_NBROWS + 1

                            Catch ex As Exception

                                ' The error reports the archive command text, which holds the full
                                ' INSERT with this row's values.
                                RaiseEvent Archive_Task_Debug("Error : " & SQLConnector_Archive.Cmd.CommandText & vbNewLine & ex.Message)
                                Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector_Archive.Cmd.CommandText, ex.Message)
                                Proceed = False
                                To_Proceed = False

                            End Try

                        Loop
                    End If

                    If SQLConnector.Rdr IsNot Nothing Then
                        SQLConnector.Rdr.Close()
                    End If

                    ' The archive copy is committed before the source delete starts. Source rows
                    ' are deleted and committed only when every insert of this table and batch
                    ' succeeded. When To_Proceed is False, both are rolled back and the source
                    ' rows stay.
                    If To_Proceed Then SQLConnector_Archive.Trx.Commit() Else SQLConnector_Archive.Trx.Rollback() : SQLConnector.Trx.Rollback()

                    If To_Proceed Then

                        ' The DELETE repeats the SELECT's WHERE text inside the same source
                        ' transaction, so it targets the rows that were just copied.
                        SQLConnector.Cmd.CommandText = "DELETE FROM HISTORY WHERE CALL_TSTMP <= '" & Date_List.Item(ii) & "' AND CALL_TSTMP" & Recent_STD_PRN
                        Try
                            ' The number of HISTORY rows deleted here feeds the child-table gate
                            ' just below.
                            DELETED_NBROWS = DELETED_NBROWS + SQLConnector.Cmd.ExecuteNonQuery


                            SQLConnector.Trx.Commit()

                        Catch ex As Exception
                            RaiseEvent Archive_Task_Debug("Error : " & SQLConnector.Cmd.CommandText & vbNewLine & ex.Message)
                            Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector.Cmd.CommandText, ex.Message)
                            Proceed = False
                        End Try

                    End If


                    ' DELETED_NBROWS is reset only before the first batch, not per batch. After
                    ' the first batch that deletes any HISTORY row, every later batch also runs
                    ' the child tables, even if it deleted no HISTORY rows itself.
                    If DELETED_NBROWS > 0 Then
                        ' Begin transaction for the Rest of the table
                        Try
                            ' The child tables run on their own new transaction pair, separate
                            ' from the HISTORY pair that was committed or rolled back above.
                            SQLConnector_Archive.Trx = SQLConnector_Archive.Conn.BeginTransaction
                            SQLConnector_Archive.Cmd.Transaction = SQLConnector_Archive.Trx

                            SQLConnector.Trx = SQLConnector.Conn.BeginTransaction
                            SQLConnector.Cmd.Transaction = SQLConnector.Trx
                        Catch ex As Exception
                            RaiseEvent Archive_Task_Debug("Unable to Start DB Transaction on Archive.  " & ex.Message)
                            Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector.Cmd.CommandText, ex.Message)
                            Proceed = False
                            GoTo No_Commit
                        End Try

                        'HIST_SERIAL

                        Try
                            To_Proceed = True
                            ' The subquery in Recent_STD_PRN reads HISTORY after this batch's
                            ' HISTORY rows were deleted. It still finds what it needs, because it
                            ' looks only at STD and PRN rows at or after the cutoff, and the batch
                            ' deletes never remove those.
                            SQLConnector.Cmd.CommandText = "SELECT CALL_TSTMP,SERIAL,SHEET_NO,PATIENT_SEQ_NO FROM HIST_SERIAL WHERE CALL_TSTMP <= '" & Date_List.Item(ii) & "' AND CALL_TSTMP" & Recent_STD_PRN
                            SQLConnector.Rdr = SQLConnector.Cmd.ExecuteReader
                        Catch ex As Exception
                            RaiseEvent Archive_Task_Debug("Error : " & SQLConnector.Cmd.CommandText & vbNewLine & ex.Message)
                            Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector.Cmd.CommandText, ex.Message)
                            Proceed = False
                            To_Proceed = False
                        End Try

                        If To_Proceed Then
                            Do While SQLConnector.Rdr.Read

                                ' HIST_SERIAL lists CALL_TSTMP first, so the timestamp is read
                                ' from index 0 and written as the first value.
                                MyTimeStamp = Return_TimeStamp(SQLConnector.Rdr, 0)

                                ' The INSERT names the same four columns in the same order as the
                                ' SELECT, so Item(1) to Item(3) map by position.
                                SQLConnector_Archive.Cmd.CommandText = "INSERT INTO HIST_SERIAL (CALL_TSTMP,SERIAL,SHEET_NO,PATIENT_SEQ_NO ) "
                                SQLConnector_Archive.Cmd.CommandText = SQLConnector_Archive.Cmd.CommandText + " VALUES('"
                                SQL_COMMAND = SQLConnector_Archive.Cmd
                                SQL_COMMAND.CommandText &= MyTimeStamp & "','"
                                SQL_COMMAND = SQLConnector_Archive.Cmd
                                ' SHEET_NO and PATIENT_SEQ_NO go in unquoted, so they must be
                                ' numeric. An empty value breaks the statement, and that error
                                ' blocks this table's delete for the batch.
                                SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(1).ToString.Replace("'", "''") + "',"
                                SQL_COMMAND = SQLConnector_Archive.Cmd
                                SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(2).ToString.Replace("'", "''") + ","
                                SQL_COMMAND = SQLConnector_Archive.Cmd
                                SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(3).ToString.Replace("'", "''") + ")"

                                Try
                                    SQLConnector_Archive.Cmd.ExecuteNonQuery()

                                    ' The remaining rows are still inserted after a failure, but a
                                    ' single failed row keeps the archive commit and the source
                                    ' delete from running.
                                    LOADED_NBROWS = LOADED_NBROWS + 1
                                Catch ex As Exception
                                    RaiseEvent Archive_Task_Debug("Error : " & SQLConnector_Archive.Cmd.CommandText & vbNewLine & ex.Message)
                                    Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector_Archive.Cmd.CommandText, ex.Message)
                                    To_Proceed = False
                                    Proceed = False
                                End Try

                            Loop

                        End If

                        If SQLConnector.Rdr IsNot Nothing Then
                            SQLConnector.Rdr.Close()
                        End If
                        ' In a single-line If, everything after Else, colons included, belongs to
                        ' the Else. Both rollbacks therefore run only when To_Proceed is False,
                        ' and a successful pass commits only the archive side here.
                        If To_Proceed Then SQLConnector_Archive.Trx.Commit() Else SQLConnector_Archive.Trx.Rollback() : SQLConnector.Trx.Rollback()

                        If To_Proceed Then
                            SQLConnector.Cmd.CommandText = "DELETE FROM HIST_SERIAL WHERE CALL_TSTMP <= '" & Date_List.Item(ii) & "' AND CALL_TSTMP" & Recent_STD_PRN
                            Try
                                ' Child-table deletions add to DELETED_NBROWS as well, so the gate
                                ' stays open for later batches whenever any table deleted a row.
                                DELETED_NBROWS = DELETED_NBROWS + SQLConnector.Cmd.ExecuteNonQuery
                                SQLConnector.Trx.Commit()
                            Catch ex As Exception
                                RaiseEvent Archive_Task_Debug("Error : " & SQLConnector.Cmd.CommandText & vbNewLine & ex.Message)
                                Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector.Cmd.CommandText, ex.Message)
                                Proceed = False

                            End Try

                        End If

                        ' Each child table gets its own transaction pair, so a failure in one
                        ' table leaves the tables already handled in this batch committed.
                        Try
                            SQLConnector_Archive.Trx = SQLConnector_Archive.Conn.BeginTransaction
                            SQLConnector_Archive.Cmd.Transaction = SQLConnector_Archive.Trx

                            SQLConnector.Trx = SQLConnector.Conn.BeginTransaction
                            SQLConnector.Cmd.Transaction = SQLConnector.Trx
                        Catch ex As Exception
                            RaiseEvent Archive_Task_Debug("Unable to Start DB Transaction on Archive.  " & ex.Message)
                            Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector.Cmd.CommandText, ex.Message)
                            Proceed = False
                            GoTo No_Commit
                        End Try

                        'HIST_DETAIL
                        Try
                            To_Proceed = True
                            SQLConnector.Cmd.CommandText = "SELECT CALL_TSTMP, DATERANGE, NBMEDS, SERIAL, PRN_DRUG_NAME, PRN_NB_CELLS FROM HIST_DETAIL WHERE CALL_TSTMP <= '" & Date_List.Item(ii) & "' AND CALL_TSTMP" & Recent_STD_PRN
                            SQLConnector.Rdr = SQLConnector.Cmd.ExecuteReader
                        Catch ex As Exception
                            RaiseEvent Archive_Task_Debug("Error : " & SQLConnector.Cmd.CommandText & vbNewLine & ex.Message)
                            Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector.Cmd.CommandText, ex.Message)
                            Proceed = False
                            To_Proceed = False
                        End Try

                        If To_Proceed Then
                            Do While SQLConnector.Rdr.Read

                                Try
                                    MyTimeStamp = Return_TimeStamp(SQLConnector.Rdr, 0)

                                    SQLConnector_Archive.Cmd.CommandText = "INSERT INTO HIST_DETAIL  (CALL_TSTMP, DATERANGE, NBMEDS, SERIAL, PRN_DRUG_NAME, PRN_NB_CELLS) "
                                    SQLConnector_Archive.Cmd.CommandText = SQLConnector_Archive.Cmd.CommandText + "VALUES('"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= MyTimeStamp + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(1).ToString.Replace("'", "''") + "',"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    ' NBMEDS goes in unquoted, so a value of 3 is written as 3,
                                    ' while DATERANGE and SERIAL on either side are quoted.
                                    ' PRN_NB_CELLS, the last value, is unquoted too.
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(2).ToString.Replace("'", "''") + ",'"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(3).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(4).ToString.Replace("'", "''") + "',"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(5).ToString + ")"

                                    SQLConnector_Archive.Cmd.ExecuteNonQuery()

                                    LOADED_NBROWS = LOADED_NBROWS + 1
                                Catch ex As Exception
                                    RaiseEvent Archive_Task_Debug("Error : " & SQLConnector_Archive.Cmd.CommandText & vbNewLine & ex.Message)
                                    Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector_Archive.Cmd.CommandText, ex.Message)
                                    Proceed = False
                                    To_Proceed = False
                                End Try

                            Loop

                        End If
                        If SQLConnector.Rdr IsNot Nothing Then
                            SQLConnector.Rdr.Close()
                        End If
                        If To_Proceed Then SQLConnector_Archive.Trx.Commit() Else SQLConnector_Archive.Trx.Rollback() : SQLConnector.Trx.Rollback()

                        If To_Proceed Then
                            SQLConnector.Cmd.CommandText = "DELETE FROM HIST_DETAIL WHERE CALL_TSTMP <= '" & Date_List.Item(ii) & "' AND CALL_TSTMP" & Recent_STD_PRN
                            Try
                                DELETED_NBROWS = DELETED_NBROWS + SQLConnector.Cmd.ExecuteNonQuery
                                SQLConnector.Trx.Commit()

                            Catch ex As Exception
                                RaiseEvent Archive_Task_Debug("Error : " & SQLConnector.Cmd.CommandText & vbNewLine & ex.Message)
                                Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector.Cmd.CommandText, ex.Message)
                                Proceed = False

                            End Try

                        End If

                        Try
                            SQLConnector_Archive.Trx = SQLConnector_Archive.Conn.BeginTransaction
                            SQLConnector_Archive.Cmd.Transaction = SQLConnector_Archive.Trx

                            SQLConnector.Trx = SQLConnector.Conn.BeginTransaction
                            SQLConnector.Cmd.Transaction = SQLConnector.Trx
                        Catch ex As Exception
                            RaiseEvent Archive_Task_Debug("Unable to Start DB Transaction on Archive.  " & ex.Message)
                            Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector.Cmd.CommandText, ex.Message)
                            Proceed = False
                            ' Jumping out here keeps whatever HISTORY, HIST_SERIAL and HIST_DETAIL
                            ' of this batch have already committed, while the later tables of the
                            ' batch keep their rows in the source.
                            GoTo No_Commit
                        End Try

                        'HIST_SOFTFILE

                        Try
                            To_Proceed = True
                            ' HIST_SOFTFILE keys its age on CALL_TSTAMP, so Recent_STD_PRN is
                            ' applied to that column. Its text is compared with HISTORY's
                            ' CALL_TSTMP values.
                            SQLConnector.Cmd.CommandText = "SELECT CALL_TSTAMP, LINE, SEQ FROM HIST_SOFTFILE WHERE CALL_TSTAMP <= '" & Date_List.Item(ii) & "' AND CALL_TSTAMP" & Recent_STD_PRN
                            SQLConnector.Rdr = SQLConnector.Cmd.ExecuteReader
                        Catch ex As Exception
                            RaiseEvent Archive_Task_Debug("Error : " & SQLConnector.Cmd.CommandText & vbNewLine & ex.Message)
                            Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector.Cmd.CommandText, ex.Message)
                            Proceed = False
                            To_Proceed = False
                        End Try

                        If To_Proceed Then

                            Do While SQLConnector.Rdr.Read
                                Try
                                    MyTimeStamp = Return_TimeStamp(SQLConnector.Rdr, 0)

                                    SQLConnector_Archive.Cmd.CommandText = "INSERT INTO HIST_SOFTFILE (CALL_TSTAMP, LINE , SEQ) "
                                    SQLConnector_Archive.Cmd.CommandText = SQLConnector_Archive.Cmd.CommandText + " VALUES('"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= MyTimeStamp & "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(1).ToString.Replace("'", "''") + "',"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    ' SEQ is the last value and goes in unquoted, while LINE
                                    ' before it is quoted with its quotes doubled.
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(2).ToString + ")"

                                    SQLConnector_Archive.Cmd.ExecuteNonQuery()

                                    LOADED_NBROWS = LOADED_NBROWS + 1
                                Catch ex As Exception
                                    RaiseEvent Archive_Task_Debug("Error : " & SQLConnector_Archive.Cmd.CommandText & vbNewLine & ex.Message)
                                    Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector_Archive.Cmd.CommandText, ex.Message)
                                    Proceed = False
                                    To_Proceed = False
                                End Try
                            Loop
                        End If
                        If SQLConnector.Rdr IsNot Nothing Then
                            SQLConnector.Rdr.Close()
                        End If
                        If To_Proceed Then SQLConnector_Archive.Trx.Commit() Else SQLConnector_Archive.Trx.Rollback() : SQLConnector.Trx.Rollback()

                        If To_Proceed Then
                            SQLConnector.Cmd.CommandText = "DELETE FROM HIST_SOFTFILE WHERE CALL_TSTAMP <= '" & Date_List.Item(ii) & "' AND CALL_TSTAMP" & Recent_STD_PRN

                            Try
                                DELETED_NBROWS = DELETED_NBROWS + SQLConnector.Cmd.ExecuteNonQuery
                                SQLConnector.Trx.Commit()
                            Catch ex As Exception
                                RaiseEvent Archive_Task_Debug("Error : " & SQLConnector.Cmd.CommandText & vbNewLine & ex.Message)
                                Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector.Cmd.CommandText, ex.Message)
                                Proceed = False
                            End Try
                        End If

                        Try
                            SQLConnector_Archive.Trx = SQLConnector_Archive.Conn.BeginTransaction
                            SQLConnector_Archive.Cmd.Transaction = SQLConnector_Archive.Trx

                            SQLConnector.Trx = SQLConnector.Conn.BeginTransaction
                            SQLConnector.Cmd.Transaction = SQLConnector.Trx
                        Catch ex As Exception
                            RaiseEvent Archive_Task_Debug("Unable to Start DB Transaction on Archive.  " & ex.Message)
                            Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector.Cmd.CommandText, ex.Message)
                            Proceed = False
                            GoTo No_Commit
                        End Try

                        'HIST_SOFTFILE_DETAIL
                        Try
                            To_Proceed = True
                            SQLConnector.Cmd.CommandText = "SELECT CALL_TSTAMP, NB_CELLS, PRINT_DETAIL FROM HIST_SOFTFILE_DETAIL WHERE CALL_TSTAMP <= '" & Date_List.Item(ii) & "' AND CALL_TSTAMP" & Recent_STD_PRN
                            SQLConnector.Rdr = SQLConnector.Cmd.ExecuteReader
                        Catch ex As Exception
                            RaiseEvent Archive_Task_Debug("Error : " & SQLConnector.Cmd.CommandText & vbNewLine & ex.Message)
                            Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector.Cmd.CommandText, ex.Message)
                            Proceed = False
                            To_Proceed = False
                        End Try

                        If To_Proceed Then

                            Do While SQLConnector.Rdr.Read

                                Try
                                    MyTimeStamp = Return_TimeStamp(SQLConnector.Rdr, 0)

                                    SQLConnector_Archive.Cmd.CommandText = "INSERT INTO HIST_SOFTFILE_DETAIL (CALL_TSTAMP, NB_CELLS, PRINT_DETAIL) "
                                    SQLConnector_Archive.Cmd.CommandText = SQLConnector_Archive.Cmd.CommandText + " VALUES('"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= MyTimeStamp & "',"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    ' NB_CELLS is written unquoted between the quoted timestamp
                                    ' and the quoted PRINT_DETAIL.
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(1).ToString + ",'"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(2).ToString.Replace("'", "''") + "')"

                                    SQLConnector_Archive.Cmd.ExecuteNonQuery()

                                    LOADED_NBROWS = LOADED_NBROWS + 1
                                Catch ex As Exception
                                    RaiseEvent Archive_Task_Debug("Error : " & SQLConnector_Archive.Cmd.CommandText & vbNewLine & ex.Message)
                                    Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector_Archive.Cmd.CommandText, ex.Message)
                                    Proceed = False
                                    To_Proceed = False
                                End Try

                            Loop
                        End If

                        If SQLConnector.Rdr IsNot Nothing Then
                            SQLConnector.Rdr.Close()
                        End If
                        If To_Proceed Then SQLConnector_Archive.Trx.Commit() Else SQLConnector_Archive.Trx.Rollback() : SQLConnector.Trx.Rollback()

                        If To_Proceed Then
                            SQLConnector.Cmd.CommandText = "DELETE FROM HIST_SOFTFILE_DETAIL WHERE CALL_TSTAMP <= '" & Date_List.Item(ii) & "' AND CALL_TSTAMP" & Recent_STD_PRN

                            Try
                                DELETED_NBROWS = DELETED_NBROWS + SQLConnector.Cmd.ExecuteNonQuery
                                SQLConnector.Trx.Commit()
                            Catch ex As Exception
                                RaiseEvent Archive_Task_Debug("Error : " & SQLConnector.Cmd.CommandText & vbNewLine & ex.Message)
                                Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector.Cmd.CommandText, ex.Message)
                                Proceed = False
                            End Try

                        End If

                        Try
                            SQLConnector_Archive.Trx = SQLConnector_Archive.Conn.BeginTransaction
                            SQLConnector_Archive.Cmd.Transaction = SQLConnector_Archive.Trx

                            SQLConnector.Trx = SQLConnector.Conn.BeginTransaction
                            SQLConnector.Cmd.Transaction = SQLConnector.Trx
                        Catch ex As Exception
                            RaiseEvent Archive_Task_Debug("Unable to Start DB Transaction on Archive.  " & ex.Message)
                            Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector.Cmd.CommandText, ex.Message)
                            Proceed = False
                            GoTo No_Commit
                        End Try

                        'HIST_MEDS
                        Try
                            To_Proceed = True
                            SQLConnector.Cmd.CommandText = "SELECT CALL_TSTMP,DRUG_NAME,DRUG_DESC,PRESC_NAME,RX_NO,NDC_NO,DRUG_FORM,INSTRUCT,REFILLS,"
                            ' The SELECT text is built in six appends. Each piece ends with a
                            ' comma or a space, so the pieces join into one valid column list
                            ' before FROM.
                            SQL_COMMAND = SQLConnector.Cmd
                            SQL_COMMAND.CommandText &= "DRUG_MFG, BRAND, Generic, BATCH, EXPIRY, SIDE_EFF, IMPRINT, AM_RCV, PM_RCV, SP_RCV, HS_RCV, MAIN_IND, CSA_SCHED, "
                            SQL_COMMAND = SQLConnector.Cmd
                            SQL_COMMAND.CommandText &= "RX_START, RX_END, INTAKE_CODE, MI_IDNO, MI_MEDNO, AM_HOA, PM_HOA, SP_HOA, HS_HOA, PROFILE_ONLY, HOLD_DATE, CAUTION,  "
                            SQL_COMMAND = SQLConnector.Cmd
                            SQL_COMMAND.CommandText &= "LNG_INSTR, CUSTOM1, CUSTOM2, CUSTOM3, HD_GROUP, GUID, MED_GROUPING, CUSTOM_INTAKE_TIME, ORIG_RX_DATE, QTY_PRN, SIGNO, RX_QTY, "
                            SQL_COMMAND = SQLConnector.Cmd
                            SQL_COMMAND.CommandText &= "PRESC_FN, PRESC_LN, PRESC_MI, PRESC_ADDRESS_1, PRESC_ADDRESS_2, PRESC_CITY, PRESC_STATE, PRESC_ZIP, PRESC_PHONE, PRESC_ID, "
                            SQL_COMMAND = SQLConnector.Cmd
                            SQL_COMMAND.CommandText &= "PRESC_FAX, PRESC_EMAIL, TREATMENT "
                            SQL_COMMAND = SQLConnector.Cmd
                            SQL_COMMAND.CommandText &= " FROM HIST_MEDS WHERE CALL_TSTMP <= '" & Date_List.Item(ii) & "' AND CALL_TSTMP" & Recent_STD_PRN

                            SQLConnector.Rdr = SQLConnector.Cmd.ExecuteReader
                        Catch ex As Exception
                            RaiseEvent Archive_Task_Debug("Error : " & SQLConnector.Cmd.CommandText & vbNewLine & ex.Message)
                            Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector.Cmd.CommandText, ex.Message)
                            Proceed = False
                            To_Proceed = False
                        End Try

                        If To_Proceed Then
                            Do While SQLConnector.Rdr.Read

                                Try
                                    MyTimeStamp = Return_TimeStamp(SQLConnector.Rdr, 0)

                                    ' The VALUES list is positional and must follow the SELECT
                                    ' column list exactly: 59 columns, Item(0) to Item(58). Adding
                                    ' a column means adding it at the same place in the SELECT, in
                                    ' the column list and here.
                                    SQLConnector_Archive.Cmd.CommandText = "INSERT INTO HIST_MEDS (CALL_TSTMP,DRUG_NAME,DRUG_DESC,PRESC_NAME,RX_NO,NDC_NO,DRUG_FORM,INSTRUCT,REFILLS,"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= "DRUG_MFG, BRAND, Generic, BATCH, EXPIRY, SIDE_EFF, IMPRINT, AM_RCV, PM_RCV, SP_RCV, HS_RCV, MAIN_IND, CSA_SCHED, "
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= "RX_START, RX_END, INTAKE_CODE, MI_IDNO, MI_MEDNO, AM_HOA, PM_HOA, SP_HOA, HS_HOA, PROFILE_ONLY, HOLD_DATE, CAUTION,"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= "LNG_INSTR, CUSTOM1, CUSTOM2, CUSTOM3, HD_GROUP, GUID, MED_GROUPING, CUSTOM_INTAKE_TIME, ORIG_RX_DATE, QTY_PRN, SIGNO, RX_QTY, "
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= "PRESC_FN, PRESC_LN, PRESC_MI, PRESC_ADDRESS_1, PRESC_ADDRESS_2, PRESC_CITY, PRESC_STATE, PRESC_ZIP, PRESC_PHONE, PRESC_ID, "
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= "PRESC_FAX, PRESC_EMAIL, TREATMENT) VALUES('"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= MyTimeStamp & "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    ' Each value from DRUG_NAME through CSA_SCHED is written as
                                    ' quoted text with its single quotes doubled.
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(1).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(2).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(3).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(4).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(5).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(6).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(7).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(8).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(9).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(10).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(11).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(12).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(13).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(14).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(15).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(16).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(17).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(18).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(19).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(20).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(21).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    ' RX_START, RX_END and HOLD_DATE are rewritten as date only,
                                    ' yyyy-MM-dd, so any time of day is dropped in the archive.
                                    ' ORIG_RX_DATE is copied as text.
                                    SQL_COMMAND.CommandText &= Format(Cmn_NonSQL.Return_Date(SQLConnector.Rdr.Item(22).ToString.Replace("'", "''")), "yyyy-MM-dd") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= Format(Cmn_NonSQL.Return_Date(SQLConnector.Rdr.Item(23).ToString.Replace("'", "''")), "yyyy-MM-dd") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(24).ToString.Replace("'", "''") + "',"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    ' MI_IDNO and MI_MEDNO go in unquoted and must be numeric. An
                                    ' empty value makes the INSERT fail.
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(25).ToString + ","
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(26).ToString + ",'"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(27).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(28).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(29).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(30).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(31).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= Format(Cmn_NonSQL.Return_Date(SQLConnector.Rdr.Item(32).ToString.Replace("'", "''")), "yyyy-MM-dd") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(33).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(34).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(35).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(36).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(37).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(38).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(39).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(40).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(41).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(42).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(43).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(44).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(45).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(46).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(47).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(48).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(49).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(50).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(51).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(52).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(53).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(54).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(55).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(56).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(57).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(58).ToString.Replace("'", "''") + "')"

                                    SQLConnector_Archive.Cmd.ExecuteNonQuery()

                                    LOADED_NBROWS = LOADED_NBROWS + 1
                                Catch ex As Exception
                                    ' The failing INSERT is reported in full. Because To_Proceed
                                    ' is now False, this batch's HIST_MEDS copy is rolled back
                                    ' after the loop.
                                    RaiseEvent Archive_Task_Debug("Error : " & SQLConnector_Archive.Cmd.CommandText & vbNewLine & ex.Message)
                                    Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector_Archive.Cmd.CommandText, ex.Message)
                                    Proceed = False
                                    To_Proceed = False
                                End Try

                            Loop
                        End If
                        If SQLConnector.Rdr IsNot Nothing Then
                            SQLConnector.Rdr.Close()
                        End If
                        If To_Proceed Then SQLConnector_Archive.Trx.Commit() Else SQLConnector_Archive.Trx.Rollback() : SQLConnector.Trx.Rollback()

                        If To_Proceed Then
                            SQLConnector.Cmd.CommandText = "DELETE FROM HIST_MEDS WHERE CALL_TSTMP <= '" & Date_List.Item(ii) & "' AND CALL_TSTMP" & Recent_STD_PRN

                            Try
                                DELETED_NBROWS = DELETED_NBROWS + SQLConnector.Cmd.ExecuteNonQuery
                                SQLConnector.Trx.Commit()
                            Catch ex As Exception
                                RaiseEvent Archive_Task_Debug("Error : " & SQLConnector.Cmd.CommandText & vbNewLine & ex.Message)
                                Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector.Cmd.CommandText, ex.Message)
                                Proceed = False
                            End Try
                        End If


                        Try
                            SQLConnector_Archive.Trx = SQLConnector_Archive.Conn.BeginTransaction
                            SQLConnector_Archive.Cmd.Transaction = SQLConnector_Archive.Trx

                            SQLConnector.Trx = SQLConnector.Conn.BeginTransaction
                            SQLConnector.Cmd.Transaction = SQLConnector.Trx
                        Catch ex As Exception
                            RaiseEvent Archive_Task_Debug("Unable to Start DB Transaction on Archive.  " & ex.Message)
                            Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector.Cmd.CommandText, ex.Message)
                            Proceed = False
                            GoTo No_Commit
                        End Try

                        'VFA_BLISTER 
                        ' DATA, HEADER_QTY, MED_GUID,  PACK_GUID
                        Try
                            To_Proceed = True
                            ' VFA_BLISTER has no timestamp of its own. Its rows are picked through
                            ' the PACK_GUIDs of VFA_PAGES rows within the bound. This section must
                            ' therefore run before VFA_PAGES is deleted further down; after that,
                            ' the subquery would no longer find their pages.
                            SQLConnector.Cmd.CommandText = "SELECT DATA,HEADER_QTY,MED_GUID,PACK_GUID,BLISTER_DATE, BLISTER_HOA, BLISTER_INTAKE FROM VFA_BLISTER"
                            SQL_COMMAND = SQLConnector.Cmd
                            ' DISTINCT in the subquery has no effect on which blister rows match,
                            ' because IN already ignores repeated PACK_GUIDs.
                            SQL_COMMAND.CommandText &= " WHERE PACK_GUID IN ( SELECT DISTINCT PACK_GUID FROM VFA_PAGES WHERE TSTAMP <= '" & Date_List.Item(ii) & "' AND TSTAMP" & Recent_STD_PRN & ")"

                            SQLConnector.Rdr = SQLConnector.Cmd.ExecuteReader
                        Catch ex As Exception
                            RaiseEvent Archive_Task_Debug("Error : " & SQLConnector.Cmd.CommandText & vbNewLine & ex.Message)
                            Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector.Cmd.CommandText, ex.Message)
                            Proceed = False
                            To_Proceed = False
                        End Try

                        If To_Proceed Then
                            Do While SQLConnector.Rdr.Read
                                ' The INSERT lists no timestamp column, so no value here goes
                                ' through Return_TimeStamp, and all seven values are written as
                                ' quoted text.
                                SQLConnector_Archive.Cmd.CommandText = "INSERT INTO VFA_BLISTER (DATA,HEADER_QTY,MED_GUID,PACK_GUID,BLISTER_DATE, BLISTER_HOA, BLISTER_INTAKE) "
                                SQLConnector_Archive.Cmd.CommandText = SQLConnector_Archive.Cmd.CommandText + "VALUES('"
                                SQL_COMMAND = SQLConnector_Archive.Cmd
                                SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(0).ToString.Replace("'", "''") + "','"
                                SQL_COMMAND = SQLConnector_Archive.Cmd
                                SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(1).ToString.Replace("'", "''") + "','"
                                SQL_COMMAND = SQLConnector_Archive.Cmd
                                SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(2).ToString.Replace("'", "''") + "','"
                                SQL_COMMAND = SQLConnector_Archive.Cmd
                                SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(3).ToString.Replace("'", "''") + "','"
                                SQL_COMMAND = SQLConnector_Archive.Cmd
                                SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(4).ToString.Replace("'", "''") + "','"
                                SQL_COMMAND = SQLConnector_Archive.Cmd
                                SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(5).ToString.Replace("'", "''") + "','"
                                SQL_COMMAND = SQLConnector_Archive.Cmd
                                SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(6).ToString.Replace("'", "''") + "')"
                                Try
                                    SQLConnector_Archive.Cmd.ExecuteNonQuery()

                                    LOADED_NBROWS = LOADED_NBROWS + 1

                                Catch ex As Exception
                                    RaiseEvent Archive_Task_Debug("Error : " & SQLConnector_Archive.Cmd.CommandText & vbNewLine & ex.Message)
                                    Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector_Archive.Cmd.CommandText, ex.Message)
                                    Proceed = False
                                    To_Proceed = False

                                End Try

                            Loop

                        End If
                        ' The reader is closed before the source command is reused for the DELETE.
                        ' Whether or not the copy succeeded, this also frees Rdr for the next
                        ' table.
                        If SQLConnector.Rdr IsNot Nothing Then
                            SQLConnector.Rdr.Close()
                        End If
                        If To_Proceed Then SQLConnector_Archive.Trx.Commit() Else SQLConnector_Archive.Trx.Rollback() : SQLConnector.Trx.Rollback()

                        If To_Proceed Then

                            ' The delete uses the same subquery as the SELECT, so only blister
                            ' rows whose pages are still in the source and within the bound are
                            ' removed.
                            SQLConnector.Cmd.CommandText = "DELETE FROM VFA_BLISTER WHERE PACK_GUID IN ( SELECT DISTINCT PACK_GUID FROM VFA_PAGES WHERE TSTAMP <= '" & Date_List.Item(ii) & "' AND TSTAMP" & Recent_STD_PRN & ")"
                            Try
                                DELETED_NBROWS = DELETED_NBROWS + SQLConnector.Cmd.ExecuteNonQuery
                                SQLConnector.Trx.Commit()

                            Catch ex As Exception
                                RaiseEvent Archive_Task_Debug("Error : " & SQLConnector.Cmd.CommandText & vbNewLine & ex.Message)
                                Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector.Cmd.CommandText, ex.Message)
                                Proceed = False
                            End Try

                        End If

                        Try
                            SQLConnector_Archive.Trx = SQLConnector_Archive.Conn.BeginTransaction
                            SQLConnector_Archive.Cmd.Transaction = SQLConnector_Archive.Trx

                            SQLConnector.Trx = SQLConnector.Conn.BeginTransaction
                            SQLConnector.Cmd.Transaction = SQLConnector.Trx
                        Catch ex As Exception
                            RaiseEvent Archive_Task_Debug("Unable to Start DB Transaction on Archive.  " & ex.Message)
                            Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector.Cmd.CommandText, ex.Message)
                            Proceed = False
                            GoTo No_Commit
                        End Try

                        'VFA_PAGES
                        ' FILENO,MOT_TIME, PACK_DATES,   PACK_GUID,  PACK_ID,   PAGENO, PRINT_GUID, SERIAL,  TP_COLORS,  TSTAMP
                        Try
                            To_Proceed = True
                            ' PACK_INFO, ADD_HDR and FILLED come after TSTAMP in the list, so they
                            ' are Items 10 to 12 in the INSERT.
                            SQLConnector.Cmd.CommandText = "SELECT FILENO,MOT_TIME,PACK_DATES,PACK_GUID,PACK_ID,PAGENO,PRINT_GUID,SERIAL,TP_COLORS,TSTAMP, PACK_INFO, ADD_HDR, FILLED FROM VFA_PAGES WHERE TSTAMP <= '" & Date_List.Item(ii) & "' AND TSTAMP" & Recent_STD_PRN
                            SQLConnector.Rdr = SQLConnector.Cmd.ExecuteReader
                        Catch ex As Exception
                            RaiseEvent Archive_Task_Debug("Error : " & SQLConnector.Cmd.CommandText & vbNewLine & ex.Message)
                            Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector.Cmd.CommandText, ex.Message)
                            Proceed = False
                            To_Proceed = False
                        End Try

                        If To_Proceed Then
                            Do While SQLConnector.Rdr.Read
                                Try
                                    ' Index 9 must stay the TSTAMP position in the SELECT. It is
                                    ' written through Return_TimeStamp like the other timestamp
                                    ' columns.
                                    MyTimeStamp = Return_TimeStamp(SQLConnector.Rdr, 9)

                                    SQLConnector_Archive.Cmd.CommandText = "INSERT INTO VFA_PAGES(FILENO,MOT_TIME,PACK_DATES,PACK_GUID,PACK_ID,PAGENO,PRINT_GUID,SERIAL,TP_COLORS,TSTAMP, PACK_INFO, ADD_HDR, FILLED) VALUES ('"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    ' All thirteen values, FILENO and PAGENO included, are written
                                    ' as quoted text with their quotes doubled.
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(0).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(1).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(2).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(3).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(4).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(5).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(6).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(7).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(8).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= MyTimeStamp + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(10).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(11).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(12).ToString.Replace("'", "''") + "')"

                                    SQLConnector_Archive.Cmd.ExecuteNonQuery()

                                    LOADED_NBROWS = LOADED_NBROWS + 1
                                Catch ex As Exception
                                    RaiseEvent Archive_Task_Debug("Error : " & SQLConnector_Archive.Cmd.CommandText & vbNewLine & ex.Message)
                                    Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector_Archive.Cmd.CommandText, ex.Message)
                                    Proceed = False
                                    To_Proceed = False
                                End Try
                            Loop
                        End If
                        If SQLConnector.Rdr IsNot Nothing Then
                            SQLConnector.Rdr.Close()
                        End If
                        If To_Proceed Then SQLConnector_Archive.Trx.Commit() Else SQLConnector_Archive.Trx.Rollback() : SQLConnector.Trx.Rollback()

                        If To_Proceed Then
                            SQLConnector.Cmd.CommandText = "DELETE FROM VFA_PAGES WHERE TSTAMP <= '" & Date_List.Item(ii) & "' AND TSTAMP" & Recent_STD_PRN
                            Try
                                DELETED_NBROWS = DELETED_NBROWS + SQLConnector.Cmd.ExecuteNonQuery
                                SQLConnector.Trx.Commit()
                            Catch ex As Exception
                                RaiseEvent Archive_Task_Debug("Error : " & SQLConnector.Cmd.CommandText & vbNewLine & ex.Message)
                                Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector.Cmd.CommandText, ex.Message)
                                Proceed = False
                            End Try
                        End If

                        Try
                            SQLConnector_Archive.Trx = SQLConnector_Archive.Conn.BeginTransaction
                            SQLConnector_Archive.Cmd.Transaction = SQLConnector_Archive.Trx

                            SQLConnector.Trx = SQLConnector.Conn.BeginTransaction
                            SQLConnector.Cmd.Transaction = SQLConnector.Trx
                        Catch ex As Exception
                            RaiseEvent Archive_Task_Debug("Unable to Start DB Transaction on Archive.  " & ex.Message)
                            Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector.Cmd.CommandText, ex.Message)
                            Proceed = False
                            GoTo No_Commit
                        End Try

                        'HIST_PTL_PHOTO
                        'BOARD_SEQ,CALL_TSTAMP,MED_GUID,PACK_GUID,PACK_ID,PHOTO1,PHOTO2
                        Try
                            To_Proceed = True
                            SQLConnector.Cmd.CommandText = "SELECT BOARD_SEQ,CALL_TSTAMP,MED_GUID,PACK_GUID,PACK_ID,PHOTO1,PHOTO2, PHOTO1_RES, PHOTO2_RES "
                            SQL_COMMAND = SQLConnector.Cmd
                            SQL_COMMAND.CommandText &= " FROM HIST_PTL_PHOTO WHERE CALL_TSTAMP <= '" & Date_List.Item(ii) & "' AND CALL_TSTAMP" & Recent_STD_PRN

                            SQLConnector.Rdr = SQLConnector.Cmd.ExecuteReader
                        Catch ex As Exception
                            RaiseEvent Archive_Task_Debug("Error : " & SQLConnector.Cmd.CommandText & vbNewLine & ex.Message)
                            Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector.Cmd.CommandText, ex.Message)
                            Proceed = False
                            To_Proceed = False
                        End Try

                        If To_Proceed Then
                            Do While SQLConnector.Rdr.Read
                                Try
                                    ' CALL_TSTAMP is the second column here, so its index is 1.
                                    ' BOARD_SEQ goes in unquoted and must be numeric.
                                    MyTimeStamp = Return_TimeStamp(SQLConnector.Rdr, 1)

                                    SQLConnector_Archive.Cmd.CommandText = "INSERT INTO HIST_PTL_PHOTO(BOARD_SEQ,CALL_TSTAMP,MED_GUID,PACK_GUID,PACK_ID, PHOTO1, PHOTO2, PHOTO1_RES, PHOTO2_RES) VALUES ("
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(0).ToString.Replace("'", "''") + " ,'"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= MyTimeStamp + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(2).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(3).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(4).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(5).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(6).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(7).ToString.Replace("'", "''") + "','"
                                    SQL_COMMAND = SQLConnector_Archive.Cmd
                                    SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(8).ToString.Replace("'", "''") + "')"

                                    SQLConnector_Archive.Cmd.ExecuteNonQuery()

                                    LOADED_NBROWS = LOADED_NBROWS + 1
                                Catch ex As Exception
                                    RaiseEvent Archive_Task_Debug("Error : " & SQLConnector_Archive.Cmd.CommandText & vbNewLine & ex.Message)
                                    Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector_Archive.Cmd.CommandText, ex.Message)
                                    Proceed = False
                                    To_Proceed = False
                                End Try
                            Loop
                        End If
                        If SQLConnector.Rdr IsNot Nothing Then
                            SQLConnector.Rdr.Close()
                        End If
                        If To_Proceed Then SQLConnector_Archive.Trx.Commit() Else SQLConnector_Archive.Trx.Rollback() : SQLConnector.Trx.Rollback()

                        If To_Proceed Then
                            SQLConnector.Cmd.CommandText = "DELETE FROM HIST_PTL_PHOTO WHERE CALL_TSTAMP <= '" & Date_List.Item(ii) & "' AND CALL_TSTAMP" & Recent_STD_PRN
                            Try
                                DELETED_NBROWS = DELETED_NBROWS + SQLConnector.Cmd.ExecuteNonQuery
                                SQLConnector.Trx.Commit()
                            Catch ex As Exception
                                RaiseEvent Archive_Task_Debug("Error : " & SQLConnector.Cmd.CommandText & vbNewLine & ex.Message)
                                Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector.Cmd.CommandText, ex.Message)
                                Proceed = False
                            End Try
                        End If
                        ' HIST_BACKUP and HIST_BACKUP_DETAIL are only deleted, never copied. Rows
                        ' with exactly this TSTAMP value are deleted in every batch, whatever the
                        ' bound.
                        SQLConnector.Cmd.CommandText = "DELETE FROM HIST_BACKUP WHERE (TSTAMP <= '" & Date_List.Item(ii) & "' AND TSTAMP < @Retention) OR TSTAMP = '2099-12-31 00:00:00.00'"
                        Try
                            ' The extra "TSTAMP < @Retention" test reads the parameter added
                            ' before the batches. A bound newer than the cutoff therefore deletes
                            ' no backup row stamped at or after the cutoff.
                            DELETED_NBROWS = DELETED_NBROWS + SQLConnector.Cmd.ExecuteNonQuery
                        Catch ex As Exception
                            RaiseEvent Archive_Task_Debug("Error : " & SQLConnector.Cmd.CommandText & vbNewLine & ex.Message)
                            Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector.Cmd.CommandText, ex.Message)
                            Proceed = False
                        End Try

                        ' HIST_BACKUP_DETAIL uses the same condition as HIST_BACKUP, so in each
                        ' batch both are trimmed to the same TSTAMP range.
                        SQLConnector.Cmd.CommandText = "DELETE FROM HIST_BACKUP_DETAIL WHERE (TSTAMP <= '" & Date_List.Item(ii) & "' AND TSTAMP < @Retention) OR TSTAMP = '2099-12-31 00:00:00.00'"
                        Try
                            DELETED_NBROWS = DELETED_NBROWS + SQLConnector.Cmd.ExecuteNonQuery
                        Catch ex As Exception
                            RaiseEvent Archive_Task_Debug("Error : " & SQLConnector.Cmd.CommandText & vbNewLine & ex.Message)
                            Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector.Cmd.CommandText, ex.Message)
                            Proceed = False
                        End Try

                        'Begin transaction for the Rest of the table
                        Try
                            ' Only the source side starts a transaction here. The archive side
                            ' gets one multi-row INSERT, and SQLite applies a single statement as
                            ' a whole or not at all.
                            SQLConnector.Trx = SQLConnector.Conn.BeginTransaction
                            SQLConnector.Cmd.Transaction = SQLConnector.Trx
                        Catch ex As Exception
                            RaiseEvent Archive_Task_Debug("Unable to Start DB Transaction on Archive.  " & ex.Message)
                            Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector.Cmd.CommandText, ex.Message)
                            Proceed = False
                            ' Jumping out here leaves this batch's HIST_PRINTOUT rows in the
                            ' source, while the tables handled earlier in the batch keep whatever
                            ' they committed.
                            GoTo No_Commit
                        End Try


                        'HIST_PRINTOUT 
                        Try

                            To_Proceed = True
                            ' The SELECT has sixteen columns. Items 3 to 8 and Item 10 are read as
                            ' numbers below, and the rest as text.
                            SQLConnector.Cmd.CommandText = "SELECT CALL_TSTMP, SEQ, PRINT_TYPE, LOC_X, LOC_X2, LOC_Y, LOC_Y2, WIDTH, HEIGHT, FONTNAME, FONTSIZE, FONTSTYLE, INFO, ORIENTATION, ALIGNMENT, COULEUR "
                            SQL_COMMAND = SQLConnector.Cmd
                            SQL_COMMAND.CommandText &= " FROM HIST_PRINTOUT WHERE CALL_TSTMP <= '" & Date_List.Item(ii) & "' AND CALL_TSTMP" & Recent_STD_PRN

                            SQLConnector.Rdr = SQLConnector.Cmd.ExecuteReader
                        Catch ex As Exception
                            RaiseEvent Archive_Task_Debug("Error : " & SQLConnector.Cmd.CommandText & vbNewLine & ex.Message)
                            Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector.Cmd.CommandText, ex.Message)
                            Proceed = False
                            To_Proceed = False
                        End Try

                        ' The builder is cleared before the HasRows check, so text from an earlier
                        ' batch is never sent again when this batch's SELECT fails or finds
                        ' nothing.
                        str_str.Clear()

                        If To_Proceed Then
                            ' HasRows is checked before Read so that the INSERT header goes in
                            ' only when at least one row follows. With no rows, str_str stays
                            ' empty and the length check below sends no statement.
                            If SQLConnector.Rdr.HasRows Then
                                str_str.Append("INSERT INTO HIST_PRINTOUT (CALL_TSTMP, SEQ, PRINT_TYPE, LOC_X, LOC_X2, LOC_Y, LOC_Y2, WIDTH, HEIGHT, FONTNAME, FONTSIZE, FONTSTYLE, INFO, ORIENTATION, ALIGNMENT, COULEUR)  VALUES ")
                            End If

                            ' Each row adds one tuple in parentheses to the statement. Nothing
                            ' runs against the archive until the loop has ended.
                            While SQLConnector.Rdr.Read

                                ' As in most child tables, the timestamp is at index 0.
                                MyTimeStamp = Return_TimeStamp(SQLConnector.Rdr, 0)

                                str_str.Append("('").Append(MyTimeStamp).Append("',")
                                ' SEQ is written unquoted between the quoted timestamp and the
                                ' quoted PRINT_TYPE.
                                str_str.Append(SQLConnector.Rdr.Item(1).ToString.Replace("'", "''")).Append(",'")
                                str_str.Append(SQLConnector.Rdr.Item(2).ToString.Replace("'", "''")).Append("',")
                                ' The numeric values are written as literals with two decimals.
                                ' Under a culture whose decimal separator is a comma, 12.5 formats
                                ' as "12,50", and SQL would read that as two values. The Replace
                                ' turns it back into 12.50. Values are rounded to two decimals on
                                ' the way.
                                str_str.Append(CSng(SQLConnector.Rdr.Item(3)).ToString("0.00").Replace(",", ".")).Append(",")
                                str_str.Append(CSng(SQLConnector.Rdr.Item(4)).ToString("0.00").Replace(",", ".")).Append(",")
                                str_str.Append(CSng(SQLConnector.Rdr.Item(5)).ToString("0.00").Replace(",", ".")).Append(",")
                                str_str.Append(CSng(SQLConnector.Rdr.Item(6)).ToString("0.00").Replace(",", ".")).Append(",")
                                str_str.Append(CSng(SQLConnector.Rdr.Item(7)).ToString("0.00").Replace(",", ".")).Append(",")
                                str_str.Append(CSng(SQLConnector.Rdr.Item(8)).ToString("0.00").Replace(",", ".")).Append(",'")
                                str_str.Append(SQLConnector.Rdr.Item(9).ToString.Replace("'", "''")).Append("',")
                                ' FONTSIZE gets the same two-decimal form as the positions, so a
                                ' size of 10 is written as 10.00.
                                str_str.Append(CSng(SQLConnector.Rdr.Item(10)).ToString("0.00").Replace(",", ".")).Append(",'")
                                str_str.Append(SQLConnector.Rdr.Item(11).ToString.Replace("'", "''")).Append("','")
                                str_str.Append(SQLConnector.Rdr.Item(12).ToString.Replace("'", "''")).Append("','")
                                str_str.Append(SQLConnector.Rdr.Item(13).ToString.Replace("'", "''")).Append("','")
                                str_str.Append(SQLConnector.Rdr.Item(14).ToString.Replace("'", "''")).Append("','")
                                str_str.Append(SQLConnector.Rdr.Item(15).ToString.Replace("'", "''")).Append("'),")

                                ' The row is counted when it is added to the statement, before the
                                ' statement runs. A failing INSERT therefore leaves LOADED_NBROWS
                                ' including rows that never reached the archive.
                                LOADED_NBROWS = LOADED_NBROWS + 1
                            End While

                            If SQLConnector.Rdr IsNot Nothing Then
                                SQLConnector.Rdr.Close()
                            End If
                            Try
                                If str_str.ToString.Trim.Length > 0 Then
                                    ' Each row appended "(...)," so the text ends in a comma that
                                    ' must go. For two rows it reads "VALUES (...),(...)," and
                                    ' TrimEnd leaves "VALUES (...),(...)".
                                    SQLConnector_Archive.Cmd.CommandText = str_str.ToString.TrimEnd(",")
                                    SQLConnector_Archive.Cmd.ExecuteNonQuery()
                                End If

                            Catch ex As Exception
                                RaiseEvent Archive_Task_Debug("Error : " & SQLConnector_Archive.Cmd.CommandText & vbNewLine & ex.Message)
                                Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector_Archive.Cmd.CommandText, ex.Message)
                                Proceed = False
                                To_Proceed = False
                            End Try

                        End If

                        If To_Proceed Then
                            SQLConnector.Cmd.CommandText = "DELETE FROM HIST_PRINTOUT WHERE CALL_TSTMP <= '" & Date_List.Item(ii) & "' AND CALL_TSTMP" & Recent_STD_PRN
                            Try
                                DELETED_NBROWS = DELETED_NBROWS + SQLConnector.Cmd.ExecuteNonQuery
                                ' This commit covers only the HIST_PRINTOUT delete. The
                                ' HIST_BACKUP deletes ran before this source transaction began.
                                SQLConnector.Trx.Commit()

                            Catch ex As Exception
                                RaiseEvent Archive_Task_Debug("Error : " & SQLConnector.Cmd.CommandText & vbNewLine & ex.Message)
                                Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector.Cmd.CommandText, ex.Message)
                                Proceed = False
                            End Try
                        Else
                            ' Only the source side has a transaction for HIST_PRINTOUT, so only
                            ' the source side is rolled back.
                            SQLConnector.Trx.Rollback()
                        End If

                        ' The history phase spans ten points above Start_PCT + 3. With Start_PCT
                        ' 20 and 600 of 2000 rows loaded: 20 + 3 + 0.3 * 10 = 26. "/" is floating
                        ' division, and CInt rounds halves to even (25.5 gives 26). ARC_NB_ROWS is
                        ' above zero here because of the gate further up. The bounds can move more
                        ' rows than were counted against the retention cutoff, so the ratio can
                        ' exceed 1.
                        RaiseEvent SplashBox_Progress(CInt(Start_PCT + 3 + ((LOADED_NBROWS / ARC_NB_ROWS) * 10)), "Archiving History")
                        ' Task_Progress carries the raw counts, so listeners see the same ratio
                        ' the splash value was scaled from.
                        RaiseEvent Task_Progress(LOADED_NBROWS, ARC_NB_ROWS)
                    End If

                Next


                ' LOADED_NBROWS at this point sums every history table across all batches.
                RaiseEvent Archive_Task_Debug("   ...." + LOADED_NBROWS.ToString + " Rows Archived from HISTORY")


                ' The manual log phase reports progress only through Task_Progress. The splash box
                ' stays at Start_PCT + 13 until the config phase begins.
                RaiseEvent SplashBox_Progress(Start_PCT + 13, "Archiving Manual Logs")


                LOADED_NBROWS = 0
                DELETED_NBROWS = 0

                ' This is raised once before the phase, so listeners reset to 0 of ARC_Man_NB_Rows
                ' even when the phase is skipped below.
                RaiseEvent Task_Progress(LOADED_NBROWS, ARC_Man_NB_Rows)

                ' MAX_MANUAL_SEQ of 0 or -1 skips the whole manual log phase, including its
                ' details.
                If MAX_MANUAL_SEQ > 0 Then

                    Try
                        ' In the manual and config log phases only the archive side begins a
                        ' transaction. The source DELETEs below are not wrapped in a new one.
                        SQLConnector_Archive.Trx = SQLConnector_Archive.Conn.BeginTransaction
                        SQLConnector_Archive.Cmd.Transaction = SQLConnector_Archive.Trx
                    Catch ex As Exception
                        RaiseEvent Archive_Task_Debug("Unable to Start DB Transaction on Archive.  " & ex.Message)
                        Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector_Archive.Cmd.CommandText, ex.Message)
                        Proceed = False
                        GoTo No_Commit
                    End Try

                    'MANUAL_LOG --------------------
                    'USERID,   TSTMP,  SOURCE,   PC_NAME,   PATIENT_NAME,   IDNO,  CHANGE_ID

                    Try
                        To_Proceed = True
                        ' MANUAL_LOG rows are chosen by CHANGE_ID alone. A row newer than the
                        ' cutoff but with a CHANGE_ID below MAX_MANUAL_SEQ moves as well.
                        SQLConnector.Cmd.CommandText = "SELECT USERID, TSTMP, SOURCE, PC_NAME, PATIENT_NAME, IDNO, CHANGE_ID FROM MANUAL_LOG WHERE CHANGE_ID < " & MAX_MANUAL_SEQ.ToString

                        SQLConnector.Rdr = SQLConnector.Cmd.ExecuteReader
                    Catch ex As Exception
                        RaiseEvent Archive_Task_Debug("Error : " & SQLConnector.Cmd.CommandText & vbNewLine & ex.Message)
                        Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector.Cmd.CommandText, ex.Message)
                        Proceed = False
                        To_Proceed = False
                    End Try

                    If To_Proceed Then
                        Do While SQLConnector.Rdr.Read

                            Try

                                ' The INSERT repeats the SELECT's seven columns in the same order,
                                ' so Item(0) to Item(6) map by position.
                                SQLConnector_Archive.Cmd.CommandText = "INSERT INTO MANUAL_LOG (USERID, TSTMP, SOURCE , PC_NAME, PATIENT_NAME, IDNO, CHANGE_ID ) "
                                SQLConnector_Archive.Cmd.CommandText = SQLConnector_Archive.Cmd.CommandText + " VALUES('"
                                SQL_COMMAND = SQLConnector_Archive.Cmd
                                SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(0).ToString.Replace("'", "''") + "','"
                                SQL_COMMAND = SQLConnector_Archive.Cmd
                                ' Manual log timestamps are rewritten to whole seconds, unlike the
                                ' history tables, which keep the stored text through
                                ' Return_TimeStamp.
                                SQL_COMMAND.CommandText &= Format(Cmn_NonSQL.Return_Date(SQLConnector.Rdr.Item(1).ToString + ""), "yyyy-MM-dd HH:mm:ss") + "','"
                                SQL_COMMAND = SQLConnector_Archive.Cmd
                                SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(2).ToString.Replace("'", "''") + "','"
                                SQL_COMMAND = SQLConnector_Archive.Cmd
                                SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(3).ToString.Replace("'", "''") + "','"
                                SQL_COMMAND = SQLConnector_Archive.Cmd
                                SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(4).ToString.Replace("'", "''") + "',"
                                SQL_COMMAND = SQLConnector_Archive.Cmd
                                ' IDNO and CHANGE_ID go in unquoted. CHANGE_ID is copied
                                ' unchanged, so archived details still match their archived
                                ' MANUAL_LOG row.
                                SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(5).ToString + ","
                                SQL_COMMAND = SQLConnector_Archive.Cmd
                                SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(6).ToString + ")"


                                SQLConnector_Archive.Cmd.ExecuteNonQuery()

                                LOADED_NBROWS = LOADED_NBROWS + 1

                            Catch ex As Exception
                                RaiseEvent Archive_Task_Debug("Error : " & SQLConnector_Archive.Cmd.CommandText & vbNewLine & ex.Message)
                                Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector_Archive.Cmd.CommandText, ex.Message)
                                Proceed = False
                                To_Proceed = False

                            End Try

                            ' Progress is raised per row against ARC_Man_NB_Rows, which combines
                            ' the log and detail counts.
                            RaiseEvent Task_Progress(LOADED_NBROWS, ARC_Man_NB_Rows)


                        Loop
                    End If
                    If SQLConnector.Rdr IsNot Nothing Then
                        SQLConnector.Rdr.Close()
                    End If
                    ' There is no source transaction here, so only the archive side is rolled
                    ' back, and the source DELETE below is skipped.
                    If To_Proceed Then SQLConnector_Archive.Trx.Commit() Else SQLConnector_Archive.Trx.Rollback()

                    If To_Proceed Then
                        SQLConnector.Cmd.CommandText = "DELETE FROM MANUAL_LOG WHERE CHANGE_ID < " & MAX_MANUAL_SEQ.ToString
                        Try
                            ' Plain assignment starts the manual phase's delete total from
                            ' MANUAL_LOG, and the detail deletions add to it.
                            DELETED_NBROWS = SQLConnector.Cmd.ExecuteNonQuery
                        Catch ex As Exception
                            RaiseEvent Archive_Task_Debug("Error : " & SQLConnector.Cmd.CommandText & vbNewLine & ex.Message)
                            Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector.Cmd.CommandText, ex.Message)
                            Proceed = False
                        End Try


                    End If

                    'Begin transaction for the Rest of the table

                    Try
                        ' The details get a new archive transaction, so a failed detail copy does
                        ' not undo the MANUAL_LOG rows committed above.
                        SQLConnector_Archive.Trx = SQLConnector_Archive.Conn.BeginTransaction
                        SQLConnector_Archive.Cmd.Transaction = SQLConnector_Archive.Trx

                    Catch ex As Exception
                        RaiseEvent Archive_Task_Debug("Unable to Start DB Transaction on Archive.  " & ex.Message)
                        Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector_Archive.Cmd.CommandText, ex.Message)
                        Proceed = False
                        GoTo No_Commit
                    End Try

                    'MANUAL_LOG_Details
                    'REFERENCE, field, OLD_VALUE,  NEW_VALUE, CHANGE_ID

                    Try
                        To_Proceed = True
                        ' The details use the same CHANGE_ID bound as MANUAL_LOG, so a change and
                        ' its details move in the same run.
                        SQLConnector.Cmd.CommandText = "SELECT REFERENCE, OLD_VALUE, NEW_VALUE, FIELD, CHANGE_ID FROM MANUAL_LOG_DETAILS WHERE CHANGE_ID < " & MAX_MANUAL_SEQ.ToString

                        SQLConnector.Rdr = SQLConnector.Cmd.ExecuteReader
                    Catch ex As Exception
                        RaiseEvent Archive_Task_Debug("Error : " & SQLConnector.Cmd.CommandText & vbNewLine & ex.Message)
                        Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector.Cmd.CommandText, ex.Message)
                        Proceed = False
                        To_Proceed = False
                    End Try

                    If To_Proceed Then
                        Do While SQLConnector.Rdr.Read

                            Try
                                ' The INSERT names the same columns in the same order as the
                                ' SELECT, so Item(0) to Item(4) map by position, with FIELD fourth
                                ' in both.
                                SQLConnector_Archive.Cmd.CommandText = "INSERT INTO MANUAL_LOG_DETAILS (REFERENCE, OLD_VALUE, NEW_VALUE, FIELD, CHANGE_ID ) "
                                SQLConnector_Archive.Cmd.CommandText = SQLConnector_Archive.Cmd.CommandText + " VALUES('"
                                SQL_COMMAND = SQLConnector_Archive.Cmd
                                SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(0).ToString.Replace("'", "''") + "','"
                                SQL_COMMAND = SQLConnector_Archive.Cmd
                                SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(1).ToString.Replace("'", "''") + "','"
                                SQL_COMMAND = SQLConnector_Archive.Cmd
                                SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(2).ToString.Replace("'", "''") + "','"
                                SQL_COMMAND = SQLConnector_Archive.Cmd
                                SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(3).ToString.Replace("'", "''") + "',"
                                SQL_COMMAND = SQLConnector_Archive.Cmd
                                SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(4).ToString + ")"

                                SQLConnector_Archive.Cmd.ExecuteNonQuery()

                                LOADED_NBROWS = LOADED_NBROWS + 1
                            Catch ex As Exception
                                RaiseEvent Archive_Task_Debug("Error : " & SQLConnector_Archive.Cmd.CommandText & vbNewLine & ex.Message)
                                Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector_Archive.Cmd.CommandText, ex.Message)
                                Proceed = False
                                To_Proceed = False
                            End Try

                            RaiseEvent Task_Progress(LOADED_NBROWS, ARC_Man_NB_Rows)

                        Loop
                    End If
                    If SQLConnector.Rdr IsNot Nothing Then
                        SQLConnector.Rdr.Close()
                    End If
                    If To_Proceed Then SQLConnector_Archive.Trx.Commit() Else SQLConnector_Archive.Trx.Rollback()

                    If To_Proceed Then
                        SQLConnector.Cmd.CommandText = "DELETE FROM MANUAL_LOG_DETAILS WHERE CHANGE_ID < " & MAX_MANUAL_SEQ.ToString
                        Try
                            DELETED_NBROWS = DELETED_NBROWS + SQLConnector.Cmd.ExecuteNonQuery
                        Catch ex As Exception
                            RaiseEvent Archive_Task_Debug("Error : " & SQLConnector.Cmd.CommandText & vbNewLine & ex.Message)
                            Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector.Cmd.CommandText, ex.Message)
                            Proceed = False
                        End Try
                    End If
                End If

                ' The config phase starts its progress counters from zero and shares the progress
                ' events with the manual log phase.
                RaiseEvent SplashBox_Progress(Start_PCT + 14, "Archiving Config Logs")
                RaiseEvent Archive_Task_Debug("Archiving CONFIG_LOG....")

                LOADED_NBROWS = 0
                DELETED_NBROWS = 0


                ' This is raised once before the phase, so listeners reset to 0 of
                ' ARC_CfgLog_NB_Rows even when MAX_CFG_SEQ skips it.
                RaiseEvent Task_Progress(LOADED_NBROWS, ARC_CfgLog_NB_Rows)
                If MAX_CFG_SEQ > 0 Then
                    Try
                        SQLConnector_Archive.Trx = SQLConnector_Archive.Conn.BeginTransaction
                        SQLConnector_Archive.Cmd.Transaction = SQLConnector_Archive.Trx
                    Catch ex As Exception
                        RaiseEvent Archive_Task_Debug("Unable to Start DB Transaction on Archive.  " & ex.Message)
                        Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector_Archive.Cmd.CommandText, ex.Message)
                        Proceed = False
                        GoTo No_Commit
                    End Try

                    'CFG_LOG --------------------
                    'USERID,   TSTMP, PC_NAME,   CONFIG_NAME, CHANGE_ID 
                    Try
                        To_Proceed = True
                        ' As with the manual logs, CHANGE_ID alone decides which CFG_LOG rows
                        ' move, whatever their TSTMP.
                        SQLConnector.Cmd.CommandText = "SELECT USERID, TSTMP, PC_NAME, CONFIG_NAME, CHANGE_ID FROM CFG_LOG WHERE CHANGE_ID < " & MAX_CFG_SEQ.ToString
                        SQLConnector.Rdr = SQLConnector.Cmd.ExecuteReader
                    Catch ex As Exception
                        RaiseEvent Archive_Task_Debug("Error : " & SQLConnector.Cmd.CommandText & vbNewLine & ex.Message)
                        Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector.Cmd.CommandText, ex.Message)
                        Proceed = False
                        To_Proceed = False
                    End Try

                    If To_Proceed Then
                    Do While SQLConnector.Rdr.Read

                        SQLConnector_Archive.Cmd.CommandText = "INSERT INTO CFG_LOG (USERID, TSTMP, PC_NAME, CONFIG_NAME, CHANGE_ID ) "
                        SQLConnector_Archive.Cmd.CommandText = SQLConnector_Archive.Cmd.CommandText + " VALUES('"
                        SQL_COMMAND = SQLConnector_Archive.Cmd
                        SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(0).ToString.Replace("'", "''") + "','"
                        SQL_COMMAND = SQLConnector_Archive.Cmd
                        ' TSTMP is rewritten to whole seconds, as in MANUAL_LOG.
                        SQL_COMMAND.CommandText &= Format(Cmn_NonSQL.Return_Date(SQLConnector.Rdr.Item(1).ToString + ""), "yyyy-MM-dd HH:mm:ss") + "','"
                        SQL_COMMAND = SQLConnector_Archive.Cmd
                        SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(2).ToString.Replace("'", "''") + "','"
                        SQL_COMMAND = SQLConnector_Archive.Cmd
                        SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(3).ToString.Replace("'", "''") + "',"
                        SQL_COMMAND = SQLConnector_Archive.Cmd
                        ' CHANGE_ID goes in unquoted, and its value is copied unchanged so the
                        ' archived details still match.
                        SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(4).ToString + ")"

                        Try
                            SQLConnector_Archive.Cmd.ExecuteNonQuery()
                            LOADED_NBROWS = LOADED_NBROWS + 1
                        Catch ex As Exception
                            RaiseEvent Archive_Task_Debug("Error : " & SQLConnector_Archive.Cmd.CommandText & vbNewLine & ex.Message)
                            Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector_Archive.Cmd.CommandText, ex.Message)
                            Proceed = False
                            To_Proceed = False
                        End Try

                        RaiseEvent Task_Progress(LOADED_NBROWS, ARC_CfgLog_NB_Rows)

                    Loop
                    End If

                    If SQLConnector.Rdr IsNot Nothing Then
                        SQLConnector.Rdr.Close()
                    End If

                    ' A failed copy is rolled back, not left open: an open transaction would turn the
                    ' details' commit below into a no-op while their source rows are still deleted.
                    If To_Proceed Then SQLConnector_Archive.Trx.Commit() Else SQLConnector_Archive.Trx.Rollback()


                    If To_Proceed Then
                        SQLConnector.Cmd.CommandText = "DELETE FROM CFG_LOG WHERE CHANGE_ID < " & MAX_CFG_SEQ.ToString
                        Try
                            ' Plain assignment starts the config phase's delete total from
                            ' CFG_LOG, and the detail deletions add to it.
                            DELETED_NBROWS = SQLConnector.Cmd.ExecuteNonQuery
                        Catch ex As Exception
                            RaiseEvent Archive_Task_Debug("Error : " & SQLConnector.Cmd.CommandText & vbNewLine & ex.Message)
                            Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector.Cmd.CommandText, ex.Message)
                            Proceed = False
                        End Try
                    End If


                    Try
                        SQLConnector_Archive.Trx = SQLConnector_Archive.Conn.BeginTransaction
                        SQLConnector_Archive.Cmd.Transaction = SQLConnector_Archive.Trx
                    Catch ex As Exception
                        RaiseEvent Archive_Task_Debug("Unable to Start DB Transaction on Archive.  " & ex.Message)
                        Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector_Archive.Cmd.CommandText, ex.Message)
                        Proceed = False
                        GoTo No_Commit
                    End Try

                    'COMPONENT,  SUB_COMPONENT, OLD_VALUE,  NEW_VALUE, FIELD, CHANGE_ID, SUB_CHANGE_ID
                    Try
                        To_Proceed = True
                        SQLConnector.Cmd.CommandText = "SELECT COMPONENT, SUB_COMPONENT, OLD_VALUE, NEW_VALUE, FIELD, CHANGE_ID, SUB_CHANGE_ID FROM CFG_LOG_DETAILS WHERE CHANGE_ID < " & MAX_CFG_SEQ.ToString
                        SQLConnector.Rdr = SQLConnector.Cmd.ExecuteReader
                    Catch ex As Exception
                        RaiseEvent Archive_Task_Debug("Error : " & SQLConnector.Cmd.CommandText & vbNewLine & ex.Message)
                        Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector.Cmd.CommandText, ex.Message)
                        Proceed = False
                        To_Proceed = False
                    End Try

                    If To_Proceed Then
                    Do While SQLConnector.Rdr.Read

                        ' The INSERT lists the seven columns in the same order as the SELECT, with
                        ' SUB_CHANGE_ID last.
                        SQLConnector_Archive.Cmd.CommandText = "INSERT INTO CFG_LOG_DETAILS (COMPONENT, SUB_COMPONENT, OLD_VALUE, NEW_VALUE, FIELD, CHANGE_ID, SUB_CHANGE_ID ) "
                        SQLConnector_Archive.Cmd.CommandText = SQLConnector_Archive.Cmd.CommandText + " VALUES('"
                        SQL_COMMAND = SQLConnector_Archive.Cmd
                        SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(0).ToString.Replace("'", "''") + "','"
                        SQL_COMMAND = SQLConnector_Archive.Cmd
                        SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(1).ToString.Replace("'", "''") + "','"
                        SQL_COMMAND = SQLConnector_Archive.Cmd
                        SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(2).ToString.Replace("'", "''") + "','"
                        SQL_COMMAND = SQLConnector_Archive.Cmd
                        SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(3).ToString.Replace("'", "''") + "','"
                        SQL_COMMAND = SQLConnector_Archive.Cmd
                        SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(4).ToString.Replace("'", "''") + "',"
                        SQL_COMMAND = SQLConnector_Archive.Cmd
                        ' CHANGE_ID and SUB_CHANGE_ID are the two unquoted values. The five text
                        ' values before them are quoted with their quotes doubled.
                        SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(5).ToString + ","
                        SQL_COMMAND = SQLConnector_Archive.Cmd
                        SQL_COMMAND.CommandText &= SQLConnector.Rdr.Item(6).ToString + ")"

                        Try
                            SQLConnector_Archive.Cmd.ExecuteNonQuery()

                            LOADED_NBROWS = LOADED_NBROWS + 1
                        Catch ex As Exception
                            RaiseEvent Archive_Task_Debug("Error : " & SQLConnector_Archive.Cmd.CommandText & vbNewLine & ex.Message)
                            Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector_Archive.Cmd.CommandText, ex.Message)
                            Proceed = False
                            To_Proceed = False
                        End Try

                        RaiseEvent Task_Progress(LOADED_NBROWS, ARC_CfgLog_NB_Rows)

                    Loop
                    End If
                    If SQLConnector.Rdr IsNot Nothing Then
                        SQLConnector.Rdr.Close()
                    End If
                    If To_Proceed Then SQLConnector_Archive.Trx.Commit() Else SQLConnector_Archive.Trx.Rollback()


                    If To_Proceed Then
                        SQLConnector.Cmd.CommandText = "DELETE FROM CFG_LOG_DETAILS WHERE CHANGE_ID < " & MAX_CFG_SEQ.ToString
                        Try
                            DELETED_NBROWS = DELETED_NBROWS + SQLConnector.Cmd.ExecuteNonQuery
                        Catch ex As Exception
                            RaiseEvent Archive_Task_Debug("Error : " & SQLConnector.Cmd.CommandText & vbNewLine & ex.Message)
                            Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector.Cmd.CommandText, ex.Message)
                            Proceed = False
                        End Try
                    End If

                End If

                ' LOADED_NBROWS and DELETED_NBROWS were reset before the config phase, so these
                ' lines report config log and detail rows only. When MAX_CFG_SEQ is not above
                ' zero, both read 0.
                RaiseEvent Archive_Task_Debug("   ...." + LOADED_NBROWS.ToString + " Rows Archived from CONFIG LOGS")
                RaiseEvent Archive_Task_Debug("   ...." + DELETED_NBROWS.ToString + " Rows Deleted from CONFIG LOGS")

                ' Roots whose FILENAME no longer appears in HISTORY are deleted without being
                ' archived. If HISTORY holds any NULL FILENAME, NOT IN never matches and nothing
                ' is deleted.
                SQLConnector.Cmd.CommandText = "DELETE FROM HIST_FILEDATA_ROOT WHERE FILENAME NOT IN ( SELECT FILENAME FROM HISTORY )"
                Try
                    ' This runs after every move and outside any new transaction. Its count
                    ' replaces DELETED_NBROWS, and neither cleanup count is reported afterwards.
                    DELETED_NBROWS = SQLConnector.Cmd.ExecuteNonQuery
                Catch ex As Exception
                    RaiseEvent Archive_Task_Debug("Error : " & SQLConnector.Cmd.CommandText & vbNewLine & ex.Message)
                    Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector.Cmd.CommandText, ex.Message)
                    Proceed = False
                End Try


                ' This runs after the root cleanup so that data rows of the roots just removed are
                ' caught too. A NULL FILE_SEQ in the roots makes NOT IN match nothing, just as
                ' above.
                SQLConnector.Cmd.CommandText = "DELETE FROM HIST_FILEDATA WHERE FILE_SEQ NOT IN ( SELECT FILE_SEQ FROM HIST_FILEDATA_ROOT )"
                Try
                    DELETED_NBROWS = SQLConnector.Cmd.ExecuteNonQuery
                Catch ex As Exception
                    RaiseEvent Archive_Task_Debug("Error : " & SQLConnector.Cmd.CommandText & vbNewLine & ex.Message)
                    Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, SQLConnector.Cmd.CommandText, ex.Message)
                    Proceed = False
                End Try

            End If

' This point is reached both by falling through and by the GoTo when a transaction could not be
' started.
No_Commit:
            ' VACUUM runs only on the history connection, and only when the running application's
            ' major version number is below 10. The archive file is not vacuumed here.
            If My.Application.Info.Version.Major < 10 Then

                ' VACUUM rewrites the whole database file to give back the space freed by the
                ' deletes. It needs free disk space of about the database's size. SQLite refuses
                ' VACUUM while a transaction is open, and any failure is ignored here.
                SQLConnector.Cmd.CommandText = "VACUUM"
                Try
                    SQLConnector.Cmd.ExecuteNonQuery()
                Catch ex As Exception

                End Try

            End If


            ' These closes run only when both connections opened. On every other path the
            ' connectors are left to the Dispose calls in Finally.
            SQLConnector.Conn.Close()
            SQLConnector_Archive.Conn.Close()

        End If

        ' The completion message is raised on every path that leaves the open-connection block
        ' normally, including the GoTo paths and the case where a connection failed to open.
        RaiseEvent Archive_Task_Debug(" ---- MOVE TO ARCHIVE COMPLETED  on Port " + PortNo.ToString + "----")

        ' "ARCHIVE ERRORS" holds "True" when any step set Proceed to False. It is also written
        ' when the connections could not be opened; Proceed is then still True, so "False" is
        ' saved.
        Save_Common_Config_Element("ARCHIVE ERRORS", (Not Proceed).ToString, 0, "Y", "", False, PortNo)

        Finally
            ' Dispose closes any open reader and both connections.
            SQLConnector.Dispose()
            SQLConnector_Archive.Dispose()
        End Try

    End Sub


End Class
