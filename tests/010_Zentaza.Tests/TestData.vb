Imports System.IO
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Each test gets its own DataDir, its databases built through the code's own schema path from the
' shipped DISPDDL.DB3, and the Public user the program logs on with when security is off.
Public Module TestData
    Public Const Server_Port As Integer = 18010

    Public ReadOnly Property Form As MedInfo
        Get
            Return Global.Zentaza.My.MyProject.Forms.MedInfo
        End Get
    End Property

    Public Sub New_DataDir()
        Test_DB.New_DataDir("zentaza010_", Function(Cmn) {Cmn.Drug_DataBase, Cmn.History_DataBase, Cmn.Pill_Photo_DataBase})
        Exec(Global.Common.SQL_Cls.SECURITY_DB, "INSERT INTO USERS (USER_ID, LOGON_USER_ID, USER_NAME, PASSWORD) VALUES (3,'Public','Public','Public')")
    End Sub

    ' Data folder ready and the program's start form opened.
    Public Sub Start(Optional New_Data As Boolean = True)
        If New_Data Then New_DataDir()
        If Form.Visible Then Form.Close()
        Form.Show()
    End Sub

    Public Sub Add_NDC(NDC As String, Name As String, Desc As String, Optional Custom1 As String = "")
        Exec(Medinfo_Module.Common.Drug_DataBase, "INSERT INTO NDC (NDC_NO, DRUG_NAME, DRUG_FORM, DRUG_DESC, DRUG_BATCH, DRUG_EXPIRY, SIDE_EFFECTS, LAST_UPDT, BRAND_NAME, GENERIC_NAME, DRUG_MFG, SPC_PROCESS, SOURCE, CSA_SCHEDULE, HD_GROUP, IMPRINT, CAUTION, MATCH11, ACTIVE, PHOTO_ID, MANUAL_STATUS) " &
             "VALUES ('" & NDC & "', '" & Name & "', 'TAB', '" & Desc & "', 'B1', '12/2027', '', '2026-01-01 00:00:00', 'BRAND', 'GENERIC', 'MFG', 'STD', 'F', '2', 'N', 'IMP', '', 'N', 'T', 0, '')")
        If Custom1 <> "" Then Exec(Medinfo_Module.Common.Drug_DataBase, "INSERT INTO CUSTOM (NDC_NO, CUSTOM1, CUSTOM2, CUSTOM3) VALUES ('" & NDC & "', '" & Custom1 & "', '', '')")
    End Sub

    ' Message boxes the program shows while Answer_Boxes runs are read and answered with Answer; a
    ' WinForms timer ticks inside the box's own modal loop.
    Public Boxes As New List(Of String)
    Public Function Answer_Boxes(Optional Answer As DialogResult = DialogResult.OK) As Timer
        Boxes.Clear()
        Dim T As New Timer With {.Interval = 100}
        AddHandler T.Tick, Sub()
                               For Each F As Form In Application.OpenForms.Cast(Of Form).ToList
                                   If F.GetType.Name <> "MessageBoxForm" Then Continue For
                                   Dim Msg = F.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                   Boxes.Add(If(Msg Is Nothing, F.Text, CStr(Msg.GetValue(F))))
                                   F.DialogResult = Answer
                               Next
                           End Sub
        T.Start()
        Return T
    End Function

    ' Runs Act once on the first open form of type T (a dialog the program creates and shows
    ' modally); the timer ticks inside the dialog's modal loop.
    Public Function On_Form(Of T As Form)(Act As Action(Of T)) As Timer
        Dim Tmr As New Timer With {.Interval = 100}
        AddHandler Tmr.Tick, Sub()
                                 Dim F = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(X) X.Visible)
                                 If F Is Nothing Then Exit Sub
                                 Tmr.Stop()
                                 Act(F)
                             End Sub
        Tmr.Start()
        Return Tmr
    End Function

    ' The stand-in servers (build/Servers_Standin.exe, stubs/Servers) on Server_Port: RxNav answers come from
    ' Server_Root\rxnav_ndc.tsv and the web service's messages are kept, decrypted, in Server_Root\received.log.
    ' One server serves the whole test class; Server_Fixture stops it.
    Public ReadOnly Server_Root As String = Path.Combine(Path.GetTempPath(), "zentaza010_srv_" & Guid.NewGuid.ToString("N"))
    Private Server As Process
    Public Sub RxNav_Products(ParamArray Lines As String())
        Directory.CreateDirectory(Server_Root)
        File.WriteAllLines(Path.Combine(Server_Root, "rxnav_ndc.tsv"), Lines)
        File.Delete(Path.Combine(Server_Root, "received.log"))
        If Server IsNot Nothing Then Exit Sub
        Server = Process.Start(New ProcessStartInfo("mono", String.Format("""{0}"" ""{1}"" {2} {3} {4}", Path.Combine(Test_DB.Build_Dir(), "Servers_Standin.exe"), Server_Root, Server_Port, Server_Port + 1, Server_Port + 2)) With {.UseShellExecute = False})
        For i As Integer = 1 To 100
            Try
                Using C As New Net.Sockets.TcpClient("127.0.0.1", Server_Port)
                End Using
                Exit For
            Catch ex As Net.Sockets.SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
    End Sub

    Public Sub Stop_Server()
        If Server Is Nothing Then Exit Sub
        If Not Server.HasExited Then Server.Kill()
        Server.WaitForExit()
        Server = Nothing
    End Sub

    ' The id of a running (not ended) child of this process whose command line names Program, else 0.
    Public Function Running_Child(Program As String) As Integer
        For Each Dir_ As String In Directory.GetDirectories("/proc")
            Dim Pid As Integer
            If Not Integer.TryParse(Path.GetFileName(Dir_), Pid) Then Continue For
            Try
                Dim Stat As String() = File.ReadAllText(Dir_ & "/stat").Split(")"c).Last.Split(" "c)
                If Stat(1) <> "Z" AndAlso Stat(2) = Process.GetCurrentProcess.Id.ToString AndAlso File.ReadAllText(Dir_ & "/cmdline").Contains(Program) Then Return Pid
            Catch ex As IOException
            End Try
        Next
        Return 0
    End Function

    ' The web service messages the server took since the last RxNav_Products (fields joined by "##").
    Public Function Posted() As List(Of String)
        Dim Log As String = Path.Combine(Server_Root, "received.log")
        If Not File.Exists(Log) Then Return New List(Of String)
        Dim Records As String() = Text.RegularExpressions.Regex.Split(File.ReadAllText(Log), "(?m)^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d ")
        Return Records.Where(Function(R) R.StartsWith("STATS ")).Select(Function(R) R.Substring(6).TrimEnd()).ToList
    End Function
End Module

Public Class Server_Fixture
    Implements IDisposable
    Public Sub Dispose() Implements IDisposable.Dispose
        TestData.Stop_Server()
    End Sub
End Class
