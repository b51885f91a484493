' STAND-IN for the third-party Pabo.Calendar MonthCalendar control (not served by NuGet).
' Compiled into Common; only the members the programs use. A plain self-drawn month view: a header
' with the month and "<" ">" to change it, the weekday initials, then six weeks of days. Each day
' cell raises DayRender (the handler may draw the cell itself and set OwnerDraw); a click on a day
' between MinDate and MaxDate raises DayClick with that date.
Imports System.Drawing
Imports System.Windows.Forms

Namespace Global.Pabo.Calendar

    Public Enum mcDayFormat
        [Short]
        [Long]
        Initials
    End Enum

    Public Delegate Sub DayClickEventHandler(ByVal sender As Object, ByVal e As DayClickEventArgs)
    Public Delegate Sub DayRenderEventHandler(ByVal sender As Object, ByVal e As DayRenderEventArgs)

    Public Class DayClickEventArgs
        Inherits EventArgs
        Public ReadOnly [Date] As DateTime
        Public Sub New(ByVal Day As DateTime)
            [Date] = Day
        End Sub
    End Class

    ' Graphics is moved to the cell, so the cell is the rectangle 0, 0, Width, Height.
    Public Class DayRenderEventArgs
        Inherits EventArgs
        Public ReadOnly [Date] As DateTime
        Public ReadOnly Graphics As Graphics
        Public ReadOnly Width, Height As Integer
        Public OwnerDraw As Boolean
        Public Sub New(ByVal G As Graphics, ByVal Day As DateTime, ByVal W As Integer, ByVal H As Integer)
            Graphics = G : [Date] = Day : Width = W : Height = H
        End Sub
    End Class

    Public Class ActiveMonth
        Public Property Month As Integer = Today.Month
        Public Property Year As Integer = Today.Year
    End Class

    ' The look settings of one part of the calendar (header, footer, month, weekdays, week numbers).
    Public Class Calendar_Part
        ''' <summary>
        ''' Of these settings only Font, TextColor, DateFont and Format are read, and each only for
        ''' some parts; background images, padding, context menus and the today flag are kept
        ''' without effect, whereas the Pabo control applies them.
        ''' </summary>
        Public Property Font As Font
        Public Property TextColor As Color = Color.Black
        Public Property MonthContextMenu As Boolean = True
        Public Property ShowToday As Boolean = True
        Public Property BackgroundImage As Image
        Public Property DateFont As Font
        Public Property TextFont As Font
        Public Property Padding As New Calendar_Padding
        Public Property Format As mcDayFormat
    End Class

    Public Class Calendar_Padding
        Public Property Horizontal As Integer
        Public Property Vertical As Integer
    End Class

    Public Class MonthCalendar
        Inherits Control

        Public Event DayClick As DayClickEventHandler
        Public Event DayRender As DayRenderEventHandler

        Public ReadOnly Property ActiveMonth As New ActiveMonth
        Public ReadOnly Property Header As New Calendar_Part
        Public ReadOnly Property Footer As New Calendar_Part
        Public ReadOnly Property Month As New Calendar_Part
        Public ReadOnly Property Weekdays As New Calendar_Part
        Public ReadOnly Property Weeknumbers As New Calendar_Part
        Public Property Culture As Globalization.CultureInfo = Globalization.CultureInfo.CurrentCulture
        ''' <summary>
        ''' ImageList, ShowFocus, ShowFooter and ShowToday are stored but never read, so no day
        ''' images, focus frame, footer or today mark is drawn, whereas the Pabo control draws these
        ''' when they are set.
        ''' </summary>
        Public Property ImageList As ImageList
        Public Property MinDate As Date = Date.MinValue
        Public Property MaxDate As Date = Date.MaxValue
        Public Property SelectTrailingDates As Boolean
        Public Property ShowFocus As Boolean
        Public Property ShowFooter As Boolean
        Public Property ShowToday As Boolean
        Public Property ShowTrailingDates As Boolean = True

        Public Sub New()
            DoubleBuffered = True
            BackColor = Color.White
        End Sub

        ' Eight rows: the header, the weekday names, then six weeks starting on Sunday.
        Private Function First_Day() As Date
            Dim First As New Date(ActiveMonth.Year, ActiveMonth.Month, 1)
            Return First.AddDays(-CInt(First.DayOfWeek))
        End Function

        Private Function Cell(ByVal Col As Integer, ByVal Row As Integer) As Rectangle
            Return New Rectangle(Col * Width \ 7, Row * Height \ 8, (Col + 1) * Width \ 7 - Col * Width \ 7, (Row + 1) * Height \ 8 - Row * Height \ 8)
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim Title As String = New Date(ActiveMonth.Year, ActiveMonth.Month, 1).ToString("MMMM yyyy", Culture)
            Dim Head As New Rectangle(0, 0, Width, Height \ 8)
            e.Graphics.FillRectangle(Brushes.SteelBlue, Head)
            TextRenderer.DrawText(e.Graphics, "<   " & Title & "   >", If(Header.Font, Font), Head, Header.TextColor)
            For Col As Integer = 0 To 6
                Dim Name As String = Culture.DateTimeFormat.AbbreviatedDayNames(Col)
                If Weekdays.Format = mcDayFormat.Initials Then Name = Name.Substring(0, 1)
                TextRenderer.DrawText(e.Graphics, Name, If(Weekdays.Font, Font), Cell(Col, 1), ForeColor)
            Next
            For Ix As Integer = 0 To 41
                Dim Day As Date = First_Day().AddDays(Ix)
                If Not ShowTrailingDates AndAlso Day.Month <> ActiveMonth.Month Then Continue For
                Dim R As Rectangle = Cell(Ix Mod 7, Ix \ 7 + 2)
                Dim State As Drawing2D.GraphicsState = e.Graphics.Save()
                e.Graphics.TranslateTransform(R.X, R.Y)
                e.Graphics.SetClip(New Rectangle(0, 0, R.Width, R.Height))
                Dim Args As New DayRenderEventArgs(e.Graphics, Day, R.Width, R.Height)
                RaiseEvent DayRender(Me, Args)
                e.Graphics.Restore(State)
                If Not Args.OwnerDraw Then TextRenderer.DrawText(e.Graphics, Day.Day.ToString, If(Month.DateFont, Font), R, If(Day.Month = ActiveMonth.Month, ForeColor, Color.Gray))
            Next
            MyBase.OnPaint(e)
        End Sub

        Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            If e.Y < Height \ 8 Then
                Dim Shown As New Date(ActiveMonth.Year, ActiveMonth.Month, 1)
                If e.X < Width \ 4 Then Shown = Shown.AddMonths(-1)
                If e.X > Width * 3 \ 4 Then Shown = Shown.AddMonths(1)
                If Shown.AddMonths(1) > MinDate AndAlso Shown <= MaxDate Then ActiveMonth.Month = Shown.Month : ActiveMonth.Year = Shown.Year
            ElseIf e.Y >= Height * 2 \ 8 Then
                Dim Day As Date = First_Day().AddDays(Math.Min(e.X * 7 \ Width, 6) + 7 * Math.Min(e.Y * 8 \ Height - 2, 5))
                Dim Trailing As Boolean = Day.Month <> ActiveMonth.Month
                If Day >= MinDate AndAlso Day <= MaxDate AndAlso (Not Trailing OrElse (ShowTrailingDates And SelectTrailingDates)) Then RaiseEvent DayClick(Me, New DayClickEventArgs(Day))
            End If
            Invalidate()
        End Sub
    End Class

End Namespace
