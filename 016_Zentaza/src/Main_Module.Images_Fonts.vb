' Handles the report-setup form's preview, image, font and option controls. Each preview button
' builds a sample data file for one report layout, encrypts it with Cmn_NonSQL.AES_Encrypt and
' writes it to the preview file under SQL_Cls.DataDir, after first calling
' Set_Preview_Initial_Tasks. Image buttons fill or clear a path text box through Choose_Image,
' which checks the file size and stores accepted images through Common.Insert_Config_Image_in_DB.
' Font buttons pass the font string held in Config.Rpt through Return_Font, store the result back
' in Config.Rpt, then call Set_Grid_Font so the matching grid shows it. Font settings travel as
' "name##size##style" strings, which Cmn_NonSQL.Convert_Config_Font turns back into a Font.
Imports Common
Imports System.Data.SqlClient
Imports System.IO
Imports System.Security.Cryptography

Partial Module Main_Module

#Region "Form Objects"
    ''' <summary>
    ''' Builds a sample drug-list payload. It has a "P" line, one comma-separated patient line, a "T
    ''' RXLIST" type line and seven medication lines. Each line ends in vbCrLf, so the lines stay
    ''' separate once the text is decrypted.
    ''' </summary>
    Private Sub RxLIst_Preview_Button_Click(sender As Object, e As EventArgs)
        Set_Preview_Initial_Tasks()

        Dim str As String = "P" + vbCrLf

        ' Commas in the config list text are replaced by "&comma", the same token the sample drug
        ' lines use inside values such as "RED&comma ROUND". A reader that splits on commas then
        ' keeps the whole config text in one field, next to last on the line.
        str += "FID_12345,BLOW,JOE,,1990/11/16,111 STREET RD.,,THATCITY,CA,12345,,2018-05-08,7,EN,,Preview Facility,,,,M,,,,Morning,Noon,Evening,BedTime,," + Form1.Config_List.Text.Replace(",", "&comma") + "," + vbCrLf
        ' The "T" line names the layout being previewed. The PRN sheet preview writes "T SHEET"
        ' and the MDC preview writes "T MDC" in the same position.
        str += "T RXLIST" + vbCrLf
        str += "M,MINOCYCLINE 100MG,CAP,WHITE/GREEN CAP,14,Take 1 capsule by mouth twice a day. ,DR. ALDER,1.5;0;0;1.0,00115701813,0,1,Global,,,,,,,,,,,,,,28,,,,,,,,,,,"
        str += vbCrLf

        str += "M,HYDROXYZINE HCL 25MG,TAB,BLUE ROUND M/H25,70,Take 2 tablets by mouth 3 times a day and 4 tablets by mouth at bedTime. ,DR. BIRCH,2.0;2.0;2.0;4.0,00378258701,0,1,Mylan,,,,,,,,,,,,,,28,,,,,,,,,,,"
        str += vbCrLf

        str += "M,TYLENOL W/CODEINE TABS NO 3MG,TAB,RED&comma ROUND,28,Take as Needed,,PRN1,551541908,0,1,,,214798237-2,2012/04,,,,,,,,,,,28,,,,,,Morning,Noon,Evening,Bedtime,Acetaminophen & Codeine,"
        str += vbCrLf

        str += "M,PROPRANOLOL 20MG,TAB,BLUE ROUND P/20,14,Take 1 tablet by mouth twice a day.,DR. BIRCH,1.0;0;0;1.0,23155011110,0,1,Heritage,,,,,,,,,,,,,,28,,,,,,,,,,,"
        str += vbCrLf

        str += "M600832,Auro-Dri ,ML,clear drops,7,Instill 1 drop in each ear after bedtime shower (8:00pm).,HOLLOWAY&comma JANE,0;0;0;1.0,63736327002,0,1,,,,,,,,,,,,,,,28,,,,,,,,,,,"
        str += vbCrLf

        str += "M,PRILOSEC OTC 20MG,TAB,SALMON OBLONG,7,Take 1 tablet by mouth daily. ,DR. CEDAR,1.0;0;0;0,37000035906,0,1,,,,,,,,,,,,,,,28,,,,,,,,,,omeprazole,"
        str += vbCrLf

        str += "M,FLUVOXAMINE 50MG,TAB,TAN FOOTBALL 12 25,7,Take 1 Tablet by mouth at bedTime.,DR. BIRCH,0;0;0;1.0,62559015901,0,1,,,,,,,,,,,,,,,28,,,,,,,,,,,"
        str += vbCrLf

        Dim sw3 As StreamWriter

        ' StreamWriter with a path creates the file or overwrites it. Each preview therefore
        ' replaces whatever the previous preview button wrote.
        sw3 = New StreamWriter(SQL_Cls.DataDir + Non_SQL.CfgPreview)
        ' TrimEnd with the CR and LF characters strips every trailing line break, so the encrypted
        ' text does not end in an empty line. Close flushes the text to disk before the file can
        ' be read.
        sw3.Write(Cmn_NonSQL.AES_Encrypt(str.TrimEnd(vbCrLf.ToCharArray())))
        sw3.Close()
        sw3.Dispose()

    End Sub
    ''' <summary>
    ''' Writes the same header and patient line as the drug-list preview, but uses "T SHEET" and a
    ''' single medication line. That line's dose field holds "PRN1" instead of four
    ''' semicolon-separated numbers.
    ''' </summary>
    Private Sub PRN_Sheet_Preview_Button_Click(sender As Object, e As EventArgs)
        Set_Preview_Initial_Tasks()

        Dim str As String = "P" + vbCrLf

        str += "FID_12345,BLOW,JOE,,1990/11/16,111 STREET RD.,,THATCITY,CA,12345,,2018-05-08,7,EN,,Preview Facility,,,,M,,,,Morning,Noon,Evening,BedTime,," + Form1.Config_List.Text.Replace(",", "&comma") + "," + vbCrLf
        str += "T SHEET" + vbCrLf

        str += "M,TYLENOL W/CODEINE TABS NO 3MG,TAB,RED&comma ROUND,28,Take as Needed,,PRN1,551541908,0,1,,,214798237-2,2012/04,,,,,,,,,,,28,,,,,,Morning,Noon,Evening,Bedtime,Acetaminophen & Codeine,"
        str += vbCrLf

        Dim sw3 As StreamWriter

        sw3 = New StreamWriter(SQL_Cls.DataDir + Non_SQL.CfgPreview)
        sw3.Write(Cmn_NonSQL.AES_Encrypt(str.TrimEnd(vbCrLf.ToCharArray())))
        sw3.Close()
        sw3.Dispose()

    End Sub

    ''' <summary>
    ''' Unlike the other two previews, this one has no "P" line and no comma-separated patient line.
    ''' It starts directly with "T MDC", followed by three pairs of lines. In each pair, a "D" line
    ''' has fields split by "###" and carries a comma-separated patient block in one field. The "DM"
    ''' line after it has fields split by "|".
    ''' </summary>
    Private Sub MDC_Preview_Button_Click(sender As Object, e As EventArgs)
        Set_Preview_Initial_Tasks()

        Dim str As String

        str = "T MDC" + vbCrLf

        ' The first two "D" lines use "As Needed"/"PRN" in their type fields. The third uses a
        ' date range with "STD", so the preview includes both kinds of card.
        str += "D###LTC ABC###DOE, MARY###DOEM###123 / 101 / A###As Needed###PRN###1###FDOEM, DOE, MARY,, 1922 - 04 - 28, 12 ELM ST#235B,, ANYTOWN, MA, 00000,, 2016 - 08 - 25, 28, en, 123 / 101 / a,, , , , f, MAPLE&comma FRANK, --Standard - -, --Standard - -, Morning, Noon, Evening, Bedtime, 8 / 24 / 2016,Default, 0, 33, 12.0######8 hour pain 650mg###28###Standard" + vbCrLf

        str += "DM|Drowsiness, dizziness, loss Of coordination, tiredness, blurred / Double vision, unusual eye movements, orshaking(tremor)|2013-01-01|2099-12-31|6455537|5|STONE-FIELD, LAURA|67877022305||TAKE ONE CAPSULE BY MOUTH   3 TIMES A DAY.|215||GABAPENTIN 300MG|Ascend|CAP|Capsule-shape, Yellow Txt:    215|GABAPENTIN 300MG|1;1;1;0|2013-01-01" + vbCrLf

        str += "D###LTC ABC###DOE, MARY###DOEM###123 / 101 / A###As Needed###PRN###1###FDOEM, DOE, MARY,, 1922 - 04 - 28, 12 ELM ST#235B,, ANYTOWN, MA, 00000,, 2016 - 08 - 25, 28, en, 123 / 101 / a,, , , , f, MAPLE&comma FRANK, --Standard - -, --Standard - -, Morning, Noon, Evening, Bedtime, 8 / 24 / 2016,Default, 0, 33, 12.0######TRAMADOL HCL 50MG###28###Standard" + vbCrLf

        str += "DM|Drowsiness, dizziness, loss Of coordination, tiredness, blurred / Double vision, unusual eye movements, orshaking(tremor)|2013-01-01|2099-12-31|6455537|5|STONE-FIELD, LAURA|67877022305||TAKE ONE CAPSULE BY MOUTH   3 TIMES A DAY.|215||GABAPENTIN 300MG|Ascend|CAP|Capsule-shape, Yellow Txt:    215|GABAPENTIN 300MG|1;1;1;0|2013-01-01" + vbCrLf

        str += "D###LTC ABC###DOE, MARY###DOEM###123 / 101 / A###2016/08/25 - 2016/08/31###STD###11###FDOEM, DOE, MARY,, 1922 - 04 - 28, 12 ELM ST#235B,, ANYTOWN, MA, 00000,, 2016 - 08 - 25, 28, en, 123 / 101 / a,, , , , f, MAPLE&comma FRANK, --Standard - -, --Standard - -, Morning, Noon, Evening, Bedtime, 8 / 24 / 2016,Default, 0, 33, 12.0#########0###Standard" + vbCrLf

        str += "DM|Drowsiness, dizziness, loss Of coordination, tiredness, blurred / Double vision, unusual eye movements, orshaking(tremor)|2013-01-01|2099-12-31|6455537|5|STONE-FIELD, LAURA|67877022305||TAKE ONE CAPSULE BY MOUTH   3 TIMES A DAY.|215||GABAPENTIN 300MG|Ascend|CAP|Capsule-shape, Yellow Txt   215|GABAPENTIN 300MG|1;1;1;0|2013-01-01" + vbCrLf

        Dim sw3 As StreamWriter

        sw3 = New StreamWriter(SQL_Cls.DataDir + Non_SQL.CfgPreview)
        ' The payload is stored the same way as the other previews, so all three previews share
        ' one file name and format.
        sw3.Write(Cmn_NonSQL.AES_Encrypt(str.TrimEnd(vbCrLf.ToCharArray())))
        sw3.Close()
        sw3.Dispose()
    End Sub
#End Region
#Region "Form Objects"
    ''' <summary>
    ''' Reads both separate-options checkboxes, so it gives the same result whichever of the two
    ''' raised the event.
    ''' </summary>
    Private Sub MAR_Non_Blister_ALL_Separate_CheckedChanged(sender As Object, e As EventArgs)
        ' The PRN option and group title controls are shown when either box is checked.
        If Form1.MAR_Non_Blister_ALL_Separate.Checked = True Or Form1.MAR_Non_Blister_Each_Separate.Checked = True Then
            Form1.MAR_non_Blister_Apply_PRN.Visible = True
            Form1.MAR_NB_Group_Title.Visible = True
            Form1.NB_Group_title_Lbl.Visible = True
        Else
            ' When hiding, it also unchecks Apply PRN and empties the group title. No value then
            ' stays set on a control the user can no longer see or change.
            Form1.MAR_non_Blister_Apply_PRN.Visible = False
            Form1.MAR_non_Blister_Apply_PRN.Checked = False
            Form1.MAR_NB_Group_Title.Visible = False
            Form1.NB_Group_title_Lbl.Visible = False
            Form1.MAR_NB_Group_Title.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Clear buttons only empty the path text box. Nothing is removed from the database here.
    ''' </summary>
    Private Sub Profile_Top_Image_Clear_Click(sender As Object, e As EventArgs)
        Form1.Profile_Top_Image.Text = ""
    End Sub
    ''' <summary>
    ''' Each choose button passes the box's current text, so the dialog opens on the image already
    ''' set. The box gets back either the new path or its old text unchanged.
    ''' </summary>
    Private Sub Profile_Top_Image_Choose_Click(sender As Object, e As EventArgs)
        Form1.Profile_Top_Image.Text = Choose_Image(Form1.Profile_Top_Image.Text)
    End Sub
    Private Sub PRofile_Bot_Image_Choose_Click(sender As Object, e As EventArgs)
        Form1.Profile_Bot_Image.Text = Choose_Image(Form1.Profile_Bot_Image.Text)
    End Sub
    Private Sub Profile_Bot_Image_Clear_Click(sender As Object, e As EventArgs)
        Form1.Profile_Bot_Image.Text = ""
    End Sub
    Private Sub RxList_Top_Image_Choose_Click(sender As Object, e As EventArgs)
        Form1.RXList_Top_Image.Text = Choose_Image(Form1.RXList_Top_Image.Text)
    End Sub
    Private Sub RXList_Top_Image_Clear_Click(sender As Object, e As EventArgs)
        Form1.RXList_Top_Image.Text = ""
    End Sub
    Private Sub RxList_Bot_Image_Choose_Click(sender As Object, e As EventArgs)
        Form1.Rxlist_Bot_Image.Text = Choose_Image(Form1.Rxlist_Bot_Image.Text)
    End Sub
    Private Sub RXList_Bot_Image_Clear_Click(sender As Object, e As EventArgs)
        Form1.Rxlist_Bot_Image.Text = ""
    End Sub
    Private Sub MDC_Top_Image_Choose_Click(sender As Object, e As EventArgs)
        Form1.MDC_Top_Image.Text = Choose_Image(Form1.MDC_Top_Image.Text)
    End Sub
    Private Sub MDC_Bot_Image_Choose_Click(sender As Object, e As EventArgs)
        Form1.MDC_Bot_Image.Text = Choose_Image(Form1.MDC_Bot_Image.Text)
    End Sub
    Private Sub MDC_Bot_Image_Clear_Click(sender As Object, e As EventArgs)
        Form1.MDC_Bot_Image.Text = ""
    End Sub
    Private Sub MDC_Top_Image_Clear_Click(sender As Object, e As EventArgs)
        Form1.MDC_Top_Image.Text = ""
    End Sub
    ''' <summary>
    ''' Shows the shared OpenFileDialog1 and returns a path. An image counts only if it was picked,
    ''' is at most 1,000,000 bytes and has been inserted into the database. On cancel or an oversize
    ''' file, Initial_Image is returned and the database is not touched.
    ''' </summary>
    Public Function Choose_Image(Initial_Image As String) As String
        ' The filter alternates descriptions and patterns separated by "|". The first entry lists
        ' every allowed extension, so the dialog opens showing all image types together.
        Form1.OpenFileDialog1.Filter = "Image Files | *.jpg;*.jpeg;*.bmp;*.gif;*.png; |JPEG | *.jpg;*.jpeg|Bitmap|*.bmp|GIF |*.gif|PNG |*.png"

        Dim F As FileInfo

        Dim ret As String = Initial_Image

        ' When the current path points to an existing file, the dialog starts in its folder with
        ' that name preselected. If the path is empty or the file is missing, the dialog keeps the
        ' folder and name left from its last use, because OpenFileDialog1 is shared by every image
        ' button.
        If My.Computer.FileSystem.FileExists(Initial_Image) Then
            F = My.Computer.FileSystem.GetFileInfo(Initial_Image)
            Form1.OpenFileDialog1.InitialDirectory = F.DirectoryName
            Form1.OpenFileDialog1.FileName = F.Name
        End If


        If Form1.OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            F = My.Computer.FileSystem.GetFileInfo(Form1.OpenFileDialog1.FileName)
            ' The limit is 1,000,000 bytes, not 1,048,576. For example, a 1,048,576-byte file is
            ' rejected even though it is exactly one binary megabyte.
            If F.Length > 1000000 Then
                MsgBox("Maximum file Size for Images Is 1 MegaByte" + vbCrLf + vbCrLf _
                + "Please shrink your image Or choose a different one", MsgBoxStyle.Critical)
            Else
                ret = Form1.OpenFileDialog1.FileName
                ' The insert happens before the path is returned. The database already holds the
                ' image by the time the text box shows the new path.
                Common.Insert_Config_Image_in_DB(ret, 500, False, -1)
            End If
        End If

        ' Holds the chosen path only when a file was picked and passed the size check. Otherwise
        ' it is the image given, so the box keeps it.
        Return ret
    End Function

    ''' <summary>
    ''' Owner-draws one tab header. The selected tab is filled tan and the others white, and the
    ''' text is centred both ways in the tab's own fore colour. The sender is used late-bound
    ''' through TabPages, SelectedIndex and Font, so it must be a TabControl.
    ''' </summary>
    Private Sub TabControl_DrawItem(sender As Object, e As DrawItemEventArgs)
        Dim g As Graphics = e.Graphics
        Dim tp As TabPage = sender.TabPages(e.Index)

        Dim br As Brush
        Dim sf As New StringFormat

        ' Both rectangles are inset 1 pixel from the top and are 2 pixels shorter than the bounds.
        ' For bounds at Y 0 with height 20, text is centred in Y 1 to 19, so it sits off the tab's
        ' edges. r and CR hold the same values, so both branches place the text at the same spot.
        Dim r As New RectangleF(e.Bounds.X, e.Bounds.Y + 1, e.Bounds.Width, e.Bounds.Height - 2)
        Dim CR As New Rectangle(e.Bounds.X, e.Bounds.Y + 1, e.Bounds.Width, e.Bounds.Height - 2)


        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center

        Dim strTitle As String = tp.Text

        If sender.SelectedIndex = e.Index Then
            br = New SolidBrush(Color.Tan)
            ' The fill uses the full e.Bounds, so the background covers the area the text
            ' rectangle leaves out.
            g.FillRectangle(br, e.Bounds)
            br.Dispose()
            br = New SolidBrush(tp.ForeColor)
            g.DrawString(strTitle, sender.Font, br, CR, sf)
        Else
            br = New SolidBrush(Color.White)
            g.FillRectangle(br, e.Bounds)
            br.Dispose()
            br = New SolidBrush(tp.ForeColor)
            g.DrawString(strTitle, sender.Font, br, r, sf)
        End If
        ' The fill brush is disposed inside each branch. The text brush, whichever branch made it,
        ' is disposed here once.
        br.Dispose()
        sf.Dispose()

    End Sub

    ''' <summary>
    ''' The MVR image buttons follow the same choose and clear pattern as the other layouts.
    ''' </summary>
    Private Sub MVR_Top_Image_Choose_Click(sender As Object, e As EventArgs)
        Form1.MVR_Top_Image.Text = Choose_Image(Form1.MVR_Top_Image.Text)
    End Sub
    Private Sub MVR_Bot_Image_Choose_Click(sender As Object, e As EventArgs)
        Form1.MVR_Bot_Image.Text = Choose_Image(Form1.MVR_Bot_Image.Text)
    End Sub
    Private Sub MVR_Bot_Image_Clear_Click(sender As Object, e As EventArgs)
        Form1.MVR_Bot_Image.Text = ""
    End Sub
    Private Sub MVR_Top_Image_Clear_Click(sender As Object, e As EventArgs)
        Form1.MVR_Top_Image.Text = ""
    End Sub
    ''' <summary>
    ''' Returns the font setting as "name##size##style", where style is the integer value of the
    ''' FontStyle flags. For example, 10-point Arial in bold and italic gives Bold 1 plus Italic 2,
    ''' so "Arial##10##3". If the dialog is cancelled or fails, in_Font comes back unchanged.
    ''' </summary>
    Public Function Return_Font(in_Font As String) As String
        Dim ret As String = in_Font

        Form1.FontDialog1.AllowVerticalFonts = False
        Form1.FontDialog1.FontMustExist = True
        ' The dialog lets the user pick sizes from 3 to 32 points only.
        Form1.FontDialog1.MinSize = 3
        Form1.FontDialog1.MaxSize = 32

        Form1.FontDialog1.ShowApply = False
        Form1.FontDialog1.ShowEffects = False
        Form1.FontDialog1.AllowScriptChange = False

        ' Preloads the dialog with the current setting, so it opens on the font being replaced.
        ' This conversion runs outside the Try, so an error here is not caught by the handler
        ' below.
        Form1.FontDialog1.Font = Cmn_NonSQL.Convert_Config_Font(in_Font)

        Try


            ' Errors from showing the dialog or reading its font land in the Catch. ret then still
            ' holds in_Font, set at the start.
            If Form1.FontDialog1.ShowDialog() = DialogResult.OK Then
                ret = Form1.FontDialog1.Font.Name + "##" _
                    + Form1.FontDialog1.Font.Size.ToString + "##" _
                    + CStr(CInt(Form1.FontDialog1.Font.Style))
            Else
                ' Cancelling the dialog keeps the previous font.
                ret = in_Font

            End If
        Catch ex As Exception
            ' The message is only a notice; the caller still receives the previous font string.
            MsgBox("Font Not Supported.  Please choose another one")
        End Try

        Return ret

    End Function
    ''' <summary>
    ''' Shows a font setting on a report-line grid. Column 0's header names the configured font,
    ''' size and style. The grid must have at least one column.
    ''' </summary>
    Public Sub Set_Grid_Font(ByVal Grid As DataGridView, Fnt As String)
        Dim F As Font = Cmn_NonSQL.Convert_Config_Font(Fnt)
        Dim F2 As Font = F

        Grid.Columns(0).HeaderText = "Report Line -      Font: " + F.Name + ",  Size: " + F.Size.ToString + ",  Style: " + F.Style.ToString

        'Font Font, FontSize, FontStyle
        If F.Name.Contains("3 of 9") Or F.Name.Contains("128") Then
            F2 = New Font("Arial Narrow", 10, FontStyle.Regular, GraphicsUnit.Point)
        End If

        ' Only rows present at call time get the font; rows added later keep the grid's default
        ' style. With zero rows, only the header changes.
        For i = 0 To Grid.RowCount - 1
            Grid.Rows(i).DefaultCellStyle.Font = F2

        Next

    End Sub
    ''' <summary>
    ''' Every font handler writes the result of Return_Font back into its Config.Rpt field before
    ''' refreshing the grid. On cancel or error, the same string is simply reapplied.
    ''' </summary>
    Private Sub QOH_Bot_Font_Click(sender As Object, e As EventArgs)
        Config.Rpt.QOH_Bot_Font = Return_Font(Config.Rpt.QOH_Bot_Font)
        Set_Grid_Font(Form1.QOH_BOT_TEXT, Config.Rpt.QOH_Bot_Font)
    End Sub

    Private Sub QOH_Top_Font_Click(sender As Object, e As EventArgs)
        Config.Rpt.QOH_Top_Font = Return_Font(Config.Rpt.QOH_Top_Font)
        Set_Grid_Font(Form1.QOH_TOP_TEXT, Config.Rpt.QOH_Top_Font)
    End Sub

    Private Sub MAR_Bot_Font_Click(sender As Object, e As EventArgs)
        Config.Rpt.MAR_Bot_Font = Return_Font(Config.Rpt.MAR_Bot_Font)
        Set_Grid_Font(Form1.MAR_Bot_Text, Config.Rpt.MAR_Bot_Font)
    End Sub

    Private Sub MAR_Top_Font_Click(sender As Object, e As EventArgs)
        Config.Rpt.MAR_Top_Font = Return_Font(Config.Rpt.MAR_Top_Font)
        Set_Grid_Font(Form1.MAR_Top_Text, Config.Rpt.MAR_Top_Font)
    End Sub

    Private Sub MAR_Top2_Font_Click(sender As Object, e As EventArgs)
        Config.Rpt.MAR_Top2_Font = Return_Font(Config.Rpt.MAR_Top2_Font)
        Set_Grid_Font(Form1.MAR_Top2_Text, Config.Rpt.MAR_Top2_Font)
    End Sub

    Private Sub MAR_Sig_Font_Click(sender As Object, e As EventArgs)
        Config.Rpt.MAR_Sig_Font = Return_Font(Config.Rpt.MAR_Sig_Font)
        Set_Grid_Font(Form1.MAR_Sig_Text, Config.Rpt.MAR_Sig_Font)
    End Sub

    Private Sub mor_Bot_Font_Click(sender As Object, e As EventArgs)
        Config.Rpt.MOR_Bot_Font = Return_Font(Config.Rpt.MOR_Bot_Font)
        Set_Grid_Font(Form1.MOR_Bot_Text, Config.Rpt.MOR_Bot_Font)
    End Sub

    Private Sub mor_Top_Font_Click(sender As Object, e As EventArgs)
        Config.Rpt.MOR_Top_Font = Return_Font(Config.Rpt.MOR_Top_Font)
        Set_Grid_Font(Form1.MOR_Top_Text, Config.Rpt.MOR_Top_Font)

    End Sub

    Private Sub mor_Top2_Font_Click(sender As Object, e As EventArgs)
        Config.Rpt.MOR_Top2_Font = Return_Font(Config.Rpt.MOR_Top2_Font)
        Set_Grid_Font(Form1.MOR_Top2_Text, Config.Rpt.MOR_Top2_Font)

    End Sub

    Private Sub mor_Sig_Font_Click(sender As Object, e As EventArgs)
        Config.Rpt.MOR_Sig_Font = Return_Font(Config.Rpt.MOR_Sig_Font)
        Set_Grid_Font(Form1.MOR_Sig_Text, Config.Rpt.MOR_Sig_Font)

    End Sub

    ''' <summary>
    ''' The HDR2 image buttons use Choose_Image and clearing in the same way as the other layouts.
    ''' </summary>
    Private Sub HDR2_Top_Choose_Click(sender As Object, e As EventArgs)
        Form1.HDR2_Top_Image.Text = Choose_Image(Form1.HDR2_Top_Image.Text)
    End Sub
    Private Sub HDR2_Top_Image_Clear_Click(sender As Object, e As EventArgs)
        Form1.HDR2_Top_Image.Text = ""
    End Sub

    Private Sub HDR2_Bot_Choose_Click(sender As Object, e As EventArgs)
        Form1.HDR2_Bot_Image.Text = Choose_Image(Form1.HDR2_Bot_Image.Text)
    End Sub

    Private Sub HDR2_Bot_Image_Clear_Click(sender As Object, e As EventArgs)
        Form1.HDR2_Bot_Image.Text = ""
    End Sub

    ''' <summary>
    ''' HDR2 fonts follow the same store-then-refresh order as the other font buttons.
    ''' </summary>
    Private Sub HDR2_Bot_Font_Click(sender As Object, e As EventArgs)
        Config.Rpt.HDR2_Bot_Font = Return_Font(Config.Rpt.HDR2_Bot_Font)
        Set_Grid_Font(Form1.HDR2_Bot_Text, Config.Rpt.HDR2_Bot_Font)
    End Sub

    Private Sub HDR2_Top_Font_Click(sender As Object, e As EventArgs)
        Config.Rpt.HDR2_Top_Font = Return_Font(Config.Rpt.HDR2_Top_Font)
        Set_Grid_Font(Form1.HDR2_Top_Text, Config.Rpt.HDR2_Top_Font)

    End Sub

    Private Sub Pos_Bot_Font_Click(sender As Object, e As EventArgs)
        Config.Rpt.POS_Bot_Font = Return_Font(Config.Rpt.POS_Bot_Font)
        Set_Grid_Font(Form1.Pos_Bot_Text, Config.Rpt.POS_Bot_Font)
    End Sub

    Private Sub Pos_Top_Font_Click(sender As Object, e As EventArgs)
        Config.Rpt.POS_Top_Font = Return_Font(Config.Rpt.POS_Top_Font)
        Set_Grid_Font(Form1.POS_Top, Config.Rpt.POS_Top_Font)
    End Sub

    Private Sub PoC_Bot_Font_Click(sender As Object, e As EventArgs)
        Config.Rpt.POC_Bot_Font = Return_Font(Config.Rpt.POC_Bot_Font)
        Set_Grid_Font(Form1.POC_Bot, Config.Rpt.POC_Bot_Font)
    End Sub

    Private Sub PoC_Top_Font_Click(sender As Object, e As EventArgs)
        Config.Rpt.POC_Top_Font = Return_Font(Config.Rpt.POC_Top_Font)
        Set_Grid_Font(Form1.POC_Top, Config.Rpt.POC_Top_Font)
    End Sub

    Private Sub Profile_Bot_Font_Choose_Click(sender As Object, e As EventArgs)
        Config.Rpt.Profile_Bot_Font = Return_Font(Config.Rpt.Profile_Bot_Font)
        Set_Grid_Font(Form1.Profile_Bot_Text, Config.Rpt.Profile_Bot_Font)
    End Sub

    Private Sub Profile_Top_Font_Choose_Click(sender As Object, e As EventArgs)
        Config.Rpt.Profile_Top_Font = Return_Font(Config.Rpt.Profile_Top_Font)
        Set_Grid_Font(Form1.Profile_Top_Text, Config.Rpt.Profile_Top_Font)
    End Sub

    Private Sub RxList_Top_Font_Choose_Click(sender As Object, e As EventArgs)
        Config.Rpt.RXlist_Top_Font = Return_Font(Config.Rpt.RXlist_Top_Font)
        Set_Grid_Font(Form1.RXList_Top_Text, Config.Rpt.RXlist_Top_Font)
    End Sub

    Private Sub Rxlist_Bot_Font_Choose_Click(sender As Object, e As EventArgs)
        Config.Rpt.Rxlist_Bot_Font = Return_Font(Config.Rpt.Rxlist_Bot_Font)
        Set_Grid_Font(Form1.RxList_Bot_Text, Config.Rpt.Rxlist_Bot_Font)
    End Sub
    ''' <summary>
    ''' The PRN med sheet has its own top and bottom fonts and images, handled like every other
    ''' layout on this form.
    ''' </summary>
    Private Sub PRN_Med_Sheet_Top_Font_Choose_Click(sender As Object, e As EventArgs)
        Config.Rpt.PRN_Med_Sheet_Top_Font = Return_Font(Config.Rpt.PRN_Med_Sheet_Top_Font)
        Set_Grid_Font(Form1.PRN_Med_Sheet_Top_Text, Config.Rpt.PRN_Med_Sheet_Top_Font)
    End Sub
    Private Sub PRN_Med_Sheet_Bot_Font_Choose_Click(sender As Object, e As EventArgs)
        Config.Rpt.PRN_Med_Sheet_Bot_Font = Return_Font(Config.Rpt.PRN_Med_Sheet_Bot_Font)
        Set_Grid_Font(Form1.PRN_Med_Sheet_Bot_Text, Config.Rpt.PRN_Med_Sheet_Bot_Font)
    End Sub
    Private Sub PRN_Med_Sheet_Top_Image_Choose_Click(sender As Object, e As EventArgs)
        Form1.PRN_Med_Sheet_Top_Image.Text = Choose_Image(Form1.PRN_Med_Sheet_Top_Image.Text)

    End Sub

    Private Sub PRN_Med_Sheet_Top_Image_Clear_Click(sender As Object, e As EventArgs)
        Form1.PRN_Med_Sheet_Top_Image.Text = ""

    End Sub
    Private Sub PRN_Med_Sheet_Bot_Image_Choose_Click(sender As Object, e As EventArgs)
        Form1.PRN_Med_Sheet_Bot_Image.Text = Choose_Image(Form1.PRN_Med_Sheet_Bot_Image.Text)
    End Sub
    Private Sub PRN_Med_Sheet_Bot_Image_Clear_Click(sender As Object, e As EventArgs)
        Form1.PRN_Med_Sheet_Bot_Image.Text = ""

    End Sub


    ''' <summary>
    ''' The MDC fonts are separate Config.Rpt fields, so changing them does not affect the drug-list
    ''' or PRN sheet settings.
    ''' </summary>
    Private Sub MDC_Bot_Font_Choose_Click(sender As Object, e As EventArgs)
        Config.Rpt.MDC_Bot_Font = Return_Font(Config.Rpt.MDC_Bot_Font)
        Set_Grid_Font(Form1.MDC_Bot_Text, Config.Rpt.MDC_Bot_Font)
    End Sub

    Private Sub MDC_Top_Font_Choose_Click(sender As Object, e As EventArgs)
        Config.Rpt.MDC_Top_Font = Return_Font(Config.Rpt.MDC_Top_Font)
        Set_Grid_Font(Form1.MDC_Top_Text, Config.Rpt.MDC_Top_Font)
    End Sub

    Private Sub MVR_top_Font_Choose_Click(sender As Object, e As EventArgs)
        Config.Rpt.MVR_Top_Font = Return_Font(Config.Rpt.MVR_Top_Font)
        Set_Grid_Font(Form1.MVR_TOP, Config.Rpt.MVR_Top_Font)
    End Sub

    Private Sub MVR_Bot_Font_Choose_Click(sender As Object, e As EventArgs)
        Config.Rpt.MVR_Bot_Font = Return_Font(Config.Rpt.MVR_Bot_Font)
        Set_Grid_Font(Form1.MVR_BOT_Text, Config.Rpt.MVR_Bot_Font)

    End Sub
    ''' <summary>
    ''' Patient address can only be switched on while split patient is checked. Even then, whether
    ''' it can be edited follows Can_Edit.
    ''' </summary>
    Private Sub MDC_Split_Patient_CheckedChanged(sender As Object, e As EventArgs)
        If Form1.MDC_Split_Patient.Checked = True Then
            Form1.MDC_Patient_Address.Enabled = Can_Edit

        Else
            ' Unchecking split patient also clears and disables the address option, so it cannot
            ' stay on by itself.
            Form1.MDC_Patient_Address.Checked = False
            Form1.MDC_Patient_Address.Enabled = False

        End If


    End Sub


#End Region


End Module
