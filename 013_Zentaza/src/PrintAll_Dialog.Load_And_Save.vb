' Loads, saves and acts on the state of the print-all dialog. On load it copies the non-suspended
' patient rows from the main grid into PrintAll_DGV, or only the IDs passed in Tag. It builds the
' distinct facility list, sets the date limits and the default day count, and restores the report
' menu ticks from Manual_Config before attaching the change handlers. OK gathers every row with
' any print flag into Print_Liste, hands it to PrintInfo.File_Creation and then clears it. The two
' save routines write column widths and menu ticks back only when they differ from Manual_Config,
' then reload it so both stay in step.
Imports System.Reflection
Imports Common.Non_SQL
Imports Common.SQL_Cls

Partial Public Class PrintAll_Dialog
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Compares each stored column width in Print_Cols with the live width of the visible grid
    ''' column bound to the same name. Hidden or unmatched columns keep their stored size. If
    ''' several visible columns match, the last one checked wins.
    ''' </summary>
    Private Sub Save_Column_Width()
        Dim Change As Boolean
        Dim view_item As GridView_Struc
        Dim Temp_Column As List(Of GridView_Struc) = New List(Of GridView_Struc)
        Change = False
        For Ind As Integer = 0 To Print_Cols.Count - 1
            view_item = Print_Cols(Ind)
            For k As Integer = 0 To PrintAll_DGV.Columns.Count - 1
                If PrintAll_DGV.Columns(k).DataPropertyName = Print_Cols(Ind).Colname And PrintAll_DGV.Columns(k).Visible = True Then
                    If (Print_Cols(Ind).Size <> PrintAll_DGV.Columns(k).Width) Then
                        Change = True
                        view_item.Size = PrintAll_DGV.Columns(k).Width
                    End If
                End If
            Next k
            ' Every entry is added, changed or not, because Save_GridView receives the full column
            ' set and not just the differences.
            Temp_Column.Add(view_item)
        Next Ind
        ' Writing happens only when at least one width moved. Reloading afterwards refreshes
        ' Print_Cols, so the next comparison runs against the saved values.
        If Change Then
            Common.Save_GridView(Temp_Column, "MAN INT VIEW PRTSEL")
            Load_ManualConfig()
        End If
        Temp_Column.Clear()
    End Sub

    ''' <summary>
    ''' Returns True only when a menu tick differs from Manual_Config and the database connection
    ''' opens. With no change, or a failed connection, the function keeps its default of False.
    ''' </summary>
    Public Function Save_PRTSEL_Config() As Boolean
        Dim SQL_Conn = New SQLite_Connectors(1)
        If MedAdminReportMARToolStripMenuItem.Checked <> Manual_Config.MI_PRTSEL_MAR Or
            MedVerifReportMVRToolStripMenuItem.Checked <> Manual_Config.MI_PRTSEL_MVR Or
            MedDeliveryChecklistMDCToolStripMenuItem.Checked <> Manual_Config.MI_PRTSEL_MDC Or
            PhysORderSheetPOSToolStripMenuItem.Checked <> Manual_Config.MI_PRTSEL_POS Or
            ProfileReportToolStripMenuItem.Checked <> Manual_Config.MI_PRTSEL_Profile Or
            RxListRxLstToolStripMenuItem.Checked <> Manual_Config.MI_PRTSEL_RxList Or
            MedicationForecastToolStripMenuItem.Checked <> Manual_Config.MI_PRTSEL_MFR Or
            PRNSheetToolStripMenuItem.Checked <> Manual_Config.MI_PRTSEL_Prn_Sheet Or
            POC_ToolStripMenuItem.Checked <> Manual_Config.MI_PRTSEL_POC Or
            MOR_ToolStripMenuItem.Checked <> Manual_Config.MI_PRTSEL_MOR Or
            ControlledDrugReportCDRToolStripMenuItem.Checked <> Manual_Config.MI_PRTSEL_Ctrl_Drug Then
            ' The old PRTSEL rows are removed first and then all eleven are inserted again.
            ' Because of this, the table holds exactly one row per report type, whichever ticks
            ' changed.
            If Common.OpenConnection2(SQL_Conn.Conn, Common.Manual_Interface_DataBase, True, True) Then
                Save_PRTSEL_Config = True
                SQL_Conn.Trx = SQL_Conn.Conn.BeginTransaction
                SQL_Conn.Cmd.Transaction = SQL_Conn.Trx
                SQL_Conn.Cmd.CommandText = "DELETE FROM MAN_CONFIG WHERE ITEM LIKE 'MAN INT PRTSEL%'"
                SQL_Conn.Cmd.ExecuteNonQuery()
                SQL_Conn.Trx.Commit()
                '   have to recreate everything!
                SQL_Conn.Cmd.CommandText = "INSERT INTO MAN_CONFIG ( ITEM, VALUECHAR, VALUEINT, KEEP) VALUES ('MAN INT PRTSEL MAR','" & MedAdminReportMARToolStripMenuItem.Checked.ToString & "',0,'Y') "
                SQL_Conn.Cmd.ExecuteNonQuery()
                SQL_Conn.Cmd.CommandText = "INSERT INTO MAN_CONFIG ( ITEM, VALUECHAR, VALUEINT, KEEP) VALUES ('MAN INT PRTSEL MDC','" & MedDeliveryChecklistMDCToolStripMenuItem.Checked.ToString & "',0,'Y') "
                SQL_Conn.Cmd.ExecuteNonQuery()
                SQL_Conn.Cmd.CommandText = "INSERT INTO MAN_CONFIG ( ITEM, VALUECHAR, VALUEINT, KEEP) VALUES ('MAN INT PRTSEL MVR','" & MedVerifReportMVRToolStripMenuItem.Checked.ToString & "',0,'Y') "
                SQL_Conn.Cmd.ExecuteNonQuery()
                SQL_Conn.Cmd.CommandText = "INSERT INTO MAN_CONFIG ( ITEM, VALUECHAR, VALUEINT, KEEP) VALUES ('MAN INT PRTSEL POS','" & PhysORderSheetPOSToolStripMenuItem.Checked.ToString & "',0,'Y') "
                SQL_Conn.Cmd.ExecuteNonQuery()
                SQL_Conn.Cmd.CommandText = "INSERT INTO MAN_CONFIG ( ITEM, VALUECHAR, VALUEINT, KEEP) VALUES ('MAN INT PRTSEL RXLIST','" & RxListRxLstToolStripMenuItem.Checked.ToString & "',0,'Y') "
                SQL_Conn.Cmd.ExecuteNonQuery()
                SQL_Conn.Cmd.CommandText = "INSERT INTO MAN_CONFIG ( ITEM, VALUECHAR, VALUEINT, KEEP) VALUES ('MAN INT PRTSEL PROFILE','" & ProfileReportToolStripMenuItem.Checked.ToString & "',0,'Y') "
                SQL_Conn.Cmd.ExecuteNonQuery()
                SQL_Conn.Cmd.CommandText = "INSERT INTO MAN_CONFIG ( ITEM, VALUECHAR, VALUEINT, KEEP) VALUES ('MAN INT PRTSEL PRN_SHEET','" & PRNSheetToolStripMenuItem.Checked.ToString & "',0,'Y') "
                SQL_Conn.Cmd.ExecuteNonQuery()
                SQL_Conn.Cmd.CommandText = "INSERT INTO MAN_CONFIG ( ITEM, VALUECHAR, VALUEINT, KEEP) VALUES ('MAN INT PRTSEL MFR','" & MedicationForecastToolStripMenuItem.Checked.ToString & "',0,'Y') "
                SQL_Conn.Cmd.ExecuteNonQuery()
                SQL_Conn.Cmd.CommandText = "INSERT INTO MAN_CONFIG ( ITEM, VALUECHAR, VALUEINT, KEEP) VALUES ('MAN INT PRTSEL POC','" & POC_ToolStripMenuItem.Checked.ToString & "',0,'Y') "
                SQL_Conn.Cmd.ExecuteNonQuery()
                SQL_Conn.Cmd.CommandText = "INSERT INTO MAN_CONFIG ( ITEM, VALUECHAR, VALUEINT, KEEP) VALUES ('MAN INT PRTSEL MOR','" & MOR_ToolStripMenuItem.Checked.ToString & "',0,'Y') "
                SQL_Conn.Cmd.ExecuteNonQuery()
                SQL_Conn.Cmd.CommandText = "INSERT INTO MAN_CONFIG ( ITEM, VALUECHAR, VALUEINT, KEEP ) VALUES ('MAN INT PRTSEL CTRL DRUG','" & ControlledDrugReportCDRToolStripMenuItem.Checked.ToString & "',0,'Y') "
                SQL_Conn.Cmd.ExecuteNonQuery()
                SQL_Conn.Conn.Close()
            End If
            ' Runs even when the connection failed, so Manual_Config is re-read in either case.
            Call Load_ManualConfig()
        End If
        Call SQL_Conn.Dispose()
    End Function

    ''' <summary>
    ''' Builds Print_Liste from every grid row that has at least one of the twelve print flags
    ''' checked. An empty cell converts to False through CBool.
    ''' </summary>
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Dim Item As Prt_List
        Item = New Prt_List
        Print_Liste.Clear()
        '   Fill the current List
        For Ind As Integer = 0 To PrintAll_DGV.RowCount - 1
            If CBool(PrintAll_DGV.Rows(Ind).Cells(Type_Label).Value) Or CBool(PrintAll_DGV.Rows(Ind).Cells("MAR").Value) Or
                CBool(PrintAll_DGV.Rows(Ind).Cells("POS").Value) Or CBool(PrintAll_DGV.Rows(Ind).Cells("MDC").Value) Or
                CBool(PrintAll_DGV.Rows(Ind).Cells("MVR").Value) Or CBool(PrintAll_DGV.Rows(Ind).Cells("MFR").Value) Or
                CBool(PrintAll_DGV.Rows(Ind).Cells("PROFILE").Value) Or CBool(PrintAll_DGV.Rows(Ind).Cells("SHEET").Value) Or
                CBool(PrintAll_DGV.Rows(Ind).Cells("CDR").Value) Or CBool(PrintAll_DGV.Rows(Ind).Cells("POC").Value) Or
                CBool(PrintAll_DGV.Rows(Ind).Cells("MOR").Value) Or CBool(PrintAll_DGV.Rows(Ind).Cells("RXLIST").Value) Then
                Item.ID = PrintAll_DGV.Rows(Ind).Cells("IDNO").Value.ToString
                Item.Label = CBool(PrintAll_DGV.Rows(Ind).Cells(Type_Label).Value)
                Item.MAR = CBool(PrintAll_DGV.Rows(Ind).Cells("MAR").Value)
                Item.POS = CBool(PrintAll_DGV.Rows(Ind).Cells("POS").Value)
                Item.MDC = CBool(PrintAll_DGV.Rows(Ind).Cells("MDC").Value)
                Item.MVR = CBool(PrintAll_DGV.Rows(Ind).Cells("MVR").Value)
                Item.RxList = CBool(PrintAll_DGV.Rows(Ind).Cells("RXLIST").Value)
                Item.Profile = CBool(PrintAll_DGV.Rows(Ind).Cells("PROFILE").Value)
                Item.PRN_Sheet = CBool(PrintAll_DGV.Rows(Ind).Cells("SHEET").Value)
                Item.MFR = CBool(PrintAll_DGV.Rows(Ind).Cells("MFR").Value)
                Item.CDR = CBool(PrintAll_DGV.Rows(Ind).Cells("CDR").Value)
                Item.MOR = CBool(PrintAll_DGV.Rows(Ind).Cells("MOR").Value)
                Item.POC = CBool(PrintAll_DGV.Rows(Ind).Cells("POC").Value)
                ' Empty_MAR is not stored per row. It comes from the single dialog check box, so
                ' every listed row gets the same value.
                Item.Empty_MAR = Gen_Empty_MAR.Checked
                Item.LASTNAME = CStr(PrintAll_DGV.Rows(Ind).Cells("LASTNAME").Value)
                Item.FIRSTNAME = CStr(PrintAll_DGV.Rows(Ind).Cells("FIRSTNAME").Value)
                Item.PID = CStr(PrintAll_DGV.Rows(Ind).Cells("PID").Value)
                Item.Facility = CStr(PrintAll_DGV.Rows(Ind).Cells("FACILITY_ID").Value)
                Print_Liste.Add(Item)
            End If
        Next
        ' Print_Liste is filled just before this call and cleared right after it, so the list only
        ' holds the selection while the files are being made. The day count is passed as text.
        PrintInfo.File_Creation(Start_Date.Value, Num_Days.Value.ToString, Fill_Date.Value, Out_Of_Cycle.Checked)
        Print_Liste.Clear()
        DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs in a set order. Rows are loaded while the width handler is detached. Date limits, day
    ''' count and facility list are built next, then the menu ticks are restored. The change
    ''' handlers are attached last, so setting up the dialog does not trigger the save routines.
    ''' </summary>
    Private Sub PrintAll_Dialog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim DateEnd As Date
        Dim Time_Elapse As Double
        Dim Included_ID As String
        Dim Ind As Integer

        Me.Icon = Common.Get_App_Icon(False)

        ' Double buffering is a protected property of the grid, so it is set through reflection.
        ' It is turned on only outside remote terminal sessions.
        If SystemInformation.TerminalServerSession = False Then
            Dim dgvType As Type = PrintAll_DGV.[GetType]()
            Dim pi As PropertyInfo = dgvType.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
            pi.SetValue(PrintAll_DGV, True, Nothing)
        End If
        Dim spl_res() As String = {}
        Dim Start_Time As Date
        Dim Sp_Range() As String
        ' Detached so that clearing and filling the grid cannot start Save_Column_Width.
        RemoveHandler PrintAll_DGV.ColumnWidthChanged, AddressOf Me.DataGridView2_ColumnWidthChanged
        PrintAll_DGV.Rows.Clear()
        Fill_Date.Value = Today
        Out_Of_Cycle.Checked = False
        Start_Time = Now()
        Dim tmprow As DataGridViewRow
        Dim LoadProfile As Boolean

        Dim allrows As List(Of DataGridViewRow) = New List(Of DataGridViewRow)
        ' Tag has the form "date:id,id,...". The date before the colon becomes the start date.
        ' Parsing falls back to 31 Dec 2099 when it fails.
        If Me.Tag.ToString.Length > 0 Then
            Sp_Range = Split(CStr(Me.Tag), ":")
            ' MinDate is lowered first because DateTimePicker throws when Value is set below
            ' MinDate.
            If Main_Module.Cmn_NonSQL.Return_Date(Sp_Range(0), #12/31/2099#).Date < Start_Date.MinDate Then
                Start_Date.MinDate = Main_Module.Cmn_NonSQL.Return_Date(Sp_Range(0), #12/31/2099#).Date
            End If
            Start_Date.Value = Main_Module.Cmn_NonSQL.Return_Date(Sp_Range(0), #12/31/2099#).Date
            spl_res = Split(Sp_Range(1), ",")
        Else
            Start_Date.Value = Now.Date.AddDays(1)
        End If
        LoadProfile = True
        ' With an ID list, a main-grid row is loaded only if its IDNO appears in that list.
        ' Without one, every row is a candidate. Suspended rows ("Y") are always left out.
        For Ind = 0 To Main.DataGridView2.RowCount - 1
            LoadProfile = True
            If spl_res.Length > 0 Then
                LoadProfile = False
                For Ind_Inc As Integer = 0 To spl_res.Length - 1
                    If Main.DataGridView2.Rows(Ind).Cells("IDNO").Value.ToString = spl_res(Ind_Inc).ToString Then
                        LoadProfile = True
                        Exit For
                    End If
                Next Ind_Inc
            End If
            If Main.DataGridView2.Rows(Ind).Cells("SUSPEND").Value = "Y" Then LoadProfile = False

            If LoadProfile Then
                tmprow = New DataGridViewRow()
                tmprow.CreateCells(PrintAll_DGV)
                ' Copies the first eleven columns. Each PrintAll_DGV column is looked up by name
                ' in the main grid, so column positions in the two grids may differ.
                For Ind_col As Integer = 0 To 10
                    tmprow.Cells(Ind_col).Value = Main.DataGridView2.Rows(Ind).Cells(PrintAll_DGV.Columns(Ind_col).Name).Value
                Next Ind_col
                allrows.Add(tmprow)
            End If
        Next Ind
        ' All rows are added in one call instead of one at a time, which avoids a grid refresh per
        ' row.
        PrintAll_DGV.Rows.AddRange(allrows.ToArray)
        Time_Elapse = (Now - Start_Time).Milliseconds
        DateEnd = Now.Date.AddDays(-90)
        ' Resetting the range to today-90 through today+365 also clamps Value. For example, a Tag
        ' date 100 days back is moved up to today-90.
        Start_Date.MinDate = DateEnd
        DateEnd = Now.Date.AddDays(365)
        Start_Date.MaxDate = DateEnd
        '   default for Number of days
        If spl_res.Length > 0 Then
            Num_Days.Value = Get_Num_Days_From_IDNOS(spl_res)
        ElseIf Config.Std.Monthly_Fill Then
            Num_Days.Value = Date.DaysInMonth(Start_Date.Value.Year, Start_Date.Value.Month)
        Else
            Num_Days.Value = Config.Std.NbDays_Default
        End If
        PatientList.Clear()
        FacilityList.Clear()
        FacilityCListBox.Items.Clear()
        For Ind = 0 To PrintAll_DGV.RowCount - 1
            PrintAll_DGV.Rows(Ind).Selected = False
            ' Because the row was just deselected, PatientList starts with one False entry per
            ' grid row.
            PatientList.Add(PrintAll_DGV.Rows(Ind).Selected)
            FacilityList.Add(PrintAll_DGV.Rows(Ind).Cells("FACILITY_ID").Value.ToString.ToUpper.Trim)
        Next
        ' Sorting puts equal facility IDs next to each other, which the loop below relies on.
        FacilityList.Sort()
        Included_ID = ""
        If FacilityList.Count > 0 Then
            Included_ID = FacilityList(0)
        End If
        ' Removes duplicates in place. Ind marks the first position after the last kept value. For
        ' [A,A,B,B,C], the first A at index 1 is removed, then B is kept and its copy removed,
        ' then C is kept, leaving [A,B,C].
        Ind = 1
        While Ind < FacilityList.Count
            While Ind < FacilityList.Count AndAlso FacilityList(Ind) = Included_ID
                FacilityList.RemoveAt(Ind)
            End While
            If Ind < FacilityList.Count Then
                Included_ID = FacilityList(Ind)
                Ind += 1
            End If
        End While
        For Ind = 0 To FacilityList.Count - 1
            FacilityCListBox.Items.Add(FacilityList(Ind))
        Next
        For Ind = 0 To FacilityCListBox.Items.Count - 1
            FacilityCListBox.SetSelected(Ind, False)
        Next
        Chk_Fac_MAR.Checked = False
        Chk_Fac_POS.Checked = False
        Chk_Fac_Label.Checked = False
        Chk_Fac_MDC.Checked = False
        Chk_Fac_MVR.Checked = False
        Chk_Fac_RxList.Checked = False
        Chk_Fac_Profile.Checked = False
        Chk_Fac_PRN_Sheet.Checked = False
        Chk_Fac_Med_ForeCast.Checked = False
        Chk_Fac_Ctrl_Drug.Checked = False
        Chk_Fac_POC.Checked = False
        Chk_Fac_MOR.Checked = False
        ' Print actions and the empty-MAR option start disabled. They stay that way until a
        ' selection handler enables them.
        OK_Button.Enabled = False
        Print_SElect_Btn.Enabled = False
        Gen_Empty_MAR.Checked = False
        Gen_Empty_MAR.Enabled = False
        PrintAll_DGV.ClearSelection()
        For Ind = 0 To PrintAll_DGV.Rows.Count - 1
            PrintAll_DGV.Rows(Ind).Cells("MDC").Style.BackColor = Color.LightYellow
            PrintAll_DGV.Rows(Ind).Cells("MVR").Style.BackColor = Color.LightYellow
        Next

        ' When IDs were passed in, the Select All handler runs at once, so the preselected
        ' patients are ready to print.
        If Me.Tag.ToString.Length > 0 Then
            Call SelectAll_Btn_Click(Me, Nothing)
        End If

        ' Ticks are restored before the CheckStateChanged handlers below are attached, so loading
        ' them does not fire those handlers.
        MedAdminReportMARToolStripMenuItem.Checked = Manual_Config.MI_PRTSEL_MAR
        MedDeliveryChecklistMDCToolStripMenuItem.Checked = Manual_Config.MI_PRTSEL_MDC
        MedVerifReportMVRToolStripMenuItem.Checked = Manual_Config.MI_PRTSEL_MVR
        PhysORderSheetPOSToolStripMenuItem.Checked = Manual_Config.MI_PRTSEL_POS
        ProfileReportToolStripMenuItem.Checked = Manual_Config.MI_PRTSEL_Profile
        RxListRxLstToolStripMenuItem.Checked = Manual_Config.MI_PRTSEL_RxList
        PRNSheetToolStripMenuItem.Checked = Manual_Config.MI_PRTSEL_Prn_Sheet
        MedicationForecastToolStripMenuItem.Checked = Manual_Config.MI_PRTSEL_MFR
        ControlledDrugReportCDRToolStripMenuItem.Checked = Manual_Config.MI_PRTSEL_Ctrl_Drug
        POC_ToolStripMenuItem.Checked = Manual_Config.MI_PRTSEL_POC
        MOR_ToolStripMenuItem.Checked = Manual_Config.MI_PRTSEL_MOR
        Call Set_CheckBox_Loc()
        AddHandler ProfileReportToolStripMenuItem.CheckStateChanged, AddressOf Profile_CheckChanged
        AddHandler RxListRxLstToolStripMenuItem.CheckStateChanged, AddressOf RxList_CheckChanged
        AddHandler MedAdminReportMARToolStripMenuItem.CheckStateChanged, AddressOf MAR_CheckChanged
        AddHandler MedDeliveryChecklistMDCToolStripMenuItem.CheckStateChanged, AddressOf MDC_CheckChanged
        AddHandler MedVerifReportMVRToolStripMenuItem.CheckStateChanged, AddressOf MVR_CheckChanged
        AddHandler PhysORderSheetPOSToolStripMenuItem.CheckStateChanged, AddressOf POS_CheckChanged
        AddHandler PRNSheetToolStripMenuItem.CheckStateChanged, AddressOf Prn_Sheet_CheckChanged
        AddHandler MedicationForecastToolStripMenuItem.CheckStateChanged, AddressOf MFR_CheckChanged
        AddHandler ControlledDrugReportCDRToolStripMenuItem.CheckStateChanged, AddressOf CDR_CheckChanged
        AddHandler POC_ToolStripMenuItem.CheckStateChanged, AddressOf POC_CheckChanged
        AddHandler MOR_ToolStripMenuItem.CheckStateChanged, AddressOf MOR_CheckChanged
        ' Removing before adding keeps exactly one width handler attached. Removing a handler that
        ' is not attached does nothing.
        RemoveHandler PrintAll_DGV.ColumnWidthChanged, AddressOf Me.DataGridView2_ColumnWidthChanged
        AddHandler PrintAll_DGV.ColumnWidthChanged, AddressOf Me.DataGridView2_ColumnWidthChanged
        AddHandler Me.Resize, AddressOf PrintAll_Dialog_Resize
        ' Calls the resize handler directly once, so the layout is applied before any real resize
        ' happens.
        Call PrintAll_Dialog_Resize(Me, Nothing)
    End Sub

End Class
