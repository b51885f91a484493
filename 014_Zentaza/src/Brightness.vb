' Lets the user choose a brightness level, previews it on a connected device when the slider is
' released, and on OK stores it in the config database. The slider starts from the in-memory
' config value, Send_Cyan opens the device, writes a fixed pattern and the level, reads back and
' closes it, and Save_Config replaces the stored row.
Imports System.IO.Ports.SerialPort
Imports System.Data.OleDb
Imports Common.SQL_Cls
Imports Common.FileLogs_Cls

Public Class Brightness

    Public Sub Save_Config()
        Dim Conn_Config_DataBase As New Common.SQL_Cls.SQLite_Connectors(1)
        Dim Fct_Result As Boolean

        Fct_Result = Common.OpenConnection2(Conn_Config_DataBase.Conn, Common.Config_DataBase, True, True)

        If Fct_Result Then
            ' The delete and insert share one transaction, so the PTL_BRIGHT item is left with
            ' exactly one row.
            Conn_Config_DataBase.Trx = Conn_Config_DataBase.Conn.BeginTransaction
            Conn_Config_DataBase.Cmd.CommandText = "DELETE FROM LCL_CONFIG WHERE ITEM = 'PTL_BRIGHT'"
            Conn_Config_DataBase.Cmd.ExecuteNonQuery()

            ' The level goes into VALUEINT as its integer text.
            Conn_Config_DataBase.Cmd.CommandText = "INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP) " & "VALUES ('PTL_BRIGHT',''," & Brightness_Level.Value.ToString & ",'" & "Y" & "')"
            Conn_Config_DataBase.Cmd.ExecuteNonQuery()
            Conn_Config_DataBase.Trx.Commit()

            Conn_Config_DataBase.Conn.Close()
        End If
        ' Dispose runs whether or not the connection opened.
        Conn_Config_DataBase.Dispose()

        Me.Close()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Call Save_Config()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Brightness_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = Common.Get_App_Icon(False)
        ' The slider is filled from the value already held in memory, not reread from the
        ' database.
        Brightness_Level.Value = Config.Common.PTL_Brightness
    End Sub

    Public Sub Send_Cyan(ByVal PTL As PTL_Class)
        Dim Fct_Result As Boolean
        Dim L_Byte As Byte
        Dim Value As Byte
        Dim Nb_Bytes As Integer

        Fct_Result = PTL.Initialize_Device(PTL.Device_No)

        If Fct_Result Then

            ' For each address 1 to 16, three bytes are written in order: 0, then 255, then 255.
            For L_Byte = 1 To 16

                For Nb_Bytes = 1 To 3
                    If Nb_Bytes = 1 Then
                        Value = 0
                    Else
                        Value = 255
                    End If

                    PTL.Write_Byte_to_Device(Value, L_Byte, False)
                Next
            Next

            ' The chosen level is written to address 49 only after the pattern is complete.
            PTL.Write_Byte_to_Device(Brightness_Level.Value, 49, False)
            PTL.Read_Device()
            PTL.Close_Device()
        End If
    End Sub


    Private Sub Brightness_Level_MouseUp(sender As Object, e As MouseEventArgs) Handles Brightness_Level.MouseUp

        ' PTL28 wins when both devices are present; if neither has a non-negative Device_No,
        ' nothing is sent.
        If My.Forms.Form1.PTL28.Device_No >= 0 Then
            Call Send_Cyan(My.Forms.Form1.PTL28)
        ElseIf My.Forms.Form1.PTL32.Device_No >= 0 Then
            Call Send_Cyan(My.Forms.Form1.PTL32)
        End If

    End Sub

End Class
