Imports System.IO
Imports Xunit

' The data set-up the test projects share: a new DataDir in a temp folder whose databases are built
' through the code's own schema path from the shipped DISPDDL.DB3, and plain statements and queries.
Public Module Test_DB
    Public Function Build_Dir() As String
        Dim Build As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Do Until File.Exists(Path.Combine(Build.FullName, "build", "DISPDDL.DB3"))
            Build = Build.Parent
        Loop
        Return Path.Combine(Build.FullName, "build")
    End Function

    ' The configuration databases and each of Databases (names read from a SQL_Cls made once DataDir is
    ' set) are validated (created) in the new folder.
    Public Function New_DataDir(Prefix As String, Databases As Func(Of Global.Common.SQL_Cls, String())) As String
        Dim Dir As String = Path.Combine(Path.GetTempPath(), Prefix & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Dir)
        Global.Common.SQL_Cls.DataDir = Dir
        File.Copy(Path.Combine(Build_Dir(), "DISPDDL.DB3"), Path.Combine(Dir, "DISPDDL.DB3"))
        Dim Cmn As New Global.Common.SQL_Cls(Nothing)
        Cmn.Validate_SQlite_Config_DB()
        For Each Db In Databases(Cmn)
            Cmn.Validate_SQlite_Database(Db)
        Next
        Return Dir
    End Function

    Public Sub Exec(Db As String, Sql As String)
        Dim Cn As New Global.Common.SQL_Cls.SQL_Connectors(1)
        Assert.True(New Global.Common.SQL_Cls(Nothing).OpenConnection2(Cn.Conn, Db, True, True))
        Cn.Cmd.CommandText = Sql
        Cn.Cmd.ExecuteNonQuery()
        Cn.Conn.Close()
        Cn.Dispose()
    End Sub

    ' Each row's fields joined by "|".
    Public Function Query(Db As String, Sql As String) As List(Of String)
        Dim Cn As New Global.Common.SQL_Cls.SQL_Connectors(1)
        Dim Rows As New List(Of String)
        Assert.True(New Global.Common.SQL_Cls(Nothing).OpenConnection2(Cn.Conn, Db, True, True))
        Cn.Cmd.CommandText = Sql
        Cn.Rdr = Cn.Cmd.ExecuteReader
        While Cn.Rdr.Read
            Rows.Add(String.Join("|", Enumerable.Range(0, Cn.Rdr.FieldCount).Select(Function(I) Cn.Rdr(I).ToString)))
        End While
        Cn.Rdr.Close()
        Cn.Conn.Close()
        Cn.Dispose()
        Return Rows
    End Function
End Module

' The names of the pictures a program asks its resources for (the icons may look alike): it stands in
' for the program's My.Resources manager until it is disposed.
Public Class Named_Resources
    Inherits System.Resources.ResourceManager
    Implements IDisposable
    Public Names As New List(Of String)
    Private ReadOnly Manager As Reflection.FieldInfo
    Sub New(Program As Reflection.Assembly)
        MyBase.New("Zentaza.Resources", Program)
        Manager = Program.GetType("Zentaza.My.Resources.Resources").GetField("resourceMan", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
        Manager.SetValue(Nothing, Me)
    End Sub
    Public Overrides Function GetObject(Name As String, Culture As Globalization.CultureInfo) As Object
        Names.Add(Name)
        Return MyBase.GetObject(Name, Culture)
    End Function
    Public Sub Dispose() Implements IDisposable.Dispose
        Manager.SetValue(Nothing, Nothing)
    End Sub
End Class
