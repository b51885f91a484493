' Shares one HttpClient with a ten-second timeout and one WebFileDownloader whose events module
' code can handle.
Imports System.Net.Http

Module Module1

    Public ReadOnly httpClient As New HttpClient() With {
            .Timeout = TimeSpan.FromSeconds(10)
            }
    Public WithEvents _Downloader As New WebFileDownloader()

End Module
