' Handles the packing screen's buttons and menus: showing directions for the selected medication,
' stepping between flash passes, refreshing medication photos and row colors, and marking a pack
' set as filled. The handlers share module state. M_Line is overwritten by every
' Common.Read_M_Line call, Flash_Pass_Number picks the VFA_DATA entry, and Curr_Pack_Set indexes
' both Pack_Set_Guids and the Pack_Set_CB items. Stepping a pass rebuilds the pick-to-light
' matrix, then the photos and colors, then the SIG text. Filling a pack writes the FILLED flag to
' the history database, then one stats row per medication to the stats database.
Imports System.Security.Cryptography
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.IO
Imports System.Data.SQLite
Imports System.Reflection
Imports Common.Non_SQL

Partial Module Main_Module

    ''' <summary>
    ''' Rebuilds the Result text from the selected medication row. The intake code starts as the
    ''' prescription's own. It is replaced by the soft-file code for the current pass only when VFA
    ''' data is loaded and a single pack set is chosen, not "All Packs". Text is written only when
    ''' Manage_Intake_Code returns True, using SIG as it stands after that call.
    ''' </summary>
    Public Sub Update_SIG_Text()
        Dim M_Line_Arr() As String
        Dim Pharm_Data As String
        Dim Drug_Data As String
        Dim Inti_Code As String
        ' Cell 1 can hold several medication lines joined by "||", and only the first is read
        ' here. For example, "A||B" splits into A and B, and only A is used.
        M_Line_Arr = Split(Form1.DGV_Med.SelectedRows(0).Cells(1).Value, "||")
        M_Line = Common.Read_M_Line(M_Line_Arr(0), False)
        Inti_Code = M_Line.RX_Intake_Code
        If VFA_DATA.Count > 0 And Form1.Pack_Set_CB.Text <> "All Packs" Then
            Try
                ' Flash_Pass_Number is 1-based, so pass 1 reads VFA_DATA(0). Any exception, such
                ' as a pass number outside the list, falls back to the first entry.
                Inti_Code = Get_SoftFile_Intake_Code(M_Line.Guid, VFA_DATA(Flash_Pass_Number - 1).TSTAMP, M_Line.RX_Intake_Code)
            Catch ex As Exception
                Inti_Code = Get_SoftFile_Intake_Code(M_Line.Guid, VFA_DATA(0).TSTAMP, M_Line.RX_Intake_Code)
            End Try
            ' A blank soft-file code reverts to the prescription's intake code, so
            ' Manage_Intake_Code never receives an empty code from this branch.
            If Inti_Code.Trim.Length = 0 Then
                Inti_Code = M_Line.RX_Intake_Code
            End If
        End If
        ' CInt throws if Num_Days does not hold a number, and nothing in this method catches it.
        If Manage_Intake_Code(Inti_Code, Form1.start_print_date.Value, CInt(Form1.Num_Days.Text), M_Line.Rx_StartDate, M_Line.Rx_EndDate, M_Line.HoldUntil_Date, M_Line.Profile_Only, M_Line.Rx_Instr) Then
            Form1.Result.Text = ""
            If Not Form1.Result.Text.Contains("NDC: " & M_Line.Rx_NDCNo) Then
                ' The NDC header and a blank line come before the SIG lines.
                Form1.Result.Text += "NDC: " & M_Line.Rx_NDCNo & vbCrLf & vbCrLf
            End If
            For y As Integer = 0 To SIG.Count - 1
                Form1.Result.Text += SIG(y) & vbCrLf
            Next
        End If
        Array.Clear(M_Line_Arr, 0, M_Line_Arr.Length)
    End Sub
    ''' <summary>
    ''' The tab control stays disabled while patient history reloads. It is re-enabled only if
    ''' Load_History_Patient returns without throwing. The medication grid and both selections are
    ''' cleared afterwards, so no medication is shown until a patient is picked again.
    ''' </summary>
    Public Sub Refresh_Click(sender As Object, e As EventArgs)
        Form1.tabcontrol1.Enabled = False
        Form1.DGV_Med.Rows.Clear()
        Load_History_Patient()
        Form1.DGV_Med.Rows.Clear()
        Form1.DGV_Med.ClearSelection()
        Form1.DGV_Patient.ClearSelection()
        Form1.tabcontrol1.Enabled = True
    End Sub
    ''' <summary>
    ''' Counts the distinct non-negative MOT_TIME values across the blisters of the pages for one
    ''' file, patient name, birth date and label type. Pages are tied to the history row where
    ''' CALL_TSTMP equals TSTAMP, and blisters are tied to pages by PACK_GUID. If the connection
    ''' does not open, Universal_MOT_Times_Cnt keeps its previous value.
    ''' </summary>
    Public Sub Read_Med_MOT_Times(FileName As String, Label_Type As String, FullName As String, BirthDate As String, Med_Guid As String)
        Dim SQL As New Common.SQL_Cls.SQL_Connectors(1)
        If Common.OpenConnection2(SQL.Conn, Common.History_DataBase, True, True) Then
            SQL.Cmd.CommandText = " SELECT COUNT(DISTINCT MOT_TIME)"
            SQL.Cmd.CommandText &= " FROM VFA_PAGES T1, HISTORY T2, VFA_BLISTER T3 "
            SQL.Cmd.CommandText &= " where T1.FILENO = T2.FILENAME AND "
            SQL.Cmd.CommandText &= " T1.FILENO = @FileNo"
            SQL.Cmd.CommandText &= " AND T2.NAME = @Name"
            SQL.Cmd.CommandText &= " AND T2.BIRTHDATE = @BirthDate"
            SQL.Cmd.CommandText &= " AND T2.LABEL_TYPE = @LabelType"
            SQL.Cmd.CommandText &= " And T2.CALL_TSTMP = T1.TSTAMP"
            SQL.Cmd.CommandText &= " And T1.PACK_GUID = T3.PACK_GUID"
            SQL.Cmd.CommandText &= " And MOT_TIME >= 0 "
            SQL.Cmd.Parameters.Clear()
            SQL.Cmd.Parameters.AddWithValue("@FileNo", FileName.ToString)
            SQL.Cmd.Parameters.AddWithValue("@Name", FullName)
            SQL.Cmd.Parameters.AddWithValue("@BirthDate", BirthDate)
            SQL.Cmd.Parameters.AddWithValue("@LabelType", Label_Type)
            Universal_MOT_Times_Cnt = SQL.Cmd.ExecuteScalar
            SQL.Conn.Close()
        End If
        SQL.Dispose()
    End Sub

    ''' <summary>
    ''' The counter is raised even when VFA_DATA is empty, and no upper bound is applied here. The
    ''' refresh calls run only when data is loaded.
    ''' </summary>
    Private Sub Next_Btn_Click(sender As Object, e As MouseEventArgs)
        Flash_Pass_Number += 1
        If VFA_DATA.Count > 0 Then
            Build_Pick_To_Light_Matrix(Form1.Hist_Nb_Cells.Text, Flash_Pass_Number)
            Reset_Med_Colors_For_Photos()
            Update_SIG_Text()
        End If
    End Sub
    ''' <summary>
    ''' Runs only when photos are enabled and the stats abbreviation is VFA. For each grid row, it
    ''' looks up the camera image for all medications in that row, then recolors the row.
    ''' </summary>
    Public Sub Reset_Med_Colors_For_Photos()
        If Config.Common.PTL_Photo > 0 And Stats_Abbrev = "VFA" Then
            Dim Photo_Info As Photo_Info_Struc
            ' Placeholder image with an empty Tag. Each row's lookup replaces Photo_Info.
            Photo_Info.General_Photo = My.Resources.No_Image
            Photo_Info.General_Photo.Tag = ""
            For x As Integer = 0 To Form1.DGV_Med.RowCount - 1
                Try

                    ' The "Mline" cell is split on "||" so that every medication line in the row
                    ' contributes its guid.
                    Dim Arr() As String = Split(Form1.DGV_Med.Rows(x).Cells("Mline").Value, "||")
                    Dim Med_Guid As String = "("
                    For y As Integer = 0 To Arr.Length - 1
                        M_Line = Common.Read_M_Line(Arr(y), False)
                        ' Single quotes are doubled because the guids are pasted into SQL text,
                        ' not passed as parameters.
                        Med_Guid &= "'" & M_Line.Guid.Replace("'", "''") & "',"
                    Next
                    ' Drops the last comma and closes the list. For example, guids a and b give
                    ' ('a','b').
                    Med_Guid = Med_Guid.TrimEnd(","c) & ")"
                    Photo_Info = Get_Camera_Image_For_Med_PackSet(Med_Guid)
                    ' The Tag is copied before the image is placed in cell 3, so the cell keeps
                    ' the tag returned with that image.
                    Form1.DGV_Med.Rows(x).Cells(3).Tag = Photo_Info.General_Photo.Tag
                    Form1.DGV_Med.Rows(x).Cells(3).Value = Photo_Info.General_Photo
                    Set_Med_Row_Status_And_Color(Form1.DGV_Med.Rows.Item(x), False)
                Catch ex As IOException
                End Try
            Next
        End If
    End Sub
    ''' <summary>
    ''' Lowered with no lower bound. In Update_SIG_Text, pass 0 gives index -1, which its catch
    ''' turns into the first VFA_DATA entry.
    ''' </summary>
    Private Sub Prev_Btn_Click(sender As Object, e As MouseEventArgs)
        Flash_Pass_Number -= 1
        If VFA_DATA.Count > 0 Then
            Build_Pick_To_Light_Matrix(Form1.Hist_Nb_Cells.Text, Flash_Pass_Number)
            Reset_Med_Colors_For_Photos()
            Update_SIG_Text()
        End If

    End Sub
    ''' <summary>
    ''' Marks the current pack set as filled. First every medication must be selected. Then missing
    ''' photos may be overridden by the user, and a final photo is taken when the pack-photo
    ''' conditions hold. The pages are flagged FILLED and the UI is relabelled, then quantities are
    ''' logged to PTL_RACK_STATS. If the final photo fails, that pack set's final-photo rows are
    ''' deleted instead.
    ''' </summary>
    Private Sub Pack_filled_Click(sender As Object, e As EventArgs)
        Dim OK_TO_PACK As Boolean = True
        If Not Validate_All_Meds_Packed(Pack_Set_Guids(Curr_Pack_Set)) Then
            MsgBox("Not all Meds have been selected !")
            Exit Sub
        End If
        If Config.Common.PTL_Photo > 0 And Stats_Abbrev = "VFA" Then
            OK_TO_PACK = Validate_All_Photos(Pack_Set_Guids(Curr_Pack_Set))
        End If
        ' DialogResult.Yes and MsgBoxResult.Yes both equal 6, so the comparison below works for
        ' the default and for the MsgBox answer.
        Dim Result As DialogResult = MsgBoxResult.Yes
        If Not OK_TO_PACK Then
            Result = MsgBox("Some Photos are missing, Do you want To Mark the Pack complete Anyway ?", MsgBoxStyle.YesNo)
        End If
        Dim Final_Photo_OK As Boolean = True
        If Result = DialogResult.Yes Then
            Dim SQL As New Common.SQL_Cls.SQL_Connectors(1)
            ' No final photo is taken for PRN labels, for non-VFA stats, or when no camera is
            ' connected. In those cases Final_Photo_OK stays True.
            If Config.Common.PTL_Photo_Pack And Not Form1.DGV_Patient.SelectedRows(0).Cells("Lbl_type").Value = "PRN" And Stats_Abbrev = "VFA" And Camera_Connected Then
                ' With no VFA data loaded, VFA detail is read for the first medication row before
                ' the final photo is taken.
                If VFA_DATA.Count = 0 Then
                    M_Line = Common.Read_M_Line(Form1.DGV_Med.Rows(0).Cells("Mline").Value, False)
                    Read_VFAData_Detail(Form1.DGV_Patient.SelectedRows(0).Cells("FileName").Value.ToString, M_Line.Guid, M_Line.RX_Intake_Code)
                End If
                Final_Photo_OK = Take_Final_Photo()
            End If
            If Final_Photo_OK Then
                Dim Result2 As Integer = 0

                If Common.OpenConnection2(SQL.Conn, Common.History_DataBase, True, True) Then
                    Try
                    ' Pack_Set_Guids(Curr_Pack_Set) is pasted inside IN (...), so it must already
                    ' be a quoted, comma-separated list. Result2, the number of pages updated,
                    ' decides success below.
                    SQL.Cmd.CommandText = "UPDATE VFA_PAGES SET FILLED = 'Y' WHERE PACK_GUID IN (" & Pack_Set_Guids(Curr_Pack_Set) & ")"
                    Result2 = SQL.Cmd.ExecuteNonQuery()
                    SQL.Cmd.CommandText = " SELECT COUNT(*)"
                    SQL.Cmd.CommandText &= " FROM VFA_PAGES T1, HISTORY T2 "
                    SQL.Cmd.CommandText &= " where T1.FILENO = T2.FILENAME AND "
                    SQL.Cmd.CommandText &= " T1.FILENO = @FileNo"
                    SQL.Cmd.CommandText &= " AND T2.NAME = @Name"
                    SQL.Cmd.CommandText &= " AND T2.BIRTHDATE = @BirthDate"
                    SQL.Cmd.CommandText &= " AND T2.LABEL_TYPE = @LabelType"
                    SQL.Cmd.CommandText &= " And T2.CALL_TSTMP = T1.TSTAMP"
                    SQL.Cmd.CommandText &= " And FILLED = 'Y'"
                    SQL.Cmd.Parameters.Clear()
                    SQL.Cmd.Parameters.AddWithValue("@FileNo", Form1.DGV_Patient.SelectedRows(0).Cells("FileName").Value.ToString)
                    SQL.Cmd.Parameters.AddWithValue("@Name", Form1.DGV_Patient.SelectedRows(0).Cells("FullName").Value.ToString)
                    SQL.Cmd.Parameters.AddWithValue("@BirthDate", Form1.DGV_Patient.SelectedRows(0).Cells("BirthDate").Value.ToString)
                    SQL.Cmd.Parameters.AddWithValue("@LabelType", Form1.DGV_Patient.SelectedRows(0).Cells("Lbl_type").Value.ToString)
                    Dim Groups_Filled As Integer = CInt(SQL.Cmd.ExecuteScalar)
                    Finally
                        ' Finally closes the connection even if either command throws. The
                        ' exception still leaves the handler.
                        SQL.Conn.Close()
                    End Try
                End If
                ' Selecting the pack set again below reloads DGV_Med without its quantities, so the
                ' quantities for the rack stats are kept first.
                Dim Med_Qtys As List(Of String) = Form1.DGV_Med.Rows.Cast(Of DataGridViewRow).Select(Function(R) R.Cells(2).Value.ToString).ToList
                ' Result2 stays 0 when the history connection fails, which leads to the error
                ' message.
                If Result2 > 0 Then
                    Dim Temp As String
                    Temp = Form1.Pack_Set_CB.Text
                    Temp &= " ( Filled )"
                    ' The item is replaced at the same index and then reselected, so Curr_Pack_Set
                    ' still points at this set and the label now ends in " ( Filled )".
                    Form1.Pack_Set_CB.Items.RemoveAt(Curr_Pack_Set)
                    Form1.Pack_Set_CB.Items.Insert(Curr_Pack_Set, Temp)
                    Form1.Pack_Set_CB.SelectedIndex = Curr_Pack_Set
                    Form1.Pack_filled.Visible = False
                    Set_Single_Patient_Color(Form1.DGV_Patient.SelectedRows(0).Cells("FileName").Value.ToString, Form1.DGV_Patient.SelectedRows(0).Cells("FullName").Value.ToString.Replace("'", "''"), Form1.DGV_Patient.SelectedRows(0).Cells("Lbl_type").Value, Form1.DGV_Patient.SelectedRows(0).Cells("BirthDate").Value, Form1.DGV_Patient.SelectedRows(0).Index, Form1.DGV_Patient.SelectedRows(0).Cells("Universal").Value)
                    If Config.Common.PTL_Filled > 0 Then
                        ' The patient grid is re-sorted only when PTL_Filled is enabled.
                        Sort_Patient_Grid()
                    End If

                    MsgBox("Packs Marked Complete !")
                Else
                    MsgBox("Error Marking Packs Complete !")
                End If
                ' Stats rows are written whether or not marking succeeded. Med_Qtys(x) relies on
                ' the reloaded grid keeping the same row order as when the quantities were
                ' captured.
                If Common.OpenConnection2(SQL.Conn, Common.Stats_DataBase, True, True) Then
                    Dim PTL_Drawer As New PTL_Rack_Struc
                    Dim Rx_NDC As String
                    For x As Integer = 0 To Form1.DGV_Med.RowCount - 1
                        PTL_Drawer = New PTL_Rack_Struc
                        M_Line = Common.Read_M_Line(Form1.DGV_Med.Rows(x).Cells(1).Value, False)
                        Rx_NDC = M_Line.Rx_NDCNo
                        ' Rack drawers are matched on the first 9 NDC characters. For example,
                        ' "123456789012" matches a rack NDC of "123456789". A shorter NDC, or no
                        ' match, leaves PTL_Drawer.NDC as Nothing.
                        If Rx_NDC.Trim.Length >= 9 Then
                            For y As Integer = 0 To NDC_Rack_List.Count - 1
                                If NDC_Rack_List(y).NDC = Rx_NDC.Trim.Substring(0, 9) Then
                                    PTL_Drawer = NDC_Rack_List(y)
                                    Exit For
                                End If
                            Next
                        End If
                        Dim QTY As Single = 0
                        ' Cell 2 can hold several quantities joined by "|", which are summed. For
                        ' example, "1|0.5" gives 1.5. CSng parses with the current culture.
                        Dim Qty_Bits() As String = Split(Med_Qtys(x), "|")
                        For Y1 As Integer = 0 To Qty_Bits.Length - 1
                            QTY += CSng(Qty_Bits(Y1))
                        Next
                        SQL.Cmd.Parameters.Clear()
                        ' Without a matched drawer, the row is written with an empty batch and
                        ' expiry and drawer number -1.
                        If PTL_Drawer.NDC Is Nothing Then
                            SQL.Cmd.CommandText = "INSERT INTO PTL_RACK_STATS(BATCH,DRAWER_NO,EXPIRY,MED_NAME,NDC,PATIENT_NAME,QTY,TSTAMP,USERID) VALUES ("
                            SQL.Cmd.CommandText &= "'',-1,'',@MedName,"
                            SQL.Cmd.CommandText &= "@NDC,"
                            SQL.Cmd.CommandText &= "@PatientName,"
                            ' Invariant culture keeps "." as the decimal mark inside the SQL text.
                            ' For example, 1.5 is written as 1.5, never 1,5.
                            SQL.Cmd.CommandText &= QTY.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            SQL.Cmd.CommandText &= "'" & Format(Now, "yyyy-MM-dd") & "',"
                            SQL.Cmd.CommandText &= "'Public')"
                            SQL.Cmd.Parameters.AddWithValue("@MedName", M_Line.RX_Name)
                            SQL.Cmd.Parameters.AddWithValue("@NDC", M_Line.Rx_NDCNo)
                            SQL.Cmd.Parameters.AddWithValue("@PatientName", Form1.DGV_Patient.SelectedRows(0).Cells("FullName").Value.ToString)
                        Else
                            SQL.Cmd.CommandText = "INSERT INTO PTL_RACK_STATS(BATCH,DRAWER_NO,EXPIRY,MED_NAME,NDC,PATIENT_NAME,QTY,TSTAMP,USERID) VALUES ("
                            SQL.Cmd.CommandText &= "@Batch,"
                            SQL.Cmd.CommandText &= "@DrawerNo,"
                            SQL.Cmd.CommandText &= "'" & Format(PTL_Drawer.Expiry, Expiry_Format) & "',"
                            SQL.Cmd.CommandText &= "@MedName,"
                            SQL.Cmd.CommandText &= "@NDC,"
                            SQL.Cmd.CommandText &= "@PatientName,"
                            SQL.Cmd.CommandText &= QTY.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            SQL.Cmd.CommandText &= "'" & Format(Now, "yyyy-MM-dd") & "',"
                            SQL.Cmd.CommandText &= "'Public')"
                            SQL.Cmd.Parameters.AddWithValue("@Batch", PTL_Drawer.Batch)
                            SQL.Cmd.Parameters.AddWithValue("@DrawerNo", PTL_Drawer.Drawer_No.ToString)
                            SQL.Cmd.Parameters.AddWithValue("@MedName", M_Line.RX_Name)
                            SQL.Cmd.Parameters.AddWithValue("@NDC", M_Line.Rx_NDCNo)
                            SQL.Cmd.Parameters.AddWithValue("@PatientName", Form1.DGV_Patient.SelectedRows(0).Cells("FullName").Value.ToString)
                        End If
                        Try
                            SQL.Cmd.ExecuteNonQuery()
                        Catch ex As Exception
                            ' A failed insert is reported and the loop moves on, so the other
                            ' medications are still logged.
                            MsgBox("Error : " & ex.Message)
                        End Try
                    Next
                    SQL.Conn.Close()
                End If
                SQL.Dispose()
            Else
                MsgBox("Final Pictures not all Taken.  Packs NOT Marked Complete !" & vbCrLf & "All Final Pictures Discarded. Please try again !")
                If Common.OpenConnection2(SQL.Conn, Common.History_DataBase, True, True) Then
                    ' Removes the rows with BOARD_SEQ = 99 for this pack set, matching the message
                    ' that all final pictures are discarded.
                    SQL.Cmd.CommandText = "DELETE FROM HIST_PTL_PHOTO WHERE PACK_GUID IN (" & Pack_Set_Guids(Curr_Pack_Set) & ") AND BOARD_SEQ = 99"
                    SQL.Cmd.ExecuteNonQuery()
                    SQL.Conn.Close()
                End If
            End If
            SQL.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Sets PACKED = 'Y' for each given medication within one pack, issuing one parameterised
    ''' UPDATE per guid on a single open connection. An empty list changes nothing, and nothing
    ''' happens if the connection fails.
    ''' </summary>
    Private Sub Set_Med_Packed(Med_Guids As List(Of String), Pack_Guid As String)
        Dim SQL As New Common.SQL_Cls.SQL_Connectors(1)
        If Common.OpenConnection2(SQL.Conn, Common.History_DataBase, True, True) Then
            For x As Integer = 0 To Med_Guids.Count - 1
                SQL.Cmd.CommandText = "UPDATE VFA_BLISTER SET PACKED = 'Y'"
                SQL.Cmd.CommandText &= " WHERE MED_GUID = @MedGuid And"
                SQL.Cmd.CommandText &= " Pack_Guid = @PackGuid"
                SQL.Cmd.Parameters.Clear()
                SQL.Cmd.Parameters.AddWithValue("@MedGuid", Med_Guids(x))
                SQL.Cmd.Parameters.AddWithValue("@PackGuid", Pack_Guid)
                SQL.Cmd.ExecuteNonQuery()
            Next
            SQL.Conn.Close()
        End If
        SQL.Dispose()
    End Sub

    Private Sub CameraCalibrationToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' Reload_Config runs after the modal dialog closes, whatever the dialog returns.
        Calibrate_Dialog.ShowDialog()
        Reload_Config()
    End Sub

    Private Sub PhotoSearchToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' Opens photo search modally, and nothing is refreshed when it closes.
        Photo_Search.ShowDialog()
    End Sub

End Module
