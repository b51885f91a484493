' Fills the preview column of a label-layout grid with sample values so each field can be seen
' before printing. Each row's info code picks what goes into its sample cell: patient, pharmacy or
' facility fields, one of two medication lines, today's date, or fixed placeholder text. Drug
' fields also get a default title, which the row's own text cell replaces when it is non-empty.
' After that, rows formatted CAPS are upper-cased and, outside edit mode, each row's maximum width
' is derived from the next row's X position. An error in one row is swallowed, so the remaining
' rows are still filled.
Imports Common

Partial Public Class CS_Maker
    Inherits Form

    ''' <summary>
    ''' Pill chooses the medication line: 2 selects M_Line2 and any other value keeps M_Line1.
    ''' Columns are addressed through the class members C_Info, C_Sample, C_Title, C_Texte,
    ''' C_Format, C_LocX and C_MaxWidth. Only cell values are written; the grid reference itself is
    ''' never reassigned.
    ''' </summary>
    Sub Set_Sample_Data(ByRef dt As DataGridView, Pill As Integer)
        Dim LineX As Non_SQL.M_Line_Struc = M_Line1
        If Pill = 2 Then LineX = M_Line2
        ' Every row is visited in order, including the last one; an empty grid leaves the loop
        ' without doing anything.
        For MM = 0 To dt.Rows.Count - 1
            ' The Try spans the whole row. If any step throws, such as ToString on an empty cell
            ' or Substring on an empty name, the rest of that row is skipped, including the title
            ' override, CAPS and width steps. Cells already written for that row keep their new
            ' values, and the loop moves on to the next row.
            Try
                ' Matching ignores surrounding spaces and letter case, so " rxno " selects the
                ' RXNO branch.
                Select Case dt.Rows(MM).Cells(C_Info).Value.ToString.Trim.ToUpper
                    Case "PATIENTNAME"
                        dt.Rows(MM).Cells(C_Sample).Value = F_Line.LastName & ", " & F_Line.FirstName
                    Case "PHARMNAME"
                        dt.Rows(MM).Cells(C_Sample).Value = pharmName
                    Case "FILEID"
                        dt.Rows(MM).Cells(C_Sample).Value = FileID

                    Case "LNI_FN"
                        ' Takes the first letter of the trimmed last name, upper-cased, e.g.
                        ' LastName "smith" and FirstName "John" give "S. John". A blank last name
                        ' makes Substring throw, leaving this row's sample unchanged.
                        dt.Rows(MM).Cells(C_Sample).Value = F_Line.LastName.Trim.Substring(0, 1).ToUpper & ". " & F_Line.FirstName
                    Case "LN_FNI"
                        ' No separator is added between the parts, so LastName "Smith" and
                        ' FirstName "john" give "SmithJ. " with a trailing space; FN_LNI behaves
                        ' the same way with the names swapped.
                        dt.Rows(MM).Cells(C_Sample).Value = F_Line.LastName & F_Line.FirstName.Trim.Substring(0, 1).ToUpper & ". "
                    Case "FN_LNI"
                        dt.Rows(MM).Cells(C_Sample).Value = F_Line.FirstName & F_Line.LastName.Trim.Substring(0, 1).ToUpper & ". "
                    Case "FNI_LN"
                        dt.Rows(MM).Cells(C_Sample).Value = F_Line.FirstName.Trim.Substring(0, 1).ToUpper & ". " & F_Line.LastName
                    Case "FN_LN"
                        ' First and last names are joined directly, so "John" and "Smith" give
                        ' "JohnSmith".
                        dt.Rows(MM).Cells(C_Sample).Value = F_Line.FirstName & F_Line.LastName
                    Case "SERIAL"
                        dt.Rows(MM).Cells(C_Sample).Value = Serial_No
                    Case "FILL_DATE"
                        ' Uses a fixed month/day/year pattern and ignores the row's format cell,
                        ' unlike DATEDAY, DAY and DATE below.
                        dt.Rows(MM).Cells(C_Sample).Value = Format(Today, "MM/dd/yyyy")
                    Case "TEXT"
                        ' Copies the row's own free text into the sample; because the text
                        ' override below also applies, the title ends up with the same text.
                        dt.Rows(MM).Cells(C_Sample).Value = dt.Rows(MM).Cells(C_Texte).Value

                    ' These codes show fixed placeholder values that do not depend on any record.
                    Case "MEDQTY"
                        dt.Rows(MM).Cells(C_Sample).Value = "2"
                    Case "TP"
                        dt.Rows(MM).Cells(C_Sample).Value = "Morning"
                    Case "TP_TEXT"
                        dt.Rows(MM).Cells(C_Sample).Value = "Morning"
                    Case "TP_ICON"
                        dt.Rows(MM).Cells(C_Sample).Value = "N/A"
                    Case "EXPIRY"
                        ' The date returned by Return_Expiry for CustDate is shown in the same
                        ' fixed month/day/year pattern as FILL_DATE.
                        dt.Rows(MM).Cells(C_Sample).Value = Format(Return_Expiry(CustDate, "STD", "HDR"), "MM/dd/yyyy")
                    Case "DEA#"
                        ' Reads only the first pharmacy entry; an empty Pharm_Info array throws
                        ' here and the row is skipped.
                        dt.Rows(MM).Cells(C_Sample).Value = Config.Common.Pharm_Info(0).Pharm_DEA
                    Case "PHARMADR1"
                        dt.Rows(MM).Cells(C_Sample).Value = pharmAdr1
                    Case "PHARMADR2"
                        dt.Rows(MM).Cells(C_Sample).Value = pharmAdr2
                    Case "PHARMPHONE"
                        dt.Rows(MM).Cells(C_Sample).Value = pharmPhone
                    Case "PHARMFAX"
                        dt.Rows(MM).Cells(C_Sample).Value = pharm_Fax
                    Case "PHARMADR12"
                        ' The comma is always inserted, so an empty second address line yields a
                        ' value such as "12 Main St, ".
                        dt.Rows(MM).Cells(C_Sample).Value = Trim(pharmAdr1) & ", " & Trim(pharmAdr2)
                    Case "PHARMADR3"
                        ' Gives "City, ST Zip, Phone"; PHARMCSZ below is the same without the
                        ' phone.
                        dt.Rows(MM).Cells(C_Sample).Value = Trim(pharmCity) & ", " & Trim(pharmState) & " " & Trim(pharmZip) _
                                                            & ", " & Trim(pharmPhone)
                    Case "PHARMCSZ"
                        dt.Rows(MM).Cells(C_Sample).Value = Trim(pharmCity) & ", " & Trim(pharmState) & " " & Trim(pharmZip)
                    Case "PHARMACIST"
                        ' Uses the first pharmacist of the first pharmacy entry.
                        dt.Rows(MM).Cells(C_Sample).Value = Trim(Config.Common.Pharm_Info(0).Pharmacist(0).Pharmacist)

                    Case "OTHER"
                        dt.Rows(MM).Cells(C_Sample).Value = Trim(F_Line.Other)
                    Case "ALLERGIES"
                        dt.Rows(MM).Cells(C_Sample).Value = Trim(F_Line.Allergies)
                    Case "DIAGNOSIS"
                        dt.Rows(MM).Cells(C_Sample).Value = Trim(F_Line.Diagnosis)

                    Case "FACILNAME"
                        ' Facility values use the String.Trim method, which throws on Nothing. The
                        ' Trim() function used for the pharmacy and patient fields returns an
                        ' empty string for Nothing instead.
                        dt.Rows(MM).Cells(C_Sample).Value = Facility_Info.Facility_name.Trim
                    Case "FACILADR1"
                        dt.Rows(MM).Cells(C_Sample).Value = Facility_Info.Facility_Adr1.Trim
                    Case "FACILADR2"
                        dt.Rows(MM).Cells(C_Sample).Value = Facility_Info.Facility_Adr2.Trim
                    Case "FACILADR12"
                        dt.Rows(MM).Cells(C_Sample).Value = Facility_Info.Facility_Adr1.Trim & ", " & Facility_Info.Facility_Adr2.Trim
                    Case "FACILADR3"
                        dt.Rows(MM).Cells(C_Sample).Value = Facility_Info.Facility_City.Trim & ", " & Facility_Info.Facility_State.Trim & " " _
                                                            & Facility_Info.Facility_Zip.Trim & ", " & Facility_Info.Facility_Phone.Trim
                    Case "PATIENTADR1"
                        dt.Rows(MM).Cells(C_Sample).Value = F_Line.Adr1
                    Case "PATIENTADR2"
                        dt.Rows(MM).Cells(C_Sample).Value = F_Line.Adr2
                    Case "PATIENTADR12"
                        dt.Rows(MM).Cells(C_Sample).Value = Trim(F_Line.Adr1) & ", " & Trim(F_Line.Adr2)
                    Case "PATIENTADR3"
                        ' Unlike the pharmacy address, a comma also separates state and zip, e.g.
                        ' "Town, ST, 12345, 555-0100".
                        dt.Rows(MM).Cells(C_Sample).Value = Trim(F_Line.City) & ", " & Trim(F_Line.State) & ", " & Trim(F_Line.Zip) _
                                                            & ", " & Trim(F_Line.Phone)
                    Case "PATIENTCSZ"
                        dt.Rows(MM).Cells(C_Sample).Value = Trim(F_Line.City) & ", " & Trim(F_Line.State) & ", " & Trim(F_Line.Zip)

                    Case "PATIENTBIRTH"
                        ' The row's format cell serves as the date pattern, e.g. "MM/dd/yyyy"
                        ' yields a numeric birth date.
                        dt.Rows(MM).Cells(C_Sample).Value = Format(F_Line.BirthDate, dt.Rows(MM).Cells(C_Format).Value)
                    Case "PATIENTPHONE"
                        dt.Rows(MM).Cells(C_Sample).Value = Trim(F_Line.Phone)
                    Case "PATIENT_GENDER"
                        dt.Rows(MM).Cells(C_Sample).Value = Trim(F_Line.Gender)
                    Case "ROOMBED"
                        dt.Rows(MM).Cells(C_Sample).Value = Trim(F_Line.Location)

                    Case "DATEDAY"
                        ' DATEDAY, DAY and DATE all format today's date with the row's own
                        ' pattern, so "dddd" shows the weekday name and "MM/dd" the month and day.
                        dt.Rows(MM).Cells(C_Sample).Value = Format(Today, dt.Rows(MM).Cells(C_Format).Value)

                    Case "DAY"
                        dt.Rows(MM).Cells(C_Sample).Value = Format(Today, dt.Rows(MM).Cells(C_Format).Value)
                    Case "DATE"
                        dt.Rows(MM).Cells(C_Sample).Value = Format(Today, dt.Rows(MM).Cells(C_Format).Value)

                    Case "RXNO"
                        ' Medication codes read from the line chosen by Pill and also set a
                        ' default column title for the preview.
                        dt.Rows(MM).Cells(C_Sample).Value = LineX.Rx_No
                        dt.Rows(MM).Cells(C_Title).Value = "Rx"
                    Case "RXNAME"
                        dt.Rows(MM).Cells(C_Sample).Value = LineX.RX_Name
                        dt.Rows(MM).Cells(C_Title).Value = "Drug Name"
                    Case "RXDESC"
                        dt.Rows(MM).Cells(C_Sample).Value = LineX.RX_Desc
                        dt.Rows(MM).Cells(C_Title).Value = "Drug Description"
                    Case "RXMF"
                        dt.Rows(MM).Cells(C_Sample).Value = LineX.Drug_Mfg
                        dt.Rows(MM).Cells(C_Title).Value = "Mf"
                    Case "RXNDC"
                        dt.Rows(MM).Cells(C_Sample).Value = LineX.Rx_NDCNo
                        dt.Rows(MM).Cells(C_Title).Value = "NDC Code"
                    Case "NDC_CUSTOM1"
                        ' The custom NDC slots have no data source here and show fixed labels
                        ' only.
                        dt.Rows(MM).Cells(C_Sample).Value = "NDC Custom1"
                        dt.Rows(MM).Cells(C_Title).Value = "NDC C1"
                    Case "NDC_CUSTOM2"
                        dt.Rows(MM).Cells(C_Sample).Value = "NDC Custom2"
                        dt.Rows(MM).Cells(C_Title).Value = "NDC C2"
                    Case "NDC_CUSTOM3"
                        dt.Rows(MM).Cells(C_Sample).Value = "NDC Custom3"
                        dt.Rows(MM).Cells(C_Title).Value = "NDC C3"

                    Case "RXEXPIRY"
                        dt.Rows(MM).Cells(C_Sample).Value = LineX.RX_Expiry
                        dt.Rows(MM).Cells(C_Title).Value = "Expiry"

                    Case "RXBATCH"
                        dt.Rows(MM).Cells(C_Sample).Value = LineX.RX_Batch
                        dt.Rows(MM).Cells(C_Title).Value = "Lot#"
                    Case "RXQTY"
                        dt.Rows(MM).Cells(C_Sample).Value = LineX.RX_Qty
                        dt.Rows(MM).Cells(C_Title).Value = "Qty"
                    Case "REFILLS"
                        dt.Rows(MM).Cells(C_Sample).Value = LineX.Refills
                        dt.Rows(MM).Cells(C_Title).Value = "Ref"
                    Case "RXINSTR"
                        dt.Rows(MM).Cells(C_Sample).Value = LineX.Rx_Instr
                        dt.Rows(MM).Cells(C_Title).Value = "Instructions"
                    Case "RXPRESC"
                        dt.Rows(MM).Cells(C_Sample).Value = LineX.RX_Prescriber
                        dt.Rows(MM).Cells(C_Title).Value = "Prescriber"

                    Case "RXAM"
                        ' The four dose-time codes show the same short abbreviation as both sample
                        ' and title.
                        dt.Rows(MM).Cells(C_Sample).Value = "Mo"
                        dt.Rows(MM).Cells(C_Title).Value = "Mo"
                    Case "RXPM"
                        dt.Rows(MM).Cells(C_Sample).Value = "Nn"
                        dt.Rows(MM).Cells(C_Title).Value = "Nn"
                    Case "RXSP"
                        dt.Rows(MM).Cells(C_Sample).Value = "Ev"
                        dt.Rows(MM).Cells(C_Title).Value = "Ev"
                    Case "RXHS"
                        dt.Rows(MM).Cells(C_Sample).Value = "Bd"
                        dt.Rows(MM).Cells(C_Title).Value = "Bd"

                    Case "RXIMPRINT"
                        dt.Rows(MM).Cells(C_Sample).Value = LineX.Rx_Imprint
                        dt.Rows(MM).Cells(C_Title).Value = "Imprint"
                    Case "RXBRAND"
                        dt.Rows(MM).Cells(C_Sample).Value = LineX.Brand_Name
                        dt.Rows(MM).Cells(C_Title).Value = "Brand"
                    Case "RX_GENERIC"
                        dt.Rows(MM).Cells(C_Sample).Value = LineX.Generic_Name
                        dt.Rows(MM).Cells(C_Title).Value = "Generic"
                    Case "RX_MAIN_IND"
                        dt.Rows(MM).Cells(C_Sample).Value = LineX.Main_Indication
                        dt.Rows(MM).Cells(C_Title).Value = "Main Indication"
                    Case "RX_HOA"
                        dt.Rows(MM).Cells(C_Sample).Value = LineX.AM_HOA
                        dt.Rows(MM).Cells(C_Title).Value = "AM HOA"
                    Case "RX_PHOTO"
                        dt.Rows(MM).Cells(C_Sample).Value = "N/A"
                        dt.Rows(MM).Cells(C_Title).Value = "Photo"
                    Case "RXFORM"
                        dt.Rows(MM).Cells(C_Sample).Value = LineX.RX_Form
                        dt.Rows(MM).Cells(C_Title).Value = "Form"
                    Case "RXTAG"
                        dt.Rows(MM).Cells(C_Sample).Value = "A"
                        dt.Rows(MM).Cells(C_Title).Value = "Tg"

                    Case "RXSIDE_EFF"
                        dt.Rows(MM).Cells(C_Sample).Value = LineX.Side_Effects
                        dt.Rows(MM).Cells(C_Title).Value = "Side Effects"
                    Case "RXCAUTION"
                        dt.Rows(MM).Cells(C_Sample).Value = LineX.Cautionary_Statement
                        dt.Rows(MM).Cells(C_Title).Value = "Caution"

                    Case "ORIG_RX_DATE"
                        dt.Rows(MM).Cells(C_Sample).Value = LineX.Orig_Rx_Date
                        dt.Rows(MM).Cells(C_Title).Value = "Orig Rx Date"
                    Case "CSA_SCHED"
                        dt.Rows(MM).Cells(C_Sample).Value = LineX.CSA_Schedule
                        dt.Rows(MM).Cells(C_Title).Value = "Sched"
                    Case "TOT_RXQTY"
                        dt.Rows(MM).Cells(C_Sample).Value = "2"
                        dt.Rows(MM).Cells(C_Title).Value = "Tot Qty"

                    Case "TEXT1"
                        dt.Rows(MM).Cells(C_Sample).Value = "TEXT1"
                        dt.Rows(MM).Cells(C_Title).Value = "TEXT"
                    Case "TEXT2"
                        dt.Rows(MM).Cells(C_Sample).Value = "TEXT2"
                        dt.Rows(MM).Cells(C_Title).Value = "TEXT"
                    Case "TEXT3"
                        dt.Rows(MM).Cells(C_Sample).Value = "TEXT3"
                        dt.Rows(MM).Cells(C_Title).Value = "TEXT"

                    Case "CUSTOM1"
                        dt.Rows(MM).Cells(C_Sample).Value = "CUSTOM1"
                        dt.Rows(MM).Cells(C_Title).Value = "TEXT"
                    Case "CUSTOM2"
                        dt.Rows(MM).Cells(C_Sample).Value = "CUSTOM2"
                        dt.Rows(MM).Cells(C_Title).Value = "TEXT"
                    Case "CUSTOM3"
                        dt.Rows(MM).Cells(C_Sample).Value = "CUSTOM3"
                        dt.Rows(MM).Cells(C_Title).Value = "TEXT"

                    Case "MEDFONT"
                        dt.Rows(MM).Cells(C_Sample).Value = "N/A"
                    Case "LOGO"
                        dt.Rows(MM).Cells(C_Sample).Value = "N/A"
                    Case "INSTR_INFO"
                        ' INSTR_INFO leaves the sample empty rather than using N/A.
                        dt.Rows(MM).Cells(C_Sample).Value = ""

                    Case "HD_GROUP"
                        dt.Rows(MM).Cells(C_Sample).Value = "N"
                        dt.Rows(MM).Cells(C_Title).Value = "HD Gr."
                    Case "HD_YESNO"
                        dt.Rows(MM).Cells(C_Sample).Value = "No"
                        dt.Rows(MM).Cells(C_Title).Value = "Hazard ?"

                    Case Else
                        ' Unrecognised codes show N/A and keep whatever title the row already had.
                        dt.Rows(MM).Cells(C_Sample).Value = "N/A"
                End Select

                ' This runs after the Select, so a non-empty text cell takes priority over any
                ' default title set above, e.g. RXNO with text "Prescription #" ends with that
                ' title instead of "Rx".
                If dt.Rows(MM).Cells(C_Texte).Value.ToString.Trim.Length > 0 Then
                    dt.Rows(MM).Cells(C_Title).Value = dt.Rows(MM).Cells(C_Texte).Value
                End If
                ' The test is an exact, case-sensitive match on "CAPS", so "Smith, John" becomes
                ' "SMITH, JOHN" but a format of "caps" leaves it unchanged.
                If dt.Rows(MM).Cells(C_Format).Value.ToString = "CAPS" Then
                    dt.Rows(MM).Cells(C_Sample).Value = dt.Rows(MM).Cells(C_Sample).Value.ToString.ToUpper
                End If
                ' The last row is excluded because it has no following row, so its maximum width
                ' keeps its previous value. In edit mode no widths are recalculated.
                If MM < dt.RowCount - 1 And In_edit_Mode = False Then
                    ' Width is the gap to the next row's X position, e.g. LocX 100 followed by 250
                    ' gives 150. If the next row sits further left the result is negative, and a
                    ' non-numeric LocX throws, leaving only this step undone for the row.
                    dt.Rows(MM).Cells(C_MaxWidth).Value = CInt(dt.Rows(MM + 1).Cells(C_LocX).Value) - CInt(dt.Rows(MM).Cells(C_LocX).Value)
                End If
            Catch ex As Exception

            End Try
        Next
    End Sub

End Class
