' Decides whether items can be dragged out of each grouping list view, and resets or flags
' medication groupings as edited. Each hover handler compares the hovered item's back colour with
' a fixed set of accepted colours. On a match it shows a hand cursor and attaches the shared
' ListView_ItemDrag handler; otherwise it shows a "no" cursor and detaches it. Reset deletes the
' MED_GROUPING rows for IDNO in a transaction, returns the interval and configuration combo boxes
' to their first entry, and clears SPC_PROCESS in PatientInfo.Med_GridView. The index-change
' handlers mark the grid rows of the affected list as EDIT; all these paths set Changes_Done and
' Grouping_Changed and then call Set_Buttons.
Imports Common.SQL_Cls

Partial Public Class Meds_Grouping
    Inherits System.Windows.Forms.Form

    Private Sub SEP_LV_ItemMouseHover(sender As Object, e As ListViewItemMouseHoverEventArgs) Handles SEP_LV.ItemMouseHover
        ' The colours are compared by ToArgb value, so any Color with the same ARGB matches,
        ' however it was created. SEP_LV is the only list that also accepts yellow items.
        If (e.Item.BackColor.ToArgb <> Color.White.ToArgb And e.Item.BackColor.ToArgb <> Color.Yellow.ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(1).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(2).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(3).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(4).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(5).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(6).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(7).ToArgb And e.Item.BackColor.ToArgb <> Color.Red.ToArgb And e.Item.BackColor <> Color.DarkKhaki) Then
            SEP_LV.Cursor = Cursors.No
            ' With the handler detached, dragging an item whose colour is not accepted never
            ' reaches ListView_ItemDrag from this list.
            RemoveHandler SEP_LV.ItemDrag, AddressOf ListView_ItemDrag
            Exit Sub
        End If
        SEP_LV.Cursor = Cursors.Hand
        ' The handler is removed before it is added, so repeated hovers keep one subscription and
        ' one drag runs ListView_ItemDrag once. RemoveHandler does nothing when the delegate is
        ' not attached.
        RemoveHandler SEP_LV.ItemDrag, AddressOf ListView_ItemDrag
        AddHandler SEP_LV.ItemDrag, AddressOf ListView_ItemDrag
    End Sub

    Private Sub STD_LV_ItemMouseHover(sender As Object, e As ListViewItemMouseHoverEventArgs) Handles STD_LV.ItemMouseHover
        ' This is the SEP_LV colour set without yellow, so yellow items in STD_LV cannot be
        ' dragged.
        If (e.Item.BackColor.ToArgb <> Color.White.ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(1).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(2).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(3).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(4).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(5).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(6).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(7).ToArgb And e.Item.BackColor.ToArgb <> Color.Red.ToArgb And e.Item.BackColor <> Color.DarkKhaki) Then
            STD_LV.Cursor = Cursors.No
            RemoveHandler STD_LV.ItemDrag, AddressOf ListView_ItemDrag
            Exit Sub
        End If
        ' sender is an Object, so Items.Count is resolved late-bound. With one item or none,
        ' dragging is refused even for an accepted colour. For example, STD_LV holding a single
        ' white item still shows the No cursor, so its last item cannot be dragged out.
        If sender.items.count <= 1 Then
            STD_LV.Cursor = Cursors.No
            RemoveHandler STD_LV.ItemDrag, AddressOf ListView_ItemDrag
            Exit Sub
        End If
        STD_LV.Cursor = Cursors.Hand
        RemoveHandler STD_LV.ItemDrag, AddressOf ListView_ItemDrag
        AddHandler STD_LV.ItemDrag, AddressOf ListView_ItemDrag
    End Sub

    Private Sub GR1_LV_ItemMouseHover(sender As Object, e As ListViewItemMouseHoverEventArgs) Handles GR1_LV.ItemMouseHover
        ' The numbered group lists use the STD_LV colour set but have no item-count check, so a
        ' group can be dragged down to empty.
        If (e.Item.BackColor.ToArgb <> Color.White.ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(1).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(2).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(3).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(4).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(5).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(6).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(7).ToArgb And e.Item.BackColor.ToArgb <> Color.Red.ToArgb And e.Item.BackColor <> Color.DarkKhaki) Then
            GR1_LV.Cursor = Cursors.No
            RemoveHandler GR1_LV.ItemDrag, AddressOf ListView_ItemDrag
            Exit Sub
        End If
        GR1_LV.Cursor = Cursors.Hand
        RemoveHandler GR1_LV.ItemDrag, AddressOf ListView_ItemDrag
        AddHandler GR1_LV.ItemDrag, AddressOf ListView_ItemDrag
    End Sub
    ''' <summary>
    ''' Same colour rule and handler swap as GR1_LV, applied to GR2_LV.
    ''' </summary>
    Private Sub GR2_LV_ItemMouseHover(sender As Object, e As ListViewItemMouseHoverEventArgs) Handles GR2_LV.ItemMouseHover
        If (e.Item.BackColor.ToArgb <> Color.White.ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(1).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(2).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(3).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(4).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(5).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(6).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(7).ToArgb And e.Item.BackColor.ToArgb <> Color.Red.ToArgb And e.Item.BackColor <> Color.DarkKhaki) Then
            GR2_LV.Cursor = Cursors.No
            RemoveHandler GR2_LV.ItemDrag, AddressOf ListView_ItemDrag
            Exit Sub
        End If
        GR2_LV.Cursor = Cursors.Hand
        RemoveHandler GR2_LV.ItemDrag, AddressOf ListView_ItemDrag
        AddHandler GR2_LV.ItemDrag, AddressOf ListView_ItemDrag
    End Sub
    Private Sub GR3_LV_ItemMouseHover(sender As Object, e As ListViewItemMouseHoverEventArgs) Handles GR3_LV.ItemMouseHover
        If (e.Item.BackColor.ToArgb <> Color.White.ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(1).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(2).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(3).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(4).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(5).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(6).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(7).ToArgb And e.Item.BackColor.ToArgb <> Color.Red.ToArgb And e.Item.BackColor <> Color.DarkKhaki) Then
            GR3_LV.Cursor = Cursors.No
            RemoveHandler GR3_LV.ItemDrag, AddressOf ListView_ItemDrag
            Exit Sub
        End If
        GR3_LV.Cursor = Cursors.Hand
        RemoveHandler GR3_LV.ItemDrag, AddressOf ListView_ItemDrag
        AddHandler GR3_LV.ItemDrag, AddressOf ListView_ItemDrag
    End Sub
    ''' <summary>
    ''' Same colour rule and handler swap as GR1_LV, applied to GR4_LV.
    ''' </summary>
    Private Sub GR4_LV_ItemMouseHover(sender As Object, e As ListViewItemMouseHoverEventArgs) Handles GR4_LV.ItemMouseHover
        If (e.Item.BackColor.ToArgb <> Color.White.ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(1).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(2).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(3).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(4).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(5).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(6).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(7).ToArgb And e.Item.BackColor.ToArgb <> Color.Red.ToArgb And e.Item.BackColor <> Color.DarkKhaki) Then
            GR4_LV.Cursor = Cursors.No
            RemoveHandler GR4_LV.ItemDrag, AddressOf ListView_ItemDrag
            Exit Sub
        End If
        GR4_LV.Cursor = Cursors.Hand
        RemoveHandler GR4_LV.ItemDrag, AddressOf ListView_ItemDrag
        AddHandler GR4_LV.ItemDrag, AddressOf ListView_ItemDrag
    End Sub
    Private Sub GR5_LV_ItemMouseHover(sender As Object, e As ListViewItemMouseHoverEventArgs) Handles GR5_LV.ItemMouseHover
        If (e.Item.BackColor.ToArgb <> Color.White.ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(1).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(2).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(3).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(4).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(5).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(6).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(7).ToArgb And e.Item.BackColor.ToArgb <> Color.Red.ToArgb And e.Item.BackColor <> Color.DarkKhaki) Then
            GR5_LV.Cursor = Cursors.No
            RemoveHandler GR5_LV.ItemDrag, AddressOf ListView_ItemDrag
            Exit Sub
        End If
        GR5_LV.Cursor = Cursors.Hand
        RemoveHandler GR5_LV.ItemDrag, AddressOf ListView_ItemDrag
        AddHandler GR5_LV.ItemDrag, AddressOf ListView_ItemDrag
    End Sub
    Private Sub GR6_LV_ItemMouseHover(sender As Object, e As ListViewItemMouseHoverEventArgs) Handles GR6_LV.ItemMouseHover
        If (e.Item.BackColor.ToArgb <> Color.White.ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(1).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(2).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(3).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(4).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(5).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(6).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(7).ToArgb And e.Item.BackColor.ToArgb <> Color.Red.ToArgb And e.Item.BackColor <> Color.DarkKhaki) Then
            GR6_LV.Cursor = Cursors.No
            RemoveHandler GR6_LV.ItemDrag, AddressOf ListView_ItemDrag
            Exit Sub
        End If
        GR6_LV.Cursor = Cursors.Hand
        RemoveHandler GR6_LV.ItemDrag, AddressOf ListView_ItemDrag
        AddHandler GR6_LV.ItemDrag, AddressOf ListView_ItemDrag
    End Sub
    ''' <summary>
    ''' Same colour rule and handler swap as GR1_LV, applied to GR7_LV.
    ''' </summary>
    Private Sub GR7_LV_ItemMouseHover(sender As Object, e As ListViewItemMouseHoverEventArgs) Handles GR7_LV.ItemMouseHover
        If (e.Item.BackColor.ToArgb <> Color.White.ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(1).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(2).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(3).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(4).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(5).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(6).ToArgb And e.Item.BackColor.ToArgb <> ListBox_Color(7).ToArgb And e.Item.BackColor.ToArgb <> Color.Red.ToArgb And e.Item.BackColor <> Color.DarkKhaki) Then
            GR7_LV.Cursor = Cursors.No
            RemoveHandler GR7_LV.ItemDrag, AddressOf ListView_ItemDrag
            Exit Sub
        End If
        GR7_LV.Cursor = Cursors.Hand
        RemoveHandler GR7_LV.ItemDrag, AddressOf ListView_ItemDrag
        AddHandler GR7_LV.ItemDrag, AddressOf ListView_ItemDrag
    End Sub

    Private Sub Reset_Click(sender As Object, e As EventArgs) Handles Reset.Click
        ' The connector is created before the confirmation prompt, so the Dispose near the end
        ' covers both the Yes and No answers.
        Dim Conn As New SQL_Connectors(1)
        ' Only a Yes answer touches the database and the grid; any other answer shows the abort
        ' message.
        If MsgBox("This action will remove all Groupings." + vbNewLine + "Are you sure you want to continue ?", MsgBoxStyle.YesNo) = vbYes Then
            '-------- Open Connection --------------
            If Common.OpenConnection2(Conn.Conn, Common.Manual_Interface_DataBase) Then
                ' The delete runs inside a transaction on the manual interface database and is
                ' committed inside the Try block.
                Conn.Trx = Conn.Conn.BeginTransaction
                ' The command is enlisted in the transaction, so the delete is either committed as
                ' a whole or undone by Rollback.
                Conn.Cmd.Transaction = Conn.Trx
                Conn.Cmd.CommandText = " DELETE FROM MED_GROUPING "
                Conn.Cmd.CommandText += " WHERE IDNO = @IDNO"
                ' Every MED_GROUPING row with this IDNO is removed, not only the groups currently
                ' shown.
                Conn.Cmd.Parameters.AddWithValue("@IDNO", IDNO)
                Try
                    Conn.Cmd.ExecuteNonQuery()
                    Conn.Trx.Commit()
                Catch ex As Exception
                    ' A failed delete is rolled back, shown to the user, and nothing is reset.
                    Try
                        ' The rollback has its own Try, so an error while rolling back does not
                        ' replace the original message shown next.
                        Conn.Trx.Rollback()
                    Catch
                    End Try
                    MsgBox(ex.Message, vbCritical)
                    Conn.Conn.Close()
                    Conn.Dispose()
                    ' Exit Sub skips the closing Dispose and Set_Buttons of the normal path, so
                    ' they are done here before leaving with the form unchanged.
                    Set_Buttons()
                    Exit Sub
                End Try
                '------------------------------------
                Int_Time_GR1.SelectedIndex = 0
                ' Index 0 is the first entry of each combo; the seven group combos plus STD and
                ' SEP are reset, for both interval and configuration.
                Int_Time_GR2.SelectedIndex = 0
                Int_Time_GR3.SelectedIndex = 0
                Int_Time_GR4.SelectedIndex = 0
                Int_Time_GR5.SelectedIndex = 0
                Int_Time_GR6.SelectedIndex = 0
                Int_Time_GR7.SelectedIndex = 0
                Int_Time_STD.SelectedIndex = 0
                Int_Time_SEP.SelectedIndex = 0
                CONFIG_GR1.SelectedIndex = 0
                CONFIG_GR2.SelectedIndex = 0
                CONFIG_GR3.SelectedIndex = 0
                CONFIG_GR4.SelectedIndex = 0
                CONFIG_GR5.SelectedIndex = 0
                CONFIG_GR6.SelectedIndex = 0
                CONFIG_GR7.SelectedIndex = 0
                CONFIG_SEP.SelectedIndex = 0
                CONFIG_STD.SelectedIndex = 0
                ' The connection is closed here only on the path where it opened; Dispose follows
                ' after the If blocks.
                Conn.Conn.Close()
            End If
            '----------------------------------------------------------------------
            For j As Integer = 0 To PatientInfo.Med_GridView.RowCount - 1
                ' This loop runs after any Yes answer, also when OpenConnection2 returned False
                ' and nothing was deleted. Every row loses its SPC_PROCESS value and is flagged
                ' EDIT.
                PatientInfo.Med_GridView.Rows(j).Cells("SPC_PROCESS").Value = ""
                PatientInfo.Med_GridView.Rows(j).Cells("STATUS").Value = "EDIT"
            Next
            ' The grid is redrawn from the cleared rows, so no row appears in a group afterwards.
            Draw_Grid()
            ' Both flags are raised so later saving logic sees the reset as a pending change.
            Changes_Done = True
            Grouping_Changed = True
        Else
            MsgBox("Action aborted by User", vbExclamation)
        End If
        ' Reached after both the Yes and the No answer; the failure path disposes earlier and
        ' exits before this point.
        Conn.Dispose()
        Set_Buttons()
    End Sub

    ''' <summary>
    ''' Handles an interval combo change: every medication in the matching list view is flagged EDIT
    ''' so its new interval is picked up as a change.
    ''' </summary>
    Private Sub Int_Time_SelectedIndexChanged(sender As Object, e As EventArgs)
        Dim Items_LV As ListView.ListViewItemCollection
        Dim Datarow As Integer
        Grouping_Changed = True
        ' sender.name is resolved late-bound, and the combo's control name picks the list view
        ' whose items are flagged.
        Select Case sender.name
            Case "Int_Time_STD"
                Items_LV = STD_LV.Items
            Case "Int_Time_GR1"
                Items_LV = GR1_LV.Items
            Case "Int_Time_GR2"
                Items_LV = GR2_LV.Items
            Case "Int_Time_GR3"
                Items_LV = GR3_LV.Items
            Case "Int_Time_GR4"
                Items_LV = GR4_LV.Items
            Case "Int_Time_GR5"
                Items_LV = GR5_LV.Items
            Case "Int_Time_GR6"
                Items_LV = GR6_LV.Items
            Case "Int_Time_GR7"
                Items_LV = GR7_LV.Items
            Case "Int_Time_SEP"
                Items_LV = SEP_LV.Items
        End Select
        For i As Integer = 0 To Items_LV.Count - 1
            ' Each item's Tag holds the grid row index before the first "|". For example, Tag
            ' "4|abc" gives Datarow 4, so row 4 of Med_GridView is flagged. A Tag starting with
            ' non-numeric text fails the conversion to Integer and throws.
            Datarow = Split(Items_LV.Item(i).Tag.ToString, "|")(0)
            PatientInfo.Med_GridView.Rows(Datarow).Cells("STATUS").Value = "EDIT"
        Next
        ' The flags are set even when the list is empty and no row was flagged.
        Changes_Done = True
        Set_Buttons()
    End Sub
    ''' <summary>
    ''' Same as the interval handler, but for the CONFIG combos: each row of the matching list view
    ''' is flagged EDIT.
    ''' </summary>
    Private Sub Config_SelectedIndexChanged(sender As Object, e As EventArgs)
        Dim Items_LV As ListView.ListViewItemCollection
        Dim Datarow As Integer
        Grouping_Changed = True
        Select Case sender.name
            Case "CONFIG_STD"
                Items_LV = STD_LV.Items
            Case "CONFIG_GR1"
                Items_LV = GR1_LV.Items
            Case "CONFIG_GR2"
                Items_LV = GR2_LV.Items
            Case "CONFIG_GR3"
                Items_LV = GR3_LV.Items
            Case "CONFIG_GR4"
                Items_LV = GR4_LV.Items
            Case "CONFIG_GR5"
                Items_LV = GR5_LV.Items
            Case "CONFIG_GR6"
                Items_LV = GR6_LV.Items
            Case "CONFIG_GR7"
                Items_LV = GR7_LV.Items
            Case "CONFIG_SEP"
                Items_LV = SEP_LV.Items
        End Select
        For i As Integer = 0 To Items_LV.Count - 1
            ' Row index is taken from the Tag the same way as in the interval handler.
            Datarow = Split(Items_LV.Item(i).Tag.ToString, "|")(0)
            PatientInfo.Med_GridView.Rows(Datarow).Cells("STATUS").Value = "EDIT"
        Next
        Changes_Done = True
        ' Set_Buttons runs after the flags are set, so the buttons reflect the pending change.
        Set_Buttons()

    End Sub

    Private Sub Video_Med_Grouping_Click(sender As Object, e As EventArgs) Handles Video_Med_Grouping.Click
        Dim myProcess As New Process
        Try
            ' The address is handed to Process.Start, which opens it with the system's default
            ' handler; any exception while launching is swallowed, so a failed start does nothing
            ' visible.
            System.Diagnostics.Process.Start("https://videos.example/med-grouping")
            myProcess.Dispose()
        Catch
        End Try

    End Sub

End Class
