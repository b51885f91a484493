' Lets the user edit a drug record keyed by its NDC number and writes the edits to the NDC and
' CUSTOM tables. Update_Drug_Desc reads the stored record with Read_NDC, compares each form
' control with it, and builds separate SQL strings for changed NDC fields, batch/expiry/special
' process, custom fields, a new-record insert, a 9-digit parent insert and a CUSTOM insert, update
' or delete. In validation mode it only reports whether anything differs. Otherwise it runs all
' non-empty statements in one transaction, commits or rolls back, and reports the outcome in a
' message box. NDC_Data and Special_Process are shared form state that this method reads and that
' must be set before it runs.
Partial Public Class MedInfo
    Inherits System.Windows.Forms.Form

    Private Manual_Status As New List(Of String)

    ''' <summary>
    ''' Record read at the start of Update_Drug_Desc; its Manual_Status is extended in place as
    ''' changed fields are found, and the result is written back with the update.
    ''' </summary>
    Private NDC_Data As Global.Common.Non_SQL.NDCData_Struc

    ''' <summary>
    ''' Compared with the stored SPC_PROCESS and written into the update and both inserts; it is
    ''' trimmed and has its quotes replaced there, so it must not be Nothing when Update_Drug_Desc
    ''' runs.
    ''' </summary>
    Private Special_Process As String

    ''' <summary>
    ''' Custom1 to Custom3 feed the CUSTOM table, keyed by the same NDC number as the NDC row.
    ''' </summary>
    Friend WithEvents Custom3 As TextBox
    Friend WithEvents Custom2 As TextBox
    Friend WithEvents Custom1 As TextBox
    ''' <summary>
    ''' Only the first character of its text is stored, as HD_GROUP.
    ''' </summary>
    Friend WithEvents Hazard_Drug As ComboBox

    ''' <summary>
    ''' With Validation_Only True, returns whether any group of fields differs from the stored
    ''' record, without writing. With it False, the result stays False as set below, and success or
    ''' failure is shown to the user instead.
    ''' </summary>
    Public Function Update_Drug_Desc(ByVal Validation_Only As Boolean) As Boolean

        ' Holder for the connection, command and transaction used below; it is disposed at the end
        ' even if the connection never opens.
        Dim SQL_Connection As New Global.Common.SQL_Cls.SQL_Connectors(1)

        Dim SQL_Command As String
        Dim SQL_Command1 As String

        Dim Command_Insert As String
        Dim Command_Insert11 As String
        Dim Command_Custom As String

        Dim SQL_Rcds_aff As Integer

        Dim SQL_Error As Boolean

        Dim SQL_Error_Desc As String

        Dim Is_Update As Boolean

        Dim Current_Time_Stamp As String

        SQL_Rcds_aff = 0
        Update_Drug_Desc = False

        ' One timestamp is reused by every statement, so all rows touched in this call get the
        ' same LAST_UPDT.
        Current_Time_Stamp = Format(Now(), "yyyy-MM-dd HH:mm:ss")
        SQL_Error = False

        SQL_Command = ""
        SQL_Command1 = ""
        Command_Insert = ""
        Command_Insert11 = ""
        Command_Custom = ""
        Is_Update = False

        ' All reading and writing happens only if the connection opens; otherwise nothing is built
        ' and validation returns False.
        If Medinfo_Module.Common.OpenConnection2(SQL_Connection.Conn, Medinfo_Module.Common.Drug_DataBase, True, True) Then
            ' Valid_Search decides whether updates are built, and Retrieved_NDC is later compared
            ' with the entered code to decide between updating and inserting.
            NDC_Data = Medinfo_Module.Common.Read_NDC(NDC_Code.Text)

            If NDC_Data.Valid_Search Then
                SQL_Command = "UPDATE NDC SET "

                Is_Update = False

                If Not Drug_Name.Text.Trim() = NDC_Data.Name.Trim() Then
                    SQL_Command = SQL_Command & " DRUG_NAME = '" & Drug_Name.Text.Trim().Replace("'", "''") & "', "

                    NDC_Data.Manual_Status = Medinfo_Module.Cmn_NonSQL.Update_Manual_Status(NDC_Data.Manual_Status, Drug_Name.Text, "N")

                    Is_Update = True
                End If

                If Not Drug_Desc.Text.Trim() = NDC_Data.Desc.Trim() Then       'Update Description

                    SQL_Command = SQL_Command & " DRUG_DESC = '" & Drug_Desc.Text.Trim().Replace("'", "''") & "', "
                    NDC_Data.Manual_Status = Medinfo_Module.Cmn_NonSQL.Update_Manual_Status(NDC_Data.Manual_Status, Drug_Desc.Text, "D")
                    Is_Update = True
                End If

                If Not Drug_Form.Text.Trim().ToUpper() = NDC_Data.Form.Trim().ToUpper() Then       'Update Form
                    SQL_Command = SQL_Command & " DRUG_FORM = '" & Drug_Form.Text.Trim().Replace("'", "''") & "', "
                    NDC_Data.Manual_Status = Medinfo_Module.Cmn_NonSQL.Update_Manual_Status(NDC_Data.Manual_Status, Drug_Form.Text, "F")
                    Is_Update = True
                End If

                If Not Drug_Side_effects.Text.Trim() = NDC_Data.Side_Effects.Trim() Then       'Update Side Effects
                    SQL_Command = SQL_Command & " SIDE_EFFECTS = '" & Drug_Side_effects.Text.Trim().Replace("'", "''") & "', "
                    NDC_Data.Manual_Status = Medinfo_Module.Cmn_NonSQL.Update_Manual_Status(NDC_Data.Manual_Status, Drug_Side_effects.Text, "S")
                    Is_Update = True
                End If

                If Not Caution_Statements.Text.Trim() = NDC_Data.Caution_Stmt.Trim() Then       'Update Caution
                    SQL_Command = SQL_Command & " CAUTION = '" & Caution_Statements.Text.Trim().Replace("'", "''") & "', "
                    NDC_Data.Manual_Status = Medinfo_Module.Cmn_NonSQL.Update_Manual_Status(NDC_Data.Manual_Status, Caution_Statements.Text, "K")

                    Is_Update = True
                End If

                If Not Drug_Mfg.Text.Trim() = NDC_Data.Mfg.Trim() Then       'Update Mfg
                    SQL_Command = SQL_Command & " DRUG_MFG = '" & Drug_Mfg.Text.Trim().Replace("'", "''") & "', "
                    NDC_Data.Manual_Status = Medinfo_Module.Cmn_NonSQL.Update_Manual_Status(NDC_Data.Manual_Status, Drug_Mfg.Text, "M")

                    Is_Update = True
                End If

                If Not Drug_Brand.Text.Trim() = NDC_Data.Brand.Trim() Then       'Update Brand
                    SQL_Command = SQL_Command & " BRAND_NAME = '" & Drug_Brand.Text.Trim().Replace("'", "''") & "', "
                    NDC_Data.Manual_Status = Medinfo_Module.Cmn_NonSQL.Update_Manual_Status(NDC_Data.Manual_Status, Drug_Brand.Text, "B")

                    Is_Update = True
                End If

                If Not Drug_Generic.Text.Trim() = NDC_Data.Generic.Trim() Then       'Update Generic
                    SQL_Command = SQL_Command & " GENERIC_NAME = '" & Drug_Generic.Text.Trim().Replace("'", "''") & "', "
                    NDC_Data.Manual_Status = Medinfo_Module.Cmn_NonSQL.Update_Manual_Status(NDC_Data.Manual_Status, Drug_Generic.Text, "G")

                    Is_Update = True
                End If

                ' Only the first character of the schedule text is compared and stored.
                If Not CSA_Schedules.Text.Substring(0, 1) = NDC_Data.CSA_Schedule Then       'Update CSA Schedule
                    SQL_Command = SQL_Command & " CSA_SCHEDULE = '" & CSA_Schedules.Text.Substring(0, 1) & "', "
                    NDC_Data.Manual_Status = Medinfo_Module.Cmn_NonSQL.Update_Manual_Status(NDC_Data.Manual_Status, CSA_Schedules.Text.Substring(0, 1), "C")

                    Is_Update = True
                End If

                If Not Hazard_Drug.Text.Substring(0, 1) = NDC_Data.HD_Group Then       'Update HD_Group
                    SQL_Command = SQL_Command & " HD_GROUP = '" & Hazard_Drug.Text.Substring(0, 1) & "', "
                    NDC_Data.Manual_Status = Medinfo_Module.Cmn_NonSQL.Update_Manual_Status(NDC_Data.Manual_Status, Hazard_Drug.Text.Substring(0, 1), "H")

                    Is_Update = True
                End If

                If Not Drug_Imprint.Text.Trim() = NDC_Data.Imprint.Trim() Then       'Update Imprint
                    SQL_Command = SQL_Command & " IMPRINT = '" & Drug_Imprint.Text.Trim().Replace("'", "''") & "', "
                    NDC_Data.Manual_Status = Medinfo_Module.Cmn_NonSQL.Update_Manual_Status(NDC_Data.Manual_Status, Drug_Imprint.Text, "I")

                    Is_Update = True
                End If

                ' Boolean.ToString gives "True" or "False", so the stored MATCH11 value is "T" or
                ' "F".
                If Not OTC.Checked = NDC_Data.OTC Then       'Update OTC
                    SQL_Command = SQL_Command & " MATCH11 = '" & OTC.Checked.ToString.ToUpper.Substring(0, 1) & "', "
                    NDC_Data.Manual_Status = Medinfo_Module.Cmn_NonSQL.Update_Manual_Status(NDC_Data.Manual_Status, OTC.Checked.ToString.ToUpper.Substring(0, 1), "O")
                    Is_Update = True
                End If

                ' P is added once when the image was set manually, even if no text field changed.
                If Medinfo_Module.Manual_Image AndAlso Not NDC_Data.Manual_Status.Contains("P") Then
                    NDC_Data.Manual_Status &= "P"
                End If

                ' These three columns always end the SET list with no trailing comma, which closes
                ' the ", " left by any field above. Example with only the name changed: "UPDATE
                ' NDC SET  DRUG_NAME = 'X',  LAST_UPDT = '...',  SOURCE = 'M',  MANUAL_STATUS =
                ' '...N' WHERE ...".
                SQL_Command = SQL_Command & " LAST_UPDT = '" & Current_Time_Stamp & "', "
                SQL_Command = SQL_Command & " SOURCE = 'M', "

                SQL_Command = SQL_Command & " MANUAL_STATUS = '" & NDC_Data.Manual_Status & "' "

                ' OTC updates touch only the exact number. Otherwise every 9- or 11-character
                ' number sharing the first 9 characters and not marked MATCH11 'T' is updated; for
                ' code 12345678901 the filter is NDC_NO like '123456789%'.
                If OTC.Checked Then
                    SQL_Command = SQL_Command & " WHERE NDC_NO = '" & NDC_Code.Text.Replace("'", "''") & "'"
                Else

                    SQL_Command = SQL_Command & " WHERE NDC_NO like '" & NDC_Code.Text.Substring(0, 9).Replace("'", "''") & "%' AND MATCH11 <> 'T' AND (LENGTH (NDC_NO) = 9 OR LENGTH(NDC_NO) = 11)"

                End If

                ' Because the trailing columns are always appended, only Is_Update tells whether a
                ' real change exists; with none the statement is dropped.
                If Not Is_Update Then
                    SQL_Command = ""
                End If

                ' In validation mode the first group with a change ends the work; the jump closes
                ' the connection and the method returns True.
                If Is_Update And Validation_Only Then
                    GoTo Skip_Process
                End If

                ' Reset so the flag reflects only the second group's fields.
                SQL_Command1 = "UPDATE NDC SET "
                Is_Update = False

                ' Batch and expiry are updated only when the stored record is this exact number;
                ' when it is not, the insert below carries them.
                If Not Drug_Batch.Text.Trim().ToUpper = NDC_Data.Batch.Trim().ToUpper And NDC_Data.Retrieved_NDC = NDC_Code.Text Then       'Update Batch
                    SQL_Command1 = SQL_Command1 & " DRUG_BATCH = '" & Drug_Batch.Text.Trim().Replace("'", "''") & "',"
                    Is_Update = True
                End If

                If Not Drug_Expiry.Text.Trim().ToUpper = NDC_Data.Expiry.Trim().ToUpper And NDC_Data.Retrieved_NDC = NDC_Code.Text Then       'Update Expiry
                    SQL_Command1 = SQL_Command1 & " DRUG_EXPIRY = '" & Drug_Expiry.Text.Trim().Replace("'", "''") & "',"
                    Is_Update = True
                End If

                ' Special process is compared without the exact-number condition, and its entry
                ' has no trailing comma.
                If Not Special_Process.Trim.ToUpper = NDC_Data.SPC_Process.Trim.ToUpper Then
                    SQL_Command1 = SQL_Command1 & " SPC_PROCESS  = '" & Special_Process.Trim.Replace("'", "''") & "'"
                    Is_Update = True
                End If

                If Is_Update And Validation_Only Then
                    GoTo Skip_Process
                End If

                ' Strips the comma left by a batch or expiry entry when it is the last one, e.g. "
                ' DRUG_EXPIRY = 'X'," becomes " DRUG_EXPIRY = 'X'".
                SQL_Command1 = SQL_Command1.TrimEnd(","c)

                SQL_Command1 = SQL_Command1 & " WHERE NDC_NO = '" & NDC_Code.Text.Replace("'", "''") & "'"

                If Not Is_Update Then
                    SQL_Command1 = ""
                End If

                ' Custom fields follow the same exact-number condition as batch and expiry.
                Command_Custom = "UPDATE CUSTOM SET "
                Is_Update = False

                If Not Custom1.Text.Trim().ToUpper = NDC_Data.Custom1.Trim().ToUpper And NDC_Data.Retrieved_NDC = NDC_Code.Text Then       'Update Custom 1
                    Command_Custom = Command_Custom & " CUSTOM1 = '" & Custom1.Text.Trim().Replace("'", "''") & "', "
                    Is_Update = True
                End If

                If Not Custom2.Text.Trim().ToUpper = NDC_Data.Custom2.Trim().ToUpper And NDC_Data.Retrieved_NDC = NDC_Code.Text Then       'Update Custom 2
                    Command_Custom = Command_Custom & " CUSTOM2 = '" & Custom2.Text.Trim().Replace("'", "''") & "', "
                    Is_Update = True
                End If

                If Not Custom3.Text.Trim().ToUpper = NDC_Data.Custom3.Trim().ToUpper And NDC_Data.Retrieved_NDC = NDC_Code.Text Then       'Update Custom 3
                    Command_Custom = Command_Custom & " CUSTOM3 = '" & Custom3.Text.Trim().Replace("'", "''") & "', "
                    Is_Update = True
                End If

                If Is_Update And Validation_Only Then
                    GoTo Skip_Process
                End If

                ' Entries end in ", ", so the trailing space must be trimmed first or TrimEnd(",")
                ' would find no comma at the end.
                Command_Custom = Command_Custom.Trim

                Command_Custom = Command_Custom.TrimEnd(","c)

                Command_Custom = Command_Custom & " WHERE NDC_NO = '" & NDC_Code.Text.Replace("'", "''") & "'"

                If Not Is_Update Then
                    Command_Custom = ""
                End If

            End If

            ' Manual status for a newly inserted row: one letter for each field that is non-empty,
            ' plus O and P when those flags are set.
            Dim temp_String As String
            temp_String = ""
            If Drug_Name.Text.Trim().Length > 0 Then
                temp_String = temp_String & "N"
            End If
            If Drug_Desc.Text.Trim().Length > 0 Then
                temp_String = temp_String & "D"
            End If
            If Drug_Form.Text.Trim().Length > 0 Then
                temp_String = temp_String & "F"
            End If
            If Drug_Side_effects.Text.Trim().Length > 0 Then
                temp_String = temp_String & "S"
            End If
            If Caution_Statements.Text.Trim().Length > 0 Then
                temp_String = temp_String & "K"
            End If
            If Drug_Mfg.Text.Trim().Length > 0 Then
                temp_String = temp_String & "M"
            End If
            If Drug_Brand.Text.Trim().Length > 0 Then
                temp_String = temp_String & "B"
            End If
            If Drug_Generic.Text.Trim().Length > 0 Then
                temp_String = temp_String & "G"
            End If
            If CSA_Schedules.Text.Length > 0 Then
                temp_String = temp_String & "C"
            End If
            If Drug_Imprint.Text.Trim().Length > 0 Then
                temp_String = temp_String & "I"
            End If

            If OTC.Checked Then
                temp_String = temp_String & "O"
            End If

            If Medinfo_Module.Manual_Image Then
                temp_String = temp_String & "P"
            End If

            ' Covers both no record found and a record found under a different number; either way
            ' a full new row is inserted, and validation counts this as a change.
            If Not NDC_Data.Retrieved_NDC = NDC_Code.Text Then


                Is_Update = True
                Command_Insert = "INSERT INTO NDC (NDC_NO, DRUG_NAME, DRUG_FORM, DRUG_DESC, DRUG_BATCH, DRUG_EXPIRY, SIDE_EFFECTS,"
                Command_Insert = Command_Insert & " LAST_UPDT, BRAND_NAME, GENERIC_NAME, DRUG_MFG, SPC_PROCESS, SOURCE, CSA_SCHEDULE, HD_GROUP, IMPRINT, CAUTION,"
                Command_Insert = Command_Insert & " MATCH11, ACTIVE, PHOTO_ID, MANUAL_STATUS) VALUES('"
                Command_Insert = Command_Insert & NDC_Code.Text.Trim.ToUpper.Replace("'", "''") & "','" & Drug_Name.Text.Replace("'", "''") & "','"
                Command_Insert = Command_Insert & Drug_Form.Text.Replace("'", "''") & "','" & Drug_Desc.Text.Trim.Replace("'", "''") & "','"
                Command_Insert = Command_Insert & Drug_Batch.Text.Trim.Replace("'", "''") & "','" & Drug_Expiry.Text.Trim.Replace("'", "''") & "','"
                Command_Insert = Command_Insert & Drug_Side_effects.Text.Trim.Replace("'", "''") & "','" & Current_Time_Stamp & "','" & Drug_Brand.Text.Trim.Replace("'", "''") & "','"
                Command_Insert = Command_Insert & Drug_Generic.Text.Trim.Replace("'", "''") & "','" & Drug_Mfg.Text.Trim.Replace("'", "''") & "','" & Special_Process.Replace("'", "''") & "','M','"
                Command_Insert = Command_Insert & CSA_Schedules.Text.Substring(0, 1) & "','" & Hazard_Drug.Text.Substring(0, 1) & "','" & Drug_Imprint.Text.Trim.Replace("'", "''") & "','" & Caution_Statements.Text.Trim.Replace("'", "''") & "','"
                ' New rows get MATCH11 from the OTC box and ACTIVE 'T'.
                Command_Insert = Command_Insert & OTC.Checked.ToString.ToUpper.Substring(0, 1) & "','T',"

                ' The photo tag is written only if CInt accepts it, e.g. "42" becomes PHOTO_ID 42;
                ' NO_IMAGE or any text that fails conversion becomes 0.
                If Pill_Photo.Tag = "NO_IMAGE" Then
                    Command_Insert = Command_Insert & "0,'"
                Else

                    Try

                        Dim Test_Value As Integer

                        Test_Value = CInt(Pill_Photo.Tag.ToString)
                        Command_Insert = Command_Insert & Pill_Photo.Tag.ToString & ",'"
                    Catch ex As Exception
                        Command_Insert = Command_Insert & "0,'"
                    End Try
                End If

                Command_Insert = Command_Insert & temp_String & "')"

            End If

            Dim SQL_Command_Upd As String

            SQL_Command_Upd = ""

            ' For an 11-character non-OTC code, a 9-character row with the same prefix is inserted
            ' when Read_NDC finds none or returns another number. It copies the drug details, with
            ' empty batch and expiry and MATCH11 'F'.
            If NDC_Code.Text.Trim.Length = 11 And Not OTC.Checked Then
                Dim NDC_Data_9 As New Global.Common.Non_SQL.NDCData_Struc

                NDC_Data_9 = Medinfo_Module.Common.Read_NDC(NDC_Code.Text.Substring(0, 9))


                If Not NDC_Data_9.Valid_Search Or Not NDC_Data_9.Retrieved_NDC = NDC_Code.Text.Substring(0, 9) Then

                    SQL_Command_Upd = "INSERT INTO NDC (NDC_NO, DRUG_NAME, DRUG_FORM, DRUG_DESC, DRUG_BATCH, DRUG_EXPIRY, SIDE_EFFECTS,"
                    SQL_Command_Upd = SQL_Command_Upd & " LAST_UPDT, BRAND_NAME, GENERIC_NAME, DRUG_MFG, SPC_PROCESS, SOURCE, CSA_SCHEDULE, HD_GROUP, IMPRINT, CAUTION,"
                    SQL_Command_Upd = SQL_Command_Upd & " MATCH11, ACTIVE, PHOTO_ID, MANUAL_STATUS) VALUES('"
                    SQL_Command_Upd = SQL_Command_Upd & NDC_Code.Text.Trim.ToUpper.Substring(0, 9).Replace("'", "''") & "','" & Drug_Name.Text.Replace("'", "''") & "','"
                    SQL_Command_Upd = SQL_Command_Upd & Drug_Form.Text.Replace("'", "''") & "','" & Drug_Desc.Text.Trim.Replace("'", "''") & "','"
                    SQL_Command_Upd = SQL_Command_Upd & "','','"
                    SQL_Command_Upd = SQL_Command_Upd & Drug_Side_effects.Text.Trim.Replace("'", "''") & "','" & Current_Time_Stamp & "','" & Drug_Brand.Text.Trim.Replace("'", "''") & "','"
                    SQL_Command_Upd = SQL_Command_Upd & Drug_Generic.Text.Trim.Replace("'", "''") & "','" & Drug_Mfg.Text.Trim.Replace("'", "''") & "','" & Special_Process.Replace("'", "''") & "','M','"
                    SQL_Command_Upd = SQL_Command_Upd & CSA_Schedules.Text.Substring(0, 1) & "','" & Hazard_Drug.Text.Substring(0, 1) & "','" & Drug_Imprint.Text.Trim.Replace("'", "''") & "','" & Caution_Statements.Text.Trim.Replace("'", "''") & "','"
                    SQL_Command_Upd = SQL_Command_Upd & "F','T',"

                    If Pill_Photo.Tag = "NO_IMAGE" Then
                        SQL_Command_Upd = SQL_Command_Upd & "0,'"
                    Else

                        Try

                            Dim Test_Value As Integer

                            Test_Value = CInt(Pill_Photo.Tag.ToString)
                            SQL_Command_Upd = SQL_Command_Upd & Pill_Photo.Tag.ToString & ",'"
                        Catch ex As Exception
                            SQL_Command_Upd = SQL_Command_Upd & "0,'"
                        End Try
                    End If

                    SQL_Command_Upd = SQL_Command_Upd & temp_String & "')"

                End If
            End If

            ' All three custom boxes empty deletes the CUSTOM row. If the stored record had any
            ' custom value the row is overwritten. Otherwise a row is inserted when at least one
            ' box has text.
            If Custom1.Text.Trim = "" And Custom2.Text.Trim = "" And Custom3.Text.Trim = "" Then
                Command_Insert11 = "DELETE FROM CUSTOM WHERE NDC_NO = '" & NDC_Code.Text.Replace("'", "''") & "'"
            ElseIf NDC_Data.Custom1.Trim.Length > 0 Or NDC_Data.Custom2.Trim.Length > 0 Or NDC_Data.Custom3.Trim.Length > 0 Then
                Command_Insert11 = "UPDATE CUSTOM SET "
                Command_Insert11 = Command_Insert11 & " CUSTOM1 = '" & Custom1.Text.Trim.Replace("'", "''") & "', "
                Command_Insert11 = Command_Insert11 & " CUSTOM2 = '" & Custom2.Text.Trim.Replace("'", "''") & "', "
                Command_Insert11 = Command_Insert11 & " CUSTOM3 = '" & Custom3.Text.Trim.Replace("'", "''") & "' "
                Command_Insert11 = Command_Insert11 & " WHERE NDC_NO = '" & NDC_Code.Text.Replace("'", "''") & "'"

            ElseIf Custom1.Text.Trim.Length > 0 Or Custom2.Text.Trim.Length > 0 Or Custom3.Text.Trim.Length > 0 Then
                Command_Insert11 = "INSERT INTO CUSTOM (NDC_NO, CUSTOM1, CUSTOM2, CUSTOM3 ) VALUES ('" & NDC_Code.Text.Replace("'", "''") & "',"
                Command_Insert11 = Command_Insert11 & "'" & Custom1.Text.Trim.Replace("'", "''") & "', "
                Command_Insert11 = Command_Insert11 & "'" & Custom2.Text.Trim.Replace("'", "''") & "', "
                Command_Insert11 = Command_Insert11 & "'" & Custom3.Text.Trim.Replace("'", "''") & "') "

            End If

            ' Validation with no early exit ends here after all statements are built; the result
            ' is the last flag set, which is True when a new row would be inserted.
            If Validation_Only Then
                GoTo Skip_Process
            End If

            SQL_Error_Desc = ""

            ' A transaction is started only when at least one statement is non-empty, and the
            ' command is bound to it so every statement below runs inside it.
            If (SQL_Command & SQL_Command1 & Command_Insert & SQL_Command_Upd & Command_Custom & Command_Insert11).Trim.Length > 0 Then
                SQL_Connection.Trx = SQL_Connection.Conn.BeginTransaction

                SQL_Connection.Cmd.Transaction = SQL_Connection.Trx
            End If

            ' Statements run in a fixed order: NDC update, batch/expiry update, new-row insert,
            ' 9-digit insert, custom update, then CUSTOM insert/update/delete. Each later one is
            ' skipped once an error is recorded.
            If SQL_Command.Trim.Length > 0 Then
                Try
                    SQL_Connection.Cmd.CommandText = SQL_Command
                    SQL_Rcds_aff = SQL_Rcds_aff + SQL_Connection.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    SQL_Error = True
                    SQL_Error_Desc = ex.Message
                End Try
            End If

            If Not SQL_Command1.Trim.Length = 0 And SQL_Error = False Then

                Try
                    SQL_Connection.Cmd.CommandText = SQL_Command1
                    SQL_Rcds_aff = SQL_Rcds_aff + SQL_Connection.Cmd.ExecuteNonQuery
                Catch ex As Exception
                    SQL_Error = True
                    SQL_Error_Desc = ex.Message
                End Try

            End If

            If Not Command_Insert.Trim.Length = 0 And SQL_Error = False Then

                Try
                    SQL_Connection.Cmd.CommandText = Command_Insert
                    SQL_Rcds_aff = SQL_Rcds_aff + SQL_Connection.Cmd.ExecuteNonQuery
                Catch ex As Exception
                    SQL_Error = True
                    SQL_Error_Desc = ex.Message
                End Try
            End If

            ' A failure of the 9-digit insert is not recorded as an error, so the remaining
            ' statements still run and can commit. Clearing the string removes it from the
            ' transaction check below.
            If Not SQL_Command_Upd.Trim.Length = 0 And Not SQL_Error Then

                Try
                    SQL_Connection.Cmd.CommandText = SQL_Command_Upd
                    SQL_Rcds_aff = SQL_Rcds_aff + SQL_Connection.Cmd.ExecuteNonQuery
                Catch ex As Exception
                    SQL_Command_Upd = ""
                End Try
            End If


            If Not Command_Custom.Trim.Length = 0 And SQL_Error = False Then

                Try
                    SQL_Connection.Cmd.CommandText = Command_Custom
                    SQL_Rcds_aff = SQL_Rcds_aff + SQL_Connection.Cmd.ExecuteNonQuery
                Catch ex As Exception
                    SQL_Error = True
                    SQL_Error_Desc = ex.Message
                End Try
            End If

            If Not Command_Insert11.Trim.Length = 0 And SQL_Error = False Then

                Try
                    SQL_Connection.Cmd.CommandText = Command_Insert11
                    SQL_Rcds_aff = SQL_Rcds_aff + SQL_Connection.Cmd.ExecuteNonQuery
                Catch ex As Exception
                    SQL_Error = True
                    SQL_Error_Desc = ex.Message
                End Try
            End If

            ' Any recorded error rolls back every statement in this call; otherwise all are
            ' committed together.
            If (SQL_Command & SQL_Command1 & Command_Insert & SQL_Command_Upd & Command_Custom & Command_Insert11).Trim.Length > 0 Then
                If SQL_Error Then
                    SQL_Connection.Trx.Rollback()
                    MsgBox("Error Updating Database" & SQL_Error_Desc)
                Else
                    SQL_Connection.Trx.Commit()


                    ' SQL_Rcds_aff sums the affected-row counts of all statements, so zero means
                    ' they ran but matched no rows.
                    If SQL_Rcds_aff > 0 Then
                        MsgBox("Update Successfull !", MsgBoxStyle.Information)
                    Else
                        MsgBox("No changes made !", MsgBoxStyle.Critical)
                    End If
                End If

            End If

' Reached by normal flow and by every validation jump, so the connection is always closed once it
' was opened.
Skip_Process:
            SQL_Connection.Conn.Close()

        End If
        SQL_Connection.Dispose()

        ' After a committed insert of an 11-character number, it is flagged through
        ' Flag_NDC_Already_Sent with False, but only if NDC_Already_Sent reports it has not been
        ' sent already.
        If Not Command_Insert.Trim.Length = 0 And Not SQL_Error And Not Validation_Only Then
            If NDC_Code.Text.Length = 11 Then
                If Not Medinfo_Module.Common.NDC_Already_Sent(NDC_Code.Text) Then
                    Medinfo_Module.Common.Flag_NDC_Already_Sent(NDC_Code.Text, False)
                End If
            End If

        End If
        ' Validation returns the change flag; the normal path keeps the False set at the start.
        If Validation_Only Then
            Return Is_Update
        End If


    End Function


 End Class
