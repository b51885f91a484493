' Builds a statistics message from the STATS2 table and this site's configuration, or returns an
' empty string when nothing is due. Reading the first row triggers loading the common config and a
' header of site fields joined by $$ and ended by &&&. Each row then adds its six columns,
' comma-separated and ended by ***, and a trailer of %%%%% plus the state follows.
Option Explicit On

Module Stats_Module
    Public Function Build_Stats_Message() As String
        Dim cn As New Common.SQL_Cls.SQL_Connectors(1)
        Dim Message_Part1 As String = ""
        Dim Message_Part3 As String = ""
        Dim Last_Tstmp As Date = Now
        Dim Total As Integer = 0
        Dim Diff_Time As Integer = 0
        Dim First_Row As Integer = 0

        If Common.OpenConnection2(cn.Conn, Common.Stats_DataBase, False, True) Then
            cn.Cmd.CommandText = "SELECT LAST_TSTMP,PRINT_TYPE,AUTO,MANUALL,REPRINT, MOIS FROM STATS2"
            cn.Rdr = cn.Cmd.ExecuteReader()
            Last_Tstmp = Now
            While cn.Rdr.Read
                ' The header is built only when a row exists, so an empty table leaves
                ' Message_Part1 blank.
                If First_Row = 0 Then

                    Common.Exec_Load_Common_Config(Config.Common, -1)
                    Message_Part1 = Config.Common.Pharm_ID + "$$" + Config.Common.Pharm_Info(0).Pharm_Name + "$$"
                    Message_Part1 += Config.Common.Pharm_Info(0).Pharm_Adr1 + "$$" + Config.Common.Pharm_Info(0).Pharm_Adr2 + "$$"
                    Message_Part1 += Config.Common.Pharm_Info(0).Pharm_City + "$$" + Config.Common.Pharm_Info(0).Pharm_State + "$$"
                    Message_Part1 += Config.Common.Pharm_Info(0).Pharm_Zip + "$$" + Config.Common.Pharm_Info(0).Pharm_Phone + "$$"
                    Message_Part1 += Environment.MachineName.ToString + "$$"
                    Message_Part1 += My.Application.Info.Version.ToString + "$$"
                    Message_Part1 += Config.Common.Interface_Name + "$$"
                    Message_Part1 += Config.Common.Pharm_Info(0).Pharm_DEA.ToString() + "$$"
                    Message_Part1 += Config.Common.Pharm_Info(0).Pharm_NPI.ToString() + "&&&"
                End If
                ' Last_Tstmp starts at Now and keeps the earliest LAST_TSTMP seen.
                If Cmn_NonSQL.Return_Date(cn.Rdr(0)) < Last_Tstmp Then
                    Last_Tstmp = Cmn_NonSQL.Return_Date(cn.Rdr(0))
                End If
                Message_Part1 += cn.Rdr(0).ToString + "," + cn.Rdr(1).ToString + "," + cn.Rdr(2).ToString + "," + cn.Rdr(3).ToString() + "," + cn.Rdr(4).ToString() + "," + cn.Rdr(5).ToString + "***"
                ' Total sums the AUTO, MANUALL and REPRINT columns over all rows.
                Total += cn.Rdr(2) + cn.Rdr(3) + cn.Rdr(4)
                First_Row += 1
            End While
            cn.Rdr.Close()
            Message_Part3 = "%%%%%" + Config.Common.Pharm_Info(0).Pharm_State + "$$"

            cn.Conn.Close()
        End If
        ' DateDiff counts hour boundaries crossed, so 10:59 to 11:01 gives 1.
        Diff_Time = DateDiff(DateInterval.Hour, Last_Tstmp, Now)
        ' Nothing is returned when there were no counts, which includes a failed connection or an
        ' empty table. It is also empty when the earliest row is under 12 hours old, for example 5
        ' hours gives Diff_Time 5 and an empty result, or when Comm_Method is N or blank.
        If Total = 0 Or Diff_Time < 12 Or Config.Common.Comm_Method = "N" Or Config.Common.Comm_Method.Trim.Length = 0 Then
            Message_Part1 = ""
            Message_Part3 = ""
        End If

        cn.Dispose()

        Return Message_Part1 + Message_Part3
    End Function

End Module
