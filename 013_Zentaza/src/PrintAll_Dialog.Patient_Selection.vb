' Drives a print dialog's patient grid. Each row is a patient; the MAR, POS, MDC, MVR and similar
' columns hold 0/1 flags for the documents to print. Get_Num_Days_From_IDNOS reads each patient's
' configuration from the database and returns the largest day count those configurations call for.
' The click handlers and Select All/Clear keep three things in step: the PatientList array, each
' row's Selected state and the flag cells. Set_buttons enables or disables the print controls from
' the flags. PatientList is indexed by grid row, so it must not hold more entries than the grid
' has rows.
Imports System.Data.SQLite
Imports System.Linq
Imports Common.SQL_Cls

Partial Public Class PrintAll_Dialog
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works in two passes. First it collects the distinct configuration names used by the given
    ''' patients. Then it loads each configuration and turns it into a day count: the days in
    ''' Start_Date's month for a monthly fill, otherwise NbDays_Default. It returns the largest
    ''' count; for example, configurations giving 30 and 28 days return 30. Load_Required_Config is
    ''' called repeatedly, so Config is left holding the last configuration loaded.
    ''' </summary>
    Public Function Get_Num_Days_From_IDNOS(ByVal IDNOS() As String) As Integer
        Dim Cnx As New SQL_Connectors(SQL_Table.MEDS)
        Dim CFG_LIST As New List(Of String)

        ' The -1 sentinel makes the first row count as a new patient. Because the rows come back
        ' ordered by IDNO, each patient's configuration is resolved once, on that patient's first
        ' row.
        Dim Last_IDNO As Integer = -1
        ' Builds one named placeholder per ID; three IDs give "(@IDNO0,@IDNO1,@IDNO2)" once the
        ' trailing comma is trimmed.
        Dim Parts As String = "("

        ' Read before any configuration is loaded; it supplies the name that replaces "-- Standard
        ' --" and the fallback used when no configuration name is collected.
        Dim Current_config = Common.Get_Config_Mgr(-1, -1)

        For CNT = 0 To IDNOS.Length - 1
            Parts = Parts + "@IDNO" + CNT.ToString + ","
        Next
        Parts = Parts.TrimEnd(",") + ")"

        If Common.OpenConnection2(Cnx.Conn, Common.Manual_Interface_DataBase, True, True) Then
            Cnx.Cmd.CommandText = "SELECT INTAKE_TIME, FACILITY_ID, CONFIG_NAME, T1.IDNO FROM MEDS T1, PATIENT T2  "
            Cnx.Cmd.CommandText += " WHERE T1.IDNO IN " + Parts
            Cnx.Cmd.CommandText += " AND T1.IDNO = T2.IDNO ORDER BY T1.IDNO"
            ' Binds each ID to its matching placeholder, so the ID values are passed as parameters
            ' and never become part of the SQL text.
            For CNT = 0 To IDNOS.Length - 1
                Cnx.Cmd.Parameters.AddWithValue("@IDNO" + CNT.ToString, IDNOS(CNT))
            Next
            Cnx.Rdr = Cnx.Cmd.ExecuteReader

            While Cnx.Rdr.Read
                ' Loads the row's configuration for its facility on every row, including repeat
                ' rows for a patient already seen.
                Load_Required_Config(CType(Cnx.Rdr.Item(2), String), CType(Cnx.Rdr.Item(1), String))
                If Last_IDNO <> Cnx.Rdr.Item(3) Then
                    ' A patient-level configuration takes precedence. An empty result falls back
                    ' to the MEDS row's CONFIG_NAME, and "-- Standard --" is mapped to the current
                    ' configuration's name.
                    Dim P_Config As String = PrintInfo.Get_Patient_Config(CType(Cnx.Rdr.Item(3), Integer))
                    If P_Config = "" Then P_Config = CType(Cnx.Rdr.Item(2), String)
                    If P_Config = "-- Standard --" Then P_Config = Current_config.Cfg_Name

                    If Not CFG_LIST.Exists(Function(x) x = P_Config) Then
                        CFG_LIST.Add(P_Config)
                    End If
                    Last_IDNO = Cnx.Rdr.Item(3)
                End If
                ' Stops reading once the number of distinct names reaches Full_Config.Std.Count;
                ' any remaining patients are not examined.
                If CFG_LIST.Count >= Full_Config.Std.Count Then Exit While
            End While
            ' The reader and connection are closed only when the connection opened; if it did not,
            ' CFG_LIST stays empty and the fallback below is used.
            Cnx.Rdr.Close()
            Cnx.Conn.Close()
        End If

        Dim Pat_Day_List As New List(Of Integer)    ' All different active configurations will be added to the list here 
        Dim Pat_Day As Integer = 0

        For CNT = 0 To CFG_LIST.Count - 1
            ' Loads each collected configuration with an empty facility ID so its Std settings can
            ' be read.
            Load_Required_Config(CFG_LIST(CNT), "")     ' Got list of configurations, now look for the most days
            If Config.Std.Monthly_Fill Then         ' If monthly fill let the current month dictate
                Pat_Day = Date.DaysInMonth(Start_Date.Value.Year, Start_Date.Value.Month)
            Else
                Pat_Day = Config.Std.NbDays_Default ' Else use the default days in config 
            End If
            ' Equal day counts are stored once; only the maximum is used afterwards.
            If Not Pat_Day_List.Exists(Function(x) x = Pat_Day) Then Pat_Day_List.Add(Pat_Day)
        Next
        ' So now we just pick the one with the biggest number of days 
        If Pat_Day_List.Count >= 1 Then      ' Use the largest value. Rather than cross fingers all day 
            Get_Num_Days_From_IDNOS = Pat_Day_List.Max()
        Else
            ' Reached when no configuration name was collected, either because no rows were read
            ' or because the connection failed; the current configuration alone then decides the
            ' day count.
            Load_Required_Config(Current_config.Cfg_Name, "")     ' Got list of configurations, now look for the most days
            If Config.Std.Monthly_Fill Then         ' Note that we don't check the patient config here
                Get_Num_Days_From_IDNOS = Date.DaysInMonth(Start_Date.Value.Year, Start_Date.Value.Month)    ' If monthly fill let the current month dictate
            Else
                Get_Num_Days_From_IDNOS = Config.Std.NbDays_Default ' Else use the default days in config 
            End If
        End If
    End Function

    ''' <summary>
    ''' Marks every row except those whose column 1 is Coral. It sets the Type_Label flag to 1,
    ''' whitens MDC/MVR, and sets the PatientList entry. It also checks every facility and
    ''' Chk_Fac_Label, then recomputes the buttons.
    ''' </summary>
    Private Sub SelectAll_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAll_Btn.Click
        ' The wait dialog only appears for grids of 100 rows or more; its Visible state then gates
        ' the progress updates.
        If PrintAll_DGV.RowCount >= 100 Then Wait_Dialog.Show()
        For ROW_NUM = 0 To (PrintAll_DGV.RowCount - 1)
            If PrintAll_DGV.Rows(ROW_NUM).Cells(1).Style.BackColor <> Color.Coral Then
                PrintAll_DGV.Rows(ROW_NUM).Selected = True
                PrintAll_DGV.Rows(ROW_NUM).Cells(Type_Label).Value = 1
                PrintAll_DGV.Rows(ROW_NUM).Cells("MDC").Style.BackColor = Color.White
                PrintAll_DGV.Rows(ROW_NUM).Cells("MVR").Style.BackColor = Color.White
                PatientList(ROW_NUM) = True
            End If
            If Wait_Dialog.Visible Then
                ' Throttles progress updates so Common.DoEvents runs only when progress moves more
                ' than two points. With 200 rows, row 10 gives 4.5 > 2, so the bar becomes
                ' CInt(4.9) = 5. The next update waits for a value above 7, which is row 16 (7.2),
                ' and sets the bar to 8.
                If ((ROW_NUM / PrintAll_DGV.RowCount) * 90) > (Wait_Dialog.ProgressBar1.Value + 2) Then
                    Wait_Dialog.ProgressBar1.Value = CInt((ROW_NUM / PrintAll_DGV.RowCount) * 98)
                    Common.DoEvents()
                End If
            End If
        Next

        For Cnt = 0 To FacilityCListBox.Items.Count - 1
            FacilityCListBox.SetItemChecked(Cnt, True)
        Next
        Chk_Fac_Label.Checked = True

        If Wait_Dialog.Visible Then Wait_Dialog.Hide()
        Set_buttons()
    End Sub

    ''' <summary>
    ''' Resets every flag cell to 0 and every PatientList entry to False, Coral rows included.
    ''' MDC/MVR cells that were on go back to LightYellow. The print controls are disabled directly
    ''' here, and all facility checkboxes are unchecked.
    ''' </summary>
    Private Sub Clear_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clear_Btn.Click
        ' Shown only for more than 100 rows; the Hide below uses the same test so the dialog is
        ' closed again.
        If PrintAll_DGV.RowCount > 100 Then Wait_Dialog.Show()
        For ROW_NUM = 0 To (PrintAll_DGV.RowCount - 1)
            If PrintAll_DGV.Rows(ROW_NUM).Selected Then PrintAll_DGV.Rows(ROW_NUM).Selected = False
            If PrintAll_DGV.Rows(ROW_NUM).Cells(Type_Label).Value = 1 Then PrintAll_DGV.Rows(ROW_NUM).Cells(Type_Label).Value = 0
            If PrintAll_DGV.Rows(ROW_NUM).Cells("MAR").Value = 1 Then PrintAll_DGV.Rows(ROW_NUM).Cells("MAR").Value = 0
            If PrintAll_DGV.Rows(ROW_NUM).Cells("POS").Value = 1 Then PrintAll_DGV.Rows(ROW_NUM).Cells("POS").Value = 0
            If PrintAll_DGV.Rows(ROW_NUM).Cells("PROFILE").Value = 1 Then PrintAll_DGV.Rows(ROW_NUM).Cells("PROFILE").Value = 0
            If PrintAll_DGV.Rows(ROW_NUM).Cells("SHEET").Value = 1 Then PrintAll_DGV.Rows(ROW_NUM).Cells("SHEET").Value = 0
            If PrintAll_DGV.Rows(ROW_NUM).Cells("RXLIST").Value = 1 Then PrintAll_DGV.Rows(ROW_NUM).Cells("RXLIST").Value = 0
            If PrintAll_DGV.Rows(ROW_NUM).Cells("MFR").Value = 1 Then PrintAll_DGV.Rows(ROW_NUM).Cells("MFR").Value = 0
            If PrintAll_DGV.Rows(ROW_NUM).Cells("MDC").Value = 1 Then
                PrintAll_DGV.Rows(ROW_NUM).Cells("MDC").Value = 0
                PrintAll_DGV.Rows(ROW_NUM).Cells("MDC").Style.BackColor = Color.LightYellow
            End If
            If PrintAll_DGV.Rows(ROW_NUM).Cells("MVR").Value = 1 Then
                PrintAll_DGV.Rows(ROW_NUM).Cells("MVR").Value = 0
                PrintAll_DGV.Rows(ROW_NUM).Cells("MVR").Style.BackColor = Color.LightYellow
            End If
            If PrintAll_DGV.Rows(ROW_NUM).Cells("CDR").Value = 1 Then PrintAll_DGV.Rows(ROW_NUM).Cells("CDR").Value = 0
            If PrintAll_DGV.Rows(ROW_NUM).Cells("MOR").Value = 1 Then PrintAll_DGV.Rows(ROW_NUM).Cells("MOR").Value = 0
            If PrintAll_DGV.Rows(ROW_NUM).Cells("POC").Value = 1 Then PrintAll_DGV.Rows(ROW_NUM).Cells("POC").Value = 0
            PatientList(ROW_NUM) = False
        Next
        OK_Button.Enabled = False
        Print_SElect_Btn.Enabled = False
        Gen_Empty_MAR.Checked = False
        Gen_Empty_MAR.Enabled = False
        If PrintAll_DGV.RowCount > 100 Then Wait_Dialog.Hide()
        Chk_Fac_Label.Checked = False
        Chk_Fac_MAR.Checked = False
        Chk_Fac_POS.Checked = False
        Chk_Fac_MDC.Checked = False
        Chk_Fac_MVR.Checked = False
        Chk_Fac_RxList.Checked = False
        Chk_Fac_Profile.Checked = False
        Chk_Fac_PRN_Sheet.Checked = False
        Chk_Fac_Med_ForeCast.Checked = False
        Chk_Fac_Ctrl_Drug.Checked = False
        Chk_Fac_MOR.Checked = False
        Chk_Fac_POC.Checked = False
        For Cnt = 0 To FacilityCListBox.Items.Count - 1
            FacilityCListBox.SetItemChecked(Cnt, False)
        Next
    End Sub

    ''' <summary>
    ''' Both single and double clicks run this logic. Header cells (index -1) and Coral rows change
    ''' nothing, but Set_buttons still runs at the end. The grid is disabled while cells are
    ''' rewritten.
    ''' </summary>
    Private Sub DataGridView2_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles _
        PrintAll_DGV.CellClick, PrintAll_DGV.CellDoubleClick
        If e.RowIndex >= 0 And e.ColumnIndex >= 0 Then
            If PrintAll_DGV.Rows(e.RowIndex).Cells(1).Style.BackColor <> Color.Coral Then
                PrintAll_DGV.Enabled = False
                If e.ColumnIndex >= 0 Then
                    ' Columns to the left of the Type_Label column toggle the patient on or off.
                    ' Clicking a flag column can only select the patient, so the flag toggle below
                    ' acts on a selected row.
                    If e.ColumnIndex < PrintAll_DGV.Columns(Type_Label).Index Then ' Toggle only if not on Time
                        PatientList(e.RowIndex) = Not PatientList(e.RowIndex) '  Toggle Patient  
                    Else
                        If Not PatientList(e.RowIndex) Then PatientList(e.RowIndex) = True ' If not selected then select
                    End If
                End If
                ' Copies PatientList into every row's Selected state, so any selection the grid
                ' made on its own is overwritten.
                For Row_Cnt = 0 To (PatientList.Count - 1)
                    PrintAll_DGV.Rows(Row_Cnt).Selected = PatientList(Row_Cnt)
                Next
                If e.ColumnIndex >= 0 Then
                    If PrintAll_DGV.Rows(e.RowIndex).Selected Then
                        Select Case PrintAll_DGV.Columns(e.ColumnIndex).Name.ToUpper
                            ' Only these column names are treated as flag toggles; any other
                            ' column falls to Case Else.
                            Case "MAR", Type_Label, "POS", "MDC", "MVR", "RXLIST",
                                 "PROFILE", "SHEET", "MFR", "CDR", "MOR", "POC"
                                If PrintAll_DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 1 Then
                                    PrintAll_DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                                    ' Turning off Type_Label also clears MDC, MVR, RXLIST, MFR,
                                    ' CDR, MOR and POC, and restores MDC/MVR to LightYellow. MAR,
                                    ' POS, PROFILE and SHEET are left as they are.
                                    If PrintAll_DGV.Columns(e.ColumnIndex).Name.ToUpper = Type_Label Then
                                        PrintAll_DGV.Rows(e.RowIndex).Cells("MDC").Value = 0
                                        PrintAll_DGV.Rows(e.RowIndex).Cells("MVR").Value = 0
                                        PrintAll_DGV.Rows(e.RowIndex).Cells("MDC").Style.BackColor = Color.LightYellow
                                        PrintAll_DGV.Rows(e.RowIndex).Cells("MVR").Style.BackColor = Color.LightYellow
                                        PrintAll_DGV.Rows(e.RowIndex).Cells("RXLIST").Value = 0
                                        PrintAll_DGV.Rows(e.RowIndex).Cells("MFR").Value = 0
                                        PrintAll_DGV.Rows(e.RowIndex).Cells("CDR").Value = 0
                                        PrintAll_DGV.Rows(e.RowIndex).Cells("MOR").Value = 0
                                        PrintAll_DGV.Rows(e.RowIndex).Cells("POC").Value = 0
                                    End If
                                Else
                                    ' MDC and MVR can be turned on only while the row's Type_Label
                                    ' flag is 1; otherwise the click leaves them at 0.
                                    If PrintAll_DGV.Columns(e.ColumnIndex).Name.ToUpper = "MDC" Or
                                        PrintAll_DGV.Columns(e.ColumnIndex).Name.ToUpper = "MVR" Then    ' Toggle only if Let label is also set
                                        If PrintAll_DGV.Rows(e.RowIndex).Cells(Type_Label).Value = 1 Then
                                            PrintAll_DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 1
                                        Else
                                            PrintAll_DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                                        End If
                                    Else
                                        PrintAll_DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 1
                                    End If
                                End If
                                ' If all turned off then uncheck the row
                                If PrintAll_DGV.Rows(e.RowIndex).Cells(Type_Label).Value = 0 And
                                    PrintAll_DGV.Rows(e.RowIndex).Cells("MAR").Value = 0 And
                                    PrintAll_DGV.Rows(e.RowIndex).Cells("MDC").Value = 0 And
                                    PrintAll_DGV.Rows(e.RowIndex).Cells("MVR").Value = 0 And
                                    PrintAll_DGV.Rows(e.RowIndex).Cells("POS").Value = 0 And
                                    PrintAll_DGV.Rows(e.RowIndex).Cells("PROFILE").Value = 0 And
                                    PrintAll_DGV.Rows(e.RowIndex).Cells("SHEET").Value = 0 And
                                    PrintAll_DGV.Rows(e.RowIndex).Cells("MFR").Value = 0 And
                                    PrintAll_DGV.Rows(e.RowIndex).Cells("CDR").Value = 0 And
                                    PrintAll_DGV.Rows(e.RowIndex).Cells("MOR").Value = 0 And
                                    PrintAll_DGV.Rows(e.RowIndex).Cells("POC").Value = 0 And
                                    PrintAll_DGV.Rows(e.RowIndex).Cells("RXLIST").Value = 0 Then _
                                    PatientList(e.RowIndex) = False : PrintAll_DGV.Rows(e.RowIndex).Selected = PatientList(e.RowIndex)
                            ' Clicking a non-flag column of a selected row switches its Type_Label
                            ' flag on. For example, selecting a patient by name enables the label
                            ' flag.
                            Case Else
                                PrintAll_DGV.Rows(e.RowIndex).Cells(Type_Label).Value = 1 ' Cause something else could have been hit and turned on 
                        End Select
                    Else                ' Label was selected, and is unchecked
                        ' The row ended up deselected (a second click on the name), so all twelve
                        ' flags are zeroed to match.
                        PrintAll_DGV.Rows(e.RowIndex).Cells(Type_Label).Value = 0
                        PrintAll_DGV.Rows(e.RowIndex).Cells("MAR").Value = 0
                        PrintAll_DGV.Rows(e.RowIndex).Cells("POS").Value = 0
                        PrintAll_DGV.Rows(e.RowIndex).Cells("MDC").Value = 0
                        PrintAll_DGV.Rows(e.RowIndex).Cells("MVR").Value = 0
                        PrintAll_DGV.Rows(e.RowIndex).Cells("RXLIST").Value = 0
                        PrintAll_DGV.Rows(e.RowIndex).Cells("PROFILE").Value = 0
                        PrintAll_DGV.Rows(e.RowIndex).Cells("MFR").Value = 0
                        PrintAll_DGV.Rows(e.RowIndex).Cells("CDR").Value = 0
                        PrintAll_DGV.Rows(e.RowIndex).Cells("MOR").Value = 0
                        PrintAll_DGV.Rows(e.RowIndex).Cells("POC").Value = 0
                        PrintAll_DGV.Rows(e.RowIndex).Cells("SHEET").Value = 0
                    End If
                End If
                PrintAll_DGV.Enabled = True
            End If
        End If
        Set_buttons()
    End Sub
    ''' <summary>
    ''' Sums all twelve flag cells over every row, relying on each cell holding a number. Any
    ''' nonzero total enables OK, Print Select and Gen_Empty_MAR. A zero total disables them and
    ''' also unchecks Gen_Empty_MAR, so it cannot stay checked with nothing to print.
    ''' </summary>
    Sub Set_buttons()
        Dim Day_CheckSum As Integer = 0
        For CNT = 0 To PrintAll_DGV.Rows.Count - 1
            Day_CheckSum += PrintAll_DGV.Rows(CNT).Cells(Type_Label).Value
            Day_CheckSum += PrintAll_DGV.Rows(CNT).Cells("MAR").Value
            Day_CheckSum += PrintAll_DGV.Rows(CNT).Cells("POS").Value
            Day_CheckSum += PrintAll_DGV.Rows(CNT).Cells("MDC").Value
            Day_CheckSum += PrintAll_DGV.Rows(CNT).Cells("MVR").Value
            Day_CheckSum += PrintAll_DGV.Rows(CNT).Cells("RXLIST").Value
            Day_CheckSum += PrintAll_DGV.Rows(CNT).Cells("PROFILE").Value
            Day_CheckSum += PrintAll_DGV.Rows(CNT).Cells("MFR").Value
            Day_CheckSum += PrintAll_DGV.Rows(CNT).Cells("CDR").Value
            Day_CheckSum += PrintAll_DGV.Rows(CNT).Cells("MOR").Value
            Day_CheckSum += PrintAll_DGV.Rows(CNT).Cells("POC").Value
            Day_CheckSum += PrintAll_DGV.Rows(CNT).Cells("SHEET").Value
        Next
        If Day_CheckSum > 0 Then
            OK_Button.Enabled = True
            Print_SElect_Btn.Enabled = True
            Gen_Empty_MAR.Enabled = True
        Else
            OK_Button.Enabled = False
            Print_SElect_Btn.Enabled = False
            Gen_Empty_MAR.Checked = False
            Gen_Empty_MAR.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' The menu's Tag holds the column name it was opened for. The matching column handler is
    ''' called with "SELECT"; a tag not listed here does nothing.
    ''' </summary>
    Public Sub ContextMenuClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllToolStripMenuItem.Click
        Select Case Label_MenuStrip1.Tag.ToString
            Case Type_Label : Check_Label_Click(sender, e, "SELECT")
            Case "MAR" : MAR_Label_Click(sender, e, "SELECT")
            Case "POS" : POS_Label_Click(sender, e, "SELECT")
            Case "MDC" : MDC_Label_Click(sender, e, "SELECT")
            Case "MVR" : MVR_Label_Click(sender, e, "SELECT")
            Case "PROFILE" : Profile_Label_Click(sender, e, "SELECT")
            Case "RXLIST" : RxList_Label_Click(sender, e, "SELECT")
            Case "MFR" : MFR_Label_Click(sender, e, "SELECT")
            Case "CDR" : CDR_Label_Click(sender, e, "SELECT")
            Case "MOR" : MOR_Label_Click(sender, e, "SELECT")
            Case "POC" : POC_Label_Click(sender, e, "SELECT")
            ' This case matches "PRN_SHEET", while the grid cell handlers above use the column
            ' name "SHEET".
            Case "PRN_SHEET" : PRN_Sheet_Label_Click(sender, e, "SELECT")
        End Select
    End Sub
End Class
