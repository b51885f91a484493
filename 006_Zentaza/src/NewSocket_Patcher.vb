' Sends one text request over TCP to the host named by Common.NewSocket.Server_Host and reports
' the decoded reply through shared events. StartClient checks the request kind, then connects and
' sends asynchronously, waiting on two shared ManualResetEvents. It then reads the reply
' synchronously in Receive. The reply is Base64 text, which is decrypted with AES under a key and
' IV from Rfc2898DeriveBytes and split on "{|}" into an Xmit_Stats_Data_Struc that OnSuccess_S
' carries, while failures go out through OnError. The events, reset-events and last response are
' Shared, so every instance and every overlapping call uses the same state.
Imports System
Imports System.Threading
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Public Class NewSocket_Patcher
    Implements IDisposable

    ''' <summary>
    ''' Shared event, so handlers receive errors from every instance and must subscribe at class
    ''' level.
    ''' </summary>
    Public Shared Event OnError(Msg As String)
    Public Shared Event OnSuccess_S(Stats As Xmit_Stats_Data_Struc)


#Region "Variables"
    ''' <summary>
    ''' Paired with the first resolved address to build the remote endpoint.
    ''' </summary>
    Private Const port As Int32 = 51490 'hard coded because it will never run on offline machine nor should change interval for adjustment to pause current connection and try, if one fails.
    Private disposedValue As Boolean
    ' ManualResetEvent instances signal completion.
    Private Shared connectDone As New ManualResetEvent(False)
    ''' <summary>
    ''' connectDone is set by ConnectCallback and sendDone by SendCallback, and StartClient blocks
    ''' on each in turn.
    ''' </summary>
    Private Shared sendDone As New ManualResetEvent(False)

    ' The response from the remote device.
    Private Shared response As String = String.Empty
#End Region

#Region "Socket_Client"

    ''' <summary>
    ''' Runs entirely on the caller's thread, which can block for two 5-second waits, two 200 ms
    ''' sleeps and the receive timeout.
    ''' </summary>
    Public Sub Socket_Client(Out_Msg As String)
        StartClient(Out_Msg)
    End Sub

    Private Shared Sub StartClient(Out_Msg As String)
        ' "{|}KEY" is tested before "{|}STATS", so a message containing both is typed "L", and one
        ' containing neither raises OnError without any connection.
        Dim msgtype As String = "L"
        If Out_Msg.Contains("{|}KEY") Then
            msgtype = "L"
        ElseIf Out_Msg.Contains("{|}STATS") Then
            msgtype = "S"
        Else
            RaiseEvent OnError("Invalid Incoming Message for Socket Call")
            Return
        End If
        Try
            ' Only the first address from the lookup is used.
            Dim addresses As IPAddress() = Dns.GetHostEntry(Common.NewSocket.Server_Host()).AddressList
            'Connect to the remote endpoint
            Dim remoteEP As New IPEndPoint(addresses(0), port) 'dns lookup here
            ' Create a TCP/IP socket.  
            Dim client As New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
            connectDone.Reset() 'the events are shared: an earlier call left them set
            client.BeginConnect(remoteEP, New AsyncCallback(AddressOf ConnectCallback), client)
            ' The wait result is ignored, and the outcome is decided by client.Connected below, so
            ' a connect still pending after 5 seconds counts as no connection.
            connectDone.WaitOne(5000)
            Thread.Sleep(200) 'give a little rest to the connection

            If client.Connected Then
                sendDone.Reset()
                Send(client, Out_Msg)
                ' Receive starts after sendDone is set or after 5 seconds, whichever comes first.
                sendDone.WaitOne(5000)
                Thread.Sleep(200)
                Receive(client, msgtype)
                ' Shutdown and Close run only on the connected branch, after Receive has returned.
                client.Shutdown(SocketShutdown.Both)
                client.Close()
            Else
                RaiseEvent OnError("No Connection to Zentaza Server")
            End If

        Catch ex As Exception
            ' Covers DNS lookup, socket creation, connect start and shutdown failures, reported by
            ' message text.
            RaiseEvent OnError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on a thread-pool thread, and if EndConnect throws, connectDone stays unset and
    ''' StartClient waits out its full 5 seconds.
    ''' </summary>
    Private Shared Sub ConnectCallback(ar As IAsyncResult)
        Try
            Dim client As Socket = CType(ar.AsyncState, Socket)
            client.EndConnect(ar)
            connectDone.Set()
        Catch ex As Exception
            RaiseEvent OnError(ex.Message)
        End Try
    End Sub

    Private Shared Sub Receive(ByRef client As Socket, Msg_Type As String)
        Dim state As New StateObject()
        Dim processedok As Boolean = False
        Try
            Dim bytesRead As Integer = 0, Got As Integer
            state.workSocket = client
            ' With this timeout, a blocking Receive that gets no data throws a SocketException,
            ' which the Catch below reports.
            client.ReceiveTimeout = 5000 'a server that does not answer ends the call with an error
            ' The reply may come in several segments: read on until it decrypts or the server closes.
            Do
                ' Each read is placed at offset bytesRead, so segments accumulate in one buffer,
                ' for example 20 bytes then 24 bytes give 44 bytes tested as one string.
                Got = client.Receive(state.buffer, bytesRead, StateObject.BufferSize - bytesRead, SocketFlags.None)
                bytesRead += Got
            Loop While Got > 0 AndAlso Decrypt_Response(Encoding.ASCII.GetString(state.buffer, 0, bytesRead).TrimEnd(Chr(0))) Is Nothing
            ' The buffer starts zeroed, so the first zero byte marks the end of received data, and
            ' in the 44-byte case index 44 is zero and bytesRead stays 44.
            For indx As Integer = 0 To StateObject.BufferSize - 1
                If state.buffer(indx) = 0 Then
                    bytesRead = indx
                    Exit For
                End If
            Next
            response = Encoding.ASCII.GetString(state.buffer, 0, bytesRead)

            ' A reply that is not Base64 or does not decrypt becomes "", which takes the "Invalid
            ' Response" branch.
            Dim decrypted As String = Decrypt_Response(response)
            response = If(decrypted, "")

            If response.Trim.Length > 0 Then
                Dim stats As Xmit_Stats_Data_Struc = Return_Socket_Response(response)
                processedok = True
                RaiseEvent OnSuccess_S(stats)
            Else
                RaiseEvent OnError("Invalid Response")
            End If

        Catch ex As Exception
            response = ""
            ' processedok keeps an exception thrown by an OnSuccess_S handler from also being
            ' reported as OnError.
            If Not processedok Then RaiseEvent OnError(ex.Message)
        End Try
        ' Dispose only drops the socket reference, because the socket is closed in StartClient.
        state.Dispose()
    End Sub

    ''' <summary>
    ''' ASCII encoding turns any non-ASCII character into '?' before sending.
    ''' </summary>
    Private Shared Sub Send(ByRef client As Socket, data As String)
        Dim byteData As Byte() = Encoding.ASCII.GetBytes(data)
        ' Begin sending the data to the remote device.  
        Try
            client.BeginSend(byteData, 0, byteData.Length, SocketFlags.None, New AsyncCallback(AddressOf SendCallback), client)
        Catch ex As Exception
            RaiseEvent OnError(ex.Message)
        End Try

    End Sub

    Private Shared Sub SendCallback(ar As IAsyncResult)
        Try
            Dim client As Socket = CType(ar.AsyncState, Socket)
            Dim bytesSent As Integer = client.EndSend(ar)
            ' If EndSend throws, sendDone stays unset and StartClient waits its full 5 seconds
            ' before reading.
            sendDone.Set()
        Catch ex As Exception
            RaiseEvent OnError(ex.Message)
        End Try
    End Sub
#End Region

#Region "Data_Structure"
    ''' <summary>
    ''' Data structure returned from socket reading stats and or processing response
    ''' </summary>
    Public Structure Xmit_Stats_Data_Struc
        ''' <summary>
        ''' Filled by Return_Socket_Response from parts 0 to 8 of the split reply.
        ''' </summary>
        Dim Task As String
        Dim Parameters As String
        Dim Processed_Ok As Boolean
        Dim Status_Active As Boolean
        Dim Version As String
        Dim Return_Msg As String
        Dim Pharm_Name As String
        Dim Pharm_Phone As String
        Dim DEA As String
    End Structure

    Public Class StateObject
        Implements IDisposable
        ' Client socket.  
        Public workSocket As Socket = Nothing
        ' Size of receive buffer.  
        Public Const BufferSize As Integer = 65535
        ' Receive buffer.  
        Public buffer As Byte() = New Byte(BufferSize - 1) {}
        ' To detect redundant calls
        Private disposedValue As Boolean

        ' IDisposable
        Protected Overridable Sub Dispose(disposing As Boolean)
            If Not Me.disposedValue Then
                If disposing Then
                    ' Clears the reference only and never closes the socket.
                    workSocket = Nothing
                End If
                Me.disposedValue = True
            End If
        End Sub


        ' This code added by Visual Basic to correctly implement the disposable pattern.
        Public Sub Dispose() Implements IDisposable.Dispose
            ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub
    End Class
#End Region

#Region "AES Decrypt"
    ''' <summary>
    ''' If the byte overload fails it hands back the cipher bytes, so the result is then their UTF-8
    ''' text, not input.
    ''' </summary>
    Public Shared Function AES_Decrypt(input As String) As String
        ' The length and regex checks screen out strings FromBase64String would reject, so for
        ' example "abc" comes back unchanged.
        If input.Length Mod 4 <> 0 Then Return input
        If Not System.Text.RegularExpressions.Regex.IsMatch(input, "^([A-Za-z0-9+/]{4})*([A-Za-z0-9+/]{3}=|[A-Za-z0-9+/]{2}==)?$") Then Return input
        Try
            Dim decrypt = AES_Decrypt(System.Convert.FromBase64String(input))
            Dim ascistring = System.Text.Encoding.UTF8.GetString(decrypt)
            Return ascistring
        Catch
            Return input
        End Try
    End Function

    ''' <summary>
    ''' Unlike AES_Decrypt(String), it returns Nothing on any failure, which the Receive loop reads
    ''' as "keep reading".
    ''' </summary>
    Private Shared Function Decrypt_Response(input As String) As String
        If input.Length Mod 4 <> 0 Then Return Nothing
        If Not System.Text.RegularExpressions.Regex.IsMatch(input, "^([A-Za-z0-9+/]{4})*([A-Za-z0-9+/]{3}=|[A-Za-z0-9+/]{2}==)?$") Then Return Nothing
        Try
            Dim cipherData As Byte() = System.Convert.FromBase64String(input)
            Dim decrypt As Byte() = AES_Decrypt(cipherData)
            ' The byte overload returns the same array instance on failure, so a reference
            ' comparison detects a failed decryption.
            If decrypt Is Nothing OrElse decrypt Is cipherData Then Return Nothing
            Return System.Text.Encoding.UTF8.GetString(decrypt)
        Catch
            Return Nothing
        End Try
    End Function

    Public Shared Function AES_Decrypt(input As Byte()) As Byte()
        Dim pdb = New Security.Cryptography.Rfc2898DeriveBytes("<AES_PASSWORD>", Encoding.ASCII.GetBytes("<AES_SALT_PLACEHOLDER>"))
        ' Successive GetBytes calls continue one derived stream, so the key takes the first 32
        ' bytes and the IV the next 16, and swapping the calls changes both.
        Return AES_Decrypt(input, pdb.GetBytes(&H20), pdb.GetBytes(&H10))

    End Function

    Public Shared Function AES_Decrypt(cipherData As Byte(), Key As Byte(), IV As Byte()) As Byte()
        Try
            Dim decryptBytes As Byte() = Nothing
            Using ms = New IO.MemoryStream()
                Using aesProvider As Security.Cryptography.AesCryptoServiceProvider = CType(Security.Cryptography.Aes.Create(), Security.Cryptography.AesCryptoServiceProvider)
                    aesProvider.Key = Key
                    aesProvider.IV = IV
                    ' Aes defaults apply (CBC mode, PKCS7 padding), so a wrong key or truncated
                    ' data usually throws when the final block is processed.
                    Using cs = New Security.Cryptography.CryptoStream(ms, aesProvider.CreateDecryptor(), System.Security.Cryptography.CryptoStreamMode.Write)
                        cs.Write(cipherData, 0, cipherData.Length)
                        ' Closing the stream flushes the final block and strips padding, so this
                        ' must happen before ms.ToArray.
                        cs.Close()
                    End Using
                    decryptBytes = ms.ToArray()
                End Using
            End Using
            Return decryptBytes
        Catch
        End Try
        ' Reached only when decryption threw, and callers compare against this same array to
        ' detect failure.
        Return cipherData
    End Function
#End Region


#Region "Parse"
    Public Shared Function Return_Socket_Response(return_msg As String) As Xmit_Stats_Data_Struc
        Dim _Sep As String = "{|}"
        ' Split returns a single element when the separator is absent, so such a reply keeps all
        ' defaults.
        Dim msg_values() As String = Split(return_msg, _Sep)
        Dim response As Xmit_Stats_Data_Struc
        'message format=    task [param1] value
        '                   {|}KEY {|} Key ID   {|}{|}Params

        response.Processed_Ok = False
        response.Version = ""
        response.Task = ""
        response.Parameters = ""
        ' Status_Active defaults to True even when parsing fails, while Processed_Ok defaults to
        ' False.
        response.Status_Active = True
        response.Version = ""
        response.Pharm_Name = ""
        response.Pharm_Phone = ""
        response.Return_Msg = ""
        response.DEA = ""

        ' Exactly 10 parts are required, for example
        ' "KEY{|}p{|}True{|}True{|}1.0{|}ok{|}n{|}ph{|}d{|}" splits into 10 parts with an empty
        ' last part that is ignored.
        If msg_values.Length = 10 Then
            response.Task = msg_values(0)
            response.Parameters = msg_values(1)
            ' The comparison ignores case, so "true" and "TRUE" both give True, and any other text
            ' gives False.
            response.Processed_Ok = (msg_values(2).ToUpper = "TRUE")
            response.Status_Active = (msg_values(3).ToUpper = "TRUE")
            response.Version = msg_values(4)
            response.Return_Msg = msg_values(5)
            response.Pharm_Name = msg_values(6)
            response.Pharm_Phone = msg_values(7)
            response.DEA = msg_values(8)
        End If
        Return response
    End Function
#End Region

#Region "IDisposable"
    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' response is Shared, so disposing one instance clears the last reply for all of
                ' them.
                response = ""
            End If
            Me.disposedValue = True
        End If
    End Sub


    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
