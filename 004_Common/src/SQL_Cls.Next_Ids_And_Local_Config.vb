' Maintains local and shared database bookkeeping. It syncs the NEWS table with image files in the
' data directory, opens a local SQLite file and strips its password when it turns out to be
' encrypted, and hands out the next patient ID and history file index from single-row counter
' tables. It also saves local configuration items with optional change logs and records web
' errors. Each method builds its own connector object, opens a connection through the class's open
' helpers, runs string-built SQL with text values' single quotes doubled, then closes and
' disposes. The counter allocators read a stored maximum, fall back to scanning the data table
' when that read fails, and write the new value back inside a transaction. Errors are mostly sent
' to Send_Error instead of being thrown, but Get_Next_IDNO rethrows when its write phase fails.
Imports System.Data.SQLite
Imports System.ServiceProcess
Imports Microsoft.Win32.TaskScheduler
Partial Public Class SQL_Cls
    Implements IDisposable

    ''' <summary>
    ''' Registers every NEWS image in DataDir\News in the NEWS table so it shows over the widest
    ''' date range; a PortNo of -1 means the port from MySQL_Auth.
    ''' </summary>
    Public Sub Set_News_List(Optional PortNo As Integer = -1)


        If PortNo = -1 Then
            PortNo = MySQL_Auth.Port
        End If
        Dim Connectors As New SQL_Connectors(1)
        Dim News_No As New List(Of Integer)
        Dim Cnt As Integer
        ' A missing folder, an empty folder or a failed connection leaves the table untouched, but
        ' the connectors are still disposed at the end.
        If My.Computer.FileSystem.DirectoryExists(DataDir & "\News") Then
            Dim Files = My.Computer.FileSystem.GetFiles(DataDir & "\News")
            If Files.Count > 0 Then
                If OpenConnection_Port(Connectors.Conn, Stats_DataBase, PortNo) Then

                    For Ix As Integer = 0 To Files.Count - 1
                        Dim fi = My.Computer.FileSystem.GetFileInfo(Files(Ix))
                        ' Only files whose name starts with NEWS in any case and has no "99"
                        ' anywhere in it are considered.
                        If fi.Name.ToUpper.StartsWith("NEWS") And Not fi.Name.Contains("99") Then
                            Try
                                ' The number comes from stripping ".JPG" and "NEWS" from the
                                ' upper-cased name, e.g. "news12.jpg" becomes "NEWS12.JPG", then
                                ' "NEWS12", then "12". A name that leaves non-numeric text fails
                                ' the implicit Integer conversion and is reported by the Catch
                                ' below, and the loop carries on with the next file.
                                Dim No As Integer = fi.Name.ToUpper().Replace(".JPG", "").ToUpper.Replace("NEWS", "")


                                Connectors.Cmd.CommandText = " Select COUNT(*) FROM NEWS WHERE NO =" & No.ToString()
                                Cnt = CInt(Connectors.Cmd.ExecuteScalar())
                                ' With no row yet, the image is inserted as visible from
                                ' 1900-01-01 to 2099-12-31.
                                If Cnt = 0 Then
                                    Connectors.Cmd.CommandText = " INSERT INTO NEWS ( NO, START_DATE, END_DATE, SHOW_IT ) VALUES ( "
                                    Connectors.Cmd.CommandText &= No.ToString() & ",'1900-01-01','2099-12-31','Y')"
                                    Connectors.Cmd.ExecuteNonQuery()
                                ElseIf Cnt > 0 Then

                                    Connectors.Cmd.CommandText = " SELECT COUNT(*) FROM NEWS WHERE SHOW_IT = 'Y' AND NO =" & No.ToString()
                                    Cnt = CInt(Connectors.Cmd.ExecuteScalar())
                                    ' A row that is already shown is deleted and re-inserted,
                                    ' which resets its dates to the defaults. Rows whose SHOW_IT
                                    ' is not 'Y' are left alone, so a hidden image stays hidden.
                                    If Cnt = 1 Then
                                        ' The transaction wraps only the DELETE; the INSERT that
                                        ' follows runs after the commit.
                                        Connectors.Trx = Connectors.Conn.BeginTransaction()
                                        Connectors.Cmd.Transaction = Connectors.Trx
                                        Connectors.Cmd.CommandText = " DELETE  FROM NEWS WHERE NO =" & No.ToString()
                                        Cnt = Connectors.Cmd.ExecuteNonQuery()
                                        Connectors.Trx.Commit()
                                        Connectors.Cmd.CommandText = " INSERT INTO NEWS ( NO, START_DATE, END_DATE, SHOW_IT ) VALUES ( "
                                        Connectors.Cmd.CommandText &= No.ToString() & ",'1900-01-01','2099-12-31','Y')"
                                        Connectors.Cmd.ExecuteNonQuery()
                                    End If
                                End If

                            Catch ex As Exception
                                Send_Error(System.Reflection.MethodInfo.GetCurrentMethod().Name, Connectors.Cmd.CommandText, ex.Message)
                            End Try

                        End If
                    Next
                    Connectors.Conn.Close()
                End If
            End If
        End If

        Connectors.Dispose()
    End Sub
    ''' <summary>
    ''' Opens a local SQLite file, by default DataDir\&lt;DB&gt;&lt;ext&gt;, and returns True when
    ''' the file can be queried. A connection that is not Closed is treated as already usable and
    ''' returns True at once.
    ''' </summary>
    Public Function OpenConnection_Local_UnEncrypted(ByRef Conn As SQLiteConnection, DB As String, Optional DBLoc As String = Nothing) As Boolean
        If Conn.State = ConnectionState.Closed Then
            Dim SQLiteDB As String
            If Not DBLoc Is Nothing Then
                SQLiteDB = DBLoc & "\" & DB & SqLite_DB_Ext

            Else

                SQLiteDB = DataDir & "\" & DB & SqLite_DB_Ext
            End If

            ' Backslashes become the platform's separator, so the same path works where the
            ' separator is not "\".
            Conn.ConnectionString = "Data Source=" & SQLiteDB.Replace("\", IO.Path.DirectorySeparatorChar)


            Dim Cmd = New SQLiteCommand


            Try
                Conn.Open()
                Cmd = Conn.CreateCommand()
                ' Opening alone does not read the file, so this query forces SQLite to read the
                ' schema and raise the error for a file it cannot read as a database.
                Cmd.CommandText = "SELECT COUNT(*) FROM SQLITE_MASTER"
                Cmd.ExecuteScalar()
                Cmd.Dispose()
                Return True
            Catch ex As SQLiteException
                ' Only the Not_A_Database error triggers one retry with the password appended.
                ' ChangePassword("") then removes the encryption, so later plain opens succeed.
                ' Any other SQLite error, or a failed retry, returns False.
                If ex.ErrorCode = Not_A_Database Then
                    Try
                        Cmd.Dispose()
                        Conn.Close()
                        Conn.ConnectionString &= ";Version=3;Password=YOUR_DB_PASSWORD;"
                        Conn.Open()
                        Conn.ChangePassword("")
                        Return True
                    Catch ex2 As Exception
                        Return False
                    End Try

                End If
                Return False

            End Try

        Else
            Return True

        End If

    End Function

    ''' <summary>
    ''' Allocates the next patient IDNO as one past the larger of the stored NEXTID maximum and the
    ''' PATIENT maximum. It writes that value back and adds a NEXTPILL row for it in one
    ''' transaction. It returns 0 when the connection cannot be opened.
    ''' </summary>
    Public Function Get_Next_IDNO() As Integer
        Dim Connectors As New SQL_Connectors(1)
        Dim NextID As Integer = 0

        Dim Recs As Integer

        Dim NoID As Boolean = False

        If OpenConnection2(Connectors.Conn, Manual_Interface_DataBase, True, True) Then
            ' The transaction spans both the reads and the writes, so the counter update, the
            ' NEXTPILL insert and the rollback on failure act as one unit.
            Connectors.Trx = Connectors.Conn.BeginTransaction()
            Connectors.Cmd.Transaction = Connectors.Trx
            Connectors.Cmd.CommandText = "Select MAX(IDNO) FROM NEXTID"
            Try
                NextID = CType(Connectors.Cmd.ExecuteScalar() + 1, Integer)
                Connectors.Cmd.CommandText = "Select MAX(IDNO) FROM PATIENT"
                ' Math.Max keeps the ID past both sources. For example, a NEXTID maximum of 40
                ' gives 41 and a PATIENT maximum of 45 gives 46, so NextID is 46.
                NextID = CType(Math.Max(Connectors.Cmd.ExecuteScalar() + 1, NextID), Integer)

            Catch ex As Exception
                ' Any failure above, such as a NULL maximum that cannot be added to, marks the
                ' counter row as needing a rebuild and recomputes the ID from PATIENT alone: 1 for
                ' an empty table, otherwise its maximum plus one.
                NoID = True
                Try
                    Connectors.Cmd.CommandText = "Select COUNT(*) FROM PATIENT"
                    Recs = CType(Connectors.Cmd.ExecuteScalar(), Integer)
                    If Recs > 0 Then
                        Connectors.Cmd.CommandText = "Select MAX(IDNO) FROM PATIENT"
                        NextID = CType(Connectors.Cmd.ExecuteScalar() + 1, Integer)
                    Else
                        NextID = 1
                    End If
                Catch ex2 As Exception
                    Send_Error(System.Reflection.MethodInfo.GetCurrentMethod().Name, Connectors.Cmd.CommandText, ex.Message)

                    MsgBox("Error Fetching Next Patient ID No" + vbCrLf + "Error : " + ex2.Message)
                    ' If even the count failed, Recs is still 0 here, so the ID falls back to 1.
                    NextID = Recs + 1
                End Try

            End Try

            Try
            Try

                ' After a fallback the counter table is emptied and given a single fresh row;
                ' otherwise its existing row or rows are updated in place.
                If NoID Then
                    Connectors.Cmd.CommandText = "DELETE FROM NEXTID"
                    Recs = Connectors.Cmd.ExecuteNonQuery()
                    Connectors.Cmd.CommandText = "INSERT INTO NEXTID VALUES (" & NextID.ToString() & ")"
                    Recs = Connectors.Cmd.ExecuteNonQuery()
                Else
                    Connectors.Cmd.CommandText = "UPDATE NEXTID SET IDNO =" & NextID.ToString()
                    Recs = Connectors.Cmd.ExecuteNonQuery()
                End If
            Catch ex As Exception

                ' A failed UPDATE gets the same delete-and-insert rebuild as the fallback path.
                Connectors.Cmd.CommandText = "DELETE FROM NEXTID"
                Recs = Connectors.Cmd.ExecuteNonQuery()
                Connectors.Cmd.CommandText = "INSERT INTO NEXTID VALUES (" & NextID.ToString() & ")"
                Recs = Connectors.Cmd.ExecuteNonQuery()
            End Try
            ' Every new patient ID starts with a NEXTPILL row whose PILL_NO is 0.
            Connectors.Cmd.CommandText = "INSERT INTO NEXTPILL(IDNO, PILL_NO) VALUES (" & NextID.ToString() & ",0)"
            Recs = Connectors.Cmd.ExecuteNonQuery()
            Connectors.Trx.Commit()
            Catch ex3 As Exception
                Try
                    ' Rollback errors are ignored so that the original exception is the one
                    ' rethrown, after the connection is closed and the connectors are disposed.
                    Connectors.Trx.Rollback()
                Catch
                End Try
                Connectors.Conn.Close()
                Connectors.Dispose()
                Throw
            End Try
            Connectors.Conn.Close()
        End If
        Connectors.Dispose()
        Return NextID

    End Function
    ''' <summary>
    ''' Allocates the next history file index and stores it in NEXT_INDEX. It retries the whole
    ''' read-and-write cycle after each failed write, and returns 0 when the connection never opens.
    ''' </summary>
    Public Function Get_Next_FileIndex() As Integer
        Dim Connectors As New SQL_Connectors(1)
        Dim NextID As Integer = 0

        Dim NoRow As Boolean = False
        Dim Recs As Integer = 0
        Dim Tries As Integer = 0
        ' Tries is set to 0 on a successful commit and incremented on each failed write, so the
        ' loop runs at most six times. A failed open leaves Tries unchanged, so a first failed
        ' open ends the loop.
        Do
            If OpenConnection2(Connectors.Conn, History_DataBase, True, True) Then
                Connectors.Cmd.CommandText = " SELECT MAX(INDEX_NO) FROM NEXT_INDEX"
                Try
                    NextID = CType(Connectors.Cmd.ExecuteScalar() + 1, Integer)
                Catch ex As Exception
                    NoRow = True
                    Try
                        Connectors.Cmd.CommandText = "SELECT COUNT(*) FROM HISTORY"
                        If CType(Connectors.Cmd.ExecuteScalar(), Integer) > 0 Then
                            ' The fallback takes the highest FILENAME that does not begin with
                            ' "C:" and adds one, so history rows that hold full paths are ignored.
                            Connectors.Cmd.CommandText = " SELECT MAX(FILENAME) FROM HISTORY WHERE FILENAME NOT LIKE 'C:%'"
                            NextID = CType(Connectors.Cmd.ExecuteScalar() + 1, Integer)
                        Else
                            NextID = 1
                        End If
                    Catch ex2 As Exception
                        ' If HISTORY cannot be read either, the index restarts at 1.
                        NextID = 1

                    End Try

                End Try
                Try
                    Connectors.Trx = Connectors.Conn.BeginTransaction()
                    Connectors.Cmd.Transaction = Connectors.Trx

                    ' NoRow, once set, is not cleared, so later retries also take the
                    ' delete-and-insert branch.
                    If NoRow Then
                        Connectors.Cmd.CommandText = " DELETE FROM NEXT_INDEX"
                        Connectors.Cmd.ExecuteNonQuery()
                        Connectors.Cmd.CommandText = " INSERT INTO NEXT_INDEX VALUES (" & NextID.ToString() & ")"
                        Connectors.Cmd.ExecuteNonQuery()
                    Else
                        Connectors.Cmd.CommandText = " UPDATE NEXT_INDEX SET INDEX_NO =" & NextID.ToString()
                        Connectors.Cmd.ExecuteNonQuery()
                    End If
                    Connectors.Trx.Commit()
                    Tries = 0
                Catch EXa As Exception
                    Tries += 1
                    ' The failure is reported only on the sixth attempt, the one that ends the
                    ' loop, so retries that later succeed stay silent.
                    If Tries = 6 Then
                        Send_Error(System.Reflection.MethodInfo.GetCurrentMethod().Name, Connectors.Cmd.CommandText, EXa.Message)
                    End If
                    Try

                        Connectors.Trx.Rollback()
                    Catch ex As Exception

                    End Try
                End Try

                Connectors.Conn.Close()
            End If
        Loop While Tries > 0 And Tries <= 5
        Connectors.Dispose()
        Return NextID

    End Function
    ''' <summary>
    ''' Always records VERSION in the local config without change logs, and returns True whatever
    ''' happens. MAX VERSION is written to the common config only when the running application's
    ''' major version is 10 or more and Version compares as a string at or above Max_Version.
    ''' </summary>
    Public Function Save_Version(Version As String, Max_Version As String, Optional Portno As Integer = -1) As Boolean

        If Portno = -1 Then
            Portno = MySQL_Auth.Port
        End If
        Save_Local_Config_Element("VERSION", Version, 0, "Y", "", False)
        If My.Application.Info.Version.Major >= 10 And Version >= Max_Version Then
            Save_Common_Config_Element("MAX VERSION", Version, 0, "Y", "", False, Portno)
        End If


        Return True
    End Function
    ''' <summary>
    ''' Upserts one LCL_CONFIG item and returns False only when the write throws. It returns True
    ''' when nothing changed, and also when the connection could not be opened.
    ''' </summary>
    Public Function Save_Local_Config_Element(Item As String, ValueChar As String, ValueInt As Integer, Keep As String, Logon_User_ID As String, Apply_Logs As Boolean) As Boolean

        Dim Connectors As New SQLite_Connectors(1)
        Dim NotFound As Boolean = False

        Dim OldChar As String = ""
        Dim OldInt As Integer = -1
        Dim Updated As Boolean = True
        If OpenConnection2(Connectors.Conn, Local_Config_DataBase, True, True) Then

            Connectors.Cmd.CommandText = " SELECT VALUECHAR, VALUEINT FROM LCL_CONFIG "
            Connectors.Cmd.CommandText &= " WHERE Item = '" & Item.Replace("'", "''") & "'"
            Connectors.Rdr = Connectors.Cmd.ExecuteReader()
            If Connectors.Rdr.Read Then
                ' NotFound is set True when a row exists, so True chooses the UPDATE below and
                ' False the INSERT.
                NotFound = True
                OldChar = CStr(Connectors.Rdr(0))
                OldInt = CInt(Connectors.Rdr(1))
            End If
            If Not Connectors.Rdr Is Nothing Then
                Connectors.Rdr.Close()
            End If
            Dim Changes As New List(Of Non_SQL.Config_Change_Struct)
            Dim Change As Non_SQL.Config_Change_Struct
            Change.Component = "LOCAL"
            Change.Sub_Component = My.Computer.Name
            Change.Field = Item
            ' A non-blank ValueChar is compared as text; otherwise ValueInt is compared with the
            ' old integer. For a missing item the old values are "" and -1, so a blank ValueChar
            ' with ValueInt -1 writes nothing.
            If ValueChar.Trim.Length > 0 Then
                Change.New_Value = ValueChar
                Change.Old_Value = OldChar
            Else

                Change.New_Value = ValueInt.ToString()
                Change.Old_Value = OldInt.ToString()
            End If
            Changes.Add(Change)
            If Change.Old_Value <> Change.New_Value Then
                If NotFound Then
                    Connectors.Cmd.CommandText = " UPDATE LCL_CONFIG SET VALUECHAR = '" & ValueChar.Replace("'", "''") & "',"
                    Connectors.Cmd.CommandText &= " VALUEINT = " & ValueInt.ToString()
                    Connectors.Cmd.CommandText &= " WHERE Item = '" & Item.Replace("'", "''") & "'"
                Else
                    ' New items get CONFIG_NO -1 and the caller's Keep flag; an UPDATE never
                    ' changes KEEP.
                    Connectors.Cmd.CommandText = "INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO)  VALUES ('"
                    Connectors.Cmd.CommandText &= Item.Replace("'", "''") & "','"
                    Connectors.Cmd.CommandText &= ValueChar.Replace("'", "''") & "',"
                    Connectors.Cmd.CommandText &= ValueInt.ToString() & ",'"
                    Connectors.Cmd.CommandText &= Keep.Replace("'", "''") & "',-1)"


                End If
                Try
                    Connectors.Cmd.ExecuteNonQuery()

                Catch ex As Exception
                    Updated = False
                End Try

                ' The change is logged only when the write succeeded, a logon user is given and
                ' Apply_Logs is True. The log header is inserted first, and its returned ID links
                ' the detail rows.
                If Updated And Logon_User_ID.Trim.Length > 0 And Apply_Logs Then
                    Dim ChgId As Integer = Insert_Config_Log("ALL", Logon_User_ID, -1)
                    Insert_Config_Log_Details(ChgId, Changes, -1)
                End If
            End If
            Connectors.Conn.Close()

        End If
        Connectors.Dispose()

        Return Updated

    End Function
    ''' <summary>
    ''' Removes every logged web error for the given thread; a failed delete is reported, not
    ''' thrown.
    ''' </summary>
    Public Sub Delete_Local_Web_Error(Thread As String)

        Dim Connectors As New SQLite_Connectors(1)

        If OpenConnection2(Connectors.Conn, Error_DataBase, True, True) Then
            Connectors.Cmd.CommandText = "DELETE FROM WEB_ERROR WHERE THREAD = '" & Thread.Replace("'", "''") & "'"
            Try
                Connectors.Cmd.ExecuteNonQuery()
            Catch ex As Exception
                Send_Error(System.Reflection.MethodInfo.GetCurrentMethod().Name, Connectors.Cmd.CommandText, ex.Message)

            End Try


            Connectors.Conn.Close()

        End If
        Connectors.Dispose()

    End Sub
    ''' <summary>
    ''' Records a WebException in WEB_ERROR, one row per method and message. Repeats add one to CNT
    ''' and move TO_TSTMP instead of adding rows. The inner exception's message is stored when there
    ''' is one, and exceptions with the HResult checked below are skipped entirely.
    ''' </summary>
    Public Sub Save_Local_Web_Exception(Thread As String, Method As String, Err As Net.WebException, Arguments As String)



        Dim Recs As Integer = 0
        Dim Message As String = Err.Message
        If Err.InnerException IsNot Nothing Then Message = Err.InnerException.Message
        If Err.HResult <> -2146233079 Then

            Dim Connectors As New SQLite_Connectors(1)


            If OpenConnection2(Connectors.Conn, Error_DataBase, True, True) Then
                Connectors.Cmd.CommandText = "UPDATE WEB_ERROR SET CNT = CNT + 1, "
                Connectors.Cmd.CommandText &= " TO_TSTMP = '" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "'"
                ' An existing row matches when its method is equal and its ERROR starts with the
                ' message, since LIKE is given the message followed by "%".
                Connectors.Cmd.CommandText &= " WHERE METHOD = '" & Method.Replace("'", "''") & "' AND ERROR LIKE '" & Message.Replace("'", "''") & "%'"
                Try
                    Recs = Connectors.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Send_Error(System.Reflection.MethodInfo.GetCurrentMethod().Name, Connectors.Cmd.CommandText, ex.Message)

                End Try
                ' When no row was updated, including when the UPDATE itself failed, a new row
                ' starts with CNT 1 and both timestamps set to now.
                If Recs = 0 Then
                    Try
                        Connectors.Cmd.CommandText = "INSERT INTO WEB_ERROR (THREAD, METHOD, ERROR, ARG, FROM_TSTMP, TO_TSTMP, CNT) VALUES ('"
                        Connectors.Cmd.CommandText &= Thread.Replace("'", "''") & "','"
                        Connectors.Cmd.CommandText &= Method.Replace("'", "''") & "','"
                        Connectors.Cmd.CommandText &= Message.Replace("'", "''") & "','"
                        Connectors.Cmd.CommandText &= Arguments.Replace("'", "''") & "','"
                        Connectors.Cmd.CommandText &= Format(Now, "yyyy-MM-dd HH:mm:ss") & "','"
                        Connectors.Cmd.CommandText &= Format(Now, "yyyy-MM-dd HH:mm:ss") & "',1)"
                        Recs = Connectors.Cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Send_Error(System.Reflection.MethodInfo.GetCurrentMethod().Name, Connectors.Cmd.CommandText, ex.Message)
                    End Try

                End If
                If Recs > 0 Then
                    Try
                        ' After any recorded error, an ERROR.LOG file holding "Errors!" is created
                        ' in DataDir if it is missing. An existing file is left as it is, and
                        ' failures here are ignored.
                        If Not My.Computer.FileSystem.FileExists(DataDir & "\ERROR.LOG") Then
                            Dim F1 = New System.IO.StreamWriter(DataDir & "\ERROR.LOG", True)
                            F1.WriteLine("Errors!")
                            F1.Close()
                            F1.Dispose()
                        End If
                    Catch ex As Exception

                    End Try

                End If
                Connectors.Conn.Close()
            End If
            Connectors.Dispose()


        End If

    End Sub
    ''' <summary>
    ''' Same recording as the WebException overload, for HttpRequestException. It uses the same
    ''' HResult skip, the same method-and-message-prefix counting in WEB_ERROR and the same
    ''' ERROR.LOG creation.
    ''' </summary>
    Public Sub Save_Local_Web_Exception(Thread As String, Method As String, Err As Net.Http.HttpRequestException, Arguments As String)

        Dim Recs As Integer = 0
        Dim Message As String = Err.Message
        If Err.InnerException IsNot Nothing Then Message = Err.InnerException.Message
        If Err.HResult <> -2146233079 Then

            Dim Connectors As New SQLite_Connectors(1)


            If OpenConnection2(Connectors.Conn, Error_DataBase, True, True) Then
                Connectors.Cmd.CommandText = "UPDATE WEB_ERROR SET CNT = CNT + 1, "
                Connectors.Cmd.CommandText &= " TO_TSTMP = '" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "'"
                Connectors.Cmd.CommandText &= " WHERE METHOD = '" & Method.Replace("'", "''") & "' AND ERROR LIKE '" & Message.Replace("'", "''") & "%'"
                Try
                    Recs = Connectors.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Send_Error(System.Reflection.MethodInfo.GetCurrentMethod().Name, Connectors.Cmd.CommandText, ex.Message)

                End Try
                If Recs = 0 Then
                    Try
                        Connectors.Cmd.CommandText = "INSERT INTO WEB_ERROR (THREAD, METHOD, ERROR, ARG, FROM_TSTMP, TO_TSTMP, CNT) VALUES ('"
                        Connectors.Cmd.CommandText &= Thread.Replace("'", "''") & "','"
                        Connectors.Cmd.CommandText &= Method.Replace("'", "''") & "','"
                        Connectors.Cmd.CommandText &= Message.Replace("'", "''") & "','"
                        Connectors.Cmd.CommandText &= Arguments.Replace("'", "''") & "','"
                        Connectors.Cmd.CommandText &= Format(Now, "yyyy-MM-dd HH:mm:ss") & "','"
                        Connectors.Cmd.CommandText &= Format(Now, "yyyy-MM-dd HH:mm:ss") & "',1)"
                        Recs = Connectors.Cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Send_Error(System.Reflection.MethodInfo.GetCurrentMethod().Name, Connectors.Cmd.CommandText, ex.Message)
                    End Try

                End If
                If Recs > 0 Then
                    Try
                        If Not My.Computer.FileSystem.FileExists(DataDir & "\ERROR.LOG") Then
                            Dim F1 = New System.IO.StreamWriter(DataDir & "\ERROR.LOG", True)
                            F1.WriteLine("Errors!")
                            F1.Close()
                            F1.Dispose()
                        End If
                    Catch ex As Exception

                    End Try

                End If
                Connectors.Conn.Close()
            End If
            Connectors.Dispose()


        End If

    End Sub

End Class
