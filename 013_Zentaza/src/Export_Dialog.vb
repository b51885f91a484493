''' <summary>
''' Lets the user tick patients copied from the main window's grid and writes their records to a
''' timestamped .dat text file in a folder they choose. Load fills the local grid with unticked
''' rows. Cell clicks, Select All and Clear change the tick cell (column 0) and switch the OK button
''' on or off. OK then runs four queries for each ticked patient on one connection and appends every
''' result row to a single StringBuilder, with a different separator for each section, and writes
''' that buffer once at the end. Progress and the outcome are shown on the Export_B form, which
''' stays open after this dialog closes.
''' </summary>
Public Class Export_Dialog
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        ' One connector holds the connection, command and reader that every query below reuses, so
        ' each query must clear the parameters and close its reader before the next one runs. The
        ' connector is disposed after the export on both the success and the cancel paths.
        Dim SQL As New Common.SQL_Cls.SQL_Connectors(1)
        Dim export As String
        Dim writer As System.IO.StreamWriter = Nothing
        Dim ib As Integer
        Dim ie As Integer
        Dim elem_count As Integer
        ' The whole export is held in memory until the final write, so nothing reaches disk if the
        ' connection or any earlier step throws.
        Dim s2 As New System.Text.StringBuilder
        Reset_Auto_Logoff_Timer()
        '''''VIDEO STEP 34
        FolderBrowserDialog1.ShowNewFolderButton = True
        ' Browsing starts at the application's data directory.
        FolderBrowserDialog1.SelectedPath = Global.Common.SQL_Cls.DataDir
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            ' If the folder can't be created, only a message is shown and the export still goes
            ' ahead; the file write at the end then decides whether success or error is shown.
            If Not My.Computer.FileSystem.DirectoryExists(FolderBrowserDialog1.SelectedPath) Then
                Try
                    My.Computer.FileSystem.CreateDirectory((FolderBrowserDialog1.SelectedPath))
                Catch ex As Exception
                    MsgBox("Error creating new directory")
                End Try
            End If
            ' The name starts with a backslash so the folder path can simply be put in front of
            ' it. The time uses dots because colons are not allowed in Windows file names, so a
            ' run at 14:05:09 gives "...14.05.09.dat".
            export = "\EXPORT ZENTAZA " & Format(Now, "yyyy-MM-dd HH.mm.ss").ToString & ".dat"
            ' The progress form shows only the file name, set before the folder is added.
            Export_B.Backup_Dtl.Text = "File : " & export
            export = FolderBrowserDialog1.SelectedPath & export
            ' The progress form opens modelessly and is reset: its OK is disabled so it can't be
            ' dismissed during the export, both result markers are hidden and the bar starts at 0.
            ' Refresh and DoEvents paint it before the long loop holds the UI thread.
            Export_B.Show()
            Export_B.OK_Button.Enabled = False
            Export_B.Backup_Error.Visible = False
            Export_B.Backup_Success.Visible = False
            Export_B.ProgressBar1.Value = 0
            Export_B.Refresh()
            Common.DoEvents()
            Try
                ' A failed open goes to the Else branch, whose exception lands in the outer Catch,
                ' so only the error marker appears and no file is written.
                If Common.OpenConnection2(SQL.Conn, Common.Manual_Interface_DataBase, True, True) Then
                    ib = 0 'patient backup counter
                    ' The ticked rows are the patients to export, so their count is the
                    ' progress-bar denominator.
                    elem_count = 0 'for progress bar
                    ' Ticks are stored as 1 or 0 in cell 0; only rows equal to 1 count here and
                    ' get exported below, so the two loops agree.
                    For Each r As DataGridViewRow In DataGridView2.Rows
                        If r.Cells(0).Value = 1 Then elem_count = elem_count + 1
                    Next
                    'General patient info backup first
                    For ie = 0 To DataGridView2.Rows.Count - 1
                        ' Each ticked patient adds up to four blocks to the buffer in fixed order:
                        ' patient and medication lines, photo lines, grouping lines, sheet lines.
                        If DataGridView2.Rows(ie).Cells(0).Value = 1 Then
                            'This gets a bit complicated: using a simple JOIN will not work because more than one row is created
                            'when both tables have matching fields (X times Y possibly) UNION IS THE SOLUTION.

                            Try

                                '  PATIENT INFO
                                SQL.Cmd.CommandText = "SELECT FIRSTNAME, LASTNAME, T1.PID, BIRTHDATE, T1.IDNO, ADRESS1, ADRESS2, CITY, STATE, "
                                SQL.Cmd.CommandText &= "ZIP, PHONE, BIRTHNAME, Location, FACILITY_ID, LANGUAGE, COMMENT, DIAGNOSIS, "
                                SQL.Cmd.CommandText &= "OTHER_INFO, ALLERGIES, SEX, PATIENT_DOCTOR, LAST_DISP_DATE, INTAKE_TIMES, "
                                SQL.Cmd.CommandText &= "CUSTOM_SET, LOCKED, LAST_TSTMP,  "
                                SQL.Cmd.CommandText &= "T2.IDNO, PILL_NO, RXNO, NDC, NAME, DESCRIPTION, MANUFACTURER, PRESCRIBER,"
                                SQL.Cmd.CommandText &= "REPEATABILITY, INSTRUCTIONS, INTAKE_TIME, DRUG_FORM, SIDE_EFFECTS, PRN_QTY, ON_HOLD, HOLD_DATE, "
                                SQL.Cmd.CommandText &= "T1.AM_RECEIVED, T1.PM_RECEIVED, T1.SP_RECEIVED, T1.HS_RECEIVED, "
                                SQL.Cmd.CommandText &= "BRAND_NAME, START_DATE, END_DATE, IMPRINT, T2.AM_RECEIVED, T2.PM_RECEIVED, T2.SP_RECEIVED, T2.HS_RECEIVED, "
                                SQL.Cmd.CommandText &= "GENERIC_NAME, MAIN_INDICATION, T1.SUSPEND, T1.CONFIG_NAME, T2.RX_NOTE, T2.SPC_PROCESS, T1.CALLER, T2.PROFILE_ONLY, "
                                SQL.Cmd.CommandText &= "T2.MANUAL_INPUT, T2.AM_HOA, T2.PM_HOA, T2.SP_HOA, T2.HS_HOA, T2.ORIG_RX_DATE, T2.PRESC_ID, T2.CAUTION, "
                                SQL.Cmd.CommandText &= "T1.LAST_IMPORT_DATE, T1.PATIENT_DR_ID, LNG_INSTR, CUSTOM1, CUSTOM2, CUSTOM3, DAYCARE, DEEP_BLIST "
                                SQL.Cmd.CommandText &= "FROM PATIENT T1, MEDS T2 "
                                SQL.Cmd.CommandText &= "WHERE T1.IDNO = T2.IDNO "
                                SQL.Cmd.CommandText &= "And T1.IDNO = @IDNO"
                                SQL.Cmd.CommandText &= " UNION "
                                ' This branch returns a row only when the patient has no MEDS rows
                                ' (NOT EXISTS). A patient with medications gets one line per
                                ' medication from the first branch; a patient without gets exactly
                                ' one line, with placeholders in the medication columns ('' and
                                ' '-1', 'N', and default times 08:00, 12:00, 16:00, 20:00). Both
                                ' branches must keep the same column count and order for the UNION
                                ' to run, and UNION also drops rows that are exact duplicates.
                                SQL.Cmd.CommandText &= " Select FIRSTNAME, LASTNAME, T1.PID, BIRTHDATE, T1.IDNO, ADRESS1, ADRESS2, CITY, STATE, ZIP, PHONE, BIRTHNAME, Location, FACILITY_ID, LANGUAGE,"
                                SQL.Cmd.CommandText &= " COMMENT, DIAGNOSIS, OTHER_INFO, ALLERGIES, SEX, PATIENT_DOCTOR, LAST_DISP_DATE, INTAKE_TIMES, CUSTOM_SET, LOCKED, LAST_TSTMP,"
                                SQL.Cmd.CommandText &= " '','-1','-1','','','','','','','','','','','','','',T1.AM_RECEIVED, T1.PM_RECEIVED, T1.SP_RECEIVED, T1.HS_RECEIVED, '','','','','','','','','','', "
                                SQL.Cmd.CommandText &= " T1.SUSPEND, T1.CONFIG_NAME, '', '', T1.CALLER,'N','N','08:00','12:00','16:00','20:00','','-1','', "
                                SQL.Cmd.CommandText &= " T1.LAST_IMPORT_DATE, T1.PATIENT_DR_ID, '','','','','',''"
                                SQL.Cmd.CommandText &= " FROM PATIENT T1"
                                SQL.Cmd.CommandText &= " WHERE T1.IDNO = @IDNO"
                                SQL.Cmd.CommandText &= " AND NOT EXISTS ( SELECT 1 FROM MEDS WHERE IDNO = @IDNO)"
                                ' Ordinal sort: column 2 LASTNAME, 1 FIRSTNAME, 5 T1.IDNO, then 28
                                ' PILL_NO, so a patient's medications come out in pill order.
                                SQL.Cmd.CommandText &= " ORDER BY 2,1,5,28 "
                                SQL.Cmd.Parameters.Clear()
                                ' The IDNO comes from the grid cell filled at load, not from the
                                ' visible name columns.
                                SQL.Cmd.Parameters.AddWithValue("@IDNO", DataGridView2.Rows(ie).Cells("IDNO").Value)

                                SQL.Rdr = SQL.Cmd.ExecuteReader()
                                While SQL.Rdr.Read()
                                    For i = 0 To SQL.Rdr.FieldCount - 1
                                        ' Dates are written in a fixed pattern so the text doesn't
                                        ' depend on regional settings.
                                        If SQL.Rdr.GetFieldType(i).Name = "DateTime" Then
                                            s2.Append(Format(SQL.Rdr(i), "yyyy-MM-dd HH:mm:ss")).Append("^^")
                                        Else
                                            ' Line breaks and carets are replaced with tokens so
                                            ' each row stays on one physical line and "^^" stays
                                            ' an unambiguous field end. CRLF is replaced before LF
                                            ' so it becomes one token. "a^b" followed by CRLF
                                            ' becomes "a##Chapeau##b##vbCrLf##^^". The last field
                                            ' also ends with "^^".
                                            s2.Append((SQL.Rdr(i).ToString().Replace(vbCrLf, "##vbCrLf##").Replace(vbLf, "##vbLineFeed##").Replace("^", "##Chapeau##") & "^^"))
                                        End If
                                    Next
                                    s2.AppendLine()
                                End While
                                SQL.Rdr.Close()
                            Catch ex As Exception
                                ' The reader is closed here as well, so the following sections can
                                ' open their own reader on the same command.
                                If SQL.Rdr IsNot Nothing AndAlso Not SQL.Rdr.IsClosed Then SQL.Rdr.Close()
                                ' A failing section shows a message and the export goes on with
                                ' the next section, so this patient's output can be partial.
                                MsgBox("Error exporting Data : " & ex.Message)
                            End Try
                            ' Photo Backup
                            Try
                                SQL.Cmd.CommandText = "  SELECT IDNO, PHOTO FROM PATIENT_PHOTOS"
                                SQL.Cmd.CommandText &= " WHERE IDNO = @IDNO"
                                SQL.Cmd.Parameters.Clear()
                                SQL.Cmd.Parameters.AddWithValue("@IDNO", DataGridView2.Rows(ie).Cells("IDNO").Value)
                                SQL.Rdr = SQL.Cmd.ExecuteReader()
                                While SQL.Rdr.Read()
                                    ' Photo lines start with and are split by "&&&", so a line's
                                    ' first characters tell which section it belongs to; values
                                    ' are written with ToString and are not escaped.
                                    s2.Append("&&&")
                                    For i = 0 To SQL.Rdr.FieldCount - 1
                                        s2.Append(SQL.Rdr(i).ToString() & "&&&")
                                    Next
                                    s2.AppendLine()
                                End While
                                SQL.Rdr.Close()
                            Catch ex As Exception
                                MsgBox("Error exporting Data : " & ex.Message)
                            End Try
                            'GROUP by time backup
                            Try
                                SQL.Cmd.CommandText = " SELECT IDNO,INTAKE_TIMES,LAST_TSTMP,SPC_PROCESS,CONFIG FROM MED_GROUPING"
                                SQL.Cmd.CommandText &= " WHERE IDNO = @IDNO"
                                SQL.Cmd.Parameters.Clear()
                                SQL.Cmd.Parameters.AddWithValue("@IDNO", DataGridView2.Rows(ie).Cells("IDNO").Value)
                                SQL.Rdr = SQL.Cmd.ExecuteReader()
                                While SQL.Rdr.Read()
                                    ' Grouping lines are marked and split by "+++" in the same
                                    ' way.
                                    s2.Append("+++")
                                    For i = 0 To SQL.Rdr.FieldCount - 1
                                        s2.Append(SQL.Rdr(i).ToString() & "+++")
                                    Next
                                    s2.AppendLine()
                                End While
                                SQL.Rdr.Close()
                            Catch ex As Exception
                                MsgBox("Error exporting Data : " & ex.Message)
                            End Try

                            'Skilled_Nursing Sheet
                            Try
                                SQL.Cmd.CommandText = " SELECT IDNO, S_SHEET FROM PATIENT_EXTRA"
                                SQL.Cmd.CommandText &= " WHERE IDNO = @IDNO"
                                SQL.Cmd.Parameters.Clear()
                                SQL.Cmd.Parameters.AddWithValue("@IDNO", DataGridView2.Rows(ie).Cells("IDNO").Value)
                                SQL.Rdr = SQL.Cmd.ExecuteReader()
                                While SQL.Rdr.Read()
                                    ' Sheet lines use "???" as marker and separator.
                                    s2.Append("???")
                                    For i = 0 To SQL.Rdr.FieldCount - 1
                                        s2.Append(SQL.Rdr(i).ToString() & "???")
                                    Next
                                    s2.AppendLine()
                                End While
                                SQL.Rdr.Close()
                            Catch ex As Exception
                                MsgBox("Error exporting Data : " & ex.Message)
                            End Try
                            ib = ib + 1
                            ' Progress is scaled to 99 so 100 is reached only after the file is
                            ' written. With 3 ticked patients the second gives 2/3*99 = 66. The
                            ' bar and DoEvents run only when the value grows, and Math.Min keeps
                            ' it at or below the control's maximum.
                            If CDbl(ib) / CDbl(elem_count) * 99.0 > Export_B.ProgressBar1.Value Then
                                Export_B.ProgressBar1.Value = CInt(Math.Min((ib / elem_count) * 99.0, 100))
                                Common.DoEvents()
                            End If
                        End If
                    Next
                    ' The connection is closed before the file is written; all data is already in
                    ' the buffer.
                    SQL.Conn.Close()
                Else
                    ' Sends control to the outer Catch, which shows the error marker.
                    Throw New InvalidOperationException("Database connection could not be opened")
                End If

                'set the backup as success at the end 
                Try
                    ' The whole buffer goes out in one write. A new StreamWriter on a path
                    ' replaces any file already there, and the seconds in the name keep repeated
                    ' runs apart.
                    writer = New System.IO.StreamWriter(export)
                    writer.Write(s2.ToString)
                    writer.Close()
                    writer.Dispose()
                Catch ex As Exception
                    MsgBox(ex.Message)
                    ' Rethrowing after the message makes the outer Catch show the error marker
                    ' instead of success.
                    Throw
                Finally
                    If writer IsNot Nothing Then writer.Dispose()
                End Try
                ' Reached only after a successful write, so success and a full bar are shown only
                ' when the file exists.
                s2.Clear()
                Export_B.ProgressBar1.Value = 100
                Export_B.Backup_Success.Visible = True
            Catch ex As Exception
                Export_B.Backup_Error.Visible = True
            End Try
        Else
            ' Cancelling the folder choice skips the export; the progress form is then shown
            ' modally by the final lines with no result marker.
            MsgBox("Process cancelled by User", MsgBoxStyle.Exclamation)
        End If
        SQL.Dispose()
        ' The progress window stays open with the result until the user dismisses it; its OK button
        ' is re-enabled for that. Shown modally only when the export never showed it (cancelled).
        Export_B.OK_Button.Enabled = True
        Me.Close()
        If Not Export_B.Visible Then Export_B.ShowDialog()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Reset_Auto_Logoff_Timer()
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Export_Dialog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim rows As System.Collections.Generic.List(Of DataGridViewRow)
        ' Rows are built in a list and added with one AddRange instead of one insert per patient.
        ' Each new row starts unticked (0).
        Icon = Common.Get_App_Icon(False)
        DataGridView2.Rows.Clear()
        rows = New System.Collections.Generic.List(Of DataGridViewRow)()

        For h As Integer = 0 To Main.DataGridView2.RowCount - 1
            Dim newRow As New DataGridViewRow()
            newRow.CreateCells(DataGridView2)
            newRow.Cells(0).Value = 0
            newRow.Cells(1).Value = Main.DataGridView2.Rows(h).Cells("LASTNAME").Value
            newRow.Cells(2).Value = Main.DataGridView2.Rows(h).Cells("FIRSTNAME").Value
            newRow.Cells(3).Value = Main.DataGridView2.Rows(h).Cells("PID").Value
            newRow.Cells(4).Value = Main.DataGridView2.Rows(h).Cells("BIRTHDATE").Value
            newRow.Cells(5).Value = Main.DataGridView2.Rows(h).Cells("FACILITY_ID").Value
            ' Column 6 carries the IDNO that the export queries read back through the "IDNO" cell.
            newRow.Cells(6).Value = Main.DataGridView2.Rows(h).Cells("IDNO").Value
            rows.Add(newRow)
        Next

        DataGridView2.Rows.AddRange(rows.ToArray())
        DataGridView2.Sort(DataGridView2.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
        DataGridView2.ClearSelection()
        ' OK stays disabled until a tick exists.
        OK_Button.Enabled = False
    End Sub

    Private Sub DataGridView2_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellClick
        Dim i As Integer
        Reset_Auto_Logoff_Timer()
        ' A click on any data cell toggles that row's tick; header clicks give index -1 and change
        ' nothing.
        If e.ColumnIndex >= 0 And e.RowIndex >= 0 Then
            If DataGridView2.Rows(e.RowIndex).Cells(0).Value = 1 Then
                DataGridView2.Rows(e.RowIndex).Cells(0).Value = 0
            Else
                DataGridView2.Rows(e.RowIndex).Cells(0).Value = 1
            End If
            ' The selection is rebuilt from the ticks so highlighted rows always match ticked
            ' rows, and the row count check below can stand in for the tick count.
            For i = 0 To DataGridView2.Rows.Count - 1
                If DataGridView2.Rows(i).Cells(0).Value = 0 Then
                    DataGridView2.Rows(i).Selected = False
                Else
                    DataGridView2.Rows(i).Selected = True
                End If
            Next
            DataGridView2.Refresh()
        End If
        ' The OK state follows the selection count, which after the loop above equals the number
        ' of ticked rows.
        If DataGridView2.SelectedRows.Count > 0 Then
            OK_Button.Enabled = True
        Else
            OK_Button.Enabled = False
        End If
    End Sub

    Private Sub Clear_Btn_Click(sender As Object, e As EventArgs) Handles Clear_Btn.Click
        Dim dgra As Integer
        Reset_Auto_Logoff_Timer()
        ' The wait dialog is shown only for grids of more than 100 rows, and hidden by the same
        ' test at the end.
        If DataGridView2.RowCount > 100 Then Wait_Dialog.Show()
        For dgra = 0 To DataGridView2.RowCount - 1
            If DataGridView2.Rows(dgra).Cells(0).Value = 1 Then
                DataGridView2.Rows(dgra).Cells(0).Value = 0
            End If
        Next
        ' Clear resets only the ticks and leaves any highlighted rows as they are, so OK is forced
        ' off here instead of being taken from the selection.
        OK_Button.Enabled = False
        If DataGridView2.RowCount > 100 Then Wait_Dialog.Hide()
    End Sub

    Private Sub SelectAll_Btn_Click(sender As Object, e As EventArgs) Handles SelectAll_Btn.Click
        Dim dgra As Integer
        Reset_Auto_Logoff_Timer()
        ' Layout is suspended and column autosizing turned off so the grid doesn't measure its
        ' columns again for every changed cell.
        DataGridView2.SuspendLayout()
        DataGridView2.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
        For dgra = 0 To DataGridView2.RowCount - 1
            If DataGridView2.Rows(dgra).Cells(0).Value = 0 Then
                DataGridView2.Rows(dgra).Cells(0).Value = 1
            End If
        Next
        DataGridView2.ResumeLayout()
        ' OK is enabled even if the grid has no rows; the export loop then finds nothing ticked.
        OK_Button.Enabled = True
    End Sub

    Private Sub Video_Import_Export_Click(sender As Object, e As EventArgs) Handles Video_Import_Export.Click
        Dim myprocess As New Process
        Try
            ' Opens the help address with the system's default handler; any failure is ignored
            ' without a message.
            System.Diagnostics.Process.Start("https://youtu.be/uXJmeMv8C-4")
            myprocess.Dispose()
        Catch ex As Exception
        End Try
    End Sub

End Class
