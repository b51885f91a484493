''' <summary>
''' Declares a class that has no members, fields or methods of its own.
''' </summary>
Public Class Config_Wait

End Class
