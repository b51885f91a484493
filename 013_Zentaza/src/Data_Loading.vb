' On load, sets the form icon from Common.Get_App_Icon(False), then calls Common.DoEvents.
Imports Main_Module

Public Class Data_Loading
    Private Sub FormClosingDlg_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Icon = Common.Get_App_Icon(False)

        Common.DoEvents()
    End Sub
End Class
