''' <summary>
''' Shows the history log rows for one pack ID in a grid and lets the user enlarge or shrink the
''' grid fonts. On load it sets the form icon and calls Datagrid_Load. Datagrid_Load opens the
''' history database, reads YUY_LOG rows whose PACK_ID matches Single_Pack_ID in timestamp order,
''' and adds one grid row per record. Single_Pack_ID is read but not assigned in this class, so it
''' must hold the wanted ID before the form loads. Each font button hides itself at its size limit
''' and shows the other button again, and resizing keeps the grid sized to the form.
''' </summary>
Public Class View_Logs
    Dim Cmn_NonSQL As New Common.Non_SQL
    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Public Sub Datagrid_Load()
        Dim Cmd_Adaptor As New Common.SQL_Cls.SQL_Connectors(1)

        ' The grid is cleared before connecting, so if the connection fails the grid is left empty
        ' rather than showing stale rows.
        DataGridView2.Rows.Clear()

        If Common.OpenConnection2(Cmd_Adaptor.Conn, Common.History_DataBase, True, True) = True Then
            Cmd_Adaptor.Cmd.CommandText &= "SELECT TSTMP, USERID, PACK_ID, YUY_PACK, STATUS"
            Cmd_Adaptor.Cmd.CommandText &= " FROM YUY_LOG T1 "
            Cmd_Adaptor.Cmd.CommandText &= " WHERE PACK_ID = @PACK_ID"
            ' The pack ID is bound as a parameter instead of being joined into the SQL text.
            Cmd_Adaptor.Cmd.Parameters.AddWithValue("@PACK_ID", Single_Pack_ID)
            Cmd_Adaptor.Cmd.CommandText &= " ORDER BY TSTMP"

            Try

                Cmd_Adaptor.Rdr = Cmd_Adaptor.Cmd.ExecuteReader

                DataGridView2.Rows.Clear()

                While Cmd_Adaptor.Rdr.Read()
                    ' The timestamp goes through Return_Date and is shown as year-month-day with
                    ' 24-hour time and seconds; the other four columns are shown as text in query
                    ' order.
                    DataGridView2.Rows.Add(Format(Cmn_NonSQL.Return_Date(Cmd_Adaptor.Rdr(0)), "yyyy-MM-dd HH:mm:ss"), Cmd_Adaptor.Rdr(1).ToString, Cmd_Adaptor.Rdr(2).ToString, Cmd_Adaptor.Rdr(3).ToString, Cmd_Adaptor.Rdr(4).ToString)
                End While

                Cmd_Adaptor.Rdr.Close()

            Catch ex As Exception
                ' A failure while reading is shown to the user and stops filling the grid, but the
                ' connection below is still closed.
                MsgBox(ex.Message)
            End Try

            Cmd_Adaptor.Conn.Close()
        End If

        Cmd_Adaptor.Dispose()

    End Sub
    Private Sub View_Logs_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Me.Icon = Common.Get_App_Icon(False)
        Datagrid_Load()
    End Sub

    Private Sub Font_Plus_Click(sender As System.Object, e As System.EventArgs) Handles Font_Plus.Click
        Dim CellStyle As Font

        CellStyle = DataGridView2.DefaultCellStyle.Font
        ' Font sizes cannot be changed in place, so a new Font is built one size larger with the
        ' same family, style and unit.
        CellStyle = New System.Drawing.Font(CellStyle.Name, CellStyle.Size + 1, CellStyle.Style, CellStyle.Unit)
        DataGridView2.DefaultCellStyle.Font = CellStyle
        DataGridView2.RowsDefaultCellStyle.Font = CellStyle
        CellStyle = DataGridView2.ColumnHeadersDefaultCellStyle.Font
        CellStyle = New System.Drawing.Font(CellStyle.Name, CellStyle.Size + 1, CellStyle.Style, CellStyle.Unit)
        DataGridView2.ColumnHeadersDefaultCellStyle.Font = CellStyle

        ' DisplayedCells lets the visible rows grow to fit the new font height.
        DataGridView2.AutoSizeRowsMode = Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells

        ' The limit is checked on the header font, so a header at size 20 becomes 21 and the plus
        ' button is hidden.
        If CellStyle.Size > 20 Then
            Font_Plus.Visible = False
        End If

        Font_Less.Visible = True
    End Sub


    Private Sub Font_Less_Click(sender As System.Object, e As System.EventArgs) Handles Font_Less.Click

        Dim CellStyle As Font

        CellStyle = DataGridView2.DefaultCellStyle.Font
        CellStyle = New System.Drawing.Font(CellStyle.Name, CellStyle.Size - 1, CellStyle.Style, CellStyle.Unit)
        DataGridView2.DefaultCellStyle.Font = CellStyle
        DataGridView2.RowsDefaultCellStyle.Font = CellStyle
        CellStyle = DataGridView2.ColumnHeadersDefaultCellStyle.Font
        CellStyle = New System.Drawing.Font(CellStyle.Name, CellStyle.Size - 1, CellStyle.Style, CellStyle.Unit)
        DataGridView2.ColumnHeadersDefaultCellStyle.Font = CellStyle

        DataGridView2.AutoSizeRowsMode = Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells

        ' Mirrors the plus limit: a header font at size 6 becomes 5 and the minus button is
        ' hidden.
        If CellStyle.Size < 6 Then
            Font_Less.Visible = False
        End If

        Font_Plus.Visible = True
    End Sub

    Private Sub View_Logs_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Keeps fixed margins of 21 pixels in width and 130 in height between the form and the
        ' grid.
        DataGridView2.Size = New Size(Me.Width - 21, Me.Height - 130)
    End Sub

End Class
