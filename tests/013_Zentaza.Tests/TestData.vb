Imports System.IO
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Each test gets its own DataDir: every database built through the code's own schema path from
' the shipped DISPDDL.DB3, plus the Public user holding the MANUAL_INTERFACE function.
Public Class TestData
    Public Shared Function New_DataDir() As String
        Dim Dir As String = Test_DB.New_DataDir("zentaza013_", Function(Cmn) {Cmn.Manual_Interface_DataBase, Cmn.Drug_DataBase, Cmn.History_DataBase})
        Exec(Global.Common.SQL_Cls.SECURITY_DB, "INSERT INTO USERS (USER_ID, LOGON_USER_ID, USER_NAME, PASSWORD) VALUES (3,'Public','Public','Public');" &
             "INSERT INTO USER_BY_ROLES (USER_ID, ROLE_ID) VALUES (3,3); INSERT INTO FUNCTIONS (FUNC_ID, FUNC_NAME) VALUES (10,'MANUAL_INTERFACE');" &
             "INSERT INTO FUNCTION_BY_ROLES (ROLE_ID, FUNC_ID) VALUES (3,10)")
        Return Dir
    End Function

    ' Data folder ready and the program started as Main does (Main_Startup_Tasks, then the list).
    ' Main_Startup_Tasks starts Thread_Startup before any form exists, so xunit waits for that worker;
    ' a Windows Forms context put in place by the first control (Mono) would take xunit's wait into a
    ' message loop that never runs here, and the run would hang: no such context in these tests.
    Public Shared Sub Start()
        WindowsFormsSynchronizationContext.AutoInstall = False
        New_DataDir()
        Main_Module.Can_Edit = False
        Main_Module.Can_Print = False
        Assert.True(Main_Module.Main_Startup_Tasks())
        Main_Form.Main_Datagrid_Load()
    End Sub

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
