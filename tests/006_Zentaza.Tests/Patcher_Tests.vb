Imports System.IO
Imports Xunit

' The patch list comes from the stand-in web service (task PATCHES) and the files from its download server;
' the program folder and the data folder are made here.
Public Class Patcher_Tests
    Implements IDisposable
    Private ReadOnly Srv As New Stub_Server
    Private ReadOnly Served As String = Path.Combine(Srv.Root, "download", "Patches", "9.0.0.0")

    Public Sub New()
        Directory.CreateDirectory(Served)
        Directory.CreateDirectory(Path.Combine(Srv.Root, "tasks"))
        Module1.DataDir = Path.Combine(Srv.Root, "data")
        Module1.ProgramDir = Path.Combine(Srv.Root, "program")
        Directory.CreateDirectory(Module1.ProgramDir)
        File.WriteAllText(Path.Combine(Module1.ProgramDir, "Drug Database.exe"), "old 1")
        File.WriteAllText(Path.Combine(Module1.ProgramDir, "RptConfig.exe"), "old 2")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Srv.Dispose()
    End Sub

    ' Serves a patch: its file, its pdb, and its entry in the list (Size_Error makes the listed size wrong).
    Private Function Serve(Component As String, Content As String, Optional Size_Error As Integer = 0) As String
        File.WriteAllText(Path.Combine(Served, Component & ".exe"), Content)
        File.WriteAllText(Path.Combine(Served, Component & ".pdb"), "symbols of " & Content)
        Return Component & ";exe;5;" & (Content.Length + Size_Error) & ";9.0.0.0"
    End Function

    Private Function Run_Patcher(Patches As String) As Form1
        File.WriteAllText(Path.Combine(Srv.Root, "tasks", "PATCHES.txt"), Patches)
        Dim F As New Form1
        F.Show()
        Module1.Comm_Method = "WG1"                 ' the start arguments of a run from PriveRel
        Module1.Comm_Method_Disabled = "|"
        Assert.True(Stub_Server.Wait_For(Function() F.ok_Button.Visible))
        Return F
    End Function

    ' A suite program runs (the printing program stand-in, started by the shell as a user would): the patcher
    ' lists it, waits until it ends, then patches; the success screen's close timer runs.
    <Fact>
    Public Sub Patch_List_Is_Downloaded_And_Applied()
        Dim Pid As Integer = CInt(Process.Start(New ProcessStartInfo("sh", String.Format("-c 'mono ""{0}"" ""{1}"" >/dev/null 2>&1 & echo $!'", Path.Combine(Srv.Build, "DispBatch.exe"), Srv.Root)) With {.UseShellExecute = False, .RedirectStandardOutput = True}).StandardOutput.ReadLine())
        Dim Closer As New Threading.Thread(Sub()
                                               Dim Limit As Date = Now.AddSeconds(30)
                                               Do Until Module1.Running_Apps.Exists(Function(R) R.ProcessID = Pid) OrElse Now > Limit
                                                   Threading.Thread.Sleep(50)
                                               Loop
                                               Process.Start("kill", Pid.ToString).WaitForExit()
                                           End Sub)
        Closer.Start()
        Dim F As Form1 = Run_Patcher(Serve("Drug Database", "new 1") & "|" & Serve("RptConfig", "new 2"))
        Assert.Contains(New Running_Process_Struc With {.ProcessID = Pid, .Process_Name = "Zentaza Main Application", .Running = False}, Module1.Running_Apps)
        Assert.True(Stub_Server.Wait_For(Function() CInt(GetType(Form1).GetField("Close_Count", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(F)) > 0, 5))
        Assert.Equal("new 1", File.ReadAllText(Path.Combine(Module1.ProgramDir, "Drug Database.exe")))
        Assert.Equal("new 2", File.ReadAllText(Path.Combine(Module1.ProgramDir, "RptConfig.exe")))
        Assert.Equal("symbols of new 2", File.ReadAllText(Path.Combine(Module1.ProgramDir, "RptConfig.pdb")))
        Assert.Equal("All Patches Applied Successfully !", F.SuccessFul_Update.Text)
        Assert.Empty(Directory.GetFiles(Path.Combine(Module1.DataDir, "Patches")))
        F.Dispose()
    End Sub

    ' Two socket calls in one run; the server takes the second only after a moment (its queue is full). The
    ' second call waits for its own connect, then sends.
    <Fact>
    Public Sub Second_Socket_Call_Waits_For_Its_Connect()
        Environment.SetEnvironmentVariable("ZENTAZA_SERVER", "http://127.0.0.54:80")   ' a loopback address of its own: the socket port is fixed
        Dim Server As New Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
        Server.Bind(New Net.IPEndPoint(Net.IPAddress.Parse("127.0.0.54"), 51490))
        Server.Listen(0)
        Dim Errors As New Concurrent.ConcurrentQueue(Of String)
        Dim On_Error As NewSocket_Patcher.OnErrorEventHandler = Sub(Msg) Errors.Enqueue(Msg)
        AddHandler NewSocket_Patcher.OnError, On_Error
        Dim Received As Integer = 0
        For Each Late As Boolean In {False, True}
            Dim Filler As New Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
            If Late Then Filler.Connect("127.0.0.54", 51490)                  ' fills the queue; the call's connect waits for room
            Dim Caller As New Threading.Thread(Sub() Call New NewSocket_Patcher().Socket_Client("PATCHES{|}{|}True{|}True{|}9.0.0.0{|}{|}{|}{|}{|}STATS"))
            Caller.Start()
            If Late Then Threading.Thread.Sleep(600) : Server.Accept().Close()
            If Server.Poll(5000000, Net.Sockets.SelectMode.SelectRead) Then
                Using Conn As Net.Sockets.Socket = Server.Accept()
                    Conn.ReceiveTimeout = 3000
                    Try
                        If Conn.Receive(New Byte(1023) {}) > 0 Then Received += 1 : Conn.Send(Text.Encoding.ASCII.GetBytes("?"))
                    Catch ex As Net.Sockets.SocketException
                    End Try
                End Using
            End If
            Assert.True(Caller.Join(10000))
            Filler.Close()
        Next
        RemoveHandler NewSocket_Patcher.OnError, On_Error
        Server.Close()
        Assert.DoesNotContain("No Connection to Zentaza Server", Errors)
        Assert.Equal(2, Received)
    End Sub

    ' The server's answer comes in two parts: the call reads it whole and hands on the patch list. A server
    ' that takes the call and never answers ends it with an error.
    <Fact>
    Public Sub Socket_Answer_In_Two_Parts_Is_Read_Whole()
        Environment.SetEnvironmentVariable("ZENTAZA_SERVER", "http://127.0.0.55:80")
        Dim Server As New Net.Sockets.TcpListener(Net.IPAddress.Parse("127.0.0.55"), 51490)
        Server.Start()
        Dim Pdb As New Security.Cryptography.Rfc2898DeriveBytes("<AES_PASSWORD>", Text.Encoding.ASCII.GetBytes("<AES_SALT_PLACEHOLDER>"))
        Dim Answer As Byte() = Text.Encoding.ASCII.GetBytes(Convert.ToBase64String(New Global.Common.Non_SQL().AES_Encrypt(Text.Encoding.UTF8.GetBytes(
            "PATCHES{|}RptConfig;exe;5;5;9.0.0.0{|}True{|}True{|}9.0.0.0{|}OK{|}{|}{|}{|}STATS"), Pdb.GetBytes(32), Pdb.GetBytes(16))))
        Dim Got As New Concurrent.ConcurrentQueue(Of String)
        Dim On_Answer As NewSocket_Patcher.OnSuccess_SEventHandler = Sub(Stats) Got.Enqueue(Stats.Parameters)
        Dim On_Error As NewSocket_Patcher.OnErrorEventHandler = Sub(Msg) Got.Enqueue("Error")
        AddHandler NewSocket_Patcher.OnSuccess_S, On_Answer
        AddHandler NewSocket_Patcher.OnError, On_Error
        For Each Answers As Boolean In {True, False}
            Dim Caller As New Threading.Thread(Sub() Call New NewSocket_Patcher().Socket_Client("PATCHES{|}{|}True{|}True{|}9.0.0.0{|}{|}{|}{|}{|}STATS"))
            Caller.Start()
            Assert.True(Stub_Server.Wait_For(Function() Server.Pending, 10))
            Using Conn As Net.Sockets.TcpClient = Server.AcceptTcpClient()
                Conn.GetStream().Read(New Byte(1023) {}, 0, 1024)
                If Answers Then
                    Conn.GetStream().Write(Answer, 0, 20)
                    Threading.Thread.Sleep(500)
                    Conn.GetStream().Write(Answer, 20, Answer.Length - 20)
                End If
                Assert.True(Caller.Join(15000))
            End Using
        Next
        RemoveHandler NewSocket_Patcher.OnSuccess_S, On_Answer
        RemoveHandler NewSocket_Patcher.OnError, On_Error
        Server.Stop()
        Assert.Equal({"RptConfig;exe;5;5;9.0.0.0", "Error"}, Got.ToArray)
    End Sub

    <Fact>
    Public Sub A_Failed_File_Rolls_Everything_Back()
        Dim F As Form1 = Run_Patcher(Serve("Drug Database", "new 1") & "|" & Serve("RptConfig", "new 2", 1))
        Assert.Equal("old 1", File.ReadAllText(Path.Combine(Module1.ProgramDir, "Drug Database.exe")))
        Assert.Equal("old 2", File.ReadAllText(Path.Combine(Module1.ProgramDir, "RptConfig.exe")))
        Assert.Contains(F.Error_Box.Items.Cast(Of String), Function(e) e.StartsWith("Download Failed - File wrong Size : RptConfig_5.exe"))
        Assert.Equal("Error with Patching !  Original Files restored.", F.SuccessFul_Update.Text)
        F.Dispose()
    End Sub

    ' A file of the list that is not a patch (name;folder;size) is installed first; when a later patch
    ' fails, it is restored with the rest.
    <Fact>
    Public Sub A_Failed_Patch_Also_Restores_The_Other_Files()
        File.WriteAllText(Path.Combine(Module1.ProgramDir, "Extra.txt"), "old 3")
        File.WriteAllText(Path.Combine(Served, "Extra.txt"), "new 3")
        Dim F As Form1 = Run_Patcher("Extra.txt;PROG;5|" & Serve("RptConfig", "new 2", 1))
        Assert.Equal("old 3", File.ReadAllText(Path.Combine(Module1.ProgramDir, "Extra.txt")))
        Assert.Equal("old 2", File.ReadAllText(Path.Combine(Module1.ProgramDir, "RptConfig.exe")))
        Assert.Equal("Error with Patching !  Original Files restored.", F.SuccessFul_Update.Text)
        F.Dispose()
    End Sub
End Class
