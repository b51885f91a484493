''' <summary>
''' Declares a class that has no members or behavior of its own.
''' </summary>
Public Class Config_Wait

End Class
