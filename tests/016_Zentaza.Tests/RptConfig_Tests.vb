Imports System.IO
Imports Xunit

Public Class RptConfig_Tests

    Private Shared Function Reporting(ByVal Item As String) As List(Of String)
        Return Test_DB.Query(Main_Module.Common.Config_DataBase, "SELECT ITEM, VALUECHAR, CONFIG_NO FROM REPORTING WHERE ITEM = '" & Item & "'")
    End Function

    ' Jobs 1 and 4: a setting changed in Form1 is saved to REPORTING by Save and loads back.
    <Fact>
    Public Sub Changed_Setting_Is_Saved_And_Loads_Back()
        TestData.Start()
        Assert.Equal("MAIN CONFIG", Form1.Config_List.Text)
        Form1.MAR_Patient_Photo.Checked = Not Form1.MAR_Patient_Photo.Checked
        Dim Wanted As String = Form1.MAR_Patient_Photo.Checked.ToString
        Assert.True(Form1.Save_Btn.Enabled)
        Form1.Save_Btn.PerformClick()
        Assert.Equal({"PHOTO MAR|" & Wanted & "|0"}, Reporting("PHOTO MAR"))
        Assert.Equal(1, Test_DB.Query(Main_Module.Common.History_DataBase, "SELECT CONFIG_NAME FROM CFG_LOG").Count)
        Form1.MAR_Patient_Photo.Checked = Not Form1.MAR_Patient_Photo.Checked
        Main_Module.Load_Config(0)
        Assert.Equal(Wanted, Form1.MAR_Patient_Photo.Checked.ToString)
    End Sub

    ' Jobs 1 and 4: the MOR non-blister group title is saved from its own field.
    <Fact>
    Public Sub MOR_Group_Title_Is_Saved()
        TestData.Start()
        Form1.MOR_NB_Group_Title.Text = "Loose meds"
        Form1.Save_Btn.PerformClick()
        Assert.Equal({"MOR NB TITLE|Loose meds|0"}, Reporting("MOR NB TITLE"))
    End Sub

    ' Job 5: Cancel with a pending change asks; No leaves REPORTING as it was and closes.
    <Fact>
    Public Sub Cancel_Answered_No_Leaves_Reporting_Unchanged()
        TestData.Start()
        Dim Before = Test_DB.Query(Main_Module.Common.Config_DataBase, "SELECT ITEM, VALUECHAR FROM REPORTING ORDER BY ITEM")
        Form1.MAR_Patient_Photo.Checked = Not Form1.MAR_Patient_Photo.Checked
        TestData.On_Modal(Sub(F) F.DialogResult = DialogResult.No)
        Form1.Cancel_Button.PerformClick()
        Assert.False(Form1.Visible)
        Assert.Equal(Before, Test_DB.Query(Main_Module.Common.Config_DataBase, "SELECT ITEM, VALUECHAR FROM REPORTING ORDER BY ITEM"))
    End Sub

    ' Job 2: two RxList fields are chosen; a double-click on the second row opens the field-change
    ' dialog, which changes that row's field only.
    <Fact>
    Public Sub Field_Change_Dialog_Changes_The_Row_Field()
        TestData.Start()
        Dim Grid = Form1.RxList_In_Fields
        For Each Avail In {3, 5}
            Form1.RxList_Avail_Fields.ClearSelection()
            Form1.RxList_Avail_Fields.Rows(Avail).Selected = True
            TestData.Raise(Form1.selectbtn, "OnClick", EventArgs.Empty)
        Next
        Assert.Equal(2, Grid.Rows.Count)
        Grid.Rows(1).Selected = True
        ' The double-click's second press on the current cell begins no edit that would put the old
        ' width back (Mono begins one there whatever the EditMode).
        Grid.CurrentCell = Grid.Rows(1).Cells(2)
        Assert.False(Grid.BeginEdit(False))
        Dim Name As String = Grid.Rows(1).Cells(1).Value
        TestData.On_Modal(Sub(F)
                              Assert.Equal(Name, DirectCast(F, Zentaza.RxList_Field_Change).Field_Name.Text)
                              DirectCast(F, Zentaza.RxList_Field_Change).Field_Width.Value = 77
                              DirectCast(F, Zentaza.RxList_Field_Change).OK_Button.PerformClick()
                          End Sub)
        TestData.Raise(Grid, "OnCellDoubleClick", New DataGridViewCellEventArgs(1, 1))
        Assert.Equal(Name, Grid.Rows(1).Cells(1).Value)
        Assert.Equal({50, 77}, {CInt(Grid.Rows(0).Cells(2).Value), CInt(Grid.Rows(1).Cells(2).Value)})
        Assert.True(Form1.Save_Btn.Enabled)
    End Sub

    ' Job 7: a preview saves the pending change, hands CFGPREVIEW<id>.TXT to the printing program
    ' (stubs/DispBatch), waits for its PREVIEW_ON<id>.TXT to come and go, then puts the view
    ' settings back; a Save after it saves that change no second time.
    <Fact>
    Public Sub Preview_Goes_To_The_Printing_Program_And_Restores_View_Settings()
        TestData.Start("INSERT INTO REPORTING (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES ('PROFILE AUTOMATIC','True',0,'N',0)")
        Assert.True(Form1.Profile_Automatic.Checked)
        Form1.MAR_Patient_Photo.Checked = Not Form1.MAR_Patient_Photo.Checked
        Dim Printer = Process.Start(New ProcessStartInfo(Path.Combine(Test_DB.Build_Dir, "DispBatch.exe"), Global.Common.SQL_Cls.DataDir) With {.UseShellExecute = False})
        Try
            TestData.Raise(Form1.MAR_Preview, "OnClick", EventArgs.Empty)
            Assert.False(Form1.MAR_Preview.Enabled)
            Assert.Equal({"PROFILE AUTOMATIC|False|0"}, Reporting("PROFILE AUTOMATIC"))
            Dim Limit = Now.AddSeconds(30)
            Do Until Form1.MAR_Preview.Enabled Or Now > Limit
                Application.DoEvents()
                Threading.Thread.Sleep(50)
            Loop
        Finally
            Printer.Kill()
        End Try
        Assert.True(Form1.MAR_Preview.Enabled)
        Assert.False(Zentaza.My.MyProject.Forms.Generate_Preview.Visible)
        Assert.Contains("=== ", File.ReadAllText(Path.Combine(Global.Common.SQL_Cls.DataDir, "DISPBATCH_PRINTED.LOG")))
        Assert.Equal({"PROFILE AUTOMATIC|True|0"}, Reporting("PROFILE AUTOMATIC"))
        Assert.Equal({"PHOTO MAR|" & Form1.MAR_Patient_Photo.Checked.ToString & "|0"}, Reporting("PHOTO MAR"))
        Assert.Equal(1, Test_DB.Query(Main_Module.Common.Config_DataBase, "SELECT ITEM FROM PREVIEW").Count)
        Form1.Save_Btn.PerformClick()
        Assert.Equal({"PHOTO MAR|" & Form1.MAR_Patient_Photo.Checked.ToString & "|0"}, Reporting("PHOTO MAR"))
        Assert.Equal(1, Test_DB.Query(Main_Module.Common.History_DataBase, "SELECT CONFIG_NAME FROM CFG_LOG").Count)
    End Sub

    ' Job 6: switching to another configuration with a change pending asks; Yes saves it under
    ' the old one, then the other configuration's settings are loaded.
    <Fact>
    Public Sub Change_Of_Configuration_Saves_Then_Loads_The_Other()
        TestData.Start("INSERT INTO CFG_MGR (CONFIG_NO, NAME, DFLT_CFG) VALUES (1,'SECOND','N')",
                       "INSERT INTO REPORTING (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES ('PROFILE AUTOMATIC','True',0,'N',1)")
        Assert.False(Form1.Profile_Automatic.Checked)
        Form1.MAR_Patient_Photo.Checked = True
        TestData.On_Modal(Sub(F) F.DialogResult = DialogResult.Yes)
        Form1.Config_List.SelectedItem = "SECOND"
        Assert.Equal(1, Main_Module.Curr_Cfg_No)
        Assert.True(Form1.Profile_Automatic.Checked)
        Assert.False(Form1.MAR_Patient_Photo.Checked)
        Assert.Equal({"PHOTO MAR|True|0"}, Reporting("PHOTO MAR"))
    End Sub

    ' Job 3: a header image picked in the file dialog is stored in DISPIMG IMAGES and named in its
    ' field; a file over 1,000,000 bytes is refused, and it and a cancelled dialog leave the field as it was.
    <Fact>
    Public Sub Header_Image_Is_Stored_And_Oversized_One_Refused()
        TestData.Start()
        Dim Small As String = Path.Combine(Global.Common.SQL_Cls.DataDir, "logo.png")
        Dim Big As String = Path.Combine(Global.Common.SQL_Cls.DataDir, "big.png")
        Zentaza.My.Resources.Resources.info.Save(Small)
        File.WriteAllBytes(Big, New Byte(1000000) {})
        ' Mono's file window otherwise opens on the folder it last used (or the Desktop), which may not exist.
        Form1.OpenFileDialog1.InitialDirectory = Global.Common.SQL_Cls.DataDir
        For Each Picked In {Small, Big}
            TestData.On_Modal(Sub(F) TestData.Pick_File(Form1.OpenFileDialog1, Picked), "DialogForm")
            If Picked = Big Then TestData.On_Modal(Sub(F) F.DialogResult = DialogResult.OK, "MessageBoxForm")
            TestData.Raise(Form1.MAr_Top_Image_Choose, "OnClick", EventArgs.Empty)
            Assert.Equal(Small, Form1.MAR_Top_Image.Text)
        Next
        TestData.On_Modal(Sub(F) F.DialogResult = DialogResult.Cancel, "DialogForm")
        TestData.Raise(Form1.MAr_Top_Image_Choose, "OnClick", EventArgs.Empty)
        Assert.Equal(Small, Form1.MAR_Top_Image.Text)
        Assert.Equal({Small}, Test_DB.Query(Main_Module.Common.Image_DataBase, "SELECT FILENAME FROM IMAGES"))
        Assert.True(Form1.Save_Btn.Enabled)
    End Sub

    ' Job 2: a right click on a header line opens the field menu; its item appends the %TOKEN% to
    ' that line.
    <Fact>
    Public Sub Field_Menu_Appends_Token_To_The_Clicked_Line()
        TestData.Start("INSERT INTO REPORTING (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES ('MAR TOP1 1','Name: ',0,'N',0)")
        TestData.Raise(Form1.MAR_Top_Text, "OnCellMouseDown", New DataGridViewCellMouseEventArgs(0, 0, 1, 1, New MouseEventArgs(MouseButtons.Right, 1, 1, 1, 0)))
        Assert.True(Form1.ContextMenu_MetaData.Visible)
        Form1.FIRSTNAMEToolStripMenuItem.PerformClick()
        Form1.ContextMenu_MetaData.Close()
        Assert.Equal("Name: %FIRSTNAME%", Form1.MAR_Top_Text.Rows(0).Cells(0).Value)
        Form1.Save_Btn.PerformClick()
        Assert.Equal({"MAR TOP1 1|Name: %FIRSTNAME%|0"}, Reporting("MAR TOP1 1"))
    End Sub

    ' Job 2: a font chosen in the font window is kept as "Name##Size##Style" and saved; cancelling
    ' the font window later keeps it.
    <Fact>
    Public Sub Chosen_Font_Is_Saved()
        TestData.Start()
        TestData.On_Modal(Sub(F) TestData.Pick_Font_Size(Form1.FontDialog1, "12"))
        TestData.Raise(Form1.QOH_BOT_FONT, "OnClick", EventArgs.Empty)
        Assert.EndsWith("##12##0", Main_Module.Config.Rpt.QOH_Bot_Font)
        Assert.Contains("Size: 12", Form1.QOH_BOT_TEXT.Columns(0).HeaderText)
        Form1.Save_Btn.PerformClick()
        Assert.Equal({"QOH FONT BOT|" & Main_Module.Config.Rpt.QOH_Bot_Font & "|0"}, Reporting("QOH FONT BOT"))
        TestData.On_Modal(Sub(F) F.DialogResult = DialogResult.Cancel)
        TestData.Raise(Form1.QOH_BOT_FONT, "OnClick", EventArgs.Empty)
        Assert.EndsWith("##12##0", Main_Module.Config.Rpt.QOH_Bot_Font)
    End Sub

    ' Job 8: a "?" help mark shows its explanation.
    <Fact>
    Public Sub Help_Mark_Shows_Its_Text()
        TestData.Start()
        Dim Shown As Boolean = False
        TestData.On_Modal(Sub(F)
                              Shown = True
                              F.DialogResult = DialogResult.OK
                          End Sub)
        TestData.Raise(Form1.QM_MAR_Facility_Info, "OnClick", EventArgs.Empty)
        Assert.True(Shown)
    End Sub

    ' Job 9: with auto log-off at 1, the 30th idle second shows Auto_Logoff; keeping on works
    ' restarts the idle count and the timer. An edit starts the count again.
    <Fact>
    Public Sub Auto_Logoff_Asks_After_Idle_Limit()
        TestData.Start("INSERT INTO CMN_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP) VALUES ('SECURITY AUTO_LOGOFF','',1,'Y')")
        Main_Module.Auto_Logoff_Timer.Stop()
        Dim Asked As Integer = 0
        TestData.On_Modal(Sub(F)
                              Asked += 1
                              DirectCast(F, Zentaza.Auto_Logoff).Cancel_Button.PerformClick()
                          End Sub)
        For Tick = 1 To 29
            Main_Module.Auto_Logoff_Timer_Tick(Nothing, EventArgs.Empty)
        Next
        Form1.MAR_Patient_Photo.Checked = Not Form1.MAR_Patient_Photo.Checked
        Assert.Equal(0, Main_Module.Auto_Timer_Count)
        For Tick = 1 To 30
            Main_Module.Auto_Logoff_Timer_Tick(Nothing, EventArgs.Empty)
        Next
        Assert.Equal(1, Asked)
        Assert.Equal(0, Main_Module.Auto_Timer_Count)
        Assert.True(Main_Module.Auto_Logoff_Timer.Enabled)
        Main_Module.Auto_Logoff_Timer.Stop()
    End Sub

End Class
