Namespace Global.Common
Public Class NewSocket : Implements IDisposable
Public Shared Event OnError(Msg As String)
Public Shared Event OnSuccess_S(Stats As Common.Non_SQL.Xmit_Stats_Data_Struc)
Public Sub Socket_Client(m As String)
End Sub
Public Sub Dispose() Implements IDisposable.Dispose
End Sub
End Class
End Namespace
