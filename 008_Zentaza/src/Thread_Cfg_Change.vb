Imports System.ComponentModel
Imports Common_Module
''' <summary>
''' Sends one local-socket client call on a background worker, so the caller's thread is not held
''' while the terminal is signalled.
''' </summary>
Public Class Thread_Cfg_Change
	Implements IDisposable
	Friend WithEvents Thread_Socket As New BackgroundWorker
	Public LS As New Common.LocalSocket
	Private disposedValue As Boolean = False
	Public IP As String

	Public Sub Run_Thread_Socket() Handles Thread_Socket.DoWork
		Try
			LS = New Common.LocalSocket
			LS.Local_Socket_Client(IP)
		Catch ex As Exception
			' A failure in the client call disposes the worker, and the exception is not rethrown.
			Me.Dispose()
		End Try

	End Sub

	Public Sub Xmit_Refresh(ByVal IP_Adr As String)
		System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12

		' IP must be set before RunWorkerAsync because DoWork reads it on the worker thread.
		IP = IP_Adr
		Thread_Socket.RunWorkerAsync()
	End Sub


	' IDisposable
	Protected Overridable Sub Dispose(ByVal disposing As Boolean)
		If Not Me.disposedValue Then
			Thread_Socket.Dispose()
		End If
		Me.disposedValue = True
	End Sub

#Region " IDisposable Support "
	' This code added by Visual Basic to correctly implement the disposable pattern.
	Public Sub Dispose() Implements IDisposable.Dispose
		' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
#End Region
End Class
