' Runs the main pick-to-light window: it loads configuration and the pill rack table, finds the
' attached light devices, and turns the selected medication's matrix into bytes written to a 28-
' or 32-label device. Form1_Load builds the shared state first (colour list, port snapshot, device
' objects, rack list, patient grid), and the other handlers rely on it. Port_Timer keeps polling
' the serial port names and resets the devices whenever the set changes. Sending a matrix,
' blinking and the pump all share the same device objects, and Clear_Devices returns them to idle
' before dialogs open, when ports change and when the form closes.
Option Explicit On

Imports System.Drawing.Imaging
Imports System.Data.SQLite
Imports System.Threading
Imports Zentaza.Main_Module
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to True only at the end of Form1_Load, so the tab handler does not call Form1_Resize
    ''' before the form is fully built.
    ''' </summary>
    Dim Form_Loaded As Boolean
    ''' <summary>
    ''' Last seen serial port names, each cut to at most four characters; Port_Timer_Tick compares
    ''' against this snapshot to detect changes.
    ''' </summary>
    Private Port_List() As String
    ''' <summary>
    ''' The executable's file major version, converted to a string and added to the title after the
    ''' assembly version.
    ''' </summary>
    Public CurPatch_No As String = FileVersionInfo.GetVersionInfo(Application.ExecutablePath).FileMajorPart

    ''' <summary>
    ''' Returns every attached device to idle. A Device_No below zero means that device was not
    ''' found, so it is skipped; the on-screen matrix is cleared along with each label device.
    ''' </summary>
    Public Sub Clear_Devices()

        ' Disposes the rack background worker only while it is still running.
        If BG_Rack.Thread.IsBusy Then
            BG_Rack.Dispose()
        End If


        If PTL_Rack.Device_No >= 0 Then
            PTL_Rack.Clear_PTL_Rack_Device()
        End If

        If PTL32.Device_No >= 0 Then
            PTL32.Clear_PTL_Device()
            Clear_Matrix_View("32")
        End If

        If PTL28.Device_No >= 0 Then
            PTL28.Clear_PTL_Device()
            Clear_Matrix_View("28")
        End If

        ' Resetting these leaves no matrix function active and hides the debug and photo views
        ' until the next send shows them again.
        Matrix_Function = ""
        Me.QM_Debug.Visible = False
        Me.View_Photo.Visible = False


    End Sub
    ''' <summary>
    ''' The order matters: handlers and config are loaded before the device objects, the colour list
    ''' and the rack table are built from that config, and the port snapshot is taken before
    ''' Set_PTL_Status.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Jour As Integer
        Dim Col As Integer
        Dim Jour_Col As Jour_Col_Struc

        Me.Icon = Common.Get_App_Icon(False)
        ' Fixes the culture to en-US so number and date formats are the same on every machine.
        Application.CurrentCulture = New System.Globalization.CultureInfo("EN-US")
        Not_connected_Font = New Font("Segoe UI", 10, (FontStyle.Bold Or FontStyle.Strikeout))
        Connected_Font = New Font("Segoe UI", 10, (FontStyle.Bold))



        Set_Handlers()

        Result.Text = ""

        ' Defaults the print date to tomorrow.
        start_print_date.Value = Today.AddDays(1)

        Reload_Config()

        AddHandler Me.DGV_Med.SelectionChanged, AddressOf dgv_Med_SelectedIndexChanged

        ' Each device object starts with 0; Set_PTL_Status later decides which ones are present,
        ' as shown by the Device_No >= 0 checks below.
        PTL28 = New PTL_Class(0)
        PTL32 = New PTL_Class(0)
        PTL_Rack = New PTL_Class(0)
        PTL_Pump = New PTL_Class(0)

        PhotoRetentionToolStripMenuItem.Visible = False
        PhotoSearchToolStripMenuItem.Visible = False
        CameraCalibrationToolStripMenuItem.Visible = False
        Take_Photo_Btn.Visible = False
        View_Photo.Visible = False
        Photo2_1.Visible = False


        Qty_To_Color.Clear()
        Qty_To_Color.AddRange(Config.Common.Pick_to_Light_Colors)
        Days_Text = Days_Text_28_1

        ' Stores the port names as they are at startup; Port_Timer_Tick later compares against
        ' this list.
        Port_List = IO.Ports.SerialPort.GetPortNames()


        For Jour = 0 To Port_List.Count - 1
            ' A port name longer than four characters that starts with COM is cut to its first
            ' four characters, and Port_Timer_Tick cuts names the same way, so the two lists
            ' compare evenly.
            If Port_List(Jour).StartsWith("COM") And Port_List(Jour).Trim.Length > 4 Then
                Port_List(Jour) = Port_List(Jour).Substring(0, 4)
            End If
        Next Jour

        Set_PTL_Status()
        ' The rack is cleared right after detection so it starts with no lights on.
        If PTL_Rack.Device_No >= 0 Then
            PTL_Rack.Clear_PTL_Rack_Device()
        End If
        Pill_Rack_Load()

        Patient_Sort = Config.Common.PTL_Sort
        Patient_Sort_Order = Config.Common.PTL_Sort_Order

        If Load_History_Patient() Then
            Set_Fields_Visible(True)
        Else
            Set_Fields_Visible(False)
        End If

        ' When a pump is detected its controls are shown and the fan speed field is locked.
        ' Otherwise the switch is set to off so later checks of Pump_On_Off.Value = 1 fail.
        If PTL_Pump.Device_No >= 0 Then
            Me.Pump_GroupBox.Visible = True
            Me.Fan_Speed.Enabled = False
        Else
            Me.Pump_GroupBox.Visible = False
            Me.Pump_On_Off.Value = 0
        End If

        '
        ' Set Gridview tab order to Column 1 row 1 of Patient
        '
        If DGV_Patient.RowCount > 0 Then
            ' Errors while selecting the first patient row are ignored, so loading continues with
            ' no row selected.
            Try
                DGV_Patient.CurrentCell = DGV_Patient.Rows(0).Cells(0)
                DGV_Patient.Rows(0).Selected = True
            Catch ex As Exception

            End Try
        End If


        ' The port polling starts only after the first detection, so the first tick compares
        ' against the startup snapshot.
        Port_Timer.Enabled = True
        Form_Loaded = True
        Load_ScreenSize()

        ' Maps positions 1 to 32 onto a grid four columns wide: Qty 1 gives (0,0), Qty 4 gives
        ' (0,3), Qty 5 gives (1,0) and Qty 32 gives (7,3).
        Jour = 0
        Col = 0
        For Qty = 1 To 32
            Jour_Col.Jour = Jour
            Jour_Col.Col = Col
            Universal_Jour_Col(Qty) = Jour_Col
            Col = Col + 1
            If Col = 4 Then
                Jour = Jour + 1
                Col = 0
            End If
        Next Qty

        'Turn on the inactivity logoff
        If Config.Common.Security_Auto_Logoff > 0 Then
            ' The Elapsed handler is removed before it is added, so loading the form again does
            ' not attach Auto_Logoff_Timer_Tick twice. Main_Info_Changed is then passed for all
            ' five handler slots.
            Auto_Logoff_Timer.Enabled = True
            RemoveHandler Auto_Logoff_Timer.Elapsed, AddressOf Auto_Logoff_Timer_Tick
            AddHandler Auto_Logoff_Timer.Elapsed, AddressOf Auto_Logoff_Timer_Tick
            pUserProfile = usrProfile.Validate_Authentification("LOGON", Config.Common.Machine_GUID)
            Set_All_change_Handlers(Me, AddressOf Main_Info_Changed, AddressOf Main_Info_Changed,
                            AddressOf Main_Info_Changed, AddressOf Main_Info_Changed, AddressOf Main_Info_Changed)
        Else
            Auto_Logoff_Timer.Enabled = False
        End If

        ' Starts with an empty medication grid and nothing selected in either grid, so no device
        ' is sent until the user picks a row.
        Me.DGV_Med.Rows.Clear()
        Me.DGV_Med.ClearSelection()
        Me.DGV_Patient.ClearSelection()
        tabcontrol1.Enabled = True
        Me.Text = "Zentaza Pick-To-Light  v" + My.Application.Info.Version.ToString() + "." + Me.CurPatch_No.ToString()
        ' Shown modally as the last step, so the splash blocks until it is closed while the form
        ' has already finished loading.
        Splashbox.ShowDialog()
    End Sub
    ''' <summary>
    ''' Reloads patient history only when the patient grid is empty, selects the first row if there
    ''' is one, and redoes the layout once loading has finished.
    ''' </summary>
    Private Sub TabControl1_Selectedindexchanged(sender As Object, e As EventArgs)
        If Me.DGV_Patient.RowCount = 0 Then

            If Load_History_Patient() Then
                Set_Fields_Visible(True)
            Else
                Set_Fields_Visible(False)
            End If
        End If
        '
        ' Set Gridview tab order to Column 1 row 1 of Patient
        '
        If DGV_Patient.RowCount > 0 Then
            Try
                DGV_Patient.CurrentCell = DGV_Patient.Rows(0).Cells(0)
                DGV_Patient.Rows(0).Selected = True
            Catch ex As Exception

            End Try
        End If
        If Form_Loaded Then
            Form1_Resize(Me, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' Idles the devices before the colour dialog opens. If the user confirms, it reloads the
    ''' common config and rebuilds Qty_To_Color, so later colour lookups use the new settings.
    ''' </summary>
    Private Sub QtyToColorConfigToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles QtyToColorConfigToolStripMenuItem.Click
        Clear_Matrix_View("32")
        Clear_Devices()
        Result.Text = ""
        If Qty_Color_Cfg.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Common.Exec_Load_Common_Config(Config.Common, -1)
            Qty_To_Color.Clear()
            Qty_To_Color.AddRange(Config.Common.Pick_to_Light_Colors)
            DGV_Med.ClearSelection()
        End If
    End Sub
    ''' <summary>
    ''' Picks the icon for one cell. Col "F" always gives the black X. Otherwise
    ''' Config.Common.PTL_Color_Use chooses the rule: "QC" uses the count held for that colour, "C"
    ''' uses the colour alone, "N" is always plain white, and any other mode uses Qty on white
    ''' icons. A colour letter not listed under "QC" or "C" falls through to Nothing.
    ''' </summary>
    Public Function Select_Icon(Col As String, Color_Red As Single, _
                        Color_Green As Single, Color_Blue As Single, color_yellow As Single, Color_Magenta As Single, Color_Khaki As Single, _
                         Color_Pink As Single, Color_White As Single, Qty As Single) As Image
        If Col = "F" Then
            Return My.Resources.Black_X2
        End If
        Select Case Config.Common.PTL_Color_Use
            Case "QC"
                ' With mode "QC" and Col "R", Color_Red = 0.5 gives Red_CMHalf, and Color_Red = 5
                ' gives the plain Red_CM. Exact comparison of Singles works here because 0.25, 0.5
                ' and 1.5 can be stored exactly.
                Select Case Col
                    Case "B"
                        If Color_Blue = 1 Then
                            Return My.Resources.Blue_CM1
                        ElseIf Color_Blue = 2 Then
                            Return My.Resources.Blue_CM2
                        ElseIf Color_Blue = 3 Then
                            Return My.Resources.Blue_CM3
                        ElseIf Color_Blue = 4 Then
                            Return My.Resources.Blue_CM4
                        ElseIf Color_Blue = 0.25 Then
                            Return My.Resources.Blue_CMQuarter
                        ElseIf Color_Blue = 0.5 Then
                            Return My.Resources.Blue_CMHalf
                        ElseIf Color_Blue = 1.5 Then
                            Return My.Resources.Blue_CM1Half
                        Else
                            Return My.Resources.blue_CM
                        End If
                    Case "R"
                        If Color_Red = 1 Then
                            Return My.Resources.Red_CM1
                        ElseIf Color_Red = 2 Then
                            Return My.Resources.Red_CM2
                        ElseIf Color_Red = 3 Then
                            Return My.Resources.Red_CM3
                        ElseIf Color_Red = 4 Then
                            Return My.Resources.Red_CM4
                        ElseIf Color_Red = 0.25 Then
                            Return My.Resources.Red_CM1Quarter
                        ElseIf Color_Red = 0.5 Then
                            Return My.Resources.Red_CMHalf
                        ElseIf Color_Red = 1.5 Then
                            Return My.Resources.Red_CM1Half
                        Else
                            Return My.Resources.Red_CM
                        End If
                    Case "G"
                        If Color_Green = 1 Then
                            Return My.Resources.Green_CM1
                        ElseIf Color_Green = 2 Then
                            Return My.Resources.Green_CM2
                        ElseIf Color_Green = 3 Then
                            Return My.Resources.Green_CM3
                        ElseIf Color_Green = 4 Then
                            Return My.Resources.Green_CM4
                        ElseIf Color_Green = 0.25 Then
                            Return My.Resources.Green_CM_1Quarter
                        ElseIf Color_Green = 0.5 Then
                            Return My.Resources.Green_CM_Half
                        ElseIf Color_Green = 1.5 Then
                            Return My.Resources.Green_CM_1Half
                        Else
                            Return My.Resources.Green_CM
                        End If
                    Case "Y"
                        If color_yellow = 1 Then
                            Return My.Resources.Yellow_CM1
                        ElseIf color_yellow = 2 Then
                            Return My.Resources.Yellow_CM2
                        ElseIf color_yellow = 3 Then
                            Return My.Resources.Yellow_CM3
                        ElseIf color_yellow = 4 Then
                            Return My.Resources.Yellow_CM4
                        ElseIf color_yellow = 0.25 Then
                            Return My.Resources.Yellow_CM1Quarter
                        ElseIf color_yellow = 0.5 Then
                            Return My.Resources.Yellow_CMHalf
                        ElseIf color_yellow = 1.5 Then
                            Return My.Resources.Yellow_CM1Half
                        Else
                            Return My.Resources.Yellow_CM
                        End If
                    Case "W"
                        If Color_White = 1 Then
                            Return My.Resources.White_1
                        ElseIf Color_White = 2 Then
                            Return My.Resources.White_2
                        ElseIf Color_White = 3 Then
                            Return My.Resources.White_3
                        ElseIf Color_White = 4 Then
                            Return My.Resources.White_4
                        ElseIf Color_White = 0.25 Then
                            Return My.Resources.White_Quarter
                        ElseIf Color_White = 0.5 Then
                            Return My.Resources.White_Half
                        ElseIf Color_White = 1.5 Then
                            Return My.Resources.White_1HAlf
                        Else
                            Return My.Resources.White_CM
                        End If
                    Case "M"
                        If Color_Magenta = 1 Then
                            Return My.Resources.purple_cm1
                        ElseIf Color_Magenta = 2 Then
                            Return My.Resources.purple_cm2
                        ElseIf Color_Magenta = 3 Then
                            Return My.Resources.purple_cm3
                        ElseIf Color_Magenta = 4 Then
                            Return My.Resources.purple_cm4
                        ElseIf Color_Magenta = 0.25 Then
                            Return My.Resources.purple_cmQuarter
                        ElseIf Color_Magenta = 0.5 Then
                            Return My.Resources.purple_cmHalf
                        ElseIf Color_Magenta = 1.5 Then
                            Return My.Resources.purple_cm1Half
                        Else
                            Return My.Resources.purple_cm
                        End If

                End Select
            Case "C"
                Select Case Col
                    Case "B"
                        Return My.Resources.blue_CM
                    Case "R"
                        Return My.Resources.Red_CM
                    Case "G"
                        Return My.Resources.Green_CM
                    Case "Y"
                        Return My.Resources.Yellow_CM
                    Case "W"
                        Return My.Resources.White_CM
                    Case "M"
                        Return My.Resources.purple_cm
                End Select
            Case "N"
                Return My.Resources.White_CM
            Case Else
                ' Uses the same 1 to 4, quarter, half and one-and-a-half steps as "QC", but always
                ' with white icons and taken from Qty.
                If Qty = 1 Then
                    Return My.Resources.White_1
                ElseIf Qty = 2 Then
                    Return My.Resources.White_2
                ElseIf Qty = 3 Then
                    Return My.Resources.White_3
                ElseIf Qty = 4 Then
                    Return My.Resources.White_4
                ElseIf Qty = 0.25 Then
                    Return My.Resources.White_Quarter
                ElseIf Qty = 0.5 Then
                    Return My.Resources.White_Half
                ElseIf Qty = 1.5 Then
                    Return My.Resources.White_1HAlf
                Else
                    Return My.Resources.White_CM
                End If
        End Select

        Return Nothing
    End Function
    ''' <summary>
    ''' Sends the current matrix to the 28- or 32-label device. It first checks the selected
    ''' medication with Send_Rack_NDC, then packs each of the 48 columns into one byte, writes the
    ''' brightness, and reads and closes the device. While Blinking is set, nothing is written and
    ''' Blink_Timer is started instead.
    ''' </summary>
    Public Sub Send_Matrix_To_Device(Labels_28_Or_32 As String, P_GUID As String, Pack_ID As String)
        Dim loop_y As Byte
        Dim Initialized As Boolean
        Dim loop_x As Integer
        Dim Good_to_go As Boolean = True

        ' With no single selected medication row, the colour stays white, M_Line keeps its old
        ' value and Good_to_go stays True.
        Med_Color = Color.White
        If DGV_Med.SelectedRows.Count = 1 Then
            If DGV_Med.SelectedRows(0).Index >= 0 Then
                Med_Color = DGV_Med.SelectedRows(0).Cells(0).Style.BackColor
                M_Line = Common.Read_M_Line(CStr(DGV_Med.SelectedRows(0).Cells(1).Value), False)
                Good_to_go = Send_Rack_NDC(M_Line.Rx_NDCNo)
            End If
        End If

        If Good_to_go Then


            ' The 32-label board uses 8 rows per column; the 28-label board uses 7.
            Dim Max_Cells As Integer = 8

            If Blinking = False Then
                ' Polling stops during the write because a tick that sees a port change calls
                ' Clear_Devices. It is turned back on after the write.
                Port_Timer.Enabled = False

                If Labels_28_Or_32 = "28" Then
                    Initialized = PTL28.Initialize_Device(PTL28.Device_No)
                    Max_Cells = 7
                Else
                    Initialized = PTL32.Initialize_Device(PTL32.Device_No)
                End If

                If Initialized Then
                    ' Re_Order_Matrix runs before New_Matrix is read below.
                    Re_Order_Matrix()


                    For loop_x = 0 To 47
                        loop_y = 0
                        For looper As Integer = 0 To Max_Cells - 1
                            ' Each lit row sets one bit. On the 32 board row n adds 2^n. On the 28
                            ' board row n adds 2^(n+1), so bit 0 stays clear. Example: rows 0 and
                            ' 2 lit give 1+4 = 5 on the 32 board and 2+8 = 10 on the 28 board. The
                            ' largest sums are 255 and 254, so the Byte cannot overflow.
                            If New_Matrix(looper, loop_x) = True Then
                                If Labels_28_Or_32 = "28" Then
                                    Select Case looper
                                        Case 0
                                            loop_y = loop_y + 2
                                        Case 1
                                            loop_y = loop_y + 4
                                        Case 2
                                            loop_y = loop_y + 8
                                        Case 3
                                            loop_y = loop_y + 16
                                        Case 4
                                            loop_y = loop_y + 32
                                        Case 5
                                            loop_y = loop_y + 64
                                        Case 6
                                            loop_y = loop_y + 128
                                    End Select
                                Else
                                    Select Case looper
                                        Case 0
                                            loop_y = loop_y + 1
                                        Case 1
                                            loop_y = loop_y + 2
                                        Case 2
                                            loop_y = loop_y + 4
                                        Case 3
                                            loop_y = loop_y + 8
                                        Case 4
                                            loop_y = loop_y + 16
                                        Case 5
                                            loop_y = loop_y + 32
                                        Case 6
                                            loop_y = loop_y + 64
                                        Case 7
                                            loop_y = loop_y + 128
                                    End Select
                                End If
                            End If
                        Next
                        If Labels_28_Or_32 = "28" Then
                            ' Columns 0 to 47 go to positions 1 to 48.
                            PTL28.Write_Byte_to_Device(loop_y, loop_x + 1, False)

                        Else
                            PTL32.Write_Byte_to_Device(loop_y, loop_x + 1, False)
                        End If

                    Next loop_x
                    If Labels_28_Or_32 = "28" Then
                        ' Position 49, just after the last column, gets the configured brightness.
                        PTL28.Write_Byte_to_Device(Config.Common.PTL_Brightness, 49, False)

                    Else
                        PTL32.Write_Byte_to_Device(Config.Common.PTL_Brightness, 49, False)

                    End If
                    ' The device is read once after all writes and then closed; it is opened again
                    ' by Initialize_Device on the next send.
                    If Labels_28_Or_32 = "28" Then
                        PTL28.Read_Device()
                        PTL28.Close_Device()
                    Else
                        PTL32.Read_Device()
                        PTL32.Close_Device()
                    End If
                End If

                ' Runs even if the device failed to initialise, so totals and the debug view still
                ' update.
                Set_Med_Tot_Qty()
                ' Photo buttons appear only when photos are enabled and the status abbreviation is
                ' "VFA".
                If Config.Common.PTL_Photo > 0 And Stats_Abbrev = "VFA" Then Set_Photo_Buttons(P_GUID, Pack_ID, Nothing)
                Me.QM_Debug.Visible = True
                ' The pump speed is set only if a pump is present, a medication row is selected
                ' and the switch is on. It uses the M_Line read above.
                If PTL_Pump.Device_No >= 0 And Me.DGV_Med.SelectedRows.Count > 0 And Pump_On_Off.Value = 1 Then
                    Set_Pump_Speed(M_Line.Rx_NDCNo)
                End If

                Port_Timer.Enabled = True
            Else
                Blink_Timer.Enabled = True
            End If
            Form1_Resize(Me, Nothing)
        End If

    End Sub
    ''' <summary>
    ''' Raised by the flashing worker when it stops. Clearing Blinking is what ends the wait loop in
    ''' Stop_Blinking.
    ''' </summary>
    Public Sub Stopped_Flash() Handles BGW.PTL_Stopped_Flashing
        Blinking = False
        Blink_Timer.Enabled = False
    End Sub
    ''' <summary>
    ''' Stops a running flash by disposing the worker, then checks every 100 ms until Stopped_Flash
    ''' clears Blinking. Blink_Timer is turned off in all cases.
    ''' </summary>
    Public Sub Stop_Blinking()


        If Blinking And BGW.Thread.IsBusy Then

            BGW.Dispose()
            Do
                Thread.Sleep(100)
            Loop While Blinking
        End If

        Blink_Timer.Enabled = False
    End Sub
    ''' <summary>
    ''' Only while Blinking is set: it updates totals and starts a fresh flash worker with the "CYAN
    ''' BLINK" pattern on the chosen board. Because BGW is assigned a new object, its Handles clause
    ''' moves Stopped_Flash over to that new worker.
    ''' </summary>
    Public Sub Stop_Device_Blinking(Labels_28_Or_32 As String)
        If Blinking Then
            Set_Med_Tot_Qty()
            BGW = New BG_Flash
            If Labels_28_Or_32 = "28" Then
                BGW.Flash_Them("CYAN BLINK", PTL28.Device_No, "28")

            Else
                BGW.Flash_Them("CYAN BLINK", PTL32.Device_No, "32")
            End If

        End If
    End Sub
    ''' <summary>
    ''' Clears the view, the medication selection and the result text before the 32-cell test dialog
    ''' opens.
    ''' </summary>
    Private Sub Test32DeviceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Test32CellsBoardToolStripMenuItem.Click
        Clear_Matrix_View("32")
        DGV_Med.ClearSelection()
        Result.Text = ""
        Tester_8.ShowDialog()
    End Sub
    ''' <summary>
    ''' The same for the 28-cell board.
    ''' </summary>
    Private Sub Test28DeviceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Test28CellsBoardToolStripMenuItem.Click
        Clear_Matrix_View("28")
        DGV_Med.ClearSelection()
        Result.Text = ""
        Tester_7.ShowDialog()
    End Sub
    ''' <summary>
    ''' Idles the devices before and after the rack dialog. The rack list and common config are
    ''' reloaded once it closes, so the form uses what is stored now.
    ''' </summary>
    Private Sub PillRackToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PillRackToolStripMenuItem.Click
        Clear_Devices()

        Pill_Rack.Pre_Select_Drawer = 0
        Pill_Rack.ShowDialog()
        Pill_Rack_Load()
        Common.Exec_Load_Common_Config(Config.Common, -1)
        Clear_Devices()
    End Sub
    ''' <summary>
    ''' Rebuilds NDC_Rack_List and NDC_PumpSpeed_List from LCL_CONFIG. Both lists are emptied first,
    ''' so calling it again replaces the lists instead of adding to them.
    ''' </summary>
    Public Sub Pill_Rack_Load()
        Dim cSQLConnector As New Common.SQL_Cls.SQLite_Connectors(1)
        Dim PTL_Rack_Table As PTL_Rack_Struc
        Dim PTL_PumpSpeed As PTL_PumpSpeed_Struc
        Dim NDC_Info As Common.Non_SQL.NDCData_Struc

        NDC_Rack_List.Clear()
        NDC_PumpSpeed_List.Clear()

        ' Finally disposes the connector even when a read throws. There is no Catch, so the
        ' exception still reaches the caller.
        Try
        If Common.OpenConnection2(cSQLConnector.Conn, Common.Config_DataBase, True, True) Then

            cSQLConnector.Cmd.CommandText = "SELECT VALUECHAR, VALUEINT FROM LCL_CONFIG WHERE ITEM = 'PTL_RACK_NDC'"
            cSQLConnector.Rdr = cSQLConnector.Cmd.ExecuteReader()
            While cSQLConnector.Rdr.Read() = True
                ' VALUEINT is the drawer number and VALUECHAR holds the drawer data.
                PTL_Rack_Table.Drawer_No = CInt(cSQLConnector.Rdr.Item(1))
                ' Pipe-separated data is read in order: NDC, vacuum, unit, barcode, batch, expiry
                ' in MM/yyyy, and bottle. A missing trailing field gets its default. Example:
                ' "X|3|T" gives vacuum 3, unit "T", an empty barcode and batch, and expiry
                ' 12/31/2099.
                If cSQLConnector.Rdr.Item(0).Contains("|") Then
                    Dim Answer() As String = cSQLConnector.Rdr.Item(0).Split("|")

                    PTL_Rack_Table.NDC = Answer(0)
                    PTL_Rack_Table.Vacuum_Strength = CInt(Answer(1))
                    If Answer.Length >= 3 Then
                        PTL_Rack_Table.Unit = CChar(Answer(2))
                    Else
                        PTL_Rack_Table.Unit = "F"c
                    End If
                    If Answer.Length >= 4 Then
                        PTL_Rack_Table.Barcode = Answer(3)
                    Else
                        PTL_Rack_Table.Barcode = ""
                    End If
                    If Answer.Length >= 5 Then
                        PTL_Rack_Table.Batch = Answer(4)
                        ' If the sixth field is missing or is not in MM/yyyy form, the Catch falls
                        ' back to 12/31/2099.
                        Try
                            PTL_Rack_Table.Expiry = DateTime.ParseExact(Answer(5), "MM/yyyy", Nothing)
                        Catch ex As Exception
                            PTL_Rack_Table.Expiry = #12/31/2099#
                        End Try
                    Else
                        PTL_Rack_Table.Batch = ""
                        PTL_Rack_Table.Expiry = #12/31/2099#
                    End If
                    If Answer.Length >= 7 Then
                        PTL_Rack_Table.Pill_Bottle = Answer(6)

                    Else
                        PTL_Rack_Table.Pill_Bottle = ""

                    End If
                Else
                    ' A value with no pipe is only the NDC; vacuum 5, unit "F" and empty extras
                    ' are used.
                    PTL_Rack_Table.NDC = CStr(cSQLConnector.Rdr.Item(0))
                    PTL_Rack_Table.Vacuum_Strength = 5
                    PTL_Rack_Table.Unit = "F"c
                    PTL_Rack_Table.Barcode = ""
                    PTL_Rack_Table.Batch = ""
                    PTL_Rack_Table.Expiry = #12/31/2099#
                    PTL_Rack_Table.Pill_Bottle = ""
                End If
                ' Every field of PTL_Rack_Table is set again on each row, so nothing carries over
                ' from the row before.
                NDC_Info = Common.Read_NDC(PTL_Rack_Table.NDC)
                If NDC_Info.Name.Trim.Length > 0 Then
                    PTL_Rack_Table.Name = NDC_Info.Name.Trim
                Else
                    PTL_Rack_Table.Name = ""
                End If

                NDC_Rack_List.Add(PTL_Rack_Table)
            End While
            cSQLConnector.Rdr.Close()


            ' Pump speed rows pair a vacuum strength from VALUEINT with the NDC in VALUECHAR.
            cSQLConnector.Cmd.CommandText = "SELECT VALUECHAR, VALUEINT FROM LCL_CONFIG WHERE ITEM = 'PTL_PUMPSPEED_NDC'"
            cSQLConnector.Rdr = cSQLConnector.Cmd.ExecuteReader()
            While cSQLConnector.Rdr.Read() = True
                PTL_PumpSpeed.Vacuum_Strength = CInt(cSQLConnector.Rdr.Item(1))
                PTL_PumpSpeed.NDC = CStr(cSQLConnector.Rdr.Item(0))
                NDC_PumpSpeed_List.Add(PTL_PumpSpeed)
            End While
            cSQLConnector.Rdr.Close()

            cSQLConnector.Conn.Close()
        End If
        Finally
            cSQLConnector.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Polls the serial ports and compares them, cut to four characters like Port_List, with the
    ''' last snapshot by position. A different count, or a different name at the same index, counts
    ''' as a change; the same ports in a new order also count.
    ''' </summary>
    Private Sub Port_Timer_Tick(sender As Object, e As EventArgs) Handles Port_Timer.Tick
        Dim Com_List() As String = IO.Ports.SerialPort.GetPortNames()

        For ucontrol = 0 To Com_List.Count - 1
            If Com_List(ucontrol).StartsWith("COM") And Com_List(ucontrol).Trim.Length > 4 Then
                Com_List(ucontrol) = Com_List(ucontrol).Substring(0, 4)
            End If
        Next ucontrol

        If Port_List.Count = Com_List.Count Then
            Dim Action_Needed As Boolean = False
            For ucontrol = 0 To Port_List.Count - 1
                If Port_List(ucontrol).Substring(0, 4) <> Com_List(ucontrol).Substring(0, 4) Then
                    Action_Needed = True
                End If
            Next
            ' On a change: reload config, show the detection notice, let it paint, save the new
            ' snapshot, wait five seconds, detect again, then idle every device.
            If Action_Needed Then
                Reload_Config_If_Needed()
                Port_Detect.Show()
                Common.DoEvents()
                Port_List = Com_List
                Thread.Sleep(5000)
                Set_PTL_Status()
                Clear_Devices()
                Port_Detect.Hide()
            End If
        Else
            Reload_Config_If_Needed()
            Port_Detect.Show()
            Common.DoEvents()
            Port_List = Com_List
            Thread.Sleep(5000)
            Set_PTL_Status()
            Clear_Devices()
            Port_Detect.Hide()
        End If

    End Sub
    ''' <summary>
    ''' Idles the devices, saves the sort settings and records stats if any medications were
    ''' flashed.
    ''' </summary>
    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Clear_Devices()
        Save_Sorts()
        If Meds_Flashed > 0 Then
            Update_Stats(Meds_Flashed)
        End If
        If PTL_Pump.Device_No >= 0 Then
            ' The handler is removed so setting the switch to 0 does not fire it. It is then
            ' called once directly, with Last_Pump_Value set to 1 first, so it sees a change from
            ' 1 to 0.
            RemoveHandler Pump_On_Off.ValueChanged, AddressOf Pump_On_Off_ValueChanged
            Last_Pump_Value = 1
            Pump_On_Off.Value = 0
            Pump_On_Off_ValueChanged(Me, Nothing)
        End If
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Stops Port_Timer because DoEvents could otherwise let a tick run in the middle of detection.
    ''' It shows the notice, waits one second, runs detection again and restarts polling.
    ''' </summary>
    Private Sub Refresh_Btn_Click(sender As Object, e As EventArgs) Handles Refresh_Btn.Click
        Port_Timer.Stop()
        Port_Detect.Show()
        Common.DoEvents()
        Thread.Sleep(1000)
        Set_PTL_Status()
        Port_Detect.Hide()
        Port_Timer.Start()
    End Sub
End Class
