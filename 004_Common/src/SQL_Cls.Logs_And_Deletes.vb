' Writes audit records of edits into the history database, and deletes rows and hands out pill
' numbers in the manual interface database. Each method creates its own SQL_Connectors(1), opens a
' connection, runs SQL built as literal text with single quotes doubled, then closes and disposes
' before returning, so no connection is shared between calls. Callers first get a header CHANGE_ID
' from Insert_Log or Insert_Log_Reuse and then pass it as Log_ID to Insert_Log_Details or
' Insert_Config_Log_Details. Either header method returns -1 when it cannot open the database, and
' the detail methods then write nothing. Delete_Orphan_Meds chains these steps: it deletes meds,
' opens a header and logs one detail row per deleted med. Most statement failures go to Send_Error
' rather than being thrown.
Imports System.Data.SQLite
Imports System.Data.SqlClient
Imports System.Security.Principal
Imports System.Security.AccessControl
Imports Common_Tasks
Partial Public Class SQL_Cls
    Implements IDisposable
    ''' <summary>
    ''' Writes one CFG_LOG_DETAILS row per changed config field under Log_ID, inside one transaction
    ''' on the history database. PortNo -1 means MySQL_Auth.Port is used.
    ''' </summary>
    Public Sub Insert_Config_Log_Details(Log_ID As Integer, Changes As List(Of Non_SQL.Config_Change_Struct), Optional PortNo As Integer = -1)
        Dim OldVal As String
        Dim NewVal As String
        Dim Sub_ID_No As Integer = 1
        If PortNo = -1 Then PortNo = MySQL_Auth.Port
        Dim SQL_Con As New SQL_Connectors(1)
        If OpenConnection_Port(SQL_Con.Conn, History_DataBase, PortNo) = False Then
            SQL_Con.Dispose()
            Exit Sub
        End If
        SQL_Con.Cmd.Connection = SQL_Con.Conn
        ' Sub-change numbers run across the whole table, not per Log_ID. Example: if the table's
        ' highest SUB_CHANGE_ID is 41, this call's rows get 42, 43 and so on. An empty table
        ' yields COALESCE 1, so numbering starts at 2. A failed query falls back to starting at 1.
        SQL_Con.Cmd.CommandText = "SELECT COALESCE(MAX(SUB_CHANGE_ID),1) FROM CFG_LOG_DETAILS"
        Try
            Sub_ID_No = SQL_Con.Cmd.ExecuteScalar + 1
            If Sub_ID_No.Equals(DBNull.Value) Then Sub_ID_No = 1
        Catch ex As Exception
            Sub_ID_No = 1
        End Try
        Try
            ' All detail rows are committed together at the end of the method, not one by one.
            SQL_Con.Trx = SQL_Con.Conn.BeginTransaction
            SQL_Con.Cmd.Transaction = SQL_Con.Trx
        Catch ex As Exception
            Send_Error(System.Reflection.MethodInfo.GetCurrentMethod.Name, SQL_Con.Cmd.CommandText, "Cannot Start Transaction for Cfg Log Details")
        End Try
        For i = 0 To Changes.Count - 1
            OldVal = Changes(i).Old_Value
            NewVal = Changes(i).New_Value
            ' Nothing values are replaced with placeholder text so the ToUpper and Trim comparison
            ' below cannot fail on a null string.
            If OldVal Is Nothing Then OldVal = " <Nothing>"
            If NewVal Is Nothing Then NewVal = "<Nothing>"
            ' A row is written only when the values differ after upper-casing and trimming, Log_ID
            ' is a real header, and the field name does not start with "LAST". Example: "abc "
            ' against "ABC" is skipped as unchanged.
            If OldVal.ToUpper.Trim <> NewVal.ToUpper.Trim And Log_ID <> -1 And Changes(i).Field.StartsWith("LAST") = False Then
                SQL_Con.Cmd.CommandText = "INSERT INTO CFG_LOG_DETAILS (CHANGE_ID, SUB_CHANGE_ID, FIELD, COMPONENT, SUB_COMPONENT, OLD_VALUE, NEW_VALUE) VALUES ("
                SQL_Con.Cmd.CommandText &= Log_ID.ToString & ","
                SQL_Con.Cmd.CommandText &= Sub_ID_No.ToString & ","
                SQL_Con.Cmd.CommandText &= "'" & Changes(i).Field.ToString.Replace("'", "''") & "',"
                SQL_Con.Cmd.CommandText &= "'" & Changes(i).Component.ToString.Replace("'", "''") & "',"
                SQL_Con.Cmd.CommandText &= "'" & Changes(i).Sub_Component.ToString.Replace("'", "''") & "',"
                SQL_Con.Cmd.CommandText &= "'" & OldVal.ToString.Replace("'", "''") & "',"
                SQL_Con.Cmd.CommandText &= "'" & NewVal.ToString.Replace("'", "''") & "')"
                Try
                    SQL_Con.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Send_Error(System.Reflection.MethodInfo.GetCurrentMethod.Name, SQL_Con.Cmd.CommandText, ex.Message)
                End Try
                ' The counter advances only for changes that reach the insert, so skipped changes
                ' leave no gap in SUB_CHANGE_ID.
                Sub_ID_No += 1
            End If
        Next
        SQL_Con.Trx.Commit()
        SQL_Con.Conn.Close()
        SQL_Con.Dispose()
    End Sub
    ''' <summary>
    ''' Always creates a new MANUAL_LOG header stamped with this computer's name and the local time,
    ''' and returns its CHANGE_ID. It returns -1 if the history database cannot be opened.
    ''' </summary>
    Public Function Insert_Log(IDNO As Integer, Patient As String, User As String, Source As String) As Integer
        Dim Change_ID As Integer = -1
        Dim SQL_Con As New SQL_Connectors(1)
        If OpenConnection2(SQL_Con.Conn, History_DataBase, True, True) = False Then
            SQL_Con.Dispose()
            Return -1
            Exit Function
        End If
        ' The next ID is the table maximum plus one. Example: max 17 gives 18. On an empty table
        ' MAX returns NULL, CInt throws, and the catch uses 1.
        SQL_Con.Cmd.CommandText = "SELECT MAX(CHANGE_ID) FROM MANUAL_LOG"
        Try
            Change_ID = CInt(SQL_Con.Cmd.ExecuteScalar) + 1
        Catch ex As Exception
            Change_ID = 1
        End Try
        SQL_Con.Cmd.CommandText = "INSERT INTO MANUAL_LOG (CHANGE_ID, IDNO, USERID, PC_NAME, PATIENT_NAME, SOURCE, TSTMP) " &
            " VALUES ("
        SQL_Con.Cmd.CommandText += Change_ID.ToString & ","
        SQL_Con.Cmd.CommandText += IDNO.ToString & ","
        SQL_Con.Cmd.CommandText += "'" & User.Replace("'", "''") & "',"
        SQL_Con.Cmd.CommandText += "'" & My.Computer.Name.Replace("'", "''") & "',"
        SQL_Con.Cmd.CommandText += "'" & Patient.Replace("'", "''") & "',"
        SQL_Con.Cmd.CommandText += "'" & Source.Replace("'", "''") & "','"
        ' TSTMP is stored as local-time text in yyyy-MM-dd HH:mm:ss form. Insert_Log_Reuse reads
        ' this column back for its two-minute check.
        SQL_Con.Cmd.CommandText += Format(Now, "yyyy-MM-dd HH:mm:ss") & "')"
        Try
            SQL_Con.Cmd.ExecuteNonQuery()
        Catch ex As Exception
            Send_Error(System.Reflection.MethodInfo.GetCurrentMethod.Name, SQL_Con.Cmd.CommandText, ex.Message)
        End Try
        SQL_Con.Conn.Close()
        SQL_Con.Dispose()
        ' The ID is returned even if the insert failed and was only reported, so the value alone
        ' does not show whether the header row exists.
        Return Change_ID
    End Function
    ''' <summary>
    ''' Groups edits under one header. A new header is made only when the patient changed, IDNO is
    ''' 0, or the last header is more than 2 minutes old. Otherwise it returns the last header's ID.
    ''' </summary>
    Public Function Insert_Log_Reuse(IDNO As Integer, Patient As String, User As String, Source As String) As Integer
        Dim Change_ID As Integer = -1
        Dim Last_Patient As Integer = -1
        Dim Last_TimeStamp As Date
        Dim SQL_Con As New SQL_Connectors(1)
        If OpenConnection2(SQL_Con.Conn, History_DataBase, True, True) = False Then
            SQL_Con.Dispose()
            Return -1
            Exit Function
        End If
        SQL_Con.Cmd.CommandText = "SELECT MAX(CHANGE_ID) FROM MANUAL_LOG"
        Try
            ' On an empty table the NULL maximum cannot convert to Integer, so Change_ID becomes 0
            ' and the first header created below is 1.
            Change_ID = SQL_Con.Cmd.ExecuteScalar
        Catch ex As Exception
            Change_ID = 0
        End Try
        ' Reads the newest header only. If no row comes back, Last_Patient stays -1 and
        ' Last_TimeStamp keeps Date's default value, so the test below always creates a new
        ' header.
        SQL_Con.Cmd.CommandText = "SELECT IDNO, TSTMP FROM MANUAL_LOG WHERE CHANGE_ID = " & Change_ID.ToString
        SQL_Con.Rdr = SQL_Con.Cmd.ExecuteReader
        If SQL_Con.Rdr.Read Then
            Last_Patient = SQL_Con.Rdr.Item(0)
            Last_TimeStamp = Cmn_NonSQL.Return_Date(SQL_Con.Rdr.Item(1))
        End If
        If SQL_Con.Rdr IsNot Nothing Then SQL_Con.Rdr.Close()
        ' Example: the same patient was last logged at 10:00:00. At 10:01:30 the call returns that
        ' header's ID; at 10:02:30 it creates a new header.
        If (Last_Patient <> IDNO) Or (IDNO = 0) Or (Last_TimeStamp < Now.AddMinutes(-2)) Then
            ' A new header takes max plus one. When the test fails, Change_ID is still the newest
            ' existing header's ID, and that is what the caller gets.
            Change_ID += 1
            SQL_Con.Cmd.CommandText = "INSERT INTO MANUAL_LOG (CHANGE_ID, IDNO, USERID, PC_NAME, PATIENT_NAME, SOURCE, TSTMP) " &
                " VALUES ("
            SQL_Con.Cmd.CommandText += Change_ID.ToString & ","
            SQL_Con.Cmd.CommandText += IDNO.ToString & ","
            SQL_Con.Cmd.CommandText += "'" & User.Replace("'", "''") & "',"
            SQL_Con.Cmd.CommandText += "'" & My.Computer.Name.Replace("'", "''") & "',"
            SQL_Con.Cmd.CommandText += "'" & Patient.Replace("'", "''") & "',"
            SQL_Con.Cmd.CommandText += "'" & Source.Replace("'", "''") & "','"
            SQL_Con.Cmd.CommandText += Format(Now, "yyyy-MM-dd HH:mm:ss") & "')"
            Try
                SQL_Con.Cmd.ExecuteNonQuery()
            Catch ex As Exception
                Send_Error(System.Reflection.MethodInfo.GetCurrentMethod.Name, SQL_Con.Cmd.CommandText, ex.Message)
            End Try
        End If
        SQL_Con.Conn.Close()
        SQL_Con.Dispose()
        Return Change_ID
    End Function
    ''' <summary>
    ''' Writes one MANUAL_LOG_DETAILS row under Log_ID, with Detail_info stored in REFERENCE. Both
    ''' checks run before any connection is opened, so unchanged values or a -1 Log_ID cost nothing.
    ''' </summary>
    Public Sub Insert_Log_Details(Log_ID As Integer, Field As String, Old_Value As String, New_Value As String, Detail_info As String)
        If Old_Value Is Nothing Then Old_Value = "<Nothing>"
        If New_Value Is Nothing Then New_Value = "<Nothing>"
        ' The comparison ignores case and surrounding spaces. Example: "Yes" against " YES" writes
        ' no row. A Nothing value against a real value is logged as "<Nothing>".
        If Old_Value.ToUpper.Trim = New_Value.ToUpper.Trim Then Exit Sub
        If Log_ID = -1 Then Exit Sub
        Dim SQL_Con As New SQL_Connectors(1)
        If OpenConnection2(SQL_Con.Conn, History_DataBase, True, True) = False Then
            SQL_Con.Dispose()
            Exit Sub
        End If
        SQL_Con.Cmd.Connection = SQL_Con.Conn
        SQL_Con.Cmd.CommandText = "INSERT INTO MANUAL_LOG_DETAILS (CHANGE_ID, REFERENCE, FIELD, OLD_VALUE, NEW_VALUE) VALUES ("
        SQL_Con.Cmd.CommandText += Log_ID.ToString & ","
        SQL_Con.Cmd.CommandText += "'" & Detail_info.ToString.Replace("'", "''") & "',"
        SQL_Con.Cmd.CommandText += "'" & Field.ToString.Replace("'", "''") & "',"
        SQL_Con.Cmd.CommandText += "'" & Old_Value.ToString.Replace("'", "''") & "',"
        SQL_Con.Cmd.CommandText += "'" & New_Value.ToString.Replace("'", "''") & "')"
        Try
            SQL_Con.Cmd.ExecuteNonQuery()
        Catch ex As Exception
            Send_Error(System.Reflection.MethodInfo.GetCurrentMethod.Name, SQL_Con.Cmd.CommandText, ex.Message)
        End Try
        SQL_Con.Conn.Close()
        SQL_Con.Dispose()
    End Sub
    ''' <summary>
    ''' Stores the value under the common config key "IMPORT OPTION", passing the remaining
    ''' arguments to Save_Common_Config_Element exactly as shown.
    ''' </summary>
    Public Sub Save_Import_Option(Imp_Option As String)
        Save_Common_Config_Element("IMPORT OPTION", Imp_Option, 0, "Y", "", True, -1)
    End Sub
    ''' <summary>
    ''' Returns the next pill number for patient ID and records it in NEXTPILL, all in one
    ''' transaction on the manual interface database. It returns 0 if that database cannot be
    ''' opened.
    ''' </summary>
    Public Function Get_Next_Pill_No(ID As Integer) As Integer
        Dim SQL_Con As New SQL_Connectors(1)
        Dim ReturnPill As Integer = 0
        Dim NewPill As Boolean = False
        If OpenConnection2(SQL_Con.Conn, Manual_Interface_DataBase, True, True) = False Then
            SQL_Con.Dispose()
            Return 0
            Exit Function
        End If
        SQL_Con.Trx = SQL_Con.Conn.BeginTransaction
        SQL_Con.Cmd.Transaction = SQL_Con.Trx
        SQL_Con.Cmd.CommandText = "SELECT PILL_NO FROM NEXTPILL WHERE IDNO = " & ID.ToString
        SQL_Con.Rdr = SQL_Con.Cmd.ExecuteReader
        If SQL_Con.Rdr.Read Then
            ' An existing counter row gives its stored number plus one. With no row, the method
            ' starts from 1 and flags that a row must be created.
            ReturnPill = SQL_Con.Rdr.Item(0) + 1
        Else
            NewPill = True
            ReturnPill = 1
        End If
        If SQL_Con.Rdr IsNot Nothing Then SQL_Con.Rdr.Close()
        SQL_Con.Cmd.CommandText = "SELECT COALESCE(MAX(PILL_NO),0) FROM MEDS WHERE IDNO = " & ID.ToString
        ' The result is never below the highest number already used in MEDS. Example: NEXTPILL
        ' holds 5 and the MEDS maximum is 8, so the result is Max(9, 6) = 9, and 9 is stored. A
        ' patient with no counter row and no meds gets Max(1, 1) = 1.
        ReturnPill = Math.Max(SQL_Con.Cmd.ExecuteScalar + 1, ReturnPill)
        Try
            If NewPill = True Then
                ' Deleting before inserting leaves exactly one NEXTPILL row for this IDNO.
                SQL_Con.Cmd.CommandText = "DELETE FROM NEXTPILL WHERE IDNO = " & ID.ToString
                SQL_Con.Cmd.ExecuteNonQuery()
                SQL_Con.Cmd.CommandText = "INSERT INTO NEXTPILL(IDNO, PILL_NO) VALUES (" & ID.ToString & "," & ReturnPill.ToString & ")"
                SQL_Con.Cmd.ExecuteNonQuery()
            Else
                SQL_Con.Cmd.CommandText = "UPDATE NEXTPILL SET PILL_NO =" & ReturnPill.ToString & " WHERE IDNO = " & ID.ToString
                SQL_Con.Cmd.ExecuteNonQuery()
            End If
        Catch ex As Exception
            ' If the write fails, the counter row is rebuilt by delete and insert with the same
            ' number, still inside the transaction.
            SQL_Con.Cmd.CommandText = "DELETE FROM NEXTPILL WHERE IDNO = " & ID.ToString
            SQL_Con.Cmd.ExecuteNonQuery()
            SQL_Con.Cmd.CommandText = "INSERT INTO NEXTPILL(IDNO, PILL_NO) VALUES (" & ID.ToString & "," & ReturnPill.ToString & ")"
            SQL_Con.Cmd.ExecuteNonQuery()
        End Try
        SQL_Con.Trx.Commit()
        SQL_Con.Conn.Close()
        SQL_Con.Dispose()
        Return ReturnPill
    End Function

    ''' <summary>
    ''' Deletes the patient row and, when asked, the patient's photos. IDNOS gets the ID whenever
    ''' the delete statement runs without an exception, even if it matched no row.
    ''' </summary>
    Public Function Delete_Patient_By_ID(ID As Integer, Delete_Photo As Boolean) As Non_SQL.Import_Return_Struc
        Dim Imp_Ret_Val As Non_SQL.Import_Return_Struc = Nothing
        Imp_Ret_Val.Warning_Msg = ""
        Imp_Ret_Val.Success = True
        Imp_Ret_Val.IDNOS = New List(Of Integer)
        Dim SQL_Con As New SQL_Connectors(1)
        Dim Ret As Integer
        If OpenConnection2(SQL_Con.Conn, Manual_Interface_DataBase, True, True) Then
            SQL_Con.Cmd.CommandText = " DELETE FROM PATIENT"
            SQL_Con.Cmd.CommandText &= " WHERE IDNO = " & ID.ToString
            Try
                Ret = SQL_Con.Cmd.ExecuteNonQuery
                Imp_Ret_Val.IDNOS.Add(ID)
            Catch ex As Exception
                Send_Error(System.Reflection.MethodInfo.GetCurrentMethod.Name, SQL_Con.Cmd.CommandText, ex.Message)
                Imp_Ret_Val.Success = False
                Imp_Ret_Val.Warning_Msg = ex.Message
            End Try
            ' A missing patient is not a failure. Success stays True and Warning_Msg reports the
            ' IDNO that was not found.
            If Ret = 0 AndAlso Imp_Ret_Val.Success Then
                Imp_Ret_Val.Success = True
                Imp_Ret_Val.Warning_Msg = "Patient not Found.  IDNO = " & ID.ToString
            End If
            ' A failed photo delete is reported through Send_Error but does not change Success or
            ' Warning_Msg.
            If Delete_Photo Then
                SQL_Con.Cmd.CommandText = " DELETE FROM PATIENT_PHOTOS WHERE IDNO = " & ID.ToString
                Try
                    Ret = SQL_Con.Cmd.ExecuteNonQuery
                Catch ex As Exception
                    Send_Error(System.Reflection.MethodInfo.GetCurrentMethod.Name, SQL_Con.Cmd.CommandText, ex.Message)
                End Try
            End If
            SQL_Con.Conn.Close()
        Else
            Imp_Ret_Val.Success = False
            Imp_Ret_Val.Warning_Msg = "Unable to Open DB"
        End If
        SQL_Con.Dispose()
        Return Imp_Ret_Val
    End Function
    ''' <summary>
    ''' Deletes one med identified by IDNO and PILL_NO. Meds_Affected holds the deleted row count, 0
    ''' when nothing matched. IDNOS is not set here.
    ''' </summary>
    Public Function Delete_Med_By_ID_And_No(ID As Integer, Med_No As Integer) As Non_SQL.Import_Return_Struc
        Dim Imp_Ret_Val As Non_SQL.Import_Return_Struc = Nothing
        Imp_Ret_Val.Warning_Msg = ""
        Imp_Ret_Val.Success = True
        Dim SQL_Con As New SQL_Connectors(1)
        If OpenConnection2(SQL_Con.Conn, Manual_Interface_DataBase, True, True) Then
            SQL_Con.Cmd.CommandText = " DELETE FROM MEDS"
            SQL_Con.Cmd.CommandText &= " WHERE IDNO = " & ID.ToString
            SQL_Con.Cmd.CommandText &= " AND PILL_NO = " & Med_No.ToString
            Try
                Imp_Ret_Val.Meds_Affected = SQL_Con.Cmd.ExecuteNonQuery
            Catch ex As Exception
                Send_Error(System.Reflection.MethodInfo.GetCurrentMethod.Name, SQL_Con.Cmd.CommandText, ex.Message)
                Imp_Ret_Val.Success = False
                Imp_Ret_Val.Warning_Msg = ex.Message
            End Try
            SQL_Con.Conn.Close()
        Else
            Imp_Ret_Val.Success = False
            Imp_Ret_Val.Warning_Msg = "Unable to Open DB"
        End If
        SQL_Con.Dispose()
        Return Imp_Ret_Val
    End Function

    ''' <summary>
    ''' Removes every MEDS row for the patient whatever its flags, unlike Delete_Orphan_Meds, which
    ''' keeps protected rows.
    ''' </summary>
    Public Function Delete_All_Patient_Meds(ID As Integer) As Non_SQL.Import_Return_Struc
        Dim Imp_Ret_Val As Non_SQL.Import_Return_Struc = Nothing
        Imp_Ret_Val.Warning_Msg = ""
        Imp_Ret_Val.Success = True
        Dim SQL_Con As New SQL_Connectors(1)
        If OpenConnection2(SQL_Con.Conn, Manual_Interface_DataBase, True, True) Then
            SQL_Con.Cmd.CommandText = " DELETE FROM MEDS"
            SQL_Con.Cmd.CommandText &= " WHERE IDNO = " & ID.ToString
            Try
                Imp_Ret_Val.Meds_Affected = SQL_Con.Cmd.ExecuteNonQuery
            Catch ex As Exception
                Send_Error(System.Reflection.MethodInfo.GetCurrentMethod.Name, SQL_Con.Cmd.CommandText, ex.Message)
                Imp_Ret_Val.Success = False
                Imp_Ret_Val.Warning_Msg = ex.Message
            End Try
            SQL_Con.Conn.Close()
        Else
            Imp_Ret_Val.Success = False
            Imp_Ret_Val.Warning_Msg = "Unable to Open DB"
        End If
        SQL_Con.Dispose()
        Return Imp_Ret_Val
    End Function
    ''' <summary>
    ''' Deletes the patient's meds whose pill numbers are absent from Med_Nos, as long as they pass
    ''' the eligibility filter. It first reads those meds so each deletion can be logged afterwards
    ''' under an "IMPORT" header.
    ''' </summary>
    Public Function Delete_Orphan_Meds(ID As Integer, Med_Nos As List(Of Integer), Userid As String) As Non_SQL.Import_Return_Struc
        Dim Imp_Ret_Val As Non_SQL.Import_Return_Struc = Nothing
        Dim Meds_Deleted As New List(Of Deleted_Med_List_Struc)
        Dim Med_Info As Deleted_Med_List_Struc
        Dim PatName As String = ""
        Dim MedInfo As String = ""
        Dim LogID As Integer
        Imp_Ret_Val.Warning_Msg = ""
        Imp_Ret_Val.Success = True
        Imp_Ret_Val.Meds_Affected = 0
        Imp_Ret_Val.Patients_Affected = 0
        Dim SQL_Con As New SQL_Connectors(1)
        If OpenConnection2(SQL_Con.Conn, Manual_Interface_DataBase, True, True) Then
            ' The list always ends with 9999, so the SQL stays valid with no trailing comma.
            ' Example: [3, 7] gives "NOT IN (3,7,9999)". An empty Med_Nos gives "NOT IN (9999)",
            ' which selects every eligible med below 500.
            Dim InString As String = " WHERE PILL_NO NOT IN ("
            For i = 0 To Med_Nos.Count - 1
                InString &= Med_Nos(i).ToString & ","
            Next
            InString &= "9999)"
            SQL_Con.Cmd.CommandText = " SELECT IDNO, RXNO, NAME FROM MEDS"
            SQL_Con.Cmd.CommandText &= InString
            ' Only meds that are not profile-only or manual, have KEEP 'N', and have a pill number
            ' below 500 are eligible, the same filter as the delete below.
            SQL_Con.Cmd.CommandText &= " AND PROFILE_ONLY <> 'Y' AND MANUAL_INPUT <> 'Y' AND KEEP ='N' AND PILL_NO < 500 AND IDNO = " & ID.ToString
            Try
                SQL_Con.Rdr = SQL_Con.Cmd.ExecuteReader
                While SQL_Con.Rdr.Read
                    Med_Info.IDNO = SQL_Con.Rdr(0)
                    Med_Info.RXNO = SQL_Con.Rdr(1)
                    Med_Info.RXName = SQL_Con.Rdr(2)
                    Meds_Deleted.Add(Med_Info)
                End While
                If SQL_Con.Rdr IsNot Nothing Then SQL_Con.Rdr.Close()
                SQL_Con.Cmd.CommandText = " SELECT LASTNAME,FIRSTNAME FROM PATIENT"
                SQL_Con.Cmd.CommandText &= " WHERE IDNO = " & ID.ToString()
                SQL_Con.Rdr = SQL_Con.Cmd.ExecuteReader
                If SQL_Con.Rdr.Read() Then
                    ' PatName takes the form "LAST, FIRST" and stays empty if no patient row
                    ' exists.
                    PatName = SQL_Con.Rdr(0).ToString & ", " & SQL_Con.Rdr(1)
                End If
                If SQL_Con.Rdr IsNot Nothing Then SQL_Con.Rdr.Close()
            Catch ex As Exception
                Send_Error(System.Reflection.MethodInfo.GetCurrentMethod.Name, SQL_Con.Cmd.CommandText, ex.Message)
                If SQL_Con.Rdr IsNot Nothing Then SQL_Con.Rdr.Close()
                Imp_Ret_Val.Success = False
                Imp_Ret_Val.Warning_Msg = ex.Message
                SQL_Con.Conn.Close()
                SQL_Con.Dispose()
                Return Imp_Ret_Val
            End Try
            ' The delete reuses the exact WHERE clause of the select, so the rows removed match
            ' the rows just collected for logging unless MEDS changed between the two statements.
            SQL_Con.Cmd.CommandText = " DELETE FROM MEDS"
            SQL_Con.Cmd.CommandText &= InString
            SQL_Con.Cmd.CommandText &= " AND PROFILE_ONLY <> 'Y' AND MANUAL_INPUT <> 'Y' AND KEEP ='N' AND PILL_NO < 500 AND IDNO = " & ID.ToString
            Try
                Imp_Ret_Val.Meds_Affected = SQL_Con.Cmd.ExecuteNonQuery
            Catch ex As Exception
                Send_Error(System.Reflection.MethodInfo.GetCurrentMethod.Name, SQL_Con.Cmd.CommandText, ex.Message)
                Imp_Ret_Val.Success = False
                Imp_Ret_Val.Warning_Msg = ex.Message
                SQL_Con.Conn.Close()
                SQL_Con.Dispose()
                Return Imp_Ret_Val
            End Try
            MedInfo = ""
            ' The header is created on the history database through its own connection, even when
            ' no med was deleted. Each detail call below also opens its own connection.
            LogID = Insert_Log(ID, PatName, Userid, "IMPORT")
            If Meds_Deleted.Count > 0 Then
                For i = 0 To Meds_Deleted.Count - 1
                    MedInfo = "Rx:" & Meds_Deleted(i).RXNO & "  Med:" & Meds_Deleted(i).RXName
                    ' The description is passed as the old value with an empty new value, so the
                    ' two always differ and Insert_Log_Details writes the row.
                    Insert_Log_Details(LogID, "DELETE ORPHAN MED", MedInfo, "", MedInfo)
                Next
            End If
            ' Patients_Affected is left at 0. Only Meds_Affected reports what this method deleted.
            SQL_Con.Conn.Close()
        Else
            Imp_Ret_Val.Success = False
            Imp_Ret_Val.Warning_Msg = "Unable to Open DB"
        End If
        SQL_Con.Dispose()
        Return Imp_Ret_Val
    End Function
End Class
