' Keeps a per-patient print grid in step with facility-wide report checkboxes. Clicking one of
' these checkboxes writes 1 or 0 into that report's column for every grid row whose facility is
' checked in FacilityCListBox. Each handler then rebuilds the row's PatientList entry from all
' twelve report columns, so a row stays marked while any report is still set, and it is deselected
' and unmarked when none is. When every facility report checkbox ends up off, all facility ticks
' are cleared as well, and Set_buttons runs last so it sees the final grid, PatientList and
' facility list.
Partial Public Class PrintAll_Dialog
    Inherits System.Windows.Forms.Form

    Private Sub Chk_Fac_RxList_Click(sender As Object, e As EventArgs) Handles Chk_Fac_RxList.Click

        ' Click fires after the checkbox has toggled, so Checked already holds the new state; Flag
        ' turns it into the 1 or 0 that the report columns store.
        Dim Flag% = If(Chk_Fac_RxList.Checked, 1, 0)
        ' If no facility is checked, the loops do nothing and only the final check and Set_buttons
        ' run. A facility checked twice just repeats the same writes.
        For i As Integer = 0 To FacilityCListBox.CheckedItems.Count - 1
            For R = 0 To PrintAll_DGV.RowCount - 1
                ' Matching ignores case and surrounding spaces, so a list item "abc " matches a
                ' row whose FACILITY_ID is "ABC".
                If PrintAll_DGV.Rows(R).Cells("FACILITY_ID").Value.ToString.ToUpper.Trim = FacilityCListBox.CheckedItems(i).ToString.ToUpper.Trim Then
                    PrintAll_DGV.Rows(R).Cells("RXLIST").Value = Flag
                    ' A row counts as chosen if any of the twelve report columns, including the
                    ' one just written, equals 1. PatientList is indexed by grid row, so it needs
                    ' an entry for every row.
                    If PrintAll_DGV.Rows(R).Cells(Type_Label).Value = 1 Or PrintAll_DGV.Rows(R).Cells("MAR").Value = 1 Or PrintAll_DGV.Rows(R).Cells("POS").Value = 1 Or PrintAll_DGV.Rows(R).Cells("RXLIST").Value = 1 Or PrintAll_DGV.Rows(R).Cells("PROFILE").Value = 1 Or PrintAll_DGV.Rows(R).Cells("SHEET").Value = 1 Or PrintAll_DGV.Rows(R).Cells("MFR").Value = 1 Or PrintAll_DGV.Rows(R).Cells("CDR").Value = 1 Or PrintAll_DGV.Rows(R).Cells("MOR").Value = 1 Or PrintAll_DGV.Rows(R).Cells("POC").Value = 1 Or PrintAll_DGV.Rows(R).Cells("MDC").Value = 1 Or PrintAll_DGV.Rows(R).Cells("MVR").Value = 1 Then
                        PatientList(R) = True
                    Else
                        ' RXLIST was just set to Flag and is part of the test above, so this
                        ' branch is reached only when Flag is 0, and the row is always deselected
                        ' here.
                        PrintAll_DGV.Rows(R).Selected = Flag
                        PatientList(R) = False
                    End If
                End If
            Next
        Next
        ' The facility ticks are dropped only when all twelve facility report checkboxes are off,
        ' and then every list item is unchecked, not just the ones processed above.
        If Chk_Fac_Label.Checked = False And Chk_Fac_MAR.Checked = False And Chk_Fac_POS.Checked = False And Chk_Fac_MDC.Checked = False And Chk_Fac_MVR.Checked = False And Chk_Fac_RxList.Checked = False And Chk_Fac_Profile.Checked = False And Chk_Fac_PRN_Sheet.Checked = False And Chk_Fac_Med_ForeCast.Checked = False And Chk_Fac_Ctrl_Drug.Checked = False And Chk_Fac_MOR.Checked = False And Chk_Fac_POC.Checked = False Then

            For i As Integer = 0 To FacilityCListBox.Items.Count - 1
                FacilityCListBox.SetItemChecked(i, False)
            Next
        End If
        ' Called after all grid, PatientList and list changes so that it reads the final state.
        Set_buttons()

    End Sub

    Private Sub Chk_Fac_pos_Click(sender As Object, e As EventArgs) Handles Chk_Fac_POS.Click

        ' Same steps as the RxList handler, but this one writes the POS column.
        Dim Flag% = If(Chk_Fac_POS.Checked, 1, 0)
        For i As Integer = 0 To FacilityCListBox.CheckedItems.Count - 1
            For R = 0 To PrintAll_DGV.RowCount - 1
                If PrintAll_DGV.Rows(R).Cells("FACILITY_ID").Value.ToString.ToUpper.Trim = FacilityCListBox.CheckedItems(i).ToString.ToUpper.Trim Then
                    PrintAll_DGV.Rows(R).Cells("POS").Value = Flag
                    ' Example: unchecking POS for a facility whose row still has MAR = 1 leaves
                    ' PatientList(R) True. If POS was that row's only report, the row falls
                    ' through to the Else.
                    If PrintAll_DGV.Rows(R).Cells(Type_Label).Value = 1 Or PrintAll_DGV.Rows(R).Cells("MAR").Value = 1 Or PrintAll_DGV.Rows(R).Cells("POS").Value = 1 Or PrintAll_DGV.Rows(R).Cells("RXLIST").Value = 1 Or PrintAll_DGV.Rows(R).Cells("PROFILE").Value = 1 Or PrintAll_DGV.Rows(R).Cells("SHEET").Value = 1 Or PrintAll_DGV.Rows(R).Cells("MFR").Value = 1 Or PrintAll_DGV.Rows(R).Cells("CDR").Value = 1 Or PrintAll_DGV.Rows(R).Cells("MOR").Value = 1 Or PrintAll_DGV.Rows(R).Cells("POC").Value = 1 Or PrintAll_DGV.Rows(R).Cells("MDC").Value = 1 Or PrintAll_DGV.Rows(R).Cells("MVR").Value = 1 Then
                        PatientList(R) = True
                    Else
                        ' Flag must be 0 here, because a 1 would have made POS pass the test, so
                        ' the row loses its selection.
                        PrintAll_DGV.Rows(R).Selected = Flag
                        PatientList(R) = False
                    End If
                End If
            Next
        Next

        ' Clearing FacilityCListBox here means the next report checkbox click changes no rows
        ' until a facility is ticked again.
        If Chk_Fac_Label.Checked = False And Chk_Fac_MAR.Checked = False And Chk_Fac_POS.Checked = False And Chk_Fac_MDC.Checked = False And Chk_Fac_MVR.Checked = False And Chk_Fac_RxList.Checked = False And Chk_Fac_Profile.Checked = False And Chk_Fac_PRN_Sheet.Checked = False And Chk_Fac_Med_ForeCast.Checked = False And Chk_Fac_Ctrl_Drug.Checked = False And Chk_Fac_MOR.Checked = False And Chk_Fac_POC.Checked = False Then

            For i As Integer = 0 To FacilityCListBox.Items.Count - 1
                FacilityCListBox.SetItemChecked(i, False)
            Next
        End If
        ' Runs whether or not the facility list was cleared.
        Set_buttons()
    End Sub

    Private Sub Chk_Fac_Profile_Click(sender As Object, e As EventArgs) Handles Chk_Fac_Profile.Click

        ' Writes the PROFILE column for rows of the checked facilities.
        Dim Flag% = If(Chk_Fac_Profile.Checked, 1, 0)
        For i As Integer = 0 To FacilityCListBox.CheckedItems.Count - 1
            For R = 0 To PrintAll_DGV.RowCount - 1
                If PrintAll_DGV.Rows(R).Cells("FACILITY_ID").Value.ToString.ToUpper.Trim = FacilityCListBox.CheckedItems(i).ToString.ToUpper.Trim Then
                    PrintAll_DGV.Rows(R).Cells("PROFILE").Value = Flag
                    ' Checking Profile always lands in the True branch, since PROFILE now equals
                    ' 1; only unchecking can clear a row.
                    If PrintAll_DGV.Rows(R).Cells(Type_Label).Value = 1 Or PrintAll_DGV.Rows(R).Cells("MAR").Value = 1 Or PrintAll_DGV.Rows(R).Cells("POS").Value = 1 Or PrintAll_DGV.Rows(R).Cells("RXLIST").Value = 1 Or PrintAll_DGV.Rows(R).Cells("PROFILE").Value = 1 Or PrintAll_DGV.Rows(R).Cells("SHEET").Value = 1 Or PrintAll_DGV.Rows(R).Cells("MFR").Value = 1 Or PrintAll_DGV.Rows(R).Cells("CDR").Value = 1 Or PrintAll_DGV.Rows(R).Cells("MOR").Value = 1 Or PrintAll_DGV.Rows(R).Cells("POC").Value = 1 Or PrintAll_DGV.Rows(R).Cells("MDC").Value = 1 Or PrintAll_DGV.Rows(R).Cells("MVR").Value = 1 Then
                        PatientList(R) = True
                    Else
                        PrintAll_DGV.Rows(R).Selected = Flag
                        PatientList(R) = False
                    End If
                End If
            Next
        Next
        ' Rows already written keep their PROFILE value of 0; only the list ticks are reset here.
        If Chk_Fac_Label.Checked = False And Chk_Fac_MAR.Checked = False And Chk_Fac_POS.Checked = False And Chk_Fac_MDC.Checked = False And Chk_Fac_MVR.Checked = False And Chk_Fac_RxList.Checked = False And Chk_Fac_Profile.Checked = False And Chk_Fac_PRN_Sheet.Checked = False And Chk_Fac_Med_ForeCast.Checked = False And Chk_Fac_Ctrl_Drug.Checked = False And Chk_Fac_MOR.Checked = False And Chk_Fac_POC.Checked = False Then

            For i As Integer = 0 To FacilityCListBox.Items.Count - 1
                FacilityCListBox.SetItemChecked(i, False)
            Next
        End If
        Set_buttons()
    End Sub

    Private Sub Chk_Fac_Prn_Sheet_Click(sender As Object, e As EventArgs) Handles Chk_Fac_PRN_Sheet.Click

        ' The PRN sheet checkbox drives the grid column named SHEET.
        Dim Flag% = If(Chk_Fac_PRN_Sheet.Checked, 1, 0)
        For i As Integer = 0 To FacilityCListBox.CheckedItems.Count - 1
            For R = 0 To PrintAll_DGV.RowCount - 1
                If PrintAll_DGV.Rows(R).Cells("FACILITY_ID").Value.ToString.ToUpper.Trim = FacilityCListBox.CheckedItems(i).ToString.ToUpper.Trim Then
                    PrintAll_DGV.Rows(R).Cells("SHEET").Value = Flag
                    ' Rows of unchecked facilities are never visited, so their PatientList entries
                    ' and selection stay as they were.
                    If PrintAll_DGV.Rows(R).Cells(Type_Label).Value = 1 Or PrintAll_DGV.Rows(R).Cells("MAR").Value = 1 Or PrintAll_DGV.Rows(R).Cells("POS").Value = 1 Or PrintAll_DGV.Rows(R).Cells("RXLIST").Value = 1 Or PrintAll_DGV.Rows(R).Cells("PROFILE").Value = 1 Or PrintAll_DGV.Rows(R).Cells("SHEET").Value = 1 Or PrintAll_DGV.Rows(R).Cells("MFR").Value = 1 Or PrintAll_DGV.Rows(R).Cells("CDR").Value = 1 Or PrintAll_DGV.Rows(R).Cells("MOR").Value = 1 Or PrintAll_DGV.Rows(R).Cells("POC").Value = 1 Or PrintAll_DGV.Rows(R).Cells("MDC").Value = 1 Or PrintAll_DGV.Rows(R).Cells("MVR").Value = 1 Then
                        PatientList(R) = True
                    Else
                        PrintAll_DGV.Rows(R).Selected = Flag
                        PatientList(R) = False
                    End If
                End If
            Next
        Next
        ' The test reads all twelve checkboxes, so it passes only when this click removed the last
        ' active facility report.
        If Chk_Fac_Label.Checked = False And Chk_Fac_MAR.Checked = False And Chk_Fac_POS.Checked = False And Chk_Fac_MDC.Checked = False And Chk_Fac_MVR.Checked = False And Chk_Fac_RxList.Checked = False And Chk_Fac_Profile.Checked = False And Chk_Fac_PRN_Sheet.Checked = False And Chk_Fac_Med_ForeCast.Checked = False And Chk_Fac_Ctrl_Drug.Checked = False And Chk_Fac_MOR.Checked = False And Chk_Fac_POC.Checked = False Then

            For i As Integer = 0 To FacilityCListBox.Items.Count - 1
                FacilityCListBox.SetItemChecked(i, False)
            Next
        End If
        Set_buttons()
    End Sub

    Private Sub Chk_Fac_MFR_Click(sender As Object, e As EventArgs) Handles Chk_Fac_Med_ForeCast.Click

        ' The forecast checkbox drives the MFR column.
        Dim Flag% = If(Chk_Fac_Med_ForeCast.Checked, 1, 0)
        For i As Integer = 0 To FacilityCListBox.CheckedItems.Count - 1
            For R = 0 To PrintAll_DGV.RowCount - 1
                If PrintAll_DGV.Rows(R).Cells("FACILITY_ID").Value.ToString.ToUpper.Trim = FacilityCListBox.CheckedItems(i).ToString.ToUpper.Trim Then
                    PrintAll_DGV.Rows(R).Cells("MFR").Value = Flag
                    ' Testing all twelve columns rather than only MFR keeps PatientList true for
                    ' rows that still have reports set through other checkboxes.
                    If PrintAll_DGV.Rows(R).Cells(Type_Label).Value = 1 Or PrintAll_DGV.Rows(R).Cells("MAR").Value = 1 Or PrintAll_DGV.Rows(R).Cells("POS").Value = 1 Or PrintAll_DGV.Rows(R).Cells("RXLIST").Value = 1 Or PrintAll_DGV.Rows(R).Cells("PROFILE").Value = 1 Or PrintAll_DGV.Rows(R).Cells("SHEET").Value = 1 Or PrintAll_DGV.Rows(R).Cells("MFR").Value = 1 Or PrintAll_DGV.Rows(R).Cells("CDR").Value = 1 Or PrintAll_DGV.Rows(R).Cells("MOR").Value = 1 Or PrintAll_DGV.Rows(R).Cells("POC").Value = 1 Or PrintAll_DGV.Rows(R).Cells("MDC").Value = 1 Or PrintAll_DGV.Rows(R).Cells("MVR").Value = 1 Then
                        PatientList(R) = True
                    Else
                        ' Selected receives Flag converted to Boolean; Flag is 0 on this path, so
                        ' the result is False.
                        PrintAll_DGV.Rows(R).Selected = Flag
                        PatientList(R) = False
                    End If
                End If
            Next
        Next
        If Chk_Fac_Label.Checked = False And Chk_Fac_MAR.Checked = False And Chk_Fac_POS.Checked = False And Chk_Fac_MDC.Checked = False And Chk_Fac_MVR.Checked = False And Chk_Fac_RxList.Checked = False And Chk_Fac_Profile.Checked = False And Chk_Fac_PRN_Sheet.Checked = False And Chk_Fac_Med_ForeCast.Checked = False And Chk_Fac_Ctrl_Drug.Checked = False And Chk_Fac_MOR.Checked = False And Chk_Fac_POC.Checked = False Then

            For i As Integer = 0 To FacilityCListBox.Items.Count - 1
                FacilityCListBox.SetItemChecked(i, False)
            Next
        End If
        Set_buttons()
    End Sub

    Private Sub Chk_Fac_CDR_Click(sender As Object, e As EventArgs) Handles Chk_Fac_Ctrl_Drug.Click

        ' The controlled-drug checkbox drives the CDR column.
        Dim Flag% = If(Chk_Fac_Ctrl_Drug.Checked, 1, 0)
        For i As Integer = 0 To FacilityCListBox.CheckedItems.Count - 1
            For R = 0 To PrintAll_DGV.RowCount - 1
                If PrintAll_DGV.Rows(R).Cells("FACILITY_ID").Value.ToString.ToUpper.Trim = FacilityCListBox.CheckedItems(i).ToString.ToUpper.Trim Then
                    ' Overwrites whatever CDR value the row had, so every row of a checked
                    ' facility ends up matching the checkbox.
                    PrintAll_DGV.Rows(R).Cells("CDR").Value = Flag
                    If PrintAll_DGV.Rows(R).Cells(Type_Label).Value = 1 Or PrintAll_DGV.Rows(R).Cells("MAR").Value = 1 Or PrintAll_DGV.Rows(R).Cells("POS").Value = 1 Or PrintAll_DGV.Rows(R).Cells("RXLIST").Value = 1 Or PrintAll_DGV.Rows(R).Cells("PROFILE").Value = 1 Or PrintAll_DGV.Rows(R).Cells("SHEET").Value = 1 Or PrintAll_DGV.Rows(R).Cells("MFR").Value = 1 Or PrintAll_DGV.Rows(R).Cells("CDR").Value = 1 Or PrintAll_DGV.Rows(R).Cells("MOR").Value = 1 Or PrintAll_DGV.Rows(R).Cells("POC").Value = 1 Or PrintAll_DGV.Rows(R).Cells("MDC").Value = 1 Or PrintAll_DGV.Rows(R).Cells("MVR").Value = 1 Then
                        PatientList(R) = True
                    Else
                        ' Reached only when unchecking leaves the row with no report set, so the
                        ' row is deselected and then unmarked.
                        PrintAll_DGV.Rows(R).Selected = Flag
                        PatientList(R) = False
                    End If
                End If
            Next
        Next
        ' Same reset as the other handlers: with no facility report left checked, every facility
        ' item is unticked.
        If Chk_Fac_Label.Checked = False And Chk_Fac_MAR.Checked = False And Chk_Fac_POS.Checked = False And Chk_Fac_MDC.Checked = False And Chk_Fac_MVR.Checked = False And Chk_Fac_RxList.Checked = False And Chk_Fac_Profile.Checked = False And Chk_Fac_PRN_Sheet.Checked = False And Chk_Fac_Med_ForeCast.Checked = False And Chk_Fac_Ctrl_Drug.Checked = False And Chk_Fac_MOR.Checked = False And Chk_Fac_POC.Checked = False Then

            For i As Integer = 0 To FacilityCListBox.Items.Count - 1
                FacilityCListBox.SetItemChecked(i, False)
            Next
        End If
        ' Called last, after the grid, PatientList and facility list are all updated.
        Set_buttons()

    End Sub

End Class
