' Sets up and drives the report-settings form. Initialize_Form detaches every handler and runs
' Initialize_Data, which checks the database connection, applies security, fills the configuration
' list and loads the current configuration. It then attaches the handlers again and clears the
' pending save commands and change list. Set_All_change_Handlers and Remove_All_change_Handlers
' wire Config_Changed to every editable control that FindControlRecursive finds, and
' Config_Changed decides whether a change reloads, validates or is ignored. The remaining handlers
' show or hide dependent MAR, controlled-drug and QOH controls and fill or clear image paths.
Option Explicit On
Imports Common
Imports Common.Non_SQL

Partial Module Main_Module

    Public Sub Initialize_Data()
        ' The list is cleared before "CONFIG_LIST" is added, so calling this again does not leave
        ' duplicate entries.
        Config_Ignore_List.Clear()
        Config_Ignore_List.Add("CONFIG_LIST")
        Dflt.RxList_Fields.AddRange(Common.Config_Create_Report_Fields(Common.Add_Default_Rxlist_Fields))
        Dflt.PRN_Med_Sheet_Columns.AddRange(Common.Add_Default_PRN_Sheet_Fields)

        ' The connection counts as valid only when the result splits on "|" into exactly four
        ' parts. For example, "a|b|c|d" gives 4 and passes, while an empty string gives 1 part and
        ' fails.
        Valid_Connection = Split(Common.Test_DBMS_Connection, "|").Length = 4
        If Not Valid_Connection Then
            MsgBox("Invalid Database Connection.  Please fix this connection before doing anything else")
            ' Leaving here skips config loading, the user check and the handler setup that follow.
            Exit Sub
        End If
        Randomize()
        If Not Valid_Connection Then
            MsgBox("Invalid Database Connection.  Please fix this connection before doing anything else")
        End If
        Common.Exec_Load_Common_Config(Config.Common)
        ' With security on, the user must be granted "REPORT SETTINGS" or the form closes. Without
        ' security, a "Public" user is authenticated instead and Can_Edit is left as it is.
        If Config.Common.Security Then
            pUserProfile = usrProfile.Validate_Authentification("REPORT SETTINGS")
            If Not pUserProfile.Function_Authorized Then
                MsgBox("You are not authorized to this function. Please Logon with a valid userid.")
                Form1.Close()
                Exit Sub
            End If
            ' Editing is allowed only when Function_List holds the exact string "REPORT SETTINGS";
            ' any other entry, or an empty list, leaves Can_Edit False.
            Can_Edit = False
            For i As Integer = 0 To pUserProfile.Function_List.Count - 1
                If pUserProfile.Function_List(i) = "REPORT SETTINGS" Then
                    Can_Edit = True
                End If
            Next
            Set_Leave_Open_Fields()
            ' Set_Leave_Open_Fields runs first so that Main_Leave_Open is filled before visibility
            ' is set from it and Can_Edit.
            Cmn_NonSQL.Set_Field_Visibility_Based_On_Security(Form1, Main_Leave_Open, Can_Edit)
        Else
            pUserProfile = usrProfile.Authenticate_User("Public", "Public", "", Config.Common)
        End If

        Dim Temp_Cfg_List As List(Of Cfg_Mgr_Struc) = New List(Of Cfg_Mgr_Struc)
        Temp_Cfg_List.AddRange(Common.Get_Config_List)
        Form1.Config_List.Items.Clear()
        ' The list box shows only the config names, in the order Get_Config_List returned them.
        For i As Integer = 0 To Temp_Cfg_List.Count - 1
            Form1.Config_List.Items.Add(Temp_Cfg_List(i).Cfg_Name)
        Next
        Curr_Cfg_No = Common.Get_Config_Mgr.Cfg_No

        ' A timeout of zero or less turns the timer off and attaches no handler.
        If Config.Common.Security_Auto_Logoff > 0 Then
            Auto_Logoff_Timer.Enabled = True
            AddHandler Auto_Logoff_Timer.Elapsed, AddressOf Auto_Logoff_Timer_Tick
        Else
            Auto_Logoff_Timer.Enabled = False
        End If
        ' Change handlers are detached before Load_Config, so values written into controls during
        ' the load do not reach Config_Changed.
        Remove_All_change_Handlers()
        Load_Config(Curr_Cfg_No)
        ' Called directly, with Form1 as sender and no event args, so the controls that depend on
        ' the intake-hour option match the values just loaded.
        MAR_Intake_Hour_CheckedChanged(Form1, Nothing)
        Form1.ToolTip1.Active = True
        MAR_Intake_Hour_CheckedChanged(Form1, Nothing)
    End Sub
    ''' <summary>
    ''' Applies the font stored in Config.Rpt to the grid or text control of each report section.
    ''' Most sections have a top and a bottom pair, and MAR and MOR also have a second top and a
    ''' signature font.
    ''' </summary>
    Public Sub Set_Fonts_Everywhere()
        Set_Grid_Font(Form1.MAR_Bot_Text, Config.Rpt.MAR_Bot_Font)
        Set_Grid_Font(Form1.MAR_Top_Text, Config.Rpt.MAR_Top_Font)
        Set_Grid_Font(Form1.MAR_Top2_Text, Config.Rpt.MAR_Top2_Font)
        Set_Grid_Font(Form1.MAR_Sig_Text, Config.Rpt.MAR_Sig_Font)

        Set_Grid_Font(Form1.MOR_Bot_Text, Config.Rpt.MOR_Bot_Font)
        Set_Grid_Font(Form1.MOR_Top_Text, Config.Rpt.MOR_Top_Font)
        Set_Grid_Font(Form1.MOR_Top2_Text, Config.Rpt.MOR_Top2_Font)
        Set_Grid_Font(Form1.MOR_Sig_Text, Config.Rpt.MOR_Sig_Font)

        Set_Grid_Font(Form1.HDR2_Bot_Text, Config.Rpt.HDR2_Bot_Font)
        Set_Grid_Font(Form1.HDR2_Top_Text, Config.Rpt.HDR2_Top_Font)

        Set_Grid_Font(Form1.Pos_Bot_Text, Config.Rpt.POS_Bot_Font)
        Set_Grid_Font(Form1.POS_Top, Config.Rpt.POS_Top_Font)

        Set_Grid_Font(Form1.QOH_BOT_TEXT, Config.Rpt.QOH_Bot_Font)
        Set_Grid_Font(Form1.QOH_TOP_TEXT, Config.Rpt.QOH_Top_Font)

        Set_Grid_Font(Form1.POC_Bot, Config.Rpt.POC_Bot_Font)
        Set_Grid_Font(Form1.POC_Top, Config.Rpt.POC_Top_Font)

        Set_Grid_Font(Form1.Profile_Bot_Text, Config.Rpt.Profile_Bot_Font)
        Set_Grid_Font(Form1.Profile_Top_Text, Config.Rpt.Profile_Top_Font)

        Set_Grid_Font(Form1.RXList_Top_Text, Config.Rpt.RXlist_Top_Font)
        Set_Grid_Font(Form1.RxList_Bot_Text, Config.Rpt.Rxlist_Bot_Font)

        Set_Grid_Font(Form1.PRN_Med_Sheet_Top_Text, Config.Rpt.PRN_Med_Sheet_Top_Font)
        Set_Grid_Font(Form1.PRN_Med_Sheet_Bot_Text, Config.Rpt.PRN_Med_Sheet_Bot_Font)

        Set_Grid_Font(Form1.MDC_Bot_Text, Config.Rpt.MDC_Bot_Font)
        Set_Grid_Font(Form1.MDC_Top_Text, Config.Rpt.MDC_Top_Font)

        Set_Grid_Font(Form1.MVR_TOP, Config.Rpt.MVR_Top_Font)
        Set_Grid_Font(Form1.MVR_BOT_Text, Config.Rpt.MVR_Bot_Font)


    End Sub
    ''' <summary>
    ''' Attaches Config_Changed to the change event of each editable control type on Form1. Each
    ''' call adds another subscription, so it must follow Remove_All_change_Handlers, or one edit
    ''' would run Config_Changed more than once.
    ''' </summary>
    Public Sub Set_All_change_Handlers()
        Dim ctrl_counter As Integer = 0
        Dim ctrl_Temp_List As List(Of Control) = New List(Of Control)
        For Each ctrl_item As TextBox In Main_Module.FindControlRecursive(ctrl_Temp_List, Form1, GetType(TextBox))
            AddHandler ctrl_item.TextChanged, AddressOf Config_Changed
            ctrl_counter += 1
        Next
        ' The shared list must be cleared between passes. Otherwise it would still hold controls
        ' of the previous type, and the typed For Each cast would fail on them.
        ctrl_Temp_List.Clear()
        For Each ctrl_item As MaskedTextBox In Main_Module.FindControlRecursive(ctrl_Temp_List, Form1, GetType(MaskedTextBox))
            AddHandler ctrl_item.TextChanged, AddressOf Config_Changed
            ctrl_counter += 1
        Next
        ctrl_Temp_List.Clear()
        For Each ctrl_item As NumericUpDown In Main_Module.FindControlRecursive(ctrl_Temp_List, Form1, GetType(NumericUpDown))
            AddHandler ctrl_item.ValueChanged, AddressOf Config_Changed
            ctrl_counter += 1
        Next
        ctrl_Temp_List.Clear()
        For Each ctrl_item As ComboBox In Main_Module.FindControlRecursive(ctrl_Temp_List, Form1, GetType(ComboBox))
            AddHandler ctrl_item.SelectedIndexChanged, AddressOf Config_Changed
            ctrl_counter += 1
        Next
        ctrl_Temp_List.Clear()
        For Each ctrl_item As CheckBox In Main_Module.FindControlRecursive(ctrl_Temp_List, Form1, GetType(CheckBox))
            AddHandler ctrl_item.CheckedChanged, AddressOf Config_Changed
            ctrl_counter += 1
        Next
        ctrl_Temp_List.Clear()
        For Each ctrl_item As RadioButton In Main_Module.FindControlRecursive(ctrl_Temp_List, Form1, GetType(RadioButton))
            AddHandler ctrl_item.CheckedChanged, AddressOf Config_Changed
            ctrl_counter += 1
        Next
        ctrl_Temp_List.Clear()
        For Each ctrl_item As TabControl In Main_Module.FindControlRecursive(ctrl_Temp_List, Form1, GetType(TabControl))
            AddHandler ctrl_item.TabIndexChanged, AddressOf Config_Changed
            ctrl_counter += 1
        Next
        ctrl_Temp_List.Clear()
        ' Grids raise changes through three events, so cell edits, added rows and removed rows all
        ' count as configuration changes.
        For Each ctrl_item As DataGridView In Main_Module.FindControlRecursive(ctrl_Temp_List, Form1, GetType(DataGridView))
            AddHandler ctrl_item.CellValueChanged, AddressOf Config_Changed
            AddHandler ctrl_item.RowsAdded, AddressOf Config_Changed
            AddHandler ctrl_item.RowsRemoved, AddressOf Config_Changed
            ctrl_counter += 1
        Next
        ctrl_Temp_List.Clear()
        For Each ctrl_item As DateTimePicker In Main_Module.FindControlRecursive(ctrl_Temp_List, Form1, GetType(DateTimePicker))
            AddHandler ctrl_item.ValueChanged, AddressOf Config_Changed
            ctrl_counter += 1
        Next
        ctrl_counter += 1
    End Sub
    ''' <summary>
    ''' Mirrors Set_All_change_Handlers type by type and event by event. RemoveHandler does nothing
    ''' for a handler that was never attached, so this can run before any handlers exist.
    ''' </summary>
    Public Sub Remove_All_change_Handlers()
        Dim ctrl_Temp_List As List(Of Control) = New List(Of Control)
        For Each ctrl_item As TextBox In Main_Module.FindControlRecursive(ctrl_Temp_List, Form1, GetType(TextBox))
            RemoveHandler ctrl_item.TextChanged, AddressOf Config_Changed
        Next
        ctrl_Temp_List.Clear()
        For Each ctrl_item As MaskedTextBox In Main_Module.FindControlRecursive(ctrl_Temp_List, Form1, GetType(MaskedTextBox))
            RemoveHandler ctrl_item.TextChanged, AddressOf Config_Changed
        Next
        ctrl_Temp_List.Clear()
        For Each ctrl_item As NumericUpDown In Main_Module.FindControlRecursive(ctrl_Temp_List, Form1, GetType(NumericUpDown))
            RemoveHandler ctrl_item.ValueChanged, AddressOf Config_Changed
        Next
        ctrl_Temp_List.Clear()
        For Each ctrl_item As ComboBox In Main_Module.FindControlRecursive(ctrl_Temp_List, Form1, GetType(ComboBox))
            RemoveHandler ctrl_item.SelectedIndexChanged, AddressOf Config_Changed
        Next
        ctrl_Temp_List.Clear()
        For Each ctrl_item As CheckBox In Main_Module.FindControlRecursive(ctrl_Temp_List, Form1, GetType(CheckBox))
            RemoveHandler ctrl_item.CheckedChanged, AddressOf Config_Changed
        Next
        ctrl_Temp_List.Clear()
        For Each ctrl_item As RadioButton In Main_Module.FindControlRecursive(ctrl_Temp_List, Form1, GetType(RadioButton))
            RemoveHandler ctrl_item.CheckedChanged, AddressOf Config_Changed
        Next
        ctrl_Temp_List.Clear()
        For Each ctrl_item As TabControl In Main_Module.FindControlRecursive(ctrl_Temp_List, Form1, GetType(TabControl))
            RemoveHandler ctrl_item.TabIndexChanged, AddressOf Config_Changed
        Next
        ctrl_Temp_List.Clear()
        For Each ctrl_item As DataGridView In Main_Module.FindControlRecursive(ctrl_Temp_List, Form1, GetType(DataGridView))
            RemoveHandler ctrl_item.CellValueChanged, AddressOf Config_Changed
            RemoveHandler ctrl_item.RowsAdded, AddressOf Config_Changed
            RemoveHandler ctrl_item.RowsRemoved, AddressOf Config_Changed
        Next
        ctrl_Temp_List.Clear()
        For Each ctrl_item As DateTimePicker In Main_Module.FindControlRecursive(ctrl_Temp_List, Form1, GetType(DateTimePicker))
            RemoveHandler ctrl_item.ValueChanged, AddressOf Config_Changed
        Next
    End Sub
    ''' <summary>
    ''' Walks the control tree depth first, adding a parent before its children, and collects
    ''' controls whose runtime type is exactly ctrlType. Derived types do not match. It appends to
    ''' the list it is given and returns that same list, so callers clear it between searches. A
    ''' Nothing parent returns the list unchanged.
    ''' </summary>
    Function FindControlRecursive(ByVal list As List(Of Control), ByVal parent As Control, ByVal ctrlType As Type) As List(Of Control)
        If parent Is Nothing Then Return list
        If parent.GetType Is ctrlType Then
            list.Add(parent)
        End If
        For Each ctl As Control In parent.Controls
            FindControlRecursive(list, ctl, ctrlType)
        Next
        Return list
    End Function
    Public Sub Initialize_Form()
        ' Handlers are removed before Initialize_Data, and again right before Set_Handlers, so the
        ' setup steps run without them and each handler ends up attached once.
        Remove_Handlers()
        Initialize_Data()
        Form1.TabControl1.SelectedIndex = 0
        Remove_Handlers()
        Set_Handlers()
        Set_All_change_Handlers()
        ' Starts the form with no pending save commands or recorded changes, whatever the setup
        ' steps left behind.
        Save_Cfg_Cmds.Clear()
        Config_Change_List.Clear()
    End Sub
    ''' <summary>
    ''' Handles every tracked control. The branch is chosen by the upper-cased sender name, which is
    ''' read late-bound from an Object. Changes are dropped while Validating is set, and every other
    ''' change resets the auto-logoff timer.
    ''' </summary>
    Private Sub Config_Changed(sender As Object, e As System.EventArgs)
        If Validating Then Exit Sub
        Reset_Auto_Logoff_Timer()
        If sender.name.ToString.ToUpper.StartsWith("QM_") Then
            'Doing nothing
        ElseIf sender.name.ToString.ToUpper = "CONFIG_LIST" Then
            Remove_All_change_Handlers()
            Remove_Handlers()
            Change_Of_Config(Form1, Nothing)
            Common.DoEvents()
            Remove_Handlers()
            Set_All_change_Handlers()
            Set_Handlers()
            Save_Cfg_Cmds.Clear()
            Config_Change_List.Clear()

        ElseIf Not In_Ignore_List(sender.name.ToUpper, Config_Ignore_List) Then
            ' Pending commands and the change list are cleared before Validate_Change_In_Config
            ' builds them again.
            Save_Cfg_Cmds.Clear()
            Config_Change_List.Clear()
            Validate_Change_In_Config()
        Else
            ' Ignored controls only get their handlers cycled, with DoEvents between the removal
            ' and the reattachment.
            Remove_All_change_Handlers()
            Common.DoEvents()
            Set_All_change_Handlers()
        End If
    End Sub


    ''' <summary>
    ''' Each QM_ handler shows a fixed information box and changes no setting.
    ''' </summary>
    Private Sub QM_Mar_ALL_Meds_Click(sender As System.Object, e As System.EventArgs)
        MsgBox("By default, only Meds printing on the Zentaza Label will print in the MAR.  By choosing this option, you allow ALL Meds passed through standard interface or Meds defined in the Patient Database of the Patient Profile to be printed in the MAR.  At the time of print, you will still have the chance to change the Meds selected", vbInformation)
    End Sub
    Private Sub QM_MOR_ALL_Meds_Click(sender As System.Object, e As System.EventArgs)
        MsgBox("By default, only Meds printing on the Zentaza Label will print in the MOR.  By choosing this option, you allow ALL Meds passed through standard interface or Meds defined in the Patient Database of the Patient Profile to be printed in the MOR.  At the time of print, you will still have the chance to change the Meds selected", vbInformation)
    End Sub
    Private Sub QM_Mar_ALLergies_Usage_Click(sender As Object, e As System.EventArgs)
        MsgBox("This option will print the Allergies if they are entered in the Patient Profile. Otherwise, it will use the Text entered below.  It will be one or the other, not both", vbInformation)
    End Sub
    Private Sub QM_POS_ALL_Meds_Click(sender As System.Object, e As System.EventArgs)
        MsgBox("By default, only Meds printing on the Zentaza Label will print in the POS.  By choosing this option, you allow ALL Meds passed through standard interface or Meds defined in the Patient Database of the Patient Profile to be printed in the MAR.  At the time of print, you will still have the chance to change the Meds selected", vbInformation)
    End Sub
    ''' <summary>
    ''' When doses are used as labels, the box count is fixed at -1 and disabled. Minimum is lowered
    ''' first, because setting Value to -1 while Minimum is still 1 would throw.
    ''' </summary>
    Private Sub CDR_Info_Changed(sender As System.Object, e As System.EventArgs)
        If Form1.CDR_Labels_Doses.Checked Then
            Form1.CDR_Nb_Box.Minimum = -1
            Form1.CDR_Nb_Box.Value = -1
            Form1.CDR_Nb_Box.Enabled = False
        Else
            ' Raising Minimum to 1 also lifts a value of -1 up to 1 before the stored count is
            ' applied.
            Form1.CDR_Nb_Box.Minimum = 1
            Try
                ' NumericUpDown throws when Value lies outside Minimum..Maximum. For example, a
                ' stored 0 against a minimum of 1 falls back to the default count.
                Form1.CDR_Nb_Box.Value = Config.Rpt.CtrlDrug_Nb_Boxes
            Catch ex As Exception
                Form1.CDR_Nb_Box.Value = Dflt.CtrlDrug_Nb_Boxes
            End Try

            Form1.CDR_Nb_Box.Enabled = Can_Edit
        End If
    End Sub

    ''' <summary>
    ''' Recomputes MAR control visibility from the current check boxes and selections; it only
    ''' shows, hides, enables or clears controls.
    ''' </summary>
    Private Sub MAR_Info_Changed(sender As System.Object, e As System.EventArgs)
        Dim NIBP_Visible As Boolean = False

        ' The grouping tab and its NIBP control appear when any of these four options is checked.
        ' Treatments, Profile and No_Print also drive their own NIBP controls below.
        If Form1.MAR_Invalid_Form.Checked Or Form1.MAR_Profile.Checked Or Form1.MAR_Treatments.Checked Or Form1.MAR_No_Print.Checked Then
            ShowTabPage(Form1.NB_Grouping, Form1.Tab_MAR_Grouping)
            Form1.MAR_NIBP_DF.Visible = True
            NIBP_Visible = True
        Else
            HideTabPage(Form1.NB_Grouping, Form1.Tab_MAR_Grouping)
            Form1.MAR_NIBP_DF.Visible = False
        End If
        If Form1.MAR_Treatments.Checked Then
            Form1.MAR_NIBP_TRT.Visible = True
            NIBP_Visible = True
        Else
            Form1.MAR_NIBP_TRT.Visible = False
        End If
        If Form1.MAR_Profile.Checked Then
            Form1.MAR_NIBP_PROFILE.Visible = True
            NIBP_Visible = True
        Else
            Form1.MAR_NIBP_PROFILE.Visible = False
        End If
        If Form1.MAR_On_Hold.Checked Then
            Form1.MAR_NIBP_HOLD.Visible = True
            NIBP_Visible = True
        Else
            Form1.MAR_NIBP_HOLD.Visible = False
        End If
        If Form1.MAR_No_Print.Checked Then
            Form1.MAR_NIBP_NOP.Visible = True
            NIBP_Visible = True
        Else
            Form1.MAR_NIBP_NOP.Visible = False
        End If
        ' The NIBP group box is shown when at least one of the five NIBP controls above, On_Hold
        ' included, was made visible.
        If NIBP_Visible Then
            Form1.GroupBox_MAR_NIBP.Visible = True
        Else
            Form1.GroupBox_MAR_NIBP.Visible = False
        End If

        ' A signature image and signature text are exclusive. When an image path is set, the text
        ' rows are cleared and the grid is disabled. When the path is blank, editing follows
        ' Can_Edit.
        If Form1.MAR_Sig_Image.Text.Trim.Length = 0 Then
            Form1.MAR_Sig_Text.Enabled = Can_Edit
        Else
            Form1.MAR_Sig_Text.Rows.Clear()
            Form1.MAR_Sig_Text.Enabled = False
        End If

        ' Index 0 hides every controlled-substance control and unchecks the text option. Any other
        ' index shows them, and the text check box decides the next block.
        If Form1.MAR_Ctrl_Subst.SelectedIndex = 0 Then
            Form1.MAR_CSA_Text.Visible = False
            Form1.MAR_CSA_Text.Text = ""
            Form1.MAR_CSA_Every_Time.Visible = False
            Form1.MAR_CSA_Color.Visible = False
            Form1.Label207.Visible = False
            Form1.MAR_CSA_Text_CB.Checked = False
            Form1.MAR_CSA_Text_CB.Visible = False
        Else
            Form1.MAR_CSA_Text.Visible = True
            Form1.MAR_CSA_Color.Visible = True
            Form1.MAR_CSA_Every_Time.Visible = True
            Form1.Label207.Visible = True
            Form1.MAR_CSA_Text_CB.Visible = True
        End If
        ' This runs after the block above, so it has the last word on the text field. For example,
        ' with index 2 and the box unchecked, only the colour, Label207 and the check box stay
        ' visible, and the text is blanked.
        If Form1.MAR_CSA_Text_CB.Checked Then
            Form1.MAR_CSA_Text.Visible = True
            Form1.MAR_CSA_Every_Time.Visible = True
        Else
            Form1.MAR_CSA_Text.Visible = False
            Form1.MAR_CSA_Every_Time.Visible = False
            Form1.MAR_CSA_Text.Text = ""
        End If
    End Sub

    Private Sub qoh_Info_Changed(sender As System.Object, e As System.EventArgs)
        ' The QOH colour controls are shown only when an entry other than the first is selected.
        If Form1.QOH_CSA.SelectedIndex = 0 Then
            Form1.QOH_CSA_COLOR.Visible = False
            Form1.QOH_CSA_Color_Txt.Visible = False
        Else
            Form1.QOH_CSA_COLOR.Visible = True
            Form1.QOH_CSA_Color_Txt.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Choose_Image gets the current path, and its result replaces the text box value. The Clr
    ''' handlers blank the matching path instead.
    ''' </summary>
    Private Sub Top_1_Image_Btn_Click(sender As System.Object, e As System.EventArgs)
        Form1.MAR_Top_Image.Text = Choose_Image(Form1.MAR_Top_Image.Text)
    End Sub
    Private Sub Top_1_Image_Clr_Click(sender As System.Object, e As System.EventArgs)
        Form1.MAR_Top_Image.Text = ""
    End Sub
    Private Sub Top_2_Image_Btn_Click(sender As System.Object, e As System.EventArgs)
        Form1.MAR_Top2_Image.Text = Choose_Image(Form1.MAR_Top2_Image.Text)
    End Sub
    Private Sub Sig_Image_btn_Click(sender As System.Object, e As System.EventArgs)
        Form1.MAR_Sig_Image.Text = Choose_Image(Form1.MAR_Sig_Image.Text)
    End Sub
    Private Sub Bot_Image_Btn_Click(sender As System.Object, e As System.EventArgs)
        Form1.MAR_Bot_Image.Text = Choose_Image(Form1.MAR_Bot_Image.Text)
    End Sub
    Private Sub Top_2_Image_Clr_Click(sender As System.Object, e As System.EventArgs)
        Form1.MAR_Top2_Image.Text = ""
    End Sub
    Private Sub Sig_Image_Clr_Click(sender As System.Object, e As System.EventArgs)
        Form1.MAR_Sig_Image.Text = ""
    End Sub
    Private Sub Bot_Image_Clr_Click(sender As System.Object, e As System.EventArgs)
        Form1.MAR_Bot_Image.Text = ""
    End Sub
End Module
