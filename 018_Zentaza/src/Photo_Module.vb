' Manages pack photos and the camera that takes them. Photo flags in HIST_PTL_PHOTO are compared
' with blister rows in the history database to pick a status icon for the medication grid and to
' decide which photo buttons Form1 shows, with Config.Common.PTL_Photo choosing between one-photo
' mode (1) and two-photo mode (2). The click handlers open the Show_Photo and Photo_Display
' dialogs, then read the database again so the grid and buttons match what the dialog saved or
' deleted. The camera half uses AForge DirectShow to enumerate devices, keeps Camera_List in step
' with them, and moves the shared PhotoCapture between three resolution tiers, stopping capture
' first through Stop_Camera. videoDevices must be filled by DeviceEnumerator before
' Get_Camera_Name or the resolution code can look up devices.
Imports System.Data.SQLite
Imports System.Threading
Imports AForge.Video
Imports AForge.Video.DirectShow
Imports Zentaza.Main_Module
Module Photo_Module
    ''' <summary>
    ''' Last photo state read or passed in, shared by the click handlers and Set_Photo_Buttons; each
    ''' handler overwrites it before using it.
    ''' </summary>
    Private Photo_Info As Photo_Info_Struc
    ''' <summary>
    ''' Resolution tier in the numbering used by Get_Max_Resolution and Change_Camera_Resolution: 1
    ''' = 800x640 band, 2 = 1600x1000 band, 3 = 2000x1500 and above.
    ''' </summary>
    Public Camera_Resolution As Integer = 1
    Public videoDevices As FilterInfoCollection
    ''' <summary>
    ''' Shared capture device; Stop_Camera, Change_Camera_Resolution and the Enabled test in
    ''' Set_Photo_Buttons all act on this one instance.
    ''' </summary>
    Public PhotoCapture As VideoCaptureDevice
    Public Camera_Index As Integer = -1
    Sub DeviceEnumerator()
        ' enumerate video devices
        videoDevices = New FilterInfoCollection(FilterCategory.VideoInputDevice)
    End Sub
    ''' <summary>
    ''' Walks every pack in VFA_DATA and shows the photo dialog once per pack, with Board_SEQ and
    ''' Take_Photo_No set to 99 and no medication GUIDs, so the dialog gets a pack-level final shot.
    ''' The first dialog not closed with OK stops the loop and returns False; an empty VFA_DATA
    ''' returns True at once.
    ''' </summary>
    Public Function Take_Final_Photo() As Boolean
        Show_Photo.Board_SEQ = 99
        Show_Photo.Take_Photo_No = 99
        Show_Photo.Med_GUIDS = ""
        For Pack_Num = 0 To VFA_DATA.Count - 1
            Show_Photo.Pack_GUID = VFA_DATA(Pack_Num).Pack_Guid
            Show_Photo.Pack_ID = VFA_DATA(Pack_Num).PACK_ID
            ' The print date comes from the selected patient row, so a patient row must be
            ' selected before this is called.
            Show_Photo.Call_TSTMP = Form1.DGV_Patient.SelectedRows(0).Cells("Prt_Date").Value
            Show_Photo.Label1.Text = "Final Photo for Pack #" & (Pack_Num + 1).ToString
            Form1.View_Photo.Visible = False
            Form1.Take_Photo_Btn.Visible = False
            Form1.Photo2_1.Visible = False
            ' Each pack needs its own OK; cancelling on pack 3 of 5 leaves packs 4 and 5 without a
            ' final photo and reports False.
            If Show_Photo.ShowDialog <> System.Windows.Forms.DialogResult.OK Then Return False
        Next
        Return True
    End Function

    Public Sub Take_Photo_Btn_Click(sender As Object, e As EventArgs)
        ' Flash_Pass_Number tells the dialog which board pass the photo belongs to.
        Show_Photo.Board_SEQ = Flash_Pass_Number
        If Show_Photo.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            ' In two-photo mode an accepted photo #1 moves the form to photo #2 straight away,
            ' relabelling the button and hint.
            If Config.Common.PTL_Photo = 2 And Show_Photo.Take_Photo_No = 1 Then
                Show_Photo.Take_Photo_No = 2
                Form1.Photo2_1.Visible = True
                Form1.Photo2_1.Text = "Take Photo after pills Dropped in Blister"
                Form1.Take_Photo_Btn.Text = "Take Photo #2"
            End If
        End If
        ' Runs whether or not the dialog returned OK. The grid icon (cell 3) shows the state over
        ' the whole current pack set, and its Tag holds the icon code ("0", "1", "1*", "2", "2*")
        ' that Set_Med_Row_Status_And_Color can read.
        Photo_Info = Get_Camera_Image_For_Med_PackSet(Show_Photo.Med_GUIDS)
        Form1.DGV_Med.SelectedRows(0).Cells(3).Value = Photo_Info.General_Photo
        Form1.DGV_Med.SelectedRows(0).Cells(3).Tag = Photo_Info.General_Photo.Tag
        Set_Med_Row_Status_And_Color(Form1.DGV_Med.SelectedRows(0), False)
        ' The single-pack state is read as well and passed on, so Set_Photo_Buttons does not query
        ' again and may reset Take_Photo_No to match what was actually stored.
        Photo_Info = Get_Photo_Image(Show_Photo.Med_GUIDS, Single_Pack_Guid)
        Set_Photo_Buttons(Single_Pack_Guid, Single_Pack_ID, Photo_Info)
    End Sub

    ''' <summary>
    ''' All three photo controls are hidden first, so every early exit leaves none of them visible.
    ''' When Photo_Info2 is omitted its General_Photo is Nothing, which makes the method load the
    ''' pack's photo state from the database itself.
    ''' </summary>
    Public Sub Set_Photo_Buttons(P_Guid As String, Pack_Id As String, Optional Photo_Info2 As Photo_Info_Struc = Nothing)
        Form1.View_Photo.Visible = False
        Form1.Take_Photo_Btn.Visible = False
        Form1.Photo2_1.Visible = False
        If Form1.DGV_Med.SelectedRows.Count <> 1 Then Exit Sub
        ' MLine may hold several medication lines joined by "||". Each is parsed for its GUID and
        ' the GUIDs are quoted into an SQL list; for example two lines give "('A','B')" and one
        ' line gives "('A')".
        Dim M_array() As String = Split(Form1.DGV_Med.SelectedRows(0).Cells("MLine").Value, "||")
        Dim Med_GUIDs As String = "("
        For i As Integer = 0 To M_array.Length - 1
            M_Line = Common.Read_M_Line(M_array(i), False)
            Med_GUIDs += "'" & M_Line.Guid & "',"
        Next
        ' Removes the trailing comma left by the loop before closing the list.
        Med_GUIDs = Med_GUIDs.TrimEnd(","c) & ")"
        ' These values are stored on Show_Photo so the next Take Photo click saves under the same
        ' medications, pack and print date.
        Show_Photo.Med_GUIDS = Med_GUIDs
        Show_Photo.Pack_GUID = P_Guid
        Show_Photo.Pack_ID = Pack_Id
        Show_Photo.Call_TSTMP = Form1.DGV_Patient.SelectedRows(0).Cells("Prt_Date").Value
        If Photo_Info2.General_Photo IsNot Nothing Then
            Photo_Info = Photo_Info2
        Else
            Photo_Info = Get_Photo_Image(Med_GUIDs, P_Guid)
        End If
        ' One-photo mode offers a single shot until PHOTO1 exists for the pack; after that only
        ' View is offered.
        If Config.Common.PTL_Photo = 1 Then
            If Not Photo_Info.Has_Pack_Photo1 Then
                Show_Photo.Take_Photo_No = 1
                If Camera_Connected Then
                    Form1.Take_Photo_Btn.Text = "Take Photo"
                    Form1.Take_Photo_Btn.Visible = True
                    Form1.Photo2_1.Text = "Take Photo of pills in Blister"
                    Form1.Photo2_1.Visible = True
                Else
                    Form1.Take_Photo_Btn.Visible = False
                    Form1.Photo2_1.Text = "Camera Disconnected"
                    Form1.Photo2_1.Visible = True
                End If
            Else
                Form1.View_Photo.Visible = True
            End If
        ElseIf Config.Common.PTL_Photo = 2 Then
            If Not Photo_Info.Has_Pack_Photo1 Then
                If Camera_Connected Then
                    Show_Photo.Take_Photo_No = 1
                    Form1.Take_Photo_Btn.Text = "Take Photo #1"
                    Form1.Photo2_1.Text = "Take Photo in Sliding Tray"
                    Form1.Photo2_1.Visible = True
                    Form1.Take_Photo_Btn.Visible = True
                Else
                    Form1.Take_Photo_Btn.Visible = False
                    Form1.Photo2_1.Text = "Camera Disconnected"
                    Form1.Photo2_1.Visible = True
                End If
            ElseIf Not Photo_Info.Has_Pack_Photo2 Then
                If Camera_Connected Then
                    Show_Photo.Take_Photo_No = 2
                    Form1.Take_Photo_Btn.Text = "Take Photo #2"
                    Form1.Photo2_1.Text = "Take Photo after pills Dropped in Blister"
                    Form1.Photo2_1.Visible = True
                    Form1.Take_Photo_Btn.Visible = True
                Else
                    Form1.Take_Photo_Btn.Visible = False
                    Form1.Photo2_1.Text = "Camera Disconnected"
                    Form1.Photo2_1.Visible = True
                End If
            End If
            ' View appears as soon as either photo exists, so a half-finished pack can still be
            ' reviewed.
            If Photo_Info.Has_Pack_Photo1 Or Photo_Info.Has_Pack_Photo2 Then Form1.View_Photo.Visible = True
        End If
        ' The button may be visible but disabled when no capture device has been created or the
        ' camera status label is red.
        If PhotoCapture Is Nothing Or Form1.Status_Camera.ForeColor = Color.Red Then
            Form1.Take_Photo_Btn.Enabled = False
        Else
            Form1.Take_Photo_Btn.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Reports whether PHOTO1 and PHOTO2 are stored for the given medications in one pack, plus the
    ''' matching icon. Starts as "no photos" with camera0 and tag "0"; if the connection cannot be
    ''' opened those defaults are returned.
    ''' </summary>
    Function Get_Photo_Image(Med_GUIDS As String, Pack_Guid As String) As Photo_Info_Struc
        Dim SQL_Connector As New Common.SQL_Cls.SQL_Connectors(1)
        Dim Photo_Image As Image = My.Resources.camera0
        Photo_Image.Tag = "0"
        Dim Ret_Values As New Photo_Info_Struc
        Ret_Values.Has_Pack_Photo1 = False
        Ret_Values.Has_Pack_Photo2 = False
        If Common.OpenConnection2(SQL_Connector.Conn, Common.History_DataBase, True, True) Then
            ' Get Pack Flag Data
            If Not Med_GUIDS.Contains(",") Then ' Solo un med guid
                Med_GUIDS = Med_GUIDS.Replace("(", "").Replace(")", "")
                SQL_Connector.Cmd.CommandText = "SELECT DISTINCT PACK_GUID, PHOTO1, PHOTO2 FROM HIST_PTL_PHOTO WHERE MED_GUID = " & Med_GUIDS & " AND PACK_GUID = @Pack_Guid"
            Else
                SQL_Connector.Cmd.CommandText = "SELECT DISTINCT PACK_GUID, PHOTO1, PHOTO2 FROM HIST_PTL_PHOTO WHERE MED_GUID IN " & Med_GUIDS & " AND PACK_GUID = @Pack_Guid"
            End If
            SQL_Connector.Cmd.Parameters.AddWithValue("@Pack_Guid", Pack_Guid)
            SQL_Connector.Rdr = SQL_Connector.Cmd.ExecuteReader
            ' Any row with non-blank PHOTO1 or PHOTO2 sets the matching flag. One medication in
            ' the list with a photo is enough, and a row that throws while being read is skipped.
            While SQL_Connector.Rdr.Read
                Try
                    If SQL_Connector.Rdr(1).ToString.Trim.Length > 0 Then
                        If SQL_Connector.Rdr(0).ToString = Pack_Guid Then
                            Ret_Values.Has_Pack_Photo1 = True
                        End If
                    End If
                    If SQL_Connector.Rdr(2).ToString.Trim.Length > 0 Then
                        If SQL_Connector.Rdr(0).ToString = Pack_Guid Then
                            Ret_Values.Has_Pack_Photo2 = True
                        End If
                    End If
                Catch ex As Exception
                    If Config.Common.Debug_Active Then
                    End If
                End Try
            End While
            SQL_Connector.Rdr.Close()
            SQL_Connector.Conn.Close()
        End If
        SQL_Connector.Dispose()
        ' Two-photo mode: both photos give camera2 "2", one gives camera2x "2*". One-photo mode:
        ' PHOTO1 gives camera1 "1". Any other PTL_Photo value keeps camera0 "0".
        If Config.Common.PTL_Photo = 2 Then
            If Ret_Values.Has_Pack_Photo1 And Ret_Values.Has_Pack_Photo2 Then
                Photo_Image = My.Resources.camera2
                Photo_Image.Tag = "2"
            ElseIf Ret_Values.Has_Pack_Photo1 Or Ret_Values.Has_Pack_Photo2 Then
                Photo_Image = My.Resources.camera2x
                Photo_Image.Tag = "2*"
            End If
        ElseIf Config.Common.PTL_Photo = 1 Then
            If Ret_Values.Has_Pack_Photo1 Then
                Photo_Image = My.Resources.camera1
                Photo_Image.Tag = "1"
            End If
        End If
        Ret_Values.General_Photo = Photo_Image
        Return Ret_Values
    End Function

    ''' <summary>
    ''' Same idea as Get_Photo_Image, but across every pack GUID in Pack_Set_Guids(Curr_Pack_Set).
    ''' It counts photo rows and compares them with the number of packs that contain these
    ''' medications, to tell a complete set from a partial one.
    ''' </summary>
    Function Get_Camera_Image_For_Med_PackSet(Med_GUIDS As String) As Photo_Info_Struc
        Dim SQL_Connector As New Common.SQL_Cls.SQL_Connectors(1)
        Dim PackCount As Integer = 0
        Dim Pack_Photo1 As Integer = 0
        Dim Pack_Photo2 As Integer = 0
        Dim Photo_Image As Image = My.Resources.camera0
        Photo_Image.Tag = "0"
        Dim Ret_Values As New Photo_Info_Struc
        Ret_Values.All_Photo2 = False
        Ret_Values.All_Photo1 = False
        If Common.OpenConnection2(SQL_Connector.Conn, Common.History_DataBase, True, True) Then
            ' Get Pack Flag Data
            If Not Med_GUIDS.Contains(",") Then ' Solo un med guid
                Med_GUIDS = Med_GUIDS.Replace("(", "").Replace(")", "")
                SQL_Connector.Cmd.CommandText = "SELECT DISTINCT PACK_GUID, PHOTO1, PHOTO2 FROM HIST_PTL_PHOTO WHERE MED_GUID = " & Med_GUIDS
            Else
                SQL_Connector.Cmd.CommandText = "SELECT DISTINCT PACK_GUID, PHOTO1, PHOTO2 FROM HIST_PTL_PHOTO WHERE MED_GUID IN " & Med_GUIDS
            End If
            ' Limits both queries to the current pack set; Curr_Pack_Set must be set before this
            ' is called.
            SQL_Connector.Cmd.CommandText &= " AND PACK_GUID IN (" & Pack_Set_Guids(Curr_Pack_Set) & ")"
            SQL_Connector.Rdr = SQL_Connector.Cmd.ExecuteReader
            While SQL_Connector.Rdr.Read
                Try
                    If SQL_Connector.Rdr(1).ToString.Trim.Length > 0 Then
                        Pack_Photo1 += 1
                    End If
                    If SQL_Connector.Rdr(2).ToString.Trim.Length > 0 Then
                        Pack_Photo2 += 1
                    End If
                Catch ex As Exception
                    If Config.Common.Debug_Active Then
                    End If
                End Try
            End While
            SQL_Connector.Rdr.Close()
            ' The pack count is only queried when at least one photo was found; otherwise the
            ' result stays camera0 "0".
            If Pack_Photo1 > 0 Or Pack_Photo2 > 0 Then
                If Not Med_GUIDS.Contains(",") Then ' Solo un med guid
                    SQL_Connector.Cmd.CommandText = "SELECT COUNT(DISTINCT PACK_GUID) FROM VFA_BLISTER WHERE MED_GUID = " & Med_GUIDS
                Else
                    SQL_Connector.Cmd.CommandText = "SELECT COUNT(DISTINCT PACK_GUID) FROM VFA_BLISTER WHERE MED_GUID IN " & Med_GUIDS
                End If
                SQL_Connector.Cmd.CommandText &= " AND PACK_GUID IN (" & Pack_Set_Guids(Curr_Pack_Set) & ")"
                ' Counts distinct packs in VFA_BLISTER that hold any of the medications; this is
                ' the target the photo counts are measured against.
                PackCount = CInt(SQL_Connector.Cmd.ExecuteScalar)
                ' Example in two-photo mode: medications in 4 packs, 4 rows with PHOTO1 and 2 with
                ' PHOTO2 gives 2 <> 4, so camera2x "2*" is chosen and All_Photo2 stays False.
                If Config.Common.PTL_Photo = 2 Then
                    If Pack_Photo2 = PackCount Then
                        Photo_Image = My.Resources.camera2
                        Photo_Image.Tag = "2"
                        Ret_Values.All_Photo2 = True
                    ElseIf Pack_Photo2 > 0 Or Pack_Photo1 > 0 Then
                        Photo_Image = My.Resources.camera2x
                        Photo_Image.Tag = "2*"
                    End If
                ElseIf Config.Common.PTL_Photo = 1 Then
                    ' One-photo mode needs PackCount above zero before a match counts as complete;
                    ' a partial set gets camera1x "1*".
                    If Pack_Photo1 = PackCount And PackCount > 0 Then
                        Photo_Image = My.Resources.camera1
                        Photo_Image.Tag = "1"
                        Ret_Values.All_Photo1 = True
                    ElseIf Pack_Photo1 > 0 Then
                        Photo_Image = My.Resources.camera1x
                        Photo_Image.Tag = "1*"
                    End If
                End If
            End If
            SQL_Connector.Conn.Close()
        End If
        SQL_Connector.Dispose()
        Ret_Values.General_Photo = Photo_Image
        Return Ret_Values
    End Function
    ''' <summary>
    ''' True when the number of HIST_PTL_PHOTO rows holding the required photos (PHOTO1 in mode 1,
    ''' both in mode 2) in Pack_Guid_List equals the number of distinct medication/pack pairs in the
    ''' current pack set. If the connection cannot be opened both counts stay 0 and the result is
    ''' True.
    ''' </summary>
    Function Validate_All_Photos(Pack_Guid_List As String) As Boolean
        Dim SQL_Connector As New Common.SQL_Cls.SQL_Connectors(1)
        Dim Pack_Count As Integer = 0
        Dim Med_Pack_Count As Integer = 0
        If Common.OpenConnection2(SQL_Connector.Conn, Common.History_DataBase, True, True) Then
            If Config.Common.PTL_Photo = 1 Then
                SQL_Connector.Cmd.CommandText = "SELECT COUNT(*) FROM HIST_PTL_PHOTO WHERE PHOTO1 <> '' AND PACK_GUID IN (" & Pack_Guid_List & ")"
            ElseIf Config.Common.PTL_Photo = 2 Then
                SQL_Connector.Cmd.CommandText = "SELECT COUNT(*) FROM HIST_PTL_PHOTO WHERE PHOTO1 <> '' AND PHOTO2 <> '' AND PACK_GUID IN (" & Pack_Guid_List & ")"
            End If
            Pack_Count = CInt(SQL_Connector.Cmd.ExecuteScalar)
            ' The pair is counted as MED_GUID joined to PACK_GUID with the SQLite "||" operator.
            ' The join with VFA_PAGES limits it to packs that have page rows.
            SQL_Connector.Cmd.CommandText = " SELECT COUNT(DISTINCT MED_GUID||T1.PACK_GUID) FROM VFA_BLISTER T1, VFA_PAGES T2"
            SQL_Connector.Cmd.CommandText &= " WHERE T1.pack_guid = T2.pack_guid "
            SQL_Connector.Cmd.CommandText &= " and T1.PACK_GUID IN (" & Pack_Set_Guids(Curr_Pack_Set) & ")"
            Med_Pack_Count = CInt(SQL_Connector.Cmd.ExecuteScalar)
            SQL_Connector.Conn.Close()
        End If
        SQL_Connector.Dispose()
        If Pack_Count = Med_Pack_Count Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' True when no VFA_BLISTER row of the listed packs has PACKED other than 'Y'. Under SQL
    ''' "&lt;&gt;" rules, rows whose PACKED is NULL are not counted. An unopened connection leaves
    ''' the count at 0 and returns True.
    ''' </summary>
    Function Validate_All_Meds_Packed(Pack_Guid_List As String) As Boolean
        Dim SQL_Connector As New Common.SQL_Cls.SQL_Connectors(1)
        Dim Pack_Count As Integer = 0
        If Common.OpenConnection2(SQL_Connector.Conn, Common.History_DataBase, True, True) Then
            SQL_Connector.Cmd.CommandText = "SELECT COUNT(*) FROM VFA_BLISTER WHERE PACKED <> 'Y' AND PACK_GUID IN (" & Pack_Guid_List & ")"
            Pack_Count = CInt(SQL_Connector.Cmd.ExecuteScalar)
            SQL_Connector.Conn.Close()
        End If
        SQL_Connector.Dispose()
        If Pack_Count = 0 Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Opens the photo viewer for the selected medication row and the current single pack, then
    ''' reloads the state, because the viewer may delete photos.
    ''' </summary>
    Sub View_Photo_Click(sender As Object, e As EventArgs)
        Dim M_array() As String = Split(Form1.DGV_Med.SelectedRows(0).Cells("MLine").Value, "||")
        Dim Med_GUIDs As String = "("
        For i As Integer = 0 To M_array.Length - 1
            M_Line = Common.Read_M_Line(M_array(i), False)
            Med_GUIDs += "'" & M_Line.Guid & "',"
        Next
        Med_GUIDs = Med_GUIDs.TrimEnd(","c) & ")"
        Photo_Display.Med_GUIDS = Med_GUIDs
        Photo_Display.Pack_GUID = Single_Pack_Guid
        Photo_Display.Call_TSTMP = Form1.DGV_Patient.SelectedRows(0).Cells("Prt_Date").Value
        ' Deletion is turned off when the patient row's second cell has a LimeGreen background.
        If Form1.DGV_Patient.SelectedRows(0).Cells(1).Style.BackColor = Color.LimeGreen Then
            Photo_Display.Can_Delete = False
        Else
            Photo_Display.Can_Delete = True
        End If
        Photo_Display.ShowDialog()
        ' After the viewer closes, the grid icon is rebuilt from this pack's photos only, not the
        ' whole pack set. The buttons are then refreshed with that same state.
        Photo_Info = Get_Photo_Image(Med_GUIDs, Single_Pack_Guid)
        Form1.DGV_Med.SelectedRows(0).Cells(3).Value = Photo_Info.General_Photo
        Form1.DGV_Med.SelectedRows(0).Cells(3).Tag = Photo_Info.General_Photo.Tag
        Set_Photo_Buttons(Single_Pack_Guid, Single_Pack_ID, Photo_Info)
        Set_Med_Row_Status_And_Color(Form1.DGV_Med.SelectedRows(0), False)
    End Sub

    ''' <summary>
    ''' Linear search of the last enumerated devices by MonikerString. Unknown GUIDs are returned as
    ''' given, so log lines still show an identifier.
    ''' </summary>
    Function Get_Camera_Name(Camera_Guid As String) As String
        For i As Int32 = 0 To videoDevices.Count - 1
            If Camera_Guid = videoDevices.Item(i).MonikerString Then
                Return videoDevices.Item(i).Name
            End If
        Next
        Return Camera_Guid
    End Function

    ''' <summary>
    ''' Enumerates devices again and reconciles Camera_List, returning True when anything changed. A
    ''' change of the configured camera returns True at once without reconciling the list on that
    ''' call.
    ''' </summary>
    Function Capture_Camera_List_Changes(Resolution As Integer) As Boolean
        Dim Changed As Boolean = False
        Dim NewCamera As Camera_Struc
        Try
            ' If enumeration throws, videoDevices keeps the collection it held before and the
            ' reconciliation below runs against it.
            DeviceEnumerator()
        Catch ex As Exception
            If Config.Common.Debug_Active Then
                ' Log Error
                Dim SWL = New System.IO.StreamWriter(SQL_Cls.DataDir & "\Photo_Retention.log", True)
                SWL.WriteLine()
                SWL.WriteLine("Error Capturing Camera List : " & ex.Message)
                SWL.Close()
                SWL.Dispose()
            End If
        End Try
        If Current_Camera <> Config.Common.Camera_GUID Then
            Current_Camera = Config.Common.Camera_GUID
            Return True
        End If
        For i As Integer = 0 To videoDevices.Count - 1
            Try
                ' Check if Device is in the List
                For j As Integer = 0 To Camera_List.Count - 1
                    If Camera_List(j).Camera_GUID = videoDevices(i).MonikerString Then
                        ' A device already in Camera_List jumps to Found, which is just before
                        ' Next, so it is skipped.
                        GoTo Found
                    End If
                Next
                ' Device is not in the List
                If Config.Common.Debug_Active And Not Changed Then
                    Dim SWL = New System.IO.StreamWriter(SQL_Cls.DataDir & "\Photo_Retention.log", True)
                    SWL.WriteLine()
                    SWL.WriteLine("Capturing Camera List @ " & Format(Now, "yyyy-MM-dd HH:mm:ss.ff"))
                    SWL.Close()
                    SWL.Dispose()
                End If
                ' Changed is set for every unlisted device, including ones that are later ignored
                ' or have no video capabilities. Such a device is never added, so it counts as a
                ' change again on each call.
                Changed = True
                ' New entries start with a 0x0 frame size; Change_Camera_Resolution fills in the
                ' real size once a resolution is chosen.
                NewCamera.Frame_Width = 0
                NewCamera.Frame_Height = 0
                NewCamera.Camera_Name = videoDevices.Item(i).Name
                NewCamera.Camera_GUID = videoDevices.Item(i).MonikerString
                ' Check if Device has Video Capabilities to be added in the List
                Dim TempCam = New VideoCaptureDevice(NewCamera.Camera_GUID)
                If TempCam.VideoCapabilities.Count > 0 Then
                    ' Devices whose name contains "SPLITTER" in any letter case are ignored even
                    ' when they report capabilities.
                    If videoDevices.Item(i).Name.ToUpper.Contains("SPLITTER") Then
                        If Config.Common.Debug_Active Then
                            Dim SWL = New System.IO.StreamWriter(SQL_Cls.DataDir & "\Photo_Retention.log", True)
                            SWL.WriteLine("Device Ignored : " & videoDevices.Item(i).Name)
                            SWL.Close()
                            SWL.Dispose()
                        End If
                    Else
                        If Config.Common.Debug_Active Then
                            Dim SWL = New System.IO.StreamWriter(SQL_Cls.DataDir & "\Photo_Retention.log", True)
                            SWL.WriteLine(videoDevices.Item(i).Name & " added to the Camera list")
                            SWL.Close()
                            SWL.Dispose()
                        End If
                        Camera_List.Add(NewCamera)
                    End If
                Else
                    If Config.Common.Debug_Active Then
                        Dim SWL = New System.IO.StreamWriter(SQL_Cls.DataDir & "\Photo_Retention.log", True)
                        SWL.WriteLine(videoDevices.Item(i).Name & " has no Video Capabilities")
                        SWL.Close()
                        SWL.Dispose()
                    End If
                End If
            Catch ex As Exception
                If Config.Common.Debug_Active Then
                    ' Log Error
                    Dim SWL = New System.IO.StreamWriter(SQL_Cls.DataDir & "\Photo_Retention.log", True)
                    SWL.WriteLine("Error Capturing Camera List for : " & videoDevices.Item(i).Name & "  : " & ex.Message)
                    SWL.Close()
                    SWL.Dispose()
                End If
            End Try
Found:
        Next
        Dim Find_x As Boolean
        ' Removes listed cameras that are no longer enumerated. After each RemoveAt the scan
        ' restarts from index 0 through the Changes label, because removal shifts the later
        ' indices. The loop ends only after a full pass removes nothing.
        Do While True
            For i As Integer = 0 To Camera_List.Count - 1
                Find_x = False
                For j As Integer = 0 To videoDevices.Count - 1
                    If Camera_List(i).Camera_GUID = videoDevices.Item(j).MonikerString Then
                        Find_x = True
                    End If
                Next
                If Not Find_x Then
                    Changed = True
                    If Config.Common.Debug_Active Then
                        Dim SWL = New System.IO.StreamWriter(SQL_Cls.DataDir & "\Photo_Retention.log", True)
                        SWL.WriteLine(Camera_List(i).Camera_Name & " Disconnected and Removed from the List")
                        SWL.Close()
                        SWL.Dispose()
                    End If
                    Camera_List.RemoveAt(i)
                    GoTo Changes
                End If
            Next
            Exit Do
Changes:
        Loop
        Return Changed
    End Function

    ''' <summary>
    ''' Returns the highest tier any capability reaches: 3 for at least 2000x1500, 2 for at least
    ''' 1600x1000, otherwise 1. For example, capabilities 1280x720 and 1920x1080 give 1 and then 2,
    ''' so the result is 2. A camera with only smaller sizes, or one that throws, still returns 1.
    ''' </summary>
    Public Function Get_Max_Resolution(photocapture As VideoCaptureDevice) As Integer
        Dim Ret As Integer = 1
        Try
            ' Stops the shared PhotoCapture, not the device passed in.
            Stop_Camera()
            If Config.Common.Debug_Active Then
                Dim SWL = New System.IO.StreamWriter(SQL_Cls.DataDir & "\Photo_Retention.log", True)
                SWL.WriteLine()
                SWL.WriteLine("Getting Max Resolution for : " & Get_Camera_Name(photocapture.Source))
                SWL.Close()
                SWL.Dispose()
            End If
            For i As Integer = 0 To photocapture.VideoCapabilities.Count - 1
                If Config.Common.Debug_Active Then
                    Dim SWL = New System.IO.StreamWriter(SQL_Cls.DataDir & "\Photo_Retention.log", True)
                    SWL.WriteLine("#" & i.ToString & "  ==>  Frame Size: " & photocapture.VideoCapabilities(i).FrameSize.Width.ToString & " x " & photocapture.VideoCapabilities(i).FrameSize.Height.ToString)
                    SWL.Close()
                    SWL.Dispose()
                End If
                ' Tier 3 is assigned directly because nothing ranks higher; the lower tiers use
                ' Math.Max so a later small capability cannot lower an earlier result.
                If photocapture.VideoCapabilities(i).FrameSize.Width >= 2000 And photocapture.VideoCapabilities(i).FrameSize.Height >= 1500 Then
                    Ret = 3
                ElseIf photocapture.VideoCapabilities(i).FrameSize.Width >= 1600 And photocapture.VideoCapabilities(i).FrameSize.Height >= 1000 Then
                    Ret = Math.Max(Ret, 2)
                ElseIf photocapture.VideoCapabilities(i).FrameSize.Width >= 800 And photocapture.VideoCapabilities(i).FrameSize.Height >= 640 Then
                    Ret = Math.Max(Ret, 1)
                End If
            Next
        Catch ex As Exception
            If Config.Common.Debug_Active Then
                ' Log Error
                Dim SWL = New System.IO.StreamWriter(SQL_Cls.DataDir & "\Photo_Retention.log", True)
                SWL.WriteLine("Error Getting Max Resolution for : " & photocapture.Source & " : " & ex.Message)
                SWL.Close()
                SWL.Dispose()
            End If
        End Try
        If Config.Common.Debug_Active Then
            Dim SWL = New System.IO.StreamWriter(SQL_Cls.DataDir & "\Photo_Retention.log", True)
            SWL.WriteLine("Max Resolution for : " & Get_Camera_Name(photocapture.Source) & " = " & Ret.ToString)
            SWL.Close()
            SWL.Dispose()
        End If
        Return Ret
    End Function

    ''' <summary>
    ''' Picks a capability of the shared PhotoCapture inside the requested tier's band and stores
    ''' its size in the Camera_List entry for Camera_GUID. Returns the tier applied, or 0 if an
    ''' exception occurs.
    ''' </summary>
    Public Function Change_Camera_Resolution(Resolution As Integer, Camera_GUID As String, ReStart As Boolean) As Integer
        Dim Ret As Integer = Resolution
        Try
            If Config.Common.Debug_Active Then
                Dim SWL = New System.IO.StreamWriter(SQL_Cls.DataDir & "\Photo_Retention.log", True)
                SWL.WriteLine("Changing Resolution to : " & Resolution.ToString & " for : " & Get_Camera_Name(Camera_GUID))
                SWL.Close()
                SWL.Dispose()
            End If
            ' Capture is stopped (Stop_Camera forces it or gives up on a camera that does not
            ' respond) before VideoResolution is changed. The new resolution takes effect when
            ' Start is called.
            Stop_Camera()
            ' The current resolution is saved so it can be restored if no capability fits the
            ' band. VideoResolution is cleared so the first match in the loop is always accepted.
            Dim TempCapture As VideoCapabilities = PhotoCapture.VideoResolution
            Dim TempCaptureIndex As Integer = -1
            PhotoCapture.VideoResolution = Nothing
            For i As Integer = 0 To PhotoCapture.VideoCapabilities.Count - 1
                Select Case Resolution
                    Case 1 ' 800 x 640 to 1600 x 1000
                        If PhotoCapture.VideoCapabilities(i).FrameSize.Width >= 800 And
                           PhotoCapture.VideoCapabilities(i).FrameSize.Width < 1600 And
                           PhotoCapture.VideoCapabilities(i).FrameSize.Height >= 640 And
                           PhotoCapture.VideoCapabilities(i).FrameSize.Height < 1000 Then
                            ' Tiers 1 and 2 keep the widest size in their band. Example: for tier
                            ' 2 with 1920x1080 and 1600x1200, both fit, and 1920x1080 stays
                            ' because 1600 is not wider.
                            If PhotoCapture.VideoResolution Is Nothing OrElse PhotoCapture.VideoCapabilities(i).FrameSize.Width > PhotoCapture.VideoResolution.FrameSize.Width Then
                                PhotoCapture.VideoResolution = PhotoCapture.VideoCapabilities(i)
                                TempCaptureIndex = i
                                Ret = 1
                            End If
                        End If
                    Case 2 ' 1600 x 1000 to 2000 x 1500
                        If PhotoCapture.VideoCapabilities(i).FrameSize.Width >= 1600 And
                                   PhotoCapture.VideoCapabilities(i).FrameSize.Width < 2000 And
                                   PhotoCapture.VideoCapabilities(i).FrameSize.Height >= 1000 And
                                   PhotoCapture.VideoCapabilities(i).FrameSize.Height < 1500 Then
                            If PhotoCapture.VideoResolution Is Nothing OrElse PhotoCapture.VideoCapabilities(i).FrameSize.Width > PhotoCapture.VideoResolution.FrameSize.Width Then
                                PhotoCapture.VideoResolution = PhotoCapture.VideoCapabilities(i)
                                TempCaptureIndex = i
                                Ret = 2
                            End If
                        End If
                    Case 3 ' 2000 x 1500 and above
                        If PhotoCapture.VideoCapabilities(i).FrameSize.Width >= 2000 And
                                   PhotoCapture.VideoCapabilities(i).FrameSize.Height >= 1500 Then
                            ' Tier 3 keeps the narrowest size at or above 2000x1500. Example: with
                            ' 2592x1944 and 3264x2448, 2592x1944 is chosen.
                            If PhotoCapture.VideoResolution Is Nothing OrElse PhotoCapture.VideoCapabilities(i).FrameSize.Width < PhotoCapture.VideoResolution.FrameSize.Width Then
                                PhotoCapture.VideoResolution = PhotoCapture.VideoCapabilities(i)
                                TempCaptureIndex = i
                                Ret = 3
                            End If
                        End If
                End Select
            Next
            ' Capture restarts only when the caller asks, so callers can change the resolution
            ' without starting the camera.
            If ReStart Then PhotoCapture.Start()
            For i As Integer = 0 To Camera_List.Count - 1
                If Camera_List(i).Camera_GUID = Camera_GUID Then
                    Dim CI As Camera_Struc
                    ' TempCaptureIndex of -1 means no capability matched, so the saved resolution
                    ' is put back and shown to the user.
                    If TempCaptureIndex = -1 Then
                        PhotoCapture.VideoResolution = TempCapture
                        MsgBox("This Camera does not Support that Resolution." & vbNewLine &
                               "Resolution will remaine the same to " & PhotoCapture.VideoResolution.FrameSize.Width.ToString & " x " & PhotoCapture.VideoResolution.FrameSize.Height.ToString)
                    Else
                        CI = Camera_List(i)
                        CI.Frame_Width = PhotoCapture.VideoResolution.FrameSize.Width
                        CI.Frame_Height = PhotoCapture.VideoResolution.FrameSize.Height
                        ' The stored size is written back only when it is at least 800x640. The
                        ' entry is replaced by RemoveAt and Insert at the same index, which keeps
                        ' the list order.
                        If CI.Frame_Height >= 640 And CI.Frame_Width >= 800 Then
                            If Config.Common.Debug_Active Then
                                Dim SWL = New System.IO.StreamWriter(SQL_Cls.DataDir & "\Photo_Retention.log", True)
                                SWL.WriteLine("Resolution set to : " & CI.Frame_Width.ToString & " x " & CI.Frame_Height.ToString & " using Video Capability #" & TempCaptureIndex.ToString)
                                SWL.Close()
                                SWL.Dispose()
                            End If
                            Camera_List.RemoveAt(i)
                            Camera_List.Insert(i, CI)
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            MsgBox("Error Changing Resolution :" & ex.Message)
            Ret = 0
        End Try
        Return Ret
    End Function
    ''' <summary>
    ''' Asks capture to stop and polls every 100 ms. After 25 polls (about 2.5 s) it forces Stop;
    ''' after 50 (about 5 s) it reports the camera as not responding and stops waiting.
    ''' Common.DoEvents inside the loop lets the UI keep processing messages while it waits.
    ''' </summary>
    Public Sub Stop_Camera()
        If PhotoCapture IsNot Nothing AndAlso PhotoCapture.IsRunning Then
            PhotoCapture.SignalToStop()
            Dim I As Integer = 0
            While PhotoCapture.IsRunning
                Thread.Sleep(100)
                I += 1
                If I = 25 Then
                    PhotoCapture.Stop()
                ElseIf I = 50 Then
                    MsgBox("Camera Not Responding")
                    Exit While
                End If
                Common.DoEvents()
            End While
            ' A final Stop runs after both a normal exit and a give-up exit from the wait loop.
            PhotoCapture.Stop()
        End If
    End Sub
End Module
