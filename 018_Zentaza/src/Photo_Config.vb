''' <summary>
''' A dialog for two photo settings: on load it shows the values held in Main_Module.Config.Common
''' in a combo box and a check box, and on OK it rewrites the matching PTL_PHOTO and PTL_PHOTO_PACK
''' rows of LCL_CONFIG in the config database. Choosing combo index 0 clears and disables the check
''' box.
''' </summary>
Public Class Photo_Config

    Sub Save_Config()
        Dim SQL As New Common.SQL_Cls.SQLite_Connectors(1)

        'Connect/Create Config Database
        If Main_Module.Common.OpenConnection2(SQL.Conn, Main_Module.Common.Config_DataBase,
                                                     True, True) = True Then

            ' Both items' old rows are deleted first so each insert below leaves one row per item;
            ' only this delete runs inside the transaction.
            SQL.Trx = SQL.Conn.BeginTransaction()
            SQL.Cmd.CommandText = "DELETE FROM LCL_CONFIG WHERE ITEM IN ('PTL_PHOTO','PTL_PHOTO_PACK')"
            SQL.Cmd.ExecuteNonQuery()
            SQL.Trx.Commit()

            SQL.Cmd.CommandText = "INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP) " & _
                                  "VALUES ('PTL_PHOTO'," & _
                                             "'',"
            ' The combo's position is stored as VALUEINT; it would be -1 if nothing were selected.
            SQL.Cmd.CommandText += Me.ComboBox1.SelectedIndex.ToString + ","
            SQL.Cmd.CommandText += "'Y')"
            SQL.Cmd.ExecuteNonQuery()

            SQL.Cmd.CommandText = "INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP) " &
                                  "VALUES ('PTL_PHOTO_PACK'," &
                                             "'" & CheckBox1.Checked.ToString & "',"
            SQL.Cmd.CommandText += "0,"
            SQL.Cmd.CommandText += "'Y')"
            SQL.Cmd.ExecuteNonQuery()

            SQL.Conn.Close()

        End If

        ' The connector is disposed even when the connection could not be opened.
        SQL.Dispose()

        Me.Close()

    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click

        Save_Config()

        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub


    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs)

        Me.DialogResult = DialogResult.Cancel
        Me.Close()

    End Sub


    Private Sub Photo_Config_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Setting the index fires SelectedIndexChanged, which sets the check box's enabled state
        ' before its value is loaded.
        Me.ComboBox1.SelectedIndex = Main_Module.Config.Common.PTL_Photo
        Me.CheckBox1.Checked = Main_Module.Config.Common.PTL_Photo_Pack

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged

        ' At index 0 the pack option is unchecked, so it is saved as False.
        If ComboBox1.SelectedIndex = 0 Then
            Me.CheckBox1.Checked = False
            Me.CheckBox1.Enabled = False
        Else
            Me.CheckBox1.Enabled = True
        End If

    End Sub

    Private Sub Video_Photo_Retention_Click(sender As Object, e As EventArgs) Handles Video_Photo_Retention.Click
        Dim vpid As New Process

        ' Any failure to open the link is caught and ignored.
        Try
            System.Diagnostics.Process.Start("https://youtu.be/6DpoZfCMhRY")
            vpid.Dispose()

        Catch ex As Exception

        End Try

    End Sub

End Class
