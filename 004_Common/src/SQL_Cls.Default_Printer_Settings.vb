' Consolidates per-configuration printer offsets and tray choices in the local SQLite
' configuration database into single default rows, then collapses exact duplicate rows.
' Create_Default_Printer_Settings sorts a port's standard configuration numbers into four SQL IN
' lists by 32-day labelling and compression. It then ranks each item's values in LCL_CONFIG by how
' many configurations share them. The first, most shared value per item is queued as an INSERT
' with CONFIG_NO -1. After every query is read, the per-configuration rows are deleted and the
' queued rows inserted in two transactions. This consolidation runs only while no '0_OFFSET_NAME'
' row exists, while duplicate removal runs on every call where the connection opens.
Imports System.Data.SQLite
Imports Microsoft.Win32.TaskScheduler
Imports Common.RegWork
Imports Common.SharedVariables

Partial Public Class SQL_Cls
    Implements IDisposable

    ''' <summary>
    ''' Builds the default rows from the configurations on PortNo and removes duplicate rows; the
    ''' outcome is only the database changes, as nothing is returned.
    ''' </summary>
    Public Sub Create_Default_Printer_Settings(Optional ByVal PortNo As Integer = -1)
        ' -1 selects the port from MySQL_Auth; this port then goes to every configuration lookup
        ' and to the connection opener, so all reads and writes target the same port's data.
        If PortNo = -1 Then PortNo = MySQL_Auth.Port

        ' Holds the connection, command, reader and transaction that every query below reuses.
        Dim SQLite_Ref As New SQLite_Connectors(1)
        ' Printer_Offsets only records which items have already taken a value; the chosen values
        ' persist solely through the INSERT strings queued in Deletes.
        Dim Printer_Offsets As Non_SQL.Printer_OffSets_Struc = Reset_Printer_Offsets()
        Dim Config_Struc As Non_SQL.Full_Config_Struc

        ' Fills Config_Struc for this port; only its Std list is read below.
        Exec_Load_Config(Config_Struc, True, True, False, False, PortNo)

        ' Each list starts as '(' and gains 'n,' per configuration, becoming e.g. '(3,7)' after
        ' the trim below; a list with no configurations ends as '()', length 2, which is what the
        ' later '<= 2' and '> 2' tests detect.
        Dim Std_Str_Comp As String = "("
        Dim Days32_Comp As String = "("
        Dim Std_Str_NoComp As String = "("
        Dim Days32_Non_Comp As String = "("
        Dim Config_No As Integer
        ' Deletes collects INSERT statements that run only after the matching rows are removed;
        ' Dup_List collects the DELETE statements used for duplicate removal.
        Dim Deletes As List(Of String)
        Dim Dup_List As List(Of String)

        ' Sorts each standard configuration's number by its 32-day flag, then its compression
        ' flag, e.g. a compressed 32-day configuration numbered 4 goes into Days32_Comp.
        For r = 0 To Config_Struc.Std.Count - 1
            Config_No = Get_Config_No_From_Config_Name(Config_Struc.Std.Item(r).Config_Name, PortNo)
            If Config_Struc.Std.Item(r).Label_32_Days Then
                If Config_Struc.Std.Item(r).Compressed Then
                    Days32_Comp = Days32_Comp & Config_No.ToString & ","
                Else
                    Days32_Non_Comp = Days32_Non_Comp & Config_No.ToString & ","
                End If
            Else
                If Config_Struc.Std.Item(r).Compressed Then
                    Std_Str_Comp = Std_Str_Comp & Config_No.ToString & ","
                Else
                    Std_Str_NoComp = Std_Str_NoComp & Config_No.ToString & ","
                End If
            End If
        Next

        ' TrimEnd drops the trailing comma the loop leaves, so '(3,7,' becomes '(3,7)', and an
        ' empty '(' becomes '()'.
        Days32_Comp = Days32_Comp.TrimEnd(","c) & ")"
        Std_Str_Comp = Std_Str_Comp.TrimEnd(","c) & ")"
        Days32_Non_Comp = Days32_Non_Comp.TrimEnd(","c) & ")"
        Std_Str_NoComp = Std_Str_NoComp.TrimEnd(","c) & ")"

        ' Empty strings and -1 mark each tray and offset as not yet chosen; each reader below
        ' fills a field only while it still holds its marker, so the first row read for an item
        ' wins.
        Printer_Offsets.Color_Tray = ""
        Printer_Offsets.Prn_Tray = ""
        Printer_Offsets.Plain_Tray = ""
        Printer_Offsets.Yellow_Blue_Tray = ""
        Printer_Offsets.Days_8_White_Tray = ""
        Printer_Offsets.Days_8_Blue_Tray = ""
        Printer_Offsets.Days_8_Orange_Tray = ""
        Printer_Offsets.Days_8_Color_Tray = ""
        Printer_Offsets.Days_8_Yellow_Tray = ""
        Printer_Offsets.Days_8_YB_Tray = ""

        Printer_Offsets.Rpt_Offset_Down = -1
        Printer_Offsets.Rpt_Offset_Right = -1
        Printer_Offsets.Offset_Down = -1
        Printer_Offsets.Offset_Down32 = -1
        Printer_Offsets.Offset_Right = -1
        Printer_Offsets.Offset_Right32 = -1
        Deletes = New List(Of String)

        ' If the local configuration database for this port does not open, nothing below runs and
        ' no rows change.
        If OpenConnection_Port(SQLite_Ref.Conn, Local_Config_DataBase, PortNo) Then

            SQLite_Ref.Cmd.CommandText &= " SELECT COUNT(*) FROM LCL_CONFIG WHERE ITEM = '0_OFFSET_NAME'"

            ' A count of zero means consolidation has not yet run on this database.
            If CInt(SQLite_Ref.Cmd.ExecuteScalar()) = 0 Then
                ' Inserting the marker first makes every later call skip this whole consolidation
                ' block, even when the queries below find nothing to write.
                SQLite_Ref.Cmd.CommandText = "INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) " &
                                             " VALUES ('0_OFFSET_NAME','Default',0,'N',-1)"
                SQLite_Ref.Cmd.ExecuteNonQuery()

                ' Groups identical values per item and counts them; ORDER BY 4 DESC puts the value
                ' shared by the most configurations first, e.g. OFFSETDOWN 10 in three
                ' configurations is read before OFFSETDOWN 12 in one, so 10 is chosen. Ties come
                ' back in whatever order SQLite returns them.
                SQLite_Ref.Cmd.CommandText = "SELECT VALUECHAR, VALUEINT, ITEM, COUNT(*) FROM LCL_CONFIG WHERE ITEM IN "
                SQLite_Ref.Cmd.CommandText &= " ('OFFSETDOWN','OFFSETRIGHT','COLORTRAY','PRNTRAY','PLAIN TRAY','YELLOW BLUE TRAY','MAR_OFFSET','MAR OFFSET RIGHT')"

                ' Restricts the ranking to the standard, non-32-day configurations, compressed and
                ' uncompressed together.
                If Std_Str_Comp.Trim.Length > 0 And Std_Str_NoComp.Trim.Length > 0 Then
                    SQLite_Ref.Cmd.CommandText &= " AND (CONFIG_NO IN " & Std_Str_Comp &
                                                " OR CONFIG_NO IN " & Std_Str_NoComp & ")"
                ElseIf Std_Str_NoComp.Trim.Length > 0 Then
                    SQLite_Ref.Cmd.CommandText &= " AND (CONFIG_NO IN " & Std_Str_NoComp & ")"
                ElseIf Std_Str_Comp.Trim.Length > 0 Then
                    SQLite_Ref.Cmd.CommandText &= " AND (CONFIG_NO IN " & Std_Str_Comp & ")"
                End If

                SQLite_Ref.Cmd.CommandText &= " GROUP BY ITEM, VALUECHAR, VALUEINT "
                SQLite_Ref.Cmd.CommandText &= " ORDER BY 4 DESC"

                SQLite_Ref.Rdr = SQLite_Ref.Cmd.ExecuteReader

                Do While SQLite_Ref.Rdr.Read
                    ' Column 2 is ITEM, column 1 is VALUEINT and column 0 is VALUECHAR; offsets
                    ' take VALUEINT while trays take VALUECHAR.
                    Select Case SQLite_Ref.Rdr(2)
                        Case "OFFSETDOWN"
                            If Printer_Offsets.Offset_Down = -1 Then
                                Printer_Offsets.Offset_Down = SQLite_Ref.Rdr(1)
                                ' The queued row stores the chosen number as text in VALUECHAR,
                                ' with VALUEINT 0, KEEP 'N' and CONFIG_NO -1, so it is a default
                                ' not tied to any one configuration.
                                Deletes.Add("INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) " &
                                            " VALUES ('" & SQLite_Ref.Rdr(2) & "','" & SQLite_Ref.Rdr(1).ToString & "',0,'N',-1)")
                            End If
                        Case "OFFSETRIGHT"
                            If Printer_Offsets.Offset_Right = -1 Then
                                Printer_Offsets.Offset_Right = SQLite_Ref.Rdr(1)
                                Deletes.Add("INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) " &
                                            " VALUES ('" & SQLite_Ref.Rdr(2) & "','" & SQLite_Ref.Rdr(1).ToString & "',0,'N',-1)")
                            End If
                        Case "COLORTRAY"
                            If Printer_Offsets.Color_Tray = "" Then
                                Printer_Offsets.Color_Tray = SQLite_Ref.Rdr(0)
                                ' Tray names are text, so each single quote is doubled to keep the
                                ' built SQL literal intact.
                                Deletes.Add("INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) " &
                                            " VALUES ('" & SQLite_Ref.Rdr(2) & "','" & SQLite_Ref.Rdr(0).ToString.Replace("'", "''") & "',0,'N',-1)")
                            End If
                        Case "PRNTRAY"
                            If Printer_Offsets.Prn_Tray = "" Then
                                Printer_Offsets.Prn_Tray = SQLite_Ref.Rdr(0)
                                Deletes.Add("INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) " &
                                            " VALUES ('" & SQLite_Ref.Rdr(2) & "','" & SQLite_Ref.Rdr(0).ToString.Replace("'", "''") & "',0,'N',-1)")
                            End If
                        Case "PLAIN TRAY"
                            If Printer_Offsets.Plain_Tray = "" Then
                                Printer_Offsets.Plain_Tray = SQLite_Ref.Rdr(0)
                                Deletes.Add("INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) " &
                                            " VALUES ('" & SQLite_Ref.Rdr(2) & "','" & SQLite_Ref.Rdr(0).ToString.Replace("'", "''") & "',0,'N',-1)")
                            End If
                        Case "YELLOW BLUE TRAY"
                            ' When compressed standard configurations exist, so the list is longer
                            ' than '()', the yellow-blue tray is skipped here and comes from the
                            ' compressed-only query below.
                            If Std_Str_Comp.Trim.Length <= 2 Then
                                If Printer_Offsets.Yellow_Blue_Tray = "" Then
                                    Printer_Offsets.Yellow_Blue_Tray = SQLite_Ref.Rdr(0)
                                    Deletes.Add("INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) " &
                                                " VALUES ('" & SQLite_Ref.Rdr(2) & "','" & SQLite_Ref.Rdr(0).ToString.Replace("'", "''") & "',0,'N',-1)")
                                End If
                            End If
                        Case "MAR_OFFSET"
                            If Printer_Offsets.Rpt_Offset_Down = -1 Then
                                Printer_Offsets.Rpt_Offset_Down = SQLite_Ref.Rdr(1)
                                Deletes.Add("INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) " &
                                            " VALUES ('" & SQLite_Ref.Rdr(2) & "','" & SQLite_Ref.Rdr(1).ToString & "',0,'N',-1)")
                            End If
                        Case "MAR OFFSET RIGHT"
                            If Printer_Offsets.Rpt_Offset_Right = -1 Then
                                Printer_Offsets.Rpt_Offset_Right = SQLite_Ref.Rdr(1)
                                Deletes.Add("INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) " &
                                            " VALUES ('" & SQLite_Ref.Rdr(2) & "','" & SQLite_Ref.Rdr(1).ToString & "',0,'N',-1)")
                            End If
                    End Select
                Loop

                ' The reader is closed before the shared command runs its next statement.
                If SQLite_Ref.Rdr IsNot Nothing Then SQLite_Ref.Rdr.Close()

                ' Ranks yellow-blue tray values among the compressed standard configurations only,
                ' so when any exist the default follows them.
                If Std_Str_Comp.Trim.Length > 2 Then
                    SQLite_Ref.Cmd.CommandText = "SELECT VALUECHAR, VALUEINT, ITEM, COUNT(*) FROM LCL_CONFIG WHERE ITEM IN "
                    SQLite_Ref.Cmd.CommandText &= " ('YELLOW BLUE TRAY')"
                    SQLite_Ref.Cmd.CommandText &= " AND CONFIG_NO IN " & Std_Str_Comp

                    ' This grouping leaves out VALUEINT, so rows that differ only in VALUEINT are
                    ' counted together.
                    SQLite_Ref.Cmd.CommandText &= " GROUP BY ITEM, VALUECHAR "
                    SQLite_Ref.Cmd.CommandText &= " ORDER BY 4 DESC"

                    SQLite_Ref.Rdr = SQLite_Ref.Cmd.ExecuteReader

                    Do While SQLite_Ref.Rdr.Read
                        Select Case SQLite_Ref.Rdr(2)
                            Case "YELLOW BLUE TRAY"
                                If Printer_Offsets.Yellow_Blue_Tray = "" Then
                                    Printer_Offsets.Yellow_Blue_Tray = SQLite_Ref.Rdr(0)
                                    Deletes.Add("INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) " &
                                                " VALUES ('" & SQLite_Ref.Rdr(2) & "','" & SQLite_Ref.Rdr(0).ToString.Replace("'", "''") & "',0,'N',-1)")
                                End If
                        End Select
                    Loop
                    If SQLite_Ref.Rdr IsNot Nothing Then SQLite_Ref.Rdr.Close()
                End If

                ' The same ranking for 32-day configurations; CONFIG_NO is selected too, which
                ' makes the count the fifth column, hence ORDER BY 5.
                SQLite_Ref.Cmd.CommandText = "SELECT VALUECHAR, VALUEINT, ITEM, CONFIG_NO, COUNT(*) FROM LCL_CONFIG WHERE ITEM IN "
                SQLite_Ref.Cmd.CommandText &= " ('OFFSETDOWN','OFFSETRIGHT','8-DAY ORANGE TRAY','8-DAY BLUE TRAY',"
                SQLite_Ref.Cmd.CommandText &= "'8-DAY COLOR TRAY','8-DAY YB TRAY','8-DAY WHITE TRAY','8-DAY YELLOW TRAY')"
                SQLite_Ref.Cmd.CommandText &= " AND (CONFIG_NO IN " & Days32_Comp &
                            " OR CONFIG_NO IN " & Days32_Non_Comp & ")"

                SQLite_Ref.Cmd.CommandText &= " GROUP BY ITEM, VALUECHAR, VALUEINT "
                SQLite_Ref.Cmd.CommandText &= " ORDER BY 5 DESC"

                SQLite_Ref.Rdr = SQLite_Ref.Cmd.ExecuteReader

                Do While SQLite_Ref.Rdr.Read
                    Select Case SQLite_Ref.Rdr(2)
                        Case "OFFSETDOWN"
                            ' 32-day offsets are queued under OFFSETDOWN32 and OFFSETRIGHT32, so
                            ' they do not collide with the standard OFFSETDOWN and OFFSETRIGHT
                            ' defaults queued earlier.
                            If Printer_Offsets.Offset_Down32 = -1 Then
                                Printer_Offsets.Offset_Down32 = SQLite_Ref.Rdr(1)
                                Deletes.Add("INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) " &
                                            " VALUES ('OFFSETDOWN32','" & SQLite_Ref.Rdr(1).ToString & "',0,'N',-1)")
                            End If
                        Case "OFFSETRIGHT"
                            If Printer_Offsets.Offset_Right32 = -1 Then
                                Printer_Offsets.Offset_Right32 = SQLite_Ref.Rdr(1)
                                Deletes.Add("INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) " &
                                            " VALUES ('OFFSETRIGHT32','" & SQLite_Ref.Rdr(1).ToString & "',0,'N',-1)")
                            End If
                        ' White and color trays are taken from all 32-day configurations at once;
                        ' the blue, orange, yellow and YB trays test Days32_Comp first.
                        Case "8-DAY WHITE TRAY"
                            If Printer_Offsets.Days_8_White_Tray = "" Then
                                Printer_Offsets.Days_8_White_Tray = SQLite_Ref.Rdr(0)
                                Deletes.Add("INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) " &
                                            " VALUES ('" & SQLite_Ref.Rdr(2) & "','" & SQLite_Ref.Rdr(0).ToString.Replace("'", "''") & "',0,'N',-1)")
                            End If
                        Case "8-DAY BLUE TRAY"
                            ' '()' means there are no compressed 32-day configurations, so this
                            ' query supplies the tray; otherwise the compressed-only query below
                            ' does.
                            If Days32_Comp.Trim.Length <= 2 Then
                                If Printer_Offsets.Days_8_Blue_Tray = "" Then
                                    Printer_Offsets.Days_8_Blue_Tray = SQLite_Ref.Rdr(0)
                                    Deletes.Add("INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) " &
                                                " VALUES ('" & SQLite_Ref.Rdr(2) & "','" & SQLite_Ref.Rdr(0).ToString.Replace("'", "''") & "',0,'N',-1)")
                                End If
                            End If
                        Case "8-DAY ORANGE TRAY"
                            If Days32_Comp.Trim.Length <= 2 Then
                                If Printer_Offsets.Days_8_Orange_Tray = "" Then
                                    Printer_Offsets.Days_8_Orange_Tray = SQLite_Ref.Rdr(0)
                                    Deletes.Add("INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) " &
                                                " VALUES ('" & SQLite_Ref.Rdr(2) & "','" & SQLite_Ref.Rdr(0).ToString.Replace("'", "''") & "',0,'N',-1)")
                                End If
                            End If
                        Case "8-DAY YELLOW TRAY"
                            If Days32_Comp.Trim.Length <= 2 Then
                                If Printer_Offsets.Days_8_Yellow_Tray = "" Then
                                    Printer_Offsets.Days_8_Yellow_Tray = SQLite_Ref.Rdr(0)
                                    Deletes.Add("INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) " &
                                                " VALUES ('" & SQLite_Ref.Rdr(2) & "','" & SQLite_Ref.Rdr(0).ToString.Replace("'", "''") & "',0,'N',-1)")
                                End If
                            End If
                        Case "8-DAY COLOR TRAY"
                            If Printer_Offsets.Days_8_Color_Tray = "" Then
                                Printer_Offsets.Days_8_Color_Tray = SQLite_Ref.Rdr(0)
                                Deletes.Add("INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) " &
                                            " VALUES ('" & SQLite_Ref.Rdr(2) & "','" & SQLite_Ref.Rdr(0).ToString.Replace("'", "''") & "',0,'N',-1)")
                            End If
                        Case "8-DAY YB TRAY"
                            If Days32_Comp.Trim.Length <= 2 Then
                                If Printer_Offsets.Days_8_YB_Tray = "" Then
                                    Printer_Offsets.Days_8_YB_Tray = SQLite_Ref.Rdr(0)
                                    Deletes.Add("INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) " &
                                                " VALUES ('" & SQLite_Ref.Rdr(2) & "','" & SQLite_Ref.Rdr(0).ToString.Replace("'", "''") & "',0,'N',-1)")
                                End If
                            End If
                    End Select
                Loop

                If SQLite_Ref.Rdr IsNot Nothing Then SQLite_Ref.Rdr.Close()

                ' Ranks the four deferred trays, and white if still unset, among compressed 32-day
                ' configurations only; the color tray is absent from this item list, so it keeps
                ' the value from the combined query.
                If Days32_Comp.Trim.Length > 2 Then
                    SQLite_Ref.Cmd.CommandText = "SELECT VALUECHAR, VALUEINT, ITEM, CONFIG_NO, COUNT(*) FROM LCL_CONFIG WHERE ITEM IN "
                    SQLite_Ref.Cmd.CommandText &= " ('8-DAY ORANGE TRAY','8-DAY BLUE TRAY','8-DAY YB TRAY','8-DAY WHITE TRAY','8-DAY YELLOW TRAY')"
                    SQLite_Ref.Cmd.CommandText &= " AND CONFIG_NO IN " & Days32_Comp

                    SQLite_Ref.Cmd.CommandText &= " GROUP BY ITEM, VALUECHAR "
                    SQLite_Ref.Cmd.CommandText &= " ORDER BY 5 DESC"

                    SQLite_Ref.Rdr = SQLite_Ref.Cmd.ExecuteReader

                    Do While SQLite_Ref.Rdr.Read
                        Select Case SQLite_Ref.Rdr(2)
                            Case "8-DAY WHITE TRAY"
                                If Printer_Offsets.Days_8_White_Tray = "" Then
                                    Printer_Offsets.Days_8_White_Tray = SQLite_Ref.Rdr(0)
                                    Deletes.Add("INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) " &
                                                " VALUES ('" & SQLite_Ref.Rdr(2) & "','" & SQLite_Ref.Rdr(0).ToString.Replace("'", "''") & "',0,'N',-1)")
                                End If
                            Case "8-DAY BLUE TRAY"
                                If Printer_Offsets.Days_8_Blue_Tray = "" Then
                                    Printer_Offsets.Days_8_Blue_Tray = SQLite_Ref.Rdr(0)
                                    Deletes.Add("INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) " &
                                                " VALUES ('" & SQLite_Ref.Rdr(2) & "','" & SQLite_Ref.Rdr(0).ToString.Replace("'", "''") & "',0,'N',-1)")
                                End If
                            Case "8-DAY ORANGE TRAY"
                                If Printer_Offsets.Days_8_Orange_Tray = "" Then
                                    Printer_Offsets.Days_8_Orange_Tray = SQLite_Ref.Rdr(0)
                                    Deletes.Add("INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) " &
                                                " VALUES ('" & SQLite_Ref.Rdr(2) & "','" & SQLite_Ref.Rdr(0).ToString.Replace("'", "''") & "',0,'N',-1)")
                                End If
                            Case "8-DAY YELLOW TRAY"
                                If Printer_Offsets.Days_8_Yellow_Tray = "" Then
                                    Printer_Offsets.Days_8_Yellow_Tray = SQLite_Ref.Rdr(0)
                                    Deletes.Add("INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) " &
                                                " VALUES ('" & SQLite_Ref.Rdr(2) & "','" & SQLite_Ref.Rdr(0).ToString.Replace("'", "''") & "',0,'N',-1)")
                                End If
                            Case "8-DAY YB TRAY"
                                If Printer_Offsets.Days_8_YB_Tray = "" Then
                                    Printer_Offsets.Days_8_YB_Tray = SQLite_Ref.Rdr(0)
                                    Deletes.Add("INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) " &
                                                " VALUES ('" & SQLite_Ref.Rdr(2) & "','" & SQLite_Ref.Rdr(0).ToString.Replace("'", "''") & "',0,'N',-1)")
                                End If
                        End Select
                    Loop
                    If SQLite_Ref.Rdr IsNot Nothing Then SQLite_Ref.Rdr.Close()
                End If

                ' Removes every row of the consolidated items for all configurations, including
                ' any older CONFIG_NO -1 rows of those items; OFFSETDOWN32 and OFFSETRIGHT32 are
                ' not in this item list.
                If Deletes.Count > 0 Then

                    SQLite_Ref.Trx = SQLite_Ref.Conn.BeginTransaction
                    SQLite_Ref.Cmd.Transaction = SQLite_Ref.Trx

                    SQLite_Ref.Cmd.CommandText = "DELETE FROM LCL_CONFIG "
                    SQLite_Ref.Cmd.CommandText &= " where item in ('OFFSETDOWN','OFFSETRIGHT','COLORTRAY','PRNTRAY','PLAIN TRAY',"
                    SQLite_Ref.Cmd.CommandText &= "'YELLOW BLUE TRAY','8-DAY WHITE TRAY','8-DAY YELLOW TRAY','MAR_OFFSET','MAR OFFSET RIGHT',"
                    SQLite_Ref.Cmd.CommandText &= "'8-DAY ORANGE TRAY','8-DAY BLUE TRAY','8-DAY COLOR TRAY','8-DAY YB TRAY')"
                    SQLite_Ref.Cmd.ExecuteNonQuery()
                    SQLite_Ref.Trx.Commit()
                End If

                ' Runs only after the delete has committed, because the new -1 rows mostly reuse
                ' items in that delete list and would otherwise be removed along with the old
                ' rows.
                If Deletes.Count > 0 Then
                    SQLite_Ref.Trx = SQLite_Ref.Conn.BeginTransaction
                    SQLite_Ref.Cmd.Transaction = SQLite_Ref.Trx

                    ' Every queued INSERT runs in this second transaction and all of them commit
                    ' together.
                    For r = 0 To Deletes.Count - 1
                        SQLite_Ref.Cmd.CommandText = Deletes.Item(r)
                        SQLite_Ref.Cmd.ExecuteNonQuery()
                    Next
                    SQLite_Ref.Trx.Commit()
                End If

            End If

            '****************************************
            '* Delete Duplicates
            '****************************************

            Dup_List = New List(Of String)
            ' Deletes is reused for the single replacement rows; the consolidation inserts have
            ' already run by this point.
            Deletes.Clear()

            ' Finds each set of rows identical in VALUEINT, VALUECHAR, ITEM and CONFIG_NO; KEEP is
            ' not compared, so rows differing only in KEEP still count as duplicates.
            SQLite_Ref.Cmd.CommandText = " Select VALUEINT, VALUECHAR, ITEM, CONFIG_NO, COUNT(*) FROM LCL_CONFIG "
            SQLite_Ref.Cmd.CommandText &= " GROUP BY VALUEINT, VALUECHAR, ITEM, CONFIG_NO "
            SQLite_Ref.Cmd.CommandText &= " having count(*) > 1"


            SQLite_Ref.Rdr = SQLite_Ref.Cmd.ExecuteReader

            Do While SQLite_Ref.Rdr.Read
                ' One INSERT per duplicate group recreates a single copy with KEEP set to 'N',
                ' whatever KEEP the copies held.
                Deletes.Add("INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) " &
                            " VALUES ('" & SQLite_Ref.Rdr(2).ToString.Replace("'", "''") & "','" & SQLite_Ref.Rdr(1).ToString.Replace("'", "''") & "'," & SQLite_Ref.Rdr(0).ToString & ",'N'," & SQLite_Ref.Rdr(3).ToString & ")")
                ' The matching DELETE removes every copy in the group, e.g. three identical rows
                ' are removed and one is added back.
                Dup_List.Add("DELETE FROM LCL_CONFIG WHERE ITEM = '" & SQLite_Ref.Rdr(2).ToString.Replace("'", "''") & "' AND VALUECHAR = '" & SQLite_Ref.Rdr(1).ToString.Replace("'", "''") & "' AND VALUEINT = " & SQLite_Ref.Rdr(0).ToString & " AND CONFIG_NO = " & SQLite_Ref.Rdr(3).ToString)
            Loop

            If SQLite_Ref.Rdr IsNot Nothing Then SQLite_Ref.Rdr.Close()

            ' Both lists receive exactly one entry per duplicate group, so this count also equals
            ' the number of DELETE statements.
            If Deletes.Count > 0 Then
                SQLite_Ref.Trx = SQLite_Ref.Conn.BeginTransaction
                SQLite_Ref.Cmd.Transaction = SQLite_Ref.Trx

                ' All DELETEs run and commit before any replacement INSERT; reversing the order
                ' would let each DELETE remove its own replacement row too.
                For r = 0 To Dup_List.Count - 1
                    SQLite_Ref.Cmd.CommandText = Dup_List.Item(r)
                    SQLite_Ref.Cmd.ExecuteNonQuery()
                Next

                SQLite_Ref.Trx.Commit()

                ' VALUEINT and CONFIG_NO are written unquoted in these INSERTs, as numbers, while
                ' ITEM and VALUECHAR are quoted text.
                For r = 0 To Deletes.Count - 1
                    SQLite_Ref.Cmd.CommandText = Deletes.Item(r)
                    SQLite_Ref.Cmd.ExecuteNonQuery()
                Next
            End If

            ' The connection is closed only on this path, where it opened successfully.
            SQLite_Ref.Conn.Close()
        End If
        ' Dispose runs whether or not the connection opened.
        SQLite_Ref.Dispose()

    End Sub

End Class
