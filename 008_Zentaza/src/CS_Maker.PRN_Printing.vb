' Draws a PRN medication layout onto a Graphics surface. Print_Header_PRN lays out a top header
' from the rows of dgvTopHD, then a fixed column grid with the medication's details, an optional
' instructions line and an intake quantity line. PaintPRNBlister draws one blister cell from the
' rows of a given grid, then the medication name and the cell number. Each configured row is
' copied into a Custom_Print_Struc, resolved by Get_CPS_Info and drawn by Process_Customized_Info.
' The Boolean that call returns decides whether the row counts toward the height already used.
' Both methods share form-level state such as printfont, ltp, Box_Ltp and HdrPos, and each leaves
' printfont set to the last font it used, so later measuring depends on the order of calls.
Imports System.Data.SQLite
Imports System.Drawing.Printing
Imports Common.Non_SQL
Imports System.Linq
Partial Public Class CS_Maker
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Med_No selects the row of Box_Ltp whose text fills the data row of the grid; StartPos is not
    ''' read here. HdrLimit tracks the lowest Y reached by anything counted in the header, and the
    ''' grid starts 10 below it.
    ''' </summary>
    Public Sub Print_Header_PRN(ev As Graphics, Med_No As Integer, Optional StartPos As Integer = 0)
        Dim T_clr As Boolean
        Dim Ltp_Zone As Rectangle
        Dim ltp_Size As SizeF
        Dim x As New Custom_Print_Struc, CPS As CPS_Info_Struc
        Dim Y As New Custom_Print_Struc
        Dim HdrLimit As Integer = 0
        Dim Logo_press As Boolean = False
        CustDate = Date.Today
        Dim aStringFormat As StringFormat
        With dgvTopHD
            For I = 0 To .Rows.Count - 1
                x.FONTNAME = .Rows(I).Cells(C_Font_Nm).Value
                x.FONTSIZE = CInt(.Rows(I).Cells(C_Font_Sz).Value)
                x.FONTSTYLE = .Rows(I).Cells(C_Font_St).Value
                x.FORMAT = .Rows(I).Cells(C_Format).Value
                x.INFO = .Rows(I).Cells(C_Info).Value
                x.JUSTIFY = .Rows(I).Cells(C_Justify).Value
                x.LOC_X = .Rows(I).Cells(C_LocX).Value
                x.LOC_Y = .Rows(I).Cells(C_LocY).Value
                x.MAX_WIDTH = .Rows(I).Cells(C_MaxWidth).Value
                x.SECTION = "TOPHD"
                x.TEXT = .Rows(I).Cells(C_Texte).Value
                T_clr = False

                ' Get_CPS_Info gets -1 where PaintPRNBlister passes its TP.
                ' Process_Customized_Info returns True when it handled the row, and only such rows
                ' may push HdrLimit down.
                CPS = Get_CPS_Info(x, -1)
                T_clr = Process_Customized_Info(ev, x, CPS.Alignment.Clone, 0, 0, 0, "HDR")
                If T_clr Then
                    ' The line height comes from whatever printfont holds on entry, because it is
                    ' set to ArialNarrow8Reg only after this loop.
                    HdrLimit = Math.Max(HdrLimit, x.LOC_Y + ev.MeasureString("1", printfont).Height)
                    ' With the zone preview on, each handled row gets a light yellow box labelled
                    ' with its INFO tag. LEFT boxes start at LOC_X, while RIGHT, RM and BOX boxes
                    ' end at the right edge of TopHdr and are MAX_WIDTH wide.
                    If chk_ShowZones.Checked Then
                        aStringFormat = Left_Orient.Clone
                        If x.JUSTIFY = "LEFT" Then
                            Ltp_Zone = New Rectangle(x.LOC_X, x.LOC_Y, x.MAX_WIDTH, ev.MeasureString("1", printfont).Height)
                        ElseIf x.JUSTIFY = "RIGHT" Then
                            Ltp_Zone = New Rectangle(TopHdr.Width - x.MAX_WIDTH, x.LOC_Y, x.MAX_WIDTH, ev.MeasureString("1", printfont).Height)
                            aStringFormat = Right_Orient.Clone
                        ElseIf x.JUSTIFY.StartsWith("RM") Then
                            Ltp_Zone = New Rectangle(TopHdr.Width - x.MAX_WIDTH, x.LOC_Y, x.MAX_WIDTH, ev.MeasureString("1", printfont).Height)
                            aStringFormat = Right_Orient.Clone
                        ElseIf x.JUSTIFY.StartsWith("BOX") Then
                            Ltp_Zone = New Rectangle(TopHdr.Width - x.MAX_WIDTH, x.LOC_Y, x.MAX_WIDTH, ev.MeasureString("1", printfont).Height)
                            aStringFormat = Center_Orient.Clone
                        End If

                        ev.FillRectangle(Brushes.LightYellow, Ltp_Zone)
                        ev.DrawRectangle(Pens.LightGray, Ltp_Zone)
                        Print_Formatted_Info(ev, x.INFO, ArialNarrow8Reg, Ltp_Zone, aStringFormat, x.FORMAT)
                    End If
                End If


                ' A logo counts as present when the row is ZENTAZA_LOGO, or a handled LOGO while
                ' PharmLogo is tagged APP_LOGO; this suppresses the fallback App_Logo after the
                ' loop. When Facility_eMAR_Cie is "D" and Facility_eMAR_2D is set, Y takes this
                ' row moved 40 left and 30 wide as the QR code's place.
                If x.INFO = "ZENTAZA_LOGO" Or (x.INFO = "LOGO" And T_clr And PharmLogo.Tag.ToString.ToUpper.Trim = "APP_LOGO") Then
                    Logo_press = True
                    If Facility_Info.Facility_eMAR_Cie = "D" And Facility_Info.Facility_eMAR_2D Then
                        Y = x
                        Y.LOC_X -= 40
                        Y.MAX_WIDTH = 30
                    End If
                ElseIf x.INFO = "IMAGE" And T_clr Then
                    Dim Field_Image As Image
                    Try
                        Field_Image = Common.Get_DB_Image(x.TEXT)
                        Field_Image.Tag = x.TEXT
                    Catch ex As Exception
                        Field_Image = My.Resources.imagenotfound
                    End Try
                    If (x.LOC_Y + (x.MAX_WIDTH / (Field_Image.Width / Field_Image.Height))) > HdrLimit Then HdrLimit = x.LOC_Y + (x.MAX_WIDTH / (Field_Image.Width / Field_Image.Height))
                    ' If the loaded image equals App_Logo, the fallback logo is not drawn again.
                    If Field_Image.Equals(App_Logo) Then Logo_press = True
                    Field_Image.Dispose()
                ElseIf x.INFO = "PHOTOID" Then
                    Dim Patient_Phot As Image = Nothing, RatioXY As Single
                    If Config.Std.Photo_Hdr Then
                        Patient_Phot = Find_Photo(FileID, F_Line.LastName, F_Line.FirstName, Format(F_Line.BirthDate, "yyyy-MM-dd"), -1)
                        If Patient_Phot IsNot Nothing Then
                            RatioXY = Patient_Phot.Width / Patient_Phot.Height
                            If (x.LOC_Y + (x.MAX_WIDTH / RatioXY)) > HdrLimit Then HdrLimit = x.LOC_Y + (x.MAX_WIDTH / RatioXY)
                        End If
                    End If
                ElseIf x.INFO = "EMAR_2D" Then
                    If Facility_Info.Facility_eMAR_Cie = "D" And Facility_Info.Facility_eMAR_2D Then
                        Y = x
                    End If
                Else
                    ' Other rows count only if handled and if the form's Tag equals the row's
                    ' SECTION, which is "TOPHD" here.
                    If x.LOC_Y + ev.MeasureString("W", printfont).Height > HdrLimit And x.SECTION = Tag And T_clr Then
                        HdrLimit = x.LOC_Y + ev.MeasureString("W", printfont).Height
                    End If
                End If
            Next


            ' When no logo was seen, App_Logo is drawn 80x30 at X 720 with its top 20 above
            ' HdrLimit. Nothing is drawn when no row extended HdrLimit.
            If Not Logo_press And HdrLimit > 0 Then
                Print_Boxed_Image(ev, App_Logo, 720, HdrLimit - 20, 80, 30)
            End If


            ' The QR code encodes a new GUID on every call, is drawn as a square of side
            ' MAX_WIDTH, and extends HdrLimit to its bottom.
            If Y.INFO IsNot Nothing Then
                Dim Q_Guid = Guid.NewGuid
                Dim IMA As Image = GenerateQRCode(Q_Guid.ToString, Y.MAX_WIDTH, True)
                Print_Boxed_Image(ev, IMA, Y.LOC_X, Y.LOC_Y, Y.MAX_WIDTH, Y.MAX_WIDTH)
                IMA.Dispose()
                If Y.LOC_Y + Y.MAX_WIDTH > HdrLimit Then HdrLimit = Y.LOC_Y + Y.MAX_WIDTH
            End If

        End With

        ' Column w runs from HdrCols(w) to HdrCols(w + 1), so columns 1 to 9 are drawn and the
        ' strip from 0 to 7 stays empty. HdrPos is refilled with the same boundaries.
        Dim HdrCols = {0, 7, 25, 95, 170, 345, 375, 585, 620, 645, 799}
        HdrPos.Clear()
        For J = 0 To HdrCols.Length - 1
            HdrPos.Add(HdrCols(J))
        Next
        ' ContentHeight is the gap left above each line that follows the grid.
        Dim Box_YPOS As Single = HdrLimit + 10, Mydel As Integer
        Dim ContentHeight As Integer = 18
        Dim MedLtp_len As Integer
        Ltp_Zone.Y = Box_YPOS
        ' Row 0 of Box_Ltp holds the captions of columns 1 to 9, and row Med_No holds the data
        ' printed under them.
        Box_Ltp(0, 1) = "Tg"
        Box_Ltp(0, 2) = "NDC No"
        Box_Ltp(0, 3) = "RX No"
        Box_Ltp(0, 4) = "Rx Name"
        Box_Ltp(0, 5) = "Form"
        Box_Ltp(0, 6) = "Description"
        Box_Ltp(0, 7) = "Qty"
        Box_Ltp(0, 8) = "Ref"
        Box_Ltp(0, 9) = "Prescriber"
        ' From here on printfont is ArialNarrow8Reg, and it stays so after return. Every box is
        ' one line of it plus 5 high.
        printfont = ArialNarrow8Reg
        ltp_Size = ev.MeasureString("W", printfont)
        Ltp_Zone.Height = ltp_Size.Height + 5
        For w = 1 To 9
            Ltp_Zone.X = HdrCols(w) : Ltp_Zone.Width = HdrCols(w + 1) - HdrCols(w)
            ltp = Box_Ltp(0, w)
            ltp_Size = ev.MeasureString(ltp, printfont)
            MedLtp_len = ltp_Size.Width
            ' Captions are centred: Mydel is the column's left edge plus half its spare width. For
            ' Rx Name (95 to 170, 75 wide), a caption 35 wide starts at 95 + (75 - 35) / 2 = 115.
            Mydel = CInt(HdrCols(w) + (HdrCols(w + 1) - HdrCols(w) - MedLtp_len) / 2)
            Fill_Rectangle(ev, Brushes.LightGray, Ltp_Zone, "LightGray")
            ev.DrawRectangle(Pens.Black, Ltp_Zone)
            Print_Information(ev, ltp, printfont, Mydel, CInt(Box_YPOS), Generic_Orient, x.FORMAT, "EN")
        Next w
        Box_YPOS += Ltp_Zone.Height
        ' Each call gets the value twice, its column, Med_No and the column's width, and column 1
        ' gets the fixed text "A". The data row below prints Box_Ltp(Med_No, w) rather than
        ' M_Line1 directly.
        Apply_HdrCaps_Rules(ev, "A", "A", 1, Med_No, HdrCols(2) - HdrCols(1), "")

        Apply_HdrCaps_Rules(ev, M_Line1.Rx_NDCNo, M_Line1.Rx_NDCNo, 2, Med_No, HdrCols(3) - HdrCols(2), "")

        Apply_HdrCaps_Rules(ev, M_Line1.Rx_No, M_Line1.Rx_No, 3, Med_No, HdrCols(4) - HdrCols(3), "")

        Apply_HdrCaps_Rules(ev, M_Line1.RX_Name, M_Line1.RX_Name, 4, Med_No, HdrCols(5) - HdrCols(4), "")
        Apply_HdrCaps_Rules(ev, M_Line1.RX_Form, M_Line1.RX_Form, 5, Med_No, HdrCols(6) - HdrCols(5), "")
        Apply_HdrCaps_Rules(ev, M_Line1.RX_Desc, M_Line1.RX_Desc, 6, Med_No, HdrCols(7) - HdrCols(6), "")
        Apply_HdrCaps_Rules(ev, M_Line1.RX_Qty, M_Line1.RX_Qty, 7, Med_No, HdrCols(8) - HdrCols(7), "")

        Apply_HdrCaps_Rules(ev, M_Line1.Refills.ToString, M_Line1.Refills.ToString, 8, Med_No, HdrCols(9) - HdrCols(8), "")
        Apply_HdrCaps_Rules(ev, M_Line1.RX_Prescriber, M_Line1.RX_Prescriber, 9, Med_No, HdrCols(10) - HdrCols(9), "")
        For w = 1 To 9
            ' Data cells are left-aligned at the column's left edge, have no fill, and reuse the
            ' caption boxes' height.
            Ltp_Zone.X = HdrCols(w) : Ltp_Zone.Y = Box_YPOS : Ltp_Zone.Width = HdrCols(w + 1) - HdrCols(w)
            ltp = Box_Ltp(Med_No, w)
            ltp_Size = ev.MeasureString(ltp, printfont)
            MedLtp_len = ltp_Size.Width
            Mydel = HdrCols(w)
            ' Overlong text is cut one character at a time until it fits and ends on a space,
            ' hyphen, period or comma, so it breaks at a word edge. The separator stays in the
            ' text. If the text that fits holds no such edge, it is kept cut at the column's width.
            If MedLtp_len > (HdrCols(w + 1) - HdrCols(w)) Then
                If MedLtp_len > 0 Then   ' To avoid killing a non existent string in estimate
                    Do
                        ltp = ltp.Substring(0, Len(ltp) - 1)
                        ltp_Size = ev.MeasureString(ltp, printfont)
                        MedLtp_len = ltp_Size.Width
                        If MedLtp_len = 0 Then Exit Do 'To avoid killing a non existent string in estimate
                        ' For "Amoxicillin 500mg" in a column too narrow, cutting gives
                        ' "Amoxicillin 500m", "…500", "…50" and "…5", which end on no separator
                        ' and are passed over, then stops at "Amoxicillin " once that fits.
                        If MedLtp_len < (HdrCols(w + 1) - HdrCols(w)) And (ltp(Len(ltp) - 1) = " " Or ltp(Len(ltp) - 1) = "-" Or ltp(Len(ltp) - 1) = "." Or ltp(Len(ltp) - 1) = "," Or ltp.IndexOfAny({" "c, "-"c, "."c, ","c}) < 0) Then Exit Do


                    Loop
                End If
                Print_Information(ev, ltp, printfont, Mydel, CInt(Box_YPOS), Generic_Orient, x.FORMAT, "EN")
            Else
                Print_Information(ev, ltp, printfont, Mydel, CInt(Box_YPOS), Generic_Orient, x.FORMAT, "EN")
            End If
            ev.DrawRectangle(Pens.Black, Ltp_Zone)
        Next w
        Box_YPOS += Ltp_Zone.Height


        ' The instructions line appears only when Rx_Instr is not empty. Its caption sits in the
        ' column 2 span and its value box spans columns 3 to 9 (95 to 799).
        If Len(M_Line1.Rx_Instr) > 0 Then
            Ltp_Zone.X = HdrCols(2)
            Ltp_Zone.Y = CInt(Box_YPOS + ContentHeight)
            Ltp_Zone.Width = HdrCols(3) - HdrCols(2)
            ltp = "Instructions :"
            Fill_Rectangle(ev, Brushes.LightGray, Ltp_Zone, "LightGray")
            ev.DrawRectangle(Pens.Black, Ltp_Zone)
            Print_Information(ev, ltp, printfont, HdrCols(2), Ltp_Zone.Y, Generic_Orient, x.FORMAT, "EN")
            Ltp_Zone.X = HdrCols(3)
            Ltp_Zone.Width = HdrCols(10) - HdrCols(3)
            ltp = M_Line1.Rx_Instr
            ltp_Size = ev.MeasureString(ltp, printfont)
            MedLtp_len = ltp_Size.Width
            ' Unlike the grid cells, the instructions are cut one character at a time with no
            ' regard for word edges, until they fit in 704 units.
            While MedLtp_len > (HdrCols(10) - HdrCols(3))
                ltp = ltp.Substring(0, Len(ltp) - 1)
                ltp_Size = ev.MeasureString(ltp, printfont)
                MedLtp_len = ltp_Size.Width
            End While
            Print_Information(ev, ltp, printfont, HdrCols(3), Ltp_Zone.Y, Generic_Orient, x.FORMAT, "EN")
            ev.DrawRectangle(Pens.Black, Ltp_Zone)
            ' The extra 10 leaves a gap before the intake line.
            Box_YPOS += Ltp_Zone.Height + 10
        End If


        ' FIN_Separator1 is fixed at "1", so the singular wording is printed. The test treats a
        ' value starting with "0" or equal to "1" as singular and anything else as plural.
        Dim FIN_Separator1 = "1"
        Ltp_Zone.X = HdrCols(2)
        Ltp_Zone.Y = CInt(Box_YPOS + ContentHeight)
        Ltp_Zone.Width = HdrCols(3) - HdrCols(2)
        ltp = "Intake Qty :"
        Fill_Rectangle(ev, Brushes.LightGray, Ltp_Zone, "LightGray")
        ev.DrawRectangle(Pens.Black, Ltp_Zone)
        Print_Information(ev, ltp, printfont, HdrCols(2), Ltp_Zone.Y, Generic_Orient, x.FORMAT, "EN")
        Ltp_Zone.X = HdrCols(3)
        Ltp_Zone.Width = HdrCols(10) - HdrCols(3)
        ev.DrawRectangle(Pens.Black, Ltp_Zone)
        If FIN_Separator1.StartsWith("0") Or
            FIN_Separator1 = "1" Then
            Print_Information(ev, FIN_Separator1 & " pill in each Blister", printfont, HdrCols(3), Ltp_Zone.Y, Generic_Orient, x.FORMAT, "EN")
        Else
            Print_Information(ev, FIN_Separator1 & " pills in each Blister", printfont, HdrCols(3), Ltp_Zone.Y, Generic_Orient, x.FORMAT, "EN")
        End If
        Box_YPOS += ContentHeight
    End Sub


    ''' <summary>
    ''' TP picks the blister column through Xpos_Start(TP) and Xpos_End(TP) and also serves as
    ''' Med_No. Cell_Number is the text of the large cell number. Q_Top starts at 40 and grows to
    ''' the bottom of the lowest handled row, and the medication name goes 10 below it.
    ''' </summary>
    Public Sub PaintPRNBlister(ByVal g As Graphics, ByVal dt As DataGridView, TP As Integer, Cell_Number As String)
        Dim Med_No As Integer, MedLtp_len, YStart As Integer
        Dim blockHeight As Integer = 32
        Dim PRN_Settings As Custom_Print_Struc
        Dim Q_Top As Integer = 40

        ' A white 90x32 box with a light gray border marks the top-right corner of the cell; the
        ' BOX zone below reuses this rectangle.
        g.FillRectangle(Brushes.White, (Xpos_End(TP) - 90), 0, 90, blockHeight)
        g.DrawRectangle(Pens.LightGray, (Xpos_End(TP) - 90), 0, 90, blockHeight)

        Dim aStringFormat As StringFormat
        For w As Integer = 0 To dt.Rows.Count - 1
            PRN_Settings.FONTNAME = dt.Rows(w).Cells(C_Font_Nm).Value
            PRN_Settings.FONTSIZE = dt.Rows(w).Cells(C_Font_Sz).Value
            PRN_Settings.FONTSTYLE = dt.Rows(w).Cells(C_Font_St).Value
            PRN_Settings.FORMAT = dt.Rows(w).Cells(C_Format).Value
            PRN_Settings.INFO = dt.Rows(w).Cells(C_Info).Value
            PRN_Settings.JUSTIFY = dt.Rows(w).Cells(C_Justify).Value
            PRN_Settings.LOC_X = dt.Rows(w).Cells(C_LocX).Value
            PRN_Settings.LOC_Y = dt.Rows(w).Cells(C_LocY).Value
            PRN_Settings.MAX_WIDTH = dt.Rows(w).Cells(C_MaxWidth).Value
            PRN_Settings.SECTION = "PRNBL"
            PRN_Settings.TEXT = dt.Rows(w).Cells(C_Texte).Value

            ' TP is passed where the header passes -1, so the settings resolve for this blister
            ' column.
            Dim CPS As CPS_Info_Struc = Get_CPS_Info(PRN_Settings, TP)

            ' A row that Process_Customized_Info rejects is flagged yellow in dt with a tooltip,
            ' and it does not move Q_Top.
            If Not Process_Customized_Info(g, PRN_Settings, CPS.Alignment.Clone, 4, TP, 0, "CELL") Then
                dt.Rows(w).Cells(0).Style.BackColor = Color.Yellow
                dt.Rows(w).Cells(0).ToolTipText = "Invalid Config to support that Tag!"
            Else
                ' A CELL_NO row does not push the medication name down.
                If PRN_Settings.INFO <> "CELL_NO" Then Q_Top = Math.Max(Q_Top, PRN_Settings.LOC_Y + g.MeasureString("1", printfont).Height)
                Dim PRN_Ltp_Zone As Rectangle
                If chk_ShowZones.Checked Then
                    aStringFormat = Left_Orient
                    If PRN_Settings.JUSTIFY = "LEFT" Then
                        PRN_Ltp_Zone = New Rectangle(dt.Rows(w).Cells(C_LocX).Value, PRN_Settings.LOC_Y, PRN_Settings.MAX_WIDTH, CInt(g.MeasureString("1", printfont).Height))
                        aStringFormat = Left_Orient
                    ElseIf PRN_Settings.JUSTIFY = "RIGHT" Then
                        PRN_Ltp_Zone = New Rectangle(Xpos_End(TP) - PRN_Settings.MAX_WIDTH, PRN_Settings.LOC_Y, PRN_Settings.MAX_WIDTH, CInt(g.MeasureString("1", printfont).Height))
                        aStringFormat = Right_Orient
                    ElseIf PRN_Settings.JUSTIFY.StartsWith("RM") Then
                        aStringFormat = Right_Orient
                        If PRN_Settings.JUSTIFY.Contains("-") Then  'RM-40
                            Dim APOS As Integer = PRN_Settings.JUSTIFY.IndexOf("-")
                            APOS = CInt(PRN_Settings.JUSTIFY.Substring(APOS, PRN_Settings.JUSTIFY.Length - APOS))
                            PRN_Ltp_Zone = New Rectangle(Xpos_End(TP) - PRN_Settings.MAX_WIDTH + APOS, PRN_Settings.LOC_Y, PRN_Settings.MAX_WIDTH, CInt(g.MeasureString("1", printfont).Height))
                        Else
                            PRN_Ltp_Zone = New Rectangle(Xpos_End(TP) - PRN_Settings.MAX_WIDTH, PRN_Settings.LOC_Y, PRN_Settings.MAX_WIDTH, CInt(g.MeasureString("1", printfont).Height))
                        End If
                    ElseIf PRN_Settings.JUSTIFY = "BOX" Then
                        aStringFormat = Center_Orient
                        PRN_Ltp_Zone = New Rectangle(Xpos_End(TP) - 90, 0, 90, 32)
                    End If
                    g.FillRectangle(Brushes.LightYellow, PRN_Ltp_Zone)
                    g.DrawRectangle(Pens.LightGray, PRN_Ltp_Zone)
                    Print_Formatted_Info(g, PRN_Settings.INFO, ArialNarrow8Reg, PRN_Ltp_Zone, aStringFormat, PRN_Settings.FORMAT)

                End If
            End If

        Next
        YStart = Q_Top + 10
        Med_No = TP

        ' The default name starts at 12 point Arial Narrow and is shrunk below if needed.
        printfont = CustomFont.GetInstance("Arial Narrow", 12, FontStyle.Regular)
        Dim MEDNamePresent As Boolean = False
        For w As Integer = 0 To dt.Rows.Count - 1
            ' A default name is drawn only when no row is configured as DRUGNAME or MEDFONT.
            If dt.Rows(w).Cells(C_Info).Value = "DRUGNAME" Or dt.Rows(w).Cells(C_Info).Value = "MEDFONT" Then MEDNamePresent = True
        Next
        Dim CellNoPresent As Boolean = False
        For w As Integer = 0 To dt.Rows.Count - 1
            If dt.Rows(w).Cells(C_Info).Value = "CELL_NO" Then CellNoPresent = True
        Next
        If Not MEDNamePresent Then
            ltp = "1-" & M_PRN_Line.RX_Name
            ' Med_Prefix "QTY" gives "1-", "TAG" gives "(A)", and any other value gives the bare
            ' name.
            If Config.Std.Med_Prefix = "QTY" Then
                ltp = "1-" & M_PRN_Line.RX_Name
            ElseIf Config.Std.Med_Prefix = "TAG" Then
                ltp = "(A)" & M_PRN_Line.RX_Name
            Else
                ltp = M_PRN_Line.RX_Name
            End If
            Dim Rom_offset = 0
            ' When cell numbers are on and no CELL_NO row places them, 15 units at the right are
            ' kept free for the number drawn at the end.
            If Config.Std.PRN_Numbers And Not CellNoPresent = True Then
                Rom_offset = 15
            End If
            MedLtp_len = g.MeasureString(ltp, printfont).Width
            ' The name is tried at 12, 10, 9, 8, 7 and 6 point in turn, and at 6 point it is cut
            ' one character at a time. For a column 120 wide with 15 kept free, the limit is 105.
            If MedLtp_len > (Xpos_End(Med_No) - Xpos_Start(Med_No) - Rom_offset) Then
                printfont = CustomFont.GetInstance("Arial Narrow", 10, FontStyle.Regular)
                MedLtp_len = g.MeasureString(ltp, printfont).Width
                If MedLtp_len > (Xpos_End(Med_No) - Xpos_Start(Med_No) - Rom_offset) Then
                    printfont = ArialNarrow9Reg
                    MedLtp_len = g.MeasureString(ltp, printfont).Width
                    If MedLtp_len > (Xpos_End(Med_No) - Xpos_Start(Med_No) - Rom_offset) Then
                        printfont = ArialNarrow8Reg
                        MedLtp_len = g.MeasureString(ltp, printfont).Width
                        If MedLtp_len > (Xpos_End(Med_No) - Xpos_Start(Med_No) - Rom_offset) Then
                            printfont = CustomFont.GetInstance("Arial Narrow", 7, FontStyle.Regular)
                            MedLtp_len = g.MeasureString(ltp, printfont).Width
                            If MedLtp_len > (Xpos_End(Med_No) - Xpos_Start(Med_No) - Rom_offset) Then
                                printfont = ArialNarrow6Reg
                                MedLtp_len = g.MeasureString(ltp, printfont).Width
                                While MedLtp_len > (Xpos_End(Med_No) - Xpos_Start(Med_No) - Rom_offset)
                                    ltp = ltp.Substring(0, ltp.Length - 1)
                                    MedLtp_len = g.MeasureString(ltp, printfont).Width
                                End While
                            End If
                        End If
                    End If
                End If
            End If
            ' PRN_Settings still holds the last grid row, so its FORMAT is the one used.
            Print_Information(g, ltp, printfont, Xpos_Start(Med_No), YStart, Generic_Orient, PRN_Settings.FORMAT, "EN")
        End If

        ' The cell number is drawn 16 point bold, 25 left of the column's right edge and 20 above
        ' YStart, only when no CELL_NO row is configured.
        If Config.Std.PRN_Numbers And Not CellNoPresent = True Then
            Print_Information(g, Cell_Number, CustomFont.GetInstance("Arial Narrow", 16, FontStyle.Bold), Xpos_End(TP) - 25, YStart - 20, Generic_Orient, PRN_Settings.FORMAT, "EN")
        End If
    End Sub

End Class
