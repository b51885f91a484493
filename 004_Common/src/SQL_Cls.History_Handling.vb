' Counts the rows older than a retention cutoff across the history, VFA and manual-log tables, and
' rebuilds comma-separated medication lines from archived HIST_MEDS rows, as part of SQL_Cls. Both
' methods open their own SQLite connection through SQL_Connectors and OpenConnection2, report
' failed queries with Send_Error (method name, SQL text and message) and dispose the connector
' before returning. Count_Archive_Rows compares a cutoff timestamp string with stored timestamp
' text, while the line builder looks up each record by GUID with a bound parameter.
Imports System.Data.SQLite
Imports System.Reflection
Imports System.ServiceProcess
Imports System.Text
Partial Public Class SQL_Cls
    Implements IDisposable


#Region "History Handling"

    ''' <summary>
    ''' Returns the sum of the row counts, across the history, VFA and manual-log tables, that fall
    ''' before a cutoff Retention_Period days back. It returns 0 if the connection cannot be opened,
    ''' and a failing query stops the remaining counts so that the total so far is returned.
    ''' </summary>
    Public Function Count_Archive_Rows(Retention_Period As Integer) As Long
        Dim SC = New SQL_Cls.SQL_Connectors(1)
        ' The cutoff is built as text: a period of 30 gives the moment 30 days before now as
        ' "yyyy-MM-dd HH:mm:ss.ff". The queries compare it as a string with '<', which follows
        ' time order for stored values in the same zero-padded layout.
        Dim Retention_Date As String = Format(Now.AddDays(Retention_Period * -1), "yyyy-MM-dd HH:mm:ss.ff")
        Dim Rows As Integer = 0
        Dim CID As Integer
        If Me.OpenConnection2(SC.Conn, History_DataBase, True, True) Then

            ' CID becomes the newest CHANGE_ID logged before the cutoff, or -1 when there is none.
            ' The MANUAL_LOG counts below use it as their bound instead of the timestamp.
            SC.Cmd.CommandText = "SELECT COALESCE(MAX(CHANGE_ID),-1) FROM MANUAL_LOG WHERE TSTMP < '" & Retention_Date & "'"
            CID = 0
            Try
                CID = SC.Cmd.ExecuteScalar
            Catch ex As Exception
                Me.Send_Error(MethodBase.GetCurrentMethod().Name, SC.Cmd.CommandText, ex.Message)
                ' If this lookup fails, CID falls back to 0, so the MANUAL_LOG counting below
                ' still runs with that bound.
                CID = 0
            End Try
            Try
                ' A HISTORY row counts when it is older than the cutoff, or when its LABEL_TYPE is
                ' anything other than STD or PRN, regardless of its age.
                SC.Cmd.CommandText = "SELECT COUNT(*) FROM HISTORY WHERE CALL_TSTMP < '" & Retention_Date & "' OR LABEL_TYPE NOT IN('STD','PRN')"
                Rows += SC.Cmd.ExecuteScalar
                ' The other history and VFA tables are counted only when HISTORY has at least one
                ' matching row; otherwise only the MANUAL_LOG tables add to the total.
                If Rows > 0 Then
                    SC.Cmd.CommandText = "SELECT COUNT(*) FROM HIST_SERIAL WHERE CALL_TSTMP < '" & Retention_Date & "'"
                    Rows += SC.Cmd.ExecuteScalar
                    SC.Cmd.CommandText = "SELECT COUNT(*) FROM HIST_DETAIL WHERE CALL_TSTMP < '" & Retention_Date & "'"
                    Rows += SC.Cmd.ExecuteScalar
                    ' The softfile tables and HIST_PTL_PHOTO use a CALL_TSTAMP column rather than
                    ' CALL_TSTMP.
                    SC.Cmd.CommandText = "SELECT COUNT(*) FROM HIST_SOFTFILE WHERE CALL_TSTAMP < '" & Retention_Date & "'"
                    Rows += SC.Cmd.ExecuteScalar
                    SC.Cmd.CommandText = "SELECT COUNT(*) FROM HIST_SOFTFILE_DETAIL WHERE CALL_TSTAMP < '" & Retention_Date & "'"
                    Rows += SC.Cmd.ExecuteScalar
                    SC.Cmd.CommandText = "SELECT COUNT(*) FROM HIST_MEDS WHERE CALL_TSTMP < '" & Retention_Date & "'"
                    Rows += SC.Cmd.ExecuteScalar
                    SC.Cmd.CommandText = "SELECT COUNT(*) FROM HIST_PRINTOUT WHERE CALL_TSTMP < '" & Retention_Date & "'"
                    Rows += SC.Cmd.ExecuteScalar
                    SC.Cmd.CommandText = "SELECT COUNT(*) FROM VFA_PAGES WHERE TSTAMP < '" & Retention_Date & "'"
                    Rows += SC.Cmd.ExecuteScalar
                    ' Blister rows are counted through the PACK_GUID values of VFA_PAGES rows
                    ' older than the cutoff.
                    SC.Cmd.CommandText = "SELECT COUNT(*) FROM VFA_BLISTER WHERE PACK_GUID IN ( SELECT DISTINCT PACK_GUID FROM VFA_PAGES WHERE TSTAMP < '" & Retention_Date & "')"
                    Rows += SC.Cmd.ExecuteScalar

                    SC.Cmd.CommandText = "SELECT COUNT(*) FROM HIST_PTL_PHOTO WHERE CALL_TSTAMP < '" & Retention_Date & "'"
                    Rows += SC.Cmd.ExecuteScalar
                End If

                ' The strict '<' leaves out the CID row itself. With CID at -1 from an empty
                ' match, only rows with a CHANGE_ID below -1 would count.
                SC.Cmd.CommandText = "SELECT COUNT(*) FROM MANUAL_LOG WHERE CHANGE_ID < " & CID.ToString
                Rows += SC.Cmd.ExecuteScalar
                SC.Cmd.CommandText = "SELECT COUNT(*) FROM MANUAL_LOG_DETAILS WHERE CHANGE_ID < " & CID.ToString
                Rows += SC.Cmd.ExecuteScalar


            Catch ex As Exception
                ' Any failure in this block skips the counts after it, and Rows keeps what was
                ' added before the failure.
                Me.Send_Error(MethodBase.GetCurrentMethod().Name, SC.Cmd.CommandText, ex.Message)

            End Try
            SC.Conn.Close()
        End If
        SC.Dispose()
        Return Rows
    End Function
#End Region
    ''' <summary>
    ''' Builds one comma-separated line for each GUID found in HIST_MEDS of DB_To_Use, prefixed with
    ''' "M" unless Without_Leading_M is set. A GUID with no row adds no line, so the result can be
    ''' shorter than Guid and its positions need not match. A duplicate GUID yields a duplicate
    ''' line, and an empty list yields an empty result.
    ''' </summary>
    Public Function Build_M_Line_From_Meds_HIST_Guid(Guid As List(Of String), DB_To_Use As String, Optional Without_Leading_M As Boolean = False) As List(Of String)
        Dim StrBuild As New StringBuilder
        Dim SC = New SQL_Cls.SQL_Connectors(1)
        Dim Ln As New List(Of String)
        ' Exceptions not caught below, such as those raised while building a line, still reach the
        ' caller, but the Finally disposes SC first.
        Try
        If Me.OpenConnection2(SC.Conn, DB_To_Use, True, True) Then
            For i = 0 To Guid.Count - 1
                SC.Cmd.CommandText = "SELECT RX_NO, DRUG_NAME, DRUG_FORM, DRUG_DESC, RX_QTY, INSTRUCT, PRESC_NAME, INTAKE_CODE, NDC_NO, REFILLS, 1, "
                SC.Cmd.CommandText &= "DRUG_MFG, BRAND, BATCH, EXPIRY, PRESC_FN, PRESC_LN, PRESC_MI, PRESC_ADDRESS_1, PRESC_ADDRESS_2, PRESC_CITY, PRESC_STATE, PRESC_ZIP, PRESC_PHONE, "
                SC.Cmd.CommandText &= "SIDE_EFF, QTY_PRN, RX_START, MED_GROUPING, IMPRINT, AM_RCV, PM_RCV, SP_RCV, HS_RCV, GENERIC, MAIN_IND, RX_END, PROFILE_ONLY, "
                SC.Cmd.CommandText &= " MI_MEDNO, AM_HOA, PM_HOA, SP_HOA, HS_HOA,  ORIG_RX_DATE, PRESC_ID, PRESC_FAX, PRESC_EMAIL, HOLD_DATE, CAUTION,  "
                SC.Cmd.CommandText &= "CUSTOM_INTAKE_TIME, LNG_INSTR, CUSTOM1, CUSTOM2, CUSTOM3, SIGNO, GUID, TREATMENT"
                SC.Cmd.CommandText &= " FROM HIST_MEDS WHERE GUID = @GUID"
                ' Clearing first keeps exactly one @GUID parameter on the reused command across
                ' iterations.
                SC.Cmd.Parameters.Clear()
                SC.Cmd.Parameters.AddWithValue("@GUID", Guid.Item(i))
                Try
                    SC.Rdr = SC.Cmd.ExecuteReader
                Catch ex As Exception
                    Me.Send_Error(MethodBase.GetCurrentMethod().Name, SC.Cmd.CommandText, ex.Message)

                End Try
                ' If ExecuteReader failed, Rdr still holds the reader closed at the end of the
                ' previous GUID, and the IsClosed check skips it instead of reading again. Only
                ' the first matching row is used.
                If SC.Rdr IsNot Nothing AndAlso Not SC.Rdr.IsClosed AndAlso SC.Rdr.Read Then
                    StrBuild.Clear()
                    ' Each text field has its commas replaced by "&comma" so that the line splits
                    ' into fields by comma alone. RX_QTY and the constant 1 selected as column 10
                    ' are written as they are.
                    If Not (Without_Leading_M) Then
                        StrBuild.Append("M")
                    End If
                    ' Rx_No ,Drug_Name ,Strength ,Drug_Desc ,Rx_Qty ,Instruct ,Prescriber ,Admin_Instr ,Ndc_Num ,Refills ,s_code ,
                    StrBuild.Append(SC.Rdr(0).Replace(",", "&comma")).Append(",")
                    StrBuild.Append(SC.Rdr(1).Replace(",", "&comma")).Append(",")
                    StrBuild.Append(SC.Rdr(2).Replace(",", "&comma")).Append(",")
                    StrBuild.Append(SC.Rdr(3).Replace(",", "&comma")).Append(",")
                    StrBuild.Append(SC.Rdr(4).ToString).Append(",")
                    StrBuild.Append(SC.Rdr(5).Replace(",", "&comma")).Append(",")
                    StrBuild.Append(SC.Rdr(6).Replace(",", "&comma")).Append(",")
                    StrBuild.Append(SC.Rdr(7).Replace(",", "&comma")).Append(",")
                    StrBuild.Append(SC.Rdr(8).Replace(",", "&comma")).Append(",")
                    StrBuild.Append(SC.Rdr(9).ToString.Replace(",", "&comma")).Append(",")
                    StrBuild.Append(SC.Rdr(10).ToString).Append(",")
                    ' Mfg_Name ,Drug_Brand ,Batch_No ,Expire_date ,FirstName ,LastName ,Mid_Initial ,Address1 ,Address2 ,City ,State ,Zip ,Phone ,
                    StrBuild.Append(SC.Rdr(11).Replace(",", "&comma")).Append(",")
                    StrBuild.Append(SC.Rdr(12).Replace(",", "&comma")).Append(",")
                    StrBuild.Append(SC.Rdr(13).Replace(",", "&comma")).Append(",")
                    StrBuild.Append(SC.Rdr(14).Replace(",", "&comma")).Append(",")
                    StrBuild.Append(SC.Rdr(15).Replace(",", "&comma")).Append(",")
                    StrBuild.Append(SC.Rdr(16).Replace(",", "&comma")).Append(",")
                    StrBuild.Append(SC.Rdr(17).Replace(",", "&comma")).Append(",")
                    StrBuild.Append(SC.Rdr(18).Replace(",", "&comma")).Append(",")
                    StrBuild.Append(SC.Rdr(19).Replace(",", "&comma")).Append(",")
                    StrBuild.Append(SC.Rdr(20).Replace(",", "&comma")).Append(",")
                    StrBuild.Append(SC.Rdr(21).Replace(",", "&comma")).Append(",")
                    StrBuild.Append(SC.Rdr(22).Replace(",", "&comma")).Append(",")
                    StrBuild.Append(SC.Rdr(23).Replace(",", "&comma")).Append(",")
                    StrBuild.Append(SC.Rdr(24).Replace(",", "&comma")).Append(",")
                    StrBuild.Append(SC.Rdr(25).Replace(",", "&comma")).Append(",")
                    ' RX_START, like RX_END, ORIG_RX_DATE and HOLD_DATE below, goes through
                    ' Cmn_NonSQL.Return_Date and is written as yyyy-MM-dd.
                    StrBuild.Append(Format(Cmn_NonSQL.Return_Date(SC.Rdr(26)), "yyyy-MM-dd").Replace(",", "&comma")).Append(",")
                    StrBuild.Append(SC.Rdr(27).Replace(",", "&comma")).Append(",")
                    StrBuild.Append(SC.Rdr(28).Replace(",", "&comma")).Append(",")
                    ' Two empty fields follow IMPRINT, so from here on output positions run two
                    ' ahead of reader indexes. For example, RX_END at index 35 becomes field 37,
                    ' counting from 0 after the optional M.
                    StrBuild.Append(",").Append(",")
                    StrBuild.Append(SC.Rdr(29).Replace(",", "&comma")).Append(",")
                    StrBuild.Append(SC.Rdr(30).Replace(",", "&comma")).Append(",")
                    StrBuild.Append(SC.Rdr(31).Replace(",", "&comma")).Append(",")
                    StrBuild.Append(SC.Rdr(32).Replace(",", "&comma")).Append(",")
                    StrBuild.Append(SC.Rdr(33).Replace(",", "&comma")).Append(",")
                    StrBuild.Append(SC.Rdr(34).Replace(",", "&comma")).Append(",")
                    StrBuild.Append(Format(Cmn_NonSQL.Return_Date(SC.Rdr(35)), "yyyy-MM-dd").Replace(",", "&comma")).Append(",")
                    StrBuild.Append(SC.Rdr(36).Replace(",", "&comma")).Append(",")
                    StrBuild.Append(SC.Rdr(37).ToString.Replace(",", "&comma")).Append(",")
                    StrBuild.Append(SC.Rdr(38).Replace(",", "&comma")).Append(",")
                    StrBuild.Append(SC.Rdr(39).Replace(",", "&comma")).Append(",")
                    StrBuild.Append(SC.Rdr(40).Replace(",", "&comma")).Append(",")
                    StrBuild.Append(SC.Rdr(41).Replace(",", "&comma")).Append(",")
                    StrBuild.Append(Format(Cmn_NonSQL.Return_Date(SC.Rdr(42)), "yyyy-MM-dd")).Append(",")
                    StrBuild.Append(SC.Rdr(43).Replace(",", "&comma")).Append(",")
                    StrBuild.Append(SC.Rdr(44).Replace(",", "&comma")).Append(",")
                    StrBuild.Append(SC.Rdr(45).Replace(",", "&comma")).Append(",")
                    StrBuild.Append(Format(Cmn_NonSQL.Return_Date(SC.Rdr(46)), "yyyy-MM-dd")).Append(",")
                    StrBuild.Append(SC.Rdr(47).Replace(",", "&comma")).Append(",")
                    StrBuild.Append(SC.Rdr(48).Replace(",", "&comma")).Append(",")
                    StrBuild.Append(SC.Rdr(49).Replace(",", "&comma")).Append(",")
                    StrBuild.Append(SC.Rdr(50).Replace(",", "&comma")).Append(",")
                    StrBuild.Append(SC.Rdr(51).Replace(",", "&comma")).Append(",")
                    StrBuild.Append(SC.Rdr(52).Replace(",", "&comma")).Append(",")
                    StrBuild.Append(SC.Rdr(53).Replace(",", "&comma")).Append(",")
                    ' GUID at index 54 closes the line without a trailing comma, giving 57 fields
                    ' in all: 29 before the empty pair, 2 empty and 26 after.
                    StrBuild.Append(SC.Rdr(54).Replace(",", "&comma"))
                    Ln.Add(StrBuild.ToString)
                End If
                ' Each reader is closed before the query for the next GUID runs on the same
                ' command.
                If SC.Rdr IsNot Nothing Then
                    SC.Rdr.Close()
                End If
            Next

            SC.Conn.Close()

        End If
        Finally
            ' Dispose closes any open reader and the connection.
            SC.Dispose()
        End Try
        StrBuild.Clear()
        Return Ln

    End Function


End Class
