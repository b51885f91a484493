' Event handlers for the settings form that keep several lists (printers, drug forms,
' abbreviations, SIG codes) in step between their grids and the in-memory config, enforce the
' cell-content and font-size limits on blister layouts, and launch previews. New rows get a number
' one higher than the largest already in the grid, and abbreviation edits and removals find the
' list entry by that number rather than by position. Most handlers end with
' Validate_Change_In_Config and Set_Buttons so that the form's buttons follow the change. A
' preview shows the preview form, waits, then writes a fixed sample layout, encrypted, to the
' preview file; Wait_For_Preview_to_Be_Closed re-enables the preview buttons and restores the
' config once the preview marker file is gone.
Imports System.IO
Imports Common
Imports Common.Non_SQL

Partial Module Main_Module
    ''' <summary>
    ''' Set to "NEW" before the SIG dialog opens for an add, or to the grid row index as text before
    ''' it opens for an edit.
    ''' </summary>
    Public SIG_Action As String
    ''' <summary>
    ''' Finds the printer by its name in the config list and removes it at the same index from
    ''' Init_Config, so both printer lists must stay index-aligned. Only the first match is removed,
    ''' and Exit For stops the loop before the shrinking list can be indexed past its end.
    ''' </summary>
    Public Sub Remove_Printer_Btn_Click(sender As Object, e As EventArgs)
        For i = 0 To Config.Common.Printer_List.Count - 1
            If Config.Common.Printer_List(i).PrinterName = Form1.Printer_List.Text Then
                Dim myPrinter As New Printer_OffSets_Struc
                myPrinter.PrinterName = Config.Common.Printer_List(i).PrinterName
                myPrinter.Printer_No = Config.Common.Printer_List(i).Printer_No
                ' Name and number are kept in Deleted_Printers so the removal can be carried
                ' forward after the entry leaves the config list.
                Deleted_Printers.Add(myPrinter)
                Config.Common.Printer_List.RemoveAt(i)
                Init_Config.Printer_List.RemoveAt(i)
                ' The combo entry removed is the selected one, which assumes the selected item is
                ' the printer whose name matched.
                Form1.Printer_List.Items.RemoveAt(Form1.Printer_List.SelectedIndex)
                If Form1.Printer_List.Items.Count > 0 Then Form1.Printer_List.SelectedIndex = 0
                Exit For
            End If
        Next
        ' Runs even when no printer matched, so the config check and button state are refreshed
        ' either way.
        Validate_Change_In_Config(True)
        Set_Buttons()
        Exit Sub

    End Sub

    ''' <summary>
    ''' Column 3 holds each drug form's sequence number. The next number is the maximum plus one,
    ''' and it is worked out before the dialog opens: rows numbered 2 and 5 give 6, and an empty
    ''' grid gives 1.
    ''' </summary>
    Public Sub New_Drug_Form_Btn_Click(sender As Object, e As EventArgs)
        Dim myAnswer As DialogResult
        Dim Highest = 0
        For i = 0 To Form1.Drug_Forms_DGV.RowCount - 1
            Highest = Math.Max(Highest, CInt(Form1.Drug_Forms_DGV.Rows(i).Cells(3).Value.ToString))
        Next
        Highest += 1
        myAnswer = New_Drug_Form.ShowDialog()
        If myAnswer = DialogResult.OK Then
            ' The abbreviation is stored in upper case, and the new row takes the number found
            ' above.
            Form1.Drug_Forms_DGV.Rows.Add(New_Drug_Form.CheckBox1.Checked, New_Drug_Form.Form_Abbrev.Text.ToUpper, New_Drug_Form.Form_Desc.Text, Highest.ToString)
        End If
        Set_Buttons()

    End Sub

    ''' <summary>
    ''' Opens the abbreviation dialog with cleared fields and, on OK, adds the entry both to the
    ''' grid and to Abbreviation_List under a new number, which is the maximum Abbrev_No in the grid
    ''' plus one.
    ''' </summary>
    Public Sub New_Abbreviation_Click(sender As Object, e As EventArgs)
        Dim myAnswer As DialogResult
        Dim Highest = 0

        For i = 0 To Form1.Abbreviation_DGV.RowCount - 1
            Highest = Math.Max(Highest, CInt(Form1.Abbreviation_DGV.Rows(i).Cells("Abbrev_No").Value.ToString))
        Next

        Highest += 1
        Abbreviations.Search_Term.Text = ""
        Abbreviations.Form_Abbrev.Text = ""
        Abbreviations.Whole_Words.Checked = False
        Abbreviations.Not_First_Word.Checked = False
        myAnswer = Abbreviations.ShowDialog()
        If myAnswer = DialogResult.OK Then
            ' The two check boxes are stored in the grid as the first letter of the upper-cased
            ' Boolean text, so True becomes "T" and False becomes "F"; the edit handler reads them
            ' back by comparing with "T".
            Form1.Abbreviation_DGV.Rows.Add(Abbreviations.Search_Term.Text,
                                            Abbreviations.Form_Abbrev.Text,
                                            Highest.ToString,
                                            Abbreviations.Whole_Words.Checked.ToString.ToUpper.Substring(0, 1),
                                            Abbreviations.Not_First_Word.Checked.ToString.ToUpper.Substring(0, 1))
            Dim myAbbrev As Abbreviations_Struc
            myAbbrev.Search_Term = Abbreviations.Search_Term.Text
            myAbbrev.Abbrev = Abbreviations.Form_Abbrev.Text
            myAbbrev.Abbrev_No = Highest
            myAbbrev.Not_On_First_Word = Abbreviations.Not_First_Word.Checked
            myAbbrev.Whole_Word_Only = Abbreviations.Whole_Words.Checked

            Abbreviation_List.Add(myAbbrev)
            Validate_Change_In_Config(True)
            Set_Buttons()
        Else
        End If
        Set_Abbrev_buttons()
    End Sub

    ''' <summary>
    ''' Works only when exactly one row is selected. It fills the dialog from that row's cells and,
    ''' on OK, writes the values back to both the grid and the matching list entry.
    ''' </summary>
    Public Sub Edit_Abbreviation_Click(sender As Object, e As EventArgs)
        Dim myAnswer As DialogResult
        If Form1.Abbreviation_DGV.SelectedRows.Count = 1 Then
            Abbreviations.Search_Term.Text = Form1.Abbreviation_DGV.SelectedRows(0).Cells(0).Value.ToString
            Abbreviations.Form_Abbrev.Text = Form1.Abbreviation_DGV.SelectedRows(0).Cells(1).Value.ToString
            Abbreviations.Whole_Words.Checked = Form1.Abbreviation_DGV.SelectedRows(0).Cells(3).Value.ToString = "T"
            Abbreviations.Not_First_Word.Checked = Form1.Abbreviation_DGV.SelectedRows(0).Cells(4).Value.ToString = "T"
            myAnswer = Abbreviations.ShowDialog()
            If myAnswer = DialogResult.OK Then
                Form1.Abbreviation_DGV.Rows(Form1.Abbreviation_DGV.SelectedRows(0).Index).Cells(0).Value =
                                            Abbreviations.Search_Term.Text

                Form1.Abbreviation_DGV.Rows(Form1.Abbreviation_DGV.SelectedRows(0).Index).Cells(1).Value =
                                            Abbreviations.Form_Abbrev.Text

                Form1.Abbreviation_DGV.Rows(Form1.Abbreviation_DGV.SelectedRows(0).Index).Cells(3).Value =
                                            Abbreviations.Whole_Words.Checked.ToString.Substring(0, 1)

                Form1.Abbreviation_DGV.Rows(Form1.Abbreviation_DGV.SelectedRows(0).Index).Cells(4).Value =
                                            Abbreviations.Not_First_Word.Checked.ToString.Substring(0, 1)

                ' The list entry is matched by the Abbrev_No in column 2, not by grid position. This
                ' runs only when the dialog returned OK.
                For i = 0 To Abbreviation_List.Count - 1
                    ' The list holds structures, so the modified copy has to replace the original
                    ' with RemoveAt followed by Insert at the same index; changing the copy alone
                    ' would leave the list unchanged.
                    If Abbreviation_List(i).Abbrev_No = CInt(Form1.Abbreviation_DGV.Rows(Form1.Abbreviation_DGV.SelectedRows(0).Index).Cells(2).Value) Then
                        Dim myAbbrev As Abbreviations_Struc
                        myAbbrev = Abbreviation_List(i)
                        myAbbrev.Search_Term = Abbreviations.Search_Term.Text
                        myAbbrev.Abbrev = Abbreviations.Form_Abbrev.Text
                        myAbbrev.Not_On_First_Word = Abbreviations.Not_First_Word.Checked
                        myAbbrev.Whole_Word_Only = Abbreviations.Whole_Words.Checked
                        Abbreviation_List.RemoveAt(i)
                        Abbreviation_List.Insert(i, myAbbrev)
                    End If
                Next
            End If

            Validate_Change_In_Config(True)
            Set_Abbrev_buttons()
            Set_Buttons()
        End If

    End Sub

    ''' <summary>
    ''' Edit and Remove follow Can_Edit only while exactly one row is selected; with none or several
    ''' selected, both stay disabled.
    ''' </summary>
    Public Sub Set_Abbrev_buttons()
        If Form1.Abbreviation_DGV.SelectedRows.Count = 1 Then
            Form1.Edit_Abbrev.Enabled = Can_Edit
            Form1.Remove_Abbrev.Enabled = Can_Edit
        Else
            Form1.Edit_Abbrev.Enabled = False
            Form1.Remove_Abbrev.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Looks up the list entry through the number in column 2 of the selected row and records that
    ''' number in Deleted_Abbrev before removing the entry. The grid row is removed after the list
    ''' entry, because the number is read from the row.
    ''' </summary>
    Public Sub Remove_Abbreviation_Click(sender As Object, e As EventArgs)
        If Form1.Abbreviation_DGV.SelectedRows.Count = 1 Then
            For i = 0 To Abbreviation_List.Count - 1
                If Abbreviation_List(i).Abbrev_No = CInt(Form1.Abbreviation_DGV.Rows(Form1.Abbreviation_DGV.SelectedRows(0).Index).Cells(2).Value) Then
                    Deleted_Abbrev.Add(Abbreviation_List(i).Abbrev_No)
                    Abbreviation_List.RemoveAt(i)
                    Exit For
                End If
            Next
            Form1.Abbreviation_DGV.Rows.RemoveAt(Form1.Abbreviation_DGV.SelectedRows(0).Index)
            ' Clearing the selection makes Set_Abbrev_buttons below disable Edit and Remove.
            Form1.Abbreviation_DGV.ClearSelection()
            Validate_Change_In_Config(True)
            Set_Buttons()
        End If
        Set_Abbrev_buttons()
    End Sub

    Public Sub Remove_SIG_Btn_Click(sender As Object, e As EventArgs)
        ' The SIG abbreviation in column 0 of the selected row is recorded in Deleted_SIGS before
        ' that row is removed from the grid.
        Deleted_SIGS.Add(CStr(Form1.SIG_Codes.SelectedRows(0).Cells(0).Value))
        Form1.SIG_Codes.Rows.RemoveAt(Form1.SIG_Codes.SelectedRows(0).Index)
        Set_Buttons()
    End Sub
    ''' <summary>
    ''' Unlike the drug-form and abbreviation handlers, this one computes the next SIG number only
    ''' after the dialog returns OK. It skips rows whose number cell is Nothing, so a blank row does
    ''' not break the CInt conversion.
    ''' </summary>
    Public Sub New_SIG_Btn_Click(sender As Object, e As EventArgs)
        Dim myAnswer As DialogResult
        Dim Highest = 0
        SIG_Action = "NEW"
        myAnswer = New_SIG.ShowDialog()
        If myAnswer = DialogResult.OK Then
            For i = 0 To Form1.SIG_Codes.RowCount - 1
                If Form1.SIG_Codes.Rows(i).Cells(2).Value IsNot Nothing Then
                    Highest = Math.Max(Highest, CInt(Form1.SIG_Codes.Rows(i).Cells(2).Value.ToString))
                End If
            Next
            Highest += 1
            Form1.SIG_Codes.Rows.Add(New_SIG.SIG_Abbrev.Text.ToUpper, New_SIG.SIG_Instr.Text, Highest.ToString)
        End If
        Set_Buttons()

    End Sub

    ''' <summary>
    ''' Runs on a cell event, and e.RowIndex picks the row. The row is replaced by RemoveAt and
    ''' Insert at the same index, and the original SIG number in column 2 is carried over, so
    ''' editing never renumbers a code.
    ''' </summary>
    Public Sub Edit_SIG_Click(sender As Object, e As DataGridViewCellEventArgs)
        Dim myAnswer As DialogResult
        SIG_Action = e.RowIndex.ToString
        New_SIG.SIG_Abbrev.Text = Form1.SIG_Codes.Rows(e.RowIndex).Cells(0).Value.ToString
        New_SIG.SIG_Instr.Text = Form1.SIG_Codes.Rows(e.RowIndex).Cells(1).Value.ToString
        Dim mySIG_No As Integer = CInt(Form1.SIG_Codes.Rows(e.RowIndex).Cells(2).Value.ToString)
        myAnswer = New_SIG.ShowDialog()
        If myAnswer = DialogResult.OK Then
            Form1.SIG_Codes.Rows.RemoveAt(e.RowIndex)
            Form1.SIG_Codes.Rows.Insert(e.RowIndex, New_SIG.SIG_Abbrev.Text.ToUpper, New_SIG.SIG_Instr.Text, mySIG_No.ToString)

        End If
        Set_Buttons()

    End Sub

    Public Sub PRN_Num_CheckedChanged(sender As Object, e As EventArgs)
        If Form1.PRN_Num.Checked Then
            Form1.GroupBox38.Visible = True
        Else
            Form1.GroupBox38.Visible = False
        End If
        ' Calls the order handler so that PRN_Number_Config_String is refreshed each time
        ' numbering is turned on or off.
        PRN_Num_Order_CheckedChanged(Form1, e)

    End Sub

    ''' <summary>
    ''' The radio buttons are checked in a fixed order and the first one checked sets the code. If
    ''' none is checked, PRN_Number_Config_String keeps its previous value.
    ''' </summary>
    Public Sub PRN_Num_Order_CheckedChanged(sender As Object, e As EventArgs)
        If Form1.PRN_Num_Order_RLT.Checked Then
            PRN_Number_Config_String = "RLT"
            Exit Sub
        End If
        If Form1.PRN_Num_Order_RLB.Checked Then
            PRN_Number_Config_String = "RLB"
            Exit Sub
        End If
        If Form1.PRN_Num_Order_LRT.Checked Then
            PRN_Number_Config_String = "LRT"
            Exit Sub
        End If
        If Form1.PRN_Num_Order_LRB.Checked Then
            PRN_Number_Config_String = "LRB"
            Exit Sub
        End If
        If Form1.PRN_Num_Order_TDL.Checked Then
            PRN_Number_Config_String = "TDL"
            Exit Sub
        End If
        If Form1.PRN_Num_Order_TDR.Checked Then
            PRN_Number_Config_String = "TDR"
            Exit Sub
        End If
        If Form1.PRN_Num_Order_BUL.Checked Then
            PRN_Number_Config_String = "BUL"
            Exit Sub
        End If
        If Form1.PRN_Num_Order_BUR.Checked Then
            PRN_Number_Config_String = "BUR"
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Accepting the prompt locks the med limit at 1. Declining it unchecks the box, which raises
    ''' this handler again and takes the Else branch.
    ''' </summary>
    Public Sub Cells_Instr_CheckChanged(sender As Object, e As EventArgs)
        If Form1.Cells_Instr.Checked Then
            Dim myAnswer As MsgBoxResult
            myAnswer = MsgBox("Printing Instructions in cells takes a lot of Space. Checking this option requires that Zentaza be used in a Unit Dose fashion, therefore the Number of Meds per cell will be limited to 1." & vbCrLf & vbCrLf & "Do you want to Continue ?", MsgBoxStyle.YesNo)
            If myAnswer = MsgBoxResult.Yes Then
                Form1.Blister_Limit_Meds.Value = 1
                Form1.Blister_Limit_Meds.Enabled = False
            Else
                Form1.Cells_Instr.Checked = False
            End If
        Else
            ' The limit is reset to 21 only when it is still at the locked value of 1, so a limit
            ' the user set to something else is kept.
            If Form1.Blister_Limit_Meds.Value = 1 Then Form1.Blister_Limit_Meds.Value = 21
            Form1.Blister_Limit_Meds.Enabled = Can_Edit
        End If

    End Sub
    ''' <summary>
    ''' Works out the largest number of meds a cell can hold and shows it in Max_Pills_Txt. The
    ''' result is the smaller of the user's limit and a multiplier times a cell count looked up by
    ''' font size.
    ''' </summary>
    Public Sub FontSize_KeyPress(sender As Object, e As KeyPressEventArgs)

        Dim FontMulti = 3
        Dim numCells = 0
        ' Each table has 12 entries and is indexed directly by Smallest_Font_Size, so the font
        ' size must lie between 0 and 11.
        Dim CellArray_Jalrifen() As Integer = {0, 0, 0, 7, 7, 6, 5, 4, 3, 3, 3, 2}
        Dim CellArray_Jalrifen_Lg() As Integer = {0, 0, 0, 7, 7, 7, 6, 5, 4, 4, 3, 3}
        Dim CellArray() As Integer = {0, 0, 0, 7, 7, 5, 4, 3, 3, 2, 2, 2}
        Dim CellArray_Lg() As Integer = {0, 0, 0, 7, 7, 7, 5, 4, 4, 3, 3, 3}

        ' Any extra text printed in a cell drops the multiplier from 3 to 1. A font size of 8 or
        ' more, a photo, or cell numbers cap it at 2.
        If Form1.Cells_Batch.Checked Or Form1.Cells_Expiry.Checked Or Form1.Cells_Imprint.Checked Or
            Form1.Cells_Mfg.Checked Or Form1.Cells_Presc.Checked Or Form1.Cells_RX.Checked Or Form1.Cells_Instr.Checked Then
            FontMulti = 1
        End If
        If Form1.Smallest_Font_Size.Value >= 8 Then FontMulti = Math.Min(FontMulti, 2)
        If Form1.Cells_Photo.Checked Or Form1.Cell_Numbers.Checked Then FontMulti = Math.Min(FontMulti, 2)
        Form1.Cell_Numbers.Enabled = Can_Edit
        Form1.Cells_Photo.Enabled = Can_Edit
        ' Photo and cell numbers exclude each other: whichever is checked disables and clears the
        ' other. Both are first re-enabled from Can_Edit so that unchecking one frees the other.
        If Form1.Cells_Photo.Checked Then
            Form1.Cell_Numbers.Checked = False
            Form1.Cell_Numbers.Enabled = False
        ElseIf Form1.Cell_Numbers.Checked Then
            Form1.Cells_Photo.Checked = False
            Form1.Cells_Photo.Enabled = False
        End If
        Dim CellArray_USE() As Integer

        ' A custom set name containing that literal, compared after trimming and upper-casing,
        ' selects its own pair of tables. Within each pair, the standard or both expiry options
        ' choose the first table and any other option the "_Lg" table.
        If Form1.Custom_SetName.Text.Trim.ToUpper.Contains("JALRIFEN") Then
            If Form1.Expiry_Cell_STD.Checked Or Form1.Expiry_Cell_Both.Checked Then
                CellArray_USE = CType(CellArray_Jalrifen.Clone(), Integer())
            Else
                CellArray_USE = CType(CellArray_Jalrifen_Lg.Clone, Integer())
            End If
        Else
            If Form1.Expiry_Cell_STD.Checked Or Form1.Expiry_Cell_Both.Checked Then
                CellArray_USE = CType(CellArray.Clone, Integer())
            Else
                CellArray_USE = CType(CellArray_Lg.Clone, Integer())
            End If
        End If
        numCells = CellArray_USE(CInt(Form1.Smallest_Font_Size.Value))
        ' Example: with font size 8, the standard expiry option and no cell extras, the standard
        ' table gives 3 and the multiplier is min(3, 2) = 2, so the maximum is min(limit, 6).
        Dim MaxMeds = CInt(Math.Min(Form1.Blister_Limit_Meds.Value, FontMulti * numCells))
        Form1.Max_Pills_Txt.Text = "Max " & MaxMeds.ToString & " Meds"
        SetExample_logo()

        Set_Buttons()
    End Sub

    ''' <summary>
    ''' Reuses the key-press handler with a Nothing event argument, which is fine because that
    ''' handler never reads its arguments.
    ''' </summary>
    Public Sub Smallest_Font_Size_ValueChanged(sender As Object, e As EventArgs)
        FontSize_KeyPress(Form1, Nothing)
    End Sub

    Public Sub Generic_Check_CheckedChanged(sender As Object, e As EventArgs)
        If Form1.Generic_Check.Checked Then
            Form1.Gen_Txt_Lbl.Visible = True
            Form1.Gen_Txt_Texte.Visible = True
            Exit Sub
        End If
        Form1.Gen_Txt_Lbl.Visible = False
        Form1.Gen_Txt_Texte.Visible = False
    End Sub


    ''' <summary>
    ''' The colour controls appear only for selections 1 to 20; index 0 and anything above 20 hide
    ''' them.
    ''' </summary>
    Public Sub CSA_Changed(sender As Object, e As EventArgs)
        If Form1.CSA_Highlight.SelectedIndex > 0 And Form1.CSA_Highlight.SelectedIndex <= 20 Then
            Form1.CSA_Color.Visible = True
            Form1.CSA_Color_Txt.Visible = True
        Else
            Form1.CSA_Color.Visible = False
            Form1.CSA_Color_Txt.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Order matters here: the preview form is shown and events are pumped before the timer is
    ''' stopped, the preview buttons are disabled and the preview config is set up and waited on.
    ''' </summary>
    Public Sub Set_Preview_Initial_Tasks()
        Generate_Preview.Show()
        Common.DoEvents()
        Form1.Timer1.Enabled = False
        Disable_Previews()
        Set_Preview_Config()
        Wait_For_Config_to_Be_Loaded()
        Wait_For_Preview_to_Appear(Form1, Nothing)
    End Sub
    Public Sub Wait_For_Preview_to_Be_Closed(sender As Object, e As EventArgs)
        ' The preview is treated as closed once the marker file at DataDir plus Preview_On no
        ' longer exists. Only then are the buttons re-enabled, the timer stopped and the saved
        ' config restored.
        If Not My.Computer.FileSystem.FileExists(SQL_Cls.DataDir & Non_SQL.Preview_On) Then
            Enable_Previews()
            Form1.Timer1.Enabled = False
            Restore_Original_Config()
        End If
    End Sub

    Public Sub Disable_Previews()
        Form1.Label_Preview.Enabled = False
        Form1.PRN_Preview_Button.Enabled = False
    End Sub

    Public Sub Enable_Previews()
        Form1.Label_Preview.Enabled = True
        Form1.PRN_Preview_Button.Enabled = True
    End Sub

    ''' <summary>
    ''' Builds a sample layout made of a "P" header line, a patient line, a "T STD" section line and
    ''' one "M" line per sample med, each ending in CRLF. The patient line ends with the config
    ''' chosen in Config_List, so the preview uses that config.
    ''' </summary>
    Public Sub Label_Preview_Click(sender As Object, e As EventArgs)


        Set_Preview_Initial_Tasks()
        Dim LayoutString = "P" & vbCrLf
        Dim mySize As String
        ' The size field in the patient line depends on both options: Label_32 with compression
        ' gives 16 and without gives 8; otherwise compression gives 14 and without gives 7.
        If Form1.Label_32.Checked Then
            If Form1.Compress_Button_Yes.Checked Then
                mySize = "16"
            Else
                mySize = "8"
            End If
        Else
            If Form1.Compress_Button_Yes.Checked Then
                mySize = "14"
            Else
                mySize = "7"
            End If
        End If
        LayoutString &= "FID_12345,BLOW,JOE,,1990/11/16,111 STREET RD.,,THATCITY,CA,12345,,2017-05-08," & mySize & ",EN,,Preview Facility,,,,M,,,,Morning,Noon,Evening,BedTime,," & Form1.Config_List.Text & "," & vbCrLf

        LayoutString &= "T STD" & vbCrLf

        ' The compressed and uncompressed sample sets differ in their record identifiers and in
        ' some field values, for example the semicolon-separated dose field of the second med.
        If Form1.Compress_Button_Yes.Checked Then
            LayoutString &= "M12345678,MINOCYCLINE 100MG,CAP,WHITE/GREEN CAP,14,Take 1 capsule by mouth twice a day. ,DR. MCCARTHY,1.5;0;0;1.0,00115701813,0,1,Global,,,,,,,,,,,,,,28,,,,,,,,,,," & vbCrLf
            LayoutString &= "M12958793,HYDROXYZINE HCL 25MG,TAB,BLUE ROUND M/H25,70,Take 2 tablets by mouth 3 times a day And 4 tablets by mouth at bedTime. ,DR. Jones,2.0;0;0;4.0,00378258701,0,1,Mylan,,,,,,,,,,,,,,28,,,,,,,,,,," & vbCrLf
            LayoutString &= "M38257873,PROPRANOLOL 20MG,TAB,BLUE ROUND P/20,14,Take 1 tablet by mouth twice a day.,DR. Jones,1.0;0;0;1.0,23155011110,0,1,Heritage,,,,,,,,,,,,,,28,,,,,,,,,,," & vbCrLf
            LayoutString &= "M92390872,PRILOSEC OTC 20MG,TAB,SALMON OBLONG,7,Take 1 tablet by mouth daily. ,DR. FORMERLY,1.0;0;0;0,37000035906,0,1,,,,,,,,,,,,,,,28,,,,,,,,,,omeprazole," & vbCrLf
            LayoutString &= "M23987234,FLUVOXAMINE 50MG,TAB,TAN FOOTBALL 12 25,7,Take 1 Tablet by mouth at bedTime.,DR. Jones,0;0;0;1.0,62559015901,0,1,,,,,,,,,,,,,,,28,,,,,,,,,,," & vbCrLf
        Else
            LayoutString &= "M21098729,MINOCYCLINE 100MG,CAP,WHITE/GREEN CAP,14,Take 1 capsule by mouth twice a day. ,DR. MCCARTHY,1.5;0;0;1.0,00115701813,0,1,Global,,,,,,,,,,,,,,28,,,,,,,,,,," & vbCrLf
            LayoutString &= "M12349438,HYDROXYZINE HCL 25MG,TAB,BLUE ROUND M/H25,70,Take 2 tablets by mouth 3 times a day And 4 tablets by mouth at bedTime. ,DR. Jones,2.0;2.0;2.0;4.0,00378258701,0,1,Mylan,,,,,,,,,,,,,,28,,,,,,,,,,," & vbCrLf
            LayoutString &= "M23402098,PROPRANOLOL 20MG,TAB,BLUE ROUND P/20,14,Take 1 tablet by mouth twice a day.,DR. ,1.0;0;0;1.0,23155011110,0,1,Heritage,,,,,,,,,,,,,,28,,,,,,,,,,," & vbCrLf
            LayoutString &= "M09847923,PRILOSEC OTC 20MG,TAB,SALMON OBLONG,7,Take 1 tablet by mouth daily. ,DR. FORMERLY,1.0;0;0;0,37000035906,0,1,,,,,,,,,,,,,,,28,,,,,,,,,,omeprazole," & vbCrLf
            LayoutString &= "M54987529,FLUVOXAMINE 50MG,TAB,TAN FOOTBALL 12 25,7,Take 1 Tablet by mouth at bedTime.,DR. Jones,0;0;0;1.0,62559015901,0,1,,,,,,,,,,,,,,,28,,,,,,,,,,," & vbCrLf
        End If
        ' The file is written only after the setup and wait calls above return. TrimEnd removes
        ' the final CRLF before the text is encrypted, and the writer is closed so the file is
        ' complete before anything reads it.
        Dim objWriter As New System.IO.StreamWriter(SQL_Cls.DataDir & Non_SQL.CfgPreview)
        objWriter.Write(Cmn_NonSQL.AES_Encrypt(LayoutString.TrimEnd(vbCrLf.ToCharArray())))
        objWriter.Close()
        objWriter.Dispose()


    End Sub

    ''' <summary>
    ''' Same procedure as the label preview, but with a fixed size of 7, a "T PRN" section line and
    ''' a single sample med line.
    ''' </summary>
    Public Sub PRN_Preview_Click(sender As Object, e As EventArgs)
        Set_Preview_Initial_Tasks()
        Dim LayoutString = "P" & vbCrLf
        LayoutString &= "FID_12345,BLOW,JOE,,1990/11/16,111 STREET RD.,,THATCITY,CA,12345,,2019-05-08,7,EN,,Preview Facility,,,,M,,,,Morning,Noon,Evening,BedTime,," & Form1.Config_List.Text & "," & vbCrLf

        LayoutString &= "T PRN" & vbCrLf

        LayoutString &= "M2359802398,TYLENOL W/CODEINE TABS NO 3MG,TAB,RED&comma ROUND,28,Take As Needed,,PRN1,551541908,0,1,,,214798237-2,2012/04,,,,,,,,,,,28,,,,,,Morning,Noon,Evening,Bedtime,Acetaminophen & Codeine," & vbCrLf
        Dim objWriter As New System.IO.StreamWriter(SQL_Cls.DataDir & Non_SQL.CfgPreview)
        objWriter.Write(Cmn_NonSQL.AES_Encrypt(LayoutString.TrimEnd(vbCrLf.ToCharArray())))

        objWriter.Close()
        objWriter.Dispose()

    End Sub
    ''' <summary>
    ''' The blister preview writes exactly the same layout as the label preview.
    ''' </summary>
    Public Sub Blister_Preview_Click(sender As Object, e As EventArgs)
        Label_Preview_Click(sender, e)
    End Sub


End Module
