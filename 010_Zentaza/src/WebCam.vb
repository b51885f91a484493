Imports System.Drawing

'WebCam Capture
''' <summary>
''' Lists capture drivers, previews the chosen one in pView, grabs a frame into PictureBox1 and
''' hands it to Save_And_Send_Photo.
''' </summary>
Public Class WebCam
   Public Initial_Image As Drawing.Image

   ' Copies the frame held in the capture buffer to the clipboard (WM_CAP_START + 30).
   Private Const WM_CAP_EDIT_COPY As Integer = &H400 + 30
   Dim hHwnd As Integer
   Dim iDevice As Integer

   Private Sub LoadDeviceList()
      On Error Resume Next

      ' Fixed 100 character buffers match the lengths passed to the driver call. Trim removes the
      ' unused padding.
      Dim strName As String = Space(100)
      Dim strVer As String = Space(100)

      Dim bRetVal As Boolean

      ' Driver indexes are tried from 0 upward, and the first failure ends the list. The list
      ' position therefore equals the driver index used for iDevice.
      Dim x As Integer = 0
      '    Let's get the name of the driver
      Do
         bRetVal = capGetDriverDescriptionA(x, strName,
           100, strVer, 100)

         If bRetVal Then  ' store the name of the driver in the list
            WebCamLst.Items.Add(strName.Trim)
         End If
         x += 1
         Application.DoEvents()
      Loop Until bRetVal = False

      ' With exactly one driver it is preselected. Otherwise Open stays disabled until a selection
      ' is made.
      If WebCamLst.Items.Count = 1 Then WebCamLst.SelectedIndex = 0 Else Open_Cam.Enabled = False
   End Sub

   Private Sub OpenPreviewWindow()

      On Error Resume Next

      Dim WebHeight As Integer
      Dim WebWidth As Integer

      Dim iHeight As Integer = pView.Height
      Dim iWidth As Integer = pView.Width

      ' Open Preview window in picturebox
      ' Create overlay window to pView
      hHwnd = capCreateCaptureWindowA(iDevice, WS_VISIBLE Or WS_CHILD, 0, 0, 640, 480, pView.Handle.ToInt32, 0)

      ' Captured frame controls are hidden while live preview runs.
      Cancel_Btn.Visible = False
      Save_Photo_Btn.Visible = False
      PictureBox1.Visible = False
      Take_Picture.Visible = False

      pView.Visible = True

      '    Connect to device
      If SendMessage(hHwnd, WM_CAP_DRIVER_CONNECT, iDevice, 0) Then
         '    Set the preview scale
         SendMessage(hHwnd, WM_CAP_SET_SCALE, True, 0)
         '    Set the preview rate (ms)
         SendMessage(hHwnd, WM_CAP_SET_PREVIEWRATE, 66, 0)
         '    Start previewing the image
         SendMessage(hHwnd, WM_CAP_SET_PREVIEW, True, 0)
         '    Resize window to fit in picturebox
         SetWindowPos(hHwnd, HWND_BOTTOM, 0, 0, pView.Width, pView.Height, SWP_NOMOVE Or SWP_NOZORDER)
         Open_Cam.Visible = False
         Close_Cam.Visible = True
         Take_Picture.Visible = True
      Else
         '    Error connecting to device close window
         DestroyWindow(hHwnd)
         '    Clear the preview window
         Open_Cam.Visible = True
         Close_Cam.Visible = False
         Take_Picture.Visible = False
         pView.Image = Nothing
         pView.SizeMode = PictureBoxSizeMode.StretchImage
         pView.BackColor = Color.Black
         pView.BackgroundImage = Nothing
         pView.BackgroundImageLayout = ImageLayout.None
         pView.Refresh()

         MsgBox("Error : Make sure WebCam is connected and active", MsgBoxStyle.Critical)

      End If

   End Sub

   Private Sub ClosePreviewWindow()
      Reset_Auto_Logoff_Timer()

      On Error Resume Next

      '    Disconnect from device
      SendMessage(hHwnd, WM_CAP_DRIVER_DISCONNECT, iDevice, 0)
      '    close window
      DestroyWindow(hHwnd)
      '    Clear the preview window
      Open_Cam.Visible = True
      Close_Cam.Visible = False
      Save_Photo_Btn.Visible = False
      Cancel_Btn.Visible = False
      Take_Picture.Visible = False
      pView.Image = Nothing
      pView.SizeMode = PictureBoxSizeMode.StretchImage
      pView.BackColor = Color.Black
      pView.BackgroundImage = Nothing
      pView.BackgroundImageLayout = ImageLayout.None
      pView.Refresh()
   End Sub


   Private Sub Form1_Deactivate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
      'Make sure the preview window is closed when
      'the form becomes inactive.  This properly releases
      'the device.  Sometimes the device remains locked if
      'the window isn't closed before of an Application.Exit
      On Error Resume Next

      If Close_Cam.Visible Then
         ClosePreviewWindow()
      End If

   End Sub

   Private Sub ClearAllObject()

      Reset_Auto_Logoff_Timer()

      On Error Resume Next

      WebCamLst.Items.Clear()
      WebCamLst.Refresh()
      pView.BackColor = Color.Black
      pView.BackgroundImageLayout = ImageLayout.Stretch
      pView.Image = Nothing
      pView.SizeMode = PictureBoxSizeMode.StretchImage
      pView.Refresh()
      Open_Cam.Visible = True
      Open_Cam.Enabled = True
      Close_Cam.Visible = False
      Save_Photo_Btn.Visible = False
      Cancel_Btn.Visible = False
      Take_Picture.Visible = False
      ' PictureBox1 shows the current product image until a new frame is taken.
      PictureBox1.Image = Initial_Image

      LoadDeviceList()

      ' A single camera starts previewing at once. Otherwise the form is left in its closed state.
      If WebCamLst.Items.Count = 1 Then
         Open_Click(Me, Nothing)
      Else
         'not found
         Close_Cam_Click(Me, Nothing)
      End If

   End Sub

   Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
      Me.Icon = Common.Get_App_Icon(False)
      On Error Resume Next
      ClearAllObject()
   End Sub

   Private Sub Open_Click(sender As Object, e As EventArgs) Handles Open_Cam.Click
      Reset_Auto_Logoff_Timer()

      On Error Resume Next

      iDevice = WebCamLst.SelectedIndex
      OpenPreviewWindow()

   End Sub

   Private Sub Close_Cam_Click(sender As Object, e As EventArgs) Handles Close_Cam.Click
      Reset_Auto_Logoff_Timer()

      On Error Resume Next
      ClosePreviewWindow()
   End Sub

   Private Sub Save_Photo_Click(sender As Object, e As EventArgs) Handles Save_Photo_Btn.Click
      Reset_Auto_Logoff_Timer()

      ' Set before the save so it is already true while Save_And_Send_Photo runs.
      Manual_Image = True
      Save_And_Send_Photo(MedInfo.NDC_Code.Text, PictureBox1.Image)
      Me.Close()
   End Sub

   Private Sub WebCamLst_SelectedIndexChanged(sender As Object, e As EventArgs) Handles WebCamLst.SelectedIndexChanged
      Reset_Auto_Logoff_Timer()
      If WebCamLst.SelectedIndex >= 0 Then Open_Cam.Enabled = True Else Open_Cam.Enabled = False
   End Sub

   Private Sub Take_Picture_Click(sender As Object, e As EventArgs) Handles Take_Picture.Click
      Reset_Auto_Logoff_Timer()
      On Error Resume Next
      Dim oData As IDataObject
      Dim oImage As Image

      SendMessage(hHwnd, WM_CAP_GRAB_FRAME_NOSTOP, 0, 0)
      SendMessage(hHwnd, WM_CAP_EDIT_COPY, 0, 0)

      'Retrieve the Image from the clipboard and convert it
      'to the bitmap format
      oData = Clipboard.GetDataObject()

      ' The grabbed frame is read back from the clipboard. If no bitmap is there, the preview is
      ' closed with an error.
      If oData.GetDataPresent(GetType(Bitmap)) Then
         oImage = CType(oData.GetData(GetType(Bitmap)), Image)
         pView.Image = oImage
         PictureBox1.Visible = True
         ' ClosePreviewWindow hides Save and Cancel, so they must be shown again after this call.
         ClosePreviewWindow()
         Cancel_Btn.Visible = True
         Save_Photo_Btn.Visible = True

         Open_Cam.Visible = False
         Close_Cam.Visible = False
         pView.Visible = False
         PictureBox1.Image = oImage

      Else
         MsgBox("Error Saving Image")
         ClosePreviewWindow()
      End If
      oData = Nothing
   End Sub

   Private Sub Cancel_Click(sender As Object, e As EventArgs) Handles Cancel_Btn.Click
      Reset_Auto_Logoff_Timer()
      Open_Cam.Visible = True
      Close_Cam.Visible = True
      pView.Visible = True
      PictureBox1.Image = Nothing
      ' Discards the frame and reopens the preview on the same iDevice.
      OpenPreviewWindow()
   End Sub

   Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
      ' PictureBox1 is visible only while a taken frame has not been saved or cancelled.
      If PictureBox1.Visible = True Then
         Dim Answer As MsgBoxResult = MsgBox("Image Not Saved.  Are you sure you want to continue without Saving ?", MsgBoxStyle.YesNo)
         If Answer = MsgBoxResult.No Then Exit Sub
      End If
      Me.Close()
   End Sub
End Class
