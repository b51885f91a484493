''' <summary>
''' Dialog that reports a failed pick-to-light device and lets the user retry it. The device is
''' identified by comparing the text in Device_Index with the Device_No of the four devices held on
''' Form1, in a fixed order (32-cell, 28-cell, rack, pump), and the first match wins. Load uses that
''' match only to choose the title, while Retry_Click uses the same order to reset and re-initialize
''' the matched device. OK stays disabled until a retry succeeds, so until then the user can leave
''' only through Button1, which returns Cancel.
''' </summary>
Public Class PTL_Error

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' OK can only be pressed after Retry_Click has enabled it, so a DialogResult of OK means
        ' the device re-initialized successfully.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub PTL_Error_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Main_Module.Common.Get_App_Icon(False)
        ' Retry_Click enables OK again on success and hides Retry, so the dialog starts in its
        ' failure state.
        OK_Button.Enabled = False
        Retry.Visible = True
        Detail_Lbl.Visible = True

        ' if Device index = PTL_32 index
        If Form1.PTL32.Device_No.ToString = Device_Index.Text Then
            Label1.Text = "Pick-To-Light 32 Cells Device Error"
            Return
        End If
        ' This is reached only when Device_Index did not match PTL32, so if two devices share a
        ' number the earlier check takes precedence.
        If Form1.PTL28.Device_No.ToString = Device_Index.Text Then
            Label1.Text = "Pick-To-Light 28 Cells Device Error"
            Return
        End If
        ' if Device index = PTL_Rack index
        If Form1.PTL_Rack.Device_No.ToString = Device_Index.Text Then
            Label1.Text = "Pick-To-Light Rack Device Error"
            Return
        End If
        'if Device index = PTL_Pump index
        If Form1.PTL_Pump.Device_No.ToString = Device_Index.Text Then
            Label1.Text = "Pick-To-Light Pump Device Error"
            Return
        End If

        ' Else
        Label1.Text = "Device Error"
        ' If Device_Index matches none of the four devices, the title stays generic and
        ' Retry_Click will do nothing.
        Return

    End Sub

    Private Sub Retry_Click(sender As Object, e As EventArgs) Handles Retry.Click

        ' The devices are checked in the same order as in Load, so the device retried is the one
        ' named in the title. Each branch returns, so at most one device is tried per click.
        If Form1.PTL32.Device_No.ToString = Device_Index.Text Then
            Form1.PTL32.Reset()
            If Form1.PTL32.Initialize_Device(Form1.PTL32.Device_No) Then
                OK_Button.Enabled = True
                Error_Msg.Text = "Device Working Properly"
                Status_Error.Text = ""
                Detail_Lbl.Visible = False
                Error_Msg.ForeColor = Color.Green
                Retry.Visible = False
                ' Once initialization succeeds, the device is closed again, so this dialog only
                ' checks the connection and does not leave the device open.
                Form1.PTL32.Close_Device()
                Return
            Else
                ' On failure the labels and buttons stay as they are, so the user can press Retry
                ' again.
                MsgBox("Still Cannot Connect")
            End If
            Return
        End If

        If Form1.PTL28.Device_No.ToString = Device_Index.Text Then
            Form1.PTL28.Reset()
            If Form1.PTL28.Initialize_Device(Form1.PTL28.Device_No) Then
                OK_Button.Enabled = True
                Error_Msg.Text = "Device Working Properly"
                Status_Error.Text = ""
                Detail_Lbl.Visible = False
                Error_Msg.ForeColor = Color.Green
                Retry.Visible = False
                Form1.PTL28.Close_Device()
                Return
            Else
                MsgBox("Still Cannot Connect")
            End If
            Return
        End If

        If Form1.PTL_Rack.Device_No.ToString = Device_Index.Text Then
            Form1.PTL_Rack.Reset()
            If Form1.PTL_Rack.Initialize_Device(Form1.PTL_Rack.Device_No) Then
                OK_Button.Enabled = True
                Error_Msg.Text = "Device Working Properly"
                Error_Msg.ForeColor = Color.Green
                Status_Error.Text = ""
                Detail_Lbl.Visible = False
                Retry.Visible = False
                Form1.PTL_Rack.Close_Device()
                Return
            Else
                MsgBox("Still Cannot Connect")
            End If
            Return
        End If

        If Form1.PTL_Pump.Device_No.ToString = Device_Index.Text Then
            Form1.PTL_Pump.Reset()
            If Form1.PTL_Pump.Initialize_Device(Form1.PTL_Pump.Device_No) Then
                OK_Button.Enabled = True
                Error_Msg.Text = "Device Working Properly"
                Error_Msg.ForeColor = Color.Green
                Status_Error.Text = ""
                Detail_Lbl.Visible = False
                Retry.Visible = False
                Form1.PTL_Pump.Close_Device()
                Return
            Else
                MsgBox("Still Cannot Connect")
                Return
            End If
        End If

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' This returns Cancel, which lets the user dismiss the dialog while OK is still disabled.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
