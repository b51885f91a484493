Imports System.Data.SQLite
Public Class QR_Search
    ''' <summary>
    ''' Marks the dialog as accepted before closing, so code that showed it can read
    ''' DialogResult.OK.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Reset_Auto_Logoff_Timer()
        DialogResult = DialogResult.OK
        Close()
    End Sub
    ''' <summary>
    ''' Closes with DialogResult.Cancel so the caller can tell a cancel from an accept.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Reset_Auto_Logoff_Timer()
        DialogResult = DialogResult.Cancel
        Close()
    End Sub
    ''' <summary>
    ''' Looks up one pack in the history database and appends it as a single grid row; it is called
    ''' from both scan handlers after their duplicate checks.
    ''' </summary>
    Public Sub Search_Pack(Pack_Guid As String)
        ' Sub to retrieve current pack information
        Reset_Auto_Logoff_Timer()
        Dim SQL_Lite_Objects As New Common.SQL_Cls.SQL_Connectors(1)
        ' The query runs only if the connection opens; otherwise the grid stays as it is, but the
        ' input box is still cleared and the buttons are refreshed.
        If Common.OpenConnection2(SQL_Lite_Objects.Conn, Common.History_DataBase, True, True) Then
            SQL_Lite_Objects.Cmd.CommandText = "  SELECT PACK_GUID, NAME, PACK_DATES, CALL_TSTMP, FACILITY, LABEL_TYPE, PACK_ID"
            SQL_Lite_Objects.Cmd.CommandText += " FROM VFA_PAGES T1, HISTORY T2 "
            SQL_Lite_Objects.Cmd.CommandText += " WHERE T1.TSTAMP = T2.CALL_TSTMP AND "
            ' The key's length picks the column: a 32-character scan from the TextChanged handler
            ' matches on PACK_GUID, and a 5-character entry from the KeyDown handler matches on
            ' PACK_ID.
            If Pack_Guid.Length >= 20 Then
                SQL_Lite_Objects.Cmd.CommandText &= " PACK_GUID = @Pack_Key"
            Else
                SQL_Lite_Objects.Cmd.CommandText &= " PACK_ID = @Pack_Key"
            End If
            ' The key is bound as a parameter instead of being joined into the SQL text, so
            ' whatever was scanned is only ever compared as a value.
            SQL_Lite_Objects.Cmd.Parameters.AddWithValue("@Pack_Key", Pack_Guid)

            Try
                SQL_Lite_Objects.Rdr = SQL_Lite_Objects.Cmd.ExecuteReader()
                ' Only the first matching row is read, so a key that matches several history rows
                ' still adds just one grid row.
                If SQL_Lite_Objects.Rdr.Read() Then
                    ' Reader columns are reordered into grid order (guid, facility, name,
                    ' timestamp, label type, dates, pack ID); the generate buttons depend on the
                    ' guid staying in cell 0.
                    DataGridView1.Rows.Add(SQL_Lite_Objects.Rdr(0).ToString.Trim, SQL_Lite_Objects.Rdr(4).ToString, SQL_Lite_Objects.Rdr(1).ToString.Trim, SQL_Lite_Objects.Rdr(3).ToString.Trim, SQL_Lite_Objects.Rdr(5).ToString, SQL_Lite_Objects.Rdr(2).ToString, SQL_Lite_Objects.Rdr(6).ToString)
                Else
                    MsgBox("Pack Barcode not found!")
                End If
                SQL_Lite_Objects.Rdr.Close()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            SQL_Lite_Objects.Conn.Close()
        End If
        SQL_Lite_Objects.Dispose()
        ' Clearing the text raises TextChanged again, but with length 0 that handler only
        ' refreshes the buttons.
        TextBox1.Text = ""
        TextBox1.Focus()
        Set_Buttons()
    End Sub

    Private Sub MDC_Generate_Click(sender As Object, e As EventArgs) Handles MDC_Generate.Click
        Dim List_Of_Packs As New List(Of String)
        Reset_Auto_Logoff_Timer()
        ' Every row's guid is collected, whether or not it is selected.
        For x = 0 To DataGridView1.Rows.Count - 1
            List_Of_Packs.Add(DataGridView1.Rows(x).Cells(0).Value.ToString)
        Next
        Common.MDC_QR_Generate(List_Of_Packs, Config, DB_To_Use, Common.DataDir & Global.Common.Non_SQL.DispReprint)
        TextBox1.Text = ""
        TextBox1.Focus()
    End Sub

    Private Sub MVR_Generate_Click(sender As Object, e As EventArgs) Handles MVR_Generate.Click
        Dim List_Of_Packs As New List(Of String)
        Reset_Auto_Logoff_Timer()
        For x = 0 To DataGridView1.Rows.Count - 1
            List_Of_Packs.Add(DataGridView1.Rows(x).Cells(0).Value.ToString)
        Next
        Common.MVR_QR_Generate(List_Of_Packs, DB_To_Use, Common.DataDir & Global.Common.Non_SQL.DispReprint)
        TextBox1.Text = ""
        TextBox1.Focus()
    End Sub

    Private Sub eMAR_Confirm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DataGridView1.Rows.Clear()
        Set_Buttons()
        TextBox1.Text = ""
        TextBox1.Focus()
    End Sub

    Private Sub Pack_Search_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        ' This sub handles the scanning of the Pack Barcode
        Reset_Auto_Logoff_Timer()

        ' The search starts by itself when the 32nd character arrives, with no Enter key needed;
        ' any other length just refreshes the buttons.
        If TextBox1.Text.Length = 32 Then
            ' Check if Pack already scanned in!
            For row As Integer = 0 To DataGridView1.RowCount - 1
                ' A scan is rejected if it equals either the Guid or the PackID of a row already
                ' in the grid.
                If (DataGridView1.Rows(row).Cells("Guid").Value = TextBox1.Text) Or (DataGridView1.Rows(row).Cells("PackID").Value = TextBox1.Text) Then
                    TextBox1.Text = ""
                    MsgBox("Pack Already scanned !")
                    TextBox1.Focus()
                    Exit Sub
                End If
            Next
            Search_Pack(TextBox1.Text)
            TextBox1.Text = ""
            TextBox1.Focus()
        End If
        Set_Buttons()
    End Sub

    ''' <summary>
    ''' Despite the handler's name, this removes the selected rows.
    ''' </summary>
    Private Sub Select_All_Click(sender As Object, e As EventArgs) Handles Select_All.Click
        ' To handle the removal of a row in the grid.
        Dim Guid_List As New List(Of String)
        For row As Integer = 0 To DataGridView1.RowCount - 1
            If DataGridView1.Rows(row).Selected = True Then
                Guid_List.Add(DataGridView1.Rows(row).Cells(0).Value)
            End If
        Next
        ' Each pass removes one row and then restarts the scan, because RemoveAt shifts later
        ' indices. For example, with rows 1 and 3 of 4 selected, the first pass removes row 1 and
        ' the second pass finds the other guid at index 2. If a guid is not found, the loop exits.
        While Guid_List.Count > 0
            For row As Integer = 0 To DataGridView1.RowCount - 1
                If DataGridView1.Rows(row).Cells(0).Value = Guid_List(0) Then
                    DataGridView1.Rows.RemoveAt(row)
                    Guid_List.RemoveAt(0)
                    Continue While
                End If
            Next
            Exit While
        End While
        Set_Buttons()
        TextBox1.Text = ""
        TextBox1.Focus()
    End Sub

    Private Sub Clear_Button_Click(sender As Object, e As EventArgs) Handles Clear_Button.Click
        DataGridView1.Rows.Clear()
        Set_Buttons()
        TextBox1.Text = ""
        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Enables the clear, remove and both generate buttons only while the grid holds at least one
    ''' row.
    ''' </summary>
    Sub Set_Buttons()
        ' Set the status of the buttons accordingly
        If DataGridView1.RowCount = 0 Then
            Clear_Button.Enabled = False
            Select_All.Enabled = False
            MVR_Generate.Enabled = False
            MDC_Generate.Enabled = False
        Else
            Clear_Button.Enabled = True
            Select_All.Enabled = True
            MVR_Generate.Enabled = True
            MDC_Generate.Enabled = True
        End If
    End Sub

    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
        ' This sub will search for a pack based on the packs ID 
        Reset_Auto_Logoff_Timer()
        ' Five-character pack IDs trigger a search only when Enter is pressed; this duplicate
        ' check compares against the PackID column only.
        If TextBox1.Text.Length = 5 And e.KeyCode = Keys.Enter Then
            ' Check if Pack already scanned in!
            For row As Integer = 0 To DataGridView1.RowCount - 1
                If DataGridView1.Rows(row).Cells("PackID").Value = TextBox1.Text Then
                    TextBox1.Text = ""
                    MsgBox("Pack Already scanned !")
                    TextBox1.Focus()
                    Exit Sub
                End If
            Next
            Search_Pack(TextBox1.Text)
            TextBox1.Text = ""
            TextBox1.Focus()
        End If
        Set_Buttons()
    End Sub
End Class
