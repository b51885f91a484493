' Groups routines that decode and scale images, map font-style names to numbers and back, look up
' field titles, resolve prescriber details, check controlled-medication schedules and serialize M
' and F records into comma-delimited text lines. The two text-line builders share the class-level
' StrBuild builder and clear it before and after each use, so every call starts from empty. Commas
' inside field values are swapped for Repl_Comma so each line keeps a fixed count of
' comma-separated fields. Get_Presc_Data first settles on the best-known name parts, through an ID
' match or a unique name match, and then hands them to FormatName and GetNameVariants to produce
' the full and shortened name forms. The Reset_ functions return default-filled structures for
' callers to fill in.
Partial Public Class Non_SQL
    Implements IDisposable

    ''' <summary>
    ''' Scales the image to fit inside size while keeping its proportions; e.g. 800x600 into 400x400
    ''' gives ratioX 0.5, ratioY 0.667, ratio 0.5, result 400x300. It never enlarges: when the
    ''' scaled width is not smaller than the original, the new bitmap is disposed and the caller
    ''' gets back the same image instance it passed in.
    ''' </summary>
    Public Function ResizeImage(image As System.Drawing.Image, size As System.Drawing.Size) As System.Drawing.Image
        Dim NewWidth As Integer
        Dim NewHeight As Integer
        Dim originalWidth As Integer = image.Width
        Dim originalHeight As Integer = image.Height
        ' To preserve the aspect ratio
        Dim ratioX As Single = CSng(size.Width) / CSng(originalWidth)
        Dim ratioY As Single = CSng(size.Height) / CSng(originalHeight)
        ' Picking the smaller ratio is what keeps both sides within the limits; a zero width or
        ' height in size yields ratio 0 and a zero-size bitmap, which the Bitmap constructor
        ' rejects with an exception.
        Dim ratio As Single = If(ratioY < ratioX, ratioY, ratioX)
        ' The Single product is narrowed to Integer on assignment, so fractional pixels are
        ' rounded rather than truncated.
        NewWidth = originalWidth * ratio
        NewHeight = originalHeight * ratio
        ' New Image
        Dim NewImage As Image = New Bitmap(NewWidth, NewHeight)

        Using canvas = Graphics.FromImage(NewImage)
            canvas.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
            canvas.DrawImage(image, 0, 0, NewWidth, NewHeight)
        End Using

        ' Only the width is compared; since both sides share one ratio, a smaller width means the
        ' image actually shrank. Example: 200x100 into 400x400 gives ratio 2 and 400x200, so the
        ' original is returned unchanged.
        If NewImage.Size.Width < image.Size.Width Then
            Return NewImage
        Else
            NewImage.Dispose()
            Return image
        End If
    End Function
    ''' <summary>
    ''' Turns a hex string into an image: hexToByteArray gives the bytes, GDI+ decodes them from a
    ''' memory stream, and the decoded picture is copied into a new Bitmap. Any failure, such as bad
    ''' hex or bytes that are not an image, is caught and Nothing is returned.
    ''' </summary>
    Public Function Return_Image(Shex As String) As Image
        Dim NewImage As Image = Nothing
        Try
            Dim Buffer() As Byte
            Buffer = hexToByteArray(Shex)
            Using ms As New System.IO.MemoryStream(Buffer)
                Using Src As Image = System.Drawing.Image.FromStream(ms)
                    ' The copy is needed because an image loaded with Image.FromStream depends on
                    ' its stream staying open; the new Bitmap holds its own pixels, so the stream
                    ' and Src can be disposed right after.
                    NewImage = New Bitmap(Src)
                End Using
                ms.Flush()
                ms.Dispose()
            End Using
            Return NewImage
        Catch ex As Exception

        End Try
        Return NewImage
    End Function
    ''' <summary>
    ''' Scales both sides by one fixed factor, e.g. 1000x800 at 0.25 gives 250x200; unlike the size
    ''' overload it always returns a new bitmap, even when Ratio is 1 or more, and a ratio that
    ''' rounds either side to zero makes the Bitmap constructor throw.
    ''' </summary>
    Public Function ResizeImage(image As System.Drawing.Image, Ratio As Single) As System.Drawing.Image
        Dim NewWidth As Integer
        Dim NewHeight As Integer
        Dim originalWidth As Integer = image.Width
        Dim originalHeight As Integer = image.Height
        ' To preserve the aspect ratio
        NewWidth = originalWidth * Ratio
        NewHeight = originalHeight * Ratio
        ' New Image
        Dim NewImage As Image = New Bitmap(NewWidth, NewHeight)

        Using canvas = Graphics.FromImage(NewImage)
            canvas.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
            canvas.DrawImage(image, 0, 0, NewWidth, NewHeight)
        End Using
        Return NewImage
    End Function
    ''' <summary>
    ''' Multi_User must hold exactly three pipe-separated parts; the first, matched
    ''' case-insensitively, says whether the second is a file or a directory path, and the result is
    ''' True only when that path exists. The third part is not read. Example:
    ''' 'directory|somefolder|x' is True only if somefolder exists. Blank input, another part count
    ''' or any other first word gives False.
    ''' </summary>
    Public Function Check_Multi_User_Allowed(Multi_User As String) As Boolean
        If Multi_User.Trim.Length > 0 Then
            Dim Parts() As String = Split(Multi_User, "|")
            If Parts.Length = 3 Then
                Select Case Parts(0).ToString.ToUpper
                    Case "FILE"
                        If My.Computer.FileSystem.FileExists(Parts(1)) = True Then
                            Return True
                        End If
                    Case "DIRECTORY"
                        If My.Computer.FileSystem.DirectoryExists(Parts(1)) = True Then
                            Return True
                        End If
                End Select
            End If
        End If
        Return False
    End Function
    ''' <summary>
    ''' The numbers match the System.Drawing.FontStyle flag values for these four styles; combined
    ''' flags such as 3 (bold plus italic) or any other number return an empty string.
    ''' </summary>
    Public Function Get_FontStyle_Name_From_No(StyleNo As Integer) As String
        Dim Style As String = ""
        If StyleNo = 0 Then
            Style = "Regular"
        ElseIf StyleNo = 1 Then
            Style = "Bold"
        ElseIf StyleNo = 2 Then
            Style = "Italic"
        ElseIf StyleNo = 4 Then
            Style = "Underline"
        End If
        Return Style
    End Function
    ''' <summary>
    ''' Reverse of Get_FontStyle_Name_From_No, compared case-insensitively; any unrecognized name,
    ''' including an empty one, maps to 0, the same as Regular.
    ''' </summary>
    Public Function Get_FontStyle_No_From_Name(StyleName As String) As Integer
        Dim StyleNo As Integer = 0
        If StyleName.ToString.ToUpper = "REGULAR" Then
            StyleNo = 0
        ElseIf StyleName.ToString.ToUpper = "BOLD" Then
            StyleNo = 1
        ElseIf StyleName.ToString.ToUpper = "ITALIC" Then
            StyleNo = 2
        ElseIf StyleName.ToString.ToUpper = "UNDERLINE" Then
            StyleNo = 4
        End If
        Return StyleNo
    End Function
    ''' <summary>
    ''' Scans for entries whose Field_Name equals Field exactly (case-sensitive) and returns the
    ''' title column picked by the Which letter. Letters N, O and Q, and any letter not listed, fall
    ''' through to the message box, after which the scan goes on; if nothing is returned, the field
    ''' name itself comes back as the title, which also happens when no entry matches.
    ''' </summary>
    Public Function Get_Title(Field_Titles As List(Of Field_Titles_Struc), Which As Char, Field As String) As String
        For I As Integer = 0 To Field_Titles.Count - 1
            If Field_Titles(I).Field_Name = Field Then
                Select Case Which
                    Case "L"c
                        Return Field_Titles(I).Label_Title
                    Case "M"c
                        Return Field_Titles(I).MAR_MOR_Title
                    Case "D"c
                        Return Field_Titles(I).MDC_MVR_Title
                    Case "P"c
                        Return Field_Titles(I).POS_Title
                    Case "R"c
                        Return Field_Titles(I).RXLIST_Profile_Title
                    Case "S"c
                        Return Field_Titles(I).SNList_Title
                    Case "N"c ' No MedNo field for The SNList
                    Case "O"c 'No IDNo Field for the POS
                    Case "Q"c 'Can have a list of fields to select from.
                End Select
                ' Reached once for every matching entry when Which selects no column, so
                ' duplicated field names can raise the message more than once.
                MsgBox("Wrong Call :" & Which)
            End If
        Next
        Return Field
    End Function
    ''' <summary>
    ''' Same exact, case-sensitive search as Get_Title but always takes Label_Title, and returns an
    ''' empty string rather than the field name when no entry matches.
    ''' </summary>
    Public Function Get_Grid_Title(Field_Titles As List(Of Field_Titles_Struc), Field As String) As String
        For I As Integer = 0 To Field_Titles.Count - 1
            If Field_Titles(I).Field_Name = Field Then
                Return Field_Titles(I).Label_Title
            End If
        Next
        Return ""
    End Function
    ''' <summary>
    ''' Works in two stages. A non-negative ID is looked up in Presc_List first; failing that, the
    ''' order name is split by FormatName and the list is searched for a single entry with the same
    ''' last and first name, ignoring case and surrounding spaces. The resulting name parts then go
    ''' to GetNameVariants to fill the full name and six progressively shorter forms.
    ''' </summary>
    Public Function Get_Presc_Data(ID As Integer, Orig_Name As String, Presc_List As List(Of Prescribers_Struc), Optional Presc_Form As Integer = 0) As Prescriber_Info_Struc
        'Returns a structure with the best available information about 
        'a given prescriber.
        Dim Data As New Prescriber_Info_Struc
        Dim Full_Name As String = Orig_Name
        Data.Prescriber_Adr1 = ""
        Data.Prescriber_Adr2 = ""
        Data.Prescriber_City = ""
        Data.Prescriber_eMail = ""
        Data.Prescriber_Fax = ""
        Data.Prescriber_MI = ""
        Data.Prescriber_FirstName = ""
        Data.Prescriber_FullName = Full_Name
        Data.Prescriber_LastName = ""
        Data.Original_Full_Name = Full_Name
        Data.Prescriber_Phone = ""
        Data.Prescriber_State = ""
        Data.Prescriber_Title = ""
        Data.Prescriber_Appelation = ""
        Data.Prescriber_Zip = ""
        ' Presc_ID stays -1 unless a list entry is adopted by one of the two stages below.
        Data.Presc_ID = -1
        Data.Prescriber_Simplified_Name1 = ""
        Data.Prescriber_Simplified_Name2 = ""
        Data.Prescriber_Simplified_Name3 = ""
        Data.Prescriber_Simplified_Name4 = ""
        ' These raw-name values survive only when Presc_Form is neither 0 nor 1, since those cases
        ' overwrite every name field.
        Data.Prescriber_Simplified_Name5 = Full_Name
        Data.Prescriber_Simplified_Name6 = ""

        Dim Found As Boolean = False
        Dim NW_Name As New NameParts
        If ID >= 0 Then
            'ID greater or equal to zero means that we know that the prescriber ID is in the Prescriber Table. Try to find it.
            For I As Integer = 0 To Presc_List.Count - 1
                ' The loop does not stop at the first hit, so if several entries share the ID the
                ' last one wins.
                If Presc_List(I).Presc_ID = ID Then
                    'Found.
                    Found = True
                    Data.Prescriber_Adr1 = Presc_List(I).Prescriber_Adr1
                    Data.Prescriber_Adr2 = Presc_List(I).Prescriber_Adr2
                    Data.Prescriber_City = Presc_List(I).Prescriber_City
                    Data.Prescriber_eMail = Presc_List(I).Prescriber_eMail
                    Data.Prescriber_Fax = Presc_List(I).Prescriber_Fax
                    Data.Prescriber_FirstName = Presc_List(I).Prescriber_FirstName
                    Data.Prescriber_MI = "" 'Keep MI at "" so it won't bother being saved.
                    Data.Prescriber_LastName = Presc_List(I).Prescriber_LastName
                    Data.Prescriber_Phone = Presc_List(I).Prescriber_Phone
                    Data.Prescriber_State = Presc_List(I).Prescriber_State
                    Data.Prescriber_Title = Presc_List(I).Prescriber_Title
                    Data.Prescriber_Zip = Presc_List(I).Prescriber_Zip
                    ' Prescriber_Appelation is still empty here because this branch does not copy
                    ' it, so the joined text starts with a space that Trim removes; e.g. first
                    ' 'Ann', last 'Lee', title 'MD' gives 'Ann Lee MD', which FormatName then
                    ' splits into parts.
                    Data.Prescriber_FullName = (Data.Prescriber_Appelation & " " & Data.Prescriber_FirstName & " " & Data.Prescriber_LastName & " " & Data.Prescriber_Title).Trim
                    NW_Name = FormatName(Data.Prescriber_FullName)
                    Data.Presc_ID = Presc_List(I).Presc_ID
                End If
            Next
        End If
        If Found = False Then
            'Prescriber ID not found in the Prescriber list
            'Therefore, try by names
            'Dissect the name given at order
            NW_Name = FormatName(Full_Name)
            Data.Prescriber_FirstName = NW_Name.FirstName
            Data.Prescriber_LastName = NW_Name.LastName
            Data.Prescriber_Title = NW_Name.Title
            Data.Prescriber_Appelation = NW_Name.Appellation
            Data.Prescriber_MI = NW_Name.MiddleInitials
            'Try getting prescriber's data from prescriber table if only one person has
            'This last name and First name as the one given
            Dim Eq_Count As Integer = 0
            Dim Pos As Integer = -1
            For I As Integer = 0 To Presc_List.Count - 1
                ' Both names are trimmed and upper-cased on each side, so ' lee ' and 'LEE' match;
                ' And evaluates both comparisons every time.
                If Presc_List(I).Prescriber_LastName.Trim.ToUpperInvariant = Data.Prescriber_LastName.Trim.ToUpperInvariant _
                    And Presc_List(I).Prescriber_FirstName.Trim.ToUpperInvariant = Data.Prescriber_FirstName.Trim.ToUpperInvariant Then
                    Eq_Count += 1
                    Pos = I
                End If
            Next
            ' Zero or several matches leave the parsed name parts in place and Presc_ID at -1;
            ' e.g. two entries both named Ann Lee means neither is used.
            If Eq_Count = 1 Then
                'Only one, make sure that his names are put in prescriber info
                Data.Prescriber_Adr1 = Presc_List(Pos).Prescriber_Adr1
                Data.Prescriber_Adr2 = Presc_List(Pos).Prescriber_Adr2
                Data.Prescriber_City = Presc_List(Pos).Prescriber_City
                Data.Prescriber_eMail = Presc_List(Pos).Prescriber_eMail
                Data.Prescriber_Fax = Presc_List(Pos).Prescriber_Fax
                Data.Prescriber_FirstName = Presc_List(Pos).Prescriber_FirstName
                Data.Prescriber_LastName = Presc_List(Pos).Prescriber_LastName
                Data.Prescriber_Phone = Presc_List(Pos).Prescriber_Phone
                Data.Prescriber_State = Presc_List(Pos).Prescriber_State
                Data.Prescriber_Title = Presc_List(Pos).Prescriber_Title
                Data.Prescriber_Appelation = Presc_List(Pos).Prescriber_Appelation
                Data.Prescriber_Zip = Presc_List(Pos).Prescriber_Zip
                Data.Presc_ID = Presc_List(Pos).Presc_ID
                Data.Prescriber_MI = ""
            End If
        End If
        'Prescriber data now at best known, use it to build the simplified 
        Dim NV As New NameVariants
        ' NW_Name was set either from the matched record's rebuilt full name or from the order
        ' name.
        NV = GetNameVariants(NW_Name)
        ' Formats 0 and 1 assign the same LastFirst forms; any other value skips this block and
        ' returns the fields as set above.
        Select Case Presc_Form
            Case 0 ' "LASTNAME,FIRSTNAME" format
                ' Each following field takes the next ReductionLevel, going from full detail with
                ' titles down to Minimal.
                Data.Prescriber_FullName = NV.Progressive(ReductionLevel.FullDetail).StandardWithTitles.LastFirst.Value
                Data.Prescriber_Simplified_Name1 = NV.Progressive(ReductionLevel.MiddleAsInitialsWithTitle).StandardWithTitles.LastFirst.Value
                Data.Prescriber_Simplified_Name2 = NV.Progressive(ReductionLevel.FullMiddleNoTitles).Standard.LastFirst.Value
                Data.Prescriber_Simplified_Name3 = NV.Progressive(ReductionLevel.MiddleAsInitials).Standard.LastFirst.Value
                Data.Prescriber_Simplified_Name4 = NV.Progressive(ReductionLevel.NoMiddleInitials).Standard.LastFirst.Value
                Data.Prescriber_Simplified_Name5 = NV.Progressive(ReductionLevel.FirstLastOnly).Standard.LastFirst.Value
                Data.Prescriber_Simplified_Name6 = NV.Progressive(ReductionLevel.Minimal).Standard.LastFirst.Value


            Case 1
                Data.Prescriber_FullName = NV.Progressive(ReductionLevel.FullDetail).StandardWithTitles.LastFirst.Value
                Data.Prescriber_Simplified_Name1 = NV.Progressive(ReductionLevel.MiddleAsInitialsWithTitle).StandardWithTitles.LastFirst.Value
                Data.Prescriber_Simplified_Name2 = NV.Progressive(ReductionLevel.FullMiddleNoTitles).Standard.LastFirst.Value
                Data.Prescriber_Simplified_Name3 = NV.Progressive(ReductionLevel.MiddleAsInitials).Standard.LastFirst.Value
                Data.Prescriber_Simplified_Name4 = NV.Progressive(ReductionLevel.NoMiddleInitials).Standard.LastFirst.Value
                Data.Prescriber_Simplified_Name5 = NV.Progressive(ReductionLevel.FirstLastOnly).Standard.LastFirst.Value
                Data.Prescriber_Simplified_Name6 = NV.Progressive(ReductionLevel.Minimal).Standard.LastFirst.Value

        End Select
        Return Data
    End Function
    ''' <summary>
    ''' A blank schedule or 'N' is never allowed. Otherwise level L accepts schedules '1' through
    ''' L+1: level 2 accepts '1', '2' and '3' but not '4'. Levels outside 0 to 4 and schedules other
    ''' than the digits 1 to 5 give False; the comparison is exact, so ' 2' with a leading space
    ''' fails.
    ''' </summary>
    Public Function CDR_Valid_Controlled_Med(CtrlDrug_CSA_Level As Integer, CSA_Schedule As String) As Boolean
        If CSA_Schedule.Trim.Length > 0 And CSA_Schedule <> "N" Then
            'Patient can have schedule controled medications
            'Check if this med falls in the CSA level limit allowed by the patient
            If (CtrlDrug_CSA_Level = 0 And CSA_Schedule = "1") _
                Or (CtrlDrug_CSA_Level = 1 And (CSA_Schedule = "1" Or CSA_Schedule = "2")) _
                Or (CtrlDrug_CSA_Level = 2 And (CSA_Schedule = "1" Or CSA_Schedule = "2" Or CSA_Schedule = "3")) _
                Or (CtrlDrug_CSA_Level = 3 And (CSA_Schedule = "1" Or CSA_Schedule = "2" Or CSA_Schedule = "3" Or CSA_Schedule = "4")) _
                Or (CtrlDrug_CSA_Level = 4 And (CSA_Schedule = "1" Or CSA_Schedule = "2" Or CSA_Schedule = "3" Or CSA_Schedule = "4" Or CSA_Schedule = "5")) Then
                Return True
            Else
                Return False

            End If
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Serializes an M line: the letter M is written directly before Rx_No with no separator, then
    ''' each field follows with a trailing comma, and commas inside values are replaced by
    ''' Repl_Comma so field positions stay fixed for whatever splits the line. Dates go through
    ''' Std_Date_Format. StrBuild is cleared before use and again after the text is copied out, so
    ''' nothing carries over to the next call.
    ''' </summary>
    Public Function Build_TextLine_From_M_Line(M_Line As M_Line_Struc) As String
        StrBuild.Clear()
        StrBuild.Append("M")
        StrBuild.Append(M_Line.Rx_No.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(M_Line.RX_Name.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(M_Line.RX_Form.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(M_Line.RX_Desc.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(CStr(M_Line.RX_Qty).Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(M_Line.Rx_Instr.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(M_Line.RX_Prescriber.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(M_Line.RX_Intake_Code.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(M_Line.Rx_NDCNo.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(M_Line.Refills.ToString.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(M_Line.Copies.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(M_Line.Drug_Mfg.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(M_Line.Brand_Name.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(M_Line.RX_Batch.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(M_Line.RX_Expiry.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(M_Line.Presc_First_Name.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(M_Line.Presc_Last_Name.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(M_Line.Presc_MI.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(M_Line.Presc_Adr1.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(M_Line.Presc_Adr2.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(M_Line.Presc_City.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(M_Line.Presc_State.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(M_Line.Presc_Zip.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(M_Line.Presc_Phone.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(M_Line.Side_Effects.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(CStr(M_Line.Qty_PRN).Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(Format(M_Line.Rx_StartDate, Std_Date_Format).Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(M_Line.Med_Grouping.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(M_Line.Rx_Imprint.Replace(",", Repl_Comma)).Append(",")
        ' The two empty fields must remain so that every later field keeps its position in the
        ' line.
        StrBuild.Append(",").Append(",") 'Label_Instructions (01 and 02 zero length fields) retired. Had a misplaced rtn delimitation.
        StrBuild.Append(M_Line.AM_Receive_Time.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(M_Line.PM_Receive_Time.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(M_Line.SP_Receive_Time.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(M_Line.HS_Receive_Time.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(M_Line.Generic_Name.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(M_Line.Main_Indication.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(Format(M_Line.Rx_EndDate, Std_Date_Format).Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(M_Line.Profile_Only.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(M_Line.MI_MEDNO.ToString.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(M_Line.AM_HOA.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(M_Line.PM_HOA.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(M_Line.SP_HOA.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(M_Line.HS_HOA.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(M_Line.Orig_Rx_Date.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(M_Line.Presc_ID.ToString).Append(",")
        StrBuild.Append(M_Line.Presc_Fax.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(M_Line.Presc_email.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(Format(M_Line.HoldUntil_Date, Std_Date_Format)).Append(",")
        StrBuild.Append(M_Line.Cautionary_Statement.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(M_Line.Custom_Intake_Time.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(M_Line.Lng_Instr.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(M_Line.Custom1.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(M_Line.Custom2.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(M_Line.Custom3.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(M_Line.SIG_No.ToString().Replace(",", Repl_Comma)).Append(",")

        ' An empty Guid gets a fresh one on each call, written as 32 hex digits with the hyphens
        ' removed, so the same structure serialized twice yields two different identifiers unless
        ' its Guid is set.
        If M_Line.Guid = "" Then
            StrBuild.Append(Guid.NewGuid.ToString.Replace("-", "")).Append(",")
        Else
            StrBuild.Append(M_Line.Guid.ToString).Append(",")
        End If
        ' Treatment is the last field and gets no trailing comma.
        StrBuild.Append(M_Line.Treatment)
        Dim ToReturn As String = StrBuild.ToString
        StrBuild.Clear()
        Return ToReturn
    End Function
    ''' <summary>
    ''' Maps a Med_Info_Struc onto an M line starting from the values Reset_M_Line returns; fields
    ''' not assigned here, such as batch, expiry, grouping and the prescriber name and address
    ''' parts, keep those values. Numeric source values are turned into strings, Copies is set to 1
    ''' and the four HOA fields are blanked.
    ''' </summary>
    Public Function Build_M_Line_From_MedInfo_Struc(M_Line As Med_Info_Struc) As M_Line_Struc
        Dim MedLine As M_Line_Struc = Reset_M_Line()
        MedLine.Rx_No = M_Line.RXNO
        MedLine.RX_Name = M_Line.NAME
        MedLine.RX_Form = M_Line.DRUG_FORM
        MedLine.RX_Desc = M_Line.DESCRIPTION
        MedLine.RX_Qty = CStr(M_Line.RX_Qty)
        MedLine.Rx_Instr = M_Line.INSTRUCTIONS
        MedLine.RX_Prescriber = M_Line.PRESCRIBER
        MedLine.RX_Intake_Code = M_Line.INTAKE_Code
        MedLine.Rx_NDCNo = M_Line.NDC
        MedLine.Refills = M_Line.REFILLS.ToString
        MedLine.Copies = 1
        MedLine.Drug_Mfg = M_Line.MANUFACTURER
        MedLine.Brand_Name = M_Line.BRAND_NAME
        MedLine.Side_Effects = M_Line.Side_Effects
        MedLine.Qty_PRN = M_Line.PRN_QTY
        MedLine.Rx_StartDate = M_Line.START_DATE
        MedLine.Rx_Imprint = M_Line.IMPRINT
        MedLine.AM_Receive_Time = M_Line.AM_RECEIVED
        MedLine.PM_Receive_Time = M_Line.PM_RECEIVED
        MedLine.SP_Receive_Time = M_Line.SP_RECEIVED
        MedLine.HS_Receive_Time = M_Line.HS_RECEIVED
        MedLine.Generic_Name = M_Line.GENERIC
        MedLine.Main_Indication = M_Line.MAIN_INDICATION
        MedLine.Rx_EndDate = M_Line.END_DATE
        MedLine.Profile_Only = M_Line.PROFILE_ONLY
        MedLine.Treatment = M_Line.Treatment
        MedLine.MI_MEDNO = M_Line.Med_No.ToString
        MedLine.AM_HOA = ""
        MedLine.PM_HOA = ""
        MedLine.SP_HOA = ""
        MedLine.HS_HOA = ""
        MedLine.Orig_Rx_Date = M_Line.Orig_Rx_Date
        MedLine.Presc_ID = M_Line.Presc_ID.ToString
        MedLine.HoldUntil_Date = M_Line.HOLD_DATE
        MedLine.Cautionary_Statement = M_Line.Cautionary_Statement
        MedLine.Custom_Intake_Time = M_Line.Custom_Intake_Time
        MedLine.Lng_Instr = M_Line.Lng_Instr
        MedLine.Custom1 = M_Line.Custom1
        MedLine.Custom2 = M_Line.Custom2
        MedLine.Custom3 = M_Line.Custom3
        MedLine.SIG_No = M_Line.Sig_NO.ToString
        MedLine.Guid = M_Line.Guid
        MedLine.Treatment = M_Line.Treatment
        Return MedLine
    End Function
    ''' <summary>
    ''' Serializes an F line the same way as the M line: 'F' directly followed by FileNo,
    ''' comma-separated fields with inner commas replaced by Repl_Comma, dates through
    ''' Std_Date_Format, and no trailing comma after Split_Pack_No. It uses the same StrBuild
    ''' member, cleared before and after.
    ''' </summary>
    Public Function Build_TextLine_From_F_Line(F_line As F_Line_Struc) As String
        StrBuild.Clear()
        StrBuild.Append("F").Append(F_line.FileNo.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(F_line.LastName.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(F_line.FirstName.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(F_line.BirthName.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(F_line.BirthDate.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(F_line.Adr1.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(F_line.Adr2.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(F_line.City.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(F_line.State.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(F_line.Zip.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(F_line.Phone.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(Format(F_line.FirstDay, Std_Date_Format)).Append(",")
        StrBuild.Append(F_line.NbDays.ToString).Append(",")
        StrBuild.Append(F_line.Language.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(F_line.Location.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(F_line.Facility.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(F_line.Allergies.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(F_line.Diagnosis.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(F_line.Other.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(F_line.Gender.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(F_line.Patient_Doctor.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(F_line.Custom_Intake_Times.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(F_line.Custom_Print_Set.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(F_line.AM_Receive_Time.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(F_line.PM_Receive_Time.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(F_line.SP_Receive_Time.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(F_line.HS_Receive_Time.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(Format(F_line.Fill_Date, Std_Date_Format)).Append(",")
        StrBuild.Append(F_line.Specific_Config.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(F_line.Skip_First_Intakes.ToString.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(F_line.MI_IDNO.ToString.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(F_line.Patient_Dr_ID.ToString.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(F_line.Comments.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(F_line.Add_Skip_Dose_End_Of_Cylce.ToString.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(F_line.Guid.ToString.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(F_line.Daycare_Pkg.ToString.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(F_line.Deep_Blister.ToString.Replace(",", Repl_Comma)).Append(",")
        StrBuild.Append(F_line.Split_Pack_No.ToString.Replace(",", Repl_Comma))
        Dim ToReturn As String = StrBuild.ToString
        StrBuild.Clear()
        Return ToReturn
    End Function
    ''' <summary>
    ''' Returns the key structure in its no-license state: empty key and functions, zero duration,
    ''' status 'I', start date today, the message 'No License Found', and neither EULA nor BAA
    ''' accepted.
    ''' </summary>
    Public Function Reset_License() As Zentaza_Key
        Dim D_K As New Zentaza_Key
        D_K.Key = ""
        D_K.Acquired_Date = #1/1/2000#
        D_K.Duration = 0
        D_K.Fonctions = ""
        D_K.Location = "L"
        D_K.Msg = "No License Found"
        D_K.Start_Date = Today
        D_K.Status = "I"c
        D_K.WorkStation = ""
        D_K.EULA_Accepted = False
        D_K.EULA_Accepted_By = ""
        D_K.EULA_Accepted_Time = #1/1/2000#
        D_K.EULA_Accepted_WSName = ""
        D_K.EULA_Free_Time = -1
        D_K.BAA_Accepted = False
        D_K.BAA_Accepted_By = ""
        D_K.BAA_Accepted_Time = #1/1/2000#
        D_K.BAA_Accepted_WSName = ""
        D_K.About_To_Expire = False
        D_K.Support_Type = "A"
        Return D_K
    End Function



    ''' <summary>
    ''' Returns an A line with both intake fields set to empty strings.
    ''' </summary>
    Public Function Reset_A_Line() As A_Line_Struc
        Dim Line As A_Line_Struc
        Line.Add_Intake_Code = ""
        Line.Add_Intake_Time = ""
        Return Line
    End Function

End Class
