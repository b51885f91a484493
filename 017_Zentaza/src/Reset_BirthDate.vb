' Lists patients whose stored birth date is 1950-01-01 and lets the user tick rows. For each
' ticked row, it rewrites the birth date to 1900-01-01 and writes a change log entry. The load
' handler fills the grid by position: column 0 holds the tick value, column 1 the ID, then last
' name, first name, formatted date and facility. The OK handler reads those positions back.
' Clicking the first five column headers toggles the sort, and after OK a config element records
' the reset and the form closes.
Imports Common
Imports System.Data.SQLite
Imports System.Environment
Imports System.Net.Mail
Imports Microsoft.WindowsAPICodePack.Shell
Imports System.Net.Http
Imports UAC_Module

Public Class Reset_BirthDate

    ''' <summary>
    ''' The update follows the checkbox value, and row selection mirrors it, so every handler that
    ''' changes one must change the other too.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        Dim Conn As New SQL_Cls.SQL_Connectors(1)

        If Common.OpenConnection2(Conn.Conn, Common.Manual_Interface_DataBase, True, True) Then

            For b As Integer = 0 To DataGridView2.Rows.Count - 1

                ' Cells start as False and the click handlers store 1 or 0, so CBool treats either
                ' False or 0 as unticked.
                If CBool(DataGridView2.Rows(b).Cells(0).Value) Then
                    Conn.Cmd.CommandText = " UPDATE PATIENT SET BIRTHDATE = '1900-01-01' WHERE IDNO = @IDNO"
                    Conn.Cmd.Parameters.Clear()
                    Conn.Cmd.Parameters.AddWithValue("@IDNO", DataGridView2.Rows(b).Cells(1).Value.ToString)
                    Conn.Cmd.ExecuteNonQuery()
                    Dim Name As String = DataGridView2.Rows(b).Cells(2).Value.ToString & ", " & DataGridView2.Rows(b).Cells(3).Value.ToString
                    ' The ID goes through CInt, so a non-numeric IDNO in the grid throws here,
                    ' after the row's UPDATE has already run.
                    Dim Change_ID As Integer = Common.Insert_Log(CInt(DataGridView2.Rows(b).Cells(1).Value.ToString), Name, "UAC", "UAC")
                    If Change_ID <> -1 Then
                        ' The old value is a fixed literal because the load query only returned
                        ' rows with that birth date.
                        Common.Insert_Log_Details(Change_ID, "BIRTHDATE", "1950-01-01", "1900-01-01", Name)
                    End If
                End If

            Next
            Conn.Conn.Close()
        End If

        ' This runs whether or not the connection opened and whether or not any row was ticked.
        Common.Save_Common_Config_Element("BIRTHDATE RESET", "True", 0, "Y", "", False, -1)

        Conn.Dispose()

        Me.Close()

    End Sub

    Private Sub Export_Dialog_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load


        Dim Conn As New SQL_Cls.SQL_Connectors(1)

        Dim BirthDate As Date

        DataGridView2.Rows.Clear()
        If Common.OpenConnection2(Conn.Conn, Common.Manual_Interface_DataBase, True, True) Then

            Conn.Cmd.CommandText = "SELECT IDNO, FIRSTNAME, LASTNAME, BIRTHDATE, FACILITY_ID "
            Conn.Cmd.CommandText += "FROM PATIENT WHERE BIRTHDATE = '1950-01-01'"

            Try

                Conn.Rdr = Conn.Cmd.ExecuteReader

                Do While Conn.Rdr.Read
                    BirthDate = Cmn_NonSQL.Return_Date(Conn.Rdr.Item(3), #1950-01-01#)
                    ' Column order here must match the indexes read in OK_Button_Click: the last
                    ' name goes to cell 2 and the first name to cell 3.
                    DataGridView2.Rows.Add(False, Conn.Rdr.Item(0).ToString, Conn.Rdr.Item(2).ToString.Trim, Conn.Rdr.Item(1).ToString.Trim, Format(BirthDate, "MM/dd/yyyy"), Conn.Rdr.Item(4).ToString)

                Loop
                Conn.Rdr.Close()
            Catch ex As Exception

                MsgBox(ex.Message)

            End Try

            Conn.Conn.Close()
        End If
        Conn.Dispose()

        ' Sorting here leaves the grid with a sorted column, which the header handler reads on the
        ' first click.
        Me.DataGridView2.Sort(Me.DataGridView2.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
        ' Clearing the selection keeps a default-selected first row from looking chosen.
        Me.DataGridView2.ClearSelection()
    End Sub


    Private Sub DataGridView2_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellClick
        Dim SortOrder As System.ComponentModel.ListSortDirection

        If e.RowIndex = -1 And e.ColumnIndex > -1 Then
            ' Header clicks on column 5 (facility) and later columns do nothing.
            If e.ColumnIndex < 5 Then

                If Me.DataGridView2.SortOrder <> Windows.Forms.SortOrder.None Then

                    ' SortedColumn is only read once SortOrder is not None, so it cannot be
                    ' Nothing here.
                    If Me.DataGridView2.SortedColumn.Index = e.ColumnIndex Then

                        If Me.DataGridView2.SortOrder = Windows.Forms.SortOrder.Ascending Then

                            ' This stores a Forms.SortOrder value in a ListSortDirection variable,
                            ' and that value does not equal ListSortDirection.Descending. So only
                            ' a click on the column already sorted ascending reaches the Else
                            ' branch below and sorts descending.
                            SortOrder = Windows.Forms.SortOrder.Descending

                        Else

                            SortOrder = System.ComponentModel.ListSortDirection.Descending

                        End If

                    Else

                        SortOrder = System.ComponentModel.ListSortDirection.Descending

                    End If

                    For b As Integer = 0 To Me.DataGridView2.Columns.Count - 1

                        Me.DataGridView2.Columns(b).HeaderCell.SortGlyphDirection = Windows.Forms.SortOrder.None

                    Next

                Else

                    SortOrder = System.ComponentModel.ListSortDirection.Descending

                End If

                ' Descending here means the next sort goes ascending. For example, a click on an
                ' unsorted column or on a column sorted descending sorts it ascending.
                If SortOrder = System.ComponentModel.ListSortDirection.Descending Then

                    Me.DataGridView2.Sort(Me.DataGridView2.Columns(e.ColumnIndex), System.ComponentModel.ListSortDirection.Ascending)

                    Me.DataGridView2.Columns(e.ColumnIndex).HeaderCell.SortGlyphDirection = Windows.Forms.SortOrder.Ascending

                Else

                    Me.DataGridView2.Sort(Me.DataGridView2.Columns(e.ColumnIndex), System.ComponentModel.ListSortDirection.Descending)
                    Me.DataGridView2.Columns(e.ColumnIndex).HeaderCell.SortGlyphDirection = Windows.Forms.SortOrder.Descending

                End If

                Return

            End If

        ElseIf e.ColumnIndex >= 0 Then

            ' A body click anywhere in the row, not just on the checkbox, flips the tick between 1
            ' and 0.
            If Me.DataGridView2.Rows(e.RowIndex).Cells(0).Value = 1 Then
                Me.DataGridView2.Rows(e.RowIndex).Cells(0).Value = 0
            Else
                Me.DataGridView2.Rows(e.RowIndex).Cells(0).Value = 1
            End If

            ' Every row's selection is rebuilt from its tick value, so selection shows exactly the
            ' ticked rows after each click.
            For z As Integer = 0 To Me.DataGridView2.Rows.Count - 1

                If Me.DataGridView2.Rows(z).Cells(0).Value = 0 Then

                    Me.DataGridView2.Rows(z).Selected = False

                Else

                    Me.DataGridView2.Rows(z).Selected = True

                End If

            Next

            Me.DataGridView2.Refresh()

        End If

    End Sub

    ''' <summary>
    ''' Clears both the tick value and the selection, so the OK handler updates nothing until rows
    ''' are ticked again.
    ''' </summary>
    Private Sub Clear_Btn_Click(sender As System.Object, e As System.EventArgs) Handles Clear_Btn.Click

        For b As Integer = 0 To DataGridView2.RowCount - 1

            If DataGridView2.Rows(b).Selected Then

                DataGridView2.Rows(b).Selected = False

            End If

            If DataGridView2.Rows(b).Cells(0).Value = 1 Then

                DataGridView2.Rows(b).Cells(0).Value = 0

            End If

        Next

    End Sub

    ''' <summary>
    ''' Ticks and selects every row, so OK will update every listed patient.
    ''' </summary>
    Private Sub SelectAll_Btn_Click(sender As System.Object, e As System.EventArgs) Handles SelectAll_Btn.Click

        For b As Integer = 0 To DataGridView2.RowCount - 1

            If DataGridView2.Rows(b).Selected = False Then

                DataGridView2.Rows(b).Selected = True

            End If

            If DataGridView2.Rows(b).Cells(0).Value = 0 Then

                DataGridView2.Rows(b).Cells(0).Value = 1

            End If

        Next

    End Sub

End Class
