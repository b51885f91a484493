Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Zentaza.CustomFont
Imports Common.Non_SQL
Imports Common.SQL_Cls
Imports Common.ToOLs


Partial Public Class CS_Maker
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Only blank or whitespace-only fields are replaced with fixed sample text; filled fields are
    ''' kept as received. Every field must be set, since Trim is called on each one.
    ''' </summary>
    Public Function Complete_M_Line(ByVal ML As M_Line_Struc) As M_Line_Struc

        'Make sur all Fields have data: 
        If ML.AM_HOA.Trim.Length = 0 Then ML.AM_HOA = "0600"
        If ML.AM_Receive_Time.Trim.Length = 0 Then ML.AM_Receive_Time = "06:00 AM"
        If ML.Brand_Name.Trim.Length = 0 Then ML.Brand_Name = "RX Brand"
        If ML.CSA_Schedule.Trim.Length = 0 Then ML.CSA_Schedule = "4"
        If ML.HD_Group.Trim.Length = 0 Then ML.HD_Group = "N"
        If ML.Drug_Mfg.Trim.Length = 0 Then ML.Drug_Mfg = "Mfg"
        If ML.Generic_Name.Trim.Length = 0 Then ML.Generic_Name = "Generic"
        If ML.HS_HOA.Trim.Length = 0 Then ML.HS_HOA = "2200"
        If ML.HS_Receive_Time.Trim.Length = 0 Then ML.HS_Receive_Time = "10:00 PM"
        If ML.Main_Indication.Trim.Length = 0 Then ML.Main_Indication = "Drug Main Indication"
        If ML.Orig_Rx_Date.Trim.Length = 0 Then ML.Orig_Rx_Date = "06/06/1990"
        ' Orig_Rx_Desc copies RX_Desc before RX_Desc is defaulted further down. With both blank it
        ' gets its own placeholder, not the tablet description. Moving the RX_Desc default above
        ' this block would change that.
        If ML.Orig_Rx_Desc.Trim.Length = 0 Then
            ML.Orig_Rx_Desc = ML.RX_Desc
            If ML.Orig_Rx_Desc.Trim.Length = 0 Then
                ML.Orig_Rx_Desc = "Orig Description"
            End If
        End If
        If ML.PM_HOA.Trim.Length = 0 Then ML.PM_HOA = "1200"
        If ML.PM_Receive_Time.Trim.Length = 0 Then ML.PM_Receive_Time = "12:00 PM"
        If ML.Presc_Adr1.Trim.Length = 0 Then ML.Presc_Adr1 = "Presc Adress #1"
        If ML.Presc_Adr2.Trim.Length = 0 Then ML.Presc_Adr2 = "Presc Adress #2"
        If ML.Presc_City.Trim.Length = 0 Then ML.Presc_City = "Presc City"
        If ML.Presc_First_Name.Trim.Length = 0 Then ML.Presc_First_Name = "Robert"
        If ML.Presc_Last_Name.Trim.Length = 0 Then ML.Presc_Last_Name = "Jones"
        If ML.Presc_MI.Trim.Length = 0 Then ML.Presc_MI = "L"
        If ML.Presc_Phone.Trim.Length = 0 Then ML.Presc_Phone = "(999) 999-9999"
        If ML.Presc_State.Trim.Length = 0 Then ML.Presc_State = "PrescSt"
        If ML.Presc_Zip.Trim.Length = 0 Then ML.Presc_Zip = "00000-1212"
        If ML.RX_Batch.Trim.Length = 0 Then ML.RX_Batch = "12345"
        If ML.RX_Desc.Trim.Length = 0 Then ML.RX_Desc = "White, Round Tablet"
        If ML.RX_Expiry.Trim.Length = 0 Then ML.RX_Expiry = "12/2019"
        If ML.RX_Form.Trim.Length = 0 Then ML.RX_Form = "TAB"
        If ML.Rx_Imprint.Trim.Length = 0 Then ML.Rx_Imprint = "12-LU"
        If ML.Rx_Instr.Trim.Length = 0 Then ML.Rx_Instr = "Take 1 Tab 4 times a day"
        If ML.RX_Intake_Code.Trim.Length = 0 Then ML.RX_Intake_Code = "1;1;1;1"
        If ML.RX_Name.Trim.Length = 0 Then ML.RX_Name = "Tylenol 500mg"
        If ML.Rx_NDCNo.Trim.Length = 0 Then ML.Rx_NDCNo = "12121212121"
        If ML.Rx_No.Trim.Length = 0 Then ML.Rx_No = "060011"
        If ML.RX_Prescriber.Trim.Length = 0 Then ML.RX_Prescriber = "Robert L. Jones"
        If ML.Side_Effects.Trim.Length = 0 Then ML.Side_Effects = "May cause headaches"
        If ML.Cautionary_Statement.Trim.Length = 0 Then ML.Cautionary_Statement = "Do not take with Water"
        If ML.SP_HOA.Trim.Length = 0 Then ML.SP_HOA = "1800"
        If ML.SP_Receive_Time.Trim.Length = 0 Then ML.SP_Receive_Time = "06:00 PM"

        Return ML

    End Function

    ''' <summary>
    ''' Same rule as Complete_M_Line: only blank fields get sample text, and every field must be set
    ''' for Trim to work.
    ''' </summary>
    Public Function Complete_F_Line(ByVal OF_Line As F_Line_Struc) As F_Line_Struc


        'Complete all Fields for consistency:
        If OF_Line.Adr1.Trim.Length = 0 Then OF_Line.Adr1 = "Sample Adress #1"
        If OF_Line.Adr2.Trim.Length = 0 Then OF_Line.Adr2 = "Sample Adress #2"
        If OF_Line.City.Trim.Length = 0 Then OF_Line.City = "Sample City"
        If OF_Line.Allergies.Trim.Length = 0 Then OF_Line.Allergies = "No known Allergies"
        If OF_Line.AM_Receive_Time.Trim.Length = 0 Then OF_Line.AM_Receive_Time = "07:00 AM"
        If OF_Line.BirthDate.Trim.Length = 0 Then OF_Line.BirthDate = "02/02/1992"
        If OF_Line.BirthName.Trim.Length = 0 Then OF_Line.BirthName = "Joseph"
        If OF_Line.Diagnosis.Trim.Length = 0 Then OF_Line.Diagnosis = "Diagnosis"
        If OF_Line.FileNo.Trim.Length = 0 Then OF_Line.FileNo = "12345"
        If OF_Line.Zip.Trim.Length = 0 Then OF_Line.Zip = "04874-2323"
        If OF_Line.FirstName.Trim.Length = 0 Then OF_Line.FirstName = "Betty"
        If OF_Line.Gender.Trim.Length = 0 Then OF_Line.Gender = "F"
        If OF_Line.HS_Receive_Time.Trim.Length = 0 Then OF_Line.HS_Receive_Time = "10:00 PM"
        If OF_Line.Language.Trim.Length = 0 Then OF_Line.Language = "EN"
        If OF_Line.LastName.Trim.Length = 0 Then OF_Line.LastName = "Richards"
        If OF_Line.Location.Trim.Length = 0 Then OF_Line.Location = "02/123"
        If OF_Line.Other.Trim.Length = 0 Then OF_Line.Other = "Other"
        If OF_Line.Comments.Trim.Length = 0 Then OF_Line.Comments = "Comments"
        If OF_Line.Patient_Doctor.Trim.Length = 0 Then OF_Line.Patient_Doctor = "Dr. Phil"
        If OF_Line.Phone.Trim.Length = 0 Then OF_Line.Phone = "(123) 456-7890"
        If OF_Line.PM_Receive_Time.Trim.Length = 0 Then OF_Line.PM_Receive_Time = "12:00 PM"
        If OF_Line.SP_Receive_Time.Trim.Length = 0 Then OF_Line.SP_Receive_Time = "06:00 PM"
        If OF_Line.State.Trim.Length = 0 Then OF_Line.State = "New York"

        Return OF_Line

    End Function
    Public Sub Read_DataFile()

        'Default Data Lines just so that not every field is blank.
        ' Patient Line:
        F_Line = Common.Read_F_Line("FID_12345,Richard,Betty,,1951/11/16,111 STREET RD.,,THATCITY,CA,12345,,2013-05-08,7,EN,,Preview Facility,,,,M,,,,,,,", Config.Std.Monthly_Fill, Config.Std.NbDays_Default)
        ' Parsing comes first and the completion second, so values in the record win over the
        ' sample defaults.
        F_Line = Complete_F_Line(F_Line)
        ' First Medication Line:
        M_Line1 = Common.Read_M_Line("M123123,MINOCYCLINE 100MG,CAP,WHITE/GREEN CAP,14,Take 1 capsule 4 times a day,DR. HARPER,1;1;1;1,00115701813,0,1,Global,,,,,,,,,,,,,,28,,,,NOT SET,NOT SET,,,,,,", Config.Std.Force_Db_Desc)
        M_Line1 = Complete_M_Line(M_Line1)
        ' Second Medication Line:
        M_Line2 = Common.Read_M_Line("M349872,HYDROXYZINE HCL 25MG,TAB,BLUE ROUND M/H25,70,Take 2 tablets 4 times a day,DR. WELLS,2;2;2;4,00378258701,0,1,Mylan,,,,,,,,,,,,,,28,,,,NOT SET,NOT SET,,,,,,", Config.Std.Force_Db_Desc)
        M_Line2 = Complete_M_Line(M_Line2)
        ' PRN Medication:
        M_PRN_Line = Common.Read_M_Line("M345098,TYLENOL W/CODEINE 3MG,TAB,RED&comma ROUND,28,Take as Needed,,PRN1,551541908,0,1,,,214798237-2,2012/04,,,,,,,,,,,28,,,,NOT SET,NOT SET,Morning,Noon,Evening,Bedtime,Acetaminophen & Codeine,", Config.Std.Force_Db_Desc)
        M_PRN_Line = Complete_M_Line(M_PRN_Line)

    End Sub

    Public Sub Get_All_Custom_Sets()
        '=================================================================================================
        '   Routine Name       : Get_All_Custom_Sets
        '
        '   Routine Purpose     : Look into the Custom Sets database and Retrieve Sets and Names, then
        '                         list them after the default Sets.
        '
        '   Calling Params  : None
        '
        '   Date/Time Created   : 2013/08/08

        FilterName.Items.Clear()

        ' Insert Default Sets at the beginning of the List:
        FilterName.Items.Add("None (Default)")
        FilterName.Items.Add("Genoa")
        FilterName.Items.Add("#3 - Silver")
        FilterName.Items.Add("#4 - Titanium")
        FilterName.Items.Add("#5 - Med Photos Small")
        FilterName.Items.Add("#6 - Med Photos Medium")
        FilterName.Items.Add("#7 - Med Photos Large")

        Dim Cnx As New SQL_Connectors(1)

        ' First Get all Sets from Database:
        If Common.OpenConnection2(Cnx.Conn, Common.Custom_DataBase, True, True) Then

            ' DISTINCT applies to the pair, so one SET_NO stored under two names gives two list
            ' entries.
            Cnx.Cmd.CommandText = "SELECT DISTINCT SET_NO, SET_NAME FROM SETS ORDER BY SET_NAME"

            Try

                Cnx.Rdr = Cnx.Cmd.ExecuteReader
                Dim C_Set As Custom_Sets_Struc

                While Cnx.Rdr.Read
                    ' A null SET_NAME or SET_NO makes CStr or CInt raise. The Catch then ends the
                    ' loop, so sets after that row are not listed, while the ones already read
                    ' stay.
                    C_Set.Set_Name = CStr(Cnx.Rdr.Item(1))
                    C_Set.Set_No = CInt(Cnx.Rdr.Item(0))

                    Custom_Sets.Add(C_Set)

                    FilterName.Items.Add(Cnx.Rdr.Item(1).ToString)
                End While

                Cnx.Rdr.Close()

            Catch ex As Exception
                ' Do Nothing :

            End Try

            ' The connection is closed whether or not the read failed. The reader is closed only
            ' when the loop finishes.
            Cnx.Conn.Close()

        End If

        Cnx.Dispose()

        ' There are always at least seven built-in entries, so this index is never -1. It selects
        ' the last custom set by name, or the last built-in one when no set was read.
        FilterName.SelectedIndex = FilterName.Items.Count - 1
    End Sub

    ' Switch Displayed Tabs:
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged

        ' Every control is made visible first because the previous tab may have hidden some; each
        ' tab then hides only what it does not use.
        Txt_Locx.Visible = True
        Txt_Locy.Visible = True
        Txt_Maxwidth.Visible = True
        Txt_format.Visible = True
        Txt_Justify.Visible = True
        Txt_Name.Visible = True
        Txt_Size.Visible = True
        Txt_Style.Visible = True
        Txt_Texte.Visible = True

        cb_format.Visible = True
        cb_FontName.Visible = True
        cb_FontStyle.Visible = True
        cb_Justify.Visible = True

        Num_Locx.Visible = True
        Num_LocY.Visible = True
        Num_FontSize.Visible = True
        Num_Max_Wdth.Visible = True

        LeftBtn.Visible = False
        RightBtn.Visible = False


        ' Tab indexes are 0 top header, 1 top grid, 2 right grid, 3 blisters, 4 PRN. Any other
        ' index changes only the visibility reset above.
        If CType(sender, TabControl).SelectedIndex = 0 Then 'Top Header
            ' 1] Reload Grid Info Fields

            cbo_Info.Items.Clear()
            cbo_Info.Items.AddRange(lTOPHD_Info)

            cb_FontName.Items.Clear()
            cb_FontName.Items.AddRange(Other_FontName)

            Num_LocY.Visible = True
            Txt_Locy.Visible = True
            ' The horizontal range is 850 for the header, grid and PRN tabs and 220 on the blister
            ' tab.
            HScrollBar1.Maximum = 850
            VScrollBar1.Maximum = 200
            dgvTopHD.ClearSelection()
            HDR_Adjust.Visible = False
            ' Rows(0) would raise on an empty grid, so selection is set only when rows exist.
            If dgvTopHD.RowCount > 0 Then
                dgvTopHD.CurrentCell = dgvTopHD.Rows(0).Cells(0)
                dgvTopHD.Rows(0).Selected = True
            End If
            Redraw_Top_Hdr(sender, e)
            ' 2] Re-Draw View depending on Current status:
            If Cur_View = "P" Then
                ' "P" is the PRN header view set only by the PRN tab. Leaving that tab switches
                ' back to "S" before the redraw so the header and blisters draw in standard view;
                ' other views are left untouched.
                Cur_View = "S"
                Redraw_Top_Hdr(sender, e)
                Redraw_Blisters(sender, e)
            Else
                ' Do Not touch View
            End If

        ElseIf CType(sender, TabControl).SelectedIndex = 1 Then 'Top GRID
            ' 1] Reload Grid Info Fields

            cbo_Info.Items.Clear()
            cbo_Info.Items.AddRange(lHDR1_Info)

            cb_FontName.Items.Clear()
            cb_FontName.Items.AddRange(Grid_FontName)

            Num_LocY.Visible = False
            Txt_Locy.Visible = False
            HDR_Adjust.Visible = True
            Txt_Justify.Visible = False
            cb_Justify.Visible = False
            GroupBox3.Visible = False
            Num_Max_Wdth.Visible = False
            Txt_Maxwidth.Visible = False

            HScrollBar1.Maximum = 850
            dgvHdr1.ClearSelection()
            ' Hdr_Format is set to the grid being edited ("1" or "2") before that grid is redrawn.
            Config.Std.Hdr_Format = "1"
            If dgvHdr1.RowCount > 0 Then
                dgvHdr1.CurrentCell = dgvHdr1.Rows(0).Cells(0)
                dgvHdr1.Rows(0).Selected = True
            End If
            Redraw_Top_Grid(sender, e)

            ' 2] Re-Draw View depending on Current status:
            If Cur_View = "P" Then
                Cur_View = "S"
                Redraw_Top_Hdr(sender, e)
                Redraw_Blisters(sender, e)
            Else
                ' Do Not touch View
            End If


        ElseIf CType(sender, TabControl).SelectedIndex = 2 Then 'Top Grid 2 (Right Side)
            ' 1] Reload Grid Info Fields

            cbo_Info.Items.Clear()
            cbo_Info.Items.AddRange(lHDR2_Info)

            cb_FontName.Items.Clear()
            cb_FontName.Items.AddRange(Grid_FontName)

            HScrollBar1.Maximum = 850
            Num_LocY.Visible = False
            Txt_Locy.Visible = False
            HDR_Adjust.Visible = True
            Txt_Justify.Visible = False
            cb_Justify.Visible = False
            GroupBox3.Visible = False
            Num_Max_Wdth.Visible = False
            Txt_Maxwidth.Visible = False

            dgvHDR2.ClearSelection()
            Config.Std.Hdr_Format = "2"
            If dgvHDR2.RowCount > 0 Then
                dgvHDR2.CurrentCell = dgvHDR2.Rows(0).Cells(0)
                dgvHDR2.Rows(0).Selected = True
            End If
            Redraw_Top_Grid(sender, e)

            ' 2] Re-Draw View depending on Current status:
            If Cur_View = "P" Then
                Cur_View = "S"
                Redraw_Top_Hdr(sender, e)
                Redraw_Blisters(sender, e)
            Else
                ' Do Not touch View
            End If

        ElseIf CType(sender, TabControl).SelectedIndex = 3 Then 'Blisters
            ' 1] Reload Grid Info Fields

            cbo_Info.Items.Clear()
            cbo_Info.Items.AddRange(lBLIST_Info)

            cb_FontName.Items.Clear()
            cb_FontName.Items.AddRange(Blist_FontName)


            HScrollBar1.Maximum = 220
            VScrollBar1.Maximum = 200
            dgvBlist.ClearSelection()
            If dgvBlist.RowCount > 0 Then
                dgvBlist.CurrentCell = dgvBlist.Rows(0).Cells(0)
                dgvBlist.Rows(0).Selected = True
            End If
            HDR_Adjust.Visible = False

            Redraw_Blisters(sender, e)
            ' 2] Re-Draw View depending on Current status:
            If Cur_View = "P" Then
                Cur_View = "S"
                Redraw_Top_Hdr(sender, e)
            Else
                ' Do Not touch View
            End If


        ElseIf CType(sender, TabControl).SelectedIndex = 4 Then 'PRN
            ' 1] Reload Grid Info Fields
            cbo_Info.Items.Clear()
            cbo_Info.Items.AddRange(lPRN_Info)

            cb_FontName.Items.Clear()
            cb_FontName.Items.AddRange(Other_FontName)

            Num_LocY.Visible = True
            Txt_Locy.Visible = True
            HScrollBar1.Maximum = 850
            VScrollBar1.Maximum = 200
            HDR_Adjust.Visible = False

            dgvPRN.ClearSelection()
            If dgvPRN.RowCount > 0 Then
                dgvPRN.CurrentCell = dgvPRN.Rows(0).Cells(0)
                dgvPRN.Rows(0).Selected = True
                PRN_Gen_Default.Visible = False

            Else
                ' With no PRN rows, the default-generation control is shown instead of a row
                ' selection.
                PRN_Gen_Default.Visible = True

            End If


            ' 2] Set View type to Standard HDR View or PRN HDR View:

            If Config.Std.PRN_Std_Hdr Then
                ' The PRN tab picks its view from PRN_Std_Hdr and always redraws both header and
                ' blisters, whatever the previous view.
                Cur_View = "S"
            Else
                Cur_View = "P"
            End If

            Redraw_Top_Hdr(sender, e)
            Redraw_Blisters(sender, e)

        End If


    End Sub 'END TabControl1_SelectedIndexChanged


    Private Sub CS_Maker_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Reduce flicker while resizing the form.
        RemoveHandler Me.Resize, New EventHandler(AddressOf CS_Maker_Resize)

        ' Both sizes follow the form size. For example, a 1200 x 900 form gives a 960 x 286 tab
        ' control and 940 x 286 grids.
        TabControl1.Size = New Size(Me.Size.Width - 240, Me.Size.Height - 614)


        dgvHdr1.Size = New Size(TabControl1.Size.Width - 20, Me.Size.Height - 614)
        dgvHDR2.Size = New Size(TabControl1.Size.Width - 20, Me.Size.Height - 614)
        dgvBlist.Size = New Size(TabControl1.Size.Width - 20, Me.Size.Height - 614)
        dgvTopHD.Size = New Size(TabControl1.Size.Width - 20, Me.Size.Height - 614)
        dgvPRN.Size = New Size(TabControl1.Size.Width - 20, Me.Size.Height - 614)
        TabControl1.Refresh()

        ' Restore the deleted event handler.
        AddHandler Me.Resize, New EventHandler(AddressOf CS_Maker_Resize)
    End Sub 'END CS_Maker_Resize

    ' When We select a new variable to modify either from Info dropbox or DGV
    Private Sub cbo_Info_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_Info.SelectedIndexChanged

        GroupBox3.Visible = True
        cb_Justify.Visible = True

        ' The full justification list is reloaded only on first use or after a logo field, so the
        ' user's choice is kept between ordinary fields.
        If cb_Justify.Tag Is Nothing OrElse cb_Justify.Tag = "LOGO" Then
            ' If Tag is either "Logo" or Nothing only Then reload Justify box:
            cb_Justify.Items.Clear()
            cb_Justify.Items.AddRange(lJustify)
            ' Last_Justify can be past the end of the list, which raises on assignment; the first
            ' entry is then used instead.
            Try
                cb_Justify.SelectedIndex = Last_Justify
            Catch ex As Exception
                cb_Justify.SelectedIndex = 0
            End Try

            cb_Justify.Tag = "ALL"
        End If

        ' The branches are tested in order and the first match wins. A field containing "DATE"
        ' gets date formats even if it starts with "RX", and "RX_PHOTO" gets photo sizes before
        ' the "RX" and "PHOTO" tests are reached. All tests except the "RX" prefix are
        ' case-sensitive.
        If cbo_Info.Text.Contains("DATE") _
            Or cbo_Info.Text = "EXPIRY" _
            Or cbo_Info.Text = "PATIENTBIRTH" _
            Or cbo_Info.Text = "DAY" Then
            'Need to Determine if Current Format data is of 
            ' DATE (DAY) Format type as there is a difference between Dates and Days 
            ' i.e. Day Formats can use date formats but need more.
            ' Dates Use Date (all Formats) + Delimiters 
            ' Days use any Date formats + Text or Numbers


            If Not (cb_format.Tag = "DATES") Then
                ' Tag records which list is loaded; the list is reloaded only when the Tag
                ' differs, so reselecting a field of the same kind keeps the current format
                ' choice.
                cb_format.Items.Clear()
                cb_format.Items.AddRange(Date_Format_List.ToArray)
                cb_format.Tag = "DATES"
            End If


        ElseIf cbo_Info.Text.Contains("RX_PHOTO") Then
            ' No formatting available
            'Load All Photo Size Sets
            Num_FontSize.Value = 8  'Since Photos are very small

            GroupBox3.Visible = False

            cb_format.Items.Clear()
            cb_format.Items.AddRange(lMedPHotoSize)
            cb_format.Tag = "PHOTO_SIZE"
            cb_Justify.Visible = False


        ElseIf (cbo_Info.Text.Contains("2D") And TabControl1.SelectedIndex = 3) Then  'And limited to where 2D counts:
            ' 2D cell formats apply only on the blister tab (index 3). Elsewhere a 2D field falls
            ' through to the later tests.
            If Not cb_format.Tag = "2D" Then
                cb_format.Items.Clear()
                cb_format.Items.AddRange(lFormat_2D_Cell)
                cb_format.Tag = "2D"
            End If

        ElseIf cbo_Info.Text.ToUpper.StartsWith("RX") Then
            If Not cb_format.Tag = "RX" Then
                cb_format.Items.Clear()
                cb_format.Items.AddRange(lFormatRXFields)
                cb_format.Tag = "RX"
            End If
        ElseIf cbo_Info.Text.Contains("LOGO") Or cbo_Info.Text.Contains("PHOTO") Or cbo_Info.Text.Contains("ICON") Then

            GroupBox3.Visible = False

            ' The current justification is saved before the list is replaced by the logo list. It
            ' is restored when a non-logo field reloads the full list.
            Last_Justify = cb_Justify.SelectedIndex

            cb_Justify.Items.Clear()
            cb_Justify.Items.AddRange(lJustify_Logo)
            cb_Justify.SelectedIndex = 0
            cb_Justify.Tag = "LOGO"

        ElseIf cbo_Info.Text = "PATIENTNAME" Then
            If Not cb_format.Tag = "PATIENTNAME1" Then
                cb_format.Tag = "PATIENTNAME1"
                cb_format.Items.Clear()
                cb_format.Items.AddRange(lPatientNameFormats)

            End If

        ElseIf cbo_Info.Text = "LNI_FN" Or cbo_Info.Text = "LN_FNI" Or _
            cbo_Info.Text = "FN_LNI" Or cbo_Info.Text = "FNI_LN" Or cbo_Info.Text = "FN_LN" _
            Or cbo_Info.Text = "LN_FN" Then
            If Not cb_format.Tag = "PATIENTNAME2" Then
                cb_format.Tag = "PATIENTNAME2"
                cb_format.Items.Clear()
                cb_format.Items.AddRange(lFN_LN)

            End If

        Else
            cb_format.Items.Clear()
            cb_format.Items.Add("No Formatting")

            cb_format.Tag = "No Format" 'Tag variable is used to indentify status of the list
            cb_format.SelectedIndex = 0 'Force Selection of only Item in the list.

        End If


        ' This runs after every branch, so on the two grid tabs justification and vertical
        ' position stay hidden even though they are shown at the start.
        If TabControl1.SelectedIndex = 1 Or TabControl1.SelectedIndex = 2 Then
            cb_Justify.Visible = False
            Txt_Justify.Visible = False
            VScrollBar1.Visible = False
            Num_LocY.Visible = False
            Txt_Locy.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' The case format is applied before measuring, and "PROPER" is tested before "UPPERCASE", so a
    ''' format naming both gives proper case. The name is never cut; only namefont shrinks. namefont
    ''' is a form field, so the reduced font stays set there for the caller to draw with until the
    ''' next call resets it.
    ''' </summary>
    Public Function Format_Name(ByVal ev As Graphics, ByVal Name As String, ByVal format As String, ByVal maxWidth As Integer, _
                                Optional ByVal Lastname As String = "", Optional ByVal Firstname As String = "") As String
        ' Strings Formatting:
        ' COMPARE FORMATS WITH EXISTING DICTIONNARY OF FORMATS:

        If format.Trim.ToUpper.Contains("PROPER") Then
            'e.g. will Transform an all uppercase name into Proper case
            Name = StrConv(Name, vbProperCase)

        ElseIf format.Trim.ToUpper.Contains("UPPERCASE") Then
            'e.g. will Transform a name into all uppercase
            Name = Name.ToUpper

        ElseIf format.Trim.ToUpper = "AS RECEIVED" Then
            Name = Name

        Else
            'Default as received

        End If


        'RESET FONT TO DEFAULT SIZE
        namefont = CType(printfont.Clone(), Font)

        ' Shortening needs both parts non-blank, which also keeps Firstname.Substring(0, 1) in
        ' range. For example, Lastname "SMITH" and Firstname "ann" become "SMITH, a.", and proper
        ' case then gives "Smith, A.". If the short form is still too wide, the font shrinks one
        ' point per pass.
        If format.ToUpper.Contains("OPTIMIZE") And Lastname.Trim.Length > 0 And Firstname.Trim.Length > 0 Then


            ' Base Size will be for Patient Name. We need to find when it exceeds space for it's best size.
            'Verify if this string Fits within alloted space:
            If ev.MeasureString(Name, namefont).Width > maxWidth Then

                ' We will now only take Lastname, FirstnameInitial.
                Name = String.Concat(Lastname, ", ", Firstname.Substring(0, 1), ".")

                ' Formats may apply to this new string:
                If format.Trim.ToUpper.Contains("PROPER") Then
                    'e.g. will Transform an all uppercase name into Proper case
                    Name = StrConv(Name, vbProperCase)

                ElseIf format.Trim.ToUpper.Contains("UPPERCASE") Then
                    'e.g. will Transform a name into all uppercase
                    Name = Name.ToUpper

                End If

                'Loop to Readjust Font size
                While ev.MeasureString(Name, namefont).Width > maxWidth
                    'Reduce Font Size until it can contain the whole name:
                    namefont = GetInstance(namefont.Name, namefont.Size - 1, namefont.Style)

                End While
            End If
        End If

        Return Name
    End Function

    ''' <summary>
    ''' Returns 12/31/2099 whenever the expiry must not show: Loc is neither "HDR" nor "CELL",
    ''' Print_Type is not exactly "STD" or "PRN", the place setting does not include this type, the
    ''' period is zero or negative, or Expiry_CalcDate is neither 0 nor 1. Callers can test for that
    ''' value to mean hidden.
    ''' </summary>
    Public Function Return_Expiry(ByVal Start_Date As Date, ByVal Print_Type As String, ByVal Loc As String) As Date

        'Use UserSetup Determined Locations for Expiration PRN and Std Expiry for which Place.
        Dim RX_Expiry As Date = #12/31/2099# ' Assures that by default Expiry Date Should never show in a Variable Field.
        ' Print_Type Can be either "STD" or "PRN"
        ' Loc Can be either "HDR" or "CELL"
        If Loc = "HDR" Then
            ' Expiry Date can only be displayed on Top of HDR.
            If Print_Type = "PRN" And (Config.Std.Expiry_On_HDR = "PRN" Or Config.Std.Expiry_On_HDR = "BOTH") _
            And Config.Std.Expiry_Period_PRN > 0 Then
                If Config.Std.Expiry_CalcDate = 0 Then ' From Start Date (Printed or Current)
                    ' .Date drops the time of day, so a 30-day period from a start at 14:00 gives
                    ' midnight of the day 30 days later. The same period counted from Now gives
                    ' the same day whenever the card is printed on the start day.
                    RX_Expiry = Start_Date.AddDays(Config.Std.Expiry_Period_PRN).Date
                ElseIf Config.Std.Expiry_CalcDate = 1 Then ' From Date of PRINTING
                    RX_Expiry = Now.AddDays(Config.Std.Expiry_Period_PRN).Date
                End If
            ElseIf Print_Type = "STD" And (Config.Std.Expiry_On_HDR = "STD" Or Config.Std.Expiry_On_HDR = "BOTH") _
            And Config.Std.Expiry_Period > 0 Then

                If Config.Std.Expiry_CalcDate = 0 Then ' From Start Date (Printed or Current)
                    RX_Expiry = Start_Date.AddDays(Config.Std.Expiry_Period).Date
                ElseIf Config.Std.Expiry_CalcDate = 1 Then ' From Date of PRINTING
                    RX_Expiry = Now.AddDays(Config.Std.Expiry_Period).Date
                End If
            Else
                RX_Expiry = #12/31/2099#  ' Assures that by default Expiry Date Should never show in a Variable Field.
            End If

        ElseIf Loc = "CELL" Then
            ' Expiry Date can only be displayed inside a cell.
            If Print_Type = "PRN" And (Config.Std.Expiry_Within_cell = "PRN" Or Config.Std.Expiry_Within_cell = "BOTH") And Config.Std.Expiry_Period_PRN > 0 Then
                If Config.Std.Expiry_CalcDate = 0 Then ' From Start Date (Printed or Current)
                    RX_Expiry = Start_Date.AddDays(Config.Std.Expiry_Period_PRN).Date
                ElseIf Config.Std.Expiry_CalcDate = 1 Then ' From Date of PRINTING
                    RX_Expiry = Now.AddDays(Config.Std.Expiry_Period_PRN).Date
                End If
            ElseIf Print_Type = "STD" And (Config.Std.Expiry_Within_cell = "STD" Or Config.Std.Expiry_Within_cell = "BOTH") And Config.Std.Expiry_Period > 0 Then
                If Config.Std.Expiry_CalcDate = 0 Then ' From Start Date (Printed or Current)
                    RX_Expiry = Start_Date.AddDays(Config.Std.Expiry_Period).Date
                ElseIf Config.Std.Expiry_CalcDate = 1 Then ' From Date of PRINTING
                    RX_Expiry = Now.AddDays(Config.Std.Expiry_Period).Date
                End If
            Else
                RX_Expiry = #12/31/2099#   ' Assures that by default Expiry Date Should never show in a Variable Field.
            End If
        End If

        Return RX_Expiry
    End Function


End Class
