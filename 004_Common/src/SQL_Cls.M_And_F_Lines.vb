' Turns stored label history into an encrypted MVR export file, parses pipe-separated F (patient)
' and M (medication) record lines into typed structures, and moves selected CONFIG items into
' other tables. MVR_File_Generate_New queries HIST_SOFTFILE line by line for each requested
' timestamp, passes each F line to Read_F_Line, and pairs every following M line with the most
' recent F line. Read_M_Line and Read_F_Line both read fields one after another from a working
' copy of the line through Get_Info, so the order of their calls is the record layout. Read_M_Line
' also fills blank fields from the Read_NDC lookup. The two Transfer functions each open their own
' connectors, and each returns False only when an exception is caught.
Imports System.IO

Partial Public Class SQL_Cls
    Implements IDisposable

#Region "Declarations"

    'DO NOT MODIFY THESE STATIC VARIABLES
#End Region

    ''' <summary>
    ''' Builds the MVR export from the history lines of every timestamp in Liste. Each output row
    ''' has the form "V|F" + last F payload + "|" + whole M line; for example, lines "F12|SMITH"
    ''' then "M5|DRUG" give "V|F12|SMITH|M5|DRUG". Nothing is written when no M line was collected,
    ''' so an existing file is left alone in that case.
    ''' </summary>
    Public Sub MVR_File_Generate_New(ByVal Liste As List(Of String), ByVal Cfg As Non_SQL.Config_Struc, ByVal Db_To_Use As String, ByVal file As String, ByVal Label_type As String)
        ' One connector set is reused for every timestamp query and is disposed at the end,
        ' whether or not the connection opened.
        Dim SQLs As New SQL_Connectors(1)
        Dim Liste_MVR As New List(Of String)
        Dim Liste_Hist_Soft_File As New List(Of String)
        Dim Line_Read As String         ' Line as Read
        Dim Sw As StreamWriter
        Dim File_To_Use As String
        Dim Last_F_Line As String
        Dim Buffer As String

        ' A Nothing file argument falls back to the default path built from DataDir and
        ' Non_SQL.DispMVR.
        If file Is Nothing Then
            File_To_Use = DataDir & Non_SQL.DispMVR
        Else
            File_To_Use = file
        End If
        ' Last_F_Line is set only here and not per timestamp. An M line that comes before any F
        ' line gets an empty F part, and an F line is carried over into the next timestamp until a
        ' new F line replaces it.
        Last_F_Line = ""
        If Me.OpenConnection2(SQLs.Conn, Db_To_Use, True, True) Then
            For Idx As Integer = 0 To Liste.Count - 1
                Try
                    ' Parameters are cleared on each pass because the same command object is
                    ' reused, and the LABEL_TYPE parameter is added only on some passes.
                    SQLs.Cmd.Parameters.Clear()
                    SQLs.Cmd.CommandText = "SELECT LINE FROM HIST_SOFTFILE T1, HISTORY T2 "
                    SQLs.Cmd.CommandText &= " WHERE T1.CALL_TSTAMP = @CALL_TSTAMP"
                    SQLs.Cmd.Parameters.AddWithValue("@CALL_TSTAMP", Liste(Idx).ToString)
                    SQLs.Cmd.CommandText &= " AND T1.CALL_TSTAMP = T2.CALL_TSTMP"
                    ' Passing "ALL" removes the label-type filter, so history from every label
                    ' type for the timestamp is returned.
                    If Label_type <> "ALL" Then
                        SQLs.Cmd.CommandText &= " AND T2.LABEL_TYPE = @LABEL_TYPE"
                        SQLs.Cmd.Parameters.AddWithValue("@LABEL_TYPE", Label_type)
                    End If
                    ' Ordering by SEQ keeps lines in stored order, which the F/M pairing below
                    ' depends on: each M line takes the F line that came before it.
                    SQLs.Cmd.CommandText &= " ORDER BY T1.CALL_TSTAMP, T1.SEQ"
                    ' The buffer is emptied so that lines from the previous timestamp are not
                    ' processed again.
                    Liste_Hist_Soft_File.Clear()
                    SQLs.Rdr = SQLs.Cmd.ExecuteReader
                    While SQLs.Rdr.Read
                        Liste_Hist_Soft_File.Add(CStr(SQLs.Rdr(0)))
                    End While
                    If SQLs.Rdr IsNot Nothing Then SQLs.Rdr.Close()

                    For Idx2 As Integer = 0 To Liste_Hist_Soft_File.Count - 1
                        Line_Read = Liste_Hist_Soft_File(Idx2)
                        If Line_Read.Trim.Length > 0 Then
                            ' Only the first character decides the record type, in either case.
                            ' Lines starting with anything other than F or M are skipped.
                            If Line_Read.Substring(0, 1).ToUpper = "F" Then
                                Buffer = Line_Read.Substring(1, Line_Read.Length - 1)
                                ' The F line is parsed with the config's fill settings, but only
                                ' the raw text after the leading F is kept for pairing.
                                Read_F_Line(Buffer, Cfg.Std.Monthly_Fill, Cfg.Std.NbDays_Default)
                                Last_F_Line = Buffer
                            ElseIf Line_Read.Substring(0, 1).ToUpper = "M" Then
                                ' Line_Read is appended unchanged, including its leading M.
                                Liste_MVR.Add("V|F" & Last_F_Line.ToString & "|" & Line_Read)
                            End If
                        End If
                    Next
                Catch ex As Exception
                    Dim st As New StackTrace(ex, True)
                    Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, SQLs.Cmd.CommandText, ex.Message, st)
                    ' The first failure logs the SQL text and stops every remaining timestamp.
                    ' Rows already collected are still written below.
                    Exit For
                End Try
            Next
            SQLs.Conn.Close()
        End If
        If Liste_MVR.Count > 0 Then
            Try
                ' Append is False, so each run replaces the whole file.
                Sw = New StreamWriter(File_To_Use, False)
                Dim Buff = "T MVR" & vbNewLine
                Buff &= "DB_TO_USE:" & Db_To_Use & vbNewLine
                For ix = 0 To Liste_MVR.Count - 1
                    Buff &= Liste_MVR(ix) & vbNewLine
                Next
                ' The header lines "T MVR" and "DB_TO_USE:" and all rows are joined into one
                ' string and encrypted as a single block. The file therefore holds only
                ' ciphertext.
                Sw.Write(Cmn_NonSQL.AES_Encrypt(Buff.TrimEnd(Chr(13))))
                Sw.Close()
                Sw.Dispose()
            Catch ex As Exception
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, File_To_Use, ex.Message)
            End Try
            Liste_MVR.Clear()
        End If
        SQLs.Dispose()
    End Sub
    ''' <summary>
    ''' Parses one M line, with its leading type letter already removed, into an M_Line_Struc. Each
    ''' Get_Info call reads the next field from Working_Line, so adding or moving a call shifts
    ''' every later field. Many blank fields are filled from the NDC record that Read_NDC returns
    ''' for the line's NDC number.
    ''' </summary>
    Public Function Read_M_Line(ByVal Line As String, Optional ByVal Force_DB_Desc As Boolean = False) As Non_SQL.M_Line_Struc
        Dim Rx_Record As Non_SQL.M_Line_Struc
        Dim Rx_Recyc As Non_SQL.NDCData_Struc
        Dim Buffer As String = ""
        Dim Working_Line As String
        Dim Buf As String

        Rx_Recyc = New Non_SQL.NDCData_Struc

        Working_Line = Line
        ' Starting from Reset_M_Line gives every field that is never read a known value.
        Rx_Record = Cmn_NonSQL.Reset_M_Line
        Get_Info(Working_Line, Rx_Record.Rx_No, -1)
        Get_Info(Working_Line, Rx_Record.RX_Name, -1)
        Rx_Record.Orig_Rx_NAme = Rx_Record.RX_Name
        Get_Info(Working_Line, Rx_Record.RX_Form, -1)
        Get_Info(Working_Line, Rx_Record.RX_Desc, -1)
        Rx_Record.Orig_Rx_Desc = Rx_Record.RX_Desc
        ' A quantity that is missing or not numeric becomes 0 instead of aborting the parse.
        Try
            If Get_Info(Working_Line, Buffer, -1) = False Then
                Rx_Record.RX_Qty = 0
            Else
                Rx_Record.RX_Qty = CInt(Buffer)
            End If
        Catch ex As Exception
            Rx_Record.RX_Qty = 0
        End Try

        Get_Info(Working_Line, Rx_Record.Rx_Instr, -1)
        Get_Info(Working_Line, Rx_Record.RX_Prescriber, -1)
        Get_Info(Working_Line, Rx_Record.RX_Intake_Code, -1)
        Get_Info(Working_Line, Rx_Record.Rx_NDCNo, -1)
        ' The NDC lookup is done once, right after the NDC field, and its result is reused for
        ' every later fallback.
        Rx_Recyc = Read_NDC(Rx_Record.Rx_NDCNo)
        ' With Force_DB_Desc, a non-blank catalogue description replaces both the line's
        ' description and the original one. This happens even when Valid_Search is False.
        If (Force_DB_Desc = True) And (Rx_Recyc.Desc.Trim.Length > 0) Then
            Rx_Record.RX_Desc = Rx_Recyc.Desc
            Rx_Record.Orig_Rx_Desc = Rx_Recyc.Desc
        End If
        ' The fallbacks below apply only when the lookup reports a valid search. The description
        ' falls back first to the catalogue description and then to the catalogue name.
        If Rx_Recyc.Valid_Search = True Then
            If Rx_Record.RX_Desc.Trim = "" Then
                Rx_Record.RX_Desc = Rx_Recyc.Desc
            End If
            If Rx_Record.RX_Desc.Trim = "" Then
                Rx_Record.RX_Desc = Rx_Recyc.Name
            End If
            If Rx_Record.RX_Name.Trim = "" Then
                Rx_Record.RX_Name = Rx_Recyc.Name
            End If
            If Rx_Record.RX_Form.Trim.Length = 0 Then
                Rx_Record.RX_Form = Rx_Recyc.Form
            End If
            Rx_Record.CSA_Schedule = Rx_Recyc.CSA_Schedule
            Rx_Record.HD_Group = Rx_Recyc.HD_Group
            Rx_Record.NDC_Custom1 = Rx_Recyc.Custom1
            Rx_Record.NDC_Custom2 = Rx_Recyc.Custom2
            Rx_Record.NDC_Custom3 = Rx_Recyc.Custom3
        End If

        ' Refills is -1 when the field is missing or empty, 0 when the text is not numeric, and
        ' capped at 99 above 100. For example, "150" becomes 99, "100" stays 100, and "abc"
        ' becomes 0.
        If (Get_Info(Working_Line, Buffer, -1) = False) Or (Buffer = "") Then
            Rx_Record.Refills = -1
        Else
            Try
                Dim work As Integer
                work = CInt(Buffer)
                If work > 100 Then
                    Rx_Record.Refills = 99
                Else
                    Rx_Record.Refills = work
                End If
            Catch ex As Exception
                Rx_Record.Refills = 0
            End Try
        End If
        Get_Info(Working_Line, Rx_Record.Copies, -1)
        Get_Info(Working_Line, Rx_Record.Drug_Mfg, -1)
        If (Rx_Record.Drug_Mfg.Trim = "") And (Rx_Recyc.Valid_Search = True) Then
            Rx_Record.Drug_Mfg = Rx_Recyc.Mfg
        End If
        ' Keeps only the text after the "d/b/a" marker. For example, "Acme d/b/a Beta" is cut to
        ' "d/b/a Beta", and the replace then leaves "Beta".
        If Rx_Record.Drug_Mfg.Contains("d/b/a") Then
            Rx_Record.Drug_Mfg = Rx_Record.Drug_Mfg.Substring(Rx_Record.Drug_Mfg.IndexOf("d/b/a"), Rx_Record.Drug_Mfg.Length - Rx_Record.Drug_Mfg.IndexOf("d/b/a"))
            Rx_Record.Drug_Mfg = Rx_Record.Drug_Mfg.Replace("d/b/a", "").Trim
        End If

        Get_Info(Working_Line, Rx_Record.Brand_Name, -1)
        If (Rx_Record.Brand_Name.Trim = "") And (Rx_Recyc.Valid_Search = True) Then
            Rx_Record.Brand_Name = Rx_Recyc.Brand
        End If
        Get_Info(Working_Line, Rx_Record.RX_Batch, -1)
        ' Batch and expiry are taken from the lookup only when the NDC it retrieved equals the
        ' line's NDC, which is a stricter test than Valid_Search.
        If (Rx_Record.RX_Batch.Trim.Length = 0) And (Rx_Recyc.Retrieved_NDC = Rx_Record.Rx_NDCNo) Then
            Rx_Record.RX_Batch = Rx_Recyc.Batch
        End If
        Get_Info(Working_Line, Rx_Record.RX_Expiry, -1)
        If (Rx_Record.RX_Expiry.Trim.Length = 0) And (Rx_Recyc.Retrieved_NDC = Rx_Record.Rx_NDCNo) Then
            Rx_Record.RX_Expiry = Rx_Recyc.Expiry
        End If

        Get_Info(Working_Line, Rx_Record.Presc_First_Name, -1)
        Get_Info(Working_Line, Rx_Record.Presc_Last_Name, -1)
        Get_Info(Working_Line, Rx_Record.Presc_MI, -1)
        Get_Info(Working_Line, Rx_Record.Presc_Adr1, -1)
        Get_Info(Working_Line, Rx_Record.Presc_Adr2, -1)
        Get_Info(Working_Line, Rx_Record.Presc_City, -1)
        Get_Info(Working_Line, Rx_Record.Presc_State, -1)
        Get_Info(Working_Line, Rx_Record.Presc_Zip, -1)
        Get_Info(Working_Line, Rx_Record.Presc_Phone, -1)
        Rx_Record.Presc_Phone = Cmn_NonSQL.Format_Phone(Rx_Record.Presc_Phone)

        Get_Info(Working_Line, Rx_Record.Side_Effects, -1)
        If (Rx_Record.Side_Effects.Trim.Length = 0) And (Rx_Recyc.Valid_Search = True) Then
            Rx_Record.Side_Effects = Rx_Recyc.Side_Effects
        End If
        Try
            If Get_Info(Working_Line, Buffer, -1) = False Then
                Rx_Record.Qty_PRN = 0
            Else
                Rx_Record.Qty_PRN = CInt(Buffer)
            End If
        Catch ex As Exception
            Rx_Record.Qty_PRN = 0
        End Try
        ' The start date changes only when the field is present. "NOT SET" and unparsable text
        ' both give the fixed default date, and otherwise Return_Date converts the text.
        If Get_Info(Working_Line, Buffer, -1) = True Then
            If Buffer = "NOT SET" Then
                Rx_Record.Rx_StartDate = New Date(2013, 1, 1)
            Else
                Rx_Record.Rx_StartDate = Cmn_NonSQL.Return_Date(Buffer, New Date(2013, 1, 1))
            End If
        End If

        Get_Info(Working_Line, Rx_Record.Med_Grouping, -1)
        ' A blank grouping takes the catalogue's SPC_Process. A resulting "STD" is then changed to
        ' "SEP" when the intake code starts with "PRN".
        If (Rx_Record.Med_Grouping.Trim.Length = 0) And (Rx_Recyc.SPC_Process.Trim.Length > 0) Then
            Rx_Record.Med_Grouping = Rx_Recyc.SPC_Process
        End If
        If (Rx_Record.Med_Grouping = "STD") And (Rx_Record.RX_Intake_Code.StartsWith("PRN") = True) Then Rx_Record.Med_Grouping = "SEP"

        Get_Info(Working_Line, Rx_Record.Rx_Imprint, -1)
        If (Rx_Record.Rx_Imprint.Trim.Length = 0) And (Rx_Recyc.Valid_Search = True) Then
            Rx_Record.Rx_Imprint = Rx_Recyc.Imprint
        End If


        ' These two fields are read into a throwaway buffer only to move past them.
        Buf = ""
        Get_Info(Working_Line, Buf, -1)                      ' Retrieve repackaged NDC + Blister Pack ID if any
        Get_Info(Working_Line, Buf, -1)                      ' Retrieve AM Time + Blister Pack Date + Filler code if any
        Get_Info(Working_Line, Rx_Record.AM_Receive_Time, -1)
        Get_Info(Working_Line, Rx_Record.PM_Receive_Time, -1)
        Get_Info(Working_Line, Rx_Record.SP_Receive_Time, -1)
        Get_Info(Working_Line, Rx_Record.HS_Receive_Time, -1)
        Get_Info(Working_Line, Rx_Record.Generic_Name, -1)
        ' Unlike the other fallbacks, this one does not check Valid_Search, so a blank generic
        ' name always takes whatever the lookup returned.
        If Rx_Record.Generic_Name.Trim.Length = 0 Then
            Rx_Record.Generic_Name = Rx_Recyc.Generic
        End If
        Get_Info(Working_Line, Rx_Record.Main_Indication, -1)
        If Get_Info(Working_Line, Buffer, -1) = True Then
            If Buffer = "NOT SET" Then
                Rx_Record.Rx_EndDate = New Date(2099, 12, 31)
            Else
                Rx_Record.Rx_EndDate = Cmn_NonSQL.Return_Date(Buffer, New Date(2099, 12, 31))
            End If
        End If
        Get_Info(Working_Line, Rx_Record.Profile_Only, -1)                ' Profile only flag for non active medication
        ' Profile_Only must be exactly one non-blank character. Blank or longer values become "N".
        If (Rx_Record.Profile_Only.Trim.Length = 0 Or Rx_Record.Profile_Only.Trim.Length > 1) Then Rx_Record.Profile_Only = "N"
        ' The field is converted to MI_MEDNO when non-blank. Text that is not numeric gives -1.
        Get_Info(Working_Line, Buffer, -1)                      ' MED ID + SYSTEM + LOC Mapping => only ID available here but we don't care since this internal number is not reused on destination database
        If (Buffer.Trim.Length > 0) Then
            Try
                Rx_Record.MI_MEDNO = CInt(Buffer)
            Catch ex As Exception
                Rx_Record.MI_MEDNO = (-1)
            End Try
        End If

        ' The four HOA time fields are read only when more than one character of the line is left.
        ' Each one present is normalised to HH:mm through Return_Time.
        If (Working_Line.Trim.Length > 1) Then
            If (Get_Info(Working_Line, Rx_Record.AM_HOA, -1) = True) Then
                Rx_Record.AM_HOA = Cmn_NonSQL.Return_Time(Rx_Record.AM_HOA, "HH:mm")
            End If
            If (Get_Info(Working_Line, Rx_Record.PM_HOA, -1) = True) Then
                Rx_Record.PM_HOA = Cmn_NonSQL.Return_Time(Rx_Record.PM_HOA, "HH:mm")
            End If
            If (Get_Info(Working_Line, Rx_Record.SP_HOA, -1) = True) Then
                Rx_Record.SP_HOA = Cmn_NonSQL.Return_Time(Rx_Record.SP_HOA, "HH:mm")
            End If
            If (Get_Info(Working_Line, Rx_Record.HS_HOA, -1) = True) Then
                Rx_Record.HS_HOA = Cmn_NonSQL.Return_Time(Rx_Record.HS_HOA, "HH:mm")
            End If
        End If

        ' A missing original date is stored as text of the fixed default date. Its format follows
        ' the current culture.
        If (Get_Info(Working_Line, Rx_Record.Orig_Rx_Date, -1) = False) Then
            Rx_Record.Orig_Rx_Date = CStr(New Date(2013, 1, 1))
        End If
        Get_Info(Working_Line, Buffer, -1)
        If (Buffer.Trim.Length) > 0 Then
            Try
                Rx_Record.Presc_ID = CInt(Buffer)
            Catch ex As Exception
                Rx_Record.Presc_ID = (-1)
            End Try
        End If
        Get_Info(Working_Line, Rx_Record.Presc_Fax, -1)
        Get_Info(Working_Line, Rx_Record.Presc_email, -1)
        If (Get_Info(Working_Line, Buffer, -1) = True) Then
            Rx_Record.HoldUntil_Date = Cmn_NonSQL.Return_Date(Buffer, New Date(2013, 1, 1))
        End If
        Get_Info(Working_Line, Rx_Record.Cautionary_Statement, -1)
        If (Rx_Record.Cautionary_Statement.Trim.Length = 0) And (Rx_Recyc.Valid_Search = True) Then
            Rx_Record.Cautionary_Statement = Rx_Recyc.Caution_Stmt
        End If
        Get_Info(Working_Line, Rx_Record.Custom_Intake_Time, -1)
        ' The caption "-- Standard --" marks a blank custom intake time, the same caption
        ' Read_F_Line uses for a missing Specific_Config.
        If (Rx_Record.Custom_Intake_Time.Trim.Length = 0) Then Rx_Record.Custom_Intake_Time = "-- Standard --"
        Get_Info(Working_Line, Rx_Record.Lng_Instr, -1)
        Get_Info(Working_Line, Rx_Record.Custom1, -1)
        Get_Info(Working_Line, Rx_Record.Custom2, -1)
        Get_Info(Working_Line, Rx_Record.Custom3, -1)
        If Get_Info(Working_Line, Buffer, -1) = True Then
            Try
                Rx_Record.SIG_No = CInt(Buffer)
            Catch ex As Exception
                Rx_Record.SIG_No = 0
            End Try
        End If
        ' Guid is read from the line exactly as given, with no default.
        Get_Info(Working_Line, Rx_Record.Guid, -1)      'used to link with REF ID on BLS record 
        Get_Info(Working_Line, Rx_Record.Treatment, -1)        'treatment message
        ' A blank treatment flag becomes "Y" for form "ZZT". Any other value whose untrimmed
        ' length is not 1 becomes "N".
        If (Rx_Record.Treatment.Trim.Length = 0) And (Rx_Record.RX_Form = "ZZT") Then
            Rx_Record.Treatment = "Y"
        ElseIf (Rx_Record.Treatment.Length = 0) Or (Rx_Record.Treatment.Length > 1) Then
            Rx_Record.Treatment = "N"
        End If
        Return Rx_Record
    End Function
    ''' <summary>
    ''' Parses one F line, without its leading F, into an F_Line_Struc, reading fields in sequence
    ''' through Get_Info. NbDays is resolved from the line, from the month length when Monthly_Fill
    ''' is set, or from NBDays, and it is kept within Max_Days.
    ''' </summary>
    Public Function Read_F_Line(ByVal Line As String, ByVal Monthly_Fill As Boolean, ByVal NBDays As Integer) As Non_SQL.F_Line_Struc
        Dim First_Day_Exists As Boolean
        Dim Working_Line As String
        Dim Buffer As String

        Dim Record As Non_SQL.F_Line_Struc


        Working_Line = ""
        Buffer = ""
        Working_Line = Line
        Record = Cmn_NonSQL.Reset_F_Line
        Get_Info(Working_Line, Record.FileNo, -1)
        Get_Info(Working_Line, Record.LastName, -1)
        Get_Info(Working_Line, Record.FirstName, -1)
        Get_Info(Working_Line, Record.BirthName, -1)
        Get_Info(Working_Line, Record.BirthDate, -1)
        ' The birth date is stored back as yyyy-MM-dd text. Unparsable input takes the default
        ' passed to Return_Date.
        Record.BirthDate = Format(Cmn_NonSQL.Return_Date(Record.BirthDate, New Date(1900, 1, 1)), "yyyy-MM-dd")
        Get_Info(Working_Line, Record.Adr1, -1)
        Get_Info(Working_Line, Record.Adr2, -1)
        Get_Info(Working_Line, Record.City, -1)
        Get_Info(Working_Line, Record.State, -1)
        Get_Info(Working_Line, Record.Zip, -1)
        Get_Info(Working_Line, Record.Phone, -1)
        Record.Phone = Cmn_NonSQL.Format_Phone(Record.Phone)
        Get_Info(Working_Line, Buffer, -1)
        Record.FirstDay_Text = Buffer
        ' The raw text is kept in FirstDay_Text. FirstDay falls back to today when the text does
        ' not convert.
        Record.FirstDay = Cmn_NonSQL.Return_Date(Buffer, Today.Date)
        Try
            ' First_Day_Exists is reused here and later as a general "field present" flag. Here it
            ' tells whether a day count was supplied.
            First_Day_Exists = Get_Info(Working_Line, Buffer, -1)
            If First_Day_Exists = True Then
                Record.NbDays = CInt(Buffer)
            Else
                ' With no count given, Monthly_Fill uses the length of FirstDay's month (for
                ' example, 30 for a 30-day month). Otherwise it uses the NBDays argument.
                If Monthly_Fill = True Then
                    Record.NbDays = Date.DaysInMonth(Record.FirstDay.Year, Record.FirstDay.Month)
                Else
                    Record.NbDays = NBDays
                End If
            End If
        Catch ex As Exception
            If Monthly_Fill = True Then
                Record.NbDays = Date.DaysInMonth(Record.FirstDay.Year, Record.FirstDay.Month)
            Else
                Record.NbDays = NBDays
            End If
        End Try
        ' Counts above Max_Days are cut to Max_Days. Zero or negative counts get the fallback, so
        ' "0" with Monthly_Fill set becomes the month's length.
        If Record.NbDays > Max_Days Then
            Record.NbDays = Max_Days
        ElseIf Record.NbDays <= 0 Then
            If Monthly_Fill = True Then
                Record.NbDays = Date.DaysInMonth(Record.FirstDay.Year, Record.FirstDay.Month)
            Else
                Record.NbDays = NBDays
            End If
        End If
        Get_Info(Working_Line, Record.Language, -1)
        ' "??" is stored when no language is given.
        If Record.Language.Trim.Length = 0 Then
            Record.Language = "??"
        End If
        Get_Info(Working_Line, Record.Location, -1)
        Get_Info(Working_Line, Record.Facility, -1)
        Get_Info(Working_Line, Record.Allergies, -1)
        Get_Info(Working_Line, Record.Diagnosis, -1)
        Get_Info(Working_Line, Record.Other, -1)
        Get_Info(Working_Line, Record.Gender, -1)
        Get_Info(Working_Line, Record.Patient_Doctor, -1)
        Get_Info(Working_Line, Record.Custom_Intake_Times, -1)
        Get_Info(Working_Line, Record.Custom_Print_Set, -1)
        Get_Info(Working_Line, Record.AM_Receive_Time, -1)
        Get_Info(Working_Line, Record.PM_Receive_Time, -1)
        Get_Info(Working_Line, Record.SP_Receive_Time, -1)
        Get_Info(Working_Line, Record.HS_Receive_Time, -1)
        ' Blank receive-time captions get the default names Morning, Noon, Evening and Bedtime.
        If (Record.AM_Receive_Time.Trim.Length = 0) Then Record.AM_Receive_Time = "Morning"
        If (Record.PM_Receive_Time.Trim.Length = 0) Then Record.PM_Receive_Time = "Noon"
        If (Record.SP_Receive_Time.Trim.Length = 0) Then Record.SP_Receive_Time = "Evening"
        If (Record.HS_Receive_Time.Trim.Length = 0) Then Record.HS_Receive_Time = "Bedtime"
        ' The fill date defaults to the day before FirstDay when the field is missing. It keeps
        ' its reset value when the field is present but blank, and it becomes today if conversion
        ' throws.
        First_Day_Exists = Get_Info(Working_Line, Buffer, -1)
        Record.Fill_Date_Text = Buffer
        Try
            If First_Day_Exists = True Then
                If Buffer.Trim.Length > 0 Then
                    Record.Fill_Date = Cmn_NonSQL.Return_Date(Buffer, Record.FirstDay.AddDays(-1))
                End If
            Else
                Record.Fill_Date = Record.FirstDay.AddDays(-1)
            End If
        Catch ex As Exception
            Record.Fill_Date = Today
        End Try
        ' The default applies only when the field is absent. A present but blank value is kept as
        ' blank.
        First_Day_Exists = Get_Info(Working_Line, Record.Specific_Config, -1)
        If First_Day_Exists = False Then
            Record.Specific_Config = "-- Standard --"
        End If
        ' Skip_First_Intakes must be set before the end-of-cycle flag below, which depends on it.
        Get_Info(Working_Line, Buffer, -1)
        If (Buffer.Trim.Length > 0) Then
            Try
                Record.Skip_First_Intakes = CInt(Buffer)
            Catch ex As Exception
                Record.Skip_First_Intakes = 0
            End Try
        End If
        ' Both numeric IDs below become -1 when their text is not numeric and keep their reset
        ' value when blank.
        Get_Info(Working_Line, Buffer, -1)
        If (Buffer.Trim.Length > 0) Then
            Try
                Record.MI_IDNO = CInt(Buffer)
            Catch ex As Exception
                Record.MI_IDNO = -1
            End Try
        End If

        Get_Info(Working_Line, Buffer, -1)
        If (Buffer.Trim.Length > 0) Then
            Try
                Record.Patient_Dr_ID = CInt(Buffer)
            Catch ex As Exception
                Record.Patient_Dr_ID = (-1)
            End Try
        End If


        Get_Info(Working_Line, Record.Comments, -1)
        Get_Info(Working_Line, Buffer, -1)
        ' The end-of-cycle skip flag is True only for "TRUE" in any case, and only when at least
        ' one first intake is skipped.
        If (Buffer.Trim.Length > 0) Then
            Try
                Record.Add_Skip_Dose_End_Of_Cylce = ((Buffer.Trim.ToUpper = "TRUE") And (Record.Skip_First_Intakes > 0))
            Catch ex As Exception
                Record.Add_Skip_Dose_End_Of_Cylce = False
            End Try
        End If
        Get_Info(Working_Line, Record.Guid, -1)
        Get_Info(Working_Line, Record.Daycare_Pkg, -1)
        Get_Info(Working_Line, Buffer, -1)
        ' A blank value is read as False. Other text goes through CBool.
        If Buffer = "" Then Buffer = "False"
        Record.Deep_Blister = CBool(Buffer)

        ' Split_Pack_No is the last field read, so any text after it on the line is ignored.
        Get_Info(Working_Line, Record.Split_Pack_No, -1)
        Return Record
    End Function
    ''' <summary>
    ''' Moves the intake-time items listed in Buff from CONFIG into INT_TIMES on the given port, or
    ''' on MySQL_Auth.Port when PortNo is -1. The copy and the delete run in one transaction, and
    ''' the rows are deleted only when the insert copied at least one.
    ''' </summary>
    Public Function Transfer_Intake_Times_In_Config(Optional ByVal PortNo As Integer = (-1)) As Boolean
        Dim SQLs_Config As New SQL_Connectors(1)
        Dim Return_Status As Boolean = True
        Dim Buff As String

        If (PortNo = (-1)) Then PortNo = MySQL_Auth.Port
        ' The same item list feeds both the INSERT…SELECT and the DELETE, so both statements
        ' always cover the same set of items.
        Buff = "('INT COLOR SET','INTAKE NAME','INT DEFAULT','AM SHORT','AM LONG','AM CUSTOM','AM CUSTOM SHORT','AM START'," &
               "'PM SHORT','PM LONG','PM CUSTOM','PM CUSTOM SHORT','NOON START'," &
               "'SP SHORT','SP LONG','SP CUSTOM','SP CUSTOM SHORT','EV START'," &
               "'HS SHORT','HS LONG','HS CUSTOM','HS CUSTOM SHORT','BED START')"
        If OpenConnection_Port(SQLs_Config.Conn, Config_DataBase, PortNo) Then
            Try
                SQLs_Config.Trx = SQLs_Config.Conn.BeginTransaction
                SQLs_Config.Cmd.Transaction = SQLs_Config.Trx
                SQLs_Config.Cmd.CommandText = " INSERT INTO INT_TIMES ( ITEM, VALUECHAR, VALUEINT) SELECT ITEM, VALUECHAR, VALUEINT FROM CONFIG WHERE ITEM IN " & Buff
                ' When nothing was copied, nothing is deleted. Calling this again after a
                ' successful move changes nothing.
                If (SQLs_Config.Cmd.ExecuteNonQuery > 0) Then
                    SQLs_Config.Cmd.CommandText = " DELETE FROM CONFIG WHERE ITEM IN " & Buff
                    SQLs_Config.Cmd.ExecuteNonQuery()
                End If
                SQLs_Config.Trx.Commit()
            Catch ex As Exception
                ' Any failure in either statement rolls back both, leaving CONFIG untouched, and
                ' the function returns False. The function returns True if the connection never
                ' opens.
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, SQLs_Config.Cmd.CommandText, ex.Message)
                Return_Status = False
                SQLs_Config.Trx.Rollback()
            End Try
            SQLs_Config.Conn.Close()
        End If
        SQLs_Config.Dispose()
        Return Return_Status
    End Function
    ''' <summary>
    ''' Copies the colour-usage items in Buff from the server CONFIG table into the local SQLite
    ''' LCL_CONFIG table. Rows are read into INSERT statements first, and those statements run only
    ''' when the local table holds none of these items yet.
    ''' </summary>
    Public Function Transfer_Color_Usage_to_Local(Optional ByVal PortNo As Integer = (-1)) As Boolean
        Dim SQLs_Config As New SQL_Connectors(1)
        Dim SQLsL_Config As New SQLite_Connectors(1)
        Dim Return_Status As Boolean = True
        Dim Buff As String
        Dim Record As String
        Dim List_Record As New List(Of String)

        If (PortNo = (-1)) Then PortNo = MySQL_Auth.Port
        Buff = "('USE COLOR COMPRESS','USE COLOR PRN','USE COLOR STD','USE COLOR REPORTS','COLOR REDUCE')"
        If OpenConnection_Port(SQLs_Config.Conn, Config_DataBase, PortNo) Then
            Try
                SQLs_Config.Cmd.CommandText = " SELECT ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO FROM CONFIG WHERE ITEM IN " & Buff
                SQLs_Config.Rdr = SQLs_Config.Cmd.ExecuteReader
                While SQLs_Config.Rdr.Read
                    ' Text columns are quoted with single quotes doubled. VALUEINT and CONFIG_NO
                    ' are written unquoted as numbers.
                    Record = "INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES ("
                    Record &= "'" & SQLs_Config.Rdr(0).ToString.Replace("'", "''") & "',"
                    Record &= "'" & SQLs_Config.Rdr(1).ToString.Replace("'", "''") & "',"
                    Record &= SQLs_Config.Rdr(2).ToString.Replace("'", "''") & ","
                    Record &= "'" & SQLs_Config.Rdr(3).ToString.Replace("'", "''") & "',"
                    Record &= SQLs_Config.Rdr(4).ToString.Replace("'", "''") & ")"
                    List_Record.Add(Record)
                End While
                SQLs_Config.Rdr.Close()
            Catch ex As Exception
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, SQLs_Config.Cmd.CommandText, ex.Message)
                Return_Status = False
                If SQLs_Config.Trx IsNot Nothing Then SQLs_Config.Trx.Rollback()
            End Try
            SQLs_Config.Conn.Close()
        End If

        ' The local step runs even when the server read failed. In that case the list is empty and
        ' nothing is inserted.
        If OpenConnection2(SQLsL_Config.Conn, Local_Config_DataBase, False, True) Then
            Try
                SQLsL_Config.Cmd.CommandText = "SELECT COUNT(*) FROM LCL_CONFIG WHERE ITEM IN " & Buff
                ' The local table is filled only if none of the items are there yet, so repeated
                ' calls do not create duplicate rows.
                If CInt(SQLsL_Config.Cmd.ExecuteScalar) = 0 Then
                    SQLsL_Config.Trx = SQLsL_Config.Conn.BeginTransaction
                    ' All inserts share one transaction, so a failing insert rolls back every row
                    ' added in this call.
                    SQLsL_Config.Cmd.Transaction = SQLsL_Config.Trx
                    For ix As Integer = 0 To List_Record.Count - 1
                        SQLsL_Config.Cmd.CommandText = List_Record(ix)
                        SQLsL_Config.Cmd.ExecuteNonQuery()
                    Next
                    SQLsL_Config.Trx.Commit()
                End If
            Catch ex As Exception
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, SQLsL_Config.Cmd.CommandText, ex.Message)
                Return_Status = False
                If SQLsL_Config.Trx IsNot Nothing Then SQLsL_Config.Trx.Rollback()
            End Try
            SQLsL_Config.Conn.Close()
        End If
        SQLs_Config.Dispose()
        SQLsL_Config.Dispose()
        Return Return_Status
    End Function

End Class
