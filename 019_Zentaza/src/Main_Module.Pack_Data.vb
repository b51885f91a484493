' Loads pack and dispensing history from the history database into Form1 controls and into the
' shared VFA_DATA, Pack_Set_Grouping, Pack_Set_Guids and Pack_Set_IDs collections. Each routine
' builds its own connector, runs one or more queries when the connection opens, copies the results
' onto the form or into those collections, and disposes the connector in a Finally block.
' Read_VFA_Pack_Data fills the pack selector and three lists whose indexes follow its items, so an
' item's position also indexes its Guid, ID and short grouping. Read_Full_Pack_VFA rebuilds
' VFA_DATA for one pack, and Read_VFAData_Detail merges one medication's blisters into what
' VFA_DATA already holds. Both end by totalling blister quantities on the first page.
Partial Module Main_Module

    ''' <summary>
    ''' Quantity given to each medication entry that Read_VFAData_Detail creates when it is called
    ''' with Intake_Code "XXXX", in place of the quantity in the case data. It then counts in the
    ''' blister's Tot_Qty like any other quantity.
    ''' </summary>
    Public Const Blink_Qty As Single = 1999.0F

#Region "Zentaza 2.0"

    ''' <summary>
    ''' Shows the cell count stored for one call timestamp in Hist_Nb_Cells. Only the first matching
    ''' row is read, so with no row, or when the connection does not open, the label keeps its
    ''' previous text.
    ''' </summary>
    Public Sub Read_SoftFile_Detail(ByVal Tstamp As String)

        Dim Connectors = New Common.SQL_Cls.SQL_Connectors(1)
        Try
        If Common.OpenConnection2(Connectors.Conn, Common.History_DataBase, True, True) Then
            Connectors.Cmd.CommandText = "SELECT NB_CELLS, PRINT_DETAIL FROM HIST_SOFTFILE_DETAIL WHERE CALL_TSTAMP = @Tstamp"
            Connectors.Cmd.Parameters.AddWithValue("@Tstamp", Tstamp)
            Connectors.Rdr = Connectors.Cmd.ExecuteReader()

            If Connectors.Rdr.Read Then
                Form1.Hist_Nb_Cells.Text = Connectors.Rdr.Item(0).ToString
            End If

            Connectors.Rdr.Close()
            Connectors.Conn.Close()
        End If

        Finally
            ' Dispose runs even when a query throws, so the connector is released on every path
            ' out of the Try.
            Connectors.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Returns the total PRN_NB_CELLS recorded for one call timestamp and drug. Cells_Per_Days
    ''' starts at 28, or 32 when Config.Std.Label_32_Days is set, but that value is returned only
    ''' when the connection does not open; otherwise the query result replaces it.
    ''' </summary>
    Public Function Read_PRN_Total_Cells(ByVal Tstamp As String, ByVal DrugName As String) As Integer

        Dim Connectors = New Common.SQL_Cls.SQL_Connectors(1)
        Dim Cells_Per_Days As Integer = 28

        If Config.Std.Label_32_Days Then
            Cells_Per_Days = 32
        End If

        Try
        If Common.OpenConnection2(Connectors.Conn, Common.History_DataBase, True, True) Then
            Connectors.Cmd.CommandText = "SELECT COALESCE(SUM(PRN_NB_CELLS),0) FROM HIST_DETAIL WHERE CALL_TSTMP = @Tstamp"
            ' Drug names are compared trimmed and upper-cased on both sides, so an argument of "
            ' abc " matches a stored "ABC". Single quotes are doubled so the name stays inside its
            ' SQL literal.
            Connectors.Cmd.CommandText += " AND UPPER(LTRIM(RTRIM(PRN_DRUG_NAME))) = '" & DrugName.ToUpper.Trim.Replace("'", "''") & "'"
            Connectors.Cmd.Parameters.AddWithValue("@Tstamp", Tstamp)

            ' COALESCE turns an empty match into 0, so CInt receives a number rather than a null.
            ' For example, two rows of 14 cells give 28.
            Cells_Per_Days = CInt(Connectors.Cmd.ExecuteScalar)
            Connectors.Conn.Close()
        End If

        Finally
            Connectors.Dispose()
        End Try

        Return Cells_Per_Days

    End Function


    ''' <summary>
    ''' Lists the packs of one patient file in Pack_Set_CB and fills Pack_Set_Grouping,
    ''' Pack_Set_Guids and Pack_Set_IDs in step with the items it adds, one entry per row, ordered
    ''' by PACK_INFO and then PAGENO. The three lists are cleared before reading.
    ''' </summary>
    Public Sub Read_VFA_Pack_Data(ByVal Fileno As String, ByVal Patient_Name As String, ByVal Patient_Birth As String, ByVal Label_Type As String)

        Dim Connectors = New Common.SQL_Cls.SQL_Connectors(1)
        Dim Represcription_Grouping As String = "ZZ"

        Pack_Set_Grouping.Clear()
        Pack_Set_Guids.Clear()
        Pack_Set_IDs.Clear()

        Try
        If Common.OpenConnection2(Connectors.Conn, Common.History_DataBase, True, True) Then

            Connectors.Cmd.CommandText = " SELECT PACK_GUID, PACK_INFO, PACK_ID, FILLED"
            ' The join keeps only pages whose file number and call timestamp match a HISTORY row
            ' for the given patient name, birth date and label type. The name is embedded with
            ' doubled quotes, while the other values are passed as parameters.
            Connectors.Cmd.CommandText += " FROM VFA_PAGES T1, HISTORY T2 "
            Connectors.Cmd.CommandText += " where T1.FILENO = T2.FILENAME AND "
            Connectors.Cmd.CommandText += " T1.FILENO = @Fileno"
            Connectors.Cmd.CommandText += " AND T2.NAME = '" & Patient_Name.Replace("'", "''") & "'"
            Connectors.Cmd.CommandText += " AND BIRTHDATE = @Patient_Birth"
            Connectors.Cmd.CommandText += " AND T2.LABEL_TYPE = @Label_Type"
            Connectors.Cmd.CommandText += " And T2.CALL_TSTMP = T1.TSTAMP"
            Connectors.Cmd.CommandText += " ORDER BY PACK_INFO, PAGENO"
            Connectors.Cmd.Parameters.AddWithValue("@Fileno", Fileno)
            Connectors.Cmd.Parameters.AddWithValue("@Patient_Birth", Patient_Birth)
            Connectors.Cmd.Parameters.AddWithValue("@Label_Type", Label_Type)
            Connectors.Rdr = Connectors.Cmd.ExecuteReader()

            ' With no rows, a single "All Packs" item is added and the three lists stay empty.
            If Connectors.Rdr.HasRows = False Then
                Form1.Pack_Set_CB.Items.Add("All Packs")
            Else
                Do While Connectors.Rdr.Read

                    Represcription_Grouping = Connectors.Rdr.Item(1).ToString
                    ' A blank PACK_INFO is shown and stored as "Standard".
                    If Represcription_Grouping.Trim.Length = 0 Then
                        Represcription_Grouping = "Standard"
                    End If

                    ' FILLED adds a status suffix: Y for filled, S for sent to robot, W for
                    ' waiting fill and P for partial fill; any other value gives no suffix. For
                    ' example, a blank PACK_INFO with PACK_ID 12 and FILLED "Y" gives "Standard -
                    ' Pack ID #12 ( Filled )".
                    Select Case Connectors.Rdr.Item(3).ToString
                        Case "Y"
                            Form1.Pack_Set_CB.Items.Add(Represcription_Grouping & " - Pack ID #" & Connectors.Rdr.Item(2).ToString & " ( Filled )")
                        Case "S"
                            Form1.Pack_Set_CB.Items.Add(Represcription_Grouping & " - Pack ID #" & Connectors.Rdr.Item(2).ToString & " ( Sent to Robot )")
                        Case "W"
                            Form1.Pack_Set_CB.Items.Add(Represcription_Grouping & " - Pack ID #" & Connectors.Rdr.Item(2).ToString & " ( Waiting Fill )")
                        Case "P"
                            Form1.Pack_Set_CB.Items.Add(Represcription_Grouping & " - Pack ID #" & Connectors.Rdr.Item(2).ToString & " ( Partial Fill )")
                        Case Else
                            Form1.Pack_Set_CB.Items.Add(Represcription_Grouping & " - Pack ID #" & Connectors.Rdr.Item(2).ToString)
                    End Select

                    ' The stored grouping is a short form, so "Group #3" becomes "GR3" and
                    ' "Standard" becomes "STD". Each row adds to all three lists, which keeps
                    ' their indexes equal.
                    Pack_Set_Grouping.Add(Represcription_Grouping.Replace("Group #", "GR").Replace("Standard", "STD"))
                    Pack_Set_Guids.Add(Connectors.Rdr.Item(0).ToString)
                    Pack_Set_IDs.Add(Connectors.Rdr.Item(2).ToString)

                Loop
            End If

            Connectors.Rdr.Close()
            ' Both branches of the reader add at least one item, so index 0 exists here.
            Form1.Pack_Set_CB.SelectedIndex = 0

            Connectors.Conn.Close()

        End If

        Finally
            Connectors.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Merges the blisters of one medication in one pack into VFA_DATA without clearing it, so
    ''' repeated calls for different Med_Guid values build up the same page. Each row carries the
    ''' page header, a "$"-separated list of "case|qty" entries, and "|"-separated dates, HOA and
    ''' intake texts that line up by position with those entries.
    ''' </summary>
    Public Sub Read_VFAData_Detail(ByVal Fileno As String, ByVal Med_Guid As String, ByVal Pack_Guid As String, ByVal Intake_Code As String)

        Dim Connectors = New Common.SQL_Cls.SQL_Connectors(1)
        Dim Med_Details = New VFA_Blister_Detail_Struc
        Dim Blister_Info = New VFA_Blister_Struc
        Dim VFA_Page = New VFA_Page_Struc
        Dim FoundMatch As Integer
        Dim Blister_Found, Med_Found As Boolean

        Dim Data_Split(), Dates_Split(), HOA_Split(), Intake_Split(), Case_Split() As String

        Try
        If Common.OpenConnection2(Connectors.Conn, Common.History_DataBase, True, True) Then

            Connectors.Cmd.CommandText = " Select DATA, PAGENO, PACK_DATES, TP_COLORS, MOT_TIME,"
            Connectors.Cmd.CommandText += " T1.PACK_GUID, T1.PACK_ID, T1.TSTAMP, T1.PACK_INFO,"
            Connectors.Cmd.CommandText += " T2.BLISTER_DATE, T2.BLISTER_HOA, T2.BLISTER_INTAKE, T2.MED_GUID"
            Connectors.Cmd.CommandText += " FROM VFA_PAGES T1 , VFA_BLISTER T2"
            Connectors.Cmd.CommandText += " where T1.PACK_GUID = T2.PACK_GUID And "
            Connectors.Cmd.CommandText += " T1.FILENO = @Fileno"
            Connectors.Cmd.CommandText += " And T2.MED_GUID = @Med_Guid"
            Connectors.Cmd.CommandText += " And T1.PACK_GUID = @Pack_Guid"
            Connectors.Cmd.CommandText += " ORDER BY TSTAMP, PAGENO"
            Connectors.Cmd.Parameters.AddWithValue("@Fileno", Fileno)
            Connectors.Cmd.Parameters.AddWithValue("@Med_Guid", Med_Guid)
            Connectors.Cmd.Parameters.AddWithValue("@Pack_Guid", Pack_Guid)
            Connectors.Rdr = Connectors.Cmd.ExecuteReader()

            Do While Connectors.Rdr.Read

                ' The page is looked up by Pack_Guid. If several entries match, the last one wins,
                ' and VFA_Page then holds that stored page for merging.
                FoundMatch = -1
                For z = 0 To VFA_DATA.Count - 1
                    If VFA_DATA.Item(z).Pack_Guid = Connectors.Rdr.Item(5) Then
                        VFA_Page = VFA_DATA.Item(z)
                        FoundMatch = z
                    End If
                Next

                ' A page not yet in VFA_DATA takes its header fields from this row and starts with
                ' an empty blister list.
                If FoundMatch = -1 Then 'INITIALIZE

                    VFA_Page.Blisters = New List(Of VFA_Blister_Struc)
                    VFA_Page.Dates = Connectors.Rdr.Item(2).ToString
                    VFA_Page.Pack_Info = Connectors.Rdr.Item(8).ToString
                    VFA_Page.TP_Colors = New List(Of Color)
                    VFA_Page.MOT_Time = CInt(Connectors.Rdr.Item(4))
                    VFA_Page.Pageno = CInt(Connectors.Rdr.Item(1))
                    VFA_Page.Pack_Guid = Connectors.Rdr.Item(5).ToString
                    VFA_Page.PACK_ID = Connectors.Rdr.Item(6).ToString
                    VFA_Page.TSTAMP = Common.Return_TimeStamp(Connectors.Rdr, 7)

                    ' TP_COLORS holds "|"-separated ARGB integers. With three or more parts each
                    ' one becomes a colour; otherwise four default Color values are stored, so the
                    ' list still has entries.
                    Data_Split = Split(Connectors.Rdr.Item(3).ToString, "|")
                    If Data_Split.Length >= 3 Then
                        For x = 0 To Data_Split.Length - 1
                            VFA_Page.TP_Colors.Add(Color.FromArgb(CInt(Data_Split(x))))
                        Next
                    Else
                        For y = 0 To 3
                            VFA_Page.TP_Colors.Add(Nothing)
                        Next
                    End If

                End If

                ' Entry x of DATA pairs with entry x of the date, HOA and intake lists, so those
                ' columns need at least as many parts as DATA has entries or the lookup throws.
                ' For example, DATA "3|0.5$7|1" gives case 3 with qty 0.5 using the first date,
                ' and case 7 with qty 1 using the second.
                Data_Split = Split(Connectors.Rdr.Item(0).ToString, "$")
                Dates_Split = Split(Connectors.Rdr.Item(9).ToString, "|")
                HOA_Split = Split(Connectors.Rdr.Item(10).ToString, "|")
                Intake_Split = Split(Connectors.Rdr.Item(11).ToString, "|")

                For x = 0 To Data_Split.Length - 1

                    Case_Split = Split(Data_Split(x), "|")

                    Blister_Found = False
                    ' Blisters are matched by case number. An existing blister is reused and keeps
                    ' the date, HOA and intake text it was created with.
                    For a = 0 To VFA_Page.Blisters.Count - 1
                        If VFA_Page.Blisters.Item(a).Caseno = CInt(Case_Split(0)) Then
                            Blister_Info = VFA_Page.Blisters.Item(a)
                            Blister_Found = True
                        End If
                    Next

                    If Not Blister_Found Then 'INITIALIZE
                        Blister_Info.Caseno = CInt(Case_Split(0))
                        Blister_Info.Blister_Date = Dates_Split(x)
                        Blister_Info.HOA = HOA_Split(x)
                        Blister_Info.Int_Time_Text = Intake_Split(x)
                        Blister_Info.Med_Details = New List(Of VFA_Blister_Detail_Struc)
                    End If

                    ' A Med_Guid already present in the blister keeps its first quantity; repeated
                    ' rows do not add their quantities together.
                    Med_Found = False
                    For a = 0 To Blister_Info.Med_Details.Count - 1
                        If Blister_Info.Med_Details.Item(a).Med_Guid = Connectors.Rdr.Item(12) Then
                            Med_Details = Blister_Info.Med_Details.Item(a)
                            Med_Found = True
                        End If
                    Next

                    If Not Med_Found Then 'INITIALIZE
                        Med_Details.Med_Guid = Connectors.Rdr.Item(12).ToString
                        ' With Intake_Code "XXXX" the quantity is Blink_Qty, and the second field
                        ' of the case entry is not read.
                        If Intake_Code = "XXXX" Then
                            Med_Details.Qty = Blink_Qty
                        Else
                            Med_Details.Qty = CType(Case_Split(1), Single)
                        End If
                        ' For an existing blister, Blister_Info shares its Med_Details list object
                        ' with the stored entry, so this Add reaches VFA_Page without re-inserting
                        ' the blister. Only new blisters are added below.
                        Blister_Info.Med_Details.Add(Med_Details)
                    End If

                    Array.Clear(Case_Split, 0, Case_Split.Length)

                    If Not Blister_Found Then
                        VFA_Page.Blisters.Add(Blister_Info)
                    End If

                Next

                Array.Clear(Data_Split, 0, Data_Split.Length)

                ' A new page is appended. An existing page is replaced at its old index, so page
                ' order in VFA_DATA is kept.
                If FoundMatch = -1 Then
                    VFA_DATA.Add(VFA_Page)
                Else
                    VFA_DATA.RemoveAt(FoundMatch)
                    VFA_DATA.Insert(FoundMatch, VFA_Page)
                End If

            Loop

            Connectors.Rdr.Close()
            Connectors.Conn.Close()

        End If

        ' The totals below run even when the connection did not open, over whatever VFA_DATA
        ' already holds.
        Dim Blister_Info_Tmp = New VFA_Blister_Struc
        Dim Total_Qty As Single

        ' Totals are computed for the first page only; with no page (no row read), there is
        ' nothing to total. Example: medications with 0.5 and 1 give Tot_Qty 1.5.
        For x = 0 To If(VFA_DATA.Count > 0, VFA_DATA.Item(0).Blisters.Count, 0) - 1

            Total_Qty = 0

            For y = 0 To VFA_DATA.Item(0).Blisters.Item(x).Med_Details.Count - 1
                Total_Qty += VFA_DATA.Item(0).Blisters.Item(x).Med_Details.Item(y).Qty
            Next

            ' The blister is read out, given its total and put back at index x, so Tot_Qty is
            ' stored in the list and blister order does not change. An entry created with
            ' Intake_Code "XXXX" adds Blink_Qty to this sum.
            Blister_Info_Tmp = VFA_DATA.Item(0).Blisters.Item(x)
            Blister_Info_Tmp.Tot_Qty = Total_Qty
            VFA_DATA.Item(0).Blisters.RemoveAt(x)
            VFA_DATA.Item(0).Blisters.Insert(x, Blister_Info_Tmp)

        Next

        Finally
            Connectors.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds VFA_DATA from scratch as a single page for one pack, taking every medication row of
    ''' that pack, and works out Tot_Columns from HEADER_QTY.
    ''' </summary>
    Public Sub Read_Full_Pack_VFA(ByVal Pack_Guid As String)

        Dim Connectors = New Common.SQL_Cls.SQL_Connectors(1)
        Dim Med_Details = New VFA_Blister_Detail_Struc
        Dim Blister_Info = New VFA_Blister_Struc
        Dim VFA_Page = New VFA_Page_Struc
        Dim EmptyList As New List(Of Integer)
        Dim Blister_Found, Med_Found As Boolean

        Dim Data_Split(), Dates_Split(), HOA_Split(), Intake_Split(), Case_Split(), HeaderQty() As String

        VFA_DATA.Clear()
        ' Pageno 0 marks the page as not yet initialized, so the header block below runs on each
        ' row until a row sets a nonzero PAGENO. Tot_Columns starts at 1.
        VFA_Page.Pageno = 0
        VFA_Page.Tot_Columns = 1

        Try
        If Common.OpenConnection2(Connectors.Conn, Common.History_DataBase, True, True) Then

            Connectors.Cmd.CommandText = " SELECT DATA, PAGENO, PACK_DATES, TP_COLORS, MOT_TIME,"
            Connectors.Cmd.CommandText += " T1.PACK_GUID, T1.PACK_ID, T1.TSTAMP, T1.PACK_INFO,"
            Connectors.Cmd.CommandText += " T2.BLISTER_DATE, T2.BLISTER_HOA, T2.BLISTER_INTAKE, T2.MED_GUID, HEADER_QTY"
            Connectors.Cmd.CommandText += " FROM VFA_PAGES T1 , VFA_BLISTER T2"
            Connectors.Cmd.CommandText += " where T1.PACK_GUID = T2.PACK_GUID "
            Connectors.Cmd.CommandText += " And T1.PACK_GUID = @Pack_Guid"
            Connectors.Cmd.CommandText += " ORDER BY TSTAMP, PAGENO"
            Connectors.Cmd.Parameters.AddWithValue("@Pack_Guid", Pack_Guid)
            Connectors.Rdr = Connectors.Cmd.ExecuteReader()

            ' Every row goes into this one VFA_Page whatever its PAGENO, so cases from later pages
            ' merge into the same blister list by case number.
            Do While Connectors.Rdr.Read

                If VFA_Page.Pageno = 0 Then

                    'FIRST READ = Pageno 0 

                    VFA_Page.Blisters = New List(Of VFA_Blister_Struc)
                    VFA_Page.Dates = Connectors.Rdr.Item(2).ToString
                    VFA_Page.Pack_Info = Connectors.Rdr.Item(8).ToString
                    VFA_Page.TP_Colors = New List(Of Color)
                    VFA_Page.MOT_Time = CInt(Connectors.Rdr.Item(4))
                    VFA_Page.Pageno = CInt(Connectors.Rdr.Item(1))
                    VFA_Page.Pack_Guid = Connectors.Rdr.Item(5).ToString
                    VFA_Page.PACK_ID = Connectors.Rdr.Item(6).ToString
                    VFA_Page.TSTAMP = Common.Return_TimeStamp(Connectors.Rdr, 7)

                    Data_Split = Split(Connectors.Rdr.Item(3).ToString, "|")
                    If Data_Split.Length >= 3 Then
                        For x = 0 To Data_Split.Length - 1
                            VFA_Page.TP_Colors.Add(Color.FromArgb(CInt(Data_Split(x))))
                        Next
                    Else
                        For y = 0 To 3
                            VFA_Page.TP_Colors.Add(Nothing)
                        Next
                    End If

                End If

                Data_Split = Split(Connectors.Rdr.Item(0).ToString, "$")
                Dates_Split = Split(Connectors.Rdr.Item(9).ToString, "|")
                HOA_Split = Split(Connectors.Rdr.Item(10).ToString, "|")
                Intake_Split = Split(Connectors.Rdr.Item(11).ToString, "|")
                HeaderQty = Split(Connectors.Rdr.Item(13).ToString, "|")

                ' A single part sets four columns; an empty column also splits into one empty
                ' part. With exactly four parts, the indexes of non-blank parts are collected
                ' across all rows without duplicates, and Tot_Columns becomes the larger of its
                ' value and that count. For example, "2||1|" gives indexes 0 and 2, and a later
                ' "||| 5" adds 3, giving 3. Any other part count leaves Tot_Columns unchanged.
                If HeaderQty.Count = 1 Then
                    VFA_Page.Tot_Columns = 4
                ElseIf HeaderQty.Count = 4 Then
                    For x = 0 To HeaderQty.Count - 1
                        If HeaderQty(x).Trim.Length > 0 AndAlso EmptyList.Exists(Function(y) y = x) = False Then
                            EmptyList.Add(x)
                        End If
                    Next
                    VFA_Page.Tot_Columns = Math.Max(VFA_Page.Tot_Columns, EmptyList.Count)
                End If

                For x = 0 To Data_Split.Length - 1

                    Case_Split = Split(Data_Split(x), "|")
                    ' Caseno is set before the lookup, so a new blister already carries it when it
                    ' is added below.
                    Blister_Info.Caseno = CInt(Case_Split(0))

                    Blister_Found = False
                    For a = 0 To VFA_Page.Blisters.Count - 1
                        If VFA_Page.Blisters.Item(a).Caseno = CInt(Case_Split(0)) Then
                            Blister_Info = VFA_Page.Blisters.Item(a)
                            Blister_Found = True
                        End If
                    Next

                    If Not Blister_Found Then 'INITIALIZE
                        Blister_Info.Blister_Date = Dates_Split(x)
                        Blister_Info.HOA = HOA_Split(x)
                        Blister_Info.Int_Time_Text = Intake_Split(x)
                        ' A new blister starts with Tot_Qty 0, and the final pass replaces it with
                        ' the sum of its quantities.
                        Blister_Info.Tot_Qty = 0
                        Blister_Info.Med_Details = New List(Of VFA_Blister_Detail_Struc)
                    End If

                    Med_Found = False
                    For a = 0 To Blister_Info.Med_Details.Count - 1
                        If Blister_Info.Med_Details.Item(a).Med_Guid = Connectors.Rdr.Item(12) Then
                            Med_Details = Blister_Info.Med_Details.Item(a)
                            Med_Found = True
                        End If
                    Next

                    If Not Med_Found Then 'INITIALIZE
                        Med_Details.Med_Guid = Connectors.Rdr.Item(12).ToString
                        ' Here the quantity always comes from the case entry, whatever the intake;
                        ' Blink_Qty is not used in this routine.
                        Med_Details.Qty = CType(Case_Split(1), Single)
                        Blister_Info.Med_Details.Add(Med_Details)
                    End If

                    Array.Clear(Case_Split, 0, Case_Split.Length)

                    If Not Blister_Found Then
                        VFA_Page.Blisters.Add(Blister_Info)
                    End If

                Next

                Array.Clear(Data_Split, 0, Data_Split.Length)

            Loop

            Connectors.Rdr.Close()

            ' Blisters is assigned only in the header block, so a pack with no rows adds no page
            ' and VFA_DATA stays empty.
            If VFA_Page.Blisters IsNot Nothing Then
                VFA_DATA.Add(VFA_Page)
            End If

            Connectors.Conn.Close()

        End If

        Dim Blister_Info_Tmp = New VFA_Blister_Struc
        Dim Total_Qty As Single

        ' This is the same total pass as in Read_VFAData_Detail. Here VFA_DATA holds only the one
        ' page built above, or no page when no row was read.
        For x = 0 To If(VFA_DATA.Count > 0, VFA_DATA.Item(0).Blisters.Count, 0) - 1

            Total_Qty = 0

            For y = 0 To VFA_DATA.Item(0).Blisters.Item(x).Med_Details.Count - 1
                Total_Qty += VFA_DATA.Item(0).Blisters.Item(x).Med_Details.Item(y).Qty
            Next

            Blister_Info_Tmp = VFA_DATA.Item(0).Blisters.Item(x)
            Blister_Info_Tmp.Tot_Qty = Total_Qty
            VFA_DATA.Item(0).Blisters.RemoveAt(x)
            VFA_DATA.Item(0).Blisters.Insert(x, Blister_Info_Tmp)

        Next

        Finally
            Connectors.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Shows the cell count and print detail for one patient file and date range. A count query
    ''' decides which rows to read: when any detail starts with "Compressed -", only those rows are
    ''' read; otherwise all matching rows are read. Each row overwrites both fields, so the last row
    ''' read is the one that stays shown.
    ''' </summary>
    Public Sub Read_FileData_Detail(ByVal FileName As String, ByVal Patient_Name As String, ByVal Patient_Birth As String, ByVal DateRange As String)

        Dim Connectors = New Common.SQL_Cls.SQL_Connectors(1)
        Dim Result As Integer

        Try
        If Common.OpenConnection2(Connectors.Conn, Common.History_DataBase, True, True) Then

            Connectors.Cmd.CommandText = " Select COUNT(*) FROM HIST_SOFTFILE_DETAIL T0 , history t3"
            Connectors.Cmd.CommandText += " where t3.filename = @FileName"
            Connectors.Cmd.CommandText += " and NAME = '" & Patient_Name.Replace("'", "''") & "'"
            Connectors.Cmd.CommandText += " AND BIRTHDATE = @Patient_Birth"
            Connectors.Cmd.CommandText += " and DATERANGE = '" & DateRange.Replace("'", "''") & "'"
            Connectors.Cmd.CommandText += " and t0.call_tstamp = t3.call_tstmp"
            Connectors.Cmd.CommandText += " and print_detail like 'Compressed -%'"
            ' These parameters stay on the command and are reused by the second query, which uses
            ' the same placeholders and adds no parameters of its own.
            Connectors.Cmd.Parameters.AddWithValue("@FileName", FileName)
            Connectors.Cmd.Parameters.AddWithValue("@Patient_Birth", Patient_Birth)

            Result = CInt(Connectors.Cmd.ExecuteScalar)
            If Result > 0 Then 'Péridodes Compressées

                Connectors.Cmd.CommandText = " SELECT NB_CELLS, PRINT_DETAIL FROM HIST_SOFTFILE_DETAIL T0 , history t3"
                Connectors.Cmd.CommandText += " where t3.filename = @FileName"
                Connectors.Cmd.CommandText += " and NAME = '" & Patient_Name.Replace("'", "''") & "'"
                Connectors.Cmd.CommandText += " AND BIRTHDATE = @Patient_Birth"
                Connectors.Cmd.CommandText += " and DATERANGE = '" & DateRange.Replace("'", "''") & "'"
                Connectors.Cmd.CommandText += " and t0.call_tstamp = t3.call_tstmp"
                Connectors.Cmd.CommandText += " and print_detail like 'Compressed -%'"
                Connectors.Rdr = Connectors.Cmd.ExecuteReader()

                Do While Connectors.Rdr.Read

                    Form1.Hist_Nb_Cells.Text = Connectors.Rdr.Item(0).ToString

                    ' When more than one compressed row exists, the period names BedTime, Morning,
                    ' Noon and Evening are replaced by "Multiple". For example, "Compressed -
                    ' Morning" is shown as "Compressed - Multiple"; a single row is shown as
                    ' stored.
                    If Result > 1 Then
                        Form1.Hist_Print_Detail.Text = Connectors.Rdr.Item(1).ToString.Replace("BedTime", "Multiple")
                        Form1.Hist_Print_Detail.Text = Form1.Hist_Print_Detail.Text.Replace("Morning", "Multiple")
                        Form1.Hist_Print_Detail.Text = Form1.Hist_Print_Detail.Text.Replace("Noon", "Multiple")
                        Form1.Hist_Print_Detail.Text = Form1.Hist_Print_Detail.Text.Replace("Evening", "Multiple")
                    Else
                        Form1.Hist_Print_Detail.Text = Connectors.Rdr.Item(1).ToString
                    End If

                Loop

                Connectors.Rdr.Close()

            Else

                ' Without compressed rows, every matching detail is read and shown with no text
                ' replacement.
                Connectors.Cmd.CommandText = " SELECT NB_CELLS, PRINT_DETAIL FROM HIST_SOFTFILE_DETAIL T0 , history t3"
                Connectors.Cmd.CommandText += " where t3.filename = @FileName"
                Connectors.Cmd.CommandText += " and NAME = '" & Patient_Name.Replace("'", "''") & "'"
                Connectors.Cmd.CommandText += " AND BIRTHDATE = @Patient_Birth"
                Connectors.Cmd.CommandText += " and DATERANGE = '" & DateRange.Replace("'", "''") & "'"
                Connectors.Cmd.CommandText += " and t0.call_tstamp = t3.call_tstmp"
                Connectors.Rdr = Connectors.Cmd.ExecuteReader()

                Do While Connectors.Rdr.Read
                    Form1.Hist_Nb_Cells.Text = Connectors.Rdr.Item(0).ToString
                    Form1.Hist_Print_Detail.Text = Connectors.Rdr.Item(1).ToString
                Loop

                Connectors.Rdr.Close()
            End If

            Connectors.Conn.Close()

        End If

        Finally
            Connectors.Dispose()
        End Try

    End Sub

#End Region

End Module
