' Fills the medication grid's Packed column from the VFA_BLISTER history table, builds the
' pick-to-light quantity matrix for the selected medication and shows only the meal-time panels
' that hold images, then totals that matrix back into the grid. The routines share module state
' rather than arguments: M_Line is overwritten by each Read_M_Line call, PTL_Pack_Qty holds the
' 17-by-9 quantities, and Single_Pack_Guid and Single_Pack_ID carry the pack sent to the device.
' Build_Pick_To_Light_Matrix zeroes PTL_Pack_Qty before one of the builder routines runs, and
' Set_Med_Tot_Qty sums whatever the matrix holds when it is called. Config.Common.PTL_Photo,
' Stats_Abbrev and Universal_MOT_Times_Cnt decide which query or builder runs.
Imports AForge.Video
Imports AForge.Video.DirectShow
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports System.Security.Cryptography
Imports System.Data.SQLite


Partial Module Main_Module

    ''' <summary>
    ''' For each grid row, reads the row's PACKED value and then refreshes its status and color.
    ''' Pack_Guids is not read here; the pack comes from VFA_DATA(Pass_No) or
    ''' Pack_Set_Guids(Curr_Pack_Set). If the connection does not open, no row is touched.
    ''' </summary>
    Public Sub Set_Med_Filled_Values(ByVal Pack_Guids As String, Pass_No As Integer)
        'sets Packed value on the DataGrid for each med listed in MLine column on each row for the current Pack_Guid and calls a procedure to set rows's status and color
        Using MyCmd As New Common.SQL_Cls.SQL_Connectors(1)
            If Common.OpenConnection2(MyCmd.Conn, Common.History_DataBase, True, True) Then
                For R As Integer = 0 To Form1.DGV_Med.RowCount - 1
                    ' A row's Mline cell may hold several lines joined by "||". All of them count
                    ' as one medication row, so their Guids go into one IN list.
                    Dim Temp_MLine() As String = Split(Form1.DGV_Med.Rows(R).Cells("Mline").Value, "||")
                    M_Line = Common.Read_M_Line(Temp_MLine(0), False)
                    ' VFA_DATA is emptied for each row, so the VFA branch indexes by Pass_No only
                    ' into entries added while this row is processed.
                    VFA_DATA.Clear()
                    Dim Med_Where As String = "("
                    ' Parameters are cleared for each row so that Guids from the previous row do
                    ' not stay bound.
                    MyCmd.Cmd.Parameters.Clear()
                    For L As Integer = 0 To Temp_MLine.Count - 1
                        M_Line = Common.Read_M_Line(Temp_MLine(L), False)
                        ' Each line gets its own numbered parameter. For two lines the text
                        ' becomes "(@Med_Guid0,@Med_Guid1," and is closed below.
                        Med_Where = Med_Where & "@Med_Guid" & L & ","
                        MyCmd.Cmd.Parameters.AddWithValue("@Med_Guid" & L, M_Line.Guid)
                    Next L
                    ' Removes the trailing comma, so the example above ends as
                    ' "(@Med_Guid0,@Med_Guid1)".
                    Med_Where = Med_Where.TrimEnd(","c) & ")"
                    ' The query text does not depend on L, because Med_Where covers every line.
                    ' What changes per L is M_Line, whose intake code picks the branch and, in the
                    ' VFA branch, whose detail is read.
                    For L As Integer = 0 To Temp_MLine.Count - 1
                        M_Line = Common.Read_M_Line(Temp_MLine(L), False)
                        If Config.Common.PTL_Photo > 0 And Stats_Abbrev = "VFA" Then
                            Read_VFAData_Detail(Form1.DGV_Patient.SelectedRows(0).Cells("FileName").Value.ToString(), M_Line.Guid, M_Line.RX_Intake_Code)
                            MyCmd.Cmd.CommandText = "SELECT PACKED FROM VFA_BLISTER WHERE MED_GUID IN " & Med_Where
                            MyCmd.Cmd.CommandText &= " AND PACK_GUID = @Pack_Guid"
                            ' This branch runs once per line of the same row, so a @Pack_Guid left
                            ' by an earlier pass is removed before it is added again.
                            If MyCmd.Cmd.Parameters.Contains("@Pack_Guid") Then MyCmd.Cmd.Parameters.RemoveAt("@Pack_Guid")
                            MyCmd.Cmd.Parameters.AddWithValue("@Pack_Guid", Zentaza.VFA_DATA(Pass_No).Pack_Guid)
                            ' ExecuteScalar returns the first column of the first row, or Nothing
                            ' when no blister row matches, which then blanks the cell.
                            Form1.DGV_Med.Rows(R).Cells("Packed").Value = MyCmd.Cmd.ExecuteScalar
                        ElseIf Universal_MOT_Times_Cnt <= 1 Or (Universal_MOT_Times_Cnt = 2 And Form1.DGV_Med.RowCount = 1) Or M_Line.RX_Intake_Code = "XXXX" Then
                            MyCmd.Cmd.CommandText = "SELECT DISTINCT PACKED FROM VFA_BLISTER WHERE MED_GUID IN " & Med_Where
                            ' Pack_Set_Guids(Curr_Pack_Set) is inserted as text, not as a
                            ' parameter, so it must already be a comma-separated list that SQLite
                            ' can read inside IN ( ).
                            MyCmd.Cmd.CommandText &= " AND PACK_GUID IN (" & Pack_Set_Guids(Curr_Pack_Set) & ")"
                            MyCmd.Cmd.CommandText &= " ORDER BY 1"
                            MyCmd.Rdr = MyCmd.Cmd.ExecuteReader
                            ' Only the first row is used; with ORDER BY 1 that is the lowest
                            ' distinct PACKED value. With no row the cell keeps what it had.
                            If MyCmd.Rdr.Read Then
                                Form1.DGV_Med.Rows(R).Cells("Packed").Value = MyCmd.Rdr(0)
                            End If
                            ' The reader is closed before the command is run again for the next
                            ' line or row.
                            MyCmd.Rdr.Close()
                        ElseIf Universal_MOT_Times_Cnt > 1 Then
                            MyCmd.Cmd.CommandText = "SELECT DISTINCT PACKED FROM VFA_BLISTER WHERE MED_GUID IN " & Med_Where
                            MyCmd.Cmd.CommandText &= " AND PACK_GUID IN (" & Pack_Set_Guids(Curr_Pack_Set) & ")"
                            MyCmd.Cmd.CommandText &= " ORDER BY 1"
                            MyCmd.Rdr = MyCmd.Cmd.ExecuteReader
                            If MyCmd.Rdr.Read Then
                                Form1.DGV_Med.Rows(R).Cells("Packed").Value = MyCmd.Rdr(0)
                            End If
                            MyCmd.Rdr.Close()
                        End If
                        ' Runs once per line, so a row of several lines is restyled several times,
                        ' and the last run sees the final Packed value.
                        Set_Med_Row_Status_And_Color(Form1.DGV_Med.Rows(R))
                    Next L
                    Array.Clear(Temp_MLine, 0, Temp_MLine.Length)
                Next
                MyCmd.Conn.Close()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Labels_28_Or_32 and Pass_No are passed through to the builder routines and to the device
    ''' calls.
    ''' </summary>
    Public Sub Build_Pick_To_Light_Matrix(ByVal Labels_28_Or_32 As String, Pass_No As Integer)
        'routine called from Form1.Post_Processing SP
        'it reads from Form1.Med_Grid and creates a 2-dim structure PTL_Pack_Qty with Y & X coordinates for each med in a single pack
        For Y As Integer = 0 To 16                  '17 blocks
            For X As Integer = 0 To 8               '9 "slots" in the block
                PTL_Pack_Qty(Y, X) = 0
            Next
        Next
        Dim Med_List As New List(Of String)        'list of mlines for each med that's selected
        ' Only the first selected row is read; with no selected row, SelectedRows(0) throws.
        Dim temp_mline() As String = Split(Form1.DGV_Med.SelectedRows(0).Cells("MLine").Value.ToString, "||") 'parse mlines into temp_mline array for each med listed
        For T As Integer = 0 To temp_mline.Length - 1
            M_Line = Common.Read_M_Line(temp_mline(T), False)
            Med_List.Add(M_Line.Guid)  'gather List of mline GUID for each med
        Next

        ' The VFA single-pack builder returns an index into VFA_DATA, and that entry's Pack_Guid
        ' and PACK_ID become the pack sent to the device. In the other branches Single_Pack_Guid
        ' and Single_Pack_ID keep their earlier values.
        If Config.Common.PTL_Photo > 0 And Stats_Abbrev = "VFA" Then
            Dim Temp = Build_Pick_To_Light_Matrix_Universal_Single(Labels_28_Or_32, Pass_No, Med_List)
            Single_Pack_Guid = VFA_DATA(Temp).Pack_Guid
            Single_Pack_ID = VFA_DATA(Temp).PACK_ID
        ElseIf Universal_MOT_Times_Cnt <= 1 Or (Universal_MOT_Times_Cnt = 2 And Form1.DGV_Med.RowCount = 1) Then
            Build_Pick_To_Light_Matrix_Universal(Labels_28_Or_32, Pass_No, Med_List)
        ElseIf M_Line.RX_Intake_Code = "XXXX" Then
            Build_Pick_To_Light_Matrix_Universal(Labels_28_Or_32, Pass_No, Med_List)
        ElseIf Universal_MOT_Times_Cnt > 1 Then
            Build_Pick_To_Light_Matrix_Universal_Same_Loc(Labels_28_Or_32, Pass_No, Med_List)
        End If

        ' Both are made visible first. The check below can hide the AM group, and AM_details is
        ' reset to match it at the end.
        Form1.GroupBox_AM_8.Visible = True
        Form1.AM_details.Visible = True
        ' Each group has 32 boxes, named by group, row 1 to 4 and column 1 to 8. A group is hidden
        ' only when none of its boxes shows an image; group 1 is AM, 2 PM, 3 SP and 4 HS.
        If (Form1.CB_1_1_1.Image Is Nothing And Form1.CB_1_1_2.Image Is Nothing And Form1.CB_1_1_3.Image Is Nothing And Form1.CB_1_1_4.Image Is Nothing And
            Form1.CB_1_1_5.Image Is Nothing And Form1.CB_1_1_6.Image Is Nothing And Form1.CB_1_1_7.Image Is Nothing And Form1.CB_1_1_8.Image Is Nothing And
            Form1.CB_1_2_1.Image Is Nothing And Form1.CB_1_2_2.Image Is Nothing And Form1.CB_1_2_3.Image Is Nothing And Form1.CB_1_2_4.Image Is Nothing And
            Form1.CB_1_2_5.Image Is Nothing And Form1.Cb_1_2_6.Image Is Nothing And Form1.CB_1_2_7.Image Is Nothing And Form1.CB_1_2_8.Image Is Nothing And
            Form1.CB_1_3_1.Image Is Nothing And Form1.CB_1_3_2.Image Is Nothing And Form1.CB_1_3_3.Image Is Nothing And Form1.Cb_1_3_4.Image Is Nothing And
            Form1.CB_1_3_5.Image Is Nothing And Form1.CB_1_3_6.Image Is Nothing And Form1.CB_1_3_7.Image Is Nothing And Form1.CB_1_3_8.Image Is Nothing And
            Form1.CB_1_4_1.Image Is Nothing And Form1.CB_1_4_2.Image Is Nothing And Form1.CB_1_4_3.Image Is Nothing And Form1.CB_1_4_4.Image Is Nothing And
            Form1.CB_1_4_5.Image Is Nothing And Form1.CB_1_4_6.Image Is Nothing And Form1.CB_1_4_7.Image Is Nothing And Form1.CB_1_4_8.Image Is Nothing) = True Then
            Form1.GroupBox_AM_8.Visible = False       'indicates that large each empty block in the graphic AM Box
        Else
            Form1.GroupBox_AM_8.Visible = True
        End If
        If (Form1.CB_2_1_1.Image Is Nothing And Form1.CB_2_1_2.Image Is Nothing And Form1.CB_2_1_3.Image Is Nothing And Form1.CB_2_1_4.Image Is Nothing And
            Form1.CB_2_1_5.Image Is Nothing And Form1.CB_2_1_6.Image Is Nothing And Form1.CB_2_1_7.Image Is Nothing And Form1.CB_2_1_8.Image Is Nothing And
            Form1.CB_2_2_1.Image Is Nothing And Form1.CB_2_2_2.Image Is Nothing And Form1.CB_2_2_3.Image Is Nothing And Form1.CB_2_2_4.Image Is Nothing And
            Form1.CB_2_2_5.Image Is Nothing And Form1.CB_2_2_6.Image Is Nothing And Form1.CB_2_2_7.Image Is Nothing And Form1.CB_2_2_8.Image Is Nothing And
            Form1.CB_2_3_1.Image Is Nothing And Form1.CB_2_3_2.Image Is Nothing And Form1.CB_2_3_3.Image Is Nothing And Form1.CB_2_3_4.Image Is Nothing And
            Form1.CB_2_3_5.Image Is Nothing And Form1.CB_2_3_6.Image Is Nothing And Form1.CB_2_3_7.Image Is Nothing And Form1.CB_2_3_8.Image Is Nothing And
            Form1.CB_2_4_1.Image Is Nothing And Form1.CB_2_4_2.Image Is Nothing And Form1.CB_2_4_3.Image Is Nothing And Form1.CB_2_4_4.Image Is Nothing And
            Form1.CB_2_4_5.Image Is Nothing And Form1.CB_2_4_6.Image Is Nothing And Form1.CB_2_4_7.Image Is Nothing And Form1.CB_2_4_8.Image Is Nothing) = True Then
            Form1.GroupBox_PM_8.Visible = False
        Else
            Form1.GroupBox_PM_8.Visible = True       'indicates that large each empty block in the graphic PM Box
        End If
        If (Form1.CB_3_1_1.Image Is Nothing And Form1.CB_3_1_2.Image Is Nothing And Form1.CB_3_1_3.Image Is Nothing And Form1.CB_3_1_4.Image Is Nothing And
            Form1.CB_3_1_5.Image Is Nothing And Form1.CB_3_1_6.Image Is Nothing And Form1.CB_3_1_7.Image Is Nothing And Form1.CB_3_1_8.Image Is Nothing And
            Form1.CB_3_2_1.Image Is Nothing And Form1.CB_3_2_2.Image Is Nothing And Form1.CB_3_2_3.Image Is Nothing And Form1.CB_3_2_4.Image Is Nothing And
            Form1.CB_3_2_5.Image Is Nothing And Form1.CB_3_2_6.Image Is Nothing And Form1.CB_3_2_7.Image Is Nothing And Form1.CB_3_2_8.Image Is Nothing And
            Form1.CB_3_3_1.Image Is Nothing And Form1.CB_3_3_2.Image Is Nothing And Form1.CB_3_3_3.Image Is Nothing And Form1.CB_3_3_4.Image Is Nothing And
            Form1.CB_3_3_5.Image Is Nothing And Form1.CB_3_3_6.Image Is Nothing And Form1.CB_3_3_7.Image Is Nothing And Form1.CB_3_3_8.Image Is Nothing And
            Form1.CB_3_4_1.Image Is Nothing And Form1.CB_3_4_2.Image Is Nothing And Form1.CB_3_4_3.Image Is Nothing And Form1.CB_3_4_4.Image Is Nothing And
            Form1.CB_3_4_5.Image Is Nothing And Form1.CB_3_4_6.Image Is Nothing And Form1.CB_3_4_7.Image Is Nothing And Form1.CB_3_4_8.Image Is Nothing) = True Then
            Form1.GroupBox_SP_8.Visible = False
        Else
            Form1.GroupBox_SP_8.Visible = True       'indicates that large each empty block in the graphic Mealtime Box
        End If
        If (Form1.CB_4_1_1.Image Is Nothing And Form1.CB_4_1_2.Image Is Nothing And Form1.CB_4_1_3.Image Is Nothing And Form1.CB_4_1_4.Image Is Nothing And
            Form1.CB_4_1_5.Image Is Nothing And Form1.CB_4_1_6.Image Is Nothing And Form1.CB_4_1_7.Image Is Nothing And Form1.CB_4_1_8.Image Is Nothing And
            Form1.CB_4_2_1.Image Is Nothing And Form1.CB_4_2_2.Image Is Nothing And Form1.CB_4_2_3.Image Is Nothing And Form1.CB_4_2_4.Image Is Nothing And
            Form1.CB_4_2_5.Image Is Nothing And Form1.CB_4_2_6.Image Is Nothing And Form1.CB_4_2_7.Image Is Nothing And Form1.CB_4_2_8.Image Is Nothing And
            Form1.CB_4_3_1.Image Is Nothing And Form1.CB_4_3_2.Image Is Nothing And Form1.CB_4_3_3.Image Is Nothing And Form1.CB_4_3_4.Image Is Nothing And
            Form1.CB_4_3_5.Image Is Nothing And Form1.CB_4_3_6.Image Is Nothing And Form1.CB_4_3_7.Image Is Nothing And Form1.CB_4_3_8.Image Is Nothing And
            Form1.CB_4_4_1.Image Is Nothing And Form1.CB_4_4_2.Image Is Nothing And Form1.CB_4_4_3.Image Is Nothing And Form1.CB_4_4_4.Image Is Nothing And
            Form1.CB_4_4_5.Image Is Nothing And Form1.CB_4_4_6.Image Is Nothing And Form1.CB_4_4_7.Image Is Nothing And Form1.CB_4_4_8.Image Is Nothing) = True Then
            Form1.GroupBox_HS.Visible = False
        Else
            Form1.GroupBox_HS.Visible = True       'indicates that large each empty block in the graphic Mealtime Box
        End If
        ' Each details panel follows its group, so a panel shows only where its group has at least
        ' one image.
        Form1.AM_details.Visible = Form1.GroupBox_AM_8.Visible
        Form1.PM_details.Visible = Form1.GroupBox_PM_8.Visible
        Form1.SP_details.Visible = Form1.GroupBox_SP_8.Visible
        Form1.HS_Details.Visible = Form1.GroupBox_HS.Visible
        ' Sends the matrix with the pack chosen above, then restores the cursor and stops device
        ' blinking.
        Form1.Send_Matrix_To_Device(Labels_28_Or_32, Single_Pack_Guid, Single_Pack_ID)
        Form1.Cursor = Cursors.Default
        Form1.Stop_Device_Blinking(Labels_28_Or_32)
    End Sub

    ''' <summary>
    ''' Sums PTL_Pack_Qty and writes the total into cell 2 of the first selected grid row, then
    ''' restyles that row. Nothing is written when no row is selected.
    ''' </summary>
    Public Sub Set_Med_Tot_Qty()
        'read total of all Qty from PTL_Pack_Qty array for current medication and places that into DGV_Med.Cll2
        Dim Tot_Qty As Single = 0
        For Y As Integer = 0 To 16                  '17 blocks
            For X As Integer = 0 To 8               '9 "slots" in the block
                Tot_Qty += PTL_Pack_Qty(Y, X)
            Next
        Next
        If Form1.DGV_Med.SelectedRows.Count > 0 Then
            ' A cell with no value gives Nothing here. In VB an empty string compares equal to
            ' Nothing, so a blank cell also gets the total.
            Select Case Form1.DGV_Med.SelectedRows(0).Cells(2).Value?.ToString
                Case Is = Nothing
                    Form1.DGV_Med.SelectedRows(0).Cells(2).Value = Tot_Qty.ToString
                ' "-1" is handled like an empty cell and replaced by the total.
                Case "-1"
                    Form1.DGV_Med.SelectedRows(0).Cells(2).Value = Tot_Qty.ToString
            End Select
            ' Example: cell "3", Flash_Pass_Number 3 and total 5. The split gives ["3"], ReDim
            ' gives ["3", Nothing, "5"], and the cell becomes "3|0|5". A cell that was empty, with
            ' pass 2 and total 5, first becomes "5" and then "5|5".
            If Flash_Pass_Number > 1 Then
                'for multiple pass environment we need to have a value for each pass inside CELL2 in format "9|9|"
                Dim temp_pst() As String = Split(Form1.DGV_Med.SelectedRows(0).Cells(2).Value, "|")
                ' When there are already at least Flash_Pass_Number parts, no part gets the total;
                ' only blank parts are rewritten as "0".
                If temp_pst.Length < Flash_Pass_Number Then
                    ' ReDim Preserve keeps the existing parts. New slots in between start as
                    ' Nothing and are written as "0" below.
                    ReDim Preserve temp_pst(Flash_Pass_Number - 1)
                    temp_pst(Flash_Pass_Number - 1) = Tot_Qty.ToString              'has to add one unit for every "pass" in LED graphic box
                End If
                Dim New_Val As String = ""
                For T As Integer = 0 To temp_pst.Length - 1
                    If temp_pst(T) IsNot Nothing Then
                        If temp_pst(T).Trim.Length > 0 Then
                            New_Val &= temp_pst(T) & "|"
                        Else
                            New_Val &= "0|"
                        End If
                    Else
                        New_Val &= "0|"
                    End If
                Next
                ' Drops the trailing "|" added after the last part.
                New_Val = New_Val.Trim.TrimEnd("|")
                Form1.DGV_Med.SelectedRows(0).Cells(2).Value = New_Val
            End If
            ' Restyling runs whenever a row is selected, even when cell 2 already held a value
            ' that was left unchanged.
            Set_Med_Row_Status_And_Color(Form1.DGV_Med.SelectedRows(0), True)    'sets column3 and color on the graph and the status column 7/31/18
        End If
    End Sub

End Module
