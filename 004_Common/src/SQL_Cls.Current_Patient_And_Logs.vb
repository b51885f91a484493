' Loads one patient record and that patient's medication rows from the manual-interface database
' into Non_SQL structures, and appends numbered rows to the CFG_LOG and YUY_LOG history tables.
' Each method opens its own SQL_Connectors connection and closes and disposes it on every exit
' path. The readers copy columns by ordinal position, so each SELECT list and the Item indexes
' that follow it must stay in the same order. The two log inserters compute the next CHANGE_ID as
' MAX + 1 and retry when the database reports a duplicate key.
Imports System.Data.SQLite
Imports System.Linq

Partial Public Class SQL_Cls : Implements IDisposable

    ''' <summary>
    ''' Returns the Reset_PAtient_Info defaults when the connection cannot be opened or no PATIENT
    ''' row matches IDNO; a failed query is rethrown after cleanup.
    ''' </summary>
    Public Function Read_Current_Patient_Info(IDNO As Integer) As Non_SQL.Patient_Info_Struc
        Dim SQL As New SQL_Connectors(1)
        Dim Patient_Info As Non_SQL.Patient_Info_Struc = Cmn_NonSQL.Reset_PAtient_Info
        If OpenConnection2(SQL.Conn, Manual_Interface_DataBase, True, True) = False Then
            SQL.Dispose()
            Return Patient_Info
        End If

        SQL.Cmd.Connection = SQL.Conn

        ' The ordinal of each column in this list is the index used with Rdr.Item below, so
        ' inserting or reordering a column shifts every later assignment.
        SQL.Cmd.CommandText = " SELECT BIRTHNAME, ADRESS1, ADRESS2, CITY, STATE, ZIP, PHONE, LOCATION, FACILITY_ID, LANGUAGE, COMMENT, "
        SQL.Cmd.CommandText &= " DIAGNOSIS, ALLERGIES, OTHER_INFO, SEX, PATIENT_DOCTOR, INTAKE_TIMES, CUSTOM_SET, BIRTHDATE, SUSPEND, LAST_DISP_DATE, "
        SQL.Cmd.CommandText &= " IDNO, CONFIG_NAME, CALLER, LASTNAME, FIRSTNAME, PID, LAST_TSTMP, LAST_IMPORT_DATE, PATIENT_DR_ID, FAC_MI, IMPORT_FREEZE,  "
        SQL.Cmd.CommandText &= " AM_RECEIVED, PM_RECEIVED, SP_RECEIVED, HS_RECEIVED, LOCKED, DAYCARE, DEEP_BLIST  "
        ' IDNO is an Integer, so concatenating it cannot break the statement's quoting.
        SQL.Cmd.CommandText &= " FROM PATIENT WHERE IDNO = " & IDNO.ToString

        Try
            ' Unlike the medication readers, a query failure here is not logged; the connection is
            ' closed and the exception goes to the caller.
            SQL.Rdr = SQL.Cmd.ExecuteReader
        Catch ex As Exception
            SQL.Conn.Close()
            SQL.Dispose()
            Throw
        End Try

        ' At most one row is read; if none matches, every field keeps its reset default.
        If SQL.Rdr.Read Then
            ' Text fields have CR+LF pairs flattened to single spaces so each value fits on one
            ' line.
            Patient_Info.BIRTHNAME = SQL.Rdr.Item(0).ToString.Replace(vbCrLf, " ").Replace(vbCrLf, " ")
            Patient_Info.ADRESS1 = SQL.Rdr.Item(1).ToString.Replace(vbCrLf, " ").Replace(vbCrLf, " ")
            Patient_Info.ADRESS2 = SQL.Rdr.Item(2).ToString.Replace(vbCrLf, " ").Replace(vbCrLf, " ")
            Patient_Info.CITY = SQL.Rdr.Item(3).ToString.Replace(vbCrLf, " ").Replace(vbCrLf, " ")
            Patient_Info.STATE = SQL.Rdr.Item(4).ToString.Replace(vbCrLf, " ").Replace(vbCrLf, " ")
            Patient_Info.ZIP = SQL.Rdr.Item(5).ToString.Replace(vbCrLf, " ").Replace(vbCrLf, " ")
            Patient_Info.PHONE = SQL.Rdr.Item(6).ToString.Replace(vbCrLf, " ").Replace(vbCrLf, " ")
            Patient_Info.LOCATION = SQL.Rdr.Item(7).ToString.Replace(vbCrLf, " ").Replace(vbCrLf, " ")
            Patient_Info.FACILITY_ID = SQL.Rdr.Item(8).ToString.Replace(vbCrLf, " ").Replace(vbCrLf, " ")
            Patient_Info.LANGUAGE = SQL.Rdr.Item(9).ToString.Replace(vbCrLf, " ").Replace(vbCrLf, " ")
            Patient_Info.COMMENT = SQL.Rdr.Item(10).ToString.Replace(vbCrLf, " ").Replace(vbCrLf, " ")
            Patient_Info.DIAGNOSIS = SQL.Rdr.Item(11).ToString.Replace(vbCrLf, " ").Replace(vbCrLf, " ")
            Patient_Info.ALLERGIES = SQL.Rdr.Item(12).ToString.Replace(vbCrLf, " ").Replace(vbCrLf, " ")
            Patient_Info.OTHER_INFO = SQL.Rdr.Item(13).ToString.Replace(vbCrLf, " ").Replace(vbCrLf, " ")
            Patient_Info.SEX = SQL.Rdr.Item(14).ToString.Replace(vbCrLf, " ").Replace(vbCrLf, " ")
            Patient_Info.PATIENT_DOCTOR = SQL.Rdr.Item(15).ToString.Replace(vbCrLf, " ").Replace(vbCrLf, " ")
            Patient_Info.INTAKE_TIMES = SQL.Rdr.Item(16).ToString.Replace(vbCrLf, " ").Replace(vbCrLf, " ")
            Patient_Info.CUSTOM_SET = SQL.Rdr.Item(17).ToString.Replace(vbCrLf, " ").Replace(vbCrLf, " ")
            ' An unparsable birth date falls back to 2099-12-31, and the result is stored as a
            ' yyyy-MM-dd string rather than a Date.
            Patient_Info.BIRTHDATE = Format(Cmn_NonSQL.Return_Date(SQL.Rdr.Item(18).ToString, #12/31/2099#), "yyyy-MM-dd")
            Patient_Info.SUSPEND = SQL.Rdr.Item(19).ToString.Replace(vbCrLf, " ").Replace(vbCrLf, " ")
            Patient_Info.LAST_DISP_DATE = Cmn_NonSQL.Return_Date(SQL.Rdr.Item(20).ToString, #12/31/2099#)
            Patient_Info.IDNO = SQL.Rdr.Item(21)
            ' A NULL CONFIG_NAME means the patient uses the standard configuration, shown with
            ' this fixed label.
            If TypeOf SQL.Rdr.Item(22) Is DBNull Then
                Patient_Info.Config_Name = "-- Standard --"
            Else
                Patient_Info.Config_Name = SQL.Rdr.Item(22).ToString
            End If
            ' Any failure reading CALLER leaves an empty string instead of aborting the whole
            ' read.
            Try
                Patient_Info.Caller = SQL.Rdr.Item(23).ToString
            Catch ex As Exception
                Patient_Info.Caller = ""
            End Try
            Patient_Info.LastName = SQL.Rdr.Item(24).ToString.Replace(vbCrLf, " ").Replace(vbCrLf, " ")
            Patient_Info.FirstName = SQL.Rdr.Item(25).ToString.Replace(vbCrLf, " ").Replace(vbCrLf, " ")
            Patient_Info.FileNo = SQL.Rdr.Item(26).ToString.Replace(vbCrLf, " ").Replace(vbCrLf, " ")
            Patient_Info.LAST_TSTMP = Return_TimeStamp(SQL.Rdr, 27)
            ' A missing or invalid last import date defaults to 2013-01-01, not to the 2099
            ' fallback used for the other dates.
            Patient_Info.LAST_Import = Cmn_NonSQL.Return_Date(SQL.Rdr.Item(28).ToString, #1/1/2013#)
            Patient_Info.PATIENT_DR_ID = SQL.Rdr.Item(29)
            Patient_Info.Import_Freeze = SQL.Rdr.Item(31).ToString
            Patient_Info.AM_Rcv_Time = SQL.Rdr.Item(32).ToString
            Patient_Info.PM_Rcv_Time = SQL.Rdr.Item(33).ToString
            Patient_Info.SP_Rcv_Time = SQL.Rdr.Item(34).ToString
            Patient_Info.HS_Rcv_Time = SQL.Rdr.Item(35).ToString
            Patient_Info.LOCKED = SQL.Rdr.Item(36).ToString
            ' Built from the address fields already assigned above, so this line has to stay after
            ' them.
            Patient_Info.Full_Adress = Cmn_NonSQL.Build_Full_Adress(Patient_Info).Replace(vbCrLf, " ").Replace(vbCrLf, " ")
            Patient_Info.DayCare = SQL.Rdr.Item(37).ToString
            Patient_Info.Deep_Blister = SQL.Rdr.Item(38).ToString
        End If

        ' The reader is closed before the connection, which is released through Dispose.
        If Not SQL.Rdr Is Nothing Then SQL.Rdr.Close()

        SQL.Conn.Close()
        SQL.Dispose()

        Return Patient_Info
    End Function
    ''' <summary>
    ''' Fills the caller's list with every MEDS row for the patient ID; the list is cleared first,
    ''' so it comes back empty when the connection fails or the query cannot run.
    ''' </summary>
    Public Sub Read_Current_Meds(ID As Integer, ByRef Old_Meds_Info As List(Of Non_SQL.Med_Info_Struc))
        Dim SQL As New SQL_Connectors(1)
        Dim Med_Info As Non_SQL.Med_Info_Struc = Cmn_NonSQL.Reset_Med_Info
        Old_Meds_Info.Clear()
        If OpenConnection2(SQL.Conn, Manual_Interface_DataBase, True, True) = False Then
            SQL.Dispose()
            Return
        End If

        ' This list has one more column than Read_Current_Med's: TREATMENT sits at ordinal 41.
        SQL.Cmd.CommandText = "SELECT IDNO, PILL_NO, RXNO, NDC, NAME, DESCRIPTION, MANUFACTURER, PRESCRIBER, REPEATABILITY, INSTRUCTIONS, INTAKE_TIME, "
        SQL.Cmd.CommandText &= " DRUG_FORM, Side_Effects, PRN_QTY, ON_HOLD, HOLD_DATE, BRAND_NAME, IMPRINT, AM_RECEIVED, PM_RECEIVED, SP_RECEIVED, HS_RECEIVED, "
        SQL.Cmd.CommandText &= " START_DATE, END_DATE, MAIN_INDICATION, RX_NOTE, SPC_PROCESS, GENERIC_NAME, PROFILE_ONLY, MANUAL_INPUT, AM_HOA, PM_HOA, SP_HOA, HS_HOA, "
        SQL.Cmd.CommandText &= " ORIG_RX_DATE, CAUTION, PRESC_ID, LNG_INSTR, CUSTOM1, CUSTOM2, CUSTOM3, TREATMENT FROM MEDS "
        SQL.Cmd.CommandText &= "WHERE IDNO = " & ID.ToString
        Try
            SQL.Rdr = SQL.Cmd.ExecuteReader
        Catch ex As Exception
            ' A failed query is reported through Send_Error and is not rethrown; control jumps to
            ' the shared cleanup and the list stays empty.
            Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, SQL.Cmd.CommandText, ex.Message)
            Med_Info.Med_No = -1
            GoTo closit
        End Try

        Try
        ' The same Med_Info variable is refilled for each row and then added, so a field not
        ' assigned in the loop body keeps its value from Reset_Med_Info.
        While SQL.Rdr.Read
            Med_Info.IDNO = SQL.Rdr.Item(0)
            Med_Info.Med_No = SQL.Rdr.Item(1)
            Med_Info.RXNO = SQL.Rdr.Item(2)
            Med_Info.NDC = SQL.Rdr.Item(3)
            Med_Info.NAME = SQL.Rdr.Item(4)
            Med_Info.DESCRIPTION = SQL.Rdr.Item(5)
            Med_Info.MANUFACTURER = SQL.Rdr.Item(6)
            Med_Info.PRESCRIBER = SQL.Rdr.Item(7)
            ' An unreadable REPEATABILITY value is replaced with 99.
            Try
                Med_Info.REFILLS = SQL.Rdr.Item(8).ToString
            Catch ex As Exception
                Med_Info.REFILLS = 99
            End Try
            Med_Info.INSTRUCTIONS = SQL.Rdr.Item(9)
            Med_Info.INTAKE_Code = SQL.Rdr.Item(10)
            Med_Info.DRUG_FORM = SQL.Rdr.Item(11)
            Try
                Med_Info.Side_Effects = SQL.Rdr.Item(12)
            Catch ex As Exception
                Med_Info.Side_Effects = ""
            End Try
            Try
                Med_Info.PRN_QTY = SQL.Rdr.Item(13)
            Catch ex As Exception
                Med_Info.PRN_QTY = "0"
            End Try

            ' These columns are assigned without a ToString or null check, so a NULL here raises
            ' an exception that ends in the outer Catch.
            Med_Info.ON_HOLD = SQL.Rdr.Item(14)
            Med_Info.HOLD_DATE = Cmn_NonSQL.Return_Date(SQL.Rdr.Item(15))
            Med_Info.BRAND_NAME = SQL.Rdr.Item(16).ToString
            Med_Info.IMPRINT = SQL.Rdr.Item(17)
            Med_Info.AM_RECEIVED = SQL.Rdr.Item(18)
            ' A received time equal to its slot's default label (MORNING, NOON, EVENING, BEDTIME,
            ' any case) is stored as empty; for example, "Morning" becomes "".
            If Med_Info.AM_RECEIVED.ToUpper = "MORNING" Then Med_Info.AM_RECEIVED = ""
            Med_Info.PM_RECEIVED = SQL.Rdr.Item(19)
            If Med_Info.PM_RECEIVED.ToUpper = "NOON" Then Med_Info.PM_RECEIVED = ""
            Med_Info.SP_RECEIVED = SQL.Rdr.Item(20)
            If Med_Info.SP_RECEIVED.ToUpper = "EVENING" Then Med_Info.SP_RECEIVED = ""
            Med_Info.HS_RECEIVED = SQL.Rdr.Item(21)
            If Med_Info.HS_RECEIVED.ToUpper = "BEDTIME" Then Med_Info.HS_RECEIVED = ""
            Med_Info.START_DATE = Cmn_NonSQL.Return_Date(SQL.Rdr.Item(22))
            Med_Info.END_DATE = Cmn_NonSQL.Return_Date(SQL.Rdr.Item(23))
            If TypeOf SQL.Rdr.Item(24) Is DBNull Then
                Med_Info.MAIN_INDICATION = ""
            Else
                Med_Info.MAIN_INDICATION = SQL.Rdr.Item(24)
            End If
            If TypeOf SQL.Rdr.Item(25) Is DBNull Then
                Med_Info.RX_NOTE = ""
            Else
                Med_Info.RX_NOTE = SQL.Rdr.Item(25)
            End If
            ' A NULL or blank SPC_PROCESS becomes "STD"; for example, a value of "   " trims to
            ' length 0 and is replaced.
            If TypeOf SQL.Rdr.Item(26) Is DBNull Then
                Med_Info.SPC_PROCESS = "STD"
            Else
                If SQL.Rdr.Item(26).ToString.Trim.Length = 0 Then
                    Med_Info.SPC_PROCESS = "STD"
                Else
                    Med_Info.SPC_PROCESS = SQL.Rdr.Item(26)
                End If
            End If
            If TypeOf SQL.Rdr.Item(27) Is DBNull Then
                Med_Info.GENERIC = ""
            Else
                Med_Info.GENERIC = SQL.Rdr.Item(27).ToString
            End If
            If TypeOf SQL.Rdr.Item(28) Is DBNull Then
                Med_Info.PROFILE_ONLY = "N"
            Else
                Med_Info.PROFILE_ONLY = SQL.Rdr.Item(28).ToString
            End If
            ' TREATMENT is read from ordinal 41 out of column order; like PROFILE_ONLY and
            ' MANUAL_INPUT, a NULL becomes "N".
            If TypeOf SQL.Rdr.Item(41) Is DBNull Then
                Med_Info.Treatment = "N"
            Else
                Med_Info.Treatment = SQL.Rdr.Item(41).ToString
            End If
            If TypeOf SQL.Rdr.Item(29) Is DBNull Then
                Med_Info.Manual_Input = "N"
            Else
                Med_Info.Manual_Input = SQL.Rdr.Item(29).ToString
            End If
            ' The HOA fields are always set empty, whatever ordinals 30 to 33 contain.
            Med_Info.AM_HOA = ""
            Med_Info.PM_HOA = ""
            Med_Info.SP_HOA = ""
            Med_Info.HS_HOA = ""
            ' Ordinals 34 to 40 follow the four HOA columns, so they depend on those columns
            ' staying in the SELECT.
            Med_Info.Orig_Rx_Date = Cmn_NonSQL.Return_Date(SQL.Rdr.Item(34).ToString, #12/31/2099#)
            Med_Info.Cautionary_Statement = SQL.Rdr.Item(35).ToString
            Med_Info.Presc_ID = SQL.Rdr.Item(36)
            Med_Info.Lng_Instr = SQL.Rdr.Item(37).ToString
            Med_Info.Custom1 = SQL.Rdr.Item(38).ToString
            Med_Info.Custom2 = SQL.Rdr.Item(39).ToString
            Med_Info.Custom3 = SQL.Rdr.Item(40).ToString
            Old_Meds_Info.Add(Med_Info)
        End While
        Catch ex As Exception
            ' On an error during the loop, the rows added so far stay in the list, the resources
            ' are released, and the exception is rethrown.
            If Not SQL.Rdr Is Nothing Then SQL.Rdr.Close()
            SQL.Conn.Close()
            SQL.Dispose()
            Throw
        End Try
' Shared cleanup reached both after the query error jump and after a normal end of the loop.
closit:
        If Not SQL.Rdr Is Nothing Then SQL.Rdr.Close()
        SQL.Conn.Close()
        SQL.Dispose()
    End Sub
    ''' <summary>
    ''' Returns one medication identified by patient ID and Med_No (PILL_NO), or the reset defaults
    ''' when nothing matches or the connection fails; if a query error occurs, Med_No is set to -1
    ''' instead.
    ''' </summary>
    Public Function Read_Current_Med(ID As Integer, Med_No As Integer) As Non_SQL.Med_Info_Struc
        Dim SQL As New SQL_Connectors(1)
        Dim Med_Info As Non_SQL.Med_Info_Struc = Cmn_NonSQL.Reset_Med_Info
        If OpenConnection2(SQL.Conn, Manual_Interface_DataBase, True, True) = False Then
            SQL.Dispose()
            Return Med_Info
        End If
        SQL.Cmd.CommandText = "SELECT IDNO, PILL_NO, RXNO, NDC, NAME, DESCRIPTION, MANUFACTURER, PRESCRIBER, REPEATABILITY, INSTRUCTIONS, INTAKE_TIME, "
        SQL.Cmd.CommandText &= " DRUG_FORM, Side_Effects, PRN_QTY, ON_HOLD, HOLD_DATE, BRAND_NAME, IMPRINT, AM_RECEIVED, PM_RECEIVED, SP_RECEIVED, HS_RECEIVED, "
        SQL.Cmd.CommandText &= " START_DATE, END_DATE, MAIN_INDICATION, RX_NOTE, SPC_PROCESS, GENERIC_NAME, PROFILE_ONLY, MANUAL_INPUT,AM_HOA, PM_HOA, SP_HOA, HS_HOA, "
        SQL.Cmd.CommandText &= " ORIG_RX_DATE, CAUTION, PRESC_ID, LNG_INSTR, CUSTOM1, CUSTOM2, CUSTOM3 FROM MEDS "
        ' Both keys are Integers concatenated into the WHERE clause.
        SQL.Cmd.CommandText &= " WHERE IDNO = " & ID.ToString & " AND PILL_NO = " & Med_No.ToString
        Try
            SQL.Rdr = SQL.Cmd.ExecuteReader
        Catch ex As Exception
            Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, SQL.Cmd.CommandText, ex.Message)
            Med_Info.Med_No = -1
            GoTo closit
        End Try

        ' If more than one row matches, each row overwrites the previous values and the last row
        ' read wins.
        While SQL.Rdr.Read
            ' Every field goes through ToString, so a NULL column yields an empty string rather
            ' than an exception; unlike Read_Current_Meds, no STD, "N" or received-label defaults
            ' are applied.
            Med_Info.IDNO = SQL.Rdr.Item(0).ToString
            Med_Info.Med_No = SQL.Rdr.Item(1).ToString
            Med_Info.RXNO = SQL.Rdr.Item(2).ToString
            Med_Info.NDC = SQL.Rdr.Item(3).ToString
            Med_Info.NAME = SQL.Rdr.Item(4).ToString
            Med_Info.DESCRIPTION = SQL.Rdr.Item(5).ToString
            Med_Info.MANUFACTURER = SQL.Rdr.Item(6).ToString
            Med_Info.PRESCRIBER = SQL.Rdr.Item(7).ToString
            Try
                Med_Info.REFILLS = SQL.Rdr.Item(8).ToString
            Catch ex As Exception
                Med_Info.REFILLS = 99
            End Try

            Med_Info.INSTRUCTIONS = SQL.Rdr.Item(9).ToString
            Med_Info.INTAKE_Code = SQL.Rdr.Item(10).ToString
            Med_Info.DRUG_FORM = SQL.Rdr.Item(11).ToString
            Med_Info.Side_Effects = SQL.Rdr.Item(12).ToString
            Med_Info.PRN_QTY = SQL.Rdr.Item(13).ToString
            Med_Info.ON_HOLD = SQL.Rdr.Item(14).ToString
            ' Unparsable dates fall back to 2099-12-31.
            Med_Info.HOLD_DATE = Cmn_NonSQL.Return_Date(SQL.Rdr.Item(15).ToString, #12/31/2099#)
            Med_Info.BRAND_NAME = SQL.Rdr.Item(16).ToString
            Med_Info.IMPRINT = SQL.Rdr.Item(17).ToString
            Med_Info.AM_RECEIVED = SQL.Rdr.Item(18).ToString
            Med_Info.PM_RECEIVED = SQL.Rdr.Item(19).ToString
            Med_Info.SP_RECEIVED = SQL.Rdr.Item(20).ToString
            Med_Info.HS_RECEIVED = SQL.Rdr.Item(21).ToString
            Med_Info.START_DATE = Cmn_NonSQL.Return_Date(SQL.Rdr.Item(22).ToString, #12/31/2099#)
            Med_Info.END_DATE = Cmn_NonSQL.Return_Date(SQL.Rdr.Item(23).ToString, #12/31/2099#)
            Med_Info.MAIN_INDICATION = SQL.Rdr.Item(24).ToString
            Med_Info.RX_NOTE = SQL.Rdr.Item(25).ToString
            Med_Info.SPC_PROCESS = SQL.Rdr.Item(26).ToString
            Med_Info.GENERIC = SQL.Rdr.Item(27).ToString
            Med_Info.PROFILE_ONLY = SQL.Rdr.Item(28).ToString
            Med_Info.Manual_Input = SQL.Rdr.Item(29).ToString
            Med_Info.AM_HOA = ""
            Med_Info.PM_HOA = ""
            Med_Info.SP_HOA = ""
            Med_Info.HS_HOA = ""
            Med_Info.Orig_Rx_Date = Cmn_NonSQL.Return_Date(SQL.Rdr.Item(34).ToString, #12/31/2099#)
            Med_Info.Cautionary_Statement = SQL.Rdr.Item(35).ToString
            Med_Info.Presc_ID = SQL.Rdr.Item(36).ToString
            Med_Info.Lng_Instr = SQL.Rdr.Item(37).ToString
            Med_Info.Custom1 = SQL.Rdr.Item(38).ToString
            Med_Info.Custom2 = SQL.Rdr.Item(39).ToString
            Med_Info.Custom3 = SQL.Rdr.Item(40).ToString
        End While
closit:
        If Not SQL.Rdr Is Nothing Then SQL.Rdr.Close()
        SQL.Conn.Close()
        SQL.Dispose()
        Return Med_Info
    End Function


    ''' <summary>
    ''' Writes one CFG_LOG row for a configuration change and returns its CHANGE_ID; -1 means the
    ''' history database connection could not be opened.
    ''' </summary>
    Public Function Insert_Config_Log(Config As String, User As String, Optional PortNo As Integer = -1) As Integer
        ' -1 is the marker for "use the configured MySQL_Auth port".
        If PortNo = -1 Then PortNo = MySQL_Auth.Port
        Dim Change_ID As Integer = -1
        Dim SQL As New SQL_Connectors(1)
        If OpenConnection_Port(SQL.Conn, History_DataBase, PortNo) = False Then
            SQL.Dispose()
            Return Change_ID
        End If
        SQL.Cmd.CommandText = "SELECT MAX(CHANGE_ID) FROM CFG_LOG"
        While True
            Try
                ' MAX returns DBNull when the table is empty.
                Dim tmp_obj As System.Object = SQL.Cmd.ExecuteScalar() ' DBNull or Integer

                ' An empty table gives CHANGE_ID 0; otherwise, for example, MAX = 41 gives 42.
                Change_ID = If(tmp_obj Is Nothing OrElse tmp_obj Is DBNull.Value,
                               0,                                           ' no rows yet
                               Convert.ToInt32(tmp_obj) + 1)              ' row exists

            Catch ex As Exception
                ' If the MAX query itself fails, numbering falls back to 1.
                Change_ID = 1
            End Try

            ' CommandText is overwritten with the INSERT here, which is why the duplicate branch
            ' must restore the SELECT before looping.
            SQL.Cmd.CommandText = "INSERT INTO CFG_LOG (CHANGE_ID, CONFIG_NAME, USERID, PC_NAME, TSTMP)  VALUES ("
            SQL.Cmd.CommandText &= Change_ID.ToString & ","
            ' Single quotes are doubled so text values stay inside their SQL literals; for
            ' example, O'Brien becomes 'O''Brien'.
            SQL.Cmd.CommandText &= "'" & Config.ToString.Replace("'", "''") & "',"
            SQL.Cmd.CommandText &= "'" & User.Replace("'", "''") & "',"
            SQL.Cmd.CommandText &= "'" & My.Computer.Name.Replace("'", "''") & "','"
            ' The timestamp is written in local time as yyyy-MM-dd HH:mm:ss.
            SQL.Cmd.CommandText &= Format(Now, "yyyy-MM-dd HH:mm:ss") & "')"

            Try
                SQL.Cmd.ExecuteNonQuery()
            Catch ex As Exception
                ' A duplicate key means another writer took this CHANGE_ID between the MAX and the
                ' INSERT, so the loop reads MAX again and retries; nothing bounds the number of
                ' retries.
                If ex.Message.ToUpper.Contains("DUPLICATE") Then
                    SQL.Cmd.CommandText = "SELECT MAX(CHANGE_ID) FROM CFG_LOG"
                    Continue While
                Else
                    ' Any other insert error is reported through Send_Error, and the computed
                    ' CHANGE_ID is still returned.
                    Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, SQL.Cmd.CommandText, ex.Message)
                End If
            End Try
            ' Reached after a successful insert or a non-duplicate error.
            Exit While
        End While
        SQL.Conn.Close()
        SQL.Dispose()
        Return Change_ID
    End Function
    ''' <summary>
    ''' Writes one YUY_LOG row for a pack status change and returns its CHANGE_ID, using the same
    ''' MAX + 1 and duplicate-retry scheme as Insert_Config_Log.
    ''' </summary>
    Public Function Insert_Talvoria_Log(User As String, Pack_ID As String, Yuy_Pack As String, Status As String, Optional PortNo As Integer = -1) As Integer
        If PortNo = -1 Then PortNo = MySQL_Auth.Port
        Dim Change_ID As Integer = -1
        Dim SQL As New SQL_Connectors(1)
        If OpenConnection_Port(SQL.Conn, History_DataBase, PortNo) = False Then
            SQL.Dispose()
            Return Change_ID
        End If
        SQL.Cmd.CommandText = "SELECT MAX(CHANGE_ID) FROM YUY_LOG"
        While True

            Try
                ' CInt of a DBNull throws, so an empty table lands in the Catch and starts
                ' numbering at 1, unlike CFG_LOG, which starts at 0.
                Change_ID = CInt(SQL.Cmd.ExecuteScalar) + 1
            Catch ex As Exception
                Change_ID = 1
            End Try

            SQL.Cmd.CommandText = "INSERT INTO YUY_LOG (CHANGE_ID, USERID, PACK_ID, YUY_PACK, STATUS, TSTMP)  VALUES ("
            SQL.Cmd.CommandText &= Change_ID.ToString & ","
            SQL.Cmd.CommandText &= "'" & User.Replace("'", "''") & "',"
            SQL.Cmd.CommandText &= "'" & Pack_ID.Replace("'", "''") & "',"
            SQL.Cmd.CommandText &= "'" & Yuy_Pack.Replace("'", "''") & "',"
            SQL.Cmd.CommandText &= "'" & Status.Replace("'", "''") & "',"
            SQL.Cmd.CommandText &= "'" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "')"

            Try
                SQL.Cmd.ExecuteNonQuery()
            Catch ex As Exception
                ' Restores the SELECT overwritten by the INSERT and retries with a new MAX.
                If ex.Message.ToUpper.Contains("DUPLICATE") Then
                    SQL.Cmd.CommandText = "SELECT MAX(CHANGE_ID) FROM YUY_LOG"
                    Continue While
                Else
                    Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, SQL.Cmd.CommandText, ex.Message)
                End If
            End Try
            Exit While
        End While
        ' The connection is closed on every path after a successful open, whether or not the
        ' insert succeeded.
        SQL.Conn.Close()
        SQL.Dispose()
        Return Change_ID

    End Function
End Class
