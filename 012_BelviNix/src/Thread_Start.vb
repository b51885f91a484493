' Runs an MSI package from the application folder through msiexec on a background worker and asks
' for elevation. Start_Install stores the file name before the worker reads it, and the events
' report whether the process could be started.
Imports System.ComponentModel

Public Class Thread_Start

    Friend WithEvents Thread As New BackgroundWorker

    Public Event Package_Not_Found()
    Public Event Package_Ok()
    Public MSI_Filename As String = ""

    Private Sub Do_Work(ByVal sender As Object, ByVal e As System.EventArgs) Handles Thread.DoWork

        Dim SetupProc As New System.Diagnostics.Process()
        Dim MSI_File As String = My.Application.Info.DirectoryPath & "\" & MSI_Filename

        ' /i installs the quoted package path, and /l*v writes a verbose log to the named file.
        SetupProc.StartInfo.Arguments = " /i """ & MSI_File & """ /l*v ""Zentaza_Installer.log"""
        SetupProc.StartInfo.FileName = "msiexec.exe"
        SetupProc.StartInfo.RedirectStandardOutput = False
        SetupProc.StartInfo.RedirectStandardError = False
        SetupProc.StartInfo.CreateNoWindow = True
        SetupProc.StartInfo.UseShellExecute = True
        ' The runas verb takes effect only because shell execute is on.
        SetupProc.StartInfo.Verb = "runas"
        Try
            SetupProc.Start()
            ' Raised once msiexec starts; the install itself is not awaited.
            RaiseEvent Package_Ok()
        Catch ex As Exception
            ' Any start failure lands here, including a declined elevation prompt.
            RaiseEvent Package_Not_Found()
        Finally
            SetupProc.Dispose()
        End Try

    End Sub

    Public Sub Start_Install(ByVal Install_FileName As String)
        Me.MSI_Filename = Install_FileName
        ' Calling again while the worker is busy throws.
        Thread.RunWorkerAsync()
    End Sub
End Class
