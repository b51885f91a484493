' Displays the stored photos linked to a set of medication records. It reads rows from
' HIST_PTL_PHOTO in the database named by Photo_DB_to_Use and shows one row at a time, stepping
' with Previous and Next, or shows only the rows of one pack when Pack_GUID is set. The caller
' fills Med_GUIDS, Pack_GUID and Can_Delete before the form loads, because the load handler opens
' row 1 at once. Each row holds up to two compressed photos, which are decoded into PictureBox1
' and PictureBox2. A row whose BOARD_SEQ is 99 is labelled the final pack photo, and any other row
' gets drug details from a second query. Hovering over a photo shows an enlarged crop in
' PictureBox3 or PictureBox4, and the delete buttons blank one photo column or remove the whole
' row.
Imports System.Drawing.Imaging
Imports System.IO
Imports System.IO.Compression
Imports System.Text
Imports Zentaza.Main_Module
Imports System.Data.SQLite


Public Class Photo_Display
    Public Last_Board As Integer = 0
    ''' <summary>
    ''' Appended as raw text right after IN in every query, so it must already be a bracketed list
    ''' of SQL literals; a value of five characters or fewer also limits the first query in
    ''' View_Photos to BOARD_SEQ 99.
    ''' </summary>
    Public Med_GUIDS As String = ""
    ''' <summary>
    ''' Empty means every row for the medicines, with Prev and Next shown; otherwise a value longer
    ''' than 10 characters is matched against PACK_GUID and a shorter one against PACK_ID, while
    ''' both delete handlers always match PACK_GUID.
    ''' </summary>
    Public Pack_GUID As String = ""
    Public Call_TSTMP As String
    ''' <summary>
    ''' One-based position in BOARD_SEQ order of the row on screen; Next and Prev change it without
    ''' bounds checks and rely on the buttons being hidden at either end.
    ''' </summary>
    Public View_Photo_No As Integer
    ''' <summary>
    ''' Count of every row returned by the last View_Photos query, whichever row was displayed; used
    ''' to hide Next on the last row.
    ''' </summary>
    Public Nb_Photos As Integer = 0
    Public Can_Delete As Boolean = True
    Private Zoom_Level = 50
    ''' <summary>
    ''' Crop origin in image pixels from the last real mouse move. The wheel handler replays a move
    ''' without event args, and this origin is then reused so only the crop size changes. Both
    ''' magnifiers share it.
    ''' </summary>
    Private Last_X As Integer
    Private Last_Y As Integer

    ''' <summary>
    ''' Defaults to the history database; a caller can point the form at another database before it
    ''' loads.
    ''' </summary>
    Public Photo_DB_to_Use As String = Common.History_DataBase

    ''' <summary>
    ''' With the default -1, every returned row is applied in turn, so the photos of the last row
    ''' stay on screen; with a positive number only that row, counted in BOARD_SEQ order, is drawn.
    ''' </summary>
    Public Sub View_Photos(Optional Photo_No As Integer = -1)
        Dim SQL_Con As Common.SQL_Cls.SQL_Connectors = New Common.SQL_Cls.SQL_Connectors(1)

        Dim Nb_Photo As Integer = 0
        ' Shadows the field of the same name; holds the pack of the row actually displayed, for
        ' the drug-details query.
        Dim Pack_GUID As String = ""
        Dim Final_Pack As Boolean = False
        Try
        ' Reset first so a row without PHOTO1 does not keep showing the previous row's picture.
        PictureBox1.BackgroundImage = My.Resources.No_Image
        PictureBox2.Visible = True
        Label_Photo2.Visible = True
        If Me.Pack_GUID.Trim().Length > 0 Then
            Del_photo2.Visible = True
            Prev_Btn.Visible = False
            Next_Btn.Visible = False
        Else
            Prev_Btn.Visible = True
            Next_Btn.Visible = True
        End If
        If Common.OpenConnection2(SQL_Con.Conn, Photo_DB_to_Use, True, True) Then
            SQL_Con.Cmd.CommandText = "SELECT DISTINCT PHOTO1, PHOTO2, BOARD_SEQ, PACK_GUID, PHOTO1_RES, PHOTO2_RES " +
                                    "FROM HIST_PTL_PHOTO " +
                                    "WHERE MED_GUID IN " + Me.Med_GUIDS
            If Me.Pack_GUID.Trim.Length > 0 Then
                ' For example, a 36-character GUID is matched on PACK_GUID, while a short numeric
                ' id such as 1234 is matched on PACK_ID.
                If Me.Pack_GUID.Trim.Length > 10 Then
                    SQL_Con.Cmd.CommandText += " AND PACK_GUID = @PACK_GUID"
                Else
                    SQL_Con.Cmd.CommandText += " AND PACK_ID = @PACK_GUID"
                End If
                SQL_Con.Cmd.Parameters.AddWithValue("@PACK_GUID", Me.Pack_GUID)
            End If
            If Me.Med_GUIDS.Trim.Length <= 5 Then
                SQL_Con.Cmd.CommandText += " AND BOARD_SEQ = 99"
            End If
            SQL_Con.Cmd.CommandText += " ORDER BY BOARD_SEQ"
            SQL_Con.Rdr = SQL_Con.Cmd.ExecuteReader()
            While SQL_Con.Rdr.Read
                Nb_Photo += 1
                ' BOARD_SEQ 99 marks a final-pack row, but only the selected row (or any row when
                ' Photo_No is -1) sets the flag.
                If SQL_Con.Rdr(2) = 99 AndAlso (Photo_No = -1 Or Nb_Photo = Photo_No) Then
                    Final_Pack = True
                End If
                If SQL_Con.Rdr(0).ToString.Trim.Length > 0 Then
                    If Photo_No = -1 Or Nb_Photo = Photo_No Then
                        ' The stored column holds compressed text; UnZip restores it before
                        ' Cmn_NonSQL.Return_Image turns it into the displayed image.
                        Me.PictureBox1.BackgroundImage = Cmn_NonSQL.Return_Image(UnZip(SQL_Con.Rdr(0).ToString))
                        Me.Photo1_Res_PB.Visible = True
                        ' The resolution code picks the badge: H, F and U map to the three
                        ' resources, and any other value, including empty, hides the badge.
                        Select Case SQL_Con.Rdr(4).ToString
                            Case "H"
                                Me.Photo1_Res_PB.BackgroundImage = My.Resources.HD
                            Case "F"
                                Me.Photo1_Res_PB.BackgroundImage = My.Resources.Full_HD
                            Case "U"
                                Me.Photo1_Res_PB.BackgroundImage = My.Resources.Ultra_HD
                            Case Else
                                Me.Photo1_Res_PB.Visible = False
                        End Select
                        ' Fits the image into a 303 by 275 box. A portrait 600x800 image gets
                        ' height 275 and width 303*0.75 = 227; a landscape 800x600 image gets
                        ' width 303 and height 275*0.75 = 206.
                        If PictureBox1.BackgroundImage.Height > PictureBox1.BackgroundImage.Width Then
                            PictureBox1.Height = 275
                            PictureBox1.Width = 303 * (PictureBox1.BackgroundImage.Width / PictureBox1.BackgroundImage.Height)
                        Else
                            PictureBox1.Width = 303
                            PictureBox1.Height = 275 * (PictureBox1.BackgroundImage.Height / PictureBox1.BackgroundImage.Width)
                        End If
                        ' Keeps the magnifier 5 pixels to the right of the freshly resized photo,
                        ' aligned with its top edge.
                        PictureBox3.Location = New Point(Me.PictureBox1.Location.X + Me.PictureBox1.Size.Width + 5,
                                                     Me.PictureBox1.Location.Y)
                        PictureBox1.Tag = "V"
                        Pack_GUID = SQL_Con.Rdr(3)
                    End If
                End If
                If SQL_Con.Rdr(1).ToString.Trim.Length > 0 Then
                    If Photo_No = -1 Or Nb_Photo = Photo_No Then
                        Me.PictureBox2.BackgroundImage = Cmn_NonSQL.Return_Image(UnZip(SQL_Con.Rdr(1).ToString))
                        Me.Photo2_res_PB.Visible = True
                        Select Case SQL_Con.Rdr(5).ToString
                            Case "H"
                                Me.Photo2_res_PB.BackgroundImage = My.Resources.HD
                            Case "F"
                                Me.Photo2_res_PB.BackgroundImage = My.Resources.Full_HD
                            Case "U"
                                Me.Photo2_res_PB.BackgroundImage = My.Resources.Ultra_HD
                            Case Else
                                Me.Photo2_res_PB.Visible = False
                        End Select
                        If PictureBox2.BackgroundImage.Height > PictureBox2.BackgroundImage.Width Then
                            PictureBox2.Height = 275
                            PictureBox2.Width = 303 * (PictureBox2.BackgroundImage.Width / PictureBox2.BackgroundImage.Height)
                        Else
                            PictureBox2.Width = 303
                            PictureBox2.Height = 275 * (PictureBox2.BackgroundImage.Height / PictureBox2.BackgroundImage.Width)
                        End If
                        PictureBox2.Tag = "V"
                    End If
                ElseIf Photo_No = -1 Or Nb_Photo = Photo_No Then
                    PictureBox2.Visible = False
                    Label_Photo2.Visible = False
                    Del_photo2.Visible = False
                End If
            End While
            SQL_Con.Rdr.Close()
            Me.Nb_Photos = Nb_Photo
            ' Only non-final rows get drug details; if several rows match, the last one read wins,
            ' and if none match, the labels keep their earlier text.
            If Final_Pack = False Then
                Photo1_Lbl.Text = "Photo #1 - In Sliding tray"
                SQL_Con.Cmd.CommandText = " Select DISTINCT DRUG_NAME, DRUG_DESC, INSTRUCT, NDC_NO, PACK_DATES"
                SQL_Con.Cmd.CommandText += " From VFA_PAGES T1, VFA_BLISTER T2, HIST_MEDS T3 Where MED_GUID IN " + Med_GUIDS
                SQL_Con.Cmd.CommandText += " And t1.pack_guid = t2.pack_guid"
                SQL_Con.Cmd.CommandText += " And t2.MED_GUID = T3.GUID"
                SQL_Con.Cmd.CommandText += " And T1.Pack_GUID = @PACK_GUID"
                ' The first query may already have added @PACK_GUID with the field value; clearing
                ' avoids a duplicate name and binds the displayed row's pack instead.
                SQL_Con.Cmd.Parameters.Clear()
                SQL_Con.Cmd.Parameters.AddWithValue("@PACK_GUID", Pack_GUID)
                SQL_Con.Rdr = SQL_Con.Cmd.ExecuteReader()
                While SQL_Con.Rdr.Read()
                    Drug_Name.Text = SQL_Con.Rdr(0).ToString
                    Drug_Desc.Text = SQL_Con.Rdr(1).ToString
                    Drug_Instr.Text = SQL_Con.Rdr(2).ToString
                    Me.Pill_Image.Image = Common.Find_Pill_Image(-1, SQL_Con.Rdr(3).ToString)
                    Date_Range.Text = SQL_Con.Rdr(4).ToString
                End While
                SQL_Con.Rdr.Close()
            Else
                Photo1_Lbl.Text = "Final Pack Photo"
                Drug_Name.Text = ""
                Drug_Desc.Text = ""
                Drug_Instr.Text = ""
                Me.Pill_Image.Image = Nothing
                Date_Range.Text = ""
            End If
            SQL_Con.Conn.Close()
        End If
        Finally
            ' Runs even when a query throws, so the connection objects are always disposed; the
            ' exception still reaches the caller.
            SQL_Con.Dispose()
        End Try
        ' Button state is only adjusted for an explicit row number. For example, with 3 rows,
        ' Photo_No 3 shows Prev and hides Next; with -1 the visibility set at the top of the
        ' method stands.
        If Photo_No > 0 Then
            If Photo_No = 1 Then
                Prev_Btn.Visible = False
            Else
                Prev_Btn.Visible = True
            End If
            If Photo_No = Me.Nb_Photos Then
                Next_Btn.Visible = False
            Else
                Next_Btn.Visible = True
            End If
        End If
        Me.Focus()
    End Sub
    ' The same decoding as Show_Photo.UnZip (4-byte length, then the gzip data).
    Public Shared Function UnZip(compressedText As String) As String
        Return Show_Photo.UnZip(compressedText)
    End Function

    ''' <summary>
    ''' Applies Can_Delete, hides both magnifiers and opens the first row, so the public fields must
    ''' be set before Show is called.
    ''' </summary>
    Private Sub Take_Photo_Dialog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PictureBox1.BackgroundImage = My.Resources.No_Image
        PictureBox2.BackgroundImage = Nothing
        PictureBox1.Tag = ""
        If Me.Can_Delete = False Then
            Del_Photo1.Visible = False
            Del_photo2.Visible = False
        Else
            Del_Photo1.Visible = True
            Del_photo2.Visible = True
        End If
        PictureBox3.Visible = False
        PictureBox4.Visible = False
        View_Photo_No = 1
        View_Photos(View_Photo_No)
    End Sub


    Private Sub Cancel_Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Btn.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Blanks PHOTO1 of the current pack row, or deletes the row when PHOTO2 is already empty, so
    ''' that a row never stays with both photos empty.
    ''' </summary>
    Private Sub Del_Photo1_Click(sender As Object, e As EventArgs) Handles Del_Photo1.Click
        Dim SQL_Con As Common.SQL_Cls.SQL_Connectors = New Common.SQL_Cls.SQL_Connectors(1)
        Dim Photo_Url As String = ""
        If Common.OpenConnection2(SQL_Con.Conn, Photo_DB_to_Use, True, True) Then
            SQL_Con.Cmd.CommandText = "SELECT PHOTO2 FROM HIST_PTL_PHOTO WHERE MED_GUID IN " + Me.Med_GUIDS
            SQL_Con.Cmd.CommandText += " AND PACK_GUID = @PACK_GUID"
            SQL_Con.Cmd.Parameters.AddWithValue("@PACK_GUID", Me.Pack_GUID)
            ' ExecuteScalar gives the first column of the first matching row, or Nothing when no
            ' row matches, in which case nothing is changed.
            Photo_Url = SQL_Con.Cmd.ExecuteScalar
            If Not Photo_Url Is Nothing Then
                If Photo_Url.Trim.Length = 0 Then
                    SQL_Con.Cmd.CommandText = "DELETE FROM HIST_PTL_PHOTO WHERE MED_GUID IN " + Me.Med_GUIDS
                Else
                    SQL_Con.Cmd.CommandText = "UPDATE HIST_PTL_PHOTO SET PHOTO1 = '' WHERE MED_GUID IN " + Me.Med_GUIDS
                End If
                SQL_Con.Cmd.CommandText += " AND PACK_GUID = @PACK_GUID"
                ' Reuses the @PACK_GUID parameter added for the SELECT, so the update or delete
                ' targets the same row.
                SQL_Con.Cmd.ExecuteNonQuery()
            End If
            Del_Photo1.Visible = False
            SQL_Con.Conn.Close()
        End If
        SQL_Con.Dispose()
        ' After the whole row is deleted there is nothing left to show, so the form closes;
        ' otherwise all rows are reloaded with Photo_No -1.
        If Not Photo_Url Is Nothing AndAlso Photo_Url.Trim.Length = 0 Then
            Me.Close()
        Else
            View_Photos()
        End If
    End Sub
    Private Sub Del_photo2_Click(sender As Object, e As EventArgs) Handles Del_photo2.Click
        Dim SQL_Con As Common.SQL_Cls.SQL_Connectors = New Common.SQL_Cls.SQL_Connectors(1)
        Dim Photo_Url As String = ""
        If Common.OpenConnection2(SQL_Con.Conn, Photo_DB_to_Use, True, True) Then
            ' COALESCE makes a NULL PHOTO1 read as empty text, so such a row is deleted instead of
            ' being left with no photos.
            SQL_Con.Cmd.CommandText = "SELECT COALESCE(PHOTO1,'') FROM HIST_PTL_PHOTO WHERE MED_GUID IN " + Me.Med_GUIDS
            SQL_Con.Cmd.CommandText += " AND PACK_GUID = @PACK_GUID"
            SQL_Con.Cmd.Parameters.AddWithValue("@PACK_GUID", Me.Pack_GUID)
            Photo_Url = SQL_Con.Cmd.ExecuteScalar
            ' Unlike the first delete handler, a missing row still runs the DELETE, which then
            ' matches nothing.
            If Photo_Url Is Nothing OrElse Photo_Url.Trim.Length = 0 Then
                SQL_Con.Cmd.CommandText = "DELETE FROM HIST_PTL_PHOTO WHERE MED_GUID IN" + Me.Med_GUIDS
            Else
                SQL_Con.Cmd.CommandText = "UPDATE HIST_PTL_PHOTO SET PHOTO2 = '' WHERE MED_GUID IN " + Me.Med_GUIDS
            End If
            SQL_Con.Cmd.CommandText += " AND PACK_GUID = @PACK_GUID"
            SQL_Con.Cmd.ExecuteNonQuery()
            Del_photo2.Visible = False
            SQL_Con.Conn.Close()
        End If
        SQL_Con.Dispose()
        If Not Photo_Url Is Nothing AndAlso Photo_Url.Trim.Length = 0 Then
            Me.Close()
        Else
            View_Photos()
        End If
    End Sub

    Private Sub Next_Btn_Click(sender As Object, e As EventArgs) Handles Next_Btn.Click
        View_Photo_No += 1
        View_Photos(View_Photo_No)
    End Sub

    Private Sub Prev_Btn_Click(sender As Object, e As EventArgs) Handles Prev_Btn.Click
        View_Photo_No -= 1
        View_Photos(View_Photo_No)
    End Sub


    ''' <summary>
    ''' Each magnifier is visible only while the cursor is over its source photo.
    ''' </summary>
    Private Sub srcPictureBox_Mouse_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
        PictureBox3.Visible = False
    End Sub

    Private Sub srcPictureBox_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseEnter
        PictureBox3.Visible = True
    End Sub

    Private Sub srcPictureBox2_Mouse_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseLeave
        PictureBox4.Visible = False
    End Sub

    Private Sub srcPictureBox2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseEnter
        PictureBox4.Visible = True
    End Sub
    ''' <summary>
    ''' Copies a square around the cursor from the full-size image into PictureBox3. Example with
    ''' Zoom_Level 50, an 800x600 image and a 303x206 box, at mouse (100,80): the offsets are 25 and
    ''' 18.75, the scales are 2.64 and 2.913, and the crop is 132x146 starting at image pixel
    ''' (198,178).
    ''' </summary>
    Private Sub srcPictureBox_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseMove
        Dim iTranX, iTranY As Single
        ' PictureBox1 is given the No_Image placeholder at load and on every View_Photos call, so
        ' its background image is read here without a null check.
        If PictureBox1.BackgroundImage.Height > PictureBox1.BackgroundImage.Width Then
            iTranY = Zoom_Level / 2
            iTranX = (Zoom_Level / 2) * (PictureBox1.BackgroundImage.Width / PictureBox1.BackgroundImage.Height)
        Else
            iTranY = (Zoom_Level / 2) * (PictureBox1.BackgroundImage.Height / PictureBox1.BackgroundImage.Width)
            iTranX = Zoom_Level / 2
        End If
        Dim Rect As Rectangle = New Rectangle()

        Try
            If Not PictureBox3.Visible = True Then PictureBox3.Visible = True
        Catch ex As Exception
        End Try
        ' Ratio of image pixels to displayed pixels, used to turn cursor coordinates and
        ' Zoom_Level into image coordinates.
        Dim iScaleX As Double = PictureBox1.BackgroundImage.Width / PictureBox1.Width
        Dim iScaleY As Double = PictureBox1.BackgroundImage.Height / PictureBox1.Height
        ' The event args are Nothing when the wheel handler calls this method; the stored origin
        ' is then reused.
        If Not e Is Nothing Then
            Rect.X = Math.Max((e.X - iTranX) * iScaleX, 1)
            Rect.Y = Math.Max((e.Y - iTranY) * iScaleY, 1)
            Last_X = Rect.X
            Last_Y = Rect.Y
        Else
            Rect.X = Last_X
            Rect.Y = Last_Y
        End If
        Rect.Height = Zoom_Level * iScaleY
        Rect.Width = Zoom_Level * iScaleX
        ' Near the right or bottom edge the crop is shortened to stay inside the image, because
        ' Bitmap.Clone fails for a rectangle outside the bitmap.
        If Rect.Height + Rect.Y > PictureBox1.BackgroundImage.Height Then
            Rect.Height = PictureBox1.BackgroundImage.Height - Rect.Y
        End If
        If Rect.Width + Rect.X > PictureBox1.BackgroundImage.Width Then
            Rect.Width = PictureBox1.BackgroundImage.Width - Rect.X
        End If
        ' A crop under 50 image pixels on either side is too small to enlarge usefully, so the
        ' magnifier is hidden instead.
        If Rect.Height >= 50 And Rect.Width >= 50 Then
            ' The previous crop is disposed before being replaced, so each mouse move does not
            ' leave another bitmap undisposed.
            If Not PictureBox3.BackgroundImage Is Nothing Then PictureBox3.BackgroundImage.Dispose()
            Dim bmImage = New Bitmap(PictureBox1.BackgroundImage)
            PictureBox3.BackgroundImage = bmImage.Clone(Rect, Imaging.PixelFormat.DontCare)
            bmImage.Dispose()
            PictureBox3.Visible = True
        Else
            PictureBox3.BackgroundImage = Nothing
            PictureBox3.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same crop logic as for PictureBox1, guarded because PictureBox2 starts with no image and
    ''' stays empty for rows without a second photo.
    ''' </summary>
    Private Sub srcPictureBox2_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox2.MouseMove
        If Not PictureBox2.BackgroundImage Is Nothing Then
            Dim iTranX, iTranY As Single
            If PictureBox2.BackgroundImage.Height > PictureBox2.BackgroundImage.Width Then
                iTranY = Zoom_Level / 2
                iTranX = (Zoom_Level / 2) * (PictureBox2.BackgroundImage.Width / PictureBox2.BackgroundImage.Height)
            Else
                iTranY = (Zoom_Level / 2) * (PictureBox2.BackgroundImage.Height / PictureBox2.BackgroundImage.Width)
                iTranX = Zoom_Level / 2
            End If
            Dim Rect As Rectangle = New Rectangle()
            Dim iScaleX As Double = PictureBox2.BackgroundImage.Width / PictureBox2.Width
            Dim iScaleY As Double = PictureBox2.BackgroundImage.Height / PictureBox2.Height
            If Not e Is Nothing Then
                Rect.X = Math.Max((e.X - iTranX) * iScaleX, 1)
                Rect.Y = Math.Max((e.Y - iTranY) * iScaleY, 1)
                Last_X = Rect.X
                Last_Y = Rect.Y
            Else
                Rect.X = Last_X
                Rect.Y = Last_Y
            End If
            Rect.Height = Zoom_Level * iScaleY
            Rect.Width = Zoom_Level * iScaleX
            If Rect.Height + Rect.Y > PictureBox2.BackgroundImage.Height Then
                Rect.Height = PictureBox2.BackgroundImage.Height - Rect.Y
            End If
            If Rect.Width + Rect.X > PictureBox2.BackgroundImage.Width Then
                Rect.Width = PictureBox2.BackgroundImage.Width - Rect.X
            End If
            If Rect.Height >= 50 And Rect.Width >= 50 Then
                If Not PictureBox4.BackgroundImage Is Nothing Then PictureBox4.BackgroundImage.Dispose()
                Dim bmImage = New Bitmap(PictureBox2.BackgroundImage)
                PictureBox4.BackgroundImage = bmImage.Clone(Rect, Imaging.PixelFormat.DontCare)
                bmImage.Dispose()
                PictureBox4.Visible = True
            Else
                PictureBox4.BackgroundImage = Nothing
                PictureBox4.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Zoom_Level is the source square size in screen pixels, so a positive delta enlarges the area
    ''' copied. A standard 120 notch adds 1.2, and the value is kept between 10 and 200. The change
    ''' only applies while a magnifier is showing.
    ''' </summary>
    Public Sub MouseWheel_Move(sender As Object, e As MouseEventArgs) Handles MyBase.MouseWheel
        If PictureBox3.Visible Or PictureBox4.Visible Then
            Zoom_Level += (e.Delta / 100)
            If Zoom_Level < 10 Then
                Zoom_Level = 10
            ElseIf Zoom_Level >= 200 Then
                Zoom_Level = 200
            End If
            If PictureBox3.Visible Then
                ' Redraws the visible magnifier at the new size around the last cursor position.
                Call srcPictureBox_MouseMove(Me, Nothing)
            ElseIf PictureBox4.Visible Then
                Call srcPictureBox2_MouseMove(Me, Nothing)
            End If
        End If
    End Sub
End Class
