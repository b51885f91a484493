' Drives a pump and fan device from the form's controls and saves a vacuum strength for each NDC
' in the local SQLite LCL_CONFIG table. A fan speed change is written to the device first. The
' selected medication's NDC is then looked up in NDC_Rack_List and, failing that, in
' NDC_PumpSpeed_List. The matching in-memory entry and its config row are updated, or a new pump
' speed entry is added. The on/off handler uses Last_Pump_Value so that only real off-to-on or
' on-to-off transitions send commands, and it detaches itself while running to avoid re-entry.
Imports Common.SQL_Cls

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Structure Connection_Struc
        Dim Device_No As Integer
        Dim Type As Char
    End Structure

    ''' <summary>
    ''' Last pump state acted on: set to 1 after a successful switch-on and to the slider value
    ''' after a successful switch-off, then compared with Pump_On_Off.Value to detect a transition.
    ''' </summary>
    Dim Last_Pump_Value As Integer

    ''' <summary>
    ''' Replaces the drawer's PTL_RACK_NDC row by deleting first and then inserting, so this code
    ''' leaves at most one row per drawer number in VALUEINT. Both statements run in one
    ''' transaction. If the connection cannot be opened, nothing is written, but the connector is
    ''' still disposed.
    ''' </summary>
    Private Sub Save_Fan_Change_In_Config(ByVal Rack_Info As PTL_Rack_Struc)
        Dim LocalSQL As New SQLite_Connectors(1)

        If Common.OpenConnection2(LocalSQL.Conn, Common.Config_DataBase, True, True) Then
            LocalSQL.Trx = LocalSQL.Conn.BeginTransaction
            LocalSQL.Cmd.CommandText = "DELETE FROM LCL_CONFIG WHERE ITEM = 'PTL_RACK_NDC' AND VALUEINT=" & Rack_Info.Drawer_No.ToString
            LocalSQL.Cmd.ExecuteNonQuery()
            LocalSQL.Cmd.CommandText = "INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP) VALUES ('PTL_RACK_NDC',@VALUECHAR," & Rack_Info.Drawer_No.ToString & ",'Y')"
            LocalSQL.Cmd.Parameters.Clear()
            Dim ValueChar = LocalSQL.Cmd.CreateParameter()
            ValueChar.ParameterName = "@VALUECHAR"
            ' Pipe-separated fields in this order: NDC, vacuum strength, unit letter, barcode,
            ' batch, expiry as MM/yyyy, pill bottle. Anything that reads this value must split it
            ' in the same order.
            ValueChar.Value = Rack_Info.NDC & "|" & Rack_Info.Vacuum_Strength.ToString & "|" & Rack_Info.Unit & "|" & Rack_Info.Barcode & "|" & Rack_Info.Batch & "|" & Format(Rack_Info.Expiry, "MM/yyyy") & "|" & Rack_Info.Pill_Bottle
            LocalSQL.Cmd.Parameters.Add(ValueChar)
            LocalSQL.Cmd.ExecuteNonQuery()
            LocalSQL.Trx.Commit()
            LocalSQL.Conn.Close()
        End If
        LocalSQL.Dispose()

    End Sub

    ''' <summary>
    ''' Same delete-then-insert pattern, keyed by the NDC text in VALUECHAR, with the strength
    ''' stored in VALUEINT as a PTL_PUMPSPEED_NDC row.
    ''' </summary>
    Private Sub Save_Fan_Change_In_Config_for_NDC(ByVal Rack_Info As PTL_PumpSpeed_Struc)
        Dim LocalSQL As New SQLite_Connectors(1)

        If Common.OpenConnection2(LocalSQL.Conn, Common.Config_DataBase, True, True) Then
            LocalSQL.Trx = LocalSQL.Conn.BeginTransaction
            LocalSQL.Cmd.CommandText = "DELETE FROM LCL_CONFIG WHERE ITEM = 'PTL_PUMPSPEED_NDC' AND VALUECHAR=@NDC"
            LocalSQL.Cmd.Parameters.Clear()
            Dim NdcParam = LocalSQL.Cmd.CreateParameter()
            NdcParam.ParameterName = "@NDC"
            NdcParam.Value = Rack_Info.NDC.ToString
            LocalSQL.Cmd.Parameters.Add(NdcParam)
            LocalSQL.Cmd.ExecuteNonQuery()
            ' Parameters are not cleared after the delete, so the @NDC parameter added there is
            ' reused by this insert.
            LocalSQL.Cmd.CommandText = "INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP) VALUES ('PTL_PUMPSPEED_NDC',@NDC," & Rack_Info.Vacuum_Strength.ToString & ",'Y')"
            LocalSQL.Cmd.ExecuteNonQuery()
            LocalSQL.Trx.Commit()
            LocalSQL.Conn.Close()
        End If
        LocalSQL.Dispose()

    End Sub

    Private Sub Fan_Speed_ValueChanged(sender As Object, value As Decimal) Handles Fan_Speed.ValueChanged

        Dim i As Integer

        ' Both controls stay disabled during the device exchange. They are re-enabled only when
        ' the device initialises, so on failure they remain locked and the pump group is hidden.
        Pump_On_Off.Enabled = False
        Fan_Speed.Enabled = False

        If PTL_Pump.Initialize_Device(PTL_Pump.Device_No) Then
            ' The command byte is 5 plus the fan speed, so a speed of 3 sends 8.
            PTL_Pump.Write_Byte_to_Device(5 + Fan_Speed.Value, 1, False)
            PTL_Pump.Read_Device()
            PTL_Pump.Close_Device()
            Pump_On_Off.Enabled = True
            Fan_Speed.Enabled = True
            ' Lets the form repaint the re-enabled controls before the slower config lookups run.
            My.Application.DoEvents()
            If DGV_Med.SelectedRows.Count > 0 Then
                If DGV_Med.SelectedRows(0).Index >= 0 Then
                    M_Line = Common.Read_M_Line(DGV_Med.SelectedRows(0).Cells(1).Value, False)
                    ' Requires at least 9 characters because Substring(0, 9) below would throw on
                    ' a shorter NDC.
                    If M_Line.Rx_NDCNo.Trim.Length >= 9 Then
                        Dim FoundInDrawer As Boolean = False
                        For i = 0 To NDC_Rack_List.Count - 1
                            ' And binds tighter than Or, so this matches the 9-character prefix
                            ' when PTL_NDC_Level is 9, or the full NDC when it is 11. Any other
                            ' level matches nothing. Or does not short-circuit, so both sides are
                            ' evaluated, which the length check above keeps valid.
                            If NDC_Rack_List(i).NDC = M_Line.Rx_NDCNo.Substring(0, 9) And Config.Common.PTL_NDC_Level = 9 Or NDC_Rack_List(i).NDC = M_Line.Rx_NDCNo And Config.Common.PTL_NDC_Level = 11 Then
                                FoundInDrawer = True
                                If NDC_Rack_List(i).Vacuum_Strength <> Fan_Speed.Value Then
                                    ' The updated entry is put back at the same index with
                                    ' RemoveAt and Insert, which keeps list order intact. A row is
                                    ' saved only if the strength actually changed.
                                    Dim R = NDC_Rack_List(i)
                                    R.Vacuum_Strength = Fan_Speed.Value
                                    NDC_Rack_List.RemoveAt(i)
                                    NDC_Rack_List.Insert(i, R)
                                    Save_Fan_Change_In_Config(R)
                                End If
                                Exit For
                            End If
                        Next
                        ' Drugs not in a rack drawer fall back to the pump speed list, which is
                        ' always keyed by the 9-character prefix whatever the NDC level.
                        If FoundInDrawer = False Then
                            For i = 0 To NDC_PumpSpeed_List.Count - 1
                                If NDC_PumpSpeed_List(i).NDC = M_Line.Rx_NDCNo.Substring(0, 9) Then
                                    FoundInDrawer = True
                                    If NDC_PumpSpeed_List(i).Vacuum_Strength <> Fan_Speed.Value Then
                                        Dim R = NDC_PumpSpeed_List(i)
                                        R.Vacuum_Strength = Fan_Speed.Value
                                        NDC_PumpSpeed_List.RemoveAt(i)
                                        NDC_PumpSpeed_List.Insert(i, R)
                                        Save_Fan_Change_In_Config_for_NDC(R)
                                    End If
                                    Exit For
                                End If
                            Next
                            ' An NDC found in neither list gets a new pump speed entry, which is
                            ' saved right away so it is remembered.
                            If FoundInDrawer = False Then
                                Dim R As New PTL_PumpSpeed_Struc
                                R.NDC = M_Line.Rx_NDCNo.Substring(0, 9)
                                R.Vacuum_Strength = Fan_Speed.Value
                                NDC_PumpSpeed_List.Add(R)
                                Save_Fan_Change_In_Config_for_NDC(R)
                            End If
                        End If
                    End If
                End If
            End If
        Else
            ' Device_No -1 marks the pump as disconnected. The status label turns red and the
            ' controls stay disabled.
            PTL_Pump.Device_No = -1
            Status_Pump.ForeColor = Color.Red
            Status_Pump.Font = Not_connected_Font.Clone
            Pump_GroupBox.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The modal dialog blocks until closed. Common config and patient history are then reloaded so
    ''' any changed preferences take effect.
    ''' </summary>
    Private Sub PreferencesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PreferencesToolStripMenuItem.Click
        Preferences.ShowDialog()
        Common.Exec_Load_Common_Config(Config.Common, -1)
        Load_History_Patient()
    End Sub

    Private Sub DGV_Patient_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV_Patient.CellMouseClick
        ' Only header clicks pass: RowIndex -1 with a real column.
        If e.RowIndex <> -1 Or e.ColumnIndex < 0 Then Exit Sub

        ' Clicking the current sort column toggles between A and D, and a new column starts at A.
        ' Only the sort state is stored here.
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
    End Sub

    ''' <summary>
    ''' Wired through AddHandler rather than Handles. Removing it on entry means the
    ''' Pump_On_Off.Value reverts in the failure branches cannot re-enter this handler.
    ''' </summary>
    Private Sub Pump_On_Off_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        RemoveHandler Pump_On_Off.ValueChanged, AddressOf Pump_On_Off_ValueChanged
        Pump_On_Off.Enabled = False
        Fan_Speed.Enabled = False
        ' Acts only on a transition. For example, a value of 1 while Last_Pump_Value is already 1
        ' does nothing.
        If Pump_On_Off.Value > 0 And Last_Pump_Value = 0 Then
            If PTL_Pump.Initialize_Device(PTL_Pump.Device_No) Then
                Pump_GroupBox.Visible = False
                Common.DoEvents()
                ' The switch-on path writes byte 1 with argument 1, and the switch-off path below
                ' writes 11 with argument 2.
                PTL_Pump.Write_Byte_to_Device(1, 1, False)
                PTL_Pump.Close_Device()
                Last_Pump_Value = 1
                Pump_On_Off_Text.Text = "On"
                Pump_On_Off_Text.ForeColor = Color.Green
                Dim P As System.Drawing.Point = Pump_On_Off_Text.Location
                P.X = 30
                Pump_On_Off_Text.Location = P
                Common.DoEvents()
                Fan_Speed.Enabled = True
                Pump_GroupBox.Visible = True
            Else
                ' If the device fails, the slider is reverted to its previous state. No command is
                ' sent and Last_Pump_Value is unchanged.
                Pump_On_Off.Value = 0
                PTL_Pump.Device_No = -1
                Status_Pump.ForeColor = Color.Red
                Pump_GroupBox.Visible = False
            End If
        ElseIf Pump_On_Off.Value < 1 And Last_Pump_Value = 1 Then
            If PTL_Pump.Initialize_Device(PTL_Pump.Device_No) Then
                PTL_Pump.Write_Byte_to_Device(11, 2, False)
                PTL_Pump.Close_Device()
                Last_Pump_Value = Pump_On_Off.Value
                Pump_On_Off_Text.Text = "Off"
                Pump_On_Off_Text.ForeColor = Color.Red
                Dim P As System.Drawing.Point = Pump_On_Off_Text.Location
                P.X = 76
                Pump_On_Off_Text.Location = P
                ' The fan handler is detached while the speed is reset to 0, so the reset sends no
                ' device command and saves nothing to config.
                RemoveHandler Fan_Speed.ValueChanged, AddressOf Fan_Speed_ValueChanged
                Fan_Speed.Value = 0
                AddHandler Fan_Speed.ValueChanged, AddressOf Fan_Speed_ValueChanged
                Fan_Speed.Enabled = False
                Pump_GroupBox.Visible = True
            Else
                Pump_On_Off.Value = 1
                PTL_Pump.Device_No = -1
                Status_Pump.ForeColor = Color.Red
                Pump_GroupBox.Visible = False
            End If
        End If
        ' Fan_Speed is left disabled here. It is enabled only by a successful switch-on.
        Pump_On_Off.Enabled = True
        My.Application.DoEvents()
        AddHandler Pump_On_Off.ValueChanged, AddressOf Pump_On_Off_ValueChanged

    End Sub

    ''' <summary>
    ''' Opens the rack tester modally, blocking the form until it closes.
    ''' </summary>
    Private Sub TestPillRackToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestPillRackToolStripMenuItem.Click
        Rack_Tester.ShowDialog()
    End Sub
End Class
