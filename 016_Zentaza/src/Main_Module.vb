' Holds the shared state of a report settings editor: the user profile, the current and initial
' configuration, change and save lists, an HTTP client and flags for edited preview field sets. An
' idle counter, stepped once per timer tick, raises a logoff dialog near the configured limit and
' either ends the process after logging a security event or starts counting again. Progress events
' from the shared SQL object show, fill and hide a wait form during a configuration load. The
' other routines add or remove one handler across groups of MAR and MOR controls on Form1; adding
' twice without removing makes the handler run twice per event.
Imports System.Net.Http
Imports System.Windows.Forms

Imports Common
Imports System.Threading
Imports System.Security.Cryptography
Imports System.Runtime.CompilerServices
Imports System.ComponentModel

Partial Module Main_Module

    Public usrProfile As New UserProfile
    ''' <summary>
    ''' Module fields initialise in declaration order, so usrProfile must stay above this line for
    ''' Init_User_Profile to have an instance to run on.
    ''' </summary>
    Public pUserProfile As UserProfile.Users_Profile_Struc = usrProfile.Init_User_Profile
    Public ReadOnly Server_Request_FileLock As New Object
    ''' <summary>
    ''' One client is shared for the module's lifetime, and any request through it fails after ten
    ''' seconds.
    ''' </summary>
    Public ReadOnly httpClient As New HttpClient With {.Timeout = TimeSpan.FromSeconds(10)}
    Public Config_Db_Ok As Boolean
    Public WithEvents Common As New SQL_Cls(My.Application.CommandLineArgs)
    Public Config_Change_List As New List(Of Non_SQL.Config_Change_Struct)
    Public Cmn_NonSQL As New Non_SQL
    Public Not_Ok_Msg As String
    Public Wait_To_Appear As Integer = 0
    Public Curr_Cfg_No As Integer = 0
    Public Config As Non_SQL.Config_Struc
    Public Initial_Config As Non_SQL.Config_Struc
    Public Valid_Connection As Boolean = False
    Public Original_Preview_Values As New List(Of Orig_Preview_Values_Struc)
    Private Full_Cfg As Non_SQL.Full_Config_Struc
    Private Cur_DG As DataGridView
    Private Cur_Row As Integer
    Private Config_Ignore_List As New List(Of String)
    ''' <summary>
    ''' Holds only the major part of the running executable's file version, turned into a string.
    ''' </summary>
    Public CurPatch_No As String = FileVersionInfo.GetVersionInfo(Application.ExecutablePath).FileMajorPart
    Public Save_Cfg_Cmds As New List(Of Non_SQL.Save_Config_Struc)
    Private Dflt As Non_SQL.Reporting_Config_Struc = Common.Reset_Report_Config(Dflt)
    Public MDC_Fields_Changed As Boolean = False
    Public RxList_Fields_Changed As Boolean = False
    Public PRN_Med_Sheet_Cols_Changed As Boolean = False
    Public Auto_Timer_Count As Integer = 0
    ''' <summary>
    ''' The 1000 ms interval is why Auto_Timer_Count counts seconds in the tick routine below.
    ''' </summary>
    Public WithEvents Auto_Logoff_Timer As New Timers.Timer(1000)
    Public Main_Leave_Open As New List(Of Non_SQL.Visibility_Struc)
    Public Can_Edit As Boolean = True
    Public WithEvents Stats_Client As New NewSocket
    ''' <summary>
    ''' Relies on Cmn_NonSQL being declared earlier, for the same initialisation-order reason as
    ''' pUserProfile.
    ''' </summary>
    Public Terminal_Session_ID As String = Cmn_NonSQL.GetVirtualWorkstationId
    Public Sub Reset_Auto_Logoff_Timer()
        Auto_Timer_Count = 0
    End Sub
    Public Sub Auto_Logoff_Timer_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' A setting of zero or less turns auto logoff off, and the counter is left untouched.
        If Config.Common.Security_Auto_Logoff <= 0 Then Exit Sub
        Auto_Timer_Count += 1
        ' The limit is in seconds, thirty short of the configured minutes: with
        ' Security_Auto_Logoff = 5, (5 - 1) * 60 + 30 = 270 ticks, or four and a half minutes.
        If Auto_Timer_Count >= (Config.Common.Security_Auto_Logoff - 1) * 60 + 30 Then
            ' Stopping first keeps ticks from piling up while the modal dialog waits for the user.
            Auto_Logoff_Timer.Stop()
            If Auto_Logoff.ShowDialog() = DialogResult.Abort Then
                ' Only an Abort result logs the auto-logoff event for the current user and then
                ' ends the process at once.
                usrProfile.Log_Security_Event(usrProfile.Log_Auto_Logoff, pUserProfile.User_Id, "REPORT SETTINGS", "")
                End        'Terminate the application
            End If
            ' Keep working: the idle count starts again.
            Reset_Auto_Logoff_Timer()
            Auto_Logoff_Timer.Start()
        End If
    End Sub
    ''' <summary>
    ''' Nothing clears Main_Leave_Open here, so each extra call appends all eleven FORM1 entries
    ''' again as duplicates.
    ''' </summary>
    Sub Set_Leave_Open_Fields()
        Dim Leave_Open As Non_SQL.Visibility_Struc

        Leave_Open.Form = "FORM1"
        Leave_Open.Field = "Config_List"
        Main_Leave_Open.Add(Leave_Open)
        Leave_Open.Field = "Cancel_Btn"
        Main_Leave_Open.Add(Leave_Open)
        Leave_Open.Field = "Cancel_Button"
        Main_Leave_Open.Add(Leave_Open)
        Leave_Open.Field = "MAR_Preview"
        Main_Leave_Open.Add(Leave_Open)
        Leave_Open.Field = "QOH_Preview"
        Main_Leave_Open.Add(Leave_Open)
        Leave_Open.Field = "MOR_Preview"
        Main_Leave_Open.Add(Leave_Open)
        Leave_Open.Field = "POS_Preview_Button"
        Main_Leave_Open.Add(Leave_Open)
        Leave_Open.Field = "POC_Preview"
        Main_Leave_Open.Add(Leave_Open)
        Leave_Open.Field = "Profile_Preview_Button"
        Main_Leave_Open.Add(Leave_Open)
        Leave_Open.Field = "RxLIst_Preview_Button"
        Main_Leave_Open.Add(Leave_Open)
        Leave_Open.Field = "MDC_Preview"
        Main_Leave_Open.Add(Leave_Open)
        Leave_Open.Field = "Preview_PRN_Med_Sheet"
        Main_Leave_Open.Add(Leave_Open)


    End Sub
    ''' <summary>
    ''' The value is capped at 100 before it is narrowed to Integer, so a larger Long never reaches
    ''' the progress bar.
    ''' </summary>
    Public Sub Process_Load_Config_Progress(ByVal Prog As Long) Handles Common.Config_Progress_Changed
        If Not Config_Wait.Visible Then Config_Wait.Show()
        Config_Wait.Config_Progress.Value = CInt(Math.Min(Prog, 100))
        Common.DoEvents()
        ' The load ends at 100: the wait form goes.
        If Prog >= 100 Then Config_Wait.Hide()
    End Sub

    'Hanle the check boxes for printing the MED mar on it's own
    Public Sub Set_MAR_Separate_Page_Handlers()
        ' One routine answers both the four PRN option check changes and the four sequence value
        ' changes, so either kind of edit goes through the same logic.
        AddHandler Form1.MAR_No_PRN.CheckedChanged, AddressOf PRN_MAR_Separate_Page_CheckedChanged
        AddHandler Form1.MAR_All_PRN_Separate_Page.CheckedChanged, AddressOf PRN_MAR_Separate_Page_CheckedChanged
        AddHandler Form1.MAR_Each_PRN_SeparatePage.CheckedChanged, AddressOf PRN_MAR_Separate_Page_CheckedChanged
        AddHandler Form1.MAR_PRN_With_Others.CheckedChanged, AddressOf PRN_MAR_Separate_Page_CheckedChanged

        AddHandler Form1.MAR_Seq_Trt.ValueChanged, AddressOf PRN_MAR_Separate_Page_CheckedChanged
        AddHandler Form1.MAR_Seq_PRN.ValueChanged, AddressOf PRN_MAR_Separate_Page_CheckedChanged
        AddHandler Form1.MAR_Seq_Oth.ValueChanged, AddressOf PRN_MAR_Separate_Page_CheckedChanged
        AddHandler Form1.MAR_Seq_Meds.ValueChanged, AddressOf PRN_MAR_Separate_Page_CheckedChanged
    End Sub
    'Hanle the check boxes for printing the MED mor on it's own
    Public Sub Set_MOR_Separate_Page_Handlers()
        AddHandler Form1.MOR_No_PRN.CheckedChanged, AddressOf PRN_MOR_Separate_Page_CheckedChanged
        AddHandler Form1.MOR_All_PRN_Separate.CheckedChanged, AddressOf PRN_MOR_Separate_Page_CheckedChanged
        AddHandler Form1.MOR_Each_PRN_Separate.CheckedChanged, AddressOf PRN_MOR_Separate_Page_CheckedChanged
        AddHandler Form1.MOR_PRN_With_Others.CheckedChanged, AddressOf PRN_MOR_Separate_Page_CheckedChanged
    End Sub
    ''' <summary>
    ''' Mirrors the Set routine control for control; a control added there but not here would keep
    ''' its handler after removal.
    ''' </summary>
    Public Sub Remove_MAR_Separate_Checkchanged_Handlers()
        RemoveHandler Form1.MAR_No_PRN.CheckedChanged, AddressOf PRN_MAR_Separate_Page_CheckedChanged
        RemoveHandler Form1.MAR_All_PRN_Separate_Page.CheckedChanged, AddressOf PRN_MAR_Separate_Page_CheckedChanged
        RemoveHandler Form1.MAR_Each_PRN_SeparatePage.CheckedChanged, AddressOf PRN_MAR_Separate_Page_CheckedChanged
        RemoveHandler Form1.MAR_PRN_With_Others.CheckedChanged, AddressOf PRN_MAR_Separate_Page_CheckedChanged
        RemoveHandler Form1.MAR_Seq_Trt.ValueChanged, AddressOf PRN_MAR_Separate_Page_CheckedChanged
        RemoveHandler Form1.MAR_Seq_PRN.ValueChanged, AddressOf PRN_MAR_Separate_Page_CheckedChanged
        RemoveHandler Form1.MAR_Seq_Oth.ValueChanged, AddressOf PRN_MAR_Separate_Page_CheckedChanged
        RemoveHandler Form1.MAR_Seq_Meds.ValueChanged, AddressOf PRN_MAR_Separate_Page_CheckedChanged
    End Sub
    ''' <summary>
    ''' Unlike MAR, the MOR group has no sequence controls, so only the four option check changes
    ''' are detached.
    ''' </summary>
    Public Sub Remove_MOR_Separate_Checkchanged_Handlers()
        RemoveHandler Form1.MOR_No_PRN.CheckedChanged, AddressOf PRN_MOR_Separate_Page_CheckedChanged
        RemoveHandler Form1.MOR_All_PRN_Separate.CheckedChanged, AddressOf PRN_MOR_Separate_Page_CheckedChanged
        RemoveHandler Form1.MOR_Each_PRN_Separate.CheckedChanged, AddressOf PRN_MOR_Separate_Page_CheckedChanged
        RemoveHandler Form1.MOR_PRN_With_Others.CheckedChanged, AddressOf PRN_MOR_Separate_Page_CheckedChanged


    End Sub


End Module
