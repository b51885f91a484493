' Builds encrypted serial-list files from dispensing history held in a SQLite database, along with
' the lookups those builders call. SNList_File_Generate_Old walks patient and print-file pairs
' through HISTORY, HIST_SERIAL, HIST_DETAIL and HIST_SOFTFILE. SNList_File_Generate_New walks call
' timestamps through HISTORY and VFA_PAGES, and fetches cell counts and medication lines through
' Get_PRN_Nb_Cells and Return_Med_List_From_History, each of which opens its own connection. Both
' builders gather lines in memory behind a "T SERIAL_LIST" marker, join them with CRLF,
' AES-encrypt the text and overwrite the output file, returning True only when a file was written.
' Build_Search_TextLine_From_Text_F_Line separately turns an F line into a comma-separated search
' string wrapped in percent signs.
Imports System.Data.SQLite
Imports System.IO
Imports Common.Non_SQL

Partial Public Class SQL_Cls
    Implements IDisposable

    ''' <summary>
    ''' For each entry in Data, emits a marker and then, per qualifying history row, an F line, a
    ''' "HDR:### ..." line and M lines taken from HIST_SOFTFILE, with STD and PRN labels handled by
    ''' different paths. Two connections are held because Conn_Count keeps a reader open over
    ''' history rows while Connector runs the per-row lookups.
    ''' </summary>
    Public Function SNList_File_Generate_Old(Data As List(Of SNList_Data_Struc), Output_File As String, DB_To_Use As String) As Boolean

        Dim Connector As New SQL_Connectors(1)
        Dim Conn_Count As New SQL_Connectors(1)

        Dim Count1 As Integer, Count2 As Integer
        Dim Serial_List As New List(Of String)
        Dim Call_Tstmp As String = ""
        Dim Curr_Call_TStmp As String = ""
        Dim Curr_Serials As String = ""
        Dim RX_Rep_Count As Integer = 0
        Dim Out_Lines As New List(Of String)
        ' Accumulator for one PRN drug group: its drug name, its space-separated serials and its
        ' summed cell count, copied into PRN_Serial_List each time the drug name changes.
        Dim PRN_Serial_Data As PRN_Serials_Struc
        Dim PRN_Serial_List As New List(Of PRN_Serials_Struc)

        Dim Line As String
        ' Counts the "T SERIAL_LIST" markers added, one per Data entry that has history, and is
        ' compared with Out_Lines.Count at the end to tell whether anything beyond markers was
        ' produced.
        Dim Marker_Count As Integer = 0
        Dim Output_Success As Boolean

        ' And, not AndAlso, evaluates both calls, so the second connection is attempted even if
        ' the first fails; unless both open, Out_Lines stays empty and the method returns False.
        If OpenConnection2(Connector.Conn, DB_To_Use, True, True) And OpenConnection2(Conn_Count.Conn, DB_To_Use, True, True) Then

            For Cell_File As Integer = 0 To Data.Count - 1

                ' Per-entry state is reset here, but Curr_Call_TStmp is not, so a PRN timestamp
                ' already emitted for an earlier entry is skipped if it appears again.
                RX_Rep_Count = 0
                Curr_Serials = ""
                Line = ""

                Serial_List.Clear()

                Conn_Count.Cmd.Parameters.Clear()
                ' Counts distinct name, label, file, F-line, facility and serial combinations for
                ' this patient and print file, comparing the name upper-cased on both sides so
                ' case is ignored. A count of zero skips the entry entirely, marker included.
                Conn_Count.Cmd.CommandText = "SELECT COUNT(DISTINCT NAME || LABEL_TYPE || FILENAME || F_LINE || FACILITY ||SERIAL) "
                Conn_Count.Cmd.CommandText &= " FROM HISTORY T1, HIST_SERIAL T2"
                Conn_Count.Cmd.CommandText &= " WHERE T1.CALL_TSTMP = T2.CALL_TSTMP  "
                Conn_Count.Cmd.CommandText &= "   AND UPPER(NAME) = @Patient "
                Conn_Count.Cmd.CommandText &= "   AND T1.FILENAME = @PRTFile"
                Conn_Count.Cmd.Parameters.AddWithValue("@Patient", Data(Cell_File).Patient.ToUpper)
                Conn_Count.Cmd.Parameters.AddWithValue("@PRTFile", Data(Cell_File).PRTFile)
                Count1 = Conn_Count.Cmd.ExecuteScalar

                If Count1 = 0 Then
                    'NOP
                Else

                    Conn_Count.Cmd.Parameters.Clear()
                    ' Collects this patient's call timestamps for the file so the next query can
                    ' count HIST_DETAIL date ranges across all of them.
                    Conn_Count.Cmd.CommandText = "SELECT DISTINCT CALL_TSTMP "
                    Conn_Count.Cmd.CommandText &= " FROM HISTORY T1"
                    Conn_Count.Cmd.CommandText &= "   WHERE UPPER(NAME) = @Patient "
                    Conn_Count.Cmd.CommandText &= "   AND T1.FILENAME = @PRTFile"
                    Conn_Count.Cmd.Parameters.AddWithValue("@Patient", Data(Cell_File).Patient.ToUpper)
                    Conn_Count.Cmd.Parameters.AddWithValue("@PRTFile", Data(Cell_File).PRTFile)
                    Conn_Count.Rdr = Conn_Count.Cmd.ExecuteReader
                    Dim Temp1_List As New List(Of String)
                    Do While Conn_Count.Rdr.Read
                        Temp1_List.Add(Return_TimeStamp(Conn_Count.Rdr, 0))
                    Loop
                    Conn_Count.Rdr.Close()

                    Conn_Count.Cmd.Parameters.Clear()
                    Conn_Count.Cmd.CommandText = "SELECT COUNT(DATERANGE) "
                    Conn_Count.Cmd.CommandText &= " FROM HIST_DETAIL "
                    Conn_Count.Cmd.CommandText &= " WHERE CALL_TSTMP IN ("

                    ' Adds one parameter per timestamp, @Tstmp0, @Tstmp1 and so on, each followed
                    ' by a comma; the closing '' keeps the last comma valid, so two timestamps
                    ' give IN (@Tstmp0,@Tstmp1,'').
                    For Entry As Integer = 0 To Temp1_List.Count - 1

                        Conn_Count.Cmd.CommandText &= "@Tstmp" & Entry & ","
                        Conn_Count.Cmd.Parameters.AddWithValue("@Tstmp" & Entry, Temp1_List(Entry))

                    Next
                    Conn_Count.Cmd.CommandText &= "'')"

                    ' Count2 is the divisor for the header-page padding below and is overwritten
                    ' later for each STD row.
                    Count2 = Conn_Count.Cmd.ExecuteScalar

                    Conn_Count.Cmd.Parameters.Clear()
                    Conn_Count.Cmd.CommandText = "SELECT DISTINCT T1.DATERANGE, LABEL_TYPE, T3.SERIAL"
                    Conn_Count.Cmd.CommandText &= " FROM HIST_DETAIL T1, HISTORY T2, HIST_SERIAL T3"
                    Conn_Count.Cmd.CommandText &= " WHERE T1.CALL_TSTMP = T2.CALL_TSTMP "
                    Conn_Count.Cmd.CommandText &= "   AND T2.CALL_TSTMP = T3.CALL_TSTMP "
                    Conn_Count.Cmd.CommandText &= "   AND UPPER(NAME) = @Patient "
                    Conn_Count.Cmd.CommandText &= "   AND T2.FILENAME = @PRTFile"
                    Conn_Count.Cmd.CommandText &= " ORDER BY T2.LABEL_TYPE, T3.SHEET_NO"
                    Conn_Count.Cmd.Parameters.AddWithValue("@Patient", Data(Cell_File).Patient.ToUpper)
                    Conn_Count.Cmd.Parameters.AddWithValue("@PRTFile", Data(Cell_File).PRTFile)

                    Conn_Count.Rdr = Conn_Count.Cmd.ExecuteReader

                    Do While Conn_Count.Rdr.Read

                        ' An STD row gets CInt(Count1 / Count2) - 1 "Header Page Only" entries
                        ' before its date range; with Count1 = 6 and Count2 = 2 the loop runs from
                        ' 2 to 3, adding two. CInt rounds halves to even, so 7 / 2 = 3.5 becomes
                        ' 4.
                        If Conn_Count.Rdr(1).ToString = "STD" Then
                            For Cntr As Integer = 2 To CInt(Count1 / Count2)
                                Serial_List.Add("Header Page Only ### ")
                            Next
                        End If
                        Serial_List.Add(Conn_Count.Rdr(0) & "### ")
                    Loop

                    Conn_Count.Rdr.Close()

                    Conn_Count.Cmd.Parameters.Clear()
                    ' This is the main pass, one row per distinct serial of this patient and file.
                    ' Rows are ordered by timestamp, label type and sheet, so the serials of one
                    ' timestamp arrive together for the grouping below.
                    Conn_Count.Cmd.CommandText = "SELECT DISTINCT NAME, LABEL_TYPE, FILENAME, F_LINE, FACILITY, SERIAL, T1.CALL_TSTMP "
                    Conn_Count.Cmd.CommandText &= " FROM HISTORY T1, HIST_SERIAL T2"
                    Conn_Count.Cmd.CommandText &= " WHERE T1.CALL_TSTMP = T2.CALL_TSTMP  "
                    Conn_Count.Cmd.CommandText &= "   AND UPPER(NAME) = @Patient "
                    Conn_Count.Cmd.CommandText &= "   AND T1.FILENAME = @PRTFile"
                    Conn_Count.Cmd.CommandText &= " ORDER BY T1.CALL_TSTMP, T1.LABEL_TYPE, SHEET_NO"
                    Conn_Count.Cmd.Parameters.AddWithValue("@Patient", Data(Cell_File).Patient.ToUpper)
                    Conn_Count.Cmd.Parameters.AddWithValue("@PRTFile", Data(Cell_File).PRTFile)

                    Conn_Count.Rdr = Conn_Count.Cmd.ExecuteReader

                    ' Added only after the count check passed, so an entry with no history leaves
                    ' no marker.
                    Out_Lines.Add("T SERIAL_LIST")
                    Marker_Count += 1

                    Do While Conn_Count.Rdr.Read

                        ' Every row read is counted, including rows with no soft-file lines; the
                        ' count resets only when an STD group is emitted or a new entry begins.
                        RX_Rep_Count += 1
                        Call_Tstmp = Return_TimeStamp(Conn_Count.Rdr, 6)
                        Connector.Cmd.Parameters.Clear()
                        ' A row whose timestamp has no HIST_SOFTFILE lines produces no output.
                        ' This table's column is CALL_TSTAMP, not CALL_TSTMP.
                        Connector.Cmd.CommandText = "SELECT COUNT(*) FROM HIST_SOFTFILE WHERE CALL_TSTAMP = @Tstmp"
                        Connector.Cmd.Parameters.AddWithValue("@Tstmp", Call_Tstmp)
                        If CInt(Connector.Cmd.ExecuteScalar) > 0 Then

                            If Conn_Count.Rdr(1) = "STD" Then

                                Connector.Cmd.Parameters.Clear()
                                ' Gives detail rows per distinct date range, which is how many
                                ' serials make one STD group. Both counts are integers, so SQLite
                                ' divides as integers: 6 rows over 2 date ranges give 3, and every
                                ' third serial triggers output.
                                Connector.Cmd.CommandText = "select count(*) / count(distinct daterange)  from hist_detail where call_tstmp = @Tstmp"
                                Connector.Cmd.Parameters.AddWithValue("@Tstmp", Call_Tstmp)
                                Count2 = Connector.Cmd.ExecuteScalar()

                                Curr_Serials &= Conn_Count.Rdr(5) & " "

                                ' Once the group is full, its accumulated serials are written into
                                ' the headers built from the soft-file lines below.
                                If RX_Rep_Count = Count2 Then
                                    RX_Rep_Count = 0
                                    Dim Drug_Name As String = ""
                                    Connector.Cmd.Parameters.Clear()
                                    ' The date range of the last serial in the group fills the
                                    ' Drug_Name field of the header.
                                    Connector.Cmd.CommandText = "SELECT DATERANGE from hist_detail where call_tstmp = @Tstmp AND SERIAL = @Serial"
                                    Connector.Cmd.Parameters.AddWithValue("@Tstmp", Call_Tstmp)
                                    Connector.Cmd.Parameters.AddWithValue("@Serial", Conn_Count.Rdr(5).ToString)
                                    Drug_Name = Connector.Cmd.ExecuteScalar

                                    Connector.Cmd.Parameters.Clear()
                                    Connector.Cmd.CommandText = "SELECT LINE FROM HIST_SOFTFILE T1 WHERE CALL_TSTAMP = @Tstmp ORDER BY T1.SEQ"
                                    Connector.Cmd.Parameters.AddWithValue("@Tstmp", Call_Tstmp)
                                    Connector.Rdr = Connector.Cmd.ExecuteReader

                                    Do While Connector.Rdr.Read
                                        Line = CStr(Connector.Rdr(0))
                                        If Line.Trim.Length > 0 Then

                                            ' M lines are copied as they are. Any other nonblank
                                            ' line writes the row's F line and a header with name,
                                            ' label type, facility, serials, date range and the
                                            ' soft-file line itself. Curr_Serials is cleared after
                                            ' the first such header, so later non-M lines in the
                                            ' same group carry an empty serial field.
                                            If Line.Substring(0, 1) = "M" Then
                                                Out_Lines.Add(Line)
                                            Else
                                                Out_Lines.Add(Conn_Count.Rdr(3))
                                                Out_Lines.Add("HDR:### " &
                                                          Conn_Count.Rdr(0) & "### " &
                                                          Conn_Count.Rdr(1) & "### " &
                                                          Conn_Count.Rdr(4) & "### " &
                                                          Curr_Serials & "### " &
                                                          Drug_Name & "### " &
                                                          Connector.Rdr(0).ToString)

                                                Curr_Serials = ""

                                            End If

                                        End If
                                    Loop

                                    If Not Connector.Rdr Is Nothing Then Connector.Rdr.Close()

                                End If

                            Else

                                ' A PRN timestamp is processed once, on its first serial row; the
                                ' drug grouping below covers the other serial rows of that
                                ' timestamp.
                                If Curr_Call_TStmp <> Call_Tstmp Then

                                    Dim Drug_Name As String = ""
                                    PRN_Serial_List.Clear()
                                    PRN_Serial_Data.Serials = ""
                                    PRN_Serial_Data.NB_Cells = 0
                                    Connector.Cmd.Parameters.Clear()
                                    ' Ordering by drug name keeps each drug's rows together, so
                                    ' each drug becomes one PRN_Serials_Struc with its serials
                                    ' joined by spaces and PRN_NB_CELLS summed. For example, rows
                                    ' (S1, A, 2), (S2, A, 3) and (S3, B, 1) give A with "S1 S2 "
                                    ' and 5, and B with "S3 " and 1.
                                    Connector.Cmd.CommandText = "SELECT SERIAL, PRN_DRUG_NAME, PRN_NB_CELLS from hist_detail where call_tstmp = @Tstmp ORDER BY 2"
                                    Connector.Cmd.Parameters.AddWithValue("@Tstmp", Call_Tstmp)
                                    Connector.Rdr = Connector.Cmd.ExecuteReader
                                    Do While Connector.Rdr.Read

                                        If Connector.Rdr(1) <> Drug_Name Then
                                            ' Nothing is flushed on the first row, since Drug_Name
                                            ' starts empty.
                                            If Drug_Name <> "" Then
                                                PRN_Serial_List.Add(PRN_Serial_Data)
                                                PRN_Serial_Data.Serials = ""
                                                PRN_Serial_Data.NB_Cells = 0
                                            End If
                                            PRN_Serial_Data.PRN_Drug_Name = Connector.Rdr(1)
                                        End If

                                        PRN_Serial_Data.Serials &= Connector.Rdr(0) & " "
                                        PRN_Serial_Data.NB_Cells += Connector.Rdr(2)
                                        Drug_Name = Connector.Rdr(1)

                                    Loop

                                    If Not Connector.Rdr Is Nothing Then Connector.Rdr.Close()
                                    ' Flushes the last drug group, which the loop itself never
                                    ' adds.
                                    PRN_Serial_List.Add(PRN_Serial_Data)

                                    Connector.Cmd.Parameters.Clear()
                                    Connector.Cmd.CommandText = "SELECT LINE,SEQ FROM HIST_SOFTFILE T1 WHERE CALL_TSTAMP = @Tstmp ORDER BY T1.SEQ"
                                    Connector.Cmd.Parameters.AddWithValue("@Tstmp", Call_Tstmp)
                                    Connector.Rdr = Connector.Cmd.ExecuteReader
                                    Do While Connector.Rdr.Read
                                        Line = CStr(Connector.Rdr(0))
                                        If Line.Trim.Length > 0 Then
                                            ' Each M line is parsed and matched on RX_Name against
                                            ' every PRN group. Each match writes the F line, a
                                            ' header with that group's serials, cell count and the
                                            ' soft-file line, and then the M line. An M line with
                                            ' no matching group writes nothing, and non-M lines
                                            ' are ignored in this branch.
                                            If Line.Substring(0, 1) = "M" Then
                                                Dim Temp_M_Line As M_Line_Struc = Read_M_Line(Line, False)
                                                For Cursor As Integer = 0 To PRN_Serial_List.Count - 1
                                                    If PRN_Serial_List(Cursor).PRN_Drug_Name = Temp_M_Line.RX_Name Then
                                                        Out_Lines.Add(Conn_Count.Rdr(3))
                                                        Out_Lines.Add("HDR:### " &
                                                                             Conn_Count.Rdr(0) & "### " &
                                                                             Conn_Count.Rdr(1) & "### " &
                                                                             Conn_Count.Rdr(4) & "### " &
                                                                             PRN_Serial_List(Cursor).Serials & "### " & PRN_Serial_List(Cursor).NB_Cells.ToString & "### " &
                                                                            Connector.Rdr(0).ToString
                                                                            )
                                                        Out_Lines.Add(Line)
                                                    End If
                                                Next
                                            End If
                                        End If
                                    Loop
                                    If Not Connector.Rdr Is Nothing Then Connector.Rdr.Close()

                                    ' Recording the timestamp makes later serial rows of the same
                                    ' timestamp skip this branch.
                                    Curr_Call_TStmp = Call_Tstmp
                                End If

                            End If
                        End If
                    Loop

                    Conn_Count.Rdr.Close()
                End If

            Next

            Connector.Conn.Close()
            Conn_Count.Conn.Close()
        End If

        Output_Success = False

        ' Only marker lines, or nothing at all, mean no file is written and False is returned.
        If Out_Lines.Count > Marker_Count Then

            Dim Temp As String = ""
            ' Lines are joined with CRLF and trailing CR and LF characters are trimmed before
            ' encryption, so the encrypted text has no final line break.
            For Cntr As Integer = 0 To Out_Lines.Count - 1
                Temp &= Out_Lines(Cntr) & vbCrLf
            Next

            ' Passing False overwrites any existing file at Output_File.
            Dim Writer As New System.IO.StreamWriter(Output_File, False)
            Writer.Write(Cmn_NonSQL.AES_Encrypt(Temp.TrimEnd(vbCrLf.ToCharArray)))
            Writer.Close()
            Writer.Dispose()

            Output_Success = True

        Else
            Output_Success = False
        End If

        Connector.Dispose()
        Conn_Count.Dispose()

        Return Output_Success

    End Function

    ''' <summary>
    ''' Returns the M lines for the medications packed under one call timestamp, limited to one
    ''' serial unless Serial is blank or whitespace. The med GUIDs go to
    ''' Build_M_Line_From_Meds_HIST_Guid, and an empty list comes back if the connection cannot be
    ''' opened.
    ''' </summary>
    Public Function Return_Med_List_From_History(DB_To_USe As String, Call_Tstmp As String, Optional Serial As String = "") As List(Of String)

        Dim Connector As New SQL_Connectors(1)
        Dim Output As New List(Of String)
        Dim Temp As New List(Of String)
        Dim FileNo As String

        If OpenConnection2(Connector.Conn, DB_To_USe, True, True) Then

            Connector.Cmd.Parameters.Clear()
            ' DISTINCT applies to MED_GUID and FILENO together, so a GUID paired with several file
            ' numbers is read once per pairing.
            Connector.Cmd.CommandText = " SELECT DISTINCT MED_GUID, FILENO FROM VFA_BLISTER T1, VFA_PAGES T2 "
            Connector.Cmd.CommandText &= " WHERE t1.pack_guid = t2.pack_guid "
            Connector.Cmd.CommandText &= " and t2.TSTAMP = @Tstmp"
            Connector.Cmd.Parameters.AddWithValue("@Tstmp", Call_Tstmp)

            If Serial.Trim.Length > 0 Then

                Connector.Cmd.CommandText &= " and t2.SERIAL = @Serial"
                Connector.Cmd.Parameters.AddWithValue("@Serial", Serial)

            End If

            Connector.Rdr = Connector.Cmd.ExecuteReader
            Do While Connector.Rdr.Read
                FileNo = Connector.Rdr(1)
                Temp.Add(Connector.Rdr(0))
            Loop
            Connector.Rdr.Close()

            Output.AddRange(Build_M_Line_From_Meds_HIST_Guid(Temp, DB_To_USe, False))
            Connector.Conn.Close()
        End If

        Connector.Dispose()
        Return Output

    End Function

    ''' <summary>
    ''' Returns PRN_NB_CELLS for one timestamp and serial, or an empty string if the connection
    ''' cannot be opened; each call opens and closes its own connection.
    ''' </summary>
    Public Function Get_PRN_Nb_Cells(DB_To_USe As String, Call_Tstmp As String, Serial As String) As String

        Dim Connector As New SQL_Connectors(1)
        Dim Output As String = ""

        If OpenConnection2(Connector.Conn, DB_To_USe, True, True) Then

            Connector.Cmd.Parameters.Clear()
            Connector.Cmd.CommandText = " SELECT PRN_NB_CELLS FROM HIST_DETAIL"
            Connector.Cmd.CommandText &= " WHERE CALL_TSTMP = @Tstmp"
            Connector.Cmd.CommandText &= " and SERIAL = @Serial"
            Connector.Cmd.Parameters.AddWithValue("@Tstmp", Call_Tstmp)
            Connector.Cmd.Parameters.AddWithValue("@Serial", Serial)
            ' With no matching row, ExecuteScalar returns Nothing and Output becomes Nothing,
            ' which the & concatenation in SNList_File_Generate_New renders as an empty field.
            Output = Connector.Cmd.ExecuteScalar
            Connector.Conn.Close()

        End If

        Connector.Dispose()
        Return Output

    End Function

    ''' <summary>
    ''' Builds the file from call timestamps: each page with a serial gives its F line, a header
    ''' ending in "###NEW", and the M lines for that serial. Unlike SNList_File_Generate_Old, it
    ''' reads VFA_PAGES and writes a single marker line for the whole file.
    ''' </summary>
    Public Function SNList_File_Generate_New(Call_Tstmp_List As List(Of String), Output_File As String, DB_To_Use As String) As Boolean

        Dim Connector As New SQL_Connectors(1)
        Dim Call_Tstmp As String = ""
        Dim Out_Lines As New List(Of String)

        If OpenConnection2(Connector.Conn, DB_To_Use, True, True) Then


            Out_Lines.Add("T SERIAL_LIST")

            For Cntr As Integer = 0 To Call_Tstmp_List.Count - 1

                Connector.Cmd.Parameters.Clear()
                Connector.Cmd.CommandText = "SELECT DISTINCT NAME, LABEL_TYPE, FILENAME, F_LINE, FACILITY, SERIAL, T1.CALL_TSTMP, PACK_DATES "
                Connector.Cmd.CommandText &= " FROM HISTORY T1, VFA_PAGES T2"
                Connector.Cmd.CommandText &= " WHERE T1.CALL_TSTMP = T2.TSTAMP  "
                Connector.Cmd.CommandText &= "   AND T1.CALL_TSTMP = @Tstmp"
                ' Pages with an empty serial are skipped, and the remaining rows come in page
                ' order.
                Connector.Cmd.CommandText &= "   AND T2.SERIAL <> ''"
                Connector.Cmd.CommandText &= " ORDER BY T1.CALL_TSTMP, T2.PAGENO"
                Connector.Cmd.Parameters.AddWithValue("@Tstmp", Call_Tstmp_List(Cntr).ToString)

                Connector.Rdr = Connector.Cmd.ExecuteReader

                Do While Connector.Rdr.Read

                    Call_Tstmp = Return_TimeStamp(Connector.Rdr, 6)

                    Out_Lines.Add(Connector.Rdr(3))

                    ' For PRN labels the fifth header field is the cell count looked up for this
                    ' serial; otherwise it is PACK_DATES. The name is repeated as the sixth field
                    ' before the NEW tag.
                    If Connector.Rdr(1).ToString = "PRN" Then

                        Out_Lines.Add("HDR:### " &
                                                     Connector.Rdr(0) & "### " &
                                                     Connector.Rdr(1) & "### " &
                                                     Connector.Rdr(4) & "### " &
                                                     Connector.Rdr(5).ToString & "### " &
                                                     Get_PRN_Nb_Cells(DB_To_Use, Call_Tstmp, Connector.Rdr(5)) & "### " &
                                                    Connector.Rdr(0).ToString & "###NEW")

                    Else
                        Out_Lines.Add("HDR:### " &
                                                      Connector.Rdr(0) & "### " &
                                                      Connector.Rdr(1) & "### " &
                                                      Connector.Rdr(4) & "### " &
                                                      Connector.Rdr(5).ToString & "### " &
                                                      Connector.Rdr(7).ToString & "### " &
                                                     Connector.Rdr(0).ToString & "###NEW")
                    End If

                    ' This helper, like Get_PRN_Nb_Cells above, opens its own connection while
                    ' this reader is still open.
                    Out_Lines.AddRange(Return_Med_List_From_History(DB_To_Use, Call_Tstmp, Connector.Rdr(5)))

                Loop

                If Not Connector.Rdr Is Nothing Then Connector.Rdr.Close()

            Next

            Connector.Conn.Close()
        End If

        Dim Output_Success As Boolean = False

        ' More than one line means at least one page was written beyond the marker; an unopened
        ' connection leaves the list empty, so False is returned.
        If Out_Lines.Count > 1 Then

            Dim Temp As String = ""
            For Cntr As Integer = 0 To Out_Lines.Count - 1
                Temp &= Out_Lines(Cntr) & vbCrLf
            Next

            Dim Writer As New System.IO.StreamWriter(Output_File, False)
            Writer.Write(Cmn_NonSQL.AES_Encrypt(Temp.TrimEnd(vbCrLf.ToCharArray)))
            Writer.Close()
            Writer.Dispose()

            Output_Success = True

        Else

            Output_Success = False

        End If

        Connector.Dispose()
        Return Output_Success

    End Function

    ''' <summary>
    ''' Flattens a parsed F line into one comma-separated string with a percent sign at each end.
    ''' Commas inside text fields become "&amp;comma" so they cannot be mistaken for separators,
    ''' while BirthDate and FirstDay_Text are inserted unchanged. Every leading F is stripped from
    ''' the file number, so "F1234" becomes "1234" and "FF12" becomes "12".
    ''' </summary>
    Public Function Build_Search_TextLine_From_Text_F_Line(Orig_F_line As String, Dflt_days As Integer) As String

        Dim F_Line As Non_SQL.F_Line_Struc = Read_F_Line(Orig_F_line, False, Dflt_days)

        Return _
            "%" & F_Line.FileNo.TrimStart("F"c) & "," &
                F_Line.LastName.Replace(",", "&comma") & "," &
                F_Line.FirstName.Replace(",", "&comma") & "," &
                F_Line.BirthName.Replace(",", "&comma") & "," &
                F_Line.BirthDate & "," &
                F_Line.Adr1.Replace(",", "&comma") & "," &
                F_Line.Adr2.Replace(",", "&comma") & "," &
                F_Line.City.Replace(",", "&comma") & "," &
                F_Line.State.Replace(",", "&comma") & "," &
                F_Line.Zip.Replace(",", "&comma") & "," &
                F_Line.Phone.Replace(",", "&comma") & "," &
                F_Line.FirstDay_Text & "%"

    End Function

End Class
