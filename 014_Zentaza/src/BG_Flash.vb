''' <summary>
''' Runs a light sequence on a pick-to-light board or on the pill rack on a worker thread, until
''' Dispose asks it to stop (Rack_Flash is the model). Modes: "ALL COLORS" (red, green, blue, white),
''' "CYAN BLINK" (cyan and off), "RANDOM BLINK", "ONLY 1" (the first cell), "ONE BY ONE" (each cell
''' in turn) and "RACK FLASH" (drawers 1 to 240 in turn). A board frame is 48 column bytes, three
''' (red, green, blue) per cell column, plus the brightness as byte 49; on the 28-cell board the rows
''' use bits 1 to 7. PTL_Stopped_Flashing is raised on the worker thread when the run ends.
''' </summary>
Public Class BG_Flash
    Implements IDisposable
    Public WithEvents PTL As New PTL_Class(0)
    Friend WithEvents Thread As New System.ComponentModel.BackgroundWorker With {.WorkerSupportsCancellation = True}
    Public disposed As Boolean = False
    Public Event PTL_Stopped_Flashing()
    Dim The_Mode As String
    Dim The_Device As Integer
    Dim The_Board As String
    Dim Flashing As Boolean = False

    Public Sub Flash_Them(ByVal Mode As String, ByVal Device_No As Integer, ByVal Board As String)
        The_Mode = Mode
        The_Device = Device_No
        PTL.Device_No = Device_No
        The_Board = Board
        Flashing = True
        Thread.RunWorkerAsync()
    End Sub

    Private Sub Run_Thread() Handles Thread.DoWork
        Dim Rows As Integer = If(The_Board = "28", 7, 8)
        Dim First_Bit As Integer = If(The_Board = "28", 1, 0)
        Dim Step_No As Integer = 0
        Dim Rnd As New Random

        If PTL.Initialize_Device(The_Device) Then
            Do
                Dim Frame(47) As Byte
                Select Case The_Mode
                    Case "RACK FLASH"
                        PTL.Write_Byte_to_Device(CByte(Step_No Mod 240 + 1), 1, False)
                    Case "ALL COLORS"
                        For i As Integer = 0 To 47
                            If Step_No Mod 4 = 3 Or i Mod 3 = Step_No Mod 4 Then Frame(i) = 255
                        Next
                    Case "CYAN BLINK"
                        For i As Integer = 0 To 47
                            If Step_No Mod 2 = 0 And i Mod 3 <> 0 Then Frame(i) = 255
                        Next
                    Case "RANDOM BLINK"
                        Rnd.NextBytes(Frame)
                        If The_Board = "28" Then
                            For i As Integer = 0 To 47
                                Frame(i) = Frame(i) And CByte(254)
                            Next
                        End If
                    Case "ONLY 1"
                        Frame(0) = CByte(1 << First_Bit) : Frame(1) = Frame(0) : Frame(2) = Frame(0)
                    Case "ONE BY ONE"
                        Dim Cell As Integer = Step_No Mod (16 * Rows)
                        For i As Integer = 0 To 2
                            Frame((Cell \ Rows) * 3 + i) = CByte(1 << (First_Bit + Cell Mod Rows))
                        Next
                End Select
                If The_Mode <> "RACK FLASH" Then
                    For i As Integer = 0 To 47
                        PTL.Write_Byte_to_Device(Frame(i), i + 1, True)
                    Next
                    PTL.Write_Byte_to_Device(Config.Common.PTL_Brightness, 49, True)
                    PTL.Read_Device()
                End If
                Step_No += 1
                System.Threading.Thread.Sleep(If(The_Mode = "RACK FLASH", 250, 500))
            Loop Until Thread.CancellationPending
        End If
        PTL.Close_Device()
        Flashing = False
        RaiseEvent PTL_Stopped_Flashing()
    End Sub

    Protected Sub Cleanup(ByVal disposing As Boolean)
        If Not disposed Then
            If disposing Then
                If Thread.IsBusy Then
                    Thread.CancelAsync()
                    ' Waits for the worker loop to close the device.
                    Do
                        System.Threading.Thread.Sleep(100)
                    Loop While Flashing
                End If
                Thread.Dispose()
            End If
        End If
        disposed = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Cleanup(True)
        GC.SuppressFinalize(Me)
    End Sub
End Class
