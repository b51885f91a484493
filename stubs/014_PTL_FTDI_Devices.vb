' STAND-IN for the FTDI D2XX driver (ftd2xx) and the USB devices behind it: the 32-cell ("B") and 28-cell
' ("C") pick-to-light boards, the 240-drawer pill rack ("R") and the vacuum pump ("P"). The devices are
' simulated in this process; the setting ZENTAZA_PTL_DEVICES (environment, letters separated by commas,
' default "B,R,P") says which are connected, in index order. Each device keeps the bytes it received and
' answers as the callers expect: a 0 probe gets its letter; a board takes 49-byte frames (48 column bytes
' and the brightness) and answers "K" after each; the rack lights drawer 1-240 and clears on 255; the pump
' turns on (1), off (11), takes speed 5+n and answers a status request (2) with six "|" fields.
' Compiled into 014 Pick_to_Light only.
Public Class SafeNativeMethods

    Public Class Sim_Device
        Public Kind As Char
        Public Received As New List(Of Byte)
        Public Frames As New List(Of Byte())
        Public Lit_Drawer As Integer = 0
        Public Pump_On As Boolean = False
        Public Pump_Speed As Integer = 0
        Public Pump_Started As Date = Now
        Public Is_Open As Boolean = False
        Friend Reply As New Text.StringBuilder
        Friend Frame As New List(Of Byte)

        Friend Sub Take(B As Byte)
            Received.Add(B)
            Select Case Kind
                Case "B"c, "C"c
                    If Frame.Count = 0 And B = 0 Then Reply.Append(Kind)
                    Frame.Add(B)
                    If Frame.Count = 49 Then
                        Frames.Add(Frame.ToArray)
                        Frame.Clear()
                        Reply.Append("K")
                    End If
                Case "R"c
                    If B = 0 Then
                        Reply.Append("R")
                    ElseIf B = 255 Then
                        Lit_Drawer = 0
                    ElseIf B <= 240 Then
                        Lit_Drawer = B
                    End If
                Case "P"c
                    Select Case B
                        Case 0
                            Reply.Append("P")
                        Case 1
                            If Not Pump_On Then Pump_Started = Now
                            Pump_On = True
                        Case 11
                            Pump_On = False
                        Case 2
                            Reply.Append(If(Pump_On, "ON", "OFF") & "|72|" & If(Pump_On, (Pump_Speed * 3).ToString, "0") & "|" &
                                         CInt(If(Pump_On, (Now - Pump_Started).TotalMinutes, 0)).ToString & "|0|0")
                        Case 5 To 10
                            Pump_Speed = B - 5
                    End Select
            End Select
        End Sub
    End Class

    Public Shared Devices As List(Of Sim_Device) = Make_Devices(If(Environment.GetEnvironmentVariable("ZENTAZA_PTL_DEVICES"), "B,R,P"))

    ''' <summary>Replaces the connected devices, e.g. Make_Devices("C,R").</summary>
    Public Shared Function Make_Devices(Kinds As String) As List(Of Sim_Device)
        Devices = New List(Of Sim_Device)
        For Each K As String In Kinds.Split(","c)
            If K.Trim.Length > 0 Then Devices.Add(New Sim_Device With {.Kind = K.Trim.ToUpper()(0)})
        Next
        Return Devices
    End Function

    Private Shared Function Dev(ftHandle As Int32) As Sim_Device
        If ftHandle < 1 Or ftHandle > Devices.Count Then Return Nothing
        Return Devices(ftHandle - 1)
    End Function

    Private Shared Function Status(ftHandle As Int32) As Int32
        If Dev(ftHandle) Is Nothing Then Return 1 ' INVALID_HANDLE
        If Not Dev(ftHandle).Is_Open Then Return 3 ' DEVICE_NOT_OPENED
        Return 0
    End Function

    Public Shared Function FT_GetNumberOfDevices(ByRef NumDevs As Int32, ByVal pArg2 As String, ByVal Flags As Int32) As Int32
        NumDevs = Devices.Count
        Return 0
    End Function

    Public Shared Function FT_OpenByIndex(ByVal iDevice As Int32, ByRef ftHandle As Int32) As Int32
        If iDevice < 0 Or iDevice >= Devices.Count Then Return 2 ' DEVICE_NOT_FOUND
        SyncLock Devices(iDevice)
            Devices(iDevice).Is_Open = True
        End SyncLock
        ftHandle = iDevice + 1
        Return 0
    End Function

    Public Shared Function FT_Close(ByVal ftHandle As Int32) As Int32
        If Dev(ftHandle) Is Nothing Then Return 1
        Dev(ftHandle).Is_Open = False
        Return 0
    End Function

    Public Shared Function FT_ResetDevice(ByVal ftHandle As Int32) As Int32
        If Status(ftHandle) = 0 Then Dev(ftHandle).Frame.Clear()
        Return Status(ftHandle)
    End Function

    Public Shared Function FT_Purge(ByVal ftHandle As Int32, ByVal Mask As Int32) As Int32
        If Status(ftHandle) = 0 AndAlso (Mask And 1) <> 0 Then Dev(ftHandle).Reply.Clear()
        Return Status(ftHandle)
    End Function

    Public Shared Function FT_SetBaudRate(ByVal ftHandle As Int32, ByVal BaudRate As Int32) As Int32
        Return Status(ftHandle)
    End Function

    Public Shared Function FT_SetDataCharacteristics(ByVal ftHandle As Int32, ByVal WordLength As Byte, ByVal StopBits As Byte, ByVal Parity As Byte) As Int32
        Return Status(ftHandle)
    End Function

    Public Shared Function FT_SetFlowControl(ByVal ftHandle As Int32, ByVal FlowControl As Int16, ByVal XonChar As Byte, ByVal XoffChar As Byte) As Int32
        Return Status(ftHandle)
    End Function

    Public Shared Function FT_SetRts(ByVal ftHandle As Int32) As Int32
        Return Status(ftHandle)
    End Function

    Public Shared Function FT_GetQueueStatus(ByVal ftHandle As Int32, ByRef RxBytes As Int32) As Int32
        RxBytes = 0
        If Status(ftHandle) = 0 Then RxBytes = Dev(ftHandle).Reply.Length
        Return Status(ftHandle)
    End Function

    Public Shared Function FT_Read_String(ByVal ftHandle As Int32, ByRef Buffer As String, ByVal BytesToRead As Int32, ByRef BytesReturned As Int32) As Int32
        BytesReturned = 0
        If Status(ftHandle) <> 0 Then Return Status(ftHandle)
        With Dev(ftHandle)
            BytesReturned = Math.Min(BytesToRead, .Reply.Length)
            Buffer = .Reply.ToString(0, BytesReturned)
            .Reply.Remove(0, BytesReturned)
        End With
        Return 0
    End Function

    Public Shared Function FT_Write_Bytes(ByVal ftHandle As Int32, ByRef lpszBuffer As Byte, ByVal BytesToWrite As Int32, ByRef BytesWritten As Int32) As Int32
        BytesWritten = 0
        If Status(ftHandle) <> 0 Then Return Status(ftHandle)
        SyncLock Dev(ftHandle)
            Dev(ftHandle).Take(lpszBuffer)
        End SyncLock
        BytesWritten = 1
        Return 0
    End Function

End Class
