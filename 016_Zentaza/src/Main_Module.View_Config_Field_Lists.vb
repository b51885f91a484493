' Temporarily switches a few stored settings to preview-friendly values and puts them back
' afterwards, and it also handles the configuration screen's field-list grids.
' Change_Config_For_View reads the affected rows from the REPORTING and CONFIG tables through the
' SQL connector and from LCL_CONFIG through SQLite, returns them as a snapshot, and then
' overwrites them. Restore_Original_Config writes Original_Preview_Values, a list of the same
' structure, back row by row, so it belongs after a change has been made. Each RxList and MDC grid
' handler edits the grids, sets a *_Changed flag and calls Set_RxLIst_buttons or
' Set_MDCList_buttons. Those two refresh button states and the total report width, then call
' Validate_Change_In_Config.
Imports Common
Imports System.Data.SQLite
Imports Microsoft.VisualBasic.FileIO
Imports System.Security.Permissions
Imports System.Security.AccessControl

Partial Module Main_Module


    ''' <summary>
    ''' Opens both connectors against Common.Config_DataBase and goes ahead if at least one of them
    ''' opened. Entries tagged "STD" go through the SQL connector and all other entries go through
    ''' SQLite.
    ''' </summary>
    Public Sub Restore_Original_Config()

        Dim SQL As New SQL_Cls.SQL_Connectors(1)
        Dim Lite As New SQL_Cls.SQLite_Connectors(1)

        Dim SQL_Ok As Boolean = Common.OpenConnection2(SQL.Conn, Common.Config_DataBase, True, True)
        Dim Lite_Ok As Boolean = Common.OpenConnection2(Lite.Conn, Common.Config_DataBase, True, True)
        If SQL_Ok Or Lite_Ok Then
                For x = 0 To Original_Preview_Values.Count - 1
                    ' Skips entries whose engine's connection failed, so the other engine's rows
                    ' are still restored. Example: if SQL_Ok is False and Lite_Ok is True, the
                    ' REPORTING and CONFIG entries are skipped and the LCL_CONFIG entries are
                    ' written.
                    If (Original_Preview_Values(x).Engine = "STD" And Not SQL_Ok) Or (Original_Preview_Values(x).Engine <> "STD" And Not Lite_Ok) Then Continue For
                    If Original_Preview_Values(x).Engine = "STD" Then
                        ' The table name and ValueInt are put straight into the text, while
                        ' VALUECHAR, KEEP and ITEM go in as parameters.
                        SQL.Cmd.CommandText = "UPDATE " & Original_Preview_Values(x).Table
                        SQL.Cmd.CommandText &= " SET VALUECHAR = @VALUECHAR,"
                        SQL.Cmd.CommandText &= "     VALUEINT = " & Original_Preview_Values(x).ValueInt.ToString & ","
                        SQL.Cmd.CommandText &= "     KEEP = @KEEP"
                        SQL.Cmd.CommandText &= " WHERE ITEM = @ITEM "
                        ' A negative Config_No, such as the -1 given to LCL_CONFIG rows, leaves
                        ' out the CONFIG_NO filter, so every row with that ITEM is updated. A
                        ' value of 0 or more limits the update to that configuration number.
                        If Original_Preview_Values(x).Config_No >= 0 Then
                            SQL.Cmd.CommandText &= "   AND CONFIG_NO = " & Original_Preview_Values(x).Config_No.ToString
                        End If
                        ' The same command object is reused for every entry, so the parameters
                        ' from the previous entry must be cleared before adding new ones.
                        SQL.Cmd.Parameters.Clear()
                        SQL.Cmd.Parameters.AddWithValue("@VALUECHAR", Original_Preview_Values(x).ValueChar)
                        SQL.Cmd.Parameters.AddWithValue("@KEEP", Original_Preview_Values(x).KEEP)
                        SQL.Cmd.Parameters.AddWithValue("@ITEM", Original_Preview_Values(x).ITEM)
                        SQL.Cmd.ExecuteNonQuery()
                    Else
                        Lite.Cmd.CommandText = "UPDATE " & Original_Preview_Values(x).Table
                        Lite.Cmd.CommandText &= " SET VALUECHAR = @VALUECHAR,"
                        Lite.Cmd.CommandText &= "     VALUEINT = " & Original_Preview_Values(x).ValueInt.ToString & ","
                        Lite.Cmd.CommandText &= "     KEEP = @KEEP"
                        Lite.Cmd.CommandText &= " WHERE ITEM = @ITEM "
                        If Original_Preview_Values(x).Config_No >= 0 Then
                            Lite.Cmd.CommandText &= "   AND CONFIG_NO = " & Original_Preview_Values(x).Config_No.ToString
                        End If
                        Lite.Cmd.Parameters.Clear()
                        Lite.Cmd.Parameters.AddWithValue("@VALUECHAR", Original_Preview_Values(x).ValueChar)
                        Lite.Cmd.Parameters.AddWithValue("@KEEP", Original_Preview_Values(x).KEEP)
                        Lite.Cmd.Parameters.AddWithValue("@ITEM", Original_Preview_Values(x).ITEM)
                        Lite.Cmd.ExecuteNonQuery()
                    End If
                Next
                ' Closes only the connections that actually opened; both connector objects are
                ' disposed below either way.
                If Lite_Ok Then Lite.Conn.Close()
                If SQL_Ok Then SQL.Conn.Close()
        End If
        SQL.Dispose()
        Lite.Dispose()

    End Sub

    ''' <summary>
    ''' Reads before writing so that the returned list holds the values as they were before the
    ''' change. Each entry is tagged with Table and Engine so that Restore_Original_Config can send
    ''' it to the right connector. If neither connection opens, the result is an empty list.
    ''' </summary>
    Public Function Change_Config_For_View() As List(Of Orig_Preview_Values_Struc)
        Dim SQL As New SQL_Cls.SQL_Connectors(1)
        Dim OutPut As New List(Of Orig_Preview_Values_Struc)
        If Common.OpenConnection2(SQL.Conn, Common.Config_DataBase, True, True) Then
            ' The LIKE pattern matches every REPORTING item whose name contains AUTOMATIC, across
            ' all configuration numbers, and each match becomes its own entry.
            SQL.Cmd.CommandText = "SELECT ITEM, VALUEINT, VALUECHAR, CONFIG_NO, KEEP FROM REPORTING WHERE ITEM LIKE '%AUTOMATIC%'"
            SQL.Rdr = SQL.Cmd.ExecuteReader
            Dim Orig_Value As Orig_Preview_Values_Struc
            While (SQL.Rdr.Read())
                Orig_Value.Table = "REPORTING"
                Orig_Value.Engine = "STD"
                Orig_Value.ITEM = CStr(SQL.Rdr(0))
                Orig_Value.ValueInt = CInt(SQL.Rdr(1))
                Orig_Value.ValueChar = CStr(SQL.Rdr(2))
                Orig_Value.Config_No = CInt(SQL.Rdr(3))
                Orig_Value.KEEP = CStr(SQL.Rdr(4))
                OutPut.Add(Orig_Value)
            End While
            SQL.Rdr.Close()
            SQL.Cmd.CommandText = "SELECT ITEM, VALUEINT, VALUECHAR, CONFIG_NO, KEEP FROM CONFIG WHERE ITEM = 'ERROR VIEW MODE'"
            SQL.Rdr = SQL.Cmd.ExecuteReader
            While (SQL.Rdr.Read())
                Orig_Value.Table = "CONFIG"
                Orig_Value.Engine = "STD"
                Orig_Value.ITEM = CStr(SQL.Rdr(0))
                Orig_Value.ValueInt = CInt(SQL.Rdr(1))
                Orig_Value.ValueChar = CStr(SQL.Rdr(2))
                Orig_Value.Config_No = CInt(SQL.Rdr(3))
                Orig_Value.KEEP = CStr(SQL.Rdr(4))
                OutPut.Add(Orig_Value)
            End While
            SQL.Rdr.Close()
            ' Uses the same pattern as the snapshot query, so every row that was saved is one that
            ' gets overwritten.
            SQL.Cmd.CommandText = "UPDATE REPORTING SET VALUECHAR = 'False' WHERE ITEM LIKE '%AUTOMATIC%'"
            SQL.Cmd.ExecuteNonQuery()
            ' There is no CONFIG_NO filter here, so every configuration's ERROR VIEW MODE row is
            ' set to 2.
            SQL.Cmd.CommandText = "UPDATE CONFIG SET VALUEINT = 2 WHERE ITEM = 'ERROR VIEW MODE'"
            SQL.Cmd.ExecuteNonQuery()
            SQL.Conn.Close()
        End If
        SQL.Dispose()
        ' The SQLite phase runs whether or not the SQL phase succeeded.
        Dim Lite As New SQL_Cls.SQLite_Connectors(1)
        If Common.OpenConnection2(Lite.Conn, Common.Config_DataBase, True, True) Then
            Lite.Cmd.CommandText = "SELECT ITEM, VALUEINT, VALUECHAR, KEEP FROM LCL_CONFIG WHERE ITEM = 'SHOWPRTSEL'"
            Lite.Rdr = Lite.Cmd.ExecuteReader
            Dim Orig_Value As Orig_Preview_Values_Struc
            While (Lite.Rdr.Read())
                Orig_Value.Table = "LCL_CONFIG"
                Orig_Value.Engine = "SQLITE"
                Orig_Value.ITEM = CStr(Lite.Rdr(0))
                Orig_Value.ValueInt = CInt(Lite.Rdr(1))
                Orig_Value.ValueChar = CStr(Lite.Rdr(2))
                ' LCL_CONFIG has no configuration number, so -1 tells Restore_Original_Config to
                ' match on ITEM alone.
                Orig_Value.Config_No = -1
                Orig_Value.KEEP = CStr(Lite.Rdr(3))
                OutPut.Add(Orig_Value)
            End While
            Lite.Rdr.Close()
            Lite.Cmd.CommandText = "SELECT ITEM, VALUEINT, VALUECHAR, KEEP FROM LCL_CONFIG WHERE ITEM = 'PRT PREVIEW'"
            Lite.Rdr = Lite.Cmd.ExecuteReader
            While (Lite.Rdr.Read())
                Orig_Value.Table = "LCL_CONFIG"
                Orig_Value.Engine = "SQLITE"
                Orig_Value.ITEM = CStr(Lite.Rdr(0))
                Orig_Value.ValueInt = CInt(Lite.Rdr(1))
                Orig_Value.ValueChar = CStr(Lite.Rdr(2))
                Orig_Value.Config_No = -1
                Orig_Value.KEEP = CStr(Lite.Rdr(3))
                OutPut.Add(Orig_Value)
            End While
            Lite.Rdr.Close()
            ' The overwrite comes after both reads, so the snapshot keeps the previous SHOWPRTSEL
            ' and PRT PREVIEW values.
            Lite.Cmd.CommandText = "UPDATE LCL_CONFIG SET VALUECHAR = 'False' WHERE ITEM = 'SHOWPRTSEL'"
            Lite.Cmd.ExecuteNonQuery()
            Lite.Cmd.CommandText = "UPDATE LCL_CONFIG SET VALUEINT = 1 WHERE ITEM = 'PRT PREVIEW'"
            Lite.Cmd.ExecuteNonQuery()
            Lite.Conn.Close()
        End If
        Lite.Dispose()
        ' Entries come back in this order: REPORTING, CONFIG, SHOWPRTSEL, PRT PREVIEW.
        Return OutPut
    End Function

    ''' <summary>
    ''' Hands the address to Process.Start, which opens it with the system's default handler. Any
    ''' exception is caught and ignored, so a failed launch leaves the form running; the handlers
    ''' below follow the same pattern.
    ''' </summary>
    Private Sub Video_CDR(sender As Object, e As EventArgs)
        Dim MyProcess As New Process
        Try
            System.Diagnostics.Process.Start("https://videos.example/cdr")
            MyProcess.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Video_QOH(sender As Object, e As EventArgs)
        Dim MyProcess As New Process
        Try
            System.Diagnostics.Process.Start("https://videos.example/qoh")
            MyProcess.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Video_MAR(sender As Object, e As EventArgs)
        Dim MyProcess As New Process
        Try
            System.Diagnostics.Process.Start("https://videos.example/mar")
            MyProcess.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Video_RxList(sender As Object, e As EventArgs)
        Dim MyProcess As New Process
        Try
            System.Diagnostics.Process.Start("https://videos.example/rxlist")
            MyProcess.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Video_Reporting(sender As Object, e As EventArgs)
        Dim MyProcess As New Process
        Try
            System.Diagnostics.Process.Start("https://videos.example/reporting")
            MyProcess.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Only shows an explanation; it does not change the option's checked state.
    ''' </summary>
    Private Sub QM_MAR_Facility_Click(sender As Object, e As EventArgs)
        MsgBox("This option checked will Print the facility info on the Header of the Report")
    End Sub

    Private Sub QM_POS_Facility_Click(sender As Object, e As EventArgs)
        MsgBox("This option checked will Print the facility info on the Header of the POS")
    End Sub


    ''' <summary>
    ''' Adds up the widths in column 1 for every row except the last one. Any non-numeric cell marks
    ''' the whole total as an error.
    ''' </summary>
    Private Sub PRN_Med_Sheet_Cols_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs)

        Dim Total_Width As Integer = 0
        ' Not_Ok_Msg is shared module state, so it is reset before each check.
        Not_Ok_Msg = ""
        For x = 0 To Form1.PRN_Med_Sheet_Cols.RowCount - 2
            If Not IsNumeric(Form1.PRN_Med_Sheet_Cols.Rows(x).Cells(1).Value) Then
                Not_Ok_Msg = "All Width Fields must be Numeric Values"
            Else
                Total_Width = Total_Width + CInt(Form1.PRN_Med_Sheet_Cols.Rows(x).Cells(1).Value)
            End If
        Next

        ' On error, PRN_Med_Sheet_Cols_Changed is left unset and the total is not shown. Example:
        ' widths 40, "abc", 60 display "Total Report Width : Error".
        If Not_Ok_Msg <> "" Then
            Form1.Why_OK_Not_Enabled.Visible = True
            Form1.PRN_Sheet_Wdth.Text = "Total Report Width : Error"
            Exit Sub
        End If

        Form1.Why_OK_Not_Enabled.Visible = False
        ' Example: widths 40, 60 and 25 display "Total Report Width : 125".
        Form1.PRN_Sheet_Wdth.Text = "Total Report Width : " & Total_Width.ToString
        PRN_Med_Sheet_Cols_Changed = True

    End Sub

    ''' <summary>
    ''' Adding or removing a row only flags a change; the width is recomputed on the next cell edit.
    ''' </summary>
    Private Sub PRN_Med_Sheet_Cols_RowAdded(sender As Object, e As DataGridViewRowsAddedEventArgs)
        PRN_Med_Sheet_Cols_Changed = True
    End Sub

    Private Sub PRN_Med_Sheet_Cols_RowRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs)
        PRN_Med_Sheet_Cols_Changed = True
    End Sub

    ''' <summary>
    ''' Each button is enabled only when Can_Edit is True. The available-grid block turns up/down
    ''' off, and the included-grid block then sets them again. The selection handlers clear the
    ''' other grid, so normally only one block matters.
    ''' </summary>
    Public Sub Set_RxLIst_buttons()
        'Configure as Needed all RxList Buttons
        If Form1.RxList_Avail_Fields.SelectedRows.Count = 0 Then
            Form1.selectbtn.Enabled = False
        Else
            Form1.selectbtn.Enabled = Can_Edit
            Form1.upBtn.Enabled = False
            Form1.downBtn.Enabled = False
        End If
        ' With a single included row, deselect, up and down are all off, so the included list
        ' cannot be emptied by deselecting.
        If Form1.RxList_In_Fields.SelectedRows.Count = 0 Or Form1.RxList_In_Fields.Rows.Count = 1 Then
            Form1.deselectBtn.Enabled = False
            Form1.upBtn.Enabled = False
            Form1.downBtn.Enabled = False
        Else
            Form1.deselectBtn.Enabled = Can_Edit
            ' Example: with 3 rows, a selected index of 0 turns up off and down on, while index 2
            ' turns up on and down off. This keeps the neighbour indices used by upBtn_Click and
            ' downBtn_Click in range.
            If Form1.RxList_In_Fields.SelectedRows(0).Index = 0 Then
                Form1.upBtn.Enabled = False
            Else
                Form1.upBtn.Enabled = Can_Edit
            End If
            If Form1.RxList_In_Fields.SelectedRows(0).Index = Form1.RxList_In_Fields.Rows.Count - 1 Then
                Form1.downBtn.Enabled = False
            Else
                Form1.downBtn.Enabled = Can_Edit
            End If
        End If

        'Calculate Report Width
        Dim Total_Width As Integer = 0
        ' Sums the widths in column 2 and skips any cell that CInt rejects. Example: 50, 100 and
        ' "x" give 150.
        For x = 0 To Form1.RxList_In_Fields.RowCount - 1
            Try
                Total_Width += CInt(Form1.RxList_In_Fields.Rows(x).Cells(2).Value)
            Catch ex As Exception
                'Do Nothing
            End Try
        Next
        Form1.RxList_Report_Width.Text = Total_Width.ToString
        Validate_Change_In_Config()
    End Sub

    ''' <summary>
    ''' Appends the selected available field at the end of the included list, with a sort id equal
    ''' to the current row count. Example: with 3 rows included, the new row gets id 3. The width is
    ''' 100 for Cmn_NonSQL.Rx_List_Avail_Fields(15) and 50 for other fields, with the default font
    ''' at size 8, Regular.
    ''' </summary>
    Private Sub selectbtn_Click(sender As Object, e As EventArgs)

        Dim x As Integer
        x = Form1.RxList_Avail_Fields.SelectedRows(0).Index
        If Form1.RxList_Avail_Fields.SelectedRows(0).Cells(0).Value = Cmn_NonSQL.Rx_List_Avail_Fields(15) Then
            Form1.RxList_In_Fields.Rows.Add(Form1.RxList_In_Fields.Rows.Count, Form1.RxList_Avail_Fields.SelectedRows(0).Cells(0).Value, 100, "Arial Narrow", 8, "Regular")
        Else
            Form1.RxList_In_Fields.Rows.Add(Form1.RxList_In_Fields.Rows.Count, Form1.RxList_Avail_Fields.SelectedRows(0).Cells(0).Value, 50, "Arial Narrow", 8, "Regular")
        End If
        ' The index was captured before the Add, and the cell value was read before removal, so
        ' the removed row is the one that was copied.
        Form1.RxList_Avail_Fields.Rows.RemoveAt(x)
        ' Clearing both selections before the refresh leaves the action buttons disabled until the
        ' user selects a row again.
        Form1.RxList_Avail_Fields.ClearSelection()
        Form1.RxList_In_Fields.ClearSelection()
        RxList_Fields_Changed = True
        Set_RxLIst_buttons()

    End Sub

    Private Sub deselectBtn_Click(sender As Object, e As EventArgs)

        ' Only the field name goes back to the available list; its width and font settings are
        ' dropped.
        Dim Field_Name As String = Form1.RxList_In_Fields.SelectedRows(0).Cells(1).Value
        Dim x As Integer = Form1.RxList_In_Fields.SelectedRows(0).Index
        Form1.RxList_Avail_Fields.Rows.Add(Field_Name)
        Form1.RxList_In_Fields.Rows.RemoveAt(x)
        Form1.RxList_Avail_Fields.ClearSelection()
        Form1.RxList_In_Fields.ClearSelection()
        RxList_Fields_Changed = True
        Set_RxLIst_buttons()

    End Sub

    ''' <summary>
    ''' Swaps column-0 sort ids with the row above, then sorts ascending on column 0 so the row
    ''' moves. Example: the selected row at index 2 with id 2 and the row above with id 1 swap ids,
    ''' and the sort puts the selected row at index 1.
    ''' </summary>
    Private Sub upBtn_Click(sender As Object, e As EventArgs)

        Dim Curr_SortID, x As Integer
        Curr_SortID = CInt(Form1.RxList_In_Fields.SelectedRows(0).Cells(0).Value)
        x = Form1.RxList_In_Fields.SelectedRows(0).Index
        Form1.RxList_In_Fields.SelectedRows(0).Cells(0).Value = Curr_SortID - 1
        Form1.RxList_In_Fields.Rows(x - 1).Cells(0).Value = Curr_SortID
        Form1.RxList_In_Fields.Sort(Form1.RxList_In_Fields.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
        RxList_Fields_Changed = True
        Set_RxLIst_buttons()

    End Sub

    ''' <summary>
    ''' Mirror of upBtn_Click. x + 1 stays in range because Set_RxLIst_buttons disables down on the
    ''' last row.
    ''' </summary>
    Private Sub downBtn_Click(sender As Object, e As EventArgs)

        Dim Curr_SortID, x As Integer
        Curr_SortID = CInt(Form1.RxList_In_Fields.SelectedRows(0).Cells(0).Value)
        x = Form1.RxList_In_Fields.SelectedRows(0).Index
        Form1.RxList_In_Fields.SelectedRows(0).Cells(0).Value = Curr_SortID + 1
        Form1.RxList_In_Fields.Rows(x + 1).Cells(0).Value = Curr_SortID
        Form1.RxList_In_Fields.Sort(Form1.RxList_In_Fields.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
        RxList_Fields_Changed = True
        Set_RxLIst_buttons()

    End Sub

    ''' <summary>
    ''' Clearing the other grid keeps the selection in one grid at a time, which the button rules
    ''' depend on.
    ''' </summary>
    Private Sub RxList_Avail_fields_SelectedIndexChanged(sender As Object, e As EventArgs)

        Form1.RxList_In_Fields.ClearSelection()
        Set_RxLIst_buttons()

    End Sub

    Private Sub Rxlist_in_fields_SelectedIndexChanged(sender As Object, e As EventArgs)

        Form1.RxList_Avail_Fields.ClearSelection()
        Set_RxLIst_buttons()

    End Sub

    ''' <summary>
    ''' Loads the selected row into the RxList_Field_Change dialog. The font is shown as "name size
    ''' style" and also held as "name|size|style".
    ''' </summary>
    Private Sub Rxlist_in_fields_Modify(sender As Object, e As EventArgs)

        Dim x As Integer
        Dim Fld() As String
        x = Form1.RxList_In_Fields.SelectedRows(0).Index
        RxList_Field_Change.Field_Name.Text = CStr(Form1.RxList_In_Fields.Rows(x).Cells(1).Value)
        RxList_Field_Change.Field_Width.Value = CDec(Form1.RxList_In_Fields.Rows(x).Cells(2).Value)
        RxList_Field_Change.Field_Font.Text = Form1.RxList_In_Fields.Rows(x).Cells(3).Value.ToString & " " & Form1.RxList_In_Fields.Rows(x).Cells(4).Value.ToString & " " & Form1.RxList_In_Fields.Rows(x).Cells(5).Value
        RxList_Field_Change.Field_Font_Delimited.Text = Form1.RxList_In_Fields.Rows(x).Cells(3).Value.ToString & "|" & Form1.RxList_In_Fields.Rows(x).Cells(4).Value.ToString & "|" & Form1.RxList_In_Fields.Rows(x).Cells(5).Value
        ' The width cannot be edited for the field at index 15; selectbtn_Click gives that field a
        ' width of 100.
        If RxList_Field_Change.Field_Name.Text = Cmn_NonSQL.Rx_List_Avail_Fields(15) Then
            RxList_Field_Change.Field_Width.Enabled = False
        Else
            RxList_Field_Change.Field_Width.Enabled = Can_Edit
        End If

        ' Only OK writes back; Cancel leaves the row and the change flag untouched.
        If RxList_Field_Change.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Form1.RxList_In_Fields.Rows(x).Cells(1).Value = RxList_Field_Change.Field_Name.Text
            Form1.RxList_In_Fields.Rows(x).Cells(2).Value = RxList_Field_Change.Field_Width.Value
            ' Splits the delimited font into parts 0, 1 and 2. Example: "FontName|8|Bold" becomes
            ' cells "FontName", 8 and "Bold".
            Fld = Split(RxList_Field_Change.Field_Font_Delimited.Text, "|")
            Form1.RxList_In_Fields.Rows(x).Cells(3).Value = Fld(0)
            Form1.RxList_In_Fields.Rows(x).Cells(4).Value = CInt(Fld(1))
            Form1.RxList_In_Fields.Rows(x).Cells(5).Value = Fld(2)
            RxList_Fields_Changed = True
            Set_RxLIst_buttons()
        End If

    End Sub

    ''' <summary>
    ''' Uses the same rules as Set_RxLIst_buttons, except that remove stays available when only one
    ''' row is included.
    ''' </summary>
    Public Sub Set_MDCList_buttons()

        'Configure as Needed all MDC Buttons
        If Form1.MDC_Avail_Fields.SelectedRows.Count = 0 Then
            Form1.MDC_Field_Insert.Enabled = False
        Else
            Form1.MDC_Field_Insert.Enabled = Can_Edit
            Form1.MDC_Field_Up.Enabled = False
            Form1.MDC_Field_down.Enabled = False
        End If
        If Form1.MDC_In_Fields.SelectedRows.Count = 0 Then
            Form1.MDC_Field_Remove.Enabled = False
            Form1.MDC_Field_Up.Enabled = False
            Form1.MDC_Field_down.Enabled = False
        Else
            Form1.MDC_Field_Remove.Enabled = Can_Edit
            If Form1.MDC_In_Fields.SelectedRows(0).Index = 0 Then
                Form1.MDC_Field_Up.Enabled = False
            Else
                Form1.MDC_Field_Up.Enabled = Can_Edit
            End If
            If Form1.MDC_In_Fields.SelectedRows(0).Index = Form1.MDC_In_Fields.Rows.Count - 1 Then
                Form1.MDC_Field_down.Enabled = False
            Else
                Form1.MDC_Field_down.Enabled = Can_Edit
            End If
        End If

        'Calculate Report Width
        Dim Total_Width As Integer = 0
        ' Same width total as the RxList grid, read from column 2, with unconvertible cells
        ' skipped.
        For x = 0 To Form1.MDC_In_Fields.RowCount - 1
            Try
                Total_Width += CInt(Form1.MDC_In_Fields.Rows(x).Cells(2).Value)
            Catch ex As Exception
                'Do Nothing
            End Try
        Next
        Form1.MDC_Report_Width.Text = Total_Width.ToString

        Validate_Change_In_Config()

    End Sub

    ''' <summary>
    ''' Unlike the RxList grid, every inserted MDC field gets a width of 100; its sort id is the
    ''' current row count.
    ''' </summary>
    Private Sub MDC_Field_Insert_Click(sender As Object, e As EventArgs)
        Dim x As Integer
        x = Form1.MDC_Avail_Fields.SelectedRows(0).Index
        Form1.MDC_In_Fields.Rows.Add(Form1.MDC_In_Fields.Rows.Count, Form1.MDC_Avail_Fields.SelectedRows(0).Cells(0).Value, 100, "Arial Narrow", 8, "Regular")
        Form1.MDC_Avail_Fields.Rows.RemoveAt(x)
        Form1.MDC_Avail_Fields.ClearSelection()
        Form1.MDC_In_Fields.ClearSelection()
        MDC_Fields_Changed = True
        Set_MDCList_buttons()
    End Sub

    ''' <summary>
    ''' Returns only the field name to the available list and drops the width and font columns.
    ''' </summary>
    Private Sub MDC_Field_Remove_Click(sender As Object, e As EventArgs)
        Dim Field_Name As String = Form1.MDC_In_Fields.SelectedRows(0).Cells(1).Value
        Dim x As Integer = Form1.MDC_In_Fields.SelectedRows(0).Index
        Form1.MDC_Avail_Fields.Rows.Add(Field_Name)
        Form1.MDC_In_Fields.Rows.RemoveAt(x)
        Form1.MDC_Avail_Fields.ClearSelection()
        Form1.MDC_In_Fields.ClearSelection()
        MDC_Fields_Changed = True
        Set_MDCList_buttons()
    End Sub

End Module
