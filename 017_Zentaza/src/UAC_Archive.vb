''' <summary>
''' Dialog that stores two archive settings in CMN_CONFIG when OK is clicked. Once
''' UAC_Module.Common.OpenConnection2 reports success, a single transaction first deletes the
''' existing RETENTION PERIOD and ARCHIVE PERIOD rows and then inserts new ones. The
''' Reprint_Retention number and the Archive_Period list position go into VALUEINT, so picking the
''' third list entry stores 2. If the connection fails, nothing is written, but the connector is
''' still disposed and the dialog still closes with DialogResult.OK. The cancel handler sets
''' DialogResult.Cancel and closes the dialog.
''' </summary>
Public Class UAC_Archive
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Dim X_SQL_Connectors As New Common.SQL_Cls.SQL_Connectors(1)
        If UAC_Module.Common.OpenConnection2(X_SQL_Connectors.Conn, UAC_Module.Common.Config_DataBase, True, True) Then
            X_SQL_Connectors.Trx = X_SQL_Connectors.Conn.BeginTransaction()
            X_SQL_Connectors.Cmd.Transaction = X_SQL_Connectors.Trx
            'Remove previous records
            X_SQL_Connectors.Cmd.CommandText = "DELETE FROM CMN_CONFIG WHERE ITEM = 'RETENTION PERIOD'"
            X_SQL_Connectors.Cmd.ExecuteNonQuery()
            X_SQL_Connectors.Cmd.CommandText = "DELETE FROM CMN_CONFIG WHERE ITEM = 'ARCHIVE PERIOD'"
            X_SQL_Connectors.Cmd.ExecuteNonQuery()
            'Update database
            ' Deleting first leaves one row per item. The value is whole days from 7 to 93, as set
            ' by the NumericUpDown limits.
            X_SQL_Connectors.Cmd.CommandText = "INSERT INTO CMN_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP) " & _
                                               "VALUES ('RETENTION PERIOD','N'," & Reprint_Retention.Value.ToString & ",'N')"
            X_SQL_Connectors.Cmd.ExecuteNonQuery()
            X_SQL_Connectors.Cmd.CommandText = "INSERT INTO CMN_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP)  " & _
                                           "VALUES ('ARCHIVE PERIOD','N'," & Archive_Period.SelectedIndex.ToString & ",'N')"
            X_SQL_Connectors.Cmd.ExecuteNonQuery()
            X_SQL_Connectors.Trx.Commit()
            X_SQL_Connectors.Conn.Close()
        End If
        X_SQL_Connectors.Dispose()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs)
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
