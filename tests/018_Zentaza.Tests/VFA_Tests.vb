Imports System.IO
Imports Xunit

Public Class VFA_Tests

    Const Server_Port As Integer = 18180

    ' Set before Main_Module is made: its Common names the web service from ZENTAZA_SERVER.
    Public Sub New()
        Environment.SetEnvironmentVariable("ZENTAZA_SERVER", "http://127.0.0.1:" & Server_Port.ToString)
    End Sub

    ' Jobs 1, 2 and 5: at start the printed patient is listed; picking it loads its pack and med,
    ' picking the med shows the day grid; "Mark Packs as filled" writes VFA_PAGES.
    <Fact>
    Public Sub Pack_Shows_Its_Grid_And_Is_Marked_Filled()
        Dim F = TestData.Start_With_Pack()
        Assert.Equal("ASPIRIN", F.DGV_Med.Rows(0).Cells(0).Value)
        F.DGV_Med.Rows(0).Selected = True
        Application.DoEvents()
        Assert.True(Main_Module.PTL_Matrix.Cast(Of Boolean).Count(Function(B) B) > 0)
        F.Pack_filled.PerformClick()
        Assert.Equal("Y", Test_DB.Query(Main_Module.Common.History_DataBase, "SELECT FILLED FROM VFA_PAGES WHERE PACK_GUID = 'P1'").Single)
        Assert.Contains(TestData.Dialogs, Function(D) D.Contains("Packs Marked Complete"))
        ' A patient whose pages are not found is grey, not filled (green).
        Test_DB.Exec(Main_Module.Common.History_DataBase, "DELETE FROM VFA_PAGES")
        Main_Module.Set_Single_Patient_Color("1", "SMITH, JOHN", "STD", "1950-02-02", 0, "6.0")
        Assert.Equal(Drawing.Color.LightGray, F.DGV_Patient.Rows(0).Cells(0).Style.BackColor)
    End Sub

    ' Job 4: a weekly schedule whose start (Dec 20) falls after this print (Dec 10, 7 days) is still read,
    ' so picking the med shows its NDC and directions.
    <Fact>
    Public Sub Schedule_Starting_After_The_Print_Is_Read()
        Dim F = TestData.Start_With_Pack()
        Test_DB.Exec(Main_Module.Common.History_DataBase, "UPDATE HIST_MEDS SET INTAKE_CODE = '1SPC07261220;0;0;0'")
        F.DGV_Patient.ClearSelection()
        F.DGV_Patient.Rows(0).Selected = True
        Assert.True(TestData.Wait_For(Function() F.DGV_Med.RowCount = 1))
        F.DGV_Med.Rows(0).Selected = True
        Application.DoEvents()
        Assert.Contains("NDC: " & TestData.NDC, F.Result.Text)
    End Sub

    ' Job 3: with the NDC check on, a bottle of another NDC is refused and the right one lets the
    ' med be filled (row packed).
    <Fact>
    Public Sub Bottle_NDC_Is_Checked()
        Dim F = TestData.Start_With_Pack("INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES ('VFA_NDC_CHK', 'True', 0, 'Y', -1)")
        Dim Refused As String = ""
        Dim V = Zentaza.My.MyProject.Forms.NDC_Validation
        Dim Scan As EventHandler = Sub()
                                       If Not V.Visible Then Return
                                       V.Pill_Bottle.Text = "0100399999999996" & "10AB1" & "17271231"
                                       Refused = V.Msg2.Text
                                       V.Pill_Bottle.Text = "0100312345678906" & "10AB1" & "17271231"
                                   End Sub
        AddHandler V.VisibleChanged, Scan
        F.DGV_Med.Rows(0).Selected = True
        Application.DoEvents()
        RemoveHandler V.VisibleChanged, Scan
        Assert.Contains("Invalid", Refused)
        Assert.Equal("Y", F.DGV_Med.Rows(0).Cells("Packed").Value)
    End Sub

    ' Job 7: "View Details" on the picked med shows its drug information.
    <Fact>
    Public Sub Med_Details_Are_Shown()
        Dim F = TestData.Start_With_Pack()
        F.DGV_Med.Rows(0).Selected = True
        Application.DoEvents()
        Dim D = Zentaza.My.MyProject.Forms.DrugInfo
        Dim Shown As String = ""
        Dim Look As EventHandler = Sub()
                                       If Not D.Visible Then Return
                                       Shown = D.Drug_Name.Text & "|" & D.Details.Text
                                       D.OK_Button.PerformClick()
                                   End Sub
        AddHandler D.VisibleChanged, Look
        F.Hist_View_Med.PerformClick()
        RemoveHandler D.VisibleChanged, Look
        Assert.StartsWith("ASPIRIN|NDC: " & TestData.NDC, Shown)
        Assert.Contains("Description: 81 MG", Shown)
    End Sub

    ' Job 6: the quantity colours saved from the shared Qty_Color_Cfg dialog are the VFA_ items
    ' this program reads back (Visual_Filler_Color_Use / Visual_Filler_Aid_Colors), not the PTL_ ones.
    <Fact>
    Public Sub Qty_Colors_Are_Saved_Where_The_Board_Reads_Them()
        TestData.Start_With_Pack()
        Dim D = Zentaza.My.MyProject.Forms.Qty_Color_Cfg
        D.Show()
        D.RB_QC.Checked = True
        D.ComboBox1.SelectedIndex = 4
        D.Save_Config()
        Dim Cfg As Global.Common.Non_SQL.Common_Config_Struc
        Main_Module.Common.Exec_Load_Common_Config(Cfg, -1)
        Assert.Equal("QC", Cfg.Visual_Filler_Color_Use)
        Assert.Equal(6, Cfg.Visual_Filler_Aid_Colors.Count)
        Assert.Equal("Yellow", Cfg.Visual_Filler_Aid_Colors(0).Color)
        Assert.Equal("0", Test_DB.Query(Main_Module.Common.Config_DataBase, "SELECT COUNT(*) FROM LCL_CONFIG WHERE ITEM LIKE 'PTL_%COLOR%'").Single)
    End Sub

    ' QC icons: khaki for one half takes the khaki half cup, not the one-and-a-half one.
    <Fact>
    Public Sub Khaki_Half_Takes_The_Half_Icon()
        Dim F = TestData.Start_With_Pack("INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES ('VFA_COLOR_USE', 'QC', 0, 'Y', -1)")
        Using Named As New Named_Resources(GetType(Form1).Assembly)
            F.Select_Icon("K", 99, 99, 99, 99, 99, 0.5, 99, 99, 0.5)
            Assert.Equal({"KhakiHalf"}, Named.Names)
        End Using
    End Sub

    ' Jobs 1 and 2, a pack whose meds are not in the history (HIST_MEDS): its med lines come from the
    ' stored print file, where a line with an unknown GUID takes the GUID of the same med (name, Rx
    ' number, NDC) printed in another pack of the file. Picking the patient repairs it and then ends.
    <Fact>
    Public Sub Print_File_Line_Is_Repaired_And_The_Read_Ends()
        Dim F = TestData.Start_With_Pack()
        Dim Hist As String = Main_Module.Common.History_DataBase
        Test_DB.Exec(Hist, "DELETE FROM HIST_MEDS;" &
             "INSERT INTO VFA_PAGES (FILENO, TSTAMP, PACK_GUID, PACK_ID, PAGENO, PACK_INFO, FILLED, MOT_TIME, PACK_DATES, TP_COLORS) VALUES ('1', '2026-12-03 10:00:00.00', 'P2', '4522', 1, '', 'Y', 1, '12/03/2026', '');" &
             "INSERT INTO VFA_BLISTER (PACK_GUID, MED_GUID, DATA, BLISTER_DATE, BLISTER_HOA, BLISTER_INTAKE, HEADER_QTY, PACKED) VALUES ('P2', 'N1', '1|1', '12/03/2026', '0800', 'AM', '', 'Y');" &
             "INSERT INTO HIST_MEDS (GUID, RX_NO, DRUG_NAME, DRUG_FORM, DRUG_DESC, NDC_NO, INTAKE_CODE, INSTRUCT, CALL_TSTMP) VALUES ('N1', 'RX1', 'ASPIRIN', 'TAB', '81 MG', '" & TestData.NDC & "', '1;0;0;0', 'ONE DAILY', '2026-12-03 10:00:00.00');" &
             "INSERT INTO HIST_FILEDATA_ROOT (FILE_SEQ, FILENAME) VALUES (1, '1');" &
             "INSERT INTO HIST_FILEDATA (SEQ, FILE_SEQ, DATA) VALUES (1, 1, 'F1,SMITH,JOHN,,1950-02-02,1 MAIN ST,,TOWN,ST,12345,,2026-12-10,7')," &
             "(2, 1, 'MRX1,ASPIRIN,TAB,81 MG,28,ONE DAILY,,1;0;0;0," & TestData.NDC & ",0,1,,,,,,,,,,,,,,,,2026-12-01,STD,,,,,,,,,,2027-12-31,N,,,,,,,,,,2000-01-01,,,,,,,1,G1,')")
        ' Should the read go round for good, emptying the print file after 20 s lets it end.
        Dim Stuck As Boolean = False
        Using Watch As New Threading.Timer(Sub()
                                               Stuck = True
                                               Test_DB.Exec(Hist, "DELETE FROM HIST_FILEDATA")
                                           End Sub, Nothing, 20000, Threading.Timeout.Infinite)
            F.DGV_Patient.ClearSelection()
            F.DGV_Patient.Rows(0).Selected = True
            Application.DoEvents()
        End Using
        Assert.False(Stuck)
        Assert.EndsWith(",1,N1,", Test_DB.Query(Hist, "SELECT DATA FROM HIST_FILEDATA WHERE SEQ = 2").Single)
    End Sub

    ' Job 4: with photos (and debug) on and the camera calibrated, the start logs the camera list in
    ' the data folder; a photo taken for the picked med is stored in HIST_PTL_PHOTO, Photo Search
    ' finds it again and a double-click on it (CellDoubleClick, which Mono raises) shows it.
    <Fact>
    Public Sub Photo_Is_Stored_And_Found_By_Search()
        Dim F = TestData.Start_With_Pack("INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT) VALUES ('PTL_PHOTO', '', 1), ('CAMERA_GUID', '@device:stand-in#camera0', 0), ('CAMERA_CALIBRATION', '10|10|200|100', 0);" &
                                         "INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, CONFIG_NO) VALUES ('DEBUG ACTIVE', 'True', 0, -1)")
        Assert.Contains("Capturing Camera List", File.ReadAllText(Path.Combine(Global.Common.SQL_Cls.DataDir, "Photo_Retention.log")))
        F.DGV_Med.Rows(0).Selected = True
        Application.DoEvents()
        Dim P = Zentaza.My.MyProject.Forms.Show_Photo
        Dim S = Zentaza.My.MyProject.Forms.Photo_Search
        Dim D = Zentaza.My.MyProject.Forms.Photo_Display
        Dim Found As String = "", Shown As New List(Of String)
        Dim Look As EventHandler = Sub()
                                       If Not D.Visible Then Return
                                       Shown.Add(D.Drug_Name.Text)
                                       D.Close()
                                   End Sub
        AddHandler D.VisibleChanged, Look
        Dim Driver As New Timer With {.Interval = 200}
        AddHandler Driver.Tick, Sub()
                                    If P.Visible AndAlso P.Validate_Btn.Visible Then P.Validate_Btn.PerformClick()
                                    If S.Visible And Found = "" Then
                                        S.PAtient_NAme.Text = "SMITH"
                                        S.Search_Btn.PerformClick()
                                        Found = String.Join(";", S.DGV_Patient.Rows.Cast(Of DataGridViewRow).Select(Function(R) R.Cells("DrugName").Value & "|" & R.Cells("MED_GUID").Value))
                                        GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(S.DGV_Patient, {New DataGridViewCellEventArgs(0, 0)})
                                        S.Close()
                                    End If
                                End Sub
        Driver.Start()
        Assert.True(F.Take_Photo_Btn.Visible And F.Take_Photo_Btn.Enabled, String.Join(";", TestData.Dialogs))
        F.Take_Photo_Btn.PerformClick()
        Assert.NotEqual("", Test_DB.Query(Main_Module.Common.History_DataBase, "SELECT PHOTO1 FROM HIST_PTL_PHOTO WHERE PACK_GUID = 'P1' AND MED_GUID = 'M1'").Single)
        Assert.Equal("1", F.DGV_Med.Rows(0).Cells(3).Tag)
        F.PhotoSearchToolStripMenuItem.PerformClick()
        Driver.Dispose()
        RemoveHandler D.VisibleChanged, Look
        Assert.Equal("ASPIRIN|('M1')", Found)
        Assert.Equal({"ASPIRIN"}, Shown)
    End Sub

    ' Job 9: a final pack photo searched by drug name is listed with its pack GUID, the key the viewer takes.
    <Fact>
    Public Sub Pack_Photo_Is_Found_By_Drug_Name()
        TestData.Start_With_Pack()
        Test_DB.Exec(Main_Module.Common.History_DataBase, "INSERT INTO HIST_PTL_PHOTO (CALL_TSTAMP, PACK_GUID, PACK_ID, MED_GUID, BOARD_SEQ, PHOTO1) VALUES ('" & TestData.Tstmp & "', 'P1', '4521', '', 99, 'X')")
        Dim S = Zentaza.My.MyProject.Forms.Photo_Search
        S.Show()
        S.ComboBox1.SelectedIndex = 1
        S.Drug_Name.Text = "ASPIRIN"
        S.Search_Btn.PerformClick()
        Dim Found = S.DGV_Patient.Rows.Cast(Of DataGridViewRow).Select(Function(R) CStr(R.Cells("PACK_GUID").Value)).ToList
        S.Close()
        Assert.Equal({"P1"}, Found)
    End Sub

    ' Job 8, config wait and auto log-off: the start loads the configuration behind Config_Wait (shown,
    ' progress, hidden); with auto log-off at 1 minute the 30th idle second opens Auto_Logoff, keeping on
    ' restarts the timer and the idle count, and activity on the window starts the idle count again.
    <Fact>
    Public Sub Config_Wait_At_Start_And_Auto_Logoff_After_Idle()
        Dim Wait = Zentaza.My.MyProject.Forms.Config_Wait
        Dim Seen As New List(Of Boolean)
        Dim Note As EventHandler = Sub() Seen.Add(Wait.Visible)
        AddHandler Wait.VisibleChanged, Note
        Dim F = TestData.Start_With_Pack("INSERT INTO CMN_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP) VALUES ('SECURITY AUTO_LOGOFF', '', 1, 'Y')")
        RemoveHandler Wait.VisibleChanged, Note
        Assert.Equal({True, False}, Seen.Take(2))
        Assert.Equal(99, Wait.Config_Progress.Value)

        Assert.True(Main_Module.Auto_Logoff_Timer.Enabled)
        Main_Module.Auto_Logoff_Timer.Stop()
        Dim Warn = Zentaza.My.MyProject.Forms.Auto_Logoff
        Dim Asked As Integer = 0
        Dim Keep_On As EventHandler = Sub()
                                          Asked += 1
                                          Warn.Cancel_Button.PerformClick()
                                      End Sub
        AddHandler Warn.Shown, Keep_On
        Try
            F.Clr_Button.PerformClick()
            For Tick = 1 To 29
                Main_Module.Auto_Logoff_Timer_Tick(Nothing, EventArgs.Empty)
            Next
            Assert.Equal(0, Asked)
            F.Clr_Button.PerformClick()
            Assert.Equal(0, Main_Module.Auto_Timer_Count)
            For Tick = 1 To 30
                Main_Module.Auto_Logoff_Timer_Tick(Nothing, EventArgs.Empty)
            Next
            Assert.Equal(1, Asked)
            Assert.True(Main_Module.Auto_Logoff_Timer.Enabled)
            ' Keeping on starts the idle count again, so the next second does not ask again.
            Assert.Equal(0, Main_Module.Auto_Timer_Count)
        Finally
            RemoveHandler Warn.Shown, Keep_On
            Main_Module.Auto_Logoff_Timer.Stop()
            Main_Module.Config.Common.Security_Auto_Logoff = 0
        End Try
    End Sub

    ' Job 8, error reporting: an error that leaves a handler of the window (picking a patient in a damaged
    ' history database) goes, as the message loop hands it on, to the program's UnhandledException handler,
    ' which sends an UNHANDLED_6.0 report through Thread_Unhandled to the Zentaza web service (the stand-in
    ' server). The window stays open.
    <Fact>
    Public Sub Unhandled_Error_Is_Reported_To_The_Server()
        Dim F = TestData.Start_With_Pack("INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, CONFIG_NO) VALUES ('COMM METHOD', 'WG1', 0, -1)")
        ' The program's application object: once made, its UnhandledException handler (My/ApplicationEvents.vb)
        ' takes the errors the window's message loop hands on (Mono wires it to Application.ThreadException).
        Dim App As New Zentaza.My.MyApplication
        Dim Root As String = Path.Combine(Global.Common.SQL_Cls.DataDir, "server")
        Dim Server As Process = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(Test_DB.Build_Dir(), "Servers_Standin.exe") & """ """ & Root & """ " & Server_Port & " " & (Server_Port + 1) & " " & (Server_Port + 2)) With {.UseShellExecute = False})
        Try
            TestData.Wait_For(Function()
                                  Try
                                      Using Probe As New Net.Sockets.TcpClient("127.0.0.1", Server_Port)
                                          Return True
                                      End Using
                                  Catch
                                      Return False
                                  End Try
                              End Function, 15)
            Test_DB.Exec(Main_Module.Common.History_DataBase, "ALTER TABLE VFA_PAGES RENAME TO VFA_PAGES_DAMAGED")
            F.DGV_Patient.ClearSelection()
            Dim Err As Exception = Record.Exception(Sub() F.DGV_Patient.Rows(0).Selected = True)
            Assert.NotNull(Err)
            Application.OnThreadException(Err)
            Dim Log As String = ""
            TestData.Wait_For(Function()
                                  If File.Exists(Path.Combine(Root, "received.log")) Then Log = File.ReadAllText(Path.Combine(Root, "received.log"))
                                  Return Log.Contains("UNHANDLED_6.0")
                              End Function, 10)
            Assert.Contains("UNHANDLED_6.0##", Log)
            Assert.Contains("{/}Visual Fill Board|SQL logic error", Log)
            Assert.Contains("Read_VFA_Pack_Data", Log)
            Assert.True(F.Visible)
        Finally
            Server.Kill()
        End Try
    End Sub
End Class
