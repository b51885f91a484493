' STAND-IN for the third-party Pabo.Calendar MonthCalendar control (not served by NuGet).
' Compiled into Common; only the members the programs use, over the WinForms MonthCalendar.
Namespace Global.Pabo.Calendar

    Public Class MonthCalendar
        Inherits System.Windows.Forms.MonthCalendar
    End Class

End Namespace
