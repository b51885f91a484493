' Writes imported data into the database and runs two table-maintenance passes. DO_Import_Update
' builds a partial MEDS update from the list of changed properties, and DO_Import_Insert adds one
' PATIENT row. Update_Patient_Grouping_Config moves patient configuration names onto MED_GROUPING,
' and Migrate_PTL_FILLED copies filled flags into VFA_PAGES and VFA_BLISTER. Each method creates,
' opens, closes and disposes its own SQL_Connectors. The import functions report through an
' Import_Return_Struc whose Success and Warning_Msg hold either the exception message or a
' connection failure text. The maintenance Subs report only through Send_Error. They read every
' key first, close the reader, and only then run updates on the same command.
#Region "Imports"

Imports System.Data.SQLite
Imports System.Management
Imports Amazon.Runtime
Imports Microsoft.Win32

Imports System.Data.SqlClient

#End Region

Partial Public Class SQL_Cls
  Implements IDisposable

  Public Function DO_Import_Update(ByVal Med_Info As Non_SQL.Med_Info_Struc, ByVal RT As List(Of Variance)) As Non_SQL.Import_Return_Struc

    Dim RtnValue As New Non_SQL.Import_Return_Struc

    ' Parameters are added to SC.Cmd while the text is built, before any connection opens.
    ' CommandText is assigned only after the connection succeeds.
    Dim SC As New SQL_Connectors(1)

    Dim SQL As String = "UPDATE MEDS SET "

    For Cnt = 0 To RT.Count - 1
      ' Several property names map to differently named columns: REFILLS to REPEATABILITY,
      ' INTAKE_CODE to INTAKE_TIME, GENERIC to GENERIC_NAME and CAUTIONARY_STATEMENT to CAUTION.
      ' Each new case must add a SET item and, where it uses one, a parameter with the same name.
      Select Case RT(Cnt).Prop.Trim.ToUpper

        Case "RXNO"
          SQL += "RXNO = @RXNO,"
          SC.Cmd.Parameters.AddWithValue("@RXNO", Med_Info.RXNO.ToString)
        Case "ORIG_RX_DATE"
          ' The date columns ORIG_RX_DATE, HOLD_DATE, START_DATE and END_DATE are written as
          ' quoted yyyy-MM-dd text inside the statement, not as parameters, so only the calendar
          ' day is stored.
          SQL += "ORIG_RX_DATE = '" & Format(Med_Info.Orig_Rx_Date, "yyyy-MM-dd") & "',"
        Case "NDC"
          SQL += "NDC = @NDC,"
          SC.Cmd.Parameters.AddWithValue("@NDC", Med_Info.NDC.ToString)
        Case "NAME"
          SQL += "NAME = @NAME,"
          SC.Cmd.Parameters.AddWithValue("@NAME", Med_Info.NAME.ToString)
        Case "DESCRIPTION"
          SQL += "DESCRIPTION = @DESCRIPTION,"
          SC.Cmd.Parameters.AddWithValue("@DESCRIPTION", Med_Info.DESCRIPTION.ToString)
        Case "MANUFACTURER"
          SQL += "MANUFACTURER = @MANUFACTURER,"
          SC.Cmd.Parameters.AddWithValue("@MANUFACTURER", Med_Info.MANUFACTURER.ToString)
        Case "PRESCRIBER"
          SQL += "PRESCRIBER = @PRESCRIBER,"
          SC.Cmd.Parameters.AddWithValue("@PRESCRIBER", Med_Info.PRESCRIBER.ToString)
        Case "REFILLS"
          ' REFILLS and PRESC_ID are placed in the statement without quotes, so their text must be
          ' a numeric literal for the UPDATE to parse.
          SQL += "REPEATABILITY = " & Med_Info.REFILLS.ToString.Replace("'", "''") & ","
        Case "INSTRUCTIONS"
          SQL += "INSTRUCTIONS = @INSTRUCTIONS,"
          SC.Cmd.Parameters.AddWithValue("@INSTRUCTIONS", Med_Info.INSTRUCTIONS.ToString)
        Case "INTAKE_CODE"
          SQL += "INTAKE_TIME = @INTAKE_TIME,"
          SC.Cmd.Parameters.AddWithValue("@INTAKE_TIME", Med_Info.INTAKE_Code.ToString)
        Case "DRUG_FORM"
          SQL += "DRUG_FORM = @DRUG_FORM,"
          SC.Cmd.Parameters.AddWithValue("@DRUG_FORM", Med_Info.DRUG_FORM.ToString)
        Case "SIDE_EFFECTS"
          SQL += "SIDE_EFFECTS = @SIDE_EFFECTS,"
          SC.Cmd.Parameters.AddWithValue("@SIDE_EFFECTS", Med_Info.Side_Effects.ToString)
        Case "PRN_QTY"
          SQL += "PRN_QTY = @PRN_QTY,"
          SC.Cmd.Parameters.AddWithValue("@PRN_QTY", Med_Info.PRN_QTY.ToString)
        Case "ON_HOLD"
          SQL += "ON_HOLD = @ON_HOLD,"
          SC.Cmd.Parameters.AddWithValue("@ON_HOLD", Med_Info.ON_HOLD.ToString)
        Case "PROFILE_ONLY"
          SQL += "PROFILE_ONLY = @PROFILE_ONLY,"
          SC.Cmd.Parameters.AddWithValue("@PROFILE_ONLY", Med_Info.PROFILE_ONLY.ToString)
        Case "TREATMENT"
          SQL += "TREATMENT = @TREATMENT,"
          SC.Cmd.Parameters.AddWithValue("@TREATMENT", Med_Info.Treatment.ToString)
        Case "MANUAL_INPUT"
          SQL += "MANUAL_INPUT = @MANUAL_INPUT,"
          SC.Cmd.Parameters.AddWithValue("@MANUAL_INPUT", Med_Info.Manual_Input.ToString)
        Case "HOLD_DATE"
          SQL += "HOLD_DATE = '" & Format(Med_Info.HOLD_DATE, "yyyy-MM-dd") & "',"
        Case "BRAND_NAME"
          SQL += "BRAND_NAME = @BRAND_NAME,"
          SC.Cmd.Parameters.AddWithValue("@BRAND_NAME", Med_Info.BRAND_NAME.ToString)
        Case "START_DATE"
          SQL += "START_DATE = '" & Format(Med_Info.START_DATE, "yyyy-MM-dd") & "',"
        Case "END_DATE"
          SQL += "END_DATE = '" & Format(Med_Info.END_DATE, "yyyy-MM-dd") & "',"
        Case "IMPRINT"
          SQL += "IMPRINT = @IMPRINT,"
          SC.Cmd.Parameters.AddWithValue("@IMPRINT", Med_Info.IMPRINT.ToString)
        Case "AM_RECEIVED"
          SQL += "AM_RECEIVED = @AM_RECEIVED,"
          SC.Cmd.Parameters.AddWithValue("@AM_RECEIVED", Med_Info.AM_RECEIVED.ToString)
        Case "PM_RECEIVED"
          SQL += "PM_RECEIVED = @PM_RECEIVED,"
          SC.Cmd.Parameters.AddWithValue("@PM_RECEIVED", Med_Info.PM_RECEIVED.ToString)
        Case "SP_RECEIVED"
          SQL += "SP_RECEIVED = @SP_RECEIVED,"
          SC.Cmd.Parameters.AddWithValue("@SP_RECEIVED", Med_Info.SP_RECEIVED.ToString)
        Case "HS_RECEIVED"
          SQL += "HS_RECEIVED = @HS_RECEIVED,"
          SC.Cmd.Parameters.AddWithValue("@HS_RECEIVED", Med_Info.HS_RECEIVED.ToString)
        Case "GENERIC"
          SQL += "GENERIC_NAME = @GENERIC_NAME,"
          SC.Cmd.Parameters.AddWithValue("@GENERIC_NAME", Med_Info.GENERIC.ToString)
        Case "MAIN_INDICATION"
          SQL += "MAIN_INDICATION = @MAIN_INDICATION,"
          SC.Cmd.Parameters.AddWithValue("@MAIN_INDICATION", Med_Info.MAIN_INDICATION.ToString)
        Case "RX_NOTE"
          SQL += "RX_NOTE = @RX_NOTE,"
          SC.Cmd.Parameters.AddWithValue("@RX_NOTE", Med_Info.RX_NOTE.ToString)
        Case "SPC_PROCESS"
          SQL += "SPC_PROCESS = @SPC_PROCESS,"
          SC.Cmd.Parameters.AddWithValue("@SPC_PROCESS", Med_Info.SPC_PROCESS.ToString)
        Case "AM_HOA"
          SQL += "AM_HOA = @AM_HOA,"
          SC.Cmd.Parameters.AddWithValue("@AM_HOA", Med_Info.AM_HOA.ToString)
        Case "PM_HOA"
          SQL += "PM_HOA = @PM_HOA,"
          SC.Cmd.Parameters.AddWithValue("@PM_HOA", Med_Info.PM_HOA.ToString)
        Case "SP_HOA"
          SQL += "SP_HOA = @SP_HOA,"
          SC.Cmd.Parameters.AddWithValue("@SP_HOA", Med_Info.SP_HOA.ToString)
        Case "HS_HOA"
          SQL += "HS_HOA = @HS_HOA,"
          SC.Cmd.Parameters.AddWithValue("@HS_HOA", Med_Info.HS_HOA.ToString)
        Case "CAUTIONARY_STATEMENT"
          SQL += "CAUTION = @CAUTION,"
          SC.Cmd.Parameters.AddWithValue("@CAUTION", Med_Info.Cautionary_Statement.ToString)
        Case "LNG_INSTR"
          SQL += "LNG_INSTR = @LNG_INSTR,"
          SC.Cmd.Parameters.AddWithValue("@LNG_INSTR", Med_Info.Lng_Instr.ToString)
        Case "PRESC_ID"
          SQL += "PRESC_ID = " & Med_Info.Presc_ID.ToString.Replace("'", "''") & ","
        Case Else
          ' An unknown property is logged and skipped. The statement is still built from the
          ' remaining properties.
          Log_HL7_Debug("Error Creating Logs.  Field Not Captured : " & RT(Cnt).Prop, 4)

      End Select
    Next

    ' Removes the comma left by the last appended item. For example, "SET NAME = @NAME," becomes
    ' "SET NAME = @NAME".
    SQL = SQL.TrimEnd(",")

    SQL += " WHERE IDNO = " & Med_Info.IDNO.ToString

    ' The row is chosen by both the patient IDNO and the Med_No written to PILL_NO, so only that
    ' one medication of the patient is changed.
    SQL += " AND PILL_NO = " & Med_Info.Med_No.ToString

    ' The result starts as success with nothing affected. Only the failure branches below
    ' overwrite Success and Warning_Msg.
    RtnValue.Warning_Msg = ""
    RtnValue.Success = True
    RtnValue.IDNOS = New List(Of Integer)
    RtnValue.Meds_Affected = 0

    If OpenConnection2(SC.Conn, Manual_Interface_DataBase, True, True) Then
      SC.Cmd.CommandText = SQL
      Try
        ' ExecuteNonQuery returns the number of changed rows. The IDNO is recorded even when that
        ' number is 0.
        RtnValue.Meds_Affected = SC.Cmd.ExecuteNonQuery
        RtnValue.IDNOS.Add(Med_Info.IDNO)
      Catch MyEx As Exception
        ' The failing SQL text goes to Send_Error with the method name. The caller sees only the
        ' exception message.
        Send_Error(System.Reflection.MethodInfo.GetCurrentMethod.Name, SC.Cmd.CommandText, MyEx.Message)
        RtnValue.Success = False
        RtnValue.Warning_Msg = MyEx.Message
      End Try
      SC.Conn.Close()
    Else
      RtnValue.Success = False
      RtnValue.Warning_Msg = "Unable to Open DB Connection"
    End If

    ' The connector is disposed on both paths, including when the connection could not be opened.
    SC.Dispose()

    Return RtnValue

  End Function

  ''' <summary>
  ''' Inserts one PATIENT row built from Patient_Info. The column list and the VALUES list are
  ''' positional, so a new column needs a value at the same position in both. Patients_Affected is
  ''' not assigned here.
  ''' </summary>
  Public Function DO_Import_Insert(ByVal Patient_Info As Non_SQL.Patient_Info_Struc) As Non_SQL.Import_Return_Struc

    Dim SC As New SQL_Connectors(1)
    Dim RtnValue As New Non_SQL.Import_Return_Struc

    Dim SQL As String = "INSERT INTO PATIENT (FIRSTNAME, LASTNAME, PID, BIRTHDATE, IDNO, ADRESS1, ADRESS2, CITY, STATE, ZIP, PHONE, BIRTHNAME, LOCATION, "
    SQL += "FACILITY_ID, LANGUAGE, COMMENT, DIAGNOSIS, OTHER_INFO, ALLERGIES, SEX, PATIENT_DOCTOR, LAST_DISP_DATE, INTAKE_TIMES, CUSTOM_SET, LOCKED, LAST_TSTMP, "
    SQL += " AM_RECEIVED, PM_RECEIVED, SP_RECEIVED, HS_RECEIVED, SUSPEND, CALLER, CONFIG_NAME, LAST_IMPORT_DATE, PATIENT_DR_ID, IMPORT_FREEZE, DAYCARE, DEEP_BLIST ) VALUES ("


    ' Values follow the column order above. @FileNo fills PID, and @AM_Rcv_Time through
    ' @HS_Rcv_Time fill AM_RECEIVED through HS_RECEIVED.
    SQL += "@FirstName,"
    SQL += "@LastName,"
    SQL += "@FileNo,"
    SQL += "@BIRTHDATE,"
    ' IDNO and PATIENT_DR_ID are placed in the statement as bare numbers. Most other columns use
    ' named parameters.
    SQL += Patient_Info.IDNO.ToString & ","
    SQL += "@ADRESS1,"
    SQL += "@ADRESS2,"
    SQL += "@CITY,"
    SQL += "@STATE,"
    SQL += "@ZIP,"
    SQL += "@PHONE,"
    SQL += "@BIRTHNAME,"
    SQL += "@LOCATION,"
    SQL += "@FACILITY_ID,"
    SQL += "@LANGUAGE,"
    SQL += "@COMMENT,"
    SQL += "@DIAGNOSIS,"
    SQL += "@OTHER_INFO,"
    SQL += "@ALLERGIES,"
    SQL += "@SEX,"
    SQL += "@PATIENT_DOCTOR,"
    ' LAST_DISP_DATE keeps only the day, while LAST_IMPORT_DATE below keeps time to the second.
    SQL += "'" & Format(Patient_Info.LAST_DISP_DATE, "yyyy-MM-dd") & "',"
    SQL += "@INTAKE_TIMES,"
    SQL += "@CUSTOM_SET,"
    SQL += "@LOCKED,"
    SQL += "@LAST_TSTMP,"
    SQL += "@AM_Rcv_Time,"
    SQL += "@PM_Rcv_Time,"
    SQL += "@SP_Rcv_Time,"
    SQL += "@HS_Rcv_Time,"
    SQL += "@SUSPEND,"
    SQL += "@Caller,"
    SQL += "@Config_Name,"
    SQL += "'" & Format(Patient_Info.LAST_Import, "yyyy-MM-dd HH:mm:ss") & "',"
    SQL += Patient_Info.PATIENT_DR_ID.ToString & ","
    ' Import_Freeze and Deep_Blister are stored as their quoted ToString text, not through
    ' parameters.
    SQL += "'" & Patient_Info.Import_Freeze.ToString & "',"
    SQL += "@DayCare,"
    SQL += "'" & Patient_Info.Deep_Blister.ToString & "')"


    RtnValue.Warning_Msg = ""
    RtnValue.Success = True
    RtnValue.IDNOS = New List(Of Integer)

    If OpenConnection2(SC.Conn, Manual_Interface_DataBase, True, True) Then
      SC.Cmd.CommandText = SQL
      ' Parameters are bound by name, so their order here need not match the VALUES list. However,
      ' every @name in the statement needs an entry.
      With SC.Cmd.Parameters
        .AddWithValue("@FirstName", Patient_Info.FirstName)
        .AddWithValue("@LastName", Patient_Info.LastName)
        .AddWithValue("@FileNo", Patient_Info.FileNo)
        .AddWithValue("@ADRESS1", Patient_Info.ADRESS1)
        .AddWithValue("@ADRESS2", Patient_Info.ADRESS2)
        .AddWithValue("@CITY", Patient_Info.CITY)
        .AddWithValue("@STATE", Patient_Info.STATE)
        .AddWithValue("@ZIP", Patient_Info.ZIP)
        .AddWithValue("@PHONE", Patient_Info.PHONE)
        .AddWithValue("@BIRTHNAME", Patient_Info.BIRTHNAME)
        .AddWithValue("@LOCATION", Patient_Info.LOCATION)
        .AddWithValue("@FACILITY_ID", Patient_Info.FACILITY_ID)
        .AddWithValue("@LANGUAGE", Patient_Info.LANGUAGE)
        .AddWithValue("@COMMENT", Patient_Info.COMMENT)
        .AddWithValue("@DIAGNOSIS", Patient_Info.DIAGNOSIS)
        .AddWithValue("@OTHER_INFO", Patient_Info.OTHER_INFO)
        .AddWithValue("@ALLERGIES", Patient_Info.ALLERGIES)
        .AddWithValue("@SEX", Patient_Info.SEX)
        .AddWithValue("@PATIENT_DOCTOR", Patient_Info.PATIENT_DOCTOR)
        .AddWithValue("@INTAKE_TIMES", Patient_Info.INTAKE_TIMES)
        .AddWithValue("@CUSTOM_SET", Patient_Info.CUSTOM_SET)
        .AddWithValue("@AM_Rcv_Time", Patient_Info.AM_Rcv_Time)
        .AddWithValue("@PM_Rcv_Time", Patient_Info.PM_Rcv_Time)
        .AddWithValue("@SP_Rcv_Time", Patient_Info.SP_Rcv_Time)
        .AddWithValue("@HS_Rcv_Time", Patient_Info.HS_Rcv_Time)
        .AddWithValue("@SUSPEND", Patient_Info.SUSPEND)
        .AddWithValue("@Caller", Patient_Info.Caller)
        .AddWithValue("@Config_Name", Patient_Info.Config_Name)
        .AddWithValue("@BIRTHDATE", Patient_Info.BIRTHDATE)
        .AddWithValue("@LOCKED", Patient_Info.LOCKED)
        .AddWithValue("@LAST_TSTMP", Patient_Info.LAST_TSTMP)
        .AddWithValue("@DayCare", Patient_Info.DayCare)
      End With
      Try
        SC.Cmd.ExecuteNonQuery()
        ' The IDNO added here is the caller's own value, not one read back from the database.
        RtnValue.IDNOS.Add(Patient_Info.IDNO)
      Catch MyEx As Exception
        Send_Error(System.Reflection.MethodInfo.GetCurrentMethod.Name, SC.Cmd.CommandText, MyEx.Message)
        RtnValue.Success = False
        RtnValue.Warning_Msg = MyEx.Message
      End Try
      SC.Conn.Close()
    Else
      RtnValue.Success = False
      RtnValue.Warning_Msg = "Unable to Open DB Connection"
    End If

    SC.Dispose()

    Return RtnValue

  End Function

  ''' <summary>
  ''' Finds patients that have a named configuration while their MED_GROUPING rows still say '--
  ''' Standard --'. For each one, it copies the name to every MED_GROUPING row of that patient and
  ''' resets the patient's CONFIG_NAME to '-- Standard --'. A PortNo of -1 selects MySQL_Auth.Port.
  ''' </summary>
  Public Sub Update_Patient_Grouping_Config(Optional PortNo As Integer = -1)

    If PortNo = -1 Then PortNo = MySQL_Auth.Port

    Dim SC As New SQL_Connectors(1)

    Dim SQL_Stmts As New List(Of String)

    If OpenConnection_Port(SC.Conn, Manual_Interface_DataBase, PortNo) Then

      ' DISTINCT yields one row per patient and name pair, even when the patient has many standard
      ' grouping rows.
      SC.Cmd.CommandText = "Select distinct t1.idno, config_name from patient t1, med_grouping t2 where"
      SC.Cmd.CommandText &= " config_name <> '' and config_name <> '-- Standard --'"
      SC.Cmd.CommandText &= " and t1.idno = t2.idno"
      SC.Cmd.CommandText &= " and t2.config = '-- Standard --'"
      SC.Rdr = SC.Cmd.ExecuteReader

      While SC.Rdr.Read
        ' The name is placed in the statement with single quotes doubled, so O'Neil becomes
        ' O''Neil. For each patient, the MED_GROUPING update is queued before the PATIENT reset
        ' and therefore runs first.
        SQL_Stmts.Add("UPDATE MED_GROUPING SET CONFIG = '" & SC.Rdr(1).ToString.Replace("'", "''") & "' WHERE IDNO = " & SC.Rdr(0).ToString)
        SQL_Stmts.Add("UPDATE PATIENT SET CONFIG_NAME = '-- Standard --' WHERE IDNO = " & SC.Rdr(0).ToString)
      End While

      If SC.Rdr IsNot Nothing Then SC.Rdr.Close()

      ' Each statement runs in its own Try with no transaction. A failure is logged, the loop
      ' continues, and earlier updates stay applied.
      For Cnt = 0 To SQL_Stmts.Count - 1
        Try
          SC.Cmd.CommandText = SQL_Stmts(Cnt)
          SC.Cmd.ExecuteNonQuery()
        Catch MyEx As Exception
          Send_Error(System.Reflection.MethodInfo.GetCurrentMethod.Name, SC.Cmd.CommandText, MyEx.Message)
        End Try
      Next

      SC.Conn.Close()

    End If

    SC.Dispose()

  End Sub

  ''' <summary>
  ''' Runs the same two steps against History_DataBase and then Archive_DataBase. First, timestamps
  ''' of history rows with PTL_FILLED = 'Y' mark matching VFA_PAGES rows as FILLED. Then every
  ''' PACK_GUID of a filled page marks its VFA_BLISTER rows as PACKED. Each pass runs only if its
  ''' connection opens.
  ''' </summary>
  Public Sub Migrate_PTL_FILLED(Optional PortNo As Integer = -1)
    If PortNo = -1 Then PortNo = MySQL_Auth.Port
    Dim SC As New SQL_Connectors(1)

    Dim SQL_Stmts As New List(Of String)

    If OpenConnection_Port(SC.Conn, History_DataBase, PortNo) Then

      SC.Cmd.CommandText = "Select distinct call_tstmp from history where PTL_FILLED = 'Y'"
      Try
        SC.Rdr = SC.Cmd.ExecuteReader

        While SC.Rdr.Read
          ' Each timestamp is reformatted with hundredths of a second as text to compare against
          ' TSTAMP in the IN list.
          SQL_Stmts.Add(Format(Cmn_NonSQL.Return_Date(SC.Rdr(0)), "yyyy-MM-dd HH:mm:ss.ff"))
        End While

        If SC.Rdr IsNot Nothing Then SC.Rdr.Close()

        ' The count check avoids sending an empty "()" IN list. For two stamps S1 and S2, the
        ' clause is ('S1','S2').
        If SQL_Stmts.Count > 0 Then
          Dim In_Clause As String = ""

          For Cnt = 0 To SQL_Stmts.Count - 1
            In_Clause &= "'" & SQL_Stmts(Cnt) & "',"
          Next
          In_Clause = "(" & In_Clause.TrimEnd(",") & ")"

          SC.Cmd.CommandText = "UPDATE VFA_PAGES SET FILLED = 'Y' WHERE TSTAMP in " & In_Clause
          SC.Cmd.ExecuteNonQuery()

        End If

      Catch MyEx As Exception
        Send_Error(System.Reflection.MethodInfo.GetCurrentMethod.Name, SC.Cmd.CommandText, MyEx.Message)
        ' Closing any reader left open lets the second step still run on the same connection after
        ' a failure.
        If SC.Rdr IsNot Nothing AndAlso Not SC.Rdr.IsClosed Then SC.Rdr.Close()
      End Try

      Dim GUIDS_To_Update As New List(Of String)
      ' This step runs even if the first one failed. It covers every page already marked FILLED,
      ' not only the ones updated just now.
      SC.Cmd.CommandText = "SELECT DISTINCT PACK_GUID FROM VFA_PAGES where FILLED = 'Y'"
      Try
        SC.Rdr = SC.Cmd.ExecuteReader
        While SC.Rdr.Read
          GUIDS_To_Update.Add(SC.Rdr(0))
        End While
        If SC.Rdr IsNot Nothing Then SC.Rdr.Close()

        ' Each GUID is updated by its own statement. An error stops the remaining GUIDs, but
        ' updates already run stay applied.
        For Cnt = 0 To GUIDS_To_Update.Count - 1
          SC.Cmd.CommandText = "UPDATE VFA_BLISTER SET PACKED = 'Y' WHERE PACK_GUID = '" & GUIDS_To_Update(Cnt).Replace("'", "''") & "'"
          SC.Cmd.ExecuteNonQuery()
        Next
      Catch MyEx As Exception
        Send_Error(System.Reflection.MethodInfo.GetCurrentMethod.Name, SC.Cmd.CommandText, MyEx.Message)
        If SC.Rdr IsNot Nothing AndAlso Not SC.Rdr.IsClosed Then SC.Rdr.Close()
      End Try

      SC.Conn.Close()

    End If

    ' The list is cleared so that the archive pass uses only timestamps read from the archive.
    SQL_Stmts.Clear()
    ' This repeats the history pass on the archive database, reusing the same connector and
    ' command.
    If OpenConnection_Port(SC.Conn, Archive_DataBase, PortNo) Then

      SC.Cmd.CommandText = "Select distinct call_tstmp from history where PTL_FILLED = 'Y'"
      Try
        SC.Rdr = SC.Cmd.ExecuteReader

        While SC.Rdr.Read
          SQL_Stmts.Add(Format(Cmn_NonSQL.Return_Date(SC.Rdr(0)), "yyyy-MM-dd HH:mm:ss.ff"))
        End While

        If SC.Rdr IsNot Nothing Then SC.Rdr.Close()

        If SQL_Stmts.Count > 0 Then
          Dim In_Clause As String = ""

          For Cnt = 0 To SQL_Stmts.Count - 1
            In_Clause &= "'" & SQL_Stmts(Cnt) & "',"
          Next
          In_Clause = "(" & In_Clause.TrimEnd(",") & ")"

          SC.Cmd.CommandText = "UPDATE VFA_PAGES SET FILLED = 'Y' WHERE TSTAMP in " & In_Clause
          SC.Cmd.ExecuteNonQuery()

        End If

      Catch MyEx As Exception
        Send_Error(System.Reflection.MethodInfo.GetCurrentMethod.Name, SC.Cmd.CommandText, MyEx.Message)
        If SC.Rdr IsNot Nothing AndAlso Not SC.Rdr.IsClosed Then SC.Rdr.Close()
      End Try

      Dim GUIDS_To_Update As New List(Of String)
      SC.Cmd.CommandText = "SELECT DISTINCT PACK_GUID FROM VFA_PAGES where FILLED = 'Y'"
      Try
        SC.Rdr = SC.Cmd.ExecuteReader
        While SC.Rdr.Read
          GUIDS_To_Update.Add(SC.Rdr(0))
        End While
        If SC.Rdr IsNot Nothing Then SC.Rdr.Close()

        For Cnt = 0 To GUIDS_To_Update.Count - 1
          SC.Cmd.CommandText = "UPDATE VFA_BLISTER SET PACKED = 'Y' WHERE PACK_GUID = '" & GUIDS_To_Update(Cnt).Replace("'", "''") & "'"
          SC.Cmd.ExecuteNonQuery()
        Next
      Catch MyEx As Exception
        Send_Error(System.Reflection.MethodInfo.GetCurrentMethod.Name, SC.Cmd.CommandText, MyEx.Message)
        If SC.Rdr IsNot Nothing AndAlso Not SC.Rdr.IsClosed Then SC.Rdr.Close()
      End Try

      SC.Conn.Close()
    End If

    SC.Dispose()

  End Sub

End Class
