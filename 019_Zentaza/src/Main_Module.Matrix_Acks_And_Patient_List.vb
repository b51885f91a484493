' Keeps the pick-to-light matrix, intake-time descriptions and colors, pack acknowledgements and
' the history patient list in step with shared module state and Form1 controls. Set_PTL_Matrix
' maps a cell quantity to a color code and icon, and the matrix builders call it once per blister
' after Set_Color_And_Relocate has set the four column colors. Acknowledgement and inventory files
' arrive through watcher events or a rescan of the watched folder. Each acknowledgement updates
' VFA_PAGES.FILLED and raises Refresh_Required when a row actually changes. Load_History_Patient
' fills DGV_Patient from the history database and then reapplies the sort held in Patient_Sort.
Imports System.Drawing
Imports System.Data.SQLite
Imports System.Threading
Imports System.IO
Imports Common.Non_SQL
Imports Microsoft
Imports Common

Partial Module Main_Module


    ''' <summary>
    ''' Every color quantity starts at 99, so a color with no Qty_To_Color entry only matches a cell
    ''' quantity of 99. For each entry, the first letter of its trimmed, upper-cased name picks the
    ''' slot, with "K" for black. A later entry with the same letter overwrites an earlier one.
    ''' </summary>
    Public Sub Set_PTL_Matrix(Matrix_Jour As Integer, Matrix_Col As Integer, Cell_Qty As Single)

        Dim Red_Qty As Single = 99
        Dim Green_Qty As Single = 99
        Dim Blue_Qty As Single = 99
        Dim Yellow_Qty As Single = 99
        Dim Magenta_Qty As Single = 99
        Dim White_Qty As Single = 99
        Dim Cyan_Qty As Single = 99
        Dim Black_Qty As Single = 99
        Dim Purple_Qty As Single = 99
        Dim Cell_Color As String
        Dim Img As Image
        For Qty_Loop As Integer = 0 To Qty_To_Color.Count - 1
            If Qty_To_Color(Qty_Loop).Color.Trim.ToUpper.StartsWith("R") Then
                Red_Qty = Qty_To_Color(Qty_Loop).Qty
            ElseIf Qty_To_Color(Qty_Loop).Color.Trim.ToUpper.StartsWith("G") Then
                Green_Qty = Qty_To_Color(Qty_Loop).Qty
            ElseIf Qty_To_Color(Qty_Loop).Color.Trim.ToUpper.StartsWith("B") Then
                Blue_Qty = Qty_To_Color(Qty_Loop).Qty
            ElseIf Qty_To_Color(Qty_Loop).Color.Trim.ToUpper.StartsWith("Y") Then
                Yellow_Qty = Qty_To_Color(Qty_Loop).Qty
            ElseIf Qty_To_Color(Qty_Loop).Color.Trim.ToUpper.StartsWith("M") Then
                Magenta_Qty = Qty_To_Color(Qty_Loop).Qty
            ElseIf Qty_To_Color(Qty_Loop).Color.Trim.ToUpper.StartsWith("W") Then
                White_Qty = Qty_To_Color(Qty_Loop).Qty
            ElseIf Qty_To_Color(Qty_Loop).Color.Trim.ToUpper.StartsWith("C") Then
                Cyan_Qty = Qty_To_Color(Qty_Loop).Qty
            ElseIf Qty_To_Color(Qty_Loop).Color.Trim.ToUpper.StartsWith("K") Then
                Black_Qty = Qty_To_Color(Qty_Loop).Qty
            ElseIf Qty_To_Color(Qty_Loop).Color.Trim.ToUpper.StartsWith("P") Then
                Purple_Qty = Qty_To_Color(Qty_Loop).Qty
            End If
        Next

        ' The order of the tests sets the priority: white first, then R, G, B, M, C, Y, K, P, then
        ' zero, then Blink_Qty. For example, with R=1 and G=2 configured, Cell_Qty 2 fails the
        ' white (99) and red tests and yields "G". With white unconfigured, a Cell_Qty of 99
        ' yields "W".
        If Cell_Qty = White_Qty Then
            Cell_Color = "W"
        ElseIf Cell_Qty = Red_Qty Then
            Cell_Color = "R"
        ElseIf Cell_Qty = Green_Qty Then
            Cell_Color = "G"
        ElseIf Cell_Qty = Blue_Qty Then
            Cell_Color = "B"
        ElseIf Cell_Qty = Magenta_Qty Then
            Cell_Color = "M"
        ElseIf Cell_Qty = Cyan_Qty Then
            Cell_Color = "C"
        ElseIf Cell_Qty = Yellow_Qty Then
            Cell_Color = "Y"
        ElseIf Cell_Qty = Black_Qty Then
            Cell_Color = "K"
        ElseIf Cell_Qty = Purple_Qty Then
            Cell_Color = "P"
        ElseIf Cell_Qty = 0 Then
            Cell_Color = ""
        ElseIf Cell_Qty = Blink_Qty Then
            Cell_Color = "F"
        Else
            ' For any other quantity, the code comes from an entry whose Qty is 99; if several
            ' match, the last one wins.
            For Qty_Loop As Integer = 0 To Qty_To_Color.Count - 1
                If Qty_To_Color(Qty_Loop).Qty = 99 Then
                    Cell_Color = Qty_To_Color(Qty_Loop).Color.Substring(0, 1).ToUpper
                End If
            Next

        End If
        Img = Nothing

        Img = Form1.Select_Icon(Cell_Color,
                Red_Qty, Green_Qty, Blue_Qty, Yellow_Qty, Magenta_Qty, Black_Qty, Purple_Qty, White_Qty, Cell_Qty)

        ' The quantity is stored with the column first and the day second. Controls exist only for
        ' columns 0–3 and days 0–6 (CB_1_{col+1}_{day+1}); other indices update the array but no
        ' control.
        PTL_Pack_Qty(Matrix_Col, Matrix_Jour) = Cell_Qty

        Select Case Matrix_Col
            Case 0
                Select Case Matrix_Jour
                    Case 0
                        Form1.CB_1_1_1.Image = Img
                    Case 1
                        Form1.CB_1_1_2.Image = Img
                    Case 2
                        Form1.CB_1_1_3.Image = Img
                    Case 3
                        Form1.CB_1_1_4.Image = Img
                    Case 4
                        Form1.CB_1_1_5.Image = Img
                    Case 5
                        Form1.CB_1_1_6.Image = Img
                    Case 6
                        Form1.CB_1_1_7.Image = Img
                End Select
            Case 1
                Select Case Matrix_Jour
                    Case 0
                        Form1.CB_1_2_1.Image = Img
                    Case 1
                        Form1.CB_1_2_2.Image = Img
                    Case 2
                        Form1.CB_1_2_3.Image = Img
                    Case 3
                        Form1.CB_1_2_4.Image = Img
                    Case 4
                        Form1.CB_1_2_5.Image = Img
                    Case 5
                        Form1.Cb_1_2_6.Image = Img
                    Case 6
                        Form1.CB_1_2_7.Image = Img
                End Select
            Case 2
                Select Case Matrix_Jour
                    Case 0
                        Form1.CB_1_3_1.Image = Img
                    Case 1
                        Form1.CB_1_3_2.Image = Img
                    Case 2
                        Form1.CB_1_3_3.Image = Img
                    Case 3
                        Form1.Cb_1_3_4.Image = Img
                    Case 4
                        Form1.CB_1_3_5.Image = Img
                    Case 5
                        Form1.CB_1_3_6.Image = Img
                    Case 6
                        Form1.CB_1_3_7.Image = Img
                End Select
            Case 3
                Select Case Matrix_Jour
                    Case 0
                        Form1.CB_1_4_1.Image = Img
                    Case 1
                        Form1.CB_1_4_2.Image = Img
                    Case 2
                        Form1.CB_1_4_3.Image = Img
                    Case 3
                        Form1.CB_1_4_4.Image = Img
                    Case 4
                        Form1.CB_1_4_5.Image = Img
                    Case 5
                        Form1.CB_1_4_6.Image = Img
                    Case 6
                        Form1.CB_1_4_7.Image = Img
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Walks depth-first and checks each parent before its children. Only the exact runtime type is
    ''' collected, not subclasses. The list passed in is filled and returned, and a Nothing parent
    ''' returns it unchanged.
    ''' </summary>
    Public Function FindControlRecursive(ByVal list As List(Of Control), ByVal parent As Control, ByVal ctrlType As System.Type) As List(Of Control)
        If parent Is Nothing Then Return list

        If parent.[GetType]() Is ctrlType Then
            list.Add(parent)
        End If

        For Each child As Control In parent.Controls
            FindControlRecursive(list, child, ctrlType)
        Next

        Return list
    End Function
    Public Sub Set_Matrix_View_Color(Col1 As Color, Col2 As Color, Col3 As Color, Col4 As Color, Matrix_Text1 As String, Labels_28_or_32 As String)


        ' The four colors are kept in Last_Col so they can be reapplied later, and are then
        ' applied to matrix columns 1 to 4 in order.
        Last_Col(0) = Col1
        Last_Col(1) = Col2
        Last_Col(2) = Col3
        Last_Col(3) = Col4

        Set_Color_And_Relocate(1, Labels_28_or_32, Col1)
        Set_Color_And_Relocate(2, Labels_28_or_32, Col2)
        Set_Color_And_Relocate(3, Labels_28_or_32, Col3)
        Set_Color_And_Relocate(4, Labels_28_or_32, Col4)
        Form1.AM_details.Text = Matrix_Text1

    End Sub
    ''' <summary>
    ''' Only VFA_DATA(0) is drawn, so VFA_DATA must hold at least one page; the call throws
    ''' otherwise.
    ''' </summary>
    Public Sub Build_Pick_To_Light_Matrix_Universal_Single(Labels_28_Or_32 As String)

        Dim PageCount As Integer = VFA_DATA.Count

        Clear_Matrix_View()


        ' The wait cursor is set and DoEvents is pumped so the cursor change shows before the
        ' relabelling and cell loop run.
        Form1.Cursor = Cursors.WaitCursor
        Common.DoEvents()

        Set_Color_And_Relocate(1, Labels_28_Or_32, VFA_DATA(0).TP_Colors(0))
        Set_Color_And_Relocate(2, Labels_28_Or_32, VFA_DATA(0).TP_Colors(1))
        Set_Color_And_Relocate(3, Labels_28_Or_32, VFA_DATA(0).TP_Colors(2))
        Set_Color_And_Relocate(4, Labels_28_Or_32, VFA_DATA(0).TP_Colors(3))
        Form1.AM_details.Text = VFA_DATA(0).Dates + vbCrLf + VFA_DATA(0).Pack_Info

        Form1.GroupBox_AM_8.Visible = True
        Form1.AM_details.Visible = True


        For cell_loop As Integer = 0 To VFA_DATA(0).Blisters.Count - 1
            ' Universal_Jour_Col turns each blister's Caseno into the day and column for
            ' Set_PTL_Matrix, and Tot_Qty picks the icon.
            Set_PTL_Matrix(Universal_Jour_Col(VFA_DATA(0).Blisters(cell_loop).Caseno).Jour, Universal_Jour_Col(VFA_DATA(0).Blisters(cell_loop).Caseno).Col, VFA_DATA(0).Blisters(cell_loop).Tot_Qty)
        Next cell_loop


    End Sub
    Public Sub Establish_Intake_Times()
        Dim Intake_Time As String

        ' The intake-time name is chosen in priority order. A custom name on F_Line wins unless it
        ' equals "-- Standard --" (trimmed, any case). Next comes Facil_Intake when Facility_No is
        ' 0 or more, and otherwise "-- Standard --".
        If F_Line.Custom_Intake_Times.ToUpper.Trim <> "-- Standard --".ToUpper.Trim Then
            Intake_Time = F_Line.Custom_Intake_Times
        ElseIf Facility_No >= 0 Then
            Intake_Time = Facil_Intake
        Else
            Intake_Time = "-- Standard --"
        End If

        Dim Int_Index As Integer = -1
        ' The loop does not exit early, so if several entries share the name, the last match is
        ' used.
        For Int_Time_Loop As Integer = 0 To Config.Common.Intake_Times.Count - 1
            If Config.Common.Intake_Times(Int_Time_Loop).Int_Name.ToUpper.Trim = Intake_Time.ToUpper.Trim Then
                Int_Index = Int_Time_Loop
            End If
        Next
        ' When no name matches, the last entry flagged Defaut is used, and otherwise index 0.
        ' Intake_Times must therefore be non-empty.
        If Int_Index = -1 Then
            For Int_Time_Loop As Integer = 0 To Config.Common.Intake_Times.Count - 1
                If Config.Common.Intake_Times(Int_Time_Loop).Defaut = True Then
                    Int_Index = Int_Time_Loop
                End If
            Next
        End If
        If Int_Index = -1 Then
            Intake_Index = 0
        Else
            Intake_Index = Int_Index
        End If
        ' TP_Text slots 0–3 hold the AM, PM, SP and HS texts. The custom description replaces the
        ' long one only when the long one equals Custom_Desc.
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
        ' Color.FromArgb unpacks each stored integer as 32-bit ARGB. If no color set matches
        ' Int_Color_Set, the five colors keep their previous values. If several sets match, the
        ' last one wins.
        For color_Loop As Integer = 0 To Config.Common.Color_Sets.Count - 1
            If Config.Common.Color_Sets(color_Loop).Color_Set_Name.Trim.ToUpper = Config.Common.Intake_Times(Intake_Index).Int_Color_Set.Trim.ToUpper Then
                Color_AM = Color.FromArgb(Config.Common.Color_Sets(color_Loop).Color_AM)
                Color_PM = Color.FromArgb(Config.Common.Color_Sets(color_Loop).Color_PM)
                Color_SP = Color.FromArgb(Config.Common.Color_Sets(color_Loop).Color_SP)
                Color_HS = Color.FromArgb(Config.Common.Color_Sets(color_Loop).Color_HS)
                Color_PRN = Color.FromArgb(Config.Common.Color_Sets(color_Loop).Color_PRN)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Resolves the same way as Establish_Intake_Times, but the name comes from the caller and
    ''' there is no facility step. Any value other than "-- Standard --" is looked up directly.
    ''' </summary>
    Public Sub Establish_Intake_Times_M_Line(Custom_Intake_Time As String)
        Dim IntakeTime As String

        If Custom_Intake_Time.ToUpper.Trim <> "-- Standard --".ToUpper.Trim Then
            IntakeTime = Custom_Intake_Time

        Else
            IntakeTime = "-- Standard --"
        End If

        Dim Int_Index As Integer = -1
        For Int_Time_Loop As Integer = 0 To Config.Common.Intake_Times.Count - 1
            If Config.Common.Intake_Times(Int_Time_Loop).Int_Name.ToUpper.Trim = IntakeTime.ToUpper.Trim Then
                Int_Index = Int_Time_Loop
            End If
        Next
        If Int_Index = -1 Then
            For Int_Time_Loop As Integer = 0 To Config.Common.Intake_Times.Count - 1
                If Config.Common.Intake_Times(Int_Time_Loop).Defaut = True Then
                    Int_Index = Int_Time_Loop
                End If
            Next
        End If
        If Int_Index = -1 Then
            Intake_Index = 0
        Else
            Intake_Index = Int_Index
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
        For color_Loop As Integer = 0 To Config.Common.Color_Sets.Count - 1
            If Config.Common.Color_Sets(color_Loop).Color_Set_Name.Trim.ToUpper = Config.Common.Intake_Times(Intake_Index).Int_Color_Set.Trim.ToUpper Then
                Color_AM = Color.FromArgb(Config.Common.Color_Sets(color_Loop).Color_AM)
                Color_PM = Color.FromArgb(Config.Common.Color_Sets(color_Loop).Color_PM)
                Color_SP = Color.FromArgb(Config.Common.Color_Sets(color_Loop).Color_SP)
                Color_HS = Color.FromArgb(Config.Common.Color_Sets(color_Loop).Color_HS)
                Color_PRN = Color.FromArgb(Config.Common.Color_Sets(color_Loop).Color_PRN)
            End If
        Next
    End Sub

    Public Sub ReProcess_Acknowledgements()

        ' Rescans the acknowledgement folder with the watcher's own path and filter,
        ' non-recursively, to pick up files that arrived while no event was handled.
        ' Process_Acknowledgement deletes each well-formed file, so a rescan does not apply it
        ' twice.
        If My.Computer.FileSystem.DirectoryExists(Filled_Watcher.Path) Then
            Dim Filled_Files As System.Collections.ObjectModel.ReadOnlyCollection(Of String)
            Filled_Files = My.Computer.FileSystem.GetFiles(Filled_Watcher.Path, FileIO.SearchOption.SearchTopLevelOnly, Filled_Watcher.Filter)

            For Filled_Loop As Integer = 0 To Filled_Files.Count - 1
                Process_Acknowledgement(Filled_Files(Filled_Loop))
            Next

        End If


    End Sub
    Public Sub ReProcess_Inventory()

        ' Applies the same rescan to the inventory folder. Each matching top-level file goes to
        ' Common.Process_Talvoria_Inventory.
        If My.Computer.FileSystem.DirectoryExists(Inventory_Watcher.Path) Then
            Dim Inventory_Files As System.Collections.ObjectModel.ReadOnlyCollection(Of String)
            Inventory_Files = My.Computer.FileSystem.GetFiles(Inventory_Watcher.Path, FileIO.SearchOption.SearchTopLevelOnly, Inventory_Watcher.Filter)

            For Reprocess_Inventory_Loop As Integer = 0 To Inventory_Files.Count - 1
                Common.Process_Talvoria_Inventory(Inventory_Files(Reprocess_Inventory_Loop))
            Next

        End If


    End Sub
    Public Sub Process_Acknowledgement(Filename As String)

        ' Stays "0" if the file cannot be read, and is then logged as-is.
        Dim Pack_ID As String = CStr(0)

        If My.Computer.FileSystem.FileExists(Filename) Then
            Dim FileConts() As String
            Dim i As Integer = 0
            ' The read is tried at most twice. The first failure sets i to 1, waits 500 ms and
            ' retries; a second failure leaves FileConts Nothing and falls through. This covers a
            ' file still held open by its writer.
            Do While True
                FileConts = Nothing
                Try

                    FileConts = Split(System.IO.File.ReadAllText(Filename), vbTab)

                    ' Leading zeros are stripped and the ID is left-padded to five digits: "0042"
                    ' becomes "00042", and "123456" stays six characters.
                    Pack_ID = FileConts(0).TrimStart(CChar("0")).PadLeft(5, CChar("0"))
                Catch ex As Exception
                    Thread.Sleep(500)
                    i += 1
                    If i < 2 Then
                        Continue Do
                    End If
                End Try
                Exit Do
            Loop

            ' Only a file with exactly three tab-separated fields is applied and deleted. Files of
            ' any other shape are left in the folder.
            If Not FileConts Is Nothing AndAlso FileConts.Length = 3 Then
                Dim Zentaza_Conn As New SQL_Cls.SQL_Connectors(1)
                Try


                    Dim Updated_Rows As Integer = 0
                    ' Only LF is removed from the status field before the code is compared. The
                    ' single letters C, W and P map to log text, and any other code is logged with
                    ' an empty state.
                    FileConts(2) = FileConts(2).Replace(vbLf, "")
                    Dim STATE As String = ""
                    Select Case FileConts(2)
                        Case "C"
                            STATE = "Completed"
                        Case "W"
                            STATE = "Waiting Fill"
                        Case "P"
                            STATE = "Partial Fill"
                    End Select

                    Common.Insert_Talvoria_Log(pUserProfile.Logon_User_Id, Pack_ID, FileConts(1), STATE)

                    If Common.OpenConnection2(Zentaza_Conn.Conn, Common.History_DataBase) = True Then
                        ' The FILLED <> @FILLED clause skips pages already in that state, so
                        ' Updated_Rows counts only real changes. "C" is stored as "Y", while W and
                        ' P are stored unchanged.
                        Zentaza_Conn.Cmd.CommandText = "UPDATE VFA_PAGES SET FILLED = @FILLED WHERE PACK_ID = @PACK_ID AND FILLED <> @FILLED"
                        Zentaza_Conn.Cmd.Parameters.Clear()
                        Zentaza_Conn.Cmd.Parameters.AddWithValue("@FILLED", FileConts(2).Trim.Replace("C", "Y"))
                        Zentaza_Conn.Cmd.Parameters.AddWithValue("@PACK_ID", Pack_ID)
                        Updated_Rows = Zentaza_Conn.Cmd.ExecuteNonQuery
                    End If

                    ' A refresh is flagged, and the config change timestamp touched, only when at
                    ' least one page changed, so repeated acknowledgements trigger nothing.
                    If Updated_Rows > 0 Then
                        Refresh_Required = True
                        Common.Update_Config_Chg_Tstmp("Y")
                    End If

                Catch ex As Exception
                    Common.Insert_Talvoria_Log(pUserProfile.Logon_User_Id, Pack_ID, FileConts(1), "Error Updating Status")

                Finally
                    Zentaza_Conn.Dispose()
                End Try

                Try
                    ' The file is deleted even when the database update failed, and a failed
                    ' delete is ignored.
                    My.Computer.FileSystem.DeleteFile(Filename)

                Catch ex As Exception
                End Try
            End If

        End If

    End Sub

    Public Sub Filled_File_Trigger(sender As System.Object, e As System.IO.FileSystemEventArgs)

        ' Watcher event entry point. It handles one newly created acknowledgement file through the
        ' same path used by ReProcess_Acknowledgements.
        Process_Acknowledgement(e.FullPath)

    End Sub

    Public Sub CassetteList_Trigger(sender As System.Object, e As System.IO.FileSystemEventArgs)
        ' The common configuration is reloaded after each inventory file is processed, so
        ' Config.Common reflects the new inventory.
        Common.Process_Talvoria_Inventory(e.FullPath)

        Common.Exec_Load_Common_Config(Config.Common)

    End Sub

    ''' <summary>
    ''' The wait window is shown when Common signals the start of a config load.
    ''' Process_Load_Config_Progress hides it again.
    ''' </summary>
    Public Sub Load_Config_Start_Progress() Handles Common.Start_Config_Progress
        Config_Wait.Show()
    End Sub

    Public Sub Process_Load_Config_Progress(Prog As Long) Handles Common.Config_Progress_Changed

        ' Values below 100 move the progress bar and pump messages so it repaints. Exactly 100
        ' hides the window, and values above 100 change nothing.
        If Prog < 100 Then
            Config_Wait.Config_Progress.Value = CInt(Math.Min(Prog, 100))
            Common.DoEvents()
        ElseIf Prog = 100 Then
            Config_Wait.Hide()
        End If

    End Sub

    Public Sub Reload_Config()

        ' After the full load, Config takes the common section and only the first Std entry, so
        ' Full_Config.Std must be non-empty.
        Common.Exec_Load_Config(Full_Config)

        Config.Common = Full_Config.Common
        Config.Std = Full_Config.Std(0)

    End Sub

    Public Sub Set_Fields_Visible(Vis As Boolean)

        Form1.Start_Date_Lbl.Visible = Vis
        Form1.start_print_date.Visible = Vis
        Form1.Print_Info_Lbl.Visible = Vis
        Form1.Hist_Print_Detail.Visible = Vis
        ' The format and cell-count fields stay hidden whatever Vis is. The imprint fields follow
        ' the pill image's visibility instead of Vis.
        Form1.Format_Lbl.Visible = False
        Form1.CElls_Lbl.Visible = False
        Form1.Hist_Nb_Cells.Visible = False
        Form1.Tot_Meds_Lbl.Visible = Vis
        Form1.Hist_Nb_MEds.Visible = Vis
        Form1.Imprint_Txt.Visible = Form1.Pill_Image.Visible
        Form1.Imprint.Visible = Form1.Pill_Image.Visible
        Form1.Printed_For_Lbl.Visible = Vis
        Form1.Num_Days.Visible = Vis
        Form1.Days_Lbl.Visible = Vis

    End Sub

    Public Function Load_History_Patient() As Boolean

        ' The selection handler is detached while rows are cleared and added, so rebuilding the
        ' grid does not fire Hist_Patient_Selection_Changed. It is re-attached after sorting.
        RemoveHandler Form1.DGV_Patient.SelectionChanged, AddressOf Hist_Patient_Selection_Changed

        Dim Zentaza_Conn As New SQL_Cls.SQL_Connectors(1)
        Form1.DGV_Patient.Rows.Clear()
        Form1.Pack_Set_CB.Items.Clear()

        If Common.OpenConnection2(Zentaza_Conn.Conn, Common.History_DataBase) = True Then

            ' CALL_TSTMP is selected twice. Column 2 becomes the formatted date and column 3 the
            ' first 16 characters of the raw value. ORDER BY 3 sorts on CALL_TSTMP, newest first.
            Zentaza_Conn.Cmd.CommandText = " Select NAME, DATERANGE, CALL_TSTMP, CALL_TSTMP, FILENAME, F_LINE, LABEL_TYPE, BIRTHDATE"

            Zentaza_Conn.Cmd.CommandText += " FROM HISTORY T1, VFA_PAGES T2 "


            Zentaza_Conn.Cmd.CommandText += " WHERE T1.CALL_TSTMP = T2.TSTAMP "

            Zentaza_Conn.Cmd.CommandText += " And LABEL_TYPE In ('STD','PRN')"
            Zentaza_Conn.Cmd.CommandText += " AND PAPERSIZE <> 'Legal'"

            Zentaza_Conn.Cmd.CommandText += " AND T2.TALVORIA = 'T'"

            ' Grouping leaves one row per file, name, birth date and label type, across the
            ' history rows joined to that file's pages.
            Zentaza_Conn.Cmd.CommandText += " GROUP BY FILENAME, NAME, BIRTHDATE, LABEL_TYPE"
            Zentaza_Conn.Cmd.CommandText += " ORDER BY 3 DESC"

            Dim Date_String As String

            Try
                Zentaza_Conn.Rdr = Zentaza_Conn.Cmd.ExecuteReader()
                While Zentaza_Conn.Rdr.Read()
                    Try
                        ' Return_TimeStamp formats the date only when the application major
                        ' version is at least 10 and the reader's ToString text lacks "MULTIPLE".
                        ' Otherwise the raw value is shown.
                        If My.Application.Info.Version.Major >= 10 And Not Zentaza_Conn.Rdr.ToString.ToUpper.Contains("MULTIPLE") Then
                            Date_String = Common.Return_TimeStamp(Zentaza_Conn.Rdr, 2)
                        Else
                            Date_String = Zentaza_Conn.Rdr(2).ToString
                        End If
                        ' A failure while reading a row is swallowed. A raw timestamp shorter than
                        ' 16 characters makes Substring throw before the row is added, so that row
                        ' is skipped.
                        Form1.DGV_Patient.Rows.Add(Zentaza_Conn.Rdr(0).ToString, Zentaza_Conn.Rdr(1).ToString, Date_String, Zentaza_Conn.Rdr(3).ToString.Substring(0, 16), Zentaza_Conn.Rdr(4).ToString, Zentaza_Conn.Rdr(5).ToString, Zentaza_Conn.Rdr(6).ToString, "", Zentaza_Conn.Rdr(7))
                        ' Single quotes in the name are doubled before it is passed to
                        ' Set_Patient_Color, which colors the row just added.
                        Set_Patient_Color(Zentaza_Conn.Rdr(4).ToString, Zentaza_Conn.Rdr(0).ToString.Replace("'", "''"), Zentaza_Conn.Rdr(6).ToString, Zentaza_Conn.Rdr(7).ToString, Form1.DGV_Patient.RowCount - 1)
                    Catch ex As Exception
                    End Try

                End While

                Zentaza_Conn.Rdr.Close()
            Catch ex As Exception
                MsgBox("Cannot Read History : " & ex.Message)

            End Try
            Zentaza_Conn.Conn.Close()
        End If

        Zentaza_Conn.Dispose()

        Sort_Patient_Grid()

        AddHandler Form1.DGV_Patient.SelectionChanged, AddressOf Hist_Patient_Selection_Changed

        Form1.Send_All_Packs.Visible = False
        Form1.Pack_filled.Visible = False
        Form1.Log_Status.Visible = False

        ' With exactly one row, the selection is cleared, so nothing is selected until the user
        ' picks the row. An empty result clears the form and the single-pack IDs, shows a message
        ' and returns False.
        If Form1.DGV_Patient.RowCount > 0 Then
            If Form1.DGV_Patient.RowCount = 1 Then
                Form1.DGV_Patient.ClearSelection()
            End If

            Return True
        Else
            Clear_Button_Click(Form1, Nothing)
            Single_Pack_Guid = ""
            Single_Pack_ID = ""
            MsgBox("No Labels Found in History !")
            Return False
        End If
    End Function

    Public Sub Sort_Patient_Grid()

        ' An empty Patient_Sort leaves the grid in query order. Patient_Sort_Order "A" sorts
        ' ascending, and any other value sorts descending.
        If Patient_Sort.Trim.Length > 0 Then
            If Patient_Sort_Order = "A" Then
                Form1.DGV_Patient.Sort(Form1.DGV_Patient.Columns(Patient_Sort), System.ComponentModel.ListSortDirection.Ascending)
            Else
                Form1.DGV_Patient.Sort(Form1.DGV_Patient.Columns(Patient_Sort), System.ComponentModel.ListSortDirection.Descending)
            End If
        End If
    End Sub




End Module
