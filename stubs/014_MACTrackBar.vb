' STAND-IN for the third-party slider control XComponent.SliderBar.MACTrackBar (not served by NuGet).
' A WinForms TrackBar with the members the programs set and the ValueChanged(sender, value) event they
' handle; the drawing properties are kept but not drawn. Compiled into 014 Pick_to_Light.
Namespace Global.XComponent.SliderBar

    Public Enum MACBorderStyle
        None
        Dashed
        Dotted
        Inset
        Outset
        Solid
        Flat
        Sunken3D
        Raised3D
    End Enum

    Public Class MACTrackBar
        Inherits System.Windows.Forms.TrackBar

        Public Shadows Event ValueChanged(sender As Object, value As Decimal)

        Public Property BorderColor As Color
        Public Shadows Property BorderStyle As MACBorderStyle
        Public Property IndentHeight As Integer
        Public Property IndentWidth As Integer
        Public Property TickColor As Color
        Public Property TickHeight As Integer
        Public Property TrackerColor As Color
        Public Property TrackerSize As Size
        Public Property TrackLineColor As Color
        Public Property TrackLineHeight As Integer

        ' Raised from the base control's event: Mono's TrackBar raises it without calling OnValueChanged.
        Private Sub Base_ValueChanged(sender As Object, e As EventArgs) Handles MyBase.ValueChanged
            RaiseEvent ValueChanged(Me, Value)
        End Sub
    End Class

End Namespace
