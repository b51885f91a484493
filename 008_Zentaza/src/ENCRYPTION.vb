''' <summary>
''' Declares a class with no members, so it holds no state or behaviour.
''' </summary>
Public Class ENCRYPTION


End Class
