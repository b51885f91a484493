Imports System.IO
Imports Xunit

Public Class Reprint_Tests

    ' Set before any test method is compiled: the runtime may build Reprint_Module (and its
    ' server addresses) as soon as a method that uses it is compiled.
    Public Sub New()
        Environment.SetEnvironmentVariable("ZENTAZA_SERVER", "http://127.0.0.1:" & TestData.Server_Port.ToString)
    End Sub

    ' A printout in the history is listed, and reprinting it writes the per-workstation
    ' original-print job file (DispOrig) with its timestamp, paper type, size, label type and config.
    <Fact>
    Public Sub History_Is_Listed_And_Reprint_Job_Is_Written()
        TestData.Start()
        TestData.Add_Printout("2026-12-10 10:00:00.00", {}, True)
        Reprint_Module.Timer1_Tick(Nothing, Nothing)
        Dim Grid = Global.Reprint.My.MyProject.Forms.Reprint.DataGridView2
        Assert.Equal(1, Grid.Rows.Count)
        Assert.Equal("SMITH, JOHN", Grid.Rows(0).Cells(0).Value)
        Assert.Equal("FAC1", Grid.Rows(0).Cells(2).Value)
        Grid.Rows(0).Selected = True

        Reprint_Module.Printall_Btn_Click(Nothing, Nothing)
        Dim Lines = TestData.Job_Lines(Global.Common.Non_SQL.DispOrig)
        Assert.Equal("False", Lines(0))
        Assert.EndsWith("|Blister|Letter|STD|C1|SMITH, JOHN|ZENTAZAHIST", Lines(1))
        ' The next request is held back while this job file waits for the printing program.
        Assert.True(File.Exists(Global.Common.SQL_Cls.DataDir & Global.Common.Non_SQL.DispOrig))
    End Sub

    ' Chosen meds (a printout not fully printed only reprints by selection): nothing checked
    ' leaves OK off; the checked meds go into the reprint job file (DispReprint) after the patient line.
    <Fact>
    Public Sub Med_Selection_Refuses_Empty_And_Writes_Checked_Meds()
        TestData.Start()
        TestData.Add_Printout("2026-12-10 10:00:00.00", {"M1,ASPIRIN,81 MG,WHITE ROUND,,,,,12345678901", "M2,TYLENOL,325 MG,WHITE OVAL,,,,,22345678901"})
        Reprint_Module.Timer1_Tick(Nothing, Nothing)
        Global.Reprint.My.MyProject.Forms.Reprint.DataGridView2.Rows(0).Selected = True
        Dim Empty_Refused As Boolean = False
        Dim Sel = Global.Reprint.My.MyProject.Forms.Med_Selection
        Dim Choose As EventHandler = Sub()
                                         Sel.Clear_Meds_Btn.PerformClick()
                                         Empty_Refused = Not Sel.OK_Button.Enabled
                                         Sel.TreeView1.Nodes(0).Nodes(1).Checked = True
                                         Sel.OK_Button.PerformClick()
                                     End Sub
        AddHandler Sel.Shown, Choose
        Reprint_Module.Printall_Btn_Click(Nothing, Nothing)
        RemoveHandler Sel.Shown, Choose

        Assert.True(Empty_Refused)
        Dim Lines = TestData.Job_Lines(Global.Common.Non_SQL.DispReprint)
        Assert.Contains(Lines, Function(L) L.StartsWith("F") AndAlso L.Contains("SMITH"))
        Assert.Contains(Lines, Function(L) L.Contains("TYLENOL"))
        Assert.DoesNotContain(Lines, Function(L) L.Contains("ASPIRIN"))
    End Sub

    ' Chosen meds of two printouts: unchecking one patient leaves the other's meds to print.
    <Fact>
    Public Sub Med_Selection_Keeps_OK_For_The_Patient_Still_Checked()
        TestData.Start()
        TestData.Add_Printout("2026-12-10 10:00:00.00", {"M1,ASPIRIN,81 MG,WHITE ROUND,,,,,12345678901"})
        Test_DB.Exec(Reprint_Module.Common.History_DataBase, "INSERT INTO HISTORY (NAME, DATERANGE, FILENAME, LABEL_TYPE, CALL_TSTMP, CALLER, F_LINE, FACILITY, PAPERTYPE, PAPERSIZE, CONFIG, VERSION, BIRTHDATE) " &
             "VALUES ('DOE, JANE', '12/01 - 12/07', 'F2.PDF', 'STD', '2026-12-11 10:00:00.00', 'WS1', 'F2,DOE,JANE,,1960-02-02', 'FAC1', 'Blister', 'Letter', 'C1', '', '1960-02-02');" &
             "INSERT INTO HIST_FILEDATA_ROOT (FILE_SEQ, FILENAME) VALUES (2, 'F2.PDF');" &
             "INSERT INTO HIST_FILEDATA (SEQ, FILE_SEQ, DATA) VALUES (10, 2, 'F2,DOE,JANE,,1960-02-02');" &
             "INSERT INTO HIST_FILEDATA (SEQ, FILE_SEQ, DATA) VALUES (11, 2, 'M2,TYLENOL,325 MG,WHITE OVAL,,,,,22345678901')")
        Reprint_Module.Timer1_Tick(Nothing, Nothing)
        Global.Reprint.My.MyProject.Forms.Reprint.DataGridView2.SelectAll()
        Dim OK_Kept As Boolean = False
        ' A closed dialog is only hidden and raises Shown once, so each test takes a new one.
        Global.Reprint.My.MyProject.Forms.Med_Selection = Nothing
        Dim Sel = Global.Reprint.My.MyProject.Forms.Med_Selection
        Dim Choose As EventHandler = Sub()
                                         Dim Doe = Sel.TreeView1.Nodes.Cast(Of TreeNode).First(Function(N) N.Text.StartsWith("DOE"))
                                         Dim Smith = Sel.TreeView1.Nodes.Cast(Of TreeNode).First(Function(N) N.Text.StartsWith("SMITH"))
                                         Doe.Checked = True
                                         Smith.Checked = True
                                         Smith.Checked = False
                                         OK_Kept = Sel.OK_Button.Enabled
                                         If OK_Kept Then Sel.OK_Button.PerformClick() Else Sel.Cancel_Button.PerformClick()
                                     End Sub
        AddHandler Sel.Shown, Choose
        Reprint_Module.Printall_Btn_Click(Nothing, Nothing)
        RemoveHandler Sel.Shown, Choose

        Global.Reprint.My.MyProject.Forms.Med_Selection = Nothing
        Assert.True(OK_Kept)
        Dim Lines = TestData.Job_Lines(Global.Common.Non_SQL.DispReprint)
        Assert.Contains(Lines, Function(L) L.Contains("TYLENOL"))
        Assert.DoesNotContain(Lines, Function(L) L.Contains("ASPIRIN"))
    End Sub

    ' Empty MAR: a file holding the chosen patient and then another one gives the chosen
    ' patient's line and meds only.
    <Fact>
    Public Sub Empty_MAR_Takes_Only_The_Chosen_Patients_Meds()
        TestData.Start()
        TestData.Add_Printout("2026-12-10 10:00:00.00", {"M1,ASPIRIN,81 MG,WHITE ROUND,,,,,12345678901", "F2,DOE,JANE,,1960-02-02", "M2,TYLENOL,325 MG,WHITE OVAL,,,,,22345678901"}, True)
        Reprint_Module.Timer1_Tick(Nothing, Nothing)
        Global.Reprint.My.MyProject.Forms.Reprint.DataGridView2.Rows(0).Selected = True
        Global.Reprint.My.MyProject.Forms.Reprint.GenerateEMPTYMARToolStripMenuItem.PerformClick()
        Assert.Equal({"F1,SMITH,JOHN,,1950-02-02", "T BLANK_M7", "M1,ASPIRIN,81 MG,WHITE ROUND,,,,,12345678901"}, TestData.Job_Lines(Global.Common.Non_SQL.DispReprint))
    End Sub

    ' Serial number list: a printout whose pack pages carry serials (their FILENO is the
    ' printout's file name) gives the list job: marker, patient line, one header per serial, its meds.
    <Fact>
    Public Sub Serial_List_Is_Written_For_Serialized_Pages()
        TestData.Start()
        Dim Tstmp As String = "2026-12-10 10:00:00.00"
        TestData.Add_Printout(Tstmp, {}, True)
        Test_DB.Exec(Reprint_Module.Common.History_DataBase, "INSERT INTO VFA_PAGES (FILENO, PACK_GUID, PACK_DATES, TSTAMP, PAGENO, SERIAL) VALUES ('F1.PDF', 'P1', 'Dec 01 - Dec 07', '" & Tstmp & "', 1, 'S0001');" &
            "INSERT INTO VFA_BLISTER (MED_GUID, PACK_GUID) VALUES ('M1', 'P1');" &
            "INSERT INTO HIST_MEDS (GUID, RX_NO, NDC_NO, DRUG_NAME, CALL_TSTMP) VALUES ('M1', 'RX1', '12345678901', 'ASPIRIN', '" & Tstmp & "')")
        Reprint_Module.Timer1_Tick(Nothing, Nothing)
        Global.Reprint.My.MyProject.Forms.Reprint.DataGridView2.Rows(0).Selected = True
        Global.Reprint.My.MyProject.Forms.Reprint.SN_List_Btn.PerformClick()
        Dim Lines = TestData.Job_Lines(Global.Common.Non_SQL.DispReprint)
        Assert.Equal({"T SERIAL_LIST", "F1,SMITH,JOHN,,1950-02-02", "HDR:### SMITH, JOHN### STD### FAC1### S0001### Dec 01 - Dec 07### SMITH, JOHN###NEW"}, Lines.Take(3))
        Assert.Contains("ASPIRIN", Lines(3))
    End Sub

    ' Controlled drug report on a selection without a controlled med (its file also holds an
    ' empty line): the user is told and no job goes to the printing program.
    <Fact>
    Public Sub Controlled_Report_Without_Controlled_Meds_Says_So()
        TestData.Start()
        TestData.Add_Printout("2026-12-10 10:00:00.00", {"M1,ASPIRIN,81 MG,WHITE ROUND,,,,,12345678901", ""}, True)
        Reprint_Module.Timer1_Tick(Nothing, Nothing)
        Global.Reprint.My.MyProject.Forms.Reprint.DataGridView2.Rows(0).Selected = True
        Dim Tmr = TestData.Close_Boxes()
        Global.Reprint.My.MyProject.Forms.Reprint.Ctrl_Drug_Button.PerformClick()
        Tmr.Dispose()
        Assert.Equal({"No Controlled Meds in the Selection"}, TestData.Boxes)
        Assert.False(File.Exists(Global.Common.SQL_Cls.DataDir & Global.Common.Non_SQL.DispReprint))
    End Sub

    ' The summary activity report counts the prescriptions packed per patient in the period.
    <Fact>
    Public Sub Activity_Summary_Counts_Packed_Prescriptions()
        TestData.Start()
        Dim Tstmp As String = Format(Today.AddDays(-1).AddHours(12), "yyyy-MM-dd HH:mm:ss")
        TestData.Add_Printout(Tstmp, {})
        Test_DB.Exec(Reprint_Module.Common.History_DataBase, "INSERT INTO VFA_PAGES (PACK_GUID, TSTAMP, ADD_HDR) VALUES ('P1', '" & Tstmp & "', '0');" &
            "INSERT INTO VFA_BLISTER (MED_GUID, PACK_GUID) VALUES ('M1', 'P1'); INSERT INTO VFA_BLISTER (MED_GUID, PACK_GUID) VALUES ('M2', 'P1');" &
            "INSERT INTO HIST_MEDS (GUID, RX_NO, NDC_NO, DRUG_NAME, CALL_TSTMP) VALUES ('M1', 'RX1', '12345678901', 'ASPIRIN', '" & Tstmp & "');" &
            "INSERT INTO HIST_MEDS (GUID, RX_NO, NDC_NO, DRUG_NAME, CALL_TSTMP) VALUES ('M2', 'RX2', '22345678901', 'TYLENOL', '" & Tstmp & "')")
        Dim Rpt = Global.Reprint.My.MyProject.Forms.Activity_Rpt
        Rpt.Show()
        Rpt.Summary_Rpt.PerformClick()
        Dim Rows = Global.Reprint.My.MyProject.Forms.Chooser.dgv_List.Rows.Cast(Of DataGridViewRow).Select(Function(R) String.Join("|", R.Cells.Cast(Of DataGridViewCell).Take(3).Select(Function(C) If(C.Value, "").ToString))).ToList
        Assert.Contains("Facility:FAC1||", Rows)
        Assert.Contains("|SMITH, JOHN|2", Rows)
        Assert.Contains("|Total:1|Total:2", Rows)
        Rpt.Close()
    End Sub

    ' The detailed activity report covers the whole end day, up to midnight.
    <Fact>
    Public Sub Activity_Detail_Covers_The_Last_Hour_Of_The_End_Day()
        TestData.Start()
        Dim Tstmp As String = Format(Today.AddHours(23).AddMinutes(30), "yyyy-MM-dd HH:mm:ss")
        TestData.Add_Printout(Tstmp, {})
        Test_DB.Exec(Reprint_Module.Common.History_DataBase, "INSERT INTO VFA_PAGES (PACK_GUID, TSTAMP, ADD_HDR) VALUES ('P1', '" & Tstmp & "', '0');" &
            "INSERT INTO VFA_BLISTER (MED_GUID, PACK_GUID) VALUES ('M1', 'P1');" &
            "INSERT INTO HIST_MEDS (GUID, RX_NO, NDC_NO, DRUG_NAME, CALL_TSTMP) VALUES ('M1', 'RX1', '12345678901', 'ASPIRIN', '" & Tstmp & "')")
        Dim Rpt = Global.Reprint.My.MyProject.Forms.Activity_Rpt
        Rpt.Show()
        Dim Tmr = TestData.Close_Boxes()
        Rpt.Detailed_Rpt.PerformClick()
        Tmr.Dispose()
        Dim Rows = Global.Reprint.My.MyProject.Forms.Chooser.dgv_List.Rows.Cast(Of DataGridViewRow).Select(Function(R) String.Join("|", R.Cells.Cast(Of DataGridViewCell).Take(3).Select(Function(C) If(C.Value, "").ToString))).ToList
        Assert.Empty(TestData.Boxes)
        Assert.Contains("|SMITH, JOHN|RX1", Rows)
        Rpt.Close()
    End Sub

    ' An unhandled error is sent to the Zentaza web service (here the stand-in server) as an
    ' UNHANDLED_6.0 task carrying the program, message, method and stack.
    <Fact>
    Public Sub Unhandled_Error_Is_Sent_To_The_Server()
        TestData.New_DataDir()
        Test_DB.Exec(Reprint_Module.Common.Config_DataBase, "INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, CONFIG_NO) VALUES ('COMM METHOD', 'WG1', 0, -1)")
        Dim Root As String = Path.Combine(Global.Common.SQL_Cls.DataDir, "server")
        Dim Server As Process = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(Test_DB.Build_Dir(), "Servers_Standin.exe") & """ """ & Root & """ " & TestData.Server_Port.ToString & " " & (TestData.Server_Port + 1).ToString & " " & (TestData.Server_Port + 2).ToString) With {.UseShellExecute = False})
        Try
            Threading.Thread.Sleep(2000)
            Dim Thr As New Thread_Unhandled
            Thr.Send_Unhandled("Zentaza Reprint", "Test failure", "", "", "", "Main", "at Reprint.Main")
            Dim Log As String = ""
            For i As Integer = 1 To 40
                Threading.Thread.Sleep(250)
                If File.Exists(Path.Combine(Root, "received.log")) Then Log = File.ReadAllText(Path.Combine(Root, "received.log"))
                If Log.Contains("UNHANDLED_6.0") Then Exit For
            Next
            Assert.Contains("UNHANDLED_6.0##", Log)
            Assert.Contains("Zentaza Reprint|Test failure|| ||Main|at Reprint.Main|", Log)
        Finally
            Server.Kill()
        End Try
    End Sub
    ' A server that answers with an error: the failure is logged in DataDir\Unhandled.log.
    <Fact>
    Public Sub Unhandled_Error_Refused_By_The_Server_Is_Logged_In_DataDir()
        TestData.New_DataDir()
        Test_DB.Exec(Reprint_Module.Common.Config_DataBase, "INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, CONFIG_NO) VALUES ('COMM METHOD', 'WG1', 0, -1)")
        Dim Server As New Net.HttpListener
        Server.Prefixes.Add("http://127.0.0.1:" & TestData.Server_Port.ToString & "/")
        Server.Start()
        Server.BeginGetContext(Sub(R)
                                   Dim Ctx = Server.EndGetContext(R)
                                   Ctx.Response.StatusCode = 500
                                   Ctx.Response.Close()
                               End Sub, Nothing)
        Try
            Dim Thr As New Thread_Unhandled
            Thr.Send_Unhandled("Zentaza Reprint", "Test failure", "", "", "", "Main", "at Reprint.Main")
            Dim Log As String = Path.Combine(Global.Common.SQL_Cls.DataDir, "Unhandled.log")
            For i As Integer = 1 To 40
                If File.Exists(Log) Then Exit For
                Threading.Thread.Sleep(250)
            Next
            Assert.StartsWith("Error :", File.ReadAllText(Log))
        Finally
            Server.Close()
        End Try
    End Sub
    ' QR search: a scanned 32-character pack code lists its pack (patient, pack id) for the
    ' MDC/MVR reprint.
    <Fact>
    Public Sub Scanned_Pack_Is_Listed()
        TestData.Start()
        Dim Tstmp As String = "2026-12-10 10:00:00.00"
        Dim Pack As String = New String("A"c, 32)
        TestData.Add_Printout(Tstmp, {}, True)
        Test_DB.Exec(Reprint_Module.Common.History_DataBase, "INSERT INTO VFA_PAGES (FILENO, PACK_GUID, PACK_ID, PACK_DATES, TSTAMP, ADD_HDR) VALUES ('F1.PDF', '" & Pack & "', 'K0001', 'Dec 01 - Dec 07', '" & Tstmp & "', '0')")
        Dim QR = Global.Reprint.My.MyProject.Forms.QR_Search
        QR.Show()
        QR.TextBox1.Text = Pack
        Assert.Equal(1, QR.DataGridView1.Rows.Count)
        Assert.Equal("SMITH, JOHN", QR.DataGridView1.Rows(0).Cells(2).Value)
        Assert.Equal("K0001", QR.DataGridView1.Rows(0).Cells(6).Value)
        QR.Close()
    End Sub
    ' Archive: the search dialog's patient criterion is checked against the archive and the
    ' list is then loaded from the archive. A serial with a print date only is checked too, and a
    ' print date or connector changed after the check asks for a new check before OK.
    <Fact>
    Public Sub Archive_Search_Lists_Matching_Patients()
        TestData.Start()
        For Each Name As String In {"SMITH, JOHN", "BROWN, ANNA"}
            Test_DB.Exec(Reprint_Module.Common.Archive_DataBase, "INSERT INTO HISTORY (NAME, DATERANGE, FILENAME, LABEL_TYPE, CALL_TSTMP, F_LINE, FACILITY, BIRTHDATE) " &
                "VALUES ('" & Name & "', '2025/01/01 - 2025/01/07', 'A_" & Name.Substring(0, 1) & ".PDF', 'STD', '2025-01-01 10:00:00.00', 'F1', 'FAC1', '1950-02-02')")
        Next
        Dim Dlg = Global.Reprint.My.MyProject.Forms.Search_Dlg
        Dim Found As String = ""
        Dim Stale As Boolean
        Dim Fill As EventHandler = Sub()
                                       Dlg.PrintDate_Incl.Checked = True
                                       Dlg.Print_Start.Value = Today.AddYears(-5)
                                       Dlg.SerNo.Text = "S1"
                                       Dlg.Validate_Button.PerformClick()
                                       Dlg.SerNo.Text = ""
                                       Dlg.PAtient.Text = "smith"
                                       Dlg.Validate_Button.PerformClick()
                                       Dlg.Print_Start.Value = Today.AddYears(-4)
                                       Stale = Dlg.OK_Button.Enabled
                                       Dlg.Validate_Button.PerformClick()
                                       Dlg.AND_Patient.PerformClick()
                                       Dlg.AND_Patient.PerformClick()
                                       Stale = Stale Or Dlg.OK_Button.Enabled
                                       Dlg.Validate_Button.PerformClick()
                                       Found = Dlg.Err_Label.Text
                                       Dlg.OK_Button.PerformClick()
                                   End Sub
        AddHandler Dlg.Shown, Fill
        Global.Reprint.My.MyProject.Forms.Reprint.ConsultArchiveToolStripMenuItem.PerformClick()
        RemoveHandler Dlg.Shown, Fill
        Assert.Contains("1 Records found", Found)
        Assert.False(Stale)
        Dim Grid = Global.Reprint.My.MyProject.Forms.Reprint.DataGridView2
        Assert.Equal(1, Grid.Rows.Count)
        Assert.Equal("SMITH, JOHN", Grid.Rows(0).Cells(0).Value)
    End Sub
    ' After the idle time the log-off warning opens; keeping on working restarts the count.
    <Fact>
    Public Sub Idle_Time_Opens_The_Logoff_Warning()
        TestData.Start()
        Reprint_Module.Config.Common.Security_Auto_Logoff = 1
        Reprint_Module.Auto_Timer_Count = 28
        Dim Warn = Global.Reprint.My.MyProject.Forms.Auto_Logoff
        Dim Shown As Boolean = False
        Dim Keep_On As EventHandler = Sub()
                                          Shown = True
                                          Warn.Cancel_Button.PerformClick()
                                      End Sub
        AddHandler Warn.Shown, Keep_On
        Reprint_Module.Auto_Logoff_Timer_Tick()
        Assert.False(Shown)
        Reprint_Module.Auto_Logoff_Timer_Tick()
        RemoveHandler Warn.Shown, Keep_On
        Assert.True(Shown)
        Assert.True(Global.Reprint.My.MyProject.Forms.Reprint.Auto_Logoff_Timer.Enabled)
        Reprint_Module.Config.Common.Security_Auto_Logoff = 0
    End Sub
    ' Security gate: with security on and no Zentaza user logged on here, the program
    ' refuses to open.
    <Fact>
    Public Sub Security_On_Without_Logged_On_User_Refuses()
        TestData.New_DataDir()
        Test_DB.Exec(Reprint_Module.Common.Config_DataBase, "INSERT INTO CMN_CONFIG (ITEM, VALUECHAR, VALUEINT) VALUES ('SECURITY USE', 'True', 0)")
        Dim Tmr = TestData.Close_Boxes()
        TestData.Close_Start_Form()
        Global.Reprint.My.MyProject.Forms.Reprint.Show()
        Tmr.Dispose()
        Reprint_Module.Config.Common.Security = False
        Assert.Equal(2, TestData.Boxes.Count)
        Assert.StartsWith("Please Logon in Zentaza", TestData.Boxes(0))
        Assert.Equal("You are not authorized to this function. Please Logon with a valid userid.", TestData.Boxes(1))
        Assert.False(Reprint_Module.pUserProfile.Function_Authorized)
    End Sub
End Class
