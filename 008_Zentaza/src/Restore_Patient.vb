' Lists every PATIENT row in a grid with a leading tick column and returns OK or Cancel through
' DialogResult. Load opens a connection, fills the grid, then closes the reader, the connection
' and the connectors; clicking a cell flips that row's tick.
Imports System.Windows.Forms

Public Class Restore_Patient
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Restore_Patient_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = Common_Module.Common.Get_App_Icon(False)

        Dim SQL1 As New Common.SQL_Cls.SQL_Connectors(1)

        ' Cleared so the grid holds only this query's rows.
        DataGridView2.Rows.Clear()

        If Common_Module.Common.OpenConnection2(SQL1.Conn, "DISPRESTORE", True, True) = True Then

            SQL1.Cmd.CommandText = "SELECT LASTNAME, FIRSTNAME, BIRTHDATE, IDNO, FACILITY_ID FROM PATIENT"
            SQL1.Rdr = SQL1.Cmd.ExecuteReader

            Do While SQL1.Rdr.Read = True
                ' The leading False fills column 0 unticked; the five fields follow in the
                ' SELECT's order, each as text.
                DataGridView2.Rows.Add(False, SQL1.Rdr(0).ToString, SQL1.Rdr(1).ToString, SQL1.Rdr(2).ToString, SQL1.Rdr(3).ToString, SQL1.Rdr(4).ToString)
            Loop

            SQL1.Rdr.Close()
            SQL1.Conn.Close()
        End If

        SQL1.Dispose()
    End Sub

    Private Sub DataGridView2_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellClick
        If e.RowIndex >= 0 Then
            ' A header click gives RowIndex -1, so only data rows toggle; Not flips the tick
            ' whichever cell in the row was clicked.
            DataGridView2.Rows(e.RowIndex).Cells(0).Value = Not DataGridView2.Rows(e.RowIndex).Cells(0).Value
        End If
    End Sub
End Class
