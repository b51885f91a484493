''' <summary>
''' Change-log viewer: the MANUAL_LOG changes with their detail rows, newest first. Search narrows
''' the list to the CHANGE_IDs that View_Log_Search_Dlg returns.
''' </summary>
Public Class View_Logs
    Inherits System.Windows.Forms.Form

    Friend WithEvents Log_Grid As New DataGridView With {.Location = New Point(8, 8), .Size = New Size(868, 440), .ReadOnly = True, .AllowUserToAddRows = False,
        .RowHeadersVisible = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right}
    Friend WithEvents Search_Btn As New Button With {.Text = "Search...", .Location = New Point(8, 456), .Size = New Size(90, 26), .Anchor = AnchorStyles.Bottom Or AnchorStyles.Left}
    Friend WithEvents All_Btn As New Button With {.Text = "Show All", .Location = New Point(104, 456), .Size = New Size(90, 26), .Anchor = AnchorStyles.Bottom Or AnchorStyles.Left}
    Friend WithEvents Close_Btn As New Button With {.Text = "Close", .Location = New Point(786, 456), .Size = New Size(90, 26), .Anchor = AnchorStyles.Bottom Or AnchorStyles.Right, .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Me.Text = "Change Logs"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(884, 490)
        Me.CancelButton = Close_Btn
        Me.Controls.AddRange({Log_Grid, Search_Btn, All_Btn, Close_Btn})
        ' Rows are later added by position, so this column order must match the nine fields of the
        ' SELECT in Load_Logs. Names swap spaces for underscores, as in OLD_VALUE, while headers
        ' keep the spaces.
        For Each Col As String In {"DATE", "USERID", "PC", "PATIENT", "SOURCE", "FIELD", "REFERENCE", "OLD VALUE", "NEW VALUE"}
            Log_Grid.Columns.Add(Col.Replace(" ", "_"), Col)
        Next
    End Sub

    Private Sub View_Logs_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Common.Get_App_Icon(False)
        Load_Logs("")
    End Sub

    ''' <summary>Fills the grid; Change_IDs is a comma list of CHANGE_ID values, "" for all.</summary>
    Public Sub Load_Logs(ByVal Change_IDs As String)
        Reset_Auto_Logoff_Timer()
        Log_Grid.Rows.Clear()
        Dim Conn As New Common.SQL_Cls.SQL_Connectors(1)
        ' If the connection does not open, the grid stays empty with no message, and Conn is still
        ' disposed below.
        If Common.OpenConnection2(Conn.Conn, Common.History_DataBase, True, True) Then
            ' With the LEFT JOIN, a change with three detail rows shows as three grid rows, and a
            ' change with none still shows once with blank FIELD to NEW VALUE.
            Conn.Cmd.CommandText = "SELECT T1.TSTMP, T1.USERID, T1.PC_NAME, T1.PATIENT_NAME, T1.SOURCE, T2.FIELD, T2.REFERENCE, T2.OLD_VALUE, T2.NEW_VALUE " &
                                   "FROM MANUAL_LOG T1 LEFT JOIN MANUAL_LOG_DETAILS T2 ON T1.CHANGE_ID = T2.CHANGE_ID"
            If Change_IDs.Length > 0 Then
                Dim IDs = Change_IDs.Split(","c)
                ' Each ID gets its own parameter, so "12,15" becomes IN (@ID0,@ID1) with the
                ' values bound and not pasted into the SQL. The parts are not trimmed, so "12, 15"
                ' binds " 15".
                Conn.Cmd.CommandText &= " WHERE T1.CHANGE_ID IN (" & String.Join(",", IDs.Select(Function(X, I) "@ID" & I.ToString)) & ")"
                For I = 0 To IDs.Length - 1
                    Conn.Cmd.Parameters.AddWithValue("@ID" & I.ToString, IDs(I))
                Next
            End If
            ' CHANGE_ID as the second key keeps the detail rows of changes that share a timestamp
            ' grouped together.
            Conn.Cmd.CommandText &= " ORDER BY T1.TSTMP DESC, T1.CHANGE_ID DESC"
            Conn.Rdr = Conn.Cmd.ExecuteReader
            While Conn.Rdr.Read
                Dim Values(8) As Object
                For F = 0 To 8
                    ' ToString turns a DBNull from an unmatched join into an empty string, so the
                    ' grid holds text only.
                    Values(F) = Conn.Rdr(F).ToString
                Next
                Log_Grid.Rows.Add(Values)
            End While
            Conn.Rdr.Close()
            Conn.Conn.Close()
        End If
        Conn.Dispose()
    End Sub

    Private Sub Search_Btn_Click(sender As Object, e As EventArgs) Handles Search_Btn.Click
        If View_Log_Search_Dlg.ShowDialog = DialogResult.OK Then
            ' A blank search result clears the grid rather than calling Load_Logs(""), which would
            ' list every change.
            If View_Log_Search_Dlg.Res.Trim.Length = 0 Then Log_Grid.Rows.Clear() Else Load_Logs(View_Log_Search_Dlg.Res)
        End If
    End Sub

    Private Sub All_Btn_Click(sender As Object, e As EventArgs) Handles All_Btn.Click
        ' An empty list removes the WHERE filter, so every change is listed again.
        Load_Logs("")
    End Sub
End Class
