' Converts loosely formatted date and time strings into Date values, 24-hour "HHmm" clock strings
' or formatted time text, refreshes prescriber display names on medication and patient records,
' and builds two SOAP envelopes whose body is a "##"-delimited, encrypted payload. The date and
' time parsers choose a parse pattern from the string's length, its separator and where that
' separator first appears, and fall back to Date.Parse when the chosen pattern fails.
' Return_Military_Time leans on the HOA_Times argument for named times of day. The two message
' builders share one sequence: fill empty fields with defaults, join the fields, escape angle
' brackets, encrypt, wrap in the envelope, then escape ampersands.
Imports System.Globalization
Imports System.Text.RegularExpressions

Partial Public Class Non_SQL
    Implements IDisposable


    ''' <summary>
    ''' Returns Dflt_Date for Nothing, blank, placeholder or unparseable input, and otherwise parses
    ''' with the first branch whose length and separator tests match. For example "05-03-2024" has
    ''' length 10 and its first "-" at index 2, so it is read as dd-MM-yyyy, giving 5 March 2024.
    ''' </summary>
    Public Function Return_Date(ByVal Dt_Str As String,
                           Optional ByVal Dflt_Date As Date = #1/1/2100#) As Date
        Return_Date = Dflt_Date
        If Dt_Str Is Nothing Then
            Exit Function
        End If
        If Dt_Str.Trim.Length = 0 Then Return Dflt_Date
        ' The test is case-sensitive, so mask text such as "mm/dd/yyyy" gives the default while
        ' upper-case month names can still reach Date.Parse.
        If Dt_Str.Trim.Contains("y") Or Dt_Str.Trim.Contains("m") Or Dt_Str.Trim.Contains("d") Then Return Dflt_Date
        ' A midnight time is dropped so that "05-03-2024 00:00:00" becomes "05-03-2024" and
        ' matches the length-10 date rules. A time with fractional seconds is left whole for the
        ' length-22 rules.
        If Dt_Str.Contains("00:00:00") And Not Dt_Str.Contains("00:00:00.00") Then
            Dt_Str = Dt_Str.Replace("00:00:00", "").Trim
        End If
        Try
            ' Branch order matters because each test only checks length and separator position. A
            ' string that satisfies two tests is always parsed by the earlier one.
            If Dt_Str = "NOT SET" Then
                Return_Date = Dflt_Date
            ElseIf Dt_Str.Contains("-") And
                    Dt_Str.Trim.Length = 10 And
                    Dt_Str.IndexOf("-") >= 3 Then
                ' For dashed dates, a first dash at index 3 or later means the year comes first,
                ' while a dash at index 1 or 2 means the day comes first.
                Return_Date = Date.ParseExact(Dt_Str, Std_Date_Format, culture_FR)
            ElseIf Dt_Str.Contains("-") And
                Dt_Str.Trim.Length = 10 And
                Dt_Str.IndexOf("-") < 3 Then
                Return_Date = Date.ParseExact(Dt_Str, "dd-MM-yyyy", culture_FR)
            ElseIf Dt_Str.Contains("-") And
                    Dt_Str.Trim.Length = 9 And
                    Dt_Str.IndexOf("-") = 1 Then
                Return_Date = Date.ParseExact(Dt_Str, "d-MM-yyyy", culture_FR)
            ElseIf Dt_Str.Contains("-") And
                    Dt_Str.Trim.Length = 9 And
                    Dt_Str.IndexOf("-") = 2 Then
                Return_Date = Date.ParseExact(Dt_Str, "dd-M-yyyy", culture_FR)
            ElseIf Dt_Str.Contains("-") And
                    Dt_Str.Trim.Length = 8 And
                    Dt_Str.IndexOf("-") >= 3 Then
                ' "2024-3-5" has length 8 and its first dash at index 4, so it reads as 5 March
                ' 2024. A length-8 string whose dash is at index 2 matches neither this test nor
                ' the next one.
                Return_Date = Date.ParseExact(Dt_Str, "yyyy-M-d", culture_FR)
            ElseIf Dt_Str.Contains("-") And
                    Dt_Str.Trim.Length = 8 And
                    Dt_Str.IndexOf("-") < 2 Then
                Return_Date = Date.ParseExact(Dt_Str, "d-M-yyyy", culture_FR)
            ElseIf Dt_Str.Contains("AM") Or
                    Dt_Str.Contains("PM") Then
                Return_Date = Date.Parse(Dt_Str)
            ElseIf Dt_Str.Contains("-") And
                    Dt_Str.Trim.Length = 22 And
                    Dt_Str.Contains(".") Then
                Return_Date = Date.ParseExact(Dt_Str, SQL_ms_Tstamp, culture_FR)
            ElseIf Dt_Str.Contains("-") And
                    Dt_Str.Trim.Length = 22 Then
                Return_Date = Date.ParseExact(Dt_Str, "yyyy-MM-dd HH:mm:ss:ff", culture_FR)
            ElseIf Dt_Str.Contains("-") And
                    Dt_Str.Trim.Length = 19 Then
                Return_Date = Date.ParseExact(Dt_Str, SQL_Tstamp, culture_FR)
            ElseIf Dt_Str.Contains("/") And
                Dt_Str.Trim.Length = 8 And
                    Dt_Str.IndexOf("/") >= 3 Then
                Return_Date = Date.ParseExact(Dt_Str, "yyyy/M/d", culture_US)
            ElseIf Dt_Str.Contains("/") And
                Dt_Str.Trim.Length = 10 And
                    Dt_Str.IndexOf("/") >= 3 Then
                Return_Date = Date.ParseExact(Dt_Str, Save_Date_Format, culture_US)
            ElseIf Dt_Str.Contains("/") And
                    Dt_Str.Trim.Length = 8 And
                    Dt_Str.IndexOf("/") < 2 Then
                Return_Date = Date.ParseExact(Dt_Str, "M/d/yyyy", culture_US)
            ElseIf Dt_Str.Contains("/") And
                    Dt_Str.Trim.Length = 9 And
                    Dt_Str.IndexOf("/") = 1 Then
                Return_Date = Date.ParseExact(Dt_Str, "M/dd/yyyy", culture_US)
            ElseIf Dt_Str.Contains("/") And
                    Dt_Str.Trim.Length = 9 And
                    Dt_Str.IndexOf("/") = 2 Then
                Return_Date = Date.ParseExact(Dt_Str, "MM/d/yyyy", culture_US)
            ElseIf Dt_Str.Contains("/") And
                Dt_Str.Trim.Length = 10 And
                    Dt_Str.IndexOf("/") < 3 Then
                Return_Date = Date.ParseExact(Dt_Str, Print_Date_Format, culture_US)
            ElseIf Dt_Str.Contains("/") And
                Dt_Str.Trim.Length = 19 And
                    Dt_Str.IndexOf("/") >= 3 Then
                Return_Date = Date.ParseExact(Dt_Str, "yyyy/MM/dd HH:mm:ss", culture_US)
            ElseIf Dt_Str.Contains("/") And
                    Dt_Str.Trim.Length = 22 And
                    Dt_Str.Contains(".") Then
                Return_Date = Date.ParseExact(Dt_Str, "yyyy/MM/dd HH:mm:ss.ff", culture_US)
            ElseIf Dt_Str.Contains("/") And
                    Dt_Str.Trim.Length = 22 Then
                Return_Date = Date.ParseExact(Dt_Str, "yyyy/MM/dd HH:mm:ss:ff", culture_US)
            ElseIf Dt_Str.Contains("/") And
                    Dt_Str.Trim.Length = 19 And
                    Dt_Str.IndexOf("/") < 3 Then
                Return_Date = Date.ParseExact(Dt_Str, "MM/dd/yyyy HH:mm:ss", culture_US)
            ElseIf Dt_Str.Contains("") And
                    Dt_Str.Trim.Length = 15 Then
                Return_Date = Date.ParseExact(Dt_Str, "yyyyMMdd HHmmss", culture_US)
            ElseIf Dt_Str.Length = 22 And Dt_Str.Contains("-") Then
                Return_Date = Date.ParseExact(Dt_Str, SQL_ms_Tstamp, Nothing)
            ElseIf Dt_Str.Length = 22 And Dt_Str.Contains("/") Then
                Return_Date = Date.ParseExact(Dt_Str, "yyyy/MM/dd HH:mm:ss.ff", Nothing)
            ElseIf Dt_Str.Length = 19 And Dt_Str.Contains(":") And
                    Dt_Str.IndexOf(":") = 4 Then
                Return_Date = Date.ParseExact(Dt_Str, "yyyy:MM:dd:HH:mm:ss", Nothing)
            ElseIf Dt_Str.Trim.Length = 0 Then
                Return_Date = Dflt_Date
            ElseIf Dt_Str.Trim.Length = 6 And
                    Not Dt_Str.Contains(" ") Then
                Return_Date = Date.ParseExact(Now.Date.Year.ToString.Substring(0, 2) + Dt_Str, "yyyyMMdd", Nothing)
            ElseIf Dt_Str.Trim.Length = 17 And
                        Not Dt_Str.Contains("/") And Not Dt_Str.Contains("-") Then
                Return_Date = Date.ParseExact(Dt_Str, "yyyyMMddHHmmssfff", Nothing)
            ElseIf Dt_Str.Trim.Length = 14 And
                        Not Dt_Str.Contains("/") And Not Dt_Str.Contains("-") Then
                Return_Date = Date.ParseExact(Dt_Str, "yyyyMMddHHmmss", Nothing)
            ElseIf Dt_Str.Trim.Length = 8 And Not Dt_Str.Contains("/") And Not Dt_Str.Contains("-") Then
                Dim Try_mm, Try_dd As Integer
                Try
                    Try_mm = CInt(Dt_Str.Substring(0, 2))
                Catch ex As Exception
                    ' A non-numeric pair is given 1000, which fails the month/day test and sends
                    ' the string to the yyyyMMdd pattern.
                    Try_mm = 1000
                End Try
                Try
                    Try_dd = CInt(Dt_Str.Substring(2, 2))
                Catch ex As Exception
                    Try_dd = 1000
                End Try
                If Try_mm <= 12 And Try_dd <= 31 Then
                    Return_Date = Date.ParseExact(Dt_Str, "MMddyyyy", Nothing)
                Else
                    Return_Date = Date.ParseExact(Dt_Str, "yyyyMMdd", Nothing)
                End If
            Else
                Return_Date = Date.Parse(Dt_Str)
            End If
        Catch ex As Exception
            Try
                Return_Date = Date.Parse(Dt_Str)
            Catch ex2 As Exception
                Return_Date = Dflt_Date
                Exit Function
            End Try
        End Try

    End Function

    ''' <summary>
    ''' Parses Dt_Str as a time, or as a timestamp, and returns it formatted with Final_Format
    ''' through the VB Format function. It returns "" for Nothing, blank or unparseable input.
    ''' </summary>
    Public Function Return_Time(ByVal Dt_Str As String,
                                ByVal Final_Format As String) As String

        Dim Dt_Strt As Date = #1/1/2100#
        ' Parse_Time is cleared in the branches that already used Date.Parse, so the catch block
        ' does not repeat the same failing call and returns "" instead.
        Dim Parse_Time As Boolean = True

        If Dt_Str Is Nothing Then Return_Time = "" : Exit Function

        Try
            If Dt_Str.Contains("AM") Or
                    Dt_Str.Contains("PM") Then
                Parse_Time = False
                Dt_Strt = Date.Parse(Dt_Str)
            ElseIf Dt_Str.Contains("-") And
                    Dt_Str.Trim.Length = 22 And
                    Dt_Str.Contains(".") Then
                Dt_Strt = Date.ParseExact(Dt_Str, SQL_ms_Tstamp, culture_FR)
            ElseIf Dt_Str.Contains("-") And
                    Dt_Str.Trim.Length = 22 Then
                Dt_Strt = Date.ParseExact(Dt_Str, "yyyy-MM-dd HH:mm:ss:ff", culture_FR)
            ElseIf Dt_Str.Contains("-") And
                    Dt_Str.Trim.Length = 19 Then
                Dt_Strt = Date.ParseExact(Dt_Str, SQL_Tstamp, culture_FR)
            ElseIf Dt_Str.Contains("/") And
                    Dt_Str.Trim.Length = 19 And
                    Dt_Str.IndexOf("/") >= 3 Then
                Dt_Strt = Date.ParseExact(Dt_Str, "yyyy/MM/dd HH:mm:ss", culture_US)
            ElseIf Dt_Str.Contains("/") And
                    Dt_Str.Trim.Length = 22 And
                    Dt_Str.Contains(".") Then
                Dt_Strt = Date.ParseExact(Dt_Str, "yyyy/MM/dd HH:mm:ss.ff", culture_US)
            ElseIf Dt_Str.Contains("/") And
                    Dt_Str.Trim.Length = 22 Then
                Dt_Strt = Date.ParseExact(Dt_Str, "yyyy/MM/dd HH:mm:ss:ff", culture_US)
            ElseIf Dt_Str.Contains("/") And
                    Dt_Str.Trim.Length = 19 And
                    Dt_Str.IndexOf("/") < 3 Then
                Dt_Strt = Date.ParseExact(Dt_Str, "MM/dd/yyyy HH:mm:ss", culture_US)
            ElseIf Dt_Str.Contains("") And
                    Dt_Str.Trim.Length = 15 Then
                Dt_Strt = Date.ParseExact(Dt_Str, "yyyyMMdd HHmmss", culture_US)
            ElseIf Dt_Str.Length = 22 And Dt_Str.Contains("-") Then
                Dt_Strt = Date.ParseExact(Dt_Str, SQL_ms_Tstamp, Nothing)
            ElseIf Dt_Str.Length = 22 And Dt_Str.Contains("/") Then
                Dt_Strt = Date.ParseExact(Dt_Str, "yyyy/MM/dd HH:mm:ss.ff", Nothing)
            ElseIf Dt_Str.Length = 19 And Dt_Str.Contains(":") And
                    Dt_Str.IndexOf(":") = 4 Then
                Dt_Strt = Date.ParseExact(Dt_Str, "yyyy:MM:dd:HH:mm:ss", Nothing)
            ElseIf Dt_Str.Trim.Length = 17 And
                    Not Dt_Str.Contains("/") And Not Dt_Str.Contains("-") Then
                Dt_Strt = Date.ParseExact(Dt_Str, "yyyyMMddHHmmssfff", Nothing)
            ElseIf Dt_Str.Contains(":") And
                    Dt_Str.Trim.Length = 11 And
                    Dt_Str.Contains(".") Then
                Dt_Strt = Date.ParseExact(Dt_Str, "HH:mm:ss.ff", culture_FR)
            ElseIf Dt_Str.Contains(":") And
                    Dt_Str.Trim.Length = 8 Then
                Dt_Strt = Date.ParseExact(Dt_Str, "HH:mm:ss", culture_FR)
            ElseIf Not Dt_Str.Contains(" ") And
                    Dt_Str.Trim.Length = 6 Then
                Dt_Strt = Date.ParseExact(Dt_Str, "HHmmss", culture_US)
            ElseIf Dt_Str.Trim.Length = 4 Then
                Dt_Strt = Date.ParseExact(Dt_Str.Trim, "HHmm", Nothing)
            ElseIf Dt_Str.Trim.Length = 5 And
                    Dt_Str.Contains(":") Then
                Dt_Strt = Date.ParseExact(Dt_Str.Trim, "HH:mm", Nothing)
            ElseIf Dt_Str.Trim.Length = 9 And
                    Not Dt_Str.Contains("/") And
                    Not Dt_Str.Contains("-") And
                    Not Dt_Str.Contains(":") Then
                Dt_Strt = Date.ParseExact(Dt_Str, "HHmmssfff", Nothing)
            ElseIf Dt_Str.Trim.Length = 0 Then
                Return ""
            Else
                Parse_Time = False
                Dt_Strt = Date.Parse(Dt_Str)
            End If
        Catch ex As Exception
            Try
                If Parse_Time = True Then
                    Dt_Strt = Date.Parse(Dt_Str)
                Else
                    Return ""
                End If
            Catch ex2 As Exception
                Return ""
            End Try
        End Try

        ' Only the formatted result is returned. The date part of a time-only parse matters only
        ' if Final_Format includes date fields.
        Return Format(Dt_Strt, Final_Format)

    End Function

    ''' <summary>
    ''' Returns Dflt_Date, so a database null column can be passed straight through the same
    ''' Return_Date call used for strings.
    ''' </summary>
    Public Function Return_Date(ByVal Dt_Str As DBNull,
                                Optional ByVal Dflt_Date As Date = #1/1/2100#) As Date

        Return_Date = Dflt_Date


    End Function

    ''' <summary>
    ''' Returns Dt when IsDate accepts it, otherwise the default. This keeps the call shape the same
    ''' when the caller already holds a Date.
    ''' </summary>
    Public Function Return_Date(ByVal Dt As Date,
                               Optional ByVal Dflt_Date As Date = #1/1/2100#) As Date

        If IsDate(Dt) Then
            Return_Date = Dt
        Else
            Return_Date = Dflt_Date
        End If

    End Function

    ''' <summary>
    ''' Tries to turn Tm into a 24-hour time string that matches TimeFormat. Keywords for times of
    ''' day map to the times held in HOA_Time. When no rule applies, the original text is returned
    ''' unchanged.
    ''' </summary>
    Public Function Return_Military_Time(ByVal Tm As String,
                                         ByVal TimeFormat As String,
                                         ByVal HOA_Time As HOA_Times) As String
        Return_Military_Time = Tm
        Dim in_Time As String = Tm

        ' A value with the same length as TimeFormat that contains four digits in a row is checked
        ' with ParseExact and returned as-is when it fits. Tm is not normalised on this path.
        If Tm.Trim.Length = TimeFormat.Length And
            Regex.IsMatch(Tm.Trim, "\d{4}") Then
            Try
                Dim Dt As DateTime = DateTime.ParseExact(Tm, TimeFormat, Nothing)
                Return Tm
            Catch ex As Exception
            End Try
        Else
            ' The normaliser removes colons, dashes, spaces and AM, then pads short values to four
            ' digits. "9" becomes "0900", "10" becomes "1000" and "930" becomes "0930".
            Tm = Tm.ToUpper.Trim.Replace(":", "").Replace("-", "").Replace(" ", "").Replace("AM", "")

            If Tm.Length = 1 Then
                Tm = "0" + Tm + "00"
            ElseIf Tm.Length = 2 Then
                Tm = Tm + "00"
            ElseIf Tm.Length = 3 Then
                Tm = "0" + Tm
            End If
            ' The check uses the untouched input because AM was already stripped from Tm. "12:30
            ' AM" normalises to "1230" and is then turned into "0030".
            If in_Time.ToUpper.Contains("AM") And Tm.StartsWith("12") Then Tm = "00" + Tm.Substring(2)

            Try
                Dim Dt As DateTime = DateTime.ParseExact(Tm, TimeFormat, Nothing)
                Return Tm
            Catch ex As Exception
            End Try
        End If


        ' New_Time is built from Tm, which on the normalising path is already upper-case and free
        ' of AM, and it also has any HR or H markers removed. For example, "9H" leaves "9".
        Dim New_Time As String = Tm.ToUpper.Trim.Replace(" ", "")
        New_Time = New_Time.Replace(":", "")
        New_Time = New_Time.Replace("-", "")
        New_Time = New_Time.Replace("HR", "")
        New_Time = New_Time.Replace("H", "")

        ' These prefix checks run against Tm rather than New_Time, so a keyword such as "MORNING"
        ' is recognised before the digit rules, and the matching HOA_Time value is formatted as
        ' "HHmm".
        If Tm.StartsWith("MORN") Or Tm.StartsWith("EARL") Then
            Return Format(HOA_Time.Morning_Time, "HHmm")
        ElseIf Tm.StartsWith("NOON") Or Tm.StartsWith("LUNC") Then
            Return Format(HOA_Time.Noon_Time, "HHmm")
        ElseIf Tm.StartsWith("EVEN") Then
            Return Format(HOA_Time.Evening_Time, "HHmm")
        ElseIf Tm.StartsWith("BED") Then
            Return Format(HOA_Time.Bedtime_Time, "HHmm")
        End If

        ' AM rules: one digit is multiplied by 100, so "9" gives "0900". Two digits map 10 to
        ' "1000", 11 to "1100" and 12 to "0000". Three digits get a leading zero. Four digits that
        ' start with "12" become "00" plus the minutes, values under 1159 are kept, and any other
        ' four-digit value gives "".
        If Tm.ToUpper.Contains("AM") Then
            New_Time = New_Time.Replace("AM", "")
            If Regex.IsMatch(New_Time, "\b0*\b") Then
                Try
                    ' CInt throws on text that is not numeric, and the empty catch then lets
                    ' control fall through to the later rules.
                    Dim Tm_num As Integer = CInt(New_Time)
                    If New_Time.Length = 1 Then
                        Return ((Tm_num) * 100).ToString("0000")
                    ElseIf New_Time.Length = 2 Then
                        If Tm_num = 10 Or Tm_num = 11 Then
                            Return (Tm_num * 100).ToString("0000")
                        ElseIf Tm_num = 12 Then
                            Return "0000"
                        End If
                    ElseIf New_Time.Length = 3 Then
                        Return "0" + New_Time
                    ElseIf New_Time.Length = 4 Then
                        If New_Time.StartsWith("12") Then
                            Return "00" + New_Time.Substring(2, 2)
                        ElseIf Tm_num < 1159 Then
                            Return New_Time
                        Else
                            Return ""
                        End If
                    End If
                Catch ex As Exception
                End Try
            End If
        End If

        ' PM rules: one digit from 1 to 9 and two digits from 1 to 11 add twelve hours, so "05"
        ' gives "1700". Twelve stays "1200" (noon). Three digits add 1200, so "530" gives "1730".
        ' Four digits starting "12" are kept, and those up to 1159 add 1200.
        If Tm.ToUpper.Contains("PM") Then
            New_Time = New_Time.Replace("PM", "")
            If Regex.IsMatch(New_Time, "\b0*\b") Then
                Try
                    Dim Tm_num As Integer = CInt(New_Time)
                    If New_Time.Length = 1 Then
                        If Tm_num <= 9 And Tm_num >= 1 Then
                            Return ((Tm_num + 12) * 100).ToString("0000")
                        End If
                    ElseIf New_Time.Length = 2 Then
                        If Tm_num > 0 And Tm_num <= 11 Then
                            Return ((Tm_num + 12) * 100).ToString("0000")
                        ElseIf Tm_num = 12 Then
                            Return "1200"
                        End If
                    ElseIf New_Time.Length = 3 Then
                        If Not New_Time.StartsWith("0") Then
                            Return (Tm_num + 1200).ToString("0000")
                        End If
                    ElseIf New_Time.Length = 4 Then
                        ' Four-digit values from 1300 up to 2358 are already 24-hour times and are
                        ' returned as they are. Values that start with "00" fall through to the
                        ' final return.
                        If Not New_Time.StartsWith("00") Then
                            If New_Time.StartsWith("12") Then
                                Return New_Time
                            ElseIf Tm_num <= 1159 Then
                                Return (Tm_num + 1200).ToString("0000")
                            ElseIf Tm_num < 2359 Then
                                Return New_Time
                            End If
                        End If
                    End If
                Catch ex As Exception
                End Try
            End If
        End If

        ' Input that no rule can read comes back exactly as the caller passed it, not upper-cased
        ' or trimmed.
        Return in_Time
    End Function

    ''' <summary>
    ''' Replaces the medication's PRESCRIBER text with the simplified name that Get_Presc_Data
    ''' returns. It passes -1 as the identifier, so the lookup has only the current prescriber text
    ''' to go on, and the updated record is returned.
    ''' </summary>
    Public Function Re_Evaluate_Prescriber(ByVal Med As Med_Info_Struc,
                                           ByVal Prescribers As List(Of Prescribers_Struc),
                                           ByVal Presc_View_Format As Integer) As Med_Info_Struc

        Med.PRESCRIBER = Get_Presc_Data(-1, Med.PRESCRIBER, Prescribers, Presc_View_Format).Prescriber_Simplified_Name5

        Return Med

    End Function

    ''' <summary>
    ''' Works like the medication overload but passes the patient's PATIENT_DR_ID together with the
    ''' stored doctor name, and writes the result back into PATIENT_DOCTOR.
    ''' </summary>
    Public Function Re_Evaluate_Prescriber(ByVal Patient As Patient_Info_Struc,
                                           ByVal Prescribers As List(Of Prescribers_Struc),
                                           ByVal Presc_View_Format As Integer) As Patient_Info_Struc

        Patient.PATIENT_DOCTOR = Get_Presc_Data(Patient.PATIENT_DR_ID, Patient.PATIENT_DOCTOR, Prescribers, Presc_View_Format).Prescriber_Simplified_Name5

        Return Patient

    End Function

    ''' <summary>
    ''' Builds a SOAP envelope whose Msg element holds the encrypted, "##"-joined key fields.
    ''' </summary>
    Public Function Return_HTTP_Key_Msg(ByVal xmit_key As Xmit_Key_Data_Struc) As String

        Return_HTTP_Key_Msg = ""

        If xmit_key.Valid_Call = False Then xmit_key.Valid_Call = True
        ' Empty fields are set to "" and Key_Status to a space, so each of the twelve fields takes
        ' up a slot in the joined payload.
        If xmit_key.Return_Msg = Nothing Then xmit_key.Return_Msg = ""
        If xmit_key.CPU_Id = Nothing Then xmit_key.CPU_Id = ""
        If xmit_key.In_Key = Nothing Then xmit_key.In_Key = ""
        If xmit_key.Key_Status = Nothing Then xmit_key.Key_Status = " "c
        If xmit_key.Parameters = Nothing Then xmit_key.Parameters = ""
        If xmit_key.Pharm_ID = Nothing Then xmit_key.Pharm_ID = ""
        If xmit_key.Pharm_Name = Nothing Then xmit_key.Pharm_Name = ""
        If xmit_key.Pharm_Phone = Nothing Then xmit_key.Pharm_Phone = ""
        If xmit_key.Return_Key = Nothing Then xmit_key.Return_Key = ""
        If xmit_key.Return_Msg = Nothing Then xmit_key.Return_Msg = ""
        If xmit_key.Version = Nothing Then xmit_key.Version = ""


        Return_HTTP_Key_Msg = "<?xml version=""1.0"" encoding=""utf-8""?>" + vbCrLf
        Return_HTTP_Key_Msg += "<soapenv:Envelope xmlns:soapenv=""http://schemas.xmlsoap.org/soap/envelope/"">" + vbCrLf
        Return_HTTP_Key_Msg += "<soapenv:Header/>" + vbCrLf
        Return_HTTP_Key_Msg += "<soapenv:Body>" + vbCrLf
        Return_HTTP_Key_Msg += "<Key_Message" + vbCrLf
        Return_HTTP_Key_Msg += "xmlns=""Zentaza_Server"">" + vbCrLf
        Return_HTTP_Key_Msg += "<Msg>"

        ' A field is known only by its position among the twelve "##"-separated values, from Task
        ' first to Pharm_Phone last, so inserting or reordering a field moves every field after
        ' it. The values here are not escaped for "##".
        Dim xmit_key_str As String = xmit_key.Task + "##" +
            xmit_key.Pharm_Name + "##" + xmit_key.CPU_Id + "##" +
            xmit_key.Pharm_ID + "##" + xmit_key.In_Key + "##" +
            xmit_key.Parameters + "##" + xmit_key.Valid_Call.ToString +
            "##" + xmit_key.Key_Status + "##" +
            xmit_key.Return_Key + "##" + xmit_key.Return_Msg + "##" +
            xmit_key.Version + "##" + xmit_key.Pharm_Phone

        ' Angle brackets are turned into entities before encryption, so the plain text never holds
        ' markup characters.
        xmit_key_str = AES_Encrypt(xmit_key_str.Replace("<", "&lt;").Replace(">", "&gt;"))

        Return_HTTP_Key_Msg += xmit_key_str

        Return_HTTP_Key_Msg += "</Msg>" + vbCrLf
        Return_HTTP_Key_Msg += "</Key_Message>" + vbCrLf
        Return_HTTP_Key_Msg += "</soapenv:Body>" + vbCrLf
        Return_HTTP_Key_Msg += "</soapenv:Envelope>"

        ' The final replace also escapes the ampersands of the entities added before encryption,
        ' along with any ampersand the encrypted text contains.
        Return Return_HTTP_Key_Msg.Replace("&", "&amp;")

    End Function

    ''' <summary>
    ''' Builds the statistics envelope with the same steps as Return_HTTP_Key_Msg, but it has eight
    ''' fields and an optional DEA suffix.
    ''' </summary>
    Public Function Return_HTTP_Stats_Msg(ByVal In_Struc As Xmit_Stats_Data_Struc) As String

        If In_Struc.Parameters Is Nothing Then In_Struc.Parameters = ""
        If In_Struc.Return_Msg Is Nothing Then In_Struc.Return_Msg = ""
        If In_Struc.Task Is Nothing Then In_Struc.Task = ""
        ' A missing or blank Version takes the running application's version from
        ' My.Application.Info.
        If In_Struc.Version Is Nothing Then
            In_Struc.Version = My.Application.Info.Version.ToString
        Else
            If In_Struc.Version.Trim.Length = 0 Then In_Struc.Version = My.Application.Info.Version.ToString
        End If
        If In_Struc.Pharm_Name Is Nothing Then In_Struc.Pharm_Name = ""
        If In_Struc.Pharm_Phone Is Nothing Then In_Struc.Pharm_Phone = ""
        If In_Struc.DEA Is Nothing Then In_Struc.DEA = ""
        If In_Struc.Processed_Ok.Equals(False) Then In_Struc.Processed_Ok = True

        Return_HTTP_Stats_Msg = "<?xml version=""1.0"" encoding=""utf-8""?>" + vbCrLf
        Return_HTTP_Stats_Msg += "<soapenv:Envelope xmlns:soapenv=""http://schemas.xmlsoap.org/soap/envelope/"">" + vbCrLf
        Return_HTTP_Stats_Msg += "<soapenv:Header/>" + vbCrLf
        Return_HTTP_Stats_Msg += "<soapenv:Body>" + vbCrLf
        Return_HTTP_Stats_Msg += "<Zentaza_Message" + vbCrLf
        Return_HTTP_Stats_Msg += "xmlns=""Zentaza_Server"">" + vbCrLf
        Return_HTTP_Stats_Msg += "<Msg>"

        ' "##" inside Parameters, Return_Msg, Pharm_Name and Pharm_Phone is rewritten as
        ' "@PND@PND", so user text cannot add field separators. Task and Version are joined
        ' without that replacement.
        Dim xmit_key_str As String = In_Struc.Task + "##" +
                                     In_Struc.Parameters.ToString.Replace("##", "@PND@PND") + "##" +
                                     In_Struc.Processed_Ok.ToString + "##" +
                                     In_Struc.Status_Active.ToString + "##" +
                                     In_Struc.Version + "##" +
                                     In_Struc.Return_Msg.Replace("##", "@PND@PND") + "##" +
                                     In_Struc.Pharm_Name.Replace("##", "@PND@PND") + "##" +
                                     In_Struc.Pharm_Phone.Replace("##", "@PND@PND")

        ' The DEA value is appended after a "|" only when it is not blank, so payloads without it
        ' end at Pharm_Phone.
        If In_Struc.DEA.Trim.Length > 0 Then
            xmit_key_str += "|" + In_Struc.DEA
        End If

        ' The escaping, encryption and final ampersand replacement follow the same order as in the
        ' key message, so both payloads are prepared the same way.
        xmit_key_str = AES_Encrypt(xmit_key_str.Replace("<", "&lt;").Replace(">", "&gt;"))

        Return_HTTP_Stats_Msg += xmit_key_str

        Return_HTTP_Stats_Msg += "</Msg>" + vbCrLf
        Return_HTTP_Stats_Msg += "</Zentaza_Message>" + vbCrLf
        Return_HTTP_Stats_Msg += "</soapenv:Body>" + vbCrLf
        Return_HTTP_Stats_Msg += "</soapenv:Envelope>"

        Return Return_HTTP_Stats_Msg.Replace("&", "&amp;")

    End Function

End Class
