Namespace My
    Partial Friend Class MyApplication
        ' An unhandled error is reported to the Zentaza server through Thread_Unhandled; the program
        ' stays open so the report can be sent. Shared by Visual Fill Board and Pick_to_Light.
        Private Sub MyApplication_UnhandledException(sender As Object, e As ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            Dim Ex As Exception = e.Exception
            Dim Thr As New Thread_Unhandled
            Thr.Send_Unhandled(My.Application.Info.AssemblyName, Ex.Message, "", If(Ex.InnerException Is Nothing, "", Ex.InnerException.Message), If(Ex.GetBaseException Is Ex, "", Ex.GetBaseException.Message), If(Ex.TargetSite Is Nothing, "", Ex.TargetSite.Name), Ex.StackTrace)
            e.ExitApplication = False
        End Sub
    End Class
End Namespace
