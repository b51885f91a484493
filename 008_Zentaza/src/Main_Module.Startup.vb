' Startup and local-settings checks for the configuration form. Initialize_Data first checks the
' database connection. It then fills the date-format lists once, loads the common config and
' builds Default_Config, refuses a second running instance unless multi-user is allowed, and sets
' up auto-logoff and security-based field access. It then loads the current configuration and
' calls several change handlers directly so the form matches it. Validate_Local_Config runs later
' and passes form values, loaded values and Default_Config values to Compare_LCL_Config and
' Compare_Printer_Settings. It also queues a delete for each removed printer in Save_Cfg_Cmds and
' Config_Change_List. It relies on Initialize_Data having built Default_Config and cleared those
' lists.
Imports System.ComponentModel
Imports Common.Non_SQL
Imports Common.SQL_Cls
Imports Common.Non_SQL.Common
Imports System.Security.Cryptography
Imports Microsoft.Win32
Imports System.Timers

Partial Module Main_Module

    ''' <summary>
    ''' Used only by Validate_AWS_Click below, to test a translation call.
    ''' </summary>
    Public AWS_Xlate As Common.AWS_Translate
    ''' <summary>
    ''' Handed to each Set_Field_Visibility_Based_On_Security call when security is on;
    ''' Set_Leave_Open_Fields runs just before those calls.
    ''' </summary>
    Public Main_Leave_Open As List(Of Visibility_Struc)

    Public Sub Initialize_Data()
        ' The test result is split on "|" and counts as valid only with exactly four fields. For
        ' example "a|b|c|d" gives 4 and is valid, while text with no "|" gives 1 and is invalid.
        Valid_Connection = Microsoft.VisualBasic.Split(Common.Test_DBMS_Connection(Nothing), "|").Length = 4
        ' Leaving here skips all the setup below, yet Initialize_Form still calls Set_Buttons
        ' afterwards.
        If Not Valid_Connection Then
            MsgBox("Invalid Database Connection.  Please fix this connection before doing anything else")
            Exit Sub
        End If

        Read_All_Blue_Controls()

        ' The combo-box item count guards this block, so calling Initialize_Data again does not
        ' add the formats a second time.
        If Form1.Date_Format.Items.Count = 0 Then
            ' The order matters. Entry 0 is "Nothing", and a given index names the same format in
            ' Date_Format_List, Date_Format and Fac_Date_Format.
            Date_Format_List.Add("Nothing")
            Date_Format_List.Add("Jan 31")
            Date_Format_List.Add("Jan-31, 2020")
            Date_Format_List.Add("January 31")
            Date_Format_List.Add("January 31, 2020")

            Date_Format_List.Add("Fri Jan-31")
            Date_Format_List.Add("Fri Jan-31, 2020")
            Date_Format_List.Add("Fri January 31")
            Date_Format_List.Add("Fri January 31, 2020")
            Date_Format_List.Add("Friday Jan-31")

            Date_Format_List.Add("Friday Jan-31, 2020")
            Date_Format_List.Add("Friday January 31")
            Date_Format_List.Add("Friday January 31, 2020")
            Date_Format_List.Add("2020/01/31")
            Date_Format_List.Add("01/31/2020")

            Date_Format_List.Add("31/01/2020")
            Date_Format_List.Add("Fri 2020/01/31")
            Date_Format_List.Add("Friday 2020/01/31")
            Date_Format_List.Add("Fri 01/31/ 2020")
            Date_Format_List.Add("Friday 01/31/2020")

            Date_Format_List.Add("Fri 31/01/2020")
            Date_Format_List.Add("Friday 31/01/2020")
            Date_Format_List.Add("Fri")
            Date_Format_List.Add("Friday")
            Date_Format_List.Add("Fri 31")

            Date_Format_List.Add("Friday 31")
            Date_Format_List.Add("Fri 31/01")
            Date_Format_List.Add("Friday 31/01")
            Date_Format_List.Add("Fri 01/31")
            Date_Format_List.Add("Friday 01/31")

            Date_Format_List.Add("Jan-31 Fri")
            Date_Format_List.Add("Jan-31, 2020 Fri")
            Date_Format_List.Add("January 31 Fri")
            Date_Format_List.Add("January 31, 2020 Fri")
            Date_Format_List.Add("Jan-31 Friday")

            Date_Format_List.Add("Jan-31, 2020 Friday")
            Date_Format_List.Add("January 31 Friday")
            Date_Format_List.Add("January 31, 2020 Friday")
            Date_Format_List.Add("2020/01/31 Fri")
            Date_Format_List.Add("2020/01/31 Friday")

            Date_Format_List.Add("01/31/ 2020 Fri")
            Date_Format_List.Add("01/31/2020 Friday")
            Date_Format_List.Add("31/01/2020 Fri")
            Date_Format_List.Add("31/01/2020 Friday")
            Date_Format_List.Add("31 Fri")

            Date_Format_List.Add("31 Friday")
            Date_Format_List.Add("31/01 Fri")
            Date_Format_List.Add("31/01 Friday")
            Date_Format_List.Add("01/31 Fri")
            Date_Format_List.Add("01/31 Friday")

            ' Both combo boxes get the same entries in the same order, so their indexes stay
            ' aligned with the list.
            For i = 0 To Date_Format_List.Count - 1
                Form1.Date_Format.Items.Add(Date_Format_List(i))
                Form1.Fac_Date_Format.Items.Add(Date_Format_List(i))
            Next
        End If

        ' Seeds the VB Rnd generator from the system timer.
        Randomize()
        Common.Exec_Load_Common_Config(Config.Common, -1)
        ' Default_Config is the baseline that Validate_Local_Config passes as the default for
        ' every item.
        Default_Config.Common = New Common_Config_Struc
        Default_Config.Common = Common.Reset_Common_Config(Default_Config.Common)
        ' The one printer entry added here, index 0, is the default used for every printer in
        ' Validate_Local_Config.
        Default_Config.Common.Printer_List.Add(Common.Reset_Printer_Offsets())

        Default_Config.Std = New Detailed_Config_Struc
        Default_Config.Std = Common.Reset_Std_Config(Default_Config.Std)
        Default_Config.HL7 = New HL7_Config_Struc
        Default_Config.HL7 = Common.Reset_HL7_Config(Default_Config.HL7)

        ' Single-instance check. If this process is itself named "TelbeTo" it counts in procList,
        ' so more than one match means another copy is running and the program ends.
        If Not Cmn_NonSQL.Check_Multi_User_Allowed(Config.Common.Multi_User) Then
            Dim procList() As Process = Process.GetProcesses().Where(Function(P) Non_SQL.Program_Name(P) = "TelbeTo").ToArray
            If procList.Length > 1 Then
                MsgBox("Configuration Already Started")
                End
            End If
        End If


        Reset_Filternames()
        ' A positive auto-logoff value turns the timer on, and zero or a negative value turns it
        ' off.
        If Config.Common.Security_Auto_Logoff > 0 Then
            Auto_Logoff_Timer.Enabled = True
            ' The handler is removed before it is added so a repeated Initialize_Data leaves one
            ' subscription, not two handler calls per Elapsed.
            RemoveHandler Auto_Logoff_Timer.Elapsed, AddressOf Auto_Logoff_Timer_Tick
            AddHandler Auto_Logoff_Timer.Elapsed, AddressOf Auto_Logoff_Timer_Tick
        Else
            Auto_Logoff_Timer.Enabled = False
        End If


        ' With security on, the user must pass authentication for "CONFIGURATION". Otherwise the
        ' program ends.
        If Config.Common.Security Then
            ' Starting Authentification Process
            pUserProfile = usrProfile.Validate_Authentification("CONFIGURATION", Config.Common.Machine_GUID)

            If Not pUserProfile.Function_Authorized Then
                End
            Else
                ' An authorized ADMIN login is still refused and the program ends.
                If pUserProfile.User_Name = "ADMIN" Then
                    MsgBox("ADMIN user id is currently disabled. Please Logon with a valid userid.")
                    End
                End If
            End If
            ' The Security menu starts disabled and is enabled only when "MANAGE_SECURITY" appears
            ' anywhere in the user's function list.
            Form1.Security_Menu.Enabled = False
            For i = 0 To pUserProfile.Function_List.Count - 1
                If pUserProfile.Function_List(i) = "MANAGE_SECURITY" Then
                    Form1.Security_Menu.Enabled = True
                End If
            Next
            ' Editing works the same way: Can_Edit becomes True only if "CONFIGURATION" is in the
            ' function list.
            Can_Edit = False
            For i = 0 To pUserProfile.Function_List.Count - 1
                If pUserProfile.Function_List(i) = "CONFIGURATION" Then
                    Can_Edit = True
                End If
            Next
            Set_Leave_Open_Fields()
            ' The same Main_Leave_Open list and Can_Edit flag are applied to the main form and to
            ' the Color_Sel, Hdr_Titles and Icon_Chooser forms.
            Cmn_NonSQL.Set_Field_Visibility_Based_On_Security(Form1, Main_Leave_Open, Can_Edit)
            Cmn_NonSQL.Set_Field_Visibility_Based_On_Security(Color_Sel, Main_Leave_Open, Can_Edit)
            Cmn_NonSQL.Set_Field_Visibility_Based_On_Security(Hdr_Titles, Main_Leave_Open, Can_Edit)
            Cmn_NonSQL.Set_Field_Visibility_Based_On_Security(Icon_Chooser, Main_Leave_Open, Can_Edit)
        Else
            ' Without security, editing is always allowed and a "Public" profile is used.
            Can_Edit = True
            pUserProfile = usrProfile.Authenticate_User("Public", "Public", "", Config.Common)
        End If

        ' The manager's Cfg_No decides which configuration Load_Config loads next.
        Cfg_Mgr = Common.Get_Config_Mgr(-1, -1)
        Curr_Cfg_No = Cfg_Mgr.Cfg_No

        Load_Config(Curr_Cfg_No)
        ' These handlers are called directly, with Form1 as sender and Nothing as the event args,
        ' so the controls that depend on them match the loaded config. Each handler must cope with
        ' a Nothing argument.
        PRN_Num_CheckedChanged(Form1, Nothing)
        interface_name_SelectedIndexChanged(Form1, Nothing)
        ArialNarrow9Reg = New Font("Arial Narrow", 9, FontStyle.Regular)
        ArialNarrow10Bold = New Font("Arial Narrow", 10, FontStyle.Bold)
        Form1.ToolStripStatusLabel1.Text = ""
        FontSize_KeyPress(Form1, Nothing)
        Date_Format_CheckedChanged(Form1, Nothing)
        Expiry_Period_ValueChanged(Form1, Nothing)
        Language_SelectionChange(Form1, Nothing)
        Form1.TabControl1.SelectedIndex = 0
        Form1.TabControl2.SelectedIndex = 0
        ' Both lists are cleared after loading and after the handler calls, so any entries those
        ' steps added are dropped before the user edits anything.
        Config_Change_List.Clear()
        Save_Cfg_Cmds.Clear()
    End Sub

    ''' <summary>
    ''' Set_Buttons runs even when Initialize_Data stopped early on a bad connection.
    ''' </summary>
    Public Sub Initialize_Form()
        Initialize_Data()
        Set_Buttons()
    End Sub


    Public Sub Add_eMAR_Handlers()
        ' Removing first means repeated calls leave one handler attached. RemoveHandler on a
        ' delegate that is not attached does nothing.
        Remove_eMAR_Handlers()
        AddHandler Form1.Cells_Instr.CheckedChanged, AddressOf Cells_Instr_CheckChanged
    End Sub

    Public Sub Remove_eMAR_Handlers()
        RemoveHandler Form1.Cells_Instr.CheckedChanged, AddressOf Cells_Instr_CheckChanged
    End Sub

    ''' <summary>
    ''' Items are grouped by the FileXfer_Changed, Others_Changed and Print_Options_Changed flags.
    ''' The extract-mode item is always passed, whatever the flags say. "C" is passed with
    ''' Config.Common items and "S" with Config.Std items.
    ''' </summary>
    Public Sub Validate_Local_Config()
        Dim co As Config_Change_Struct
        Dim s As String

        If FileXfer_Changed Then
            Compare_LCL_Config(Config.Common.Patient_Photo_Dir, "PHOTO DIR", Form1.Patient_Photo_Dir.Text, Default_Config.Common.Patient_Photo_Dir, "C")
            Compare_LCL_Config(Config.Common.ExtractFileName, "EXTRACTFILE", Form1.ExtractFileName.Text, Default_Config.Common.ExtractFileName, "C")
        End If

        Dim s1 As String
        ' The radio buttons are checked in priority order. File_On_Demand maps to "MANUAL", and
        ' when none is checked the value falls through to "ON DEMAND".
        If Form1.File_On_Demand.Checked Then
            s1 = "MANUAL"
        ElseIf Form1.Auto_Capture.Checked Then
            s1 = "AUTO"
        ElseIf Form1.Terminal_Mode.Checked Then
            s1 = "TERMINAL"
        Else
            s1 = "ON DEMAND"
        End If

        Compare_LCL_Config(Config.Common.Extract_Manual_Pick, "EXTRACT MANUAL PICK", s1, Default_Config.Common.Extract_Manual_Pick, "C")

        If Others_Changed Then
            ' Check boxes are passed as Boolean.ToString, that is "True" or "False".
            Compare_LCL_Config(Config.Common.Use_Pick_to_Light, "USE PICK TO LIGHT", Form1.USE_Ptl.Checked.ToString, Default_Config.Common.Use_Pick_to_Light, "C")
            Compare_LCL_Config(Config.Common.Use_Talvoria, "USE TALVORIA", Form1.Talvoria.Checked.ToString, Default_Config.Common.Use_Talvoria, "C")
            Compare_LCL_Config(Config.Common.Import_Old_Way, "IMPORT OLD", Form1.Use_Old_Import.Checked.ToString, Default_Config.Common.Import_Old_Way, "C")
        End If

        If Print_Options_Changed Then
            ' Presetting "NO" also covers a SelectedIndex outside 0 to 6, including -1 when
            ' nothing is selected.
            s = "NO"
            Select Case Form1.ShowPrtSel_Action.SelectedIndex
                Case 0
                    s = "NO"
                Case 1
                    s = "ALL"
                Case 2
                    s = "PRN"
                Case 3
                    s = "LABELS"
                Case 4
                    s = "PRN+REPORTS"
                Case 5
                    s = "REPORTS"
                Case 6
                    s = "ANY LABEL"
            End Select
            Compare_LCL_Config(Config.Common.ShowPrtSel, "SHOWPRTSEL", s, Default_Config.Common.ShowPrtSel, "C")
            ' Print preview is passed as the index number as text, for example "2", not as the
            ' item text.
            Compare_LCL_Config(Config.Common.Prt_Preview, "PRT PREVIEW", Form1.Print_Preview.SelectedIndex.ToString, Default_Config.Common.Prt_Preview, "C")
            Compare_LCL_Config(Config.Std.Use_Color_Compress, "USE COLOR COMPRESS", Form1.Color_Compress.Checked.ToString, Default_Config.Std.Use_Color_Compress, "S")
            Compare_LCL_Config(Config.Std.Use_Color_PRN, "USE COLOR PRN", Form1.Color_PRN.Checked.ToString, Default_Config.Std.Use_Color_PRN, "S")
            Compare_LCL_Config(Config.Std.Use_Color_Std, "USE COLOR STD", Form1.Color_Std.Checked.ToString, Default_Config.Std.Use_Color_Std, "S")
            Compare_LCL_Config(Config.Std.Use_Color_Reports, "USE COLOR REPORTS", Form1.Color_Reports.Checked.ToString, Default_Config.Std.Use_Color_Reports, "S")
            Compare_LCL_Config(Config.Std.Color_Reduce, "COLOR REDUCE", Form1.Color_Limited.Checked.ToString, Default_Config.Std.Color_Reduce, "S")

            ' Each printer is paired by index with Init_Config.Printer_List(i), so that list must
            ' have at least as many entries. Every printer is given Default_Config's entry 0 as
            ' its default. The index i is passed along as the printer position.
            For i = 0 To Config.Common.Printer_List.Count - 1
                Compare_Printer_Settings(Init_Config.Printer_List(i).Offset_Right, "OFFSETRIGHT", Config.Common.Printer_List(i).Offset_Right, Default_Config.Common.Printer_List(0).Offset_Right, i)
                Compare_Printer_Settings(Init_Config.Printer_List(i).Offset_Down, "OFFSETDOWN", Config.Common.Printer_List(i).Offset_Down, Default_Config.Common.Printer_List(0).Offset_Down, i)
                Compare_Printer_Settings(Init_Config.Printer_List(i).Offset_Right32, "OFFSETRIGHT32", Config.Common.Printer_List(i).Offset_Right32, Default_Config.Common.Printer_List(0).Offset_Right32, i)
                Compare_Printer_Settings(Init_Config.Printer_List(i).Offset_Down32, "OFFSETDOWN32", Config.Common.Printer_List(i).Offset_Down32, Default_Config.Common.Printer_List(0).Offset_Down32, i)
                Compare_Printer_Settings(Init_Config.Printer_List(i).StartPos28, "STARTPOS28", Config.Common.Printer_List(i).StartPos28, Default_Config.Common.Printer_List(0).StartPos28, i)
                Compare_Printer_Settings(Init_Config.Printer_List(i).Startpos32, "STARTPOS32", Config.Common.Printer_List(i).Startpos32, Default_Config.Common.Printer_List(0).Startpos32, i)
                Compare_Printer_Settings(Init_Config.Printer_List(i).Color_Tray, "COLORTRAY", Config.Common.Printer_List(i).Color_Tray, Default_Config.Common.Printer_List(0).Color_Tray, i)
                Compare_Printer_Settings(Init_Config.Printer_List(i).Prn_Tray, "PRNTRAY", Config.Common.Printer_List(i).Prn_Tray, Default_Config.Common.Printer_List(0).Prn_Tray, i)
                Compare_Printer_Settings(Init_Config.Printer_List(i).Plain_Tray, "PLAIN TRAY", Config.Common.Printer_List(i).Plain_Tray, Default_Config.Common.Printer_List(0).Plain_Tray, i)
                Compare_Printer_Settings(Init_Config.Printer_List(i).Yellow_Blue_Tray, "YELLOW BLUE TRAY", Config.Common.Printer_List(i).Yellow_Blue_Tray, Default_Config.Common.Printer_List(0).Yellow_Blue_Tray, i)
                Compare_Printer_Settings(Init_Config.Printer_List(i).Days_8_White_Tray, "8-DAY WHITE TRAY", Config.Common.Printer_List(i).Days_8_White_Tray, Default_Config.Common.Printer_List(0).Days_8_White_Tray, i)
                Compare_Printer_Settings(Init_Config.Printer_List(i).Days_8_Blue_Tray, "8-DAY BLUE TRAY", Config.Common.Printer_List(i).Days_8_Blue_Tray, Default_Config.Common.Printer_List(0).Days_8_Blue_Tray, i)
                Compare_Printer_Settings(Init_Config.Printer_List(i).Days_8_Orange_Tray, "8-DAY ORANGE TRAY", Config.Common.Printer_List(i).Days_8_Orange_Tray, Default_Config.Common.Printer_List(0).Days_8_Orange_Tray, i)
                Compare_Printer_Settings(Init_Config.Printer_List(i).Days_8_Yellow_Tray, "8-DAY YELLOW TRAY", Config.Common.Printer_List(i).Days_8_Yellow_Tray, Default_Config.Common.Printer_List(0).Days_8_Yellow_Tray, i)
                Compare_Printer_Settings(Init_Config.Printer_List(i).Days_8_Color_Tray, "8-DAY COLOR TRAY", Config.Common.Printer_List(i).Days_8_Color_Tray, Default_Config.Common.Printer_List(0).Days_8_Color_Tray, i)
                Compare_Printer_Settings(Init_Config.Printer_List(i).Days_8_YB_Tray, "8-DAY YB TRAY", Config.Common.Printer_List(i).Days_8_YB_Tray, Default_Config.Common.Printer_List(0).Days_8_YB_Tray, i)

                Compare_Printer_Settings(Init_Config.Printer_List(i).Rpt_Offset_Down, "MAR_OFFSET", Config.Common.Printer_List(i).Rpt_Offset_Down, Default_Config.Common.Printer_List(0).Rpt_Offset_Down, i)
                Compare_Printer_Settings(Init_Config.Printer_List(i).Rpt_Offset_Right, "MAR OFFSET RIGHT", Config.Common.Printer_List(i).Rpt_Offset_Right, Default_Config.Common.Printer_List(0).Rpt_Offset_Right, i)

                Compare_Printer_Settings(Init_Config.Printer_List(i).Add_Color_32, "ADD COLOR 32", Config.Common.Printer_List(i).Add_Color_32, Default_Config.Common.Printer_List(0).Add_Color_32, i)
                Compare_Printer_Settings(Init_Config.Printer_List(i).Add_Color_28, "ADD COLOR 28", Config.Common.Printer_List(i).Add_Color_28, Default_Config.Common.Printer_List(0).Add_Color_28, i)
                Compare_Printer_Settings(Init_Config.Printer_List(i).Add_White_32, "ADD WHITE 32", Config.Common.Printer_List(i).Add_White_32, Default_Config.Common.Printer_List(0).Add_White_32, i)
                Compare_Printer_Settings(Init_Config.Printer_List(i).Add_White_28, "ADD WHITE 28", Config.Common.Printer_List(i).Add_White_28, Default_Config.Common.Printer_List(0).Add_White_28, i)

                Compare_Printer_Settings(Init_Config.Printer_List(i).Add_YB_28, "ADD YB 28", Config.Common.Printer_List(i).Add_YB_28, Default_Config.Common.Printer_List(0).Add_YB_28, i)
                Compare_Printer_Settings(Init_Config.Printer_List(i).Add_YB_32, "ADD YB 32", Config.Common.Printer_List(i).Add_YB_32, Default_Config.Common.Printer_List(0).Add_YB_32, i)
                Compare_Printer_Settings(Init_Config.Printer_List(i).Add_Orange_32, "ADD ORANGE 32", Config.Common.Printer_List(i).Add_Orange_32, Default_Config.Common.Printer_List(0).Add_Orange_32, i)
                Compare_Printer_Settings(Init_Config.Printer_List(i).Add_Yellow_32, "ADD YELLOW 32", Config.Common.Printer_List(i).Add_Yellow_32, Default_Config.Common.Printer_List(0).Add_Yellow_32, i)
                Compare_Printer_Settings(Init_Config.Printer_List(i).Add_Blue_32, "ADD BLUE 32", Config.Common.Printer_List(i).Add_Blue_32, Default_Config.Common.Printer_List(0).Add_Blue_32, i)
            Next

            Dim Com_Cfg As Save_Config_Struc
            ' One delete record is built for each deleted printer and added to Save_Cfg_Cmds; the
            ' update and insert statements stay empty.
            Com_Cfg.Local_Or_Server = "P"c
            Com_Cfg.Upd_Stmt = ""
            Com_Cfg.Insert_Stmt = ""
            For i = 0 To Deleted_Printers.Count - 1
                Com_Cfg.Del_Stmt = "DELETE FROM LCL_CONFIG WHERE ITEM IN ("
                Com_Cfg.Del_Stmt &= "'OFFSETRIGHT','OFFSETDOWN','OFFSETRIGHT32','OFFSETDOWN32','STARTPOS28','STARTPOS32','COLORTRAY','PRNTRAY','PLAIN TRAY','YELLOW BLUE TRAY','8-DAY WHITE TRAY','8-DAY BLUE TRAY',"
                Com_Cfg.Del_Stmt &= "'8-DAY ORANGE TRAY','8-DAY YELLOW TRAY','8-DAY COLOR TRAY','8-DAY YB TRAY','MAR_OFFSET','MAR OFFSET RIGHT','0_OFFSET_NAME')"
                ' The listed item names are deleted only for rows whose VALUEINT equals the
                ' deleted printer's Printer_No. For example Printer_No 3 gives "... AND VALUEINT =
                ' 3".
                Com_Cfg.Del_Stmt &= " AND VALUEINT = " & Deleted_Printers(i).Printer_No.ToString
                Save_Cfg_Cmds.Add(Com_Cfg)

                ' Each deleted printer also gets one change record, keyed by printer name, with
                ' "DELETED !" as its new value.
                co.Component = "PRINTER SETTINGS"
                co.Field = ""
                co.Old_Value = ""
                co.New_Value = "DELETED !"
                co.Sub_Component = Deleted_Printers(i).PrinterName
                Config_Change_List.Add(co)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Translates "house" into "es" to test the service. An empty or blank result is reported as an
    ''' access problem, the word coming back unchanged as a failed translation, and anything else as
    ''' success.
    ''' </summary>
    Private Sub Validate_AWS_Click(sender As Object, e As EventArgs)
        Dim Str As String

        Str = ""
        Str = AWS_Xlate.Translate("es", "house")
        If (Str.Trim.Length > 0) Then
            If Str = "house" Then
                MsgBox("Call Not Successful !" & vbCrLf & "No translation done, English returned", vbCritical)
            Else
                MsgBox("Valid Call !", vbExclamation)
            End If
        Else
            MsgBox("Invalid Call !" & vbCrLf & "Please verify your Firewall to allow access to Amazon Web Services", vbCritical)
        End If
    End Sub

    Private Sub MultiUSerToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' MultiUser opens only after the Secure_Access dialog returns OK.
        If Secure_Access.ShowDialog() = DialogResult.OK Then
            MultiUser.ShowDialog()
        End If
    End Sub


    Public Sub ACC_PAth_Choose_Button_Click(sender As Object, e As EventArgs)
        If Form1.FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            ' Facility handlers stay detached while the facility list and ACC_Path text change,
            ' and are reattached afterwards.
            Remove_Facility_Handlers()
            For i = 0 To Facilities.Count - 1
                ' Every facility whose ID equals Fac_ID gets the new path, because the loop does
                ' not stop at the first match.
                If Facilities(i).Facility_ID = Form1.Fac_ID.Text Then
                    ' The entry is copied, changed, then removed and reinserted at the same index,
                    ' which keeps the list order.
                    Dim w = Facilities(i)
                    w.Facility_eMAR_ACC_Path = Form1.FolderBrowserDialog1.SelectedPath
                    Facilities.RemoveAt(i)
                    Facilities.Insert(i, w)
                End If
            Next
            Form1.ACC_Path.Text = Form1.FolderBrowserDialog1.SelectedPath
            Add_Facility_Handlers()
        End If
        ' The buttons are refreshed even when the folder dialog is cancelled.
        Set_Buttons()
    End Sub
End Module
