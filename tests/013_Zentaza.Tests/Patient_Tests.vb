' These xunit tests drive the patient list, the patient form and the merge dialog against fresh
' databases. Each test first calls TestData.Start, which builds a new data folder and runs
' startup. It then seeds rows through TestData.Add_Patient or Test_DB.Exec, works the forms
' through their controls, and reads the results back with Test_DB.Query as pipe-joined column
' values. Main_Form and PatientInfo are shared instances that keep their state between tests, and
' test parallelization is turned off.
Imports Xunit

Public Class Patient_Tests

    ' Start: the configuration is loaded and the user's MANUAL_INTERFACE function gives every right.
    <Fact>
    Public Sub Startup_Logs_On_With_Manual_Interface_Rights()
        ' Start sets Can_Edit and Can_Print to False before startup, so both True results come
        ' from the logon and not from an earlier test.
        TestData.Start()
        Main_Form.Set_Buttons()
        Assert.True(Main_Module.Can_Edit)
        Assert.True(Main_Module.Can_Print)
        ' "Public" is the user TestData.New_DataDir inserts, whose role 3 holds MANUAL_INTERFACE.
        Assert.Equal("Public", Main_Module.pUserProfile.Logon_User_Id)
        Assert.Equal("Edit", Main_Form.EditButton.Text)
    End Sub

    ' The list shows every patient; active-only hides the suspended one; the filter keeps matches.
    <Fact>
    Public Sub Patient_List_Filters_Suspended_And_Text()
        TestData.Start()
        TestData.Add_Patient(1, "SMITH", "JOHN")
        ' Only patient 2 passes Suspend "Y"; the other two get the default "N".
        TestData.Add_Patient(2, "BROWN", "ANNA", "Y")
        TestData.Add_Patient(3, "SMYTHE", "PAUL")
        ' The grid is reloaded because Start loaded it before any patient existed.
        Main_Form.Main_Datagrid_Load()
        Dim Visible = Function() Main_Form.DataGridView2.Rows.Cast(Of DataGridViewRow).Where(Function(R) R.Visible).Select(Function(R) R.Cells("LASTNAME").Value.ToString).ToList
        Assert.Equal(3, Visible().Count)
        Main_Form.Show_Active_Only.Checked = True
        ' The checkbox is applied by calling the paint routine directly, while the filter text
        ' below is asserted right after being set, with no call in between.
        Main_Form.Main_Grid_Paint(False, Nothing)
        Assert.DoesNotContain("BROWN", Visible())
        Main_Form.Filter_Box.Text = "smi"
        ' The search is case-insensitive: "smi" keeps SMITH but not SMYTHE, whose "SMY" does not
        ' match, and BROWN is already hidden.
        Assert.Equal({"SMITH"}, Visible())
        ' Both filters are reset because the shared form would carry them into later tests.
        Main_Form.Filter_Box.Text = ""
        Main_Form.Show_Active_Only.Checked = False
    End Sub

    ' A new patient with one new med is saved (PATIENT, MEDS) and logged (MANUAL_LOG).
    ' Med No ticked first, the names typed after it still enable OK.
    <Fact>
    Public Sub New_Patient_Is_Saved_With_Its_Med()
        TestData.Start()
        Patient_Info_Module.Load_Patient_Form("New", 0)
        Patient_Info_Module.PatientInfo.Med_No_CB.Checked = True
        Patient_Info_Module.PatientInfo.FirstNameTextBox.Text = "Mary"
        Patient_Info_Module.PatientInfo.LastNameTextBox.Text = "Jones"
        Patient_Info_Module.PatientInfo.Sex_CB.SelectedIndex = 1
        ' Every cell is given an empty string before the row is added, so none holds Nothing.
        Dim Row As New DataGridViewRow
        Row.CreateCells(Patient_Info_Module.PatientInfo.Med_GridView)
        For Each Cell As DataGridViewCell In Row.Cells
            Cell.Value = ""
        Next
        Patient_Info_Module.PatientInfo.Med_GridView.Rows.Add(Row)
        With Patient_Info_Module.PatientInfo.Med_GridView.Rows(0)
            .Cells("PILL_NO").Value = "1" : .Cells("STATUS").Value = "NEW" : .Cells("RXNO").Value = "RX100" : .Cells("NDC").Value = "12345678901"
            .Cells("RXNAME").Value = "ASPIRIN" : .Cells("INTAKE_TIME").Value = "1;0;0;0" : .Cells("REPEATABILITY").Value = "2" : .Cells("PRN_QTY").Value = "" : .Cells("PRESC_ID").Value = "-1"
        End With
        ' The form is shown so that the OK button's enabled state reflects the typed values and
        ' PerformClick can act.
        Patient_Info_Module.PatientInfo.Show()
        Assert.True(Patient_Info_Module.PatientInfo.OK_Button.Enabled)
        Patient_Info_Module.PatientInfo.OK_Button.PerformClick()

        Dim Pat = Test_DB.Query(Main_Module.Common.Manual_Interface_DataBase, "SELECT IDNO, FIRSTNAME, LASTNAME, SEX FROM PATIENT")
        ' Sex index 1 is saved as "F". IDNO is assigned by the save and read back from the module.
        Assert.Equal({Patient_Info_Module.IDNO.ToString & "|Mary|Jones|F"}, Pat)
        Dim Meds = Test_DB.Query(Main_Module.Common.Manual_Interface_DataBase, "SELECT IDNO, PILL_NO, RXNO, NAME, REPEATABILITY FROM MEDS")
        Assert.Equal({Patient_Info_Module.IDNO.ToString & "|1|RX100|ASPIRIN|2"}, Meds)
        Dim Log = Test_DB.Query(Main_Module.Common.History_DataBase, "SELECT FIELD, NEW_VALUE FROM MANUAL_LOG_DETAILS")
        Assert.Contains("NEW PATIENT|Jones, Mary", Log)
    End Sub

    ' An existing patient saved with a blank doctor ID and an edited med keeps the med.
    <Fact>
    Public Sub Blank_Doctor_Id_Save_Keeps_Edited_Med()
        TestData.Start()
        TestData.Add_Patient(5, "SMITH", "JOHN")
        ' The med is inserted directly so that the "Edit" load lists it as grid row 0.
        Test_DB.Exec(Main_Module.Common.Manual_Interface_DataBase, "INSERT INTO MEDS (IDNO, PILL_NO, RXNO, NDC, NAME, INTAKE_TIME, SPC_PROCESS, START_DATE, END_DATE) VALUES (5,1,'RX1','11111111111','ASPIRIN','1;0;0;0','STD','2020-01-01','2099-12-31')")
        Patient_Info_Module.Load_Patient_Form("Edit", 5)
        Patient_Info_Module.PatientInfo.Med_GridView.Rows(0).Cells("STATUS").Value = "EDIT"
        Patient_Info_Module.PatientInfo.Patient_Dr_ID.Text = ""
        Patient_Info_Module.Save_Patient_DB()
        Assert.Equal({"1|ASPIRIN"}, Test_DB.Query(Main_Module.Common.Manual_Interface_DataBase, "SELECT PILL_NO, NAME FROM MEDS WHERE IDNO = 5"))
        ' The blank doctor ID is stored as 0, where Add_Patient had put -1.
        Assert.Equal({"0"}, Test_DB.Query(Main_Module.Common.Manual_Interface_DataBase, "SELECT PATIENT_DR_ID FROM PATIENT WHERE IDNO = 5"))
    End Sub

    ' Merging same-name patients keeps the copy of a med with the higher Rx number (10 over 9).
    <Fact>
    Public Sub Merge_Keeps_Higher_Rx_Number()
        TestData.Start()
        TestData.Add_Patient(1, "DOE", "JANE")
        TestData.Add_Patient(2, "DOE", "JANE")
        ' RXNO is stored as text, and as strings '9' ranks above '10', so keeping 10 shows the
        ' comparison is numeric.
        Test_DB.Exec(Main_Module.Common.Manual_Interface_DataBase, "INSERT INTO MEDS (IDNO, PILL_NO, RXNO, NDC, NAME, INTAKE_TIME) VALUES (1,1,'9','11111111111','ASPIRIN','1;0;0;0'), (2,1,'10','11111111111','ASPIRIN','1;0;0;0')")
        Dim Dlg As New Merge_Patients
        Dlg.Show()
        ' The first node is checked to mark the same-name patients for merging.
        Dlg.TreeView1.Nodes(0).Checked = True
        Dlg.OK_Button.PerformClick()
        Assert.Equal({"1|10"}, Test_DB.Query(Main_Module.Common.Manual_Interface_DataBase, "SELECT IDNO, RXNO FROM MEDS"))
        ' A new instance rather than the default form, so it is closed here.
        Dlg.Close()
    End Sub

End Class
