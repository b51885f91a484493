' Saves the patient and medication edits from the PatientInfo form to the database in one
' transaction, and writes an audit log of what changed. Save_Patient_DB first reads the stored
' patient. It deletes the MEDS rows of the grid rows that carry a status, then either inserts a
' full PATIENT row or updates only the columns whose form value differs from the stored one. It
' then logs the patient changes, re-inserts and logs the NEW and EDIT medication rows, and commits
' once at the end. It relies on module-level state such as IDNo, Action, Suspended,
' Old_Patient_Info, Old_Meds_Info and Data_Updated, and copies changed values into the selected
' row of Main.DataGridView2.
#Region "Imports"

Imports Common
Imports System.Windows.Forms
Imports System.Data.SQLite
Imports System.Math
Imports System.ComponentModel

#End Region

Partial Module Patient_Info_Module

#Region "Save Patient_DB"

    ''' <summary>
    ''' Returns DialogResult.Retry when the update path finds no row selected in Main.DataGridView2,
    ''' and OK in every other case that reaches End_Loop. That includes a connection that does not
    ''' open and a step that fails and jumps out, so failures show only through message boxes or
    ''' Send_Error. Exceptions raised outside the inner Try blocks, such as a failed CInt on a
    ''' medication cell, leave the function after the Finally has disposed the connectors, without
    ''' reaching the Commit.
    ''' </summary>
    Public Function Save_Patient_DB() As DialogResult
        ' Suspended is reduced to the first letter of its text, upper-cased, and mapped to the
        ' flag stored in SUSPEND. "True" gives "T" and so "Y", while "False" or any other first
        ' letter gives "N". The same Susp value feeds the INSERT, the UPDATE comparison and the
        ' log.
        Dim Susp = Suspended.ToString.Substring(0, 1).ToUpper
        If Susp = "T" Then
            Susp = "Y"
        Else
            Susp = "N"
        End If

        ' This object holds the connection, command and transaction used by every statement below,
        ' and the Finally disposes it on every exit that passes through the Try.
        Dim SQL_Connectors1 As New Common.SQL_Cls.SQL_Connectors(1)
        Dim Med_Record As New Non_SQL.Med_Info_Struc
        ' Comma-separated PILL_NO values of the grid rows that carry a status, used for the IN
        ' list of the MEDS delete.
        Dim Meds_List As String = ""
        ' Holds one name per changed patient column. Its count decides whether the patient
        ' statement runs and whether the save counts as a patient change, and its names drive the
        ' per-field log entries.
        Dim All_Fields As New List(Of String)
        ' Reply starts as OK, and only the update path can change it, to Retry.
        Dim Reply As DialogResult = DialogResult.OK
        ' Turns True as soon as one grid row with a numeric PILL_NO and a nonblank STATUS is
        ' found. It decides whether the MEDS delete runs, which of two places opens the
        ' transaction, and whether the log block runs when no patient field changed.
        Dim New_MedsInfo As Boolean = False

        Try
        ' If the connection does not open, everything up to the Finally is skipped. Nothing is
        ' read, written or logged, and the function returns OK.
        If Main_Module.Common.OpenConnection2(SQL_Connectors1.Conn, Main_Module.Common.Manual_Interface_DataBase, True, True) Then
            ' The stored patient is read before any write, so each form value can be compared with
            ' it and its old value can go into the log. A missing or blank LastName here is what
            ' later marks the save as a new patient in the log.
            Old_Patient_Info = Main_Module.Common.Read_Current_Patient_Info(IDNo) ' Read Current patient Information

            ' Collects the PILL_NO of every row whose STATUS is set, whatever the status is, so
            ' NEW, EDIT and DELETE rows all land in the delete list. If rows with PILL_NO 3 and 5
            ' carry a status and the row with 7 has none, Meds_List becomes "3,5,".
            For i = 0 To PatientInfo.Med_GridView.RowCount - 1
                Try

                    If PatientInfo.Med_GridView.Rows(i).Cells("PILL_NO").Value IsNot Nothing AndAlso
                       PatientInfo.Med_GridView.Rows(i).Cells("STATUS").Value IsNot Nothing AndAlso
                       PatientInfo.Med_GridView.Rows(i).Cells("STATUS").Value.ToString.ToUpper.Trim.Length > 0 Then

                        ' PILL_NO goes through CInt, so text that is not a number throws here. The
                        ' row is then left out of the list, and New_MedsInfo is not set by it.
                        Meds_List &= CInt(PatientInfo.Med_GridView.Rows(i).Cells("PILL_NO").Value.ToString).ToString & ","
                        New_MedsInfo = True
                    End If
                Catch ex As Exception
                    ' The message gives the zero-based row index and the row count, for example
                    ' "Row 2/5" for the third of five rows. The loop then goes on with the next
                    ' row.
                    Main_Module.Common.Send_Error("Save_Patient_DB", "Row " & i.ToString & "/" & PatientInfo.Med_GridView.RowCount.ToString, "")
                End Try
            Next

            ' Edited medications are stored by delete and re-insert. The DELETE below removes the
            ' old row for every listed pill number, and the insert loop further down writes back
            ' only the rows marked NEW or EDIT. A row marked DELETE is therefore removed here and
            ' not written again.
            If New_MedsInfo Then
                ' Remove Old Meds
                Main_Module.Common.Read_Current_Meds(IDNo, Old_Meds_Info)
                ' The trailing comma is dropped so that the IN list is well formed: "3,5," becomes
                ' "3,5".
                Meds_List = Meds_List.TrimEnd(",")
                ' The delete opens the transaction that also holds the patient write and the med
                ' inserts, so it is committed only together with them at the end.
                SQL_Connectors1.Trx = SQL_Connectors1.Conn.BeginTransaction
                ' The command must be bound to the new transaction before the DELETE so that the
                ' delete becomes part of it.
                SQL_Connectors1.Cmd.Transaction = SQL_Connectors1.Trx

                ' Only this patient's rows whose PILL_NO is in the list are removed. The patient's
                ' other medications stay as stored.
                SQL_Connectors1.Cmd.CommandText = " DELETE FROM MEDS "
                SQL_Connectors1.Cmd.CommandText &= " WHERE IDNO = " & IDNo.ToString
                SQL_Connectors1.Cmd.CommandText &= " AND PILL_NO IN (" & Meds_List.ToString & ")"
                Try
                    SQL_Connectors1.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical)
                    ' A failed delete stops the save: the patient write and the med inserts are
                    ' skipped and the connectors are disposed.
                    GoTo End_Loop
                End Try

            End If

            ' This transaction, opened here unless the delete above already opened it, holds the
            ' patient INSERT or UPDATE and every med insert, and it is committed only at the end.
            If Not New_MedsInfo Then SQL_Connectors1.Trx = SQL_Connectors1.Conn.BeginTransaction
            ' The command is bound to the transaction on both paths, so the patient write and
            ' every med insert run inside it.
            SQL_Connectors1.Cmd.Transaction = SQL_Connectors1.Trx

            ' Any Action other than "New" takes the update path. The insert below is also reached
            ' from Writing_Pat_Info when an UPDATE matches no row.
            If Action <> "New" Then GoTo Write_Rec

' Builds a full PATIENT row from the form. Text values are quoted with every single quote doubled,
' while IDNO and PATIENT_DR_ID go in as unquoted numbers.
write:
            '*** ADD DATA TO PATIENT TABLE ***
            SQL_Connectors1.Cmd.CommandText = "INSERT INTO PATIENT (IDNO, FIRSTNAME, LASTNAME, BIRTHNAME, PID, "
            SQL_Connectors1.Cmd.CommandText &= " BIRTHDATE, ADRESS1, ADRESS2, CITY, STATE, ZIP, PHONE, LOCATION, FACILITY_ID, "
            SQL_Connectors1.Cmd.CommandText &= "LANGUAGE, COMMENT, DIAGNOSIS, ALLERGIES, OTHER_INFO, SEX, PATIENT_DOCTOR, LAST_DISP_DATE, "
            SQL_Connectors1.Cmd.CommandText &= "INTAKE_TIMES, CUSTOM_SET, LOCKED, LAST_TSTMP, AM_RECEIVED, PM_RECEIVED, SP_RECEIVED, HS_RECEIVED, "
            SQL_Connectors1.Cmd.CommandText &= "SUSPEND, CONFIG_NAME, CALLER, LAST_IMPORT_DATE, PATIENT_DR_ID, IMPORT_FREEZE, DAYCARE, DEEP_BLIST) VALUES ("

            SQL_Connectors1.Cmd.CommandText &= IDNo.ToString & ","
            SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.FirstNameTextBox.Text.Trim.Replace("'", "''") & "',"
            SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.LastNameTextBox.Text.Trim.Replace("'", "''") & "',"
            SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.BirthNameTextBox.Text.Replace("'", "''") & "',"
            SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.FileIdTextBox.Text.Replace("'", "''") & "',"
            ' The birth date is written as yyyy-MM-dd, the same form the update path compares with
            ' the stored BIRTHDATE.
            SQL_Connectors1.Cmd.CommandText &= "'" & Format(PatientInfo.BirthDateDateTimePicker.Value.Date, "yyyy-MM-dd").ToString & "',"

            SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.Adress1TxtBox.Text.Replace("'", "''") & "',"
            SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.Adress2TextBox.Text.Replace("'", "''") & "',"
            SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.City_TextBox.Text.Replace("'", "''") & "',"
            SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.State_TextBox.Text.Replace("'", "''") & "',"
            SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.ZipCode_TextBox.Text.Replace("'", "''") & "',"
            SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.phone_TextBox.Text.Replace("'", "''") & "',"
            SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.Location_Txt.Text.Replace("'", "''") & "',"
            SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.Fac_ID.Text.Replace("'", "''") & "',"

            ' LANGUAGE stores the value Get_AWS_Abbrev returns for the box text. The update path
            ' compares and writes that same value, so both paths store the same form.
            SQL_Connectors1.Cmd.CommandText &= "'" & Get_AWS_Abbrev(PatientInfo.Language_Box.Text) & "',"
            SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.Patient_Comment.Text.Replace("'", "''") & "',"
            SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.Diagnosis.Text.Replace("'", "''") & "',"
            SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.Allergies.Text.Replace("'", "''") & "',"
            SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.Other_Info.Text.Replace("'", "''") & "',"
            ' SEX keeps only the first character, upper-cased, so "female" gives "F". An empty
            ' Sex_CB text makes Substring throw, and because the outer Try has no Catch, the
            ' exception leaves the function after the Finally.
            SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.Sex_CB.Text.Substring(0, 1).ToUpper & "',"

            SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.Patient_Doctor.Text.Trim.Replace("'", "''") & "',"

            ' LAST_DISP_DATE is set to today's date.
            SQL_Connectors1.Cmd.CommandText &= "'" & Format(Now, "yyyy-MM-dd") & "',"
            SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.Intake_Times.Text.Replace("'", "''") & "', "
            ' After CUSTOM_SET, the literal '0' fills LOCKED, and the next line opens the
            ' LAST_TSTMP value.
            SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.Custom_Set.Text.Replace("'", "''") & "','0','"
            ' The timestamp keeps hundredths of a second and drops the rest: a time of
            ' 14:03:07.425 is written as 14:03:07.42.
            SQL_Connectors1.Cmd.CommandText &= Format(Now, "yyyy-MM-dd HH:mm:ss.ff") & "', "

            ' The four RECEIVED columns take the long descriptions from the first entry of
            ' Config.Common.Intake_Times, not from the form.
            SQL_Connectors1.Cmd.CommandText &= "'" & Config.Common.Intake_Times(0).AM_Long_Desc & "', "
            SQL_Connectors1.Cmd.CommandText &= "'" & Config.Common.Intake_Times(0).PM_Long_Desc & "', "
            SQL_Connectors1.Cmd.CommandText &= "'" & Config.Common.Intake_Times(0).SP_Long_Desc & "', "
            SQL_Connectors1.Cmd.CommandText &= "'" & Config.Common.Intake_Times(0).HS_Long_Desc & "', "
            SQL_Connectors1.Cmd.CommandText &= "'" & Susp & "', "
            SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.Config_List.Text.Replace("'", "''") & "', "
            ' CALLER is written as an empty string.
            SQL_Connectors1.Cmd.CommandText &= "'', "
            ' LAST_IMPORT_DATE gets the fixed date literal from the code, in yyyy-MM-dd form. The
            ' log code passes the same literal to Cmn_NonSQL.Return_Date.
            SQL_Connectors1.Cmd.CommandText &= "'" & Format(#12/31/2099#, "yyyy-MM-dd") & "',"
            ' Val yields a Double, and its text is written as it is, so "12.5" stores 12.5. The
            ' update path passes the same value through CInt, which gives 12.
            SQL_Connectors1.Cmd.CommandText &= Val(PatientInfo.Patient_Dr_ID.Text).ToString & ","
            ' Checkbox states are written as the Boolean text "True" or "False", the same text the
            ' update path writes for IMPORT_FREEZE and DEEP_BLIST.
            SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.Import_Freeze.Checked.ToString & "', "
            SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.DayCare_Value.Text.Replace("'", "''") & "', "
            SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.Deep_Blister.Checked.ToString & "') "

            ' The empty name makes All_Fields non-empty. The INSERT is therefore executed at
            ' Writing_Pat_Info and the save counts as a patient change for the log, while the name
            ' itself matches no Case in the log loop.
            All_Fields.Add("")
            ' Jumps past the UPDATE builder, which would otherwise replace the INSERT text in
            ' CommandText.
            GoTo Writing_Pat_Info


' The UPDATE carries only the columns whose form value differs from Old_Patient_Info. Each changed
' column appends "COL = 'value'," and records a name in All_Fields. LAST_TSTMP is always appended
' last without a comma, which closes the list. With only the city changed, the text reads UPDATE
' PATIENT SET CITY = 'x',LAST_TSTMP = '...' WHERE IDNO = n.
Write_Rec:

            'Save Changes in PATIENT DB
            SQL_Connectors1.Cmd.CommandText = "UPDATE PATIENT SET "
            ' Grid cells are updated only when exactly one row is selected in Main.DataGridView2.
            ' With none selected, Reply becomes Retry for the caller. With several selected, no
            ' cell is touched and Reply stays OK.
            Dim Selected_Rows = Main.DataGridView2.SelectedRows.Count
            If Selected_Rows = 0 Then Reply = DialogResult.Retry

            ' Only the box text is trimmed before comparing, and the stored value is used as read.
            ' The exceptions are COMMENT, DIAGNOSIS, ALLERGIES and OTHER_INFO, which trim both
            ' sides, and LANGUAGE, which also ignores case. First name, last name and doctor are
            ' stored trimmed. Most other text columns store the untrimmed box text but put the
            ' trimmed text into the grid.
            If PatientInfo.FirstNameTextBox.Text.Trim <> Old_Patient_Info.FirstName Then
                SQL_Connectors1.Cmd.CommandText &= "FIRSTNAME = '" & PatientInfo.FirstNameTextBox.Text.Trim.Replace("'", "''") & "',"
                If Selected_Rows = 1 Then Main.DataGridView2.SelectedRows(0).Cells("FIRSTNAME").Value = PatientInfo.FirstNameTextBox.Text.Trim
                All_Fields.Add("FIRSTNAME")
            End If

            If PatientInfo.LastNameTextBox.Text.Trim <> Old_Patient_Info.LastName Then
                SQL_Connectors1.Cmd.CommandText &= "LASTNAME = '" & PatientInfo.LastNameTextBox.Text.Trim.Replace("'", "''") & "',"
                If Selected_Rows = 1 Then Main.DataGridView2.SelectedRows(0).Cells("LASTNAME").Value = PatientInfo.LastNameTextBox.Text.Trim
                All_Fields.Add("LASTNAME")
            End If

            If PatientInfo.BirthNameTextBox.Text.Trim <> Old_Patient_Info.BIRTHNAME Then
                SQL_Connectors1.Cmd.CommandText &= "BIRTHNAME = '" & PatientInfo.BirthNameTextBox.Text.Replace("'", "''") & "',"
                If Selected_Rows = 1 Then Main.DataGridView2.SelectedRows(0).Cells("BIRTHNAME").Value = PatientInfo.BirthNameTextBox.Text.Trim
                All_Fields.Add("BIRTHNAME")
            End If
            If PatientInfo.FileIdTextBox.Text.Trim <> Old_Patient_Info.FileNo Then
                SQL_Connectors1.Cmd.CommandText &= "PID = '" & PatientInfo.FileIdTextBox.Text.Replace("'", "''") & "',"
                If Selected_Rows = 1 Then Main.DataGridView2.SelectedRows(0).Cells("PID").Value = PatientInfo.FileIdTextBox.Text.Trim
                All_Fields.Add("PID")
            End If
            ' The picker value is formatted as yyyy-MM-dd and compared as text with the stored
            ' BIRTHDATE, so an unchanged date matches only if the stored value is in that same
            ' form.
            If Format(PatientInfo.BirthDateDateTimePicker.Value, "yyyy-MM-dd") <> Old_Patient_Info.BIRTHDATE Then
                SQL_Connectors1.Cmd.CommandText &= "BIRTHDATE = '" & Format(PatientInfo.BirthDateDateTimePicker.Value.Date, "yyyy-MM-dd").ToString & "',"
                ' The grid shows MM/dd/yyyy. In a custom format the "/" becomes the culture's date
                ' separator, so the Replace turns a "-" separator back into "/" and the grid shows
                ' slashes under any culture.
                If Selected_Rows = 1 Then Main.DataGridView2.SelectedRows(0).Cells("BIRTHDATE").Value = Format(PatientInfo.BirthDateDateTimePicker.Value, "MM/dd/yyyy").Replace("-", "/")
                All_Fields.Add("BIRTHDATE")
            End If
            If PatientInfo.Adress1TxtBox.Text.Trim <> Old_Patient_Info.ADRESS1 Then
                SQL_Connectors1.Cmd.CommandText &= "ADRESS1 = '" & PatientInfo.Adress1TxtBox.Text.Replace("'", "''") & "',"
                If Selected_Rows = 1 Then Main.DataGridView2.SelectedRows(0).Cells("ADRESS1").Value = PatientInfo.Adress1TxtBox.Text.Trim
                All_Fields.Add("ADRESS1")
            End If
            If PatientInfo.Adress2TextBox.Text.Trim <> Old_Patient_Info.ADRESS2 Then
                SQL_Connectors1.Cmd.CommandText &= "ADRESS2 = '" & PatientInfo.Adress2TextBox.Text.Replace("'", "''") & "',"
                If Selected_Rows = 1 Then Main.DataGridView2.SelectedRows(0).Cells("ADRESS2").Value = PatientInfo.Adress2TextBox.Text.Trim
                All_Fields.Add("ADRESS2")
            End If
            If PatientInfo.City_TextBox.Text.Trim <> Old_Patient_Info.CITY Then
                SQL_Connectors1.Cmd.CommandText &= "CITY = '" & PatientInfo.City_TextBox.Text.Replace("'", "''") & "',"
                If Selected_Rows = 1 Then Main.DataGridView2.SelectedRows(0).Cells("CITY").Value = PatientInfo.City_TextBox.Text.Trim
                All_Fields.Add("CITY")
            End If
            If PatientInfo.State_TextBox.Text.Trim <> Old_Patient_Info.STATE Then
                SQL_Connectors1.Cmd.CommandText &= "STATE = '" & PatientInfo.State_TextBox.Text.Replace("'", "''") & "',"
                If Selected_Rows = 1 Then Main.DataGridView2.SelectedRows(0).Cells("STATE").Value = PatientInfo.State_TextBox.Text.Trim
                All_Fields.Add("STATE")
            End If
            If PatientInfo.ZipCode_TextBox.Text.Trim <> Old_Patient_Info.ZIP Then
                SQL_Connectors1.Cmd.CommandText &= "ZIP = '" & PatientInfo.ZipCode_TextBox.Text.Replace("'", "''") & "',"
                If Selected_Rows = 1 Then Main.DataGridView2.SelectedRows(0).Cells("ZIP").Value = PatientInfo.ZipCode_TextBox.Text.Trim
                All_Fields.Add("ZIP")
            End If
            If PatientInfo.phone_TextBox.Text.Trim <> Old_Patient_Info.PHONE Then
                SQL_Connectors1.Cmd.CommandText &= "PHONE = '" & PatientInfo.phone_TextBox.Text.Replace("'", "''") & "',"
                If Selected_Rows = 1 Then Main.DataGridView2.SelectedRows(0).Cells("PHONE").Value = PatientInfo.phone_TextBox.Text.Trim
                All_Fields.Add("PHONE")
            End If
            If PatientInfo.Location_Txt.Text.Trim <> Old_Patient_Info.LOCATION Then
                SQL_Connectors1.Cmd.CommandText &= "LOCATION = '" & PatientInfo.Location_Txt.Text.Replace("'", "''") & "',"
                ' The grid column and the All_Fields name are LOC, while the database column is
                ' LOCATION. The log loop matches LOC and logs the change under LOCATION.
                If Selected_Rows = 1 Then Main.DataGridView2.SelectedRows(0).Cells("LOC").Value = PatientInfo.Location_Txt.Text.Trim
                All_Fields.Add("LOC")
            End If
            If PatientInfo.Fac_ID.Text.Trim <> Old_Patient_Info.FACILITY_ID Then
                SQL_Connectors1.Cmd.CommandText &= "FACILITY_ID = '" & PatientInfo.Fac_ID.Text.Replace("'", "''") & "',"
                If Selected_Rows = 1 Then Main.DataGridView2.SelectedRows(0).Cells("FACILITY_ID").Value = PatientInfo.Fac_ID.Text.Trim
                All_Fields.Add("FACILITY_ID")
            End If
            ' Language is compared by its abbreviation, trimmed and without regard to case, but
            ' the grid receives the full text from Language_Box.
            If Get_AWS_Abbrev(PatientInfo.Language_Box.Text).Trim.ToUpper <> Old_Patient_Info.LANGUAGE.Trim.ToUpper Then
                SQL_Connectors1.Cmd.CommandText &= "LANGUAGE = '" & Get_AWS_Abbrev(PatientInfo.Language_Box.Text) & "',"
                If Selected_Rows = 1 Then Main.DataGridView2.SelectedRows(0).Cells("LANGUAGE").Value = PatientInfo.Language_Box.Text
                All_Fields.Add("LANGUAGE")
            End If
            If PatientInfo.Patient_Comment.Text.Trim <> Old_Patient_Info.COMMENT.Trim Then
                SQL_Connectors1.Cmd.CommandText &= "COMMENT = '" & PatientInfo.Patient_Comment.Text.Replace("'", "''") & "',"
                If Selected_Rows = 1 Then Main.DataGridView2.SelectedRows(0).Cells("COMMENT").Value = PatientInfo.Patient_Comment.Text.Trim
                All_Fields.Add("COMMENT")
            End If
            If PatientInfo.Diagnosis.Text.Trim <> Old_Patient_Info.DIAGNOSIS.Trim Then
                SQL_Connectors1.Cmd.CommandText &= "DIAGNOSIS = '" & PatientInfo.Diagnosis.Text.Replace("'", "''") & "',"
                If Selected_Rows = 1 Then Main.DataGridView2.SelectedRows(0).Cells("DIAGNOSIS").Value = PatientInfo.Diagnosis.Text.Trim
                All_Fields.Add("DIAGNOSIS")
            End If
            If PatientInfo.Allergies.Text.Trim <> Old_Patient_Info.ALLERGIES.Trim Then
                SQL_Connectors1.Cmd.CommandText &= "ALLERGIES = '" & PatientInfo.Allergies.Text.Replace("'", "''") & "',"
                If Selected_Rows = 1 Then Main.DataGridView2.SelectedRows(0).Cells("ALLERGIES").Value = PatientInfo.Allergies.Text.Trim
                All_Fields.Add("ALLERGIES")
            End If
            If PatientInfo.Other_Info.Text.Trim <> Old_Patient_Info.OTHER_INFO.Trim Then
                SQL_Connectors1.Cmd.CommandText &= "OTHER_INFO = '" & PatientInfo.Other_Info.Text.Replace("'", "''") & "',"
                If Selected_Rows = 1 Then Main.DataGridView2.SelectedRows(0).Cells("OTHER_INFO").Value = PatientInfo.Other_Info.Text.Trim
                All_Fields.Add("OTHER_INFO")
            End If
            ' The stored SEX is compared with the first box character before upper-casing. A box
            ' starting with "m" against a stored "M" therefore counts as a change and writes "M"
            ' again.
            If PatientInfo.Sex_CB.Text.Substring(0, 1) <> Old_Patient_Info.SEX Then
                SQL_Connectors1.Cmd.CommandText &= "SEX = '" & PatientInfo.Sex_CB.Text.Substring(0, 1).ToUpper & "',"
                If Selected_Rows = 1 Then Main.DataGridView2.SelectedRows(0).Cells("SEX").Value = PatientInfo.Sex_CB.Text.Substring(0, 1).ToUpper
                All_Fields.Add("SEX")
            End If

            ' The doctor name is compared, stored and mirrored in trimmed form, like the first and
            ' last names.
            If PatientInfo.Patient_Doctor.Text.Trim <> Old_Patient_Info.PATIENT_DOCTOR Then
                SQL_Connectors1.Cmd.CommandText &= "PATIENT_DOCTOR = '" & PatientInfo.Patient_Doctor.Text.Trim.Replace("'", "''") & "',"
                If Selected_Rows = 1 Then Main.DataGridView2.SelectedRows(0).Cells("PATIENT_DOCTOR").Value = PatientInfo.Patient_Doctor.Text.Trim
                All_Fields.Add("PATIENT_DOCTOR")
            End If

            ' A changed PATIENT_DR_ID adds an empty name. This makes the UPDATE run and the log
            ' header get written, but no detail row or grid cell follows. Val is used here as on
            ' the INSERT path, which reads leading digits and gives 0 for
            ' none: "12abc" -> 12, "" -> 0.
            If CInt(Val(PatientInfo.Patient_Dr_ID.Text.Trim)) <> Old_Patient_Info.PATIENT_DR_ID Then _
                SQL_Connectors1.Cmd.CommandText &= "PATIENT_DR_ID = " & CInt(Val(PatientInfo.Patient_Dr_ID.Text.Trim)).ToString & "," : _
                All_Fields.Add("")

            If PatientInfo.Intake_Times.Text.Trim <> Old_Patient_Info.INTAKE_TIMES Then
                SQL_Connectors1.Cmd.CommandText &= "INTAKE_TIMES = '" & PatientInfo.Intake_Times.Text.Replace("'", "''") & "',"
                If Selected_Rows = 1 Then Main.DataGridView2.SelectedRows(0).Cells("INTAKE_TIMES").Value = PatientInfo.Intake_Times.Text.Trim
                All_Fields.Add("INTAKE_TIMES")
            End If
            If PatientInfo.Custom_Set.Text.Trim <> Old_Patient_Info.CUSTOM_SET Then
                SQL_Connectors1.Cmd.CommandText &= "CUSTOM_SET = '" & PatientInfo.Custom_Set.Text.Replace("'", "''") & "',"
                If Selected_Rows = 1 Then Main.DataGridView2.SelectedRows(0).Cells("CUSTOM_SET").Value = PatientInfo.Custom_Set.Text.Trim
                All_Fields.Add("CUSTOM_SET")
            End If
            ' Susp is already Y or N here, so this compares flag with flag.
            If Susp <> Old_Patient_Info.SUSPEND Then
                SQL_Connectors1.Cmd.CommandText &= "SUSPEND = '" & Susp & "',"
                If Selected_Rows = 1 Then Main.DataGridView2.SelectedRows(0).Cells("SUSPEND").Value = Susp
                All_Fields.Add("SUSPEND")
            End If

            ' The trimmed list text is compared, but the untrimmed text is stored and copied to
            ' the grid.
            If PatientInfo.Config_List.Text.Trim <> Old_Patient_Info.Config_Name Then
                SQL_Connectors1.Cmd.CommandText &= "CONFIG_NAME = '" & PatientInfo.Config_List.Text.Replace("'", "''") & "', "
                If Selected_Rows = 1 Then Main.DataGridView2.SelectedRows(0).Cells("CONFIG_NAME").Value = PatientInfo.Config_List.Text
                All_Fields.Add("CONFIG_NAME")
            End If

            ' These last three checks copy nothing into the grid. Their columns are only written
            ' and logged.
            If PatientInfo.Import_Freeze.Checked <> Old_Patient_Info.Import_Freeze Then _
                SQL_Connectors1.Cmd.CommandText &= "IMPORT_FREEZE = '" & PatientInfo.Import_Freeze.Checked.ToString & "', " : _
                All_Fields.Add("IMPORT_FREEZE")

            If PatientInfo.DayCare_Value.Text <> Old_Patient_Info.DayCare Then _
                SQL_Connectors1.Cmd.CommandText &= "DAYCARE = '" & PatientInfo.DayCare_Value.Text.Replace("'", "''") & "', " : _
                All_Fields.Add("DAYCARE")

            If PatientInfo.Deep_Blister.Checked <> Old_Patient_Info.Deep_Blister Then _
                SQL_Connectors1.Cmd.CommandText &= "DEEP_BLIST = '" & PatientInfo.Deep_Blister.Checked.ToString & "', " : _
                All_Fields.Add("DEEP_BLIST")

            ' Every executed UPDATE sets LAST_TSTMP. The statement runs only if some column
            ' changed, though, so a save with no patient change leaves the stored timestamp as it
            ' was.
            SQL_Connectors1.Cmd.CommandText &= "LAST_TSTMP = '" & Format(Now, "yyyy-MM-dd HH:mm:ss.ff") & "' "
            SQL_Connectors1.Cmd.CommandText &= "WHERE IDNO = " & IDNo.ToString

' Reached with either the INSERT or the UPDATE text in CommandText. An empty All_Fields means no
' patient column changed, and no patient statement is run.
Writing_Pat_Info:

            If All_Fields.Count > 0 Then
                Try
                    ' The returned count is what tells an UPDATE that found the patient from one
                    ' that found no row with this IDNO.
                    Dim Rows_Updated As Integer = SQL_Connectors1.Cmd.ExecuteNonQuery()
                    ' An UPDATE that matches no row means the patient is not stored yet, so the
                    ' save falls back to the INSERT. All_Fields is cleared, the insert is built
                    ' from the form, its empty marker is added, and control comes back here. Grid
                    ' cells changed above keep their new values, and the log can no longer list
                    ' the individual changed fields.
                    If Rows_Updated = 0 Then
                        All_Fields.Clear()
                        GoTo write
                    Else
                        ' Data_Updated is a module-level flag, set once a write succeeds; this
                        ' function never sets it back to False.
                        Data_Updated = True
                    End If
                Catch ex As Exception
                    ' On failure the second transaction is never committed, so neither the patient
                    ' row nor any med row from this save is stored, and the MEDS delete above is
                    ' not kept either.
                    MsgBox(ex.Message.ToString)
                    GoTo End_Loop
                End Try

            End If

            'Update Log
            Dim New_Patient_Info As Boolean = False
            ' The patient side counts as changed when no stored last name was found, whether
            ' Nothing or blank, or when any name was recorded in All_Fields.
            If Old_Patient_Info.LastName Is Nothing OrElse Old_Patient_Info.LastName.Trim.Trim.Length = 0 OrElse All_Fields.Count > 0 Then
                New_Patient_Info = True
            End If
            ' When neither the patient nor any medication row changed, the log header, the log
            ' details and the med insert loop are all skipped.
            If New_Patient_Info Or New_MedsInfo Then
                ' The log name is built from the form boxes in "LastName, FirstName" form, not
                ' from the stored record.
                Dim Patient_Name = PatientInfo.LastNameTextBox.Text.Trim & ", " & PatientInfo.FirstNameTextBox.Text.Trim
                ' Insert_Log returns the header index used by every detail row. The value -1 is
                ' treated as no header, and the patient details and the NEW and EDIT med details
                ' are then not written.
                Dim Index = Main_Module.Common.Insert_Log(IDNo, Patient_Name, pUserProfile.Logon_User_Id, "MANUAL INT")
                If Index <> -1 Then
                    ' A missing or blank old last name logs a single NEW PATIENT detail instead of
                    ' per-field rows.
                    If Old_Patient_Info.LastName Is Nothing Then
                        Main_Module.Common.Insert_Log_Details(Index, "NEW PATIENT", "", Patient_Name, Patient_Name)
                    ElseIf Old_Patient_Info.LastName.Trim.Trim.Length = 0 Then
                        Main_Module.Common.Insert_Log_Details(Index, "NEW PATIENT", "", Patient_Name, Patient_Name)
                    ElseIf All_Fields.Count > 0 Then
                        ' Each recorded name logs its old and new values. The label can differ
                        ' from the column: PID is logged as FILEID, SEX as GENDER and OTHER_INFO
                        ' as OTHER. The empty marker from the INSERT and from a PATIENT_DR_ID
                        ' change matches no Case and adds no detail.
                        For P = 0 To All_Fields.Count - 1
                            Select Case All_Fields(P)
                                Case "LASTNAME" : Main_Module.Common.Insert_Log_Details(Index, "LASTNAME", Old_Patient_Info.LastName, PatientInfo.LastNameTextBox.Text, Patient_Name)
                                Case "FIRSTNAME" : Main_Module.Common.Insert_Log_Details(Index, "FIRSTNAME", Old_Patient_Info.FirstName, PatientInfo.FirstNameTextBox.Text, Patient_Name)
                                Case "BIRTHNAME" : Main_Module.Common.Insert_Log_Details(Index, "BIRTHNAME", Old_Patient_Info.BIRTHNAME, PatientInfo.BirthNameTextBox.Text, Patient_Name)
                                Case "PID" : Main_Module.Common.Insert_Log_Details(Index, "FILEID", Old_Patient_Info.FileNo, PatientInfo.FileIdTextBox.Text, Patient_Name)
                                ' The stored BIRTHDATE text goes through Cmn_NonSQL.Return_Date,
                                ' with the fixed date literal as the second argument, before both
                                ' sides are formatted as yyyy-MM-dd.
                                Case "BIRTHDATE" : Main_Module.Common.Insert_Log_Details(Index, "BIRTHDATE", Format(Cmn_NonSQL.Return_Date(Old_Patient_Info.BIRTHDATE, #12/31/2099#), "yyyy-MM-dd"), Format(PatientInfo.BirthDateDateTimePicker.Value, "yyyy-MM-dd"), Patient_Name)
                                Case "ADRESS1" : Main_Module.Common.Insert_Log_Details(Index, "ADRESS1", Old_Patient_Info.ADRESS1, PatientInfo.Adress1TxtBox.Text, Patient_Name)
                                Case "ADRESS2" : Main_Module.Common.Insert_Log_Details(Index, "ADRESS2", Old_Patient_Info.ADRESS2, PatientInfo.Adress2TextBox.Text, Patient_Name)
                                Case "CITY" : Main_Module.Common.Insert_Log_Details(Index, "CITY", Old_Patient_Info.CITY, PatientInfo.City_TextBox.Text, Patient_Name)
                                Case "STATE" : Main_Module.Common.Insert_Log_Details(Index, "STATE", Old_Patient_Info.STATE, PatientInfo.State_TextBox.Text, Patient_Name)
                                Case "ZIP" : Main_Module.Common.Insert_Log_Details(Index, "ZIP", Old_Patient_Info.ZIP, PatientInfo.ZipCode_TextBox.Text, Patient_Name)
                                Case "LANGUAGE" : Main_Module.Common.Insert_Log_Details(Index, "LANGUAGE", Old_Patient_Info.LANGUAGE, Get_AWS_Abbrev(PatientInfo.Language_Box.Text), Patient_Name)
                                Case "PHONE" : Main_Module.Common.Insert_Log_Details(Index, "PHONE", Old_Patient_Info.PHONE, PatientInfo.phone_TextBox.Text, Patient_Name)
                                Case "LOC" : Main_Module.Common.Insert_Log_Details(Index, "LOCATION", Old_Patient_Info.LOCATION, PatientInfo.Location_Txt.Text, Patient_Name)
                                Case "FACILITY_ID" : Main_Module.Common.Insert_Log_Details(Index, "FACILITY", Old_Patient_Info.FACILITY_ID, PatientInfo.Fac_ID.Text, Patient_Name)
                                Case "COMMENT" : Main_Module.Common.Insert_Log_Details(Index, "COMMENTS", Old_Patient_Info.COMMENT, PatientInfo.Patient_Comment.Text, Patient_Name)
                                Case "DIAGNOSIS" : Main_Module.Common.Insert_Log_Details(Index, "DIAGNOSIS", Old_Patient_Info.DIAGNOSIS, PatientInfo.Diagnosis.Text, Patient_Name)
                                Case "ALLERGIES" : Main_Module.Common.Insert_Log_Details(Index, "ALLERGIES", Old_Patient_Info.ALLERGIES, PatientInfo.Allergies.Text, Patient_Name)
                                Case "OTHER_INFO" : Main_Module.Common.Insert_Log_Details(Index, "OTHER", Old_Patient_Info.OTHER_INFO, PatientInfo.Other_Info.Text, Patient_Name)
                                Case "SEX" : Main_Module.Common.Insert_Log_Details(Index, "GENDER", Old_Patient_Info.SEX, PatientInfo.Sex_CB.Text.Substring(0, 1).ToUpper, Patient_Name)
                                Case "PATIENT_DOCTOR" : Main_Module.Common.Insert_Log_Details(Index, "PATIENT DR", Old_Patient_Info.PATIENT_DOCTOR, PatientInfo.Patient_Doctor.Text, Patient_Name)
                                Case "INTAKE_TIMES" : Main_Module.Common.Insert_Log_Details(Index, "INTAKE TIMES", Old_Patient_Info.INTAKE_TIMES, PatientInfo.Intake_Times.Text, Patient_Name)
                                Case "CUSTOM_SET" : Main_Module.Common.Insert_Log_Details(Index, "CUSTOM SET", Old_Patient_Info.CUSTOM_SET, PatientInfo.Custom_Set.Text, Patient_Name)
                                Case "IMPORT_FREEZE" : Main_Module.Common.Insert_Log_Details(Index, "IMPORT FREEZE", CStr(Old_Patient_Info.Import_Freeze), CStr(PatientInfo.Import_Freeze.Checked), Patient_Name)
                                Case "DAYCARE" : Main_Module.Common.Insert_Log_Details(Index, "DAYCARE", Old_Patient_Info.DayCare, PatientInfo.DayCare_Value.Text, Patient_Name)
                                Case "DEEP_BLIST" : Main_Module.Common.Insert_Log_Details(Index, "DEEP BLISTER", CStr(Old_Patient_Info.Deep_Blister), CStr(PatientInfo.Deep_Blister.Checked), Patient_Name)
                                ' SUSPEND and CONFIG_NAME changes are logged only when the old
                                ' value is non-blank, so setting either for the first time leaves
                                ' no detail row.
                                Case "SUSPEND" : If Old_Patient_Info.SUSPEND.Trim.Length > 0 Then Main_Module.Common.Insert_Log_Details(Index, "SUSPENDED", Old_Patient_Info.SUSPEND, Susp, Patient_Name)
                                Case "CONFIG_NAME" : If Old_Patient_Info.Config_Name.Trim.Length > 0 Then Main_Module.Common.Insert_Log_Details(Index, "CONFIG", Old_Patient_Info.Config_Name, PatientInfo.Config_List.Text, Patient_Name)
                            End Select
                        Next
                    End If
                End If

                '*** IMPORT/UPDATE MED INFO
                For Med_Index = 1 To PatientInfo.Med_GridView.Rows.Count

                    ' The loop is one-based over all rows, so each row is read at Med_Index - 1.
                    ' Convert.ToString turns a missing STATUS into an empty string, so such a row
                    ' falls through every branch and is neither written nor logged.
                    Dim Med_Action As String = Convert.ToString(PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("STATUS").Value).Trim.ToUpper

                    ' NEW and EDIT rows are inserted as full rows. An EDIT row's old version was
                    ' removed by the DELETE above, because its pill number was in the list.
                    If Med_Action = "NEW" Or Med_Action = "EDIT" Then

                        SQL_Connectors1.Cmd.CommandText = "INSERT INTO MEDS (IDNO, PILL_NO, RXNO, NDC, NAME, DESCRIPTION, MANUFACTURER, PRESCRIBER, REPEATABILITY, INSTRUCTIONS, INTAKE_TIME, DRUG_FORM,"
                        SQL_Connectors1.Cmd.CommandText &= "SIDE_EFFECTS, PRN_QTY,ON_HOLD,HOLD_DATE, BRAND_NAME, START_DATE, END_DATE, IMPRINT, AM_RECEIVED, PM_RECEIVED, SP_RECEIVED, HS_RECEIVED,"
                        SQL_Connectors1.Cmd.CommandText &= "GENERIC_NAME, MAIN_INDICATION, RX_NOTE,SPC_PROCESS, PROFILE_ONLY, TREATMENT, MANUAL_INPUT, AM_HOA, PM_HOA, SP_HOA, HS_HOA, ORIG_RX_DATE, KEEP, PRESC_ID, "
                        SQL_Connectors1.Cmd.CommandText &= "CAUTION, LNG_INSTR, CUSTOM1, CUSTOM2, CUSTOM3 ) VALUES ("

                        SQL_Connectors1.Cmd.CommandText &= IDNo.ToString & ","
                        ' PILL_NO and PRESC_ID are converted with CInt outside any Catch. A value
                        ' that is not a number throws out of the function, the Finally disposes
                        ' the connectors, and the Commit is never reached.
                        SQL_Connectors1.Cmd.CommandText &= CInt(PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("PILL_NO").Value.ToString).ToString & ","
                        SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("RXNO").Value.ToString.Replace("'", "''") & "',"
                        SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("NDC").Value.ToString.Replace("'", "''") & "',"
                        SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("RXNAME").Value.ToString.Replace("'", "''") & "',"
                        SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("DESCRIPTION").Value.ToString.Replace("'", "''") & "',"
                        SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("MANUFACTURER").Value.ToString.Replace("'", "''") & "',"
                        SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("PRESCRIBER").Value.ToString.Replace("'", "''") & "',"
                        SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("REPEATABILITY").Value.ToString.Replace("'", "''") & "',"
                        SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("INSTRUCTIONS").Value.ToString.Replace("'", "''") & "',"
                        SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("INTAKE_TIME").Value.ToString.Replace("'", "''") & "',"
                        SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("DRUG_FORM").Value.ToString.Replace("'", "''") & "',"
                        SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("SIDE_EFFECTS").Value.ToString.Replace("'", "''") & "',"
                        ' PRN_QTY is used only when it is non-blank and numeric and the intake
                        ' code starts with "PRN"; in every other case the column gets 28. For
                        ' intake "PRN" with quantity "10", 10 is written. For an intake that does
                        ' not start with PRN, 28 is written whatever the cell holds.
                        If PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("PRN_QTY").Value.ToString.Trim.Length > 0 And PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("INTAKE_TIME").Value.ToString.StartsWith("PRN") And IsNumeric(PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("PRN_QTY").Value.ToString) Then
                            SQL_Connectors1.Cmd.CommandText &= PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("PRN_QTY").Value.ToString.Replace("'", "''") & ","
                        Else
                            SQL_Connectors1.Cmd.CommandText &= "28,"
                        End If

                        SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("ON_HOLD").Value.ToString.Replace("'", "''") & "',"
                        ' Date cells go through Cmn_NonSQL.Return_Date with the cell value itself
                        ' and are written as yyyy-MM-dd.
                        SQL_Connectors1.Cmd.CommandText &= "'" & Format(Cmn_NonSQL.Return_Date(PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("HOLD_DATE").Value), "yyyy-MM-dd") & "',"

                        SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("BRAND_NAME").Value.ToString.Replace("'", "''") & "',"
                        SQL_Connectors1.Cmd.CommandText &= "'" & Format(Cmn_NonSQL.Return_Date(PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("START_DATE").Value), "yyyy-MM-dd") & "',"
                        SQL_Connectors1.Cmd.CommandText &= "'" & Format(Cmn_NonSQL.Return_Date(PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("END_DATE").Value), "yyyy-MM-dd") & "',"
                        SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("IMPRINT").Value.ToString.Replace("'", "''") & "',"
                        ' The grid's AM_RCV, PM_RCV, SP_RCV and HS_RCV cells fill the matching
                        ' RECEIVED columns of MEDS.
                        SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("AM_RCV").Value.ToString.Replace("'", "''") & "',"
                        SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("PM_RCV").Value.ToString.Replace("'", "''") & "',"
                        SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("SP_RCV").Value.ToString.Replace("'", "''") & "',"
                        SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("HS_RCV").Value.ToString.Replace("'", "''") & "',"
                        SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("GENERIC_NAME").Value.ToString.Replace("'", "''") & "',"
                        SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("MAIN_INDICATION").Value.ToString.Replace("'", "''") & "',"
                        SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("RX_NOTE").Value.ToString.Replace("'", "''") & "',"
                        SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("SPC_PROCESS").Value.ToString.Replace("'", "''") & "',"
                        SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("PROFILE_ONLY").Value.ToString.Replace("'", "''") & "',"
                        SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("TREATMENT").Value.ToString.Replace("'", "''") & "',"
                        SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("MANUAL_INPUT").Value.ToString.Replace("'", "''") & "',"
                        ' The four HOA columns are written as empty strings.
                        SQL_Connectors1.Cmd.CommandText &= "'',"
                        SQL_Connectors1.Cmd.CommandText &= "'',"
                        SQL_Connectors1.Cmd.CommandText &= "'',"
                        SQL_Connectors1.Cmd.CommandText &= "'',"
                        SQL_Connectors1.Cmd.CommandText &= "'" & Format(Cmn_NonSQL.Return_Date(PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("ORIG_RX_DATE").Value), "yyyy-MM-dd") & "',"
                        SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("KEEP").Value.ToString.Replace("'", "''") & "',"
                        SQL_Connectors1.Cmd.CommandText &= CInt(PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("PRESC_ID").Value.ToString).ToString & ","
                        SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("CAUTION").Value.ToString.Replace("'", "''") & "',"
                        SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("LNG_INSTR").Value.ToString.Replace("'", "''") & "',"
                        SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("CUSTOM1").Value.ToString.Replace("'", "''") & "',"
                        SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("CUSTOM2").Value.ToString.Replace("'", "''") & "',"
                        SQL_Connectors1.Cmd.CommandText &= "'" & PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("CUSTOM3").Value.ToString.Replace("'", "''") & "')"

                        Med_Record.IDNO = IDNo
                        Med_Record.Med_No = CInt(PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("PILL_NO").Value.ToString)
                        Med_Record.RXNO = PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("RXNO").Value.ToString
                        Med_Record.NDC = PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("NDC").Value.ToString
                        Med_Record.NAME = PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("RXNAME").Value.ToString
                        Med_Record.DESCRIPTION = PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("DESCRIPTION").Value.ToString
                        Med_Record.MANUFACTURER = PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("MANUFACTURER").Value.ToString
                        Med_Record.PRESCRIBER = PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("PRESCRIBER").Value.ToString
                        Med_Record.REFILLS = CInt(PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("REPEATABILITY").Value.ToString)
                        Med_Record.INSTRUCTIONS = PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("INSTRUCTIONS").Value.ToString
                        Med_Record.INTAKE_Code = PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("INTAKE_TIME").Value.ToString
                        Med_Record.DRUG_FORM = PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("DRUG_FORM").Value.ToString
                        Med_Record.Side_Effects = PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("SIDE_EFFECTS").Value.ToString
                        Med_Record.PRN_QTY = PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("PRN_QTY").Value.ToString
                        Med_Record.ON_HOLD = PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("ON_HOLD").Value.ToString
                        Med_Record.HOLD_DATE = Cmn_NonSQL.Return_Date(PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("HOLD_DATE").Value)
                        Med_Record.BRAND_NAME = PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("BRAND_NAME").Value.ToString
                        Med_Record.START_DATE = Cmn_NonSQL.Return_Date(PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("START_DATE").Value)
                        Med_Record.END_DATE = Cmn_NonSQL.Return_Date(PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("END_DATE").Value)
                        Med_Record.IMPRINT = PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("IMPRINT").Value.ToString
                        Med_Record.AM_RECEIVED = PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("AM_RCV").Value.ToString
                        Med_Record.PM_RECEIVED = PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("PM_RCV").Value.ToString
                        Med_Record.SP_RECEIVED = PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("SP_RCV").Value.ToString
                        Med_Record.HS_RECEIVED = PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("HS_RCV").Value.ToString
                        Med_Record.GENERIC = PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("GENERIC_NAME").Value.ToString
                        Med_Record.MAIN_INDICATION = PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("MAIN_INDICATION").Value.ToString
                        Med_Record.RX_NOTE = PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("RX_NOTE").Value.ToString
                        Med_Record.SPC_PROCESS = PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("SPC_PROCESS").Value.ToString
                        Med_Record.PROFILE_ONLY = PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("PROFILE_ONLY").Value.ToString
                        Med_Record.Treatment = PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("TREATMENT").Value.ToString
                        Med_Record.Manual_Input = PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("MANUAL_INPUT").Value.ToString
                        Med_Record.AM_HOA = ""
                        Med_Record.PM_HOA = ""
                        Med_Record.SP_HOA = ""
                        Med_Record.HS_HOA = ""
                        Med_Record.Orig_Rx_Date = Cmn_NonSQL.Return_Date(PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("ORIG_RX_DATE").Value)
                        Med_Record.Presc_ID = CInt(PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("PRESC_ID").Value.ToString)
                        Med_Record.Cautionary_Statement = PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("CAUTION").Value.ToString
                        Med_Record.Lng_Instr = PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("LNG_INSTR").Value.ToString
                        Med_Record.Custom1 = PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("CUSTOM1").Value.ToString
                        Med_Record.Custom2 = PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("CUSTOM2").Value.ToString
                        Med_Record.Custom3 = PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("CUSTOM3").Value.ToString
                        ' If an insert fails, the jump leaves the second transaction uncommitted.
                        ' The patient write, the med rows inserted before this one and the earlier
                        ' delete are then not stored.
                        Try
                            ' Data_Updated is set after each successful insert, while nothing
                            ' becomes permanent until the single Commit below.
                            SQL_Connectors1.Cmd.ExecuteNonQuery()
                            Data_Updated = True
                        Catch ex As Exception
                            MsgBox(ex.Message, MsgBoxStyle.Critical)
                            GoTo End_Loop
                        End Try


                        ' Med details are written only under a valid log header.
                        If Index <> -1 Then
                            ' DescTxt labels the med in the log, for example "Rx:123  Med:ABC".
                            ' With a blank RXNO the text starts with two spaces, and the Trim
                            ' leaves "Med:ABC".
                            Dim DescTxt As String = ""
                            If PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("RXNO").Value.ToString.Trim.Length > 0 Then
                                DescTxt = "Rx:" & PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("RXNO").Value.ToString
                            End If
                            DescTxt &= "  Med:" & PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("RXNAME").Value.ToString
                            DescTxt = DescTxt.Trim
                            Dim Med_Pointer As Integer = -1
                            ' A NEW row logs one detail with an empty old value.
                            If Med_Action = "NEW" Then

                                Main_Module.Common.Insert_Log_Details(Index, "NEW MED", "", DescTxt, DescTxt)
                            ElseIf Med_Action = "EDIT" Then

                                '---- Med Details ----

                                For A = 0 To Old_Meds_Info.Count - 1
                                    ' The scan compares each old Med_No with the raw PILL_NO cell
                                    ' and keeps the last match. If no old med matches, Med_Pointer
                                    ' stays -1 and no edit detail is logged for this row.
                                    If Old_Meds_Info(A).Med_No = PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("PILL_NO").Value Then Med_Pointer = A
                                Next

                                ' Each field is logged with its old and new value whether or not
                                ' it changed, with three exceptions: the PRN quantity only for an
                                ' intake starting with "PRN", the hold date only while on hold,
                                ' and each RECEIVED pair only when either side is non-blank.
                                If Med_Pointer >= 0 Then
                                    Main_Module.Common.Insert_Log_Details(Index, "RX NO", Old_Meds_Info(Med_Pointer).RXNO, PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("RXNO").Value.ToString, DescTxt)
                                    ' New dates in the log go through the two-argument
                                    ' Return_Date, with the cell's text and the fixed date
                                    ' literal. The stored MEDS value above used the one-argument
                                    ' form with the cell value.
                                    Main_Module.Common.Insert_Log_Details(Index, "ORIG RX DATE", Format(Old_Meds_Info(Med_Pointer).Orig_Rx_Date, "yyyy-MM-dd"), Format(Cmn_NonSQL.Return_Date(PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("ORIG_RX_DATE").Value.ToString, #12/31/2099#), "yyyy-MM-dd"), DescTxt)
                                    Main_Module.Common.Insert_Log_Details(Index, "RX NDC", Old_Meds_Info(Med_Pointer).NDC, PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("NDC").Value.ToString, DescTxt)
                                    Main_Module.Common.Insert_Log_Details(Index, "RX NAME", Old_Meds_Info(Med_Pointer).NAME, PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("RXNAME").Value.ToString, DescTxt)
                                    Main_Module.Common.Insert_Log_Details(Index, "RX DESC", Old_Meds_Info(Med_Pointer).DESCRIPTION, PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("DESCRIPTION").Value.ToString, DescTxt)
                                    Main_Module.Common.Insert_Log_Details(Index, "RX MFG", Old_Meds_Info(Med_Pointer).MANUFACTURER, PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("MANUFACTURER").Value.ToString, DescTxt)
                                    Main_Module.Common.Insert_Log_Details(Index, "RX PRESC", Old_Meds_Info(Med_Pointer).PRESCRIBER, PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("PRESCRIBER").Value.ToString, DescTxt)
                                    ' The REPEATABILITY cell is converted with CInt here as well,
                                    ' so a non-numeric value throws and ends the save without a
                                    ' commit.
                                    Main_Module.Common.Insert_Log_Details(Index, "RX REFILLS", CStr(Old_Meds_Info(Med_Pointer).REFILLS), CStr(CInt(PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("REPEATABILITY").Value.ToString)), DescTxt)
                                    Main_Module.Common.Insert_Log_Details(Index, "RX INSTR", Old_Meds_Info(Med_Pointer).INSTRUCTIONS, PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("INSTRUCTIONS").Value.ToString, DescTxt)
                                    Main_Module.Common.Insert_Log_Details(Index, "RX INTAKE CODE", Old_Meds_Info(Med_Pointer).INTAKE_Code, PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("INTAKE_TIME").Value.ToString, DescTxt)
                                    Main_Module.Common.Insert_Log_Details(Index, "RX FORM", Old_Meds_Info(Med_Pointer).DRUG_FORM, PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("DRUG_FORM").Value.ToString, DescTxt)
                                    Main_Module.Common.Insert_Log_Details(Index, "RX SIDE EFF", Old_Meds_Info(Med_Pointer).Side_Effects, PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("SIDE_EFFECTS").Value.ToString, DescTxt)
                                    If PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("INTAKE_TIME").Value.ToString.StartsWith("PRN") Then
                                        Main_Module.Common.Insert_Log_Details(Index, "RX PRN QTY", Old_Meds_Info(Med_Pointer).PRN_QTY, PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("PRN_QTY").Value.ToString, DescTxt)
                                    End If
                                    Main_Module.Common.Insert_Log_Details(Index, "RX HOLD", Old_Meds_Info(Med_Pointer).ON_HOLD, PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("ON_HOLD").Value.ToString, DescTxt)
                                    Main_Module.Common.Insert_Log_Details(Index, "PROFILE ONLY", Old_Meds_Info(Med_Pointer).PROFILE_ONLY, PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("PROFILE_ONLY").Value.ToString, DescTxt)
                                    Main_Module.Common.Insert_Log_Details(Index, "TREATMENT", Old_Meds_Info(Med_Pointer).Treatment, PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("TREATMENT").Value.ToString, DescTxt)
                                    Main_Module.Common.Insert_Log_Details(Index, "MANUAL INPUT", Old_Meds_Info(Med_Pointer).Manual_Input, PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("MANUAL_INPUT").Value.ToString, DescTxt)
                                    ' The hold date is logged only while ON_HOLD reads TRUE in any
                                    ' case. The HOLD_DATE cell is read the same way as for the
                                    ' stored value.
                                    If PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("ON_HOLD").Value.ToString.ToUpper = "TRUE" Then
                                        ' The hold date is logged as MM/dd/yyyy, unlike the other
                                        ' logged dates, which use yyyy-MM-dd.
                                        Main_Module.Common.Insert_Log_Details(Index, "RX HOLD DATE", Format(Old_Meds_Info(Med_Pointer).HOLD_DATE, "MM/dd/yyyy"), Format(Cmn_NonSQL.Return_Date(PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("HOLD_DATE").Value), "MM/dd/yyyy"), DescTxt)
                                    End If
                                    Main_Module.Common.Insert_Log_Details(Index, "RX BRAND", Old_Meds_Info(Med_Pointer).BRAND_NAME, PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("BRAND_NAME").Value.ToString, DescTxt)
                                    Main_Module.Common.Insert_Log_Details(Index, "RX START DATE", Format(Old_Meds_Info(Med_Pointer).START_DATE, "yyyy-MM-dd"), Format(Cmn_NonSQL.Return_Date(PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("START_DATE").Value.ToString, #12/31/2099#), "yyyy-MM-dd"), DescTxt)
                                    Main_Module.Common.Insert_Log_Details(Index, "RX END DATE", Format(Old_Meds_Info(Med_Pointer).END_DATE, "yyyy-MM-dd"), Format(Cmn_NonSQL.Return_Date(PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("END_DATE").Value.ToString, #12/31/2099#), "yyyy-MM-dd"), DescTxt)
                                    Main_Module.Common.Insert_Log_Details(Index, "RX IMPRINT", Old_Meds_Info(Med_Pointer).IMPRINT, PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("IMPRINT").Value.ToString, DescTxt)
                                    ' A RECEIVED pair is skipped only when both the old and the
                                    ' new text are blank after trimming.
                                    If Old_Meds_Info(Med_Pointer).AM_RECEIVED.Trim.Length > 0 Or PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("AM_RCV").Value.ToString.Trim.Length > 0 Then Main_Module.Common.Insert_Log_Details(Index, "RX AM_RCV", Old_Meds_Info(Med_Pointer).AM_RECEIVED, PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("AM_RCV").Value.ToString, DescTxt)
                                    If Old_Meds_Info(Med_Pointer).PM_RECEIVED.Trim.Length > 0 Or PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("PM_RCV").Value.ToString.Trim.Length > 0 Then Main_Module.Common.Insert_Log_Details(Index, "RX PM_RCV", Old_Meds_Info(Med_Pointer).PM_RECEIVED, PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("PM_RCV").Value.ToString, DescTxt)
                                    If Old_Meds_Info(Med_Pointer).SP_RECEIVED.Trim.Length > 0 Or PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("SP_RCV").Value.ToString.Trim.Length > 0 Then Main_Module.Common.Insert_Log_Details(Index, "RX SP_RCV", Old_Meds_Info(Med_Pointer).SP_RECEIVED, PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("SP_RCV").Value.ToString, DescTxt)
                                    If Old_Meds_Info(Med_Pointer).HS_RECEIVED.Trim.Length > 0 Or PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("HS_RCV").Value.ToString.Trim.Length > 0 Then Main_Module.Common.Insert_Log_Details(Index, "RX HS_RCV", Old_Meds_Info(Med_Pointer).HS_RECEIVED, PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("HS_RCV").Value.ToString, DescTxt)
                                    Main_Module.Common.Insert_Log_Details(Index, "RX GENERIC", Old_Meds_Info(Med_Pointer).GENERIC, PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("GENERIC_NAME").Value.ToString, DescTxt)
                                    Main_Module.Common.Insert_Log_Details(Index, "RX MAIN IND", Old_Meds_Info(Med_Pointer).MAIN_INDICATION, PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("MAIN_INDICATION").Value.ToString, DescTxt)
                                    Main_Module.Common.Insert_Log_Details(Index, "RX NOTE", Old_Meds_Info(Med_Pointer).RX_NOTE, PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("RX_NOTE").Value.ToString, DescTxt)
                                    Main_Module.Common.Insert_Log_Details(Index, "RX SPC", Old_Meds_Info(Med_Pointer).SPC_PROCESS, PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("SPC_PROCESS").Value.ToString, DescTxt)
                                    Main_Module.Common.Insert_Log_Details(Index, "RX CAUTION", Old_Meds_Info(Med_Pointer).Cautionary_Statement, PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("CAUTION").Value.ToString, DescTxt)
                                    Main_Module.Common.Insert_Log_Details(Index, "LNG INSTR", Old_Meds_Info(Med_Pointer).Lng_Instr, PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("LNG_INSTR").Value.ToString, DescTxt)
                                    Main_Module.Common.Insert_Log_Details(Index, "RX CUSTOM #1", Old_Meds_Info(Med_Pointer).Custom1, PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("CUSTOM1").Value.ToString, DescTxt)
                                    Main_Module.Common.Insert_Log_Details(Index, "RX CUSTOM #2", Old_Meds_Info(Med_Pointer).Custom2, PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("CUSTOM2").Value.ToString, DescTxt)
                                    Main_Module.Common.Insert_Log_Details(Index, "RX CUSTOM #3", Old_Meds_Info(Med_Pointer).Custom3, PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("CUSTOM3").Value.ToString, DescTxt)
                                End If

                            End If
                        End If
                    ElseIf Med_Action.StartsWith("DELETE") Then
                        ' A DELETE row was removed by the earlier DELETE statement and is only
                        ' logged here. Its description always starts with "Rx:", even when RXNO is
                        ' blank, and is not trimmed.
                        Dim DescTxt = "Rx:" & PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("RXNO").Value.ToString & "  Med:" & PatientInfo.Med_GridView.Rows(Med_Index - 1).Cells("RXNAME").Value.ToString
                        Main_Module.Common.Insert_Log_Details(Index, "DELETE MED", "", DescTxt, DescTxt)
                    End If
                Next
            End If

            ' The single Commit makes the MEDS delete, the patient write and the med inserts
            ' permanent together. The transaction it ends was opened either before the delete or
            ' just after it.
            SQL_Connectors1.Trx.Commit()
            ' Only the normal path closes the connection here; the jumps to End_Loop skip this
            ' Close and leave just the Dispose in the Finally.
            SQL_Connectors1.Conn.Close()

        End If
        Finally
            ' Runs on the normal path, on every jump to End_Loop and on any exception that leaves
            ' the Try.
            SQL_Connectors1.Dispose()
        End Try

' The normal path and every failure jump land here, and the Finally above disposes the
' connectors on each of them.
End_Loop:
        ' Reply is the only value returned: OK or Retry, with a failed step giving the same value
        ' as a success.
        Return Reply
    End Function

#End Region


End Module
