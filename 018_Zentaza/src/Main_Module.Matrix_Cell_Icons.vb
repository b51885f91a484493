' Draws one cell of a 16-column by 8-row matrix as three on/off flags plus an icon on a form
' control, and colours and captions the four matrix panels. Set_PTL_Matrix reads the shared
' Qty_To_Color list to learn which quantity each colour letter stands for. It picks the colour
' whose quantity equals the cell's quantity and writes that colour's flags into the shared
' PTL_Matrix at column offsets 0, 16 and 32. It then fetches an image from Form1.Select_Icon,
' records the quantity in PTL_Pack_Qty and puts the image on one of 128 named controls.
' Qty_To_Color must be filled before cells are set, because any colour missing from it falls back
' to quantity 99. Set_Matrix_View_Color stores four colours in Last_Col and applies them to four
' panel groups, and FindControlRecursive collects controls of one exact type under a parent.
Imports System.Threading.Thread
Imports System.Drawing.Imaging
Imports System.Collections.Generic

Imports Zentaza.Form1
Imports System.Data.SQLite

Partial Module Main_Module


    ''' <summary>
    ''' Matrix_Jour is the row (0 to 7 are handled below) and Matrix_Col the column (0 to 15).
    ''' Cell_Qty is compared with exact Single equality, so a value such as 2.5 must equal the
    ''' stored quantity exactly. The flags written to PTL_Matrix stay set between calls and are read
    ''' back further down to decide whether an icon is shown.
    ''' </summary>
    Public Sub Set_PTL_Matrix(ByVal Matrix_Jour As Integer, ByVal Matrix_Col As Integer, ByVal Cell_Qty As Single) ' This sets the PTL_Matrix and also sets the icon to be presented on screen 

        ' The letter handed to Select_Icon. As a local Char it starts as the null character and
        ' keeps that value if no branch below assigns a letter.
        Dim MatColor As Char
        ' 99 is also a sentinel: a colour absent from Qty_To_Color keeps 99, so a cell quantity of
        ' 99 matches the first undefined colour tested below, and the fallback loop looks for
        ' entries whose Qty is 99.
        Dim PTL_Red_Pack_Qty As Single = 99 ' If Pack QTy has not been defineed yet then set it to high value 
        Dim PTL_Unit_Dose_Qty As Single = 99
        Dim PTL_Slide_Qty As Single = 99
        Dim PTL_Heat_Sealing_Yellow_Qty As Single = 99
        Dim PTL_Magenta_Qty As Single = 99
        Dim PTL_White_Qty As Single = 99
        Dim PTL_Cyan_Qty As Single = 99
        Dim PTL_Black_Qty As Single = 99
        Dim PTL_Special_Black_Qty As Single = 99

        ' Remains Nothing unless a colour is lit or black is chosen, and assigning Nothing clears
        ' the control's picture.
        Dim Image As Image ' image to be set on the matrix cell 


        ' Each entry is classified by the first letter of its trimmed, upper-cased Color, so "red"
        ' and " Rouge" both set the red quantity. Entries with any other first letter are ignored,
        ' and when two entries share a letter the later one wins.
        For A As Integer = 0 To Qty_To_Color.Count - 1

            ' An empty Color string starts with no letter, so it matches no branch and is skipped.
            If Qty_To_Color(A).Color.Trim.ToUpper.StartsWith("R") Then
                PTL_Red_Pack_Qty = Qty_To_Color(A).Qty
            ElseIf Qty_To_Color(A).Color.Trim.ToUpper.StartsWith("G") Then
                PTL_Unit_Dose_Qty = Qty_To_Color(A).Qty
            ElseIf Qty_To_Color(A).Color.Trim.ToUpper.StartsWith("B") Then
                PTL_Slide_Qty = Qty_To_Color(A).Qty
            ElseIf Qty_To_Color(A).Color.Trim.ToUpper.StartsWith("Y") Then
                PTL_Heat_Sealing_Yellow_Qty = Qty_To_Color(A).Qty
            ElseIf Qty_To_Color(A).Color.Trim.ToUpper.StartsWith("M") Then
                PTL_Magenta_Qty = Qty_To_Color(A).Qty
            ElseIf Qty_To_Color(A).Color.Trim.ToUpper.StartsWith("W") Then
                PTL_White_Qty = Qty_To_Color(A).Qty
            ElseIf Qty_To_Color(A).Color.Trim.ToUpper.StartsWith("C") Then
                PTL_Cyan_Qty = Qty_To_Color(A).Qty
            ElseIf Qty_To_Color(A).Color.Trim.ToUpper.StartsWith("K") Then
                ' K feeds the black quantity and P the special black quantity, which are used
                ' further down only by the FILLER branches and the fallback loop.
                PTL_Black_Qty = Qty_To_Color(A).Qty
            ElseIf Qty_To_Color(A).Color.Trim.ToUpper.StartsWith("P") Then
                PTL_Special_Black_Qty = Qty_To_Color(A).Qty
            End If

        Next

        ' The tests run in a fixed order and the first equal quantity wins. Example: with R=1 and
        ' G=2 defined and White absent, a Cell_Qty of 2 fails White (99) and Red (1), then matches
        ' Green. That gives flags False, True, False and the letter G. If two colours share a
        ' quantity, the earlier test hides the later one.
        If Cell_Qty = PTL_White_Qty Then
            ' White 
            PTL_Matrix(Matrix_Jour, Matrix_Col) = True
            ' Offset 0 carries the red flag, +16 green and +32 blue for the same row and column.
            ' White lights all three.
            PTL_Matrix(Matrix_Jour, Matrix_Col + 16) = True
            PTL_Matrix(Matrix_Jour, Matrix_Col + 32) = True
            ' These letters are the same first letters used to classify Qty_To_Color entries, and
            ' Select_Icon receives them unchanged.
            MatColor = "W"c
        ElseIf Cell_Qty = PTL_Red_Pack_Qty Then
            ' Red 
            PTL_Matrix(Matrix_Jour, Matrix_Col) = True
            PTL_Matrix(Matrix_Jour, Matrix_Col + 16) = False
            PTL_Matrix(Matrix_Jour, Matrix_Col + 32) = False
            MatColor = "R"c
        ElseIf Cell_Qty = PTL_Unit_Dose_Qty Then
            ' Green 
            PTL_Matrix(Matrix_Jour, Matrix_Col) = False
            PTL_Matrix(Matrix_Jour, Matrix_Col + 16) = True
            PTL_Matrix(Matrix_Jour, Matrix_Col + 32) = False
            MatColor = "G"c
        ElseIf Cell_Qty = PTL_Slide_Qty Then
            ' Blue 
            PTL_Matrix(Matrix_Jour, Matrix_Col) = False
            PTL_Matrix(Matrix_Jour, Matrix_Col + 16) = False
            PTL_Matrix(Matrix_Jour, Matrix_Col + 32) = True
            MatColor = "B"c
        ElseIf Cell_Qty = PTL_Magenta_Qty Then
            ' Magenta 
            PTL_Matrix(Matrix_Jour, Matrix_Col) = True
            ' Magenta is red plus blue: offsets 0 and 32 on, 16 off.
            PTL_Matrix(Matrix_Jour, Matrix_Col + 16) = False
            PTL_Matrix(Matrix_Jour, Matrix_Col + 32) = True
            MatColor = "M"c

        ElseIf Cell_Qty = PTL_Cyan_Qty Then
            ' Cyan 
            PTL_Matrix(Matrix_Jour, Matrix_Col) = False
            ' Cyan is green plus blue: offsets 16 and 32 on, 0 off.
            PTL_Matrix(Matrix_Jour, Matrix_Col + 16) = True
            PTL_Matrix(Matrix_Jour, Matrix_Col + 32) = True
            MatColor = "C"c

        ElseIf Cell_Qty = PTL_Heat_Sealing_Yellow_Qty Then
            ' Heat cealing , Yellow 
            PTL_Matrix(Matrix_Jour, Matrix_Col) = True
            ' Yellow is red plus green: offsets 0 and 16 on, 32 off.
            PTL_Matrix(Matrix_Jour, Matrix_Col + 16) = True
            PTL_Matrix(Matrix_Jour, Matrix_Col + 32) = False
            MatColor = "Y"c

        ElseIf (Cell_Qty = PTL_Black_Qty) And (My.Application.Info.AssemblyName.ToString.ToUpper.Contains("FILLER")) Then
            ' Black 
            ' Used by FILLER
            PTL_Matrix(Matrix_Jour, Matrix_Col) = False
            ' Black and special black are tested only when the running assembly's name contains
            ' FILLER. In other builds these quantities fall through to the zero, blink and
            ' fallback tests. All three flags go off here, so the later icon test depends on the
            ' letter K or P instead.
            PTL_Matrix(Matrix_Jour, Matrix_Col + 16) = False
            PTL_Matrix(Matrix_Jour, Matrix_Col + 32) = False
            MatColor = "K"c
        ElseIf (Cell_Qty = PTL_Special_Black_Qty) And (My.Application.Info.AssemblyName.ToString.ToUpper.Contains("FILLER")) Then
            ' Special Black 
            ' Used by FILLER
            PTL_Matrix(Matrix_Jour, Matrix_Col) = False
            PTL_Matrix(Matrix_Jour, Matrix_Col + 16) = False
            PTL_Matrix(Matrix_Jour, Matrix_Col + 32) = False
            ' Special black ends up in the same flag state as black and differs only in the letter
            ' passed on.
            MatColor = "P"c
        ElseIf Cell_Qty = 0 Then
            ' No Color 
            PTL_Matrix(Matrix_Jour, Matrix_Col) = False
            PTL_Matrix(Matrix_Jour, Matrix_Col + 16) = False
            PTL_Matrix(Matrix_Jour, Matrix_Col + 32) = False
            ' A zero quantity that no colour claimed turns the cell off. With every flag false and
            ' no letter, no icon is fetched and the control's image is cleared.
            MatColor = ControlChars.NullChar
        ElseIf Cell_Qty = Blink_Qty Then
            ' BLINK
            Blinking = True
            ' Matching Blink_Qty raises the shared Blinking flag and shows the cell with green and
            ' blue on under the letter F. Because zero is tested first, a Blink_Qty of 0 never
            ' reaches this branch.
            PTL_Matrix(Matrix_Jour, Matrix_Col) = False
            PTL_Matrix(Matrix_Jour, Matrix_Col + 16) = True
            PTL_Matrix(Matrix_Jour, Matrix_Col + 32) = True
            MatColor = "F"c
        Else
            ' This is the fallback when no quantity matched. Entries whose Qty is 99 are scanned,
            ' and each one found overwrites the flags and the letter, so the last such entry in
            ' the list decides the colour. Unlike the FILLER branches, K and P here light all
            ' three flags. If no entry holds 99, the flags keep what an earlier call left and
            ' MatColor stays null.
            For H As Integer = 0 To Qty_To_Color.Count - 1

                ' An entry given 99 explicitly counts here just like a colour whose default was
                ' never replaced.
                If Qty_To_Color(H).Qty = 99 Then
                    ' The first character is taken without trimming, unlike the classification
                    ' loop above, so a Color with a leading space matches no case.
                    Select Case Qty_To_Color(H).Color.Substring(0, 1).ToUpper()
                        Case "R"
                            PTL_Matrix(Matrix_Jour, Matrix_Col) = True
                            PTL_Matrix(Matrix_Jour, Matrix_Col + 16) = False
                            PTL_Matrix(Matrix_Jour, Matrix_Col + 32) = False
                            MatColor = "R"c
                        Case "G"
                            PTL_Matrix(Matrix_Jour, Matrix_Col) = False
                            PTL_Matrix(Matrix_Jour, Matrix_Col + 16) = True
                            PTL_Matrix(Matrix_Jour, Matrix_Col + 32) = False
                            MatColor = "G"c
                        Case "B"
                            PTL_Matrix(Matrix_Jour, Matrix_Col) = False
                            PTL_Matrix(Matrix_Jour, Matrix_Col + 16) = False
                            PTL_Matrix(Matrix_Jour, Matrix_Col + 32) = True
                            MatColor = "B"c
                        Case "M"
                            PTL_Matrix(Matrix_Jour, Matrix_Col) = True
                            PTL_Matrix(Matrix_Jour, Matrix_Col + 16) = False
                            PTL_Matrix(Matrix_Jour, Matrix_Col + 32) = True
                            MatColor = "M"c
                        Case "Y"
                            PTL_Matrix(Matrix_Jour, Matrix_Col) = True
                            PTL_Matrix(Matrix_Jour, Matrix_Col + 16) = True
                            PTL_Matrix(Matrix_Jour, Matrix_Col + 32) = False
                            MatColor = "Y"c
                        Case "P"
                            PTL_Matrix(Matrix_Jour, Matrix_Col) = True
                            PTL_Matrix(Matrix_Jour, Matrix_Col + 16) = True
                            PTL_Matrix(Matrix_Jour, Matrix_Col + 32) = True
                            MatColor = "P"c
                        Case "K"
                            PTL_Matrix(Matrix_Jour, Matrix_Col) = True
                            PTL_Matrix(Matrix_Jour, Matrix_Col + 16) = True
                            PTL_Matrix(Matrix_Jour, Matrix_Col + 32) = True
                            MatColor = "K"c
                        Case "W"
                            PTL_Matrix(Matrix_Jour, Matrix_Col) = True
                            PTL_Matrix(Matrix_Jour, Matrix_Col + 16) = True
                            PTL_Matrix(Matrix_Jour, Matrix_Col + 32) = True
                            MatColor = "W"c
                    End Select
                End If
            Next

        End If

        ' Cleared on every call so that the control ends up empty unless the test below fetches an
        ' icon.
        Image = Nothing

        ' An icon is fetched when any of the three flags is on, or when the letter is K or P,
        ' since the FILLER branches leave every flag off for those. Only in that case is Cell_Qty
        ' recorded in PTL_Pack_Qty, which is indexed column first, the reverse of PTL_Matrix.
        If PTL_Matrix(Matrix_Jour, Matrix_Col) = True Or PTL_Matrix(Matrix_Jour, Matrix_Col + 16) = True Or PTL_Matrix(Matrix_Jour, Matrix_Col + 32) = True Or MatColor = "K" Or MatColor = "P" Then
            ' Select_Icon receives the letter, the cell quantity and the eight colour quantities
            ' other than cyan, with 99 for any colour not defined in Qty_To_Color.
            Image = Form1.Select_Icon(MatColor, PTL_Red_Pack_Qty, PTL_Unit_Dose_Qty, PTL_Slide_Qty, PTL_Heat_Sealing_Yellow_Qty, PTL_Magenta_Qty, PTL_Black_Qty, PTL_Special_Black_Qty, PTL_White_Qty, Cell_Qty)
            PTL_Pack_Qty(Matrix_Col, Matrix_Jour) = Cell_Qty ' keep track of packQty 
        End If

        ' The column picks the control group and the row picks the last digit. Columns 0 to 3 go
        ' to CB_1_1 to CB_1_4, 4 to 7 to CB_2_x, 8 to 11 to CB_3_x and 12 to 15 to CB_4_x, and
        ' rows 0 to 7 give suffixes 1 to 8. Example: Matrix_Col 9 and Matrix_Jour 3 land on
        ' CB_3_2_4. A column or row outside these ranges updates no control, although PTL_Matrix
        ' has already been written.
        Select Case Matrix_Col
            Case 0
                Select Case Matrix_Jour
                    Case 0
                        ' Image may be Nothing here, which removes any earlier icon from the
                        ' control.
                        Form1.CB_1_1_1.Image = Image

                    Case 1
                        Form1.CB_1_1_2.Image = Image

                    Case 2
                        Form1.CB_1_1_3.Image = Image

                    Case 3
                        Form1.CB_1_1_4.Image = Image

                    Case 4
                        Form1.CB_1_1_5.Image = Image

                    Case 5
                        Form1.CB_1_1_6.Image = Image

                    Case 6

                        Form1.CB_1_1_7.Image = Image
                    Case 7

                        Form1.CB_1_1_8.Image = Image

                End Select
            Case 1

                Select Case Matrix_Jour
                    Case 0


                        Form1.CB_1_2_1.Image = Image

                    Case 1

                        Form1.CB_1_2_2.Image = Image

                    Case 2
                        Form1.CB_1_2_3.Image = Image

                    Case 3
                        Form1.CB_1_2_4.Image = Image

                    Case 4

                        Form1.CB_1_2_5.Image = Image

                    Case 5

                        ' Visual Basic identifiers ignore case, so the lower-case "Cb" still binds
                        ' to the form member.
                        Form1.Cb_1_2_6.Image = Image
                    Case 6
                        Form1.CB_1_2_7.Image = Image

                    Case 7
                        Form1.CB_1_2_8.Image = Image
                End Select
            Case 2
                Select Case Matrix_Jour
                    Case 0


                        Form1.CB_1_3_1.Image = Image

                    Case 1

                        Form1.CB_1_3_2.Image = Image

                    Case 2


                        Form1.CB_1_3_3.Image = Image

                    Case 3

                        ' Same case-insensitive binding as the other "Cb" spelling.
                        Form1.Cb_1_3_4.Image = Image

                    Case 4

                        Form1.CB_1_3_5.Image = Image


                    Case 5

                        Form1.CB_1_3_6.Image = Image

                    Case 6
                        Form1.CB_1_3_7.Image = Image

                    Case 7

                        Form1.CB_1_3_8.Image = Image
                End Select

            Case 3
                Select Case Matrix_Jour
                    Case 0


                        Form1.CB_1_4_1.Image = Image

                    Case 1
                        Form1.CB_1_4_2.Image = Image

                    Case 2

                        Form1.CB_1_4_3.Image = Image

                    Case 3

                        Form1.CB_1_4_4.Image = Image

                    Case 4

                        Form1.CB_1_4_5.Image = Image

                    Case 5

                        Form1.CB_1_4_6.Image = Image

                    Case 6
                        Form1.CB_1_4_7.Image = Image

                    Case 7

                        Form1.CB_1_4_8.Image = Image
                End Select

            ' Column 4 starts the second control group, whose names begin CB_2_1.
            Case 4
                Select Case Matrix_Jour

                    Case 0

                        Form1.CB_2_1_1.Image = Image

                    Case 1

                        Form1.CB_2_1_2.Image = Image


                    Case 2

                        Form1.CB_2_1_3.Image = Image

                    Case 3

                        Form1.CB_2_1_4.Image = Image

                    Case 4


                        Form1.CB_2_1_5.Image = Image

                    Case 5


                        Form1.CB_2_1_6.Image = Image

                    Case 6

                        Form1.CB_2_1_7.Image = Image

                    Case 7


                        Form1.CB_2_1_8.Image = Image
                End Select

            Case 5
                Select Case Matrix_Jour

                    Case 0

                        Form1.CB_2_2_1.Image = Image

                    Case 1

                        Form1.CB_2_2_2.Image = Image


                    Case 2

                        Form1.CB_2_2_3.Image = Image

                    Case 3

                        Form1.CB_2_2_4.Image = Image

                    Case 4


                        Form1.CB_2_2_5.Image = Image

                    Case 5


                        Form1.CB_2_2_6.Image = Image

                    Case 6

                        Form1.CB_2_2_7.Image = Image

                    Case 7


                        Form1.CB_2_2_8.Image = Image
                End Select

            Case 6
                Select Case Matrix_Jour

                    Case 0

                        Form1.CB_2_3_1.Image = Image

                    Case 1

                        Form1.CB_2_3_2.Image = Image


                    Case 2

                        Form1.CB_2_3_3.Image = Image

                    Case 3

                        Form1.CB_2_3_4.Image = Image

                    Case 4


                        Form1.CB_2_3_5.Image = Image

                    Case 5


                        Form1.CB_2_3_6.Image = Image

                    Case 6

                        Form1.CB_2_3_7.Image = Image

                    Case 7


                        Form1.CB_2_3_8.Image = Image
                End Select

            Case 7
                Select Case Matrix_Jour
                    Case 0


                        Form1.CB_2_4_1.Image = Image

                    Case 1

                        Form1.CB_2_4_2.Image = Image

                    Case 2


                        Form1.CB_2_4_3.Image = Image


                    Case 3

                        Form1.CB_2_4_4.Image = Image

                    Case 4

                        Form1.CB_2_4_5.Image = Image


                    Case 5

                        Form1.CB_2_4_6.Image = Image


                    Case 6

                        Form1.CB_2_4_7.Image = Image


                    Case 7

                        Form1.CB_2_4_8.Image = Image
                End Select

            ' Column 8 starts the third control group, CB_3_1.
            Case 8
                Select Case Matrix_Jour
                    Case 0


                        Form1.CB_3_1_1.Image = Image

                    Case 1

                        Form1.CB_3_1_2.Image = Image

                    Case 2


                        Form1.CB_3_1_3.Image = Image

                    Case 3

                        Form1.CB_3_1_4.Image = Image


                    Case 4

                        Form1.CB_3_1_5.Image = Image


                    Case 5


                        Form1.CB_3_1_6.Image = Image

                    Case 6


                        Form1.CB_3_1_7.Image = Image

                    Case 7

                        Form1.CB_3_1_8.Image = Image
                End Select

            Case 9
                Select Case Matrix_Jour
                    Case 0


                        Form1.CB_3_2_1.Image = Image
                    Case 1

                        Form1.CB_3_2_2.Image = Image
                    Case 2

                        Form1.CB_3_2_3.Image = Image

                    Case 3

                        Form1.CB_3_2_4.Image = Image


                    Case 4

                        Form1.CB_3_2_5.Image = Image
                    Case 5


                        Form1.CB_3_2_6.Image = Image

                    Case 6


                        Form1.CB_3_2_7.Image = Image

                    Case 7


                        Form1.CB_3_2_8.Image = Image
                End Select

            Case 10
                Select Case Matrix_Jour
                    Case 0


                        Form1.CB_3_3_1.Image = Image

                    Case 1

                        Form1.CB_3_3_2.Image = Image

                    Case 2

                        Form1.CB_3_3_3.Image = Image

                    Case 3

                        Form1.CB_3_3_4.Image = Image


                    Case 4

                        Form1.CB_3_3_5.Image = Image


                    Case 5


                        Form1.CB_3_3_6.Image = Image

                    Case 6


                        Form1.CB_3_3_7.Image = Image

                    Case 7

                        Form1.CB_3_3_8.Image = Image
                End Select

            Case 11
                Select Case Matrix_Jour
                    Case 0


                        Form1.CB_3_4_1.Image = Image

                    Case 1

                        Form1.CB_3_4_2.Image = Image

                    Case 2

                        Form1.CB_3_4_3.Image = Image

                    Case 3

                        Form1.CB_3_4_4.Image = Image

                    Case 4

                        Form1.CB_3_4_5.Image = Image


                    Case 5

                        Form1.CB_3_4_6.Image = Image


                    Case 6

                        Form1.CB_3_4_7.Image = Image


                    Case 7

                        Form1.CB_3_4_8.Image = Image

                End Select
            ' Column 12 starts the fourth control group, CB_4_1.
            Case 12
                Select Case Matrix_Jour

                    Case 0

                        Form1.CB_4_1_1.Image = Image

                    Case 1

                        Form1.CB_4_1_2.Image = Image

                    Case 2


                        Form1.CB_4_1_3.Image = Image


                    Case 3


                        Form1.CB_4_1_4.Image = Image

                    Case 4

                        Form1.CB_4_1_5.Image = Image


                    Case 5

                        Form1.CB_4_1_6.Image = Image


                    Case 6

                        Form1.CB_4_1_7.Image = Image


                    Case 7


                        Form1.CB_4_1_8.Image = Image
                End Select

            Case 13

                Select Case Matrix_Jour

                    Case 0


                        Form1.CB_4_2_1.Image = Image
                    Case 1

                        Form1.CB_4_2_2.Image = Image


                    Case 2

                        Form1.CB_4_2_3.Image = Image

                    Case 3

                        Form1.CB_4_2_4.Image = Image

                    Case 4


                        Form1.CB_4_2_5.Image = Image

                    Case 5

                        Form1.CB_4_2_6.Image = Image

                    Case 6

                        Form1.CB_4_2_7.Image = Image


                    Case 7

                        Form1.CB_4_2_8.Image = Image

                End Select
            Case 14
                Select Case Matrix_Jour


                    Case 0


                        Form1.CB_4_3_1.Image = Image

                    Case 1

                        Form1.CB_4_3_2.Image = Image

                    Case 2

                        Form1.CB_4_3_3.Image = Image

                    Case 3

                        Form1.CB_4_3_4.Image = Image

                    Case 4

                        Form1.CB_4_3_5.Image = Image

                    Case 5

                        Form1.CB_4_3_6.Image = Image

                    Case 6

                        Form1.CB_4_3_7.Image = Image

                    Case 7

                        Form1.CB_4_3_8.Image = Image

                End Select

            ' Column 15 is the last column handled; rows 0 to 7 map to CB_4_4_1 through CB_4_4_8.
            Case 15

                Select Case Matrix_Jour

                    Case 0

                        Form1.CB_4_4_1.Image = Image

                    Case 1

                        Form1.CB_4_4_2.Image = Image

                    Case 2


                        Form1.CB_4_4_3.Image = Image

                    Case 3


                        Form1.CB_4_4_4.Image = Image

                    Case 4


                        Form1.CB_4_4_5.Image = Image

                    Case 5

                        Form1.CB_4_4_6.Image = Image

                    Case 6

                        Form1.CB_4_4_7.Image = Image

                    Case 7

                        Form1.CB_4_4_8.Image = Image

                End Select

        End Select


    End Sub

    ''' <summary>
    ''' Walks the control tree depth first, visiting the parent before its children. It appends each
    ''' control whose runtime type is exactly ctrlType; subclasses do not match, because GetType is
    ''' compared with Is. The caller's list is filled in place and the same instance is returned, so
    ''' items already in it are kept. A Nothing parent returns the list unchanged.
    ''' </summary>
    Public Function FindControlRecursive(ByVal list As List(Of Control), ByVal parent As Control, ByVal ctrlType As System.Type) As List(Of Control)

        If parent Is Nothing Then Return list

        If parent.GetType Is ctrlType Then
            list.Add(parent)
        End If

        For Each child As Control In parent.Controls
            ' The return value is ignored because every level appends into the same list.
            FindControlRecursive(list, child, ctrlType)
        Next
        Return list
    End Function
    ''' <summary>
    ''' Applies four colours to four panel groups. The first argument to Set_Color_And_Relocate is
    ''' the group and the second is the position within it, and position n always receives Col n, so
    ''' every group shows the colours in the same order. Labels_28_or_32 is passed to each call
    ''' unchanged.
    ''' </summary>
    Public Sub Set_Matrix_View_Color(ByVal Col1 As Color, ByVal Col2 As Color, ByVal Col3 As Color, ByVal Col4 As Color, ByVal Matrix_Text1 As String, ByVal Matrix_Text2 As String, ByVal Matrix_Text3 As String, ByVal Matrix_Text4 As String, ByVal Labels_28_or_32 As String)

        ' Last_Col is shared state overwritten on each call with the colours in position order,
        ' with index 0 holding Col1.
        Last_Col(0) = Col1
        Last_Col(1) = Col2
        Last_Col(2) = Col3
        Last_Col(3) = Col4

        Set_Color_And_Relocate(1, 1, Labels_28_or_32, Col1)
        Set_Color_And_Relocate(1, 2, Labels_28_or_32, Col2)
        Set_Color_And_Relocate(1, 3, Labels_28_or_32, Col3)
        Set_Color_And_Relocate(1, 4, Labels_28_or_32, Col4)
        ' Each group's caption is set after its four positions. Group 1 shows Matrix_Text1 in
        ' AM_details, group 2 shows Matrix_Text2 in PM_details, group 3 shows Matrix_Text3 in
        ' SP_details and group 4 shows Matrix_Text4 in HS_Details.
        Form1.AM_details.Text = Matrix_Text1

        Set_Color_And_Relocate(2, 1, Labels_28_or_32, Col1)
        Set_Color_And_Relocate(2, 2, Labels_28_or_32, Col2)
        Set_Color_And_Relocate(2, 3, Labels_28_or_32, Col3)
        Set_Color_And_Relocate(2, 4, Labels_28_or_32, Col4)
        Form1.PM_details.Text = Matrix_Text2

        Set_Color_And_Relocate(3, 1, Labels_28_or_32, Col1)
        Set_Color_And_Relocate(3, 2, Labels_28_or_32, Col2)
        Set_Color_And_Relocate(3, 3, Labels_28_or_32, Col3)
        Set_Color_And_Relocate(3, 4, Labels_28_or_32, Col4)
        Form1.SP_details.Text = Matrix_Text3

        Set_Color_And_Relocate(4, 1, Labels_28_or_32, Col1)
        Set_Color_And_Relocate(4, 2, Labels_28_or_32, Col2)
        Set_Color_And_Relocate(4, 3, Labels_28_or_32, Col3)
        Set_Color_And_Relocate(4, 4, Labels_28_or_32, Col4)
        Form1.HS_Details.Text = Matrix_Text4
    End Sub

End Module
