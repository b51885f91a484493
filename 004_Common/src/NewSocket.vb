Imports System.Net.Sockets
Imports System.Text

''' <summary>
''' Sends one AES message (built by Non_SQL.Return_Socket_Msg) to the vendor's stats/key server on
''' port 51490 and reads one reply. Non_SQL.Return_Socket_Response parses it: a stats reply raises
''' OnSuccess_S, a key reply OnSuccess_K, anything else OnError. The events are Shared, so callers
''' add and remove their handlers on the type. The host is the server's DNS name unless the
''' ZENTAZA_SERVER setting names another one (runs and tests point it at 127.0.0.1).
''' </summary>
Public Class NewSocket
    Implements IDisposable

    Public Shared Event OnError(Msg As String)
    Public Shared Event OnSuccess_S(Stats As Non_SQL.Xmit_Stats_Data_Struc)
    Public Shared Event OnSuccess_K(Key As Non_SQL.Xmit_Key_Data_Struc)

    Private Const port As Int32 = 51490
    Private Cmn_NonSQL As New Non_SQL
    Private disposedValue As Boolean

    Public Shared Function Server_Host() As String
        Dim Base As String = Environment.GetEnvironmentVariable("ZENTAZA_SERVER")
        If String.IsNullOrEmpty(Base) Then Return "patchserver.example"
        Return New Uri(Base).Host
    End Function

    Public Sub Socket_Client(Out_Msg As String)
        Dim CallId As Integer = SocketLogger.NextCallId
        Dim Answered As Boolean = False
        Dim Buffer(65534) As Byte
        Try
            Using Client As New TcpClient()
                If Not Client.ConnectAsync(Server_Host(), port).Wait(5000) Then
                    RaiseEvent OnError("No Connection to Zentaza Server")
                    Return
                End If
                SocketLogger.Log("Send", Out_Msg, CallId)
                Dim Stream As NetworkStream = Client.GetStream
                Dim Data As Byte() = Encoding.ASCII.GetBytes(Out_Msg)
                Stream.Write(Data, 0, Data.Length)
                Stream.ReadTimeout = 5000
                ' The reply may come in several segments: read on until it parses or the server closes.
                Dim Got As Integer = 0, Count As Integer, Reply As String, Result As Object
                Do
                    Count = Stream.Read(Buffer, Got, Buffer.Length - Got) : Got += Count
                    Reply = Encoding.ASCII.GetString(Buffer, 0, Got).TrimEnd(Chr(0))
                    Result = Cmn_NonSQL.Return_Socket_Response(Reply)
                Loop While Count > 0 AndAlso TypeOf Result Is String
                SocketLogger.Log("Receive", Reply, CallId)
                Answered = True
                If TypeOf Result Is Non_SQL.Xmit_Stats_Data_Struc Then
                    RaiseEvent OnSuccess_S(CType(Result, Non_SQL.Xmit_Stats_Data_Struc))
                ElseIf TypeOf Result Is Non_SQL.Xmit_Key_Data_Struc Then
                    RaiseEvent OnSuccess_K(CType(Result, Non_SQL.Xmit_Key_Data_Struc))
                Else
                    RaiseEvent OnError("Invalid Response")
                End If
            End Using
        Catch ex As Exception
            ' A handler that fails after a reply was handed on does not get a second call.
            If Not Answered Then RaiseEvent OnError(ex.GetBaseException.Message)
        End Try
    End Sub

    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then Cmn_NonSQL = Nothing
            Me.disposedValue = True
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

End Class
