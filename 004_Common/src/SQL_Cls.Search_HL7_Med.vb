' Looks up one medication for a patient in the SQLite MEDS table and copies that stored row over
' the caller's medication structure. Search_HL7_Med tries a series of keys in order: pill number,
' RX number, upper-cased instructions for treatments, NDC, and name. Each later key is tried only
' while the count of matching rows is not exactly one. A name match is dropped when Read_NDC
' resolves the stored and incoming NDCs to different drug names. The WHERE fragment that last gave
' one row is reused to fetch the full row, and Med_No is set to -1 when no unique row is found.
Imports System.Data.SQLite

Partial Public Class SQL_Cls
    Implements IDisposable

#Region "Find A Med"
    Public Function Search_HL7_Med(ByVal Med_Line As Non_SQL.Med_Info_Struc, ByVal Interface_Name As String) As Non_SQL.Med_Info_Struc

        ' Sql_Cons supplies the connection, command and reader that every query below shares; it
        ' is disposed at Skip_Close before the function returns normally.
        Dim Sql_Cons As New SQL_Connectors(1)

        Dim Med_Struc As Non_SQL.Med_Info_Struc

        Dim Number_Found As Integer = 0
        Dim Search_For As String = ""
        Dim Base_Line As String

        ' Med_Struc starts from the input, so fields not overwritten below keep the caller's
        ' values, and early exits hand the input back unchanged.
        Med_Struc = Med_Line
        Base_Line = ""

        ' A non-positive IDNO skips the search without opening a connection, so Med_No is not set
        ' to -1 on this path.
        If Med_Line.IDNO <= 0 Then GoTo Skip_Close
        If OpenConnection2(Sql_Cons.Conn, Manual_Interface_DataBase, True, True) = False Then GoTo Skip_Close

        ' Each search appends one predicate to this prefix, and COUNT(*) is used because only
        ' exactly one matching row counts as found.
        Base_Line = "SELECT COUNT(*) FROM MEDS WHERE IDNO = " & Med_Line.IDNO.ToString & " AND "

        If Med_Line.IDNO >= 0 And Med_Line.Med_No > 0 Then
            Search_For = " PILL_NO = " & Med_Line.Med_No.ToString
            Sql_Cons.Cmd.CommandText = Base_Line & Search_For
            Number_Found = Sql_Cons.Cmd.ExecuteScalar
        End If

        ' Both zero and several matches fall through to the next key; for example, a pill number
        ' matching two rows moves on to the RXNO test.
        If Med_Line.RXNO.Trim.Length > 0 And Number_Found <> 1 Then
            If Interface_Name.StartsWith("QS") Then
                ' For interfaces whose name starts with "QS", the incoming RXNO loses its leading
                ' zeros and is matched as a suffix: "00123" becomes "123", and '%' || '123' then
                ' matches stored values such as "00123" or "9123".
                Search_For = " RXNO LIKE '%' || @SEARCH_VAL"   'changed this to chop 0's so Practrak would pass less
                ' The same command object is reused, so its parameters are cleared before
                ' @SEARCH_VAL is added again.
                Sql_Cons.Cmd.Parameters.Clear()
                Sql_Cons.Cmd.Parameters.AddWithValue("@SEARCH_VAL", Med_Line.RXNO.TrimStart("0"))
                Sql_Cons.Cmd.CommandText = Base_Line & Search_For
                Number_Found = Sql_Cons.Cmd.ExecuteScalar
            Else
                Search_For = " RXNO = @SEARCH_VAL"
                Sql_Cons.Cmd.Parameters.Clear()
                Sql_Cons.Cmd.Parameters.AddWithValue("@SEARCH_VAL", Med_Line.RXNO)
                Sql_Cons.Cmd.CommandText = Base_Line & Search_For
                Number_Found = Sql_Cons.Cmd.ExecuteScalar
            End If
        End If

        If Number_Found <> 1 Then
            ' Instructions are tried only for lines marked as treatments, with both sides
            ' upper-cased so the comparison ignores case.
            If Med_Line.Treatment = "Y" Then
                Search_For = " UPPER(INSTRUCTIONS) = @SEARCH_VAL"
                Sql_Cons.Cmd.Parameters.Clear()
                Sql_Cons.Cmd.Parameters.AddWithValue("@SEARCH_VAL", Med_Line.INSTRUCTIONS.ToUpper)
                Sql_Cons.Cmd.CommandText = Base_Line & Search_For
                Number_Found = Sql_Cons.Cmd.ExecuteScalar
            End If
        End If

        If Med_Line.NDC.Trim.Length > 0 And Number_Found <> 1 Then
            Search_For = " UPPER(NDC) = @SEARCH_VAL"
            Sql_Cons.Cmd.Parameters.Clear()
            Sql_Cons.Cmd.Parameters.AddWithValue("@SEARCH_VAL", Med_Line.NDC.ToUpper)
            Sql_Cons.Cmd.CommandText = Base_Line & Search_For
            Number_Found = Sql_Cons.Cmd.ExecuteScalar
        End If

        If Med_Line.NAME.Trim.Length > 0 And Number_Found <> 1 Then
            Search_For = " UPPER(NAME) = @SEARCH_VAL"
            Sql_Cons.Cmd.Parameters.Clear()
            Sql_Cons.Cmd.Parameters.AddWithValue("@SEARCH_VAL", Med_Line.NAME.ToUpper)
            Sql_Cons.Cmd.CommandText = Base_Line & Search_For
            Number_Found = Sql_Cons.Cmd.ExecuteScalar

            ' The name gave a single row, so its stored NDC is read with the same predicate and
            ' the @SEARCH_VAL parameter that is still bound.
            If Number_Found = 1 Then
                Dim Exist_NDC As String

                Sql_Cons.Cmd.CommandText = "SELECT NDC FROM MEDS WHERE IDNO = " & Med_Line.IDNO.ToString & " AND "
                Sql_Cons.Cmd.CommandText &= Search_For
                Exist_NDC = Sql_Cons.Cmd.ExecuteScalar

                ' Both NDCs must have at least nine characters after trimming; otherwise the name
                ' match stands without an NDC check.
                If Exist_NDC.Trim.Length >= 9 And Med_Line.NDC.Trim.Length >= 9 Then
                    Dim NDC_First As Non_SQL.NDCData_Struc
                    Dim NDC_Second As Non_SQL.NDCData_Struc

                    NDC_First = Read_NDC(Exist_NDC)
                    NDC_Second = Read_NDC(Med_Line.NDC)

                    ' The match is rejected only when both NDC lookups are valid and their names
                    ' differ after trimming and upper-casing. The count then becomes 0, so Med_No
                    ' ends up as -1.
                    If NDC_First.Valid_Search = True And NDC_Second.Valid_Search = True And NDC_First.Name.Trim.ToUpper <> NDC_Second.Name.Trim.ToUpper Then
                        Number_Found = 0
                    End If
                End If
            End If
        End If

        If Number_Found = 1 Then
            ' The column order here fixes the ordinals read below. PRESCRIBER is selected twice,
            ' at index 7 and index 37.
            Sql_Cons.Cmd.CommandText = "SELECT IDNO, PILL_NO, RXNO, NDC, NAME, DESCRIPTION, MANUFACTURER, PRESCRIBER, REPEATABILITY, INSTRUCTIONS, INTAKE_TIME, "
            Sql_Cons.Cmd.CommandText &= " DRUG_FORM, Side_Effects, PRN_QTY, ON_HOLD, HOLD_DATE, BRAND_NAME, IMPRINT, AM_RECEIVED, PM_RECEIVED, SP_RECEIVED, HS_RECEIVED, "
            Sql_Cons.Cmd.CommandText &= " START_DATE, END_DATE, MAIN_INDICATION, RX_NOTE, SPC_PROCESS, GENERIC_NAME, PROFILE_ONLY, MANUAL_INPUT, AM_HOA, PM_HOA, SP_HOA, "
            Sql_Cons.Cmd.CommandText &= " HS_HOA, ORIG_RX_DATE, CAUTION, PRESC_ID, PRESCRIBER, LNG_INSTR, CUSTOM1, CUSTOM2, CUSTOM3, TREATMENT FROM MEDS WHERE IDNO = " & Med_Line.IDNO.ToString & " AND "

            ' Search_For and its bound parameter are still the ones that produced the count of
            ' one, so this query returns that same row.
            Sql_Cons.Cmd.CommandText &= Search_For

            Try
                Sql_Cons.Rdr = Sql_Cons.Cmd.ExecuteReader
            Catch ex As Exception
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, Sql_Cons.Cmd.CommandText, ex.Message)
                ' When the reader fails, the error is reported and the connection is closed. The
                ' structure is returned with whatever values it already holds, and Med_No is left
                ' unchanged.
                GoTo Exit_Routine
            End Try

            If Sql_Cons.Rdr.Read = True Then
                Med_Struc.IDNO = Sql_Cons.Rdr.Item(0)
                Med_Struc.Med_No = Sql_Cons.Rdr.Item(1)
                ' Line breaks, paired or lone, are flattened to spaces so each field stays on one line.
                Med_Struc.RXNO = Sql_Cons.Rdr.Item(2).Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ")
                Med_Struc.NDC = Sql_Cons.Rdr.Item(3)
                Med_Struc.NAME = Sql_Cons.Rdr.Item(4).Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ")
                Med_Struc.DESCRIPTION = Sql_Cons.Rdr.Item(5).Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ")
                Med_Struc.MANUFACTURER = Sql_Cons.Rdr.Item(6).Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ")
                Med_Struc.PRESCRIBER = Sql_Cons.Rdr.Item(7).Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ")

                Try
                    ' When column 8 cannot be read or converted, REFILLS falls back to 99.
                    Med_Struc.REFILLS = Sql_Cons.Rdr.Item(8).ToString
                Catch ex As Exception
                    Med_Struc.REFILLS = 99
                End Try
            End If

            Med_Struc.INSTRUCTIONS = Sql_Cons.Rdr.Item(9).Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ")
            Med_Struc.INTAKE_Code = Sql_Cons.Rdr.Item(10)
            Med_Struc.DRUG_FORM = Sql_Cons.Rdr.Item(11)
            Med_Struc.Side_Effects = Sql_Cons.Rdr.Item(12).Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ")
            Med_Struc.PRN_QTY = Sql_Cons.Rdr.Item(13)
            Med_Struc.ON_HOLD = Sql_Cons.Rdr.Item(14)
            Med_Struc.HOLD_DATE = Cmn_NonSQL.Return_Date(Sql_Cons.Rdr.Item(15))
            Med_Struc.BRAND_NAME = Sql_Cons.Rdr.Item(16).Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ")
            Med_Struc.IMPRINT = Sql_Cons.Rdr.Item(17).Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ")
            Med_Struc.AM_RECEIVED = Sql_Cons.Rdr.Item(18)
            Med_Struc.PM_RECEIVED = Sql_Cons.Rdr.Item(19)
            Med_Struc.SP_RECEIVED = Sql_Cons.Rdr.Item(20)
            Med_Struc.HS_RECEIVED = Sql_Cons.Rdr.Item(21)
            Med_Struc.START_DATE = Cmn_NonSQL.Return_Date(Sql_Cons.Rdr.Item(22))
            Med_Struc.END_DATE = Cmn_NonSQL.Return_Date(Sql_Cons.Rdr.Item(23))
            Med_Struc.MAIN_INDICATION = Sql_Cons.Rdr.Item(24).Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ")
            Med_Struc.RX_NOTE = Sql_Cons.Rdr.Item(25).Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ")
            Med_Struc.SPC_PROCESS = Sql_Cons.Rdr.Item(26)
            Med_Struc.GENERIC = Sql_Cons.Rdr.Item(27).Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ")
            Med_Struc.PROFILE_ONLY = Sql_Cons.Rdr.Item(28)
            Med_Struc.Manual_Input = Sql_Cons.Rdr.Item(29).ToString
            ' The four HOA fields are set to empty strings instead of being read from columns 30
            ' to 33, so the next ordinal read is 34.
            Med_Struc.AM_HOA = ""
            Med_Struc.PM_HOA = ""
            Med_Struc.SP_HOA = ""
            Med_Struc.HS_HOA = ""
            Med_Struc.Orig_Rx_Date = Cmn_NonSQL.Return_Date(Sql_Cons.Rdr.Item(34))
            Med_Struc.Cautionary_Statement = Sql_Cons.Rdr.Item(35).Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ")
            Med_Struc.Presc_ID = Sql_Cons.Rdr.Item(36)
            ' This overwrites the PRESCRIBER value taken from column 7 with the second PRESCRIBER
            ' column, trimmed before its line breaks are flattened.
            Med_Struc.PRESCRIBER = Sql_Cons.Rdr.Item(37).ToString.Trim.Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ")
            Med_Struc.Lng_Instr = Sql_Cons.Rdr.Item(38).ToString.Trim.Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ")
            Med_Struc.Custom1 = Sql_Cons.Rdr.Item(39).ToString.Trim.Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ")
            Med_Struc.Custom2 = Sql_Cons.Rdr.Item(40).ToString.Trim.Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ")
            Med_Struc.Custom3 = Sql_Cons.Rdr.Item(41).ToString.Trim.Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ")
            ' Treatment is only trimmed; it keeps any internal line breaks.
            Med_Struc.Treatment = Sql_Cons.Rdr.Item(42).ToString.Trim

            If Sql_Cons.Rdr IsNot Nothing Then Sql_Cons.Rdr.Close()
        Else
            ' A Med_No of -1 marks that no unique row was found, while the other fields keep the
            ' caller's values.
            Med_Struc.Med_No = -1
        End If

Exit_Routine:
        ' Exit_Routine closes the opened connection, while Skip_Close is reached directly when no
        ' connection was opened.
        Sql_Cons.Conn.Close()
Skip_Close:
        Sql_Cons.Dispose()

        Return Med_Struc

    End Function
#End Region

End Class
