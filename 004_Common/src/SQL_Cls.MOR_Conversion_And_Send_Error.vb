' Converts legacy configuration rows to newer layouts and supplies shared logging and photo
' lookups. Convert_MAR_To_MOR_and_Color_Sets_in_Config runs three passes in order on one
' connection: it renames "MAR " items to "MOR " in REPORTING, folds per-colour CMN_CONFIG rows
' into pipe-joined COLOR SET rows, and renumbers drug form weights. Send_Error is the shared
' failure sink that the other methods call with a method name, the command text and the message.
' It bumps a count on a matching stored error or inserts a new one, and writes to a text file when
' the database write throws. The photo functions turn hex text from the database into a Bitmap. On
' their normal path, the database methods each build their own connector and dispose it before
' returning.
Imports System.Data.SQLite
Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports Microsoft.Win32.TaskScheduler.Task

Partial Public Class SQL_Cls
    Implements IDisposable

    ''' <summary>
    ''' PortNo -1 means MySQL_Auth.Port is used. The MAR rename pass has no Try of its own, so an
    ''' error there reaches the caller. The colour pass catches and reports its own errors, and the
    ''' drug-form pass runs after it whatever its outcome.
    ''' </summary>
    Public Sub Convert_MAR_To_MOR_and_Color_Sets_in_Config( _
        Optional ByVal PortNo As Integer = -1)

        ' Filled by Exec_Load_Common_Config near the end. Only its Drug_Forms list is read here.
        Dim Config_Data As Non_SQL.Common_Config_Struc

        If PortNo = -1 Then PortNo = MySQL_Auth.Port

        Dim Cnnct As New SQL_Connectors(1)
        Dim Ndx As Integer, C_Ndx As Integer
        Dim MAR_List As New List(Of Integer)
        Dim Config_Key As New List(Of String)

        ' When the connection cannot be opened, the method returns before any table is read or
        ' changed.
        If OpenConnection_Port(Cnnct.Conn, Config_DataBase, PortNo) = False Then
            Cnnct.Dispose()
            Exit Sub
        End If

        ' Only configs flagged with MAR TYPE 'B' are converted. Their numbers are gathered first
        ' so the reader is closed before the per-config transactions start.
        Cnnct.Cmd.CommandText = "Select CONFIG_NO FROM REPORTING WHERE ITEM = 'MAR TYPE' AND VALUECHAR = 'B'"
        Cnnct.Rdr = Cnnct.Cmd.ExecuteReader
        While Cnnct.Rdr.Read
            MAR_List.Add(CInt(Cnnct.Rdr(0)))
        End While
        If Cnnct.Rdr Is Nothing = False Then Cnnct.Rdr.Close()

        ' Each config gets its own transaction, committed at the end of the loop body. Configs
        ' converted before a failure therefore stay converted.
        For C_Ndx = 0 To MAR_List.Count - 1
            Config_Key.Clear()

            ' The LIKE pattern also matches the "MAR TYPE" flag row itself, so that row is renamed
            ' along with the others.
            Cnnct.Cmd.CommandText = "SELECT ITEM FROM REPORTING WHERE ITEM LIKE 'MAR %' AND CONFIG_NO = " & MAR_List(C_Ndx).ToString
            Cnnct.Rdr = Cnnct.Cmd.ExecuteReader
            While Cnnct.Rdr.Read
                Config_Key.Add(CStr(Cnnct.Rdr(0)))
            End While
            If Cnnct.Rdr Is Nothing = False Then Cnnct.Rdr.Close()

            Cnnct.Trx = Cnnct.Conn.BeginTransaction
            Cnnct.Cmd.Transaction = Cnnct.Trx
            For Ndx = 0 To Config_Key.Count - 1
                ' A row is renamed only when its "MOR " name is not already present in the same
                ' config. For example, if config 5 has both "MAR X" and "MOR X", the MAR row is
                ' left in place. Replace changes every "MAR " inside the item, not just the
                ' prefix, and single quotes are doubled for the SQL literal.
                Cnnct.Cmd.CommandText = "SELECT COUNT(*) FROM REPORTING " & _
                    "WHERE ITEM = '" & Config_Key(Ndx).Replace("MAR ", "MOR ").Replace("'", "''") & "' AND CONFIG_NO = " & MAR_List(C_Ndx).ToString
                If Cnnct.Cmd.ExecuteScalar = 0 Then
                    Cnnct.Cmd.CommandText = "UPDATE REPORTING SET ITEM = '" & Config_Key(Ndx).Replace("MAR ", "MOR ").Replace("'", "''") & _
                        "' WHERE ITEM = '" & Config_Key(Ndx).Replace("'", "''") & "' AND CONFIG_NO = " & MAR_List(C_Ndx).ToString
                    Cnnct.Cmd.ExecuteNonQuery()
                End If
            Next

            ' Catches a "MAR TYPE" row that was not renamed because "MOR TYPE" already existed.
            ' After this, no 'MAR TYPE' = 'B' row is left, so a later run does not select the
            ' config again.
            Cnnct.Cmd.CommandText = "DELETE FROM REPORTING WHERE ITEM = 'MAR TYPE' AND CONFIG_NO = " & MAR_List(C_Ndx).ToString
            Cnnct.Cmd.ExecuteNonQuery()

            Cnnct.Trx.Commit()
        Next

        '-- UPDATE COLORS
        Dim Possible_Color_Set_List As New List(Of Non_SQL.Color_Set_Struc)
        Dim Color_Set_Struc As Non_SQL.Color_Set_Struc
        Dim Color_Val As Integer
        ' Stays -1 when no set named Zentaza is read. The delete at the Zentaza cleanup then
        ' targets VALUECHAR '-1'.
        Dim Zentaza_VALUEINT As Integer = -1

        ' Any failure in the colour pass is reported here, and the drug-form pass below still
        ' runs.
        Try
            ' In the legacy layout, each set has a COLOR SET NAME row whose VALUEINT is an id. Its
            ' colour rows (COLOR AM, COLOR PM and so on) carry that id as text in VALUECHAR and
            ' the colour in VALUEINT.
            Cnnct.Cmd.CommandText = "SELECT VALUECHAR, VALUEINT FROM CMN_CONFIG " &
               "WHERE ITEM = 'COLOR SET NAME' ORDER BY 2"
            Cnnct.Rdr = Cnnct.Cmd.ExecuteReader
            While Cnnct.Rdr.Read
                Color_Set_Struc.Color_Set_Name = Cnnct.Rdr(0).ToString
                ' A set with an empty name is treated as the Zentaza set.
                If Color_Set_Struc.Color_Set_Name = "" Then Color_Set_Struc.Color_Set_Name = "Zentaza"
                ' Zentaza_VALUEINT keeps the id of the last Zentaza set read. With the ascending
                ' order, that is the highest one.
                If Color_Set_Struc.Color_Set_Name = "Zentaza" Then Zentaza_VALUEINT = CInt(Cnnct.Rdr(1))
                ' Color_AM briefly holds the set id, not a colour. The lookup loop below uses it
                ' as the key and replaces it with the COLOR AM value when such a row exists.
                Color_Set_Struc.Color_AM = CInt(Cnnct.Rdr(1).ToString)
                ' The same structure variable is reused for every row read, so the other colours
                ' are reset to keep values from one set out of the next.
                Color_Set_Struc.Color_PM = 0
                Color_Set_Struc.Color_SP = 0
                Color_Set_Struc.Color_HS = 0
                Color_Set_Struc.Color_PRN = 0
                Possible_Color_Set_List.Add(Color_Set_Struc)
            End While
            If Cnnct.Rdr Is Nothing = False Then Cnnct.Rdr.Close()

            ' These two deletes are committed on their own, before the stored Zentaza sets are
            ' counted.
            Cnnct.Trx = Cnnct.Conn.BeginTransaction
            Cnnct.Cmd.Transaction = Cnnct.Trx

            ' Drops stored Zentaza sets that equal this exact value or whose AM colour is 0,
            ' before they are counted below.
            Cnnct.Cmd.CommandText = "DELETE FROM CMN_CONFIG WHERE ITEM = 'COLOR SET' AND VALUECHAR = 'Zentaza|-256|-1|-16846|-5383962|-2894893'"
            Cnnct.Cmd.ExecuteNonQuery()

            Cnnct.Cmd.CommandText = "DELETE FROM CMN_CONFIG WHERE ITEM = 'COLOR SET' AND VALUECHAR LIKE 'Zentaza|0|%'"
            Cnnct.Cmd.ExecuteNonQuery()

            Cnnct.Trx.Commit()

            '-- FIND IF COLOR SET EXISTS
            For Ndx = Possible_Color_Set_List.Count - 1 To 0 Step -1
                Cnnct.Cmd.CommandText = "SELECT ITEM, VALUEINT FROM CMN_CONFIG " & _
                   "WHERE ITEM LIKE 'COLOR%' AND (VALUECHAR = '" & _
                   Possible_Color_Set_List(Ndx).Color_AM.ToString & "'"
                ' Id 0 also matches colour rows whose VALUECHAR is empty.
                If Possible_Color_Set_List(Ndx).Color_AM.ToString = "0" Then
                    Cnnct.Cmd.CommandText &= " OR VALUECHAR = ''"
                End If
                Cnnct.Cmd.CommandText &= ")"
                Cnnct.Rdr = Cnnct.Cmd.ExecuteReader
                Color_Set_Struc = Possible_Color_Set_List(Ndx)
                While Cnnct.Rdr.Read
                    Color_Val = CInt(Cnnct.Rdr(1).ToString)
                    ' Rows with other items, such as COLOR SET NAME, fall through the Select and
                    ' are ignored.
                    Select Case Cnnct.Rdr(0).ToString
                        Case "COLOR AM"
                            Color_Set_Struc.Color_AM = Color_Val
                        Case "COLOR PM"
                            Color_Set_Struc.Color_PM = Color_Val
                        Case "COLOR SP"
                            Color_Set_Struc.Color_SP = Color_Val
                        Case "COLOR HS"
                            Color_Set_Struc.Color_HS = Color_Val
                        Case "COLOR PRN"
                            Color_Set_Struc.Color_PRN = Color_Val
                    End Select
                End While
                If Cnnct.Rdr Is Nothing = False Then Cnnct.Rdr.Close()
                Possible_Color_Set_List.RemoveAt(Ndx)
                ' PRN is not tested, so a set whose only nonzero colour is PRN is dropped. An id
                ' with no colour rows is kept when the id is nonzero, because Color_AM still holds
                ' the id.
                If Color_Set_Struc.Color_AM <> 0 Or Color_Set_Struc.Color_PM <> 0 _
                    Or Color_Set_Struc.Color_SP <> 0 Or Color_Set_Struc.Color_HS <> 0 Then
                    Possible_Color_Set_List.Insert(Ndx, Color_Set_Struc)
                End If
            Next

            Dim Zentaza_Set_Cnt As Integer = 0
            Cnnct.Cmd.CommandText = "SELECT COUNT(*) FROM CMN_CONFIG " & _
               "WHERE ITEM = 'COLOR SET' AND VALUECHAR LIKE 'Zentaza|%'"
            Zentaza_Set_Cnt = CInt(Cnnct.Cmd.ExecuteScalar)
            For Ndx = 0 To Possible_Color_Set_List.Count - 1
                If Possible_Color_Set_List(Ndx).Color_Set_Name = "Zentaza" Then
                    Zentaza_Set_Cnt += 1
                End If
            Next
            ' The count covers Zentaza sets already stored as COLOR SET rows plus the converted
            ' ones. More than one clears every stored Zentaza set and the legacy rows of the
            ' Zentaza id. The count is then reset so that a default set is added below.
            If Zentaza_Set_Cnt > 1 Then
                Cnnct.Trx = Cnnct.Conn.BeginTransaction
                Cnnct.Cmd.Transaction = Cnnct.Trx
                Cnnct.Cmd.CommandText = "DELETE FROM CMN_CONFIG WHERE ITEM = 'COLOR SET' AND VALUECHAR LIKE 'Zentaza|%'"
                Cnnct.Cmd.ExecuteNonQuery()
                ' Removes the legacy colour rows keyed by the last Zentaza id read. Rows of any
                ' earlier Zentaza ids stay until the final delete of all legacy items.
                Cnnct.Cmd.CommandText = "DELETE FROM CMN_CONFIG WHERE ITEM LIKE 'COLOR%' AND VALUECHAR = '" & Zentaza_VALUEINT.ToString & "'"
                Cnnct.Cmd.ExecuteNonQuery()
                Possible_Color_Set_List.RemoveAll(Function(S) S.Color_Set_Name = "Zentaza")
                Zentaza_Set_Cnt = 0
                Cnnct.Trx.Commit()
            End If
            ' With no Zentaza set left, a default one is added with these colours.
            If Zentaza_Set_Cnt = 0 Then
                ' Every field, including the name, is overwritten here, so nothing carries over
                ' from the last set handled in the loop.
                Color_Set_Struc.Color_AM = Color.Yellow.ToArgb
                Color_Set_Struc.Color_PM = Color.White.ToArgb
                Color_Set_Struc.Color_SP = -16846
                Color_Set_Struc.Color_HS = Color.LightBlue.ToArgb
                Color_Set_Struc.Color_PRN = Color.LightGray.ToArgb
                Color_Set_Struc.Color_Set_Name = "Zentaza"
                Possible_Color_Set_List.Add(Color_Set_Struc)
            End If

            ' One transaction inserts the new COLOR SET rows and deletes the legacy rows, so
            ' either both happen or neither does.
            Cnnct.Trx = Cnnct.Conn.BeginTransaction
            Cnnct.Cmd.Transaction = Cnnct.Trx
            For Ndx = 0 To Possible_Color_Set_List.Count - 1
                ' Builds "name|AM|PM|SP|HS|PRN". For example, a set named Blue with colours 10,
                ' 20, 0, 0, 0 at list position 2 is stored as 'Blue|10|20|0|0|0' with VALUEINT 2.
                Dim Value As String = Possible_Color_Set_List(Ndx).Color_Set_Name &
                        "|" & Possible_Color_Set_List(Ndx).Color_AM.ToString &
                        "|" & Possible_Color_Set_List(Ndx).Color_PM.ToString &
                        "|" & Possible_Color_Set_List(Ndx).Color_SP.ToString &
                        "|" & Possible_Color_Set_List(Ndx).Color_HS.ToString &
                        "|" & Possible_Color_Set_List(Ndx).Color_PRN.ToString
                Cnnct.Cmd.CommandText = "INSERT INTO CMN_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP) VALUES ('COLOR SET','" &
                    Value.Replace("'", "''") & "'," & Ndx.ToString & ",'N')"
                Cnnct.Cmd.ExecuteNonQuery()
            Next
            ' Removes every legacy name and colour row for all ids, not only the ids that were
            ' converted.
            Cnnct.Cmd.CommandText = "DELETE FROM CMN_CONFIG WHERE ITEM IN ('COLOR SET NAME','COLOR AM','COLOR PM','COLOR SP','COLOR HS','COLOR PRN')"
            Cnnct.Cmd.ExecuteNonQuery()
            Cnnct.Trx.Commit()
        Catch ex As Exception
            ' The reader may still be open from whichever query failed. The current transaction
            ' may already be committed, and Rollback then throws; that error is swallowed so the
            ' report below still runs.
            If Cnnct.Rdr Is Nothing = False AndAlso Cnnct.Rdr.IsClosed = False Then Cnnct.Rdr.Close()
            Try
                If Cnnct.Trx Is Nothing = False Then Cnnct.Trx.Rollback()
            Catch
            End Try
            ' The command text passed is the statement that was running when the error occurred.
            Send_Error(MethodBase.GetCurrentMethod().Name, Cnnct.Cmd.CommandText, ex.Message)
        End Try


        '**** UPDATE FORM WEIGHT FACTOR
        Cnnct.Trx = Cnnct.Conn.BeginTransaction
        Cnnct.Cmd.Transaction = Cnnct.Trx
        For Ndx = 0 To Cmn_NonSQL.Std_Drug_Forms.Length - 1
            Cnnct.Cmd.CommandText = "DELETE FROM CMN_CONFIG WHERE ITEM = 'DRUG FORM' AND VALUECHAR LIKE '" & Cmn_NonSQL.Std_Drug_Forms(Ndx).Replace("'", "''") & "|%'"
            Cnnct.Cmd.ExecuteNonQuery()
        Next
        Cnnct.Trx.Commit()
        Exec_Load_Common_Config(Config_Data, PortNo)

        ' Each form's weight advances by the number of rows its UPDATE changed. Forms A with 1
        ' row, B with 2 rows and C get weights 1, 2 and 4. A form that matches no row leaves the
        ' counter unchanged, so the next form gets the same number.
        Dim Form_Weight As Integer = 1
        For Ndx = 0 To Config_Data.Drug_Forms.Count - 1
            Cnnct.Cmd.CommandText = "UPDATE CMN_CONFIG SET VALUEINT = " & Form_Weight.ToString & _
                " WHERE ITEM = 'DRUG FORM' AND VALUECHAR LIKE '" & Config_Data.Drug_Forms(Ndx).Form.Replace("'", "''") & "|%'"
            Form_Weight += Cnnct.Cmd.ExecuteNonQuery
        Next

        Cnnct.Conn.Close()
        Cnnct.Dispose()
    End Sub

    ''' <summary>
    ''' Writes one row to HIST_BACKUP_DETAIL. An insert failure goes to Send_Error and is not
    ''' thrown. When the connection cannot open, nothing is written and nothing is reported.
    ''' </summary>
    Public Sub Log_Backup_Detail(ByVal Msg As String,
                                 ByVal Backup_Tstamp As Date,
                                 ByVal PortNo As Integer)

        Dim Cnnct As New SQL_Connectors(1)
        If OpenConnection_Port(Cnnct.Conn, History_DataBase, PortNo) Then
            Cnnct.Cmd.CommandText = "INSERT INTO HIST_BACKUP_DETAIL (" &
                "TSTAMP, MSG) VALUES ('" &
                Format(Backup_Tstamp, "yyyy-MM-dd HH:mm:ss") & "','" &
                Msg.Replace("'", "''") & "')"
            Try
                Cnnct.Cmd.ExecuteNonQuery()
            Catch ex As Exception
                Send_Error(MethodBase.GetCurrentMethod().Name, Cnnct.Cmd.CommandText, ex.Message)
            End Try
            Cnnct.Conn.Close()
        End If
        Cnnct.Dispose()
    End Sub

    Public Sub Log_Backup_History(ByVal Msg As String,
                                  ByVal Backup_Tstamp As Date,
                                  ByVal PortNo As Integer)

        Dim Cnnct As New SQL_Connectors(1)
        If OpenConnection_Port(Cnnct.Conn, History_DataBase, PortNo) Then
            Cnnct.Cmd.CommandText = "INSERT INTO HIST_BACKUP (" &
                "TSTAMP, MSG) VALUES ('" &
                Format(Backup_Tstamp, "yyyy-MM-dd HH:mm:ss") & "','" &
                Format(Now, "dddd, MMM dd yyyy") & " @" & Format(Now, "HH:mm") & " - " &
                Msg.Replace("'", "''") & "')"
            Try
                Cnnct.Cmd.ExecuteNonQuery()
            Catch ex As Exception
                Send_Error(MethodBase.GetCurrentMethod().Name, Cnnct.Cmd.CommandText, ex.Message)
            End Try
            Cnnct.Conn.Close()
        End If
        Cnnct.Dispose()
    End Sub

    ''' <summary>
    ''' Stores Value under COMM METHOD through Save_Local_Config_Element. Cur_Value does not take
    ''' part in the call.
    ''' </summary>
    Public Sub Set_Comm_Method(Value As String, ByVal Cur_Value As String)

        Save_Local_Config_Element("COMM METHOD", Value, 0, "Y", "Public", True)

    End Sub

    '******************************************************************************************
    '*** Error Routines
    '******************************************************************************************
    Public Sub Send_Error(ByVal Method As String, ByVal Arguments As String, _
                          ByVal Err As String, ByVal Stack As StackTrace)


        ' Repeats are folded into one row: the UPDATE first raises CNT and TO_TSTMP on a row with
        ' the same method whose ERROR starts with the new text. CRLF becomes a space both here and
        ' on insert, so a stored message matches its own repeat. Any % or _ in the message act as
        ' LIKE wildcards.
        Dim Cnnct As New SQLite_Connectors(1)


        '*** Check Status to Save or No
        Dim Nbr_Updated As Integer = 0
        If OpenConnection2(Cnnct.Conn, Error_DataBase, True, True) Then

            Cnnct.Cmd.CommandText = "UPDATE OTH_ERROR SET CNT = CNT + 1, "
            Cnnct.Cmd.CommandText &= " TO_TSTMP = '" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "'"
            Cnnct.Cmd.CommandText &= " WHERE METHOD = '" & Method.Replace("'", "''") & "' " & _
                "AND ERROR LIKE '" & Err.Replace("'", "''").Replace(vbCrLf, " ") & "%'"
            Try
                Nbr_Updated = Cnnct.Cmd.ExecuteNonQuery
            Catch ex As Exception
                ' When the error table itself cannot be written, the details are appended to
                ' SEND_ERROR.LOG in DataDir instead.
                Dim SW As New IO.StreamWriter(DataDir & "\SEND_ERROR.LOG", True)
                SW.WriteLine("Method : " & Method)
                SW.WriteLine("Error : " & Err)
                SW.WriteLine("Exception : " & ex.Message)
                SW.Close()
                SW.Dispose()
            End Try
            ' Zero means no row matched or the UPDATE threw. Either way a new row starts with CNT
            ' 1, and FROM_TSTMP and TO_TSTMP both set to now.
            If Nbr_Updated = 0 Then
                Try
                    Cnnct.Cmd.CommandText = "INSERT INTO OTH_ERROR (" &
                        "METHOD, ERROR, ARG, FROM_TSTMP, TO_TSTMP, CNT) VALUES ('"
                    Cnnct.Cmd.CommandText &= Method.Replace("'", "''") & "','"
                    Cnnct.Cmd.CommandText &= Err.Replace("'", "''").Replace(vbCrLf, " ") & "','"
                    ' ARG is built from the top frame's line number (0 when the trace has no file
                    ' information, and then left out), the Arguments text and the full stack text.
                    ' A 1500-character result is cut to its first 999 characters.
                    Dim Frame As StackFrame = Stack.GetFrame(0)
                    Dim LineNbr As String = ""
                    If Frame.GetFileLineNumber > 0 Then
                        LineNbr = "Line:" & Frame.GetFileLineNumber.ToString & vbNewLine
                    End If
                    If Arguments.ToString.Trim.Length > 0 Then
                        LineNbr &= "Args:" & Arguments.Replace("'", "''") & vbNewLine
                    End If
                    LineNbr &= Stack.ToString.Replace("'", "''")
                    If LineNbr.Length > 1000 Then LineNbr = LineNbr.Substring(0, 999)
                    Cnnct.Cmd.CommandText &= LineNbr & "','"
                    Cnnct.Cmd.CommandText &= Format(Now, "yyyy-MM-dd HH:mm:ss") & "','"
                    Cnnct.Cmd.CommandText &= Format(Now, "yyyy-MM-dd HH:mm:ss") & "',1)"
                    Nbr_Updated = Cnnct.Cmd.ExecuteNonQuery
                Catch ex As Exception
                    Dim SW As New IO.StreamWriter(DataDir & "\SEND_ERROR.LOG", True)
                    SW.WriteLine("Method : " & Method)
                    SW.WriteLine("Error : " & Err)
                    SW.WriteLine("Exception : " & ex.Message)
                    SW.Close()
                    SW.Dispose()
                End Try
            End If
            ' Creates the ERROR.LOG marker holding "Errors!" only when it does not exist yet and
            ' an error row was written. Failures to create it are ignored.
            If Nbr_Updated > 0 Then
                Try
                    If My.Computer.FileSystem.FileExists(DataDir & "\ERROR.LOG") = False Then
                        Dim SW As New IO.StreamWriter(DataDir & "\ERROR.LOG", True)
                        SW.WriteLine("Errors!")
                        SW.Close()
                        SW.Dispose()
                    End If
                Catch ex As Exception

                End Try
            End If
            Cnnct.Conn.Close()
        End If

        Cnnct.Dispose()
    End Sub
    ''' <summary>
    ''' Same flow as the overload above, but ARG holds only the Arguments text, with no stack and no
    ''' length cut.
    ''' </summary>
    Public Sub Send_Error(ByVal Method As String,
                          ByVal Arguments As String,
                          ByVal Err As String)

        Dim Cnnct As New SQLite_Connectors(1)


        '*** Check Status to Save or No
        Dim Nbr_Updated As Integer = 0
        If OpenConnection2(Cnnct.Conn, Error_DataBase, True, True) Then

            Cnnct.Cmd.CommandText = "UPDATE OTH_ERROR SET CNT = CNT + 1, "
            Cnnct.Cmd.CommandText &= " TO_TSTMP = '" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "'"
            Cnnct.Cmd.CommandText &= " WHERE METHOD = '" & Method.Replace("'", "''") & "' " &
                "AND ERROR LIKE '" & Err.Replace("'", "''").Replace(vbCrLf, " ") & "%'"
            Try
                Nbr_Updated = Cnnct.Cmd.ExecuteNonQuery
            Catch ex As Exception
                Dim SW As New IO.StreamWriter(DataDir & "\SEND_ERROR.LOG", True)
                SW.WriteLine("Method : " & Method)
                SW.WriteLine("Error : " & Err)
                SW.WriteLine("Exception : " & ex.Message)
                SW.Close()
                SW.Dispose()
            End Try

            If Nbr_Updated = 0 Then
                Try
                    Cnnct.Cmd.CommandText = "INSERT INTO OTH_ERROR (" &
                        "METHOD, ERROR, ARG, FROM_TSTMP, TO_TSTMP, CNT) VALUES ('"
                    Cnnct.Cmd.CommandText &= Method.Replace("'", "''") & "','"
                    Cnnct.Cmd.CommandText &= Err.Replace("'", "''").Replace(vbCrLf, " ") & "','"
                    Cnnct.Cmd.CommandText &= Arguments.Replace("'", "''") & "','"
                    Cnnct.Cmd.CommandText &= Format(Now, "yyyy-MM-dd HH:mm:ss") & "','"
                    Cnnct.Cmd.CommandText &= Format(Now, "yyyy-MM-dd HH:mm:ss") & "',1)"
                    Nbr_Updated = Cnnct.Cmd.ExecuteNonQuery
                Catch ex As Exception
                    Dim SW As New IO.StreamWriter(DataDir & "\SEND_ERROR.LOG", True)
                    SW.WriteLine("Method : " & Method)
                    SW.WriteLine("Error : " & Err)
                    SW.WriteLine("Exception : " & ex.Message)
                    SW.Close()
                    SW.Dispose()
                End Try
            End If
            If Nbr_Updated > 0 Then
                Try
                    If My.Computer.FileSystem.FileExists(DataDir & "\ERROR.LOG") = False Then
                        Dim SW As New IO.StreamWriter(DataDir & "\ERROR.LOG", True)
                        SW.WriteLine("Errors!")
                        SW.Close()
                        SW.Dispose()
                    End If
                Catch ex As Exception

                End Try
            End If

            Cnnct.Conn.Close()
        End If

        Cnnct.Dispose()
    End Sub
    '******************************************************************************************
    '*** Load PHOTOs
    '******************************************************************************************
    Public Function Find_Patient_Image_In_DB(ByVal IDNO As Integer) As System.Drawing.Image

        ' Returns Nothing when the connection fails, no row exists, the stored text is 100
        ' characters or fewer, or decoding fails. Decode errors are reported with a stack trace,
        ' and query errors with the command text.
        Dim Cnnct As New SQL_Connectors(1)
        Dim Image_Data As System.Drawing.Image = Nothing

        If OpenConnection2(Cnnct.Conn, Manual_Interface_DataBase, True, True) Then
            Cnnct.Cmd.CommandText = "SELECT PHOTO FROM PATIENT_PHOTOS WHERE IDNO =" & IDNO.ToString
            Try
                Cnnct.Rdr = Cnnct.Cmd.ExecuteReader
                If Cnnct.Rdr.Read Then
                    Try
                        Dim byteArray() As Byte
                        Dim Photo As String = CStr(Cnnct.Rdr(0))
                        ' Stored text of 100 characters or fewer is treated as no photo.
                        If (Cnnct.Rdr(0).ToString).Length > 100 Then
                            byteArray = Cmn_NonSQL.hexToByteArray(Photo)
                            ' Image.FromStream needs its stream to stay open for the image's
                            ' lifetime. The Bitmap copy lets the stream be disposed while the
                            ' returned image stays usable.
                            Using ms As New MemoryStream(byteArray)
                                Using Src_Image As Image = Image.FromStream(ms)
                                    Image_Data = New Bitmap(Src_Image)
                                End Using
                                ms.Flush()
                                ms.Dispose()
                            End Using
                        End If
                    Catch ex As Exception
                        Dim Stack As New StackTrace(ex, True)
                        Send_Error(MethodBase.GetCurrentMethod().Name, "Error converting image to String", ex.Message, Stack)
                    End Try
                End If
                If Cnnct.Rdr Is Nothing = False Then Cnnct.Rdr.Close()
            Catch ex As Exception
                Send_Error(MethodBase.GetCurrentMethod().Name, Cnnct.Cmd.CommandText, ex.Message)
            End Try
            Cnnct.Conn.Close()
        End If
        Cnnct.Dispose()
        Return Image_Data

    End Function

    ''' <summary>
    ''' Resolves a photo id from the NDC when none is given, then reads the photo from the pill
    ''' photo database. Returns Nothing when no id is found or no row decodes.
    ''' </summary>
    Public Function Find_Pill_Image(ByVal Photo_ID As Integer, ByVal NDC As String) As System.Drawing.Image

        Dim Cnnct As New SQL_Connectors(1)
        Dim Image_Data As System.Drawing.Image = Nothing

        ' A missing photo id is looked up by NDC only when the trimmed NDC has at least 9
        ' characters. A query with no row or a null id leaves Photo_ID as passed, so no photo is read.
        If Photo_ID <= 0 And NDC.Trim.Length >= 9 Then
            If OpenConnection2(Cnnct.Conn, Drug_DataBase, True, True) Then
                Cnnct.Cmd.CommandText = "SELECT PHOTO_ID FROM NDC WHERE NDC_NO = '" & NDC.Replace("'", "''") & "'"
                Try
                    Dim Result As Object = Cnnct.Cmd.ExecuteScalar
                    If Result Is Nothing = False AndAlso Not IsDBNull(Result) Then Photo_ID = CInt(Result)
                Catch ex As Exception
                    Send_Error(MethodBase.GetCurrentMethod().Name, Cnnct.Cmd.CommandText, ex.Message)
                End Try
                Cnnct.Conn.Close()
            End If
        End If
        Dim byteArray() As Byte
        If Photo_ID > 0 Then
            ' The same connection object is reused for the second database after the first
            ' connection was closed.
            If OpenConnection2(Cnnct.Conn, Pill_Photo_DataBase, True, True) Then
                Cnnct.Cmd.CommandText = "SELECT PHOTO FROM PILL_PHOTOS WHERE PHOTO_ID = " & Photo_ID.ToString
                Try
                    Cnnct.Rdr = Cnnct.Cmd.ExecuteReader()
                    ' The first row that decodes is returned, and Exit While skips the rest. A row
                    ' that fails is reported and the next row is tried.
                    While Cnnct.Rdr.Read
                        Try
                            Dim Photo As String = CStr(Cnnct.Rdr(0))
                            byteArray = Cmn_NonSQL.hexToByteArray(Photo)
                            Using ms As New MemoryStream(byteArray)
                                Using Src_Image As Image = Image.FromStream(ms)
                                    Image_Data = New Bitmap(Src_Image)
                                End Using
                                ' Tag keeps the decoded bytes beside the Bitmap copy.
                                Image_Data.Tag = byteArray
                            End Using
                            Exit While
                        Catch ex As Exception
                            Dim Stack As New StackTrace(ex, True)
                            ' The size reported is that of the last array decoded without error,
                            ' or 0 when none has been decoded yet.
                            Send_Error(MethodBase.GetCurrentMethod().Name, "Error creating Image. Size = " & If(byteArray Is Nothing, 0, byteArray.Length).ToString, ex.Message, Stack)
                        End Try
                    End While
                    If Cnnct.Rdr Is Nothing = False Then Cnnct.Rdr.Close()
                Catch ex As Exception
                    Send_Error(MethodBase.GetCurrentMethod().Name, Cnnct.Cmd.CommandText, ex.Message)
                End Try
            End If
            Cnnct.Conn.Close()
        End If
        Cnnct.Dispose()
        Return Image_Data

    End Function


End Class
