Partial Class PrintAll_Dialog

    ''' <summary>
    ''' Writes the print job for Print_Liste into DataDir &amp; DispManual, where the printing program
    ''' picks it up: a "T MANUAL" header (start date, days, fill date, out of cycle), then one "P"
    ''' line per patient with its report flags and, for a med selection, an "M" line of pill numbers.
    ''' </summary>
    Public Sub File_Creation(ByVal Start As Date, ByVal Nb_Days As String, ByVal Fill_Date As Date, ByVal Out_Cycle As Boolean)
        Reset_Auto_Logoff_Timer()
        If Print_Liste.Count = 0 Then
            MsgBox("Nothing selected to print.")
            Exit Sub
        End If
        If Common.Print_In_Progress() Then Exit Sub
        Dim Lines As New List(Of String)
        Lines.Add("T MANUAL|" & Format(Start, "yyyy-MM-dd") & "|" & Nb_Days & "|" & Format(Fill_Date, "yyyy-MM-dd") & "|" & Out_Cycle.ToString & "|" & pUserProfile.Logon_User_Id)
        For Each Item In Print_Liste
            Dim Flags = {Item.Label, Item.MAR, Item.POS, Item.POC, Item.MDC, Item.MVR, Item.RxList, Item.Profile, Item.PRN_Sheet, Item.MFR, Item.CDR, Item.MOR, Item.QOH, Item.CSMDR, Item.Empty_MAR}
            Lines.Add("P|" & Item.ID & "|" & Item.LASTNAME & "|" & Item.FIRSTNAME & "|" & Item.PID & "|" & Item.Facility & "|" & Get_Patient_Config(CInt(Item.ID)) & "|" &
                      String.Join("|", Flags.Select(Function(F) If(F, "1", "0"))))
            If Item.Pills IsNot Nothing Then Lines.Add("M|" & String.Join(",", Item.Pills.Where(Function(P) P > 0)))
        Next
        Try
            IO.File.WriteAllText(Global.Common.SQL_Cls.DataDir & Non_SQL.DispManual, Cmn_NonSQL.AES_Encrypt(String.Join(ControlChars.CrLf, Lines)))
        Catch ex As Exception
            MsgBox("Unable To write the file DISPMANUAL.TXT - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The configuration the patient's standard meds print with (its med grouping), "" when it
    ''' uses the standard one.
    ''' </summary>
    Public Function Get_Patient_Config(ByVal ID_No As Integer) As String
        For Each Grp In Common.Get_Groupings(ID_No)
            If Grp.SPC_Process = "STD" AndAlso Grp.Config IsNot Nothing AndAlso Grp.Config.Trim.Length > 0 AndAlso Grp.Config <> "-- Standard --" Then Return Grp.Config
        Next
        Return ""
    End Function

End Class
