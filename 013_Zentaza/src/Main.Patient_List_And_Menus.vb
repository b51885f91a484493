' The patient list and menus of the Main form. Main_Datagrid_Load reads every PATIENT row into
' DataGridView2, applies the saved column layout, then hands the rows to Main_Grid_Paint, which
' colours and hides them. The Refresh button, a patient dialog closed with OK, Reset Sharing and
' the main column selection all reload through Main_Datagrid_Load. The active-only box, Search and
' Show All only repaint the rows already loaded. Opening a patient checks and sets the LOCKED
' column before PatientInfo is shown, and the print menus write encrypted job files into the data
' directory.
Imports Common

Partial Class Main

    Friend WithEvents Startup_Timer As New Timer
    Private Form_Loaded As Boolean = False
    Public IDNOS_To_Delete As New List(Of String)
    ' Milliseconds the last patient list load took; -1 asks for a full reload.
    Public Datagrid_Load_Time As Integer = -1

#Region "Patient list"

    ''' <summary>Reads every patient into the main grid, then paints it with the current filters.</summary>
    Public Sub Main_Datagrid_Load()
        ' Start time for Datagrid_Load_Time, which measures the read and the AddRange together.
        Dim Start As DateTime = Now
        Dim Cn As New SQL_Cls.SQL_Connectors(1)
        Dim Rows As New List(Of DataGridViewRow)
        ' Detaching SelectionChanged while rows are cleared and added keeps Set_Buttons and the
        ' logoff reset from firing for each passing selection. It is attached again only after
        ' ClearSelection, so a load ends with no selected row and a single Set_Buttons call.
        RemoveHandler DataGridView2.SelectionChanged, AddressOf DataGridView2_SelectionChanged
        DataGridView2.Rows.Clear()
        ' When the connection fails the grid stays empty, but the load time, layout, paint and
        ' button updates below still run.
        If Common.OpenConnection2(Cn.Conn, Common.Manual_Interface_DataBase, True, True) Then
            Cn.Cmd.CommandText = "SELECT * FROM PATIENT ORDER BY LASTNAME, FIRSTNAME"
            Cn.Rdr = Cn.Cmd.ExecuteReader
            ' Maps each result column name to its ordinal without regard to case, so a grid column
            ' matches a field by its DataPropertyName. A grid column with no matching field keeps
            ' an empty cell.
            Dim Fields As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
            For F As Integer = 0 To Cn.Rdr.FieldCount - 1
                Fields(Cn.Rdr.GetName(F)) = F
            Next
            While Cn.Rdr.Read
                Dim Row As New DataGridViewRow
                Row.CreateCells(DataGridView2)
                For Each Col As DataGridViewColumn In DataGridView2.Columns
                    ' Values are stored as strings; a database NULL becomes "" through DBNull's
                    ' ToString.
                    If Fields.ContainsKey(Col.DataPropertyName) Then Row.Cells(Col.Index).Value = Cn.Rdr(Fields(Col.DataPropertyName)).ToString
                Next
                Rows.Add(Row)
            End While
            Cn.Rdr.Close()
            Cn.Conn.Close()
        End If
        Cn.Dispose()
        ' Rows are built off the grid and added in one AddRange call instead of one Add per
        ' patient.
        DataGridView2.Rows.AddRange(Rows.ToArray)
        Datagrid_Load_Time = CInt((Now - Start).TotalMilliseconds)
        Apply_Patient_Columns(DataGridView2, Patient_Cols)
        ' A checked Show_Active_Only passes Show_All False, which hides suspended patients.
        Main_Grid_Paint(Not Show_Active_Only.Checked, Nothing)
        DataGridView2.ClearSelection()
        AddHandler DataGridView2.SelectionChanged, AddressOf DataGridView2_SelectionChanged
        Set_HL7_Error_Button()
        Set_Buttons()
    End Sub

    ''' <summary>Column order and visibility of a saved layout: "MAN INT VIEW MAIN" on the patient list, "MAN INT VIEW MEDS" on a patient's med grid.</summary>
    Public Sub Apply_Patient_Columns(ByVal Grid As DataGridView, ByVal Cols As List(Of GridView_Struc))
        ' A missing or empty layout leaves the grid's columns as they are.
        If Cols Is Nothing OrElse Cols.Count = 0 Then Exit Sub
        For Each Col As DataGridViewColumn In Grid.Columns
            ' Every column except IDNO and SUSPEND is hidden first. Only the columns listed in the
            ' layout are then shown again.
            If Col.Name <> "IDNO" And Col.Name <> "SUSPEND" Then Col.Visible = False
        Next
        ' Cols come in Col_loc order; each shown column goes right after the one placed before it
        ' (under Mono a column set to a DisplayIndex already taken may land before or after its holder).
        Dim Place As Integer = 1
        For Each Col_View In Cols
            If Grid.Columns.Contains(Col_View.Colname) Then
                ' A negative Col_loc keeps the column hidden and gives it no place.
                Grid.Columns(Col_View.Colname).Visible = Col_View.Col_loc >= 0
                ' The Place check keeps DisplayIndex in range. Once Place reaches the column
                ' count, the later shown columns keep their current position.
                If Col_View.Col_loc >= 0 And Place < Grid.Columns.Count Then
                    Grid.Columns(Col_View.Colname).DisplayIndex = Place
                    ' Place follows the index the column actually received rather than adding one
                    ' to the old Place. If A lands at 1, B goes to 2, and if B then lands at 3, C
                    ' goes to 4.
                    Place = Grid.Columns(Col_View.Colname).DisplayIndex + 1
                End If
                ' A size of zero or less keeps the column's current width.
                If Col_View.Size > 0 Then Grid.Columns(Col_View.Colname).Width = Col_View.Size
            End If
        Next
        ' SUSPEND is hidden even if the layout lists it, because Main_Grid_Paint still reads its
        ' value from the hidden cell.
        If Grid.Columns.Contains("SUSPEND") Then Grid.Columns("SUSPEND").Visible = False
    End Sub

    ''' <summary>
    ''' Suspended patients are coloured Coral and hidden unless Show_All; the filter text keeps the
    ''' patients whose last name, first name or file ID contains it.
    ''' </summary>
    Public Sub Main_Grid_Paint(ByVal Show_All As Boolean, ByVal IDNOS As List(Of String))
        ' The filter is trimmed and upper-cased once. An empty filter skips the text test.
        Dim Filter As String = Filter_Box.Text.Trim.ToUpper
        Dim Shown As Integer = 0
        For Each Row As DataGridViewRow In DataGridView2.Rows
            ' Only the exact value "Y" marks a patient as suspended; an empty cell counts as not
            ' suspended.
            Dim Susp As Boolean = If(Row.Cells("SUSPEND").Value, "").ToString = "Y"
            ' Cell 1 has its own style, which takes priority over the row default, so both are
            ' set. Setting Color.Empty on the others clears a Coral left over from an earlier
            ' paint.
            Row.Cells(1).Style.BackColor = If(Susp, Color.Coral, Color.Empty)
            Row.DefaultCellStyle.BackColor = If(Susp, Color.Coral, Color.Empty)
            ' With Show_All False, a suspended row stays hidden whatever the filter or the ID list
            ' say.
            Dim Visible As Boolean = Show_All Or Not Susp
            If Visible And Filter.Length > 0 Then
                ' Substring match on any of the three fields: the filter "mi" keeps a last name
                ' "SMITH".
                Visible = If(Row.Cells("LASTNAME").Value, "").ToString.ToUpper.Contains(Filter) OrElse
                          If(Row.Cells("FIRSTNAME").Value, "").ToString.ToUpper.Contains(Filter) OrElse
                          If(Row.Cells("PID").Value, "").ToString.ToUpper.Contains(Filter)
            End If
            ' A search result list keeps only the rows whose IDNO appears in it, compared as text.
            ' Nothing means no restriction.
            If Visible And IDNOS IsNot Nothing Then Visible = IDNOS.Contains(If(Row.Cells("IDNO").Value, "").ToString)
            ' The current cell cannot be hidden, so it is given up first.
            If Not Visible AndAlso DataGridView2.CurrentRow Is Row Then DataGridView2.CurrentCell = Nothing
            Row.Visible = Visible
            If Visible Then Shown += 1
        Next
        Nb_Patients.Text = Shown.ToString & " Patients"
        ' Show All appears only while a search list is applied. Its click repaints with Nothing,
        ' which drops the restriction.
        Showall_button.Visible = IDNOS IsNot Nothing
    End Sub

    ''' <summary>
    ''' Stores the setting in Manual_Config and repaints without re-reading the table. Any search
    ''' restriction is dropped as well.
    ''' </summary>
    Private Sub Active_Only_Checkchanged(sender As Object, e As EventArgs)
        Manual_Config.Show_Active_Only = Show_Active_Only.Checked
        Main_Grid_Paint(Not Show_Active_Only.Checked, Nothing)
    End Sub

    Private Sub Refresh_Btn_Click(sender As Object, e As EventArgs) Handles Refresh_Btn.Click
        Reset_Auto_Logoff_Timer()
        Datagrid_Load_Time = -1
        Main_Datagrid_Load()
    End Sub

    Private Sub DataGridView2_SelectionChanged(sender As Object, e As EventArgs)
        Reset_Auto_Logoff_Timer()
        Set_Buttons()
    End Sub

    Private Sub Search_Button_Click(sender As Object, e As EventArgs) Handles Search_Button.Click
        Reset_Auto_Logoff_Timer()
        If Search_Dlg.ShowDialog = DialogResult.OK Then
            ' Search results are painted with Show_All True, so matching suspended patients are
            ' listed too.
            Main_Grid_Paint(True, Search_Dlg.Res)
        End If
    End Sub

    Private Sub Showall_button_Click(sender As Object, e As EventArgs) Handles Showall_button.Click
        Main_Grid_Paint(Not Show_Active_Only.Checked, Nothing)
    End Sub

    ''' <summary>The HL7 button shows how many HL7 messages wait for review (ACTION empty).</summary>
    Public Sub Set_HL7_Error_Button()
        Dim Cn As New SQL_Cls.SQL_Connectors(1)
        Dim Count As Integer = 0
        If Common.OpenConnection2(Cn.Conn, Common.Manual_Interface_DataBase, True, True) Then
            ' Rows whose ACTION is NULL do not equal '' in SQL and are not counted.
            Cn.Cmd.CommandText = "SELECT COUNT(*) FROM HL7 WHERE ACTION = ''"
            Try
                ' A failed query leaves Count at 0, which hides the button.
                Count = CInt(Cn.Cmd.ExecuteScalar)
            Catch ex As Exception
            End Try
            Cn.Conn.Close()
        End If
        Cn.Dispose()
        HL7_Button.Visible = Count > 0
        HL7_Button.Text = "HL7 Errors (" & Count.ToString & ")"
    End Sub

#End Region

#Region "Patient edit"

    ''' <summary>
    ''' The patient's lock: "user|workstation" (or "1") while someone has it open, "" when free.
    ''' </summary>
    Public Function is_Locked_By(ByVal ID_No As String) As String
        Dim Cn As New SQL_Cls.SQL_Connectors(1)
        Dim Lock As String = ""
        If Common.OpenConnection2(Cn.Conn, Common.Manual_Interface_DataBase, True, True) Then
            Cn.Cmd.CommandText = "SELECT LOCKED FROM PATIENT WHERE IDNO = @ID"
            ' ID_No must hold a number, since CInt is applied before the query.
            Cn.Cmd.Parameters.AddWithValue("@ID", CInt(ID_No))
            ' A missing row or a NULL LOCKED value gives "".
            Lock = If(Cn.Cmd.ExecuteScalar, "").ToString.Trim
            Cn.Conn.Close()
        End If
        Cn.Dispose()
        ' "0" (what Reset Sharing writes) and "False" both count as free; any other text, such as
        ' "1", is returned as the lock.
        If Lock = "0" Or Lock.ToUpper = "FALSE" Then Lock = ""
        Return Lock
    End Function

    Private Sub Open_Patient(ByVal Act As String, ByVal ID_No As Integer)
        Reset_Auto_Logoff_Timer()
        ' A new patient has no row yet, so there is no lock to check.
        If Act <> "New" Then
            Dim LckBy As String = is_Locked_By(ID_No.ToString)
            If LckBy.Length > 0 Then
                ' The stored "user|workstation" is shown as "user on workstation".
                MsgBox("This patient is currently in use by " & LckBy.Replace("|", " on ") & vbCrLf & "It is opened in view mode." & vbCrLf & "You can use the Menu 'Other... -> Reset Sharing' to remove the lock.")
                Act = "View"
            ElseIf Can_Edit Then
                ' The lock is set only when the patient is free and the user has edit rights; a
                ' viewer never locks the patient.
                Set_Patient_Lock(ID_No, True)
            End If
        End If
        ' Can_Edit is shared state read by the patient form, so it is lowered for View and
        ' restored after the dialog whatever its result.
        Dim Save_Edit As Boolean = Can_Edit
        If Act = "View" Then Can_Edit = False
        Load_Patient_Form(Act, ID_No)
        Dim Res As DialogResult = PatientInfo.ShowDialog()
        Can_Edit = Save_Edit
        PatientInfo.Dispose()
        If Res = DialogResult.OK Then
            ' The ID is read before the reload so the same patient can be found and selected in
            ' the new rows.
            Dim Current_ID As Integer = Patient_Info_Module.IDNO
            Main_Datagrid_Load()
            For Each Row As DataGridViewRow In DataGridView2.Rows
                ' Only a visible row is selected. If the filter hides the patient, nothing is
                ' selected or scrolled. Selecting a row fires SelectionChanged, which updates the
                ' buttons.
                If Row.Visible AndAlso If(Row.Cells("IDNO").Value, "").ToString = Current_ID.ToString Then
                    Row.Selected = True
                    DataGridView2.FirstDisplayedScrollingRowIndex = Row.Index
                    Exit For
                End If
            Next
        End If
    End Sub

    Private Sub NewButton_Click(sender As Object, e As EventArgs) Handles NewButton.Click
        Open_Patient("New", 0)
    End Sub

    Private Sub EditButton_Click(sender As Object, e As EventArgs) Handles EditButton.Click
        If DataGridView2.SelectedRows.Count = 0 Then Exit Sub
        Open_Patient(If(Can_Edit, "Edit", "View"), CInt(DataGridView2.SelectedRows(0).Cells("IDNO").Value))
    End Sub

    Private Sub DataGridView2_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellDoubleClick
        ' A header click reports ColumnIndex -1; Math.Max reads column 0 instead. Double clicks on
        ' ADDINFO cells do not open the patient.
        If e.RowIndex >= 0 AndAlso DataGridView2.Columns(Math.Max(0, e.ColumnIndex)).Name <> "ADDINFO" Then EditButton_Click(sender, e)
    End Sub

    ''' <summary>Frees every patient lock (after a crash left patients marked as in use).</summary>
    Private Sub ResetSharingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResetSharingToolStripMenuItem.Click
        Reset_Auto_Logoff_Timer()
        If MsgBox("Remove the sharing lock of every patient ?" & vbCrLf & "Make sure no one else is editing a patient.", MsgBoxStyle.YesNo, "Reset Sharing") <> MsgBoxResult.Yes Then Exit Sub
        Dim Cn As New SQL_Cls.SQL_Connectors(1)
        If Common.OpenConnection2(Cn.Conn, Common.Manual_Interface_DataBase, True, True) Then
            ' Writes '0', which is_Locked_By reads as free, on every row.
            Cn.Cmd.CommandText = "UPDATE PATIENT SET LOCKED = '0'"
            Cn.Cmd.ExecuteNonQuery()
            Cn.Conn.Close()
        End If
        Cn.Dispose()
        Main_Datagrid_Load()
    End Sub

#End Region

#Region "Menus"

    Private Sub Exit_Button_Click(sender As Object, e As EventArgs) Handles Exit_Button.Click, ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>Print selection for every listed patient.</summary>
    Private Sub Printall_Btn_Click(sender As Object, e As EventArgs) Handles Printall_Btn.Click
        Reset_Auto_Logoff_Timer()
        ' The dialog's Tag carries its preselection: empty here, a date and ID list in
        ' PrintCurrent_Btn_Click.
        PrintAll_Dialog.Tag = ""
        PrintAll_Dialog.ShowDialog()
    End Sub

    ''' <summary>Print selection for the selected patients, starting tomorrow.</summary>
    Private Sub PrintCurrent_Btn_Click(sender As Object, e As EventArgs) Handles PrintCurrent_Btn.Click, PrintCurrent_Btn2.Click, PrintToolStripMenuItem.Click
        Reset_Auto_Logoff_Timer()
        Dim IDs As New List(Of String)
        For Each Row As DataGridViewRow In DataGridView2.SelectedRows
            IDs.Add(Row.Cells("IDNO").Value.ToString)
        Next
        If IDs.Count = 0 Then Exit Sub
        ' Tag format is the date of tomorrow as "yyyy-MM-dd", a colon, then comma-joined IDs, such
        ' as "yyyy-MM-dd:12,57" for patients 12 and 57. It is cleared afterwards so a later
        ' print-all call does not inherit it.
        PrintAll_Dialog.Tag = Format(Today.AddDays(1), "yyyy-MM-dd") & ":" & String.Join(",", IDs)
        PrintAll_Dialog.ShowDialog()
        PrintAll_Dialog.Tag = ""
    End Sub

    Private Sub CustomExport_MenuItem_Click(sender As Object, e As EventArgs) Handles CustomExport_MenuItem.Click
        Reset_Auto_Logoff_Timer()
        Custom_Export.ShowDialog()
    End Sub

    Private Sub MainScreen_ColSelect_Click(sender As Object, e As EventArgs) Handles MainScreen_ColSelect_ToolStripMenuItem.Click
        Reset_Auto_Logoff_Timer()
        ' sColView tells SelectColumnView which layout to edit. Only the main view needs the grid
        ' reloaded, because the other two layouts are applied in other forms.
        sColView = Non_SQL.Main_View
        If SelectColumnView.ShowDialog = DialogResult.OK Then
            Load_ManualConfig()
            Main_Datagrid_Load()
        End If
    End Sub

    Private Sub PatientInfo_ColSelect_Click(sender As Object, e As EventArgs) Handles PatientInfo_ColSelect_ToolStripMenuItem.Click
        Reset_Auto_Logoff_Timer()
        sColView = Non_SQL.Meds_View
        If SelectColumnView.ShowDialog = DialogResult.OK Then Load_ManualConfig()
    End Sub

    Private Sub PrintSelectionScreenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintSelectionScreenToolStripMenuItem.Click
        Reset_Auto_Logoff_Timer()
        sColView = Non_SQL.PrtSel_View
        If SelectColumnView.ShowDialog = DialogResult.OK Then Load_ManualConfig()
    End Sub

    Private Sub ViewLogsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewLogsToolStripMenuItem.Click
        Reset_Auto_Logoff_Timer()
        View_Logs.ShowDialog()
    End Sub

    ''' <summary>Next-due calendar: the options of Calendar_Print and the listed patients, as a print job.</summary>
    Private Sub CalendarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CalendarToolStripMenuItem.Click
        Reset_Auto_Logoff_Timer()
        If Calendar_Print.ShowDialog <> DialogResult.OK Then Exit Sub
        Dim Lines As New List(Of String)
        With Calendar_Print
            ' Header line: T CALENDAR, start and end dates, combo index, then the five option
            ' boxes as True/False, all separated by "|".
            Lines.Add("T CALENDAR|" & Format(.Start_Date.Value, "yyyy-MM-dd") & "|" & Format(.End_Date.Value, "yyyy-MM-dd") & "|" & .ComboBox1.SelectedIndex.ToString & "|" &
                      String.Join("|", { .Cal_Facility.Checked.ToString, .Cal_Facility_Page.Checked.ToString, .Cal_Suspend.Checked.ToString, .Cal_Comments.Checked.ToString, .Other_Info_CB.Checked.ToString}))
            For Each Row As DataGridViewRow In DataGridView2.Rows
                ' With Cal_Suspend checked, every row is written, including rows hidden by the
                ' filter or by a search, not only suspended ones.
                If Row.Visible Or .Cal_Suspend.Checked Then Lines.Add("P|" & Row.Cells("IDNO").Value.ToString)
            Next
        End With
        Write_Print_Job(Non_SQL.DispCalendar, Lines)
    End Sub

    ''' <summary>Patient list: the chosen facilities of Print_Suspended, as a print job.</summary>
    Private Sub PrintPatientListToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles PrintPatientListToolStripMenuItem1.Click
        Reset_Auto_Logoff_Timer()
        If Print_Suspended.ShowDialog <> DialogResult.OK Then Exit Sub
        ' Header line with the combo index and the comments flag, followed by one F line for each
        ' checked facility.
        Dim Lines As New List(Of String) From {"T PATIENTLIST|" & Print_Suspended.ComboBox1.SelectedIndex.ToString & "|" & Print_Suspended.Include_Comments.Checked.ToString}
        For Each Item In Print_Suspended.FacilityCListBox.CheckedItems
            Lines.Add("F|" & Item.ToString)
        Next
        Write_Print_Job(Non_SQL.Disp_SNList, Lines)
    End Sub

    Private Sub Write_Print_Job(ByVal Job_File As String, ByVal Lines As List(Of String))
        ' While a print is in progress, nothing is written and no message is shown.
        If Common.Print_In_Progress() Then Exit Sub
        Try
            ' The lines are joined with CRLF, encrypted as one string and written over any
            ' existing job file of that name in the data directory.
            IO.File.WriteAllText(Global.Common.SQL_Cls.DataDir & Job_File, Cmn_NonSQL.AES_Encrypt(String.Join(ControlChars.CrLf, Lines)))
        Catch ex As Exception
            MsgBox("Unable To write the print file - " & ex.Message)
        End Try
    End Sub

#End Region

End Class
