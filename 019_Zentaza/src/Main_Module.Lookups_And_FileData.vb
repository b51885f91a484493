' Looks up patient pack status, drug imprints and cassette numbers from the SQLite history and
' drug databases, and loads a patient's medication lines into the Form1 medication grid for the
' selected pack set. Each database routine creates its own connector object, runs parameterized
' commands and then disposes it. The two grid loaders read an F line to choose the facility and
' configuration. They call Set_Facility_Info before Load_Required_Config because the latter reads
' the Facility_No and Facil_Config that the former sets, and they call Establish_Intake_Times
' last. An M line whose GUID is not in the current pack can have its stored file data rewritten by
' Fix_FileData_for_PackSet_V6_Based_On_GUID, after which the GUID2 reader reads the data again.
Imports System.Data.SQLite

Partial Module Main_Module


    Public Sub Set_Patient_Color(ByVal Fileno As String, ByVal PatientName As String, ByVal Label_Type As String, ByVal Patient_Birth As String, ByVal RowIx As Integer)

        Dim Todo As Integer = 0
        Dim Filled As Integer = 0
        Dim Sent As Integer = 0
        Dim Row_Color As Color

        With New Common.SQL_Cls.SQL_Connectors(1)
            Try

            If Common.OpenConnection2(.Conn, Common.History_DataBase, True, True) Then

                ' CLng throws for a non-numeric Fileno, and the Finally block still disposes the
                ' connector.
                .Cmd.Parameters.AddWithValue("@Fileno", CLng(Fileno))
                .Cmd.Parameters.AddWithValue("@Name", PatientName)
                .Cmd.Parameters.AddWithValue("@Birth", If(Patient_Birth, ""))
                .Cmd.Parameters.AddWithValue("@Label_Type", If(Label_Type, ""))

                .Cmd.CommandText = " SELECT COUNT(*)"
                .Cmd.CommandText &= " FROM VFA_PAGES T1, HISTORY T2 "
                .Cmd.CommandText &= " where T1.FILENO = T2.FILENAME AND "
                .Cmd.CommandText &= " T1.FILENO = @Fileno"
                .Cmd.CommandText &= " AND T2.NAME = @Name"
                .Cmd.CommandText &= " AND BIRTHDATE = @Birth"
                .Cmd.CommandText &= " AND T2.LABEL_TYPE = @Label_Type"
                .Cmd.CommandText &= " And T2.CALL_TSTMP = T1.TSTAMP"

                Todo = .Cmd.ExecuteScalar

                .Cmd.CommandText = " SELECT COUNT(*)"
                .Cmd.CommandText &= " FROM VFA_PAGES T1, HISTORY T2 "
                .Cmd.CommandText &= " where T1.FILENO = T2.FILENAME AND "
                .Cmd.CommandText &= " T1.FILENO = @Fileno"
                .Cmd.CommandText &= " AND T2.NAME = @Name"
                .Cmd.CommandText &= " AND BIRTHDATE = @Birth"
                .Cmd.CommandText &= " AND T2.LABEL_TYPE = @Label_Type"
                .Cmd.CommandText &= " And T2.CALL_TSTMP = T1.TSTAMP"
                .Cmd.CommandText &= " And FILLED = 'Y'"

                Filled = .Cmd.ExecuteScalar

                .Cmd.CommandText = " SELECT COUNT(*)"
                .Cmd.CommandText &= " FROM VFA_PAGES T1, HISTORY T2 "
                .Cmd.CommandText &= " where T1.FILENO = T2.FILENAME AND "
                .Cmd.CommandText &= " T1.FILENO = @Fileno"
                .Cmd.CommandText &= " AND T2.NAME = @Name"
                .Cmd.CommandText &= " AND BIRTHDATE = @Birth"
                .Cmd.CommandText &= " AND T2.LABEL_TYPE = @Label_Type"
                .Cmd.CommandText &= " And T2.CALL_TSTMP = T1.TSTAMP"
                .Cmd.CommandText &= " And FILLED in ('S','W','P')"

                Sent = .Cmd.ExecuteScalar

                ' The cell shows the plain total first, and the partial-state branches below
                ' overwrite it with a breakdown.
                Form1.DGV_Patient.Rows.Item(RowIx).Cells("Nb_Packs").Value = Todo.ToString

                If Todo = 0 Then
                    Row_Color = Color.LightGray
                ElseIf Todo = Filled Then
                    Row_Color = Color.LimeGreen
                ElseIf Filled > 0 And Sent > 0 And Sent + Filled < Todo Then
                    Row_Color = Partially_Filled
                    Form1.DGV_Patient.Rows.Item(RowIx).Cells("Nb_Packs").Value = "Filled:" & Filled.ToString & " Sent:" & Sent.ToString & " Todo:" & (Todo - Sent - Filled).ToString
                ElseIf Filled > 0 And Sent > 0 Then
                    Row_Color = Partially_Filled
                    Form1.DGV_Patient.Rows.Item(RowIx).Cells("Nb_Packs").Value = "Filled:" & Filled.ToString & " Sent:" & Sent.ToString
                ElseIf Filled > 0 Then
                    Row_Color = Partially_Filled
                    ' Example: 2 of 5 pages filled and none sent shows "Filled: 2 /5".
                    Form1.DGV_Patient.Rows.Item(RowIx).Cells("Nb_Packs").Value = "Filled: " & Filled.ToString & " /" & Todo.ToString
                ElseIf Sent > 0 Then
                    Row_Color = Partially_Filled
                    Form1.DGV_Patient.Rows.Item(RowIx).Cells("Nb_Packs").Value = "Sent:" & Sent.ToString & "/" & Todo.ToString
                Else
                    ' Nothing is filled or sent: PRN label rows turn yellow and all other rows
                    ' turn white.
                    If Label_Type = "PRN" Then
                        Row_Color = Color.Yellow
                    Else
                        Row_Color = Color.White
                    End If
                End If

                ' With PTL_Filled set to 3, fully filled rows are hidden. White rows skip both
                ' branches, so their visibility and cell colours stay as they were before this
                ' call.
                If Config.Common.PTL_Filled = 3 And Row_Color = Color.LimeGreen Then
                    Form1.DGV_Patient.Rows.Item(RowIx).Visible = False
                ElseIf Not Row_Color = Color.White Then
                    Form1.DGV_Patient.Rows.Item(RowIx).Visible = True
                    For i As Integer = 0 To Form1.DGV_Patient.ColumnCount - 1
                        Form1.DGV_Patient.Rows.Item(RowIx).Cells(i).Style.BackColor = Row_Color
                    Next
                End If

                .Conn.Close()

            End If
            Finally
                ' Runs even when a query or CLng throws, so the connector is always released.
                .Dispose()
            End Try

        End With

    End Sub

    ''' <summary>
    ''' Returns the IMPRINT of the first NDC row whose NDC_NO equals NDC. It returns an empty string
    ''' when no row matches or the drug database cannot be opened.
    ''' </summary>
    Public Function Get_Imprint(ByVal NDC As String) As String

        Dim Impr As String = ""

        With New Common.SQL_Cls.SQL_Connectors(1)

            If Common.OpenConnection2(.Conn, Common.Drug_DataBase, True, True) Then

                .Cmd.CommandText = "SELECT IMPRINT FROM NDC WHERE NDC_NO = @NDC"
                .Cmd.Parameters.AddWithValue("@NDC", If(NDC, ""))
                .Rdr = .Cmd.ExecuteReader
                If .Rdr.Read Then
                    Impr = .Rdr(0).ToString
                End If
                .Rdr.Close()

                .Conn.Close()

            End If
            .Dispose()

        End With

        Return Impr

    End Function

    ''' <summary>
    ''' Chooses which entry of Full_Config.Std becomes Config.Std. A non-standard Specific_Config on
    ''' the current F_Line wins. Otherwise Facil_Config is used when a facility index is set, and
    ''' otherwise the standard entry at index 0 is used. Names are compared without regard to case.
    ''' </summary>
    Public Sub Load_Required_Config()

        Dim Selected_config As String

        Dim Specific_Config_used As Boolean = False


        If Not F_Line.Specific_Config Is Nothing AndAlso Not F_Line.Specific_Config.ToUpper = "-- Standard --".ToUpper Then
            Selected_config = F_Line.Specific_Config.Trim
            Specific_Config_used = True
        End If
        ' Facility_No 999, which marks the preview facility, also passes this test, so the
        ' Facil_Config left from before that call is used.
        If Facility_No >= 0 And Not Specific_Config_used Then

            If Not Facil_Config Is Nothing AndAlso Not Facil_Config.ToUpper = "-- Standard --".ToUpper Then
                Selected_config = Facil_Config.Trim
                Specific_Config_used = True
            End If

        End If

        If Not Specific_Config_used Then
            Selected_config = "-- Standard --"
        End If

        If Selected_config.ToUpper = "-- Standard --".ToUpper Then
            Config.Std = Full_Config.Std(0)
        Else
            ' Every entry is scanned without stopping, so when two entries share a name the last
            ' one wins. With no match, Config.Std keeps its previous value.
            For i As Integer = 0 To Full_Config.Std.Count - 1
                If Full_Config.Std(i).Config_Name.Trim.ToUpper = Selected_config.Trim.ToUpper Then
                    Config.Std = Full_Config.Std(i)
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Finds the facility whose Facility_ID equals Facility, ignoring case and surrounding spaces,
    ''' and stores its index, intake and config in the module fields that Load_Required_Config
    ''' reads. Facility_No is reset to -1 first, so a failed lookup never keeps the previous
    ''' facility's index.
    ''' </summary>
    Public Sub Set_Facility_Info(ByVal Facility As String)

        Dim TMR_Time As Date = Now
        Dim Facil_Index As Integer = -1

        Facility_No = Facil_Index

        For i As Integer = 0 To Config.Common.Facilities.Count - 1

            If Config.Common.Facilities(i).Facility_ID.ToUpper.Trim = Facility.ToUpper.Trim Then
                Facil_Index = i
                Exit For
            End If

        Next

        If Facil_Index >= 0 Then
            Facility_No = Facil_Index

            Facil_Intake = Config.Common.Facilities(Facility_No).Facility_Intake
            Facil_Config = Config.Common.Facilities(Facility_No).Facility_Config
        Else
            ' An unknown facility named exactly "Preview Facility" gets index 999 and keeps the
            ' current Facil_Config. Any other unknown name falls back to the standard config. In
            ' both cases Facil_Intake is left unchanged.
            If Facility = "Preview Facility" Then
                Facility_No = 999
            Else
                Facil_Config = "-- Standard --"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns the cassette number of the first Yuy_Inventory entry whose NDC shares its first nine
    ''' characters with NDC, after trimming and upper-casing both. It returns "--" when no entry
    ''' matches or when either NDC is shorter than nine characters. Example: "12345678901" matches
    ''' an inventory NDC of "123456789XY".
    ''' </summary>
    Public Function Get_Cassette_NO(ByVal NDC As String) As String
        Get_Cassette_NO = "--"
        For i = 0 To Config.Common.Yuy_Inventory.Count - 1
            If Config.Common.Yuy_Inventory(i).NDC.Trim.Length >= 9 And NDC.Trim.Length >= 9 Then
                If Config.Common.Yuy_Inventory(i).NDC.Trim.ToUpper.Substring(0, 9) = NDC.Trim.ToUpper.Substring(0, 9) Then
                    With Config.Common.Yuy_Inventory(i)
                        Return .Cassette_No.ToString
                    End With
                End If
            End If
        Next

    End Function

    ''' <summary>
    ''' Rebuilds DGV_Med for the patient row selected in DGV_Patient, using that patient's stored
    ''' file data and keeping the M lines whose GUID belongs to the pack Single_Pack_Guid. Lines are
    ''' read in SEQ order, and M lines count only after an F line whose name matches the row's
    ''' FullName. Eligible M lines whose GUID is outside the pack are passed to
    ''' Fix_FileData_for_PackSet_V6_Based_On_GUID. The whole read repeats while the running count
    ''' Imported equals 1.
    ''' </summary>
    Public Sub Read_FileData_for_PackSet_V6_Based_On_GUID2()


        Dim FileData As New List(Of String)
        Dim Guids As List(Of String)
        Dim FileSeq As String
        Dim Imported As Integer = 0
        Dim CanImport As Boolean

        With New Common.SQL_Cls.SQL_Connectors(1)
            Guids = New List(Of String)
            Try

            Do

                ' Each pass starts from empty lists and an empty grid, so a repeated pass does not
                ' duplicate rows.
                Guids.Clear()
                FileData.Clear()

                Trigger_MedChange = False

                Form1.DGV_Med.Rows.Clear()
                Form1.DGV_Med.ClearSelection()
                Form1.DGV_Med.CurrentCell = Nothing

                CanImport = False

                If Common.OpenConnection2(.Conn, Common.History_DataBase, True, True) Then
                    ' DISTINCT keeps each pack GUID once, so a matching M line is added to the
                    ' grid only once in the loop over Guids.
                    .Cmd.CommandText = " SELECT DISTINCT MED_GUID FROM VFA_BLISTER T1, VFA_PAGES T2"
                    .Cmd.CommandText &= " WHERE T1.pack_guid = T2.pack_guid "
                    .Cmd.CommandText &= " and T1.PACK_GUID = @Pack_Guid"
                    .Cmd.Parameters.Clear()
                    .Cmd.Parameters.AddWithValue("@Pack_Guid", If(Single_Pack_Guid, ""))

                    .Rdr = .Cmd.ExecuteReader
                    Do While .Rdr.Read
                        Guids.Add(CType(.Rdr(0), String))
                    Loop
                    .Rdr.Close()

                    .Cmd.CommandText = " SELECT DATA, T2.File_Seq from hist_filedata_root t1, hist_filedata t2 "
                    .Cmd.CommandText &= " WHERE filename = @FileName"
                    .Cmd.CommandText &= " and t1.file_seq = t2.file_seq "
                    .Cmd.CommandText &= " ORDER BY SEQ"
                    .Cmd.Parameters.Clear()
                    ' SelectedRows(0) needs a selected patient row, and without one this line
                    ' throws before the reader runs.
                    .Cmd.Parameters.AddWithValue("@FileName", Convert.ToString(Form1.DGV_Patient.SelectedRows(0).Cells("FileName").Value))

                    .Rdr = .Cmd.ExecuteReader
                    Do While .Rdr.Read
                        FileData.Add(CType(.Rdr(0), String))
                        ' FileSeq ends up holding the File_Seq of the last row read, and that
                        ' value is passed to the fix routine.
                        FileSeq = .Rdr(1).ToString
                    Loop
                    .Rdr.Close()


                    .Conn.Close()
                End If

                Dim Temp_Line As String = ""
                Dim TmpMline As Common.Non_SQL.M_Line_Struc = Cmn_NonSQL.Reset_M_Line

                For i As Integer = 0 To FileData.Count - 1
                    ' Any exception while parsing or showing one line is swallowed, and that line
                    ' is skipped.
                    Try
                        Temp_Line = FileData(i)
                        If Temp_Line.Trim.Length > 0 Then
                            ' The leading record letter is removed before parsing, and the grid
                            ' stores the line without it.
                            If UCase(Temp_Line(0)) = "M" Then
                                Temp_Line = Temp_Line.Substring(1, Len(Temp_Line) - 1)
                                M_Line = Common.Read_M_Line(Temp_Line, Config.Std.Force_Db_Desc)

                                Dim Guid_Found As Boolean = False

                                For k As Integer = 0 To Guids.Count - 1
                                    If M_Line.Guid = Guids(k) And CanImport = True Then
                                        Guid_Found = True
                                        ' A line with the next SIG number for the same Rx name, Rx
                                        ' number and grouping is appended to the previous grid
                                        ' row, joined by "||". Example: SIG 1 and SIG 2 of one Rx
                                        ' become a single row "line1||line2".
                                        If M_Line.SIG_No = TmpMline.SIG_No + 1 And M_Line.RX_Name = TmpMline.RX_Name And M_Line.Rx_No = TmpMline.Rx_No And M_Line.Med_Grouping = TmpMline.Med_Grouping Then
                                            Form1.DGV_Med.Rows(Form1.DGV_Med.RowCount - 1).Cells("Mline").Value &= "||" & Temp_Line
                                            TmpMline = M_Line
                                        Else
                                            Form1.DGV_Med.Rows.Add(M_Line.RX_Name, Temp_Line, -1, Nothing, Get_Cassette_NO(M_Line.Rx_NDCNo))
                                            TmpMline = M_Line
                                        End If
                                    End If
                                Next

                                ' A line outside the pack is fixed only when its form is valid, it
                                ' is neither NOP nor profile-only, and its grouping matches the
                                ' current pack set.
                                If CanImport = True And Not Guid_Found And Cmn_NonSQL.Valid_Drug_Form(M_Line.RX_Form, Config.Common) And M_Line.Med_Grouping <> "NOP" And M_Line.Profile_Only <> "Y" And M_Line.Med_Grouping = Pack_Set_Grouping(Curr_Pack_Set) Then
                                    Dim PRN_Ok As Boolean = True
                                    ' PRN patient rows accept only intake codes that start with
                                    ' "PRN", and all other rows reject such codes.
                                    If Form1.DGV_Patient.SelectedRows(0).Cells("Lbl_Type").Value = "PRN" And Not M_Line.RX_Intake_Code.StartsWith("PRN") Then
                                        PRN_Ok = False
                                    ElseIf Form1.DGV_Patient.SelectedRows(0).Cells("Lbl_Type").Value <> "PRN" And M_Line.RX_Intake_Code.StartsWith("PRN") Then
                                        PRN_Ok = False
                                    End If
                                    If PRN_Ok Then
                                        Fix_FileData_for_PackSet_V6_Based_On_GUID(Form1.DGV_Patient.SelectedRows(0).Cells("FileName").Value.ToString, M_Line, FileSeq)
                                        ' Imported counts the lines handed to the fix routine,
                                        ' whether or not its update changed any row.
                                        Imported += 1
                                    End If
                                End If
                            ElseIf UCase(Temp_Line(0)) = "F" Then
                                F_Line = Common.Read_F_Line(Temp_Line, False, 7)
                                ' Each F line resets CanImport, so M lines after another patient's
                                ' F line are skipped until a matching F line appears.
                                CanImport = False
                                ' The F line name is built as "LAST, FIRST" in upper case and
                                ' compared with the trimmed, upper-cased FullName cell.
                                If (F_Line.LastName.ToUpper & ", " & F_Line.FirstName.ToUpper = Form1.DGV_Patient.SelectedRows(0).Cells("FullName").Value.Trim.ToUpper) Then
                                    CanImport = True
                                    Form1.start_print_date.Value = F_Line.FirstDay
                                    Form1.Num_Days.Text = F_Line.NbDays
                                    Set_Facility_Info(F_Line.Facility)

                                    'Take account of "Specific Config" line
                                    ' or an assigned facility line
                                    Load_Required_Config()

                                    Establish_Intake_Times()

                                End If
                            End If
                        End If
                    Catch ex As Exception

                    End Try
                Next

            Loop While Imported = 1
            ' Pack_filled is hidden when the selected pack set's text contains "Filled".
            If Form1.Pack_Set_CB.Text.Contains("Filled") Then
                Form1.Pack_filled.Visible = False
            Else
                Form1.Pack_filled.Visible = True
            End If

            Finally
                .Dispose()
            End Try
            FileData.Clear()

            Form1.DGV_Med.ClearSelection()
            Trigger_MedChange = True

        End With

    End Sub

    ''' <summary>
    ''' Fills DGV_Med from history medication records instead of file data. It collects the med
    ''' GUIDs of Single_Pack_Guid, builds M lines for them with Build_M_Line_From_Meds_HIST_Guid,
    ''' and then applies the given F line text for dates, facility and config. It returns False,
    ''' leaving the grid empty and the F line unread, only when the database opens and no M lines
    ''' are built.
    ''' </summary>
    Public Function Read_FileData_for_PackSet_V6_Based_On_GUID(ByVal F_Line_Txt As String) As Boolean

        With New Common.SQL_Cls.SQL_Connectors(1)
            Dim M_Line_Guids As New List(Of String)
            Dim M_lines As New List(Of String)
            Dim Read_File_From_Disk As Boolean = True

            Trigger_MedChange = False

            Form1.DGV_Med.Rows.Clear()
            Form1.DGV_Med.ClearSelection()
            Form1.DGV_Med.CurrentCell = Nothing

            Try
            If Common.OpenConnection2(.Conn, Common.History_DataBase, True, True) Then
                .Cmd.CommandText = " SELECT DISTINCT MED_GUID FROM VFA_BLISTER T1, VFA_PAGES T2"
                .Cmd.CommandText &= " WHERE T1.pack_guid = T2.pack_guid "
                .Cmd.CommandText &= " and T1.PACK_GUID = @Pack_Guid"
                .Cmd.Parameters.AddWithValue("@Pack_Guid", If(Single_Pack_Guid, ""))

                .Rdr = .Cmd.ExecuteReader
                Do While .Rdr.Read
                    M_Line_Guids.Add(CType(.Rdr(0), String))
                Loop
                .Rdr.Close()

                M_lines.AddRange(Common.Build_M_Line_From_Meds_HIST_Guid(M_Line_Guids, Common.History_DataBase, True))
                ' The merge below joins only neighbouring lines, so this string sort decides which
                ' SIG lines end up in one row.
                M_lines.Sort()
                If M_lines.Count = 0 Then
                    Read_File_From_Disk = False
                End If
                .Conn.Close()

            End If

            If Read_File_From_Disk Then

                Dim TmpMline As Common.Non_SQL.M_Line_Struc = Cmn_NonSQL.Reset_M_Line
                For i As Integer = 0 To M_lines.Count - 1
                    If M_lines(i).Trim.Length > 0 Then
                        ' Each line is parsed with False rather than Config.Std.Force_Db_Desc and
                        ' is stored without any leading character being stripped.
                        M_Line = Common.Read_M_Line(M_lines(i), False)
                        Try
                            ' Uses the same merge rule as the GUID2 reader: the next SIG number of
                            ' the same Rx joins the previous row with "||".
                            If M_Line.SIG_No = TmpMline.SIG_No + 1 And M_Line.RX_Name = TmpMline.RX_Name And
                                    M_Line.Rx_No = TmpMline.Rx_No And
                                    M_Line.Med_Grouping = TmpMline.Med_Grouping Then
                                Form1.DGV_Med.Rows(Form1.DGV_Med.RowCount - 1).Cells("Mline").Value &= "||" & M_lines(i)
                                TmpMline = M_Line
                            Else
                                ' Unlike the file-based reader, the F line text goes in the fourth
                                ' column.
                                Form1.DGV_Med.Rows.Add(M_Line.RX_Name, M_lines(i), -1, F_Line_Txt, Get_Cassette_NO(M_Line.Rx_NDCNo))
                                TmpMline = M_Line
                            End If
                        Catch ex As Exception

                        End Try
                    End If
                Next

                ' The F line is applied after the rows are added, in the same order as in the
                ' GUID2 reader: facility, then config, then intake times.
                F_Line = Common.Read_F_Line(F_Line_Txt, False, 7)
                Form1.start_print_date.Value = F_Line.FirstDay
                Form1.Num_Days.Text = F_Line.NbDays
                Set_Facility_Info(F_Line.Facility)

                'Take account of "Specific Config" line
                ' or an assigned facility line
                Load_Required_Config()

                Establish_Intake_Times()

                If Form1.Pack_Set_CB.Text.Contains("Filled") Then
                    Form1.Pack_filled.Visible = False
                Else
                    Form1.Pack_filled.Visible = True
                End If

                Form1.DGV_Med.ClearSelection()
                Trigger_MedChange = True
            End If
            Finally
                .Dispose()
            End Try

            Return Read_File_From_Disk
        End With

    End Function

    ''' <summary>
    ''' Finds the med GUIDs recorded under FileNo's pack pages whose drug name, Rx number and NDC
    ''' equal those of M_Line. It then replaces M_Line.Guid with each found GUID inside the file
    ''' data rows of File_Seq. REPLACE works on the whole DATA text, so every occurrence of the old
    ''' GUID in a matching row changes.
    ''' </summary>
    Public Function Fix_FileData_for_PackSet_V6_Based_On_GUID(ByVal FileNo As String, ByVal M_Line As Common.Non_SQL.M_Line_Struc, ByVal File_Seq As String) As Boolean

        With New Common.SQL_Cls.SQL_Connectors(1)
            Dim Matching_Guids As New List(Of String)
            Dim Imported_Rows As Integer = 0

            Try
            If Common.OpenConnection2(.Conn, Common.History_DataBase, True, True) Then

                .Cmd.CommandText = " select DRUG_NAME, RX_NO, NDC_NO, MED_GUID from vfa_pages t1, vfa_blister t2, hist_meds t3 where fileno = @FileNo"
                .Cmd.CommandText &= " and t1.pack_guid = t2.pack_guid"
                .Cmd.CommandText &= " and med_guid = t3.guid"
                .Cmd.Parameters.AddWithValue("@FileNo", CLng(FileNo))

                .Rdr = .Cmd.ExecuteReader
                Do While .Rdr.Read
                    ' Values are compared as plain strings, so case and spaces must match exactly.
                    If CType(.Rdr(0).ToString, String) = M_Line.RX_Name And CType(.Rdr(1).ToString, String) = M_Line.Rx_No And
                        CType(.Rdr(2).ToString, String) = M_Line.Rx_NDCNo Then
                        Matching_Guids.Add(CType(.Rdr(3).ToString, String))
                    End If
                Loop
                .Rdr.Close()

                For i As Integer = 0 To Matching_Guids.Count - 1
                    .Cmd.CommandText = " UPDATE hist_filedata SET DATA = REPLACE(DATA,@Old_Guid,@New_Guid)"
                    .Cmd.CommandText &= " WHERE file_seq = @File_Seq"
                    .Cmd.CommandText &= " and DATA like '%' || @Old_Guid || '%'"
                    ' The parameters are cleared because the @FileNo parameter from the select is
                    ' still attached to the command.
                    .Cmd.Parameters.Clear()
                    .Cmd.Parameters.AddWithValue("@Old_Guid", If(M_Line.Guid, ""))
                    .Cmd.Parameters.AddWithValue("@New_Guid", Matching_Guids(i))
                    .Cmd.Parameters.AddWithValue("@File_Seq", CLng(File_Seq))
                    ' Imported_Rows keeps only the count from the last UPDATE in the loop, and
                    ' that count alone decides the return value.
                    Imported_Rows = .Cmd.ExecuteNonQuery()
                Next


                .Conn.Close()

            End If
            Finally
                .Dispose()
            End Try

            Return Imported_Rows > 0

        End With


    End Function

    ''' <summary>
    ''' Takes the intake code of the HIST_SOFTFILE line for Tstamp that contains Guid and merges it
    ''' with Orig_Int_Code slot by slot. Each of the four ";"-separated slots keeps the original
    ''' value where both codes are non-"0" and becomes "0" otherwise. Example: softfile "1;0;2;1"
    ''' with original "2;1;0;1" gives "2;0;0;1".
    ''' </summary>
    Public Function Get_SoftFile_Intake_Code(ByVal Guid As String, ByVal Tstamp As String, ByVal Orig_Int_Code As String) As String

        Dim H_line As String = ""
        Dim Temp_Line_Struc As Common.Non_SQL.M_Line_Struc = Cmn_NonSQL.Reset_M_Line
        Dim Result As String = ""

        With New Common.SQL_Cls.SQL_Connectors(1)
            Try
            If Common.OpenConnection2(.Conn, Common.History_DataBase, True, True) Then
                .Cmd.CommandText = "SELECT LINE FROM HIST_SOFTFILE WHERE CALL_TSTAMP = @Tstamp AND LINE LIKE '%' || @Guid || '%'"
                .Cmd.Parameters.AddWithValue("@Tstamp", If(Tstamp, ""))
                .Cmd.Parameters.AddWithValue("@Guid", If(Guid, ""))
                .Rdr = .Cmd.ExecuteReader
                ' Only the first matching line is used.
                If .Rdr.Read Then H_line = .Rdr(0).ToString
                .Rdr.Close()

                Dim HIC_Elmts As String() = Split(Common.Read_M_Line(H_line, False).RX_Intake_Code, ";")
                Dim OIC_Elmts As String() = Split(Orig_Int_Code, ";")

                ' When either code does not split into exactly four slots, Result stays empty.
                If HIC_Elmts.Length = 4 And OIC_Elmts.Length = 4 Then
                    For i As Integer = 0 To 3
                        If HIC_Elmts(i) <> "0" And OIC_Elmts(i) <> "0" Then
                            Result &= OIC_Elmts(i) & ";"
                        Else
                            Result &= "0" & ";"
                        End If
                    Next
                    ' Removes the separator added after the fourth slot.
                    Result = Result.TrimEnd(";")
                End If

                .Conn.Close()
            End If
            Finally
                .Dispose()
            End Try

        End With

        Return Result

    End Function

 End Module
