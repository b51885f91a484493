' Runs the drug database form's startup, its lookups and its record state. Medinfo_Load reads the
' config, works out whether the user may edit and fills the form list, then clears the form or
' looks up an NDC passed on the command line. The name lookup, the NDC lookup and the search
' dialog all fill Med_Combo together with parallel Rx_ lists that hold one entry per row in the
' same order, and Choose_Click copies the chosen index from each list into the fields.
' Choose_Click also snapshots the loaded values in NDC_Data_Orig_Values, and while the text-change
' handlers are attached, All_Fields_TextChanged rebuilds Man_Status with one letter for each field
' that differs from that snapshot. Set_buttons runs again after almost every change and works out
' button, colour and indicator state from the fields, Can_Edit, New_In_Progress and Lookup_NDCNo.
Imports System.Data.SQLite
Imports Common.MasterFileCommon
Imports Common.SQL_Cls
Imports Zentaza.Medinfo_Module
Imports Zentaza.Medinfo_Module.Cmn_NonSQL
Imports Zentaza.Medinfo_Module.Common
Imports System.Net.Http
Imports System.IO.Ports
Partial Public Class MedInfo
    Inherits Form

    Private Sub Medinfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' TLS 1.2 is set before anything else runs, so the HTTP calls made later (the RxNav
        ' searches) use it.
        System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12

        Reset_Buttons(True)
        Drug_Form.Items.Clear()
        Pill_Photo.Visible = False
        Picture_Btn.Visible = False
        Import_Pic_Btn.Visible = False
        Chg_Photo.Visible = False
        Clr_Photo.Visible = False
        Button1.Visible = False

        ' The config must be loaded first: every step below reads Config.Common or Config.Std.
        Common.Exec_Load_Config(Config, True, True, False, False, -1)

        ' The Tick handler is added only when auto-logoff is positive, so with a zero or negative
        ' setting the timer never gets a handler.
        If Config.Common.Security_Auto_Logoff > 0 Then
            Auto_Logoff_Timer.Enabled = True
            AddHandler Auto_Logoff_Timer.Tick, AddressOf Auto_Logoff_Timer_Tick
        Else
            Auto_Logoff_Timer.Enabled = False
        End If
        ' Edit rights start off and are granted only when the profile's function list has a
        ' "MED_INFO" entry. With security turned off, the public profile below gets full edit
        ' rights.
        Can_Edit = False
        If Config.Common.Security Then
            pUserProfile = usrProfile.Validate_Authentification("MED_INFO")
            For X = 0 To pUserProfile.Function_List.Count - 1
                If pUserProfile.Function_List(X) = "MED_INFO" Then
                    Can_Edit = True
                End If
            Next


            Set_buttons()
            If Config.Common.Security_Auto_Logoff > 0 Then
                Auto_Logoff_Timer.Enabled = True
            Else
                Auto_Logoff_Timer.Enabled = False
            End If

            ' An unauthorised user sees the message and the form closes before any list or field
            ' is filled.
            If Not pUserProfile.Function_Authorized Then
                MsgBox("You are not authorized to use this function. Please Logon with a valid userid.")
                Close()
                Exit Sub
            End If

        Else
            pUserProfile = usrProfile.Authenticate_User("Public", "Public", "", Config.Common)
            Auto_Logoff_Timer.Enabled = False
            Can_Edit = True
        End If

        Set_Leave_Open_Fields()
        Cmn_NonSQL.Set_Field_Visibility_Based_On_Security(Me, Main_Leave_Open, Can_Edit)

        Application.EnableVisualStyles()

        Text = "Drug Database  v" & My.Application.Info.Version.ToString & "." & CurPatch_No.ToString

        Text &= "     User : " & pUserProfile.Logon_User_Id
        ' Blank form names and "ZZT" are left out, and names are stored trimmed and in upper case.
        ' Choose_Click and the RxNav changes match against these entries.
        For x = 0 To Config.Common.Drug_Forms.Count - 1
            If (Config.Common.Drug_Forms(x).Form.ToString.ToUpper.Trim() <> "ZZT") And (Config.Common.Drug_Forms(x).Form.ToString.ToUpper.Trim().Length > 0) Then
                Drug_Form.Items.Add(Config.Common.Drug_Forms(x).Form.ToString.ToUpper.Trim())
            End If
        Next
        ' At least one form must remain after filtering, because setting index 0 on an empty
        ' ComboBox throws ArgumentOutOfRangeException.
        Drug_Form.SelectedIndex = 0
        CSA_Schedules.SelectedIndex = 6
        Hazard_Drug.SelectedIndex = 0

        ' Clearing first leaves the fields blank and attaches the text-change handlers, so a
        ' command-line lookup starts from an unloaded record.
        Clear_Button_Click(Me, Nothing)

        ' The first command-line argument is taken as an NDC. Exact = True makes the lookup load
        ' the first listed row even when several match.
        If My.Application.CommandLineArgs.Count >= 1 Then
            NDC_Code.Text = My.Application.CommandLineArgs(0)
            Lookup_NDC_Click(Me, Nothing, True)
        Else
            Set_buttons()
        End If

        ' The three custom field labels take their titles from the first Std config's field
        ' titles, under the keys NDC_CUSTOM1 to NDC_CUSTOM3.
        Custom1_Lbl.Text = Cmn_NonSQL.Get_Title(Config.Std(0).Field_Titles, "L"c, "NDC_CUSTOM1")
        Custom2_Lbl.Text = Cmn_NonSQL.Get_Title(Config.Std(0).Field_Titles, "L"c, "NDC_CUSTOM2")
        Custom3_lbl.Text = Cmn_NonSQL.Get_Title(Config.Std(0).Field_Titles, "L"c, "NDC_CUSTOM3")
    End Sub

    ''' <summary>
    ''' Recomputes button, colour and visibility state from the current fields. It runs after each
    ''' key, lookup and change, so it must not depend on its own previous run.
    ''' </summary>
    Private Sub Set_buttons()
        OK_Button.Enabled = Can_Edit
        ' A name lookup needs at least 3 characters, the same limit that Drug_Name_KeyDown checks
        ' before running it on Enter.
        If Drug_Name.Text.Length >= 3 Then
            Lookup_Name.Enabled = True
        Else
            Lookup_Name.Enabled = False
        End If
        ' Only NDCs 9 to 11 characters long can be looked up or saved. Outside that range both
        ' Lookup_NDC and OK are disabled.
        If NDC_Code.Text.Length >= 9 And NDC_Code.Text.Length <= 11 Then
            Lookup_NDC.Enabled = True
            ' The red highlight of an empty name or description appears only for a new record or a
            ' loaded one (Lookup_NDCNo set), not while the user is just typing a lookup code.
            If New_In_Progress Or Lookup_NDCNo.Trim.Length > 0 Then
                If Drug_Name.Text.Trim.Length = 0 Then
                    Drug_Name.BackColor = Color.LightCoral
                Else
                    Drug_Name.BackColor = Color.White
                End If
                If Drug_Name.Text.Trim.Length = 0 Then
                    OK_Button.Enabled = False
                End If
                If New_In_Progress Or Lookup_NDCNo.Trim.Length > 0 Then
                    If Drug_Desc.Text.Trim.Length = 0 Then
                        Drug_Desc.BackColor = Color.LightCoral
                    Else
                        Drug_Desc.BackColor = Color.White
                    End If
                End If
            End If
            ' An empty description disables OK whether or not a record is loaded.
            If Drug_Desc.Text.Trim.Length = 0 Then
                OK_Button.Enabled = False
            End If
        Else
            Lookup_NDC.Enabled = False
            OK_Button.Enabled = False
        End If

        If Drug_Form.SelectedIndex = -1 Then
            OK_Button.Enabled = False
        End If

        ' OTC can be edited for an 11-digit code that is new or loaded, or when NDC_Data reports a
        ' valid OTC search. A code of 9 or fewer characters clears the box and locks it. A
        ' 10-digit code that matches neither branch leaves OTC as it was.
        If NDC_Code.Text.Length = 11 And (New_In_Progress Or Lookup_NDCNo.Trim.Length > 0) Then
            OTC.Enabled = True
        ElseIf NDC_Data.Valid_Search AndAlso NDC_Data.OTC Then
            OTC.Enabled = True
        ElseIf NDC_Code.Text.Length <= 9 Then
            OTC.Checked = False
            OTC.Enabled = False
        End If

        ' Maps the displayed processing text to its three-letter code. Text that matches none of
        ' the choices leaves Special_Process unchanged.
        If Spc_Process.Text = "Standard Processing" Then
            Special_Process = "STD"
        ElseIf Spc_Process.Text = "Always Print alone on a Separate Page" Then
            Special_Process = "SEP"
        ElseIf Spc_Process.Text = "Never Print in Blisters" Then
            Special_Process = "NOP"
        ElseIf Spc_Process.Text = "Print on a Separate Page in Group 1" Then
            Special_Process = "GR1"
        ElseIf Spc_Process.Text = "Print on a Separate Page in Group 2" Then
            Special_Process = "GR2"
        ElseIf Spc_Process.Text = "Print on a Separate Page in Group 3" Then
            Special_Process = "GR3"
        ElseIf Spc_Process.Text = "Print on a Separate Page in Group 4" Then
            Special_Process = "GR4"
        ElseIf Spc_Process.Text = "Print on a Separate Page in Group 5" Then
            Special_Process = "GR5"
        ElseIf Spc_Process.Text = "Print on a Separate Page in Group 6" Then
            Special_Process = "GR6"
        ElseIf Spc_Process.Text = "Print on a Separate Page in Group 7" Then
            Special_Process = "GR7"
        End If

        ' The photo buttons follow Pill_Photo.Tag. A real image offers Change and Clear,
        ' "NO_IMAGE" offers Import (and Webcam when configured), and a hidden photo or photos
        ' turned off hide all of them.
        If Config.Common.Use_Pill_Photos Then
            If Pill_Photo.Visible And (Pill_Photo.Tag <> "NO_IMAGE") Then
                Chg_Photo.Visible = Can_Edit
                Clr_Photo.Visible = Can_Edit
                Picture_Btn.Visible = False
                Import_Pic_Btn.Visible = False
            ElseIf Pill_Photo.Visible And (Pill_Photo.Tag = "NO_IMAGE") Then
                If Config.Common.Photos_WebCam Then
                    Picture_Btn.Visible = Can_Edit
                Else
                    Picture_Btn.Visible = False
                End If

                Import_Pic_Btn.Visible = Can_Edit
                Chg_Photo.Visible = False
                Clr_Photo.Visible = False
            Else
                Pill_Photo.Visible = False
                Picture_Btn.Visible = False
                Import_Pic_Btn.Visible = False
                Chg_Photo.Visible = False
                Clr_Photo.Visible = False
            End If
        Else
            Pill_Photo.Visible = False
            Picture_Btn.Visible = False
            Import_Pic_Btn.Visible = False
            Chg_Photo.Visible = False
            Clr_Photo.Visible = False
        End If

        ' An inactive record locks everything, including the lookups. Active_Inactive_Click turns
        ' NDC_Code and Drug_Name back on.
        If Active_Text.Text = "Inactive" Then
            Set_Fiels_Enabled(False)
            NDC_Code.Enabled = False
            Drug_Name.Enabled = False
            Lookup_NDC.Enabled = False
            Lookup_Name.Enabled = False
            OK_Button.Enabled = False
        End If

        ' Active_Text is blank when no record is loaded (Reset_Buttons clears it), so the
        ' active/inactive toggle appears only for a loaded record.
        If Active_Text.Text.Trim.Length > 0 Then
            Active_PreText.Visible = True
            Active_Inactive.Visible = True
        Else
            Active_PreText.Visible = False
            Active_Inactive.Visible = False
        End If

        ' The new-medication button is hidden while a record is new or loaded, and otherwise shown
        ' only to editors.
        If New_In_Progress Or Lookup_NDCNo.Trim.Length > 0 Then
            NewMEd_Btn.Visible = False
        Else
            NewMEd_Btn.Visible = Can_Edit
        End If

        MassiveUpdateOfSpecialProcessingToolStripMenuItem.Enabled = Can_Edit

        MasterDrugRefreshToolStripMenuItem1.Enabled = Can_Edit
        ImportMedsToolStripMenuItem.Enabled = Can_Edit

        ' Each manual-change indicator shows when its letter is in Man_Status. These are the
        ' letters All_Fields_TextChanged appends, for example "NB" shows the name and brand
        ' markers.
        MC_Name.Visible = Man_Status.Text.Contains("N")
        MC_Desc.Visible = Man_Status.Text.Contains("D")
        MC_Side.Visible = Man_Status.Text.Contains("S")
        MC_Brand.Visible = Man_Status.Text.Contains("B")
        MC_Generic.Visible = Man_Status.Text.Contains("G")
        MC_Imprint.Visible = Man_Status.Text.Contains("I")
        MC_Form.Visible = Man_Status.Text.Contains("F")
        MC_Mfg.Visible = Man_Status.Text.Contains("M")
        MC_Hazard.Visible = Man_Status.Text.Contains("H")
        MC_CSA.Visible = Man_Status.Text.Contains("C")
    End Sub
    ''' <summary>
    ''' Fills the three custom fields from the CUSTOM row for the NDC. Choose_Click calls it after
    ''' loading a record.
    ''' </summary>
    Public Sub Get_Custom_Info(NDC As String)
        Dim objConnectors As New SQL_Connectors(1)
        ' The fields are blanked first, so an NDC with no CUSTOM row, or a failed connection,
        ' leaves them empty. Only the first matching row is read.
        Custom1.Text = ""
        Custom2.Text = ""
        Custom3.Text = ""

        If Common.OpenConnection2(objConnectors.Conn, Common.Drug_DataBase, True, True) Then
            objConnectors.Cmd.CommandText = "SELECT CUSTOM1, CUSTOM2, CUSTOM3 FROM CUSTOM "
            objConnectors.Cmd.CommandText &= " WHERE NDC_NO = @NDC"
            objConnectors.Cmd.Parameters.AddWithValue("@NDC", NDC)
            objConnectors.Rdr = objConnectors.Cmd.ExecuteReader()
            If objConnectors.Rdr.Read Then
                Custom1.Text = objConnectors.Rdr.Item(0).ToString
                Custom2.Text = objConnectors.Rdr.Item(1).ToString
                Custom3.Text = objConnectors.Rdr.Item(2).ToString
            End If
            objConnectors.Rdr.Close()
            objConnectors.Conn.Close()
        End If
        objConnectors.Dispose()
    End Sub

    ''' <summary>
    ''' Searches NDC rows whose name contains the typed text and lists them in Med_Combo, filling
    ''' the parallel Rx_ lists that Choose_Click indexes.
    ''' </summary>
    Private Sub Name_Lookup_Click(sender As Object, e As EventArgs) Handles Lookup_Name.Click
        Dim objConnectors As New SQL_Connectors(1)
        Dim Q_Name As String

        ' The button stays disabled for the whole query, which stops a second click from starting
        ' a lookup at the same time. It is turned back on at the end.
        Lookup_Name.Enabled = False
        ' Every parallel list is cleared together with the combo, so item i of Med_Combo and entry
        ' i of each list come from the same row.
        Med_Combo.Items.Clear()
        Med_Combo.SelectedText = ""
        Rx_Name.Clear()
        Rx_NDC.Clear()
        Rx_Description.Clear()
        Rx_Form.Clear()
        Rx_Batch.Clear()
        Rx_Expiry.Clear()
        Rx_Side_Effects.Clear()
        Rx_Mfg.Clear()
        Rx_Brand.Clear()
        RX_Generic.Clear()
        Rx_Spc_Process.Clear()
        Rx_CSA_Schedule.Clear()
        Rx_HD_Group.Clear()
        Rx_Imprint.Clear()
        Rx_Caution.Clear()
        Rx_OTC.Clear()
        Rx_Active.Clear()
        Photo_ID.Clear()
        Manual_Status.Clear()
        Reset_Auto_Logoff_Timer()

        If Common.OpenConnection2(objConnectors.Conn, Common.Drug_DataBase, True, True) Then
            Q_Name = Drug_Name.Text.Trim.ToUpper
            objConnectors.Cmd.CommandText = "SELECT DRUG_NAME, NDC_NO, DRUG_DESC, DRUG_FORM, DRUG_BATCH, DRUG_EXPIRY, SIDE_EFFECTS, BRAND_NAME, DRUG_MFG, SPC_PROCESS, GENERIC_NAME, CSA_SCHEDULE, IMPRINT, PHOTO_ID, MANUAL_STATUS, CAUTION, MATCH11, ACTIVE, HD_GROUP"
            objConnectors.Cmd.CommandText &= " FROM NDC WHERE DRUG_NAME LIKE @NAME ORDER BY NDC_NO"
            ' The match is a substring match on the trimmed, upper-cased text: "asp" becomes
            ' "%ASP%".
            objConnectors.Cmd.Parameters.AddWithValue("@NAME", "%" & Q_Name & "%")
            Try
                objConnectors.Rdr = objConnectors.Cmd.ExecuteReader()
                Do While objConnectors.Rdr.Read()
                    ' Column 16 (MATCH11) equal to "T" adds an " *OTC" suffix to the entry. The
                    ' same value goes into Rx_OTC, which Choose_Click reads to set the OTC box.
                    If objConnectors.Rdr.Item(16).ToString = "T" Then
                        Med_Combo.Items.Add(objConnectors.Rdr.Item(1).ToString.Trim & "-" & objConnectors.Rdr.Item(0).ToString.Trim & "-" & objConnectors.Rdr.Item(2).ToString.Trim & " *OTC")
                    Else
                        Med_Combo.Items.Add(objConnectors.Rdr.Item(1).ToString.Trim & "-" & objConnectors.Rdr.Item(0).ToString.Trim & "-" & objConnectors.Rdr.Item(2).ToString.Trim())
                    End If

                    ' Columns are read by position in the SELECT order (0 DRUG_NAME, 1 NDC_NO, 2
                    ' DRUG_DESC and so on up to 18 HD_GROUP). Changing the column list means
                    ' renumbering every Item index here.
                    Rx_NDC.Add(objConnectors.Rdr.Item(1).ToString)
                    Rx_Form.Add(objConnectors.Rdr.Item(3).ToString)
                    Rx_Batch.Add(objConnectors.Rdr.Item(4).ToString)
                    Rx_Expiry.Add(objConnectors.Rdr.Item(5).ToString)
                    Rx_Side_Effects.Add(objConnectors.Rdr.Item(6).ToString)
                    Rx_Brand.Add(objConnectors.Rdr.Item(7).ToString)
                    Rx_Mfg.Add(objConnectors.Rdr.Item(8).ToString)
                    Rx_Spc_Process.Add(objConnectors.Rdr.Item(9).ToString)
                    RX_Generic.Add(objConnectors.Rdr.Item(10).ToString)
                    Rx_CSA_Schedule.Add(objConnectors.Rdr.Item(11).ToString)
                    Rx_Imprint.Add(objConnectors.Rdr.Item(12).ToString)
                    ' An exception here skips the inner Try and reaches the outer Catch. That
                    ' Catch closes the reader and shows the error message, and nothing is
                    ' selected.
                    Photo_ID.Add(CInt(objConnectors.Rdr.Item(13)))
                    Manual_Status.Add(objConnectors.Rdr.Item(14).ToString)
                    Rx_Caution.Add(objConnectors.Rdr.Item(15).ToString)
                    Rx_OTC.Add(objConnectors.Rdr.Item(16).ToString)
                    Rx_Active.Add(objConnectors.Rdr.Item(17).ToString)
                    Rx_HD_Group.Add(objConnectors.Rdr.Item(18).ToString)
                    Try
                        Rx_Name.Add(objConnectors.Rdr.Item(0).ToString)
                        If objConnectors.Rdr.Item(2).ToString.Trim.Length = 0 Then
                            Rx_Description.Add(objConnectors.Rdr.Item(0).ToString)
                        Else
                            Rx_Description.Add(objConnectors.Rdr.Item(2).ToString)
                        End If
                    Catch ex As Exception
                        MsgBox("Too Many Matches found.  List limited to 1000", vbExclamation, "Limit Reached")
                        Exit Do

                    End Try
                Loop
                objConnectors.Rdr.Close()

                ' When rows are found, the first is preselected and the chooser is shown. Nothing
                ' is loaded until Choose is clicked.
                If (Med_Combo.Items.Count) > 0 Then
                    Med_Combo.SelectedIndex = 0
                    Choose_Button.Visible = True
                    New_In_Progress = False
                    Med_Combo.Visible = True
                    Choose_Button.Enabled = True
                    Lookup_Label.Visible = True
                Else
                    MsgBox("No Matches found", MsgBoxStyle.Information)
                End If
            Catch ex As Exception
                Try
                    objConnectors.Rdr.Close()
                Catch
                End Try
                MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            End Try
            objConnectors.Conn.Close()
        End If
        objConnectors.Dispose()
        Lookup_Name.Enabled = True
    End Sub

    ''' <summary>
    ''' Turns a stored processing code into a Spc_Process index, for example "GR3" gives 5.
    ''' Choose_Click uses it to select the list entry.
    ''' </summary>
    Public Function Return_Index(Value As String) As Integer
        If Value = "STD" Then
            Return 0
        ElseIf Value = "NOP" Then
            Return 1
        ElseIf Value = "SEP" Then
            Return 2
        ElseIf Value = "GR1" Then
            Return 3
        ElseIf Value = "GR2" Then
            Return 4
        ElseIf Value = "GR3" Then
            Return 5
        ElseIf Value = "GR4" Then
            Return 6
        ElseIf Value = "GR5" Then
            Return 7
        ElseIf Value = "GR6" Then
            Return 8
        ElseIf Value = "GR7" Then
            Return 9
        ElseIf Value = "GR8" Then
            Return 10
        ElseIf Value = "GR9" Then
            Return 11
        End If
        ' An empty or unknown code falls back to index 0, the same as "STD".
        Return 0
    End Function

    ''' <summary>
    ''' Despite its name, this handles KeyUp. Enter with at least 3 characters runs the name lookup,
    ''' and any other key refreshes the buttons, so Lookup_Name turns on as the third character is
    ''' typed.
    ''' </summary>
    Private Sub Drug_Name_KeyDown(sender As Object, e As KeyEventArgs) Handles Drug_Name.KeyUp
        If e.KeyCode = Keys.Enter And Drug_Name.Text.Trim.Length >= 3 Then
            Name_Lookup_Click(sender, Nothing)
        Else
            Set_buttons()
        End If
    End Sub

    ''' <summary>
    ''' Enter runs the lookup only when Set_buttons has enabled Lookup_NDC, that is, for a 9 to 11
    ''' character code on a record that is not inactive.
    ''' </summary>
    Private Sub NDC_Keyup(ByVal sender As System.Object, ByVal e As KeyEventArgs) Handles NDC_Code.KeyUp
        If e.KeyCode = Keys.Enter And Lookup_NDC.Enabled Then
            Lookup_NDC_Click(sender, Nothing, False)
        End If
    End Sub

    ''' <summary>
    ''' Shared handler for the edit fields, attached by Set_TextChanged_Handlers. It restarts the
    ''' logoff timer and recomputes Man_Status.
    ''' </summary>
    Private Sub All_Fields_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Reset_Auto_Logoff_Timer()
        Set_buttons()
        ' Man_Status is rebuilt from the stored value on every change, so undoing an edit removes
        ' its letter again. For example, stored "D" with a changed name gives "DN", and restoring
        ' the name gives back "D".
        Man_Status.Text = Orig_Man_Status
        ' Form is non-empty only after Choose_Click has taken a snapshot. Clear_Fields sets it to
        ' "", so no letters are added while no record is loaded.
        If NDC_Data_Orig_Values.Form.Trim.Length > 0 Then
            ' Comparisons ignore case and surrounding spaces, so "aspirin " matches "ASPIRIN".
            If Drug_Name.Text.Trim.ToUpper <> NDC_Data_Orig_Values.Name.Trim.ToUpper Then
                Man_Status.Text &= "N"
            End If
            If Drug_Desc.Text.Trim.ToUpper <> NDC_Data_Orig_Values.Desc.Trim.ToUpper Then
                Man_Status.Text &= "D"
            End If
            If Drug_Form.Text.Trim.ToUpper <> NDC_Data_Orig_Values.Form.Trim.ToUpper Then
                Man_Status.Text &= "F"
            End If
            If Drug_Side_effects.Text.Trim.ToUpper <> NDC_Data_Orig_Values.Side_Effects.Trim.ToUpper Then
                Man_Status.Text &= "S"
            End If
            If Drug_Mfg.Text.Trim.ToUpper <> NDC_Data_Orig_Values.Mfg.Trim.ToUpper Then
                Man_Status.Text &= "M"
            End If
            If Drug_Brand.Text.Trim.ToUpper <> NDC_Data_Orig_Values.Brand.Trim.ToUpper Then
                Man_Status.Text &= "B"
            End If
            If Drug_Generic.Text.Trim.ToUpper <> NDC_Data_Orig_Values.Generic.Trim.ToUpper Then
                Man_Status.Text &= "G"
            End If
            ' The schedule's current text is upper-cased but not trimmed before it is compared
            ' with the trimmed original.
            If CSA_Schedules.Text.ToUpper <> NDC_Data_Orig_Values.CSA_Schedule.Trim.ToUpper Then
                Man_Status.Text &= "C"
            End If
            If Drug_Imprint.Text.Trim.ToUpper <> NDC_Data_Orig_Values.Imprint.Trim.ToUpper Then
                Man_Status.Text &= "I"
            End If
            Set_buttons()
        End If
    End Sub

    ''' <summary>
    ''' Loads the Med_Combo selection into the fields from the parallel lists, then takes the
    ''' baseline for manual-change tracking.
    ''' </summary>
    Private Sub Choose_Click(sender As Object, e As EventArgs) Handles Choose_Button.Click
        Reset_Auto_Logoff_Timer()
        If Med_Combo.SelectedText.Length >= 0 Then
            ' The handlers are removed before the fields are filled, so loading does not run
            ' All_Fields_TextChanged against the previous record's snapshot. They are attached
            ' again at the end.
            Remove_TextChange_Handlers()
            Reset_Buttons(True)

            ' Every value comes from the same SelectedIndex, so this relies on the lists having
            ' been filled in step with Med_Combo.
            Drug_Name.Text = Rx_Name(Med_Combo.SelectedIndex)
            Drug_Desc.Text = Rx_Description(Med_Combo.SelectedIndex)
            NDC_Code.Text = Rx_NDC(Med_Combo.SelectedIndex)
            ' Reset_Buttons has just cleared Lookup_NDCNo. Setting it here marks the record as
            ' loaded for Set_buttons and the RxNav changes menu.
            Lookup_NDCNo = NDC_Code.Text
            Drug_Batch.Text = Rx_Batch(Med_Combo.SelectedIndex)
            Drug_Expiry.Text = Rx_Expiry(Med_Combo.SelectedIndex)
            Drug_Side_effects.Text = Rx_Side_Effects(Med_Combo.SelectedIndex)
            Drug_Brand.Text = Rx_Brand(Med_Combo.SelectedIndex)
            Drug_Generic.Text = RX_Generic(Med_Combo.SelectedIndex)
            Drug_Mfg.Text = Rx_Mfg(Med_Combo.SelectedIndex)
            Drug_Imprint.Text = Rx_Imprint(Med_Combo.SelectedIndex)
            ' Stored codes become list positions: Return_Index for processing, and Return_Schedule
            ' and Return_Hazard for the other two lists.
            Spc_Process.SelectedIndex = Return_Index(Rx_Spc_Process(Med_Combo.SelectedIndex))
            CSA_Schedules.SelectedIndex = Return_Schedule(Rx_CSA_Schedule(Med_Combo.SelectedIndex))
            Hazard_Drug.SelectedIndex = Return_Hazard(Rx_HD_Group(Med_Combo.SelectedIndex))
            Man_Status.Text = Manual_Status(Med_Combo.SelectedIndex)
            Caution_Statements.Text = Rx_Caution(Med_Combo.SelectedIndex)
            OTC.Checked = (Rx_OTC(Med_Combo.SelectedIndex) = "T")
            If Rx_Active(Med_Combo.SelectedIndex) = "F" Then
                Active_Text.Text = "Inactive"
                Active_Text.ForeColor = Color.Red
                Active_Inactive.Text = "Set NDC Active"
                Set_Fiels_Enabled(False)
            Else
                Active_Text.Text = "Active"
                Active_Text.ForeColor = Color.Green
                Active_Inactive.Text = "Set NDC Inactive"
                Set_Fiels_Enabled(True)
            End If
            ' The pill image and the custom fields are fetched separately for the loaded NDC.
            Get_Pill_Image(Photo_ID(Med_Combo.SelectedIndex))
            Get_Custom_Info(NDC_Code.Text)
            ' The form defaults to the first entry and is replaced by a case-insensitive match on
            ' the stored form when one exists.
            Drug_Form.SelectedIndex = 0

            For x = 0 To Drug_Form.Items.Count - 1
                If Rx_Form(Med_Combo.SelectedIndex).ToUpper = Drug_Form.Items(x).ToString.ToUpper Then
                    Drug_Form.SelectedIndex = x
                    Exit For
                End If
            Next

            ' The snapshot is taken from the controls after they are filled, so
            ' All_Fields_TextChanged compares against the same normalised text the user sees.
            NDC_Data_Orig_Values.Brand = Drug_Brand.Text
            NDC_Data_Orig_Values.CSA_Schedule = CSA_Schedules.Text
            NDC_Data_Orig_Values.Desc = Drug_Desc.Text
            NDC_Data_Orig_Values.Form = Drug_Form.Text
            NDC_Data_Orig_Values.Generic = Drug_Generic.Text
            NDC_Data_Orig_Values.HD_Group = Hazard_Drug.Text
            NDC_Data_Orig_Values.Imprint = Drug_Imprint.Text
            NDC_Data_Orig_Values.Mfg = Drug_Mfg.Text
            NDC_Data_Orig_Values.Name = Drug_Name.Text
            NDC_Data_Orig_Values.Side_Effects = Drug_Side_effects.Text

            ' The loaded Man_Status becomes the base that All_Fields_TextChanged appends to.
            Orig_Man_Status = Man_Status.Text
            ' For a non-OTC drug, Find_Family refills Med_Combo. For an OTC drug the list is
            ' emptied, so the chooser below is hidden.
            If Not OTC.Checked Then
                Find_Family(False)
            Else
                Med_Combo.Items.Clear()
            End If

            If Med_Combo.Items.Count > 0 Then
                Choose_Button.Enabled = True
                Choose_Button.Visible = True
                Med_Combo.Visible = True
                Lookup_Label.Visible = True
                Med_Combo.SelectedIndex = 0
            Else
                Choose_Button.Enabled = False
                Choose_Button.Visible = False
                Med_Combo.Visible = False
                Lookup_Label.Visible = False
            End If
            Drug_Name.Focus()
            New_In_Progress = False
            Button_scan.Visible = True
            ' The handlers are attached again only after the snapshot is taken, so the first real
            ' edit is compared against this record.
            Set_TextChanged_Handlers()
            Set_buttons()
        End If
    End Sub

    ''' <summary>
    ''' Each call adds one more subscription, so every caller removes the handlers first
    ''' (Choose_Click and Clear_Fields do this). Otherwise one edit would run All_Fields_TextChanged
    ''' several times.
    ''' </summary>
    Public Sub Set_TextChanged_Handlers()
        AddHandler Drug_Name.TextChanged, AddressOf All_Fields_TextChanged
        AddHandler Drug_Expiry.TextChanged, AddressOf All_Fields_TextChanged
        AddHandler Drug_Batch.TextChanged, AddressOf All_Fields_TextChanged
        AddHandler Drug_Side_effects.TextChanged, AddressOf All_Fields_TextChanged
        AddHandler Drug_Mfg.TextChanged, AddressOf All_Fields_TextChanged
        AddHandler Drug_Brand.TextChanged, AddressOf All_Fields_TextChanged
        AddHandler Spc_Process.SelectedIndexChanged, AddressOf All_Fields_TextChanged
        AddHandler Drug_Generic.TextChanged, AddressOf All_Fields_TextChanged
        AddHandler Drug_Imprint.TextChanged, AddressOf All_Fields_TextChanged
        AddHandler CSA_Schedules.SelectedIndexChanged, AddressOf All_Fields_TextChanged
        AddHandler Drug_Desc.TextChanged, AddressOf All_Fields_TextChanged
        AddHandler Drug_Form.SelectedIndexChanged, AddressOf All_Fields_TextChanged

    End Sub


    ''' <summary>
    ''' Values of the loaded record as shown after Choose_Click. All_Fields_TextChanged treats an
    ''' empty Form as "nothing loaded".
    ''' </summary>
    Private NDC_Data_Orig_Values As Global.Common.Non_SQL.NDCData_Struc

    ''' <summary>
    ''' NDC_Code is not in the shared handler set, so its edits only refresh the buttons and never
    ''' change Man_Status.
    ''' </summary>
    Private Sub NDC_Code_TextChanged(sender As Object, e As EventArgs) Handles NDC_Code.TextChanged
        Set_buttons()
    End Sub

    ''' <summary>
    ''' Lists the NDC table rows of the typed code (a 9-digit code lists its whole family) in
    ''' Med_Combo. An exact hit, or a single row, is chosen at once. A code found nowhere is
    ''' fetched from RxNav, then looked up again.
    ''' </summary>
    Private Sub Lookup_NDC_Click(sender As Object, e As EventArgs, Optional Exact As Boolean = False) Handles Lookup_NDC.Click
        Dim NDC As String = NDC_Code.Text.Trim
        Reset_Auto_Logoff_Timer()
        ' Codes under 9 characters are ignored. Set_buttons already keeps the button disabled for
        ' them.
        If NDC.Length < 9 Then Exit Sub
        ' A 9-digit code lists its whole family by prefix, for example "123456789" matches
        ' "12345678901" and "12345678902".
        If NDC.Length = 9 Then
            Fill_Med_Combo(" WHERE NDC_NO LIKE @NDC9 ORDER BY NDC_NO", NDC, NDC & "%")
        Else
            ' A 10- or 11-digit code matches itself or its 9-digit family row. For "12345678901"
            ' the parameters are that code and "123456789", and the descending order puts the
            ' longer code first.
            Fill_Med_Combo(" WHERE NDC_NO = @NDC OR NDC_NO = @NDC9 ORDER BY NDC_NO DESC", NDC, NDC.Substring(0, 9))
        End If

        If Med_Combo.Items.Count = 0 Then
            ' Not in the local table: RxNav adds an 11-digit NDC with its related NDCs when it
            ' knows it, and the lookup runs again. A new search form each time: its work runs on
            ' Shown, which a form raises only once.
            If NDC.Length = 11 Then
                Using Search As New RxNav_Search With {.ndc = NDC}
                    If Search.ShowDialog() = DialogResult.OK Then
                        Lookup_NDC_Click(sender, e, Exact)
                        Exit Sub
                    End If
                End Using
            End If
            MsgBox("No Medication matches your criteria", MsgBoxStyle.Exclamation, "Lookup Error")
            Exit Sub
        End If

        ' Found is the list position of the exact code, or -1. Math.Max selects the first row when
        ' there is no exact hit.
        Dim Found As Integer = Rx_NDC.IndexOf(NDC)
        Med_Combo.SelectedIndex = Math.Max(Found, 0)
        ' An exact hit, a single row or Exact from the command line loads the selection at once.
        ' Otherwise the chooser is shown for the user to pick.
        If Found >= 0 Or Med_Combo.Items.Count = 1 Or Exact Then
            Choose_Click(sender, e)
        Else
            Show_Choice()
        End If
    End Sub

    Private Sub Show_Choice()
        Med_Combo.Visible = True
        Choose_Button.Visible = True
        Choose_Button.Enabled = True
        Lookup_Label.Visible = True
    End Sub

    ''' <summary>
    ''' Fills Med_Combo and the Rx_ lists (in step) with the NDC rows that Where selects.
    ''' </summary>
    Private Sub Fill_Med_Combo(Where As String, NDC As String, NDC9 As String)
        ' Shared by the NDC lookup and the search dialog. The caller supplies the WHERE and ORDER
        ' BY text, which is appended straight after "FROM NDC".
        Dim objConnectors As New SQL_Connectors(1)
        Med_Combo.Items.Clear()
        ' Each parallel list is emptied with Med_Combo, keeping combo item i and entry i of every
        ' list tied to the same row.
        For Each Lst As IList In New IList() {Rx_Name, Rx_NDC, Rx_Description, Rx_Form, Rx_Batch, Rx_Expiry, Rx_Side_Effects, Rx_Mfg, Rx_Brand, RX_Generic, Rx_Spc_Process, Rx_CSA_Schedule, Rx_HD_Group, Rx_Imprint, Rx_Caution, Rx_OTC, Rx_Active, Photo_ID, Manual_Status}
            Lst.Clear()
        Next
        If Common.OpenConnection2(objConnectors.Conn, Common.Drug_DataBase, True, True) Then
            ' Both parameters are always added. A WHERE clause that does not use them simply
            ' ignores them, as the search dialog's does.
            objConnectors.Cmd.CommandText = "SELECT DRUG_NAME, NDC_NO, DRUG_DESC, DRUG_FORM, DRUG_BATCH, DRUG_EXPIRY, SIDE_EFFECTS, BRAND_NAME, DRUG_MFG, SPC_PROCESS, GENERIC_NAME, CSA_SCHEDULE, IMPRINT, PHOTO_ID, MANUAL_STATUS, CAUTION, MATCH11, ACTIVE, HD_GROUP FROM NDC" & Where
            objConnectors.Cmd.Parameters.AddWithValue("@NDC", NDC)
            objConnectors.Cmd.Parameters.AddWithValue("@NDC9", NDC9)
            objConnectors.Rdr = objConnectors.Cmd.ExecuteReader()
            Do While objConnectors.Rdr.Read()
                ' Entries read "NDC-name-description". Unlike the name lookup, no OTC marker is
                ' added.
                Med_Combo.Items.Add(objConnectors.Rdr.Item(1).ToString.Trim & "-" & objConnectors.Rdr.Item(0).ToString.Trim & "-" & objConnectors.Rdr.Item(2).ToString.Trim)
                Rx_Name.Add(objConnectors.Rdr.Item(0).ToString)
                Rx_NDC.Add(objConnectors.Rdr.Item(1).ToString)
                ' An empty description falls back to the drug name, the same rule the name lookup
                ' uses.
                Rx_Description.Add(If(objConnectors.Rdr.Item(2).ToString.Trim.Length = 0, objConnectors.Rdr.Item(0).ToString, objConnectors.Rdr.Item(2).ToString))
                Rx_Form.Add(objConnectors.Rdr.Item(3).ToString)
                Rx_Batch.Add(objConnectors.Rdr.Item(4).ToString)
                Rx_Expiry.Add(objConnectors.Rdr.Item(5).ToString)
                Rx_Side_Effects.Add(objConnectors.Rdr.Item(6).ToString)
                Rx_Brand.Add(objConnectors.Rdr.Item(7).ToString)
                Rx_Mfg.Add(objConnectors.Rdr.Item(8).ToString)
                Rx_Spc_Process.Add(objConnectors.Rdr.Item(9).ToString)
                RX_Generic.Add(objConnectors.Rdr.Item(10).ToString)
                Rx_CSA_Schedule.Add(objConnectors.Rdr.Item(11).ToString)
                Rx_Imprint.Add(objConnectors.Rdr.Item(12).ToString)
                Photo_ID.Add(CInt(objConnectors.Rdr.Item(13)))
                Manual_Status.Add(objConnectors.Rdr.Item(14).ToString)
                Rx_Caution.Add(objConnectors.Rdr.Item(15).ToString)
                Rx_OTC.Add(objConnectors.Rdr.Item(16).ToString)
                Rx_Active.Add(objConnectors.Rdr.Item(17).ToString)
                Rx_HD_Group.Add(objConnectors.Rdr.Item(18).ToString)
            Loop
            objConnectors.Rdr.Close()
            objConnectors.Conn.Close()
        End If
        objConnectors.Dispose()
    End Sub

    ''' <summary>
    ''' The search dialog's criteria (name, schedule, processing) list the matching NDCs to choose
    ''' from.
    ''' </summary>
    Private Sub SearchToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SearchToolStripMenuItem.Click
        Reset_Auto_Logoff_Timer()
        ' Cancelling, or a result that is only "WHERE" (no criteria chosen), ends the search
        ' without touching the list.
        If Search_Dlg.ShowDialog() <> DialogResult.OK OrElse Search_Dlg.Res.Trim = "WHERE" Then Exit Sub
        ' The search needs no NDC parameters, so empty strings are passed.
        Fill_Med_Combo(Search_Dlg.Res & " ORDER BY NDC_NO", "", "")
        If Med_Combo.Items.Count = 0 Then
            MsgBox("No Medication matches your criteria", MsgBoxStyle.Exclamation, "Lookup Error")
        Else
            Med_Combo.SelectedIndex = 0
            Show_Choice()
        End If
    End Sub

    ''' <summary>
    ''' Compares the loaded 11-digit NDC with RxNav and copies the chosen RxNav values (the
    ''' RxNav_Changes letters) into the fields, to be saved with OK.
    ''' </summary>
    Private Sub RxNavChangesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RxNavChangesToolStripMenuItem.Click
        Dim Res As Global.Common.Non_SQL.RxNav_NDCData_Struc
        Reset_Auto_Logoff_Timer()
        ' Lookup_NDCNo is set only by Choose_Click, so this requires an 11-digit record that has
        ' actually been loaded.
        If Lookup_NDCNo.Length <> 11 Then
            MsgBox("Lookup an 11-digit NDC first", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' The search form runs in its "REVAL" mode for the loaded NDC, and its NDCRes is read
        ' after the dialog closes.
        Using Search As New RxNav_Search With {.ndc = Lookup_NDCNo, .RxNAvFunction = "REVAL"}
            Search.ShowDialog()
            Res = Search.NDCRes
        End Using
        ' An empty or missing name in the result is taken to mean RxNav returned nothing for this
        ' NDC.
        If String.IsNullOrEmpty(Res.Name) Then
            MsgBox("No RxNav information for this NDC", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Using Chg As New RxNav_Changes
            Chg.Drug_Name.Text = Drug_Name.Text : Chg.New_Drug_Name.Text = Res.Name
            Chg.Drug_Desc.Text = Drug_Desc.Text : Chg.New_Drug_Desc.Text = Res.Desc
            Chg.Drug_Form.Text = Drug_Form.Text : Chg.New_Drug_Form.Text = Res.Form
            Chg.Drug_Brand.Text = Drug_Brand.Text : Chg.New_Brand.Text = Res.Brand
            Chg.Drug_Generic.Text = Drug_Generic.Text : Chg.New_Generic.Text = Res.Generic
            Chg.Drug_Mfg.Text = Drug_Mfg.Text : Chg.New_Mfg.Text = Res.Mfg
            Chg.Drug_Imprint.Text = Drug_Imprint.Text : Chg.New_Imprimt.Text = Res.Imprint
            ' The RxNav schedule is converted with Return_Schedule so that both schedule lists use
            ' the same index positions.
            Chg.csa_schedule.Text = CSA_Schedules.Text : Chg.New_CSA.SelectedIndex = Return_Schedule(Res.CSA_Schedule)
            If Chg.ShowDialog() <> DialogResult.OK Then Exit Sub
            ' To_Apply uses the same letters as Man_Status. Because the text-change handlers are
            ' attached, each applied field also adds its letter to Man_Status.
            If Chg.To_Apply.Contains("N") Then Drug_Name.Text = Chg.New_Drug_Name.Text
            If Chg.To_Apply.Contains("D") Then Drug_Desc.Text = Chg.New_Drug_Desc.Text
            ' A form is applied only when it already exists in Drug_Form's list. An unknown form
            ' leaves the current selection in place.
            If Chg.To_Apply.Contains("F") AndAlso Drug_Form.Items.Contains(Chg.New_Drug_Form.Text) Then Drug_Form.SelectedItem = Chg.New_Drug_Form.Text
            If Chg.To_Apply.Contains("B") Then Drug_Brand.Text = Chg.New_Brand.Text
            If Chg.To_Apply.Contains("G") Then Drug_Generic.Text = Chg.New_Generic.Text
            If Chg.To_Apply.Contains("M") Then Drug_Mfg.Text = Chg.New_Mfg.Text
            If Chg.To_Apply.Contains("I") Then Drug_Imprint.Text = Chg.New_Imprimt.Text
            If Chg.To_Apply.Contains("C") Then CSA_Schedules.SelectedIndex = Chg.New_CSA.SelectedIndex
        End Using
        Set_buttons()
    End Sub

    Private Sub Clear_Button_Click(sender As Object, e As EventArgs) Handles Clear_Button.Click
        Reset_Auto_Logoff_Timer()
        Clear_Fields()
    End Sub

    ''' <summary>
    ''' Empties every field and starts again from a blank, unloaded record.
    ''' </summary>
    Private Sub Clear_Fields()
        ' Handlers are removed first, so blanking the fields does not append Man_Status letters.
        ' They are attached again just before the final Set_buttons.
        Remove_TextChange_Handlers()
        For Each Field As TextBox In New TextBox() {NDC_Code, Drug_Name, Drug_Desc, Drug_Batch, Drug_Expiry, Drug_Side_effects, Caution_Statements, Drug_Brand, Drug_Mfg, Drug_Generic, Drug_Imprint, Custom1, Custom2, Custom3, Man_Status}
            Field.Text = ""
        Next
        ' The form list may be empty when this runs, so index 0 is set only when there is an item.
        If Drug_Form.Items.Count > 0 Then Drug_Form.SelectedIndex = 0
        Spc_Process.SelectedIndex = 0
        CSA_Schedules.SelectedIndex = 6
        Hazard_Drug.SelectedIndex = 0
        OTC.Checked = False
        Pill_Photo.Image = Nothing
        Pill_Photo.Tag = "NO_IMAGE"
        Pill_Photo.Visible = False
        Med_Combo.Items.Clear()
        ' Assigning Nothing resets the structures to their default values, which leaves their
        ' string fields set to Nothing.
        NDC_Data = Nothing
        NDC_Data_Orig_Values = Nothing
        ' Form must be "" rather than Nothing because All_Fields_TextChanged calls Form.Trim, and
        ' this empty value is what marks "nothing loaded".
        NDC_Data_Orig_Values.Form = ""
        Orig_Man_Status = ""
        New_In_Progress = False
        Manual_Image = False
        Reset_Buttons(True)
        Set_Fiels_Enabled(True)
        NDC_Code.Enabled = True
        Drug_Name.Enabled = True
        Button_scan.Visible = False
        ' The handlers are attached again so that the next Choose_Click can remove them in step.
        Set_TextChanged_Handlers()
        Set_buttons()
        NDC_Code.Focus()
    End Sub

    ''' <summary>
    ''' Forgets the loaded record (Lookup_NDCNo) and its active state; Hide_Choice also hides the
    ''' lookup chooser.
    ''' </summary>
    Private Sub Reset_Buttons(Hide_Choice As Boolean)
        ' An empty Lookup_NDCNo means "no loaded record" to Set_buttons and to the RxNav changes
        ' menu.
        Lookup_NDCNo = ""
        Active_Text.Text = ""
        If Hide_Choice Then
            Med_Combo.Visible = False
            Choose_Button.Visible = False
            Lookup_Label.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' NDC_Code and Drug_Name are not in this list, so the caller decides whether the lookup fields
    ''' stay usable.
    ''' </summary>
    Private Sub Set_Fiels_Enabled(Enable As Boolean)
        For Each Field As Control In New Control() {Drug_Desc, Drug_Form, Drug_Batch, Drug_Expiry, Drug_Side_effects, Caution_Statements, Drug_Brand, Drug_Mfg, Drug_Generic, Drug_Imprint, Spc_Process, CSA_Schedules, Hazard_Drug, OTC, Custom1, Custom2, Custom3, Button_scan}
            Field.Enabled = Enable
        Next
    End Sub

    ''' <summary>
    ''' "E": this exact NDC is stored; "W": stored, and other NDCs share its first 9 digits;
    ''' "F": only NDCs sharing its first 9 digits are stored; "N": none.
    ''' </summary>
    Private Function NDC_Already_Exist(NDC As String) As String
        Dim objConnectors As New SQL_Connectors(1)
        Dim Exact As Integer = 0
        Dim Family As Integer = 0
        ' A code under 9 characters, or a failed connection, leaves both counts at 0 and returns
        ' "N".
        If NDC.Length >= 9 AndAlso Common.OpenConnection2(objConnectors.Conn, Common.Drug_DataBase, True, True) Then
            ' A single scan over the 9-digit family counts the exact match and its siblings. For
            ' "12345678901" with rows ...901 and ...902 stored, the counts are 1 and 1, giving
            ' "W".
            objConnectors.Cmd.CommandText = "SELECT SUM(CASE WHEN NDC_NO = @NDC THEN 1 ELSE 0 END), SUM(CASE WHEN NDC_NO <> @NDC THEN 1 ELSE 0 END) FROM NDC WHERE NDC_NO LIKE @NDC9"
            objConnectors.Cmd.Parameters.AddWithValue("@NDC", NDC)
            objConnectors.Cmd.Parameters.AddWithValue("@NDC9", NDC.Substring(0, 9) & "%")
            objConnectors.Rdr = objConnectors.Cmd.ExecuteReader()
            ' SUM over no rows returns NULL in SQLite. The DBNull check leaves both counts at 0 in
            ' that case.
            If objConnectors.Rdr.Read() AndAlso Not IsDBNull(objConnectors.Rdr.Item(0)) Then
                Exact = CInt(objConnectors.Rdr.Item(0))
                Family = CInt(objConnectors.Rdr.Item(1))
            End If
            objConnectors.Rdr.Close()
            objConnectors.Conn.Close()
        End If
        objConnectors.Dispose()
        If Exact > 0 Then Return If(Family > 0, "W", "E")
        Return If(Family > 0, "F", "N")
    End Function

    Private Sub Active_Inactive_Click(sender As Object, e As EventArgs) Handles Active_Inactive.Click
        Dim objConnectors As New SQL_Connectors(1)
        ' The new state is the opposite of the one shown: a record showing "Inactive" becomes
        ' active.
        Dim Now_Active As Boolean = (Active_Text.Text = "Inactive")
        Reset_Auto_Logoff_Timer()
        If Common.OpenConnection2(objConnectors.Conn, Common.Drug_DataBase, True, True) Then
            ' The row's LAST_UPDT is stamped with the current local time in "yyyy-MM-dd HH:mm:ss"
            ' form together with the new ACTIVE flag ("T" or "F").
            objConnectors.Cmd.CommandText = "UPDATE NDC SET ACTIVE = @ACTIVE, LAST_UPDT = @UPDT WHERE NDC_NO = @NDC"
            objConnectors.Cmd.Parameters.AddWithValue("@ACTIVE", If(Now_Active, "T", "F"))
            objConnectors.Cmd.Parameters.AddWithValue("@UPDT", Format(Now, "yyyy-MM-dd HH:mm:ss"))
            objConnectors.Cmd.Parameters.AddWithValue("@NDC", NDC_Code.Text)
            objConnectors.Cmd.ExecuteNonQuery()
            objConnectors.Conn.Close()
        End If
        objConnectors.Dispose()
        Common.Update_Config_Chg_Tstmp("D", -1)
        ' The label, colour and toggle text are set to match what was written, so the next click
        ' reverses it.
        Active_Text.Text = If(Now_Active, "Active", "Inactive")
        Active_Text.ForeColor = If(Now_Active, Color.Green, Color.Red)
        Active_Inactive.Text = If(Now_Active, "Set NDC Inactive", "Set NDC Active")
        Set_Fiels_Enabled(Now_Active)
        ' The lookup fields are turned back on in both states. Set_buttons then disables them
        ' again if the record is now inactive.
        NDC_Code.Enabled = True
        Drug_Name.Enabled = True
        Set_buttons()
    End Sub

    Private Sub Picture_Btn_Click(sender As Object, e As EventArgs) Handles Picture_Btn.Click
        Reset_Auto_Logoff_Timer()
        ' The webcam dialog opens with the current photo as its starting image.
        WebCam.Initial_Image = Pill_Photo.Image
        WebCam.ShowDialog()
        Set_buttons()
    End Sub

    ''' <summary>
    ''' Import and Change both take a picture file and store it as this NDC's pill photo.
    ''' </summary>
    Private Sub Import_Pic_Btn_Click(sender As Object, e As EventArgs) Handles Import_Pic_Btn.Click, Chg_Photo.Click
        Reset_Auto_Logoff_Timer()
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Manual_Image = True
            ' The file's image is copied into a new Bitmap and the original is disposed, which
            ' releases the lock Image.FromFile holds on the file before the copy is saved.
            Using Img As Image = Image.FromFile(OpenFileDialog1.FileName)
                Save_And_Send_Photo(NDC_Code.Text, New Bitmap(Img))
            End Using
            Set_buttons()
        End If
    End Sub

    Private Sub Clr_Photo_Click(sender As Object, e As EventArgs) Handles Clr_Photo.Click
        Reset_Auto_Logoff_Timer()
        ' The placeholder image and the "NO_IMAGE" tag are set only when the clear succeeds. The
        ' tag makes Set_buttons offer Import instead of Change and Clear.
        If Common.Clear_Pill_Photo(NDC_Code.Text) Then
            Pill_Photo.Image = My.Resources.no_image
            Pill_Photo.Tag = "NO_IMAGE"
        End If
        Set_buttons()
    End Sub

    Private Sub BatchExpiryReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BatchExpiryReportToolStripMenuItem.Click
        Reset_Auto_Logoff_Timer()
        ' The batch expiry report runs entirely inside PrintAll_Dialog.
        PrintAll_Dialog.ShowDialog()
    End Sub

    Private Sub PillPhotosDatabaseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PillPhotosDatabaseToolStripMenuItem.Click
        Reset_Auto_Logoff_Timer()
        Try
            ' The updater is started from the program folder, with backslashes turned into the
            ' platform's separator. A failure to start it is only reported in a message box.
            Process.Start(New ProcessStartInfo((ProgramDir & "\Pill_Photos_Updater.exe").Replace("\", IO.Path.DirectorySeparatorChar)) With {.WorkingDirectory = ProgramDir})
        Catch ex As Exception
            MsgBox("Pill Photos Updater could not Start" & vbCrLf & "Error : " & ex.Message, MsgBoxStyle.OkOnly)
        End Try
    End Sub

End Class
