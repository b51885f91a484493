Imports System.IO
Imports Xunit

Public Class RptConfig_Tests

    Private Shared Function Reporting(ByVal Item As String) As List(Of String)
        Return TestData.Query(Main_Module.Common.Config_DataBase, "SELECT ITEM, VALUECHAR, CONFIG_NO FROM REPORTING WHERE ITEM = '" & Item & "'")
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
        Assert.Equal(1, TestData.Query(Main_Module.Common.History_DataBase, "SELECT CONFIG_NAME FROM CFG_LOG").Count)
        Form1.MAR_Patient_Photo.Checked = Not Form1.MAR_Patient_Photo.Checked
        Main_Module.Load_Config(0)
        Assert.Equal(Wanted, Form1.MAR_Patient_Photo.Checked.ToString)
    End Sub

    ' Job 5: Cancel with a pending change asks; No leaves REPORTING as it was and closes.
    <Fact>
    Public Sub Cancel_Answered_No_Leaves_Reporting_Unchanged()
        TestData.Start()
        Dim Before = TestData.Query(Main_Module.Common.Config_DataBase, "SELECT ITEM, VALUECHAR FROM REPORTING ORDER BY ITEM")
        Form1.MAR_Patient_Photo.Checked = Not Form1.MAR_Patient_Photo.Checked
        TestData.On_Modal(Sub(F) F.DialogResult = DialogResult.No)
        Form1.Cancel_Button.PerformClick()
        Assert.False(Form1.Visible)
        Assert.Equal(Before, TestData.Query(Main_Module.Common.Config_DataBase, "SELECT ITEM, VALUECHAR FROM REPORTING ORDER BY ITEM"))
    End Sub

    ' Job 2: two RxList fields are chosen; the field-change dialog on the second row changes that
    ' row's field only.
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
        Dim Name As String = Grid.Rows(1).Cells(1).Value
        TestData.On_Modal(Sub(F)
                              Assert.Equal(Name, DirectCast(F, Zentaza.RxList_Field_Change).Field_Name.Text)
                              DirectCast(F, Zentaza.RxList_Field_Change).Field_Width.Value = 77
                              DirectCast(F, Zentaza.RxList_Field_Change).OK_Button.PerformClick()
                          End Sub)
        TestData.Raise(Grid, "OnCellContentDoubleClick", New DataGridViewCellEventArgs(1, 1))
        Assert.Equal(Name, Grid.Rows(1).Cells(1).Value)
        Assert.Equal({50, 77}, {CInt(Grid.Rows(0).Cells(2).Value), CInt(Grid.Rows(1).Cells(2).Value)})
        Assert.True(Form1.Save_Btn.Enabled)
    End Sub

    ' Job 7: a preview saves the pending change, hands CFGPREVIEW<id>.TXT to the printing program
    ' (stubs/DispBatch), waits for its PREVIEW_ON<id>.TXT to come and go, then puts the view
    ' settings back.
    <Fact>
    Public Sub Preview_Goes_To_The_Printing_Program_And_Restores_View_Settings()
        TestData.Start("INSERT INTO REPORTING (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES ('PROFILE AUTOMATIC','True',0,'N',0)")
        Assert.True(Form1.Profile_Automatic.Checked)
        Form1.MAR_Patient_Photo.Checked = Not Form1.MAR_Patient_Photo.Checked
        Dim Printer = Process.Start(New ProcessStartInfo(Path.Combine(TestData.Build_Dir, "DispBatch.exe"), Global.Common.SQL_Cls.DataDir) With {.UseShellExecute = False})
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
        Assert.Equal(1, TestData.Query(Main_Module.Common.Config_DataBase, "SELECT ITEM FROM PREVIEW").Count)
    End Sub

End Class
