' Turns rows from a SQLite reader into INSERT statement text driven by a list of column
' definitions, and finds running mysqld instances with their port, option file, server version,
' store name and stored version. Build_Insert_Stmt writes the column list and first VALUES row,
' and Build_Additional_Insert_Stmt writes further ", (...)" rows; both read reader fields by
' position in the order the matching definitions appear. Find_All_Instance_Store_Names calls
' Find_All_MySQL_Instances, which for each mysqld process calls Get_Ini_Filename and then
' Get_MySQL_Version, reads the port from the option file, and then queries each port's
' configuration database. Flush_Drug_DB clears and resets NDC rows on one port, and Log_HL7_Debug
' appends lines to HL7.LOG in DataDir.
Imports System.Collections.Generic
Imports System.Text
Imports System.Data.SQLite
Imports System.Net.Http
Imports System.IO
Imports System.Net.Http.Headers


Partial Public Class SQL_Cls
    Implements IDisposable



    ''' <summary>
    ''' Runs a DELETE and then an UPDATE on the NDC table of Drug_DataBase. Rows whose SOURCE is 'M'
    ''' are excluded from both statements.
    ''' </summary>
    Public Function Flush_Drug_DB(Optional Portno As Integer = -1) As Master_Drug_DB_Struc

        Dim ret As Master_Drug_DB_Struc
        Dim Conns As New SQL_Connectors(1)

        ' -1 is the "not given" marker, so the port from MySQL_Auth is used unless a caller passes
        ' another one.
        If Portno = -1 Then Portno = MySQL_Auth.Port

        ' If the connection cannot be opened, neither statement runs, and Conns is still disposed
        ' below.
        If OpenConnection_Port(Conns.Conn, Drug_DataBase, Portno) Then

            ' Flush Hex Files out of the DataBase
            Conns.Cmd.CommandText = " DELETE FROM NDC WHERE VERIFIED_STATUS LIKE '%H%' AND SOURCE <> 'M'"
            ' Each statement has its own Try, so a failed DELETE does not stop the UPDATE, and
            ' errors from either are discarded.
            Try
                Conns.Cmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try

            Conns.Cmd.CommandText = " UPDATE NDC SET LAST_UPDT = '2013-01-01 00:00:00.00' WHERE SOURCE <> 'M'"
            Try
                Conns.Cmd.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            Conns.Conn.Close()
        End If

        Conns.Dispose()

        Return ret

    End Function

    ''' <summary>
    ''' Levels 1 to 4 add an "Error", "Warning", "Info" or "Debug" prefix, and any other level
    ''' writes the line with no prefix. For example, level 2 with "late" gives "Warning - 2024-01-02
    ''' 03:04:05 - late". Any I/O error, such as a missing DataDir, is swallowed, so logging never
    ''' throws.
    ''' </summary>
    Sub Log_HL7_Debug(ByVal Message As String, ByVal Level As Integer)

        Try
            Dim FSO As New StreamWriter(DataDir & "\HL7.LOG", True)
            Select Case Level
                Case 1
                    FSO.Write("Error - ")
                Case 2
                    FSO.Write("Warning - ")
                Case 3
                    FSO.Write("Info - ")
                Case 4
                    FSO.Write("Debug - ")
            End Select

            FSO.WriteLine(Format(Now, "yyyy-MM-dd HH:mm:ss") & " - " & Message)
            FSO.Close()

            FSO.Dispose()
        Catch ex As Exception

        End Try

    End Sub



    ''' <summary>
    ''' A definition belongs to the table when Table_Name equals Tb_Name exactly (case counts) and
    ''' DB_Name equals DB_name after trimming, ignoring case. When no definition matches, the result
    ''' is "INSERT INTO Tb_Name () VALUES ()".
    ''' </summary>
    Public Function Build_Insert_Stmt(ByVal DB_name As String, ByVal Tb_Name As String, ByVal Rdr As SQLiteDataReader, ByVal DDL_List As List(Of DDL_Def_Struc)) As String

        Dim ln As Integer
        Dim tmpint As Integer

        Dim ErrLst As New List(Of String)
        Dim SB As New System.Text.StringBuilder
        SB.Append("INSERT INTO " & Tb_Name & " (")

        For ln = 0 To DDL_List.Count - 1
            If (DDL_List(ln).Table_Name = Tb_Name) And (DDL_List(ln).DB_Name.Trim.ToUpper = DB_name.Trim.ToUpper) Then

                SB.Append(DDL_List(ln).Col_Name).Append(",")

            End If
        Next

        ' Removes the trailing comma left by the loop, so "INSERT INTO T (A,B," becomes "INSERT
        ' INTO T (A,B".
        Dim tmpstr As String = SB.ToString.TrimEnd(",")
        SB.Clear()


        SB.Append(tmpstr).Append(") VALUES (")

        tmpint = 0
        ' Reader columns are read by position: tmpint counts matching table entries, so the reader
        ' must return its columns in the same order as DDL_List lists them. Like the column list
        ' above, this filter also checks the database name.
        For ln = 0 To DDL_List.Count - 1
            If (DDL_List(ln).Table_Name = Tb_Name) And (DDL_List(ln).DB_Name.Trim.ToUpper = DB_name.Trim.ToUpper) Then
                'Library has more fields added after a release.

                If Rdr.FieldCount >= tmpint + 1 Then
                    ' Types are matched by substring, so VARCHAR goes to this branch, BIGINT or
                    ' TINYINT to the INT branch and MEDIUMTEXT to the TEXT branch.
                    If DDL_List(ln).Col_Type.Trim.ToUpper.Contains("CHAR") Then


                        ' A null value writes the column default between quotes without doubling
                        ' any quotes inside it.
                        If Rdr.Item(tmpint) Is DBNull.Value Then
                            SB.Append("'").Append(DDL_List(ln).Col_Default).Append("',")
                        ElseIf Rdr.Item(tmpint).ToString.Length > DDL_List(ln).Col_Length Then
                            ErrLst.Add("Field too long and will be truncated for " & Tb_Name & "." & DDL_List(ln).Col_Name & ", length = " & Rdr.Item(tmpint).ToString.Length.ToString & ", Max_Length = " & DDL_List(ln).Col_Length.ToString)
                            ' Keeps Col_Length characters; with Col_Length 10, a 12-character
                            ' value is cut to 10.
                            SB.Append("'" & Rdr.Item(tmpint).ToString.Substring(0, DDL_List(ln).Col_Length).Replace("'", "''")).Append("',")
                        Else

                            ' Single quotes are doubled, so O'Brien becomes 'O''Brien'. Character
                            ' code 700 is also written as a doubled quote, but only in this branch
                            ' and not in the truncated one above.
                            SB.Append("'").Append(Rdr.Item(tmpint).ToString.Replace("'", "''").Replace(ChrW(700), "''")).Append("',")
                        End If

                    ElseIf DDL_List(ln).Col_Type.Trim.ToUpper.Contains("INT") Then

                        Dim tmpint1 As Integer = 0
                        If Rdr.Item(tmpint) Is DBNull.Value Then
                            ' This conversion is outside the Try, so a non-numeric default raises
                            ' an exception out of the whole method.
                            If DDL_List(ln).Col_Default.Trim.Length > 0 Then tmpint1 = CInt(DDL_List(ln).Col_Default)
                        Else
                            Try
                                ' CInt rounds halves to the even number (2.5 gives 2, 3.5 gives
                                ' 4). A value outside the Integer range, such as 3000000000, fails
                                ' and is written as 0.
                                tmpint1 = CInt(Rdr.Item(tmpint))
                            Catch ex As Exception
                                ErrLst.Add("Value cannot be converted to Integer for " & Tb_Name & "." & DDL_List(ln).Col_Name & ", Value = " & Rdr.Item(tmpint).ToString)
                                tmpint1 = 0
                            End Try
                        End If

                        SB.Append(tmpint1.ToString).Append(",")

                    ElseIf DDL_List(ln).Col_Type.Trim.ToUpper.Contains("DATETIME") Then

                        'NOTE 
                        'col_length = 2 means output format should have 2 digits after decimal
                        'col_length = 0 means have SQL return the default output (Should not have miliseconds since the get_timestamp function doesn't add miliseconds.


                        Dim tmpstr3 As String = ""
                        ' A null value writes the default text as it is. With a blank default,
                        ' names containing START get 2013-01-01 and all others get 2099-12-31.
                        If Rdr.Item(tmpint) Is DBNull.Value Then
                            tmpstr3 = DDL_List(ln).Col_Default
                            If tmpstr3.Trim.Length = 0 Then
                                If DDL_List(ln).Col_Name.Contains("START") Then
                                    tmpstr3 = Format(#1/1/2013#, "yyyy-MM-dd")
                                Else
                                    tmpstr3 = Format(#12/31/2099#, "yyyy-MM-dd")
                                End If
                            End If
                        Else
                            Try
                                ' Not_Set_Dt is the fallback handed to Return_Date for non-empty
                                ' values, and the check after the conversion compares the result
                                ' against it.
                                Dim Not_Set_Dt As Date = Not_Set_End_Date.AddDays(-1)
                                If DDL_List(ln).Col_Name.Contains("START") Then
                                    Not_Set_Dt = Not_Set_Start_Date.AddDays(1)
                                End If
                                ' An empty but non-null value is resolved from the column default:
                                ' a date default, the current time for a default containing
                                ' CURRENT, or otherwise CDate of the default.
                                If Rdr.Item(tmpint).ToString.Length = 0 Then
                                    If IsDate(DDL_List(ln).Col_Default) Then
                                        tmpstr3 = Format(Cmn_NonSQL.Return_Date(Rdr.Item(tmpint).ToString, CDate(DDL_List(ln).Col_Default)), "yyyy-MM-dd HH:mm:ss")
                                    ElseIf DDL_List(ln).Col_Default.Contains("CURRENT") Then
                                        tmpstr3 = Format(Cmn_NonSQL.Return_Date(Rdr.Item(tmpint).ToString, Now), "yyyy-MM-dd HH:mm:ss")
                                    Else
                                        ' CDate fails on a default that is not a date, which sends
                                        ' control to the Catch and writes the 2099 fallback.
                                        tmpstr3 = Format(Cmn_NonSQL.Return_Date(Rdr.Item(tmpint).ToString, CDate(DDL_List(ln).Col_Default)), "yyyy-MM-dd HH:mm:ss")
                                    End If
                                ElseIf DDL_List(ln).Col_Length = 0 And Rdr.Item(tmpint).ToString.Contains(".") Then
                                    tmpstr3 = Format(Cmn_NonSQL.Return_Date(Rdr.Item(tmpint).ToString, Not_Set_Dt), "yyyy-MM-dd HH:mm:ss.ff")
                                ElseIf DDL_List(ln).Col_Length = 0 Then
                                    tmpstr3 = Format(Cmn_NonSQL.Return_Date(Rdr.Item(tmpint).ToString, Not_Set_Dt), "yyyy-MM-dd HH:mm:ss")
                                ElseIf DDL_List(ln).Col_Length = 2 Then
                                    tmpstr3 = Format(Cmn_NonSQL.Return_Date(Rdr.Item(tmpint).ToString, Not_Set_Dt), "yyyy-MM-dd HH:mm:ss.ff")
                                End If

                                ' A result equal to Not_Set_Dt is treated as a failed conversion
                                ' and logged, unless the source value is literally NOT SET in any
                                ' letter case.
                                If Cmn_NonSQL.Return_Date(tmpstr3, #12/31/2099#) = Not_Set_Dt And Not Rdr.Item(tmpint).ToString.ToUpper = "NOT SET" Then
                                    ErrLst.Add("Value cannot be converted to DATETIME for " & Tb_Name & "." & DDL_List(ln).Col_Name & ", Value = " & Rdr.Item(tmpint).ToString)
                                End If
                            Catch ex As Exception
                                ErrLst.Add("Value cannot be converted to DATETIME for " & Tb_Name & "." & DDL_List(ln).Col_Name & ", Value = " & Rdr.Item(tmpint).ToString)
                                ' The fallback has no time part, so it is written as 2099-12-31
                                ' 00:00:00.
                                tmpstr3 = Format(#12/31/2099#, "yyyy-MM-dd HH:mm:ss")
                            End Try
                        End If


                        SB.Append("'").Append(tmpstr3).Append("',")

                    ElseIf DDL_List(ln).Col_Type.Trim.ToUpper.Contains("REAL") Or DDL_List(ln).Col_Type.Trim.ToUpper.Contains("FLOAT") Then
                        Dim tmpst3 As Double = 0.0
                        Try
                            ' CDbl fails on DBNull, so a null REAL or FLOAT value is logged and
                            ' written as 0.
                            tmpst3 = CDbl(Rdr.Item(tmpint))
                        Catch ex As Exception
                            ErrLst.Add("Value cannot be converted to Real/Float for " & Tb_Name & "." & DDL_List(ln).Col_Name & ", Value = " & Rdr.Item(tmpint).ToString)
                            tmpst3 = 0.0
                        End Try

                        ' Double.ToString follows the current culture, so a decimal comma is
                        ' turned into a point for the SQL literal.
                        SB.Append(tmpst3.ToString.Replace(",", ".")).Append(",")

                    ElseIf DDL_List(ln).Col_Type.Trim.ToUpper.Contains("TEXT") Then
                        If Rdr.Item(tmpint) Is DBNull.Value Then
                            SB.Append("'" & DDL_List(ln).Col_Default & "',")
                        ElseIf Rdr.Item(tmpint).ToString.Length > 65535 And DDL_List(ln).Col_Type = "TEXT" Then
                            ErrLst.Add("Field too long and will be truncated for " & Tb_Name & "." & DDL_List(ln).Col_Name & ", length = " & Rdr.Item(tmpint).ToString.Length.ToString & ", Max_Length = 64 Kb")
                            SB.Append("'" & Rdr.Item(tmpint).ToString.Substring(0, 65534).Replace("'", "''")).Append("',")
                        ElseIf Rdr.Item(tmpint).ToString.Length > 16777215 And DDL_List(ln).Col_Type = "MEDIUMTEXT" Then
                            ErrLst.Add("Field too long and will be truncated for " & Tb_Name & "." & DDL_List(ln).Col_Name & ", length = " & Rdr.Item(tmpint).ToString.Length.ToString & ", Max_Length = 16 MB")
                            SB.Append("'" & Rdr.Item(tmpint).ToString.Substring(0, 16777214).Replace("'", "''")).Append("',")
                        Else
                            SB.Append("'" & Rdr.Item(tmpint).ToString.Replace("'", "''")).Append("',")
                        End If

                    End If
                Else
                    ' A missing field is written with its column default, and tmpint still moves on
                    ' so later columns keep their positions.
                    ErrLst.Add("Missing Field in Reader : " & Tb_Name & "." & DDL_List(ln).Col_Name)
                    SB.Append("'").Append(DDL_List(ln).Col_Default).Append("',")
                End If
                tmpint += 1
            End If
        Next
        ' Drops the trailing comma and closes the VALUES list, giving for example "INSERT INTO T
        ' (A,B) VALUES (1,'x')".
        tmpstr = SB.ToString.TrimEnd(",") & ")"
        SB.Clear()
        Return tmpstr
    End Function

    ''' <summary>
    ''' Builds one extra ", (...)" row for a multi-row INSERT, using the same rules as
    ''' Build_Insert_Stmt but without collecting errors. A missing reader field is written with its
    ''' column default.
    ''' </summary>
    Public Function Build_Additional_Insert_Stmt(ByVal DB_Name As String, ByVal Tb_Name As String, Rdr As SQLiteDataReader,
                                                 DDL_List As List(Of DDL_Def_Struc)) As String

        ' The leading ", (" lets the result be appended straight after Build_Insert_Stmt output,
        ' as in "... VALUES (1,'x'), (2,'y')".
        Dim SB As New Text.StringBuilder
        SB.Append(", (")

        Dim tmpint = 0
        Dim ln As Integer

        For ln = 0 To DDL_List.Count - 1
            ' Uses the same filter and positional reader index as Build_Insert_Stmt, so each value
            ' lines up with the column list that was written there.
            If (DDL_List(ln).Table_Name = Tb_Name) And (DDL_List(ln).DB_Name.Trim.ToUpper = DB_Name.Trim.ToUpper) Then
                If Rdr.FieldCount >= tmpint + 1 Then
                    If DDL_List(ln).Col_Type.Trim.ToUpper.Contains("CHAR") Then

                        If Rdr.Item(tmpint) Is DBNull.Value Then
                            SB.Append("'").Append(DDL_List(ln).Col_Default).Append("',")
                        ElseIf Rdr.Item(tmpint).ToString.Length > DDL_List(ln).Col_Length Then
                            SB.Append("'" & Rdr.Item(tmpint).ToString.Substring(0, DDL_List(ln).Col_Length).Replace("'", "''")).Append("',")
                        Else
                            SB.Append("'").Append(Rdr.Item(tmpint).ToString.Replace("'", "''").Replace(ChrW(700), "''")).Append("',")
                        End If
                    ElseIf DDL_List(ln).Col_Type.Trim.ToUpper.Contains("INT") Then
                        Dim tmpint1 As Integer = 0
                        If Rdr.Item(tmpint) Is DBNull.Value Then
                            If DDL_List(ln).Col_Default.Trim.Length > 0 Then tmpint1 = CInt(DDL_List(ln).Col_Default)
                        Else
                            Try
                                tmpint1 = CInt(Rdr.Item(tmpint))
                            Catch ex As Exception
                                ' Conversion failures are not recorded here, and the value
                                ' silently becomes 0.
                                tmpint1 = 0
                            End Try
                        End If
                        SB.Append(tmpint1.ToString).Append(",")
                    ElseIf DDL_List(ln).Col_Type.Trim.ToUpper.Contains("DATETIME") Then
                        Dim tmpstr3 As String = ""
                        If Rdr.Item(tmpint) Is DBNull.Value Then
                            tmpstr3 = DDL_List(ln).Col_Default
                            If tmpstr3.Trim.Length = 0 Then
                                If DDL_List(ln).Col_Name.Contains("START") Then
                                    tmpstr3 = Format(#1/1/2013#, "yyyy-MM-dd")
                                Else
                                    tmpstr3 = Format(#12/31/2099#, "yyyy-MM-dd")
                                End If
                            End If
                        Else
                            Try
                                Dim Not_Set_Dt As Date = Not_Set_End_Date.AddDays(-1)
                                If DDL_List(ln).Col_Name.Contains("START") Then
                                    Not_Set_Dt = Not_Set_Start_Date.AddDays(1)
                                End If

                                If Rdr.Item(tmpint).ToString.Length = 0 Then
                                    If IsDate(DDL_List(ln).Col_Default) Then
                                        tmpstr3 = Format(Cmn_NonSQL.Return_Date(Rdr.Item(tmpint).ToString, CDate(DDL_List(ln).Col_Default)), "yyyy-MM-dd HH:mm:ss")
                                    ElseIf DDL_List(ln).Col_Default.Contains("CURRENT") Then
                                        tmpstr3 = Format(Cmn_NonSQL.Return_Date(Rdr.Item(tmpint).ToString, Now), "yyyy-MM-dd HH:mm:ss")
                                    Else
                                        ' Unlike Build_Insert_Stmt, an empty value with a
                                        ' non-date, non-CURRENT default falls back to 2013-01-01
                                        ' instead of CDate of the default, so such a default does
                                        ' not raise here. No NOT SET check follows the conversion.
                                        tmpstr3 = Format(Cmn_NonSQL.Return_Date(Rdr.Item(tmpint).ToString, #1/1/2013#), "yyyy-MM-dd HH:mm:ss")
                                    End If


                                ElseIf DDL_List(ln).Col_Length = 0 And Rdr.Item(tmpint).ToString.Contains(".") Then
                                    tmpstr3 = Format(Cmn_NonSQL.Return_Date(Rdr.Item(tmpint).ToString, Not_Set_Dt), "yyyy-MM-dd HH:mm:ss.ff")
                                ElseIf DDL_List(ln).Col_Length = 0 Then
                                    tmpstr3 = Format(Cmn_NonSQL.Return_Date(Rdr.Item(tmpint).ToString, Not_Set_Dt), "yyyy-MM-dd HH:mm:ss")
                                ElseIf DDL_List(ln).Col_Length = 2 Then
                                    tmpstr3 = Format(Cmn_NonSQL.Return_Date(Rdr.Item(tmpint).ToString, Not_Set_Dt), "yyyy-MM-dd HH:mm:ss.ff")
                                End If
                            Catch ex As Exception
                                tmpstr3 = Format(#12/31/2099#, "yyyy-MM-dd HH:mm:ss")
                            End Try
                        End If

                        SB.Append("'").Append(tmpstr3).Append("',")
                    ElseIf DDL_List(ln).Col_Type.Trim.ToUpper.Contains("REAL") Or DDL_List(ln).Col_Type.Trim.ToUpper.Contains("FLOAT") Then
                        Dim tmpst3 As Double = 0.0
                        Try
                            tmpst3 = CDbl(Rdr.Item(tmpint))
                        Catch ex As Exception
                            tmpst3 = 0.0
                        End Try

                        SB.Append(tmpst3.ToString.Replace(",", ".")).Append(",")
                    ElseIf DDL_List(ln).Col_Type.Trim.ToUpper.Contains("TEXT") Then
                        If Rdr.Item(tmpint) Is DBNull.Value Then
                            SB.Append("'").Append(DDL_List(ln).Col_Default).Append("',")
                        ElseIf Rdr.Item(tmpint).ToString.Length > 65535 And DDL_List(ln).Col_Type = "TEXT" Then
                            SB.Append("'" & Rdr.Item(tmpint).ToString.Substring(0, 65534).Replace("'", "''")).Append("',")
                        ElseIf Rdr.Item(tmpint).ToString.Length > 16777215 And DDL_List(ln).Col_Type = "MEDIUMTEXT" Then
                            SB.Append("'" & Rdr.Item(tmpint).ToString.Substring(0, 16777214).Replace("'", "''")).Append("',")
                        Else
                            SB.Append("'").Append(Rdr.Item(tmpint).ToString.Replace("'", "''")).Append("',")
                        End If
                    End If
                Else
                    SB.Append("'").Append(DDL_List(ln).Col_Default).Append("',")
                End If
                tmpint += 1
            End If
        Next

        ' Char.Parse(",") trims the same trailing comma that Build_Insert_Stmt trims with a string
        ' argument.
        Return SB.ToString.TrimEnd(Char.Parse(",")) & ")"

    End Function

    ''' <summary>
    ''' Returns the port as -1, empty paths and the running application version when the process
    ''' cannot be resolved, because any exception inside leaves these defaults unchanged.
    ''' </summary>
    Public Function Get_Ini_Filename(ByVal P As Process) As Non_SQL.SQL_Instance_List

        Dim ret As Non_SQL.SQL_Instance_List

        ret.Port = -1
        ret.Ini_File = ""
        ret.SQL_Exe_File = ""
        ret.SQL_Version = ""
        ret.Store_Name = ""
        ret.Zentaza_Version = My.Application.Info.Version.ToString


        Try

            Dim tmpstr1 As String = ""

            ' Looks up the Windows service whose process ID matches. If several rows come back,
            ' the last one wins, and a process that is not a service leaves tmpstr1 empty.
            Dim searcher As New Management.ManagementObjectSearcher(
                "SELECT PathName FROM Win32_Service WHERE ProcessId = " & P.Id)
            Dim collection As Management.ManagementObjectCollection = searcher.Get
            For Each service As Management.ManagementObject In collection
                tmpstr1 = service.Item("PathName").ToString
            Next

            If tmpstr1.Trim.Length > 0 Then
                Dim tmpstr As String = tmpstr1
                ' Adding 16 skips "--defaults-file" plus one separator. For ...
                ' --defaults-file="C:\Data\my.ini" the text is cut at "C:" and then at the next
                ' quote, giving C:\Data\my.ini. A path on another drive makes IndexOf return -1,
                ' Substring throws, and Ini_File stays empty.
                Dim ix As Integer = tmpstr1.IndexOf("--defaults-file") + 16
                tmpstr = tmpstr.Substring(ix, tmpstr.Length - ix)
                ix = tmpstr.IndexOf("C:")
                tmpstr = tmpstr.Substring(ix, tmpstr.Length - ix)
                ix = tmpstr.IndexOf(ControlChars.Quote)
                tmpstr = tmpstr.Substring(0, ix)
                ret.Ini_File = tmpstr

                ' Starting at 1 skips the opening quote, and the length stops just after the
                ' backslash before mysqld. For "C:\bin\mysqld.exe" the index is 7, Substring(1, 7)
                ' gives C:\bin\, and the executable becomes C:\bin\mysqld.exe. Ini_File is already
                ' set if this step throws.
                tmpstr1 = tmpstr1.Substring(1, tmpstr1.ToUpper.IndexOf("\MYSQLD"))
                ret.SQL_Exe_File = tmpstr1.Replace("''", "") & "mysqld.exe"
            End If
        Catch ex As Exception

        End Try

        Return ret


    End Function

    Public Function Is_MySQL_Multi_Instances() As Boolean
        If My.Application.Info.Version.Major < 11 Then Return False 'No Code for SQLite yet.

        Dim P As Process()
        P = Process.GetProcessesByName("mysqld")
        ' True only when two or more processes named mysqld are running.
        Return P.Length > 1
    End Function

    Public Function Find_All_MySQL_Instances() As List(Of Non_SQL.SQL_Instance_List)

        Dim ret As New List(Of Non_SQL.SQL_Instance_List)
        Dim SIL As Non_SQL.SQL_Instance_List
        SIL.SQL_Version = ""
        SIL.Store_Name = ""
        SIL.SQL_Exe_File = ""
        SIL.Ini_File = ""
        SIL.Zentaza_Version = My.Application.Info.Version.ToString

        ' Below version 11 no processes are scanned. The port set here is carried into the single
        ' fallback entry added after the loop.
        If My.Application.Info.Version.Major < 11 Then
            SIL.Port = 3306
        Else

            Dim P As Process()
            P = Process.GetProcessesByName("mysqld")
            For ln = 0 To P.Length - 1
                SIL = Get_Ini_Filename(P(ln))
                SIL = Get_MySQL_Version(SIL)

                ' Skips processes whose option file was not found, including those where
                ' Get_Ini_Filename left Ini_File empty.
                If My.Computer.FileSystem.FileExists(SIL.Ini_File) = False Then Continue For

                Try
                    Dim FSO As New IO.StreamReader(SIL.Ini_File)
                    Dim tmpstr As String = FSO.ReadToEnd
                    FSO.Close()
                    FSO.Dispose()

                    ' Lines are split on CR LF only, so a file with bare LF line ends reads as one
                    ' line and yields no port.
                    Dim Lnes() As String = Split(tmpstr, vbNewLine)
                    Dim Port As Integer = -1
                    Dim Is_Server_Section As Boolean = False
                    For j = 0 To Lnes.Length - 1
                        ' Each section header resets the flag, so only PORT lines under [mysqld]
                        ' are used and ports in other sections such as [client] are ignored.
                        If Lnes(j).Trim.StartsWith("[") Then Is_Server_Section = Lnes(j).ToUpper.Trim.StartsWith("[MYSQLD]")
                        ' The line must start with PORT= with no space before the equals sign. For
                        ' example "port=3307" gives 3307, while "port = 3307" is skipped.
                        If Lnes(j).ToUpper.Trim.StartsWith("PORT=") And Is_Server_Section Then
                            Try
                                Port = CInt(Lnes(j).ToUpper.Trim.Replace("PORT=", ""))

                                Dim Exists As Boolean = False
                                For q = 0 To ret.Count - 1
                                    If ret(q).Port = Port Then Exists = True
                                Next

                                ' A port already in the list is not added again, so the first
                                ' process found for a port is kept. Every qualifying PORT line
                                ' adds its own entry.
                                If Exists = False Then SIL.Port = Port : ret.Add(SIL)
                            Catch ex As Exception

                            End Try
                        End If
                    Next
                Catch ex As Exception

                End Try

            Next
        End If


        ' When nothing was found, one entry with port 3306 is added. It holds the defaults set
        ' above if no mysqld process ran, or otherwise the file and version data of the last
        ' process examined.
        If ret.Count = 0 Then
            SIL.Port = 3306
            ret.Add(SIL)
        End If

        ' Order comes from the comparison defined on SQL_Instance_List.
        ret.Sort()
        Return ret

    End Function

    Public Function Find_All_Instance_Store_Names() As List(Of Non_SQL.SQL_Instance_List)

        Dim ret As New List(Of Non_SQL.SQL_Instance_List)

        Dim Store_Name As New List(Of String)

        ret.AddRange(Find_All_MySQL_Instances())
        Dim SIL As Non_SQL.SQL_Instance_List

        Dim Conns As New SQL_Connectors(1)

        For ln = 0 To ret.Count - 1
            SIL = ret(ln)
            SIL.Store_Name = "Undefined Store"

            ' One Conns object is reused for every port. Closing the connection after each
            ' instance lets OpenConnection_Port reopen it on the next port.
            If OpenConnection_Port(Conns.Conn, Config_DataBase, ret(ln).Port) Then

                Try
                    Conns.Cmd.CommandText = "SELECT VALUECHAR FROM STORES WHERE ITEM = 'PHARMNAME' AND VALUEINT = 0"

                    ' Each query has its own Try. A failure here keeps "Undefined Store" and does
                    ' not stop the version query below.
                    SIL.Store_Name = CStr(Conns.Cmd.ExecuteScalar)
                Catch ex As Exception

                End Try

                Try
                    Conns.Cmd.CommandText = "SELECT VALUECHAR FROM CMN_CONFIG WHERE ITEM = 'MAX VERSION'"
                    ' A failed query keeps the version copied from the instance scan.
                    SIL.Zentaza_Version = CStr(Conns.Cmd.ExecuteScalar)
                Catch ex As Exception

                End Try

                Conns.Conn.Close()

            End If

            ' Removing and reinserting at the same index writes the updated SIL back without
            ' changing the order of the list.
            ret.RemoveAt(ln)
            ret.Insert(ln, SIL)
        Next

        Conns.Dispose()


        ret.Sort()
        Return ret


    End Function

    Public Function Get_MySQL_Version(ByVal SIL As Non_SQL.SQL_Instance_List) As Non_SQL.SQL_Instance_List

        SIL.SQL_Version = "1.0.0.0"

        ' For major version 10 or lower, the version is read from the SQLite library in ProgramDir
        ' instead of a mysqld executable.
        If My.Application.Info.Version.Major <= 10 Then
            SIL.SQL_Exe_File = ProgramDir & "\System.Data.Sqlite.dll"
        End If

        If My.Computer.FileSystem.FileExists(SIL.SQL_Exe_File) Then

            Dim fID As System.Diagnostics.FileVersionInfo = System.Diagnostics.FileVersionInfo.GetVersionInfo(SIL.SQL_Exe_File)
            Dim tmpver As String = fID.ProductVersion
            Do While tmpver.EndsWith(".0")
                tmpver = tmpver.Substring(0, tmpver.Length - 2)
            Loop
            SIL.SQL_Version = tmpver
        End If
        Return SIL

    End Function

End Class
