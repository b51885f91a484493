' Lets the user regroup a patient's medication intakes by dragging them between list views, where
' each list stands for one processing code. Load snapshots SPC_PROCESS, INTAKE_TIME and STATUS of
' every PatientInfo.Med_GridView row, fills the intake-time and configuration boxes from the saved
' grouping, wires the drop handlers and calls Draw_Grid. A drag runs ListView_ItemDrag, then
' ListView_DragEnter, then ListView_DragDrop, then Move_Item, which rewrites one intake's code in
' the grid row and moves the item itself. The handlers share Drag_Source, Changes_Done and
' Grouping_Changed. OK saves the box choices, while Cancel writes the snapshot back by row index.
Partial Public Class Meds_Grouping

    ' Processing code of each list (SPC_PROCESS value of the meds dropped in it).
    Private Function Lists() As Dictionary(Of String, ListView)
        ' A new dictionary is built on every call. The keys are the codes Draw_Grid reads from
        ' SPC_PROCESS and Move_Item writes back.
        Return New Dictionary(Of String, ListView) From {{"STD", STD_LV}, {"SEP", SEP_LV}, {"NOP", NOP_LV}, {"GR1", GR1_LV}, {"GR2", GR2_LV},
            {"GR3", GR3_LV}, {"GR4", GR4_LV}, {"GR5", GR5_LV}, {"GR6", GR6_LV}, {"GR7", GR7_LV}}
    End Function
    Private Function Int_Boxes() As Dictionary(Of String, ComboBox)
        ' NOP has a list but no boxes. Int_Boxes and Config_Boxes share the same keys, so a key
        ' from one can index the other.
        Return New Dictionary(Of String, ComboBox) From {{"STD", Int_Time_STD}, {"SEP", Int_Time_SEP}, {"GR1", Int_Time_GR1}, {"GR2", Int_Time_GR2},
            {"GR3", Int_Time_GR3}, {"GR4", Int_Time_GR4}, {"GR5", Int_Time_GR5}, {"GR6", Int_Time_GR6}, {"GR7", Int_Time_GR7}}
    End Function
    Private Function Config_Boxes() As Dictionary(Of String, ComboBox)
        Return New Dictionary(Of String, ComboBox) From {{"STD", CONFIG_STD}, {"SEP", CONFIG_SEP}, {"GR1", CONFIG_GR1}, {"GR2", CONFIG_GR2},
            {"GR3", CONFIG_GR3}, {"GR4", CONFIG_GR4}, {"GR5", CONFIG_GR5}, {"GR6", CONFIG_GR6}, {"GR7", CONFIG_GR7}}
    End Function

    ''' <summary>
    ''' Keeps the meds' current processing so Cancel can restore it, fills the intake-time and
    ''' configuration boxes from the patient's saved grouping and draws the lists.
    ''' </summary>
    Private Sub Meds_Grouping_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = Common.Get_App_Icon(False)
        Changes_Done = False
        Grouping_Changed = False
        Original_SPC.Clear()
        Original_Int_Time.Clear()
        Original_Status.Clear()
        ' The snapshot is taken by row position, and Nothing cells become "", so Cancel restores
        ' rows in the same order.
        For Each Row As DataGridViewRow In PatientInfo.Med_GridView.Rows
            Original_SPC.Add(If(Row.Cells("SPC_PROCESS").Value, "").ToString)
            Original_Int_Time.Add(If(Row.Cells("INTAKE_TIME").Value, "").ToString)
            Original_Status.Add(If(Row.Cells("STATUS").Value, "").ToString)
        Next
        Grouping_list = Common.Get_Groupings(IDNO)
        For Each Box In Int_Boxes()
            ' The handler is detached while the box is refilled, so clearing it and setting index
            ' 0 does not run Int_Time_SelectedIndexChanged and mark rows EDIT. It is attached
            ' again after the saved values are applied.
            RemoveHandler Box.Value.SelectedIndexChanged, AddressOf Int_Time_SelectedIndexChanged
            Box.Value.Items.Clear()
            Box.Value.Items.Add("-- Standard --")
            For Each Int_Time In Config.Common.Intake_Times
                ' Index 0 is always "-- Standard --", and duplicate names are skipped.
                If Not Box.Value.Items.Contains(Int_Time.Int_Name) Then Box.Value.Items.Add(Int_Time.Int_Name)
            Next
            Box.Value.SelectedIndex = 0
        Next
        For Each Box In Config_Boxes()
            RemoveHandler Box.Value.SelectedIndexChanged, AddressOf Config_SelectedIndexChanged
            Box.Value.Items.Clear()
            Box.Value.Items.Add("-- Standard --")
            For Each Std_Cfg In Full_Config.Std
                ' Config names that are Nothing or blank are skipped.
                If Std_Cfg.Config_Name IsNot Nothing AndAlso Std_Cfg.Config_Name.Trim.Length > 0 AndAlso Not Box.Value.Items.Contains(Std_Cfg.Config_Name) Then Box.Value.Items.Add(Std_Cfg.Config_Name)
            Next
            Box.Value.SelectedIndex = 0
        Next
        For Each Grp In Grouping_list
            ' Only saved groupings whose code has boxes are applied, so NOP and unknown codes are
            ' ignored.
            If Int_Boxes.ContainsKey(Grp.SPC_Process) Then
                ' FindStringExact returns -1 for a name that is not listed, and Math.Max turns
                ' that into 0. For example, a saved time missing from Intake_Times falls back to
                ' "-- Standard --".
                Int_Boxes(Grp.SPC_Process).SelectedIndex = Math.Max(0, Int_Boxes(Grp.SPC_Process).FindStringExact(Grp.Int_Times))
                Config_Boxes(Grp.SPC_Process).SelectedIndex = Math.Max(0, Config_Boxes(Grp.SPC_Process).FindStringExact(Grp.Config))
            End If
        Next
        For Each Box In Int_Boxes()
            AddHandler Box.Value.SelectedIndexChanged, AddressOf Int_Time_SelectedIndexChanged
        Next
        For Each Box In Config_Boxes()
            AddHandler Box.Value.SelectedIndexChanged, AddressOf Config_SelectedIndexChanged
        Next
        ' Removing before adding keeps one DragEnter and one DragDrop subscription per list if
        ' Load runs again.
        For Each LV In Lists.Values
            RemoveHandler LV.DragEnter, AddressOf ListView_DragEnter
            RemoveHandler LV.DragDrop, AddressOf ListView_DragDrop
            AddHandler LV.DragEnter, AddressOf ListView_DragEnter
            AddHandler LV.DragDrop, AddressOf ListView_DragDrop
        Next
        Draw_Grid()
        Set_Buttons()
    End Sub

    ''' <summary>
    ''' One item per intake of each med (Tag "row|intake"), in the list of that intake's processing
    ''' code. PRN intakes are yellow; the second and later intakes take their intake colour.
    ''' </summary>
    Private Sub Draw_Grid()
        Dim All_Lists = Lists()
        For Each LV In All_Lists.Values
            LV.Items.Clear()
        Next
        For Row As Integer = 0 To PatientInfo.Med_GridView.RowCount - 1
            ' Rows whose STATUS starts with DELETE, in any case, get no items.
            If If(PatientInfo.Med_GridView.Rows(Row).Cells("STATUS").Value, "").ToString.ToUpper.StartsWith("DELETE") Then Continue For
            ' SPC_PROCESS holds one code per intake, separated by "|". For example, "STD|GR2"
            ' gives intake 0 in STD_LV as white and intake 1 in GR2_LV as ListBox_Color(1). An
            ' empty cell gives one empty code.
            Dim Codes() As String = If(PatientInfo.Med_GridView.Rows(Row).Cells("SPC_PROCESS").Value, "").ToString.Split("|"c)
            Dim Is_PRN As Boolean = If(PatientInfo.Med_GridView.Rows(Row).Cells("INTAKE_TIME").Value, "").ToString.StartsWith("PRN")
            For Intake As Integer = 0 To Codes.Length - 1
                Dim Code As String = Codes(Intake).Trim.ToUpper
                ' Empty or unknown codes are shown in the standard list.
                If Not All_Lists.ContainsKey(Code) Then Code = "STD"
                Dim Item As New ListViewItem(If(PatientInfo.Med_GridView.Rows(Row).Cells("RXNAME").Value, "").ToString)
                Item.Tag = Row.ToString & "|" & Intake.ToString
                If Is_PRN Then
                    Item.BackColor = Color.Yellow
                ElseIf Intake > 0 Then
                    ' The colour index is capped at 7, so intake 9 gets ListBox_Color(7).
                    Item.BackColor = ListBox_Color(Math.Min(Intake, 7))
                Else
                    Item.BackColor = Color.White
                End If
                All_Lists(Code).Items.Add(Item)
            Next
        Next
    End Sub

    Private Sub Set_Buttons()
        ' OK needs the edit right and at least one change of either kind.
        OK_Button.Enabled = Can_Edit And (Changes_Done Or Grouping_Changed)
        Reset.Enabled = Can_Edit
    End Sub

    Private Sub NOP_LV_ItemMouseHover(sender As Object, e As ListViewItemMouseHoverEventArgs) Handles NOP_LV.ItemMouseHover
        If (e.Item.BackColor.ToArgb <> Color.White.ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(1).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(2).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(3).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(4).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(5).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(6).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(7).ToArgb And e.Item.BackColor.ToArgb <> Color.Red.ToArgb And e.Item.BackColor <> Color.DarkKhaki) Then
            NOP_LV.Cursor = Cursors.No
            RemoveHandler NOP_LV.ItemDrag, AddressOf ListView_ItemDrag
            Exit Sub
        End If
        NOP_LV.Cursor = Cursors.Hand
        RemoveHandler NOP_LV.ItemDrag, AddressOf ListView_ItemDrag
        AddHandler NOP_LV.ItemDrag, AddressOf ListView_ItemDrag
    End Sub

    Private Sub ListView_ItemDrag(sender As Object, e As ItemDragEventArgs)
        ' Drag_Source keeps the source list's name so ListView_DragDrop can ignore a drop back
        ' onto the same list.
        If Not Can_Edit Then Exit Sub
        Drag_Source = CType(sender, ListView).Name
        CType(sender, ListView).DoDragDrop(e.Item, DragDropEffects.Move)
    End Sub

    Private Sub ListView_DragEnter(sender As Object, e As DragEventArgs)
        ' Only a ListViewItem payload is accepted. Anything else shows the no-drop effect.
        If e.Data.GetDataPresent(GetType(ListViewItem)) Then e.Effect = DragDropEffects.Move Else e.Effect = DragDropEffects.None
    End Sub

    Private Sub ListView_DragDrop(sender As Object, e As DragEventArgs)
        Dim Item As ListViewItem = CType(e.Data.GetData(GetType(ListViewItem)), ListViewItem)
        Dim Target As ListView = CType(sender, ListView)
        If Item Is Nothing OrElse Target.Name = Drag_Source Then Exit Sub
        ' PRN intakes (yellow) only go alone on a separate page.
        If Item.BackColor.ToArgb = Color.Yellow.ToArgb And Target IsNot SEP_LV Then Exit Sub
        ' The target's code is found by matching the ListView reference in Lists, and that key
        ' becomes the intake's new code.
        Move_Item(Item, Lists.First(Function(L) L.Value Is Target).Key)
    End Sub

    ''' <summary>Moves one med intake (Tag "row|intake") to the list of Code and updates the med's SPC_PROCESS.</summary>
    Public Sub Move_Item(Item As ListViewItem, Code As String)
        Dim Parts() As String = Item.Tag.ToString.Split("|"c)
        ' The first Tag field indexes the grid row, and CInt throws if it is not numeric.
        Dim Row As DataGridViewRow = PatientInfo.Med_GridView.Rows(CInt(Parts(0)))
        Dim Codes() As String = If(Row.Cells("SPC_PROCESS").Value, "").ToString.Split("|"c)
        ' Only this intake's slot changes. For example, "STD|STD" with intake 1 dropped on GR3
        ' becomes "STD|GR3". An intake index past the code count throws.
        Codes(CInt(Parts(1))) = Code
        Row.Cells("SPC_PROCESS").Value = String.Join("|", Codes)
        ' A non-empty STATUS is kept as it is. Only a blank one becomes EDIT.
        If If(Row.Cells("STATUS").Value, "").ToString.Trim.Length = 0 Then Row.Cells("STATUS").Value = "EDIT"
        ' The item is removed from its source first, because a ListViewItem that is still in
        ' another ListView cannot be added.
        Item.Remove()
        Lists(Code).Items.Add(Item)
        Changes_Done = True
        Set_Buttons()
    End Sub

    ''' <summary>
    ''' Saves the intake-time set and configuration of every group (MED_GROUPING) and keeps the
    ''' meds' new processing in the patient's grid. Abort tells the caller the save failed.
    ''' </summary>
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Try
            ' A new patient takes its IDNO here, so its grouping is stored under it.
            If Patient_Info_Module.Action = "New" And IDNO = 0 Then IDNO = Common.Get_Next_IDNO()
            ' All saved groupings are deleted and then rewritten. A code whose two boxes are both
            ' at "-- Standard --" gets no saved row.
            Common.Delete_Patient_Grouping(IDNO)
            For Each Box In Int_Boxes()
                If Box.Value.SelectedIndex > 0 Or Config_Boxes(Box.Key).SelectedIndex > 0 Then
                    Common.Save_Patient_Grouping(IDNO, Box.Key, Box.Value.Text, Format(Now, "yyyy-MM-dd HH:mm:ss"), Config_Boxes(Box.Key).Text)
                End If
            Next
            DialogResult = DialogResult.OK
        Catch ex As Exception
            ' Any failure in the delete or the saves ends the dialog with Abort instead of OK. The
            ' form closes on both paths.
            DialogResult = DialogResult.Abort
        End Try
        Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        ' Math.Min stops the loop at the shorter of the snapshot and the current grid, so a
        ' changed row count cannot index past either one.
        For I As Integer = 0 To Math.Min(Original_SPC.Count, PatientInfo.Med_GridView.RowCount) - 1
            PatientInfo.Med_GridView.Rows(I).Cells("SPC_PROCESS").Value = Original_SPC(I)
            PatientInfo.Med_GridView.Rows(I).Cells("INTAKE_TIME").Value = Original_Int_Time(I)
            PatientInfo.Med_GridView.Rows(I).Cells("STATUS").Value = Original_Status(I)
        Next
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

End Class
