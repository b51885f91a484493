' Prepares the form when it loads and supplies the drawing helpers its previews use. Load reads
' the configuration and builds the shared fonts, string formats, logos, intake-time icons,
' date-format samples and placeholder pharmacy and facility data. The font and print helpers
' depend on that state: Set_New_Font reads Config.Std, which Load sets to the first standard
' configuration, and Print_Information draws human-readable barcode text with ArialNarrow6Reg,
' which Load creates. The handler add/remove pairs let callers edit the grids in bulk without
' triggering refreshes or selection logic, then reattach the handlers.
Imports System.Drawing.Image
Imports System.Globalization

Partial Public Class CS_Maker
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Pairs with Add_Redraw_Handlers. Each AddHandler adds another subscription, so callers must
    ''' alternate the two; two Adds in a row make every cell edit refresh twice.
    ''' </summary>
    Public Sub Remove_Redraw_Handlers()
        RemoveHandler Me.dgvBlist.CellEndEdit, AddressOf Redraw_Blisters
        RemoveHandler Me.dgvHdr1.CellEndEdit, AddressOf Redraw_Top_Grid
        RemoveHandler Me.dgvHDR2.CellEndEdit, AddressOf Redraw_Top_Grid
        RemoveHandler Me.dgvTopHD.CellEndEdit, AddressOf Redraw_Top_Hdr
    End Sub
    ''' <summary>
    ''' Both header grids feed the same Redraw_Top_Grid, so an edit in either one repaints
    ''' dgv_hdr2_1.
    ''' </summary>
    Public Sub Add_Redraw_Handlers()
        AddHandler Me.dgvBlist.CellEndEdit, AddressOf Redraw_Blisters
        AddHandler Me.dgvHdr1.CellEndEdit, AddressOf Redraw_Top_Grid
        AddHandler Me.dgvHDR2.CellEndEdit, AddressOf Redraw_Top_Grid
        AddHandler Me.dgvTopHD.CellEndEdit, AddressOf Redraw_Top_Hdr
    End Sub
    ''' <summary>
    ''' Covers five grids, including dgvPRN, which has no counterpart in the redraw pair.
    ''' </summary>
    Public Sub Remove_DGV_Handlers()
        RemoveHandler Me.dgvBlist.SelectionChanged, AddressOf dgvBlist_SelectionChanged
        RemoveHandler Me.dgvHdr1.SelectionChanged, AddressOf dgvHdr1_SelectionChanged
        RemoveHandler Me.dgvHDR2.SelectionChanged, AddressOf dgvHdr2_SelectionChanged
        RemoveHandler Me.dgvTopHD.SelectionChanged, AddressOf dgvTopHD_SelectionChanged
        RemoveHandler Me.dgvPRN.SelectionChanged, AddressOf dgvPRN_SelectionChanged
    End Sub
    Public Sub Add_DGV_Handlers()
        AddHandler Me.dgvBlist.SelectionChanged, AddressOf dgvBlist_SelectionChanged
        AddHandler Me.dgvHdr1.SelectionChanged, AddressOf dgvHdr1_SelectionChanged
        AddHandler Me.dgvHDR2.SelectionChanged, AddressOf dgvHdr2_SelectionChanged
        AddHandler Me.dgvTopHD.SelectionChanged, AddressOf dgvTopHD_SelectionChanged
        AddHandler Me.dgvPRN.SelectionChanged, AddressOf dgvPRN_SelectionChanged
    End Sub
    ''' <summary>
    ''' Declared with plain EventArgs, so VB's relaxed delegate conversion lets it be attached to
    ''' CellEndEdit.
    ''' </summary>
    Public Sub Redraw_Top_Grid(ByVal sender As Object, ByVal e As EventArgs)
        Me.dgv_hdr2_1.Refresh()
    End Sub
    Public Sub Redraw_Top_Hdr(ByVal sender As Object, ByVal e As EventArgs)
        Me.TopHdr.Refresh()
    End Sub

    ''' <summary>
    ''' The returned image depends only on Patient_Photo: if it is set it is returned, otherwise the
    ''' embedded resource image is returned. None of the arguments change which image comes back.
    ''' </summary>
    Function Find_Photo(ByVal File_ID As String, ByVal LastName As String, ByVal firstname As String, ByVal BirthDate As String, ByVal IDNO As Integer) As Image
        Dim Curr_Time As String = Now()
        Dim FullName As String = LastName.Trim() & F_Line.FirstName.Trim()
        Dim Notfound As Image = Nothing


        If Patient_Photo IsNot Nothing Then   'Check to see if we can find the Patient's Photo. 
            Return Patient_Photo
        Else
            Notfound = My.Resources._1464572
            Return Notfound
        End If

    End Function

    ''' <summary>
    ''' Returns the culture of the first Language_List entry whose Abbrev matches Langue, ignoring
    ''' case and surrounding spaces, and whose Culture is non-blank. For example, Langue " fr "
    ''' matches Abbrev "FR". With no match, or an empty list, it returns en-US. A Culture name .NET
    ''' does not recognise makes the CultureInfo constructor throw.
    ''' </summary>
    Function GetCulture() As CultureInfo
        Dim Df As New CultureInfo("en-US")

        For I As Integer = 0 To Cmn_NonSQL.Language_List.Count - 1
            If Cmn_NonSQL.Language_List(I).Abbrev.ToUpper.Trim = Langue.ToUpper.Trim AndAlso Cmn_NonSQL.Language_List(I).Culture.Trim.Length > 0 Then
                Return New CultureInfo(Cmn_NonSQL.Language_List(I).Culture)
            End If
        Next
        Return Df
    End Function

    'This rountine is a little dummy proof by always giving us some type of date.  
    Function Format_NLS(ByVal Date_In As Date, ByVal Formatting As String, ByVal Max_Lenth As Integer) As String
        Try
            ' An invalid custom format string makes ToString throw FormatException, which drops
            ' through to the ISO-style fallback below.
            Format_NLS = Date_In.ToString(Formatting, GetCulture)
        Catch ex As Exception
            Format_NLS = Date_In.ToString("yyyy-MM-dd", GetCulture)
        End Try

        ' A negative Max_Lenth means no limit. Zero yields an empty string. For example, "dddd" on
        ' a Friday in en-US gives "Friday", and Max_Lenth 3 cuts it to "Fri".
        If Format_NLS.Length > Max_Lenth And Max_Lenth > -1 Then Format_NLS = Format_NLS.Substring(0, Max_Lenth)
    End Function

    ''' <summary>
    ''' Fnt_Style only matches the exact uppercase strings "BOLD" and "ITALIC"; anything else,
    ''' including "Bold", gives Regular. The default Unit of World acts as a marker: it selects the
    ''' three-argument Font constructor, which measures in points. A caller therefore cannot
    ''' actually get a World-unit font from this method.
    ''' </summary>
    Function Set_New_Font(ByVal FontName As String, ByVal Size As Integer, ByVal Fnt_Style As String, Optional ByVal Unit As GraphicsUnit = GraphicsUnit.World,
                          Optional ByVal GdiCharSet As Byte = 0, Optional ByVal GdiVerticalFont As Boolean = False) As Font
        Dim FntStyle As FontStyle = FontStyle.Regular
        Dim xFont As Font

        If Fnt_Style = "BOLD" Then
            FntStyle = FontStyle.Bold
        ElseIf Fnt_Style = "ITALIC" Then
            FntStyle = FontStyle.Italic
        End If

        ' The match is case-insensitive and can occur anywhere in the name.
        ' Config.Std.Blister_Font picks one of five embedded fonts. Any other number falls to Case
        ' Else, which passes the placeholder name itself to Font, and GDI+ then substitutes a
        ' default family.
        If FontName.ToUpper().Contains("CONFIG BLISTER") Then
            Select Case Config.Std.Blister_Font
                Case 1
                    Return CustomFont.GetInstance(My.Resources.Font1, "BF1", Size, FntStyle)
                Case 2
                    Return CustomFont.GetInstance(My.Resources.Font2, "BF2", Size, FntStyle)
                Case 3
                    Return CustomFont.GetInstance(My.Resources.Font3, "BF3", Size, FntStyle)
                Case 4
                    Return CustomFont.GetInstance(My.Resources.Font4, "BF4", Size, FntStyle)
                Case 5
                    Return CustomFont.GetInstance(My.Resources.Font5, "BF5", Size, FntStyle)

                Case Else
                    Return New Font(FontName, Size, FntStyle)
            End Select

        End If
        ' Unlike the blister branch, the embedded-font cases ignore Size and use
        ' Config.Std.Grid_Font_Size.
        If FontName.ToUpper().Contains("CONFIG GRID") Then
            Select Case Config.Std.Grid_Font
                Case 1
                    Return CustomFont.GetInstance(My.Resources.Font1, "BF1", Config.Std.Grid_Font_Size, FntStyle)
                Case 2
                    Return CustomFont.GetInstance(My.Resources.Font2, "BF2", Config.Std.Grid_Font_Size, FntStyle)
                Case 3
                    Return CustomFont.GetInstance(My.Resources.Font3, "BF3", Config.Std.Grid_Font_Size, FntStyle)
                Case 4
                    Return CustomFont.GetInstance(My.Resources.Font4, "BF4", Config.Std.Grid_Font_Size, FntStyle)
                Case 5
                    Return CustomFont.GetInstance(My.Resources.Font5, "BF5", Config.Std.Grid_Font_Size, FntStyle)
                Case Else
                    Return New Font(FontName, Size, FntStyle)
            End Select

        End If

        ' The barcode font names are compared exactly and case-sensitively. Both barcode fonts are
        ' always Regular, whatever style was requested.
        If FontName = "3_of_9" Then
            Return CustomFont.GetInstance(My.Resources.FRE3OF9X, "3OF9", Size, FontStyle.Regular)
        ElseIf FontName = "Code 128" Then
            Return CustomFont.GetInstance(My.Resources.code128, "128", Size, FontStyle.Regular)
        Else : If Unit = GraphicsUnit.World Then
                Return New Font(FontName, Size, FntStyle)
            Else
                xFont = New Font(FontName, Size, FntStyle, Unit, GdiCharSet, GdiVerticalFont)
                Return xFont
            End If

        End If
    End Function

    ''' <summary>
    ''' Draws Info at the given point in black. Blank or whitespace Info draws nothing. For Korean,
    ''' the text is drawn in Arial Unicode MS with the same size, style and unit, and the method
    ''' returns early, so barcode fonts are never applied in that case. "NO_HR" as Data_Type
    ''' suppresses the human-readable line under a barcode.
    ''' </summary>
    Sub Print_Information(ByRef g As Graphics, ByVal Info As String, ByVal LeFont As Drawing.Font, ByVal Loc_X As Integer, ByVal Loc_y As Integer,
                          ByVal PrintFormat As StringFormat, ByVal Data_Type As String, Optional ByVal Lang As String = "EN")
        Dim Curr_Time As String = Now()
        Dim I As Integer


        If Lang = "KO" Then
            Dim tempFont As Font = New Font("Arial Unicode MS", LeFont.Size, LeFont.Style, LeFont.Unit, LeFont.GdiCharSet, LeFont.GdiVerticalFont)
            g.DrawString(Info, tempFont, Brushes.Black, Loc_X, Loc_y, PrintFormat)
            tempFont.Dispose()
            Exit Sub
        End If


        If LeFont.Name.ToUpper.Contains("3_OF_9") Then           'ADMIN_3_of_9 , IDNO_3_of_9 , SSN_3_of_9 , DOB_3_of_9 , D1_3_of_9
            ' The asterisks are the Code 39 start/stop characters. Height is a Single and is
            ' rounded into the Integer, so 30.4 - 2 gives 28. The caption is placed that far below
            ' Loc_y, just under the bars.
            I = g.MeasureString("*" & Info & "*", LeFont).Height - 2
            If Info.Trim.Length > 0 Then
                g.DrawString("*" & Info & "*", LeFont, Brushes.Black, Loc_X, Loc_y, PrintFormat)
                If Data_Type <> "NO_HR" Then g.DrawString(Info, ArialNarrow6Reg, Brushes.Black, Loc_X, Loc_y + I, PrintFormat)
            End If
        ElseIf LeFont.Name.ToUpper.ToString.StartsWith("CODE 128") Then
            ' LeFont.Size is rounded to Set_New_Font's Integer Size. The style argument has no
            ' effect, because the "Code 128" branch always returns Regular.
            Dim tempFont As Font = Set_New_Font("Code 128", LeFont.Size, LeFont.Style, LeFont.Unit, LeFont.GdiCharSet, LeFont.GdiVerticalFont)
            Dim tempString As String = BarCode.BarcodeConverter128.StringToBarcode(Info)
            I = g.MeasureString(tempString, tempFont).Height - 4
            ' XI is half the barcode's width, for example 60 for a width of 120. Drawing the
            ' caption centred at Loc_X + XI places it under the middle of the bars when
            ' PrintFormat is near-aligned.
            Dim XI As Integer = g.MeasureString(tempString, tempFont).Width / 2
            If Info.Trim.Length > 0 Then
                g.DrawString(tempString, tempFont, Brushes.Black, Loc_X, Loc_y, PrintFormat)
                If Data_Type <> "NO_HR" Then
                    ' The clone lets the alignment change without altering the caller's
                    ' StringFormat.
                    Dim tFormat As StringFormat = PrintFormat.Clone
                    tFormat.Alignment = StringAlignment.Center
                    g.DrawString(Info, ArialNarrow6Reg, Brushes.Black, Loc_X + XI, Loc_y + I, tFormat)
                    tFormat.Dispose()
                End If
            End If
            tempFont.Dispose()
        Else
            If Info.Trim.Length > 0 Then g.DrawString(Info, LeFont, Brushes.Black, Loc_X, Loc_y, PrintFormat)
        End If
    End Sub
    ''' <summary>
    ''' Copies the first pharmacy entry and its first pharmacist, so both lists must have at least
    ''' one element. Blank fields are then replaced with placeholder text so previews show
    ''' something. DEA and fax are overwritten only when non-blank; otherwise they keep their
    ''' previous values and get no placeholder.
    ''' </summary>
    Sub Load_Default_Pharm_Info()
        pharmName = Config.Common.Pharm_Info(0).Pharm_Name
        pharmAdr1 = Config.Common.Pharm_Info(0).Pharm_Adr1
        pharmAdr2 = Config.Common.Pharm_Info(0).Pharm_Adr2
        pharmCity = Config.Common.Pharm_Info(0).Pharm_City
        pharmState = Config.Common.Pharm_Info(0).Pharm_State
        pharmZip = Config.Common.Pharm_Info(0).Pharm_Zip
        pharmPhone = Config.Common.Pharm_Info(0).Pharm_Phone
        pharmacist = Config.Common.Pharm_Info(0).Pharmacist(0).Pharmacist
        If Config.Common.Pharm_Info(0).Pharm_DEA.Trim.Length > 0 Then pharm_DEA = Config.Common.Pharm_Info(0).Pharm_DEA
        If Config.Common.Pharm_Info(0).Pharm_Fax.Trim.Length > 0 Then pharm_Fax = Config.Common.Pharm_Info(0).Pharm_Fax

        If pharmName.Trim.Length = 0 Then pharmName = "Pharmacy_Name"
        If pharmAdr1.Trim.Length = 0 Then pharmAdr1 = "Pharm_Address1"
        If pharmAdr2.Trim.Length = 0 Then pharmAdr2 = "Pharm_Address2"
        If pharmCity.Trim.Length = 0 Then pharmCity = "Pharm_City"
        If pharmState.Trim.Length = 0 Then pharmState = "ST"
        If pharmZip.Trim.Length = 0 Then pharmZip = "90210"
        If pharmPhone.Trim.Length = 0 Then pharmPhone = "(555) 555-5555"
        If pharmacist.Trim.Length = 0 Then pharmacist = "Pharmacist Name"
    End Sub

    ''' <summary>
    ''' Order matters here. Fonts and string formats come first. The configuration must load before
    ''' Load_Default_Pharm_Info and before any Set_New_Font call that reads Config.Std.
    ''' </summary>
    Private Sub CS_Maker_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Icon = Common.Get_App_Icon(False)
        ' Releases a 6-point font left from an earlier load before it is recreated below.
        If ArialNarrow6Reg IsNot Nothing Then ArialNarrow6Reg.Dispose()

        cb_FontName.Items.Clear()
        cb_FontName.Items.AddRange(Other_FontName)
        ' Index 1 requires Other_FontName to hold at least two entries; otherwise assignment
        ' throws ArgumentOutOfRangeException.
        cb_FontName.SelectedIndex = 1
        cb_FontStyle.Items.Clear()
        cb_FontStyle.Items.AddRange(lFontStyle)
        cb_FontStyle.SelectedIndex = 0
        ArialNarrow6Reg = New System.Drawing.Font("Arial Narrow", 6, FontStyle.Regular)
        ArialNarrow8Reg = New System.Drawing.Font("Arial Narrow", 8, FontStyle.Regular)
        ArialNarrow9Reg = New System.Drawing.Font("Arial Narrow", 9, FontStyle.Regular)
        cb_format.Tag = ""
        Generic_Orient.Alignment = StringAlignment.Near
        Generic_Orient.LineAlignment = StringAlignment.Near
        Center_Orient.Alignment = StringAlignment.Center
        Center_Orient.LineAlignment = StringAlignment.Center
        Left_Orient.Alignment = StringAlignment.Near
        Left_Orient.LineAlignment = StringAlignment.Near
        Right_Orient.Alignment = StringAlignment.Far
        Right_Orient.LineAlignment = StringAlignment.Near


        ' Config_List is filled in the same order as Full_Config.Std, so a list index equals a Std
        ' index. Selecting index 0 further down matches Config.Std = Std(0) set here.
        Common.Exec_Load_Config(Full_Config, True, True, True, False, -1)
        Config.Common = Full_Config.Common
        Config.Std = Full_Config.Std(0)
        Config_List.Items.Clear()
        For I = 0 To Full_Config.Std.Count - 1
            Config_List.Items.Add(Full_Config.Std(I).Config_Name)
        Next
        Load_Default_Pharm_Info()
        Call Get_All_Custom_Sets()
        AddHandler Me.Resize, AddressOf CS_Maker_Resize
        Read_DataFile()


        ' Each entry shows one layout rendered with the same sample date, so the choices can be
        ' compared side by side. The list is only appended to here, never cleared.
        Date_Format_List.Add("Jan 31")
        Date_Format_List.Add("Jan-31, 2020")
        Date_Format_List.Add("January 31")
        Date_Format_List.Add("January 31, 2020")

        Date_Format_List.Add("Fri Jan-31")
        Date_Format_List.Add("Fri Jan-31, 2020")
        Date_Format_List.Add("Fri January 31")
        Date_Format_List.Add("Fri January 31, 2020")

        Date_Format_List.Add("Friday Jan-31")
        Date_Format_List.Add("Friday Jan-31, 2020")
        Date_Format_List.Add("Friday January 31")
        Date_Format_List.Add("Friday January 31, 2020")

        Date_Format_List.Add("2020/01/31")
        Date_Format_List.Add("01/31/2020")
        Date_Format_List.Add("31/01/2020")
        Date_Format_List.Add("Fri 2020/01/31")
        Date_Format_List.Add("Friday 2020/01/31")
        Date_Format_List.Add("Fri 01/31/ 2020")
        Date_Format_List.Add("Friday 01/31/2020")
        Date_Format_List.Add("Fri 31/01/2020")
        Date_Format_List.Add("Friday 31/01/2020")
        Date_Format_List.Add("Fri")
        Date_Format_List.Add("Friday")
        Date_Format_List.Add("Fri 31")
        Date_Format_List.Add("Friday 31")
        Date_Format_List.Add("Fri 31/01")
        Date_Format_List.Add("Friday 31/01")
        Date_Format_List.Add("Fri 01/31")
        Date_Format_List.Add("Friday 01/31")

        Date_Format_List.Add("Jan-31 Fri")
        Date_Format_List.Add("Jan-31, 2020 Fri")
        Date_Format_List.Add("January 31 Fri")
        Date_Format_List.Add("January 31, 2020 Fri")

        Date_Format_List.Add("Jan-31 Friday")
        Date_Format_List.Add("Jan-31, 2020 Friday")
        Date_Format_List.Add("January 31 Friday")
        Date_Format_List.Add("January 31, 2020 Friday")
        Date_Format_List.Add("2020/01/31 Fri")
        Date_Format_List.Add("2020/01/31 Friday")
        Date_Format_List.Add("01/31/ 2020 Fri")
        Date_Format_List.Add("01/31/2020 Friday")
        Date_Format_List.Add("31/01/2020 Fri")
        Date_Format_List.Add("31/01/2020 Friday")
        Date_Format_List.Add("31 Fri")
        Date_Format_List.Add("31 Friday")
        Date_Format_List.Add("31/01 Fri")
        Date_Format_List.Add("31/01 Friday")
        Date_Format_List.Add("01/31 Fri")
        Date_Format_List.Add("01/31 Friday")


        If PharmLogo IsNot Nothing Then PharmLogo.Dispose()

        ' The app logo is set first so PharmLogo is never left empty. If Get_DB_Image throws, or
        ' returns Nothing so the Tag assignment throws, the Catch restores the app logo. Tag keeps
        ' the configured file name.
        PharmLogo = Common.Get_App_Logo("App_Logo")
        Try
            PharmLogo = Common.Get_DB_Image(Config.Common.LogoFileName)
            PharmLogo.Tag = Config.Common.LogoFileName
        Catch ex As Exception
            PharmLogo = Common.Get_App_Logo("App_Logo")
        End Try

        App_Logo = Common.Get_App_Logo("")


        ' Intake times are established before the five icons. Icon slots go 0 morning, 1 noon, 2
        ' evening, 3 bedtime, 4 PRN, matching the AM, PM, SP, HS and PRN settings.
        Establish_Intake_Times()

        ' Each slot tries the database image named in the configuration. A blank name, a Nothing
        ' result or an exception all fall back to the embedded resource, so every slot ends up
        ' non-null before its Tag is set.
        If Config.Common.Icon_AM.Trim.Length > 0 Then
            Try
                Intake_Time_Icons(0) = Common.Get_DB_Image(Config.Common.Icon_AM)
                If Intake_Time_Icons(0) Is Nothing Then Intake_Time_Icons(0) = CType(My.Resources.morning.Clone(), System.Drawing.Image)
            Catch ex As Exception
                Intake_Time_Icons(0) = CType(My.Resources.morning.Clone(), System.Drawing.Image)
            End Try

        Else
            Intake_Time_Icons(0) = CType(My.Resources.morning.Clone(), System.Drawing.Image)
        End If
        Intake_Time_Icons(0).Tag = "Icon Morning"

        If Config.Common.Icon_PM.Trim.Length > 0 Then
            Try
                Intake_Time_Icons(1) = Common.Get_DB_Image(Config.Common.Icon_PM)
                If Intake_Time_Icons(1) Is Nothing Then Intake_Time_Icons(1) = CType(My.Resources.Noon.Clone(), System.Drawing.Image)
            Catch ex As Exception
                Intake_Time_Icons(1) = CType(My.Resources.Noon.Clone(), System.Drawing.Image)
            End Try

        Else
            Intake_Time_Icons(1) = CType(My.Resources.Noon.Clone(), System.Drawing.Image)
        End If
        Intake_Time_Icons(1).Tag = "Icon Noon"

        If Config.Common.Icon_SP.Trim.Length > 0 Then
            Try
                Intake_Time_Icons(2) = Common.Get_DB_Image(Config.Common.Icon_SP)
                If Intake_Time_Icons(2) Is Nothing Then Intake_Time_Icons(2) = CType(My.Resources.Evening.Clone(), System.Drawing.Image)
            Catch ex As Exception
                Intake_Time_Icons(2) = CType(My.Resources.Evening.Clone(), System.Drawing.Image)
            End Try
        Else
            Intake_Time_Icons(2) = CType(My.Resources.Evening.Clone(), System.Drawing.Image)
        End If
        Intake_Time_Icons(2).Tag = "Icon Evening"

        If Config.Common.Icon_HS.Trim.Length > 0 Then
            Try
                Intake_Time_Icons(3) = Common.Get_DB_Image(Config.Common.Icon_HS)
                If Intake_Time_Icons(3) Is Nothing Then Intake_Time_Icons(3) = CType(My.Resources.BedTime.Clone(), System.Drawing.Image)
            Catch ex As Exception
                Intake_Time_Icons(3) = CType(My.Resources.BedTime.Clone(), System.Drawing.Image)
            End Try
        Else
            Intake_Time_Icons(3) = CType(My.Resources.BedTime.Clone(), System.Drawing.Image)
        End If
        Intake_Time_Icons(3).Tag = "Icon BedTime"

        If Config.Common.Icon_PRN.Trim.Length > 0 Then
            Try
                Intake_Time_Icons(4) = Common.Get_DB_Image(Config.Common.Icon_PRN)
                If Intake_Time_Icons(4) Is Nothing Then Intake_Time_Icons(4) = My.Resources.prnicon
            Catch ex As Exception
                Intake_Time_Icons(4) = My.Resources.prnicon
            End Try
        Else
            Intake_Time_Icons(4) = My.Resources.prnicon
        End If
        Intake_Time_Icons(4).Tag = "Icon PRN"

        ' Sample facility values so previews have facility text before real data is chosen.
        Facility_Info.Facility_Adr1 = "438 River Street"
        Facility_Info.Facility_Adr2 = "Suite #123"
        Facility_Info.Facility_City = "Springfield"
        Facility_Info.Facility_Config = "-- Default --"
        Facility_Info.Facility_Custom_Set = "-- Default --"
        Facility_Info.Facility_Date_Format = 0
        Facility_Info.Facility_name = "Elders Facility"
        Facility_Info.Facility_Phone = "(999)555-1111"
        Facility_Info.Facility_State = "NY"
        Facility_Info.Facility_Zip = "01245"


        dgvTopHD.ClearSelection()
        dgvHdr1.ClearSelection()
        dgvHDR2.ClearSelection()
        dgvPRN.ClearSelection()
        dgvBlist.ClearSelection()
        Me.TabControl1.SelectedIndex = 0
        ' Setting SelectedIndex to 0 when it is already 0 raises no SelectedIndexChanged event, so
        ' the handler is called directly. The handler receives Nothing for its event arguments.
        TabControl1_SelectedIndexChanged(Me.TabControl1, Nothing)

        Config_List.SelectedIndex = 0

        ' Selects the first header row only when the grid has rows, since Rows(0) would otherwise
        ' throw.
        If dgvTopHD.RowCount > 0 Then
            dgvTopHD.CurrentCell = dgvTopHD.Rows(0).Cells(0)
            dgvTopHD.Rows(0).Selected = True
        End If

        ' Width is fixed at 1024 on screens at least that wide; height is left unchanged.
        If Screen.PrimaryScreen().Bounds.Width >= 1024 Then
            Me.Size = New Size(1024, Me.Size.Height)
        End If
        ' Every column of both header grids is locked, then C_MaxWidth is reopened, so it is the
        ' only column whose edits reach the CellEndEdit redraw handlers.
        For I As Integer = 0 To dgvHDR2.ColumnCount - 1
            dgvHDR2.Columns(I).ReadOnly = True
        Next
        For I As Integer = 0 To dgvHdr1.ColumnCount - 1
            dgvHdr1.Columns(I).ReadOnly = True
        Next
        dgvHDR2.Columns(C_MaxWidth).ReadOnly = False
        dgvHdr1.Columns(C_MaxWidth).ReadOnly = False
    End Sub

End Class
