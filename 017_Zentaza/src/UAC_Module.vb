' Startup and upgrade housekeeping for the application's databases, folders and settings, run
' against a database server port. Module-level state is shared by every routine: Config holds the
' loaded settings, Error_List collects messages for the caller to show, and UAC_Port is the port
' used whenever a routine gets the default PortNo of -1. Most database routines follow the same
' pattern: create a fresh SQL_Connectors (or SQLite_Connectors), open it through
' Common.OpenConnection_Port, run their statements, then close and dispose it. Events raised by
' Common during long operations come back to the handlers here, which drive Form1's progress bar
' and label. The routines cover seeding and migrating security data, moving configuration rows
' between databases, pruning statistics, copying the data folder before an upgrade, and checking
' character sets and table options.
Imports System.Data.SQLite
Imports System.IO
Imports Common.SQL_Cls
Imports Common

Module UAC_Module
    Public Error_Message As String
    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below can receive Common's progress events; it is
    ''' built from the command-line arguments when the module first initializes.
    ''' </summary>
    Public WithEvents Common As New Common.SQL_Cls(My.Application.CommandLineArgs)
    Public Cmn_NonSQL As New Common.Non_SQL
    Public Config As Common.Non_SQL.Full_Config_Struc
    ''' <summary>
    ''' Accumulates messages from disk, security and permission routines; nothing in this module
    ''' clears it, so entries from several routines pile up until the caller reads it.
    ''' </summary>
    Public Error_List As New List(Of String)
    Public Error_Count As Integer = 0
    ''' <summary>
    ''' FileMajorPart is an Integer that is implicitly converted to text here, so for an executable
    ''' at version 10.x this holds "10".
    ''' </summary>
    Public CurPatch_No As String = System.Diagnostics.FileVersionInfo.GetVersionInfo(Application.ExecutablePath).FileMajorPart
    Public Instance_Ports As New List(Of Non_SQL.SQL_Instance_List)
    ''' <summary>
    ''' Read once from Common.MySQL_Auth when the module initializes; every routine below
    ''' substitutes this for a PortNo of -1, so later changes to MySQL_Auth are not seen here.
    ''' </summary>
    Public UAC_Port As Integer = Common.MySQL_Auth.Port
    Public UAC_Pw As String = Common.MySQL_Auth.Password

    Public WithEvents Stats_Client As New Common.NewSocket
    Public ReadOnly Server_Request_FileLock As New Object
    ''' <summary>
    ''' One shared client with a 10-second timeout, so requests that hang fail after 10 seconds
    ''' instead of blocking indefinitely.
    ''' </summary>
    Public ReadOnly httpClient As New System.Net.Http.HttpClient With {.Timeout = TimeSpan.FromSeconds(10)}

    ''' <summary>
    ''' Raised by Common while the master drug database is processed; values outside 0 to 100 are
    ''' dropped because ProgressBar.Value rejects values outside its range.
    ''' </summary>
    Public Sub Master_Drug_Progress_Change(Pct As Long) Handles Common.Master_Drug_DB_Progress
        If Pct >= 0 And Pct <= 100 Then
            Form1.ProgressBar1.Value = Pct
            ' Pumps the message loop so the bar repaints while the caller's long operation keeps
            ' the UI thread busy.
            Common.DoEvents()
        End If
    End Sub

    ''' <summary>
    ''' Result record carrying a success flag, counts of affected medication and patient rows, and a
    ''' warning text.
    ''' </summary>
    Public Structure Return_Struc
        Public Success As Boolean
        Public Med_Affected As Integer
        Public Patient_Affected As Integer
        Public Warning_Msg As String
    End Structure

    ''' <summary>
    ''' Row shape for the STATS2 statistics table, with MOIS as a month key in the "yyyy:MM" form
    ''' that Apply_Month_To_Stats writes and Remove_Old_Stats compares.
    ''' </summary>
    Public Structure DB_Stats2_Struc
        Public PRINT_TYPE As String
        Public REPRINT As Integer
        Public MANUAL As Integer
        Public AUTO As Integer
        Public LAST_TSTMP As String
        Public MOIS As String
    End Structure

    ''' <summary>
    ''' Detail record of quantity, NDC, age range and intake time, keyed by timestamp and by the
    ''' same "yyyy:MM" month key.
    ''' </summary>
    Public Structure Detail_Struc
        Public Qty As Integer
        Public NDC As String
        Public Age_Range As String
        Public Intake_Time As String
        Public LAST_TSTMP As String
        Public Mois As String
    End Structure

    ''' <summary>
    ''' Scans every drive, but tests only the one whose root starts with "C:\"; if no such drive is
    ''' listed, it returns True. With 50 MB free on C: it adds a message to Error_List and returns
    ''' False.
    ''' </summary>
    Public Function Enough_Disk_Space() As Boolean
        Const Min_Space As Long = 104857600    '100 MB
        Dim drives As DriveInfo() = DriveInfo.GetDrives()

        For iPtr As Integer = 0 To drives.Count - 1
            If drives(iPtr).RootDirectory.ToString.StartsWith("C:" & "\") Then
                If drives(iPtr).TotalFreeSpace < Min_Space Then
                    Error_List.Add("C: Drive has less than 100 MB of free Space.  Please cleanup drive before using Zentaza")
                    Return False
                End If
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Offers the pill photo download only when Config says photos are not yet in use. The count is
    ''' the highest PHOTO_ID, and anything below 10000 (including 0 when the table is empty, the
    ''' query fails or the database is not checked) leads to the Refresh_DB prompt.
    ''' </summary>
    Public Sub Enable_Pill_Photos(Optional PortNo As Integer = -1)
        Dim cnt As Integer
        Dim My_Process As New Process
        If PortNo = -1 Then
            PortNo = UAC_Port
        End If

        If Config.Common.Use_Pill_Photos = False Then
            cnt = 0
            ' When the major version is below 10 and PILL_PHOTOS.DB3 is absent, the query is
            ' skipped and cnt stays 0, so the prompt is still shown.
            If My.Application.Info.Version.Major >= 10 OrElse My.Computer.FileSystem.FileExists(DataDir & "\PILL_PHOTOS.DB3") Then
                Dim SQL2 As New SQL_Connectors(1)
                If Common.OpenConnection_Port(SQL2.Conn, Common.Pill_Photo_DataBase, PortNo) = True Then
                    SQL2.Cmd.CommandText = "SELECT MAX(PHOTO_ID) FROM PILL_PHOTOS"
                    Try
                        ' MAX over an empty table returns DBNull, and converting that to Integer
                        ' throws, so an empty table falls to the Catch and counts as 0.
                        cnt = SQL2.Cmd.ExecuteScalar
                    Catch ex As Exception
                        cnt = 0
                    End Try
                    SQL2.Conn.Close()
                End If
                SQL2.Dispose()
            End If
            If cnt < 10000 Then
                If Refresh_DB.ShowDialog = DialogResult.Yes Then
                    Try
                        ' The port is passed as the only argument, so the updater works on the
                        ' same server instance as this routine.
                        My_Process.StartInfo.FileName = (ProgramDir & "\Pill_Photos_Updater.exe").Replace("\", IO.Path.DirectorySeparatorChar)
                        My_Process.StartInfo.Arguments = PortNo.ToString
                        ' The runas verb asks the shell to start the updater elevated; a missing
                        ' file or a declined elevation makes Start throw, and the user only sees
                        ' the generic message.
                        My_Process.StartInfo.Verb = "runas"
                        My_Process.Start()
                    Catch ex As Exception
                        MsgBox("Could Not find the Program to Download the Pill Photos.")
                    End Try
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the local patch information and backdates the LAST VALIDATE PATCH stamp to 365 days
    ''' before now, in yyyy-MM-dd HH:mm:ss form. Then it records the running version only if it
    ''' differs from the stored four-part version string.
    ''' </summary>
    Public Sub Save_Version(Optional PortNo As Integer = -1)
        If PortNo = -1 Then
            PortNo = UAC_Port
        End If
        Common.Delete_Local_Config_Element("PATCHES INFO")
        Common.Save_Common_Config_Element("LAST VALIDATE PATCH", Format(Now.AddDays(-365), "yyyy-MM-dd HH:mm:ss"), 0, "Y", "", False, PortNo)
        If Not Config.Common.Version = My.Application.Info.Version.ToString Then
            ' From major version 10 on, the stored MAX_Version is passed along unchanged; older
            ' versions pass the running version for both values.
            If My.Application.Info.Version.Major >= 10 Then
                Common.Save_Version(My.Application.Info.Version.ToString, Config.Common.MAX_Version, PortNo)
            Else
                Common.Save_Version(My.Application.Info.Version.ToString, My.Application.Info.Version.ToString, PortNo)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Gives every grouping with an empty CONFIG the '-- Standard --' value. Rows where CONFIG is
    ''' NULL do not match = '' and stay as they are, and any SQL error is ignored.
    ''' </summary>
    Public Sub Apply_STD_Config_In_Grouping(Optional PortNo As Integer = -1)
        If PortNo = -1 Then
            PortNo = UAC_Port
        End If

        Dim SQL As New SQL_Connectors(1)
        If Common.OpenConnection_Port(SQL.Conn, Common.Manual_Interface_DataBase, PortNo) = True Then
            Try
                SQL.Cmd.CommandText = " UPDATE MED_GROUPING SET CONFIG = '-- Standard --' WHERE CONFIG = ''"
                SQL.Cmd.ExecuteNonQuery()
            Catch
            End Try
            SQL.Conn.Close()
        End If
        SQL.Dispose()
    End Sub

    ''' <summary>
    ''' Runs only while Config's BirthDate_Reset flag is False. It shows the Reset_BirthDate dialog
    ''' modally when at least one patient has the 1950-01-01 placeholder date, and the connection
    ''' stays open until the dialog closes.
    ''' </summary>
    Public Sub Reset_BirthDates_1950(Optional PortNo As Integer = -1)
        Dim Cnt As Integer
        If Config.Common.BirthDate_Reset = False Then
            If PortNo = -1 Then
                PortNo = UAC_Port
            End If

            Dim SQL As New SQL_Connectors(1)
            If Common.OpenConnection_Port(SQL.Conn, Common.Manual_Interface_DataBase, PortNo) = True Then
                SQL.Cmd.CommandText = " SELECT COUNT(*) FROM PATIENT WHERE BIRTHDATE = '1950-01-01'"
                Cnt = SQL.Cmd.ExecuteScalar
                If Cnt > 0 Then
                    Reset_BirthDate.ShowDialog()
                End If
                SQL.Conn.Close()
            End If
            SQL.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Makes sure the security database holds the built-in functions, the three base roles, their
    ''' function links, the three base users and their role links. Each group is checked by count
    ''' and, if the count is off, deleted and rebuilt in full, so running this twice on a complete
    ''' database changes nothing.
    ''' </summary>
    Public Sub Add_Basic_Security_Entries(Optional PortNo As Integer = -1)
        Dim Cnt As Integer
        If PortNo = -1 Then
            PortNo = UAC_Port
        End If

        ' Parallel to FUNCTIONS_ID below: index n of both arrays describes one function, so both
        ' must hold 20 entries in the same order. Names such as CONFIGURATION, MED_INFO and REPORT
        ' SETTINGS appear twice, with IDs 5/50, 4/40 and 8/80.
        Dim FUNCTIONS_Name() As String = {"LOGON", "REPRINTS", "MANUAL_INTERFACE", "MED_INFO", "CONFIGURATION", "MANAGE_SECURITY", "REPORT SETTINGS", "RESTORE BACKUP",
                "CONFIGURATION", "CONFIGURATION VIEW", "MED_INFO", "MED_INFO VIEW", "PATIENT PROFILE EXPORT", "PATIENT PROFILE IMPORT", "PATIENT PROFILE PRINT", "PATIENT PROFILE VIEW",
                "REPORT SETTINGS", "REPORT SETTINGS VIEW",
               "PATIENT PROFILE", "PATIENT PROFILE LIMITED"}

        ' Integer literals are converted to strings to fill these String arrays; they go into SQL
        ' text unquoted (in the INSERT) or quoted (in the SELECT).
        Dim FUNCTIONS_ID() As String = {1, 2, 3, 4, 5, 6, 8, 9, 50, 51, 40, 41, 33, 32, 34, 31, 80, 81, 30, 35}

        ' Only the *_ID arrays reach the SQL; the name arrays set the loop lengths, so each name
        ' array must match its ID array in length. Role 1 gets 8 functions, role 2 gets 3 and role
        ' 3 gets 6.
        Dim Role_1_Funcs() As String = {"LOGON", "REPRINTS", "MANUAL_INTERFACE", "MED_INFO", "CONFIGURATION", "MANAGE_SECURITY", "REPORT SETTINGS", "RESTORE BACKUP"}
        Dim Role_1_Funcs_ID() As String = {1, 2, 3, 4, 5, 6, 8, 9}

        Dim Role_2_Funcs() As String = {"LOGON", "CONFIGURATION VIEW", "MANAGE_SECURITY"}
        Dim Role_2_Funcs_ID() As String = {1, 51, 6}

        Dim Role_3_Funcs() As String = {"LOGON", "REPRINTS", "MANUAL_INTERFACE", "MED_INFO", "CONFIGURATION", "REPORT SETTINGS"}
        Dim Role_3_Funcs_ID() As String = {1, 2, 3, 4, 5, 8}

        Dim SQL As New SQL_Connectors(1)
        If Common.OpenConnection_Port(SQL.Conn, SQL_Cls.SECURITY_DB, PortNo) = True Then
            ' Functions are matched by ID only; an existing ID is left alone even if its name
            ' differs from the array.
            For ix As Integer = 0 To FUNCTIONS_ID.Count - 1
                SQL.Cmd.CommandText = " SELECT COUNT(*) FROM FUNCTIONS WHERE FUNC_ID = '" & FUNCTIONS_ID(ix) & "'"
                Cnt = SQL.Cmd.ExecuteScalar
                If Cnt = 0 Then
                    SQL.Cmd.CommandText = "INSERT INTO FUNCTIONS (FUNC_ID, FUNC_NAME) VALUES(" & FUNCTIONS_ID(ix).ToString & ",'" & FUNCTIONS_Name(ix) & "'); "
                    Try
                        SQL.Cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Error_List.Add("Error Creating Security Entry : " & ex.Message)
                    End Try
                End If
            Next

            ' Exactly roles 1, 2 and 3 must exist. With only roles 1 and 3 present the count is 2,
            ' so all three are deleted and inserted again. Roles above 3 are never touched.
            SQL.Cmd.CommandText = " SELECT COUNT(*) FROM ROLES WHERE ROLE_ID <= 3; "
            Cnt = SQL.Cmd.ExecuteScalar
            If Cnt <> 3 Then
                SQL.Cmd.CommandText = " DELETE FROM ROLES WHERE ROLE_ID <= 3; "
                Try
                    SQL.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Error_List.Add("Error Creating Security Entry : " & ex.Message)
                End Try

                SQL.Cmd.CommandText = " INSERT INTO ROLES (ROLE_ID, ROLE_NAME, KEEP_FLG, LAST_TMST, USERID) VALUES(1,'ZENTAZA ADMINISTRATOR','Y','',''); "
                Try
                    SQL.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Error_List.Add("Error Creating Security Entry : " & ex.Message)
                End Try

                SQL.Cmd.CommandText = " INSERT INTO ROLES (ROLE_ID, ROLE_NAME, KEEP_FLG, LAST_TMST, USERID) VALUES(2,'SECURITY ADMINISTRATOR','Y','',''); "
                Try
                    SQL.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Error_List.Add("Error Creating Security Entry : " & ex.Message)
                End Try

                SQL.Cmd.CommandText = " INSERT INTO ROLES (ROLE_ID, ROLE_NAME, KEEP_FLG, LAST_TMST, USERID) VALUES(3,'PUBLIC','Y','',''); "
                Try
                    SQL.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Error_List.Add("Error Creating Security Entry : " & ex.Message)
                End Try
            End If

            SQL.Cmd.CommandText = " SELECT COUNT(*) FROM FUNCTION_BY_ROLES WHERE ROLE_ID <= 3; "
            Cnt = SQL.Cmd.ExecuteScalar
            ' 17 is the sum of the three role lists: 8 + 6 + 3. Any other count, for example after
            ' a function was added to one list, clears and rewrites every link for roles 1 to 3.
            If Cnt <> 17 Then
                SQL.Cmd.CommandText = " DELETE FROM FUNCTION_BY_ROLES WHERE ROLE_ID <= 3; "
                Try
                    SQL.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Error_List.Add("Error Creating Security Entry : " & ex.Message)
                End Try


                ' The role lists are inserted in the order 1, 3, 2; the order has no effect
                ' because each row carries its own ROLE_ID.
                For iy As Integer = 0 To Role_1_Funcs.Count - 1
                    SQL.Cmd.CommandText = " INSERT INTO FUNCTION_BY_ROLES (ROLE_ID, FUNC_ID, LAST_TMST, USERID) VALUES(1," & Role_1_Funcs_ID(iy).ToString & ",'',''); "
                    Try
                        SQL.Cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Error_List.Add("Error Creating Security Entry : " & ex.Message)
                    End Try
                Next

                For iy As Integer = 0 To Role_3_Funcs.Count - 1
                    SQL.Cmd.CommandText = " INSERT INTO FUNCTION_BY_ROLES (ROLE_ID, FUNC_ID, LAST_TMST, USERID) VALUES(3," & Role_3_Funcs_ID(iy).ToString & ",'',''); "
                    Try
                        SQL.Cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Error_List.Add("Error Creating Security Entry : " & ex.Message)
                    End Try
                Next

                For iy As Integer = 0 To Role_2_Funcs.Count - 1
                    SQL.Cmd.CommandText = " INSERT INTO FUNCTION_BY_ROLES (ROLE_ID, FUNC_ID, LAST_TMST, USERID) VALUES(2," & Role_2_Funcs_ID(iy).ToString & ",'',''); "
                    Try
                        SQL.Cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Error_List.Add("Error Creating Security Entry : " & ex.Message)
                    End Try
                Next
            End If

            ' Same rebuild rule as for roles: unless exactly users 1 to 3 exist, all three are
            ' deleted and recreated with their fixed logon names and passwords.
            SQL.Cmd.CommandText = " SELECT COUNT(*) FROM USERS WHERE USER_id <= 3; "
            Cnt = SQL.Cmd.ExecuteScalar
            If Cnt <> 3 Then
                SQL.Cmd.CommandText = " DELETE FROM USERS WHERE USER_ID <= 3; "
                Try
                    SQL.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Error_List.Add("Error Creating Security Entry : " & ex.Message)
                End Try

                SQL.Cmd.CommandText = " INSERT INTO USERS (USER_ID, LOGON_USER_ID, USER_NAME, KEEP_FLG,EMAIL_ADDR,PASSWORD,NEW_FLG, LAST_TMST,MOD_USERID) VALUES("
                SQL.Cmd.CommandText &= "1,'Zentaza','Zentaza','Y','support@vendor.example','<SUPPORT_PASSWORD>','N','',''); "
                Try
                    SQL.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Error_List.Add("Error Creating Security Entry : " & ex.Message)
                End Try

                SQL.Cmd.CommandText = " INSERT INTO USERS (USER_ID, LOGON_USER_ID, USER_NAME, KEEP_FLG,EMAIL_ADDR,PASSWORD,NEW_FLG, LAST_TMST,MOD_USERID) VALUES("
                SQL.Cmd.CommandText &= "2,'ADMIN','ADMIN','Y','','ADMIN','N','',''); "
                Try
                    SQL.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Error_List.Add("Error Creating Security Entry : " & ex.Message)
                End Try

                SQL.Cmd.CommandText = " INSERT INTO USERS (USER_ID, LOGON_USER_ID, USER_NAME, KEEP_FLG,EMAIL_ADDR,PASSWORD,NEW_FLG, LAST_TMST,MOD_USERID) VALUES("
                SQL.Cmd.CommandText &= "3,'Public','Public','Y','','Public','N','',''); "
                Try
                    SQL.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Error_List.Add("Error Creating Security Entry : " & ex.Message)
                End Try
            End If

            ' Links user n to role n for n = 1 to 3, so the count check expects exactly three
            ' rows.
            SQL.Cmd.CommandText = " SELECT COUNT(*) FROM USER_BY_ROLES WHERE USER_ID <= 3; "
            Cnt = SQL.Cmd.ExecuteScalar
            If Cnt <> 3 Then
                SQL.Cmd.CommandText = " DELETE FROM USER_BY_ROLES WHERE USER_ID <= 3; "
                Try
                    SQL.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Error_List.Add("Error Creating Security Entry : " & ex.Message)
                End Try

                SQL.Cmd.CommandText = " INSERT INTO USER_BY_ROLES (USER_ID, ROLE_ID,LAST_TMST,USERID) VALUES(1,1,'','')"
                Try
                    SQL.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Error_List.Add("Error Creating Security Entry : " & ex.Message)
                End Try

                SQL.Cmd.CommandText = " INSERT INTO USER_BY_ROLES (USER_ID, ROLE_ID,LAST_TMST,USERID) VALUES(2,2,'','')"
                Try
                    SQL.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Error_List.Add("Error Creating Security Entry : " & ex.Message)
                End Try

                SQL.Cmd.CommandText = " INSERT INTO USER_BY_ROLES (USER_ID, ROLE_ID,LAST_TMST,USERID) VALUES(3,3,'','')"
                Try
                    SQL.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Error_List.Add("Error Creating Security Entry : " & ex.Message)
                End Try
            End If
            SQL.Conn.Close()
        End If

        SQL.Dispose()
    End Sub

    ''' <summary>
    ''' Returns one past the highest role ID, but never less than 100: a maximum of 5 is raised to
    ''' 99 and returned as 100, and a maximum of 150 returns 151. An empty ROLES table yields
    ''' DBNull, which fails the conversion, shows a message and also ends at 100.
    ''' </summary>
    Public Function Get_Max_Role_ID(Optional PortNo As Integer = -1) As Integer
        If PortNo = -1 Then
            PortNo = UAC_Port
        End If
        Dim SQL As New SQL_Connectors(1)
        Get_Max_Role_ID = 0
        If Common.OpenConnection_Port(SQL.Conn, SQL_Cls.SECURITY_DB, PortNo) = True Then
            SQL.Cmd.CommandText = "SELECT MAX(ROLE_ID) FROM ROLES "
            Try
                Get_Max_Role_ID = SQL.Cmd.ExecuteScalar
            Catch ex As Exception
                MsgBox("Database Error : " & ex.Message)
            End Try
            SQL.Conn.Close()
        End If
        SQL.Dispose()
        If Get_Max_Role_ID < 99 Then
            Get_Max_Role_ID = 99
        End If
        Get_Max_Role_ID += 1
        Return Get_Max_Role_ID
    End Function
    ''' <summary>
    ''' Converts the old 'SECURITY USER' config rows into security users and role links, then
    ''' translates the old password rule level. Finally it deletes the old SECURITY items, so a
    ''' second call finds no users to migrate.
    ''' </summary>
    Public Sub Migrate_Security_Entries(Optional PortNo As Integer = -1)

        Dim Cnt As Integer
        Dim Max_Role_ID As Integer

        If PortNo = -1 Then
            PortNo = UAC_Port
        End If
        Dim SQL As New SQL_Connectors(1)
        If Common.OpenConnection_Port(SQL.Conn, Common.Config_DataBase, PortNo) = True Then
            SQL.Cmd.CommandText = "SELECT COUNT(*) FROM CMN_CONFIG WHERE ITEM = 'SECURITY USER';"
            Cnt = SQL.Cmd.ExecuteScalar
            If Cnt > 0 Then

                ' Computed once before the loop, so every migrated user is linked to the same IDs.
                ' If the highest role is 99 or lower, Max_Role_ID is 100 and the extra roles are
                ' 101 to 105. This routine only writes links to those IDs and inserts no ROLES
                ' rows.
                Max_Role_ID = Get_Max_Role_ID(PortNo)
                SQL.Cmd.CommandText = "SELECT VALUECHAR FROM CMN_CONFIG WHERE ITEM = 'SECURITY USER';"
                Try
                    SQL.Rdr = SQL.Cmd.ExecuteReader
                    Do While SQL.Rdr.Read()
                        ' Each value is split on "###": field 0 is the logon name, field 1 the
                        ' AES-encrypted password, and fields 2 to 6 optional "True" flags. A value
                        ' with fewer than two fields throws on field 1, which ends the whole loop
                        ' at the Catch.
                        Dim New_User_Data() As String = Split(SQL.Rdr(0).ToString, "###")
                        Dim New_User_ID As Integer = Create_New_User_id(New_User_Data(0).ToString, Cmn_NonSQL.AES_Decrypt(New_User_Data(1)).ToString, PortNo)
                        ' Every migrated user is linked to role 1 without condition; role 2 is
                        ' added only when field 2 is "True".
                        Add_User_Role(New_User_ID, 1, PortNo)
                        If New_User_Data.Count >= 3 Then
                            If New_User_Data(2).ToString = "True" Then
                                Add_User_Role(New_User_ID, 2, PortNo)
                            End If
                        End If

                        ' For each function below, a False config flag grants the matching role to
                        ' every user, while a True flag grants it only to users whose field is
                        ' "True": field 3 gives +4 and +5, field 4 gives +2, field 5 gives +3 and
                        ' field 6 gives +1.
                        If Config.Common.Security_Config_Function = False Then
                            Add_User_Role(New_User_ID, Max_Role_ID + 4, PortNo)
                            Add_User_Role(New_User_ID, Max_Role_ID + 5, PortNo)
                        Else
                            If New_User_Data.Count >= 4 Then
                                If New_User_Data(3).ToString = "True" Then
                                    Add_User_Role(New_User_ID, Max_Role_ID + 4, PortNo)
                                    Add_User_Role(New_User_ID, Max_Role_ID + 5, PortNo)
                                End If
                            End If
                        End If

                        If Config.Common.Security_Manual_Function = False Then
                            Add_User_Role(New_User_ID, Max_Role_ID + 2, PortNo)
                        Else
                            If New_User_Data.Count >= 5 Then
                                If New_User_Data(4).ToString = "True" Then
                                    Add_User_Role(New_User_ID, Max_Role_ID + 2, PortNo)
                                End If
                            End If
                        End If

                        If Config.Common.Security_Meds_Function = False Then
                            Add_User_Role(New_User_ID, Max_Role_ID + 3, PortNo)
                        Else
                            If New_User_Data.Count >= 6 Then
                                If New_User_Data(5).ToString = "True" Then
                                    Add_User_Role(New_User_ID, Max_Role_ID + 3, PortNo)
                                End If
                            End If
                        End If

                        If Config.Common.Security_Reprint_Function = False Then
                            Add_User_Role(New_User_ID, Max_Role_ID + 1, PortNo)
                        Else
                            If New_User_Data.Count >= 7 Then
                                If New_User_Data(6).ToString = "True" Then
                                    Add_User_Role(New_User_ID, Max_Role_ID + 1, PortNo)
                                End If
                            End If
                        End If
                    Loop
                Catch ex As Exception
                    MsgBox("Database Error : " & ex.Message)
                End Try
                SQL.Rdr.Close()
            End If
            ' COALESCE turns a NULL VALUEINT into 0, and a missing row gives Nothing, which also
            ' converts to 0. Level 2 adds the number, special and upper/lower password rules,
            ' level 1 adds only upper/lower, and any other value adds none.
            SQL.Cmd.CommandText = "SELECT COALESCE(VALUEINT,0) FROM CMN_CONFIG WHERE ITEM = 'SECURITY PASSWORD';"
            Cnt = SQL.Cmd.ExecuteScalar
            Select Case Cnt
                Case 2
                    SQL.Cmd.CommandText = "INSERT INTO CMN_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP) VALUES ('PASSWORD NUMBER','True',0,'N')"
                    SQL.Cmd.ExecuteNonQuery()
                    SQL.Cmd.CommandText = "INSERT INTO CMN_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP) VALUES ('PASSWORD SPECIAL','True',0,'N')"
                    SQL.Cmd.ExecuteNonQuery()
                    SQL.Cmd.CommandText = "INSERT INTO CMN_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP) VALUES ('PASSWORD UPPER LOWER','True',0,'N')"
                    SQL.Cmd.ExecuteNonQuery()
                Case 1
                    SQL.Cmd.CommandText = "INSERT INTO CMN_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP) VALUES ('PASSWORD UPPER LOWER','True',0,'N')"
                    SQL.Cmd.ExecuteNonQuery()
            End Select
            ' Removing the migrated SECURITY USER and SECURITY PASSWORD items is what stops the
            ' migration from running again. The three listed items are kept because they are still
            ' read as current settings.
            SQL.Cmd.CommandText = "DELETE FROM CMN_CONFIG WHERE ITEM LIKE 'SECURITY%' AND ITEM <> 'SECURITY USE' AND ITEM <> 'SECURITY AUTO_LOGOFF' AND ITEM <> 'SECURITY DOUBLE LOGON'; "
            Try
                SQL.Cmd.ExecuteNonQuery()
            Catch ex As Exception
                Error_List.Add("Error deleting Old Security Entry : " & ex.Message)
            End Try

            SQL.Conn.Close()
        End If
        SQL.Dispose()
    End Sub

    ''' <summary>
    ''' Returns the next user ID, MAX(USER_ID) + 1 but at least 100: with only the three built-in
    ''' users the result is 100, and with a maximum of 120 it is 121. The row is inserted only when
    ''' no existing logon matches case-insensitively, but the computed ID is returned either way.
    ''' </summary>
    Public Function Create_New_User_id(ByVal user_name As String, ByVal pw As String, ByVal PortNo As Integer) As Integer

        Dim Cnt As Integer

        Dim SQL As New SQL_Connectors(1)
        Create_New_User_id = 0
        If Common.OpenConnection_Port(SQL.Conn, SQL_Cls.SECURITY_DB, PortNo) = True Then
            SQL.Cmd.CommandText = "SELECT MAX(USER_ID) FROM USERS "
            Try
                ' An empty USERS table yields DBNull, the conversion throws, a message is shown,
                ' and the ID stays 0.
                Create_New_User_id = SQL.Cmd.ExecuteScalar
                Create_New_User_id += 1
                If Create_New_User_id < 100 Then
                    Create_New_User_id = 100
                End If
            Catch ex As Exception
                MsgBox("Database Error : " & ex.Message)
            End Try

            ' UPPER on both sides makes "admin" and "ADMIN" the same logon; quotes are doubled so
            ' names containing an apostrophe stay inside the SQL string.
            SQL.Cmd.CommandText = "SELECT COUNT(*) FROM USERS WHERE UPPER(LOGON_USER_ID) = '" & user_name.Replace("'", "''").ToUpper & "'"
            Cnt = SQL.Cmd.ExecuteScalar

            If Cnt = 0 Then
                SQL.Cmd.CommandText = "INSERT INTO USERS (USER_ID, LOGON_USER_ID, USER_NAME, PASSWORD, NEW_FLG, KEEP_FLG, EMAIL_ADDR, LAST_TMST, MOD_USERID) VALUES("
                ' The password is stored as passed in; the caller in this module passes the
                ' decrypted value. The new user gets 'N' for both NEW_FLG and KEEP_FLG.
                SQL.Cmd.CommandText &= Create_New_User_id.ToString & ",'" & user_name.Replace("'", "''") & "','" & user_name.Replace("'", "''") & "','" & Replace(pw, "'", "''") & "','N','N','','','')"
                Try
                    SQL.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox("Can't insert users : " & ex.Message)
                End Try
            End If
            SQL.Conn.Close()
        End If
        SQL.Dispose()
    End Function

    ''' <summary>
    ''' Opens its own connection for each link and stamps it with the current time. No duplicate
    ''' check is made, so calling it twice with the same pair inserts two rows.
    ''' </summary>
    Public Sub Add_User_Role(ByVal user_id As Integer, ByVal Role_ID As Integer, Optional ByVal PortNo As Integer = -1)
        Dim SQL As New SQL_Connectors(1)
        If PortNo = -1 Then
            PortNo = UAC_Port
        End If
        If Common.OpenConnection_Port(SQL.Conn, SQL_Cls.SECURITY_DB, PortNo) = True Then
            SQL.Cmd.CommandText = "INSERT INTO USER_BY_ROLES ( USER_ID, ROLE_ID, LAST_TMST, USERID) VALUES("
            SQL.Cmd.CommandText &= user_id.ToString & "," & Role_ID.ToString & ",'" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "',''); "
            Try
                SQL.Cmd.ExecuteNonQuery()
                SQL.Conn.Close()
            Catch ex As Exception
                MsgBox("Database Error : " & ex.Message)
            End Try
        End If
        SQL.Dispose()
    End Sub

    ''' <summary>
    ''' Scales a fraction by 114 and caps the bar at 100: 0.5 shows 57, and 0.9 gives about 103,
    ''' which is capped to 100. Any fraction above about 0.877 therefore shows a full bar.
    ''' </summary>
    Public Sub Publish_Progress(Pct As Double)
        If CInt(Pct * 114) <= 100 Then
            Form1.ProgressBar1.Value = Pct * 114
        Else
            Form1.ProgressBar1.Value = 100
        End If
        Common.DoEvents()
    End Sub

    ''' <summary>
    ''' Moves the PROFILE SIGNOFF setting from the PRF_RPT.CFG file into the CONFIG table. Without
    ''' the file nothing is written.
    ''' </summary>
    Public Sub Set_Profile_Signoff_In_Config(Optional PortNo As Integer = -1)
        Dim Profile_Signoff As Boolean = False

        Dim Delete_Flg As Boolean
        If PortNo = -1 Then
            PortNo = UAC_Port
        End If
        If My.Computer.FileSystem.FileExists(DataDir & "\PRF_RPT.CFG") = False Then
            Profile_Signoff = False
            Delete_Flg = False
        Else
            Delete_Flg = True
            Try
                Dim My_SR As New StreamReader(DataDir & "\PRF_RPT.CFG")
                ' Only a first line that reads exactly "FALSE" after trimming gives False;
                ' "false", "TRUE" or any other text gives True. An empty file makes ReadLine
                ' return Nothing, so Trim throws, the outer Catch sets False, and the file is not
                ' deleted.
                Dim sLine As String = My_SR.ReadLine()
                My_SR.Close()
                My_SR.Dispose()
                If sLine.Trim = "FALSE" Then
                    Profile_Signoff = False
                Else
                    Profile_Signoff = True
                End If
                Try
                    ' Deleting the file after reading makes this a one-time import; if the delete
                    ' fails, the next call imports the file again.
                    My.Computer.FileSystem.DeleteFile(DataDir & "\PRF_RPT.CFG")
                Catch ex As Exception
                End Try
            Catch ex As Exception
                Profile_Signoff = False
            End Try
        End If

        Dim SQL As New SQL_Connectors(1)
        If Delete_Flg = True Then
            If Common.OpenConnection_Port(SQL.Conn, Common.Config_DataBase, PortNo) = True Then
                ' The delete and the insert share one transaction, so the table never keeps a
                ' half-replaced PROFILE SIGNOFF item.
                SQL.Trx = SQL.Conn.BeginTransaction
                SQL.Cmd.Transaction = SQL.Trx
                SQL.Cmd.CommandText = "DELETE FROM CONFIG WHERE ITEM = 'PROFILE SIGNOFF'"
                SQL.Cmd.ExecuteNonQuery()
                SQL.Cmd.CommandText = "INSERT INTO CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES ('PROFILE SIGNOFF','" & Profile_Signoff.ToString & "',0,'N',0)"
                SQL.Cmd.ExecuteNonQuery()
                SQL.Trx.Commit()
            End If
            SQL.Conn.Close()
        End If
        SQL.Dispose()

    End Sub

    ''' <summary>
    ''' On OS versions of at least 6.2.9200, sets the EnableLinkedConnections policy value to 1
    ''' under HKLM and tells the user a reboot is needed for network drives. Opening the key for
    ''' writing needs administrator rights; without them, or if the key is absent, the exception is
    ''' swallowed and nothing changes.
    ''' </summary>
    Public Sub Enable_Network_Drive()

        Dim Min_Vers As New Version(6, 2, 9200, 0)

        If Environment.OSVersion.Version >= Min_Vers Then

            Const Root As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\Policies\System"

            Dim key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
            Try
                Dim SK As Microsoft.Win32.RegistryKey
                SK = key.OpenSubKey(Root, True)
                ' GetValue returns Nothing when the value is absent, and Nothing compares as 0
                ' here, so a missing value is also set to 1.
                If SK.GetValue("EnableLinkedConnections") <> 1 Then
                    SK.SetValue("EnableLinkedConnections", 1)
                    MsgBox("If your configuration Extract File is located on a Network Drive, a Reboot is required to be able to correctly Configure Zentaza", MsgBoxStyle.Information)
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub


    ''' <summary>
    ''' Replaces one fixed VALUECHAR text with another across every CONFIG item, whatever its ITEM;
    ''' running it again changes nothing.
    ''' </summary>
    Public Sub Change_OpusISM_to_Interx(Optional PortNo As Integer = -1)
        If PortNo = -1 Then
            PortNo = UAC_Port
        End If
        Dim SQL As New SQL_Connectors(1)

        If Common.OpenConnection_Port(SQL.Conn, Common.Config_DataBase, PortNo) = True Then
            SQL.Cmd.CommandText = "UPDATE CONFIG SET VALUECHAR = 'INTERX' WHERE VALUECHAR = 'Opus ISM'"
            SQL.Cmd.ExecuteNonQuery()
            SQL.Conn.Close()
        End If
        SQL.Dispose()
    End Sub

    ''' <summary>
    ''' Resolves the Everyone account from its well-known SID instead of by name, so the lookup also
    ''' works where the account name is localized. It grants full control on the data folder and its
    ''' News subfolder, and creates the Photos and Restore folders.
    ''' </summary>
    Public Function Do_Set_Privileges() As Boolean
        Dim My_SI As New System.Security.Principal.SecurityIdentifier(System.Security.Principal.WellKnownSidType.WorldSid, Nothing)
        Dim My_NT As System.Security.Principal.NTAccount = CType(My_SI.Translate(GetType(System.Security.Principal.NTAccount)), System.Security.Principal.NTAccount)

        ' The result starts from the data folder grant; a failed News grant also forces False, and
        ' each failure adds its own message.
        If AddFileSecurity(DataDir, My_NT.ToString(), "FullControl") Then
            Do_Set_Privileges = True
        Else
            Do_Set_Privileges = False
            Error_List.Add("Can't add Full Control to Data Dir")
        End If

        If Not AddFileSecurity(DataDir & "\News", My_NT.ToString(), "FullControl") Then
            Do_Set_Privileges = False
            Error_List.Add("Can't add Full Control to News Folder")
        End If

        If Not My.Computer.FileSystem.DirectoryExists(DataDir & "\Photos") Then
            Try
                My.Computer.FileSystem.CreateDirectory(DataDir & "\Photos")
            Catch ex As Exception
                ' A folder that can't be created returns False at once, without adding a message
                ' to Error_List.
                Return False
            End Try
        End If

        If Not My.Computer.FileSystem.DirectoryExists(DataDir & "\Restore") Then
            Try
                My.Computer.FileSystem.CreateDirectory(DataDir & "\Restore")
            Catch ex As Exception
                Return False
            End Try
        End If

        Return Do_Set_Privileges

    End Function

    ''' <summary>
    ''' Grants the user full control on an existing folder through three allow rules: the folder
    ''' itself, files below it (ObjectInherit with InheritOnly) and subfolders below it
    ''' (ContainerInherit with InheritOnly). A missing folder returns False with no message, while a
    ''' failed ACL write adds the exception text to Error_List.
    ''' </summary>
    Public Function AddFileSecurity(ByVal filePath As String, ByVal username As String, ByVal power As String) As Boolean
        Dim Errflg As Boolean = False
        If My.Computer.FileSystem.DirectoryExists(filePath) Then
            Dim MyDirInfo As New DirectoryInfo(filePath)
            Try
                Dim MySecurity As System.Security.AccessControl.DirectorySecurity = MyDirInfo.GetAccessControl
                MySecurity.AddAccessRule(New System.Security.AccessControl.FileSystemAccessRule(username, System.Security.AccessControl.FileSystemRights.FullControl, System.Security.AccessControl.InheritanceFlags.ObjectInherit, System.Security.AccessControl.PropagationFlags.InheritOnly, System.Security.AccessControl.AccessControlType.Allow))
                MySecurity.AddAccessRule(New System.Security.AccessControl.FileSystemAccessRule(username, System.Security.AccessControl.FileSystemRights.FullControl, System.Security.AccessControl.InheritanceFlags.None, System.Security.AccessControl.PropagationFlags.None, System.Security.AccessControl.AccessControlType.Allow))
                MySecurity.AddAccessRule(New System.Security.AccessControl.FileSystemAccessRule(username, System.Security.AccessControl.FileSystemRights.FullControl, System.Security.AccessControl.InheritanceFlags.ContainerInherit, System.Security.AccessControl.PropagationFlags.InheritOnly, System.Security.AccessControl.AccessControlType.Allow))

                ' Nothing changes on disk until SetAccessControl writes the modified descriptor
                ' back; building the rules alone has no effect.
                MyDirInfo.SetAccessControl(MySecurity)
                Errflg = True
            Catch Ex As Exception
                Error_List.Add("Security Error = " & Ex.Message)
                Errflg = False
            End Try
        End If
        Return Errflg
    End Function


    ''' <summary>
    ''' Collapses NDC numbers that appear on more than one row. For each one it takes the record
    ''' returned by Common.Read_NDC, deletes every row with that number, and reinserts that single
    ''' record. Numbers for which Read_NDC reports no valid result are left with their duplicates.
    ''' </summary>
    Public Sub Remove_Duplicate_NDC(Optional PortNo As Integer = -1)
        Dim SQL As New SQL_Connectors(1)
        Dim NDC_List As New List(Of String)
        Dim NDC_List_Rec As New List(Of Non_SQL.NDCData_Struc)
        Dim NDC_Rec As Non_SQL.NDCData_Struc
        If PortNo = -1 Then
            PortNo = UAC_Port
        End If
        If Common.OpenConnection_Port(SQL.Conn, Common.Drug_DataBase, PortNo) = True Then
            ' GROUP BY with HAVING COUNT(*) > 1 lists each duplicated NDC once, whatever its
            ' number of copies.
            SQL.Cmd.CommandText = "SELECT NDC_NO, COUNT(*) FROM NDC GROUP BY NDC_NO HAVING COUNT(*) > 1"
            SQL.Rdr = SQL.Cmd.ExecuteReader
            Try
                Do While SQL.Rdr.Read()
                    NDC_List.Add(SQL.Rdr(0).ToString)
                Loop
                SQL.Rdr.Close()
            Catch ex As Exception
            End Try

            For ix As Integer = 0 To NDC_List.Count - 1
                NDC_Rec = Common.Read_NDC(NDC_List(ix))
                If NDC_Rec.Valid_Search Then
                    NDC_List_Rec.Add(NDC_Rec)
                End If
            Next

            For ix As Integer = 0 To NDC_List_Rec.Count - 1
                ' The deletes run outside any transaction and ignore errors, and they finish
                ' before any insert starts on the second connection.
                SQL.Cmd.CommandText = "DELETE FROM NDC WHERE NDC_NO = '" & Replace(NDC_List_Rec(ix).NDC_No, "'", "''") & "'"
                Try
                    SQL.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                End Try

            Next
            SQL.Conn.Close()
        End If
        SQL.Dispose()
        If NDC_List_Rec.Count > 0 Then
            ' A fresh connector replaces the disposed one, so the reinserts use their own
            ' connection.
            SQL = New SQL_Connectors(1)
            If Common.OpenConnection_Port(SQL.Conn, Common.Drug_DataBase, PortNo) = True Then
                For ix As Integer = 0 To NDC_List_Rec.Count - 1
                    ' All 17 columns are rebuilt from the Read_NDC record as quoted text with
                    ' apostrophes doubled; a failed insert is skipped silently.
                    SQL.Cmd.CommandText = "INSERT INTO NDC (NDC_NO, DRUG_NAME, DRUG_DESC, DRUG_FORM, DRUG_BATCH, BRAND_NAME, DRUG_EXPIRY, GENERIC_NAME, IMPRINT, MANUAL_STATUS, DRUG_MFG, SIDE_EFFECTS, SOURCE, SPC_PROCESS, VERIFIED_STATUS, LAST_UPDT, CSA_SCHEDULE) VALUES("
                    SQL.Cmd.CommandText &= "'" & Replace(NDC_List_Rec(ix).NDC_No, "'", "''") & "','"
                    SQL.Cmd.CommandText &= Replace(NDC_List_Rec(ix).Name, "'", "''") & "','"
                    SQL.Cmd.CommandText &= Replace(NDC_List_Rec(ix).Desc, "'", "''") & "','"
                    SQL.Cmd.CommandText &= Replace(NDC_List_Rec(ix).Form, "'", "''") & "','"
                    SQL.Cmd.CommandText &= Replace(NDC_List_Rec(ix).Batch, "'", "''") & "','"
                    SQL.Cmd.CommandText &= Replace(NDC_List_Rec(ix).Brand, "'", "''") & "','"
                    SQL.Cmd.CommandText &= Replace(NDC_List_Rec(ix).Expiry, "'", "''") & "','"
                    SQL.Cmd.CommandText &= Replace(NDC_List_Rec(ix).Generic, "'", "''") & "','"
                    SQL.Cmd.CommandText &= Replace(NDC_List_Rec(ix).Imprint, "'", "''") & "','"
                    SQL.Cmd.CommandText &= Replace(NDC_List_Rec(ix).Manual_Status, "'", "''") & "','"
                    SQL.Cmd.CommandText &= Replace(NDC_List_Rec(ix).Mfg, "'", "''") & "','"
                    SQL.Cmd.CommandText &= Replace(NDC_List_Rec(ix).Side_Effects, "'", "''") & "','"
                    SQL.Cmd.CommandText &= Replace(NDC_List_Rec(ix).Source, "'", "''") & "','"
                    SQL.Cmd.CommandText &= Replace(NDC_List_Rec(ix).SPC_Process, "'", "''") & "','"
                    SQL.Cmd.CommandText &= Replace(NDC_List_Rec(ix).Verified_Status, "'", "''") & "','"
                    SQL.Cmd.CommandText &= Replace(NDC_List_Rec(ix).Last_updt, "'", "''") & "','"
                    SQL.Cmd.CommandText &= Replace(NDC_List_Rec(ix).CSA_Schedule, "'", "''") & "')"
                    Try
                        SQL.Cmd.ExecuteNonQuery()
                    Catch ex As Exception
                    End Try
                Next

                SQL.Conn.Close()
            End If

        End If
        NDC_List_Rec.Clear()
        SQL.Dispose()

    End Sub

    ''' <summary>
    ''' Fills blank MOIS values with the current month as "yyyy:MM". Month 3 is written as 03, so
    ''' the keys sort as text in calendar order.
    ''' </summary>
    Public Sub Apply_Month_To_Stats(Optional PortNo As Integer = -1)
        If PortNo = -1 Then
            PortNo = UAC_Port
        End If
        Dim SQL As New SQL_Connectors(1)
        If Common.OpenConnection_Port(SQL.Conn, Common.Stats_DataBase, PortNo) = True Then
            SQL.Cmd.CommandText = "UPDATE STATS2 SET MOIS = '" & Now.Year.ToString & ":" & Now.Month.ToString("00") & "' WHERE MOIS = ''"
            Try
                SQL.Cmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            SQL.Conn.Close()
        End If
        SQL.Dispose()
    End Sub

    ''' <summary>
    ''' Deletes statistics up to and including the month three months before now. If the current
    ''' month is 5, rows for months 2 and earlier go, and months 3 to 5 stay. This relies on the
    ''' zero-padded "yyyy:MM" keys comparing as text. An empty MOIS also sorts below the cutoff, so
    ''' running Apply_Month_To_Stats first keeps unstamped rows.
    ''' </summary>
    Public Sub Remove_Old_Stats(Optional PortNo As Integer = -1)
        If PortNo = -1 Then
            PortNo = UAC_Port
        End If
        Dim SQL As New SQL_Connectors(1)
        Dim date_cutoff As Date = Now.AddMonths(-3)

        If Common.OpenConnection_Port(SQL.Conn, Common.Stats_DataBase, PortNo) = True Then
            SQL.Cmd.CommandText = "DELETE FROM STATS2 WHERE MOIS <= '" & date_cutoff.Year.ToString & ":" & date_cutoff.Month.ToString("00") & "'"
            Try
                SQL.Cmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            SQL.Conn.Close()
        End If
        SQL.Dispose()
    End Sub

    ''' <summary>
    ''' Moves the MAN INT M, P and V items from the config database's CONFIG table into MAN_CONFIG
    ''' in the manual interface database, and deletes the source rows only after the target
    ''' transaction commits. It returns False when there is nothing to move, when the target can't
    ''' be opened or when any insert fails. If the config database itself can't be opened, it
    ''' returns True without doing anything.
    ''' </summary>
    Public Function Copy_Manual_Config(Optional PortNo As Integer = -1) As Boolean

        If PortNo = -1 Then
            PortNo = UAC_Port
        End If
        Dim SQL As New SQL_Connectors(1)
        Dim SQL2 As New SQLite_Connectors(1)
        Copy_Manual_Config = True
        If Common.OpenConnection_Port(SQL.Conn, Common.Config_DataBase, PortNo) = True Then
            If Common.OpenConnection_Port(SQL2.Conn, Common.Manual_Interface_DataBase, PortNo) = True Then
                SQL.Cmd.CommandText = " SELECT COUNT(*) FROM CONFIG WHERE ITEM LIKE 'MAN INT M%' "
                SQL.Cmd.CommandText &= "  OR ITEM LIKE 'MAN INT P%' "
                SQL.Cmd.CommandText &= "  OR ITEM LIKE 'MAN INT V%' "
                If CInt(SQL.Cmd.ExecuteScalar) > 0 Then
                    ' The target's CONFIG table is emptied before the copy, and outside the
                    ' transaction below, so a later rollback does not bring those rows back.
                    SQL2.Cmd.CommandText = "DELETE FROM CONFIG"
                    SQL2.Cmd.ExecuteNonQuery()
                    SQL.Cmd.CommandText = " SELECT ITEM, VALUECHAR, VALUEINT, KEEP FROM CONFIG WHERE ITEM LIKE 'MAN INT M%' "
                    SQL.Cmd.CommandText &= "  OR ITEM LIKE 'MAN INT P%' "
                    SQL.Cmd.CommandText &= "  OR ITEM LIKE 'MAN INT V%' "
                    SQL.Rdr = SQL.Cmd.ExecuteReader
                    SQL2.Trx = SQL2.Conn.BeginTransaction
                    SQL2.Cmd.Transaction = SQL2.Trx
                    Do While SQL.Rdr.Read()
                        SQL2.Cmd.CommandText = "INSERT INTO MAN_CONFIG ( ITEM, VALUECHAR, VALUEINT ) VALUES ('"
                        SQL2.Cmd.CommandText &= SQL.Rdr(0).ToString.Replace("'", "''") & "','"
                        SQL2.Cmd.CommandText &= SQL.Rdr(1).ToString.Replace("'", "''") & "','"
                        SQL2.Cmd.CommandText &= SQL.Rdr(2).ToString.Replace("'", "''") & "')"
                        Try
                            SQL2.Cmd.ExecuteNonQuery()
                        Catch ex As Exception
                            Copy_Manual_Config = False
                        End Try
                    Loop
                    ' A single failed insert rolls back every copied row and leaves the source
                    ' items in place, so the whole move can be tried again.
                    If Copy_Manual_Config Then
                        SQL2.Trx.Commit()
                    Else
                        SQL2.Trx.Rollback()
                    End If
                    SQL.Rdr.Close()
                    If Copy_Manual_Config Then
                        SQL.Cmd.CommandText = " DELETE FROM CONFIG WHERE ITEM LIKE 'MAN INT M%' "
                        SQL.Cmd.CommandText &= " OR ITEM LIKE 'MAN INT P%' "
                        SQL.Cmd.CommandText &= " OR ITEM LIKE 'MAN INT V%' "
                        SQL.Cmd.ExecuteNonQuery()
                    End If

                Else
                    Copy_Manual_Config = False
                End If
                SQL.Conn.Close()
                SQL2.Conn.Close()
            Else
                Copy_Manual_Config = False
            End If
        End If
        SQL2.Dispose()
        SQL.Dispose()
    End Function

    ''' <summary>
    ''' Copies every row of the manual interface database's CONFIG table into MAN_CONFIG in the same
    ''' database, then empties CONFIG. Separately, for older stored versions, it adds a
    ''' PACK_PHARMACIST setting to pharmacist sets that lack one. The return value reflects only the
    ''' first step.
    ''' </summary>
    Public Function Xfer_Manual_Config_And_Add_Pharmacist_STDSETS(Optional PortNo As Integer = -1) As Boolean
        If PortNo = -1 Then
            PortNo = UAC_Port
        End If
        Dim Config_Item As String
        Dim Config_Value_Char As String
        Dim Config_Value_Int As String
        Dim Config_Item_Keep As String

        Xfer_Manual_Config_And_Add_Pharmacist_STDSETS = True

        If Common.SQLite_Table_Exists(Common.Manual_Interface_DataBase, "CONFIG") Then
            Dim SQL As New SQLite_Connectors(1)
            Dim SQL_Cmd As New List(Of String)

            If Common.OpenConnection_Port(SQL.Conn, Common.Manual_Interface_DataBase, PortNo) = True Then
                SQL.Cmd.CommandText = " SELECT ITEM, VALUECHAR, VALUEINT, KEEP FROM CONFIG "
                ' All rows are read into SQL_Cmd and the reader is closed before the transaction
                ' starts, so the same connection and command can run the inserts.
                SQL.Rdr = SQL.Cmd.ExecuteReader
                Do While SQL.Rdr.Read()
                    Config_Item = SQL.Rdr(0).ToString.Replace("'", "''")
                    Config_Value_Char = SQL.Rdr(1).ToString.Replace("'", "''")
                    Config_Value_Int = SQL.Rdr(2).ToString.Replace("'", "''")
                    Config_Item_Keep = SQL.Rdr(3).ToString.Replace("'", "''")
                    SQL_Cmd.Add("INSERT INTO MAN_CONFIG ( ITEM, VALUECHAR, VALUEINT, KEEP ) VALUES ('" & Config_Item & "','" & Config_Value_Char & "','" & Config_Value_Int & "','" & Config_Item_Keep & "')")
                Loop
                SQL.Rdr.Close()

                Dim Trx_Ok As Boolean = True
                Try
                    SQL.Trx = SQL.Conn.BeginTransaction
                    SQL.Cmd.Transaction = SQL.Trx
                Catch ex As Exception
                    Xfer_Manual_Config_And_Add_Pharmacist_STDSETS = False
                    Trx_Ok = False
                End Try
                If Trx_Ok = True Then
                    For ix As Integer = 0 To SQL_Cmd.Count - 1
                        SQL.Cmd.CommandText = SQL_Cmd(ix)
                        Try
                            SQL.Cmd.ExecuteNonQuery()
                        Catch ex As Exception
                            Xfer_Manual_Config_And_Add_Pharmacist_STDSETS = False
                            ' The first failed insert rolls back the whole copy and leaves CONFIG
                            ' untouched.
                            SQL.Trx.Rollback()
                            Trx_Ok = False
                            Exit For
                        End Try
                    Next
                End If
                If Trx_Ok = True Then
                    SQL.Trx.Commit()

                    ' CONFIG is cleared only after the commit and outside the transaction, so rows
                    ' are never lost before MAN_CONFIG holds them.
                    SQL.Cmd.CommandText = " DELETE FROM CONFIG "
                    SQL.Cmd.ExecuteNonQuery()
                End If

                SQL.Conn.Close()
            Else
                Xfer_Manual_Config_And_Add_Pharmacist_STDSETS = False
            End If
            SQL.Dispose()
        End If

        Dim Version() As String = Split(Config.Common.Version, ".")
        If Version.Length = 4 Then
            Dim Do_Work_Flg As Boolean = False
            If Version(0) = "5" Or Version(0) = "10" Then
                Do_Work_Flg = True
            Else
                If Val(Version(1)) < 3 Then
                    Do_Work_Flg = True
                End If
            End If

            If Do_Work_Flg = True Then
                Dim SQL As New SQL_Connectors(1)
                Dim SETS_List As New List(Of String)
                Dim SETNO_List As New List(Of Integer)
                Dim FILTER_List As New List(Of Integer)

                If Common.OpenConnection_Port(SQL.Conn, Common.Custom_DataBase, PortNo) = True Then
                    ' Collects the names of sets that have a PHARMACIST entry in the TOPHD section
                    ' of the custom database.
                    SQL.Cmd.CommandText = "SELECT SET_NAME FROM SETS T1, CUSTOMSET T2 WHERE T1.SET_NO = T2.SET_NO AND INFO = 'PHARMACIST' AND SECTION = 'TOPHD'"
                    SQL.Rdr = SQL.Cmd.ExecuteReader
                    Do While SQL.Rdr.Read
                        SETS_List.Add(SQL.Rdr(0))
                    Loop
                    SQL.Rdr.Close()
                    SQL.Conn.Close()
                End If
                If SETS_List.Count > 0 Then
                    If Common.OpenConnection_Port(SQL.Conn, Common.Config_DataBase, PortNo) = True Then
                        For ix As Integer = 0 To SETS_List.Count - 1
                            ' Each set name is matched to CONFIG_NO values through FILTERNAME
                            ' items; one name can yield several numbers, and all of them are
                            ' collected.
                            SQL.Cmd.CommandText = "SELECT CONFIG_NO FROM CONFIG WHERE ITEM = 'FILTERNAME' AND VALUECHAR = '" & SETS_List(ix).Replace("'", "''") & "'"
                            SQL.Rdr = SQL.Cmd.ExecuteReader
                            Do While SQL.Rdr.Read
                                SETNO_List.Add(SQL.Rdr(0))
                            Loop
                            SQL.Rdr.Close()
                        Next

                        For ix As Integer = 0 To SETNO_List.Count - 1
                            ' Only configurations without a PACK_PHARMACIST item get one, so
                            ' running this again adds nothing twice.
                            SQL.Cmd.CommandText = "SELECT COUNT(*) FROM CONFIG WHERE ITEM = 'PACK_PHARMACIST' AND CONFIG_NO = " & SETNO_List(ix).ToString
                            If CInt(SQL.Cmd.ExecuteScalar) = 0 Then
                                FILTER_List.Add(SETNO_List(ix))
                            End If
                        Next

                        For ix As Integer = 0 To FILTER_List.Count - 1
                            SQL.Cmd.CommandText = "INSERT INTO CONFIG (CONFIG_NO, ITEM, VALUECHAR, VALUEINT, KEEP) VALUES (" & FILTER_List(ix).ToString.Replace("'", "''")
                            SQL.Cmd.CommandText &= ",'PACK_PHARMACIST','True',0,'N')"
                            SQL.Cmd.ExecuteNonQuery()
                        Next
                        SQL.Conn.Close()
                    End If
                End If
                SQL.Dispose()
            End If
        End If

    End Function

    ''' <summary>
    ''' Fills an empty SIGS table from the SIG_SQL.TXT file, one SQL statement per line, inside one
    ''' transaction. It returns False only when reading or executing fails, and True when there is
    ''' nothing to do. A table count that can't be read gives -1, which skips the import.
    ''' </summary>
    Public Function Create_SIGS_In_Config(Optional PortNo As Integer = -1) As Boolean
        If PortNo = -1 Then
            PortNo = UAC_Port
        End If
        Dim SQL As New SQL_Connectors(1)
        Dim cnt As Integer = 0
        Create_SIGS_In_Config = True
        If Common.OpenConnection_Port(SQL.Conn, Common.Config_DataBase, PortNo) = True Then
            SQL.Cmd.CommandText = " SELECT COUNT(*) FROM SIGS"
            Try
                cnt = SQL.Cmd.ExecuteScalar
            Catch ex As Exception
                cnt = -1
            End Try
            If cnt = 0 Then
                Dim SR As StreamReader = Nothing
                Try
                    If My.Computer.FileSystem.FileExists(DataDir & "\SIG_SQL.TXT") Then
                        SR = New StreamReader(DataDir & "\SIG_SQL.TXT")
                        SQL.Trx = SQL.Conn.BeginTransaction
                        SQL.Cmd.Transaction = SQL.Trx
                        Do While Not SR.EndOfStream
                            SQL.Cmd.CommandText = SR.ReadLine
                            ' Each line must be one complete statement, because lines are executed
                            ' one by one and never joined.
                            SQL.Cmd.ExecuteNonQuery()
                        Loop

                        SQL.Trx.Commit()
                        SR.Close()
                        SR.Dispose()
                        Try
                            ' The file is removed only after a successful commit. On failure it
                            ' stays so a later call can retry, and a failed delete is ignored.
                            My.Computer.FileSystem.DeleteFile(DataDir & "\SIG_SQL.TXT")
                        Catch ex As Exception
                        End Try
                    End If
                Catch ex As Exception
                    If SR IsNot Nothing Then SR.Close()
                    ' Trx is still Nothing if opening the file failed before BeginTransaction,
                    ' hence the check before rolling back.
                    If SQL.Trx IsNot Nothing Then SQL.Trx.Rollback()
                    Create_SIGS_In_Config = False
                End Try
            End If
            SQL.Conn.Close()
        End If
        SQL.Dispose()
    End Function

    ''' <summary>
    ''' Adds sig conversion rows from SIG_CONVERT.TXT while the table holds fewer than 2100 rows.
    ''' Lines are "sig|intake|form" or "sig|intake", and each sig is normalized through
    ''' Cmn_NonSQL.Cleanup_SIG before it is compared and stored. Errors in the file step are
    ''' swallowed, and every path that returns gives True.
    ''' </summary>
    Public Function Create_SIGS_Convert(Optional PortNo As Integer = -1) As Boolean
        If PortNo = -1 Then
            PortNo = UAC_Port
        End If
        Dim SQL As New SQL_Connectors(1)
        Dim cnt As Integer = 0
        Dim Module_Sig_Convert_Data() As String

        Create_SIGS_Convert = True
        If Common.OpenConnection_Port(SQL.Conn, Common.Stats_DataBase, PortNo) = True Then
            SQL.Cmd.CommandText = "SELECT COUNT(*) FROM SIG_CONVERT"
            cnt = SQL.Cmd.ExecuteScalar
            SQL.Conn.Close()
        End If
        Dim Sql_List As New List(Of String)
        ' If the count query couldn't open the database, cnt stays 0 and the import is still
        ' attempted.
        If cnt < 2100 AndAlso My.Computer.FileSystem.FileExists(DataDir & "\SIG_CONVERT.TXT") Then
            Dim SR As StreamReader = Nothing
            Try

                SR = New StreamReader(DataDir & "\SIG_CONVERT.TXT")
                If Common.OpenConnection_Port(SQL.Conn, Common.Stats_DataBase, PortNo) = True Then
                    Do While Not SR.EndOfStream
                        Module_Sig_Convert_Data = Split(SR.ReadLine, "|")
                        ' Lines with a single field are skipped. Lines with four or more fields
                        ' are handled like two-field lines, with an empty drug form.
                        If Module_Sig_Convert_Data.Length >= 2 Then
                            SQL.Cmd.CommandText = "SELECT COUNT(*) FROM SIG_CONVERT WHERE SIG = '" & Cmn_NonSQL.Cleanup_SIG(Module_Sig_Convert_Data(0)).Replace("'", "''") & "'"
                            ' The duplicate check compares against the database before any insert
                            ' runs, so two lines with the same cleaned sig both pass and are both
                            ' queued.
                            cnt = SQL.Cmd.ExecuteScalar
                            If cnt = 0 Then
                                If Module_Sig_Convert_Data.Length = 3 Then
                                    Sql_List.Add("INSERT INTO SIG_CONVERT (SIG, INTAKE_CODE, DRUG_FORM ) VALUES ('" & Cmn_NonSQL.Cleanup_SIG(Module_Sig_Convert_Data(0)).Replace("'", "''") & "','" & Module_Sig_Convert_Data(1).Replace("'", "''") & "','" & Module_Sig_Convert_Data(2).Replace("'", "''") & "')")
                                Else
                                    Sql_List.Add("INSERT INTO SIG_CONVERT (SIG, INTAKE_CODE, DRUG_FORM ) VALUES ('" & Cmn_NonSQL.Cleanup_SIG(Module_Sig_Convert_Data(0)).Replace("'", "''") & "','" & Module_Sig_Convert_Data(1).Replace("'", "''") & "','')")
                                End If
                            End If
                        End If
                    Loop
                    SR.Close()
                    SR.Dispose()
                    If Sql_List.Count > 0 Then
                        ' Inserts are queued until the file is read completely and then run in one
                        ' transaction. A failed row is skipped and the rest still commit. The file
                        ' is not deleted, so the existence check is what stops repeats on later
                        ' calls.
                        SQL.Trx = SQL.Conn.BeginTransaction
                        SQL.Cmd.Transaction = SQL.Trx
                        For ix As Integer = 0 To Sql_List.Count - 1

                            SQL.Cmd.CommandText = Sql_List(ix)
                            Try
                                SQL.Cmd.ExecuteNonQuery()
                            Catch ex As Exception
                            End Try
                        Next
                        SQL.Trx.Commit()
                    End If
                    SQL.Conn.Close()
                End If
            Catch ex As Exception
            End Try
            If SR IsNot Nothing Then SR.Close()
        End If
        SQL.Dispose()
    End Function

    ''' <summary>
    ''' Rewrites prescriber IDs and names on medications and patients to match
    ''' Config.Common.Prescribers through Cmn_NonSQL.Get_Presc_Data. Medications take the simplified
    ''' name and patients take the full name. A row changes only when a non-blank resolved name
    ''' differs from the stored one.
    ''' </summary>
    Public Sub ReSet_Prescribers(Optional PortNo As Integer = -1)
        If PortNo = -1 Then
            PortNo = UAC_Port
        End If

        Dim SQL As New SQL_Connectors(1)
        Dim Update_List As New List(Of String)
        Dim Prescriber_Data As Non_SQL.Prescriber_Info_Struc
        Dim Updated_Prescriber_name As String = ""


        If Common.OpenConnection_Port(SQL.Conn, Common.Manual_Interface_DataBase, PortNo) = True Then
            Try
                ' Rows with a negative prescriber ID are left out of the lookup.
                SQL.Cmd.CommandText = " SELECT PILL_NO, IDNO, PRESC_ID, PRESCRIBER FROM MEDS WHERE PRESC_ID >= 0"
                SQL.Rdr = SQL.Cmd.ExecuteReader
                Do While SQL.Rdr.Read()
                    Prescriber_Data = Cmn_NonSQL.Get_Presc_Data(SQL.Rdr(2), SQL.Rdr(3).ToString, Config.Common.Prescribers, 0)

                    If Prescriber_Data.Prescriber_Simplified_Name5.Trim.Length > 0 Then
                        Updated_Prescriber_name = Prescriber_Data.Prescriber_Simplified_Name5
                        If Updated_Prescriber_name <> SQL.Rdr(3) Then
                            ' Updates are only queued while the reader is open, because the
                            ' connection is busy until the reader closes; each medication row is
                            ' identified by IDNO plus PILL_NO.
                            Update_List.Add("UPDATE MEDS SET PRESC_ID = " & Prescriber_Data.Presc_ID.ToString & ", PRESCRIBER ='" & Updated_Prescriber_name.Replace("'", "''") & "' WHERE IDNO =" & SQL.Rdr(1).ToString & " AND PILL_NO = " & SQL.Rdr(0).ToString)
                        End If
                    End If
                Loop
                SQL.Rdr.Close()
            Catch ex As Exception
            End Try
            Try
                SQL.Cmd.CommandText = " SELECT IDNO, PATIENT_DR_ID, PATIENT_DOCTOR FROM PATIENT WHERE PATIENT_DR_ID >= 0"
                SQL.Rdr = SQL.Cmd.ExecuteReader
                Do While SQL.Rdr.Read()
                    Prescriber_Data = Cmn_NonSQL.Get_Presc_Data(SQL.Rdr(1), SQL.Rdr(2).ToString, Config.Common.Prescribers, 0)

                    If Prescriber_Data.Prescriber_FullName.Trim.Length > 0 Then
                        Updated_Prescriber_name = Prescriber_Data.Prescriber_FullName
                        If Updated_Prescriber_name <> SQL.Rdr(2) Then
                            Update_List.Add("UPDATE PATIENT SET PATIENT_DR_ID = " & Prescriber_Data.Presc_ID.ToString & ", PATIENT_DOCTOR ='" & Updated_Prescriber_name.Replace("'", "''") & "' WHERE IDNO =" & SQL.Rdr(0).ToString)
                        End If
                    End If
                Loop
                SQL.Rdr.Close()
            Catch ex As Exception
            End Try
            ' Every queued update runs in one transaction; a failed statement is skipped and the
            ' remaining ones still commit.
            If Update_List.Count > 0 Then
                SQL.Trx = SQL.Conn.BeginTransaction
                SQL.Cmd.Transaction = SQL.Trx
                For ix As Integer = 0 To Update_List.Count - 1
                    SQL.Cmd.CommandText = Update_List(ix)
                    Try
                        SQL.Cmd.ExecuteNonQuery()
                    Catch ex As Exception
                    End Try
                Next
                SQL.Trx.Commit()
            End If
            SQL.Conn.Close()
        End If
        SQL.Dispose()
    End Sub

    ''' <summary>
    ''' Switches the special process from STD to SEP for every medication whose intake time starts
    ''' with PRN. Rows already set to another process are untouched, so repeated calls are harmless.
    ''' </summary>
    Public Sub Set_PRN_Other_To_NoPrint(Optional PortNo As Integer = -1)
        If PortNo = -1 Then
            PortNo = UAC_Port
        End If
        Dim SQL As New SQL_Connectors(1)
        If Common.OpenConnection_Port(SQL.Conn, Common.Manual_Interface_DataBase, PortNo) = True Then
            SQL.Cmd.CommandText = "UPDATE MEDS SET SPC_PROCESS = 'SEP' WHERE SPC_PROCESS = 'STD' AND INTAKE_TIME LIKE 'PRN%'"
            Try
                SQL.Cmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            SQL.Conn.Close()
        End If
        SQL.Dispose()
    End Sub


    ''' <summary>
    ''' Raised by Common when a date-reformat pass starts on a table and field: it resets the bar to
    ''' 0 and shows which table and field are being processed.
    ''' </summary>
    Public Sub Reformat_Date_Count_Change(ByVal Total_Recs As Long, ByVal table As String, ByVal Field As String) Handles Common.Reformat_Date_Count
        Form1.ProgressBar1.Visible = True
        Form1.ProgressBar1.Value = 0
        Form1.Reformat_Label.Text = "Table : " & table & ", Field : " & Field
        Form1.Reformat_Label.Visible = True
    End Sub

    Public Sub Reformat_Progress_Change(ByVal iNewProgress As Long) Handles Common.Reformat_Progress_Changed
        ' Both the bar and the label are hidden only on exactly 100, so a pass that stops before
        ' reporting 100 leaves them on screen.
        Form1.ProgressBar1.Value = iNewProgress
        Common.DoEvents()
        If iNewProgress = 100 Then
            Form1.ProgressBar1.Visible = False
            Form1.Reformat_Label.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Makes sure DataDir\Temp exists, then copies the data folder's top-level files into a "Backup
    ''' &lt;old version&gt;" folder when the stored version is older than the running one. It
    ''' returns True when no upgrade is detected, and False when a folder can't be created or any
    ''' copy fails.
    ''' </summary>
    Public Function Do_Take_Backup_Copy() As Boolean
        Dim icnt As Integer = 0
        Dim SubDirName As String
        ' The file list is taken once, before any folder is created; subfolders and their contents
        ' are never included.
        Dim FileList = My.Computer.FileSystem.GetFiles(DataDir, FileIO.SearchOption.SearchTopLevelOnly, "*.*")
        Dim fi As IO.FileInfo

        Form1.ProgressBar1.Visible = True
        Form1.ProgressBar1.Value = 0

        SubDirName = DataDir & "\Temp"
        If Not My.Computer.FileSystem.DirectoryExists(SubDirName) Then
            Try
                My.Computer.FileSystem.CreateDirectory(SubDirName)
            Catch ex As Exception
                Return False
            End Try
        End If

        Dim Old_Vers As Version = Nothing
        If Config.Common.Version <> "" AndAlso Version.TryParse(Config.Common.Version, Old_Vers) AndAlso Old_Vers < My.Application.Info.Version Then
            SubDirName = DataDir & "\Backup " & Config.Common.Version
            If Not My.Computer.FileSystem.DirectoryExists(SubDirName) Then
                Try
                    My.Computer.FileSystem.CreateDirectory(SubDirName)
                Catch ex As Exception
                    Return False
                End Try
            End If

            For ix As Integer = 0 To FileList.Count - 1
                ' The bar only moves forward: with 200 files, index 50 shows 25. An empty folder
                ' never enters the loop.
                If ix / FileList.Count * 100 > Form1.ProgressBar1.Value Then
                    Form1.ProgressBar1.Value = ix / FileList.Count * 100
                    Common.DoEvents()
                End If
                fi = My.Computer.FileSystem.GetFileInfo(FileList(ix))
                ' Files whose names start with "PRT.", in any letter case, are not backed up.
                If Not fi.Name.ToUpper.StartsWith("PRT.") Then
                    If My.Computer.FileSystem.FileExists(SubDirName & "\" & fi.Name) Then
                        Try
                            My.Computer.FileSystem.DeleteFile(SubDirName & "\" & fi.Name)
                        Catch ex As Exception
                            ' A stale copy that can't be deleted is skipped without counting as a
                            ' failure, so the old backup copy stays and the result can still be
                            ' True.
                            Continue For
                        End Try
                    End If
                    Try
                        My.Computer.FileSystem.CopyFile(FileList(ix).ToString, SubDirName & "\" & fi.Name)
                    Catch ex As Exception
                        ' Each failed copy is counted, and any count above zero makes the whole
                        ' backup report False.
                        icnt += 1
                    End Try
                End If
            Next
            Form1.ProgressBar1.Visible = False
        Else
            Form1.ProgressBar1.Visible = False
            Return True
        End If
        Form1.ProgressBar1.Visible = False
        If icnt = 0 Then
            Do_Take_Backup_Copy = True
        Else
            Do_Take_Backup_Copy = False
        End If

    End Function

    ''' <summary>
    ''' Returns True when any check finds a character set or collation outside UTF8: the server
    ''' variables, then the disp% schemas, tables and columns. It connects without a database name
    ''' so it can read server-wide settings and INFORMATION_SCHEMA.
    ''' </summary>
    Public Function Check_For_UTF8(Optional PortNo As Integer = -1) As Boolean
        If PortNo = -1 Then
            PortNo = UAC_Port
        End If
        Dim SQL As New SQL_Connectors(1)

        Check_For_UTF8 = False

        If Common.OpenConnection_Port(SQL.Conn, "", PortNo) = True Then
            SQL.Cmd.CommandText = "SHOW VARIABLES LIKE 'char%server%'"
            SQL.Rdr = SQL.Cmd.ExecuteReader
            Do While SQL.Rdr.Read
                ' The second column of SHOW VARIABLES holds the value; any matching server
                ' variable whose value doesn't start with utf8 sets the flag.
                If Not SQL.Rdr(1).ToString.ToUpper.StartsWith("UTF8") Then
                    Check_For_UTF8 = True
                End If
            Loop
            SQL.Rdr.Close()

            SQL.Cmd.CommandText = "SELECT COUNT(*) FROM INFORMATION_SCHEMA.schemata where schema_name like 'disp%' and (DEFAULT_CHARACTER_SET_NAME not like 'utf8%' or DEFAULT_CHARACTER_SET_NAME is NULL)"
            If CInt(SQL.Cmd.ExecuteScalar) > 0 Then
                Check_For_UTF8 = True
            End If
            ' Tables must have a collation matching utf8%general%, so a table using
            ' utf8mb4_unicode_ci also counts as a mismatch.
            SQL.Cmd.CommandText = "SELECT COUNT(*) FROM INFORMATION_SCHEMA.TABLES where TABLE_schema like 'disp%' and (TABLE_COLLATION not like 'utf8%general%' or TABLE_COLLATION is NULL)"
            If CInt(SQL.Cmd.ExecuteScalar) > 0 Then
                Check_For_UTF8 = True
            End If

            ' Columns without a character set, such as numeric ones, make both conditions NULL and
            ' are not counted. Each table with a mismatched text column counts once.
            SQL.Cmd.CommandText = "SELECT COUNT(DISTINCT CONCAT(TABLE_SCHEMA, TABLE_NAME)) FROM INFORMATION_SCHEMA.COLUMNS where TABLE_schema like 'disp%'  and (CHARACTER_SET_NAME not like 'utf8%' or COLLATION_NAME not like 'utf8%')"
            If CInt(SQL.Cmd.ExecuteScalar) > 0 Then
                Check_For_UTF8 = True
            End If

            SQL.Conn.Close()

        End If
        SQL.Dispose()
    End Function

    ''' <summary>
    ''' Returns True when any disp% table disagrees with the expected state. With
    ''' Encryption_Enabled, any table with empty CREATE_OPTIONS counts; otherwise any table with
    ''' non-empty CREATE_OPTIONS counts, whatever option it holds.
    ''' </summary>
    Public Function Check_for_Encryption(Encryption_Enabled As Boolean, Optional PortNo As Integer = -1) As Boolean
        If PortNo = -1 Then
            PortNo = UAC_Port
        End If
        Dim SQL As New SQL_Connectors(1)
        Check_for_Encryption = False
        If Common.OpenConnection_Port(SQL.Conn, "", PortNo) = True Then
            If Encryption_Enabled = True Then
                SQL.Cmd.CommandText = "SELECT COUNT(*) FROM INFORMATION_SCHEMA.TABLES where TABLE_schema like 'disp%' and CREATE_OPTIONS = ''"
            Else
                SQL.Cmd.CommandText = "SELECT COUNT(*) FROM INFORMATION_SCHEMA.TABLES where TABLE_schema like 'disp%' and CREATE_OPTIONS <> ''"
            End If
            Check_for_Encryption = SQL.Cmd.ExecuteScalar > 0
            SQL.Conn.Close()
        End If
        SQL.Dispose()
    End Function


End Module
