''' <summary>
''' Entry of one HL7 facility or pharmacy (Form1 HL7 grids): its id, the server and port it comes
''' from and whether all its medications are taken. Component is "F" for a facility, "S" for a store.
''' </summary>
Public Class HL7_Facility
    Inherits System.Windows.Forms.Form

    Public Component As String = "F"
    Friend WithEvents Label1 As New Label With {.Text = "Facility ID", .Location = New Point(12, 15), .AutoSize = True}
    Friend WithEvents Facility_ID As New TextBox With {.Location = New Point(120, 12), .Width = 220}
    Friend WithEvents Server_Name As New TextBox With {.Location = New Point(120, 42), .Width = 220}
    Friend WithEvents Port_No As New TextBox With {.Location = New Point(120, 72), .Width = 80}
    Friend WithEvents HL7_All_Meds As New CheckBox With {.Text = "All Meds", .Location = New Point(120, 100), .AutoSize = True}
    Friend WithEvents OK_Button As New Button With {.Text = "OK", .Location = New Point(184, 132), .DialogResult = DialogResult.OK}
    Friend WithEvents Cancel_Button As New Button With {.Text = "Cancel", .Location = New Point(265, 132), .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Controls.AddRange(New Control() {Label1, Facility_ID, New Label With {.Text = "Server", .Location = New Point(12, 45), .AutoSize = True}, Server_Name,
                          New Label With {.Text = "Port", .Location = New Point(12, 75), .AutoSize = True}, Port_No, HL7_All_Meds, OK_Button, Cancel_Button})
        Text = "HL7"
        ClientSize = New Size(355, 170)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        AcceptButton = OK_Button
        CancelButton = Cancel_Button
    End Sub

    ' OK needs an id; the port, when given, must be a number.
    Private Sub Fields_Changed(sender As Object, e As EventArgs) Handles Facility_ID.TextChanged, Port_No.TextChanged, MyBase.Shown
        OK_Button.Enabled = Facility_ID.Text.Trim.Length > 0 And (Port_No.Text.Trim.Length = 0 Or IsNumeric(Port_No.Text))
    End Sub
End Class
