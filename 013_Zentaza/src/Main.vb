' Runs the main patient list window. On load it runs the startup tasks, builds the window title
' and fills DataGridView2, whose IDNO, FIRSTNAME, LASTNAME, SUSPEND and LOCKED cells the other
' handlers read back. Set_Buttons turns the user's function list into the Can_Print, Can_Import,
' Can_Export and Can_Edit flags, then enables controls from those flags and the current selection.
' Deleting and suspending open a connection through Common.OpenConnection2, change PATIENT and
' related tables, and then write an audit entry with Insert_Log followed by Insert_Log_Details.
' The remaining handlers open dialogs, per-patient spreadsheets or help videos, or resize the grid
' font.
Imports System.ComponentModel
Imports Common
Imports Common.SQL_Cls


Public Class Main

    ''' <summary>
    ''' Startup order matters here: the timer is stopped first, then the grid and startup tasks are
    ''' prepared, and the grid is filled only after Form_Loaded is set.
    ''' </summary>
    Private Sub Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Startup_Timer.Stop()
        ' Outgoing .NET web requests from this process use TLS 1.2 from here on.
        System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12
        Application.EnableVisualStyles()
        ' DoubleBuffered is a protected property of DataGridView, so it is set through reflection.
        ' This is done only when the session is not a Remote Desktop (terminal server) session.
        If Not SystemInformation.TerminalServerSession Then
            DataGridView2.[GetType]().GetProperty("DoubleBuffered", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(DataGridView2, True, Nothing)
        End If
        ' If the startup tasks return False, End stops the whole application at once, and the
        ' title and grid are never set up.
        If Not Main_Startup_Tasks() Then End
        Me.Text = "Zentaza Patient Profile  v" & My.Application.Info.Version.ToString
        If CurPatch_No > 0 Then
            Me.Text = Me.Text & " Rev." & CurPatch_No.ToString
        End If
        Me.Text = Me.Text & "     User : " & pUserProfile.Logon_User_Id


        PictureBox1.Image = Common.Get_App_Logo("")
        ' The Show_Active_Only handler is attached at run time here, after the startup tasks. A
        ' change to the checkbox before this point does not reach Active_Only_Checkchanged.
        AddHandler Show_Active_Only.CheckedChanged, AddressOf Active_Only_Checkchanged
        Form_Loaded = True
        ' Main_Datagrid_Load runs only after Form_Loaded is True, so code that checks that flag
        ' treats the form as ready while the grid fills.
        Main_Datagrid_Load()

    End Sub


    ''' <summary>
    ''' Header clicks (row or column index -1) are ignored. Only a click in the ADDINFO column opens
    ''' anything.
    ''' </summary>
    Private Sub DataGridView2_CellClick(sender As System.Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellClick
        If e.ColumnIndex >= 0 And e.RowIndex >= 0 Then
            If DataGridView2.Columns(e.ColumnIndex).Name = "ADDINFO" Then
                ' IDNO selects the patient's own workbook. For IDNO 42 the path is DataDir &
                ' "\SS42.xlsx", so Open_SpreadSheet must return True before the editor loads that
                ' file.
                Dim I As Integer = DataGridView2.Rows(e.RowIndex).Cells("IDNO").Value
                If Common.Open_SpreadSheet(I) Then
                    Dim Sp As unvell.ReoGrid.Editor.ReoGridEditor = New unvell.ReoGrid.Editor.ReoGridEditor(SQL_Cls.DataDir + "\SS" + I.ToString + ".xlsx", DataGridView2.Rows(e.RowIndex).Cells("FIRSTNAME").Value & " " & DataGridView2.Rows(e.RowIndex).Cells("LASTNAME").Value)
                    ' The editor is modal, so Save_SpreadSheet runs only after the user closes it.
                    ' An exception from Dispose is swallowed so that closing the editor never
                    ' fails the click.
                    Sp.ShowDialog()
                    Common.Save_SpreadSheet(I)
                    Try
                        Sp.Dispose()
                    Catch ex As Exception

                    End Try

                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' Every selected patient that is not locked is deleted in its own transaction. Each IDNO that
    ''' succeeds is gathered in IDNOS_To_Delete, and only those rows are then removed from the grid.
    ''' </summary>
    Private Sub DeleteButton_Click(sender As System.Object, e As EventArgs) Handles DeleteButton.Click

        Reset_Auto_Logoff_Timer()
        Dim Cur_Row As Integer = DataGridView2.CurrentRow.Index
        ' The list is cleared before the confirm prompt. If the user answers No, the removal loop
        ' below finds nothing, but the progress dialog is still hidden and cn is still disposed.
        IDNOS_To_Delete.Clear()
        Dim cn As SQL_Connectors = New SQL_Connectors(1)
        If MsgBox("Do you really want to delete the selected Patients", MsgBoxStyle.YesNo, "Patient Delete") = MsgBoxResult.Yes Then
            Progress_Dlg.Show(DataGridView2)
            Common.DoEvents()
            Try
                If Not Common.OpenConnection2(cn.Conn, Common.Manual_Interface_DataBase, True, True) Then

                Else
                    For J As Integer = 0 To DataGridView2.SelectedRows.Count - 1
                        ' The progress value is a percentage of the selected rows. With 3 rows, J
                        ' = 1 gives (2/3)*100 = 66.67, which becomes about 67 when assigned to the
                        ' Integer Value, and Math.Min caps it at 100.
                        Progress_Dlg.ProgressBar1.Value = Math.Min(100, ((J + 1) / DataGridView2.SelectedRows.Count) * 100)
                        Common.DoEvents()
                        Dim LckBy As String
                        ' is_Locked_By returns a lock text for the IDNO. That text is either
                        ' "user|workstation", some other non-blank text, or a short value.
                        LckBy = is_Locked_By(DataGridView2.SelectedRows(J).Cells("IDNO").Value.ToString)
                        ' A row counts as locked when the trimmed text has two or more characters
                        ' or is exactly "1". A locked patient is skipped with a message and is not
                        ' added to IDNOS_To_Delete.
                        If LckBy.Trim.Length > 1 Or LckBy = "1" Then
                            Dim Split1() As String = Split(LckBy, "|")
                            ' Only text with exactly one "|" gives both names. For example,
                            ' "USER|PC1" splits into user "USER" and workstation "PC1", and any
                            ' other shape gets the generic message.
                            If Split1.Length = 2 Then
                                MsgBox("This patient is currently in use by " & Split1(0) & vbCrLf & "Workstation : " & Split1(1) & vbCrLf & vbCrLf & "You can use the Menu 'Other... -> Reset Sharing' to remove the lock.")
                            Else
                                MsgBox("This patient is currently in use by another person" & vbCrLf & vbCrLf & "You can use the Menu 'Other... -> Reset Sharing' to remove the lock.")
                            End If

                        Else

                            ' The transaction is assigned to cn.Cmd, so all five DELETE statements
                            ' for this patient commit or roll back together.
                            cn.Trx = cn.Conn.BeginTransaction
                            cn.Cmd.Transaction = cn.Trx
                            ' IDNO is forced through CInt so only a whole number goes into the SQL
                            ' text. A failed delete rolls back this patient's transaction and the loop
                            ' goes on to the next patient.
                            Try
                                cn.Cmd.CommandText = " DELETE FROM PATIENT WHERE IDNO = " & CInt(DataGridView2.SelectedRows(J).Cells("IDNO").Value).ToString
                                cn.Cmd.ExecuteNonQuery()
                                cn.Cmd.CommandText = " DELETE FROM PATIENT_EXTRA WHERE IDNO = " & CInt(DataGridView2.SelectedRows(J).Cells("IDNO").Value).ToString
                                cn.Cmd.ExecuteNonQuery()
                                cn.Cmd.CommandText = " DELETE FROM MED_GROUPING WHERE IDNO = " & CInt(DataGridView2.SelectedRows(J).Cells("IDNO").Value).ToString
                                cn.Cmd.ExecuteNonQuery()
                                cn.Cmd.CommandText = " DELETE FROM PATIENT_PHOTOS WHERE IDNO = " & CInt(DataGridView2.SelectedRows(J).Cells("IDNO").Value).ToString
                                cn.Cmd.ExecuteNonQuery()
                                'Always Delete all patient's meds
                                Common.Read_Current_Meds(DataGridView2.SelectedRows(J).Cells("IDNO").Value, Old_Meds_Info)

                                cn.Cmd.CommandText = " DELETE FROM MEDS WHERE IDNO = " & CInt(DataGridView2.SelectedRows(J).Cells("IDNO").Value).ToString
                                cn.Cmd.ExecuteNonQuery()
                                cn.Trx.Commit()
                            Catch ex As Exception
                                cn.Trx.Rollback()
                                MsgBox("Delete failed for patient IDNO " & DataGridView2.SelectedRows(J).Cells("IDNO").Value.ToString)
                                Continue For
                            End Try
                            Dim Pat_Name As String
                            Dim log_idno As Integer
                            Pat_Name = DataGridView2.SelectedRows(J).Cells("LASTNAME").Value.ToString() & ", " & DataGridView2.SelectedRows(J).Cells("FIRSTNAME").Value.ToString()
                            ' Audit logging happens only after a successful commit. One header
                            ' entry is written with Insert_Log, then one "DELETE PATIENT" detail,
                            ' then one "DELETE MED" detail per med read earlier.
                            log_idno = Common.Insert_Log(DataGridView2.SelectedRows(J).Cells("IDNO").Value.ToString, Pat_Name, pUserProfile.Logon_User_Id, "MANUAL INT")
                            Common.Insert_Log_Details(log_idno, "DELETE PATIENT", Pat_Name, "", Pat_Name)
                            For K As Integer = 0 To Old_Meds_Info.Count - 1
                                Dim entry As String
                                entry = "Rx:" & Old_Meds_Info(K).RXNO & "  Med:" & Old_Meds_Info(K).NAME
                                Common.Insert_Log_Details(log_idno, "DELETE MED", "", entry, entry)
                            Next
                            IDNOS_To_Delete.Add(DataGridView2.SelectedRows(J).Cells("IDNO").Value.ToString)
                        End If
                    Next
                End If
                ' If OpenConnection2 fails, the loop is skipped and nothing is deleted, but the
                ' connection is still closed here.
                cn.Conn.Close()
            Catch ex As Exception
                MsgBox("Delete failed.")
            End Try
        End If
' After each match, both the ID and the grid row are removed, and the scan restarts from the top
' because both index ranges have shifted. It stops once no remaining ID matches any row.
Restart_Remove:
        ' SelectionChanged is detached while rows are removed, so DataGridView2_SelectionChanged
        ' does not run once for each removed row. It is attached again afterwards.
        RemoveHandler DataGridView2.SelectionChanged, AddressOf DataGridView2_SelectionChanged
        For J As Integer = 0 To IDNOS_To_Delete.Count - 1
            For I As Integer = 0 To DataGridView2.Rows.Count - 1
                If DataGridView2.Rows(I).Cells("IDNO").Value.ToString = IDNOS_To_Delete(J) Then
                    IDNOS_To_Delete.RemoveAt(J)
                    DataGridView2.Rows.RemoveAt(I)
                    GoTo Restart_Remove
                End If
            Next
        Next
        AddHandler DataGridView2.SelectionChanged, AddressOf DataGridView2_SelectionChanged

        Progress_Dlg.Hide()
        cn.Dispose()

    End Sub


    ''' <summary>
    ''' Works out the permission flags from pUserProfile.Function_List. "MANUAL_INTERFACE" alone
    ''' grants print, import, export and edit, while the other entries grant one each. Those flags
    ''' then drive which buttons and menus are shown or enabled.
    ''' </summary>
    Public Sub Set_Buttons()
        Dim I, J As Integer
        ' The flags are only ever set to True in this loop, so a flag already True from an earlier
        ' call stays True.
        For J = 0 To pUserProfile.Function_List.Count - 1
            If pUserProfile.Function_List(J) = "MANUAL_INTERFACE" Or pUserProfile.Function_List(J) = "PATIENT PROFILE PRINT" Then
                Can_Print = True
            End If
            If pUserProfile.Function_List(J) = "MANUAL_INTERFACE" Or pUserProfile.Function_List(J) = "PATIENT PROFILE IMPORT" Then
                Can_Import = True
            End If
            If pUserProfile.Function_List(J) = "MANUAL_INTERFACE" Or pUserProfile.Function_List(J) = "PATIENT PROFILE EXPORT" Then
                Can_Export = True
            End If
            If pUserProfile.Function_List(J) = "MANUAL_INTERFACE" Then
                Can_Edit = True
            End If

        Next
        If Can_Edit = False Then
            Me.EditButton.Text = "View"
            ' Without edit rights, the Edit button reads "View" and the grid loses its suspend
            ' context menu.
            DataGridView2.ContextMenuStrip = Nothing
        Else
            Me.EditButton.Text = "Edit"
            DataGridView2.ContextMenuStrip = Suspend_Patient
        End If
        If DataGridView2.SelectedRows.Count >= 1 Then
            J = 0
            For I = 0 To DataGridView2.SelectedRows.Count - 1
                ' A Coral back colour in cell 1 is what the suspend menu treats as a suspended
                ' row. If every selected row is Coral, or printing is not allowed, the
                ' print-current controls are turned off.
                If DataGridView2.SelectedRows(I).Cells(1).Style.BackColor = Color.Coral Then
                    J = J + 1
                End If
            Next
            If J = DataGridView2.SelectedRows.Count Or Not Can_Print Then
                PrintCurrent_Btn.Enabled = False
                PrintToolStripMenuItem.Enabled = False
                PrintCurrent_Btn2.Visible = False
            Else
                PrintCurrent_Btn.Enabled = True
                PrintToolStripMenuItem.Enabled = True
                PrintCurrent_Btn2.Visible = True

            End If
        Else
            PrintCurrent_Btn.Enabled = False
            PrintToolStripMenuItem.Enabled = False
            PrintCurrent_Btn2.Visible = False

        End If

        NewButton.Enabled = Can_Edit
        NDCMassiveChangeToolStripMenuItem.Visible = Can_Edit

        Reporting_Menu.Visible = Can_Print
        PostImportMaintenanceToolStripMenuItem.Visible = Can_Edit
        DefineAdditionInfoTemplateToolStripMenuItem.Visible = Can_Edit
        If Not Can_Export Then
            CustomExport_MenuItem.Enabled = False
            Export_Data.Enabled = False
        Else
            CustomExport_MenuItem.Enabled = True
            Export_Data.Enabled = True

        End If
        If Not Can_Import Then
            Import_Data.Enabled = False
        Else
            Import_Data.Enabled = True
        End If
        ' Row count and Can_Print decide the final Enabled state of Printall_Btn, PrintCurrent_Btn
        ' and PrintCurrent_Btn2. This replaces the PrintCurrent_Btn.Enabled value set from the
        ' selection above.
        If DataGridView2.Rows.Count >= 1 And Can_Print Then
            Printall_Btn.Enabled = True
            PrintCurrent_Btn.Enabled = True
            PrintCurrent_Btn2.Enabled = True
        Else
            Printall_Btn.Enabled = False
            PrintCurrent_Btn.Enabled = False
            PrintCurrent_Btn2.Enabled = False
        End If


        ' With no selection, Edit and Delete are off. With one or more selected rows, Edit is on
        ' and Delete follows Can_Edit.
        If DataGridView2.SelectedRows.Count = 0 Then

            EditButton.Enabled = False
            DeleteButton.Enabled = False
            Exit Sub
        End If
        If DataGridView2.SelectedRows.Count = 1 Then
            EditButton.Enabled = True
            DeleteButton.Enabled = Can_Edit
            Exit Sub
        End If
        EditButton.Enabled = True
        DeleteButton.Enabled = Can_Edit

    End Sub


    Private Sub PostImportMaintenanceToolStripMenuItem_Click(sender As System.Object, e As EventArgs) Handles PostImportMaintenanceToolStripMenuItem.Click
        Reset_Auto_Logoff_Timer()
        Post_Import.ShowDialog()

    End Sub

    ''' <summary>
    ''' Toggles the first selected patient between SUSPEND "Y" and "N". The menu's Checked state,
    ''' set in Suspend_Patient_Opening from the Coral colour, decides the direction.
    ''' </summary>
    Private Sub Suspend_Patient_Click(sender As System.Object, e As EventArgs) Handles SuspendToolStripMenuItem.Click
        Reset_Auto_Logoff_Timer()
        Dim IDNO As Integer
        Dim Old_Suspend_Status As String
        Dim cn As SQL_Connectors = New SQL_Connectors(1)
        Dim New_Suspend_Status As String = "N"
        Dim Status_Changed As Boolean = False
        IDNO = DataGridView2.SelectedRows(0).Cells("IDNO").Value
        Old_Suspend_Status = DataGridView2.SelectedRows(0).Cells("SUSPEND").Value
        ' An unchecked menu item means the patient is active, so the new status is "Y". Otherwise
        ' the new status stays "N".
        If Not SuspendToolStripMenuItem.Checked Then
            New_Suspend_Status = "Y"
        End If
        ' No database call and no audit entry happen when the grid's SUSPEND value already equals
        ' the new status.
        If New_Suspend_Status <> Old_Suspend_Status Then
            If Common.OpenConnection2(cn.Conn, Common.Manual_Interface_DataBase, True, True) Then
                Try
                    ' New_Suspend_Status can only be "Y" or "N", and IDNO is an Integer. The IDNO
                    ' is written into the SQL as a quoted string.
                    cn.Cmd.CommandText = "UPDATE PATIENT SET SUSPEND = '" & New_Suspend_Status & "' WHERE IDNO = '" & IDNO.ToString & "'"
                    cn.Cmd.ExecuteNonQuery()
                    Status_Changed = True
                    ' The grid cell is updated and the grid repainted only after ExecuteNonQuery
                    ' succeeds. Main_Grid_Paint gets the inverse of the active-only checkbox.
                    DataGridView2.SelectedRows(0).Cells("SUSPEND").Value = New_Suspend_Status
                    Main_Grid_Paint(Not Me.Show_Active_Only.Checked, Nothing)
                Catch ex As Exception
                    MsgBox("Error Changing Suspend Status of Patient")
                End Try
                cn.Conn.Close()
            End If
            cn.Dispose()
            ' The audit header is written after the connection is closed. The detail row, with the
            ' old and new status, is added only if Insert_Log did not return -1.
            If Status_Changed Then
                Dim Pat_Name As String
                Dim log_idno As Integer
                Pat_Name = DataGridView2.SelectedRows(0).Cells("LASTNAME").Value.ToString() & ", " & DataGridView2.SelectedRows(0).Cells("FIRSTNAME").Value.ToString()
                log_idno = Main_Module.Common.Insert_Log(IDNO, Pat_Name, pUserProfile.Logon_User_Id, "MANUAL INT")
                If log_idno <> -1 Then
                    Main_Module.Common.Insert_Log_Details(log_idno, "SUSPENDED", Old_Suspend_Status, New_Suspend_Status, Pat_Name)
                End If
            End If


        End If


    End Sub

    Private Sub Suspend_Patient_Opening(sender As Object, e As CancelEventArgs) Handles Suspend_Patient.Opening
        ' The suspend item is usable only with exactly one selected row and edit rights. Its check
        ' mark mirrors whether that row's cell 1 is Coral.
        If DataGridView2.SelectedRows.Count = 1 And Can_Edit Then
            SuspendToolStripMenuItem.Enabled = True
            If DataGridView2.SelectedRows(0).Cells(1).Style.BackColor = Color.Coral Then
                SuspendToolStripMenuItem.Checked = True
            Else
                SuspendToolStripMenuItem.Checked = False
            End If
        Else
            SuspendToolStripMenuItem.Enabled = False
        End If


    End Sub

    Private Sub NDCMassiveChangeToolStripMenuItem_Click(sender As System.Object, e As EventArgs) Handles NDCMassiveChangeToolStripMenuItem.Click
        Reset_Auto_Logoff_Timer()
        Mass_NDC_Chg.ShowDialog()

    End Sub


    Private Sub Export_Data_Click(sender As System.Object, e As EventArgs) Handles Export_Data.Click
        Reset_Auto_Logoff_Timer()
        Export_Dialog.ShowDialog()

    End Sub

    Private Sub Import_Data_Click(sender As System.Object, e As EventArgs) Handles Import_Data.Click
        Reset_Auto_Logoff_Timer()
        Import_A.ShowDialog()
        ' Datagrid_Load_Time is set to -1 before Main_Datagrid_Load reloads the grid after the
        ' import dialog closes.
        Datagrid_Load_Time = -1
        Main_Datagrid_Load()

    End Sub

    Private Sub DefineAdditionInfoTemplateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DefineAdditionInfoTemplateToolStripMenuItem.Click
        Reset_Auto_Logoff_Timer()
        ' ID -1 stands for the shared template workbook, "\SS-1.xlsx" in DataDir. It is opened and
        ' saved the same way as a patient's workbook.
        If Common.Open_SpreadSheet(-1) Then
            Dim Sp As unvell.ReoGrid.Editor.ReoGridEditor = New unvell.ReoGrid.Editor.ReoGridEditor(SQL_Cls.DataDir + "\SS-1.xlsx", "Basic Template")
            Sp.ShowDialog()
            Common.Save_SpreadSheet(-1)
        End If
    End Sub


    Private Sub HL7_Button_Click(sender As Object, e As EventArgs) Handles HL7_Button.Click
        HL7_Errors.ShowDialog()
        ' After the error dialog closes, the HL7 error button is refreshed to match.
        Set_HL7_Error_Button()
    End Sub

    ''' <summary>
    ''' Each edit to the filter repaints the grid with the active-only setting and clears the
    ''' selection. The clear button shows only while the trimmed text is non-empty.
    ''' </summary>
    Public Sub FilterTextBox_TextChanged(sender As Object, e As EventArgs) Handles Filter_Box.TextChanged
        If Filter_Box.Text.Trim.Length = 0 Then
            Filter_Clear.Visible = False
        Else
            Filter_Clear.Visible = True
        End If
        Main_Grid_Paint(Not Me.Show_Active_Only.Checked, Nothing)
        DataGridView2.ClearSelection()


    End Sub

    Private Sub Filter_Clear_Click(sender As Object, e As EventArgs) Handles Filter_Clear.Click
        ' Emptying the box fires FilterTextBox_TextChanged, which hides this button and repaints
        ' the grid.
        Filter_Box.Text = ""
    End Sub

    ''' <summary>
    ''' The help menu items below each start a fixed video link in the system's default handler. A
    ''' failure to launch is silently ignored.
    ''' </summary>
    Private Sub NextDueCalendarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NextDueCalendarToolStripMenuItem.Click
        Dim cSearch As New Process()
        Try
            Process.Start("https://youtu.be/H6w90j3j760")
            cSearch.Dispose()
        Catch ex As System.Exception

        End Try
    End Sub

    Private Sub ImportExportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportExportToolStripMenuItem.Click
        Dim cSearch As New Process()
        Try
            Process.Start("https://youtu.be/uXJmeMv8C-4")
            cSearch.Dispose()
        Catch ex As System.Exception

        End Try
    End Sub

    Private Sub PrintCurrentScreenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintCurrentScreenToolStripMenuItem.Click
        Dim cSearch As New Process()
        Try
            Process.Start("https://youtu.be/WUDLG0sWpcI")
            cSearch.Dispose()
        Catch ex As System.Exception

        End Try
    End Sub

    Private Sub PrintSelectionScreenToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles PrintSelectionScreenToolStripMenuItem1.Click
        Dim cSearch As New Process()
        Try
            Process.Start("https://youtu.be/wBegP9tpM4k")
            cSearch.Dispose()
        Catch ex As System.Exception

        End Try
    End Sub

    Private Sub MedsGroupingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MedsGroupingToolStripMenuItem.Click
        Dim cSearch As New Process()
        Try
            Process.Start("https://youtu.be/I1RX1Lc3WeE")
            cSearch.Dispose()
        Catch ex As System.Exception

        End Try
    End Sub

    Private Sub ChangeLogsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChangeLogsToolStripMenuItem.Click
        Dim cSearch As New Process()
        Try
            Process.Start("https://youtu.be/vsnlgq7xUxI")
            cSearch.Dispose()
        Catch ex As System.Exception

        End Try
    End Sub

    Private Sub NDCChangesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NDCChangesToolStripMenuItem.Click
        Dim cSearch As New Process()
        Try
            Process.Start("https://youtu.be/fvWKzVLJ9ts")
            cSearch.Dispose()
        Catch ex As System.Exception

        End Try
    End Sub

    Private Sub PrintPatientListToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintPatientListToolStripMenuItem.Click
        Dim cSearch As New Process()
        Try
            Process.Start("https://youtu.be/ZfconXWU_Fw")
            cSearch.Dispose()

        Catch ex As System.Exception

        End Try
    End Sub

    ''' <summary>
    ''' Cell and header fonts each grow by one unit, and rows are re-sized for the displayed cells.
    ''' The LOCKED column is re-sized to the width of "Lock " plus 3 pixels in the header font.
    ''' </summary>
    Private Sub Font_Plus_Click(sender As Object, e As EventArgs) Handles Font_Plus.Click
        Dim Cur_Font As Font
        Cur_Font = DataGridView2.DefaultCellStyle.Font
        Cur_Font = New Font(Cur_Font.Name, Cur_Font.Size + 1, Cur_Font.Style, Cur_Font.Unit)
        DataGridView2.DefaultCellStyle.Font = Cur_Font
        DataGridView2.RowsDefaultCellStyle.Font = Cur_Font
        Cur_Font = DataGridView2.ColumnHeadersDefaultCellStyle.Font
        Cur_Font = New Font(Cur_Font.Name, Cur_Font.Size + 1, Cur_Font.Style, Cur_Font.Unit)
        DataGridView2.ColumnHeadersDefaultCellStyle.Font = Cur_Font
        DataGridView2.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCells
        DataGridView2.Columns("LOCKED").Width = TextRenderer.MeasureText("Lock ", Cur_Font).Width + 3

        ' The size checked here is the header font's. Going from 20 to 21 hides the plus button,
        ' and the minus button is always shown again.
        If Cur_Font.Size > 20 Then
            Font_Plus.Visible = False
        End If
        Font_Less.Visible = True

    End Sub

    ''' <summary>
    ''' This mirrors Font_Plus_Click with one unit less. When the header font drops below 6, for
    ''' example from 6 to 5, the minus button is hidden.
    ''' </summary>
    Private Sub Font_Less_Click(sender As Object, e As EventArgs) Handles Font_Less.Click
        Dim Cur_Font As Font
        Cur_Font = DataGridView2.DefaultCellStyle.Font
        Cur_Font = New Font(Cur_Font.Name, Cur_Font.Size - 1, Cur_Font.Style, Cur_Font.Unit)
        DataGridView2.DefaultCellStyle.Font = Cur_Font
        DataGridView2.RowsDefaultCellStyle.Font = Cur_Font
        Cur_Font = DataGridView2.ColumnHeadersDefaultCellStyle.Font
        Cur_Font = New Font(Cur_Font.Name, Cur_Font.Size - 1, Cur_Font.Style, Cur_Font.Unit)
        DataGridView2.ColumnHeadersDefaultCellStyle.Font = Cur_Font
        DataGridView2.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCells
        DataGridView2.Columns("LOCKED").Width = TextRenderer.MeasureText("Lock ", Cur_Font).Width + 3

        If Cur_Font.Size < 6 Then
            Font_Less.Visible = False
        End If
        Font_Plus.Visible = True

    End Sub

    Private Sub FontSizeAdjustmentToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FontSizeAdjustmentToolStripMenuItem.Click
        Dim cSearch As New Process()
        Try
            Process.Start("https://youtu.be/2VqF2JGQWng")
            cSearch.Dispose()

        Catch ex As System.Exception

        End Try
    End Sub

    Private Sub SplitPackagingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SplitPackagingToolStripMenuItem.Click
        Dim cSearch As New Process()
        Try
            Process.Start("https://youtu.be/mNoB9M21zlU")
            cSearch.Dispose()

        Catch ex As System.Exception

        End Try
    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        Merge.ShowDialog()
    End Sub

    Private Sub MergeSameNamePatientsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MergeSameNamePatientsToolStripMenuItem.Click
        Merge_Patients.ShowDialog()
        ' After the merge dialog closes, the refresh handler is called directly so the grid shows
        ' the merged patients.
        Refresh_Btn_Click(Me, Nothing)
    End Sub
End Class
