' A dialog for finding a medication in the drug database, either by NDC code or by part of its
' name. Each lookup clears and then refills Med_Combo, Rx_Name and Rx_NDC together, so they stay
' in step. The chosen NDC is passed back in NDC_Code.Text, with DialogResult set to OK.
' Set_buttons runs on load and on every text change. It enables the NDC lookup only for a code of
' 9 to 11 characters and the name lookup only when a name is typed.
Imports Common
Public Class MedInfo

    ''' <summary>
    ''' Rx_Name and Rx_NDC fill row by row with Med_Combo.Items, so combo index i maps to Rx_NDC(i)
    ''' when a choice is made.
    ''' </summary>
    Private Rx_Name As New List(Of String)
    Private Rx_NDC As New List(Of String)
    Public Intake_Time As String
    Private NDC_Data As Non_SQL.NDCData_Struc

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' When the Click event raises this handler, Return_Exact is False; the exact-code branch below
    ''' forces it to True.
    ''' </summary>
    Private Sub Lookup_NDC_Click(ByVal sender As System.Object,
                                 ByVal e As System.EventArgs, Optional ByVal Return_Exact As Boolean = False) Handles Lookup_NDC.Click

        Dim Search_Limit As Integer

        Dim SQL_Conn1 As New common.SQL_Cls.SQL_Connectors(1)

        Med_Combo.Items.Clear()
        Med_Combo.SelectedText = ""
        Rx_Name.Clear()
        Rx_NDC.Clear()
        Search_Limit = 0

        If Main_Module.Common.OpenConnection2(SQL_Conn1.Conn, Main_Module.Common.Drug_DataBase, True, True) Then

            ' Exactly nine trimmed characters are treated as a prefix, so "123456789" becomes LIKE
            ' "123456789%" and lists every NDC starting with it, ordered by NDC_NO.
            If NDC_Code.Text.Trim.Length = 9 Then
                SQL_Conn1.Cmd.CommandText = "SELECT DRUG_NAME, DRUG_DESC, NDC_NO, DRUG_FORM, DRUG_BATCH, " &
                "DRUG_EXPIRY, SIDE_EFFECTS, DRUG_MFG, BRAND_NAME, SPC_PROCESS, GENERIC_NAME, CSA_SCHEDULE, IMPRINT, CAUTION"
                SQL_Conn1.Cmd.CommandText &= " FROM NDC WHERE NDC_NO like @NDC_Prefix ORDER BY NDC_NO"
                SQL_Conn1.Cmd.Parameters.AddWithValue("@NDC_Prefix", NDC_Code.Text & "%")
            Else
                Return_Exact = True     ' We are most likely returning Only 1 row
                ' For 10 or 11 characters, rows match the first nine characters or the whole code.
                ' Grouping on every other column with MAX(NDC_NO) collapses rows that differ only
                ' in NDC into one row.
                SQL_Conn1.Cmd.CommandText = "SELECT DRUG_NAME, DRUG_DESC, MAX(NDC_NO), DRUG_FORM, DRUG_BATCH, " &
                "DRUG_EXPIRY, SIDE_EFFECTS, DRUG_MFG, BRAND_NAME, SPC_PROCESS, GENERIC_NAME, CSA_SCHEDULE, IMPRINT, CAUTION"
                SQL_Conn1.Cmd.CommandText &= " FROM NDC WHERE NDC_NO = @NDC_Short"
                SQL_Conn1.Cmd.CommandText &= "  OR NDC_NO = @NDC_Full"
                SQL_Conn1.Cmd.CommandText &= " GROUP BY DRUG_NAME, DRUG_DESC, DRUG_FORM, DRUG_BATCH, " &
                "DRUG_EXPIRY, SIDE_EFFECTS, DRUG_MFG, BRAND_NAME, SPC_PROCESS, GENERIC_NAME, CSA_SCHEDULE, IMPRINT, CAUTION"
                SQL_Conn1.Cmd.CommandText &= " ORDER BY MAX(NDC_NO)"
                ' Substring(0, 9) needs at least nine characters; Set_buttons enables this button
                ' only for lengths 9 to 11.
                SQL_Conn1.Cmd.Parameters.AddWithValue("@NDC_Short", NDC_Code.Text.Substring(0, 9))
                SQL_Conn1.Cmd.Parameters.AddWithValue("@NDC_Full", NDC_Code.Text)
            End If
            Try
                SQL_Conn1.Rdr = SQL_Conn1.Cmd.ExecuteReader
                While SQL_Conn1.Rdr.Read
                    Search_Limit = Search_Limit + 1
                    ' In both queries, ordinals 2, 0 and 1 are NDC_NO, DRUG_NAME and DRUG_DESC, so
                    ' each entry reads NDC-name-description.
                    Med_Combo.Items.Add(SQL_Conn1.Rdr(2).ToString & "-" & SQL_Conn1.Rdr(0).ToString & "-" & SQL_Conn1.Rdr(1).ToString)
                    Rx_Name.Add(SQL_Conn1.Rdr(0).ToString)
                    Rx_NDC.Add(SQL_Conn1.Rdr(2).ToString)

                    ' When a row's NDC equals the typed code exactly, its name and NDC are written
                    ' back to the text boxes. That raises TextChanged and reruns Set_buttons.
                    If Return_Exact And NDC_Code.Text = SQL_Conn1.Rdr(2).ToString Then
                        Dim I As Integer = Rx_Name.Count - 1
                        Drug_Name.Text = Rx_Name(I)
                        NDC_Code.Text = Rx_NDC(I)
                    End If
                End While

                SQL_Conn1.Rdr.Close()
                ' Preselecting the first match lets Choose act without a further click.
                If Med_Combo.Items.Count > 0 Then
                    Med_Combo.SelectedIndex = 0
                End If
                Choose_Button.Enabled = True
                Choose_Button.Visible = True
                Med_Combo.Visible = True
                Lookup_Label.Visible = True
                ' Clearing both boxes when nothing matched makes Set_buttons disable both lookup
                ' buttons.
                If Search_Limit = 0 Then
                    MsgBox("No Medication matches your criteria", MsgBoxStyle.Exclamation, "Lookup Error")
                    NDC_Code.Text = ""
                    Drug_Name.Text = ""
                End If

            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Lookup Error")
            End Try

            ' The connection is closed only if it opened, but the connector is disposed either
            ' way.
            SQL_Conn1.Conn.Close()
        End If
        SQL_Conn1.Dispose()

    End Sub

    Private Sub NDC_Code_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NDC_Code.TextChanged

        Set_buttons()

    End Sub

    ''' <summary>
    ''' The inputs are emptied last; the TextChanged events they raise leave both lookup buttons
    ''' disabled.
    ''' </summary>
    Public Sub Reset_Buttons()

        Lookup_NDC.Enabled = False
        NAme_Lookup.Enabled = False
        Choose_Button.Visible = False
        Med_Combo.Visible = False
        Lookup_Label.Visible = False
        NDC_Code.Text = ""
        Drug_Name.Text = ""

    End Sub

    Private Sub Dialog4_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Icon = Main_Module.Common.Get_App_Icon(False)
        Main_Module.Common.Get_Config_Mgr(-1, -1)
        Reset_Buttons()
        ' Running Set_buttons after the reset brings the button states and the name colour in line
        ' with the empty fields.
        Set_buttons()
        NDC_Code.Focus()

    End Sub

    Private Sub Set_buttons()

        If Drug_Name.Text.Length > 0 Then
            NAme_Lookup.Enabled = True
        Else
            NAme_Lookup.Enabled = False
        End If

        ' The untrimmed length must be 9 to 11. While it is, Drug_Name turns light coral when
        ' blank and white otherwise.
        If NDC_Code.Text.Length >= 9 And NDC_Code.Text.Length <= 11 Then
            Lookup_NDC.Enabled = True
            If Drug_Name.Text.Trim.Length = 0 Then
                Drug_Name.BackColor = Color.LightCoral
            Else
                Drug_Name.BackColor = Color.White
            End If
        Else
            Lookup_NDC.Enabled = False
        End If


    End Sub

    Private Sub Name_Lookup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NAme_Lookup.Click
        Dim Drug_Name_Wild As String
        Dim SQL_Conn1 As New common.SQL_Cls.SQL_Connectors(1)

        ' The button stays disabled while the query runs and is re-enabled at the end of the
        ' method, whatever the outcome.
        NAme_Lookup.Enabled = False
        Med_Combo.Items.Clear()
        Med_Combo.SelectedText = ""
        Rx_Name.Clear()
        Rx_NDC.Clear()

        If Main_Module.Common.OpenConnection2(SQL_Conn1.Conn, Main_Module.Common.Drug_DataBase, True, True) Then

            ' The name is trimmed, upper-cased and wrapped in %, so "asp" becomes LIKE "%ASP%" and
            ' matches anywhere in DRUG_NAME.
            Drug_Name_Wild = Drug_Name.Text.Trim.ToUpper
            SQL_Conn1.Cmd.CommandText = "SELECT DRUG_NAME, NDC_NO, DRUG_DESC, DRUG_FORM, DRUG_BATCH, " &
            "DRUG_EXPIRY, SIDE_EFFECTS, BRAND_NAME, DRUG_MFG, SPC_PROCESS, GENERIC_NAME, CSA_SCHEDULE, IMPRINT, CAUTION"
            SQL_Conn1.Cmd.CommandText &= " FROM NDC WHERE DRUG_NAME LIKE @Drug_Name_Wild"
            SQL_Conn1.Cmd.Parameters.AddWithValue("@Drug_Name_Wild", "%" & Drug_Name_Wild & "%")

            Try
                SQL_Conn1.Rdr = SQL_Conn1.Cmd.ExecuteReader
                While SQL_Conn1.Rdr.Read
                    ' This query puts NDC_NO at ordinal 1 and DRUG_DESC at ordinal 2, unlike the
                    ' NDC lookup. The parts are trimmed but give the same NDC-name-description
                    ' layout.
                    Med_Combo.Items.Add(SQL_Conn1.Rdr(1).ToString.Trim & "-" & SQL_Conn1.Rdr(0).ToString.Trim &
                                        "-" & SQL_Conn1.Rdr(2).ToString.Trim)
                    Rx_NDC.Add(SQL_Conn1.Rdr(1).ToString)
                    Try
                        Rx_Name.Add(SQL_Conn1.Rdr(0).ToString)
                    Catch
                        MsgBox("Too Many Matches found.  List limited to 1000", MsgBoxStyle.Exclamation, "Limit Reached")
                        Exit While
                    End Try
                End While

                ' Choose is shown only when something matched, while the combo and label appear
                ' even for an empty result.
                If Med_Combo.Items.Count > 0 Then
                    Med_Combo.SelectedIndex = 0
                    Choose_Button.Visible = True
                Else
                    MsgBox("No Matches found", MsgBoxStyle.Information)
                End If
                Med_Combo.Visible = True
                Choose_Button.Enabled = True
                Lookup_Label.Visible = True

                SQL_Conn1.Rdr.Close()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Lookup Error")
                ' The reader close has its own Try because the reader may never have opened if
                ' ExecuteReader failed.
                Try
                    SQL_Conn1.Rdr.Close()
                Catch
                End Try

            End Try

            SQL_Conn1.Conn.Close()
        End If
        SQL_Conn1.Dispose()
        NAme_Lookup.Enabled = True

    End Sub

    Private Sub Drug_Name_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Drug_Name.TextChanged

        Set_buttons()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Choose_Button.Click

        ' SelectedIndex is -1 when nothing is selected, and then the dialog stays open; otherwise
        ' the NDC goes back through NDC_Code.Text.
        If Med_Combo.SelectedIndex >= 0 Then
            NDC_Code.Text = Rx_NDC(Med_Combo.SelectedIndex)
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If

    End Sub

End Class
