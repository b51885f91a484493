' Lets the user pick patients, patient fields and medication fields, then exports the matching
' database rows to a delimited text file. On load the three pick grids are filled from the main
' window's patient grid and from the column layout of a patient-info form. Each grid has a leading
' check cell that the click handlers flip and mirror into row selection. Set_Buttons runs after
' every change, so OK is enabled only when a patient and a field are checked. Checked patient
' field names also feed Sort_Seq, whose choice becomes the query's ORDER BY. OK_Button_Click
' builds one SQL query from the checked rows, writes the result to a timestamped file and reports
' progress and outcome on Export_B.
Imports Common.SQL_Cls

Public Class Custom_Export

    ''' <summary>
    ''' Sets a Cancel dialog result before closing, so a caller that showed this form modally can
    ''' tell it was dismissed.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds the three pick lists and resets the sort list and delimiter. Every row starts
    ''' unchecked, with its visible header text in cell 1 and its data property name in cell 2.
    ''' OK_Button_Click later uses cell 2 as the database column name.
    ''' </summary>
    Private Sub Custom_Export_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Common.Get_App_Icon(False)
        Patient_Fields.Rows.Clear()
        ' Each column of the main patient grid becomes a patient field, except the one headed "Add
        ' Info".
        For cols = 0 To Main.DataGridView2.ColumnCount - 1
            If Main.DataGridView2.Columns(cols).HeaderText <> "Add Info" Then
                Patient_Fields.Rows.Add(False, Main.DataGridView2.Columns(cols).HeaderText, Main.DataGridView2.Columns(cols).DataPropertyName)
            End If
        Next
        ' The medication columns are read from the patient-info form's grid, so an instance is
        ' created here if the shared one is absent or disposed.
        If PatientInfo Is Nothing OrElse PatientInfo.IsDisposed = True Then
            PatientInfo = New PatientInfo_Form
        End If
        Med_Fields.Rows.Clear()
        For c = 0 To PatientInfo.Med_GridView.Columns.Count - 1
            ' Icon columns, batch and expiry columns, and columns with a blank data property name
            ' are left out of the medication field list.
            If PatientInfo.Med_GridView.Columns(c).Name.StartsWith("ICON") = False And
               PatientInfo.Med_GridView.Columns(c).DataPropertyName.ToUpper <> "BATCH" And
               PatientInfo.Med_GridView.Columns(c).DataPropertyName.ToUpper <> "EXPIRY" Then
                Dim S = PatientInfo.Med_GridView.Columns(c).DataPropertyName
                Dim T = PatientInfo.Med_GridView.Columns(c).HeaderText
                If PatientInfo.Med_GridView.Columns(c).DataPropertyName.Trim.Length > 0 Then
                    Med_Fields.Rows.Add(False, PatientInfo.Med_GridView.Columns(c).HeaderText, PatientInfo.Med_GridView.Columns(c).DataPropertyName)
                End If
            End If
        Next
        ' The shared form reference is disposed and cleared whether or not it was created above,
        ' so later code that needs it must create a new one.
        PatientInfo.Dispose()
        PatientInfo = Nothing
        ' The sort list starts with a "No Sort" entry. That text matches no field row, so choosing
        ' it adds no ORDER BY to the export query.
        Sort_Seq.Items.Clear()
        Sort_Seq.Items.Add("No Sort")
        Sort_Seq.SelectedIndex = 0
        PAtient_List.Rows.Clear()
        ' Adds one row per patient in the main grid: check cell, last name, first name, birth
        ' date, facility id and IDNO. The export query reads IDNO from cell 5.
        For rows = 0 To Main.DataGridView2.Rows.Count - 1
            PAtient_List.Rows.Add(False, Main.DataGridView2.Rows(rows).Cells("LASTNAME").Value.ToString,
                                         Main.DataGridView2.Rows(rows).Cells("FIRSTNAME").Value.ToString,
                                         Main.DataGridView2.Rows(rows).Cells("BIRTHDATE").Value.ToString,
                                         Main.DataGridView2.Rows(rows).Cells("FACILITY_ID").Value.ToString,
                                         Main.DataGridView2.Rows(rows).Cells("IDNO").Value.ToString)
        Next
        Set_Buttons()
        ' Index 0 selects the first delimiter option, which OK_Button_Click maps to the pipe
        ' character.
        CB_Delimiter.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Toggles the clicked patient's check cell, then resyncs every row's selection to its check
    ''' cell so the highlighted rows match the checked ones.
    ''' </summary>
    Private Sub Patient_List_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles PAtient_List.CellClick
        Dim row As Integer
        Reset_Auto_Logoff_Timer()
        If e.ColumnIndex >= 0 And e.RowIndex >= 0 Then
            ' The check cell starts as False, which does not equal 1, so the first click sets it
            ' to 1. Later clicks alternate it between 0 and 1.
            If PAtient_List.Rows(e.RowIndex).Cells(0).Value = 1 Then
                PAtient_List.Rows(e.RowIndex).Cells(0).Value = 0
            Else
                PAtient_List.Rows(e.RowIndex).Cells(0).Value = 1
            End If
            ' The click itself may change the grid's selection, so every row is reset from its own
            ' check cell afterwards.
            For row = 0 To PAtient_List.Rows.Count - 1
                If PAtient_List.Rows(row).Cells(0).Value = 0 Then
                    PAtient_List.Rows(row).Selected = False
                Else
                    PAtient_List.Rows(row).Selected = True
                End If
            Next
            PAtient_List.Refresh()
        End If
        Set_Buttons()
    End Sub

    ''' <summary>
    ''' Treats header clicks as sorting and body clicks as check toggles, then keeps Sort_Seq in
    ''' step with which patient fields are checked.
    ''' </summary>
    Private Sub Patient_Field_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles Patient_Fields.CellClick
        Dim row As Integer
        Reset_Auto_Logoff_Timer()
        ' A header click on one of the first six columns sorts the grid. Clicking the already
        ' sorted column flips its direction, while a different column, or an unsorted grid, starts
        ' descending. For example, clicking an ascending column gives descending, and clicking it
        ' again gives ascending.
        If e.RowIndex = -1 And e.ColumnIndex > -1 Then
            If e.ColumnIndex < 6 Then
                Dim direction As System.ComponentModel.ListSortDirection
                If Patient_Fields.SortOrder <> SortOrder.None Then
                    If Patient_Fields.SortedColumn.Index = e.ColumnIndex Then
                        If Patient_Fields.SortOrder = SortOrder.Ascending Then
                            direction = System.ComponentModel.ListSortDirection.Descending
                        Else
                            direction = System.ComponentModel.ListSortDirection.Ascending
                        End If
                    Else
                        direction = System.ComponentModel.ListSortDirection.Descending
                    End If
                    ' Existing glyphs are cleared first; Sort then marks only the chosen column.
                    For col = 0 To Patient_Fields.Columns.Count - 1
                        Patient_Fields.Columns(col).HeaderCell.SortGlyphDirection = SortOrder.None
                    Next
                Else
                    direction = System.ComponentModel.ListSortDirection.Descending
                End If
                Patient_Fields.Sort(Patient_Fields.Columns(e.ColumnIndex), direction)
            End If
        ElseIf e.ColumnIndex >= 0 Then
            If Patient_Fields.Rows(e.RowIndex).Cells(0).Value = 1 Then
                Patient_Fields.Rows(e.RowIndex).Cells(0).Value = 0
            Else
                Patient_Fields.Rows(e.RowIndex).Cells(0).Value = 1
            End If
            For row = 0 To Patient_Fields.Rows.Count - 1
                If Patient_Fields.Rows(row).Cells(0).Value = 0 Then
                    Patient_Fields.Rows(row).Selected = False
                Else
                    Patient_Fields.Rows(row).Selected = True
                End If
            Next
            Patient_Fields.Refresh()
        End If
        ' Only body clicks update the sort list. A field whose header text is already listed is
        ' removed if it is now unchecked, and an unlisted field is appended if it is now checked.
        ' Checking a field adds its header text; unchecking it removes that text again.
        If e.RowIndex >= 0 Then
            Dim Sort_Found As Boolean = False
            For seq = 0 To Sort_Seq.Items.Count - 1
                If Sort_Seq.Items.Item(seq) = Patient_Fields.Rows(e.RowIndex).Cells(1).Value Then
                    Sort_Found = True
                    If Patient_Fields.Rows(e.RowIndex).Cells(0).Value = 0 Then
                        Sort_Seq.Items.RemoveAt(seq)
                        Exit For
                    End If
                End If
            Next
            If Sort_Found = False And Patient_Fields.Rows(e.RowIndex).Cells(0).Value = 1 Then
                Sort_Seq.Items.Add(Patient_Fields.Rows(e.RowIndex).Cells(1).Value)
            End If
            ' If the selected entry was just removed, the first remaining entry is selected again.
            If Sort_Seq.SelectedIndex = -1 And Sort_Seq.Items.Count > 0 Then
                Sort_Seq.SelectedIndex = 0
            End If
        End If
        Set_Buttons()
    End Sub

    ''' <summary>
    ''' Sorts and toggles exactly as the patient field grid does, but never touches Sort_Seq, so the
    ''' export can only be ordered by a patient column.
    ''' </summary>
    Private Sub Med_Field_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles Med_Fields.CellClick
        Dim row As Integer
        Reset_Auto_Logoff_Timer()
        If e.RowIndex = -1 And e.ColumnIndex > -1 Then
            If e.ColumnIndex < 6 Then
                Dim direction As System.ComponentModel.ListSortDirection
                If Med_Fields.SortOrder <> SortOrder.None Then
                    If Med_Fields.SortedColumn.Index = e.ColumnIndex Then
                        If Med_Fields.SortOrder = SortOrder.Ascending Then
                            direction = System.ComponentModel.ListSortDirection.Descending
                        Else
                            direction = System.ComponentModel.ListSortDirection.Ascending
                        End If
                    Else
                        direction = System.ComponentModel.ListSortDirection.Descending
                    End If
                    For col = 0 To Med_Fields.Columns.Count - 1
                        Med_Fields.Columns(col).HeaderCell.SortGlyphDirection = SortOrder.None
                    Next
                Else
                    direction = System.ComponentModel.ListSortDirection.Descending
                End If
                Med_Fields.Sort(Med_Fields.Columns(e.ColumnIndex), direction)
            End If
        ElseIf e.ColumnIndex >= 0 Then
            If Med_Fields.Rows(e.RowIndex).Cells(0).Value = 1 Then
                Med_Fields.Rows(e.RowIndex).Cells(0).Value = 0
            Else
                Med_Fields.Rows(e.RowIndex).Cells(0).Value = 1
            End If
            For row = 0 To Med_Fields.Rows.Count - 1
                If Med_Fields.Rows(row).Cells(0).Value = 0 Then
                    Med_Fields.Rows(row).Selected = False
                Else
                    Med_Fields.Rows(row).Selected = True
                End If
            Next
            Med_Fields.Refresh()
        End If
        Set_Buttons()
    End Sub

    ''' <summary>
    ''' Each loop stops at the first checked row, so the three counters are only ever 0 or 1 and act
    ''' as flags. OK is enabled when a patient is checked together with a patient or medication
    ''' field. OK_Button_Click then gets at least one IDNO and at least one column to select.
    ''' </summary>
    Sub Set_Buttons()
        Dim P_Selected As Integer = 0
        Dim F_Selected As Integer = 0
        Dim M_Selected As Integer = 0
        For r = 0 To PAtient_List.RowCount - 1
            If PAtient_List.Rows(r).Cells(0).Value = 1 Then
                P_Selected += 1
                Exit For
            End If
        Next
        For r = 0 To Patient_Fields.RowCount - 1
            If Patient_Fields.Rows(r).Cells(0).Value = 1 Then
                F_Selected += 1
                Exit For
            End If
        Next
        For r = 0 To Med_Fields.RowCount - 1
            If Med_Fields.Rows(r).Cells(0).Value = 1 Then
                M_Selected += 1
                Exit For
            End If
        Next
        If P_Selected > 0 And (F_Selected > 0 Or M_Selected > 0) Then
            OK_Button.Enabled = True
        Else
            OK_Button.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Unchecks and deselects every patient and resets the sort list to just "No Sort". For lists
    ''' over 100 rows a wait dialog covers the loop.
    ''' </summary>
    Private Sub Clear_Btn_Click(sender As Object, e As EventArgs) Handles Clear_Btn.Click
        Reset_Auto_Logoff_Timer()
        If PAtient_List.RowCount > 100 Then
            Wait_Dialog.Show()
        End If
        For row = 0 To PAtient_List.RowCount - 1
            If PAtient_List.Rows(row).Selected = True Then
                PAtient_List.Rows(row).Selected = False
            End If
            If PAtient_List.Rows(row).Cells(0).Value = 1 Then
                PAtient_List.Rows(row).Cells(0).Value = 0
            End If
        Next
        Sort_Seq.Items.Clear()
        Sort_Seq.Items.Add("No Sort")
        Sort_Seq.SelectedIndex = 0
        Set_Buttons()
        If PAtient_List.RowCount > 100 Then
            Wait_Dialog.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Checks and selects every patient row. The same over-100-rows test decides both showing and
    ''' hiding the wait dialog.
    ''' </summary>
    Private Sub SelectAll_Btn_Click(sender As Object, e As EventArgs) Handles SelectAll_Btn.Click
        Reset_Auto_Logoff_Timer()
        If PAtient_List.RowCount > 100 Then
            Wait_Dialog.Show()
        End If
        For row = 0 To PAtient_List.RowCount - 1
            If PAtient_List.Rows(row).Selected = False Then
                PAtient_List.Rows(row).Selected = True
            End If
            If PAtient_List.Rows(row).Cells(0).Value = 0 Then
                PAtient_List.Rows(row).Cells(0).Value = 1
            End If
        Next
        Set_Buttons()
        If PAtient_List.RowCount > 100 Then
            Wait_Dialog.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Checks and selects every patient field and appends each field's header text to Sort_Seq. It
    ''' then selects index 0, which is the "No Sort" entry.
    ''' </summary>
    Private Sub Sel_All_Patient_Fields_Click(sender As Object, e As EventArgs) Handles Sel_All_Patient_Fields.Click
        Reset_Auto_Logoff_Timer()
        If Patient_Fields.RowCount > 100 Then
            Wait_Dialog.Show()
        End If
        For row = 0 To Patient_Fields.RowCount - 1
            If Patient_Fields.Rows(row).Selected = False Then
                Patient_Fields.Rows(row).Selected = True
            End If
            If Patient_Fields.Rows(row).Cells(0).Value = 0 Then
                Patient_Fields.Rows(row).Cells(0).Value = 1
            End If
        Next
        For r = 0 To Patient_Fields.RowCount - 1
            Sort_Seq.Items.Add(Patient_Fields.Rows(r).Cells(1).Value)
        Next
        Sort_Seq.SelectedIndex = 0
        Set_Buttons()
        If Patient_Fields.RowCount > 100 Then
            Wait_Dialog.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Unchecks every patient field and resets Sort_Seq to just "No Sort", since no patient column
    ''' is left to sort by.
    ''' </summary>
    Private Sub Clr_Patient_Fields_Click(sender As Object, e As EventArgs) Handles Clr_Patient_Fields.Click
        Reset_Auto_Logoff_Timer()
        If Patient_Fields.RowCount > 100 Then
            Wait_Dialog.Show()
        End If
        For row = 0 To Patient_Fields.RowCount - 1
            If Patient_Fields.Rows(row).Selected = True Then
                Patient_Fields.Rows(row).Selected = False
            End If
            If Patient_Fields.Rows(row).Cells(0).Value = 1 Then
                Patient_Fields.Rows(row).Cells(0).Value = 0
            End If
        Next
        Sort_Seq.Items.Clear()
        Sort_Seq.Items.Add("No Sort")
        Sort_Seq.SelectedIndex = 0
        Set_Buttons()
        If Patient_Fields.RowCount > 100 Then
            Wait_Dialog.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Checks and selects every medication field. Sort_Seq is left alone because medication fields
    ''' are not offered for sorting.
    ''' </summary>
    Private Sub Sel_All_Med_Fields_Click(sender As Object, e As EventArgs) Handles Sel_All_Med_Fields.Click
        Reset_Auto_Logoff_Timer()
        If Med_Fields.RowCount > 100 Then
            Wait_Dialog.Show()
        End If
        For row = 0 To Med_Fields.RowCount - 1
            If Med_Fields.Rows(row).Selected = False Then
                Med_Fields.Rows(row).Selected = True
            End If
            If Med_Fields.Rows(row).Cells(0).Value = 0 Then
                Med_Fields.Rows(row).Cells(0).Value = 1
            End If
        Next
        Set_Buttons()
        If Med_Fields.RowCount > 100 Then
            Wait_Dialog.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Unchecks and deselects every medication field. The recomputed OK state disables the button
    ''' if no patient field is checked either.
    ''' </summary>
    Private Sub Clr_Med_Fields_Click(sender As Object, e As EventArgs) Handles Clr_Med_Fields.Click
        Reset_Auto_Logoff_Timer()
        If Med_Fields.RowCount > 100 Then
            Wait_Dialog.Show()
        End If
        For row = 0 To Med_Fields.RowCount - 1
            If Med_Fields.Rows(row).Selected = True Then
                Med_Fields.Rows(row).Selected = False
            End If
            If Med_Fields.Rows(row).Cells(0).Value = 1 Then
                Med_Fields.Rows(row).Cells(0).Value = 0
            End If
        Next
        Set_Buttons()
        If Med_Fields.RowCount > 100 Then
            Wait_Dialog.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Runs the export: choose a folder, build and run one query, write a header line and data
    ''' lines as delimited text, and report the result on Export_B. The connection wrapper is
    ''' disposed on every path, the cancel path included.
    ''' </summary>
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Dim Sql_Conn As New Global.Common.SQL_Cls.SQL_Connectors(1)
        Reset_Auto_Logoff_Timer()
        FolderBrowserDialog1.ShowNewFolderButton = True
        ' The folder dialog opens at DataDir. A chosen folder that does not exist is created, and
        ' a failure to create it only shows a message.
        FolderBrowserDialog1.SelectedPath = DataDir
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If Not My.Computer.FileSystem.DirectoryExists(FolderBrowserDialog1.SelectedPath) Then
                Try
                    My.Computer.FileSystem.CreateDirectory(FolderBrowserDialog1.SelectedPath)
                Catch ex As Exception
                    MsgBox("Error creating new directory")
                End Try
            End If
            ' The file name carries the current date and time, with dots between the time parts
            ' because colons are not allowed in Windows file names. The leading backslash lets the
            ' name be appended straight to the chosen folder path.
            Dim Export_File = "\CUSTOM_EXPORT_ZENTAZA_" & Format(Now, "yyyy-MM-dd HH.mm.ss").ToString & ".dat"
            Export_B.Backup_Dtl.Text = "File : " & Export_File
            Export_File = FolderBrowserDialog1.SelectedPath & Export_File
            Dim txt As System.Text.StringBuilder = New System.Text.StringBuilder
            ' Export_B is shown modelessly with its OK button disabled and both result labels
            ' hidden. DoEvents lets it paint before the query blocks the UI thread.
            Export_B.Show()
            Export_B.OK_Button.Enabled = False
            Export_B.Backup_Error.Visible = False
            Export_B.Backup_Success.Visible = False
            Export_B.ProgressBar1.Value = 0
            Export_B.Refresh()
            Common.DoEvents()
            Dim Delim_Chr As String
            Dim chr_Str As String
            ' The delimiter index picks the separator and a placeholder that replaces that
            ' separator inside values, so an embedded delimiter cannot split a field. For example,
            ' with the comma option the value "Smith, J" is written as "Smith%comma% J".
            Select Case CB_Delimiter.SelectedIndex
                Case 0
                    Delim_Chr = "|"
                    chr_Str = "%pipe%"
                Case 1
                    Delim_Chr = ","
                    chr_Str = "%comma%"
                Case 2
                    Delim_Chr = "^"
                    chr_Str = "%caret%"
                Case 3
                    Delim_Chr = "~"
                    chr_Str = "%tilde%"
                Case 4
                    Delim_Chr = Chr(9)
                    chr_Str = "%tab%"
            End Select
            Try
                ' If the connection does not open, no file is written and the export is reported
                ' as failed.
                If Common.OpenConnection2(Sql_Conn.Conn, Common.Manual_Interface_DataBase, True, True) Then
                    ' Joins the checked patients' IDNO values into an SQL IN list. With IDNOs 12
                    ' and 40 checked the text grows from "(" to "(12,40,". Dropping the last comma
                    ' and closing gives "(12,40)".
                    Dim P_IDNOS As String = "("
                    Dim Cnt As Integer = 0
                    ' Counts the selected rows, which the click and select-all handlers keep
                    ' matched to the checked rows.
                    Dim Pat_Cnt As Integer = PAtient_List.SelectedRows.Count
                    For rows = 0 To PAtient_List.Rows.Count - 1
                        If PAtient_List.Rows(rows).Cells(0).Value = 1 Then
                            P_IDNOS &= PAtient_List.Rows(rows).Cells(5).Value.ToString & ","
                        End If
                    Next
                    P_IDNOS = P_IDNOS.Substring(0, P_IDNOS.Length - 1)
                    P_IDNOS &= ")"
                    Try
                        Sql_Conn.Cmd.CommandText = "SELECT "
                        Dim P_cols As String = ""
                        Dim m_Cols As String = ""
                        Dim N_m_Cols As String = ""
                        ' Patient columns come out in a fixed order: the field headed last name,
                        ' then first name, then every other checked patient field in grid order.
                        ' The header match ignores case, and each column gets the T1 alias. The
                        ' trailing comma is kept for now so medication columns can follow
                        ' directly.
                        For col = 0 To Patient_Fields.RowCount - 1
                            If Patient_Fields.Rows(col).Cells(0).Value = 1 And Patient_Fields.Rows(col).Cells(1).Value.ToString.ToUpper = "LAST NAME" Then
                                P_cols &= "T1." & Patient_Fields.Rows(col).Cells(2).Value.ToString & ","
                            End If
                        Next
                        For col = 0 To Patient_Fields.RowCount - 1
                            If Patient_Fields.Rows(col).Cells(0).Value = 1 And Patient_Fields.Rows(col).Cells(1).Value.ToString.ToUpper = "FIRST NAME" Then
                                P_cols &= "T1." & Patient_Fields.Rows(col).Cells(2).Value.ToString & ","
                            End If
                        Next
                        For col = 0 To Patient_Fields.RowCount - 1
                            If Patient_Fields.Rows(col).Cells(0).Value = 1 And Patient_Fields.Rows(col).Cells(1).Value.ToString.ToUpper <> "LAST NAME" And Patient_Fields.Rows(col).Cells(1).Value.ToString.ToUpper <> "FIRST NAME" Then
                                P_cols &= "T1." & Patient_Fields.Rows(col).Cells(2).Value.ToString & ","
                            End If
                        Next
                        ' Each checked medication field adds a T2 column and a matching
                        ' empty-string literal. The literals fill the medication positions in the
                        ' UNION branch, so both branches return the same number of columns.
                        For col = 0 To Med_Fields.RowCount - 1
                            If Med_Fields.Rows(col).Cells(0).Value = 1 Then
                                m_Cols &= "T2." & Med_Fields.Rows(col).Cells(2).Value.ToString & ","
                                N_m_Cols &= "'',"
                            End If
                        Next
                        P_cols = P_cols.Trim
                        m_Cols = m_Cols.Trim
                        m_Cols = m_Cols.TrimEnd(",")
                        N_m_Cols = N_m_Cols.TrimEnd(",")
                        ' P_cols keeps its trailing comma only when medication columns follow it,
                        ' so the concatenation below forms a single comma-separated select list.
                        If P_cols.Trim.Length > 0 And m_Cols.Trim.Length = 0 Then
                            P_cols = P_cols.TrimEnd(",")
                        End If
                        Sql_Conn.Cmd.CommandText &= P_cols & m_Cols
                        ' With both kinds of columns the tables are joined on IDNO, which keeps
                        ' only patients that have a MEDS row. With one kind only, that table is
                        ' filtered by the IDNO list alone.
                        If P_cols.Trim.Length > 0 And m_Cols.Trim.Length > 0 Then
                            Sql_Conn.Cmd.CommandText &= " FROM PATIENT T1, MEDS T2 "
                            Sql_Conn.Cmd.CommandText &= " WHERE T1.IDNO = T2.IDNO "
                            Sql_Conn.Cmd.CommandText &= " AND T1.IDNO IN " & P_IDNOS
                        ElseIf P_cols.Trim.Length > 0 Then
                            Sql_Conn.Cmd.CommandText &= " FROM PATIENT T1 "
                            Sql_Conn.Cmd.CommandText &= " WHERE  T1.IDNO IN " & P_IDNOS
                        ElseIf m_Cols.Trim.Length > 0 Then
                            Sql_Conn.Cmd.CommandText &= " FROM MEDS T2 "
                            Sql_Conn.Cmd.CommandText &= " WHERE T2.IDNO IN " & P_IDNOS
                        End If
                        ' This adds patient-only rows with blank med columns for each listed
                        ' patient that has no MEDS row.
                        If P_cols.Trim.Length > 0 And m_Cols.Trim.Length > 0 Then
                            Sql_Conn.Cmd.CommandText &= " UNION "
                            Sql_Conn.Cmd.CommandText &= " SELECT " & P_cols & N_m_Cols
                            Sql_Conn.Cmd.CommandText &= " FROM PATIENT T1"
                            Sql_Conn.Cmd.CommandText &= " WHERE T1.IDNO IN " & P_IDNOS
                            Sql_Conn.Cmd.CommandText &= " AND NOT EXISTS ( SELECT 1 FROM MEDS WHERE IDNO = T1.IDNO)"
                        End If
                        ' The chosen sort entry is matched to a patient field by header text. That
                        ' field's column is then found by position in P_cols, using a
                        ' case-insensitive substring test. ORDER BY uses the 1-based position,
                        ' which also works across the UNION; if the field is the third entry of
                        ' P_cols, "ORDER BY 3" is appended.
                        If Sort_Seq.SelectedIndex >= 0 Then
                            For col = 0 To Patient_Fields.RowCount - 1
                                If Patient_Fields.Rows(col).Cells(1).Value = Sort_Seq.Text Then
                                    Dim ar = Split(P_cols, ",")
                                    For ar_cnt = 0 To ar.Length - 1
                                        If ar(ar_cnt).ToUpper.Contains(Patient_Fields.Rows(col).Cells(2).Value.ToString.ToUpper) Then
                                            Sql_Conn.Cmd.CommandText &= " ORDER BY " & (ar_cnt + 1).ToString
                                            Exit For
                                        End If
                                    Next
                                End If
                            Next
                        End If
                        ' The medication field bound as RXNAME is queried as the NAME column of
                        ' MEDS.
                        Sql_Conn.Cmd.CommandText = Sql_Conn.Cmd.CommandText.Replace("T2.RXNAME", "T2.NAME")
                        Sql_Conn.Rdr = Sql_Conn.Cmd.ExecuteReader
                        ' The header line holds the result's column names, and every header and
                        ' data line ends with a trailing delimiter. If the query returns no rows
                        ' the text stays empty and an empty file is written.
                        If Sql_Conn.Rdr.HasRows Then
                            For col = 0 To Sql_Conn.Rdr.FieldCount - 1
                                txt.Append(Format(Sql_Conn.Rdr.GetName(col).ToString, "").Replace(Delim_Chr, chr_Str) & Delim_Chr)
                            Next
                            txt.AppendLine()
                            While Sql_Conn.Rdr.Read
                                For col = 0 To Sql_Conn.Rdr.FieldCount - 1
                                    ' DateTime values are written as year-month-day and 24-hour
                                    ' time. Other values have CR/LF pairs removed so each record
                                    ' stays on one line. Every value then has the delimiter
                                    ' replaced by its placeholder.
                                    If Sql_Conn.Rdr.GetFieldType(col).Name = "DateTime" Then
                                        txt.Append(Format(Sql_Conn.Rdr(col), "yyyy-MM-dd HH:mm:ss").Replace(Delim_Chr, chr_Str) & Delim_Chr)
                                    Else
                                        txt.Append(Sql_Conn.Rdr(col).ToString.Replace(vbCrLf, "").Replace(Delim_Chr, chr_Str) & Delim_Chr)
                                    End If
                                Next
                                txt.AppendLine()
                            End While
                        End If
                    Catch ex As Exception
                        ' A query error is shown here but not rethrown. The file is still written
                        ' with whatever text was gathered, and the export is then reported as
                        ' successful.
                        MsgBox("Error Generating File : " & ex.Message)
                    End Try
                    ' Progress moves once here, in proportion to Cnt over the selected patient
                    ' count and capped at 100. It is set to 100 after the write.
                    Cnt += 1
                    If (((Cnt / Pat_Cnt) * 99) > Export_B.ProgressBar1.Value) Then
                        Export_B.ProgressBar1.Value = Math.Min(((Cnt / Pat_Cnt) * 99), 100)
                        Common.DoEvents()
                    End If
                    ' Closing the reader is attempted even when the query failed before a reader
                    ' existed; any error from the close is ignored.
                    Try
                        Sql_Conn.Rdr.Close()
                    Catch ex As Exception
                    End Try
                Else
                    Throw New InvalidOperationException("Database connection could not be opened")
                End If
                Sql_Conn.Conn.Close()
                Try
                    ' A failed write shows a message and the export is reported as failed.
                    Using vFile As New System.IO.StreamWriter(Export_File)
                        vFile.Write(txt.ToString)
                    End Using
                    ' The buffer is cleared only after a successful write.
                    txt.Clear()
                Catch ex As Exception
                    MsgBox(ex.Message)
                    Throw
                End Try
                ' Reached only when the file was written, so the bar completes and the success
                ' label shows.
                Export_B.ProgressBar1.Value = 100
                Export_B.Backup_Success.Visible = True
            Catch ex As Exception
                Export_B.Backup_Error.Visible = True
            End Try
        Else
            ' Cancelling the folder dialog skips both the query and the file write.
            MsgBox("Process cancelled by User", vbExclamation)
        End If
        ' This also runs on the cancel path. The progress form stays open with the result until the
        ' user dismisses it; it is shown modally only when the export never showed it.
        Sql_Conn.Dispose()
        Export_B.OK_Button.Enabled = True
        Me.Close()
        If Not Export_B.Visible Then Export_B.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens a fixed web address with the system's default handler; any failure to launch it is
    ''' ignored.
    ''' </summary>
    Private Sub Video_Import_Export_Click(sender As Object, e As EventArgs) Handles Video_Import_Export.Click
        Dim p As New Process
        Try
            Process.Start("https://youtu.be/uXJmeMv8C-4")
            p.Dispose()
        Catch ex As Exception
        End Try
    End Sub
End Class
