' Handles two import tasks against the patient database: deleting patients whose IDNO is not in a
' supplied list, and updating one patient row with only the fields that changed. Both methods
' create an SQL_Connectors for the Shadow_Minder database and open its connection through
' OpenConnection2 on Manual_Interface_DataBase. Both report back in an Import_Return_Struc
' carrying Success, Warning_Msg, affected-row counts and the IDNOS touched. The delete method
' reads the doomed rows first, deletes inside one transaction, then writes log entries. The update
' method builds its SQL from field-by-field comparisons and runs nothing when no field differs.
Imports System.Data.SQLite
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.DateAndTime
Imports Amazon
Imports Amazon.Translate
Imports Amazon.Translate.Model
Partial Public Class SQL_Cls
    Implements IDisposable

    ''' <summary>
    ''' Returns IDNOS holding every patient found by the first SELECT, whether or not the deletes
    ''' later succeed; Patients_Affected and Meds_Affected come from the DELETE row counts.
    ''' </summary>
    Public Function Delete_Orphan_Patients(idnos As List(Of Integer), USerid As String) As Non_SQL.Import_Return_Struc
        Dim I As Integer
        Dim A As SQL_Cls.SQL_Connectors
        Dim Z As String
        Dim Return_Data As Non_SQL.Import_Return_Struc
        Dim DelPat_List As List(Of Deleted_Patient_List_Struc)
        Dim DelPat As Deleted_Patient_List_Struc
        Dim DelMed_List As List(Of Deleted_Med_List_Struc)
        Dim DelMed As Deleted_Med_List_Struc
        Dim LogID As Integer
        A = New SQL_Cls.SQL_Connectors(SQL_Cls.SQL_Connectors.Database.Shadow_Minder)
        ' Assigning Nothing resets every field of the returned structure to its default before the
        ' explicit values below are set.
        Return_Data = Nothing
        DelPat_List = New List(Of Deleted_Patient_List_Struc)
        DelMed_List = New List(Of Deleted_Med_List_Struc)
        LogID = -1
        Return_Data.Warning_Msg = ""
        Return_Data.Success = True
        Return_Data.Patients_Affected = 0
        Return_Data.Meds_Affected = 0
        Return_Data.IDNOS = New List(Of Integer)
        ' When the connection cannot be opened, nothing is read or deleted and the method returns
        ' Success False with a fixed message.
        If OpenConnection2(A.Conn, Manual_Interface_DataBase, True, True) = True Then
            ' One WHERE clause is shared by every SELECT and DELETE below, so all of them hit the
            ' same IDNO set. For example, idnos {5, 12} gives " WHERE IDNO NOT IN (5,12,-9999)".
            Z = " WHERE IDNO NOT IN ("
            For I = 0 To idnos.Count - 1
                Z &= idnos.Item(I).ToString & ","
            Next
            ' The trailing -9999 keeps the IN list from ending with a comma or being empty. With
            ' an empty idnos list the clause is "NOT IN (-9999)", which matches every patient
            ' whose IDNO is not -9999.
            Z &= "-9999)"
            A.Cmd.CommandText = " SELECT IDNO, LASTNAME, FIRSTNAME FROM PATIENT"
            A.Cmd.CommandText &= Z
            ' Names are read before the DELETE runs because the rows are gone afterwards and are
            ' needed for the log text.
            A.Rdr = A.Cmd.ExecuteReader
            While A.Rdr.Read = True
                DelPat.IDNO = A.Rdr.Item(0)
                Return_Data.IDNOS.Add(A.Rdr.Item(0))

                DelPat.LastName = A.Rdr.Item(1)
                DelPat.FirstName = A.Rdr.Item(2)
                DelPat_List.Add(DelPat)
            End While
            If A.Rdr IsNot Nothing Then A.Rdr.Close()

            ' Meds are captured the same way, so each one can be logged under its owning patient
            ' once the rows are removed.
            A.Cmd.CommandText = " SELECT IDNO, RXNO, NAME FROM MEDS"
            A.Cmd.CommandText &= Z
            A.Rdr = A.Cmd.ExecuteReader
            While A.Rdr.Read = True
                DelMed.IDNO = A.Rdr.Item(0)
                DelMed.RXNO = A.Rdr.Item(1)
                DelMed.RXName = A.Rdr.Item(2)
                DelMed_List.Add(DelMed)
            End While
            If A.Rdr IsNot Nothing Then A.Rdr.Close()

            ' The transaction starts only after both readers are closed. It covers the three
            ' deletes, so a failure in any of them rolls back all three.
            A.Trx = A.Conn.BeginTransaction
            A.Cmd.Transaction = A.Trx

            A.Cmd.CommandText = " DELETE FROM PATIENT"
            A.Cmd.CommandText &= Z
            Try
                Return_Data.Patients_Affected = A.Cmd.ExecuteNonQuery()
            Catch ex As Exception
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, A.Cmd.CommandText, ex.Message)
                Return_Data.Success = False
                Return_Data.Warning_Msg = ex.Message
                ' Each failure path logs through Send_Error, marks failure and jumps to XIT. That
                ' jump skips both the remaining deletes and the log writing.
                GoTo XIT
            End Try

            A.Cmd.CommandText = " DELETE FROM PATIENT_PHOTOS"
            A.Cmd.CommandText &= Z
            Try
                A.Cmd.ExecuteNonQuery()
            Catch ex As Exception
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, A.Cmd.CommandText, ex.Message)
                Return_Data.Success = False
                Return_Data.Warning_Msg = ex.Message
                GoTo XIT
            End Try

            A.Cmd.CommandText = " DELETE FROM MEDS"
            A.Cmd.CommandText &= Z
            Try
                Return_Data.Meds_Affected = A.Cmd.ExecuteNonQuery()
            Catch ex As Exception
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, A.Cmd.CommandText, ex.Message)
                Return_Data.Success = False
                Return_Data.Warning_Msg = ex.Message
                GoTo XIT
            End Try

            ' The log is written per patient: one header entry, then one detail line for each
            ' captured med with the same IDNO. The med list is scanned once per patient. Z is
            ' reused here as a text buffer, since the WHERE clause is no longer needed.
            If DelPat_List.Count > 0 Then
                For I = 0 To DelPat_List.Count - 1
                    Z = DelPat_List.Item(I).LastName & ", " & DelPat_List.Item(I).FirstName
                    LogID = Insert_Log(DelPat_List.Item(I).IDNO, "ORPHAN PATIENT: " & Z, USerid, "IMPORT")
                    Insert_Log_Details(LogID, "DELETE ORPHAN PATIENT", Z, "", Z)
                    If DelMed_List.Count > 0 Then
                        For X = 0 To DelMed_List.Count - 1
                            If DelMed_List.Item(X).IDNO = DelPat_List.Item(I).IDNO Then
                                Z = "Rx:" & DelMed_List.Item(X).RXNO & "  Med:" & DelMed_List.Item(X).RXName
                                Insert_Log_Details(LogID, "DELETE ORPHAN MED", Z, "", Z)
                            End If
                        Next
                    End If
                Next
            End If

XIT:
            ' Commit happens only when every delete succeeded. A failing Rollback is ignored so
            ' that the connection is still closed and the result is still returned.
            If Return_Data.Success = True Then
                A.Trx.Commit()
            Else
                Try
                    A.Trx.Rollback()
                Catch IEx As Exception
                End Try
            End If

            A.Conn.Close()
        Else
            Return_Data.Success = False
            Return_Data.Warning_Msg = "Unable to Open DB"
        End If

        ' The lists are cleared and the connector disposed on both the opened and the unopened
        ' path.
        DelPat_List.Clear()
        DelMed_List.Clear()
        A.Dispose()
        Return Return_Data
    End Function
    Public Function DO_Import_Update(PatientInfo As Non_SQL.Patient_Info_Struc, Old_Patient_Info As Non_SQL.Patient_Info_Struc) As Non_SQL.Import_Return_Struc
        Dim Num_Fields As Integer
        Dim StrSql As String
        Dim A As SQL_Cls.SQL_Connectors
        Dim Return_Data As Non_SQL.Import_Return_Struc
        Dim Params As List(Of SQLiteParameter)
        Return_Data = Nothing
        ' Num_Fields counts the changed columns. It decides whether the database is opened at all,
        ' because LAST_TSTMP is always appended and does not count.
        Num_Fields = 0
        Params = New List(Of SQLiteParameter)

        StrSql = "UPDATE PATIENT SET "

        If PatientInfo.FirstName.Trim <> Old_Patient_Info.FirstName Then
            StrSql &= "FIRSTNAME = @FIRSTNAME,"
            Params.Add(New SQLiteParameter("@FIRSTNAME", PatientInfo.FirstName.Trim))
            Num_Fields += 1
        End If
        If PatientInfo.LastName.Trim <> Old_Patient_Info.LastName Then
            StrSql &= "LASTNAME = @LASTNAME,"
            Params.Add(New SQLiteParameter("@LASTNAME", PatientInfo.LastName.Trim))
            Num_Fields += 1
        End If
        If PatientInfo.BIRTHNAME.Trim <> Old_Patient_Info.BIRTHNAME Then
            StrSql &= "BIRTHNAME = @BIRTHNAME,"
            Params.Add(New SQLiteParameter("@BIRTHNAME", PatientInfo.BIRTHNAME))
            Num_Fields += 1
        End If
        If PatientInfo.FileNo.Trim <> Old_Patient_Info.FileNo Then
            StrSql &= "PID = @PID,"
            Params.Add(New SQLiteParameter("@PID", PatientInfo.FileNo))
            Num_Fields += 1
        End If
        ' Both dates go through Cmn_NonSQL.Return_Date with the same #12/31/2099# argument and are
        ' compared as yyyy-MM-dd text, so a difference only in time of day is not a change. The
        ' value written is PatientInfo.BIRTHDATE formatted directly.
        If Format(Cmn_NonSQL.Return_Date(PatientInfo.BIRTHDATE, #12/31/2099#), "yyyy-MM-dd") <> Format(Cmn_NonSQL.Return_Date(Old_Patient_Info.BIRTHDATE, #12/31/2099#), "yyyy-MM-dd") Then
            StrSql &= "BIRTHDATE = @BIRTHDATE,"
            Params.Add(New SQLiteParameter("@BIRTHDATE", Format(PatientInfo.BIRTHDATE, "yyyy-MM-dd")))
            Num_Fields += 1
        End If
        If PatientInfo.ADRESS1.Trim <> Old_Patient_Info.ADRESS1 Then
            StrSql &= "ADRESS1 = @ADRESS1,"
            Params.Add(New SQLiteParameter("@ADRESS1", PatientInfo.ADRESS1))
            Num_Fields += 1
        End If
        If PatientInfo.ADRESS2.Trim <> Old_Patient_Info.ADRESS2 Then
            StrSql &= "ADRESS2 = @ADRESS2,"
            Params.Add(New SQLiteParameter("@ADRESS2", PatientInfo.ADRESS2))
            Num_Fields += 1
        End If
        If PatientInfo.CITY.Trim <> Old_Patient_Info.CITY Then
            StrSql &= "CITY = @CITY,"
            Params.Add(New SQLiteParameter("@CITY", PatientInfo.CITY))
            Num_Fields += 1
        End If
        If PatientInfo.STATE.Trim <> Old_Patient_Info.STATE Then
            StrSql &= "STATE = @STATE,"
            Params.Add(New SQLiteParameter("@STATE", PatientInfo.STATE))
            Num_Fields += 1
        End If
        If PatientInfo.ZIP.Trim <> Old_Patient_Info.ZIP Then
            StrSql &= "ZIP = @ZIP,"
            Params.Add(New SQLiteParameter("@ZIP", PatientInfo.ZIP))
            Num_Fields += 1
        End If
        If PatientInfo.PHONE.Trim <> Old_Patient_Info.PHONE Then
            StrSql &= "PHONE = @PHONE,"
            Params.Add(New SQLiteParameter("@PHONE", PatientInfo.PHONE))
            Num_Fields += 1
        End If
        If PatientInfo.LOCATION.Trim <> Old_Patient_Info.LOCATION Then
            StrSql &= "LOCATION = @LOCATION,"
            Params.Add(New SQLiteParameter("@LOCATION", PatientInfo.LOCATION))
            Num_Fields += 1
        End If
        If PatientInfo.FACILITY_ID <> Old_Patient_Info.FACILITY_ID Then
            StrSql &= "FACILITY_ID = @FACILITY_ID,"
            Params.Add(New SQLiteParameter("@FACILITY_ID", PatientInfo.FACILITY_ID))
            Num_Fields += 1
        End If
        If PatientInfo.LANGUAGE <> Old_Patient_Info.LANGUAGE Then
            StrSql &= "LANGUAGE = @LANGUAGE,"
            Params.Add(New SQLiteParameter("@LANGUAGE", PatientInfo.LANGUAGE))
            Num_Fields += 1
        End If
        If PatientInfo.COMMENT.Trim <> Old_Patient_Info.COMMENT.Trim Then
            StrSql &= "COMMENT = @COMMENT,"
            Params.Add(New SQLiteParameter("@COMMENT", PatientInfo.COMMENT))
            Num_Fields += 1
        End If
        If PatientInfo.DIAGNOSIS.Trim <> Old_Patient_Info.DIAGNOSIS.Trim Then
            StrSql &= "DIAGNOSIS = @DIAGNOSIS,"
            Params.Add(New SQLiteParameter("@DIAGNOSIS", PatientInfo.DIAGNOSIS))
            Num_Fields += 1
        End If
        If PatientInfo.ALLERGIES.Trim <> Old_Patient_Info.ALLERGIES.Trim Then
            StrSql &= "ALLERGIES = @ALLERGIES,"
            Params.Add(New SQLiteParameter("@ALLERGIES", PatientInfo.ALLERGIES))
            Num_Fields += 1
        End If
        If PatientInfo.OTHER_INFO.Trim <> Old_Patient_Info.OTHER_INFO.Trim Then
            StrSql &= "OTHER_INFO = @OTHER_INFO,"
            Params.Add(New SQLiteParameter("@OTHER_INFO", PatientInfo.OTHER_INFO))
            Num_Fields += 1
        End If
        ' An empty SEX compares and writes as empty. The comparison is case-sensitive: "m" against
        ' a stored "M" counts as a change and writes "M".
        If Left(PatientInfo.SEX, 1) <> Old_Patient_Info.SEX Then
            StrSql &= "SEX = @SEX,"
            Params.Add(New SQLiteParameter("@SEX", Left(PatientInfo.SEX, 1).ToUpper))
            Num_Fields += 1
        End If
        If PatientInfo.PATIENT_DOCTOR.Trim <> Old_Patient_Info.PATIENT_DOCTOR Then
            StrSql &= "PATIENT_DOCTOR = @PATIENT_DOCTOR,"
            Params.Add(New SQLiteParameter("@PATIENT_DOCTOR", PatientInfo.PATIENT_DOCTOR.Trim))
            Num_Fields += 1
        End If
        If PatientInfo.DayCare.Trim <> Old_Patient_Info.DayCare Then
            StrSql &= "DAYCARE = @DAYCARE,"
            Params.Add(New SQLiteParameter("@DAYCARE", PatientInfo.DayCare.Trim))
            Num_Fields += 1
        End If
        If PatientInfo.Deep_Blister <> Old_Patient_Info.Deep_Blister Then
            StrSql &= "DEEP_BLIST = @DEEP_BLIST,"
            ' The value is stored as its ToString text, not as a numeric or boolean column value.
            Params.Add(New SQLiteParameter("@DEEP_BLIST", PatientInfo.Deep_Blister.ToString))
            Num_Fields += 1
        End If


        ' Every fragment above ends in a comma, and this always-present LAST_TSTMP assignment
        ' closes the SET list so no comma dangles. The timestamp carries hundredths of a second.
        ' For example, with only PHONE changed and IDNO 42, the SQL is "UPDATE PATIENT SET PHONE =
        ' @PHONE,LAST_TSTMP = '...' WHERE IDNO = 42".
        StrSql &= "LAST_TSTMP = '" & Format(Now, "yyyy-MM-dd HH:mm:ss.ff") & "' "
        StrSql &= "WHERE IDNO = " & PatientInfo.IDNO.ToString
        ' With no changed fields the method returns Success True, zero affected rows and an empty
        ' IDNOS without touching the database.
        Return_Data.Warning_Msg = ""
        Return_Data.Success = True
        Return_Data.IDNOS = New List(Of Integer)
        Return_Data.Patients_Affected = 0

        If Num_Fields > 0 Then
            A = New SQL_Cls.SQL_Connectors(SQL_Cls.SQL_Connectors.Database.Shadow_Minder)
            If OpenConnection2(A.Conn, Manual_Interface_DataBase, True, True) = True Then
                A.Cmd.CommandText = StrSql
                A.Cmd.Parameters.AddRange(Params.ToArray)
                Try
                    Return_Data.Patients_Affected = A.Cmd.ExecuteNonQuery()
                    ' The IDNO is added once ExecuteNonQuery returns, even if the returned row
                    ' count is zero because no row had that IDNO.
                    Return_Data.IDNOS.Add(PatientInfo.IDNO)
                Catch ex As Exception
                    Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, A.Cmd.CommandText, ex.Message)
                    Return_Data.Success = False
                    Return_Data.Warning_Msg = ex.Message
                End Try
                A.Conn.Close()
            Else
                Return_Data.Success = False
                Return_Data.Warning_Msg = "Unable to Open DB Connection"
            End If
            ' The connector is created and disposed only inside the Num_Fields > 0 branch, so A is
            ' never used when nothing changed.
            A.Dispose()
        End If

        Return Return_Data

    End Function


End Class
