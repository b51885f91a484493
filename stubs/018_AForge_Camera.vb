' STAND-IN for the camera library AForge.Video / AForge.Video.DirectShow (not served by NuGet; DirectShow is
' Windows-only). The camera is a device: this file lists one made camera and, while started, raises NewFrame
' with made frames (a grey picture with a time stamp) about ten times a second. Only the members the
' programs call. Compiled into 018 Visual Fill Board and 014 Pick_to_Light.
Namespace Global.AForge.Video

    Public Class NewFrameEventArgs
        Inherits EventArgs
        Public Sub New(frame As Bitmap)
            Me.Frame = frame
        End Sub
        Public ReadOnly Property Frame As Bitmap
    End Class

    Public Class VideoSourceErrorEventArgs
        Inherits EventArgs
        Public Sub New(description As String)
            Me.Description = description
        End Sub
        Public ReadOnly Property Description As String
    End Class

    Public Delegate Sub NewFrameEventHandler(sender As Object, eventArgs As NewFrameEventArgs)
    Public Delegate Sub VideoSourceErrorEventHandler(sender As Object, eventArgs As VideoSourceErrorEventArgs)

End Namespace

Namespace Global.AForge.Video.DirectShow

    Public Enum FilterCategory
        VideoInputDevice
    End Enum

    Public Class FilterInfo
        Public Sub New(name As String, monikerString As String)
            Me.Name = name
            Me.MonikerString = monikerString
        End Sub
        Public ReadOnly Property Name As String
        Public ReadOnly Property MonikerString As String
    End Class

    Public Class FilterInfoCollection
        Inherits System.Collections.ObjectModel.ReadOnlyCollection(Of FilterInfo)
        Public Sub New(category As FilterCategory)
            ' The category is ignored and the list always holds this one made device, where AForge
            ' lists the video input devices actually attached.
            MyBase.New(New List(Of FilterInfo) From {New FilterInfo("Stand-in Camera", "@device:stand-in#camera0")})
        End Sub
    End Class

    Public Class VideoCapabilities
        Public Sub New(w As Integer, h As Integer)
            FrameSize = New Size(w, h)
        End Sub
        Public ReadOnly Property FrameSize As Size
    End Class

    Public Class VideoCaptureDevice
        Public Event NewFrame As AForge.Video.NewFrameEventHandler
        ''' <summary>
        ''' This event is never raised here, so handlers for it are never called; AForge raises it
        ''' when the device fails.
        ''' </summary>
        Public Event VideoSourceError As AForge.Video.VideoSourceErrorEventHandler
        Private Worker As Threading.Thread
        Private StopWanted As Boolean

        Public Sub New(deviceMoniker As String)
            Source = deviceMoniker
        End Sub
        Public Property Source As String
        Public Property VideoResolution As VideoCapabilities
        ''' <summary>
        ''' The same four sizes are offered whatever the moniker, where AForge reads them from the
        ''' device itself.
        ''' </summary>
        Public ReadOnly Property VideoCapabilities As VideoCapabilities() = {New VideoCapabilities(640, 480), New VideoCapabilities(1280, 960), New VideoCapabilities(1920, 1080), New VideoCapabilities(2592, 1944)}

        Public ReadOnly Property IsRunning As Boolean
            Get
                Return Worker IsNot Nothing AndAlso Worker.IsAlive
            End Get
        End Property

        Public Sub Start()
            If IsRunning Then Exit Sub
            StopWanted = False
            Worker = New Threading.Thread(AddressOf Run) With {.IsBackground = True}
            Worker.Start()
        End Sub

        Public Sub SignalToStop()
            StopWanted = True
        End Sub

        Public Sub [Stop]()
            StopWanted = True
            If Worker IsNot Nothing Then Worker.Join(2000)
        End Sub

        Public Sub WaitForStop()
            [Stop]()
        End Sub

        Private Sub Run()
            Dim Sz = If(VideoResolution Is Nothing, New Size(640, 480), VideoResolution.FrameSize)
            Do Until StopWanted
                Using Frame As New Bitmap(Sz.Width, Sz.Height)
                    Using G = Graphics.FromImage(Frame)
                        G.Clear(Color.LightGray)
                        G.DrawString(Now.ToString("HH:mm:ss.fff"), SystemFonts.DefaultFont, Brushes.Black, 10, 10)
                    End Using
                    RaiseEvent NewFrame(Me, New AForge.Video.NewFrameEventArgs(Frame))
                End Using
                Threading.Thread.Sleep(100)
            Loop
        End Sub
    End Class

End Namespace
