' Keeps the in-memory Facilities list and the facility fields on Form1 in step, and attaches or
' detaches the change handlers for the facility and prescriber fields. Selecting an ID loads that
' record into the controls; each later edit goes through Facility_Name_TextChanged, which writes
' all the controls back into the matching record and decides which eMAR controls show. Handlers
' are detached before code sets the controls and attached again afterwards, so loading a record
' does not feed back into it. A new facility gets the next Fac_No after the current maximum, and a
' removed one has its Fac_No added to Deleted_Facilities.
Imports System.Windows.Forms
Imports System.Data.Odbc
Imports Common.DataGridViewNumericUpDownElements
Imports Common.Non_SQL

Partial Module Main_Module

#Region "Handlers"
    ''' <summary>
    ''' Each RemoveHandler call detaches a single attachment and does nothing when none is left, so
    ''' repeating the whole set four times clears up to four stacked attachments of
    ''' Facility_Name_TextChanged on every control.
    ''' </summary>
    Public Sub Remove_Facility_Handlers()
        For My_iterator = 0 To 3
            RemoveHandler Form1.Facility_Name.Leave, AddressOf Facility_Name_TextChanged
            RemoveHandler Form1.Facility_Adr1.Leave, AddressOf Facility_Name_TextChanged
            RemoveHandler Form1.Facility_Adr2.Leave, AddressOf Facility_Name_TextChanged
            RemoveHandler Form1.Facility_City.Leave, AddressOf Facility_Name_TextChanged
            RemoveHandler Form1.Facility_Custom_Set.SelectedIndexChanged, AddressOf Facility_Name_TextChanged
            RemoveHandler Form1.Facility_Intake_Times.SelectedIndexChanged, AddressOf Facility_Name_TextChanged
            RemoveHandler Form1.Facility_Cfg.SelectedIndexChanged, AddressOf Facility_Name_TextChanged
            RemoveHandler Form1.Facility_Phone.Leave, AddressOf Facility_Name_TextChanged
            RemoveHandler Form1.Facility_State.Leave, AddressOf Facility_Name_TextChanged
            RemoveHandler Form1.Facility_Zip.Leave, AddressOf Facility_Name_TextChanged
            RemoveHandler Form1.Fac_Date_Format_Std.CheckedChanged, AddressOf Facility_Name_TextChanged
            RemoveHandler Form1.Fac_Date_Format.SelectedIndexChanged, AddressOf Facility_Name_TextChanged
            RemoveHandler Form1.Facility_eMAR.CheckedChanged, AddressOf Facility_Name_TextChanged
            RemoveHandler Form1.ChartMeds_eMAR.CheckedChanged, AddressOf Facility_Name_TextChanged
            RemoveHandler Form1.QuickMAR_eMAR.CheckedChanged, AddressOf Facility_Name_TextChanged
            RemoveHandler Form1.Cerner_eMAR.CheckedChanged, AddressOf Facility_Name_TextChanged
            RemoveHandler Form1.AccuFlow_eMAR.CheckedChanged, AddressOf Facility_Name_TextChanged
            RemoveHandler Form1.ECP_EMAR.CheckedChanged, AddressOf Facility_Name_TextChanged
            RemoveHandler Form1.ACC_eMAR.CheckedChanged, AddressOf Facility_Name_TextChanged
            RemoveHandler Form1.ACC_Path.TextChanged, AddressOf Facility_Name_TextChanged
            RemoveHandler Form1.Fac_eMAR_2D.CheckedChanged, AddressOf Facility_Name_TextChanged
        Next
    End Sub
    ''' <summary>
    ''' Text boxes report on Leave, so the record is updated once when focus moves away rather than
    ''' on every keystroke; combo boxes, check boxes and ACC_Path report on every change. Nothing is
    ''' removed here first, so each caller in this file runs Remove_Facility_Handlers before this to
    ''' avoid a second attachment.
    ''' </summary>
    Public Sub Add_Facility_Handlers()
        AddHandler Form1.Facility_Name.Leave, AddressOf Facility_Name_TextChanged
        AddHandler Form1.Facility_Adr1.Leave, AddressOf Facility_Name_TextChanged
        AddHandler Form1.Facility_Adr2.Leave, AddressOf Facility_Name_TextChanged
        AddHandler Form1.Facility_City.Leave, AddressOf Facility_Name_TextChanged
        AddHandler Form1.Facility_Custom_Set.SelectedIndexChanged, AddressOf Facility_Name_TextChanged
        AddHandler Form1.Facility_Intake_Times.SelectedIndexChanged, AddressOf Facility_Name_TextChanged
        AddHandler Form1.Facility_Cfg.SelectedIndexChanged, AddressOf Facility_Name_TextChanged
        AddHandler Form1.Facility_Phone.Leave, AddressOf Facility_Name_TextChanged
        AddHandler Form1.Facility_State.Leave, AddressOf Facility_Name_TextChanged
        AddHandler Form1.Facility_Zip.Leave, AddressOf Facility_Name_TextChanged
        AddHandler Form1.Fac_Date_Format_Std.CheckedChanged, AddressOf Facility_Name_TextChanged
        AddHandler Form1.Fac_Date_Format.SelectedIndexChanged, AddressOf Facility_Name_TextChanged
        AddHandler Form1.Facility_eMAR.CheckedChanged, AddressOf Facility_Name_TextChanged
        AddHandler Form1.ChartMeds_eMAR.CheckedChanged, AddressOf Facility_Name_TextChanged
        AddHandler Form1.QuickMAR_eMAR.CheckedChanged, AddressOf Facility_Name_TextChanged
        AddHandler Form1.AccuFlow_eMAR.CheckedChanged, AddressOf Facility_Name_TextChanged
        AddHandler Form1.ECP_EMAR.CheckedChanged, AddressOf Facility_Name_TextChanged
        AddHandler Form1.Cerner_eMAR.CheckedChanged, AddressOf Facility_Name_TextChanged
        AddHandler Form1.ACC_eMAR.CheckedChanged, AddressOf Facility_Name_TextChanged
        AddHandler Form1.ACC_Path.TextChanged, AddressOf Facility_Name_TextChanged
        AddHandler Form1.Fac_eMAR_2D.CheckedChanged, AddressOf Facility_Name_TextChanged
    End Sub

    ''' <summary>
    ''' Each control is detached once. Name and title fire on TextChanged, while the address and
    ''' contact fields fire only on Leave.
    ''' </summary>
    Public Sub Remove_Prescribers_Handlers()
        RemoveHandler Form1.Presc_FN.TextChanged, AddressOf Prescribers_TextChanged
        RemoveHandler Form1.Presc_LN.TextChanged, AddressOf Prescribers_TextChanged
        RemoveHandler Form1.Presc_Adr1.Leave, AddressOf Prescribers_TextChanged
        RemoveHandler Form1.Presc_Adr2.Leave, AddressOf Prescribers_TextChanged
        RemoveHandler Form1.Presc_City.Leave, AddressOf Prescribers_TextChanged
        RemoveHandler Form1.Presc_St.Leave, AddressOf Prescribers_TextChanged
        RemoveHandler Form1.Presc_Zip.Leave, AddressOf Prescribers_TextChanged
        RemoveHandler Form1.Presc_Phone.Leave, AddressOf Prescribers_TextChanged
        RemoveHandler Form1.Presc_Fax.Leave, AddressOf Prescribers_TextChanged
        RemoveHandler Form1.Presc_eMail.Leave, AddressOf Prescribers_TextChanged
        RemoveHandler Form1.Presc_Title.TextChanged, AddressOf Prescribers_TextChanged
        RemoveHandler Form1.Presc_View_Format.SelectedIndexChanged, AddressOf Prescribers_TextChanged
    End Sub
    Public Sub Add_Prescribers_Handlers()
        ' Removing first keeps the handler from being attached twice (Load_Form attaches it through
        ' Load_Prescriber_List before Form1_Load calls this sub); a second attachment copied the
        ' shown prescriber's fields into the next one selected.
        Remove_Prescribers_Handlers()
        AddHandler Form1.Presc_FN.TextChanged, AddressOf Prescribers_TextChanged
        AddHandler Form1.Presc_LN.TextChanged, AddressOf Prescribers_TextChanged
        AddHandler Form1.Presc_Adr1.Leave, AddressOf Prescribers_TextChanged
        AddHandler Form1.Presc_Adr2.Leave, AddressOf Prescribers_TextChanged
        AddHandler Form1.Presc_City.Leave, AddressOf Prescribers_TextChanged
        AddHandler Form1.Presc_St.Leave, AddressOf Prescribers_TextChanged
        AddHandler Form1.Presc_Zip.Leave, AddressOf Prescribers_TextChanged
        AddHandler Form1.Presc_Phone.Leave, AddressOf Prescribers_TextChanged
        AddHandler Form1.Presc_Fax.Leave, AddressOf Prescribers_TextChanged
        AddHandler Form1.Presc_eMail.Leave, AddressOf Prescribers_TextChanged
        AddHandler Form1.Presc_Title.TextChanged, AddressOf Prescribers_TextChanged
        AddHandler Form1.Presc_View_Format.SelectedIndexChanged, AddressOf Prescribers_TextChanged
    End Sub
#End Region

#Region "Facility Setup"
    ''' <summary>
    ''' Rounds to the nearest half hour, with an exact quarter past or quarter to going up: 10:14
    ''' gives (614 + 15) / 30 = 20.97, floored to 20, which is 600 minutes or 10:00, while 10:15
    ''' gives 21, which is 10:30. A time from 23:45 on gives 1440 minutes, which Date.Add carries
    ''' into midnight of the next day.
    ''' </summary>
    Function Round_Nearset_30(ByVal mydatetime As Date) As Date
        Dim newdatetime As Date = mydatetime.Date
        Dim t As TimeSpan = mydatetime.TimeOfDay
        t = TimeSpan.FromMinutes(Math.Floor((t.TotalMinutes + 15) / 30) * 30)
        Return newdatetime.Add(t)
    End Function

    ''' <summary>
    ''' Loads the record whose Facility_ID equals the selected Fac_ID into the form, with the
    ''' handlers detached so that filling in the controls does not write half-loaded values back
    ''' into the record.
    ''' </summary>
    Public Sub Facility_ID_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Call Remove_Facility_Handlers()
        ' With no facilities left, the remove-button routine is reused to clear the fields and
        ' disable them.
        If Facilities.Count = 0 Then
            Call Facility_Remove_Btn_Click(Form1, Nothing)
        End If
        For My_Iterator = 0 To Facilities.Count - 1
            If Facilities(My_Iterator).Facility_ID = Form1.Fac_ID.SelectedItem Then
                Form1.Facility_Name.Text = Facilities(My_Iterator).Facility_name
                Form1.Facility_Adr1.Text = Facilities(My_Iterator).Facility_Adr1
                Form1.Facility_Adr2.Text = Facilities(My_Iterator).Facility_Adr2
                Form1.Facility_City.Text = Facilities(My_Iterator).Facility_City
                Form1.Facility_State.Text = Facilities(My_Iterator).Facility_State
                Form1.Facility_Zip.Text = Facilities(My_Iterator).Facility_Zip
                Form1.Facility_Phone.Text = Facilities(My_Iterator).Facility_Phone


                ' One stored letter holds the whole eMAR choice: the main box is ticked when the
                ' letter is not blank, and each vendor option is ticked only when the letter
                ' matches its code, so a blank code unticks all of them.
                Form1.Facility_eMAR.Checked = (Facilities(My_Iterator).Facility_eMAR_Cie.Trim.Length > 0)

                Form1.ChartMeds_eMAR.Checked = (Facilities(My_Iterator).Facility_eMAR_Cie = "C")
                Form1.QuickMAR_eMAR.Checked = (Facilities(My_Iterator).Facility_eMAR_Cie = "Q")
                Form1.Cerner_eMAR.Checked = (Facilities(My_Iterator).Facility_eMAR_Cie = "R")
                Form1.AccuFlow_eMAR.Checked = (Facilities(My_Iterator).Facility_eMAR_Cie = "V")
                Form1.ECP_EMAR.Checked = (Facilities(My_Iterator).Facility_eMAR_Cie = "E")
                Form1.ACC_eMAR.Checked = (Facilities(My_Iterator).Facility_eMAR_Cie = "A")
                Form1.ACC_Path.Text = Facilities(My_Iterator).Facility_eMAR_ACC_Path
                Form1.Fac_eMAR_2D.Checked = Facilities(My_Iterator).Facility_eMAR_2D

                ' A stored date format of -1 stands for the standard format: the Std box is ticked
                ' and the list is parked at index 0 and locked; any other value is used as the
                ' list index.
                If Facilities(My_Iterator).Facility_Date_Format = -1 Then
                    Form1.Fac_Date_Format_Std.Checked = True
                    Form1.Fac_Date_Format.SelectedIndex = 0
                    Form1.Fac_Date_Format.Enabled = False
                Else
                    Form1.Fac_Date_Format_Std.Checked = False
                    Form1.Fac_Date_Format.Enabled = Can_Edit
                    Form1.Fac_Date_Format.SelectedIndex = Facilities(My_Iterator).Facility_Date_Format
                End If


                ' Each of the three lists is searched for the stored text, and if several items
                ' match, the last one stays selected. When nothing matches, "-- Standard --" is
                ' chosen instead.
                Dim flag As Boolean = False
                For my_combo_iterator As Integer = 0 To Form1.Facility_Intake_Times.Items.Count - 1
                    If Form1.Facility_Intake_Times.Items(my_combo_iterator) = Facilities(My_Iterator).Facility_Intake Then
                        Form1.Facility_Intake_Times.SelectedIndex = my_combo_iterator
                        flag = True
                    End If
                Next
                If flag = False Then
                    Form1.Facility_Intake_Times.SelectedItem = "-- Standard --"
                End If

                flag = False
                For my_combo_iterator As Integer = 0 To Form1.Facility_Custom_Set.Items.Count - 1
                    If Form1.Facility_Custom_Set.Items(my_combo_iterator) = Facilities(My_Iterator).Facility_Custom_Set Then
                        Form1.Facility_Custom_Set.SelectedIndex = my_combo_iterator
                        flag = True
                    End If
                Next
                If flag = False Then
                    Form1.Facility_Custom_Set.SelectedItem = "-- Standard --"
                End If

                flag = False
                For my_combo_iterator As Integer = 0 To Form1.Facility_Cfg.Items.Count - 1
                    If Form1.Facility_Cfg.Items(my_combo_iterator) = Facilities(My_Iterator).Facility_Config Then
                        Form1.Facility_Cfg.SelectedIndex = my_combo_iterator
                        flag = True
                    End If
                Next
                If flag = False Then
                    Form1.Facility_Cfg.SelectedItem = "-- Standard --"
                End If
            End If
        Next
        ' Running the change handler once re-attaches the handlers it detaches at its start, which
        ' also undoes the removal at the top of this sub, and it sets the eMAR and ACC path
        ' visibility for the loaded record. The sender value is not read.
        Call Facility_Name_TextChanged("MAN INT VIEW MEDS", Nothing)
    End Sub

    ''' <summary>
    ''' InputBox returns an empty string when cancelled, and a blank or whitespace-only ID is
    ''' ignored like a cancel. An ID equal to an existing Facility_ID is refused with a message.
    ''' </summary>
    Private Sub New_Facility_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim d_val As String
        Dim name_dup As Boolean = False
        d_val = InputBox("Enter New Facility ID", "New Facility ID")
        If d_val.Trim.Length > 0 Then
            For fac_id As Integer = 0 To Facilities.Count - 1
                If Facilities(fac_id).Facility_ID = d_val Then
                    name_dup = True
                End If
            Next
            If name_dup = True Then
                MsgBox("Facility ID Already exists")
            Else
                Call Remove_Facility_Handlers()
                ' The fields are reset to a blank, standard facility while the handlers are
                ' detached, so none of these assignments reaches a record.
                Call Enable_Facility_Fields(Can_Edit)
                Form1.Fac_ID.Items.Add(d_val)
                Form1.Facility_Name.Text = ""
                Form1.Facility_Phone.Text = ""
                Form1.Facility_State.Text = ""
                Form1.Facility_Zip.Text = ""
                Form1.Facility_Adr1.Text = ""
                Form1.Facility_Adr2.Text = ""
                Form1.Facility_City.Text = ""
                Form1.Facility_Intake_Times.SelectedItem = "-- Standard --"
                Form1.Facility_Custom_Set.SelectedItem = "-- Standard --"
                Form1.Facility_Cfg.SelectedItem = "-- Standard --"
                Form1.Fac_Date_Format_Std.Checked = True
                Form1.Fac_Date_Format.SelectedIndex = 0
                Form1.Fac_Date_Format.Enabled = False
                Form1.Facility_eMAR.Checked = False
                Form1.Fac_eMAR_2D.Checked = False
                Call Add_Facility_Handlers()
                ' The new record starts from Cmn_NonSQL.Reset_Facility. Fac_No is one above the
                ' highest number in use, for example 5 when the list holds 1 and 4, and 1 when the
                ' list is empty.
                Dim new_fac As Facility_Struc = Cmn_NonSQL.Reset_Facility
                new_fac.Facility_ID = d_val
                Dim max_id As Integer = 0
                For My_Iterator = 0 To Facilities.Count - 1
                    max_id = Math.Max(max_id, Facilities.Item(My_Iterator).Fac_No)
                Next
                new_fac.Fac_No = max_id + 1
                ' The record is put into Facilities before its ID is selected, so a lookup by the
                ' selected ID, as Facility_ID_SelectedIndexChanged does, finds it.
                Facilities.Add(new_fac)
                Form1.Fac_ID.SelectedItem = d_val
                Form1.Facility_Remove_Btn.Enabled = Can_Edit
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shared handler for every facility control: it fixes the eMAR controls, then writes the whole
    ''' form into the record whose ID is selected. Handlers are detached first because the check
    ''' boxes it sets would otherwise call it again.
    ''' </summary>
    Private Sub Facility_Name_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call Remove_Facility_Handlers()
        If Form1.Facility_eMAR.Checked Then
            ' Ticking eMAR with no vendor chosen selects ChartMeds, so a ticked eMAR box always
            ' produces a non-blank code below.
            If (Form1.ChartMeds_eMAR.Checked = False) And (Form1.QuickMAR_eMAR.Checked = False) And (Form1.ACC_eMAR.Checked = False) And (Form1.Cerner_eMAR.Checked = False) And (Form1.AccuFlow_eMAR.Checked = False) And (Form1.ECP_EMAR.Checked = False) Then
                Form1.ChartMeds_eMAR.Checked = True
            End If
            Form1.Fac_eMAR_2D.Visible = True
            Form1.GB_eMAR_Cie.Visible = True
            Form1.Video_2D_eMAR.Visible = True
        Else
            ' Turning eMAR off clears every vendor option and the 2D option, which makes the
            ' stored code blank.
            Form1.GB_eMAR_Cie.Visible = False
            Form1.Fac_eMAR_2D.Visible = False
            Form1.Fac_eMAR_2D.Checked = False
            Form1.ChartMeds_eMAR.Checked = False
            Form1.QuickMAR_eMAR.Checked = False
            Form1.AccuFlow_eMAR.Checked = False
            Form1.ECP_EMAR.Checked = False
            Form1.Cerner_eMAR.Checked = False
            Form1.ACC_eMAR.Checked = False
        End If
        If Facilities.Count = 0 Then
            Form1.ACC_PAth_Lbl.Visible = False
            Form1.ACC_Path.Visible = False
            Form1.ACC_Path.Text = ""
            Form1.ACC_Path_Choose.Visible = False
            Form1.ACC_Path_Clear.Visible = False
        Else
            ' Each field is edited in the local d and written back at the same index with RemoveAt
            ' plus Insert, which keeps the list order and therefore the order in Fac_ID.
            Dim d As Facility_Struc
            For my_iterator As Integer = 0 To Facilities.Count - 1
                If Facilities(my_iterator).Facility_ID = Form1.Fac_ID.SelectedItem Then
                    d = Facilities(my_iterator)
                    d.Facility_name = Form1.Facility_Name.Text
                    d.Facility_Adr1 = Form1.Facility_Adr1.Text
                    d.Facility_Adr2 = Form1.Facility_Adr2.Text
                    d.Facility_City = Form1.Facility_City.Text
                    d.Facility_Phone = Form1.Facility_Phone.Text
                    d.Facility_State = Form1.Facility_State.Text
                    d.Facility_Zip = Form1.Facility_Zip.Text
                    ' The code is worked out again from the options each time. The first ticked
                    ' one wins in the order C, Q, R, V, E, A, and only A shows the ACC path
                    ' controls, which are filled from the stored path.
                    d.Facility_eMAR_Cie = ""
                    Form1.ACC_PAth_Lbl.Visible = False
                    Form1.ACC_Path.Visible = False
                    Form1.ACC_Path.Text = ""
                    Form1.ACC_Path_Choose.Visible = False
                    Form1.ACC_Path_Clear.Visible = False

                    If Form1.ChartMeds_eMAR.Checked = True Then
                        d.Facility_eMAR_Cie = "C"
                    ElseIf Form1.QuickMAR_eMAR.Checked Then
                        d.Facility_eMAR_Cie = "Q"
                    ElseIf Form1.Cerner_eMAR.Checked Then
                        d.Facility_eMAR_Cie = "R"
                    ElseIf Form1.AccuFlow_eMAR.Checked Then
                        d.Facility_eMAR_Cie = "V"
                    ElseIf Form1.ECP_EMAR.Checked Then
                        d.Facility_eMAR_Cie = "E"
                    ElseIf Form1.ACC_eMAR.Checked Then
                        d.Facility_eMAR_Cie = "A"
                        Form1.ACC_PAth_Lbl.Visible = True
                        Form1.ACC_Path.Visible = True
                        Form1.ACC_Path_Choose.Visible = True
                        Form1.ACC_Path_Clear.Visible = True
                        Form1.ACC_Path.Text = d.Facility_eMAR_ACC_Path
                    End If
                    d.Facility_eMAR_2D = Form1.Fac_eMAR_2D.Checked
                    ' The Std box stores -1 and locks the list at index 0; otherwise the list
                    ' index is stored and the list is editable only when Can_Edit allows it.
                    If Form1.Fac_Date_Format_Std.Checked = True Then
                        d.Facility_Date_Format = -1
                        Form1.Fac_Date_Format.SelectedIndex = 0
                        Form1.Fac_Date_Format.Enabled = False
                    Else
                        d.Facility_Date_Format = Form1.Fac_Date_Format.SelectedIndex
                        Form1.Fac_Date_Format.Enabled = Can_Edit
                    End If
                    ' When a list has nothing selected, the record keeps the value it already had
                    ' for that setting.
                    If Not Form1.Facility_Intake_Times.SelectedItem Is Nothing Then
                        d.Facility_Intake = Form1.Facility_Intake_Times.SelectedItem.ToString
                    End If
                    If Not Form1.Facility_Custom_Set.SelectedItem Is Nothing Then
                        d.Facility_Custom_Set = Form1.Facility_Custom_Set.SelectedItem.ToString
                    End If
                    If Not Form1.Facility_Cfg.SelectedItem Is Nothing Then
                        d.Facility_Config = Form1.Facility_Cfg.SelectedItem.ToString
                    End If
                    Facilities.RemoveAt(my_iterator)
                    Facilities.Insert(my_iterator, d)
                End If
            Next
        End If
        ' Handlers go back on before the config check and the button refresh, so the form reacts
        ' to the next edit.
        Call Add_Facility_Handlers()

        Call Validate_Change_In_Config(True)
        Call Set_Buttons()
    End Sub

    ''' <summary>
    ''' The date format list is not switched here; its enabled state follows the Std box in the
    ''' routines above. Fac_Settings_GB is a container, so disabling it also disables the controls
    ''' inside it.
    ''' </summary>
    Public Sub Enable_Facility_Fields(ByVal Enable As Boolean)
        Form1.Facility_Name.Enabled = Enable
        Form1.Facility_Adr1.Enabled = Enable
        Form1.Facility_Adr2.Enabled = Enable
        Form1.Facility_City.Enabled = Enable
        Form1.Facility_State.Enabled = Enable
        Form1.Facility_Zip.Enabled = Enable
        Form1.Facility_Phone.Enabled = Enable
        Form1.Facility_eMAR.Enabled = Enable
        Form1.Fac_Date_Format_Std.Enabled = Enable
        Form1.Fac_Settings_GB.Enabled = Enable
    End Sub
    ''' <summary>
    ''' Only the first record with the selected ID is removed, and its Fac_No is added to
    ''' Deleted_Facilities. Exit For is needed because the loop limit was fixed before RemoveAt
    ''' shortened the list, so going on would index past the end.
    ''' </summary>
    Private Sub Facility_Remove_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        For my_Iterator As Integer = 0 To Facilities.Count - 1
            If Facilities(my_Iterator).Facility_ID = Form1.Fac_ID.SelectedItem Then
                Deleted_Facilities.Add(Facilities(my_Iterator).Fac_No)
                Facilities.RemoveAt(my_Iterator)
                Exit For
            End If
        Next
        ' The selected ID is then removed from Fac_ID, and the last remaining ID becomes the
        ' selection.
        If Form1.Fac_ID.Items.Count > 0 Then
            Form1.Fac_ID.Items.RemoveAt(Form1.Fac_ID.SelectedIndex)
        End If
        If Form1.Fac_ID.Items.Count > 0 Then
            Form1.Fac_ID.SelectedIndex = Form1.Fac_ID.Items.Count - 1
            Call Enable_Facility_Fields(Can_Edit)
        Else
            Form1.Facility_Remove_Btn.Enabled = False
            Call Enable_Facility_Fields(False)
            Form1.Facility_Adr1.Text = ""
            Form1.Facility_Adr2.Text = ""
            Form1.Facility_City.Text = ""
            Form1.Facility_Name.Text = ""
            Form1.Facility_Phone.Text = ""
            Form1.Facility_State.Text = ""
            Form1.Facility_Zip.Text = ""
            Form1.Facility_Intake_Times.SelectedItem = "-- Standard --"
            Form1.Facility_Custom_Set.SelectedItem = "-- Standard --"
            Form1.Facility_Cfg.SelectedItem = "-- Standard --"
            Form1.Fac_Date_Format_Std.Checked = True
            Form1.Fac_Date_Format.SelectedIndex = 0
            Form1.Fac_Date_Format.Enabled = False
            Form1.Facility_eMAR.Checked = False
            Form1.Fac_eMAR_2D.Checked = False
        End If
    End Sub

#End Region

End Module
