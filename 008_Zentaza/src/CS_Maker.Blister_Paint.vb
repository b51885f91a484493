' Lets the user edit and preview print layouts. Each layout row (info tag, position, width, font,
' justification, format, text) lives in a DataGridView. The blister panels' Paint handlers choose
' by tab: on tab 4 they paint the PRN layout through PaintPRNBlister, otherwise they call
' paintBlister with the column index 0 to 3. paintBlister turns each row into a
' Custom_Print_Struc, gets its alignment and any X shift from Get_CPS_Info, and draws it; after
' the loop it draws two sample medication lines below the lowest row it measured. but_Add_Click
' builds a row from the editor controls, puts it in the grid for the current tab and asks for a
' redraw.
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.Drawing.Text


Imports ZXing
Imports ZXing.Common
Imports ZXing.Datamatrix
Imports System.Drawing.Imaging
Imports Common.Non_SQL

Partial Public Class CS_Maker
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only Alignment is set on the returned struct. CPS is ByRef, so a change to LOC_X reaches the
    ''' caller. "RIGHT" moves X to the column end only in the BLIST section, "RM" forms always move
    ''' it, and any unrecognised justification falls back to Near.
    ''' </summary>
    Public Function Get_CPS_Info(ByRef CPS As Custom_Print_Struc, ByVal Column As Integer) As CPS_Info_Struc
        Dim JUST_Str As String
        Dim dohackCorrect As String
        Dim dt As Date = Now
        Dim Add_Hack As Integer
        Get_CPS_Info.Alignment = New StringFormat
        If CPS.JUSTIFY = "RIGHT" And CPS.SECTION = "BLIST" Then
            Get_CPS_Info.Alignment.Alignment = StringAlignment.Far
            CPS.LOC_X = Xpos_End(Column)
        ElseIf CPS.JUSTIFY = "RIGHT" Then
            Get_CPS_Info.Alignment.Alignment = StringAlignment.Far
        ElseIf CPS.JUSTIFY.StartsWith("RM") Then
            Get_CPS_Info.Alignment.Alignment = StringAlignment.Far
            If CPS.JUSTIFY.Contains("-") Then
                Add_Hack = 0
                Dim Hack_pos As Integer = CPS.JUSTIFY.IndexOf("-")
                ' The substring starts at the dash, so the sign is kept: for "RM-5", Hack_pos is
                ' 2, Substring(2, 2) is "-5", and X becomes Xpos_End(Column) - 5. A tail after the
                ' dash that is not a number makes CType throw.
                Add_Hack = CType(CPS.JUSTIFY.Substring(Hack_pos, CPS.JUSTIFY.Length - Hack_pos), Integer)
            Else
                ' "RM" with no dash puts the right edge one unit left of the column end.
                Add_Hack = -1
            End If
            ' A negative column anchors the right edge to the top header's width instead of a
            ' blister column.
            If (Column >= 0) Then
                CPS.LOC_X = Xpos_End(Column) + Add_Hack
            Else
                CPS.LOC_X = TopHdr.Width + Add_Hack
            End If
        ElseIf CPS.JUSTIFY = "CENTER" Then
            Get_CPS_Info.Alignment.Alignment = StringAlignment.Center
        Else
            Get_CPS_Info.Alignment.Alignment = StringAlignment.Near
        End If
    End Function

    ''' <summary>
    ''' Rows with the MEDFONT or MEDS tag are not drawn. They only pick the font for the two sample
    ''' medication lines at the end, and the last such row wins. Rows that fail to draw are marked
    ''' in the grid itself, which is why dt is changed here.
    ''' </summary>
    Private Sub paintBlister(G As Graphics, ByRef dt As DataGridView, HeaderName As String, TP As Integer)
        Dim i As Integer
        Dim CPS_Line As Custom_Print_Struc
        Dim Src As Rectangle
        ' YPos is the lowest text bottom seen so far, and it never goes below 60. If a row has
        ' LOC_Y 70 and a measured height of 14, YPos becomes 84 and the med lines are drawn at 92
        ' and 106.
        Dim YPos As Integer = 60

        Dim form As StringFormat
        Dim CurrentMedFont As Drawing.Font = ArialNarrow8Reg
        Dim NoMeds As Boolean = False


        ' Draws the fixed 90x32 box at the top right of the column. A row justified "BOX" fills
        ' this same rectangle when zones are shown.
        G.FillRectangle(Brushes.White, (Xpos_End(TP) - 90), 0, 90, 32)
        G.DrawRectangle(Pens.LightGray, (Xpos_End(TP) - 90), 0, 90, 32)

        For i = 0 To dt.Rows.Count - 1
            CPS_Line.FONTNAME = CStr(dt.Rows(i).Cells(C_Font_Nm).Value)
            CPS_Line.FONTSIZE = CInt(dt.Rows(i).Cells(C_Font_Sz).Value)
            CPS_Line.FONTSTYLE = CStr(dt.Rows(i).Cells(C_Font_St).Value)
            CPS_Line.FORMAT = CStr(dt.Rows(i).Cells(C_Format).Value)
            CPS_Line.INFO = CStr(dt.Rows(i).Cells(C_Info).Value)
            CPS_Line.JUSTIFY = CStr(dt.Rows(i).Cells(C_Justify).Value)
            CPS_Line.LOC_X = CInt(dt.Rows(i).Cells(C_LocX).Value)
            CPS_Line.LOC_Y = CInt(dt.Rows(i).Cells(C_LocY).Value)
            CPS_Line.MAX_WIDTH = CInt(dt.Rows(i).Cells(C_MaxWidth).Value)
            ' SECTION is forced to BLIST so that Get_CPS_Info moves "RIGHT" rows to the end of
            ' column TP.
            CPS_Line.SECTION = "BLIST"
            CPS_Line.TEXT = CStr(dt.Rows(i).Cells(C_Texte).Value)

            ' The result goes into the form-level CPS_Info rather than a local.
            CPS_Info = Get_CPS_Info(CPS_Line, TP)
            If CPS_Line.INFO = "MEDFONT" Or CPS_Line.INFO = "MEDS" Then
                ' Blister_Font values 1 to 5 choose an embedded resource font at size 8. Any other
                ' value keeps the font already in CurrentMedFont.
                If CPS_Line.FONTNAME.ToUpper.Contains("CONFIG BLISTER") Then
                    Select Case Config.Std.Blister_Font
                        Case 1
                            CurrentMedFont = CustomFont.GetInstance(My.Resources.Font1, "BF1", 8, FontStyle.Regular)
                        Case 2
                            CurrentMedFont = CustomFont.GetInstance(My.Resources.Font2, "BF2", 8, FontStyle.Regular)
                        Case 3
                            CurrentMedFont = CustomFont.GetInstance(My.Resources.Font3, "BF3", 8, FontStyle.Regular)
                        Case 4
                            CurrentMedFont = CustomFont.GetInstance(My.Resources.Font4, "BF4", 8, FontStyle.Regular)
                        Case 5
                            CurrentMedFont = CustomFont.GetInstance(My.Resources.Font5, "BF5", 8, FontStyle.Regular)
                    End Select
                ElseIf CPS_Line.FONTNAME.ToUpper().Contains("CONFIG GRID") Then
                    ' Same mapping as above, except that the size comes from Grid_Font_Size
                    ' instead of the fixed 8.
                    Select Case Config.Std.Grid_Font
                        Case 1
                            CurrentMedFont = CustomFont.GetInstance(My.Resources.Font1, "BF1", Config.Std.Grid_Font_Size, FontStyle.Regular)
                        Case 2
                            CurrentMedFont = CustomFont.GetInstance(My.Resources.Font2, "BF2", Config.Std.Grid_Font_Size, FontStyle.Regular)
                        Case 3
                            CurrentMedFont = CustomFont.GetInstance(My.Resources.Font3, "BF3", Config.Std.Grid_Font_Size, FontStyle.Regular)
                        Case 4
                            CurrentMedFont = CustomFont.GetInstance(My.Resources.Font4, "BF4", Config.Std.Grid_Font_Size, FontStyle.Regular)
                        Case 5
                            CurrentMedFont = CustomFont.GetInstance(My.Resources.Font5, "BF5", Config.Std.Grid_Font_Size, FontStyle.Regular)
                    End Select
                Else
                    ' Any other name is loaded by name at size 8, and the row's FONTSIZE is
                    ' ignored.
                    CurrentMedFont = CustomFont.GetInstance(CPS_Line.FONTNAME, 8, FontStyle.Regular)
                End If
            ElseIf CPS_Line.INFO = "NO_MEDS" Then
                ' Turns off the med lines after the loop. but_Add_Click stops this tag from being
                ' added together with MEDS or MEDFONT.
                NoMeds = True
            Else
                ' A False result means this tag cannot be drawn with the current configuration, so
                ' the row's first cell is marked. The alignment is cloned so the callee gets its
                ' own StringFormat and CPS_Info stays unchanged.
                If Not Process_Customized_Info(G, CPS_Line, CPS_Info.Alignment.Clone, TP, TP, 0, "CELL") Then
                    dt.Rows(i).Cells(0).Style.BackColor = Color.Yellow
                    dt.Rows(i).Cells(0).ToolTipText = "Invalid Config To support that Tag!"
                Else
                    If CPS_Line.INFO = "EMAR_2D" Then
                        dt.Rows(i).Cells(0).Style.BackColor = Color.Pink
                        dt.Rows(i).Cells(0).ToolTipText = "Depends on Facility Settings!"
                    End If
                    ' The cell number and the 2D codes are left out of the YPos calculation, so
                    ' they never push the med lines down.
                    If CPS_Line.INFO <> "CELL_NO" And CPS_Line.INFO <> "RXNOS_2D" And
                CPS_Line.INFO <> "EMAR_2D" Then
                        YPos = Math.Max(YPos, CPS_Line.LOC_Y + G.MeasureString("1", printfont).Height)
                    End If

                    If chk_ShowZones.Checked Then
                        'this is a info area. Need to print where it will be printed

                        ' These are caculated values.
                        form = Left_Orient
                        If CPS_Line.JUSTIFY = "LEFT" Then
                            ' X is read straight from the grid cell. The box height is the height
                            ' of one line of printfont.
                            Src = New Rectangle(CInt(dt.Rows(i).Cells(C_LocX).Value), CPS_Line.LOC_Y, CPS_Line.MAX_WIDTH, CInt(G.MeasureString("1", printfont).Height))
                        ElseIf CPS_Line.JUSTIFY = "RIGHT" Then
                            ' The box is MAX_WIDTH wide and its right edge sits on the column end,
                            ' which matches the Far alignment.
                            Src = New Rectangle(Xpos_End(TP) - CPS_Line.MAX_WIDTH, CPS_Line.LOC_Y, CPS_Line.MAX_WIDTH, CInt(G.MeasureString("1", printfont).Height))
                            form = Right_Orient
                        ElseIf CPS_Line.JUSTIFY.StartsWith("RM") Then
                            form = Right_Orient
                            If CPS_Line.JUSTIFY.Contains("-") Then
                                Dim Hack_pos As Integer = CPS_Line.JUSTIFY.IndexOf("-")
                                ' The same signed offset as in Get_CPS_Info. With "RM-10" the box
                                ' moves 10 units left of the column end.
                                Dim hckval As Integer = CType(CPS_Line.JUSTIFY.Substring(Hack_pos, CPS_Line.JUSTIFY.Length - Hack_pos), Integer)
                                Src = New Rectangle(Xpos_End(TP) - CPS_Line.MAX_WIDTH + hckval, CPS_Line.LOC_Y, CPS_Line.MAX_WIDTH, CInt(G.MeasureString("1", printfont).Height)) ' fixed box did not appear with grid
                            Else
                                Src = New Rectangle(Xpos_End(TP) - CPS_Line.MAX_WIDTH, CPS_Line.LOC_Y, CPS_Line.MAX_WIDTH, CInt(G.MeasureString("1", printfont).Height)) ' fixed box did not appear with grid
                            End If
                        ElseIf CPS_Line.JUSTIFY = "BOX" Then
                            form = Center_Orient
                            ' This zone is the same rectangle as the fixed box painted before the
                            ' loop, whatever the row's position.
                            Src = New Rectangle(Xpos_End(TP) - 90, 0, 90, 32) ' fixed box did not appear with grid
                        Else
                            If CPS_Line.JUSTIFY = "CENTER" Then form = Center_Orient
                            Src = New Rectangle(CInt(dt.Rows(i).Cells(C_LocX).Value), CPS_Line.LOC_Y, CPS_Line.MAX_WIDTH, CInt(G.MeasureString("1", printfont).Height))
                        End If
                        G.FillRectangle(Brushes.LightYellow, Src)
                        G.DrawRectangle(Pens.LightGray, Src)
                        ' The zone shows the info tag name in ArialNarrow8Reg, not the row's own
                        ' font, so it marks where the value will print.
                        Print_Formatted_Info(G, CPS_Line.INFO, ArialNarrow8Reg, Src, form, CPS_Line.FORMAT)
                    End If
                End If
            End If
        Next
        ' The two sample names are drawn 14 units apart at the left edge. The Med_Prefix setting
        ' adds "1-"/"2-" for QTY or "(A)"/"(B)" for TAG, and any other value adds no prefix.
        If Not NoMeds Then
            If Config.Std.Med_Prefix = "QTY" Then
                G.DrawString("1-" & M_Line1.RX_Name, CurrentMedFont, Brushes.Black, 0, YPos + 8)
                G.DrawString("2-" & M_Line2.RX_Name, CurrentMedFont, Brushes.Black, 0, YPos + 22)
            ElseIf Config.Std.Med_Prefix = "TAG" Then
                G.DrawString("(A)" & M_Line1.RX_Name, CurrentMedFont, Brushes.Black, 0, YPos + 8)
                G.DrawString("(B)" & M_Line2.RX_Name, CurrentMedFont, Brushes.Black, 0, YPos + 22)
            Else
                G.DrawString(M_Line1.RX_Name, CurrentMedFont, Brushes.Black, 0, YPos + 8)
                G.DrawString(M_Line2.RX_Name, CurrentMedFont, Brushes.Black, 0, YPos + 22)
            End If
        End If
    End Sub

    ''' <summary>
    ''' On tab 4 this panel shows the PRN layout with identifier "5" for column 0. On any other tab
    ''' it shows blister column 0.
    ''' </summary>
    Private Sub BlistAM2_Paint(sender As Object, e As PaintEventArgs)
        If TabControl1.SelectedIndex = 4 Then
            PaintPRNBlister(e.Graphics, dgvPRN, 0, "5")
        Else
            paintBlister(e.Graphics, dgvBlist, "BLIST", 0)
        End If
    End Sub
    ''' <summary>
    ''' Same as above for column 1, with PRN identifier "6".
    ''' </summary>
    Private Sub BlistPM2_Paint(sender As Object, e As PaintEventArgs)
        If TabControl1.SelectedIndex = 4 Then
            PaintPRNBlister(e.Graphics, dgvPRN, 1, "6")
        Else
            paintBlister(e.Graphics, dgvBlist, "BLIST", 1)
        End If
    End Sub
    ''' <summary>
    ''' Same as above for column 2, with PRN identifier "7".
    ''' </summary>
    Private Sub BlistEv2_Paint(sender As Object, e As PaintEventArgs)
        If TabControl1.SelectedIndex = 4 Then
            PaintPRNBlister(e.Graphics, dgvPRN, 2, "7")
        Else
            paintBlister(e.Graphics, dgvBlist, "BLIST", 2)
        End If
    End Sub
    ''' <summary>
    ''' Same as above for column 3, with PRN identifier "8".
    ''' </summary>
    Private Sub BlistHT2_Paint(sender As Object, e As PaintEventArgs)
        If TabControl1.SelectedIndex = 4 Then
            PaintPRNBlister(e.Graphics, dgvPRN, 3, "8")
        Else
            paintBlister(e.Graphics, dgvBlist, "BLIST", 3)
        End If
    End Sub


    ''' <summary>
    ''' The primary panels also set their back colour: gray while the PRN tab is shown, a colour per
    ''' column otherwise. They use PRN identifiers "1" to "4".
    ''' </summary>
    Private Sub BlistAM_Paint(sender As Object, e As PaintEventArgs) Handles BlistAM.Paint
        If TabControl1.SelectedIndex = 4 Then
            BlistAM.BackColor = Color.LightGray
            PaintPRNBlister(e.Graphics, dgvPRN, 0, "1")
        Else
            BlistAM.BackColor = Color.Yellow
            paintBlister(e.Graphics, dgvBlist, "BLIST", 0)
        End If
    End Sub
    ''' <summary>
    ''' Column 1 uses a white background outside the PRN tab.
    ''' </summary>
    Private Sub BlistPM_Paint(sender As Object, e As PaintEventArgs) Handles BlistPM.Paint
        If TabControl1.SelectedIndex = 4 Then
            BlistPM.BackColor = Color.LightGray
            PaintPRNBlister(e.Graphics, dgvPRN, 1, "2")
        Else
            BlistPM.BackColor = Color.White
            paintBlister(e.Graphics, dgvBlist, "BLIST", 1)
        End If
    End Sub
    ''' <summary>
    ''' Column 2 uses an orange background outside the PRN tab.
    ''' </summary>
    Private Sub BlistEv_Paint(sender As Object, e As PaintEventArgs) Handles BlistEv.Paint
        If TabControl1.SelectedIndex = 4 Then
            BlistEv.BackColor = Color.LightGray
            PaintPRNBlister(e.Graphics, dgvPRN, 2, "3")
        Else
            BlistEv.BackColor = Color.Orange
            paintBlister(e.Graphics, dgvBlist, "BLIST", 2)
        End If
    End Sub
    ''' <summary>
    ''' Column 3 uses a light steel blue background outside the PRN tab.
    ''' </summary>
    Private Sub BlistHT_Paint(sender As Object, e As PaintEventArgs) Handles BlistHT.Paint
        If TabControl1.SelectedIndex = 4 Then
            BlistHT.BackColor = Color.LightGray
            PaintPRNBlister(e.Graphics, dgvPRN, 3, "4")
        Else
            BlistHT.BackColor = Color.LightSteelBlue
            paintBlister(e.Graphics, dgvBlist, "BLIST", 3)
        End If
    End Sub

    ''' <summary>
    ''' Hdr_Format "2" selects the B header layout and any other value selects A.
    ''' </summary>
    Private Sub TopGrid_Paint(sender As Object, e As PaintEventArgs) Handles dgv_hdr2_1.Paint

        ' These are column Blacks on the side of the barcodes
        If Config.Std.Hdr_Format = "2" Then
            Print_Header_Med_B(e.Graphics, 1, 0)
        Else
            Print_Header_Med_A(e.Graphics, 1, 0)
        End If

        ' Two solid black circles, 25 units across, are drawn at X 179 and X 605, 66 units above
        ' the bottom edge of the grid.
        e.Graphics.DrawEllipse(Pens.Black, New Rectangle(179, dgv_hdr2_1.Size.Height - 66, 25, 25))
        e.Graphics.FillEllipse(Brushes.Black, New Rectangle(179, dgv_hdr2_1.Size.Height - 66, 25, 25))
        e.Graphics.DrawEllipse(Pens.Black, New Rectangle(605, dgv_hdr2_1.Size.Height - 66, 25, 25))
        e.Graphics.FillEllipse(Brushes.Black, New Rectangle(605, dgv_hdr2_1.Size.Height - 66, 25, 25))
    End Sub

    ''' <summary>
    ''' All five tabs add a row with the same ten values in the same column order. Only the target
    ''' grid and the follow-up steps differ.
    ''' </summary>
    Private Sub but_Add_Click(sender As Object, e As EventArgs) Handles but_Add.Click
        Dim Format1 As String = ""
        ' Index 0 means no format was chosen. 2D info tags still keep whatever text is in the
        ' format box.
        If cb_format.SelectedIndex > 0 Then
            If cb_format.Tag = "BARCODE" Or cb_format.Tag.ToString = "RX" Or cb_format.Tag.ToString = "PHOTO_SIZE" Or
        cb_format.Tag.ToString.StartsWith("PATIENTNAME") Then
                ' Barcode, RX, photo size and patient name formats are stored as their visible text.
                Format1 = cb_format.Text
            Else
                ' For all other format types the selected index is turned into a stored code by
                ' Date_Format_Code, not the visible text.
                Format1 = Date_Format_Code(cb_format.SelectedIndex)
            End If
        Else
            If cbo_Info.Text.Contains("2D") Then
                Format1 = cb_format.Text
            Else
                Format1 = ""
            End If
        End If

        ' The selected tab decides which grid gets the row and which redraw runs.
        Select Case TabControl1.SelectedIndex
            Case 0
                dgvTopHD.Rows.Add({cbo_Info.Text, CInt(Num_Locx.Value), CInt(Num_LocY.Value), CInt(Num_Max_Wdth.Value), _
                                  cb_FontName.Text, CInt(Num_FontSize.Value), cb_FontStyle.Text, cb_Justify.Text, _
                                  Format1, tb_Text.Text})
                dgvTopHD.CurrentCell = dgvTopHD.Rows(dgvTopHD.RowCount - 1).Cells(0)
                dgvTopHD.Rows(dgvTopHD.RowCount - 1).Selected = True
                Redraw_Top_Hdr(sender, e)
            Case 1
                ' A row whose info starts with "--" goes to the top of the grid, with its cell
                ' width and X set to 0 and every cell shaded gray.
                If cbo_Info.Text.StartsWith("--") Then
                    dgvHdr1.Rows.Insert(0, {cbo_Info.Text, CInt(Num_Locx.Value), CInt(Num_LocY.Value), CInt(Num_Max_Wdth.Value), _
                                  cb_FontName.Text, CInt(Num_FontSize.Value), cb_FontStyle.Text, cb_Justify.Text, _
                                  Format1, tb_Text.Text})
                    dgvHdr1.Rows(0).Cells(C_CellWidth).Value = 0
                    dgvHdr1.Rows(0).Cells(C_LocX).Value = 0
                    dgvHdr1.CurrentCell = dgvHdr1.Rows(0).Cells(0)
                    dgvHdr1.Rows(0).Selected = True
                    For C As Integer = 0 To dgvHdr1.ColumnCount - 1
                        dgvHdr1.Rows(0).Cells(C).Style.BackColor = Color.LightGray
                    Next
                Else
                    dgvHdr1.Rows.Add({cbo_Info.Text, CInt(Num_Locx.Value), CInt(Num_LocY.Value), CInt(Num_Max_Wdth.Value), _
                                  cb_FontName.Text, CInt(Num_FontSize.Value), cb_FontStyle.Text, cb_Justify.Text, _
                                  Format1, tb_Text.Text})
                    ' Any failure while selecting the new row is ignored, so the row stays added
                    ' either way.
                    Try
                        dgvHdr1.CurrentCell = dgvHdr1.Rows(dgvHdr1.RowCount - 1).Cells(0)
                        dgvHdr1.Rows(dgvHdr1.RowCount - 1).Selected = True
                    Catch ex As Exception

                    End Try
                End If
                Reposition_Grid(dgvHdr1, -1)
                ' Only the last row is checked, and after a "--" insert that is not the new row.
                ' For example, LocX 700 plus MaxWidth 150 gives 850, which is over 810, so
                ' Adjust_810 runs.
                If CInt(dgvHdr1.Rows(dgvHdr1.RowCount - 1).Cells(C_LocX).Value + dgvHdr1.Rows(dgvHdr1.RowCount - 1).Cells(C_MaxWidth).Value) > 810 Then
                    Adjust_810(dgvHdr1, False, "")
                End If
                Redraw_Top_Grid(sender, e)
            Case 2
                If cbo_Info.Text.StartsWith("--") Then
                    dgvHDR2.Rows.Insert(0, {cbo_Info.Text, CInt(Num_Locx.Value), CInt(Num_LocY.Value), CInt(Num_Max_Wdth.Value), _
                                  cb_FontName.Text, CInt(Num_FontSize.Value), cb_FontStyle.Text, cb_Justify.Text, _
                                  Format1, tb_Text.Text})
                    dgvHDR2.Rows(0).Cells(C_CellWidth).Value = 0
                    dgvHDR2.Rows(0).Cells(C_LocX).Value = 0
                    dgvHDR2.CurrentCell = dgvHDR2.Rows(0).Cells(0)
                    dgvHDR2.Rows(0).Selected = True
                    For C As Integer = 0 To dgvHDR2.ColumnCount - 1
                        dgvHDR2.Rows(0).Cells(C).Style.BackColor = Color.LightGray
                    Next
                Else
                    dgvHDR2.Rows.Add({cbo_Info.Text, CInt(Num_Locx.Value), CInt(Num_LocY.Value), CInt(Num_Max_Wdth.Value), _
                                  cb_FontName.Text, CInt(Num_FontSize.Value), cb_FontStyle.Text, cb_Justify.Text, _
                                  Format1, tb_Text.Text})
                    Try
                        dgvHDR2.CurrentCell = dgvHDR2.Rows(dgvHDR2.RowCount - 1).Cells(0)
                        dgvHDR2.Rows(dgvHDR2.RowCount - 1).Selected = True
                    Catch ex As Exception

                    End Try
                End If
                ' Here the 810 check runs before Reposition_Grid, the reverse of the order used
                ' for dgvHdr1.
                If CInt(dgvHDR2.Rows(dgvHDR2.RowCount - 1).Cells(C_LocX).Value + dgvHDR2.Rows(dgvHDR2.RowCount - 1).Cells(C_MaxWidth).Value) > 810 Then
                    Adjust_810(dgvHDR2, False, "")
                End If
                Reposition_Grid(dgvHDR2, -1)
                Redraw_Top_Grid(sender, e)
            Case 3
                Dim NoMeds_Exist As Boolean = False
                Dim Meds_Exist As Boolean = False
                ' NO_MEDS and the med rows are exclusive because NO_MEDS suppresses the med lines.
                ' The check runs when MEDS, MEDFONT or NO_MEDS is being added.
                If cbo_Info.Text = "MEDFONT" Or cbo_Info.Text = "MEDS" Or cbo_Info.Text = "NO_MEDS" Then
                    ' Records whether any existing row already has NO_MEDS, or MEDS or MEDFONT.
                    For Bctr As Integer = 0 To dgvBlist.RowCount - 1
                        If dgvBlist.Rows(Bctr).Cells(C_Info).Value.ToString = "NO_MEDS" Then
                            NoMeds_Exist = True
                        ElseIf dgvBlist.Rows(Bctr).Cells(C_Info).Value.ToString = "MEDS" Then
                            Meds_Exist = True
                        ElseIf dgvBlist.Rows(Bctr).Cells(C_Info).Value.ToString = "MEDFONT" Then
                            Meds_Exist = True
                        End If
                    Next
                End If
                ' For example, adding MEDS while a NO_MEDS row exists shows the message and adds
                ' nothing. A second MEDS or MEDFONT row is still allowed.
                If (((cbo_Info.Text = "MEDFONT" Or cbo_Info.Text = "MEDS") And NoMeds_Exist) Or _
                    (cbo_Info.Text = "NO_MEDS" And Meds_Exist)) Then

                    MsgBox("NO_MEDS cannot be used with MEDS or MEDFONT")
                Else
                    dgvBlist.Rows.Add({cbo_Info.Text, CInt(Num_Locx.Value), CInt(Num_LocY.Value), CInt(Num_Max_Wdth.Value), _
                                  cb_FontName.Text, CInt(Num_FontSize.Value), cb_FontStyle.Text, cb_Justify.Text, _
                                  Format1, tb_Text.Text})
                    dgvBlist.CurrentCell = dgvBlist.Rows(dgvBlist.RowCount - 1).Cells(0)
                    dgvBlist.Rows(dgvBlist.RowCount - 1).Selected = True
                    Redraw_Blisters(sender, e)
                End If
            ' PRN rows also redraw the blister panels, because on this tab those panels paint the
            ' PRN layout.
            Case 4
                dgvPRN.Rows.Add({cbo_Info.Text, CInt(Num_Locx.Value), CInt(Num_LocY.Value), CInt(Num_Max_Wdth.Value), _
                                  cb_FontName.Text, CInt(Num_FontSize.Value), cb_FontStyle.Text, cb_Justify.Text, _
                                  Format1, tb_Text.Text})
                dgvPRN.CurrentCell = dgvPRN.Rows(dgvPRN.RowCount - 1).Cells(0)
                dgvPRN.Rows(dgvPRN.RowCount - 1).Selected = True
                Redraw_Blisters(sender, e)
        End Select

    End Sub
End Class
