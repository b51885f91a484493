' Drives a board attached through an FTDI USB-serial chip, using the D2XX calls wrapped by
' SafeNativeMethods. Each operation opens the device, configures the line, exchanges single bytes
' and closes it again, all through the one shared FT_Handle, so calls on one instance must not
' overlap. Write_Byte_to_Device paces each byte by its position in a 49-byte sequence and marks
' the device as no longer cleared. The clear routines set Device_Cleared so that a repeated clear
' is skipped until another byte is written. Failures surface through FT_Status, the
' PTL_Device_Error event or a sentinel return value.
Imports Common_Non_SQL
Public Class PTL_Class
    Public Device_Cleared As Boolean = False
    ''' <summary>
    ''' Pause in milliseconds after byte 1 of a sequence; Test_Device also uses it as the polling
    ''' interval while waiting for a reply.
    ''' </summary>
    Public Device_Wait_Time_First As Int32 = 40
    ''' <summary>
    ''' Pause in milliseconds after byte 49, the final byte of a full sequence.
    ''' </summary>
    Public Device_Wait_Time_Last As Int32 = 60
    Public Device_Wait_Time_Other As Int32 = 4 'ms
    Event PTL_Device_Error(Err_Msg As String, DeviceIndex As Int32, State_Error As Int32)
    Public Dev_Str As String
    Public Baud_Rate As Int32 = 115200
    ''' <summary>
    ''' -1 means no device has been chosen; both clear routines then do nothing.
    ''' </summary>
    Public Device_No As Int32 = -1
    Public Board As Int32 = -1
    Public FT_Status As Int32
    Private FT_Device_Count As Int32
    Private FT_Serial_Number As String
    Private FT_Description As String
    ''' <summary>
    ''' The single handle shared by every method, so only one device can be open per instance.
    ''' </summary>
    Private FT_Handle As Int32
    Private FT_RxQ_Bytes As Int32
    Private D2XX As SafeNativeMethods
    Public Sub Log_PTL(Device_No As Int32, Result As String, Optional No_Log As Boolean = False)
    End Sub
    ''' <summary>
    ''' Additional_Delay / 2 is floating division, and the sum is rounded back to Int32 with
    ''' banker's rounding. With the default of 40 and a delay of 5, 40 + 2.5 = 42.5 rounds to 42,
    ''' while Device_Wait_Time_Last becomes 60 + 5 = 65.
    ''' </summary>
    Public Sub New(Additional_Delay As Int32)
        Device_Wait_Time_First += Additional_Delay / 2
        Device_Wait_Time_Last += Additional_Delay
    End Sub

    ''' <summary>
    ''' Returns -1 only when the native call throws. A non-zero status is left in FT_Status while
    ''' the count is still returned.
    ''' </summary>
    Public Function Get_Number_Of_Devices() As Int32
        Dim num_of_devices As Int32
        Try
            FT_Status = SafeNativeMethods.FT_GetNumberOfDevices(num_of_devices, vbNullChar, Int32.MinValue)
        Catch ex As Exception
            Return -1
        End Try
        Return num_of_devices

    End Function
    ''' <summary>
    ''' Returns the first character of the board's reply, " " if the board stays silent, and
    ''' Nothing (Chr(0)) if the index is negative or any open or setup step fails. The device is
    ''' closed on every path after it has been opened.
    ''' </summary>
    Public Function Test_Device(Device_Index As Int32) As Char
        Dim Read_Byte As String = ""
        If Device_Index >= 0 Then

            FT_Status = SafeNativeMethods.FT_OpenByIndex(Device_Index, FT_Handle)
            If FT_Status <> 0 Then
                Return Nothing
            End If
            FT_Status = SafeNativeMethods.FT_ResetDevice(FT_Handle)
            If FT_Status <> 0 Then
                Close_Device()
                Return Nothing
            End If
            ' Mask 3 combines the D2XX receive and transmit purge flags, so both buffers are
            ' emptied.
            FT_Status = SafeNativeMethods.FT_Purge(FT_Handle, 3)
            If FT_Status <> 0 Then
                Close_Device()
                Return Nothing
            End If
            FT_Status = SafeNativeMethods.FT_SetBaudRate(FT_Handle, Baud_Rate)
            If FT_Status <> 0 Then
                Close_Device()
                Return Nothing
            End If
            ' Sets 8 data bits with the zero codes for one stop bit and no parity, and the next
            ' call turns off flow control.
            FT_Status = SafeNativeMethods.FT_SetDataCharacteristics(FT_Handle, 8, 0, 0)
            If FT_Status <> 0 Then
                Close_Device()
                Return Nothing
            End If
            FT_Status = SafeNativeMethods.FT_SetFlowControl(FT_Handle, 0, 0, 0)
            If FT_Status <> 0 Then
                Close_Device()
                Return Nothing
            End If
            FT_Status = SafeNativeMethods.FT_SetRts(FT_Handle)
            If FT_Status <> 0 Then
                Close_Device()
                Return Nothing
            End If
            System.Threading.Thread.Sleep(Device_Wait_Time_Other)
            ' Discards anything already queued, so that the reply read after the probe byte
            ' belongs to that byte.
            Read_Byte = Read_Device()
            FT_Status = Write_Byte_to_Device(0, 1)
            Read_Byte = Read_Device()
            If Read_Byte.Trim.Length = 0 Then
                ' Polls up to 20 more times. With default timings the worst case is roughly 40 +
                ' 20 × 40 = 840 ms before the board counts as silent.
                For a = 1 To 20
                    System.Threading.Thread.Sleep(Device_Wait_Time_First)
                    Read_Byte = Read_Device()
                    If Read_Byte.Trim.Length > 0 Then
                        Exit For
                    End If
                Next
            End If
            If Read_Byte.Trim.Length > 0 Then
                ' The comparison is against the whole trimmed reply, so only an exact
                ' single-letter "B" or "C" triggers this step. Bytes 2 to 49 are then written to
                ' complete the sequence, with logging suppressed.
                If Read_Byte = "B" Or Read_Byte = "C" Then
                    For a = 2 To 49
                        FT_Status = Write_Byte_to_Device(0, a, True)
                    Next
                    Read_Device()
                End If
            Else
                Read_Byte = " "
            End If
            Close_Device()
        Else
            Return Nothing
        End If
        Return Read_Byte.Substring(0, 1)
    End Function
    ''' <summary>
    ''' On any failure the device is closed again and the event is raised before returning False. On
    ''' success the device stays open, and the caller must call Close_Device.
    ''' </summary>
    Public Function Initialize_Device(Device_Index As Int32) As Boolean
        If Device_Index >= 0 Then

            FT_Status = SafeNativeMethods.FT_OpenByIndex(Device_No, FT_Handle)
            If FT_Status <> 0 Then
                RaiseEvent PTL_Device_Error("Cannot Open Device", Device_Index, FT_Status)
                Return (False)
            End If
            FT_Status = SafeNativeMethods.FT_ResetDevice(FT_Handle)
            If FT_Status <> 0 Then
                RaiseEvent PTL_Device_Error("Cannot Reset Device", Device_Index, FT_Status)
                Close_Device()
                Return (False)
            End If
            FT_Status = SafeNativeMethods.FT_Purge(FT_Handle, 3)
            If FT_Status <> 0 Then
                RaiseEvent PTL_Device_Error("Cannot Purge Buffers", Device_Index, FT_Status)
                Close_Device()
                Return (False)
            End If
            FT_Status = SafeNativeMethods.FT_SetBaudRate(FT_Handle, Baud_Rate)
            If FT_Status <> 0 Then
                RaiseEvent PTL_Device_Error("Cannot Set Baud Rate", Device_Index, FT_Status)
                Close_Device()
                Return (False)
            End If
            FT_Status = SafeNativeMethods.FT_SetDataCharacteristics(FT_Handle, 8, 0, 0)
            If FT_Status <> 0 Then
                RaiseEvent PTL_Device_Error("Cannot Set Data Characteristics", Device_Index, FT_Status)
                Close_Device()
                Return (False)
            End If
            FT_Status = SafeNativeMethods.FT_SetFlowControl(FT_Handle, 0, 0, 0)
            If FT_Status <> 0 Then
                RaiseEvent PTL_Device_Error("Cannot Set Flow Control", Device_Index, FT_Status)
                Close_Device()
                Return (False)
            End If
            FT_Status = SafeNativeMethods.FT_SetRts(FT_Handle)
            If FT_Status <> 0 Then
                RaiseEvent PTL_Device_Error("Cannot Set RTS", Device_Index, FT_Status)
                Close_Device()
                Return (False)
            End If
        Else
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Reads whatever is queued without waiting. The buffer holds one spare space and the result is
    ''' trimmed, so leading and trailing spaces in a reply are lost. The last non-empty reply is
    ''' also kept in Dev_Str.
    ''' </summary>
    Public Function Read_Device() As String
        Dim RxBuffer As System.String = ""
        FT_Status = SafeNativeMethods.FT_GetQueueStatus(FT_Handle, FT_RxQ_Bytes)
        Dim BytesReceived As Int32
        If FT_Status <> 0 Then
            ' The device index is not known here, so -1 is reported.
            RaiseEvent PTL_Device_Error("Error Getting QueueStatus", -1, FT_Status)
            Return (RxBuffer)
        End If
        If (FT_RxQ_Bytes > 0) Then
            RxBuffer = Space(FT_RxQ_Bytes + 1)

            FT_Status = SafeNativeMethods.FT_Read_String(FT_Handle, RxBuffer, FT_RxQ_Bytes, BytesReceived)

            Dev_Str = RxBuffer.Trim
            Log_PTL(Device_No, "Read Device :" & Dev_Str)
            Return Dev_Str

        Else
            Log_PTL(Device_No, "Read Device : blank")
            Return ""
        End If

    End Function
    Public Sub Close_Device()
        FT_Status = SafeNativeMethods.FT_Close(FT_Handle)
    End Sub
    ''' <summary>
    ''' Returns the native write status rather than storing it in FT_Status. The pause depends on
    ''' Byte_No, which is 1, 49 or any other value, not on Val.
    ''' </summary>
    Public Function Write_Byte_to_Device(Val As Byte, Byte_No As Int32, Optional No_Log As Boolean = False) As Int32

        Log_PTL(Device_No, "Write Byte #" & Byte_No.ToString & " Val:" & Val.ToString, No_Log)
        Dim a As Int32
        Dim ft_stat = SafeNativeMethods.FT_Write_Bytes(FT_Handle, Val, 1, a)
        Select Case Byte_No
            Case 1
                System.Threading.Thread.Sleep(Device_Wait_Time_First)
            Case 49
                System.Threading.Thread.Sleep(Device_Wait_Time_Last)
            Case Else
                System.Threading.Thread.Sleep(Device_Wait_Time_Other)
        End Select
        ' Any write means the board no longer holds a cleared state, so the next clear call must
        ' run in full.
        Device_Cleared = False
        Return ft_stat
    End Function
    ''' <summary>
    ''' Writes 49 zero bytes. Device_Cleared becomes True only if byte 49 succeeds, because that
    ''' write itself first resets the flag.
    ''' </summary>
    Public Sub Clear_PTL_Device()

        If Device_Cleared = False Then
            If Initialize_Device(Device_No) Then
                Read_Device()
                For a = 1 To 49
                    FT_Status = Write_Byte_to_Device(0, a)
                    If FT_Status <> 0 Then
                        ' Reset runs before the event is raised, so handlers see the handle
                        ' already zeroed.
                        Reset()
                        RaiseEvent PTL_Device_Error("Error Accessing Device on Byte #" & a.ToString, Device_No, FT_Status)
                        Exit For
                    End If

                    If a = 49 Then
                        Read_Device()
                        Device_Cleared = True
                    End If
                Next
                Close_Device()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sends a single 255 byte instead of the 49-byte sequence. Device_Cleared is set even when
    ''' that write fails, after the message box is shown.
    ''' </summary>
    Public Sub Clear_PTL_Rack_Device()
        If Device_No < 0 Then
            Return
        End If
        If Device_Cleared = True Then Return
        If Initialize_Device(Device_No) Then
            FT_Status = Write_Byte_to_Device(255, 1)
            If FT_Status <> 0 Then
                MsgBox("Error Accessing Device")
            End If
            Read_Device()
            Device_Cleared = True
            Close_Device()
        End If
    End Sub
    Public Sub Reset()
        Close_Device()
        ' Zeroing the handle means later native calls use handle 0 until a device is opened again.
        FT_Handle = Nothing
    End Sub
End Class
