' Loads a patient's VFA pack history from the history database into Form1 and rewrites stored file
' data. Read_VFA_Pack_Data splits a file's pages into pack sets and fills Pack_Set_Guids and
' Pack_Set_Grouping. Read_FileData_for_PackSet_V6_Based_On_GUID and Read_VFAData_Detail then index
' Pack_Set_Guids by Curr_Pack_Set, so they need the pack sets read first and Curr_Pack_Set in
' range. Each method opens its own SQL_Connectors(1) connection, closes it when the open
' succeeded, and disposes it on exit. Results go to Form1 controls, the shared VFA_DATA list, or
' the return value.
Imports Common

Partial Module Main_Module

    ''' <summary>
    ''' Fills DGV_Med with the medication lines of the current pack set and loads the date,
    ''' facility, configuration and intake times from the F line text. Returns False, leaving the
    ''' grid empty, when the connection fails or no M line is built.
    ''' </summary>
    Function Read_FileData_for_PackSet_V6_Based_On_GUID(ByVal F_Line_Txt As String) As Boolean
        Dim Inst As New SQL_Cls.SQL_Connectors(1)
        Dim Photo_Info As New Photo_Info_Struc
        Dim M_Lines_List As New List(Of String)
        Dim Guid_List As New List(Of String)
        Dim Get_Out As Boolean = True
        Photo_Info.General_Photo = My.Resources.No_Image
        Photo_Info.General_Photo.Tag = ""
        ' Trigger_MedChange is set back to True only at the end of the success branch, so it stays
        ' False after a False return.
        Trigger_MedChange = False
        Form1.DGV_Med.Rows.Clear()
        Form1.DGV_Med.ClearSelection()
        Form1.DGV_Med.CurrentCell = Nothing
        If Common.OpenConnection2(Inst.Conn, Common.History_DataBase, True, True) Then

            Inst.Cmd.CommandText = " SELECT DISTINCT MED_GUID FROM VFA_BLISTER T1, VFA_PAGES T2"
            Inst.Cmd.CommandText &= " WHERE T1.pack_guid = T2.pack_guid "
            ' Each Pack_Set_Guids entry is already a quoted, comma-separated list such as
            ' 'g1','g2', built by Read_VFA_Pack_Data, so it is pasted straight into the IN clause.
            Inst.Cmd.CommandText &= " and T1.PACK_GUID IN (" & Pack_Set_Guids(Curr_Pack_Set) & ")"

            Inst.Rdr = Inst.Cmd.ExecuteReader()
            While Inst.Rdr.Read
                Guid_List.Add(Inst.Rdr(0))
            End While
            Inst.Rdr.Close()

            M_Lines_List.AddRange(Common.Build_M_Line_From_Meds_HIST_Guid(Guid_List, Common.History_DataBase, True))
            ' The merge loop below compares each line only with the line just before it, so the
            ' grouping it produces depends on this sorted order.
            M_Lines_List.Sort()
            If M_Lines_List.Count = 0 Then
                Get_Out = False
            End If
            Inst.Conn.Close()
        Else
            Get_Out = False
        End If
        If Get_Out Then
            Dim Prev_M_Line As Common.Non_SQL.M_Line_Struc = Cmn_NonSQL.Reset_M_Line
            For I As Integer = 0 To M_Lines_List.Count - 1
                If M_Lines_List(I).Trim.Length > 0 Then
                    M_Line = Common.Read_M_Line(M_Lines_List(I), False)
                    Try
                        ' Consecutive lines with the same RX_Name, Rx_No and Med_Grouping and a
                        ' SIG_No one higher join the previous row. For example, SIG 1, 2 and 3 of
                        ' one prescription give a single row whose Mline cell is l1||l2||l3, while
                        ' SIG 1 followed by SIG 3 gives two rows.
                        If M_Line.SIG_No = Prev_M_Line.SIG_No + 1 And M_Line.RX_Name = Prev_M_Line.RX_Name And M_Line.Rx_No = Prev_M_Line.Rx_No And M_Line.Med_Grouping = Prev_M_Line.Med_Grouping Then
                            Form1.DGV_Med.Rows(Form1.DGV_Med.RowCount - 1).Cells("Mline").Value &= "||" & M_Lines_List(I)
                            Prev_M_Line = M_Line
                        Else

                            ' Every new row keeps the raw M line text in its second cell, and
                            ' later merged lines are appended to that text.
                            Form1.DGV_Med.Rows.Add({M_Line.RX_Name, M_Lines_List(I), -1, Nothing, ""})
                            Prev_M_Line = M_Line
                        End If

                    Catch ex As Exception

                    End Try
                End If
            Next

            ' The F line is read only after the grid is filled, and its FirstDay and NbDays drive
            ' the print start date and day count controls.
            F_Line = Common.Read_F_Line(F_Line_Txt, False, 7)
            Form1.start_print_date.Value = F_Line.FirstDay
            Form1.Num_Days.Text = F_Line.NbDays
            Set_Facility_Info(F_Line.Facility)
            Load_Required_Config()
            Establish_Intake_Times()

            Set_Med_Filled_Values(Pack_Set_Guids(Curr_Pack_Set), 0)

            If Config.Common.PTL_Photo > 0 And Stats_Abbrev = "VFA" Then
                ' The quotes are stripped and the first GUID is kept. For example, 'a1','b2'
                ' becomes a1,b2, which splits to a1.
                Single_Pack_Guid = Split(Pack_Set_Guids(Curr_Pack_Set).Replace("'", ""), ",")(0)
                Reset_Med_Colors_For_Photos()
            End If

            ' The Filled marker comes from the combo text that Read_VFA_Pack_Data builds, so an
            ' already filled pack set hides Pack_filled.
            If Form1.Pack_Set_CB.Text.Contains("Filled") Then
                Form1.Pack_filled.Visible = False
            Else
                Form1.Pack_filled.Visible = True
            End If
            Form1.DGV_Med.ClearSelection()

            Trigger_MedChange = True
        End If
        Inst.Dispose()
        Return Get_Out
    End Function
    ''' <summary>
    ''' Finds the MED_GUIDs on the file's VFA pages whose drug name, Rx number and NDC equal those
    ''' of M_Line. It then replaces M_Line.Guid with each of them inside the DATA of the
    ''' hist_filedata rows for File_Seq.
    ''' </summary>
    Function Fix_FileData_for_PackSet_V6_Based_On_GUID(ByVal FileNo As String, ByVal M_Line As Common.Non_SQL.M_Line_Struc, ByVal File_Seq As String) As Boolean
        Dim Inst As New SQL_Cls.SQL_Connectors(1)
        Dim Guid_List As New List(Of String)
        Dim Updated As Integer = 0
        If Common.OpenConnection2(Inst.Conn, Common.History_DataBase, True, True) Then
            Inst.Cmd.CommandText = " select DRUG_NAME, RX_NO, NDC_NO, MED_GUID from vfa_pages t1, vfa_blister t2, hist_meds t3 where fileno = @FileNo"
            Inst.Cmd.CommandText &= " and t1.pack_guid = t2.pack_guid"
            Inst.Cmd.CommandText &= " and med_guid = t3.guid"
            Inst.Cmd.Parameters.Clear()
            Inst.Cmd.Parameters.AddWithValue("@FileNo", Sql_Number_Value(FileNo))

            Inst.Rdr = Inst.Cmd.ExecuteReader()
            While Inst.Rdr.Read
                ' The match is done in code with exact, case-sensitive string equality on the
                ' three fields, not in the SQL.
                If Inst.Rdr(0).ToString = M_Line.RX_Name And Inst.Rdr(1).ToString = M_Line.Rx_No And Inst.Rdr(2).ToString = M_Line.Rx_NDCNo Then
                    Guid_List.Add(Inst.Rdr(3).ToString)
                End If
            End While
            Inst.Rdr.Close()

            ' The LIKE filter picks only rows that still contain the old GUID. Once an earlier
            ' iteration has replaced it, later iterations change only rows where it remains.
            For I As Integer = 0 To Guid_List.Count - 1
                Inst.Cmd.CommandText = " UPDATE hist_filedata SET DATA = REPLACE(DATA,'" & Replace(M_Line.Guid, "'", "''") & "','" & Replace(Guid_List(I), "'", "''") & "')"
                Inst.Cmd.CommandText &= " WHERE file_seq = @File_Seq"
                Inst.Cmd.CommandText &= " and DATA like '%" & Replace(M_Line.Guid, "'", "''") & "%'"
                Inst.Cmd.Parameters.Clear()
                Inst.Cmd.Parameters.AddWithValue("@File_Seq", Sql_Number_Value(File_Seq))
                Updated += Inst.Cmd.ExecuteNonQuery()
            Next
            Inst.Conn.Close()
        End If

        Inst.Dispose()
        ' Updated holds the total row count of all UPDATEs. It stays 0 when no GUID matched or
        ' the connection failed.
        Return Updated > 0
    End Function

    ''' <summary>
    ''' Converts text to the value passed as a numeric SQL parameter. Nothing gives DBNull, and
    ''' trimmed text is tried as a Long and then as a Double using the invariant culture. For
    ''' example, " 42 " gives 42L, "3.5" gives 3.5, and "12a" is returned unchanged as a string.
    ''' </summary>
    Private Function Sql_Number_Value(ByVal Value As String) As Object
        If Value Is Nothing Then Return DBNull.Value
        Dim L As Long
        If Long.TryParse(Value.Trim, Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture, L) Then Return L
        Dim D As Double
        If Double.TryParse(Value.Trim, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, D) Then Return D
        Return Value
    End Function

    ''' <summary>
    ''' Builds a four-slot intake code from Orig_Int_Code. A slot keeps its original value only when
    ''' the matching soft file line also has a non-"0" value there. It returns an empty string when
    ''' the connection fails or either code does not split into exactly four parts.
    ''' </summary>
    Function Get_SoftFile_Intake_Code(ByVal Guid As String, ByVal Tstamp As String, ByVal Orig_Int_Code As String) As String
        Dim Inst As New SQL_Cls.SQL_Connectors(1)
        Dim New_Line As String = ""
        Dim M_Line As Common.Non_SQL.M_Line_Struc = Cmn_NonSQL.Reset_M_Line()
        Dim Matched_Intake As String = ""
        If Common.OpenConnection2(Inst.Conn, Common.History_DataBase, True, True) Then
            ' Only the first line for this timestamp that contains the GUID anywhere in its text
            ' is used.
            Inst.Cmd.CommandText = "SELECT LINE FROM HIST_SOFTFILE WHERE CALL_TSTAMP = '" & Replace(Tstamp, "'", "''") & "' AND LINE LIKE '%" & Replace(Guid, "'", "''") & "%'"
            Inst.Rdr = Inst.Cmd.ExecuteReader()
            If Inst.Rdr.Read Then
                New_Line = Inst.Rdr(0).ToString
            End If
            Inst.Rdr.Close()

            Dim New_Intake() As String = Split(Common.Read_M_Line(New_Line, False).RX_Intake_Code, ";")
            Dim Orig_Intake() As String = Split(Orig_Int_Code, ";")

            ' For example, new 1;0;1;1 and original 2;1;0;1 give 2;0;0;1. A slot survives only
            ' where both codes are non-zero.
            If New_Intake.Length = 4 And Orig_Intake.Length = 4 Then
                For I As Integer = 0 To 3
                    If New_Intake(I) <> "0" And Orig_Intake(I) <> "0" Then
                        Matched_Intake &= Orig_Intake(I) & ";"
                    Else
                        Matched_Intake &= "0;"
                    End If
                Next
                Matched_Intake = Matched_Intake.TrimEnd(";"c)
            End If

            Inst.Conn.Close()
        End If

        Inst.Dispose()
        Return Matched_Intake
    End Function
    ''' <summary>
    ''' Shows the cell count for the soft file call timestamp, and its print detail text only when
    ''' V6_Mode is off. Only the first matching row is used, and the labels stay unchanged when none
    ''' matches.
    ''' </summary>
    Sub Read_SoftFile_Detail(Tstamp As String)
        Dim Inst As New SQL_Cls.SQL_Connectors(1)
        If Common.OpenConnection2(Inst.Conn, Common.History_DataBase, True, True) Then
            Inst.Cmd.CommandText = "SELECT NB_CELLS, PRINT_DETAIL FROM HIST_SOFTFILE_DETAIL WHERE CALL_TSTAMP = '" & Replace(Tstamp, "'", "''") & "'"
            Inst.Rdr = Inst.Cmd.ExecuteReader()
            If Inst.Rdr.Read Then
                Form1.Hist_Nb_Cells.Text = Inst.Rdr(0).ToString
                If V6_Mode = False Then
                    Form1.Hist_Print_Detail.Text = Inst.Rdr(1).ToString
                End If
            End If
            Inst.Rdr.Close()
            Inst.Conn.Close()
        End If
        Inst.Dispose()
    End Sub
    ''' <summary>
    ''' Returns the total PRN cells stored for a timestamp and drug. The drug name is compared
    ''' trimmed and uppercased on both sides.
    ''' </summary>
    Function Read_PRN_Total_Cells(ByVal Tstamp As String, ByVal DrugName As String) As Integer
        Dim Inst As New SQL_Cls.SQL_Connectors(1)
        Dim Diviser As Integer = 28
        If Config.Std.Label_32_Days Then Diviser = 32

        If Common.OpenConnection2(Inst.Conn, Common.History_DataBase, True, True) Then
            Inst.Cmd.CommandText = "SELECT COALESCE(SUM(PRN_NB_CELLS),0) FROM HIST_DETAIL WHERE CALL_TSTMP = '" & Replace(Tstamp, "'", "''")
            Inst.Cmd.CommandText &= "' AND UPPER(LTRIM(RTRIM(PRN_DRUG_NAME))) = '" & DrugName.ToUpper.Trim.Replace("'", "''") & "'"


            ' Once connected, the query result replaces the 28 or 32 default, and COALESCE makes
            ' it 0 when no row matches. The default is returned only when the connection cannot be
            ' opened.
            Diviser = Inst.Cmd.ExecuteScalar
            Inst.Conn.Close()
        End If
        Inst.Dispose()
        Return Diviser
    End Function
    ''' <summary>
    ''' Groups the file's pages by PACK_INFO in page order and cuts each group into sets of at most
    ''' four pages. Each set adds one combo entry, one quoted GUID list to Pack_Set_Guids and one
    ''' grouping code to Pack_Set_Grouping at the same index. For example, Standard pages 1 to 6
    ''' give "Standard - Pages 1 to 4" and "Standard - Pages 5 to 6", both with code STD.
    ''' </summary>
    Sub Read_VFA_Pack_Data(ByVal Fileno As String, ByVal Patient_Name As String, ByVal Patient_Birth As String, ByVal Label_Type As String)
        Dim Inst As New SQL_Cls.SQL_Connectors(1)
        Dim Start_RW As Integer = -1
        Dim Last_RW As Integer = -1
        Dim Curr_PK As String = "ZZ"
        Dim PK As String = "ZZ"
        Dim ct As Integer = 0
        Dim Data As String = ""
        Dim Filled As String
        ' Pack_Set_CB is not cleared here, so the Count = 1 test further down relies on the combo
        ' being empty on entry.
        Pack_Set_Guids.Clear()
        Pack_Set_Grouping.Clear()

        If Common.OpenConnection2(Inst.Conn, Common.History_DataBase, True, True) Then
            Inst.Cmd.CommandText = " SELECT PACK_GUID, PACK_INFO, PAGENO, FILLED"
            Inst.Cmd.CommandText &= " FROM VFA_PAGES T1, HISTORY T2 "
            Inst.Cmd.CommandText &= " where T1.FILENO = T2.FILENAME AND "
            Inst.Cmd.CommandText &= " T1.FILENO = @Fileno"
            Inst.Cmd.CommandText &= " AND T2.NAME = '" & Patient_Name.Replace("'", "''") & "'"
            Inst.Cmd.CommandText &= " AND BIRTHDATE = '" & Replace(Patient_Birth, "'", "''") & "'"
            Inst.Cmd.CommandText &= " AND T2.LABEL_TYPE = '" & Replace(Label_Type, "'", "''") & "'"
            Inst.Cmd.CommandText &= " And T2.CALL_TSTMP = T1.TSTAMP"
            Inst.Cmd.CommandText &= " ORDER BY PACK_INFO, PAGENO"
            Inst.Cmd.Parameters.Clear()
            Inst.Cmd.Parameters.AddWithValue("@Fileno", Sql_Number_Value(Fileno))

            Inst.Rdr = Inst.Cmd.ExecuteReader()
            Dim Last_Filled As String = "N"
            If Inst.Rdr.HasRows = False Then
                Form1.Pack_Set_CB.Items.Add("All Packs")
            End If
            While Inst.Rdr.Read
                PK = Inst.Rdr(1)
                ' A blank PACK_INFO is treated as Standard, and Curr_PK gets the same rule, so
                ' blank and Standard rows fall into one group.
                If PK.Trim.Length = 0 Then PK = "Standard"
                Filled = Inst.Rdr(3)
                ' A new PACK_INFO value closes the group being collected. When a four-page set was
                ' just emitted, ct is 0 and nothing more is written.
                If PK <> Curr_PK Then
                    If ct >= 1 Then
                        If Last_Filled = "Y" Then
                            Form1.Pack_Set_CB.Items.Add(Curr_PK & " - Pages " & Start_RW.ToString & " to " & Last_RW.ToString & " ( Filled )")
                        Else
                            Form1.Pack_Set_CB.Items.Add(Curr_PK & " - Pages " & Start_RW.ToString & " to " & Last_RW.ToString)
                        End If
                        Pack_Set_Guids.Add(Data.TrimStart(","c).TrimEnd(","c))
                        Pack_Set_Grouping.Add(Curr_PK.Replace("Group #", "GR").Replace("Standard", "STD"))
                    End If
                    Data = "'" & Inst.Rdr(0) & "'"
                    Curr_PK = Inst.Rdr(1)
                    If Curr_PK.Trim.Length = 0 Then Curr_PK = "Standard"
                    ct = 1
                    Start_RW = Inst.Rdr(2)
                    Last_RW = Inst.Rdr(2)
                Else
                    ct += 1
                    Data &= ",'" & Inst.Rdr(0) & "'"
                    ' After a four-page set is emitted, Start_RW is -1 and Data is empty, so the
                    ' next page restarts the range here. Data then begins with a comma, which
                    ' TrimStart removes.
                    If Start_RW = -1 Then Start_RW = Inst.Rdr(2)
                    Last_RW = Inst.Rdr(2)

                    If ct = 4 Then
                        ' Last_Filled is updated only at the end of the loop body, so here it
                        ' still holds the FILLED value of the previous row.
                        If Last_Filled = "Y" Then
                            Form1.Pack_Set_CB.Items.Add(Curr_PK & " - Pages " & Start_RW.ToString & " to " & Last_RW.ToString & " ( Filled )")
                        Else
                            Form1.Pack_Set_CB.Items.Add(Curr_PK & " - Pages " & Start_RW.ToString & " to " & Last_RW.ToString)
                        End If
                        Pack_Set_Guids.Add(Data.TrimStart(","c).TrimEnd(","c))
                        Pack_Set_Grouping.Add(Curr_PK.Replace("Group #", "GR").Replace("Standard", "STD"))
                        ct = 0
                        Start_RW = -1
                        Data = ""
                    End If
                End If
                Last_Filled = Filled
            End While

            ' Flushes the last open set. Here Filled holds the FILLED value of the final row read.
            If Data.Trim.Length > 0 Then
                If Filled = "Y" Then
                    Form1.Pack_Set_CB.Items.Add(Curr_PK & " - Pages " & Start_RW.ToString & " to " & Last_RW.ToString & " ( Filled )")
                Else
                    Form1.Pack_Set_CB.Items.Add(Curr_PK & " - Pages " & Start_RW.ToString & " to " & Last_RW.ToString)
                End If
                Pack_Set_Guids.Add(Data.TrimStart(","c).TrimEnd(","c))
                Pack_Set_Grouping.Add(Curr_PK.Replace("Group #", "GR").Replace("Standard", "STD"))
            End If

            Inst.Rdr.Close()
            ' A single entry, which also covers the no-rows case, is replaced by All Packs.
            ' Pack_Set_Guids keeps its one list, or stays empty when there were no rows.
            If Form1.Pack_Set_CB.Items.Count = 1 Then
                Form1.Pack_Set_CB.Items.Clear()
                ' A LimeGreen first cell on the selected patient row marks the file as filled.
                ' This line needs a patient row to be selected.
                If Form1.DGV_Patient.SelectedRows(0).Cells(0).Style.BackColor = Color.LimeGreen Then
                    Form1.Pack_Set_CB.Items.Add("All Packs ( Filled )")
                Else
                    Form1.Pack_Set_CB.Items.Add("All Packs")
                End If
            End If
            Form1.Pack_Set_CB.SelectedIndex = 0
            Inst.Conn.Close()
        End If
        Inst.Dispose()
    End Sub
    ''' <summary>
    ''' Adds to VFA_DATA the pages of the current pack set that hold the given med GUID, one entry
    ''' per pack GUID. It appends that med's blister case numbers and quantities to each page's
    ''' Blisters list.
    ''' </summary>
    Public Sub Read_VFAData_Detail(ByVal Fileno As String, ByVal Guid As String, ByVal Intake_Code As String)
        Dim Inst As New SQL_Cls.SQL_Connectors(1)
        Dim Vals(), Vals_2() As String

        Dim VFA_blis As VFA_Blister_Struc
        Dim VFA_Page As New VFA_Page_Struc
        If Common.OpenConnection2(Inst.Conn, Common.History_DataBase, True, True) Then
            Inst.Cmd.CommandText = " Select DATA, PAGENO, PACK_DATES, TP_COLORS, MOT_TIME, T1.PACK_GUID, T1.PACK_ID, T1.TSTAMP, T1.PACK_INFO"
            Inst.Cmd.CommandText &= " FROM VFA_PAGES T1 , VFA_BLISTER T2"
            Inst.Cmd.CommandText &= " where T1.PACK_GUID = T2.PACK_GUID And "
            Inst.Cmd.CommandText &= " T1.FILENO = @Fileno"
            Inst.Cmd.CommandText &= " And T2.MED_GUID = '" & Replace(Guid, "'", "''") & "'"
            Inst.Cmd.CommandText &= " And T1.PACK_GUID IN (" & Pack_Set_Guids(Curr_Pack_Set) & ")"
            Inst.Cmd.CommandText &= " ORDER BY TSTAMP, PAGENO"
            Inst.Cmd.Parameters.Clear()
            Inst.Cmd.Parameters.AddWithValue("@Fileno", Sql_Number_Value(Fileno))

            Inst.Rdr = Inst.Cmd.ExecuteReader()
            While Inst.Rdr.Read
                Dim Pg_I As Integer = -1
                ' When several entries share the pack GUID, the last one found is reused.
                For I As Integer = 0 To VFA_DATA.Count - 1
                    If VFA_DATA(I).Pack_Guid = Inst.Rdr(5) Then
                        VFA_Page = VFA_DATA(I)
                        Pg_I = I
                    End If
                Next
                If Pg_I = -1 Then
                    VFA_Page.Blisters = New List(Of VFA_Blister_Struc)
                    VFA_Page.Dates = Inst.Rdr(2).ToString
                    VFA_Page.Pack_Info = Inst.Rdr(8).ToString
                    VFA_Page.TP_Colors = New List(Of Color)
                    VFA_Page.MOT_Time = Inst.Rdr(4)
                    VFA_Page.Pageno = Inst.Rdr(1)
                    VFA_Page.Pack_Guid = Inst.Rdr(5).ToString
                    VFA_Page.PACK_ID = Inst.Rdr(6).ToString
                    VFA_Page.TSTAMP = Common.Return_TimeStamp(Inst.Rdr, 7)

                    ' TP_COLORS is a "|" separated list of ARGB integers. Fewer than three parts
                    ' gives four empty colors instead.
                    Vals = Split(Inst.Rdr(3).ToString, "|")
                    If Vals.Length >= 3 Then
                        For I As Integer = 0 To Vals.Length - 1
                            VFA_Page.TP_Colors.Add(Color.FromArgb(Vals(I)))
                        Next
                    Else
                        For I As Integer = 0 To 3
                            VFA_Page.TP_Colors.Add(Nothing)
                        Next
                    End If
                End If
                ' DATA holds "$" separated blisters, each "caseno|qty". Rows for the same page add
                ' their blisters to the same list, in TSTAMP and PAGENO order.
                Vals = Split(Inst.Rdr(0), "$")

                For I As Integer = 0 To Vals.Length - 1
                    Vals_2 = Split(Vals(I), "|")


                    VFA_blis.Caseno = Vals_2(0)
                    ' The intake code XXXX replaces every stored quantity with Blink_Qty.
                    If Intake_Code = "XXXX" Then
                        VFA_blis.Qty = Blink_Qty
                    Else
                        VFA_blis.Qty = CSng(Vals_2(1))
                    End If

                    Array.Clear(Vals_2, 0, Vals_2.Length)
                    VFA_Page.Blisters.Add(VFA_blis)
                Next
                Array.Clear(Vals, 0, Vals.Length)
                ' An existing page is removed and reinserted at the same index, so the order of
                ' VFA_DATA stays the same.
                If Pg_I = -1 Then
                    VFA_DATA.Add(VFA_Page)
                Else
                    VFA_DATA.RemoveAt(Pg_I)
                    VFA_DATA.Insert(Pg_I, VFA_Page)
                End If
            End While
            Inst.Rdr.Close()


            Inst.Conn.Close()
        End If
        Inst.Dispose()
    End Sub
    ''' <summary>
    ''' Shows the cell count and print detail of the soft file details for a history file, patient,
    ''' birth date and date range. Rows whose print detail starts with "Compressed -" take priority
    ''' over all other rows.
    ''' </summary>
    Public Sub Read_FileData_Detail(ByVal FileName As String, ByVal Patient_Name As String, ByVal Patient_Birth As String, ByVal DateRange As String)
        Dim Inst As New SQL_Cls.SQL_Connectors(1)
        Dim Ct As Integer
        If Common.OpenConnection2(Inst.Conn, Common.History_DataBase, True, True) Then
            Inst.Cmd.CommandText = " Select COUNT(*) FROM HIST_SOFTFILE_DETAIL T0 , history t3"
            Inst.Cmd.CommandText &= " where t3.filename = '" & Replace(FileName, "'", "''") & "'"
            Inst.Cmd.CommandText &= " and NAME = '" & Patient_Name.Replace("'", "''") & "'"
            Inst.Cmd.CommandText &= " AND BIRTHDATE = '" & Replace(Patient_Birth, "'", "''") & "'"
            Inst.Cmd.CommandText &= " and DATERANGE = '" & DateRange.Replace("'", "''") & "'"
            Inst.Cmd.CommandText &= " and t0.call_tstamp = t3.call_tstmp"
            Inst.Cmd.CommandText &= " and print_detail like 'Compressed -%'"
            Ct = Inst.Cmd.ExecuteScalar
            ' The count decides whether only compressed rows are read or all matching rows are
            ' read.
            If Ct > 0 Then
                Inst.Cmd.CommandText = " SELECT NB_CELLS, PRINT_DETAIL FROM HIST_SOFTFILE_DETAIL T0 , history t3"
                Inst.Cmd.CommandText &= " where t3.filename = '" & Replace(FileName, "'", "''") & "'"
                Inst.Cmd.CommandText &= " and NAME = '" & Patient_Name.Replace("'", "''") & "'"
                Inst.Cmd.CommandText &= " AND BIRTHDATE = '" & Replace(Patient_Birth, "'", "''") & "'"
                Inst.Cmd.CommandText &= " and DATERANGE = '" & DateRange.Replace("'", "''") & "'"
                Inst.Cmd.CommandText &= " and t0.call_tstamp = t3.call_tstmp"
                Inst.Cmd.CommandText &= " and print_detail like 'Compressed -%'"
                Inst.Rdr = Inst.Cmd.ExecuteReader()
                While Inst.Rdr.Read
                    Form1.Hist_Nb_Cells.Text = Inst.Rdr(0).ToString
                    ' With more than one compressed row, the time-of-day words BedTime, Morning,
                    ' Noon and Evening are shown as Multiple. Each row overwrites the labels, so
                    ' the last row read is what stays displayed.
                    If Ct > 1 Then
                        Form1.Hist_Print_Detail.Text = Inst.Rdr(1).ToString.Replace("BedTime", "Multiple")
                        Form1.Hist_Print_Detail.Text = Form1.Hist_Print_Detail.Text.Replace("Morning", "Multiple")
                        Form1.Hist_Print_Detail.Text = Form1.Hist_Print_Detail.Text.Replace("Noon", "Multiple")
                        Form1.Hist_Print_Detail.Text = Form1.Hist_Print_Detail.Text.Replace("Evening", "Multiple")
                    Else
                        Form1.Hist_Print_Detail.Text = Inst.Rdr(1).ToString
                    End If
                End While
                Inst.Rdr.Close()
            Else
                Inst.Cmd.CommandText = " SELECT NB_CELLS, PRINT_DETAIL FROM HIST_SOFTFILE_DETAIL T0 , history t3"
                Inst.Cmd.CommandText &= " where t3.filename = '" & Replace(FileName, "'", "''") & "'"
                Inst.Cmd.CommandText &= " and NAME = '" & Patient_Name.Replace("'", "''") & "'"
                Inst.Cmd.CommandText &= " AND BIRTHDATE = '" & Replace(Patient_Birth, "'", "''") & "'"
                Inst.Cmd.CommandText &= " and DATERANGE = '" & DateRange.Replace("'", "''") & "'"
                Inst.Cmd.CommandText &= " and t0.call_tstamp = t3.call_tstmp"
                Inst.Rdr = Inst.Cmd.ExecuteReader()
                ' Each row overwrites both labels, so the last matching row is what stays
                ' displayed.
                While Inst.Rdr.Read
                    Form1.Hist_Nb_Cells.Text = Inst.Rdr(0).ToString
                    Form1.Hist_Print_Detail.Text = Inst.Rdr(1).ToString
                End While
                Inst.Rdr.Close()
            End If
            Inst.Conn.Close()
        End If
        Inst.Dispose()
    End Sub

End Module
