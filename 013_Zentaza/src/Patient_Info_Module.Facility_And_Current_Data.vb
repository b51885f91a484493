' Handles the patient screen's medication-grouping, spreadsheet and facility buttons, and builds a
' patient record from the form's current contents. The grouping and spreadsheet handlers each open
' a modal editor and refresh the form once it closes. Return_Patient_Info_From_Current_Data reads
' every relevant control into a fresh structure, escaping text and defaulting fields that the form
' does not hold.
Partial Module Patient_Info_Module

    Private Sub Customize_Intake_Times(ByVal sender As Object, ByVal e As EventArgs)

        ' Kept so a cancelled grouping dialog can put the previous intake-times choice back.
        Dim CurrentSelection As String = PatientInfo.Intake_Times.SelectedItem
        ' Change handlers are attached only when auto-logoff is enabled, but the removal after the
        ' dialog runs either way.
        If Config.Common.Security_Auto_Logoff > 0 Then
            Set_All_change_Handlers(Meds_Grouping, AddressOf Main_Module.Main_Info_Changed, AddressOf Main_Module.Main_Info_Changed, AddressOf Main_Module.Main_Info_Changed,
                                    AddressOf Main_Module.Main_Info_Changed, AddressOf Main_Module.Main_Info_Changed)
        End If

        Dim Res As DialogResult = Meds_Grouping.ShowDialog()
        Remove_All_change_Handlers(Meds_Grouping, AddressOf Main_Module.Main_Info_Changed, AddressOf Main_Module.Main_Info_Changed, AddressOf Main_Module.Main_Info_Changed,
                                    AddressOf Main_Module.Main_Info_Changed, AddressOf Main_Module.Main_Info_Changed)

        ' OK shows a two-second tooltip beside the grouping button, Abort reports a save error,
        ' and any other result restores the earlier selection.
        If Res = DialogResult.OK Then
            PatientInfo.ToolTip1.Show("Med Grouping Saved", PatientInfo.Med_Grouping_Btn, 50, 0, 2000)
        Else
            If Res = DialogResult.Abort Then
                MsgBox("Error Saving Med Grouping")
            Else
                PatientInfo.Intake_Times.SelectedItem = CurrentSelection
            End If
        End If
        ' Buttons and the intake-times view are refreshed whatever the dialog returned.
        PatientInfo.Set_buttons()
        Set_Intake_Times_View()

    End Sub

    Private Sub Additional_Info_Click(ByVal sender As Object, ByVal e As EventArgs)

        ' The editor opens only if the spreadsheet could be opened for this patient, and it is
        ' saved back after the modal editor closes.
        If Main_Module.Common.Open_SpreadSheet(IDNO) Then

            ' The file is named from the patient number, so number 42 gives DataDir\SS42.xlsx; the
            ' window title is the first and last name joined by a space.
            Dim SS As New unvell.ReoGrid.Editor.ReoGridEditor(Global.Common.SQL_Cls.DataDir + "\SS" + IDNO.ToString + ".xlsx", PatientInfo.FirstNameTextBox.Text + " " + PatientInfo.LastNameTextBox.Text)
            SS.ShowDialog()

            Main_Module.Common.Save_SpreadSheet(IDNO)
            SS.Dispose()

        End If

    End Sub

    Private Sub Facility_Clear_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' An index of -1 leaves no facility selected.
        PatientInfo.Fac_ID.SelectedIndex = -1
        PatientInfo.Set_buttons()
    End Sub

    Private Sub Facility_Changed(ByVal sender As Object, ByVal e As EventArgs)
        PatientInfo.Set_buttons()
    End Sub

    Public Function Return_Patient_Info_From_Current_Data() As Global.Common.Non_SQL.Patient_Info_Struc

        Dim Patient_Info As New Global.Common.Non_SQL.Patient_Info_Struc

        With Patient_Info

            ' Fields the form does not show get fixed defaults; both dates are today at midnight.
            .Blister_guid = ""
            .Blister_status = ""
            .Caller = ""
            .Fill_Date = Now.Date
            .Full_Adress = ""
            .LAST_Import = Now.Date
            .LAST_TSTMP = CStr(Now.Date)
            .LOCKED = "True"
            .Pack_guid = ""
            .Skip_First_Intakes = 0

            ' The number carries a trailing comma, so 42 becomes "42,".
            .IDNO = IDNO.ToString + ","
            ' Each single quote is doubled, the escaping used inside single-quoted SQL string
            ' literals.
            .FirstName = PatientInfo.FirstNameTextBox.Text.Trim.Replace("'", "''")
            .LastName = PatientInfo.LastNameTextBox.Text.Trim.Replace("'", "''")  ' Even if not significat, make sure the name fits the Full name from directoty
            .BIRTHNAME = PatientInfo.BirthNameTextBox.Text.Replace("'", "''")
            .FileNo = PatientInfo.FileIdTextBox.Text.Replace("'", "''")
            ' Birth date is stored as text such as 1950-03-07.
            .BIRTHDATE = Format(PatientInfo.BirthDateDateTimePicker.Value.Date, "yyyy-MM-dd").ToString
            .ADRESS1 = PatientInfo.Adress1TxtBox.Text.Replace("'", "''")
            .ADRESS2 = PatientInfo.Adress2TextBox.Text.Replace("'", "''")
            .CITY = PatientInfo.City_TextBox.Text.Replace("'", "''")
            .STATE = PatientInfo.State_TextBox.Text.Replace("'", "''")
            .ZIP = PatientInfo.ZipCode_TextBox.Text.Replace("'", "''")
            .PHONE = PatientInfo.phone_TextBox.Text.Replace("'", "''")
            .LOCATION = PatientInfo.Location_Txt.Text.Replace("'", "''")
            .FACILITY_ID = PatientInfo.Fac_ID.Text.Replace("'", "''")
            .LANGUAGE = DrugInfo_Module.Get_AWS_Abbrev(PatientInfo.Language_Box.Text)
            .COMMENT = PatientInfo.Patient_Comment.Text.Replace("'", "''")
            .DIAGNOSIS = PatientInfo.Diagnosis.Text.Replace("'", "''")
            .ALLERGIES = PatientInfo.Allergies.Text.Replace("'", "''")
            .OTHER_INFO = PatientInfo.Other_Info.Text.Replace("'", "''")
            ' Only the first character is kept, uppercased; an empty selection makes Substring
            ' throw.
            .SEX = PatientInfo.Sex_CB.Text.Substring(0, 1).ToUpper
            .PATIENT_DOCTOR = PatientInfo.Patient_Doctor.Text.Trim.Replace("'", "''")
            .INTAKE_TIMES = PatientInfo.Intake_Times.Text.Replace("'", "''")
            .CUSTOM_SET = PatientInfo.Custom_Set.Text.Replace("'", "''")
            ' Receiving times always come from the first configured intake-times entry, not from
            ' the chosen set.
            .AM_Rcv_Time = Config.Common.Intake_Times(0).AM_Long_Desc 'Default retrieved receiving time 
            .PM_Rcv_Time = Config.Common.Intake_Times(0).PM_Long_Desc
            .SP_Rcv_Time = Config.Common.Intake_Times(0).SP_Long_Desc
            .HS_Rcv_Time = Config.Common.Intake_Times(0).HS_Long_Desc

            ' The first letter of the value's text is taken, so True gives T, which becomes Y,
            ' while False stays F.
            .SUSPEND = Suspended.ToString.Substring(0, 1).ToUpper
            If .SUSPEND = "T" Then .SUSPEND = "Y"
            .Config_Name = PatientInfo.Config_List.Text.Replace("'", "''")
            ' CInt throws if the doctor ID box holds non-numeric text.
            .PATIENT_DR_ID = CInt(PatientInfo.Patient_Dr_ID.Text)
            .Import_Freeze = PatientInfo.Import_Freeze.Checked
            .DayCare = PatientInfo.DayCare_Value.Text
            .Deep_Blister = PatientInfo.Deep_Blister.Checked
        End With
        Return Patient_Info

    End Function

End Module
