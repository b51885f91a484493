' Module-level state shared by every form: the database and non-SQL helpers, the loaded
' configuration, the user profile and rights, column layouts and an NDC cache. Main_Startup_Tasks
' must run first; it loads both configurations before authenticating, because the security
' settings come from Config. Load_Required_Config and Establish_Intake_Times then choose, per
' patient, which standard configuration and intake-time set apply. Auto_Logoff_Timer_Tick counts
' ticks, and every user action sets the count back to zero through Reset_Auto_Logoff_Timer.
Imports Common
Imports Common.Non_SQL

''' <summary>
''' Program module of the Patient Profile: shared objects, configuration, rights and the start-up
''' tasks that Main runs before it shows the patient list.
''' </summary>
Module Main_Module

    ''' <summary>
    ''' Built from the program's command-line arguments.
    ''' </summary>
    Public Common As New SQL_Cls(My.Application.CommandLineArgs)
    Public Cmn_NonSQL As New Non_SQL
    Public usrProfile As New UserProfile
    Public pUserProfile As UserProfile.Users_Profile_Struc = usrProfile.Init_User_Profile()
    Public Full_Config As Full_Config_Struc
    Public Config As Config_Struc
    Public Manual_Config As Manual_Cfg_Struc
    Public Last_Tstamp_Config_Read As DateTime = Now
    Public CurPatch_No As Integer = FileVersionInfo.GetVersionInfo(System.Windows.Forms.Application.ExecutablePath).FilePrivatePart
    ''' <summary>
    ''' Ticks since the last user action. Auto_Logoff_Timer_Tick compares it with the logoff limit.
    ''' </summary>
    Public Auto_Timer_Count As Int32 = 0
    ''' <summary>
    ''' All four rights start False until set elsewhere.
    ''' </summary>
    Public Can_Edit, Can_Print, Can_Import, Can_Export As Boolean

    Public Structure Import_Parms_Struc
        Public Import_File As String
        Public Import_Type As String
        Public Existing_Patient_Info_Replace As Boolean
        Public Lonely_Patient_Delete As Boolean
        Public New_Patient_Create As Boolean
        Public Existing_Meds_Replace As Boolean
        Public New_Meds_Insert As Boolean
        Public Lonely_Meds_Delete As Boolean
        Public Replace_All_Meds As Boolean
    End Structure
    Public Import_Parms As Import_Parms_Struc

    ' Background colour of each intake (index = intake number, 0 is the first).
    Public ListBox_Color() As Color = {Color.White, Color.LightYellow, Color.LightGreen, Color.LightPink, Color.LightCyan, Color.Wheat, Color.Lavender, Color.LightSalmon}

    ''' <summary>
    ''' These three lists are replaced by the manual configuration's layouts in Load_ManualConfig.
    ''' </summary>
    Public Print_Cols As New List(Of GridView_Struc)
    Public Patient_Cols As New List(Of GridView_Struc)
    Public Meds_Cols As New List(Of GridView_Struc)
    ''' <summary>
    ''' Set by the column-selection menu handlers just before SelectColumnView is shown.
    ''' </summary>
    Public sColView As String = ""
    Public Print_Liste As New List(Of Prt_List)
    Public NDC_List As New List(Of NDCData_Struc)
    Public Facility_Info As Facility_Struc
    Public Med_Sort_Name As String = ""
    Public Med_Sort_Order As String = "A"
    Public Print_Sort_Name As String = ""
    Public Print_Sort_Order As String = "A"

    ''' <summary>The print selection dialog that writes the print job file.</summary>
    Public ReadOnly Property PrintInfo As PrintAll_Dialog
        Get
            Return PrintAll_Dialog
        End Get
    End Property

    Public Sub Reset_Auto_Logoff_Timer()
        Auto_Timer_Count = 0
    End Sub

    ''' <summary>
    ''' Has the EventHandler signature, so any control's change event can be pointed at it to count
    ''' as activity.
    ''' </summary>
    Public Sub Main_Info_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        Reset_Auto_Logoff_Timer()
    End Sub

    '
    '-------------- Count to see if the Auto_Logoff has elapsed
    '
    Public Sub Auto_Logoff_Timer_Tick(sender As Object, e As EventArgs)
        ' A limit of zero or less turns the countdown off.
        If Config.Common.Security_Auto_Logoff > 0 Then
            Auto_Timer_Count += 1
            ' The limit is in minutes and the count in ticks. With a limit of 5, the dialog
            ' appears at (5 - 1) * 60 + 30 = 270 ticks.
            If Auto_Timer_Count >= (Config.Common.Security_Auto_Logoff - 1) * 60 + 30 Then
                ' Stopped while the dialog is open, so further ticks cannot open it again.
                Main.Auto_Logoff_Timer.Stop()
                ' Abort logs the event and End terminates the process. Any other result restarts
                ' the count and the timer.
                If Auto_Logoff.ShowDialog = DialogResult.Abort Then
                    usrProfile.Log_Security_Event(usrProfile.Log_Auto_Logoff, pUserProfile.User_Id, "MANUAL_INTERFACE", "")
                    End
                End If
                Reset_Auto_Logoff_Timer()
                Main.Auto_Logoff_Timer.Start()
            End If
        End If
    End Sub

    Public Sub Load_Config()
        Common.Exec_Load_Config(Full_Config, True, True, True, False, -1)
        Config.Common = Full_Config.Common
        ' Index 0 of Std and Rpt is the standard configuration, the default until
        ' Load_Required_Config picks another.
        Config.Std = Full_Config.Std(0)
        Config.Rpt = Full_Config.Rpt(0)
        Config.HL7 = Full_Config.HL7
    End Sub

    Public Sub Load_ManualConfig()
        Manual_Config = Common.Load_Manual_Config()
        Patient_Cols = Manual_Config.Man_Int_Main
        Meds_Cols = Manual_Config.Man_Int_Meds
        Print_Cols = Manual_Config.Man_Int_Prt_Sel
        Med_Sort_Name = Manual_Config.Man_Int_Med_Sort
        Med_Sort_Order = Manual_Config.Man_Int_Med_Sort_Order
        Print_Sort_Name = Manual_Config.Man_Int_Print_Sort
        Print_Sort_Order = Manual_Config.Man_Int_Print_Sort_Order
    End Sub

    ''' <summary>
    ''' Loads the configuration, logs the user on and starts the background tasks. False ends the
    ''' program.
    ''' </summary>
    Public Function Main_Startup_Tasks() As Boolean
        ' Config must be loaded before the security check below reads Config.Common.Security.
        Load_Config()
        Load_ManualConfig()

        If Config.Common.Security Then
            pUserProfile = usrProfile.Validate_Authentification("MANUAL_INTERFACE", Config.Common.Machine_GUID)
            ' A False result here makes the caller end the program.
            If Not pUserProfile.Function_Authorized Then
                MsgBox("You are not authorized to this function. " & "Please Logon with a valid userid.")
                Return False
            End If
        Else
            ' Without security, everyone runs under the Public profile.
            pUserProfile = usrProfile.Authenticate_User("Public", "Public", "", Config.Common)
        End If

        If Config.Common.Security_Auto_Logoff > 0 Then
            AddHandler Main.Auto_Logoff_Timer.Tick, AddressOf Auto_Logoff_Timer_Tick
            Main.Auto_Logoff_Timer.Enabled = True
        Else
            Main.Auto_Logoff_Timer.Enabled = False
        End If
        Dim Startup As New Thread_Startup
        Startup.Run_Startup_Tasks()
        Return True
    End Function

    ''' <summary>
    ''' Picks Config.Std/Rpt: the patient's own configuration first, then the facility's, else the
    ''' standard (first) one.
    ''' </summary>
    Public Sub Load_Required_Config(Specific_Config As String, Facility As String)
        Dim CFile As String = "-- Standard --"
        Dim ConfigFound As Boolean = False
        ' "-- Standard --" is compared without regard to case. Nothing, blank or standard all mean
        ' the patient has no configuration of its own.
        If Specific_Config IsNot Nothing AndAlso Specific_Config.Trim.Length > 0 AndAlso Specific_Config.ToUpper.Trim <> "-- Standard --".ToUpper Then
            CFile = Specific_Config.Trim
            ConfigFound = True
        End If
        ' Fac_No -1 marks that no facility matched.
        Facility_Info.Fac_No = -1
        For I = 0 To Config.Common.Facilities.Count - 1
            If Facility IsNot Nothing AndAlso Config.Common.Facilities(I).Facility_ID.ToUpper.Trim = Facility.ToUpper.Trim Then
                Facility_Info = Config.Common.Facilities(I)
                Facility_Info.Fac_No = I
                Exit For
            End If
        Next
        ' The facility's configuration is used only when the patient names none.
        If Facility_Info.Fac_No >= 0 And Not ConfigFound Then
            If Facility_Info.Facility_Config IsNot Nothing AndAlso Facility_Info.Facility_Config.Trim.Length > 0 AndAlso Facility_Info.Facility_Config.ToUpper.Trim <> "-- Standard --".ToUpper Then
                CFile = Facility_Info.Facility_Config.Trim
            End If
        End If
        ' Resetting to the standard first means an unknown name falls back to it rather than
        ' keeping the previous patient's choice.
        Config.Std = Full_Config.Std(0)
        Config.Rpt = Full_Config.Rpt(0)
        If CFile.ToUpper <> "-- Standard --".ToUpper Then
            For I = 0 To Full_Config.Std.Count - 1
                ' There is no Exit For, so the last matching name wins. Rpt is taken at the same
                ' index, so both lists are read as parallel.
                If CFile.ToUpper.Trim = Full_Config.Std(I).Config_Name.Trim.ToUpper Then
                    Config.Std = Full_Config.Std(I)
                    Config.Rpt = Full_Config.Rpt(I)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Shows the receive-time labels of the patient's intake-time set (or the facility's, or the
    ''' default one) in the prescription form.
    ''' </summary>
    Public Sub Establish_Intake_Times()
        Dim Custom_Intake_Time As String = PatientInfo.Intake_Times.Text
        ' A blank or standard set falls back to the facility's set; the last matching facility
        ' with a set wins.
        If Custom_Intake_Time.Trim.Length = 0 OrElse Custom_Intake_Time.ToUpper.Trim = "-- Standard --".ToUpper Then
            Custom_Intake_Time = "-- Standard --"
            For I = 0 To Config.Common.Facilities.Count - 1
                If Config.Common.Facilities(I).Facility_ID.ToUpper.Trim = PatientInfo.Fac_ID.Text.ToUpper.Trim AndAlso Config.Common.Facilities(I).Facility_Intake IsNot Nothing Then
                    Custom_Intake_Time = Config.Common.Facilities(I).Facility_Intake
                End If
            Next
        End If
        Dim Intake_Index As Integer = -1
        For X = 0 To Config.Common.Intake_Times.Count - 1
            ' The last set whose name matches is used.
            If Config.Common.Intake_Times(X).Int_Name.ToUpper.Trim = Custom_Intake_Time.ToUpper.Trim Then Intake_Index = X
        Next
        If Intake_Index = -1 Then
            For X = 0 To Config.Common.Intake_Times.Count - 1
                ' With no name match, the set flagged Defaut is used, else the first one.
                If Config.Common.Intake_Times(X).Defaut Then Intake_Index = X
            Next
        End If
        If Intake_Index = -1 Then Intake_Index = 0
        ' With no sets at all, the headers and boxes are left unchanged; this check comes before
        ' index 0 is read.
        If Config.Common.Intake_Times.Count = 0 Then Exit Sub
        With Config.Common.Intake_Times(Intake_Index)
            ' A Custom_Desc long text means the header shows the set's custom text instead.
            DrugInfo.AM.HeaderText = If(.AM_Long_Desc = Custom_Desc, .AM_Custom_Desc, .AM_Long_Desc)
            DrugInfo.PM.HeaderText = If(.PM_Long_Desc = Custom_Desc, .PM_Custom_Desc, .PM_Long_Desc)
            DrugInfo.Ev.HeaderText = If(.SP_Long_Desc = Custom_Desc, .SP_Custom_Desc, .SP_Long_Desc)
            DrugInfo.Bd.HeaderText = If(.HS_Long_Desc = Custom_Desc, .HS_Custom_Desc, .HS_Long_Desc)
            ' The received-time boxes are only used by an "As Received" intake set.
            DrugInfo.Morning_Txt.Enabled = (.AM_Long_Desc = As_Received_Desc)
            DrugInfo.Noon_Txt.Enabled = (.PM_Long_Desc = As_Received_Desc)
            DrugInfo.Evening_Txt.Enabled = (.SP_Long_Desc = As_Received_Desc)
            DrugInfo.BedTime_Txt.Enabled = (.HS_Long_Desc = As_Received_Desc)
        End With
    End Sub

    ''' <summary>Inverse of Return_SPC_Text: display text to its processing code.</summary>
    Public Function Return_SPC_Process_Abbrev(ByVal Full_Text As String) As String
        ' Nothing or a text that matches no code gives "STD".
        If Full_Text Is Nothing Then Return "STD"
        For Each Abbrev As String In {"STD", "SEP", "NOP", "GR1", "GR2", "GR3", "GR4", "GR5", "GR6", "GR7"}
            If Return_SPC_Text(Abbrev).ToUpper = Full_Text.Trim.ToUpper Then Return Abbrev
        Next
        Return "STD"
    End Function

    ''' <summary>
    ''' Drug data for an NDC, read once from the drug database and then kept in NDC_List (the list
    ''' is cleared when the configuration changes).
    ''' </summary>
    Public Function Get_NDC(ByVal NDC As String) As NDCData_Struc
        For I As Integer = 0 To NDC_List.Count - 1
            ' Cached entries are matched on trimmed NDC text.
            If NDC_List(I).NDC_No IsNot Nothing AndAlso NDC_List(I).NDC_No.Trim = NDC.Trim Then Return NDC_List(I)
        Next
        Dim Data As NDCData_Struc = Common.Read_NDC(NDC)
        ' Only results with a non-blank NDC_No are cached, so an unknown NDC is read from the
        ' database again on every call.
        If Data.NDC_No IsNot Nothing AndAlso Data.NDC_No.Trim.Length > 0 Then NDC_List.Add(Data)
        Return Data
    End Function

    ''' <summary>The med name as shown: the name itself, trimmed.</summary>
    Public Function Get_Med_Name(ByVal Name As String) As String
        If Name Is Nothing Then Return ""
        Return Name.Trim
    End Function

End Module

''' <summary>Tables a connector is opened for (any value opens the manual interface data).</summary>
Public Enum SQL_Table
    PATIENT = 1
    MEDS = 1
End Enum
