' Keeps a grid of patient rows and a checklist of facilities in step, so that choosing facilities
' and report checkboxes records which reports each matching patient gets. Each row holds a 0/1
' flag per report column plus a label column named by Type_Label, and PatientList, indexed by row,
' records whether any flag in that row is set; the handlers also mirror this into the row's
' selection. A facility list click applies every checked report box to the rows of the clicked
' facility, while a report checkbox click applies that one report to the rows of all checked
' facilities. Label, MDC and MVR are linked: clearing labels clears MDC and MVR, MDC only touches
' rows already flagged for labels, and MVR forces the label flag on. When every report box ends up
' unchecked, the four checkbox handlers uncheck all facilities, and all click and selection
' handlers finish with Set_buttons.
Imports Common_Non_SQL.PatientData_Functions
Imports Common_Non_SQL.Functions
Imports Common_Non_SQL.Albetix_Functions
Imports Common_Non_SQL.Reports
Imports Common_Non_SQL.SQLite_Functions
Imports Common_Non_SQL.Form_Functions
Imports Common_Non_SQL.Strings
Imports Common_Non_SQL


Partial Public Class PrintAll_Dialog
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sizes the grid from the positions of Start_Date and Clear_Btn, then shrinks the facility
    ''' list by an amount that grows with the number of report menu items that are checked, and
    ''' finally repositions the checkboxes.
    ''' </summary>
    Private Sub PrintAll_Dialog_Resize(sender As Object, e As EventArgs)
        PrintAll_DGV.Width = Start_Date.Location.X - 20
        PrintAll_DGV.Height = Clear_Btn.Location.Y - 60
        ' Counts how many of the eleven report menu items are checked; each one adds to the space
        ' taken away from the facility list below.
        Dim Checked_Reports As Integer = 0
        If MedAdminReportMARToolStripMenuItem.Checked Then Checked_Reports += 1
        If PhysORderSheetPOSToolStripMenuItem.Checked Then Checked_Reports += 1
        If MedDeliveryChecklistMDCToolStripMenuItem.Checked Then Checked_Reports += 1
        If MedVerifReportMVRToolStripMenuItem.Checked Then Checked_Reports += 1
        If RxListRxLstToolStripMenuItem.Checked Then Checked_Reports += 1
        If ProfileReportToolStripMenuItem.Checked Then Checked_Reports += 1
        If MedicationForecastToolStripMenuItem.Checked Then Checked_Reports += 1
        If PRNSheetToolStripMenuItem.Checked Then Checked_Reports += 1
        If ControlledDrugReportCDRToolStripMenuItem.Checked Then Checked_Reports += 1
        If MOR_ToolStripMenuItem.Checked Then Checked_Reports += 1
        If POC_ToolStripMenuItem.Checked Then Checked_Reports += 1
        ' Uses floating division, so with 6 checked items the value is 6 / 3 * 25 = 50, and with 4
        ' checked it is about 33.33.
        Dim PERCENT_CHG As Double = (Checked_Reports) / 3 * 25
        ' Example: a form height of 800 with button heights 30 and 25 and 6 checked items gives
        ' 800 - 30 - 25 - 50 - 330 = 365. CInt rounds any fraction left by the division.
        FacilityCListBox.Height = CInt(Me.Height - Print_SElect_Btn.Height - OK_Button.Height - PERCENT_CHG - 330)
        Set_CheckBox_Loc()
    End Sub

    Private Sub FacilityCListBox_Click(sender As Object, e As EventArgs) Handles FacilityCListBox.Click

        ' Rows is the last valid row index, so the loop below visits every grid row and does
        ' nothing when the grid is empty.
        Dim Rows As Integer = PrintAll_DGV.RowCount - 1
        Dim i As Integer = FacilityCListBox.SelectedIndex
        ' A negative index means no item is selected, so no rows are changed and only the buttons
        ' are refreshed.
        If i < 0 Then ' the user did not click on an item in the list (but some where in the list void area)
            Set_buttons()
            Exit Sub
        End If
        ' The code treats the inverse of the item's checked state, as read at this point, as the
        ' state the item is taking, and applies that to the rows.
        Dim TOGGLE As Boolean = Not FacilityCListBox.GetItemChecked(i)
        ' When a facility is being turned on with no label box checked, labels are checked
        ' automatically, so the facility's rows get at least the label flag.
        If TOGGLE = True And Chk_Fac_Label.Checked = False Then Chk_Fac_Label.Checked = True

        For j = 0 To Rows
            ' Facility IDs are compared after trimming and upper-casing both sides, so " abc" in
            ' the grid matches "ABC" in the list.
            If PrintAll_DGV.Rows(j).Cells("FACILITY_ID").Value.ToString.ToUpper.Trim = FacilityCListBox.SelectedItem.ToString.ToUpper.Trim Then ' FILTER JUST THIS FACILITY
                PrintAll_DGV.Rows(j).Selected = TOGGLE
                If TOGGLE = True Then
                    ' Only the reports whose checkbox is checked are set. When turning a facility
                    ' off, flags for unchecked reports keep their earlier values, so a row can
                    ' stay marked for printing.
                    If Chk_Fac_Label.Checked Then PrintAll_DGV.Rows(j).Cells(Type_Label).Value = 1
                    If Chk_Fac_MAR.Checked Then PrintAll_DGV.Rows(j).Cells("MAR").Value = 1
                    If Chk_Fac_POS.Checked Then PrintAll_DGV.Rows(j).Cells("POS").Value = 1
                    If Chk_Fac_MDC.Checked Then PrintAll_DGV.Rows(j).Cells("MDC").Value = 1
                    If Chk_Fac_MVR.Checked Then PrintAll_DGV.Rows(j).Cells("MVR").Value = 1
                    If Chk_Fac_RxList.Checked Then PrintAll_DGV.Rows(j).Cells("RXLIST").Value = 1
                    If Chk_Fac_Profile.Checked Then PrintAll_DGV.Rows(j).Cells("PROFILE").Value = 1
                    If Chk_Fac_PRN_Sheet.Checked Then PrintAll_DGV.Rows(j).Cells("SHEET").Value = 1
                    If Chk_Fac_Med_ForeCast.Checked Then PrintAll_DGV.Rows(j).Cells("MFR").Value = 1
                    If Chk_Fac_Ctrl_Drug.Checked Then PrintAll_DGV.Rows(j).Cells("CDR").Value = 1
                    If Chk_Fac_MOR.Checked Then PrintAll_DGV.Rows(j).Cells("MOR").Value = 1
                    If Chk_Fac_POC.Checked Then PrintAll_DGV.Rows(j).Cells("POC").Value = 1
                Else
                    If Chk_Fac_Label.Checked Then PrintAll_DGV.Rows(j).Cells(Type_Label).Value = 0
                    If Chk_Fac_MAR.Checked Then PrintAll_DGV.Rows(j).Cells("MAR").Value = 0
                    If Chk_Fac_POS.Checked Then PrintAll_DGV.Rows(j).Cells("POS").Value = 0
                    If Chk_Fac_MDC.Checked Then PrintAll_DGV.Rows(j).Cells("MDC").Value = 0
                    If Chk_Fac_MVR.Checked Then PrintAll_DGV.Rows(j).Cells("MVR").Value = 0
                    If Chk_Fac_RxList.Checked Then PrintAll_DGV.Rows(j).Cells("RXLIST").Value = 0
                    If Chk_Fac_Profile.Checked Then PrintAll_DGV.Rows(j).Cells("PROFILE").Value = 0
                    If Chk_Fac_PRN_Sheet.Checked Then PrintAll_DGV.Rows(j).Cells("SHEET").Value = 0
                    If Chk_Fac_Med_ForeCast.Checked Then PrintAll_DGV.Rows(j).Cells("MFR").Value = 0
                    If Chk_Fac_Ctrl_Drug.Checked Then PrintAll_DGV.Rows(j).Cells("CDR").Value = 0
                    If Chk_Fac_MOR.Checked Then PrintAll_DGV.Rows(j).Cells("MOR").Value = 0
                    If Chk_Fac_POC.Checked Then PrintAll_DGV.Rows(j).Cells("POC").Value = 0
                End If
                ' The row counts as chosen if any of the twelve flags is not 0. The Else branch
                ' marks it chosen.
                If PrintAll_DGV.Rows(j).Cells(Type_Label).Value = 0 _
                    And PrintAll_DGV.Rows(j).Cells("MAR").Value = 0 _
                    And PrintAll_DGV.Rows(j).Cells("POS").Value = 0 _
                    And PrintAll_DGV.Rows(j).Cells("MDC").Value = 0 _
                    And PrintAll_DGV.Rows(j).Cells("RXLIST").Value = 0 _
                    And PrintAll_DGV.Rows(j).Cells("PROFILE").Value = 0 _
                    And PrintAll_DGV.Rows(j).Cells("SHEET").Value = 0 _
                    And PrintAll_DGV.Rows(j).Cells("MFR").Value = 0 _
                    And PrintAll_DGV.Rows(j).Cells("CDR").Value = 0 _
                    And PrintAll_DGV.Rows(j).Cells("MOR").Value = 0 _
                    And PrintAll_DGV.Rows(j).Cells("POC").Value = 0 _
                    And PrintAll_DGV.Rows(j).Cells("MVR").Value = 0 Then
                    PatientList(j) = False
                Else
                    PatientList(j) = True
                End If
                ' Row selection is set again from PatientList, replacing the plain TOGGLE value
                ' set above. The grid highlight therefore matches whether the row has any report.
                PrintAll_DGV.Rows(j).Selected = PatientList(j)
            End If
        Next
        Set_buttons()
    End Sub
    ''' <summary>
    ''' When the last facility is unchecked, every report checkbox is cleared, so the next facility
    ''' click starts from no reports apart from the automatic label check.
    ''' </summary>
    Private Sub FacilityCListBox_SelectedValueChanged(sender As Object, e As EventArgs) Handles FacilityCListBox.SelectedValueChanged
        If FacilityCListBox.CheckedItems.Count = 0 Then
            Chk_Fac_Label.Checked = False
            Chk_Fac_MAR.Checked = False
            Chk_Fac_POS.Checked = False
            Chk_Fac_MDC.Checked = False
            Chk_Fac_MVR.Checked = False
            Chk_Fac_RxList.Checked = False
            Chk_Fac_Profile.Checked = False
            Chk_Fac_PRN_Sheet.Checked = False
            Chk_Fac_MOR.Checked = False
            Chk_Fac_POC.Checked = False
            Chk_Fac_Med_ForeCast.Checked = False
            Chk_Fac_Ctrl_Drug.Checked = False
        End If
        Set_buttons()

    End Sub
    ''' <summary>
    ''' Applies the label flag to every row of every checked facility. When labels are turned off,
    ''' MDC and MVR are also cleared, both on the checkboxes and in the rows.
    ''' </summary>
    Private Sub Chk_Fac_Label_Click(sender As Object, e As EventArgs) Handles Chk_Fac_Label.Click
        Dim Rows As Integer = PrintAll_DGV.RowCount - 1
        Dim Checked As Integer
        If Chk_Fac_Label.Checked Then
            Checked = 1
        Else
            Checked = 0
            ' MDC and MVR are tied to labels. The MDC handler only changes rows whose label flag
            ' is 1, so they are cleared together with labels.
            Chk_Fac_MDC.Checked = False
            Chk_Fac_MVR.Checked = False

        End If
        ' Works on every checked facility, not only the selected one, and visits every grid row
        ' for each of them.
        For i = 0 To FacilityCListBox.CheckedItems.Count - 1
            For j = 0 To Rows
                If PrintAll_DGV.Rows(j).Cells("FACILITY_ID").Value.ToString.ToUpper.Trim = FacilityCListBox.CheckedItems(i).ToString.ToUpper.Trim Then ' FILTER JUST THIS FACILITY
                    PrintAll_DGV.Rows(j).Cells(Type_Label).Value = Checked
                    ' These clears run only when labels are turned off. Turning labels on leaves
                    ' the MDC and MVR flags as they were.
                    If Checked = 0 Then PrintAll_DGV.Rows(j).Cells("MDC").Value = 0
                    If Checked = 0 Then PrintAll_DGV.Rows(j).Cells("MVR").Value = 0

                    ' A row stays in PatientList if any flag is 1. The Else branch is reached only
                    ' when the label flag just written is 0, so Selected receives 0, which
                    ' converts to False.
                    If PrintAll_DGV.Rows(j).Cells(Type_Label).Value = 1 _
                        Or PrintAll_DGV.Rows(j).Cells("MAR").Value = 1 _
                        Or PrintAll_DGV.Rows(j).Cells("POS").Value = 1 _
                        Or PrintAll_DGV.Rows(j).Cells("MDC").Value = 1 _
                        Or PrintAll_DGV.Rows(j).Cells("MVR").Value = 1 _
                        Or PrintAll_DGV.Rows(j).Cells("PROFILE").Value = 1 _
                        Or PrintAll_DGV.Rows(j).Cells("SHEET").Value = 1 _
                        Or PrintAll_DGV.Rows(j).Cells("MFR").Value = 1 _
                        Or PrintAll_DGV.Rows(j).Cells("CDR").Value = 1 _
                        Or PrintAll_DGV.Rows(j).Cells("MOR").Value = 1 _
                        Or PrintAll_DGV.Rows(j).Cells("POC").Value = 1 _
                        Or PrintAll_DGV.Rows(j).Cells("RXLIST").Value = 1 Then
                        PatientList(j) = True
                    Else
                        PrintAll_DGV.Rows(j).Selected = Checked
                        PatientList(j) = False
                    End If

                End If
            Next
        Next
        ' When all twelve report boxes are unchecked, every facility item is unchecked as well, so
        ' the dialog returns to a state with no facility chosen.
        If Not Chk_Fac_Label.Checked And
            Not Chk_Fac_MAR.Checked And
            Not Chk_Fac_POS.Checked And
            Not Chk_Fac_MDC.Checked And
            Not Chk_Fac_MVR.Checked And
            Not Chk_Fac_RxList.Checked And
            Not Chk_Fac_Profile.Checked And
            Not Chk_Fac_PRN_Sheet.Checked And
            Not Chk_Fac_Med_ForeCast.Checked And
            Not Chk_Fac_Ctrl_Drug.Checked And
            Not Chk_Fac_MOR.Checked And
            Not Chk_Fac_POC.Checked Then
            For i = 0 To FacilityCListBox.Items.Count - 1
                FacilityCListBox.SetItemChecked(i, False)
            Next
        End If
        Set_buttons()
    End Sub
    ''' <summary>
    ''' Same flow as the label handler, but only for the MAR column. No other report column is
    ''' touched here.
    ''' </summary>
    Private Sub Chk_Fac_mar_Click(sender As Object, e As EventArgs) Handles Chk_Fac_MAR.Click
        Dim Rows As Integer = PrintAll_DGV.RowCount - 1
        Dim Checked As Integer
        If Chk_Fac_MAR.Checked Then Checked = 1 Else Checked = 0

        For i = 0 To FacilityCListBox.CheckedItems.Count - 1
            For j = 0 To Rows
                If PrintAll_DGV.Rows(j).Cells("FACILITY_ID").Value.ToString.ToUpper.Trim = FacilityCListBox.CheckedItems(i).ToString.ToUpper.Trim Then ' FILTER JUST THIS FACILITY
                    ' The MAR flag is written before the check below, so the check includes the
                    ' new value. When MAR is turned off, a row with no other flags drops out of
                    ' PatientList.
                    PrintAll_DGV.Rows(j).Cells("MAR").Value = Checked
                    If PrintAll_DGV.Rows(j).Cells(Type_Label).Value = 1 _
                        Or PrintAll_DGV.Rows(j).Cells("MAR").Value = 1 _
                        Or PrintAll_DGV.Rows(j).Cells("POS").Value = 1 _
                        Or PrintAll_DGV.Rows(j).Cells("MDC").Value = 1 _
                        Or PrintAll_DGV.Rows(j).Cells("RXLIST").Value = 1 _
                        Or PrintAll_DGV.Rows(j).Cells("PROFILE").Value = 1 _
                        Or PrintAll_DGV.Rows(j).Cells("SHEET").Value = 1 _
                        Or PrintAll_DGV.Rows(j).Cells("MFR").Value = 1 _
                        Or PrintAll_DGV.Rows(j).Cells("CDR").Value = 1 _
                        Or PrintAll_DGV.Rows(j).Cells("MOR").Value = 1 _
                        Or PrintAll_DGV.Rows(j).Cells("POC").Value = 1 _
                        Or PrintAll_DGV.Rows(j).Cells("MVR").Value = 1 Then
                        PatientList(j) = True
                    Else
                        PrintAll_DGV.Rows(j).Selected = Checked
                        PatientList(j) = False
                    End If
                End If
            Next
        Next
        ' Same reset as in the label handler: with no report boxes checked, every facility is
        ' unchecked.
        If Not Chk_Fac_Label.Checked And
            Not Chk_Fac_MAR.Checked And
            Not Chk_Fac_POS.Checked And
            Not Chk_Fac_MDC.Checked And
            Not Chk_Fac_MVR.Checked And
            Not Chk_Fac_RxList.Checked And
            Not Chk_Fac_Profile.Checked And
            Not Chk_Fac_PRN_Sheet.Checked And
            Not Chk_Fac_Med_ForeCast.Checked And
            Not Chk_Fac_Ctrl_Drug.Checked And
            Not Chk_Fac_MOR.Checked And
            Not Chk_Fac_POC.Checked Then
            For i = 0 To FacilityCListBox.Items.Count - 1
                FacilityCListBox.SetItemChecked(i, False)
            Next
        End If
        Set_buttons()

    End Sub
    ''' <summary>
    ''' Applies the MDC flag only to rows of the checked facilities that already have the label flag
    ''' set to 1. Rows without labels are skipped.
    ''' </summary>
    Private Sub Chk_Fac_MDC_Click(sender As Object, e As EventArgs) Handles Chk_Fac_MDC.Click
        Dim Rows As Integer = PrintAll_DGV.RowCount - 1
        Dim Checked As Integer
        If Chk_Fac_MDC.Checked = True Then Checked = 1 Else Checked = 0

        For i = 0 To FacilityCListBox.CheckedItems.Count - 1
            For j = 0 To Rows
                ' Because the row's label flag must be 1 to get past this test, the check below
                ' always finds a 1. Each row reached here therefore stays marked in PatientList,
                ' whether MDC is turned on or off.
                If PrintAll_DGV.Rows(j).Cells("FACILITY_ID").Value.ToString.ToUpper.Trim = FacilityCListBox.CheckedItems(i).ToString.ToUpper.Trim _
                    And PrintAll_DGV.Rows(j).Cells(Type_Label).Value = 1 _
                Then
                    PrintAll_DGV.Rows(j).Cells("MDC").Value = Checked
                    If PrintAll_DGV.Rows(j).Cells(Type_Label).Value = 1 _
                        Or PrintAll_DGV.Rows(j).Cells("MAR").Value = 1 _
                        Or PrintAll_DGV.Rows(j).Cells("POS").Value = 1 _
                        Or PrintAll_DGV.Rows(j).Cells("RXLIST").Value = 1 _
                        Or PrintAll_DGV.Rows(j).Cells("PROFILE").Value = 1 _
                        Or PrintAll_DGV.Rows(j).Cells("SHEET").Value = 1 _
                        Or PrintAll_DGV.Rows(j).Cells("MFR").Value = 1 _
                        Or PrintAll_DGV.Rows(j).Cells("CDR").Value = 1 _
                        Or PrintAll_DGV.Rows(j).Cells("MOR").Value = 1 _
                        Or PrintAll_DGV.Rows(j).Cells("POC").Value = 1 _
                        Or PrintAll_DGV.Rows(j).Cells("MDC").Value = 1 _
                        Or PrintAll_DGV.Rows(j).Cells("MVR").Value = 1 Then
                        PatientList(j) = True
                    Else
                        PrintAll_DGV.Rows(j).Selected = Checked
                        PatientList(j) = False
                    End If


                End If
            Next
        Next
        ' Same reset of the facility checks when no report box remains checked.
        If Not Chk_Fac_Label.Checked And
            Not Chk_Fac_MAR.Checked And
            Not Chk_Fac_POS.Checked And
            Not Chk_Fac_MDC.Checked And
            Not Chk_Fac_MVR.Checked And
            Not Chk_Fac_RxList.Checked And
            Not Chk_Fac_Profile.Checked And
            Not Chk_Fac_PRN_Sheet.Checked And
            Not Chk_Fac_Med_ForeCast.Checked And
            Not Chk_Fac_Ctrl_Drug.Checked And
            Not Chk_Fac_MOR.Checked And
            Not Chk_Fac_POC.Checked Then
            For i = 0 To FacilityCListBox.Items.Count - 1
                FacilityCListBox.SetItemChecked(i, False)
            Next
        End If
        Set_buttons()

    End Sub
    ''' <summary>
    ''' Applies the MVR flag to every row of the checked facilities, and always sets the label flag
    ''' on those rows.
    ''' </summary>
    Private Sub Chk_Fac_MVR_Click(sender As Object, e As EventArgs) Handles Chk_Fac_MVR.Click

        Dim Rows As Integer = PrintAll_DGV.RowCount - 1
        Dim Checked As Integer
        If Chk_Fac_MVR.Checked = True Then Checked = 1 Else Checked = 0

        For i = 0 To FacilityCListBox.CheckedItems.Count - 1
            For j = 0 To Rows
                If PrintAll_DGV.Rows(j).Cells("FACILITY_ID").Value.ToString.ToUpper.Trim = FacilityCListBox.CheckedItems(i).ToString.ToUpper.Trim Then ' FILTER JUST THIS FACILITY
                    ' The label flag is set to 1 even when MVR is being turned off, and the label
                    ' checkbox itself is left unchanged. Each row touched here therefore stays in
                    ' PatientList.
                    PrintAll_DGV.Rows(j).Cells(Type_Label).Value = 1
                    PrintAll_DGV.Rows(j).Cells("MVR").Value = Checked

                    ' With the label flag just forced to 1, this check is always true for the rows
                    ' reached here.
                    If PrintAll_DGV.Rows(j).Cells(Type_Label).Value = 1 _
                        Or PrintAll_DGV.Rows(j).Cells("MAR").Value = 1 _
                        Or PrintAll_DGV.Rows(j).Cells("POS").Value = 1 _
                        Or PrintAll_DGV.Rows(j).Cells("RXLIST").Value = 1 _
                        Or PrintAll_DGV.Rows(j).Cells("PROFILE").Value = 1 _
                        Or PrintAll_DGV.Rows(j).Cells("SHEET").Value = 1 _
                        Or PrintAll_DGV.Rows(j).Cells("MFR").Value = 1 _
                        Or PrintAll_DGV.Rows(j).Cells("CDR").Value = 1 _
                        Or PrintAll_DGV.Rows(j).Cells("MOR").Value = 1 _
                        Or PrintAll_DGV.Rows(j).Cells("POC").Value = 1 _
                        Or PrintAll_DGV.Rows(j).Cells("MDC").Value = 1 _
                        Or PrintAll_DGV.Rows(j).Cells("MVR").Value = 1 Then
                        PatientList(j) = True
                    Else
                        PrintAll_DGV.Rows(j).Selected = Checked
                        PatientList(j) = False
                    End If
                End If
            Next
        Next
        ' Same reset as in the other report handlers: unchecking every report box also unchecks
        ' every facility.
        If Not Chk_Fac_Label.Checked And
            Not Chk_Fac_MAR.Checked And
            Not Chk_Fac_POS.Checked And
            Not Chk_Fac_MDC.Checked And
            Not Chk_Fac_MVR.Checked And
            Not Chk_Fac_RxList.Checked And
            Not Chk_Fac_Profile.Checked And
            Not Chk_Fac_PRN_Sheet.Checked And
            Not Chk_Fac_Med_ForeCast.Checked And
            Not Chk_Fac_Ctrl_Drug.Checked And
            Not Chk_Fac_MOR.Checked And
            Not Chk_Fac_POC.Checked Then
            For i = 0 To FacilityCListBox.Items.Count - 1
                FacilityCListBox.SetItemChecked(i, False)
            Next
        End If
        ' Refreshes the buttons from the updated facility and report state, as every click and
        ' selection handler in this class does as its last step.
        Set_buttons()
    End Sub

End Class
