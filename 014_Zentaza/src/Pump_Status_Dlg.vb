''' <summary>
''' Queries a pump device through Form1.PTL_Pump when the dialog loads and whenever Refresh is
''' clicked, then fills the dialog's labels from the reply. Each query opens the device, writes a
''' byte, reads one reply string and closes the device before parsing, so the device is not held
''' open between refreshes. A reply is parsed only when it splits on "|" into exactly six fields.
''' Show_No_Reading fills the same labels with placeholders when the device cannot be initialized or
''' the read throws.
''' </summary>
Public Class Pump_Status_Dlg
    Public Sub Form_Load() Handles MyBase.Load
        Me.Icon = Common.Get_App_Icon(False)
        Pump_Status()
    End Sub
    Private Sub Pump_Status()
        Dim Ret As String = ""
        ' A negative Device_No skips everything, leaving every label as it was with no
        ' placeholders shown.
        If Form1.PTL_Pump.Device_No >= 0 Then
            If Form1.PTL_Pump.Initialize_Device(Form1.PTL_Pump.Device_No) = True Then
                Form1.PTL_Pump.Write_Byte_to_Device(2, 1, False)
                Ret = ""

                ' A failed read shows the placeholders and leaves Ret empty, so the device is still
                ' closed below and nothing is parsed.
                Try
                    Ret = Form1.PTL_Pump.Read_Device
                Catch ex As Exception
                    Show_No_Reading()
                End Try
                Form1.PTL_Pump.Close_Device()
                If Ret.Trim().Length > 0 Then
                    Dim Fields() As String

                    Fields = Split(Ret, "|")
                    ' A reply with any other field count is ignored, so the labels keep their
                    ' previous values.
                    If Fields.Length = 6 Then
                        Pump_On_Off.Text = Fields(0)
                        ' Field 2 is shown as received, with a minus sign put in front of it.
                        Pressure_Txt.Text = "-" & Fields(2)
                        Try
                            ' Field 3 is subtracted from 180000 and divided by 60: for example,
                            ' 168000 gives 12000 / 60 = 200 hrs. A non-integer field shows N/A.
                            Maintenance_Text.Text = ((180000 - CInt(Fields(3))) / 60).ToString("0") & " hrs"
                        Catch ex As Exception
                            Maintenance_Text.Text = "N/A"
                        End Try
                        Try
                            ' Any value other than "1" shows OFF in black.
                            If Fields(5) = "0" Then
                                Sleep_Mode.Text = "OFF"
                                Sleep_Mode.ForeColor = Color.Black
                            ElseIf Fields(5) = "1" Then
                                Sleep_Mode.Text = "On"
                                Sleep_Mode.ForeColor = Color.Red
                            Else
                                Sleep_Mode.Text = "OFF"
                                Sleep_Mode.ForeColor = Color.Black
                            End If
                        Catch ex As Exception
                            Sleep_Mode.Text = "OFF"
                            Sleep_Mode.ForeColor = Color.Black
                        End Try
                        Try
                            ' A non-integer field 1 throws here, and the empty Catch below leaves
                            ' both temperature labels and the image unchanged.
                            Temperature_Lbl.Text = CInt(Fields(1)).ToString("0") & "°F"
                            OverHeat_Temp_Lbl.Text = CInt(Fields(1)).ToString("0") & "°F"
                            ' Only readings above 148 switch to the overheat label beside the
                            ' image, so 148 itself still uses the normal label.
                            If CInt(Fields(1)) > 148 Then
                                OverHeat_Image.Visible = True
                                OverHeat_Temp_Lbl.Visible = True
                                Temperature_Lbl.Visible = False
                            Else
                                OverHeat_Image.Visible = False
                                OverHeat_Temp_Lbl.Visible = False
                                Temperature_Lbl.Visible = True
                                ' A trimmed field of five characters moves the label 10 pixels
                                ' further right than other lengths.
                                If Fields(1).Trim.Length = 5 Then
                                    Temperature_Lbl.Location = New Point(48, 166)
                                Else
                                    Temperature_Lbl.Location = New Point(38, 166)
                                End If

                            End If

                        Catch ex As Exception

                        End Try
                    End If
                End If
                Common.DoEvents()
            Else
                Show_No_Reading()
            End If
        End If
    End Sub

    Private Sub Show_No_Reading()
        Pump_On_Off.Text = "--"
        Pressure_Txt.Text = "--"
        Maintenance_Text.Text = "N/A"
        Sleep_Mode.Text = "N/A"
        Sleep_Mode.ForeColor = Color.Black
        OverHeat_Image.Visible = False
        OverHeat_Temp_Lbl.Visible = False
        Temperature_Lbl.Visible = True
        Temperature_Lbl.Text = "-- °F"
    End Sub

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Refresh_Button1_Click(sender As Object, e As EventArgs) Handles Refresh_Btn.Click
        ' The button stays disabled while Pump_Status talks to the device, so a second click
        ' cannot start an overlapping query.
        Refresh_Btn.Enabled = False
        Pump_Status()
        Refresh_Btn.Enabled = True
    End Sub
End Class
