' Lays out and draws one band of boxed cells on a printed page, driven by a DataGridView whose
' rows describe the columns. Establish_Header_Info sorts that grid by the C_LocX value and fills
' the shared Box_Ltp text table: row 0 gets titles, and the given Pill row gets sample text passed
' through Apply_HdrCaps_Rules. Apply_HdrCaps_Rules applies casing, format codes and shrink-to-fit,
' measuring with the shared printfont. print_cells then walks the same grid and draws text, a
' photo or an intake-time block between HdrPos boundaries. Box_Ltp and HdrPos are both indexed by
' grid row, so print_cells needs the grid in the order Establish_Header_Info left it.
Partial Public Class CS_Maker
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Makes an exact, case-sensitive match against each entry of Cmn_Nonsql.Date_Format_Code, so
    ''' an empty list gives False.
    ''' </summary>
    Public Function Is_Date_Format(Formt As String) As Boolean
        For MI = 0 To Cmn_Nonsql.Date_Format_Code.Length - 1
            If Formt = Cmn_Nonsql.Date_Format_Code(MI) Then
                Return True
            End If
        Next
        Return False
    End Function

    Sub Apply_HdrCaps_Rules(ev As Graphics, Original As String, Data As String, Box_Loc As Integer,
                            Pill_No As Integer, Max_Size As Integer, Hdr_Format As String)

        Dim T_Int As Date = Now
        ' The text is stored before any rule runs, so with Pill_No 0 only the first-letter step at
        ' the end changes it.
        Box_Ltp(Pill_No, Box_Loc) = Data ' Apply baseline info prior to establishing rules

        If Pill_No > 0 Then

            ' Casing modes: "All UpperCase" or a CAPS column gives upper case. "All LowerCase" and
            ' "Same wording Optimized" give lower case with the first letter raised, so "LOT no"
            ' becomes "Lot no". "As Received" restores Original when it isn't blank. Any other
            ' mode leaves Data unchanged here.
            If Box_Ltp(Pill_No, Box_Loc) IsNot Nothing Then
                'begin applying appropriate caps.
                If Config.Std.Grid_Hdr_Caps = "All UpperCase" Or Hdr_Format = "CAPS" Then
                    Box_Ltp(Pill_No, Box_Loc) = Box_Ltp(Pill_No, Box_Loc).ToUpper
                Else
                    If Config.Std.Grid_Hdr_Caps = "All LowerCase" Or Config.Std.Grid_Hdr_Caps = "Same wording Optimized" Then
                        Box_Ltp(Pill_No, Box_Loc) = Box_Ltp(Pill_No, Box_Loc).ToLower
                        ' The check on the trimmed length keeps Substring away from one-character
                        ' text. Substring works on the untrimmed text, though, so a leading space
                        ' stays first and nothing is raised.
                        If Box_Ltp(Pill_No, Box_Loc).Trim.Length > 1 Then
                            Box_Ltp(Pill_No, Box_Loc) = Box_Ltp(Pill_No, Box_Loc).Substring(0, 1).ToUpper &
                                                         Box_Ltp(Pill_No, Box_Loc).Substring(1, Box_Ltp(Pill_No, Box_Loc).Length - 1)
                        End If
                    Else 'default - "As Received"
                        If Config.Std.Grid_Hdr_Caps = "As Received" Then
                            If Original.Trim.Length > 0 Then
                                Box_Ltp(Pill_No, Box_Loc) = Original
                            End If
                        End If
                    End If
                End If

                ' This runs after casing, so formatted output replaces the cased text. CAPS and
                ' NO_HR are treated as markers, not format strings.
                If Hdr_Format.Trim.Length > 0 And (Hdr_Format <> "CAPS" And Hdr_Format <> "NO_HR") Then ' this is date formatting per day and shift
                    Try
                        ' Date formats first parse the text through Cmn_Nonsql.Return_Date, with
                        ' #12/31/2099# as the second argument. Other formats go straight to Format
                        ' with the string as given. Any exception leaves the cased text as it was.
                        If Is_Date_Format(Hdr_Format) Then
                            Box_Ltp(Pill_No, Box_Loc) = Format(Cmn_Nonsql.Return_Date(Box_Ltp(Pill_No, Box_Loc),
                                                               #12/31/2099#), Hdr_Format)
                        Else
                            Box_Ltp(Pill_No, Box_Loc) = Format(Box_Ltp(Pill_No, Box_Loc), Hdr_Format)
                        End If
                    Catch ex As Exception
                    End Try
                End If

            End If

            ' The width comes from the shared printfont, so the caller must set it for this column
            ' first. Shrinking has two steps: lower case in "Optimized ( Default )" mode, then
            ' Filter_Apply_3 only if the text is still too wide and the mode allows the wording to
            ' change.
            If CInt(ev.MeasureString(Box_Ltp(Pill_No, Box_Loc), printfont).Width) > Max_Size Then 'Longer than default - reduce it
                If Hdr_Format <> "CAPS" And Config.Std.Grid_Hdr_Caps = "Optimized ( Default )" Then
                    Box_Ltp(Pill_No, Box_Loc) = Box_Ltp(Pill_No, Box_Loc).ToLower
                End If

                If CInt(ev.MeasureString(Box_Ltp(Pill_No, Box_Loc), printfont).Width) > Max_Size _
                                                                                  And (Config.Std.Grid_Hdr_Caps <> "As Received" And
                                                                                  Config.Std.Grid_Hdr_Caps <> "Same wording Optimized") Then
                    ' Filter_Apply_3 is also told whether the column is CAPS and which Pill row is
                    ' being built.
                    Box_Ltp(Pill_No, Box_Loc) = Filter_Apply_3(Box_Ltp(Pill_No, Box_Loc), ev, Max_Size, Hdr_Format = "CAPS", Pill_No)
                End If
            End If

            'Final rules here ( upper lower first etc)
            If Box_Ltp(Pill_No, Box_Loc) IsNot Nothing Then
                'begin applying appropriate caps.
                If Config.Std.Grid_Hdr_Caps = "All UpperCase" Or Hdr_Format = "CAPS" Then
                    ' Casing runs again because the lower-casing and Filter_Apply_3 above may have
                    ' changed it. There is no "As Received" branch here, so Original is not
                    ' restored after shrinking.
                    Box_Ltp(Pill_No, Box_Loc) = Box_Ltp(Pill_No, Box_Loc).ToUpper
                Else
                    If Config.Std.Grid_Hdr_Caps = "All LowerCase" Or Config.Std.Grid_Hdr_Caps = "Same wording Optimized" Then
                        Box_Ltp(Pill_No, Box_Loc) = Box_Ltp(Pill_No, Box_Loc).ToLower
                        If Box_Ltp(Pill_No, Box_Loc).Trim.Length > 1 Then
                            Box_Ltp(Pill_No, Box_Loc) = Box_Ltp(Pill_No, Box_Loc).Substring(0, 1).ToUpper &
                                                         Box_Ltp(Pill_No, Box_Loc).Substring(1, Box_Ltp(Pill_No, Box_Loc).Length - 1)
                        End If
                    End If
                End If
            End If

        End If

        ' This sits outside the Pill_No test, so it runs for Pill_No 0 and for "As Received" too,
        ' turning "weight" into "Weight". Text whose trimmed length is 0 or 1 is left alone.
        If Box_Ltp(Pill_No, Box_Loc) IsNot Nothing AndAlso Box_Ltp(Pill_No, Box_Loc).Trim.Length > 1 Then
            Box_Ltp(Pill_No, Box_Loc) = Box_Ltp(Pill_No, Box_Loc).Substring(0, 1).ToUpper &
                                       Box_Ltp(Pill_No, Box_Loc).Substring(1, Box_Ltp(Pill_No, Box_Loc).Length - 1)
        End If

        'We now have the caps applied to the lengths.
    End Sub

    Sub Establish_Header_Info(ev As Graphics, ByRef dgv As DataGridView, Pill As Integer)
        Dim i As Integer
        Try
            ' Values are made Integer so the sort is numeric. As text, "10" sorts before "9"; as
            ' numbers, 9 comes before 10. Any failure here, such as a non-numeric value, silently
            ' skips the sort and keeps the grid order.
            For i = 0 To dgv.RowCount - 1
                dgv.Rows(i).Cells(C_LocX).Value = CInt(dgv.Rows(i).Cells(C_LocX).Value)
            Next
            ' The row order after sorting becomes the Box_Loc index into Box_Ltp. print_cells
            ' reads Box_Ltp(Pill_No, i) and HdrPos(i) by the same row index.
            dgv.Sort(dgv.Columns(C_LocX), System.ComponentModel.ListSortDirection.Ascending)
        Catch ex As Exception
        End Try

        For i = 0 To dgv.Rows.Count - 1
            ' Each row has its own Try, so an error on one row doesn't stop the later rows. The
            ' failed row's text is cleared rather than left from an earlier paint.
            Try
                ' printfont is set for each row before Apply_HdrCaps_Rules, because that method's
                ' width checks read this shared field.
                printfont = Set_New_Font(dgv.Rows(i).Cells(C_Font_Nm).Value, 8, 0, GraphicsUnit.World, 0, False)
                ' Row 0 of Box_Ltp takes the C_Title text on every call, whatever the value of
                ' Pill.
                Box_Ltp(0, i) = dgv.Rows(i).Cells(C_Title).Value
                ' C_CellWidth becomes the width limit for shrinking and C_Format becomes the
                ' format code.
                If Pill > 0 Then
                    ' Sample is passed as both Original and Data.
                    Apply_HdrCaps_Rules(ev, dgv.Rows(i).Cells(C_Sample).Value, dgv.Rows(i).Cells(C_Sample).Value,
                                        i, Pill, dgv.Rows(i).Cells(C_CellWidth).Value, dgv.Rows(i).Cells(C_Format).Value)
                End If
            Catch ex As Exception
                Box_Ltp(Pill, i) = ""
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Draws one band of cells at ypos, Box_Height tall. Pill_No 0 is the header band, with a fixed
    ''' font, coral fill and centered text. Any other value draws that Pill row's Box_Ltp text in
    ''' each row's own font.
    ''' </summary>
    Sub print_cells(ev As Graphics, Pill_No As Integer, ypos As Integer, Box_Height As Integer, dg As DataGridView)

        Dim T_Int As Date = Now
        Dim leftmargin As Integer = 0
        Dim ypad As Integer
        Dim Box_dimension As Rectangle
        Dim Int_Ypos As Integer
        Dim Intake_Time As String = ""

        ' Both formats are created on each call and disposed at the end.
        Dim StringCenter As New StringFormat
        Dim StringWordwrap As New StringFormat

        StringCenter.Alignment = StringAlignment.Center
        StringCenter.LineAlignment = StringAlignment.Center

        StringWordwrap.Alignment = StringAlignment.Near
        StringWordwrap.LineAlignment = StringAlignment.Center

        ' Y and Height stay fixed for the whole band; X and Width are reset for each cell from
        ' HdrPos.
        Box_dimension.Height = Box_Height
        Box_dimension.Y = ypos

        For i As Integer = 0 To dg.Rows.Count - 1

            Dim Col_Format As String
            Try
                ' Reading C_Info first means a row with no value throws and is skipped by the
                ' catch, drawing nothing.
                Col_Format = dg.Rows(i).Cells(C_Info).Value.ToString

                ' Rows shaded LightGray draw nothing at all, leaving an empty gap in the band.
                If dg.Rows(i).Cells(C_Info).Style.BackColor = Color.LightGray Then

                Else

                    If Pill_No = 0 Then
                        printfont = ArialNarrow8Reg
                    Else
                        printfont = Set_New_Font(dg.Rows(i).Cells(C_Font_Nm).Value.ToString,
                                dg.Rows(i).Cells(C_Font_Sz).Value.ToString, dg.Rows(i).Cells(C_Font_St).Value.ToString, GraphicsUnit.World, 0, False)
                    End If

                    Col_Format = dg.Rows(i).Cells(C_Format).Value.ToString

                    ' With Pill_No 0 the photo row fails this test and is drawn as an ordinary
                    ' header cell with its title.
                    If dg.Rows(i).Cells(C_Info).Value = "RX_PHOTO" And Pill_No > 0 Then

                        Dim Logo_Image As Image = Nothing
                        ' A cell spans HdrPos(i) to HdrPos(i+1), so HdrPos needs one entry beyond
                        ' the last row drawn.
                        Box_dimension.X = HdrPos(i) + leftmargin
                        Box_dimension.Width = HdrPos(i + 1) - HdrPos(i)
                        ev.DrawRectangle(Pens.Black, Box_dimension)

                        If Pill_No = 0 Then
                            Fill_Rectangle(ev, Brushes.Coral, Box_dimension, "Coral")
                            Print_Formatted_Info(ev, "Photo", printfont, Box_dimension, StringCenter, "")
                        Else
                            Try
                                Logo_Image = My.Resources.Med_Photo
                                Print_Boxed_Image(ev, Logo_Image, HdrPos(i) + leftmargin,
                                             ypos, HdrPos(i + 1) - HdrPos(i), Box_dimension.Height)
                                ' The image is disposed after drawing. If loading or drawing
                                ' fails, only the rectangle remains.
                                Logo_Image.Dispose()
                            Catch x As Exception
                            End Try
                        End If

                    Else
                        ' The three rows after HdrPos_TP draw nothing themselves; the block drawn
                        ' at HdrPos_TP spans all four columns.
                        If i > HdrPos_TP And i < HdrPos_TP + 4 Then
                            'These boxes reserved for DOW lines
                        Else
                            If i = HdrPos_TP Then
                                ' ypad centers a "W" in a 14-unit line, so a text height of 10
                                ' gives a ypad of 2.
                                ypad = (14 - ev.MeasureString("W", printfont).Height) / 2
                                Int_Ypos = ypos + ypad
                                'This table for printing either blank boxes or a 4 x 1 table of text starting here.
                                If dg.Equals(dgvPRN) Then
                                    ' For dgvPRN, one box spans the four columns, and
                                    ' Print_Intake_Time gets 5 and 7 instead of a per-column
                                    ' index.
                                    Box_dimension.X = HdrPos(HdrPos_TP) + leftmargin
                                    Box_dimension.Width = HdrPos(HdrPos_TP + 4) - HdrPos(HdrPos_TP)
                                    Print_Intake_Time(ev, Pill_No, 5, Box_dimension, Today, 7, True)
                                    ev.DrawRectangle(Pens.Black, Box_dimension)
                                Else
                                    ' UCase makes this test case-insensitive, so "xxxx" also takes
                                    ' the "See Instructions" path.
                                    If UCase(M_Line1.RX_Intake_Code) <> "XXXX" Then
                                        For d = 1 To 4
                                            Box_dimension.X = HdrPos(HdrPos_TP + d - 1) + leftmargin
                                            Box_dimension.Width = HdrPos(HdrPos_TP + d) -
                                                                HdrPos(HdrPos_TP + d - 1)
                                            ' DateDiff from today to today plus 7 days is 7, plus
                                            ' 1 gives 8 on every call.
                                            Dim Rem_Days As Integer = DateDiff(DateInterval.Day, Date.Today, CDate(Date.Today.AddDays(7))) + 1
                                            Print_Intake_Time(ev, Pill_No, d, Box_dimension, Today, Rem_Days, True)
                                            ev.DrawRectangle(Pens.Black, Box_dimension)
                                        Next
                                    Else
                                        Box_dimension.X = HdrPos(HdrPos_TP) + leftmargin
                                        Box_dimension.Width = HdrPos(HdrPos_TP + 4) - HdrPos(HdrPos_TP)
                                        ' Only odd Pill_No values are shaded, so successive rows
                                        ' alternate.
                                        If Pill_No Mod 2 = 1 Then
                                            Fill_Rectangle(ev, Brushes.LightGray, Box_dimension, "LightGray")
                                        End If
                                        Print_Formatted_Info(ev, "See Instructions", printfont, Box_dimension, StringCenter, Col_Format)
                                        ev.DrawRectangle(Pens.Black, Box_dimension)
                                    End If
                                End If
                            Else 'What printing is all abour normal cell.
                                ' For example, with HdrPos(2)=100 and HdrPos(3)=160 the cell gets
                                ' X 100 and Width 60.
                                Box_dimension.X = HdrPos(i) + leftmargin
                                Box_dimension.Width = HdrPos(i + 1) - HdrPos(i)
                                If Pill_No = 0 Then Fill_Rectangle(ev, Brushes.Coral, Box_dimension, "Coral")
                                ev.DrawRectangle(Pens.Black, Box_dimension)

                                ' Cells 50 or narrower, and header cells, are centered both ways.
                                ' Wider cells are left-aligned and centered vertically.
                                If Box_dimension.Width <= 50 Or Pill_No = 0 Then
                                    Print_Formatted_Info(ev, Box_Ltp(Pill_No, i), printfont,
                                              Box_dimension, StringCenter, Col_Format)
                                Else
                                    Print_Formatted_Info(ev, Box_Ltp(Pill_No, i), printfont,
                                                    Box_dimension, StringWordwrap, Col_Format)
                                End If

                                Int_Ypos = Int_Ypos + ev.MeasureString("W", printfont).Height + ypad
                            End If
                        End If
                    End If

                End If

            Catch ex As Exception
            End Try
        Next

        ypos += Box_dimension.Height
        StringCenter.Dispose()
        StringWordwrap.Dispose()
    End Sub

End Class
