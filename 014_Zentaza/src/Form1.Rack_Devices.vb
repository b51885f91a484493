' Detects and drives the pick-to-light hardware attached to the form: a drawer rack, two cell
' boards, a pump and, in one configuration, cameras. Set_PTL_Status enumerates devices, binds each
' reported type to one of the four WithEvents PTL_Class fields, and sets the matching status
' labels and menus. Later calls such as Send_Rack_NDC and Set_Pump_Speed rely on the Device_No
' values it leaves, where -1 means absent. Send_Rack_NDC looks up a drug code in NDC_Rack_List,
' lights one drawer or flashes two, and may require barcode confirmation before adding its
' findings to Result. The window's size and position are saved to and restored from the LCL_CONFIG
' table.
Imports Common.PTL_Class
Imports System.IO
Imports System.Drawing.Imaging
Imports AForge.Video
Imports AForge.Video.DirectShow
Imports System.Threading
Imports System.Data.SQLite

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Templates only: Set_PTL_Status gives each status label its own clone rather than the shared
    ''' instance.
    ''' </summary>
    Public Not_connected_Font, Connected_Font As Font
    ''' <summary>
    ''' Maps PTL position x to a source column with (x \ 3) + (x Mod 3) * 16, interleaving three
    ''' banks of 16. For example, x = 0, 1, 2, 3 give 0, 16, 32, 1, and x = 47 gives 47. Every value
    ''' from 0 to 47 appears exactly once, which Re_Order_Matrix relies on when inverting it.
    ''' </summary>
    Public Col_Order() As Integer = Enumerable.Range(0, 48).Select(Function(x) (x \ 3) + (x Mod 3) * 16).ToArray
    ''' <summary>
    ''' Colour put back on the selected med row's first cell when barcode validation fails in
    ''' Send_Rack_NDC.
    ''' </summary>
    Private Med_Color As Color

    ''' <summary>
    ''' Declared WithEvents so that PTL_Error_Handler can receive PTL_Device_Error. A Device_No of
    ''' -1 marks a device the last scan did not find.
    ''' </summary>
    Public WithEvents PTL32 As PTL_Class, PTL28 As PTL_Class, PTL_Rack As PTL_Class, PTL_Pump As PTL_Class


    ''' <summary>
    ''' Re-scans the connected hardware and rebuilds device assignments, status labels and menu
    ''' states. It is called again after a cancelled error dialog and after photo settings change.
    ''' </summary>
    Public Sub Set_PTL_Status()
        Port_Detect.Show()

        ' The port timer's handler is detached for the whole scan and reattached only at the end,
        ' so timer work cannot run while Device_No values are reset.
        RemoveHandler Port_Timer.Tick, AddressOf Port_Timer_Tick
        Status_Rack.ForeColor = Color.Red
        Status_Rack.Font = CType(Not_connected_Font.Clone(), Font)
        Status_Rack.BackColor = Color.DarkGray
        Rack_Active = False

        Status_32.ForeColor = Color.Red
        Status_32.Font = CType(Not_connected_Font.Clone(), Font)
        Status_32.BackColor = Color.DarkGray

        Status_28.ForeColor = Color.Red
        Status_28.Font = CType(Not_connected_Font.Clone(), Font)
        Status_28.BackColor = Color.DarkGray

        Status_Pump.ForeColor = Color.Red
        Status_Pump.Font = CType(Not_connected_Font.Clone(), Font)
        Status_Pump.BackColor = Color.DarkGray

        ' The camera status is shown only when photo capture is configured and Stats_Abbrev is
        ' "VFA"; otherwise the label is blanked and the calibration menu hidden.
        If Config.Common.PTL_Photo > 0 And Stats_Abbrev = "VFA" Then

            Status_Camera.Text = "Camera"
            Status_Camera.ForeColor = Color.Red
            Status_Camera.BackColor = Color.DarkGray
            Status_Camera.Font = CType(Not_connected_Font.Clone(), Font)
            CameraCalibrationToolStripMenuItem.Visible = True
        Else
            Status_Camera.Text = ""
            CameraCalibrationToolStripMenuItem.Visible = False
        End If

        ' All assignments are cleared first. A type not reported by the loop below stays at -1,
        ' and the menu checks further down treat it as absent.
        PTL32.Device_No = -1
        PTL28.Device_No = -1
        PTL_Rack.Device_No = -1
        PTL_Pump.Device_No = -1

        ' Detached so that resetting Pump_On_Off to 0 below does not fire
        ' Pump_On_Off_ValueChanged.
        RemoveHandler Pump_On_Off.ValueChanged, AddressOf Pump_On_Off_ValueChanged

        Dim New_PTL_Class As New PTL_Class(0)
        Dim Pump_Speed As Integer
        Dim Dev_Type As Char

        ' Despite its name, Pump_Speed holds the value from Get_Number_Of_Devices here; -1 falls
        ' back to 3.
        Pump_Speed = New_PTL_Class.Get_Number_Of_Devices
        If Pump_Speed = -1 Then
            Pump_Speed = 3
        End If

        ' The upper bound is inclusive, so the fallback of 3 probes the four indices 0 to 3. A
        ' fresh PTL_Class(0) tests each index, and if two indices report the same type, the later
        ' one overwrites the assignment.
        For i As Integer = 0 To Pump_Speed
            Dim PTL_Class_Then As New PTL_Class(0)

            ' "R" binds PTL_Rack, "B" binds PTL32, "C" binds PTL28 and "P" binds PTL_Pump; any
            ' other letter leaves the index unassigned.
            Dev_Type = PTL_Class_Then.Test_Device(i)

            If Dev_Type = "R" Then
                Status_Rack.ForeColor = Color.DarkGreen
                Status_Rack.BackColor = Color.Yellow
                Status_Rack.Font = CType(Connected_Font.Clone(), Font)
                PTL_Rack.Device_No = i
                PTL_Rack.Device_Cleared = True
                PTL_Rack.Board = i
                Rack_Active = True
            ElseIf Dev_Type = "B" Then
                Status_32.ForeColor = Color.DarkGreen
                Status_32.BackColor = Color.Yellow
                Status_32.Font = CType(Connected_Font.Clone(), Font)
                PTL32.Device_No = i
                PTL32.Board = i
                PTL32.Device_Cleared = True
            ElseIf Dev_Type = "C" Then
                Status_28.ForeColor = Color.DarkGreen
                Status_28.BackColor = Color.Yellow
                Status_28.Font = CType(Connected_Font.Clone(), Font)
                PTL28.Device_No = i
                PTL28.Board = i
                PTL28.Device_Cleared = True
            ElseIf Dev_Type = "P" Then
                Status_Pump.ForeColor = Color.DarkGreen
                Status_Pump.BackColor = Color.Yellow
                Status_Pump.Font = CType(Connected_Font.Clone(), Font)
                PTL_Pump.Device_No = i
                ' Only the pump gets these wait times (200 first, 5000 last), and unlike the
                ' others it gets no Board or Device_Cleared here.
                PTL_Pump.Device_Wait_Time_First = 200
                PTL_Pump.Device_Wait_Time_Last = 5000
            End If
        Next

        If PTL28.Device_No >= 0 Then
            PTL28.Device_Cleared = True
        End If

        If PTL32.Device_No >= 0 Then
            PTL32.Device_Cleared = True
        End If

        ' Pump Device_Cleared is forced to False whether or not a pump was found.
        PTL_Pump.Device_Cleared = False
        If PTL_Pump.Device_No >= 0 Then
            Pump_GroupBox.Visible = True
            ' Value is reset while the handler is detached, and DoEvents processes pending UI
            ' messages before the handler is attached again.
            Pump_On_Off.Value = 0
            Application.DoEvents()
            AddHandler Pump_On_Off.ValueChanged, AddressOf Pump_On_Off_ValueChanged
        Else
            Pump_GroupBox.Visible = False
            Pump_On_Off.Value = 0
            Application.DoEvents()
        End If

        If Config.Common.PTL_Photo > 0 And Stats_Abbrev = "VFA" Then
            ' The label turns green only when Capture_Camera_List_Changes returns True and at
            ' least one camera is listed. If it returns False, the label and menu keep the state
            ' set above.
            If Capture_Camera_List_Changes(Config.Common.Camera_Resolution) = True Then
                If Camera_List.Count > 0 Then
                    Status_Camera.ForeColor = Color.DarkGreen
                    Status_Camera.BackColor = Color.Yellow
                    Status_Camera.Font = CType(Connected_Font.Clone(), Font)
                    CameraCalibrationToolStripMenuItem.Enabled = True
                Else
                    CameraCalibrationToolStripMenuItem.Enabled = False
                End If
            End If
        End If

        ' Each test menu is enabled exactly when its device was found.
        If PTL28.Device_No = -1 Then
            Test28CellsBoardToolStripMenuItem.Enabled = False
        Else
            Test28CellsBoardToolStripMenuItem.Enabled = True
        End If

        If PTL32.Device_No = -1 Then
            Test32CellsBoardToolStripMenuItem.Enabled = False
        Else
            Test32CellsBoardToolStripMenuItem.Enabled = True
        End If

        If PTL_Rack.Device_No = -1 Then
            TestPillRackToolStripMenuItem.Enabled = False
        Else
            TestPillRackToolStripMenuItem.Enabled = True
        End If

        Dim Temp_Point As Point
        Temp_Point = Refresh_Btn.Location
        ' Keeps the refresh button at the right: form width minus status strip width minus button
        ' width minus a 30-pixel margin. For example, 1000 - 300 - 75 - 30 = 595.
        Temp_Point.X = Me.Width - StatusStrip1.Width - Refresh_Btn.Width - 30
        Refresh_Btn.Location = Temp_Point

        AddHandler Port_Timer.Tick, AddressOf Port_Timer_Tick

        Port_Detect.Hide()

        ' Relayout runs last, after all labels and visibility have changed.
        Form1_Resize(Me, Nothing)

    End Sub


    ''' <summary>
    ''' Reports errors from the rack and both boards; PTL_Pump is not in the Handles list, so pump
    ''' errors do not reach this method.
    ''' </summary>
    Public Sub PTL_Error_Handler(Err_Msg As String, Device_Index As Integer, State_Error As Integer) Handles PTL32.PTL_Device_Error, PTL28.PTL_Device_Error, PTL_Rack.PTL_Device_Error

        PTL_Error.Error_Msg.Text = Err_Msg
        PTL_Error.Error_Msg.ForeColor = Color.Red
        PTL_Error.Device_Index.Text = Device_Index.ToString

        ' Maps State_Error to its PTL_Error_Code name; an unlisted number shows as "UNKNOWN ERROR
        ' : " plus the value, e.g. "UNKNOWN ERROR : 42".
        Select Case State_Error
            Case PTL_Error_Code.INVALID_HANDLE
                PTL_Error.Status_Error.Text = "INVALID_HANDLE"
            Case PTL_Error_Code.DEVICE_NOT_FOUND
                PTL_Error.Status_Error.Text = "DEVICE_NOT_FOUND"
            Case PTL_Error_Code.DEVICE_NOT_OPENED
                PTL_Error.Status_Error.Text = "DEVICE_NOT_OPENED"
            Case PTL_Error_Code.IO_ERROR
                PTL_Error.Status_Error.Text = "IO_ERROR"
            Case PTL_Error_Code.INSUFFICIENT_RESOURCES
                PTL_Error.Status_Error.Text = "INSUFFICIENT_RESOURCES"
            Case PTL_Error_Code.INVALID_PARAMETER
                PTL_Error.Status_Error.Text = "INVALID_PARAMETER"
            Case PTL_Error_Code.INVALID_BAUD_RATE
                PTL_Error.Status_Error.Text = "INVALID_BAUD_RATE"
            Case PTL_Error_Code.DEVICE_NOT_OPENED_FOR_ERASE
                PTL_Error.Status_Error.Text = "DEVICE_NOT_OPENED_FOR_ERASE"
            Case PTL_Error_Code.DEVICE_NOT_OPENED_FOR_WRITE
                PTL_Error.Status_Error.Text = "DEVICE_NOT_OPENED_FOR_WRITE"
            Case PTL_Error_Code.FAILED_TO_WRITE_DEVICE
                PTL_Error.Status_Error.Text = "FAILED_TO_WRITE_DEVICE"
            Case PTL_Error_Code.EEPROM_READ_FAILED
                PTL_Error.Status_Error.Text = "EEPROM_READ_FAILED"
            Case PTL_Error_Code.EEPROM_WRITE_FAILED
                PTL_Error.Status_Error.Text = "EEPROM_WRITE_FAILED"
            Case PTL_Error_Code.EEPROM_ERASE_FAILED
                PTL_Error.Status_Error.Text = "EEPROM_ERASE_FAILED"
            Case PTL_Error_Code.EEPROM_NOT_PRESENT
                PTL_Error.Status_Error.Text = "EEPROM_NOT_PRESENT"
            Case PTL_Error_Code.EEPROM_NOT_PROGRAMMED
                PTL_Error.Status_Error.Text = "EEPROM_NOT_PROGRAMMED"
            Case PTL_Error_Code.INVALID_ARGS
                PTL_Error.Status_Error.Text = "INVALID_ARGS"
            Case PTL_Error_Code.OTHER_ERROR
                PTL_Error.Status_Error.Text = "OTHER_ERROR"
            Case Else
                PTL_Error.Status_Error.Text = "UNKNOWN ERROR : " & State_Error.ToString

        End Select

        ' The dialog opens only when not already visible, so a further error while it is open just
        ' rewrites its labels. Cancel triggers a full rescan followed by Clear_Devices.
        If PTL_Error.Visible = False Then
            If PTL_Error.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                Set_PTL_Status()
                Clear_Devices()
            End If
        End If

    End Sub


    ''' <summary>
    ''' Copies PTL_Matrix into New_Matrix, moving source column FromBoard to the position x where
    ''' Col_Order(x) = FromBoard, with all 8 rows moving together. For example, column 16 lands at
    ''' position 1 and column 1 at position 3.
    ''' </summary>
    Public Sub Re_Order_Matrix()
        'This subroutune converts the New_Matrix to Pick To Light Matrix - it basically switches Col ranges

        Dim ToBoard As Integer

        For FromBoard As Integer = 0 To 47
            For Cols As Integer = 0 To 7
                ' Linear search for the inverse of Col_Order; because it is a permutation of 0 to
                ' 47, exactly one x matches.
                For x As Integer = 0 To Col_Order.Length - 1
                    If Col_Order(x) = FromBoard Then
                        ToBoard = x
                    End If
                Next
                New_Matrix(Cols, ToBoard) = PTL_Matrix(Cols, FromBoard)
            Next
        Next

    End Sub


    ''' <summary>
    ''' Returns False only when barcode validation fails. It returns True in every other case,
    ''' including no match, more than two drawers and an NDC already shown in Result.
    ''' </summary>
    Public Function Send_Rack_NDC(NDC_No As String) As Boolean

        Dim Drawer_Found As Boolean = False
        Dim Drawer_List As New List(Of Byte)
        Dim Result_Msg As String = ""
        Dim Result_Msg_Half As String = ""
        Dim Result_Msg_Not As String = ""
        Dim Barcode_List As New List(Of String)

        ' Codes shorter than 9 characters skip the lookup and end in the "Med with No NDC" branch.
        If NDC_No.Trim.Length >= 9 Then 'Check for NDC in config File

            For We As Integer = 0 To NDC_Rack_List.Count - 1
                ' At level 9 the first nine characters of NDC_No are compared; at level 11 the
                ' whole trimmed code is compared. Any other level matches nothing.
                If (NDC_Rack_List(We).NDC = NDC_No.Substring(0, 9).Trim And Config.Common.PTL_NDC_Level = 9) Or (NDC_Rack_List(We).NDC = NDC_No.Trim And Config.Common.PTL_NDC_Level = 11) Then
                    Dim Found_Qty_Full As Boolean = False, Found_Qty_Half As Boolean = False
                    Dim B, TT As Integer

                    ' Scans Pill_Days over 5 by 100 entries: Full is set by any value of 1 or
                    ' more, and Half by any value whose text contains ".5". For example, 1.5 sets
                    ' both flags and 0.5 sets only Half. The scan gives the same result for every
                    ' matched entry.
                    For B = 0 To 99
                        For TT = 0 To 4 Step 1
                            If Pill_Days(TT, B) >= 1 Then
                                Found_Qty_Full = True
                            End If
                            If Pill_Days(TT, B).ToString.Contains(".5") Then
                                Found_Qty_Half = True
                            End If
                        Next
                    Next

                    ' A full-unit drawer is used only if some full quantity exists. Result_Msg
                    ' gains one line per drawer.
                    If NDC_Rack_List(We).Unit = "F" And Found_Qty_Full = True Then
                        Drawer_List.Add(CByte(NDC_Rack_List(We).Drawer_No))
                        Result_Msg = Result_Msg & "NDC : " & NDC_No & " Found in Drawer #" & Drawer_List(Drawer_List.Count - 1).ToString & vbCrLf
                        ' If Result already shows this text, the NDC was handled earlier, and the
                        ' method returns True at once without touching the hardware.
                        If Result.Text.Contains(Result_Msg) Then
                            Return True
                        Else
                            Drawer_Found = True
                        End If
                        If NDC_Rack_List(We).Barcode.Trim.Length > 0 Then
                            Barcode_List.Add(NDC_Rack_List(We).Barcode)
                        End If
                    End If
                    ' A half-unit drawer's barcode is recorded only if no drawer was found before
                    ' it, so an earlier full drawer's barcode comes first.
                    If NDC_Rack_List(We).Unit = "H" And Found_Qty_Half = True Then
                        Drawer_List.Add(CByte(NDC_Rack_List(We).Drawer_No))
                        Result_Msg_Half = Result_Msg_Half & "NDC : " & NDC_No & " Qty Half Found in Drawer #" & Drawer_List(Drawer_List.Count - 1).ToString
                        If Result.Text.Contains(Result_Msg_Half) Then
                            Return True
                        Else
                            If Drawer_Found = False Then
                                If NDC_Rack_List(We).Barcode.Trim.Length > 0 Then
                                    Barcode_List.Add(NDC_Rack_List(We).Barcode)
                                End If
                            End If
                            Drawer_Found = True
                        End If
                    End If
                    ' Unit and quantity disagree; only the last mismatching entry's message is
                    ' kept, and it is used only when no drawer was chosen.
                    If (NDC_Rack_List(We).Unit = "F" And Found_Qty_Half = True) Or (NDC_Rack_List(We).Unit = "H" And Found_Qty_Full = True) Then
                        Result_Msg_Not = "NDC : " & NDC_No & " Found in Drawer #" & NDC_Rack_List(We).Drawer_No.ToString & " ...but not compatible for Half vs Full pills"
                    End If
                End If
            Next

        End If

        ' A flash still running from a previous call is disposed before the rack is driven again.
        If BG_Rack.Thread.IsBusy = True Then
            BG_Rack.Dispose()
        End If

        ' One drawer: the rack is opened, one byte is written to light that drawer, and the rack
        ' is closed. If initialisation fails, lighting is skipped but barcode checking still runs.
        If Drawer_List.Count = 1 Then
            If PTL_Rack.Initialize_Device(PTL_Rack.Device_No) = True Then
                Call PTL_Rack.Write_Byte_to_Device(Drawer_List(0), 1, False)
                Call PTL_Rack.Close_Device()
            End If
            Dim Barcode_OK As Boolean = True
            ' Validation runs only with one or two barcodes. Both boards are cleared first, and
            ' the lookup fields are reset so a barcode from an earlier call cannot remain.
            If Barcode_List.Count <= 2 And Barcode_List.Count > 0 Then
                If PTL28.Device_No >= 0 Then
                    PTL28.Clear_PTL_Device()
                End If
                If PTL32.Device_No >= 0 Then
                    PTL32.Clear_PTL_Device()
                End If
                Barcode_Validation.Lookup_Barcode1 = ""
                Barcode_Validation.Lookup_Barcode2 = ""
                If Barcode_List.Count >= 1 Then
                    Barcode_Validation.Lookup_Barcode1 = Barcode_List(0).Trim
                End If
                If Barcode_List.Count >= 2 Then
                    Barcode_Validation.Lookup_Barcode2 = Barcode_List(1).Trim
                End If
                If Barcode_Validation.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                    Barcode_OK = False
                End If
            End If
            ' Messages are appended only after validation passes. A failure wipes Result, clears
            ' the devices, restores the med cell colour and returns False.
            If Barcode_OK = True Then
                If Not Result.Text.Contains(Result_Msg) Then
                    Result.Text &= vbCrLf & Result_Msg
                End If
                If Not Result.Text.Contains(Result_Msg_Half) And Result_Msg_Half.Trim.Length > 0 Then
                    Result.Text &= vbCrLf & Result_Msg_Half
                End If
            Else
                Result.Text = ""
                Call Clear_Devices()
                SendKeys.Flush()
                If DGV_Med.SelectedRows.Count = 1 Then
                    DGV_Med.SelectedRows(0).Cells(0).Style.BackColor = Med_Color
                End If
                MsgBox("Invalid Barcode Scanning for Drawer / NDC !" & vbCrLf & "Please make sure you use the correct Med / Drawer!", vbCritical)
                Return False
            End If
        ElseIf Drawer_List.Count = 2 Then
            Dim Barcode_Cont As Boolean = True

            BG_Rack = New Rack_Flash
            BG_Rack.Lights_To_Flash.Clear()
            BG_Rack.PTL_Rack.Device_No = PTL_Rack.Device_No
            BG_Rack.PTL_Rack.Clear_PTL_Rack_Device()
            For x As Integer = 0 To Drawer_List.Count - 1
                BG_Rack.Lights_To_Flash.Add(Drawer_List(x))
            Next
            BG_Rack.Flash_Them(PTL_Rack.Device_No)
            ' With no collected barcode, the else branch only shows a warning; Barcode_Cont stays
            ' True and the results are still appended.
            If Barcode_List.Count <= 2 And Barcode_List.Count > 0 Then
                If PTL28.Device_No >= 0 Then
                    PTL28.Clear_PTL_Device()
                End If
                If PTL32.Device_No >= 0 Then
                    PTL32.Clear_PTL_Device()
                End If
                Barcode_Validation.Lookup_Barcode1 = ""
                Barcode_Validation.Lookup_Barcode2 = ""
                If Barcode_List.Count >= 1 Then
                    Barcode_Validation.Lookup_Barcode1 = Barcode_List(0).Trim
                End If
                If Barcode_List.Count >= 2 Then
                    Barcode_Validation.Lookup_Barcode2 = Barcode_List(1).Trim
                End If
                If Barcode_Validation.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                    Barcode_Cont = False
                End If
            Else
                MsgBox("More than 2 Drawers found for this NDC.  Barcode validation is not possible")
            End If
            If Barcode_Cont = True Then
                If Not Result.Text.Contains(Result_Msg) Then
                    Result.Text &= vbCrLf & Result_Msg
                End If
                If Result.Text.Contains(Result_Msg_Half) = False And Result_Msg_Half.Trim.Length > 0 Then
                    Result.Text &= vbCrLf & Result_Msg_Half
                End If
            Else
                Result.Text = ""
                Call Clear_Devices()
                SendKeys.Flush()
                If DGV_Med.SelectedRows.Count = 1 Then
                    DGV_Med.SelectedRows(0).Cells(0).Style.BackColor = Med_Color
                End If
                MsgBox("Invalid Barcode Scanning for Drawer / NDC !" & vbCrLf & "Please make sure you use the correct Med / Drawer!", vbCritical)
                Return False
            End If
        ElseIf Drawer_List.Count > 2 Then
            PTL_Rack.Clear_PTL_Rack_Device()
            If Not Result.Text.Contains(Result_Msg) Then
                Result.Text &= vbCrLf & Result_Msg
            End If
            If Result.Text.Contains(Result_Msg_Half) = False And Result_Msg_Half.Trim.Length > 0 Then
                Result.Text &= vbCrLf & Result_Msg_Half
            End If
            MsgBox("More than 2 Drawers found for this NDC.  Barcode validation is not possible")
        Else
            PTL_Rack.Clear_PTL_Rack_Device()
            If NDC_No.Trim.Length >= 9 Then
                If Not Result.Text.Contains("NDC : " & NDC_No & " - Not found in any Drawer") And Result_Msg_Not.Trim.Length = 0 Then
                    Result.Text &= vbCrLf & "NDC : " & NDC_No & " - Not found in any Drawer"
                ElseIf Result_Msg_Not.Trim.Length > 0 And Not Result.Text.Contains(Result_Msg_Not) Then
                    Result.Text &= vbCrLf & Result_Msg_Not
                End If
            Else
                If Not Result.Text.Contains("Med with No NDC.  Pill Rack not used") Then
                    Result.Text &= vbCrLf & "Med with No NDC.  Pill Rack not used"
                End If
            End If
        End If

        Drawer_List.Clear()
        SendKeys.Flush()

        Return True

    End Function


    ''' <summary>
    ''' Looks first in NDC_Rack_List using the same level rule as Send_Rack_NDC, then in
    ''' NDC_PumpSpeed_List by the first nine characters only; the first match wins. With no match or
    ''' a code shorter than 9 characters, the speed defaults to 5. CByte throws OverflowException
    ''' for a strength outside 0 to 255.
    ''' </summary>
    Public Sub Set_Pump_Speed(NDC_No As String)
        Dim Got_Speed As Boolean = False
        Dim Vacuum_Speed As Byte

        If NDC_No.Trim.Length >= 9 Then

            For y As Integer = 0 To NDC_Rack_List.Count - 1
                If (NDC_Rack_List(y).NDC = NDC_No.Substring(0, 9).Trim And Config.Common.PTL_NDC_Level = 9) Or (NDC_Rack_List(y).NDC = NDC_No.Trim And Config.Common.PTL_NDC_Level = 11) Then
                    Vacuum_Speed = CByte(NDC_Rack_List(y).Vacuum_Strength)
                    Got_Speed = True
                    Exit For
                End If
            Next

            If Got_Speed = False Then
                For y As Integer = 0 To NDC_PumpSpeed_List.Count - 1
                    If NDC_PumpSpeed_List(y).NDC = NDC_No.Substring(0, 9).Trim Then
                        Vacuum_Speed = CByte(NDC_PumpSpeed_List(y).Vacuum_Strength)
                        Got_Speed = True
                        Exit For
                    End If
                Next
            End If

        End If

        If Got_Speed = True Then
            Fan_Speed.Value = CInt(Vacuum_Speed)
        Else
            Fan_Speed.Value = 5
        End If

    End Sub


    ''' <summary>
    ''' Stores the window as "W|H|X|Y" under PTL_SIZE, e.g. "1200|900|100|50", and then closes the
    ''' form. If the connection fails, nothing is saved but the form still closes.
    ''' </summary>
    Private Sub Save_ScreenSize()

        Dim Cmd_Local As New Common.SQL_Cls.SQLite_Connectors(1)

        If Common.OpenConnection2(Cmd_Local.Conn, Common.Config_DataBase, True, True) Then
            Cmd_Local.Trx = Cmd_Local.Conn.BeginTransaction

            'Remove Old Size Record
            Cmd_Local.Cmd.CommandText = "DELETE FROM LCL_CONFIG WHERE ITEM = 'PTL_SIZE'"
            Cmd_Local.Cmd.ExecuteNonQuery()

            'Write New Size Record
            Cmd_Local.Cmd.CommandText = "INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP) VALUES ('PTL_SIZE','" & _
                Me.Size.Width.ToString & "|" & Me.Size.Height.ToString & "|" & Me.Location.X.ToString & "|" & Me.Location.Y.ToString & "',0,'Y')"
            Cmd_Local.Cmd.ExecuteNonQuery()
            ' The DELETE and the INSERT commit together, so a failed INSERT keeps the old size.
            Cmd_Local.Trx.Commit()

            Cmd_Local.Conn.Close()
        End If

        Cmd_Local.Dispose()

        Me.Close()

    End Sub


    ''' <summary>
    ''' Restores the size and position written by Save_ScreenSize. Width and height are capped at
    ''' the primary screen's bounds, so a stored width of 2500 on a 1920-pixel screen becomes 1920.
    ''' </summary>
    Private Sub Load_ScreenSize()
        Dim Cmd_Local As New Common.SQL_Cls.SQLite_Connectors(1)

        If Common.OpenConnection2(Cmd_Local.Conn, Common.Config_DataBase, True, True) Then

            Cmd_Local.Cmd.CommandText = "SELECT VALUECHAR FROM LCL_CONFIG WHERE ITEM = 'PTL_SIZE'"
            Cmd_Local.Rdr = Cmd_Local.Cmd.ExecuteReader

            If Cmd_Local.Rdr.Read Then
                Dim Temp_String() As String = Split(CStr(Cmd_Local.Rdr(0)), "|")
                Dim Temp_Size As Size
                Dim Temp_Point As Point
                ' A record that does not split into exactly four parts is ignored.
                If Temp_String.Length = 4 Then
                    ' A non-numeric part makes CInt throw; the exception is swallowed, so nothing
                    ' after the failing conversion is applied and the size stays unchanged.
                    Try
                        If CInt(Temp_String(0)) <= Screen.PrimaryScreen.Bounds.Width Then
                            Temp_Size.Width = CInt(Temp_String(0))
                        Else
                            Temp_Size.Width = Screen.PrimaryScreen.Bounds.Width
                        End If

                        If CInt(Temp_String(1)) <= Screen.PrimaryScreen.Bounds.Height Then
                            Temp_Size.Height = CInt(Temp_String(1))
                        Else
                            Temp_Size.Height = Screen.PrimaryScreen.Bounds.Height
                        End If

                        ' The location is applied only if both coordinates are above 0 and the
                        ' window fits strictly inside the screen; otherwise the current location
                        ' is kept. For example, on 1920 by 1080, X = 100 with width 1200 gives
                        ' 1300 < 1920, and Y = 50 with height 900 gives 950 < 1080, so it is
                        ' applied.
                        If CInt(Temp_String(2)) > 0 And CInt(Temp_String(2)) + Temp_Size.Width < Screen.PrimaryScreen.Bounds.Width And CInt(Temp_String(3)) > 0 And CInt(Temp_String(3)) + Temp_Size.Height < Screen.PrimaryScreen.Bounds.Height Then
                            Temp_Point.X = CInt(Temp_String(2))
                            Temp_Point.Y = CInt(Temp_String(3))
                            Me.Location = Temp_Point
                        End If

                        Me.Size = Temp_Size

                    Catch ex As Exception

                    End Try
                End If
            End If
            Cmd_Local.Rdr.Close()
            Cmd_Local.Conn.Close()
        End If

        Cmd_Local.Dispose()
        ' The resize handler runs even when no record was found, so the layout matches the current
        ' size.
        Call Form1_Resize(Me, Nothing)

    End Sub


    Private Sub Close_Btn_Click(sender As Object, e As EventArgs) Handles Close_Btn.Click
        ' Size and position are saved before the form closes.
        Call Save_ScreenSize()
        Me.Close()
    End Sub


    Private Sub AdjustBrightnessToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AdjustBrightnessToolStripMenuItem.Click
        Dim New_Dialog As Windows.Forms.DialogResult

        New_Dialog = Brightness.ShowDialog
        ' Configuration is reloaded and devices are cleared whenever the dialog returns anything
        ' but None, so a new brightness reaches the hardware.
        If New_Dialog <> Windows.Forms.DialogResult.None Then
            Call Reload_Config()
            Call Clear_Devices()
        End If

    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Show_Pump_Status_Btn.Click
        Pump_Status_Dlg.ShowDialog()
    End Sub


    Private Sub ReportingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReportingToolStripMenuItem.Click
        Reports_PTL.ShowDialog()
    End Sub

    Private Sub CameraCalibrationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CameraCalibrationToolStripMenuItem.Click
        Call Calibrate_Dialog.ShowDialog()
    End Sub

    Private Sub PhotoSearchToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PhotoSearchToolStripMenuItem.Click
        Call Photo_Search.ShowDialog()
    End Sub

    Private Sub PhotoRetentionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PhotoRetentionToolStripMenuItem.Click
        ' After photo settings change, the photo and camera menus are toggled. Set_PTL_Status then
        ' rescans the devices and re-evaluates the camera label, and the refresh click handler
        ' runs.
        Photo_Config.ShowDialog()
        Reload_Config()
        If Config.Common.PTL_Photo > 0 And Stats_Abbrev = "VFA" Then
            PhotoSearchToolStripMenuItem.Visible = True
            CameraCalibrationToolStripMenuItem.Visible = True
            If Camera_List.Count > 0 Then
                CameraCalibrationToolStripMenuItem.Enabled = True
            Else
                CameraCalibrationToolStripMenuItem.Enabled = False
            End If
        Else
            PhotoSearchToolStripMenuItem.Visible = False
            CameraCalibrationToolStripMenuItem.Visible = False
        End If
        Call Set_PTL_Status()
        Call Refresh_Btn_Click(Me, Nothing)
    End Sub

    ''' <summary>
    ''' Cell 1 text is split on "||", and its first part is read as the chart name by Read_M_Line.
    ''' Each rack entry matching the NDC opens Pill_Rack preselected on Drawer_No - 1, so drawer 5
    ''' opens at index 4. The rack is reloaded after each dialog. At level 11, the untrimmed
    ''' Rx_NDCNo is compared here.
    ''' </summary>
    Private Sub DGV_Med_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_Med.CellDoubleClick

        Dim Drawer_List As New List(Of Byte)

        If DGV_Med.SelectedRows.Count = 1 Then
            Dim Chart_Name() As String = Split(CStr(DGV_Med.SelectedRows(0).Cells(1).Value), "||")
            Dim Case_Line As Common.Non_SQL.M_Line_Struc = Common.Read_M_Line(Chart_Name(0), False)

            If Case_Line.Rx_NDCNo.Trim.Length >= 9 Then 'Check for NDC in config File

                For We As Integer = 0 To NDC_Rack_List.Count - 1
                    If (NDC_Rack_List(We).NDC = Case_Line.Rx_NDCNo.Substring(0, 9).Trim And Config.Common.PTL_NDC_Level = 9) Or (NDC_Rack_List(We).NDC = Case_Line.Rx_NDCNo And Config.Common.PTL_NDC_Level = 11) Then
                        Pill_Rack.Pre_Select_Drawer = NDC_Rack_List(We).Drawer_No - 1
                        Pill_Rack.ShowDialog()
                        Call Pill_Rack_Load()
                    End If
                Next
            End If
        End If

    End Sub

End Class
