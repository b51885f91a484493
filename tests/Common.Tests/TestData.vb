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

    ' Runs one statement on DB.
    Public Shared Sub Exec(ByVal Cmn As Common.SQL_Cls, ByVal DB As String, ByVal Sql As String)
        Dim Cnx As New Common.SQL_Cls.SQL_Connectors(1)
        Assert.True(Cmn.OpenConnection2(Cnx.Conn, DB, False, True))
        Cnx.Cmd.CommandText = Sql
        Cnx.Cmd.ExecuteNonQuery()
        Cnx.Dispose()
    End Sub

    ' The rows of a query, each row's columns joined by ".".
    Public Shared Function Query(ByVal Cmn As Common.SQL_Cls, ByVal DB As String, ByVal Sql As String) As List(Of String)
        Dim Cnx As New Common.SQL_Cls.SQL_Connectors(1)
        Dim Rows As New List(Of String)
        Assert.True(Cmn.OpenConnection2(Cnx.Conn, DB, False, True))
        Cnx.Cmd.CommandText = Sql
        Cnx.Rdr = Cnx.Cmd.ExecuteReader
        While Cnx.Rdr.Read
            Rows.Add(String.Join(".", Enumerable.Range(0, Cnx.Rdr.FieldCount).Select(Function(i) Cnx.Rdr(i).ToString)))
        End While
        Cnx.Rdr.Close()
        Cnx.Dispose()
        Return Rows
    End Function
End Class
