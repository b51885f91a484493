''' <summary>
''' One patient of a print selection: which reports to print and, for a med selection, which pill
''' numbers (Pills, 0 = not chosen). A structure, so each Add to Print_Liste keeps its own copy.
''' </summary>
Public Structure Prt_List
    Public ID As String
    Public LASTNAME As String
    Public FIRSTNAME As String
    Public PID As String
    Public Facility As String
    Public Label As Boolean
    Public MAR As Boolean
    Public POS As Boolean
    Public POC As Boolean
    Public MDC As Boolean
    Public MVR As Boolean
    Public RxList As Boolean
    Public Profile As Boolean
    Public PRN_Sheet As Boolean
    Public MFR As Boolean
    Public CDR As Boolean
    Public MOR As Boolean
    Public QOH As Boolean
    Public CSMDR As Boolean
    Public Empty_MAR As Boolean
    Public Pills() As Integer
End Structure
