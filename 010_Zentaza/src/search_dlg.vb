' Builds a WHERE clause from the drug-name, CSA schedule and special-process filters, and hands it
' back in Res when OK is pressed. Set_Buttons shows an AND/OR connector only between two filters
' that are both set, and the connector buttons toggle their own text. OK copies that text between
' the conditions it appends. Cancel leaves Res untouched, so callers should read it only after an
' OK result.
Imports Medinfo_Module
Public Class Search_Dlg

    Public Res As String

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Reset_Auto_Logoff_Timer()

        Dim K As Integer
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        ' Res starts as " WHERE " even when no filter is set, so with all three filters blank the
        ' result is just that keyword.
        Res = " WHERE "

        If Drug_Name.Text.Trim.Length > 0 Then
            ' Single quotes are doubled so a name such as O'Neil stays one string literal. Both
            ' sides are upper-cased, so the match ignores case.
            Res += " UPPER(DRUG_NAME) Like '%" & Drug_Name.Text.Trim.ToUpper.Replace("'", "''") & "%' "
        End If

        ' The connector is appended only when visible, and Set_Buttons ties visibility to the
        ' filters that are set. For example, a name plus a process with no schedule puts
        ' AND_Drug_Name's text between the two conditions.
        If AND_Drug_Name.Visible Then
            Res += " " & AND_Drug_Name.Text & " "
        End If

        ' Index 0 means no schedule filter. Indexes 1 to 7 map to the codes N, 1 to 5 and an empty
        ' string, in that order.
        If CSA_Level.SelectedIndex > 0 Then
            K = CSA_Level.SelectedIndex
            Select Case K
                Case 1
                    Res += " CSA_SCHEDULE = 'N'"
                Case 2
                    Res += " CSA_SCHEDULE = '1'"
                Case 3
                    Res += " CSA_SCHEDULE = '2'"
                Case 4
                    Res += " CSA_SCHEDULE = '3'"
                Case 5
                    Res += " CSA_SCHEDULE = '4'"
                Case 6
                    Res += " CSA_SCHEDULE = '5'"
                Case 7
                    Res += " CSA_SCHEDULE = ''"
            End Select
        End If

        If AND_CSA.Visible Then
            Res += " " & AND_CSA.Text & " "
        End If

        ' Index 0 skips this filter. Index 1 is STD, 2 is NOP, 3 is SEP, and 4 to 12 are GR1 to
        ' GR9.
        If Spc_Process.SelectedIndex > 0 Then
            K = Spc_Process.SelectedIndex
            Select Case K
                Case 1
                    Res += " SPC_PROCESS = 'STD'"
                Case 2
                    Res += " SPC_PROCESS = 'NOP'"
                Case 3
                    Res += " SPC_PROCESS = 'SEP'"
                Case 4
                    Res += " SPC_PROCESS = 'GR1'"
                Case 5
                    Res += " SPC_PROCESS = 'GR2'"
                Case 6
                    Res += " SPC_PROCESS = 'GR3'"
                Case 7
                    Res += " SPC_PROCESS = 'GR4'"
                Case 8
                    Res += " SPC_PROCESS = 'GR5'"
                Case 9
                    Res += " SPC_PROCESS = 'GR6'"
                Case 10
                    Res += " SPC_PROCESS = 'GR7'"
                Case 11
                    Res += " SPC_PROCESS = 'GR8'"
                Case 12
                    Res += " SPC_PROCESS = 'GR9'"
            End Select
        End If

        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Reset_Auto_Logoff_Timer()

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Search_Dlg_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Icon = Medinfo_Module.Common.Get_App_Icon(False)
        Drug_Name.Text = ""
        Spc_Process.SelectedIndex = 0
        CSA_Level.SelectedIndex = 0
        Set_Buttons()
    End Sub

    ''' <summary>
    ''' AND_Drug_Name shows when a name is set together with a schedule or a process. AND_CSA shows
    ''' only when both a schedule and a process are set.
    ''' </summary>
    Public Sub Set_Buttons()
        Dim Show_Drug_And As Boolean
        Dim Show_Sched_And As Boolean
        Show_Drug_And = False
        Show_Sched_And = False
        If CSA_Level.SelectedIndex > 0 Then
            If Drug_Name.Text.Trim.Length > 0 Then
                Show_Drug_And = True
            End If
        End If
        If Spc_Process.SelectedIndex > 0 Then
            If CSA_Level.SelectedIndex > 0 Then
                Show_Sched_And = True
            Else
                If Drug_Name.Text.Trim.Length > 0 Then
                    Show_Drug_And = True
                End If
            End If
        End If
        If Show_Drug_And Then
            AND_Drug_Name.Visible = True
        Else
            AND_Drug_Name.Visible = False
        End If
        If Show_Sched_And Then
            AND_CSA.Visible = True
        Else
            AND_CSA.Visible = False
        End If
    End Sub

    Public Sub Reset_Buttons() Handles Spc_Process.SelectedIndexChanged,
        Drug_Name.TextChanged, CSA_Level.SelectedIndexChanged

        Set_Buttons()
    End Sub


    Private Sub AND_Drug_Name_Click(sender As Object, e As EventArgs) Handles AND_Drug_Name.Click
        Reset_Auto_Logoff_Timer()
        ' Each click flips the connector between AND and OR, and any other starting text becomes
        ' AND.
        If AND_Drug_Name.Text = "AND" Then
            AND_Drug_Name.Text = "OR"
        Else
            AND_Drug_Name.Text = "AND"
        End If
    End Sub

    Private Sub AND_CSA_Click(sender As Object, e As EventArgs) Handles AND_CSA.Click
        Reset_Auto_Logoff_Timer()
        If AND_CSA.Text = "AND" Then
            AND_CSA.Text = "OR"
        Else
            AND_CSA.Text = "AND"
        End If
    End Sub

End Class
