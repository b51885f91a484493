Partial Public Class Non_SQL

    ''' <summary>
    ''' The setting that points the suite's server addresses at this machine: when the environment variable
    ''' ZENTAZA_SERVER holds a base address (such as http://127.0.0.1:8080), Url is sent there with its host name
    ''' as the first part of the path (so servers that differ by host stay apart); otherwise Url is returned as written.
    ''' </summary>
    Public Shared Function Server_URL(ByVal Url As String) As String
        Dim Base As String = Environment.GetEnvironmentVariable("ZENTAZA_SERVER")
        If String.IsNullOrEmpty(Base) Then Return Url
        Dim U As New Uri(Url)
        Return Base.TrimEnd("/"c) & "/" & U.Host & U.PathAndQuery
    End Function

End Class
