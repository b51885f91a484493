' Lays out the main form's controls from the window size, reloads pack data when the pack set
' changes, orders the patient grid with a custom comparison, and saves the chosen sort to the
' local config database. Form1_Resize sizes tabcontrol1 first and places nearly everything else
' from it, DGV_Patient or GroupBox_AM_8, so the order of its statements matters.
' Patient_DGV_Sorted records the sorted column name and the first letter of the order into
' Patient_Sort and Patient_Sort_Order. Patient_SortCompare reads Patient_Sort_Order, and
' Save_Sorts compares both fields with Config.Common and writes them only when they differ. The
' structures at the end are plain data holders.
Imports System.IO.Ports
Imports Common.SQL_Cls
Imports Microsoft.VisualBasic.ApplicationServices
Imports Microsoft.VisualBasic.Devices
Imports Microsoft.Win32

Partial Module Main_Module
#Region " General Variables "
    ''' <summary>
    ''' The tab control takes 45% of the form height, and its width loses 166 more pixels (191
    ''' instead of 25) when Pump_GroupBox is shown. For example, a 1200-wide form with the pump box
    ''' hidden gives a tab width of 1175 and a DGV_Patient width of CInt(0.6 * 1175) = 705, and
    ''' DGV_Med fills the rest less 35.
    ''' </summary>
    Public Sub Form1_Resize(sender As Object, e As EventArgs)
        If Form1.Pump_GroupBox.Visible = False Then
            Form1.tabcontrol1.Size = New Size(Form1.Width - 25, CInt(Form1.Height * 0.45))
        Else
            Form1.tabcontrol1.Size = New Size(Form1.Width - 191, CInt(Form1.Height * 0.45))
            Form1.Pump_GroupBox.Size = New Size(Form1.Pump_GroupBox.Width, Form1.tabcontrol1.Size.Height)
        End If
        Common.DoEvents()
        Form1.DGV_Patient.Size = New Size(CInt(Form1.tabcontrol1.Width * 0.6), Form1.tabcontrol1.Height - 80)
        Form1.DGV_Med.Location = New Point(Form1.DGV_Patient.Width + 25, Form1.DGV_Patient.Location.Y + 30)
        Form1.Pack_Set_Lbl.Location = New Point(Form1.DGV_Patient.Width + 25, Form1.DGV_Patient.Location.Y)
        Form1.Pack_Set_CB.Location = New Point(Form1.DGV_Patient.Width + 25 + Form1.Pack_Set_Lbl.Width, Form1.DGV_Patient.Location.Y)
        Form1.DGV_Med.Size = New Size(Form1.tabcontrol1.Width - Form1.DGV_Patient.Width - 35, Form1.tabcontrol1.Height - 110)
        Form1.Hist_View_Med.Location = New Point(Form1.tabcontrol1.Size.Width - Form1.Hist_View_Med.Size.Width - 10, Form1.DGV_Patient.Location.Y + 3)
        ' Pack_Set_CB is 194 pixels narrower than DGV_Med, which leaves room for its label and the
        ' history button on the same row.
        Form1.Pack_Set_CB.Width = Form1.DGV_Med.Size.Width - 96 - 78 - 20
        Form1.Print_Info_Lbl.Location = New Point(5, Form1.tabcontrol1.Size.Height - 25)
        Form1.Hist_Print_Detail.Location = New Point(65, Form1.tabcontrol1.Size.Height - 25)
        Form1.Start_Date_Lbl.Location = New Point(5, Form1.tabcontrol1.Size.Height - 55)
        Form1.start_print_date.Location = New Point(75, Form1.tabcontrol1.Size.Height - 57)
        Form1.Format_Lbl.Location = New Point(Form1.DGV_Patient.Location.X + Form1.DGV_Patient.Size.Width - 300, Form1.Start_Date_Lbl.Location.Y)
        Form1.Hist_Nb_Cells.Location = New Point(Form1.Format_Lbl.Location.X + Form1.Format_Lbl.Size.Width - 2, Form1.Start_Date_Lbl.Location.Y)
        Form1.CElls_Lbl.Location = New Point(Form1.Hist_Nb_Cells.Location.X + Form1.Hist_Nb_Cells.Size.Width - 4, Form1.Start_Date_Lbl.Location.Y)
        Form1.Printed_For_Lbl.Location = New Point(Form1.DGV_Patient.Location.X + Form1.DGV_Patient.Size.Width - 300, Form1.Print_Info_Lbl.Location.Y)
        Form1.Num_Days.Location = New Point(Form1.Printed_For_Lbl.Location.X + Form1.Printed_For_Lbl.Size.Width - 2, Form1.Printed_For_Lbl.Location.Y)
        Form1.Days_Lbl.Location = New Point(Form1.Num_Days.Location.X + Form1.Num_Days.Size.Width - 2, Form1.Printed_For_Lbl.Location.Y)

        ' Refresh_List is right-aligned to the patient grid's width on the same row as the start
        ' date label.
        Form1.Refresh_List.Location = New Point((Form1.DGV_Patient.Size.Width - Form1.Refresh_List.Size.Width) - Form1.DGV_Patient.Location.X, Form1.Start_Date_Lbl.Location.Y)

        Form1.Tot_Meds_Lbl.Location = New Point(Form1.DGV_Med.Location.X, Form1.tabcontrol1.Size.Height - 55)
        Form1.Hist_Nb_MEds.Location = New Point(Form1.Tot_Meds_Lbl.Location.X + Form1.Tot_Meds_Lbl.Size.Width, Form1.Tot_Meds_Lbl.Location.Y)
        Common.DoEvents()
        ' The four time-slot group boxes sit 110 pixels below the tab control's height, and each
        ' one is offset by GroupBox_AM_8's width plus 10, so all four are spaced as if they had
        ' AM's width.
        Form1.GroupBox_AM_8.Location = New Point(Form1.GroupBox_AM_8.Location.X, Form1.tabcontrol1.Height + 110)
        Form1.GroupBox_PM_8.Location = New Point(Form1.GroupBox_AM_8.Location.X + Form1.GroupBox_AM_8.Width + 10, Form1.GroupBox_AM_8.Location.Y)
        Form1.GroupBox_SP_8.Location = New Point(Form1.GroupBox_PM_8.Location.X + Form1.GroupBox_AM_8.Width + 10, Form1.GroupBox_AM_8.Location.Y)
        Form1.GroupBox_HS.Location = New Point(Form1.GroupBox_SP_8.Location.X + Form1.GroupBox_AM_8.Width + 10, Form1.GroupBox_AM_8.Location.Y)
        Form1.Sig_Lbl.Location = New Point(Form1.DGV_Med.Location.X + 15, Form1.GroupBox_AM_8.Location.Y - 35)
        Form1.Pack_filled.Location = New Point(Form1.Close_btn.Location.X - 50, Form1.GroupBox_AM_8.Location.Y - 60)
        Form1.Result.Location = New Point(Form1.DGV_Med.Location.X + 15, Form1.GroupBox_AM_8.Location.Y - 20)
        ' Result gets half of the height left below the tab control after a 190-pixel margin; for
        ' example, a form height of 1000 and a tab height of 450 give CInt((1000 - 450 - 190) / 2)
        ' = 180.
        Form1.Result.Size = New Size(Form1.DGV_Med.Size.Width, CInt((Form1.Size.Height - Form1.tabcontrol1.Height - 190) / 2))
        Form1.Clr_Button.Location = New Point(Form1.GroupBox_AM_8.Location.X, Form1.tabcontrol1.Location.Y + Form1.tabcontrol1.Size.Height + 7)
        Form1.Deep_Blister.Location = New Point(Form1.GroupBox_PM_8.Location.X, Form1.tabcontrol1.Location.Y + Form1.tabcontrol1.Size.Height + 7)
        Form1.Pill_Image.Location = New Point(Form1.Result.Location.X, Form1.Result.Location.Y + Form1.Result.Size.Height + 10)
        Form1.Pill_Image.Size = New Size(Form1.Result.Size.Width - Form1.Close_btn.Size.Width - 30, Form1.Result.Size.Height)
        Form1.Imprint_Txt.Location = New Point(Form1.Pill_Image.Location.X + Form1.Pill_Image.Size.Width, Form1.Pill_Image.Location.Y + 10)
        Form1.Imprint.Location = New Point(Form1.Imprint_Txt.Location.X, Form1.Imprint_Txt.Location.Y + 20)
        Set_Pattern_Loc_And_Size(Last_28_32)
        Form1.AM_details.Location = New Point(Form1.GroupBox_AM_8.Location.X, Form1.GroupBox_AM_8.Location.Y - Form1.AM_details.Height)
        Form1.PM_details.Location = New Point(Form1.GroupBox_PM_8.Location.X, Form1.GroupBox_AM_8.Location.Y - Form1.AM_details.Height)
        Form1.SP_details.Location = New Point(Form1.GroupBox_SP_8.Location.X, Form1.GroupBox_AM_8.Location.Y - Form1.AM_details.Height)
        Form1.HS_Details.Location = New Point(Form1.GroupBox_HS.Location.X, Form1.GroupBox_AM_8.Location.Y - Form1.AM_details.Height)
        Form1.Prev_Btn.Location = New Point(Form1.Deep_Blister.Location.X + Form1.Deep_Blister.Width + 10, Form1.Clr_Button.Location.Y)
        Form1.Next_Btn.Location = New Point(Form1.Prev_Btn.Location.X + Form1.Prev_Btn.Width + 10, Form1.Clr_Button.Location.Y)
        Form1.Photo2_1.Location = New Point(Form1.GroupBox_AM_8.Location.X + Form1.GroupBox_AM_8.Width + 50, CInt(Form1.GroupBox_AM_8.Location.Y + (Form1.GroupBox_AM_8.Height / 3)))
        Form1.Take_Photo_Btn.Location = New Point(Form1.Photo2_1.Location.X, Form1.Photo2_1.Location.Y + 50)

        ' Height and width must both exceed a tier's limits. A 1050x1500 form fails the first tier
        ' because 1500 is not above 1600, then passes the second, so TextSize becomes 12. Smaller
        ' forms keep 9.
        Dim TextSize As Integer = 9
        If Form1.Height > 1000 And Form1.Width > 1600 Then
            TextSize = 13
        ElseIf Form1.Height > 900 And Form1.Width > 1400 Then
            TextSize = 12
        ElseIf Form1.Height > 850 And Form1.Width > 1200 Then
            TextSize = 11
        ElseIf Form1.Height > 800 And Form1.Width > 1100 Then
            TextSize = 10
        End If
        Form1.Result.Font = New Font("Segoe", TextSize, FontStyle.Regular, GraphicsUnit.Point)

        For i = 0 To Form1.DGV_Patient.ColumnCount - 1
            Form1.DGV_Patient.Columns(i).DefaultCellStyle.Font = New Font("Segoe", TextSize, FontStyle.Regular, GraphicsUnit.Point)
        Next
        For i = 0 To Form1.DGV_Med.ColumnCount - 1
            Form1.DGV_Med.Columns(i).DefaultCellStyle.Font = New Font("Segoe", TextSize, FontStyle.Regular, GraphicsUnit.Point)
        Next
        ' Matrix colours are applied again only while a medication row is selected, using the
        ' stored Last_Col values and the current detail label texts.
        If Form1.DGV_Med.SelectedRows.Count > 0 Then
            Set_Matrix_View_Color(Last_Col(0), Last_Col(1), Last_Col(2), Last_Col(3), Form1.AM_details.Text, Form1.PM_details.Text, Form1.SP_details.Text, Form1.HS_Details.Text, Last_28_32)
        End If
        Common.DoEvents()
    End Sub
    ''' <summary>
    ''' Stores the new index in Curr_Pack_Set and reloads pack data only when the selected patient's
    ''' Universal cell is non-blank. It first tries the GUID read using F_LINE_Val and falls back to
    ''' the second GUID read when that returns False. A patient row must be selected, because
    ''' SelectedRows(0) is read unguarded.
    ''' </summary>
    Private Sub Pack_Set_CB_SelectedIndexChanged(sender As Object, e As EventArgs)
        ' Under Mono, removing the selected item (Pack_filled_Click replaces it) raises this with -1.
        If Form1.Pack_Set_CB.SelectedIndex < 0 Then Exit Sub
        Curr_Pack_Set = Form1.Pack_Set_CB.SelectedIndex
        If Form1.DGV_Patient.SelectedRows(0).Cells("Universal").Value.ToString.Trim.Length > 0 Then
            If Read_FileData_for_PackSet_V6_Based_On_GUID(Form1.DGV_Patient.SelectedRows(0).Cells("F_LINE_Val").Value.ToString) = False Then
                Read_FileData_for_PackSet_V6_Based_On_GUID2()
            End If
        End If
        Form1.DGV_Med.ClearSelection()
        Clear_Button_Click(Form1, Nothing)
    End Sub


#End Region
#Region " General Functions "
    ''' <summary>
    ''' Mirrors the letters A to Z by mapping each character code c to 155 - c, so "AB" becomes
    ''' "ZY". Inside an ascending string comparison this inverts name order. Characters outside A to
    ''' Z land elsewhere, for example a space (32) becomes "{" (123).
    ''' </summary>
    Public Function Reverse_Asc(S As String) As String
        Dim RetVal As String = ""
        For i = 0 To S.Length - 1
            RetVal &= ChrW(90 - (Asc(S(i)) - 65))
        Next
        Return RetVal
    End Function

#End Region

#Region " Sort on Specific Columns "
    ''' <summary>
    ''' Builds one comparison string per row: a prefix, then the sort key, then the upper-cased full
    ''' name as a tie-breaker. The prefix is "2" by default and "!" or "}" for rows whose FullName
    ''' cell is LimeGreen. The grid negates the result for a descending sort, so switching the
    ''' prefix by Patient_Sort_Order keeps green rows at the top for PTL_Filled 1 and at the bottom
    ''' for PTL_Filled 2, in either direction. By character code, "!" comes before "2", which comes
    ''' before "}".
    ''' </summary>
    Private Sub Patient_SortCompare(sender As Object, e As DataGridViewSortCompareEventArgs)
        Dim Ptl_pre1 As String = "2", PTL_Pre2 As String = "2"
        If Config.Common.PTL_Filled = 1 Then
            If Patient_Sort_Order = "A" Then
                If Form1.DGV_Patient.Rows(e.RowIndex1).Cells("FullName").Style.BackColor = Color.LimeGreen Then Ptl_pre1 = "!"
                If Form1.DGV_Patient.Rows(e.RowIndex2).Cells("FullName").Style.BackColor = Color.LimeGreen Then PTL_Pre2 = "!"
            Else
                If Form1.DGV_Patient.Rows(e.RowIndex1).Cells("FullName").Style.BackColor = Color.LimeGreen Then Ptl_pre1 = "}"
                If Form1.DGV_Patient.Rows(e.RowIndex2).Cells("FullName").Style.BackColor = Color.LimeGreen Then PTL_Pre2 = "}"
            End If
        ElseIf Config.Common.PTL_Filled = 2 Then
            If Patient_Sort_Order = "A" Then
                If Form1.DGV_Patient.Rows(e.RowIndex1).Cells("FullName").Style.BackColor = Color.LimeGreen Then Ptl_pre1 = "}"
                If Form1.DGV_Patient.Rows(e.RowIndex2).Cells("FullName").Style.BackColor = Color.LimeGreen Then PTL_Pre2 = "}"
            Else
                If Form1.DGV_Patient.Rows(e.RowIndex1).Cells("FullName").Style.BackColor = Color.LimeGreen Then Ptl_pre1 = "!"
                If Form1.DGV_Patient.Rows(e.RowIndex2).Cells("FullName").Style.BackColor = Color.LimeGreen Then PTL_Pre2 = "!"
            End If
        End If
        Dim S1 As String, S2 As String
        ' The displayed print date column is compared through the Prt_Date cell instead. In
        ' descending order the name is passed through Reverse_Asc, so that after the grid's
        ' reversal rows with equal dates still list names A to Z.
        If e.Column.Name = "Print_Date_Show" Then
            If Patient_Sort_Order = "A" Then
                S1 = Ptl_pre1 & Form1.DGV_Patient.Rows(e.RowIndex1).Cells("Prt_Date").Value.ToString &
                                  Form1.DGV_Patient.Rows(e.RowIndex1).Cells("FullName").Value.ToString.ToUpper
                S2 = PTL_Pre2 & Form1.DGV_Patient.Rows(e.RowIndex2).Cells("Prt_Date").Value.ToString &
                                  Form1.DGV_Patient.Rows(e.RowIndex2).Cells("FullName").Value.ToString.ToUpper
            Else
                S1 = Ptl_pre1 & Form1.DGV_Patient.Rows(e.RowIndex1).Cells("Prt_Date").Value.ToString &
                                  Reverse_Asc(Form1.DGV_Patient.Rows(e.RowIndex1).Cells("FullName").Value.ToString.ToUpper)
                S2 = PTL_Pre2 & Form1.DGV_Patient.Rows(e.RowIndex2).Cells("Prt_Date").Value.ToString &
                                  Reverse_Asc(Form1.DGV_Patient.Rows(e.RowIndex2).Cells("FullName").Value.ToString.ToUpper)
            End If
        ElseIf e.Column.Name <> "FullName" Then
            If Patient_Sort_Order = "A" Then
                S1 = Ptl_pre1 & e.CellValue1.ToString & Form1.DGV_Patient.Rows(e.RowIndex1).Cells("FullName").Value.ToString.ToUpper
                S2 = PTL_Pre2 & e.CellValue2.ToString & Form1.DGV_Patient.Rows(e.RowIndex2).Cells("FullName").Value.ToString.ToUpper
            Else
                S1 = Ptl_pre1 & e.CellValue1.ToString & Reverse_Asc(Form1.DGV_Patient.Rows(e.RowIndex1).Cells("FullName").Value.ToString.ToUpper)
                S2 = PTL_Pre2 & e.CellValue2.ToString & Reverse_Asc(Form1.DGV_Patient.Rows(e.RowIndex2).Cells("FullName").Value.ToString.ToUpper)
            End If
        Else
            ' Sorting on FullName itself uses only the prefix and the value, so names follow the
            ' grid's direction.
            S1 = Ptl_pre1 & e.CellValue1.ToString : S2 = PTL_Pre2 & e.CellValue2.ToString
        End If
        If S1 > S2 Then
            e.SortResult = 1
        ElseIf S1 < S2 Then
            e.SortResult = -1
        Else
            e.SortResult = 0
        End If
        ' Marking the event handled makes the grid use this SortResult instead of its default
        ' comparison.
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Writes only when the column or the order differs from the values held in Config.Common. The
    ''' delete of both items and the two inserts run in one transaction, so any failure rolls back
    ''' and leaves the old rows in place. A failed delete is silent; a failed insert shows a
    ''' message. If the connection cannot be opened, nothing is written, but the connector is still
    ''' disposed.
    ''' </summary>
    Public Sub Save_Sorts()
        Dim found As Boolean = False
        If Patient_Sort <> Config.Common.PTL_Sort Or
           Patient_Sort_Order <> Config.Common.PTL_Sort_Order Then found = True
        If found = True Then
            Dim Lcl_SQL As New SQLite_Connectors(1)
            Dim IsOk As Boolean = True
            If Common.OpenConnection2(Lcl_SQL.Conn, Common.Local_Config_DataBase, True, True) Then
                Lcl_SQL.Trx = Lcl_SQL.Conn.BeginTransaction
                Lcl_SQL.Cmd.CommandText = "DELETE FROM LCL_CONFIG WHERE ITEM IN ('PTL_SORT', 'PTL_SORT_ORDER')"
                Try
                    Lcl_SQL.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Lcl_SQL.Trx.Rollback() : IsOk = False
                End Try
                If IsOk Then
                    Try
                        Lcl_SQL.Cmd.CommandText =
                        "INSERT INTO LCL_CONFIG  (ITEM, VALUECHAR, VALUEINT, KEEP) " & " " &
                                                      "VALUES ('PTL_SORT',@VALUECHAR,0,'Y')"
                        Lcl_SQL.Cmd.Parameters.Clear()
                        Lcl_SQL.Cmd.Parameters.AddWithValue("@VALUECHAR", Patient_Sort)
                        Lcl_SQL.Cmd.ExecuteNonQuery()
                        Lcl_SQL.Cmd.CommandText =
                        "INSERT INTO LCL_CONFIG  (ITEM, VALUECHAR, VALUEINT, KEEP) " & " " &
                                                      "VALUES ('PTL_SORT_ORDER',@VALUECHAR,0,'Y')"
                        Lcl_SQL.Cmd.Parameters.Clear()
                        Lcl_SQL.Cmd.Parameters.AddWithValue("@VALUECHAR", Patient_Sort_Order)
                        Lcl_SQL.Cmd.ExecuteNonQuery()
                        Lcl_SQL.Cmd.Parameters.Clear()

                    Catch ex As Exception : MsgBox("Error Saving Sort Values")
                        Lcl_SQL.Trx.Rollback() : IsOk = False
                    End Try
                    ' Commit happens only when the delete and both inserts succeeded; after a
                    ' rollback the transaction is not committed.
                    If IsOk Then Lcl_SQL.Trx.Commit()
                End If
                Lcl_SQL.Conn.Close()
            End If
            Lcl_SQL.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Patient_Sort holds the sorted column's name. Patient_Sort_Order holds the first letter of
    ''' the SortOrder enum name: "A" for Ascending, "D" for Descending, "N" for None.
    ''' </summary>
    Public Patient_Sort As String,
    Patient_Sort_Order As String

    Private Sub Patient_DGV_Sorted(sender As Object, e As EventArgs)
        Patient_Sort = Form1.DGV_Patient.SortedColumn.Name
        Patient_Sort_Order = Form1.DGV_Patient.SortOrder.ToString.Substring(0, 1)
    End Sub

#End Region

    ''' <summary>
    ''' Blisters and TP_Colors are lists, so a copy of this structure shares the same list objects
    ''' as the original.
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
    End Structure
    ''' <summary>
    ''' Qty is a Single, so fractional quantities can be held.
    ''' </summary>
    Public Structure VFA_Blister_Struc
        Dim Caseno As Integer
        Dim Qty As Single
    End Structure


    ''' <summary>
    ''' Instances sort by Drawer_No alone; the other fields play no part in ordering.
    ''' </summary>
    Public Structure PTL_Rack_Struc
        Implements IComparable

        Public Drawer_No As Integer
        Public NDC As String
        Public Name As String
        Public Vacuum_Strength As Integer
        Public Unit As Char
        Public Barcode As String
        Public Batch As String
        Public Expiry As Date
        Public Pill_Bottle As String


        Public Function CompareTo(obj As Object) As Integer Implements IComparable.CompareTo
            ' obj.drawer_no is a late-bound call, resolved at run time without regard to case. An
            ' argument without that member throws at run time instead of failing to compile.
            Return Drawer_No.CompareTo(obj.drawer_no)
        End Function
    End Structure
    Public Structure Jour_Col_Struc
        Dim Jour As Integer
        Dim Col As Integer
    End Structure
    Public Structure Pass_Days
        Dim Min_Day As Integer
        Dim Max_Day As Integer
    End Structure
    Public Structure PTL_PumpSpeed_Struc
        Public NDC As String
        Public Vacuum_Strength As Integer
    End Structure
    Public Structure Photo_Info_Struc
        Dim General_Photo As Image
        Dim Has_Pack_Photo1 As Boolean
        Dim Has_Pack_Photo2 As Boolean
        Dim All_Photo1 As Boolean
        Dim All_Photo2 As Boolean
    End Structure
    ''' <summary>
    ''' Handlers receive the prepared grid rows as a list.
    ''' </summary>
    Public Delegate Sub Data_ReadyEventHandler(Rows As List(Of DataGridViewRow))
    Public Structure Camera_Struc
        Public Frame_Width As Integer
        Public Frame_Height As Integer
        Public Camera_Name As String
        Public Camera_GUID As String
    End Structure
End Module
