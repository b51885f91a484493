' Shows the HL7 error rows that have no action yet in a grid, and lets the user mark rows to
' ignore or delete the whole table. Load fills the grid with a button column in front of six data
' columns. Clicking a button cell switches the row between "Action..." and "Ignore" and reveals
' Apply. Apply then writes ACTION = 'I' for each ignored row's file. The handlers share the grid
' layout: column 0 holds the button state and column 6 holds FILE.
Imports Common
Imports Main_Module

Public Class HL7_Errors

    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub HL7_Errors_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim tmp_SQL As New SQL_Cls.SQL_Connectors(1)
        Dim tmp_Med_Name As String
        tmp_Med_Name = ""

        Me.Icon = Common.Get_App_Icon(False)
        Apply_Btn.Visible = False

        ' Drops leading columns while seven or more exist. For example, a layout of 7 columns is
        ' cut to 6, and the button column inserted below brings it back to the 7 cells that each
        ' Rows.Add fills.
        While DataGridView1.ColumnCount >= 7
            DataGridView1.Columns.RemoveAt(0)
        End While

        Dim splitButton As New DataGridViewButtonColumn
        splitButton.Width = 60
        ' Each button shows its own cell Value rather than the column Text, so the "Action..." and
        ' "Ignore" strings the other handlers compare are what appear.
        splitButton.UseColumnTextForButtonValue = False
        splitButton.HeaderText = ""
        splitButton.Text = "Action"
        splitButton.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        splitButton.FlatStyle = FlatStyle.Flat
        splitButton.Frozen = False

        DataGridView1.Columns.Insert(0, splitButton.Clone)

        If Common.OpenConnection2(tmp_SQL.Conn, Common.Manual_Interface_DataBase, True, True) Then

            DataGridView1.Rows.Clear()

            ' Only rows with an empty ACTION are listed, so rows marked by Apply drop out on the
            ' next load. DISTINCT merges identical rows.
            tmp_SQL.Cmd.CommandText = "SELECT DISTINCT TSTMP, RXNO, NAME, PATIENT, ERROR, FILE FROM HL7 WHERE ACTION = ''"
            tmp_SQL.Rdr = tmp_SQL.Cmd.ExecuteReader

            While tmp_SQL.Rdr.Read

                ' Names over 45 characters become their first 40 plus "...". A 50-character name
                ' shows as 43 characters, while one of 41 to 45 stays whole.
                If tmp_SQL.Rdr(2).ToString.Length > 45 Then
                    tmp_Med_Name = tmp_SQL.Rdr(2).ToString.Substring(0, 40) + "..."
                Else
                    tmp_Med_Name = tmp_SQL.Rdr(2).ToString
                End If

                ' Reorders the reader fields into grid order: button, TSTMP, PATIENT, RXNO, name,
                ' ERROR, FILE.
                DataGridView1.Rows.Add("Action...", tmp_SQL.Rdr(0).ToString, tmp_SQL.Rdr(3).ToString, tmp_SQL.Rdr(1).ToString, tmp_Med_Name, tmp_SQL.Rdr(4).ToString, tmp_SQL.Rdr(5).ToString)
            End While
            tmp_SQL.Rdr.Close()
            tmp_SQL.Conn.Close()

        End If

        For x As Integer = 0 To DataGridView1.RowCount - 1
            DataGridView1.Rows(x).Cells(0).Style.BackColor = Color.LightGray
        Next

        tmp_SQL.Dispose()

    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

        'Confirm that the cell is not a header cell
        If ((e.RowIndex >= 0)) And (e.ColumnIndex <= 1) Then

            If e.ColumnIndex = 0 Then
                ' Toggles the row. Setting the font to Nothing undoes the strikeout so the cells
                ' inherit the grid style again.
                If DataGridView1.Rows(e.RowIndex).Cells(0).Value = "Ignore" Then
                    DataGridView1.Rows(e.RowIndex).Cells(0).Style.BackColor = Color.LightGray
                    For i As Integer = 1 To DataGridView1.ColumnCount - 1
                        DataGridView1.Rows(e.RowIndex).Cells(i).Style.Font = Nothing
                    Next
                    DataGridView1.Rows(e.RowIndex).Cells(0).Value = ("Action...")
                Else
                    For i As Integer = 1 To DataGridView1.ColumnCount - 1
                        DataGridView1.Rows(e.RowIndex).Cells(i).Style.Font = New Drawing.Font("Arial Narrow", 9, FontStyle.Strikeout)
                    Next

                    DataGridView1.Rows(e.RowIndex).Cells(0).Style.BackColor = Color.LightGreen
                    DataGridView1.Rows(e.RowIndex).Cells(0).Value = ("Ignore")
                End If
            End If

            ' Apply becomes visible after any content click in the first two columns of a data
            ' row, even when the row has been toggled back.
            Apply_Btn.Visible = True
        End If

    End Sub

    Private Sub Apply_Btn_Click(sender As Object, e As EventArgs) Handles Apply_Btn.Click
        Dim tmp_SQL As New SQL_Cls.SQL_Connectors(1)

        If Common.OpenConnection2(tmp_SQL.Conn, Common.Manual_Interface_DataBase, True, True) Then
            For z As Integer = 0 To DataGridView1.RowCount - 1

                ' The update matches by FILE, so every HL7 row sharing that file is marked, not
                ' only the displayed one.
                If DataGridView1.Rows(z).Cells(0).Value = "Ignore" Then
                    tmp_SQL.Cmd.CommandText = "UPDATE HL7 SET ACTION = 'I' WHERE FILE = @File"
                    ' Cleared on every pass so the command carries exactly one @File value.
                    tmp_SQL.Cmd.Parameters.Clear()
                    Dim file_Param = tmp_SQL.Cmd.CreateParameter()
                    file_Param.ParameterName = "@File"
                    file_Param.Value = DataGridView1.Rows(z).Cells(6).Value.ToString
                    tmp_SQL.Cmd.Parameters.Add(file_Param)
                    tmp_SQL.Cmd.ExecuteNonQuery()
                End If
            Next
            tmp_SQL.Conn.Close()
        End If

        tmp_SQL.Dispose()
        ' Closes the form whether or not the connection opened.
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim tmp_SQL As SQL_Cls.SQL_Connectors

        ' Yes deletes every HL7 row, whatever its ACTION. No leaves the form open.
        If MsgBox("Plase Confirm you want to remove all HL7 Errors", MsgBoxStyle.Critical + MsgBoxStyle.YesNo) = vbYes Then

            tmp_SQL = New SQL_Cls.SQL_Connectors(1)

            If Common.OpenConnection2(tmp_SQL.Conn, Common.Manual_Interface_DataBase, True, True) Then

                tmp_SQL.Cmd.CommandText = "DELETE FROM HL7"
                tmp_SQL.Cmd.ExecuteNonQuery()
                tmp_SQL.Conn.Close()

            End If

            tmp_SQL.Dispose()

            Me.Close()

        Else
            MsgBox("Action Cancelled")
        End If
    End Sub
End Class
