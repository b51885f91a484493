Imports System.IO
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Shared by the Visual Fill Board (018) and Pick_to_Light (014) tests, which build the same Main_Module.
' Each test gets its own DataDir with the databases built through the code's own schema path from
' the shipped DISPDDL.DB3, and one printed patient: a pack (VFA_PAGES) whose blisters (VFA_BLISTER)
' hold one med (HIST_MEDS).
Public Module TestData
    Public Const Tstmp As String = "2026-12-10 10:00:00.00"
    Public Const NDC As String = "12345678901"
    Public Dialogs As New List(Of String)
    Public Close_Forms As New List(Of String) From {"MessageBox", "Splashbox", "ThreadExceptionDialog"}
    Private WithEvents Closer As New Timer With {.Interval = 300}

    Public Sub New_DataDir()
        Test_DB.New_DataDir("zentaza018_", Function(Cmn) {Cmn.History_DataBase, Cmn.Stats_DataBase, Cmn.Drug_DataBase, Cmn.Archive_DataBase})
        Exec(Global.Common.SQL_Cls.SECURITY_DB, "INSERT INTO USERS (USER_ID, LOGON_USER_ID, USER_NAME, PASSWORD) VALUES (3,'Public','Public','Public')")
    End Sub

    ' One patient, one pack P1 (pack id 4521) with ASPIRIN: 1 in case 1, 2 in case 2.
    Public Sub Add_Pack()
        Exec(Main_Module.Common.History_DataBase,
             "INSERT INTO HISTORY (NAME, DATERANGE, FILENAME, LABEL_TYPE, CALL_TSTMP, F_LINE, VERSION, BIRTHDATE, PAPERSIZE) VALUES ('SMITH, JOHN', '12/10 - 12/16', '1', 'STD', '" & Tstmp & "', 'F1,SMITH,JOHN,,1950-02-02,1 MAIN ST,,TOWN,ST,12345,,2026-12-10,7', '6.0', '1950-02-02', 'Letter');" &
             "INSERT INTO VFA_PAGES (FILENO, TSTAMP, PACK_GUID, PACK_ID, PAGENO, PACK_INFO, FILLED, MOT_TIME, PACK_DATES, TP_COLORS) VALUES ('1', '" & Tstmp & "', 'P1', '4521', 1, '', 'N', 1, '12/10/2026', '');" &
             "INSERT INTO VFA_BLISTER (PACK_GUID, MED_GUID, DATA, BLISTER_DATE, BLISTER_HOA, BLISTER_INTAKE, HEADER_QTY, PACKED) VALUES ('P1', 'M1', '1|1$2|2', '12/10/2026|12/11/2026', '0800|0800', 'AM|AM', '', 'N');" &
             "INSERT INTO HIST_MEDS (GUID, RX_NO, DRUG_NAME, DRUG_FORM, DRUG_DESC, NDC_NO, INTAKE_CODE, INSTRUCT, RX_START, RX_END, HOLD_DATE, CALL_TSTMP) VALUES ('M1', 'RX1', 'ASPIRIN', 'TAB', '81 MG', '" & NDC & "', '1;0;0;0', 'ONE DAILY', '2026-12-01', '2027-12-31', '2000-01-01', '" & Tstmp & "')")
    End Sub

    ' The program started on that data, the patient and its pack picked as a user does.
    Public Function Start_With_Pack(Optional Extra_Sql As String = "") As Form1
        New_DataDir()
        Add_Pack()
        If Extra_Sql <> "" Then Exec(Main_Module.Common.Config_DataBase, Extra_Sql)
        Answer_Dialogs()
        Dim F = Zentaza.My.MyProject.Forms.Form1
        If F.Visible Then
            ' A later test starts a new window, as a new run of the program does.
            F.DGV_Patient.Rows.Clear()
            F.Dispose()
            F = Zentaza.My.MyProject.Forms.Form1
        End If
        F.Show()
        Assert.True(Wait_For(Function() F.DGV_Patient.RowCount = 1), String.Join(";", Dialogs))
        ' The list is loaded: the loading window is gone.
        Assert.False(Zentaza.My.MyProject.Forms.Data_Loading.Visible)
        F.DGV_Patient.Rows(0).Selected = True
        Assert.True(Wait_For(Function() F.DGV_Med.RowCount = 1), String.Join(";", Dialogs))
        Return F
    End Function

    ' Message boxes are answered (closed) and their texts kept, so no test waits on one.
    Public Sub Answer_Dialogs()
        Dialogs.Clear()
        Closer.Start()
    End Sub

    Private Sub Closer_Tick(sender As Object, e As EventArgs) Handles Closer.Tick
        For Each F As Form In Application.OpenForms.Cast(Of Form).ToList
            If Close_Forms.Exists(Function(N) F.GetType.Name.Contains(N)) Then
                Dim Msg = F.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Dialogs.Add(If(Msg Is Nothing, F.Name & ":" & String.Join("|", F.Controls.Cast(Of Control).Select(Function(C) C.Text)), CStr(Msg.GetValue(F))))
                F.Close()
            End If
        Next
    End Sub

    ' Pumps the message loop until Done holds, at most Seconds.
    Public Function Wait_For(Done As Func(Of Boolean), Optional Seconds As Integer = 20) As Boolean
        Dim Until_T As Date = Now.AddSeconds(Seconds)
        Do Until Done() OrElse Now > Until_T
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return Done()
    End Function
End Module
