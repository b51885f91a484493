' Opens, checks and maintains the SQLite databases that the rest of SQL_Cls works with, and
' declares the connector wrappers, records and delegates those methods share. Nearly every method
' creates a SQL_Connectors, opens its connection through OpenConnection2, runs its commands,
' closes the connection and then disposes the connector, which also forces a garbage collection
' under GC_Lock. OpenConnection2 is the main gate for keyed access: it sets the key, probes
' SQLITE_MASTER, and falls back to a plain or re-keyed open. Transfer_Table_From_DB and
' Drop_Tables_No_Longer_Required read their table and column definitions from the DDL database,
' which is opened without encryption. Two modules hold a process-wide socket lock with cached DNS
' fields, and a logger that appends lines to a file from any thread.
Imports System.IO
Imports System.Data.SQLite
Imports System.ServiceProcess
Imports System.Management
Imports System.Runtime.InteropServices

Partial Public Class SQL_Cls
    Implements IDisposable

    ''' <summary>
    ''' Returns every grouping row for the patient, plus a standard entry when rows exist but none
    ''' of them is STD. For example, rows with SPC_PROCESS "A" and "B" give three items, the last
    ''' being "-- Standard --"/STD. No rows, or a failed open, give an empty list with no standard
    ''' entry added.
    ''' </summary>
    Public Function Get_Groupings(ByVal IDNO As Int32) As List(Of Non_SQL.Med_Grouping_Struc)
        Dim Conn As New SQL_Connectors(1)
        Dim Rec As Non_SQL.Med_Grouping_Struc
        Dim List_Grouping As New List(Of Non_SQL.Med_Grouping_Struc)
        Dim Std_Grp As Boolean = False

        If OpenConnection2(Conn.Conn, Manual_Interface_DataBase, True) Then

            ' IDNO is an Int32, so only digits and a possible minus sign reach the SQL text.
            Conn.Cmd.CommandText = "SELECT INTAKE_TIMES, SPC_PROCESS, CONFIG FROM MED_GROUPING WHERE IDNO = " & IDNO.ToString
            Conn.Rdr = Conn.Cmd.ExecuteReader()
            While Conn.Rdr.Read
                Rec.Int_Times = Conn.Rdr(0).ToString
                Rec.SPC_Process = Conn.Rdr(1).ToString
                Rec.Config = Conn.Rdr(2).ToString
                List_Grouping.Add(Rec)
                ' Records whether a standard grouping is already present, so the fallback entry
                ' below is not added twice.
                If Rec.SPC_Process = "STD" Then
                    Std_Grp = True
                End If
            End While
            If Not Conn.Rdr Is Nothing Then
                Conn.Rdr.Close()
            End If
            Conn.Conn.Close()
        End If
        Conn.Dispose()
        ' Rec still holds the last row read, and all three of its fields are overwritten before it
        ' is added.
        If List_Grouping.Count > 0 And Std_Grp = False Then
            Rec.Int_Times = "-- Standard --"
            Rec.SPC_Process = "STD"
            Rec.Config = "-- Standard --"
            List_Grouping.Add(Rec)
        End If
        Return List_Grouping

    End Function
    ''' <summary>
    ''' VACUUM rebuilds the database file and reclaims unused pages. SQLite refuses it inside an
    ''' open transaction, and any failure here is silently ignored.
    ''' </summary>
    Public Sub Vacuum_Sqlite_DB(DB As String)
        Dim Conn As New SQL_Connectors(1)

        If OpenConnection2(Conn.Conn, DB, False) Then
            Conn.Cmd.CommandText = "VACUUM"
            Try
                Conn.Cmd.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            Conn.Conn.Close()
        End If
        Conn.Dispose()

    End Sub

    Public Function Validate_SQL_Mode(ByVal V1 As Int32, ByVal PortNO As Int32) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Returns "|||" when the drug database opens and "Cannot Open Database" when it does not. No
    ''' message box is shown, because User_Msg is False.
    ''' </summary>
    Public Function Test_DBMS_Connection(Optional ByVal SQL_Auth As DBMS_Auth_Struc = Nothing) As String
        Dim Conn As New SQL_Connectors(1)
        Dim Result As String = "|||"

        If OpenConnection2(Conn.Conn, Drug_DataBase, False) Then
            Conn.Conn.Close()
        Else
            Result = "Cannot Open Database"
        End If
        Conn.Dispose()
        Return Result
    End Function

    Public Function Validate_MySQL_DB_Access() As Boolean
        Return True
    End Function

    Public Sub Save_Connection_Detail(ByVal Obj As Object)
    End Sub

    Public Sub Set_Basic_Connection_Detail()
    End Sub

    Public Function MySQL_Table_Exists(ByVal DB As String, ByVal TbName As String, Optional ByVal Portno As Int32 = 0) As Boolean
        Return False
    End Function

    Public Sub MySQL_Create_Database(ByVal DB As String, ByVal Portno As Int32)
    End Sub

    Public Function Create_Table(ByVal DB As String, ByVal Table As String) As List(Of String)
        Return Create_SQLite_Table(DB, Table, "")
    End Function

    ''' <summary>
    ''' Returns True when Conn is usable on DB and False otherwise. Exceptions other than
    ''' SQLiteException and EntryPointNotFoundException propagate to the caller.
    ''' </summary>
    Public Function OpenConnection2(ByRef Conn As SQLiteConnection, ByVal DB As String, Optional ByVal User_Msg As Boolean = True, Optional ByVal Reload_Auth As Boolean = True) As Boolean
        Dim Result As Boolean

        ' A connection that is not Closed is reported as usable as it stands, and its connection
        ' string is left unchanged.
        If Conn.State = ConnectionState.Closed Then
            ' With DataDir "C:\App", DB "Drugs" and an extension of ".db", the source is
            ' "C:\App\Drugs.db". Where the separator is "/", every backslash becomes "/".
            Conn.ConnectionString = "Data Source=" & (DataDir & "\" & DB & SqLite_DB_Ext).Replace("\", IO.Path.DirectorySeparatorChar)
            Try
                ' Open alone does not read the file. Counting SQLITE_MASTER forces a real read, so
                ' a wrong key or a non-database file fails here instead of at the caller's first
                ' query.
                Conn.SetPassword("DB_PASSWORD_PLACEHOLDER")
                Conn.Open()
                Dim Cmd As SQLiteCommand = Conn.CreateCommand()
                Cmd.CommandText = "SELECT COUNT(*) From SQLITE_MASTER"
                Cmd.ExecuteScalar()
                Result = True
            Catch ex As EntryPointNotFoundException ' no encryption in this SQLite build
                ' The provider has no encryption entry point, so the key is cleared and the
                ' unencrypted open path decides the result.
                Conn.SetPassword("")
                Result = OpenConnection_Local_UnEncrypted(Conn, DB)
            Catch ex As SQLiteException
                ' A "not a database" error means the key does not match the file, for example a
                ' file that was never encrypted. The file is then opened without a key and
                ' ChangePassword encrypts it with the key in place.
                If ex.ErrorCode = Not_A_Database Then
                    Try
                        If Conn.State = ConnectionState.Open Then
                            Conn.Close()
                        End If
                        Conn.SetPassword("")
                        Conn.Open()
                        Conn.ChangePassword("DB_PASSWORD_PLACEHOLDER")
                        Dim Cmd As SQLiteCommand = Conn.CreateCommand()
                        Cmd.CommandText = "SELECT COUNT(*) From SQLITE_MASTER"
                        Cmd.ExecuteScalar()
                        Result = True
                    Catch ex2 As Exception
                        ' Re-keying failed. The connection has no key set at this point, so the
                        ' file is probed as plain; only a failed probe gives False.
                        Try
                            If Conn.State <> ConnectionState.Open Then
                                Conn.Open()
                            End If
                            Dim Cmd As SQLiteCommand = Conn.CreateCommand()
                            Cmd.CommandText = "SELECT COUNT(*) From SQLITE_MASTER"
                            Cmd.ExecuteScalar()
                            Result = True
                        Catch ex3 As Exception
                            Result = False
                        End Try
                    End Try
                Else
                    ' Any other SQLite error fails the open. The message box appears only when the
                    ' caller asked for it.
                    If User_Msg Then
                        MsgBox("SQLite Connection to database Failed" & vbCrLf & vbCrLf & "Database=" & DB & vbCrLf & "Msg:" & ex.Message, MsgBoxStyle.OkOnly)
                    End If
                    Result = False
                End If
            End Try
        Else
            Result = True
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Delegates to OpenConnection2 with the message box enabled and Reload_Auth False.
    ''' </summary>
    Public Function OpenConnection_Port(ByRef Conn As SQLiteConnection, ByVal DB As String, ByVal PortNo As Int32) As Boolean
        Return OpenConnection2(Conn, DB, True, False)
    End Function

    ''' <summary>
    ''' The "ff" pattern keeps two fraction digits, for example 2024-03-05 14:07:09.25.
    ''' Return_Date_TimeStamp below stops at the seconds.
    ''' </summary>
    Public Function Return_TimeStamp(ByVal Rdr As SQLiteDataReader, ByVal Index As Int32) As String
        Return Format(Cmn_NonSQL.Return_Date(Rdr(Index).ToString, #12/31/2099#), "yyyy-MM-dd HH:mm:ss.ff")
    End Function

    Public Function Return_Date_TimeStamp(ByVal Rdr As SQLiteDataReader, ByVal Index As Int32) As String
        Return Format(Cmn_NonSQL.Return_Date(Rdr(Index).ToString, #12/31/2099#), "yyyy-MM-dd HH:mm:ss")
    End Function

    Public Function Return_TimeStamp(ByVal Tstmp As String) As String
        Return Format(Cmn_NonSQL.Return_Date(Tstmp, #12/31/2099#), "yyyy-MM-dd HH:mm:ss.ff")
    End Function

    Public Function DBMS_Table_Exists(ByVal DB As String, ByVal TbName As String, Optional ByVal PortNo As Int32 = -1) As Boolean
        ' The answer always comes from the SQLite helper, whatever PortNo holds.
        Return SQLite_Table_Exists(DB, TbName)
    End Function

    ''' <summary>
    ''' Reads the DB_NAME/TB_NAME pairs listed in DROPTB and drops each listed table that still
    ''' exists. Any database left empty by this is then removed. Returns the drop errors without
    ''' blank entries.
    ''' </summary>
    Public Function Drop_Tables_No_Longer_Required() As List(Of String)
        Dim Conn As New SQL_Connectors(1)
        Dim Err_List As New List(Of String)
        Dim Tbl_List As New List(Of Tbl_Struc)
        Dim Tbl As Tbl_Struc = Nothing

        If OpenConnection_Local_UnEncrypted(Conn.Conn, DDL_DataBase, Nothing) Then
            Conn.Cmd.CommandText = "SELECT DB_NAME, TB_NAME FROM DROPTB "
            Try
                Conn.Rdr = Conn.Cmd.ExecuteReader()
            Catch ex As Exception
                Err_List.Add("Cannot Access DropTB Definition Table")
            End Try
            ' When DROPTB could not be read, its rows are skipped, the loop below sees an empty
            ' list, and only the access error is returned.
            If Err_List.Count = 0 Then
                While Conn.Rdr.Read
                    Tbl.DB_Name = CStr(Conn.Rdr(0))
                    Tbl.Tb_Name = CStr(Conn.Rdr(1))
                    Tbl_List.Add(Tbl)
                End While
                Conn.Rdr.Close()
            End If
            Conn.Conn.Close()
        End If
        For I As Int32 = 0 To Tbl_List.Count - 1
            If SQLite_Table_Exists(Tbl_List(I).DB_Name, Tbl_List(I).Tb_Name) Then
                Err_List.AddRange(SQLite_Drop_Table(Tbl_List(I).DB_Name, Tbl_List(I).Tb_Name))
            End If
            ' Runs whether or not a table was dropped, so an already empty listed database is
            ' removed as well.
            If SQLite_Database_Empty(Tbl_List(I).DB_Name) Then
                SQLite_Drop_Database(Tbl_List(I).DB_Name)
            End If
        Next
        Conn.Dispose()
        Return Remove_Blank_Error_Entries(Err_List)
    End Function

    ''' <summary>
    ''' The renames run before the checks, so the table, index and primary-key validations see the
    ''' renamed tables and columns. Errors are returned in that same order.
    ''' </summary>
    Public Function Validate_DBMS_Database(ByVal DB As String, Optional ByVal PortNo As Int32 = -1) As List(Of String)
        Dim Err_List As New List(Of String)

        Err_List.AddRange(SqLite_Rename_Tables(DB))
        Err_List.AddRange(Sqlite_Rename_Columns(DB))
        Err_List.AddRange(Validate_Sqlite_Tables(DB))
        Err_List.AddRange(Validate_Sqlite_Index(DB))
        Err_List.AddRange(Validate_Sqlite_Primary_Key(DB))
        Return Err_List
    End Function

    ''' <summary>
    ''' Builds the struct from fixed values on every call, with New_Install always True.
    ''' </summary>
    Public Function Load_MySql_Auth() As DBMS_Auth_Struc
        Dim Auth As DBMS_Auth_Struc

        Auth.Password = Cmn_NonSQL.AES_Decrypt("")
        Auth.Port = CInt("3306")
        Auth.Server = "Server"
        Auth.User = "Zentaza"
        Auth.New_Install = True
        Return Auth
    End Function

    Public Function DBMS_DB_Field_Exist(ByVal DB As String, ByVal Table As String, ByVal Field As String, Optional ByVal PortNo As Int32 = -1) As Boolean
        Return SQLite_DB_Field_Exist(DB, Table, Field)
    End Function

    ''' <summary>
    ''' Copies the rows of Tb_Name from Old_DB into the same table in New_DB, then drops the table
    ''' from Old_DB. This happens only when the table exists in both databases, the source has rows,
    ''' and every insert commits.
    ''' </summary>
    Public Function Transfer_Table_From_DB(ByVal Tb_Name As String, ByVal Old_DB As String, ByVal New_DB As String) As Boolean
        Dim Conn_DDL As New SQL_Connectors(1)
        Dim Conn_Spare As New SQL_Connectors(1)
        Dim Conn_Old As New SQL_Connectors(1)
        Dim Conn_New As New SQL_Connectors(1)
        Dim Result As Boolean = True
        ' DDL_List is shared class state. It is rebuilt here and passed to Build_Select and
        ' Build_Insert_Stmt, so it holds the column definitions for New_DB only while this method
        ' runs.
        DDL_List.Clear()
        Dim Rec As DDL_Def_Struc
        Dim Insert_List As List(Of String)
        Dim Err_Cnt As Int32
        Dim Tb_Exist As String

        If OpenConnection_Local_UnEncrypted(Conn_DDL.Conn, DDL_DataBase, Nothing) Then
            Conn_DDL.Cmd.CommandText = "SELECT COL_NAME, COL_TYPE, COL_WIDTH, COL_DEFAULT FROM DDL_DEF "
            Conn_DDL.Cmd.CommandText &= " WHERE TB_name=@TB_NAME AND DB_NAME = @DB_NAME  AND ENGINE ="
            Conn_DDL.Cmd.Parameters.AddWithValue("@TB_NAME", Tb_Name)
            Conn_DDL.Cmd.Parameters.AddWithValue("@DB_NAME", New_DB)
            ' The ENGINE filter depends on the application's major version: 10 or higher reads the
            ' MYSQL definitions, anything lower reads the SQLITE ones.
            If My.Application.Info.Version.Major >= 10 Then
                Conn_DDL.Cmd.CommandText &= "'MYSQL'"
            Else
                Conn_DDL.Cmd.CommandText &= "'SQLITE'"
            End If
            Conn_DDL.Rdr = Conn_DDL.Cmd.ExecuteReader()
            While Conn_DDL.Rdr.Read
                Rec.Col_Name = Conn_DDL.Rdr(0).ToString
                Rec.Col_Type = Conn_DDL.Rdr(1).ToString
                Rec.Col_Length = CInt(Conn_DDL.Rdr(2))
                Rec.Col_Default = Conn_DDL.Rdr(3).ToString
                Rec.Table_Name = Tb_Name
                Rec.DB_Name = New_DB
                DDL_List.Add(Rec)
            End While
            Conn_DDL.Rdr.Close()
            Conn_DDL.Conn.Close()
        End If
        Insert_List = New List(Of String)
        Err_Cnt = 0
        Tb_Exist = "NO"
        ' Tb_Exist becomes "SAME" only when both databases already contain the table. Otherwise
        ' nothing is copied or dropped.
        If SQLite_Table_Exists(Old_DB, Tb_Name) And SQLite_Table_Exists(New_DB, Tb_Name) Then
            Tb_Exist = "SAME"
        End If
        If Tb_Exist <> "NO" AndAlso (OpenConnection2(Conn_Old.Conn, Old_DB, True) And OpenConnection2(Conn_New.Conn, New_DB, True)) Then
            Conn_Old.Cmd.CommandText = " SELECT COUNT(*) FROM " & Tb_Name
            ' An empty source table skips the read. Insert_List then stays empty, so the old table
            ' is neither copied nor dropped.
            If CInt(Conn_Old.Cmd.ExecuteScalar()) > 0 Then
                Conn_Old.Cmd.CommandText = Build_Select(Tb_Name, New_DB, DDL_List, Get_Where_Clause(Tb_Name, Old_DB))
                Try
                    Conn_Old.Rdr = Conn_Old.Cmd.ExecuteReader()
                    While Conn_Old.Rdr.Read
                        Insert_List.Add(Build_Insert_Stmt(New_DB, Tb_Name, Conn_Old.Rdr, DDL_List))
                    End While
                    Conn_Old.Rdr.Close()
                Catch ex As Exception
                    Send_Error(Reflection.MethodBase.GetCurrentMethod().Name, Conn_Old.Cmd.CommandText, ex.Message)
                    Err_Cnt += 1
                End Try
            End If
            ' All inserts run in one transaction on New_DB. The first failing insert rolls back
            ' the rows already inserted and stops the loop, so New_DB gets either every row or
            ' none.
            If Insert_List.Count > 0 Then
                Try
                    Conn_New.Trx = Conn_New.Conn.BeginTransaction()
                    Conn_New.Cmd.Transaction = Conn_New.Trx
                Catch ex As Exception
                    Err_Cnt += 1
                End Try
                If Err_Cnt = 0 Then
                    For I As Int32 = 0 To Insert_List.Count - 1
                        Conn_New.Cmd.CommandText = Insert_List(I)
                        Try
                            Conn_New.Cmd.ExecuteNonQuery()
                        Catch ex As Exception
                            Err_Cnt += 1
                            Conn_New.Trx.Rollback()
                            Exit For
                        End Try
                    Next
                    If Err_Cnt = 0 Then
                        Conn_New.Trx.Commit()
                    End If
                End If
                ' The source table is dropped only after a clean commit. A read error, a
                ' transaction error or an insert error leaves Old_DB untouched.
                If Err_Cnt = 0 Then
                    Conn_Old.Cmd.CommandText = "DROP TABLE " & Tb_Name
                    Conn_Old.Cmd.ExecuteNonQuery()
                End If
            End If
            Conn_Old.Conn.Close()
            Conn_New.Conn.Close()
        End If
        Conn_DDL.Dispose()
        Conn_New.Dispose()
        Conn_Old.Dispose()
        Conn_Spare.Dispose()
        Return Result
    End Function

    ' Shared by SQLite_Connectors and SQL_Connectors: see their Dispose.
    Friend Shared ReadOnly GC_Lock As New Object

    ''' <summary>
    ''' Wraps one SQLite connection with its command, reader and transaction. These are public
    ''' fields that the caller fills and then releases through Dispose.
    ''' </summary>
    Public Class SQLite_Connectors
        Public Const Verify_Patient As Int32 = 1
        Public Enum Access_Type As Int32
            Reader = 0
            Writer = 1
        End Enum
        Public Conn As SQLiteConnection
        Public Cmd As SQLiteCommand
        Public Rdr As SQLiteDataReader
        Public Trx As SQLiteTransaction

        ''' <summary>
        ''' Cmd is replaced by Conn.CreateCommand, so the command is already bound to Conn and needs
        ''' no Connection assignment before use. S is not read.
        ''' </summary>
        Public Sub New(ByVal S As Int32)
            Conn = New SQLiteConnection()
            Cmd = New SQLiteCommand()
            Cmd = Conn.CreateCommand()
        End Sub

        ''' <summary>
        ''' Releases the parts in the order reader, transaction, command, connection, then forces a
        ''' collection. Each release is guarded, so one failure does not stop the rest.
        ''' </summary>
        Public Sub Dispose()
            If Not Rdr Is Nothing Then
                If Not Rdr.IsClosed Then
                    Try
                        Rdr.Close()
                    Catch ex As Exception
                    End Try
                End If
                Try
                    Rdr.Dispose()
                    Rdr = Nothing
                Catch ex As Exception
                End Try
            End If
            If Not Trx Is Nothing Then
                Try
                    Trx.Dispose()
                    Trx = Nothing
                Catch ex As Exception
                End Try
            End If
            If Not Cmd Is Nothing Then
                Cmd.Dispose()
                Cmd = Nothing
            End If
            If Not Conn Is Nothing Then
                Try
                    If Conn.State = ConnectionState.Open Then
                        Conn.Close()
                    End If
                Catch ex As Exception
                End Try
            End If
            If Not Conn Is Nothing Then
                Try
                    Conn.Dispose()
                    Conn = Nothing
                Catch ex As Exception
                End Try
            End If
            Try
                ' Under Mono two threads waiting for the finalizers at once can both wait for ever; one
                ' waits at a time.
                SyncLock GC_Lock
                    GC.Collect()
                    GC.WaitForPendingFinalizers()
                End SyncLock
            Catch ex As Exception
            End Try
        End Sub
    End Class

    ''' <summary>
    ''' Same fields as SQLite_Connectors, but it implements IDisposable and is the wrapper used by
    ''' the methods of this class.
    ''' </summary>
    Public Class SQL_Connectors : Implements IDisposable
        Public Enum Database As Int32
            Shadow_Minder = 1
        End Enum
        Public Conn As SQLiteConnection
        Public Cmd As SQLiteCommand
        Public Rdr As SQLiteDataReader
        Public Trx As SQLiteTransaction

        ''' <summary>
        ''' As in SQLite_Connectors, Cmd comes from Conn.CreateCommand and is bound to Conn. S is
        ''' not read.
        ''' </summary>
        Public Sub New(ByVal S As Int32)
            Conn = New SQLiteConnection()
            Cmd = New SQLiteCommand()
            Cmd = Conn.CreateCommand()
        End Sub

        ''' <summary>
        ''' Each field is set to Nothing in a Finally, so calling Dispose a second time skips every
        ''' part already released. Unlike SQLite_Connectors, the connection is released before the
        ''' command.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            If Not Rdr Is Nothing Then
                Try
                    If Not Rdr.IsClosed Then
                        Rdr.Close()
                    End If
                Catch ex As Exception
                End Try
                Try
                    Rdr.Dispose()
                Catch ex As Exception
                Finally
                    Rdr = Nothing
                End Try
            End If
            If Not Conn Is Nothing Then
                Try
                    If Conn.State = ConnectionState.Open Then
                        Conn.Close()
                    End If
                Catch ex As Exception
                End Try
                Try
                    Conn.Dispose()
                Catch ex As Exception
                Finally
                    Conn = Nothing
                End Try
            End If
            If Not Cmd Is Nothing Then
                Try
                    Cmd.Dispose()
                Catch ex As Exception
                Finally
                    Cmd = Nothing
                End Try
            End If
            ' The transaction reference is only dropped here. It is not disposed, so any commit or
            ' rollback must already have happened.
            If Not Trx Is Nothing Then
                Try
                    Trx = Nothing
                Catch ex As Exception
                End Try
            End If
            Try
                ' Under Mono two threads waiting for the finalizers at once can both wait for ever; one
                ' waits at a time.
                SyncLock GC_Lock
                    GC.Collect()
                    GC.WaitForPendingFinalizers()
                End SyncLock
            Catch ex As Exception
            End Try
        End Sub
    End Class

    Public Delegate Sub Archive_Task_DebugEventHandler(Msg As String)
    Public Delegate Sub Config_Progress_ChangedEventHandler(ByVal iNewProgress As Long)

    Public Structure DBMS_Auth_Struc
        Dim Server As String
        Dim Port As Int32
        Dim User As String
        Dim Password As String
        Dim New_Install As Boolean
    End Structure

    Public Structure DDL_Def_Struc
        Dim DB_Name As String
        Dim Table_Name As String
        Dim Col_Name As String
        Dim Col_Type As String
        Dim Col_Default As String
        Dim Col_Length As Int32
    End Structure

    Public Structure Deleted_Med_List_Struc
        Dim IDNO As Int32
        Dim RXNO As String
        Dim RXName As String
    End Structure
    Public Structure Deleted_Patient_List_Struc
        Dim IDNO As Int32
        Dim LastName As String
        Dim FirstName As String
    End Structure

    Public Structure Img_List_Struc
        Dim Cfg_ITEM As String
        Dim FN As String
    End Structure

    Public Delegate Sub LocalMed_Apply_Progress_ChangedEventHandler(ByVal iNewProgress As Long)

    Public Structure Log_Entry
        Dim idno As Int32
        Dim guid As String
        Dim event_log As String
        Dim userid As String
        Dim old_value As String
        Dim new_value As String
        Dim comment As String
    End Structure

    Structure MOR_CONVERT_Struc
        Dim Config_No As Int32
        Dim Repeat_DAte_Block As Boolean
        Dim Date_Block_Qty As Int32
        Dim Med_Date_Bloc_Qty As Int32
        Dim Int_Time_Date_Bloc_Qty As Int32
    End Structure

    Public Delegate Sub Master_Drug_DB_ProgressEventHandler(ByVal iNewProgress As Long)

    Public Structure Master_Drug_DB_Struc
        Dim Result As Boolean
        Dim New_NDC As Int32
        Dim Updates As Int32
        Dim Deleted As Int32
        Dim No_Touch As Int32
    End Structure

    Public Structure PRN_Serials_Struc
        Dim PRN_Drug_Name As String
        Dim Serials As String
        Dim NB_Cells As Int32
    End Structure

    Public Structure PRT_to_No_Struc
        Dim FN As String
        Dim IndexNo As Int32
    End Structure

    Public Structure Presc_List_Struc
        Dim LastName As String
        Dim FirstName As String
        Dim Title As Int32
    End Structure

    Public Delegate Sub Reformat_Date_CountEventHandler(Total_Recs As Long, Table As String, Field As String)
    Public Delegate Sub Reformat_Progress_ChangedEventHandler(ByVal iNewProgress As Long)

    Public Structure SNList_Data_Struc
        Dim Patient As String
        Dim PRTFile As String
        Dim FLine As String
    End Structure

    Structure SPC_Process_Struc
        Dim NDC9 As String
        Dim SPC As String
    End Structure

    Public Delegate Sub SplashBox_ProgressEventHandler(ByVal Pct As Integer, ByVal Msg As String)
    Public Delegate Sub Start_Config_ProgressEventHandler()
    Public Delegate Sub Task_ProgressEventHandler(Cur As Integer, Tot As Integer)

    Public Structure Tbl_Struc
        Dim DB_Name As String
        Dim Tb_Name As String
        Dim Engine As String
        Dim Rows As Int32
    End Structure
End Class

''' <summary>
''' Process-wide state shared by socket code: one gate for socket actions, a cached resolved
''' address, and locks for the DNS cache and metadata.
''' </summary>
Public Module GlobalSocketControl
    ' ============================================================================================
    ' CORE SOCKET SYNCHRONIZATION
    ' ============================================================================================

    ' Single global lock for all socket-related actions
    Public ReadOnly GlobalSocketLock As New Threading.SemaphoreSlim(1, 1)

    ' ============================================================================================
    ' DNS & METADATA HELPERS (Thread-Safe)
    ' ============================================================================================

    ' Cached DNS entry for reuse across threads
    Public ResolvedIPAddress As Net.IPAddress = Nothing
    ''' <summary>
    ''' Holds DateTime.MinValue until a resolution time is stored.
    ''' </summary>
    Public HostnameLastResolvedUtc As DateTime = DateTime.MinValue

    ' Lock object for managing DNS/IP metadata safely
    Public Lock_DnsCache As New Object

    ' Optional diagnostic / logging variable
    ' (can be -1 initially to indicate no lock yet)
    Public LastLockHolderId As Integer = -1
    Public ReadOnly Lock_Metadata As New Object

End Module
''' <summary>
''' Appends timestamped lines to a log file in DataDir. VerboseLoggingEnabled turns this on and off
''' for every caller at once.
''' </summary>
Public Module SocketLogger
    Public Property VerboseLoggingEnabled As Boolean = True
    Private _idCounter As Integer = 0
    Private Cmn_Nonsql As New Non_SQL
    ''' <summary>
    ''' Interlocked.Increment gives each caller a distinct id even across threads. The first id is
    ''' 1, so ids from this method always get the "#" prefix in Log.
    ''' </summary>
    Public Function NextCallId() As Integer
        Return Threading.Interlocked.Increment(_idCounter)
    End Function

    ' Add callId to every log call to know what thread/call is being logged.
    Private ReadOnly LogLock As New Object()
    ''' <summary>
    ''' A ReadOnly module field is evaluated once, when the module is first used. A later change to
    ''' DataDir does not move the log file.
    ''' </summary>
    Private ReadOnly LogFilePath As String = SQL_Cls.DataDir & "\SocketLog.txt"

    ''' <summary>
    ''' Message is decrypted and split on "{|}", and only the first piece is written. For example,
    ''' Action "Connect" with callId 7 gives "[14:07:09.123] #0007 Connect Msg:&lt;first piece&gt;".
    ''' </summary>
    Public Sub Log(Action As String, Message As String, callId As Integer)
        If Not VerboseLoggingEnabled Then Return
        Message = Cmn_Nonsql.AES_Decrypt(Message)
        Dim Msg() As String = Split(Message, "{|}")

        ' A callId of 0 or less leaves out the id prefix, so the line starts straight after the
        ' time.
        Dim idPart As String = If(callId > 0, $"#{callId:D4} ", "")
        Dim logLine As String = $"[{DateTime.Now:HH:mm:ss.fff}] {idPart}{Action}"
        If Msg(0).Trim.Length > 0 Then
            logLine &= $" Msg:{Msg(0)}"
        End If


        ' LogLock keeps appends from threads of this process from interleaving. The file is opened
        ' and closed for each line, so every line reaches the file before the lock is released.
        SyncLock LogLock
            Try
                Using sw As New StreamWriter(LogFilePath, True, System.Text.Encoding.UTF8)
                    sw.WriteLine(logLine)
                End Using
            Catch
                ' Logging errors are swallowed silently
            End Try
        End SyncLock
    End Sub
End Module

''' <summary>
''' Send_MySQL_info only calls Dispose, which tells the runtime not to run a finalizer for this
''' instance.
''' </summary>
Public Class Thread_MySQL_Info
    Implements IDisposable
    Public Sub Send_MySQL_info(ByVal Cfg As Non_SQL.Common_Config_Struc)
        Dispose()
    End Sub
    Public Overridable Overloads Sub Dispose() _
          Implements IDisposable.Dispose
        System.GC.SuppressFinalize(Me)
    End Sub
End Class
