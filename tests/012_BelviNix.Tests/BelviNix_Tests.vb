' Tests the installer helper's steps: reading the installed edition from the Uninstall registry
' key, listing running programs and waiting for them, uninstalling an old version and installing a
' new package, the wrong-edition dialog, and failure when old files remain. xUnit builds a new
' instance for each test, so the constructor and Dispose run around every test. The constructor
' makes a fresh folder tree, points Mono's registry at a temp folder, and puts the helper msiexec
' and sc first on PATH with a log file. It also resets Module1's shared fields, which every test
' reads and writes.
Imports System.IO
Imports Microsoft.Win32
Imports Xunit
Imports BelviNix

' The pre-installation steps run on folders, processes and registry entries made here; msiexec and sc are the
' stand-ins in stubs/012_installer, put on PATH.
Public Class BelviNix_Tests
    Implements IDisposable
    ''' <summary>
    ''' The same GUID shows up in lower case in the msiexec command line checked later.
    ''' </summary>
    Const Uninstall_Key As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\{61D1DB0C-F121-45A3-973C-5A9AC5BBE5B7}"
    Private ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "belvinix_" & Guid.NewGuid.ToString("N"))
    Private ReadOnly Log As String

    Public Sub New()
        Directory.CreateDirectory(Root)
        Log = Path.Combine(Root, "stub.log")
        ' Mono keeps its registry in files under this folder. The folder name is fixed, so it is
        ' shared between runs, which is why the key is deleted at the end of setup.
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", Path.Combine(Path.GetTempPath(), "belvinix_registry"))
        Dim Stubs As String = Path.GetFullPath(Path.Combine(AppContext.BaseDirectory, "../../../../stubs/012_installer"))
        ' Putting the helper folder first means its msiexec and sc are found before any others.
        Environment.SetEnvironmentVariable("PATH", Stubs & ":" & Environment.GetEnvironmentVariable("PATH"))
        ' The helpers append the commands they receive to this file, which the install test reads.
        Environment.SetEnvironmentVariable("ZENTAZA_STUB_LOG", Log)
        Module1.ProgramDir = Path.Combine(Root, "Program Files", "Zentaza")
        Module1.ProgramDir2 = Module1.ProgramDir
        Module1.DataDir = Path.Combine(Root, "Data")
        Directory.CreateDirectory(Module1.ProgramDir)
        Directory.CreateDirectory(Path.Combine(Module1.DataDir, "News"))
        ' These marker files are what the uninstall and cleanup checks look for.
        File.WriteAllText(Path.Combine(Module1.ProgramDir, "DispBatch.exe"), "old")
        File.WriteAllText(Path.Combine(Module1.DataDir, "DISPDDL.DB3"), "ddl")
        File.WriteAllText(Path.Combine(Module1.DataDir, "News", "n.txt"), "news")
        ' Running_Apps is shared, so it is cleared; otherwise entries from an earlier test could
        ' be counted.
        Module1.Running_Apps.Clear()
        Module1.Installer_Version_Type = "SA"
        ' With False, a missing key raises no error.
        Registry.LocalMachine.DeleteSubKeyTree(Uninstall_Key, False)
    End Sub

    ' Uninstall_package starts sc.exe without waiting, so its stand-in may still be writing the log here: try again.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Up to 20 tries 100 ms apart, about two seconds, after which the folder is left in place.
        For Attempt = 1 To 20
            Try
                Directory.Delete(Root, True)
                Return
            Catch ex As IOException
                Threading.Thread.Sleep(100)
            End Try
        Next
    End Sub

    <Fact>
    Public Sub Edition_Comes_From_The_Installed_Version()
        Dim F As New Form1
        F.Validate_Version()                                     ' nothing installed: the installer's edition is taken
        Assert.Equal("SA", Module1.Cur_Installed_Version_Type)
        Registry.LocalMachine.CreateSubKey(Uninstall_Key).SetValue("DisplayVersion", "10.2.0.0")
        F.Validate_Version()                                     ' client-server installed under a standalone installer
        Assert.Equal("CS", Module1.Cur_Installed_Version_Type)
        Assert.Equal("10.2.0.0 Rev.0 Client-Server", Global.BelviNix.My.MyProject.Forms.Main.Installed_Version.Text)
        Registry.LocalMachine.CreateSubKey(Uninstall_Key).SetValue("DisplayVersion", "6.1.0.0")
        F.Validate_Version()
        Assert.Equal("SA", Module1.Cur_Installed_Version_Type)
        Registry.LocalMachine.DeleteSubKeyTree(Uninstall_Key, False)
    End Sub

    <Fact>
    Public Sub Running_Programs_Are_Listed_And_Waited_For()
        ' The printing program's stand-in, a managed program as the suite's are.
        Dim P As Process = Process.Start(New ProcessStartInfo("mono", String.Format("""{0}"" ""{1}""", Path.GetFullPath(Path.Combine(AppContext.BaseDirectory, "../../../../build/DispBatch.exe")), Root)) With {.UseShellExecute = False})
        ' Gives the process time to start before the scan looks for it.
        Threading.Thread.Sleep(300)
        ' Make_Sure_All_Apps_Closed blocks until the process ends, so without this thread the call
        ' would never return.
        Dim Killer As New Threading.Thread(Sub()
                                               Threading.Thread.Sleep(1500)
                                               P.Kill()
                                               P.WaitForExit()
                                           End Sub)
        Killer.Start()
        Dim F As New Form1
        F.Make_Sure_All_Apps_Closed()                            ' RunningApp shows until the made program ends
        ' Filtering by process id ignores any other programs the scan lists.
        Dim Found = Module1.Running_Apps.Where(Function(a) a.ProcessID = P.Id).ToList
        Assert.Single(Found)
        Assert.Equal("Main Zentaza Application", Found(0).Process_Name)
        Assert.False(Found(0).Running)
    End Sub

    ' An installed version (files and Uninstall key, read at the start as Main does) is uninstalled by msiexec and
    ' the folders are cleaned.
    <Fact>
    Public Sub Install_Sequence_Succeeds_When_The_Old_Files_Are_Gone()
        ' With this pointed at ProgramDir, the uninstall removes that folder; the failing test
        ' points it at a folder that does not exist.
        Environment.SetEnvironmentVariable("ZENTAZA_INSTALL_DIR", Module1.ProgramDir)
        ' Disposing the key before Validate_Version reads it ensures the value has been written.
        Using Key = Registry.LocalMachine.CreateSubKey(Uninstall_Key)
            Key.SetValue("DisplayVersion", "8.5.0.0")
        End Using
        Dim F As New Form1
        F.Validate_Version()
        F.Do_Tasks()
        Assert.False(Directory.Exists(Module1.ProgramDir))
        Assert.False(File.Exists(Path.Combine(Module1.DataDir, "DISPDDL.DB3")))
        Assert.Empty(Directory.GetFiles(Path.Combine(Module1.DataDir, "News")))
        ' InitialImage marks success here; the failing test expects ErrorImage.
        Assert.Same(F.Valid_Version_Icon.InitialImage, F.UnInstall_Icon.Image)
        Assert.Null(Registry.LocalMachine.OpenSubKey(Uninstall_Key))
        Dim Calls As String = File.ReadAllText(Log)
        Assert.Contains("msiexec /qn /x {61d1db0c-f121-45a3-973c-5a9ac5bbe5b7} REBOOT=ReallySuppress", Calls)
        Assert.Contains("sc DELETE Zentaza_Service", Calls)

        ' The new package beside the program is installed.
        Dim Msi As String = Path.Combine(Path.GetDirectoryName(GetType(Thread_Start).Assembly.Location), "Zentaza_Installer_9.0.msi")
        ' The text "new" is what DispBatch.exe must contain afterwards, which shows the package
        ' was installed.
        File.WriteAllText(Msi, "new")
        ' Package_Ok may be raised on another thread, so the test waits on an event instead of a
        ' flag.
        Dim Started As New Threading.ManualResetEvent(False)
        Dim Starter As New Thread_Start
        AddHandler Starter.Package_Ok, Sub() Started.Set()
        Starter.Start_Install("Zentaza_Installer_9.0.msi")
        Assert.True(Started.WaitOne(10000))
        ' The file can appear after the event, so this polls for up to 5 seconds (50 × 100 ms).
        For i = 1 To 50
            If File.Exists(Path.Combine(Module1.ProgramDir, "DispBatch.exe")) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Equal("new", File.ReadAllText(Path.Combine(Module1.ProgramDir, "DispBatch.exe")))
        ' The package sits beside the test assembly, so it is deleted to keep it out of other
        ' tests.
        File.Delete(Msi)
    End Sub

    ' A client-server install under a standalone installer opens Invalid_Version; "Continue Anyway" goes on
    ' (Close ends the program, checked by hand).
    <Fact>
    Public Sub Wrong_Edition_Asks_Before_Going_On()
        Environment.SetEnvironmentVariable("ZENTAZA_INSTALL_DIR", Module1.ProgramDir)
        ' Set to CS against the SA installer set in the constructor, so Do_Tasks sees an edition
        ' mismatch.
        Module1.Cur_Installed_Version_Type = "CS"
        Dim Shown As String = ""
        ' Do_Tasks blocks while the dialog is modal, and this WinForms timer ticks inside that
        ' dialog's loop.
        Dim T As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler T.Tick, Sub()
                               Dim Dlg = Windows.Forms.Application.OpenForms.OfType(Of Invalid_Version).FirstOrDefault(Function(d) d.Visible)
                               If Dlg Is Nothing Then Exit Sub
                               T.Stop()
                               ' Find with True searches nested controls; both labels are read
                               ' before the click closes the dialog.
                               Shown = Dlg.Controls.Find("Cur_Version", True)(0).Text & "/" & Dlg.Controls.Find("Installer_Version", True)(0).Text
                               CType(Dlg.Controls.Find("OK_Button", True)(0), Windows.Forms.Button).PerformClick()
                           End Sub
        T.Start()
        Call New Form1().Do_Tasks()
        Assert.Equal("Client Server/Standalone", Shown)
        ' The program folder being gone shows the sequence carried on after the dialog.
        Assert.False(Directory.Exists(Module1.ProgramDir))
    End Sub

    <Fact>
    Public Sub Install_Sequence_Fails_When_The_Old_Files_Stay()
        Environment.SetEnvironmentVariable("ZENTAZA_INSTALL_DIR", Path.Combine(Root, "elsewhere"))
        Dim F As New Form1
        F.Do_Tasks()
        Assert.True(File.Exists(Path.Combine(Module1.ProgramDir, "DispBatch.exe")))
        ' Here the error is read from Error_Box.Text, not from its Items.
        Assert.StartsWith("Error Uninstalling Package.", F.Error_Box.Text)
        Assert.Same(F.Valid_Version_Icon.ErrorImage, F.UnInstall_Icon.Image)
        ' DISPDDL.DB3 stays because the data cleanup does not run after a failed uninstall.
        Assert.True(File.Exists(Path.Combine(Module1.DataDir, "DISPDDL.DB3")))
    End Sub
End Class
