' Shows a medication pack's photos, captures a new one from a shared video source and stores it.
' Load reads the stored photo for the pack or its meds from the history database. It then
' subscribes CAPTURAR_Event so that incoming frames land in camImage. CaptureCamera waits for a
' frame, crops it to the calibration rectangle into CropImage and shows it. Save_PTL_Photo
' compresses that crop and updates or inserts the history rows. PictureBox1.Tag tracks what is
' displayed: "" for nothing yet, "V" for a stored photo, "P" for a capture or placeholder.
Imports AForge
Imports AForge.Video
Imports AForge.Video.DirectShow
Imports Common.SQL_Cls
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.IO.Compression
Imports System.Drawing.Imaging
Imports System.Data.SQLite
Public Class Show_Photo
    Private First_Time As Boolean = True
    ''' <summary>
    ''' Pasted after "IN " in SQL text, and Save_PTL_Photo strips quotes and parentheses and splits
    ''' it on commas, so it must be a parenthesized, comma-separated list of quoted GUIDs such as
    ''' ('A','B').
    ''' </summary>
    Public Med_GUIDS As String = ""
    Public Pack_GUID As String = ""
    Public Pack_ID As String = ""
    ''' <summary>
    ''' 99 selects the single pack-level photo row; lower values select per-medication rows.
    ''' </summary>
    Public Board_SEQ As Integer
    Public Call_TSTMP As String
    Public Take_Photo_No As String
    Private Board_Tot_Width As Single = 105
    Private Board_Tot_Height As Single = 32.3
    ''' <summary>
    ''' Set only by a successful capture; it gates both saving and the cancel confirmation.
    ''' </summary>
    Private Photo_Changed As Boolean = False
    ''' <summary>
    ''' Latest frame from the video source, replaced by CAPTURAR_Event and read by CaptureCamera.
    ''' </summary>
    Private camImage As Bitmap
    ''' <summary>
    ''' Sized to the calibration rectangle in Load and disposed on closing; it holds the crop that
    ''' gets saved.
    ''' </summary>
    Private CropImage As Bitmap
    Private Sleep_completed As Boolean = False
    ''' <summary>
    ''' Makes the first capture after Load wait longer, 750 ms instead of 500 ms.
    ''' </summary>
    Private First_Photo As Boolean = True
    ''' <summary>
    ''' Counts failed waits within one CaptureCamera call; reaching 5 closes the form.
    ''' </summary>
    Private Camera_try As Integer = 0

    ''' <summary>
    ''' Runs after Load, so the label is set here only if View_Photos found no stored photo and left
    ''' Tag at "". A capture starts right away, before the button is checked for calibration.
    ''' </summary>
    Sub Take_The_Picture() Handles Me.Shown
        If Take_Photo_No = 1 And PictureBox1.Tag = "" Then
            Label1.Text = "Photo #1 - In Sliding tray"
        ElseIf Take_Photo_No = 2 And PictureBox1.Tag = "" Then
            Label1.Text = "Photo #2 - In Blister Pack"
        End If
        CaptureCamera()

        If Config.Common.PTL_Photo = 0 Then
            Take_Photo_Btn.Visible = False
        Else
            Take_Photo_Btn.Visible = True
            If Config.Common.Camera_Calibration.Width = 0 Or PhotoCapture Is Nothing Then
                Take_Photo_Btn.Text = "Calibration Required !"
                Take_Photo_Btn.Enabled = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Each returned row overwrites the picture, so the last row wins; a row whose photo column is
    ''' blank sets the picture to Nothing.
    ''' </summary>
    Sub View_Photos(ByVal Photo_No As Integer)

        Dim SQL = New Common.SQL_Cls.SQL_Connectors(1)

        If Common.OpenConnection2(SQL.Conn, Common.History_DataBase) = True Then

            If Board_SEQ = 99 Then
                SQL.Cmd.CommandText = "SELECT PHOTO1 , PHOTO2, BOARD_SEQ FROM HIST_PTL_PHOTO WHERE PACK_GUID = @PACK_GUID AND BOARD_SEQ = 99"
            Else
                SQL.Cmd.CommandText = "SELECT PHOTO1 , PHOTO2, BOARD_SEQ, PHOTO1_RES, PHOTO2_RES " &
                            "FROM HIST_PTL_PHOTO WHERE MED_GUID IN " & Med_GUIDS & " AND PACK_GUID = @PACK_GUID AND BOARD_SEQ < 99"
            End If
            SQL.Cmd.Parameters.Clear()
            ' If(Pack_GUID, "") binds an empty string when the field is Nothing, because a Nothing
            ' value would not bind as text.
            SQL.Cmd.Parameters.AddWithValue("@PACK_GUID", If(Pack_GUID, ""))


            SQL.Rdr = SQL.Cmd.ExecuteReader()

            Do While SQL.Rdr.Read

                Dim Image_1 As Image = Nothing
                If Photo_No = 1 Then
                    If CType(SQL.Rdr(0), String).Trim.Length > 0 Then
                        ' UnZip restores the hex text that Save_PTL_Photo compressed; Return_Image
                        ' turns it into an image.
                        Image_1 = Cmn_NonSQL.Return_Image(UnZip(CType(SQL.Rdr(0), String)))
                        PictureBox1.Tag = "V"
                    End If
                    ' Photo 1 of the pack-level row (BOARD_SEQ 99) is the final photo of the whole
                    ' pack.
                    If CType(SQL.Rdr(0), String).Trim.Length > 0 And CType(SQL.Rdr(2), Integer) = 99 Then
                        Label1.Text = "Final Pack Photo"
                    ElseIf CType(SQL.Rdr(0), String).Trim.Length > 0 Then
                        Label1.Text = "Photo #1 - In Sliding tray"
                    Else
                        Label1.Text = ""
                    End If
                Else
                    If CType(SQL.Rdr(1), String).Trim.Length > 0 Then
                        Image_1 = Cmn_NonSQL.Return_Image(UnZip(CType(SQL.Rdr(1), String)))
                        Label1.Text = "Photo #2 - In Blister Pack"
                    End If
                End If
                PictureBox1.BackgroundImage = Image_1
            Loop
            SQL.Rdr.Close()
            SQL.Cmd.Parameters.Clear()

            If Board_SEQ = 99 Then
                Drug_Name.Text = "ALL Drugs Together"
                Drug_Desc.Text = ""
                Drug_Instr.Text = ""
                Pill_Image.Image = Nothing
            Else

                ' DISTINCT still leaves one row per drug, and the loop keeps only the last row's
                ' text and pill image.
                SQL.Cmd.CommandText = "SELECT DISTINCT DRUG_NAME, DRUG_DESC, INSTRUCT, NDC_NO " &
                                      "FROM HIST_MEDS WHERE GUID IN " & Med_GUIDS

                SQL.Rdr = SQL.Cmd.ExecuteReader()

                Do While SQL.Rdr.Read
                    Drug_Name.Text = CType(SQL.Rdr(0), String)
                    Drug_Desc.Text = CType(SQL.Rdr(1), String)
                    Drug_Instr.Text = CType(SQL.Rdr(2), String)

                    Pill_Image.Image = Common.Find_Pill_Image(-1, CType(SQL.Rdr(3), String))

                Loop
                SQL.Rdr.Close()
            End If
            SQL.Conn.Close()
        End If
        SQL.Dispose()
    End Sub
    Public Sub Sleep_Complete()
        Sleep_completed = True
    End Sub
    ''' <summary>
    ''' Blocks the calling thread, polling every 20 ms until the helper raises Sleep_Success, which
    ''' sets Sleep_completed through Sleep_Complete.
    ''' </summary>
    Sub Force_Sleep(ByVal Tim As Integer)
        Using Sleois As New Thread_Sleep
            AddHandler Sleois.Sleep_Success, AddressOf Sleep_Complete
            ' The flag is cleared before Sleep_Now so that a completion raised during that call is
            ' not lost.
            Sleep_completed = False
            Sleois.Sleep_Now(Tim)
            Do Until Sleep_completed = True
                System.Threading.Thread.Sleep(20)
            Loop
            RemoveHandler Sleois.Sleep_Success, AddressOf Sleep_Complete
        End Using
    End Sub
    ''' <summary>
    ''' Loops through capture_again until CAPTURAR_Event has supplied a frame. Example with a
    ''' running source and no frames: the first pass waits 750 ms without counting. Each later pass
    ''' waits 500 ms and increments Camera_try, so the fifth 500 ms wait (about 3.25 s in all)
    ''' closes the form.
    ''' </summary>
    Sub CaptureCamera()

        Common.DoEvents()
        Camera_try = 0

capture_again:
        Try
            ' A stopped source is restarted after the picture is reset to the No_Image resource.
            ' camImage is cleared so that only a frame from the new run can end the loop.
            If Not PhotoCapture.IsRunning Then
                If Not Data_Loading.Visible Then
                    Data_Loading.Label1.Text = "Waiting for Camera ..."
                    Data_Loading.Show(Me)
                    Data_Loading.Location = Me.Location
                    Common.DoEvents()
                End If
                Camera_try += 1
                If Camera_try = 5 Then
                    Data_Loading.Hide()
                    MsgBox("Camera Disconnected.  Exiting")
                    GoTo Close_Photo
                End If
                If PictureBox1.BackgroundImage IsNot Nothing Then
                    PictureBox1.Tag = "P"
                    PictureBox1.BackgroundImage.Dispose()
                    PictureBox1.BackgroundImage = My.Resources.No_Image
                End If
                camImage = Nothing
                Common.DoEvents()
                Stop_Camera()
                PhotoCapture.Start()
                Force_Sleep(750)
            Else
                If First_Photo = True Then
                    Force_Sleep(750)
                    First_Photo = False
                Else
                    Force_Sleep(500)
                    First_Photo = False
                    Camera_try += 1
                    If Camera_try = 5 Then
                        Data_Loading.Hide()
                        MsgBox("Camera Disconnected.  Exiting")
                        GoTo Close_Photo
                    End If
                End If
            End If
        Catch ex As Exception
            Camera_try += 1
            If Camera_try >= 5 Then
                Data_Loading.Hide()
                MsgBox("Camera Disconnected.  Exiting")
                GoTo Close_Photo
            End If
        End Try
        ' The handler is detached before the crop so that CAPTURAR_Event cannot dispose or replace
        ' camImage while it is being drawn.
        If Not camImage Is Nothing Then
            If Data_Loading.Visible Then Data_Loading.Hide()
            Camera_try = 0
            Wait_Label.Visible = False
            Common.DoEvents()
            RemoveHandler PhotoCapture.NewFrame, AddressOf CAPTURAR_Event
            Try
                Using g As Graphics = Graphics.FromImage(CropImage)
                    ' Copies the calibration rectangle of the frame to the top-left of CropImage
                    ' at the same pixel size, which matches the size CropImage got in Load.
                    g.DrawImage(camImage, New Rectangle(0, 0, Config.Common.Camera_Calibration.Width, Config.Common.Camera_Calibration.Height), Config.Common.Camera_Calibration, GraphicsUnit.Pixel)

                    PictureBox1.Tag = "P"
                    If PictureBox1.BackgroundImage IsNot Nothing Then
                        PictureBox1.BackgroundImage.Dispose()
                    End If

                    ' A clone is shown, so the picture box and CropImage never share a bitmap;
                    ' disposing the displayed image later leaves the saved crop intact.
                    PictureBox1.BackgroundImage = CType(CropImage.Clone(), Image)
                    My.Computer.Audio.Play(My.Resources.camera_shutter_click_01, AudioPlayMode.Background)
                    Photo_Changed = True
                    Validate_Btn.Visible = True
                End Using
            Catch ex As Exception
                ' On a drawing failure the frame is dropped, the handler is reattached and the
                ' wait starts over.
                If PictureBox1.BackgroundImage IsNot Nothing Then
                    PictureBox1.Tag = "P"
                    PictureBox1.BackgroundImage.Dispose()
                    PictureBox1.BackgroundImage = My.Resources.No_Image
                End If
                camImage = Nothing
                Common.DoEvents()
                AddHandler PhotoCapture.NewFrame, AddressOf CAPTURAR_Event
                GoTo capture_again
            End Try
        Else
            GoTo capture_again
        End If
        ' Reattached so later frames keep updating camImage for the next Take_Photo_Btn press.
        AddHandler PhotoCapture.NewFrame, AddressOf CAPTURAR_Event
        Exit Sub
Close_Photo:
        Me.Close()
    End Sub
    ''' <summary>
    ''' Returns True without touching the database when no new photo was taken. It returns False
    ''' when the connection cannot open or the update or insert throws.
    ''' </summary>
    Public Function Save_PTL_Photo(ByVal Photo_No As Integer) As Boolean
        Save_PTL_Photo = True
        If Photo_Changed = True Then
            Dim SQL = New Common.SQL_Cls.SQL_Connectors(1)
            Dim Rec_affected As Integer = 0

            Dim Res_Saved As Char = "H"
            ' Maps Camera_Resolution 1, 2 and 3 to H, F and U; any other value keeps H.
            Select Case Camera_Resolution
                Case 1
                    Res_Saved = "H"
                Case 2
                    Res_Saved = "F"
                Case 3
                    Res_Saved = "U"
            End Select

            If Common.OpenConnection2(SQL.Conn, Common.History_DataBase) Then
                Try
                    If CropImage Is Nothing = False Then
                        Dim Ph1 As String
                        Dim Ph2 As String
                        Dim memStream As New MemoryStream
                        CropImage.Save(memStream, Imaging.ImageFormat.Jpeg)
                        Dim bytes As Byte() = memStream.ToArray
                        memStream.Dispose()

                        If Photo_No = 1 Or Board_SEQ = 99 Then
                            ' Each JPEG byte becomes two hex characters before Zip. A 1,000-byte
                            ' JPEG therefore becomes 2,000 characters, or 4,000 UTF-16 bytes,
                            ' before compression.
                            Ph1 = Zip(BitConverter.ToString(bytes).Replace("-", ""))
                            Ph2 = ""
                        Else
                            Ph1 = ""
                            Ph2 = Zip(BitConverter.ToString(bytes).Replace("-", ""))
                        End If
                        bytes = Nothing

                        Rec_affected = 0
                        ' With Board_SEQ 99 the update targets the pack-level row, so the insert
                        ' below runs only when that row does not exist yet.
                        If Board_SEQ <= 99 Then
                            SQL.Cmd.Parameters.Clear()
                            If Board_SEQ = 99 Then
                                SQL.Cmd.CommandText = "UPDATE HIST_PTL_PHOTO SET PHOTO1 = @PHOTO,"
                                SQL.Cmd.CommandText += " PHOTO1_RES = @RES"
                                SQL.Cmd.CommandText += " WHERE PACK_GUID = @PACK_GUID AND BOARD_SEQ = 99"
                                SQL.Cmd.Parameters.AddWithValue("@PHOTO", Ph1)
                            ElseIf Photo_No = 1 Then
                                SQL.Cmd.CommandText = "UPDATE HIST_PTL_PHOTO SET PHOTO1 = @PHOTO,"
                                SQL.Cmd.CommandText += " PHOTO1_RES = @RES"
                                SQL.Cmd.CommandText += " WHERE MED_GUID IN " & Med_GUIDS & " AND PACK_GUID = @PACK_GUID"
                                SQL.Cmd.Parameters.AddWithValue("@PHOTO", Ph1)
                            ElseIf Photo_No = 2 Then
                                SQL.Cmd.CommandText = "UPDATE HIST_PTL_PHOTO SET PHOTO2 = @PHOTO,"
                                SQL.Cmd.CommandText += " PHOTO2_RES = @RES"
                                SQL.Cmd.CommandText += " WHERE MED_GUID IN " & Med_GUIDS & " AND PACK_GUID = @PACK_GUID"
                                SQL.Cmd.Parameters.AddWithValue("@PHOTO", Ph2)
                            End If
                            SQL.Cmd.Parameters.AddWithValue("@RES", Res_Saved.ToString)
                            SQL.Cmd.Parameters.AddWithValue("@PACK_GUID", If(Pack_GUID, ""))
                            Try
                                SQL.Trx = SQL.Conn.BeginTransaction
                                SQL.Cmd.Transaction = SQL.Trx
                                ' Rec_affected tells the code below whether matching rows already
                                ' existed.
                                Rec_affected = SQL.Cmd.ExecuteNonQuery()
                                SQL.Trx.Commit()
                            Catch ex As Exception
                                Common.Send_Error(System.Reflection.MethodInfo.GetCurrentMethod.Name, SQL.Cmd.CommandText, ex.Message)
                                Save_PTL_Photo = False
                                GoTo Connections_Close
                            End Try
                        End If

                        If Rec_affected = 0 Then

                            ' Inserts one row per listed medication, each with the same photo.
                            ' Splitting an empty Med_GUIDS still yields one empty element, so one
                            ' row with a blank MED_GUID is written.
                            Dim Med_GUID_Array() As String = Split(Med_GUIDS.Replace("'", "").Replace("(", "").Replace(")", ""), ",")

                            For x As Integer = 0 To Med_GUID_Array.Length - 1
                                SQL.Cmd.Parameters.Clear()
                                SQL.Cmd.CommandText = "INSERT INTO HIST_PTL_PHOTO " &
                                                "(CALL_TSTAMP, PACK_GUID, PACK_ID, MED_GUID, " &
                                                 "BOARD_SEQ, PHOTO1, PHOTO2, PHOTO1_RES, PHOTO2_RES) VALUES ("
                                SQL.Cmd.CommandText += "@CALL_TSTAMP,"
                                SQL.Cmd.CommandText += "@PACK_GUID,"
                                SQL.Cmd.CommandText += "@PACK_ID,"
                                SQL.Cmd.CommandText += "@MED_GUID,"
                                ' Board_SEQ is placed in the SQL as literal text rather than as a
                                ' parameter.
                                SQL.Cmd.CommandText += Board_SEQ.ToString & ","
                                SQL.Cmd.CommandText += "@PHOTO1,"
                                SQL.Cmd.CommandText += "@PHOTO2,"
                                SQL.Cmd.CommandText += "@PHOTO1_RES,"
                                SQL.Cmd.CommandText += "@PHOTO2_RES)"
                                SQL.Cmd.Parameters.AddWithValue("@CALL_TSTAMP", If(Call_TSTMP, ""))
                                SQL.Cmd.Parameters.AddWithValue("@PACK_GUID", If(Pack_GUID, ""))
                                SQL.Cmd.Parameters.AddWithValue("@PACK_ID", If(Pack_ID, ""))
                                SQL.Cmd.Parameters.AddWithValue("@MED_GUID", Med_GUID_Array(x))
                                SQL.Cmd.Parameters.AddWithValue("@PHOTO1", Ph1)
                                SQL.Cmd.Parameters.AddWithValue("@PHOTO2", Ph2)
                                ' Both resolution columns receive the same code even though only
                                ' one photo column is filled.
                                SQL.Cmd.Parameters.AddWithValue("@PHOTO1_RES", Res_Saved.ToString)
                                SQL.Cmd.Parameters.AddWithValue("@PHOTO2_RES", Res_Saved.ToString)

                                ' These inserts run outside a transaction; an exception here goes
                                ' to the outer Catch, which logs a stack trace.
                                SQL.Cmd.ExecuteNonQuery()
                            Next
                        End If
                    End If

                Catch ex As Exception
                    Dim st2 As New StackTrace(ex, True)
                    Common.Send_Error(System.Reflection.MethodInfo.GetCurrentMethod.Name, "", ex.Message, st2)
                    Save_PTL_Photo = False
                End Try
Connections_Close:
                SQL.Cmd.Parameters.Clear()
                SQL.Conn.Close()
            Else
                Save_PTL_Photo = False
            End If
            SQL.Dispose()
        End If
    End Function
    ''' <summary>
    ''' Output is Base64 of a 4-byte prefix followed by GZip data. The prefix holds the byte length
    ''' of the UTF-16 input, in machine byte order; for "AB" it is 4.
    ''' </summary>
    Shared Function Zip(ByVal text As String) As String
        Dim buffer As Byte() = System.Text.Encoding.Unicode.GetBytes(text)
        Dim ms As New MemoryStream()

        ' leaveOpen True keeps ms usable after the GZip stream is disposed, and disposing it
        ' flushes the last compressed block.
        Using zipStream As New System.IO.Compression.GZipStream(ms, CompressionLevel.Optimal, True)
            zipStream.Write(buffer, 0, buffer.Length)
        End Using
        ms.Position = 0
        Dim outStream As New MemoryStream()
        Dim compressed As Byte() = New Byte(ms.Length - 1) {}
        ms.Read(compressed, 0, compressed.Length)

        Dim gzBuffer As Byte() = New Byte(compressed.Length + 3) {}
        System.Buffer.BlockCopy(compressed, 0, gzBuffer, 4, compressed.Length)
        System.Buffer.BlockCopy(BitConverter.GetBytes(buffer.Length), 0, gzBuffer, 0, 4)
        Return Convert.ToBase64String(gzBuffer)
    End Function

    ''' <summary>
    ''' Reads the prefix to size the output buffer, then reads until the buffer is full or the
    ''' stream ends. Any failure, such as input that is not Base64, returns the input unchanged, so
    ''' uncompressed text passes straight through.
    ''' </summary>
    Shared Function UnZip(ByVal compressedText As String) As String
        Try
            Dim gzBuffer As Byte() = Convert.FromBase64String(compressedText)
            Using ms As New MemoryStream()
                Dim msgLength As Integer = BitConverter.ToInt32(gzBuffer, 0)
                ms.Write(gzBuffer, 4, gzBuffer.Length - 4)

                Dim buffer As Byte() = New Byte(msgLength - 1) {}

                ms.Position = 0
                Using zipStream As New GZipStream(ms, CompressionMode.Decompress)
                    Dim total As Integer = 0
                    Dim n As Integer
                    Do
                        n = zipStream.Read(buffer, total, buffer.Length - total)
                        total += n
                    Loop While n > 0 AndAlso total < buffer.Length
                End Using

                Return System.Text.Encoding.Unicode.GetString(buffer, 0, buffer.Length)
            End Using
        Catch
            Return compressedText
        End Try
    End Function
    Private Sub Validate_Photo1(sender As Object, e As EventArgs) Handles Validate_Btn.Click
        ' On failure the form stays open with the capture intact, so the user can retry.
        If Not Me.Save_PTL_Photo(CInt(Take_Photo_No)) Then
            MsgBox("Photo could not be saved.")
            Exit Sub
        End If
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub Take_Photo_Dialog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PictureBox1.BackgroundImage = Nothing
        PictureBox1.Tag = ""
        camImage = Nothing
        ' Allocated once per dialog at the calibration size; CaptureCamera draws into it and
        ' FormClosing disposes it.
        CropImage = New Bitmap(Config.Common.Camera_Calibration.Width, Config.Common.Camera_Calibration.Height)
        ' Frames are subscribed and the source started only when a camera is connected. Otherwise
        ' CaptureCamera hits its retry path.
        If Camera_Connected Then
            AddHandler PhotoCapture.NewFrame, AddressOf CAPTURAR_Event
            If Not PhotoCapture.IsRunning Then
                PhotoCapture.Start()
            End If
        End If
        Validate_Btn.Visible = False
        Photo_Changed = False
        ' Shows stored photos before any capture, which decides the Tag value that
        ' Take_The_Picture checks.
        View_Photos(CInt(Take_Photo_No))
        First_Photo = True
        Wait_Label.Visible = True
        Common.DoEvents()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Take_Photo_Btn.Click
        CaptureCamera()
    End Sub

    Private Sub Cancel_Button2_Click(sender As Object, e As EventArgs) Handles Cancel_Btn.Click
        If Photo_Changed = True Then
            If MsgBox("New Photo has been taken" & vbNewLine & vbNewLine & "Are you sure you want to Cancel ?",
                                        MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Keeps its own clone of the event's frame, disposing the previous one first so that only one
    ''' frame is held. Exceptions are ignored.
    ''' </summary>
    Sub CAPTURAR_Event(sender As Object, eventArgs As NewFrameEventArgs)
        Try
            If (camImage Is Nothing = False) Then camImage.Dispose()
            camImage = CType(eventArgs.Frame.Clone, Bitmap)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Stops the shared source and unsubscribes this form. CropImage is disposed only here, so no
    ''' capture or save can follow.
    ''' </summary>
    Private Sub Show_Photo_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Stop_Camera()
        Me.CropImage.Dispose()
        RemoveHandler PhotoCapture.NewFrame, AddressOf CAPTURAR_Event
    End Sub
End Class
