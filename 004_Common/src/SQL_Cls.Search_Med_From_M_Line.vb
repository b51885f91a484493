' Builds a medication record for one patient from an incoming medication line and merges in the
' stored row from the MEDS table of the manual-interface database, but only when exactly one row
' matches. The line's values are copied first, with fixed defaults for fields the line lacks. The
' table is then searched by a chain of criteria, each tried only while no unique match has been
' found. The criterion that gave a count of one is reused to read the full row, and stored values
' mostly fill fields the line left blank. Med_No comes back as -1 when the search ran but found no
' unique row or failed, and keeps the line's MI_MEDNO when no search ran.
Imports Microsoft.VisualBasic
Imports System.Data.SQLITE
Imports System.ComponentModel
Partial Public Class SQL_Cls
    Implements IDisposable

#Region "Public"
#End Region

    Public Function Search_Med_From_M_Line(Med_Line As Non_SQL.M_Line_Struc, Interface_Name As String, Patient_IDNO As Integer) As Non_SQL.Med_Info_Struc
        ' TUP holds the connection, command and reader that every query here shares; it is
        ' disposed once at the end whatever the outcome.
        Dim TUP = New SQL_Connectors(1)

        Dim BlankMed As Non_SQL.Med_Info_Struc
        ' Assigning Nothing resets every field of the structure, so fields not set below, such as
        ' HOLD_DATE, keep their type defaults.
        BlankMed = Nothing
        BlankMed.AM_RECEIVED = Med_Line.AM_Receive_Time
        BlankMed.BRAND_NAME = Med_Line.Brand_Name
        BlankMed.MANUFACTURER = Med_Line.Drug_Mfg
        BlankMed.GENERIC = Med_Line.Generic_Name
        BlankMed.HS_RECEIVED = Med_Line.HS_Receive_Time
        BlankMed.MAIN_INDICATION = Med_Line.Main_Indication
        BlankMed.PM_RECEIVED = Med_Line.PM_Receive_Time
        BlankMed.PRN_QTY = Med_Line.Qty_PRN.ToString
        ' A Refills value that fails conversion falls back to 99; 99 is also the only REFILLS
        ' value that the stored REPEATABILITY column may later replace.
        Try
            BlankMed.REFILLS = Med_Line.Refills
        Catch ex As Exception
            BlankMed.REFILLS = 99
        End Try
        BlankMed.DESCRIPTION = Med_Line.RX_Desc
        BlankMed.END_DATE = Med_Line.Rx_EndDate
        BlankMed.DRUG_FORM = Med_Line.RX_Form
        BlankMed.IMPRINT = Med_Line.Rx_Imprint
        BlankMed.INSTRUCTIONS = Med_Line.Rx_Instr
        BlankMed.NAME = Med_Line.RX_Name
        BlankMed.NDC = Med_Line.Rx_NDCNo
        BlankMed.RXNO = Med_Line.Rx_No
        BlankMed.PRESCRIBER = Med_Line.RX_Prescriber
        BlankMed.START_DATE = Med_Line.Rx_StartDate
        BlankMed.Side_Effects = Med_Line.Side_Effects
        BlankMed.SP_RECEIVED = Med_Line.SP_Receive_Time
        BlankMed.SPC_PROCESS = Med_Line.Med_Grouping
        BlankMed.IDNO = Patient_IDNO
        BlankMed.AM_HOA = ""
        BlankMed.PM_HOA = ""
        BlankMed.SP_HOA = ""
        BlankMed.HS_HOA = ""
        BlankMed.INTAKE_Code = Med_Line.RX_Intake_Code
        BlankMed.RX_NOTE = ""
        BlankMed.Orig_Rx_Date = Cmn_NonSQL.Return_Date(Med_Line.Orig_Rx_Date, #12/31/2099#)
        BlankMed.Cautionary_Statement = Med_Line.Cautionary_Statement
        BlankMed.Custom_Intake_Time = "-- Standard --"
        BlankMed.Presc_ID = Med_Line.Presc_ID
        BlankMed.Lng_Instr = Med_Line.Lng_Instr
        BlankMed.Custom1 = Med_Line.Custom1
        BlankMed.Custom2 = Med_Line.Custom2
        BlankMed.Custom3 = Med_Line.Custom3
        ' These flag defaults stand unless the matched row has non-empty MANUAL_INPUT, ON_HOLD,
        ' PROFILE_ONLY or TREATMENT, which then overwrite them regardless of the line.
        BlankMed.Manual_Input = "N"
        BlankMed.ON_HOLD = "False"
        BlankMed.PROFILE_ONLY = "N"
        BlankMed.Treatment = "N"
        BlankMed.Guid = Med_Line.Guid
        ' Med_No stays at the line's MI_MEDNO only when no search runs; otherwise it becomes the
        ' stored PILL_NO or -1.
        BlankMed.Med_No = Med_Line.MI_MEDNO

        ' A negative Patient_IDNO or a connection that fails to open skips the database entirely,
        ' and the record is returned built from the line alone.
        If Patient_IDNO >= 0 AndAlso OpenConnection2(TUP.Conn, Manual_Interface_DataBase, True, True) Then
          Try

            Dim Find_Med As String = ""
            Dim History As Integer = 0
            Dim Where_Str As String = "SELECT COUNT(*) FROM MEDS "
            ' The patient ID and PILL_NO are integers appended as text. Only the string criteria
            ' go through @Med_Value, a single parameter added once and given a new value at each
            ' stage.
            Dim IDNO_Str As String = " WHERE IDNO = " & Patient_IDNO.ToString
            TUP.Cmd.Parameters.AddWithValue("@Med_Value", "")

            ' A non-blank intake code limits every later count to PRN or non-PRN rows. For
            ' example, code 'prn q6h' upper-cases to contain PRN, so only rows whose INTAKE_TIME
            ' starts with PRN are counted.
            If Med_Line.RX_Intake_Code.Trim.Length > 0 Then
                If Med_Line.RX_Intake_Code.ToUpper.Contains("PRN") Then
                    IDNO_Str &= " AND INTAKE_TIME LIKE 'PRN%'"
                Else
                    IDNO_Str &= " AND INTAKE_TIME NOT LIKE 'PRN%'"
                End If
            End If

            ' PILL_NO is tried first. A count of exactly 1 skips the later stages, while 0 or
            ' several lets them try.
            If Med_Line.MI_MEDNO > 0 Then
                Find_Med = " AND PILL_NO = " & Med_Line.MI_MEDNO.ToString
                TUP.Cmd.CommandText = Where_Str & IDNO_Str & Find_Med
                History = CInt(TUP.Cmd.ExecuteScalar)
            End If
            ' The Rx number takes precedence over the treatment-instruction match, and both are
            ' skipped once History is 1.
            If Med_Line.Rx_No.Trim.Length > 0 And History <> 1 Then
                If Interface_Name.StartsWith("QS") Then
                    ' For interfaces whose name starts with QS, leading zeros are stripped and the
                    ' stored RXNO only needs to end with the rest, so '00123' matches stored '123'
                    ' or '9123'.
                    Find_Med = " AND RXNO LIKE '%' || @Med_Value"
                    TUP.Cmd.Parameters("@Med_Value").Value = Med_Line.Rx_No.TrimStart("0")
                Else
                    Find_Med = " AND RXNO = @Med_Value"
                    TUP.Cmd.Parameters("@Med_Value").Value = Med_Line.Rx_No
                End If
            ElseIf History <> 1 And Med_Line.Treatment = "Y" Then
                ' Treatment lines with no Rx number are matched on their instructions, compared in
                ' upper case.
                Find_Med = " AND UPPER(INSTRUCTIONS) = @Med_Value"
                TUP.Cmd.Parameters("@Med_Value").Value = Med_Line.Rx_Instr.ToUpper
            End If
            ' With no criterion chosen, History is reset to 0 so the later stages run. Otherwise
            ' the count is rerun; when only the PILL_NO clause is set, this repeats that same
            ' count.
            If Find_Med = "" Then
                History = 0
            Else
                TUP.Cmd.CommandText = Where_Str & IDNO_Str & Find_Med
                History = CInt(TUP.Cmd.ExecuteScalar)
            End If

            ' NDC is tried next. A 9-character NDC for which Has_Orphans returns true is not
            ' searched and leaves History at 0.
            If History <> 1 And Med_Line.Rx_NDCNo.Trim.Length > 0 Then
                If Med_Line.Rx_NDCNo.Trim.Length = 9 AndAlso Has_Orphans(Med_Line.Rx_NDCNo) Then
                    History = 0
                Else
                    Find_Med = " AND UPPER(NDC) = @Med_Value"
                    TUP.Cmd.Parameters("@Med_Value").Value = Med_Line.Rx_NDCNo.ToUpper
                    TUP.Cmd.CommandText = Where_Str & IDNO_Str & Find_Med
                    History = CInt(TUP.Cmd.ExecuteScalar)
                End If
            End If
            ' Name is the last criterion; if its count is also not 1, no row is taken.
            If History <> 1 And Med_Line.RX_Name.Trim.Length > 0 Then
                Find_Med = " AND UPPER(NAME) = @Med_Value"
                TUP.Cmd.Parameters("@Med_Value").Value = Med_Line.RX_Name.ToUpper
                TUP.Cmd.CommandText = Where_Str & IDNO_Str & Find_Med
                History = CInt(TUP.Cmd.ExecuteScalar)
            End If

            If History = 1 Then 'Get ALL Meds Info if Med found
                ' The full row is read with the clause that last gave a count of 1, so it reuses
                ' whichever criterion matched. The column indexes below depend on this SELECT
                ' order.
                TUP.Cmd.CommandText = "SELECT IDNO, PILL_NO, RXNO, NDC, NAME, DESCRIPTION, MANUFACTURER, PRESCRIBER, REPEATABILITY, INSTRUCTIONS, INTAKE_TIME, "
                TUP.Cmd.CommandText &= " DRUG_FORM, Side_Effects, PRN_QTY, ON_HOLD, HOLD_DATE, BRAND_NAME, IMPRINT, AM_RECEIVED, PM_RECEIVED, SP_RECEIVED, HS_RECEIVED, "
                TUP.Cmd.CommandText &= " START_DATE, END_DATE, MAIN_INDICATION, RX_NOTE, SPC_PROCESS, GENERIC_NAME, PROFILE_ONLY, MANUAL_INPUT, AM_HOA, PM_HOA, SP_HOA, "
                TUP.Cmd.CommandText &= " HS_HOA, ORIG_RX_DATE, CAUTION, PRESC_ID, LNG_INSTR, CUSTOM1, CUSTOM2, CUSTOM3, TREATMENT FROM MEDS "
                TUP.Cmd.CommandText &= IDNO_Str & Find_Med
                ' Presetting -1 makes a failed reader, an empty result and a null PILL_NO all
                ' report no match.
                BlankMed.Med_No = -1

                Try
                    TUP.Rdr = TUP.Cmd.ExecuteReader
                Catch ex As Exception
                    Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, TUP.Cmd.CommandText, ex.Message)
                    ' The jump to Cleanup closes the reader and connection, and the Finally block
                    ' closes them again afterwards.
                    GoTo Cleanup
                End Try

                If TUP.Rdr.Read Then
                    If TUP.Rdr(0).ToString.Length > 0 Then BlankMed.IDNO = CInt(TUP.Rdr(0))
                    If TUP.Rdr(1).ToString.Length > 0 Then BlankMed.Med_No = CInt(TUP.Rdr(1))
                    ' From here on, a stored column fills a field only when the line left it
                    ' blank. The exceptions are fields such as PRN_QTY, ON_HOLD and PROFILE_ONLY,
                    ' which the row overwrites whenever the stored value is non-empty.
                    If TUP.Rdr(2).ToString.Length > 0 And BlankMed.RXNO.Trim.Length = 0 Then BlankMed.RXNO = TUP.Rdr(2).ToString
                    If TUP.Rdr(3).ToString.Length > 0 And BlankMed.NDC.Trim.Length = 0 Then BlankMed.NDC = TUP.Rdr(3).ToString
                    If TUP.Rdr(4).ToString.Length > 0 And BlankMed.NAME.Trim.Length = 0 Then BlankMed.NAME = TUP.Rdr(4).ToString
                    If TUP.Rdr(5).ToString.Length > 0 And BlankMed.DESCRIPTION.Trim.Length = 0 Then BlankMed.DESCRIPTION = TUP.Rdr(5).ToString
                    If TUP.Rdr(6).ToString.Length > 0 And BlankMed.MANUFACTURER.Trim.Length = 0 Then BlankMed.MANUFACTURER = TUP.Rdr(6).ToString
                    If TUP.Rdr(7).ToString.Length > 0 And BlankMed.PRESCRIBER.Trim.Length = 0 Then BlankMed.PRESCRIBER = TUP.Rdr(7).ToString
                    ' REFILLS is taken from REPEATABILITY only while it is still 99; a stored
                    ' value that will not convert leaves it at 99.
                    If TUP.Rdr(8).ToString.Length > 0 And BlankMed.REFILLS = 99 Then
                        Try
                            BlankMed.REFILLS = CInt(TUP.Rdr(8).ToString)
                        Catch ex As Exception
                            BlankMed.REFILLS = 99
                        End Try
                    End If
                    If TUP.Rdr(9).ToString.Length > 0 And BlankMed.INSTRUCTIONS.Trim.Length = 0 Then
                        ' Stored instructions hold one entry per SIG, separated by '##', and
                        ' SIG_No picks the entry. For example, 'A##B' with SIG_No 1 gives 'B',
                        ' while a SIG_No beyond the entries falls back to the first entry.
                        Dim SigStr() As String = Split(TUP.Rdr(9).ToString, "##")
                        If SigStr.Length >= Med_Line.SIG_No + 1 Then
                            BlankMed.INSTRUCTIONS = SigStr(Med_Line.SIG_No)
                        Else
                            BlankMed.INSTRUCTIONS = SigStr(0)
                        End If
                    End If
                    If TUP.Rdr(10).ToString.Length > 0 And BlankMed.INTAKE_Code.Trim.Length = 0 Then
                        ' Intake times split the same way, but a SIG_No beyond the entries keeps
                        ' the whole unsplit string instead of the first entry.
                        Dim IntakeStr() As String = Split(TUP.Rdr(10).ToString, "##")
                        If IntakeStr.Length >= Med_Line.SIG_No + 1 Then
                            BlankMed.INTAKE_Code = IntakeStr(Med_Line.SIG_No)
                        Else
                            BlankMed.INTAKE_Code = TUP.Rdr(10).ToString
                        End If

                    End If
                    If TUP.Rdr(11).ToString.Length > 0 And BlankMed.DRUG_FORM.Trim.Length = 0 Then BlankMed.DRUG_FORM = TUP.Rdr(11).ToString
                    If TUP.Rdr(12).ToString.Length > 0 And BlankMed.Side_Effects.Trim.Length = 0 Then BlankMed.Side_Effects = TUP.Rdr(12).ToString
                    If TUP.Rdr(13).ToString.Length > 0 Then BlankMed.PRN_QTY = TUP.Rdr(13).ToString
                    If TUP.Rdr(14).ToString.Length > 0 Then BlankMed.ON_HOLD = TUP.Rdr(14).ToString
                    ' The line never supplies HOLD_DATE, so it is set only here and otherwise
                    ' keeps the structure default.
                    If TUP.Rdr(15).ToString.Length > 0 Then BlankMed.HOLD_DATE = Cmn_NonSQL.Return_Date(TUP.Rdr(15).ToString, #12/31/2099#)
                    If TUP.Rdr(16).ToString.Length > 0 And BlankMed.BRAND_NAME.Trim.Length = 0 Then BlankMed.BRAND_NAME = TUP.Rdr(16).ToString
                    If TUP.Rdr(17).ToString.Length > 0 And BlankMed.IMPRINT.Trim.Length = 0 Then BlankMed.IMPRINT = TUP.Rdr(17).ToString
                    If TUP.Rdr(18).ToString.Length > 0 And BlankMed.AM_RECEIVED.Trim.Length = 0 Then BlankMed.AM_RECEIVED = TUP.Rdr(18).ToString
                    If TUP.Rdr(19).ToString.Length > 0 And BlankMed.PM_RECEIVED.Trim.Length = 0 Then BlankMed.PM_RECEIVED = TUP.Rdr(19).ToString
                    If TUP.Rdr(20).ToString.Length > 0 And BlankMed.SP_RECEIVED.Trim.Length = 0 Then BlankMed.SP_RECEIVED = TUP.Rdr(20).ToString
                    If TUP.Rdr(21).ToString.Length > 0 And BlankMed.HS_RECEIVED.Trim.Length = 0 Then BlankMed.HS_RECEIVED = TUP.Rdr(21).ToString
                    ' The line's start and end dates are replaced only when they equal one of
                    ' these two fixed dates; any other line date is kept.
                    If TUP.Rdr(22).ToString.Length > 0 And (BlankMed.START_DATE = #12/31/2099# Or BlankMed.START_DATE = #1/1/2013#) Then BlankMed.START_DATE = Cmn_NonSQL.Return_Date(TUP.Rdr(22).ToString, #12/31/2099#)
                    If TUP.Rdr(23).ToString.Length > 0 And (BlankMed.END_DATE = #12/31/2099# Or BlankMed.END_DATE = #1/1/2013#) Then BlankMed.END_DATE = Cmn_NonSQL.Return_Date(TUP.Rdr(23).ToString, #12/31/2099#)
                    If TUP.Rdr(24).ToString.Length > 0 And BlankMed.MAIN_INDICATION.Trim.Length = 0 Then BlankMed.MAIN_INDICATION = TUP.Rdr(24).ToString
                    If TUP.Rdr(25).ToString.Length > 0 And BlankMed.RX_NOTE.Trim.Length = 0 Then BlankMed.RX_NOTE = TUP.Rdr(25).ToString
                    If TUP.Rdr(26).ToString.Length > 0 Then
                        ' SPC_PROCESS splits on '|' and falls back to the first entry. When the
                        ' stored value is non-empty it always overrides the line's Med_Grouping.
                        Dim SPC_Str() As String = Split(TUP.Rdr(26).ToString, "|")
                        If SPC_Str.Length >= Med_Line.SIG_No + 1 Then
                            BlankMed.SPC_PROCESS = SPC_Str(Med_Line.SIG_No)
                        Else
                            BlankMed.SPC_PROCESS = SPC_Str(0)
                        End If
                    End If
                    If TUP.Rdr(27).ToString.Length > 0 And BlankMed.GENERIC.Trim.Length = 0 Then BlankMed.GENERIC = TUP.Rdr(27).ToString
                    If TUP.Rdr(28).ToString.Length > 0 Then BlankMed.PROFILE_ONLY = TUP.Rdr(28).ToString
                    If TUP.Rdr(29).ToString.Length > 0 Then BlankMed.Manual_Input = TUP.Rdr(29).ToString
                    ' Orig_Rx_Date and Presc_ID from the row replace the line's values whenever
                    ' the row has them.
                    If TUP.Rdr(34).ToString.Length > 0 Then BlankMed.Orig_Rx_Date = Cmn_NonSQL.Return_Date(TUP.Rdr(34).ToString, #12/31/2099#)
                    If TUP.Rdr(35).ToString.Length > 0 And BlankMed.Cautionary_Statement.Trim.Length = 0 Then BlankMed.Cautionary_Statement = TUP.Rdr(35).ToString
                    If TUP.Rdr(36).ToString.Length > 0 Then BlankMed.Presc_ID = CInt(TUP.Rdr(36))
                    If TUP.Rdr(37).ToString.Length > 0 And BlankMed.Lng_Instr.Trim.Length = 0 Then BlankMed.Lng_Instr = TUP.Rdr(37).ToString
                    If TUP.Rdr(38).ToString.Length > 0 And BlankMed.Custom1.Trim.Length = 0 Then BlankMed.Custom1 = TUP.Rdr(38).ToString
                    If TUP.Rdr(39).ToString.Length > 0 And BlankMed.Custom2.Trim.Length = 0 Then BlankMed.Custom2 = TUP.Rdr(39).ToString
                    If TUP.Rdr(40).ToString.Length > 0 And BlankMed.Custom3.Trim.Length = 0 Then BlankMed.Custom3 = TUP.Rdr(40).ToString
                    If TUP.Rdr(41).ToString.Length > 0 Then BlankMed.Treatment = TUP.Rdr(41).ToString

                End If
Cleanup:
                ' Reached both by the normal path and by the jump after a reader failure.
                If TUP.Rdr IsNot Nothing Then TUP.Rdr.Close()
                TUP.Conn.Close()
            Else
                ' With no unique match, Med_No is set to -1, but the line-based fields are still
                ' returned.
                BlankMed.Med_No = -1
            End If
          Catch ex As Exception
            ' Any query or conversion failure is reported with the last command text. The record
            ' still comes back with Med_No -1 and whatever fields were filled before the error.
            Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, TUP.Cmd.CommandText, ex.Message)
            BlankMed.Med_No = -1
          Finally
            If TUP.Rdr IsNot Nothing Then TUP.Rdr.Close()
            TUP.Conn.Close()
          End Try
        End If
        ' Disposed on every path, including when the connection never opened.
        TUP.Dispose()
        ' The record is returned in every case, and Med_No is what separates a match from a miss.
        Search_Med_From_M_Line = BlankMed
    End Function

End Class
