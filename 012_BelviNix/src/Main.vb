''' <summary>
''' Main is the start-up form. On load it takes the version number and type from the command-line
''' arguments, finds the MySQL version for type CS, calls Form1.Validate_Version, then starts
''' Timer1. On the first tick, the timer checks both program folders for DispBatch.exe. If the file
''' is found, the uninstall prompt and its buttons are shown; otherwise the code goes on as if OK
''' were clicked. OK shows Form1 modally, stops if the program folder still exists, and otherwise
''' gives a new Thread_Start an .msi name. Either of Thread_Start's two events ends the process.
''' </summary>
Public Class Main
    ''' <summary>
    ''' Assigned only in Button_Ok_Click; because it is declared WithEvents, the Handles clauses
    ''' below receive events from whichever instance it holds.
    ''' </summary>
    WithEvents Start_it As Thread_Start
    Public Installer_File_Name As String

    Public Sub PackageNotFound() Handles Start_it.Package_Not_Found
        MsgBox("Installation Package Not Found, please contact Zentaza support!", MsgBoxStyle.Critical)
        End
    End Sub
    Public Sub PackageOk() Handles Start_it.Package_Ok
        End
    End Sub
    Public Sub Uninstall_package()
        If My.Computer.FileSystem.FileExists(ProgramDir & "\DispBatch.exe") Or My.Computer.FileSystem.FileExists(ProgramDir2 & "\DispBatch.exe") Then
            UnInstall_txt.Visible = True
            Button_Cancel.Visible = True
            Button_Ok.Visible = True
        Else
            Button_Ok_Click(Me, Nothing)

        End If
    End Sub
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Disabled before anything else so the uninstall check runs only once, after Main_Load has
        ' finished.
        Timer1.Enabled = False
        Uninstall_package()
    End Sub
    Public Sub Get_MySQL_Version()
        ' Only the CS type needs the version; for other types MySQL_Version is left as it was.
        If Installer_Version_Type <> "CS" Then Exit Sub
        Dim MySQL_Dir As New Collections.Generic.List(Of String)
        MySQL_Dir.Add("C:\Program Files\MySQL\MySQL Server 8.7\bin")
        MySQL_Dir.Add("C:\Program Files\MySQL\MySQL Server 8.6\bin")
        MySQL_Dir.Add("C:\Program Files\MySQL\MySQL Server 8.5\bin")
        MySQL_Dir.Add("C:\Program Files\MySQL\MySQL Server 8.4\bin")
        MySQL_Dir.Add("C:\Program Files\MySQL\MySQL Server 8.3\bin")
        MySQL_Dir.Add("C:\Program Files\MySQL\MySQL Server 8.2\bin")
        MySQL_Dir.Add("C:\Program Files\MySQL\MySQL Server 8.1\bin")
        MySQL_Dir.Add("C:\Program Files\MySQL\MySQL Server 8.0\bin")
        MySQL_Dir.Add("C:\Program Files\MySQL\MySQL Server 5.7\bin")
        MySQL_Dir.Add("C:\Program Files\MySQL\MySQL Server 5.6\bin")
        MySQL_Dir.Add("C:\Program Files (x86)\MySQL\MySQL Server 8.7\bin")
        MySQL_Dir.Add("C:\Program Files (x86)\MySQL\MySQL Server 8.6\bin")
        MySQL_Dir.Add("C:\Program Files (x86)\MySQL\MySQL Server 8.5\bin")
        MySQL_Dir.Add("C:\Program Files (x86)\MySQL\MySQL Server 8.4\bin")
        MySQL_Dir.Add("C:\Program Files (x86)\MySQL\MySQL Server 8.3\bin")
        MySQL_Dir.Add("C:\Program Files (x86)\MySQL\MySQL Server 8.2\bin")
        MySQL_Dir.Add("C:\Program Files (x86)\MySQL\MySQL Server 8.1\bin")
        MySQL_Dir.Add("C:\Program Files (x86)\MySQL\MySQL Server 8.0\bin")
        MySQL_Dir.Add("C:\Program Files (x86)\MySQL\MySQL Server 5.7\bin")
        MySQL_Dir.Add("C:\Program Files (x86)\MySQL\MySQL Server 5.6\bin")
        ' Folders are tried in list order, newest version first and Program Files before Program
        ' Files (x86). The first folder holding mysqld.exe wins: with both 8.0 and 5.7 present,
        ' the 8.0 version is kept. If none is found, MySQL_Version keeps its previous value.
        For i As Integer = 0 To MySQL_Dir.Count - 1
            If My.Computer.FileSystem.DirectoryExists(MySQL_Dir(i)) Then
                If My.Computer.FileSystem.FileExists(MySQL_Dir(i) & "\mysqld.exe") Then
                    MySQL_Version = FileVersionInfo.GetVersionInfo(MySQL_Dir(i) & "\mysqld.exe").ProductVersion
                    Exit Sub
                End If
            End If
        Next
    End Sub
    Private Sub Main_Load(sender As Object, e As EventArgs) Handles Me.Load
        Features.Text = ""
        ' Must come before the CS test below, because This_Installer_Version can overwrite
        ' Installer_Version_Type with the third argument.
        Installer_Version_No = This_Installer_Version(Installer_Version_Type)
        If Installer_Version_Type = "CS" Then
            Get_MySQL_Version()
            msql_txt.Visible = True
            MySQL_No.Text = MySQL_Version
        Else
            msql_txt.Visible = False
            MySQL_No.Text = ""
        End If
        Form1.Validate_Version()
        Features.Text = Installer_Version_No
        Timer1.Enabled = True
    End Sub

    Private Sub Button_Ok_Click(sender As Object, e As EventArgs) Handles Button_Ok.Click

        TopMost = False
        Hide()
        ' ShowDialog blocks until Form1 closes, so the folder check below sees the state left
        ' after Form1 is done.
        Form1.ShowDialog()
        If My.Computer.FileSystem.DirectoryExists(ProgramDir) Then
            MsgBox("Error Removing current version of Zentaza" & vbCrLf & vbCrLf & "Please uninstall Manually and retry installation after", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Try
            Start_it = New Thread_Start
            ' For example, the arguments "5.2 B7 CS" give "Zentaza_Installer_5.2.msi". With no
            ' arguments, the error is shown and the program ends.
            Start_it.Start_Install("Zentaza_Installer_" + My.Application.CommandLineArgs(0) + ".msi")

        Catch ex As Exception
            MsgBox("Installation could not be started: " & ex.Message, MsgBoxStyle.Critical)
            End
        End Try
    End Sub
    Public Function This_Installer_Version(Installer_Type As String) As String

        ' At least three arguments are required. For example, "5.2 B7 CS" returns "5.2 B7" and
        ' sets the type to CS. With fewer arguments, the result is empty and the type keeps its
        ' earlier value.
        If My.Application.CommandLineArgs.Count > 2 Then
            Installer_Version_Type = My.Application.CommandLineArgs(2)
            This_Installer_Version = My.Application.CommandLineArgs(0) & " " & My.Application.CommandLineArgs(1)
        Else
            This_Installer_Version = ""
        End If
    End Function

    Private Sub Button_Cancel_Click(sender As Object, e As EventArgs) Handles Button_Cancel.Click
        Close()
    End Sub
End Class
