' Drives the DrugInfo form's validation display and its event wiring. Set_Text_buttons runs the
' field checks and colors the controls. It keeps the last failing check's message in
' Other_Text_Error, and Apply_Button_Views then decides between that message and Intake_Error and
' gates the OK button. The start-form handlers, the change handlers and
' Remove_Handlers/Add_Handlers are attached and detached as groups so that code can change
' controls without re-entering the handlers. The remaining routines handle the notes, custom
' fields and translation buttons, clean NDC input, and add or remove tab pages without duplicating
' them.
Partial Module DrugInfo_Module

    Public Sub Apply_Button_Views()
        ' Intake_Error takes priority over Other_Text_Error, so only one message is shown at a
        ' time, even when both are set.
        If Intake_Error.Trim.Length > 0 Then
            DrugInfo.Error_Info.Text = Intake_Error
        Else
            DrugInfo.Error_Info.Text = Other_Text_Error
        End If
        ' OK is enabled only when no message is shown, at least one change has been counted and
        ' Can_Edit is true. For example, a blank error with DrugInfo_Changes_Made = 0 still leaves
        ' OK disabled.
        If DrugInfo.Error_Info.Text = "" And DrugInfo_Changes_Made > 0 Then
            DrugInfo.OK_Button.Enabled = Can_Edit
        Else
            DrugInfo.OK_Button.Enabled = False
        End If
    End Sub

    Public Sub Set_Text_buttons()
        ' Cleared first because each failing check below overwrites it. The message that remains
        ' comes from the last failing check, so an empty name together with reversed dates shows
        ' only the date message.
        Other_Text_Error = ""
        ' Handlers are detached while this routine changes Text, Value and colors, so those edits
        ' do not fire handlers back into it. They are reattached at the end.
        Remove_Handlers()
        DrugInfo.GroupBox1.BackColor = ListBox_Color(Cur_Intake_No)
        If DrugInfo.Drug_Name.Text.Length > 0 And DrugInfo.Drug_Name.Enabled = True Then
            DrugInfo.NAme_Lookup.Enabled = Can_Edit
        Else
            DrugInfo.NAme_Lookup.Enabled = False
        End If
        ' NDC_COde is truncated to Chk_Wed characters before the lookup check, so that check's
        ' upper bound is met after truncation.
        If DrugInfo.NDC_COde.Text.Length > Chk_Wed Then DrugInfo.NDC_COde.Text = DrugInfo.NDC_COde.Text.Substring(0, Chk_Wed)
        ' The NDC lookup needs at least 9 characters. An 8-character code keeps Lookup_NDC
        ' disabled, and so does a disabled NDC_COde box.
        If (DrugInfo.NDC_COde.Text.Length >= 9) And (DrugInfo.NDC_COde.Text.Length <= Chk_Wed) And DrugInfo.NDC_COde.Enabled = True Then
            DrugInfo.Lookup_NDC.Enabled = Can_Edit
        Else
            DrugInfo.Lookup_NDC.Enabled = False
        End If

        ' Treatment reverses which fields are required. Name and description are required only
        ' when it is unchecked, and instructions only when it is checked.
        If DrugInfo.Drug_Name.Text.Length = 0 And DrugInfo.Treatment.Checked = False Then
            Other_Text_Error = "Drug Name required"
            DrugInfo.Drug_Name.BackColor = Color.LightCoral
        Else
            DrugInfo.Drug_Name.BackColor = Color.White
        End If

        If DrugInfo.Drug_Desc.Text.Length = 0 And DrugInfo.Treatment.Checked = False Then
            Other_Text_Error = "Drug Description required"
            DrugInfo.Drug_Desc.BackColor = Color.LightCoral
        Else
            DrugInfo.Drug_Desc.BackColor = Color.White
        End If

        ' Reset to white first because only the final Else branch gives these three boxes the
        ' intake color. The two earlier branches recolor Instructions alone.
        DrugInfo.Instructions.BackColor = Color.White
        DrugInfo.FL_Instr.BackColor = Color.White
        DrugInfo.SPC_Process.BackColor = Color.White

        If DrugInfo.Instructions.Text.Length = 0 And DrugInfo.Treatment.Checked = True Then
            Other_Text_Error = "Instructions required With Treatment"
            DrugInfo.Instructions.BackColor = Color.LightCoral

        ElseIf AM_Intake_List.Count = 1 And DrugInfo.Instructions.Text.Length = 0 Then
            DrugInfo.Instructions.BackColor = Color.LightYellow
        Else
            DrugInfo.Instructions.BackColor = ListBox_Color(Cur_Intake_No)
            DrugInfo.FL_Instr.BackColor = ListBox_Color(Cur_Intake_No)
            DrugInfo.SPC_Process.BackColor = ListBox_Color(Cur_Intake_No)
        End If

        ' Lot and expiry are rejected only when NDC_COde is empty. Any non-empty code lets them
        ' pass here, whatever its length.
        If DrugInfo.NDC_COde.Text.Length = 0 And DrugInfo.Rx_Batch.Text.Trim.Length > 0 Then
            Other_Text_Error = "Lot# can only be used With a valid NDC number"
            DrugInfo.Rx_Batch.BackColor = Color.LightCoral
        Else
            DrugInfo.Rx_Batch.BackColor = Color.White
        End If

        If DrugInfo.NDC_COde.Text.Length = 0 And DrugInfo.Rx_Expiry.Text.Trim.Length > 0 Then
            Other_Text_Error = "Expiry can only be used With a valid NDC number"
            DrugInfo.Rx_Expiry.BackColor = Color.LightCoral
        Else
            DrugInfo.Rx_Expiry.BackColor = Color.White
        End If
        ' The Start_Date highlight set here can be reset to white by the check below once the
        ' dates are in order.
        If DrugInfo.Start_Date.Value > DrugInfo.End_Date.Value Then
            Other_Text_Error = "End Date must be later than Start_Date"
            DrugInfo.End_Date.BackColor = Color.LightCoral
            DrugInfo.Start_Date.BackColor = Color.Coral
        Else
            DrugInfo.End_Date.BackColor = Color.White
            DrugInfo.Start_Date.BackColor = Color.White
        End If
        ' Runs after the range check and keeps its highlight. A Start_Date of 1 Jan
        ' 2100 counts as not provided.
        If DrugInfo.Start_Date.Value = #1/1/2100# Then
            Other_Text_Error = "Please provide a valid Start_Date"
            DrugInfo.Start_Date.BackColor = Color.Coral
        ElseIf DrugInfo.Start_Date.Value <= DrugInfo.End_Date.Value Then
            DrugInfo.Start_Date.BackColor = Color.White
        End If
        ' Runs after the range check and keeps its highlight. An End_Date of 1 Jan
        ' 2100 counts as not provided.
        If DrugInfo.End_Date.Value = #1/1/2100# Then
            Other_Text_Error = "Please provide a valid End_Date"
            DrugInfo.End_Date.BackColor = Color.Coral
        ElseIf DrugInfo.Start_Date.Value <= DrugInfo.End_Date.Value Then
            DrugInfo.End_Date.BackColor = Color.White
        End If
        If DrugInfo.On_Hold_CB.Checked = True Then
            DrugInfo.On_Hold_Date.Visible = True
        Else
            DrugInfo.On_Hold_Date.Visible = False
            ' Resetting the hidden date to Now means that checking the box again starts from the
            ' current date, not a stale one.
            DrugInfo.On_Hold_Date.Value = Now
        End If
        ' Notes_Lbl is the stored note text. The red "Notes*" caption shows the user that a note
        ' exists.
        If DrugInfo.Notes_Lbl.Text.Trim.Length > 0 Then
            DrugInfo.Note_Btn.Text = "Notes*"
            DrugInfo.Note_Btn.ForeColor = Color.Red
        Else
            DrugInfo.Note_Btn.Text = "Notes"
            DrugInfo.Note_Btn.ForeColor = Color.DarkGray
        End If
        ' Modify_Grouping is blocked by either error source, while OK is also gated by the change
        ' count.
        If Intake_Error.Trim.Length > 0 Or Other_Text_Error.Trim.Length > 0 Then
            DrugInfo.Modify_Grouping.Enabled = False
        Else
            DrugInfo.Modify_Grouping.Enabled = Can_Edit
        End If
        ' Apply_Button_Views must run after Other_Text_Error has its final value for this pass.
        Apply_Button_Views()
        Add_Handlers()
    End Sub

    Public Sub Remove_All_DrugInfo_Change_Handlers()
        ' The same Druginfo_Changed handler is passed for all five handler slots, so every kind of
        ' change goes through one routine.
        Remove_All_change_Handlers(DrugInfo, AddressOf Druginfo_Changed, AddressOf Druginfo_Changed, AddressOf Druginfo_Changed, AddressOf Druginfo_Changed, AddressOf Druginfo_Changed)
    End Sub

    Public Sub Add_All_DrugInfo_Change_Handlers()
        Set_All_change_Handlers(DrugInfo, AddressOf Druginfo_Changed, AddressOf Druginfo_Changed, AddressOf Druginfo_Changed, AddressOf Druginfo_Changed, AddressOf Druginfo_Changed)
    End Sub

    Public Sub Druginfo_StartForm_Handlers()
        ' The handlers are released first, so calling this routine twice does not attach each
        ' handler a second time. RemoveHandler on a handler that is not attached does nothing.
        Druginfo_StartForm_Release_Handlers()

        AddHandler DrugInfo.OK_Button.Click, AddressOf OK_Button_Click
        AddHandler DrugInfo.Lookup_NDC.Click, AddressOf Lookup_NDC_Click
        AddHandler DrugInfo.NAme_Lookup.Click, AddressOf Name_Lookup_Click
        AddHandler DrugInfo.Choose_Button.Click, AddressOf Choose_Button_Click

        AddHandler DrugInfo.PRN_Qty_Icon.Click, AddressOf PRN_Qty_Icon_Click

        ' Closing any of the four time pickers re-runs Recheck_buttons.
        AddHandler DrugInfo.DT_Am.CloseUp, AddressOf Recheck_buttons
        AddHandler DrugInfo.DT_Bed.CloseUp, AddressOf Recheck_buttons
        AddHandler DrugInfo.DT_Ev.CloseUp, AddressOf Recheck_buttons
        AddHandler DrugInfo.DT_Noon.CloseUp, AddressOf Recheck_buttons

        AddHandler DrugInfo.New_Time.Click, AddressOf New_Time_Click
        AddHandler DrugInfo.Previous_Time.Click, AddressOf Previous_Click
        AddHandler DrugInfo.Next_Time.Click, AddressOf Next_Click
        AddHandler DrugInfo.Delete_Current.Click, AddressOf Del_Click

        AddHandler DrugInfo.MonthCalendar_PM.DayRender, AddressOf MonthCalendar_DayRender
        AddHandler DrugInfo.MonthCalendar_SP.DayRender, AddressOf MonthCalendar_DayRender
        AddHandler DrugInfo.MonthCalendar_HS.DayRender, AddressOf MonthCalendar_DayRender
        AddHandler DrugInfo.MonthCalendar_AM.DayRender, AddressOf MonthCalendar_DayRender

        AddHandler DrugInfo.MonthCalendar_AM.DayClick, AddressOf MonthCalendar_AM_DayClick
        AddHandler DrugInfo.MonthCalendar_PM.DayClick, AddressOf MonthCalendar_PM_DayClick
        AddHandler DrugInfo.MonthCalendar_SP.DayClick, AddressOf MonthCalendar_SP_DayClick
        AddHandler DrugInfo.MonthCalendar_HS.DayClick, AddressOf MonthCalendar_HS_DayClick
        AddHandler DrugInfo.Drug_Name.Leave, AddressOf Drug_Name_Leave
        AddHandler DrugInfo.Drug_Desc.Leave, AddressOf Drug_Desc_Leave

        AddHandler DrugInfo.FormClosing, AddressOf DrugInfo_FormClosing
        AddHandler DrugInfo.Note_Btn.Click, AddressOf DrugInfo_Note_Click
        AddHandler DrugInfo.Custom_Info.Click, AddressOf DrugInfo_CustomInfo_Click
        AddHandler DrugInfo.QM_Profile.Click, AddressOf QM_Profile_Click
        AddHandler DrugInfo.QM_Man_Inp.Click, AddressOf QM_Man_Inp_Click
        AddHandler DrugInfo.Translate_Btn.Click, AddressOf Translate_Instr
    End Sub

    Public Sub Druginfo_StartForm_Release_Handlers()
        ' This mirrors Druginfo_StartForm_Handlers one for one. A handler added there must also be
        ' removed here, or it stays attached after the form closes.
        RemoveHandler DrugInfo.OK_Button.Click, AddressOf OK_Button_Click
        RemoveHandler DrugInfo.Lookup_NDC.Click, AddressOf Lookup_NDC_Click
        RemoveHandler DrugInfo.NAme_Lookup.Click, AddressOf Name_Lookup_Click
        RemoveHandler DrugInfo.Choose_Button.Click, AddressOf Choose_Button_Click

        RemoveHandler DrugInfo.PRN_Qty_Icon.Click, AddressOf PRN_Qty_Icon_Click

        RemoveHandler DrugInfo.DT_Am.CloseUp, AddressOf Recheck_buttons
        RemoveHandler DrugInfo.DT_Bed.CloseUp, AddressOf Recheck_buttons
        RemoveHandler DrugInfo.DT_Ev.CloseUp, AddressOf Recheck_buttons
        RemoveHandler DrugInfo.DT_Noon.CloseUp, AddressOf Recheck_buttons

        RemoveHandler DrugInfo.New_Time.Click, AddressOf New_Time_Click
        RemoveHandler DrugInfo.Previous_Time.Click, AddressOf Previous_Click
        RemoveHandler DrugInfo.Next_Time.Click, AddressOf Next_Click
        RemoveHandler DrugInfo.Delete_Current.Click, AddressOf Del_Click
        RemoveHandler DrugInfo.MonthCalendar_PM.DayRender, AddressOf MonthCalendar_DayRender
        RemoveHandler DrugInfo.MonthCalendar_SP.DayRender, AddressOf MonthCalendar_DayRender
        RemoveHandler DrugInfo.MonthCalendar_HS.DayRender, AddressOf MonthCalendar_DayRender
        RemoveHandler DrugInfo.MonthCalendar_AM.DayRender, AddressOf MonthCalendar_DayRender

        RemoveHandler DrugInfo.MonthCalendar_AM.DayClick, AddressOf MonthCalendar_AM_DayClick
        RemoveHandler DrugInfo.MonthCalendar_PM.DayClick, AddressOf MonthCalendar_PM_DayClick
        RemoveHandler DrugInfo.MonthCalendar_SP.DayClick, AddressOf MonthCalendar_SP_DayClick
        RemoveHandler DrugInfo.MonthCalendar_HS.DayClick, AddressOf MonthCalendar_HS_DayClick
        RemoveHandler DrugInfo.Drug_Name.Leave, AddressOf Drug_Name_Leave
        RemoveHandler DrugInfo.Drug_Desc.Leave, AddressOf Drug_Desc_Leave

        RemoveHandler DrugInfo.FormClosing, AddressOf DrugInfo_FormClosing
        RemoveHandler DrugInfo.Note_Btn.Click, AddressOf DrugInfo_Note_Click
        RemoveHandler DrugInfo.Custom_Info.Click, AddressOf DrugInfo_CustomInfo_Click
        RemoveHandler DrugInfo.QM_Profile.Click, AddressOf QM_Profile_Click
        RemoveHandler DrugInfo.QM_Man_Inp.Click, AddressOf QM_Man_Inp_Click
        RemoveHandler DrugInfo.Translate_Btn.Click, AddressOf Translate_Instr
    End Sub

    ''' <summary>
    ''' Matches the language's full name, trimmed and case-insensitive, against
    ''' Config.Common.Languages and returns its abbreviation. An unmatched name falls back to "EN".
    ''' </summary>
    Public Function Get_AWS_Abbrev(Language As String) As String
        For Idx As Integer = 0 To Config.Common.Languages.Count - 1
            If Config.Common.Languages.Item(Idx).Full.Trim.ToUpper = Language.Trim.ToUpper Then
                Return Config.Common.Languages.Item(Idx).Abbrev
            End If
        Next
        Return "EN"
    End Function

    ''' <summary>
    ''' Reverses the lookup against a different list, Cmn_NonSQL.Language_List. The comparison here
    ''' is exact and case-sensitive with no trimming, and "English" is returned when there is no
    ''' match.
    ''' </summary>
    Public Function Get_AWS_Full(Lng_Abbrev As String) As String
        For Idx As Integer = 0 To Cmn_NonSQL.Language_List.Count - 1
            If Cmn_NonSQL.Language_List.Item(Idx).Abbrev = Lng_Abbrev Then
                Return Cmn_NonSQL.Language_List(Idx).Full
            End If
        Next
        Return "English"
    End Function

    Public Sub Translate_Instr(sender As Object, e As EventArgs)
        ' The target language comes from the patient's language on PatientInfo, not from this
        ' form. The result is stored in the shared Abbrev variable.
        Abbrev = Get_AWS_Abbrev(PatientInfo.Language_Box.Text)
        ' The button stays disabled while AWS_Xlate.Translate runs, then is restored according to
        ' Can_Edit.
        DrugInfo.Translate_Btn.Enabled = False
        DrugInfo.FL_Instr.Text = AWS_Xlate.Translate(Abbrev, DrugInfo.Instructions.Text)
        ' Switches Instr_TC to its second tab so the translated text in FL_Instr is visible.
        DrugInfo.Instr_TC.SelectedIndex = 1
        DrugInfo.Translate_Btn.Enabled = Can_Edit
    End Sub

    Public Sub DrugInfo_Note_Click(sender As Object, e As EventArgs)
        ' The dialog opens with the current note. Its text is copied back only on OK, so Cancel
        ' keeps the old note.
        RX_Notes.Note.Text = DrugInfo.Notes_Lbl.Text
        If RX_Notes.ShowDialog = Windows.Forms.DialogResult.OK Then DrugInfo.Notes_Lbl.Text = RX_Notes.Note.Text
        DrugInfo.ToolTip2.RemoveAll()
        ' The tooltip is rebuilt from Notes_Lbl whether or not the note changed. Set_Text_buttons
        ' then updates the Notes/Notes* caption.
        DrugInfo.ToolTip2.SetToolTip(DrugInfo.Note_Btn, DrugInfo.Notes_Lbl.Text)
        Remove_Handlers()
        Set_Text_buttons()
    End Sub

    Public Sub DrugInfo_CustomInfo_Click(sender As Object, e As EventArgs)
        RX_Custom_Fields.ShowDialog()
        ' Validate_Changes runs before Apply_Button_Views, so the OK button reflects any edits
        ' made in the custom-fields dialog.
        Validate_Changes()
        Apply_Button_Views()
    End Sub

    Public Sub DrugInfo_FormClosing(sender As Object, e As EventArgs)
        ' All three handler groups are detached when the form closes, so no events reach the
        ' module through a closed form.
        Druginfo_StartForm_Release_Handlers()
        Remove_All_DrugInfo_Change_Handlers()
        Remove_Handlers()
    End Sub

    Private Sub NDC_Code_TextChanged(sender As Object, e As EventArgs)
        Dim idx As Integer
        Remove_Handlers()
        Dim BadChars() As Char = "ABCDEFGHIJKLMNOPQRSTUVWXYZ!/$%?&()_+-=^‚¸;`<ƒ©.,'.ƒ€°:`>^‚¨_+#|\‚±@‚£‚¢‚¤‚¬‚¦‚²‚³‚¼‚½‚¾‚§‚¶[]~{}‚µ‚¯‚­‚´‚«‚°`‚» *" & Chr(34)
        ' The search runs on an uppercase copy so lowercase letters are also caught. One character
        ' is removed per loop, with a beep each time. For example, "12-34a" loses "-" and "a",
        ' leaves "1234" and beeps twice.
        While DrugInfo.NDC_COde.Text.ToUpper.IndexOfAny(BadChars) >= 0
            idx = DrugInfo.NDC_COde.Text.ToUpper.IndexOfAny(BadChars)
            DrugInfo.NDC_COde.Text = DrugInfo.NDC_COde.Text.Remove(idx, 1)
            Beep()
        End While
        ' Setting Text moves the caret, so it is put back at the end so typing continues normally.
        DrugInfo.NDC_COde.Select(DrugInfo.NDC_COde.Text.Length, 0)
        Set_Text_buttons()
    End Sub

    Public Sub HideTabPage(ByVal tp As TabPage, ByVal TabCtrl As TabControl)
        ' Removing a page only detaches it from the control, so ShowTabPage can add the same page
        ' back later.
        If TabCtrl.TabPages.Contains(tp) Then TabCtrl.TabPages.Remove(tp)
    End Sub

    Public Sub ShowTabPage(ByVal tp As TabPage, ByVal TabCtrl As TabControl)
        ' Passing TabPages.Count as the index appends the page after the existing tabs.
        ShowTabPage(tp, TabCtrl.TabPages.Count, TabCtrl)
    End Sub
    Public Sub ShowTabPage(ByVal tp As TabPage, ByVal index As Integer, ByVal TabCtrl As TabControl)
        ' Inserts the page at index only if absent, so it never appears twice.
        If Not TabCtrl.TabPages.Contains(tp) Then TabCtrl.TabPages.Insert(index, tp)
    End Sub

End Module
