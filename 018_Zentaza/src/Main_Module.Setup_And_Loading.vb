' Sizes and fills a pick-to-light grid on Form1 from the pack records in VFA_DATA, with three ways
' of paging. The first shows four packs per page, the second one pack per page, and the third
' groups packs by their page number and places each by its time slot. Each builder sets the
' Next/Prev buttons, clears the view, then colours the four time-slot headers and writes blister
' quantities into the matrix through Universal_Jour_Col. Separately, the intake-time routines
' resolve which configured intake set applies and fill TP_Text and the Color_ globals, and
' configuration is reloaded when the change log reports component "A" or "C". History rows are
' built and coloured by GetDataAsync and raised through Data_Ready; Load_Data stores them in
' DGV_Rows, which Finished_Loading_Data then moves into DGV_Patient.
Imports Common.Non_SQL

Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.ComponentModel
Imports Common

Partial Module Main_Module

    ''' <summary>
    ''' Picks a square cell size that fits both ways. Horizontally it allows 16 columns to the left
    ''' of the Result control after a 250 px margin; vertically it allows 7 rows for "28" or 8 rows
    ''' for any other value. Example: Result.X = 1050 gives (800)/16 = 50; form height 900 with tab
    ''' height 300 gives 394, minus 56 = 338, and 338/7 = 48.3. The smaller value rounds to 48, so
    ''' Days_Size.Height = 10 + 56*7 = 402.
    ''' </summary>
    Public Sub Establish_Basic_Size(ByVal Labels_28_Or_32 As String)
        Dim Max_Horizontal As Integer
        Dim Max_Vertical As Single

        Max_Horizontal = CInt((Form1.Result.Location.X - 250) / 16)
        Max_Vertical = CSng(Form1.Size.Height - Form1.tabcontrol1.Height - 206)

        ' The 56 or 64 px removed here is 8 px per row, the same 8 px gap added per row to
        ' Days_Size.Height below.
        If Labels_28_Or_32 = "28" Then
            Max_Vertical = CSng(Max_Vertical - 56)
            CB_Size.Width = CInt(Math.Min(Max_Horizontal, Max_Vertical / 7))
            CB_Size.Height = CB_Size.Width
            Days_Size.Width = CB_Size.Width + 10
            Days_Size.Height = 10 + ((CB_Size.Height + 8) * 7)

        Else
            Max_Vertical = CSng(Max_Vertical - 64)
            CB_Size.Width = CInt(Math.Min(Max_Horizontal, Max_Vertical / 8))
            CB_Size.Height = CB_Size.Width
            Days_Size.Width = CB_Size.Width + 10
            Days_Size.Height = 10 + ((CB_Size.Height + 8) * 8)
        End If

        ' All four slot group boxes share one height, 10 px taller than the day column, so they
        ' line up side by side.
        Form1.GroupBox_AM_8.Height = Days_Size.Height + 10
        Form1.GroupBox_PM_8.Height = Form1.GroupBox_AM_8.Height
        Form1.GroupBox_SP_8.Height = Form1.GroupBox_AM_8.Height
        Form1.GroupBox_HS.Height = Form1.GroupBox_AM_8.Height
    End Sub

    ''' <summary>
    ''' Pass N shows VFA_DATA indexes (N-1)*4 to (N-1)*4+3, and X Mod 4 picks both the group box and
    ''' the block of four matrix columns. Example: with 10 records Max_Passes = Ceiling(2.5) = 3,
    ''' and pass 3 covers X = 8..11, where only 8 and 9 exist.
    ''' </summary>
    Public Sub Build_Pick_To_Light_Matrix_Universal(ByVal Labels_28_Or_32 As String, ByVal Pass_No As Integer, ByVal Med_Guids As List(Of String))
        Dim Max_Passes As Integer

        Max_Passes = CInt(Math.Ceiling(VFA_DATA.Count / 4))

        ' Next appears only when a later pass exists and Prev only when an earlier one does; with
        ' a single pass both stay hidden.
        Form1.Next_Btn.Visible = False
        Form1.Prev_Btn.Visible = False
        If Max_Passes > 1 Then
            If Pass_No < Max_Passes Then
                Form1.Next_Btn.Visible = True
            End If
            If Pass_No > 1 Then
                Form1.Prev_Btn.Visible = True
            End If
        End If
        Set_Pattern_Loc_And_Size(Labels_28_Or_32)
        Clear_Matrix_View(Labels_28_Or_32)
        ' The wait cursor is set here and is not restored in this method. DoEvents lets the
        ' cleared view repaint before filling starts.
        Form1.Cursor = Cursors.WaitCursor
        Common.DoEvents()

        For X = ((Pass_No - 1) * 4) To ((Pass_No - 1) * 4 + 3)
            ' Skips slots past the end of VFA_DATA on a partial last pass, leaving those slots as
            ' Clear_Matrix_View left them.
            If VFA_DATA.Count >= X + 1 Then
                Set_Med_Packed(Med_Guids, VFA_DATA(X).Pack_Guid)

                ' Each record's TP_Colors is read at indexes 0 to 3, so it must hold at least four
                ' entries.
                Set_Color_And_Relocate((X Mod 4) + 1, 1, Labels_28_Or_32, VFA_DATA(X).TP_Colors(0))
                Set_Color_And_Relocate((X Mod 4) + 1, 2, Labels_28_Or_32, VFA_DATA(X).TP_Colors(1))
                Set_Color_And_Relocate((X Mod 4) + 1, 3, Labels_28_Or_32, VFA_DATA(X).TP_Colors(2))
                Set_Color_And_Relocate((X Mod 4) + 1, 4, Labels_28_Or_32, VFA_DATA(X).TP_Colors(3))

                Select Case X Mod 4
                    Case 0
                        Form1.AM_details.Text = VFA_DATA(X).Dates & vbCrLf & VFA_DATA(X).Pack_Info
                        Form1.GroupBox_AM_8.Visible = True
                        Form1.AM_details.Visible = True
                    Case 1
                        Form1.PM_details.Text = VFA_DATA(X).Dates & vbCrLf & VFA_DATA(X).Pack_Info
                        Form1.GroupBox_PM_8.Visible = True
                    Case 2
                        Form1.SP_details.Text = VFA_DATA(X).Dates & vbCrLf & VFA_DATA(X).Pack_Info
                        Form1.GroupBox_SP_8.Visible = True
                    Case 3
                        Form1.HS_Details.Text = VFA_DATA(X).Dates & vbCrLf & VFA_DATA(X).Pack_Info
                        Form1.GroupBox_HS.Visible = True
                End Select

                ' Each blister's Caseno is looked up in Universal_Jour_Col for its row (Jour) and
                ' base column. The slot then shifts the column by 4; e.g. Col 2 in slot X Mod 4 =
                ' 2 lands in column 10.
                For Y = 0 To VFA_DATA(X).Blisters.Count - 1
                    Set_PTL_Matrix(Universal_Jour_Col(VFA_DATA(X).Blisters(Y).Caseno).Jour, Universal_Jour_Col(VFA_DATA(X).Blisters(Y).Caseno).Col + (((X Mod 4) * 4)), VFA_DATA(X).Blisters(Y).Qty)
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shows only VFA_DATA(Pass_No - 1), always in the first slot, hiding and untitling the other
    ''' three group boxes. Pass_No is expected to lie between 1 and VFA_DATA.Count. Returns the
    ''' zero-based index of the record shown.
    ''' </summary>
    Public Function Build_Pick_To_Light_Matrix_Universal_Single(ByVal Labels_28_Or_32 As String, ByVal Pass_No As Integer, ByVal Med_Guids As List(Of String)) As Integer
        Dim Max_Passes As Integer

        Max_Passes = VFA_DATA.Count

        Form1.Next_Btn.Visible = False
        Form1.Prev_Btn.Visible = False
        Form1.GroupBox_PM_8.Text = ""
        Form1.GroupBox_PM_8.Visible = False
        Form1.GroupBox_SP_8.Text = ""
        Form1.GroupBox_SP_8.Visible = False
        Form1.GroupBox_HS.Text = ""
        Form1.GroupBox_HS.Visible = False
        If Max_Passes > 1 Then
            If Pass_No < Max_Passes Then
                Form1.Next_Btn.Visible = True
            End If
            If Pass_No > 1 Then
                Form1.Prev_Btn.Visible = True
            End If
        End If
        Set_Pattern_Loc_And_Size(Labels_28_Or_32)
        Clear_Matrix_View(Labels_28_Or_32)
        Form1.Cursor = Cursors.WaitCursor
        Common.DoEvents()

        Set_Color_And_Relocate(1, 1, Labels_28_Or_32, VFA_DATA(Pass_No - 1).TP_Colors(0))
        Set_Color_And_Relocate(1, 2, Labels_28_Or_32, VFA_DATA(Pass_No - 1).TP_Colors(1))
        Set_Color_And_Relocate(1, 3, Labels_28_Or_32, VFA_DATA(Pass_No - 1).TP_Colors(2))
        Set_Color_And_Relocate(1, 4, Labels_28_Or_32, VFA_DATA(Pass_No - 1).TP_Colors(3))

        Form1.AM_details.Text = VFA_DATA(Pass_No - 1).Dates & vbCrLf & VFA_DATA(Pass_No - 1).Pack_Info
        Form1.GroupBox_AM_8.Visible = True
        Form1.AM_details.Visible = True

        Set_Med_Packed(Med_Guids, VFA_DATA(Pass_No - 1).Pack_Guid)
        For Y = 0 To VFA_DATA(Pass_No - 1).Blisters.Count - 1
            ' No slot offset is added, so every blister lands in the first block of four columns.
            Set_PTL_Matrix(Universal_Jour_Col(VFA_DATA(Pass_No - 1).Blisters(Y).Caseno).Jour, Universal_Jour_Col(VFA_DATA(Pass_No - 1).Blisters(Y).Caseno).Col, VFA_DATA(Pass_No - 1).Blisters(Y).Qty)
        Next
        Return Pass_No - 1
    End Function

    ''' <summary>
    ''' Pass_No is matched against each record's Pageno, and the slot comes from MOT_Time (1 to 4)
    ''' rather than list position. Max_Passes is the largest Pageno found, and at least 1 even when
    ''' VFA_DATA is empty.
    ''' </summary>
    Public Sub Build_Pick_To_Light_Matrix_Universal_Same_Loc(ByVal Labels_28_Or_32 As String, ByVal Pass_No As Integer, ByVal Med_Guids As List(Of String))
        Dim Max_Passes As Integer = 1

        For Z = 0 To VFA_DATA.Count - 1
            Max_Passes = Math.Max(Max_Passes, VFA_DATA(Z).Pageno)
        Next

        Form1.Next_Btn.Visible = False
        Form1.Prev_Btn.Visible = False
        If Max_Passes > 1 Then
            If Pass_No < Max_Passes Then
                Form1.Next_Btn.Visible = True
            End If
            If Pass_No > 1 Then
                Form1.Prev_Btn.Visible = True
            End If
        End If
        Set_Pattern_Loc_And_Size(Labels_28_Or_32)
        Clear_Matrix_View(Labels_28_Or_32)
        Form1.Cursor = Cursors.WaitCursor
        Common.DoEvents()

        For X = 0 To VFA_DATA.Count - 1

            If VFA_DATA(X).Pageno = Pass_No Then
                Set_Med_Packed(Med_Guids, VFA_DATA(X).Pack_Guid)

                ' A MOT_Time outside 1 to 4 fills no details box, though its value is still passed
                ' to Set_Color_And_Relocate below.
                Select Case VFA_DATA(X).MOT_Time
                    Case 1
                        Form1.AM_details.Text = VFA_DATA(X).Dates & vbCrLf & VFA_DATA(X).Pack_Info
                        Form1.GroupBox_AM_8.Visible = True
                    Case 2
                        Form1.PM_details.Text = VFA_DATA(X).Dates & vbCrLf & VFA_DATA(X).Pack_Info
                        Form1.GroupBox_PM_8.Visible = True
                    Case 3
                        Form1.SP_details.Text = VFA_DATA(X).Dates & vbCrLf & VFA_DATA(X).Pack_Info
                        Form1.GroupBox_SP_8.Visible = True
                    Case 4
                        Form1.HS_Details.Text = VFA_DATA(X).Dates & vbCrLf & VFA_DATA(X).Pack_Info
                        Form1.GroupBox_HS.Visible = True
                End Select

                ' Details labels are synced to their group boxes after each matching record. This
                ' is the only place here where the AM label is made visible in this mode, and it
                ' appears only when its box does.
                Form1.AM_details.Visible = Form1.GroupBox_AM_8.Visible
                Form1.PM_details.Visible = Form1.GroupBox_PM_8.Visible
                Form1.SP_details.Visible = Form1.GroupBox_SP_8.Visible
                Form1.HS_Details.Visible = Form1.GroupBox_HS.Visible

                Set_Color_And_Relocate(VFA_DATA(X).MOT_Time, 1, Labels_28_Or_32, VFA_DATA(X).TP_Colors(0))
                Set_Color_And_Relocate(VFA_DATA(X).MOT_Time, 2, Labels_28_Or_32, VFA_DATA(X).TP_Colors(1))
                Set_Color_And_Relocate(VFA_DATA(X).MOT_Time, 3, Labels_28_Or_32, VFA_DATA(X).TP_Colors(2))
                Set_Color_And_Relocate(VFA_DATA(X).MOT_Time, 4, Labels_28_Or_32, VFA_DATA(X).TP_Colors(3))

                Dim Col_Index As Integer = 0
                For Y = 0 To VFA_DATA(X).Blisters.Count - 1
                    ' The offset moves each time slot into its own block of four columns; e.g.
                    ' MOT_Time 3 with Col 1 gives 1 + 8 = 9.
                    Col_Index = Universal_Jour_Col(VFA_DATA(X).Blisters(Y).Caseno).Col + ((VFA_DATA(X).MOT_Time - 1) * 4)
                    Set_PTL_Matrix(Universal_Jour_Col(VFA_DATA(X).Blisters(Y).Caseno).Jour, Col_Index, VFA_DATA(X).Blisters(Y).Qty)
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' The name comes from the line's own setting unless that equals "-- Standard --" in any case.
    ''' Otherwise Facil_Intake is used when Facility_No &gt;= 0, else "-- Standard --". The config
    ''' entry with that name is then used; failing that, an entry flagged Defaut; failing that,
    ''' entry 0. TP_Text and the Color_ globals are filled from the chosen entry.
    ''' </summary>
    Public Sub Establish_Intake_Times()
        Dim Custom_Intake_Time As String

        If F_Line.Custom_Intake_Times.ToUpper.Trim <> "-- Standard --".ToUpper.Trim Then
            Custom_Intake_Time = F_Line.Custom_Intake_Times
        ElseIf Facility_No >= 0 Then
            Custom_Intake_Time = Facil_Intake
        Else
            Custom_Intake_Time = "-- Standard --"
        End If
        Dim Temp_Index As Integer = -1

        ' The loop does not stop at the first hit, so with duplicate names the last matching entry
        ' wins; the same holds for the Defaut search below.
        For X = 0 To Config.Common.Intake_Times.Count - 1
            If Config.Common.Intake_Times(X).Int_Name.ToUpper.Trim = Custom_Intake_Time.ToUpper.Trim Then
                Temp_Index = X
            End If
        Next

        If Temp_Index = -1 Then
            For X = 0 To Config.Common.Intake_Times.Count - 1
                If Config.Common.Intake_Times(X).Defaut Then
                    Temp_Index = X
                End If
            Next
        End If

        ' Falling back to index 0 assumes Intake_Times has at least one entry.
        If Temp_Index = -1 Then
            Intake_Index = 0
        Else
            Intake_Index = Temp_Index
        End If

        ' When a slot's long description equals the Custom_Desc marker, the user-entered custom
        ' text is shown instead. The same rule applies to all four slots.
        If Config.Common.Intake_Times(Intake_Index).AM_Long_Desc = Custom_Desc Then
            TP_Text(0) = Config.Common.Intake_Times(Intake_Index).AM_Custom_Desc
        Else
            TP_Text(0) = Config.Common.Intake_Times(Intake_Index).AM_Long_Desc
        End If
        If Config.Common.Intake_Times(Intake_Index).PM_Long_Desc = Custom_Desc Then
            TP_Text(1) = Config.Common.Intake_Times(Intake_Index).PM_Custom_Desc
        Else
            TP_Text(1) = Config.Common.Intake_Times(Intake_Index).PM_Long_Desc
        End If
        If Config.Common.Intake_Times(Intake_Index).SP_Long_Desc = Custom_Desc Then
            TP_Text(2) = Config.Common.Intake_Times(Intake_Index).SP_Custom_Desc
        Else
            TP_Text(2) = Config.Common.Intake_Times(Intake_Index).SP_Long_Desc
        End If
        If Config.Common.Intake_Times(Intake_Index).HS_Long_Desc = Custom_Desc Then
            TP_Text(3) = Config.Common.Intake_Times(Intake_Index).HS_Custom_Desc
        Else
            TP_Text(3) = Config.Common.Intake_Times(Intake_Index).HS_Long_Desc
        End If

        ' Color_Set names are compared trimmed and case-insensitively, and the last match wins. If
        ' none matches, the five Color_ globals keep whatever values they held before. FromArgb
        ' takes the stored integer as a full ARGB value, alpha included.
        For X = 0 To Config.Common.Color_Sets.Count - 1
            If Config.Common.Color_Sets(X).Color_Set_Name.Trim.ToUpper = Config.Common.Intake_Times(Intake_Index).Int_Color_Set.Trim.ToUpper Then
                Color_AM = Color.FromArgb(Config.Common.Color_Sets(X).Color_AM)
                Color_PM = Color.FromArgb(Config.Common.Color_Sets(X).Color_PM)
                Color_SP = Color.FromArgb(Config.Common.Color_Sets(X).Color_SP)
                Color_HS = Color.FromArgb(Config.Common.Color_Sets(X).Color_HS)
                Color_PRN = Color.FromArgb(Config.Common.Color_Sets(X).Color_PRN)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Uses the same lookup and fallbacks as Establish_Intake_Times, but takes the name from the
    ''' caller instead of the line or facility. Any spelling of "-- Standard --" is normalised, and
    ''' an unknown name falls through to the Defaut entry or entry 0.
    ''' </summary>
    Public Sub Establish_Intake_Times_M_Line(ByVal Custom_Intake_Time As String)
        Dim Custom_IntakeTime As String

        If Custom_Intake_Time.ToUpper.Trim <> "-- Standard --".ToUpper.Trim Then
            Custom_IntakeTime = Custom_Intake_Time
        Else
            Custom_IntakeTime = "-- Standard --"
        End If
        Dim Temp_Index As Integer = -1

        For X = 0 To Config.Common.Intake_Times.Count - 1
            If Config.Common.Intake_Times(X).Int_Name.ToUpper.Trim = Custom_IntakeTime.ToUpper.Trim Then
                Temp_Index = X
            End If
        Next

        If Temp_Index = -1 Then
            For X = 0 To Config.Common.Intake_Times.Count - 1
                If Config.Common.Intake_Times(X).Defaut Then
                    Temp_Index = X
                End If
            Next
        End If

        If Temp_Index = -1 Then
            Intake_Index = 0
        Else
            Intake_Index = Temp_Index
        End If

        If Config.Common.Intake_Times(Intake_Index).AM_Long_Desc = Custom_Desc Then
            TP_Text(0) = Config.Common.Intake_Times(Intake_Index).AM_Custom_Desc
        Else
            TP_Text(0) = Config.Common.Intake_Times(Intake_Index).AM_Long_Desc
        End If
        If Config.Common.Intake_Times(Intake_Index).PM_Long_Desc = Custom_Desc Then
            TP_Text(1) = Config.Common.Intake_Times(Intake_Index).PM_Custom_Desc
        Else
            TP_Text(1) = Config.Common.Intake_Times(Intake_Index).PM_Long_Desc
        End If
        If Config.Common.Intake_Times(Intake_Index).SP_Long_Desc = Custom_Desc Then
            TP_Text(2) = Config.Common.Intake_Times(Intake_Index).SP_Custom_Desc
        Else
            TP_Text(2) = Config.Common.Intake_Times(Intake_Index).SP_Long_Desc
        End If
        If Config.Common.Intake_Times(Intake_Index).HS_Long_Desc = Custom_Desc Then
            TP_Text(3) = Config.Common.Intake_Times(Intake_Index).HS_Custom_Desc
        Else
            TP_Text(3) = Config.Common.Intake_Times(Intake_Index).HS_Long_Desc
        End If

        For X = 0 To Config.Common.Color_Sets.Count - 1
            If Config.Common.Color_Sets(X).Color_Set_Name.Trim.ToUpper = Config.Common.Intake_Times(Intake_Index).Int_Color_Set.Trim.ToUpper Then
                Color_AM = Color.FromArgb(Config.Common.Color_Sets(X).Color_AM)
                Color_PM = Color.FromArgb(Config.Common.Color_Sets(X).Color_PM)
                Color_SP = Color.FromArgb(Config.Common.Color_Sets(X).Color_SP)
                Color_HS = Color.FromArgb(Config.Common.Color_Sets(X).Color_HS)
                Color_PRN = Color.FromArgb(Config.Common.Color_Sets(X).Color_PRN)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Only raises the Config_Change flag; whichever control events are wired here, nothing is
    ''' saved or reloaded.
    ''' </summary>
    Public Sub Config_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Config_Change = True
    End Sub

    Public Sub Load_Config_Start_Progress() Handles Common.Start_Config_Progress
        Config_Wait.Show()
    End Sub

    ''' <summary>
    ''' Values below 100 move the bar and pump messages so it repaints, exactly 100 hides the
    ''' window, and values above 100 do nothing.
    ''' </summary>
    Public Sub Process_Load_Config_Progress(ByVal Prog As Long) Handles Common.Config_Progress_Changed
        If Prog < 100 Then
            Config_Wait.Config_Progress.Value = CInt(Math.Min(Prog, 100))
            Common.DoEvents()
        ElseIf Prog = 100 Then
            Config_Wait.Hide()
        End If
    End Sub

    Public Sub Reload_Config()
        Common.Exec_Load_Config(Full_Config, True, True, False, True, -1)

        Config.Common = Full_Config.Common
        ' Only the first standard configuration is kept as the active one.
        Config.Std = Full_Config.Std(0)
    End Sub

    Public Sub Reload_Config_If_Needed()
        ' Asks for changes since the last read, then moves the mark to now so the next call only
        ' sees later changes.
        Dim Cmp As List(Of Config_Change_Info_Struc) = Common.Get_Last_Config_Chg_Tstmp(Last_Tstamp_Config_Read, -1).ToList
        Last_Tstamp_Config_Read = Now
        ' A reload happens only when at least one change has component "A" or "C". The
        ' non-short-circuit Or evaluates both checks, with the same result as OrElse.
        If Cmp.Any(Function(xx As Config_Change_Info_Struc) As Boolean
                       Return xx.Component = "A"
                   End Function) Or
                   Cmp.Any(Function(xx As Config_Change_Info_Struc) As Boolean
                               Return xx.Component = "C"
                           End Function) Then
            Last_Tstamp_Config_Read = Now
            Reload_Config()
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides the history detail labels and fields as one group, so they never appear
    ''' half-filled.
    ''' </summary>
    Public Sub Set_Fields_Visible(ByVal Vis As Boolean)

        Form1.Start_Date_Lbl.Visible = Vis
        Form1.start_print_date.Visible = Vis
        Form1.Print_Info_Lbl.Visible = Vis
        Form1.Hist_Print_Detail.Visible = Vis
        Form1.Format_Lbl.Visible = Vis
        Form1.CElls_Lbl.Visible = Vis
        Form1.Hist_Nb_Cells.Visible = Vis
        Form1.Tot_Meds_Lbl.Visible = Vis
        Form1.Hist_Nb_MEds.Visible = Vis
        Form1.Imprint_Txt.Visible = Vis
        Form1.Imprint.Visible = Vis
        Form1.Printed_For_Lbl.Visible = Vis
        Form1.Num_Days.Visible = Vis
        Form1.Days_Lbl.Visible = Vis

    End Sub

    ''' <summary>
    ''' Reads STD and PRN label history, one row per filename, name, birthdate and label type,
    ''' newest first (ORDER BY 3 is CALL_TSTMP). Each record becomes a row shaped from DGV_Patient's
    ''' columns. If the connection fails, an empty list is still coloured and raised. If reading
    ''' fails midway, the error is shown and the rows read so far are kept.
    ''' </summary>
    Public Sub GetDataAsync()
        Dim Conn_Hist As New SQL_Cls.SQL_Connectors(1)
        Dim Tstamp As String
        Dim Tmp_Table As New List(Of DataGridViewRow)

        If Common.OpenConnection2(Conn_Hist.Conn, Common.History_DataBase, True, True) Then

            ' CALL_TSTMP is selected twice: column 2 feeds the formatted timestamp and column 3 a
            ' 16-character prefix. The empty literals in columns 6 and 8 are never read.
            Conn_Hist.Cmd.CommandText = " SELECT NAME, DATERANGE, CALL_TSTMP, CALL_TSTMP, FILENAME, F_LINE, '', LABEL_TYPE, '', T1.VERSION, BIRTHDATE"
            Conn_Hist.Cmd.CommandText &= " FROM HISTORY T1 "
            Conn_Hist.Cmd.CommandText &= " WHERE LABEL_TYPE IN ('STD','PRN')"
            Conn_Hist.Cmd.CommandText &= " GROUP BY FILENAME, NAME, BIRTHDATE, LABEL_TYPE"
            Conn_Hist.Cmd.CommandText &= " ORDER BY 3 DESC"

            Try
                Conn_Hist.Rdr = Conn_Hist.Cmd.ExecuteReader
                Do While Conn_Hist.Rdr.Read()

                    Dim Row_Hist As New DataGridViewRow
                    Row_Hist.CreateCells(Form1.DGV_Patient)

                    ' Return_TimeStamp is used only when the application's major version is 10 or
                    ' more and the reader's ToString text lacks "MULTIPLE"; otherwise the raw
                    ' value's text is kept.
                    If My.Application.Info.Version.Major >= 10 And Not Conn_Hist.Rdr.ToString.ToUpper.Contains("MULTIPLE") Then
                        Tstamp = Common.Return_TimeStamp(Conn_Hist.Rdr, 2)
                    Else
                        Tstamp = Conn_Hist.Rdr.Item(2).ToString
                    End If

                    Row_Hist.Cells(0).Value = Conn_Hist.Rdr(0).ToString
                    Row_Hist.Cells(1).Value = Conn_Hist.Rdr(1).ToString
                    Row_Hist.Cells(2).Value = Tstamp
                    ' Substring(0, 16) requires the timestamp text to be at least 16 characters
                    ' long.
                    Row_Hist.Cells(3).Value = Conn_Hist.Rdr(3).ToString.Substring(0, 16)
                    Row_Hist.Cells(4).Value = Conn_Hist.Rdr(4).ToString
                    Row_Hist.Cells(5).Value = Conn_Hist.Rdr(5).ToString
                    ' Cell 6 shows VERSION (reader column 9), not the empty column 6.
                    Row_Hist.Cells(6).Value = Conn_Hist.Rdr(9).ToString
                    Row_Hist.Cells(7).Value = Conn_Hist.Rdr(7).ToString
                    Row_Hist.Cells(8).Value = ""
                    ' BIRTHDATE is stored as its raw value rather than as text, unlike the other
                    ' cells.
                    Row_Hist.Cells(9).Value = Conn_Hist.Rdr(10)

                    Tmp_Table.Add(Row_Hist)
                Loop
                Conn_Hist.Rdr.Close()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            Conn_Hist.Conn.Close()

        End If
        Conn_Hist.Dispose()

        Set_Patient_Color(Tmp_Table)

        ' Handlers of Data_Ready receive the finished list, after which BGW is disposed.
        RaiseEvent Data_Ready(Tmp_Table)
        BGW.Dispose()

    End Sub

    ''' <summary>
    ''' Replaces, rather than appends to, the buffered rows that Finished_Loading_Data later moves
    ''' into the grid.
    ''' </summary>
    Public Sub Load_Data(ByVal rows As List(Of DataGridViewRow))
        DGV_Rows.Clear()
        DGV_Rows.AddRange(rows.ToArray)
    End Sub

    ''' <summary>
    ''' Moves the buffered rows into DGV_Patient, hides the loading window, sorts the grid, then
    ''' subscribes to its selection changes.
    ''' </summary>
    Public Sub Finished_Loading_Data()

        Form1.DGV_Patient.Rows.Clear()
        Form1.DGV_Patient.Rows.AddRange(DGV_Rows.ToArray)
        Form1.DGV_Patient.ClearSelection()

        If Data_Loading.Visible Then
            Data_Loading.Hide()
        End If

        Sort_Patient_Grid()

        AddHandler Form1.DGV_Patient.SelectionChanged, AddressOf Hist_Patient_Selection_Changed

        Form1.Pack_filled.Visible = False
        ' With exactly one row, the selection is cleared again after sorting. An empty result
        ' resets the form through Clear_Button_Click, hides the medication view and warns the
        ' user.
        If Form1.DGV_Patient.RowCount > 0 Then
            If Form1.DGV_Patient.RowCount = 1 Then
                Form1.DGV_Patient.ClearSelection()
            End If
            Form1.Hist_View_Med.Visible = True
            Set_Fields_Visible(True)
        Else
            Clear_Button_Click(Form1, Nothing)
            Form1.Hist_View_Med.Visible = False
            MsgBox("No Labels Found in History !", MsgBoxStyle.Critical, "")
            Set_Fields_Visible(False)
        End If

    End Sub

End Module
