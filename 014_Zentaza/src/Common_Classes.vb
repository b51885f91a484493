' Shows a legend of pick-to-light quantities and colours read from configuration, and runs a
' background worker that lights rack positions one after another until it is cancelled.
' Rack_Flash_In_Order runs on the worker thread and sets Rack_Flashing while it loops. Cleanup
' cancels the worker and waits for that flag to clear before it disposes the worker.
Imports System.Threading
Imports Common.Non_SQL
Public Class Splashbox

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only the first letter of the trimmed, upper-cased name counts, so "Black" and "Brown" both
    ''' give Blue, and " green" gives Green. A name that matches no letter returns the default Color
    ''' value. ColorName must not be Nothing.
    ''' </summary>
    Public Function Return_Color(ByVal ColorName As String) As System.Drawing.Color

        Dim The_Color As New System.Drawing.Color
        If ColorName.Trim.ToUpper.StartsWith("R") Then
            The_Color = System.Drawing.Color.Red
        ElseIf ColorName.Trim.ToUpper.StartsWith("G") Then
            The_Color = System.Drawing.Color.Green
        ElseIf ColorName.Trim.ToUpper.StartsWith("B") Then
            The_Color = System.Drawing.Color.Blue
        ElseIf ColorName.Trim.ToUpper.StartsWith("Y") Then
            The_Color = System.Drawing.Color.Yellow
        ElseIf ColorName.Trim.ToUpper.StartsWith("M") Then
            The_Color = System.Drawing.Color.Magenta
        ElseIf ColorName.Trim.ToUpper.StartsWith("W") Then
            The_Color = System.Drawing.Color.White
        ElseIf ColorName.Trim.ToUpper.StartsWith("C") Then
            The_Color = System.Drawing.Color.Cyan
        ElseIf ColorName.Trim.ToUpper.StartsWith("K") Then
            The_Color = System.Drawing.Color.Khaki
        ElseIf ColorName.Trim.ToUpper.StartsWith("P") Then
            The_Color = System.Drawing.Color.Pink
        End If
        Return The_Color
    End Function

   
        ''' <summary>
        ''' Reads entries 0 to 5 of Pick_to_Light_Colors, so the list needs at least six entries.
        ''' Entry 5 sets only a colour, on Clr_7.
        ''' </summary>
        Private Sub Splashbox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = Common.Get_App_Icon(False)
        Qty1.Text = Config.Common.Pick_to_Light_Colors(0).Qty.ToString
        Clr_1.BackColor = Me.Return_Color(Config.Common.Pick_to_Light_Colors(0).Color)
        Qty2.Text = Config.Common.Pick_to_Light_Colors(1).Qty.ToString
        Clr_2.BackColor = Me.Return_Color(Config.Common.Pick_to_Light_Colors(1).Color)
        Qty3.Text = Config.Common.Pick_to_Light_Colors(2).Qty.ToString
        Clr_3.BackColor = Me.Return_Color(Config.Common.Pick_to_Light_Colors(2).Color)
        Qty4.Text = Config.Common.Pick_to_Light_Colors(3).Qty.ToString
        Clr_4.BackColor = Me.Return_Color(Config.Common.Pick_to_Light_Colors(3).Color)
        Qty5.Text = Config.Common.Pick_to_Light_Colors(4).Qty.ToString
        Clr_5.BackColor = Me.Return_Color(Config.Common.Pick_to_Light_Colors(4).Color)
        Clr_7.BackColor = Me.Return_Color(Config.Common.Pick_to_Light_Colors(5).Color)
    End Sub

End Class

Public Class Rack_Flash
    Implements IDisposable
    Public WithEvents PTL_Rack As New PTL_Class(0)
    Friend WithEvents Thread As New System.ComponentModel.BackgroundWorker
    Private disposed As Boolean = False
    Public Event PTL_Stopped_Flashing()
    Dim The_Device As Integer
    Dim Rack_Flashing As Boolean = False
    ''' <summary>
    ''' The device number is stored in a field because DoWork takes it from there. RunWorkerAsync
    ''' throws if the worker is already busy.
    ''' </summary>
    Public Sub Flash_Them(ByVal Device_No As Integer)
        The_Device = Device_No
        Thread.WorkerSupportsCancellation = True
        Thread.RunWorkerAsync()
    End Sub
    Public Sub Run_Thread() Handles Thread.DoWork
        Thread.WorkerSupportsCancellation = True
        Rack_Flash_In_Order(The_Device)
    End Sub
    ''' <summary>
    ''' Holds the status returned by the most recent write.
    ''' </summary>
    Public FT_Status As Integer
    Public Lights_To_Flash As New List(Of Byte) From {}
    ''' <summary>
    ''' Writes each byte in Lights_To_Flash to the device, one per second, and wraps back to the
    ''' start. With three bytes the order is 0,1,2,0,1,... Lights_To_Flash must not be empty, or
    ''' Item(0) throws.
    ''' </summary>
    Public Sub Rack_Flash_In_Order(ByVal Device_No As Integer)
        Dim Str_Position As Integer = 0
        If PTL_Rack.Initialize_Device(Device_No) Then

            Rack_Flashing = True
            Do
                FT_Status = PTL_Rack.Write_Byte_to_Device(Lights_To_Flash.Item(Str_Position), 1, False)
                System.Threading.Thread.Sleep(1000)
                Str_Position = Str_Position + 1
                ' Cancellation is checked only after each one-second sleep, so stopping can take
                ' up to about a second.
                If Str_Position >= Lights_To_Flash.Count Then
                    Str_Position = 0
                End If
            Loop Until Thread.CancellationPending
        End If
        ' Runs even when initialisation fails. The event is then raised on the worker thread, not
        ' the UI thread.
        PTL_Rack.Close_Device()
        RaiseEvent PTL_Stopped_Flashing()
        Rack_Flashing = False
    End Sub
    Protected Sub Cleanup(ByVal disposing As Boolean)
        If Not disposed Then
            If disposing Then
                ' Rack_Flashing is set only after the device initialises, but it is cleared when
                ' the worker finishes, so this wait still ends.
                If Thread.IsBusy Then
                    Thread.CancelAsync()
                    Do
                        System.Threading.Thread.Sleep(100)
                    Loop Until Rack_Flashing = False
                End If
                Thread.Dispose()
            End If
        End If
        disposed = True
    End Sub
    ' Public sub to call cleanup from code on instance such as Dispose().
    Public Sub Dispose() Implements IDisposable.Dispose
        Cleanup(True)
        ' Take yourself off the Finalization queue to prevent finalization code 
        ' for this object from executing a second time.
        GC.SuppressFinalize(Me)
    End Sub
End Class
