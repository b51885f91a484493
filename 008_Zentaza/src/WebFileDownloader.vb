' Wraps a WebClient so callers can download a file either asynchronously with progress or
' synchronously. It turns WebClient results into its own events: progress in steps of at least
' five points, completion, and failure with the file name. The file name is the URL text after the
' last "/", and the asynchronous path carries it as user state so Download_Complete can report it.
Imports System.ComponentModel
Imports System.Net
Imports System.IO.File

Public Class WebFileDownloader
    Implements IDisposable

    Public Event AmountDownloadedChanged(ByVal iNewProgress As Long)
    Public Event FileDownloadSizeObtained(ByVal iFileSize As Long)

    Public Event FileDownloadComplete()
    Public Event FileDownloadFailed(ByVal ex As Exception, ByVal File_Name As String)

    Public WithEvents WC As New WebClient
    ''' <summary>
    ''' The last progress percentage that was reported. It is reset at the start of each download so
    ''' throttling starts from 0.
    ''' </summary>
    Dim Last_Progress As Int32 = 0

    ''' <summary>
    ''' Returns immediately. Only setup errors, such as a malformed URI, are reported from here; the
    ''' outcome arrives in Download_Complete.
    ''' </summary>
    Public Sub DownloadFileWithProgress(URL As String, Location As String)
        Try
            Last_Progress = 0
            Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
            WC.Headers.Set("Accept-Language", "en-US")
            WC.Headers.Set("Accept", "text/html, application/xhtml+xml, */*")
            WC.Headers.Set("User-Agent", "Mozilla/5.0 (compatible; MSIE 9.0; Windows NT 6.1; Trident/5.0)")
            Dim SourceURI As New Uri(URL)
            ' A URL ending in /files/setup.exe passes "setup.exe" as the user state.
            WC.DownloadFileAsync(SourceURI, Location, URL.Substring(URL.LastIndexOf("/") + 1))
        Catch ex As Exception
            RaiseEvent FileDownloadFailed(ex, URL.Substring(URL.LastIndexOf("/") + 1))
        End Try
    End Sub


    ''' <summary>
    ''' Blocks until the transfer ends and raises FileDownloadComplete or FileDownloadFailed on the
    ''' calling thread.
    ''' </summary>
    Public Sub DownloadFile(ByVal URL As String, ByVal Location As String)
        Try
            Last_Progress = 0
            Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
            WC.Headers.Set("Accept-Language", "en-US")
            WC.Headers.Set("Accept", "text/html, application/xhtml+xml, */*")
            WC.Headers.Set("User-Agent", "Mozilla/5.0 (compatible; MSIE 9.0; Windows NT 6.1; Trident/5.0)")
            WC.DownloadFile(URL, Location)
            RaiseEvent FileDownloadComplete()
        Catch wex As WebException
            RaiseEvent FileDownloadFailed(wex, URL.Substring(URL.LastIndexOf("/") + 1))
        Catch ex As Exception
            RaiseEvent FileDownloadFailed(ex, URL.Substring(URL.LastIndexOf("/") + 1))
        End Try
    End Sub

    ''' <summary>
    ''' Checks for an error before cancellation, and reports a cancellation as a failure carrying an
    ''' OperationCanceledException.
    ''' </summary>
    Public Sub Download_Complete(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs) Handles WC.DownloadFileCompleted
        If e.Error IsNot Nothing Then
            RaiseEvent FileDownloadFailed(e.Error, CStr(e.UserState))
        ElseIf e.Cancelled Then
            RaiseEvent FileDownloadFailed(New OperationCanceledException(), CStr(e.UserState))
        Else
            RaiseEvent FileDownloadComplete()
        End If
    End Sub

    Public Sub Download_Complete2(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs) Handles WC.DownloadDataCompleted
        RaiseEvent FileDownloadComplete()
    End Sub
    Public Sub Progress_Change(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles WC.DownloadProgressChanged
        ' Starting from 0, 3% raises nothing, 5% raises an event and stores 5, 9% raises nothing,
        ' and 12% raises an event and stores 12.
        If e.ProgressPercentage >= Last_Progress + 5 Then
            RaiseEvent AmountDownloadedChanged(e.ProgressPercentage)
            Last_Progress = e.ProgressPercentage
        End If
    End Sub

    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' Disposes the WebClient only on the first call with disposing True, and marks the object
        ' disposed either way.
        If Not Me.disposedValue Then
            If disposing Then
                WC.Dispose()
            End If
        End If
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)

    End Sub
End Class
