Imports Common.Non_SQL
Imports System.Windows.Forms
Imports Common
Partial Public Class CS_Maker
    Inherits System.Windows.Forms.Form

    Private Sub TopHdr_Paint(sender As Object, e As PaintEventArgs) Handles TopHdr.Paint
        ' Update - January 2019
        ' Handles New Info TYPE = DEA#, FEIN#
        ' Updates that had to be made to ensure that PRN Top Header positioning 
        ' do not cause different top of prints for Pic ID & Lbl - MAR
        ' Latest Update : December 2014
        '                To address PRN report 
        '                SECTION "TOPHD" processing 
        '                INFO in ("ZENTAZA_LOGO","PHOTOID") 
        '                Use Section = "TOPHD" instead of self.tag.ToString                 
        ' Last Update : May 13th, 2014
        '               CPS.IMAGE Info := Get Information from accompanying TEXT_LIC_NO_xx as Filename
        ' PREVIOUS Update : March/2014 To Integrate with COMMON.DLL CPS Info_Struc routines
        ' 1. Get_Config_Info => Get_CPS_Info(CPS_Info , Config_ID) Returns Alignment for Cell
        ' 2. Process_Config_Info => Process_Customized_Info() & Print_formatted_Info() OR Print_Printimage()
        '    ByVal SECTION: String, ByVal FONT_NM: String,
        '    ByVal FONT_SZ As Integer, ByVal FONT_ST As String,
        '    ByVal JUSTIFY As String, ByVal LOC_X As Integer, ByVal LOC_Y As Integer,
        '    ByVal MAX_WIDTH As Integer, ByVal TEXT As String,
        '    ByVal INFO As String, ByVal FORMAT As String,
        '    ByVal g As Graphics 

        Dim PIC_print As Custom_Print_Struc = Nothing
        Dim New_Show_PIC_ID As CPS_Info_Struc

        Dim CPS_Info As Custom_Print_Struc
        Dim Cell_Alignment As StringFormat

        Dim print_rectangle As Rectangle

        Dim Logo_Configured As Boolean = False

        ' On tab 4 in portrait view, the header is drawn as the PRN report at a fixed height of
        ' 190. The row-driven layout below is skipped entirely.
        If (TabControl1.SelectedIndex = 4 And Cur_View = "P") Then

            dgv_hdr2_1.Visible = False
            TopHdr.Size = New Size(TopHdr.Width, 190)
            Print_Header_PRN(e.Graphics, 1, 0)

        Else '(tabControl1.SelectedIndex = 4 and Cur_View = "P") then

            dgv_hdr2_1.Visible = True

            ' This is drawn before the rows, so zones, logos and codes paint over it.
            e.Graphics.DrawEllipse(Pens.Black, New RectangleF(394, 19, 32, 32))
            e.Graphics.FillEllipse(Brushes.Black, New RectangleF(394, 19, 32, 32))

            ' Data from DataGridView1 is used to Draw the Top Header 
            ' This DataGridView1 is also being used for Configuration Top_header Cell content 
            ' as default setup is not available for Top Header_Setup
            ' INFO / MAX_WIDTH columns are not used for configuration\

            '   Config_Info is Row for structure of CONFIG in DataGridView1

            ' Known as Text_Top_Infos1"
            ' 1 - JUSTIFY    - STRING containing Space for LEFT - RIGHT or CENTER
            ' 2 - LOC_X      - INTEGER containing X position within BOX starting at 0
            ' 3 - LOC_Y      - INTEGER containing Y position within BOX starting at 0
            ' 4 - MAX_WIDTH  - INTEGER containing Max Characters to print
            ' 5 - FONTNAME   - STRING containing Font Name      : Example "Arial" , "Times New Roman"
            ' 6 - FONTSIZE   - STRING containing Font Size      : Example "8", "10"
            ' 7 - FONTSTYLE  - STRING containing Font Style     : Example "Regular", "Bold"
            ' 8 - FORMAT     - STRING containing Format to print  
            ' 9 - INFO       - STRING containing CONSTANTS which should be used for Data
            '                  REQUIRING procesing before printing
            '10 - TEXT       - STRING containing LABEL or CONSTANT PATIENT_NAME
            '11 - SECTION    - CELL position in DataGridView1 file
            ' '    SECTION in A1A2 - A7 Left_16 Left_17 Right_16 Right_17 B1B2 - B7 Left_18 Left_19 Right_18 Right_19 X1X2-X7 KO  

            ' ============================= Top Header Section Here ================================================
            Dim Print_the_Info As Boolean

            Dim Line_Req As Integer = 0
            ' CustDate is reset to today on every paint.
            CustDate = Today

            With dgvTopHD

                For K7 As Integer = 0 To (.Rows.Count - 1)

                    CPS_Info.FONTNAME = .Rows(K7).Cells(C_Font_Nm).Value
                    CPS_Info.FONTSIZE = .Rows(K7).Cells(C_Font_Sz).Value
                    CPS_Info.FONTSTYLE = .Rows(K7).Cells(C_Font_St).Value
                    CPS_Info.FORMAT = .Rows(K7).Cells(C_Format).Value
                    CPS_Info.INFO = .Rows(K7).Cells(C_Info).Value
                    CPS_Info.JUSTIFY = .Rows(K7).Cells(C_Justify).Value
                    CPS_Info.LOC_X = .Rows(K7).Cells(C_LocX).Value
                    CPS_Info.LOC_Y = .Rows(K7).Cells(C_LocY).Value
                    CPS_Info.MAX_WIDTH = .Rows(K7).Cells(C_MaxWidth).Value
                    ' SECTION is forced to "TOPHD" for every row. This makes the EMAR_2D test
                    ' below always true here. Plain text rows only raise Line_Req when the form's
                    ' Tag equals "TOPHD".
                    CPS_Info.SECTION = "TOPHD"
                    CPS_Info.TEXT = .Rows(K7).Cells(C_Texte).Value

                    Print_the_Info = False

                    '   Get Configured Alignment info
                    New_Show_PIC_ID = Get_CPS_Info(CPS_Info, -1)
                    ' Clone gives this row its own StringFormat, so whatever happens to it during
                    ' this row does not reach New_Show_PIC_ID.Alignment.
                    Cell_Alignment = CType(New_Show_PIC_ID.Alignment.Clone(), StringFormat)
                    Print_the_Info = Process_Customized_Info(e.Graphics, CPS_Info, Cell_Alignment, 0, 0, 0, "HDR")

                    If Not Print_the_Info Then
                        ' Rows that fail processing are flagged in their first cell. Nothing in
                        ' this handler clears the yellow back colour or the tooltip once set.
                        .Rows(K7).Cells(0).Style.BackColor = Color.Yellow
                        .Rows(K7).Cells(0).ToolTipText = "Invalid Config to support that Tag!"
                    Else


                        ' Line_Req tracks the lowest y used so far: the row's top plus one text
                        ' line of printfont. Fractional heights are rounded when stored back into
                        ' the Integer.
                        Line_Req = Math.Max(Line_Req, CPS_Info.LOC_Y + e.Graphics.MeasureString("1", printfont).Height)

                        If chk_ShowZones.Checked Then

                            ' Special Processing to display ZONES on Customized TOP HEADER       
                            Dim LocCPS As StringFormat = CType(Left_Orient.Clone, StringFormat)
                            If CPS_Info.JUSTIFY = "LEFT" Then
                                print_rectangle = New Rectangle(CPS_Info.LOC_X, CPS_Info.LOC_Y, CPS_Info.MAX_WIDTH, e.Graphics.MeasureString("1", printfont).Height)
                                LocCPS = CType(Left_Orient.Clone, StringFormat)
                            ElseIf CPS_Info.JUSTIFY = "RIGHT" Then
                                ' Right-justified zones are anchored to the panel's right edge,
                                ' and LOC_X is ignored.
                                print_rectangle = New Rectangle(TopHdr.Width - CPS_Info.MAX_WIDTH, CPS_Info.LOC_Y, CPS_Info.MAX_WIDTH, e.Graphics.MeasureString("1", printfont).Height)
                                LocCPS = CType(Right_Orient.Clone(), StringFormat)
                            ElseIf CPS_Info.JUSTIFY.StartsWith("RM") Then
                                Dim DashPosi As Integer = 0
                                Dim DashPos As Integer = 0
                                If CPS_Info.JUSTIFY.Contains("-") Then
                                    DashPosi = 0
                                    DashPos = CPS_Info.JUSTIFY.IndexOf("-")
                                    ' Substring starts at the dash, so the sign is kept. Example:
                                    ' "RM-20" gives DashPosi -20 and LOC_X 780. A non-numeric
                                    ' tail, or a lone "-", makes CInt throw.
                                    DashPosi = CInt(CPS_Info.JUSTIFY.Substring(DashPos, (CPS_Info.JUSTIFY.Length - DashPos)))
                                Else
                                    ' Plain "RM" with no offset is treated as an offset of -1.
                                    DashPosi = -1
                                End If
                                CPS_Info.LOC_X = 800 + DashPosi
                                print_rectangle = New Rectangle((TopHdr.Width + DashPosi) - CPS_Info.MAX_WIDTH, CPS_Info.LOC_Y, CPS_Info.MAX_WIDTH, e.Graphics.MeasureString("1", printfont).Height)
                                LocCPS = CType(Right_Orient.Clone(), StringFormat)
                            End If

                            e.Graphics.FillRectangle(Brushes.LightYellow, print_rectangle)
                            e.Graphics.DrawRectangle(Pens.LightGray, print_rectangle)
                            ' The zone box is labelled with the row's INFO tag rather than its
                            ' resolved data.
                            Print_Formatted_Info(e.Graphics, CPS_Info.INFO, ArialNarrow8Reg, print_rectangle, LocCPS, CPS_Info.FORMAT)

                        End If 'chk_ShowZones.Checked

                    End If

                    ' VB's Or and And do not short-circuit, so PharmLogo.Tag.ToString runs for
                    ' every row, not just LOGO rows. PharmLogo and its Tag must therefore be set
                    ' before any header paint, or every row throws. ZENTAZA_LOGO counts as
                    ' configured even when its row failed to process.
                    If (CPS_Info.INFO = "ZENTAZA_LOGO") Or ((CPS_Info.INFO = "LOGO") And Print_the_Info And PharmLogo.Tag.ToString.ToUpper.Trim = "APP_LOGO") Then
                        Logo_Configured = True
                        ' Get coordinates for 2D LOGO
                        If (Facility_Info.Facility_eMAR_Cie = "D") And Facility_Info.Facility_eMAR_2D Then
                            ' The 2D code is placed 40 to the left of the logo row, in a 30-wide
                            ' square. This only happens for facilities with eMAR company "D" and
                            ' 2D enabled.
                            PIC_print = CPS_Info
                            PIC_print.LOC_X = CPS_Info.LOC_X - 40
                            PIC_print.MAX_WIDTH = 30
                        End If
                    ElseIf (CPS_Info.INFO = "IMAGE") And Print_the_Info Then
                        Dim LogoImage As Image
                        Try
                            ' Any failure loading the stored image falls back to the resource
                            ' image, so the sizing below always has an image.
                            LogoImage = Common.Get_DB_Image(CPS_Info.TEXT)
                            LogoImage.Tag = CPS_Info.TEXT
                        Catch ex As Exception
                            LogoImage = My.Resources.imagenotfound
                        End Try
                        ' Need to keep info about a line needed on same line (K , Left_16, Right_16)
                        'or Right_17 ...  below the top most region used by the previous Line 
                        If (CPS_Info.LOC_Y + CPS_Info.MAX_WIDTH / (LogoImage.Width / LogoImage.Height)) > Line_Req Then
                            Line_Req = CPS_Info.LOC_Y + CPS_Info.MAX_WIDTH / (LogoImage.Width / LogoImage.Height)
                        End If
                        ' Image does not override Equals, so this is a reference comparison. It is
                        ' true only when the very same object as App_Logo is returned.
                        If LogoImage.Equals(App_Logo) Then
                            Logo_Configured = True
                        End If
                        ' The image is only used for sizing here and is not drawn in this handler.
                        LogoImage.Dispose()

                    ElseIf (CPS_Info.INFO = "PHOTOID") Then
                        Dim PhotoID As Image = Nothing
                        ' The photo only affects header height when Photo_Hdr is on and Find_Photo
                        ' returns an image. Otherwise the row adds nothing.
                        If Config.Std.Photo_Hdr Then
                            PhotoID = Find_Photo(FileID, F_Line.LastName, F_Line.FirstName,
                                                       Format(F_Line.BirthDate, "yyyy-MM-dd"), -1)
                            If Not PhotoID Is Nothing Then
                                Dim PicRatio As Single = CSng(PhotoID.Width / PhotoID.Height)
                                If (CPS_Info.LOC_Y + CPS_Info.MAX_WIDTH / PicRatio) > Line_Req Then
                                    Line_Req = CPS_Info.LOC_Y + CPS_Info.MAX_WIDTH / PicRatio
                                End If
                            End If
                        End If
                    ElseIf (CPS_Info.INFO = "EMAR_2D") And (CPS_Info.SECTION = "TOPHD") Then
                        ' Keep the 2D code entry, it is plotted once all rows are processed
                        PIC_print = CPS_Info
                    ElseIf (CPS_Info.INFO = "GENOA_2D") Then
                        ' 2D codes are square, so the height they need equals MAX_WIDTH.
                        If CPS_Info.LOC_Y + CPS_Info.MAX_WIDTH > Line_Req Then Line_Req = CPS_Info.LOC_Y + CPS_Info.MAX_WIDTH

                    ElseIf (CPS_Info.INFO = "RXNOS_2D") Then
                        If CPS_Info.LOC_Y + CPS_Info.MAX_WIDTH > Line_Req Then Line_Req = CPS_Info.LOC_Y + CPS_Info.MAX_WIDTH
                    ElseIf (CPS_Info.LOC_Y + e.Graphics.MeasureString("W", printfont).Height > Line_Req) And (CPS_Info.SECTION = Me.Tag) And Print_the_Info Then
                        ' Need to keep info about a line needed on same line (K , Left_16, Right_16)
                        'or Right_17 ...  below the top most region used by the previous Line 
                        Line_Req = CPS_Info.LOC_Y + e.Graphics.MeasureString("W", printfont).Height
                    End If


                Next 'row

                ' ==== No need for code to handle situation 2 ! ============
                If Not Logo_Configured And Line_Req > 0 Then
                    ' Context 1: dgv has no Logo Cell, Logo, the Photo_id & Config has no Logo Cell configured !
                    ' Print Logo with Label as PRN report does for situation 1
                    ' Posssibly expand dgv1 with quick insertion of Logo Cell Info with details TEXT ZENTAZA
                    '  Context Situation 2: Config has no Logo Cell
                    ' Print Logo during line 6 ( LEFT or RIGHT_18 , Left_19 or RIGHT_19 )
                    ' Print at same time as picture
                    Print_Boxed_Image(e.Graphics, App_Logo, 720, Line_Req - 20, 80, 30)
                End If

                ' PIC_print starts as Nothing, so INFO stays Nothing until a 2D-logo or EMAR_2D
                ' row sets it; the last such row wins. The preview encodes a new random GUID on
                ' each paint, so the pattern changes on every repaint. It is drawn after all rows
                ' so it sits on top, and its square size extends Line_Req.
                If PIC_print.INFO IsNot Nothing Then
                    Dim plot_Pic As Image = GenerateQRCode(Guid.NewGuid.ToString, PIC_print.MAX_WIDTH, True)
                    Print_Boxed_Image(e.Graphics, plot_Pic, PIC_print.LOC_X, PIC_print.LOC_Y, PIC_print.MAX_WIDTH, PIC_print.MAX_WIDTH) 'New Height for BARCode Plotting 
                    If plot_Pic IsNot Nothing Then plot_Pic.Dispose()
                    If PIC_print.LOC_Y + PIC_print.MAX_WIDTH > Line_Req Then
                        Line_Req = PIC_print.LOC_Y + PIC_print.MAX_WIDTH
                    End If
                End If

            End With ' dgv1 with data for Top Header Section 

            ' Changing the panel's height inside its own Paint handler triggers another paint. The
            ' loop settles only once the measured Line_Req equals the current height. With no
            ' rows, or only rows that add nothing, Line_Req stays 0 and the header collapses to
            ' zero height.
            If TopHdr.Height <> Line_Req Then
                ' The top header has already been painted, it is necessary to modify it's height 
                TopHdr.Height = Line_Req
                ' Need to repaint Top Header 
                dgv_hdr2_1.Location = New Point(3, Line_Req)
                ' The grid shrinks by as much as the header grows past 70. Example: Line_Req 100
                ' gives a grid height of 208 - 30 = 178, placed at y = 100.
                dgv_hdr2_1.Height = 208 - (Line_Req - 70)
                Redraw_Top_Grid(Me, e)
            End If

        End If '(tabControl1.SelectedIndex = 4 and Cur_View = "P") 


    End Sub


    ''' <summary>
    ''' Refresh repaints each blister panel immediately, rather than waiting for the next idle
    ''' paint.
    ''' </summary>
    Public Sub Redraw_Blisters(sender As Object, e As EventArgs)
        BlistAM.Refresh()
        BlistPM.Refresh()
        BlistEv.Refresh()
        BlistHT.Refresh()
    End Sub

    Private Sub redrawAll(sender As Object, e As EventArgs)
        TopHdr.Refresh()
        dgv_hdr2_1.Refresh()
        Redraw_Blisters(sender, e)
    End Sub

    Public Function Reformat_According_to_Caps(L As String,
                                               Config_Val As String) As String
        ' Takes String to be printed and reformats according to capitalization criteria

        '  Config.Std.Caps_Rx_2D = "All UpperCase"
        '  Config.Std.Caps_Rx_2D = "All LowerCase"
        '  Config.Std.Caps_Rx_2D = "Optimized ( Default )"
        '  Config.Std.Caps_Rx_2D = "As Received"

        If Not L Is Nothing Then
            If Config_Val = "All UpperCase" Then
                Return L.ToUpper
            ElseIf Config_Val = "All LowerCase" Then
                Dim Temp As String = L.ToLower
                ' Only the first character is capitalised after lowercasing. Example: "ASPIRIN
                ' 81MG" becomes "Aspirin 81mg". A one-character string stays lowercase.
                If Temp.Length() > 1 Then
                    Temp = Temp.Substring(0, 1).ToUpper & Temp.Substring(1, Temp.Length - 1)
                End If
                Return Temp
            ElseIf Config_Val = "Optimized ( Default )" Then
                ' Warning this applies for Document Print only
                Return L
            ElseIf Config_Val = "As Received" Then
                ' Warning this applies for DOcument Print only
                Return L
            End If
        End If
        ' Unrecognised settings, and a Nothing input, come back unchanged.
        Return L
    End Function

    Public Sub Print_Boxed_Image(ByVal g As Graphics,
            ByVal Image As Image, ByVal PosX As Integer, ByVal PosY As Integer,
            ByVal Wdth As Integer, ByVal Height As Integer)

        ' Copied & Modified from Med_Pass_Form

        Dim Now1 As DateTime = Now

        'Keep the aspect ratio

        If Not Image Is Nothing Then
            Dim Aspect_Ratio As Single = CSng(Image.Width / Image.Height)
            Dim Area_Ratio As Single = CSng(Wdth / Height)
            Dim Offset As Integer
            Dim TopLeft, TopRight, BottomLeft As Point

            ' The image is letterboxed to keep its aspect ratio inside the box. Example: a 200x100
            ' image (ratio 2) in an 80x60 box (ratio 1.33) is wider, so Offset = (60 - 80/2)/2 =
            ' 10. It is drawn from y+10 to y+50 across the full width. A Nothing image draws
            ' nothing.
            If Aspect_Ratio > Area_Ratio Then
                Offset = CInt((Height - (Wdth / Aspect_Ratio)) / 2)
                TopLeft.X = PosX
                TopLeft.Y = PosY + Offset
                TopRight.X = PosX + Wdth
                TopRight.Y = PosY + Offset
                BottomLeft.X = PosX
                ' PosY + Height - Offset mirrors the top offset, which keeps the image vertically
                ' centred.
                BottomLeft.Y = PosY - Offset + Height
            Else
                Offset = CInt((Wdth - (Height * Aspect_Ratio)) / 2)
                TopLeft.X = PosX + Offset
                TopLeft.Y = PosY
                TopRight.X = PosX + Wdth - Offset
                TopRight.Y = PosY
                BottomLeft.X = PosX + Offset
                BottomLeft.Y = PosY + Height
            End If
            ' DrawImage's three-point form takes upper-left, upper-right and lower-left corners,
            ' in that order.
            Dim destPara() As Point = {TopLeft, TopRight, BottomLeft}
            Print_Image(g, Image, destPara)
        End If

    End Sub

    Public Sub Print_Image(g As Graphics, Logo As Image, DestPara() As Point)
        g.DrawImage(Logo, DestPara)
    End Sub

    Public Function As_Needed(Pill_No As Integer, PrintFont As Font) As String
        As_Needed = ""
        Dim ConfigVal As String = "Take as Needed"

        If Config.Std.PRN_Asis_Desc Then
            ' Use Rx description
            As_Needed = M_Line1.Rx_Instr
        Else
            ' Abbrev is uppercased before comparing, so Langue must already be uppercase. If
            ' several entries match, the last one wins.
            For Li As Integer = 0 To (Config.Common.Languages.Count - 1)
                If Config.Common.Languages(Li).Abbrev.ToUpper = Langue Then
                    As_Needed = Config.Common.Languages(Li).PRN_Text
                End If
            Next
        End If

        ' Rx_Instr and PRN_Text must not be Nothing, or Trim throws here. Blank or whitespace-only
        ' text falls back to "Take as Needed".
        If As_Needed.Trim.Length = 0 Then
            ' Use Configured text or even default value
            As_Needed = ConfigVal
        End If

        Return As_Needed.Trim

    End Function

    Public Sub Establish_Intake_Times()
        ' Check both TP and TP_Short to determine if they represent shortened or longueur version 
        ' depending on Intake_Times( index in TP_Long or TP_Short ).Selected = True 
        ' Set Intake_Index to represent the selected entry of Config.Common.Intake_Times (0 , 1 , 2 , 3 , ...) 

        For TPs As Integer = 0 To (Config.Common.Intake_Times.Count - 1)
            If Config.Common.Intake_Times(TPs).Defaut Then
                Intake_Index = TPs
            End If
        Next

        ' Time_Periods now have Default or User selected Custom entries for both SHORT & LONG TEXT
        ' Handle situation where Time_Periods contains "..." which means the user selected that one 

        ' Use the Same TP_Short for Grid labels ! 

        If Config.Common.Intake_Times(Intake_Index).AM_Short_Desc = Custom_Desc Then
            ' TP_Short is filled at indices 1 to 4 while TP uses 0 to 3. TP_Short needs at least
            ' five slots and TP four.
            TP_Short(1) = Config.Common.Intake_Times(Intake_Index).AM_Custom_Shrt_Desc
        Else
            TP_Short(1) = Config.Common.Intake_Times(Intake_Index).AM_Short_Desc
        End If

        If Config.Common.Intake_Times(Intake_Index).PM_Short_Desc = Custom_Desc Then
            TP_Short(2) = Config.Common.Intake_Times(Intake_Index).PM_Custom_Shrt_Desc
        Else
            TP_Short(2) = Config.Common.Intake_Times(Intake_Index).PM_Short_Desc
        End If

        If Config.Common.Intake_Times(Intake_Index).SP_Short_Desc = Custom_Desc Then
            TP_Short(3) = Config.Common.Intake_Times(Intake_Index).SP_Custom_Shrt_Desc
        Else
            TP_Short(3) = Config.Common.Intake_Times(Intake_Index).SP_Short_Desc
        End If

        If Config.Common.Intake_Times(Intake_Index).HS_Short_Desc = Custom_Desc Then
            TP_Short(4) = Config.Common.Intake_Times(Intake_Index).HS_Custom_Shrt_Desc
        Else
            TP_Short(4) = Config.Common.Intake_Times(Intake_Index).HS_Short_Desc
        End If

        If Config.Common.Intake_Times(Intake_Index).AM_Long_Desc = Custom_Desc Then
            TP(0) = Config.Common.Intake_Times(Intake_Index).AM_Custom_Desc
        Else
            TP(0) = Config.Common.Intake_Times(Intake_Index).AM_Long_Desc
        End If

        If Config.Common.Intake_Times(Intake_Index).PM_Long_Desc = Custom_Desc Then
            TP(1) = Config.Common.Intake_Times(Intake_Index).PM_Custom_Desc
        Else
            TP(1) = Config.Common.Intake_Times(Intake_Index).PM_Long_Desc
        End If

        If Config.Common.Intake_Times(Intake_Index).SP_Long_Desc = Custom_Desc Then
            TP(2) = Config.Common.Intake_Times(Intake_Index).SP_Custom_Desc
        Else
            TP(2) = Config.Common.Intake_Times(Intake_Index).SP_Long_Desc
        End If

        If Config.Common.Intake_Times(Intake_Index).HS_Long_Desc = Custom_Desc Then
            TP(3) = Config.Common.Intake_Times(Intake_Index).HS_Custom_Desc
        Else
            TP(3) = Config.Common.Intake_Times(Intake_Index).HS_Long_Desc
        End If

    End Sub

    Public Function Temps_Prise(TPNO As Integer) As String
        'Returns the SHORT timing of intake for the selected period of day
        '   Sub also handles special situation where Actual Times ( ""As Received"",
        '   still have their original value even though Language may have changed
        '   as TIme of day ( AM - NOON - PM - BEDTIME) need to carry over 
        '   If Actual Times selected, need to use the default values
        '   for the desired language.
        '     So as to carry over AM - PM - NOON - BEDTIME

        Dim Now1 As DateTime = Now
        Dim HH As String = ""

        ' "EN" starts from fixed English defaults. For every Langue, the Languages entry whose
        ' Abbrev matches then overrides HH; if none matches and HH is empty, the fallback
        ' below returns TP(TPNO).
        If Langue = "EN" Then
            ' No special care for "As Received"
            HH = TP(TPNO)
            If TPNO = 0 Then
                If Config.Common.Intake_Times(Intake_Index).AM_Long_Desc = As_Received_Desc Then
                    HH = "07:00 AM"
                Else
                    HH = "Morning"
                End If
            ElseIf TPNO = 1 Then
                If Config.Common.Intake_Times(Intake_Index).PM_Long_Desc = As_Received_Desc Then
                    HH = "12:00 PM"
                Else
                    HH = "Noon"
                End If
            ElseIf TPNO = 2 Then
                If Config.Common.Intake_Times(Intake_Index).SP_Long_Desc = As_Received_Desc Then
                    HH = "06:00 PM"
                Else
                    HH = "Evening"
                End If
            ElseIf TPNO = 3 Then
                If Config.Common.Intake_Times(Intake_Index).HS_Long_Desc = As_Received_Desc Then
                    HH = "10:00 PM"
                Else
                    HH = "BedTime"
                End If
            End If
        End If
        For Li As Integer = 0 To (Config.Common.Languages.Count - 1)
            If Config.Common.Languages(Li).Abbrev.ToUpper = Langue Then
                If TPNO = 0 Then
                    If Config.Common.Intake_Times(Intake_Index).AM_Long_Desc = As_Received_Desc Then
                        HH = "07:00 AM"
                    ElseIf Config.Common.Intake_Times(Intake_Index).AM_Long_Desc = Custom_Desc Then
                        HH = TP(TPNO)
                    ElseIf Config.Common.Intake_Times(Intake_Index).AM_Long_Desc = "Morning" Then
                        ' The label comes from the slot's configured description, not its
                        ' position. Example: AM set to "Evening" prints the language's
                        ' SP_Long. Comparisons are case-sensitive, and any unmatched
                        ' description uses the slot's own label.
                        HH = Config.Common.Languages(Li).AM_Long
                    ElseIf Config.Common.Intake_Times(Intake_Index).AM_Long_Desc = "Noon" Then
                        HH = Config.Common.Languages(Li).PM_Long
                    ElseIf Config.Common.Intake_Times(Intake_Index).AM_Long_Desc = "Evening" Then
                        HH = Config.Common.Languages(Li).SP_Long
                    ElseIf Config.Common.Intake_Times(Intake_Index).AM_Long_Desc = "Bedtime" Then
                        HH = Config.Common.Languages(Li).HS_Long
                    Else
                        HH = Config.Common.Languages(Li).AM_Long
                    End If
                ElseIf TPNO = 1 Then
                    If Config.Common.Intake_Times(Intake_Index).PM_Long_Desc = As_Received_Desc Then
                        HH = "12:00 PM"
                    ElseIf Config.Common.Intake_Times(Intake_Index).PM_Long_Desc = Custom_Desc Then
                        HH = TP(TPNO)
                    ElseIf Config.Common.Intake_Times(Intake_Index).PM_Long_Desc = "Morning" Then
                        HH = Config.Common.Languages(Li).AM_Long
                    ElseIf Config.Common.Intake_Times(Intake_Index).PM_Long_Desc = "Noon" Then
                        HH = Config.Common.Languages(Li).PM_Long
                    ElseIf Config.Common.Intake_Times(Intake_Index).PM_Long_Desc = "Evening" Then
                        HH = Config.Common.Languages(Li).SP_Long
                    ElseIf Config.Common.Intake_Times(Intake_Index).PM_Long_Desc = "Bedtime" Then
                        HH = Config.Common.Languages(Li).HS_Long
                    Else
                        HH = Config.Common.Languages(Li).PM_Long
                    End If
                ElseIf TPNO = 2 Then
                    If Config.Common.Intake_Times(Intake_Index).SP_Long_Desc = As_Received_Desc Then
                        HH = "06:00 PM"
                    ElseIf Config.Common.Intake_Times(Intake_Index).SP_Long_Desc = Custom_Desc Then
                        HH = TP(TPNO)
                    ElseIf Config.Common.Intake_Times(Intake_Index).SP_Long_Desc = "Morning" Then
                        HH = Config.Common.Languages(Li).AM_Long
                    ElseIf Config.Common.Intake_Times(Intake_Index).SP_Long_Desc = "Noon" Then
                        HH = Config.Common.Languages(Li).PM_Long
                    ElseIf Config.Common.Intake_Times(Intake_Index).SP_Long_Desc = "Evening" Then
                        HH = Config.Common.Languages(Li).SP_Long
                    ElseIf Config.Common.Intake_Times(Intake_Index).SP_Long_Desc = "Bedtime" Then
                        HH = Config.Common.Languages(Li).HS_Long
                    Else
                        HH = Config.Common.Languages(Li).SP_Long
                    End If
                ElseIf TPNO = 3 Then
                    If Config.Common.Intake_Times(Intake_Index).HS_Long_Desc = As_Received_Desc Then
                        HH = "10:00 PM"
                    ElseIf Config.Common.Intake_Times(Intake_Index).HS_Long_Desc = Custom_Desc Then
                        HH = TP(TPNO)
                    ElseIf Config.Common.Intake_Times(Intake_Index).HS_Long_Desc = "Morning" Then
                        HH = Config.Common.Languages(Li).AM_Long
                    ElseIf Config.Common.Intake_Times(Intake_Index).HS_Long_Desc = "Noon" Then
                        HH = Config.Common.Languages(Li).PM_Long
                    ElseIf Config.Common.Intake_Times(Intake_Index).HS_Long_Desc = "Evening" Then
                        HH = Config.Common.Languages(Li).SP_Long
                    ElseIf Config.Common.Intake_Times(Intake_Index).HS_Long_Desc = "Bedtime" Then
                        HH = Config.Common.Languages(Li).HS_Long
                    Else
                        HH = Config.Common.Languages(Li).HS_Long
                    End If
                End If
            End If
        Next
        ' A blank or whitespace-only result falls back to the selected default or custom text.
        If HH.Trim.Length = 0 Then
            ' Value not configured, then use what is selected (default / custom)
            HH = TP(TPNO) '
        End If

        Return HH.Trim()

    End Function

    Public Sub Print_Image_Cust_Cell(CPS As Custom_Print_Struc, Col As Integer, Ypos As Integer, g As Graphics, Img As Image)

        Dim Prn_Rect As Rectangle
        Dim Now1 As DateTime = Now

        ' The image width is capped at the column width, whatever MAX_WIDTH says.
        Dim Eff_Width As Integer = Math.Min(CPS.MAX_WIDTH, (Xpos_End(Col) - Xpos_Start(Col)))
        If CPS.JUSTIFY.StartsWith("RM") Then
            If CPS.JUSTIFY.Contains("-") Then
                Dim DashPos As Integer = CPS.JUSTIFY.IndexOf("-")
                Dim DashPosi As Integer = CInt(CPS.JUSTIFY.Substring(DashPos, (CPS.JUSTIFY.Length - DashPos)))
                ' The right edge is placed at the column end plus the signed offset, and the width
                ' taken is MAX_WIDTH. Example: "RM-5" puts the image's right edge 5 left of
                ' Xpos_End(Col).
                CPS.LOC_X = (Xpos_End(Col) + DashPosi) - CPS.MAX_WIDTH
            Else
                CPS.LOC_X = Xpos_End(Col) - 1
            End If
            Prn_Rect.X = (CPS.LOC_X)
        Else
            Prn_Rect.X = Xpos_Start(Col) + CPS.LOC_X
        End If

        Prn_Rect.Y = CPS.LOC_Y + Ypos
        Prn_Rect.Width = Eff_Width
        ' Height follows the image's aspect ratio. Example: a 100x50 image at width 60 is 30 high.
        ' The Img parameter must not be Nothing here.
        Prn_Rect.Height = (CInt(Img.Height / Img.Width * Eff_Width))
        ' Time-period icons always get a fixed 60x15 box, whatever the column or image size.
        If (CPS.INFO = "TP") Or (CPS.INFO = "TP_ICON") Then
            Prn_Rect.Height = 15
            Prn_Rect.Width = 60
        End If
        Print_Boxed_Image(g, Img, Prn_Rect.X, Prn_Rect.Y, Prn_Rect.Width, Prn_Rect.Height)
    End Sub

    Public Sub Print_logo_Cell(x As Integer, Ypos As Integer, g As Graphics, Logo As Image)


        Dim Prn_Rect As Rectangle
        Dim Now1 As DateTime = Now

        ' Columns 4 and above are drawn at column 3's end, so Xpos_End needs at least four
        ' entries.
        If (x >= 4) Then x = 3
        Prn_Rect.X = Xpos_End(x) - 89
        Prn_Rect.Y = Ypos
        ' The logo is right-aligned to the column end in an 89x31 box, and Print_Boxed_Image keeps
        ' its ratio inside that box.
        Prn_Rect.Width = 89 '.746 ratio width / height
        Prn_Rect.Height = 31
        Print_Boxed_Image(g, Logo, Prn_Rect.X, Prn_Rect.Y, Prn_Rect.Width, Prn_Rect.Height)

    End Sub

    Public Sub Fill_Rectangle(ev As Graphics, Couleur As Brush, BoxInfo As Rectangle, color_name As String)
        ev.FillRectangle(Couleur, BoxInfo)
    End Sub

End Class
