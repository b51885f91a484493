Namespace Global.Common
    Public Class NewSocket
        Public Sub Socket_Client(s As String)
        End Sub
        Public Shared Event OnError(Msg As String)
        Public Shared Event OnSuccess_S(X As Common.Non_SQL.Xmit_Stats_Data_Struc)
    End Class
End Namespace
Namespace Global.Pabo.Calendar
    Public Delegate Sub DayClickEventHandler(sender As Object, e As EventArgs)
End Namespace
