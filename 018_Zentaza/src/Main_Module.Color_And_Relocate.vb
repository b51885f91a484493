' Optionally tints one of sixteen group boxes on the default Form1, picked by tray and row,
' together with its eight cells, and hands each cell to Relocate with a position index. Two nested
' Select Case blocks turn the tray and row numbers into one of sixteen hard-coded branches, and
' only that branch runs. No value is returned and nothing is stored between calls. The only shared
' state is the Form1 default instance and its controls. Covering every row therefore takes sixteen
' calls, one for each tray and row pair.
Partial Module Main_Module
#Region "Set_Color_And_Relocate"
    ''' <summary>
    ''' Tints one tray row and moves its eight cell labels for the card layout named in
    ''' Labels_28_or_32. TP picks the tray and Row picks the row, each from 1 to 4. Together they
    ''' name group box GB_TP_Row and cells CB_TP_Row_1 to CB_TP_Row_8. The layout string is passed
    ''' on to Relocate unchanged, so which values are accepted is decided there. Form1 is the Visual
    ''' Basic default form instance, so a Form1 created elsewhere with New is not touched. Default
    ''' instances are also kept per thread, so this must be called on the UI thread to reach the
    ''' form on screen.
    ''' </summary>
    Public Sub Set_Color_And_Relocate(TP As Integer, Row As Integer, Labels_28_or_32 As String, Col As Color)
        ' There is no Case Else at either level. A TP or Row outside 1 to 4 does nothing and
        ' raises no error: no colour, no relocation.
        Select Case TP
            ' Tray 1 is the only tray that mixes step orders: rows 1 and 3 relocate before
            ' colouring, and rows 2 and 4 colour first. If Relocate raises an exception partway
            ' through, rows 1 and 3 keep their old colours, while rows 2 and 4 already show the
            ' new one.
            Case 1
                ' Every row branch below follows the same pattern. Adding a row or tray means
                ' copying a whole branch and keeping all eight cells and the group box in step.
                Select Case Row
                    ' TP 1 with Row 1 touches only group box GB_1_1 and cells CB_1_1_1 to
                    ' CB_1_1_8. No other row of the form is read or changed.
                    Case 1
                        ' The index runs backwards from the cell number: cell n gets 8 minus n.
                        ' For example, cell 1 gets 7, cell 5 gets 3 and cell 8 gets 0. Every
                        ' branch uses this same mapping, so a change to it must be made in all
                        ' sixteen rows.
                        Relocate(Form1.CB_1_1_1, Labels_28_or_32, 7)
                        ' Cell number plus index is always 8 in this mapping: cell 2 plus index 6,
                        ' cell 3 plus index 5 and so on, in every row and tray.
                        Relocate(Form1.CB_1_1_2, Labels_28_or_32, 6)
                        Relocate(Form1.CB_1_1_3, Labels_28_or_32, 5)
                        Relocate(Form1.CB_1_1_4, Labels_28_or_32, 4)
                        Relocate(Form1.CB_1_1_5, Labels_28_or_32, 3)
                        Relocate(Form1.CB_1_1_6, Labels_28_or_32, 2)
                        Relocate(Form1.CB_1_1_7, Labels_28_or_32, 1)
                        ' All eight relocations finish before any BackColor changes in this row,
                        ' so Relocate sees the row's colours as they were before this call.
                        Relocate(Form1.CB_1_1_8, Labels_28_or_32, 0)
                        ' Col is a Color structure, so Nothing here means Color.Empty. Passing
                        ' Nothing or Color.Empty only relocates and keeps the current colours.
                        ' Color equality compares more than the ARGB value, so a transparent or
                        ' zero-ARGB colour is not Empty and is still applied.
                        If Col <> Nothing Then
                            ' Each cell is coloured explicitly as well as the group box. A child
                            ' control only inherits its parent's BackColor while it has none of
                            ' its own, and after the first call each cell has its own.
                            Form1.GB_1_1.BackColor = Col
                            ' The group box is tinted before its cells. All nine controls receive
                            ' the same Col, so this order makes no difference to the colours left
                            ' when the Sub returns.
                            Form1.CB_1_1_1.BackColor = Col
                            Form1.CB_1_1_2.BackColor = Col
                            Form1.CB_1_1_3.BackColor = Col
                            Form1.CB_1_1_4.BackColor = Col
                            Form1.CB_1_1_5.BackColor = Col
                            Form1.CB_1_1_6.BackColor = Col
                            Form1.CB_1_1_7.BackColor = Col
                            ' Once this row has been tinted, a later call with Color.Empty leaves
                            ' these nine colours as they are rather than resetting them, because
                            ' the whole block is skipped.
                            Form1.CB_1_1_8.BackColor = Col
                        End If
                    ' TP 1 with Row 2 targets GB_1_2 and cells CB_1_2_1 to CB_1_2_8.
                    Case 2
                        ' In this row the colour is set before relocating, while tray 1 rows 1 and
                        ' 3 relocate first. Relocate must therefore work the same whichever
                        ' BackColor the cell has at that moment.
                        If Col <> Nothing Then
                            Form1.GB_1_2.BackColor = Col
                            Form1.CB_1_2_1.BackColor = Col
                            Form1.CB_1_2_2.BackColor = Col
                            Form1.CB_1_2_3.BackColor = Col
                            Form1.CB_1_2_4.BackColor = Col
                            Form1.CB_1_2_5.BackColor = Col
                            ' Visual Basic names are not case sensitive, so Cb_1_2_6 is the same
                            ' control as CB_1_2_6. Renaming it on the form only needs the letters
                            ' to match.
                            Form1.Cb_1_2_6.BackColor = Col
                            Form1.CB_1_2_7.BackColor = Col
                            Form1.CB_1_2_8.BackColor = Col
                        End If
                        ' The relocation steps run only after all nine BackColor assignments. With
                        ' a non-empty Col, every cell of the row is therefore already tinted when
                        ' Relocate sees it.
                        Relocate(Form1.CB_1_2_1, Labels_28_or_32, 7)
                        Relocate(Form1.CB_1_2_2, Labels_28_or_32, 6)
                        Relocate(Form1.CB_1_2_3, Labels_28_or_32, 5)
                        Relocate(Form1.CB_1_2_4, Labels_28_or_32, 4)
                        Relocate(Form1.CB_1_2_5, Labels_28_or_32, 3)
                        ' Same control as in the colour block above; the lower-case prefix makes
                        ' no difference to name lookup.
                        Relocate(Form1.Cb_1_2_6, Labels_28_or_32, 2)
                        Relocate(Form1.CB_1_2_7, Labels_28_or_32, 1)
                        ' Index 0 for cell 8 ends this row. Control then leaves both Select Case
                        ' blocks and the Sub returns without touching any other row.
                        Relocate(Form1.CB_1_2_8, Labels_28_or_32, 0)
                    ' TP 1 with Row 3 repeats the relocate-then-colour order of row 1, using
                    ' GB_1_3 and cells CB_1_3_1 to CB_1_3_8.
                    Case 3
                        Relocate(Form1.CB_1_3_1, Labels_28_or_32, 7)
                        Relocate(Form1.CB_1_3_2, Labels_28_or_32, 6)
                        Relocate(Form1.CB_1_3_3, Labels_28_or_32, 5)
                        ' Cb_1_3_4 is the same control as CB_1_3_4, because name lookup ignores
                        ' case.
                        Relocate(Form1.Cb_1_3_4, Labels_28_or_32, 4)
                        Relocate(Form1.CB_1_3_5, Labels_28_or_32, 3)
                        Relocate(Form1.CB_1_3_6, Labels_28_or_32, 2)
                        Relocate(Form1.CB_1_3_7, Labels_28_or_32, 1)
                        Relocate(Form1.CB_1_3_8, Labels_28_or_32, 0)
                        ' This test is reached only if all eight Relocate calls above return
                        ' without an exception. A failure in any of them leaves the row's colours
                        ' unchanged.
                        If Col <> Nothing Then
                            Form1.GB_1_3.BackColor = Col
                            Form1.CB_1_3_1.BackColor = Col
                            Form1.CB_1_3_2.BackColor = Col
                            Form1.CB_1_3_3.BackColor = Col
                            Form1.Cb_1_3_4.BackColor = Col
                            Form1.CB_1_3_5.BackColor = Col
                            Form1.CB_1_3_6.BackColor = Col
                            Form1.CB_1_3_7.BackColor = Col
                            Form1.CB_1_3_8.BackColor = Col
                        End If
                    ' TP 1 with Row 4 colours first, like row 2. In tray 1 the odd rows therefore
                    ' relocate first and the even rows colour first.
                    Case 4
                        If Col <> Nothing Then
                            Form1.GB_1_4.BackColor = Col
                            Form1.CB_1_4_1.BackColor = Col
                            Form1.CB_1_4_2.BackColor = Col
                            Form1.CB_1_4_3.BackColor = Col
                            Form1.CB_1_4_4.BackColor = Col
                            Form1.CB_1_4_5.BackColor = Col
                            Form1.CB_1_4_6.BackColor = Col
                            Form1.CB_1_4_7.BackColor = Col
                            Form1.CB_1_4_8.BackColor = Col
                        End If
                        ' For example, a call with TP 1, Row 4 and Color.Red turns GB_1_4 and its
                        ' eight cells red above. Then CB_1_4_1 is relocated with index 7, CB_1_4_2
                        ' with 6, and so on down to CB_1_4_8 with 0.
                        Relocate(Form1.CB_1_4_1, Labels_28_or_32, 7)
                        Relocate(Form1.CB_1_4_2, Labels_28_or_32, 6)
                        Relocate(Form1.CB_1_4_3, Labels_28_or_32, 5)
                        Relocate(Form1.CB_1_4_4, Labels_28_or_32, 4)
                        Relocate(Form1.CB_1_4_5, Labels_28_or_32, 3)
                        Relocate(Form1.CB_1_4_6, Labels_28_or_32, 2)
                        Relocate(Form1.CB_1_4_7, Labels_28_or_32, 1)
                        ' The index depends only on the cell number, never on tray or row, so
                        ' CB_1_4_8 and CB_4_4_8 both receive 0.
                        Relocate(Form1.CB_1_4_8, Labels_28_or_32, 0)
                End Select
            ' Trays 2 to 4 always colour first and then relocate, with the same reversed index
            ' mapping as tray 1.
            Case 2
                ' TP 2 chooses among GB_2_1 to GB_2_4. A Row of 0 or 5 matches no inner case here,
                ' as in every tray, and the call returns with nothing changed.
                Select Case Row
                    Case 1
                        ' A Col built as New Color() is the default structure value and equals
                        ' Nothing, so such a call skips this block and only relocates.
                        If Col <> Nothing Then
                            ' If a control here does not support transparent back colours, Windows
                            ' Forms raises an ArgumentException for a Col whose alpha is below
                            ' 255. The remaining assignments and relocations of this row then do
                            ' not run.
                            Form1.GB_2_1.BackColor = Col
                            Form1.CB_2_1_1.BackColor = Col
                            Form1.CB_2_1_2.BackColor = Col
                            Form1.CB_2_1_3.BackColor = Col
                            Form1.CB_2_1_4.BackColor = Col
                            Form1.CB_2_1_5.BackColor = Col
                            Form1.CB_2_1_6.BackColor = Col
                            Form1.CB_2_1_7.BackColor = Col
                            Form1.CB_2_1_8.BackColor = Col
                        End If
                        ' Each of the eight calls receives the same Labels_28_or_32, so within a
                        ' single call the cells of one row are never placed for different layouts.
                        Relocate(Form1.CB_2_1_1, Labels_28_or_32, 7)
                        Relocate(Form1.CB_2_1_2, Labels_28_or_32, 6)
                        Relocate(Form1.CB_2_1_3, Labels_28_or_32, 5)
                        Relocate(Form1.CB_2_1_4, Labels_28_or_32, 4)
                        Relocate(Form1.CB_2_1_5, Labels_28_or_32, 3)
                        Relocate(Form1.CB_2_1_6, Labels_28_or_32, 2)
                        Relocate(Form1.CB_2_1_7, Labels_28_or_32, 1)
                        ' After cell 8 this row is done. Updating another tray 2 row needs a
                        ' separate call.
                        Relocate(Form1.CB_2_1_8, Labels_28_or_32, 0)
                    ' TP 2 with Row 2 targets GB_2_2 and cells CB_2_2_1 to CB_2_2_8.
                    Case 2
                        If Col <> Nothing Then
                            Form1.GB_2_2.BackColor = Col
                            Form1.CB_2_2_1.BackColor = Col
                            Form1.CB_2_2_2.BackColor = Col
                            Form1.CB_2_2_3.BackColor = Col
                            Form1.CB_2_2_4.BackColor = Col
                            Form1.CB_2_2_5.BackColor = Col
                            Form1.CB_2_2_6.BackColor = Col
                            Form1.CB_2_2_7.BackColor = Col
                            Form1.CB_2_2_8.BackColor = Col
                        End If
                        ' Nothing here records which layout was used. Rows in different trays can
                        ' be given different layouts by separate calls, and only the controls
                        ' themselves reflect the last one applied.
                        Relocate(Form1.CB_2_2_1, Labels_28_or_32, 7)
                        Relocate(Form1.CB_2_2_2, Labels_28_or_32, 6)
                        Relocate(Form1.CB_2_2_3, Labels_28_or_32, 5)
                        Relocate(Form1.CB_2_2_4, Labels_28_or_32, 4)
                        Relocate(Form1.CB_2_2_5, Labels_28_or_32, 3)
                        Relocate(Form1.CB_2_2_6, Labels_28_or_32, 2)
                        Relocate(Form1.CB_2_2_7, Labels_28_or_32, 1)
                        Relocate(Form1.CB_2_2_8, Labels_28_or_32, 0)
                    ' TP 2 with Row 3 targets GB_2_3 and cells CB_2_3_1 to CB_2_3_8.
                    Case 3
                        If Col <> Nothing Then
                            Form1.GB_2_3.BackColor = Col
                            Form1.CB_2_3_1.BackColor = Col
                            Form1.CB_2_3_2.BackColor = Col
                            Form1.CB_2_3_3.BackColor = Col
                            Form1.CB_2_3_4.BackColor = Col
                            Form1.CB_2_3_5.BackColor = Col
                            Form1.CB_2_3_6.BackColor = Col
                            Form1.CB_2_3_7.BackColor = Col
                            Form1.CB_2_3_8.BackColor = Col
                        End If
                        ' CB_2_3_3 gets 5 here, exactly as CB_1_1_3 does in tray 1. Any difference
                        ' in final position between rows must come from the control itself or from
                        ' Relocate.
                        Relocate(Form1.CB_2_3_1, Labels_28_or_32, 7)
                        Relocate(Form1.CB_2_3_2, Labels_28_or_32, 6)
                        Relocate(Form1.CB_2_3_3, Labels_28_or_32, 5)
                        Relocate(Form1.CB_2_3_4, Labels_28_or_32, 4)
                        Relocate(Form1.CB_2_3_5, Labels_28_or_32, 3)
                        Relocate(Form1.CB_2_3_6, Labels_28_or_32, 2)
                        Relocate(Form1.CB_2_3_7, Labels_28_or_32, 1)
                        Relocate(Form1.CB_2_3_8, Labels_28_or_32, 0)
                    ' TP 2 with Row 4 targets GB_2_4 and cells CB_2_4_1 to CB_2_4_8, colouring
                    ' first.
                    Case 4
                        If Col <> Nothing Then
                            Form1.GB_2_4.BackColor = Col
                            Form1.CB_2_4_1.BackColor = Col
                            Form1.CB_2_4_2.BackColor = Col
                            Form1.CB_2_4_3.BackColor = Col
                            Form1.CB_2_4_4.BackColor = Col
                            Form1.CB_2_4_5.BackColor = Col
                            Form1.CB_2_4_6.BackColor = Col
                            Form1.CB_2_4_7.BackColor = Col
                            Form1.CB_2_4_8.BackColor = Col
                        End If
                        ' Calling again with the same arguments repeats all nine assignments and
                        ' all eight Relocate calls. This method keeps no flag to skip a row that
                        ' is already in place.
                        Relocate(Form1.CB_2_4_1, Labels_28_or_32, 7)
                        Relocate(Form1.CB_2_4_2, Labels_28_or_32, 6)
                        Relocate(Form1.CB_2_4_3, Labels_28_or_32, 5)
                        Relocate(Form1.CB_2_4_4, Labels_28_or_32, 4)
                        Relocate(Form1.CB_2_4_5, Labels_28_or_32, 3)
                        Relocate(Form1.CB_2_4_6, Labels_28_or_32, 2)
                        Relocate(Form1.CB_2_4_7, Labels_28_or_32, 1)
                        Relocate(Form1.CB_2_4_8, Labels_28_or_32, 0)
                End Select
            ' Tray 3 mirrors tray 2 branch for branch, with GB_3_1 to GB_3_4 and their cells.
            Case 3
                Select Case Row
                    Case 1
                        ' Every Form1 reference goes through the default-instance property. If no
                        ' default Form1 exists yet on this thread, the first reference here
                        ' creates one.
                        If Col <> Nothing Then
                            Form1.GB_3_1.BackColor = Col
                            Form1.CB_3_1_1.BackColor = Col
                            Form1.CB_3_1_2.BackColor = Col
                            Form1.CB_3_1_3.BackColor = Col
                            Form1.CB_3_1_4.BackColor = Col
                            Form1.CB_3_1_5.BackColor = Col
                            Form1.CB_3_1_6.BackColor = Col
                            Form1.CB_3_1_7.BackColor = Col
                            Form1.CB_3_1_8.BackColor = Col
                        End If
                        ' As everywhere, relocation walks the cells from 1 to 8, which passes the
                        ' indexes in falling order from 7 to 0.
                        Relocate(Form1.CB_3_1_1, Labels_28_or_32, 7)
                        Relocate(Form1.CB_3_1_2, Labels_28_or_32, 6)
                        Relocate(Form1.CB_3_1_3, Labels_28_or_32, 5)
                        Relocate(Form1.CB_3_1_4, Labels_28_or_32, 4)
                        Relocate(Form1.CB_3_1_5, Labels_28_or_32, 3)
                        Relocate(Form1.CB_3_1_6, Labels_28_or_32, 2)
                        Relocate(Form1.CB_3_1_7, Labels_28_or_32, 1)
                        Relocate(Form1.CB_3_1_8, Labels_28_or_32, 0)
                    ' TP 3 with Row 2 targets GB_3_2 and cells CB_3_2_1 to CB_3_2_8.
                    Case 2
                        If Col <> Nothing Then
                            Form1.GB_3_2.BackColor = Col
                            Form1.CB_3_2_1.BackColor = Col
                            Form1.CB_3_2_2.BackColor = Col
                            Form1.CB_3_2_3.BackColor = Col
                            Form1.CB_3_2_4.BackColor = Col
                            Form1.CB_3_2_5.BackColor = Col
                            Form1.CB_3_2_6.BackColor = Col
                            Form1.CB_3_2_7.BackColor = Col
                            Form1.CB_3_2_8.BackColor = Col
                        End If
                        Relocate(Form1.CB_3_2_1, Labels_28_or_32, 7)
                        Relocate(Form1.CB_3_2_2, Labels_28_or_32, 6)
                        Relocate(Form1.CB_3_2_3, Labels_28_or_32, 5)
                        Relocate(Form1.CB_3_2_4, Labels_28_or_32, 4)
                        Relocate(Form1.CB_3_2_5, Labels_28_or_32, 3)
                        Relocate(Form1.CB_3_2_6, Labels_28_or_32, 2)
                        Relocate(Form1.CB_3_2_7, Labels_28_or_32, 1)
                        Relocate(Form1.CB_3_2_8, Labels_28_or_32, 0)
                    ' For TP 3 with Row 3, the Empty test, the nine assignments and the eight
                    ' relocations match every other tray 3 row except for the digits in the names.
                    Case 3
                        If Col <> Nothing Then
                            Form1.GB_3_3.BackColor = Col
                            Form1.CB_3_3_1.BackColor = Col
                            Form1.CB_3_3_2.BackColor = Col
                            Form1.CB_3_3_3.BackColor = Col
                            Form1.CB_3_3_4.BackColor = Col
                            Form1.CB_3_3_5.BackColor = Col
                            Form1.CB_3_3_6.BackColor = Col
                            Form1.CB_3_3_7.BackColor = Col
                            Form1.CB_3_3_8.BackColor = Col
                        End If
                        Relocate(Form1.CB_3_3_1, Labels_28_or_32, 7)
                        Relocate(Form1.CB_3_3_2, Labels_28_or_32, 6)
                        Relocate(Form1.CB_3_3_3, Labels_28_or_32, 5)
                        Relocate(Form1.CB_3_3_4, Labels_28_or_32, 4)
                        Relocate(Form1.CB_3_3_5, Labels_28_or_32, 3)
                        Relocate(Form1.CB_3_3_6, Labels_28_or_32, 2)
                        Relocate(Form1.CB_3_3_7, Labels_28_or_32, 1)
                        Relocate(Form1.CB_3_3_8, Labels_28_or_32, 0)
                    ' TP 3 with Row 4 targets GB_3_4 and cells CB_3_4_1 to CB_3_4_8.
                    Case 4
                        If Col <> Nothing Then
                            Form1.GB_3_4.BackColor = Col
                            Form1.CB_3_4_1.BackColor = Col
                            Form1.CB_3_4_2.BackColor = Col
                            Form1.CB_3_4_3.BackColor = Col
                            Form1.CB_3_4_4.BackColor = Col
                            Form1.CB_3_4_5.BackColor = Col
                            Form1.CB_3_4_6.BackColor = Col
                            Form1.CB_3_4_7.BackColor = Col
                            Form1.CB_3_4_8.BackColor = Col
                        End If
                        ' For example, with TP 3, Row 4 and Color.Empty, no colour changes and
                        ' these eight calls run with indexes 7, 6, 5, 4, 3, 2, 1 and 0.
                        Relocate(Form1.CB_3_4_1, Labels_28_or_32, 7)
                        Relocate(Form1.CB_3_4_2, Labels_28_or_32, 6)
                        Relocate(Form1.CB_3_4_3, Labels_28_or_32, 5)
                        Relocate(Form1.CB_3_4_4, Labels_28_or_32, 4)
                        Relocate(Form1.CB_3_4_5, Labels_28_or_32, 3)
                        Relocate(Form1.CB_3_4_6, Labels_28_or_32, 2)
                        Relocate(Form1.CB_3_4_7, Labels_28_or_32, 1)
                        Relocate(Form1.CB_3_4_8, Labels_28_or_32, 0)
                End Select
            ' Tray 4 is the last case of the outer block. A TP of 0, of 5 or more, or a negative
            ' value matches nothing, and the call returns at once.
            Case 4
                Select Case Row
                    ' TP 4 with Row 1 targets GB_4_1 and cells CB_4_1_1 to CB_4_1_8.
                    Case 1
                        If Col <> Nothing Then
                            Form1.GB_4_1.BackColor = Col
                            Form1.CB_4_1_1.BackColor = Col
                            Form1.CB_4_1_2.BackColor = Col
                            Form1.CB_4_1_3.BackColor = Col
                            Form1.CB_4_1_4.BackColor = Col
                            Form1.CB_4_1_5.BackColor = Col
                            Form1.CB_4_1_6.BackColor = Col
                            Form1.CB_4_1_7.BackColor = Col
                            Form1.CB_4_1_8.BackColor = Col
                        End If
                        ' Each matched branch makes exactly eight Relocate calls and at most nine
                        ' BackColor assignments: one for the group box and one for each of the
                        ' eight cells.
                        Relocate(Form1.CB_4_1_1, Labels_28_or_32, 7)
                        Relocate(Form1.CB_4_1_2, Labels_28_or_32, 6)
                        Relocate(Form1.CB_4_1_3, Labels_28_or_32, 5)
                        Relocate(Form1.CB_4_1_4, Labels_28_or_32, 4)
                        Relocate(Form1.CB_4_1_5, Labels_28_or_32, 3)
                        Relocate(Form1.CB_4_1_6, Labels_28_or_32, 2)
                        Relocate(Form1.CB_4_1_7, Labels_28_or_32, 1)
                        Relocate(Form1.CB_4_1_8, Labels_28_or_32, 0)
                    ' TP 4 with Row 2 targets GB_4_2 and cells CB_4_2_1 to CB_4_2_8.
                    Case 2
                        If Col <> Nothing Then
                            Form1.GB_4_2.BackColor = Col
                            Form1.CB_4_2_1.BackColor = Col
                            Form1.CB_4_2_2.BackColor = Col
                            Form1.CB_4_2_3.BackColor = Col
                            Form1.CB_4_2_4.BackColor = Col
                            Form1.CB_4_2_5.BackColor = Col
                            Form1.CB_4_2_6.BackColor = Col
                            Form1.CB_4_2_7.BackColor = Col
                            Form1.CB_4_2_8.BackColor = Col
                        End If
                        Relocate(Form1.CB_4_2_1, Labels_28_or_32, 7)
                        Relocate(Form1.CB_4_2_2, Labels_28_or_32, 6)
                        Relocate(Form1.CB_4_2_3, Labels_28_or_32, 5)
                        Relocate(Form1.CB_4_2_4, Labels_28_or_32, 4)
                        Relocate(Form1.CB_4_2_5, Labels_28_or_32, 3)
                        Relocate(Form1.CB_4_2_6, Labels_28_or_32, 2)
                        Relocate(Form1.CB_4_2_7, Labels_28_or_32, 1)
                        Relocate(Form1.CB_4_2_8, Labels_28_or_32, 0)
                    ' TP 4 with Row 3 targets GB_4_3 and cells CB_4_3_1 to CB_4_3_8.
                    Case 3
                        If Col <> Nothing Then
                            Form1.GB_4_3.BackColor = Col
                            Form1.CB_4_3_1.BackColor = Col
                            Form1.CB_4_3_2.BackColor = Col
                            Form1.CB_4_3_3.BackColor = Col
                            Form1.CB_4_3_4.BackColor = Col
                            Form1.CB_4_3_5.BackColor = Col
                            Form1.CB_4_3_6.BackColor = Col
                            Form1.CB_4_3_7.BackColor = Col
                            Form1.CB_4_3_8.BackColor = Col
                        End If
                        Relocate(Form1.CB_4_3_1, Labels_28_or_32, 7)
                        Relocate(Form1.CB_4_3_2, Labels_28_or_32, 6)
                        Relocate(Form1.CB_4_3_3, Labels_28_or_32, 5)
                        Relocate(Form1.CB_4_3_4, Labels_28_or_32, 4)
                        Relocate(Form1.CB_4_3_5, Labels_28_or_32, 3)
                        Relocate(Form1.CB_4_3_6, Labels_28_or_32, 2)
                        Relocate(Form1.CB_4_3_7, Labels_28_or_32, 1)
                        Relocate(Form1.CB_4_3_8, Labels_28_or_32, 0)
                    ' TP 4 with Row 4 is the last of the sixteen branches, for GB_4_4 and cells
                    ' CB_4_4_1 to CB_4_4_8.
                    Case 4
                        If Col <> Nothing Then
                            Form1.GB_4_4.BackColor = Col
                            Form1.CB_4_4_1.BackColor = Col
                            Form1.CB_4_4_2.BackColor = Col
                            Form1.CB_4_4_3.BackColor = Col
                            Form1.CB_4_4_4.BackColor = Col
                            Form1.CB_4_4_5.BackColor = Col
                            Form1.CB_4_4_6.BackColor = Col
                            Form1.CB_4_4_7.BackColor = Col
                            Form1.CB_4_4_8.BackColor = Col
                        End If
                        ' Updating every row takes sixteen calls with TP and Row each running from
                        ' 1 to 4, and this branch serves the pair TP 4 and Row 4.
                        Relocate(Form1.CB_4_4_1, Labels_28_or_32, 7)
                        Relocate(Form1.CB_4_4_2, Labels_28_or_32, 6)
                        Relocate(Form1.CB_4_4_3, Labels_28_or_32, 5)
                        Relocate(Form1.CB_4_4_4, Labels_28_or_32, 4)
                        Relocate(Form1.CB_4_4_5, Labels_28_or_32, 3)
                        Relocate(Form1.CB_4_4_6, Labels_28_or_32, 2)
                        Relocate(Form1.CB_4_4_7, Labels_28_or_32, 1)
                        ' This last relocation ends the method. It passes nothing back, so a
                        ' caller learns of an out-of-range TP or Row only by seeing no change on
                        ' the form.
                        Relocate(Form1.CB_4_4_8, Labels_28_or_32, 0)
                End Select
        End Select
    End Sub
#End Region
End Module
