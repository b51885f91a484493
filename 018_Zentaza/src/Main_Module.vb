' Holds the application-wide shared state for the pack-filling screens: day-range labels, intake
' colors, the per-intake Pill_Days grid, pick-to-light matrices and configuration structures, all
' kept as module fields that other code reads and writes directly. Set_Handlers wires the main
' form's buttons, grid sorting and resize to their handlers, while Set_All_change_Handlers
' attaches caller-supplied handlers to every editable control of any form. Auto_Logoff_Timer_Tick
' counts timer ticks against the configured logoff minutes and shows a dialog that can end the
' process; Reset_Auto_Logoff_Timer restarts that count. Update_Stats adds a quantity to the
' current month's STATS2 row, and the Pill_Days helpers clear days outside a prescription window,
' test for remaining doses and parse PRN quantity codes.
Imports System.Windows.Forms
Imports Common_Non_SQL
Imports Zentaza.Common.Non_SQL
Imports Pabo

Partial Module Main_Module

    Public WithEvents Stats_Client As New Common.NewSocket

    Public Days_Text() As String
    Public Curr_Pack_Set As Integer = 0
    ''' <summary>
    ''' Day-range labels: the _28 families end at day 112 and the _32 families at day 128
    ''' (Max_Days), and the _1, _2 and _4 arrays hold 16, 8 and 4 labels, each step roughly doubling
    ''' the width of a range.
    ''' </summary>
    Public Days_Text_28_1() As String = {"Days 1-7", "Days 8-14", "Days 15-21", "Days 22-28", "Days 23-35", "Days 36-42", "Days 43-49", "Days 50-56", "Days 57-63", "Days 64-70", "Days 71-76", "Days 77-83", "Days 84-90", "Days 91-97", "Days 98-104", "Days 105-112"}
    Public Days_Text_32_1() As String = {"Days 1-8", "Days 9-16", "Days 17-23", "Days 24-32", "Days 33-40", "Days 41-48", "Days 49-56", "Days 57-64", "Days 65-72", "Days 73-80", "Days 81-88", "Days 89-96", "Days 97-104", "Days 105-112", "Days 113-120", "Days 121-128"}
    Public Trigger_MedChange As Boolean = False

    Public Days_Text_28_2() As String = {"Days 1-14", "Days 15-28", "Days 29-42", "Days 43-56", "Days 57-70", "Days 71-84", "Days 85-98", "Days 99-112"}
    Public Days_Text_32_2() As String = {"Days 1-16", "Days 17-32", "Days 33-48", "Days 49-64", "Days 65-80", "Days 81-96", "Days 97-112", "Days 113-128"}

    Public Days_Text_28_4() As String = {"Days 1-28", "Days 29-56", "Days 57-84", "Days 85-112"}
    Public Days_Text_32_4() As String = {"Days 1-32", "Days 33-64", "Days 65-96", "Days 97-128"}
    ''' <summary>
    ''' Declared with upper bound 4, so it has five slots, indices 0 to 4, the same range as the
    ''' first dimension of Pill_Days and as TP_Text.
    ''' </summary>
    Public Last_Col(4) As Drawing.Color
    Public Partially_Filled As Color = Color.FromArgb(193, 245, 203)

    Public Universal_MOT_Times_Cnt As Integer = -1 '- Counter used to toggle Meds Selected
    Public CB_Size As New Size(30, 30)
    Public Days_Size As New Size
    Public Last_Size As Integer
    Public Last_28_32 As String
    Public PRN_Nb_Packs As Integer = 0
    Public Flash_Pass_Number As Integer = 1
    Public V6_Mode As Boolean = False
    Public Single_Pack_Guid As String = ""
    Public Single_Pack_ID As String = ""
    Public usrProfile As New Common.UserProfile
    Public pUserProfile As Common.UserProfile.Users_Profile_Struc = usrProfile.Init_User_Profile
    ''' <summary>
    ''' Interval of 1000 ms; Auto_Logoff_Timer_Tick adds one to Auto_Timer_Count per firing, so its
    ''' threshold is effectively measured in seconds.
    ''' </summary>
    Public WithEvents Auto_Logoff_Timer As New System.Timers.Timer(1000)
    Public Full_Config As Non_SQL.Full_Config_Struc
    Public WithEvents Common As New Common.SQL_Cls(My.Application.CommandLineArgs)
    Public Config As Non_SQL.Config_Struc
    Public Cfg_Mgr As Non_SQL.Cfg_Mgr_Struc
    Public Cmn_NonSQL As New Non_SQL
    Public Qty_To_Color As New List(Of PTL_Qty_Color_Struc)
    Public Meds_Flashed As Integer = 0
    Public Rack_Active As Boolean = False
    Public Blinking As Boolean = False
    Public SIG As New List(Of String)
    Public Config_Change As Boolean = False
    Public Facil_Intake As String
    Public Intake_Index As Integer = 0
    Public TP_Text(4) As String
    Public Const Custom_Desc As String = "Custom..."
    Public Const Expiry_Format As String = "MM/yyyy"
    Public Color_AM As Color = Color.Yellow
    Public Color_PM As Color = Color.White
    Public Color_SP As Color = Color.Orange
    Public Color_HS As Color = Color.LightBlue
    Public Color_PRN As Color = Color.LightGray

    Public Patient_IDNO As New List(Of Integer)
    Public Med_PillNo As New List(Of Integer)
    ''' <summary>
    ''' First index is the intake time (0 to 4), second the day offset from the pack's first day;
    ''' Remove_Invalid_Dates walks offsets 0 to Max_Days, well inside the upper bound of 150.
    ''' </summary>
    Public Pill_Days(4, 150) As Single
    Public Pill_Days_Temp(4, 150) As Single
    Public PTL_Pack_Qty(16, 8) As Single
    Public PTL_Matrix(8, 48) As Boolean
    Public New_Matrix(8, 48) As Boolean
    ''' <summary>
    ''' Loops run 0 To Max_Days inclusive, so 129 day offsets are visited, not 128.
    ''' </summary>
    Public Const Max_Days As Integer = 128
    Public Const Chapeau As String = "^"
    Public Const Deux_Points As String = ":"
    Public Const Blink_Qty As Single = 1999
    Public Blink_All As Boolean = False
    Public M_Line As M_Line_Struc
    Public F_Line As F_Line_Struc
    Public SoftFile As New List(Of String)
    Public Rx_Num As Integer
    Public WorkFile As String
    Public Facility_No As Integer
    Public Facil_Config As String
    Public NDC_Rack_List As New List(Of PTL_Rack_Struc)
    Public NDC_PumpSpeed_List As New List(Of PTL_PumpSpeed_Struc)
    Public PTL_Rack As New List(Of PTL_Rack_Struc)
    Public VFA_DATA As New List(Of VFA_Page_Struc)
    Public Pack_Set_Guids As New List(Of String)
    Public Pack_Set_Grouping As New List(Of String)
    Public Matrix_Function As String = ""
    Public Stats_Abbrev As String = "PTL"
    Public Universal_Jour_Col(32) As Jour_Col_Struc
    Public Photo1_Taken As Boolean
    Public Photo2_Taken As Boolean
    Public Camera_List As New List(Of Camera_Struc)
    Public Camera_Connected As Boolean = False
    Public Current_Camera As String = ""
    Public Auto_Timer_Count As Integer = 0
    Public Active_Socket_Thread As String = ""
    Public Socket_Thread_In_Progress As Boolean = False
    Dim Last_Tstamp_Config_Read As Date = Now


    ''' <summary>
    ''' One shared client for the module; the 10-second timeout applies to every request sent
    ''' through it.
    ''' </summary>
    Public ReadOnly httpClient As New Net.Http.HttpClient() With {
           .Timeout = TimeSpan.FromSeconds(10)
       }
    Dim BGW As System.ComponentModel.BackgroundWorker
    Public DGV_Rows As New List(Of DataGridViewRow)
    Public Event Data_Ready As Data_ReadyEventHandler

    ''' <summary>
    ''' Uses AddHandler, so calling this more than once attaches each handler again and each event
    ''' then runs it once per call.
    ''' </summary>
    Public Sub Set_Handlers()
        AddHandler Form1.Refresh_List.Click, AddressOf Refresh_Click
        AddHandler Form1.Clr_Button.Click, AddressOf Clear_Button_Click
        AddHandler Form1.Hist_View_Med.Click, AddressOf View_Med_Click
        AddHandler Form1.Next_Btn.Click, AddressOf Next_Btn_Click
        AddHandler Form1.Prev_Btn.Click, AddressOf Prev_Btn_Click
        AddHandler Form1.Pack_filled.Click, AddressOf Pack_filled_Click
        AddHandler Form1.View_Photo.Click, AddressOf Photo_Module.View_Photo_Click
        AddHandler Form1.CameraCalibrationToolStripMenuItem.Click, AddressOf CameraCalibrationToolStripMenuItem_Click
        AddHandler Form1.PhotoSearchToolStripMenuItem.Click, AddressOf PhotoSearchToolStripMenuItem_Click
        AddHandler Form1.Take_Photo_Btn.Click, AddressOf Photo_Module.Take_Photo_Btn_Click
        AddHandler Form1.Resize, AddressOf Form1_Resize
        AddHandler Form1.Pack_Set_CB.SelectedIndexChanged, AddressOf Pack_Set_CB_SelectedIndexChanged

        AddHandler Form1.DGV_Patient.Sorted, AddressOf Patient_DGV_Sorted
        AddHandler Form1.DGV_Patient.SortCompare, AddressOf Patient_SortCompare
    End Sub
    ''' <summary>
    ''' Each pass asks FindControlRecursive for one control type and attaches the matching event;
    ''' MyList is emptied between passes because every loop casts each returned item to its own
    ''' type, and a leftover control of another type would fail that cast.
    ''' </summary>
    Public Sub Set_All_change_Handlers(ByVal MyForm As Form, ByVal MySub As EventHandler, ByVal MyCellHandler As DataGridViewCellEventHandler, ByVal MyRowAdd As DataGridViewRowsAddedEventHandler, ByVal MyRowDelete As DataGridViewRowsRemovedEventHandler, ByVal MyDayClick As Calendar.DayClickEventHandler)
        AddHandler MyForm.SizeChanged, MySub
        AddHandler MyForm.LocationChanged, MySub
        Dim MyList As New List(Of Control)

        ' MaskedTextBox derives from TextBoxBase rather than TextBox, which is why it needs its
        ' own pass below.
        For Each MyControl As TextBox In Cmn_NonSQL.FindControlRecursive(MyList, MyForm, GetType(TextBox))
            AddHandler MyControl.TextChanged, MySub
        Next
        MyList.Clear()
        For Each MyControl As MaskedTextBox In Cmn_NonSQL.FindControlRecursive(MyList, MyForm, GetType(MaskedTextBox))
            AddHandler MyControl.TextChanged, MySub
        Next
        MyList.Clear()
        For Each MyControl As NumericUpDown In Cmn_NonSQL.FindControlRecursive(MyList, MyForm, GetType(NumericUpDown))
            AddHandler MyControl.ValueChanged, MySub
        Next
        MyList.Clear()
        For Each MyCB As ComboBox In Cmn_NonSQL.FindControlRecursive(MyList, MyForm, GetType(ComboBox))
            AddHandler MyCB.SelectedIndexChanged, MySub
        Next
        MyList.Clear()
        For Each MyCheckBox As CheckBox In Cmn_NonSQL.FindControlRecursive(MyList, MyForm, GetType(CheckBox))
            AddHandler MyCheckBox.CheckedChanged, MySub
        Next
        MyList.Clear()
        For Each MyRadio As RadioButton In Cmn_NonSQL.FindControlRecursive(MyList, MyForm, GetType(RadioButton))
            AddHandler MyRadio.CheckedChanged, MySub
        Next
        MyList.Clear()
        ' Grids get the row and cell handlers instead of MySub; CellClick and CellDoubleClick
        ' share MyCellHandler, so a double click reaches it through both events.
        For Each MyDGV As DataGridView In Cmn_NonSQL.FindControlRecursive(MyList, MyForm, GetType(DataGridView))
            With MyDGV
                AddHandler .RowsAdded, MyRowAdd
                AddHandler .RowsRemoved, MyRowDelete
                AddHandler .CellClick, MyCellHandler
                AddHandler .CellDoubleClick, MyCellHandler
            End With
        Next
        MyList.Clear()
        ' Button clicks go to MySub too, so pressing any button counts as a change on the form.
        For Each MyButton As Button In Cmn_NonSQL.FindControlRecursive(MyList, MyForm, GetType(Button))
            AddHandler MyButton.Click, MySub
        Next
        MyList.Clear()
        For Each MyDTPicker As DateTimePicker In Cmn_NonSQL.FindControlRecursive(MyList, MyForm, GetType(DateTimePicker))
            AddHandler MyDTPicker.ValueChanged, MySub
        Next
        MyList.Clear()
        For Each MyCheckedListBox As CheckedListBox In Cmn_NonSQL.FindControlRecursive(MyList, MyForm, GetType(CheckedListBox))
            AddHandler MyCheckedListBox.SelectedIndexChanged, MySub
        Next
    End Sub

    ''' <summary>
    ''' Matches the EventHandler signature, so it can be passed as MySub above; any control change
    ''' then resets the idle count.
    ''' </summary>
    Public Sub Main_Info_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        Reset_Auto_Logoff_Timer()
    End Sub

    Public Sub Reset_Auto_Logoff_Timer()
        Auto_Timer_Count = 0
    End Sub

    ''' <summary>
    ''' A Security_Auto_Logoff of zero or less turns the feature off, because the counter is never
    ''' advanced.
    ''' </summary>
    Public Sub Auto_Logoff_Timer_Tick(sender As Object, e As EventArgs)

        If (Config.Common.Security_Auto_Logoff > 0) Then
            Auto_Timer_Count += 1
            ' Threshold is half a minute short of the configured minutes: a setting of 5 gives (5
            ' - 1) * 60 + 30 = 270 ticks, a setting of 1 gives 30 ticks.
            If (Auto_Timer_Count >= ((Config.Common.Security_Auto_Logoff - 1) * 60 + 30)) Then

                ' The timer is stopped first so no further ticks count, or show a second dialog,
                ' while the modal prompt is open.
                Auto_Logoff_Timer.Stop()
                ' Abort logs the logoff under the board's name (VFA or pick-to-light) and then
                ' ends the whole process with End. Any other result (keep working) starts the idle
                ' count again and restarts the timer.
                If (Auto_Logoff.ShowDialog = DialogResult.Abort) Then
                    If (Stats_Abbrev = "VFA") Then
                        usrProfile.Log_Security_Event(usrProfile.Log_Auto_Logoff, pUserProfile.User_Id, "VISUAL FILL BOARD", "")
                    Else
                        usrProfile.Log_Security_Event(usrProfile.Log_Auto_Logoff, pUserProfile.User_Id, "PICK-TO-LIGHT", "")
                    End If
                    End
                End If
                Reset_Auto_Logoff_Timer()
                Auto_Logoff_Timer.Start()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Read-modify-replace of one STATS2 row keyed by Stats_Abbrev and a month key built as year,
    ''' colon, two-digit month (month 3 gives "03"); the new AUTO is the old value plus Qt.
    ''' </summary>
    Public Sub Update_Stats(ByVal Qt As Integer)
        Dim PCK_TST As Date = Now
        Dim MyDate As Date
        Dim Val_Qty As Integer = 0

        Dim Sql_Conn As New Common.SQL_cls.SQL_Connectors(1)

        ' When the connection cannot be opened nothing is recorded and the connector is only
        ' disposed.
        If Common.OpenConnection2(Sql_Conn.Conn, Common.Stats_DataBase, True, True) Then
            Sql_Conn.Cmd.CommandText = "SELECT AUTO, LAST_TSTMP FROM STATS2 WHERE PRINT_TYPE = @TYPE AND MOIS = @MOIS"
            Sql_Conn.Cmd.Parameters.Clear()
            Sql_Conn.Cmd.Parameters.AddWithValue("@TYPE", Stats_Abbrev)
            Sql_Conn.Cmd.Parameters.AddWithValue("@MOIS", Now.Year.ToString & ":" & Now.Month.ToString("00"))
            Try
                Sql_Conn.Rdr = Sql_Conn.Cmd.ExecuteReader()
            Catch ex As Exception
                Common.Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, Sql_Conn.Cmd.CommandText, ex.Message)
                GoTo A_Gerer
            End Try
            ' With no row for this month the count starts from 0 and the timestamp written back is
            ' Now; otherwise the stored LAST_TSTMP is kept unchanged.
            If Sql_Conn.Rdr.Read Then
                Val_Qty = CInt(Sql_Conn.Rdr(0).ToString)
                MyDate = Cmn_NonSQL.Return_Date(Sql_Conn.Rdr(1).ToString, #12/31/2099#)
            Else
                MyDate = Now
            End If

            Sql_Conn.Rdr.Close()

            Val_Qty += Qt
            ' Delete and insert run in one transaction so the old row is only gone once the
            ' replacement is committed; for a stored AUTO of 40 and Qt of 5 the new row holds 45.
            Sql_Conn.Trx = Sql_Conn.Conn.BeginTransaction
            Sql_Conn.Cmd.Transaction = Sql_Conn.Trx

            Sql_Conn.Cmd.CommandText = "DELETE FROM STATS2 WHERE PRINT_TYPE = @TYPE AND MOIS = @MOIS"
            Sql_Conn.Cmd.Parameters.Clear()
            Sql_Conn.Cmd.Parameters.AddWithValue("@TYPE", Stats_Abbrev)
            Sql_Conn.Cmd.Parameters.AddWithValue("@MOIS", Now.Year.ToString & ":" & Now.Month.ToString("00"))
            Try
                Sql_Conn.Cmd.ExecuteNonQuery()
            Catch ex As Exception
                Common.Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, Sql_Conn.Cmd.CommandText, ex.Message)
                Try
                    Sql_Conn.Trx.Rollback()
                Catch
                End Try
                GoTo A_Gerer
            End Try

            ' MANUALL and REPRINT are written as 0, so their values in the deleted row are not
            ' carried into the new one.
            Sql_Conn.Cmd.CommandText = "INSERT INTO STATS2 ( MANUALL, REPRINT, AUTO, PRINT_TYPE, LAST_TSTMP, MOIS) VALUES (0,0,@AUTO,@TYPE,@TSTMP,@MOIS)"
            Sql_Conn.Cmd.Parameters.Clear()
            Sql_Conn.Cmd.Parameters.AddWithValue("@AUTO", Val_Qty.ToString)
            Sql_Conn.Cmd.Parameters.AddWithValue("@TYPE", Stats_Abbrev)
            Sql_Conn.Cmd.Parameters.AddWithValue("@TSTMP", Format(MyDate, "yyyy-MM-dd HH:mm:ss"))
            Sql_Conn.Cmd.Parameters.AddWithValue("@MOIS", Now.Year.ToString & ":" & Now.Month.ToString("00"))

            Try
                Sql_Conn.Cmd.ExecuteNonQuery()
                Sql_Conn.Trx.Commit()
            Catch ex As Exception
                Common.Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, Sql_Conn.Cmd.CommandText, ex.Message)
            End Try
' Every failure path jumps here so the connection is closed; Dispose below runs whether or not the
' open succeeded.
A_Gerer:
            Sql_Conn.Conn.Close()
        End If
        Sql_Conn.Dispose()
    End Sub

    ''' <summary>
    ''' Zeroes cells of row Int_Time in Pill_Days for day offsets before the prescription start,
    ''' after its end, or before the hold-until date, then clears day 0 of the first
    ''' Skip_First_Intakes intake rows.
    ''' </summary>
    Public Sub Remove_Invalid_Dates(ByVal Rx_HoldUntilDate As Date, ByVal Rx_StartDate As Date, ByVal Rx_End_Date As Date, ByVal FirstDay As Date, ByVal NbDays As Integer, ByVal Int_Time As Integer)
        Dim Ind_Days As Integer

        ' Caps the end at the last window day: with NbDays 7 and an end date 20 days after
        ' FirstDay, the end becomes FirstDay + 6, so offsets 7 to 128 are all cleared by the end
        ' test.
        If FirstDay.AddDays(NbDays - 1) < Rx_End_Date Then
            Rx_End_Date = FirstDay.AddDays(NbDays - 1)
        End If

        For Ind_Days = 0 To Max_Days
            'Vérifier si la date de la fenêtre de prescription est antérieure à la date de début du traitement du patient
            ' (Par exemple un patient ayant commencé son traitement le 6 juin et la fênetre est du 4 au 10 juin)
            If Rx_StartDate.Date > FirstDay.AddDays(Ind_Days).Date Then
                Pill_Days(Int_Time, Ind_Days) = 0
            End If
            'Vérifier si la date de fin du traitement du patient est antérieure à la date de la fin de la fenêtre + la longueur de la pilulière
            '  (Par exemple un patient dont le traitement dure 7 jours se termine le 9 juin et la fenêtre est du 4 au 17 juin)
            If Rx_End_Date.Date < FirstDay.AddDays(Ind_Days).Date Then
                Pill_Days(Int_Time, Ind_Days) = 0
            End If

            ' Days for the hold test are counted from F_Line.FirstDay rather than from the
            ' FirstDay argument.
            If F_Line.FirstDay.AddDays(Ind_Days).Date < Rx_HoldUntilDate.Date Then
                Pill_Days(Int_Time, Ind_Days) = 0
            End If
        Next

        ' Clears day 0 for rows 0 to Skip_First_Intakes - 1 whatever Int_Time is; a value of 2
        ' zeroes Pill_Days(0,0) and Pill_Days(1,0). Values above 5 would go past the first
        ' dimension's upper bound of 4.
        For i As Integer = 1 To F_Line.Skip_First_Intakes
            Pill_Days(i - 1, 0) = 0 'Le premier jour de son traitement ne prend que certaines doses (voir Skip_First_Intakes au patient)
        Next
    End Sub

    ''' <summary>
    ''' True as soon as any of the first NbDays offsets in row Int_Time holds a positive quantity;
    ''' NbDays of 0 or less returns False without checking.
    ''' </summary>
    Public Function Date_Ok(ByVal NbDays As Integer, ByVal Int_Time As Integer) As Boolean
        Dim Ind_Days As Integer

        For Ind_Days = 0 To NbDays - 1
            If (Pill_Days(Int_Time, Ind_Days) > 0) Then
                Return True
            End If
        Next
        Return False

    End Function

    ''' <summary>
    ''' Returns -1 for codes not starting with PRN (any case) and 1 for exactly "PRN" or "PRN0", so
    ''' "PRN0" does not yield 0.
    ''' </summary>
    Public Function Get_PRN_Qty_Int(ByVal Code As String) As Single
        If (Code.ToUpper = "PRN0") Or (Code.ToUpper = "PRN") Then
            Return 1
        ElseIf (Code.ToUpper.StartsWith("PRN")) Then
            Dim QTY As Single = -1
            Try
                Dim QTY_Str As String = Code.Substring(3, Code.Length - 3)
                ' A dot suffix is converted whole ("PRN2.5" gives 2.5); a comma or "&COMMA" keeps
                ' only the part before it ("PRN1,5" and "PRN1&comma5" both give 1).
                If (QTY_Str.IndexOf(".") >= 0) Then
                    QTY = CSng(QTY_Str)
                ElseIf (QTY_Str.IndexOf(",") >= 0) Then
                    QTY = CSng(QTY_Str.Substring(0, QTY_Str.IndexOf(",")))
                ElseIf (QTY_Str.ToUpper.IndexOf("&COMMA") >= 0) Then
                    QTY = CSng(QTY_Str.Substring(0, QTY_Str.ToUpper.IndexOf("&COMMA")))
                Else
                    QTY = CSng(QTY_Str)
                End If

                ' Negative results are clamped to 0, so "PRN-3" returns 0.
                If (QTY < 0) Then
                    Return 0
                Else
                    Return QTY
                End If
            Catch ex As Exception
                Return 1
            End Try
        End If
        Return -1
    End Function


    ''' <summary>
    ''' The_time must be 0 to 4 to stay within TP_Text; an entry of "  X " is returned as "X : ".
    ''' </summary>
    Public Function Wording_Intake_Time(ByVal The_time As Integer) As String
        Return TP_Text(The_time).Trim & " : "
    End Function

End Module
