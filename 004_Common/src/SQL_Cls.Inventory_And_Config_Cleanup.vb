' Loads a tab-delimited inventory file into CMN_CONFIG rows and NDC batch/expiry fields, then
' deletes the file. It also checks for pending print files, returns the logo and icon resources,
' rewrites REPORTING settings, restarts a stopped local HL7 service, and builds a LAST_UPDT/NDC_NO
' filter fragment. Each database method opens its own SQL_Connectors connection on Config_DataBase
' or Drug_DataBase and closes it before returning. SQL is built by string concatenation, with
' every quoted text value having single quotes doubled. Methods that take a port use
' MySQL_Auth.Port when they are given -1.
Imports System.Collections.Concurrent
Imports System.Data.Common
Imports System.Data.SQLite
Imports System.Drawing
Imports System.IO
Imports System.Net.Http
Imports System.ServiceProcess
Imports Microsoft.Win32

Partial Public Class SQL_Cls : Implements IDisposable

    ''' <summary>
    ''' Reads the whole file and splits it on CR+LF, so each element is one record. The file is then
    ''' used in two passes: first to rebuild the TALVORIA INVENTORY config rows, then to update the
    ''' NDC table.
    ''' </summary>
    Public Sub Process_Talvoria_Inventory(ByVal Filename As String)
        Dim Cmd As New SQL_Connectors(1)
        Dim cqty As Integer

        If My.Computer.FileSystem.FileExists(Filename) Then

            Dim arr() As String = Nothing
            Dim line() As String = Nothing

            Try
                arr = Split(File.ReadAllText(Filename), vbCrLf)
                If arr.Length > 0 Then
                    If OpenConnection2(Cmd.Conn, Config_DataBase, True, True) Then
                        ' All earlier TALVORIA INVENTORY rows are removed first, so the file
                        ' replaces the whole set. There is no transaction, so each later insert
                        ' stands on its own.
                        Cmd.Cmd.CommandText = "DELETE FROM CMN_CONFIG WHERE ITEM = 'TALVORIA INVENTORY'"
                        Cmd.Cmd.ExecuteNonQuery()
                        For idx = 0 To arr.Length - 1
                            line = Split(arr(idx), vbTab)
                            ' Rows with fewer than three tab fields, or whose second field has
                            ' fewer than nine characters after trimming, are skipped. This drops
                            ' blank and short lines.
                            If line.Length >= 3 AndAlso line(1).Trim.Length >= 9 Then
                                ' A "#M" quantity and any quantity that CInt cannot convert are
                                ' both stored as -1. For example, "#M", "abc" and "" all give
                                ' VALUEINT -1.
                                If line(0).Trim = "#M" Then
                                    cqty = -1
                                Else
                                    Try
                                        cqty = CInt(line(0))
                                    Catch ex As Exception
                                        cqty = -1
                                    End Try
                                End If

                                Cmd.Cmd.CommandText = "INSERT INTO CMN_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP) VALUES ('TALVORIA INVENTORY','"
                                ' VALUECHAR is the first nine characters of field two, then "|",
                                ' then field three. For example, "12345678901" and "Aspirin" give
                                ' "123456789|Aspirin".
                                Cmd.Cmd.CommandText += line(1).Substring(0, 9).Replace("'", "''") & "|" & line(2).Replace("'", "''") & "'," & cqty.ToString() & ",'Y')"
                                Try
                                    Cmd.Cmd.ExecuteNonQuery()
                                Catch ex As Exception
                                    ' A failing row is reported through Send_Error with the SQL
                                    ' that failed, and the loop moves on to the next line.
                                    Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, Cmd.Cmd.CommandText, ex.Message)
                                End Try
                            End If
                        Next
                        Cmd.Conn.Close()
                    End If

                    If OpenConnection2(Cmd.Conn, Drug_DataBase, True, True) Then
                        For idx = 0 To arr.Length - 1
                            line = Split(arr(idx), vbTab)
                            ' Only records with exactly five fields and a non-blank batch (field
                            ' four) or expiry (field five) change the NDC table.
                            If line.Length = 5 AndAlso line(1).Trim.Length >= 9 AndAlso (line(3).Trim.Length > 0 Or line(4).Trim.Length > 0) Then
                                Cmd.Cmd.CommandText = "UPDATE NDC SET DRUG_BATCH = '" & line(3).Trim.Replace("'", "''") & "',"
                                ' The literal "00:00:00.0" is removed from the expiry before it is
                                ' trimmed, so a value with a zero time part keeps only its date
                                ' text.
                                Cmd.Cmd.CommandText += "DRUG_EXPIRY = '" & line(4).Replace("'", "''").Replace("00:00:00.0", "").Trim & "'"
                                ' The LIKE prefix updates every NDC row that begins with the nine
                                ' characters. For example, "123456789%" matches both 12345678901
                                ' and 12345678902.
                                Cmd.Cmd.CommandText += " WHERE NDC_NO LIKE '" & line(1).Substring(0, 9).Replace("'", "''") & "%'"
                                Try
                                    Cmd.Cmd.ExecuteNonQuery()
                                Catch ex As Exception
                                    Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, Cmd.Cmd.CommandText, ex.Message)
                                End Try
                            End If
                        Next
                        Cmd.Conn.Close()
                    End If
                    ' Runs after both passes whenever the split produced any elements, even if
                    ' neither connection opened.
                    Call Update_Config_Chg_Tstmp("C", -1)
                End If
            Catch ex As Exception
            End Try

            ' The file is deleted whatever happened above, including exceptions swallowed by the
            ' outer Try, so each file is processed once.
            Try
                My.Computer.FileSystem.DeleteFile(Filename)
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Returns True and shows a message if any of the eleven print or preview files exists in
    ''' DataDir. Callers should not start a new print when it returns True.
    ''' </summary>
    Public Function Print_In_Progress() As Boolean

        If My.Computer.FileSystem.FileExists(DataDir & Non_SQL.Zentaza_Std_File) _
            Or My.Computer.FileSystem.FileExists(DataDir & Non_SQL.DispManual) _
            Or My.Computer.FileSystem.FileExists(DataDir & Non_SQL.DispReprint) _
            Or My.Computer.FileSystem.FileExists(DataDir & Non_SQL.DispOrig) _
            Or My.Computer.FileSystem.FileExists(DataDir & Non_SQL.CfgPreview) _
            Or My.Computer.FileSystem.FileExists(DataDir & Non_SQL.DispMVR) _
            Or My.Computer.FileSystem.FileExists(DataDir & Non_SQL.DispMDC) _
            Or My.Computer.FileSystem.FileExists(DataDir & Non_SQL.DispCalendar) _
            Or My.Computer.FileSystem.FileExists(DataDir & Non_SQL.Disp_SNList) _
            Or My.Computer.FileSystem.FileExists(DataDir & Non_SQL.Hdr2ndFile) _
            Or My.Computer.FileSystem.FileExists(DataDir & Non_SQL.Interface_Converted_File) Then
            MsgBox("Printing in Progress.. Cannot submit a new Print request until previous Printout is completed.")
            Return True
        Else
            Return False
        End If

    End Function
    'This function gets the Zentaza logo and sets the TAG to the given value.
    Public Function Get_App_Logo(ByVal TagSet As String) As System.Drawing.Image

        Dim Cust_Logo As Bitmap = My.Resources.zentazaUSA
        ' The caller's value is stored in the bitmap's Tag before the bitmap is returned.
        Cust_Logo.Tag = TagSet
        Return Cust_Logo


    End Function

    Public Function Get_App_Icon(ByVal HD As Boolean) As System.Drawing.Icon
        Return My.Resources.favicon
    End Function

    ''' <summary>
    ''' Collapses rows in REPORTING that match on all five columns down to a single copy. For
    ''' example, three identical rows are all deleted and then one is inserted.
    ''' </summary>
    Public Sub Remove_Config_Duplicates(Optional ByVal Portno As Integer = -1)

        If Portno = -1 Then
            Portno = MySQL_Auth.Port
        End If

        Dim Cmd As SQL_Connectors = New SQL_Connectors(1)
        Dim deletees As List(Of String) = New List(Of String)()
        Dim inserts As List(Of String) = New List(Of String)()
        Dim sql As String = "INSERT INTO REPORTING ( CONFIG_NO, ITEM, VALUEINT, VALUECHAR, KEEP ) VALUES ("

        If OpenConnection_Port(Cmd.Conn, Config_DataBase, Portno) Then

            Try
                ' Grouping on every column finds only exact duplicates. Rows that differ in any
                ' column, including KEEP, are left alone.
                Cmd.Cmd.CommandText = " select config_no, item, valueint, valuechar, keep, count(*) from reporting"
                Cmd.Cmd.CommandText += " group by config_no, item, valueint, valuechar, keep"
                Cmd.Cmd.CommandText += " having count(*) > 1"
                Cmd.Rdr = Cmd.Cmd.ExecuteReader()
                While Cmd.Rdr.Read
                    ' For each duplicate group, one DELETE and one matching INSERT are built in
                    ' memory while the reader is still open.
                    deletees.Add("DELETE FROM REPORTING WHERE CONFIG_NO = " & Cmd.Rdr.Item(0).ToString() & " AND ITEM = '" & Cmd.Rdr.Item(1).ToString().Replace("'", "''") & "' AND VALUEINT = " & Cmd.Rdr.Item(2).ToString() & " AND VALUECHAR = '" & Cmd.Rdr.Item(3).ToString().Replace("'", "''") & "' AND KEEP = '" & Cmd.Rdr.Item(4).ToString().Replace("'", "''") & "'")
                    inserts.Add(sql & Cmd.Rdr.Item(0).ToString() & ",'" & Cmd.Rdr.Item(1).ToString().Replace("'", "''") & "'," & Cmd.Rdr.Item(2).ToString() & ",'" & Cmd.Rdr.Item(3).ToString().Replace("'", "''") & "','" & Cmd.Rdr.Item(4).ToString().Replace("'", "''") & "')")
                End While

                ' The reader has to be closed before other commands can run on the same
                ' connection.
                If Not (Cmd.Rdr Is Nothing) Then Cmd.Rdr.Close()
                Cmd.Trx = Cmd.Conn.BeginTransaction()
                Cmd.Cmd.Transaction = Cmd.Trx

                ' Deletes run before inserts, so the single restored copy is not removed by its
                ' own group's DELETE.
                For idx = 0 To deletees.Count - 1
                    Cmd.Cmd.CommandText = deletees(idx)
                    Cmd.Cmd.ExecuteNonQuery()
                Next

                For idx = 0 To inserts.Count - 1
                    Cmd.Cmd.CommandText = inserts(idx)
                    Cmd.Cmd.ExecuteNonQuery()
                Next

                ' Deletes and inserts commit together; a failure leaves the duplicates as they were.
                Cmd.Trx.Commit()

            Catch ex As Exception

            End Try

            Cmd.Conn.Close()
        End If

        deletees.Clear()
        inserts.Clear()
    End Sub

    ''' <summary>
    ''' Replaces the MAR ALL MEDS setting. Each config whose value is 'true' (case-insensitive,
    ''' trimmed) gets MAR ON HOLD, MAR PROFILE and MAR INVALID FORM rows set to 'True' with KEEP
    ''' 'N'.
    ''' </summary>
    Public Sub Remove_MAR_All_Meds(Optional ByVal Portno As Integer = -1)
        If Portno = -1 Then
            Portno = MySQL_Auth.Port
        End If
        Dim Cmd As New SQL_Connectors(1)
        Dim sqlstr As New List(Of String)
        If OpenConnection_Port(Cmd.Conn, Config_DataBase, Portno) Then

            Try
                Cmd.Cmd.CommandText = " SELECT CONFIG_NO FROM REPORTING"
                Cmd.Cmd.CommandText += " WHERE ITEM = 'MAR ALL MEDS' AND UPPER(TRIM(VALUECHAR)) = 'TRUE'"
                Cmd.Rdr = Cmd.Cmd.ExecuteReader
                While Cmd.Rdr.Read
                    sqlstr.Add("INSERT INTO REPORTING (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES ('MAR ON HOLD','True',0,'N'," & Cmd.Rdr.Item(0).ToString() & ")")
                    sqlstr.Add("INSERT INTO REPORTING (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES ('MAR PROFILE','True',0,'N'," & Cmd.Rdr.Item(0).ToString() & ")")
                    sqlstr.Add("INSERT INTO REPORTING (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES ('MAR INVALID FORM','True',0,'N'," & Cmd.Rdr.Item(0).ToString() & ")")
                End While
                If Not (Cmd.Rdr Is Nothing) Then Cmd.Rdr.Close()

            Catch ex As Exception

            End Try

            Try
                ' MAR TREATMENTS is added for every distinct CONFIG_NO of zero or more, whatever
                ' that config's MAR ALL MEDS value is.
                Cmd.Cmd.CommandText = " SELECT DISTINCT CONFIG_NO FROM REPORTING"
                Cmd.Cmd.CommandText += " WHERE CONFIG_NO >= 0"
                Cmd.Rdr = Cmd.Cmd.ExecuteReader
                While Cmd.Rdr.Read
                    sqlstr.Add("INSERT INTO REPORTING (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES ('MAR TREATMENTS','True',0,'N'," & Cmd.Rdr.Item(0).ToString() & ")")
                End While
                If Not (Cmd.Rdr Is Nothing) Then Cmd.Rdr.Close()

            Catch ex As Exception

            End Try

            ' Queued last, after the inserts. It removes every MAR ALL MEDS row, including rows
            ' that were not 'true'.
            sqlstr.Add("DELETE FROM REPORTING WHERE ITEM = 'MAR ALL MEDS'")
            Cmd.Trx = Cmd.Conn.BeginTransaction()
            Cmd.Cmd.Transaction = Cmd.Trx

            For idx = 0 To sqlstr.Count - 1
                Cmd.Cmd.CommandText = sqlstr.Item(idx)
                ' Each failing statement only shows a message box. The loop continues, and the
                ' commit below keeps whichever statements succeeded.
                Try
                    Cmd.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            Next

            Cmd.Trx.Commit()
            Cmd.Conn.Close()
        End If
        Cmd.Dispose()

    End Sub

    Public Sub Check_HL7_Service(ByVal HL7_Config As Non_SQL.HL7_Config_Struc, ByVal Interface_Name As String)
        ' The check runs only when the server name, trimmed and upper-cased, equals
        ' Cmn_NonSQL.LocalHost and the application's major version is at least 10.
        If MySQL_Auth.Server.ToUpper.Trim = Cmn_NonSQL.LocalHost And My.Application.Info.Version.Major >= 10 Then
            If Interface_Name.ToUpper.Contains("HL7") Then
                Try
                    Dim SC As New System.ServiceProcess.ServiceController("Zentaza_HL7_Service")
                    If SC.Status <> ServiceProcess.ServiceControllerStatus.Running Then 'Checks the HL7 Service to see if it is stopped or paused.  If so, restart it.
                        Log_HL7_Debug("Service Stopped.  Restarting Service", 1)
                        SC.Start()
                        System.Threading.Thread.Sleep(3000)
                        SC.Dispose()
                        ' A new ServiceController is created so that Status is read fresh after
                        ' the 3-second wait, instead of the value the first instance already
                        ' holds.
                        SC = New System.ServiceProcess.ServiceController("Zentaza_HL7_Service")
                        If SC.Status = ServiceProcess.ServiceControllerStatus.Running Then
                            Log_HL7_Debug("Service successfully started", 1)
                        Else
                            Log_HL7_Debug("Service Failed to Restart", 1)
                        End If
                    End If
                    SC.Dispose()
                Catch ex As Exception
                    ' Any failure, such as the service being absent or access being refused, is
                    ' logged to the HL7 debug log and also reported through Send_Error.
                    Log_HL7_Debug("Could not access HL7 Service", 1)
                    Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, "Could Not access HL7 Service", ex.Message)
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns a fragment such as "( LAST_UPDT &gt; 'date' OR NDC_NO IN ('...'))" for use in a
    ''' WHERE clause. It returns "" if the connection does not open.
    ''' </summary>
    Public Function Get_Last_DB_Date_And_NDCs_To_Check(ByVal PortNo As Integer) As String

        Dim Cmd As New SQL_Connectors(1)
        Dim MaxDate As String = Format(Today, "yyyy-MM-dd HH:mm:ss")
        Dim NDClist As String = ""
        Dim dateNDCstr As String = ""

        If OpenConnection_Port(Cmd.Conn, Drug_DataBase, PortNo) Then

            Cmd.Cmd.CommandText = " SELECT MAX(LAST_UPDT) FROM NDC WHERE VERIFIED_STATUS <> 'ZZ' AND SOURCE <> 'M'" &
                " AND LAST_UPDT <> '2013-01-01 00:00:00' AND DRUG_BATCH = '' AND DRUG_EXPIRY = ''"
            Try

                ' The newest LAST_UPDT is taken only among rows that are not ZZ status, not source
                ' M, not the fixed placeholder date, and that have an empty batch and expiry.
                MaxDate = CStr(Cmd.Cmd.ExecuteScalar())

                MaxDate = Format(Cmn_NonSQL.Return_Date(MaxDate, #12/31/2099#), "yyyy-MM-dd HH:mm:ss")

            Catch ex As Exception
                ' When no row matches, MAX returns NULL and CStr throws, so execution lands here.
                ' The early fallback date then makes the filter accept every later LAST_UPDT.
                MaxDate = Format(#1/1/1900#, "yyyy-MM-dd HH:mm:ss")
            End Try

            'Gets the Date the NDCs were last Changed to check against Last_Updt in the NDC table
            dateNDCstr = "( LAST_UPDT > '" & MaxDate & "'"

            'NDCs that haven't been updated since the Recovery Begin Date
            Cmd.Cmd.CommandText = " SELECT NDC_NO FROM NDC WHERE LAST_UPDT = '2000-01-01 00:00:00.00'"
            Cmd.Rdr = Cmd.Cmd.ExecuteReader
            While Cmd.Rdr.Read
                ' For a code of at least eleven characters, both its nine-character prefix and the
                ' full code are listed. For example, 12345678901 adds '123456789' and
                ' '12345678901'.
                If Cmd.Rdr.Item(0).ToString.Trim.Length >= 11 Then NDClist &= "'" & Cmd.Rdr.Item(0).ToString.Substring(0, 9).Replace("'", "''") & "',"
                NDClist &= "'" & Cmd.Rdr.Item(0).ToString.Replace("'", "''") & "',"
            End While
            If Not (Cmd.Rdr Is Nothing) Then Cmd.Rdr.Close()

            NDClist = NDClist.TrimEnd(","c)
            ' With no placeholder-dated NDCs the list is empty, and the fragment is only the
            ' closed date test "( LAST_UPDT > '...')".
            If NDClist.Trim.Length >= 9 Then
                NDClist = " OR NDC_NO IN (" & NDClist & ")"
                dateNDCstr &= NDClist & ")"
            Else
                dateNDCstr &= ")"
            End If

            Cmd.Conn.Close()
        End If
        Cmd.Dispose()
        Return dateNDCstr

    End Function

End Class
