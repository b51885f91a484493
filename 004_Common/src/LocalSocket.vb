Imports System.Net.Sockets
Imports System.Text

''' <summary>
''' Tells one workstation of the LAN (an address from CFGUPDT.IP_LIST) that the configuration
''' changed, so it reloads it. Nothing is read back; a workstation that does not answer within
''' 5 seconds is skipped by the caller.
''' </summary>
Public Class LocalSocket

    Private Const port As Int32 = 51490

    Public Sub Local_Socket_Client(ByVal IP As String)
        Using Client As New TcpClient()
            If Not Client.ConnectAsync(IP, port).Wait(5000) Then Throw New TimeoutException("No answer from " & IP)
            Dim Data As Byte() = Encoding.ASCII.GetBytes(New Non_SQL().AES_Encrypt("CONFIG{|}REFRESH"))
            Client.GetStream.Write(Data, 0, Data.Length)
        End Using
    End Sub

End Class
