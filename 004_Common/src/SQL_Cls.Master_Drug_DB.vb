' Copies drug records from the local SQLite file MASTER_DRUG.DB3 into the server's NDC table on a
' chosen port, then deletes server rows that the local OBSOLETE table lists. Control runs in fixed
' phases: a first server transaction fills NULL columns, then the local rows are streamed while
' each is compared with its server row and turned into an UPDATE or INSERT string held in memory.
' A second transaction runs all the queued strings, and a last pass collects and deletes obsolete
' numbers. Progress goes out through Master_Drug_DB_Progress, and the counts come back in a
' Master_Drug_DB_Struc.
Imports System.Data.SQLite
Imports System.Text
Imports System.Threading

Partial Public Class SQL_Cls
    Implements IDisposable

#Region "Master_Drug_DB"

    ''' <summary>
    ''' Returns Result plus the counts New_NDC, Updates, No_Touch and Deleted. With Full_Check
    ''' False, only local rows that match the clause from Get_Last_DB_Date_And_NDCs_To_Check are
    ''' read, plus any whose VERIFIED_STATUS contains F or whose OTC is 'Y'. A Portno of -1 means
    ''' MySQL_Auth.Port. Exceptions are not caught here, so they reach the caller after the Finally
    ''' block has run.
    ''' </summary>
    Public Function Replicate_Master_Drug_DB(ByVal Full_Check As Boolean, Optional ByVal Portno As Integer = -1) As Master_Drug_DB_Struc
        If Portno = -1 Then
            Portno = MySQL_Auth.Port
        End If
        Dim sb As New StringBuilder
        ' Svr and Lite each carry the connection, command, reader and transaction used through the
        ' whole method, and both are disposed in the Finally block.
        Dim Svr As New SQL_Connectors(1)
        Dim Lite As New SQLite_Connectors(1)
        Dim Cmd_List As New List(Of String)
        Dim Total As Integer = 0
        Dim Counter, Pct As Integer
        ' The Old_* variables hold the current server row's values, and New_Verified is the status
        ' that will be written back to it.
        Dim Old_Drug_Name, Old_Drug_Desc, Old_Drug_Mfg, Old_Imprint, Old_Generic, Old_Verified, New_Verified, Old_Source, Old_Brand, Old_Manual, Old_CSA, Old_Side_Effects, Old_Drug_Form, Old_HD_Group As String
        Dim Photo_ID, Old_Photo_ID, Prev_Photo_ID As Integer
        Dim NDC, Drug_Name, Drug_Desc, Mfg_Name, Imprint, Generic_Name, Verified_Status, Drug_Form, Brand_Name, CSA_Schedule, Side_Effect, Last_Updt, HD_Group As String
        ' The Prev_* variables hold the last nine-character base row, whose values fill in blanks
        ' on later rows that share its first nine characters.
        Dim Prev_NDC, Prev_Drug_Name, Prev_Drug_Desc, Prev_Mfg, Prev_Imprint, Prev_Generic, Prev_Brand, Prev_CSA, Prev_Drug_Form, Prev_Verified, Prev_Side_Effect, Prev_HD_Group As String
        Dim Res As Master_Drug_DB_Struc
        ' Result stays True unless a connection fails to open or a queued statement throws. A
        ' missing DB3 file skips the copy entirely and leaves Result True.
        Res.Result = True
        Res.New_NDC = 0
        Res.No_Touch = 0
        Res.Updates = 0
        Res.Deleted = 0
        Dim Match11, Old_Match11 As Boolean
        Dim Obsolete_List As New List(Of String)
        Dim Where_Clause As String = ""
        If Not Full_Check Then
            ' The returned text is pasted unchanged into the SQL at 50 and 61, so it must be a
            ' valid SQLite condition on the NDC table.
            Where_Clause = Get_Last_DB_Date_And_NDCs_To_Check(Portno)
        End If
        Dim Force_Update As Boolean = False
        Dim Obs_Count, Obs_Pct As Integer
        Dim Obs_In As String
        Dim Change_Count As Integer
        Dim Del_In As String

        Try
        If My.Computer.FileSystem.FileExists(DataDir & "\MASTER_DRUG.DB3") Then
            If OpenConnection_Local_UnEncrypted(Lite.Conn, "MASTER_DRUG", Nothing) Then
                If OpenConnection_Port(Svr.Conn, Drug_DataBase, Portno) Then
                    If Full_Check Then
                        Lite.Cmd.CommandText = " SELECT COUNT(*) FROM NDC"
                    Else
                        Lite.Cmd.CommandText = " SELECT COUNT(*) FROM NDC WHERE " & Where_Clause & " OR VERIFIED_STATUS LIKE '%F%' OR OTC = 'Y'"
                    End If
                    ' Total is the divisor for the progress bar, so the read loop only runs when
                    ' it is above zero.
                    Total = CInt(Lite.Cmd.ExecuteScalar())
                    If Total > 0 Then
                        ' The column order here fixes the reader indexes 0-14 used at 146-160.
                        Lite.Cmd.CommandText = " SELECT NDC_NO, DRUG_FORM, DRUG_NAME, DRUG_DESC, T3.MFG_NAME, IMPRINT, T4.GENERIC_NAME, VERIFIED_STATUS, T5.BRAND_NAME, CSA_SCHEDULE, T2.SIDE_EFFECT, LAST_UPDT, PHOTO_ID, OTC, HD_GROUP"
                        Lite.Cmd.CommandText &= " FROM NDC T1, SIDE_EFFECTS T2, MANUFACTURER T3, GENERIC T4, BRAND T5 "
                        Lite.Cmd.CommandText &= " WHERE T1.SIDE_EFFECTS = T2.ID "
                        Lite.Cmd.CommandText &= " AND   T1.DRUG_MFG = T3.ID "
                        Lite.Cmd.CommandText &= " AND   T1.GENERIC_NAME = T4.ID "
                        Lite.Cmd.CommandText &= " AND   T1.BRAND_NAME = T5.ID "
                        If Not Full_Check Then
                            Lite.Cmd.CommandText &= " AND (" & Where_Clause & " OR VERIFIED_STATUS LIKE '%F%' OR OTC = 'Y')"
                        End If
                        ' This reader stays open for the whole loop and is closed at 361, before
                        ' the obsolete query reuses Lite.Cmd.
                        Lite.Rdr = Lite.Cmd.ExecuteReader()
                        Counter = 0
                        Pct = 0
                        ' The first transaction replaces NULLs in the server table with '' or with
                        ' defaults ('T', 'STD'). This lets the CStr calls at 202-220 read every
                        ' column, because CStr throws on DBNull. Each statement has its own empty
                        ' Catch, so a failure in one still lets the others run and the commit
                        ' happen.
                        Svr.Trx = Svr.Conn.BeginTransaction()
                        Svr.Cmd.Transaction = Svr.Trx
                        Svr.Cmd.CommandText = " UPDATE NDC SET BRAND_NAME = '' WHERE BRAND_NAME IS NULL "
                        Try
                            Svr.Cmd.ExecuteNonQuery()
                        Catch ex As Exception
                        End Try
                        Svr.Cmd.CommandText = " UPDATE NDC SET CAUTION = '' WHERE CAUTION IS NULL "
                        Try
                            Svr.Cmd.ExecuteNonQuery()
                        Catch ex As Exception
                        End Try
                        Svr.Cmd.CommandText = " UPDATE NDC SET VERIFIED_STATUS = '' WHERE VERIFIED_STATUS IS NULL "
                        Try
                            Svr.Cmd.ExecuteNonQuery()
                        Catch ex As Exception
                        End Try
                        Svr.Cmd.CommandText = " UPDATE NDC SET GENERIC_NAME = '' WHERE GENERIC_NAME IS NULL "
                        Try
                            Svr.Cmd.ExecuteNonQuery()
                        Catch ex As Exception
                        End Try
                        Svr.Cmd.CommandText = " UPDATE NDC SET SIDE_EFFECTS = '' WHERE SIDE_EFFECTS IS NULL"
                        Try
                            Svr.Cmd.ExecuteNonQuery()
                        Catch ex As Exception
                        End Try
                        Svr.Cmd.CommandText = " UPDATE NDC SET DRUG_DESC = '' WHERE DRUG_DESC IS NULL"
                        Try
                            Svr.Cmd.ExecuteNonQuery()
                        Catch ex As Exception
                        End Try
                        Svr.Cmd.CommandText = " UPDATE NDC SET MANUAL_STATUS = '' WHERE MANUAL_STATUS IS NULL"
                        Try
                            Svr.Cmd.ExecuteNonQuery()
                        Catch ex As Exception
                        End Try
                        Svr.Cmd.CommandText = " UPDATE NDC SET ACTIVE = 'T' WHERE ACTIVE IS NULL"
                        Try
                            Svr.Cmd.ExecuteNonQuery()
                        Catch ex As Exception
                        End Try
                        Svr.Cmd.CommandText = " UPDATE NDC SET SPC_PROCESS = 'STD' WHERE SPC_PROCESS IS NULL"
                        Try
                            Svr.Cmd.ExecuteNonQuery()
                        Catch ex As Exception
                        End Try
                        ' Runs once for each leading digit 0-9. Rows whose DRUG_MFG starts with
                        ' that digit and whose LAST_UPDT is past the literal cutoff get their
                        ' manufacturer blanked and LAST_UPDT set back to the early literal value.
                        For i As Integer = 0 To 9
                            Svr.Cmd.CommandText = " UPDATE NDC SET DRUG_MFG = '', LAST_UPDT = '2000-01-01 00:00:00.00' WHERE DRUG_MFG LIKE '" & i.ToString() & "%' AND LAST_UPDT > '2022-12-10'"
                            Try
                                Svr.Cmd.ExecuteNonQuery()
                            Catch ex As Exception
                            End Try
                        Next
                        ' Removes server numbers that contain '*', except rows whose SOURCE is
                        ' 'M', which are kept.
                        Svr.Cmd.CommandText = " DELETE FROM NDC WHERE NDC_NO LIKE '%*%' AND SOURCE <> 'M'"
                        Try
                            Svr.Cmd.ExecuteNonQuery()
                        Catch ex As Exception
                        End Try
                        ' Committed before the loop, so the per-row SELECT at 198 sees the cleaned
                        ' values.
                        Svr.Trx.Commit()
                        Prev_Brand = ""
                        Prev_CSA = "N"
                        Prev_Drug_Desc = ""
                        Prev_Generic = ""
                        Prev_Imprint = ""
                        Prev_Mfg = ""
                        Prev_Drug_Name = ""
                        ' The seed is ten characters, so Substring(0, 9) at 162 works on the first
                        ' row. That row is treated as a variant only if its first nine characters
                        ' are all 'z'.
                        Prev_NDC = "zzzzzzzzzz"
                        Prev_Drug_Form = ""
                        Prev_Verified = ""
                        Prev_Side_Effect = ""
                        Prev_Photo_ID = -1
                        Prev_HD_Group = "N"
                        While Lite.Rdr.Read()
                            Counter += 1
                            ' Progress for reading runs from 0 to 50. An event fires whenever the
                            ' scaled value beats the last integer reported, so the same number can
                            ' repeat. For example, Total 400 and Counter 9 give 1.125 > 1, and
                            ' CInt gives 1 again. DoEvents lets the UI process messages between
                            ' rows.
                            If Counter / Total * 50 > Pct Then
                                Pct = CInt(Counter / Total * 50)
                                RaiseEvent Master_Drug_DB_Progress(Pct)
                                DoEvents()
                            End If
                            ' A DBNull in any of these local columns throws here, which ends the
                            ' method through Finally.
                            NDC = CStr(Lite.Rdr(0))
                            Drug_Form = CStr(Lite.Rdr(1))
                            Drug_Name = CStr(Lite.Rdr(2))
                            Drug_Desc = CStr(Lite.Rdr(3))
                            Mfg_Name = CStr(Lite.Rdr(4))
                            Imprint = CStr(Lite.Rdr(5))
                            Generic_Name = CStr(Lite.Rdr(6))
                            Verified_Status = CStr(Lite.Rdr(7))
                            Brand_Name = CStr(Lite.Rdr(8))
                            CSA_Schedule = CStr(Lite.Rdr(9))
                            Side_Effect = CStr(Lite.Rdr(10))
                            Last_Updt = CStr(Lite.Rdr(11))
                            Photo_ID = CInt(Lite.Rdr(12))
                            ' The row is taken as Match11 when the local OTC column is 'Y'. The
                            ' server stores the same flag as 'T' or 'F'; see 219 and 304.
                            Match11 = (Lite.Rdr(13) = "Y")
                            HD_Group = CStr(Lite.Rdr(14))
                            ' If the local status contains 'F', every field clause from 229 to 296
                            ' is forced, whatever the values or the manual flags.
                            Force_Update = Verified_Status.Contains("F")
                            ' A row that shares its first nine characters with the last base row,
                            ' and is not Match11, inherits each blank field from that row.
                            ' HD_Group is always copied from the base row. Photo_ID is replaced
                            ' only when both IDs are zero or more. For example, base "123456789"
                            ' named X and row "12345678901" with a blank name gives the name X.
                            ' Prev_* only ever refers to an earlier row, so this depends on the
                            ' reader's row order, and the query has no ORDER BY. An NDC shorter
                            ' than nine characters makes Substring throw.
                            If NDC.Substring(0, 9) = Prev_NDC.Substring(0, 9) And Not Match11 Then
                                If Drug_Form.Trim().Length = 0 AndAlso Prev_Drug_Form.Trim().Length > 0 Then
                                    Drug_Form = Prev_Drug_Form
                                End If
                                If Drug_Name.Trim().Length = 0 AndAlso Prev_Drug_Name.Trim().Length > 0 Then
                                    Drug_Name = Prev_Drug_Name
                                End If
                                If Drug_Desc.Trim().Length = 0 AndAlso Prev_Drug_Desc.Trim().Length > 0 Then
                                    Drug_Desc = Prev_Drug_Desc
                                End If
                                If Mfg_Name.Trim().Length = 0 AndAlso Prev_Mfg.Trim().Length > 0 Then
                                    Mfg_Name = Prev_Mfg
                                End If
                                If Imprint.Trim().Length = 0 AndAlso Prev_Imprint.Trim().Length > 0 Then
                                    Imprint = Prev_Imprint
                                End If
                                If Generic_Name.Trim().Length = 0 AndAlso Prev_Generic.Trim().Length > 0 Then
                                    Generic_Name = Prev_Generic
                                End If
                                If Verified_Status.Trim().Length = 0 AndAlso Prev_Verified.Trim().Length > 0 Then
                                    Verified_Status = Prev_Verified
                                End If
                                If Brand_Name.Trim().Length = 0 AndAlso Prev_Brand.Trim().Length > 0 Then
                                    Brand_Name = Prev_Brand
                                End If
                                If CSA_Schedule.Trim().Length = 0 AndAlso Prev_CSA.Trim().Length > 0 Then
                                    CSA_Schedule = Prev_CSA
                                End If
                                If Side_Effect.Trim().Length = 0 AndAlso Prev_Side_Effect.Trim().Length > 0 Then
                                    Side_Effect = Prev_Side_Effect
                                End If
                                HD_Group = Prev_HD_Group
                                If Photo_ID > -1 AndAlso Prev_Photo_ID > -1 Then
                                    Photo_ID = Prev_Photo_ID
                                End If
                            End If
                            ' Looks up the existing server row by exact NDC_NO, with single quotes
                            ' doubled. A match leads to an UPDATE, and no match leads to the
                            ' INSERT at 326.
                            Svr.Cmd.CommandText = " SELECT NDC_NO, DRUG_NAME, DRUG_DESC, DRUG_MFG, IMPRINT, GENERIC_NAME, VERIFIED_STATUS, SOURCE, BRAND_NAME, MANUAL_STATUS, CSA_SCHEDULE, SIDE_EFFECTS, DRUG_FORM, PHOTO_ID, MATCH11, HD_GROUP"
                            Svr.Cmd.CommandText &= " FROM NDC WHERE NDC_NO = '" & NDC.Replace("'", "''") & "'"
                            Svr.Rdr = Svr.Cmd.ExecuteReader()
                            If Svr.Rdr.Read() Then
                                Old_Drug_Name = CStr(Svr.Rdr(1))
                                ' DRUG_DESC alone is guarded here; a read failure gives an empty
                                ' description.
                                Try
                                    Old_Drug_Desc = CStr(Svr.Rdr(2))
                                Catch ex As Exception
                                    Old_Drug_Desc = ""
                                End Try
                                Old_Drug_Mfg = CStr(Svr.Rdr(3))
                                Old_Imprint = CStr(Svr.Rdr(4))
                                Old_Generic = CStr(Svr.Rdr(5))
                                Old_Verified = CStr(Svr.Rdr(6))
                                Old_Source = CStr(Svr.Rdr(7))
                                Old_Brand = CStr(Svr.Rdr(8))
                                Old_Manual = CStr(Svr.Rdr(9))
                                Old_CSA = CStr(Svr.Rdr(10))
                                Old_Side_Effects = CStr(Svr.Rdr(11))
                                Old_Drug_Form = CStr(Svr.Rdr(12))
                                Old_Photo_ID = CInt(Svr.Rdr(13))
                                ' The server's 'T' or 'F' is compared with the local 'Y'-based
                                ' flag, and a difference is written at 304.
                                Old_Match11 = (Svr.Rdr(14) = "T")
                                Old_HD_Group = CStr(Svr.Rdr(15))
                                ' The reader must be closed before the next ExecuteReader on this
                                ' connection at 198.
                                If Svr.Rdr IsNot Nothing Then
                                    Svr.Rdr.Close()
                                End If
                                If Prev_NDC.Length >= 9 Then
                                    ' New_Verified starts from the server status and gains the
                                    ' letter of each field written. The stored status therefore
                                    ' builds up the letters of fields taken from the master file.
                                    New_Verified = Old_Verified
                                    New_Verified = Old_Verified
                                    Change_Count = 0
                                    Svr.Cmd.CommandText = " UPDATE NDC SET "
                                    ' VB's And binds tighter than Or, so this reads as (form not
                                    ' blank And differs) Or Force_Update. Drug form has no status
                                    ' letter and no manual check. The comparison ignores case, and
                                    ' the old value is not trimmed.
                                    If Drug_Form.Trim().Length > 0 And Drug_Form.Trim().ToUpper() <> Old_Drug_Form.ToUpper() Or Force_Update Then
                                        Svr.Cmd.CommandText &= " DRUG_FORM = '" & Drug_Form.Replace("'", "''") & "',"
                                        Change_Count += 1
                                    End If
                                    ' The pattern used by every field below is: the local status
                                    ' has the field's letter, the server MANUAL_STATUS lacks it,
                                    ' and the values differ ignoring case and surrounding spaces,
                                    ' or the update is forced. For example, status "ND" with
                                    ' Old_Manual "N" skips the name and checks the description.
                                    If Verified_Status.Contains("N") And Not Old_Manual.Contains("N") And Drug_Name.Trim().ToUpper() <> Old_Drug_Name.Trim().ToUpper() Or Force_Update Then
                                        Svr.Cmd.CommandText &= " DRUG_NAME = '" & Drug_Name.Replace("'", "''") & "',"
                                        If Not New_Verified.Contains("N") Then
                                            New_Verified &= "N"
                                        End If
                                        Change_Count += 1
                                    End If
                                    If Verified_Status.Contains("D") And Not Old_Manual.Contains("D") And Drug_Desc.Trim().ToUpper() <> Old_Drug_Desc.Trim().ToUpper() Or Force_Update Then
                                        Svr.Cmd.CommandText &= " DRUG_DESC = '" & Drug_Desc.Replace("'", "''") & "',"
                                        If Not New_Verified.Contains("D") Then
                                            New_Verified &= "D"
                                        End If
                                        Change_Count += 1
                                    End If
                                    If Verified_Status.Contains("M") And Not Old_Manual.Contains("M") And Mfg_Name.Trim().ToUpper() <> Old_Drug_Mfg.Trim().ToUpper() Or Force_Update Then
                                        Svr.Cmd.CommandText &= " DRUG_MFG = '" & Mfg_Name.Replace("'", "''") & "',"
                                        If Not New_Verified.Contains("M") Then
                                            New_Verified &= "M"
                                        End If
                                        Change_Count += 1
                                    End If
                                    If Verified_Status.Contains("I") And Not Old_Manual.Contains("I") And Imprint.Trim().ToUpper() <> Old_Imprint.Trim().ToUpper() Or Force_Update Then
                                        Svr.Cmd.CommandText &= " IMPRINT = '" & Imprint.Replace("'", "''") & "',"
                                        If Not New_Verified.Contains("I") Then
                                            New_Verified &= "I"
                                        End If
                                        Change_Count += 1
                                    End If
                                    If Verified_Status.Contains("G") And Not Old_Manual.Contains("G") And Generic_Name.Trim().ToUpper() <> Old_Generic.Trim().ToUpper() Or Force_Update Then
                                        Svr.Cmd.CommandText &= " GENERIC_NAME = '" & Generic_Name.Replace("'", "''") & "',"
                                        If Not New_Verified.Contains("G") Then
                                            New_Verified &= "G"
                                        End If
                                        Change_Count += 1
                                    End If
                                    If Verified_Status.Contains("B") And Not Old_Manual.Contains("B") And Brand_Name.Trim().ToUpper() <> Old_Brand.Trim().ToUpper() Or Force_Update Then
                                        Svr.Cmd.CommandText &= " BRAND_NAME = '" & Brand_Name.Replace("'", "''") & "',"
                                        If Not New_Verified.Contains("B") Then
                                            New_Verified &= "B"
                                        End If
                                        Change_Count += 1
                                    End If
                                    If Verified_Status.Contains("S") And Not Old_Manual.Contains("S") And Side_Effect.Trim().ToUpper() <> Old_Side_Effects.Trim().ToUpper() Or Force_Update Then
                                        Svr.Cmd.CommandText &= " SIDE_EFFECTS = '" & Side_Effect.Replace("'", "''") & "',"
                                        If Not New_Verified.Contains("S") Then
                                            New_Verified &= "S"
                                        End If
                                        Change_Count += 1
                                    End If
                                    ' CSA_SCHEDULE, and HD_GROUP below, are compared with case
                                    ' kept, without ToUpper.
                                    If Verified_Status.Contains("C") And Not Old_Manual.Contains("C") And CSA_Schedule.Trim() <> Old_CSA.Trim() Or Force_Update Then
                                        Svr.Cmd.CommandText &= " CSA_SCHEDULE = '" & CSA_Schedule.Replace("'", "''") & "',"
                                        If Not New_Verified.Contains("C") Then
                                            New_Verified &= "C"
                                        End If
                                        Change_Count += 1
                                    End If
                                    If Verified_Status.Contains("H") And Not Old_Manual.Contains("H") And HD_Group.Trim() <> Old_HD_Group.Trim() Or Force_Update Then
                                        Svr.Cmd.CommandText &= " HD_GROUP = '" & HD_Group.Replace("'", "''") & "',"
                                        If Not New_Verified.Contains("H") Then
                                            New_Verified &= "H"
                                        End If
                                        Change_Count += 1
                                    End If
                                    ' Precedence makes three alternatives: (P in the status, P not
                                    ' manual, IDs differ), or (no P in the status, P not manual,
                                    ' new ID > 0 and old ID = 0), or forced. For example, status
                                    ' "N", Old_Manual "", Photo_ID 12 and Old_Photo_ID 0 match the
                                    ' second case, so 12 is written and P is added to the status.
                                    If Verified_Status.Contains("P") And Not Old_Manual.Contains("P") And Not (Photo_ID = Old_Photo_ID) Or Not Verified_Status.Contains("P") And Not Old_Manual.Contains("P") And Photo_ID > 0 And Old_Photo_ID = 0 Or Force_Update Then
                                        Svr.Cmd.CommandText &= " PHOTO_ID = " & Photo_ID.ToString() & ","
                                        Change_Count += 1
                                        If Not New_Verified.Contains("P") Then
                                            New_Verified &= "P"
                                        End If
                                    End If
                                    ' A changed Match11 counts as a change even when no status
                                    ' letter applies. It writes the first letter of "TRUE" or
                                    ' "FALSE".
                                    If Old_Match11 <> Match11 Then
                                        Svr.Cmd.CommandText &= " Match11 = '" & Match11.ToString().ToUpper().Substring(0, 1) & "',"
                                        Change_Count += 1
                                    End If
                                    ' VERIFIED_STATUS and LAST_UPDT are always appended last.
                                    ' Every clause above ends in a comma, so the SET list closes
                                    ' without a trailing comma.
                                    Svr.Cmd.CommandText &= " VERIFIED_STATUS = '" & New_Verified.Replace("'", "''") & "',"
                                    Svr.Cmd.CommandText &= " LAST_UPDT = '" & Last_Updt.Replace("'", "''") & "'"
                                    ' A server row whose source is '?' is marked 'F' in the same
                                    ' statement.
                                    If Old_Source = "?" Then
                                        Svr.Cmd.CommandText &= ", SOURCE = 'F'"
                                    End If
                                    Svr.Cmd.CommandText &= " WHERE NDC_NO = '" & NDC.Replace("'", "''") & "'"
                                    ' A statement is queued only when at least one field clause
                                    ' was added. A difference only in status or LAST_UPDT does not
                                    ' queue it. Rows with SOURCE 'M' are counted in No_Touch and
                                    ' never written.
                                    If Change_Count > 0 Then
                                        If Old_Source = "M" Then
                                            Res.No_Touch += 1
                                        Else
                                            Cmd_List.Add(Svr.Cmd.CommandText)
                                            Res.Updates += 1
                                        End If
                                    End If
                                End If
                            Else
                                If Svr.Rdr IsNot Nothing Then
                                    Svr.Rdr.Close()
                                End If
                                ' A new row takes the local values as read, including any F in the
                                ' status. Batch, expiry and manual status are empty, the source is
                                ' 'F', and HD_GROUP is upper-cased.
                                Svr.Cmd.CommandText = "INSERT INTO NDC ( NDC_NO, DRUG_FORM, DRUG_NAME, DRUG_DESC, DRUG_MFG, IMPRINT, GENERIC_NAME, VERIFIED_STATUS, BRAND_NAME, CSA_SCHEDULE, SIDE_EFFECTS, DRUG_BATCH, DRUG_EXPIRY, SOURCE,  LAST_UPDT, MANUAL_STATUS, PHOTO_ID, MATCH11, HD_GROUP ) VALUES ('"
                                Svr.Cmd.CommandText &= NDC.Replace("'", "''") & "','"
                                Svr.Cmd.CommandText &= Drug_Form.Replace("'", "''") & "','"
                                Svr.Cmd.CommandText &= Drug_Name.Replace("'", "''") & "','"
                                Svr.Cmd.CommandText &= Drug_Desc.Replace("'", "''") & "','"
                                Svr.Cmd.CommandText &= Mfg_Name.Replace("'", "''") & "','"
                                Svr.Cmd.CommandText &= Imprint.Replace("'", "''") & "','"
                                Svr.Cmd.CommandText &= Generic_Name.Replace("'", "''") & "','"
                                Svr.Cmd.CommandText &= Verified_Status.Replace("'", "''") & "','"
                                Svr.Cmd.CommandText &= Brand_Name.Replace("'", "''") & "','"
                                Svr.Cmd.CommandText &= CSA_Schedule.Replace("'", "''") & "','"
                                Svr.Cmd.CommandText &= Side_Effect.Replace("'", "''") & "','"
                                ' Closes SIDE_EFFECTS, then writes DRUG_BATCH '', DRUG_EXPIRY '',
                                ' SOURCE 'F', LAST_UPDT, and MANUAL_STATUS '', in the column order
                                ' of 326.
                                Svr.Cmd.CommandText &= "','','F','" & Last_Updt.Replace("'", "''") & "','',"
                                Svr.Cmd.CommandText &= Photo_ID.ToString() & ",'"
                                Svr.Cmd.CommandText &= Match11.ToString().ToUpper().Substring(0, 1) & "','"
                                Svr.Cmd.CommandText &= HD_Group.ToString().ToUpper().Replace("'", "''") & "')"
                                Cmd_List.Add(Svr.Cmd.CommandText)
                                Res.New_NDC += 1
                            End If
                            ' Only rows whose trimmed number is exactly nine characters and that
                            ' have a name become the base for later rows. Values are stored after
                            ' any inheritance at 162-196.
                            If NDC.Trim().Length = 9 And Drug_Name.Trim().Length > 0 Then
                                Prev_Brand = Brand_Name
                                Prev_CSA = CSA_Schedule
                                Prev_Drug_Desc = Drug_Desc
                                Prev_Generic = Generic_Name
                                Prev_Imprint = Imprint
                                Prev_Mfg = Mfg_Name
                                Prev_Drug_Name = Drug_Name
                                Prev_NDC = NDC
                                Prev_Drug_Form = Drug_Form
                                Prev_Verified = Verified_Status
                                Prev_Side_Effect = Side_Effect
                                Prev_Photo_ID = Photo_ID
                                Prev_HD_Group = HD_Group
                            End If
                        End While
                        Lite.Rdr.Close()
                        Pct = 50
                        RaiseEvent Master_Drug_DB_Progress(Pct)
                        DoEvents()
                        ' The second transaction runs every queued statement. A failing statement
                        ' sets Result to False, but the rest still run and the commit still
                        ' happens.
                        Svr.Trx = Svr.Conn.BeginTransaction()
                        Svr.Cmd.Transaction = Svr.Trx
                        For i As Integer = 0 To Cmd_List.Count - 1
                            Svr.Cmd.CommandText = Cmd_List(i)
                            Try
                                Svr.Cmd.ExecuteNonQuery()
                            Catch ex As Exception
                                Res.Result = False
                            End Try
                            If i / Cmd_List.Count * 50 + 50 > Pct Then
                                Pct = CInt(i / Cmd_List.Count * 50 + 50)
                                RaiseEvent Master_Drug_DB_Progress(Math.Min(Pct, 100))
                                DoEvents()
                            End If
                        Next
                        Svr.Trx.Commit()
                    End If
                    RaiseEvent Master_Drug_DB_Progress(100)
                    ' -1 follows the final 100 of the copy phase, and the obsolete pass then
                    ' reports from 0 again.
                    RaiseEvent Master_Drug_DB_Progress(-1)
                    Thread.Sleep(100)
                    sb.Clear()
                    Obs_Count = 0
                    Obs_Pct = 0
                    Obs_In = ""
                    ' When OBSOLETE is empty, the loop body never runs, so the division at 395
                    ' never sees a zero Total.
                    Lite.Cmd.CommandText = "SELECT COUNT (*) FROM OBSOLETE "
                    Total = CInt(Lite.Cmd.ExecuteScalar())
                    Lite.Cmd.CommandText = "SELECT NDC_NO FROM OBSOLETE "
                    Lite.Rdr = Lite.Cmd.ExecuteReader()
                    While Lite.Rdr.Read()
                        Obs_Count += 1
                        ' Math.Floor makes each integer step fire only once. For example, Total 4
                        ' and Obs_Count 1 give floor(12.5) = 12.
                        If Math.Floor(Obs_Count / Total * 50) > Obs_Pct Then
                            Obs_Pct = CInt(Math.Floor(Obs_Count / Total * 50))
                            RaiseEvent Master_Drug_DB_Progress(Obs_Pct)
                            DoEvents()
                        End If
                        sb.Append("'").Append(Convert.ToString(Lite.Rdr(0)).Replace("'", "''")).Append("',")
                    End While
                    Lite.Rdr.Close()
                    ' The final "''" follows the last comma, so the list stays valid even when
                    ' empty. For example, a and b give ('a','b','').
                    Obs_In = "(" & sb.ToString() & "'')"
                    RaiseEvent Master_Drug_DB_Progress(50)
                    Obs_Count = 0
                    ' Collects the server rows that appear among the obsolete numbers, leaving out
                    ' SOURCE 'M' rows. The whole list goes into one statement, so its length grows
                    ' with OBSOLETE.
                    Svr.Cmd.CommandText = "SELECT NDC_NO FROM NDC WHERE SOURCE <> 'M' AND NDC_NO IN " & Obs_In
                    Svr.Rdr = Svr.Cmd.ExecuteReader()
                    While Svr.Rdr.Read()
                        Obsolete_List.Add(CStr(Svr.Rdr(0)))
                    End While
                    If Svr.Rdr IsNot Nothing Then
                        Svr.Rdr.Close()
                    End If
                    RaiseEvent Master_Drug_DB_Progress(70)
                    ' The server connection is closed here and reopened at 425 for the delete.
                    Svr.Conn.Close()
                Else
                    ' The server connection failed, but the local connection is still closed at
                    ' 419.
                    Res.Result = False
                End If
                Lite.Conn.Close()
            Else
                Res.Result = False
            End If
        End If
        sb.Clear()
        ' Runs even when the copy phase was skipped or failed. Obsolete_List is then empty, and
        ' the IN ('') list matches only rows whose NDC_NO is ''.
        If OpenConnection_Port(Svr.Conn, Drug_DataBase, Portno) Then
            Del_In = "("
            For i As Integer = 0 To Obsolete_List.Count - 1
                sb.Append("'").Append(Obsolete_List(i).Replace("'", "''")).Append("',")
            Next
            Del_In = "(" & sb.ToString() & "'')"
            Svr.Cmd.CommandText = " DELETE FROM NDC WHERE NDC_NO IN " & Del_In
            ' Deleted is the affected-row count returned by the DELETE.
            Res.Deleted = Svr.Cmd.ExecuteNonQuery()
            Svr.Conn.Close()
            RaiseEvent Master_Drug_DB_Progress(100)
        End If
        Obsolete_List.Clear()
        Finally
            ' Dispose closes any open reader and both connections.
            Svr.Dispose()
            ' Runs on both normal exit and exception, so both connectors are always disposed.
            Lite.Dispose()
        End Try
        sb.Clear()
        Return Res
    End Function
#End Region

#Region "MySQL"

#End Region
#Region "DataDir"
#End Region

End Class
