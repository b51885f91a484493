Namespace My
    ' An exception that no handler caught is shown in the Unhandled form, which reports it.
    Partial Friend Class MyApplication
        Private Sub MyApplication_UnhandledException(sender As Object, e As ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            Unhandled.Ex = e
            Unhandled.ShowDialog()
        End Sub
    End Class
End Namespace
