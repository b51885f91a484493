' STAND-IN for the AWS Translate service (AWSSDK.Translate is not served here and the
' translation server is outside these files). Compiled into Common as Common.AWS_Translate.
' It does no translation: the text comes back unchanged, so callers keep their own wording.
Public Class AWS_Translate
    Public Function Translate(ByVal Language_Abbrev As String, ByVal Text As String) As String
        Return Text
    End Function
End Class
