' Startup form that forces TLS 1.2 for web requests, then shows either the update-only dialog or
' the main form modally, depending on the command line, and closes itself afterwards.
Imports System.Net
Imports System.Windows.Forms
Public Class Main
    Private Sub Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim DB_Upgrade_Requested = False
        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
        For i As Integer = 0 To My.Application.CommandLineArgs.Count - 1
            ' Each argument is trimmed and upper-cased, so " db_upgrade " anywhere in the list
            ' also selects upgrade mode.
            If My.Application.CommandLineArgs(i).Trim.ToUpper = "DB_UPGRADE" Then
                DB_Upgrade_Requested = True
            End If
        Next
        If DB_Upgrade_Requested Then
            DB_Update_Only.ShowDialog()
        Else
            Form1.ShowDialog()
        End If

        Me.Close()
    End Sub
End Class
