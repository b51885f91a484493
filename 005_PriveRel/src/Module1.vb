Imports System.Net.Http

''' <summary>
''' Objects shared by the Patch_Patcher form and its lookup thread: the Common objects, the loaded
''' configuration, the patch found for the patcher, the downloader and the two ways to reach the server.
''' </summary>
Module Module1

    Public Structure Patch_Struc
        Public Component As String
        Public Extension As String
        Public Patch_Version As Integer
        Public Downloaded As Boolean
        Public Download_Size As Long
    End Structure

    Public Common As New Common.SQL_Cls(My.Application.CommandLineArgs)
    Public Cmn_NonSQL As New Common.Non_SQL
    Public Config As Common.Non_SQL.Full_Config_Struc
    Public Patch1 As Patch_Struc
    Public _Downloader As New WebFileDownloader()
    Public Stats_Client As New Common.NewSocket
    Public ReadOnly httpClient As New HttpClient() With {.Timeout = TimeSpan.FromSeconds(10)}

End Module
