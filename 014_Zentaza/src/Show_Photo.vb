' Shows, takes and stores one tray photo for the medicine and pack named by Med_GUID and
' Pack_GUID, with Take_Photo_No picking photo 1 or 2. On load the form subscribes CAPTURAR_Event
' to PhotoCapture so camImage always holds the latest frame. View_Photos then shows any stored
' photo and the drug details, and takes a shot at once if nothing is stored. Validate_Btn saves
' the shot through Save_PTL_Photo, which updates or inserts the HIST_PTL_PHOTO row. Photos are
' stored as JPEG bytes written as a hex string and packed by Zip; UnZip undoes only that packing.
Imports Zentaza.Photo_Module
Imports System.IO
Imports AForge.Video
Imports Common

Public Class Show_Photo
    Private First_Time As Boolean = True
    Public Med_GUID As String = ""
    Public Pack_GUID As String = ""
    Public Pack_ID As String = ""
    ''' <summary>
    ''' Used only when a new HIST_PTL_PHOTO row is inserted; Nothing is stored as "1".
    ''' </summary>
    Public Board_SEQ As String
    Public Call_TSTMP As String
    ''' <summary>
    ''' Compared with 1 and 2 through VB's implicit conversion, so "1" and "2" select the photo.
    ''' </summary>
    Public Take_Photo_No As String

    Dim Board_Tot_Width As Single = 105
    Dim Board_Tot_Height As Single = 32.3
    Private Photo_Changed As Boolean = False

    ''' <summary>
    ''' Latest camera frame, written on the camera thread by CAPTURAR_Event and read under SyncLock
    ''' Me by CaptureCamera.
    ''' </summary>
    Private camImage As Bitmap
    ''' <summary>
    ''' Reused target of every capture, sized to the calibration rectangle in Load and disposed in
    ''' FormClosing.
    ''' </summary>
    Private CropImage As Bitmap

    ''' <summary>
    ''' Tag ends as "V" only when a stored photo was found, otherwise it keeps the "" set in Load,
    ''' which is what triggers the automatic capture at the end.
    ''' </summary>
    Sub View_Photos(Photo_No As Integer)
        Dim Drug_SQL_Con As New SQL_Cls.SQL_Connectors(1)
        Dim Temp_image As Image

        If Common.OpenConnection2(Drug_SQL_Con.Conn, Common.History_DataBase, True, True) = True Then

            Drug_SQL_Con.Cmd.CommandText = "SELECT PHOTO1 , PHOTO2, BOARD_SEQ FROM HIST_PTL_PHOTO WHERE MED_GUID = @MED_GUID AND PACK_GUID = @PACK_GUID"
            Drug_SQL_Con.Cmd.Parameters.Clear()
            Drug_SQL_Con.Cmd.Parameters.AddWithValue("@MED_GUID", If(Me.Med_GUID, ""))
            Drug_SQL_Con.Cmd.Parameters.AddWithValue("@PACK_GUID", If(Me.Pack_GUID, ""))

            Drug_SQL_Con.Rdr = Drug_SQL_Con.Cmd.ExecuteReader()
            ' If several rows match, the values from the last row read stay on screen.
            While Drug_SQL_Con.Rdr.Read = True
                Temp_image = My.Resources.No_Image
                If Photo_No = 1 Then
                    If Drug_SQL_Con.Rdr.Item(0).ToString.Trim.Length > 0 Then
                        ' Stored text is unpacked by UnZip and the result is handed to
                        ' Return_Image to build the picture.
                        Temp_image = Cmn_NonSQL.Return_Image(UnZip(Drug_SQL_Con.Rdr.Item(0).ToString))
                        PictureBox1.Tag = "V"
                    End If
                    ' For photo 1 the caption appears only when PHOTO2 also holds data; otherwise
                    ' it is cleared.
                    If Drug_SQL_Con.Rdr.Item(1).ToString.Trim.Length > 0 Then
                        Label1.Text = "Photo #1 - In Sliding tray"
                    Else
                        Label1.Text = ""
                    End If

                Else
                    If Drug_SQL_Con.Rdr.Item(1).ToString.Trim.Length > 0 Then
                        Temp_image = Cmn_NonSQL.Return_Image(UnZip(Drug_SQL_Con.Rdr.Item(1).ToString))
                        Label1.Text = "Photo #2 - In Blister Pack"
                        PictureBox1.Tag = "V"
                    End If
                End If
                PictureBox1.BackgroundImage = Temp_image
            End While
            Drug_SQL_Con.Rdr.Close()

            ' The drug fields fill in independently of whether a photo row exists.
            Drug_SQL_Con.Cmd.CommandText = "SELECT DRUG_NAME, DRUG_DESC, INSTRUCT, NDC_NO FROM HIST_MEDS WHERE GUID = @MED_GUID"
            Drug_SQL_Con.Cmd.Parameters.Clear()
            Drug_SQL_Con.Cmd.Parameters.AddWithValue("@MED_GUID", If(Me.Med_GUID, ""))
            Drug_SQL_Con.Rdr = Drug_SQL_Con.Cmd.ExecuteReader()
            While Drug_SQL_Con.Rdr.Read = True
                Drug_Name.Text = Drug_SQL_Con.Rdr.Item(0).ToString
                Drug_Desc.Text = Drug_SQL_Con.Rdr.Item(1).ToString
                Drug_Instr.Text = Drug_SQL_Con.Rdr.Item(2).ToString
                Pill_Image.Image = Common.Find_Pill_Image(-1, Drug_SQL_Con.Rdr.Item(3).ToString)
            End While
            Drug_SQL_Con.Rdr.Close()

            Drug_SQL_Con.Conn.Close()
        End If
        Drug_SQL_Con.Dispose()
        ' This runs after the connection is disposed, so an automatic capture happens even when
        ' the database could not be opened.
        If Me.Take_Photo_No = 1 And PictureBox1.Tag = "" Then
            Label1.Text = "Photo #1 - In Sliding tray"
            CaptureCamera()
        ElseIf Me.Take_Photo_No = 2 And PictureBox1.Tag = "" Then
            Label1.Text = "Photo #2 - In Blister Pack"
            CaptureCamera()
        End If
    End Sub

    ''' <summary>
    ''' Copies the calibration rectangle out of the latest frame into CropImage and marks the
    ''' picture as new.
    ''' </summary>
    Public Sub CaptureCamera()
        Try
            ' When the camera is not yet running, a wait dialog is shown for 2 s so exposure and
            ' focus can settle; errors here are ignored so the crop is still tried.
            If PhotoCapture.IsRunning = False Then
                Photo_Wait.Show(Me)
                Photo_Wait.Label2.Text = "Adjusting Image and Focus"
                Common.DoEvents()
                Threading.Thread.Sleep(2000)
                First_Time = False
                Photo_Wait.Hide()
            End If
        Catch ex As Exception

        End Try
        Try
            Using g As Graphics = Graphics.FromImage(CropImage)
                Dim Crop1 = Config.Common.Camera_Calibration
                SyncLock Me
                    ' Source and destination rectangles have the same size, so pixels are copied
                    ' 1:1: with calibration at X=100, Y=50, 640x480, frame pixels 100–739 across
                    ' and 50–529 down land at 0–639 and 0–479; with no frame yet, camImage is
                    ' Nothing and the error message is shown.
                    g.DrawImage(camImage, New Rectangle(0, 0, Config.Common.Camera_Calibration.Width, Config.Common.Camera_Calibration.Height), Crop1, GraphicsUnit.Pixel)
                End SyncLock

                ' "P" marks a fresh capture, as opposed to "V" for a stored photo.
                PictureBox1.Tag = "P"
                PictureBox1.BackgroundImage = CropImage
                My.Computer.Audio.Play(My.Resources.camera_shutter_click_01, AudioPlayMode.Background)
                Photo_Changed = True
                Validate_Btn.Visible = True
            End Using
        Catch ex As Exception
            MsgBox("Error taking Image : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True without touching the database when no new photo was taken, and False when the
    ''' connection fails or a database step throws.
    ''' </summary>
    Public Function Save_PTL_Photo(ByVal Photo_No As Integer) As Boolean
        Save_PTL_Photo = True

        If Photo_Changed = True Then
            Dim Photo_SQL_Con As New SQL_Cls.SQL_Connectors(1)
            Dim Records_No As Integer = 0
            If Common.OpenConnection2(Photo_SQL_Con.Conn, Common.History_DataBase, True, True) = True Then

                Try
                    Dim Temp_image As Image = Nothing
                    Temp_image = PictureBox1.BackgroundImage
                    If Not Temp_image Is Nothing Then

                        Dim ms As New System.IO.MemoryStream
                        ' Whatever picture is on screen is re-encoded as JPEG before it is stored.
                        Temp_image.Save(ms, Drawing.Imaging.ImageFormat.Jpeg)
                        Dim byteImage As Byte() = ms.ToArray()
                        ms.Dispose()

                        Dim Photo1_Text, Photo2_Text As String

                        If Photo_No = 1 Then
                            ' Each byte becomes two hex digits with the dashes removed, for
                            ' example bytes FF D8 give "FFD8", and that text is packed by Zip.
                            Photo1_Text = Zip(BitConverter.ToString(byteImage).Replace("-", ""))
                            Photo2_Text = ""
                        Else
                            Photo1_Text = ""
                            Photo2_Text = Zip(BitConverter.ToString(byteImage).Replace("-", ""))
                        End If
                        byteImage = Nothing

                        Photo_SQL_Con.Trx = Photo_SQL_Con.Conn.BeginTransaction
                        Photo_SQL_Con.Cmd.Transaction = Photo_SQL_Con.Trx

                        Photo_SQL_Con.Cmd.Parameters.Clear()
                        ' An update writes only the chosen column, so the other photo already in
                        ' the row stays unchanged.
                        If Photo_No = 1 Then
                            Photo_SQL_Con.Cmd.CommandText = "UPDATE HIST_PTL_PHOTO SET PHOTO1 = @PHOTO1 WHERE MED_GUID = @MED_GUID AND PACK_GUID = @PACK_GUID"
                            Photo_SQL_Con.Cmd.Parameters.AddWithValue("@PHOTO1", Photo1_Text)
                        Else
                            Photo_SQL_Con.Cmd.CommandText = "UPDATE HIST_PTL_PHOTO SET PHOTO2 =@PHOTO2 WHERE MED_GUID = @MED_GUID AND PACK_GUID = @PACK_GUID"
                            Photo_SQL_Con.Cmd.Parameters.AddWithValue("@PHOTO2", Photo2_Text)
                        End If
                        Photo_SQL_Con.Cmd.Parameters.AddWithValue("@MED_GUID", If(Me.Med_GUID, ""))
                        Photo_SQL_Con.Cmd.Parameters.AddWithValue("@PACK_GUID", If(Me.Pack_GUID, ""))

                        Try
                            Records_No = Photo_SQL_Con.Cmd.ExecuteNonQuery()
                            Photo_SQL_Con.Trx.Commit()
                        Catch ex As Exception
                            Common.Send_Error(Reflection.MethodBase.GetCurrentMethod.Name, Photo_SQL_Con.Cmd.CommandText, ex.Message)
                            Save_PTL_Photo = False
                            ' A failed update skips the insert and goes straight to closing the
                            ' connection.
                            GoTo Close_Connection
                        End Try

                        ' Zero updated rows means no row exists for this medicine and pack yet, so
                        ' a new one is inserted with the other photo column set to "".
                        If Records_No = 0 Then
                            Photo_SQL_Con.Cmd.CommandText = "INSERT INTO HIST_PTL_PHOTO (CALL_TSTAMP, PACK_GUID, PACK_ID, MED_GUID, BOARD_SEQ, PHOTO1, PHOTO2) VALUES ("
                            Photo_SQL_Con.Cmd.CommandText &= "@CALL_TSTAMP,"
                            Photo_SQL_Con.Cmd.CommandText &= "@PACK_GUID,"
                            Photo_SQL_Con.Cmd.CommandText &= "@PACK_ID,"
                            Photo_SQL_Con.Cmd.CommandText &= "@MED_GUID,"
                            Photo_SQL_Con.Cmd.CommandText &= "@BOARD_SEQ,"
                            Photo_SQL_Con.Cmd.CommandText &= "@PHOTO1,"
                            Photo_SQL_Con.Cmd.CommandText &= "@PHOTO2)"
                            Photo_SQL_Con.Cmd.Parameters.Clear()
                            Photo_SQL_Con.Cmd.Parameters.AddWithValue("@CALL_TSTAMP", If(Call_TSTMP, ""))
                            Photo_SQL_Con.Cmd.Parameters.AddWithValue("@PACK_GUID", If(Pack_GUID, ""))
                            Photo_SQL_Con.Cmd.Parameters.AddWithValue("@PACK_ID", If(Pack_ID, ""))
                            Photo_SQL_Con.Cmd.Parameters.AddWithValue("@MED_GUID", If(Med_GUID, ""))
                            Photo_SQL_Con.Cmd.Parameters.AddWithValue("@BOARD_SEQ", If(Board_SEQ, "1"))
                            Photo_SQL_Con.Cmd.Parameters.AddWithValue("@PHOTO1", Photo1_Text)
                            Photo_SQL_Con.Cmd.Parameters.AddWithValue("@PHOTO2", Photo2_Text)
                            Photo_SQL_Con.Cmd.ExecuteNonQuery()
                        End If

                    End If
                Catch exx As Exception
                    Common.Send_Error(Reflection.MethodBase.GetCurrentMethod.Name, "", exx.Message)
                    Save_PTL_Photo = False
                End Try
' Reached after a normal run, a caught error, or the GoTo from a failed update, so the connection
' is closed on each of these paths.
Close_Connection:
                Photo_SQL_Con.Conn.Close()
            Else
                Save_PTL_Photo = False
            End If
            Photo_SQL_Con.Dispose()
        End If
    End Function

    ''' <summary>
    ''' Result is Base64 of a 4-byte length prefix followed by the GZip data, where the prefix is
    ''' the UTF-16 byte count of the input: "AB" has 4 bytes, so the prefix holds 4.
    ''' </summary>
    Public Shared Function Zip(text As String) As String
        Dim inBuffer = System.Text.Encoding.Unicode.GetBytes(text)
        Dim ms = New MemoryStream()
        ' The stream is left open so the compressed bytes can be read back after the GZip stream
        ' is closed and flushed.
        Using zip_ = New IO.Compression.GZipStream(ms, IO.Compression.CompressionLevel.Optimal, True)
            zip_.Write(inBuffer, 0, inBuffer.Length)
        End Using
        ms.Position = 0
        Dim outStream = New MemoryStream()
        Dim compressed = New Byte(ms.Length - 1) {}
        ms.Read(compressed, 0, compressed.Length)
        Dim gzBuffer = New Byte(compressed.Length + 3) {}
        Buffer.BlockCopy(compressed, 0, gzBuffer, 4, compressed.Length)
        ' BitConverter writes the length in the machine's byte order, which UnZip reads back the
        ' same way.
        Buffer.BlockCopy(BitConverter.GetBytes(inBuffer.Length), 0, gzBuffer, 0, 4)
        Return Convert.ToBase64String(gzBuffer)
    End Function

    ''' <summary>
    ''' Reverses Zip; any text that fails to decode or decompress is returned unchanged.
    ''' </summary>
    Public Shared Function UnZip(compressedText As String) As String
        Try
            Dim gzBuffer = Convert.FromBase64String(compressedText)
            Using ms = New MemoryStream()
                ' The prefix sizes the output buffer, and only the bytes after it are
                ' decompressed.
                Dim msgLength = BitConverter.ToInt32(gzBuffer, 0)
                ms.Write(gzBuffer, 4, gzBuffer.Length - 4)

                Dim Buffer = New Byte(msgLength - 1) {}

                ms.Position = 0
                Using zip_ = New IO.Compression.GZipStream(ms, IO.Compression.CompressionMode.Decompress)
                    Dim Offset As Integer = 0
                    Dim Count As Integer = 1
                    ' Reads repeat because one GZip read may return fewer bytes than asked; the
                    ' loop stops when the buffer is full or a read returns 0.
                    While Offset < Buffer.Length And Count > 0
                        Count = zip_.Read(Buffer, Offset, Buffer.Length - Offset)
                        Offset += Count
                    End While
                End Using
                Return System.Text.Encoding.Unicode.GetString(Buffer, 0, Buffer.Length)
            End Using
        Catch ex As Exception
            Return compressedText
        End Try
    End Function
    Private Sub Validate_Photo1(sender As Object, e As EventArgs) Handles Validate_Btn.Click
        ' The dialog closes with OK only when Save_PTL_Photo succeeds.
        If Save_PTL_Photo(Me.Take_Photo_No) = False Then
            MsgBox("Error saving Image")
            Exit Sub
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Take_Photo_Dialog_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim Counter As Integer = 0

        PictureBox1.BackgroundImage = Nothing
        PictureBox1.Tag = ""
        camImage = Nothing
        ' CropImage must match the calibration size because CaptureCamera draws into exactly that
        ' rectangle.
        CropImage = New Bitmap(Config.Common.Camera_Calibration.Width, Config.Common.Camera_Calibration.Height)

        AddHandler PhotoCapture.NewFrame, New NewFrameEventHandler(AddressOf CAPTURAR_Event)
        PhotoCapture.Start()
        ' Blocks the UI thread until CAPTURAR_Event stores a first frame, at most about 5 s
        ' (Counter). It must finish before View_Photos, which may crop camImage; with no frame,
        ' CaptureCamera reports the error.
        While camImage Is Nothing And Counter < 50
            Threading.Thread.Sleep(100)
            Counter += 1
        End While

        Validate_Btn.Visible = False
        Photo_Changed = False

        ' At this point Validate_Btn is hidden and Photo_Changed is False, and only a capture
        ' changes them.
        View_Photos(Me.Take_Photo_No)

        ' The manual capture button is hidden only when PTL_Photo is 0 and Stats_Abbrev is "VFA";
        ' a zero calibration width disables it instead.
        If Config.Common.PTL_Photo = 0 And Stats_Abbrev = "VFA" Then
            Take_Photo_Btn.Visible = False
        Else
            Take_Photo_Btn.Visible = True
            If Config.Common.Camera_Calibration.Width = 0 Then
                Take_Photo_Btn.Text = "Calibration Required !"
                Take_Photo_Btn.Enabled = False
            End If
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Take_Photo_Btn.Click
        PictureBox1.BackgroundImage = Nothing
        Common.DoEvents()
        CaptureCamera()
    End Sub

    Private Sub Cancel_Button2_Click(sender As Object, e As EventArgs) Handles Cancel_Btn.Click
        ' Confirmation is asked only when an unsaved capture exists.
        If Photo_Changed = True Then
            If MsgBox("New Photo has been taken" & vbCrLf & vbCrLf & "Are you sure you want to Cancel ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Runs on the camera's thread for each frame, so it only swaps the stored bitmap and never
    ''' touches controls.
    ''' </summary>
    Public Sub CAPTURAR_Event(sender As Object, eventArgs As NewFrameEventArgs)
        Try
            Dim Old_Image As Bitmap
            SyncLock Me
                Old_Image = camImage
                ' The frame is cloned because the original is disposed below, after the handler
                ' has used it.
                camImage = DirectCast(eventArgs.Frame.Clone(), Bitmap)
            End SyncLock
            ' The old frame is disposed outside the lock, after camImage already points to the new
            ' one, so a crop running under the lock never uses a disposed bitmap.
            If Old_Image IsNot Nothing Then Old_Image.Dispose()
            eventArgs.Frame.Dispose()
        Catch e As Exception
            'Do Nothing, will catch it next time      
        End Try

    End Sub

    Private Sub Show_Photo_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        Stop_Camera()
        CropImage.Dispose()
        ' VB matches a new delegate to the same method on the same object, so this removes the
        ' handler added in Load.
        RemoveHandler PhotoCapture.NewFrame, New NewFrameEventHandler(AddressOf CAPTURAR_Event)

    End Sub
End Class
