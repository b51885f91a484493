' Handles leaving the configuration screen and inserting placeholder tokens into the header and
' footer text grids. The cancel handler checks for pending configuration changes and, depending on
' the user's answer, saves and drops the copied configuration, restores the copy, or keeps the
' form open. A mouse down in a text grid stores the grid and row in the shared Cur_DG and Cur_Row.
' The placeholder menu handler reads those two values, so a grid must have been clicked before any
' menu item is used. The menu handler maps the clicked item's Name to a %TOKEN% string and appends
' it to the first cell of the stored row. A separate helper tests whether a control name appears
' in a list, ignoring case.
Partial Module Main_Module


#Region "Variables"

#End Region
#Region "Button Click Procedures"
    ''' <summary>
    ''' Prompts only when Save_Cfg_Cmds holds entries and the form's OK button is enabled; in every
    ''' other case the copied configuration is restored and the form closes without asking. The
    ''' count is read only after Validate_Change_In_Config has run.
    ''' </summary>
    Public Sub Cancel_Button_Click(sender As Object, e As EventArgs)
        Validate_Change_In_Config()
        If Save_Cfg_Cmds.Count > 0 And Form1.OK_Button.Enabled Then
            Dim msgboxanswer As MsgBoxResult
            ' Yes saves, then deletes the copy before closing. No restores the copy and closes,
            ' discarding the edits. Cancel leaves the form open with nothing changed.
            msgboxanswer = MsgBox("Configuration has changed.  " &
                                  "Save changes before leaving ?", MsgBoxStyle.YesNoCancel)
            Select Case msgboxanswer
                Case MsgBoxResult.Yes
                    Save_Config()
                    Delete_Copy_Config()
                    Form1.Close()
                Case MsgBoxResult.No
                    Restore_Copied_Config()
                    Form1.Close()
                Case MsgBoxResult.Cancel
                    '------------------
                    ' do nothing
                    '------------------
            End Select
        Else
            ' With no pending commands, or with OK disabled, leaving is treated like answering No:
            ' the copied configuration is restored before closing.
            Restore_Copied_Config()
            Form1.Close()
        End If
    End Sub
#End Region
#Region "Meta data menus"
    ''' <summary>
    ''' CellMouseDown of the header and footer text grids: remembers the grid and row that
    ''' Add_Meta_Data writes into, and opens the placeholder menu on a right click.
    ''' </summary>
    Public Sub Report_Text_MouseClick(sender As Object, e As DataGridViewCellMouseEventArgs)
        ' A negative row index means the column header was clicked. Exiting here keeps the grid
        ' and row from the last real cell click as the insert target.
        If e.RowIndex < 0 Then Exit Sub
        ' Set on any mouse button, so a left click also moves the target row for later menu use,
        ' not only a right click.
        Cur_DG = sender
        Cur_Row = e.RowIndex
        ' Cursor.Position is in screen coordinates, which is what ContextMenuStrip.Show expects,
        ' so the menu opens at the pointer.
        If e.Button = MouseButtons.Right Then Form1.ContextMenu_MetaData.Show(Cursor.Position)
    End Sub

    ''' <summary>
    ''' Menu handler for every placeholder item. It relies on Cur_DG and Cur_Row having been set by
    ''' Report_Text_MouseClick, and always writes into column 0 of that row.
    ''' </summary>
    Public Sub Add_Meta_Data(sender As Object, e As EventArgs)

        ' Commits any text still being edited in the cell, so the token is appended after what the
        ' user typed and is not lost when the edit ends.
        Cur_DG.EndEdit()
        ' sender is an Object, so Name is read late-bound; the match is on the menu item's Name
        ' property, not its caption. A name with no Case adds nothing, but the grid is still
        ' refreshed and refocused below.
        Select Case sender.name
            Case "FIRSTNAMEToolStripMenuItem"
                ' When the target is the grid's last row, a new row is added first so a blank row
                ' stays below the one being written. For example, with RowCount 3 and Cur_Row 2,
                ' the grid grows to 4 rows and the token still goes into row 2.
                If Cur_Row = Cur_DG.RowCount - 1 Then
                    Cur_DG.Rows.Add()
                End If
                ' String concatenation treats an empty (Nothing) cell value as an empty string. A
                ' blank cell becomes "%FIRSTNAME%", and "Dear " becomes "Dear %FIRSTNAME%". Every
                ' Case below follows this same add-row-then-append pattern, with only the token
                ' differing.
                Cur_DG.Rows(Cur_Row).Cells(0).Value &= "%FIRSTNAME%"
            Case "LastNameToolStripMenuItem"
                If Cur_Row = Cur_DG.RowCount - 1 Then
                    Cur_DG.Rows.Add()
                End If
                Cur_DG.Rows(Cur_Row).Cells(0).Value &= "%LASTNAME%"
            Case "FileNoToolStripMenuItem"
                If Cur_Row = Cur_DG.RowCount - 1 Then
                    Cur_DG.Rows.Add()
                End If
                Cur_DG.Rows(Cur_Row).Cells(0).Value &= "%FILENO%"
            Case "BirthDateToolStripMenuItem"
                If Cur_Row = Cur_DG.RowCount - 1 Then
                    Cur_DG.Rows.Add()
                End If
                Cur_DG.Rows(Cur_Row).Cells(0).Value &= "%BIRTHDATE%"
            Case "BirthNameToolStripMenuItem"
                If Cur_Row = Cur_DG.RowCount - 1 Then
                    Cur_DG.Rows.Add()
                End If
                Cur_DG.Rows(Cur_Row).Cells(0).Value &= "%BIRTHNAME%"
            Case "AddressToolStripMenuItem" 'Patient address
                If Cur_Row = Cur_DG.RowCount - 1 Then
                    Cur_DG.Rows.Add()
                End If
                Cur_DG.Rows(Cur_Row).Cells(0).Value &= "%ADDRESS1%"
            Case "Address2ToolStripMenuItem" 'Patient address
                If Cur_Row = Cur_DG.RowCount - 1 Then
                    Cur_DG.Rows.Add()
                End If
                Cur_DG.Rows(Cur_Row).Cells(0).Value &= "%ADDRESS2%"
            Case "CityToolStripMenuItem"
                If Cur_Row = Cur_DG.RowCount - 1 Then
                    Cur_DG.Rows.Add()
                End If
                Cur_DG.Rows(Cur_Row).Cells(0).Value &= "%CITY%"
            Case "StateToolStripMenuItem"
                If Cur_Row = Cur_DG.RowCount - 1 Then
                    Cur_DG.Rows.Add()
                End If
                Cur_DG.Rows(Cur_Row).Cells(0).Value &= "%STATE%"
            Case "ZipToolStripMenuItem"
                If Cur_Row = Cur_DG.RowCount - 1 Then
                    Cur_DG.Rows.Add()
                End If
                Cur_DG.Rows(Cur_Row).Cells(0).Value &= "%ZIP%"
            Case "PhoneToolStripMenuItem" 'Patient Phone
                If Cur_Row = Cur_DG.RowCount - 1 Then
                    Cur_DG.Rows.Add()
                End If
                Cur_DG.Rows(Cur_Row).Cells(0).Value &= "%PATIENTPHONE%"
            Case "LanguageToolStripMenuItem"
                If Cur_Row = Cur_DG.RowCount - 1 Then
                    Cur_DG.Rows.Add()
                End If
                Cur_DG.Rows(Cur_Row).Cells(0).Value &= "%LANGUAGE%"
            Case "LocationToolStripMenuItem"
                If Cur_Row = Cur_DG.RowCount - 1 Then
                    Cur_DG.Rows.Add()
                End If
                Cur_DG.Rows(Cur_Row).Cells(0).Value &= "%LOCATION%"
            Case "FacilityToolStripMenuItem"
                If Cur_Row = Cur_DG.RowCount - 1 Then
                    Cur_DG.Rows.Add()
                End If
                Cur_DG.Rows(Cur_Row).Cells(0).Value &= "%FACILITY%"
            Case "AllergiesToolStripMenuItem"
                If Cur_Row = Cur_DG.RowCount - 1 Then
                    Cur_DG.Rows.Add()
                End If
                Cur_DG.Rows(Cur_Row).Cells(0).Value &= "%ALLERGIES%"
            Case "DiagnosisToolStripMenuItem"
                If Cur_Row = Cur_DG.RowCount - 1 Then
                    Cur_DG.Rows.Add()
                End If
                Cur_DG.Rows(Cur_Row).Cells(0).Value &= "%DIAGNOSIS%"
            Case "GenderToolStripMenuItem"
                If Cur_Row = Cur_DG.RowCount - 1 Then
                    Cur_DG.Rows.Add()
                End If
                Cur_DG.Rows(Cur_Row).Cells(0).Value &= "%GENDER%"
            Case "OtherInfoToolStripMenuItem"
                If Cur_Row = Cur_DG.RowCount - 1 Then
                    Cur_DG.Rows.Add()
                End If
                Cur_DG.Rows(Cur_Row).Cells(0).Value &= "%PATIENT_OTHER%"
            Case "CommentsToolStripMenuItem"
                If Cur_Row = Cur_DG.RowCount - 1 Then
                    Cur_DG.Rows.Add()
                End If
                Cur_DG.Rows(Cur_Row).Cells(0).Value &= "%PATIENT_COMMENTS%"
            ' Tokens from here to DrZip carry a PATIENT_DR_ prefix, or PATIENT_DOCTOR for the full
            ' name, so the text grids can refer to the patient's doctor separately from the
            ' patient's own fields.
            Case "DrFullNameToolStripMenuItem"
                If Cur_Row = Cur_DG.RowCount - 1 Then
                    Cur_DG.Rows.Add()
                End If
                Cur_DG.Rows(Cur_Row).Cells(0).Value &= "%PATIENT_DOCTOR%"
            Case "DoctorFirstNameToolStripMenuItem"
                If Cur_Row = Cur_DG.RowCount - 1 Then
                    Cur_DG.Rows.Add()
                End If
                Cur_DG.Rows(Cur_Row).Cells(0).Value &= "%PATIENT_DR_FN%"
            Case "DoctorFirstNameToolStripMenuItem"
                If Cur_Row = Cur_DG.RowCount - 1 Then
                    Cur_DG.Rows.Add()
                End If
                Cur_DG.Rows(Cur_Row).Cells(0).Value &= "%PATIENT_DR_FN%"
            Case "DoctorFirstNameToolStripMenuItem"
                If Cur_Row = Cur_DG.RowCount - 1 Then
                    Cur_DG.Rows.Add()
                End If
                Cur_DG.Rows(Cur_Row).Cells(0).Value &= "%PATIENT_DR_FN%"
            Case "DoctorLastNameToolStripMenuItem"
                If Cur_Row = Cur_DG.RowCount - 1 Then
                    Cur_DG.Rows.Add()
                End If
                Cur_DG.Rows(Cur_Row).Cells(0).Value &= "%PATIENT_DR_LN%"
            Case "DoctorAddressToolStripMenuItem"
                If Cur_Row = Cur_DG.RowCount - 1 Then
                    Cur_DG.Rows.Add()
                End If
                Cur_DG.Rows(Cur_Row).Cells(0).Value &= "%PATIENT_DR_ADR1%"
            Case "DoctorAddress2ToolStripMenuItem"
                If Cur_Row = Cur_DG.RowCount - 1 Then
                    Cur_DG.Rows.Add()
                End If
                Cur_DG.Rows(Cur_Row).Cells(0).Value &= "%PATIENT_DR_ADR2%"

            Case "DoctorCityToolStripMenuItem"

                If Cur_Row = Cur_DG.RowCount - 1 Then
                    Cur_DG.Rows.Add()
                End If
                Cur_DG.Rows(Cur_Row).Cells(0).Value &= "%PATIENT_DR_CITY%"

            Case "DrPhoneToolStripMenuItem"
                If Cur_Row = Cur_DG.RowCount - 1 Then
                    Cur_DG.Rows.Add()
                End If
                Cur_DG.Rows(Cur_Row).Cells(0).Value &= "%PATIENT_DR_PHONE%"
            Case "DrStateToolStripMenuItem"
                If Cur_Row = Cur_DG.RowCount - 1 Then
                    Cur_DG.Rows.Add()
                End If
                Cur_DG.Rows(Cur_Row).Cells(0).Value &= "%PATIENT_DR_STATE%"
            Case "DrZipToolStripMenuItem"
                If Cur_Row = Cur_DG.RowCount - 1 Then
                    Cur_DG.Rows.Add()
                End If
                Cur_DG.Rows(Cur_Row).Cells(0).Value &= "%PATIENT_DR_ZIP%"

            ' Menu names ending in 1 repeat the patient address item names but insert PHARM_
            ' tokens. The numbered Name, not the caption, decides which token is used.
            Case "AddressToolStripMenuItem1"
                If Cur_Row = Cur_DG.RowCount - 1 Then
                    Cur_DG.Rows.Add()
                End If
                Cur_DG.Rows(Cur_Row).Cells(0).Value &= "%PHARM_ADR1%"

            Case "Adress2ToolStripMenuItem"
                If Cur_Row = Cur_DG.RowCount - 1 Then
                    Cur_DG.Rows.Add()
                End If
                Cur_DG.Rows(Cur_Row).Cells(0).Value &= "%PHARM_ADR2%"

            Case "CityToolStripMenuItem1"
                If Cur_Row = Cur_DG.RowCount - 1 Then
                    Cur_DG.Rows.Add()
                End If
                Cur_DG.Rows(Cur_Row).Cells(0).Value &= "%PHARM_CITY%"
            Case "StateToolStripMenuItem1"
                If Cur_Row = Cur_DG.RowCount - 1 Then
                    Cur_DG.Rows.Add()
                End If
                Cur_DG.Rows(Cur_Row).Cells(0).Value &= "%PHARM_STATE%"
            Case "ZipToolStripMenuItem1"
                If Cur_Row = Cur_DG.RowCount - 1 Then
                    Cur_DG.Rows.Add()
                End If
                Cur_DG.Rows(Cur_Row).Cells(0).Value &= "%PHARM_ZIP%"
            Case "PhoneToolStripMenuItem1"
                If Cur_Row = Cur_DG.RowCount - 1 Then
                    Cur_DG.Rows.Add()
                End If
                Cur_DG.Rows(Cur_Row).Cells(0).Value &= "%PHARM_PHONE%"
            Case "FaxToolStripMenuItem"
                If Cur_Row = Cur_DG.RowCount - 1 Then
                    Cur_DG.Rows.Add()
                End If
                Cur_DG.Rows(Cur_Row).Cells(0).Value &= "%PHARM_FAX%"
            Case "PharmacistToolStripMenuItem"
                If Cur_Row = Cur_DG.RowCount - 1 Then
                    Cur_DG.Rows.Add()
                End If
                Cur_DG.Rows(Cur_Row).Cells(0).Value &= "%PHARMACIST%"
            Case "PharmNameToolStripMenuItem"
                If Cur_Row = Cur_DG.RowCount - 1 Then
                    Cur_DG.Rows.Add()
                End If
                Cur_DG.Rows(Cur_Row).Cells(0).Value &= "%PHARM_NAME%"
            Case "PharmacyDEAToolStripMenuItem"
                If Cur_Row = Cur_DG.RowCount - 1 Then
                    Cur_DG.Rows.Add()
                End If
                Cur_DG.Rows(Cur_Row).Cells(0).Value &= "%PHARM_DEA%"
            ' Tokens from here to FillDate, and the time and pack expiry tokens below, insert
            ' values about the pack and its schedule rather than about a person.
            Case "NbDaysToolStripMenuItem"
                If Cur_Row = Cur_DG.RowCount - 1 Then
                    Cur_DG.Rows.Add()
                End If
                Cur_DG.Rows(Cur_Row).Cells(0).Value &= "%NBDAYS%"
            Case "StartDateToolStripMenuItem"
                If Cur_Row = Cur_DG.RowCount - 1 Then
                    Cur_DG.Rows.Add()
                End If
                Cur_DG.Rows(Cur_Row).Cells(0).Value &= "%START_DATE%"
            Case "FillDateToolStripMenuItem"
                If Cur_Row = Cur_DG.RowCount - 1 Then
                    Cur_DG.Rows.Add()
                End If
                Cur_DG.Rows(Cur_Row).Cells(0).Value &= "%FILL_DATE%"
                '-----------------
                '  HOAs
                '------------------
            Case "AMHOAToolStripMenuItem"
                If Cur_Row = Cur_DG.RowCount - 1 Then
                    Cur_DG.Rows.Add()
                End If
                Cur_DG.Rows(Cur_Row).Cells(0).Value &= "%AM_TIME%"
            Case "NoonHOAToolStripMenuItem"
                If Cur_Row = Cur_DG.RowCount - 1 Then
                    Cur_DG.Rows.Add()
                End If
                Cur_DG.Rows(Cur_Row).Cells(0).Value &= "%PM_TIME%"
            Case "EveningHOAToolStripMenuItem"
                If Cur_Row = Cur_DG.RowCount - 1 Then
                    Cur_DG.Rows.Add()
                End If
                Cur_DG.Rows(Cur_Row).Cells(0).Value &= "%SP_TIME%"
            Case "BedTimeHOAToolStripMenuItem"
                If Cur_Row = Cur_DG.RowCount - 1 Then
                    Cur_DG.Rows.Add()
                End If
                Cur_DG.Rows(Cur_Row).Cells(0).Value &= "%HS_TIME%"
            Case "PackExpiryToolStripMenuItem"
                If Cur_Row = Cur_DG.RowCount - 1 Then
                    Cur_DG.Rows.Add()
                End If
                Cur_DG.Rows(Cur_Row).Cells(0).Value &= "%PACK_EXPIRY%"
        End Select ' end of case
        ' Repaints so the appended token shows at once, before focus returns to the cell.
        Cur_DG.Refresh()
        ' Puts the caret back in the edited cell. BeginEdit(False) starts editing without
        ' selecting the whole text. Any exception from moving the current cell or starting the
        ' edit is swallowed, and the token is kept either way.
        Try
            Cur_DG.CurrentCell = Cur_DG.Rows(Cur_Row).Cells(0)
            Cur_DG.BeginEdit(False)
        Catch ex As Exception

        End Try
    End Sub
#End Region


    ''' <summary>
    ''' Case-insensitive membership test of a control name against a list. It returns False for an
    ''' empty list. ToUpper is called on the name and on each entry, so none of them may be Nothing.
    ''' </summary>
    Public Function In_Ignore_List(Ctrl_Name As String, Ignore_List As List(Of String)) As Boolean

        ' Linear scan that stops at the first match. For example, "txtNotes" matches an entry
        ' "TXTNOTES" because both sides are upper-cased before comparing.
        For I = 0 To Ignore_List.Count - 1
            If Ctrl_Name.ToUpper = Ignore_List(I).ToUpper Then
                Return True
            End If
        Next
        ' Reached only when no entry matched, including when the list is empty.
        Return False
    End Function
End Module
