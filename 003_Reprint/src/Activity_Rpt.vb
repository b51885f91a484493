' Builds three activity reports from the history database for a chosen date range and writes them
' into the Chooser form's grid. Each report button builds SQL with the range bounds, sets the
' grid's column headers and visibility, and calls a Run wrapper. The wrapper shows the progress
' bar and passes the SQL to the matching query routine. Each query routine opens a connection,
' reads sorted rows, adds group headers, detail rows and totals, closes the connection and shows
' Chooser when there is something to show. Start_Date and End_Date are shared by every report and
' are set by the load handler and the two calendars.
Imports Reprint_Module.Common

Public Class Activity_Rpt
    Public Event Show_Progress(Cur As Integer, Max As Integer, Msg As String)
    Private Cmn_NonSQL As New Common.Non_SQL
    Public Current_UserName As String
    Private Start_Date As DateTime
    Private End_Date As DateTime
    Private Report_Name As String
    ''' <summary>
    ''' Fills the pivot grid that Button2_Click prepares. It expects grid row index 2 to hold the
    ''' paper type names, one per column, and records sorted by date then paper type. Each record's
    ''' count goes on the row for its date, in the column whose header cell matches its paper type.
    ''' Rows are not cleared here, so the header rows must already be in place.
    ''' </summary>
    Sub DoDailyyQuery(sqlcmd As String)
        Dim SQL_Conn As New Common.SQL_Cls.SQL_Connectors(1)
        ' Sentinel far in the past, so the first record normally opens a new date row.
        Dim Cur_Date As DateTime = Now.AddDays(-2000)
        If Common.OpenConnection2(SQL_Conn.Conn, Common.History_DataBase, True, True) Then
            SQL_Conn.Cmd.CommandText = sqlcmd
            Try
                SQL_Conn.Rdr = SQL_Conn.Cmd.ExecuteReader()
                If SQL_Conn.Rdr.HasRows = False Then
                    MsgBox("No Records match your date selection")
                    GoTo ExitRoutine
                End If
                Do While SQL_Conn.Rdr.Read()
                    ' Records arrive ordered by date, so a change of date starts a new row. That
                    ' row's first cell holds the date, and it becomes the last row, which the loop
                    ' below writes into.
                    If Cur_Date <> SQL_Conn.Rdr(0) Then
                        Chooser.dgv_List.Rows.Add(SQL_Conn.Rdr(0))
                        Cur_Date = CDate(SQL_Conn.Rdr(0))
                    End If

                    For counter = 1 To Chooser.dgv_List.ColumnCount Step 1
                        ' The paper type is stripped of "Labels" and trimmed exactly as in
                        ' Button2_Click; if the two differ, no header cell matches and the count
                        ' is dropped. Example: a record (day, "X Labels", 12) matches the header
                        ' "X", say in Column3, and puts 12 there on the current date row.
                        If Chooser.dgv_List.Rows(2).Cells("Column" & counter.ToString).Value = SQL_Conn.Rdr(1).Replace("Labels", "").Trim Then
                            Chooser.dgv_List.Rows(Chooser.dgv_List.RowCount - 1).Cells("Column" & counter.ToString).Value = SQL_Conn.Rdr(2)
                        End If
                    Next
                Loop
                SQL_Conn.Rdr.Close()
            Catch ex As Exception
                MsgBox("Error : " & ex.Message)
            End Try


ExitRoutine:
            SQL_Conn.Conn.Close()
        End If
        SQL_Conn.Dispose()
        ' Chooser is shown only when the grid holds rows; for this report, the header rows added
        ' by Button2_Click count too.
        If Chooser.dgv_List.RowCount > 0 Then Chooser.Show()
    End Sub
    ''' <summary>
    ''' Lists patients grouped by facility with each patient's Rx count, from records (count, name,
    ''' facility) sorted by facility then patient. A facility change closes the previous group with
    ''' a totals row and a blank row before the next facility's header. "ZZZZ" marks that no
    ''' facility has been seen yet, so no totals come before the first group. Example: F1 with P1 3
    ''' and P2 2 gives Facility:F1, P1 3, P2 2, then Total:2 (patients) and Total:5 (Rx).
    ''' </summary>
    Sub DoSummaryQuery(sqlcmd As String)
        Dim SQL_Conn As New Common.SQL_Cls.SQL_Connectors(1)
        If Common.OpenConnection2(SQL_Conn.Conn, Common.History_DataBase, True, True) Then
            SQL_Conn.Cmd.CommandText = sqlcmd
            Try
                Dim Old_Fac_Name As String
                Dim Total As Integer
                Dim Pat_Total As Integer

                ' Cleared before the query, so an empty or failed run leaves no rows from an
                ' earlier report.
                Chooser.dgv_List.Rows.Clear()
                SQL_Conn.Rdr = SQL_Conn.Cmd.ExecuteReader()
                Old_Fac_Name = "ZZZZ"
                If SQL_Conn.Rdr.HasRows = False Then
                    MsgBox("No Records match your date selection")
                    GoTo ExitRoutine
                End If
                Chooser.dgv_List.Rows.Add("", "", "", "", "Report Date:" & Format(Now, "MM/dd/yyyy"))
                Chooser.dgv_List.Rows.Add("", "", "", "", "")
                Do While SQL_Conn.Rdr.Read()
                    If ((SQL_Conn.Rdr(2)).ToString <> Old_Fac_Name) Then
                        If Old_Fac_Name <> "ZZZZ" Then
                            Chooser.dgv_List.Rows.Add("", "Total:" & Pat_Total.ToString, "Total:" & Total.ToString)
                            Chooser.dgv_List.Rows.Add()
                        End If
                        Chooser.dgv_List.Rows.Add("Facility:" + SQL_Conn.Rdr(2))
                        Old_Fac_Name = SQL_Conn.Rdr(2)
                        Total = 0
                        Pat_Total = 0
                    End If
                    ' Pat_Total counts patient rows in the facility; Total sums their Rx counts.
                    Pat_Total = Pat_Total + 1
                    Total = Total + CInt(SQL_Conn.Rdr(0))
                    Chooser.dgv_List.Rows.Add("", SQL_Conn.Rdr(1), SQL_Conn.Rdr(0))

                Loop
                SQL_Conn.Rdr.Close()
                ' The last facility has no later change to trigger its totals, so they are written
                ' after the loop.
                Chooser.dgv_List.Rows.Add("", "Total:" & Pat_Total.ToString, "Total:" & Total.ToString)
                Chooser.dgv_List.Rows.Add()
            Catch ex As Exception
                MsgBox("Error : " & ex.Message)
            End Try


ExitRoutine:
            SQL_Conn.Conn.Close()
        End If
        SQL_Conn.Dispose()
        If Chooser.dgv_List.RowCount > 0 Then Chooser.Show()
    End Sub
    ''' <summary>
    ''' Lists each distinct prescription line under its patient and facility, from records (Rx no,
    ''' NDC, drug name, patient, facility) sorted by facility, patient and drug. sql_cnt must return
    ''' the number of rows that sqlcmd yields. It runs first so the progress bar can show a
    ''' percentage and so an empty range exits before the detail query runs.
    ''' </summary>
    Sub DoDetailedQuery(sqlcmd As String, sql_cnt As String)
        Dim SQL_Conn As New Common.SQL_Cls.SQL_Connectors(1)
        Dim Nb_Recs As Integer
        If Common.OpenConnection2(SQL_Conn.Conn, Common.History_DataBase, True, True) Then
            Try
                Dim Old_Fac_Name As String
                Dim Facility_Total As Integer
                Dim Pat_Total As Integer
                Dim Facility_Nb_Patients As Integer
                Dim Old_Pat_Name As String

                'figure out number of records in report
                SQL_Conn.Cmd.CommandText = sql_cnt
                ' A zero count shows a message and skips both the detail query and Chooser.Show.
                Nb_Recs = SQL_Conn.Cmd.ExecuteScalar
                If Nb_Recs = 0 Then
                    MsgBox("No Records match your date selection")
                    GoTo ExitRoutine
                End If

                SQL_Conn.Cmd.CommandText = sqlcmd
                SQL_Conn.Rdr = SQL_Conn.Cmd.ExecuteReader()
                Chooser.dgv_List.Rows.Clear()
                Old_Fac_Name = "ZZZZ"
                Old_Pat_Name = ""
                Dim I_Rec As Integer = 0
                If SQL_Conn.Rdr.HasRows Then
                    Chooser.dgv_List.Rows.Add("", "", "", "", "Report Date:" & Format(Now, "MM/dd/yyyy"))
                    Chooser.dgv_List.Rows.Add("", "", "", "", "")
                End If

                Do While SQL_Conn.Rdr.Read()
                    I_Rec = I_Rec + 1
                    ' Percent done is (I_Rec / Nb_Recs) * 100 as a Double. The bar is updated and
                    ' the UI pumped only when that exceeds the bar's current integer value, so
                    ' most rows of a large report skip both. Example: with 400 records, record 200
                    ' gives 50.
                    If ((I_Rec / Nb_Recs) * 100 > ProgressBar1.Value) Then
                        ProgressBar1.Value = (I_Rec / Nb_Recs) * 100
                        Common.DoEvents()
                    End If
                    ' A new facility closes the previous patient and facility, except for the
                    ' first one, marked by "ZZZZ". It then writes the facility header and the
                    ' first patient's row with the name. The totals restart at 0 and are raised to
                    ' 1 below; Facility_Nb_Patients starts at 1 for that first patient.
                    If ((SQL_Conn.Rdr(4)).ToString <> Old_Fac_Name) Then
                        If Old_Fac_Name <> "ZZZZ" Then
                            Chooser.dgv_List.Rows.Add("", "", "", "", "Patient Total:" & Pat_Total.ToString)
                            Chooser.dgv_List.Rows.Add("", "", "")
                            Chooser.dgv_List.Rows.Add("", "", "", "Facility Total:" & Facility_Total.ToString, "Nb Patients:" & Facility_Nb_Patients.ToString)
                            Chooser.dgv_List.Rows.Add()
                        End If
                        Chooser.dgv_List.Rows.Add("Facility:" + SQL_Conn.Rdr(4))
                        Chooser.dgv_List.Rows.Add("", (SQL_Conn.Rdr(3)).ToString, (SQL_Conn.Rdr(0)).ToString, (SQL_Conn.Rdr(1)).ToString, (SQL_Conn.Rdr(2)).ToString)
                        Old_Pat_Name = SQL_Conn.Rdr(3)
                        Old_Fac_Name = SQL_Conn.Rdr(4)
                        Facility_Total = 0
                        Pat_Total = 0
                        Facility_Nb_Patients = 1
                    Else
                        ' Within a facility, a new patient name closes the previous patient's
                        ' total and starts a row with the name; further lines for the same patient
                        ' leave the name cell blank. Grouping by name relies on the ORDER BY
                        ' keeping each patient's rows together.
                        If (SQL_Conn.Rdr(3)).ToString <> Old_Pat_Name Then
                            If Old_Pat_Name <> "" Then
                                Chooser.dgv_List.Rows.Add("", "", "", "", "Patient Total:" & Pat_Total.ToString)
                                Chooser.dgv_List.Rows.Add()
                            End If
                            Chooser.dgv_List.Rows.Add("", (SQL_Conn.Rdr(3)).ToString, (SQL_Conn.Rdr(0)).ToString, (SQL_Conn.Rdr(1)).ToString, (SQL_Conn.Rdr(2)).ToString)
                            Old_Pat_Name = SQL_Conn.Rdr(3)
                            Pat_Total = 0
                            Facility_Nb_Patients = Facility_Nb_Patients + 1
                        Else
                            Chooser.dgv_List.Rows.Add("", "", (SQL_Conn.Rdr(0)).ToString, (SQL_Conn.Rdr(1)).ToString, (SQL_Conn.Rdr(2)).ToString)
                        End If
                    End If
                    ' Both totals count detail rows (Rx lines), not quantities. Example: F1 with
                    ' P1 having 2 lines and P2 having 1 gives Patient Total:2, Patient Total:1,
                    ' then Facility Total:3 and Nb Patients:2.
                    Pat_Total = Pat_Total + 1
                    Facility_Total = Facility_Total + 1
                Loop
                SQL_Conn.Rdr.Close()

                ' Closes the last patient and facility, which no later change would trigger.
                Chooser.dgv_List.Rows.Add("", "", "", "", "Patient Total:" & Pat_Total.ToString)
                Chooser.dgv_List.Rows.Add()
                Chooser.dgv_List.Rows.Add("", "", "", "Facility Total:" & Facility_Total.ToString, "Nb Patients:" & Facility_Nb_Patients.ToString)
                Chooser.dgv_List.Rows.Add()
            Catch ex As Exception
                MsgBox("Error : " & ex.Message)
            End Try


ExitRoutine:
            SQL_Conn.Conn.Close()
        End If
        SQL_Conn.Dispose()
        ' Uses the count rather than the grid, so an empty range never opens Chooser.
        If Nb_Recs > 0 Then Chooser.Show()
    End Sub

    ''' <summary>
    ''' Defaults the range to the 90 days ending today and shows both ends in the labels; the
    ''' progress bar stays hidden until a report runs.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            MonthCalendar1.SetDate(Today().AddDays(-90))
            MonthCalendar2.SetDate(Today())
        Catch ex As Exception
            MsgBox("Error Loading Form - Call Zentaza Support")
        End Try
        ' Set outside the Try, so the fields hold defaults even if calendar setup fails.
        Start_Date = Today.AddDays(-90)
        End_Date = Today
        Date1.Text = Format(Start_Date, "ddd, MMM dd yyyy")
        Date2.Text = Format(End_Date, "ddd, MMM dd yyyy")
        ProgressBar1.Visible = False
    End Sub

    ''' <summary>
    ''' Each Run wrapper records the report name, shows a zeroed progress bar and pumps the UI so it
    ''' repaints before the blocking query, then hides the bar. Only the detailed query moves the
    ''' bar.
    ''' </summary>
    Public Sub RunDailyReport(ByVal sql As String, ByVal Rpt_Name As String)
        Report_Name = Rpt_Name
        ProgressBar1.Visible = True
        ProgressBar1.Value = 0
        Common.DoEvents()
        DoDailyyQuery(sql)
        ProgressBar1.Visible = False
    End Sub
    Public Sub RunSummaryReport(ByVal sql As String, ByVal Rpt_Name As String)
        Report_Name = Rpt_Name
        ProgressBar1.Visible = True
        ProgressBar1.Value = 0
        Common.DoEvents()
        DoSummaryQuery(sql)
        ProgressBar1.Visible = False
    End Sub
    Public Sub RunDetailedReport(ByVal sql As String, ByVal sql_Cnt As String, ByVal Rpt_Name As String)
        Report_Name = Rpt_Name
        ProgressBar1.Visible = True
        ProgressBar1.Value = 0
        Common.DoEvents()
        DoDetailedQuery(sql, sql_Cnt)
        ProgressBar1.Visible = False
    End Sub

    ''' <summary>
    ''' Only the start of the calendar selection is kept, so each calendar supplies one day.
    ''' </summary>
    Private Sub MonthCalendar1_DateSelected(sender As Object, e As DateRangeEventArgs) Handles MonthCalendar1.DateSelected
        Start_Date = e.Start
        Date1.Text = Format(Start_Date, "ddd, MMM dd yyyy")
    End Sub

    Private Sub MonthCalendar2_DateSelected(sender As Object, e As DateRangeEventArgs) Handles MonthCalendar2.DateSelected
        End_Date = e.Start
        Date2.Text = Format(End_Date, "ddd, MMM dd yyyy")
    End Sub

    ''' <summary>
    ''' Detailed report. Columns 4 and 5 are shown again because the summary and daily reports can
    ''' hide them, and 6 to 9 are hidden. The count query uses the same joins and bounds and counts
    ''' distinct concatenations of the same five columns, which gives the figure the progress bar
    ''' divides by.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Detailed_Rpt.Click
        Dim Sqlcmd As String

        Sqlcmd = "select DISTINCT RX_NO,NDC_NO,DRUG_NAME, NAME, t4.FACILITY"
        Sqlcmd = Sqlcmd & " from vfa_blister t1, hist_meds t2, vfa_pages t3, history t4"
        Sqlcmd = Sqlcmd & " where t1.med_guid = t2.guid"
        Sqlcmd = Sqlcmd & " and t1.pack_guid = t3.pack_guid"
        Sqlcmd = Sqlcmd & " and t3.tstamp = t4.call_tstmp"
        ' Bounds are formatted as "yyyy-MM-dd HH:mm:ss" text. The upper bound is midnight after the
        ' chosen end day, excluded.
        Sqlcmd = Sqlcmd & " and t3.tstamp >= '" & Format(Start_Date, "yyyy-MM-dd HH:mm:ss") & "'"
        Sqlcmd = Sqlcmd & " and t3.tstamp < '" & Format(End_Date.AddDays(1), "yyyy-MM-dd HH:mm:ss") & "'"
        Sqlcmd = Sqlcmd & " order by t4.FACILITY, NAME, DRUG_NAME"

        Dim Sqlcmd_Cnt As String

        Sqlcmd_Cnt = "select COUNT(DISTINCT RX_NO||NDC_NO||DRUG_NAME||NAME||t4.FACILITY)"
        Sqlcmd_Cnt = Sqlcmd_Cnt & " from vfa_blister t1, hist_meds t2, vfa_pages t3, history t4"
        Sqlcmd_Cnt = Sqlcmd_Cnt & " where t1.med_guid = t2.guid"
        Sqlcmd_Cnt = Sqlcmd_Cnt & " and t1.pack_guid = t3.pack_guid"
        Sqlcmd_Cnt = Sqlcmd_Cnt & " and t3.tstamp = t4.call_tstmp"
        Sqlcmd_Cnt = Sqlcmd_Cnt & " and t3.tstamp >= '" & Format(Start_Date, "yyyy-MM-dd HH:mm:ss") & "'"
        Sqlcmd_Cnt = Sqlcmd_Cnt & " and t3.tstamp < '" & Format(End_Date.AddDays(1), "yyyy-MM-dd HH:mm:ss") & "'"
        Sqlcmd_Cnt = Sqlcmd_Cnt & " order by t4.FACILITY, NAME, DRUG_NAME"

        Chooser.dgv_List.Columns("Column1").HeaderText = "Facility"
        Chooser.dgv_List.Columns("Column2").HeaderText = "Patient"
        Chooser.dgv_List.Columns("Column3").HeaderText = "Rx No"
        Chooser.dgv_List.Columns("Column4").Visible = True
        Chooser.dgv_List.Columns("Column4").HeaderText = "NDC"
        Chooser.dgv_List.Columns("Column5").Visible = True
        Chooser.dgv_List.Columns("Column5").HeaderText = "Med Name"
        For i = 6 To 9
            Chooser.dgv_List.Columns("Column" & i.ToString).Visible = False
        Next
        RunDetailedReport(Sqlcmd, Sqlcmd_Cnt, "Detailed Activity Report")

    End Sub

    Private Sub but_Close_Click(sender As Object, e As EventArgs) Handles but_Close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Daily label usage. It first lists the distinct paper types in the range and writes them
    ''' across grid row index 2 after a "Date" cell, one per column from Column2, showing only the
    ''' columns used. It then runs the per-day counts that DoDailyyQuery places under those names.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        Dim SQL_Conn As New Common.SQL_Cls.SQL_Connectors(1)
        Dim Sqlcmd As String
        Dim Col_Nb As Integer

        For Col_Nb = 2 To 9
            Chooser.dgv_List.Columns("Column" & Col_Nb.ToString).Visible = False
        Next
        Sqlcmd = "select distinct papertype"
        Sqlcmd = Sqlcmd & " from history t1, vfa_pages t2"
        Sqlcmd = Sqlcmd & " where t1.call_tstmp = t2.tstamp"
        Sqlcmd = Sqlcmd & " and t1.call_tstmp >= '" & Format(Start_Date, "yyyy-MM-dd HH:mm:ss") & "'"
        Sqlcmd = Sqlcmd & " and t1.call_tstmp < '" & Format(End_Date.AddDays(1), "yyyy-MM-dd HH:mm:ss") & "'"
        Sqlcmd = Sqlcmd & " order by 1"
        Chooser.dgv_List.Rows.Clear()

        ' Rows 0 and 1 are a report date and a spacer; row 2 is the header row that DoDailyyQuery
        ' matches against.
        Chooser.dgv_List.Rows.Add("Report Date:" & Format(Now, "MM/dd/yyyy"), "", "")
        Chooser.dgv_List.Rows.Add("", "", "")
        Chooser.dgv_List.Rows.Add("Date", "", "", "", "", "", "", "", "")
        Col_Nb = 2
        If Common.OpenConnection2(SQL_Conn.Conn, Common.History_DataBase, True, True) Then
            SQL_Conn.Cmd.CommandText = Sqlcmd
            SQL_Conn.Rdr = SQL_Conn.Cmd.ExecuteReader
            Do While (SQL_Conn.Rdr.Read)
                Chooser.dgv_List.Rows(Chooser.dgv_List.RowCount - 1).Cells("Column" & Col_Nb.ToString).Value = (SQL_Conn.Rdr(0)).ToString.Replace("Labels", "").Trim
                Chooser.dgv_List.Columns("Column" & Col_Nb.ToString).Visible = True
                Col_Nb = Col_Nb + 1
            Loop

            SQL_Conn.Rdr.Close()
            SQL_Conn.Conn.Close()
        End If

        SQL_Conn.Dispose()

        ' For each day and paper type, the value is the number of distinct packs plus the sum of
        ' ADD_HDR over those rows. ORDER BY 1,2 keeps each day's records together, which
        ' DoDailyyQuery relies on.
        Sqlcmd = "Select Date(t1.call_tstmp), papertype, count(distinct pack_Guid)+sum(ADD_HDR)"
        Sqlcmd = Sqlcmd & " from history t1, vfa_pages t2"
        Sqlcmd = Sqlcmd & " where t1.call_tstmp = t2.tstamp"
        Sqlcmd = Sqlcmd & " And t1.call_tstmp >= '" & Format(Start_Date, "yyyy-MM-dd HH:mm:ss") & "'"
        Sqlcmd = Sqlcmd & " and t1.call_tstmp < '" & Format(End_Date.AddDays(1), "yyyy-MM-dd HH:mm:ss") & "'"
        Sqlcmd = Sqlcmd & " group by papertype, date(t1.call_tstmp)"
        Sqlcmd = Sqlcmd & " order by 1,2"

        ' Grid headers are blanked because row 2 carries the column names for this report.
        For counter = 1 To Chooser.dgv_List.ColumnCount Step 1
            Chooser.dgv_List.Columns("Column" & counter.ToString).HeaderText = ""
        Next
        RunDailyReport(Sqlcmd, "Daily Label Usage")

    End Sub

    ''' <summary>
    ''' Summary report: one row per facility and patient, with the count of distinct Rx, NDC and
    ''' drug name combinations. Column3 is shown again because the daily report can hide it, and
    ''' columns 4 to 9 are hidden.
    ''' </summary>
    Private Sub but_Save_Click(sender As Object, e As EventArgs) Handles Summary_Rpt.Click
        Dim Sqlcmd As String


        Sqlcmd = "select count(DISTINCT RX_NO||NDC_NO||DRUG_NAME), NAME, t4.FACILITY"
        Sqlcmd = Sqlcmd & " from vfa_blister t1, hist_meds t2, vfa_pages t3, history t4"
        Sqlcmd = Sqlcmd & " where t1.med_guid = t2.guid"
        Sqlcmd = Sqlcmd & " and t1.pack_guid = t3.pack_guid"
        Sqlcmd = Sqlcmd & " and t3.tstamp = t4.call_tstmp"
        Sqlcmd = Sqlcmd & " and t3.tstamp >= '" & Format(Start_Date, "yyyy-MM-dd HH:mm:ss") & "'"
        Sqlcmd = Sqlcmd & " and t3.tstamp < '" & Format(End_Date.AddDays(1), "yyyy-MM-dd HH:mm:ss") & "'"
        Sqlcmd = Sqlcmd & " group by t4.facility, name"
        Sqlcmd = Sqlcmd & " order by t4.FACILITY, NAME"

        Chooser.dgv_List.Columns("Column1").HeaderText = "Facility"
        Chooser.dgv_List.Columns("Column2").HeaderText = "Patient"
        Chooser.dgv_List.Columns("Column3").HeaderText = "Rx Count"
        Chooser.dgv_List.Columns("Column3").Visible = True
        For i = 4 To 9
            Chooser.dgv_List.Columns("Column" & i.ToString).Visible = False
        Next
        RunSummaryReport(Sqlcmd, "Summary Activity Report")
    End Sub
End Class
