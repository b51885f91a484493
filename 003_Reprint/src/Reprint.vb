''' <summary>
''' Main form of the reprint tool: on load it sets its icon, title and menu visibility, and its
''' handlers toggle the grid between all rows and rows for this computer, open the QR search dialog,
''' or launch a tutorial video.
''' </summary>
Public Class Reprint

    Public Cmn_NonSQL As New Common.Non_SQL


    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Icon = Reprint_Module.Common.Get_App_Icon(False)
        Timer1.Enabled = False

        Application.EnableVisualStyles()
        Call Load_Form()
        Me.Text = "Zentaza Reprint" & " " & " v" & My.Application.Info.Version.ToString & "." & CurPatch_No.ToString

        Me.Text = Me.Text & "     " & "User : " & pUserProfile.Logon_User_Id
        ' The data toggle appears only from major version 10 upward.
        If My.Application.Info.Version.Major >= 10 Then
            ShowMyDataOnlyToolStripMenuItem.Visible = True
        Else
            ShowMyDataOnlyToolStripMenuItem.Visible = False
        End If
    End Sub

    Private Sub ShowMyDataOnlyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowMyDataOnlyToolStripMenuItem.Click
        ' The menu text holds the state: "Show ALL Data" means the grid is currently filtered.
        If ShowMyDataOnlyToolStripMenuItem.Text = "Show ALL Data" Then
            ShowMyDataOnlyToolStripMenuItem.Text = "Show My Data only"
            Call DataGrid_Load("", "", "", "")
            Exit Sub
        End If
        ShowMyDataOnlyToolStripMenuItem.Text = "Show ALL Data"
        ' This filters by machine name, not by the logged-on user.
        Call DataGrid_Load("", "", My.Computer.Name, "")

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button2.Click
        QR_Search.ShowDialog()
    End Sub

    Private Sub Video_Reprint_Click(sender As Object, e As EventArgs) Handles Video_Reprint.Click
        Dim vd As New Process
        ' Any failure to open the link is caught and ignored.
        Try
            Process.Start("https://video.example/reprint-tutorial")

            vd.Dispose()
        Catch ex As Exception

        End Try


    End Sub
End Class
