Imports System.Data.SQLite

' The routines that Visual Fill Board calls and that stand only in the DorreVik Interface's Main_Module
' (019_Zentaza), fitted to this program's grids: the patient list is loaded by the background reader
' (GetDataAsync, Load_Data, Finished_Loading_Data), the med grid has no cassette column.
Partial Module Main_Module

    ''' <summary>
    ''' Shows Data_Loading and reads the printed patients on BGW. Rows come back through Data_Ready
    ''' (Load_Data) and are put in DGV_Patient by Finished_Loading_Data, which also attaches the
    ''' selection handler again and sets the fields for the result. Returns True once the load is
    ''' started.
    ''' </summary>
    Public Function Load_History_Patient() As Boolean
        RemoveHandler Form1.DGV_Patient.SelectionChanged, AddressOf Hist_Patient_Selection_Changed
        Form1.Pack_Set_CB.Items.Clear()
        RemoveHandler Data_Ready, AddressOf Load_Data
        AddHandler Data_Ready, AddressOf Load_Data
        If Not Data_Loading.Visible Then Data_Loading.Show(Form1)
        BGW = New System.ComponentModel.BackgroundWorker
        AddHandler BGW.DoWork, Sub(s, e) GetDataAsync()
        AddHandler BGW.RunWorkerCompleted, Sub(s, e) Finished_Loading_Data()
        BGW.RunWorkerAsync()
        Return True
    End Function

    Public Sub Sort_Patient_Grid()

        ' Patient_Sort names a grid column. When it is empty, the query's newest-first order
        ' stands. "A" sorts ascending and any other value descending.
        If Patient_Sort.Trim.Length > 0 Then
            If Patient_Sort_Order = "A" Then
                Form1.DGV_Patient.Sort(Form1.DGV_Patient.Columns(Patient_Sort), System.ComponentModel.ListSortDirection.Ascending)
            Else
                Form1.DGV_Patient.Sort(Form1.DGV_Patient.Columns(Patient_Sort), System.ComponentModel.ListSortDirection.Descending)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Colours rows read by GetDataAsync before they are in the grid (cells by index: 0 FullName,
    ''' 4 FileName, 6 Universal, 7 Lbl_Type, 9 BirthDate).
    ''' </summary>
    Public Sub Set_Patient_Color(ByVal Rows As List(Of DataGridViewRow))
        For Each Row As DataGridViewRow In Rows
            Set_Row_Color(Row, Row.Cells(4).Value, Row.Cells(0).Value, Row.Cells(7).Value, Row.Cells(9).Value, Row.Cells(6).Value)
        Next
    End Sub

    Public Sub Set_Single_Patient_Color(ByVal FileName As String, ByVal FullName As String, ByVal LblType As Object, ByVal BirthDate As Object, ByVal RowIndex As Integer, ByVal Universal As Object)
        Set_Row_Color(Form1.DGV_Patient.Rows(RowIndex), FileName, FullName, LblType, BirthDate, Universal)
    End Sub

    ''' <summary>
    ''' Counts the patient's VFA pages and the filled ones. Rows without a Universal version are
    ''' older printouts with no pages (grey), as are rows whose pages are not found; all filled is
    ''' green, some filled light green, PRN yellow. With PTL_Filled = 3 filled rows are hidden.
    ''' </summary>
    Private Sub Set_Row_Color(ByVal Row As DataGridViewRow, ByVal Fileno As Object, ByVal PatientName As Object, ByVal Label_Type As Object, ByVal Patient_Birth As Object, ByVal Universal As Object)

        Dim Todo As Integer = -1
        Dim Filled As Integer = 0
        Dim Row_Color As Color

        If If(Universal, "").ToString.Trim.Length > 0 Then
            With New Common.SQL_Cls.SQL_Connectors(1)
                If Common.OpenConnection2(.Conn, Common.History_DataBase, True, True) Then
                    .Cmd.Parameters.AddWithValue("@Fileno", CLng(Fileno))
                    .Cmd.Parameters.AddWithValue("@Name", If(PatientName, "").ToString)
                    .Cmd.Parameters.AddWithValue("@Birth", If(Patient_Birth, "").ToString)
                    .Cmd.Parameters.AddWithValue("@Label_Type", If(Label_Type, "").ToString)

                    .Cmd.CommandText = " SELECT COUNT(*), SUM(CASE WHEN FILLED = 'Y' THEN 1 ELSE 0 END)"
                    .Cmd.CommandText &= " FROM VFA_PAGES T1, HISTORY T2 "
                    .Cmd.CommandText &= " where T1.FILENO = T2.FILENAME AND "
                    .Cmd.CommandText &= " T1.FILENO = @Fileno"
                    .Cmd.CommandText &= " AND T2.NAME = @Name"
                    .Cmd.CommandText &= " AND BIRTHDATE = @Birth"
                    .Cmd.CommandText &= " AND T2.LABEL_TYPE = @Label_Type"
                    .Cmd.CommandText &= " And T2.CALL_TSTMP = T1.TSTAMP"
                    .Rdr = .Cmd.ExecuteReader
                    If .Rdr.Read Then
                        Todo = CInt(.Rdr(0))
                        If Not IsDBNull(.Rdr(1)) Then Filled = CInt(.Rdr(1))
                    End If
                    .Rdr.Close()
                    .Conn.Close()
                End If
                .Dispose()
            End With
        End If

        Row.Cells(8).Value = If(Todo < 0, "", Todo.ToString)
        If Todo <= 0 Then
            Row_Color = Color.LightGray
        ElseIf Todo = Filled Then
            Row_Color = Color.LimeGreen
        ElseIf Filled > 0 Then
            Row_Color = Partially_Filled
            Row.Cells(8).Value = "Filled: " & Filled.ToString & " /" & Todo.ToString
        ElseIf If(Label_Type, "").ToString = "PRN" Then
            Row_Color = Color.Yellow
        Else
            Row_Color = Color.White
        End If

        Row.Visible = Not (Config.Common.PTL_Filled = 3 And Row_Color = Color.LimeGreen)
        For i As Integer = 0 To Row.Cells.Count - 1
            Row.Cells(i).Style.BackColor = Row_Color
        Next

    End Sub

    Public Function Get_Imprint(ByVal NDC As String) As String

        ' "" is returned when the connection fails or the NDC has no row.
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

    Public Sub Load_Required_Config()

        Dim Selected_config As String = "-- Standard --"

        ' Priority order: the patient's specific config, then the facility config, then Standard.
        If Not F_Line.Specific_Config Is Nothing AndAlso Not F_Line.Specific_Config.ToUpper = "-- Standard --".ToUpper Then
            Selected_config = F_Line.Specific_Config.Trim
        ElseIf Facility_No >= 0 AndAlso Not Facil_Config Is Nothing AndAlso Not Facil_Config.ToUpper = "-- Standard --".ToUpper Then
            Selected_config = Facil_Config.Trim
        End If

        If Selected_config.ToUpper = "-- Standard --".ToUpper Then
            ' Standard is always entry 0 of Full_Config.Std.
            Config.Std = Full_Config.Std(0)
        Else
            For i As Integer = 0 To Full_Config.Std.Count - 1
                If Full_Config.Std(i).Config_Name.Trim.ToUpper = Selected_config.Trim.ToUpper Then
                    Config.Std = Full_Config.Std(i)
                End If
            Next
        End If

    End Sub

    Public Sub Set_Facility_Info(ByVal Facility As String)

        Facility_No = -1

        For i As Integer = 0 To Config.Common.Facilities.Count - 1
            ' The first facility whose ID matches after trimming, ignoring case, is used.
            If Config.Common.Facilities(i).Facility_ID.ToUpper.Trim = Facility.ToUpper.Trim Then
                Facility_No = i
                Exit For
            End If
        Next

        If Facility_No >= 0 Then
            Facil_Intake = Config.Common.Facilities(Facility_No).Facility_Intake
            Facil_Config = Config.Common.Facilities(Facility_No).Facility_Config
        ElseIf Facility = "Preview Facility" Then
            Facility_No = 999
        Else
            Facil_Config = "-- Standard --"
        End If

    End Sub

    ''' <summary>
    ''' Builds DGV_Med from the stored print file (hist_filedata) when the meds history has no
    ''' lines for the pack set. Lines whose GUID is not on the pack but that belong to it are
    ''' repaired by Fix_FileData_for_PackSet_V6_Based_On_GUID, and the file is read again.
    ''' </summary>
    Public Sub Read_FileData_for_PackSet_V6_Based_On_GUID2()

        Dim FileData As New List(Of String)
        Dim Guids As New List(Of String)
        Dim FileSeq As String = ""
        Dim Imported As Integer = 0
        Dim CanImport As Boolean
        Dim Set_Guids() As String = Pack_Set_Guids(Curr_Pack_Set).Replace("'", "").Split(","c)

        With New Common.SQL_Cls.SQL_Connectors(1)
            Do
                Guids.Clear()
                FileData.Clear()
                Trigger_MedChange = False
                Form1.DGV_Med.Rows.Clear()
                Form1.DGV_Med.ClearSelection()
                Form1.DGV_Med.CurrentCell = Nothing
                CanImport = False

                If Common.OpenConnection2(.Conn, Common.History_DataBase, True, True) Then
                    .Cmd.Parameters.Clear()
                    .Cmd.CommandText = " SELECT DISTINCT MED_GUID FROM VFA_BLISTER T1, VFA_PAGES T2"
                    .Cmd.CommandText &= " WHERE T1.pack_guid = T2.pack_guid "
                    .Cmd.CommandText &= " and T1.PACK_GUID IN (" & String.Join(",", Set_Guids.Select(Function(G, Ix) "@G" & Ix.ToString)) & ")"
                    For Ix As Integer = 0 To Set_Guids.Length - 1
                        .Cmd.Parameters.AddWithValue("@G" & Ix.ToString, Set_Guids(Ix).Trim)
                    Next
                    .Rdr = .Cmd.ExecuteReader
                    Do While .Rdr.Read
                        Guids.Add(.Rdr(0).ToString)
                    Loop
                    .Rdr.Close()

                    .Cmd.CommandText = " SELECT DATA, T2.File_Seq from hist_filedata_root t1, hist_filedata t2 "
                    .Cmd.CommandText &= " WHERE filename = @FileName"
                    .Cmd.CommandText &= " and t1.file_seq = t2.file_seq "
                    .Cmd.CommandText &= " ORDER BY SEQ"
                    .Cmd.Parameters.Clear()
                    .Cmd.Parameters.AddWithValue("@FileName", Convert.ToString(Form1.DGV_Patient.SelectedRows(0).Cells("FileName").Value))
                    .Rdr = .Cmd.ExecuteReader
                    Do While .Rdr.Read
                        FileData.Add(.Rdr(0).ToString)
                        FileSeq = .Rdr(1).ToString
                    Loop
                    .Rdr.Close()
                    .Conn.Close()
                End If

                Dim Temp_Line As String = ""
                Dim TmpMline As Common.Non_SQL.M_Line_Struc = Cmn_NonSQL.Reset_M_Line

                For i As Integer = 0 To FileData.Count - 1
                    ' An error on one line is swallowed so that the remaining lines are still read.
                    Try
                        Temp_Line = FileData(i)
                        If Temp_Line.Trim.Length > 0 Then
                            If UCase(Temp_Line(0)) = "M" Then
                                Temp_Line = Temp_Line.Substring(1, Len(Temp_Line) - 1)
                                M_Line = Common.Read_M_Line(Temp_Line, Config.Std.Force_Db_Desc)
                                Dim Guid_Found As Boolean = False
                                If CanImport And Guids.Contains(M_Line.Guid) Then
                                    Guid_Found = True
                                    ' The next SIG line of the same drug, Rx number and grouping joins
                                    ' the previous row after "||".
                                    If M_Line.SIG_No = TmpMline.SIG_No + 1 And M_Line.RX_Name = TmpMline.RX_Name And M_Line.Rx_No = TmpMline.Rx_No And M_Line.Med_Grouping = TmpMline.Med_Grouping Then
                                        Form1.DGV_Med.Rows(Form1.DGV_Med.RowCount - 1).Cells("Mline").Value &= "||" & Temp_Line
                                    Else
                                        Form1.DGV_Med.Rows.Add({M_Line.RX_Name, Temp_Line, -1, Nothing, ""})
                                    End If
                                    TmpMline = M_Line
                                End If

                                If CanImport = True And Not Guid_Found And Cmn_NonSQL.Valid_Drug_Form(M_Line.RX_Form, Config.Common) And M_Line.Med_Grouping <> "NOP" And M_Line.Profile_Only <> "Y" And M_Line.Med_Grouping = Pack_Set_Grouping(Curr_Pack_Set) Then
                                    ' PRN intake codes go only to PRN rows, all other codes only to
                                    ' non-PRN rows.
                                    If (Form1.DGV_Patient.SelectedRows(0).Cells("Lbl_Type").Value = "PRN") = M_Line.RX_Intake_Code.StartsWith("PRN") Then
                                        Fix_FileData_for_PackSet_V6_Based_On_GUID(Form1.DGV_Patient.SelectedRows(0).Cells("FileName").Value.ToString, M_Line, FileSeq)
                                        Imported += 1
                                    End If
                                End If
                            ElseIf UCase(Temp_Line(0)) = "F" Then
                                F_Line = Common.Read_F_Line(Temp_Line, False, 7)
                                ' M lines count only after an F line naming the selected patient.
                                CanImport = (F_Line.LastName.ToUpper & ", " & F_Line.FirstName.ToUpper = Form1.DGV_Patient.SelectedRows(0).Cells("FullName").Value.Trim.ToUpper)
                                If CanImport Then
                                    Form1.start_print_date.Value = F_Line.FirstDay
                                    Form1.Num_Days.Text = F_Line.NbDays
                                    Set_Facility_Info(F_Line.Facility)
                                    Load_Required_Config()
                                    Establish_Intake_Times()
                                End If
                            End If
                        End If
                    Catch ex As Exception
                    End Try
                Next

            Loop While Imported = 1

            Form1.Pack_filled.Visible = Not Form1.Pack_Set_CB.Text.Contains("Filled")
            .Dispose()
            Form1.DGV_Med.ClearSelection()
            Trigger_MedChange = True
        End With

    End Sub

End Module
