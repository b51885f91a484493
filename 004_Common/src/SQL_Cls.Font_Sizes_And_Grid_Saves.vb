' Stores user interface settings as rows of the MAN_CONFIG table in the manual interface database,
' and looks up medication intake times for a patient. Each save method follows the same pattern:
' open a connection through OpenConnection2, delete the existing rows for its ITEM key, then
' insert new rows with the value in VALUECHAR or VALUEINT and KEEP set to 'Y'. Most failures go to
' Send_Error with the method name and the failing SQL text instead of being thrown. Decrypt_SQLDB
' instead opens a database file directly and returns an integer code describing how removing its
' password went.
Imports System.Data.SqlClient
Imports System.Management
Imports System.Security.Cryptography

Partial Public Class SQL_Cls
    Implements IDisposable

#Region "Constants and Variables Declaration"
#End Region

    ''' <summary>
    ''' Replaces the single 'MAIN FONT SIZE' row, with the value in VALUEINT and an empty VALUECHAR,
    ''' so a size of 12 is stored as ('MAIN FONT SIZE','',12,'Y').
    ''' </summary>
    Public Sub Save_Main_Font_Sizes(ByVal Main As Integer)
        Dim SQL As New SQLite_Connectors(SQLite_Connectors.Verify_Patient)
        Dim Success As Boolean = True

        ' If OpenConnection2 returns False, nothing is saved and no error is reported here, but
        ' the connector is still disposed below.
        If OpenConnection2(SQL.Conn, Manual_Interface_DataBase, True, True) Then
            SQL.Trx = SQL.Conn.BeginTransaction
            SQL.Cmd.Transaction = SQL.Trx

            SQL.Cmd.CommandText = "DELETE FROM MAN_CONFIG WHERE ITEM = 'MAIN FONT SIZE'"
            Try
                SQL.Cmd.ExecuteNonQuery()
                ' The delete is committed on its own before the insert runs, so the old row stays
                ' removed even if the insert that follows fails.
                SQL.Trx.Commit()
            Catch ex As Exception
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, SQL.Cmd.CommandText, ex.Message)
                Success = False
            End Try


            ' Success reflects only the delete; a failing insert is reported to Send_Error, but
            ' the caller is not told, since this is a Sub.
            If Success Then
                Try
                    SQL.Cmd.CommandText = "INSERT INTO MAN_CONFIG " &
                        " (ITEM, VALUECHAR, VALUEINT, KEEP) " &
                        " VALUES ('MAIN FONT SIZE','',"
                    SQL.Cmd.CommandText &= Main.ToString & ",'Y')"
                    SQL.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, SQL.Cmd.CommandText, ex.Message)
                End Try
            End If

            SQL.Conn.Close()
        End If
        SQL.Dispose()
    End Sub

#Region "Patient Info Font"
    ''' <summary>
    ''' Uses the same delete-then-insert pattern as Save_Main_Font_Sizes, keyed on 'MED FONT SIZE'
    ''' with the size in VALUEINT.
    ''' </summary>
    Public Sub Save_PatientInfo_Font_Sizes(ByVal Med As Integer) 'Med Table
        Dim SQL As New SQLite_Connectors(SQLite_Connectors.Verify_Patient)
        Dim Success As Boolean = True

        If OpenConnection2(SQL.Conn, Manual_Interface_DataBase, True, True) Then
            SQL.Trx = SQL.Conn.BeginTransaction
            SQL.Cmd.Transaction = SQL.Trx

            SQL.Cmd.CommandText = "DELETE FROM MAN_CONFIG WHERE ITEM = 'MED FONT SIZE'"
            Try
                SQL.Cmd.ExecuteNonQuery()
                SQL.Trx.Commit()
            Catch ex As Exception
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, SQL.Cmd.CommandText, ex.Message)
                Success = False
            End Try


            If Success Then
                Try
                    SQL.Cmd.CommandText = "INSERT INTO MAN_CONFIG " &
                        " (ITEM, VALUECHAR, VALUEINT, KEEP) " &
                        " VALUES ('MED FONT SIZE','',"
                    SQL.Cmd.CommandText &= Med.ToString & ",'Y')"
                    SQL.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, SQL.Cmd.CommandText, ex.Message)
                End Try
            End If

            SQL.Conn.Close()
        End If
        SQL.Dispose()
    End Sub

    ''' <summary>
    ''' Stores two settings under separate ITEM keys: the status as an integer in VALUEINT, and the
    ''' checkbox flag as Boolean text in VALUECHAR.
    ''' </summary>
    Public Sub Save_Patient_Info_Config(ByVal Med_Status As Integer,
                                        ByVal Med_No_CB As Boolean) 'Med Table
        Dim SQL As New SQLite_Connectors(SQLite_Connectors.Verify_Patient)
        Dim Success As Boolean = True

        If OpenConnection2(SQL.Conn, Manual_Interface_DataBase, True, True) Then
            SQL.Trx = SQL.Conn.BeginTransaction
            SQL.Cmd.Transaction = SQL.Trx

            ' One delete clears both keys, so they are replaced together.
            SQL.Cmd.CommandText = "DELETE FROM MAN_CONFIG WHERE ITEM IN ('MED NO','MED STATUS')"
            Try
                SQL.Cmd.ExecuteNonQuery()
                SQL.Trx.Commit()
            Catch ex As Exception
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, SQL.Cmd.CommandText, ex.Message)
                Success = False
            End Try

            If Success Then
                ' A second transaction is opened because the first was committed after the delete;
                ' both inserts run inside it, so they are committed or rolled back as a pair.
                SQL.Trx = SQL.Conn.BeginTransaction
                SQL.Cmd.Transaction = SQL.Trx

                Try
                    SQL.Cmd.CommandText = "INSERT INTO MAN_CONFIG " &
                        " (ITEM, VALUECHAR, VALUEINT, KEEP) " &
                        " VALUES ('MED STATUS','',"
                    SQL.Cmd.CommandText &= Med_Status.ToString & ",'Y')"
                    SQL.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, SQL.Cmd.CommandText, ex.Message)
                    Success = False
                End Try

                Try
                    ' Med_No_CB.ToString gives "True" or "False", so readers of this row must
                    ' compare against that text; VALUEINT is fixed at 0 here.
                    SQL.Cmd.CommandText = "INSERT INTO MAN_CONFIG " &
                        " (ITEM, VALUECHAR, VALUEINT, KEEP) " &
                        " VALUES ('MED NO','" & Med_No_CB.ToString & "',0,'Y')"
                    SQL.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, SQL.Cmd.CommandText, ex.Message)
                    Success = False
                End Try
            End If

            ' Commit and rollback failures are swallowed without any report.
            If Success Then
                Try
                    SQL.Trx.Commit()

                Catch ex As Exception

                End Try
            Else
                Try
                    SQL.Trx.Rollback()
                Catch ex As Exception

                End Try
            End If
            SQL.Conn.Close()
        Else
            Success = False
        End If
        SQL.Dispose()
    End Sub
#End Region

    ''' <summary>
    ''' Returns a status code: 0 when the file opened with the preset password and the password was
    ''' then removed, 1 when SQLite reported Not_A_Database and the file then opened with no
    ''' password, 2 for any other open failure, and 3 when the new connection was not in the Closed
    ''' state at the start.
    ''' </summary>
    Public Function Decrypt_SQLDB(ByVal DB As String, Optional ByVal DB_Dir As String = "Default") As Integer
        Dim SQL As New SQLite_Connectors(SQLite_Connectors.Verify_Patient)
        Dim Flg As Integer = 0

        ' Passing a directory overwrites the shared DataDir, so later code that builds paths from
        ' DataDir will use that directory too.
        If Not DB_Dir = "Default" Then
            DataDir = DB_Dir
        End If

        If SQL.Conn.State = ConnectionState.Closed Then
            ' The file path is DataDir, a backslash, DB and then the SqLite_DB_Ext suffix.
            SQL.Conn.ConnectionString = "Data Source=" & DataDir & "\" & DB & SqLite_DB_Ext

            Try
                SQL.Conn.SetPassword("YOUR_DB_PASSWORD")
                SQL.Conn.Open()
                ' Changing to an empty password rewrites the file without one, so later opens need
                ' no password.
                SQL.Conn.ChangePassword("") ' Remove Password
                Flg = 0
            Catch ex As System.Data.SQLite.SQLiteException
                ' Return the error number of the exception so alert can take place on
                ' main Verify_Patient screen
                If ex.ErrorCode = Not_A_Database Then
                    ' The connection is closed and reopened with an empty password, which
                    ' separates a file that has no password from one that cannot be opened at all.
                    Try
                        SQL.Conn.Close()
                        SQL.Conn.SetPassword("")
                        SQL.Conn.Open()

                        Flg = 1

                    Catch ex1 As Exception
                        Flg = 2
                    End Try
                Else
                    Flg = 2
                End If
            End Try
        Else
            Flg = 3
        End If



        ' Close is tried whatever the outcome, and any failure is ignored, because the return code
        ' is already set.
        Try
            SQL.Conn.Close()
        Catch ex As Exception

        End Try

        SQL.Dispose()
        Return Flg
    End Function

    ''' <summary>
    ''' Finds one patient by name and optional birth date, then returns intake times. The result is
    ''' "-- Standard --" by default, the patient's INTAKE_TIMES when that value is unique, or times
    ''' from MED_GROUPING keyed on the matched medication's SPC_PROCESS value.
    ''' </summary>
    Public Function Search_Med_Intake_Times(ByVal FN As String,
                                            ByVal LN As String,
                                            ByVal BD As String,
                                            ByVal interface_Name As String,
                                            ByVal NDC As String,
                                            ByVal MedName As String,
                                            ByVal RxNo As String) As String
        Dim SQL As New SQL_Connectors(SQLite_Connectors.Verify_Patient)
        Dim BDi As String
        Dim IDNO As Integer = -1
        Dim Med_Intake_Times As String = "-- Standard --"
        If OpenConnection2(SQL.Conn, Manual_Interface_DataBase, True, True) Then
            ' Grouping by IDNO with a count means a patient is accepted only when the first group
            ' returned holds exactly one row.
            SQL.Cmd.CommandText = " SELECT IDNO, COUNT(*)"
            SQL.Cmd.CommandText &= " FROM PATIENT WHERE "
            SQL.Cmd.CommandText &= " UPPER(LASTNAME) = '" & LN.ToUpper.Replace("'", "''") & "'"
            SQL.Cmd.CommandText &= " AND UPPER(FIRSTNAME) = '" & FN.ToUpper.Replace("'", "''") & "'"
            If BD.Length > 0 Then
                Try
                    ' The date parts are joined with underscores, which LIKE treats as
                    ' single-character wildcards, so where CDate reads the text as 15 March 1980
                    ' the pattern "1980_03_15" matches both "1980-03-15" and "1980/03/15". If
                    ' CDate cannot parse the text, the birth date filter is dropped silently and
                    ' the search uses the names alone.
                    BDi = Format(CDate(BD), "yyyy") & "_" & Format(CDate(BD), "MM") & "_" & Format(CDate(BD), "dd")
                    SQL.Cmd.CommandText &= " AND BIRTHDATE LIKE '" & BDi & "'"
                Catch ex As Exception
                End Try
            End If
            SQL.Cmd.CommandText &= " GROUP BY IDNO"

            Try
                SQL.Rdr = SQL.Cmd.ExecuteReader
                If SQL.Rdr.Read Then
                    If (SQL.Rdr.Item(1)).ToString = "1" Then
                        If Not SQL.Rdr.Item(0) Is DBNull.Value Then
                            IDNO = CInt(((SQL.Rdr.Item(0))).ToString)
                        End If
                    End If
                End If
                If Not SQL.Rdr Is Nothing Then SQL.Rdr.Close()
            Catch ex As Exception
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, SQL.Cmd.CommandText, ex.Message)
                ' GoTo Close skips the remaining lookups but still closes the connection and
                ' disposes the connector.
                GoTo Close
            End Try
            If Not IDNO < 0 Then
                ' If the first INTAKE_TIMES group returned has a count other than 1, the default
                ' "-- Standard --" is kept.
                SQL.Cmd.CommandText = " SELECT INTAKE_TIMES, COUNT(*)"
                SQL.Cmd.CommandText &= " FROM PATIENT WHERE IDNO = " & IDNO.ToString
                SQL.Cmd.CommandText &= " GROUP BY INTAKE_TIMES"
                Try
                    SQL.Rdr = SQL.Cmd.ExecuteReader
                    If SQL.Rdr.Read Then
                        If (SQL.Rdr.Item(1)).ToString = "1" Then
                            If Not SQL.Rdr.Item(0) Is DBNull.Value Then
                                Med_Intake_Times = ((SQL.Rdr.Item(0))).ToString
                            End If
                        End If
                    End If

                    If Not SQL.Rdr Is Nothing Then SQL.Rdr.Close()
                Catch ex As Exception
                    Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, SQL.Cmd.CommandText, ex.Message)
                    GoTo Close
                End Try

                ' The medication-specific lookup runs only when the patient has at least one
                ' MED_GROUPING row; otherwise the result from the PATIENT table stands.
                SQL.Cmd.CommandText = " SELECT COUNT(*) FROM MED_GROUPING WHERE IDNO = " & IDNO.ToString
                Try
                If SQL.Cmd.ExecuteScalar > 0 Then
                    Dim Where As String = ""
                    Dim Cnt As Integer = 0
                    Dim Med_Processing_Str As String = "Standard Processing"
                    ' The medication is matched in up to three steps, each tried only when the one
                    ' before it did not find exactly one MEDS row: prescription number, then NDC,
                    ' then name. The Where of the step that succeeded is reused to read
                    ' SPC_PROCESS.
                    If RxNo.Trim.Length > 0 Then 'Look in Meds for Rx
                        If interface_Name.StartsWith("QS") Then
                            ' For interfaces whose name starts with "QS", leading zeros are
                            ' trimmed and the number is matched as a suffix, so "000123" matches
                            ' stored values ending in "123", such as "123" or "0123".
                            Where = " WHERE RXNO LIKE '%" & RxNo.TrimStart("0"c).Replace("'", "''") & "' AND IDNO = " & IDNO.ToString
                        Else
                            Where = " WHERE RXNO = '" & RxNo.Replace("'", "''") & "' AND IDNO = " & IDNO.ToString
                        End If
                    End If
                    If Where = "" Then
                        Cnt = 0
                    Else
                        SQL.Cmd.CommandText = "SELECT COUNT(*) FROM MEDS " & Where
                        Cnt = CInt(SQL.Cmd.ExecuteScalar)
                    End If

                    ' Cnt may be 0 or greater than 1 here; either case falls through to the NDC
                    ' match.
                    If Not Cnt = 1 Then
                        Where = " WHERE UPPER(NDC) = '" & NDC.ToUpper.Replace("'", "''") & "' AND IDNO = " & IDNO.ToString
                        SQL.Cmd.CommandText = "SELECT COUNT(*) FROM MEDS " & Where
                        Cnt = CInt(SQL.Cmd.ExecuteScalar)
                    End If
                    If Not Cnt = 1 Then
                        Where = " WHERE UPPER(NAME) = '" & MedName.ToUpper.Replace("'", "''") & "' AND IDNO = " & IDNO.ToString
                        SQL.Cmd.CommandText = "SELECT COUNT(*) FROM MEDS " & Where
                        Cnt = CInt(SQL.Cmd.ExecuteScalar)
                    End If
                    If Cnt = 1 Then
                        SQL.Cmd.CommandText = "SELECT SPC_PROCESS FROM MEDS "
                        SQL.Cmd.CommandText &= Where
                        Med_Processing_Str = Convert.ToString(SQL.Cmd.ExecuteScalar)
                        ' A SPC_PROCESS with no "|" needs a single lookup; if MED_GROUPING has no
                        ' matching row, ExecuteScalar returns Nothing and the check at the end
                        ' turns it back into "-- Standard --".
                        If Not Med_Processing_Str.Contains("|") Then
                            SQL.Cmd.CommandText = "SELECT INTAKE_TIMES FROM MED_GROUPING WHERE IDNO = " & IDNO.ToString & " AND "
                            SQL.Cmd.CommandText &= "SPC_PROCESS = @SPC_PROCESS"
                            SQL.Cmd.Parameters.Clear()
                            SQL.Cmd.Parameters.AddWithValue("@SPC_PROCESS", Med_Processing_Str)
                            Med_Intake_Times = CStr(SQL.Cmd.ExecuteScalar)
                        Else
                            ' Each pipe-separated process is looked up in order and the results
                            ' are joined with "|", so "A|B" gives the times for A, a pipe, then
                            ' the times for B; a process with no MED_GROUPING row adds an empty
                            ' segment.
                            Dim SPLT_Med_Processing() As String = Split(Med_Processing_Str, "|")
                            Med_Intake_Times = ""
                            For X As Integer = 0 To SPLT_Med_Processing.Length - 1
                                SQL.Cmd.CommandText = "SELECT INTAKE_TIMES FROM MED_GROUPING WHERE IDNO = " & IDNO.ToString & " AND "
                                SQL.Cmd.CommandText &= "SPC_PROCESS = @SPC_PROCESS"
                                SQL.Cmd.Parameters.Clear()
                                SQL.Cmd.Parameters.AddWithValue("@SPC_PROCESS", SPLT_Med_Processing(X))
                                Med_Intake_Times &= SQL.Cmd.ExecuteScalar & "|"
                            Next
                            ' TrimEnd removes the separator added after the last segment, and it
                            ' also strips separators left by empty trailing segments, so "x||"
                            ' becomes "x".
                            Med_Intake_Times = Med_Intake_Times.TrimEnd("|"c)
                        End If
                    End If
                End If
                Catch ex As Exception
                    Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, SQL.Cmd.CommandText, ex.Message)
                End Try
            End If
Close:
            SQL.Conn.Close()
        End If

        SQL.Dispose()

        ' Covers the single-process path, where CStr of a missing result leaves Nothing.
        If Med_Intake_Times Is Nothing Then Med_Intake_Times = "-- Standard --"
        Return Med_Intake_Times
    End Function

    ''' <summary>
    ''' Rewrites the stored layout of one grid view: every row under the View key is deleted, then
    ''' one row is inserted for each listed column with a non-blank name. VALUECHAR holds the name
    ''' and size joined by "##" and VALUEINT holds Col_loc, so column "Name" with size 120 at
    ''' position 2 is stored as ('Name##120', 2).
    ''' </summary>
    Public Function Save_GridView(ByVal Liste As List(Of Non_SQL.GridView_Struc), ByVal View As String) As Boolean
        Dim SQL As New SQLite_Connectors(SQLite_Connectors.Verify_Patient)
        Dim Flg As Boolean = True

        If OpenConnection2(SQL.Conn, Manual_Interface_DataBase, True, True) Then
            SQL.Trx = SQL.Conn.BeginTransaction
            SQL.Cmd.Transaction = SQL.Trx

            SQL.Cmd.CommandText = "DELETE FROM MAN_CONFIG WHERE ITEM = @ITEM"
            SQL.Cmd.Parameters.Clear()
            SQL.Cmd.Parameters.AddWithValue("@ITEM", View)
            Try
                SQL.Cmd.ExecuteNonQuery()
                ' As in the font savers, the delete is committed before the inserts, so later
                ' insert failures cannot roll it back.
                SQL.Trx.Commit()
            Catch ex As Exception
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, SQL.Cmd.CommandText, ex.Message)
                SQL.Trx.Rollback()
                Flg = False
            End Try

            If Flg Then
                For n As Integer = 0 To Liste.Count - 1
                    ' Columns with blank names are left out of the stored layout.
                    If Liste(n).Colname.Trim.Length > 0 Then
                        Try
                            SQL.Cmd.CommandText = "INSERT INTO MAN_CONFIG " &
                                " (ITEM, VALUECHAR, VALUEINT, KEEP) " &
                                " VALUES (@ITEM, @VALUECHAR,"
                            SQL.Cmd.CommandText &= Liste(n).Col_loc.ToString & ",'Y')"
                            SQL.Cmd.Parameters.Clear()
                            SQL.Cmd.Parameters.AddWithValue("@ITEM", View)
                            SQL.Cmd.Parameters.AddWithValue("@VALUECHAR", Liste(n).Colname & "##" & Liste(n).Size.ToString)
                            SQL.Cmd.ExecuteNonQuery()
                        Catch ex As Exception
                            Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, SQL.Cmd.CommandText, ex.Message)
                            ' A failed insert sets Flg to False, but the loop continues, so the
                            ' remaining columns are still written and the caller gets False.
                            Flg = False
                        End Try
                    End If
                Next
            End If
            SQL.Conn.Close()
        End If

        SQL.Dispose()
        Return Flg
    End Function

    ''' <summary>
    ''' Stores one form's geometry under its name as "Width##Height##X##Y" in VALUECHAR with
    ''' VALUEINT 0, so an 800 by 600 form at (10, 20) becomes "800##600##10##20". Returns False if
    ''' the connection cannot be opened or any step fails.
    ''' </summary>
    Public Function Save_MI_FormSize_And_Loc(ByVal Form As String, ByVal FormSize As Size, Loc As Point) As Boolean
        Dim SQL As New SQLite_Connectors(SQLite_Connectors.Verify_Patient)
        Dim Flg As Boolean = True

        If OpenConnection2(SQL.Conn, Manual_Interface_DataBase, True, True) Then
            SQL.Trx = SQL.Conn.BeginTransaction
            SQL.Cmd.Transaction = SQL.Trx

            SQL.Cmd.CommandText = "DELETE FROM MAN_CONFIG WHERE ITEM = @ITEM"
            SQL.Cmd.Parameters.Clear()
            SQL.Cmd.Parameters.AddWithValue("@ITEM", Form)
            Try
                SQL.Cmd.ExecuteNonQuery()
            Catch ex As Exception
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, SQL.Cmd.CommandText, ex.Message)
                Flg = False
            End Try

            ' The delete and the insert share one transaction, so a failed insert rolls the
            ' delete back and the form keeps its stored entry.
            If Flg Then
                Try
                    SQL.Cmd.CommandText = "INSERT INTO MAN_CONFIG " &
                                " (ITEM, VALUECHAR, VALUEINT, KEEP) " &
                                " VALUES (@ITEM,'" & FormSize.Width.ToString & "##" & FormSize.Height.ToString & "##" & Loc.X.ToString & "##" & Loc.Y.ToString & "',0,'Y')"
                    SQL.Cmd.Parameters.Clear()
                    SQL.Cmd.Parameters.AddWithValue("@ITEM", Form)
                    SQL.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, SQL.Cmd.CommandText, ex.Message)
                    Flg = False
                End Try
            End If

            ' Commit happens only when both steps succeeded; a commit failure is reported and
            ' makes the result False, while rollback failures are ignored.
            If Flg Then
                Try
                    SQL.Trx.Commit()
                Catch ex As Exception
                    Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, SQL.Cmd.CommandText, ex.Message)
                    Flg = False
                End Try
            Else
                Try
                    SQL.Trx.Rollback()
                Catch ex As Exception

                End Try
            End If

            SQL.Conn.Close()
        Else
            Flg = False
        End If

        SQL.Dispose()
        Return Flg
    End Function
End Class
