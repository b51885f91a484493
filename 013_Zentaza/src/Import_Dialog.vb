' Reads a caret-delimited import file twice and writes its patients, medications, photos,
' groupings, extra info and license keys to the database, showing counts and warnings on this
' dialog. The first pass counts the lines and deletes each patient grouping named on a "+++" line,
' so the groupings can be rebuilt. The second pass parses each line, starts a new patient whenever
' field 4 changes, then searches for, inserts, replaces or ignores the patient and its medication
' as Import_Parms directs. IDNOS and Med_Nos carry state across lines so that orphan medications
' of a finished patient, and orphan patients, can be deleted; the Load handler starts the import
' and OK stays disabled until it ends.
Imports Common.Non_SQL

Public Class Import_Dialog

    ''' <summary>
    ''' Collects the IDNO of each patient found or inserted during the second pass; it is the list
    ''' given to Delete_Orphan_Patients at the end, and it is cleared before and after that pass.
    ''' </summary>
    Private IDNOS As New List(Of Integer)
    ''' <summary>
    ''' Holds the Med_No of each medication written successfully for the current patient; it is
    ''' passed to Delete_Orphan_Meds when the patient changes or the file ends, then cleared for the
    ''' next patient.
    ''' </summary>
    Private Med_Nos As New List(Of Integer)
    ''' <summary>
    ''' Fields are separated by "^^", so a literal caret inside a value arrives as this token, and
    ''' each text field is restored with Replace(Replace_Chapeau, "^").
    ''' </summary>
    Private Const Replace_Chapeau = "##Chapeau##"

    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        ' A button press counts as user activity and restarts the automatic logoff countdown.
        Reset_Auto_Logoff_Timer()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs)
        Reset_Auto_Logoff_Timer()
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Copy_CB_Click(sender As System.Object, e As System.EventArgs) Handles Copy_CB.Click
        Reset_Auto_Logoff_Timer()
        ' Clears the clipboard, then puts the whole warning list on it as plain text.
        Clipboard.Clear()
        Dim Prt_Msg As String = ""
        ' Each warning item becomes one line ending in CR LF, so two warnings "A" and "B" give "A"
        ' CRLF "B" CRLF.
        For idx As Integer = 0 To Warning_Lst.Items.Count - 1
            Prt_Msg &= Warning_Lst.Items(idx).ToString & vbCrLf
        Next
        Clipboard.SetText(Prt_Msg)
    End Sub

    Public Sub Execute_Import()

        ' First-pass reader: it only counts lines and clears groupings, is closed in Finally, and
        ' the file is opened again for the second pass.
        Dim sFile As New System.IO.StreamReader(Import_Parms.Import_File)

        Dim Patient_Rec As Patient_Info_Struc
        Dim Med_Rec As Med_Info_Struc
        Dim act_record_ct As Integer
        Dim Import_Action As String
        Dim Last_IDNO As String
        Dim Rec_Ct As Integer = 0
        Dim RC As Import_Return_Struc

        ' Every counter label starts at "0" because later steps parse it with CInt and add to it;
        ' the warning area stays hidden until a warning is added.
        Warning_Lst.Items.Clear()
        Rec_Insert.Text = "0"
        Rec_Replace.Text = "0"
        Rec_Warning.Text = "0"

        Med_Insert.Text = "0"
        Med_Replace.Text = "0"
        Med_Delete.Text = "0"
        Med_Ignore.Text = "0"
        Rec_Ignore.Text = "0"
        Rec_Delete.Text = "0"

        Copy_CB.Visible = False
        Warning_Lst.Visible = False
        Rec_Warning.Visible = False
        Warning_Title.Visible = False

        ' OK stays disabled while the import runs and is enabled again once both passes are done
        ' or the file proved empty.
        OK_Button.Enabled = False

        Dim s As String
        Dim sParts() As String

        Dim photo_split() As String
        Dim grouping_split() As String
        Dim extra_split() As String

        Dim Record_Ct As Integer
        Dim Grouping_ID As String
        Record_Ct = 0
        act_record_ct = 0
        Grouping_ID = ""
        Try
        ' The loop tests EndOfStream only after the first ReadLine, so an empty file gives a
        ' single Nothing read, Record_Ct stays 0 and the empty-file message is shown later.
        Do
            s = sFile.ReadLine
            If s IsNot Nothing Then
                Record_Ct += 1
                ' A grouping line such as "+++7+++a+++b+++c" splits into an empty first element
                ' with the grouping id in index 1; the grouping is deleted only when its id
                ' differs from that of the last grouping line seen, so consecutive lines of one
                ' grouping delete it just once.
                If s.StartsWith("+++") Then
                    grouping_split = Split(s, "+++")
                    If grouping_split.Length >= 5 Then
                        If grouping_split(1) <> Grouping_ID Then
                            Common.Delete_Patient_Grouping(CInt(grouping_split(1)))
                            Grouping_ID = grouping_split(1)
                        End If
                    End If
                End If
            End If
        Loop Until sFile.EndOfStream
        Finally
        sFile.Close()
        sFile.Dispose()
        End Try

        ' The second pass runs only when the first pass counted at least one line; Record_Ct is
        ' also the divisor for the progress bar.
        If Record_Ct > 0 Then

            act_record_ct = 0
            ProgressBar1.Value = 0
            ' Reopens the file so the second pass starts again at its first line.
            sFile = New System.IO.StreamReader(Import_Parms.Import_File)
            Try
            ' Setting Last_IDNO to Nothing makes the first data line always start a new patient.
            Last_IDNO = Nothing
            IDNOS.Clear()

            ' Patient_Rec and Med_Rec persist across lines, so photo, grouping and extra-info
            ' lines attach to whatever patient Patient_Rec holds from the last data line.
            Patient_Rec = Cmn_NonSQL.Reset_PAtient_Info()
            Med_Rec = Cmn_NonSQL.Reset_Med_Info()

            Do

                s = sFile.ReadLine

                Try
                    ' Encoded line breaks are restored before splitting; if ReadLine returned
                    ' Nothing the Replace call throws and the line is skipped through Next_Record
                    ' without being counted.
                    sParts = Split(s.Replace("##vbCrLf##", vbNewLine).Replace("##vbLineFeed##", vbLf), "^^")
                Catch ex As Exception
                    GoTo Next_Record
                End Try

                ' Counts the lines actually processed; it drives the progress bar, and the value 1
                ' marks the first line, before which no orphan deletion may run.
                act_record_ct += 1

                If sParts.Length = 1 And sParts(0).StartsWith("$$$") Then
                    'Insert Key

                    extra_split = Split(sParts(0), "$$$")
                    ' A key line has the form "$$$key$$$", which splits into exactly three parts
                    ' with the key in index 1; any other shape is skipped.
                    If extra_split.Length <> 3 Then GoTo Next_Record
                    Dim Import_Key As Zentaza_Key = Cmn_NonSQL.Reset_License
                    Import_Key.Key = extra_split(1)
                    Import_Key = Cmn_NonSQL.Decrypt_License(Import_Key)
                    ' The key is decrypted through Decrypt_License and saved with the configured
                    ' pharmacy-reset value.
                    Common.Save_Key(Import_Key, Config.Common.Last_PharmID_Reset)
                    GoTo Next_Record
                End If

                If sParts.Length = 1 And sParts(0).StartsWith("&&&") Then
                    'break photo marker into segments

                    photo_split = Split(sParts(0), "&&&")
                    ' A photo line needs at least three "&&&" parts; the data in index 2 is saved
                    ' for the IDNO Patient_Rec currently holds.
                    If photo_split.Length < 3 Then
                        'not enough info
                        GoTo Next_Record
                    End If

                    Common.Save_Patient_Photo(photo_split(2), Patient_Rec.IDNO)
                    GoTo Next_Record
                End If

                If sParts(0).StartsWith("+++") Then
                    'break grouping marker into segments in array
                    grouping_split = Split(sParts(0), "+++")
                    ' A grouping line is tested on sParts(0) only, so any "^^" later on it is
                    ' ignored; it needs six "+++" parts, and indices 4, 2, 3 and 5 are passed to
                    ' Save_Patient_Grouping in that order.
                    If grouping_split.Length < 6 Then
                        'not enough info
                        GoTo Next_Record
                    End If
                    'save it on database
                    Common.Save_Patient_Grouping(Patient_Rec.IDNO, grouping_split(4), grouping_split(2), grouping_split(3), grouping_split(5))
                    GoTo Next_Record
                End If

                If sParts(0).StartsWith("???") Then
                    'Patient Extra Info
                    'break Extra markers into segments
                    extra_split = Split(sParts(0), "???")
                    ' An extra-info line needs three "???" parts, and index 2 is saved against the
                    ' current patient.
                    If extra_split.Length < 3 Then
                        'not enough info
                        GoTo Next_Record
                    End If
                    Common.Save_Patient_Extra(Patient_Rec.IDNO, extra_split(2))
                    GoTo Next_Record
                End If

                ' split record in to parts

                If sParts.Length < 39 Then
                    'Skip bad records
                    Warning_Lst.Items.Add("Invalid Line in Import File :" & s)
                    ' A data line needs at least 39 fields (indices 0 to 38); a shorter line is
                    ' listed as a warning, counted and skipped.
                    Rec_Warning.Text = (CInt(Rec_Warning.Text) + 1).ToString
                    Warning_Lst.Visible = True
                    Copy_CB.Visible = True
                    ' Selecting the first item keeps the list scrolled to its start while warnings
                    ' accumulate.
                    Warning_Lst.SelectedIndex = 0
                    GoTo Next_Record
                End If


                ' Medication fields 28 to 38 are read from every data line; later field groups are
                ' read only when the line is long enough, so shorter formats still import, and any
                ' field not present keeps whatever Med_Rec already held.
                With Med_Rec
                    .RXNO = sParts(28).Replace(Replace_Chapeau, "^")
                    .NDC = sParts(29).Replace(Replace_Chapeau, "^")
                    .NAME = sParts(30).Replace(Replace_Chapeau, "^")
                    .DESCRIPTION = sParts(31).Replace(Replace_Chapeau, "^")
                    .MANUFACTURER = sParts(32).Replace(Replace_Chapeau, "^")
                    .PRESCRIBER = sParts(33).Replace(Replace_Chapeau, "^")
                    Try
                        ' A non-numeric refill count is stored as 99 instead of aborting the line.
                        .REFILLS = CInt(sParts(34))
                    Catch ex As Exception
                        .REFILLS = 99
                    End Try
                    .INSTRUCTIONS = sParts(35).Replace(Replace_Chapeau, "^")
                    .INTAKE_Code = sParts(36).Replace(Replace_Chapeau, "^")
                    .DRUG_FORM = sParts(37).Replace(Replace_Chapeau, "^")
                    If sParts.Length >= 39 Then
                        .Side_Effects = sParts(38).Replace(Replace_Chapeau, "^")
                    End If
                    If sParts.Length >= 40 Then
                        .PRN_QTY = sParts(39)
                    End If
                    ' A quantity of "X" or a blank one is stored as "0".
                    If .PRN_QTY = "X" Or .PRN_QTY.Trim.Length = 0 Then
                        .PRN_QTY = "0"
                    End If
                    If sParts.Length >= 41 Then
                        .ON_HOLD = sParts(40)
                    End If
                    If sParts.Length >= 42 Then
                        ' An unreadable hold date falls back to the far-future default given to
                        ' Return_Date.
                        .HOLD_DATE = Cmn_NonSQL.Return_Date(sParts(41), New Date(2099, 12, 31))
                    End If
                    ' Indices 42 to 53 are read only from lines with at least 54 fields; they fill
                    ' both the patient's receive times and the medication's brand, dates, imprint
                    ' and received flags.
                    If sParts.Length >= 54 Then
                        Patient_Rec.AM_Rcv_Time = sParts(42).Replace(Replace_Chapeau, "^")
                        Patient_Rec.PM_Rcv_Time = sParts(43).Replace(Replace_Chapeau, "^")
                        Patient_Rec.SP_Rcv_Time = sParts(44).Replace(Replace_Chapeau, "^")
                        Patient_Rec.HS_Rcv_Time = sParts(45).Replace(Replace_Chapeau, "^")
                        .BRAND_NAME = sParts(46).Replace(Replace_Chapeau, "^")
                        ' A blank or unreadable start date becomes today.
                        If (sParts(47).Trim.Length > 0) Then
                            Try
                                .START_DATE = Cmn_NonSQL.Return_Date(sParts(47), Today)
                            Catch ex As Exception
                                .START_DATE = Today
                            End Try
                        Else
                            .START_DATE = Today
                        End If
                        ' A blank or unreadable end date becomes today plus 20 years.
                        If (sParts(48).Trim.Length > 0) Then
                            Try
                                .END_DATE = Cmn_NonSQL.Return_Date(sParts(48), Today.AddYears(20))
                            Catch ex As Exception
                                .END_DATE = Today.AddYears(20)
                            End Try
                        Else
                            .END_DATE = Today.AddYears(20)
                        End If
                        .IMPRINT = sParts(49).Replace(Replace_Chapeau, "^")
                        .AM_RECEIVED = sParts(50).Replace(Replace_Chapeau, "^")
                        .PM_RECEIVED = sParts(51).Replace(Replace_Chapeau, "^")
                        .SP_RECEIVED = sParts(52).Replace(Replace_Chapeau, "^")
                        .HS_RECEIVED = sParts(53).Replace(Replace_Chapeau, "^")
                    End If

                    If sParts.Length >= 55 Then
                        .GENERIC = sParts(54).Replace(Replace_Chapeau, "^")
                    End If
                    If sParts.Length >= 56 Then
                        .MAIN_INDICATION = sParts(55).Replace(Replace_Chapeau, "^")
                    End If
                    ' Indices 56 to 60 need at least 62 fields, so a 61-field line skips this
                    ' group even though index 60 exists.
                    If sParts.Length >= 62 Then
                        Patient_Rec.SUSPEND = sParts(56).Replace(Replace_Chapeau, "^")
                        Patient_Rec.Config_Name = sParts(57).Replace(Replace_Chapeau, "^")
                        .RX_NOTE = sParts(58).Replace(Replace_Chapeau, "^")
                        .SPC_PROCESS = sParts(59).Replace(Replace_Chapeau, "^")
                        Patient_Rec.Caller = sParts(60).Replace(Replace_Chapeau, "^")
                    End If
                    If sParts.Length >= 64 Then
                        .PROFILE_ONLY = sParts(61).Replace(Replace_Chapeau, "^")
                        .Manual_Input = sParts(62).Replace(Replace_Chapeau, "^")

                    End If
                    ' The HOA fields are always blanked rather than taken from the file.
                    .AM_HOA = ""
                    .PM_HOA = ""
                    .SP_HOA = ""
                    .HS_HOA = ""

                    If sParts.Length >= 68 Then
                        .Orig_Rx_Date = Cmn_NonSQL.Return_Date(sParts(67), Today)
                    End If
                    ' A non-numeric prescriber id is stored as -1.
                    If sParts.Length >= 70 Then
                        Try
                            .Presc_ID = CInt(sParts(68))
                        Catch ex As Exception
                            .Presc_ID = -1
                        End Try

                        .Cautionary_Statement = sParts(69).Replace(Replace_Chapeau, "^")
                    End If
                    If sParts.Length >= 76 Then
                        ' This import date is overwritten with Today before a patient record is
                        ' written.
                        Patient_Rec.LAST_Import = Cmn_NonSQL.Return_Date(sParts(70), New Date(2000, 1, 1))
                        Try
                            Patient_Rec.PATIENT_DR_ID = CInt(sParts(71))
                        Catch ex As Exception
                            ' A non-numeric doctor id falls back to the default PATIENT_DR_ID of a
                            ' freshly reset patient record.
                            Patient_Rec.PATIENT_DR_ID = Cmn_NonSQL.Reset_PAtient_Info().PATIENT_DR_ID
                        End Try
                        .Lng_Instr = sParts(72).Replace(Replace_Chapeau, "^")
                        .Custom1 = sParts(73).Replace(Replace_Chapeau, "^")
                        .Custom2 = sParts(74).Replace(Replace_Chapeau, "^")
                        .Custom3 = sParts(75).Replace(Replace_Chapeau, "^")
                    End If

                    If sParts.Length >= 77 Then
                        Patient_Rec.DayCare = sParts(76)
                    End If

                    If sParts.Length >= 78 Then
                        ' Deep_Blister is parsed only from values of four or more characters, such
                        ' as "True" or "False"; shorter values leave the previous setting.
                        If sParts(77).Trim.Length >= 4 Then
                            Try
                                Patient_Rec.Deep_Blister = CBool(sParts(77))
                            Catch ex As Exception
                                Patient_Rec.Deep_Blister = False
                            End Try

                        End If
                    End If
                    ' Med_No is set to 0 before Search_Med, which decides the final number.
                    .Med_No = 0
                End With

                ' A new patient starts whenever field 4 differs from the previous data line's, so
                ' lines of one patient must be adjacent; a patient whose lines are split apart is
                ' processed again.
                If Last_IDNO Is Nothing OrElse Last_IDNO <> sParts(4) Then
                    Last_IDNO = sParts(4)
                    ' Before switching, orphan meds of the previous patient are deleted using
                    ' Med_Nos; this is skipped on the first line, when that patient has IDNO -1,
                    ' or when it has no medications written.
                    If act_record_ct <> 1 And Import_Parms.Lonely_Meds_Delete And Patient_Rec.IDNO <> -1 And Med_Nos.Count >= 1 Then
                        RC = Common.Delete_Orphan_Meds(Patient_Rec.IDNO, Med_Nos, pUserProfile.Logon_User_Id)
                    End If
                    Med_Nos.Clear()
                    ' Rec_Ct of 0 means no log entry exists yet for this patient; the medication
                    ' step creates one when needed.
                    Rec_Ct = 0
                    With Patient_Rec
                        .FirstName = sParts(0).Replace(Replace_Chapeau, "^")
                        .LastName = sParts(1).Replace(Replace_Chapeau, "^")
                        .FileNo = sParts(2).Replace(Replace_Chapeau, "^")
                        ' A blank birthdate is replaced by a fixed placeholder before it is
                        ' formatted as yyyy-MM-dd.
                        If (sParts(3).Trim.Length = 0) Then sParts(3) = "01/01/1900"
                        .BIRTHDATE = Format(Cmn_NonSQL.Return_Date(sParts(3), New Date(2099, 12, 31)), "yyyy-MM-dd")
                        ' Only import type "I" keeps the IDNO from the file (or -1 if it is not
                        ' numeric); other types use -1, so the file's IDNO plays no part in the
                        ' search.
                        If Import_Parms.Import_Type = "I" Then
                            Try
                                .IDNO = CInt(sParts(4))
                            Catch ex As Exception
                                .IDNO = -1
                            End Try
                        Else
                            .IDNO = -1
                        End If
                        .ADRESS1 = sParts(5).Replace(Replace_Chapeau, "^")
                        .ADRESS2 = sParts(6).Replace(Replace_Chapeau, "^")
                        .CITY = sParts(7).Replace(Replace_Chapeau, "^")
                        .STATE = sParts(8).Replace(Replace_Chapeau, "^")
                        .ZIP = sParts(9).Replace(Replace_Chapeau, "^")
                        .PHONE = sParts(10).Replace(Replace_Chapeau, "^")
                        .BIRTHNAME = sParts(11).Replace(Replace_Chapeau, "^")
                        .LOCATION = sParts(12).Replace(Replace_Chapeau, "^")
                        .FACILITY_ID = sParts(13).Replace(Replace_Chapeau, "^")
                        .LANGUAGE = sParts(14).Replace(Replace_Chapeau, "^")
                        .COMMENT = sParts(15).Replace(Replace_Chapeau, "^")
                        .DIAGNOSIS = sParts(16).Replace(Replace_Chapeau, "^")
                        .OTHER_INFO = sParts(17).Replace(Replace_Chapeau, "^")
                        .ALLERGIES = sParts(18).Replace(Replace_Chapeau, "^")
                        .SEX = sParts(19).Replace(Replace_Chapeau, "^")
                        .PATIENT_DOCTOR = sParts(20).Replace(Replace_Chapeau, "^")

                        .INTAKE_TIMES = sParts(22).Replace(Replace_Chapeau, "^")
                        .CUSTOM_SET = sParts(23).Replace(Replace_Chapeau, "^")
                        .LOCKED = sParts(24).Replace(Replace_Chapeau, "^")
                        Try
                            ' A missing or unreadable timestamp yields the fallback date,
                            ' recognised by its date prefix and replaced by the current time with
                            ' hundredths of a second.
                            .LAST_TSTMP = Format(Cmn_NonSQL.Return_Date(sParts(25), New Date(2013, 1, 1)), "yyyy-MM-dd HH:mm:ss")
                            If .LAST_TSTMP.StartsWith("2013-01-01") Then
                                .LAST_TSTMP = Format(Now, "yyyy-MM-dd HH:mm:ss.ff")
                            End If
                        Catch ex As Exception
                            .LAST_TSTMP = Format(Now, "yyyy-MM-dd HH:mm:ss.ff")
                        End Try
                        ' LAST_DISP_DATE is set only when the value starts with "20" or is blank;
                        ' any other value leaves the previous date.
                        If sParts(21).StartsWith("20") Then
                            Try
                                .LAST_DISP_DATE = Cmn_NonSQL.Return_Date(sParts(21), Now)
                            Catch ex As Exception
                                .LAST_DISP_DATE = Now
                            End Try
                        ElseIf sParts(21).Trim.Length = 0 Then
                            .LAST_DISP_DATE = Now
                        End If
                    End With
                    ' The display name is built before the search, because Search_Patient_Info
                    ' returns a record that replaces Patient_Rec.
                    Dim New_Patient_Model As String = Patient_Rec.LastName & ", " & Patient_Rec.FirstName

                    ' An IDNO of -1 from the search means no match and leads to INSERT; a match
                    ' leads to REPLACE, is added to IDNOS and, with Replace_All_Meds, has all its
                    ' medications deleted at once.
                    Patient_Rec = Common.Search_Patient_Info(Patient_Rec, Nothing, Config.Common.Interface_Name, Config.Common.Languages)
                    If Patient_Rec.IDNO = -1 Then
                        Import_Action = "INSERT"
                    Else
                        Import_Action = "REPLACE"
                        IDNOS.Add(Patient_Rec.IDNO)
                        If Import_Parms.Replace_All_Meds Then
                            Common.Delete_All_Patient_Meds(Patient_Rec.IDNO)
                        End If

                    End If

                    ' And binds tighter than Or: the patient is ignored when it exists and
                    ' Existing_Patient_Info_Replace is off, or when it is new and
                    ' New_Patient_Create is off.
                    If (Not Import_Parms.Existing_Patient_Info_Replace) And Patient_Rec.IDNO <> -1 Or Not Import_Parms.New_Patient_Create And Patient_Rec.IDNO = -1 Then
                        'Ignore Import
                        Import_Action = "IGNORE"
                        Rec_Ignore.Text = (CInt(Rec_Ignore.Text) + 1).ToString
                    End If

                    If Import_Action <> "IGNORE" Then

                        ' Replacing a patient first deletes the existing record; a failure becomes
                        ' a warning, and a success adds the affected medication and patient
                        ' counts.
                        If Import_Parms.Existing_Patient_Info_Replace And (Patient_Rec.IDNO <> -1) Then
                            'Replace Patient Info

                            RC = Common.Delete_Patient_By_ID(Patient_Rec.IDNO, False)
                            If Not RC.Success Then
                                Warning_Lst.Items.Add(sParts(1) & " " & sParts(0) & " : " & RC.Warning_Msg)
                                Rec_Warning.Text = (CInt(Rec_Warning.Text) + 1).ToString
                            Else
                                Med_Delete.Text += RC.Meds_Affected
                                Rec_Delete.Text += RC.Patients_Affected
                            End If
                        End If

                        If (Import_Parms.New_Patient_Create Or Import_Parms.Existing_Patient_Info_Replace) Then   'need to check do we do pat record or not
                            'OK to do patient record

                            If Import_Action = "INSERT" Then
                                ' A new patient keeps the file's IDNO for import type "I" when
                                ' field 4 is not blank; otherwise Get_Next_IDNO assigns one.
                                If sParts(4).Trim.Length > 0 And Import_Parms.Import_Type = "I" Then
                                    Patient_Rec.IDNO = sParts(4)
                                Else
                                    Patient_Rec.IDNO = Common.Get_Next_IDNO()
                                End If
                                IDNOS.Add(Patient_Rec.IDNO)
                            End If
                            Patient_Rec.LAST_Import = Today

                            RC = Common.DO_Import_Insert(Patient_Rec)

                            ' A failed patient write adds a warning and jumps past the medication
                            ' part of the line.
                            If Not (RC.Success) Then
                                Warning_Lst.Items.Add(sParts(1) & " " & sParts(0) & " : " & RC.Warning_Msg)
                                Rec_Warning.Text = (CInt(Rec_Warning.Text) + 1).ToString
                                GoTo Next_Record
                            Else
                                ' The log entry id is kept in Rec_Ct so medication log details of
                                ' this patient attach to the same entry.
                                Rec_Ct = Common.Insert_Log(Patient_Rec.IDNO, New_Patient_Model, pUserProfile.Logon_User_Id, "MANUAL IMPORT")

                                If Import_Action = "INSERT" Then
                                    Rec_Insert.Text = (CInt(Rec_Insert.Text) + 1).ToString
                                    Common.Insert_Log_Details(Rec_Ct, "IMPORT NEW PATIENT", "", New_Patient_Model, New_Patient_Model)
                                Else
                                    Rec_Replace.Text += 1
                                    Common.Insert_Log_Details(Rec_Ct, "IMPORT UPDATE PATIENT", "", New_Patient_Model, New_Patient_Model)
                                End If
                            End If
                        End If
                    End If
                End If

                'Do Med Processes
                Med_Rec.IDNO = Patient_Rec.IDNO

                ' An Rx number of "-1" marks a patient-only line, and Med_No -2 forces IGNORE
                ' below; otherwise Search_Med returns Med_No -1 when no match exists, or the
                ' matching Med_No.
                If sParts(28) = "-1" Then
                    'Do not do med record
                    Med_Rec.Med_No = -2
                Else
                    Med_Rec = Common.Search_Med(Med_Rec, Config.Common.Interface_Name)
                End If

                ' With Replace_All_Meds, every med is inserted, except on patient-only lines or
                ' without a patient, and the ignore options below do not apply, because the
                ' existing meds were already deleted.
                If Import_Parms.Replace_All_Meds Then
                    ' Under Replace_All_Meds a medication that Search_Med matched is still
                    ' inserted, since the action is INSERT and Get_Next_Pill_No assigns it a new
                    ' number.
                    Import_Action = If(Med_Rec.Med_No = -2 Or Patient_Rec.IDNO = -1, "IGNORE", "INSERT")
                    Med_Rec.IDNO = Patient_Rec.IDNO
                Else
                    If Med_Rec.Med_No = -2 Then
                        Import_Action = "IGNORE"
                    ElseIf Med_Rec.Med_No = -1 Then
                        Import_Action = "INSERT"
                        Med_Rec.IDNO = Patient_Rec.IDNO
                    Else
                        Import_Action = "REPLACE"

                    End If
                End If

                ' Same precedence as the patient check: ignored when the med exists and
                ' Existing_Meds_Replace is off, when it is new and New_Meds_Insert is off, or when
                ' it has no patient and New_Patient_Create is off; Replace_All_Meds skips this
                ' step.
                If (Not Import_Parms.Existing_Meds_Replace) And Med_Rec.Med_No <> -1 Or Not Import_Parms.New_Meds_Insert And Med_Rec.Med_No = -1 Or Not Import_Parms.New_Patient_Create And Med_Rec.IDNO = -1 Then
                    If Not Import_Parms.Replace_All_Meds Then
                        'Ignore
                        Import_Action = "IGNORE"
                        Med_Ignore.Text += 1
                    End If
                End If

                ' A replaced medication is deleted by IDNO and Med_No before being inserted again,
                ' so a REPLACE keeps its Med_No while INSERT gets the next pill number.
                If Import_Action <> "IGNORE" Then
                    'MEds processed
                    If Import_Parms.Existing_Meds_Replace And Med_Rec.Med_No <> -1 Then
                        'Delete Matching Med
                        RC = Common.Delete_Med_By_ID_And_No(Med_Rec.IDNO, Med_Rec.Med_No)

                        If Not RC.Success Then
                            Warning_Lst.Items.Add(sParts(1) & " " & sParts(0) & " : " & RC.Warning_Msg)
                            Rec_Warning.Text = (CInt(Rec_Warning.Text) + 1).ToString
                        End If
                    End If

                    If Import_Parms.Existing_Meds_Replace Or Import_Parms.New_Meds_Insert Then
                        'Med_No aleady set

                        If Import_Action <> "REPLACE" Then
                            Med_Rec.Med_No = Common.Get_Next_Pill_No(Patient_Rec.IDNO)
                        End If

                        RC = Common.DO_Import_Insert(Med_Rec)
                        Dim Prt_detail As String = ""
                        ' The log detail joins the present fields, e.g. NDC "123", Rx "45" and
                        ' name "X" give "NDC:123Rx:45  Med:X".
                        If sParts(29).Trim.Length > 0 Then Prt_detail &= "NDC:" & sParts(29)
                        If sParts(28).Trim.Length > 0 Then Prt_detail &= "Rx:" & sParts(28)
                        If sParts(30).Trim.Length > 0 Then Prt_detail &= "  Med:" & sParts(30)

                        If Not (RC.Success) Then
                            Warning_Lst.Items.Add(sParts(1) & " " & sParts(0) & " : " & RC.Warning_Msg)
                            Rec_Warning.Text = (CInt(Rec_Warning.Text) + 1).ToString
                        Else
                            ' Only medications written successfully go into Med_Nos, so orphan
                            ' deletion keeps exactly those.
                            Med_Nos.Add(Med_Rec.Med_No)
                            ' A patient that was ignored or unchanged gets its log entry here, on
                            ' its first medication written.
                            If Rec_Ct = 0 Then Rec_Ct = Common.Insert_Log(Patient_Rec.IDNO, Patient_Rec.LastName & ", " & Patient_Rec.FirstName, pUserProfile.Logon_User_Id, "MANUAL IMPORT")
                            If Import_Action = "INSERT" Then
                                Med_Insert.Text += 1
                                Common.Insert_Log_Details(Rec_Ct, "IMPORT NEW MED", "", Prt_detail, Prt_detail)
                            ElseIf Import_Action = "REPLACE" Then
                                Med_Replace.Text += 1
                                Common.Insert_Log_Details(Rec_Ct, "IMPORT REPLACE MED", "", Prt_detail, Prt_detail)
                            End If
                        End If
                    End If
                End If

Next_Record:
                ' Progress is capped at 99 inside the loop and only ever increases; e.g. 50 of 200
                ' lines gives CInt(24.75) = 25.
                If CInt(act_record_ct / Record_Ct * 99) > ProgressBar1.Value Then
                    ProgressBar1.Value = CInt(act_record_ct / Record_Ct * 99)
                End If

                ' The warning controls are shown as soon as any warning exists.
                If Warning_Lst.Items.Count > 0 Then
                    Warning_Lst.Visible = True
                    Copy_CB.Visible = True
                    Warning_Lst.SelectedIndex = 0
                    Rec_Warning.Visible = True
                    Warning_Title.Visible = True

                End If
                ' Lets the dialog repaint and process input while the import runs on the UI
                ' thread.
                Common.DoEvents()

            Loop Until sFile.EndOfStream

            ' The last patient gets no patient change after it, so its orphan medications are
            ' handled here once the loop ends.
            If Import_Parms.Lonely_Meds_Delete And Patient_Rec.IDNO <> -1 And Med_Nos.Count >= 1 Then
                RC = Common.Delete_Orphan_Meds(Patient_Rec.IDNO, Med_Nos, pUserProfile.Logon_User_Id)
            End If
            ' Orphan patients are deleted relative to IDNOS, the patients found or inserted in
            ' this import.
            If Import_Parms.Lonely_Patient_Delete Then
                If IDNOS.Count >= 1 Then
                    RC = Common.Delete_Orphan_Patients(IDNOS, pUserProfile.Logon_User_Id)
                End If
            End If

            IDNOS.Clear()

            Finally
            sFile.Close()
            sFile.Dispose()
            End Try
        Else
            ' Reached when the first pass counted no lines; OK is still enabled below.
            MsgBox("Import File is empty")
        End If
        OK_Button.Enabled = True

        ' The bar is set to full only once the import has finished.
        ProgressBar1.Value = 100

        Me.Refresh()

    End Sub

    ''' <summary>
    ''' The dialog is shown, brought to the front and repainted before the import starts, so the
    ''' progress and counts stay visible while Execute_Import runs synchronously inside Load.
    ''' </summary>
    Private Sub Import_Dialog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Common.Get_App_Icon(False)
        Me.TopMost = True
        Me.Show()
        Me.Focus()
        Me.BringToFront()
        Common.DoEvents()

        Execute_Import()
    End Sub

End Class
