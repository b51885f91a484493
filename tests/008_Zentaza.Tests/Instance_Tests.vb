Imports System.IO
Imports Xunit

Public Class Instance_Tests

    ' Two TelbeTo started as a user would, each on a data folder of its own (a mount namespace binds it to the
    ' data folder's path): the second finds the first running and stops at its message, before the databases
    ' that a start makes after the check (DISPSECU) are there.
    <Fact>
    Public Sub Second_TelbeTo_Is_Refused()
        Dim Build As String = Path.GetFullPath(Path.Combine(AppContext.BaseDirectory, "../../../../build"))
        Dim Started As New List(Of Process)
        Dim Dirs As New List(Of String)
        Try
            For I = 0 To 1
                Dirs.Add(Path.Combine(Path.GetTempPath(), "telbeto_" & Guid.NewGuid.ToString("N")))
                Directory.CreateDirectory(Dirs(I))
                Started.Add(Process.Start(New ProcessStartInfo("unshare", String.Format("-m sh -c 'mkdir -p /usr/share/Zentaza && mount --bind ""{0}"" /usr/share/Zentaza && cd ""{1}"" && exec mono TelbeTo.exe'", Dirs(I), Build)) With {.UseShellExecute = False}))
                Dim Limit As Date = Now.AddSeconds(60)
                Do Until File.Exists(Path.Combine(Dirs(I), "DISPCFG.DB3")) OrElse Now > Limit
                    Threading.Thread.Sleep(200)
                Loop
                Threading.Thread.Sleep(10000)
            Next
            Assert.True(File.Exists(Path.Combine(Dirs(0), "DISPSECU.DB3")))
            Assert.False(File.Exists(Path.Combine(Dirs(1), "DISPSECU.DB3")))
            Assert.False(Started(1).HasExited)                     ' its message waits for OK
        Finally
            For Each P In Started
                If Not P.HasExited Then P.Kill()
                P.WaitForExit()
            Next
            Dirs.ForEach(Sub(D) Directory.Delete(D, True))
        End Try
    End Sub

End Class
