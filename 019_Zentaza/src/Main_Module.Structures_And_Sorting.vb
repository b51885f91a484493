' Holds the pack, page and blister record shapes and the patient grid's sorting logic.
' Patient_DGV_Sorted records the grid's sort column, and the first letter of its order, into
' Patient_Sort and Patient_Sort_Order. Patient_SortCompare reads that order to build its
' comparison keys. Save_Sorts writes the pair to the local config database when it differs from
' the values held in Config.Common. Selecting a pack set loads that pack's file data through the
' parallel Pack_Set_Guids and Pack_Set_IDs lists.
Imports System.Data.SQLite
Imports Microsoft.Win32
Imports Common
Imports Common.Non_SQL
Imports Common.SQL_Cls
Imports System
Imports System.IO.Ports
Partial Module Main_Module
    Public Structure VFA_Blister_Detail_Struc
        Dim Qty As Single
        Dim Med_Guid As String
    End Structure
    Public Structure Jour_Col_Struc
        Dim Jour As Integer
        Dim Col As Integer
    End Structure
    ''' <summary>
    ''' Tot_Qty sits beside Med_Details, but nothing in these structures keeps it equal to the sum
    ''' of the detail quantities.
    ''' </summary>
    Public Structure VFA_Blister_Struc
        Dim Caseno As Integer
        Dim Med_Details As List(Of VFA_Blister_Detail_Struc)
        Dim HOA As String
        Dim Tot_Qty As Single
        Dim Blister_Date As String
        Dim Int_Time_Text As String
    End Structure
    ''' <summary>
    ''' The List fields of a structure start as Nothing and must be created before use. A copied
    ''' page value shares the same lists by reference, not copies of them.
    ''' </summary>
    Public Structure VFA_Page_Struc
        Dim Pageno As Integer
        Dim Dates As String
        Dim MOT_Time As Integer
        Dim Pack_Guid As String
        Dim PACK_ID As String
        Dim TP_Colors As List(Of Color)
        Dim TSTAMP As String
        Dim Blisters As List(Of VFA_Blister_Struc)
        Dim Pack_Info As String
        Dim Tot_Columns As Integer
    End Structure

    ''' <summary>
    ''' Counts the distinct non-negative MOT_TIME values for one file and patient and stores the
    ''' count in Universal_MOT_Times_Cnt. It joins the pages to history on file name and call
    ''' timestamp, and to blisters on pack guid.
    ''' </summary>
    Public Sub Read_Med_MOT_Times(ByVal FileName As String, ByVal Label_Type As String, ByVal FullName As String, ByVal BirthDate As String, ByVal Med_Guid As String)
        Dim SQL1 As SQL_Cls.SQL_Connectors
        SQL1 = New SQL_Cls.SQL_Connectors(1)

        Try
        ' If the connection does not open, Universal_MOT_Times_Cnt keeps whatever value it had
        ' before, and no error is shown.
        If Common.OpenConnection2(SQL1.Conn, Common.History_DataBase, True, True) Then
            SQL1.Cmd.CommandText = " SELECT COUNT(DISTINCT MOT_TIME)"
            SQL1.Cmd.CommandText &= " FROM VFA_PAGES T1, HISTORY T2, VFA_BLISTER T3 "
            SQL1.Cmd.CommandText &= " where T1.FILENO = T2.FILENAME AND "

            SQL1.Cmd.CommandText &= " T1.FILENO = @FILENO"
            SQL1.Cmd.CommandText &= " AND T2.NAME = @NAME"
            SQL1.Cmd.CommandText &= " AND T2.BIRTHDATE = @BIRTHDATE"
            SQL1.Cmd.CommandText &= " AND T2.LABEL_TYPE = @LABEL_TYPE"
            SQL1.Cmd.CommandText &= " And T2.CALL_TSTMP = T1.TSTAMP"
            SQL1.Cmd.CommandText &= " And T1.PACK_GUID = T3.PACK_GUID"
            ' Negative MOT_TIME rows are left out, so only real times are counted.
            SQL1.Cmd.CommandText &= " And MOT_TIME >= 0 "
            SQL1.Cmd.Parameters.AddWithValue("@FILENO", FileName)
            SQL1.Cmd.Parameters.AddWithValue("@NAME", FullName)
            SQL1.Cmd.Parameters.AddWithValue("@BIRTHDATE", BirthDate)
            SQL1.Cmd.Parameters.AddWithValue("@LABEL_TYPE", Label_Type)
            Main_Module.Universal_MOT_Times_Cnt = CInt(SQL1.Cmd.ExecuteScalar)
            SQL1.Conn.Close()
        End If
        Finally
            ' Dispose runs even when the query throws, so the connector is not left open.
            SQL1.Dispose()
        End Try

    End Sub

    Private Sub Pack_Set_CB_SelectedIndexChanged(sender As Object, e As EventArgs)
        ' Mono raises this with -1 when the selected item is removed (Set_Robot_Filled_Status
        ' removes and reinserts it); Windows does not, so that pass is skipped.
        If Form1.Pack_Set_CB.SelectedIndex < 0 Then Exit Sub
        ' The combo index is used directly as an index into Pack_Set_Guids and Pack_Set_IDs, so
        ' both lists must stay in the same order as the combo items.
        Curr_Pack_Set = Form1.Pack_Set_CB.SelectedIndex
        Single_Pack_Guid = Pack_Set_Guids.Item(Curr_Pack_Set)
        Single_Pack_ID = Pack_Set_IDs.Item(Curr_Pack_Set)
        ' This needs a selected patient row, because SelectedRows(0) fails when the selection is
        ' empty. The second reader runs only when the GUID-based read returns False.
        If Not Read_FileData_for_PackSet_V6_Based_On_GUID(Form1.DGV_Patient.SelectedRows(0).Cells("F_LINE_Val").Value.ToString) Then
            Read_FileData_for_PackSet_V6_Based_On_GUID2()
        End If
        Form1.Send_All_Packs.Visible = True
        ' The status log (View_Logs) is of the selected pack.
        Form1.Log_Status.Visible = True
        ' A single item whose text contains "(" hides Send_All_Packs for the whole set, even
        ' though it was shown just above.
        For i As Integer = 0 To Form1.Pack_Set_CB.Items.Count - 1
            If Form1.Pack_Set_CB.Items.Item(i).ToString.Contains("(") Then
                Form1.Send_All_Packs.Visible = False
            End If
        Next
        Form1.DGV_Med.ClearSelection()
        ' The med grid selection and the clear handler are reset after loading, so no earlier
        ' pack's selection carries over.
        Main_Module.Clear_Button_Click(Form1, Nothing)
    End Sub
    ''' <summary>
    ''' Maps each character to code 155 minus its code. This flips the order of the uppercase
    ''' letters, so "AB" becomes "ZY", and a plain ascending comparison of mapped names ranks them
    ''' in reverse.
    ''' </summary>
    Public Function Reverse_Asc(S As String) As String
        Dim Total_Val As Integer
        Dim I As Integer
        Reverse_Asc = ""
        For I = 0 To S.Length - 1
            Total_Val = Asc(S(I)) - 65
            Reverse_Asc &= ChrW(90 - Total_Val)
        Next
    End Function


    ''' <summary>
    ''' Builds a string key for each of the two rows and compares the keys. The key is a highlight
    ''' prefix, then the cell value, then the upper-cased name as a tiebreaker.
    ''' </summary>
    Private Sub Patient_SortCompare(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewSortCompareEventArgs)
        Dim Sort_Char1 As String = "2"
        Dim Sort_Char2 As String = "2"
        ' Unhighlighted rows get the prefix "2". LimeGreen rows get "!" (below "2" in character
        ' code) or "}" (above it), so highlighted rows group at one end. PTL_Filled 1 and 2 choose
        ' opposite ends, and the order letter swaps them again.
        If Config.Common.PTL_Filled = 1 Then
            If Patient_Sort_Order = "A" Then
                If Form1.DGV_Patient.Rows(e.RowIndex1).Cells("FullName").Style.BackColor = System.Drawing.Color.LimeGreen Then
                    Sort_Char1 = "!"
                End If
                If Form1.DGV_Patient.Rows(e.RowIndex2).Cells("FullName").Style.BackColor = System.Drawing.Color.LimeGreen Then
                    Sort_Char2 = "!"
                End If
            Else
                If Form1.DGV_Patient.Rows(e.RowIndex1).Cells("FullName").Style.BackColor = System.Drawing.Color.LimeGreen Then
                    Sort_Char1 = "}"
                End If
                If Form1.DGV_Patient.Rows(e.RowIndex2).Cells("FullName").Style.BackColor = System.Drawing.Color.LimeGreen Then
                    Sort_Char2 = "}"
                End If
            End If
        ElseIf Config.Common.PTL_Filled = 2 Then
            If Patient_Sort_Order = "A" Then
                If Form1.DGV_Patient.Rows(e.RowIndex1).Cells("FullName").Style.BackColor = System.Drawing.Color.LimeGreen Then
                    Sort_Char1 = "}"
                End If
                If Form1.DGV_Patient.Rows(e.RowIndex2).Cells("FullName").Style.BackColor = System.Drawing.Color.LimeGreen Then
                    Sort_Char2 = "}"
                End If
            Else
                If Form1.DGV_Patient.Rows(e.RowIndex1).Cells("FullName").Style.BackColor = System.Drawing.Color.LimeGreen Then
                    Sort_Char1 = "!"
                End If
                If Form1.DGV_Patient.Rows(e.RowIndex2).Cells("FullName").Style.BackColor = System.Drawing.Color.LimeGreen Then
                    Sort_Char2 = "!"
                End If
            End If
        End If

        Dim V1 As String
        Dim V2 As String

        If Patient_Sort_Order = "A" Then
            ' The displayed print date column sorts on the hidden Prt_Date cell instead. For
            ' example, a LimeGreen row under PTL_Filled 1 and order "A" gets the key "!" &
            ' Prt_Date & "SMITH".
            If e.Column.Name = "Print_Date_Show" Then
                V1 = Sort_Char1 & Form1.DGV_Patient.Rows(e.RowIndex1).Cells("Prt_Date").Value.ToString & Form1.DGV_Patient.Rows(e.RowIndex1).Cells("FullName").Value.ToString.ToUpper
                V2 = Sort_Char2 & Form1.DGV_Patient.Rows(e.RowIndex2).Cells("Prt_Date").Value.ToString & Form1.DGV_Patient.Rows(e.RowIndex2).Cells("FullName").Value.ToString.ToUpper
            ElseIf Not e.Column.Name = "FullName" Then
                V1 = Sort_Char1 & e.CellValue1.ToString & Form1.DGV_Patient.Rows(e.RowIndex1).Cells("FullName").Value.ToString.ToUpper
                V2 = Sort_Char2 & e.CellValue2.ToString & Form1.DGV_Patient.Rows(e.RowIndex2).Cells("FullName").Value.ToString.ToUpper
            Else
                V1 = Sort_Char1 & e.CellValue1.ToString
                V2 = Sort_Char2 & e.CellValue2.ToString
            End If
        Else
            ' When the order is not "A", only the name tiebreaker passes through Reverse_Asc. The
            ' prefix and the column value are left as they are.
            If e.Column.Name = "Print_Date_Show" Then
                V1 = Sort_Char1 & Form1.DGV_Patient.Rows(e.RowIndex1).Cells("Prt_Date").Value.ToString & Reverse_Asc(Form1.DGV_Patient.Rows(e.RowIndex1).Cells("FullName").Value.ToString.ToUpper)
                V2 = Sort_Char2 & Form1.DGV_Patient.Rows(e.RowIndex2).Cells("Prt_Date").Value.ToString & Reverse_Asc(Form1.DGV_Patient.Rows(e.RowIndex2).Cells("FullName").Value.ToString.ToUpper)
            ElseIf Not e.Column.Name = "FullName" Then
                V1 = Sort_Char1 & e.CellValue1.ToString & Reverse_Asc(Form1.DGV_Patient.Rows(e.RowIndex1).Cells("FullName").Value.ToString.ToUpper)
                V2 = Sort_Char2 & e.CellValue2.ToString & Reverse_Asc(Form1.DGV_Patient.Rows(e.RowIndex2).Cells("FullName").Value.ToString.ToUpper)
            Else
                V1 = Sort_Char1 & e.CellValue1.ToString
                V2 = Sort_Char2 & e.CellValue2.ToString

            End If
        End If

        ' Ordinal-style string comparison of the built keys. Equal keys return 0 and leave the tie
        ' to the grid.
        If V1 > V2 Then
            e.SortResult = 1
        ElseIf V1 < V2 Then
            e.SortResult = -1
        Else
            e.SortResult = 0
        End If
        ' Handled tells the grid to use SortResult instead of its own comparison.
        e.Handled = True
    End Sub

    Public Sub Save_Sorts()
        Dim Any_Changes As Boolean = False
        ' The database is written only when either value differs from the one loaded into
        ' Config.Common.
        If Not Patient_Sort = Config.Common.Yuy_Sort Or Not Patient_Sort_Order = Config.Common.Yuy_Sort_Order Then Any_Changes = True
        If Any_Changes Then
            Dim SQL1 As SQL_Cls.SQLite_Connectors
            SQL1 = New SQL_Cls.SQLite_Connectors(1)
            Dim Transaction_Success As Boolean = True
            If Common.OpenConnection2(SQL1.Conn, Common.Local_Config_DataBase, True, True) Then
                SQL1.Trx = SQL1.Conn.BeginTransaction
                ' The delete and the inserts share one transaction. If one fails, nothing is written
                ' and the stored values stay as they were.
                SQL1.Cmd.CommandText = "DELETE FROM LCL_CONFIG WHERE ITEM IN ('YUY_SORT', 'YUY_SORT_ORDER')"
                Try
                    ' A failed delete rolls back without any message, and the inserts are skipped.
                    SQL1.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    SQL1.Trx.Rollback()
                    Transaction_Success = False
                End Try

                If Transaction_Success Then
                    Try
                        SQL1.Cmd.CommandText = "INSERT INTO LCL_CONFIG  (ITEM, VALUECHAR, VALUEINT, KEEP)  VALUES ('YUY_SORT',@VALUECHAR,0,'Y')"
                        SQL1.Cmd.Parameters.Clear()
                        SQL1.Cmd.Parameters.AddWithValue("@VALUECHAR", Patient_Sort)
                        SQL1.Cmd.ExecuteNonQuery()
                        SQL1.Cmd.CommandText = "INSERT INTO LCL_CONFIG  (ITEM, VALUECHAR, VALUEINT, KEEP)  VALUES ('YUY_SORT_ORDER',@VALUECHAR,0,'Y')"
                        SQL1.Cmd.Parameters.Clear()
                        SQL1.Cmd.Parameters.AddWithValue("@VALUECHAR", Patient_Sort_Order)
                        SQL1.Cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        MsgBox("Error Saving Sort Values")
                        SQL1.Trx.Rollback() : Transaction_Success = False
                    End Try
                    ' The commit happens only when the delete and both inserts succeeded.
                    If Transaction_Success Then SQL1.Trx.Commit()
                End If
                SQL1.Conn.Close()
            End If
            SQL1.Dispose()

        End If
    End Sub

    Private Sub Patient_DGV_Sorted(sender As Object, e As EventArgs)
        Patient_Sort = Form1.DGV_Patient.SortedColumn.Name
        ' SortOrder.ToString gives "Ascending", "Descending" or "None", so this keeps "A", "D" or
        ' "N". Patient_SortCompare treats everything other than "A" as the reversed case.
        Patient_Sort_Order = Form1.DGV_Patient.SortOrder.ToString.Substring(0, 1)
    End Sub

End Module
