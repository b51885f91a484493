' Lets the user pick name and facility pairs from a history database within a date range and
' writes their batch and expiry medication records to one encrypted text file. Load_Grid fills
' DataGridView2 with one unchecked row per distinct pair, where column 0 is the checkbox and
' columns 1 and 2 are name and facility. The checkbox handlers keep the OK button enabled only
' while at least one row is checked. OK then runs File_Creation, which queries each checked pair
' and writes the file.
Imports System.Data.SQLite
Imports System.IO

Public Class PrintAll_Dialog
    Public Sub File_Creation()
        Dim Local_SQL As New Common.SQL_Cls.SQL_Connectors(1)  ' 1 is to define connector conn & cmd second optional 

        Dim Temp_File_Line = New List(Of String) From {}
        Dim Load_Failed = False
        If Medinfo_Module.Common.OpenConnection2(Local_SQL.Conn, Medinfo_Module.Common.History_DataBase, True, True) Then
            Temp_File_Line.Add("T BTCHEXP")
            Dim Row_Cnt_Per_ID = 0
            ' Row_Cnt_Per_ID restarts for each grid row, so each checked person gets exactly one
            ' "F|" line, before their first "D|" line. For example, two checked people with 3 and
            ' 2 matching rows give 1 header + (1+3) + (1+2) = 8 lines.
            For X = 0 To DataGridView2.Rows.Count - 1
                Row_Cnt_Per_ID = 0
                If DataGridView2.Rows(X).Cells(0).Value = True Then
                    Local_SQL.Cmd.Parameters.Clear()
                    Local_SQL.Cmd.CommandText = " SELECT RX_NO, BATCH, EXPIRY, DRUG_MFG, LABEL_TYPE, F_LINE, DATERANGE, DRUG_NAME, NDC_NO, DRUG_DESC"
                    Local_SQL.Cmd.CommandText += " FROM HISTORY T1, HIST_MEDS T2"
                    Local_SQL.Cmd.CommandText += " WHERE T1.NAME  = @Name"
                    Local_SQL.Cmd.CommandText += " AND T1.FACILITY = @Facility"
                    Local_SQL.Cmd.CommandText += " AND T1.CALL_TSTMP = T2.CALL_TSTMP"
                    ' Only medication rows that carry a batch or an expiry value are exported.
                    Local_SQL.Cmd.CommandText += " AND (LENGTH(BATCH) > 0 OR LENGTH(EXPIRY) > 0)"
                    ' Sorting by NDC, drug and timestamp keeps each drug's records together in
                    ' call order.
                    Local_SQL.Cmd.CommandText += " ORDER BY T1.NAME, NDC_NO, DRUG_NAME, T1.CALL_TSTMP"
                    Local_SQL.Cmd.Parameters.AddWithValue("@Name", DataGridView2.Rows(X).Cells(1).Value.ToString)
                    Local_SQL.Cmd.Parameters.AddWithValue("@Facility", DataGridView2.Rows(X).Cells(2).Value.ToString)

                    Try
                        Local_SQL.Rdr = Local_SQL.Cmd.ExecuteReader()

                        While Local_SQL.Rdr.Read
                            Row_Cnt_Per_ID = Row_Cnt_Per_ID + 1
                            If Row_Cnt_Per_ID = 1 Then
                                ' The "F|" line is built from the F_LINE column of the person's
                                ' first row only; later rows' F_LINE values are ignored.
                                Dim F_Arr_Read = Medinfo_Module.Common.Read_F_Line(Local_SQL.Rdr(5), False, 7)
                                Temp_File_Line.Add("F|" & F_Arr_Read.FirstName & "|" & F_Arr_Read.LastName & "|" & F_Arr_Read.Adr1 & "|" & F_Arr_Read.Adr2 & "|" & F_Arr_Read.City & "|" & F_Arr_Read.State & "|" & F_Arr_Read.Zip & "|" & F_Arr_Read.Phone)
                            End If
                            ' Column 5 (F_LINE) is skipped here because it went into the "F|" line
                            ' above.
                            Temp_File_Line.Add("D|" & Local_SQL.Rdr(0).ToString & "|" & Local_SQL.Rdr(1).ToString & "|" & Local_SQL.Rdr(2).ToString & "|" & Local_SQL.Rdr(3).ToString & "|" & Local_SQL.Rdr(4).ToString & "|" & Local_SQL.Rdr(6).ToString & "|" & Local_SQL.Rdr(7).ToString & "|" & Local_SQL.Rdr(8).ToString & "|" & Local_SQL.Rdr(9).ToString)
                        End While
                        Local_SQL.Rdr.Close()
                    Catch ex As Exception
                        ' Any read error stops the whole export. Load_Failed then blocks writing
                        ' the file, so a partial list is never saved.
                        If Local_SQL.Rdr IsNot Nothing AndAlso Not Local_SQL.Rdr.IsClosed Then Local_SQL.Rdr.Close()
                        MsgBox("Unable to read records for " & DataGridView2.Rows(X).Cells(1).Value.ToString & " - " & ex.Message)
                        Load_Failed = True
                        Exit For
                    End Try
                End If
            Next
            Local_SQL.Conn.Close()
        End If
        ' A count of exactly one means only the "T BTCHEXP" header was added, so no checked person
        ' had matching rows.
        If Temp_File_Line.Count = 1 Then
            MsgBox("No records found. ")
        ElseIf Not Load_Failed Then
            Try
                Dim Job_Text = ""
                Dim file As System.IO.StreamWriter
                For X = 0 To Temp_File_Line.Count - 1
                    ' Lines are joined with CR LF. The final break is trimmed before encryption,
                    ' so the file does not end with an empty line.
                    Job_Text += Temp_File_Line(X) & ControlChars.CrLf        ' Save all as drug records
                Next
                ' Passing False as the append flag overwrites any earlier file at this path.
                file = New System.IO.StreamWriter(Global.Common.SQL_Cls.DataDir & Global.Common.Non_SQL.DispManual, False)
                file.Write(Cmn_NonSQL.AES_Encrypt(Job_Text.TrimEnd(ControlChars.Cr, ControlChars.Lf)))
                file.Close()
                file.Dispose()
            Catch ex As Exception
                MsgBox("Unable To write the file DISPMANUAL.TXT - " & ex.Message)
            End Try
        End If
        Local_SQL.Dispose()
    End Sub
    ''' <summary>
    ''' The dialog closes with OK even if File_Creation reported no records or an error, because
    ''' those failures only show a message box.
    ''' </summary>
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Reset_Auto_Logoff_Timer()
        File_Creation()
        DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Reset_Auto_Logoff_Timer()
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Public Sub Load_Grid()
        Dim Local_SQL As New Common.SQL_Cls.SQL_Connectors(1)  ' 1 is to define connector conn & cmd second optional 

        DataGridView2.Rows.Clear()
        If Medinfo_Module.Common.OpenConnection2(Local_SQL.Conn, Medinfo_Module.Common.History_DataBase, True, True) Then
            Local_SQL.Cmd.Parameters.Clear()
            ' DISTINCT gives one grid row per name and facility pair, however many calls fall in
            ' the range.
            Local_SQL.Cmd.CommandText = " Select DISTINCT NAME, FACILITY FROM HISTORY "
            Local_SQL.Cmd.CommandText += " WHERE CALL_TSTMP >= @StartDate"
            Local_SQL.Cmd.CommandText += " AND CALL_TSTMP <= @EndDate"
            ' The dates are sent as text in yyyy-MM-dd HH:mm:ss form. Text in this form sorts in
            ' the same order as the dates, so the range check works on timestamps stored the same
            ' way.
            Local_SQL.Cmd.Parameters.AddWithValue("@StartDate", Format(Start_Date.Value, "yyyy-MM-dd HH:mm:ss"))
            Local_SQL.Cmd.Parameters.AddWithValue("@EndDate", Format(End_Date.Value, "yyyy-MM-dd HH:mm:ss"))
            Local_SQL.Rdr = Local_SQL.Cmd.ExecuteReader()

            While Local_SQL.Rdr.Read
                DataGridView2.Rows.Add(False, Local_SQL.Rdr(0).ToString, Local_SQL.Rdr(1).ToString)
            End While
            Local_SQL.Rdr.Close()
            Local_SQL.Conn.Close()
        End If
        Local_SQL.Dispose()
    End Sub

    Private Sub PrintAll_Dialog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Icon = Medinfo_Module.Common.Get_App_Icon(False)
        DataGridView2.Rows.Clear()
        ' The default window runs from 365 days ago to 28 days ahead. Changing Start_Date can
        ' raise its ValueChanged handler, which also reloads the grid.
        End_Date.Value = Today.AddDays(28)
        Start_Date.Value = Now.Date.AddDays(-365)
        Load_Grid()
        ' All loaded rows start unchecked, so Set_buttons leaves OK disabled until the user checks
        ' a row.
        OK_Button.Enabled = False
        DataGridView2.ClearSelection()
        Set_buttons()
    End Sub

    Private Sub SelectAll_Btn_Click(sender As Object, e As EventArgs) Handles SelectAll_Btn.Click
        Reset_Auto_Logoff_Timer()
        For Row = 0 To DataGridView2.RowCount - 1
            DataGridView2.Rows(Row).Cells(0).Value = True
        Next
        Set_buttons()
    End Sub

    Private Sub Clear_Btn_Click(sender As Object, e As EventArgs) Handles Clear_Btn.Click
        Reset_Auto_Logoff_Timer()
        For Row = 0 To DataGridView2.RowCount - 1
            DataGridView2.Rows(Row).Cells(0).Value = False
        Next
        Set_buttons()
    End Sub

    Private Sub DataGridView2_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellClick
        Reset_Auto_Logoff_Timer()
        ' Clicking any cell of a data row toggles that row's checkbox. Header clicks give index -1
        ' and are ignored.
        If e.RowIndex > -1 And e.ColumnIndex > -1 Then
            DataGridView2.Rows(e.RowIndex).Cells(0).Value = Not DataGridView2.Rows(e.RowIndex).Cells(0).Value
        End If
        Set_buttons()
    End Sub

    ''' <summary>
    ''' Set_buttons stops at the first checked row. OK stays disabled only when no row is checked,
    ''' including when the grid is empty.
    ''' </summary>
    Public Sub Set_buttons()
        OK_Button.Enabled = False
        For Row = 0 To DataGridView2.RowCount - 1
            If DataGridView2.Rows(Row).Cells(0).Value = True Then
                OK_Button.Enabled = True
                Exit Sub
            End If
        Next
    End Sub

    Private Sub PrintAll_Dialog_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Any error while resizing is ignored, so the grid keeps its last size.
        On Error Resume Next
        Reset_Auto_Logoff_Timer()
        ' The grid keeps fixed margins of 50 pixels in width and 165 pixels in height inside the
        ' form.
        DataGridView2.Width = Me.Width - 50
        DataGridView2.Height = Me.Height - 165
    End Sub

    Private Sub PrintAll_Dialog_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Reset_Auto_Logoff_Timer()
    End Sub

    Private Sub DataGridView2_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs)
        Reset_Auto_Logoff_Timer()
    End Sub

    ''' <summary>
    ''' Only a change to the start date reloads the grid.
    ''' </summary>
    Private Sub Start_Date_ValueChanged(sender As Object, e As EventArgs) Handles Start_Date.ValueChanged
        Load_Grid()
    End Sub

End Class
