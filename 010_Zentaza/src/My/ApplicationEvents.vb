Namespace My
    Partial Friend Class MyApplication
        ' An unhandled error opens the Unhandled form, which writes UNHANDLED.TXT and reports it
        ' through Thread_Unhandled; its OK closes the suite.
        Private Sub MyApplication_UnhandledException(sender As Object, e As ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            Unhandled.Ex = e.Exception
            Unhandled.ShowDialog()
        End Sub
    End Class
End Namespace
