Imports System.IO
Imports System.Net.Sockets

' Test data for the updaters: a DataDir with the schema made by Common's own path, and the stand-in servers
' (build/Servers_Standin.exe) on free local ports, serving files the test puts under Root\download. The
' ZENTAZA_SERVER setting points the programs at it.
Public Class Stub_Server
    Implements IDisposable
    Public ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "zentaza_srv_" & Guid.NewGuid.ToString("N"))
    Public ReadOnly Build As String = Path.GetFullPath(Path.Combine(AppContext.BaseDirectory, "../../../../build"))
    Private ReadOnly Proc As Process

    Public Sub New()
        Directory.CreateDirectory(Path.Combine(Root, "download"))
        Dim Http_Port As Integer = Free_Port(), Sock_Port As Integer = Free_Port()
        Proc = Process.Start(New ProcessStartInfo("mono", String.Format("""{0}"" ""{1}"" {2} {3} {4}", Path.Combine(Build, "Servers_Standin.exe"), Root, Http_Port, Sock_Port, Free_Port())) With {.UseShellExecute = False})
        Environment.SetEnvironmentVariable("ZENTAZA_SERVER", "http://127.0.0.1:" & Http_Port)
        For i = 1 To 100
            Try
                Using C As New TcpClient("127.0.0.1", Http_Port)
                End Using
                Exit For
            Catch ex As SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
    End Sub

    ' A new DataDir holding DISPDDL.DB3, with the named databases created from it.
    Public Function New_DataDir(ParamArray DBs() As String) As Global.Common.SQL_Cls
        Global.Common.SQL_Cls.DataDir = Path.Combine(Root, "data")
        Directory.CreateDirectory(Global.Common.SQL_Cls.DataDir)
        File.Copy(Path.Combine(Build, "DISPDDL.DB3"), Path.Combine(Global.Common.SQL_Cls.DataDir, "DISPDDL.DB3"), True)
        Dim Cmn As New Global.Common.SQL_Cls(Nothing)
        Assert_Empty(Cmn.Validate_SQlite_Config_DB())
        For Each DB As String In DBs
            Assert_Empty(Cmn.Validate_SQlite_Database(DB))
        Next
        Return Cmn
    End Function

    Private Shared Sub Assert_Empty(Errors As List(Of String))
        Xunit.Assert.Empty(Errors.Where(Function(e) Not String.IsNullOrWhiteSpace(e)))
    End Sub

    Public Shared Function Free_Port() As Integer
        Dim L As New TcpListener(Net.IPAddress.Loopback, 0)
        L.Start()
        Free_Port = CType(L.LocalEndpoint, Net.IPEndPoint).Port
        L.Stop()
    End Function

    ' Pumps the UI thread until Done holds or the time is up.
    Public Shared Function Wait_For(Done As Func(Of Boolean), Optional Seconds As Integer = 60) As Boolean
        Dim Limit As Date = Now.AddSeconds(Seconds)
        While Not Done() AndAlso Now < Limit
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Return Done()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not Proc.HasExited Then Proc.Kill()
        Proc.WaitForExit()
        Try
            Directory.Delete(Root, True)
        Catch ex As Exception
        End Try
    End Sub
End Class
