' Event handlers for the MDC field lists on Form1. Up and down swap a row's sort ID in column 0
' with its neighbour's and re-sort the grid. Selecting in one list clears the selection in the
' other. Modify loads a row into the MDC_Field_Change dialog and writes it back on OK. Every
' change sets MDC_Fields_Changed and calls Set_MDCList_buttons.
Partial Module Main_Module
    Structure Orig_Preview_Values_Struc
        Dim Table As String
        Dim Engine As String
        Dim ITEM As String
        Dim ValueChar As String
        Dim ValueInt As Integer
        Dim KEEP As String
        Dim Config_No As Integer
    End Structure

    Private Sub MDC_Field_up_Click(sender As Object, e As EventArgs)
        ' Assumes the sort IDs follow row order: a row at index 4 with ID 5 becomes 4, the row
        ' above becomes 5, and the ascending sort then swaps their places.
        Dim Curr_SortID As Integer = Form1.MDC_In_Fields.SelectedRows(0).Cells(0).Value
        ' A row must exist above this index, so the first row can't be moved up.
        Dim Curr_Line_Num As Integer = Form1.MDC_In_Fields.SelectedRows(0).Index

        'Set up field being moved up again
        Form1.MDC_In_Fields.SelectedRows(0).Cells(0).Value = Curr_SortID - 1

        'set up Over line for value of the one moving up 
        Form1.MDC_In_Fields.Rows(Curr_Line_Num - 1).Cells(0).Value = Curr_SortID

        Form1.MDC_In_Fields.Sort(Form1.MDC_In_Fields.Columns(0), System.ComponentModel.ListSortDirection.Ascending)

        MDC_Fields_Changed = True

        Set_MDCList_buttons()
    End Sub

    Private Sub MDC_Field_down_Click(sender As Object, e As EventArgs)
        Dim Curr_SortID As Integer = Form1.MDC_In_Fields.SelectedRows(0).Cells(0).Value
        ' This mirrors moving up: the row below must exist and takes the old ID, so the last row
        ' can't be moved down.
        Dim Curr_Line_Num As Integer = Form1.MDC_In_Fields.SelectedRows(0).Index

        'Set up field being moved down
        Form1.MDC_In_Fields.SelectedRows(0).Cells(0).Value = Curr_SortID + 1

        'set up Under line for value of the one moving down 
        Form1.MDC_In_Fields.Rows(Curr_Line_Num + 1).Cells(0).Value = Curr_SortID

        Form1.MDC_In_Fields.Sort(Form1.MDC_In_Fields.Columns(0), System.ComponentModel.ListSortDirection.Ascending)


        MDC_Fields_Changed = True

        Set_MDCList_buttons()
    End Sub

    Private Sub MDC_Avail_Fields_SelectedIndexChanged(sender As Object, e As EventArgs)
        Form1.MDC_In_Fields.ClearSelection()
        Set_MDCList_buttons()
    End Sub

    Private Sub MDC_In_Fields_SelectedIndexChanged(sender As Object, e As EventArgs)
        ' Clearing the other list keeps at most one list with a selection, so the button state
        ' depends on a single list.
        Form1.MDC_Avail_Fields.ClearSelection()
        Set_MDCList_buttons()
    End Sub

    Private Sub MDC_In_Fields_Modify(sender As Object, e As EventArgs)
        ' Works on the first selected row, whose cells 1 to 5 hold the name, width, font name,
        ' font size and font style.
        Dim i = Form1.MDC_In_Fields.SelectedRows(0).Index

        MDC_Field_Change.Field_Name.Text = Form1.MDC_In_Fields.Rows(i).Cells(1).Value
        MDC_Field_Change.Field_Width.Value = Form1.MDC_In_Fields.Rows(i).Cells(2).Value
        MDC_Field_Change.Field_Font.Text = Form1.MDC_In_Fields.Rows(i).Cells(3).Value.ToString & " " & Form1.MDC_In_Fields.Rows(i).Cells(4).Value.ToString & " " & Form1.MDC_In_Fields.Rows(i).Cells(5).Value
        MDC_Field_Change.Field_Font_Delimited.Text = Form1.MDC_In_Fields.Rows(i).Cells(3).Value.ToString & "|" & Form1.MDC_In_Fields.Rows(i).Cells(4).Value.ToString & "|" & Form1.MDC_In_Fields.Rows(i).Cells(5).Value

        ' The field that matches entry 16 of Cmn_NonSQL.MDC_Avail_Fields never gets an editable
        ' width. All other fields follow Can_Edit.
        If MDC_Field_Change.Field_Name.Text = Cmn_NonSQL.MDC_Avail_Fields(16) Then
            MDC_Field_Change.Field_Width.Enabled = False
        Else
            MDC_Field_Change.Field_Width.Enabled = Can_Edit
        End If

        ' On Cancel the row is left untouched. Only OK copies the values back, marks the list
        ' changed and refreshes the buttons.
        If MDC_Field_Change.ShowDialog() = DialogResult.OK Then
            Form1.MDC_In_Fields.Rows(i).Cells(1).Value = MDC_Field_Change.Field_Name.Text
            Form1.MDC_In_Fields.Rows(i).Cells(2).Value = MDC_Field_Change.Field_Width.Value

            Dim Split_str_new As String

            Split_str_new = MDC_Field_Change.Field_Font_Delimited.Text

            Dim Split_str() As String
            ' The dialog keeps the font as name|size|style, so the three parts map to cells 3, 4
            ' and 5.
            Split_str = Split(Split_str_new, "|")

            Form1.MDC_In_Fields.Rows(i).Cells(3).Value = Split_str(0)
            Form1.MDC_In_Fields.Rows(i).Cells(4).Value = CInt(Split_str(1))
            Form1.MDC_In_Fields.Rows(i).Cells(5).Value = Split_str(2)
            MDC_Fields_Changed = True

            Set_MDCList_buttons()
        End If
    End Sub
End Module
