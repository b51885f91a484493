Imports System.Data.SQLite

' MVR_QR_Generate splices CHARINDEX into its SQL below version 10 ("It must exist in the database being
' queried"). SQLite has no such function, so it is given to every connection here: the position of the
' first argument in the second, from 1, or 0 when it is not there.
<SQLiteFunction(Name:="CHARINDEX", Arguments:=2, FuncType:=FunctionType.Scalar)>
Public Class SQLite_CharIndex
    Inherits SQLiteFunction

    Public Overrides Function Invoke(ByVal args() As Object) As Object
        Return InStr(Convert.ToString(args(1)), Convert.ToString(args(0)), CompareMethod.Binary)
    End Function
End Class
