' Draws one item of a customizable print template onto a Graphics surface, for either a blister
' cell or a header. Process_Customized_Info first picks a font from the template record, then
' walks a chain of tests on the record's INFO code and the Section argument. The first test that
' matches decides what is drawn: logos and stored images, photos, QR and Aztec codes, or text
' built from patient, prescriber, pharmacy, facility and medication data. It overwrites the
' form-level fields printfont and ltp on every call, and namefont in one branch, so no value left
' there by an earlier call survives. The Boolean result tells the caller whether anything was
' printed.
Partial Public Class CS_Maker
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles one template record CPS. Branch order matters: because the chain uses ElseIf, an
    ''' INFO code that appears in several branches is handled by the earliest one whose Section test
    ''' passes. A code or section matching no branch draws nothing and returns False. Cell items are
    ''' placed at Ypos + CPS.LOC_Y in most branches; a few use CPS.LOC_Y alone, which ignores Ypos.
    ''' </summary>
    Public Function Process_Customized_Info(G As System.Drawing.Graphics, CPS As Custom_Print_Struc, alignment As StringFormat, TP As Integer, Column As Integer, Ypos As Integer, Section As String) As Boolean
        Dim returnValue As Boolean = False
        'processes customized template and adds customized stuff
        'printing information and returns false if nothing printed

        'SET FONT TO USE

        If CPS.FONTNAME.Trim.Length > 0 And CPS.FONTSIZE > 0 Then
            Try
                printfont = Set_New_Font(CPS.FONTNAME, CPS.FONTSIZE, CPS.FONTSTYLE, GraphicsUnit.World, 0, False)
            Catch ex As Exception
                printfont = ArialNarrow8Reg.Clone
            End Try
        Else
            printfont = ArialNarrow8Reg.Clone
        End If

        'PRINT THE CELL LOGO
        If CPS.INFO = "LOGO" And Section = "CELL" Then
            If Config.Std.Cell_LogoType = "LOGO" Then
                ' "BOX" justification hands placement to Print_logo_Cell. Any other value lets
                ' Print_Image_Cust_Cell place the image using the template record itself.
                If CPS.JUSTIFY = "BOX" Then
                    Print_logo_Cell(Column, Ypos, G, PharmLogo)
                Else
                    Print_Image_Cust_Cell(CPS, Column, Ypos, G, PharmLogo)
                End If
                returnValue = True
            End If

        ElseIf CPS.INFO = "LOGO" And Section = "HDR" Then
            ' The height is derived from the width so the logo keeps its aspect ratio. For
            ' example, a 200x100 logo gives a ratio of 2, so with MAX_WIDTH 80 it is drawn in an
            ' 80x40 box.
            Dim bmpRatio As Single = PharmLogo.Width / PharmLogo.Height
            ' For "RIGHT", LOC_X is treated as the right edge, so the box starts MAX_WIDTH to its
            ' left. For example, LOC_X 500 and MAX_WIDTH 80 give a left edge of 420.
            If CPS.JUSTIFY = "RIGHT" Then
                Print_Boxed_Image(G, PharmLogo, CPS.LOC_X - CPS.MAX_WIDTH, CPS.LOC_Y, CPS.MAX_WIDTH, CPS.MAX_WIDTH / bmpRatio)
            Else
                Print_Boxed_Image(G, PharmLogo, CPS.LOC_X, CPS.LOC_Y, CPS.MAX_WIDTH, CPS.MAX_WIDTH / bmpRatio)
            End If
            returnValue = True
        ElseIf CPS.INFO = "ZENTAZA_LOGO" And Section = "HDR" Then
            Dim bmpRatio As Single = App_Logo.Width / App_Logo.Height
            If CPS.JUSTIFY = "RIGHT" Then
                Print_Boxed_Image(G, App_Logo, CPS.LOC_X - CPS.MAX_WIDTH, CPS.LOC_Y, CPS.MAX_WIDTH, CPS.MAX_WIDTH / bmpRatio)
            Else
                Print_Boxed_Image(G, App_Logo, CPS.LOC_X, CPS.LOC_Y, CPS.MAX_WIDTH, CPS.MAX_WIDTH / bmpRatio)
            End If
            returnValue = True
        ElseIf CPS.INFO = "IMAGE" And Section = "CELL" Then
            Dim bmp As Image
            Try
                ' CPS.TEXT is the key passed to Get_DB_Image. Any exception falls back to the
                ' imagenotfound resource. The Tag records either the key or the NOT_FOUND marker,
                ' so the two outcomes can be told apart later.
                bmp = Common.Get_DB_Image(CPS.TEXT)
                bmp.Tag = CPS.TEXT
            Catch ex As Exception
                bmp = My.Resources.imagenotfound
                bmp.Tag = "NOT_FOUND" & Chr(34)
            End Try
            ' This branch returns True even when the fallback image was drawn, so a missing
            ' database image still counts as printed.
            If CPS.JUSTIFY = "BOX" Then
                Print_logo_Cell(TP, Ypos, G, bmp)
            Else
                Print_Image_Cust_Cell(CPS, Column, Ypos, G, bmp)
            End If
            returnValue = True
        ElseIf CPS.INFO = "IMAGE" And Section = "HDR" Then
            Dim bmp As Image
            Try
                bmp = Common.Get_DB_Image(CPS.TEXT)
                bmp.Tag = CPS.TEXT
            Catch ex As Exception
                bmp = My.Resources.imagenotfound
                bmp.Tag = "NOT_FOUND" & Chr(34)
            End Try
            ' The ratio is taken from whichever image was loaded, so the not-found image is also
            ' scaled to MAX_WIDTH with its own proportions.
            Dim bmpRatio As Single = bmp.Width / bmp.Height
            If CPS.JUSTIFY = "RIGHT" Then
                Print_Boxed_Image(G, bmp, CPS.LOC_X - CPS.MAX_WIDTH, CPS.LOC_Y, CPS.MAX_WIDTH, CPS.MAX_WIDTH / bmpRatio)
            Else
                Print_Boxed_Image(G, bmp, CPS.LOC_X, CPS.LOC_Y, CPS.MAX_WIDTH, CPS.MAX_WIDTH / bmpRatio)
            End If
            returnValue = True

            'PRINT A PHOTO ID
        ElseIf CPS.INFO = "PHOTOID" And Section = "HDR" Then
            Dim bmpImage As Image = Nothing
            ' The photo is looked up only when header photos are enabled. It is looked up by
            ' FileID, name and a yyyy-MM-dd birth date. If Find_Photo gives Nothing, nothing is
            ' drawn and the result stays False.
            If Config.Std.Photo_Hdr Then

                bmpImage = Find_Photo(FileID, F_Line.LastName, F_Line.FirstName, Format(F_Line.BirthDate, "yyyy-MM-dd"), -1)
                If bmpImage IsNot Nothing Then
                    ' The scale factor maps the photo width onto MAX_WIDTH, and the height is
                    ' scaled by the same factor. For example, a 300x400 photo with MAX_WIDTH 60
                    ' gives a scale of 5 and a 60x80 box. There is no RIGHT handling here: LOC_X
                    ' is always the left edge.
                    Dim bmpScale As Single = bmpImage.Width / CPS.MAX_WIDTH
                    Print_Boxed_Image(G, bmpImage, CPS.LOC_X, CPS.LOC_Y, bmpImage.Width / bmpScale, bmpImage.Height / bmpScale)
                    returnValue = True
                End If
            End If
        ElseIf CPS.INFO = "PHOTOID" And Section = "CELL" Then
            Dim bmpImage As Image = Nothing
            ' This is the cell counterpart of the header photo branch. It is gated by the cell
            ' photo setting, and it returns True only when a photo was found.
            If Config.Std.Photo_Cell Then

                bmpImage = Find_Photo(FileID, F_Line.LastName, F_Line.FirstName, Format(F_Line.BirthDate, "yyyy-MM-dd"), -1)
                If bmpImage IsNot Nothing Then
                    If CPS.JUSTIFY = "BOX" Then
                        Print_logo_Cell(TP, Ypos, G, bmpImage)
                    Else
                        Print_Image_Cust_Cell(CPS, Column, Ypos, G, bmpImage)
                    End If
                    returnValue = True
                End If
            End If

        ElseIf CPS.INFO = "RXNOS_2D" And Section = "CELL" Then
            ' The kind string passed to GenerateQRCode selects the code's content. In the cell
            ' variants the square is right-aligned, with its left edge at LOC_X - MAX_WIDTH, and
            ' the image is not disposed afterwards.
            Dim bmpImage As Image = GenerateQRCode("RXNOS_2D", CPS.MAX_WIDTH, True)
            Print_Boxed_Image(G, bmpImage, CPS.LOC_X - CPS.MAX_WIDTH, CPS.LOC_Y, CPS.MAX_WIDTH, CPS.MAX_WIDTH)
            returnValue = True
        ElseIf CPS.INFO = "EMAR_2D" And Section = "CELL" Then
            Dim bmpImage As Image = GenerateQRCode("EMAR_2D", CPS.MAX_WIDTH, True)
            Print_Boxed_Image(G, bmpImage, CPS.LOC_X - CPS.MAX_WIDTH, CPS.LOC_Y, CPS.MAX_WIDTH, CPS.MAX_WIDTH)
            returnValue = True
        ElseIf CPS.INFO = "GENOA_2D" And Section = "HDR" Then
            ' The Aztec code is generated from fixed literal text rather than from record data. It
            ' is drawn as a MAX_WIDTH square at LOC_X, then disposed.
            Dim bmpImage As Image = GenerateAztecCode("TEST GENOA", CPS.MAX_WIDTH, True)
            Print_Boxed_Image(G, bmpImage, CPS.LOC_X, CPS.LOC_Y, CPS.MAX_WIDTH, CPS.MAX_WIDTH)
            bmpImage.Dispose()
            returnValue = True
        ElseIf CPS.INFO = "RXNOS_2D" And Section = "HDR" Then
            Dim bmpImage As Image = GenerateQRCode("RXNOS_2D", CPS.MAX_WIDTH, True)
            Print_Boxed_Image(G, bmpImage, CPS.LOC_X, CPS.LOC_Y, CPS.MAX_WIDTH, CPS.MAX_WIDTH)
            bmpImage.Dispose()
            returnValue = True
        ElseIf CPS.INFO = "PACK_2D" Then
            Dim bmpImage As Image = GenerateQRCode("PACK_2D", CPS.MAX_WIDTH, True)
            Print_Boxed_Image(G, bmpImage, CPS.LOC_X, CPS.LOC_Y, CPS.MAX_WIDTH, CPS.MAX_WIDTH)
            bmpImage.Dispose()
            returnValue = True
        ElseIf CPS.INFO = "CELL_NO" And Section = "CELL" Then
            Dim response As String = "0"
            ' Evaluated as an exclusive Or. On any tab other than index 4, the left side is True
            ' and the right side is False, so "1" is printed. On tab 4, the left side is False, so
            ' "1" is printed only when PRN_Numbers is set. Otherwise the result stays False.
            If ((TabControl1.SelectedIndex <> 4) <> (TabControl1.SelectedIndex = 4 And Config.Std.PRN_Numbers)) Then
                response = "1"
            End If
            If response <> "0" Then
                ' The position is absolute CPS.LOC_Y without Ypos, unlike most cell text branches.
                Print_Information(G, response, printfont, CPS.LOC_X, CPS.LOC_Y, alignment, CPS.FORMAT, "EN")
                returnValue = True
            End If

            'PRINT THE eMAR 2D CODE
        ElseIf CPS.INFO = "EMAR_2D" And CPS.SECTION = "TOPHDR" Then
            ' The code is printed only when the facility's eMAR setting is "D" and the
            ' application's major version is at least 10. Otherwise nothing is drawn and the
            ' result is False.
            If Facility_Info.Facility_eMAR_Cie = "D" And My.Application.Info.Version.Major >= 10 Then
                Dim bmpImage As Image = GenerateQRCode("EMAR_2D", CPS.MAX_WIDTH, True)
                Print_Boxed_Image(G, bmpImage, CPS.LOC_X - CPS.MAX_WIDTH, CPS.LOC_Y, CPS.MAX_WIDTH, CPS.MAX_WIDTH)
                bmpImage.Dispose()
                returnValue = True
            End If

            'PRINT THE PHARMACY NAME
        ElseIf CPS.INFO = "PHARMNAME" And Section = "CELL" Then
            ' The pharmacy name is printed in a cell only when the cell logo type is "TEXT". This
            ' is the counterpart of the CELL LOGO branch.
            If Config.Std.Cell_LogoType = "TEXT" Then
                ltp = pharmName
                ltp = Reformat_According_to_Caps(ltp, Config.Std.Blister_Caps)
                ' MeasureString returns a float width, and assigning it to an Integer rounds it to
                ' whole units before the comparison with MAX_WIDTH.
                Dim stringLen As Integer = G.MeasureString(ltp, printfont).Width
                ' The name is shortened one character at a time until it fits, then "..." is
                ' appended. For example, with MAX_WIDTH 100 and a measured width of 130,
                ' characters are dropped until the measure is 100 or less.
                If stringLen > CPS.MAX_WIDTH Then
                    Do
                        ltp = ltp.Substring(0, Len(ltp) - 1)
                        stringLen = G.MeasureString(ltp, printfont).Width
                    Loop While stringLen > CPS.MAX_WIDTH
                    ltp = ltp & "..."
                End If

                ' The callee gets a clone of the StringFormat, so any changes it makes do not
                ' reach the caller's alignment object.
                Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment.Clone, CPS.FORMAT, "EN")

                returnValue = True
            End If
        ElseIf CPS.INFO = "PHARMNAME" And Section = "HDR" Then
            ' Unlike the cell form, the header form applies the header capitalisation setting and
            ' does no width truncation.
            ltp = pharmName
            ltp = Reformat_According_to_Caps(ltp, Config.Std.Top_Hdr_Caps)
            Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment.Clone, CPS.FORMAT, "EN")

            returnValue = True

        ElseIf CPS.INFO = "FILEID" Then
            ' When FileID is blank, a single space is printed instead, and the branch still
            ' returns True.
            If FileID.Trim.Length > 0 Then
                ltp = CPS.TEXT & FileID
            Else
                ltp = " "
            End If
            ltp = Reformat_According_to_Caps(ltp, Config.Std.Blister_Caps)
            Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment.Clone, CPS.FORMAT, "EN")
            returnValue = True
        ElseIf CPS.INFO = "PATIENTNAME" Then
            ' The default form is "Last, First", built from the trimmed names.
            ltp = F_Line.LastName.Trim & ", " & F_Line.FirstName.Trim
            ' namefont gets its own copy of the chosen font. The name branches below draw with
            ' namefont rather than printfont.
            namefont = printfont.Clone
            ' With the "Optimize Font Size" format, the text is only recased and Format_Name is
            ' skipped. Any other format goes through Format_Name, which is given the width limit
            ' and the separate last and first names.
            If CPS.FORMAT.Trim <> "Optimize Font Size" Then
                ltp = Format_Name(G, ltp, CPS.FORMAT, CPS.MAX_WIDTH, F_Line.LastName.Trim, F_Line.FirstName.Trim)
            Else
                ltp = Reformat_According_to_Caps(ltp, Config.Std.Top_Hdr_Caps)
            End If
            ' In the name branches, the seventh argument is Nothing and CPS.FORMAT moves to the
            ' last position. The other branches pass CPS.FORMAT and then "EN".
            Print_Information(G, ltp, namefont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment, Nothing, CPS.FORMAT)
            returnValue = True
        ElseIf CPS.INFO = "LNI_FN" Then
            ' This builds the last-name initial followed by the first name. For example, Doe and
            ' Ann give "D. Ann". An empty last name leaves the text as " Ann", with a leading
            ' space.
            Dim lastInitial As String = F_Line.LastName.Trim
            If lastInitial.Length > 0 Then
                lastInitial = lastInitial.Substring(0, 1) & "."
            End If
            ltp = lastInitial

            If F_Line.FirstName.Trim.Length > 0 Then
                ltp = ltp & " " & F_Line.FirstName.Trim
            End If
            ' A non-blank FORMAT sends the text through Format_Name with empty name parts. A blank
            ' FORMAT applies only the header capitalisation setting. The next four name branches
            ' follow the same rule.
            If CPS.FORMAT.Trim.Length > 0 Then
                ltp = Format_Name(G, ltp, CPS.FORMAT, CPS.MAX_WIDTH, "", "")
            Else
                ltp = Reformat_According_to_Caps(ltp, Config.Std.Top_Hdr_Caps)
            End If

            Print_Information(G, ltp, namefont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment, Nothing, CPS.FORMAT)
            returnValue = True
        ElseIf CPS.INFO = "LN_FNI" Then
            ' This builds the last name followed by the first initial. For example, Doe and Ann
            ' give "Doe A."; an empty first name leaves just "Doe".
            ltp = F_Line.LastName.Trim
            If F_Line.FirstName.Trim.Length > 0 Then
                ltp = ltp & " " & F_Line.FirstName.Trim.Substring(0, 1) & "."
            End If
            If CPS.FORMAT.Trim.Length > 0 Then
                ltp = Format_Name(G, ltp, CPS.FORMAT, CPS.MAX_WIDTH, "", "")
            Else
                ltp = Reformat_According_to_Caps(ltp, Config.Std.Top_Hdr_Caps)
            End If

            Print_Information(G, ltp, namefont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment, Nothing, CPS.FORMAT)
            returnValue = True
        ElseIf CPS.INFO = "FN_LNI" Then
            ' This builds the first name followed by the last initial. For example, Ann and Doe
            ' give "Ann D.".
            ltp = F_Line.FirstName.Trim
            If F_Line.LastName.Trim.Length > 0 Then
                ltp = ltp & " " & F_Line.LastName.Trim.Substring(0, 1) & "."
            End If
            If CPS.FORMAT.Trim.Length > 0 Then
                ltp = Format_Name(G, ltp, CPS.FORMAT, CPS.MAX_WIDTH, "", "")
            Else
                ltp = Reformat_According_to_Caps(ltp, Config.Std.Top_Hdr_Caps)
            End If

            Print_Information(G, ltp, namefont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment, Nothing, CPS.FORMAT)
            returnValue = True
        ElseIf CPS.INFO = "FNI_LN" Then
            ' This builds the first initial followed by the last name. For example, Ann and Doe
            ' give "A. Doe". An empty first name leaves only the last name, with no leading space.
            ltp = ""
            If F_Line.FirstName.Trim.Length > 0 Then
                ltp = ltp & F_Line.FirstName.Trim.Substring(0, 1) & ". "
            End If
            ltp = ltp & F_Line.LastName.Trim
            If CPS.FORMAT.Trim.Length > 0 Then
                ltp = Format_Name(G, ltp, CPS.FORMAT, CPS.MAX_WIDTH, "", "")
            Else
                ltp = Reformat_According_to_Caps(ltp, Config.Std.Top_Hdr_Caps)
            End If

            Print_Information(G, ltp, namefont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment, Nothing, CPS.FORMAT)
            returnValue = True
        ElseIf CPS.INFO = "FN_LN" Then
            ' This joins the first name and the last name with one space. If one part is empty, a
            ' leading or trailing space remains.
            ltp = F_Line.FirstName.Trim & " " & F_Line.LastName.Trim
            If CPS.FORMAT.Trim.Length > 0 Then
                ltp = Format_Name(G, ltp, CPS.FORMAT, CPS.MAX_WIDTH, "", "")
            Else
                ltp = Reformat_According_to_Caps(ltp, Config.Std.Top_Hdr_Caps)
            End If

            Print_Information(G, ltp, namefont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment, Nothing, CPS.FORMAT)
            returnValue = True
        ElseIf CPS.INFO = "LN_FN" Then
            ' This joins the last name and the first name with one space, with no comma, unlike
            ' the PATIENTNAME default.
            ltp = F_Line.LastName.Trim & " " & F_Line.FirstName.Trim
            If CPS.FORMAT.Trim.Length > 0 Then
                ltp = Format_Name(G, ltp, CPS.FORMAT, CPS.MAX_WIDTH, "", "")
            Else
                ltp = Reformat_According_to_Caps(ltp, Config.Std.Top_Hdr_Caps)
            End If

            Print_Information(G, ltp, namefont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment, Nothing, CPS.FORMAT)
            returnValue = True
        ElseIf CPS.INFO = "SERIAL" Then
            ' The serial number is printed only when the serial setting is on. It is passed the
            ' fixed format "{SERIAL NUMBER}" rather than the template's format.
            If Config.Std.Serial_No Then
                ltp = CPS.TEXT & Serial_No
                Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment.Clone, "{SERIAL NUMBER}", "EN")
                returnValue = True
            End If
        ElseIf CPS.INFO = "DATEDAY" Or CPS.INFO = "DATE" Or CPS.INFO = "DAY" Then

            ' CustDate is formatted with the template's format, and the label text from CPS.TEXT
            ' is prepended.
            ltp = CPS.TEXT & Format_NLS(CustDate, CPS.FORMAT, -1)
            Dim letterTop As Char
            ' Only the first character is upper-cased. The string is rebuilt only when it has at
            ' least two characters. For example, "mon 3" becomes "Mon 3".
            letterTop = UCase(ltp(0))
            If ltp.Length >= 2 Then
                ltp = letterTop & ltp.Substring(1, Len(ltp) - 1)
            End If
            ' Every period in the combined string is removed, including any in the CPS.TEXT
            ' prefix. For example, "Jan. 5" becomes "Jan 5".
            ltp = ltp.Replace(".", "") 'remove the . that comes with some short month formats

            ' Full recasing is applied only for the two "All ..." settings. Any other setting
            ' keeps the capitalised first letter from above.
            If Config.Std.Blister_Caps = "All LowerCase" Or Config.Std.Blister_Caps = "All UpperCase" Then
                ltp = Reformat_According_to_Caps(ltp, Config.Std.Blister_Caps)
            End If


            Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment.Clone, CPS.FORMAT, "EN")
            returnValue = True

        ElseIf CPS.INFO = "FILL_DATE" Then

            ' Fill_Date is formatted the same way as the other dates, but it is recased by the
            ' header setting and placed at absolute LOC_Y.
            ltp = CPS.TEXT & Format_NLS(Fill_Date, CPS.FORMAT, -1)
            ltp = Reformat_According_to_Caps(ltp, Config.Std.Top_Hdr_Caps)

            ltp = ltp.Replace(".", "") 'remove the . that comes with some short month formats


            Print_Information(G, ltp, printfont, CPS.LOC_X, CPS.LOC_Y, alignment, CPS.FORMAT, "EN")
            returnValue = True

            'ADD THE DATE TODAY information
        ElseIf CPS.INFO = "DATE_TODAY" Then

            ' Today's date is formatted with the template's format. It follows the same recasing,
            ' period removal and absolute placement as FILL_DATE.
            ltp = CPS.TEXT & Format_NLS(Today, CPS.FORMAT, -1)
            ltp = Reformat_According_to_Caps(ltp, Config.Std.Top_Hdr_Caps)

            ltp = ltp.Replace(".", "") 'remove the . that comes with some short month formats


            Print_Information(G, ltp, printfont, CPS.LOC_X, CPS.LOC_Y, alignment, CPS.FORMAT, "EN")
            returnValue = True


        ElseIf CPS.INFO = "TEXT" Then
            ' Literal template text is printed as is, apart from the blister capitalisation
            ' setting.
            ltp = CPS.TEXT
            ltp = Reformat_According_to_Caps(ltp, Config.Std.Blister_Caps)
            Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment.Clone, CPS.FORMAT, "EN")
            returnValue = True

            'PRINT THE MEDICATION QUANTITY
        ElseIf CPS.INFO = "MEDQTY" And Section = "CELL" Then
            If Config.Std.Total_Pill_Qty Then
                ' The quantity printed is the fixed digit "2" after the label. In the header form
                ' below it is "12", and MED_NB also uses "2". None of these values are read from
                ' medication data.
                ltp = CPS.TEXT & "2"
                ltp = Reformat_According_to_Caps(ltp, Config.Std.Blister_Caps)
                Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment.Clone, CPS.FORMAT, "EN")

                returnValue = True
            End If

        ElseIf CPS.INFO = "MEDQTY" And Section = "HDR" Then
            ltp = CPS.TEXT & "12"
            ltp = Reformat_According_to_Caps(ltp, Config.Std.Top_Hdr_Caps)
            Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment.Clone, CPS.FORMAT, "EN")

            returnValue = True

            'PRINT THE MEDICATION NUMBER OF INTAKES
        ElseIf CPS.INFO = "MED_NB" And Section = "HDR" Then
            ltp = CPS.TEXT & "2"
            ltp = Reformat_According_to_Caps(ltp, Config.Std.Blister_Caps)
            Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment.Clone, CPS.FORMAT, "EN")
            returnValue = True

            'PRINT THE INTAKE TIMES
        ElseIf CPS.INFO = "TP" And Section = "CELL" Then
            ' Slot 4 prefers its icon, but only when the icon type is "ICON" and that icon exists.
            ' Otherwise the As_Needed text is printed instead.
            If TP = 4 Then
                If Config.Std.Int_Time_Type = "ICON" And Intake_Time_Icons(TP) IsNot Nothing Then
                    If CPS.JUSTIFY = "BOX" Then
                        Print_logo_Cell(TP, Ypos, G, Intake_Time_Icons(TP))
                    Else
                        Print_Image_Cust_Cell(CPS, Column, Ypos, G, Intake_Time_Icons(TP))
                    End If
                Else
                    ltp = As_Needed(1, printfont)

                    Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment.Clone, CPS.FORMAT, "EN")
                End If
            Else
                ' For the other slots, the "ICON" setting draws the slot's icon and "TEXT" prints
                ' Temps_Prise(TP). With any other setting nothing is drawn, yet the branch still
                ' returns True.
                If Config.Std.Int_Time_Type = "ICON" Then
                    If CPS.JUSTIFY = "BOX" Then
                        Print_logo_Cell(TP, Ypos, G, Intake_Time_Icons(TP))
                    Else
                        Print_Image_Cust_Cell(CPS, Column, Ypos, G, Intake_Time_Icons(TP))
                    End If

                ElseIf Config.Std.Int_Time_Type = "TEXT" Then

                    ltp = Temps_Prise(TP)
                    ltp = Reformat_According_to_Caps(ltp, Config.Std.Blister_Caps)
                    Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment.Clone, CPS.FORMAT, "EN")
                End If
            End If

            returnValue = True


            'PRINT THE INTAKE TIMES
        ElseIf (CPS.INFO = "TP" Or CPS.INFO = "TP_TEXT") And Section = "HDR" Then


            ltp = CPS.TEXT

            ' When tab index 4 is selected, only the slot 4 text is appended. Otherwise slots 0 to
            ' 3 are joined with commas.
            If TabControl1.SelectedIndex = 4 Then
                ltp = ltp & Temps_Prise(4)
            Else
                For j As Integer = 0 To 3
                    ltp = ltp & Temps_Prise(j) & ","
                Next
                ' TrimEnd strips every trailing comma, not just the last one. For example,
                ' "A,B,,," becomes "A,B" when the last two slot texts are empty.
                ltp = ltp.TrimEnd(CChar(","))
            End If
            ltp = Reformat_According_to_Caps(ltp, Config.Std.Top_Hdr_Caps)
            Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment, CPS.FORMAT, "EN")
            returnValue = True

        ElseIf CPS.INFO = "TP_TEXT" And Section = "CELL" Then
            ' The TP 4 text comes from As_Needed and is not recased. The other slots use
            ' Temps_Prise, recased by the blister setting.
            If TP = 4 Then
                ltp = As_Needed(1, printfont)

                Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment.Clone, CPS.FORMAT, "EN")
            Else
                ltp = Temps_Prise(TP)
                ltp = Reformat_According_to_Caps(ltp, Config.Std.Blister_Caps)
                Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment.Clone, CPS.FORMAT, "EN")
            End If
            returnValue = True

        ElseIf CPS.INFO = "TP_ICON" And Section = "CELL" Then
            ' The icon is drawn without the null check used in the TP branch, so
            ' Intake_Time_Icons(TP) must exist for the slot.
            If CPS.JUSTIFY = "BOX" Then
                Print_logo_Cell(TP, Ypos, G, Intake_Time_Icons(TP))
            Else
                Print_Image_Cust_Cell(CPS, Column, Ypos, G, Intake_Time_Icons(TP))
            End If
            returnValue = True

        ElseIf CPS.INFO = "TP_ICON" And Section = "HDR" Then
            Dim al As New List(Of Integer)
            ' The slot list mirrors the header text branch: tab index 4 gives only slot 4, and any
            ' other tab gives slots 0 to 3.
            If TabControl1.SelectedIndex = 4 Then
                al.Add(4)
            Else
                For i As Integer = 0 To 3
                    al.Add(i)
                Next
            End If

            Dim XLoc As Integer = CPS.LOC_X

            For i As Integer = 0 To al.Count - 1

                ' Each icon keeps its own aspect ratio at width MAX_WIDTH, so icons of different
                ' shapes get different heights.
                Dim bmpRatio As Single = Intake_Time_Icons(al(i)).Width / Intake_Time_Icons(al(i)).Height
                If CPS.JUSTIFY = "RIGHT" Then
                    ' For RIGHT, XLoc steps left by MAX_WIDTH - 5. Otherwise it steps right by
                    ' MAX_WIDTH + 5. For example, with LOC_X 200 and MAX_WIDTH 30, the RIGHT left
                    ' edges are 170, 145, 120 and 95, while the other mode gives 200, 235, 270 and
                    ' 305.
                    Print_Boxed_Image(G, Intake_Time_Icons(al(i)), XLoc - CPS.MAX_WIDTH, CPS.LOC_Y, CPS.MAX_WIDTH, CPS.MAX_WIDTH / bmpRatio)
                    XLoc = XLoc - (CPS.MAX_WIDTH - 5)
                Else
                    Print_Boxed_Image(G, Intake_Time_Icons(al(i)), XLoc, CPS.LOC_Y, CPS.MAX_WIDTH, CPS.MAX_WIDTH / bmpRatio)
                    XLoc = XLoc + (CPS.MAX_WIDTH + 5)
                End If
            Next
            returnValue = True

        ElseIf CPS.INFO = "EXPIRY" Then

            ' Return_Expiry is called with CustDate, "STD" and the section. When it returns the
            ' date literal compared below, nothing is printed and the result stays False.
            Dim expiryDate As Date = Return_Expiry(CustDate, "STD", Section)
            If expiryDate <> #12/31/2099# Then
                ' A non-blank template label takes priority over the Use_By text as the prefix.
                If CPS.TEXT.Trim.Length > 0 Then
                    ltp = CPS.TEXT
                Else
                    ltp = Use_By
                End If
                ltp = ltp & Format_NLS(expiryDate, CPS.FORMAT, -1)
                ' Recasing depends on the section. Sections other than CELL and HDR keep the text
                ' as formatted.
                If Section = "CELL" Then
                    ltp = Reformat_According_to_Caps(ltp, Config.Std.Blister_Caps)
                ElseIf Section = "HDR" Then
                    ltp = Reformat_According_to_Caps(ltp, Config.Std.Top_Hdr_Caps)
                End If

                Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment.Clone, CPS.FORMAT, "EN")
                returnValue = True
            End If

            'PRINT DEA number
        ElseIf CPS.INFO = "DEA#" Then
            ' The DEA value is always read from the first pharmacy entry, index 0.
            ltp = CPS.TEXT & Config.Common.Pharm_Info(0).Pharm_DEA
            ltp = Reformat_According_to_Caps(ltp, Config.Std.Blister_Caps)
            Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment.Clone, CPS.FORMAT, "EN")
            returnValue = True

        ElseIf CPS.INFO = "PATIENT_DOCTOR" Then

            ' The prescriber is looked up by the doctor ID and name on F_Line. The configured view
            ' format shapes the full name; the address branches below pass 0 instead.
            ltp = CPS.TEXT & Cmn_Nonsql.Get_Presc_Data(F_Line.Patient_Dr_ID, F_Line.Patient_Doctor, Config.Common.Prescribers, Config.Common.Presc_View_Format).Prescriber_FullName
            ltp = Reformat_According_to_Caps(ltp, Config.Std.Blister_Caps)
            Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment.Clone, CPS.FORMAT, "EN")
            returnValue = True

        ElseIf CPS.INFO = "DR_ADR1" Then
            ltp = CPS.TEXT & Cmn_Nonsql.Get_Presc_Data(F_Line.Patient_Dr_ID, F_Line.Patient_Doctor, Config.Common.Prescribers, 0).Prescriber_Adr1
            ltp = Reformat_According_to_Caps(ltp, Config.Std.Blister_Caps)
            Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment.Clone, CPS.FORMAT, "EN")
            returnValue = True
        ElseIf CPS.INFO = "DR_ADR2" Then
            ltp = CPS.TEXT & Cmn_Nonsql.Get_Presc_Data(F_Line.Patient_Dr_ID, F_Line.Patient_Doctor, Config.Common.Prescribers, 0).Prescriber_Adr2
            ltp = Reformat_According_to_Caps(ltp, Config.Std.Blister_Caps)
            Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment.Clone, CPS.FORMAT, "EN")
            returnValue = True
        ElseIf CPS.INFO = "DR_CITY" Then
            ltp = CPS.TEXT & Cmn_Nonsql.Get_Presc_Data(F_Line.Patient_Dr_ID, F_Line.Patient_Doctor, Config.Common.Prescribers, 0).Prescriber_City
            ltp = Reformat_According_to_Caps(ltp, Config.Std.Blister_Caps)
            Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment.Clone, CPS.FORMAT, "EN")
            returnValue = True
        ElseIf CPS.INFO = "DR_STATE" Then
            ltp = CPS.TEXT & Cmn_Nonsql.Get_Presc_Data(F_Line.Patient_Dr_ID, F_Line.Patient_Doctor, Config.Common.Prescribers, 0).Prescriber_State
            ltp = Reformat_According_to_Caps(ltp, Config.Std.Blister_Caps)
            Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment.Clone, CPS.FORMAT, "EN")
            returnValue = True
        ElseIf CPS.INFO = "DR_ZIP" Then
            ltp = CPS.TEXT & Cmn_Nonsql.Get_Presc_Data(F_Line.Patient_Dr_ID, F_Line.Patient_Doctor, Config.Common.Prescribers, 0).Prescriber_Zip
            ltp = Reformat_According_to_Caps(ltp, Config.Std.Blister_Caps)
            Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment.Clone, CPS.FORMAT, "EN")
            returnValue = True
        ElseIf CPS.INFO = "DR_PHONE" Then

            ltp = CPS.TEXT & Cmn_Nonsql.Get_Presc_Data(F_Line.Patient_Dr_ID, F_Line.Patient_Doctor, Config.Common.Prescribers, 0).Prescriber_Phone
            ltp = Reformat_According_to_Caps(ltp, Config.Std.Blister_Caps)
            Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment.Clone, CPS.FORMAT, "EN")
            returnValue = True

        ElseIf CPS.INFO = "PHARMADR1" Then
            ltp = pharmAdr1
            ltp = Reformat_According_to_Caps(ltp, Config.Std.Blister_Caps)
            Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment.Clone, CPS.FORMAT, "EN")
            returnValue = True
        ElseIf CPS.INFO = "PHARMADR2" Then
            ltp = pharmAdr2
            Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment.Clone, CPS.FORMAT, "EN")
            returnValue = True
        ElseIf CPS.INFO = "PHARMPHONE" Then
            ltp = CPS.TEXT & pharmPhone
            ltp = Reformat_According_to_Caps(ltp, Config.Std.Blister_Caps)
            Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment.Clone, CPS.FORMAT, "EN")
            returnValue = True
        ElseIf CPS.INFO = "PHARMFAX" Then
            ltp = CPS.TEXT & pharm_Fax
            ltp = Reformat_According_to_Caps(ltp, Config.Std.Blister_Caps)
            Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment.Clone, CPS.FORMAT, "EN")
            returnValue = True

            'PRINT ALL THE RELEVANT INFO ON 3 LINES IF NOT NEEDED SEPARATELY
        ElseIf CPS.INFO = "PHARMADR12" Then
            ltp = Trim(pharmAdr1) & ", " & Trim(pharmAdr2)
            ltp = Reformat_According_to_Caps(ltp, Config.Std.Blister_Caps)
            If Len(Trim(pharmAdr1) & Trim(pharmAdr2)) <> 0 Then
                Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment.Clone, CPS.FORMAT, "EN")

                returnValue = True
            End If

        ElseIf CPS.INFO = "PHARMADR3" Then
            ' City, state, zip and phone are combined on one line and printed unconditionally,
            ' even when all are blank. For example: "City, ST 12345, Phone".
            ltp = Trim(pharmCity) & ", " & Trim(pharmState) & " " & Trim(pharmZip) & ", " & Trim(pharmPhone)
            ltp = Reformat_According_to_Caps(ltp, Config.Std.Blister_Caps)
            Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment.Clone, CPS.FORMAT, "EN")
            returnValue = True

        ElseIf CPS.INFO = "PHARMCSZ" Then
            ' This is the same as PHARMADR3 without the phone number, and it is also printed
            ' unconditionally.
            ltp = Trim(pharmCity) & ", " & Trim(pharmState) & " " & Trim(pharmZip)
            ltp = Reformat_According_to_Caps(ltp, Config.Std.Blister_Caps)
            Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment.Clone, CPS.FORMAT, "EN")
            returnValue = True

        ElseIf CPS.INFO = "PHARMACIST" Then
            ' Only when the pharmacist option is on, this prints the first pharmacist of the first
            ' pharmacy entry.
            If Config.Std.Pack_Pharmacist Then
                ltp = CPS.TEXT & Trim(Config.Common.Pharm_Info(0).Pharmacist(0).Pharmacist)
                ltp = Reformat_According_to_Caps(ltp, Config.Std.Blister_Caps)
                Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment.Clone, CPS.FORMAT, "EN")
                returnValue = True
            End If

        ElseIf CPS.INFO = "OTHER" Then
            ' Nothing is printed and the result is False when the field is blank. The ALLERGIES
            ' and DIAGNOSIS branches below follow the same rule.
            If F_Line.Other.Trim.Length > 0 Then
                ltp = CPS.TEXT & Trim(F_Line.Other)
                ltp = Reformat_According_to_Caps(ltp, Config.Std.Blister_Caps)
                Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment.Clone, CPS.FORMAT, "EN")
                returnValue = True
            End If

        ElseIf CPS.INFO = "ALLERGIES" Then
            If F_Line.Allergies.Trim.Length > 0 Then
                ltp = CPS.TEXT & Trim(F_Line.Allergies)
                ltp = Reformat_According_to_Caps(ltp, Config.Std.Blister_Caps)
                Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment.Clone, CPS.FORMAT, "EN")
                returnValue = True
            End If

        ElseIf CPS.INFO = "DIAGNOSIS" Then
            If F_Line.Diagnosis.Trim.Length > 0 Then
                ltp = CPS.TEXT & Trim(F_Line.Diagnosis)
                ltp = Reformat_According_to_Caps(ltp, Config.Std.Blister_Caps)
                Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment.Clone, CPS.FORMAT, "EN")
                returnValue = True
            End If

            'ADD FACILITY NAME
        ElseIf CPS.INFO = "FACILNAME" Then
            ' A facility number below zero leaves the text empty and the result False. The empty
            ' text still goes through the measuring and printing below.
            If Facility_Info.Fac_No >= 0 Then
                ltp = CPS.TEXT & Facility_Info.Facility_name.Trim
                returnValue = True
            Else
                ltp = ""
            End If
            ltp = Reformat_According_to_Caps(ltp, Config.Std.Blister_Caps)
            Dim stringLen As Integer = G.MeasureString(ltp, printfont).Width
            ' This uses the same one-character-at-a-time truncation as the cell pharmacy name,
            ' ending with "...".
            If stringLen > CPS.MAX_WIDTH Then
                Do
                    ltp = ltp.Substring(0, Len(ltp) - 1)
                    stringLen = G.MeasureString(ltp, printfont).Width
                Loop While stringLen > CPS.MAX_WIDTH
                ltp = ltp & "..."
            End If

            Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment.Clone, CPS.FORMAT, "EN")


        ElseIf CPS.INFO = "FACILADR1" Then
            ' Every facility branch requires Fac_No to be zero or more. Below that, nothing is
            ' drawn and False is returned.
            If Facility_Info.Fac_No >= 0 Then
                ltp = Facility_Info.Facility_Adr1.Trim
                ltp = Reformat_According_to_Caps(ltp, Config.Std.Blister_Caps)

                Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment.Clone, CPS.FORMAT, "EN")
                returnValue = True
            End If

        ElseIf CPS.INFO = "FACILADR2" Then
            If Facility_Info.Fac_No >= 0 Then
                ltp = Facility_Info.Facility_Adr2.Trim
                ltp = Reformat_According_to_Caps(ltp, Config.Std.Blister_Caps)

                Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment.Clone, CPS.FORMAT, "EN")
                returnValue = True
            End If

        ElseIf CPS.INFO = "FACILADR12" Then
            If Facility_Info.Fac_No >= 0 Then
                ' The combined text is printed only when at least one address line is non-blank
                ' after trimming.
                If Facility_Info.Facility_Adr1.Trim.Length + Facility_Info.Facility_Adr2.Trim.Length > 0 Then
                    ltp = Facility_Info.Facility_Adr1.Trim & ", " & Facility_Info.Facility_Adr2.Trim
                    ltp = Reformat_According_to_Caps(ltp, Config.Std.Blister_Caps)

                    Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment.Clone, CPS.FORMAT, "EN")
                    returnValue = True
                End If
            End If

        ElseIf CPS.INFO = "FACILADR3" Then
            If Facility_Info.Fac_No >= 0 Then
                ltp = Facility_Info.Facility_City.Trim & ", " & Facility_Info.Facility_State.Trim & " " & Facility_Info.Facility_Zip.Trim & ", " & Facility_Info.Facility_Phone.Trim
                ltp = Reformat_According_to_Caps(ltp, Config.Std.Blister_Caps)

                Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment.Clone, CPS.FORMAT, "EN")
                returnValue = True
            End If

        ElseIf CPS.INFO = "PATIENTADR1" Then
            ltp = F_Line.Adr1
            ltp = Reformat_According_to_Caps(ltp, Config.Std.Blister_Caps)

            Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment.Clone, CPS.FORMAT, "EN")
            returnValue = True

        ElseIf CPS.INFO = "PATIENTADR2" Then
            ltp = F_Line.Adr2
            ltp = Reformat_According_to_Caps(ltp, Config.Std.Blister_Caps)

            Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment.Clone, CPS.FORMAT, "EN")
            returnValue = True

        ElseIf CPS.INFO = "PATIENTADR12" Then
            ' The two address lines are joined with ", ". The text is printed only when at least
            ' one is non-blank.
            ltp = Trim(F_Line.Adr1) & ", " & Trim(F_Line.Adr2)
            ltp = Reformat_According_to_Caps(ltp, Config.Std.Blister_Caps)

            If Len(Trim(F_Line.Adr1) & Trim(F_Line.Adr2)) <> 0 Then
                Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment.Clone, CPS.FORMAT, "EN")
                returnValue = True
            End If

        ElseIf CPS.INFO = "PATIENTADR3" Then
            ' Unlike the pharmacy form, a comma also separates state and zip. For example: "City,
            ' ST, 12345, Phone". The text is printed only when at least one of the four parts is
            ' non-blank.
            ltp = Trim(F_Line.City) & ", " & Trim(F_Line.State) & ", " & Trim(F_Line.Zip) & ", " & Trim(F_Line.Phone)
            ltp = Reformat_According_to_Caps(ltp, Config.Std.Blister_Caps)

            If Len(Trim(F_Line.City) & Trim(F_Line.State) & Trim(F_Line.Zip) & Trim(F_Line.Phone)) > 0 Then
                Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment.Clone, CPS.FORMAT, "EN")
                returnValue = True
            End If

        ElseIf CPS.INFO = "PATIENTCSZ" Then
            ' This follows the PATIENTADR3 comma layout without the phone number, under the same
            ' non-blank rule.
            ltp = Trim(F_Line.City) & ", " & Trim(F_Line.State) & ", " & Trim(F_Line.Zip)
            ltp = Reformat_According_to_Caps(ltp, Config.Std.Blister_Caps)

            If Len(Trim(F_Line.City) & Trim(F_Line.State) & Trim(F_Line.Zip)) > 0 Then
                Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment.Clone, CPS.FORMAT, "EN")
                returnValue = True
            End If

        ElseIf CPS.INFO = "PATIENTBIRTH" Then
            ' The template format is tried first. A blank format, or any exception from Format,
            ' falls back to month/day/year with four digits.
            If CPS.FORMAT.Trim.Length > 0 Then
                Try
                    ltp = CPS.TEXT & Format(F_Line.BirthDate, CPS.FORMAT)
                Catch ex As Exception
                    ltp = CPS.TEXT & Format(F_Line.BirthDate, "MM/dd/yyyy")
                End Try
            Else
                ltp = CPS.TEXT & Format(F_Line.BirthDate, "MM/dd/yyyy")
            End If
            ltp = Reformat_According_to_Caps(ltp, Config.Std.Blister_Caps)
            Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment.Clone, CPS.FORMAT, "EN")
            returnValue = True
        ElseIf CPS.INFO = "PATIENTPHONE" Then
            ltp = CPS.TEXT & Trim(F_Line.Phone)
            ltp = Reformat_According_to_Caps(ltp, Config.Std.Blister_Caps)

            Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment.Clone, CPS.FORMAT, "EN")
            returnValue = True
        ElseIf CPS.INFO = "PATIENT_GENDER" Then
            ' The gender text uses the header capitalisation setting and absolute LOC_Y. It passes
            ' the caller's alignment object itself rather than a clone.
            ltp = CPS.TEXT & F_Line.Gender.Trim
            ltp = Reformat_According_to_Caps(ltp, Config.Std.Top_Hdr_Caps)
            Print_Information(G, ltp, printfont, CPS.LOC_X, CPS.LOC_Y, alignment, CPS.FORMAT, "EN")
            returnValue = True
        ElseIf CPS.INFO = "ROOMBED" Then
            ltp = CPS.TEXT & F_Line.Location.Trim
            ltp = Reformat_According_to_Caps(ltp, Config.Std.Blister_Caps)

            Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment.Clone, CPS.FORMAT, "EN")
            returnValue = True
        ElseIf CPS.INFO = "HD_GROUP" Then
            ' The group value is read from M_Line1 rather than from the patient line F_Line.
            ltp = CPS.TEXT & M_Line1.HD_Group
            ltp = Reformat_According_to_Caps(ltp, Config.Std.Blister_Caps)

            Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment.Clone, CPS.FORMAT, "EN")
            returnValue = True
        ElseIf CPS.INFO = "HD_YESNO" Then

            ' Any group value other than "N", including a blank one, prints "Yes".
            If M_Line1.HD_Group <> "N" Then
                ltp = "Yes"
            Else
                ltp = "No"
            End If
            ltp = Reformat_According_to_Caps(ltp, Config.Std.Blister_Caps)

            Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment.Clone, CPS.FORMAT, "EN")
            returnValue = True

        ElseIf CPS.INFO = "DRUGNAME" Or CPS.INFO = "MEDFONT" Then


            ltp = "1-" & M_PRN_Line.RX_Name
            ' The prefix follows the medication prefix setting: "QTY" gives "1-", "TAG" gives
            ' "(A)", and any other value gives the bare name from M_PRN_Line.
            If Config.Std.Med_Prefix = "QTY" Then
                ltp = "1-" & M_PRN_Line.RX_Name
            ElseIf Config.Std.Med_Prefix = "TAG" Then
                ltp = "(A)" & M_PRN_Line.RX_Name
            Else
                ltp = M_PRN_Line.RX_Name
            End If

            ltp = Reformat_According_to_Caps(ltp, Config.Std.Blister_Caps)
            Print_Information(G, ltp, printfont, CPS.LOC_X, Ypos + CPS.LOC_Y, alignment.Clone, CPS.FORMAT, "EN")

            returnValue = True

        End If
        ' False is returned when no branch matched, or when the matching branch's own condition
        ' stopped it from drawing.
        Return returnValue
    End Function

End Class
