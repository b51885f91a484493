' Brings SQLite databases in line with the definitions kept in the local DDL database, and copies
' table data between databases. Most methods read rows from the DDL tables (DDL_DEF, TBNAME_CHG,
' COLNAME_CHG, CONVERSION) and then act on the target database: they compare primary keys, rename
' tables and columns, fill NULL columns with their defaults, or replace a table's rows from
' another database. Each method opens its own connectors and closes and disposes them before it
' returns. Failures are returned as message lists, which usually pass through
' Remove_Blank_Error_Entries, or are reported through Send_Error rather than thrown.
' Copy_Replace_Data_To_New_DB fills the class-level DDL_List and then relies on Build_Select,
' Get_Where_Clause and Build_Insert_Stmt.
Imports System.Data.SQLite

Partial Public Class SQL_Cls : Implements IDisposable

    ''' <summary>
    ''' Builds one list of primary keys from DDL_DEF and another from the live schema of DB. Any
    ''' table whose key in DDL_DEF is missing from the database, or differs from it, is passed to
    ''' SQLite_Set_Primary_Key, and the messages that call returns make up the result.
    ''' </summary>
    Public Function Validate_Sqlite_Primary_Key(ByVal DB As String) As List(Of String)

        Dim DDL_Conn As New SQLite_Connectors(1)
        Dim DBSL_Conn As New SQLite_Connectors(1)
        Dim Results As New List(Of String)
        Dim DDL_PK_List As New List(Of Non_SQL.Primary_Key_Struc)
        Dim DBSL_PK_List As New List(Of Non_SQL.Primary_Key_Struc)
        Dim PK_Rec As Non_SQL.Primary_Key_Struc
        Dim Current_TABLE As String = ""
        Dim PK_Fields As New List(Of String)


        ' Phase one collects the key columns per table from DDL_DEF. The ORDER BY groups the rows
        ' by table, which the change-of-table check below depends on.
        If OpenConnection_Local_UnEncrypted(DDL_Conn.Conn, DDL_DataBase) Then

            DDL_Conn.Cmd.CommandText = "SELECT COL_NAME, TB_NAME FROM DDL_DEF "
            DDL_Conn.Cmd.CommandText &= " WHERE DB_NAME=@DB_NAME AND ENGINE = 'SQLITE'"
            DDL_Conn.Cmd.CommandText &= " AND KEY = 'PRI' ORDER BY TB_NAME, COL_NAME"
            DDL_Conn.Cmd.Parameters.AddWithValue("@DB_NAME", DB)

            Try
                DDL_Conn.Rdr = DDL_Conn.Cmd.ExecuteReader
                Do While DDL_Conn.Rdr.Read

                    ' When the table name changes, the columns gathered so far belong to the
                    ' previous table. PK_Rec still holds that table's name because Tb_Name is only
                    ' set after this check. For example, rows (ID,ORDERS), (LINE,ORDERS),
                    ' (ID,USERS) flush ORDERS with [ID, LINE] when the USERS row arrives.
                    If DDL_Conn.Rdr(1).ToString() <> Current_TABLE AndAlso PK_Fields.Count > 0 Then

                        ' A fresh list is created before each Add, so records already in
                        ' DDL_PK_List keep their own field list while PK_Fields is cleared and
                        ' reused.
                        PK_Rec.Fields = New List(Of String)
                        PK_Rec.Fields.AddRange(PK_Fields)
                        PK_Fields.Clear()
                        DDL_PK_List.Add(PK_Rec)

                    End If
                    Current_TABLE = DDL_Conn.Rdr(1).ToString()
                    PK_Rec.Tb_Name = DDL_Conn.Rdr(1).ToString()
                    PK_Rec.DB_Name = DB
                    PK_Fields.Add(DDL_Conn.Rdr(0).ToString())

                Loop
                If DDL_Conn.Rdr IsNot Nothing Then DDL_Conn.Rdr.Close()

                ' The last table never sees a change of name inside the loop, so it is flushed
                ' here. In the example above this adds USERS with [ID]. If DDL_DEF had no rows,
                ' nothing is added.
                If PK_Fields.Count > 0 Then

                    PK_Rec.Fields = New List(Of String)
                    PK_Rec.Fields.AddRange(PK_Fields)
                    PK_Fields.Clear()
                    DDL_PK_List.Add(PK_Rec)

                End If
            Catch ex As Exception
                Results.Add("Cannot access DB_DDL Definition Table")
            End Try
            DDL_Conn.Conn.Close()
        End If

        ' Phase two parses each table's CREATE statement from sqlite_master in the target database
        ' itself.
        If OpenConnection2(DBSL_Conn.Conn, DB, False, True) Then
            DBSL_Conn.Cmd.CommandText = " SELECT SQL, name FROM SQLITE_MASTER WHERE type = 'table' ORDER BY NAME"
            Using WAL_Cmd As New SQLiteCommand("PRAGMA journal_mode=WAL;", DBSL_Conn.Conn)
                WAL_Cmd.ExecuteNonQuery()
            End Using
            Try
                DBSL_Conn.Rdr = DBSL_Conn.Cmd.ExecuteReader
                Do While DBSL_Conn.Rdr.Read

                    ' Only tables whose CREATE text mentions PRIMARY KEY enter DBSL_PK_List. A
                    ' table without a key is therefore treated as not found in the comparison
                    ' below.
                    If DBSL_Conn.Rdr(0).ToString.ToUpper.Contains("PRIMARY KEY") Then
                        PK_Rec.Tb_Name = DBSL_Conn.Rdr(1).ToString()
                        PK_Rec.DB_Name = DB
                        ' For a table-level key, everything after the first PRIMARY KEY is read as
                        ' the key list. For example, "CREATE TABLE T (A INT, B INT, PRIMARY KEY
                        ' (B, A))" leaves " (B, A))", which becomes "B" and "A" once the
                        ' parentheses are stripped. When the key is declared on a column, that
                        ' column's name is the key.
                        Dim DBSL_SQL As String = DBSL_Conn.Rdr(0).ToString.ToUpper
                        Dim Pos As Integer = DBSL_SQL.IndexOf("PRIMARY KEY")
                        If Pos > 0 Then
                            If DBSL_SQL.Substring(Pos + 11).TrimStart.StartsWith("(") Then
                                DBSL_SQL = DBSL_SQL.Substring(Pos + 11, DBSL_SQL.Length - Pos - 11)
                            Else
                                ' For a key declared on a column, the column definition starts
                                ' after the last comma or opening parenthesis before PRIMARY KEY.
                                ' For "CREATE TABLE T (ID INTEGER PRIMARY KEY, NAME TEXT)", the
                                ' '(' at index 15 gives Col_Start 16, the text "ID INTEGER" is cut
                                ' out, and its first token, ID, is kept.
                                Dim Col_Start As Integer = DBSL_SQL.LastIndexOfAny(New Char() {","c, "("c}, Pos) + 1
                                DBSL_SQL = DBSL_SQL.Substring(Col_Start, Pos - Col_Start).Trim.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf})(0)
                            End If
                            DBSL_SQL = DBSL_SQL.Replace("(", "").Replace(")", "")
                            PK_Rec.Fields = New List(Of String)
                            For Each Key_Field As String In Split(DBSL_SQL, ",")
                                PK_Rec.Fields.Add(Key_Field.Trim.ToUpper())
                            Next
                            ' The fields are sorted so they can be compared position by position
                            ' with the DDL list, which the query already ordered by COL_NAME.
                            PK_Rec.Fields.Sort()
                            DBSL_PK_List.Add(PK_Rec)
                        End If
                    End If
                Loop
                If DBSL_Conn.Rdr IsNot Nothing Then DBSL_Conn.Rdr.Close()
            Catch ex As Exception
                Results.Add("Cannot access DB_DDL Definition Table")
            End Try
            DBSL_Conn.Conn.Close()
        End If
        DBSL_Conn.Dispose() : DDL_Conn.Dispose()

        ' Each table in DDL_DEF is checked against every parsed table by trimmed, uppercased name.
        ' Tables that exist only in the database are never looked at.
        Dim All_Pkeys_List_Same As Boolean = True
        Dim Table_Found As Boolean = False
        For i As Integer = 0 To DDL_PK_List.Count - 1
            All_Pkeys_List_Same = True : Table_Found = False

            For j As Integer = 0 To DBSL_PK_List.Count - 1
                If DBSL_PK_List(j).Tb_Name.Trim.ToUpper = DDL_PK_List(i).Tb_Name.Trim.ToUpper Then
                    Table_Found = True
                    If DDL_PK_List(i).Fields.Count <> DBSL_PK_List(j).Fields.Count Then
                        All_Pkeys_List_Same = False
                    Else

                        For k As Integer = 0 To DDL_PK_List(i).Fields.Count - 1

                            ' Only the DDL side is trimmed and uppercased here, because the parsed
                            ' names were already trimmed and uppercased when they were added.
                            If DDL_PK_List(i).Fields(k).Trim.ToUpper <> DBSL_PK_List(j).Fields(k) Then
                                All_Pkeys_List_Same = False
                            End If
                        Next
                    End If
                End If
            Next
            ' A table that is missing from the parsed list, has a different number of key columns,
            ' or has any column that differs at the same position gets its key rebuilt from the
            ' DDL record.
            If Not (Table_Found) Or Not (All_Pkeys_List_Same) Then
                Results.AddRange(SQLite_Set_Primary_Key(DDL_PK_List(i)))
            End If
        Next


        Return Remove_Blank_Error_Entries(Results)

    End Function

    ''' <summary>
    ''' Uses the existence of both names to decide what to do. If only Old_Table exists, it is
    ''' renamed. If both exist, Old_Table is dropped and New_Table is kept. If Old_Table is gone,
    ''' nothing is done and an empty list is returned, so running the method again after a
    ''' successful rename has no effect.
    ''' </summary>
    Function SQLite_Rename_Table(ByVal DB As String, ByVal Old_Table As String, ByVal New_Table As String) As List(Of String)
        Dim Conn_SQLite As New SQLite_Connectors(1)
        Dim Results As New List(Of String)

        If SQLite_Table_Exists(DB, Old_Table) And Not SQLite_Table_Exists(DB, New_Table) Then

            If OpenConnection2(Conn_SQLite.Conn, DB, False, True) Then
                ' Table names are joined straight into the statement, because ALTER TABLE cannot
                ' take bound parameters for identifiers.
                Conn_SQLite.Cmd.CommandText = "ALTER TABLE " & Old_Table & " RENAME TO " & New_Table
                Try
                    Conn_SQLite.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Results.Add("Error Renaming SQLITE Table " & DB & "." & Old_Table & " to " & New_Table & " :  " & ex.Message)
                End Try
                Conn_SQLite.Conn.Close()
            Else
                Results.Add("Cannot open Database : " & DB)
            End If

        ElseIf SQLite_Table_Exists(DB, Old_Table) And SQLite_Table_Exists(DB, New_Table) Then

            If OpenConnection2(Conn_SQLite.Conn, DB, False, True) Then
                Conn_SQLite.Cmd.CommandText = "DROP TABLE " & Old_Table
                Try
                    Conn_SQLite.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Results.Add("Error dropping SQLITE Table " & DB & "." & Old_Table & " :  " & ex.Message)
                End Try
                Conn_SQLite.Conn.Close()
            Else
                Results.Add("Cannot open Database : " & DB)
            End If

        End If

        Conn_SQLite.Dispose()

        Return Remove_Blank_Error_Entries(Results)


    End Function

    ''' <summary>
    ''' Applies every table rename listed in TBNAME_CHG for DB by calling SQLite_Rename_Table for
    ''' each row. The reader on the DDL database stays open while each call opens its own connection
    ''' to DB.
    ''' </summary>
    Public Function SqLite_Rename_Tables(ByVal DB As String) As List(Of String)


        Dim Conn_SQL As New SQLite_Connectors(1)
        Dim Err_List As New List(Of String)

        Dim Results As New List(Of String)


        If OpenConnection_Local_UnEncrypted(Conn_SQL.Conn, DDL_DataBase) Then
            ' There is no ORDER BY, so renames run in the order SQLite returns the rows. A chain
            ' such as A to B followed by B to C depends on that order.
            Conn_SQL.Cmd.CommandText = "SELECT OLD_TB_NAME, NEW_TB_NAME FROM TBNAME_CHG"
            Conn_SQL.Cmd.CommandText &= " WHERE ENGINE = 'SQLITE' AND DB_NAME =@DB_NAME"
            Conn_SQL.Cmd.Parameters.AddWithValue("@DB_NAME", DB)

            Try

                Conn_SQL.Rdr = Conn_SQL.Cmd.ExecuteReader

                Do While Conn_SQL.Rdr.Read
                    Results.AddRange(SQLite_Rename_Table(DB, Conn_SQL.Rdr(0).ToString(), Conn_SQL.Rdr(1).ToString()))

                Loop
                If Conn_SQL.Rdr IsNot Nothing Then Conn_SQL.Rdr.Close()
            Catch ex As Exception
                Results.Add("Cannot access DB_DDL Definition Table")
            End Try
            Conn_SQL.Conn.Close()
        End If

        Conn_SQL.Dispose()
        Return Remove_Blank_Error_Entries(Results)

    End Function


    ''' <summary>
    ''' Applies every column rename listed in COLNAME_CHG for DB, one SQLite_Rename_Column call per
    ''' row, and gathers their messages.
    ''' </summary>
    Public Function Sqlite_Rename_Columns(ByVal DB As String) As List(Of String)


        Dim Conn_SQL As New SQLite_Connectors(1)
        Dim Err_List As New List(Of String)

        Dim Results As New List(Of String)


        If OpenConnection_Local_UnEncrypted(Conn_SQL.Conn, DDL_DataBase) Then

            Conn_SQL.Cmd.CommandText = "SELECT TB_NAME, OLD_COL_NAME, NEW_COL_NAME From COLNAME_CHG"
            Conn_SQL.Cmd.CommandText &= " WHERE ENGINE = 'SQLITE' AND DB_NAME =@DB_NAME"
            Conn_SQL.Cmd.Parameters.AddWithValue("@DB_NAME", DB)
            Try

                Conn_SQL.Rdr = Conn_SQL.Cmd.ExecuteReader

                Do While Conn_SQL.Rdr.Read

                    Results.AddRange(SQLite_Rename_Column(DB, Conn_SQL.Rdr(0).ToString(), Conn_SQL.Rdr(1).ToString(), Conn_SQL.Rdr(2).ToString()))

                Loop
                If Conn_SQL.Rdr IsNot Nothing Then Conn_SQL.Rdr.Close()
            Catch ex As Exception
                Results.Add("Cannot access DB_DDL Definition Table")
            End Try
            Conn_SQL.Conn.Close()
        End If
        Conn_SQL.Dispose()
        Return Remove_Blank_Error_Entries(Results)

    End Function


    ''' <summary>
    ''' Renames one column with ALTER TABLE ... RENAME COLUMN, but only when the old name appears in
    ''' the table's CREATE text and the new name does not. Unlike the other methods, it returns
    ''' Results without filtering blank entries.
    ''' </summary>
    Function SQLite_Rename_Column(ByVal DB As String, ByVal Table As String, ByVal Old_Field As String, ByVal New_Field As String) As List(Of String)
        Dim Repeat As Boolean = True
        Dim Conn_SQLite As New SQLite_Connectors(1)
        Dim Results As New List(Of String)


        Dim Create_Text As String = ""
        Dim Pos As Integer = 0

        If OpenConnection2(Conn_SQLite.Conn, DB, False, True) Then

            If SQLite_Table_Exists(DB, Table) Then

                Conn_SQLite.Cmd.CommandText = "select SQL FROM SQLITE_MASTER WHERE TBL_NAME = @TBL_NAME and type = 'table'"
                Conn_SQLite.Cmd.Parameters.AddWithValue("@TBL_NAME", Table)
                Try
                    Create_Text = Conn_SQLite.Cmd.ExecuteScalar()
                Catch ex As Exception
                    Results.Add("Cannot Access Sqlite_Master for DB=" & DB)
                    GoTo Proc_Exit
                End Try
                Conn_SQLite.Cmd.Parameters.Clear()

                ' The CREATE text is normalised so the searches below match "NAME TEXT" whether it
                ' follows "(" or ",". Double spaces are collapsed in a single pass, and the space
                ' after each comma is removed.
                Create_Text = Create_Text.ToUpper.Replace("  ", " ").Replace(", ", ",")
                ' Each name is searched with a trailing space, and the search is a plain substring
                ' match. For "CREATE TABLE T (NAME TEXT,AGE INT)", renaming NAME to FULLNAME finds
                ' "NAME " at 16 and no "FULLNAME ", so the rename runs. On a later run, "FULLNAME
                ' " is found, so the rename is skipped.
                Dim Old_Field_Pos As Integer = Create_Text.IndexOf(Old_Field.ToUpper & " ")
                Pos = Create_Text.IndexOf(New_Field.ToUpper & " ")

                ' Old_Field_Pos must be at least 1 and Pos at most 0. A name at index 0 would be
                ' the CREATE keyword itself, so it can never count as a column.
                If Old_Field_Pos >= 1 And Pos <= 0 And Repeat Then

                    ' The rename runs inside a transaction that is committed only when the ALTER
                    ' succeeds.
                    Conn_SQLite.Trx = Conn_SQLite.Conn.BeginTransaction()

                    Conn_SQLite.Cmd.Transaction = Conn_SQLite.Trx
                    Conn_SQLite.Cmd.CommandText = "ALTER TABLE " & Table & " RENAME COLUMN " & Old_Field & " TO " & New_Field

                    Try
                        Conn_SQLite.Cmd.ExecuteNonQuery() : Conn_SQLite.Trx.Commit()

                    Catch ex As Exception
                        Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, Conn_SQLite.Cmd.CommandText, ex.Message)
                        Results.Add("Error Renaming Column " & Old_Field & " to " & New_Field & " ON Table " & DB & "." & Table)
                    End Try
                End If
            End If
' A failed sqlite_master query jumps here, so the connection is still closed.
Proc_Exit:

            Conn_SQLite.Conn.Close()
        End If

        Conn_SQLite.Dispose()

        Return Results

    End Function

    ''' <summary>
    ''' Fills NULL values in TbName with the defaults listed in DDL_DEF for that table. The table is
    ''' reached through OpenConnection_Port on PortNo, and a PortNo of -1 means MySQL_Auth.Port is
    ''' used. Each column is first counted for NULLs and is updated only when that count is above
    ''' zero.
    ''' </summary>
    Function Apply_Default_to_Null_Columns(ByVal DB As String, ByVal TbName As String, Optional ByVal PortNo As Integer = -1) As List(Of String)
        If PortNo = -1 Then PortNo = MySQL_Auth.Port
        Dim Conn_DDL As New SQLite_Connectors(1)
        Dim Conn As New SQL_Connectors(1)
        Dim Results As New List(Of String)


        If DBMS_Table_Exists(DB, TbName, PortNo) Then

            If OpenConnection_Local_UnEncrypted(Conn_DDL.Conn, DDL_DataBase) AndAlso OpenConnection_Port(Conn.Conn, DB, PortNo) Then

                Conn_DDL.Cmd.CommandText = "SELECT COL_NAME, COL_TYPE, COL_DEFAULT FROM DDL_DEF "
                Conn_DDL.Cmd.CommandText &= " WHERE DB_NAME=@DB_NAME AND TB_NAME = @TB_NAME AND ENGINE = 'SQLITE'"
                Conn_DDL.Cmd.Parameters.AddWithValue("@DB_NAME", DB)
                Conn_DDL.Cmd.Parameters.AddWithValue("@TB_NAME", TbName)

                Try

                    Conn_DDL.Rdr = Conn_DDL.Cmd.ExecuteReader
                    Do While Conn_DDL.Rdr.Read
                        ' Column names come from DDL_DEF and are joined into the SQL as they are,
                        ' because identifiers cannot be bound.
                        Conn.Cmd.CommandText = " SELECT COUNT(*) FROM " & TbName & " WHERE " & Conn_DDL.Rdr(0).ToString() & " IS NULL"
                        Dim Cnt As Integer = 0
                        Try
                            Cnt = Conn.Cmd.ExecuteScalar
                        Catch ex As Exception
                            ' "Unknown column" errors are not reported, since a column listed in
                            ' DDL_DEF may not exist yet in the table. Cnt then stays 0, so no
                            ' UPDATE is tried for that column.
                            If Not (ex.Message.ToUpper.Contains("UNKNOWN COLUMN")) Then
                                Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, Conn.Cmd.CommandText, ex.Message)
                            End If
                        End Try

                        If Cnt > 0 Then
                            ' A type containing CHAR, such as VARCHAR(20), gets its default as a
                            ' quoted literal with quotes doubled, so O'BRIEN becomes 'O''BRIEN'. A
                            ' type containing INT, such as BIGINT, gets the default unquoted. CHAR
                            ' is tested first.
                            If Conn_DDL.Rdr(1).ToString().ToUpper().Contains("CHAR") Then

                                Conn.Cmd.CommandText = " UPDATE " & TbName & " SET " & Conn_DDL.Rdr(0).ToString() & " = '" & Conn_DDL.Rdr(2).ToString().Replace("'", "''") & "' WHERE "
                                Conn.Cmd.CommandText &= Conn_DDL.Rdr(0).ToString() & " IS NULL"

                            ElseIf Conn_DDL.Rdr(1).ToString().ToUpper().Contains("INT") Then
                                Conn.Cmd.CommandText = " UPDATE " & TbName & " SET " & Conn_DDL.Rdr(0).ToString() & " = " & Conn_DDL.Rdr(2).ToString() & " WHERE "
                                Conn.Cmd.CommandText &= Conn_DDL.Rdr(0).ToString() & " IS NULL"

                            End If
                            Try
                                Conn.Cmd.ExecuteNonQuery()
                            Catch ex As Exception
                                If Not (ex.Message.ToUpper.Contains("UNKNOWN COLUMN")) Then
                                    Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, Conn.Cmd.CommandText, ex.Message)
                                End If
                            End Try
                        End If

                    Loop
                    If Conn_DDL.Rdr IsNot Nothing Then Conn_DDL.Rdr.Close()

                Catch ex As Exception
                    Results.Add("Cannot access DB_DDL Definition Table")
                End Try
                Conn.Conn.Close()
            End If

            Conn_DDL.Conn.Close()

        End If

        Conn.Dispose() : Conn_DDL.Dispose()

        Return Remove_Blank_Error_Entries(Results)

    End Function
    ''' <summary>
    ''' Removes MAN_CONFIG entries in the manual-interface database that point at columns no longer
    ''' found in the PATIENT or MEDS tables. The DELETE statements are gathered first and then run
    ''' on a single connection.
    ''' </summary>
    Public Sub Validate_Manual_Cfg_Fields(Optional ByVal PortNo As Integer = -1)
        If PortNo = -1 Then PortNo = MySQL_Auth.Port
        Dim Config As Non_SQL.Manual_Cfg_Struc
        Dim Conn_SQLite As New SQLite_Connectors(1)
        Dim Results As New List(Of String)

        Config = Load_Manual_Config()

        For Each Rec In Config.Man_Int_Main
            ' ADDINFO and LOC are never checked against PATIENT, so their entries are never
            ' deleted here.
            If Rec.Colname <> "ADDINFO" And Rec.Colname <> "LOC" Then

                If Not (DBMS_DB_Field_Exist(Manual_Interface_DataBase, "PATIENT", Rec.Colname, PortNo)) Then
                    ' An entry matches when its VALUECHAR starts with the column name followed by
                    ' "##". A column AGE gives LIKE 'AGE##%'. Quotes in the name are doubled
                    ' because the value is placed inside the SQL literal.
                    Results.Add("DELETE FROM MAN_CONFIG WHERE ITEM LIKE 'MAN INT VIEW MAIN%' AND UPPER(VALUECHAR) LIKE '" & Rec.Colname.Replace("'", "''") & "##%'")
                End If

            End If
        Next

        For Each Rec In Config.Man_Int_Meds
            ' The MEDS entries are only checked when the application's major version is below 10.
            ' RX_EXPIRY, RX_BATCH and RXNAME are always kept.
            If My.Application.Info.Version.Major < 10 Then
                If Rec.Colname <> "RX_EXPIRY" And Rec.Colname <> "RX_BATCH" And Rec.Colname <> "RXNAME" Then
                    If Not (DBMS_DB_Field_Exist(Manual_Interface_DataBase, "MEDS", Rec.Colname, PortNo)) Then
                        Results.Add("DELETE FROM MAN_CONFIG WHERE ITEM LIKE 'MAN INT VIEW MEDS%' AND UPPER(VALUECHAR) LIKE '" & Rec.Colname.Replace("'", "''") & "##%'")
                    End If

                End If
            End If
        Next

        For Each Rec In Config.Man_Int_Prt_Sel
            If Rec.Colname <> "ADDINFO" And Rec.Colname <> "LOC" Then

                If Not (DBMS_DB_Field_Exist(Manual_Interface_DataBase, "PATIENT", Rec.Colname, PortNo)) Then
                    Results.Add("DELETE FROM MAN_CONFIG WHERE ITEM LIKE 'MAN INT VIEW PRTSEL%' AND UPPER(VALUECHAR) LIKE '" & Rec.Colname.Replace("'", "''") & "##%'")
                End If

            End If
        Next



        If Results.Count > 0 Then



            ' When nothing needs deleting, no connection is opened. Each statement has its own
            ' Try, so one failed DELETE is reported and the rest still run.
            If OpenConnection_Port(Conn_SQLite.Conn, Manual_Interface_DataBase, PortNo) Then

                For i As Integer = 0 To Results.Count - 1
                    Try
                        Conn_SQLite.Cmd.CommandText = Results(i)
                        Conn_SQLite.Cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, Conn_SQLite.Cmd.CommandText, ex.Message)

                    End Try
                Next
                Conn_SQLite.Conn.Close()
            End If


        End If

        Conn_SQLite.Dispose()

    End Sub
    ''' <summary>
    ''' True when the table has a column named Field, case-insensitive for ASCII. Returns False
    ''' when the database cannot be opened or the query fails.
    ''' </summary>
    Function SQLite_DB_Field_Exist(ByVal DB As String, ByVal Table As String, ByVal Field As String) As Boolean

        Dim Conn_SQLite As New SQLite_Connectors(1)


        If OpenConnection2(Conn_SQLite.Conn, DB, False, True) Then

            Conn_SQLite.Cmd.CommandText = "select count(*) from pragma_table_info(@TBL_NAME) "
            Conn_SQLite.Cmd.CommandText &= "where upper(name) = upper(@FIELD) "
            Conn_SQLite.Cmd.Parameters.AddWithValue("@TBL_NAME", Table)
            Conn_SQLite.Cmd.Parameters.AddWithValue("@FIELD", Field)
            Try


                ' count(*) comes back as a 64-bit integer, so it is converted with CInt before the
                ' comparison.
                If CInt(Conn_SQLite.Cmd.ExecuteScalar()) = 0 Then
                    SQLite_DB_Field_Exist = False
                Else
                    SQLite_DB_Field_Exist = True
                End If
            Catch ex As Exception
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, Conn_SQLite.Cmd.CommandText, ex.Message)

                SQLite_DB_Field_Exist = False

            End Try


            Conn_SQLite.Conn.Close()
        End If

        Conn_SQLite.Dispose()
    End Function
    ''' <summary>
    ''' Validates the config, security and CFGUPDT databases in that order, then runs
    ''' Validate_Sqlite_CfgMgr_Main_Config. The outcome of that last call does not reach the
    ''' returned list.
    ''' </summary>
    Function Validate_SQlite_Config_DB() As List(Of String)


        Dim Results As New List(Of String)

        Results.AddRange(Validate_SQlite_Database(Config_DataBase))
        Results.AddRange(Validate_SQlite_Database(SECURITY_DB))
        Results.AddRange(Validate_SQlite_Database("CFGUPDT"))

        Validate_Sqlite_CfgMgr_Main_Config()

        Return Remove_Blank_Error_Entries(Results)


    End Function

    ''' <summary>
    ''' Wraps Application.DoEvents and discards any exception it throws, so callers carry on.
    ''' </summary>
    Sub DoEvents()

        Try
            Application.DoEvents()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds a SELECT over the columns DDL_List gives for Tb_Name in DB, kept in list order. The
    ''' table name must match exactly, while the database name is compared trimmed and
    ''' case-insensitive. For example, columns ID and NAME of USERS give "SELECT ID,NAME FROM USERS
    ''' " followed by the clause.
    ''' </summary>
    Function Build_Select(ByVal Tb_Name As String, ByVal DB As String, ByVal DDL_List As List(Of DDL_Def_Struc), ByVal Where_Clause As String) As String

        Dim SQL_Str As String = "SELECT "

        For i As Integer = 0 To DDL_List.Count - 1

            If DDL_List(i).Table_Name = Tb_Name And DDL_List(i).DB_Name.ToUpper.Trim = DB.Trim.ToUpper Then
                SQL_Str &= DDL_List(i).Col_Name & ","
            End If
        Next

        SQL_Str = SQL_Str.TrimEnd(","c)
        SQL_Str &= " FROM " & Tb_Name

        ' A clause passed in is appended as it is, so it must carry its own WHERE. An empty clause
        ' falls back to the CONVERSION table, which may also return nothing.
        If Where_Clause.Trim.Length > 0 Then SQL_Str &= " " & Where_Clause Else SQL_Str &= " " & Get_Where_Clause(Tb_Name, DB)

        Return SQL_Str

    End Function

    ''' <summary>
    ''' Replaces the rows of Tb_Name in New_DB that match Where_Clause with the matching rows read
    ''' from Old_DB. Both databases are reached on PortNo, and -1 means MySQL_Auth.Port. The column
    ''' list comes from New_DB's definitions, so only columns defined there are copied.
    ''' </summary>
    Sub Copy_Replace_Data_To_New_DB(ByVal Tb_Name As String, ByVal Old_DB As String, ByVal New_DB As String, ByVal Where_Clause As String, Optional ByVal PortNo As Integer = -1)

        If PortNo = -1 Then PortNo = MySQL_Auth.Port
        ' The same clause filters the source count, the source SELECT and the target DELETE, so
        ' exactly the filtered rows are replaced.
        If Where_Clause.Trim.Length = 0 Then Where_Clause = Get_Where_Clause(Tb_Name, New_DB)

        Dim Conn_SQL As New SQLite_Connectors(1)
        Dim Conn_SQLite As New SQLite_Connectors(1)
        Dim DBMS_Source As New SQL_Connectors(1)
        Dim DBMS_Target As New SQL_Connectors(1)
        Dim Err_List As New List(Of String)


        ' DDL_List is class-level state, so it is cleared and then refilled with this table's
        ' columns only. Build_Select and Build_Insert_Stmt both read it.
        DDL_List.Clear()


        If OpenConnection_Local_UnEncrypted(Conn_SQL.Conn, DDL_DataBase) Then
            Conn_SQL.Cmd.CommandText = "SELECT COL_NAME, COL_TYPE, COL_WIDTH, COL_DEFAULT FROM DDL_DEF "
            Conn_SQL.Cmd.CommandText &= " WHERE TB_name=@TB_NAME AND DB_NAME = @DB_NAME "
            Conn_SQL.Cmd.CommandText &= " AND ENGINE = @ENGINE"
            Conn_SQL.Cmd.Parameters.AddWithValue("@TB_NAME", Tb_Name)
            Conn_SQL.Cmd.Parameters.AddWithValue("@DB_NAME", New_DB)
            Conn_SQL.Cmd.Parameters.AddWithValue("@ENGINE", Default_DB_Engine)
            Conn_SQL.Rdr = Conn_SQL.Cmd.ExecuteReader
            Do While Conn_SQL.Rdr.Read
                Dim DDL_Def_Rec As SQL_Cls.DDL_Def_Struc

                DDL_Def_Rec.Col_Name = Conn_SQL.Rdr(0).ToString()
                DDL_Def_Rec.Col_Type = Conn_SQL.Rdr(1).ToString()
                DDL_Def_Rec.Col_Length = Conn_SQL.Rdr(2)
                DDL_Def_Rec.Col_Default = Conn_SQL.Rdr(3).ToString()
                DDL_Def_Rec.Table_Name = Tb_Name
                DDL_Def_Rec.DB_Name = New_DB
                DDL_List.Add(DDL_Def_Rec)
            Loop
            Conn_SQL.Rdr.Close() : Conn_SQL.Conn.Close()
        End If

        Dim INSERT_List As New List(Of String)
        Dim Err_Cnt As Integer = 0

        If OpenConnection_Port(DBMS_Source.Conn, Old_DB, PortNo) Then

            DBMS_Source.Cmd.CommandText = " SELECT COUNT(*) FROM " & Tb_Name & " " & Where_Clause
            ' When the source has no matching rows, INSERT_List stays empty and the target is
            ' never opened, so its existing rows are not deleted.
            If CInt(DBMS_Source.Cmd.ExecuteScalar) > 0 Then
                DBMS_Source.Cmd.CommandText = Build_Select(Tb_Name, New_DB, DDL_List, Where_Clause)
                Try
                    DBMS_Source.Rdr = DBMS_Source.Cmd.ExecuteReader
                    Do While DBMS_Source.Rdr.Read

                        ' Every source row is turned into an INSERT statement before the target is
                        ' touched.
                        INSERT_List.Add(Build_Insert_Stmt(Tb_Name, Tb_Name, DBMS_Source.Rdr, DDL_List))
                    Loop
                    DBMS_Source.Rdr.Close()
                Catch ex As Exception
                    Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, DBMS_Source.Cmd.CommandText, ex.Message)
                End Try
            End If
            DBMS_Source.Conn.Close()
        End If

        If INSERT_List.Count > 0 Then

            If OpenConnection_Port(DBMS_Target.Conn, New_DB, PortNo) Then
                Try
                    ' The delete and the inserts share one transaction, so if an insert fails
                    ' the delete is rolled back with the inserts.
                    DBMS_Target.Trx = DBMS_Target.Conn.BeginTransaction()
                    DBMS_Target.Cmd.CommandText = "DELETE FROM " & Tb_Name & " " & Where_Clause
                    DBMS_Target.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Err_Cnt += 1
                    Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, DBMS_Target.Cmd.CommandText, ex.Message)
                    GoTo Proc_Exit

                End Try
                ' The first INSERT that fails rolls back the transaction and stops the copy, so
                ' the target keeps its old rows.
                For j As Integer = 0 To INSERT_List.Count - 1
                    DBMS_Target.Cmd.CommandText = INSERT_List(j)
                    Try
                        DBMS_Target.Cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Err_Cnt += 1
                        Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, DBMS_Target.Cmd.CommandText, ex.Message)
                        DBMS_Target.Trx.Rollback()
                        GoTo Proc_Exit
                    End Try
                Next
                DBMS_Target.Trx.Commit()
            End If
Proc_Exit:
            DBMS_Target.Conn.Close()
        End If


        Conn_SQL.Dispose() : DBMS_Target.Dispose() : DBMS_Source.Dispose() : Conn_SQLite.Dispose()

    End Sub

    ''' <summary>
    ''' Returns the WHERE_CLAUSE stored in CONVERSION for Table and DB with the SQLITE engine. It
    ''' returns an empty string when there is no row or the DDL database cannot be opened. Callers
    ''' append the value after a space as it is, so a stored clause has to include its own WHERE
    ''' keyword.
    ''' </summary>
    Public Function Get_Where_Clause(ByVal Table As String, ByVal DB As String) As String

        Dim Conn_SQL As New SQLite_Connectors(1)
        Get_Where_Clause = ""
        If OpenConnection_Local_UnEncrypted(Conn_SQL.Conn, DDL_DataBase) Then
            Conn_SQL.Cmd.CommandText = "SELECT WHERE_CLAUSE FROM CONVERSION "
            Conn_SQL.Cmd.CommandText &= " WHERE TB_Name=@TB_NAME AND DB_NAME = @DB_NAME AND ENGINE = 'SQLITE'"
            Conn_SQL.Cmd.Parameters.AddWithValue("@TB_NAME", Table)
            Conn_SQL.Cmd.Parameters.AddWithValue("@DB_NAME", DB)


            Conn_SQL.Rdr = Conn_SQL.Cmd.ExecuteReader
            ' Only the first matching row is used, and any further rows are ignored.
            If Conn_SQL.Rdr.Read Then
                Get_Where_Clause = Conn_SQL.Rdr(0).ToString()

            End If

            Conn_SQL.Rdr.Close() : Conn_SQL.Conn.Close()

        End If

        Conn_SQL.Dispose()
    End Function

End Class
