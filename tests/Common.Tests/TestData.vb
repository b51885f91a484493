Imports System.IO
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Gives each test its own DataDir in a temp folder; with Config_DB it also builds DISPCFG, DISPSECU
' and CFGUPDT through the code's own schema path from the shipped DISPDDL.DB3.
Public Class TestData
    Public Shared Function New_DataDir(Optional ByVal Config_DB As Boolean = False) As String
        Dim Dir As String = Path.Combine(Path.GetTempPath(), "zentaza_test_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Dir)
        Common.SQL_Cls.DataDir = Dir
        If Config_DB Then
            Dim Build As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
            Do Until File.Exists(Path.Combine(Build.FullName, "build", "DISPDDL.DB3"))
                Build = Build.Parent
            Loop
            File.Copy(Path.Combine(Build.FullName, "build", "DISPDDL.DB3"), Path.Combine(Dir, "DISPDDL.DB3"))
            Call New Common.SQL_Cls(Nothing).Validate_SQlite_Config_DB()
        End If
        Return Dir
    End Function
End Class
