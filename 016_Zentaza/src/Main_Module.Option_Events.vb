' Event handlers for Form1's report option screens (MAR, MOR, QOH, POS, RxList) that keep
' dependent controls consistent with the choices the user has made. Each handler reads the current
' state of a few controls and writes back visibility, enabled state or values. Editability comes
' from the shared Can_Edit flag, and image paths come from Choose_Image. Tab pages are hidden by
' removing them from their TabControl and shown again by adding them back, through the
' HideTabPage/ShowTabPage pair that the grouping handlers rely on. Most QM_ handlers only show an
' informational message and change nothing.
Imports System.Security.Permissions
Imports System.Text.RegularExpressions
Imports Common
Imports Microsoft.Win32

Partial Module Main_Module

    ''' <summary>
    ''' Recomputes every dependent MOR control from the current form state, so the result does not
    ''' depend on which control raised the event; each branch sets both the shown and the hidden
    ''' case explicitly.
    ''' </summary>
    Private Sub MOR_Info_Changed(sender As Object, e As EventArgs)

        ' The grouping tab and the NIBP box exist only for the all-meds layout; unchecking removes
        ' the tab page from the tab control, not just its contents.
        If Form1.MOR_All_Meds.Checked Then
            ShowTabPage(Form1.MOR_Nb_Grouping, Form1.Tab_MOR_Grouping)
            Form1.GroupBox_MOR_NIBP.Visible = True
        Else
            HideTabPage(Form1.MOR_Nb_Grouping, Form1.Tab_MOR_Grouping)
            Form1.GroupBox_MOR_NIBP.Visible = False
        End If

        ' A signature image and signature text are mutually exclusive: a non-blank image path
        ' (after trimming) empties the signature grid and locks it, while a blank path makes the
        ' grid editable only when Can_Edit is true.
        If Form1.MOR_Sig_Image.Text.Trim.Length = 0 Then
            Form1.MOR_Sig_Text.Enabled = Can_Edit
        Else
            Form1.MOR_Sig_Text.Rows.Clear()
            Form1.MOR_Sig_Text.Enabled = False
        End If

        ' Index 0 of the controlled-substance list hides the colour picker and its label; any
        ' other selection shows both.
        If Form1.MOR_Ctrl_Subst.SelectedIndex = 0 Then
            Form1.MOR_CSA_Color.Visible = False
            Form1.MOR_CSA_Color_Lbl.Visible = False
        Else
            Form1.MOR_CSA_Color.Visible = True
            Form1.MOR_CSA_Color_Lbl.Visible = True
        End If

        ' Block size depends on the two date-block quantities. When both are zero, the size is
        ' reset to 20 and hidden, and the maximum goes back to 35 so that 20 fits either limit.
        If Form1.MOR_Med_Date_Block_Qty.Value = 0 And Form1.MOR_Int_Time_Date_Block_Qty.Value = 0 Then
            Form1.MOR_Block_Size.Value = 20
            Form1.MOR_Block_Size.Visible = False
            Form1.MOR_Block_Size_Lbl.Visible = False
            Form1.MOR_Block_Size.Maximum = 35
        ElseIf Form1.MOR_Med_Date_Block_Qty.Value > 1 Or Form1.MOR_Int_Time_Date_Block_Qty.Value > 1 Then
            ' More than one block in either quantity caps the size at 20. The value is clamped
            ' before the maximum is lowered, so it never sits above the new limit; for example, 30
            ' with Med quantity 2 becomes 20.
            Form1.MOR_Block_Size.Value = Math.Min(20D, Form1.MOR_Block_Size.Value)
            Form1.MOR_Block_Size.Visible = True
            Form1.MOR_Block_Size_Lbl.Visible = True
            Form1.MOR_Block_Size.Maximum = 20
        Else
            Form1.MOR_Block_Size.Value = Math.Min(35D, Form1.MOR_Block_Size.Value)
            Form1.MOR_Block_Size.Visible = True
            Form1.MOR_Block_Size_Lbl.Visible = True
            Form1.MOR_Block_Size.Maximum = 35
        End If

        ' With no medication date blocks, the X-in-date-block option cannot apply, so it is
        ' unchecked and disabled and its unused-box text is cleared and hidden.
        If Form1.MOR_Med_Date_Block_Qty.Value = 0 Then
            Form1.MOR_X_Date_Block.Checked = False
            Form1.MOR_X_Date_Block.Enabled = False
            Form1.MOR_Unused_Text.Text = ""
            Form1.MOR_Unused_Text.Visible = False
            Form1.MOR_Unused_Text_Lbl.Visible = False
        Else
            ' The checkbox is enabled only for editors, and the unused-box text and its label
            ' follow the checkbox's checked state.
            Form1.MOR_X_Date_Block.Enabled = Can_Edit
            If Form1.MOR_X_Date_Block.Checked Then
                Form1.MOR_Unused_Text_Lbl.Visible = True
                Form1.MOR_Unused_Text.Visible = True
            Else
                Form1.MOR_Unused_Text_Lbl.Visible = False
                Form1.MOR_Unused_Text.Visible = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Choose_Image receives the current path and its return value replaces the text, so the
    ''' image-selection handlers here all follow this same pattern for their own text box.
    ''' </summary>
    Private Sub QOH_Top_1_Image_Btn_Click(sender As Object, e As EventArgs)
        Form1.QOH_TOP_IMAGE.Text = Choose_Image(Form1.QOH_TOP_IMAGE.Text)
    End Sub

    ''' <summary>
    ''' The clear handlers blank the path directly without calling Choose_Image.
    ''' </summary>
    Private Sub QOH_Top_1_Image_Clr_Click(sender As Object, e As EventArgs)
        Form1.QOH_TOP_IMAGE.Text = ""
    End Sub

    Private Sub QOH_Bot_Image_Btn_Click(sender As Object, e As EventArgs)
        Form1.QOH_Bot_Image.Text = Choose_Image(Form1.QOH_Bot_Image.Text)
    End Sub

    Private Sub QOH_Bot_Image_Clr_Click(sender As Object, e As EventArgs)
        Form1.QOH_Bot_Image.Text = ""
    End Sub

    Private Sub MOR_Top_1_Image_Btn_Click(sender As Object, e As EventArgs)
        Form1.MOR_Top_Image.Text = Choose_Image(Form1.MOR_Top_Image.Text)
    End Sub

    Private Sub MOR_Top_1_Image_Clr_Click(sender As Object, e As EventArgs)
        Form1.MOR_Top_Image.Text = ""
    End Sub

    Private Sub MOR_Top_2_Image_Btn_Click(sender As Object, e As EventArgs)
        Form1.MOR_top2_image.Text = Choose_Image(Form1.MOR_top2_image.Text)
    End Sub

    ''' <summary>
    ''' Only the text changes here; the signature grid is cleared or unlocked by MOR_Info_Changed,
    ''' which reads this text.
    ''' </summary>
    Private Sub MOR_Sig_Image_btn_Click(sender As Object, e As EventArgs)
        Form1.MOR_Sig_Image.Text = Choose_Image(Form1.MOR_Sig_Image.Text)
    End Sub

    Private Sub MOR_Bot_Image_Btn_Click(sender As Object, e As EventArgs)
        Form1.MOR_Bot_Image.Text = Choose_Image(Form1.MOR_Bot_Image.Text)
    End Sub

    Private Sub MOR_Top_2_Image_Clr_Click(sender As Object, e As EventArgs)
        Form1.MOR_top2_image.Text = ""
    End Sub

    Private Sub MOR_Sig_Image_Clr_Click(sender As Object, e As EventArgs)
        Form1.MOR_Sig_Image.Text = ""
    End Sub

    Private Sub MOR_Bot_Image_Clr_Click(sender As Object, e As EventArgs)
        Form1.MOR_Bot_Image.Text = ""
    End Sub

    ''' <summary>
    ''' The QM_ handlers are help buttons: they only display a fixed message and leave the form
    ''' untouched.
    ''' </summary>
    Private Sub QM_MAR_Patient_Photo_Click(sender As Object, e As EventArgs)
        MsgBox("Zentaza will try to Find a '.jpg' Image named." & "  If this option is clicked and the image is found, the Patient Photo will appear on the Report", MsgBoxStyle.Information)
    End Sub

    Private Sub QM_POS_Patient_Photo_Click(sender As Object, e As EventArgs)
        MsgBox("Zentaza will try to Find a '.jpg' Image named." & "  If this option is clicked and the image is found, the Patient Photo will appear on the POS", MsgBoxStyle.Information)
    End Sub

    Private Sub QM_MAR_Treating_Doctor_Click(sender As Object, e As EventArgs)
        MsgBox("Treating Doctor can be different from the Prescriber.  If available print treating doctor in the lower sections of the Report", MsgBoxStyle.Information)
    End Sub

    Private Sub QM_MAR_Unused_Box_Click(sender As Object, e As EventArgs)
        MsgBox("If checked, this option will print X's in unused boxes of the report to identify not to dispense that med at that Time." & "  If unchecked, all boxes will be blank", MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' The four custom intake-time inputs and their labels are shown only when the "other" intake
    ''' option is checked.
    ''' </summary>
    Private Sub MAR_Intake_Hour_CheckedChanged(sender As Object, e As EventArgs)
        If Form1.MAR_Intake_Other.Checked Then
            Form1.Label50.Visible = True
            Form1.Label51.Visible = True
            Form1.Label52.Visible = True
            Form1.Label53.Visible = True
            Form1.MAR_Morning.Visible = True
            Form1.Mar_Noon.Visible = True
            Form1.MAR_Evening.Visible = True
            Form1.MAR_Bedtime.Visible = True
        Else
            Form1.Label50.Visible = False
            Form1.Label51.Visible = False
            Form1.Label52.Visible = False
            Form1.Label53.Visible = False
            Form1.MAR_Morning.Visible = False
            Form1.Mar_Noon.Visible = False
            Form1.MAR_Evening.Visible = False
            Form1.MAR_Bedtime.Visible = False
        End If

        ' Either hour-based intake option shows the time-format selector and resets it to index 0
        ' every time this handler runs with one of them checked, so an earlier format choice is
        ' overwritten.
        If Form1.MAR_Intake_Hour.Checked Or Form1.MAR_Intake_Hour_Desc.Checked Then
            Form1.MAR_Time_Format.Visible = True
            Form1.MAR_time_Format_Txt.Visible = True
            Form1.MAR_Time_Format.SelectedIndex = 0
        Else
            Form1.MAR_Time_Format.Visible = False
            Form1.MAR_time_Format_Txt.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' MOR counterpart of the MAR intake handler, with the same rules applied to the MOR controls
    ''' and labels.
    ''' </summary>
    Private Sub MOR_Intake_Hour_CheckedChanged(sender As Object, e As EventArgs)
        If Form1.MOR_Intake_Other.Checked Then
            Form1.Label42.Visible = True
            Form1.Label43.Visible = True
            Form1.Label44.Visible = True
            Form1.Label45.Visible = True
            Form1.MOR_Morning.Visible = True
            Form1.MOR_Noon.Visible = True
            Form1.MOR_Evening.Visible = True
            Form1.MOR_Bedtime.Visible = True
        Else
            Form1.Label42.Visible = False
            Form1.Label43.Visible = False
            Form1.Label44.Visible = False
            Form1.Label45.Visible = False
            Form1.MOR_Morning.Visible = False
            Form1.MOR_Noon.Visible = False
            Form1.MOR_Evening.Visible = False
            Form1.MOR_Bedtime.Visible = False
        End If


        If Form1.MOR_Intake_Hour.Checked Or Form1.MOR_Intake_Hour_Desc.Checked Then
            Form1.MOR_Time_Format.Visible = True
            Form1.MOR_Time_Format_Txt.Visible = True
            Form1.MOR_Time_Format.SelectedIndex = 0
        Else
            Form1.MOR_Time_Format.Visible = False
            Form1.MOR_Time_Format_Txt.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The PRN grouping tab is shown first, which does nothing if it is already present, and then
    ''' removed again only when PRN is disabled. This leaves the tab present in every other case.
    ''' </summary>
    Private Sub PRN_MAR_Separate_Page_CheckedChanged(sender As Object, e As EventArgs)

        ShowTabPage(Form1.MAR_PRN_Grouping_Tab, Form1.Tab_MAR_Grouping)

        If Form1.MAR_No_PRN.Checked Then
            HideTabPage(Form1.MAR_PRN_Grouping_Tab, Form1.Tab_MAR_Grouping)
            Form1.MAR_PRN_Group_Title.Text = ""
            ' Disabling PRN also clears the group title and falls back to printing PRN items with
            ' the other meds.
            Form1.MAR_PRN_With_Others.Checked = True
        Else
            If Form1.MAR_All_PRN_Separate_Page.Checked Or Form1.MAR_Each_PRN_SeparatePage.Checked Then
                Form1.MAR_PRN_Group_Title.Visible = True
                Form1.PRN_Group_Title_Lbl.Visible = True

                ' A separate PRN page is accepted only when the PRN sequence is 4 and no other
                ' sequence (meds, other, treatments) is 4. For example, PRN 4 with Meds 4 fails
                ' the check, reverts to with-others and shows the error.
                If Form1.MAR_Seq_PRN.Value <> 4 Or Form1.MAR_Seq_Meds.Value = 4 Or Form1.MAR_Seq_Oth.Value = 4 Or Form1.MAR_Seq_Trt.Value = 4 Then
                    Form1.MAR_PRN_With_Others.Checked = True
                    MsgBox("To use this function, PRN Sequence must be 4 and must be the only one with a Value of 4", MsgBoxStyle.Critical)
                End If
            Else
                ' Without a separate PRN page, the group title is hidden and emptied so no stale
                ' title remains.
                Form1.MAR_PRN_Group_Title.Visible = False
                Form1.PRN_Group_Title_Lbl.Visible = False
                Form1.MAR_PRN_Group_Title.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' MOR version of the PRN page handler; unlike the MAR one it applies no sequence-value check.
    ''' </summary>
    Private Sub PRN_MOR_Separate_Page_CheckedChanged(sender As Object, e As EventArgs)

        ShowTabPage(Form1.MOR_PRN_Grouping_Tab, Form1.Tab_MOR_Grouping)

        If Form1.MOR_No_PRN.Checked Then
            HideTabPage(Form1.MOR_PRN_Grouping_Tab, Form1.Tab_MOR_Grouping)
            Form1.MOR_PRN_Group_Title.Text = ""
            Form1.MOR_PRN_With_Others.Checked = True
        Else
            If Form1.MOR_All_PRN_Separate.Checked Or Form1.MOR_Each_PRN_Separate.Checked Then
                Form1.MOR_PRN_Group_Title.Visible = True
                ' PRN_Group_Title_Lbl is the same label the MAR handler toggles, so whichever
                ' handler ran last decides its visibility.
                Form1.PRN_Group_Title_Lbl.Visible = True
            Else
                Form1.MOR_PRN_Group_Title.Visible = False
                Form1.PRN_Group_Title_Lbl.Visible = False
                Form1.MOR_PRN_Group_Title.Text = ""
            End If
        End If
    End Sub

    Private Sub qm_MAR_Instr_ASIS_Click(sender As Object, e As EventArgs)
        MsgBox("This option checked will leave the Original Instructions as is." & "  They will not be optimized to reduce space")
    End Sub

    Private Sub QM_MAR_Number_Click(sender As Object, e As EventArgs)
        MsgBox("This option will print the information Selected in Used Boxes" & vbNewLine & "Number => Sequential Numbers, starting from 1 in the days where meds are to be dispensed" & vbNewLine & "Qty => The Qty to take at that day / time")
    End Sub

    Private Sub QM_MAR_Pharm_Adress_Click(sender As Object, e As EventArgs)
        MsgBox("This option checked will print the Pharmacy Address on the Report Header")
    End Sub

    Private Sub QM_MAR_Side_Effects_Click(sender As Object, e As EventArgs)
        MsgBox("This option checked will print the Meds Side Effects below the Intake Times Boxes")
    End Sub

    Private Sub QM_POS_Side_Effects_Click(sender As Object, e As EventArgs)
        MsgBox("This option checked will print the Meds Side Effects below the Intake Times Boxes")
    End Sub

    ''' <summary>
    ''' With PRN excluded, the PRN date-block option is unchecked and locked; otherwise it is
    ''' enabled only when Can_Edit is true.
    ''' </summary>
    Private Sub MOR_No_PRN_Changed(sender As Object, e As EventArgs)
        If Form1.MOR_No_PRN.Checked Then
            Form1.MOR_PRN_Date_Block.Checked = False
            Form1.MOR_PRN_Date_Block.Enabled = False
        Else
            Form1.MOR_PRN_Date_Block.Enabled = Can_Edit
        End If
    End Sub

    ''' <summary>
    ''' Hiding removes the page from the control's collection while Form1 still holds the TabPage
    ''' object, so ShowTabPage can add the same page back with its controls intact.
    ''' </summary>
    Public Sub HideTabPage(tp As TabPage, TabCtrl As TabControl)
        'Make sure the page is not already hidden
        If TabCtrl.TabPages.Contains(tp) Then
            ' Then remove the page
            TabCtrl.TabPages.Remove(tp)
        End If


    End Sub

    ''' <summary>
    ''' Passes the current page count, which points at the end of the collection.
    ''' </summary>
    Private Sub ShowTabPage(tp As TabPage, TabCtrl As TabControl)
        ' to show a tab we add it to the end
        ShowTabPage(tp, TabCtrl.TabPages.Count, TabCtrl)
    End Sub

    ''' <summary>
    ''' Add appends the page after the existing ones, so a page that is hidden and shown again moves
    ''' to the last tab position.
    ''' </summary>
    Private Sub ShowTabPage(tp As TabPage, index As Integer, TabCtrl As TabControl)

        ' See whether the page is not already showing
        If Not TabCtrl.TabPages.Contains(tp) Then
            TabCtrl.TabPages.Add(tp)
        End If

    End Sub


    Private Sub QM_POS_Instr_ASIS_Click(sender As Object, e As EventArgs)
        MsgBox("This option checked will leave the Original Instructions as is." & "  They will not be optimized to reduce space")
    End Sub

    Private Sub QM_MAR_Empty_Sections_Click(sender As Object, e As EventArgs)
        MsgBox("This option checked will print empty sectins for manual input, enough to fill the page")
    End Sub

    Private Sub QM_MAR_Drug_Desc_Click(sender As Object, e As EventArgs)
        MsgBox("This option checked will print the Drug Description on the Report")
    End Sub

    Private Sub QM_MAR_Empty_Intake_Times_Click(sender As Object, e As EventArgs)
        MsgBox("This option will checked will print intake times only when there are meds to take for that pill at that time")
    End Sub

    Private Sub QM_MAR_PAtient_Adress_Click(sender As Object, e As EventArgs)
        MsgBox("This option checked will Print the Patient Address on the Header of the Report")
    End Sub

    Private Sub QM_POS_PAtient_Adress_Click(sender As Object, e As EventArgs)
        MsgBox("This option checked will Print the Patient Address on the Header of the POS")
    End Sub

    Private Sub QM_Rxlist_Birth_Date_Click(sender As Object, e As EventArgs)
        MsgBox("This option checked will Print the Patient Birth Date on the Header of the RxList")
    End Sub

    Private Sub QM_Rxlist_Facility_Click(sender As Object, e As EventArgs)
        MsgBox("This option checked will Print the Facility Information, if available, on the Header of the RxList")
    End Sub

    Private Sub QM_Rxlist_Gender_Click(sender As Object, e As EventArgs)
        MsgBox("This option checked will Print the Patient Gender on the Header of the RxList")
    End Sub

    Private Sub QM_Rxlist_Patient_Photo_Click(sender As Object, e As EventArgs)
        MsgBox("This option checked will Print the Patient Photo, if available, on the Header of the RxList")
    End Sub

    Private Sub QM_Rxlist_Pharm_Adress_Click(sender As Object, e As EventArgs)
        MsgBox("This option checked will Print the Pharmacy Address on the Header of the RxList")
    End Sub

    Private Sub QM_Rxlist_Grouping_Click(sender As Object, e As EventArgs)
        MsgBox("This option will Split the Report pages according to the Special Process and Grouping set in the Patient profile.  It will also apply the proper Intake Times for each Group.")
    End Sub

    Private Sub QM_Rxlist_Patient_Adress_Click(sender As Object, e As EventArgs)
        MsgBox("This option checked will Print the Patient Address on the Header of the RxList")
    End Sub

    Private Sub QM_MAR_Birth_Date_Click(sender As Object, e As EventArgs)
        MsgBox("This option checked will Print the Patient Birth Date, if available, on the Header of the Report")
    End Sub

    Private Sub QM_POS_Birth_Date_Click(sender As Object, e As EventArgs)
        MsgBox("This option checked will Print the Patient Birth Date, if available, on the Header of the POS")
    End Sub

    Private Sub QM_MAR_Gender_Click(sender As Object, e As EventArgs)
        MsgBox("This option checked will Print the Patient Gender on the Header of the Report")
    End Sub

    Private Sub QM_POS_Gender_Click(sender As Object, e As EventArgs)
        MsgBox("This option checked will Print the Patient Gender on the Header of the POS")
    End Sub

    Private Sub QM_POS_Group_Click(sender As Object, e As EventArgs)
        MsgBox("This option checked will Regroup all the POS on a single page")
    End Sub

    Private Sub QM_POS_Refills_Click(sender As Object, e As EventArgs)
        MsgBox("This option checked will Print the Refills left for that patient on the POS")
    End Sub

    Private Sub QM_POS_Checklist_Click(sender As Object, e As EventArgs)
        MsgBox("This option checked will Print a Checklist after the POS has been printed")
    End Sub

    Private Sub QM_POS_Split_presc_Click(sender As Object, e As EventArgs)
        MsgBox("This option checked will Split the POS on a different Page for each Prescriber for that Patient")
    End Sub

    Private Sub QM_POC_Split_presc_Click(sender As Object, e As EventArgs)
        MsgBox("This option checked will Split the Phys. Order Checklist on a different Page for each Prescriber for that Patient")
    End Sub

    ''' <summary>
    ''' The height controls are shown only if a non-blank path results; this also holds when
    ''' Choose_Image returns the previous path unchanged.
    ''' </summary>
    Private Sub Final_Image_select_Click(sender As Object, e As EventArgs)
        Form1.Final_Image.Text = Choose_Image(Form1.Final_Image.Text)
        If Form1.Final_Image.Text.Trim.Length > 0 Then
            Form1.Final_Image_Height_Lbl.Visible = True
            Form1.MAR_Final_ImageHeight.Visible = True
        Else
            Form1.Final_Image_Height_Lbl.Visible = False
            Form1.MAR_Final_ImageHeight.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Clearing the final image also hides its height setting, matching the blank-path case of the
    ''' select handler.
    ''' </summary>
    Private Sub Final_Image_Clear_Click(sender As Object, e As EventArgs)
        Form1.Final_Image.Text = ""
        Form1.Final_Image_Height_Lbl.Visible = False
        Form1.MAR_Final_ImageHeight.Visible = False
    End Sub

    ''' <summary>
    ''' Any text in a final-text box raises its count to at least 1, while a count the user already
    ''' set is kept. For example, typing "x" with count 0 gives 1, and count 3 stays 3. The length
    ''' is not trimmed here, so spaces alone also raise the count.
    ''' </summary>
    Private Sub Final_TextChanged(sender As Object, e As EventArgs)
        If Form1.Final_Text1.Text.Length > 0 And Form1.Final_Txt_Cnt1.Value <= 0 Then Form1.Final_Txt_Cnt1.Value = 1
        If Form1.Final_Text2.Text.Length > 0 And Form1.Final_Txt_Cnt2.Value <= 0 Then Form1.Final_Txt_Cnt2.Value = 1
        If Form1.Final_Text3.Text.Length > 0 And Form1.Final_Txt_Cnt3.Value <= 0 Then Form1.Final_Txt_Cnt3.Value = 1
    End Sub

    ''' <summary>
    ''' On leaving, each box whose text is blank after trimming has its count reset to 0, which
    ''' undoes a count of 1 set for whitespace-only text. All three boxes are checked, not only the
    ''' first.
    ''' </summary>
    Private Sub Final_Text1_Leave(sender As Object, e As EventArgs)
        If Form1.Final_Text1.Text.Trim.Length = 0 Then Form1.Final_Txt_Cnt1.Value = 0
        If Form1.Final_Text2.Text.Trim.Length = 0 Then Form1.Final_Txt_Cnt2.Value = 0
        If Form1.Final_Text3.Text.Trim.Length = 0 Then Form1.Final_Txt_Cnt3.Value = 0
    End Sub

    ''' <summary>
    ''' MOR counterpart of the final-image selection, showing or hiding the MOR height controls by
    ''' the same blank-path rule.
    ''' </summary>
    Private Sub MOR_Final_Image_select_Click(sender As Object, e As EventArgs)
        Form1.MOR_Final_Image.Text = Choose_Image(Form1.MOR_Final_Image.Text)
        If Form1.MOR_Final_Image.Text.Trim.Length > 0 Then
            Form1.MOR_Final_ImageHeight_Lbl.Visible = True
            Form1.MOR_Final_ImageHeight.Visible = True
        Else
            Form1.MOR_Final_ImageHeight_Lbl.Visible = False
            Form1.MOR_Final_ImageHeight.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Blanks the MOR final image path and hides its height controls, as the MAR clear handler
    ''' does.
    ''' </summary>
    Private Sub MOR_Final_Image_Clear_Click(sender As Object, e As EventArgs)
        Form1.MOR_Final_Image.Text = ""
        Form1.MOR_Final_ImageHeight_Lbl.Visible = False
        Form1.MOR_Final_ImageHeight.Visible = False
    End Sub

End Module
