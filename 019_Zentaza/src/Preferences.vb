''' <summary>
''' Shows three local settings, loaded on open from shared configuration values into a combo box and
''' two folder text boxes. Each folder can be picked through its own folder dialog. On OK, all three
''' are written back to the LCL_CONFIG table of the config database, and the form is closed.
''' </summary>
Public Class Preferences

    Private FD1 As New FolderBrowserDialog
    Private FD_Ack As New FolderBrowserDialog

    Public Sub Save_Config()
        Dim SQL_2 As New Common.SQL_Cls.SQLite_Connectors(1)


        Try
        ' Nothing is written unless the connection opens; the delete and the three inserts share
        ' one transaction.
        If Main_Module.Common.OpenConnection2(SQL_2.Conn, Main_Module.Common.Config_DataBase, True, True) = True Then
            SQL_2.Trx = SQL_2.Conn.BeginTransaction

            ' Deleting the three items first keeps one row per item, so repeated saves don't add
            ' duplicates.
            SQL_2.Cmd.CommandText = "DELETE FROM LCL_CONFIG WHERE ITEM IN ('PTL_FILLED','YUY_IN_LOC','YUY_ACK_LOC')"
            SQL_2.Cmd.ExecuteNonQuery()

            ' The combo's selected index is stored as the integer value, which Load restores from
            ' PTL_Filled.
            SQL_2.Cmd.CommandText = "INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES ('PTL_FILLED',''," & ComboBox1.SelectedIndex.ToString & ",'Y',-1)"
            SQL_2.Cmd.ExecuteNonQuery()

            ' Single quotes are doubled so a path containing an apostrophe stays inside the SQL
            ' literal.
            SQL_2.Cmd.CommandText = "INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES ('YUY_IN_LOC','" & LocationBox.Text.Replace("'", "''").ToString & "',-1,'Y',-1)"
            SQL_2.Cmd.ExecuteNonQuery()

            SQL_2.Cmd.CommandText = "INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES ('YUY_ACK_LOC','" & AckBox.Text.Replace("'", "''").ToString & "',-1,'Y',-1)"
            SQL_2.Cmd.ExecuteNonQuery()
            SQL_2.Trx.Commit()

            SQL_2.Conn.Close()

        End If
        Finally
            ' Runs in Finally so the connector is released even if a statement throws.
            SQL_2.Dispose()
        End Try

        Me.Close()
    End Sub


    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Save_Config()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Preferences_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ComboBox1.SelectedIndex = Main_Module.Config.Common.PTL_Filled
        AckBox.Text = Main_Module.Config.Common.Yuy_Ack_Loc
        LocationBox.Text = Main_Module.Config.Common.Yuy_In_Loc
    End Sub

    Private Sub ExtractFileDialog_Button_Click(sender As Object, e As EventArgs) Handles Yuy_In_Button.Click
        ' Browsing starts at the desktop; a cancelled dialog leaves the box unchanged.
        FD1.RootFolder = System.Environment.SpecialFolder.Desktop

        If FD1.ShowDialog = Windows.Forms.DialogResult.OK Then
            LocationBox.Text = FD1.SelectedPath.ToString
        End If
    End Sub

    Private Sub Yuy_Ack_Button_Click(sender As Object, e As EventArgs) Handles Yuy_Ack_Button.Click
        FD_Ack.RootFolder = System.Environment.SpecialFolder.Desktop

        If FD_Ack.ShowDialog = Windows.Forms.DialogResult.OK Then
            AckBox.Text = FD_Ack.SelectedPath.ToString
        End If
    End Sub
End Class
