' Keeps SQLite database files in line with a definition catalogue held in the local DDL database,
' whose DDL_DEF, INDEXES and DISPRESTORE tables list the columns, indexes and restore copies each
' database should have. Validate_All_Databases reads the database names from DDL_DEF and passes
' each SQLite one to Validate_SQlite_Database, which runs five passes in a fixed order and then
' Vacuum_Sqlite_DB. Missing tables are built from DDL_DEF rows. Existing tables are checked
' against those rows, and a key rebuild moves rows through a TEMPZZ table. Every method opens,
' closes and disposes its own SQLite_Connectors and reports problems as message strings rather
' than thrown exceptions.
#Region "Imports"

Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Deployment.Application
Imports System.Net.Mail
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates
Imports Amazon
Imports Microsoft.VisualBasic.ApplicationServices
Imports MySql.Data.MySqlClient
Imports System.Data.Common
Imports Microsoft.VisualBasic.FileIO
Imports System.Data.SQLite
Imports System.Reflection
Imports Microsoft.VisualBasic.CompilerServices
Imports System.Text.RegularExpressions


#End Region

Partial Public Class SQL_Cls
    Implements IDisposable


    ''' <summary>
    ''' Adds Field to Table only when the table's stored CREATE TABLE text does not already contain
    ''' it. Returns "" when the column exists, was added, or the database could not be opened, and
    ''' returns a message otherwise. A string default takes precedence over an integer default, and
    ''' either one makes the column NOT NULL. With neither default the column is added as nullable.
    ''' </summary>
    Public Function Validate_SQLite_DB_Field(DB As String, Table As String, Field As String, Type As String, Optional Default_Val_Str As String = Nothing, Optional Default_Val_Int As String = Nothing) As String

        Dim SqL As New SQLite_Connectors(1)
        Dim MsG As String = ""
        Dim Ok As Boolean = True


        If OpenConnection2(SqL.Conn, DB, False, True) Then

            SqL.Cmd.CommandText = "select sql from sqlite_master "
            SqL.Cmd.CommandText += "where tbl_name = @Table and type = 'table'"
            SqL.Cmd.Parameters.AddWithValue("@Table", Table)
            Dim Tble_Sql As String = ""

            Try
                Tble_Sql = SqL.Cmd.ExecuteScalar

                ' Removing the "CREATE TABLE <name>" prefix stops the table name itself from
                ' matching the field search. If no row exists for the table, ExecuteScalar gives
                ' Nothing, the ToUpper call throws, and the Catch below sets Ok to False, so no
                ' ALTER is attempted.
                Tble_Sql = Tble_Sql.ToUpper.ToUpper.Replace("CREATE TABLE " & Table.ToUpper, "")

            Catch ex As Exception
                MsG = "Cannot Access SQLITE_MASTER for DB=" & DB
                Ok = False
                Tble_Sql = ""
            End Try
            SqL.Cmd.Parameters.Clear()

            ' The field must follow the start of the text or a character that is not an identifier
            ' character, and must be followed by a space. For Field QTY, " (ID INTEGER, QTY
            ' INTEGER)" matches through ", QTY ", while "OLD_QTY INTEGER" does not, because the
            ' underscore that comes before QTY is an identifier character.
            If Not Regex.IsMatch(Tble_Sql.Replace("""", ""), "(^|[^A-Z0-9_$])" & Regex.Escape(Field.ToUpper) & " ") And Ok Then
                ' SQLite rejects ADD COLUMN ... NOT NULL unless a non-null default is given, which
                ' is why NOT NULL is only appended together with a DEFAULT.
                SqL.Cmd.CommandText = "ALTER TABLE " & Table & " ADD COLUMN " & Field & " " & Type
                If Default_Val_Str IsNot Nothing Then
                    ' A string default is written inside double quotes, while an integer default
                    ' is appended bare.
                    SqL.Cmd.CommandText += " NOT NULL DEFAULT """ & Default_Val_Str & """"
                Else
                    If Default_Val_Int IsNot Nothing Then
                        SqL.Cmd.CommandText += " NOT NULL DEFAULT " & Default_Val_Int.ToString
                    End If
                End If
                Try
                    SqL.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    ' The failed statement is passed to Send_Error and the field message is also
                    ' returned to the caller.
                    Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, SqL.Cmd.CommandText, ex.Message)
                    MsG = "Error Creating Field:" & Field & " in table:" & Table & " in DB:Sqlite " & DB
                End Try

            End If

            SqL.Conn.Close()
        End If

        SqL.Dispose()

        Return MsG

    End Function


    ''' <summary>
    ''' Returns True only when the file exists, the connection opens and the table count comes back
    ''' as 0. Tbl_Cnt starts at 1, so a missing file, a failed open or a failed query all yield
    ''' False rather than "empty".
    ''' </summary>
    Public Function SQLite_Database_Empty(DB As String) As Boolean
        Dim SqL As New SQLite_Connectors(1)
        Dim Tbl_Cnt As Integer = 1


        ' Database files are located as DataDir\<DB><SqLite_DB_Ext>, the same path used by the
        ' drop and exists checks below.
        If My.Computer.FileSystem.FileExists(DataDir & "\" & DB & SqLite_DB_Ext) Then
            If OpenConnection2(SqL.Conn, DB, False, True) Then
                SqL.Cmd.CommandText = "SELECT COUNT(*) FROM sqlite_master WHERE type = 'table'"
                Try
                    Tbl_Cnt = SqL.Cmd.ExecuteScalar
                Catch
                End Try
                SqL.Conn.Close()
            End If
        End If
        SqL.Dispose()
        Return Tbl_Cnt = 0
    End Function

    ''' <summary>
    ''' Returns True when the file was deleted or was already absent, and False only when the delete
    ''' throws.
    ''' </summary>
    Public Function SQLite_Drop_Database(DB As String) As Boolean

        If My.Computer.FileSystem.FileExists(DataDir & "\" & DB & SqLite_DB_Ext) Then
            Try
                My.Computer.FileSystem.DeleteFile(DataDir & "\" & DB & SqLite_DB_Ext)
                Return True
            Catch
                Return False
            End Try
        End If
        Return True
    End Function

    ''' <summary>
    ''' tbl_name is compared with "=", which is case-sensitive under SQLite's default binary
    ''' collation, so the caller's spelling must match the stored name. A missing file, a failed
    ''' open or a failed query all give False.
    ''' </summary>
    Public Function SQLite_Table_Exists(DB As String, TbName As String) As Boolean
        Dim SqL As New SQLite_Connectors(1)
        Dim Tbl_Cnt As Integer = 0

        If My.Computer.FileSystem.FileExists(DataDir & "\" & DB & SqLite_DB_Ext) Then
            If OpenConnection2(SqL.Conn, DB, False, True) Then
                SqL.Cmd.CommandText = "SELECT COUNT(*) FROM sqlite_master WHERE tbl_name=@TbName and type = 'table'"
                SqL.Cmd.Parameters.AddWithValue("@TbName", TbName)
                Try
                    Tbl_Cnt = SqL.Cmd.ExecuteScalar
                Catch
                    Tbl_Cnt = 0
                End Try
                SqL.Conn.Close()
            End If
        End If
        SqL.Dispose()

        Return Tbl_Cnt >= 1
    End Function

    ''' <summary>
    ''' Returns an empty list on success. Unlike the field validator, a connection that fails to
    ''' open is reported as a message.
    ''' </summary>
    Public Function SQLite_Drop_Table(DB As String, TbName As String) As List(Of String)


        Dim SqL As New SQLite_Connectors(1)
        Dim MsG As New List(Of String)

        If OpenConnection2(SqL.Conn, DB, False, True) Then
            SqL.Cmd.CommandText = "DROP TABLE " & TbName

            Try
                SqL.Cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsG.Add("Error Dropping Table " & TbName & " : " & ex.Message)
            End Try

            SqL.Conn.Close()
        Else
            MsG.Add("Cannot open Database " & DB)
        End If
        SqL.Dispose()

        Return MsG
    End Function

    ''' <summary>
    ''' Builds one UPDATE per catalogue column that rewrites NULLs in TEMPZZ, not in TbName, to the
    ''' column's default. This prepares the old rows before they are copied into a rebuilt table
    ''' whose columns are all NOT NULL. For example, QTY with width 0 and default 0 gives "UPDATE
    ''' TEMPZZ SET QTY= 0 WHERE QTY IS NULL". NAME with width 30 and a blank default gives "SET
    ''' NAME= '' WHERE NAME IS NULL".
    ''' </summary>
    Public Function Reset_SQLite_Default(DB As String, TbName As String) As List(Of String)
        Dim SqL As New SQLite_Connectors(1)
        Dim MsG As New List(Of String)
        Dim Cmds As New List(Of String)

        If OpenConnection_Local_UnEncrypted(SqL.Conn, DDL_DataBase, Nothing) Then
            SqL.Cmd.CommandText = "SELECT COL_NAME, COL_TYPE, COL_WIDTH, COL_DEFAULT, KEY FROM DDL_DEF "
            SqL.Cmd.CommandText += " WHERE TB_name=@TbName AND ENGINE = 'SQLITE' AND DB_NAME =@DB"
            SqL.Cmd.Parameters.AddWithValue("@TbName", TbName)
            SqL.Cmd.Parameters.AddWithValue("@DB", DB)
            Try
                SqL.Rdr = SqL.Cmd.ExecuteReader

                Do While SqL.Rdr.Read
                    ' A width of 0 means the default is written unquoted, and only when it is
                    ' non-blank. Any other width always quotes the default, even when it is blank.
                    If SqL.Rdr.Item(2) = 0 Then
                        If SqL.Rdr.Item(3).ToString.Trim.Length > 0 Then
                            Cmds.Add("UPDATE TEMPZZ SET " & SqL.Rdr.Item(0) & "= " & SqL.Rdr.Item(3).ToString & " WHERE " & SqL.Rdr.Item(0) & " IS NULL ")
                        End If
                    Else
                        Cmds.Add("UPDATE TEMPZZ SET " & SqL.Rdr.Item(0) & "= '" & SqL.Rdr.Item(3).ToString & "' WHERE " & SqL.Rdr.Item(0) & " IS NULL ")
                    End If
                Loop

                If SqL.Rdr IsNot Nothing Then
                    SqL.Rdr.Close()
                End If
            Catch ex As Exception
                MsG.Add("Cannot access DB_DDL Definition Table")
            End Try
            SqL.Conn.Close()
            SqL.Cmd.Parameters.Clear()
        End If
        ' Runs only when the catalogue read succeeded and produced at least one statement. All
        ' UPDATEs share one transaction, which is committed only after every statement has
        ' succeeded.
        If MsG.Count = 0 And Cmds.Count > 0 Then
            If OpenConnection2(SqL.Conn, DB, True, True) Then
                Try
                    SqL.Trx = SqL.Conn.BeginTransaction
                    SqL.Cmd.Transaction = SqL.Trx

                    For I = 0 To Cmds.Count - 1
                        SqL.Cmd.CommandText = Cmds.Item(I)
                        SqL.Cmd.ExecuteNonQuery()
                    Next
                    SqL.Trx.Commit()
                Catch ex As Exception
                    MsG.Add("Error Updating Null Values")
                End Try
                SqL.Conn.Close()

            End If
        End If
        SqL.Dispose()

        Return Remove_Blank_Error_Entries(MsG)


    End Function

    ''' <summary>
    ''' IF NOT EXISTS makes a repeat call with an existing index name a no-op, so index validation
    ''' can be rerun. Field_List is inserted as given, for example "CUST_ID, ORDER_DATE".
    ''' </summary>
    Public Function Create_SQLite_Index(DB As String, TbName As String, Inx_Name As String, Field_List As String) As List(Of String)
        Dim SqL As New SQLite_Connectors(1)
        Dim MsG As New List(Of String)

        If OpenConnection2(SqL.Conn, DB, False, True) Then
            SqL.Cmd.CommandText = "Create index if not exists " & Inx_Name & " on " & TbName & " ( " & Field_List & " )"
            Try
                SqL.Cmd.ExecuteNonQuery()
            Catch ex As Exception
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, SqL.Cmd.CommandText, ex.Message)
                MsG.Add("Error Creating Index on " & TbName & " Table, Index : " & Inx_Name)
            End Try
            SqL.Conn.Close()
        End If
        SqL.Dispose()

        Return Remove_Blank_Error_Entries(MsG)
    End Function


    ''' <summary>
    ''' Builds CREATE TABLE from the DDL_DEF rows in the order they are read, making every column
    ''' NOT NULL. Any row with a non-blank KEY becomes part of one composite PRIMARY KEY. The
    ''' definition is always looked up under DB, but a non-blank Restore_DB switches which file the
    ''' table is created in. When there are no definition rows, nothing is created and the list
    ''' comes back empty.
    ''' </summary>
    Public Function Create_SQLite_Table(DB As String, TbName As String, Restore_DB As String) As List(Of String)


        Dim SqL As New SQLite_Connectors(1)
        Dim MsG As New List(Of String)
        Dim Primary_Key As New List(Of String)
        Dim Sql_Create_Cmds As String = ""

        If OpenConnection_Local_UnEncrypted(SqL.Conn, DDL_DataBase, Nothing) Then
            SqL.Cmd.CommandText = "SELECT COL_NAME, COL_TYPE, COL_WIDTH, COL_DEFAULT, KEY FROM DDL_DEF "
            SqL.Cmd.CommandText += " WHERE TB_name=@TbName AND ENGINE = 'SQLITE' AND DB_NAME =@DB"
            SqL.Cmd.Parameters.AddWithValue("@TbName", TbName)
            SqL.Cmd.Parameters.AddWithValue("@DB", DB)
            Try

                Sql_Create_Cmds = "CREATE TABLE " & TbName & " ( "

                SqL.Rdr = SqL.Cmd.ExecuteReader

                ' Clearing the text makes the creation step below skip, and Exit Try leaves the
                ' block without recording an error.
                If Not SqL.Rdr.HasRows Then
                    Sql_Create_Cmds = ""
                    If SqL.Rdr IsNot Nothing Then
                        SqL.Rdr.Close()
                    End If
                    Exit Try
                End If

                Do While SqL.Rdr.Read

                    ' Rows (ID, INTEGER, 0, "", "Y") and (NAME, TEXT, 30, "x", "") produce "CREATE
                    ' TABLE T ( ID INTEGER NOT NULL ,NAME TEXT ( 30 ) NOT NULL DEFAULT 'x',
                    ' PRIMARY KEY (ID))".
                    If SqL.Rdr.Item(2) = 0 Then
                        Sql_Create_Cmds &= SqL.Rdr.Item(0) & " " & SqL.Rdr.Item(1) & " NOT NULL "
                    Else
                        Sql_Create_Cmds &= SqL.Rdr.Item(0) & " " & SqL.Rdr.Item(1) & " ( " & SqL.Rdr.Item(2).ToString & " ) NOT NULL"
                    End If


                    If SqL.Rdr.Item(4).ToString.Trim.Length > 0 Then
                        Primary_Key.Add(SqL.Rdr.Item(0).ToString)
                    End If

                    If SqL.Rdr.Item(2) = 0 Then
                        If SqL.Rdr.Item(3).ToString.Trim.Length > 0 Then
                            Sql_Create_Cmds += " DEFAULT " & SqL.Rdr.Item(3).ToString
                        End If
                    Else
                        Sql_Create_Cmds += " DEFAULT '" & SqL.Rdr.Item(3).ToString & "'"
                    End If

                    Sql_Create_Cmds += ","
                Loop

                If SqL.Rdr IsNot Nothing Then
                    SqL.Rdr.Close()
                End If

                If Primary_Key.Count > 0 Then
                    Sql_Create_Cmds += " PRIMARY KEY ("
                    For I = 0 To Primary_Key.Count - 1
                        Sql_Create_Cmds += Primary_Key(I) & ","
                    Next
                    ' Drops the comma written after the last key column.
                    Sql_Create_Cmds = Sql_Create_Cmds.Substring(0, Sql_Create_Cmds.Length - 1)
                    Sql_Create_Cmds += ")"
                End If

                ' When there is no key clause, this removes the comma left by the last column
                ' definition.
                Sql_Create_Cmds = Sql_Create_Cmds.TrimEnd(",")
                Sql_Create_Cmds += ")"

            Catch ex As Exception
                MsG.Add("Cannot access DB_DDL Definition Table")
            End Try
            SqL.Conn.Close()
        End If

        If MsG.Count = 0 And Sql_Create_Cmds.Trim.Length > 0 Then

            ' A second connector is used for the target database, and SqL is still disposed at the
            ' end of the method.
            Dim SqL1 As New SQLite_Connectors(1)

            If Restore_DB.Trim.Length > 0 Then
                DB = Restore_DB
            End If

            If OpenConnection2(SqL1.Conn, DB, True, True) Then
                SqL1.Cmd.CommandText = Sql_Create_Cmds
                Try
                    SqL1.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, SqL1.Cmd.CommandText, ex.Message)
                    MsG.Add("Error Creating SQLITE Table " & TbName & ".  Error= " & ex.Message)
                End Try
                SqL1.Conn.Close()
            End If
            SqL1.Dispose()
        End If

        SqL.Dispose()

        Return Remove_Blank_Error_Entries(MsG)
    End Function


    ''' <summary>
    ''' Returns the catalogue's column names, trimmed and uppercased, comma-separated and in read
    ''' order, with no trailing comma. Any failure gives "". The primary-key rebuild uses this one
    ''' list for both the INSERT target columns and the SELECT source columns.
    ''' </summary>
    Public Function SqLite_Get_Column_List(DB As String, TbName As String) As String

        Dim SqL As New SQLite_Connectors(1)

        Dim Fldnames As String = ""
        If OpenConnection_Local_UnEncrypted(SqL.Conn, DDL_DataBase, Nothing) Then
            SqL.Cmd.CommandText = "SELECT COL_NAME FROM DDL_DEF WHERE TB_name=@TbName AND ENGINE = 'SQLITE' AND DB_NAME =@DB"
            SqL.Cmd.Parameters.AddWithValue("@TbName", TbName)
            SqL.Cmd.Parameters.AddWithValue("@DB", DB)
            Try
                SqL.Rdr = SqL.Cmd.ExecuteReader

                Do While SqL.Rdr.Read
                    Fldnames += SqL.Rdr.Item(0).ToString.Trim.ToUpper & ","
                Loop

                If SqL.Rdr IsNot Nothing Then
                    SqL.Rdr.Close()
                End If

            Catch ex As Exception
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, SqL.Cmd.CommandText, ex.Message)
            End Try
            SqL.Conn.Close()
        End If

        SqL.Dispose()

        Return Fldnames.TrimEnd(",")

    End Function


    ''' <summary>
    ''' Result stays 0 when the connection or the query fails, so any failure reads as "no
    ''' definition".
    ''' </summary>
    Public Function DDL_Exist(DB As String, TbName As String, Engine As String) As Boolean
        Dim SqL As New SQLite_Connectors(1)
        Dim Result As Integer = 0

        If OpenConnection_Local_UnEncrypted(SqL.Conn, DDL_DataBase, Nothing) Then

            SqL.Cmd.CommandText = "SELECT COUNT(*) FROM DDL_DEF "
            SqL.Cmd.CommandText += "WHERE TB_name=@TbName AND ENGINE = @Engine AND DB_NAME =@DB"
            SqL.Cmd.Parameters.AddWithValue("@TbName", TbName)
            SqL.Cmd.Parameters.AddWithValue("@Engine", Engine)
            SqL.Cmd.Parameters.AddWithValue("@DB", DB)
            Try
                Result = SqL.Cmd.ExecuteScalar

            Catch ex As Exception
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, SqL.Cmd.CommandText, ex.Message)
            End Try
            SqL.Conn.Close()
        End If
        SqL.Dispose()
        Return (Result > 0)
    End Function

    ''' <summary>
    ''' Rebuilds a table so that the key from the catalogue takes effect. The steps are: rename the
    ''' table to TEMPZZ, recreate it from DDL_DEF, fill NULLs in TEMPZZ with defaults, copy the rows
    ''' across, then drop TEMPZZ. The rebuild runs only when the table exists and has SQLite
    ''' definitions; otherwise an empty list is returned. Any failure jumps to Skip_Update and
    ''' leaves the remaining steps undone.
    ''' </summary>
    Public Function SQLite_Set_Primary_Key(Key_Info As Non_SQL.Primary_Key_Struc) As List(Of String)

        Dim SqL As New SQLite_Connectors(1)
        Dim MsG As New List(Of String)
        Dim Fld_List As String

        Apply_Default_to_Null_Columns(Key_Info.DB_Name, Key_Info.Tb_Name, -1)

        If OpenConnection2(SqL.Conn, Key_Info.DB_Name, False, True) Then

            ' A TEMPZZ left over from an earlier run may hold the only copy of a table's
            ' rows and would make the rename below fail, so the rebuild is skipped.
            If SQLite_Table_Exists(Key_Info.DB_Name, "TEMPZZ") Then
                MsG.Add("Table TEMPZZ from an earlier rebuild still exists in " & Key_Info.DB_Name & ", " & Key_Info.Tb_Name & " not rebuilt")
                GoTo Skip_Update
            End If

            If SQLite_Table_Exists(Key_Info.DB_Name, Key_Info.Tb_Name) And DDL_Exist(Key_Info.DB_Name, Key_Info.Tb_Name, "SQLITE") Then
                SqL.Trx = SqL.Conn.BeginTransaction
                SqL.Cmd.Transaction = SqL.Trx

                SqL.Cmd.CommandText = "ALTER TABLE " & Key_Info.Tb_Name & " RENAME TO TEMPZZ"

                Try
                    SqL.Cmd.ExecuteNonQuery()
                    SqL.Trx.Commit()
                Catch ex As Exception
                    Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, SqL.Cmd.CommandText, ex.Message)
                    MsG.Add("Error Renaming Table " & Key_Info.DB_Name & "." & Key_Info.Tb_Name)
                    GoTo Skip_Update
                End Try

                MsG.AddRange(Create_SQLite_Table(Key_Info.DB_Name, Key_Info.Tb_Name, ""))

                ' MsG is still empty at this point, so any entry means table creation failed and
                ' the rows remain in TEMPZZ.
                If MsG.Count > 0 Then
                    GoTo Skip_Update
                End If
                MsG.AddRange(Reset_SQLite_Default(Key_Info.DB_Name, Key_Info.Tb_Name))
                If MsG.Count > 0 Then
                    GoTo Skip_Update
                End If

                ' Because the column list comes from the catalogue, columns that are in TEMPZZ but
                ' not in DDL_DEF are not copied. A catalogue column that TEMPZZ lacks makes the
                ' INSERT fail.
                Fld_List = SqLite_Get_Column_List(Key_Info.DB_Name, Key_Info.Tb_Name)

                SqL.Cmd.CommandText = "INSERT INTO " & Key_Info.Tb_Name & "("
                SqL.Cmd.CommandText += Fld_List & ") SELECT "
                SqL.Cmd.CommandText += Fld_List & " FROM TEMPZZ"
                Try
                    SqL.Trx = SqL.Conn.BeginTransaction
                    SqL.Cmd.Transaction = SqL.Trx
                    SqL.Cmd.ExecuteNonQuery()
                    SqL.Trx.Commit()
                Catch ex As Exception
                    Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, SqL.Cmd.CommandText, ex.Message)
                    MsG.Add("Error Copying Data from TEMPZZ in " & Key_Info.DB_Name & "." & Key_Info.Tb_Name)
                    GoTo Skip_Update
                End Try

                ' TEMPZZ is removed only after the copy has committed. If it is left behind, the
                ' TEMPZZ check above blocks later rebuilds of any table in this database.
                SqL.Cmd.CommandText = "DROP TABLE TEMPZZ"
                Try
                    SqL.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, SqL.Cmd.CommandText, ex.Message)
                    MsG.Add("Error Renaming Table " & Key_Info.DB_Name & "." & Key_Info.Tb_Name)
                End Try

            End If
' Every failure jump lands here, so the connection is closed on all paths.
Skip_Update:
            SqL.Conn.Close()
        End If
        SqL.Dispose()

        Return Remove_Blank_Error_Entries(MsG)
    End Function


    ''' <summary>
    ''' The passes run in a fixed order with their messages concatenated, so indexes and keys are
    ''' applied to tables that the earlier passes have created or extended. The result of the vacuum
    ''' is not checked.
    ''' </summary>
    Public Function Validate_SQlite_Database(DB As String) As List(Of String)
        Dim MsG As New List(Of String)

        MsG.AddRange(SqLite_Rename_Tables(DB))
        MsG.AddRange(Sqlite_Rename_Columns(DB))
        MsG.AddRange(Validate_Sqlite_Tables(DB))
        MsG.AddRange(Validate_Sqlite_Index(DB))
        MsG.AddRange(Validate_Sqlite_Primary_Key(DB))
        Vacuum_Sqlite_DB(DB)

        Return MsG

    End Function


    ''' <summary>
    ''' For each SQLite table that DDL_DEF lists for DB, an existing table has its fields validated
    ''' and a missing one is created. When DISPRESTORE also names the table for DB, the same is done
    ''' in the DISPRESTORE database, using the definition stored under DB. Tables named only in
    ''' DISPRESTORE are ignored.
    ''' </summary>
    Public Function Validate_Sqlite_Tables(DB As String) As List(Of String)

        Dim SqL As New SQLite_Connectors(1)
        Dim MsG As New List(Of String)
        Dim DDL_Tables As New List(Of String)
        Dim Restore_Tables As New List(Of String)

        If OpenConnection_Local_UnEncrypted(SqL.Conn, DDL_DataBase, Nothing) Then
            SqL.Cmd.CommandText = "SELECT DISTINCT TB_NAME FROM DDL_DEF "
            SqL.Cmd.CommandText += " WHERE ENGINE = 'SQLITE' AND DB_NAME =@DB"
            SqL.Cmd.Parameters.AddWithValue("@DB", DB)
            Try
                SqL.Rdr = SqL.Cmd.ExecuteReader

                Do While SqL.Rdr.Read
                    DDL_Tables.Add(SqL.Rdr.Item(0))
                Loop
                If SqL.Rdr IsNot Nothing Then
                    SqL.Rdr.Close()
                End If
            Catch ex As Exception
                MsG.Add("Cannot access DB_DDL Definition Table")
            End Try


            SqL.Cmd.CommandText = "SELECT DISTINCT TB_NAME FROM DISPRESTORE "
            SqL.Cmd.CommandText += " WHERE DB_NAME =@DB"
            ' The connection is reused for the second query, so the earlier @DB parameter must be
            ' cleared before it is added again.
            SqL.Cmd.Parameters.Clear()
            SqL.Cmd.Parameters.AddWithValue("@DB", DB)
            Try
                SqL.Rdr = SqL.Cmd.ExecuteReader

                Do While SqL.Rdr.Read
                    Restore_Tables.Add(SqL.Rdr.Item(0))
                Loop
                If SqL.Rdr IsNot Nothing Then
                    SqL.Rdr.Close()
                End If
            Catch ex As Exception
                MsG.Add("Cannot access DB_DDL Definition Table")
            End Try
            SqL.Conn.Close()
        End If
        SqL.Dispose()

        For I = 0 To DDL_Tables.Count - 1
            Dim In_disprestore As Boolean = False
            For J = 0 To Restore_Tables.Count - 1
                If Restore_Tables(J) = DDL_Tables(I) Then
                    In_disprestore = True
                End If
            Next
            ' Table-existence checks open their own connection to each file, and the catalogue
            ' connection has already been disposed by this point.
            If SQLite_Table_Exists(DB, DDL_Tables(I)) Then
                MsG.AddRange(Validate_SQLite_DB_Fields(DB, DDL_Tables(I)))
            Else
                MsG.AddRange(Create_SQLite_Table(DB, DDL_Tables(I), ""))
            End If
            If In_disprestore Then
                If Not SQLite_Table_Exists("DISPRESTORE", DDL_Tables(I)) Then
                    MsG.AddRange(Create_SQLite_Table(DB, DDL_Tables(I), "DISPRESTORE"))
                Else
                    MsG.AddRange(Validate_SQLite_DB_Fields("DISPRESTORE", DDL_Tables(I)))
                End If
            End If
        Next

        Return Remove_Blank_Error_Entries(MsG)

    End Function

    ''' <summary>
    ''' A PortNo of -1 is replaced by MySQL_Auth.Port, and the port is used only on the non-SQLite
    ''' path. PERF1 is excluded, and the messages returned by each validation are discarded. If the
    ''' catalogue read fails, the list stays empty and nothing is validated.
    ''' </summary>
    Public Sub Validate_All_Databases(Optional PortNo As Integer = -1)


        Dim SqL As New SQLite_Connectors(1)
        Dim Db_List As New List(Of String)


        If PortNo = -1 Then
            PortNo = MySQL_Auth.Port
        End If

        If OpenConnection_Local_UnEncrypted(SqL.Conn, DDL_DataBase, Nothing) Then

            SqL.Cmd.CommandText = "SELECT DISTINCT DB_NAME FROM DDL_DEF WHERE ENGINE = @Engine AND DB_NAME <> 'PERF1'"
            SqL.Cmd.Parameters.AddWithValue("@Engine", Default_DB_Engine)
            Try
                SqL.Rdr = SqL.Cmd.ExecuteReader

                Do While SqL.Rdr.Read
                    Db_List.Add(SqL.Rdr.Item(0))
                Loop
                If SqL.Rdr IsNot Nothing Then
                    SqL.Rdr.Close()
                End If
            Catch
            End Try
            SqL.Conn.Close()
        End If
        SqL.Dispose()
        For I = 0 To Db_List.Count - 1
            ' The engine test uses the global setting rather than the row. Because the query was
            ' filtered by that same engine, each name goes to the matching validator.
            If Default_DB_Engine = "SQLITE" Then
                Validate_SQlite_Database(Db_List.Item(I))
            Else
                Validate_DBMS_Database(Db_List.Item(I), PortNo)
            End If
        Next

    End Sub


    ''' <summary>
    ''' Each INDEXES row is turned into a Create_SQLite_Index call while the catalogue reader is
    ''' still open. That call opens its own connection to DB, and its messages are accumulated here.
    ''' </summary>
    Public Function Validate_Sqlite_Index(DB As String) As List(Of String)
        Dim SqL As New SQLite_Connectors(1)
        Dim MsG As New List(Of String)

        If OpenConnection_Local_UnEncrypted(SqL.Conn, DDL_DataBase, Nothing) Then
            SqL.Cmd.CommandText = "SELECT COL_LIST, TB_NAME, INX_NAME FROM INDEXES "
            SqL.Cmd.CommandText += " WHERE DB_NAME=@DB AND ENGINE = 'SQLITE'"
            SqL.Cmd.Parameters.AddWithValue("@DB", DB)
            Try
                SqL.Rdr = SqL.Cmd.ExecuteReader

                Do While SqL.Rdr.Read
                    ' COL_LIST is read as column 0 but passed last, so the argument order is
                    ' TB_NAME, INX_NAME, COL_LIST.
                    MsG.AddRange(Create_SQLite_Index(DB, SqL.Rdr.Item(1), SqL.Rdr.Item(2), SqL.Rdr.Item(0)))
                Loop

                If SqL.Rdr IsNot Nothing Then
                    SqL.Rdr.Close()
                End If
            Catch ex As Exception
                MsG.Add("Cannot access DB_DDL Definition Table")
            End Try
            SqL.Conn.Close()
        End If
        SqL.Dispose()

        Return Remove_Blank_Error_Entries(MsG)

    End Function

End Class
