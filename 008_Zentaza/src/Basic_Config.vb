' A dialog gathers a new store's name, address, contact and licence details, checks them as they
' are edited, and saves them as rows of one new store. Info_TextChanged decides whether Button1 is
' enabled by re-checking every required field on each edit. Button1_Click picks the next store
' number from Config.Common.Pharm_Info, writes one STORES row per field inside a single
' transaction, and only after a commit records a change-log entry. Load clears the fields and sets
' the state list to index 0, which the checks treat as no state chosen.
Imports System.Text.RegularExpressions
Imports System.ComponentModel

Public Class Basic_Config

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim SQLise As New Global.Common.SQL_Cls.SQL_Connectors(1)
        ' Starting at 0 means an empty Pharm_Info yields store 1; with existing numbers 1, 3 and 2
        ' the maximum is 3 and the new store gets 4.
        Dim Pharm_No As Integer = 0

        'Find the Largest Pharmacy Number
        For i As Integer = 0 To Common_Module.Config.Common.Pharm_Info.Count - 1
            Pharm_No = Math.Max(Pharm_No, Common_Module.Config.Common.Pharm_Info(i).Pharm_No)
        Next i

        Pharm_No = Pharm_No + 1

        ' Nothing is written unless the connection opens; DialogResult then is not set to OK, so
        ' the change-log step below is skipped and the form still closes.
        If Common_Module.Common.OpenConnection2(SQLise.Conn, Common_Module.Common.Config_DataBase, True, True) Then
            Try
                SQLise.Trx = SQLise.Conn.BeginTransaction()
                ' Binding the transaction to the shared command makes every insert below part of
                ' it, so the rows appear together only at the commit.
                SQLise.Cmd.Transaction = SQLise.Trx

                ' Each field becomes one row keyed by its ITEM text, with the value in VALUECHAR,
                ' 0 in VALUEINT and the new number in STORE_NO; doubling single quotes keeps a
                ' name such as O'Brien inside the SQL literal.
                SQLise.Cmd.CommandText = "INSERT INTO STORES (ITEM, VALUECHAR, VALUEINT, STORE_NO) VALUES ('PHARMNAME','" & Dflt_ph_name.Text.Replace("'", "''") & "',0," & Pharm_No.ToString & ")"
                SQLise.Cmd.ExecuteNonQuery()
                SQLise.Cmd.CommandText = "INSERT INTO STORES (ITEM, VALUECHAR, VALUEINT, STORE_NO) VALUES ('PHARMADR1','" & Dflt_Ph_Adr1.Text.Replace("'", "''") & "',0," & Pharm_No.ToString & ")"
                SQLise.Cmd.ExecuteNonQuery()
                ' Second address line, fax, DEA, NPI and pharmacist rows are written only when
                ' their box holds non-blank text; the other rows are always written.
                If Dflt_ph_Adr2.Text.Trim.Length > 0 Then
                    SQLise.Cmd.CommandText = "INSERT INTO STORES (ITEM, VALUECHAR, VALUEINT, STORE_NO) VALUES ('PHARMADR2','" & Dflt_ph_Adr2.Text.Replace("'", "''") & "',0," & Pharm_No.ToString & ")"
                    SQLise.Cmd.ExecuteNonQuery()
                End If
                SQLise.Cmd.CommandText = "INSERT INTO STORES (ITEM, VALUECHAR, VALUEINT, STORE_NO) VALUES ('PHARMCITY','" & Dflt_ph_City.Text.Replace("'", "''") & "',0," & Pharm_No.ToString & ")"
                SQLise.Cmd.ExecuteNonQuery()
                SQLise.Cmd.CommandText = "INSERT INTO STORES (ITEM, VALUECHAR, VALUEINT, STORE_NO) VALUES ('PHARMSTATE','" & Dflt_Ph_State.Text.Replace("'", "''") & "',0," & Pharm_No.ToString & ")"
                SQLise.Cmd.ExecuteNonQuery()
                SQLise.Cmd.CommandText = "INSERT INTO STORES (ITEM, VALUECHAR, VALUEINT, STORE_NO) VALUES ('PHARMZIP','" & Dflt_ph_Zip.Text.Replace("'", "''") & "',0," & Pharm_No.ToString & ")"
                SQLise.Cmd.ExecuteNonQuery()
                SQLise.Cmd.CommandText = "INSERT INTO STORES (ITEM, VALUECHAR, VALUEINT, STORE_NO) VALUES ('PHARMPHONE','" & Dflt_Ph_Phone.Text.Replace("'", "''") & "',0," & Pharm_No.ToString & ")"
                SQLise.Cmd.ExecuteNonQuery()
                If Dflt_Pharm_Fax.Text.Trim.Length > 0 Then
                    SQLise.Cmd.CommandText = "INSERT INTO STORES (ITEM, VALUECHAR, VALUEINT, STORE_NO) VALUES ('PHARMFAX','" & Dflt_Pharm_Fax.Text.Replace("'", "''") & "',0," & Pharm_No.ToString & ")"
                    SQLise.Cmd.ExecuteNonQuery()
                End If
                If Dflt_ph_DEA.Text.Trim.Length > 0 Then
                    SQLise.Cmd.CommandText = "INSERT INTO STORES (ITEM, VALUECHAR, VALUEINT, STORE_NO) VALUES ('PHARMDEA','" & Dflt_ph_DEA.Text.Replace("'", "''") & "',0," & Pharm_No.ToString & ")"
                    SQLise.Cmd.ExecuteNonQuery()
                End If
                If Pharm_NPI.Text.Trim.Length > 0 Then
                    SQLise.Cmd.CommandText = "INSERT INTO STORES (ITEM, VALUECHAR, VALUEINT, STORE_NO) VALUES ('PHARM NPI','" & Pharm_NPI.Text.Replace("'", "''") & "',0," & Pharm_No.ToString & ")"
                    SQLise.Cmd.ExecuteNonQuery()
                End If
                If Pharmacist.Text.Trim.Length > 0 Then
                    SQLise.Cmd.CommandText = "INSERT INTO STORES (ITEM, VALUECHAR, VALUEINT, STORE_NO) VALUES ('PHARMACIST','" & Pharmacist.Text.Replace("'", "''") & "',0," & Pharm_No.ToString & ")"
                    SQLise.Cmd.ExecuteNonQuery()
                End If
                SQLise.Cmd.CommandText = "INSERT INTO STORES (ITEM, VALUECHAR, VALUEINT, STORE_NO) VALUES ('PHARM_EMAIL','" & Dflt_Ph_Email.Text.Replace("'", "''") & "',0," & Pharm_No.ToString & ")"
                SQLise.Cmd.ExecuteNonQuery()

                ' The commit is the last step in the Try, so an exception from any insert jumps to
                ' the Catch without committing or setting DialogResult to OK.
                SQLise.Trx.Commit()

                Me.DialogResult = Windows.Forms.DialogResult.OK
            Catch ex As Exception
                MsgBox("Error Saving New Store")
                ' Cancel here means the change-log block below is skipped.
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            End Try
            'Close DB connection
            SQLise.Conn.Close()
        End If

        If Me.DialogResult = Windows.Forms.DialogResult.OK Then

            'Add to Config Change Log
            Main_Module.Config_Change_List.Clear()
            Dim change As New Global.Common.Non_SQL.Config_Change_Struct
            change.Component = "STORE"
            change.Sub_Component = Dflt_ph_name.Text
            ' Field and old value stay blank because the whole store is new rather than one field
            ' changed.
            change.Field = ""
            change.Old_Value = ""
            change.New_Value = "New Store !"

            Main_Module.Config_Change_List.Add(change)

            ' The order matters: the config name is looked up, a log header is inserted and
            ' returns its number, the detail rows are attached to that number, then the change
            ' timestamp is updated.
            Dim mgr As Global.Common.Non_SQL.Cfg_Mgr_Struc = Common_Module.Common.Get_Config_Mgr(Common_Module.Curr_Cfg_No, -1)
            Dim cfg_log_no As Integer = Common_Module.Common.Insert_Config_Log(mgr.Cfg_Name, Common_Module.pUserProfile.Logon_User_Id, -1)
            Common_Module.Common.Insert_Config_Log_Details(cfg_log_no, Main_Module.Config_Change_List, -1)
            Common_Module.Common.Update_Config_Chg_Tstmp("C", -1)
        End If

        ' Runs whether the save succeeded, failed or never connected, and the form closes in every
        ' case.
        SQLise.Dispose()
        Me.Close()

    End Sub

    Private Sub Info_TextChanged(sender As Object, e As EventArgs) Handles Dflt_ph_name.TextChanged, Dflt_Ph_Adr1.TextChanged, Dflt_ph_Adr2.TextChanged, Dflt_ph_City.TextChanged, Dflt_ph_Zip.TextChanged,
                         Dflt_Ph_Phone.TextChanged, Dflt_Ph_Email.TextChanged, Pharmacist.TextChanged, Pharm_NPI.TextChanged, Dflt_ph_DEA.TextChanged, Dflt_Pharm_Fax.TextChanged, Dflt_Ph_State.SelectedIndexChanged, Pharmacist.TextChanged

        ' The button starts enabled and any failing check below disables it, so it stays enabled
        ' only when every check passes; each failing control turns coral, each passing one white.
        Button1.Enabled = True

        Try

            If Not Regex.IsMatch(Dflt_Ph_Email.Text.Trim, "\A[A-Za-z0-9._%+-]+@[A-Za-z0-9.-]+\.[A-Za-z]{2,10}\z") Then
                Dflt_Ph_Email.BackColor = Color.Coral
                Button1.Enabled = False
            Else
                Dflt_Ph_Email.BackColor = Color.White
            End If


            ' A length of 3 or less fails, so the trimmed name needs at least 4 characters.
            If Dflt_ph_name.Text.Trim.Length <= 3 Then
                Dflt_ph_name.BackColor = Color.Coral
                Button1.Enabled = False
            Else
                Dflt_ph_name.BackColor = Color.White
            End If

            If Dflt_Ph_Adr1.Text.Trim.Length <= 3 Then
                Dflt_Ph_Adr1.BackColor = Color.Coral
                Button1.Enabled = False
            Else
                Dflt_Ph_Adr1.BackColor = Color.White
            End If

            If Dflt_ph_City.Text.Trim.Length <= 3 Then
                Dflt_ph_City.BackColor = Color.Coral
                Button1.Enabled = False
            Else
                Dflt_ph_City.BackColor = Color.White
            End If

            ' Index 0 counts as no state selected, which is the entry Load selects.
            If Dflt_Ph_State.SelectedIndex <= 0 Then
                Dflt_Ph_State.BackColor = Color.Coral
                Button1.Enabled = False
            Else
                Dflt_Ph_State.BackColor = Color.White
            End If

            ' Only the trimmed length is checked, so any 10 characters, punctuation and spaces
            ' between them included, pass.
            If Dflt_Ph_Phone.Text.Trim.Length < 10 Then
                Dflt_Ph_Phone.BackColor = Color.Coral
                Button1.Enabled = False
            Else
                Dflt_Ph_Phone.BackColor = Color.White
            End If


            If Pharm_NPI.Text.Trim.Length < 10 Then
                Pharm_NPI.BackColor = Color.Coral
                Button1.Enabled = False
            Else
                Pharm_NPI.BackColor = Color.White
            End If

            ' The zip code only has to be non-blank.
            If Dflt_ph_Zip.Text.Trim.Length = 0 Then
                Dflt_ph_Zip.BackColor = Color.Coral
                Button1.Enabled = False
            Else
                Dflt_ph_Zip.BackColor = Color.White
            End If

            ' The pharmacist name needs at least 4 trimmed characters.
            If Pharmacist.Text.Trim.Length < 4 Then
                Pharmacist.BackColor = Color.Coral
                Button1.Enabled = False
            Else
                Pharmacist.BackColor = Color.White
            End If


        Catch ex As Exception

        End Try

    End Sub

    Private Sub Basic_Config_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Common_Module.Common.Get_App_Icon(False)
        Cancel_Btn.Enabled = True

        Windows.Forms.Application.EnableVisualStyles()

        ' Every field starts empty so a new store is always entered from scratch.
        Dflt_ph_name.Text = ""
        Dflt_Ph_Adr1.Text = ""
        Dflt_ph_Adr2.Text = ""
        Dflt_ph_City.Text = ""
        Dflt_Ph_State.SelectedIndex = 0
        Dflt_ph_Zip.Text = ""
        Dflt_Ph_Phone.Text = ""
        Dflt_Pharm_Fax.Text = ""
        Dflt_Ph_Email.Text = ""

        Pharmacist.Text = ""
        Dflt_ph_DEA.Text = ""
        Pharm_NPI.Text = ""

        Dflt_ph_name.Focus()

    End Sub

    Private Sub Cancel_Btn_Click(sender As Object, e As EventArgs) Handles Cancel_Btn.Click
        ' Closing this way writes nothing and leaves the change log untouched.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
