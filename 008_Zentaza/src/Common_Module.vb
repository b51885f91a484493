' Shared state and event routines for the configuration form. Module-level lists hold working
' copies of facilities, prescribers, color sets, intake times, languages and abbreviations, plus
' lists of deleted items, which the form edits and which the save routines compare against the
' loaded configuration. ReLoad_Config refreshes Full_Cfg, Config and those copies from the
' database and empties every pending-change list; Load_Config does the same and also refills the
' form, with the change handlers detached while it writes values. Routines that leave the form or
' need saved data first call Validate_Change_In_Config and check Save_Cfg_Cmds, then offer to
' save. The preview path saves, overwrites a few settings through Change_Config_For_View, and
' later writes them back with Restore_Original_Config.
Imports System.IO
Imports Common
Imports System.Security.Cryptography
Imports System.Data.SqlClient
Imports System.Data.SQLite
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.Configuration
Imports System.Drawing.Printing
Imports System.DirectoryServices.AccountManagement
Imports System.Security.Permissions
Imports System.Drawing
Imports System.Data.Common

''' <summary>
''' Every field below is module-wide, so each routine here and each form that calls them sees the
''' same working copies and pending lists.
''' </summary>
Module Common_Module

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses of Load_Config_Start_Progress and
    ''' Process_Load_Config_Progress receive its Start_Config_Progress and Config_Progress_Changed
    ''' events. It is built from the command-line arguments when the module initialises.
    ''' </summary>
    Public WithEvents Common As New Common.SQL_Cls(My.Application.CommandLineArgs)
    Public Cmn_NonSQL As New Common.Non_SQL
    ''' <summary>
    ''' Holds one timestamp string per row shown in Form1.Backup_HIstory, in the same order, so an
    ''' index selected in the combo is also an index here. History_Details_Click relies on that
    ''' alignment.
    ''' </summary>
    Public Backup_History_List As New List(Of String)
    Public Date_Format_List As New List(Of String)
    Public usrProfile As New Common.UserProfile
    ''' <summary>
    ''' usrProfile is declared on the line above and module fields initialise in declaration order,
    ''' so Init_User_Profile runs on an object that already exists.
    ''' </summary>
    Public pUserProfile As Common.UserProfile.Users_Profile_Struc = usrProfile.Init_User_Profile()

    Public Curr_Store As Integer = 0
    Public Curr_Store_Ix As Integer = 0
    ' Configuration Manager
    Public Cfg_Mgr As Non_SQL.Cfg_Mgr_Struc
    Public Workfile As String
    Public Customizer As Boolean
    Public Machine_GUID As String
    Public Custom_Name As String
    Public Not_Ok_Msg As String
    Public Wait_To_Appear As Integer = 0
    ''' <summary>
    ''' Index into Intake_Times of the intake whose times are on screen. Load_Form_Common and
    ''' Intake_Name_SelectedIndexChanged set it, and Load_current_Intake_Data pulls it back into
    ''' range.
    ''' </summary>
    Public Curr_intake_Index As Integer = 0
    ''' <summary>
    ''' Number of the configuration being edited. ReLoad_Config takes it from Cfg_Mgr.Cfg_No, and
    ''' Change_Of_Config compares the number of the selected name against it.
    ''' </summary>
    Public Curr_Cfg_No As Integer = 0
    ''' <summary>
    ''' Cmn_NonSQL is declared above, so it already exists when this initialiser calls
    ''' Reset_License.
    ''' </summary>
    Public Key As Non_SQL.Zentaza_Key = Cmn_NonSQL.Reset_License
    Public CurPatch_No As String = CStr(System.Diagnostics.FileVersionInfo.GetVersionInfo(System.Windows.Forms.Application.ExecutablePath).FileMajorPart)

    ' Fields for Configuration
    Public Full_Cfg As Non_SQL.Full_Config_Struc

    ''' <summary>
    ''' Record of a removed item, kept until a save: its number, its name and the store number it
    ''' belonged to. Used by the deleted prescriber, pharmacist and store lists.
    ''' </summary>
    Public Structure Store_Info_Del_Struc
        Dim Item_No As Integer
        Dim Item_Name As String
        Dim Store_No As Integer
    End Structure

    ''' <summary>
    ''' The Deleted_ lists collect removals made in the form until a save. Load_Config and
    ''' ReLoad_Config both empty every one of them, so a reload drops any removal that was not
    ''' saved.
    ''' </summary>
    Public Deleted_Prescribers As New List(Of Store_Info_Del_Struc)
    Public Deleted_SIGS As New List(Of String)
    ''' <summary>
    ''' A removed language's number and name, kept in Deleted_Language until a save.
    ''' </summary>
    Public Structure Language_Del_Struc
        Dim Language_No As Integer
        Dim Language_Name As String
    End Structure
    ''' <summary>
    ''' Editable copy of Config.Common.Color_Sets. Save_Color_Sets compares it, set by set and
    ''' matched by name, against the loaded copy to find what changed.
    ''' </summary>
    Public Color_Sets As New List(Of Non_SQL.Color_Set_Struc)
    ''' <summary>
    ''' Editable copy of Config.Common.Intake_Times. Load_Form_Common lists the names in this order,
    ''' so after it runs a combo index and a list index point to the same intake.
    ''' </summary>
    Public Intake_Times As New List(Of Non_SQL.Int_Times_Struc)
    Public Deleted_Int_Times As New List(Of Integer)
    ''' <summary>
    ''' Save_Color_Sets turns each entry into two actions: a delete of the set's row and an update
    ''' that moves intake times away from the set.
    ''' </summary>
    Public Deleted_Color_Sets As New List(Of Non_SQL.Color_Set_Struc)
    Public Deleted_Forms As New List(Of Integer)
    Public Deleted_Printers As New List(Of Non_SQL.Printer_OffSets_Struc)
    Public Deleted_Abbrev As New List(Of Integer)

    Public Deleted_Pharmacist As New List(Of Store_Info_Del_Struc)
    Public Deleted_Stores As New List(Of Store_Info_Del_Struc)
    Public Deleted_Facilities As New List(Of Integer)

    Public Deleted_HL7_Facilities As New List(Of Integer)
    Public Deleted_HL7_Stores As New List(Of Integer)
    Public Deleted_Language As New List(Of Language_Del_Struc)
    ''' <summary>
    ''' Config holds the selected standard configuration in Std and the shared part in Common.
    ''' Backup_Config and Init_Config are two separate loads of the common configuration made by
    ''' ReLoad_Config; Change_Backup_Settings_Click reloads Backup_Config on its own.
    ''' </summary>
    Public Config As Non_SQL.Config_Struc, Backup_Config As Non_SQL.Common_Config_Struc, Init_Config As Non_SQL.Common_Config_Struc
    ''' <summary>
    ''' The stored text includes the double quotes, so it is thirteen characters long: the two words
    ''' with a quote at each end.
    ''' </summary>
    Public Const As_Received As String = """As Received"""
    Public PRN_Number_Config_String As String = "RLT"
    Public Valid_Connection As Boolean = False

    Public CustDate As Date
    Public ArialNarrow9Reg As Font
    Public ArialNarrow10Bold As Font
    ''' <summary>
    ''' Rows captured by Change_Config_For_View before it overwrites them. Set_Preview_Config
    ''' refills the list, and Restore_Original_Config writes each row back.
    ''' </summary>
    Public Original_Preview_Values As New List(Of Orig_Preview_Values_Struc)
    ''' <summary>
    ''' One configuration row: its table; an engine tag, "STD" or "SQLITE", that decides which
    ''' connection restores it; the ITEM key; both value columns; KEEP; and Config_No, where -1
    ''' means the restore matches on ITEM alone.
    ''' </summary>
    Public Structure Orig_Preview_Values_Struc
        Dim Table As String
        Dim Engine As String
        Dim ITEM As String
        Dim ValueChar As String
        Dim ValueInt As Integer
        Dim KEEP As String
        Dim Config_No As Integer
    End Structure
    ''' <summary>
    ''' Control names checked by In_Ignore_List. Load_Form_Common fills the list each time it runs.
    ''' </summary>
    Public Config_Ignore_List As New List(Of String)
    ''' <summary>
    ''' These working lists are filled by ReLoad_Config from the loaded configuration. The form can
    ''' add and remove entries in them without touching Config's own lists, which stay as the
    ''' reference for comparisons.
    ''' </summary>
    Public Facilities As New List(Of Non_SQL.Facility_Struc)
    Public Field_Titles As New List(Of Non_SQL.Field_Titles_Struc)
    Public Prescribers As New List(Of Non_SQL.Prescribers_Struc)
    Public Languages As New List(Of Non_SQL.Language_Struc)
    Public Init_Languages As New List(Of Non_SQL.Language_Struc)
    Public Abbreviation_List As New List(Of Non_SQL.Abbreviations_Struc)

    ''' <summary>
    ''' Shows the progress window when the shared object starts loading a configuration.
    ''' Process_Load_Config_Progress hides it again when the load reaches 100.
    ''' </summary>
    Public Sub Load_Config_Start_Progress() Handles Common.Start_Config_Progress
        Config_Wait.Show()
    End Sub
    ''' <summary>
    ''' A value below 100 moves the bar and lets pending window messages run through
    ''' Common.DoEvents, so the window repaints during a long load. Exactly 100 hides the window,
    ''' and anything above 100 changes nothing. For example, 40 sets the bar to 40, and 100 hides
    ''' the window.
    ''' </summary>
    Public Sub Process_Load_Config_Progress(ByVal Prog As Long) Handles Common.Config_Progress_Changed
        If Prog < 100 Then
            Config_Wait.Config_Progress.Value = CInt(Math.Min(Prog, 100))
            Common.DoEvents()
        ElseIf Prog = 100 Then
            Config_Wait.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Reads the backup messages, newest first, from the history database into the combo, and reads
    ''' the matching timestamps into Backup_History_List. Both are cleared first, so calling this
    ''' again does not append. If the connection fails or no rows come back, the combo gets a single
    ''' placeholder and the list stays empty.
    ''' </summary>
    Public Sub Load_Backup_History()
        Dim Cn As New Common.SQL_Cls.SQL_Connectors(1)
        Form1.Backup_HIstory.Items.Clear()
        Backup_History_List.Clear()
        If Common.OpenConnection2(Cn.Conn, Common.History_DataBase, True, True) Then

            Cn.Cmd.CommandText = "SELECT MSG, TSTAMP from HIST_BACKUP order by TSTAMP DESC"
            Cn.Rdr = Cn.Cmd.ExecuteReader

            Do While Cn.Rdr.Read
                Form1.Backup_HIstory.Items.Add(Cn.Rdr.Item(0))
                ' The combo and the list each grow by one entry per row, which keeps their indexes
                ' aligned.
                Backup_History_List.Add(Common.Return_TimeStamp(Cn.Rdr, 1))
            Loop
            Cn.Rdr.Close()
            Cn.Conn.Close()
        End If
        Cn.Dispose()

        ' The placeholder has no entry in Backup_History_List. History_Details_Click checks the
        ' list's count, so it tells the placeholder apart from a real backup.
        If Form1.Backup_HIstory.Items.Count = 0 Then
            Form1.Backup_HIstory.Items.Add("No Backups Taken")
        End If
        ' Selecting index 0 needs at least one item, and the placeholder above guarantees one.
        Form1.Backup_HIstory.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Fills the shared part of the form from Config, Backup_Config and the working lists, in this
    ''' order: the ignore list, debug and header menus, logo, photo options, print-selection mode,
    ''' intake names, color set names, intake data, languages, backup settings and backup history.
    ''' It also chooses Machine_GUID. Change_Backup_Settings_Click calls it again so that new backup
    ''' values appear.
    ''' </summary>
    Public Sub Load_Form_Common()
        ' The While runs only for major version 6 or below. RemoveAt shifts the later items down
        ' while the For bound stays fixed, so each removal restarts the For from 0 through
        ' Continue While. Exit While is reached only after a full pass finds no HL7 item. For
        ' example, with [A, HL7-1, B, HL7-2]: pass one removes index 1, pass two removes the item
        ' now at index 2, and pass three finds none and exits.
        While My.Application.Info.Version.Major <= 6
            For i = 0 To Form1.interface_name.Items.Count - 1
                If Form1.interface_name.Items(i).ToString.ToUpper.Contains("HL7") Then
                    Form1.interface_name.Items.RemoveAt(i)
                    Continue While
                End If
            Next
            Exit While
        End While

        ' Cleared before refilling, so repeated calls do not make it grow. In_Ignore_List compares
        ' names without regard to case and stops at the first match, so a name listed twice
        ' behaves as if listed once.
        Config_Ignore_List.Clear()
        Config_Ignore_List.Add("INTAKE_NAME")
        Config_Ignore_List.Add("NEW_INTAKE_BUTTON")
        Config_Ignore_List.Add("UPDATE_INTAKE_BTN")
        Config_Ignore_List.Add("REMOVE_INTAKE")
        Config_Ignore_List.Add("PRESC_FULLNAME")
        Config_Ignore_List.Add("FAC_ID")
        Config_Ignore_List.Add("CANCEL_BUTTON")
        Config_Ignore_List.Add("WHY_NOT_OK_ENABLED")
        Config_Ignore_List.Add("DRUG_FORM_COMBOLIST")
        Config_Ignore_List.Add("BACKUP_HISTORY")
        Config_Ignore_List.Add("HISTORY_DETAILS")
        Config_Ignore_List.Add("SAVE_BTN")
        Config_Ignore_List.Add("VALIDATE_OFFSETS")
        Config_Ignore_List.Add("VALIDATE_OFFSETS_32")

        Config_Ignore_List.Add("VALIDATE_4COLOR_RV_TRAY")
        Config_Ignore_List.Add("VALIDATE_7_DAY_COLOR")
        Config_Ignore_List.Add("VALIDATE_7_DAY_WHITE")
        Config_Ignore_List.Add("VALIDATE_7_DAY_YELLOW_BLUE")
        Config_Ignore_List.Add("VALIDATE_8_DAY_BLUE")
        Config_Ignore_List.Add("VALIDATE_8_DAY_COLOR")
        Config_Ignore_List.Add("VALIDATE_8_DAY_ORANGE")
        Config_Ignore_List.Add("VALIDATE_8_DAY_WHITE")
        Config_Ignore_List.Add("VALIDATE_8_DAY_YELLOW")
        Config_Ignore_List.Add("VALIDATE_8DAY_YB")
        Config_Ignore_List.Add("VALIDATE_COLOR_FOLD_TRAY")
        Config_Ignore_List.Add("VALIDATE_PLAIN_PAPER")
        Config_Ignore_List.Add("VALIDATE_WHITE_FOLD_TRAY")

        Config_Ignore_List.Add("VALIDATE_4COLOR_RV_TRAY")
        Config_Ignore_List.Add("VALIDATE_WHITE_RV_TRAY")


        Config_Ignore_List.Add("DB_LOGO_BTN")

        Config_Ignore_List.Add("INTAKE_COLOR_SET")
        Config_Ignore_List.Add("AM_START")
        Config_Ignore_List.Add("NOON_START")
        Config_Ignore_List.Add("EV_START")
        Config_Ignore_List.Add("BED_START")

        Config_Ignore_List.Add("CUSTOM_AM")
        Config_Ignore_List.Add("CUSTOM_PM")
        Config_Ignore_List.Add("CUSTOM_SP")
        Config_Ignore_List.Add("CUSTOM_HS")
        Config_Ignore_List.Add("AM_SD")
        Config_Ignore_List.Add("PM_SD")
        Config_Ignore_List.Add("SP_SD")
        Config_Ignore_List.Add("HS_SD")
        Config_Ignore_List.Add("AM_LD")
        Config_Ignore_List.Add("PM_LD")
        Config_Ignore_List.Add("SP_LD")
        Config_Ignore_List.Add("HS_LD")

        Config_Ignore_List.Add("CUST_SHRT_AM")
        Config_Ignore_List.Add("CUST_SHRT_PM")
        Config_Ignore_List.Add("CUST_SHRT_SP")
        Config_Ignore_List.Add("CUST_SHRT_HS")

        Config_Ignore_List.Add("RMV_SIG")
        Config_Ignore_List.Add("NEW_SIG_BTN")
        Config_Ignore_List.Add("COMPRESS_COLUMN")
        Config_Ignore_List.Add("HDR_TITLES_BTN")
        Config_Ignore_List.Add("PRINTER_LIST")

        ' Menu check marks mirror the loaded flags. This assignment changes only the check state;
        ' the Click handlers that toggle and save these flags run only on a user click.
        Form1.SetProgramInDebugModeToolStripMenuItem.Checked = Config.Common.Debug_Active
        Form1.AdditionalHeadersToolStripMenuItem.Checked = Config.Common.AddHdr_Plain_Paper

        Form1.Patient_Photo_Dir.Text = Config.Common.Patient_Photo_Dir
        Form1.PharmLogoFileName.Text = Config.Common.LogoFileName

        Form1.Logo_Header.Checked = Config.Std.Logo_Header
        ' The pill-photo handler is detached while Checked is set from Config and then called once
        ' directly, so loading the value runs its logic exactly once whether or not the value
        ' changed. Without the detach, a changed value would run it twice: once through the event
        ' and once through the direct call. It is attached again afterwards for normal clicks.
        RemoveHandler Form1.Use_Pill_Photos.CheckedChanged, AddressOf Enable_Pill_Photos_CheckChanged
        Form1.Use_Pill_Photos.Checked = Config.Common.Use_Pill_Photos
        Form1.Photos_WebCam.Checked = Config.Common.Photos_WebCam
        Enable_Pill_Photos_CheckChanged(Form1, Nothing)
        AddHandler Form1.Use_Pill_Photos.CheckedChanged, AddressOf Enable_Pill_Photos_CheckChanged
        Form1.Color_Reports.Checked = Config.Std.Use_Color_Reports

        Dim In_Fld As New DataGridViewColumn
        In_Fld.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        In_Fld.Visible = False

        ' Maps the stored mode text to a fixed combo position. Positions 4 and 5 each accept two
        ' texts, and anything not recognised, including an empty value, falls back to position 0.
        ' For example, "PRN+REPORTS" selects 4 and "ANY LABEL" selects 6.
        If Config.Common.ShowPrtSel = "NO" Then 'No'
            Form1.ShowPrtSel_Action.SelectedIndex = 0
        ElseIf Config.Common.ShowPrtSel = "ALL" Then 'ALL'
            Form1.ShowPrtSel_Action.SelectedIndex = 1
        ElseIf Config.Common.ShowPrtSel = "PRN" Then
            Form1.ShowPrtSel_Action.SelectedIndex = 2
        ElseIf Config.Common.ShowPrtSel = "LABELS" Then
            Form1.ShowPrtSel_Action.SelectedIndex = 3
        ElseIf Config.Common.ShowPrtSel = "MAR+PRN" Or
               Config.Common.ShowPrtSel = "PRN+REPORTS" Then
            Form1.ShowPrtSel_Action.SelectedIndex = 4
        ElseIf Config.Common.ShowPrtSel = "MAR+POS+MDC" Or
               Config.Common.ShowPrtSel = "REPORTS" Then
            Form1.ShowPrtSel_Action.SelectedIndex = 5
        ElseIf Config.Common.ShowPrtSel = "ANY LABEL" Then
            Form1.ShowPrtSel_Action.SelectedIndex = 6
        Else
            Form1.ShowPrtSel_Action.SelectedIndex = 0 'No'
        End If

        ' Intake Name 
        Form1.Intake_Name.Items.Clear()
        ' Lists the intake names in Intake_Times order. Curr_intake_Index becomes the last entry
        ' flagged Defaut, and keeps its previous value when no entry is flagged.
        For i = 0 To Intake_Times.Count - 1
            Form1.Intake_Name.Items.Add(Intake_Times(i).Int_Name)
            If Intake_Times(i).Defaut Then Curr_intake_Index = i
        Next
        ' The selection is cleared first, so nothing stays selected if no name matches. The loop
        ' selects by name, so if two entries share a name the later position wins.
        ' Intake_Times(Curr_intake_Index) must be a valid index here, which needs a non-empty
        ' list.
        Form1.Intake_Name.SelectedIndex = -1
        For i = 0 To Form1.Intake_Name.Items.Count - 1
            If Form1.Intake_Name.Items(i) = Intake_Times(Curr_intake_Index).Int_Name Then
                Form1.Intake_Name.SelectedIndex = i
            End If
        Next

        ' Fills the color-set dialog's combo with every saved name, blank ones included.
        ' Color_Select_Click refills it without the blanks before it opens the dialog.
        Color_Sel.ColSet_NAme.Items.Clear()
        For j = 0 To Config.Common.Color_Sets.Count - 1
            Color_Sel.ColSet_NAme.Items.Add(Config.Common.Color_Sets(j).Color_Set_Name)
        Next

        ' Load_current_Intake_Data reads Curr_intake_Index, so it has to run after the selection
        ' above.
        Load_current_Intake_Data()

        ' Prt_Preview is used directly as a combo position, so it must be within the combo's item
        ' range.
        Form1.Print_Preview.SelectedIndex = Config.Common.Prt_Preview
        Form1.NbDays_Default.Value = Config.Std.NbDays_Default
        Form1.Monthly_Fill.Checked = Config.Std.Monthly_Fill

        Form1.Why_OK_Not_Enabled.Visible = False

        Form1.CL_Language.Items.Clear()

        ' Adds the full names in Config.Common.Languages order, adding a blank name as an empty
        ' item. Language_SelectionChange later matches on this full name.
        For i = 0 To Config.Common.Languages.Count - 1
            If Config.Common.Languages.Item(i).Full.Trim.Length = 0 Then
                For k = 0 To Cmn_NonSQL.Language_List.Count - 1
                    If Cmn_NonSQL.Language_List.Item(k).Abbrev.ToUpper.Trim = Config.Common.Languages.Item(i).Abbrev.ToUpper.Trim Then
                        Dim Lang_Item As Non_SQL.Language_Info_Struc = Cmn_NonSQL.Language_List.Item(k)
                    End If
                Next
            End If
            Form1.CL_Language.Items.Add(Config.Common.Languages.Item(i).Full)
        Next

        ' With backups enabled, the fields show Backup_Config values, and a weekly frequency is
        ' shown as "Every " followed by the day, for example "Every Monday". With backups
        ' disabled, every field is blanked.
        If Backup_Config.Backup_Check Then
            Form1.Backup_Frequency.Text = Backup_Config.Backup_Frequency
            If Backup_Config.Backup_Frequency = "Every Week" Then
                Form1.Backup_Frequency.Text = "Every " + Backup_Config.Backup_Day
            End If
            Form1.Backup_Folder.Text = Backup_Config.Backup_Folder
            Form1.Backup_Copies.Text = Backup_Config.Backup_Copies
            Form1.Backup_Time.Text = Backup_Config.Backup_Time
        Else
            Form1.Backup_Frequency.Text = "Backups Disabled"
            Form1.Backup_Folder.Text = ""
            Form1.Backup_Copies.Text = ""
            Form1.Backup_Time.Text = ""
        End If
        ' The change button is locked only when backups are corporate and the server name,
        ' upper-cased and trimmed, differs from Cmn_NonSQL.LocalHost; corporate settings on the
        ' local host stay editable. And evaluates both sides, so the server name is read even when
        ' Backup_Corporate is False and must not be Nothing.
        If Backup_Config.Backup_Corporate And (Common.MySQL_Auth.Server.ToUpper.Trim <> Cmn_NonSQL.LocalHost) Then
            Form1.Backup_change.Text = "Corporate Settings"
            Form1.Backup_change.Enabled = False
        Else
            Form1.Backup_change.Text = "Change Backup Settings"
            Form1.Backup_change.Enabled = True
        End If

        Load_Backup_History()
        ' A static identifier takes precedence when it is non-blank after trimming; otherwise the
        ' stored machine identifier is used.
        If Config.Common.Static_Machine_GUID.Trim.Length > 0 Then
            Machine_GUID = Config.Common.Static_Machine_GUID
        Else
            Machine_GUID = Config.Common.Machine_GUID
        End If

        Form1.Use_Old_Import.Checked = Config.Common.Import_Old_Way
        Form1.AdditionalHeadersToolStripMenuItem.Checked = Config.Common.AddHdr_Plain_Paper

    End Sub

    ''' <summary>
    ''' Read by Pharm_Logo_TextChanged to decide whether the header-logo option may be enabled when
    ''' a logo path is present.
    ''' </summary>
    Public Can_Edit As Boolean = True
    ''' <summary>
    ''' Attaches Main_Module.Config_Changed to the edit events of every control of the listed types
    ''' found under Form1, so any edit, button click, grid change or entry into a numeric box
    ''' reaches one place. It removes the handlers first because AddHandler does not check for an
    ''' existing subscription; without that, two calls in a row would run Config_Changed twice per
    ''' event.
    ''' </summary>
    Public Sub Set_All_change_Handlers()
        Remove_All_change_Handlers()

        ' The same list object goes into each search and is cleared afterwards, so each type's
        ' search starts from an empty list.
        Dim Controls_List As New List(Of Control)
        For Each Ctrl As TextBox In Cmn_NonSQL.FindControlRecursive(Controls_List, Form1, GetType(TextBox))
            AddHandler Ctrl.TextChanged, AddressOf Main_Module.Config_Changed
        Next
        Controls_List.Clear()

        For Each Ctrl As MaskedTextBox In Cmn_NonSQL.FindControlRecursive(Controls_List, Form1, GetType(MaskedTextBox))
            AddHandler Ctrl.TextChanged, AddressOf Main_Module.Config_Changed
        Next
        Controls_List.Clear()

        For Each Ctrl As NumericUpDown In Cmn_NonSQL.FindControlRecursive(Controls_List, Form1, GetType(NumericUpDown))
            AddHandler Ctrl.ValueChanged, AddressOf Main_Module.Config_Changed
            ' Numeric boxes also report on Enter, so focusing one counts as a possible change even
            ' before its value moves.
            AddHandler Ctrl.Enter, AddressOf Main_Module.Config_Changed '2010-06-11
        Next
        Controls_List.Clear()

        For Each Ctrl As ComboBox In Cmn_NonSQL.FindControlRecursive(Controls_List, Form1, GetType(ComboBox))
            AddHandler Ctrl.SelectedIndexChanged, AddressOf Main_Module.Config_Changed
        Next
        Controls_List.Clear()

        For Each Ctrl As CheckBox In Cmn_NonSQL.FindControlRecursive(Controls_List, Form1, GetType(CheckBox))
            AddHandler Ctrl.CheckedChanged, AddressOf Main_Module.Config_Changed
        Next
        Controls_List.Clear()

        For Each Ctrl As RadioButton In Cmn_NonSQL.FindControlRecursive(Controls_List, Form1, GetType(RadioButton))
            AddHandler Ctrl.CheckedChanged, AddressOf Main_Module.Config_Changed
        Next
        Controls_List.Clear()

        ' Buttons are included, so pressing any button on the form, including those wired in
        ' Set_Common_Handlers, also reaches Config_Changed in addition to the button's own Click
        ' routine.
        For Each Ctrl As Button In Cmn_NonSQL.FindControlRecursive(Controls_List, Form1, GetType(Button))
            AddHandler Ctrl.Click, AddressOf Main_Module.Config_Changed
        Next
        Controls_List.Clear()

        ' A grid reports value edits, added rows, removed rows and the start of a cell edit, so
        ' beginning to type in a cell already counts.
        For Each Ctrl As DataGridView In Cmn_NonSQL.FindControlRecursive(Controls_List, Form1, GetType(DataGridView))
            AddHandler Ctrl.CellValueChanged, AddressOf Main_Module.Config_Changed
            AddHandler Ctrl.RowsAdded, AddressOf Main_Module.Config_Changed
            AddHandler Ctrl.RowsRemoved, AddressOf Main_Module.Config_Changed
            AddHandler Ctrl.CellBeginEdit, AddressOf Main_Module.Config_Changed
        Next
        Controls_List.Clear()

        For Each Ctrl As DateTimePicker In Cmn_NonSQL.FindControlRecursive(Controls_List, Form1, GetType(DateTimePicker))
            AddHandler Ctrl.ValueChanged, AddressOf Main_Module.Config_Changed
        Next

    End Sub
    ''' <summary>
    ''' Mirrors Set_All_change_Handlers over the same control types and events. RemoveHandler on an
    ''' event with no such subscription does nothing, so this can run before any Set call.
    ''' Load_Config calls it before refilling controls so that the values it writes are not taken as
    ''' user edits.
    ''' </summary>
    Public Sub Remove_All_change_Handlers()
        Dim Controls_List As New List(Of Control)
        For Each Ctrl As TextBox In Cmn_NonSQL.FindControlRecursive(Controls_List, Form1, GetType(TextBox))
            RemoveHandler Ctrl.TextChanged, AddressOf Main_Module.Config_Changed
        Next
        Controls_List.Clear()
        For Each Ctrl As MaskedTextBox In Cmn_NonSQL.FindControlRecursive(Controls_List, Form1, GetType(MaskedTextBox))
            RemoveHandler Ctrl.TextChanged, AddressOf Main_Module.Config_Changed
        Next
        Controls_List.Clear()
        For Each Ctrl As NumericUpDown In Cmn_NonSQL.FindControlRecursive(Controls_List, Form1, GetType(NumericUpDown))
            RemoveHandler Ctrl.ValueChanged, AddressOf Main_Module.Config_Changed
            RemoveHandler Ctrl.Enter, AddressOf Main_Module.Config_Changed '2010-06-11
        Next
        Controls_List.Clear()
        For Each Ctrl As ComboBox In Cmn_NonSQL.FindControlRecursive(Controls_List, Form1, GetType(ComboBox))
            RemoveHandler Ctrl.SelectedIndexChanged, AddressOf Main_Module.Config_Changed
        Next
        Controls_List.Clear()
        For Each Ctrl As CheckBox In Cmn_NonSQL.FindControlRecursive(Controls_List, Form1, GetType(CheckBox))
            RemoveHandler Ctrl.CheckedChanged, AddressOf Main_Module.Config_Changed
        Next
        Controls_List.Clear()
        For Each Ctrl As RadioButton In Cmn_NonSQL.FindControlRecursive(Controls_List, Form1, GetType(RadioButton))
            RemoveHandler Ctrl.CheckedChanged, AddressOf Main_Module.Config_Changed
        Next
        Controls_List.Clear()
        For Each Ctrl As Button In Cmn_NonSQL.FindControlRecursive(Controls_List, Form1, GetType(Button))
            RemoveHandler Ctrl.Click, AddressOf Main_Module.Config_Changed
        Next
        Controls_List.Clear()
        For Each Ctrl As DataGridView In Cmn_NonSQL.FindControlRecursive(Controls_List, Form1, GetType(DataGridView))
            RemoveHandler Ctrl.CellValueChanged, AddressOf Main_Module.Config_Changed
            RemoveHandler Ctrl.RowsAdded, AddressOf Main_Module.Config_Changed
            RemoveHandler Ctrl.RowsRemoved, AddressOf Main_Module.Config_Changed
            RemoveHandler Ctrl.CellBeginEdit, AddressOf Main_Module.Config_Changed
        Next
        Controls_List.Clear()
        For Each Ctrl As DateTimePicker In Cmn_NonSQL.FindControlRecursive(Controls_List, Form1, GetType(DateTimePicker))
            RemoveHandler Ctrl.ValueChanged, AddressOf Main_Module.Config_Changed
        Next

    End Sub

    ''' <summary>
    ''' Compares both names upper-cased, so the match ignores case but must otherwise be exact. It
    ''' returns True at the first match and False for an empty list; for example, "Save_Btn" matches
    ''' "SAVE_BTN". A Nothing Ctrl_Name fails at ToUpper once the list has at least one entry.
    ''' </summary>
    Public Function In_Ignore_List(ByVal Ctrl_Name As String, ByVal Ignore_List As List(Of String)) As Boolean
        For j = 0 To Ignore_List.Count - 1
            If Ctrl_Name.ToUpper = Ignore_List(j).ToUpper Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Opens the Comm_Method dialog modally from the menu item wired in Set_Common_Handlers.
    ''' </summary>
    Private Sub SwitchWebServiceProviderToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Comm_Method.ShowDialog()
    End Sub
    ''' <summary>
    ''' Requires Secure_Access. Intake time rows with VALUEINT -1 are deleted, together with the one
    ''' for the 'Zentaza' intake name when it is found. If the lookup throws, only the -1 rows go.
    ''' </summary>
    Private Sub Reset_Zentaza_Int_Time_Click(sender As Object, e As EventArgs)
        If Secure_Access.ShowDialog = DialogResult.OK Then
            Dim Prob As Boolean = False
            Dim Disp_Time As Integer = -1
            Dim Cn As New SQL_Cls.SQL_Connectors(1)
            ' Disp_Time stays -1 when the row is missing, NULL or the query fails, and the delete
            ' then reads "IN (-1,-1)". A found value of 3 gives "IN (-1,3)".
            If Common.OpenConnection2(Cn.Conn, Common.Config_DataBase, True, True) Then
                Cn.Cmd.CommandText = "SELECT VALUEINT FROM INT_TIMES WHERE ITEM = 'INTAKE NAME' AND VALUECHAR = 'Zentaza' "

                Try
                    Dim Scalar_Val As Object = Cn.Cmd.ExecuteScalar
                    If Scalar_Val Is Nothing OrElse IsDBNull(Scalar_Val) Then Disp_Time = -1 Else Disp_Time = CInt(Scalar_Val)
                Catch ex As Exception
                    Disp_Time = -1
                End Try

                ' Disp_Time is an Integer turned into text, so only digits and a minus sign can
                ' enter the statement.
                Cn.Cmd.CommandText = "DELETE FROM INT_TIMES WHERE VALUEINT IN (-1," + Disp_Time.ToString() + ")"
                Try
                    Cn.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Prob = True
                    MsgBox("Error Resetting Intake Time : " + ex.Message, MsgBoxStyle.Critical)
                End Try
                Cn.Conn.Close()
            End If
            Cn.Dispose()
            ' The success message depends only on whether the delete raised an error, so it also
            ' shows when the connection did not open.
            If Not Prob Then MsgBox("Zentaza Intake Time Reset!", MsgBoxStyle.Information)

            ' ****************************** UPDATE INTAKE CONFIG CHANGE TIMESTAMP
            Common.Update_Config_Chg_Tstmp("C", -1)
            ' The timestamp update above and this reload run whatever the outcome. The reload
            ' rebuilds Intake_Times from the database and empties the pending lists; the selection
            ' routine then refreshes the intake fields and the button visibility for the name now
            ' in the combo.
            ReLoad_Config(Curr_Cfg_No)
            Intake_Name_SelectedIndexChanged(Form1, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' When checked, shows the pill-photo group and counts stored photos. The count is read only
    ''' for major version 10 or above, or when PILL_PHOTOS.DB3 exists in the data folder; otherwise
    ''' it stays 0. A zero count offers to start the photo updater, and a positive count shows
    ''' coverage. Unchecking hides the group. The decline path and the unchecked path both call
    ''' Custom_SetName_Changed with this call's sender and arguments.
    ''' </summary>
    Public Sub Enable_Pill_Photos_CheckChanged(sender As Object, e As EventArgs)
        If Form1.Use_Pill_Photos.Checked Then
            Dim pill_Cnt As Integer = 0
            Form1.Pill_Photos_GB.Visible = True
            If My.Application.Info.Version.Major >= 10 OrElse My.Computer.FileSystem.FileExists(SQL_Cls.DataDir + "\PILL_PHOTOS.DB3") Then
                Dim Cn As New Common.SQL_Cls.SQL_Connectors(1)
                If Common.OpenConnection2(Cn.Conn, Common.Pill_Photo_DataBase, True, True) Then
                    Cn.Cmd.CommandText = "SELECT COUNT(*) FROM PILL_PHOTOS"
                    Try
                        ' ExecuteScalar returns an Object that is converted on assignment. Any
                        ' failure, such as a missing table, leaves the count at 0, so the download
                        ' is offered.
                        pill_Cnt = Cn.Cmd.ExecuteScalar
                    Catch ex As Exception
                        pill_Cnt = 0
                    End Try
                    Cn.Conn.Close()
                End If
                Cn.Dispose()
            End If
            If pill_Cnt = 0 Then
                Dim Resp As MsgBoxResult = MsgBox("Pill Photos will be downloaded from the Zentaza WebSite.  Click Ok to Continue", MsgBoxStyle.OkCancel)
                If Resp = MsgBoxResult.Ok Then
                    Try
                        ' The path is built with backslashes and then converted to the platform's
                        ' separator. If the program is missing, Process.Start throws, a message is
                        ' shown, and the box stays checked.
                        Process.Start((SQL_Cls.ProgramDir + "\Pill_Photos_Updater.exe").Replace("\", IO.Path.DirectorySeparatorChar))
                    Catch ex As Exception
                        MsgBox("Could Not find the Program to Download the Pill Photos.")
                    End Try

                Else
                    ' Unchecking here raises CheckedChanged again when this handler is attached.
                    ' That nested call takes the unchecked branch and hides the group before this
                    ' call resumes and exits.
                    Form1.Use_Pill_Photos.Checked = False
                    Custom_SetName_Changed(sender, e)
                    Exit Sub
                End If
            Else
                Show_Photo_Coverage()
            End If
        Else
            Form1.Pill_Photos_GB.Visible = False
            Custom_SetName_Changed(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Wires the form's menu items, buttons, tabs, timer and FormClosing to the routines in this
    ''' file. Each AddHandler has a matching RemoveHandler in Remove_Common_Handlers; keep the two
    ''' lists in step, or an event left attached will run its routine once more for every extra Set
    ''' call.
    ''' </summary>
    Public Sub Set_Common_Handlers()
        AddHandler Form1.SwitchWebServiceProviderToolStripMenuItem.Click, AddressOf SwitchWebServiceProviderToolStripMenuItem_Click
        AddHandler Form1.ResetZentazaDefaultIntakeTimeToolStripMenuItem.Click, AddressOf Reset_Zentaza_Int_Time_Click
        AddHandler Form1.PharmLogoFileName.TextChanged, AddressOf Pharm_Logo_TextChanged
        AddHandler Form1.Hdr_Titles_Btn.Click, AddressOf Hdr_Titles_Btn_Click
        AddHandler Form1.Use_Pill_Photos.CheckedChanged, AddressOf Enable_Pill_Photos_CheckChanged

        AddHandler Form1.Validate_OffSets.Click, AddressOf Validate_OffSets_Click
        AddHandler Form1.Validate_Offsets_32.Click, AddressOf Validate_OffSets32_Click

        ' FormClosing goes to Cancel_Button_Click, so closing the window by any means runs the
        ' save prompt.
        AddHandler Form1.FormClosing, AddressOf Cancel_Button_Click

        AddHandler Form1.Cancel_Button.Click, AddressOf Cancel_Button_Click
        AddHandler Form1.ManageConfigurationsToolStripMenuItem.Click, AddressOf ManageConfigurationsToolStripMenuItem_Click
        AddHandler Form1.SetStaticWorkStationIDToolStripMenuItem.Click, AddressOf SetStaticWorkStationIDToolStripMenuItem_Click

        AddHandler Form1.History_Details.Click, AddressOf History_Details_Click

        AddHandler Form1.CL_Language.SelectedIndexChanged, AddressOf Language_SelectionChange
        AddHandler Form1.LogoFiledialog_Button.Click, AddressOf LogoFiledialog_Button_Click
        AddHandler Form1.DB_Logo_Btn.Click, AddressOf DB_Logo_Button_Click
        AddHandler Form1.TabControl2.Selected, AddressOf TabControl2_Selected
        AddHandler Form1.TabControl2.SelectedIndexChanged, AddressOf TabControl2_IndexChange
        AddHandler Form1.New_Intake_Button.Click, AddressOf New_Intake_Btn_Click
        AddHandler Form1.Update_Intake_Btn.Click, AddressOf Update_Intake_Btn_Click
        AddHandler Form1.Remove_Intake.Click, AddressOf Intake_Remove_Btn_Click
        AddHandler Form1.Patient_Photo_Button.Click, AddressOf Patient_Photo_Button_Click
        AddHandler Form1.QM_Include_Logo.Click, AddressOf QM_Include_Logo_Click
        AddHandler Form1.QM_Tray_Selection.Click, AddressOf QM_Trays_Selection_Click
        AddHandler Form1.QM_MOnthly_Fill.Click, AddressOf QM_MOnthly_Fill_Click
        AddHandler Form1.Security_Menu.Click, AddressOf Security_Menu_Click
        AddHandler Form1.ViewChangeLogsToolStripMenuItem.Click, AddressOf ViewLogs_Click
        AddHandler Form1.Logo_Clear.Click, AddressOf Logo_Clear_Click
        AddHandler Form1.Photo_Clear.Click, AddressOf Photo_Clear_Click
        AddHandler Form1.Why_OK_Not_Enabled.Click, AddressOf Why_Not_Ok_Click

        AddHandler Form1.Color_Select.Click, AddressOf Color_Select_Click

        ' Each Timer2 tick runs Wait_For_Preview_to_Appear, which turns Timer2 off once the
        ' preview file appears.
        AddHandler Form1.Timer2.Tick, AddressOf Wait_For_Preview_to_Appear

        AddHandler Form1.Validate_Plain_Paper.Click, AddressOf Validate_Plain_Paper_Click
        AddHandler Form1.TabControl1.DrawItem, AddressOf TabControl_DrawItem_ControlTab1
        AddHandler Form1.TabControl2.DrawItem, AddressOf TabControl_DrawItem
        AddHandler Form1.RestoreIndividualBackupToolStripMenuItem.Click, AddressOf RestoreIndividualBackupToolStripMenuItem_Click
        AddHandler Form1.SetProgramInDebugModeToolStripMenuItem.Click, AddressOf SetProgramInDebugModeToolStripMenuItem_Click
        AddHandler Form1.AdditionalHeadersToolStripMenuItem.Click, AddressOf Manage_Additional_Headers

        AddHandler Form1.ManualCredentialsToolStripMenuItem.Click, AddressOf Manual_Credentials_Click
        AddHandler Form1.Backup_change.Click, AddressOf Change_Backup_Settings_Click

    End Sub
    ''' <summary>
    ''' Detaches exactly what Set_Common_Handlers attached, event by event. RemoveHandler with no
    ''' matching subscription does nothing, so calling this twice is harmless.
    ''' </summary>
    Public Sub Remove_Common_Handlers()
        RemoveHandler Form1.SwitchWebServiceProviderToolStripMenuItem.Click, AddressOf SwitchWebServiceProviderToolStripMenuItem_Click
        RemoveHandler Form1.ResetZentazaDefaultIntakeTimeToolStripMenuItem.Click, AddressOf Reset_Zentaza_Int_Time_Click
        RemoveHandler Form1.PharmLogoFileName.TextChanged, AddressOf Pharm_Logo_TextChanged
        RemoveHandler Form1.Hdr_Titles_Btn.Click, AddressOf Hdr_Titles_Btn_Click
        RemoveHandler Form1.Use_Pill_Photos.CheckedChanged, AddressOf Enable_Pill_Photos_CheckChanged

        RemoveHandler Form1.Validate_OffSets.Click, AddressOf Validate_OffSets_Click
        RemoveHandler Form1.Validate_Offsets_32.Click, AddressOf Validate_OffSets32_Click

        RemoveHandler Form1.FormClosing, AddressOf Cancel_Button_Click

        RemoveHandler Form1.Cancel_Button.Click, AddressOf Cancel_Button_Click
        RemoveHandler Form1.ManageConfigurationsToolStripMenuItem.Click, AddressOf ManageConfigurationsToolStripMenuItem_Click
        RemoveHandler Form1.SetStaticWorkStationIDToolStripMenuItem.Click, AddressOf SetStaticWorkStationIDToolStripMenuItem_Click

        RemoveHandler Form1.History_Details.Click, AddressOf History_Details_Click

        RemoveHandler Form1.CL_Language.SelectedIndexChanged, AddressOf Language_SelectionChange
        RemoveHandler Form1.LogoFiledialog_Button.Click, AddressOf LogoFiledialog_Button_Click
        RemoveHandler Form1.DB_Logo_Btn.Click, AddressOf DB_Logo_Button_Click
        RemoveHandler Form1.TabControl2.Selected, AddressOf TabControl2_Selected
        RemoveHandler Form1.TabControl2.SelectedIndexChanged, AddressOf TabControl2_IndexChange
        RemoveHandler Form1.New_Intake_Button.Click, AddressOf New_Intake_Btn_Click
        RemoveHandler Form1.Update_Intake_Btn.Click, AddressOf Update_Intake_Btn_Click
        RemoveHandler Form1.Remove_Intake.Click, AddressOf Intake_Remove_Btn_Click
        RemoveHandler Form1.Patient_Photo_Button.Click, AddressOf Patient_Photo_Button_Click
        RemoveHandler Form1.QM_Include_Logo.Click, AddressOf QM_Include_Logo_Click
        RemoveHandler Form1.QM_Tray_Selection.Click, AddressOf QM_Trays_Selection_Click
        RemoveHandler Form1.QM_MOnthly_Fill.Click, AddressOf QM_MOnthly_Fill_Click
        RemoveHandler Form1.Security_Menu.Click, AddressOf Security_Menu_Click
        RemoveHandler Form1.ViewChangeLogsToolStripMenuItem.Click, AddressOf ViewLogs_Click
        RemoveHandler Form1.Logo_Clear.Click, AddressOf Logo_Clear_Click
        RemoveHandler Form1.Photo_Clear.Click, AddressOf Photo_Clear_Click
        RemoveHandler Form1.Why_OK_Not_Enabled.Click, AddressOf Why_Not_Ok_Click

        RemoveHandler Form1.Color_Select.Click, AddressOf Color_Select_Click

        RemoveHandler Form1.Timer2.Tick, AddressOf Wait_For_Preview_to_Appear

        RemoveHandler Form1.Validate_Plain_Paper.Click, AddressOf Validate_Plain_Paper_Click
        RemoveHandler Form1.TabControl1.DrawItem, AddressOf TabControl_DrawItem_ControlTab1
        RemoveHandler Form1.TabControl2.DrawItem, AddressOf TabControl_DrawItem
        RemoveHandler Form1.RestoreIndividualBackupToolStripMenuItem.Click, AddressOf RestoreIndividualBackupToolStripMenuItem_Click
        RemoveHandler Form1.SetProgramInDebugModeToolStripMenuItem.Click, AddressOf SetProgramInDebugModeToolStripMenuItem_Click
        RemoveHandler Form1.AdditionalHeadersToolStripMenuItem.Click, AddressOf Manage_Additional_Headers

        RemoveHandler Form1.ManualCredentialsToolStripMenuItem.Click, AddressOf Manual_Credentials_Click
        RemoveHandler Form1.Backup_change.Click, AddressOf Change_Backup_Settings_Click

    End Sub

    ''' <summary>
    ''' The flag is set before the dialog opens, so the validation pass afterwards treats header
    ''' titles as changed even if the dialog changed nothing. Set_Buttons then updates the button
    ''' states from that result.
    ''' </summary>
    Public Sub Hdr_Titles_Btn_Click(sender As Object, e As EventArgs)
        Hdr_Titles_Changed = True
        Hdr_Titles.ShowDialog()
        Validate_Change_In_Config(True)
        Set_Buttons()
    End Sub

    ''' <summary>
    ''' Reacts to a new name in Config_List. Selecting the configuration already being edited does
    ''' nothing. Otherwise, pending edits get a Yes/No/Cancel prompt: Yes saves, No drops the edits,
    ''' and Cancel puts the old name back and stays. After Yes or No, Curr_Cfg_No takes the new
    ''' number and Load_Config reloads everything.
    ''' </summary>
    Public Sub Change_Of_Config(sender As Object, e As EventArgs)
        If Common.Get_Config_No_From_Config_Name(Form1.Config_List.Text, -1) = Curr_Cfg_No Then
            ' Do Nothing
        Else
            Validate_Change_In_Config(False)
            If Save_Cfg_Cmds.Count > 0 Then
                Dim Resp As MsgBoxResult = MsgBox("Configuration has changed.  Do you want to Save before switching to a different configuration ?", MsgBoxStyle.YesNoCancel)
                If Resp = MsgBoxResult.Yes Then
                    Save_Config()
                ElseIf Resp = MsgBoxResult.Cancel Then
                    ' Put Back to Previous Value
                    Dim Cfg As Non_SQL.Cfg_Mgr_Struc = Common.Get_Config_Mgr(Curr_Cfg_No, -1)
                    ' Setting Text can raise this routine again through the list's events. The
                    ' restored name maps to Curr_Cfg_No, so that nested call takes the do-nothing
                    ' branch.
                    Form1.Config_List.Text = Cfg.Cfg_Name
                    Exit Sub
                End If
            End If
            ' Curr_Cfg_No is set here before Load_Config, which sets it again from the manager
            ' record it loads.
            Curr_Cfg_No = Common.Get_Config_No_From_Config_Name(Form1.Config_List.Text, -1)
            Load_Config(Curr_Cfg_No)
        End If
    End Sub

    ''' <summary>
    ''' Runs for both the Cancel button and FormClosing. It offers to save only when commands are
    ''' queued and OK is enabled after Set_Buttons. No and Cancel both continue to close without
    ''' saving.
    ''' </summary>
    Public Sub Cancel_Button_Click(sender As Object, e As EventArgs)

        Validate_Change_In_Config(False)
        Set_Buttons()
        If Save_Cfg_Cmds.Count > 0 And Form1.OK_Button.Enabled = True Then
            Dim Resp As MsgBoxResult = MsgBox("Configuration has changed.  Save changes before leaving ?", MsgBoxStyle.YesNoCancel)
            If Resp = MsgBoxResult.Yes Then
                Save_Config()
            End If
        End If

        ' Detaching from FormClosing before Close stops Close from raising FormClosing back into
        ' this routine, which would prompt again and call Close again.
        RemoveHandler Form1.FormClosing, AddressOf Cancel_Button_Click
        Form1.Close()
        Exit Sub

    End Sub

    ''' <summary>
    ''' Load_Config reloads the data, then rebuilds the configuration list, recolours the form and
    ''' refills every control. The handlers are detached before the refill, so the values it writes
    ''' do not reach Main_Module.Config_Changed or Change_Of_Config, and attached again after it, as
    ''' Form1_Load attaches them. The lists are cleared again afterwards to drop anything the refill
    ''' queued.
    ''' </summary>
    Public Sub Load_Config(ByVal Cfg_No As Integer)
        ' ReLoad_Config must come first, because the list and colour code below read Cfg_Mgr and
        ' Full_Cfg, which it refreshes.
        ReLoad_Config(Cfg_No)
        Remove_Handlers()
        Remove_All_change_Handlers()

        ' The combo is rebuilt from every standard configuration. The entry whose trimmed,
        ' upper-cased name equals Cfg_Mgr's is selected, so " Main " is selected for a manager
        ' name of "MAIN".
        Form1.Config_List.Items.Clear()
        For i = 0 To Full_Cfg.Std.Count - 1
            Form1.Config_List.Items.Add(Full_Cfg.Std(i).Config_Name)
            If Full_Cfg.Std(i).Config_Name.Trim.ToUpper = Cfg_Mgr.Cfg_Name.Trim.ToUpper Then
                Form1.Config_List.SelectedIndex = i
            End If
        Next

        Curr_Cfg_No = Cfg_Mgr.Cfg_No

        ' A default configuration is shown in a different color

        If Cfg_Mgr.Cfg_Default Then
            Form1.Dflt_Config_Lbl.Visible = True
            ' Set_All_Controls_Color recolours only the controls collected in Blue_Controls.
            ' Read_All_Blue_Controls must therefore have run while they still had their Azure
            ' colour; once they are FloralWhite, a new collection would miss them.
            Set_All_Controls_Color(System.Drawing.Color.FloralWhite)
        Else
            Form1.Dflt_Config_Lbl.Visible = False
            Set_All_Controls_Color(System.Drawing.Color.Azure)
        End If
        Load_Form()
        Set_All_change_Handlers()
        Set_Handlers()

        Config_Change_List.Clear()
        Save_Cfg_Cmds.Clear()
        Deleted_Forms.Clear()
        Deleted_Abbrev.Clear()
        Deleted_Color_Sets.Clear()
        Deleted_Facilities.Clear()
        Deleted_Int_Times.Clear()
        Deleted_Pharmacist.Clear()
        Deleted_Stores.Clear()
        Deleted_Prescribers.Clear()
        Deleted_SIGS.Clear()
        Deleted_Language.Clear()
        Deleted_Printers.Clear()
        Deleted_HL7_Facilities.Clear()
        Deleted_HL7_Stores.Clear()

    End Sub
    ''' <summary>
    ''' Refreshes Cfg_Mgr, Full_Cfg, Config and the working lists from the database. The only
    ''' control it touches is the default-configuration label. Config.Std is first set to the first
    ''' entry of Full_Cfg.Std as a fallback, then replaced by the entry whose name matches Cfg_Mgr,
    ''' with the last match winning; an empty Std list makes the fallback fail. Every pending list
    ''' is emptied at the end, so callers who need edits kept must save before calling it.
    ''' </summary>
    Public Sub ReLoad_Config(ByVal Cfg_No As Integer)
        Cfg_Mgr = Common.Get_Config_Mgr(Cfg_No, -1)
        Common.Exec_Load_Config(Full_Cfg, True, True, False, True, -1)
        Config.Std = Full_Cfg.Std(0)
        Config.Common = Full_Cfg.Common

        ' Both loads use the same call but fill separate variables, giving two independent copies
        ' of the common configuration.
        Common.Exec_Load_Common_Config(Init_Config, -1)
        Common.Exec_Load_Common_Config(Backup_Config, -1)

        For i = 0 To Full_Cfg.Std.Count - 1
            If Full_Cfg.Std(i).Config_Name.Trim.ToUpper = Cfg_Mgr.Cfg_Name.Trim.ToUpper Then
                Config.Std = Full_Cfg.Std(i)
            End If
        Next

        Facilities.Clear()
        Deleted_Facilities.Clear()
        For i = 0 To Config.Common.Facilities.Count - 1
            Facilities.Add(Config.Common.Facilities(i))
        Next

        Field_Titles.Clear()
        For i = 0 To Config.Std.Field_Titles.Count - 1
            Field_Titles.Add(Config.Std.Field_Titles(i))
        Next

        Prescribers.Clear()
        Deleted_Prescribers.Clear()
        For i = 0 To Config.Common.Prescribers.Count - 1
            Prescribers.Add(Config.Common.Prescribers(i))
        Next

        Color_Sets.Clear()
        For i = 0 To Config.Common.Color_Sets.Count - 1
            Color_Sets.Add(Config.Common.Color_Sets(i))
        Next

        Intake_Times.Clear()
        Deleted_Int_Times.Clear()
        For i = 0 To Config.Common.Intake_Times.Count - 1
            Intake_Times.Add(Config.Common.Intake_Times(i))
        Next

        Languages.Clear()

        ' The day and month arrays are created fresh with ReDim, so editing a working language
        ' does not change the arrays in Config. Days get eight slots and months thirteen. Days are
        ' copied into slots 0 to 6 and months into 1 to 12, so months are numbered from 1, and the
        ' last day slot and month slot 0 stay empty.
        For i = 0 To Config.Common.Languages.Count - 1
            Dim New_Language As New Non_SQL.Language_Struc
            New_Language.AM_Long = Config.Common.Languages.Item(i).AM_Long
            New_Language.Abbrev = Config.Common.Languages.Item(i).Abbrev
            New_Language.Full = Config.Common.Languages.Item(i).Full
            New_Language.HS_Long = Config.Common.Languages.Item(i).HS_Long
            New_Language.Lang_No = Config.Common.Languages.Item(i).Lang_No
            New_Language.PM_Long = Config.Common.Languages.Item(i).PM_Long
            New_Language.PRN_Text = Config.Common.Languages.Item(i).PRN_Text
            New_Language.SP_Long = Config.Common.Languages.Item(i).SP_Long
            New_Language.Unused_Text = Config.Common.Languages.Item(i).Unused_Text
            ReDim New_Language.Days_Short(7)
            ReDim New_Language.Days_Long(7)
            ReDim New_Language.Month_Short(12)
            ReDim New_Language.Month_Long(12)
            For j = 0 To 6
                New_Language.Days_Long(j) = Config.Common.Languages.Item(i).Days_Long(j)
                New_Language.Days_Short(j) = Config.Common.Languages.Item(i).Days_Short(j)
            Next
            For j = 1 To 12
                New_Language.Month_Long(j) = Config.Common.Languages.Item(i).Month_Long(j)
                New_Language.Month_Short(j) = Config.Common.Languages.Item(i).Month_Short(j)
            Next
            Languages.Add(New_Language)
        Next
        ' Sort uses the default comparer of Language_Struc. Load_Form_Common fills its combo from
        ' Config.Common.Languages rather than from this list, and Language_SelectionChange
        ' searches this list by name, so the two orders need not agree.
        Languages.Sort()

        Abbreviation_List.Clear()
        Deleted_Abbrev.Clear()
        For i = 0 To Config.Common.Abbreviations.Count - 1
            Abbreviation_List.Add(Config.Common.Abbreviations(i))
        Next


        ' Curr_Cfg_No is taken from the loaded manager record rather than from the Cfg_No
        ' argument.
        Curr_Cfg_No = Cfg_Mgr.Cfg_No


        If Cfg_Mgr.Cfg_Default Then
            Form1.Dflt_Config_Lbl.Visible = True
        Else
            Form1.Dflt_Config_Lbl.Visible = False
        End If

        Config_Change_List.Clear()
        Save_Cfg_Cmds.Clear()
        Deleted_Forms.Clear()
        Deleted_Abbrev.Clear()
        Deleted_Color_Sets.Clear()
        Deleted_Facilities.Clear()
        Deleted_Int_Times.Clear()
        Deleted_Pharmacist.Clear()
        Deleted_Stores.Clear()
        Deleted_Prescribers.Clear()
        Deleted_SIGS.Clear()
        Deleted_Language.Clear()
        Deleted_Printers.Clear()
        Deleted_HL7_Facilities.Clear()
        Deleted_HL7_Stores.Clear()

    End Sub

    ''' <summary>
    ''' Asks to save pending edits first, because the offset test reads the saved configuration;
    ''' declining writes nothing. When it goes ahead, a fixed sample record and then the line "T
    ''' OFFSETS" are encrypted with AES_Encrypt and written to the preview file in the data folder,
    ''' replacing any previous content.
    ''' </summary>
    Public Sub Validate_OffSets_Click(sender As Object, e As EventArgs)
        Dim Cont As Boolean = False

        Validate_Change_In_Config(False)
        If Save_Cfg_Cmds.Count > 0 Then

            If MsgBox("Configuration changes have been made! " + vbCrLf +
                      "Zentaza needs to save those changes before it can proceed to the next step" + vbCrLf +
                      "Do you want to continue", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                Cont = True
                Save_Config()
                ReLoad_Config(Curr_Cfg_No)
            End If
        Else
            Cont = True
        End If
        If Cont Then
            Dim Test_Msg As String = "P" + vbCrLf
            Test_Msg += "FID_12345,BLOW,JOE,,1990/11/16,111 STREET RD.,,THATCITY,CA,12345,,2018-05-08,7,EN,,Preview Facility,,,,M,,,,,,," + vbCrLf
            Test_Msg += "T OFFSETS" + vbCrLf
            Dim SW As New StreamWriter(SQL_Cls.DataDir + Non_SQL.CfgPreview)
            ' The text ends with CR LF. Its last character is the LF, so TrimEnd of CR leaves the
            ' final line break in place.
            SW.Write(Cmn_NonSQL.AES_Encrypt(Test_Msg.TrimEnd(Chr(13))))
            ' Close flushes the text and releases the file so another process can read it.
            ' StreamWriter opened it for overwrite, not append.
            SW.Close()
            SW.Dispose()
        End If

    End Sub
    ''' <summary>
    ''' Follows the same flow as Validate_OffSets_Click, but writes "T OFFSETS32" as the command
    ''' line into the same preview file.
    ''' </summary>
    Public Sub Validate_OffSets32_Click(sender As Object, e As EventArgs)
        Dim Cont As Boolean = False

        Validate_Change_In_Config(False)
        If Save_Cfg_Cmds.Count > 0 Then

            If MsgBox("Configuration changes have been made! " + vbCrLf +
                      "Zentaza needs to save those changes before it can proceed to the next step" + vbCrLf +
                      "Do you want to continue", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                Cont = True
                Save_Config()
                ReLoad_Config(Curr_Cfg_No)
            End If
        Else
            Cont = True
        End If
        If Cont Then
            Dim Test_Msg As String = "P" + vbCrLf
            Test_Msg += "FID_12345,BLOW,JOE,,1990/11/16,111 STREET RD.,,THATCITY,CA,12345,,2018-05-08,7,EN,,Preview Facility,,,,M,,,,,,," + vbCrLf
            Test_Msg += "T OFFSETS32" + vbCrLf
            Dim SW As New StreamWriter(SQL_Cls.DataDir + Non_SQL.CfgPreview)
            SW.Write(Cmn_NonSQL.AES_Encrypt(Test_Msg.TrimEnd(Chr(13))))
            SW.Close()
            SW.Dispose()
        End If

    End Sub
    ''' <summary>
    ''' Updates the button states on each tab switch.
    ''' </summary>
    Public Sub TabControl2_Selected(sender As Object, e As TabControlEventArgs)
        Set_Buttons()
    End Sub
    ''' <summary>
    ''' Only the pill-photo tab reacts, and it is matched by its control name. The group is shown
    ''' with a fresh coverage count when photos are enabled, and hidden otherwise. Renaming that tab
    ''' page breaks the match.
    ''' </summary>
    Public Sub TabControl2_IndexChange(sender As Object, e As EventArgs)
        If Form1.TabControl2.SelectedTab.Name = "Pill_Photos_Tab" Then
            If Form1.Use_Pill_Photos.Checked Then
                Form1.Pill_Photos_GB.Visible = True

                Show_Photo_Coverage()
            Else
                Form1.Pill_Photos_GB.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' The file dialog starts at the current logo's folder and file name when that file exists,
    ''' checked with the No_Ping setting, and otherwise at the root of drive C. The chosen file is
    ''' stored as a UNC path in the text box, which triggers Pharm_Logo_TextChanged, and is also
    ''' saved as an image in the configuration database.
    ''' </summary>
    Public Sub LogoFiledialog_Button_Click(sender As Object, e As EventArgs)
        ' A single filter entry covers the four image extensions. Choose_Image sets a longer
        ' filter on this same shared dialog.
        Form1.OpenFileDialog1.Filter = "Image Files | *.jpg;*.jpeg;*.bmp;*.gif"
        Form1.OpenFileDialog1.CheckFileExists = True
        Form1.OpenFileDialog1.CheckPathExists = True
        If Cmn_NonSQL.File_Exists(Form1.PharmLogoFileName.Text, Config.Common.No_Ping) Then
            Dim F As FileInfo = My.Computer.FileSystem.GetFileInfo(Form1.PharmLogoFileName.Text)
            Form1.OpenFileDialog1.InitialDirectory = F.DirectoryName
            Form1.OpenFileDialog1.FileName = F.Name
        Else
            Form1.OpenFileDialog1.InitialDirectory = "C:\"
            Form1.OpenFileDialog1.FileName = ""
        End If

        If Form1.OpenFileDialog1.ShowDialog = DialogResult.OK Then
            Form1.PharmLogoFileName.Text = Cmn_NonSQL.ResolveToUNC(Form1.OpenFileDialog1.FileName)
            Common.Insert_Config_Image_in_DB(Cmn_NonSQL.ResolveToUNC(Form1.OpenFileDialog1.FileName), 50, True, -1)

        End If
    End Sub
    ''' <summary>
    ''' Takes the image name chosen in Choose_DB_Image. Cancelling leaves the text unchanged.
    ''' </summary>
    Public Sub DB_Logo_Button_Click(sender As Object, e As EventArgs)
        If Choose_DB_Image.ShowDialog() = DialogResult.OK Then
            Form1.PharmLogoFileName.Text = Choose_DB_Image.Final_Image
        End If
    End Sub
    ''' <summary>
    ''' A blank or whitespace-only logo path unchecks and disables the header-logo option. Any other
    ''' text enables the option only when Can_Edit is True and leaves its checked state alone.
    ''' Logo_Clear_Click and DB_Logo_Button_Click reach this routine through TextChanged.
    ''' </summary>
    Public Sub Pharm_Logo_TextChanged(sender As Object, e As EventArgs)
        If Form1.PharmLogoFileName.Text.Trim.Length = 0 Then
            Form1.Logo_Header.Checked = False
            Form1.Logo_Header.Enabled = False
        Else
            Form1.Logo_Header.Enabled = Can_Edit
        End If
    End Sub

    ''' <summary>
    ''' The folder dialog starts at the current directory only when that directory exists, and its
    ''' result is stored as a UNC path. The OpenFileDialog1 settings made here stay on that shared
    ''' dialog. Choose_Image resets neither CheckFileExists nor Title, so it inherits whatever this
    ''' routine or LogoFiledialog_Button_Click set last.
    ''' </summary>
    Public Sub Patient_Photo_Button_Click(sender As Object, e As EventArgs)
        Form1.OpenFileDialog1.Filter = ""
        Form1.OpenFileDialog1.CheckFileExists = False
        Form1.OpenFileDialog1.CheckPathExists = True
        Form1.OpenFileDialog1.Title = "Choose Photo Directory..."
        Form1.OpenFileDialog1.AddExtension = False

        Dim Init_Dir As String = Form1.Patient_Photo_Dir.Text
        If Cmn_NonSQL.Directory_Exists(Init_Dir, Config.Common.No_Ping) Then Form1.FolderBrowserDialog1.SelectedPath = Init_Dir

        If Form1.FolderBrowserDialog1.ShowDialog = DialogResult.OK Then
            Form1.Patient_Photo_Dir.Text = Cmn_NonSQL.ResolveToUNC(Form1.FolderBrowserDialog1.SelectedPath)
        End If
    End Sub
    ''' <summary>
    ''' The QM_, Extra_Info and Help_ routines only show fixed help text. The limits they mention,
    ''' such as retention days, are not checked by any of them.
    ''' </summary>
    Public Sub QM_Silent_Import_Click(sender As Object, e As EventArgs)
        MsgBox("This option allows you to import Data without showing any Popup Menus that requires Manual Intervention.  The information will Automatically import using the Default Import." + vbCrLf +
          "The Import Progress and Summary Dialog will only remain visible if errors are found, otherwise, it will close automatically")
    End Sub
    Public Sub QM_Limit_Color_Click(sender As Object, e As EventArgs)
        MsgBox("This option will reduce the amount of Ink used for Color by only Highlighting the Intake Time in Color instead of the whole Cell.", MsgBoxStyle.Information)
    End Sub

    Public Sub Extra_Info1_Click(sender As Object, e As EventArgs)
        MsgBox("Using any of these options will limit the Number of Meds that can fit in a Cell.  Zentaza will be limited to 2 Columns of Meds thus limiting to a Maximum of 14 Meds depending on the Font Size.", MsgBoxStyle.Information)
    End Sub
    Public Sub Extra_Info2_Click(sender As Object, e As EventArgs)
        MsgBox("Using any of these options will limit the Number of Meds that can fit in a Cell.  Zentaza will be limited to 1 Column of Meds due to the Length of Information printed thus limiting to a Maximum of 7 Meds depending on the Font Size.", MsgBoxStyle.Information)
    End Sub
    Public Sub QM_PRN_Cell_Numbers_Click(sender As Object, e As EventArgs)
        MsgBox("This option allows Numbers ranging from 1 to 28/32 to be printed in PRN Labels", MsgBoxStyle.Information)
    End Sub

    Public Sub Help_28days_Click(sender As Object, e As EventArgs)
        MsgBox("This option determines if PRN Labels always print one full page of 28/32 blisters or only prints the number of days specified in the interface or manual print request ( 1- 99 )", MsgBoxStyle.Information)
    End Sub
    Public Sub QM_Retention_Click(sender As Object, e As EventArgs)
        MsgBox("By Default Zentaza will keep the Data 45 days for Reprints." + vbCrLf +
         "This option lets you modify that retention period.  Values permitted are between 7 and 92 days ( 3 months ) " + vbCrLf +
         "After that period, History is moved to Archive", MsgBoxStyle.Information)
    End Sub
    Public Sub QM_Archive_Click(sender As Object, e As EventArgs)
        MsgBox("Archive Period.  After that period, all history is DELETED and cannot be recovered." + vbCrLf +
               "Note that higher Archive retention will slow down processing and can lead to very big Databases.", MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Yes saves and reloads before the security dialog opens. No and Cancel both go on to open it
    ''' with the edits still pending. The admin user is set on the dialog and the access is logged
    ''' before it shows.
    ''' </summary>
    Public Sub Security_Menu_Click(sender As Object, e As EventArgs)
        Validate_Change_In_Config(False)
        If Save_Cfg_Cmds.Count > 0 Then
            Dim Resp As MsgBoxResult = MsgBox("Configuration has changed.  Do you want to Save before going to the Security Center ?", MsgBoxStyle.YesNoCancel)
            If Resp = MsgBoxResult.Yes Then
                Save_Config()
                ReLoad_Config(Curr_Cfg_No)
            End If
        End If

        Dim Sec_FRM As New SecurityCenter
        Sec_FRM.ADMIN_USER = pUserProfile.User_Id

        usrProfile.Log_Security_Event(usrProfile.Log_Authorized, pUserProfile.User_Id, "MANAGE_SECURITY", "")
        Sec_FRM.ShowDialog()

    End Sub

    ''' <summary>
    ''' Opens the change-log search dialog modally. It does not check for pending edits.
    ''' </summary>
    Public Sub ViewLogs_Click(sender As Object, e As EventArgs)
        View_Log_Search_Dlg.ShowDialog()

    End Sub

    Public Sub QM_Trays_Selection_Click(sender As Object, e As EventArgs)
        MsgBox("Tray #1 is sometimes also called 'UPPER' or 'TOP'.  Tray #2 is sometimes called 'LOWER' or 'BOTTOM'.  Select the appropriate tray for your printer", MsgBoxStyle.Information)
    End Sub

    Public Sub QM_Force_Saved_Desc_Click(sender As Object, e As EventArgs)
        MsgBox("By selecting this option, Zentaza will use the saved Description in the Database for that NDC if found and ignore the one passed in the interface file.  If the DB value is empty, it will use the one from the interface", MsgBoxStyle.Information)
    End Sub

    Public Sub QM_PRN_Sequence_Click(sender As Object, e As EventArgs)
        MsgBox("Continuous Numbering will print the numbers from 1 to the number of days.  Static Numbering will reset the count on each page", MsgBoxStyle.Information)
    End Sub
    ''' <summary>
    ''' Removing a page hides it without disposing it, so ShowTabPage can add the same page back
    ''' later. Both routines check membership first, so repeated calls are harmless.
    ''' </summary>
    Public Sub HideTabPage(tp As TabPage, TabCtrl As TabControl)
        If TabCtrl.TabPages.Contains(tp) Then TabCtrl.TabPages.Remove(tp)
    End Sub

    Public Sub ShowTabPage(tp As TabPage, TabCtrl As TabControl)
        ShowTabPage(tp, TabCtrl.TabPages.Count, TabCtrl)
    End Sub
    ''' <summary>
    ''' Add appends, so a page shown again goes after the pages already present.
    ''' </summary>
    Public Sub ShowTabPage(tp As TabPage, index As Integer, TabCtrl As TabControl)
        If Not TabCtrl.TabPages.Contains(tp) Then TabCtrl.TabPages.Add(tp)
    End Sub
    Public Sub QM_MOnthly_Fill_Click(sender As Object, e As EventArgs)
        MsgBox("This Option checked will automatically Set the number Of days In the Print Menu To the number Of days In the Start_Date Month")
    End Sub

    ''' <summary>
    ''' Clearing the text triggers Pharm_Logo_TextChanged, which unchecks and disables the
    ''' header-logo option.
    ''' </summary>
    Public Sub Logo_Clear_Click(sender As Object, e As EventArgs)
        Form1.PharmLogoFileName.Text = ""
    End Sub

    Public Sub Photo_Clear_Click(sender As Object, e As EventArgs)
        Form1.Patient_Photo_Dir.Text = ""
    End Sub
    Private Sub QM_Include_Logo_Click(sender As Object, e As EventArgs)
        MsgBox("The Pharmacy Logo will print In the header where room Is available And only If the patient photo Is Not printed." + vbCrLf +
                vbCrLf +
               "If both the patient photo And the logo Is desired, Then a custom Set must be created For your pharmacy.  In that Case, call Zentaza-USA To Get one done.")
    End Sub

    ''' <summary>
    ''' Shows whatever Not_Ok_Msg holds at the time; an empty message gives a blank box.
    ''' </summary>
    Public Sub Why_Not_Ok_Click(sender As Object, e As EventArgs)
        MsgBox(Not_Ok_Msg, MsgBoxStyle.Information)
    End Sub
    Public Sub QM_PRN_Instr_ASIS_Click(sender As Object, e As EventArgs)

        MsgBox("This Option checked will use the instructions As received from the Interface To Print In the Blisters.  Otherwise, the mention ""Take As Needed"" will be printed")
    End Sub
    ''' <summary>
    ''' Refills the dialog's names without the blank ones, saves only on OK, and updates the buttons
    ''' either way.
    ''' </summary>
    Public Sub Color_Select_Click(sender As Object, e As EventArgs)
        Color_Sel.ColSet_NAme.Items.Clear()
        For j = 0 To Config.Common.Color_Sets.Count - 1
            If Config.Common.Color_Sets(j).Color_Set_Name.Trim.Length > 0 Then
                Color_Sel.ColSet_NAme.Items.Add(Config.Common.Color_Sets(j).Color_Set_Name)
            End If
        Next
        If Color_Sel.ShowDialog = DialogResult.OK Then
            Save_Color_Sets()
        End If
        Set_Buttons()
    End Sub

    ''' <summary>
    ''' Compares each working color set with the saved set of the same name. It then moves the
    ''' queued COLOR SET commands off the end of Save_Cfg_Cmds and adds commands for removed sets.
    ''' Everything runs against the configuration database: deletes in one transaction, then
    ''' update-or-insert pairs in another. After that it logs the changes, updates the configuration
    ''' timestamp, reloads, and refreshes the intake view. With nothing queued it only sets a status
    ''' message.
    ''' </summary>
    Public Sub Save_Color_Sets()
        Dim Del_Save_Color_Sets As New List(Of Non_SQL.Save_Config_Struc)

        Dim Cn As SQL_Cls.SQL_Connectors
        Dim Del_List As List(Of String), Update_Insert_List As List(Of String)
        Dim Update_Insert_Stmt() As String

        Color_Set_Change_List.Clear()
        Dim Item As Non_SQL.Save_Config_Struc
        Dim Str_AM As String, Str_PM As String, Str_SP As String, Str_HS As String, Str_PRN As String

        For i = 0 To Color_Sets.Count - 1
            ' This builds the form that is compared with the saved copy: "Name|AM|PM|SP|HS|PRN",
            ' the six parts that the loader reads back. For example, a set named Std gives
            ' "Std|<AM>|<PM>|<SP>|<HS>|<PRN>".
            Str_AM = Color_Sets(i).Color_Set_Name + "|" + Color_Sets(i).Color_AM.ToString + "|"
            Str_PM = Color_Sets(i).Color_PM.ToString + "|"
            Str_SP = Color_Sets(i).Color_SP.ToString + "|"
            Str_HS = Color_Sets(i).Color_HS.ToString + "|"
            Str_PRN = Color_Sets(i).Color_PRN.ToString

            Dim Final_Str_PRN As String = Str_AM + Str_PM + Str_SP + Str_HS + Str_PRN

            Dim Dflt_Colorset As String = ""
            ' A set with no saved counterpart of the same name leaves Dflt_Colorset empty, so
            ' Compare_Cmn_Config gets an empty old value against the new text.
            For ix = 0 To Config.Common.Color_Sets.Count - 1
                If Config.Common.Color_Sets(ix).Color_Set_Name = Color_Sets(i).Color_Set_Name Then
                    Str_AM = Config.Common.Color_Sets(ix).Color_Set_Name + "|" + Config.Common.Color_Sets(ix).Color_AM.ToString + "|"
                    Str_PM = Config.Common.Color_Sets(ix).Color_PM.ToString + "|"
                    Str_SP = Config.Common.Color_Sets(ix).Color_SP.ToString + "|"
                    Str_HS = Config.Common.Color_Sets(ix).Color_HS.ToString + "|"
                    Str_PRN = Config.Common.Color_Sets(ix).Color_PRN.ToString

                    Dflt_Colorset = Str_AM + Str_PM + Str_SP + Str_HS + Str_PRN
                    Compare_Color_Set_Change(Color_Sets(i), Config.Common.Color_Sets(ix))
                End If
            Next

            ' The last argument joins "COLORSET" and the set name, for example "COLORSETStd" for a
            ' set named Std.
            Compare_Cmn_Config(Dflt_Colorset, "COLOR SET", Final_Str_PRN, "", Color_Sets(i).Color_Set_No, "COLORSET" + Color_Sets(i).Color_Set_Name)
        Next

        ' Only the unbroken run of COLOR SET entries at the end of Save_Cfg_Cmds moves into this
        ' routine's list, newest first. The loop stops at the first other entry, which stays
        ' queued for Save_Config along with everything before it.
        Do While Save_Cfg_Cmds.Count > 0
            If Save_Cfg_Cmds.Item(Save_Cfg_Cmds.Count - 1).ITEM = "COLOR SET" Then
                Del_Save_Color_Sets.Add(Save_Cfg_Cmds.Item(Save_Cfg_Cmds.Count - 1))
                Save_Cfg_Cmds.RemoveAt(Save_Cfg_Cmds.Count - 1)
            Else
                Exit Do
            End If
        Loop

        ' Each deleted set queues two entries: a delete of its CMN_CONFIG row, and an update that
        ' moves intake times using that set back to the 'Zentaza' set. Item is one structure
        ' reused on every pass. The routing below looks only at Del_Stmt, so an Upd_Stmt left over
        ' from the previous pass on a delete entry is never run.
        For i = 0 To Deleted_Color_Sets.Count - 1
            Item.Del_Stmt = "DELETE FROM CMN_CONFIG WHERE ITEM = 'COLOR SET' AND VALUEINT = " + Deleted_Color_Sets(i).Color_Set_No.ToString
            Del_Save_Color_Sets.Add(Item)

            Dim CS As Non_SQL.Config_Change_Struct
            CS.Component = "COLOR SET"
            CS.Field = ""
            CS.Old_Value = ""
            CS.Sub_Component = Deleted_Color_Sets(i).Color_Set_Name
            CS.New_Value = "DELETED !"
            ' This change record marks the set as deleted in the configuration log written below.
            Color_Set_Change_List.Add(CS)
            ' Move any Users intake time for this deleted Color set to Zentaza
            Item.Del_Stmt = ""
            ' Single quotes in the name are doubled before it is placed in the statement, so a set
            ' named Kid's becomes 'Kid''s'.
            Item.Upd_Stmt = "UPDATE INT_TIMES SET VALUECHAR = 'Zentaza' WHERE ITEM = 'INT COLOR SET' AND VALUECHAR = '" + Replace(CS.Sub_Component, "'", "''") + "'"

            Del_Save_Color_Sets.Add(Item)
        Next

        ' Entries with a Del_Stmt go to the delete list. All other entries become
        ' "update|%|insert" text, which is split again below, so that separator must not appear
        ' inside a statement.
        Del_List = New List(Of String)
        Update_Insert_List = New List(Of String)
        Cn = New SQL_Cls.SQL_Connectors(1)
        If Del_Save_Color_Sets.Count > 0 Then
            For kx = 0 To Del_Save_Color_Sets.Count - 1
                If Del_Save_Color_Sets(kx).Del_Stmt.Trim.Length > 0 Then
                    Del_List.Add(Del_Save_Color_Sets(kx).Del_Stmt)
                Else

                    Update_Insert_List.Add(Del_Save_Color_Sets(kx).Upd_Stmt + "|%|" + Del_Save_Color_Sets(kx).Insert_Stmt)
                End If
            Next
            If Del_List.Count > 0 Or Update_Insert_List.Count > 0 Then
                If Common.OpenConnection2(Cn.Conn, Common.Config_DataBase, True, True) Then

                    ' Deletes run and commit in their own transaction before any update runs. A
                    ' failing statement shows a message, the loop carries on, and the commit still
                    ' applies the statements that succeeded.
                    If Del_List.Count > 0 Then
                        Cn.Trx = Cn.Conn.BeginTransaction
                        Cn.Cmd.Transaction = Cn.Trx
                        For jx = 0 To Del_List.Count - 1
                            Cn.Cmd.CommandText = Del_List.Item(jx)
                            Try
                                Cn.Cmd.ExecuteNonQuery()
                            Catch ex As Exception
                                MsgBox("Error Saving Config : " + ex.Message + Cn.Cmd.CommandText)
                            End Try
                        Next
                        Cn.Trx.Commit()
                    End If
                    If Update_Insert_List.Count > 0 Then
                        Cn.Trx = Cn.Conn.BeginTransaction
                        Cn.Cmd.Transaction = Cn.Trx
                        Dim Rec_Cnt As Integer = 0
                        ' For each pair the update runs first. If it changes no row, or is blank,
                        ' the insert runs when there is one. For example, a brand-new set updates
                        ' 0 rows, so its insert adds it; an existing set updates 1 row, so its
                        ' insert is skipped.
                        For kx = 0 To Update_Insert_List.Count - 1
                            Update_Insert_Stmt = Split(Update_Insert_List.Item(kx), "|%|")
                            Cn.Cmd.CommandText = Update_Insert_Stmt(0)
                            Try
                                If Update_Insert_Stmt(0).Trim.Length > 0 Then
                                    Rec_Cnt = Cn.Cmd.ExecuteNonQuery()
                                Else
                                    Rec_Cnt = 0
                                End If
                                If Rec_Cnt = 0 Then
                                    If Update_Insert_Stmt(1).Trim.Length > 0 Then
                                        Cn.Cmd.CommandText = Update_Insert_Stmt(1)
                                        Rec_Cnt = Cn.Cmd.ExecuteNonQuery()
                                    End If
                                End If
                            Catch ex As Exception
                                MsgBox("Error Saving Config : " + ex.Message + Cn.Cmd.CommandText)
                            End Try
                        Next
                        Cn.Trx.Commit()
                    End If
                    Cn.Conn.Close()
                End If

                ' Logging, the timestamp update and the reload run whenever entries were queued,
                ' even if the connection did not open. The reload replaces Config and the working
                ' lists with what the database now holds and empties the pending lists.
                Dim Log_No As Integer = Common.Insert_Config_Log(Cfg_Mgr.Cfg_Name, pUserProfile.Logon_User_Id, -1)
                Common.Insert_Config_Log_Details(Log_No, Color_Set_Change_List, -1)
                Common.Update_Config_Chg_Tstmp("C", -1)
                Form1.ToolStripStatusLabel1.Text = "Color Sets Saved in Database"
                ReLoad_Config(Curr_Cfg_No)
                Intake_Name_SelectedIndexChanged(Form1, Nothing)
                Color_Set_Change_List.Clear()

            End If
        Else
            Form1.ToolStripStatusLabel1.Text = "No Changes to Color Set Made"
        End If

        ' Deleted_Color_Sets is emptied on both paths, so each removal is handled at most once.
        Del_Save_Color_Sets.Clear()
        Deleted_Color_Sets.Clear()
        Validate_Change_In_Config(True)
        Set_Buttons()
        ' Cn is created before the branch, so it exists to be disposed on either path.
        Cn.Dispose()
    End Sub

    ''' <summary>
    ''' Blocks the calling thread for two seconds. On the UI thread, the form does not respond
    ''' during that time.
    ''' </summary>
    Public Sub Wait_For_Config_to_Be_Loaded()
        Thread.Sleep(2000)
    End Sub
    ''' <summary>
    ''' Runs on each Timer2 tick and checks for the Preview_On file in the data folder. When the
    ''' file exists, it hides Generate_Preview if that window is visible, stops Timer2 and starts
    ''' Timer1. Until then, each tick only re-enables Timer2 and returns.
    ''' </summary>
    Public Sub Wait_For_Preview_to_Appear(sender As Object, e As EventArgs)
        Form1.Timer2.Enabled = True
        If Cmn_NonSQL.File_Exists(SQL_Cls.DataDir + Non_SQL.Preview_On, True) Then
            If Generate_Preview.Visible Then Generate_Preview.Hide()
            Form1.Timer2.Enabled = False
            Form1.Timer1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The order matters. The screen is validated and saved first so the preview reads current
    ''' settings; then Change_Config_For_View overwrites a few rows and returns their earlier
    ''' values, which Restore_Original_Config writes back after the preview. Running this twice
    ''' without a restore in between would capture the already overwritten values as the originals.
    ''' </summary>
    Public Sub Set_Preview_Config()
        Validate_Change_In_Config(False)     ' Make sure Current Screen is recorded
        Save_Config()                   ' Save Configuration so it is up to date for the Preview
        ' This sub saves the Original values and changes to the preview so they can be restored when Preview closed
        Original_Preview_Values.Clear()
        Original_Preview_Values = Change_Config_For_View()                    ' Save Original Values To restore after Preview Close
    End Sub
    Public Sub QM_Manual_Always_Import_Click(sender As Object, e As EventArgs)
        MsgBox("With this Option enabled, any Interface file coming will Not print labels but instead will insert the Data In the Manual Program For further processing")
    End Sub

    ''' <summary>
    ''' Writes an encrypted test request to DSPREPRINT.TXT in the data folder, replacing any
    ''' previous file. Here the command line comes before the sample record, and the three arguments
    ''' are joined with "##". For example, tray "Tray 1" gives "T TRAYS-Tray 1##Plain White
    ''' Paper##Letter".
    ''' </summary>
    Public Sub Send_Tray_Validate(ByVal Tray As String, ByVal use As String, ByVal Size As String)
        Dim Test_Msg As String = "P" + vbCrLf
        Test_Msg += "T TRAYS-" + Tray + "##" + use + "##" + Size + vbCrLf
        Test_Msg += "FID_12345,BLOW,JOE,,1990/11/16,111 STREET RD.,,THATCITY,CA,12345,,2019-05-08,7,EN,,Preview Facility,,,,M,,,,,,," + vbCrLf

        Dim SW As New StreamWriter(SQL_Cls.DataDir + "\DSPREPRINT.TXT")
        SW.Write(Cmn_NonSQL.AES_Encrypt(Test_Msg.TrimEnd(Chr(13))))
        SW.Close()
        SW.Dispose()

    End Sub

    Public Sub Validate_Plain_Paper_Click(sender As Object, e As EventArgs)
        ' Passes the text of the plain-paper tray combo together with a fixed paper type and size.
        Send_Tray_Validate(Form1.Plain_Tray1.Text, "Plain White Paper", "Letter")
    End Sub

    '###################################### QM MESSAGES depending upon What is Selected' #############################################
    Public Sub QM_Compressed_Click(sender As Object, e As EventArgs)
        MsgBox("Compressed Mode will allow more than 7 days in a blister pack." + vbCrLf +
               "If only 2 Intake Times are used, Zentaza will print 14 days in a blister pack" + vbCrLf +
               "If only 1 Intake Time is used, Zentaza will print 28 days in a blister pack" + vbCrLf + vbCrLf +
               "This Option thus saves blisters")
    End Sub
    Public Sub QM_Non_Contigu_Click(sender As Object, e As EventArgs)
        MsgBox("Non Continuous will remove empty blisters from the Label, saving Labels but will have Intake Times in any column.  Be careful with this option")
    End Sub

    Public Sub QM_MOT_Split_Click(sender As Object, e As EventArgs)
        MsgBox("With this option checked,  Zentaza will print each Intake Time on a separate label. ")
    End Sub

    ' Help videos


    Public Sub Weekly_32_Click(sender As Object, e As EventArgs)
        ' Each Video_ routine opens a fixed web address through Process.Start, which hands it to
        ' the system's default handler. Any failure is absorbed by the empty Catch, so the user
        ' sees nothing.
        Dim oPr As New Process

        Try
            System.Diagnostics.Process.Start("https://youtu.be/lEOy17R7LYo")
            oPr.Dispose()

        Catch ex As Exception

        End Try
    End Sub
    Public Sub Video_Alignment_Click(sender As Object, e As EventArgs)
        Dim oPr As New Process

        Try
            System.Diagnostics.Process.Start("https://youtu.be/Ip9l21Uk2i4")
            oPr.Dispose()

        Catch ex As Exception

        End Try
    End Sub
    Public Sub Pack_2D_Click(sender As Object, e As EventArgs)
        Dim oPr As New Process

        Try
            System.Diagnostics.Process.Start("https://youtu.be/WGwpCM1RJCA")
            oPr.Dispose()

        Catch ex As Exception

        End Try
    End Sub

    Public Sub Video_2D_Emar_Click(sender As Object, e As EventArgs)
        Dim oPr As New Process

        Try
            System.Diagnostics.Process.Start("https://youtu.be/SdgCE9GDrdM")
            oPr.Dispose()

        Catch ex As Exception

        End Try
    End Sub

    Public Sub Video_Backup_Click(sender As Object, e As EventArgs)
        Dim oPr As New Process

        Try
            System.Diagnostics.Process.Start("https://youtu.be/24qzWm5B1MY")
            oPr.Dispose()

        Catch ex As Exception

        End Try
    End Sub

    Public Sub Video_Header_Click(sender As Object, e As EventArgs)
        Dim oPr As New Process

        Try
            System.Diagnostics.Process.Start("https://youtu.be/w1iB8nLsFVU")
            oPr.Dispose()

        Catch ex As Exception

        End Try
    End Sub
    Public Sub Video_Expiry_Click(sender As Object, e As EventArgs)
        Dim oPr As New Process

        Try
            System.Diagnostics.Process.Start("https://youtu.be/5nsAIRtVFYs")
            oPr.Dispose()

        Catch ex As Exception

        End Try
    End Sub

    Public Sub Video_Intake_Click(sender As Object, e As EventArgs)
        Dim oPr As New Process

        Try
            System.Diagnostics.Process.Start("https://youtu.be/Aw0bcDHxM9c")
            oPr.Dispose()

        Catch ex As Exception

        End Try
    End Sub

    Public Sub Video_Language_Click(sender As Object, e As EventArgs)
        Dim oPr As New Process

        Try
            System.Diagnostics.Process.Start("https://youtu.be/5DqDLLQpzG8")
            oPr.Dispose()

        Catch ex As Exception

        End Try
    End Sub
    Public Sub Video_Serial_Click(sender As Object, e As EventArgs)
        Dim oPr As New Process

        Try
            System.Diagnostics.Process.Start("https://youtu.be/89hZ2eaJSEw")
            oPr.Dispose()

        Catch ex As Exception

        End Try
    End Sub
    Public Sub Video_Header_Cust_Click(sender As Object, e As EventArgs)
        Dim oPr As New Process

        Try
            System.Diagnostics.Process.Start("https://youtu.be/t_A7waC_Sw4")
            oPr.Dispose()

        Catch ex As Exception

        End Try
    End Sub
    Public Sub Video_Label_Bottom_Click(sender As Object, e As EventArgs)
        Dim oPr As New Process

        Try
            System.Diagnostics.Process.Start("https://youtu.be/O8GhfdWf1hA")
            oPr.Dispose()

        Catch ex As Exception

        End Try
    End Sub

    Public Sub Video_PRN_Click(sender As Object, e As EventArgs)
        Dim oPr As New Process

        Try
            System.Diagnostics.Process.Start("https://youtu.be/SBT5y8Su544")
            oPr.Dispose()

        Catch ex As Exception

        End Try
    End Sub
    Public Sub Video_Date_Format_Click(sender As Object, e As EventArgs)
        Dim oPr As New Process

        Try
            System.Diagnostics.Process.Start("https://youtu.be/kXSTaNQm_tw")
            oPr.Dispose()

        Catch ex As Exception

        End Try
    End Sub
    Public Sub Video_Manage_Config_Click(sender As Object, e As EventArgs)
        Dim oPr As New Process

        Try
            System.Diagnostics.Process.Start("https://youtu.be/AWdcspWcuOk")
            oPr.Dispose()

        Catch ex As Exception

        End Try
    End Sub
    Public Sub Video_1_Click(sender As Object, e As EventArgs)
        Dim oPr As New Process

        Try
            System.Diagnostics.Process.Start("")
            oPr.Dispose()

        Catch ex As Exception

        End Try
    End Sub

    Public Sub Video_Compressed_Click(sender As Object, e As EventArgs)
        Dim oPr As New Process

        Try
            System.Diagnostics.Process.Start("https://youtu.be/OjUq_YnKO7Y")
            oPr.Dispose()

        Catch ex As Exception

        End Try
    End Sub

    Public Sub Video_Drug_Forms_Click(sender As Object, e As EventArgs)
        Dim oPr As New Process

        Try
            System.Diagnostics.Process.Start("https://youtu.be/y1f3R1u8faE")
            oPr.Dispose()

        Catch ex As Exception

        End Try
    End Sub

    Public Sub Video_MOT_Click(sender As Object, e As EventArgs)
        Dim oPr As New Process

        Try
            System.Diagnostics.Process.Start("https://youtu.be/OLTVo0dbHbo")
            oPr.Dispose()

        Catch ex As Exception

        End Try
    End Sub
    Public Sub Video_Blister_Format_Click(sender As Object, e As EventArgs)
        Dim oPr As New Process

        Try
            System.Diagnostics.Process.Start("https://youtu.be/XkVx8qEUP6A")
            oPr.Dispose()

        Catch ex As Exception

        End Try
    End Sub

    Public Sub Video_Extract_Mode_Click(sender As Object, e As EventArgs)
        Dim oPr As New Process

        Try
            System.Diagnostics.Process.Start("https://youtu.be/m6GjHHmaXLU")
            oPr.Dispose()

        Catch ex As Exception

        End Try
    End Sub

    Public Sub Video_Print_Options_Click(sender As Object, e As EventArgs)
        Dim oPr As New Process

        Try
            System.Diagnostics.Process.Start("https://youtu.be/pZJvk-nEo04")
            oPr.Dispose()

        Catch ex As Exception

        End Try
    End Sub

    Public Sub QM_Header_Format_Click(sender As Object, e As EventArgs)
        MsgBox("Header Format will Print the Meds In the Header differently" + vbCrLf + vbCrLf +
               "1 Line : All the information is contained in a single row. Each row can have more than 1 line if the Text within the Box is too large to fit" + vbCrLf +
               "2 Lines : All the information is contained on 2 Rows. Second row is for the Instructions. Each Row can have more than 1 line if the Text within the Box is too large to fit" + vbCrLf +
               "Optimized : Zentaza will choose between 1 or 2 lines depending on the space used to Maximize readability and reduce paper usage")
    End Sub
    ''' <summary>
    ''' Opens the shared file dialog at the given image when that file exists. It returns the chosen
    ''' file only if the file is 1,000,000 bytes or smaller, and then also stores it in the
    ''' configuration database. Cancel or a larger file returns an empty string; for example, a
    ''' 1,200,000-byte file shows the size message and returns "".
    ''' </summary>
    Public Function Choose_Image(ByVal Initial_Image As String) As String
        Form1.OpenFileDialog1.Filter = "Image Files | *.jpg;*.jpeg;*.bmp;*.gif |JPEG | *.jpg;*.jpeg|Bitmap|*.bmp|GIF |*.gif"
        Choose_Image = ""
        If Cmn_NonSQL.File_Exists(Initial_Image, Config.Common.No_Ping) Then
            Dim F As FileInfo = My.Computer.FileSystem.GetFileInfo(Initial_Image)
            Form1.OpenFileDialog1.InitialDirectory = F.DirectoryName
            Form1.OpenFileDialog1.FileName = F.Name
        End If
        If Form1.OpenFileDialog1.ShowDialog = DialogResult.OK Then
            Dim Xfile As FileInfo = My.Computer.FileSystem.GetFileInfo(Form1.OpenFileDialog1.FileName)
            ' The limit is compared in bytes, so a file of exactly 1,000,000 bytes is accepted.
            If Xfile.Length > 1000000 Then
                MsgBox("Maximum file Size for Images is 1 MegaByte" + vbCrLf + vbCrLf +
                       "Please shrink your image or choose a different one", MsgBoxStyle.Critical)
            Else
                Choose_Image = Form1.OpenFileDialog1.FileName
                Common.Insert_Config_Image_in_DB(Form1.OpenFileDialog1.FileName, 100, True, -1)
            End If
        End If
    End Function

    ''' <summary>
    ''' Owner-draws the tabs of TabControl1. The selected tab gets a tan background with the page's
    ''' own text colour; the others get WhiteSmoke. Text is centred in a rectangle one pixel lower
    ''' and two pixels shorter than the tab. sender is late-bound, so this works for any control
    ''' that exposes TabPages, SelectedIndex and Font.
    ''' </summary>
    Public Sub TabControl_DrawItem_ControlTab1(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)
        Dim g As Graphics = e.Graphics

        Dim oTabPage As TabPage = sender.TabPages(e.Index)
        Dim oBrush As Brush
        Dim fStringFormat As New StringFormat
        Dim fRectangleF2 As New RectangleF(e.Bounds.X, e.Bounds.Y + 1, e.Bounds.Width, e.Bounds.Height - 2)
        Dim fRectangle As New Rectangle(e.Bounds.X, e.Bounds.Y + 1, e.Bounds.Width, e.Bounds.Height - 2)
        fStringFormat.Alignment = StringAlignment.Center
        fStringFormat.LineAlignment = StringAlignment.Center

        Dim sText As String = oTabPage.Text

        If sender.SelectedIndex = e.Index Then
            Using Back_Brush As New SolidBrush(Color.Tan), Fore_Brush As New SolidBrush(oTabPage.ForeColor)
                g.FillRectangle(Back_Brush, e.Bounds)
                g.DrawString(sText, sender.Font, Fore_Brush, fRectangle, fStringFormat)
            End Using
        Else
            Using Back_Brush As New SolidBrush(Color.WhiteSmoke)
                e.Graphics.FillRectangle(Back_Brush, e.Bounds)
            End Using
            oBrush = New SolidBrush(oTabPage.ForeColor)
            g.DrawString(sText, sender.Font, oBrush, fRectangleF2, fStringFormat)
            oBrush.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Appends to Blue_Controls every control, and then every group box, whose back colour is
    ''' Azure. It does not clear the list first, so a second call adds the same controls again. It
    ''' must run before any recolouring, because Set_All_Controls_Color changes that colour.
    ''' </summary>
    Public Sub Read_All_Blue_Controls()
        Dim Controls_List As New List(Of Control)
        Controls_List = Cmn_NonSQL.FindAllControlsIterative(Form1)
        For i = 0 To Controls_List.Count - 1
            If Controls_List.Item(i).BackColor = System.Drawing.Color.Azure Then
                Blue_Controls.Add(Controls_List.Item(i))
            End If
        Next

        Dim GroupBox_List As New List(Of Control)
        For Each Ctrl As GroupBox In Cmn_NonSQL.FindControlRecursive(GroupBox_List, Form1, GetType(GroupBox))
            If Ctrl.BackColor = System.Drawing.Color.Azure Then
                Blue_Controls.Add(Ctrl)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Applies the colour to each collected control and to the first three pages of TabControl1, so
    ''' that control must have at least three pages.
    ''' </summary>
    Public Sub Set_All_Controls_Color(ByVal Col As Color)
        For i = 0 To Blue_Controls.Count - 1
            Blue_Controls.Item(i).BackColor = Col
        Next
        For i = 0 To 2
            Form1.TabControl1.TabPages.Item(i).BackColor = Col
        Next
    End Sub

    ''' <summary>
    ''' Owner-draws the tabs of TabControl2. Text is aligned top-left in a rectangle two pixels
    ''' lower and 16 pixels wider than the tab. The selected tab gets tan with the page's text
    ''' colour; the others get WhiteSmoke with black text.
    ''' </summary>
    Public Sub TabControl_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)
        Dim g As Graphics = e.Graphics

        Dim oTabPage As TabPage = sender.TabPages(e.Index)
        Dim oBrush As Brush
        Dim fStringFormat As New StringFormat
        Dim fRectangleF2 As New RectangleF(e.Bounds.X, e.Bounds.Y + 2, e.Bounds.Width + 16, e.Bounds.Height - 2)
        fStringFormat.Alignment = StringAlignment.Near
        fStringFormat.LineAlignment = StringAlignment.Near

        Dim sText As String = oTabPage.Text


        If sender.SelectedIndex = e.Index Then
            oBrush = New SolidBrush(Color.Tan)
            g.FillRectangle(oBrush, e.Bounds)
            oBrush.Dispose()
            oBrush = New SolidBrush(oTabPage.ForeColor)
            g.DrawString(sText, sender.Font, oBrush, fRectangleF2, fStringFormat)
        Else
            oBrush = New SolidBrush(Color.WhiteSmoke)
            g.FillRectangle(oBrush, e.Bounds)
            oBrush.Dispose()
            oBrush = New SolidBrush(Color.Black)
            g.DrawString(sText, sender.Font, oBrush, fRectangleF2, fStringFormat)
        End If
        ' Disposes the text brush from either branch; each background brush was disposed right
        ' after its fill.
        oBrush.Dispose()
    End Sub

    ''' <summary>
    ''' Shows the font dialog preloaded from the stored text and returns "name##size##style", where
    ''' style is the FontStyle flags as an integer; for example, Arial 10 bold gives "Arial##10##1".
    ''' Cancel returns the fixed default text, and an exception from the dialog shows a message and
    ''' returns "". The size is formatted with the current culture, so 10.5 can come out as "10,5".
    ''' </summary>
    Public Function Return_Font(ByVal in_Font As String) As String
        Return_Font = ""
        Form1.FontDialog1.AllowVerticalFonts = False
        Form1.FontDialog1.FontMustExist = True
        Form1.FontDialog1.MinSize = 3
        Form1.FontDialog1.MaxSize = 32
        Form1.FontDialog1.ShowApply = False
        Form1.FontDialog1.ShowEffects = False
        Form1.FontDialog1.AllowScriptChange = False

        Form1.FontDialog1.Font = Cmn_NonSQL.Convert_Config_Font(in_Font)
        Try
            If Form1.FontDialog1.ShowDialog() = DialogResult.OK Then
                Return_Font = Form1.FontDialog1.Font.Name + "##" + Form1.FontDialog1.Font.Size.ToString + "##" + CInt(Form1.FontDialog1.Font.Style).ToString
            Else
                Return_Font = "Arial Narrow##10##0"
            End If
        Catch ex As Exception
            MsgBox("Font Not Supported.  Please choose another one")
        End Try
    End Function
    Public Sub QM_Manual_Synchro_Click(sender As Object, e As EventArgs)
        MsgBox("This option makes sure the Med Name, Description, Imprint and Manufacturer are always taken from the Drug Database and not manually overridable in the Patient Profile ( for recognized NDC's)", MsgBoxStyle.Information)
    End Sub
    Public Sub QM_Auto_Capture_Click(sender As Object, e As EventArgs)
        MsgBox("1 - Auto Capture : is the standard mode for Zentaza.  It will try to process any new file found in the Extract File Location" + vbCrLf +
               "2 - Manually select file : will process the file you select using the MANUAL PRINT option in the Zentaza menu" + vbCrLf +
               "3 - Fetch Extract File : by using the MANUAL PRINT option in the Zentaza menu, it will fetch the last file created in the Extract File Location" + vbCrLf +
               "4 - Terminal Mode : will not process any files")


    End Sub


    ''' <summary>
    ''' Writes each captured row back with its original VALUECHAR, VALUEINT and KEEP. "STD" rows go
    ''' through the first connection and all others through the second, and nothing runs unless both
    ''' connections open. CONFIG_NO is added to the WHERE only when it is 0 or more, so rows
    ''' captured with -1 update every row with that ITEM. Text values are placed in the statement
    ''' with single quotes doubled.
    ''' </summary>
    Public Sub Restore_Original_Config()
        Dim Cn As New SQL_Cls.SQL_Connectors(1)
        Dim Cn2 As New SQL_Cls.SQLite_Connectors(1)

        If Common.OpenConnection2(Cn.Conn, Common.Config_DataBase, True, True) Then
            If Common.OpenConnection2(Cn2.Conn, Common.Config_DataBase, True, True) Then
                For i = 0 To Original_Preview_Values.Count - 1
                    If Original_Preview_Values.Item(i).Engine = "STD" Then
                        Cn.Cmd.CommandText = "UPDATE " + Original_Preview_Values.Item(i).Table
                        Cn.Cmd.CommandText += " SET VALUECHAR = '" + Original_Preview_Values.Item(i).ValueChar.Replace("'", "''") + "',"
                        Cn.Cmd.CommandText += "     VALUEINT = " + Original_Preview_Values.Item(i).ValueInt.ToString + ","
                        Cn.Cmd.CommandText += "     KEEP = '" + Original_Preview_Values.Item(i).KEEP.Replace("'", "''") + "'"
                        Cn.Cmd.CommandText += " WHERE ITEM = '" + Original_Preview_Values.Item(i).ITEM.Replace("'", "''") + "' "
                        If Original_Preview_Values.Item(i).Config_No >= 0 Then
                            Cn.Cmd.CommandText += "   AND CONFIG_NO = " + Original_Preview_Values.Item(i).Config_No.ToString
                        End If
                        Cn.Cmd.ExecuteNonQuery()
                    Else
                        Cn2.Cmd.CommandText = "UPDATE " + Original_Preview_Values.Item(i).Table
                        Cn2.Cmd.CommandText += " SET VALUECHAR = '" + Original_Preview_Values.Item(i).ValueChar.Replace("'", "''") + "',"
                        Cn2.Cmd.CommandText += "     VALUEINT = " + Original_Preview_Values.Item(i).ValueInt.ToString + ","
                        Cn2.Cmd.CommandText += "     KEEP = '" + Original_Preview_Values.Item(i).KEEP.Replace("'", "''") + "'"
                        Cn2.Cmd.CommandText += " WHERE ITEM = '" + Original_Preview_Values.Item(i).ITEM.Replace("'", "''") + "' "
                        If Original_Preview_Values.Item(i).Config_No >= 0 Then
                            Cn2.Cmd.CommandText += "   AND CONFIG_NO = " + Original_Preview_Values.Item(i).Config_No.ToString
                        End If
                        Cn2.Cmd.ExecuteNonQuery()
                    End If
                Next
                Cn2.Conn.Close()
            End If
            Cn.Conn.Close()
        End If

        Cn.Dispose()
        Cn2.Dispose()

    End Sub
    ''' <summary>
    ''' Captures and then overwrites the settings the preview needs changed. REPORTING rows whose
    ''' ITEM contains AUTOMATIC get VALUECHAR 'False', and CONFIG's ERROR VIEW MODE gets VALUEINT 2.
    ''' In LCL_CONFIG, SHOWPRTSEL gets 'False' and PRT PREVIEW gets VALUEINT 1. Every row is read
    ''' before its update, so the returned list holds the values from before the preview. If a
    ''' connection fails to open, its part is skipped: those rows stay unchanged and are absent from
    ''' the list.
    ''' </summary>
    Public Function Change_Config_For_View() As List(Of Orig_Preview_Values_Struc)    ' After reading Current Config Record in Temp Object, Update with Preview values


        Dim Cn As New SQL_Cls.SQL_Connectors(1)
        ' Item is a structure, so each Add stores a copy and the same variable can be refilled for
        ' every row. A NULL in any column read below makes CStr or CInt throw.
        Dim Preview_Values As New List(Of Orig_Preview_Values_Struc), Item As Orig_Preview_Values_Struc
        ' SQL CONFIG ITEMS
        If Common.OpenConnection2(Cn.Conn, Common.Config_DataBase, True, True) Then
            ' Update Automatic Processing to False
            Cn.Cmd.CommandText = "SELECT ITEM, VALUEINT, VALUECHAR, CONFIG_NO, KEEP FROM REPORTING WHERE ITEM LIKE '%AUTOMATIC%'"
            Cn.Rdr = Cn.Cmd.ExecuteReader
            Do While Cn.Rdr.Read
                Item.Table = "REPORTING"
                Item.Engine = "STD"
                Item.ITEM = CStr(Cn.Rdr.Item(0))
                Item.ValueInt = CInt(Cn.Rdr.Item(1))
                Item.ValueChar = CStr(Cn.Rdr.Item(2))
                Item.Config_No = CInt(Cn.Rdr.Item(3))
                Item.KEEP = CStr(Cn.Rdr.Item(4))
                Preview_Values.Add(Item)
            Loop
            Cn.Rdr.Close()
            Cn.Cmd.CommandText = "SELECT ITEM, VALUEINT, VALUECHAR, CONFIG_NO, KEEP FROM CONFIG WHERE ITEM = 'ERROR VIEW MODE'"
            Cn.Rdr = Cn.Cmd.ExecuteReader
            Do While Cn.Rdr.Read
                Item.Table = "CONFIG"
                Item.Engine = "STD"
                Item.ITEM = CStr(Cn.Rdr.Item(0))
                Item.ValueInt = CInt(Cn.Rdr.Item(1))
                Item.ValueChar = CStr(Cn.Rdr.Item(2))
                Item.Config_No = CInt(Cn.Rdr.Item(3))
                Item.KEEP = CStr(Cn.Rdr.Item(4))
                Preview_Values.Add(Item)
            Loop
            Cn.Rdr.Close()


            Cn.Cmd.CommandText = "UPDATE REPORTING SET VALUECHAR = 'False' WHERE ITEM LIKE '%AUTOMATIC%'"
            Cn.Cmd.ExecuteNonQuery()
            Cn.Cmd.CommandText = "UPDATE CONFIG SET VALUEINT = 2 WHERE ITEM = 'ERROR VIEW MODE'"
            Cn.Cmd.ExecuteNonQuery()

            Cn.Conn.Close()

        End If
        Cn.Dispose()


        ' SQLITE CONFIG ITEMS
        Dim Cn2 As New SQL_Cls.SQLite_Connectors(1)

        If Common.OpenConnection2(Cn2.Conn, Common.Config_DataBase, True, True) Then
            ' Update Automatic Processing to False
            Cn2.Cmd.CommandText = "SELECT ITEM, VALUEINT, VALUECHAR, KEEP FROM LCL_CONFIG WHERE ITEM = 'SHOWPRTSEL'"
            Cn2.Rdr = Cn2.Cmd.ExecuteReader
            Do While Cn2.Rdr.Read
                Item.Table = "LCL_CONFIG"
                Item.Engine = "SQLITE"
                Item.ITEM = CStr(Cn2.Rdr.Item(0))
                Item.ValueInt = CInt(Cn2.Rdr.Item(1))
                Item.ValueChar = CStr(Cn2.Rdr.Item(2))
                ' -1 makes the restore match these rows by ITEM only, since the LCL_CONFIG query
                ' reads no CONFIG_NO column.
                Item.Config_No = -1
                Item.KEEP = CStr(Cn2.Rdr.Item(3))
                Preview_Values.Add(Item)
            Loop

            Cn2.Rdr.Close()
            Cn2.Cmd.CommandText = "SELECT ITEM, VALUEINT, VALUECHAR, KEEP FROM LCL_CONFIG WHERE ITEM = 'PRT PREVIEW'"
            Cn2.Rdr = Cn2.Cmd.ExecuteReader
            Do While Cn2.Rdr.Read
                Item.Table = "LCL_CONFIG"
                Item.Engine = "SQLITE"
                Item.ITEM = CStr(Cn2.Rdr.Item(0))
                Item.ValueInt = CInt(Cn2.Rdr.Item(1))
                Item.ValueChar = CStr(Cn2.Rdr.Item(2))
                Item.Config_No = -1
                Item.KEEP = CStr(Cn2.Rdr.Item(3))
                Preview_Values.Add(Item)
            Loop

            Cn2.Rdr.Close()

            Cn2.Cmd.CommandText = "UPDATE LCL_CONFIG SET VALUECHAR = 'False' WHERE ITEM = 'SHOWPRTSEL'"
            Cn2.Cmd.ExecuteNonQuery()

            Cn2.Cmd.CommandText = "UPDATE LCL_CONFIG SET VALUEINT = 1 WHERE ITEM = 'PRT PREVIEW'"
            Cn2.Cmd.ExecuteNonQuery()


            Cn2.Conn.Close()

        End If
        Cn2.Dispose()
        Return Preview_Values
    End Function

    ''' <summary>
    ''' The delete button is hidden when the selected language is English, compared without regard
    ''' to case. The four long intake texts come from the language whose full name equals the combo
    ''' text exactly; if several match, the last one wins, and if none match, the previous texts
    ''' stay.
    ''' </summary>
    Public Sub Language_SelectionChange(sender As Object, e As EventArgs)
        If Form1.CL_Language.Text.ToUpper = "ENGLISH" Then
            Form1.Del_Lang.Visible = False
        Else
            Form1.Del_Lang.Visible = True
        End If
        For i = 0 To Languages.Count - 1
            If Languages.Item(i).Full = Form1.CL_Language.Text Then
                Form1.Lng_Morn.Text = Languages(i).AM_Long
                Form1.Lng_Noon.Text = Languages(i).PM_Long
                Form1.Lng_Eve.Text = Languages(i).SP_Long
                Form1.Lng_Bed.Text = Languages(i).HS_Long

            End If
        Next
    End Sub

    ''' <summary>
    ''' Uses the combo's selected index to pick a timestamp from Backup_History_List and lists every
    ''' detail message recorded at that timestamp. When no backups exist, the list is empty, no
    ''' query runs, and "No Details Found!" appears.
    ''' </summary>
    Public Sub History_Details_Click(sender As Object, e As EventArgs)
        Dim Cn As New SQL_Cls.SQL_Connectors(1)
        Dim Msgs As String = ""

        If Backup_History_List.Count > 0 Then
            If Common.OpenConnection2(Cn.Conn, Common.History_DataBase, True, True) Then
                Dim Tstmp As Date = Cmn_NonSQL.Return_Date(Backup_History_List(Form1.Backup_HIstory.SelectedIndex), #12/31/2099#)

                ' The timestamp is formatted as yyyy-MM-dd HH:mm:ss, the text form this query
                ' compares against TSTAMP.
                Cn.Cmd.CommandText = "SELECT MSG from HIST_BACKUP_DETAIL WHERE TSTAMP = '" + Format(Tstmp, "yyyy-MM-dd HH:mm:ss") + "'"
                Cn.Rdr = Cn.Cmd.ExecuteReader

                Do While Cn.Rdr.Read
                    Msgs += Cn.Rdr.Item(0) + vbCrLf
                Loop
                Cn.Rdr.Close()
                Cn.Conn.Close()
            End If
        End If
        Cn.Dispose()
        If Msgs.Trim.Length > 0 Then
            MsgBox(Msgs)
        Else
            MsgBox("No Details Found!")
        End If


    End Sub

    ''' <summary>
    ''' This routine and the debug, header, credential and restore menu routines all open their
    ''' dialog or act only after Secure_Access returns OK; any other result returns without changes.
    ''' </summary>
    Public Sub SetStaticWorkStationIDToolStripMenuItem_Click(sender As Object, e As EventArgs)
        If Secure_Access.ShowDialog() = DialogResult.OK Then
            Static_WSID.ShowDialog()
        Else
            Exit Sub
        End If
    End Sub
    Public Sub Manual_Credentials_Click(sender As Object, e As EventArgs)
        If Secure_Access.ShowDialog() = DialogResult.OK Then
            New_Creds.ShowDialog()
        Else
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' After OK in Backup_Setup, reloads Backup_Config, stores the BACKUP IN PROGRESS marker, logs
    ''' the change, updates the B timestamp, and refreshes the shared part of the form so the new
    ''' settings and history show. Cancel changes nothing.
    ''' </summary>
    Public Sub Change_Backup_Settings_Click(sender As Object, e As EventArgs)
        Backup_Setup.Logon_User_ID = pUserProfile.Logon_User_Id
        If Backup_Setup.ShowDialog = DialogResult.OK Then

            Dim Cfg As Non_SQL.Cfg_Mgr_Struc = Common.Get_Config_Mgr(Curr_Cfg_No, -1)
            Dim Cfg_Nm As String = ""

            ' Update Backup Time
            Common.Exec_Load_Common_Config(Backup_Config, -1)

            ' Prevent Backups for next 2 hours to account for failed ones that Are just being reset
            Common.Save_Common_Config_Element("BACKUP IN PROGRESS", Format(Now.AddHours(-2), "yyyy-MM-dd HH:mm:ss"), 0, "Y", "", False, -1)


            ' The log entry is written with an empty configuration name.
            Dim Log_No As Integer = Common.Insert_Config_Log(Cfg_Nm, pUserProfile.Logon_User_Id, -1)
            ' ****************************** UPDATE CONFIG CHANGE TIMESTAMP
            Common.Update_Config_Chg_Tstmp("B", -1)    ' 'C'onfig, 'P'rinter, 'B'ackup, (p)'A'ssword, 'L'icense

            Load_Form_Common()

        End If
    End Sub

    Public Sub SetProgramInDebugModeToolStripMenuItem_Click(sender As Object, e As EventArgs)
        If Secure_Access.ShowDialog() = DialogResult.OK Then
            ' The check mark is flipped first, and its new state, "True" or "False", is what gets
            ' saved. Unlike Manage_Additional_Headers, no reload follows, so pending edits
            ' survive.
            Form1.SetProgramInDebugModeToolStripMenuItem.Checked = Not CBool(Form1.SetProgramInDebugModeToolStripMenuItem.Checked)
            Common.Save_Local_Config_Element("DEBUG ACTIVE", Form1.SetProgramInDebugModeToolStripMenuItem.Checked.ToString(), 0, "N", pUserProfile.Logon_User_Id, False)
            Form1.ExtractFileName.Enabled = True
        Else
            Exit Sub
        End If
    End Sub

    Public Sub Manage_Additional_Headers(sender As Object, e As EventArgs)
        If Secure_Access.ShowDialog() = DialogResult.OK Then
            ' Toggles the flag, saves it, and updates the A timestamp. The reload that follows
            ' empties the pending change lists, so unsaved edits on the form are dropped.
            Form1.AdditionalHeadersToolStripMenuItem.Checked = Not CBool(Form1.AdditionalHeadersToolStripMenuItem.Checked)
            Common.Save_Local_Config_Element("ADDHDR PLAIN PAPER", Form1.AdditionalHeadersToolStripMenuItem.Checked.ToString(), 0, "N", pUserProfile.Logon_User_Id, True)
            Common.Update_Config_Chg_Tstmp("A", -1)

            ReLoad_Config(Curr_Cfg_No)

        Else
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' After the set maker closes, the filter names are rebuilt and the previous set name is put
    ''' back. If that name is no longer in the list, the combo has no selection and the first entry
    ''' is selected instead. Refused access shows a message and does nothing else.
    ''' </summary>
    Public Sub AdjustCustomSetToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Dim CS_Password_Protect As Boolean = False
        ' Prompt USER
        If Secure_Access.ShowDialog() = DialogResult.OK Then
            CS_Password_Protect = True
        End If
        If CS_Password_Protect Then
            CS_Maker.ShowDialog()
            Dim Current_Set As String = Form1.Custom_SetName.Text
            Reset_Filternames()
            Form1.Custom_SetName.Text = Current_Set
            If Form1.Custom_SetName.SelectedIndex = -1 Then Form1.Custom_SetName.SelectedIndex = 0
            Common.DoEvents()
        Else
            MsgBox("You are not authorized to this function. Please Logon with a valid userid.")
        End If

    End Sub

    Public Sub RestoreIndividualBackupToolStripMenuItem_Click(sender As Object, e As EventArgs)
        If Secure_Access.ShowDialog() = DialogResult.OK Then
            Restore_Backup.ShowDialog()
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Counts the NDC rows with a positive PHOTO_ID and all NDC rows, and shows, for example, 250
    ''' and 1000 as "250 / 1000  ==&gt; 25.00%". The division is done in floating point, so when
    ''' there are no rows, or the connection failed, it computes 0/0 and the text shows NaN.
    ''' </summary>
    Public Sub Show_Photo_Coverage()

        Dim Photo_Coverage As Integer = 0
        Dim Cn As New SQL_Cls.SQL_Connectors(1)
        Dim Total_NDCs As Integer = 0
        If Common.OpenConnection2(Cn.Conn, Common.Drug_DataBase, True, True) Then
            Cn.Cmd.CommandText = "SELECT COUNT(*) FROM NDC WHERE PHOTO_ID > 0"
            Photo_Coverage = Cn.Cmd.ExecuteScalar

            Cn.Cmd.CommandText = "SELECT COUNT(*) FROM NDC"
            Total_NDCs = Cn.Cmd.ExecuteScalar

            Cn.Conn.Close()
        End If
        Form1.Photo_Coverage.Text = Photo_Coverage.ToString + " / " + Total_NDCs.ToString + "  ==> " + (Photo_Coverage / Total_NDCs * 100).ToString("0.00") + "%"
        Cn.Dispose()

    End Sub

    ''' <summary>
    ''' Shows the selected intake: its four start times as HH:mm, then a long and a short
    ''' description for each period, then the default marker and its color set. An index past the
    ''' end is pulled back to the last entry. The list needs at least one entry: with an index of
    ''' -1, the time Try blocks fall back to their fixed times, but the first description lookup
    ''' fails.
    ''' </summary>
    Public Sub Load_current_Intake_Data()

        If Curr_intake_Index >= Intake_Times.Count Then Curr_intake_Index = Intake_Times.Count - 1
        ' Load Defaults
        Try
            Form1.AM_Start.Text = Format(Intake_Times(Curr_intake_Index).AM_Start_Time, "HH:mm")
        Catch ex As Exception
            Form1.AM_Start.Text = "04:00"
        End Try
        Try
            Form1.PM_Start.Text = Format(Intake_Times(Curr_intake_Index).PM_Start_Time, "HH:mm")
        Catch
            Form1.PM_Start.Text = "12:00"
        End Try
        Try
            Form1.Ev_Start.Text = Format(Intake_Times(Curr_intake_Index).SP_Start_Time, "HH:mm")
        Catch
            Form1.Ev_Start.Text = "16:00"
        End Try
        Try
            Form1.Bed_Start.Text = Format(Intake_Times(Curr_intake_Index).HS_Start_Time, "HH:mm")
        Catch
            Form1.Bed_Start.Text = "20:00"
        End Try

        ' When a stored description starts with "Custom", the matching custom text is shown
        ' instead. For example, an AM_Long_Desc of "Custom" puts AM_Custom_Desc in AM_LD. The same
        ' rule applies to each period and to both lengths.
        If Intake_Times(Curr_intake_Index).AM_Long_Desc.StartsWith("Custom") Then
            Form1.AM_LD.Text = Intake_Times(Curr_intake_Index).AM_Custom_Desc
        Else
            Form1.AM_LD.Text = Intake_Times(Curr_intake_Index).AM_Long_Desc
        End If
        If Intake_Times(Curr_intake_Index).AM_Short_Desc.StartsWith("Custom") Then
            Form1.AM_SD.Text = Intake_Times(Curr_intake_Index).AM_Custom_Shrt_Desc
        Else
            Form1.AM_SD.Text = Intake_Times(Curr_intake_Index).AM_Short_Desc
        End If

        If Intake_Times(Curr_intake_Index).PM_Long_Desc.StartsWith("Custom") Then
            Form1.PM_LD.Text = Intake_Times(Curr_intake_Index).PM_Custom_Desc
        Else
            Form1.PM_LD.Text = Intake_Times(Curr_intake_Index).PM_Long_Desc
        End If

        If Intake_Times(Curr_intake_Index).PM_Short_Desc.StartsWith("Custom") Then
            Form1.PM_SD.Text = Intake_Times(Curr_intake_Index).PM_Custom_Shrt_Desc
        Else
            Form1.PM_SD.Text = Intake_Times(Curr_intake_Index).PM_Short_Desc
        End If

        If Intake_Times(Curr_intake_Index).SP_Long_Desc.StartsWith("Custom") Then
            Form1.SP_LD.Text = Intake_Times(Curr_intake_Index).SP_Custom_Desc
        Else
            Form1.SP_LD.Text = Intake_Times(Curr_intake_Index).SP_Long_Desc
        End If

        If Intake_Times(Curr_intake_Index).SP_Short_Desc.StartsWith("Custom") Then
            Form1.SP_SD.Text = Intake_Times(Curr_intake_Index).SP_Custom_Shrt_Desc
        Else
            Form1.SP_SD.Text = Intake_Times(Curr_intake_Index).SP_Short_Desc
        End If

        If Intake_Times(Curr_intake_Index).HS_Long_Desc.StartsWith("Custom") Then
            Form1.HS_LD.Text = Intake_Times(Curr_intake_Index).HS_Custom_Desc
        Else
            Form1.HS_LD.Text = Intake_Times(Curr_intake_Index).HS_Long_Desc
        End If

        If Intake_Times(Curr_intake_Index).HS_Short_Desc.StartsWith("Custom") Then
            Form1.HS_SD.Text = Intake_Times(Curr_intake_Index).HS_Custom_Shrt_Desc
        Else
            Form1.HS_SD.Text = Intake_Times(Curr_intake_Index).HS_Short_Desc
        End If

        If Intake_Times(Curr_intake_Index).Defaut Then
            Form1.Default_Intake.Text = "( Default )"
        Else
            Form1.Default_Intake.Text = ""
        End If
        Form1.Intake_Color_Set.Text = Intake_Times(Curr_intake_Index).Int_Color_Set.Trim

    End Sub
    ''' <summary>
    ''' Finds the intake whose name equals the combo text and reloads the fields. With duplicate
    ''' names, each match loads in turn and the last one stays on screen; with no match,
    ''' Curr_intake_Index and the fields stay as they were.
    ''' </summary>
    Public Sub Intake_Name_SelectedIndexChanged(sender As Object, e As EventArgs)
        For i = 0 To Intake_Times.Count - 1
            If Intake_Times(i).Int_Name = Form1.Intake_Name.Text Then
                Curr_intake_Index = i
                Load_current_Intake_Data()
            End If
        Next
        ' The 'Zentaza' intake can be neither removed nor updated, so both buttons are hidden for
        ' it.
        If Form1.Intake_Name.SelectedItem = "Zentaza" Then
            Form1.Remove_Intake.Visible = False
            Form1.Update_Intake_Btn.Visible = False
        Else
            Form1.Remove_Intake.Visible = True
            Form1.Update_Intake_Btn.Visible = True
        End If
    End Sub

End Module
