' Keeps the widths of the header grid rows adding up to 810 and handles a few toolbar actions on
' the form. An edit to the C_MaxWidth column of dgvHdr1 or dgvHDR2 is range-checked in the
' validating handler, which works out the new total and hands off to Adjust_810 when the total
' would pass 810; the Adjust button calls Adjust_810 directly for the grid on the selected tab.
' Adjust_810 clamps widths and spreads the difference in up to three passes, calling
' Reposition_Grid between passes and reading the total as the last row's C_LocX plus its width,
' then redraws. Both methods detach the shared validating handler from both grids while they write
' cells and reattach it afterwards. The other handlers add default rows to dgvPRN and import a
' custom set from a text file.
Imports System
Imports System.IO
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing


Partial Public Class CS_Maker
    Inherits System.Windows.Forms.Form

    Private Sub dgvHDR2_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvHDR2.CellValidating, dgvHdr1.CellValidating
        If e.ColumnIndex = C_MaxWidth Then
            ' Only C_MaxWidth edits on rows whose C_Info does not begin with "--" are checked;
            ' "--" rows are also left out of the total below.
            If Not sender.Rows(e.RowIndex).Cells(C_Info).value.ToString.StartsWith("--") Then


                ' The handler is detached from both grids while this method, or Adjust_810, writes
                ' width cells.
                RemoveHandler dgvHdr1.CellValidating, AddressOf dgvHDR2_CellValidating
                RemoveHandler dgvHDR2.CellValidating, AddressOf dgvHDR2_CellValidating

                Try

                    ' FormattedValue is the typed text, which is not yet committed; text that is
                    ' not an integer throws and goes to the Catch.
                    Dim Val As Integer = CInt(e.FormattedValue)

                    ' The allowed range is 10 to 400. A value outside it writes the nearest bound
                    ' into the cell and cancels, so the edit stays open.
                    If Val < 10 Then
                        Beep()
                        sender.rows(e.RowIndex).cells(e.ColumnIndex).value = 10
                        e.Cancel = True
                    ElseIf Val > 400 Then
                        Beep()
                        sender.rows(e.RowIndex).cells(e.ColumnIndex).value = 400
                        e.Cancel = True
                    Else
                        Dim Total As Integer = 0

                        ' While summing, each counted row's stored width is also raised to its
                        ' floor: 21 for RXAM, 10 for every other row.
                        For I As Integer = 0 To sender.RowCount - 1
                            If Not sender.Rows(I).Cells(C_Info).value.ToString.StartsWith("--") Then

                                If (sender.Rows(I).Cells(C_Info).value.ToString = "RXAM") And sender.Rows(I).Cells(C_MaxWidth).Value < 21 Then
                                    sender.Rows(I).Cells(C_MaxWidth).Value = 21
                                ElseIf sender.Rows(I).Cells(C_MaxWidth).Value < 10 Then
                                    sender.Rows(I).Cells(C_MaxWidth).Value = 10
                                End If
                                Total += sender.Rows(I).Cells(C_MaxWidth).Value
                            End If
                        Next

                        ' The edited cell still holds its old width, so that width is swapped for
                        ' Val. Example: 300, 300 and 200 sum to 800; changing 200 to 250 gives 800
                        ' - 200 + 250 = 850.
                        Total = Total - sender.Rows(e.RowIndex).Cells(C_MaxWidth).Value
                        Total = Total + Val

                        ' Above 810, Val is committed first so that Adjust_810 sees it. Column 0
                        ' of this row is passed as NO_ADJUST_ROW, and Adjust_810 compares it
                        ' against C_Info text.
                        If Total > 810 Then

                            sender.Rows(e.RowIndex).Cells(C_MaxWidth).Value = Val
                            Adjust_810(CType(sender, DataGridView), False, sender.Rows(e.RowIndex).cells(0).value)

                        Else

                            ' At or under 810, no width is changed here; only In_edit_Mode is set.
                            In_edit_Mode = True

                        End If

                    End If

                Catch ex As Exception

                    ' Any exception inside the Try lands here, including one from Adjust_810, not
                    ' only a failed CInt.
                    MsgBox("Invalid Integer Value")
                    e.Cancel = True

                End Try

                ' Adjust_810 reattaches the handler on its way out, so removing it before adding
                ' leaves exactly one attachment on either path.
                RemoveHandler dgvHdr1.CellValidating, AddressOf dgvHDR2_CellValidating
                RemoveHandler dgvHDR2.CellValidating, AddressOf dgvHDR2_CellValidating
                AddHandler dgvHdr1.CellValidating, AddressOf dgvHDR2_CellValidating
                AddHandler dgvHDR2.CellValidating, AddressOf dgvHDR2_CellValidating

            End If
        End If

    End Sub
    ''' <summary>
    ''' Brings the last row's right edge to 810. Msg turns the result message boxes on or off. Rows
    ''' whose C_Info equals NO_ADJUST_ROW keep their width in every spreading pass.
    ''' </summary>
    Public Sub Adjust_810(ByVal dgv As DataGridView, ByVal Msg As Boolean, Optional ByVal NO_ADJUST_ROW As String = "")

        Dim Rows_Avail_To_modify As Integer = 0
        Dim Rxam_Val As Integer = 0

        RemoveHandler dgvHdr1.CellValidating, AddressOf dgvHDR2_CellValidating
        RemoveHandler dgvHDR2.CellValidating, AddressOf dgvHDR2_CellValidating

        ' In this first pass RXAM is clamped to 21..27 and its width is copied to RXPM, RXSP and
        ' RXHS. A block row placed above RXAM gets Rxam_Val while it is still 0, and the next loop
        ' raises it to 21.
        For I As Integer = 0 To dgv.Rows.Count - 1
            If dgv.Rows(I).Cells(C_Info).value.ToString = "RXAM" Then
                If dgv.Rows(I).Cells(C_MaxWidth).Value < 21 Then
                    dgv.Rows(I).Cells(C_MaxWidth).Value = 21
                ElseIf dgv.Rows(I).Cells(C_MaxWidth).Value > 27 Then
                    dgv.Rows(I).Cells(C_MaxWidth).Value = 27
                End If

                If dgv.Rows(I).Cells(C_Info).value.ToString = "RXAM" Then
                    Rxam_Val = dgv.Rows(I).Cells(C_MaxWidth).Value
                End If

            ElseIf dgv.Rows(I).Cells(C_Info).value.ToString = "RXPM" Or dgv.Rows(I).Cells(C_Info).value.ToString = "RXSP" Or dgv.Rows(I).Cells(C_Info).value.ToString = "RXHS" Then

                If dgv.Rows(I).Cells(C_MaxWidth).Value <> Rxam_Val Then
                    dgv.Rows(I).Cells(C_MaxWidth).Value = Rxam_Val
                End If

            ElseIf dgv.Rows(I).Cells(C_MaxWidth).Value < 10 Then
                dgv.Rows(I).Cells(C_MaxWidth).Value = 10
            End If
        Next

        'Stops Rxam Rxpm RxHs RxSp from going below 21
        For I As Integer = 0 To dgv.Rows.Count - 1
            If dgv.Rows(I).Cells(C_Info).value.ToString = "RXAM" Or dgv.Rows(I).Cells(C_Info).value.ToString = "RXPM" Or dgv.Rows(I).Cells(C_Info).value.ToString = "RXSP" Or dgv.Rows(I).Cells(C_Info).value.ToString = "RXHS" Then
                If dgv.Rows(I).Cells(C_MaxWidth).Value < 21 Then
                    dgv.Rows(I).Cells(C_MaxWidth).Value = 21
                End If
            ElseIf dgv.Rows(I).Cells(C_MaxWidth).Value < 10 Then
                dgv.Rows(I).Cells(C_MaxWidth).Value = 10
            End If
        Next

        Reposition_Grid(dgv, 0)

        ' Total is the last row's C_LocX plus its width, read after Reposition_Grid.
        Dim Total As Integer = dgv.Rows(dgv.RowCount - 1).Cells(C_LocX).Value + dgv.Rows(dgv.RowCount - 1).Cells(C_MaxWidth).Value

        Dim Reduction As Integer = 0
        Dim Rxam_Ok As Boolean = True

        If Total <> 810 Then

            ' This share is spread over every row, rounded up and negated. Example: a total of 843
            ' over 8 rows gives 5.375, ceiling 6, so Reduction is -6. A total of 790 gives
            ' ceiling(-2.5) = -2, so Reduction is +2.
            Reduction = Math.Ceiling((Total - 810) / dgv.RowCount) * -1

            For I As Integer = 0 To dgv.Rows.Count - 1

                If dgv.Rows(I).Cells(C_Info).value.ToString = "RXAM" Then
                    ' The first pass already holds RXAM within 21..27, so whenever an RXAM row
                    ' exists this branch runs. It spreads the share over RowCount - 4 rows and
                    ' clears Rxam_Ok, which keeps the four block rows fixed in the next loop.
                    ' Example: 12 rows at 850 gives 40 / 8 = 5, so Reduction is -5.
                    If dgv.Rows(I).Cells(C_MaxWidth).Value >= 21 And dgv.Rows(I).Cells(C_MaxWidth).Value <= 27 Then

                        Reduction = Math.Ceiling((Total - 810) / (dgv.RowCount - 4)) * -1
                        Rxam_Ok = False
                    End If
                End If

                Select Case dgv.Rows(I).Cells(C_Info).Value.ToString
                    ' Counts the text rows the later passes may resize, leaving out NO_ADJUST_ROW.
                    Case "RXNAME", "RXINSTR", "RXDESC", "RXPRESC"
                        If dgv.Rows(I).Cells(C_Info).value.ToString <> NO_ADJUST_ROW Then
                            Rows_Avail_To_modify += 1
                        End If
                End Select


            Next


            For I As Integer = 0 To dgv.Rows.Count - 1

                Select Case dgv.Rows(I).Cells(C_Info).value.ToString

                    Case "RXAM", "RXPM", "RXSP", "RXHS" 'These are bloc 21 for med list

                        If dgv.Rows(I).Cells(C_MaxWidth).Value + Reduction <= 27 And dgv.Rows(I).Cells(C_MaxWidth).Value + Reduction >= 21 And Rxam_Ok Then
                            dgv.Rows(I).Cells(C_MaxWidth).Value += Reduction
                        End If

                    Case Else

                        ' Every row outside the Rx block, except NO_ADJUST_ROW, gets the same
                        ' Reduction. No minimum width is applied in this pass.
                        If dgv.Rows(I).Cells(C_Info).Value.ToString <> NO_ADJUST_ROW Then
                            dgv.Rows(I).Cells(C_MaxWidth).Value += Reduction
                        End If

                End Select

            Next

            Reposition_Grid(dgv, -1)

            Total = dgv.Rows(dgv.RowCount - 1).Cells(C_LocX).Value + dgv.Rows(dgv.RowCount - 1).Cells(C_MaxWidth).Value

            If Total <> 810 Then

                Dim Reduction_Total As Integer = Total - 810

                Dim Reduction_Delta As Integer = 0

                ' The / operator yields a Double, which is rounded when it is stored in an
                ' Integer. Example: 7 over across 4 rows gives -1.75, stored as -2.
                Reduction_Delta = (Reduction_Total / Rows_Avail_To_modify) * -1

                For I As Integer = 0 To dgv.Rows.Count - 1
                    'Adjust NAME, INSTR, DESC, PRESC with remaining delta
                    'These are the only ones to adjust

                    Select Case dgv.Rows(I).Cells(C_Info).value.ToString()
                        Case "RXNAME", "RXINSTR", "RXDESC", "RXPRESC"

                            If dgv.Rows(I).Cells(C_Info).value.ToString <> NO_ADJUST_ROW Then
                                dgv.Rows(I).Cells(C_MaxWidth).Value += Reduction_Delta
                                Reduction_Total = Reduction_Total - Reduction_Delta
                            End If

                    End Select

                Next

            End If


            Reposition_Grid(dgv, -1)

            Total = dgv.Rows(dgv.RowCount - 1).Cells(C_LocX).Value + dgv.Rows(dgv.RowCount - 1).Cells(C_MaxWidth).Value

            If Total <> 810 Then

                ' RXNAME absorbs whatever difference is still left, unless it is NO_ADJUST_ROW.
                Reduction = Total - 810

                'Adjust name to final Delta

                For I As Integer = 0 To dgv.Rows.Count - 1

                    Select Case dgv.Rows(I).Cells(C_Info).value.ToString()
                        Case "RXNAME"
                            ' Example: a total of 812 makes Reduction 2 and narrows RXNAME by 2; a
                            ' total of 808 widens it by 2.
                            If NO_ADJUST_ROW <> "RXNAME" Then dgv.Rows(I).Cells(C_MaxWidth).Value -= Reduction
                    End Select

                Next

            End If


            Reposition_Grid(dgv, -1)

            ' Redrawing happens only on this branch. A grid already at 810 is not repositioned or
            ' redrawn.
            Redraw_Top_Grid(dgv, Nothing)
            Redraw_Top_Hdr(Me, Nothing)

            If Msg = True Then
                Total = dgv.Rows(dgv.RowCount - 1).Cells(C_LocX).Value + dgv.Rows(dgv.RowCount - 1).Cells(C_MaxWidth).Value
                If Total <> 810 Then
                    MsgBox("Adjusted best I could to " & Total.ToString)
                Else
                    MsgBox("Perfect fit !")
                End If
            End If

        Else
            If Msg Then MsgBox("Already at 810! ")
        End If

        ' The handler is reattached on both branches, including when the grid was already at 810.
        AddHandler dgvHdr1.CellValidating, AddressOf dgvHDR2_CellValidating
        AddHandler dgvHDR2.CellValidating, AddressOf dgvHDR2_CellValidating


    End Sub
    Private Sub HDR_Adjust_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HDR_Adjust.Click
        ' Tab index 1 maps to dgvHdr1 and index 2 to dgvHDR2; any other tab does nothing.
        If TabControl1.SelectedIndex = 1 Then
            Adjust_810(dgvHdr1, True)
        ElseIf TabControl1.SelectedIndex = 2 Then
            Adjust_810(dgvHDR2, True)
        End If
    End Sub

    Private Sub PRN_Gen_Default_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PRN_Gen_Default.Click

        dgvPRN.Rows.Add("PATIENTNAME", 0, 38, 150, "Arial Narrow", 12, "BOLD", "LEFT", "", "")
        dgvPRN.Rows.Add("TP", 0, 19, 193, "Arial Narrow", 12, "BOLD", "LEFT", "", "")
        dgvPRN.Rows.Add("EXPIRY", 0, 30, 106, "Arial Narrow", 10, "REGULAR", "LEFT", "MMMM dd, yyyy", "")
        dgvPRN.Rows.Add("CELL_NO", 0, 84, 50, "Arial Narrow", 15, "BOLD", "RM-5", "", "")
        dgvPRN.Rows.Add("DRUGNAME", 0, 62, 150, "Arial Narrow", 10, "REGULAR", "LEFT", "", "")
        dgvPRN.Rows.Add("LOGO", 0, 0, 50, "", 8, "", "BOX", "", "")
        dgvPRN.Rows.Add("PHARMNAME", 1, 0, 100, "Arial Narrow", 10, "BOLD", "LEFT", "", "")
        dgvPRN.Rows.Add("FILEID", 0, 0, 50, "Arial Narrow", 10, "REGULAR", "RM-10", "", "")

        ' Hiding the button after the eight rows are added stops a second click from adding them
        ' again.
        PRN_Gen_Default.Visible = False

        Redraw_Blisters(sender, e)

    End Sub

    Private Sub Load_From_File_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Load_From_File.Click

        Dim OFD As New OpenFileDialog
        Dim NameSet As String = ""
        Dim Get_File As String = ""

        ' Cancelling the dialog leaves Get_File empty, so none of the code below runs.
        If OFD.ShowDialog = Windows.Forms.DialogResult.OK Then
            Get_File = OFD.FileName
        End If

        If Get_File.Trim.Length > 0 Then

            If Valid_Set_File(Get_File) Then

                NameSet = My.Computer.FileSystem.GetFileInfo(Get_File).Name
                ' Replace removes every ".txt" found anywhere in the name, and it is
                ' case-sensitive.
                NameSet = NameSet.Replace(".txt", "")

                ' InputBox returns an empty string on Cancel, which fails the length check and
                ' shows its message.
                NameSet = InputBox("Set Name :", "Import Set From File", NameSet)

                ' The trimmed length is checked, but the untrimmed NameSet is used for the lookup,
                ' the delete and the insert.
                If NameSet.Trim.Length >= 4 Then

                    If Set_Already_Exists(NameSet) Then

                        If MsgBox("This Custom Set already Exists." & vbCrLf & vbCrLf & "Do you want to replace it ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                            ' Replacing deletes the existing set before inserting; answering No
                            ' leaves the set unchanged.
                            Delete_Set(NameSet)

                            Insert_Set_From_File(Get_File, NameSet)

                        End If

                    Else

                        Insert_Set_From_File(Get_File, NameSet)

                    End If

                Else
                    MsgBox("Set Name must be at least 4 characters")
                End If

            Else
                MsgBox("Invalid Custom Set File")
            End If

        End If


    End Sub

End Class
