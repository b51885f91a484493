' Lets a form edit two header layout grids, dgvHdr1 and dgvHDR2, in which each row holds an Info
' code, a MaxWidth and a LocX start position. Editing a MaxWidth, or moving a row with the left
' and right buttons, changes LocX values. The grid is then sorted by LocX, and Reposition_Grid
' rebuilds every position from the widths. Rows coded RXAM, RXPM, RXSP and RXHS share one width
' and move as a block, with RXAM first and RXHS fourth. The font combo fills the format combo with
' barcode formats when a barcode font is chosen.
Imports System.Runtime.InteropServices

Partial Public Class CS_Maker
    Inherits System.Windows.Forms.Form

   
    Private Sub cb_FontName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_FontName.SelectedIndexChanged

        ' Font names containing "128" or "3_OF_9", after trimming and in any case, count as
        ' barcode fonts. The "BARCODE" tag stops the list being rebuilt when another barcode font
        ' is picked.
        If cb_FontName.Text.Trim.ToUpper.Contains("128") Or cb_FontName.Text.Trim.ToUpper.Contains("3_OF_9") Then
            If cb_format.Tag <> "BARCODE" Then
                cb_format.Items.Clear()
                cb_format.Items.AddRange(lFormatBarcode_Font)
                cb_format.Visible = True
                cb_format.Tag = "BARCODE"
            End If
        Else
            ' The handler is detached so that any change cbo_Info_SelectedIndexChanged makes to
            ' cb_FontName's selection cannot re-enter this method.
            RemoveHandler cb_FontName.SelectedIndexChanged, AddressOf cb_FontName_SelectedIndexChanged
            cbo_Info_SelectedIndexChanged(sender, e)
            AddHandler cb_FontName.SelectedIndexChanged, AddressOf cb_FontName_SelectedIndexChanged
        End If

        If cb_format.Items.Count = 0 Then
            Txt_format.Visible = False
            cb_format.Visible = False
            cb_format.Tag = ""
        Else
            Txt_format.Visible = True
            cb_format.Visible = True
            ' Selects the first format when none is selected, so a shown list always has a value.
            If cb_format.SelectedIndex < 0 Then cb_format.SelectedIndex = 0

        End If

    End Sub

    Private Sub dgvHDR2_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgvHDR2.CellValueChanged
        ' Changes to other columns return here, including the LocX writes made by Reposition_Grid.
        ' So do changes made while In_edit_Mode is False.
        If e.ColumnIndex <> C_MaxWidth Then Exit Sub
        If Not In_edit_Mode Then Exit Sub
        If dgvHDR2.Rows(e.RowIndex).Cells(C_Info).Value = "RXAM" Or dgvHDR2.Rows(e.RowIndex).Cells(C_Info).Value = "RXPM" Or dgvHDR2.Rows(e.RowIndex).Cells(C_Info).Value = "RXSP" Or dgvHDR2.Rows(e.RowIndex).Cells(C_Info).Value = "RXHS" Then
            ' The handler is detached because In_edit_Mode is still True here. Without this, each
            ' copied width would re-enter this method.
            RemoveHandler dgvHDR2.CellValueChanged, AddressOf dgvHDR2_CellValueChanged
            For i As Integer = 0 To dgvHDR2.RowCount - 1
                If dgvHDR2.Rows(i).Cells(C_Info).Value = "RXAM" Or dgvHDR2.Rows(i).Cells(C_Info).Value = "RXPM" Or dgvHDR2.Rows(i).Cells(C_Info).Value = "RXSP" Or dgvHDR2.Rows(i).Cells(C_Info).Value = "RXHS" Then
                    dgvHDR2.Rows(i).Cells(C_MaxWidth).Value = dgvHDR2.Rows(e.RowIndex).Cells(C_MaxWidth).Value

                End If
            Next
            AddHandler dgvHDR2.CellValueChanged, AddressOf dgvHDR2_CellValueChanged

        End If
        Reposition_Grid(dgvHDR2)
        ' Clearing the flag means later width changes are ignored until In_edit_Mode is set True
        ' again.
        In_edit_Mode = False

    End Sub

    Private Sub dgvHDR1_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgvHdr1.CellValueChanged
        If e.ColumnIndex <> C_MaxWidth Then Exit Sub
        If Not In_edit_Mode Then Exit Sub
        If dgvHdr1.Rows(e.RowIndex).Cells(C_Info).Value = "RXAM" Or dgvHdr1.Rows(e.RowIndex).Cells(C_Info).Value = "RXPM" Or dgvHdr1.Rows(e.RowIndex).Cells(C_Info).Value = "RXSP" Or dgvHdr1.Rows(e.RowIndex).Cells(C_Info).Value = "RXHS" Then
            RemoveHandler dgvHdr1.CellValueChanged, AddressOf dgvHDR1_CellValueChanged
            For i As Integer = 0 To dgvHdr1.RowCount - 1
                If dgvHdr1.Rows(i).Cells(C_Info).Value = "RXAM" Or dgvHdr1.Rows(i).Cells(C_Info).Value = "RXPM" Or dgvHdr1.Rows(i).Cells(C_Info).Value = "RXSP" Or dgvHdr1.Rows(i).Cells(C_Info).Value = "RXHS" Then
                    dgvHdr1.Rows(i).Cells(C_MaxWidth).Value = dgvHdr1.Rows(e.RowIndex).Cells(C_MaxWidth).Value
                End If
            Next
            AddHandler dgvHdr1.CellValueChanged, AddressOf dgvHDR1_CellValueChanged

        End If
        Reposition_Grid(dgvHdr1)

        In_edit_Mode = False

    End Sub
    Private Sub LeftBtn_Click(sender As Object, e As EventArgs) Handles LeftBtn.Click
        Dim i As Integer
        Dim dgv As DataGridView

        Select Case TabControl1.SelectedIndex
            Case 1
                If dgvHdr1.SelectedRows.Count <> 1 Then Exit Sub
                i = dgvHdr1.SelectedRows(0).Index
                dgv = dgvHdr1
            Case 2
                If dgvHDR2.SelectedRows.Count <> 1 Then Exit Sub
                i = dgvHDR2.SelectedRows(0).Index
                dgv = dgvHDR2
            Case Else
                Exit Sub
        End Select
        ' Row 0 cannot move left.
        If i >= 1 Then
            ' The selected row starts the RX block, so it expects three more rows after it. For
            ' example, if the previous row's LocX is 10, the block gets 10 to 13 and the previous
            ' row gets 14, so sorting puts it after the block.
            If dgv.Rows(i).Cells(C_Info).Value = "RXAM" Then
                dgv.Rows(i).Cells(C_LocX).Value = dgv.Rows(i - 1).Cells(C_LocX).Value
                dgv.Rows(i + 1).Cells(C_LocX).Value = dgv.Rows(i).Cells(C_LocX).Value + 1
                dgv.Rows(i + 2).Cells(C_LocX).Value = dgv.Rows(i).Cells(C_LocX).Value + 2
                dgv.Rows(i + 3).Cells(C_LocX).Value = dgv.Rows(i).Cells(C_LocX).Value + 3
                dgv.Rows(i - 1).Cells(C_LocX).Value = dgv.Rows(i).Cells(C_LocX).Value + 4
            ElseIf dgv.Rows(i - 1).Cells(C_Info).Value = "RXHS" Then

                ' The row just after the block gets a LocX one below RXAM's (row i-4), so it sorts
                ' ahead of the whole block. For example, RXAM at 20 gives this row 19.
                dgv.Rows(i).Cells(C_LocX).Value = dgv.Rows(i - 4).Cells(C_LocX).Value - 1

            Else
                ' A plain swap: with a previous LocX of 5, this row gets 5 and the previous row
                ' gets 6.
                dgv.Rows(i).Cells(C_LocX).Value = dgv.Rows(i - 1).Cells(C_LocX).Value
                dgv.Rows(i - 1).Cells(C_LocX).Value += 1


            End If
            ' The sort applies the new order. The LocX values are only temporary keys until
            ' Reposition_Grid replaces them.
            dgv.Sort(dgv.Columns(C_LocX), System.ComponentModel.ListSortDirection.Ascending)
            Reposition_Grid(dgv)
        End If


        Redraw_Top_Grid(Me, Nothing)
        Row_Selected(dgv)
    End Sub
    ''' <summary>
    ''' Any Start_Pos of zero or more resets row 0 to 0, and its value is not otherwise used. Each
    ''' later row starts where the previous row ends, unless the previous row's Info begins with
    ''' "--". For example, if row 0 has LocX 0 and width 10, row 1 gets 10. If row 1's Info is
    ''' "--x", row 2 also gets 10.
    ''' </summary>
    Sub Reposition_Grid(dgv As DataGridView, Optional Start_Pos As Integer = -1)
        If Start_Pos > -1 Then dgv.Rows(0).Cells(C_LocX).Value = 0
        For iRow As Integer = 1 To dgv.Rows.Count - 1
            If Not dgv.Rows(iRow - 1).Cells(C_Info).Value.ToString.StartsWith("--") Then
                dgv.Rows(iRow).Cells(C_LocX).Value = dgv.Rows(iRow - 1).Cells(C_LocX).Value + dgv.Rows(iRow - 1).Cells(C_MaxWidth).Value
            Else
                dgv.Rows(iRow).Cells(C_LocX).Value = dgv.Rows(iRow - 1).Cells(C_LocX).Value
            End If
        Next

    End Sub
    Private Sub RightBtn_Click(sender As Object, e As EventArgs) Handles RightBtn.Click
        Dim i As Integer
        Dim dgv As DataGridView

        Select Case TabControl1.SelectedIndex
            Case 1
                If dgvHdr1.SelectedRows.Count <> 1 Then Exit Sub
                i = dgvHdr1.SelectedRows(0).Index
                dgv = dgvHdr1
            Case 2
                If dgvHDR2.SelectedRows.Count <> 1 Then Exit Sub
                i = dgvHDR2.SelectedRows(0).Index
                dgv = dgvHDR2
            Case Else
                Exit Sub
        End Select
        ' The last row cannot move right.
        If i < dgv.RowCount - 1 Then
            If dgv.Rows(i).Cells(C_Info).Value = "RXAM" Then
                ' Row i+4 is the row just past the block. Giving it a LocX one below RXAM's sorts
                ' it before the block, so the block moves right.
                If i + 4 < dgv.RowCount Then dgv.Rows(i + 4).Cells(C_LocX).Value = dgv.Rows(i).Cells(C_LocX).Value - 1
            ElseIf dgv.Rows(i + 1).Cells(C_Info).Value = "RXAM" Then


                ' Row i+4 is RXHS here, so this row is placed one past RXHS and jumps over the
                ' block. For example, RXHS at 40 gives this row 41.
                dgv.Rows(i).Cells(C_LocX).Value = dgv.Rows(i + 4).Cells(C_LocX).Value + 1

            Else

                ' A plain swap: the next row takes this LocX and this row sorts after it.
                dgv.Rows(i + 1).Cells(C_LocX).Value = dgv.Rows(i).Cells(C_LocX).Value
                dgv.Rows(i).Cells(C_LocX).Value += 1



            End If
            dgv.Sort(dgv.Columns(C_LocX), System.ComponentModel.ListSortDirection.Ascending)

            Reposition_Grid(dgv)
        End If

        Redraw_Top_Grid(Me, Nothing)
        Row_Selected(dgv)

    End Sub





End Class
