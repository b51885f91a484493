' HANDLES THE SELECT AND DESELECT MENU ACTIONS FOR EACH PRINT COLUMN OF PRINTALL_DGV. ONLY ROWS
' WHOSE PATIENTLIST FLAG IS TRUE ARE AFFECTED. EACH HANDLER SETS ITS COLUMN TO 1 OR 0. ON DESELECT
' IT DROPS THE PATIENT FROM PATIENTLIST WHEN EVERY PRINT COLUMN IN THAT ROW IS NOW 0. A SECOND
' PASS THEN COPIES PATIENTLIST INTO THE GRID'S ROW SELECTION, AND SET_BUTTONS RUNS LAST. MDC AND
' MVR DEPEND ON THE TYPE_LABEL COLUMN, AND EVERY HANDLER EXCEPT THE LABEL ONE ALSO UPDATES ITS
' MATCHING FACILITY CHECKBOX.
Partial Public Class PrintAll_Dialog
    Inherits System.Windows.Forms.Form

#Region "LABEL CLICK EVENTS"

    ''' <summary>
    ''' A MENU_CLICKED OF "SELECT" TICKS THE LABEL COLUMN. ANY OTHER STRING IS TREATED AS DESELECT.
    ''' PATIENTLIST AND THE GRID ROWS SHARE ONE INDEX, SO PATIENTLIST.COUNT MUST NOT EXCEED
    ''' PRINTALL_DGV'S ROW COUNT, OR ROWS(I) FAILS.
    ''' </summary>
    Private Sub Check_Label_Click(sender As Object, e As System.EventArgs, ByVal Menu_Clicked As String)
        'SET DGV CHECKBOX TRUE / FALSE GIVEN BY LABEL SORT
        If PrintAll_DGV.RowCount > 100 Then Wait_Dialog.Show()

        For I = 0 To PatientList.Count - 1
            ' ROWS WHOSE PATIENT IS NOT IN PATIENTLIST ARE SKIPPED, SO THE MENU ACTION ONLY
            ' CHANGES PATIENTS WHO ARE ALREADY CHOSEN.
            If PatientList.Item(I) Then
                If Menu_Clicked = "SELECT" Then
                    PrintAll_DGV.Rows(I).Cells(Type_Label).Value = 1
                    ' WHITE MARKS MDC AND MVR AS AVAILABLE AGAIN ONCE THE ROW HAS A LABEL. THEIR
                    ' VALUES ARE LEFT AS THEY WERE.
                    PrintAll_DGV.Rows(I).Cells("MDC").Style.BackColor = Color.White
                    PrintAll_DGV.Rows(I).Cells("MVR").Style.BackColor = Color.White
                Else
                    PrintAll_DGV.Rows(I).Cells(Type_Label).Value = 0
                    ' YELLOW MARKS MDC AND MVR AS UNAVAILABLE WITHOUT A LABEL. THEIR VALUES ARE
                    ' CLEARED HERE TOO, SINCE THEY CANNOT BE TICKED WITHOUT A LABEL.
                    PrintAll_DGV.Rows(I).Cells("MDC").Value = 0
                    PrintAll_DGV.Rows(I).Cells("MVR").Value = 0
                    PrintAll_DGV.Rows(I).Cells("MDC").Style.BackColor = Color.LightYellow
                    PrintAll_DGV.Rows(I).Cells("MVR").Style.BackColor = Color.LightYellow

                    ' MDC AND MVR WERE ZEROED JUST ABOVE, SO THE PATIENT DROPS OUT ONLY IF THE
                    ' OTHER NINE COLUMNS ARE ALSO 0. VB'S AND DOES NOT SHORT-CIRCUIT, SO EVERY
                    ' CELL IS READ EACH TIME. EXAMPLE: A ROW WITH ONLY THE LABEL AND MVR TICKED
                    ' ENDS WITH ALL ZEROS AND IS REMOVED.
                    If PrintAll_DGV.Rows(I).Cells("MAR").Value = 0 And PrintAll_DGV.Rows(I).Cells("POS").Value = 0 And PrintAll_DGV.Rows(I).Cells("MDC").Value = 0 And
                       PrintAll_DGV.Rows(I).Cells("RXLIST").Value = 0 And PrintAll_DGV.Rows(I).Cells("PROFILE").Value = 0 And PrintAll_DGV.Rows(I).Cells("MFR").Value = 0 And
                       PrintAll_DGV.Rows(I).Cells("CDR").Value = 0 And PrintAll_DGV.Rows(I).Cells("MOR").Value = 0 And PrintAll_DGV.Rows(I).Cells("POC").Value = 0 And
                       PrintAll_DGV.Rows(I).Cells("SHEET").Value = 0 And PrintAll_DGV.Rows(I).Cells("MVR").Value = 0 Then PatientList.Item(I) = False
                End If
            End If
        Next

        ' SELECTION IS REBUILT FROM PATIENTLIST FOR EVERY ROW, NOT JUST THE CHANGED ONES. ROWS
        ' DROPPED ABOVE THEREFORE LOSE THEIR GRID HIGHLIGHT, AND THE GRID MATCHES PATIENTLIST
        ' EXACTLY.
        For J = 0 To PatientList.Count - 1
            PrintAll_DGV.Rows(J).Selected = PatientList.Item(J)
        Next

        If PrintAll_DGV.RowCount > 100 Then Wait_Dialog.Hide()
        ' RUNS ONLY AFTER BOTH LOOPS HAVE FINISHED, SO IT SEES THE FINAL GRID VALUES AND
        ' PATIENTLIST FLAGS.
        Set_buttons()
    End Sub
    ''' <summary>
    ''' FOLLOWS THE SAME PATTERN AS CHECK_LABEL_CLICK FOR THE MAR COLUMN. IT LEAVES MDC AND MVR
    ''' VALUES AND COLOURS ALONE AND ALSO UPDATES CHK_FAC_MAR.
    ''' </summary>
    Private Sub MAR_Label_Click(sender As Object, e As System.EventArgs, ByVal Menu_Clicked As String)
        'REMOVES FACILITIES CHECKBOXSELECT
        'SET DGV CHECKBOX TRUE / FALSE GIVEN BY LABEL SORT
        If PrintAll_DGV.RowCount > 100 Then Wait_Dialog.Show()

        For I = 0 To PatientList.Count - 1
            If PatientList.Item(I) Then
                If Menu_Clicked = "SELECT"  Then
                    PrintAll_DGV.Rows(I).Cells("MAR").Value = 1
                Else
                    PrintAll_DGV.Rows(I).Cells("MAR").Value = 0
                    ' ON DESELECT THE PATIENT IS REMOVED ONLY WHEN ALL ELEVEN OTHER PRINT COLUMNS,
                    ' INCLUDING THE LABEL, ARE ALSO 0. A SINGLE REMAINING TICK, SUCH AS SHEET = 1,
                    ' KEEPS THE PATIENT SELECTED.
                    If PrintAll_DGV.Rows(I).Cells(Type_Label).Value = 0 And PrintAll_DGV.Rows(I).Cells("POS").Value = 0 And PrintAll_DGV.Rows(I).Cells("MDC").Value = 0 And
                       PrintAll_DGV.Rows(I).Cells("RXLIST").Value = 0 And PrintAll_DGV.Rows(I).Cells("PROFILE").Value = 0 And PrintAll_DGV.Rows(I).Cells("MFR").Value = 0 And
                       PrintAll_DGV.Rows(I).Cells("CDR").Value = 0 And PrintAll_DGV.Rows(I).Cells("MOR").Value = 0 And PrintAll_DGV.Rows(I).Cells("POC").Value = 0 And
                       PrintAll_DGV.Rows(I).Cells("SHEET").Value = 0 And PrintAll_DGV.Rows(I).Cells("MVR").Value = 0 Then PatientList.Item(I) = False

                End If
            End If
        Next

        For J = 0 To PatientList.Count - 1
            PrintAll_DGV.Rows(J).Selected = PatientList.Item(J)
        Next

        ' THE FACILITY MAR BOX IS TICKED ONLY WHEN SELECT-ALL IS CHECKED AND AT LEAST ONE FACILITY
        ' IS SELECTED. OTHERWISE IT IS CLEARED. THE RESULT DOES NOT DEPEND ON MENU_CLICKED, SO A
        ' DESELECT WHILE SELECT-ALL IS ON STILL LEAVES IT TICKED.
        If SelectAllToolStripMenuItem.Checked Then
            If FacilityCListBox.SelectedItems.Count > 0 Then
                Chk_Fac_MAR.Checked = True
            Else
                Chk_Fac_MAR.Checked = False
            End If
        Else
            Chk_Fac_MAR.Checked = False
        End If


        ' USES THE SAME OVER-100-ROWS TEST THAT SHOWED THE DIALOG, SO SHOW AND HIDE STAY PAIRED.
        If PrintAll_DGV.RowCount > 100 Then
            Wait_Dialog.Hide()
        End If
        Set_buttons()

    End Sub

    ''' <summary>
    ''' DOES FOR THE POS COLUMN WHAT MAR_LABEL_CLICK DOES FOR MAR, AND KEEPS CHK_FAC_POS IN STEP
    ''' WITH SELECT-ALL.
    ''' </summary>
    Private Sub POS_Label_Click(sender As Object, e As System.EventArgs, ByVal Menu_Clicked As String)
        'REMOVES FACILITIES CHECKBOXSELECT
        'SET DGV CHECKBOX TRUE / FALSE GIVEN BY LABEL SORT
        If PrintAll_DGV.RowCount > 100 Then Wait_Dialog.Show()

        For I = 0 To PatientList.Count - 1
            If PatientList.Item(I) Then
                If Menu_Clicked = "SELECT" Then
                    PrintAll_DGV.Rows(I).Cells("POS").Value = 1
                Else
                    PrintAll_DGV.Rows(I).Cells("POS").Value = 0
                    ' THE ROW COUNTS AS EMPTY ONLY IF THE LABEL AND EVERY OTHER PRINT COLUMN ARE
                    ' 0. ONLY THEN IS THE PATIENT DROPPED.
                    If PrintAll_DGV.Rows(I).Cells(Type_Label).Value = 0 And PrintAll_DGV.Rows(I).Cells("MAR").Value = 0 And PrintAll_DGV.Rows(I).Cells("MDC").Value = 0 And
                       PrintAll_DGV.Rows(I).Cells("RXLIST").Value = 0 And PrintAll_DGV.Rows(I).Cells("PROFILE").Value = 0 And PrintAll_DGV.Rows(I).Cells("MFR").Value = 0 And
                       PrintAll_DGV.Rows(I).Cells("CDR").Value = 0 And PrintAll_DGV.Rows(I).Cells("MOR").Value = 0 And PrintAll_DGV.Rows(I).Cells("POC").Value = 0 And
                       PrintAll_DGV.Rows(I).Cells("SHEET").Value = 0 And PrintAll_DGV.Rows(I).Cells("MVR").Value = 0 Then PatientList.Item(I) = False

                End If
            End If
        Next

        For J = 0 To PatientList.Count - 1
            PrintAll_DGV.Rows(J).Selected = PatientList.Item(J)
        Next
      
        ' THE SAME SELECT-ALL AND FACILITY RULE AS THE MAR HANDLER, APPLIED TO CHK_FAC_POS.
        If SelectAllToolStripMenuItem.Checked Then
            If FacilityCListBox.SelectedItems.Count > 0 Then
                Chk_Fac_POS.Checked = True
            Else
                Chk_Fac_POS.Checked = False
            End If
        Else
            Chk_Fac_POS.Checked = False
        End If


        If PrintAll_DGV.RowCount > 100 Then Wait_Dialog.Hide()
        Set_buttons()
    End Sub

    ''' <summary>
    ''' UNLIKE THE MAR AND POS HANDLERS, SELECT HERE ALSO REQUIRES THE ROW'S TYPE_LABEL CELL TO BE
    ''' 1. THIS MATCHES THE RULE IN CHECK_LABEL_CLICK THAT MDC CANNOT STAY TICKED WITHOUT A LABEL.
    ''' </summary>
    Private Sub MDC_Label_Click(sender As Object, e As System.EventArgs, ByVal Menu_Clicked As String)
        'REMOVES FACILITIES CHECKBOXSELECT
        'SET DGV CHECKBOX TRUE / FALSE GIVEN BY LABEL SORT
        If PrintAll_DGV.RowCount > 100 Then Wait_Dialog.Show()

        For I = 0 To PatientList.Count - 1
            If PatientList.Item(I) Then
                ' A ROW WITHOUT A LABEL FALLS INTO THE ELSE BRANCH EVEN ON SELECT. ITS MDC IS SET
                ' TO 0, AND IF NOTHING ELSE IS TICKED THE PATIENT IS DROPPED. EXAMPLE: SELECT ON A
                ' ROW WITH LABEL 0 AND NO OTHER TICKS REMOVES THAT PATIENT FROM PATIENTLIST.
                If Menu_Clicked = "SELECT" And PrintAll_DGV.Rows(I).Cells(Type_Label).Value = 1 Then
                    PrintAll_DGV.Rows(I).Cells("MDC").Value = 1
                Else
                    PrintAll_DGV.Rows(I).Cells("MDC").Value = 0
                    If PrintAll_DGV.Rows(I).Cells(Type_Label).Value = 0 And PrintAll_DGV.Rows(I).Cells("MAR").Value = 0 And PrintAll_DGV.Rows(I).Cells("POS").Value = 0 And
                       PrintAll_DGV.Rows(I).Cells("RXLIST").Value = 0 And PrintAll_DGV.Rows(I).Cells("MFR").Value = 0 And
                       PrintAll_DGV.Rows(I).Cells("CDR").Value = 0 And PrintAll_DGV.Rows(I).Cells("MOR").Value = 0 And PrintAll_DGV.Rows(I).Cells("POC").Value = 0 And
                       PrintAll_DGV.Rows(I).Cells("PROFILE").Value = 0 And PrintAll_DGV.Rows(I).Cells("SHEET").Value = 0 And PrintAll_DGV.Rows(I).Cells("MVR").Value = 0 Then PatientList.Item(I) = False

                End If
            End If
        Next

        For J = 0 To PatientList.Count - 1
            PrintAll_DGV.Rows(J).Selected = PatientList.Item(J)
        Next

        ' THE FACILITY MDC BOX FOLLOWS SELECT-ALL AND THE FACILITY SELECTION. IT DOES NOT CHECK
        ' WHETHER ANY ROW ACTUALLY RECEIVED MDC.
        If SelectAllToolStripMenuItem.Checked Then
            If FacilityCListBox.SelectedItems.Count > 0 Then
                Chk_Fac_MDC.Checked = True
            Else
                Chk_Fac_MDC.Checked = False
            End If
        Else
            Chk_Fac_MDC.Checked = False
        End If


        If PrintAll_DGV.RowCount > 100 Then Wait_Dialog.Hide()
        Set_buttons()
    End Sub

    ''' <summary>
    ''' THE SAME LABEL-GATED LOGIC AS MDC_LABEL_CLICK, APPLIED TO THE MVR COLUMN AND CHK_FAC_MVR.
    ''' </summary>
    Private Sub MVR_Label_Click(sender As Object, e As System.EventArgs, ByVal Menu_Clicked As String)
        'REMOVES FACILITIES CHECKBOXSELECT
        'SET DGV CHECKBOX TRUE / FALSE GIVEN BY LABEL SORT
        If PrintAll_DGV.RowCount > 100 Then Wait_Dialog.Show()

        For I = 0 To PatientList.Count - 1
            If PatientList.Item(I) Then
                ' AS WITH MDC, SELECT ON A ROW WHOSE TYPE_LABEL IS NOT 1 CLEARS MVR INSTEAD OF
                ' SETTING IT, AND THE ROW MAY THEN LEAVE PATIENTLIST.
                If Menu_Clicked = "SELECT" And PrintAll_DGV.Rows(I).Cells(Type_Label).Value = 1 Then
                    PrintAll_DGV.Rows(I).Cells("MVR").Value = 1
                Else
                    PrintAll_DGV.Rows(I).Cells("MVR").Value = 0
                    If PrintAll_DGV.Rows(I).Cells(Type_Label).Value = 0 And PrintAll_DGV.Rows(I).Cells("MAR").Value = 0 And PrintAll_DGV.Rows(I).Cells("POS").Value = 0 And
                       PrintAll_DGV.Rows(I).Cells("RXLIST").Value = 0 And PrintAll_DGV.Rows(I).Cells("PROFILE").Value = 0 And PrintAll_DGV.Rows(I).Cells("MFR").Value = 0 And
                       PrintAll_DGV.Rows(I).Cells("CDR").Value = 0 And PrintAll_DGV.Rows(I).Cells("MOR").Value = 0 And PrintAll_DGV.Rows(I).Cells("POC").Value = 0 And
                       PrintAll_DGV.Rows(I).Cells("SHEET").Value = 0 And PrintAll_DGV.Rows(I).Cells("MDC").Value = 0 Then PatientList.Item(I) = False

                End If
            End If
        Next

        ' THE GRID SELECTION IS RESYNCED AFTER THE LOOP, SO PATIENTS DROPPED BY THE ELSE BRANCH
        ' ARE UNHIGHLIGHTED.
        For J = 0 To PatientList.Count - 1
            PrintAll_DGV.Rows(J).Selected = PatientList.Item(J)
        Next

        If SelectAllToolStripMenuItem.Checked Then
            If FacilityCListBox.SelectedItems.Count > 0 Then
                Chk_Fac_MVR.Checked = True
            Else
                Chk_Fac_MVR.Checked = False
            End If
        Else
            Chk_Fac_MVR.Checked = False
        End If


        If PrintAll_DGV.RowCount > 100 Then Wait_Dialog.Hide()
        Set_buttons()
    End Sub

    ''' <summary>
    ''' DOES FOR THE RXLIST COLUMN WHAT MAR_LABEL_CLICK DOES FOR MAR, WITH NO DEPENDENCE ON THE
    ''' LABEL COLUMN.
    ''' </summary>
    Private Sub RxList_Label_Click(sender As Object, e As System.EventArgs, ByVal Menu_Clicked As String)
        'REMOVES FACILITIES CHECKBOXSELECT
        'SET DGV CHECKBOX TRUE / FALSE GIVEN BY LABEL SORT
        If PrintAll_DGV.RowCount > 100 Then Wait_Dialog.Show()

        For I = 0 To PatientList.Count - 1
            If PatientList.Item(I) Then
                If Menu_Clicked = "SELECT" Then
                    PrintAll_DGV.Rows(I).Cells("RXLIST").Value = 1
                Else
                    PrintAll_DGV.Rows(I).Cells("RXLIST").Value = 0
                    ' THE EMPTY-ROW TEST COVERS THE LABEL AND THE OTHER TEN PRINT COLUMNS. ONLY A
                    ' FULLY ZERO ROW REMOVES THE PATIENT.
                    If PrintAll_DGV.Rows(I).Cells(Type_Label).Value = 0 And PrintAll_DGV.Rows(I).Cells("MAR").Value = 0 And PrintAll_DGV.Rows(I).Cells("MDC").Value = 0 And
                       PrintAll_DGV.Rows(I).Cells("POS").Value = 0 And PrintAll_DGV.Rows(I).Cells("MFR").Value = 0 And
                       PrintAll_DGV.Rows(I).Cells("CDR").Value = 0 And PrintAll_DGV.Rows(I).Cells("MOR").Value = 0 And PrintAll_DGV.Rows(I).Cells("POC").Value = 0 And
                       PrintAll_DGV.Rows(I).Cells("PROFILE").Value = 0 And PrintAll_DGV.Rows(I).Cells("SHEET").Value = 0 And PrintAll_DGV.Rows(I).Cells("MVR").Value = 0 Then PatientList.Item(I) = False

                End If
            End If
        Next

        For J = 0 To PatientList.Count - 1
            PrintAll_DGV.Rows(J).Selected = PatientList.Item(J)
        Next

        ' CHK_FAC_RXLIST IS TICKED ONLY WHILE SELECT-ALL IS ON AND AT LEAST ONE FACILITY IS
        ' SELECTED.
        If SelectAllToolStripMenuItem.Checked Then
            If FacilityCListBox.SelectedItems.Count > 0 Then
                Chk_Fac_RxList.Checked = True
            Else
                Chk_Fac_RxList.Checked = False
            End If
        Else
            Chk_Fac_RxList.Checked = False
        End If


        If PrintAll_DGV.RowCount > 100 Then Wait_Dialog.Hide()
        Set_buttons()
    End Sub

    ''' <summary>
    ''' DOES FOR THE PROFILE COLUMN WHAT MAR_LABEL_CLICK DOES FOR MAR, AND KEEPS CHK_FAC_PROFILE IN
    ''' STEP.
    ''' </summary>
    Private Sub Profile_Label_Click(sender As Object, e As System.EventArgs, ByVal Menu_Clicked As String)
        'REMOVES FACILITIES CHECKBOXSELECT
        'SET DGV CHECKBOX TRUE / FALSE GIVEN BY LABEL SORT
        If PrintAll_DGV.RowCount > 100 Then Wait_Dialog.Show()

        For I = 0 To PatientList.Count - 1
            If PatientList.Item(I) Then
                If Menu_Clicked = "SELECT" Then
                    PrintAll_DGV.Rows(I).Cells("PROFILE").Value = 1
                Else
                    PrintAll_DGV.Rows(I).Cells("PROFILE").Value = 0
                    ' THE PATIENT STAYS IN PATIENTLIST IF ANY OTHER COLUMN, INCLUDING THE LABEL,
                    ' IS STILL 1.
                    If PrintAll_DGV.Rows(I).Cells(Type_Label).Value = 0 And PrintAll_DGV.Rows(I).Cells("MAR").Value = 0 And PrintAll_DGV.Rows(I).Cells("MDC").Value = 0 And
                       PrintAll_DGV.Rows(I).Cells("RXLIST").Value = 0 And PrintAll_DGV.Rows(I).Cells("POS").Value = 0 And PrintAll_DGV.Rows(I).Cells("MFR").Value = 0 And
                       PrintAll_DGV.Rows(I).Cells("CDR").Value = 0 And PrintAll_DGV.Rows(I).Cells("MOR").Value = 0 And PrintAll_DGV.Rows(I).Cells("POC").Value = 0 And
                       PrintAll_DGV.Rows(I).Cells("SHEET").Value = 0 And PrintAll_DGV.Rows(I).Cells("MVR").Value = 0 Then PatientList.Item(I) = False

                End If
            End If
        Next

        For J = 0 To PatientList.Count - 1
            PrintAll_DGV.Rows(J).Selected = PatientList.Item(J)
        Next

        ' THE SAME FACILITY RULE AS THE OTHER HANDLERS, APPLIED TO CHK_FAC_PROFILE.
        If SelectAllToolStripMenuItem.Checked Then
            If FacilityCListBox.SelectedItems.Count > 0 Then
                Chk_Fac_Profile.Checked = True
            Else
                Chk_Fac_Profile.Checked = False
            End If
        Else
            Chk_Fac_Profile.Checked = False
        End If


        ' THE WAIT DIALOG IS HIDDEN BEFORE SET_BUTTONS, THE SAME ORDER AS IN EVERY HANDLER ABOVE.
        If PrintAll_DGV.RowCount > 100 Then Wait_Dialog.Hide()
        Set_buttons()
    End Sub
#End Region

End Class
