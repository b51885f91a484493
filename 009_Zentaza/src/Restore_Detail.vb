''' <summary>
''' Shows one row per restored table from Restore_Details_List (database, table, engine, rows
''' imported; -1 when the import failed).
''' </summary>
Public Class Restore_Detail
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' With user-added rows off, no blank new row shows, so every grid line is one restored table.
    ''' </summary>
    Friend WithEvents Detail_Grid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
                                                             .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
    Friend WithEvents OK_Button As New Button With {.Text = "OK", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.OK}

    Public Sub New()
        ' The column order must match the argument order of Rows.Add in Load.
        Detail_Grid.Columns.Add("DB", "Database")
        Detail_Grid.Columns.Add("Table", "Table")
        Detail_Grid.Columns.Add("Engine", "Engine")
        Detail_Grid.Columns.Add("Rows", "Rows Restored")
        Controls.Add(Detail_Grid)
        Controls.Add(OK_Button)
        Text = "Restore Details"
        ClientSize = New Size(600, 400)
        StartPosition = FormStartPosition.CenterScreen
        AcceptButton = OK_Button
        ' OK is also the cancel button, so Escape closes the form with an OK result.
        CancelButton = OK_Button
    End Sub

    Private Sub Restore_Detail_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Clearing first means a second Load does not add the rows twice.
        Detail_Grid.Rows.Clear()
        For Each Dtl As Restore_Detail_Struc In Restore_Details_List
            ' Rowcount is shown as stored, so a failed import appears as -1.
            Detail_Grid.Rows.Add(Dtl.DB, Dtl.Table, Dtl.Engine, Dtl.Rowcount)
        Next
    End Sub
End Class
