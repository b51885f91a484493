Public Class Thread_Sleep
    Implements IDisposable
    Private Const ThreadName As String = "Sleep"
    Friend WithEvents Thread_Web As New System.ComponentModel.BackgroundWorker
    Public Event Sleep_Success()
    Private disposedValue As Boolean = False        ' To detect redundant calls
    Dim Sleep_Time1 As Integer = 0
    Public Sub Sleep_it() Handles Thread_Web.DoWork
        ' -1 waits forever; other negative values throw.
        Threading.Thread.Sleep(Sleep_Time1)
        ' Raised on the worker thread, not the UI thread, so handlers must marshal before touching
        ' controls.
        RaiseEvent Sleep_Success()
    End Sub

    Public Sub Sleep_Now(Sleep_Time As Integer)
        Sleep_Time1 = Sleep_Time
        ' Throws if the previous wait is still running; call again only after Sleep_Success.
        Thread_Web.RunWorkerAsync()
    End Sub
    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                Thread_Web.Dispose()
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
End Class
