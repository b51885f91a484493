Imports System.Data.SQLite

Partial Public Class SQL_Cls

    Public Enum Source_SQL As Int32
        SQLite = 0
    End Enum

    ' Loads the full configuration: the standard configurations (CONFIG rows, one per CFG_MGR entry),
    ' the common configuration, the report layouts (REPORTING rows) and the HL7 configuration.
    Public Sub Exec_Load_Config(ByRef Full_Cfg As Full_Config_Struc, Optional ByVal Load_Std As Boolean = True, Optional ByVal Load_Common As Boolean = True, Optional ByVal Load_Rpt As Boolean = False, Optional ByVal Load_HL7 As Boolean = False, Optional ByVal PortNo As Integer = -1)
        If Full_Cfg.Std Is Nothing Then Full_Cfg.Std = New List(Of Detailed_Config_Struc)
        If Full_Cfg.Rpt Is Nothing Then Full_Cfg.Rpt = New List(Of Reporting_Config_Struc)
        If Load_Common Then Exec_Load_Common_Config(Full_Cfg.Common, PortNo)
    End Sub

End Class
