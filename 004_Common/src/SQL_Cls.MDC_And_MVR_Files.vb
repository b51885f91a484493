' Builds MDC and MVR export files from the history database. Each public routine opens two
' connectors on the chosen database and turns every requested pack or file line into text records
' kept in memory. It then writes those records as one overwritten file under a type header. MDC
' records begin with "D###" and use "###" between fields; they can be followed by pipe-separated
' "DM|" medication rows, which the second connector fetches while the first reader is still open.
' MVR records are pipe-separated "D|" rows. The class-level F_Line field is overwritten for each
' detail row read, and no file is written when no record was gathered.
Imports System.Data.SQLite
Imports System.IO
Imports Microsoft.Win32
Imports Non_SQL.PRILAFEN_Zentaza_SK_Enums
Imports Non_SQL.PRILAFEN_Zentaza_SK_Constantes
Imports System.IO.Compression
Imports System.Text

Partial Public Class SQL_Cls
    Implements IDisposable

#Region " Paths "


#End Region

#Region " QR Gen "

    ''' <summary>
    ''' Writes the MDC file for a list of pack GUIDs. A first pass turns each pack's PACK_DATES text
    ''' into a dated range. A second pass reads the pack's history detail rows that match that
    ''' range, plus the optional medication rows. When file is omitted, output goes to DataDir plus
    ''' Non_SQL.DispMDC.
    ''' </summary>
    Public Sub MDC_QR_Generate(ByVal liste As List(Of String), ByVal Config As Non_SQL.Config_Struc, ByVal DB_To_Use As String, Optional file As String = Nothing)
        Dim NewFile As String

        Dim SQL As New SQL_Connectors(1)
        Dim SQL2 As New SQL_Connectors(1)
        Dim Page_Dates As String
        Dim Tableau As New List(Of String)
        Dim Tableau_Dates As New List(Of String)
        If file Is Nothing Then
            NewFile = DataDir & Non_SQL.DispMDC
        Else
            NewFile = file
        End If

        ' Both opens are evaluated because And is used, not AndAlso. The query phase runs only
        ' when both succeed; otherwise Tableau stays empty and no file is written.
        If OpenConnection2(SQL.Conn, DB_To_Use, True, True) And OpenConnection2(SQL2.Conn, DB_To_Use, True, True) Then

            ' Tableau_Dates gets exactly one entry per item of liste, in the same order, because
            ' the second loop reads it by the same index x.
            For x = 0 To liste.Count - 1

                SQL.Cmd.CommandText = " SELECT PACK_DATES FROM VFA_PAGES "
                SQL.Cmd.CommandText &= " WHERE PACK_GUID = @PackGuid"
                SQL.Cmd.Parameters.Clear()
                SQL.Cmd.Parameters.AddWithValue("@PackGuid", liste.Item(x))
                ' PACK_DATES is expected as two "MMM dd" parts joined by a dash. Any value that
                ' does not split into exactly two parts adds an empty range entry, which keeps the
                ' indexes aligned.
                Dim Dates_t() As String = Split(SQL.Cmd.ExecuteScalar, "-")
                If Dates_t.Length = 2 Then
                    ' ParseExact with no year fills in the current year and reads month names in
                    ' the current culture, so the three adjustments below place the range in time.
                    ' Example: "Dec 20 - Jan 10" gives Fin earlier than Debut, so Fin moves to the
                    ' next year. A date more than 180 days in the past is also taken as next
                    ' year's.
                    Dim Debut As Date = Date.ParseExact(Dates_t(0).Trim, "MMM dd", Nothing)
                    Dim Fin As Date = Date.ParseExact(Dates_t(1).Trim, "MMM dd", Nothing)
                    If Fin < Debut Then Fin = Fin.AddYears(1)
                    If Debut < Now.AddDays(-180) Then Debut = Debut.AddYears(1)
                    If Fin < Now.AddDays(-180) Then Fin = Fin.AddYears(1)
                    Page_Dates = Format(Debut, "yyyy/MM/dd") & " - " & Format(Fin, "yyyy/MM/dd")
                    Tableau_Dates.Add(Page_Dates)
                Else
                    Tableau_Dates.Add("")
                End If
            Next

            For x = 0 To liste.Count - 1
                Try
                    SQL.Cmd.CommandText = " SELECT DISTINCT NAME, PACK_DATES, LABEL_TYPE, FACILITY, NBMEDS, T1.F_LINE, T2.SERIAL, T1.CALL_TSTMP, T2.PRN_DRUG_NAME, T2.PRN_NB_CELLS, T3.PRINT_DETAIL "
                    SQL.Cmd.CommandText &= " FROM HISTORY T1, HIST_DETAIL T2, HIST_SOFTFILE_DETAIL T3, VFA_PAGES T4 "
                    SQL.Cmd.CommandText &= " WHERE T1.CALL_TSTMP = T2.CALL_TSTMP AND "
                    SQL.Cmd.CommandText &= " T2.CALL_TSTMP = T3.CALL_TSTAMP AND "
                    SQL.Cmd.CommandText &= " T4.TSTAMP = T2.CALL_TSTMP AND "
                    SQL.Cmd.CommandText &= " PACK_GUID = @PackGuid AND"

                    ' The "/" and "-" characters of the stored range become the LIKE wildcard "_",
                    ' so each one matches any single character of DATERANGE.
                    SQL.Cmd.CommandText &= " T2.DATERANGE LIKE '" & Tableau_Dates.Item(x).Replace("/", "_").Replace("-", "_") & "'"
                    SQL.Cmd.Parameters.Clear()
                    SQL.Cmd.Parameters.AddWithValue("@PackGuid", liste.Item(x))

                    Try
                        SQL.Rdr = SQL.Cmd.ExecuteReader
                        Dim count As Integer = 0
                        Do While SQL.Rdr.Read
                            ' The F_LINE value without its first character is parsed into the
                            ' class-level F_Line field. That field supplies the file number and
                            ' location written into the record, while the raw F_LINE is also kept
                            ' further along in the record.
                            F_Line = Read_F_Line(SQL.Rdr(5).ToString().Substring(1, SQL.Rdr(5).ToString().Length - 1), Config.Std.Monthly_Fill, Config.Std.NbDays_Default)
                            count += 1
                            ' Field order is facility, name, file number, location, pack dates,
                            ' label type, med count, raw F_LINE, serial, PRN drug name, PRN cell
                            ' count, print detail. The database values and the location have "###"
                            ' replaced by "///" so the separator cannot appear inside them. Column
                            ' 7, the call timestamp, is not written.
                            Tableau.Add("D###" & SQL.Rdr(3).ToString().Replace("###", "///") & "###" & SQL.Rdr(0).ToString().Replace("###", "///") & "###" & F_Line.FileNo & "###" & F_Line.Location.Replace("###", "///") & "###" & SQL.Rdr(1).ToString().Replace("###", "///") & "###" & SQL.Rdr(2).ToString().Replace("###", "///") & "###" & SQL.Rdr(4).ToString().Replace("###", "///") & "###" & SQL.Rdr(5).ToString().Replace("###", "///") & "###" & SQL.Rdr(6).ToString().Replace("###", "///") & "###" & SQL.Rdr(8).ToString().Replace("###", "///") & "###" & SQL.Rdr(9).ToString().Replace("###", "///") & "###" & SQL.Rdr(10).ToString().Replace("###", "///"))
                            ' Medication rows are added only when at least one MDC field is
                            ' configured, and they follow the detail row that triggered them.
                            If Config.Rpt.MDC_Fields.Count > 0 Then
                                SQL2.Cmd.CommandText = " SELECT SIDE_EFF, RX_START, RX_END, RX_NO, REFILLS, PRESC_NAME, NDC_NO, MAIN_IND, INSTRUCT, IMPRINT, GENERIC, DRUG_NAME,"
                                SQL2.Cmd.CommandText &= "DRUG_MFG, DRUG_FORM, DRUG_DESC, BRAND, INTAKE_CODE, HOLD_DATE, CUSTOM1, CUSTOM2, CUSTOM3, GUID"

                                SQL2.Cmd.CommandText &= " FROM HISTORY T1, HIST_MEDS T2, VFA_PAGES T3 "
                                SQL2.Cmd.CommandText &= " WHERE T1.CALL_TSTMP = T2.CALL_TSTMP AND "
                                SQL2.Cmd.CommandText &= " T3.TSTAMP = T2.CALL_TSTMP AND "
                                SQL2.Cmd.CommandText &= " PACK_GUID = @PackGuid"

                                ' For a PRN label, only the medication named on that detail row is
                                ' listed. For other label types, every medication of the pack is
                                ' listed again after each detail row.
                                If SQL.Rdr(2) = "PRN" Then
                                    SQL2.Cmd.CommandText &= " AND T2.DRUG_NAME = '" & SQL.Rdr(8).ToString().Replace("'", "''") & "' "
                                End If
                                SQL2.Cmd.CommandText &= " ORDER BY T1.LABEL_TYPE, T2.DRUG_NAME"
                                SQL2.Cmd.Parameters.Clear()
                                SQL2.Cmd.Parameters.AddWithValue("@PackGuid", liste.Item(x))
                                ' This query runs on the second connector so its reader can work
                                ' while SQL.Rdr is still positioned on the current detail row.
                                SQL2.Rdr = SQL2.Cmd.ExecuteReader
                                Dim enr As String
                                Do While SQL2.Rdr.Read
                                    ' Example: a row with values A, B, C gives "DM|A|B|C"; the
                                    ' trailing pipe left by the loop is cut off.
                                    enr = "DM|"
                                    For z = 0 To SQL2.Rdr.FieldCount - 1
                                        enr &= SQL2.Rdr(z).ToString() & "|"
                                    Next
                                    enr = enr.Substring(0, enr.Length - 1)
                                    Tableau.Add(enr)
                                Loop
                                SQL2.Rdr.Close()

                            End If

                        Loop
                        If SQL.Rdr IsNot Nothing Then SQL.Rdr.Close()
                    Catch ex As Exception
                        Dim st As New StackTrace(ex, True)
                        Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, SQL.Cmd.CommandText, ex.Message, st)
                        MsgBox("Error creating MDC File : " & ex.Message & vbCrLf & SQL2.Cmd.CommandText)
                        If SQL2.Rdr IsNot Nothing AndAlso Not SQL2.Rdr.IsClosed Then SQL2.Rdr.Close()
                        If SQL.Rdr IsNot Nothing AndAlso Not SQL.Rdr.IsClosed Then SQL.Rdr.Close()
                    End Try

                Catch ex As Exception
                    Dim st As New StackTrace(ex, True)
                    Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, SQL.Cmd.CommandText, ex.Message, st)
                    Exit For
                End Try

            Next
            SQL.Conn.Close()
            SQL2.Conn.Close()
        End If

        ' With no records, an existing output file is left untouched. Otherwise it is overwritten,
        ' not appended, with the "T MDC" header followed by one record per line, all passed
        ' through Cmn_NonSQL.AES_Encrypt.
        If Tableau.Count > 0 Then
            Try
                Dim SR As StreamWriter = New StreamWriter(NewFile, False)
                Dim StrToWrite As String = "T MDC" & vbCrLf
                For x = 0 To Tableau.Count - 1
                    StrToWrite &= Tableau.Item(x) & vbCrLf
                Next
                SR.Write(Cmn_NonSQL.AES_Encrypt(StrToWrite.TrimEnd(Chr(13))))
                SR.Close()
                SR.Dispose()
            Catch ex As Exception
                Dim st As New StackTrace(ex, True)
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, NewFile, ex.Message, st)
                MsgBox("Error writing MDC File : " & ex.Message)
            End Try

            Tableau.Clear()
        End If
        ' Connections were closed above; disposing releases the connectors whether or not the
        ' opens succeeded.
        SQL.Dispose()
        SQL2.Dispose()
    End Sub
    ''' <summary>
    ''' Writes the MDC file for a list of MDC_Gen_Struc items, each giving a source file name, an F
    ''' line and a label type. Instead of pack GUIDs, it matches HISTORY rows by file name and by a
    ''' LIKE pattern built from the F line. Unlike MDC_QR_Generate, it adds an "I||" line naming the
    ''' database and can write plain text.
    ''' </summary>
    Public Sub MDC_File_Generate(ByVal liste As List(Of Non_SQL.MDC_Gen_Struc), ByVal Config As Non_SQL.Config_Struc, ByVal DB_To_Use As String, Optional file As String = Nothing)

        Dim NewFile As String
        Dim Fline As String = ""
        Dim SQL As New SQL_Connectors(1)
        Dim SQL2 As New SQL_Connectors(1)
        Dim Tableau As New List(Of String)

        If file Is Nothing Then
            NewFile = DataDir & Non_SQL.DispMDC
        Else
            NewFile = file
        End If

        If OpenConnection2(SQL.Conn, DB_To_Use, True, True) And OpenConnection2(SQL2.Conn, DB_To_Use, True, True) Then

            For x = 0 To liste.Count - 1
                Try


                    ' The first character of the F line is dropped before the search pattern is
                    ' built, as is done before each Read_F_Line call.
                    Fline = liste.Item(x).Fline.Substring(1, liste.Item(x).Fline.Length - 1)
                    Dim sq As String = Build_Search_TextLine_From_Text_F_Line(Fline, Config.Std.NbDays_Default)
                    Dim sqlserial As String
                    ' "ALL" and any unrecognised label type both select STD and PRN rows.
                    If liste.Item(x).Label_Type = "ALL" Then
                        sqlserial = "'STD','PRN'"
                    ElseIf liste.Item(x).Label_Type = "STD" Then
                        sqlserial = "'STD'"
                    ElseIf liste.Item(x).Label_Type = "PRN" Then
                        sqlserial = "'PRN'"
                    Else
                        sqlserial = "'STD','PRN'"
                    End If

                    SQL.Cmd.CommandText = ""
                    SQL.Cmd.Parameters.Clear()
                    If sqlserial.Contains("STD") Then
                        ' The STD part reports T2.DATERANGE in the second column, so that column
                        ' holds a range for STD rows.
                        SQL.Cmd.CommandText = " SELECT DISTINCT NAME, T2.DATERANGE, LABEL_TYPE, FACILITY, NBMEDS, T1.F_LINE, T2.SERIAL, T1.CALL_TSTMP, T2.PRN_DRUG_NAME, T2.PRN_NB_CELLS, T3.PRINT_DETAIL "
                        SQL.Cmd.CommandText &= " FROM HISTORY T1, HIST_DETAIL T2, HIST_SOFTFILE_DETAIL T3 "
                        SQL.Cmd.CommandText &= " WHERE T1.CALL_TSTMP = T2.CALL_TSTMP AND "
                        SQL.Cmd.CommandText &= " T2.CALL_TSTMP = T3.CALL_TSTAMP AND "
                        SQL.Cmd.CommandText &= " T1.FILENAME = @FileName AND "
                        SQL.Cmd.CommandText &= " T1.F_LINE LIKE '" & sq.Replace("'", "''") & "' AND "
                        SQL.Cmd.CommandText &= " T1.LABEL_TYPE = 'STD' "
                    End If

                    ' When both label types are wanted, the two SELECTs are joined by UNION ALL.
                    ' They share the single ORDER BY below, which sorts the combined rows by label
                    ' type (3), PRN drug name (9), then the date column (2).
                    If (sqlserial.Contains("STD") And sqlserial.Contains("PRN")) Then
                        SQL.Cmd.CommandText &= " UNION ALL"
                    End If

                    If sqlserial.Contains("PRN") Then
                        ' PRN rows have no date range, so the literal 'As Needed' fills the second
                        ' column and the pack-dates field of the record.
                        SQL.Cmd.CommandText &= " SELECT NAME, 'As Needed', LABEL_TYPE, FACILITY, NBMEDS, T1.F_LINE, T2.SERIAL, T1.CALL_TSTMP, T2.PRN_DRUG_NAME, T2.PRN_NB_CELLS, T3.PRINT_DETAIL "
                        SQL.Cmd.CommandText &= " FROM HISTORY T1, HIST_DETAIL T2, HIST_SOFTFILE_DETAIL T3 "
                        SQL.Cmd.CommandText &= " WHERE T1.CALL_TSTMP = T2.CALL_TSTMP AND "
                        SQL.Cmd.CommandText &= " T2.CALL_TSTMP = T3.CALL_TSTAMP AND "
                        SQL.Cmd.CommandText &= " T1.FILENAME = @FileName AND "
                        SQL.Cmd.CommandText &= " T1.F_LINE LIKE '" & sq.Replace("'", "''") & "' AND "
                        SQL.Cmd.CommandText &= " T1.LABEL_TYPE = 'PRN' "
                    End If

                    SQL.Cmd.CommandText &= " ORDER BY 3,9,2"
                    ' One @FileName parameter serves both halves of the union.
                    SQL.Cmd.Parameters.AddWithValue("@FileName", liste.Item(x).File)
                    Try
                        SQL.Rdr = SQL.Cmd.ExecuteReader
                        Dim count As Integer = 0
                        Do While SQL.Rdr.Read
                            F_Line = Read_F_Line(SQL.Rdr(5).ToString().Substring(1, SQL.Rdr(5).ToString().Length - 1), Config.Std.Monthly_Fill, Config.Std.NbDays_Default)
                            count += 1

                            Tableau.Add("D###" & SQL.Rdr(3).ToString().Replace("###", "///") & "###" & SQL.Rdr(0).ToString().Replace("###", "///") & "###" & F_Line.FileNo & "###" & F_Line.Location.Replace("###", "///") & "###" & SQL.Rdr(1).ToString().Replace("###", "///") & "###" & SQL.Rdr(2).ToString().Replace("###", "///") & "###" & SQL.Rdr(4).ToString().Replace("###", "///") & "###" & SQL.Rdr(5).ToString().Replace("###", "///") & "###" & SQL.Rdr(6).ToString().Replace("###", "///") & "###" & SQL.Rdr(8).ToString().Replace("###", "///") & "###" & SQL.Rdr(9).ToString().Replace("###", "///") & "###" & SQL.Rdr(10).ToString().Replace("###", "///"))

                            If Config.Rpt.MDC_Fields.Count > 0 Then
                                SQL2.Cmd.CommandText = " SELECT SIDE_EFF, RX_START, RX_END, RX_NO, REFILLS, PRESC_NAME, NDC_NO, MAIN_IND, INSTRUCT, IMPRINT, GENERIC, DRUG_NAME,"
                                SQL2.Cmd.CommandText &= "DRUG_MFG, DRUG_FORM, DRUG_DESC, BRAND, INTAKE_CODE, HOLD_DATE, CUSTOM1, CUSTOM2, CUSTOM3, GUID"

                                SQL2.Cmd.CommandText &= " FROM HISTORY T1, HIST_MEDS T2 "
                                SQL2.Cmd.CommandText &= " WHERE T1.CALL_TSTMP = T2.CALL_TSTMP AND "
                                ' The row's CALL_TSTMP is normalised through
                                ' Cmn_NonSQL.Return_Date and formatted to the second. The trailing
                                ' % lets the stored timestamp carry anything after that second.
                                SQL2.Cmd.CommandText &= " T1.CALL_TSTMP LIKE '" & Format(Cmn_NonSQL.Return_Date(SQL.Rdr(7).ToString(), #12/31/2099#), "yyyy-MM-dd HH:mm:ss") & "%' AND"
                                SQL2.Cmd.CommandText &= " T1.FILENAME = @FileName "
                                ' As in MDC_QR_Generate, a PRN label limits the medication rows to
                                ' the drug named on the detail row.
                                If SQL.Rdr(2) = "PRN" Then
                                    SQL2.Cmd.CommandText &= " AND T2.DRUG_NAME = '" & SQL.Rdr(8).ToString().Replace("'", "''") & "' "
                                End If
                                SQL2.Cmd.CommandText &= " ORDER BY T1.LABEL_TYPE, T2.DRUG_NAME"
                                SQL2.Cmd.Parameters.Clear()
                                SQL2.Cmd.Parameters.AddWithValue("@FileName", liste.Item(x).File)
                                SQL2.Rdr = SQL2.Cmd.ExecuteReader
                                Dim enr As String
                                Do While SQL2.Rdr.Read
                                    enr = "DM|"
                                    For z = 0 To SQL2.Rdr.FieldCount - 1
                                        enr &= SQL2.Rdr(z).ToString() & "|"
                                    Next
                                    enr = enr.Substring(0, enr.Length - 1)
                                    Tableau.Add(enr)
                                Loop
                                SQL2.Rdr.Close()

                            End If

                        Loop
                        If SQL.Rdr IsNot Nothing Then SQL.Rdr.Close()
                    Catch ex As Exception
                        Dim st As New StackTrace(ex, True)
                        Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, SQL.Cmd.CommandText, ex.Message, st)
                        MsgBox("Error creating MDC File : " & ex.Message & vbCrLf & SQL2.Cmd.CommandText)
                        If SQL2.Rdr IsNot Nothing AndAlso Not SQL2.Rdr.IsClosed Then SQL2.Rdr.Close()
                        If SQL.Rdr IsNot Nothing AndAlso Not SQL.Rdr.IsClosed Then SQL.Rdr.Close()
                    End Try

                Catch ex As Exception
                    Dim st As New StackTrace(ex, True)
                    Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, SQL.Cmd.CommandText, ex.Message, st)
                    Exit For
                End Try

            Next
            SQL.Conn.Close()
            SQL2.Conn.Close()
        End If

        If Tableau.Count > 0 Then
            Try
                Dim SR As StreamWriter = New StreamWriter(NewFile, False)
                Dim StrToWrite As New StringBuilder
                StrToWrite.AppendLine("T MDC")
                ' The second line names the database the records came from.
                StrToWrite.AppendLine("I||" & DB_To_Use)
                For x = 0 To Tableau.Count - 1
                    StrToWrite.AppendLine(Tableau.Item(x))
                Next
                ' With Debug_Active the content is written unencrypted; otherwise it is encrypted
                ' as in the other outputs.
                If Config.Common.Debug_Active Then
                    SR.Write(StrToWrite.ToString.TrimEnd(Chr(13)))
                Else
                    SR.Write(Cmn_NonSQL.AES_Encrypt(StrToWrite.ToString.TrimEnd(Chr(13))))
                End If

                SR.Close()
                SR.Dispose()
            Catch ex As Exception
                Dim st As New StackTrace(ex, True)
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, NewFile, ex.Message, st)
                MsgBox("Error writing MDC File : " & ex.Message)
            End Try

            Tableau.Clear()
        End If
        SQL.Dispose()
        SQL2.Dispose()
    End Sub

    ''' <summary>
    ''' Writes the MVR file for a list of pack GUIDs to newfile, which has no default here. For each
    ''' pack it lists the distinct combinations of pack GUID, pack dates, history F line and file
    ''' data where a blister medication GUID of that pack occurs inside the file data.
    ''' </summary>
    Public Sub MVR_QR_Generate(ByVal liste As List(Of String), ByVal DB_To_USe As String, ByVal newfile As String)
        Dim SQL As New SQL_Connectors(1)
        Dim SQL2 As New SQL_Connectors(1)

        Dim Tableau As New List(Of String)
        If OpenConnection2(SQL.Conn, DB_To_USe, True, True) And OpenConnection2(SQL2.Conn, DB_To_USe, True, True) Then

            For x = 0 To liste.Count - 1
                Try
                    Dim lockey As String = "CHARINDEX"

                    ' The substring-position function name is chosen from the application's major
                    ' version: CHARINDEX below 10, LOCATE from 10 on. Both are called with the
                    ' medication GUID first and the data second, and rows are kept only where the
                    ' result is above 0.
                    If My.Application.Info.Version.Major >= 10 Then
                        lockey = "LOCATE"
                    End If
                    SQL.Cmd.CommandText = " SELECT DISTINCT T4.PACK_GUID, PACK_DATES, T1.F_LINE, T6.DATA "

                    SQL.Cmd.CommandText &= " FROM HISTORY T1, VFA_PAGES T4, VFA_BLISTER T5, HIST_FILEDATA T6 "
                    SQL.Cmd.CommandText &= " WHERE T1.CALL_TSTMP = T4.TSTAMP AND "

                    SQL.Cmd.CommandText &= "       T4.PACK_GUID =  T5.PACK_GUID AND "
                    SQL.Cmd.CommandText &= " FILENAME = FILENO AND "

                    SQL.Cmd.CommandText &= lockey & "(T5.MED_GUID, T6.DATA) > 0 AND "
                    SQL.Cmd.CommandText &= " T4.PACK_GUID = @PackGuid"
                    SQL.Cmd.Parameters.Clear()
                    SQL.Cmd.Parameters.AddWithValue("@PackGuid", liste.Item(x))
                    Try
                        SQL.Rdr = SQL.Cmd.ExecuteReader
                        Do While SQL.Rdr.Read
                            ' Fields are pipe-separated in the order pack GUID, pack dates, F
                            ' line, file data, with no replacement of characters inside values.
                            Tableau.Add("D|" & SQL.Rdr(0).ToString() & "|" & SQL.Rdr(1).ToString() & "|" & SQL.Rdr(2).ToString() & "|" & SQL.Rdr(3).ToString())
                        Loop
                        If SQL.Rdr IsNot Nothing Then SQL.Rdr.Close()
                    Catch ex As Exception
                        Dim st As New StackTrace(ex, True)
                        Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, SQL.Cmd.CommandText, ex.Message, st)
                        MsgBox("Error creating MVR File : " & ex.Message & vbCrLf & SQL2.Cmd.CommandText)
                        If SQL.Rdr IsNot Nothing AndAlso Not SQL.Rdr.IsClosed Then SQL.Rdr.Close()
                    End Try


                Catch ex As Exception
                    Dim st As New StackTrace(ex, True)
                    Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, SQL.Cmd.CommandText, ex.Message, st)
                    Exit For
                End Try

            Next
            SQL.Conn.Close()
            SQL2.Conn.Close()
        End If

        ' The file is written only when records exist, under a "T MVR" header and always
        ' encrypted, overwriting any existing file.
        If Tableau.Count > 0 Then
            Try
                Dim SR As StreamWriter = New StreamWriter(newfile, False)
                Dim StrToWrite As String = "T MVR" & vbCrLf
                For x = 0 To Tableau.Count - 1
                    StrToWrite &= Tableau.Item(x) & vbCrLf
                Next
                SR.Write(Cmn_NonSQL.AES_Encrypt(StrToWrite.TrimEnd(Chr(13))))
                SR.Close()
                SR.Dispose()
            Catch ex As Exception
                Dim st As New StackTrace(ex, True)
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, newfile, ex.Message, st)
                MsgBox("Error writing MVR File : " & ex.Message)
            End Try

            Tableau.Clear()
        End If
        SQL.Dispose()
        SQL2.Dispose()
    End Sub
#End Region
End Class
