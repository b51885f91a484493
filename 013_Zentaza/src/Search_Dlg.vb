' Lets the user search for patients by any mix of name, facility, drug name, NDC, drug description
' and Rx number, and collects the matching patient IDNO values in Res. Set_Buttons runs on load
' and after every text change: it shows an AND/OR connector button between filled fields and
' enables OK only when some field has text. OK_Button_Click then walks the fields in the same
' order, reading each connector's visibility and caption, to build a parameterised WHERE clause.
' When a drug-related field is used, the query joins MEDS; otherwise it reads PATIENT alone.
Option Strict On
Imports System.Data.SQLite
Imports Common.SQL_Cls
Public Class Search_Dlg
    ''' <summary>
    ''' IDNO strings from the last search that ran. The caller reads this after the dialog returns
    ''' OK.
    ''' </summary>
    Public Res As New List(Of String)
    Private Sub OK_Button_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles OK_Button.Click

        ' S_Str collects the WHERE clause. Meds_Needed decides whether the query joins the MEDS
        ' table.
        Dim S_Str As String = ""
        Dim Meds_Needed As Boolean = False

        Reset_Auto_Logoff_Timer()
        ' OK is set first and reset to None below when nothing matches, which keeps the modal
        ' dialog open.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

        S_Str = ""
        ' Each filled field adds a LIKE test against a named parameter. The user's text is bound
        ' later as a parameter value, not spliced into the SQL.
        If PAtient.Text.Trim.Length > 0 Then
            S_Str &= "(" & "FIRSTNAME" & " LIKE @Patient" & _
                                " OR " & "LASTNAME" & " LIKE @Patient )"
        End If
        ' The connector is the button caption ("AND" or "OR"), added only when Set_Buttons made it
        ' visible. For example, with only Patient and Rx filled, the clause is the patient test,
        ' then " AND ", then "RXNO LIKE @RxNo".
        If AND_Patient.Visible = True Then S_Str &= " " & AND_Patient.Text & " "

        If Facility.Text.Trim.Length > 0 Then
            S_Str &= " " & "FACILITY_ID" & " LIKE @Facility "
        End If
        If AND_Facility.Visible = True Then S_Str &= " " & AND_Facility.Text & " "

        If Drug_Name.Text.Trim.Length > 0 Then
            S_Str &= " " & "NAME" & " LIKE @DrugName "
            Meds_Needed = True
        End If
        If AND_Drug_Name.Visible = True Then S_Str &= " " & AND_Drug_Name.Text & " "

        If NDC_No.Text.Trim.Length > 0 Then
            S_Str &= " " & "NDC" & " LIKE @Ndc "
            Meds_Needed = True
        End If
        ' The NDC connector also forces the MEDS join, just as filling a drug field does.
        If AND_NDC.Visible = True Then S_Str &= " " & AND_NDC.Text & " " : Meds_Needed = True

        If Drug_Desc.Text.Trim.Length > 0 Then
            S_Str &= " " & "DESCRIPTION" & " LIKE @DrugDesc "
            Meds_Needed = True
        End If
        If AND_Drug_Desc.Visible = True Then S_Str &= " " & AND_Drug_Desc.Text & " " : Meds_Needed = True

        If Rx_No.Text.Trim.Length > 0 Then
            S_Str &= " " & "RXNO" & " LIKE @RxNo "
            Meds_Needed = True
        End If

        Using Sq As New SQL_Connectors(1)
            ' If the connection does not open, no query runs and Res keeps what it already held.
            If Common.OpenConnection2(Sq.Conn, Common.Manual_Interface_DataBase, True, True) = True Then

                ' The whole user clause is wrapped in parentheses, so an OR connector cannot
                ' bypass the T1.IDNO = T2.IDNO join condition. DISTINCT collapses a patient with
                ' several MEDS rows into one IDNO.
                If Meds_Needed = True Then
                    Sq.Cmd.CommandText &= " " & "SELECT DISTINCT T1.IDNO FROM PATIENT T1, MEDS T2 WHERE T1.IDNO = T2.IDNO " & " AND " & "(" & S_Str & ")" & " "
                Else
                    Sq.Cmd.CommandText &= " " & "SELECT DISTINCT IDNO FROM PATIENT WHERE " & "(" & S_Str & ")" & " "
                End If

                ' Parameters are added under exactly the same conditions as their clause pieces.
                ' Each value is wrapped in % for a substring match, so "smi" becomes "%smi%" and
                ' matches "Smith".
                If PAtient.Text.Trim.Length > 0 Then Sq.Cmd.Parameters.AddWithValue("@Patient", "%" & PAtient.Text.Trim & "%")
                If Facility.Text.Trim.Length > 0 Then Sq.Cmd.Parameters.AddWithValue("@Facility", "%" & Facility.Text.Trim & "%")
                If Drug_Name.Text.Trim.Length > 0 Then Sq.Cmd.Parameters.AddWithValue("@DrugName", "%" & Drug_Name.Text.Trim & "%")
                If NDC_No.Text.Trim.Length > 0 Then Sq.Cmd.Parameters.AddWithValue("@Ndc", "%" & NDC_No.Text.Trim & "%")
                If Drug_Desc.Text.Trim.Length > 0 Then Sq.Cmd.Parameters.AddWithValue("@DrugDesc", "%" & Drug_Desc.Text.Trim & "%")
                If Rx_No.Text.Trim.Length > 0 Then Sq.Cmd.Parameters.AddWithValue("@RxNo", "%" & Rx_No.Text.Trim & "%")

                Sq.Rdr = Sq.Cmd.ExecuteReader

                ' Res is emptied only once the reader has opened, so it holds just this query's
                ' rows.
                Res.Clear()
                While Sq.Rdr.Read
                    Res.Add(Sq.Rdr(0).ToString)
                End While
                Sq.Rdr.Close()
                Sq.Conn.Close()

            End If
        End Using

        ' With no match, the user sees a message and the dialog stays open so the criteria can be
        ' changed.
        If Res.Count = 0 Then
            MsgBox("No Patients found that match your criteria")
            Me.DialogResult = System.Windows.Forms.DialogResult.None
        Else
            Me.Close()
        End If
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Cancel leaves Res unchanged.
        Reset_Auto_Logoff_Timer()
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Search_Dlg_Load(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
    Handles MyBase.Load
        Icon = Common.Get_App_Icon(False)
        ' Clearing every box here also fires the shared TextChanged handler. Set_Buttons then
        ' hides all connectors and disables OK.
        PAtient.Text = "" : Facility.Text = "" : Drug_Name.Text = "" : Drug_Desc.Text = "" : NDC_No.Text = "" : Rx_No.Text = ""
        PAtient.Focus()
        Set_Buttons()

    End Sub

    ''' <summary>
    ''' For each filled field, the nearest filled field above it (in the order Patient, Facility,
    ''' Drug Name, NDC, Description) shows its connector. This matches the order OK_Button_Click
    ''' uses. Example: Facility and NDC filled with Drug Name empty shows only the Facility
    ''' connector, joining those two tests.
    ''' </summary>
    Sub Set_Buttons()
        Dim Show_And_Drug_Name As Boolean = False
        Dim Show_And_Facility As Boolean = False
        Dim Show_And_NDC As Boolean = False
        Dim Show_And_Drug_Desc As Boolean = False
        Dim Show_And_Patient As Boolean = False
        ' Facility has only Patient above it, so Patient is the only connector it can reveal.
        If Facility.Text.Trim.Length > 0 AndAlso PAtient.Text.Trim.Length > 0 Then Show_And_Patient = True
        If Drug_Name.Text.Trim.Length > 0 Then
            If Facility.Text.Trim.Length > 0 Then
                Show_And_Facility = True
            ElseIf PAtient.Text.Trim.Length > 0 Then
                Show_And_Patient = True
            End If
        End If
        If NDC_No.Text.Trim.Length > 0 Then
            If Drug_Name.Text.Trim.Length > 0 Then
                Show_And_Drug_Name = True
            ElseIf Facility.Text.Trim.Length > 0 Then
                Show_And_Facility = True
            ElseIf PAtient.Text.Trim.Length > 0 Then
                Show_And_Patient = True
            End If
        End If
        If Drug_Desc.Text.Trim.Length > 0 Then
            If NDC_No.Text.Trim.Length > 0 Then
                Show_And_NDC = True
            ElseIf Drug_Name.Text.Trim.Length > 0 Then
                Show_And_Drug_Name = True
            ElseIf Facility.Text.Trim.Length > 0 Then
                Show_And_Facility = True
            ElseIf PAtient.Text.Trim.Length > 0 Then
                Show_And_Patient = True
            End If
        End If
        If Rx_No.Text.Trim.Length > 0 Then
            If Drug_Desc.Text.Trim.Length > 0 Then
                Show_And_Drug_Desc = True
            ElseIf NDC_No.Text.Trim.Length > 0 Then
                Show_And_NDC = True
            ElseIf Drug_Name.Text.Trim.Length > 0 Then
                Show_And_Drug_Name = True
            ElseIf Facility.Text.Trim.Length > 0 Then
                Show_And_Facility = True
            ElseIf PAtient.Text.Trim.Length > 0 Then
                Show_And_Patient = True
            End If
        End If
        If Show_And_Drug_Name = True Then AND_Drug_Name.Visible = True Else AND_Drug_Name.Visible = False
        If Show_And_Facility = True Then AND_Facility.Visible = True Else AND_Facility.Visible = False
        If Show_And_NDC = True Then AND_NDC.Visible = True Else AND_NDC.Visible = False
        If Show_And_Drug_Desc = True Then AND_Drug_Desc.Visible = True Else AND_Drug_Desc.Visible = False
        If Show_And_Patient = True Then AND_Patient.Visible = True Else AND_Patient.Visible = False
        ' OK is enabled only if at least one trimmed field is non-empty, so the clause in
        ' OK_Button_Click is never empty.
        If Facility.Text.Trim.Length = 0 And Drug_Name.Text.Trim.Length = 0 And
            Drug_Desc.Text.Trim.Length = 0 And NDC_No.Text.Trim.Length = 0 And
            Rx_No.Text.Trim.Length = 0 And PAtient.Text.Trim.Length = 0 Then OK_Button.Enabled = False Else OK_Button.Enabled = True
    End Sub

    ''' <summary>
    ''' One handler serves all six boxes, so connectors and the OK state update after every
    ''' keystroke.
    ''' </summary>
    Private Sub PAtient_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        Facility.TextChanged, Drug_Name.TextChanged, Drug_Desc.TextChanged,
        PAtient.TextChanged, Rx_No.TextChanged, NDC_No.TextChanged

        Reset_Auto_Logoff_Timer()
        Set_Buttons()
    End Sub

    ''' <summary>
    ''' Clicking a connector toggles its caption between AND and OR. The caption goes into the SQL
    ''' as it stands, and any caption other than "AND" becomes "AND".
    ''' </summary>
    Private Sub AND_Facility_Click(sender As Object, e As EventArgs) Handles AND_Facility.Click

        Reset_Auto_Logoff_Timer()
        If AND_Facility.Text = "AND" Then AND_Facility.Text = "OR" Else AND_Facility.Text = "AND"
    End Sub

    Private Sub AND_Drug_Name_Click(sender As Object, e As EventArgs) Handles AND_Drug_Name.Click

        Reset_Auto_Logoff_Timer()
        If AND_Drug_Name.Text = "AND" Then AND_Drug_Name.Text = "OR" Else AND_Drug_Name.Text = "AND"
    End Sub

    Private Sub AND_NDC_Click(sender As Object, e As EventArgs) Handles AND_NDC.Click

        Reset_Auto_Logoff_Timer()
        If AND_NDC.Text = "AND" Then AND_NDC.Text = "OR" Else AND_NDC.Text = "AND"
    End Sub

    Private Sub AND_Drug_Desc_Click(sender As Object, e As EventArgs) Handles AND_Drug_Desc.Click

        Reset_Auto_Logoff_Timer()
        If AND_Drug_Desc.Text = "AND" Then AND_Drug_Desc.Text = "OR" Else AND_Drug_Desc.Text = "AND"
    End Sub

    Private Sub AND_Patient_Click(sender As Object, e As EventArgs) Handles AND_Patient.Click

        Reset_Auto_Logoff_Timer()
        If AND_Patient.Text = "AND" Then AND_Patient.Text = "OR" Else AND_Patient.Text = "AND"
    End Sub
End Class
