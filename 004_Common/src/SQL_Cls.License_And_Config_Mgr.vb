' Keeps configuration and licence data in step across the Config, Manual_Interface and Stats
' databases. Each method builds its own SQL_Connectors, opens a connection with
' OpenConnection_Port or OpenConnection2, reads or writes, then closes the connection and disposes
' the connectors. Apply_Translation migrates stored language codes and can reload the TRANSLATE2
' table from a text file. Get_Current_License joins the licence, agreement and mail rows into one
' key and adds a status message. The three config methods map between CFG_MGR rows and
' Cfg_Mgr_Struc values.
Imports System.Data.SQLite

Partial Public Class SQL_Cls
    Implements IDisposable

    ''' <summary>
    ''' Runs in fixed order: it rewrites LANGUAGE prefixes in CMN_CONFIG, renames PATIENT language
    ''' codes, migrates TRANSLATE2 abbreviations, then may reload TRANSLATE2 from Translate2.txt. A
    ''' PortNo of -1 means the port in MySQL_Auth. Each step opens its own connection, so a database
    ''' that fails to open only skips that step.
    ''' </summary>
    Public Sub Apply_Translation(Optional PortNo As Integer = -1)
        If PortNo = -1 Then PortNo = MySQL_Auth.Port
        Dim Connectors As New SQL_Connectors(1)
        Dim Redo As Boolean = False
        ' UPDATE statements are collected here rather than run at once, because the reader must be
        ' closed before the same command can execute them.
        Dim Cmplt_Str As New List(Of String)
        Try

        If OpenConnection_Port(Connectors.Conn, Config_DataBase, PortNo) Then
            Connectors.Cmd.CommandText = "SELECT VALUECHAR FROM CMN_CONFIG WHERE ITEM = 'LANGUAGE'"
            Connectors.Rdr = Connectors.Cmd.ExecuteReader
            While Connectors.Rdr.Read
                If Connectors.Rdr(0).ToString.ToUpper.StartsWith("CN:") Then
                    ' Each prefix gets one statement per letter case because Replace is
                    ' case-sensitive. The WHERE clause matches the old value, so the statement
                    ' whose Replace changed nothing either finds no row or writes the value back
                    ' unchanged. For example, "cn:x" gets one statement that sets "zh:x" and one
                    ' that leaves "cn:x" as it is.
                    Cmplt_Str.Add("UPDATE CMN_CONFIG SET VALUECHAR = '" + Connectors.Rdr(0).ToString.Replace("cn:", "zh:").Replace("'", "''") + "' WHERE ITEM = 'LANGUAGE' AND VALUECHAR = '" + Connectors.Rdr(0).ToString.Replace("'", "''") + "'")
                    Cmplt_Str.Add("UPDATE CMN_CONFIG SET VALUECHAR = '" + Connectors.Rdr(0).ToString.Replace("CN:", "zh:").Replace("'", "''") + "' WHERE ITEM = 'LANGUAGE' AND VALUECHAR = '" + Connectors.Rdr(0).ToString.Replace("'", "''") + "'")
                End If
                If Connectors.Rdr(0).ToString.ToUpper.StartsWith("ZH-:") Then
                    Cmplt_Str.Add("UPDATE CMN_CONFIG SET VALUECHAR = '" + Connectors.Rdr(0).ToString.Replace("zh-", "zh-TW").Replace("'", "''") + "' WHERE ITEM = 'LANGUAGE' AND VALUECHAR = '" + Connectors.Rdr(0).ToString.Replace("'", "''") + "'")
                    Cmplt_Str.Add("UPDATE CMN_CONFIG SET VALUECHAR = '" + Connectors.Rdr(0).ToString.Replace("ZH-:", "ZH-TW:").Replace("'", "''") + "' WHERE ITEM = 'LANGUAGE' AND VALUECHAR = '" + Connectors.Rdr(0).ToString.Replace("'", "''") + "'")
                End If
                If Connectors.Rdr(0).ToString.ToUpper.StartsWith("IW:") Then
                    Cmplt_Str.Add("UPDATE CMN_CONFIG SET VALUECHAR = '" + Connectors.Rdr(0).ToString.Replace("iw:", "he:").Replace("'", "''") + "' WHERE ITEM = 'LANGUAGE' AND VALUECHAR = '" + Connectors.Rdr(0).ToString.Replace("'", "''") + "'")
                    Cmplt_Str.Add("UPDATE CMN_CONFIG SET VALUECHAR = '" + Connectors.Rdr(0).ToString.Replace("IW:", "he:").Replace("'", "''") + "' WHERE ITEM = 'LANGUAGE' AND VALUECHAR = '" + Connectors.Rdr(0).ToString.Replace("'", "''") + "'")
                End If
            End While
            ' The reader must be closed here, or the queued UPDATEs can't run on this command.
            If Connectors.Rdr IsNot Nothing Then Connectors.Rdr.Close()
            For Inx As Integer = 0 To Cmplt_Str.Count - 1
                Connectors.Cmd.CommandText = Cmplt_Str(Inx)
                Connectors.Cmd.ExecuteNonQuery()
            Next
            Connectors.Conn.Close()
        End If

        If OpenConnection_Port(Connectors.Conn, Manual_Interface_DataBase, PortNo) Then
            ' These three statements act on whole PATIENT rows by exact code. They don't depend on
            ' each other, so their order doesn't matter.
            Connectors.Cmd.CommandText = "UPDATE PATIENT SET LANGUAGE = 'ZH' WHERE LANGUAGE = 'CN'"
            Connectors.Cmd.ExecuteNonQuery()
            Connectors.Cmd.CommandText = "UPDATE PATIENT SET LANGUAGE = 'ZH-TW' WHERE LANGUAGE = 'ZH-'"
            Connectors.Cmd.ExecuteNonQuery()
            Connectors.Cmd.CommandText = "UPDATE PATIENT SET LANGUAGE = 'HE' WHERE LANGUAGE = 'IW'"
            Connectors.Cmd.ExecuteNonQuery()
            Connectors.Conn.Close()
        End If
        If OpenConnection_Port(Connectors.Conn, Stats_DataBase, PortNo) Then
            ' Changes both the abbreviation and the prefix inside TRANSLATION, in one statement,
            ' for rows whose abbreviation is 'zh-'.
            Connectors.Cmd.CommandText = "UPDATE TRANSLATE2 SET TRANSLATION = REPLACE(TRANSLATION,'zh-:','zh-TW:'), abbrev = 'zh-TW' WHERE abbrev = 'zh-'"
            Connectors.Cmd.ExecuteNonQuery()
            Connectors.Conn.Close()
        End If

        ' Redo becomes True only if the file exists and TRANSLATE2 has fewer than 87 rows. If the
        ' count query fails, Redo stays False and no reload happens.
        If My.Computer.FileSystem.FileExists(DataDir + "\Translate2.txt") Then
            If OpenConnection_Port(Connectors.Conn, Stats_DataBase, PortNo) Then
                Dim Rec_Count As Integer
                Connectors.Cmd.CommandText = "SELECT COUNT(*) FROM TRANSLATE2"
                Try
                    Rec_Count = CInt(Connectors.Cmd.ExecuteScalar)
                    If Rec_Count < 87 Then Redo = True
                Catch ex As Exception
                End Try
                Connectors.Conn.Close()
            End If
        End If
        If Redo Then
            If OpenConnection_Port(Connectors.Conn, Stats_DataBase, PortNo) Then
                ' Only the DELETE runs inside this transaction. It is committed before the file is
                ' read, so the rows loaded afterwards are not part of it.
                Connectors.Trx = Connectors.Conn.BeginTransaction
                Connectors.Cmd.Transaction = Connectors.Trx
                Connectors.Cmd.CommandText = "DELETE FROM TRANSLATE2"
                Try
                    Connectors.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Connectors.Trx.Rollback()
                    ' Exit Sub still passes through Finally, so the connectors are closed and
                    ' disposed.
                    Exit Sub
                End Try
                Connectors.Trx.Commit()
                Dim My_Stream As New System.IO.StreamReader(DataDir + "\Translate2.txt")
                ' Every line of the file is run as a complete SQL statement. A failing line is
                ' skipped and the load goes on, so a partial load is possible.
                While Not My_Stream.EndOfStream
                    Connectors.Cmd.CommandText = My_Stream.ReadLine
                    Try
                        Connectors.Cmd.ExecuteNonQuery()
                    Catch ex As Exception
                    End Try
                End While
                My_Stream.Close()
                My_Stream.Dispose()
                Dim Rec_Count As Integer
                Connectors.Cmd.CommandText = "SELECT COUNT(*) FROM TRANSLATE2"
                Rec_Count = CInt(Connectors.Cmd.ExecuteScalar)
                ' The file is deleted only when the reload reaches the threshold. A short load
                ' keeps the file, and the next call tries again.
                If Rec_Count >= 87 Then
                    Try
                        My.Computer.FileSystem.DeleteFile(DataDir + "\Translate2.txt")
                    Catch ex As Exception
                    End Try
                End If
                Connectors.Conn.Close()
            End If
        End If
        Finally
            ' Finally covers early exits and exceptions. It closes whatever reader and connection
            ' are still open and always disposes the connectors.
            If Connectors.Rdr IsNot Nothing Then Connectors.Rdr.Close()
            If Connectors.Conn IsNot Nothing Then Connectors.Conn.Close()
            Connectors.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Starts from a reset key with WorkStation set to WS_ID and fills it from the LICENSE, EULA,
    ''' BAA and MAIL tables of the Stats database. Any exception in the reads goes to Send_Error
    ''' with a stack trace, and the key is returned with whatever fields were filled before the
    ''' fault. The message block at the end runs even when the connection fails.
    ''' </summary>
    Public Function Get_Current_License(ByVal WS_ID As String) As Non_SQL.Zentaza_Key
        Dim Connectors As New SQL_Connectors(1)
        Dim Key As Non_SQL.Zentaza_Key
        Key = Cmn_NonSQL.Reset_License
        Key.WorkStation = WS_ID
        If OpenConnection2(Connectors.Conn, Stats_DataBase, True, True) Then
            Connectors.Cmd.CommandText = " Select LICENSE, LOCAL_USAGE, ACQ_DATE FROM LICENSE WHERE WS_ID = '" + Replace(WS_ID, "'", "''") + "'"
            Try
                Connectors.Rdr = Connectors.Cmd.ExecuteReader
                If Connectors.Rdr.Read Then
                    Key.Key = CStr(Connectors.Rdr(0))
                    If Key.Key.Length > 0 Then
                        ' Decryption can replace fields on the key, including WorkStation, Status
                        ' and Msg. The checks below rely on those values.
                        Key = Cmn_NonSQL.Decrypt_License(Key)
                    End If
                    ' When ACQ_DATE is missing or can't be parsed, Return_Date falls back to the
                    ' fixed date given here.
                    Key.Acquired_Date = Cmn_NonSQL.Return_Date(Connectors.Rdr(2).ToString, #12/31/2099#)
                End If
                If Connectors.Rdr IsNot Nothing Then Connectors.Rdr.Close()
                ' Is_Zentaza_Employee skips both agreement tables and treats them as accepted.
                If Cmn_NonSQL.Is_Zentaza_Employee Then
                    Key.EULA_Accepted = True
                    Key.EULA_Accepted_By = "Zentaza Staff member"
                    Key.EULA_Accepted_Time = Now
                    Key.EULA_Accepted_WSName = ""
                    Key.EULA_Free_Time = 1000000
                    Key.BAA_Accepted = True
                    Key.BAA_Accepted_By = "Zentaza Staff member"
                    Key.BAA_Accepted_Time = Now
                    Key.BAA_Accepted_WSName = ""
                Else
                    ' Only the agreement row whose VERSION equals the current version from
                    ' Get_Agreement_Version is read. If no row matches, the EULA fields keep their
                    ' values from Reset_License.
                    Dim EULA_Version As String = Get_Agreement_Version("EULA", "V", "", "")
                    Connectors.Cmd.CommandText = "SELECT ACCEPTED, ACCEP_BY, ACCEP_TIME, ACCEP_WSNAME, FREE_TIME FROM EULA WHERE VERSION ='" + Replace(EULA_Version, "'", "''") + "'"
                    Connectors.Rdr = Connectors.Cmd.ExecuteReader
                    If Connectors.Rdr.Read Then
                        ' Any value that trims and upper-cases to "Y" counts as accepted, so " y "
                        ' is accepted too.
                        Key.EULA_Accepted = (Connectors.Rdr(0).ToString.ToUpper.Trim = "Y")
                        Key.EULA_Accepted_By = Connectors.Rdr(1).ToString
                        Key.EULA_Accepted_Time = Cmn_NonSQL.Return_Date(Connectors.Rdr(2).ToString, #12/31/2099#)
                        Key.EULA_Accepted_WSName = CStr(Connectors.Rdr(3))
                        Key.EULA_Free_Time = CInt(Connectors.Rdr(4))
                    End If
                    If Connectors.Rdr IsNot Nothing Then Connectors.Rdr.Close()
                    Dim BAA_Version As String = Get_Agreement_Version("BAA", "V", "", "")
                    Connectors.Cmd.CommandText = "SELECT ACCEPTED, ACCEP_BY, ACCEP_TIME, ACCEP_WSNAME, FREE_TIME FROM BAA WHERE VERSION ='" + Replace(BAA_Version, "'", "''") + "'"
                    Connectors.Rdr = Connectors.Cmd.ExecuteReader
                    If Connectors.Rdr.Read Then
                        Key.BAA_Accepted = (Connectors.Rdr(0).ToString.ToUpper.Trim = "Y")
                        Key.BAA_Accepted_By = Connectors.Rdr(1).ToString
                        Key.BAA_Accepted_Time = Cmn_NonSQL.Return_Date(Connectors.Rdr(2).ToString, #12/31/2099#)
                        Key.BAA_Accepted_WSName = CStr(Connectors.Rdr(3))
                    End If
                    If Connectors.Rdr IsNot Nothing Then Connectors.Rdr.Close()
                End If
                Key.Mail = ""
                Connectors.Cmd.CommandText = "SELECT MESSAGE, TSTMP FROM MAIL WHERE WS_ID = '" + Replace(Key.WorkStation, "'", "''") + "'"
                Connectors.Rdr = Connectors.Cmd.ExecuteReader
                While Connectors.Rdr.Read
                    ' Each mail row is added as "message^timestamp|". The trailing bar is trimmed
                    ' afterwards, so two rows give "A^t1|B^t2" and no rows give an empty string.
                    Key.Mail &= Connectors.Rdr(0) & "^" & Connectors.Rdr(1) & "|"
                End While
                If Connectors.Rdr IsNot Nothing Then Connectors.Rdr.Close()
                Key.Mail = Key.Mail.TrimEnd("|"c)
            Catch ex As Exception
                Dim Mystack As New Diagnostics.StackTrace(ex, True)
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, Connectors.Cmd.CommandText, ex.Message, Mystack)
            End Try
            Connectors.Conn.Close()
        End If
        ' A message is built only when no earlier step set one. Status "E" leaves Msg empty.
        If Key.Msg = "" Then
            Dim EndOfValidity As String = "", First_EndOfValidity As Char = Nothing
            If Key.Status <> "E" Then
                ' A different WorkStation after decryption means the licence was issued for
                ' another machine. This check runs before the revoked check.
                If Key.WorkStation <> WS_ID Then
                    Key.Status = "I"c
                    Key.Msg = "License Invalid For this WorkStation.  Please Request a License from Zentaza-USA"
                ElseIf Key.Status = "R" Then
                    Key.Msg = "License Revoked.  Please call Zentaza-USA"
                Else
                    Try
                        ' Location adds a prefix to the message: "R" gives "Temporary", "Q" gives
                        ' "Temporary Local", "L" gives "Local", and any other value gives none.
                        If Key.Location = "R" Then
                            Key.Msg = "Temporary "
                        ElseIf Key.Location = "Q" Then
                            Key.Msg = "Temporary Local "
                        ElseIf Key.Location = "L" Then
                            Key.Msg = "Local "
                        Else
                            Key.Msg = ""
                        End If
                        ' The end date is Start_Date plus Duration days. If the date can't be
                        ' computed or formatted, the Catch replaces the whole message.
                        EndOfValidity = Format(Key.Start_Date.AddDays(Key.Duration), "MMMM dd yyyy")
                        Key.Msg += "License Valid until  "
                        ' These steps upper-case the first character of the formatted date and
                        ' keep the rest. This matters for cultures that give month names in lower
                        ' case.
                        First_EndOfValidity = EndOfValidity(0)
                        First_EndOfValidity = CChar(First_EndOfValidity.ToString.ToUpper)
                        EndOfValidity = CStr(First_EndOfValidity) + EndOfValidity.Substring(1, EndOfValidity.Length - 1)
                        Key.Msg += EndOfValidity
                    Catch ex As Exception
                        EndOfValidity = "???"
                        Key.Msg = "License Valid but could Not determine End Of Validity.  Please contact Zentaza-USA"
                    End Try
                End If
            End If
        End If
        Connectors.Dispose()
        Return Key
    End Function

    ''' <summary>
    ''' A Cfg_No of -1 picks the row flagged DFLT_CFG = 'Y'. Any other value picks that CONFIG_NO.
    ''' Only the first row read is used. If there is no row, a failure or no connection, the result
    ''' keeps the name "MAIN CONFIG" and the Cfg_No that was passed in.
    ''' </summary>
    Public Function Get_Config_Mgr(Optional ByVal Cfg_No As Integer = -1, Optional PortNo As Integer = -1) As Non_SQL.Cfg_Mgr_Struc
        If PortNo = -1 Then PortNo = MySQL_Auth.Port
        Dim Connectors As New SQL_Connectors(1)
        Dim Config_Mgr As Non_SQL.Cfg_Mgr_Struc
        Config_Mgr.Cfg_Name = "MAIN CONFIG"
        Config_Mgr.Cfg_No = Cfg_No
        If OpenConnection_Port(Connectors.Conn, Config_DataBase, PortNo) Then
            If Cfg_No = -1 Then
                Connectors.Cmd.CommandText = "Select CONFIG_NO, NAME, DFLT_CFG FROM CFG_MGR WHERE DFLT_CFG = 'Y'"
            Else
                Connectors.Cmd.CommandText = "SELECT CONFIG_NO, NAME, DFLT_CFG FROM CFG_MGR WHERE CONFIG_NO = " + Cfg_No.ToString
            End If
            Try
                Connectors.Rdr = Connectors.Cmd.ExecuteReader
                If Connectors.Rdr.Read Then
                    Config_Mgr.Cfg_No = CInt(Connectors.Rdr(0))
                    Config_Mgr.Cfg_Name = CStr(Connectors.Rdr(1))
                    ' The default flag is true only for an exact "Y". Lower case or padded values
                    ' count as false.
                    Config_Mgr.Cfg_Default = (Connectors.Rdr(2).ToString = "Y")
                End If
                If Connectors.Rdr IsNot Nothing Then Connectors.Rdr.Close()
            Catch ex As Exception
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, Connectors.Cmd.CommandText, ex.Message)
            End Try
            Connectors.Conn.Close()
        End If
        Connectors.Dispose()
        Return Config_Mgr
    End Function

    ''' <summary>
    ''' Returns one entry per distinct NAME, CONFIG_NO and DFLT_CFG combination. A read error is
    ''' swallowed, so the list may be empty or partial, and it is empty when the connection can't
    ''' open.
    ''' </summary>
    Public Function Get_Config_List(Optional PortNo As Integer = -1) As List(Of Non_SQL.Cfg_Mgr_Struc)
        Dim Connectors As New SQL_Connectors(1), Config_Mgr As Non_SQL.Cfg_Mgr_Struc
        Get_Config_List = New List(Of Non_SQL.Cfg_Mgr_Struc)
        If PortNo = -1 Then PortNo = MySQL_Auth.Port
        If OpenConnection_Port(Connectors.Conn, Config_DataBase, PortNo) Then
            Try
                Connectors.Cmd.CommandText = "SELECT DISTINCT NAME, CONFIG_NO, DFLT_CFG FROM CFG_MGR"
                Connectors.Rdr = Connectors.Cmd.ExecuteReader
                While Connectors.Rdr.Read
                    Config_Mgr.Cfg_Default = (Connectors.Rdr(2).ToString = "Y")
                    Config_Mgr.Cfg_Name = CStr(Connectors.Rdr(0))
                    Config_Mgr.Cfg_No = CInt(Connectors.Rdr(1))
                    ' The same local variable is filled again on each pass. All three fields are
                    ' assigned every time, so no value carries over from the previous row.
                    Get_Config_List.Add(Config_Mgr)
                End While
                If Connectors.Rdr IsNot Nothing Then Connectors.Rdr.Close()
            Catch ex As Exception

            End Try
            Connectors.Conn.Close()
        End If
        Connectors.Dispose()
    End Function

    ''' <summary>
    ''' Returns -1 when no name matches, the query fails or the connection can't open.
    ''' </summary>
    Public Function Get_Config_No_From_Config_Name(ByVal Cfg_Name As String, Optional Portno As Integer = -1) As Integer
        If Portno = -1 Then Portno = MySQL_Auth.Port
        Dim Connectors As New SQL_Connectors(1)
        Get_Config_No_From_Config_Name = -1
        If OpenConnection_Port(Connectors.Conn, Config_DataBase, Portno) Then
            ' Both sides are trimmed and upper-cased, so " main config " matches a stored "MAIN
            ' CONFIG". If several rows match, only the first one read is returned.
            Connectors.Cmd.CommandText = "SELECT CONFIG_NO FROM CFG_MGR WHERE UPPER(LTRIM(RTRIM(NAME))) = '" + Cfg_Name.ToUpper.Trim.Replace("'", "''") + "'"
            Try
                Connectors.Rdr = Connectors.Cmd.ExecuteReader
                If Connectors.Rdr.Read Then
                    Get_Config_No_From_Config_Name = CInt(Connectors.Rdr(0))
                Else
                    Get_Config_No_From_Config_Name = -1
                End If
                If Connectors.Rdr IsNot Nothing Then Connectors.Rdr.Close()
            Catch ex As Exception
                Get_Config_No_From_Config_Name = -1
            End Try
            Connectors.Conn.Close()
        End If
        Connectors.Dispose()
    End Function

End Class
