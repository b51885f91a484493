' A search dialog builds a FROM/WHERE fragment over the archive HISTORY table from patient,
' facility, serial and date inputs. Validate_Click assembles the fragment into the public Res
' field and checks it by counting matching records. OK is enabled only after a successful count.
' Set_Buttons and the AND/OR toggles disable OK again on every change, so any edit forces a fresh
' validation before the caller can read Res.
Imports System.Data.SQLite
Imports Common.SQL_Cls
Imports Common.Common
Imports Common.Config

Public Class Search_Dlg
    ''' <summary>
    ''' Holds the fragment " FROM &lt;tables&gt; WHERE &lt;conditions&gt;" for the caller to append
    ''' after its own select list. It is set only by Validate_Click.
    ''' </summary>
    Public Res As String
    Private Sub Validate_Click(sender As Object, e As EventArgs) Handles Validate_Button.Click
        ' Construct the WHERE clause 
        Reset_Auto_Logoff_Timer()
        Res = "WHERE "

        ' Build Table component.
        Dim SFROM As String = "HISTORY T1 "

        If PAtient.Text.Trim.Length > 0 Then
            ' Input is upper-cased to match UPPER(NAME) and single quotes are doubled so the text
            ' stays inside the SQL string literal.
            Res += "UPPER(NAME) LIKE '%" + PAtient.Text.Trim.ToUpper.Replace("'", "''") + "%' "
        End If
        If AND_Patient.Visible Then
            Res += " " + AND_Patient.Text + " "
        End If
        If Facility.Text.Trim.Length > 0 Then
            Res += " UPPER(FACILITY) Like '%" + Facility.Text.Trim.ToUpper.Replace("'", "''") + "%' "
        End If
        If AND_Facility.Visible Then
            Res += " " + AND_Facility.Text + " "
        End If
        If SerNo.Text.Trim.Length > 0 Then
            ' The join condition sits inside the same parentheses as the serial match, so an OR
            ' connector before it cannot separate the match from the join to T2.
            Res += " (SERIAL LIKE '%" + SerNo.Text.Trim.Replace("'", "''") + "%' AND T1.CALL_TSTMP = T2.CALL_TSTMP) "
            SFROM = "HISTORY T1, HIST_SERIAL T2 "

        End If
        If And_Serno.Visible Then
            Res += " " + And_Serno.Text + " "
        End If
        If DateRange_Incl.Checked Then
            ' DATERANGE is compared as text: characters 1–10 hold a yyyy/MM/dd start date and
            ' characters 14–23 an end date, so the picker values are formatted with slashes to
            ' compare lexically.
            Res += " SUBSTR(DATERANGE,1,10) >= '" + Format(St_Date.Value, "yyyy-MM-dd").Replace("-", "/") + "'"
            Res += " AND SUBSTR(DATERANGE,14,10) <= '" + Format(End_Date.Value, "yyyy-MM-dd").Replace("-", "/") + "'"
        End If
        If PrintDate_Incl.Checked Then
            If DateRange_Incl.Checked Then
                Res += " AND "
            End If
            ' CALL_TSTMP is compared on its first 10 characters as a dash-separated yyyy-MM-dd
            ' date.
            Res += " SUBSTR(T1.CALL_TSTMP,1,10) >= '" + Format(Print_Start.Value, "yyyy-MM-dd").Replace("/", "-") + "'"
            Res += " AND SUBSTR(T1.CALL_TSTMP,1,10) <= '" + Format(PRint_End.Value, "yyyy-MM-dd").Replace("/", "-") + "'"
        End If
        Res = Res.Trim
        Res = " FROM " + SFROM + Res
        If Res.EndsWith(" AND") Then
            Res = Res.Substring(0, Res.Length - 4).TrimEnd
        End If
        If Res.EndsWith(" OR") Then
            Res = Res.Substring(0, Res.Length - 3).TrimEnd
        End If
        Dim Conn As New SQL_Connectors(1)
        Dim Ct As Integer = 0
        If Common.OpenConnection2(Conn.Conn, Common.Archive_DataBase, True, True) Then
            With Conn.Cmd
                ' The count is of distinct NAME, FILENAME and BIRTHDATE concatenations, so
                ' repeated rows for the same record are counted once.
                .CommandText += " SELECT COUNT(DISTINCT NAME||FILENAME||BIRTHDATE) " + Res
                Ct = Conn.Cmd.ExecuteScalar
                ' Zero matches and more than 1000 matches are shown in red. Any count from 1 to
                ' 1000 inclusive is shown in green.
                If Ct = 0 Then
                    Err_Label.Text = "No Records match your criteria, please verify"
                    Err_Label.ForeColor = Color.Red
                Else
                    If Ct > 1000 Then
                        Err_Label.Text = "More than 1000 Records match your criteria, please be more specific"
                        Err_Label.ForeColor = Color.Red
                    Else
                        Err_Label.Text = "Valid Criterias : " + Ct.ToString + " Records found.  Click OK to continue"
                        Err_Label.ForeColor = Color.Green
                    End If
                End If
            End With
            Conn.Conn.Close()
        End If
        Conn.Dispose()
        Err_Label.Visible = True
        ' The label colour set above decides whether OK becomes available, so only a green result
        ' enables it.
        If Err_Label.ForeColor = Color.Red Then
            OK_Button.Enabled = False
        Else
            OK_Button.Enabled = True
        End If
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Reset_Auto_Logoff_Timer()
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Search_Dlg_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Common.Get_App_Icon(False)
        PAtient.Text = ""
        Facility.Text = ""
        SerNo.Text = ""
        ' Archive_Period selects how far back the label start date defaults. Values 0–9 map to 185
        ' through 9125 days, and any other value falls back to 730 days.
        Select Case Config.Common.Archive_Period
            Case 0
                St_Date.Value = Today.AddDays(-185)
            Case 1
                St_Date.Value = Today.AddDays(-365)
            Case 2
                St_Date.Value = Today.AddDays(-730)
            Case 3
                St_Date.Value = Today.AddDays(-1095)
            Case 4
                St_Date.Value = Today.AddDays(-1460)
            Case 5
                St_Date.Value = Today.AddDays(-1825)
            Case 6
                St_Date.Value = Today.AddDays(-3650)
            Case 7
                St_Date.Value = Today.AddDays(-5475)
            Case 8
                St_Date.Value = Today.AddDays(-7300)
            Case 9
                St_Date.Value = Today.AddDays(-9125)
            Case Else
                St_Date.Value = Today.AddDays(-730)
        End Select

        ' The end date defaults to Retention_Period days before today. For example, 30 gives a
        ' date thirty days ago.
        End_Date.Value = Today.AddDays(Config.Common.Retention_Period * -1)
        OK_Button.Enabled = False
        DateRange_Incl.Checked = False
        PrintDate_Incl.Checked = False
        Err_Label.Visible = False
        Set_Buttons()
    End Sub
    ''' <summary>
    ''' Recomputes control visibility and button state from the current inputs. It always disables
    ''' OK, so validation must be run again after any change.
    ''' </summary>
    Public Sub Set_Buttons()
        Dim FacExists, NamExists, SerNoExists As Boolean
        FacExists = False
        NamExists = False
        SerNoExists = False
        If PAtient.Text.Trim.Length > 0 Then
            NamExists = True
        End If
        If Facility.Text.Trim.Length > 0 Then
            FacExists = True
        End If
        ' The serial connector appears only when a date range (label or print) is also checked.
        If (SerNo.Text.Trim.Length > 0) And (DateRange_Incl.Checked = True Or PrintDate_Incl.Checked = True) Then
            SerNoExists = True
        End If
        If FacExists Then
            AND_Facility.Visible = True
        Else
            AND_Facility.Visible = False
        End If
        If NamExists Then
            AND_Patient.Visible = True
        Else
            AND_Patient.Visible = False
        End If
        If SerNoExists Then
            And_Serno.Visible = True
        Else
            And_Serno.Visible = False
        End If
        If DateRange_Incl.Checked Then
            St_Date.Visible = True
            End_Date.Visible = True
            To_Lbl.Visible = True
        Else
            St_Date.Visible = False
            End_Date.Visible = False
            To_Lbl.Visible = False
        End If

        If PrintDate_Incl.Checked Then
            Print_Start.Visible = True
            PRint_End.Visible = True
            Label5.Visible = True
        Else
            Print_Start.Visible = False
            PRint_End.Visible = False
            Label5.Visible = False
        End If
        ' Validate stays disabled until at least one text field has content or one date range is
        ' checked. Without this, Res would be a bare "WHERE" with no conditions.
        If Facility.Text.Trim.Length = 0 And PAtient.Text.Trim.Length = 0 And SerNo.Text.Trim.Length = 0 And DateRange_Incl.Checked = False And PrintDate_Incl.Checked = False Then
            Validate_Button.Enabled = False
        Else
            Validate_Button.Enabled = True
        End If
        OK_Button.Enabled = False
    End Sub

    ''' <summary>
    ''' This handler is shared by all three text boxes and all four date pickers, so every edit
    ''' resets the logoff timer and clears OK.
    ''' </summary>
    Private Sub PAtient_TextChanged(sender As Object, e As EventArgs) Handles PAtient.TextChanged, Facility.TextChanged, SerNo.TextChanged, St_Date.ValueChanged, End_Date.ValueChanged, Print_Start.ValueChanged, PRint_End.ValueChanged
        Reset_Auto_Logoff_Timer()
        Set_Buttons()
    End Sub

    Private Sub AND_Patient_Click(sender As Object, e As EventArgs) Handles AND_Patient.Click
        Reset_Auto_Logoff_Timer()
        ' Each click flips the connector between AND and OR. OK is disabled so the changed logic
        ' has to be revalidated.
        If AND_Patient.Text = "AND" Then
            AND_Patient.Text = "OR"
        Else
            AND_Patient.Text = "AND"
        End If
        OK_Button.Enabled = False
    End Sub

    Private Sub AND_Facility_Click(sender As Object, e As EventArgs) Handles AND_Facility.Click
        Reset_Auto_Logoff_Timer()
        If AND_Facility.Text = "AND" Then
            AND_Facility.Text = "OR"
        Else
            AND_Facility.Text = "AND"
        End If
        OK_Button.Enabled = False
    End Sub

    Private Sub AND_Serno_Click(sender As Object, e As EventArgs) Handles And_Serno.Click
        Reset_Auto_Logoff_Timer()
        If And_Serno.Text = "AND" Then
            And_Serno.Text = "OR"
        Else
            And_Serno.Text = "AND"
        End If
        OK_Button.Enabled = False
    End Sub

    ''' <summary>
    ''' Toggling either date-range checkbox changes which pickers and connectors are shown.
    ''' </summary>
    Public Sub DateRange_Changing() Handles DateRange_Incl.CheckedChanged, PrintDate_Incl.CheckedChanged
        Set_Buttons()
    End Sub

End Class
