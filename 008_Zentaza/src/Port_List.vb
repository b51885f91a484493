''' <summary>
''' Lists the MySQL instances found on this machine (port, store, versions). View only.
''' </summary>
Public Class Port_List
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The grid is read-only and has no new-row line, so it only displays data.
    ''' </summary>
    Friend WithEvents Instance_Grid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
                                                               .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
    Friend WithEvents OK_Button As New Button With {.Text = "OK", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.OK}

    Public Sub New()
        Instance_Grid.Columns.Add("Port", "Port")
        Instance_Grid.Columns.Add("Store", "Store")
        Instance_Grid.Columns.Add("SQL", "MySQL Version")
        Instance_Grid.Columns.Add("Zentaza", "Zentaza Version")
        Controls.Add(Instance_Grid)
        Controls.Add(OK_Button)
        Text = "MySQL Instances"
        ClientSize = New Size(560, 260)
        StartPosition = FormStartPosition.CenterParent
    End Sub

    Private Sub Port_List_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Clearing on each Shown stops rows from piling up when the same form instance is opened
        ' again.
        Instance_Grid.Rows.Clear()
        For Each Inst As Non_SQL.SQL_Instance_List In Common.Find_All_Instance_Store_Names()
            ' The values follow the column order set in New: port, store, MySQL version, Zentaza
            ' version.
            Instance_Grid.Rows.Add(Inst.Port, Inst.Store_Name, Inst.SQL_Version, Inst.Zentaza_Version)
        Next
    End Sub
End Class
