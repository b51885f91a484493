''' <summary>
''' A dialog that collects a pharmacist's first name, last name and email to accept the BAA
''' agreement, prefilled from the newest row of the BAA table. Set_Buttons enables OK only while all
''' three fields are valid. OK hands a pipe-joined record to a Thread_BAA worker, whose BAA_Success
''' event calls Wait_BAA_Server_Response. On success that handler saves the record locally and
''' re-reads License. UI work is marshalled back to the form thread through SetText, because the
''' event may arrive on another thread.
''' </summary>
Public Class BAA_Reval
    ''' <summary>
    ''' Set on each OK click and reused by the save, so the stored timestamp matches the one that
    ''' was transmitted.
    ''' </summary>
    Dim Sign_Time As String = ""
    Dim Orig_F As String
    Dim Orig_L As String
    Dim Orig_E As String

    Private WithEvents Thr_BAA As Thread_BAA

    ''' <summary>
    ''' Runs on the form thread through Invoke. True closes the dialog with DialogResult OK, while
    ''' false leaves it open so the user can retry or print.
    ''' </summary>
    Private Sub SetText(ByVal Result As Boolean)
        '■■■  Call back for thread
        If Result = True Then
            MsgBox("BAA Agreement successfully sent !", MsgBoxStyle.Information)
            DialogResult = System.Windows.Forms.DialogResult.OK
            Close()
        Else
            MsgBox("Could not send the BAA Agreement to the Zentaza Server" & vbNewLine & vbNewLine &
                   "Please print this Agreement, sign it and fax it to the Zentaza Office at 1-800-555-0199" & vbNewLine &
                   "After Zentaza receives the signed agreement, we will contact you to activate your software", vbOKOnly, "BAA Agreement")
        End If
    End Sub

    Public Sub Wait_BAA_Server_Response(ByVal Result As Boolean)
        '■■■  Wait for the Server to tell us that it has saved the BAA
        Thr_BAA.Dispose()
        If Result = True Then
            ' Saves the current textbox values, which are not necessarily the ones sent if they
            ' were edited during the send.
            Common.Save_BAA(Environment.UserName, E_SIGN_FirstName.Text, E_SIGN_LastNAme.Text, E_SIGN_eMail.Text, Sign_Time)
            License = Common.Get_Current_License(Machine_GUID)
            If Me.InvokeRequired Then
                '■■■  Use a callback as Windows Forms are not thread-safe
                Dim d As New SetText_CallBack(AddressOf SetText)
                Me.Invoke(d, New Object() {True}) '■■■    Invokes the form
            Else
                MsgBox("BAA Agreement successfully sent !", MsgBoxStyle.Information)
                DialogResult = System.Windows.Forms.DialogResult.OK
                Close()
            End If
        Else
            ' On failure, acceptance is cleared only on the in-memory License.
            License.BAA_Accepted = False
            If Me.InvokeRequired Then
                '■■■  Use a callback as Windows Forms are not thread-safe
                Dim d As New SetText_CallBack(AddressOf SetText)
                Me.Invoke(d, New Object() {False}) '■■■    Invokes the form
            Else
                MsgBox("Could not send the BAA Agreement to the Zentaza Server" & vbNewLine & vbNewLine &
                       "Please print this Agreement, sign it and fax it to the Zentaza Office at 1-800-555-0199" & vbNewLine &
                       "After Zentaza receives the signed agreement, we will contact you to activate your software", vbOKOnly, "BAA Agreement")
            End If
        End If
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        '■■■  Send the Agreement to the Zentaza Server
        Sign_Time = Format(Now(), "yyyy-MM-dd HH:mm:ss")
        OK_Button.Text = "Sending ..."
        Thr_BAA = New Thread_BAA
        ' Removing before adding keeps this form subscribed at most once to the new worker's
        ' event.
        RemoveHandler Thr_BAA.BAA_Success, AddressOf Wait_BAA_Server_Response
        AddHandler Thr_BAA.BAA_Success, AddressOf Wait_BAA_Server_Response
        ' The field order is user|first|last|email|time.
        Thr_BAA.Xmit_BAA(Environment.UserName & "|" & E_SIGN_FirstName.Text & "|" & E_SIGN_LastNAme.Text & "|" & E_SIGN_eMail.Text & "|" & Sign_Time)
    End Sub

    Public Sub Load_BAA()
        '■■■  See if the BAA was accepted and JSUT display it
        Dim SQL As New SQL_Cls.SQL_Connectors(1)
        Orig_E = ""
        Orig_F = ""
        Orig_L = ""
        If Common.OpenConnection2(SQL.Conn, Common.Stats_DataBase, True, True) Then
            Try
                ' Newest first, so the single Read below picks the latest acceptance and ignores
                ' older rows.
                SQL.Cmd.CommandText = "SELECT ACCEP_FIRSTNAME, ACCEP_LASTNAME, ACCEP_eMAIL, ACCEP_TIME FROM BAA ORDER BY ACCEP_TIME DESC"
                SQL.Rdr = SQL.Cmd.ExecuteReader
                If SQL.Rdr.Read Then
                    ' Item indexes follow the SELECT column order: 0 is first name, 1 is last
                    ' name, 2 is email.
                    E_SIGN_LastNAme.Text = SQL.Rdr.Item(1)
                    E_SIGN_FirstName.Text = SQL.Rdr.Item(0)
                    E_SIGN_eMail.Text = SQL.Rdr.Item(2)
                    Orig_F = E_SIGN_FirstName.Text
                    Orig_L = E_SIGN_LastNAme.Text
                    Orig_E = E_SIGN_eMail.Text
                End If
                SQL.Rdr.Close()
            Catch ex As Exception
                ' After an error the textboxes keep whatever they held before the query.
                Common.Send_Error(Reflection.MethodInfo.GetCurrentMethod.Name, SQL.Cmd.CommandText, ex.Message)
            End Try
            SQL.Conn.Close()
        End If
        SQL.Dispose()

    End Sub

    Private Sub BAA_Load(sender As Object, e As EventArgs) Handles Me.Load
        Icon = Common.Get_App_Icon(False)
        ControlBox = True
        PictureBox1.Image = Common.Get_App_Logo("")
        ' Prefill runs before Set_Buttons so the OK state reflects the loaded values.
        Load_BAA()
        Set_Buttons()
    End Sub

    Public Sub Set_Buttons()
        Errors.Text = ""
        ' Each name needs at least 2 non-blank characters, e.g. "Al" passes and " A " fails. The
        ' email needs a local part, an @ and a domain ending in a 2-10 letter suffix.
        If E_SIGN_FirstName.Text.Trim.Length >= 2 And E_SIGN_LastNAme.Text.Trim.Length >= 2 And System.Text.RegularExpressions.Regex.IsMatch(E_SIGN_eMail.Text, "\b[A-Za-z0-9._%+-]+@[A-Za-z0-9.-]+\.[A-Za-z]{2,10}\b") Then
            OK_Button.Enabled = True
        Else
            OK_Button.Enabled = False
            ' Only the first failing rule is shown, checked in the order first name, last name,
            ' email.
            If E_SIGN_FirstName.Text.Trim.Length < 2 Then
                Errors.Text = ("Pharmacist FirstName Required")
            ElseIf E_SIGN_LastNAme.Text.Trim.Length < 2 Then
                Errors.Text = ("Pharmacist LastName Required")
            ElseIf System.Text.RegularExpressions.Regex.IsMatch(E_SIGN_eMail.Text, "\b[A-Za-z0-9._%+-]+@[A-Za-z0-9.-]+\.[A-Za-z]{2,10}\b") = False Then
                Errors.Text = ("Valid Pharmacist eMAil Required")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Revalidates on every edit to any of the three fields.
    ''' </summary>
    Private Sub E_SIGN_TextChanged(sender As Object, e As EventArgs) Handles E_SIGN_FirstName.TextChanged, E_SIGN_LastNAme.TextChanged, E_SIGN_eMail.TextChanged
        Set_Buttons()
    End Sub

    Private Sub View_BAA_Click(sender As Object, e As EventArgs) Handles Button1.Click
        BAA_View.ShowDialog()
    End Sub
    ''' <summary>
    ''' Matches SetText's signature so it can be passed to Invoke with a single Boolean argument.
    ''' </summary>
    Public Delegate Sub SetText_CallBack(ByVal REsult As Boolean)
End Class
