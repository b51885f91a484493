' Lets the user pick a camera and one of three resolution levels, shows the live feed in
' PictureBox1, and stores a rectangle dragged over the picture as a crop calibration in
' camera-frame pixels. Load fills the camera list, limits the saved level to the value from
' Get_Max_Resolution, forces one resolution switch, then attaches the radio button and combo box
' handlers and starts capture. CropRect holds the rectangle in frame pixels and ShowCropRect its
' copy scaled to the picture box; Set_Curr_Crop_Size recomputes that copy whenever size,
' resolution or camera changes. The crop is saved on mouse-up, while resolution and camera GUID
' are saved on OK only if they changed since load.
Imports System.Drawing
Imports System.Windows.Forms
Imports Common
Imports AForge.Video.DirectShow
Imports AForge.Video

Public Class Calibrate_Dialog
    ''' <summary>
    ''' Stops the camera before showing the error description from the video source in a message
    ''' box.
    ''' </summary>
    Public Sub CamError(ByVal sender As Object, ByVal eventArgs As VideoSourceErrorEventArgs)
        Stop_Camera()
        MsgBox(eventArgs.Description)
    End Sub

    ''' <summary>
    ''' Raised on the capture thread for each frame. The clone is handed to the UI thread, and any
    ''' exception is swallowed, so the frame is simply dropped.
    ''' </summary>
    Public Sub CAPTURAR(ByVal sender As Object, ByVal eventArgs As NewFrameEventArgs)
        Try
            Dim Frame As Image = CType(eventArgs.Frame.Clone(), Image)
            ' The picture box is only touched on the UI thread, between paints.
            PictureBox1.BeginInvoke(New MethodInvoker(Sub()
                                                          ' Disposes the frame being replaced, so only the
                                                          ' shown bitmap stays alive.
                                                          If PictureBox1.Image IsNot Nothing Then PictureBox1.Image.Dispose()
                                                          PictureBox1.Image = Frame
                                                      End Sub))
        Catch ex As System.Exception
        End Try
    End Sub
    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
        Me.DialogResult = DialogResult.OK

        ' Compared against Init_Resolution, which Load read before limiting it, so an unchanged
        ' level is not written again.
        If Init_Resolution <> Curr_Resolution Then
            Common.Save_Local_Config_Element("CAMERA_RESOLUTION", "", Curr_Resolution, "Y", "Public", True)
        End If

        ' Likewise, the camera GUID is written only when it differs from the one configured at
        ' load.
        If Init_Camera_GUID <> Camera_List(Camera_Index).Camera_GUID Then
            Common.Save_Local_Config_Element("CAMERA_GUID", Camera_List(Camera_Index).Camera_GUID, 0, "Y", "Public", False)
        End If

        Form1.Status_Camera.Text = Camera_List(Camera_Index).Camera_Name
        Me.Close()
    End Sub

    ' When resolution changes a new Picturebox Size must also be calculated
    Sub Set_PictureBox_Size()
        Dim Aspect_Ratio As Single
        If Camera_Index >= 0 Then
            ' Frame_Height / Frame_Width with "/" gives a fractional ratio, and the width stays
            ' fixed. A 1920x1080 frame in a 640-wide box gives 0.5625 and a height of 360.
            Aspect_Ratio = Camera_List(Camera_Index).Frame_Height / Camera_List(Camera_Index).Frame_Width
            PictureBox1.Height = CInt(PictureBox1.Width * Aspect_Ratio)
        End If
    End Sub

    ''' <summary>
    ''' Divides each axis by its own frame-to-box factor and leaves CropRect unchanged. With frame
    ''' width 1920 and box width 640 the factor is 3, so X 600 becomes 200 and width 900 becomes
    ''' 300.
    ''' </summary>
    Sub Set_Curr_Crop_Size(ByVal Calibration As Rectangle)
        ' Convert Calibration which is in real image pixels to screen pixels
        If Camera_List.Count <= Camera_Index Then Exit Sub 'No Camera Connected

        ShowCropRect = Calibration

        ShowCropRect.X = CInt(ShowCropRect.X / (Camera_List(Camera_Index).Frame_Width / PictureBox1.Width))
        ShowCropRect.Width = CInt(ShowCropRect.Width / (Camera_List(Camera_Index).Frame_Width / PictureBox1.Width))
        ShowCropRect.Y = CInt(ShowCropRect.Y / (Camera_List(Camera_Index).Frame_Height / PictureBox1.Height))
        ShowCropRect.Height = CInt(ShowCropRect.Height / (Camera_List(Camera_Index).Frame_Height / PictureBox1.Height))

    End Sub

    Private Sub Calibrate_Camera_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        ' Get the available cameras
        Cameras_Avail.Items.Clear()

        ' Falls back to the first camera when no GUID in the list matches the configured one.
        Camera_Index = 0

        For i = 0 To Camera_List.Count - 1
            Cameras_Avail.Items.Add(Camera_List(i).Camera_Name)
        Next i

        ' If several entries share the configured GUID, the last one wins. Setting SelectedIndex
        ' here does not switch cameras, because that handler is attached only at the end of Load.
        For i = 0 To Camera_List.Count - 1
            If Camera_List(i).Camera_GUID = Config.Common.Camera_GUID Then
                Cameras_Avail.SelectedIndex = i
                Camera_Index = i
            End If
        Next i

        If Camera_List.Count = 0 Then
            MsgBox("No Cameras Connected", vbOKOnly)
            Close()
            Exit Sub
        End If

        If Cameras_Avail.SelectedIndex = -1 Then
            Cameras_Avail.SelectedIndex = 0
        End If

        ' An existing capture object is reused, and a new one is created only when none exists
        ' yet.
        If PhotoCapture Is Nothing Then
            PhotoCapture = New VideoCaptureDevice(Camera_List(Camera_Index).Camera_GUID)
        End If

        ' Captured before the clamp below, so OK_Button_Click compares against the stored values.
        Init_Resolution = Config.Common.Camera_Resolution
        Init_Camera_GUID = Config.Common.Camera_GUID

        Dim Max_Res As Integer = Get_Max_Resolution(PhotoCapture)
        ' For example, a saved level of 3 with a maximum of 2 becomes 2.
        Config.Common.Camera_Resolution = Math.Min(Max_Res, Config.Common.Camera_Resolution)

        Full_HD.Enabled = True
        Ultra_HD.Enabled = True

        ' A maximum of 1 allows HD only and 2 allows up to Full_HD; any other value leaves all
        ' three options enabled.
        Select Case Max_Res
            Case 1
                Full_HD.Enabled = False
                Ultra_HD.Enabled = False
            Case 2
                Ultra_HD.Enabled = False
        End Select

        ' Any level other than 1 or 2 checks Ultra_HD.
        If Config.Common.Camera_Resolution = 1 Then
            HD.Checked = True
        ElseIf Config.Common.Camera_Resolution = 2 Then
            Full_HD.Checked = True
        Else
            Ultra_HD.Checked = True
        End If

        ' The stored calibration is in camera-frame pixels.
        CropRect = (Config.Common.Camera_Calibration)

        Curr_Resolution = 0 'This forces a resolution switch, if an actual change took place then the existing calibration is converted 
        ' Called directly; it attaches the CheckedChanged handlers itself when it finishes.
        Ultra_4K_CheckedChanged(Me, Nothing)

        'Start the New handler last
        RemoveHandler Ultra_HD.CheckedChanged, AddressOf Ultra_4K_CheckedChanged
        ' The removals before the adds keep each radio button at one subscription, even though
        ' Ultra_4K_CheckedChanged has just attached the handler itself.
        RemoveHandler HD.CheckedChanged, AddressOf Ultra_4K_CheckedChanged
        RemoveHandler Full_HD.CheckedChanged, AddressOf Ultra_4K_CheckedChanged
        AddHandler Ultra_HD.CheckedChanged, AddressOf Ultra_4K_CheckedChanged
        AddHandler HD.CheckedChanged, AddressOf Ultra_4K_CheckedChanged
        AddHandler Full_HD.CheckedChanged, AddressOf Ultra_4K_CheckedChanged

        ' Attached only now, so the selections made during load do not trigger a camera switch.
        AddHandler Cameras_Avail.SelectedIndexChanged, AddressOf Cameras_Avail_SelectedIndexChanged

        ' The frame and error handlers are attached before Start.
        AddHandler PhotoCapture.NewFrame, AddressOf CAPTURAR
        AddHandler PhotoCapture.VideoSourceError, AddressOf CamError
        PhotoCapture.Start()

    End Sub

#Region "Mouse Events for drawing cropping rectangle"

    ''' <summary>
    ''' Holds camera-frame pixels after mouse-up, but during a drag GetRectangle overwrites it with
    ''' picture-box coordinates.
    ''' </summary>
    Dim CropRect As Rectangle
    ''' <summary>
    ''' The same rectangle in picture-box pixels, used only for drawing and the bounds check.
    ''' </summary>
    Dim ShowCropRect As Rectangle
    Dim StartLocation As Point
    Dim EndLocation As Point
    Dim IsMouseDown As Boolean = False
    Dim Pen1 As Pen = New Pen(Brushes.Red, 3.0F) 'While Moving Mouse
    Dim Pen2 As Pen = New Pen(Brushes.Green, 2.0F) 'Once Mouse han been released

    ''' <summary>
    ''' Resolution level: 1 is HD, 2 is Full_HD and 3 is Ultra_HD. Load sets it to 0 to force a
    ''' switch.
    ''' </summary>
    Dim Curr_Resolution As Integer = 1
    Dim Init_Resolution As Integer = 1

    Dim Init_Camera_GUID As String = ""

    Private Sub pictureBox1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        'Left or Right Mouse Clicks s Bit is possible
        IsMouseDown = True
        ' EndLocation keeps its previous value until the mouse moves.
        StartLocation = e.Location
        Set_Buttons()
    End Sub

    Private Sub pictureBox1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        ' Only records the point. The red rectangle is redrawn when the picture box repaints, for
        ' example as new frames are assigned.
        If (IsMouseDown) Then
            EndLocation = e.Location
        End If
        Set_Buttons()
    End Sub

    ''' <summary>
    ''' While dragging, draws the live rectangle from GetRectangle, which also rewrites CropRect.
    ''' Otherwise it draws the saved crop scaled to the box.
    ''' </summary>
    Private Sub pictureBox1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint
        If (IsMouseDown) Then
            e.Graphics.DrawRectangle(Pen1, GetRectangle()) 'Red Drarwings
        Else
            If CropRect.Width > 0 Then
                e.Graphics.DrawRectangle(Pen2, ShowCropRect)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Normalizes the corners, so a drag in any direction gives a non-negative size. Start
    ''' (300,200) and end (100,50) give X 100, Y 50, width 200 and height 150.
    ''' </summary>
    Private Function GetRectangle() As Rectangle
        Dim Rect As Rectangle = New Rectangle()
        Rect.X = Math.Min(StartLocation.X, EndLocation.X)
        Rect.Y = Math.Min(StartLocation.Y, EndLocation.Y)
        Rect.Width = Math.Abs(StartLocation.X - EndLocation.X)
        Rect.Height = Math.Abs(StartLocation.Y - EndLocation.Y)
        CropRect = Rect
        Return Rect
    End Function

    Private Sub pictureBox1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        If IsMouseDown Then
            EndLocation = e.Location
            GetRectangle()
            IsMouseDown = False

            'Convert the Screen Pixels to the Real Camera Image Pixels
            CropRect.X = CInt((CropRect.X / PictureBox1.Width) * Camera_List(Camera_Index).Frame_Width)
            CropRect.Width = CInt((CropRect.Width / PictureBox1.Width) * Camera_List(Camera_Index).Frame_Width)

            ' For example, with box height 360 and frame height 1080, Y 50 becomes 150.
            CropRect.Y = CInt((CropRect.Y / PictureBox1.Height) * Camera_List(Camera_Index).Frame_Height)
            CropRect.Height = CInt((CropRect.Height / PictureBox1.Height) * Camera_List(Camera_Index).Frame_Height)

            ' Rescales the converted CropRect back to the box and enables OK only if it fits
            ' inside the picture.
            Set_Buttons()

            ' Saved as "X|Y|Width|Height" in frame pixels, only for a non-empty rectangle that
            ' passed the bounds check.
            If CropRect.Width > 0 And OK_Button.Enabled Then

                Common.Save_Local_Config_Element("CAMERA_CALIBRATION", CropRect.X.ToString & "|" & CropRect.Y.ToString & "|" & CropRect.Width.ToString & "|" & CropRect.Height.ToString, 0, "Y", "Public", True)
                ' Resets the corners, so the next drag starts from fresh points.
                StartLocation = New Point(0, 0)
                EndLocation = New Point(0, 0)
                Set_Curr_Crop_Size(CropRect)
            End If
        End If
        Set_Buttons()
    End Sub

    ''' <summary>
    ''' With no cameras, Load closed before attaching the capture handlers, and this check skips
    ''' stopping and detaching them.
    ''' </summary>
    Private Sub Calibrate_Dialog_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If Camera_List.Count > Camera_Index Then
            Stop_Camera()
            RemoveHandler PhotoCapture.NewFrame, AddressOf CAPTURAR
            RemoveHandler PhotoCapture.VideoSourceError, AddressOf CamError
        End If
        RemoveHandler Cameras_Avail.SelectedIndexChanged, AddressOf Cameras_Avail_SelectedIndexChanged
    End Sub

    Private Sub Calibrate_Dialog_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Disposed
        Pen1.Dispose()
        Pen2.Dispose()
    End Sub

    ''' <summary>
    ''' Shared by the three radio buttons and also called directly from Load. It detaches itself
    ''' first, so the Checked assignments below do not re-enter it.
    ''' </summary>
    Private Sub Ultra_4K_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)

        ' Load sets Curr_Resolution to 0, so the first call always counts as a change.
        Dim Old_Resolution As Integer = Curr_Resolution

        RemoveHandler Ultra_HD.CheckedChanged, AddressOf Ultra_4K_CheckedChanged
        RemoveHandler HD.CheckedChanged, AddressOf Ultra_4K_CheckedChanged
        RemoveHandler Full_HD.CheckedChanged, AddressOf Ultra_4K_CheckedChanged

        If HD.Checked Then
            Curr_Resolution = 1
        ElseIf Full_HD.Checked Then
            Curr_Resolution = 2
        Else
            Curr_Resolution = 3
        End If

        If Old_Resolution <> Curr_Resolution Then
            GroupBox1.Enabled = False
            PictureBox1.Visible = False
            Try
                Stop_Camera()
                ' The level returned may differ from the one requested, and the Select below syncs
                ' the radio buttons and Curr_Resolution to it.
                Camera_Resolution = Change_Camera_Resolution(Curr_Resolution, Camera_List(Camera_Index).Camera_GUID, True)

                ' A returned value outside 1 to 3 leaves the requested level in place.
                Select Case Camera_Resolution
                    Case 1
                        HD.Checked = True
                        Curr_Resolution = 1
                    Case 2
                        Full_HD.Checked = True
                        Curr_Resolution = 2
                    Case 3
                        Ultra_HD.Checked = True
                        Curr_Resolution = 3
                End Select

                ' Resizes the picture box before rescaling the crop, because Set_Curr_Crop_Size
                ' reads the new height.
                Set_PictureBox_Size()
                Set_Curr_Crop_Size(CropRect)

            Catch ex As Exception
                MsgBox("Error in changing Resolution")
            End Try
        End If

        ' Re-enabled even after a failed switch.
        GroupBox1.Enabled = True
        PictureBox1.Visible = True

        AddHandler Ultra_HD.CheckedChanged, AddressOf Ultra_4K_CheckedChanged
        AddHandler HD.CheckedChanged, AddressOf Ultra_4K_CheckedChanged
        AddHandler Full_HD.CheckedChanged, AddressOf Ultra_4K_CheckedChanged

        Set_Buttons()
    End Sub

    Sub Set_Buttons()
        If IsMouseDown Then
            OK_Button.Enabled = False
            Exit Sub
        End If

        ' Refreshes ShowCropRect, so the check below uses the current box size.
        Set_Curr_Crop_Size(CropRect)

        ' The crop rectangle must be inside the Picture Size
        If ShowCropRect.X + ShowCropRect.Width > PictureBox1.Width Or
            ShowCropRect.Y + ShowCropRect.Height > PictureBox1.Height Then
            ' Only the right and bottom edges are tested. In a 640-wide box, X 500 with width 200
            ' reaches 700 and disables OK.
            OK_Button.Enabled = False
            Error_Lbl.Text = "Please Draw Rectangle around the Zentaza Mounting Tray"
            Exit Sub
        Else
            OK_Button.Enabled = True
            Error_Lbl.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Matches by display name; if two cameras share a name, the last one is chosen.
    ''' </summary>
    Private Sub Cameras_Avail_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Find the selected camera
        Dim i As Integer
        For i = 0 To Camera_List.Count - 1
            If Camera_List(i).Camera_Name = Cameras_Avail.Text Then
                Camera_Index = i
            End If
        Next i

        GroupBox1.Enabled = False
        PictureBox1.Visible = False

        If PhotoCapture.IsRunning Then
            Stop_Camera()
        End If

        Try
            'The GUID sets the Resolution to the highest available resolution
            PhotoCapture.Source = Camera_List(Camera_Index).Camera_GUID
            ' Read after the new source is set, so the limit applies to the selected camera.
            Dim Max_Res As Integer = Get_Max_Resolution(PhotoCapture)

            Full_HD.Enabled = True
            Ultra_HD.Enabled = True

            Config.Common.Camera_Resolution = Math.Min(Max_Res, Config.Common.Camera_Resolution)

            Camera_Resolution = Change_Camera_Resolution(Config.Common.Camera_Resolution, Camera_List(Camera_Index).Camera_GUID, True)

            ' The radio handlers are attached at this point, so checking a button here also runs
            ' Ultra_4K_CheckedChanged whenever the level changes.
            Select Case Max_Res
                Case 1
                    HD.Checked = True
                    Full_HD.Enabled = False
                    Ultra_HD.Enabled = False
                Case 2
                    If Ultra_HD.Checked Then
                        Full_HD.Checked = True
                    End If
                    Ultra_HD.Enabled = False
            End Select

            ' Size the box, rescale the crop, and only then restart capture.
            Set_PictureBox_Size()
            Set_Curr_Crop_Size(CropRect)
            PhotoCapture.Start()
        Catch ex As Exception
            MsgBox("Error in changing Resolution")
        End Try

        GroupBox1.Enabled = True
        PictureBox1.Visible = True
    End Sub

#End Region

End Class
