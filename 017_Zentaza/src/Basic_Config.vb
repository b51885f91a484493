Public Class Basic_Config
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim Cls As New Common.SQL_Cls.SQL_Connectors(1)
        ' The statements below run only when the connection opens; otherwise nothing is written,
        ' but the form is still disposed and closed.
        If UAC_Module.Common.OpenConnection_Port(Cls.Conn, UAC_Module.Common.Config_DataBase, UAC_Port) = True Then
            ' Attaching Trx to the shared command puts every following statement in one unit, so
            ' the rows are replaced together at the commit.
            Cls.Trx = Cls.Conn.BeginTransaction
            Cls.Cmd.Transaction = Cls.Trx
            '**************** Clean the old data
            Cls.Cmd.CommandText = "DELETE FROM STORES WHERE ITEM IN ('PHARMNAME','PHARMADR1','PHARMADR2','PHARMCITY','PHARMSTATE','PHARMZIP','PHARMPHONE','PHARMFAX','PHARMDEA','PHARM_EMAIL','PHARM NPI') AND STORE_NO = 0"
            ' This delete is committed with the inserts below, in one transaction.
            Cls.Cmd.ExecuteNonQuery()
            '********************************Insert new values
            Cls.Cmd.CommandText = "INSERT INTO STORES (ITEM, VALUECHAR, VALUEINT, STORE_NO) VALUES ('PHARMNAME',@VALUE,0,0)"
            ' Each insert hard-codes its item name and takes only the value as a parameter;
            ' Set_Value must be called before each ExecuteNonQuery so the statement binds this
            ' field's text rather than the previous one.
            Set_Value(Cls.Cmd, Dflt_ph_name.Text)
            Cls.Cmd.ExecuteNonQuery()
            Cls.Cmd.CommandText = "INSERT INTO STORES (ITEM, VALUECHAR, VALUEINT, STORE_NO) VALUES ('PHARMADR1',@VALUE,0,0)"
            Set_Value(Cls.Cmd, Dflt_Ph_Adr1.Text)
            Cls.Cmd.ExecuteNonQuery()
            Cls.Cmd.CommandText = "INSERT INTO STORES (ITEM, VALUECHAR, VALUEINT, STORE_NO) VALUES ('PHARMADR2',@VALUE,0,0)"
            Set_Value(Cls.Cmd, Dflt_ph_Adr2.Text)
            Cls.Cmd.ExecuteNonQuery()
            Cls.Cmd.CommandText = "INSERT INTO STORES (ITEM, VALUECHAR, VALUEINT, STORE_NO) VALUES ('PHARMCITY',@VALUE,0,0)"
            Set_Value(Cls.Cmd, Dflt_ph_City.Text)
            Cls.Cmd.ExecuteNonQuery()
            Cls.Cmd.CommandText = "INSERT INTO STORES (ITEM, VALUECHAR, VALUEINT, STORE_NO) VALUES ('PHARMSTATE',@VALUE,0,0)"
            Set_Value(Cls.Cmd, Dflt_Ph_State.Text)
            Cls.Cmd.ExecuteNonQuery()
            Cls.Cmd.CommandText = "INSERT INTO STORES (ITEM, VALUECHAR, VALUEINT, STORE_NO) VALUES ('PHARMZIP',@VALUE,0,0)"
            Set_Value(Cls.Cmd, Dflt_ph_Zip.Text)
            Cls.Cmd.ExecuteNonQuery()
            Cls.Cmd.CommandText = "INSERT INTO STORES (ITEM, VALUECHAR, VALUEINT, STORE_NO) VALUES ('PHARMPHONE',@VALUE,0,0)"
            Set_Value(Cls.Cmd, Dflt_Ph_Phone.Text)
            Cls.Cmd.ExecuteNonQuery()
            Cls.Cmd.CommandText = "INSERT INTO STORES (ITEM, VALUECHAR, VALUEINT, STORE_NO) VALUES ('PHARMFAX',@VALUE,0,0)"
            Set_Value(Cls.Cmd, Dflt_Pharm_Fax.Text)
            Cls.Cmd.ExecuteNonQuery()
            Cls.Cmd.CommandText = "INSERT INTO STORES (ITEM, VALUECHAR, VALUEINT, STORE_NO) VALUES ('PHARMDEA',@VALUE,0,0)"
            Set_Value(Cls.Cmd, Dflt_ph_DEA.Text)
            Cls.Cmd.ExecuteNonQuery()
            ' Each item key must match its entry in the DELETE list exactly, including the space
            ' in 'PHARM NPI' and the underscore in 'PHARM_EMAIL', or a second row for that item
            ' would accumulate on every save.
            Cls.Cmd.CommandText = "INSERT INTO STORES (ITEM, VALUECHAR, VALUEINT, STORE_NO) VALUES ('PHARM NPI',@VALUE,0,0)"
            Set_Value(Cls.Cmd, Pharm_NPI.Text)
            Cls.Cmd.ExecuteNonQuery()
            Cls.Cmd.CommandText = "INSERT INTO STORES (ITEM, VALUECHAR, VALUEINT, STORE_NO) VALUES ('PHARM_EMAIL',@VALUE,0,0)"
            Set_Value(Cls.Cmd, Dflt_Ph_Email.Text)
            Cls.Cmd.ExecuteNonQuery()
            ' PHARMACIST is not in the DELETE list, so it is handled apart. With a stored "Ann"
            ' and a typed "Bob" the VALUEINT 0 row is updated; with no stored entry, or a stored "
            ' " that trims to nothing, a row is inserted; with a typed "Ann" nothing runs.
            If Config.Common.Pharm_Info(0).Pharmacist.Count > 0 AndAlso Pharmacist.Text <> Config.Common.Pharm_Info(0).Pharmacist(0).Pharmacist AndAlso Config.Common.Pharm_Info(0).Pharmacist(0).Pharmacist.Trim.Length > 0 Then
                Cls.Cmd.CommandText = "UPDATE STORES SET VALUECHAR = @VALUE WHERE ITEM = 'PHARMACIST' AND VALUEINT = 0 AND STORE_NO = 0"
                Set_Value(Cls.Cmd, Pharmacist.Text)
                Cls.Cmd.ExecuteNonQuery()
            ElseIf Config.Common.Pharm_Info(0).Pharmacist.Count = 0 OrElse Config.Common.Pharm_Info(0).Pharmacist(0).Pharmacist.Trim.Length = 0 Then
                Cls.Cmd.CommandText = "INSERT INTO STORES (ITEM, VALUECHAR, VALUEINT, STORE_NO) VALUES ('PHARMACIST',@VALUE,0,0)"
                Set_Value(Cls.Cmd, Pharmacist.Text)
                Cls.Cmd.ExecuteNonQuery()
            End If
            ' The commit comes only after every statement has executed, so the deletes and inserts
            ' take effect together.
            Cls.Trx.Commit()
            Cls.Conn.Close()
        End If
        ' Dispose and Close run whether or not the connection opened.
        Cls.Dispose()
        Me.Close()
    End Sub

    Private Shared Sub Set_Value(Cmd As IDbCommand, Value As String)
        Cmd.Parameters.Clear()
        Dim Param As IDbDataParameter = Cmd.CreateParameter()
        Param.ParameterName = "@VALUE"
        Param.Value = Value
        Cmd.Parameters.Add(Param)
    End Sub

    ''' <summary>
    ''' Button1 is enabled first, then any failing check disables it. Every check runs each time, so
    ''' every field's color is refreshed and not only the first failure's. Name, first address line
    ''' and city need more than 3 trimmed characters, so "Rye" fails. Phone and NPI need at least
    ''' 10, zip at least 1 and pharmacist at least 4.
    ''' </summary>
    Private Sub Info_TextChanged(sender As Object, e As EventArgs) Handles Pharm_NPI.TextChanged, Pharmacist.TextChanged, Pharmacist.TextChanged, Dflt_Ph_State.SelectedIndexChanged, Dflt_Ph_Phone.TextChanged, Dflt_Ph_Email.TextChanged, Dflt_Pharm_Fax.TextChanged, Dflt_Ph_Adr1.TextChanged, Dflt_ph_Adr2.TextChanged, Dflt_ph_City.TextChanged, Dflt_ph_DEA.TextChanged, Dflt_ph_name.TextChanged, Dflt_ph_Zip.TextChanged
        Button1.Enabled = True
        Try
            ' The whole trimmed text must be one address. The final part needs 2 to 10 letters.
            If System.Text.RegularExpressions.Regex.IsMatch(Dflt_Ph_Email.Text.Trim, "\A[A-Za-z0-9._%+-]+@[A-Za-z0-9.-]+\.[A-Za-z]{2,10}\z") = False Then
                Dflt_Ph_Email.BackColor = Color.Coral
                Button1.Enabled = False
            Else
                Dflt_Ph_Email.BackColor = Color.White
            End If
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
            ' Index 0 counts as no choice. Load falls back to index 0 when the stored state is not
            ' in the list, so saving stays disabled until another entry is picked.
            If Dflt_Ph_State.SelectedIndex <= 0 Then
                Dflt_Ph_State.BackColor = Color.Coral
                Button1.Enabled = False
            Else
                Dflt_Ph_State.BackColor = Color.White
            End If
            ' Only length is counted, with any characters: "(555)1234" has 9 and fails, while ten
            ' letters would pass.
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
            If Dflt_ph_Zip.Text.Trim.Length = 0 Then
                Dflt_ph_Zip.BackColor = Color.Coral
                Button1.Enabled = False
            Else
                Dflt_ph_Zip.BackColor = Color.White
            End If
            If Pharmacist.Text.Trim.Length < 4 Then
                Pharmacist.BackColor = Color.Coral
                Button1.Enabled = False
            Else
                Pharmacist.BackColor = Color.White
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Setting each field raises its change handler when the text differs, so the validation colors
    ''' and the Button1 state already reflect the loaded values when the form appears.
    ''' </summary>
    Private Sub Basic_Config_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Icon = UAC_Module.Common.Get_App_Icon(False)
        Application.EnableVisualStyles()

        Dflt_ph_name.Text = Config.Common.Pharm_Info(0).Pharm_Name
        Dflt_Ph_Adr1.Text = Config.Common.Pharm_Info(0).Pharm_Adr1
        Dflt_ph_Adr2.Text = Config.Common.Pharm_Info(0).Pharm_Adr2
        Dflt_ph_City.Text = Config.Common.Pharm_Info(0).Pharm_City
        ' The loop has no exit, so if several items match, the last one wins. If none match,
        ' SelectedIndex stays -1 and is then forced to 0.
        For x = 0 To Dflt_Ph_State.Items.Count - 1
            If Dflt_Ph_State.Items.Item(x).ToString = Config.Common.Pharm_Info(0).Pharm_State Then
                Dflt_Ph_State.SelectedIndex = x
            End If
        Next
        If Dflt_Ph_State.SelectedIndex = -1 Then
            Dflt_Ph_State.SelectedIndex = 0
        End If
        Dflt_ph_Zip.Text = Config.Common.Pharm_Info(0).Pharm_Zip
        Dflt_Ph_Phone.Text = Config.Common.Pharm_Info(0).Pharm_Phone
        Dflt_Pharm_Fax.Text = Config.Common.Pharm_Info(0).Pharm_Fax
        Dflt_Ph_Email.Text = Config.Common.Pharm_Info(0).Pharm_eMail
        ' Only the first pharmacist is shown and saved back; an empty list leaves the field blank,
        ' which fails the 4-character check until filled.
        If Config.Common.Pharm_Info(0).Pharmacist.Count > 0 Then
            Pharmacist.Text = Config.Common.Pharm_Info(0).Pharmacist(0).Pharmacist
        Else
            Pharmacist.Text = ""
        End If
        Dflt_ph_DEA.Text = Config.Common.Pharm_Info(0).Pharm_DEA
        Pharm_NPI.Text = Config.Common.Pharm_Info(0).Pharm_NPI


        Dflt_ph_name.Focus()
    End Sub
End Class
