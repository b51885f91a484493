Option Explicit On
Imports System.Data.OleDb
Imports System.IO
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Convert
Imports System.Web
Imports System.Security.Cryptography
Imports System.Math
Imports System.Data.Common
Imports AForge.Video
Imports AForge.Video.DirectShow
Imports System.Net.Http
Imports System.Collections.Generic

Partial Module Main_Module


    ''' <summary>
    ''' Turns one coded schedule into Pill_Days and SIG for the print window. Rows 0-3 of Pill_Days
    ''' are the four intake times, row 4 is PRN, and columns are days from start_print_Date. SIG and
    ''' Pill_Days must already exist. Both are module-wide and are reset at the start of every call,
    ''' so two calls must not overlap. Returns True when the code parsed and False on the first cell
    ''' that fails.
    ''' </summary>
    Public Function Manage_Intake_Code(ByVal Intake_Code As String, ByVal start_print_Date As Date, ByVal NbDays As Integer, ByVal Rx_StartDate As Date, ByVal Rx_End_Date As Date, RX_HoldUntilDate As Date, Profile As String, Instr As String) As Boolean

        Dim dtime As Date = Now
        Dim intakeQty_adj As Single
        Dim i, j, k, l, Intake, x, P_Month, P_Day, P_Day_Nbr, QTY_Offset, Day As Integer
        Dim s As String = ""
        Dim s1, s2, s3, Mth_Fld As String
        Dim Days() As String
        Dim f1() As String
        Dim SpecDate_String As Date
        Dim Week_Ordinal As Integer
        Dim intake_Qty(8) As Single

        Intake_Code = Intake_Code

        ' Error flag: 0 means the code parsed, -1 means it failed. Every return uses Not on it,
        ' which works on it as a whole number. Not 0 = -1 gives True, and Not -1 = 0 gives False.
        intakeQty_adj = 0
        ' The clear runs 0 To Max_Days inclusive, so Pill_Days needs upper bounds of at least 4
        ' and Max_Days.
        For l = 0 To 4
            For k = 0 To Max_Days
                Pill_Days(l, k) = 0
            Next
        Next
        SIG.Clear()

        s1 = ""
        Intake = Intake_Code.IndexOf(";")
        If Intake = -1 Then     'Old style with 96 or 128 bytes... Asume ALL days 
            ' Case-sensitive check, unlike the PRN check below, which trims and upper-cases. The
            ' two checks are independent Ifs, not ElseIf.
            If Intake_Code.StartsWith("XXXX") Then 'SIG already processed, Add in Special Instructions Lines
                For k = 0 To Max_Days
                    For l = 0 To 3
                        ' Every intake row and every column gets the flag, including the column
                        ' Special_Instructions tests.
                        Pill_Days(l, k) = Blink_Qty
                    Next
                Next k
                SIG.Add("Special Instructions : " & Instr)
            End If
            If Intake_Code.ToUpper.Trim.StartsWith("PRN") Then 'SIG already processed, Add in Special Instructions Lines
                ' PRN quantities go to row 4 only, for the first NbDays columns, so NbDays - 1
                ' must not exceed Max_Days.
                For k = 0 To NbDays - 1
                    Pill_Days(4, k) = Get_PRN_Qty_Int(Intake_Code)
                Next k
                SIG.Add("PRN Qty of " & Get_PRN_Qty_Int(Intake_Code).ToString & " for " & NbDays.ToString & " cells")
            End If
        ElseIf Intake > 0 Then      'In this version Separated by ;
            Days = Split(Intake_Code, ";")
            ' Exactly four fields are required, one per intake time 0-3. Any other count returns
            ' False and leaves the grid cleared.
            If Days.Length <> 4 Then
                Intake_Code = "XXXX"
                intakeQty_adj = -1
            Else
                For j = 0 To 3
                    'Start of the Date UDAF stuff
                    'It is possible that in each cell we got separated with '##'  as the separator then just keep the day. exp:20210105665##20210117665##20210129665##20210209665##20210221665##20210305665

                    Dim f2() As String = Split(Days(j), "##")

                    ' Each sub-cell is written back into Days(j) and parsed on its own. Only the
                    ' first sub-cell zeroes row j, so a later sub-cell keeps the grid of an earlier
                    ' one, and each adds its own SIG line and s1 entry.
                    For a = 0 To f2.Length - 1
                        Days(j) = f2(a)


                        ' Markers are tested in this order and the first match wins: SPC, ODDS,
                        ' EVEN, MTH, ^, ~, ")", then a plain quantity. Each test uses "> 0", so
                        ' the quantity must come before the marker; a marker at position 0 is not
                        ' matched.
                        If Days(j).IndexOf("SPC") > 0 Then    'IN THIS CASE, THE DATE IS ACTUALLY 4 Digit for the Start Date for the Packet as MMYY
                            i = Days(j).IndexOf("SPC")
                            s2 = Days(j).Substring(0, i)
                            ' A zero quantity builds no SIG line and leaves row j as it was, but
                            ' s1 still gets an entry below.
                            If CSng(s2) > 0 Then
                                s = Wording_Intake_Time(j) & "Qty = " & s2 & ", "
                                Try     'Take care of the QTY
                                    ' The interval is the two characters right after "SPC", e.g.
                                    ' "1SPC14..." gives x = 14. Text that is not a number lands in
                                    ' the Catch and returns False. Only 2-31 get wording; any
                                    ' other value leaves just the quantity and the date.
                                    x = CStr(Days(j).Substring(i + 3, 2))   'Week
                                    If x = 2 Then s = s & "Every Other Day Starting on "
                                    If x = 3 Then s = s & "Every 3 Days Starting on "
                                    If x = 4 Then s = s & "Every 4 Days Starting on "
                                    If x = 5 Then s = s & "Every 5 Days Starting on "
                                    If x = 6 Then s = s & "Every 6 Days Starting on "
                                    If x = 7 Then s = s & "Every week Starting on "
                                    If x = 8 Then s = s & "Every 8th Days Starting on "
                                    If x = 9 Then s = s & "Every 9th Days Starting on "
                                    If x = 10 Then s = s & "Every 10th Days Starting on "
                                    If x = 11 Then s = s & "Every 11th Days Starting on "
                                    If x = 12 Then s = s & "Every 12th Days Starting on "
                                    If x = 13 Then s = s & "Every 13th Days Starting on "
                                    If x = 14 Then s = s & "Every 2 weeks Starting on "
                                    If x = 15 Then s = s & "Twice a month Starting on "
                                    If x = 16 Then s = s & "Every 16 Days Starting on "
                                    If x = 17 Then s = s & "Every 17 Days Starting on "
                                    If x = 18 Then s = s & "Every 18 Days Starting on "
                                    If x = 19 Then s = s & "Every 19 Days Starting on "
                                    If x = 20 Then s = s & "Every 20 Days Starting on "
                                    If x = 21 Then s = s & "Every 3 Weeks Starting on "
                                    If x = 22 Then s = s & "Every 22 Days Starting on "
                                    If x = 23 Then s = s & "Every 23 Days Starting on "
                                    If x = 24 Then s = s & "Every 24 Days Starting on "
                                    If x = 25 Then s = s & "Every 25 Days Starting on "
                                    If x = 26 Then s = s & "Every 26 Days Starting on "
                                    If x = 27 Then s = s & "Every 27 Days Starting on "
                                    If x = 28 Then s = s & "Every 4 Weeks Starting on "
                                    If x = 29 Then s = s & "Every 29 Days Starting on "
                                    If x = 30 Then s = s & "Every 30 Days Starting on "
                                    If x = 31 Then s = s & "Every 31 Days Starting on "
                                Catch ex As Exception
                                    intakeQty_adj = -1
                                    Return Not intakeQty_adj
                                End Try
                                Try         'Take care of the start date
                                    ' The start date is the six characters after the interval.
                                    SpecDate_String = Cmn_NonSQL.Return_Date(CStr(Days(j).Substring(i + 5, 6)), (New Date(2099, 12, 31)))

                                    ' Can be negative when the start date falls before the print
                                    ' start. E.g. a start date two days before gives -2.
                                    P_Day_Nbr = (SpecDate_String - start_print_Date).TotalDays
                                    ' A start date past the print window records this cell as 0.
                                    If P_Day_Nbr > NbDays Then s2 = "0"   'Date past the NDC
                                Catch ex As Exception
                                    intakeQty_adj = -1
                                    Return Not intakeQty_adj
                                End Try
                                ' The wording line is added only on the first matching column, so
                                ' a schedule with no dose inside the grid adds no SIG line.
                                Dim AddDate_Idx As Boolean = True

                                For k = 0 To Max_Days
                                    If a = 0 Then Pill_Days(j, k) = 0
                                    If start_print_Date.AddDays(k).Date >= SpecDate_String.Date Then       'Starting past the start of Package ??
                                        ' The phase is anchored on the start date, not the print
                                        ' start. With P_Day_Nbr = -2 and x = 3, columns 1, 4, 7
                                        ' match, i.e. 3, 6, 9 days after the start date. An x of 0
                                        ' gives NaN here and fills nothing.
                                        If ((start_print_Date.AddDays(k).Date - start_print_Date.Date).TotalDays - P_Day_Nbr) Mod x = 0 Then

                                            If AddDate_Idx Then   'Add the starting date in the Comment
                                                s = s & Format(start_print_Date.AddDays(k).Date, "MMM dd, yyyy")
                                                AddDate_Idx = False
                                                SIG.Add(s)
                                            End If
                                            Pill_Days(j, k) = s2
                                        End If
                                    End If
                                Next
                            End If

                            'Remove the pills that are not on the current print
                            Remove_Invalid_Dates(RX_HoldUntilDate, Rx_StartDate, Rx_End_Date, start_print_Date, NbDays, j)
                            '---------------------------------------------modif check if day is filled or not for the grid---------------------------------------------
                            If Date_Ok(NbDays, j) = False Then
                                s1 = s1 + "0"
                            Else
                                s1 = s1 + s2
                            End If
                            '-----------------------------------------------------------------------------------------------------------------------------------------------
                            '*QTY ODDS*   -------------------------------------------------------------------------------------------------------------------------
                        ElseIf Days(j).IndexOf("ODDS") > 0 Then
                            ' Intake is reused from here on as a position in the cell, not the ";"
                            ' index.
                            Intake = Days(j).IndexOf("ODDS")
                            s2 = Days(j).Substring(0, Intake)
                            ' With a "Split" pack setting, wording lines end with the pack text
                            ' before its first "-". If the text has no "-", the whole text is
                            ' used.
                            If Form1.Pack_Set_CB.Text.Contains("Split") Then
                                Dim f3() As String = Split(Form1.Pack_Set_CB.Text, "-")
                                SIG.Add(Wording_Intake_Time(j) & "Odd Days - Qty = " & s2 & " - " & f3(0))
                            Else
                                SIG.Add(Wording_Intake_Time(j) & "Odd Days - Qty = " & s2)
                            End If
                            For k = 0 To Max_Days
                                If a = 0 Then Pill_Days(j, k) = 0
                                ' Parity is by day of month, not by distance from the start, so
                                ' the 31st and the following 1st both get doses.
                                If start_print_Date.AddDays(k).Day Mod 2 = 1 Then Pill_Days(j, k) = s2
                            Next
                            'Remove the pills that are not on the current print
                            Remove_Invalid_Dates(RX_HoldUntilDate, Rx_StartDate, Rx_End_Date, start_print_Date, NbDays, j)
                            '---------------------------------------------modif check if day is filled or not for the grid---------------------------------------------
                            If Date_Ok(NbDays, j) = False Then
                                s1 = s1 + "0"
                            Else
                                s1 = s1 + s2
                            End If
                            '-----------------------------------------------------------------------------------------------------------------------------------------------
                            '*QTY EVENS*
                        ElseIf Days(j).IndexOf("EVEN") > 0 Then
                            Intake = Days(j).IndexOf("EVEN")
                            s2 = Days(j).Substring(0, Intake)
                            If Form1.Pack_Set_CB.Text.Contains("Split") Then     'Split, so add the split at each line
                                Dim f3() As String = Split(Form1.Pack_Set_CB.Text, "-")
                                SIG.Add(Wording_Intake_Time(j) & "Even Days - Qty = " & s2 & " - " & f3(0))
                            Else
                                SIG.Add(Wording_Intake_Time(j) & "Even Days - Qty = " & s2)
                            End If
                            For k = 0 To Max_Days
                                If a = 0 Then Pill_Days(j, k) = 0
                                ' Same rule for even days: Feb 28 and Mar 2 get doses, with Mar 1
                                ' skipped between them.
                                If start_print_Date.AddDays(k).Day Mod 2 = 0 Then Pill_Days(j, k) = s2
                            Next
                            'Remove the pills that are not on the current print
                            Remove_Invalid_Dates(RX_HoldUntilDate, Rx_StartDate, Rx_End_Date, start_print_Date, NbDays, j)
                            '---------------------------------------------modif check if day is filled or not for the grid---------------------------------------------
                            If Date_Ok(NbDays, j) = False Then
                                s1 = s1 + "0"
                            Else
                                s1 = s1 + s2
                            End If
                            '----------------------------------------------------------------------------------------------------------------------------------------------

                            '*MTH*
                        ElseIf Days(j).IndexOf("MTH") > 0 Then
                            Intake = Days(j).IndexOf("MTH")
                            s2 = Days(j).Substring(0, Intake)
                            ' Day-of-month form, e.g. "1MTH(15DY)": MTH at 1, "(" at 4, DY at 7,
                            ' ")" at 9.
                            If Days(j).IndexOf("DY") > 0 Then  'Every day # of every Month. - Nested Flag - Patch
                                ' P_Day_Nbr, P_Day and P_Month hold character positions in this
                                ' branch, not day or month numbers.
                                P_Day_Nbr = Days(j).IndexOf("MTH") ' Represent the Position of the Nth
                                Intake = Days(j).IndexOf("DY")     'Represent the position of the day nbr
                                P_Day = Days(j).IndexOf("(")               'Represent the start of the Masc
                                P_Month = Days(j).IndexOf(")")
                                ' "(" must sit between MTH and DY and ")" after DY. Otherwise the
                                ' call returns False.
                                If P_Day = -1 Or P_Month = -1 Or P_Day > Intake Or P_Month < Intake Or P_Day < P_Day_Nbr Or P_Month < P_Day_Nbr Then
                                    intakeQty_adj = -1
                                    Return Not intakeQty_adj
                                End If

                                For k = 0 To Max_Days
                                    If a = 0 Then Pill_Days(j, k) = 0
                                    ' Takes the text between "MTH(" and "DY", so "15" in the
                                    ' example. Days 29-31 match only in months that have them.
                                    If start_print_Date.AddDays(k).Day = CInt(Days(j).Substring(P_Day_Nbr + 4, Intake - P_Day_Nbr - 4)) Then
                                        Pill_Days(j, k) = s2
                                    End If
                                Next
                                If CSng(s2) > 0 Then
                                    If Form1.Pack_Set_CB.Text.Contains("Split") Then     'Split, so add the split at each line
                                        Dim f3() As String = Split(Form1.Pack_Set_CB.Text, "-")
                                        SIG.Add(Wording_Intake_Time(j) & "Qty = " & s2 & ", Every day #" & Days(j).Substring(P_Day_Nbr + 4, Intake - P_Day_Nbr - 4) & " of the Month - " & f3(0))
                                    Else
                                        SIG.Add(Wording_Intake_Time(j) & "Qty = " & s2 & ", Every day #" & Days(j).Substring(P_Day_Nbr + 4, Intake - P_Day_Nbr - 4) & " of the Month")
                                    End If
                                End If

                            Else
                                P_Day_Nbr = Days(j).IndexOf("MTH") ' Represent the Position of the Nth
                                P_Day = Days(j).IndexOf("(")       'Represent the start of the Masc
                                P_Month = Days(j).IndexOf(")")
                                If P_Day = -1 Or P_Month = -1 Or P_Day < P_Day_Nbr Or P_Month < P_Day_Nbr Then      'No RULE Therefore mark as error ..... WRONG
                                    intakeQty_adj = -1
                                    Return Not intakeQty_adj
                                End If
                                ' Weekday form, e.g. "1MTH(2TU)": the two characters before the
                                ' last one give "TU", and the character after "MTH(" gives the
                                ' ordinal 2.
                                Mth_Fld = Days(j).Substring(Days(j).Length - 3, 2)  'Represent the Day of the Month programmed


                                '*QTY MTH*
                                'Work on the gender of the Field
                                If CSng(s2) > 0 Then

                                    'set the form for the Days of the Month :: 1st //2 nd //3rd//4th//5th
                                    s = Wording_Intake_Time(j) & "Qty = " & s2 & ", "
                                    ' Ordinals outside 1-5 add no wording and match no column
                                    ' below.
                                    Week_Ordinal = Days(j).Substring(P_Day_Nbr + 4, 1)
                                    If Week_Ordinal = 1 Then s = s & "Every First "
                                    If Week_Ordinal = 2 Then s = s & "Every Second "
                                    If Week_Ordinal = 3 Then s = s & "Every Third "
                                    If Week_Ordinal = 4 Then s = s & "Every Fourth "
                                    If Week_Ordinal = 5 Then s = s & "Every fifth "
                                End If

                                ' Day follows DayOfWeek numbering, Sunday = 0 to Saturday = 6.
                                ' Codes here are case-sensitive, and an unknown code returns
                                ' False.
                                If Mth_Fld = "SA" Then
                                    Day = 6
                                    If CSng(s2) > 0 Then
                                        s = s & "Saturday of each Month"
                                    End If
                                ElseIf Mth_Fld = "SU" Then
                                    Day = 0
                                    If CSng(s2) > 0 Then
                                        s = s & " Sunday of each Month"
                                    End If
                                ElseIf Mth_Fld = "MO" Then
                                    Day = 1
                                    If CSng(s2) > 0 Then
                                        s = s & " Monday of each Month"
                                    End If
                                ElseIf Mth_Fld = "TU" Then
                                    Day = 2
                                    If CSng(s2) > 0 Then
                                        s = s & " Tuesday of each Month"
                                    End If
                                ElseIf Mth_Fld = "WE" Then
                                    Day = 3
                                    If CSng(s2) > 0 Then
                                        s = s & " Wednesday of each Month"
                                    End If
                                ElseIf Mth_Fld = "TH" Then
                                    Day = 4
                                    If CSng(s2) > 0 Then
                                        s = s & " Thursday of each Month"
                                    End If
                                ElseIf Mth_Fld = "FR" Then
                                    Day = 5
                                    If CSng(s2) > 0 Then
                                        s = s & " Friday of each Month"
                                    End If
                                Else    'Wrong rule so send back an error
                                    intakeQty_adj = -1
                                    Return Not intakeQty_adj
                                End If

                                QTY_Offset = 0
                                For k = 0 To Max_Days
                                    If a = 0 Then Pill_Days(j, k) = 0
                                    If start_print_Date.AddDays(k).DayOfWeek = Day Then

                                        ' Week-of-month ordinal from the day number: 1-7 gives 1,
                                        ' 8-14 gives 2, 29-31 gives 5. E.g. the 15th gives 21 \ 7
                                        ' = 3. Ordinal 5 only matches in months where that weekday
                                        ' occurs five times.
                                        If ((start_print_Date.AddDays(k).Day + 6) \ 7) = CInt(Days(j).Substring(P_Day_Nbr + 4, 1)) Then
                                            Pill_Days(j, k) = s2
                                        End If


                                    End If
                                Next
                            End If

                            If CSng(s2) > 0 AndAlso Not Days(j).IndexOf("DY") > 0 Then
                                If Form1.Pack_Set_CB.Text.Contains("Split") Then     'Split, so add the split at each line
                                    Dim f3() As String = Split(Form1.Pack_Set_CB.Text, "-")
                                    SIG.Add(s & " - " & f3(0))
                                Else
                                    SIG.Add(s)
                                End If
                            End If


                            'Remove the pills that are not on the current print
                            Remove_Invalid_Dates(RX_HoldUntilDate, Rx_StartDate, Rx_End_Date, start_print_Date, NbDays, j)
                            '---------------------------------------------modif check if day is filled or not for the grid---------------------------------------------
                            If Date_Ok(NbDays, j) = False Then
                                s1 = s1 + "0"
                            Else
                                s1 = s1 + s2
                            End If
                            '-----------------------------------------------------------------------------------------------------------------------------------------------

                            '*QTY Caret*
                        ElseIf Days(j).IndexOf("^") > 0 Then   'it is a custom Date Use the ^ as separator 

                            Intake = Days(j).IndexOf("^")
                            s2 = Days(j).Substring(0, Intake)
                            ' Format is qty^n:n:..., e.g. "1^1:8:15". Every value after "^" is a
                            ' 1-based column number.
                            f1 = Split(Days(j).Substring(Intake + 1, Strings.Len(Days(j)) - Intake - 1), ":")

                            For k = 0 To Max_Days
                                If a = 0 Then Pill_Days(j, k) = 0
                            Next

                            ' At most Max_Days + 1 entries are read; later ones are ignored.
                            For k = 0 To Math.Min(f1.Length - 1, Max_Days)
                                Try
                                    x = f1(k)   'Specific Date to PUT in the Q at the Q price
                                    ' 1-based, so "1:8:15" fills columns 0, 7 and 14. A value of 0
                                    ' gives index -1, which throws and returns False. Values above
                                    ' Max_Days are skipped.
                                    If x <= Max_Days Then Pill_Days(j, x - 1) = s2
                                Catch ex As Exception
                                    intakeQty_adj = -1
                                    Return Not intakeQty_adj
                                End Try
                            Next

                            'Remove the pills that are not on the current print
                            Remove_Invalid_Dates(RX_HoldUntilDate, Rx_StartDate, Rx_End_Date, start_print_Date, NbDays, j)
                            '---------------------------------------------modif check if day is filled or not for the grid---------------------------------------------

                            If CSng(s2) > 0 Then
                                If Form1.Pack_Set_CB.Text.Contains("Split") Then     'Split, so add the split at each line
                                    ' In the Split case the whole pack text is used, not only the
                                    ' part before "-", and Instr is not added.
                                    SIG.Add(Wording_Intake_Time(j) & Form1.Pack_Set_CB.Text)
                                Else
                                    SIG.Add(Wording_Intake_Time(j) & "Specific Dates from Interface File")
                                    SIG.Add(Instr)
                                End If
                            End If
                            If Date_Ok(NbDays, j) = False Then
                                s1 = s1 + "0"
                            Else
                                s1 = s1 + s2
                            End If
                            '-----------------------------------------------------------------------------------------------------------------------------------------------

                        ElseIf Days(j).IndexOf("~") > 0 Then
                            ' Format is qty~date:date:..., with each date parsed by Return_Date.
                            Dim f4() As String = Split(Days(j).Substring(Days(j).IndexOf("~") + 1, Days(j).Length - Days(j).IndexOf("~") - 1), ":")
                            s2 = Days(j).Substring(0, Days(j).IndexOf("~"))
                            For k = 0 To Max_Days
                                If a = 0 Then Pill_Days(j, k) = 0
                            Next
                            Dim AllDays1 As String = ""
                            For k = 0 To f4.Length - 1
                                Try
                                    ' Dates before the print start are dropped, so they never
                                    ' reach the grid or the wording.
                                    If Cmn_NonSQL.Return_Date(f4(k), New Date(2099, 12, 31)) >= start_print_Date Then
                                        P_Day_Nbr = DateAndTime.DateDiff(DateInterval.Day, start_print_Date, Cmn_NonSQL.Return_Date(f4(k), New Date(2099, 12, 31)))
                                        ' The date is listed after the grid write, so a date past
                                        ' the last column throws first, and the empty Catch skips
                                        ' it in both the grid and the wording.
                                        Pill_Days(j, P_Day_Nbr) = s2
                                        AllDays1 = AllDays1 & Format(Cmn_NonSQL.Return_Date(f4(k), New Date(2099, 12, 31)), "MMM dd") & ","
                                    End If
                                Catch ex As Exception
                                End Try
                            Next

                            'Remove the pills that are not on the current print
                            Remove_Invalid_Dates(RX_HoldUntilDate, Rx_StartDate, Rx_End_Date, start_print_Date, NbDays, j)
                            '---------------------------------------------modif check if day is filled or not for the grid---------------------------------------------

                            If CSng(s2) > 0 Then
                                If Form1.Pack_Set_CB.Text.Contains("Split") Then     'Split, so add the split at each line
                                    Dim f3() As String = Split(Form1.Pack_Set_CB.Text, "-")
                                    SIG.Add(Wording_Intake_Time(j) & "Custom Days.  Qty = " & s2 & "  Days = " & AllDays1.TrimEnd(","c) & " - " & f3(0))
                                Else
                                    SIG.Add(Wording_Intake_Time(j) & "Custom Days.  Qty = " & s2 & "  Days = " & AllDays1.TrimEnd(","c))
                                End If
                            End If

                            If Date_Ok(NbDays, j) = False Then
                                s1 = s1 + "0"
                            Else
                                s1 = s1 + s2
                            End If
                            '----------------------------------------------------------------------------------------------------------------------------------------------

                            '*Rule () - This is, for example, 1(SU) means on sundays*
                        ElseIf Days(j).IndexOf(")") > 0 And Days(j).IndexOf("MTH") <= 0 Then
                            ' Handles weekday lists such as "1(SU)(WE)". MTH cells were already
                            ' taken by the MTH branch.
                            Intake = Days(j).IndexOf("(")

                            If Intake <= 0 Then 'Special Exemption for MEDSIDE and other misc. For regular case, j
                                If Days(j) = "0" Then
                                    For k = 0 To Max_Days       'We do not have any Rule but a 0, clean up the GRID
                                        Pill_Days(j, k) = 0     'Whatever in the grid before DOES NOT show up
                                    Next
                                End If
                            End If

                            ' The quantity is kept in s2 because Days(j) is consumed group by group
                            ' in the loop below.
                            s2 = Days(j).Substring(0, Days(j).IndexOf("("))   'Get Quantity
                            Intake = Days(j).IndexOf("(")
                            P_Day_Nbr = Days(j).IndexOf(")")
                            ' Weekdays not named in the cell stay 0, so the fill below clears
                            ' them.
                            For k = 0 To 7
                                intake_Qty(k) = 0
                            Next

                            If CSng(s2) > 0 Then
                                s = Wording_Intake_Time(j) & "Qty = " & s2 & " on "
                            End If

                            Do While P_Day_Nbr <> -1        'while we still have rules
                                s3 = Days(j).Substring(Intake + 1, P_Day_Nbr - Intake - 1)
                                ' Codes are compared upper-cased here. Any code that is not a
                                ' weekday returns False.
                                If UCase(s3) = "SU" Then
                                    intake_Qty(0) = s2
                                    If CSng(s2) > 0 Then
                                        s = s & "Sun, "
                                    End If
                                ElseIf UCase(s3) = "MO" Then
                                    intake_Qty(1) = s2
                                    If CSng(s2) > 0 Then
                                        s = s & "Mon, "
                                    End If
                                ElseIf UCase(s3) = "TU" Then
                                    intake_Qty(2) = s2
                                    If CSng(s2) > 0 Then
                                        s = s & "Tue, "
                                    End If
                                ElseIf UCase(s3) = "WE" Then
                                    intake_Qty(3) = s2
                                    If CSng(s2) > 0 Then
                                        s = s & "Wed, "
                                    End If
                                ElseIf UCase(s3) = "TH" Then
                                    intake_Qty(4) = s2
                                    If CSng(s2) > 0 Then
                                        s = s & "Thu, "
                                    End If
                                ElseIf UCase(s3) = "FR" Then
                                    intake_Qty(5) = s2
                                    If CSng(s2) > 0 Then
                                        s = s & "Fri, "
                                    End If
                                ElseIf UCase(s3) = "SA" Then
                                    intake_Qty(6) = s2
                                    If CSng(s2) > 0 Then
                                        s = s & "Sat, "
                                    End If
                                Else
                                    intakeQty_adj = -1
                                    Return Not intakeQty_adj
                                End If

                                ' Drops everything up to this ")" so the next group is found.
                                ' "1(SU)(WE)" becomes "(WE)", then "", which ends the loop.
                                Days(j) = Days(j).Substring(P_Day_Nbr + 1, Strings.Len(Days(j)) - P_Day_Nbr - 1)
                                Intake = Days(j).IndexOf("(")
                                P_Day_Nbr = Days(j).IndexOf(")")
                            Loop
                            If CSng(s2) > 0 Then
                            If Form1.Pack_Set_CB.Text.Contains("Split") Then     'Split, so add the split at each line
                                Dim f3() As String = Split(Form1.Pack_Set_CB.Text, "-")
                                SIG.Add(s & " - " & f3(0))
                            Else
                                SIG.Add(s.Trim.TrimEnd(","c))
                            End If
                            End If
                            For k = 0 To Max_Days
                                ' The first sub-cell rewrites every column from the weekday table;
                                ' a later one writes only the weekdays it doses.
                                P_Day_Nbr = start_print_Date.AddDays(k).DayOfWeek
                                If a = 0 OrElse intake_Qty(P_Day_Nbr) <> 0 Then Pill_Days(j, k) = intake_Qty(P_Day_Nbr)
                            Next

                            'Remove the pills that are not on the current print
                            Remove_Invalid_Dates(RX_HoldUntilDate, Rx_StartDate, Rx_End_Date, start_print_Date, NbDays, j)
                            '---------------------------------------------modif check if day is filled or not for the grid---------------------------------------------

                            If Date_Ok(NbDays, j) = False Then
                                s1 = s1 + "0"
                            Else
                                s1 = s1 + s2
                            End If
                            '-----------------------------------------------------------------------------------------------------------------------------------------------

                        Else    'Only a QTY is found so Day Everyday based on the quantity
                            ' Plain quantity, every day. Columns 0 To NbDays are filled inclusive,
                            ' so NbDays must not exceed Max_Days. A zero quantity leaves row j
                            ' untouched and skips Remove_Invalid_Dates.
                            If CSng(Days(j)) > 0 Then
                                'it is daily everyday with a QTY
                                For k = 0 To NbDays
                                    Pill_Days(j, k) = Days(j)  'Put the QTY in the Grid
                                Next
                                If Form1.Pack_Set_CB.Text.Contains("Split") Then     'Split, so add the split at each line
                                    Dim f3() As String = Split(Form1.Pack_Set_CB.Text, "-")
                                    SIG.Add(Wording_Intake_Time(j) & "Qty = " & CSng(Days(j)).ToString & ", Every Day - " & f3(0))
                                Else
                                    SIG.Add(Wording_Intake_Time(j) & "Qty = " & CSng(Days(j)).ToString & ", Every Day")
                                End If
                                'Remove Invalid Dates
                                Remove_Invalid_Dates(RX_HoldUntilDate, Rx_StartDate, Rx_End_Date, start_print_Date, NbDays, j)
                            End If
                            If Date_Ok(NbDays, j) = False Then
                                s1 = s1 + "0"
                            Else
                                s1 = s1 + Days(j)
                            End If
                        End If
                        '----------------------------------------------------------------------------------


                    Next
                    'End of the DATE UDAF stuff...

                    s1 = s1 & ";"
                Next    'Next j
            End If
            ' One ";" is appended per intake time, so "1;0;2;0;" ends as "1;0;2;0". Entries from
            ' "##" sub-cells of one time are joined with no separator.
            Do While s1.EndsWith(";")     'Remove ; in the last line 
                s1 = s1.Substring(0, s1.Length - 1)
            Loop
            Intake_Code = s1
        End If
        Return Not intakeQty_adj

    End Function

    ''' <summary>
    ''' True only after a call took the "XXXX" path, the only path shown that writes Blink_Qty.
    ''' Column 1 of row 0 is checked.
    ''' </summary>
    Public Function Special_Instructions() As Boolean
        Return Pill_Days(0, 1) = Blink_Qty
    End Function


End Module
