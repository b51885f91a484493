Imports System.IO
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class Robot_Tests
    Const Tstmp As String = "2026-12-10 10:00:00.00"
    Shared Drop, Ack As String
    Shared Dialogs As New List(Of String)
    Shared WithEvents Closer As New Timer With {.Interval = 300}

    ' Message boxes are answered (closed) and their texts kept, so no test waits on one.
    Shared Sub Closer_Tick(sender As Object, e As EventArgs) Handles Closer.Tick
        For Each F As Form In Application.OpenForms.Cast(Of Form).Where(Function(W) W.GetType.Name.Contains("MessageBox")).ToList
            Dialogs.Add(CStr(F.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(F)))
            F.Close()
        Next
    End Sub

    ' A robot file appears whole in its folder (written aside, then moved in).
    Shared Sub Robot_Writes(File_Name As String, Text As String)
        File.WriteAllText(File_Name & ".part", Text)
        File.Move(File_Name & ".part", File_Name)
    End Sub

    ' A DataDir built through the code's own schema path, the robot folders set in the preferences
    ' (YUY_IN_LOC, YUY_ACK_LOC), one robot-bound patient with pack P1 (id 04521), and the program started.
    Shared Function Start(Optional Extra_Config As String = "") As Form1
        Dim Dir As String = Test_DB.New_DataDir("zentaza019_", Function(C) {C.History_DataBase, C.Stats_DataBase, C.Drug_DataBase})
        Drop = Path.Combine(Dir, "drop") : Ack = Path.Combine(Dir, "ack")
        Directory.CreateDirectory(Drop) : Directory.CreateDirectory(Ack)
        Dim Cmn As New Global.Common.SQL_Cls(Nothing)
        Exec(Cmn.Config_DataBase, "INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES ('YUY_IN_LOC', '" & Drop & "', -1, 'Y', -1);" &
             "INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES ('YUY_ACK_LOC', '" & Ack & "', -1, 'Y', -1);" & Extra_Config)
        Exec(Cmn.History_DataBase,
             "INSERT INTO HISTORY (NAME, DATERANGE, FILENAME, LABEL_TYPE, CALL_TSTMP, F_LINE, VERSION, BIRTHDATE, PAPERSIZE) VALUES ('SMITH, JOHN', '12/10 - 12/16', '1', 'STD', '" & Tstmp & "', 'F1,SMITH,JOHN,,1950-02-02,1 MAIN ST,,TOWN,ST,12345,,2026-12-10,7', '6.0', '1950-02-02', 'Letter');" &
             "INSERT INTO VFA_PAGES (FILENO, TSTAMP, PACK_GUID, PACK_ID, PAGENO, PACK_INFO, FILLED, MOT_TIME, PACK_DATES, TP_COLORS, TALVORIA) VALUES ('1', '" & Tstmp & "', 'P1', '04521', 1, '', 'N', 1, '12/10/2026', '', 'T');" &
             "INSERT INTO VFA_BLISTER (PACK_GUID, MED_GUID, DATA, BLISTER_DATE, BLISTER_HOA, BLISTER_INTAKE, HEADER_QTY, PACKED) VALUES ('P1', 'M1', '1|1$2|2', '12/10/2026|12/11/2026', '0800|0800', 'AM|AM', '', 'N');" &
             "INSERT INTO HIST_MEDS (GUID, RX_NO, DRUG_NAME, DRUG_FORM, DRUG_DESC, NDC_NO, INTAKE_CODE, INSTRUCT, CALL_TSTMP) VALUES ('M1', 'RX1', 'ASPIRIN', 'TAB', '81 MG', '12345678901', '1-0-0-0', 'ONE DAILY', '" & Tstmp & "')")
        Dialogs.Clear()
        Closer.Start()
        Dim F = Zentaza.My.MyProject.Forms.Form1
        If F.Visible Then
            F.DGV_Patient.ClearSelection()
            F.Dispose()
        End If
        F = Zentaza.My.MyProject.Forms.Form1
        F.Show()
        Application.DoEvents()
        Return F
    End Function

    ' Jobs 1 and 2: the robot-bound patient is listed; sending its pack writes the fill script in the
    ' robot folder (one "~" line per med and blister, fillers up to 28 cells) and marks the pack sent;
    ' the robot's acknowledgement marks it filled, is logged and removed.
    <Fact>
    Public Sub Pack_Is_Sent_And_Acknowledged()
        Dim F = Start()
        Assert.Equal(1, F.DGV_Patient.RowCount)
        Assert.Empty(Dialogs)
        F.DGV_Patient.Rows(0).Selected = True
        Application.DoEvents()
        Assert.Equal(1, F.DGV_Med.RowCount)
        F.Pack_filled.PerformClick()
        Dim Script = Directory.GetFiles(Drop, "Zentaza_04521_*.txt").Single
        Dim Lines = File.ReadAllLines(Script)
        Assert.Equal(2, Lines.Count(Function(L) L.Contains("~ASPIRIN~12345678901~")))
        Assert.Equal(28, Lines.Length)
        Assert.All(Lines, Sub(L) Assert.Contains("~0000000004521~", L))
        Assert.Equal("S", Test_DB.Query(Main_Module.Common.History_DataBase, "SELECT FILLED FROM VFA_PAGES WHERE PACK_GUID = 'P1'").Single)
        Assert.Equal({"Pack Sent To Robot !"}, Dialogs)

        Dim Ack_File = Path.Combine(Ack, "BLIENT_ACK_1.txt")
        Robot_Writes(Ack_File, "0000000004521" & vbTab & "77" & vbTab & "C")
        Main_Module.ReProcess_Acknowledgements()
        Assert.Equal("Y", Test_DB.Query(Main_Module.Common.History_DataBase, "SELECT FILLED FROM VFA_PAGES WHERE PACK_GUID = 'P1'").Single)
        Assert.Equal("Completed", Test_DB.Query(Main_Module.Common.History_DataBase, "SELECT STATUS FROM YUY_LOG WHERE YUY_PACK = '77'").Single)
        Assert.False(File.Exists(Ack_File))
        ' A patient whose pages are not found is grey, not filled (green).
        Exec(Main_Module.Common.History_DataBase, "DELETE FROM VFA_PAGES")
        Main_Module.Set_Patient_Color("1", "SMITH, JOHN", "STD", "1950-02-02", 0)
        Assert.Equal(Drawing.Color.LightGray, F.DGV_Patient.Rows(0).Cells(0).Style.BackColor)
    End Sub

    ' Picking the med shows its NDC and directions, also for an interval schedule whose start
    ' (Dec 20) falls after this print (Dec 10, 7 days).
    <Fact>
    Public Sub Schedule_Starting_After_The_Print_Is_Read()
        Dim F = Start()
        Exec(Main_Module.Common.History_DataBase, "UPDATE HIST_MEDS SET INTAKE_CODE = '1SPC07261220;0;0;0'")
        F.DGV_Patient.Rows(0).Selected = True
        Application.DoEvents()
        F.DGV_Med.Rows(0).Selected = True
        Application.DoEvents()
        Assert.Contains("NDC: 12345678901", F.Result.Text)
    End Sub

    ' Job 1: a pack whose page has no blister row is not sent: no script, the pack stays unsent.
    <Fact>
    Public Sub Pack_Without_Blisters_Is_Not_Sent()
        Dim F = Start()
        Exec(Main_Module.Common.History_DataBase, "DELETE FROM VFA_BLISTER")
        F.DGV_Patient.Rows(0).Selected = True
        Application.DoEvents()
        F.Pack_filled.PerformClick()
        Assert.Empty(Directory.GetFiles(Drop, "Zentaza_*.txt"))
        Assert.Equal("N", Test_DB.Query(Main_Module.Common.History_DataBase, "SELECT FILLED FROM VFA_PAGES WHERE PACK_GUID = 'P1'").Single)
    End Sub

    ' QC icons with khaki for one half: the pack's half-dose cell shows the khaki half cup, not the
    ' one-and-a-half one.
    <Fact>
    Public Sub Khaki_Half_Cell_Shows_The_Half_Icon()
        Using Named As New Named_Resources(GetType(Form1).Assembly)
            Dim F = Start("INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES ('VFA_COLOR_USE', 'QC', 0, 'Y', -1), ('VFA_QTY_COLOR', '0.5^^KHAKI', 1, 'Y', -1)")
            Exec(Main_Module.Common.History_DataBase, "UPDATE VFA_BLISTER SET DATA = '1|0.5$2|0.5'")
            F.DGV_Patient.Rows(0).Selected = True
            Application.DoEvents()
            F.DGV_Med.Rows(0).Selected = True
            Application.DoEvents()
            Assert.Contains("KhakiHalf", Named.Names)
            Assert.DoesNotContain("Khaki1Half", Named.Names)
        End Using
    End Sub

    Declare Function readlink Lib "libc" (Link As String, Buf As Byte(), Size As Integer) As Integer

    ' The file handles this process holds on the history database (/proc/self/fd).
    Shared Function Open_On_History() As Integer
        Dim Buf(4095) As Byte
        Return Directory.GetFiles("/proc/self/fd").Select(Function(Fd) Text.Encoding.UTF8.GetString(Buf, 0, Math.Max(0, readlink(Fd, Buf, Buf.Length)))).
            Count(Function(Target) Target.EndsWith(Main_Module.Common.History_DataBase & ".DB3"))
    End Function

    ' Job 1 on a history of another schema (no HIST_SOFTFILE_DETAIL): the print-detail read fails
    ' and leaves no handle on the history database open.
    <Fact>
    Public Sub Failed_Print_Detail_Read_Closes_The_History()
        Start()
        Exec(Main_Module.Common.History_DataBase, "DROP TABLE HIST_SOFTFILE_DETAIL")
        Dim Before = Open_On_History()
        Assert.ThrowsAny(Of Exception)(Sub() Main_Module.Read_V6_Printout_Detail("1", "STD", "SMITH, JOHN", "1950-02-02"))
        Assert.Equal(Before, Open_On_History())
    End Sub

    ' The session's robot count goes to this month's STATS2 row (one row a month): a delete that
    ' fails with its transaction rolled back adds no second row, an insert that fails keeps the row.
    <Fact>
    Public Sub Failed_Stats_Update_Keeps_One_Month_Row()
        Start()
        Main_Module.Update_Stats(2)
        Exec(Main_Module.Common.Stats_DataBase, "CREATE TRIGGER FAIL BEFORE DELETE ON STATS2 BEGIN SELECT RAISE(ROLLBACK, 'disk I/O error'); END")
        Main_Module.Update_Stats(3)
        Exec(Main_Module.Common.Stats_DataBase, "DROP TRIGGER FAIL; CREATE TRIGGER FAIL BEFORE INSERT ON STATS2 BEGIN SELECT RAISE(ABORT, 'disk I/O error'); END")
        Main_Module.Update_Stats(4)
        Assert.Equal({"2"}, Test_DB.Query(Main_Module.Common.Stats_DataBase, "SELECT AUTO FROM STATS2"))
    End Sub

    ' Job 5: the status log button of the selected pack opens View_Logs, listing that pack's
    ' YUY_LOG rows (here the robot's acknowledgement).
    <Fact>
    Public Sub Status_Log_Lists_The_Pack_Log()
        Dim F = Start()
        Robot_Writes(Path.Combine(Ack, "BLIENT_ACK_1.txt"), "0000000004521" & vbTab & "77" & vbTab & "C")
        Main_Module.ReProcess_Acknowledgements()
        F.DGV_Patient.Rows(0).Selected = True
        Application.DoEvents()
        Assert.True(F.Log_Status.Visible)
        Dim Logs = Zentaza.My.MyProject.Forms.View_Logs
        Dim Rows As New List(Of String)
        Dim Read As EventHandler = Sub()
                                       For Each R As DataGridViewRow In Logs.DataGridView2.Rows
                                           Rows.Add(R.Cells(2).Value & "|" & R.Cells(3).Value & "|" & R.Cells(4).Value)
                                       Next
                                       Logs.OK_Button.PerformClick()
                                   End Sub
        AddHandler Logs.Shown, Read
        F.Log_Status.PerformClick()
        RemoveHandler Logs.Shown, Read
        Assert.Equal({"04521|77|Completed"}, Rows)
    End Sub

    ' Job 6: loading the configuration shows Config_Wait with its progress, then hides it; after
    ' the idle time the log-off warning opens, and any activity restarts the count.
    <Fact>
    Public Sub Config_Wait_And_Auto_Logoff()
        Dim F = Start()
        Dim Wait = Zentaza.My.MyProject.Forms.Config_Wait
        Dim Seen As New List(Of Boolean)
        Dim Note As EventHandler = Sub() Seen.Add(Wait.Visible)
        AddHandler Wait.VisibleChanged, Note
        Main_Module.Reload_Config()
        RemoveHandler Wait.VisibleChanged, Note
        Assert.Equal({True, False}, Seen)
        Assert.InRange(Wait.Config_Progress.Value, 40, 99)

        Main_Module.Config.Common.Security_Auto_Logoff = 1
        Dim Warn = Zentaza.My.MyProject.Forms.Auto_Logoff
        Dim Asked As Integer = 0
        Dim Keep_On As EventHandler = Sub()
                                          Asked += 1
                                          Warn.Cancel_Button.PerformClick()
                                      End Sub
        AddHandler Warn.Shown, Keep_On
        For Tick = 1 To 29
            Main_Module.Auto_Logoff_Timer_Tick(Nothing, EventArgs.Empty)
        Next
        F.Refresh_Btn.PerformClick()
        Assert.Equal(0, Main_Module.Auto_Timer_Count)
        For Tick = 1 To 30
            Main_Module.Auto_Logoff_Timer_Tick(Nothing, EventArgs.Empty)
        Next
        RemoveHandler Warn.Shown, Keep_On
        Main_Module.Config.Common.Security_Auto_Logoff = 0
        Main_Module.Auto_Logoff_Timer.Stop()
        Assert.Equal(1, Asked)
    End Sub

    ' Job 3: the start asks the robot for its cassettes; a cassette list in the ack folder fills
    ' the inventory and the pack grid draws each med's cassette number, whether its meds are read
    ' from the history or from the label file; the next list replaces the inventory.
    <Fact>
    Public Sub Cassette_List_Loads_And_Is_Replaced()
        Dim F = Start()
        Assert.Equal("Request", File.ReadAllText(Directory.GetFiles(Drop, "CassetteReq_*.txt").Single).Trim)
        Robot_Writes(Path.Combine(Ack, "CassetteList_1.CSV"), "10" & vbTab & "12345678901" & vbTab & "ASPIRIN" & vbCrLf & "5" & vbTab & "22345678901" & vbTab & "TYLENOL")
        Main_Module.ReProcess_Inventory()
        Assert.Equal("2", Test_DB.Query(Main_Module.Common.Config_DataBase, "SELECT COUNT(*) FROM CMN_CONFIG WHERE ITEM = 'TALVORIA INVENTORY'").Single)
        For Each From_File In {False, True}
            If From_File Then Exec(Main_Module.Common.History_DataBase, "DELETE FROM HIST_MEDS; INSERT INTO HIST_FILEDATA_ROOT (FILE_SEQ, FILENAME) VALUES (1, '1');" &
                "INSERT INTO HIST_FILEDATA (SEQ, FILE_SEQ, DATA) VALUES (1, 1, 'F1,SMITH,JOHN,,1950-02-02,1 MAIN ST,,TOWN,ST,12345,,2026-12-10,7');" &
                "INSERT INTO HIST_FILEDATA (SEQ, FILE_SEQ, DATA) VALUES (2, 1, 'M" & F.DGV_Med.Rows(0).Cells("MLine").Value & "')")
            F.DGV_Patient.ClearSelection()
            F.DGV_Patient.Rows(0).Selected = True
            Application.DoEvents()
            Assert.Equal("10", F.DGV_Med.Rows(0).Cells("Cassette").Value)
            Dim Cell = F.DGV_Med.GetCellDisplayRectangle(F.Cassette.Index, 0, False)
            Dim Shot As New Drawing.Bitmap(F.DGV_Med.Width, F.DGV_Med.Height)
            F.DGV_Med.DrawToBitmap(Shot, New Drawing.Rectangle(0, 0, Shot.Width, Shot.Height))
            Assert.Contains(0.0!, Enumerable.Range(Cell.Left + 2, Cell.Width - 4).Select(Function(X) Shot.GetPixel(X, Cell.Top + Cell.Height \ 2).GetBrightness))
        Next
        Robot_Writes(Path.Combine(Ack, "CassetteList_2.CSV"), "7" & vbTab & "32345678901" & vbTab & "IBUPROFEN")
        Main_Module.ReProcess_Inventory()
        Assert.Equal("323456789|IBUPROFEN", Test_DB.Query(Main_Module.Common.Config_DataBase, "SELECT GROUP_CONCAT(VALUECHAR) FROM CMN_CONFIG WHERE ITEM = 'TALVORIA INVENTORY'").Single)
    End Sub
    ' Job 4: the preferences save the robot folders and the filled-pack display where the program
    ' reads them back.
    <Fact>
    Public Sub Preferences_Are_Saved()
        Start()
        Dim P = Zentaza.My.MyProject.Forms.Preferences
        P.Show()
        P.LocationBox.Text = Ack
        P.AckBox.Text = Drop
        P.ComboBox1.SelectedIndex = 3
        P.Save_Config()
        Dim Cfg As Global.Common.Non_SQL.Common_Config_Struc
        Main_Module.Common.Exec_Load_Common_Config(Cfg, -1)
        Assert.Equal(Ack, Cfg.Yuy_In_Loc)
        Assert.Equal(Drop, Cfg.Yuy_Ack_Loc)
        Assert.Equal(3, Cfg.PTL_Filled)
    End Sub

    ' A save whose last insert fails (here a constraint) keeps the stored folders.
    <Fact>
    Public Sub Failed_Preferences_Save_Keeps_The_Folders()
        Start()
        Exec(Main_Module.Common.Config_DataBase, "CREATE TRIGGER FAIL BEFORE INSERT ON LCL_CONFIG WHEN NEW.ITEM = 'YUY_ACK_LOC' BEGIN SELECT RAISE(ABORT, 'constraint failed'); END")
        Dim P = Zentaza.My.MyProject.Forms.Preferences
        P.Show()
        P.LocationBox.Text = Ack
        Assert.ThrowsAny(Of Exception)(Sub() P.Save_Config())
        P.Close()
        Assert.Equal({Drop, Ack}, Test_DB.Query(Main_Module.Common.Config_DataBase, "SELECT VALUECHAR FROM LCL_CONFIG WHERE ITEM IN ('YUY_IN_LOC', 'YUY_ACK_LOC') ORDER BY ITEM DESC"))
    End Sub
End Class
