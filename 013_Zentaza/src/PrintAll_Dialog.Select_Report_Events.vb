' Bulk select and deselect handlers for the print grid, one report column each, driven by a
' Menu_Clicked string. Each handler walks PatientList, a per-row flag list indexed in step with
' the rows of PrintAll_DGV, and writes 1 or 0 into its own column only on flagged rows. On
' deselect, a row whose eleven report cells are all 0 loses its flag. A second pass copies the
' flags onto the grid's row selection, and the column's facility checkbox is then set from the
' Select All menu and the facility list selection. Wait_Dialog wraps the work for grids over 100
' rows, and Set_buttons runs last.
Partial Public Class PrintAll_Dialog
    Inherits System.Windows.Forms.Form

#Region "PRN_SHEET"

    ''' <summary>
    ''' Handler for the SHEET column. Only Menu_Clicked equal to "SELECT" writes 1; any other value,
    ''' not just a deselect keyword, takes the clearing branch.
    ''' </summary>
    Private Sub PRN_Sheet_Label_Click(sender As Object, e As EventArgs, Menu_Clicked As String)

        ' The matching Hide below uses the same over-100-rows test, so the two tests must change
        ' together or the dialog can be left showing.
        If PrintAll_DGV.RowCount > 100 Then
            Wait_Dialog.Show()
        End If

        ' Index i addresses both PatientList and grid row i, so PatientList must have no more
        ' entries than the grid has rows, in the same order. Rows whose flag is False are
        ' untouched by both branches.
        For i As Integer = 0 To PatientList.Count - 1
            If PatientList(i) Then
                If Menu_Clicked = "SELECT" Then

                    ' The flag is already True for this row, so selecting only marks the report
                    ' and never adds rows.
                    PrintAll_DGV.Rows(i).Cells("SHEET").Value = 1

                Else
                    ' The column is cleared before the test below, so the test sees this report as
                    ' 0.
                    PrintAll_DGV.Rows(i).Cells("SHEET").Value = 0
                    ' The flag drops only when every one of the eleven cells, Type_Label included,
                    ' reads 0. Example: with SHEET=1, MAR=1 and the rest 0, clearing SHEET leaves
                    ' MAR=1, so the row stays flagged and selected; with only SHEET=1, the test
                    ' passes and the flag clears. VB And evaluates every operand, so all eleven
                    ' cells are read. A new report column must be added to this test in every
                    ' handler.
                    If PrintAll_DGV.Rows(i).Cells(Type_Label).Value = 0 And
                       PrintAll_DGV.Rows(i).Cells("MAR").Value = 0 And
                       PrintAll_DGV.Rows(i).Cells("MDC").Value = 0 And
                       PrintAll_DGV.Rows(i).Cells("RXLIST").Value = 0 And
                       PrintAll_DGV.Rows(i).Cells("PROFILE").Value = 0 And
                       PrintAll_DGV.Rows(i).Cells("SHEET").Value = 0 And
                       PrintAll_DGV.Rows(i).Cells("MFR").Value = 0 And
                       PrintAll_DGV.Rows(i).Cells("CDR").Value = 0 And
                       PrintAll_DGV.Rows(i).Cells("MOR").Value = 0 And
                       PrintAll_DGV.Rows(i).Cells("POC").Value = 0 And
                       PrintAll_DGV.Rows(i).Cells("MVR").Value = 0 Then
                        PatientList(i) = False
                    End If
                End If
            End If
        Next


        ' Mirrors every flag onto the grid's Selected state, so rows unflagged above also lose
        ' their highlight.
        For FRow As Integer = 0 To PatientList.Count - 1

            PrintAll_DGV.Rows(FRow).Selected = PatientList.Item(FRow)

        Next
        ' The facility checkbox ends checked only when Select All is on and at least one facility
        ' is selected; every other combination unchecks it.
        If SelectAllToolStripMenuItem.Checked Then

            If FacilityCListBox.SelectedItems.Count > 0 Then

                Chk_Fac_PRN_Sheet.Checked = True
            Else
                Chk_Fac_PRN_Sheet.Checked = False
            End If
        Else
            Chk_Fac_PRN_Sheet.Checked = False
        End If
        ' Same threshold as the Show above, so a dialog shown is also hidden.
        If PrintAll_DGV.RowCount > 100 Then
            Wait_Dialog.Hide()
        End If
        ' Called after the grid, flags and checkbox hold their final values.
        Set_buttons()

    End Sub

#End Region

#Region "Select_MFR"

    ''' <summary>
    ''' Same steps as PRN_Sheet_Label_Click, applied to the MFR column, with Chk_Fac_Med_ForeCast as
    ''' the facility checkbox.
    ''' </summary>
    Private Sub MFR_Label_Click(sender As Object, e As EventArgs, Menu_Clicked As String)

        If PrintAll_DGV.RowCount > 100 Then
            Wait_Dialog.Show()
        End If

        For i As Integer = 0 To PatientList.Count - 1
            If PatientList.Item(i) Then
                If Menu_Clicked = "SELECT" Then

                    PrintAll_DGV.Rows(i).Cells("MFR").Value = 1

                Else
                    PrintAll_DGV.Rows(i).Cells("MFR").Value = 0
                    ' MFR was just set to 0, so its own term always passes, and the outcome rests
                    ' on the other ten cells.
                    If PrintAll_DGV.Rows(i).Cells(Type_Label).Value = 0 And
                       PrintAll_DGV.Rows(i).Cells("MAR").Value = 0 And
                       PrintAll_DGV.Rows(i).Cells("MDC").Value = 0 And
                       PrintAll_DGV.Rows(i).Cells("RXLIST").Value = 0 And
                       PrintAll_DGV.Rows(i).Cells("PROFILE").Value = 0 And
                       PrintAll_DGV.Rows(i).Cells("SHEET").Value = 0 And
                       PrintAll_DGV.Rows(i).Cells("MFR").Value = 0 And
                       PrintAll_DGV.Rows(i).Cells("CDR").Value = 0 And
                       PrintAll_DGV.Rows(i).Cells("MOR").Value = 0 And
                       PrintAll_DGV.Rows(i).Cells("POC").Value = 0 And
                       PrintAll_DGV.Rows(i).Cells("MVR").Value = 0 Then
                        PatientList(i) = False
                    End If
                End If
            End If
        Next

        ' Clearing a flag above is what lets this pass deselect that grid row.
        For FRow As Integer = 0 To PatientList.Count - 1
            PrintAll_DGV.Rows(FRow).Selected = PatientList.Item(FRow)
        Next


        ' Chk_Fac_Med_ForeCast follows the same Select All and facility-selection rule as the
        ' SHEET handler's checkbox.
        If SelectAllToolStripMenuItem.Checked Then
            If FacilityCListBox.SelectedItems.Count > 0 Then
                Chk_Fac_Med_ForeCast.Checked = True
            Else
                Chk_Fac_Med_ForeCast.Checked = False
            End If
        Else
            Chk_Fac_Med_ForeCast.Checked = False
        End If
        If PrintAll_DGV.RowCount > 100 Then
            Wait_Dialog.Hide()
        End If
        Set_buttons()


    End Sub

#End Region

#Region "Select_CDR"

    ''' <summary>
    ''' Same steps as PRN_Sheet_Label_Click, applied to the CDR column, with Chk_Fac_Ctrl_Drug as
    ''' the facility checkbox.
    ''' </summary>
    Private Sub CDR_Label_Click(sender As Object, e As EventArgs, Menu_Clicked As String)


        If PrintAll_DGV.RowCount > 100 Then
            Wait_Dialog.Show()
        End If


        For i As Integer = 0 To PatientList.Count - 1
            If PatientList.Item(i) Then
                If Menu_Clicked = "SELECT" Then
                    PrintAll_DGV.Rows(i).Cells("CDR").Value = 1
                Else
                    PrintAll_DGV.Rows(i).Cells("CDR").Value = 0
                    ' Example: a row with only CDR=1 clears its flag here, while a row that also
                    ' has POC=1 stays flagged.
                    If PrintAll_DGV.Rows(i).Cells(Type_Label).Value = 0 And
                       PrintAll_DGV.Rows(i).Cells("MAR").Value = 0 And
                       PrintAll_DGV.Rows(i).Cells("MDC").Value = 0 And
                       PrintAll_DGV.Rows(i).Cells("RXLIST").Value = 0 And
                       PrintAll_DGV.Rows(i).Cells("PROFILE").Value = 0 And
                       PrintAll_DGV.Rows(i).Cells("SHEET").Value = 0 And
                       PrintAll_DGV.Rows(i).Cells("MFR").Value = 0 And
                       PrintAll_DGV.Rows(i).Cells("CDR").Value = 0 And
                       PrintAll_DGV.Rows(i).Cells("MOR").Value = 0 And
                       PrintAll_DGV.Rows(i).Cells("POC").Value = 0 And
                       PrintAll_DGV.Rows(i).Cells("MVR").Value = 0 Then
                        PatientList(i) = False
                    End If

                End If

            End If
        Next

        For FRow As Integer = 0 To PatientList.Count - 1

            PrintAll_DGV.Rows(FRow).Selected = PatientList.Item(FRow)

        Next
        ' Chk_Fac_Ctrl_Drug is checked only if Select All is on and a facility is selected.
        If SelectAllToolStripMenuItem.Checked Then
            If FacilityCListBox.SelectedItems.Count > 0 Then

                Chk_Fac_Ctrl_Drug.Checked = True
            Else
                Chk_Fac_Ctrl_Drug.Checked = False
            End If
        Else
            Chk_Fac_Ctrl_Drug.Checked = False
        End If
        If PrintAll_DGV.RowCount > 100 Then
            Wait_Dialog.Hide()
        End If
        Set_buttons()


    End Sub

#End Region

#Region "Select_MOR"

    ''' <summary>
    ''' Same steps as PRN_Sheet_Label_Click, applied to the MOR column and Chk_Fac_MOR.
    ''' </summary>
    Private Sub MOR_Label_Click(sender As Object, e As EventArgs, Menu_Clicked As String)

        If PrintAll_DGV.RowCount > 100 Then
            Wait_Dialog.Show()
        End If

        For i As Integer = 0 To PatientList.Count - 1
            If PatientList.Item(i) Then
                If Menu_Clicked = "SELECT" Then
                    PrintAll_DGV.Rows(i).Cells("MOR").Value = 1
                Else
                    ' The MOR column is cleared before the test, so a row holding only MOR loses
                    ' its flag.
                    PrintAll_DGV.Rows(i).Cells("MOR").Value = 0
                    If PrintAll_DGV.Rows(i).Cells(Type_Label).Value = 0 And
                        PrintAll_DGV.Rows(i).Cells("MAR").Value = 0 And
                        PrintAll_DGV.Rows(i).Cells("MDC").Value = 0 And
                        PrintAll_DGV.Rows(i).Cells("RXLIST").Value = 0 And
                        PrintAll_DGV.Rows(i).Cells("PROFILE").Value = 0 And
                        PrintAll_DGV.Rows(i).Cells("SHEET").Value = 0 And
                        PrintAll_DGV.Rows(i).Cells("MFR").Value = 0 And
                        PrintAll_DGV.Rows(i).Cells("CDR").Value = 0 And
                        PrintAll_DGV.Rows(i).Cells("MOR").Value = 0 And
                        PrintAll_DGV.Rows(i).Cells("POC").Value = 0 And
                        PrintAll_DGV.Rows(i).Cells("MVR").Value = 0 Then
                        PatientList(i) = False
                    End If

                End If

            End If
        Next

        ' Rows whose flag stayed True are reselected too, which keeps the grid highlight matching
        ' PatientList exactly.
        For FRow As Integer = 0 To PatientList.Count - 1

            PrintAll_DGV.Rows(FRow).Selected = PatientList.Item(FRow)

        Next


        If SelectAllToolStripMenuItem.Checked Then
            If FacilityCListBox.SelectedItems.Count > 0 Then
                Chk_Fac_MOR.Checked = True
            Else
                Chk_Fac_MOR.Checked = False
            End If
        Else
            Chk_Fac_MOR.Checked = False
        End If

        ' Mirrors the Show test at the top of this handler.
        If PrintAll_DGV.RowCount > 100 Then
            Wait_Dialog.Hide()
        End If
        Set_buttons()


    End Sub

#End Region

#Region "Select_POC"

    ''' <summary>
    ''' Same steps as PRN_Sheet_Label_Click, applied to the POC column and Chk_Fac_POC.
    ''' </summary>
    Private Sub POC_Label_Click(sender As Object, e As EventArgs, Menu_Clicked As String)

        If PrintAll_DGV.RowCount > 100 Then
            Wait_Dialog.Show()
        End If


        For i As Integer = 0 To PatientList.Count - 1
            If PatientList.Item(i) Then
                If Menu_Clicked = "SELECT" Then
                    ' Selecting sets POC only; the other report cells of the row keep their
                    ' values.
                    PrintAll_DGV.Rows(i).Cells("POC").Value = 1
                Else
                    PrintAll_DGV.Rows(i).Cells("POC").Value = 0
                    If PrintAll_DGV.Rows(i).Cells(Type_Label).Value = 0 And
                        PrintAll_DGV.Rows(i).Cells("MAR").Value = 0 And
                        PrintAll_DGV.Rows(i).Cells("MDC").Value = 0 And
                        PrintAll_DGV.Rows(i).Cells("RXLIST").Value = 0 And
                        PrintAll_DGV.Rows(i).Cells("PROFILE").Value = 0 And
                        PrintAll_DGV.Rows(i).Cells("SHEET").Value = 0 And
                        PrintAll_DGV.Rows(i).Cells("MFR").Value = 0 And
                        PrintAll_DGV.Rows(i).Cells("CDR").Value = 0 And
                        PrintAll_DGV.Rows(i).Cells("MOR").Value = 0 And
                        PrintAll_DGV.Rows(i).Cells("POC").Value = 0 And
                        PrintAll_DGV.Rows(i).Cells("MVR").Value = 0 Then
                        ' Once cleared, the flag keeps later handlers from touching this row until
                        ' something sets it True again.
                        PatientList(i) = False
                    End If

                End If

            End If
        Next

        For FRow As Integer = 0 To PatientList.Count - 1
            PrintAll_DGV.Rows(FRow).Selected = PatientList.Item(FRow)
        Next

        ' Chk_Fac_POC follows the same two-condition rule as the other handlers' facility
        ' checkboxes.
        If SelectAllToolStripMenuItem.Checked Then
            If FacilityCListBox.SelectedItems.Count > 0 Then

                Chk_Fac_POC.Checked = True
            Else
                Chk_Fac_POC.Checked = False
            End If
        Else
            Chk_Fac_POC.Checked = False
        End If
        If PrintAll_DGV.RowCount > 100 Then
            Wait_Dialog.Hide()
        End If
        ' Called last so the controls reflect the updated POC column and selection.
        Set_buttons()


    End Sub

#End Region

End Class
