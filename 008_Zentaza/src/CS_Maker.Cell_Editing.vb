' The form's cell-editing code loads the selected layout-grid row into the editor controls, writes
' each control change back into that row and redraws, and saves, copies or deletes custom sets in
' the database. Selecting a row in any of the five grids runs Row_Selected, which fills the
' controls. Editing a control runs one of the format handlers, which route through
' Change_Info_In_Cell or Change_Cell_Width to the grid of the active tab. The format handlers are
' detached whenever the code itself sets control values, so that filling the editor does not write
' straight back into the grid.
Imports System.Data.SQLite
Imports System.Windows.Forms

Partial Public Class CS_Maker
    Inherits System.Windows.Forms.Form

    '***************************************************************************
    'SAVE SET BUTTON
    Private Sub Save_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Save_Btn.Click

        ' Indexes above 6 take the overwrite path: the existing set's rows are deleted and
        ' re-inserted under the same set number. Delete_Set returns that number, or a negative
        ' value on failure, so the old number r is reused by Insert_Set.
        If FilterName.SelectedIndex > 6 Then
            Dim r = Delete_Set(FilterName.Text)
            If r >= 0 Then
                If Insert_Set(r, FilterName.Text) Then
                    MsgBox("Custom Set Saved Successfully !", MsgBoxStyle.Information)
                Else
                    MsgBox("Error Saving Set", MsgBoxStyle.Critical)
                End If
            Else
                MsgBox("Error Deleting old Data", MsgBoxStyle.Critical)
            End If

            ' The overwrite path ends here, so the name prompt below only runs when a new set is
            ' being created.
            Exit Sub
        End If

        ' The prompt is pre-filled with the first pharmacy name. InputBox returns an empty string
        ' on Cancel, which the next test treats as a user cancel.
        Dim Set_Name_ = InputBox("Custom Set Name :", "Save CustomSet as...", Config.Common.Pharm_Info(0).Pharm_Name)
        If Set_Name_.Trim = "" Then
            MsgBox("Action Cancelled By User !", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf Set_Name_.Trim.Length < 5 Then
            MsgBox("Custom Set Name must be at least 5 characters !", MsgBoxStyle.Exclamation)
            Exit Sub
        Else
            If Not Set_Already_Exists(Set_Name_) Then
                ' Get_Next_Set supplies the number for the new set, and the set list is reloaded
                ' only after a successful insert so the new name can be picked.
                If Insert_Set(Get_Next_Set(), Set_Name_) Then
                    MsgBox("Custom Set Saved Successfully !", MsgBoxStyle.Information)
                    Get_All_Custom_Sets()
                Else
                    MsgBox("Error Saving Set", MsgBoxStyle.Critical)
                End If
            Else
                MsgBox("This Set Name already exists", MsgBoxStyle.Critical)
            End If
        End If

    End Sub

    ''' <summary>
    ''' This method and Remove_Format_Handlers must attach and detach the same ten handlers.
    ''' AddHandler does not check for duplicates, so calling Add twice without a Remove in between
    ''' would make every edit fire twice.
    ''' </summary>
    Public Sub Add_Format_Handlers()
        AddHandler HScrollBar1.ValueChanged, AddressOf HScrollBar1_ValueChanged
        AddHandler VScrollBar1.ValueChanged, AddressOf VScrollBar1_ValueChanged
        AddHandler Num_FontSize.ValueChanged, AddressOf Num_FontSize_ValueChanged
        AddHandler cbo_Info.SelectedIndexChanged, AddressOf cbo_Info_SelectedIndexChanged
        AddHandler cb_FontName.SelectedIndexChanged, AddressOf FontName_Changed
        AddHandler cb_FontStyle.SelectedIndexChanged, AddressOf FontStyle_Changed
        AddHandler cb_format.SelectedIndexChanged, AddressOf Format_Changed
        AddHandler cb_Justify.SelectedIndexChanged, AddressOf Justify_Changed
        AddHandler tb_Text.TextChanged, AddressOf Texte_Changed
        AddHandler Num_Max_Wdth.ValueChanged, AddressOf Width_Changed
    End Sub

    Public Sub Remove_Format_Handlers()
        RemoveHandler HScrollBar1.ValueChanged, AddressOf HScrollBar1_ValueChanged
        RemoveHandler VScrollBar1.ValueChanged, AddressOf VScrollBar1_ValueChanged
        RemoveHandler Num_FontSize.ValueChanged, AddressOf Num_FontSize_ValueChanged
        RemoveHandler cbo_Info.SelectedIndexChanged, AddressOf cbo_Info_SelectedIndexChanged
        RemoveHandler cb_FontName.SelectedIndexChanged, AddressOf FontName_Changed
        RemoveHandler cb_FontStyle.SelectedIndexChanged, AddressOf FontStyle_Changed
        RemoveHandler cb_format.SelectedIndexChanged, AddressOf Format_Changed
        RemoveHandler cb_Justify.SelectedIndexChanged, AddressOf Justify_Changed
        RemoveHandler tb_Text.TextChanged, AddressOf Texte_Changed
        RemoveHandler Num_Max_Wdth.ValueChanged, AddressOf Width_Changed
    End Sub

    ''' <summary>
    ''' Mirrors the grid's selection in the editor. With exactly one row selected, the editor is
    ''' filled from that row in edit mode. With any other selection count, the editor is reset to
    ''' add-field mode. The format handlers stay detached for the whole method, so the programmatic
    ''' control changes do not write back into the grid.
    ''' </summary>
    Public Sub Row_Selected(ByVal dgv As DataGridView)
        Remove_Format_Handlers()
        If dgv.SelectedRows.Count = 1 Then
            ' Only grids whose name contains HDR get the left and right move buttons. Rows holding
            ' RXPM, RXSP or RXHS keep them hidden.
            If dgv.Name.ToUpper.Contains("HDR") Then
                If dgv.SelectedRows(0).Cells(C_Info).Value = "RXPM" Or dgv.SelectedRows(0).Cells(C_Info).Value = "RXSP" Or dgv.SelectedRows(0).Cells(C_Info).Value = "RXHS" Then
                    LeftBtn.Visible = False
                    RightBtn.Visible = False
                Else
                    LeftBtn.Visible = True
                    RightBtn.Visible = True
                End If
            Else
                LeftBtn.Visible = False
                RightBtn.Visible = False
            End If
            ' The location spinners are hidden while editing, so the scroll bars below are the
            ' only way to move an existing cell.
            Num_Locx.Visible = False
            Num_LocY.Visible = False
            Txt_Locx.Visible = False
            Txt_Locy.Visible = False
            ' Tabs 1 and 2 lay out cells horizontally, so only the X bar is shown. On other tabs
            ' the justification decides: LEFT or RIGHT shows both bars, BOX shows neither, and
            ' anything else shows only Y.
            If TabControl1.SelectedIndex = 1 Or TabControl1.SelectedIndex = 2 Then
                HScrollBar1.Visible = True
                VScrollBar1.Visible = False
            ElseIf dgv.Rows(dgv.SelectedRows(0).Index).Cells(C_Justify).Value = "LEFT" Or dgv.Rows(dgv.SelectedRows(0).Index).Cells(C_Justify).Value = "RIGHT" Then
                HScrollBar1.Visible = True
                VScrollBar1.Visible = True
            ElseIf dgv.Rows(dgv.SelectedRows(0).Index).Cells(C_Justify).Value = "BOX" Then
                HScrollBar1.Visible = False
                VScrollBar1.Visible = False
            Else
                HScrollBar1.Visible = False
                VScrollBar1.Visible = True
            End If
            but_Add.Visible = False
            New_Field.Visible = True
            Dim Row_Idx As Integer = dgv.SelectedRows(0).Index
            ' cbo_Info is briefly enabled so its text can be set. Its change handler is called by
            ' hand because it is detached at this point. The box is then disabled so an existing
            ' row's info type cannot be changed.
            Try
                cbo_Info.Enabled = True
                cbo_Info.Text = CStr(dgv.Rows(Row_Idx).Cells(C_Info).Value)
                cbo_Info_SelectedIndexChanged(Me, Nothing)
                cbo_Info.Enabled = False
            Catch ex As Exception
            End Try
            ' Row 0 cannot move further left and the last row cannot move right. An RXAM row
            ' within the last four rows also loses the right button. For example, with 10 rows,
            ' RXAM at index 6 or later hides the button.
            If dgv.Name.ToUpper.Contains("HDR") Then
                If Row_Idx = 0 Then
                    LeftBtn.Visible = False
                End If
                If Row_Idx = dgv.RowCount - 1 Then
                    RightBtn.Visible = False
                ElseIf dgv.SelectedRows(0).Cells(C_Info).Value = "RXAM" And Row_Idx >= dgv.RowCount - 4 Then
                    RightBtn.Visible = False
                End If
            End If
            ' Each field is loaded in its own Try, so an empty or non-numeric cell skips only that
            ' control instead of abandoning the rest of the row.
            Try
                cb_FontName.Text = CStr(dgv.Rows(Row_Idx).Cells(C_Font_Nm).Value)
            Catch ex As Exception
            End Try
            Try
                cb_FontStyle.Text = CStr(dgv.Rows(Row_Idx).Cells(C_Font_St).Value)
            Catch ex As Exception
            End Try
            Try
                cb_Justify.Text = CStr(dgv.Rows(Row_Idx).Cells(C_Justify).Value)
            Catch ex As Exception
            End Try
            Try
                Num_FontSize.Value = CInt(dgv.Rows(Row_Idx).Cells(C_Font_Sz).Value)
            Catch ex As Exception
            End Try
            Try
                Num_Max_Wdth.Value = CInt(dgv.Rows(Row_Idx).Cells(C_MaxWidth).Value)
            Catch ex As Exception
            End Try
            ' The spinner is set first and the scroll bar copies the spinner's value. If the cell
            ' value is out of the spinner's range, the exception also leaves the scroll bar
            ' untouched.
            Try
                Num_Locx.Value = CInt(dgv.Rows(Row_Idx).Cells(C_LocX).Value)
                HScrollBar1.Value = CInt(Num_Locx.Value)
            Catch ex As Exception
            End Try
            Try
                Num_LocY.Value = CInt(dgv.Rows(Row_Idx).Cells(C_LocY).Value)
                VScrollBar1.Value = CInt(Num_LocY.Value)
            Catch ex As Exception
            End Try
            Try
                tb_Text.Text = CStr(dgv.Rows(Row_Idx).Cells(C_Texte).Value)
            Catch ex As Exception
            End Try
            ' Date-type infos store a format code rather than the displayed text. The loop looks
            ' for the stored code in Date_Format_Code and selects the list entry at the same
            ' index. If no code matches, the previous selection stays.
            Try
                If cbo_Info.Text.Contains("DATE") Or cbo_Info.Text = "EXPIRY" Or cbo_Info.Text = "PATIENTBIRTH" Or cbo_Info.Text = "DAY" Then
                    For i As Integer = 0 To Date_Format_List.Count - 1
                        If dgv.Rows(Row_Idx).Cells(C_Format).Value = Date_Format_Code(i) Then
                            cb_format.SelectedIndex = i
                        End If
                    Next
                Else
                    cb_format.Text = CStr(dgv.Rows(Row_Idx).Cells(C_Format).Value)
                End If
            Catch ex As Exception
            End Try
            ' TP rows have their width forced to 60 and locked. Because the handlers are detached
            ' here, the 60 is shown but not written into the grid by this method.
            If cbo_Info.Text = "TP" Then
                Num_Max_Wdth.Value = 60
                Num_Max_Wdth.Enabled = False
            Else
                Num_Max_Wdth.Enabled = True
            End If
        Else
            ' Reset to add-field mode: blank info and text, location 0,0, the X spinner shown, and
            ' the Y spinner shown only on tabs other than 1 and 2, matching the layout rule above.
            LeftBtn.Visible = False
            RightBtn.Visible = False
            cbo_Info.SelectedIndex = -1
            tb_Text.Text = ""
            Num_Locx.Value = 0
            Num_LocY.Value = 0
            Num_Locx.Visible = True
            Txt_Locx.Visible = True
            If TabControl1.SelectedIndex = 1 Or TabControl1.SelectedIndex = 2 Then
                Num_LocY.Visible = False
                Txt_Locy.Visible = False
            Else
                Num_LocY.Visible = True
                Txt_Locy.Visible = True
            End If
            HScrollBar1.Visible = False
            VScrollBar1.Visible = False
            but_Add.Visible = True
            cbo_Info.Enabled = True
            New_Field.Visible = False
        End If
        ' Re-attached last, so only user edits from here on reach Change_Info_In_Cell.
        Add_Format_Handlers()
    End Sub

    Private Sub dgvTopHD_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvTopHD.SelectionChanged
        Row_Selected(dgvTopHD)
    End Sub

    Private Sub dgvHdr1_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvHdr1.SelectionChanged
        Row_Selected(dgvHdr1)
    End Sub

    Private Sub dgvHdr2_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvHDR2.SelectionChanged
        Row_Selected(dgvHDR2)
    End Sub

    Private Sub dgvBlist_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvBlist.SelectionChanged
        Row_Selected(dgvBlist)
    End Sub

    Private Sub dgvPRN_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvPRN.SelectionChanged
        Row_Selected(dgvPRN)
    End Sub

    ''' <summary>
    ''' Writes one column of the selected row in the grid for the active tab and redraws that tab.
    ''' Integer callers pass a ValueInt of 0 or more and Nothing as text. Text callers pass -1, so
    ''' the sign of ValueInt chooses which argument is stored. The text "No Formatting" is ignored
    ''' entirely. Nothing happens unless exactly one row is selected.
    ''' </summary>
    Public Sub Change_Info_In_Cell(ByVal Cell_No As Integer, ByVal ValueInt As Integer, ByVal ValueChar As String)
        If ValueChar <> "No Formatting" Then
            ' Handlers are detached during the write and redraw so that any control the redraw
            ' updates cannot re-enter this method.
            Remove_Format_Handlers()
            Dim Row_Idx As Integer
            Select Case TabControl1.SelectedIndex
                Case 0
                    If dgvTopHD.SelectedRows.Count = 1 AndAlso dgvTopHD.SelectedRows.Count = 1 Then
                        Row_Idx = dgvTopHD.SelectedRows(0).Index
                        If ValueInt >= 0 Then
                            dgvTopHD.Rows(Row_Idx).Cells(Cell_No).Value = ValueInt
                        Else
                            dgvTopHD.Rows(Row_Idx).Cells(Cell_No).Value = ValueChar
                        End If
                        Redraw_Top_Hdr(Me, Nothing)
                    End If
                Case 1
                    If dgvHdr1.SelectedRows.Count = 1 Then
                        Row_Idx = dgvHdr1.SelectedRows(0).Index
                        If ValueInt >= 0 Then
                            dgvHdr1.Rows(Row_Idx).Cells(Cell_No).Value = ValueInt
                        Else
                            dgvHdr1.Rows(Row_Idx).Cells(Cell_No).Value = ValueChar
                        End If
                        ' The horizontal header grids are repositioned before redrawing, so a size
                        ' or font change can shift the cells that follow.
                        Reposition_Grid(dgvHdr1, -1)
                        Redraw_Top_Grid(Me, Nothing)
                    End If
                Case 2
                    If dgvHDR2.SelectedRows.Count = 1 Then
                        Row_Idx = dgvHDR2.SelectedRows(0).Index
                        If ValueInt >= 0 Then
                            dgvHDR2.Rows(Row_Idx).Cells(Cell_No).Value = ValueInt
                        Else
                            dgvHDR2.Rows(Row_Idx).Cells(Cell_No).Value = ValueChar
                        End If
                        Reposition_Grid(dgvHDR2, -1)
                        Redraw_Top_Grid(Me, Nothing)
                    End If
                Case 3
                    If dgvBlist.SelectedRows.Count = 1 Then
                        Row_Idx = dgvBlist.SelectedRows(0).Index
                        If ValueInt >= 0 Then
                            dgvBlist.Rows(Row_Idx).Cells(Cell_No).Value = ValueInt
                        Else
                            dgvBlist.Rows(Row_Idx).Cells(Cell_No).Value = ValueChar
                        End If
                        ' Tabs 3 and 4 edit different grids, but both are redrawn by
                        ' Redraw_Blisters.
                        Redraw_Blisters(Me, Nothing)
                    End If
                Case 4
                    If dgvPRN.SelectedRows.Count = 1 Then
                        Row_Idx = dgvPRN.SelectedRows(0).Index
                        If ValueInt >= 0 Then
                            dgvPRN.Rows(Row_Idx).Cells(Cell_No).Value = ValueInt
                        Else
                            dgvPRN.Rows(Row_Idx).Cells(Cell_No).Value = ValueChar
                        End If
                        Redraw_Blisters(Me, Nothing)
                    End If
            End Select
            Add_Format_Handlers()
        End If
    End Sub

    ''' <summary>
    ''' On tabs 1 and 2, a new X for a cell after the first moves the border it shares with the
    ''' preceding cell. The preceding width changes by delta = Old_LocX - ValueInt, and this cell's
    ''' width changes by the opposite amount. This row's LOC_X is not written here; only row 0's
    ''' LOC_X is set directly. Other tabs simply store ValueInt as LOC_X.
    ''' </summary>
    Public Sub Change_Cell_Width(ByVal ValueInt As Integer)
        Dim Row_Idx As Integer
        Dim Old_LocX As Integer
        Select Case TabControl1.SelectedIndex
            Case 1
                If dgvHdr1.SelectedRows.Count = 1 Then
                    Row_Idx = dgvHdr1.SelectedRows(0).Index
                    Old_LocX = CInt(dgvHdr1.Rows(Row_Idx).Cells(C_LocX).Value)
                    If Row_Idx = 0 Then
                        dgvHdr1.Rows(Row_Idx).Cells(C_LocX).Value = ValueInt
                    ElseIf Old_LocX > ValueInt Then
                        ' A move to the left is refused if it would leave the preceding cell's
                        ' width below 10.
                        If dgvHdr1.Rows(Row_Idx - 1).Cells(C_MaxWidth).Value - (Old_LocX - ValueInt) < 10 Then
                            MsgBox("Can't move Left, Preceding Cell must be at least of size 10")
                        Else
                            dgvHdr1.Rows(Row_Idx - 1).Cells(C_MaxWidth).Value -= Old_LocX - ValueInt
                            dgvHdr1.Rows(Row_Idx).Cells(C_MaxWidth).Value += Old_LocX - ValueInt
                        End If
                    Else
                        dgvHdr1.Rows(Row_Idx - 1).Cells(C_MaxWidth).Value -= Old_LocX - ValueInt
                        dgvHdr1.Rows(Row_Idx).Cells(C_MaxWidth).Value += Old_LocX - ValueInt
                    End If
                    Reposition_Grid(dgvHdr1, -1)
                    Redraw_Top_Grid(Me, Nothing)
                End If
            Case 2
                If dgvHDR2.SelectedRows.Count = 1 Then
                    Row_Idx = dgvHDR2.SelectedRows(0).Index
                    Old_LocX = CInt(dgvHDR2.Rows(Row_Idx).Cells(C_LocX).Value)
                    If Row_Idx = 0 Then
                        dgvHDR2.Rows(Row_Idx).Cells(C_LocX).Value = ValueInt
                    ElseIf Old_LocX > ValueInt Then
                        ' Same border rule as on tab 1, applied to the second header grid.
                        If dgvHDR2.Rows(Row_Idx - 1).Cells(C_MaxWidth).Value - (Old_LocX - ValueInt) < 10 Then
                            MsgBox("Can't move Left, Preceding Cell must be at least of size 10")
                        Else
                            dgvHDR2.Rows(Row_Idx - 1).Cells(C_MaxWidth).Value -= Old_LocX - ValueInt
                            dgvHDR2.Rows(Row_Idx).Cells(C_MaxWidth).Value += Old_LocX - ValueInt
                        End If
                    Else
                        dgvHDR2.Rows(Row_Idx - 1).Cells(C_MaxWidth).Value -= Old_LocX - ValueInt
                        dgvHDR2.Rows(Row_Idx).Cells(C_MaxWidth).Value += Old_LocX - ValueInt
                    End If
                    Reposition_Grid(dgvHDR2, -1)
                    Redraw_Top_Grid(Me, Nothing)
                End If
            Case Else
                ' Passing Nothing as text is harmless because ValueInt is 0 or more whenever it
                ' comes from the scroll bar.
                Change_Info_In_Cell(C_LocX, ValueInt, Nothing)
        End Select
    End Sub

    ''' <summary>
    ''' The spinner is kept in step with the scroll bar before the value is used, so Row_Selected
    ''' and the handlers read the same position.
    ''' </summary>
    Private Sub HScrollBar1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Num_Locx.Value = HScrollBar1.Value
        Change_Cell_Width(CInt(Num_Locx.Value))
    End Sub

    Private Sub VScrollBar1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Num_LocY.Value = VScrollBar1.Value
        Change_Info_In_Cell(C_LocY, CInt(Num_LocY.Value), Nothing)
    End Sub

    Private Sub Num_FontSize_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Change_Info_In_Cell(C_Font_Sz, CInt(Num_FontSize.Value), Nothing)
    End Sub

    Private Sub FontStyle_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Change_Info_In_Cell(C_Font_St, -1, cb_FontStyle.Text)
    End Sub

    Private Sub FontName_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Change_Info_In_Cell(C_Font_Nm, -1, cb_FontName.Text)
    End Sub

    ''' <summary>
    ''' For date-type infos the list index is turned back into its stored code, the inverse of the
    ''' lookup in Row_Selected. Other infos store the displayed text as is.
    ''' </summary>
    Private Sub Format_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Fmt As String = cb_format.Text
        If cbo_Info.Text.Contains("DATE") Or cbo_Info.Text = "EXPIRY" Or cbo_Info.Text = "PATIENTBIRTH" Or cbo_Info.Text = "DAY" Then
            Fmt = Date_Format_Code(cb_format.SelectedIndex)
        End If
        Change_Info_In_Cell(C_Format, -1, Fmt)
    End Sub

    ''' <summary>
    ''' After storing the justification, the scroll-bar rules from Row_Selected are reapplied so the
    ''' movable axes match the new value.
    ''' </summary>
    Private Sub Justify_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Change_Info_In_Cell(C_Justify, -1, cb_Justify.Text)
        If TabControl1.SelectedIndex = 1 Or TabControl1.SelectedIndex = 2 Then
            HScrollBar1.Visible = True
            VScrollBar1.Visible = False
        ElseIf cb_Justify.Text = "LEFT" Or cb_Justify.Text = "RIGHT" Then
            HScrollBar1.Visible = True
            VScrollBar1.Visible = True
        ElseIf cb_Justify.Text = "BOX" Then
            HScrollBar1.Visible = False
            VScrollBar1.Visible = False
        Else
            HScrollBar1.Visible = False
            VScrollBar1.Visible = True
        End If
        ' The chosen index is remembered in Last_Justify once the cell has been updated.
        Last_Justify = cb_Justify.SelectedIndex
    End Sub

    ''' <summary>
    ''' DGV, format and redraw handlers are all detached, so clearing the five selections and
    ''' resetting the controls triggers neither Row_Selected nor any write-back. They are
    ''' re-attached in the same grouping at the end.
    ''' </summary>
    Private Sub New_Field_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles New_Field.Click
        Remove_DGV_Handlers()
        Remove_Format_Handlers()
        Remove_Redraw_Handlers()
        dgvTopHD.ClearSelection()
        dgvHdr1.ClearSelection()
        dgvHDR2.ClearSelection()
        dgvPRN.ClearSelection()
        dgvBlist.ClearSelection()
        cbo_Info.SelectedIndex = -1
        tb_Text.Text = ""
        Num_Locx.Value = 0
        Num_LocY.Value = 0
        ' A new field starts with width 50. The other resets match the add-field branch of
        ' Row_Selected.
        Num_Max_Wdth.Value = 50
        Num_Locx.Visible = True
        Txt_Locx.Visible = True
        If TabControl1.SelectedIndex = 1 Or TabControl1.SelectedIndex = 2 Then
            Num_LocY.Visible = False
            Txt_Locy.Visible = False
        Else
            Num_LocY.Visible = True
            Txt_Locy.Visible = True
        End If
        HScrollBar1.Visible = False
        VScrollBar1.Visible = False
        but_Add.Visible = True
        cbo_Info.Enabled = True
        New_Field.Visible = False
        Add_DGV_Handlers()
        Add_Format_Handlers()
        Add_Redraw_Handlers()
    End Sub

    'BUTTON FOR COPY SET
    Private Sub Copy_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Copy_Btn.Click
        ' The connector is created before any validation, and every early exit jumps to Exit_Sub,
        ' so it is disposed on every path.
        Dim cn As New Common.SQL_Cls.SQL_Connectors(1)
        Dim ok As Boolean = True
        Dim new_Set As Integer
        Dim New_Set_name As String = InputBox("Nom du Custom Set:", "Save CustomSet as...", Config.Common.Pharm_Info(0).Pharm_Name)
        If New_Set_name.Trim.Length < 5 Then
            MsgBox("Custom Set Name must be at least 5 characters", MsgBoxStyle.Information)
            GoTo Exit_Sub
        End If
        If Set_Already_Exists(New_Set_name) Then
            MsgBox("This Custom Set Name Already Exists !", MsgBoxStyle.Information)
            GoTo Exit_Sub
        End If

        ' The connection is opened only after the name checks pass. It is closed inside this
        ' block, so a failed open skips straight to disposal.
        If Common.OpenConnection2(cn.Conn, Common.Custom_DataBase, True, True) Then
            ' The new set number is one above the highest existing one. On an empty table MAX
            ' returns NULL, so if the query or the addition throws, numbering starts at 1.
            cn.Cmd.CommandText = "SELECT MAX(SET_NO) FROM SETS"
            Try
                new_Set = cn.Cmd.ExecuteScalar + 1
            Catch ex As Exception
                new_Set = 1
            End Try
            Dim SrcSet As Integer
            ' The source set is the one named in FilterName, looked up by its name.
            cn.Cmd.CommandText = "SELECT SET_NO FROM SETS WHERE SET_NAME = @SetName"
            cn.Cmd.Parameters.Clear()
            cn.Cmd.Parameters.AddWithValue("@SetName", FilterName.Text)
            SrcSet = cn.Cmd.ExecuteScalar
            cn.Cmd.Parameters.Clear()
            ' Both inserts share one transaction, so the copied CUSTOMSET rows and the SETS name
            ' row are committed together or rolled back together.
            cn.Trx = cn.Conn.BeginTransaction
            cn.Cmd.Transaction = cn.Trx
            ' Every layout row of the source set is copied into the new set number in a single
            ' INSERT ... SELECT, keeping all the other columns unchanged.
            cn.Cmd.CommandText = "INSERT INTO CUSTOMSET (SET_NO, SECTION, INFO, LOC_X, LOC_Y, JUSTIFY, FORMAT, FONTSTYLE, FONTNAME, FONTSIZE, MAX_WIDTH, TEXT)"
            cn.Cmd.CommandText &= "SELECT " + new_Set.ToString + ", SECTION, INFO, LOC_X, LOC_Y, JUSTIFY, FORMAT, FONTSTYLE, FONTNAME, FONTSIZE, MAX_WIDTH, TEXT"
            cn.Cmd.CommandText &= " FROM CUSTOMSET WHERE SET_NO = " + SrcSet.ToString
            Try
                cn.Cmd.ExecuteNonQuery()
            Catch ex As Exception
                ok = False
            End Try
            If ok Then
                cn.Cmd.CommandText = "INSERT INTO SETS (SET_NO, SET_NAME) VALUES (" + new_Set.ToString + ", @SetName)"
                cn.Cmd.Parameters.Clear()
                cn.Cmd.Parameters.AddWithValue("@SetName", New_Set_name.ToString)
                Try
                    cn.Cmd.ExecuteNonQuery()
                    ' Commit runs only after the SETS insert succeeds. A failure in either insert
                    ' leaves ok False and leads to the rollback below.
                    cn.Trx.Commit()
                Catch ex As Exception
                    ok = False
                End Try
            End If
            If Not ok Then
                ' A failure in the rollback itself is swallowed, and in that case the error
                ' message is not shown either.
                Try
                    cn.Trx.Rollback()
                    MsgBox("Error Saving Set", MsgBoxStyle.Critical)
                Catch ex As Exception

                End Try
            Else
                MsgBox("Custom Set Saved Successfully !", MsgBoxStyle.Information)
                ' The set list is reloaded so the copied set appears under its new name.
                Get_All_Custom_Sets()
            End If
            cn.Conn.Close()

        End If
Exit_Sub:
        cn.Dispose()
    End Sub


    ''' <summary>
    ''' A negative return from Delete_Set means failure. In that case the list is not reloaded and
    ''' no message is shown here.
    ''' </summary>
    Private Sub Delete_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Del_Set_Btn.Click
        If Delete_Set(FilterName.Text) >= 0 Then
            Get_All_Custom_Sets()
            MsgBox("Set Deleted !")
        End If
    End Sub


End Class
