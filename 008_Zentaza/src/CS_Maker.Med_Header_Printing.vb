' Renders medication label and header content onto a GDI+ Graphics surface: plain text fields,
' Code 39 and Code 128 barcodes with an optional human-readable line under them, intake-time
' cells, and 2D codes built with ZXing. The two header routines first rebuild column X positions
' from a layout grid with Set_HdrPos, then draw three rows, moving a running vertical position
' down by a per-row height and adding caution strips (and, in variant B, instruction strips) under
' rows 1 and 2. Fonts come from layout-grid rows matched by their Info cell and pass between
' methods through the shared printfont field. Filter_Apply_3 also measures with printfont, so
' whichever font was set last decides how its text gets shortened.
Imports System.Drawing.Printing
Imports System.Data.SQLite
Imports zxing
Imports System.DirectoryServices.AccountManagement

Partial Public Class CS_Maker
    Inherits System.Windows.Forms.Form


#Region "General Declarations"

    'Following are constants used throughout

#Region "Variables"

#End Region


#End Region

#Region "SpecPrinting"

    ''' <summary>
    ''' Draws Info inside BoxInfo, picking the rendering from the font name: a name containing
    ''' 3_OF_9 gives a Code 39 barcode, a name starting with CODE 128 gives a Code 128 barcode, and
    ''' any other font gives plain text. For both barcode kinds the box is split between the bars
    ''' and a small readable caption, unless Data_Type is "NO_HR".
    ''' </summary>
    Public Sub Print_Formatted_Info(ByVal ev As Drawing.Graphics, ByVal Info As String, ByVal LeFont As Font, ByVal BoxInfo As Rectangle, ByVal PrintFormat As StringFormat, ByVal Data_Type As String)
        ' A Nothing or blank Info draws nothing at all, not even an empty barcode.
        If (Info Is Nothing) Then Return
        If (Info.Trim.Length <= 0) Then Return
        If LeFont.Name.ToUpper.Contains("3_OF_9") Then
            'Needs height of both barcode and text
            Dim H1 As Integer = CInt(ev.MeasureString(Info, LeFont).Height + 0.49)
            Dim H2 As Integer = CInt(ev.MeasureString(Info, ArialNarrow6Reg).Height + 0.49)
            Dim H3 As Integer = BoxInfo.Height
            ' Gives the bars the share of the box that their own height takes of the combined
            ' height. For example, with H1=30, H2=10 and a 40-high box, the bars get
            ' CInt(40*0.75)=30.
            BoxInfo.Height = CInt(BoxInfo.Height * (H1 / (H1 + H2)))
            BoxInfo.Y = BoxInfo.Y + 2
            ' The asterisks are the Code 39 start/stop characters, so the readable caption below
            ' is drawn without them.
            ev.DrawString("*" & Info & "*", LeFont, Brushes.Black, BoxInfo, PrintFormat)
            If Data_Type = "NO_HR" Then Return
            Dim drawformat As New StringFormat
            drawformat.LineAlignment = StringAlignment.Center
            drawformat.Alignment = StringAlignment.Center
            ' Shifts the caption to start where the shortened bar box ends. The -2 cancels the
            ' earlier +2, so with the example above the caption sits at the original Y+30 with
            ' height 10 and ends flush with the original box bottom.
            BoxInfo.Y = BoxInfo.Y + (BoxInfo.Height - 2)
            BoxInfo.Height = H3 - BoxInfo.Height
            ev.DrawString(Info, ArialNarrow6Reg, Brushes.Black, BoxInfo, drawformat)
            drawformat.Dispose()
        ElseIf LeFont.Name.ToUpper.ToString.StartsWith("CODE 128") Then
            ' A separate "Code 128" font is built at the same size and style. This font is owned
            ' here and is disposed on both the NO_HR exit and the normal exit.
            Dim BarcodeFont As Font = Set_New_Font("Code 128", CInt(LeFont.Size), CStr(LeFont.Style), LeFont.Unit, LeFont.GdiCharSet, LeFont.GdiVerticalFont)
            ' The barcode font draws the converted string, while the caption below still shows the
            ' raw Info.
            Dim Barcode_128 As String = BarCode.BarcodeConverter128.StringToBarcode(Info)
            'Needs height of both barcode and text
            Dim H1 As Integer = CInt(ev.MeasureString(Info, BarcodeFont).Height + 0.49)
            Dim H2 As Integer = CInt(ev.MeasureString(Info, ArialNarrow6Reg).Height + 0.49)
            Dim H3 As Integer = BoxInfo.Height
            BoxInfo.Height = CInt(BoxInfo.Height * (H1 / (H1 + H2)))
            BoxInfo.Y = BoxInfo.Y + 2
            ev.DrawString(Barcode_128, BarcodeFont, Brushes.Black, BoxInfo, PrintFormat)
            If Data_Type = "NO_HR" Then BarcodeFont.Dispose() : Return
            Dim drawformat As New StringFormat
            drawformat.LineAlignment = StringAlignment.Center
            drawformat.Alignment = StringAlignment.Center
            BoxInfo.Y = BoxInfo.Y + (BoxInfo.Height - 2)
            BoxInfo.Height = H3 - BoxInfo.Height
            ev.DrawString(Info, ArialNarrow6Reg, Brushes.Black, BoxInfo, drawformat)
            BarcodeFont.Dispose()
            drawformat.Dispose()
        Else
            ev.DrawString(Info, LeFont, Brushes.Black, BoxInfo, PrintFormat)
        End If
    End Sub

    ''' <summary>
    ''' Draws one intake-time cell. When Pill_No is 0 it is a column header showing the short label
    ''' for TP, optionally shaded coral. Otherwise it shows the pill count, or "1 As Needed" when TP
    ''' is 5. Both cases are drawn centred through Print_Formatted_Info.
    ''' </summary>
    Public Sub Print_Intake_Time(ByVal ev As Drawing.Graphics, ByVal Pill_No As Integer, ByVal TP As Integer, ByVal Box As Rectangle, ByVal Start_Date As DateTime, ByVal Nbdays As Integer, Optional ByVal Shade As Boolean = True)
        Dim nw As DateTime = Now
        Dim info As String = ""
        Dim printformat As New StringFormat
        printformat.Alignment = StringAlignment.Center
        printformat.LineAlignment = StringAlignment.Center
        ' printfont is the shared class field, so the font chosen here stays in effect for later
        ' callers that read it.
        printfont = ArialNarrow9Reg
        If Pill_No = 0 Then
            info = TP_Short(TP)
            If Shade Then 'Rajouter de la couleur
                Fill_Rectangle(ev, Brushes.Coral, Box, "Coral")
            End If
            printfont = ArialNarrow8Reg
        Else
            ' For TP 5 the font comes from the RXAM row of dgvPRN. Otherwise it comes from the
            ' RXAM row of the header grid selected by Hdr_Format ("2" selects dgvHDR2, anything
            ' else selects dgvHdr1). If several rows match, the last one wins. If none match, the
            ' 9-point font set above stays.
            If TP = 5 Then
                For i As Integer = 0 To dgvPRN.RowCount - 1
                    If dgvPRN.Rows(i).Cells(C_Info).Value = "RXAM" Then
                        printfont = Set_New_Font(dgvPRN.Rows(i).Cells(C_Font_Nm).Value.ToString, CInt(dgvPRN.Rows(i).Cells(C_Font_Sz).Value.ToString), dgvPRN.Rows(i).Cells(C_Font_St).Value.ToString, GraphicsUnit.World, 0, False)
                    End If
                Next i
            Else
                If Config.Std.Hdr_Format = "2" Then
                    For i As Integer = 0 To dgvHDR2.RowCount - 1
                        If dgvHDR2.Rows(i).Cells(C_Info).Value = "RXAM" Then
                            printfont = Set_New_Font(dgvHDR2.Rows(i).Cells(C_Font_Nm).Value.ToString, CInt(dgvHDR2.Rows(i).Cells(C_Font_Sz).Value.ToString), dgvHDR2.Rows(i).Cells(C_Font_St).Value.ToString, GraphicsUnit.World, 0, False)
                        End If
                    Next i
                Else
                    For i As Integer = 0 To dgvHdr1.RowCount - 1
                        If dgvHdr1.Rows(i).Cells(C_Info).Value = "RXAM" Then
                            printfont = Set_New_Font(dgvHdr1.Rows(i).Cells(C_Font_Nm).Value.ToString, CInt(dgvHdr1.Rows(i).Cells(C_Font_Sz).Value.ToString), dgvHdr1.Rows(i).Cells(C_Font_St).Value.ToString, GraphicsUnit.World, 0, False)
                        End If
                    Next i
                End If
            End If
            If TP = 5 Then
                info = "1 As Needed"
            Else
                info = Pill_No.ToString
            End If
        End If
        ' A blank info string, for example an empty short label, draws nothing, not even the
        ' shading's text.
        If info.Trim.Length > 0 Then Print_Formatted_Info(ev, info, printfont, Box, printformat, "")
    End Sub


    ''' <summary>
    ''' Draws header layout 1 from dgvHdr1 as three stacked rows, each filled with sample data and
    ''' drawn by print_cells at the running CurrPos. Rows 1 and 2 can each be followed by a caution
    ''' strip when HDR_Grid_Caution is set.
    ''' </summary>
    Public Sub Print_Header_Med_A(ByVal ev As Drawing.Graphics, ByVal Pageno As Integer, Optional ByVal Start_Pos As Integer = 0)

        Dim CurrPos As Single = 0, PHOTO_Size As Integer = 14
        ' Must run before print_cells so that HdrPos matches the columns of this grid rather than
        ' a grid used earlier.
        Set_HdrPos(dgvHdr1)
        Dim HeaderArea As Rectangle

        ' The row height comes from the Format cell of the RX_PHOTO row. It stays 14 when no such
        ' row exists and falls back to 28 when the cell is not a valid integer.
        For i As Integer = 0 To dgvHdr1.Rows.Count - 1
            If dgvHdr1.Rows(i).Cells(C_Info).Value = "RX_PHOTO" Then
                Try
                    PHOTO_Size = CInt(dgvHdr1.Rows(i).Cells(C_Format).Value)
                Catch ex As Exception
                    PHOTO_Size = 28
                End Try
            End If
        Next i

        ' Row 0 gets no caution strip. For example, with a row height of 14 and a 12-high strip,
        ' rows start at 0, 14 and 40.
        For Rxherder As Integer = 0 To 2
            Set_Sample_Data(dgvHdr1, Rxherder)
            Establish_Header_Info(ev, dgvHdr1, Rxherder)
            print_cells(ev, Rxherder, CInt(CurrPos), PHOTO_Size, dgvHdr1)
            CurrPos += PHOTO_Size
            If Rxherder > 0 Then
                If Config.Std.HDR_Grid_Caution Then '20101201 Should we print the CAUTION line
                    ' The strip font comes from the grid's --CAUTION-- row, or ArialNarrow8Reg if
                    ' that row is missing. It is stored in the shared printfont.
                    printfont = Get_Sub_Info_Font("--CAUTION--", dgvHdr1)
                    Dim Caution As String = Cmn_Nonsql.Get_Title(Config.Std.Field_Titles, "L"c, "RX_CAUTION")
                    ' The label box starts at X 30 and is 8 units wider than the label text. The
                    ' text itself is drawn at X 32, inside that border.
                    HeaderArea.X = 30
                    HeaderArea.Y = CInt(CurrPos)
                    HeaderArea.Width = CInt(ev.MeasureString(Caution, printfont).Width + 8)
                    Dim CautionData As String = "Be careful with this Med"
                    ' "All UpperCase" gives "BE CAREFUL WITH THIS MED". "All LowerCase" gives "Be
                    ' careful with this med" because the first letter is raised again. Any other
                    ' setting leaves the text unchanged.
                    If Config.Std.Grid_Hdr_Caps = "All UpperCase" Then
                        CautionData = CautionData.ToUpper
                    ElseIf Config.Std.Grid_Hdr_Caps = "All LowerCase" Then
                        CautionData = CautionData.ToLower
                        If CautionData.Trim.Length > 1 Then CautionData = CautionData.Substring(0, 1).ToUpper & CautionData.Substring(1, (CautionData.Length - 1))
                    End If

                    ' The strip height is the measured height of one line of this font, using "W"
                    ' as the sample.
                    HeaderArea.Height = CInt(ev.MeasureString("W", printfont).Height)
                    ev.DrawRectangle(Pens.Black, HeaderArea)
                    Print_Information(ev, Caution, printfont, 32, CInt(CurrPos), Generic_Orient, "", "EN")
                    ' The value box starts at the label's right edge and has a fixed width of 600.
                    HeaderArea.X += HeaderArea.Width
                    HeaderArea.Width = 600
                    Print_Formatted_Info(ev, CautionData, printfont, HeaderArea, Generic_Orient, "")
                    ev.DrawRectangle(Pens.Black, HeaderArea)
                    CurrPos += HeaderArea.Height
                End If
            End If
        Next Rxherder

    End Sub


    ''' <summary>
    ''' Purpose of this is to set the various indexes for up coming use
    ''' </summary>
    ''' <param name="dgv"></param>
    Public Sub Set_HdrPos(ByVal dgv As DataGridView)

        ' Rebuilds HdrPos as one X position per grid row, plus one final entry for the right edge
        ' of the last column. HdrPos_TP records the row index of the RXAM column and stays 0 when
        ' there is no RXAM row.
        HdrPos.Clear()
        HdrPos_TP = 0
        For ctr As Integer = 0 To dgv.Rows.Count - 1
            HdrPos.Add(CInt(dgv.Rows(ctr).Cells(C_LocX).Value))
            ' If several rows are RXAM, the last one found is kept.
            If dgv.Rows(ctr).Cells(C_Info).Value = "RXAM" Then HdrPos_TP = ctr
            ' Rows whose Info starts with "--" (such as --CAUTION-- or --INSTR_INFO--) only carry
            ' sub-line fonts, and are greyed in the grid so they stand out from the column rows.
            If dgv.Rows(ctr).Cells(C_Info).Value IsNot Nothing AndAlso dgv.Rows(ctr).Cells(C_Info).Value.ToString.StartsWith("--") Then
                For C As Integer = 0 To dgv.ColumnCount - 1
                    dgv.Rows(ctr).Cells(C).Style.BackColor = Color.LightGray
                Next C
            End If
        Next ctr
        ' For example, rows at X 0, 50 and 120 with a last MaxWidth of 40 give HdrPos = 0, 50,
        ' 120, 160. An empty grid leaves HdrPos empty.
        If dgv.RowCount > 0 Then HdrPos.Add(HdrPos.Item(HdrPos.Count - 1) + CInt(dgv.Rows(dgv.RowCount - 1).Cells(C_MaxWidth).Value))
    End Sub


    ''' <summary>
    ''' Shortens medication text by replacing words with abbreviations, but only when the text,
    ''' measured in the shared printfont, is wider than max_Width. A first pass uses entries 1 to
    ''' 20. A second pass uses entries 30 to 54 and only runs if the text is still too wide.
    ''' Matching ignores case, while the inserted abbreviation keeps its own case.
    ''' </summary>
    Public Function Filter_Apply_3(ByVal Data As String, ByVal ev As Drawing.Graphics, ByVal max_Width As Integer, ByVal forcecaps As Boolean, ByVal Rx_No As Integer) As String

        Dim nw As DateTime = Now
        ' Entry order matters because each entry runs in turn on the result of the ones before it.
        ' For example, "capsules" must come before "capsule" so that the plural becomes "caps" and
        ' not "caps" followed by a stray "s".
        Dim oldword(60) As String
        Dim newword(60) As String

        'NOTE New data must be fully inserted either toward begin or end. This is because the function might break due to data mixups is inserts are wrong place
        oldword(1) = "capsules" : newword(1) = "caps"
        oldword(2) = "tablets" : newword(2) = "tabs"
        oldword(3) = "take" : newword(3) = ""
        oldword(4) = "by mouth" : newword(4) = ""
        oldword(5) = "one" : newword(5) = "1"
        oldword(6) = "two" : newword(6) = "2"
        oldword(7) = "three" : newword(7) = "3"
        oldword(8) = "four" : newword(8) = "4"
        oldword(9) = "five" : newword(9) = "5"
        oldword(10) = "six" : newword(10) = "6"
        oldword(11) = "seven" : newword(11) = "7"
        oldword(12) = "eight" : newword(12) = "8"
        oldword(13) = "nine" : newword(13) = "9"
        oldword(14) = "ten" : newword(14) = "10"
        oldword(15) = "eleven" : newword(15) = "11"
        oldword(16) = "twelve" : newword(16) = "12 "
        oldword(17) = "capsule" : newword(17) = "cap"
        oldword(18) = "tablet" : newword(18) = "tab"
        oldword(19) = "imprinted with" : newword(19) = "Txt:"
        oldword(20) = "capsule-shaped" : newword(20) = "caplet"
        oldword(30) = "and" : newword(30) = "&"
        oldword(31) = "morning" : newword(31) = "AM"
        oldword(32) = "evening" : newword(32) = "PM"
        oldword(33) = "bedtime" : newword(33) = "bed"
        oldword(34) = "once a day" : newword(34) = "1x/day"
        oldword(35) = "times a day" : newword(35) = "x/day"
        oldword(36) = "twice a day" : newword(36) = "2x/day"
        oldword(37) = "twice" : newword(37) = "2x"
        oldword(38) = "once" : newword(38) = "1x"
        oldword(39) = "daily" : newword(39) = "/day"
        oldword(40) = "1 half" : newword(40) = "1/2"
        oldword(41) = "one half" : newword(41) = "1/2"
        oldword(42) = "one-half" : newword(42) = "1/2"
        oldword(Barcode_2D_Size) = "half" : newword(Barcode_2D_Size) = "1/2"
        oldword(44) = "1 & 1/2" : newword(44) = "1.5"
        oldword(45) = "round" : newword(45) = "rnd"
        oldword(46) = "white" : newword(46) = "wht"
        oldword(47) = "blue" : newword(47) = "blu"
        oldword(48) = "yellow" : newword(48) = "yel"
        oldword(49) = "elliptical" : newword(49) = "ellip"
        oldword(50) = "rectangular" : newword(50) = "rect"
        oldword(51) = "triangular" : newword(51) = "triang"
        oldword(52) = "oblong" : newword(52) = "obl"
        oldword(53) = "green" : newword(53) = "grn"
        oldword(54) = "clear" : newword(54) = "clr"
        If Data.ToString.Trim.Length > 0 Then
            Dim oldstring As String
            Dim newstring As String
            If CInt(ev.MeasureString(Data, printfont).Width) > max_Width Then
                ' Traced example: "Take one tablet by mouth" becomes "one tablet by mouth" (take
                ' at the start), then "one tablet " (by mouth at the end), then "1 tablet ", and
                ' finally "1 tab ".
                For trip As Integer = 1 To 20 'This is to use different substitutes in new loop
                    For typ As Integer = 1 To 4
                        ' Form 1 matches the word between spaces anywhere in the text. Form 3
                        ' matches it only at the very start. Form 2 matches it only at the very
                        ' end. Form 4 matches it directly before a semicolon. Each form replaces
                        ' only the first occurrence found.
                        If typ = 1 Then
                            oldstring = " " & oldword(trip) & " "
                            newstring = " " & newword(trip) & " "
                        ElseIf typ = 2 Then
                            oldstring = " " & oldword(trip)
                            newstring = " " & newword(trip)
                        ElseIf typ = 3 Then
                            oldstring = oldword(trip) & " "
                            newstring = newword(trip) & " "
                        Else
                            oldstring = oldword(trip) & ";"
                            newstring = newword(trip) & ";"
                        End If
                        Dim varlen As Integer = Data.Length
                        Dim VarPos As Integer = Data.ToLower.IndexOf(oldstring.ToLower)
                        If VarPos > -1 Then
                            ' The position checks keep the start and end forms from matching
                            ' inside other words. For example, " one" is only replaced when it
                            ' ends the text.
                            If typ = 1 Or typ = 4 Or (typ = 3 And VarPos = 0) Or (typ = 2 And VarPos = varlen - Len(oldstring)) Then
                                Try
                                    Data = Data.Substring(0, VarPos) + newstring + Data.Substring(VarPos + oldstring.Length, Data.Length - oldstring.Length - VarPos)
                                Catch ex As Exception

                                End Try
                            End If
                        End If
                    Next typ
                    ' Replacing a word with an empty abbreviation leaves doubled or leading
                    ' spaces, which are collapsed here before the next entry is tried.
                    Data = Data.Replace("  ", " ")
                    If Data.IndexOf(" ") = 0 Then Data = Data.Substring(1, Data.Length - 1)
                Next trip
                If CInt(ev.MeasureString(Data, printfont).Width) > max_Width Then 'Loops other entries
                    For trip As Integer = 30 To 54 'This is to use different substitutes in new loop
                        ' The second pass has no semicolon form, so these entries are only
                        ' replaced when bounded by spaces or at the ends of the text.
                        For typ As Integer = 1 To 3
                            If typ = 1 Then
                                oldstring = " " & oldword(trip) & " "
                                newstring = " " & newword(trip) & " "
                            ElseIf typ = 2 Then
                                oldstring = " " & oldword(trip)
                                newstring = " " & newword(trip)
                            Else
                                oldstring = oldword(trip) & " "
                                newstring = newword(trip) & " "
                            End If
                            Dim varlen As Integer = Data.Length
                            Dim VarPos As Integer = Data.ToLower.IndexOf(oldstring.ToLower)
                            If typ = 1 Or (typ = 3 And VarPos = 0) Or (typ = 2 And VarPos = varlen - Len(oldstring)) Then
                                If typ = 2 Then typ = 2
                                If VarPos >= 0 Then
                                    Try
                                        Data = Data.Substring(0, VarPos) + newstring + Data.Substring(VarPos + oldstring.Length, Data.Length - oldstring.Length - VarPos)
                                    Catch ex As Exception
                                    End Try
                                End If
                            End If
                        Next typ
                        Data = Data.Replace("  ", " ")
                        If Data.IndexOf(" ") = 0 Then Data = Data.Substring(1, Data.Length - 1)
                    Next trip
                End If
            End If

        End If

        ' The first character is always upper-cased on return, whether or not any shortening
        ' happened.
        If Data.Trim.Length > 1 Then Data = Data.Substring(0, 1).ToUpper & Data.Substring(1, (Data.Length - 1))
        Return Data
    End Function


    ''' <summary>
    ''' Returns the font described by the first row whose Info cell exactly equals Info. BOLD and
    ''' ITALIC map to those styles and anything else maps to Regular. A row that throws, for example
    ''' on an empty cell or a non-numeric size, is skipped. If no row gives a font, ArialNarrow8Reg
    ''' is returned.
    ''' </summary>
    Public Function Get_Sub_Info_Font(ByVal Info As String, ByVal dgv As DataGridView) As Font
        For i As Integer = 0 To dgv.RowCount - 1
            Try
                If dgv.Rows(i).Cells(C_Info).Value.ToString = Info Then
                    Dim styles As FontStyle = FontStyle.Regular
                    If dgv.Rows(i).Cells(C_Font_St).Value.ToString = "BOLD" Then
                        styles = FontStyle.Bold
                    ElseIf dgv.Rows(i).Cells(C_Font_St).Value.ToString = "ITALIC" Then
                        styles = FontStyle.Italic
                    End If
                    Return CustomFont.GetInstance(dgv.Rows(i).Cells(C_Font_Nm).Value.ToString, CInt(dgv.Rows(i).Cells(C_Font_Sz).Value), styles)
                End If
            Catch ex As Exception

            End Try
        Next i
        Return ArialNarrow8Reg
    End Function

    ''' <summary>
    ''' Draws header layout 2 from dgvHDR2 the same way as Print_Header_Med_A. The difference is
    ''' that rows 1 and 2 always get an Instructions strip, and the optional caution strip follows
    ''' it.
    ''' </summary>
    Public Sub Print_Header_Med_B(ByVal ev As Drawing.Graphics, ByVal PAgeno As Integer, Optional ByVal Start_Pos As Integer = 0)
        Dim CurrPos As Integer = 0, PHOTO_Size As Integer = 14
        Set_HdrPos(dgvHDR2)
        Dim HeaderArea As Rectangle

        For i As Integer = 0 To dgvHDR2.Rows.Count - 1
            If dgvHDR2.Rows(i).Cells(C_Info).Value = "RX_PHOTO" Then
                Try
                    PHOTO_Size = CInt(dgvHDR2.Rows(i).Cells(C_Format).Value)
                Catch ex As Exception
                    PHOTO_Size = 28
                End Try
            End If
        Next i

        For Rxherder As Integer = 0 To 2
            Set_Sample_Data(dgvHDR2, Rxherder)
            Establish_Header_Info(ev, dgvHDR2, Rxherder)
            print_cells(ev, Rxherder, CurrPos, PHOTO_Size, dgvHDR2)
            CurrPos += PHOTO_Size
            If Rxherder > 0 Then
                printfont = Get_Sub_Info_Font("--INSTR_INFO--", dgvHDR2)
                ' ltp is a shared field, reused here first for the label text and then for the
                ' instruction text.
                ltp = "Instructions"
                HeaderArea.X = 30
                HeaderArea.Y = CurrPos
                HeaderArea.Width = CInt(ev.MeasureString(ltp, printfont).Width + 8)
                HeaderArea.Height = CInt(ev.MeasureString("W", printfont).Height)
                ev.DrawRectangle(Pens.Black, HeaderArea)
                Print_Information(ev, ltp, printfont, 32, CurrPos, Generic_Orient, "", "EN")
                HeaderArea.X += HeaderArea.Width : HeaderArea.Width = 600
                ' Row 1 takes its instructions from M_Line1 and row 2 from M_Line2. "Same wording
                ' Optimized" is handled like "All LowerCase": lower-cased with the first letter
                ' raised again.
                If Config.Std.Grid_Hdr_Caps = "As Received" Then
                    If Rxherder = 1 Then
                        ltp = M_Line1.Rx_Instr
                    Else
                        ltp = M_Line2.Rx_Instr
                    End If
                ElseIf Config.Std.Grid_Hdr_Caps = "All UpperCase" Then
                    If Rxherder = 1 Then
                        ltp = M_Line1.Rx_Instr.ToUpper
                    Else
                        ltp = M_Line2.Rx_Instr.ToUpper
                    End If
                ElseIf Config.Std.Grid_Hdr_Caps = "All LowerCase" Or (Config.Std.Grid_Hdr_Caps = "Same wording Optimized") Then
                    If Rxherder = 1 Then
                        ltp = M_Line1.Rx_Instr.ToLower
                    Else
                        ltp = M_Line2.Rx_Instr.ToLower
                    End If
                    If ltp.Trim.Length > 1 Then ltp = ltp.Substring(0, 1).ToUpper & ltp.Substring(1, (ltp.Length - 1))
                Else
                    If Rxherder = 1 Then
                        ltp = M_Line1.Rx_Instr
                    Else
                        ltp = M_Line2.Rx_Instr
                    End If
                End If
                ' Drops one trailing character at a time until the text fits the 600-wide value
                ' box, so long instructions are cut off rather than wrapped.
                Dim Text_Width As Integer = CInt(ev.MeasureString(ltp, printfont).Width)
                While Text_Width > HeaderArea.Width
                    ltp = ltp.Substring(0, Len(ltp) - 1)
                    Text_Width = CInt(ev.MeasureString(ltp, printfont).Width)
                End While
                Print_Information(ev, ltp, printfont, HeaderArea.X + 1, CurrPos, Generic_Orient, "", "EN")
                ev.DrawRectangle(Pens.Black, HeaderArea)
                CurrPos += HeaderArea.Height
            End If
            ' This check comes after the instruction strip has moved CurrPos down, so the caution
            ' strip is drawn below the instructions.
            If Rxherder > 0 Then
                If Config.Std.HDR_Grid_Caution Then '20101201 Should we print the CAUTION line
                    printfont = Get_Sub_Info_Font("--CAUTION--", dgvHDR2)
                    Dim Caution As String = Cmn_Nonsql.Get_Title(Config.Std.Field_Titles, "L"c, "RX_CAUTION")
                    HeaderArea.X = 30
                    HeaderArea.Y = CurrPos
                    HeaderArea.Width = CInt(ev.MeasureString(Caution, printfont).Width + 8)
                    Dim CautionData As String = "Be careful with this Med"
                    If Config.Std.Grid_Hdr_Caps = "All UpperCase" Then
                        CautionData = CautionData.ToUpper
                    ElseIf Config.Std.Grid_Hdr_Caps = "All LowerCase" Then
                        CautionData = CautionData.ToLower
                        If CautionData.Trim.Length > 1 Then CautionData = CautionData.Substring(0, 1).ToUpper & CautionData.Substring(1, (CautionData.Length - 1))
                    End If

                    HeaderArea.Height = CInt(ev.MeasureString("W", printfont).Height)
                    ev.DrawRectangle(Pens.Black, HeaderArea)
                    Print_Information(ev, Caution, printfont, 32, CurrPos, Generic_Orient, "", "EN")
                    HeaderArea.X += HeaderArea.Width
                    HeaderArea.Width = 600
                    Print_Formatted_Info(ev, CautionData, printfont, HeaderArea, Generic_Orient, "")
                    ev.DrawRectangle(Pens.Black, HeaderArea)
                    CurrPos += HeaderArea.Height
                End If
            End If
        Next Rxherder

    End Sub

    ''' <summary>
    ''' Maps a colour name to a stock brush by substring test on the trimmed, upper-cased name,
    ''' checking in order and defaulting to White. LIGHTRED is tested before RED and LIGHTGRAY
    ''' before GRAY so the lighter shades are not caught by the shorter name. "Light Red" with a
    ''' space still gives Red.
    ''' </summary>
    Public Function Get_Brush_From_Color_String(ByVal Color As String) As Brush
        If Color.Trim.ToUpper.Contains("YELLOW") Then
            Return Brushes.Yellow
        ElseIf Color.Trim.ToUpper.Contains("BLUE") Then
            Return Brushes.Blue
        ElseIf Color.Trim.ToUpper.Contains("GREEN") Then
            Return Brushes.Green
        ElseIf Color.Trim.ToUpper.Contains("LIGHTRED") Then
            Return Brushes.Tomato
        ElseIf Color.Trim.ToUpper.Contains("RED") Then
            Return Brushes.Red
        ElseIf Color.Trim.ToUpper.Contains("MAGENTA") Then
            Return Brushes.Magenta
        ElseIf Color.Trim.ToUpper.Contains("ORANGE") Then
            Return Brushes.Orange
        ElseIf Color.Trim.ToUpper.Contains("LIGHTGRAY") Then
            Return Brushes.LightGray
        ElseIf Color.Trim.ToUpper.Contains("GRAY") Then
            Return Brushes.Gray
        Else
            Return Brushes.White
        End If
    End Function

    ''' <summary>
    ''' Renders Text as an Aztec symbol with ZXing. With Contour the symbol is drawn at size-1 with
    ''' a 1-unit quiet margin. Without it, the symbol fills size exactly with no margin.
    ''' </summary>
    Private Function GenerateAztecCode(ByVal [Text] As String, ByVal size As Integer, Optional ByVal Contour As Boolean = True) As Drawing.Image
        Dim writer As New BarcodeWriter()
        writer.Format = BarcodeFormat.AZTEC
        If Contour Then
            writer.Options.Height = size - 1
            writer.Options.Margin = 1
            writer.Options.Width = size - 1
        Else
            writer.Options.Height = size
            writer.Options.Margin = 0
            writer.Options.Width = size
        End If
        Return writer.Write([Text])
    End Function

    ''' <summary>
    ''' Same sizing rules as GenerateAztecCode, but it encodes a QR code and returns the ZXing
    ''' result as a Bitmap.
    ''' </summary>
    Private Function GenerateQRCode(ByVal [Text] As String, ByVal size As Integer, Optional ByVal Contour As Boolean = True) As Drawing.Bitmap
        Dim writer As New BarcodeWriter()

        writer.Format = BarcodeFormat.QR_CODE

        If Contour Then
            writer.Options.Height = size - 1
            writer.Options.Margin = 1
            writer.Options.Width = size - 1
        Else
            writer.Options.Height = size
            writer.Options.Margin = 0
            writer.Options.Width = size
        End If
        Return writer.Write([Text])
    End Function

#End Region

End Class
