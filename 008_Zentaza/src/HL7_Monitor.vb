''' <summary>
''' Declares a public class that has no fields, methods or behavior.
''' </summary>
Public Class HL7_Monitor

End Class
