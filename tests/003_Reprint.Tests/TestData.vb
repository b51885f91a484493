Imports System.IO
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Each test gets its own DataDir, its databases built through the code's own schema path from the
' shipped DISPDDL.DB3, and the Public user the program logs on with when security is off.
Public Module TestData
    ' The suite's server setting points at the stand-in server (stubs/Servers) on this machine.
    Public Const Server_Port As Integer = 18003

    Public Sub New_DataDir()
        Test_DB.New_DataDir("zentaza003_", Function(Cmn) {Cmn.History_DataBase, Cmn.Archive_DataBase})
        Exec(Global.Common.SQL_Cls.SECURITY_DB, "INSERT INTO USERS (USER_ID, LOGON_USER_ID, USER_NAME, PASSWORD) VALUES (3,'Public','Public','Public')")
    End Sub

    ' Data folder ready and the program started as its start form does.
    Public Sub Start()
        New_DataDir()
        Reprint_Module.DB_To_Use = Reprint_Module.Common.History_DataBase
        Close_Start_Form()
        Global.Reprint.My.MyProject.Forms.Reprint.Show()
    End Sub

    ' Each start opens a new start form, so its Load runs again.
    Public Sub Close_Start_Form()
        If Global.Reprint.My.MyProject.Forms.Reprint.Visible Then Global.Reprint.My.MyProject.Forms.Reprint.Close()
    End Sub

    ' One printout: its HISTORY row, the label file lines kept in HIST_FILEDATA and, once printed,
    ' its HIST_PRINTOUT row.
    Public Sub Add_Printout(Tstmp As String, Meds As String(), Optional Printed As Boolean = False)
        Exec(Reprint_Module.Common.History_DataBase, "INSERT INTO HISTORY (NAME, DATERANGE, FILENAME, LABEL_TYPE, CALL_TSTMP, CALLER, F_LINE, FACILITY, PAPERTYPE, PAPERSIZE, CONFIG, VERSION, BIRTHDATE) " &
             "VALUES ('SMITH, JOHN', '12/01 - 12/07', 'F1.PDF', 'STD', '" & Tstmp & "', 'WS1', 'F1,SMITH,JOHN,,1950-02-02', 'FAC1', 'Blister', 'Letter', 'C1', '', '1950-02-02');" &
             "INSERT INTO HIST_FILEDATA_ROOT (FILE_SEQ, FILENAME) VALUES (1, 'F1.PDF');" &
             "INSERT INTO HIST_FILEDATA (SEQ, FILE_SEQ, DATA) VALUES (1, 1, 'F1,SMITH,JOHN,,1950-02-02')")
        If Printed Then Exec(Reprint_Module.Common.History_DataBase, "INSERT INTO HIST_PRINTOUT (CALL_TSTMP, SEQ, PRINT_TYPE) VALUES ('" & Tstmp & "', 1, 'STD')")
        For I As Integer = 0 To Meds.Length - 1
            Exec(Reprint_Module.Common.History_DataBase, "INSERT INTO HIST_FILEDATA (SEQ, FILE_SEQ, DATA) VALUES (" & (I + 2).ToString & ", 1, '" & Meds(I) & "')")
        Next
    End Sub

    ' Message boxes opened while the returned timer runs are closed; their texts go to Boxes.
    Public ReadOnly Boxes As New List(Of String)
    Public Function Close_Boxes() As Timer
        Boxes.Clear()
        Dim Tmr As New Timer With {.Interval = 100}
        AddHandler Tmr.Tick, Sub()
                                 For Each F As Form In Application.OpenForms.Cast(Of Form).Where(Function(X) X.GetType.Name = "MessageBoxForm").ToList
                                     Boxes.Add(CStr(F.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(F)))
                                     F.DialogResult = DialogResult.OK
                                 Next
                             End Sub
        Tmr.Start()
        Return Tmr
    End Function

    ' The decrypted lines of a job file the program wrote in DataDir.
    Public Function Job_Lines(Name As String) As String()
        Dim Text As String = File.ReadAllText(Global.Common.SQL_Cls.DataDir & Name)
        Return Reprint_Module.Cmn_Nonsql.AES_Decrypt(Text).Split(New String() {vbCrLf, vbLf}, StringSplitOptions.None)
    End Function
End Module
