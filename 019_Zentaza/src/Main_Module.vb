' Shared state and helpers for the main form: public fields hold configuration, pill-day grids,
' pack-set lists, colours, watchers and clients that the form and other code read and write
' directly. Set_All_change_Handlers routes every edit on a form to one handler, such as
' Main_Info_Changed, which zeroes the inactivity counter. Auto_Logoff_Timer_Tick adds to that
' counter and opens the Auto_Logoff dialog once it passes a limit taken from the configuration.
' Remove_Invalid_Dates zeroes Pill_Days cells outside a prescription's dates, and Date_Ok then
' checks whether any dose is left. Update_Stats adds a count to this month's STATS2 row.
Option Strict On
Option Explicit On

Imports Common
Imports System.Net.Http
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Security.AccessControl
Imports Common.Non_SQL
Imports System.Timers
Imports System.Threading
Imports System.ComponentModel

Partial Module Main_Module
    Public Curr_Pack_Set As Integer = 0
    Public Trigger_MedChange As Boolean = False
    Public Last_Col(4) As Color
    Public Partially_Filled As Color = Color.FromArgb(193, 245, 203)
    Public Universal_MOT_Times_Cnt As Integer = -1
    Public PRN_Nb_Packs As Integer = 0
    Public Single_Pack_Guid As String = ""
    Public Single_Pack_ID As String = ""

#Region "Related to Profiles + LogOff for inactivity"
    Public usrProfile As New Common.UserProfile
    ''' <summary>
    ''' Module field initializers run in declaration order, so usrProfile must stay declared above
    ''' this line or Init_User_Profile would be called on Nothing.
    ''' </summary>
    Public pUserProfile As Common.UserProfile.Users_Profile_Struc = usrProfile.Init_User_Profile()
    Public WithEvents Auto_Logoff_Timer As New Timers.Timer(1000)
    Public Patient_Sort As String
    Public Patient_Sort_Order As String
#End Region

#Region "Robot Configuration"
    Public Full_Config As Common.Non_SQL.Full_Config_Struc
    Public Config As Common.Non_SQL.Config_Struc
    Public Cfg_Mgr As Common.Non_SQL.Cfg_Mgr_Struc
    ''' <summary>
    ''' In the method bodies below, calls such as Common.OpenConnection2, Common.Send_Error and
    ''' Common.DoEvents go through this instance.
    ''' </summary>
    Public WithEvents Common As New Common.SQL_Cls(My.Application.CommandLineArgs)
    Public Cmn_NonSQL As New Common.Non_SQL
    Public Qty_To_Color As New List(Of Common.Non_SQL.PTL_Qty_Color_Struc)
    Public Packs_Sent_to_Robot As Integer = 0
    Public SignatureLines As New List(Of String)
    Public Facil_Intake As String
    Public Intake_Index As Integer = 0
    Public TP_Text(4) As String

#End Region

#Region "Color_Formattage"
    Public Color_AM As Color = Color.Yellow
    Public Color_PM As Color = Color.White
    Public Color_SP As Color = Color.Orange
    Public Color_HS As Color = Color.LightBlue
    Public Color_PRN As Color = Color.LightGray
#End Region

#Region "PTL_Pack_Qty"
    ''' <summary>
    ''' The first index is the intake time, 0 to 4, passed as Int_Time. The second is the day offset
    ''' from the first day, 0 to 150. Remove_Invalid_Dates only visits offsets 0 to Max_Days.
    ''' </summary>
    Public Pill_Days(4, 150) As Single
    Public Pill_Days_Temp(4, 150) As Single
    Public PTL_Pack_Qty(16, 8) As Single
#End Region
#Region "VFA_Image"
    ''' <summary>
    ''' Loops written as 0 To Max_Days cover 129 day columns, which still fits the 151 columns of
    ''' Pill_Days.
    ''' </summary>
    Public Const Max_Days As Integer = 128
    Public Const Chapeau As String = "^"
    Public Const Deux_Points As String = ":"
    Public Const Custom_Desc As String = "Custom..."
    ' Common structures used for all VFA files
    Public M_Line As Common.Non_SQL.M_Line_Struc
    Public F_Line As Common.Non_SQL.F_Line_Struc

    Public SoftFile As New List(Of String)
    Public Rx_Num As Integer
    Public WorkFile As String
    Public Facility_No As Integer
    Public Facil_Config As String
    Public VFA_DATA As New List(Of VFA_Page_Struc)
#End Region

#Region "Pack Sets"
    Public Pack_Set_Grouping As New List(Of String)
    Public Pack_Set_Guids As New List(Of String)
    Public Pack_Set_IDs As New List(Of String)
#End Region

#Region "Statistics"
    Public Stats_Abbrev As String = "YUY"
#End Region

    Public Universal_Jour_Col(32) As Jour_Col_Struc

#Region "Related to File Watcher"
    Public Auto_Timer_Count As Integer = 0
#End Region

    Public Filled_Watcher As New FileSystemWatcher()
    Public Inventory_Watcher As New FileSystemWatcher()
    Public Refresh_Required As Boolean = False

    Public Last_Tstamp_Config_Read As Date = Now
    Public Not_connected_Font As Font
    Public Connected_Font As Font

    Public Active_Socket_Thread As String = ""
    Public WithEvents Stats_Client As New Common.NewSocket
    Public ReadOnly httpClient As New HttpClient With {
        .Timeout = TimeSpan.FromSeconds(10)
    }

    ''' <summary>
    ''' AddHandler does not check for an existing subscription, so calling this twice makes each
    ''' event run its handler twice.
    ''' </summary>
    Public Sub Set_Handlers()
        AddHandler Form1.Refresh_List.Click, AddressOf Refresh_Click
        AddHandler Form1.Clr_Button.Click, AddressOf Clear_Button_Click
        AddHandler Form1.Pack_Set_CB.SelectedIndexChanged, AddressOf Pack_Set_CB_SelectedIndexChanged
        AddHandler Form1.DGV_Patient.Sorted, AddressOf Patient_DGV_Sorted
        AddHandler Form1.DGV_Patient.SortCompare, AddressOf Patient_SortCompare

    End Sub


    ' This Sub will check every editable object of a form to create a Change event
    ' with the same name as the Change in object type in the code.
    ' This will assure that any change is recorded and the autologoff timer is resetted every time
    ' the form is used so people don't get abruptly logged off while entering data in a form.
    Public Sub Set_All_change_Handlers(MyForm As Form, MySub As EventHandler, MyCellHandler As DataGridViewCellEventHandler, MyRowAdd As DataGridViewRowsAddedEventHandler, MyRowDelete As DataGridViewRowsRemovedEventHandler, MyDayClick As Pabo.Calendar.DayClickEventHandler)

        AddHandler MyForm.SizeChanged, MySub
        AddHandler MyForm.LocationChanged, MySub

        ' The same list is passed to every search and cleared before the next one, so each loop
        ' only receives controls of the type it casts to.
        Dim MyControls As New List(Of Control)
        For Each oCtl As TextBox In Cmn_NonSQL.FindControlRecursive(MyControls, MyForm, GetType(TextBox))
            AddHandler oCtl.TextChanged, MySub
        Next
        MyControls.Clear()
        For Each oCtl As MaskedTextBox In Cmn_NonSQL.FindControlRecursive(MyControls, MyForm, GetType(MaskedTextBox))
            AddHandler oCtl.TextChanged, MySub
        Next
        MyControls.Clear()
        For Each oCtl As NumericUpDown In Cmn_NonSQL.FindControlRecursive(MyControls, MyForm, GetType(NumericUpDown))
            AddHandler oCtl.ValueChanged, MySub
        Next
        MyControls.Clear()
        For Each oCtl As ComboBox In Cmn_NonSQL.FindControlRecursive(MyControls, MyForm, GetType(ComboBox))
            AddHandler oCtl.SelectedIndexChanged, MySub
        Next
        MyControls.Clear()
        For Each oCtl As CheckBox In Cmn_NonSQL.FindControlRecursive(MyControls, MyForm, GetType(CheckBox))
            AddHandler oCtl.CheckedChanged, MySub
        Next
        MyControls.Clear()
        For Each oCtl As RadioButton In Cmn_NonSQL.FindControlRecursive(MyControls, MyForm, GetType(RadioButton))
            AddHandler oCtl.CheckedChanged, MySub
        Next
        MyControls.Clear()
        ' Grids report row additions, row removals and cell clicks through their own delegates.
        ' Typing inside a cell is not hooked here.
        For Each oCtl As DataGridView In Cmn_NonSQL.FindControlRecursive(MyControls, MyForm, GetType(DataGridView))
            With oCtl
                AddHandler .RowsAdded, MyRowAdd
                AddHandler .RowsRemoved, MyRowDelete
                AddHandler .CellClick, MyCellHandler
                AddHandler .CellDoubleClick, MyCellHandler
            End With
        Next
        MyControls.Clear()
        ' Buttons are included so that a click alone counts as activity and restarts the
        ' inactivity count.
        For Each oCtl As Button In Cmn_NonSQL.FindControlRecursive(MyControls, MyForm, GetType(Button))
            AddHandler oCtl.Click, MySub
        Next
        MyControls.Clear()
        For Each oCtl As DateTimePicker In Cmn_NonSQL.FindControlRecursive(MyControls, MyForm, GetType(DateTimePicker))
            AddHandler oCtl.ValueChanged, MySub
        Next
        MyControls.Clear()
        For Each oCtl As CheckedListBox In Cmn_NonSQL.FindControlRecursive(MyControls, MyForm, GetType(CheckedListBox))
            AddHandler oCtl.SelectedIndexChanged, MySub
        Next

    End Sub
    ''' <summary>
    ''' Its signature matches EventHandler, so it can be passed as MySub to Set_All_change_Handlers.
    ''' </summary>
    Public Sub Main_Info_Changed(sender As Object, e As EventArgs)
        Reset_Auto_Logoff_Timer()
        Return
    End Sub
    Public Sub Reset_Auto_Logoff_Timer()

        ' Every path that signals activity ends here. Zeroing the counter restarts the countdown
        ' used in Auto_Logoff_Timer_Tick.
        Auto_Timer_Count = 0

        ' Refresh_Required is cleared after the button is restyled, so the restyle happens once
        ' each time the flag is set.
        If Refresh_Required = True Then
            Form1.Refresh_List.Text = "Refresh Required !"
            Form1.Refresh_List.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Form1.Refresh_List.BackColor = Color.Gold
            ' Gives the button a chance to repaint with its new look before the caller continues.
            Common.DoEvents()
            Refresh_Required = False

        End If


    End Sub

    Public Sub Auto_Logoff_Timer_Tick(sender As Object, e As EventArgs)
        ' A limit of zero or less turns the automatic logoff off, and the counter is then left
        ' alone.
        If Config.Common.Security_Auto_Logoff > 0 Then
            Auto_Timer_Count += 1
            ' The counter is in calls, not minutes. With one call per second and a limit of 5, the
            ' dialog opens at (5-1)*60+30 = 270 calls, which leaves 30 seconds before the full
            ' limit.
            If Auto_Timer_Count >= (Config.Common.Security_Auto_Logoff - 1) * 60 + 30 Then
                ' The timer is stopped while the modal dialog is open so that further calls cannot
                ' stack more dialogs.
                Auto_Logoff_Timer.Stop()
                ' Abort records the event and ends the process with End. Any other result zeroes
                ' the counter and restarts the timer.
                If Auto_Logoff.ShowDialog() = DialogResult.Abort Then
                    usrProfile.Log_Security_Event(usrProfile.Log_Auto_Logoff, pUserProfile.User_Id, "DORREVIK", "")
                    End
                End If
                Reset_Auto_Logoff_Timer()
                Auto_Logoff_Timer.Start()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads the current month's STATS2 row for Stats_Abbrev, adds Qt to its AUTO count and writes
    ''' the row back by deleting it and inserting a new one. The month key is the year, a colon and
    ''' a two-digit month, so month 3 becomes "03".
    ''' </summary>
    Public Sub Update_Stats(Qt As Integer)
        '
        ' Increments the number of VFA & Jour files created.
        Dim Current_Time As Date = Now
        '
        Dim MyConnector As New SQL_Cls.SQL_Connectors(1)
        Dim LastCreatedfileTime As Date
        Dim nbTimes As Integer = 0

        '
        If Common.OpenConnection2(MyConnector.Conn, Common.Stats_DataBase, True, True) = True Then

            MyConnector.Cmd.CommandText = "SELECT AUTO, LAST_TSTMP FROM STATS2 WHERE PRINT_TYPE = @Print_Type AND MOIS = @Mois"
            MyConnector.Cmd.Parameters.Clear()
            MyConnector.Cmd.Parameters.AddWithValue("@Print_Type", Stats_Abbrev)
            MyConnector.Cmd.Parameters.AddWithValue("@Mois", Now.Year.ToString & ":" & Now.Month.ToString("00"))

            Try
                MyConnector.Rdr = MyConnector.Cmd.ExecuteReader
            Catch ex As Exception
                Common.Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, MyConnector.Cmd.CommandText, ex.Message)
                ' Jumps to label 10, which closes the connection without changing the stored row.
                GoTo 10
            End Try

            If MyConnector.Rdr.Read() Then
                nbTimes = CInt(MyConnector.Rdr(0).ToString)
                LastCreatedfileTime = Cmn_NonSQL.Return_Date(MyConnector.Rdr(1).ToString, #12/31/2099#)
            Else
                ' With no row for this month, nbTimes stays 0, so the inserted row ends up with
                ' AUTO equal to Qt and a timestamp of now.
                LastCreatedfileTime = Now
            End If
            ' The reader must be closed before the same connection can run the DELETE and INSERT.
            MyConnector.Rdr.Close()
            nbTimes += Qt
            ' The old row is deleted and the new one inserted in one transaction. If either fails,
            ' the stored row stays as it was.
            MyConnector.Trx = MyConnector.Conn.BeginTransaction
            MyConnector.Cmd.Transaction = MyConnector.Trx
            MyConnector.Cmd.CommandText = "DELETE FROM STATS2 WHERE PRINT_TYPE = @Print_Type AND MOIS = @Mois"
            MyConnector.Cmd.Parameters.Clear()
            MyConnector.Cmd.Parameters.AddWithValue("@Print_Type", Stats_Abbrev)
            MyConnector.Cmd.Parameters.AddWithValue("@Mois", Now.Year.ToString & ":" & Now.Month.ToString("00"))
            Try
                MyConnector.Cmd.ExecuteNonQuery()
            Catch ex As Exception
                Common.Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, MyConnector.Cmd.CommandText, ex.Message)
                Try
                    MyConnector.Trx.Rollback()
                Catch
                End Try
                GoTo 10
            End Try

5:          MyConnector.Cmd.CommandText = "INSERT INTO STATS2 ( MANUALL, REPRINT, AUTO, PRINT_TYPE, LAST_TSTMP, MOIS) VALUES (0,0,@Auto,@Print_Type,@Last_Tstmp,@Mois)"
            MyConnector.Cmd.Parameters.Clear()
            MyConnector.Cmd.Parameters.AddWithValue("@Auto", nbTimes)
            MyConnector.Cmd.Parameters.AddWithValue("@Print_Type", Stats_Abbrev)
            MyConnector.Cmd.Parameters.AddWithValue("@Last_Tstmp", Format(LastCreatedfileTime, "yyyy-MM-dd HH:mm:ss"))
            MyConnector.Cmd.Parameters.AddWithValue("@Mois", Now.Year.ToString & ":" & Now.Month.ToString("00"))
            Try
                MyConnector.Cmd.ExecuteNonQuery()
                MyConnector.Trx.Commit()
            Catch ex As Exception
                Common.Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, MyConnector.Cmd.CommandText, ex.Message)

            End Try
10:         MyConnector.Conn.Close()

        End If
        ' Runs whether or not the connection opened.
        MyConnector.Dispose()
    End Sub


    ''' <summary>
    ''' Zeroes the cells in row Int_Time of Pill_Days for days before the start date, after the end
    ''' date or before the hold-until date. The end is first capped at the last day of the NbDays
    ''' window.
    ''' </summary>
    Public Sub Remove_Invalid_Dates(Rx_HoldUntilDate As Date, Rx_StartDate As Date, Rx_End_Date As Date, FirstDay As Date, NbDays As Integer, Int_Time As Integer)
        Dim Loop_Var As Integer

        '
        If FirstDay.AddDays(NbDays - 1) < Rx_End_Date Then Rx_End_Date = FirstDay.AddDays(NbDays - 1)
        For Loop_Var = 0 To Max_Days
            If Rx_StartDate.Date > FirstDay.AddDays(Loop_Var).Date Then Pill_Days(Int_Time, Loop_Var) = 0.0
            If FirstDay.AddDays(Loop_Var).Date > Rx_End_Date.Date Then Pill_Days(Int_Time, Loop_Var) = 0.0
            ' The hold-until check counts days from F_Line.FirstDay, not from the FirstDay
            ' argument.
            If F_Line.FirstDay.AddDays(Loop_Var).Date < Rx_HoldUntilDate.Date Then Pill_Days(Int_Time, Loop_Var) = 0.0
        Next Loop_Var
        ' Clears day 0 for intake rows 0 through Skip_First_Intakes-1 in every intake row, not
        ' just Int_Time. A value of 2 zeroes cells (0,0) and (1,0). Values above 5 would go past
        ' the first dimension of Pill_Days.
        For Loop_Var = 1 To F_Line.Skip_First_Intakes
            Pill_Days(Loop_Var - 1, 0) = 0.0
        Next
    End Sub
    ''' <summary>
    ''' Returns True as soon as any of the first NbDays cells in row Int_Time is above zero. When
    ''' NbDays is 0 the loop does not run and the result is False.
    ''' </summary>
    Public Function Date_Ok(NbDays As Integer, Int_Time As Integer) As Boolean
        For Loop_Var = 0 To NbDays - 1
            If Pill_Days(Int_Time, Loop_Var) > 0 Then
                Date_Ok = True
                Exit Function
            End If
        Next
        Date_Ok = False
    End Function

    ''' <summary>
    ''' Reads the quantity that follows a PRN prefix, without regard to case. Codes that do not
    ''' start with PRN give -1. A bare "PRN" or "PRN0" gives 1, while "PRN00" gives 0.
    ''' </summary>
    Public Function Get_PRN_Qty_Int(Code As String) As Single
        Dim Converted As Single = -1
        If Code.ToUpper = "PRN0" Or Code.ToUpper = "PRN" Then Return 1.0
        If Code.ToUpper.StartsWith("PRN") = False Then
            Return -1.0
        End If
        Try
            Dim Temp_Str As String = Code.Substring(3, Code.Length - 3)
            ' A decimal point keeps the whole text, so "PRN2.5" gives 2.5. A comma or "&COMMA"
            ' keeps only the digits before it, so "PRN2,5" gives 2.
            If Temp_Str.IndexOf(".") >= 0 Then
                Converted = CType(Temp_Str, Single)
            ElseIf Temp_Str.IndexOf(",") >= 0 Then
                Converted = CType(Temp_Str.Substring(0, Temp_Str.IndexOf(",")), Single)
            ElseIf Temp_Str.ToUpper.IndexOf("&COMMA") >= 0 Then
                Converted = CType(Temp_Str.Substring(0, Temp_Str.ToUpper.IndexOf("&COMMA")), Single)
            Else
                Converted = CType(Temp_Str, Single)

            End If
            ' Negative values are clamped to 0.
            If Converted < 0 Then Return 0.0
            Return Converted

        Catch ex As Exception
            ' Text that cannot be converted, such as "PRNX", counts as a quantity of 1.
            Return 1.0

        End Try

    End Function


    ''' <summary>
    ''' The_time must be 0 to 4 to index TP_Text. A TP_Text entry of " AM " gives "AM : ".
    ''' </summary>
    Public Function Wording_Intake_Time(The_time As Integer) As String
        Return TP_Text(The_time).Trim & " : "
    End Function


End Module
