Imports System.IO
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Each test gets its own DataDir: every database built through the code's own schema path from
' the shipped DISPDDL.DB3, plus the Public user holding the MANUAL_INTERFACE function.
Public Class TestData
    Public Shared Function New_DataDir() As String
        Dim Dir As String = Path.Combine(Path.GetTempPath(), "zentaza013_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Dir)
        Global.Common.SQL_Cls.DataDir = Dir
        Dim Build As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Do Until File.Exists(Path.Combine(Build.FullName, "build", "DISPDDL.DB3"))
            Build = Build.Parent
        Loop
        File.Copy(Path.Combine(Build.FullName, "build", "DISPDDL.DB3"), Path.Combine(Dir, "DISPDDL.DB3"))
        Dim Cmn As New Global.Common.SQL_Cls(Nothing)
        Cmn.Validate_SQlite_Config_DB()
        For Each Db In {Cmn.Manual_Interface_DataBase, Cmn.Drug_DataBase, Cmn.History_DataBase}
            Cmn.Validate_SQlite_Database(Db)
        Next
        Exec(Global.Common.SQL_Cls.SECURITY_DB, "INSERT INTO USERS (USER_ID, LOGON_USER_ID, USER_NAME, PASSWORD) VALUES (3,'Public','Public','Public');" &
             "INSERT INTO USER_BY_ROLES (USER_ID, ROLE_ID) VALUES (3,3); INSERT INTO FUNCTIONS (FUNC_ID, FUNC_NAME) VALUES (10,'MANUAL_INTERFACE');" &
             "INSERT INTO FUNCTION_BY_ROLES (ROLE_ID, FUNC_ID) VALUES (3,10)")
        Return Dir
    End Function

    ' Data folder ready and the program started as Main does (Main_Startup_Tasks, then the list).
    Public Shared Sub Start()
        New_DataDir()
        Main_Module.Can_Edit = False
        Main_Module.Can_Print = False
        Assert.True(Main_Module.Main_Startup_Tasks())
        Main_Form.Main_Datagrid_Load()
    End Sub

    Public Shared Sub Exec(ByVal Db As String, ByVal Sql As String)
        Dim Cn As New Global.Common.SQL_Cls.SQL_Connectors(1)
        Assert.True(Main_Module.Common.OpenConnection2(Cn.Conn, Db, True, True))
        Cn.Cmd.CommandText = Sql
        Cn.Cmd.ExecuteNonQuery()
        Cn.Conn.Close()
        Cn.Dispose()
    End Sub

    Public Shared Function Query(ByVal Db As String, ByVal Sql As String) As List(Of String)
        Dim Cn As New Global.Common.SQL_Cls.SQL_Connectors(1)
        Dim Rows As New List(Of String)
        Assert.True(Main_Module.Common.OpenConnection2(Cn.Conn, Db, True, True))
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

    Public Shared Sub Add_Patient(ByVal IDNO As Integer, ByVal Last As String, ByVal First As String, Optional ByVal Suspend As String = "N")
        Exec(Main_Module.Common.Manual_Interface_DataBase, "INSERT INTO PATIENT (IDNO, LASTNAME, FIRSTNAME, PID, SUSPEND, LOCKED, FACILITY_ID, SEX, IMPORT_FREEZE, DEEP_BLIST, PATIENT_DR_ID) VALUES (" &
             IDNO.ToString & ",'" & Last & "','" & First & "','F" & IDNO.ToString & "','" & Suspend & "','0','','M','False','False',-1)")
    End Sub
End Class

Public Module Forms013
    ' The program's default instance of its start form.
    Public ReadOnly Property Main_Form As Zentaza.Main
        Get
            Return Zentaza.My.MyProject.Forms.Main
        End Get
    End Property
End Module
