''' <summary>
''' Lets the user pick the MySQL instance (Instance_Ports) to restore into. OK sets Restore_Port;
''' Cancel (or closing the window) returns Cancel.
''' </summary>
Public Class Port_List
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The list is filled in the same order as Instance_Ports, so a list index is also an index
    ''' into Instance_Ports.
    ''' </summary>
    Friend WithEvents Port_Box As New ListBox With {.Dock = DockStyle.Fill}
    Friend WithEvents OK_Button As New Button With {.Text = "OK", .Dock = DockStyle.Right, .DialogResult = DialogResult.OK}
    Friend WithEvents Cancel_Button As New Button With {.Text = "Cancel", .Dock = DockStyle.Right, .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Dim Buttons As New Panel With {.Dock = DockStyle.Bottom, .Height = 30}
        Buttons.Controls.Add(OK_Button)
        Buttons.Controls.Add(Cancel_Button)
        ' Port_Box is added before the panel, so the panel docks first and the Fill list takes
        ' only the space above it.
        Controls.Add(Port_Box)
        Controls.Add(Buttons)
        Text = "Select the Instance to Restore"
        ClientSize = New Size(420, 220)
        StartPosition = FormStartPosition.CenterScreen
        AcceptButton = OK_Button
        CancelButton = Cancel_Button
    End Sub

    Private Sub Port_List_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Port_Box.Items.Clear()
        For Each Inst As Common.Non_SQL.SQL_Instance_List In Instance_Ports
            Port_Box.Items.Add("Port " & Inst.Port.ToString & " - " & Inst.Store_Name & " (v" & Inst.Zentaza_Version & ")")
        Next
        ' With no instances nothing is selected, and the OK check below keeps the dialog open.
        If Port_Box.Items.Count > 0 Then Port_Box.SelectedIndex = 0
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        If Port_Box.SelectedIndex < 0 Then
            ' Without this, the button's own OK result would close the dialog with Restore_Port
            ' never set.
            DialogResult = DialogResult.None
            Exit Sub
        End If
        ' This relies on Instance_Ports being unchanged since Load filled the list.
        Restore_Port = Instance_Ports(Port_Box.SelectedIndex).Port
    End Sub
End Class
