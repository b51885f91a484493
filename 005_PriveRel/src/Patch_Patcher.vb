' Closes the program's update step: it checks that the program folder is writable, asks a
' Thread_Patch_Patcher worker whether a patch exists, downloads it into DataDir\Patches, and
' copies it over the installed file. Every path, whether success, failure, no patch or timeout,
' ends in CloseMe. CloseMe starts the external patcher elevated and closes the form. Callbacks
' from the worker, downloader and timer reach CloseMe through Me.Invoke(dc), so the form is
' touched on its own thread. Patch1 supplies the component, extension, version and expected size
' shared by these steps.
Imports System.Windows.Forms
Imports System.Timers
Imports Common
Imports System.IO
Public Class Patch_Patcher

    ''' <summary>
    ''' Only clears the in-progress flag and does not close the form, so a failed download is ended
    ''' by the Close_Timer timeout instead.
    ''' </summary>
    Public Sub Download_Fail(ByVal ex As Exception, file_name As String)
        Download_InProgress = False
    End Sub

    Public Sub Download_Good()
        If My.Computer.FileSystem.FileExists(SQL_Cls.DataDir & "\Patches\" & Patch1.Component & "_" & Patch1.Patch_Version.ToString & "." & Patch1.Extension) Then
            Dim FileInfo As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(SQL_Cls.DataDir & "\Patches\" & Patch1.Component & "_" & Patch1.Patch_Version.ToString & "." & Patch1.Extension)
            If FileInfo IsNot Nothing Then
                ' A size mismatch against Patch1.Download_Size is treated as an incomplete
                ' download, and the installed file is left untouched.
                If FileInfo.Length = Patch1.Download_Size Then
                    Try
                        ' The versioned download, for example Comp_7.dll, overwrites the installed
                        ' Comp.dll, dropping the version suffix. A copy error, such as a locked
                        ' file, is swallowed.
                        My.Computer.FileSystem.CopyFile(SQL_Cls.DataDir & "\Patches\" & Patch1.Component & "_" & Patch1.Patch_Version.ToString & "." & Patch1.Extension, SQL_Cls.ProgramDir & "\" & Patch1.Component & "." & Patch1.Extension, True)
                    Catch ex As Exception

                    End Try
                End If
            End If

        End If
        Call Common.DoEvents()
        ' Reached whether or not the copy happened, so a completed download always proceeds to
        ' launching the patcher.
        Me.Invoke(dc)
    End Sub

    Public Delegate Sub CloseMeCallback()
    ''' <summary>
    ''' Delegate used with Me.Invoke so CloseMe runs on the form's thread when it is triggered from
    ''' worker or timer threads.
    ''' </summary>
    Private dc As New CloseMeCallback(AddressOf CloseMe)

    Public Download_InProgress As Boolean = False
    Public Patch_Name As String = "Patches"
    Public Sub Download_Patch(ByVal Component As String, ByVal Extension As String, ByVal PatchNo As Integer)
        Try
            Call Common.DoEvents()
            Download_InProgress = True
            Try
                ' A leftover file from an earlier attempt is removed first, so the size check in
                ' Download_Good only sees the new download.
                If My.Computer.FileSystem.FileExists(SQL_Cls.DataDir & "\Patches\" & Component & "_" & PatchNo.ToString & "." & Extension) Then
                    My.Computer.FileSystem.DeleteFile(SQL_Cls.DataDir & "\Patches\" & Component & "_" & PatchNo.ToString & "." & Extension)
                End If

            Catch ex3 As Exception
            End Try
            ' The remote path combines Patch_Name with the running application's version. The
            ' local name includes the patch number.
            _Downloader.DownloadFile(Non_SQL.Server_URL("https://downloads.example/download/" & Patch_Name & "/" & My.Application.Info.Version.ToString() & "/" & Component & "." & Extension), SQL_Cls.DataDir & "\Patches\" & Component & "_" & PatchNo.ToString & "." & Extension)
            Exit Sub
        Catch ex As Exception
            Download_Fail(ex, Component & "." & Extension)
        End Try
    End Sub
    Public Sub Launch_Find_Patch_Thread()
        Thread1 = New Thread_Patch_Patcher
        Thread1.Find_Patches()
    End Sub
    ''' <summary>
    ''' When no patch lookup succeeds, the form goes straight to launching the patcher.
    ''' </summary>
    Public Sub Launch_Find_Fail(ByVal Msg As String) Handles Thread1.Find_Fail
        Me.Invoke(dc)
    End Sub
    Public Sub Launch_Find_Success() Handles Thread1.Find_Good
        ' A blank component means no patch was found, so nothing is downloaded.
        If Patch1.Component.Trim.Length > 0 Then
            Call Download_The_Patch()
        Else
            Try
                Me.Invoke(dc)
            Catch ex As Exception

            End Try
        End If

    End Sub
    Private WithEvents Thread1 As Thread_Patch_Patcher
    Public Sub Download_The_Patch()
        Call Download_Patch(Patch1.Component, Patch1.Extension, Patch1.Patch_Version)
    End Sub

    Private Sub Patch_Patcher_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' With the count starting at 1 and rising once per second, the value 20 is reached after
        ' 19 ticks, about 19 seconds.
        Timer_Count = 1
        Close_Timer.Start()
        AddHandler _Downloader.FileDownloadFailed, AddressOf Download_Fail
        AddHandler _Downloader.FileDownloadComplete, AddressOf Download_Good
        Common.Exec_Load_Config(Config, False, True, False, False, -1)
        Try
            If Not My.Computer.FileSystem.DirectoryExists(SQL_Cls.DataDir & "\Patches") Then
                My.Computer.FileSystem.CreateDirectory(SQL_Cls.DataDir & "\Patches")
            End If
        Catch ex As Exception

        End Try
        ' Switches the download folder to Internal_Patches when this check passes.
        If Cmn_NonSQL.Is_Zentaza_Employee() Then
            Patch_Name = "Internal_Patches"
        End If
    End Sub
    ''' <summary>
    ''' Returns True only if every step succeeds: writing TEST.TXT in the Patches folder, then
    ''' copying it into ProgramDir and deleting the copy. Any exception returns False.
    ''' </summary>
    Public Function Can_Copy_To_Program_Folder() As Boolean
        Can_Copy_To_Program_Folder = True
        Dim FileN As String = SQL_Cls.DataDir & "\Patches\TEST.TXT"
        If My.Computer.FileSystem.FileExists(FileN) Then
            Try
                My.Computer.FileSystem.DeleteFile(FileN)
            Catch ex As Exception
                Return False
            End Try
        End If
        If My.Computer.FileSystem.FileExists(SQL_Cls.ProgramDir & "\TEST.TXT") Then
            Try
                My.Computer.FileSystem.DeleteFile(SQL_Cls.ProgramDir & "\TEST.TXT")
            Catch ex As Exception
                Return False
            End Try

        End If
        Try
            ' The Patches copy of TEST.TXT is created here, and any old ones were deleted above,
            ' so the copy into ProgramDir never meets an existing target.
            Using strm As New System.IO.StreamWriter(FileN, False)
                strm.WriteLine("Test")
            End Using
        Catch ex3 As Exception
            Return False
        End Try
        Try
            My.Computer.FileSystem.CopyFile(FileN, SQL_Cls.ProgramDir & "\TEST.TXT")
        Catch ex As Exception
            Return False
        End Try
        Try
            My.Computer.FileSystem.DeleteFile(SQL_Cls.ProgramDir & "\TEST.TXT")
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' System.Timers.Timer raises Elapsed on a pool thread, which is why the tick handler uses
    ''' Invoke.
    ''' </summary>
    Private WithEvents Close_Timer As New Timers.Timer(1000)
    Private Timer_Count As Integer = 0
    Private Sub Close_Timer_Tick(sender As System.Object, e As System.EventArgs) Handles Close_Timer.Elapsed
        Timer_Count += 1
        ' Compared with equality, so CloseMe is invoked once even though the count keeps rising
        ' afterward.
        If Timer_Count = 20 Then
            Me.Invoke(dc)
        End If
    End Sub

    ''' <summary>
    ''' Runs after the form is shown. An unwritable program folder skips the patch search and goes
    ''' directly to the patcher.
    ''' </summary>
    Private Sub Start_Process(sender As System.Object, e As System.EventArgs) Handles Me.Shown
        If Can_Copy_To_Program_Folder() Then
            Call Launch_Find_Patch_Thread()
        Else
            Call CloseMe()
        End If

    End Sub

    Private Sub CloseMe()
        If Thread1 IsNot Nothing Then
            Call Thread1.Dispose()
        End If
        'Launch the Updater
        Dim StartInfo As New System.Diagnostics.ProcessStartInfo
        StartInfo.UseShellExecute = True
        StartInfo.FileName = (SQL_Cls.ProgramDir & "\Zentaza_Patcher.exe").Replace("\", IO.Path.DirectorySeparatorChar)
        StartInfo.WindowStyle = ProcessWindowStyle.Normal
        StartInfo.Verb = "runas"
        ' Example: Comm_Method "A", Comm_Method_Disabled "B" and Interface_Name "My Net" give "A
        ' B| My_Net". Spaces in the name become underscores so it stays one argument.
        StartInfo.Arguments = Config.Common.Comm_Method & " " & Config.Common.Comm_Method_Disabled & "| " & Config.Common.Interface_Name.Replace(" ", "_")
        Dim proc As New System.Diagnostics.Process
        Try
            Process.Start(StartInfo)
            ' The stored patch info is deleted only when the patcher process started without
            ' throwing.
            Call Common.Delete_Local_Config_Element("PATCHES INFO")
        Catch ex As Exception
            MsgBox("Could Not find the Patcher Program")
        End Try
        proc.Dispose()
        Me.Close()
    End Sub

    Private Sub Patch_Patcher_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Detaches the downloader handlers added in Load so a later download event does not call
        ' into this closed form.
        RemoveHandler _Downloader.FileDownloadFailed, AddressOf Download_Fail
        RemoveHandler _Downloader.FileDownloadComplete, AddressOf Download_Good

    End Sub
End Class
