' Set_PTL_Matrix turns one day's pill quantity into the colour, pack quantity and icon of a single
' cell in a grid of 16 columns by 8 days. It reads the colour table Qty_To_Color and compares
' Pill_Days(TP, Journee) against each configured quantity. The result goes to three places: three
' channel flags in the shared PTL_Matrix, a pack quantity in PTL_Pack_Qty, and an image on one of
' Form1's CB controls. It can also raise the shared Blinking flag. The grid position is passed
' apart from the Pill_Days indexes, so the caller decides which stored day is shown in which cell.
Imports System.Data.SqlClient
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports AForge.Video.DirectShow
Imports Common.Non_SQL
Imports Zentaza.Non_SQL


Partial Module Main_Module

    ''' <summary>
    ''' Sets the light flags, icon and pack quantity for one grid cell from Pill_Days(TP, Journee).
    ''' Matrix_Jour is the grid row (0 to 7) and Matrix_Col the column (0 to 15). It writes to Form1
    ''' controls, so it must run on the UI thread.
    ''' </summary>
    Public Sub Set_PTL_Matrix(Matrix_Jour As Integer, Matrix_Col As Integer, TP As Integer, Journee As Integer)
        ' C holds the letter of the chosen colour and is passed to Form1.Select_Icon. It is only
        ' assigned in the branches below. In the catch-all branch, when no Qty_To_Color entry has
        ' quantity 99, it keeps its initial value and the cell gets no icon.
        Dim C As Char 'Color

        ' A colour missing from Qty_To_Color keeps 99. A day quantity of exactly 99 then matches
        ' the first such colour in the test order below.
        Dim Red_Qty As Single = 99
        Dim Green_Qty As Single = 99
        Dim Blue_Qty As Single = 99
        Dim Yellow_Qty As Single = 99
        Dim Magenta_Qty As Single = 99
        Dim White_Qty As Single = 99
        Dim Cyan_Qty As Single = 99
        Dim Black_Qty As Single = 99
        Dim Passage_Qty As Single = 99
        ' Stays 0 for the empty and blink cases, so those cells pack nothing.
        Dim RB_Qty As Single = 0

        ' Columns above 16 change nothing. Column 16 still updates the lights and pack quantity,
        ' but the Select below only has cells for columns 0 to 15.
        If Matrix_Col <= 16 Then
            ' T_Img carries the icon chosen for this cell into the control Select at the end, so
            ' every path through the tests ends up assigning some value to one control.
            Dim T_Img As Image


            ' Entries are matched by the first letter of the trimmed, upper-cased name, and a
            ' later entry with the same letter overwrites an earlier one. Black must be named with
            ' a leading K, since a name starting with B is read as blue. A Color of Nothing throws
            ' here.
            For OBJ = 0 To Qty_To_Color.Count - 1
                If Qty_To_Color.Item(OBJ).Color.Trim.ToUpper.StartsWith("R") Then Red_Qty = Qty_To_Color.Item(OBJ).Qty
                If Qty_To_Color.Item(OBJ).Color.Trim.ToUpper.StartsWith("G") Then Green_Qty = Qty_To_Color.Item(OBJ).Qty
                If Qty_To_Color.Item(OBJ).Color.Trim.ToUpper.StartsWith("B") Then Blue_Qty = Qty_To_Color.Item(OBJ).Qty
                If Qty_To_Color.Item(OBJ).Color.Trim.ToUpper.StartsWith("Y") Then Yellow_Qty = Qty_To_Color.Item(OBJ).Qty
                If Qty_To_Color.Item(OBJ).Color.Trim.ToUpper.StartsWith("M") Then Magenta_Qty = Qty_To_Color.Item(OBJ).Qty
                If Qty_To_Color.Item(OBJ).Color.Trim.ToUpper.StartsWith("W") Then White_Qty = Qty_To_Color.Item(OBJ).Qty
                If Qty_To_Color.Item(OBJ).Color.Trim.ToUpper.StartsWith("C") Then Cyan_Qty = Qty_To_Color.Item(OBJ).Qty
                If Qty_To_Color.Item(OBJ).Color.Trim.ToUpper.StartsWith("K") Then Black_Qty = Qty_To_Color.Item(OBJ).Qty
                If Qty_To_Color.Item(OBJ).Color.Trim.ToUpper.StartsWith("P") Then Passage_Qty = Qty_To_Color.Item(OBJ).Qty
            Next


            ' The tests run in order: white, red, green, blue, magenta, cyan, yellow, black,
            ' passage, zero, blink. If two colours share a quantity, the earlier one wins. A
            ' colour configured as 0 or 1999 also takes priority over the empty and blink cases.
            If Pill_Days(TP, Journee) = White_Qty Then
                ' White lights all three channels. For example, with White_Qty 4 and Pill_Days(TP,
                ' Journee) 4, the cell's red, green and blue flags all become True and RB_Qty
                ' becomes 4.
                PTL_Matrix(Matrix_Jour, Matrix_Col) = True
                ' Each cell has three light flags, one per channel: red at Matrix_Col, green at
                ' +16, blue at +32. For example, column 3 uses indexes 3, 19 and 35, so PTL_Matrix
                ' must accept index Matrix_Col + 32.
                PTL_Matrix(Matrix_Jour, Matrix_Col + 16) = True
                PTL_Matrix(Matrix_Jour, Matrix_Col + 32) = True
                ' Each colour branch is reached by equality, so RB_Qty always equals the day's
                ' quantity here. The catch-all branch below also uses the day's own quantity.
                RB_Qty = White_Qty
                C = "W"
            ElseIf Pill_Days(TP, Journee) = Red_Qty Then
                ' Every branch sets all three flags explicitly, so the colour a cell had before
                ' never leaks into the new one.
                PTL_Matrix(Matrix_Jour, Matrix_Col) = True
                PTL_Matrix(Matrix_Jour, Matrix_Col + 16) = False
                PTL_Matrix(Matrix_Jour, Matrix_Col + 32) = False
                RB_Qty = Red_Qty
                C = "R"
            ElseIf Pill_Days(TP, Journee) = Green_Qty Then
                PTL_Matrix(Matrix_Jour, Matrix_Col) = False
                PTL_Matrix(Matrix_Jour, Matrix_Col + 16) = True
                PTL_Matrix(Matrix_Jour, Matrix_Col + 32) = False
                RB_Qty = Green_Qty
                C = "G"
            ElseIf Pill_Days(TP, Journee) = Blue_Qty Then
                PTL_Matrix(Matrix_Jour, Matrix_Col) = False
                PTL_Matrix(Matrix_Jour, Matrix_Col + 16) = False
                PTL_Matrix(Matrix_Jour, Matrix_Col + 32) = True
                RB_Qty = Blue_Qty
                C = "B"
            ElseIf Pill_Days(TP, Journee) = Magenta_Qty Then
                PTL_Matrix(Matrix_Jour, Matrix_Col) = True
                PTL_Matrix(Matrix_Jour, Matrix_Col + 16) = False
                PTL_Matrix(Matrix_Jour, Matrix_Col + 32) = True
                RB_Qty = Magenta_Qty
                C = "M"
            ElseIf Pill_Days(TP, Journee) = Cyan_Qty Then
                PTL_Matrix(Matrix_Jour, Matrix_Col) = False
                PTL_Matrix(Matrix_Jour, Matrix_Col + 16) = True
                PTL_Matrix(Matrix_Jour, Matrix_Col + 32) = True
                RB_Qty = Cyan_Qty
                C = "C"
            ElseIf Pill_Days(TP, Journee) = Yellow_Qty Then
                PTL_Matrix(Matrix_Jour, Matrix_Col) = True
                PTL_Matrix(Matrix_Jour, Matrix_Col + 16) = True
                PTL_Matrix(Matrix_Jour, Matrix_Col + 32) = False
                RB_Qty = Yellow_Qty
                C = "Y"
            ElseIf Pill_Days(TP, Journee) = Black_Qty And My.Application.Info.AssemblyName.ToString.ToUpper.Contains("FILLER") Then
                PTL_Matrix(Matrix_Jour, Matrix_Col) = False
                PTL_Matrix(Matrix_Jour, Matrix_Col + 16) = False
                PTL_Matrix(Matrix_Jour, Matrix_Col + 32) = False
                RB_Qty = Black_Qty
                C = "K"
            ElseIf Pill_Days(TP, Journee) = Passage_Qty And My.Application.Info.AssemblyName.ToString.ToUpper.Contains("FILLER") Then
                PTL_Matrix(Matrix_Jour, Matrix_Col) = False
                PTL_Matrix(Matrix_Jour, Matrix_Col + 16) = False
                PTL_Matrix(Matrix_Jour, Matrix_Col + 32) = False
                RB_Qty = Passage_Qty
                C = "P"
            ElseIf Pill_Days(TP, Journee) = 0 Then
                PTL_Matrix(Matrix_Jour, Matrix_Col) = False
                PTL_Matrix(Matrix_Jour, Matrix_Col + 16) = False
                PTL_Matrix(Matrix_Jour, Matrix_Col + 32) = False
                RB_Qty = 0
                C = ""

            ElseIf Pill_Days(TP, Journee) = Blink_Qty Then
                ' This method only ever sets Blinking to True and never sets it back to False.
                Blinking = True

                ' A blinking cell lights green and blue. Because those flags are set, the icon is
                ' picked with letter F and PTL_Pack_Qty is written as 0.
                PTL_Matrix(Matrix_Jour, Matrix_Col) = False
                PTL_Matrix(Matrix_Jour, Matrix_Col + 16) = True
                PTL_Matrix(Matrix_Jour, Matrix_Col + 32) = True
                RB_Qty = 0
                C = "F"
            Else
                ' This is the catch-all for a quantity that no colour, zero or blink test claimed.
                ' The day's own quantity becomes the pack quantity, all flags are cleared, and the
                ' loop below lights the colour of any Qty_To_Color entry whose quantity is 99.
                RB_Qty = Pill_Days(TP, Journee)
                PTL_Matrix(Matrix_Jour, Matrix_Col) = False
                PTL_Matrix(Matrix_Jour, Matrix_Col + 16) = False
                PTL_Matrix(Matrix_Jour, Matrix_Col + 32) = False
                ' Every entry with quantity 99 is applied in list order, and each one sets all
                ' three flags, so the last one wins. For example, entries Red 99 and Green 99 with
                ' a day quantity of 3 leave only green lit, with C as G and a pack quantity of 3.
                For OBJ = 0 To Qty_To_Color.Count - 1
                    If Qty_To_Color.Item(OBJ).Qty = 99 Then
                        ' Here the letter is the first character of the name without Trim, unlike
                        ' the first loop, so a name with a leading space matches no case.
                        Select Case Qty_To_Color.Item(OBJ).Color.Substring(0, 1).ToUpper
                            Case "R"
                                PTL_Matrix(Matrix_Jour, Matrix_Col) = True
                                PTL_Matrix(Matrix_Jour, Matrix_Col + 16) = False
                                PTL_Matrix(Matrix_Jour, Matrix_Col + 32) = False
                                C = "R"
                            Case "G"
                                PTL_Matrix(Matrix_Jour, Matrix_Col) = False
                                PTL_Matrix(Matrix_Jour, Matrix_Col + 16) = True
                                PTL_Matrix(Matrix_Jour, Matrix_Col + 32) = False
                                C = "G"
                            Case "B"
                                PTL_Matrix(Matrix_Jour, Matrix_Col) = False
                                PTL_Matrix(Matrix_Jour, Matrix_Col + 16) = False
                                PTL_Matrix(Matrix_Jour, Matrix_Col + 32) = True
                                C = "B"
                            Case "M"
                                PTL_Matrix(Matrix_Jour, Matrix_Col) = True
                                PTL_Matrix(Matrix_Jour, Matrix_Col + 16) = False
                                PTL_Matrix(Matrix_Jour, Matrix_Col + 32) = True
                                C = "M"
                            Case "C"
                                PTL_Matrix(Matrix_Jour, Matrix_Col) = False
                                PTL_Matrix(Matrix_Jour, Matrix_Col + 16) = True
                                PTL_Matrix(Matrix_Jour, Matrix_Col + 32) = True
                                C = "C"
                            Case "Y"
                                PTL_Matrix(Matrix_Jour, Matrix_Col) = True
                                PTL_Matrix(Matrix_Jour, Matrix_Col + 16) = True
                                PTL_Matrix(Matrix_Jour, Matrix_Col + 32) = False
                                C = "Y"
                            ' In this branch P and K light all three channels, the same as W,
                            ' while the equality branches above leave them dark.
                            Case "P"
                                PTL_Matrix(Matrix_Jour, Matrix_Col) = True
                                PTL_Matrix(Matrix_Jour, Matrix_Col + 16) = True
                                PTL_Matrix(Matrix_Jour, Matrix_Col + 32) = True
                                C = "P"
                            Case "K"
                                PTL_Matrix(Matrix_Jour, Matrix_Col) = True
                                PTL_Matrix(Matrix_Jour, Matrix_Col + 16) = True
                                PTL_Matrix(Matrix_Jour, Matrix_Col + 32) = True
                                C = "K"
                            Case "W"
                                PTL_Matrix(Matrix_Jour, Matrix_Col) = True
                                PTL_Matrix(Matrix_Jour, Matrix_Col + 16) = True
                                PTL_Matrix(Matrix_Jour, Matrix_Col + 32) = True
                                C = "W"
                        End Select
                    End If
                Next
            End If

            T_Img = Nothing
            ' Black and Passage light no channel, so they are tested by letter here to still get
            ' an icon and a pack quantity. When no icon is chosen, T_Img stays Nothing and the
            ' cell image is cleared.
            If PTL_Matrix(Matrix_Jour, Matrix_Col) Or PTL_Matrix(Matrix_Jour, Matrix_Col + 16) Or PTL_Matrix(Matrix_Jour, Matrix_Col + 32) Or C = "K" Or C = "P" Then
                ' Select_Icon receives the colour letter, the configured quantities of eight
                ' colours and the day's quantity. Which image comes back is decided inside it.
                T_Img = Form1.Select_Icon(C, Red_Qty, Green_Qty, Blue_Qty, Yellow_Qty, Magenta_Qty, Black_Qty, Passage_Qty, White_Qty, Pill_Days(TP, Journee))
                ' PTL_Pack_Qty is indexed (column, day), the reverse of PTL_Matrix (day, column).
                ' This is the only place it is written, so a cell that ends up unlit and not K or
                ' P keeps its old pack quantity.
                PTL_Pack_Qty(Matrix_Col, Matrix_Jour) = RB_Qty
            End If

            ' Column and day map to CB_a_b_c, where a = column \ 4 + 1, b = column Mod 4 + 1 and c
            ' = day + 1. For example, column 6, day 2 gives CB_2_3_3. Days outside 0 to 7 set no
            ' image.
            Select Case Matrix_Col
                ' Each of the 16 columns has its own nested Select with one case per day, 128
                ' controls in all. A control renamed on Form1 must be renamed here as well.
                Case 0
                    Select Case Matrix_Jour
                        Case 0 : Form1.CB_1_1_1.Image = T_Img
                        Case 1 : Form1.CB_1_1_2.Image = T_Img
                        Case 2 : Form1.CB_1_1_3.Image = T_Img
                        Case 3 : Form1.CB_1_1_4.Image = T_Img
                        Case 4 : Form1.CB_1_1_5.Image = T_Img
                        Case 5 : Form1.CB_1_1_6.Image = T_Img
                        Case 6 : Form1.CB_1_1_7.Image = T_Img
                        Case 7 : Form1.CB_1_1_8.Image = T_Img
                    End Select
                Case 1
                    Select Case Matrix_Jour
                        Case 0 : Form1.CB_1_2_1.Image = T_Img
                        Case 1 : Form1.CB_1_2_2.Image = T_Img
                        Case 2 : Form1.CB_1_2_3.Image = T_Img
                        Case 3 : Form1.CB_1_2_4.Image = T_Img
                        Case 4 : Form1.CB_1_2_5.Image = T_Img
                        Case 5 : Form1.Cb_1_2_6.Image = T_Img
                        Case 6 : Form1.CB_1_2_7.Image = T_Img
                        Case 7 : Form1.CB_1_2_8.Image = T_Img
                    End Select
                Case 2
                    Select Case Matrix_Jour
                        Case 0 : Form1.CB_1_3_1.Image = T_Img
                        Case 1 : Form1.CB_1_3_2.Image = T_Img
                        Case 2 : Form1.CB_1_3_3.Image = T_Img
                        Case 3 : Form1.Cb_1_3_4.Image = T_Img
                        Case 4 : Form1.CB_1_3_5.Image = T_Img
                        Case 5 : Form1.CB_1_3_6.Image = T_Img
                        Case 6 : Form1.CB_1_3_7.Image = T_Img
                        Case 7 : Form1.CB_1_3_8.Image = T_Img
                    End Select
                Case 3
                    Select Case Matrix_Jour
                        Case 0 : Form1.CB_1_4_1.Image = T_Img
                        Case 1 : Form1.CB_1_4_2.Image = T_Img
                        Case 2 : Form1.CB_1_4_3.Image = T_Img
                        Case 3 : Form1.CB_1_4_4.Image = T_Img
                        Case 4 : Form1.CB_1_4_5.Image = T_Img
                        Case 5 : Form1.CB_1_4_6.Image = T_Img
                        Case 6 : Form1.CB_1_4_7.Image = T_Img
                        Case 7 : Form1.CB_1_4_8.Image = T_Img
                    End Select
                ' Columns 4 to 7 fill the second group of controls, CB_2_b_c, with b running from
                ' 1 to 4.
                Case 4
                    Select Case Matrix_Jour
                        Case 0 : Form1.CB_2_1_1.Image = T_Img
                        Case 1 : Form1.CB_2_1_2.Image = T_Img
                        Case 2 : Form1.CB_2_1_3.Image = T_Img
                        Case 3 : Form1.CB_2_1_4.Image = T_Img
                        Case 4 : Form1.CB_2_1_5.Image = T_Img
                        Case 5 : Form1.CB_2_1_6.Image = T_Img
                        Case 6 : Form1.CB_2_1_7.Image = T_Img
                        Case 7 : Form1.CB_2_1_8.Image = T_Img
                    End Select
                Case 5
                    Select Case Matrix_Jour
                        Case 0 : Form1.CB_2_2_1.Image = T_Img
                        Case 1 : Form1.CB_2_2_2.Image = T_Img
                        Case 2 : Form1.CB_2_2_3.Image = T_Img
                        Case 3 : Form1.CB_2_2_4.Image = T_Img
                        Case 4 : Form1.CB_2_2_5.Image = T_Img
                        Case 5 : Form1.CB_2_2_6.Image = T_Img
                        Case 6 : Form1.CB_2_2_7.Image = T_Img
                        Case 7 : Form1.CB_2_2_8.Image = T_Img
                    End Select
                Case 6
                    Select Case Matrix_Jour
                        Case 0 : Form1.CB_2_3_1.Image = T_Img
                        Case 1 : Form1.CB_2_3_2.Image = T_Img
                        Case 2 : Form1.CB_2_3_3.Image = T_Img
                        Case 3 : Form1.CB_2_3_4.Image = T_Img
                        Case 4 : Form1.CB_2_3_5.Image = T_Img
                        Case 5 : Form1.CB_2_3_6.Image = T_Img
                        Case 6 : Form1.CB_2_3_7.Image = T_Img
                        Case 7 : Form1.CB_2_3_8.Image = T_Img
                    End Select
                Case 7
                    Select Case Matrix_Jour
                        Case 0 : Form1.CB_2_4_1.Image = T_Img
                        Case 1 : Form1.CB_2_4_2.Image = T_Img
                        Case 2 : Form1.CB_2_4_3.Image = T_Img
                        Case 3 : Form1.CB_2_4_4.Image = T_Img
                        Case 4 : Form1.CB_2_4_5.Image = T_Img
                        Case 5 : Form1.CB_2_4_6.Image = T_Img
                        Case 6 : Form1.CB_2_4_7.Image = T_Img
                        Case 7 : Form1.CB_2_4_8.Image = T_Img
                    End Select
                ' Column 8 opens the third group, CB_3_1_c. Each group spans four consecutive
                ' columns.
                Case 8
                    Select Case Matrix_Jour
                        Case 0 : Form1.CB_3_1_1.Image = T_Img
                        Case 1 : Form1.CB_3_1_2.Image = T_Img
                        Case 2 : Form1.CB_3_1_3.Image = T_Img
                        Case 3 : Form1.CB_3_1_4.Image = T_Img
                        Case 4 : Form1.CB_3_1_5.Image = T_Img
                        Case 5 : Form1.CB_3_1_6.Image = T_Img
                        Case 6 : Form1.CB_3_1_7.Image = T_Img
                        Case 7 : Form1.CB_3_1_8.Image = T_Img
                    End Select
                Case 9
                    Select Case Matrix_Jour
                        Case 0 : Form1.CB_3_2_1.Image = T_Img
                        Case 1 : Form1.CB_3_2_2.Image = T_Img
                        Case 2 : Form1.CB_3_2_3.Image = T_Img
                        Case 3 : Form1.CB_3_2_4.Image = T_Img
                        Case 4 : Form1.CB_3_2_5.Image = T_Img
                        Case 5 : Form1.CB_3_2_6.Image = T_Img
                        Case 6 : Form1.CB_3_2_7.Image = T_Img
                        Case 7 : Form1.CB_3_2_8.Image = T_Img
                    End Select
                Case 10
                    Select Case Matrix_Jour
                        Case 0 : Form1.CB_3_3_1.Image = T_Img
                        Case 1 : Form1.CB_3_3_2.Image = T_Img
                        Case 2 : Form1.CB_3_3_3.Image = T_Img
                        Case 3 : Form1.CB_3_3_4.Image = T_Img
                        Case 4 : Form1.CB_3_3_5.Image = T_Img
                        Case 5 : Form1.CB_3_3_6.Image = T_Img
                        Case 6 : Form1.CB_3_3_7.Image = T_Img
                        Case 7 : Form1.CB_3_3_8.Image = T_Img
                    End Select
                Case 11
                    Select Case Matrix_Jour
                        Case 0 : Form1.CB_3_4_1.Image = T_Img
                        Case 1 : Form1.CB_3_4_2.Image = T_Img
                        Case 2 : Form1.CB_3_4_3.Image = T_Img
                        Case 3 : Form1.CB_3_4_4.Image = T_Img
                        Case 4 : Form1.CB_3_4_5.Image = T_Img
                        Case 5 : Form1.CB_3_4_6.Image = T_Img
                        Case 6 : Form1.CB_3_4_7.Image = T_Img
                        Case 7 : Form1.CB_3_4_8.Image = T_Img
                    End Select
                ' Columns 12 to 15 fill the fourth and last group, CB_4_b_c.
                Case 12
                    Select Case Matrix_Jour
                        Case 0 : Form1.CB_4_1_1.Image = T_Img
                        Case 1 : Form1.CB_4_1_2.Image = T_Img
                        Case 2 : Form1.CB_4_1_3.Image = T_Img
                        Case 3 : Form1.CB_4_1_4.Image = T_Img
                        Case 4 : Form1.CB_4_1_5.Image = T_Img
                        Case 5 : Form1.CB_4_1_6.Image = T_Img
                        Case 6 : Form1.CB_4_1_7.Image = T_Img
                        Case 7 : Form1.CB_4_1_8.Image = T_Img
                    End Select
                Case 13
                    Select Case Matrix_Jour
                        Case 0 : Form1.CB_4_2_1.Image = T_Img
                        Case 1 : Form1.CB_4_2_2.Image = T_Img
                        Case 2 : Form1.CB_4_2_3.Image = T_Img
                        Case 3 : Form1.CB_4_2_4.Image = T_Img
                        Case 4 : Form1.CB_4_2_5.Image = T_Img
                        Case 5 : Form1.CB_4_2_6.Image = T_Img
                        Case 6 : Form1.CB_4_2_7.Image = T_Img
                        Case 7 : Form1.CB_4_2_8.Image = T_Img
                    End Select
                Case 14
                    Select Case Matrix_Jour
                        Case 0 : Form1.CB_4_3_1.Image = T_Img
                        Case 1 : Form1.CB_4_3_2.Image = T_Img
                        Case 2 : Form1.CB_4_3_3.Image = T_Img
                        Case 3 : Form1.CB_4_3_4.Image = T_Img
                        Case 4 : Form1.CB_4_3_5.Image = T_Img
                        Case 5 : Form1.CB_4_3_6.Image = T_Img
                        Case 6 : Form1.CB_4_3_7.Image = T_Img
                        Case 7 : Form1.CB_4_3_8.Image = T_Img
                    End Select
                ' Column 15 is the last case and uses CB_4_4_c, so day 7 here lands on CB_4_4_8.
                Case 15
                    Select Case Matrix_Jour
                        Case 0 : Form1.CB_4_4_1.Image = T_Img
                        Case 1 : Form1.CB_4_4_2.Image = T_Img
                        Case 2 : Form1.CB_4_4_3.Image = T_Img
                        Case 3 : Form1.CB_4_4_4.Image = T_Img
                        Case 4 : Form1.CB_4_4_5.Image = T_Img
                        Case 5 : Form1.CB_4_4_6.Image = T_Img
                        Case 6 : Form1.CB_4_4_7.Image = T_Img
                        Case 7 : Form1.CB_4_4_8.Image = T_Img
                    End Select
            End Select

        End If
    End Sub

End Module
