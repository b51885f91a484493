' Lets the user choose which columns of one of three grids are shown, and in what order, using two
' lists: sourcelst holds hidden columns and targetlst holds shown ones. In each row, cell 0 is an
' order key and cell 1 is the column header text. sColView picks the grid and its column list:
' PatientInfo.Med_GridView with Meds_Cols, Main.DataGridView2 with Patient_Cols, or otherwise
' PrintAll_Dialog.PrintAll_DGV with Print_Cols. Load fills both lists from each entry's Col_loc,
' where -1 means hidden, and every button action ends with Renumber_TargetLst and Set_buttons.
' Save maps each header text back to its entry through Return_GridViewStruc and passes the list to
' Common.Save_GridView.
Imports Common.Non_SQL

Public Class SelectColumnView


    ''' <summary>
    ''' Enables the buttons from the current selection; it expects at most one list to have a
    ''' selected row, which the two SelectionChanged handlers arrange.
    ''' </summary>
    Sub Set_buttons()

        If sourcelst.SelectedRows.Count = 0 Then
            selectbtn.Enabled = False
        Else
            selectbtn.Enabled = True
            upBtn.Enabled = False
            downBtn.Enabled = False
        End If

        ' With a single row left in targetlst, deselect is disabled, so the last shown column
        ' cannot be moved to the hidden list.
        If targetlst.SelectedRows.Count = 0 Or targetlst.Rows.Count = 1 Then
            deselectBtn.Enabled = False
            upBtn.Enabled = False
            downBtn.Enabled = False

        Else
            Return_GridViewStruc(targetlst.SelectedRows(0).Cells(1).Value, sColView)
            deselectBtn.Enabled = True

            ' Up is off for the first row and down for the last, so upBtn_Click and downBtn_Click
            ' always find a neighbour at mSelIndex - 1 or mSelIndex + 1.
            If targetlst.SelectedRows(0).Index = 0 Then upBtn.Enabled = False Else upBtn.Enabled = True

            If targetlst.SelectedRows(0).Index = targetlst.Rows.Count - 1 Then
                downBtn.Enabled = False
            Else
                downBtn.Enabled = True
            End If
        End If

    End Sub
    Private Sub SelectColumnView_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Icon = Common.Get_App_Icon(False)
        targetlst.Rows.Clear()
        sourcelst.Rows.Clear()

        If sColView = "MAN INT VIEW MEDS" Then

            ' A PatientInfo form is created only when none is open, and the flag records this so
            ' the closing routine disposes only the form made here.
            Created_PatientInfo = PatientInfo Is Nothing OrElse PatientInfo.IsDisposed
            If Created_PatientInfo Then
                PatientInfo = New PatientInfo_Form
            End If


            ' Each Meds_Cols entry is matched to the grid column with exactly the same name, case
            ' included; Exit For stops at the first match.
            For k = 0 To Meds_Cols.Count - 1
                For j = 0 To PatientInfo.Med_GridView.ColumnCount - 1
                    If Meds_Cols(k).Colname = PatientInfo.Med_GridView.Columns(j).Name Then
                        If Meds_Cols(k).Col_loc = -1 Then
                            sourcelst.Rows.Add(j, PatientInfo.Med_GridView.Columns(j).HeaderText)
                        Else
                            targetlst.Rows.Add(Meds_Cols(k).Col_loc, PatientInfo.Med_GridView.Columns(j).HeaderText)
                        End If
                        Exit For
                    End If
                Next
            Next

        ElseIf sColView = "MAN INT VIEW MAIN" Then
            For k = 0 To Patient_Cols.Count - 1
                For j = 0 To Main.DataGridView2.ColumnCount - 1
                    ' Names are compared after trimming and upper-casing, so differences of case
                    ' or surrounding spaces still match.
                    If Patient_Cols(k).Colname.Trim.ToUpper = Main.DataGridView2.Columns(j).Name.Trim.ToUpper Then
                        ' And binds tighter than Or, so the LOCKED column is offered only when the
                        ' application's major version is 10 or more, while every other column
                        ' always passes.
                        If Patient_Cols(k).Colname = "LOCKED" And My.Application.Info.Version.Major >= 10 Or Patient_Cols(k).Colname <> "LOCKED" Then
                            If Patient_Cols(k).Col_loc = -1 Then
                                sourcelst.Rows.Add(j, Main.DataGridView2.Columns(j).HeaderText)
                            Else
                                targetlst.Rows.Add(Patient_Cols(k).Col_loc, Main.DataGridView2.Columns(j).HeaderText)
                            End If
                        End If
                    End If
                Next
            Next


        Else
            For k = 0 To Print_Cols.Count - 1
                For j = 0 To PrintAll_Dialog.PrintAll_DGV.ColumnCount - 1
                    ' Only columns with a DataPropertyName, that is columns bound to data, are
                    ' offered for the print view.
                    If Not String.IsNullOrEmpty(PrintAll_Dialog.PrintAll_DGV.Columns(j).DataPropertyName) Then
                        If Print_Cols(k).Colname.ToUpper = PrintAll_Dialog.PrintAll_DGV.Columns(j).Name.ToUpper() Then
                            If Print_Cols(k).Col_loc = -1 Then
                                sourcelst.Rows.Add(j, PrintAll_Dialog.PrintAll_DGV.Columns(j).HeaderText)
                            Else
                                targetlst.Rows.Add(Print_Cols(k).Col_loc, PrintAll_Dialog.PrintAll_DGV.Columns(j).HeaderText)
                            End If
                        End If
                    End If
                Next
            Next
        End If

        ' Keys are rewritten and both lists sorted before the buttons are set, so the first
        ' Set_buttons call sees the final row order.
        Renumber_TargetLst()
        Set_buttons()

    End Sub

    Private Sub selectbtn_Click(sender As Object, e As EventArgs) Handles selectbtn.Click

        Reset_Auto_Logoff_Timer()

        ' The key 100 plus the row count places the new row after all others; with three shown
        ' rows keyed 100 to 102 it gets 103 and stays last after renumbering.
        targetlst.Rows.Add((100 + targetlst.Rows.Count).ToString, sourcelst.SelectedRows(0).Cells(1).Value)
        sourcelst.Rows.RemoveAt(sourcelst.SelectedRows(0).Index)
        Renumber_TargetLst()
        sourcelst.ClearSelection()
        targetlst.ClearSelection()
        Set_buttons()

    End Sub

    ''' <summary>
    ''' Gives each row a key of 100 plus its current position, so keys stay consecutive and three
    ''' digits wide; as text, 109 sorts before 110, whereas 9 would sort after 10. targetlst is then
    ''' ordered by key and sourcelst alphabetically by header text.
    ''' </summary>
    Sub Renumber_TargetLst()

        For k = 0 To targetlst.Rows.Count - 1
            targetlst.Rows(k).Cells(0).Value = (100 + k).ToString
        Next
        targetlst.Sort(targetlst.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
        sourcelst.Sort(sourcelst.Columns(1), System.ComponentModel.ListSortDirection.Ascending)

    End Sub

    Private Sub deselectBtn_Click(sender As Object, e As EventArgs) Handles deselectBtn.Click

        Reset_Auto_Logoff_Timer()

        Dim mItem As String
        Dim mIndex As Integer

        mItem = targetlst.SelectedRows(0).Cells(1).Value
        mIndex = targetlst.SelectedRows(0).Index
        ' The key 1 has no effect on order, because sourcelst is sorted by header text in
        ' Renumber_TargetLst.
        sourcelst.Rows.Add("1", mItem)
        targetlst.Rows.RemoveAt(mIndex)

        Renumber_TargetLst()
        sourcelst.ClearSelection()
        targetlst.ClearSelection()
        Set_buttons()

    End Sub

    Private Sub CancelBtn_Click(sender As Object, e As EventArgs) Handles CancelBtn.Click

        Reset_Auto_Logoff_Timer()

        DialogResult = DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub upBtn_Click(sender As Object, e As EventArgs) Handles upBtn.Click

        Reset_Auto_Logoff_Timer()

        Dim mItem1 As Integer
        Dim mSelIndex As Integer

        ' Swaps keys with the row above: a selected row at index 2 with key 102 gets 101, the row
        ' at index 1 gets 102, and the sort exchanges them. This relies on the consecutive keys
        ' set by Renumber_TargetLst.
        mItem1 = CInt(targetlst.SelectedRows(0).Cells(0).Value)
        mSelIndex = targetlst.SelectedRows(0).Index
        targetlst.SelectedRows(0).Cells(0).Value = (mItem1 - 1).ToString
        targetlst.Rows(mSelIndex - 1).Cells(0).Value = mItem1.ToString

        targetlst.Sort(targetlst.Columns(0), System.ComponentModel.ListSortDirection.Ascending)

        Set_buttons()
    End Sub

    Private Sub downBtn_Click(sender As Object, e As EventArgs) Handles downBtn.Click

        Reset_Auto_Logoff_Timer()

        Dim mItem1 As Integer
        Dim mSelIndex As Integer

        mItem1 = CInt(targetlst.SelectedRows(0).Cells(0).Value)
        mSelIndex = targetlst.SelectedRows(0).Index
        ' Mirror of the up move: a selected row keyed 101 gets 102, the row below gets 101, and
        ' the sort exchanges them.
        targetlst.SelectedRows(0).Cells(0).Value = (mItem1 + 1).ToString
        targetlst.Rows(mSelIndex + 1).Cells(0).Value = mItem1.ToString

        targetlst.Sort(targetlst.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
        Set_buttons()

    End Sub

    ''' <summary>
    ''' Finds the grid column whose header text equals ViewName, then the list entry with that
    ''' column's name; for the main view the entry's Size is set to the column's current width.
    ''' Returns Nothing when no header or entry matches, or when View is none of the three names.
    ''' </summary>
    Function Return_GridViewStruc(ViewName As String, View As String) As GridView_Struc

        Dim mReturn As New GridView_Struc

        If View = "MAN INT VIEW MAIN" Then
            For k = 0 To Main.DataGridView2.ColumnCount - 1
                If Main.DataGridView2.Columns(k).HeaderText = ViewName Then
                    For j = 0 To Patient_Cols.Count - 1
                        If Main.DataGridView2.Columns(k).Name.Trim.ToUpper = Patient_Cols(j).Colname.Trim.ToUpper Then
                            mReturn = Patient_Cols(j)
                            mReturn.Size = Main.DataGridView2.Columns(k).Width
                            Return mReturn
                        End If
                    Next
                End If
            Next

        ElseIf View = "MAN INT VIEW MEDS" Then

            For k = 0 To PatientInfo.Med_GridView.ColumnCount - 1
                If PatientInfo.Med_GridView.Columns(k).HeaderText = ViewName Then
                    For j = 0 To Meds_Cols.Count - 1
                        If PatientInfo.Med_GridView.Columns(k).Name = Meds_Cols(j).Colname Then
                            Return Meds_Cols(j)
                        End If
                    Next
                End If
            Next

        ElseIf View = "MAN INT VIEW PRTSEL" Then
            For k = 0 To PrintAll_Dialog.PrintAll_DGV.ColumnCount - 1
                If PrintAll_Dialog.PrintAll_DGV.Columns(k).HeaderText = ViewName Then
                    For j = 0 To Print_Cols.Count - 1
                        If PrintAll_Dialog.PrintAll_DGV.Columns(k).Name.ToUpper = Print_Cols(j).Colname.ToUpper Then
                            Return Print_Cols(j)
                        End If
                    Next
                End If
            Next
        End If
        Return Nothing

    End Function

    Private Sub saveBtn_Click(sender As Object, e As EventArgs) Handles saveBtn.Click

        Dim mList As New List(Of GridView_Struc)
        Dim mOject As GridView_Struc

        ' Shown columns get Col_loc 1, 2, 3 and so on, following targetlst's displayed order.
        For k = 0 To targetlst.Rows.Count - 1
            mOject = Return_GridViewStruc(targetlst.Rows(k).Cells(1).Value, sColView)
            mOject.Col_loc = k + 1
            mList.Add(mOject)
        Next

        ' Hidden columns get Col_loc and Size of -1; Load reads a Col_loc of -1 as hidden.
        For k = 0 To sourcelst.Rows.Count - 1
            mOject = Return_GridViewStruc(sourcelst.Rows(k).Cells(1).Value.ToString, sColView)
            mOject.Col_loc = -1
            mOject.Size = -1
            mList.Add(mOject)
        Next
        Common.Save_GridView(mList, sColView)
        DialogResult = DialogResult.OK
        Me.Close()

    End Sub

    Private Sub sourceLst_SelectedIndexChanged(sender As Object, e As EventArgs) Handles sourcelst.SelectionChanged

        Reset_Auto_Logoff_Timer()
        ' Clearing the other list keeps the selection in a single list, which Set_buttons and the
        ' button handlers rely on.
        targetlst.ClearSelection()
        Set_buttons()

    End Sub


    Private Sub targetLst_SelectedIndexChanged(sender As Object, e As EventArgs) Handles targetlst.SelectionChanged

        Reset_Auto_Logoff_Timer()
        ' Same rule as for sourcelst: a target selection clears any source selection before the
        ' buttons are set.
        sourcelst.ClearSelection()
        Set_buttons()

    End Sub

    ''' <summary>
    ''' True only while PatientInfo was created by this dialog's Load.
    ''' </summary>
    Private Created_PatientInfo As Boolean = False
    ''' <summary>
    ''' PatientInfo is closed and disposed here only when this dialog created it; a patient form
    ''' already open stays as it is.
    ''' </summary>
    Private Sub SelectColumnView_FormClosing()
        If PatientInfo IsNot Nothing And Created_PatientInfo Then
            Created_PatientInfo = False
            If Not PatientInfo.IsDisposed Then
                PatientInfo.Close()
                PatientInfo.Dispose()
            End If
        End If
    End Sub

End Class
