' Event handlers for the print-selection dialog tie its facility checkboxes, report-column menu
' items and right-click menu to PrintAll_DGV, where each patient row holds a 0/1 flag per report
' column. The facility checkboxes write a flag to the rows of every checked facility and keep
' PatientList, indexed like the grid rows, in step. The menu handlers zero whole columns, and the
' right-click menu records the clicked column in Label_MenuStrip1.Tag for ClearAll to dispatch on.
' Most handlers end by calling Set_buttons or Set_CheckBox_Loc so the controls match the new
' flags.
Imports System.Windows.Forms.DataGridView
Imports System.Drawing.Printing
Imports System.Linq

Partial Public Class PrintAll_Dialog
    Inherits System.Windows.Forms.Form

    Private Sub Chk_Fac_MOR_Click(sender As Object, e As EventArgs) Handles Chk_Fac_MOR.Click
        ' fac is 1 when the checkbox is ticked and 0 when it is not. It is written into the MOR
        ' cell of every matching row.
        Dim fac As Integer
        If Chk_Fac_MOR.Checked Then
            fac = 1
        Else
            fac = 0
        End If
        ' For each checked facility, every row is scanned and compared on FACILITY_ID, trimmed and
        ' upper-cased. For example, " fac1" matches "FAC1". With no facility checked, nothing is
        ' written.
        For I = 0 To FacilityCListBox.CheckedItems.Count - 1
            For J As Integer = 0 To PrintAll_DGV.RowCount - 1
                If PrintAll_DGV.Rows(J).Cells("FACILITY_ID").Value.ToString.ToUpper.Trim = FacilityCListBox.CheckedItems(I).ToString.ToUpper.Trim Then
                    PrintAll_DGV.Rows(J).Cells("MOR").Value = fac
                    ' The row stays in PatientList while any report flag is still 1. With fac = 1
                    ' this is always true, because MOR was just set to 1.
                    If (PrintAll_DGV.Rows(J).Cells(Type_Label).Value = 1 Or
                            PrintAll_DGV.Rows(J).Cells("MAR").Value = 1 Or PrintAll_DGV.Rows(J).Cells("POS").Value = 1 Or
                            PrintAll_DGV.Rows(J).Cells("RXLIST").Value = 1 Or PrintAll_DGV.Rows(J).Cells("PROFILE").Value = 1 Or
                            PrintAll_DGV.Rows(J).Cells("SHEET").Value = 1 Or PrintAll_DGV.Rows(J).Cells("MFR").Value = 1 Or
                            PrintAll_DGV.Rows(J).Cells("CDR").Value = 1 Or
                            PrintAll_DGV.Rows(J).Cells("MOR").Value = 1 Or PrintAll_DGV.Rows(J).Cells("POC").Value = 1 Or
                            PrintAll_DGV.Rows(J).Cells("MDC").Value = 1 Or PrintAll_DGV.Rows(J).Cells("MVR").Value = 1) Then
                        PatientList(J) = True
                    Else
                        ' This branch runs only when every flag is 0, so fac is 0 here. The
                        ' Integer converts to False and deselects the row.
                        PrintAll_DGV.Rows(J).Selected = fac
                        PatientList(J) = False
                    End If
                End If
            Next
        Next

        ' When no facility-level report checkbox remains ticked, all facilities are unchecked so
        ' no rows stay targeted.
        If (Not Chk_Fac_Label.Checked And Not Chk_Fac_MAR.Checked And Not Chk_Fac_POS.Checked And Not Chk_Fac_MDC.Checked And Not Chk_Fac_MVR.Checked And Not Chk_Fac_RxList.Checked And Not Chk_Fac_Profile.Checked And Not Chk_Fac_PRN_Sheet.Checked And Not Chk_Fac_Med_ForeCast.Checked And Not Chk_Fac_Ctrl_Drug.Checked And Not Chk_Fac_MOR.Checked And Not Chk_Fac_POC.Checked) Then
            For I = 0 To FacilityCListBox.Items.Count - 1
                FacilityCListBox.SetItemChecked(I, False)
            Next I
        End If

        ' Set_buttons runs after both the grid and the facility list have changed.
        Set_buttons()
    End Sub

    Private Sub Chk_Fac_POC_Click(sender As Object, e As EventArgs) Handles Chk_Fac_POC.Click
        ' This handler mirrors Chk_Fac_MOR_Click but writes the POC column. The combined flag test
        ' is the same, so clearing POC keeps a row selected while any other report is still
        ' flagged.
        Dim fac As Integer
        If Chk_Fac_POC.Checked Then
            fac = 1
        Else
            fac = 0
        End If
        For I = 0 To FacilityCListBox.CheckedItems.Count - 1
            For J As Integer = 0 To PrintAll_DGV.RowCount - 1
                If PrintAll_DGV.Rows(J).Cells("FACILITY_ID").Value.ToString.ToUpper.Trim = FacilityCListBox.CheckedItems(I).ToString.ToUpper.Trim Then
                    PrintAll_DGV.Rows(J).Cells("POC").Value = fac
                    If (PrintAll_DGV.Rows(J).Cells(Type_Label).Value = 1 Or
                            PrintAll_DGV.Rows(J).Cells("MAR").Value = 1 Or PrintAll_DGV.Rows(J).Cells("POS").Value = 1 Or
                            PrintAll_DGV.Rows(J).Cells("RXLIST").Value = 1 Or PrintAll_DGV.Rows(J).Cells("PROFILE").Value = 1 Or
                            PrintAll_DGV.Rows(J).Cells("SHEET").Value = 1 Or PrintAll_DGV.Rows(J).Cells("MFR").Value = 1 Or
                            PrintAll_DGV.Rows(J).Cells("CDR").Value = 1 Or
                            PrintAll_DGV.Rows(J).Cells("MOR").Value = 1 Or PrintAll_DGV.Rows(J).Cells("POC").Value = 1 Or
                            PrintAll_DGV.Rows(J).Cells("MDC").Value = 1 Or PrintAll_DGV.Rows(J).Cells("MVR").Value = 1) Then
                        PatientList(J) = True
                    Else
                        PrintAll_DGV.Rows(J).Selected = fac
                        PatientList(J) = False
                    End If
                End If
            Next
        Next

        If (Not Chk_Fac_Label.Checked And Not Chk_Fac_MAR.Checked And Not Chk_Fac_POS.Checked And Not Chk_Fac_MDC.Checked And Not Chk_Fac_MVR.Checked And Not Chk_Fac_RxList.Checked And Not Chk_Fac_Profile.Checked And Not Chk_Fac_PRN_Sheet.Checked And Not Chk_Fac_Med_ForeCast.Checked And Not Chk_Fac_Ctrl_Drug.Checked And Not Chk_Fac_MOR.Checked And Not Chk_Fac_POC.Checked) Then
            For I = 0 To FacilityCListBox.Items.Count - 1
                FacilityCListBox.SetItemChecked(I, False)
            Next I
        End If

        Set_buttons()
    End Sub
    ''' <summary>
    ''' The *_CheckChanged handlers act only on uncheck: they zero that report's flag in every row.
    ''' A check leaves the flags alone, and each handler then calls Set_CheckBox_Loc.
    ''' </summary>
    Private Sub MAR_CheckChanged(sender As Object, e As EventArgs)
        If MedAdminReportMARToolStripMenuItem.Checked = False Then
            For I = 0 To PrintAll_DGV.Rows.Count - 1
                PrintAll_DGV.Rows(I).Cells("MAR").Value = 0
            Next
        End If
        Set_CheckBox_Loc()
    End Sub

    ''' <summary>
    ''' Zeroes every row's MDC flag when its menu item is unchecked.
    ''' </summary>
    Private Sub MDC_CheckChanged(sender As Object, e As EventArgs)
        If MedDeliveryChecklistMDCToolStripMenuItem.Checked = False Then
            For I = 0 To PrintAll_DGV.Rows.Count - 1
                PrintAll_DGV.Rows(I).Cells("MDC").Value = 0
            Next
        End If
        Set_CheckBox_Loc()
    End Sub

    ''' <summary>
    ''' Zeroes the MVR column on uncheck.
    ''' </summary>
    Private Sub MVR_CheckChanged(sender As Object, e As EventArgs)
        If MedVerifReportMVRToolStripMenuItem.Checked = False Then
            For I = 0 To PrintAll_DGV.Rows.Count - 1
                PrintAll_DGV.Rows(I).Cells("MVR").Value = 0
            Next
        End If
        Set_CheckBox_Loc()
    End Sub

    ''' <summary>
    ''' Zeroes the POS column on uncheck.
    ''' </summary>
    Private Sub POS_CheckChanged(sender As Object, e As EventArgs)
        If PhysORderSheetPOSToolStripMenuItem.Checked = False Then
            For I = 0 To PrintAll_DGV.Rows.Count - 1
                PrintAll_DGV.Rows(I).Cells("POS").Value = 0
            Next
        End If
        Set_CheckBox_Loc()
    End Sub

    ''' <summary>
    ''' Zeroes the RXLIST column on uncheck.
    ''' </summary>
    Private Sub RxList_CheckChanged(sender As Object, e As EventArgs)
        If RxListRxLstToolStripMenuItem.Checked = False Then
            For I = 0 To PrintAll_DGV.Rows.Count - 1
                PrintAll_DGV.Rows(I).Cells("RXLIST").Value = 0
            Next
        End If
        Set_CheckBox_Loc()
    End Sub

    ''' <summary>
    ''' Zeroes the PROFILE column on uncheck.
    ''' </summary>
    Private Sub Profile_CheckChanged(sender As Object, e As EventArgs)
        If ProfileReportToolStripMenuItem.Checked = False Then
            For I = 0 To PrintAll_DGV.Rows.Count - 1
                PrintAll_DGV.Rows(I).Cells("PROFILE").Value = 0
            Next
        End If
        Set_CheckBox_Loc()
    End Sub

    ''' <summary>
    ''' The PRN sheet item maps to the grid column named SHEET, not PRN_SHEET.
    ''' </summary>
    Private Sub Prn_Sheet_CheckChanged(sender As Object, e As EventArgs)
        If PRNSheetToolStripMenuItem.Checked = False Then
            For I = 0 To PrintAll_DGV.Rows.Count - 1
                PrintAll_DGV.Rows(I).Cells("SHEET").Value = 0
            Next
        End If
        Set_CheckBox_Loc()
    End Sub

    ''' <summary>
    ''' Zeroes the MFR column on uncheck.
    ''' </summary>
    Private Sub MFR_CheckChanged(sender As Object, e As EventArgs)
        If MedicationForecastToolStripMenuItem.Checked = False Then
            For I = 0 To PrintAll_DGV.Rows.Count - 1
                PrintAll_DGV.Rows(I).Cells("MFR").Value = 0
            Next
        End If
        Set_CheckBox_Loc()
    End Sub

    ''' <summary>
    ''' Zeroes the CDR column on uncheck.
    ''' </summary>
    Private Sub CDR_CheckChanged(sender As Object, e As EventArgs)
        If ControlledDrugReportCDRToolStripMenuItem.Checked = False Then
            For I = 0 To PrintAll_DGV.Rows.Count - 1
                PrintAll_DGV.Rows(I).Cells("CDR").Value = 0
            Next
        End If
        Set_CheckBox_Loc()
    End Sub

    ''' <summary>
    ''' Zeroes the MOR column on uncheck.
    ''' </summary>
    Private Sub MOR_CheckChanged(sender As Object, e As EventArgs)
        If MOR_ToolStripMenuItem.Checked = False Then
            For I = 0 To PrintAll_DGV.Rows.Count - 1
                PrintAll_DGV.Rows(I).Cells("MOR").Value = 0
            Next
        End If
        Set_CheckBox_Loc()
    End Sub

    ''' <summary>
    ''' Zeroes the POC column on uncheck.
    ''' </summary>
    Private Sub POC_CheckChanged(sender As Object, e As EventArgs)
        If POC_ToolStripMenuItem.Checked = False Then
            For I = 0 To PrintAll_DGV.Rows.Count - 1
                PrintAll_DGV.Rows(I).Cells("POC").Value = 0
            Next
        End If
        Set_CheckBox_Loc()
    End Sub
    Private Sub PrintAll_Dialog_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Both saves run on every close, in this order: the print selection first, then the column
        ' widths.
        Save_PRTSEL_Config()
        Save_Column_Width()
    End Sub

    Private Sub DataGridView2_Sorted(sender As Object, e As EventArgs) Handles PrintAll_DGV.Sorted
        ' The sort is recorded as the column's header text plus one letter taken from the
        ' SortOrder enum name: Ascending gives "A", Descending gives "D", None gives "N".
        Print_Sort_Name = PrintAll_DGV.SortedColumn.HeaderText
        Print_Sort_Order = PrintAll_DGV.SortOrder.ToString.Substring(0, 1)
    End Sub
    ''' <summary>
    ''' After a resize, Set_CheckBox_Loc runs so its placement follows the new column widths. The
    ''' resize also counts as activity for the auto-logoff timer.
    ''' </summary>
    Private Sub DataGridView2_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs)
        Set_CheckBox_Loc()
        Reset_Auto_Logoff_Timer()
    End Sub
    Private Sub dgv1_MouseUp(sender As Object, e As MouseEventArgs) Handles PrintAll_DGV.MouseUp
        Dim name As String
        Dim hti As DataGridView.HitTestInfo
        Reset_Auto_Logoff_Timer()
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' A click outside any column gives ColumnIndex -1. Columns(-1) then throws, and the
            ' empty Catch ends the handler without showing the menu.
            hti = sender.HitTest(e.X, e.Y)
            Try
                name = PrintAll_DGV.Columns(hti.ColumnIndex).Name
                ' The Tag is reset first, so a click on an unlisted column such as LASTNAME leaves
                ' it empty and suppresses the menu.
                Label_MenuStrip1.Tag = ""
                Select Case name
                    Case Type_Label
                        Label_MenuStrip1.Tag = Type_Label
                    Case Else
                        ' Each listed report column maps to a Tag equal to its own name.
                        ' ClearAllToolStripMenuItem_Click later dispatches on that Tag.
                        Select Case name
                            Case "MAR"
                                Label_MenuStrip1.Tag = "MAR"
                            Case "POS"
                                Label_MenuStrip1.Tag = "POS"
                            Case "MDC"
                                Label_MenuStrip1.Tag = "MDC"
                            Case "MVR"
                                Label_MenuStrip1.Tag = "MVR"
                            Case "PROFILE"
                                Label_MenuStrip1.Tag = "PROFILE"
                            Case "RXLIST"
                                Label_MenuStrip1.Tag = "RXLIST"
                            Case "SHEET"
                                Label_MenuStrip1.Tag = "SHEET"
                            Case "MFR"
                                Label_MenuStrip1.Tag = "MFR"
                            Case "CDR"
                                Label_MenuStrip1.Tag = "CDR"
                            Case "MOR"
                                Label_MenuStrip1.Tag = "MOR"
                            Case "POC"
                                Label_MenuStrip1.Tag = "POC"
                        End Select
                End Select
                ' The menu opens only over a data cell, not a header, and only when a report
                ' column was recognised. It is placed at the click point in screen coordinates.
                If hti.Type = DataGridViewHitTestType.Cell And Label_MenuStrip1.Tag.ToString.Trim.Length > 0 Then
                    Label_MenuStrip1.Location = PrintAll_DGV.PointToScreen(e.Location)
                    Label_MenuStrip1.Show()
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub ClearAllToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearAllToolStripMenuItem.Click
        ' The Tag set on right-click selects which column's handler runs, with the "CLEAR" action.
        ' An empty or unknown Tag matches no case, so nothing happens.
        Select Case Label_MenuStrip1.Tag.ToString()
            Case Type_Label
                Call Check_Label_Click(sender, e, "CLEAR")
            Case "MAR"
                Call MAR_Label_Click(sender, e, "CLEAR")
            Case "POS"
                Call POS_Label_Click(sender, e, "CLEAR")
            Case "MDC"
                Call MDC_Label_Click(sender, e, "CLEAR")
            Case "MVR"
                Call MVR_Label_Click(sender, e, "CLEAR")
            Case "PROFILE"
                Call Profile_Label_Click(sender, e, "CLEAR")
            Case "RXLIST"
                Call RxList_Label_Click(sender, e, "CLEAR")
            ' "PRN_SHEET" is accepted as well as "SHEET". The right-click handler only ever sets
            ' "SHEET".
            Case "PRN_SHEET", "SHEET"
                Call PRN_Sheet_Label_Click(sender, e, "CLEAR")
            Case "MFR"
                Call MFR_Label_Click(sender, e, "CLEAR")
            Case "CDR"
                Call CDR_Label_Click(sender, e, "CLEAR")
            Case "MOR"
                Call MOR_Label_Click(sender, e, "CLEAR")
            Case "POC"
                Call POC_Label_Click(sender, e, "CLEAR")
        End Select

    End Sub

    ''' <summary>
    ''' All values are compared as strings with String.Compare, so numbers sort by text: "10" sorts
    ''' before "9".
    ''' </summary>
    Private Sub DataGrid_SortCompare(sender As Object, e As DataGridViewSortCompareEventArgs) Handles PrintAll_DGV.SortCompare
        ' Sort on the contents of the sorted column.
        e.SortResult = String.Compare(e.CellValue1.ToString(),
                                      e.CellValue2.ToString())

        ' If the values are equal, sort based on the last name.
        If (e.SortResult = 0 AndAlso e.Column.Name <> "LASTNAME") And PrintAll_DGV.Columns("LASTNAME").Visible Then
            ' On a tie, rows are ordered by LASTNAME, but only when LASTNAME is visible and is not
            ' itself the sorted column.
            e.SortResult = String.Compare(
                PrintAll_DGV.Rows(e.RowIndex1).Cells("LASTNAME").Value.ToString(),
                PrintAll_DGV.Rows(e.RowIndex2).Cells("LASTNAME").Value.ToString())
        End If

        ' Setting Handled makes the grid use SortResult instead of its default comparison.
        e.Handled = True

    End Sub

    Private Sub Video_Print_Selection_Click(sender As Object, e As EventArgs) Handles Video_Print_Selection.Click
        ' The Process object created here is not used to start anything. Process.Start passes the
        ' fixed web address to the system's default handler, and any failure is swallowed.
        Dim Dt As New Process
        Try
            System.Diagnostics.Process.Start("https://youtu.be/wBegP9tpM4k")
            Dt.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Out_of_Cycle_Vid_Click(sender As Object, e As EventArgs) Handles Out_of_Cycle_Vid.Click
        ' This follows the same pattern as Video_Print_Selection_Click, with a different video
        ' address.
        Dim Dt As New Process
        Try
            System.Diagnostics.Process.Start("https://youtu.be/5FJ2iMg81S8")
            Dt.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' A named configuration with a count. It is comparable so sorting a collection of these orders
    ''' them by Count.
    ''' </summary>
    Public Structure Config_List_Struc
        Implements IComparable
        Dim Config_Name As String
        Dim Count As Integer

        Public Function CompareTo(obj As Object) As Integer Implements IComparable.CompareTo
            ' obj.count is resolved late-bound on the boxed argument, so obj must carry a Count
            ' member. The result is ascending by Count, and Config_Name has no effect on the
            ' order.
            Return Count.CompareTo(obj.count)
        End Function
    End Structure
End Class
