Imports System.IO

' Gives each test its own DataDir in a temp folder.
Public Class TestData
    Public Shared Function New_DataDir() As String
        Dim Dir As String = Path.Combine(Path.GetTempPath(), "zentaza_test_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Dir)
        Common.SQL_Cls.DataDir = Dir
        Return Dir
    End Function
End Class
