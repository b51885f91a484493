' Event handlers and helpers for the drug information form. The NDC lookup and the name lookup
' each query the NDC table of the drug database for active rows. Each fills the picker combo and
' thirteen module-level lists, one entry per row, so that combo item N and entry N of every list
' describe the same drug. Choose_Button_Click relies on that alignment to copy the selected row
' into the form's fields, so a lookup must run before a choice is made. The remaining handlers
' keep the per-intake lists in step with their controls and refresh the intake buttons.
' Return_Grid_Qty and Show_Intake_Grid render those intake lists into the grid.
Imports System.Data.SQLite
Imports Common.SQL_Cls
Partial Module DrugInfo_Module

    ''' <summary>
    ''' Lists active NDC rows that match the typed NDC code, then preselects the first combo item
    ''' that begins with the typed text, or the first item if none does.
    ''' </summary>
    Private Sub Lookup_NDC_Click(sender As Object, e As EventArgs)
        Dim MED_CNT As Integer = 0

        Dim NDC_Conn As New SQL_Connectors(1)
        ' This local shadows the module's Rx_NDC list, which is why the list is always written as
        ' DrugInfo_Module.Rx_NDC in this method.
        Dim Rx_NDC As String

        ' Every parallel list is emptied together with the combo, so that combo indexes and list
        ' indexes start aligned at zero.
        DrugInfo.Med_Combo.Items.Clear()
        DrugInfo.Med_Combo.Text = ""
        Rx_Name.Clear()
        Rx_Form.Clear()
        DrugInfo_Module.Rx_NDC.Clear()
        Rx_Description.Clear()
        RxBatch.Clear()
        RxExpiry.Clear()
        Rx_Side_Effects.Clear()
        Rx_Mfg.Clear()
        RxGeneric.Clear()
        RX_Brand.Clear()
        Rx_Spc_Process.Clear()
        RX_Imprint.Clear()
        RX_Caution.Clear()
        Rx_NDC = DrugInfo.NDC_COde.Text

        If Common.OpenConnection2(NDC_Conn.Conn, Common.Drug_DataBase, True, True) Then
            NDC_Conn.Cmd.CommandText = "SELECT DRUG_NAME, DRUG_DESC, NDC_NO, DRUG_FORM, DRUG_BATCH, DRUG_EXPIRY, SIDE_EFFECTS, DRUG_MFG, BRAND_NAME, GENERIC_NAME, SPC_PROCESS, IMPRINT, CAUTION FROM NDC "
            NDC_Conn.Cmd.Parameters.Clear()

            ' A 9- or 11-character code is matched on its first nine characters against stored 9-
            ' or 11-character NDCs. For example, 12345678901 searches the prefix 123456789 and can
            ' return several package rows.
            If Rx_NDC.Trim.Length = 9 Or Rx_NDC.Trim.Length = 11 Then
                NDC_Conn.Cmd.CommandText &= "WHERE NDC_NO like @NDC_Prefix || '%' AND (LENGTH(NDC_NO) = 9 OR LENGTH(NDC_NO) = 11) "
                NDC_Conn.Cmd.Parameters.AddWithValue("@NDC_Prefix", Rx_NDC.Trim.Substring(0, 9))
            Else
                NDC_Conn.Cmd.CommandText &= "WHERE (NDC_NO = @NDC"
                NDC_Conn.Cmd.CommandText &= "   OR NDC_NO = @NDC_Padded)"
                NDC_Conn.Cmd.Parameters.AddWithValue("@NDC", Rx_NDC)
                NDC_Conn.Cmd.Parameters.AddWithValue("@NDC_Padded", Rx_NDC.PadLeft(9, CChar("0")))
            End If

            NDC_Conn.Cmd.CommandText &= " AND ACTIVE <> 'F'"
            NDC_Conn.Cmd.CommandText &= " ORDER BY NDC_NO"

            Try
                NDC_Conn.Rdr = NDC_Conn.Cmd.ExecuteReader
                Do While NDC_Conn.Rdr.Read
                    ' Combo text is NDC-name-description, which is why the later StartsWith test
                    ' against the typed NDC can locate the row that was typed.
                    DrugInfo.Med_Combo.Items.Add(NDC_Conn.Rdr.Item(2).ToString & "-" & NDC_Conn.Rdr.Item(0).ToString & "-" & NDC_Conn.Rdr.Item(1).ToString)
                    DrugInfo_Module.Rx_Name.Add(NDC_Conn.Rdr.Item(0).ToString)
                    ' An empty description falls back to the drug name, so Choose_Button_Click
                    ' always has a description to show.
                    If NDC_Conn.Rdr.Item(1).ToString.Length > 0 Then
                        DrugInfo_Module.Rx_Description.Add(NDC_Conn.Rdr.Item(1).ToString)
                    Else
                        DrugInfo_Module.Rx_Description.Add(NDC_Conn.Rdr.Item(0).ToString)
                    End If
                    DrugInfo_Module.Rx_NDC.Add(NDC_Conn.Rdr.Item(2).ToString)
                    DrugInfo_Module.Rx_Form.Add(NDC_Conn.Rdr.Item(3).ToString)
                    DrugInfo_Module.RxBatch.Add(NDC_Conn.Rdr.Item(4).ToString)
                    DrugInfo_Module.RxExpiry.Add(NDC_Conn.Rdr.Item(5).ToString)
                    DrugInfo_Module.Rx_Side_Effects.Add(NDC_Conn.Rdr.Item(6).ToString)
                    DrugInfo_Module.Rx_Mfg.Add(NDC_Conn.Rdr.Item(7).ToString)
                    DrugInfo_Module.RX_Brand.Add(NDC_Conn.Rdr.Item(8).ToString)
                    DrugInfo_Module.RxGeneric.Add(NDC_Conn.Rdr.Item(9).ToString)
                    DrugInfo_Module.Rx_Spc_Process.Add(NDC_Conn.Rdr.Item(10).ToString)
                    DrugInfo_Module.RX_Imprint.Add(NDC_Conn.Rdr.Item(11).ToString)
                    DrugInfo_Module.RX_Caution.Add(NDC_Conn.Rdr.Item(12).ToString)

                    MED_CNT += 1
                    ' The picker is made visible only when at least one row is read, and the
                    ' Choose button only when the user may edit.
                    DrugInfo.Choose_Button.Enabled = Can_Edit
                    DrugInfo.Choose_Button.Visible = Can_Edit
                    DrugInfo.Med_Combo.Visible = True
                Loop
                NDC_Conn.Rdr.Close()
            Catch ex As Exception
                Try
                    NDC_Conn.Rdr.Close()
                Catch ex1 As Exception
                End Try
            End Try
            ' Reset first, so that -1 after the loop means no item started with the typed code.
            DrugInfo.Med_Combo.SelectedIndex = -1
            If DrugInfo.Med_Combo.Items.Count > 0 Then
                For Idx As Integer = 0 To DrugInfo.Med_Combo.Items.Count - 1
                    If DrugInfo.Med_Combo.Items.Item(Idx).ToString.StartsWith(Rx_NDC) Then
                        DrugInfo.Med_Combo.SelectedIndex = Idx
                        Exit For
                    End If
                Next
                If DrugInfo.Med_Combo.SelectedIndex = -1 Then
                    DrugInfo.Med_Combo.SelectedIndex = 0
                End If
            Else
                MsgBox("No Active Match for NDC")
            End If
            NDC_Conn.Conn.Close()
        End If
        NDC_Conn.Dispose()
    End Sub
    ''' <summary>
    ''' Lists active rows whose DRUG_NAME contains the typed text. The lookup button stays disabled
    ''' during the query and is re-enabled according to Can_Edit.
    ''' </summary>
    Private Sub Name_Lookup_Click(sender As Object, e As EventArgs)
        Dim sql As String
        Dim Drug_Name_Search As String
        Dim Name_Conn As New SQL_Connectors(1)

        DrugInfo.NAme_Lookup.Enabled = False
        DrugInfo.Med_Combo.Items.Clear()
        DrugInfo.Med_Combo.Text = ""
        Rx_Form.Clear()
        Rx_Name.Clear()
        DrugInfo_Module.Rx_NDC.Clear()
        Rx_Description.Clear()
        RxBatch.Clear()
        RxExpiry.Clear()
        Rx_Side_Effects.Clear()
        Rx_Mfg.Clear()
        RX_Brand.Clear()
        RxGeneric.Clear()
        RX_Imprint.Clear()
        RX_Caution.Clear()
        Rx_Spc_Process.Clear()
        If Common.OpenConnection2(Name_Conn.Conn, Common.Drug_DataBase, True, True) Then
            ' The search text is trimmed and upper-cased, and the LIKE pattern wraps it in
            ' wildcards on both sides, so an empty box matches every active row.
            Drug_Name_Search = DrugInfo.Drug_Name.Text.Trim.ToUpper
            sql = "SELECT DRUG_NAME, NDC_NO, DRUG_DESC, DRUG_FORM, DRUG_BATCH, DRUG_EXPIRY, " _
            & "SIDE_EFFECTS, DRUG_MFG, BRAND_NAME, GENERIC_NAME, SPC_PROCESS, IMPRINT, CAUTION FROM NDC " _
            & "WHERE DRUG_NAME LIKE '%' || @Drug_Name || '%' AND ACTIVE <> 'F' " _
            & "ORDER BY NDC_NO"
            Name_Conn.Cmd.CommandText = sql
            Name_Conn.Cmd.Parameters.Clear()
            Name_Conn.Cmd.Parameters.AddWithValue("@Drug_Name", Drug_Name_Search)

            Try
                Name_Conn.Rdr = Name_Conn.Cmd.ExecuteReader
                Do While Name_Conn.Rdr.Read
                    ' This SELECT puts NDC_NO in column 1 and DRUG_DESC in column 2, which differs
                    ' from the NDC lookup. The indexes here follow this query.
                    DrugInfo.Med_Combo.Items.Add(Name_Conn.Rdr.Item(1).ToString.Trim & "-" & Name_Conn.Rdr.Item(0).ToString.Trim & "-" & Name_Conn.Rdr.Item(2).ToString.Trim)
                    DrugInfo_Module.Rx_NDC.Add(Name_Conn.Rdr.Item(1).ToString)
                    Rx_Form.Add(Name_Conn.Rdr.Item(3).ToString)
                    RxBatch.Add(Name_Conn.Rdr.Item(4).ToString)
                    RxExpiry.Add(Name_Conn.Rdr.Item(5).ToString)
                    Rx_Side_Effects.Add(Name_Conn.Rdr.Item(6).ToString)
                    Rx_Mfg.Add(Name_Conn.Rdr.Item(7).ToString)
                    RX_Brand.Add(Name_Conn.Rdr.Item(8).ToString)
                    RxGeneric.Add(Name_Conn.Rdr.Item(9).ToString)
                    Rx_Spc_Process.Add(Name_Conn.Rdr.Item(10).ToString)
                    RX_Imprint.Add(Name_Conn.Rdr.Item(11).ToString)
                    RX_Caution.Add(Name_Conn.Rdr.Item(12).ToString)
                    ' If adding the name or description throws, a limit message is shown and
                    ' reading stops. The rows already added stay listed.
                    Try
                        DrugInfo_Module.Rx_Name.Add(Name_Conn.Rdr.Item(0).ToString)
                        ' A blank description, after trimming, falls back to the drug name.
                        If Name_Conn.Rdr.Item(2).ToString.Trim.Length = 0 Then
                            DrugInfo_Module.Rx_Description.Add(Name_Conn.Rdr.Item(0).ToString)
                        Else
                            DrugInfo_Module.Rx_Description.Add(Name_Conn.Rdr.Item(2).ToString)
                        End If
                    Catch ex As Exception
                        MsgBox("Too Many Matches found.  List limited to 1000", vbExclamation, "Limit Reached")
                        Exit Do
                    End Try

                Loop
                Name_Conn.Rdr.Close()
            Catch ex As Exception
                Try
                    Name_Conn.Rdr.Close()
                Catch ex1 As Exception
                End Try
            End Try
            Name_Conn.Conn.Close()
            If DrugInfo.Med_Combo.Items.Count > 0 Then
                DrugInfo.Med_Combo.SelectedIndex = 0
                DrugInfo.Choose_Button.Visible = Can_Edit
                DrugInfo.Med_Combo.Visible = True
                DrugInfo.Choose_Button.Enabled = Can_Edit
            Else
                MsgBox("No Active NDC's found that match your criteria")
            End If
        End If
        Name_Conn.Dispose()
        DrugInfo.NAme_Lookup.Enabled = Can_Edit
    End Sub
    ''' <summary>
    ''' When the only checked item in an intake-time list is index 7, the matching date selection is
    ''' cleared. AM maps to AM, Noon to PM, Ev to SP and Bed to HS. The sender's name is read
    ''' late-bound and compared case-insensitively.
    ''' </summary>
    Private Sub Drug_Intake_Time_Changed(sender As Object, e As EventArgs)

        If sender.name.ToString.ToUpper = "AM_LISTBOX" Then
            If DrugInfo.AM_ListBox.CheckedIndices.Count = 1 Then
                If DrugInfo.AM_ListBox.CheckedIndices.Item(0) = 7 Then
                    Selected_Dates_AM.Clear()
                End If
            End If
        ElseIf sender.name.ToString.ToUpper = "NOON_LISTBOX" Then
            If DrugInfo.Noon_ListBox.CheckedIndices.Count = 1 Then
                If DrugInfo.Noon_ListBox.CheckedIndices.Item(0) = 7 Then
                    Selected_Dates_PM.Clear()
                End If
            End If
        ElseIf sender.name.ToString.ToUpper = "EV_LISTBOX" Then
            If DrugInfo.Ev_ListBox.CheckedIndices.Count = 1 Then
                If DrugInfo.Ev_ListBox.CheckedIndices.Item(0) = 7 Then
                    Selected_Dates_SP.Clear()
                End If
            End If
        ElseIf sender.name.ToString.ToUpper = "BED_LISTBOX" Then
            If DrugInfo.Bed_ListBox.CheckedIndices.Count = 1 Then
                If DrugInfo.Bed_ListBox.CheckedIndices.Item(0) = 7 Then
                    Selected_Dates_HS.Clear()
                End If
            End If
        End If
        ' Handlers are removed before the buttons are recalculated, so setting controls there does
        ' not re-trigger these events.
        Remove_Handlers()
        Set_Intake_Times_buttons()
    End Sub
    ''' <summary>
    ''' Copies the edited control's text into the entry of the current intake, Cur_Intake_No, in the
    ''' matching list. Cur_Intake_No must be a valid index in that list.
    ''' </summary>
    Private Sub Drug_Other_TextChanged(sender As Object, e As EventArgs)
        Remove_Handlers()
        If sender.name.ToString.ToUpper = "INSTRUCTIONS" Then
            ' RemoveAt followed by Insert at the same index replaces the entry in place and keeps
            ' the list length and the alignment with the other intake lists.
            Instruction_List.RemoveAt(Cur_Intake_No)
            Instruction_List.Insert(Cur_Intake_No, DrugInfo.Instructions.Text)
        ElseIf sender.name.ToString.ToUpper = "FL_INSTR" Then
            Lng_Instruction_List.RemoveAt(Cur_Intake_No)
            Lng_Instruction_List.Insert(Cur_Intake_No, DrugInfo.FL_Instr.Text)
        ElseIf sender.name.ToString.ToUpper = "SPC_PROCESS" Then
            SPC_Process_List.RemoveAt(Cur_Intake_No)
            ' The special-processing list stores the abbreviation returned for the displayed text,
            ' not the text itself.
            SPC_Process_List.Insert(Cur_Intake_No, Return_SPC_Process_Abbrev(DrugInfo.SPC_Process.Text))
        End If
        Set_Intake_Times_buttons()
        Set_Text_buttons()
    End Sub
    ''' <summary>
    ''' Copies the combo's selected row from the parallel lists into the form fields, then clears
    ''' and hides the picker.
    ''' </summary>
    Private Sub Choose_Button_Click(sender As Object, e As EventArgs)
        Dim MedIdx As Integer = 0
        Dim rxn As String

        Try
            MedIdx = DrugInfo.Med_Combo.SelectedIndex
        Catch ex As Exception
            MsgBox("Error Selecting entry.  Please try the Search again")
            DrugInfo.Choose_Button.Visible = False
            DrugInfo.Med_Combo.Visible = False
            DrugInfo.Med_Combo.Items.Clear()
            Exit Sub
        End Try

        If DrugInfo.Med_Combo.Text.Length >= 0 Then
            If DrugInfo_Module.Rx_Name.Count > 0 Then
                ' A name longer than the box's MaxLength is first abbreviated, then cut if still
                ' too long. For example, with MaxLength 30, a 40-character name abbreviated to 33
                ' characters ends up as its first 30.
                rxn = DrugInfo_Module.Rx_Name(MedIdx)
                If rxn.Length > DrugInfo.Drug_Name.MaxLength Then
                    rxn = Cmn_NonSQL.Abbrev_RxName(DrugInfo_Module.Rx_Name(MedIdx), Config.Common.Abbreviations, "")
                    If rxn.Length > DrugInfo.Drug_Name.MaxLength Then
                        rxn = rxn.Substring(0, DrugInfo.Drug_Name.MaxLength)
                    End If
                End If
                DrugInfo.Drug_Name.Text = rxn
            End If
            If DrugInfo_Module.Rx_Description.Count > 0 Then
                DrugInfo.Drug_Desc.Text = DrugInfo_Module.Rx_Description(MedIdx)
            End If
            If DrugInfo_Module.Rx_NDC.Count > 0 Then
                DrugInfo.NDC_COde.Text = DrugInfo_Module.Rx_NDC(MedIdx)
                ' Full NDC data is fetched only for codes of nine or more characters after
                ' trimming.
                If DrugInfo.NDC_COde.Text.Trim.Length >= 9 Then
                    NDC_Data = Get_NDC(DrugInfo.NDC_COde.Text)
                End If
                If Config.Common.Use_Pill_Photos Then
                    ' A found pill image is cloned and tagged MANUAL; otherwise a placeholder is
                    ' shown and tagged NO_IMAGE.
                    Dim X As Image = Common.Find_Pill_Image(-1, DrugInfo.NDC_COde.Text)
                    DrugInfo.Med_Photo.Visible = True
                    If X IsNot Nothing Then
                        DrugInfo.Med_Photo.Image = CType(X.Clone, Image)
                        DrugInfo.Med_Photo.Tag = "MANUAL"
                    Else
                        DrugInfo.Med_Photo.Image = My.Resources.no_image
                        DrugInfo.Med_Photo.Tag = "NO_IMAGE"
                    End If
                End If
            End If
            ' From here on, each list is read only when it holds an entry at MedIdx.
            If DrugInfo_Module.RxBatch.Count > MedIdx Then
                DrugInfo.Rx_Batch.Text = DrugInfo_Module.RxBatch(MedIdx)
            End If
            If DrugInfo_Module.RxExpiry.Count > MedIdx Then
                DrugInfo.Rx_Expiry.Text = DrugInfo_Module.RxExpiry(MedIdx)
            End If
            If DrugInfo_Module.Rx_Side_Effects.Count > MedIdx Then
                DrugInfo.Side_effects.Text = DrugInfo_Module.Rx_Side_Effects(MedIdx)
            End If
            If DrugInfo_Module.Rx_Mfg.Count > MedIdx Then
                DrugInfo.Drug_Mfg.Text = DrugInfo_Module.Rx_Mfg(MedIdx)
            End If
            If DrugInfo_Module.RX_Brand.Count > MedIdx Then
                DrugInfo.Brand_Name.Text = DrugInfo_Module.RX_Brand(MedIdx)
            End If
            If DrugInfo_Module.RxGeneric.Count > MedIdx Then
                DrugInfo.Generic_Name.Text = DrugInfo_Module.RxGeneric(MedIdx)
            End If
            If DrugInfo_Module.Rx_Spc_Process.Count > MedIdx Then
                ' Special processing is applied only when there is at most one morning intake. A
                ' first intake starting with PRN forces separate-page printing. Otherwise the
                ' row's value replaces the current text only for a new medication or while the
                ' text is still Standard Processing, so an existing non-standard choice is kept.
                If AM_Intake_List.Count <= 1 Then
                    If AM_Intake_List(0).StartsWith("PRN") Then
                        DrugInfo.SPC_Process.Text = "Always Print alone on a Separate Page"
                    Else
                        If Patient_Info_Module.Med_Action = "New" Or DrugInfo.SPC_Process.Text = "Standard Processing" Then
                            DrugInfo.SPC_Process.Text = Return_SPC_Text(DrugInfo_Module.Rx_Spc_Process(MedIdx))
                        End If

                    End If
                End If
            End If
            If DrugInfo_Module.RX_Imprint.Count > MedIdx Then
                DrugInfo.Drug_Imprint.Text = DrugInfo_Module.RX_Imprint(MedIdx)
            End If
            If DrugInfo_Module.RX_Caution.Count > MedIdx Then
                DrugInfo.Caution.Text = DrugInfo_Module.RX_Caution(MedIdx)
            End If
            ' Every form entry equal to the row's form is selected in turn, so the last match
            ' wins. If nothing matches, the current selection is left unchanged.
            If DrugInfo_Module.Rx_Form.Count > 0 Then
                For FM As Integer = 0 To DrugInfo.Drug_Form_List.Items.Count - 1
                    If DrugInfo_Module.Rx_Form(MedIdx) = DrugInfo.Drug_Form_List.Items.Item(FM).ToString Then
                        DrugInfo.Drug_Form_List.SelectedIndex = FM
                    End If
                Next
            Else
                ' With no forms loaded, a selection of -1 is forced to the first entry.
                If DrugInfo.Drug_Form_List.SelectedIndex <= 0 Then
                    DrugInfo.Drug_Form_List.SelectedIndex = 0
                End If
            End If
            DrugInfo.Med_Combo.Items.Clear()
            DrugInfo.Med_Combo.Text = ""
            DrugInfo.Choose_Button.Visible = False
            DrugInfo.Med_Combo.Visible = False
            Set_Intake_Times_buttons()
        End If
    End Sub
    Private Sub Rx_Batch_TextChanged(sender As Object, e As EventArgs)
        ' Flags that batch data was edited; other code that reads NDC_Data_Changes acts on it.
        NDC_Data_Changes = True
    End Sub
    ''' <summary>
    ''' Checking PRN shows the PRN quantity controls. Unchecking hides them and offers to undo print
    ''' settings that may have been tied to PRN status.
    ''' </summary>
    Private Sub PRN_Check_CheckedChanged(sender As Object, e As EventArgs)
        If DrugInfo.PRN_Check.Checked Then
            DrugInfo.PRN_Qty_Icon.Visible = True
            DrugInfo.PRN_Qty_Lbl.Visible = True
            DrugInfo.PRN_Days.Visible = True
            DrugInfo.PRN_Qty.Visible = True
            DrugInfo.Label17.Visible = True
        Else
            If DrugInfo.SPC_Process.Text = "Always Print alone on a Separate Page" Then
                If MsgBox("Med was marked to be printed separately from other Meds due to its PRN status." & vbCrLf & "Do you want to reset ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    DrugInfo.SPC_Process.Text = "Standard Processing"
                End If
            End If
            If DrugInfo.SPC_Process.Text = "Never Print in Blisters" Then
                NDC_Data = Get_NDC(DrugInfo.NDC_COde.Text)
                ' NDC data is re-read, and the reset prompt is skipped only when a valid NDC
                ' record itself has the NOP process code. In every other case the user is asked.
                If (NDC_Data.Valid_Search And NDC_Data.SPC_Process = "NOP") = False Or (NDC_Data.Valid_Search = False) Then
                    If MsgBox("Med was marked to NOT print." & vbCrLf & "Do you want to reset ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        DrugInfo.SPC_Process.Text = "Standard Processing"
                    End If
                End If
            End If
            DrugInfo.PRN_Qty_Icon.Visible = False
            DrugInfo.PRN_Qty_Lbl.Visible = False
            DrugInfo.PRN_Days.Visible = False
            DrugInfo.PRN_Qty.Visible = False
            DrugInfo.Label17.Visible = False
        End If
        Remove_Handlers()
        Set_Intake_Times_buttons()
    End Sub
    Private Sub PRN_Qty_Icon_Click(sender As Object, e As EventArgs)
        MsgBox("By default, PRN's will print the number of days specified for the patient, " _
        & "or 28 if selected in the configuration.  If this value is set to something different than 0 " _
        & "then, this PRN will print for the number of blisters specified by this value and will also " _
        & "set the Quantity in the header", vbInformation)
    End Sub
    ''' <summary>
    ''' Event-handler wrapper so that any control can trigger a button refresh.
    ''' </summary>
    Private Sub Recheck_buttons(sender As Object, e As EventArgs)
        Set_Intake_Times_buttons()
    End Sub
    ''' <summary>
    ''' Converts one intake entry into grid text. PRN entries give PRN, and whole numbers lose their
    ''' decimals, so 2.0 gives 2 while 0.5 stays 0.5 because CInt(0.5) is 0, which differs from Val.
    ''' Entries starting with XXXX give See Instr. Anything else that is unrecognized gives 0.
    ''' </summary>
    Function Return_Grid_Qty(Int_Time As String) As String
        Dim Val_Xlated As Double
        Dim Int_Qty As Integer
        Return_Grid_Qty = "0"
        If Int_Time.StartsWith("PRN") Then
            Return_Grid_Qty = "PRN"
        ElseIf IsNumeric(Int_Time) Then
            Val_Xlated = Val(Int_Time)
            Int_Qty = CInt(Int_Time)
            If Int_Qty = Val_Xlated Then
                Return_Grid_Qty = CInt(Int_Time).ToString
            Else
                Return_Grid_Qty = Int_Time
            End If
        Else
            If Int_Time.StartsWith("XXXX") Then
                Return_Grid_Qty = "See Instr"
            ElseIf Int_Time.IndexOf("SPC") > 0 Then
                Return_Grid_Qty = Int_Time.Substring(0, Int_Time.IndexOf("SPC")) & "*"
            ElseIf Int_Time.IndexOf("MTH") > 0 Then
                Return_Grid_Qty = Int_Time.Substring(0, Int_Time.IndexOf("MTH")) & "*"
            ElseIf Int_Time.IndexOf("ODD") > 0 Then
                Return_Grid_Qty = Int_Time.Substring(0, Int_Time.IndexOf("ODD")) & "*"
            ElseIf Int_Time.IndexOf("EVEN") > 0 Then
                Return_Grid_Qty = Int_Time.Substring(0, Int_Time.IndexOf("EVEN")) & "*"
            ElseIf Int_Time.IndexOf("~") > 0 Then
                Return_Grid_Qty = Int_Time.Substring(0, Int_Time.IndexOf("~")) & "*"
            ElseIf Int_Time.Contains("(") Then
                Return_Grid_Qty = Int_Time.Substring(0, Int_Time.IndexOf("(")) & "*"

            End If
        End If
    End Function
    ''' <summary>
    ''' Rebuilds the grid with one row per morning intake. The noon, evening, bedtime and
    ''' instruction lists must be at least as long as the morning list, and Cur_Intake_No must be a
    ''' valid row.
    ''' </summary>
    Public Sub Show_Intake_Grid()
        Dim Morning As String
        Dim Noon As String
        Dim SPM As String
        Dim Bedtime As String

        DrugInfo.DataGrid1.Rows.Clear()
        For Idx As Integer = 0 To AM_Intake_List.Count - 1
            Morning = Return_Grid_Qty(AM_Intake_List(Idx))
            Noon = Return_Grid_Qty(PM_Intake_List(Idx))
            SPM = Return_Grid_Qty(SP_Intake_List(Idx))
            Bedtime = Return_Grid_Qty(HS_Intake_List(Idx))
            DrugInfo.DataGrid1.Rows.Add(Morning, Noon, SPM, Bedtime, Instruction_List(Idx))
        Next
        ' The current intake's row is selected after the rebuild.
        DrugInfo.DataGrid1.Rows(Cur_Intake_No).Selected = True
    End Sub
End Module
