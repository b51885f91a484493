' A report dialog for a pill rack. The user picks one of five reports and a date range, and the
' dialog prints the chosen report through a print preview. Each report is built in two phases.
' First, a Calcpage_ method lays out the whole report by calling the *_Soft methods. These store
' every text line, line, box and image as a Report_Info_Struc entry tagged with the page it
' belongs to. Then, for each PrintPage event, Print_Label replays the entries of the current page
' through the direct drawing methods. Report_Info_List, Report_Info_No, PageNo and the shared
' Orient format tie the two phases together. New_Print_Document must run before each preview or
' print so the list is released and the layout is rebuilt.
Imports Common.SQL_Cls

Public Class Reports_PTL


    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only the first checked report in this order is handled, because each branch exits after
    ''' running. Every branch first runs a Check_ function that counts the matching data and shows a
    ''' message when there is none. The preview opens only when that check returns True.
    ''' </summary>
    Private Sub Rpt_Show_Btn_Click(sender As Object, e As EventArgs) Handles Rpt_Show_Btn.Click

        If Rpt_Batch_Usage.Checked Then
            If Check_Batch_Usage() Then
                PrintPreview_Click()
            End If
            Exit Sub
        End If

        If Rpt_NDC_Usage.Checked Then
            If Check_NDC_Usage() Then
                PrintPreview_Click()
            End If
            Exit Sub
        End If

        If Rpt_Rack_Setup.Checked Then
            If Check_Rack_Setup() Then
                PrintPreview_Click()
            End If
            Exit Sub
        End If

        If Rpt_Replenish_Hist.Checked Then
            If Check_replenish_History() Then
                PrintPreview_Click()
            End If
            Exit Sub
        End If

        If Rpt_About_To_Expire.Checked Then
            If Check_About_To_Expire() Then
                PrintPreview_Click()
            End If
        End If

    End Sub


    ''' <summary>
    ''' One drawing instruction recorded during layout and replayed later by Print_Label. The fields
    ''' that matter depend on Print_Type, and the rest are left Nothing or at their defaults.
    ''' </summary>
    Structure Report_Info_Struc
        'Used to contain information to be printed for the Label
        Dim Line_Info As String 'Line that contains Info
        Dim Line_Loc As PointF 'Location of line to be printed
        Dim BoxLoc As RectangleF
        Dim Point1 As PointF
        Dim Point2 As PointF
        Dim Font_Info As System.Drawing.Font 'Font for text line to be printed
        ''' <summary>
        ''' Print_Label dispatches on this code: "I" text at a point, "F" text in a box, "FR" filled
        ''' box, "DR" box outline, "DE" ellipse, "DL" line, "IM" image.
        ''' </summary>
        Dim Print_Type As String
        Dim LineFormat As StringFormat 'Text format for the text line
        ''' <summary>
        ''' For text entries, "NO_HR" suppresses the readable line under a barcode. For "IM"
        ''' entries, this holds the image tag that Print_Label uses to decide which picture to draw.
        ''' </summary>
        Dim Data_Type As String 'When passing the Bar Code Printing, use this to check for criteria
        Dim Color As Brush
        Dim Color_Name As String


        ''' <summary>
        ''' Page the entry was laid out on. Print_Label draws an entry only while this equals the
        ''' class-level PageNo.
        ''' </summary>
        Dim PageNo As Integer
    End Structure
    ''' <summary>
    ''' Scratch entry that the *_Soft methods fill and then add. Because it is a Structure, List.Add
    ''' stores a copy, so reusing it for the next entry does not change entries already stored.
    ''' </summary>
    Dim Report_Info_Indiv As Report_Info_Struc 'Individual Lable Information
    Dim Report_Info_List As New List(Of Report_Info_Struc) 'List to enter individual labels information to be printed
    ''' <summary>
    ''' Read cursor into Report_Info_List that survives between PrintPage events. Each Calcpage_
    ''' method sets it to 0, and Print_Label advances it entry by entry.
    ''' </summary>
    Dim Report_Info_No As Integer = 0
    ''' <summary>
    ''' During layout, this is the page new entries are assigned to. During printing, it is the page
    ''' Print_Label is drawing. The Calcpage_ methods set it back to 1 when they finish, so printing
    ''' starts at page 1.
    ''' </summary>
    Dim PageNo As Integer = 1

    ''' <summary>
    ''' Logos used by "IM" entries. PharmLogo.Tag is matched against entry tags in Print_Label.
    ''' </summary>
    Public PharmLogo As Image
    Public App_Logo As Image

    ''' <summary>
    ''' Replaced with a new document by New_Print_Document before every preview and every real
    ''' print.
    ''' </summary>
    Private PrintDocument1 As New Drawing.Printing.PrintDocument
    ''' <summary>
    ''' Shared format that the layout code mutates, for example to Center for the report title. The
    ''' *_Soft methods clone it, so each entry keeps the alignment it had when stored.
    ''' </summary>
    Dim Orient As New StringFormat
    ''' <summary>
    ''' Rectangle reused by the rack layouts for the text box and then the photo box of each drug.
    ''' </summary>
    Dim Box1 As RectangleF

    ''' <summary>
    ''' Shared fonts, recreated by Restore_Fonts at the start of every page. The *_Soft methods copy
    ''' the font they receive rather than keeping these references.
    ''' </summary>
    Public ArialNarrow8Reg As Font
    Public ArialNarrow8Bold As Font
    Public ArialNarrow9Reg As Font
    Public ArialNarrow10Reg As Font
    Public ArialNarrow11Reg As Font
    Public ArialNarrow7Reg As Font
    Public ArialNarrow5Reg As Font
    Public ArialNarrow6Reg As Font
    Public ArialNarrow20Reg As Font
    Public ArialNarrow16Reg As Font
    Public ArialNarrow16Bold As Font
    Public Arial10Reg As Font
    Public Arial8Reg As Font
    Public ArialNarrow12Reg As Font
    Public ArialNarrow7Bold As Font
    Public ArialNarrow10Bold As Font
    Public ArialNarrow12bold As Font
    Public ArialNarrow9bold As Font
    Public ArialNarrow11bold As Font
    Public ArialNarrow14Bold As Font
    Public Arial10Bold As Font
    Public Arial12Bold As Font
    Public Arial20Bold As Font

    ''' <summary>
    ''' Builds a fresh document, adjusts the preview dialog's toolbar, then shows the preview
    ''' maximized. Showing the preview raises PrintPage, so the layout and page 1 drawing happen
    ''' inside ShowDialog.
    ''' </summary>
    Public Sub PrintPreview_Click()

        ' Clears entries left from an earlier report and gives the preview a new document with the
        ' PrintPage handler attached.
        New_Print_Document()

        Dim toolBarButton1 As New ToolStripButton()
        PrintPreviewDialog1.Document = PrintDocument1

        ' Detached placeholder. If the dialog holds no control named "toolStrip1", the loops below
        ' work on this empty strip, and the new button is added to a strip that is never shown.
        Dim toolstrip1 As New ToolStrip
        toolstrip1.Name = "wrongToolStrip"

        ' Searches the dialog's own controls for its toolstrip or, if there is one, its ToolBar.
        For Each c In PrintPreviewDialog1.Controls
            If c.Name.ToString = "toolStrip1" Then
                toolstrip1 = c
            ElseIf TypeOf c Is ToolBar Then
                ' Mono's preview has a ToolBar instead, whose own print button prints nothing.
                RemoveHandler CType(c, ToolBar).ButtonClick, AddressOf Mono_Print_Button_Click
                ' Removing before adding keeps exactly one subscription when the same dialog is
                ' shown again.
                AddHandler CType(c, ToolBar).ButtonClick, AddressOf Mono_Print_Button_Click
            End If
        Next

        Dim Have_Created As Boolean = False
        Dim BarNewPrint As New ToolStripButton
        ' The built-in print button is hidden so printing goes through the custom button. A button
        ' named NewPrint_ToolStrip is recognised as one added by an earlier preview.
        For Each toolbar In toolstrip1.Items
            If toolbar.Name.ToString = "printToolStripButton" Then
                toolbar.Visible = False
                toolBarButton1 = toolbar
            ElseIf toolbar.name.ToString = "NewPrint_ToolStrip" Then
                Have_Created = True
                BarNewPrint = toolbar
            End If
        Next

        'add another button to the toolstrip1
        If Have_Created = False Then

            BarNewPrint.Name = "NewPrint_ToolStrip"
            ' Reuses the hidden print button's image index so the replacement looks like the stock
            ' button.
            BarNewPrint.ImageIndex = toolBarButton1.ImageIndex
            BarNewPrint.ToolTipText = "Print Label"
            BarNewPrint.Visible = True

            toolstrip1.Items.Insert(0, BarNewPrint)
            ' Clicking the inserted button prints a newly built document and closes the preview,
            ' via PrintPreviewDialog1_PreviewKeyDown.
            AddHandler BarNewPrint.Click, New EventHandler(AddressOf PrintPreviewDialog1_PreviewKeyDown)

        End If

        PrintPreviewDialog1.WindowState = FormWindowState.Maximized
        PrintPreviewDialog1.Name = "Zentaza Print Preview"
        PrintPreviewDialog1.Focus()
        PrintPreviewDialog1.ShowDialog()


    End Sub

    ''' <summary>
    ''' Click handler for the custom print button, also reached from the ToolBar path. It prints
    ''' without showing a printer dialog and then closes the preview.
    ''' </summary>
    Public Sub PrintPreviewDialog1_PreviewKeyDown(ByVal sender As Object, ByVal e As EventArgs)
        PrintPreviewDialog1.Name = "Print Preview"
        ' Printing goes through Print_From_Memory, which rebuilds the document. The entries drawn
        ' for the preview are discarded and laid out again for the printer.
        Print_From_Memory()
        PrintPreviewDialog1.Close()
    End Sub

    ''' <summary>
    ''' The print button of Mono's preview is the one tagged 0.
    ''' </summary>
    Private Sub Mono_Print_Button_Click(ByVal sender As Object, ByVal e As ToolBarButtonClickEventArgs)
        ' Object.Equals compares type as well as value, so this matches only a Tag holding a boxed
        ' Integer 0. A string "0" or a different numeric type does not match.
        If Equals(e.Button.Tag, 0) Then PrintPreviewDialog1_PreviewKeyDown(sender, e)
    End Sub

    ''' <summary>
    ''' PrintPage handler, called once per page. On the first call the list is empty, so the
    ''' selected report is laid out in full and page 1 is drawn. On later calls the stored entries
    ''' are replayed directly.
    ''' </summary>
    Public Sub pd_PrintPage(ByVal sender As System.Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        ' Fonts are rebuilt per page. Entries already hold their own font copies, so disposing the
        ' shared fonts here does not affect them.
        Restore_Fonts()

        ' A non-empty list means the layout already ran for this document, so only the next page's
        ' entries are drawn.
        If Report_Info_List.Count > 0 Then
            Print_Label(sender, ev)
            Exit Sub
        End If

        ' Lays out every page of the chosen report into Report_Info_List and leaves PageNo at 1
        ' and Report_Info_No at 0.
        If Rpt_Batch_Usage.Checked Then
            Calcpage_Batch_Usage(sender, ev)
        ElseIf Rpt_NDC_Usage.Checked Then
            Calcpage_NDC_Usage(sender, ev)
        ElseIf Rpt_Rack_Setup.Checked Then
            Calcpage_Rack_Setup(sender, ev)
        ElseIf Rpt_Replenish_Hist.Checked Then
            Calcpage_Replenish_History(sender, ev)
        ElseIf Rpt_About_To_Expire.Checked Then
            Calcpage_About_To_Expire(sender, ev)
        End If

        ' Draws page 1 right after layout. Print_Label sets HasMorePages when entries for later
        ' pages remain.
        If Report_Info_List.Count > 0 Then
            Print_Label(sender, ev)
        End If

    End Sub

    ''' <summary>
    ''' Sends a newly built document straight to the printer. The layout reruns in pd_PrintPage
    ''' because New_Print_Document emptied the list.
    ''' </summary>
    Public Sub Print_From_Memory()
        New_Print_Document()
        PrintDocument1.Print()
    End Sub

    ''' <summary>
    ''' Selects the printer's Letter paper if it lists one. Both the printer defaults and the
    ''' document defaults are set so they agree.
    ''' </summary>
    Public Sub Set_Paper_Size()
        Dim FoundPaper As Boolean = False
        For Each pkSize As Drawing.Printing.PaperSize In PrintDocument1.PrinterSettings.PaperSizes
            If pkSize.Kind = Drawing.Printing.PaperKind.Letter Then

                PrintDocument1.PrinterSettings.DefaultPageSettings.PaperSize = pkSize
                PrintDocument1.DefaultPageSettings.PaperSize = pkSize
                FoundPaper = True
                Exit For

            End If
        Next

        If FoundPaper = False Then
            ' When the printer reports no Letter size, a custom Letter size is used instead.
            ' PaperSize dimensions are in hundredths of an inch, so 850 x 1100 is 8.5 x 11 inches.
            PrintDocument1.PrinterSettings.DefaultPageSettings.PaperSize = New Drawing.Printing.PaperSize("Letter", 850, 1100)
            PrintDocument1.DefaultPageSettings.PaperSize = New Drawing.Printing.PaperSize("Letter", 850, 1100)
        End If
    End Sub

    ''' <summary>
    ''' Resets all print state before a preview or print. It releases and clears the stored entries,
    ''' replaces the document, sets the paper size and handler, sets PageNo back to 1, and reloads
    ''' both logos.
    ''' </summary>
    Public Sub New_Print_Document()
    
        ' The Font, StringFormat and Brush in each entry were created or cloned by the *_Soft
        ' methods, so the list owns them and releases them here before clearing.
        For Each Entry As Report_Info_Struc In Report_Info_List
            If Entry.Font_Info IsNot Nothing Then Entry.Font_Info.Dispose()
            If Entry.LineFormat IsNot Nothing Then Entry.LineFormat.Dispose()
            If Entry.Color IsNot Nothing Then Entry.Color.Dispose()
        Next
        Report_Info_List.Clear()
        PrintDocument1.Dispose()
        PrintDocument1 = New Drawing.Printing.PrintDocument
        Set_Paper_Size()

        RemoveHandler PrintDocument1.PrintPage, New System.Drawing.Printing.PrintPageEventHandler(AddressOf pd_PrintPage)
        AddHandler PrintDocument1.PrintPage, New System.Drawing.Printing.PrintPageEventHandler(AddressOf pd_PrintPage) 'Removehandler before addihandler prevents the procedure from firing multiple times
        ' A new layout must start assigning entries to page 1.
        PageNo = 1


        ' Both logos start as the application logo. PharmLogo is replaced only when a logo file is
        ' configured and can be loaded.
        App_Logo = Common.Get_App_Logo("App_Logo")
        PharmLogo = Common.Get_App_Logo("App_Logo")

        Try
            ' A blank LogoFileName keeps the application logo. A load that returns Nothing or
            ' throws also falls back to it.
            If Config.Common.LogoFileName.Trim.Length > 0 Then
                PharmLogo = Common.Get_DB_Image(Config.Common.LogoFileName)
                If PharmLogo Is Nothing Then
                    PharmLogo = Common.Get_App_Logo("App_Logo")
                Else
                    ' The tag lets Print_Label recognise image entries that should be drawn with
                    ' PharmLogo.
                    PharmLogo.Tag = Config.Common.LogoFileName
                End If
            End If
        Catch ex As Exception
            PharmLogo = Common.Get_App_Logo("App_Logo")
        End Try

    End Sub

    ''' <summary>
    ''' Defaults to the NDC Usage report and a period running from one year ago to today.
    ''' </summary>
    Private Sub Reports_PTL_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Common.Get_App_Icon(False)
        Me.ControlBox = True
        Rpt_NDC_Usage.Checked = True
        Rpt_From_TimePicker.Value = Today.AddDays(-365) 'Set From Date to one year in the past
        Rpt_To_TimePicker.Value = Today
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rack Setup uses the current rack list rather than history, so the date period is hidden
    ''' while it is selected.
    ''' </summary>
    Private Sub Rpt_Rack_Setup_CheckedChanged(sender As Object, e As EventArgs) Handles Rpt_Rack_Setup.CheckedChanged

        If Rpt_Rack_Setup.Checked Then
            GroupBox_Period.Visible = False
        Else
            GroupBox_Period.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Draws every stored entry whose PageNo equals the current PageNo, starting at Report_Info_No.
    ''' It then moves PageNo to the next page and tells the printer whether more pages follow. Its
    ''' result depends on entries being stored in page order, which the Calcpage_ methods produce
    ''' because PageNo only increases during layout.
    ''' </summary>
    Public Sub Print_Label(ByVal sender As System.Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        ' The caller must make sure the list is non-empty. Report_Info_No is left pointing at the
        ' first entry of the next page.
        While Report_Info_List.Item(Report_Info_No).PageNo = PageNo

            Try
                ' Each entry is drawn inside its own Try. A failing entry is skipped and the rest
                ' of the page is still drawn.
                If Report_Info_List.Item(Report_Info_No).Print_Type = "I" Then
                    Print_Information(ev, Report_Info_List.Item(Report_Info_No).Line_Info, Report_Info_List.Item(Report_Info_No).Font_Info, Report_Info_List.Item(Report_Info_No).Line_Loc.X, Report_Info_List.Item(Report_Info_No).Line_Loc.Y, Report_Info_List.Item(Report_Info_No).LineFormat, Report_Info_List.Item(Report_Info_No).Data_Type)

                ElseIf Report_Info_List.Item(Report_Info_No).Print_Type = "F" Then
                    Print_Formatted_Info(ev, Report_Info_List.Item(Report_Info_No).Line_Info, Report_Info_List.Item(Report_Info_No).Font_Info, Report_Info_List.Item(Report_Info_No).BoxLoc, Report_Info_List.Item(Report_Info_No).LineFormat, Report_Info_List.Item(Report_Info_No).Data_Type)
                ElseIf Report_Info_List.Item(Report_Info_No).Print_Type = "FR" Then
                    Fill_Rectangle(ev, Report_Info_List.Item(Report_Info_No).Color, Report_Info_List.Item(Report_Info_No).BoxLoc, Report_Info_List.Item(Report_Info_No).Color_Name)
                ElseIf Report_Info_List.Item(Report_Info_No).Print_Type = "DR" Then
                    Draw_Rectangle(ev, Report_Info_List.Item(Report_Info_No).BoxLoc)
                ElseIf Report_Info_List.Item(Report_Info_No).Print_Type = "DE" Then
                    Draw_Ellipse(ev, Report_Info_List.Item(Report_Info_No).BoxLoc)
                ElseIf Report_Info_List.Item(Report_Info_No).Print_Type = "DL" Then
                    Draw_Line(ev, Report_Info_List.Item(Report_Info_No).Point1, Report_Info_List.Item(Report_Info_No).Point2)
                ElseIf Report_Info_List.Item(Report_Info_No).Print_Type = "IM" Then
                    Dim BoxPosX As Single = Report_Info_List.Item(Report_Info_No).BoxLoc.X
                    Dim BoxPosY As Single = Report_Info_List.Item(Report_Info_No).BoxLoc.Y
                    Dim BoxWidth As Single = Report_Info_List.Item(Report_Info_No).BoxLoc.Width
                    Dim BoxHeight As Single = Report_Info_List.Item(Report_Info_No).BoxLoc.Height

                    ' Image entries store only a tag, not the image, so the picture is resolved
                    ' here at print time from that tag.
                    Select Case Report_Info_List.Item(Report_Info_No).Data_Type
                        Case ("App_Logo")
                            Print_Boxed_Image(ev, App_Logo, BoxPosX, BoxPosY, BoxWidth, BoxHeight)
                        Case ("NOT_FOUND")
                            Print_Boxed_Image(ev, My.Resources.No_Image, BoxPosX, BoxPosY, BoxWidth, BoxHeight)
                        ' Case expressions are evaluated in order, so PharmLogo.Tag is read only
                        ' for tags other than "App_Logo" and "NOT_FOUND".
                        Case (PharmLogo.Tag.ToString)
                            Print_Boxed_Image(ev, PharmLogo, BoxPosX, BoxPosY, BoxWidth, BoxHeight)
                        Case Else
                            Try
                                ' Tags of the form "MED_PHOTO" followed by an NDC are set by the
                                ' rack layouts on their placeholder images. The real pill photo is
                                ' looked up here.
                                If Report_Info_List.Item(Report_Info_No).Data_Type.StartsWith("MED_PHOTO") = True Then
                                    Try
                                        Dim NDC_Key As String = Report_Info_List.Item(Report_Info_No).Data_Type
                                        ' Strips the 9-character "MED_PHOTO" prefix to leave the
                                        ' NDC key, so "MED_PHOTO12345" gives "12345".
                                        NDC_Key = NDC_Key.Substring(9, NDC_Key.Length - 9)
                                        Dim Med_Photo As Image = Common.Find_Pill_Image(-1, NDC_Key)
                                        ' When no photo is found, the placeholder is drawn 2 units
                                        ' inside each edge of the box. For a 42 x 42 box that is a
                                        ' 38 x 38 area starting 2 units in.
                                        If Med_Photo Is Nothing Then
                                            Med_Photo = My.Resources.No_Image
                                            Med_Photo.Tag = "NOT_FOUND"
                                            BoxPosX = BoxPosX + 2
                                            BoxPosY = BoxPosY + 2
                                            BoxWidth = BoxWidth - 4
                                            BoxHeight = BoxHeight - 4
                                        Else : Med_Photo.Tag = Report_Info_List.Item(Report_Info_No).Data_Type
                                        End If

                                        ' The stored box was fitted to the placeholder's shape
                                        ' during layout. Print_Boxed_Image fits the actual photo
                                        ' into that box again.
                                        Print_Boxed_Image(ev, Med_Photo, BoxPosX, BoxPosY, BoxWidth, BoxHeight)
                                        Med_Photo.Dispose()

                                    Catch ex As Exception
                                    End Try

                                Else
                                    Try

                                        ' Any other tag is treated as a database image name.
                                        ' Nothing is drawn if it cannot be loaded.
                                        Using Logo As Image = Common.Get_DB_Image(Report_Info_List.Item(Report_Info_No).Data_Type)
                                            If Logo IsNot Nothing Then
                                                Logo.Tag = Report_Info_List.Item(Report_Info_No).Data_Type
                                                Print_Boxed_Image(ev, Logo, BoxPosX, BoxPosY, BoxWidth, BoxHeight)
                                            End If
                                        End Using
                                    Catch ex As Exception
                                    End Try
                                End If
                            Catch ex As Exception

                            End Try
                    End Select
                End If
            Catch ex As Exception
            End Try

            ' Stops at the end of the list so the loop condition never reads past the last entry.
            Report_Info_No += 1
            If Report_Info_No = Report_Info_List.Count Then Exit While
        End While

        PageNo += 1

        ' The printer asks for another page only while unread entries remain.
        If Report_Info_No >= Report_Info_List.Count Then
            ev.HasMorePages = False
        Else
            ev.HasMorePages = True
        End If

    End Sub

    ''' <summary>
    ''' Fits an image into a box while keeping its aspect ratio and centring it on the short side.
    ''' It then stores the result as an "IM" entry. The image itself is not kept; only Image.Tag is
    ''' stored, so the caller must tag the image with something Print_Label can resolve.
    ''' </summary>
    Public Sub Print_Boxed_Image_Soft(ev As Drawing.Printing.PrintPageEventArgs, Image As Image, PosX As Single, PosY As Single, Wdth As Single, Height As Single, Optional Pack_ID As String = "") 'Stores the selected picture, fitted into the box dimensions, for printing
        'Purpose     : To Print an image into an area with the box Dimensions
        'Does        : Calculates the fitted area, then stores it to be printed

        Dim PrintTime As Date = Now

        If Image Is Nothing Then Return
        ' Width and height ratios decide which side of the box limits the image.
        Dim PrtImgRatio As Single = Image.Width / Image.Height
        Dim AreaRatio As Single = Wdth / Height
        Dim DeltaImageCorrection As Single
        Dim Part1s As PointF
        Dim Part2s As PointF
        Dim Part3s As PointF


        ' The image is relatively wider than the box, so it fills the width and is centred
        ' vertically. For a 400 x 100 image in a 42 x 42 box, the correction is (42 - 42 / 4) / 2
        ' = 15.75, so the image spans Y + 15.75 to Y + 26.25.
        If PrtImgRatio > AreaRatio Then
            DeltaImageCorrection = ((Height - (Wdth / PrtImgRatio)) / 2)
            Part1s.X = PosX
            Part1s.Y = PosY + DeltaImageCorrection
            Part2s.X = PosX + Wdth
            Part2s.Y = PosY + DeltaImageCorrection
            Part3s.X = PosX
            Part3s.Y = PosY - DeltaImageCorrection + Height
        Else
            ' The image is relatively taller than the box, so it fills the height and is centred
            ' horizontally. For a 200 x 100 image in an 80 x 16 box, the correction is (80 - 16 *
            ' 2) / 2 = 24, so the image spans X + 24 to X + 56.
            DeltaImageCorrection = ((Wdth - (Height * PrtImgRatio)) / 2)
            Part1s.X = PosX + DeltaImageCorrection
            Part1s.Y = PosY
            Part2s.X = PosX + Wdth - DeltaImageCorrection
            Part2s.Y = PosY
            Part3s.X = PosX + DeltaImageCorrection
            Part3s.Y = PosY + Height
        End If

        ' Upper-left, upper-right and lower-left corners, the three-point form that
        ' Graphics.DrawImage accepts.
        Dim DestPara As PointF() = {Part1s, Part2s, Part3s}
        Print_Image_Soft(ev, Image.Tag.ToString, DestPara)

    End Sub

    ''' <summary>
    ''' Turns the three fitted corner points back into a rectangle and records it, with the image
    ''' tag, as an "IM" entry for the current layout page.
    ''' </summary>
    Public Sub Print_Image_Soft(ev As Drawing.Printing.PrintPageEventArgs, Tag As String, DestPara As PointF()) 'Stores an Image to be printed
        'Purpose     : To Print an Image on Paper
        'Does        : Stores the image tag and its area for the printing procedure

        Dim PrintTime As Date = Now

        ' Width comes from the top edge (point 1 to point 2) and height from the left edge (point
        ' 1 to point 3).
        Dim Box_Coo As RectangleF
        Box_Coo.X = DestPara(0).X
        Box_Coo.Y = DestPara(0).Y
        Box_Coo.Width = DestPara(1).X - DestPara(0).X
        Box_Coo.Height = DestPara(2).Y - DestPara(0).Y

        Report_Info_Indiv.Font_Info = Nothing
        Report_Info_Indiv.Line_Info = Nothing
        Report_Info_Indiv.Line_Loc = Nothing
        Report_Info_Indiv.LineFormat = Nothing
        Report_Info_Indiv.Data_Type = Tag
        Report_Info_Indiv.Print_Type = "IM"
        Report_Info_Indiv.BoxLoc = Box_Coo
        Report_Info_Indiv.Color = Nothing
        Report_Info_Indiv.Color_Name = Nothing


        Report_Info_Indiv.PageNo = PageNo
        Report_Info_List.Add(Report_Info_Indiv)

    End Sub

    ''' <summary>
    ''' Drawing counterpart of Print_Boxed_Image_Soft. It uses the same aspect-ratio fit, but draws
    ''' the image immediately on the page being printed.
    ''' </summary>
    Public Sub Print_Boxed_Image(ev As Drawing.Printing.PrintPageEventArgs, Image As Image, PosX As Single, PosY As Single, Wdth As Single, Height As Single) 'Prints the selected picture into the box with the given dimensions
        'Calls       : Print_Image
        'Purpose     : To Print an image into an area with the box Dimensions
        'Does        : Redirects to the Print Proc, assuming it is an Image that is to be printed

        Dim PrintTime As Date = Now

        If Image Is Nothing Then Return
        Dim PrtImgRatio As Single = Image.Width / Image.Height
        Dim AreaRatio As Single = Wdth / Height
        Dim DeltaImageCorrection As Single
        Dim Part1s As PointF
        Dim Part2s As PointF
        Dim Part3s As PointF


        If PrtImgRatio > AreaRatio Then
            DeltaImageCorrection = ((Height - (Wdth / PrtImgRatio)) / 2)
            Part1s.X = PosX
            Part1s.Y = PosY + DeltaImageCorrection
            Part2s.X = PosX + Wdth
            Part2s.Y = PosY + DeltaImageCorrection
            Part3s.X = PosX
            Part3s.Y = PosY - DeltaImageCorrection + Height
        Else
            DeltaImageCorrection = ((Wdth - (Height * PrtImgRatio)) / 2)
            Part1s.X = PosX + DeltaImageCorrection
            Part1s.Y = PosY
            Part2s.X = PosX + Wdth - DeltaImageCorrection
            Part2s.Y = PosY
            Part3s.X = PosX + DeltaImageCorrection
            Part3s.Y = PosY + Height
        End If

        Dim DestPara As PointF() = {Part1s, Part2s, Part3s}
        Print_Image(ev, Image, DestPara)

    End Sub

    ''' <summary>
    ''' Records text that is to be drawn inside a box, with wrapping, as an "F" entry. Blank text is
    ''' still stored here and is skipped later when drawn.
    ''' </summary>
    Public Sub Print_Formatted_Info_Soft(ev As System.Drawing.Printing.PrintPageEventArgs, Info As String, LeFont As System.Drawing.Font, BoxInfo As Drawing.RectangleF, PrintFormat As StringFormat, Optional Data_Type As String = Nothing, Optional TestCase_Value As String = Nothing) 'Stores information to be printed with Character wrapping
        'Purpose     : Prints a string with Character wrapping
        'Does        : Stores the string and its box, to be printed later

        Dim PrintTime As Date = Now


        ' A new font is built from the given font's properties because the shared fonts are
        ' disposed and recreated on every page.
        Report_Info_Indiv.Font_Info = New Font(LeFont.Name, LeFont.Size, LeFont.Style, LeFont.Unit, LeFont.GdiCharSet)
        Report_Info_Indiv.Line_Info = Info.Clone
        Report_Info_Indiv.Line_Loc = Nothing
        ' Cloning keeps this entry's alignment even if the caller changes the shared format
        ' afterwards.
        Report_Info_Indiv.LineFormat = PrintFormat.Clone
        Report_Info_Indiv.Data_Type = Data_Type
        Report_Info_Indiv.Print_Type = "F"
        Report_Info_Indiv.BoxLoc = BoxInfo
        Report_Info_Indiv.Color = Nothing
        Report_Info_Indiv.Color_Name = Nothing
        Report_Info_Indiv.PageNo = PageNo
        Report_Info_List.Add(Report_Info_Indiv)

    End Sub

    ''' <summary>
    ''' Draws wrapped text inside a box. For the barcode font, the box is split into a barcode part
    ''' and a readable-text part below it.
    ''' </summary>
    Public Sub Print_Formatted_Info(ev As Drawing.Printing.PrintPageEventArgs, Info As String, LeFont As System.Drawing.Font, BoxInfo As RectangleF, PrintFormat As StringFormat, Data_Format As String) 'Prints information with Character wrapping
        'Purpose     : Prints a string with Character wrapping
        'Does        : Calculate the string, then prints

        If Info.Trim.Length > 0 Then
            If LeFont.Name = "Free 3 of 9 Extended" Then
                Dim ACsize As Single = ev.Graphics.MeasureString(Info, LeFont).Height + 0.49 'Find out what the size is so that it can be modified to align with the HR Barcode text
                Dim HRsize As Single = ev.Graphics.MeasureString(Info, ArialNarrow6Reg).Height + 0.49

                Dim Height As Single = BoxInfo.Height
                ' The barcode gets the share of the box height its font needs. With a measured
                ' barcode height of 30, a readable-text height of 10 and a box 40 high, the
                ' barcode band is 30 high.
                BoxInfo.Height = BoxInfo.Height * (ACsize / (ACsize + HRsize))
                BoxInfo.Y = BoxInfo.Y + 2 'Added to allow a smaller buffer between barcode and code

                ' Asterisks are the start and stop characters of Code 39, the symbology this
                ' barcode font uses.
                ev.Graphics.DrawString("*" + Info + "*", LeFont, System.Drawing.Brushes.Black, BoxInfo, PrintFormat)

                If Data_Format <> "NO_HR" Then 'This is either BARCODE_LOT or BARCODE_EXP
                    Dim LeFormat As New StringFormat
                    LeFormat.LineAlignment = StringAlignment.Center
                    LeFormat.Alignment = StringAlignment.Center
                    ' The readable text goes directly under the barcode band (2 units are taken
                    ' back) and gets the remaining height. Continuing the example, it starts 30
                    ' below the original top and is 10 high.
                    BoxInfo.Y = BoxInfo.Y + (BoxInfo.Height - 2) 'Added (-2) to allow a smaller buffer between barcode and code
                    BoxInfo.Height = Height - BoxInfo.Height
                    ev.Graphics.DrawString(Info, ArialNarrow6Reg, Brushes.Black, BoxInfo, LeFormat)
                    LeFormat.Dispose()
                End If
            Else
                ev.Graphics.DrawString(Info, LeFont, System.Drawing.Brushes.Black, BoxInfo, PrintFormat)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Draws text at a point. For a barcode font, the asterisk start and stop characters are added,
    ''' and unless Data_Format is "NO_HR" a small readable line is drawn under it.
    ''' </summary>
    Public Sub Print_Information(ByRef ev As System.Drawing.Printing.PrintPageEventArgs, Info As String, LeFont As System.Drawing.Font, Loc_X As Single, Loc_y As Single, PrintFormat As StringFormat, Data_Format As String) 'Prints the information at the Location specified
        'Purpose     : To print information on what is needed and at the location specified
        'Does        : Print

        Dim PrintTime As Date = Now

        If LeFont.Name.ToString.StartsWith("Free 3 of 9") = True Then
            Info = "*" + Info + "*"
            ' The readable line is placed 2 units above the bottom of the measured barcode height,
            ' so it sits close under the bars.
            Dim Font_HR_Height As Single = ev.Graphics.MeasureString(Info, LeFont).Height - 2

            If Info.Trim.Length > 0 Then
                ev.Graphics.DrawString(Info, LeFont, System.Drawing.Brushes.Black, Loc_X, Loc_y, PrintFormat)
                If Data_Format <> "NO_HR" Then
                    ' Info already carries the added asterisks, so the readable line shows them
                    ' too.
                    ev.Graphics.DrawString(Info, ArialNarrow6Reg, Brushes.Black, Loc_X, Loc_y + Font_HR_Height, PrintFormat)
                End If
            End If
        Else
            If Info.Trim.Length > 0 Then
                ev.Graphics.DrawString(Info, LeFont, System.Drawing.Brushes.Black, Loc_X, Loc_y, PrintFormat)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Records text to be drawn at a point as an "I" entry on the current layout page. Blank or
    ''' whitespace-only text adds no entry at all.
    ''' </summary>
    Public Sub Print_Information_Soft(ByRef ev As System.Drawing.Printing.PrintPageEventArgs, Info As String, LeFont As System.Drawing.Font, Loc_X As Single, Loc_y As Single, PrintFormat As StringFormat, Optional TestCase_Value As String = Nothing, Optional Data_Type As String = Nothing) 'Stores the information to be printed at the Location specified
        'Purpose     : To print information on what is needed and at the location specified
        'Does        : Stores the information for the printing procedure

        If Info.Trim.Length > 0 Then
            ' A copy of the font is stored because Restore_Fonts disposes the shared font objects
            ' on every page. New_Print_Document later disposes this copy.
            Report_Info_Indiv.Font_Info = New Font(LeFont.Name, LeFont.Size, LeFont.Style, LeFont.Unit, LeFont.GdiCharSet)
            Report_Info_Indiv.Line_Info = Info
            Report_Info_Indiv.Line_Loc = New PointF(Loc_X, Loc_y)
            ' Cloning Orient here means the header's later switch to Center and back to Near does
            ' not affect entries already stored.
            Report_Info_Indiv.LineFormat = PrintFormat.Clone
            Report_Info_Indiv.Data_Type = Data_Type
            Report_Info_Indiv.Print_Type = "I"
            Report_Info_Indiv.BoxLoc = Nothing
            Report_Info_Indiv.Color = Nothing
            Report_Info_Indiv.Color_Name = Nothing
            Report_Info_Indiv.PageNo = PageNo
            Report_Info_List.Add(Report_Info_Indiv)
        End If

    End Sub

    ''' <summary>
    ''' Draws a box outline with a thin black pen. The rectangle is wrapped in a one-element array
    ''' for DrawRectangles.
    ''' </summary>
    Public Sub Draw_Rectangle(ByVal ev As System.Drawing.Printing.PrintPageEventArgs, BoxInfo As Drawing.RectangleF) 'Draw a Rectangle at the Location specified
        'Purpose     : To create a Box (Rectangle) with the specified position
        'Does        : Draw the Rectangle

        Dim Rectangle As RectangleF() = {New RectangleF}

        Rectangle(0) = BoxInfo

        ev.Graphics.DrawRectangles(System.Drawing.Pens.Black, Rectangle)

    End Sub

    ''' <summary>
    ''' Records a box outline as a "DR" entry on the current layout page.
    ''' </summary>
    Public Sub Draw_Rectangle_Soft(ByVal ev As System.Drawing.Printing.PrintPageEventArgs, BoxInfo As Drawing.RectangleF) 'Calculate a PrintDoc to be printed on the paper (Soft Call)
        'Purpose     : To Print a Rectangle with specified coordinates onto the PrintDocument
        'Does        : Stores the Rectangle for the printing procedure

        Dim PrintTime As Date = Now

        Report_Info_Indiv.Font_Info = Nothing
        Report_Info_Indiv.Line_Info = Nothing
        Report_Info_Indiv.Line_Loc = Nothing
        Report_Info_Indiv.LineFormat = Nothing
        Report_Info_Indiv.Data_Type = Nothing
        Report_Info_Indiv.Print_Type = "DR"
        Report_Info_Indiv.BoxLoc = BoxInfo
        Report_Info_Indiv.Color = Nothing
        Report_Info_Indiv.Color_Name = Nothing
        Report_Info_Indiv.PageNo = PageNo
        Report_Info_List.Add(Report_Info_Indiv)


    End Sub

    ''' <summary>
    ''' Records an ellipse inside the given box as a "DE" entry on the current layout page.
    ''' </summary>
    Public Sub Draw_Ellipse_Soft(ev As Drawing.Printing.PrintPageEventArgs, BoxInfo As Drawing.RectangleF) 'Calculate a PrintDoc to be printed on the paper (Soft Call)
        'Purpose     : To Print an Ellipse with specified coordinates onto the PrintDocument
        'Does        : Stores the Ellipse for the printing procedure

        Report_Info_Indiv.Font_Info = Nothing
        Report_Info_Indiv.Line_Info = Nothing
        Report_Info_Indiv.Line_Loc = Nothing
        Report_Info_Indiv.LineFormat = Nothing
        Report_Info_Indiv.Data_Type = Nothing
        Report_Info_Indiv.Print_Type = "DE"
        Report_Info_Indiv.BoxLoc = BoxInfo
        Report_Info_Indiv.Color = Nothing
        Report_Info_Indiv.Color_Name = Nothing
        Report_Info_Indiv.PageNo = PageNo
        Report_Info_List.Add(Report_Info_Indiv)

    End Sub

    ''' <summary>
    ''' Draws the ellipse with a black pen 2 units wide.
    ''' </summary>
    Public Sub Draw_Ellipse(ev As Drawing.Printing.PrintPageEventArgs, BoxInfo As Drawing.RectangleF)

        ev.Graphics.DrawEllipse(New Pen(Color.Black, 2), BoxInfo)

    End Sub

    Public Sub Draw_Line(ByVal ev As System.Drawing.Printing.PrintPageEventArgs, point1 As Drawing.PointF, point2 As Drawing.PointF)
        ev.Graphics.DrawLine(Pens.Black, point1, point2)
    End Sub

    ''' <summary>
    ''' Records a straight line as a "DL" entry. Only Point1 and Point2 are used when it is drawn.
    ''' </summary>
    Public Sub Draw_Line_Soft(ByVal ev As Drawing.Printing.PrintPageEventArgs, point1 As Drawing.PointF, point2 As Drawing.PointF)

        Report_Info_Indiv.Font_Info = Nothing
        Report_Info_Indiv.Line_Info = Nothing
        Report_Info_Indiv.Line_Loc = Nothing
        Report_Info_Indiv.LineFormat = Nothing
        Report_Info_Indiv.Data_Type = Nothing
        Report_Info_Indiv.Print_Type = "DL"
        Report_Info_Indiv.BoxLoc = Nothing
        Report_Info_Indiv.Point1 = point1
        Report_Info_Indiv.Point2 = point2
        Report_Info_Indiv.Color = Nothing
        Report_Info_Indiv.Color_Name = Nothing
        Report_Info_Indiv.PageNo = PageNo
        Report_Info_List.Add(Report_Info_Indiv)

    End Sub

    ''' <summary>
    ''' Fills the box with the brush that was stored for the entry. color_name is not used when
    ''' drawing.
    ''' </summary>
    Public Sub Fill_Rectangle(ByVal ev As System.Drawing.Printing.PrintPageEventArgs, Couleur As Drawing.Brush, BoxInfo As Drawing.RectangleF, color_name As String) 'Fill a given rectangle with the given color
        'Purpose     : To print a "Filled" rectangle
        'Does        : Rectangle

        ev.Graphics.FillRectangle(Couleur, BoxInfo)


    End Sub

    ''' <summary>
    ''' Records a filled box as an "FR" entry unless the colour decodes as near-opaque white, so
    ''' white backgrounds add nothing to the page.
    ''' </summary>
    Public Sub Fill_Rectangle_Soft(ByVal ev As System.Drawing.Printing.PrintPageEventArgs, Couleur As Drawing.Brush, BoxInfo As Drawing.RectangleF, color_name As String) 'Fill a given rectangle with the given color

        'Testing is getting a Couleur same as White color = argb (255, 255, 255, 255) even thought it is set to Transparent. Try to detect it and not print if it is occuring

        Dim Make_Background As Boolean = True
        ' A numeric name is read as a packed ARGB integer. For example, "-1" gives A = R = G = B =
        ' 255, which passes the 250 threshold on every channel and is skipped. A non-numeric name
        ' is always stored.
        If IsNumeric(color_name) Then
            Dim newBrush As New System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(CInt(color_name)))
            If newBrush.Color.A >= 250 And newBrush.Color.R >= 250 And newBrush.Color.G >= 250 And newBrush.Color.B >= 250 Then 'If this a white background then don't print this
                Make_Background = False
            End If
        End If

        If Make_Background = True Then
            Report_Info_Indiv.Font_Info = Nothing
            Report_Info_Indiv.Line_Info = Nothing
            Report_Info_Indiv.Line_Loc = Nothing
            Report_Info_Indiv.LineFormat = Nothing
            Report_Info_Indiv.Data_Type = Nothing
            Report_Info_Indiv.Print_Type = "FR"
            Report_Info_Indiv.BoxLoc = BoxInfo
            Try
                ' A clone is stored so the entry owns its brush, which New_Print_Document
                ' disposes. If cloning throws, the entry is still added.
                Report_Info_Indiv.Color = Couleur.Clone
            Catch ex As Exception

            End Try
            Report_Info_Indiv.Color_Name = color_name
            Report_Info_Indiv.PageNo = PageNo

            Report_Info_List.Add(Report_Info_Indiv)
        End If

    End Sub

    ''' <summary>
    ''' Draws the image onto the parallelogram given by the three corner points, which here is
    ''' always an upright rectangle.
    ''' </summary>
    Public Sub Print_Image(ByVal ev As System.Drawing.Printing.PrintPageEventArgs, Logo As Drawing.Image, DestPara As PointF())
        ev.Graphics.DrawImage(Logo, DestPara)
    End Sub

    ''' <summary>
    ''' Disposes and recreates every shared font. pd_PrintPage calls it at the start of each page,
    ''' so the fonts used during layout and drawing are fresh each time.
    ''' </summary>
    Public Sub Restore_Fonts() 'Restores the Font Colors in case there is a fault in printing the image
        Dim PrintTime As Date = Now

        If ArialNarrow5Reg IsNot Nothing Then : ArialNarrow5Reg.Dispose : End If
        ArialNarrow5Reg = New System.Drawing.Font("Arial Narrow", 5, FontStyle.Regular)
        If ArialNarrow6Reg IsNot Nothing Then : ArialNarrow6Reg.Dispose : End If
        ArialNarrow6Reg = New System.Drawing.Font("Arial Narrow", 6, FontStyle.Regular)
        If ArialNarrow7Reg IsNot Nothing Then : ArialNarrow7Reg.Dispose : End If
        ArialNarrow7Reg = New System.Drawing.Font("Arial Narrow", 7, FontStyle.Regular)
        If ArialNarrow8Reg IsNot Nothing Then : ArialNarrow8Reg.Dispose : End If
        ArialNarrow8Reg = New System.Drawing.Font("Arial Narrow", 8, FontStyle.Regular)
        If ArialNarrow8Bold IsNot Nothing Then : ArialNarrow8Bold.Dispose : End If
        ArialNarrow8Bold = New System.Drawing.Font("Arial Narrow", 8, FontStyle.Bold)
        If ArialNarrow9Reg IsNot Nothing Then : ArialNarrow9Reg.Dispose : End If
        ArialNarrow9Reg = New System.Drawing.Font("Arial Narrow", 9, FontStyle.Regular)
        If ArialNarrow10Reg IsNot Nothing Then : ArialNarrow10Reg.Dispose : End If
        ArialNarrow10Reg = New System.Drawing.Font("Arial Narrow", 10, FontStyle.Regular)
        If ArialNarrow11Reg IsNot Nothing Then : ArialNarrow11Reg.Dispose : End If
        ArialNarrow11Reg = New System.Drawing.Font("Arial Narrow", 11, FontStyle.Regular)
        If ArialNarrow12Reg IsNot Nothing Then : ArialNarrow12Reg.Dispose : End If
        ArialNarrow12Reg = New System.Drawing.Font("Arial Narrow", 12, FontStyle.Regular)

        If ArialNarrow16Reg IsNot Nothing Then : ArialNarrow16Reg.Dispose : End If
        ArialNarrow16Reg = New System.Drawing.Font("Arial Narrow", 16, FontStyle.Regular)

        If ArialNarrow14Bold IsNot Nothing Then : ArialNarrow14Bold.Dispose : End If
        ArialNarrow14Bold = New System.Drawing.Font("Arial Narrow", 14, FontStyle.Bold)
        If ArialNarrow16Bold IsNot Nothing Then : ArialNarrow16Bold.Dispose : End If
        ArialNarrow16Bold = New System.Drawing.Font("Arial Narrow", 16, FontStyle.Bold)
        If ArialNarrow20Reg IsNot Nothing Then : ArialNarrow20Reg.Dispose : End If
        ArialNarrow20Reg = New System.Drawing.Font("Arial Narrow", 20, FontStyle.Regular)

        If ArialNarrow7Bold IsNot Nothing Then : ArialNarrow7Bold.Dispose : End If
        ArialNarrow7Bold = New System.Drawing.Font("Arial Narrow", 7, FontStyle.Bold)
        If ArialNarrow9bold IsNot Nothing Then : ArialNarrow9bold.Dispose : End If
        ArialNarrow9bold = New System.Drawing.Font("Arial Narrow", 9, FontStyle.Bold)
        If ArialNarrow10Bold IsNot Nothing Then : ArialNarrow10Bold.Dispose : End If
        ArialNarrow10Bold = New System.Drawing.Font("Arial Narrow", 10, FontStyle.Bold)
        If ArialNarrow11bold IsNot Nothing Then : ArialNarrow11bold.Dispose : End If
        ArialNarrow11bold = New System.Drawing.Font("Arial Narrow", 11, FontStyle.Bold)
        If ArialNarrow12bold IsNot Nothing Then : ArialNarrow12bold.Dispose : End If
        ArialNarrow12bold = New System.Drawing.Font("Arial Narrow", 12, FontStyle.Bold)


        If Arial10Bold IsNot Nothing Then : Arial10Bold.Dispose : End If
        Arial10Bold = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
        If Arial12Bold IsNot Nothing Then : Arial12Bold.Dispose : End If
        Arial12Bold = New System.Drawing.Font("Arial", 12, FontStyle.Bold)
        If Arial20Bold IsNot Nothing Then : Arial20Bold.Dispose : End If
        Arial20Bold = New System.Drawing.Font("Arial", 20, FontStyle.Bold)

        If Arial8Reg IsNot Nothing Then : Arial8Reg.Dispose : End If
        Arial8Reg = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        If Arial10Reg IsNot Nothing Then : Arial10Reg.Dispose : End If
        Arial10Reg = New System.Drawing.Font("Arial", 10, FontStyle.Regular)


    End Sub

    ''' <summary>
    ''' Column headings and underlines for the replenish history report. The X positions match the
    ''' columns Calcpage_Replenish_History writes to. It returns the Y where the first data row
    ''' should go.
    ''' </summary>
    Public Function Print_Header2_Repl_Hist(ByRef ev As System.Drawing.Printing.PrintPageEventArgs, Ypos As Single) As Single

        Print_Information_Soft(ev, "No", ArialNarrow10Bold, 5, Ypos, Orient)
        Print_Information_Soft(ev, "Date / Time", ArialNarrow10Bold, 40, Ypos, Orient)
        Print_Information_Soft(ev, "NDC No", ArialNarrow10Bold, 150, Ypos, Orient)
        Print_Information_Soft(ev, "Drug Name", ArialNarrow10Bold, 230, Ypos, Orient)
        Print_Information_Soft(ev, "Lot No / Expiry", ArialNarrow10Bold, 500, Ypos, Orient)

        ' Underlines go 14 below the headings, and data starts 7 further down. From a header Y of
        ' 53, the lines are at 67 and the rows start at 74.
        Ypos += 14
        Draw_Line_Soft(ev, New Point(5, Ypos), New Point(35, Ypos))
        Draw_Line_Soft(ev, New Point(40, Ypos), New Point(145, Ypos))
        Draw_Line_Soft(ev, New Point(150, Ypos), New Point(225, Ypos))
        Draw_Line_Soft(ev, New Point(230, Ypos), New Point(495, Ypos))
        Draw_Line_Soft(ev, New Point(500, Ypos), New Point(700, Ypos))

        Ypos += 7


        Return Ypos
    End Function

    ''' <summary>
    ''' Headings for the two-column NDC usage layout. The second set is offset by 400 to match
    ''' AddToXpos = 400 in Calcpage_NDC_Usage.
    ''' </summary>
    Public Function Print_Header2_NDC_Usage(ByRef ev As System.Drawing.Printing.PrintPageEventArgs, Ypos As Single) As Single

        Print_Information_Soft(ev, "No", ArialNarrow10Bold, 5, Ypos, Orient)
        Print_Information_Soft(ev, "NDC No", ArialNarrow10Bold, 40, Ypos, Orient)
        Print_Information_Soft(ev, "Drug Name", ArialNarrow10Bold, 120, Ypos, Orient)
        Print_Information_Soft(ev, "Qty", ArialNarrow10Bold, 330, Ypos, Orient)
        Print_Information_Soft(ev, "No", ArialNarrow10Bold, 405, Ypos, Orient)
        Print_Information_Soft(ev, "NDC No", ArialNarrow10Bold, 440, Ypos, Orient)
        Print_Information_Soft(ev, "Drug Name", ArialNarrow10Bold, 520, Ypos, Orient)
        Print_Information_Soft(ev, "Qty", ArialNarrow10Bold, 730, Ypos, Orient)

        Ypos += 14
        Draw_Line_Soft(ev, New Point(5, Ypos), New Point(35, Ypos))
        Draw_Line_Soft(ev, New Point(40, Ypos), New Point(115, Ypos))
        Draw_Line_Soft(ev, New Point(120, Ypos), New Point(325, Ypos))
        Draw_Line_Soft(ev, New Point(330, Ypos), New Point(350, Ypos))
        Draw_Line_Soft(ev, New Point(405, Ypos), New Point(435, Ypos))
        Draw_Line_Soft(ev, New Point(440, Ypos), New Point(515, Ypos))
        Draw_Line_Soft(ev, New Point(520, Ypos), New Point(725, Ypos))
        Draw_Line_Soft(ev, New Point(730, Ypos), New Point(750, Ypos))

        Ypos += 7


        Return Ypos
    End Function

    ''' <summary>
    ''' Counts replenish history rows in the selected period using the same filter as
    ''' Calcpage_Replenish_History. If the connection cannot be opened, the count stays 0 and the
    ''' no-records message is shown.
    ''' </summary>
    Public Function Check_replenish_History() As Boolean
        Dim SQL As New SQL_Connectors(1)
        Dim RecFound As Integer = 0
        If Common.OpenConnection2(SQL.Conn, Common.History_DataBase, True, True) Then
            SQL.Cmd.CommandText = "SELECT COUNT(*) FROM HIST_PTL_RACK"
            SQL.Cmd.CommandText &= " WHERE TSTAMP >= @FromDate AND TSTAMP < @ToDate"
            SQL.Cmd.Parameters.AddWithValue("@FromDate", Format(Rpt_From_TimePicker.Value, "yyyy-MM-dd HH:mm:ss"))
            ' The upper bound is midnight at the start of the day after the chosen To date, and
            ' the comparison is strict. This includes the whole To day whatever time the picker
            ' holds.
            SQL.Cmd.Parameters.AddWithValue("@ToDate", Format(Rpt_To_TimePicker.Value.AddDays(1), "yyyy-MM-dd"))
            RecFound = SQL.Cmd.ExecuteScalar
            SQL.Conn.Close()
        End If
        SQL.Dispose()
        If RecFound = 0 Then
            MsgBox("No Records found that Match your Criteria !", MsgBoxStyle.Exclamation)
            Return False
        Else
            Return True
        End If
    End Function


    ''' <summary>
    ''' Returns True at the first rack entry whose expiry date falls before the date 90 days from
    ''' now. This matches the test Calcpage_About_To_Expire uses to choose what to list.
    ''' </summary>
    Public Function Check_About_To_Expire() As Boolean
        For Cntr As Integer = 1 To NDC_Rack_List.Count
            Dim ITDate As Date = NDC_Rack_List(Cntr - 1).Expiry.Date
            Dim CalDate As Date = Now.AddDays(90)
            If ITDate < CalDate.Date Then
                Return True
            End If
        Next
        MsgBox("No Records found that Match your Criteria !", MsgBoxStyle.Exclamation)
        Return False

    End Function

    ''' <summary>
    ''' Lays out the usage totals per drawer and drug in two columns per page. Rows fill the left
    ''' column and then the right one, and the report moves to a new page once both are full. A
    ''' small gap separates drawer groups.
    ''' </summary>
    Public Sub Calcpage_NDC_Usage(sender As Object, ByRef ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim SQL As New SQL_Connectors(1)
        Dim Ypos As Single = Print_Header(ev, "NDC Usage")
        Ypos = Print_Header2_NDC_Usage(ev, Ypos)
        ' Remembered so the right-hand column starts at the same height as the first data row
        ' under the headings.
        Dim OrigYpos As Integer = Ypos
        Dim Pre_DrawerNo As Integer = 0

        Report_Info_No = 0
        Orient.Alignment = StringAlignment.Near
        Orient.LineAlignment = StringAlignment.Near
        Dim AddToXpos As Integer = 0

        If Common.OpenConnection2(SQL.Conn, Common.Stats_DataBase, True, True) Then
            SQL.Cmd.CommandText = "SELECT DRAWER_NO, MED_NAME, NDC, SUM(QTY) FROM PTL_RACK_STATS"
            SQL.Cmd.CommandText &= " WHERE TSTAMP >= @FromDate AND TSTAMP < @ToDate"
            SQL.Cmd.Parameters.AddWithValue("@FromDate", Format(Rpt_From_TimePicker.Value, "yyyy-MM-dd HH:mm:ss"))
            SQL.Cmd.Parameters.AddWithValue("@ToDate", Format(Rpt_To_TimePicker.Value.AddDays(1), "yyyy-MM-dd"))
            SQL.Cmd.CommandText &= " GROUP BY DRAWER_NO, MED_NAME, NDC"
            SQL.Cmd.CommandText &= " ORDER BY DRAWER_NO"

            SQL.Rdr = SQL.Cmd.ExecuteReader

            While SQL.Rdr.Read

                ' Adds a 6-unit gap when the drawer number changes, but not before the first row,
                ' because Pre_DrawerNo starts at 0.
                If ((CInt(SQL.Rdr.Item(0).ToString) <> Pre_DrawerNo) And (Pre_DrawerNo <> 0)) Then
                    Ypos += 6
                End If

                Print_Information_Soft(ev, SQL.Rdr.Item(0).ToString, ArialNarrow8Reg, AddToXpos + 5, Ypos, Orient)
                Print_Information_Soft(ev, SQL.Rdr.Item(2).ToString, ArialNarrow8Reg, AddToXpos + 40, Ypos, Orient)
                Print_Information_Soft(ev, SQL.Rdr.Item(1).ToString, ArialNarrow8Reg, AddToXpos + 120, Ypos, Orient)
                Print_Information_Soft(ev, SQL.Rdr.Item(3), ArialNarrow8Reg, AddToXpos + 330, Ypos, Orient)

                Ypos += 15
                Pre_DrawerNo = CInt(SQL.Rdr.Item(0).ToString)

                ' Each row adds 15, so from a start of 74 a column holds about 62 rows before Ypos
                ' reaches 1000, fewer when there are gaps. A full left column moves to X + 400 at
                ' the original height. A full right column starts a new page with a new header.
                If Ypos >= 1000 And AddToXpos = 400 Then
                    PageNo += 1
                    Ypos = Print_Header(ev, "NDC USage")
                    Ypos = Print_Header2_NDC_Usage(ev, Ypos)
                    AddToXpos = 0
                ElseIf Ypos >= 1000 And AddToXpos = 0 Then
                    AddToXpos = 400
                    Ypos = OrigYpos
                End If

            End While

            SQL.Rdr.Close()
            SQL.Conn.Close()

        End If
        SQL.Dispose()

        ' Layout is finished, so printing starts from page 1.
        PageNo = 1

    End Sub

    ''' <summary>
    ''' Counts usage rows in the selected period using the same table and range as
    ''' Calcpage_NDC_Usage.
    ''' </summary>
    Public Function Check_NDC_Usage() As Boolean
        Dim SQL As New SQL_Connectors(1)
        Dim RecFound As Integer = 0
        If Common.OpenConnection2(SQL.Conn, Common.Stats_DataBase, True, True) Then
            SQL.Cmd.CommandText = "SELECT COUNT(*) FROM PTL_RACK_STATS"
            SQL.Cmd.CommandText &= " WHERE TSTAMP >= @FromDate AND TSTAMP < @ToDate"
            SQL.Cmd.Parameters.AddWithValue("@FromDate", Format(Rpt_From_TimePicker.Value, "yyyy-MM-dd HH:mm:ss"))
            SQL.Cmd.Parameters.AddWithValue("@ToDate", Format(Rpt_To_TimePicker.Value.AddDays(1), "yyyy-MM-dd"))
            RecFound = SQL.Cmd.ExecuteScalar
            SQL.Conn.Close()
        End If
        SQL.Dispose()
        If RecFound = 0 Then
            MsgBox("No Records found that Match your Criteria !", MsgBoxStyle.Exclamation)
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Lays out every replenish event in the period, one line each, in a single column sorted by
    ''' drawer. A gap separates drawers, and a new page starts once Ypos reaches 1050.
    ''' </summary>
    Public Sub Calcpage_Replenish_History(sender As Object, ByRef ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim SQL As New SQL_Connectors(1)
        Dim Ypos As Single = Print_Header(ev, "Pill Rack Replenish History")
        Orient.Alignment = StringAlignment.Near
        Orient.LineAlignment = StringAlignment.Near
        Ypos = Print_Header2_Repl_Hist(ev, Ypos)
        Dim LineTxt As String = ""
        Dim CurDrawerNo As Integer = 0

        Report_Info_No = 0
        If Common.OpenConnection2(SQL.Conn, Common.History_DataBase, True, True) Then
            SQL.Cmd.CommandText = "SELECT DRAWER_NO, NDC, NAME, BATCH, EXPIRY, TSTAMP FROM HIST_PTL_RACK"
            SQL.Cmd.CommandText &= " WHERE TSTAMP >= @FromDate AND TSTAMP < @ToDate"
            SQL.Cmd.Parameters.AddWithValue("@FromDate", Format(Rpt_From_TimePicker.Value, "yyyy-MM-dd HH:mm:ss"))
            SQL.Cmd.Parameters.AddWithValue("@ToDate", Format(Rpt_To_TimePicker.Value.AddDays(1), "yyyy-MM-dd"))
            SQL.Cmd.CommandText &= " ORDER BY DRAWER_NO"

            SQL.Rdr = SQL.Cmd.ExecuteReader

            While SQL.Rdr.Read

                If ((CInt(SQL.Rdr.Item(0).ToString) <> CurDrawerNo) And (CurDrawerNo <> 0)) Then
                    Ypos += 6
                End If

                Print_Information_Soft(ev, SQL.Rdr.Item(0).ToString, ArialNarrow8Reg, 5, Ypos, Orient)
                Print_Information_Soft(ev, SQL.Rdr.Item(5).ToString, ArialNarrow8Reg, 40, Ypos, Orient)
                Print_Information_Soft(ev, SQL.Rdr.Item(1).ToString, ArialNarrow8Reg, 150, Ypos, Orient)
                Print_Information_Soft(ev, SQL.Rdr.Item(2), ArialNarrow8Reg, 230, Ypos, Orient)

                LineTxt = ""
                ' The lot text is added only when the batch is non-empty. The expiry text is left
                ' out when it is blank or contains "2099".
                If SQL.Rdr.Item(3).ToString.Length > 0 Then LineTxt = LineTxt & "Lot No : " & SQL.Rdr.Item(3).ToString.Trim & "   "
                If SQL.Rdr.Item(4).ToString.Trim.Length > 0 Then
                    If Not SQL.Rdr.Item(4).ToString.Contains("2099") Then
                        LineTxt = LineTxt & "  Expiry : " & SQL.Rdr.Item(4).ToString.Trim
                    End If
                End If
                If LineTxt.Trim.Length > 0 Then
                    Print_Information_Soft(ev, LineTxt, ArialNarrow8Reg, 500, Ypos, Orient)
                End If

                Ypos += 15
                CurDrawerNo = CInt(SQL.Rdr.Item(0).ToString)

                ' The page break is tested after the row is stored, so the row that reaches 1050
                ' still belongs to the current page.
                If Ypos >= 1050 Then
                    PageNo += 1
                    Ypos = Print_Header(ev, "Pill Rack Replenish History")
                    Ypos = Print_Header2_Repl_Hist(ev, Ypos)
                End If

            End While

            SQL.Rdr.Close()
            SQL.Conn.Close()

        End If
        SQL.Dispose()
        PageNo = 1
    End Sub

    ''' <summary>
    ''' Rack Setup prints the current rack list, so it only needs that list to be non-empty.
    ''' </summary>
    Public Function Check_Rack_Setup() As Boolean
        If NDC_Rack_List.Count = 0 Then
            MsgBox("No setup currently done in Rack", vbExclamation)
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Lays out every rack entry as a 340-wide text box followed by a 42 x 42 photo box. There are
    ''' 23 entries per column and two columns per page, 46 entries in all.
    ''' </summary>
    Public Sub Calcpage_Rack_Setup(sender As Object, ByRef ev As System.Drawing.Printing.PrintPageEventArgs) 'Draws the Drug Information onto the Print Page
        Dim Ypos As Single = Print_Header(ev, "Pill Rack Setup")
        Dim Amt_Per_Row As Integer = 46
        Dim MedyPos As Integer = 65
        Dim MedxPos As Integer = 5

        Dim MedPhoto As Image = Nothing
        Dim LineTxt As String = ""
        ' Sorts the list in place, so the rack list keeps this order after printing.
        NDC_Rack_List.Sort()

        Report_Info_No = 0
        ' Every entry is 42 high. Y advances by Box1.Width, which is 42 at that point, so rows are
        ' 42 apart. The 23rd row in a column starts at 65 + 22 * 42 = 989.
        Box1.Height = 42
        For Cntr As Integer = 1 To NDC_Rack_List.Count

            Orient.Alignment = StringAlignment.Near
            Orient.LineAlignment = StringAlignment.Near

            Box1.Width = 340
            Box1.X = MedxPos
            Box1.Y = MedyPos

            Draw_Rectangle_Soft(ev, Box1)
            Print_Information_Soft(ev, NDC_Rack_List(Cntr - 1).Drawer_No.ToString, ArialNarrow8Reg, MedxPos + 5, MedyPos, Orient)
            Print_Information_Soft(ev, NDC_Rack_List(Cntr - 1).NDC, ArialNarrow8Reg, MedxPos + 40, MedyPos, Orient)
            ' Names longer than 60 characters are cut to their first 60 characters and followed by
            ' "...".
            If NDC_Rack_List(Cntr - 1).Name.Trim.Length > 60 Then
                Print_Information_Soft(ev, NDC_Rack_List(Cntr - 1).Name.Substring(0, 60) & "...", ArialNarrow8Reg, MedxPos + 40, MedyPos + 14, Orient)
            Else
                Print_Information_Soft(ev, NDC_Rack_List(Cntr - 1).Name, ArialNarrow8Reg, MedxPos + 40, MedyPos + 14, Orient)
            End If


            LineTxt = ""
            If NDC_Rack_List(Cntr - 1).Batch.Trim.Length > 0 Then LineTxt = LineTxt & "Lot No: " & NDC_Rack_List(Cntr - 1).Batch.Trim & "   "
            ' The expiry text is left out when the expiry year is 2099.
            If NDC_Rack_List(Cntr - 1).Expiry.Year <> 2099 Then LineTxt = LineTxt & "  Expiry: " & Format(NDC_Rack_List(Cntr - 1).Expiry, "MM/yyyy")

            If LineTxt.Trim.Length > 0 Then
                Print_Information_Soft(ev, LineTxt, ArialNarrow8Reg, MedxPos + 40, MedyPos + 28, Orient)
            End If
            Box1.X += Box1.Width
            Box1.Width = 42
            Draw_Rectangle_Soft(ev, Box1)

            ' A placeholder image tagged with "MED_PHOTO" and the NDC. Print_Label uses that tag
            ' to load the real pill photo, so only the tag matters here.
            MedPhoto = My.Resources.No_Image
            MedPhoto.Tag = ("MED_PHOTO" & NDC_Rack_List(Cntr - 1).NDC)

            Print_Boxed_Image_Soft(ev, MedPhoto, Box1.X, Box1.Y, Box1.Width, Box1.Height, "")
            MedyPos += Box1.Width

            ' Leaving at the last entry stops an empty page with only a header when the count is
            ' an exact multiple of 23 or 46.
            If Cntr = NDC_Rack_List.Count Then Exit For


            ' After entry 23 the layout moves to the second column at X = 405. After entry 46 it
            ' starts a new page. PageNo is raised before Print_Header so the header entries belong
            ' to the new page.
            If Cntr Mod Amt_Per_Row = 0 Then
                PageNo += 1
                MedxPos = 5
                MedyPos = 65
                Print_Header(ev, "Pill Rack Setup")
            ElseIf Cntr Mod 23 = 0 Then
                MedxPos += 400
                MedyPos = 65
            End If

        Next

        PageNo = 1

    End Sub

    ''' <summary>
    ''' Same layout as Calcpage_Rack_Setup, but only for entries expiring before 90 days from now.
    ''' The expiry text is always printed. Layout positions are driven by the count of listed
    ''' entries, not by the list index.
    ''' </summary>
    Public Sub Calcpage_About_To_Expire(sender As Object, ByRef ev As System.Drawing.Printing.PrintPageEventArgs) 'Draws the Drug Information onto the Print Page

        Dim Ypos As Single = Print_Header(ev, "Pill Rack Meds to Expire within 90 Days")
        Dim Listed As Integer = 0
        Dim To_List As Integer = 0
        ' Counts the qualifying entries first, so the loop can stop at the last one before it
        ' moves to an empty column or page.
        For Cntr As Integer = 1 To NDC_Rack_List.Count
            If NDC_Rack_List(Cntr - 1).Expiry.Date < Now.AddDays(90).Date Then To_List += 1
        Next
        Dim Amt_Per_Row As Integer = 46
        Dim MedyPos As Integer = 65
        Dim MedxPos As Integer = 5

        Dim MedPhoto As Image = Nothing
        Dim LineTxt As String = ""
        NDC_Rack_List.Sort()

        Report_Info_No = 0
        Box1.Height = 42
        For Cntr As Integer = 1 To NDC_Rack_List.Count

            Orient.Alignment = StringAlignment.Near
            Orient.LineAlignment = StringAlignment.Near

            Box1.Width = 340
            Box1.X = MedxPos
            Box1.Y = MedyPos
            Dim ITDate As Date = NDC_Rack_List(Cntr - 1).Expiry.Date
            Dim CalDate As Date = Now.AddDays(90)
            If ITDate < CalDate.Date Then

                Draw_Rectangle_Soft(ev, Box1)
                Print_Information_Soft(ev, NDC_Rack_List(Cntr - 1).Drawer_No.ToString, ArialNarrow8Reg, MedxPos + 5, MedyPos, Orient)
                Print_Information_Soft(ev, NDC_Rack_List(Cntr - 1).NDC, ArialNarrow8Reg, MedxPos + 40, MedyPos, Orient)
                If NDC_Rack_List(Cntr - 1).Name.Trim.Length > 60 Then
                    Print_Information_Soft(ev, NDC_Rack_List(Cntr - 1).Name.Substring(0, 60) & "...", ArialNarrow8Reg, MedxPos + 40, MedyPos + 14, Orient)
                Else
                    Print_Information_Soft(ev, NDC_Rack_List(Cntr - 1).Name, ArialNarrow8Reg, MedxPos + 40, MedyPos + 14, Orient)
                End If


                LineTxt = ""
                If NDC_Rack_List(Cntr - 1).Batch.Trim.Length > 0 Then LineTxt = LineTxt & "Lot No: " & NDC_Rack_List(Cntr - 1).Batch.Trim & "   "
                LineTxt = LineTxt & "  Expiry : " & Format(NDC_Rack_List(Cntr - 1).Expiry, "MM/yyyy")
                Print_Information_Soft(ev, LineTxt, ArialNarrow8Reg, MedxPos + 40, MedyPos + 28, Orient)

                Box1.X += Box1.Width
                Box1.Width = 42
                Draw_Rectangle_Soft(ev, Box1)

                MedPhoto = My.Resources.No_Image
                MedPhoto.Tag = ("MED_PHOTO" & NDC_Rack_List(Cntr - 1).NDC)

                Print_Boxed_Image_Soft(ev, MedPhoto, Box1.X, Box1.Y, Box1.Width, Box1.Height, "")
                MedyPos += Box1.Width
                Listed += 1

                If Listed = To_List Then Exit For

                ' Uses Listed, not Cntr, so skipped entries leave no holes. The 23rd listed entry
                ' ends a column and the 46th ends a page.
                If Listed Mod Amt_Per_Row = 0 Then
                    PageNo += 1
                    MedxPos = 5
                    MedyPos = 65
                    Print_Header(ev, "Pill Rack Meds to Expire within 90 Days")
                ElseIf Listed Mod 23 = 0 Then
                    MedxPos += 400
                    MedyPos = 65
                End If
            End If
        Next

        PageNo = 1

    End Sub

    ''' <summary>
    ''' Stores the page header for the current layout page: the date at the top right, the
    ''' application logo below it, the store name and address at the top left, and the report title
    ''' centred. It returns 53, the first Y free for content.
    ''' </summary>
    Public Function Print_Header(ByRef ev As System.Drawing.Printing.PrintPageEventArgs, Rpt_Name As String) As Single

        Dim PharmNo As Integer = 0
        ' Picks the Pharm_Info entry whose Pharm_No equals Active_Store. If several match, the
        ' last one wins; if none match, entry 0 is used.
        For cntr As Integer = 0 To Config.Common.Pharm_Info.Count - 1
            If Config.Common.Pharm_Info.Item(cntr).Pharm_No = Config.Common.Active_Store Then
                PharmNo = cntr
            End If
        Next

        Dim Info As String

        Orient.Alignment = StringAlignment.Near
        Orient.LineAlignment = StringAlignment.Near

        Info = "Date : " & Format(Today, "MM/dd/yyyy")
        Print_Information_Soft(ev, Info, ArialNarrow10Bold, 700, 10, Orient)
        ' The logo is fitted inside an 80 x 16 box at the top right.
        Print_Boxed_Image_Soft(ev, App_Logo, 720, 25, 80, 16)

        Info = Config.Common.Pharm_Info.Item(PharmNo).Pharm_Name.TrimEnd
        Print_Information_Soft(ev, Info, ArialNarrow10Bold, 10, 10, Orient)
        Info = Config.Common.Pharm_Info.Item(PharmNo).Pharm_Adr1.TrimEnd & ", " & Config.Common.Pharm_Info.Item(PharmNo).Pharm_Adr2.Trim
        Print_Information_Soft(ev, Info, ArialNarrow8Reg, 10, 25, Orient)
        Info = Config.Common.Pharm_Info.Item(PharmNo).Pharm_City.TrimEnd & ", " & Config.Common.Pharm_Info.Item(PharmNo).Pharm_State.Trim & " " & Config.Common.Pharm_Info.Item(PharmNo).Pharm_Zip.Trim & ", " & Config.Common.Pharm_Info.Item(PharmNo).Pharm_Phone

        Print_Information_Soft(ev, Info, ArialNarrow8Reg, 10, 38, Orient)

        ' With Center alignment, X = 425 is the midpoint of the title rather than its left edge.
        Orient.Alignment = StringAlignment.Center
        Orient.LineAlignment = StringAlignment.Near

        Print_Information_Soft(ev, Rpt_Name, ArialNarrow16Bold, 425, 10, Orient)

        ' Set back to Near because the report code stores more text through Orient right after the
        ' header.
        Orient.Alignment = StringAlignment.Near
        Orient.LineAlignment = StringAlignment.Near

        Return 53

    End Function

    ''' <summary>
    ''' Counts usage rows in the period that have a non-empty batch, the same filter
    ''' Calcpage_Batch_Usage applies.
    ''' </summary>
    Public Function Check_Batch_Usage() As Boolean
        Dim SQL As New SQL_Connectors(1)
        Dim RecFound As Integer = 0
        If Common.OpenConnection2(SQL.Conn, Common.Stats_DataBase, True, True) Then
            SQL.Cmd.CommandText = "SELECT COUNT(*) FROM PTL_RACK_STATS"
            SQL.Cmd.CommandText &= " WHERE TSTAMP >= @FromDate AND TSTAMP < @ToDate"
            SQL.Cmd.Parameters.AddWithValue("@FromDate", Format(Rpt_From_TimePicker.Value, "yyyy-MM-dd HH:mm:ss"))
            SQL.Cmd.Parameters.AddWithValue("@ToDate", Format(Rpt_To_TimePicker.Value.AddDays(1), "yyyy-MM-dd"))
            SQL.Cmd.CommandText &= " AND BATCH <> ''"
            RecFound = SQL.Cmd.ExecuteScalar
            SQL.Conn.Close()
        End If
        SQL.Dispose()
        If RecFound = 0 Then
            MsgBox("No Records found that Match your Criteria !", MsgBoxStyle.Exclamation)
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Lays out usage per lot, grouped under each NDC, in a single column. Each lot row shows the
    ''' batch, expiry, total quantity and the first and last use dates in the period. A new page
    ''' with new headings starts once Ypos reaches 1000.
    ''' </summary>
    Public Sub Calcpage_Batch_Usage(sender As Object, ByRef ev As System.Drawing.Printing.PrintPageEventArgs) 'Draws the Drug Information onto the Print Page
        Dim SQL As New SQL_Connectors(1)
        Dim Ypos As Single = Print_Header(ev, "Lot Number Usage")
        Ypos = Print_Header2_Batch_Usage(ev, Ypos)
        Dim OrigYpos As Integer = Ypos
        Dim PreNDC As String = ""

        Report_Info_No = 0
        Orient.Alignment = StringAlignment.Near
        Orient.LineAlignment = StringAlignment.Near
        Dim AddToXpos As Integer = 0

        If Common.OpenConnection2(SQL.Conn, Common.Stats_DataBase, True, True) Then
            SQL.Cmd.CommandText = "SELECT BATCH, EXPIRY, MED_NAME, NDC, SUM(QTY), MIN(TSTAMP), MAX(TSTAMP) FROM PTL_RACK_STATS"
            SQL.Cmd.CommandText &= " WHERE TSTAMP >= @FromDate AND TSTAMP < @ToDate"
            SQL.Cmd.Parameters.AddWithValue("@FromDate", Format(Rpt_From_TimePicker.Value, "yyyy-MM-dd HH:mm:ss"))
            SQL.Cmd.Parameters.AddWithValue("@ToDate", Format(Rpt_To_TimePicker.Value.AddDays(1), "yyyy-MM-dd"))
            SQL.Cmd.CommandText &= " AND BATCH <> ''"
            SQL.Cmd.CommandText &= " GROUP BY BATCH, EXPIRY, MED_NAME, NDC"
            ' The 6 sorts by the sixth selected column, MIN(TSTAMP), so within each NDC the lots
            ' are listed in order of first use.
            SQL.Cmd.CommandText &= " ORDER BY NDC, 6"
            SQL.Rdr = SQL.Cmd.ExecuteReader

            While SQL.Rdr.Read
                ' The NDC and drug name are printed once, with a 6-unit gap, on the first lot row
                ' of each NDC. Lot rows that continue an NDC onto a new page do not repeat them.
                If PreNDC <> SQL.Rdr.Item(3).ToString Then
                    Ypos += 6
                    Print_Information_Soft(ev, SQL.Rdr.Item(3).ToString, ArialNarrow8Reg, AddToXpos + 5, Ypos, Orient)
                    Print_Information_Soft(ev, SQL.Rdr.Item(2).ToString, ArialNarrow8Reg, AddToXpos + 75, Ypos, Orient)
                End If

                Print_Information_Soft(ev, SQL.Rdr.Item(0).ToString, ArialNarrow8Reg, AddToXpos + 300, Ypos, Orient)
                Print_Information_Soft(ev, SQL.Rdr.Item(1), ArialNarrow8Reg, AddToXpos + 410, Ypos, Orient)
                Print_Information_Soft(ev, SQL.Rdr.Item(4), ArialNarrow8Reg, AddToXpos + 560, Ypos, Orient)
                ' The raw timestamps are passed to Cmn_NonSQL.Return_Date with #12/31/2099# as its
                ' second argument and printed as yyyy-MM-dd.
                Print_Information_Soft(ev, "From : " & Format(Cmn_NonSQL.Return_Date(SQL.Rdr.Item(5).ToString, #12/31/2099#), "yyyy-MM-dd"), ArialNarrow8Reg, AddToXpos + 610, Ypos, Orient)
                Print_Information_Soft(ev, "To : " & Format(Cmn_NonSQL.Return_Date(SQL.Rdr.Item(6).ToString, #12/31/2099#), "yyyy-MM-dd"), ArialNarrow8Reg, AddToXpos + 700, Ypos, Orient)
                Ypos += 15
                PreNDC = SQL.Rdr.Item(3).ToString

                If Ypos >= 1000 Then
                    PageNo += 1
                    Ypos = Print_Header(ev, "Lot Number Usage")
                    Ypos = Print_Header2_Batch_Usage(ev, Ypos)
                    AddToXpos = 0
                End If

            End While

            SQL.Rdr.Close()
            SQL.Conn.Close()

        End If
        SQL.Dispose()

        PageNo = 1

    End Sub

    ''' <summary>
    ''' Column headings and underlines for the lot usage report. The X positions match those used in
    ''' Calcpage_Batch_Usage, and it returns the Y of the first data row.
    ''' </summary>
    Public Function Print_Header2_Batch_Usage(ByRef ev As System.Drawing.Printing.PrintPageEventArgs, Ypos As Single) As Single

        Print_Information_Soft(ev, "NDC No", ArialNarrow10Bold, 5, Ypos, Orient)
        Print_Information_Soft(ev, "Drug Name", ArialNarrow10Bold, 75, Ypos, Orient)
        Print_Information_Soft(ev, "Lot No", ArialNarrow10Bold, 300, Ypos, Orient)
        Print_Information_Soft(ev, "Expiry", ArialNarrow10Bold, 410, Ypos, Orient)
        Print_Information_Soft(ev, "Qty", ArialNarrow10Bold, 560, Ypos, Orient)
        Print_Information_Soft(ev, "Date Range", ArialNarrow10Bold, 610, Ypos, Orient)

        Ypos += 14
        Draw_Line_Soft(ev, New Point(5, Ypos), New Point(70, Ypos))
        Draw_Line_Soft(ev, New Point(75, Ypos), New Point(295, Ypos))
        Draw_Line_Soft(ev, New Point(300, Ypos), New Point(405, Ypos))
        Draw_Line_Soft(ev, New Point(410, Ypos), New Point(555, Ypos))
        Draw_Line_Soft(ev, New Point(560, Ypos), New Point(605, Ypos))
        Draw_Line_Soft(ev, New Point(610, Ypos), New Point(755, Ypos))

        Ypos += 7


        Return Ypos
    End Function

End Class
