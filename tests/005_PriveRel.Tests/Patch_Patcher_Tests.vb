' Runs the Patch_Patcher form against a Stub_Server data folder whose PATCH_PATCHER task lists a
' newer patcher under download/Patches/9.0.0.0. The test then checks that the program folder's
' Zentaza_Patcher.exe now has exactly the bytes of the served file, and that the server logged a
' PATCH_PATCHER call.
Imports System.IO
Imports Xunit
Imports PriveRel

Public Class Patch_Patcher_Tests
    <Fact>
    Public Sub Newer_Patcher_Replaces_The_Old_One()
        Using Srv As New Stub_Server
            Dim Cmn As Global.Common.SQL_Cls = Srv.New_DataDir()
            Cmn.Save_Local_Config_Element("COMM METHOD", "WG1", 0, "N", "", False)
            Global.Common.SQL_Cls.ProgramDir = Path.Combine(Srv.Root, "program")
            Directory.CreateDirectory(Global.Common.SQL_Cls.ProgramDir)
            File.WriteAllText(Path.Combine(Global.Common.SQL_Cls.ProgramDir, "Zentaza_Patcher.exe"), "old patcher")
            ' Any managed program that ends at once stands for the new patcher, which PriveRel starts.
            Dim New_Patcher As String = Path.Combine(Srv.Root, "download", "Patches", "9.0.0.0", "Zentaza_Patcher.exe")
            Directory.CreateDirectory(Path.GetDirectoryName(New_Patcher))
            File.Copy("/usr/lib/mono/4.5/al.exe", New_Patcher)
            Directory.CreateDirectory(Path.Combine(Srv.Root, "tasks"))
            ' The fourth field is the listed size. It is read from the copied file so that it
            ' matches what is served; the Patcher tests show that a wrong size here makes the
            ' download fail.
            File.WriteAllText(Path.Combine(Srv.Root, "tasks", "PATCH_PATCHER.txt"), "Zentaza_Patcher;exe;7;" & New FileInfo(New_Patcher).Length & ";9.0.0.0")

            Dim F As New Patch_Patcher
            F.Show()
            ' The form is expected to close itself once patching is done, so the test polls for
            ' IsDisposed instead of reading a result.
            Assert.True(Stub_Server.Wait_For(Function() F.IsDisposed))
            Assert.Equal(File.ReadAllBytes(New_Patcher), File.ReadAllBytes(Path.Combine(Global.Common.SQL_Cls.ProgramDir, "Zentaza_Patcher.exe")))
            Assert.Contains("PATCH_PATCHER##", File.ReadAllText(Path.Combine(Srv.Root, "received.log")))
        End Using
    End Sub
End Class
