' Commits or discards the edits made on the DrugInfo dialog for one medication. Intake,
' instruction and special-process values are kept per intake entry in seven parallel lists indexed
' by Cur_Intake_No, and Save_Current_Intake_Data copies the form's current values into them before
' they are read. On OK, those lists are flattened into "##"- and "|"-joined strings that are
' written back to the form and to shared fields. A changed batch or expiry is written to the NDC
' table, and cached NDC_List entries for that code are dropped. Cancel_Form either runs the OK
' path or puts back the patient grid row the dialog started from.
Imports Zentaza.Common.SQL_Cls

Partial Module DrugInfo_Module
    ''' <summary>
    ''' Routes the dialog's control events to three change handlers: quantity, time and slot
    ''' controls go to Drug_Intake_Time_Changed, descriptive fields go to Drug_Other_TextChanged,
    ''' and batch and manufacturer fields go to Rx_Batch_TextChanged. AddHandler attaches again on
    ''' every call, so calling this twice on the same form makes each handler run twice per event.
    ''' </summary>
    Public Sub Add_Handlers()
        AddHandler DrugInfo.AM_Qty.ValueChanged, AddressOf Drug_Intake_Time_Changed
        AddHandler DrugInfo.Noon_Qty.ValueChanged, AddressOf Drug_Intake_Time_Changed
        AddHandler DrugInfo.Ev_Qty.ValueChanged, AddressOf Drug_Intake_Time_Changed
        AddHandler DrugInfo.Bed_Qty.ValueChanged, AddressOf Drug_Intake_Time_Changed
        AddHandler DrugInfo.PRN_Check.CheckedChanged, AddressOf PRN_Check_CheckedChanged
        AddHandler DrugInfo.AM_ListBox.SelectedValueChanged, AddressOf Drug_Intake_Time_Changed
        AddHandler DrugInfo.Noon_ListBox.SelectedValueChanged, AddressOf Drug_Intake_Time_Changed
        AddHandler DrugInfo.Ev_ListBox.SelectedValueChanged, AddressOf Drug_Intake_Time_Changed
        AddHandler DrugInfo.Bed_ListBox.SelectedValueChanged, AddressOf Drug_Intake_Time_Changed
        AddHandler DrugInfo.Special_Instr_Check.CheckedChanged, AddressOf Drug_Intake_Time_Changed
        AddHandler DrugInfo.NDC_COde.TextChanged, AddressOf NDC_Code_TextChanged
        AddHandler DrugInfo.DataGrid1.KeyUp, AddressOf Split_SIG_KeyUp
        AddHandler DrugInfo.DataGrid1.CellClick, AddressOf Specific_Intake_Click
        AddHandler DrugInfo.Drug_Name.TextChanged, AddressOf Drug_Other_TextChanged
        AddHandler DrugInfo.Refills.ValueChanged, AddressOf Drug_Other_TextChanged
        AddHandler DrugInfo.Prescriber.TextChanged, AddressOf Drug_Other_TextChanged
        AddHandler DrugInfo.Drug_Form_List.SelectedIndexChanged, AddressOf Drug_Other_TextChanged
        AddHandler DrugInfo.Instructions.TextChanged, AddressOf Drug_Other_TextChanged
        AddHandler DrugInfo.FL_Instr.TextChanged, AddressOf Drug_Other_TextChanged
        AddHandler DrugInfo.Caution.TextChanged, AddressOf Drug_Other_TextChanged
        AddHandler DrugInfo.On_Hold_CB.CheckedChanged, AddressOf Drug_Other_TextChanged
        AddHandler DrugInfo.Drug_Desc.TextChanged, AddressOf Drug_Other_TextChanged
        AddHandler DrugInfo.Rx_No.TextChanged, AddressOf Drug_Other_TextChanged
        AddHandler DrugInfo.Orig_Rx_Date.ValueChanged, AddressOf Drug_Other_TextChanged
        AddHandler DrugInfo.Start_Date.ValueChanged, AddressOf Drug_Other_TextChanged
        AddHandler DrugInfo.End_Date.ValueChanged, AddressOf Drug_Other_TextChanged
        AddHandler DrugInfo.Drug_Main_Ind.TextChanged, AddressOf Drug_Other_TextChanged
        AddHandler DrugInfo.Side_effects.TextChanged, AddressOf Rx_Batch_TextChanged
        AddHandler DrugInfo.Rx_Batch.TextChanged, AddressOf Rx_Batch_TextChanged
        AddHandler DrugInfo.Rx_Expiry.TextChanged, AddressOf Rx_Batch_TextChanged
        AddHandler DrugInfo.Brand_Name.TextChanged, AddressOf Rx_Batch_TextChanged
        AddHandler DrugInfo.Generic_Name.TextChanged, AddressOf Rx_Batch_TextChanged
        AddHandler DrugInfo.Drug_Imprint.TextChanged, AddressOf Rx_Batch_TextChanged
        AddHandler DrugInfo.Drug_Mfg.TextChanged, AddressOf Rx_Batch_TextChanged
        AddHandler DrugInfo.DT_Am.ValueChanged, AddressOf Drug_Intake_Time_Changed
        AddHandler DrugInfo.DT_Noon.ValueChanged, AddressOf Drug_Intake_Time_Changed
        AddHandler DrugInfo.DT_Ev.ValueChanged, AddressOf Drug_Intake_Time_Changed
        AddHandler DrugInfo.DT_Bed.ValueChanged, AddressOf Drug_Intake_Time_Changed
        AddHandler DrugInfo.PRN_Qty.ValueChanged, AddressOf Drug_Intake_Time_Changed
        AddHandler DrugInfo.PROFILE_ONLY.CheckedChanged, AddressOf Drug_Other_TextChanged
        ' PROFILE_ONLY is wired to two handlers on purpose, so toggling it counts as a general
        ' edit and also as an intake change.
        AddHandler DrugInfo.PROFILE_ONLY.CheckedChanged, AddressOf Drug_Intake_Time_Changed
        AddHandler DrugInfo.Treatment.CheckedChanged, AddressOf Drug_Other_TextChanged
        ' Prescriber also raises Drug_Other_TextChanged (wired above), so one text change runs
        ' both handlers.
        AddHandler DrugInfo.Prescriber.TextChanged, AddressOf Prescriber_TextChanged

    End Sub
    ''' <summary>
    ''' Writes the form's current values into slot Cur_Intake_No of all seven parallel lists. The
    ''' guard checks only AM_Intake_List, so the other six lists must be at least as long or
    ''' RemoveAt will throw. When Cur_Intake_No is past the end, nothing is stored.
    ''' </summary>
    Public Sub Save_Current_Intake_Data()
        If AM_Intake_List.Count > Cur_Intake_No Then
            ' RemoveAt followed by Insert at the same index replaces the entry and keeps the other
            ' entries in place, so the lists stay aligned by intake number.
            AM_Intake_List.RemoveAt(Cur_Intake_No)

            AM_Intake_List.Insert(Cur_Intake_No, Return_Intake("AM"))
            PM_Intake_List.RemoveAt(Cur_Intake_No)
            PM_Intake_List.Insert(Cur_Intake_No, Return_Intake("PM"))
            SP_Intake_List.RemoveAt(Cur_Intake_No)
            SP_Intake_List.Insert(Cur_Intake_No, Return_Intake("SP"))
            HS_Intake_List.RemoveAt(Cur_Intake_No)
            HS_Intake_List.Insert(Cur_Intake_No, Return_Intake("HS"))
            Instruction_List.RemoveAt(Cur_Intake_No)
            Instruction_List.Insert(Cur_Intake_No, DrugInfo.Instructions.Text)
            Lng_Instruction_List.RemoveAt(Cur_Intake_No)
            Lng_Instruction_List.Insert(Cur_Intake_No, DrugInfo.FL_Instr.Text)
            SPC_Process_List.RemoveAt(Cur_Intake_No)
            SPC_Process_List.Insert(Cur_Intake_No, Return_SPC_Process_Abbrev(DrugInfo.SPC_Process.Text))
        End If
    End Sub
    ''' <summary>
    ''' Builds the same intake string as Return_Intake_Time but returns it and does not flush the
    ''' form first. Unsaved edits to the current intake entry are therefore not included.
    ''' </summary>
    Public Function Return_Temporary_Intake_Time()
        Dim AM_Tmp As String = "0"
        Dim PM_Tmp As String = "0"
        Dim SP_Tmp As String = "0"
        Dim HS_Tmp As String = "0"

        ' The "0" initial values are overwritten here, so an empty list produces an empty segment
        ' rather than "0".
        AM_Tmp = ""
        For I As Integer = 0 To AM_Intake_List.Count - 1
            AM_Tmp = AM_Tmp & AM_Intake_List(I) & "##"
        Next
        ' Strips every trailing "##", not just the last separator, so empty trailing entries
        ' disappear. For example, ["1","",""] joins to "1######" and becomes "1".
        Do While AM_Tmp.EndsWith("##")
            AM_Tmp = AM_Tmp.Substring(0, AM_Tmp.Length - 2)
        Loop
        PM_Tmp = ""
        For I As Integer = 0 To PM_Intake_List.Count - 1
            PM_Tmp = PM_Tmp & PM_Intake_List(I) & "##"
        Next
        Do While PM_Tmp.EndsWith("##")
            PM_Tmp = PM_Tmp.Substring(0, PM_Tmp.Length - 2)
        Loop
        SP_Tmp = ""
        For I As Integer = 0 To SP_Intake_List.Count - 1
            SP_Tmp = SP_Tmp & SP_Intake_List(I) & "##"
        Next
        Do While SP_Tmp.EndsWith("##")
            SP_Tmp = SP_Tmp.Substring(0, SP_Tmp.Length - 2)
        Loop
        HS_Tmp = ""
        For I As Integer = 0 To HS_Intake_List.Count - 1
            HS_Tmp = HS_Tmp & HS_Intake_List(I) & "##"
        Next
        Do While HS_Tmp.EndsWith("##")
            HS_Tmp = HS_Tmp.Substring(0, HS_Tmp.Length - 2)
        Loop
        Dim Intake_Tmp As String = ""
        ' The PRN and XXXX shortcuts apply only when there is exactly one intake entry. Both check
        ' only the AM value: PRN gives "PRN" plus PRN_Qty (for example "PRN2"), and XXXX gives the
        ' literal "XXXX".
        If AM_Intake_List.Count = 1 Then
            If AM_Tmp.StartsWith("PRN") Then
                Intake_Tmp = "PRN" & DrugInfo.PRN_Qty.Value.ToString
            ElseIf AM_Tmp.StartsWith("XXXX") Then
                Intake_Tmp = "XXXX"
            Else
                Intake_Tmp = AM_Tmp & ";" & PM_Tmp & ";" & SP_Tmp & ";" & HS_Tmp
                ' Commas are turned into periods only in the single-entry case. For example, AM
                ' "0,5", PM "0", SP "0", HS "1" gives "0.5;0;0;1".
                Intake_Tmp = Intake_Tmp.Replace(",", ".")
            End If

        Else
            ' With several entries, each slot keeps its "##"-joined values and no comma
            ' replacement is done. For example, AM ["1","2"] gives "1##2;…". An empty AM list also
            ' lands here and yields ";;;" when all lists are empty.
            Intake_Tmp = AM_Tmp & ";" & PM_Tmp & ";" & SP_Tmp & ";" & HS_Tmp
        End If
        Return Intake_Tmp
    End Function
    ''' <summary>
    ''' Stores the flattened intake in the shared Intake_Time instead of returning it. The result is
    ''' built by the same rules as Return_Temporary_Intake_Time.
    ''' </summary>
    Public Sub Return_Intake_Time()
        Dim AM_Tmp As String = "0"
        Dim PM_Tmp As String = "0"
        Dim SP_Tmp As String = "0"
        Dim HS_Tmp As String = "0"
        ' Flushes the entry being edited into the lists first, so the last change made on the form
        ' is part of the result.
        Save_Current_Intake_Data()
        AM_Tmp = ""
        For I As Integer = 0 To AM_Intake_List.Count - 1
            AM_Tmp = AM_Tmp & AM_Intake_List(I) & "##"
        Next
        Do While AM_Tmp.EndsWith("##")
            AM_Tmp = AM_Tmp.Substring(0, AM_Tmp.Length - 2)
        Loop
        PM_Tmp = ""
        For I As Integer = 0 To PM_Intake_List.Count - 1
            PM_Tmp = PM_Tmp & PM_Intake_List(I) & "##"
        Next
        Do While PM_Tmp.EndsWith("##")
            PM_Tmp = PM_Tmp.Substring(0, PM_Tmp.Length - 2)
        Loop
        SP_Tmp = ""
        For I As Integer = 0 To SP_Intake_List.Count - 1
            SP_Tmp = SP_Tmp & SP_Intake_List(I) & "##"
        Next
        Do While SP_Tmp.EndsWith("##")
            SP_Tmp = SP_Tmp.Substring(0, SP_Tmp.Length - 2)
        Loop
        HS_Tmp = ""
        For I As Integer = 0 To HS_Intake_List.Count - 1
            HS_Tmp = HS_Tmp & HS_Intake_List(I) & "##"
        Next
        Do While HS_Tmp.EndsWith("##")
            HS_Tmp = HS_Tmp.Substring(0, HS_Tmp.Length - 2)
        Loop
        If AM_Intake_List.Count = 1 Then
            If AM_Tmp.StartsWith("PRN") Then
                Intake_Time = "PRN" & DrugInfo.PRN_Qty.Value.ToString
            ElseIf AM_Tmp.StartsWith("XXXX") Then
                Intake_Time = "XXXX"
            Else
                Intake_Time = AM_Tmp & ";" & PM_Tmp & ";" & SP_Tmp & ";" & HS_Tmp
                Intake_Time = Intake_Time.Replace(",", ".")
            End If

        Else
            Intake_Time = AM_Tmp & ";" & PM_Tmp & ";" & SP_Tmp & ";" & HS_Tmp
        End If
    End Sub
    ''' <summary>
    ''' Commits the dialog. It runs in this order: flush the intake lists, flatten the instructions,
    ''' flatten the special processes, update batch and expiry, then run Validate_Changes and close.
    ''' </summary>
    Private Sub OK_Button_Click(sender As Object, e As EventArgs)
        Return_Intake_Time()
        DrugInfo.DialogResult = DialogResult.OK
        Dim Instr_Abb As String = ""
        ' Removes the last row of the patient grid when Row_Added is set, before the form values
        ' are committed.
        If Row_Added = True Then
            PatientInfo.Med_GridView.Rows.RemoveAt(PatientInfo.Med_GridView.RowCount - 1)
        End If
        Instr_Abb = ""
        For I As Integer = 0 To Instruction_List.Count - 1
            ' A blank entry becomes a single space, so it still takes up its position. For
            ' example, ["Take",""] becomes "Take## " after the trailing "##" is stripped.
            If Instruction_List(I).Trim.Length = 0 Then
                Instr_Abb = Instr_Abb & " " & "##"
            Else
                Instr_Abb = Instr_Abb & Instruction_List(I) & "##"
            End If

        Next
        Do While Instr_Abb.EndsWith("##")
            Instr_Abb = Instr_Abb.Substring(0, Instr_Abb.Length - 2)
        Loop
        ' Setting Text raises the TextChanged handlers wired in Add_Handlers.
        DrugInfo.Instructions.Text = Instr_Abb
        Instr_Abb = ""
        For I As Integer = 0 To Lng_Instruction_List.Count - 1
            If Lng_Instruction_List(I).Trim.Length = 0 Then
                Instr_Abb = Instr_Abb & " " & "##"
            Else
                Instr_Abb = Instr_Abb & Lng_Instruction_List(I) & "##"
            End If

        Next
        Do While Instr_Abb.EndsWith("##")
            Instr_Abb = Instr_Abb.Substring(0, Instr_Abb.Length - 2)
        Loop
        ' Unlike Instructions, this value is trimmed, which also removes the trailing space left
        ' by a blank last entry.
        DrugInfo.FL_Instr.Text = Instr_Abb.Trim
        ' SPC_Process_Full gets the "|"-joined process codes, with "STD" for each blank entry.
        SPC_Process_Full = Return_SPC_Process_Final()
        DrugInfo.Drug_Name.Text = Get_Med_Name(DrugInfo.Drug_Name.Text)
        ' Writes to the NDC table only when batch or expiry differ from the values the dialog
        ' opened with and Med_Edit is hidden.
        If (Orig_Batch <> DrugInfo.Rx_Batch.Text Or Orig_Expiry <> DrugInfo.Rx_Expiry.Text) And DrugInfo.Med_Edit.Visible = False Then
            Update_Batch_Expiry(DrugInfo.NDC_COde.Text)
        End If
        Validate_Changes()
        DrugInfo.Close()
    End Sub
    ''' <summary>
    ''' Joins SPC_Process_List with "|" and writes "STD" for any blank entry, so positions line up
    ''' with the intake lists. For example, ["","CR"] gives "STD|CR". An empty list gives "".
    ''' </summary>
    Public Function Return_SPC_Process_Final() As String
        Dim Spec_Abb As String = ""
        For I As Integer = 0 To SPC_Process_List.Count - 1
            If SPC_Process_List(I).Trim.Length = 0 Then
                Spec_Abb = Spec_Abb & "STD" & "|"
            Else
                Spec_Abb = Spec_Abb & SPC_Process_List(I) & "|"
            End If

        Next
        ' Removes every trailing "|", including ones that are part of a stored code.
        Do While Spec_Abb.EndsWith("|")
            Spec_Abb = Spec_Abb.Substring(0, Spec_Abb.Length - 1)
        Loop
        Return Spec_Abb
    End Function
    ''' <summary>
    ''' Closes the dialog according to DrugInfo_Changes_Made (1 means edited) and whether OK is
    ''' enabled. In Edit mode, the selected grid row's four columns are set back to the values
    ''' captured at open. For a new medication, the appended grid row is removed instead.
    ''' </summary>
    Public Sub Cancel_Form()
        If DrugInfo_Changes_Made = 1 Then
            If DrugInfo.OK_Button.Enabled = True Then
                If MsgBox("Updates were made.  Do you want to save your changes ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Quit Without saving ?") = MsgBoxResult.Yes Then
                    DrugInfo.DialogResult = DialogResult.OK
                    ' Answering Yes runs the full OK path, including its own Close, and then
                    ' returns at once.
                    OK_Button_Click(DrugInfo, Nothing)
                    Exit Sub
                Else
                    If Med_Action = "Edit" Then
                        ' Requires a selected row in the patient grid; otherwise
                        ' SelectedRows.Item(0) throws.
                        PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("INTAKE_TIME").Value = Original_Med_Intake_Time
                        PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("SPC_PROCESS").Value = Original_SPC_Process
                        PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("INSTRUCTIONS").Value = Original_Instr
                        PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("LNG_INSTR").Value = Original_Lng_Instr
                    Else
                        If Row_Added = True Then
                            PatientInfo.Med_GridView.Rows.RemoveAt(PatientInfo.Med_GridView.RowCount - 1)
                        End If
                    End If
                    DrugInfo.DialogResult = DialogResult.Cancel
                    DrugInfo.Close()
                    Exit Sub
                End If
            Else
                ' In this branch (changes made but OK disabled), the grid is put back but
                ' DialogResult is not set and the form is not closed here.
                If Med_Action = "Edit" Then
                    PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("INTAKE_TIME").Value = Original_Med_Intake_Time
                    PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("SPC_PROCESS").Value = Original_SPC_Process
                    PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("INSTRUCTIONS").Value = Original_Instr
                    PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("LNG_INSTR").Value = Original_Lng_Instr
                Else
                    If Row_Added = True Then
                        PatientInfo.Med_GridView.Rows.RemoveAt(PatientInfo.Med_GridView.RowCount - 1)
                    End If
                End If
            End If
        Else
            ' When there are no changes, the grid is still put back the same way before the form
            ' closes with Cancel.
            If Med_Action = "Edit" Then
                PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("INTAKE_TIME").Value = Original_Med_Intake_Time
                PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("SPC_PROCESS").Value = Original_SPC_Process
                PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("INSTRUCTIONS").Value = Original_Instr
                PatientInfo.Med_GridView.SelectedRows.Item(0).Cells("LNG_INSTR").Value = Original_Lng_Instr
            Else
                If Row_Added = True Then
                    PatientInfo.Med_GridView.Rows.RemoveAt(PatientInfo.Med_GridView.RowCount - 1)
                End If
            End If

            DrugInfo.DialogResult = DialogResult.Cancel
            DrugInfo.Close()
        End If
    End Sub
    ''' <summary>
    ''' Saves the dialog's batch and expiry for NDCNO in the drug database, falling back to
    ''' inserting new rows when no row exists. It then drops the matching cached NDC_List entries,
    ''' and it ends by setting DialogResult to OK. The purge and the DialogResult still happen if
    ''' the connection cannot be opened.
    ''' </summary>
    Public Sub Update_Batch_Expiry(NDCNO As String)
        Dim DB As New SQL_Connectors(1)
        If Main_Module.Common.OpenConnection2(DB.Conn, Main_Module.Common.Drug_DataBase, True, True) = True Then
            ' Embedded single quotes are doubled to keep the SQL literals intact. UPDATE stores
            ' batch and expiry trimmed in their typed case, while the INSERTs below also
            ' upper-case them.
            DB.Cmd.CommandText = "UPDATE NDC SET DRUG_BATCH  = '" & DrugInfo.Rx_Batch.Text.Trim.Replace("'", "''") & "', "
            DB.Cmd.CommandText += "              DRUG_EXPIRY = '" & DrugInfo.Rx_Expiry.Text.Trim.Replace("'", "''") & "' "
            DB.Cmd.CommandText += "WHERE NDC_NO = '" & NDCNO.Replace("'", "''") & "'"

            Try
                ' ExecuteNonQuery returns the number of affected rows. Zero means no NDC row has
                ' this code, so a full row is inserted from the form fields.
                If DB.Cmd.ExecuteNonQuery <> 0 Then
                Else
                    DB.Cmd.CommandText = "INSERT INTO NDC (NDC_NO, DRUG_BATCH, DRUG_EXPIRY, LAST_UPDT, SOURCE, DRUG_NAME, DRUG_DESC, DRUG_MFG, GENERIC_NAME, BRAND_NAME, DRUG_FORM, IMPRINT, SIDE_EFFECTS ) VALUES ('"
                    DB.Cmd.CommandText &= NDCNO.Replace("'", "''") & "','" & DrugInfo.Rx_Batch.Text.ToUpper.Trim.Replace("'", "''") & "','" & DrugInfo.Rx_Expiry.Text.ToUpper.Trim.Replace("'", "''") & "','"
                    ' Rows inserted here are stamped with the current time to hundredths of a
                    ' second and with SOURCE 'M'.
                    DB.Cmd.CommandText &= Format(Now, "yyyy-MM-dd HH:mm:ss.ff") & "','M',"
                    DB.Cmd.CommandText &= "'" & DrugInfo.Drug_Name.Text.Replace("'", "''") & "',"
                    DB.Cmd.CommandText &= "'" & DrugInfo.Drug_Desc.Text.Replace("'", "''") & "',"
                    DB.Cmd.CommandText &= "'" & DrugInfo.Drug_Mfg.Text.Replace("'", "''") & "',"
                    DB.Cmd.CommandText &= "'" & DrugInfo.Generic_Name.Text.Replace("'", "''") & "',"
                    DB.Cmd.CommandText &= "'" & DrugInfo.Brand_Name.Text.Replace("'", "''") & "',"
                    DB.Cmd.CommandText &= "'" & DrugInfo.Drug_Form_List.Text.Replace("'", "''") & "',"
                    DB.Cmd.CommandText &= "'" & DrugInfo.Drug_Imprint.Text.Replace("'", "''") & "',"
                    DB.Cmd.CommandText &= "'" & DrugInfo.Side_effects.Text.Replace("'", "''") & "')"
                    Try
                        DB.Cmd.ExecuteNonQuery()
                    Catch Ex As Exception
                        MsgBox(Ex.Message.ToString)
                    End Try
                    ' An 11-character code also gets a second row keyed by its first 9 characters.
                    ' This row has the same data and a timestamp without fractions. Each insert
                    ' has its own Try, so a failure in one still lets the other run.
                    If NDCNO.Trim.Length = 11 Then
                        DB.Cmd.CommandText = "INSERT INTO NDC (NDC_NO, DRUG_BATCH, DRUG_EXPIRY, LAST_UPDT, SOURCE, DRUG_NAME, DRUG_DESC, DRUG_MFG, GENERIC_NAME, BRAND_NAME, DRUG_FORM, IMPRINT, SIDE_EFFECTS ) VALUES ('"
                        DB.Cmd.CommandText &= NDCNO.Substring(0, 9).Replace("'", "''") & "','" & DrugInfo.Rx_Batch.Text.ToUpper.Trim.Replace("'", "''") & "','" & DrugInfo.Rx_Expiry.Text.ToUpper.Trim.Replace("'", "''") & "','"
                        DB.Cmd.CommandText &= Format(Now, "yyyy-MM-dd HH:mm:ss") & "','M',"
                        DB.Cmd.CommandText &= "'" & DrugInfo.Drug_Name.Text.Replace("'", "''") & "',"
                        DB.Cmd.CommandText &= "'" & DrugInfo.Drug_Desc.Text.Replace("'", "''") & "',"
                        DB.Cmd.CommandText &= "'" & DrugInfo.Drug_Mfg.Text.Replace("'", "''") & "',"
                        DB.Cmd.CommandText &= "'" & DrugInfo.Generic_Name.Text.Replace("'", "''") & "',"
                        DB.Cmd.CommandText &= "'" & DrugInfo.Brand_Name.Text.Replace("'", "''") & "',"
                        DB.Cmd.CommandText &= "'" & DrugInfo.Drug_Form_List.Text.Replace("'", "''") & "',"
                        DB.Cmd.CommandText &= "'" & DrugInfo.Drug_Imprint.Text.Replace("'", "''") & "',"
                        DB.Cmd.CommandText &= "'" & DrugInfo.Side_effects.Text.Replace("'", "''") & "')"
                        Try
                            DB.Cmd.ExecuteNonQuery()
                        Catch Ex As Exception
                            MsgBox(Ex.Message.ToString)
                        End Try
                    End If

                End If
            Catch Ex As Exception
                MsgBox(Ex.Message.ToString)
            End Try
            DB.Conn.Close()
        End If
        ' The cache purge compares only the first 9 characters. Codes shorter than 9 skip it
        ' entirely, which avoids Substring throwing.
        If NDCNO.Trim.Length >= 9 Then
Again2:
            ' The For bound is fixed when the loop starts, so after a RemoveAt the loop restarts
            ' from the top through Again2. This keeps indexes valid and removes every match; for
            ' example, two cached codes that share a 9-character prefix are both dropped.
            For I As Integer = 0 To NDC_List.Count - 1
                If NDC_List(I).NDC_No.Trim.Length >= 9 Then
                    If NDC_List(I).NDC_No.Substring(0, 9) = NDCNO.Substring(0, 9) Then
                        NDC_List.RemoveAt(I)
                        GoTo Again2
                    End If
                End If
            Next

        End If
        DB.Dispose()
        ' Sets the dialog result to OK whether or not the database write succeeded.
        DrugInfo.DialogResult = DialogResult.OK
        Exit Sub


    End Sub


End Module
