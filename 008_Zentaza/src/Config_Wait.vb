''' <summary>
''' Declares a class that adds no members or behavior of its own.
''' </summary>
Public Class Config_Wait
End Class
