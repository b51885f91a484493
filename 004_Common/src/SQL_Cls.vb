' Reads and rewrites rows in SQLite databases opened through OpenConnection_Port, and holds shared
' folder paths, format strings and progress events for the rest of the class. Standardize_HOAs
' makes three passes over MEDS to rewrite the AM, PM, SP and HS hour columns. ReApply_SPC_Process
' copies SPC_PROCESS from source 'M' NDC rows onto other rows whose NDC_NO has the same first nine
' characters. In each pass the UPDATE strings are collected while a reader is open, and they run
' only after that reader is closed, because the one command object is shared. The connection is
' closed only when it opened, and the connector set is disposed in Finally on every path.
Imports System.Data.SQLite
Imports System.Globalization

Partial Public Class SQL_Cls
    Implements IDisposable

    ''' <summary>
    ''' The path is built with a backslash separator on top of the common application data folder.
    ''' </summary>
    Public Shared DataDir As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Zentaza"
    ' Off Windows (no Program Files folder) the programs run from their one build folder.
    Public Shared ProgramDir As String = If(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) = "", AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c), Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\Zentaza")
    ''' <summary>
    ''' Unlike ProgramDir, this has no fallback for an empty ProgramFiles path, and in that case the
    ''' result is only the backslash-prefixed folder name.
    ''' </summary>
    Public Shared HL7_ProgramDir As String = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\Zentaza_HL7"

    Public Shared SECURITY_DB As String = "DISPSECU"

    ' PROGRESS 
    ':: Progress Bar monitoring, this is used only in the Client side when Drug (SQLLite) DB needs to \ is being synchronized from Central Server
    Public Event Task_Progress As Task_ProgressEventHandler
    Public Event SplashBox_Progress As SplashBox_ProgressEventHandler

    Public Event Archive_Task_Debug As Archive_Task_DebugEventHandler

    Public Event Config_Progress_Changed As Config_Progress_ChangedEventHandler
    Public Event Start_Config_Progress As Start_Config_ProgressEventHandler

    Public Event Reformat_Date_Count As Reformat_Date_CountEventHandler
    Public Event Reformat_Progress_Changed As Reformat_Progress_ChangedEventHandler

    Public Event LocalMed_Apply_Progress_Changed As LocalMed_Apply_Progress_ChangedEventHandler

    Public Event Master_Drug_DB_Progress As Master_Drug_DB_ProgressEventHandler

    ' FIELD LEVEL - Used by Validation tests
    Public F_Line As Non_SQL.F_Line_Struc
    ' DATABASES
    '   DB's to support all the ZENTAZA

    ' TO DETECT REDUNDANT CALL

    ' Twin Declarations to support two DBMS yet still allow for DBMS agnostic Programming
    ' MySQL - SQL Server/MS Access/Firebird
    Public MySQL_Auth As DBMS_Auth_Struc

    ' Instantiated non_SQL Class object variable definition

    ' .DB Table definitions
    Public Const SqLite_DB_Ext As String = ".DB3"

    ' IMPORTANT FORMATS HERE
    Public Const Std_Hour As String = "HHmm"
    ''' <summary>
    ''' Zero-padded, 24-hour, minute precision, so stamps in this format sort correctly as plain
    ''' strings.
    ''' </summary>
    Public Const Std_Date_Tmst As String = "yyyy-MM-dd HH:mm"

    ' open table structure for updating SQLite MEDS databases

    Public Sub Standardize_HOAs(Optional PortNo As Integer = -1)

        ' clean up the hours before set and take
        If PortNo = -1 Then
            ' -1 means "use the configured MySQL_Auth port", and the port is then handed to
            ' OpenConnection_Port.
            PortNo = MySQL_Auth.Port
        End If

        ' A single connector set supplies Conn, Cmd, Rdr and Trx, and all three passes below reuse
        ' it.
        Dim SQL As SQL_Connectors = New SQL_Cls.SQL_Connectors(1) 'ByVal 1 connector objects

        Dim Hours_Cmd As List(Of String) = New List(Of String)

        ' If the open fails, ret is False, no pass runs, and Finally only disposes the connectors.
        Dim ret As Boolean = OpenConnection_Port(SQL.Conn, Manual_Interface_DataBase, PortNo)
        Try
        If ret Then
            SQL.Cmd.CommandText = "Select idno, pill_no, AM_HOA, PM_HOA, SP_HOA, HS_HOA from MEDS "
            ' This catches blank values and compact Std_Hour ("HHmm") values. LENGTH of a NULL
            ' column is NULL, so a row whose four columns are all NULL is not selected.
            SQL.Cmd.CommandText &= " where LENGTH(AM_HOA) <= 4 Or LENGTH(PM_HOA) <= 4 Or LENGTH(SP_HOA) <= 4 Or LENGTH(HS_HOA) <= 4 "
            SQL.Rdr = SQL.Cmd.ExecuteReader
            Dim Set_Hour As String
            While SQL.Rdr.Read()
                Set_Hour = "UPDATE MEDS SET "

                ' A blank value gets the default time. A 4-character value such as "0830" becomes
                ' "08:30". Any other length, such as "08:30", is left out of the SET list.
                If SQL.Rdr(2).ToString.Trim.Length = 0 Then
                    Set_Hour &= "AM_HOA = '08:00',"
                ElseIf SQL.Rdr(2).ToString.Trim.Length = 4 Then
                    Set_Hour &= "AM_HOA = '" & SQL.Rdr(2).ToString.Substring(0, 2) & ":" & SQL.Rdr(2).ToString.Substring(2, 2) & "',"
                End If

                If SQL.Rdr(3).ToString.Trim.Length = 0 Then
                    Set_Hour &= "PM_HOA = '12:00',"
                ElseIf SQL.Rdr(3).ToString.Trim.Length = 4 Then
                    Set_Hour &= "PM_HOA = '" & SQL.Rdr(3).ToString.Substring(0, 2) & ":" & SQL.Rdr(3).ToString.Substring(2, 2) & "',"
                End If

                If SQL.Rdr(4).ToString.Trim.Length = 0 Then
                    Set_Hour &= "SP_HOA = '17:00',"
                ElseIf SQL.Rdr(4).ToString.Trim.Length = 4 Then
                    Set_Hour &= "SP_HOA = '" & SQL.Rdr(4).ToString.Substring(0, 2) & ":" & SQL.Rdr(4).ToString.Substring(2, 2) & "',"
                End If

                If SQL.Rdr(5).ToString.Trim.Length = 0 Then
                    Set_Hour &= "HS_HOA = '20:00',"
                ElseIf SQL.Rdr(5).ToString.Trim.Length = 4 Then
                    Set_Hour &= "HS_HOA = '" & SQL.Rdr(5).ToString.Substring(0, 2) & ":" & SQL.Rdr(5).ToString.Substring(2, 2) & "'"
                End If
                ' Every clause except the HS one ends with a comma, so the last clause present may
                ' leave a trailing comma to strip.
                Set_Hour = Set_Hour.TrimEnd(","c)
                ' The key values are concatenated unquoted, so the statement targets the row by
                ' its IDNO and PILL_NO.
                Set_Hour &= " WHERE IDNO = " & SQL.Rdr(0).ToString & " AND PILL_NO = " & SQL.Rdr(1).ToString
                Hours_Cmd.Add(Set_Hour)
            End While
            SQL.Rdr.Close()
            If Hours_Cmd.Count > 0 Then
                ' All statements share one transaction. A failing statement is reported through
                ' Send_Error and the loop goes on, and Commit still runs afterwards.
                SQL.Trx = SQL.Conn.BeginTransaction
                For i_ As Integer = 0 To Hours_Cmd.Count - 1
                    SQL.Cmd.CommandText = Hours_Cmd(i_)
                    Try
                        SQL.Cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Send_Error(System.Reflection.MethodInfo.GetCurrentMethod.Name, SQL.Cmd.CommandText, ex.Message)
                    End Try
                Next
                SQL.Trx.Commit()
            End If

            '   now check to see if PID delimited but HOA not
            SQL.Cmd.CommandText = " SELECT IDNO, PILL_NO, AM_HOA, PM_HOA, SP_HOA, HS_HOA, INTAKE_TIME from MEDS "
            ' Second pass: rows whose INTAKE_TIME holds "##" but whose AM_HOA is not yet
            ' "|"-delimited.
            SQL.Cmd.CommandText &= " WHERE INTAKE_TIME LIKE '%##%' AND AM_HOA NOT LIKE '%|%'"
            SQL.Rdr = SQL.Cmd.ExecuteReader()
            Dim d_cnt As Integer
            Dim HOA_Array As String()
            Dim Val As String
            Dim Data_pos As Integer
            Dim new_HOA As String
            While SQL.Rdr.Read()
                Set_Hour = "UPDATE MEDS SET "

                d_cnt = 0
                ' Only the first ";" segment is examined. Each "##" found there adds one extra
                ' delimited hour.
                HOA_Array = Split(SQL.Rdr(6).ToString, ";")
                Data_pos = 0
                ' Worked case: "A##B##C" is cut to "B##C" and then "C", so d_cnt = 2 and the AM
                ' column becomes "08:00|08:00|08:00".
                While HOA_Array(0).IndexOf("##") >= 0
                    Data_pos = HOA_Array(0).IndexOf("##")
                    d_cnt += 1
                    HOA_Array(0) = HOA_Array(0).Substring(Data_pos + 2, HOA_Array(0).Length - Data_pos - 2)
                End While

                ' The first five characters ("HH:mm") of an existing value are kept. Anything
                ' shorter falls back to the default.
                If SQL.Rdr(2).ToString.Trim.Length >= 5 Then
                    Val = SQL.Rdr(2).ToString.Substring(0, 5)
                Else
                    Val = "08:00"
                End If
                new_HOA = Val
                ' The result holds d_cnt + 1 copies of Val joined by "|".
                For d_ As Integer = 1 To d_cnt
                    new_HOA &= "|" & Val
                Next
                Set_Hour &= "AM_HOA = '" & new_HOA & "'"

                If SQL.Rdr(3).ToString.Trim.Length >= 5 Then
                    Val = SQL.Rdr(3).ToString.Substring(0, 5)
                Else
                    Val = "12:00"
                End If
                new_HOA = Val
                For d_ As Integer = 1 To d_cnt
                    new_HOA &= "|" & Val
                Next
                Set_Hour &= ",PM_HOA = '" & new_HOA & "'"
                If SQL.Rdr(4).ToString.Trim.Length >= 5 Then
                    Val = SQL.Rdr(4).ToString.Substring(0, 5)
                Else
                    ' The SP default in this pass is 16:00, while the first pass uses 17:00.
                    Val = "16:00"
                End If
                new_HOA = Val
                For d_ As Integer = 1 To d_cnt
                    new_HOA &= "|" & Val
                Next
                Set_Hour &= ",SP_HOA = '" & new_HOA & "'"
                If SQL.Rdr(5).ToString.Trim.Length >= 5 Then
                    Val = SQL.Rdr(5).ToString.Substring(0, 5)
                Else
                    Val = "20:00"
                End If
                new_HOA = Val
                For d_ As Integer = 1 To d_cnt
                    new_HOA &= "|" & Val
                Next
                Set_Hour &= ",HS_HOA = '" & new_HOA & "'"
                Set_Hour &= " WHERE IDNO = " & SQL.Rdr(0).ToString & " AND PILL_NO = " & SQL.Rdr(1).ToString
                ' Hours_Cmd is not cleared between passes. The next transaction therefore re-runs
                ' the earlier passes' statements before the new ones.
                Hours_Cmd.Add(Set_Hour)
            End While
            SQL.Rdr.Close()
            If Hours_Cmd.Count > 0 Then
                SQL.Trx = SQL.Conn.BeginTransaction
                For i_ As Integer = 0 To Hours_Cmd.Count - 1
                    SQL.Cmd.CommandText = Hours_Cmd(i_)
                    Try
                        SQL.Cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Send_Error(System.Reflection.MethodInfo.GetCurrentMethod.Name, SQL.Cmd.CommandText, ex.Message)
                    End Try
                Next
                SQL.Trx.Commit()
            End If

            SQL.Cmd.CommandText = " SELECT IDNO, PILL_NO, AM_HOA, PM_HOA, SP_HOA, HS_HOA from MEDS "
            ' Third pass, the reverse of the second: INTAKE_TIME has no "##" but AM_HOA is
            ' delimited, so each column collapses to a single hour.
            SQL.Cmd.CommandText &= " WHERE INTAKE_TIME NOT LIKE '%##%' AND AM_HOA LIKE '%|%'"
            SQL.Rdr = SQL.Cmd.ExecuteReader
            Dim Setting As String
            While SQL.Rdr.Read()
                Set_Hour = "UPDATE MEDS SET "

                If SQL.Rdr(2).ToString.Trim.Contains("|") Then
                    ' The first delimited value is kept, so "08:00|08:00" becomes "08:00".
                    Setting = Split(SQL.Rdr(2), "|")(0)
                Else
                    Setting = "08:00"
                End If
                Set_Hour &= "AM_HOA = '" & Setting & "'"

                If SQL.Rdr(3).ToString.Trim.Contains("|") Then
                    Setting = Split(SQL.Rdr(3), "|")(0)
                Else
                    ' Values without "|" are written back unchanged.
                    Setting = SQL.Rdr(3).ToString
                End If
                Set_Hour &= ",PM_HOA = '" & Setting & "'"

                If SQL.Rdr(4).ToString.Trim.Contains("|") Then
                    Setting = Split(SQL.Rdr(4), "|")(0)
                Else
                    Setting = SQL.Rdr(4).ToString
                End If
                Set_Hour &= ",SP_HOA = '" & Setting & "'"

                If SQL.Rdr(5).ToString.Trim.Contains("|") Then
                    Setting = Split(SQL.Rdr(5), "|")(0)
                Else
                    Setting = SQL.Rdr(5).ToString
                End If
                Set_Hour &= ",HS_HOA = '" & Setting & "'"

                Set_Hour &= " WHERE IDNO = " & SQL.Rdr(0).ToString & " AND PILL_NO = " & SQL.Rdr(1).ToString
                Hours_Cmd.Add(Set_Hour)
            End While
            SQL.Rdr.Close()
            If Hours_Cmd.Count > 0 Then
                SQL.Trx = SQL.Conn.BeginTransaction
                For i_ As Integer = 0 To Hours_Cmd.Count - 1
                    SQL.Cmd.CommandText = Hours_Cmd(i_)
                    Try
                        SQL.Cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Send_Error(System.Reflection.MethodInfo.GetCurrentMethod.Name, SQL.Cmd.CommandText, ex.Message)
                    End Try
                Next
                SQL.Trx.Commit()
            End If

        End If
        Finally
            ' Close runs only when the open succeeded. Dispose runs either way.
            If ret Then SQL.Conn.Close()
            SQL.Dispose()
        End Try
        SQL = Nothing
    End Sub

    ''' <summary>
    ''' Returns False when the connection fails or when any UPDATE throws. tstamp is compared
    ''' against last_updt, so only rows changed after it are touched.
    ''' </summary>
    Public Function ReApply_SPC_Process(tstamp As String, Optional ByVal PortNo As Integer = -1) As Boolean

        Dim SQL As SQL_Connectors = New SQL_Connectors(1)

        Dim ret As Boolean = True     ' assume happy path

        ' update the NDC source with new SPC values
        Dim NDC9_List As List(Of SPC_Process_Struc) = New List(Of SPC_Process_Struc)
        Dim Get_Item As SPC_Process_Struc

        Dim Updt_List As List(Of String) = New List(Of String)

        If PortNo = -1 Then
            PortNo = MySQL_Auth.Port
        End If

        Dim opened As Boolean = OpenConnection_Port(SQL.Conn, Drug_DataBase, PortNo)
        Try
        If opened Then
            SQL.Cmd.CommandText = "  Select COUNT(*) FROM NDC WHERE SUBSTR(NDC_NO,1,9) in ("
            SQL.Cmd.CommandText &= " select Substr(NDC_NO,1,9) from ndc where SPC_Process <> 'STD' and source = 'M' )"
            SQL.Cmd.CommandText &= " AND SOURCE <> 'M'"
            Dim cnt As Integer = CInt(SQL.Cmd.ExecuteScalar)

            ' Each loaded pair links a nine-character NDC_NO prefix to the SPC_PROCESS of a source
            ' 'M' row that is not 'STD'.
            SQL.Cmd.CommandText = "select Substr(NDC_NO,1,9), SPC_PROCESS from ndc where SPC_Process <> 'STD' and source = 'M' "
            SQL.Rdr = SQL.Cmd.ExecuteReader
            While SQL.Rdr.Read
                Get_Item.NDC9 = CStr(SQL.Rdr(0))
                Get_Item.SPC = CStr(SQL.Rdr(1))
                NDC9_List.Add(Get_Item)
            End While
            SQL.Rdr.Close()
            SQL.Cmd.CommandText = "  Select NDC_NO FROM NDC WHERE SUBSTR(NDC_NO,1,9) in ("
            SQL.Cmd.CommandText &= " select Substr(NDC_NO,1,9) from ndc where SPC_Process <> 'STD' and source = 'M' )"
            ' The subquery limits the selection to rows of other sources that share a prefix with
            ' such an 'M' row.
            SQL.Cmd.CommandText &= " AND SOURCE <> 'M' and last_updt > @tstamp"
            SQL.Cmd.Parameters.AddWithValue("@tstamp", tstamp)
            SQL.Rdr = SQL.Cmd.ExecuteReader
            While SQL.Rdr.Read
                ' Values shorter than nine characters are skipped, so the Substring below cannot
                ' go out of range.
                If SQL.Rdr(0).ToString.Trim.Length >= 9 Then
                    For x_ As Integer = 0 To NDC9_List.Count - 1
                        ' Every matching prefix adds a statement. If two 'M' rows share a prefix
                        ' but differ in SPC, both updates are queued and the later one in list
                        ' order wins.
                        If NDC9_List(x_).NDC9 = SQL.Rdr(0).ToString.Substring(0, 9) Then
                            ' Quotes are doubled in both values so they can sit inside the
                            ' single-quoted SQL literals.
                            Updt_List.Add(" UPDATE NDC SET SPC_PROCESS = '" & Replace(NDC9_List(x_).SPC, "'", "''") & "' WHERE NDC_NO = '" & Replace(SQL.Rdr(0).ToString, "'", "''") & "'")
                        End If
                    Next
                End If
            End While
            SQL.Rdr.Close()
            ' Clearing the parameters stops the @tstamp binding from being carried onto the UPDATE
            ' commands.
            SQL.Cmd.Parameters.Clear()

            '  now the 11 digit values are fixed do the new Updates
            For u_ As Integer = 0 To Updt_List.Count - 1
                ' No transaction is used here, so each update stands alone. A failure only sets
                ' ret to False, and the remaining updates still run.
                Try
                    SQL.Cmd.CommandText = Updt_List(u_)
                    SQL.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    ret = False
                End Try
            Next
            Updt_List.Clear()
        Else
            ret = False
        End If
        Finally
            If opened Then SQL.Conn.Close()
            SQL.Dispose()
        End Try
        SQL = Nothing

        ' True only if the connection opened and no UPDATE threw.
        Return ret

    End Function

End Class
