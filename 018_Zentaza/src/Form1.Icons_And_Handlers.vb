' Partial Form1 code that picks the filler-board icon for each medication, tracks whether the
' configured camera is connected, and handles menu, close and grid-header events. A recurring
' Port_Timer tick rescans the camera list and calls Set_PTL_Status only when the connection state
' appears to change, or on the first tick. Set_PTL_Status keeps PhotoCapture, the Status_Camera
' colours and the photo controls in line with that state. Status_Camera.ForeColor doubles as a
' record of the last state applied, and Port_Timer_Tick_count marks the first tick, when one-time
' messages are allowed.
Imports System.Windows.Forms
Imports AForge.Video.DirectShow
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the image for one cell, chosen by the colour code Col and by
    ''' Config.Common.Visual_Filler_Color_Use. In "QC" mode only the quantity argument for Col's own
    ''' colour is read. Otherwise the colour arguments are ignored, and Qty is read only when the
    ''' setting is none of "QC", "C" or "N".
    ''' </summary>
    Public Function Select_Icon(ByVal Col As String, ByVal Color_Red As Single, ByVal Color_Green As Single,
               ByVal Color_Blue As Single, ByVal color_yellow As Single,
               ByVal Color_Magenta As Single, ByVal Color_Khaki As Single, ByVal Color_Pink As Single,
               ByVal Color_White As Single, ByVal Qty As Single) As System.Drawing.Image

        ' Col "F" wins before the mode is checked, so it gets Black_X2 in every mode.
        If Col = "F" Then Return My.Resources.Black_X2

        ' Each colour branch maps the quantities 1, 2, 3, 4, 0.25, 0.5 and 1.5 to their own images
        ' and anything else to the plain image. For example, Col "R" with Color_Red = 0.5 gives
        ' Red_CMHalf, while Color_Red = 2.5 gives Red_CM. The fractions 0.25, 0.5 and 1.5 are
        ' exact in binary floating point, so the Single equality tests can match them.
        If Config.Common.Visual_Filler_Color_Use = "QC" Then
            ' A Col value not listed here matches no Case, falls out of the Select and reaches
            ' Return Nothing at the end.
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
                        Return My.Resources.Blue_CM
                    End If

                Case "K"
                    If Color_Khaki = 1 Then
                        Return My.Resources.Khaki1
                    ElseIf Color_Khaki = 2 Then
                        Return My.Resources.Khaki2
                    ElseIf Color_Khaki = 3 Then
                        Return My.Resources.Khaki3
                    ElseIf Color_Khaki = 4 Then
                        Return My.Resources.Khaki4
                    ElseIf Color_Khaki = 0.25 Then
                        Return My.Resources.KhakiQuarter
                    ElseIf Color_Khaki = 0.5 Then
                        Return My.Resources.KhakiHalf
                    ElseIf Color_Khaki = 1.5 Then
                        Return My.Resources.Khaki1Half
                    Else
                        Return My.Resources.Khaki_CM
                    End If

                Case "P"
                    If Color_Pink = 1 Then
                        Return My.Resources.pink_CM1
                    ElseIf Color_Pink = 2 Then
                        Return My.Resources.pink_CM2
                    ElseIf Color_Pink = 3 Then
                        Return My.Resources.pink_CM3
                    ElseIf Color_Pink = 4 Then
                        Return My.Resources.pink_CM4
                    ElseIf Color_Pink = 0.25 Then
                        Return My.Resources.pink_CMQuarter
                    ElseIf Color_Pink = 0.5 Then
                        Return My.Resources.pink_CMHalf
                    ElseIf Color_Pink = 1.5 Then
                        Return My.Resources.pink_CM1Half
                    Else
                        Return My.Resources.pink_CM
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
        ElseIf Config.Common.Visual_Filler_Color_Use = "C" Then
            ' In "C" mode only the colour matters, so each code gets its plain image whatever the
            ' quantities are; unknown codes again fall through to Nothing.
            Select Case Col
                Case "B"
                    Return My.Resources.Blue_CM
                Case "K"
                    Return My.Resources.Khaki_CM
                Case "P"
                    Return My.Resources.pink_CM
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

        ElseIf Config.Common.Visual_Filler_Color_Use = "N" Then
            ' In "N" mode every colour shows the same plain white image.
            Return My.Resources.White_CM
        Else
            ' Any other setting, including an empty one, shows white images sized by Qty with the
            ' same quantity steps as above, e.g. Qty = 1.5 gives White_1HAlf.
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
        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' Refreshes the totals with Set_Med_Tot_Qty before calling Set_Photo_Buttons with the patient
    ''' GUID and pack id, passing Nothing as the third argument.
    ''' </summary>
    Public Sub Send_Matrix_To_Device(ByVal Nb_Days As String, ByVal P_Guid As String, ByVal Pack_Id As String)
        Set_Med_Tot_Qty()
        Set_Photo_Buttons(P_Guid, Pack_Id, Nothing)
    End Sub
    Public Sub Stopped_Flash()

    End Sub
    Public Sub Stop_Blinking()

    End Sub
    Public Sub Stop_Device_Blinking(ByVal Labels_28_Or_32 As String)
    End Sub
    ''' <summary>
    ''' Applies a camera connection state to the form. It is called from Port_Timer_Tick when a
    ''' change is detected, or on the first tick.
    ''' </summary>
    Public Sub Set_PTL_Status(Camera_Connected As Boolean, Camera_Count As Integer)

        ' Port_Timer_Tick is detached while this runs, so ticks that arrive while a modal MsgBox
        ' is open don't call back into it. It is reattached at the end.
        RemoveHandler Port_Timer.Tick, AddressOf Port_Timer_Tick

        If Config.Common.PTL_Photo > 0 Then

            ' With no camera GUID configured, only the message is shown; the status label and
            ' controls are left unchanged.
            If Config.Common.Camera_GUID.Trim.Length = 0 Then
                MsgBox("Camera calibration Required" & vbCrLf &
                       "Please in Config to choose and Calibrate the Camera", MsgBoxStyle.Critical)
            ElseIf Not Camera_Connected Then
                ' The message appears only on the first tick, so an unplugged camera doesn't raise
                ' a new box on every later state change.
                If Config.Common.Camera_GUID.Trim.Length > 0 And Port_Timer_Tick_count = 1 Then MsgBox("Camera configured to use with Visual Fill Board not connected" & vbCrLf &
                       "Please connect the Camera or go in Calibration to choose a different Camera", MsgBoxStyle.Critical)
                Stop_Camera()
                ' Clearing PhotoCapture makes the connected branch below build a new
                ' VideoCaptureDevice when the camera returns.
                PhotoCapture = Nothing
                Status_Camera.ForeColor = Color.Red
                Status_Camera.BackColor = Color.DarkGray
                Status_Camera.Font = Not_connected_Font.Clone
                CameraCalibrationToolStripMenuItem.Visible = True
                Take_Photo_Btn.Enabled = False
                DGV_Med.RowTemplate.Height = 30
            ElseIf Camera_Connected Then
                Status_Camera.ForeColor = Color.DarkGreen
                Status_Camera.BackColor = Color.Yellow
                Status_Camera.Font = Connected_Font.Clone
                Take_Photo_Btn.Enabled = True
                ' The capture device is created once per connection, from the configured moniker
                ' string, and its resolution is applied right after.
                If PhotoCapture Is Nothing Then
                    PhotoCapture = New VideoCaptureDevice(Config.Common.Camera_GUID)
                    Camera_Resolution = Change_Camera_Resolution(Config.Common.Camera_Resolution, Config.Common.Camera_GUID, False)
                End If
                CameraCalibrationToolStripMenuItem.Enabled = Camera_Count > 0
            End If
        Else
            ' With photos turned off (PTL_Photo 0 or less), the grid rows use the shorter height
            ' and calibration stays disabled.
            DGV_Med.RowTemplate.Height = 25
            CameraCalibrationToolStripMenuItem.Enabled = False
        End If

        AddHandler Port_Timer.Tick, AddressOf Port_Timer_Tick

    End Sub

    ''' <summary>
    ''' Each tick raises Port_Timer_Tick_count; the value 1 marks the first pass, which forces a
    ''' status refresh. The camera list is rescanned only when Capture_Camera_List_Changes returns
    ''' True.
    ''' </summary>
    Private Sub Port_Timer_Tick(sender As Object, e As System.EventArgs) Handles Port_Timer.Tick
        Port_Timer_Tick_count += 1

        If Config.Common.PTL_Photo > 0 And Stats_Abbrev = "VFA" Then
            StatusStrip1.Visible = True
            If Capture_Camera_List_Changes(Config.Common.Camera_Resolution) Then
                Camera_Connected = False
                ' Camera_Connected becomes True only if some device's MonikerString equals the
                ' configured GUID, and that device's name is shown in Status_Camera.
                For Camera_Cnt = 0 To videoDevices.Count - 1
                    If videoDevices(Camera_Cnt).MonikerString = Config.Common.Camera_GUID Then
                        Camera_Connected = True
                        Status_Camera.Text = videoDevices(Camera_Cnt).Name
                    End If
                Next
                ' DarkGreen on Status_Camera means the last applied state was connected, so this
                ' test compares the new state with the old one. For example, unplugging the camera
                ' while the label is DarkGreen gives Not Camera_Connected with DarkGreen, and the
                ' status is refreshed to red.
                If (Not Camera_Connected And Status_Camera.ForeColor = Color.DarkGreen) Or (Camera_Connected And Status_Camera.ForeColor <> Color.DarkGreen) Or Port_Timer_Tick_count = 1 Then
                    ' The config is reloaded before Set_PTL_Status reads Config.Common.
                    Reload_Config_If_Needed()
                    Set_PTL_Status(Camera_Connected, videoDevices.Count)
                End If
            End If
        Else
            StatusStrip1.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Devices are cleared and the sort settings saved before the form goes away. Stats are written
    ''' only when some medications were flashed.
    ''' </summary>
    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Clear_Devices()
        Save_Sorts()
        If Meds_Flashed > 0 Then
            Update_Stats(Meds_Flashed)
        End If
        Cursor = Cursors.Default
    End Sub
    Private Sub Close_btn_Click(sender As Object, e As EventArgs) Handles Close_btn.Click
        ' Close raises FormClosing first, so the cleanup above runs before End stops the process.
        Me.Close()
        End
    End Sub

    Private Sub Video_FB_Click(sender As Object, e As EventArgs) Handles Video_FB.Click
        ' Opens the video link with the system's default handler. Any failure to launch it is
        ' ignored.
        Dim Proc As New Process
        Try
            System.Diagnostics.Process.Start("https://youtu.be/WaPyPHIf_9M")
            Proc.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' After the photo settings dialog closes, the config is reloaded and the camera status is
    ''' refreshed at once instead of waiting for the next tick.
    ''' </summary>
    Private Sub PhotoRetentionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PhotoRetentionToolStripMenuItem.Click
        Photo_Config.ShowDialog()
        Reload_Config()
        If Config.Common.PTL_Photo > 0 Then
            Port_Timer_Tick(Me, Nothing)
            ' This follows the direct tick call, so the strip ends up shown even when the tick hid
            ' it because Stats_Abbrev was not "VFA".
            StatusStrip1.Visible = True
            CameraCalibrationToolStripMenuItem.Visible = True
            ' Calibration can be chosen only when at least one camera is in Camera_List.
            If Camera_List.Count > 0 Then
                CameraCalibrationToolStripMenuItem.Enabled = True
            Else
                CameraCalibrationToolStripMenuItem.Enabled = False
            End If
        Else
            StatusStrip1.Visible = False
            CameraCalibrationToolStripMenuItem.Visible = False
        End If
    End Sub

    Private Sub PreferencesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PreferencesToolStripMenuItem.Click
        Preferences.ShowDialog()
        ' The preferences just edited are loaded back into Config.Common before the patient
        ' history is reloaded.
        Common.Exec_Load_Common_Config(Config.Common)
        Load_History_Patient()
    End Sub

    Private Sub DGV_Patient_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGV_Patient.CellMouseClick
        If e.RowIndex = -1 Then 'The User select the Header Column and is asking for that column to be sorted
            ' Only Patient_Sort and Patient_Sort_Order are updated here. For example, clicking the
            ' same header twice goes from "A" to "D" and back to "A".
            If Patient_Sort = DGV_Patient.Columns(e.ColumnIndex).Name Then 'The Sort column is the same as the one selected so toggle the Sort order
                If Patient_Sort_Order = "A" Then Patient_Sort_Order = "D" Else Patient_Sort_Order = "A"
            Else
                Patient_Sort = DGV_Patient.Columns(e.ColumnIndex).Name
                Patient_Sort_Order = "A"
            End If
        End If
    End Sub

End Class
