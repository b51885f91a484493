' Runs a one-shot uninstaller: on load it starts a timer whose single tick runs Do_Tasks and then
' closes the form. Do_Tasks checks the framework version and compares the installed edition with
' the installer's edition. If allowed to go on, it closes the suite's running programs and
' services, removes the package through msiexec, and cleans the program and data folders. Each
' step shows its result as a success or error icon. Validate_Version must run first, because
' Do_Tasks reads the edition type it sets, along with the version and database values held
' elsewhere.
Imports System.IO
Imports System.ServiceProcess
Public Class Form1
  ''' <summary>
  ''' Used only as the process target that Do_Tasks starts when the framework check fails.
  ''' </summary>
  Dim Strap_File As String = "https://www.microsoft.com/en-us/download/details.aspx?id=30653"
  ''' <summary>
  ''' Returns True only if every file it tries to remove in the two program folders and the News
  ''' folder is deleted, and both program folders are removed when present.
  ''' </summary>
  Function Clean_Folders() As Boolean
    Clean_Folders = True
    ' Only files at the top of the folder are deleted one by one, and a locked file marks failure
    ' without stopping the loop.
    If My.Computer.FileSystem.DirectoryExists(ProgramDir) Then
      Dim Filist As System.Collections.ObjectModel.ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(ProgramDir)
      For I As Integer = 0 To Filist.Count - 1
        Try
          My.Computer.FileSystem.DeleteFile(Filist(I))
        Catch ex As IOException
          Clean_Folders = False
        End Try
      Next
      ' The folder is deleted recursively only if no deletion has failed so far, so a failure in
      ' the first program folder also leaves the second folder in place.
      If Clean_Folders And My.Computer.FileSystem.DirectoryExists(ProgramDir) Then
        Try
          My.Computer.FileSystem.DeleteDirectory(ProgramDir, FileIO.DeleteDirectoryOption.DeleteAllContents)
        Catch ex As Exception
          Clean_Folders = False
        End Try
      End If
    End If
    If My.Computer.FileSystem.DirectoryExists(ProgramDir2) Then
      Dim Filist As System.Collections.ObjectModel.ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(ProgramDir2)
      For I As Integer = 0 To Filist.Count - 1
        Try
          My.Computer.FileSystem.DeleteFile(Filist(I))
        Catch ex As IOException
          Clean_Folders = False
        End Try
      Next
      If Clean_Folders And My.Computer.FileSystem.DirectoryExists(ProgramDir2) Then
        Try
          My.Computer.FileSystem.DeleteDirectory(ProgramDir2, FileIO.DeleteDirectoryOption.DeleteAllContents)
        Catch ex As Exception
          Clean_Folders = False
        End Try
      End If
    End If
    ' Failing to delete this database file is ignored and does not change the result.
    If My.Computer.FileSystem.FileExists(DataDir & "\DISPDDL.DB3") Then
      Try
        My.Computer.FileSystem.DeleteFile(DataDir & "\DISPDDL.DB3")
      Catch ex As Exception
      End Try
    End If
    ' Only the News files are deleted and the folder itself is kept; a failure to list the files
    ' is swallowed.
    If My.Computer.FileSystem.DirectoryExists(DataDir & "\News") Then
      Try
        Dim Filist As System.Collections.ObjectModel.ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(DataDir & "\News")
        For I As Integer = 0 To Filist.Count - 1
          Try
            My.Computer.FileSystem.DeleteFile(Filist(I))
          Catch ex As IOException
            Clean_Folders = False
          End Try
        Next
      Catch ex As Exception
      End Try

    End If
  End Function
  Sub Validate_Version()
    Dim Reg_Version As String = Get_Version_from_Register()
    Dim Rev_Version_No As String = ""
    ' The revision comes from the first folder holding DispBatch.exe, and the second folder is
    ' read only when the first yields nothing.
    If My.Computer.FileSystem.FileExists(ProgramDir & "\DispBatch.exe") Then
      Rev_Version_No = " Rev." + FileVersionInfo.GetVersionInfo(ProgramDir & "\DispBatch.exe").FileMajorPart.ToString
    End If
    If Rev_Version_No = "" Then
      If My.Computer.FileSystem.FileExists(ProgramDir2 & "\DispBatch.exe") Then
        Rev_Version_No = " Rev." + FileVersionInfo.GetVersionInfo(ProgramDir2 & "\DispBatch.exe").FileMajorPart.ToString
      End If
    End If
    If Reg_Version.Contains(".") Then
      Dim Ver_to_Array() As String = Split(Reg_Version, ".")
      ' Only four-part versions set the type. A major of 2 to 7 gives "SA" and 10 or more gives
      ' "CS", while 8, 9 or below 2 leave the type as it was.
      If Ver_to_Array.Length = 4 Then
        If CInt(Ver_to_Array(0)) >= 2 And CInt(Ver_to_Array(0)) <= 7 Then
          Cur_Installed_Version_Type = "SA"
        ElseIf CInt(Ver_to_Array(0)) >= 10 Then
          Cur_Installed_Version_Type = "CS"
        End If
      End If
      Main.Installed_Version.Text = Reg_Version & Rev_Version_No
      If Reg_Version.StartsWith("10.") Or Reg_Version.StartsWith("11.") Then
        Main.Installed_Version.Text += " Client-Server"
      End If
    Else
      ' With no registered version, the installer's own type is assumed, so the edition comparison
      ' in Do_Tasks treats them as matching.
      Main.Installed_Version.Text = "Unknown"
      Cur_Installed_Version_Type = Installer_Version_Type
    End If
  End Sub
  ''' <summary>
  ''' Decides whether to go ahead, then runs close, uninstall and clean in that order, each gated on
  ''' the one before. A refusal ends the whole program through End.
  ''' </summary>
  Sub Do_Tasks()
    Dim Do_it As Boolean = True
    Dim minimumDotNetVersion As String = "4.5"
    ' Any failure to start the process is swallowed, so the rest of the work goes on whatever the
    ' framework check returned.
    If Not Validate_DotNet_Version(minimumDotNetVersion) Then
      Try
        Dim ps As New Process
        ps.StartInfo.FileName = Strap_File
        ps.StartInfo.Verb = "runas"
        ps.StartInfo.RedirectStandardOutput = False
        ps.StartInfo.RedirectStandardError = False
        ps.StartInfo.CreateNoWindow = False
        ps.StartInfo.UseShellExecute = False
        ps.Start()
      Catch ex As Exception
      End Try
    End If
    ' If no edition is detected and the installer is standalone, the work goes ahead. When both
    ' editions match and neither is client-server, Do_it also stays True because no branch
    ' applies.
    If Cur_Installed_Version_Type = "" And Installer_Version_Type = "SA" Then
      Do_it = True
    ElseIf Cur_Installed_Version_Type = Installer_Version_Type And Installer_Version_Type = "CS" And MySQL_Version <> "" Then
      If (Installer_Version_No >= "11.2.0.0" And MySQL_Version < "5.7.28.0") Or (Installer_Version_No >= "11.3.0.0" And MySQL_Version < "5.7.31.0") Then
        Do_it = False
        Invalid_MySQL.Cur_Version.Text = MySQL_Version
        If Installer_Version_No >= "11.3.0.0" And MySQL_Version < "5.7.31.0" Then
          Invalid_MySQL.Installer_Version.Text = "5.7.31 or above "
        ElseIf Installer_Version_No >= "11.2.0.0" And MySQL_Version < "5.7.28.0" Then
          Invalid_MySQL.Installer_Version.Text = "5.7.28 or above "
        End If
        ' The form is hidden and no longer topmost so the modal dialog can be seen, then both are
        ' restored after it closes.
        Me.TopMost = False
        Me.Visible = False
        Invalid_MySQL.ShowDialog()
        Me.Visible = True
        Me.TopMost = True
      End If
    ElseIf Cur_Installed_Version_Type <> Installer_Version_Type Then
      ' Reports the mismatch both ways, and the user's OK on that dialog is the only way to go on
      ' across editions.
      If Cur_Installed_Version_Type = "SA" Then
        Invalid_Version.Cur_Version.Text = "Standalone"
        Invalid_Version.Installer_Version.Text = "Client Server"
      Else
        Invalid_Version.Cur_Version.Text = "Client Server"
        Invalid_Version.Installer_Version.Text = "Standalone"
      End If
      Me.TopMost = False
      Me.Visible = False
      Do_it = Invalid_Version.ShowDialog = Windows.Forms.DialogResult.OK
      Me.Visible = True
      Me.TopMost = True
    End If
    If Do_it Then
      Valid_Version_Icon.Image = Valid_Version_Icon.InitialImage
      Valid_Version_Icon.Visible = True
      Close_Txt.Visible = True
      ' The work runs on the UI thread, so DoEvents lets each newly shown label and icon paint
      ' before the next blocking step.
      My.Application.DoEvents()
      Make_Sure_All_Apps_Closed()
      Kill_Zentaza()
      Closing_Icon.Image = Valid_Version_Icon.InitialImage
      Closing_Icon.Visible = True
      Threading.Thread.Sleep(300)
      UnInstall_txt.Visible = True
      My.Application.DoEvents()
      ' Cleaning is attempted only after a successful uninstall, so leftover files are never
      ' removed while the package is still registered.
      If Uninstall_package() Then
        UnInstall_Icon.Image = Valid_Version_Icon.InitialImage
        UnInstall_Icon.Visible = True
        Clean_Txt.Visible = True
        My.Application.DoEvents()
        If Clean_Folders() Then
          Clean_Icon.Image = Valid_Version_Icon.InitialImage
        Else
          Clean_Icon.Image = Valid_Version_Icon.ErrorImage
        End If
        Clean_Icon.Visible = True
        Try
          My.Application.DoEvents()
        Catch ex As Exception
        End Try
        Threading.Thread.Sleep(300)
      Else
        UnInstall_Icon.Image = Valid_Version_Icon.ErrorImage
        UnInstall_Icon.Visible = True
      End If
    Else
      End
    End If
  End Sub
  ''' <summary>
  ''' Collects every running suite program into Running_Apps for Kill_Zentaza, and shows the
  ''' RunningApp dialog when any are found.
  ''' </summary>
  Sub Make_Sure_All_Apps_Closed()
    Dim Running As Running_Process_Struc
    Running.Running = True
    pList = Process.GetProcesses()
    For I As Integer = 0 To pList.Length - 1
      ' Processes whose name contains VSHOST are skipped. Some names match by substring and others
      ' only by exact trimmed name, and one process can be added more than once if it matches
      ' several tests.
      If Not Common.Non_SQL.Program_Name(pList(I)).ToUpper.Contains("VSHOST") Then
        If Common.Non_SQL.Program_Name(pList(I)).ToUpper.Contains("DISPBATCH") Then
          Running.ProcessID = pList(I).Id
          Running.Process_Name = "Main Zentaza Application"
          Running_Apps.Add(Running)
        End If
        If Common.Non_SQL.Program_Name(pList(I)).ToUpper.Contains("ZENTAZACONFIG") Then
          Running.ProcessID = pList(I).Id
          Running.Process_Name = "Zentaza Config"
          Running_Apps.Add(Running)
        End If
        If Common.Non_SQL.Program_Name(pList(I)).ToUpper.Contains("ZENTAZA MANUAL INTERFACE") Or Common.Non_SQL.Program_Name(pList(I)).ToUpper.Contains("PATIENT PROFILE") Then
          Running.ProcessID = pList(I).Id
          Running.Process_Name = "Patient Profile"
          Running_Apps.Add(Running)
        End If
        If Common.Non_SQL.Program_Name(pList(I)).Trim.ToUpper = "ZENTAZA REPRINT" Then
          Running.ProcessID = pList(I).Id
          Running.Process_Name = "Zentaza Reprint"
          Running_Apps.Add(Running)
        End If
        If Common.Non_SQL.Program_Name(pList(I)).Trim.ToUpper = "MEDINFO_UPDATE" Or Common.Non_SQL.Program_Name(pList(I)).ToUpper.Contains("DRUG DATABASE") Then
          Running.ProcessID = pList(I).Id
          Running.Process_Name = "Med Info & Med Photos"
          Running_Apps.Add(Running)
        End If
        If Common.Non_SQL.Program_Name(pList(I)).Trim.ToUpper = "RPTCONFIG" Then
          Running.ProcessID = pList(I).Id
          Running.Process_Name = "Reporting Config"
          Running_Apps.Add(Running)
        End If
        If Common.Non_SQL.Program_Name(pList(I)).Trim.ToUpper = "VISUAL_FILLER_AID" Or Common.Non_SQL.Program_Name(pList(I)).ToUpper.Contains("VISUAL FILL BOARD") Then
          Running.ProcessID = pList(I).Id
          Running.Process_Name = "Visual Fill Board"
          Running_Apps.Add(Running)
        End If
        If Common.Non_SQL.Program_Name(pList(I)).Trim.ToUpper = "PICK_TO_LIGHT" Then
          Running.ProcessID = pList(I).Id
          Running.Process_Name = "Pick-To-Light"
          Running_Apps.Add(Running)
        End If
        If Common.Non_SQL.Program_Name(pList(I)).Trim.ToUpper = "SQL_EDITOR" Then
          Running.ProcessID = pList(I).Id
          Running.Process_Name = Common.Non_SQL.Program_Name(pList(I))
          Running_Apps.Add(Running)
        End If
      End If
    Next
    If Running_Apps.Count > 0 Then
      RunningApp.ShowDialog()
    End If
  End Sub
  ''' <summary>
  ''' Stops the service, removes the package silently, checks that it is gone, then deletes the
  ''' service registration. Returns False if any of these checks or starts fail.
  ''' </summary>
  Function Uninstall_package() As Boolean
    Uninstall_package = True
    Dim Needs_UMbrella_Uninstalled As Boolean = False
    Dim Zentaza_Installer_Process As New Process
    Dim ProcessOutput As String = ""
    Dim currentMyZentazaService As ServiceController
    Zentaza_Installer_Process.StartInfo.Verb = "runas"
    Try
      currentMyZentazaService = New ServiceController("Zentaza_Service")
      ' After a stop request it waits a fixed 2 seconds rather than for the stopped status. A
      ' missing service or a failed stop is swallowed.
      If currentMyZentazaService.Status = ServiceProcess.ServiceControllerStatus.Running Then
        Try
          currentMyZentazaService.Stop()
          Threading.Thread.Sleep(2000)
        Catch ex As Exception
        End Try
      End If
    Catch ex As Exception
    End Try
    If currentMyZentazaService IsNot Nothing Then currentMyZentazaService.Dispose()
    ' The package is treated as installed if DispBatch.exe exists in either program folder or the
    ' uninstall registry entry still has a version.
    If My.Computer.FileSystem.FileExists(ProgramDir & "\DispBatch.exe") OrElse My.Computer.FileSystem.FileExists(ProgramDir2 & "\DispBatch.exe") OrElse Get_Version_from_Register().Trim.Length > 0 Then
      Zentaza_Installer_Process.StartInfo.FileName = "msiexec.exe"
      ' /qn runs with no UI, /x removes the product by its code, and REBOOT=ReallySuppress
      ' prevents a restart. The code is the same one that names the registry key read by
      ' Get_Version_from_Register.
      Zentaza_Installer_Process.StartInfo.Arguments = "/qn /x {61d1db0c-f121-45a3-973c-5a9ac5bbe5b7} REBOOT=ReallySuppress"
      Zentaza_Installer_Process.StartInfo.RedirectStandardOutput = True
      Zentaza_Installer_Process.StartInfo.RedirectStandardError = True
      Zentaza_Installer_Process.StartInfo.CreateNoWindow = True
      Zentaza_Installer_Process.StartInfo.UseShellExecute = False
      Zentaza_Installer_Process.Start()
      ' Polls in 100 ms steps until msiexec exits; only then is its output read.
      While Zentaza_Installer_Process.HasExited = False
        Zentaza_Installer_Process.WaitForExit(100)
      End While
      Threading.Thread.Sleep(100)
      ProcessOutput = Zentaza_Installer_Process.StandardOutput.ReadToEnd
      Zentaza_Installer_Process.Close()
    End If
    ' The same presence test is repeated after msiexec, so any remaining executable or registry
    ' entry counts as a failed uninstall.
    If My.Computer.FileSystem.FileExists(ProgramDir & "\DispBatch.exe") OrElse My.Computer.FileSystem.FileExists(ProgramDir2 & "\DispBatch.exe") OrElse Get_Version_from_Register().Trim.Length > 0 Then
      Error_Box.Text = "Error Uninstalling Package.  Auto Update Aborted : " & ProcessOutput
      Error_Box.Visible = False
      Uninstall_package = False
    End If
    If Needs_UMbrella_Uninstalled Then
      Zentaza_Installer_Process.StartInfo.Arguments = "/qn /x {FADB1E1C-793B-4075-9FC8-ECDD15AA1DF3} REBOOT=ReallySuppress"
      Zentaza_Installer_Process.Start()
      Zentaza_Installer_Process.WaitForExit()
      Threading.Thread.Sleep(100)
      ProcessOutput = Zentaza_Installer_Process.StandardOutput.ReadToEnd
      Zentaza_Installer_Process.Close()
    End If
    ' The text test is true only when the failure message was stored with this same output. A
    ' leftover DispSrvTask.exe in the first program folder also counts as failure.
    If My.Computer.FileSystem.FileExists(ProgramDir & "\DispSrvTask.exe") Or Error_Box.Text = "Error Uninstalling Package.  Auto Update Aborted : " & ProcessOutput Then
      Error_Box.Visible = False
      Uninstall_package = False
    End If
    Try
      currentMyZentazaService = New ServiceController("Zentaza_Service")
      ' sc.exe is started to delete the service entry but is not waited for; only a failure to
      ' start it makes the result False.
      Zentaza_Installer_Process.StartInfo.FileName = Path.Combine(Environment.SystemDirectory, "sc.exe")
      Zentaza_Installer_Process.StartInfo.Arguments = "DELETE Zentaza_Service"
      Zentaza_Installer_Process.StartInfo.RedirectStandardOutput = True
      Zentaza_Installer_Process.StartInfo.RedirectStandardError = True
      Zentaza_Installer_Process.StartInfo.CreateNoWindow = True
      Zentaza_Installer_Process.StartInfo.UseShellExecute = False
      Try
        Zentaza_Installer_Process.Start()
      Catch ex As Exception
        Uninstall_package = False
      End Try
    Catch ex As Exception
      Uninstall_package = False
    End Try
    If currentMyZentazaService IsNot Nothing Then currentMyZentazaService.Dispose()
    Zentaza_Installer_Process.Dispose()
  End Function
  ''' <summary>
  ''' Asks or forces the suite's processes to end, then sends a stop request to its three services
  ''' without waiting for them to stop.
  ''' </summary>
  Sub Kill_Zentaza()
    Dim Dispproc As Process
    Try
      Dim Dispproc_Me = Process.GetCurrentProcess
      ' A DispBatch instance in another session gets a file named KILL.<process id> in DataDir
      ' holding that id, instead of being killed here.
      pList = Process.GetProcessesByName("DispBatch")
      For I As Integer = 0 To pList.Length - 1
        If pList(I).SessionId <> Dispproc_Me.SessionId Then
          With New StreamWriter(DataDir & "\KILL." & pList(I).Id.ToString)
            .Write(pList(I).Id.ToString)
            .Close()
            .Dispose()
          End With
        End If
      Next
    Catch ex As Exception
    End Try
    ' Each recorded program gets a close request, 200 ms to respond, and then Kill. An exception,
    ' such as when the process has already exited, is swallowed per entry.
    For I As Integer = 0 To Running_Apps.Count - 1
      Try
        Dispproc = Process.GetProcessById(Running_Apps(I).ProcessID)
        If Not Dispproc Is Nothing Then
          Dispproc.CloseMainWindow()
          Threading.Thread.Sleep(200)
          Dispproc.Kill()
        End If
      Catch ex As Exception
      End Try
    Next
    ' Each service is stopped only when running or start-pending, and each is in its own Try so a
    ' missing service does not block the others.
    Try
      Dim ServiceToCheck As New ServiceProcess.ServiceController("Zentaza_Service")
      If ServiceToCheck.Status.Equals(ServiceProcess.ServiceControllerStatus.Running) Or ServiceToCheck.Status.Equals(ServiceProcess.ServiceControllerStatus.StartPending) Then
        ServiceToCheck.Stop()
      End If
    Catch ex As Exception
    End Try
    Try
      Dim ServiceToCheck As New ServiceProcess.ServiceController("Zentaza_HL7_Service")
      If ServiceToCheck.Status.Equals(ServiceProcess.ServiceControllerStatus.Running) Or ServiceToCheck.Status.Equals(ServiceProcess.ServiceControllerStatus.StartPending) Then
        ServiceToCheck.Stop()
      End If
    Catch ex As Exception
    End Try
    Try
      Dim ServiceToCheck As New ServiceProcess.ServiceController("Zentaza_HL7_Listener")
      If ServiceToCheck.Status.Equals(ServiceProcess.ServiceControllerStatus.Running) Or ServiceToCheck.Status.Equals(ServiceProcess.ServiceControllerStatus.StartPending) Then
        ServiceToCheck.Stop()
      End If
    Catch ex As Exception
    End Try
  End Sub
  ''' <summary>
  ''' Every step label except the first starts hidden, and Do_Tasks reveals them as it progresses.
  ''' </summary>
  Private Sub Form1_Load(sender As Object, e As EventArgs) Handles Me.Load
    Valid_Version_Icon.Visible = False
    Valid_Version_Txt.Visible = True
    Closing_Icon.Visible = False
    Close_Txt.Visible = False
    UnInstall_Icon.Visible = False
    UnInstall_txt.Visible = False
    Clean_Icon.Visible = False
    Clean_Txt.Visible = False
    ' The timer delays the work until the form has been shown, so the progress display can paint
    ' before the blocking steps begin.
    Timer2.Start()
  End Sub
  Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
    ' Disabling the timer first makes Do_Tasks run only once. The form closes one second after it
    ' returns.
    Timer2.Enabled = False
    Do_Tasks()
    Threading.Thread.Sleep(1000)
    Me.Close()
  End Sub
  ''' <summary>
  ''' Checks the registry for the required .NET Framework version,
  ''' </summary>
  ''' <param name="DotNet">Required .NET Framework version.
  ''' <para>4.7.2, 4.7.1, 4.7, 4.6.2,4.6.1,4.6, 4.5.2 ,4.5.1,4.5, 4.0</para></param>
  ''' <returns>Boolean value indicating that the version equals or exceeds the <paramref name="DotNet"/> value.</returns>
    Public Function Validate_DotNet_Version(DotNet As String) As Boolean
        Dim RegVersion As Microsoft.Win32.RegistryKey = Nothing
        Try
            ' Tries the 32-bit registry view first and falls back to the 64-bit view when the key
            ' is absent.
            RegVersion = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry32).OpenSubKey("SOFTWARE\Microsoft\NET Framework Setup\NDP\v4\Full")
            If RegVersion Is Nothing Then
                RegVersion = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry64).OpenSubKey("SOFTWARE\Microsoft\NET Framework Setup\NDP\v4\Full")
            End If
            If RegVersion IsNot Nothing AndAlso RegVersion.GetValue("Release") IsNot Nothing Then
                ' The Release value is mapped to a version string, which is then compared as a
                ' string. For example, 461808 maps to "4.7.2", and "4.7.2" >= "4.5" gives True.
                Return (CheckFor45PlusVersion(CType(RegVersion.GetValue("Release"), Integer)) >= DotNet)
            Else
                Return False
            End If
        Catch
            Return False
        Finally
            If RegVersion IsNot Nothing Then
                RegVersion.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Returns the registered DisplayVersion from the 32-bit view, else from the 64-bit view, and
    ''' returns "" when neither has it or reading fails.
    ''' </summary>
    Function Get_Version_from_Register() As String
        Dim RegD As Microsoft.Win32.RegistryKey = Nothing
        Try
            Dim Reg_Path = "SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\{61D1DB0C-F121-45A3-973C-5A9AC5BBE5B7}"
            Dim Reg64 As Microsoft.Win32.RegistryKey = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry32)
            RegD = Reg64.OpenSubKey(Reg_Path)
            If Not RegD Is Nothing AndAlso Not RegD.GetValue("DisplayVersion") Is Nothing Then
                Return RegD.GetValue("DisplayVersion")
            Else
                Reg64 = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry64)
                RegD = Reg64.OpenSubKey(Reg_Path)
                If Not RegD Is Nothing AndAlso Not RegD.GetValue("DisplayVersion") Is Nothing Then
                    Return RegD.GetValue("DisplayVersion")
                Else
        Return ""
      End If
      End If
    Catch
      Return ""
    Finally
      ' Closed, so that the next read sees the key gone after the uninstall (Mono keeps an open key's values).
      If RegD IsNot Nothing Then RegD.Close()
    End Try
  End Function
  ''' <summary>
  ''' Checks from the highest threshold down, so the first match gives the highest version reached.
  ''' For example, 394802 returns "4.6.2", and anything below 378389 returns "4.0".
  ''' </summary>
  Public Function CheckFor45PlusVersion(releaseKey As Integer) As String
    If releaseKey >= 528040 Then
      Return "4.8"
    ElseIf releaseKey >= 461808 Then
      Return "4.7.2"
    ElseIf releaseKey >= 461308 Then
      Return "4.7.1"
    ElseIf releaseKey >= 460798 Then
      Return "4.7"
    ElseIf releaseKey >= 394802 Then
      Return "4.6.2"
    ElseIf releaseKey >= 394254 Then
      Return "4.6.1"
    ElseIf releaseKey >= 393295 Then
      Return "4.6"
    ElseIf (releaseKey >= 379893) Then
      Return "4.5.2"
    ElseIf (releaseKey >= 378675) Then
      Return "4.5.1"
    ElseIf (releaseKey >= 378389) Then
      Return "4.5"
		Else
			Return "4.0"
		End If
	End Function
End Class
