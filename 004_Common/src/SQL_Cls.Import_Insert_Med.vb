' Writes one medication record into the MEDS table of the manual-interface database, and looks up
' an existing record to merge its stored details into an incoming one. DO_Import_Insert clears an
' expired hold and builds a 42-column INSERT in which text values are named parameters while
' numbers and dates are spliced in. It reports the outcome through Success and Warning_Msg.
' Search_Med narrows MEDS by IDNO and PRN kind, then tries pill number, RX number, instructions,
' NDC and name in turn until a count of exactly one is reached, and fills the incoming structure
' from that row. Both methods open a new SQL_Connectors through OpenConnection2 and dispose it
' before returning.
Partial Public Class SQL_Cls
    Implements IDisposable

    ''' <summary>
    ''' Returns Success True with an empty Warning_Msg unless the connection cannot be opened or the
    ''' INSERT throws. In those cases Success is False and Warning_Msg carries the reason, so
    ''' callers must check the flag rather than expect an exception.
    ''' </summary>
    Public Function DO_Import_Insert(ByVal Med_Info As Non_SQL.Med_Info_Struc) As Non_SQL.Import_Return_Struc
        Dim SQLite_Conn As New SQL_Connectors(1)
        Dim Return_Value As New Non_SQL.Import_Return_Struc
        Dim SQL_Stmt As String


        ' An expired hold is cleared before saving: with ON_HOLD "True" and a HOLD_DATE of
        ' yesterday or today, the row is stored with ON_HOLD "False" and HOLD_DATE #1/1/2013#. A
        ' hold dated tomorrow is kept as given. The test compares against the exact string "True",
        ' so other spellings are left untouched.
        If Med_Info.ON_HOLD = "True" And Med_Info.HOLD_DATE <= Today Then
            Med_Info.HOLD_DATE = #1/1/2013#
            Med_Info.ON_HOLD = "False"
        End If

        ' The VALUES below are positional, so each appended value must stay in the same order as
        ' this column list. Several struct fields land in differently named columns, e.g. Med_No
        ' in PILL_NO, REFILLS in REPEATABILITY, INTAKE_Code in INTAKE_TIME, GENERIC in
        ' GENERIC_NAME and Cautionary_Statement in CAUTION.
        SQL_Stmt = " INSERT INTO MEDS (IDNO, PILL_NO, RXNO, NDC, NAME, DESCRIPTION, MANUFACTURER, PRESCRIBER, REPEATABILITY, INSTRUCTIONS, "
        SQL_Stmt &= " INTAKE_TIME, DRUG_FORM, SIDE_EFFECTS, PRN_QTY, ON_HOLD, HOLD_DATE, BRAND_NAME, START_DATE, END_DATE, IMPRINT, "
        SQL_Stmt &= " AM_RECEIVED, PM_RECEIVED, SP_RECEIVED, HS_RECEIVED, GENERIC_NAME, MAIN_INDICATION, RX_NOTE, SPC_PROCESS, PROFILE_ONLY, TREATMENT, "
        SQL_Stmt &= " MANUAL_INPUT, AM_HOA, PM_HOA, SP_HOA, HS_HOA, ORIG_RX_DATE, CAUTION, PRESC_ID, LNG_INSTR, CUSTOM1, CUSTOM2, CUSTOM3) VALUES ("

        ' IDNO, Med_No, REFILLS and Presc_ID are spliced into the statement text through ToString
        ' instead of parameters, so they appear unquoted in the SQL.
        SQL_Stmt &= Med_Info.IDNO.ToString & ","
        SQL_Stmt &= Med_Info.Med_No.ToString & ","
        SQL_Stmt &= "@RXNO,"
        SQL_Stmt &= "@NDC,"
        SQL_Stmt &= "@NAME,"
        SQL_Stmt &= "@DESCRIPTION,"
        SQL_Stmt &= "@MANUFACTURER,"
        SQL_Stmt &= "@PRESCRIBER,"
        SQL_Stmt &= Med_Info.REFILLS.ToString & ","
        SQL_Stmt &= "@INSTRUCTIONS,"
        SQL_Stmt &= "@INTAKE_Code,"
        SQL_Stmt &= "@DRUG_FORM,"
        SQL_Stmt &= "@Side_Effects,"
        SQL_Stmt &= "@PRN_QTY,"
        SQL_Stmt &= "@ON_HOLD,"
        ' Dates are written as quoted yyyy-MM-dd literals, e.g. a HOLD_DATE of #1/1/2013# becomes
        ' '2013-01-01'. This is the form Search_Med parses back with Cmn_NonSQL.Return_Date.
        SQL_Stmt &= "'" & Format(Med_Info.HOLD_DATE, "yyyy-MM-dd") & "',"

        SQL_Stmt &= "@BRAND_NAME,"
        SQL_Stmt &= "'" & Format(Med_Info.START_DATE, "yyyy-MM-dd") & "',"
        SQL_Stmt &= "'" & Format(Med_Info.END_DATE, "yyyy-MM-dd") & "',"
        SQL_Stmt &= "@IMPRINT,"
        SQL_Stmt &= "@AM_RECEIVED,"
        SQL_Stmt &= "@PM_RECEIVED,"
        SQL_Stmt &= "@SP_RECEIVED,"
        SQL_Stmt &= "@HS_RECEIVED,"
        SQL_Stmt &= "@GENERIC,"
        SQL_Stmt &= "@MAIN_INDICATION,"
        SQL_Stmt &= "@RX_NOTE,"
        SQL_Stmt &= "@SPC_PROCESS,"
        SQL_Stmt &= "@PROFILE_ONLY,"
        SQL_Stmt &= "@Treatment,"
        SQL_Stmt &= "@Manual_Input,"

        SQL_Stmt &= "@AM_HOA,"
        SQL_Stmt &= "@PM_HOA,"
        SQL_Stmt &= "@SP_HOA,"
        SQL_Stmt &= "@HS_HOA,"
        SQL_Stmt &= "'" & Format(Med_Info.Orig_Rx_Date, "yyyy-MM-dd") & "',"
        SQL_Stmt &= "@Cautionary_Statement,"
        SQL_Stmt &= Med_Info.Presc_ID.ToString & ","
        SQL_Stmt &= "@Lng_Instr,"
        SQL_Stmt &= "@Custom1,"
        SQL_Stmt &= "@Custom2,"
        SQL_Stmt &= "@Custom3)"

        ' Optimistic defaults; only the two failure branches below overwrite them.
        Return_Value.Warning_Msg = ""
        Return_Value.Success = True

        ' The insert is attempted only if OpenConnection2 succeeds on Manual_Interface_DataBase,
        ' called with the same arguments as in Search_Med.
        If OpenConnection2(SQLite_Conn.Conn, Manual_Interface_DataBase, True, True) = True Then

            SQLite_Conn.Cmd.CommandText = SQL_Stmt

            ' Each @ placeholder in SQL_Stmt needs a value under the same name here. Binding is by
            ' name, not position, so this order may differ from the column list.
            With SQLite_Conn.Cmd.Parameters
                .AddWithValue("@RXNO", Med_Info.RXNO)
                .AddWithValue("@NDC", Med_Info.NDC)
                .AddWithValue("@NAME", Med_Info.NAME)
                .AddWithValue("@DESCRIPTION", Med_Info.DESCRIPTION)
                .AddWithValue("@MANUFACTURER", Med_Info.MANUFACTURER)
                .AddWithValue("@PRESCRIBER", Med_Info.PRESCRIBER)
                .AddWithValue("@INSTRUCTIONS", Med_Info.INSTRUCTIONS)
                .AddWithValue("@INTAKE_Code", Med_Info.INTAKE_Code)
                .AddWithValue("@DRUG_FORM", Med_Info.DRUG_FORM)
                .AddWithValue("@Side_Effects", Med_Info.Side_Effects)
                .AddWithValue("@PRN_QTY", Med_Info.PRN_QTY)
                .AddWithValue("@ON_HOLD", Med_Info.ON_HOLD)
                .AddWithValue("@BRAND_NAME", Med_Info.BRAND_NAME)
                .AddWithValue("@IMPRINT", Med_Info.IMPRINT)
                .AddWithValue("@AM_RECEIVED", Med_Info.AM_RECEIVED)
                .AddWithValue("@PM_RECEIVED", Med_Info.PM_RECEIVED)
                .AddWithValue("@SP_RECEIVED", Med_Info.SP_RECEIVED)
                .AddWithValue("@HS_RECEIVED", Med_Info.HS_RECEIVED)
                .AddWithValue("@GENERIC", Med_Info.GENERIC)
                .AddWithValue("@MAIN_INDICATION", Med_Info.MAIN_INDICATION)
                .AddWithValue("@RX_NOTE", Med_Info.RX_NOTE)
                .AddWithValue("@SPC_PROCESS", Med_Info.SPC_PROCESS)
                .AddWithValue("@PROFILE_ONLY", Med_Info.PROFILE_ONLY)
                .AddWithValue("@Treatment", Med_Info.Treatment)
                .AddWithValue("@Manual_Input", Med_Info.Manual_Input)
                .AddWithValue("@AM_HOA", Med_Info.AM_HOA)
                .AddWithValue("@PM_HOA", Med_Info.PM_HOA)
                .AddWithValue("@SP_HOA", Med_Info.SP_HOA)
                .AddWithValue("@HS_HOA", Med_Info.HS_HOA)
                .AddWithValue("@Cautionary_Statement", Med_Info.Cautionary_Statement)
                .AddWithValue("@Lng_Instr", Med_Info.Lng_Instr)
                .AddWithValue("@Custom1", Med_Info.Custom1)
                .AddWithValue("@Custom2", Med_Info.Custom2)
                .AddWithValue("@Custom3", Med_Info.Custom3)
            End With

            Try
                ' Any exception is logged through Send_Error with the full statement text and
                ' turned into a False result instead of being rethrown.
                SQLite_Conn.Cmd.ExecuteNonQuery()
            Catch ex As Exception
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, SQLite_Conn.Cmd.CommandText, ex.Message)
                Return_Value.Success = False
                Return_Value.Warning_Msg = ex.Message
            End Try

            ' The connection is closed only in the branch where it was opened; the Dispose below
            ' runs on both paths.
            SQLite_Conn.Conn.Close()
        Else
            Return_Value.Success = False
            Return_Value.Warning_Msg = "Unable to Open DB Connection"
        End If

        SQLite_Conn.Dispose()


        Return Return_Value

    End Function

    ''' <summary>
    ''' Returns Med_Line with blanks filled from the one MEDS row that uniquely matches it. Med_No
    ''' is set to -1 when the search ends without a unique match. When IDNO is 0 or less, or the
    ''' connection does not open, the input comes back unchanged with Med_No as given. Exceptions
    ''' other than a failed detail read are rethrown after cleanup.
    ''' </summary>
    Public Function Search_Med(ByVal Med_Line As Non_SQL.Med_Info_Struc, ByVal Interface_Name As String) As Non_SQL.Med_Info_Struc
        Dim SQLite_Conn As New SQL_Connectors(1)
        Dim Return_Value As New Non_SQL.Med_Info_Struc
        ' Holds the latest COUNT(*) result. Exactly 1 means a unique match and skips the later
        ' steps; 0 or several means the next criterion is tried.
        Dim Record_Check As Integer = 0
        Dim SQL_where_clause As String = ""
        Dim SQL_Check As String = ""


        ' Starts from the incoming values, so every field the database does not supply, or that is
        ' already filled, is kept.
        Return_Value = Med_Line

        Dim SQL_Stmt As String = ""
        Dim SQL_Reduce As String = ""

        If Med_Line.IDNO > 0 Then

            If OpenConnection2(SQLite_Conn.Conn, Manual_Interface_DataBase, True, True) = True Then

                Try
                ' Each step runs COUNT(*) over SQL_Reduce plus one criterion in SQL_where_clause.
                ' The last criterion tried stays in SQL_where_clause and its @Where_Value stays
                ' bound, and the final SELECT reuses both to fetch the same row that was counted.
                SQL_Stmt = "SELECT COUNT(*) FROM MEDS "
                SQL_Reduce = " WHERE IDNO = " & Med_Line.IDNO.ToString

                ' Restricts matches to the input's PRN kind. An INTAKE_Code such as "prn q6h"
                ' upper-cases to contain PRN and keeps only rows whose INTAKE_TIME starts with
                ' PRN. Any other non-blank code excludes those rows, and a blank code adds no
                ' filter.
                If Med_Line.INTAKE_Code.Trim.Length > 0 Then
                    If Med_Line.INTAKE_Code.ToUpper.Contains("PRN") Then
                        SQL_Reduce &= " And INTAKE_TIME Like 'PRN%'"
                    Else
                        SQL_Reduce &= " AND INTAKE_TIME NOT LIKE 'PRN%'"
                    End If
                End If

                '1. Try Med No. 
                If Med_Line.IDNO >= 0 And Med_Line.Med_No > 0 Then
                    ' Pill number is tried first and needs no parameter because Med_No is spliced
                    ' in as a number. The IDNO test always holds here, since the outer check
                    ' already requires IDNO above 0.
                    SQL_where_clause = " AND PILL_NO = " & Med_Line.Med_No.ToString
                    SQLite_Conn.Cmd.CommandText = SQL_Stmt & SQL_Reduce & SQL_where_clause
                    Record_Check = SQLite_Conn.Cmd.ExecuteScalar
                End If

                '2. Try RX No.
                If Record_Check <> 1 And Med_Line.RXNO.Trim.Length > 0 Then
                    ' Interfaces whose name starts with QS match by suffix after stripping leading
                    ' zeros. For example, an RXNO of "000123" binds "123", and '%' || '123'
                    ' matches any stored RXNO ending in 123, such as "123", "000123" or "4123".
                    ' Other interfaces require exact equality.
                    If Interface_Name.StartsWith("QS") = True Then
                        SQL_where_clause = " AND RXNO LIKE '%' || @Where_Value"
                        ' Parameters are cleared before each bind, so @Where_Value holds only the
                        ' current step's value.
                        SQLite_Conn.Cmd.Parameters.Clear()
                        SQLite_Conn.Cmd.Parameters.AddWithValue("@Where_Value", Med_Line.RXNO.TrimStart("0"c))
                    Else
                        SQL_where_clause = " AND RXNO = @Where_Value"
                        SQLite_Conn.Cmd.Parameters.Clear()
                        SQLite_Conn.Cmd.Parameters.AddWithValue("@Where_Value", Med_Line.RXNO)
                    End If

                    SQLite_Conn.Cmd.CommandText = SQL_Stmt & SQL_Reduce & SQL_where_clause
                    Record_Check = SQLite_Conn.Cmd.ExecuteScalar
                End If

                ' Only when the input is flagged Treatment "Y" is a case-insensitive equality
                ' match on INSTRUCTIONS tried. The input side is upper-cased in .NET and the
                ' column side by UPPER in SQL.
                If Record_Check <> 1 AndAlso Med_Line.Treatment = "Y" Then
                    SQL_where_clause = " AND UPPER(INSTRUCTIONS) = @Where_Value"
                    SQLite_Conn.Cmd.Parameters.Clear()
                    SQLite_Conn.Cmd.Parameters.AddWithValue("@Where_Value", Med_Line.INSTRUCTIONS.ToUpper)
                    SQLite_Conn.Cmd.CommandText = SQL_Stmt & SQL_Reduce & SQL_where_clause
                    Record_Check = SQLite_Conn.Cmd.ExecuteScalar
                End If

                '3. Try NDC
                If Med_Line.NDC.Trim.Length > 0 And Record_Check <> 1 Then

                    ' A 9-character NDC is used only when Has_Orphans returns False; otherwise the
                    ' count is forced to 0 so the name step runs. A non-blank NDC of any other
                    ' length is compared directly, case-insensitively.
                    If Med_Line.NDC.Trim.Length = 9 Then
                        If Has_Orphans(Med_Line.NDC) = True Then
                            Record_Check = 0
                        Else
                            SQL_where_clause = " AND UPPER(NDC) = @Where_Value"
                            SQLite_Conn.Cmd.Parameters.Clear()
                            SQLite_Conn.Cmd.Parameters.AddWithValue("@Where_Value", Med_Line.NDC.ToUpper)
                            SQLite_Conn.Cmd.CommandText = SQL_Stmt & SQL_Reduce & SQL_where_clause
                            Record_Check = SQLite_Conn.Cmd.ExecuteScalar
                        End If
                    Else
                        SQL_where_clause = " AND UPPER(NDC) = @Where_Value"
                        SQLite_Conn.Cmd.Parameters.Clear()
                        SQLite_Conn.Cmd.Parameters.AddWithValue("@Where_Value", Med_Line.NDC.ToUpper)

                        SQLite_Conn.Cmd.CommandText = SQL_Stmt & SQL_Reduce & SQL_where_clause
                        Record_Check = SQLite_Conn.Cmd.ExecuteScalar
                    End If


                End If

                '4. Try Name - if needed
                If Med_Line.NAME.Trim.Length > 0 And Record_Check <> 1 Then
                    ' Name is tried last, and a unique name match can still be rejected by the NDC
                    ' cross-check below.
                    SQL_where_clause = " AND UPPER(NAME) = @Where_Value"
                    SQLite_Conn.Cmd.Parameters.Clear()
                    SQLite_Conn.Cmd.Parameters.AddWithValue("@Where_Value", Med_Line.NAME.ToUpper)
                    SQLite_Conn.Cmd.CommandText = SQL_Stmt & SQL_Reduce & SQL_where_clause
                    Record_Check = SQLite_Conn.Cmd.ExecuteScalar

                    If Record_Check = 1 Then
                        ' Reuses the name criterion and its bound parameter to read the stored NDC
                        ' of the matched row.
                        SQLite_Conn.Cmd.CommandText = "SELECT NDC FROM MEDS "
                        SQLite_Conn.Cmd.CommandText &= SQL_Reduce & SQL_where_clause
                        SQL_Check = SQLite_Conn.Cmd.ExecuteScalar
                        ' The cross-check runs only when both NDCs have at least 9 characters. If
                        ' Read_NDC marks both lookups valid and their names differ after trimming
                        ' and upper-casing, the count resets to 0 and the search ends with Med_No
                        ' -1. If either lookup is invalid, the name match stands.
                        If SQL_Check.Trim.Length >= 9 And Med_Line.NDC.Trim.Length >= 9 Then
                            Dim NDC_Record As Non_SQL.NDCData_Struc
                            Dim NDC_Input As Non_SQL.NDCData_Struc

                            NDC_Record = Read_NDC(SQL_Check)
                            NDC_Input = Read_NDC(Med_Line.NDC)

                            If NDC_Record.Valid_Search = True And NDC_Input.Valid_Search = True And NDC_Record.Name.Trim.ToUpper <> NDC_Input.Name.Trim.ToUpper Then
                                Record_Check = 0
                            End If
                        End If
                    End If

                End If

                ' The column order in this SELECT defines the ordinals read below; for example, 10
                ' is INTAKE_TIME and 41 is TREATMENT. Columns cannot be added or reordered without
                ' renumbering every Item index.
                If Record_Check = 1 Then
                    SQLite_Conn.Cmd.CommandText = "SELECT IDNO, PILL_NO, RXNO, NDC, NAME, DESCRIPTION, MANUFACTURER, PRESCRIBER, REPEATABILITY, INSTRUCTIONS, INTAKE_TIME, "
                    SQLite_Conn.Cmd.CommandText &= " DRUG_FORM, Side_Effects, PRN_QTY, ON_HOLD, HOLD_DATE, BRAND_NAME, IMPRINT, AM_RECEIVED, PM_RECEIVED, SP_RECEIVED, HS_RECEIVED, "
                    SQLite_Conn.Cmd.CommandText &= " START_DATE, END_DATE, MAIN_INDICATION, RX_NOTE, SPC_PROCESS, GENERIC_NAME, PROFILE_ONLY, MANUAL_INPUT, AM_HOA, PM_HOA, SP_HOA, "
                    SQLite_Conn.Cmd.CommandText &= " HS_HOA, ORIG_RX_DATE, CAUTION, PRESC_ID, LNG_INSTR, CUSTOM1, CUSTOM2, CUSTOM3, TREATMENT FROM MEDS "

                    SQLite_Conn.Cmd.CommandText &= SQL_Reduce & SQL_where_clause

                    Try
                        ' If the detail read itself fails, the error is logged and control jumps
                        ' to the label that closes the connection. The caller then gets the input
                        ' back without the -1 marker and without an exception.
                        SQLite_Conn.Rdr = SQLite_Conn.Cmd.ExecuteReader
                    Catch ex As Exception
                        Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, SQLite_Conn.Cmd.CommandText, ex.Message)
                        GoTo 1
                    End Try

                    If SQLite_Conn.Rdr.Read = True Then
                        ' Identity and numeric columns from the row overwrite the input whenever
                        ' they are non-empty.
                        If SQLite_Conn.Rdr.Item(0).ToString.Length > 0 Then
                            Return_Value.IDNO = SQLite_Conn.Rdr.Item(0)
                        End If

                        If SQLite_Conn.Rdr.Item(1).ToString.Length > 0 Then
                            Return_Value.Med_No = SQLite_Conn.Rdr.Item(1)
                        End If

                        ' Text fields follow a fill-blanks rule: the stored value is used only
                        ' when the input field is blank after trimming, so incoming data takes
                        ' priority.
                        If SQLite_Conn.Rdr.Item(2).ToString.Length > 0 And Return_Value.RXNO.Trim.Length = 0 Then
                            Return_Value.RXNO = SQLite_Conn.Rdr.Item(2)
                        End If

                        If SQLite_Conn.Rdr.Item(3).ToString.Length > 0 And Return_Value.NDC.Trim.Length = 0 Then
                            Return_Value.NDC = SQLite_Conn.Rdr.Item(3)
                        End If

                        If SQLite_Conn.Rdr.Item(4).ToString.Length > 0 And Return_Value.NAME.Trim.Length = 0 Then
                            ' In free-text columns, CRLF, CR and LF are each replaced with one
                            ' space, so a stored "Take 1" CRLF "daily" becomes "Take 1 daily".
                            Return_Value.NAME = SQLite_Conn.Rdr.Item(4).Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ")
                        End If

                        If SQLite_Conn.Rdr.Item(5).ToString.Length > 0 And Return_Value.DESCRIPTION.Trim.Length = 0 Then
                            Return_Value.DESCRIPTION = SQLite_Conn.Rdr.Item(5).Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ")
                        End If

                        If SQLite_Conn.Rdr.Item(6).ToString.Length > 0 And Return_Value.MANUFACTURER.Trim.Length = 0 Then
                            Return_Value.MANUFACTURER = SQLite_Conn.Rdr.Item(6).Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ")
                        End If

                        If SQLite_Conn.Rdr.Item(7).ToString.Length > 0 And Return_Value.PRESCRIBER.Trim.Length = 0 Then
                            Return_Value.PRESCRIBER = SQLite_Conn.Rdr.Item(7)
                        End If

                        ' REFILLS is replaced only while it holds 99. If the stored text cannot be
                        ' converted, the Catch puts 99 back, leaving the field as it was.
                        If SQLite_Conn.Rdr.Item(8).ToString.Length > 0 And Return_Value.REFILLS = 99 Then
                            Try
                                Return_Value.REFILLS = SQLite_Conn.Rdr.Item(8).ToString
                            Catch ex As Exception
                                Return_Value.REFILLS = 99
                            End Try
                        End If

                        If SQLite_Conn.Rdr.Item(9).ToString.Length > 0 And Return_Value.INSTRUCTIONS.Trim.Length = 0 Then
                            Return_Value.INSTRUCTIONS = SQLite_Conn.Rdr.Item(9).Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ")
                        End If

                        If SQLite_Conn.Rdr.Item(10).ToString.Length > 0 And Return_Value.INTAKE_Code.Trim.Length = 0 Then
                            Return_Value.INTAKE_Code = SQLite_Conn.Rdr.Item(10)
                        End If

                        If SQLite_Conn.Rdr.Item(11).ToString.Length > 0 And Return_Value.DRUG_FORM.Trim.Length = 0 Then
                            Return_Value.DRUG_FORM = SQLite_Conn.Rdr.Item(11)
                        End If

                        If SQLite_Conn.Rdr.Item(12).ToString.Length > 0 And Return_Value.Side_Effects.Trim.Length = 0 Then
                            Return_Value.Side_Effects = SQLite_Conn.Rdr.Item(12).Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ")
                        End If

                        ' PRN_QTY, ON_HOLD and HOLD_DATE take the stored value whenever it is
                        ' non-empty, overriding the input. The same applies below to the RECEIVED
                        ' flags, SPC_PROCESS, PROFILE_ONLY, Manual_Input, Orig_Rx_Date, Presc_ID
                        ' and Treatment.
                        If SQLite_Conn.Rdr.Item(13).ToString.Length > 0 Then
                            Return_Value.PRN_QTY = SQLite_Conn.Rdr.Item(13)
                        End If

                        If SQLite_Conn.Rdr.Item(14).ToString.Length > 0 Then
                            Return_Value.ON_HOLD = SQLite_Conn.Rdr.Item(14)
                        End If

                        If SQLite_Conn.Rdr.Item(15).ToString.Length > 0 Then
                            Return_Value.HOLD_DATE = Cmn_NonSQL.Return_Date(SQLite_Conn.Rdr.Item(15))
                        End If

                        If SQLite_Conn.Rdr.Item(16).ToString.Length > 0 And Return_Value.BRAND_NAME.Trim.Length = 0 Then
                            Return_Value.BRAND_NAME = SQLite_Conn.Rdr.Item(16).Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ")
                        End If

                        If SQLite_Conn.Rdr.Item(17).ToString.Length > 0 And Return_Value.IMPRINT.Trim.Length = 0 Then
                            Return_Value.IMPRINT = SQLite_Conn.Rdr.Item(17).Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ")
                        End If

                        If SQLite_Conn.Rdr.Item(18).ToString.Length > 0 Then
                            Return_Value.AM_RECEIVED = SQLite_Conn.Rdr.Item(18)
                        End If

                        If SQLite_Conn.Rdr.Item(19).ToString.Length > 0 Then
                            Return_Value.PM_RECEIVED = SQLite_Conn.Rdr.Item(19)
                        End If

                        If SQLite_Conn.Rdr.Item(20).ToString.Length > 0 Then
                            Return_Value.SP_RECEIVED = SQLite_Conn.Rdr.Item(20)
                        End If

                        If SQLite_Conn.Rdr.Item(21).ToString.Length > 0 Then
                            Return_Value.HS_RECEIVED = SQLite_Conn.Rdr.Item(21)
                        End If

                        If SQLite_Conn.Rdr.Item(22).ToString.Length > 0 Then
                            ' START_DATE is replaced only when the input holds #1/1/2013# or
                            ' #12/31/2099#. The stored value, read with #1/1/2013# as
                            ' Return_Date's second argument, must also differ from #1/1/2013#; any
                            ' other input date is kept. END_DATE below follows the same rule, with
                            ' #12/31/2099# as the compared value.
                            If Cmn_NonSQL.Return_Date(SQLite_Conn.Rdr.Item(22).ToString, #1/1/2013#) <> #1/1/2013# AndAlso (Return_Value.START_DATE.Date = #1/1/2013# Or Return_Value.START_DATE.Date = #12/31/2099#) Then
                                Return_Value.START_DATE = Cmn_NonSQL.Return_Date(SQLite_Conn.Rdr.Item(22))
                            End If
                        End If

                        If SQLite_Conn.Rdr.Item(23).ToString.Length > 0 Then
                            If Cmn_NonSQL.Return_Date(SQLite_Conn.Rdr.Item(23).ToString, #12/31/2099#) <> #12/31/2099# AndAlso (Return_Value.END_DATE.Date = #1/1/2013# Or Return_Value.END_DATE.Date = #12/31/2099#) Then
                                Return_Value.END_DATE = Cmn_NonSQL.Return_Date(SQLite_Conn.Rdr.Item(23))
                            End If
                        End If

                        If SQLite_Conn.Rdr.Item(24).ToString.Length > 0 And Return_Value.MAIN_INDICATION.Trim.Length = 0 Then
                            Return_Value.MAIN_INDICATION = SQLite_Conn.Rdr.Item(24).Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ")
                        End If

                        If SQLite_Conn.Rdr.Item(25).ToString.Length > 0 And Return_Value.RX_NOTE.Trim.Length = 0 Then
                            Return_Value.RX_NOTE = SQLite_Conn.Rdr.Item(25).Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ")
                        End If

                        If SQLite_Conn.Rdr.Item(26).ToString.Length > 0 Then
                            Return_Value.SPC_PROCESS = SQLite_Conn.Rdr.Item(26)
                        End If

                        If SQLite_Conn.Rdr.Item(27).ToString.Length > 0 And Return_Value.GENERIC.Trim.Length = 0 Then
                            Return_Value.GENERIC = SQLite_Conn.Rdr.Item(27).Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ")
                        End If

                        If SQLite_Conn.Rdr.Item(28).ToString.Length > 0 Then
                            Return_Value.PROFILE_ONLY = SQLite_Conn.Rdr.Item(28)
                        End If

                        If SQLite_Conn.Rdr.Item(29).ToString.Length > 0 Then
                            Return_Value.Manual_Input = SQLite_Conn.Rdr.Item(29).ToString
                        End If

                        ' The four HOA fields are always blanked and columns 30 to 33 are never
                        ' read, so the result carries neither stored nor incoming HOA values.
                        Return_Value.AM_HOA = ""
                        Return_Value.PM_HOA = ""
                        Return_Value.SP_HOA = ""
                        Return_Value.HS_HOA = ""
                        If SQLite_Conn.Rdr.Item(34).ToString.Length > 0 Then
                            Return_Value.Orig_Rx_Date = Cmn_NonSQL.Return_Date(SQLite_Conn.Rdr.Item(34))
                        End If

                        If SQLite_Conn.Rdr.Item(35).ToString.Length > 0 And Return_Value.Cautionary_Statement.Trim.Length = 0 Then
                            Return_Value.Cautionary_Statement = SQLite_Conn.Rdr.Item(35).Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ")
                        End If

                        If SQLite_Conn.Rdr.Item(36).ToString.Length > 0 Then
                            Return_Value.Presc_ID = SQLite_Conn.Rdr.Item(36)
                        End If

                        ' Unlike the other free-text fields, Lng_Instr overwrites a non-blank
                        ' input whenever the stored value is non-empty.
                        If SQLite_Conn.Rdr.Item(37).ToString.Length > 0 Then
                            Return_Value.Lng_Instr = SQLite_Conn.Rdr.Item(37).Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ")
                        End If

                        If SQLite_Conn.Rdr.Item(38).ToString.Length > 0 And Return_Value.Custom1.Trim.Length = 0 Then
                            Return_Value.Custom1 = SQLite_Conn.Rdr.Item(38).Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ")
                        End If

                        If SQLite_Conn.Rdr.Item(39).ToString.Length > 0 And Return_Value.Custom2.Trim.Length = 0 Then
                            Return_Value.Custom2 = SQLite_Conn.Rdr.Item(39).Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ")
                        End If

                        If SQLite_Conn.Rdr.Item(40).ToString.Length > 0 And Return_Value.Custom3.Trim.Length = 0 Then
                            Return_Value.Custom3 = SQLite_Conn.Rdr.Item(40).Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ")
                        End If

                        If SQLite_Conn.Rdr.Item(41).ToString.Length > 0 Then
                            Return_Value.Treatment = SQLite_Conn.Rdr.Item(41)
                        End If

                    End If

                    ' Closes the reader on the normal path; the Catch below does the same before
                    ' rethrowing.
                    If SQLite_Conn.Rdr Is Nothing = False Then
                        SQLite_Conn.Rdr.Close()
                    End If
                Else
                    ' No unique match was found after all steps: Med_No -1 marks the result as
                    ' unmatched, and all other fields stay as given.
                    Return_Value.Med_No = -1
                End If
                Catch ex As Exception
                    ' On any other failure, resources are released here before the exception is
                    ' rethrown, because Throw skips the Close and Dispose that follow.
                    If SQLite_Conn.Rdr Is Nothing = False Then
                        SQLite_Conn.Rdr.Close()
                    End If
                    SQLite_Conn.Conn.Close()
                    SQLite_Conn.Dispose()
                    Throw
                End Try

1:
                ' Reached both by falling out of the Try and by the GoTo from a failed detail
                ' read.
                SQLite_Conn.Conn.Close()
            End If

        End If

        ' Runs on every path that does not throw, including IDNO 0 or less, where no connection
        ' was opened.
        SQLite_Conn.Dispose()

        Return Return_Value

    End Function


End Class
