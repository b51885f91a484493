' TEMPORARY (008 helper): removed as soon as Common ships NewSocket and LocalSocket.
Namespace Global.Common
    Public Class NewSocket
        Implements IDisposable
        Public Shared Event OnError(msg As String)
        Public Shared Event OnSuccess_S(d As Non_SQL.Xmit_Stats_Data_Struc)
        Public Shared Event OnSuccess_K(d As Non_SQL.Xmit_Key_Data_Struc)
        Public Sub Socket_Client(m As String)
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
    Public Class LocalSocket
        Public Sub Local_Socket_Client(IP As String)
        End Sub
    End Class
End Namespace
