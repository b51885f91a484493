' Supplies Form1's pack-icon selection and several of its event handlers, including the routine
' that records a pack's fill status in the history database. Select_Icon picks a bitmap from the
' project resources using a colour code, a display mode read from Config.Common and a quantity.
' Set_Robot_Filled_Status updates the database first and changes the pack-set list, button
' visibility and patient row colour only if the update touched a row. Each successful status
' change increments Packs_Sent_to_Robot, and the FormClosing handler passes that count to
' Update_Stats when the window closes.
Imports System.Data.SqlClient
Imports System.Data.SQLite
Imports Common.SQL_Cls
Imports VB = Microsoft.VisualBasic
Imports Zentaza.MedFunctions

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the icon for one cell from Col, a one-letter colour code. "F" always gives the black
    ''' X, whatever the display mode. Otherwise Config.Common.Visual_Filler_Color_Use selects the
    ''' style: "QC" uses the colour and its own quantity, "C" uses the plain colour, "N" always uses
    ''' plain white, and any other value uses a white icon chosen by Qty. Only the colour argument
    ''' that matches Col is read, so Col "R" with Color_Red 2 gives Red_CM2 and the other colour
    ''' values are ignored.
    ''' </summary>
    Public Function Select_Icon(ByVal Col As String, ByVal Color_Red As Single, ByVal Color_Green As Single, ByVal Color_Blue As Single, ByVal color_yellow As Single, ByVal Color_Magenta As Single, ByVal Color_Khaki As Single, ByVal Color_Pink As Single, ByVal Color_White As Single, ByVal Qty As Single) As System.Drawing.Image
        ' If Col is none of the handled letters in the "QC" or "C" modes, no branch assigns this
        ' variable, so the function returns Nothing.
        Dim TmpImg As System.Drawing.Image
        '---------------------------------------------------------------------
        If Col = "F" Then
            TmpImg = My.Resources.Black_X2
        Else
            If Config.Common.Visual_Filler_Color_Use = "QC" Then
                Select Case Col
                    Case "B"
                        ' The quantity tests use exact equality on Single. The values 0.25, 0.5
                        ' and 1.5 are exactly representable, so they match reliably. Any other
                        ' quantity, such as 0.75 or 5, falls through to the plain colour icon.
                        If Color_Blue = 1 Then
                            TmpImg = My.Resources.Blue_CM1
                        ElseIf Color_Blue = 2 Then
                            TmpImg = My.Resources.Blue_CM2
                        ElseIf Color_Blue = 3 Then
                            TmpImg = My.Resources.Blue_CM3
                        ElseIf Color_Blue = 4 Then
                            TmpImg = My.Resources.Blue_CM4
                        ElseIf Color_Blue = 0.25 Then
                            TmpImg = My.Resources.Blue_CMQuarter
                        ElseIf Color_Blue = 0.5 Then
                            TmpImg = My.Resources.Blue_CMHalf
                        ElseIf Color_Blue = 1.5 Then
                            TmpImg = My.Resources.Blue_CM1Half
                        Else
                            TmpImg = My.Resources.Blue_CM
                        End If
                    Case "K"
                        If Color_Khaki = 1 Then
                            TmpImg = My.Resources.Khaki1
                        ElseIf Color_Khaki = 2 Then
                            TmpImg = My.Resources.Khaki2
                        ElseIf Color_Khaki = 3 Then
                            TmpImg = My.Resources.Khaki3
                        ElseIf Color_Khaki = 4 Then
                            TmpImg = My.Resources.Khaki4
                        ElseIf Color_Khaki = 0.25 Then
                            TmpImg = My.Resources.KhakiQuarter
                        ElseIf Color_Khaki = 0.5 Then
                            TmpImg = My.Resources.KhakiHalf
                        ElseIf Color_Khaki = 1.5 Then
                            TmpImg = My.Resources.Khaki1Half
                        Else
                            TmpImg = My.Resources.Khaki_CM
                        End If
                    Case "P"
                        If Color_Pink = 1 Then
                            TmpImg = My.Resources.pink_CM1
                        ElseIf Color_Pink = 2 Then
                            TmpImg = My.Resources.pink_CM2
                        ElseIf Color_Pink = 3 Then
                            TmpImg = My.Resources.pink_CM3
                        ElseIf Color_Pink = 4 Then
                            TmpImg = My.Resources.pink_CM4
                        ElseIf Color_Pink = 0.25 Then
                            TmpImg = My.Resources.pink_CMQuarter
                        ElseIf Color_Pink = 0.5 Then
                            TmpImg = My.Resources.pink_CMHalf
                        ElseIf Color_Pink = 1.5 Then
                            TmpImg = My.Resources.pink_CM1Half
                        Else
                            TmpImg = My.Resources.pink_CM
                        End If
                    Case "R"
                        If Color_Red = 1 Then
                            TmpImg = My.Resources.Red_CM1
                        ElseIf Color_Red = 2 Then
                            TmpImg = My.Resources.Red_CM2
                        ElseIf Color_Red = 3 Then
                            TmpImg = My.Resources.Red_CM3
                        ElseIf Color_Red = 4 Then
                            TmpImg = My.Resources.Red_CM4
                        ElseIf Color_Red = 0.25 Then
                            TmpImg = My.Resources.Red_CM1Quarter
                        ElseIf Color_Red = 0.5 Then
                            TmpImg = My.Resources.Red_CMHalf
                        ElseIf Color_Red = 1.5 Then
                            TmpImg = My.Resources.Red_CM1Half
                        Else
                            TmpImg = My.Resources.Red_CM
                        End If
                    Case "G"
                        If Color_Green = 1 Then
                            TmpImg = My.Resources.Green_CM1
                        ElseIf Color_Green = 2 Then
                            TmpImg = My.Resources.Green_CM2
                        ElseIf Color_Green = 3 Then
                            TmpImg = My.Resources.Green_CM3
                        ElseIf Color_Green = 4 Then
                            TmpImg = My.Resources.Green_CM4
                        ElseIf Color_Green = 0.25 Then
                            TmpImg = My.Resources.Green_CM_1Quarter
                        ElseIf Color_Green = 0.5 Then
                            TmpImg = My.Resources.Green_CM_Half
                        ElseIf Color_Green = 1.5 Then
                            TmpImg = My.Resources.Green_CM_1Half
                        Else
                            TmpImg = My.Resources.Green_CM
                        End If
                    Case "Y"
                        If color_yellow = 1 Then
                            TmpImg = My.Resources.Yellow_CM1
                        ElseIf color_yellow = 2 Then
                            TmpImg = My.Resources.Yellow_CM2
                        ElseIf color_yellow = 3 Then
                            TmpImg = My.Resources.Yellow_CM3
                        ElseIf color_yellow = 4 Then
                            TmpImg = My.Resources.Yellow_CM4
                        ElseIf color_yellow = 0.25 Then
                            TmpImg = My.Resources.Yellow_CM1Quarter
                        ElseIf color_yellow = 0.5 Then
                            TmpImg = My.Resources.Yellow_CMHalf
                        ElseIf color_yellow = 1.5 Then
                            TmpImg = My.Resources.Yellow_CM1Half
                        Else
                            TmpImg = My.Resources.Yellow_CM
                        End If
                    Case "W"
                        If Color_White = 1 Then
                            TmpImg = My.Resources.White_1
                        ElseIf Color_White = 2 Then
                            TmpImg = My.Resources.White_2
                        ElseIf Color_White = 3 Then
                            TmpImg = My.Resources.White_3
                        ElseIf Color_White = 4 Then
                            TmpImg = My.Resources.White_4
                        ElseIf Color_White = 0.25 Then
                            TmpImg = My.Resources.White_Quarter
                        ElseIf Color_White = 0.5 Then
                            TmpImg = My.Resources.White_Half
                        ElseIf Color_White = 1.5 Then
                            TmpImg = My.Resources.White_1HAlf
                        Else
                            TmpImg = My.Resources.White_CM
                        End If
                    Case "M"
                        If Color_Magenta = 1 Then
                            TmpImg = My.Resources.purple_cm1
                        ElseIf Color_Magenta = 2 Then
                            TmpImg = My.Resources.purple_cm2
                        ElseIf Color_Magenta = 3 Then
                            TmpImg = My.Resources.purple_cm3
                        ElseIf Color_Magenta = 4 Then
                            TmpImg = My.Resources.purple_cm4
                        ElseIf Color_Magenta = 0.25 Then
                            TmpImg = My.Resources.purple_cmQuarter
                        ElseIf Color_Magenta = 0.5 Then
                            TmpImg = My.Resources.purple_cmHalf
                        ElseIf Color_Magenta = 1.5 Then
                            TmpImg = My.Resources.purple_cm1Half
                        Else
                            TmpImg = My.Resources.purple_cm
                        End If
                End Select

            ElseIf Config.Common.Visual_Filler_Color_Use = "C" Then
                ' In this mode quantities are ignored and each colour letter maps straight to its
                ' unmarked icon.
                Select Case Col
                    Case "B"
                            TmpImg = My.Resources.Blue_CM
                    Case "K"
                            TmpImg = My.Resources.Khaki_CM
                    Case "P"
                            TmpImg = My.Resources.pink_CM
                    Case "R"
                            TmpImg = My.Resources.Red_CM
                    Case "G"
                            TmpImg = My.Resources.Green_CM
                    Case "Y"
                            TmpImg = My.Resources.Yellow_CM
                    Case "W"
                            TmpImg = My.Resources.White_CM

                    Case "M"
                            TmpImg = My.Resources.purple_cm
                End Select
            ElseIf Config.Common.Visual_Filler_Color_Use = "N" Then
                TmpImg = My.Resources.White_CM
                '----------------------------------------------------------------------------------------
            Else
                ' This branch is the fallback for any mode value other than "QC", "C" and "N". The
                ' quantity drives a white icon with the same thresholds as the coloured cases, so
                ' Qty 1.5 gives White_1HAlf and Qty 7 gives White_CM.
                If Qty = 1 Then
                    TmpImg = My.Resources.White_1
                ElseIf Qty = 2 Then
                    TmpImg = My.Resources.White_2
                ElseIf Qty = 3 Then
                    TmpImg = My.Resources.White_3
                ElseIf Qty = 4 Then
                    TmpImg = My.Resources.White_4
                ElseIf Qty = 0.25 Then
                    TmpImg = My.Resources.White_Quarter
                ElseIf Qty = 0.5 Then
                    TmpImg = My.Resources.White_Half
                ElseIf Qty = 1.5 Then
                    TmpImg = My.Resources.White_1HAlf
                Else
                    TmpImg = My.Resources.White_CM
                End If
            End If

        End If

        Return TmpImg
    End Function

    ''' <summary>
    ''' The three arguments are not read here. The only work is the call to Set_Med_Tot_Qty.
    ''' </summary>
    Public Sub Send_Matrix_To_Device(ByVal Nb_Days As String, ByVal P_Guid As String, ByVal Pack_Id As String)
        Set_Med_Tot_Qty()

    End Sub
    ''' <summary>
    ''' Runs on every close, including the one started by Close_btn. It sends the session's count of
    ''' successful pack status updates to Update_Stats only when the count is positive, then saves
    ''' the sort settings.
    ''' </summary>
    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Packs_Sent_to_Robot > 0 Then Update_Stats(Packs_Sent_to_Robot)
        Save_Sorts()

        Me.Cursor = Cursors.Default
    End Sub
    Private Sub Close_btn_Click(sender As Object, e As EventArgs) Handles Close_btn.Click
        Me.Close()
        End
    End Sub
    ''' <summary>
    ''' Opens a fixed web address with the system's default handler. Any exception from the launch
    ''' is swallowed, so a failure to open it shows the user nothing.
    ''' </summary>
    Private Sub Video_FB_Click(sender As Object, e As EventArgs) Handles Video_FB.Click
        Dim websiteLauncher As New Process
        Try
            System.Diagnostics.Process.Start("https://youtu.be/WaPyPHIf_9M")
            websiteLauncher.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' ShowDialog blocks until Preferences closes. Only then is the common configuration reloaded
    ''' and the patient history reloaded, so any setting changed in the dialog takes effect
    ''' immediately.
    ''' </summary>
    Private Sub PreferencesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PreferencesToolStripMenuItem.Click
        Preferences.ShowDialog()
        Common.Exec_Load_Common_Config(Config.Common, -1)
        Load_History_Patient()
    End Sub
    ''' <summary>
    ''' Reacts only to header clicks, which have RowIndex -1. Clicking the current sort column
    ''' toggles between "A" and "D", and clicking a different column switches to it in ascending
    ''' order. This handler only records Patient_Sort and Patient_Sort_Order; it does not re-sort
    ''' the grid.
    ''' </summary>
    Private Sub DGV_Patient_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGV_Patient.CellMouseClick
        If e.RowIndex = -1 Then
            If Patient_Sort = DGV_Patient.Columns(e.ColumnIndex).Name Then
                If Patient_Sort_Order = "A" Then
                    Patient_Sort_Order = "D"
                Else
                    Patient_Sort_Order = "A"
                End If
            Else
                Patient_Sort = DGV_Patient.Columns(e.ColumnIndex).Name
                Patient_Sort_Order = "A"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sets the FILLED flag for the pack identified by Single_Pack_Guid and then refreshes the UI
    ''' to match. Known statuses are "Y" (filled), "W" (waiting), "P" (partial) and "S" (sent to
    ''' robot). Message_Me only controls the confirmation box for "S".
    ''' </summary>
    Private Sub Set_Robot_Filled_Status(ByVal Filled_Status As String, ByVal Message_Me As Boolean)
        Dim conn As New SQL_Connectors(1)
        Try
        ' The log entry is written before the connection opens, so it is recorded even if the
        ' update later fails or never runs.
        Common.Insert_Talvoria_Log(pUserProfile.Logon_User_Id, Single_Pack_ID, "", Pack_filled.Text, -1)
        ' If the connection cannot be opened, the method does nothing more and shows no message.
        If Common.OpenConnection2(conn.Conn, Common.History_DataBase, True, True) = True Then
            conn.Cmd.CommandText = "UPDATE VFA_PAGES SET FILLED = @Filled WHERE PACK_GUID = @PackGuid"
            Dim FilledParam As IDbDataParameter = conn.Cmd.CreateParameter()
            FilledParam.ParameterName = "@Filled"
            FilledParam.Value = Filled_Status
            conn.Cmd.Parameters.Add(FilledParam)
            Dim GuidParam As IDbDataParameter = conn.Cmd.CreateParameter()
            GuidParam.ParameterName = "@PackGuid"
            GuidParam.Value = Single_Pack_Guid
            conn.Cmd.Parameters.Add(GuidParam)
            ' The UI is refreshed only when at least one row was updated. A GUID that matches no
            ' pack produces the error box instead.
            If conn.Cmd.ExecuteNonQuery() > 0 Then
                Dim Pack_Set As String = Pack_Set_CB.Text
                ' Strips any earlier status suffix before adding the new one. For example, "Set 2(
                ' Filled )" becomes "Set 2", and with status "W" it becomes "Set 2( Waiting Fill
                ' )". A status outside the four handled letters leaves the label with no suffix.
                If Pack_Set.Contains("(") Then Pack_Set = Pack_Set.Substring(0, Pack_Set.IndexOf("("))

                If Filled_Status = "Y" Then
                    Pack_Set = Pack_Set & "( Filled )"
                    Pack_filled.Visible = False
                    Send_All_Packs.Visible = False
                    Log_Status.Visible = False
                ElseIf Filled_Status = "W" Then
                    Pack_Set = Pack_Set & "( Waiting Fill )"
                    Pack_filled.Visible = False
                    Send_All_Packs.Visible = False
                    Log_Status.Visible = False
                ElseIf Filled_Status = "P" Then
                    Pack_Set = Pack_Set & "( Partial Fill )"
                    Pack_filled.Visible = False
                    Send_All_Packs.Visible = False
                    Log_Status.Visible = False
                ElseIf Filled_Status = "S" Then
                    ' Unlike the other statuses, "S" leaves Pack_filled and Log_Status visible and
                    ' turns the button into a resend action.
                    Pack_Set = Pack_Set & "( Sent To Robot )"
                    Pack_filled.Text = "ReSend to Robot !"
                    Send_All_Packs.Visible = False
                End If

                ' The entry is replaced at the same index and then reselected, so the list order
                ' is kept and the current pack set stays selected. Curr_Pack_Set must be a valid
                ' index into the combo box items.
                Pack_Set_CB.Items.RemoveAt(Curr_Pack_Set)
                Pack_Set_CB.Items.Insert(Curr_Pack_Set, Pack_Set)
                Pack_Set_CB.SelectedIndex = Curr_Pack_Set

                ' Requires a selected patient row, because SelectedRows(0) throws when nothing is
                ' selected. The full name is passed with single quotes doubled, which is the
                ' escaping a SQL string literal needs.
                Set_Patient_Color(DGV_Patient.SelectedRows(0).Cells("FileName").Value.ToString, DGV_Patient.SelectedRows(0).Cells("FullName").Value.ToString.Replace("'", "''"), CStr(DGV_Patient.SelectedRows(0).Cells("Lbl_type").Value), CStr(DGV_Patient.SelectedRows(0).Cells("BirthDate").Value), DGV_Patient.SelectedRows(0).Index)

                ' The patient grid is re-sorted only when the PTL_Filled setting is positive, so
                ' the new row colour can change the row's position.
                If Config.Common.PTL_Filled > 0 Then Sort_Patient_Grid()

                If Filled_Status = "S" And Message_Me = True Then MsgBox("Pack Sent To Robot !")
                ' The counter grows on every successful update, whatever the status, and this is
                ' the total that FormClosing passes to Update_Stats.
                Packs_Sent_to_Robot = Packs_Sent_to_Robot + 1
            Else
                MsgBox("Error Updating Pack Status !")
            End If

        End If

        Finally
            ' The connection is disposed even if logging, the update or the UI refresh throws.
            conn.Dispose()
        End Try

    End Sub
End Class
