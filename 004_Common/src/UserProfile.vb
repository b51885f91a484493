' Checks user logons and function permissions against a SQLite security database, enforces
' password rules, maintains passwords and failed-attempt counters, and records security events in
' a LOGS table. A caller starts from Init_User_Profile, and Load_User_Profile fills that profile
' from USERS and the role and function tables. Authenticate_User combines the password comparison,
' failed-attempt counting through Set_Failed_Attempts, the rule check in Conforms_To_Rules and the
' function-name matching, and logs each outcome through Log_Security_Event.
' Validate_Authentification repeats the same function matching for the user that User_Logged_On
' finds on a workstation. Every database method opens its own SQL_Connectors through the shared
' Common object and disposes it before returning.
Imports System.Data.SQLite
Imports System.Security.Cryptography
Imports System.Text

Public Class UserProfile
    ''' <summary>
    ''' The single SQL_Cls instance is shared by every database method below, which use it only to
    ''' open connections to SECURITY_DB.
    ''' </summary>
    Private Common As New SQL_Cls(Nothing)
    Dim Cmn_NonsqL As New Non_SQL
    ''' <summary>
    ''' Event codes written to LOGS.LOG_EVENT by Log_Security_Event. They are Public fields, not
    ''' constants, so any holder of the instance can change them.
    ''' </summary>
    Public Log_Authorized As Integer = 0
    Public Log_InValid_Logon As Integer = 1
    Public Log_Unauthorized As Integer = 2
    Public Log_Blocked_User As Integer = 3
    Public Log_Password_Change As Integer = 4
    Public Log_New_User As Integer = 5
    Public Log_Auto_Logoff As Integer = 6
    Public Log_Manual_Logoff As Integer = 7
    Public Log_New_Role As Integer = 8
    Public Log_Delete_User As Integer = 9
    Public Log_Delete_Role As Integer = 10
    Public Log_Security_Change As Integer = 11
    Public Log_Password_Reset As Integer = 12
    Public Log_User_Roles As Integer = 13
    Public Log_Function_Role_Change As Integer = 14

    ''' <summary>
    ''' One user's stored profile plus the result flags of a check. As a value type it is passed
    ''' ByRef or returned and reassigned. Function_List must be a live list before Load_User_Profile
    ''' runs, because rows are appended to it.
    ''' </summary>
    Public Structure Users_Profile_Struc
        Dim Function_Authorized As Boolean
        Dim Function_View_Only As Boolean
        Dim Authenticated As Boolean
        Dim Error_Message As String
        Dim User_Id As Integer
        Dim Logon_User_Id As String
        Dim User_Name As String
        Dim Password As String
        Dim Old_Password1 As String
        Dim Old_Password2 As String
        Dim Old_Password3 As String
        Dim Old_Password4 As String
        Dim Old_Password5 As String
        Dim Old_Password6 As String
        Dim Old_Password7 As String
        Dim Old_Password8 As String
        Dim Old_Password9 As String
        Dim Old_Password10 As String
        Dim New_Flg As String
        Dim Keep_Flg As String
        Dim Email_addr As String
        Dim Last_Change As Date
        Dim Failed_Attempts As Integer
        Dim Function_List As List(Of String)
    End Structure

    ''' <summary>
    ''' Fills the profile for the logon id it already holds, matched case-insensitively because both
    ''' sides are upper-cased. The joins return one row per function reachable through the user's
    ''' roles. Every row rewrites the same user columns and adds one function name. If no row
    ''' matches, the profile is left unchanged, so User_Id keeps the 0 set by Init_User_Profile.
    ''' </summary>
    Public Sub Load_User_Profile(ByRef pUserProfile As Users_Profile_Struc)
        Dim F As New SQL_Cls.SQL_Connectors(1)

        If Common.OpenConnection2(F.Conn, SQL_Cls.SECURITY_DB, True, True) Then
            F.Cmd.CommandText = "SELECT DISTINCT A.USER_ID, A.LOGON_USER_ID, A.USER_NAME, A.PASSWORD, "
            F.Cmd.CommandText += "A.NEW_FLG, A.KEEP_FLG, A.EMAIL_ADDR, A.LAST_TMST, D.FUNC_NAME, "
            F.Cmd.CommandText += "A.LAST_PASSWORD1, A.LAST_PASSWORD2, A.LAST_PASSWORD3, A.LAST_PASSWORD4, "
            F.Cmd.CommandText += "A.LAST_PASSWORD5, A.LAST_PASSWORD6, A.LAST_PASSWORD7, A.LAST_PASSWORD8, "
            F.Cmd.CommandText += "A.LAST_PASSWORD9, A.LAST_PASSWORD10, A.FAILED_ATTEMPTS "
            F.Cmd.CommandText += "FROM USERS A LEFT JOIN USER_BY_ROLES B ON A.USER_ID = B.USER_ID "
            F.Cmd.CommandText += "LEFT JOIN FUNCTION_BY_ROLES C ON B.ROLE_ID = C.ROLE_ID "
            F.Cmd.CommandText += "LEFT JOIN FUNCTIONS D ON C.FUNC_ID = D.FUNC_ID "
            F.Cmd.CommandText += "WHERE UPPER(A.LOGON_USER_ID) = @LOGON_USER_ID "
            ' Logon_User_Id must not be Nothing here, or ToString throws before the query runs.
            F.Cmd.Parameters.AddWithValue("@LOGON_USER_ID", pUserProfile.Logon_User_Id.ToString.ToUpper)

            Try
                F.Rdr = F.Cmd.ExecuteReader()

                Do While F.Rdr.Read()
                    pUserProfile.User_Id = CType(F.Rdr(0), Integer)
                    pUserProfile.Logon_User_Id = F.Rdr(1).ToString
                    pUserProfile.User_Name = F.Rdr(2).ToString
                    pUserProfile.Password = F.Rdr(3).ToString
                    pUserProfile.New_Flg = F.Rdr(4).ToString
                    pUserProfile.Keep_Flg = F.Rdr(5).ToString
                    pUserProfile.Email_addr = F.Rdr(6).ToString
                    pUserProfile.Last_Change = Cmn_NonsqL.Return_Date(F.Rdr(7).ToString, #12/31/2099#)
                    ' Column 8 is FUNC_NAME, so the old passwords start at index 9 and the
                    ' function name is read last.
                    pUserProfile.Old_Password1 = F.Rdr(9).ToString
                    pUserProfile.Old_Password2 = F.Rdr(10).ToString
                    pUserProfile.Old_Password3 = F.Rdr(11).ToString
                    pUserProfile.Old_Password4 = F.Rdr(12).ToString
                    pUserProfile.Old_Password5 = F.Rdr(13).ToString
                    pUserProfile.Old_Password6 = F.Rdr(14).ToString
                    pUserProfile.Old_Password7 = F.Rdr(15).ToString
                    pUserProfile.Old_Password8 = F.Rdr(16).ToString
                    pUserProfile.Old_Password9 = F.Rdr(17).ToString
                    pUserProfile.Old_Password10 = F.Rdr(18).ToString
                    pUserProfile.Failed_Attempts = CType(F.Rdr(19), Integer)
                    ' Because of the LEFT JOINs, a user with no role still returns one row with a
                    ' null FUNC_NAME, and ToString turns that null into an empty entry. The list
                    ' is appended to and never cleared here, so callers that reload first call
                    ' Clear, as Set_PW and Set_Failed_Attempts do.
                    pUserProfile.Function_List.Add(F.Rdr(8).ToString)
                Loop

                If F.Rdr IsNot Nothing Then
                    F.Rdr.Close()
                End If
            Catch ex As Exception
                ' Any read or cast error is shown in a message box and swallowed. The profile
                ' keeps whatever fields were set before the failure.
                MsgBox("Database Error : " & ex.Message)
            End Try
            F.Conn.Close()
        End If
        F.Dispose()
    End Sub

    ''' <summary>
    ''' Builds a blank profile: empty strings, zero ids and counters, Last_Change set to today, and
    ''' no flags set.
    ''' </summary>
    Public Function Init_User_Profile() As Users_Profile_Struc
        Init_User_Profile.Authenticated = False
        Init_User_Profile.Function_Authorized = False
        Init_User_Profile.Function_View_Only = False
        Init_User_Profile.Error_Message = ""
        Init_User_Profile.User_Id = 0
        Init_User_Profile.Logon_User_Id = ""
        Init_User_Profile.User_Name = ""
        Init_User_Profile.Password = ""
        Init_User_Profile.New_Flg = ""
        Init_User_Profile.Keep_Flg = ""
        Init_User_Profile.Email_addr = ""
        Init_User_Profile.Last_Change = Today
        Init_User_Profile.Old_Password1 = ""
        Init_User_Profile.Old_Password2 = ""
        Init_User_Profile.Old_Password3 = ""
        Init_User_Profile.Old_Password4 = ""
        Init_User_Profile.Old_Password5 = ""
        Init_User_Profile.Old_Password6 = ""
        Init_User_Profile.Old_Password7 = ""
        Init_User_Profile.Old_Password8 = ""
        Init_User_Profile.Old_Password9 = ""
        Init_User_Profile.Old_Password10 = ""
        Init_User_Profile.Failed_Attempts = 0
        Init_User_Profile.Function_List = Nothing
        ' Function_List was set to Nothing just above, so this branch is always taken and every
        ' call returns a fresh empty list.
        If Init_User_Profile.Function_List Is Nothing Then
            Init_User_Profile.Function_List = New List(Of String)
        Else
            Init_User_Profile.Function_List.Clear()
        End If
    End Function

    ''' <summary>
    ''' Steps run in a fixed order: load the profile, reject a blocked user, check the user id,
    ''' check the password and count failures, check the password rules, then check the function.
    ''' For example, with Security_Revoke_Tries = 3 and Failed_Attempts = 2, a wrong password raises
    ''' the count to 3, blocks the user and logs the event. The next call then stops at the blocked
    ''' check before the password is compared.
    ''' </summary>
    Public Function Authenticate_User(ByVal user As String, ByVal pw As String,
                                      ByVal Function_Name As String,
                                      ByVal PW_Rules As Non_SQL.Common_Config_Struc) As Users_Profile_Struc
        Dim UsrProfile As Users_Profile_Struc = Init_User_Profile()
        UsrProfile.Logon_User_Id = user

        Load_User_Profile(UsrProfile)

        ' A Security_Revoke_Tries of 0 turns blocking off. A blocked user leaves Authenticated
        ' False, and the function checks and logging below are skipped.
        If (PW_Rules.Security_Revoke_Tries > 0) And (UsrProfile.Failed_Attempts >= PW_Rules.Security_Revoke_Tries) Then
            UsrProfile.Error_Message = "Userid BLOCKED.  Please contact your Security Administrator to reset your password"
        Else
            ' A User_Id of 0 means Load_User_Profile found no row.
            If UsrProfile.User_Id = 0 Then
                UsrProfile.Authenticated = False
                UsrProfile.Error_Message = "Invalid Userid"
            ElseIf UsrProfile.Password <> pw Then
                UsrProfile.Authenticated = False
                UsrProfile.Error_Message = "Invalid Password"
                If (PW_Rules.Security_Revoke_Tries > 0) Then
                    If UsrProfile.Failed_Attempts >= PW_Rules.Security_Revoke_Tries - 1 Then
                        ' Set_Failed_Attempts also logs Log_InValid_Logon because the new value is
                        ' above 0, so a blocking attempt writes two events.
                        UsrProfile = Set_Failed_Attempts(UsrProfile, UsrProfile.Failed_Attempts + 1, Function_Name)
                        UsrProfile.Error_Message = "Invalid Password : Maximum number of tries reached" & vbCrLf &
                         "Userid BLOCKED.  Please contact your Security Administrator to reset your password"
                        Log_Security_Event(Log_Blocked_User, UsrProfile.User_Id, Function_Name)
                    Else
                        UsrProfile = Set_Failed_Attempts(UsrProfile, UsrProfile.Failed_Attempts + 1, Function_Name)
                        Load_User_Profile(UsrProfile)
                    End If
                End If
            Else
                ' Authenticated stays True even when Conforms_To_Rules returns a message, such as
                ' an expired password or a new user who must change their password. The message is
                ' left for the caller to act on.
                UsrProfile.Authenticated = True
                UsrProfile.Error_Message = Conforms_To_Rules(pw, UsrProfile, True, PW_Rules)

                ' A successful logon resets the stored counter so that earlier failures do not
                ' count toward a later block.
                If UsrProfile.Failed_Attempts <> 0 Then
                    UsrProfile = Set_Failed_Attempts(UsrProfile, 0, Function_Name)
                    Load_User_Profile(UsrProfile)
                End If
            End If

            If Not UsrProfile.Authenticated Then
                UsrProfile.Function_Authorized = False
                UsrProfile.Function_View_Only = False
            ElseIf (Function_Name = "LOGON") And (UsrProfile.Function_List.Count > 0) Then
                UsrProfile.Function_Authorized = True
                UsrProfile.Function_View_Only = False
                Call Log_Security_Event(Log_Authorized, UsrProfile.User_Id, Function_Name)
            Else
                UsrProfile.Function_Authorized = False
                UsrProfile.Function_View_Only = False
                ' An exact name match sets Function_Authorized and ends the loop. Otherwise the
                ' Select grants a function through its listed alias entries. Function_View_Only is
                ' never cleared once set: the entries MED_INFO VIEW then MED_INFO give authorized
                ' and view-only, while in the reverse order the exact match exits first and
                ' view-only stays False.
                For x As Integer = 0 To UsrProfile.Function_List.Count - 1
                    If UsrProfile.Function_List(x) = Function_Name Then
                        UsrProfile.Function_Authorized = True
                        Exit For
                    End If
                    Select Case Function_Name
                        Case "MANUAL_INTERFACE"
                            ' MANUAL_INTERFACE is granted by any of these entries, and only
                            ' PATIENT PROFILE VIEW makes it view-only.
                            If UsrProfile.Function_List(x) = "MANUAL_INTERFACE" Then UsrProfile.Function_Authorized = True
                            If UsrProfile.Function_List(x) = "PATIENT PROFILE EXPORT" Then UsrProfile.Function_Authorized = True
                            If UsrProfile.Function_List(x) = "PATIENT PROFILE IMPORT" Then UsrProfile.Function_Authorized = True
                            If UsrProfile.Function_List(x) = "PATIENT PROFILE LIMITED" Then UsrProfile.Function_Authorized = True
                            If UsrProfile.Function_List(x) = "PATIENT PROFILE PRINT" Then UsrProfile.Function_Authorized = True
                            If UsrProfile.Function_List(x) = "PATIENT PROFILE VIEW" Then
                                UsrProfile.Function_Authorized = True
                                UsrProfile.Function_View_Only = True
                            End If
                        Case "MED_INFO"
                            If UsrProfile.Function_List(x) = "MED_INFO VIEW" Then
                                UsrProfile.Function_Authorized = True
                                UsrProfile.Function_View_Only = True
                            End If
                        Case "CONFIGURATION"
                            If UsrProfile.Function_List(x) = "CONFIGURATION VIEW" Then
                                UsrProfile.Function_Authorized = True
                                UsrProfile.Function_View_Only = True
                            End If
                        Case "REPORT SETTINGS"
                            If UsrProfile.Function_List(x) = "REPORT SETTINGS VIEW" Then
                                UsrProfile.Function_Authorized = True
                                UsrProfile.Function_View_Only = True
                            End If
                    End Select
                Next
                ' Every call that reaches function matching logs exactly one Authorized or
                ' Unauthorized event.
                If UsrProfile.Function_Authorized Then
                    Call Log_Security_Event(Log_Authorized, UsrProfile.User_Id, Function_Name)
                Else
                    Call Log_Security_Event(Log_Unauthorized, UsrProfile.User_Id, Function_Name)
                End If
            End If

        End If
        Return UsrProfile
    End Function

    ''' <summary>
    ''' Returns the USER_ID of the last LOGON row for the workstation id, or "" when no row exists
    ''' or the connection does not open. The query itself runs outside any Try, so a query failure
    ''' reaches the caller.
    ''' </summary>
    Public Function User_Logged_On(ByVal WS_ID As String) As String
        Dim FQL As New SQL_Cls.SQL_Connectors(1)
        User_Logged_On = ""
        If Common.OpenConnection2(FQL.Conn, SQL_Cls.SECURITY_DB, True, True) Then
            FQL.Cmd.CommandText = " SELECT TMST, USER_ID FROM LOGON WHERE WS_ID = @WS_ID"
            FQL.Cmd.Parameters.AddWithValue("@WS_ID", WS_ID)
            FQL.Rdr = FQL.Cmd.ExecuteReader()

            Do While FQL.Rdr.Read()
                Try
                    Dim TMST As String = CType(FQL.Rdr(0), String)
                    ' A row whose value fails the cast is skipped silently, and the value from an
                    ' earlier row is kept.
                    User_Logged_On = CType(FQL.Rdr(1), String)
                Catch ex As Exception
                End Try
            Loop
            If FQL.Rdr IsNot Nothing Then FQL.Rdr.Close()
            FQL.Conn.Close()
        End If
        FQL.Dispose()
    End Function

    ''' <summary>
    ''' Authorizes a function for whoever is already logged on at a workstation; no password is
    ''' checked and Authenticated stays False. When WS_ID is empty,
    ''' Cmn_NonsqL.GetVirtualWorkstationId supplies the id. The function matching is the same as in
    ''' Authenticate_User.
    ''' </summary>
    Public Function Validate_Authentification(ByVal Function_Name As String, Optional ByVal WS_ID As String = "") As Users_Profile_Struc
        Dim UsrProfile As Users_Profile_Struc = Init_User_Profile()
        Dim logged_Userid As String = User_Logged_On(If(WS_ID = "", Cmn_NonsqL.GetVirtualWorkstationId, WS_ID))
        ' With nobody logged on, the blank profile is returned unauthorized and no event is
        ' logged.
        If logged_Userid = "" Then
            MsgBox("Please Logon in Zentaza before accessing this function")
            Return UsrProfile
        End If
        ' The USER_ID value read from LOGON becomes the logon id that Load_User_Profile matches
        ' against LOGON_USER_ID.
        UsrProfile.Logon_User_Id = logged_Userid
        Load_User_Profile(UsrProfile)
        For x As Integer = 0 To UsrProfile.Function_List.Count - 1
            If UsrProfile.Function_List(x) = Function_Name Then
                UsrProfile.Function_Authorized = True
                Exit For
            End If
            Select Case Function_Name
                Case "MANUAL_INTERFACE"
                    If UsrProfile.Function_List(x) = "MANUAL_INTERFACE" Then UsrProfile.Function_Authorized = True
                    If UsrProfile.Function_List(x) = "PATIENT PROFILE EXPORT" Then UsrProfile.Function_Authorized = True
                    If UsrProfile.Function_List(x) = "PATIENT PROFILE IMPORT" Then UsrProfile.Function_Authorized = True
                    If UsrProfile.Function_List(x) = "PATIENT PROFILE LIMITED" Then UsrProfile.Function_Authorized = True
                    If UsrProfile.Function_List(x) = "PATIENT PROFILE PRINT" Then UsrProfile.Function_Authorized = True
                    If UsrProfile.Function_List(x) = "PATIENT PROFILE VIEW" Then
                        UsrProfile.Function_Authorized = True
                        UsrProfile.Function_View_Only = True
                    End If
                Case "MED_INFO"
                    If UsrProfile.Function_List(x) = "MED_INFO VIEW" Then
                        UsrProfile.Function_Authorized = True
                        UsrProfile.Function_View_Only = True
                    End If
                Case "CONFIGURATION"
                    If UsrProfile.Function_List(x) = "CONFIGURATION VIEW" Then
                        UsrProfile.Function_Authorized = True
                        UsrProfile.Function_View_Only = True
                    End If
                Case "REPORT SETTINGS"
                    If UsrProfile.Function_List(x) = "REPORT SETTINGS VIEW" Then
                        UsrProfile.Function_Authorized = True
                        UsrProfile.Function_View_Only = True
                    End If
            End Select
        Next
        If UsrProfile.Function_Authorized Then
            Call Log_Security_Event(Log_Authorized, UsrProfile.User_Id, Function_Name)
        Else
            Call Log_Security_Event(Log_Unauthorized, UsrProfile.User_Id, Function_Name)
        End If

        Return UsrProfile
    End Function

    ''' <summary>
    ''' Returns "" when the password is acceptable, or else the message of the first rule it breaks,
    ''' in this order: empty, exempt id, new user, length, character types, repeats, name runs, user
    ''' id, age, reuse. Passing False for Check_New_Userid skips only the new-user rule. UserProfile
    ''' is passed ByRef but is only read.
    ''' </summary>
    Public Function Conforms_To_Rules(ByVal pw As String,
                                      ByRef UserProfile As Users_Profile_Struc,
                                      ByVal Check_New_Userid As Boolean,
                                      ByVal Pw_Rules As Non_SQL.Common_Config_Struc) As String

        ' Guard against null/empty input
        If String.IsNullOrWhiteSpace(pw) Then
            Return "Le mot de passe ne peut pas être vide"
        End If

        Dim trimmedPw As String = pw.Trim()
        ' If() replaces a Nothing id or name with "" so that Trim cannot throw.
        Dim userId As String = If(UserProfile.Logon_User_Id, "").Trim()
        ' Spaces are removed so that a run can span the parts of a name: "Ann Lee" becomes ANNLEE,
        ' giving the runs ANN, NNL, NLE and LEE.
        Dim userName As String = If(UserProfile.User_Name, "").Trim().Replace(" ", "")

        ' Check for special user IDs that bypass password requirements
        Dim autoAcceptedUserIds As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
            "Zentaza", "Public", "ADMIN"
        }
        ' The three listed ids are matched without regard to case and return before every other
        ' rule, including the new-user and age rules.
        If autoAcceptedUserIds.Contains(userId) Then Return ""

        ' Check for forced new password change
        If UserProfile.New_Flg = "Y" AndAlso Check_New_Userid Then
            Return "New User Id must change their password."
        End If

        ' Check minimum length
        If trimmedPw.Length < Pw_Rules.Security_Chars Then
            Return "Passwords must be at least " & Pw_Rules.Security_Chars.ToString & " characters Long"
        End If

        ' Analyze character types (single pass)
        Dim charAnalysis As PasswordCharAnalysis = AnalyzePasswordCharacters(trimmedPw)

        ' Check character type requirements
        Dim charTypeError As String = ValidateCharacterRequirements(charAnalysis, Pw_Rules)
        If Not String.IsNullOrEmpty(charTypeError) Then Return charTypeError

        ' Check consecutive characters
        Dim maxConsecutive As Integer = GetMaxConsecutiveChars(trimmedPw)
        ' With Security_Consecutive = 2, "aAab1!" fails: the comparison ignores case, so aAa is a
        ' run of 3.
        If maxConsecutive > Pw_Rules.Security_Consecutive Then
            Return "Passwords must not contain more than " & Pw_Rules.Security_Consecutive.ToString & " same consecutive characters"
        End If

        ' Check user name sequence
        If ContainsUserNameSequence(trimmedPw, userName) Then
            Return "Passwords must Not exceed any 2 consecutive letters Of the user's full name"
        End If

        ' An empty trimmed user id is contained in every string, so this rule then rejects every
        ' password.
        If trimmedPw.ToUpper.Contains(userId.ToUpper) Then
            Return "Password must not contain user id"
        End If

        ' Check password age
        If Pw_Rules.Security_Force_PW_Change > 0 Then
            ' With Security_Force_PW_Change = 90, a Last_Change 100 days ago is earlier than Now
            ' minus 90 days, so the password is reported as expired. The comparison includes the
            ' time of day.
            If UserProfile.Last_Change < DateTime.Now.AddDays(-Pw_Rules.Security_Force_PW_Change) Then
                Return "Passwords must be changed every " & Pw_Rules.Security_Force_PW_Change.ToString & " days"
            End If
        End If

        ' Check password history reuse
        Dim reuseError As String = CheckPasswordReuse(trimmedPw, UserProfile, Pw_Rules.Security_No_Reuse_Cnt)
        If Not String.IsNullOrEmpty(reuseError) Then Return reuseError

        ' All checks passed
        Return ""
    End Function

    ' Structure to hold character analysis results
    Private Structure PasswordCharAnalysis
        ''' <summary>
        ''' Each flag records whether at least one character of that class appeared.
        ''' </summary>
        Public HasUpper As Boolean
        Public HasLower As Boolean
        Public HasNumber As Boolean
        Public HasSpecial As Boolean
    End Structure

    ' Analyze password characters in a single pass
    Private Function AnalyzePasswordCharacters(ByVal password As String) As PasswordCharAnalysis
        Dim result As New PasswordCharAnalysis()

        For Each c As Char In password
            If Char.IsUpper(c) Then
                result.HasUpper = True
            ElseIf Char.IsLower(c) Then
                result.HasLower = True
            ElseIf Char.IsDigit(c) Then
                result.HasNumber = True
            ElseIf Not Char.IsWhiteSpace(c) Then
                result.HasSpecial = True
            End If

            ' Early exit if all character types are found
            If result.HasUpper AndAlso result.HasLower AndAlso result.HasNumber AndAlso result.HasSpecial Then
                Exit For
            End If
        Next

        Return result
    End Function

    ' Validate character type requirements
    Private Function ValidateCharacterRequirements(ByVal analysis As PasswordCharAnalysis, ByVal rules As Non_SQL.Common_Config_Struc) As String

        ' The single Security_Upper_Lower setting requires both an upper-case and a lower-case
        ' letter. The checks run upper, lower, number, special, and only the first missing class
        ' is reported.
        If rules.Security_Upper_Lower AndAlso Not analysis.HasUpper Then
            Return "Passwords contain at least 1 UpperCase character"
        End If

        If rules.Security_Upper_Lower AndAlso Not analysis.HasLower Then
            Return "Passwords contain at least 1 Lowercase character"
        End If

        If rules.Security_Number AndAlso Not analysis.HasNumber Then
            Return "Passwords must contain at least 1 Number"
        End If

        If rules.Security_Sepcial_Char AndAlso Not analysis.HasSpecial Then
            Return "Passwords must contain at least 1 Special character"
        End If

        Return ""
    End Function

    ' Get maximum consecutive same characters
    Private Function GetMaxConsecutiveChars(ByVal password As String) As Integer
        ' Empty input gives 0 and a single character gives 1.
        If password.Length <= 1 Then Return password.Length

        Dim maxConsecutive As Integer = 1
        Dim currentConsecutive As Integer = 1
        ' Characters are upper-cased before comparing, so "aAab" traces as A, A, A, B: the run
        ' grows to 3 and then resets, and 3 is returned.
        Dim lastChar As Char = Char.ToUpper(password(0))

        For i As Integer = 1 To password.Length - 1
            Dim currentChar As Char = Char.ToUpper(password(i))
            If currentChar = lastChar Then
                currentConsecutive += 1
                maxConsecutive = Math.Max(maxConsecutive, currentConsecutive)
            Else
                currentConsecutive = 1
                lastChar = currentChar
            End If
        Next

        Return maxConsecutive
    End Function

    ' Check if password contains 3-letter sequences from username
    Private Function ContainsUserNameSequence(ByVal password As String, ByVal userName As String) As Boolean
        ' A name shorter than three characters has no run to test and never matches.
        If String.IsNullOrEmpty(userName) OrElse userName.Length < 3 Then Return False

        Dim upperPassword As String = password.ToUpper()
        Dim upperUserName As String = userName.ToUpper()

        ' Check all 3-letter sequences
        For i As Integer = 0 To upperUserName.Length - 3
            Dim sequence As String = upperUserName.Substring(i, 3)
            If upperPassword.Contains(sequence) Then Return True
        Next

        Return False
    End Function

    ' Check password history reuse with optimized string comparison
    Private Function CheckPasswordReuse(ByVal password As String, ByVal userProfile As Users_Profile_Struc, ByVal maxReuseCount As Integer) As String
        ' A count of 0 or less turns history checking off.
        If maxReuseCount <= 0 Then Return ""

        ' Both sides are upper-cased before the Ordinal compare, so reuse is detected regardless
        ' of case. The password arrives already trimmed from Conforms_To_Rules.
        Dim currentPassword As String = password.ToUpper()

        ' Build array of old passwords for efficient checking
        Dim oldPasswords As String() = {
            userProfile.Old_Password1?.Trim(),
            userProfile.Old_Password2?.Trim(),
            userProfile.Old_Password3?.Trim(),
            userProfile.Old_Password4?.Trim(),
            userProfile.Old_Password5?.Trim(),
            userProfile.Old_Password6?.Trim(),
            userProfile.Old_Password7?.Trim(),
            userProfile.Old_Password8?.Trim(),
            userProfile.Old_Password9?.Trim(),
            userProfile.Old_Password10?.Trim()
        }

        ' Check only up to the required number of old passwords
        For i As Integer = 0 To Math.Min(maxReuseCount - 1, oldPasswords.Length - 1)
            ' Only the first min(count, 10) entries are checked: a count of 3 checks Old_Password1
            ' to Old_Password3. Empty history slots are skipped.
            Dim oldPw As String = oldPasswords(i)
            If Not String.IsNullOrEmpty(oldPw) AndAlso
           String.Equals(currentPassword, oldPw.ToUpper(), StringComparison.Ordinal) Then
                Return "Password must be different than the last " & maxReuseCount.ToString & " passwords used"
            End If
        Next

        Return ""
    End Function

    ''' <summary>
    ''' Writes a new password for UsrProfile.User_Id with no rule check of its own. The first UPDATE
    ''' shifts the history down one slot, copying the current PASSWORD into LAST_PASSWORD1 and
    ''' dropping LAST_PASSWORD10. It also stamps LAST_TMST and clears FAILED_ATTEMPTS. The second
    ''' UPDATE stores the new password and clears NEW_FLG.
    ''' </summary>
    Public Function Set_PW(ByVal UsrProfile As Users_Profile_Struc, ByVal pw As String) As Users_Profile_Struc
        Dim FQL As New SQL_Cls.SQL_Connectors(1)

        If Common.OpenConnection2(FQL.Conn, SQL_Cls.SECURITY_DB, True, True) Then
            FQL.Cmd.CommandText = "UPDATE USERS SET "
            ' SQL evaluates every right-hand side in an UPDATE against the row's old values, so
            ' the order of these assignments does not cascade one slot's value into the next.
            FQL.Cmd.CommandText += " LAST_PASSWORD10 = LAST_PASSWORD9, LAST_PASSWORD9 = LAST_PASSWORD8, LAST_PASSWORD8 = LAST_PASSWORD7, LAST_PASSWORD7 = LAST_PASSWORD6, "
            FQL.Cmd.CommandText += " LAST_PASSWORD6 = LAST_PASSWORD5, LAST_PASSWORD5 = LAST_PASSWORD4, "
            FQL.Cmd.CommandText += " LAST_PASSWORD4 = LAST_PASSWORD3, LAST_PASSWORD3 = LAST_PASSWORD2, LAST_PASSWORD2 = LAST_PASSWORD1, LAST_PASSWORD1 = PASSWORD, "
            FQL.Cmd.CommandText += " LAST_TMST = '" & Format(Now, "yyyy-MM-dd HH:mm") & "',"
            FQL.Cmd.CommandText += " FAILED_ATTEMPTS = 0"
            FQL.Cmd.CommandText += " WHERE USER_ID = '" & CStr(UsrProfile.User_Id) & "'"
            Try
                FQL.Cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Database Error :  " & ex.Message)
            End Try

            ' This runs after the history shift, so the password being replaced has already been
            ' copied into LAST_PASSWORD1. It also runs even if the first UPDATE failed.
            FQL.Cmd.CommandText = "UPDATE USERS SET PASSWORD = '" & pw.Replace("'", "''") & "', NEW_FLG = 'N' WHERE USER_ID = '" & CStr(UsrProfile.User_Id) & "'"
            Try
                FQL.Cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Database Error :  " & ex.Message)
            End Try

            ' The event is logged whether or not the updates succeeded.
            Call Log_Security_Event(Log_Password_Change, UsrProfile.User_Id)
            FQL.Conn.Close()
        End If
        FQL.Dispose()
        ' The list is cleared before reloading, because Load_User_Profile appends. This lets the
        ' returned profile reflect the stored row.
        UsrProfile.Function_List.Clear()
        Load_User_Profile(UsrProfile)
        Return UsrProfile
    End Function

    ''' <summary>
    ''' Sets a password with NEW_FLG = 'Y', so a later Authenticate_User gets the new-user message
    ''' from Conforms_To_Rules. It also resets FAILED_ATTEMPTS, which lifts a block. The password
    ''' history is not shifted.
    ''' </summary>
    Public Sub Set_Temporary_PW(ByVal UsrID As String, ByVal pw As String)
        Dim FQL As New SQL_Cls.SQL_Connectors(1)

        If Common.OpenConnection2(FQL.Conn, SQL_Cls.SECURITY_DB, True, True) Then
            FQL.Cmd.CommandText = "UPDATE USERS SET PASSWORD = '" & pw.Replace("'", "''") & "', NEW_FLG = 'Y', "
            FQL.Cmd.CommandText += " LAST_TMST = '" & Format(Now, "yyyy-MM-dd HH:mm") & "',"
            FQL.Cmd.CommandText += " FAILED_ATTEMPTS = 0"
            FQL.Cmd.CommandText += " WHERE USER_ID = @USER_ID"
            FQL.Cmd.Parameters.AddWithValue("@USER_ID", UsrID)
            Try
                FQL.Cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Database Error :  " & ex.Message)
            End Try
            ' CInt runs after the update, so a non-numeric UsrID throws only at this point.
            Call Log_Security_Event(Log_Password_Change, CInt(UsrID))
            FQL.Conn.Close()
        End If
        FQL.Dispose()
    End Sub

    ''' <summary>
    ''' Writes one row to LOGS, stamped to the second. Single quotes in the text fields are doubled
    ''' for the SQL literal. Function_Name and Msg must not be Nothing, because Replace is called on
    ''' them.
    ''' </summary>
    Public Sub Log_Security_Event(ByVal Log_Event As Integer, ByVal Userid As Integer,
                                     Optional ByVal Function_Name As String = "",
                                     Optional ByVal Msg As String = "")
        Dim FQL As New SQL_Cls.SQL_Connectors(1)

        If Common.OpenConnection2(FQL.Conn, SQL_Cls.SECURITY_DB, True, True) Then
            FQL.Cmd.CommandText = "INSERT INTO LOGS ( LOG_EVENT, USERID, FUNCTN, MSG, TSTMP ) VALUES ("
            FQL.Cmd.CommandText += Log_Event.ToString & ","
            FQL.Cmd.CommandText += Userid.ToString & ","
            FQL.Cmd.CommandText += "'" & Function_Name.Replace("'", "''") & "',"
            FQL.Cmd.CommandText += "'" & Msg.Replace("'", "''") & "',"
            FQL.Cmd.CommandText += "'" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "')"
            Try
                FQL.Cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Database Error : " & ex.Message)
            End Try

            FQL.Conn.Close()
        End If
        FQL.Dispose()
    End Sub

    ''' <summary>
    ''' Stores New_Value as the counter and returns the profile reloaded from the database. A
    ''' User_Id of 1 or below skips the update, the log and the reload, and returns the profile
    ''' unchanged.
    ''' </summary>
    Public Function Set_Failed_Attempts(ByVal pUserProfile As Users_Profile_Struc, ByVal New_Value As Integer,
                                      ByVal Function_Name As String) As Users_Profile_Struc

        If pUserProfile.User_Id > 1 Then

            Dim FQL As New SQL_Cls.SQL_Connectors(1)

            If Common.OpenConnection2(FQL.Conn, SQL_Cls.SECURITY_DB, True, True) Then
                FQL.Cmd.CommandText = "UPDATE USERS "
                FQL.Cmd.CommandText += " SET FAILED_ATTEMPTS = " & New_Value.ToString
                FQL.Cmd.CommandText += " WHERE USER_ID = '" & pUserProfile.User_Id.ToString & "'"
                Try
                    FQL.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox("Database Error : " & ex.Message)
                End Try

                ' Only increments are logged as invalid logons, so a reset to 0 leaves no event.
                ' The log is written even if the update failed.
                If New_Value > 0 Then Call Log_Security_Event(Log_InValid_Logon, pUserProfile.User_Id, Function_Name)

                FQL.Conn.Close()
            End If
            FQL.Dispose()
            pUserProfile.Function_List.Clear()
            Load_User_Profile(pUserProfile)
        End If
        Return pUserProfile
    End Function

    ''' <summary>
    ''' Output length for a requested length of 6 or more equals the request; for 2 to 5 it is 6.
    ''' For 8, the four class characters plus i = 4 to 5 give 6 characters, and the two letters
    ''' added around them make 8.
    ''' </summary>
    Public Function GenerateRandomPassword(ByVal length As Integer) As String

        ' Ensure minimum length requirement is satisfied
        If length < 2 Then length = 8

        ' Define character sets for different requirements
        Dim LowercaseChars As String = "abcdefghjkmnpqrstuvwxyz" ' Excludes ambiguous chars i,l,o
        ' Each class string supplies the characters drawn to guarantee that class.
        Dim UppercaseChars As String = "ABCDEFGHJKMNPQRSTUVWXYZ" ' Excludes ambiguous chars I,L,O
        Dim NumberChars As String = "23456789" ' Excludes 0,1 which can be confused with O,I
        Dim SpecialChars As String = "!@#$%&*-|?_=<>"
        ' AllChars feeds the filler characters, and LetterChars feeds the first and last
        ' positions.
        Dim AllChars As String = LowercaseChars & UppercaseChars & NumberChars & SpecialChars
        Dim LetterChars As String = LowercaseChars & UppercaseChars

        ' Create cryptographically secure random number generator
        Dim rng As New RNGCryptoServiceProvider()
        Dim result As New StringBuilder()

        ' Ensure at least one character from each required category
        result.Append(GetRandomChar(LowercaseChars, rng))
        result.Append(GetRandomChar(UppercaseChars, rng))
        result.Append(GetRandomChar(NumberChars, rng))
        result.Append(GetRandomChar(SpecialChars, rng))

        ' Fill the rest with random characters from all available chars
        For i As Integer = result.Length To length - 3
            ' The loop adds length - 6 filler characters when length is 7 or more, and none
            ' otherwise.
            result.Append(GetRandomChar(AllChars, rng))
        Next

        ' Convert to character array and shuffle
        Dim passwordArray As Char() = result.ToString().ToCharArray()
        ' Shuffling moves the four guaranteed characters out of their fixed leading positions.
        ShuffleArray(passwordArray, rng)

        Dim secondPart As New StringBuilder()

        ' Ensure the first character is a letter
        secondPart.Append(GetRandomChar(LetterChars, rng))
        ' The shuffled block is placed between two letters, so digits and special characters only
        ' appear inside the password.
        secondPart.Append(passwordArray)
        ' Make sure we don't end with a special character (avoid last position)
        secondPart.Append(GetRandomChar(LetterChars, rng))
        ' Convert back to string and return

        Return secondPart.ToString()
    End Function

    ' Helper function to get a single random character from the given character set
    Private Function GetRandomChar(ByVal charSet As String, ByVal rng As RNGCryptoServiceProvider) As Char
        Dim randomBytes As Byte() = New Byte(0) {}
        rng.GetBytes(randomBytes)
        ' One random byte from 0 to 255 is reduced modulo the set size. For example, byte 200 over
        ' the 8 digits gives index 0, which is '2'.
        Dim index As Integer = randomBytes(0) Mod charSet.Length
        Return charSet(index)
    End Function

    ' Fisher-Yates shuffle algorithm implementation with cryptographically secure RNG
    Private Sub ShuffleArray(ByVal array As Char(), ByVal rng As RNGCryptoServiceProvider)
        ' Fisher-Yates shuffle: walking down from the end, position i is swapped with a random j
        ' between 0 and i.
        For i As Integer = array.Length - 1 To 1 Step -1
            Dim randomBytes As Byte() = New Byte(0) {}
            rng.GetBytes(randomBytes)
            Dim j As Integer = randomBytes(0) Mod (i + 1)

            ' Swap array[i] and array[j]
            Dim temp As Char = array(i)
            array(i) = array(j)
            array(j) = temp
        Next
    End Sub
End Class
