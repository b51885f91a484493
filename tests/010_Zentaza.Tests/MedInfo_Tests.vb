Imports Xunit

Public Class MedInfo_Tests
    Implements IClassFixture(Of Server_Fixture)

    ' Set before any test method is compiled: the runtime may build Medinfo_Module (and the server
    ' addresses) as soon as a method that uses it is compiled.
    Public Sub New()
        Environment.SetEnvironmentVariable("ZENTAZA_SERVER", "http://127.0.0.1:" & TestData.Server_Port.ToString)
    End Sub

    ' RxNav's product line for one 11-digit NDC (tablet, schedule II, round white "LILLY").
    Private Const RxNav_Drug As String = "00002014101" & vbTab & "1049621" & vbTab & "Oxycodone 5 MG Oral Tablet" & vbTab & "SCD" & vbTab & "CII" & vbTab & "Oral Tablet" & vbTab & "C48325" & vbTab & "C48348" & vbTab & "LILLY" & vbTab & "Eli Lilly"

    ' An NDC typed and looked up shows its fields, custom fields, manual changes and active state.
    <Fact>
    Public Sub Lookup_Of_An_NDC_Fills_The_Form()
        TestData.Start()
        TestData.Add_NDC("12345678901", "ASPIRIN", "81 MG WHITE ROUND", "SHELF 4")
        Test_DB.Exec(Medinfo_Module.Common.Drug_DataBase, "UPDATE NDC SET MANUAL_STATUS = 'NI'")
        TestData.Form.NDC_Code.Text = "12345678901"
        TestData.Form.Lookup_NDC.PerformClick()
        Assert.Equal("ASPIRIN", TestData.Form.Drug_Name.Text)
        Assert.Equal("81 MG WHITE ROUND", TestData.Form.Drug_Desc.Text)
        Assert.Equal("BRAND", TestData.Form.Drug_Brand.Text)
        Assert.Equal("SHELF 4", TestData.Form.Custom1.Text)
        Assert.Equal("NI", TestData.Form.Man_Status.Text)
        Assert.StartsWith("2", TestData.Form.CSA_Schedules.Text)
        Assert.Equal("Active", TestData.Form.Active_Text.Text)
    End Sub

    ' A new drug is saved as a manual entry, stamps the drug configuration change, and a
    ' lookup finds it again.
    <Fact>
    Public Sub New_Drug_Is_Saved_And_Found_Again()
        TestData.Start()
        TestData.Form.NDC_Code.Text = "55555555501"
        TestData.Form.NewMEd_Btn.PerformClick()
        TestData.Form.Drug_Name.Text = "NEWDRUG"
        TestData.Form.Drug_Desc.Text = "BLUE OVAL"
        Using Boxes = TestData.Answer_Boxes()
            TestData.Form.OK_Button.PerformClick()
        End Using
        Assert.Equal({"Update Successfull !"}, TestData.Boxes)
        Assert.Equal("", TestData.Form.NDC_Code.Text)
        Assert.Contains("55555555501|NEWDRUG|BLUE OVAL|M|T", Test_DB.Query(Medinfo_Module.Common.Drug_DataBase, "SELECT NDC_NO, DRUG_NAME, DRUG_DESC, SOURCE, ACTIVE FROM NDC"))
        Assert.Contains("D", Test_DB.Query("CFGUPDT", "SELECT COMPONENT FROM CONFIG_UPDT"))

        TestData.Form.NDC_Code.Text = "55555555501"
        TestData.Form.Lookup_NDC.PerformClick()
        Assert.Equal("NEWDRUG", TestData.Form.Drug_Name.Text)
    End Sub

    ' Setting an NDC inactive stores it and locks its fields.
    <Fact>
    Public Sub Inactive_NDC_Is_Stored_And_Locked()
        TestData.Start()
        TestData.Add_NDC("12345678901", "ASPIRIN", "81 MG WHITE ROUND")
        TestData.Form.NDC_Code.Text = "12345678901"
        TestData.Form.Lookup_NDC.PerformClick()
        TestData.Form.Active_Inactive.PerformClick()
        Assert.Equal("Inactive", TestData.Form.Active_Text.Text)
        Assert.False(TestData.Form.Drug_Desc.Enabled)
        Assert.False(TestData.Form.OK_Button.Enabled)
        Assert.Equal({"F"}, Test_DB.Query(Medinfo_Module.Common.Drug_DataBase, "SELECT ACTIVE FROM NDC WHERE NDC_NO = '12345678901'"))
    End Sub

    ' An NDC found nowhere locally is fetched from RxNav (name, form, schedule, description
    ' from shape, colour and imprint, labeler), stored with its 9-digit family copy and shown.
    <Fact>
    Public Sub Unknown_NDC_Is_Fetched_From_RxNav()
        TestData.Start()
        TestData.RxNav_Products(RxNav_Drug)
        TestData.Form.NDC_Code.Text = "00002014101"
        TestData.Form.Lookup_NDC.PerformClick()
        Assert.Equal("Round, White Txt: LILLY", TestData.Form.Drug_Desc.Text)
        Assert.StartsWith("2", TestData.Form.CSA_Schedules.Text)
        Dim Rows = Test_DB.Query(Medinfo_Module.Common.Drug_DataBase, "SELECT NDC_NO, DRUG_FORM, CSA_SCHEDULE, SOURCE FROM NDC ORDER BY NDC_NO")
        Assert.Equal({"000020141|TAB|2|F", "00002014101|TAB|2|F"}, Rows)
        Assert.Contains("Oxycodone", TestData.Form.Drug_Name.Text, StringComparison.OrdinalIgnoreCase)
    End Sub

    ' An NDC that RxNav does not know either is reported ("No Medication matches your criteria")
    ' and nothing is stored.
    <Fact>
    Public Sub NDC_Unknown_To_RxNav_Is_Reported()
        TestData.Start()
        TestData.RxNav_Products()
        Using Boxes = TestData.Answer_Boxes()
            TestData.Form.NDC_Code.Text = "99999999999"
            TestData.Form.Lookup_NDC.PerformClick()
        End Using
        Assert.Equal({"No Medication matches your criteria"}, TestData.Boxes)
        Assert.Equal("", TestData.Form.Drug_Name.Text)
        Assert.Empty(Test_DB.Query(Medinfo_Module.Common.Drug_DataBase, "SELECT NDC_NO FROM NDC"))
    End Sub
    ' A webcam picture (the stand-in camera's frame) becomes the NDC's pill photo, stored in
    ' PILL_PHOTOS and flagged "P" in the NDC's manual status.
    <Fact>
    Public Sub Webcam_Picture_Is_Stored_As_Pill_Photo()
        TestData.Start()
        TestData.Add_NDC("12345678901", "ASPIRIN", "81 MG WHITE ROUND")
        TestData.Form.NDC_Code.Text = "12345678901"
        TestData.Form.Lookup_NDC.PerformClick()
        Dim Cam = Global.Zentaza.My.MyProject.Forms.WebCam
        Cam.Show()
        Cam.Take_Picture.PerformClick()
        Assert.NotNull(Cam.PictureBox1.Image)
        Cam.Save_Photo_Btn.PerformClick()
        Assert.NotNull(TestData.Form.Pill_Photo.Image)
        Assert.Equal(1, Test_DB.Query(Medinfo_Module.Common.Pill_Photo_DataBase, "SELECT COUNT(*) FROM PILL_PHOTOS").Count)
        Assert.Contains("P", Test_DB.Query(Medinfo_Module.Common.Drug_DataBase, "SELECT MANUAL_STATUS FROM NDC WHERE NDC_NO = '12345678901'")(0))
    End Sub

    ' The batch/expiry report of the chosen patients is written as the DISPMANUAL job file.
    <Fact>
    Public Sub Batch_Expiry_Report_Writes_The_Manual_Job_File()
        TestData.Start()
        Dim Tstmp As String = Format(Today.AddDays(-3), "yyyy-MM-dd HH:mm:ss")
        Test_DB.Exec(Medinfo_Module.Common.History_DataBase, "INSERT INTO HISTORY (NAME, DATERANGE, FILENAME, LABEL_TYPE, CALL_TSTMP, F_LINE, FACILITY) VALUES ('SMITH, JOHN', 'D1', 'F1.PDF', 'STD', '" & Tstmp & "', 'F1,SMITH,JOHN,,1950-02-02', 'FAC1');" &
            "INSERT INTO HIST_MEDS (CALL_TSTMP, RX_NO, BATCH, EXPIRY, DRUG_MFG, DRUG_NAME, NDC_NO, DRUG_DESC, GUID) VALUES ('" & Tstmp & "', 'RX1', 'B123', '12/2027', 'MFG', 'ASPIRIN', '12345678901', 'WHITE', 'G1')")
        Dim Dlg = Global.Zentaza.My.MyProject.Forms.PrintAll_Dialog
        Dlg.Show()
        Dlg.SelectAll_Btn.PerformClick()
        Dlg.OK_Button.PerformClick()
        Dim Lines = Medinfo_Module.Cmn_NonSQL.AES_Decrypt(IO.File.ReadAllText(Global.Common.SQL_Cls.DataDir & Global.Common.Non_SQL.DispManual)).Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
        Assert.Equal("T BTCHEXP", Lines(0))
        Assert.StartsWith("F|JOHN|SMITH|", Lines(1))
        Assert.Equal("D|RX1|B123|12/2027|MFG|STD|D1|ASPIRIN|12345678901|WHITE", Lines(2))
    End Sub

    ' A scanned GS1 bottle code (GTIN, batch, expiry, serial) fills batch and expiry.
    <Fact>
    Public Sub Bottle_Scan_Fills_Batch_And_Expiry()
        TestData.Start()
        TestData.Add_NDC("12345678901", "ASPIRIN", "81 MG WHITE ROUND")
        TestData.Form.NDC_Code.Text = "12345678901"
        TestData.Form.Lookup_NDC.PerformClick()
        Dim Scan = Global.Zentaza.My.MyProject.Forms.QR_Scan
        Dim Type_Code As EventHandler = Sub()
                                            Scan.Pill_Bottle.Text = "0100312345678906" & "10LOT42" & "17271231" & "21SN9"
                                            Scan.OK_Button.PerformClick()
                                        End Sub
        AddHandler Scan.Shown, Type_Code
        TestData.Form.Button_scan.PerformClick()
        RemoveHandler Scan.Shown, Type_Code
        Assert.Equal("LOT42", TestData.Form.Drug_Batch.Text)
        Assert.Equal("12/31/2027", TestData.Form.Drug_Expiry.Text)
    End Sub
    ' A bottle expiry with day 00 (the month's last day) and a year past 2029 keeps its date.
    <Fact>
    Public Sub Bottle_Scan_Reads_A_Day_00_Expiry()
        TestData.Start()
        TestData.Add_NDC("12345678901", "ASPIRIN", "81 MG WHITE ROUND")
        TestData.Form.NDC_Code.Text = "12345678901"
        TestData.Form.Lookup_NDC.PerformClick()
        Using Scan = TestData.On_Form(Of QR_Scan)(Sub(Dlg)
                                                     Dlg.Pill_Bottle.Text = "0100312345678906" & "17310500" & "10LOT42"
                                                     Dlg.OK_Button.PerformClick()
                                                 End Sub)
            TestData.Form.Button_scan.PerformClick()
        End Using
        Assert.Equal("05/31/2031", TestData.Form.Drug_Expiry.Text)
    End Sub
    ' A pill photo is sent to the Zentaza web service as a PILL_PHOTO task carrying the NDC
    ' and the picture's hex text.
    <Fact>
    Public Sub Pill_Photo_Is_Sent_To_The_Web_Service()
        TestData.New_DataDir()
        Test_DB.Exec(Medinfo_Module.Common.Config_DataBase, "INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, CONFIG_NO) VALUES ('COMM METHOD', 'WG1', 0, -1)")
        TestData.Start(False)
        TestData.RxNav_Products()
        Dim Thr As New Thread_Pill_Photo
        Thr.Send_Photo_in_Thread("12345678901", "FFD8FFE0")
        For i As Integer = 1 To 40
            If TestData.Posted.Count > 0 Then Exit For
            Threading.Thread.Sleep(250)
        Next
        Assert.StartsWith("PILL_PHOTO##12345678901|FFD8FFE0##", TestData.Posted.Single)
    End Sub
    ' The unhandled-error window writes UNHANDLED.TXT and reports the error to the web
    ' service as an UNHANDLED_6.0 task.
    <Fact>
    Public Sub Unhandled_Error_Is_Filed_And_Sent()
        TestData.New_DataDir()
        Test_DB.Exec(Medinfo_Module.Common.Config_DataBase, "INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, CONFIG_NO) VALUES ('COMM METHOD', 'WG1', 0, -1)")
        TestData.Start(False)
        TestData.RxNav_Products()
        Dim Win = Global.Zentaza.My.MyProject.Forms.Unhandled
        Win.Ex = New InvalidOperationException("Test failure")
        Win.Show()
        For i As Integer = 1 To 80
            Application.DoEvents()
            If TestData.Posted.Count > 0 Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Win.Close()
        Assert.True(IO.File.Exists(IO.Path.Combine(Global.Common.SQL_Cls.DataDir, "UNHANDLED.TXT")))
        Dim Text As String = TestData.Posted.Single
        Assert.StartsWith("UNHANDLED_6.0##", Text)
        Assert.Contains("Test failure", Text)
    End Sub
    ' RxNav changes: RxNav's values for a loaded NDC are shown beside the stored ones, and only
    ' the ones applied (here the name) are copied into the fields.
    <Fact>
    Public Sub RxNav_Changes_Apply_Chosen_Values()
        TestData.Start()
        TestData.Add_NDC("00002014101", "OLD NAME", "OLD DESC")
        TestData.RxNav_Products(RxNav_Drug)
        TestData.Form.NDC_Code.Text = "00002014101"
        TestData.Form.Lookup_NDC.PerformClick()
        Dim Shown_Desc As String = ""
        Using Choose = TestData.On_Form(Of RxNav_Changes)(Sub(Chg)
                                                              Shown_Desc = Chg.New_Drug_Desc.Text
                                                              Chg.Apply_Name.PerformClick()
                                                              Chg.OK_Button.PerformClick()
                                                          End Sub)
            TestData.Form.RxNavChangesToolStripMenuItem.PerformClick()
        End Using
        Assert.Equal("Round, White Txt: LILLY", Shown_Desc)
        Assert.Contains("Oxycodone", TestData.Form.Drug_Name.Text, StringComparison.OrdinalIgnoreCase)
        Assert.Equal("OLD DESC", TestData.Form.Drug_Desc.Text)
        Assert.Equal(ToolStripItemPlacement.Main, TestData.Form.RxNavChangesToolStripMenuItem.Placement)   ' inside the window
    End Sub
    ' The search dialog's name and schedule criteria list the matching NDCs to choose from.
    <Fact>
    Public Sub Search_Dialog_Lists_Matching_NDCs()
        TestData.Start()
        TestData.Add_NDC("12345678901", "ASPIRIN", "81 MG WHITE ROUND")
        TestData.Add_NDC("22345678901", "TYLENOL", "325 MG")
        Using Fill = TestData.On_Form(Of Search_Dlg)(Sub(Dlg)
                                                        Dlg.Drug_Name.Text = "asp"
                                                        Dlg.CSA_Level.SelectedIndex = 3
                                                        Dlg.OK_Button.PerformClick()
                                                    End Sub)
            TestData.Form.SearchToolStripMenuItem.PerformClick()
        End Using
        Assert.True(TestData.Form.Choose_Button.Visible)
        Assert.Equal(ToolStripItemPlacement.Main, TestData.Form.SearchToolStripMenuItem.Placement)   ' inside the window
        Dim Combo = DirectCast(TestData.Form.Controls("Med_Combo"), ComboBox)
        Assert.Equal({"12345678901-ASPIRIN-81 MG WHITE ROUND"}, Combo.Items.Cast(Of Object).Select(Function(I) I.ToString).ToArray)
    End Sub
    ' Master Drug Refresh starts the drug and the pill photo updaters (the built programs); each loads and stays up
    ' (they ended at once when their path kept "\") and is ended here. Their server address goes nowhere.
    <Fact>
    Public Sub Master_Drug_Refresh_Starts_The_Updaters()
        TestData.Start()
        Dim Own_Dir As String = Global.Common.SQL_Cls.ProgramDir
        Global.Common.SQL_Cls.ProgramDir = Test_DB.Build_Dir()
        Environment.SetEnvironmentVariable("ZENTAZA_SERVER", "http://127.0.0.1:9")
        TestData.Form.DrugDatabaseToolStripMenuItem1.PerformClick()
        TestData.Form.PillPhotosDatabaseToolStripMenuItem.PerformClick()
        Global.Common.SQL_Cls.ProgramDir = Own_Dir
        Threading.Thread.Sleep(5000)
        Dim Children = {"Master_Drug_Updater.exe", "Pill_Photos_Updater.exe"}.Select(Function(Name) TestData.Running_Child(Name)).ToList
        Children.Where(Function(P) P > 0).ToList.ForEach(Sub(P) Process.GetProcessById(P).Kill())
        Assert.DoesNotContain(0, Children)
    End Sub
    ' Sending the stored errors with an unset (default) configuration reloads the configuration
    ' instead of taking the empty one in its place.
    <Fact>
    Public Sub Error_Send_With_Unset_Config_Reloads_It()
        TestData.Start()
        Medinfo_Module.Common.Validate_SQlite_Database(Medinfo_Module.Common.Error_DataBase)
        Dim Unset As Global.Common.Non_SQL.Common_Config_Struc = Nothing
        Call New Thread_Error().Send_Error_Messages(Unset)
        Assert.NotNull(Medinfo_Module.Config.Common.Pharm_Info)
    End Sub
End Class
