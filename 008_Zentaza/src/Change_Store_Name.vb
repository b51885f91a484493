' Renames a store by writing the new pharmacy name to the PHARMNAME row of the STORES table for
' the given store number, and then records the change in the configuration log. The load handler
' captures the starting name, the text handler gates the save button on name length, and the save
' handler updates the database, may prompt BAA revalidation, and logs the change.
Imports Common
Public Class Change_Store_Name
    Dim Chg As Common.Non_SQL.Config_Change_Struct

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim Datastore_Select1 As New Common.SQL_Cls.SQL_Connectors(1) ' 1 commands

        ' If the connection fails to open, DialogResult is never set to OK, so no revalidation or
        ' logging happens and the form just closes.
        If Common_Module.Common.OpenConnection2(Datastore_Select1.Conn, Common_Module.Common.Config_DataBase, True, True) Then
            'ok, Db Opened
            Try
                Datastore_Select1.Cmd.CommandText = "UPDATE STORES SET VALUECHAR = @Name WHERE ITEM = 'PHARMNAME' AND STORE_NO = @Store_No"
                Dim Name_Param = Datastore_Select1.Cmd.CreateParameter()
                Name_Param.ParameterName = "@Name"
                Name_Param.Value = Dflt_ph_name.Text
                Datastore_Select1.Cmd.Parameters.Add(Name_Param)
                Dim Store_Param = Datastore_Select1.Cmd.CreateParameter()
                Store_Param.ParameterName = "@Store_No"
                ' A non-numeric store number makes CLng throw, which lands in the Catch and
                ' cancels the dialog.
                Store_Param.Value = CLng(Store_No.Text)
                Datastore_Select1.Cmd.Parameters.Add(Store_Param)
                Datastore_Select1.Cmd.ExecuteNonQuery()
                Me.DialogResult = DialogResult.OK
            Catch ex As Exception
                MsgBox("Error Saving New Store")
                Me.DialogResult = DialogResult.Cancel
            End Try

            Datastore_Select1.Conn.Close()

        End If
        ' Revalidation is offered only for store 0, and only when someone accepted the license's
        ' BAA and the acceptance does not mention Fax.
        If Me.DialogResult = Windows.Forms.DialogResult.OK AndAlso Store_No.Text = 0 Then
            License = Common_Module.Common.Get_Current_License(Common_Module.Config.Common.Machine_GUID)
            If Not License.BAA_Accepted_By.Contains("Fax") And License.BAA_Accepted_By.Trim.Length > 0 Then

                BAA_Reval.Label8.Text = "Pharmacy Information has changed"
                Common_Module.Common.Exec_Load_Common_Config(Common_Module.Config.Common, -1)
                BAA_Reval.ShowDialog()
            End If
        End If
        If Me.DialogResult = Windows.Forms.DialogResult.OK Then
            ' add change to list config_change_list
            Config_Change_List.Clear()

            Chg.New_Value = Dflt_ph_name.Text
            Config_Change_List.Add(Chg)

            Dim tmp As Common.Non_SQL.Cfg_Mgr_Struc
            ' A log header is created for the current configuration and the logged-on user, and
            ' its returned ID links the detail rows to it.
            tmp = Common_Module.Common.Get_Config_Mgr(Common_Module.Curr_Cfg_No, -1)
            Dim ID = Common_Module.Common.Insert_Config_Log(tmp.Cfg_Name, Common_Module.pUserProfile.Logon_User_Id, -1)
            Common_Module.Common.Insert_Config_Log_Details(ID, Config_Change_List, -1)
            Common_Module.Common.Update_Config_Chg_Tstmp("C", -1)

        End If

        Datastore_Select1.Dispose()

        Me.Close()

    End Sub

    Private Sub Info_TextChanged(sender As Object, e As EventArgs) Handles Dflt_ph_name.TextChanged
        Button1.Enabled = True
        Try
            ' A trimmed name of three characters or fewer is rejected: "Abc" turns the box coral
            ' and disables saving, while "Abcd" enables it.
            If Dflt_ph_name.Text.Trim.Length <= 3 Then
                Dflt_ph_name.BackColor = Color.Coral
                Button1.Enabled = False
            Else
                Dflt_ph_name.BackColor = Color.White
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Basic_Config_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = Common_Module.Common.Get_App_Icon(False)
        Cancel_Btn.Enabled = True
        Application.EnableVisualStyles()
        Me.Dflt_ph_name.Focus()

        Chg.Component = "STORE"
        ' The old value is read from the box at load, so the current name must already be set when
        ' the form loads.
        Chg.Sub_Component = Dflt_ph_name.Text
        Chg.Field = "STORE NAME"
        Chg.Old_Value = Dflt_ph_name.Text

    End Sub

    Private Sub Cancel_Btn_Click(sender As Object, e As EventArgs) Handles Cancel_Btn.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
