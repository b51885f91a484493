' Database maintenance and lookup routines for SQL_Cls. Each public method creates its own
' SQL_Connectors or SQLite_Connectors holder, opens a connection, runs its commands through the
' holder's shared Cmd and Rdr, then closes the connection and disposes the holder, so no
' connection state carries over between calls. Reformat_Dates finds rows whose date column fails a
' LIKE pattern, rebuilds each date in memory, then writes the updates inside one transaction while
' raising progress events. Read_NDC looks up a drug record with fallbacks for short, long or
' wildcard codes, then adds its custom fields. The remaining methods charge elapsed trial minutes,
' seed a default config row, check table columns against stored definitions and drop blank
' messages.
Imports System.Data.SqlClient
Imports System.Reflection
Imports System.Data.Common
Imports System.Security.Cryptography


Imports System.Data.SQLite
Imports System.Diagnostics
Partial Public Class SQL_Cls
    Implements IDisposable

#Region " SQL Update Stuff"

    ''' <summary>
    ''' Returns the error messages gathered; an empty list means no step failed. Key_Format and
    ''' Key_Format2 equal to "S" bind the key as a parameter, any other value splices it into the
    ''' SQL text as written. Key_Field2 is optional: a blank value means rows are identified by
    ''' Key_Field alone.
    ''' </summary>
    Public Function Reformat_Dates(ByVal DB As String, ByVal Tbl_Name As String, ByVal Field_Format As String, ByVal Date_Field As String, ByVal Key_Field As String, ByVal Key_Format As String, ByVal Key_Field2 As String, ByVal Key_Format2 As String, ByVal SQL_Date_Format As String, ByVal Dflt_Date As Date, Optional ByVal PortNo As Integer = -1) As List(Of String)

        ' Supplies Conn, Cmd, Rdr and Trx for every step below; it is disposed at the end whether
        ' or not the connection opened.
        Dim Conns As New SQL_Connectors(1)
        Dim ErrLst As New List(Of String)
        Dim NewDte As Date
        Dim UpdtCmds As New List(Of String)
        Dim Updt_Ary() As String
        Dim Tmp_Prcnt As Integer = 0

        ' -1 is the sentinel for "use the configured MySQL port".
        If PortNo = -1 Then
            PortNo = MySQL_Auth.Port
        End If

        If OpenConnection_Port(Conns.Conn, DB, PortNo) Then

            Dim no As Integer
            no = 0

            ' The count uses the same WHERE clause as the row select below, so it matches the
            ' number of rows read. It sets the progress scale and decides whether progress events
            ' fire.
            Conns.Cmd.CommandText = "SELECT COUNT(*) "

            Conns.Cmd.CommandText &= " FROM " & Tbl_Name & " WHERE " & Date_Field & " NOT LIKE @Field_Format"

            Conns.Cmd.CommandText &= " OR " & Date_Field & " IS NULL"

            ' The @Field_Format parameter stays attached to Cmd and is reused by the row SELECT,
            ' which does not clear parameters.
            Conns.Cmd.Parameters.Clear()
            Conns.Cmd.Parameters.AddWithValue("@Field_Format", Field_Format)

            Try
                no = CInt(Conns.Cmd.ExecuteScalar())
            Catch ex As Exception
                ErrLst.Add("Error Reformating Date format for Field : " & Date_Field & ", in table " & Tbl_Name)
                Send_Error(MethodBase.GetCurrentMethod().Name, Conns.Cmd.CommandText, ex.Message)
                ' On a failed count, UpdtCmds is still empty, so jumping to Part_2 only closes the
                ' reader and skips all updates.
                GoTo Part_2
            End Try

            ' Progress reporting is limited to batches of more than 100 rows. Smaller batches run
            ' silently.
            If no > 100 Then
                RaiseEvent Reformat_Date_Count(no, Tbl_Name, Date_Field)
            End If

            If no > 0 Then

                Conns.Cmd.CommandText = "SELECT " & Key_Field & ", " & Date_Field
                If Key_Field2.Trim.Length > 0 Then
                    Conns.Cmd.CommandText &= ", " & Key_Field2
                End If

                Conns.Cmd.CommandText &= " FROM " & Tbl_Name & " WHERE " & Date_Field & " NOT LIKE @Field_Format"

                Conns.Cmd.CommandText &= " OR " & Date_Field & " IS NULL"

                Try
                    Conns.Rdr = Conns.Cmd.ExecuteReader
                Catch ex As Exception
                    Dim TmpErr As String = "Error Reformating Date format for Field : " & Date_Field & ", in table " & Tbl_Name
                    ' A message is added, and Send_Error called, only when it differs from the
                    ' last entry, so repeated failures on the same field give one entry.
                    If ErrLst.Count = 0 Then
                        ErrLst.Add(TmpErr)
                        Send_Error(MethodBase.GetCurrentMethod().Name, Conns.Cmd.CommandText, ex.Message)
                    ElseIf ErrLst.Count > 0 Then
                        If TmpErr = ErrLst.Item(ErrLst.Count - 1) Then
                            'Do Nothing
                        Else
                            ErrLst.Add(TmpErr)
                            Send_Error(MethodBase.GetCurrentMethod().Name, Conns.Cmd.CommandText, ex.Message)
                        End If
                    End If
                    GoTo Part_2
                End Try

                ' Each row becomes "key##date" or "key##date##key2". The split in the update loop
                ' relies on neither key containing "##".
                While Conns.Rdr.Read
                    Try
                        ' Cmn_NonSQL.Return_Date receives Dflt_Date as its fallback argument.
                        NewDte = Cmn_NonSQL.Return_Date(Conns.Rdr(1).ToString, Dflt_Date)

                        If Key_Field2.Trim.Length > 0 Then
                            UpdtCmds.Add(Conns.Rdr(0).ToString & "##" & Format(NewDte, SQL_Date_Format) & "##" & Conns.Rdr(2).ToString)
                        Else
                            UpdtCmds.Add(Conns.Rdr(0).ToString & "##" & Format(NewDte, SQL_Date_Format))
                        End If

                    Catch ex As Exception
                        ' On failure, a two-key row reuses whatever NewDte currently holds, while
                        ' a single-key row is stamped with the current time.
                        If Key_Field2.Trim.Length > 0 Then
                            UpdtCmds.Add(Conns.Rdr(0).ToString & "##" & Format(NewDte, SQL_Date_Format) & "##" & Conns.Rdr(2).ToString)
                        Else
                            UpdtCmds.Add(Conns.Rdr(0).ToString & "##" & Format(Now, SQL_Date_Format))
                        End If
                    End Try

                    If no > 100 Then

                        ' Reading maps onto 0–40 percent. For example, with no = 500 and 250 rows
                        ' read, 250/500*40 = 20. An event fires only when the integer rises, so
                        ' there are at most about 40 events in this phase.
                        If Tmp_Prcnt < CInt((UpdtCmds.Count / no) * 40) Then
                            Tmp_Prcnt = CInt((UpdtCmds.Count / no) * 40)
                            RaiseEvent Reformat_Progress_Changed(Tmp_Prcnt)
                        End If

                    End If

                End While

' Reached both after normal reading and from the GoTo jumps when a query fails.
Part_2:
                Try
                    If Not Conns.Rdr Is Nothing Then                'Close Reader
                        Conns.Rdr.Close()
                    End If
                Catch MyEx As Exception

                End Try


                If UpdtCmds.Count > 0 Then

                    ' All updates share one transaction. A failed row is logged but neither stops
                    ' the loop nor rolls back, so the commit keeps every update that succeeded.
                    Conns.Trx = Conns.Conn.BeginTransaction
                    Conns.Cmd.Transaction = Conns.Trx

                    For i = 0 To UpdtCmds.Count - 1

                        Try
                            ' Index 0 is the key, index 1 is the formatted date and index 2 is the
                            ' second key when present.
                            Updt_Ary = Split(UpdtCmds.Item(i), "##")
                            Conns.Cmd.Parameters.Clear()
                            Conns.Cmd.CommandText = "UPDATE " & Tbl_Name & " SET " & Date_Field & " = @New_Date "
                            Conns.Cmd.Parameters.AddWithValue("@New_Date", Updt_Ary(1))
                            ' "S" keys go through a parameter. Other keys are inserted unquoted,
                            ' so they must be valid SQL literals such as numbers.
                            If Key_Format = "S" Then
                                Conns.Cmd.CommandText &= "WHERE " & Key_Field & " = @Key_Value"
                                Conns.Cmd.Parameters.AddWithValue("@Key_Value", Updt_Ary(0).ToString)
                            Else
                                Conns.Cmd.CommandText &= "WHERE " & Key_Field & " = " & Updt_Ary(0).ToString
                            End If

                            If Key_Field2.Trim.Length > 0 Then
                                If Key_Format2 = "S" Then
                                    Conns.Cmd.CommandText &= " AND " & Key_Field2 & " = @Key_Value2"
                                    Conns.Cmd.Parameters.AddWithValue("@Key_Value2", Updt_Ary(2).ToString)
                                Else
                                    Conns.Cmd.CommandText &= " AND " & Key_Field2 & " = " & Updt_Ary(2).ToString
                                End If
                            End If

                            Conns.Cmd.ExecuteNonQuery()
                        Catch ex As Exception
                            Dim TmpErr As String = "Error Reformating Date format for Field : " & Date_Field & ", in table " & Tbl_Name
                            ' Uses the same de-duplication as the reader error above.
                            If ErrLst.Count = 0 Then
                                ErrLst.Add(TmpErr)
                                Send_Error(MethodBase.GetCurrentMethod().Name, Conns.Cmd.CommandText, ex.Message)
                            ElseIf ErrLst.Count > 0 Then
                                If TmpErr = ErrLst.Item(ErrLst.Count - 1) Then
                                    'Do Nothing
                                Else
                                    ErrLst.Add(TmpErr)
                                    Send_Error(MethodBase.GetCurrentMethod().Name, Conns.Cmd.CommandText, ex.Message)
                                End If
                            End If

                        End Try

                        If no > 100 Then

                            ' Updating maps onto 40–100 percent. For example, with 200 updates, i
                            ' = 0 gives 40 and i = 199 gives 199/200*60+40 = 99.7, which CInt
                            ' rounds to 100. Math.Min caps the stored value at 100.
                            If Tmp_Prcnt < CInt((i / UpdtCmds.Count) * 60 + 40) Then
                                Tmp_Prcnt = CInt(Math.Min((i / UpdtCmds.Count) * 60 + 40, 100))
                                RaiseEvent Reformat_Progress_Changed(Tmp_Prcnt)
                            End If

                        End If

                    Next

                    Conns.Trx.Commit()

                End If

            End If

            ' The connection is closed only inside the branch that opened it. Dispose below runs
            ' in both cases.
            Conns.Conn.Close()
        End If

        Conns.Dispose()

        UpdtCmds.Clear()
        Return ErrLst
    End Function

#End Region

#Region " Verify Orphan Records"

    ''' <summary>
    ''' Returns True when some NDC row starts with the given code and has MATCH11 other than 'N'.
    ''' Only codes whose trimmed length is exactly 9 are checked; any other length, a failed
    ''' connection or a query error returns False.
    ''' </summary>
    Public Function Has_Orphans(ByVal NDC_Code As String) As Boolean

        Dim Conns As New SQL_Connectors(1)
        Dim Ret_Val As Boolean = False

        If NDC_Code.Trim.Length = 9 Then

            If OpenConnection2(Conns.Conn, Drug_DataBase, True, True) Then

                Conns.Cmd.CommandText = "SELECT COUNT(*) FROM NDC "
                Conns.Cmd.CommandText &= "WHERE NDC_NO LIKE @NDC_Code AND MATCH11 <> 'N'"

                Conns.Cmd.Parameters.Clear()
                ' The trailing % turns the code into a prefix match. The untrimmed code is used
                ' here.
                Conns.Cmd.Parameters.AddWithValue("@NDC_Code", NDC_Code & "%")

                Try
                    ' A query error is swallowed, leaving Ret_Val False.
                    Ret_Val = Conns.Cmd.ExecuteScalar() > 0
                Catch
                End Try

                Conns.Conn.Close()
            End If


        End If

        Conns.Dispose()

        Return Ret_Val
    End Function

#End Region

#Region " Search Functions"

    ''' <summary>
    ''' Always returns a fully populated structure. The defaults below are what callers see when
    ''' nothing is read. Codes shorter than 5 trimmed characters skip the database and come back
    ''' with Valid_Search still True.
    ''' </summary>
    Public Function Read_NDC(ByVal NDC_Code As String) As Non_SQL.NDCData_Struc
        Dim Conns As New SQL_Connectors(1)
        Dim NDCData As New Non_SQL.NDCData_Struc

        NDCData.NDC_No = NDC_Code
        NDCData.Retrieved_NDC = ""
        NDCData.Name = ""
        NDCData.Desc = ""
        NDCData.Form = ""
        NDCData.Batch = ""
        NDCData.Expiry = ""
        NDCData.Side_Effects = ""
        NDCData.Caution_Stmt = ""
        NDCData.Mfg = ""
        NDCData.Brand = ""
        NDCData.Generic = ""
        NDCData.SPC_Process = "STD"
        NDCData.Source = "F"
        NDCData.Imprint = ""
        NDCData.CSA_Schedule = "N"
        NDCData.HD_Group = "N"
        NDCData.Verified_Status = ""
        NDCData.Manual_Status = ""
        ' Placeholder timestamp; it is replaced by the stored LAST_UPDT when a row is found.
        NDCData.Last_updt = Format(Now, "yyyy-MM-dd HH:mm:ss.ff")
        NDCData.Valid_Search = True             'Blank Value...Just to have something in there...Returns No Results Screen
        NDCData.OTC = False
        NDCData.Active = True
        NDCData.Photo_ID = -1
        NDCData.Custom1 = ""
        NDCData.Custom2 = ""
        NDCData.Custom3 = ""

        If NDC_Code.Trim.Length >= 5 Then
            If OpenConnection2(Conns.Conn, Drug_DataBase, True, True) Then
' Retry point: the code may be altered below and the query rebuilt from scratch.
Jump1:

                Conns.Cmd.Parameters.Clear()
                Conns.Cmd.CommandText = "SELECT DRUG_NAME, DRUG_FORM, DRUG_DESC, DRUG_BATCH, DRUG_EXPIRY, SIDE_EFFECTS, DRUG_MFG, BRAND_NAME, SPC_PROCESS, SOURCE, "
                Conns.Cmd.CommandText &= "IMPRINT, GENERIC_NAME, VERIFIED_STATUS, NDC_NO, MANUAL_STATUS, CSA_SCHEDULE, LAST_UPDT, CAUTION, MATCH11, ACTIVE, PHOTO_ID, HD_GROUP FROM NDC "

                ' Lengths 9 and 10 match exactly. For 5–8 characters, the code or its zero-padded
                ' 9-digit form is accepted; for "12345" the alternate is "000012345", and
                ' ascending order puts the padded match first. For 11 characters, the code or its
                ' first 9 characters is accepted, and descending order puts the full 11-character
                ' match ahead of its 9-character prefix. Longer codes match exactly only.
                If NDC_Code.Trim.Length = 9 Or NDC_Code.Trim.Length = 10 Then
                    Conns.Cmd.CommandText &= "WHERE NDC_NO = @NDC_Code"
                ElseIf NDC_Code.Trim.Length < 9 Then
                    Conns.Cmd.CommandText &= "WHERE NDC_NO = @NDC_Code"
                    Conns.Cmd.CommandText &= " OR NDC_NO = @NDC_Alt"
                    Conns.Cmd.Parameters.AddWithValue("@NDC_Alt", NDC_Code.PadLeft(9, "0"c))
                    Conns.Cmd.CommandText &= " ORDER BY NDC_NO"
                ElseIf NDC_Code.Trim.Length <= 11 Then
                    Conns.Cmd.CommandText &= "WHERE NDC_NO = @NDC_Code"
                    Conns.Cmd.CommandText &= " OR NDC_NO = @NDC_Alt"
                    Conns.Cmd.Parameters.AddWithValue("@NDC_Alt", NDC_Code.Substring(0, 9))
                    Conns.Cmd.CommandText &= " ORDER BY NDC_NO DESC"
                Else
                    Conns.Cmd.CommandText &= "WHERE NDC_NO = @NDC_Code"
                End If
                Conns.Cmd.Parameters.AddWithValue("@NDC_Code", NDC_Code)
                Try
                    Conns.Rdr = Conns.Cmd.ExecuteReader
                    ' Only the first returned row is used, which is why the ORDER BY clauses above
                    ' decide which candidate wins.
                    If Conns.Rdr.Read Then
                        NDCData.Name = Conns.Rdr(0).ToString.Trim                  'Header Data
                        NDCData.Form = Conns.Rdr(1).ToString.Trim                  'Header Data
                        NDCData.Desc = Conns.Rdr(2).ToString.Trim                  'Header Data
                        NDCData.Batch = Conns.Rdr(3).ToString.Trim                 'Header Data
                        NDCData.Expiry = Conns.Rdr(4).ToString.Trim                'Header Data
                        NDCData.Side_Effects = Conns.Rdr(5).ToString.Trim          'Header Data
                        NDCData.Mfg = Conns.Rdr(6).ToString.Trim                   'Header Data
                        NDCData.Brand = Conns.Rdr(7).ToString.Trim                 'Header Data
                        NDCData.SPC_Process = Conns.Rdr(8).ToString.Trim           'Header Data
                        NDCData.Source = Conns.Rdr(9).ToString.Trim                'Header Data
                        NDCData.Imprint = Conns.Rdr(10).ToString.Trim              'Header Data
                        NDCData.Generic = Conns.Rdr(11).ToString.Trim              'Header Data
                        NDCData.Verified_Status = Conns.Rdr(12).ToString.Trim      'Source Data
                        NDCData.Retrieved_NDC = Conns.Rdr(13).ToString.Trim        'Source Data
                        NDCData.Manual_Status = Conns.Rdr(14).ToString.Trim        'Source Data
                        NDCData.CSA_Schedule = Conns.Rdr(15).ToString.Trim         'Header Data
                        ' LAST_UPDT is read through Return_TimeStamp instead of ToString.
                        NDCData.Last_updt = Return_TimeStamp(Conns.Rdr, 16)
                        NDCData.Caution_Stmt = Conns.Rdr(17).ToString.Trim         'Header Data

                        ' Column 18 is MATCH11. OTC is True only when that value is "T",
                        ' case-insensitively.
                        NDCData.OTC = (Conns.Rdr(18).ToString.Trim.ToUpper = "T")  'OTC

                        ' A blank ACTIVE value counts as active. Otherwise only "T" is active.
                        If Conns.Rdr(19).ToString.Trim.Length = 0 Then
                            NDCData.Active = True
                        Else
                            NDCData.Active = (Conns.Rdr(19).ToString.Trim.ToUpper = "T")  'ACTIVE
                        End If

                        ' A blank or non-numeric PHOTO_ID throws here. The catch then marks the
                        ' search invalid even though the header fields were filled.
                        NDCData.Photo_ID = CInt(Conns.Rdr(20).ToString)             'PHOTO_ID

                        NDCData.HD_Group = Conns.Rdr(21).ToString                  'HAZARD Group

                        If Not Conns.Rdr Is Nothing Then                        'Close Reader
                            Conns.Rdr.Close()
                        End If

                        NDCData.Valid_Search = True
                    Else
                        ' Fallbacks run in order: each '*' becomes '0' and the query is retried,
                        ' so "12345*789" becomes "123450789"; then a 10-character code is retried
                        ' as its first 9 characters. Each retry removes all '*' or shortens the
                        ' code, so the loop ends.
                        If NDC_Code.Contains("*") Then
                            NDC_Code = NDC_Code.Replace("*", "0")
                            If Not Conns.Rdr Is Nothing Then                        'Close Reader
                                Conns.Rdr.Close()
                            End If
                            GoTo Jump1
                        ElseIf NDC_Code.Trim.Length = 10 Then
                            NDC_Code = NDC_Code.Substring(0, 9)
                            If Not Conns.Rdr Is Nothing Then                        'Close Reader
                                Conns.Rdr.Close()
                            End If
                            GoTo Jump1
                        Else
                            NDCData.Valid_Search = False
                            If Not Conns.Rdr Is Nothing Then                        'Close Reader
                                Conns.Rdr.Close()
                            End If
                        End If
                    End If

                Catch MyEx As Exception
                    NDCData.Valid_Search = False
                End Try

                ' Custom fields are keyed by the caller's original code in NDC_No, not by the
                ' retrieved NDC. A missing CUSTOM row leaves blanks and keeps the search valid,
                ' but a query error marks it invalid.
                If NDCData.Valid_Search = True Then 'Read Custom data if Header exists
                    Conns.Cmd.Parameters.Clear()
                    Conns.Cmd.CommandText = "SELECT CUSTOM1, CUSTOM2, CUSTOM3 FROM CUSTOM WHERE NDC_NO = @NDC_No"
                    Conns.Cmd.Parameters.AddWithValue("@NDC_No", NDCData.NDC_No)

                    Try
                        Conns.Rdr = Conns.Cmd.ExecuteReader
                        If Conns.Rdr.Read Then
                            NDCData.Custom1 = Conns.Rdr(0).ToString              'Custom1
                            NDCData.Custom2 = Conns.Rdr(1).ToString              'Custom2
                            NDCData.Custom3 = Conns.Rdr(2).ToString              'Custom3
                        End If

                        If Not Conns.Rdr Is Nothing Then                        'Close Reader
                            Conns.Rdr.Close()
                        End If
                    Catch MyEx As Exception
                        NDCData.Valid_Search = False
                    End Try
                End If

                Conns.Conn.Close()
            Else
                NDCData.Valid_Search = False
            End If

        End If

        Conns.Dispose()

        Return NDCData
    End Function

    ''' <summary>
    ''' Handles EULA, then BAA. If an unaccepted row still has FREE_TIME, it subtracts the minutes
    ''' since ACCEP_TIME and resets ACCEP_TIME to now, so repeated calls charge only the time since
    ''' the last call. For example, with ACCEP_TIME 10:00 and now 10:25, FREE_TIME drops by 25. Each
    ''' table has its own Try, so a failure on EULA does not skip BAA.
    ''' </summary>
    Public Sub Increase_Usage()
        Dim Conns As New SQL_Connectors(1)
        Dim Usage_Min As Integer = 0

        If OpenConnection2(Conns.Conn, Stats_DataBase, False, True) Then

            Dim Licn_Dt As Date
            Dim Curr_EULA_Ver As String = ""

            Try
                Conns.Cmd.CommandText = " SELECT ACCEP_TIME FROM EULA WHERE FREE_TIME > 0 AND ACCEPTED = 'N'"
                Conns.Rdr = Conns.Cmd.ExecuteReader
                If Conns.Rdr.Read Then
                    ' The update is restricted to the version returned here, so rows of other
                    ' versions keep their FREE_TIME.
                    Curr_EULA_Ver = Get_Agreement_Version("EULA", "V", "", "")
                    Licn_Dt = Cmn_NonSQL.Return_Date(Conns.Rdr(0))
                    ' DateDiff counts minute boundaries crossed, so 10:00:59 to 10:01:01 counts as
                    ' 1.
                    Usage_Min = DateDiff(DateInterval.Minute, Licn_Dt, Now)
                    ' The reader must be closed before the same command runs the UPDATE on this
                    ' connection.
                    If Not Conns.Rdr Is Nothing Then Conns.Rdr.Close()

                    Conns.Cmd.Parameters.Clear()
                    Conns.Cmd.CommandText = " UPDATE EULA Set FREE_TIME = FREE_TIME-" & Usage_Min.ToString & ", ACCEP_TIME = '" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE FREE_TIME > 0 And ACCEPTED = 'N' AND VERSION = @Version"
                    Conns.Cmd.Parameters.AddWithValue("@Version", Curr_EULA_Ver)
                    Conns.Cmd.ExecuteNonQuery()
                Else
                    If Not Conns.Rdr Is Nothing Then Conns.Rdr.Close()

                End If
            Catch ex As Exception
                Dim st As New StackTrace(ex, True)
                Send_Error(MethodBase.GetCurrentMethod().Name, Conns.Cmd.CommandText, ex.Message, st)
            End Try


            Try
                Conns.Cmd.CommandText = " SELECT ACCEP_TIME FROM BAA WHERE FREE_TIME > 0 AND ACCEPTED = 'N'"
                Conns.Rdr = Conns.Cmd.ExecuteReader
                If Conns.Rdr.Read Then
                    Curr_EULA_Ver = Get_Agreement_Version("BAA", "V", "", "")
                    Licn_Dt = Cmn_NonSQL.Return_Date(Conns.Rdr(0))
                    Usage_Min = DateDiff(DateInterval.Minute, Licn_Dt, Now)
                    If Not Conns.Rdr Is Nothing Then Conns.Rdr.Close()

                    Conns.Cmd.Parameters.Clear()
                    Conns.Cmd.CommandText = " UPDATE BAA SET FREE_TIME = FREE_TIME-" & Usage_Min.ToString & ", ACCEP_TIME = '" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE FREE_TIME > 0 And ACCEPTED = 'N' AND VERSION = @Version"
                    Conns.Cmd.Parameters.AddWithValue("@Version", Curr_EULA_Ver)
                    Conns.Cmd.ExecuteNonQuery()
                Else
                    If Not Conns.Rdr Is Nothing Then Conns.Rdr.Close()

                End If
            Catch ex As Exception
                Send_Error(MethodBase.GetCurrentMethod().Name, Conns.Cmd.CommandText, ex.Message)
            End Try


            Conns.Conn.Close()
        End If

        Conns.Dispose()
    End Sub

#End Region


    ''' <summary>
    ''' Ensures CFG_MGR holds at least one row by inserting config 0 as the default when the table
    ''' is empty. Cnt starts at 1 and is reset to 1 on a count error, so a failed count never
    ''' triggers the insert.
    ''' </summary>
    Public Sub Validate_MySql_CfgMgr_Main_Config(ByVal PortNo As Integer)
        Dim Conns As New SQL_Connectors(1)
        Dim Cnt As Integer = 1

        If OpenConnection_Port(Conns.Conn, Config_DataBase, PortNo) Then
            Conns.Cmd.CommandText = "SELECT COUNT(*) FROM CFG_MGR"

            Try
                Cnt = CInt(Conns.Cmd.ExecuteScalar())
            Catch ex As Exception
                Cnt = 1
            End Try

            If Cnt = 0 Then
                Conns.Cmd.CommandText = "INSERT INTO CFG_MGR (CONFIG_NO, NAME, DFLT_CFG) VALUES (0,'MAIN CONFIG','Y')"
                Try
                    Cnt = Conns.Cmd.ExecuteNonQuery
                Catch ex As Exception
                    Send_Error(MethodBase.GetCurrentMethod().Name, Conns.Cmd.CommandText, ex.Message)
                End Try
            End If

            Conns.Conn.Close()
        End If

        Conns.Dispose()
    End Sub
    ''' <summary>
    ''' SQLite counterpart of the MySQL check above, with the same count-then-seed logic and the
    ''' same guard on a failed count.
    ''' </summary>
    Public Sub Validate_Sqlite_CfgMgr_Main_Config()
        Dim Conns As New SQLite_Connectors(1)
        Dim Cnt As Integer = 1

        If OpenConnection2(Conns.Conn, Config_DataBase, False, True) Then
            Conns.Cmd.CommandText = "SELECT COUNT(*) FROM CFG_MGR"

            Try
                Cnt = CInt(Conns.Cmd.ExecuteScalar())
            Catch ex As Exception
                Cnt = 1
            End Try

            If Cnt = 0 Then
                Conns.Cmd.CommandText = "INSERT INTO CFG_MGR (CONFIG_NO, NAME, DFLT_CFG) VALUES (0,'MAIN CONFIG','Y')"
                Try
                    Cnt = Conns.Cmd.ExecuteNonQuery
                Catch ex As Exception
                    Send_Error(MethodBase.GetCurrentMethod().Name, Conns.Cmd.CommandText, ex.Message)
                End Try
            End If

            Conns.Conn.Close()
        End If

        Conns.Dispose()
    End Sub

#Region " Validate Column Structure"


#End Region

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' Cmn_NonSQL is released only on an explicit Dispose. The flag stops repeat calls from
        ' releasing it twice.
        If Not Me.disposedValue Then
            If disposing Then
                Cmn_NonSQL.Dispose()
            End If
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

#Region " Remove blank Error_Log entries"

    ''' <summary>
    ''' Edits the passed list in place and returns that same list. After each removal the scan
    ''' restarts at 0, because RemoveAt shifts later items down and the For bound was fixed on
    ''' entry. Example: ["", "a", ""] becomes ["a", ""], then ["a"].
    ''' </summary>
    Public Function Remove_Blank_Error_Entries(ByVal List As List(Of String)) As List(Of String)
        Dim i As Integer

Restart_Chk:

        For i = 0 To List.Count - 1

            If List(i).Trim.Length = 0 Then
                List.RemoveAt(i)
                GoTo Restart_Chk
            End If

        Next

        Return List
    End Function

#End Region

#Region " Check Structures"

    ''' <summary>
    ''' Reads the expected SQLite columns for DB and TbName from DDL_DEF in the local DDL database.
    ''' Each definition is passed to Validate_SQLite_DB_Field, and its returned message is
    ''' collected. Blank results are removed before returning.
    ''' </summary>
    Public Function Validate_SQLite_DB_Fields(ByVal DB As String, ByVal TbName As String) As List(Of String)

        Dim Conns As New SQLite_Connectors(1)
        Dim ErrLst As New List(Of String)
        Dim Txt As String

        If OpenConnection_Local_UnEncrypted(Conns.Conn, DDL_DataBase, Nothing) Then

            Conns.Cmd.CommandText = "SELECT COL_NAME, COL_TYPE, COL_WIDTH, COL_DEFAULT FROM DDL_DEF "
            Conns.Cmd.CommandText &= " WHERE TB_name=@TbName AND DB_NAME = @DbName AND ENGINE = 'SQLITE'"

            Conns.Cmd.Parameters.Clear()
            Conns.Cmd.Parameters.AddWithValue("@TbName", TbName)
            Conns.Cmd.Parameters.AddWithValue("@DbName", DB)

            Try
                Conns.Rdr = Conns.Cmd.ExecuteReader
            Catch
                ErrLst.Add("Cannot Access DB_DDL Definition Table")
            End Try


            ' An empty ErrLst here means the reader opened.
            If ErrLst.Count = 0 Then
                Do While Conns.Rdr.Read

                    ' A width of 0 passes the bare type and puts the default in the last argument.
                    ' Any other width builds "TYPE ( width )", so TEXT with 20 gives "TEXT ( 20
                    ' )", and puts the default in the fifth argument instead.
                    If Conns.Rdr(2) = 0 Then
                        Txt = CStr(Conns.Rdr(1))
                        ErrLst.Add(Validate_SQLite_DB_Field(DB, TbName, CStr(Conns.Rdr(0)), Txt, Nothing, Conns.Rdr(3).ToString))
                    Else
                        Txt = Conns.Rdr(1) & " ( " & Conns.Rdr(2).ToString & " )"
                        ErrLst.Add(Validate_SQLite_DB_Field(DB, TbName, CStr(Conns.Rdr(0)), Txt, Conns.Rdr(3).ToString, Nothing))
                    End If

                Loop

                If Not Conns.Rdr Is Nothing Then
                    Conns.Rdr.Close()
                End If

            End If

            Conns.Conn.Close()
        End If

        Conns.Dispose()

        ' Leaves only non-blank messages, so an empty result means no field reported a problem.
        Return Remove_Blank_Error_Entries(ErrLst)
    End Function

#End Region


End Class
