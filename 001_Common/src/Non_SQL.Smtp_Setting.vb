Partial Public Class Non_SQL

    ''' <summary>
    ''' The setting that points the mail jobs at this machine: when the environment variable ZENTAZA_SMTP holds
    ''' host:port (such as 127.0.0.1:2525), the SMTP client uses that host and port; otherwise the ones written.
    ''' </summary>
    Public Shared Function Smtp_Host(ByVal Host As String) As String
        Dim Setting As String = Environment.GetEnvironmentVariable("ZENTAZA_SMTP")
        Return If(String.IsNullOrEmpty(Setting), Host, Setting.Split(":"c)(0))
    End Function

    Public Shared Function Smtp_Port(ByVal Port As Integer) As Integer
        Dim Setting As String = Environment.GetEnvironmentVariable("ZENTAZA_SMTP")
        Return If(String.IsNullOrEmpty(Setting) OrElse Not Setting.Contains(":"), Port, CInt(Setting.Split(":"c)(1)))
    End Function

End Class
