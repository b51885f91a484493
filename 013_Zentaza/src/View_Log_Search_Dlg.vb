''' <summary>
''' Collects filter text for patient, Rx number, drug name, NDC, user id and modification source,
''' and turns it into the list of matching CHANGE_ID values from the history database. As the fields
''' are edited, Set_Buttons shows an AND/OR toggle between each pair of consecutive filled fields,
''' and OK_Button_Click splices the visible toggles' text between the clauses it builds. On OK the
''' public Res field first holds the SQL filter and is then overwritten with the comma-separated IDs
''' the caller reads after the dialog closes. A failed connection leaves Res empty and returns
''' Cancel.
''' </summary>
Public Class View_Log_Search_Dlg

    ''' <summary>
    ''' Holds the SQL filter while OK is processed, then the comma-separated CHANGE_ID list, or ""
    ''' when nothing matched or the connection failed.
    ''' </summary>
    Public Res As String

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Reset_Auto_Logoff_Timer()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

        Res = ""

        ' Stays True only when no Rx, drug or NDC filter is used; any of those switches the query
        ' to the one that left-joins MANUAL_LOG_DETAILS.
        Dim Search_On_Log As Boolean = True

        If Me.PAtient.Text.Trim.Length > 0 Then
            ' Single quotes are doubled so text such as it's stays inside the SQL literal, and the
            ' surrounding % makes this a contains match.
            Res = Res & "(PATIENT_NAME LIKE '%" & Me.PAtient.Text.Trim.Replace("'", "''") & "%' )"
        End If
        ' The connector is appended only when visible, which Set_Buttons allows only when this
        ' field and a later field are both filled, so no dangling AND/OR reaches the query.
        If Me.AND_Patient.Visible Then
            Res = Res & " " & Me.AND_Patient.Text & " "
        End If

        If Me.RxNo.Text.Trim.Length > 0 Then
            ' Matches REFERENCE values that begin with "Rx:" and contain the entered number.
            Res = Res & " REFERENCE LIKE 'Rx:%" & Me.RxNo.Text.Trim.Replace("'", "''") & "%' "
            Search_On_Log = False
        End If
        If Me.AND_RxNo.Visible Then
            Res = Res & " " & Me.AND_RxNo.Text & " "
        End If


        If Me.Drug_Name.Text.Trim.Length > 0 Then
            ' Unlike the Rx and NDC patterns, the leading % lets "Med:" appear anywhere in
            ' REFERENCE.
            Res = Res & " REFERENCE LIKE '%Med:%" & Me.Drug_Name.Text.Trim.Replace("'", "''") & "%' "
            Search_On_Log = False
        End If
        If Me.AND_Drug_Name.Visible Then
            Res = Res & " " & Me.AND_Drug_Name.Text & " "
        End If

        If Me.NDC_No.Text.Trim.Length > 0 Then
            Res = Res & " REFERENCE LIKE 'NDC:%" & Me.NDC_No.Text.Trim.Replace("'", "''") & "%' "
            Search_On_Log = False
        End If

        If Me.AND_NDC.Visible Then
            Res = Res & " " & Me.AND_NDC.Text & " "
        End If

        If Me.Userid.Text.Trim.Length > 0 Then
            Res = Res & " USERID LIKE '%" & Me.Userid.Text.Trim.Replace("'", "''") & "%' "
        End If
        If Me.AND_Userid.Visible Then
            Res = Res & " " & Me.AND_Userid.Text & " "
        End If

        If Me.Modif_Source.Text.Trim.Length > 0 Then
            Res = Res & " SOURCE LIKE '%" & Me.Modif_Source.Text.Trim.Replace("'", "''") & "%' "
        End If

        Dim Conn = New Common.SQL_Cls.SQL_Connectors(1)

        If Common.OpenConnection2(Conn.Conn, Common.History_DataBase, True, True) Then
            ' Example: Patient "ab" and NDC "12" with the connector set to AND give Search_On_Log
            ' False, so the joined query runs with WHERE ((PATIENT_NAME LIKE '%ab%' ) AND
            ' REFERENCE LIKE 'NDC:%12%' ).
            If Res.Trim.Length > 0 And Search_On_Log = True Then
                ' The query is appended to whatever text the command already holds.
                Conn.Cmd.CommandText = Conn.Cmd.CommandText & " SELECT DISTINCT CHANGE_ID FROM MANUAL_LOG WHERE (" & Res & ") "
            ElseIf Res.Trim.Length > 0 And Search_On_Log = False Then
                Conn.Cmd.CommandText = Conn.Cmd.CommandText & " SELECT DISTINCT T1.CHANGE_ID FROM MANUAL_LOG T1 LEFT JOIN MANUAL_LOG_DETAILS T2 ON T1.CHANGE_ID = T2.CHANGE_ID WHERE (" & Res & ") "
            Else
                ' With every field empty, no filter is applied and all CHANGE_IDs are returned.
                Conn.Cmd.CommandText = Conn.Cmd.CommandText & " SELECT DISTINCT T1.CHANGE_ID FROM MANUAL_LOG T1"
            End If
            Conn.Rdr = Conn.Cmd.ExecuteReader
            Res = ""
            ' Each ID is followed by a comma and the trailing one is trimmed afterwards, so rows
            ' 12 and 15 give "12,15" and no rows give "".
            While Conn.Rdr.Read
                Res = Res & Conn.Rdr(0).ToString & ","
            End While
            Conn.Rdr.Close()
            Res = Res.TrimEnd(","c)

            Conn.Conn.Close()
        Else
            ' Without a connection the caller gets an empty Res and a Cancel result instead of OK.
            Res = ""
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If
        Conn.Dispose()

        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Reset_Auto_Logoff_Timer()
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Every handler in this form calls Reset_Auto_Logoff_Timer before doing its own work.
    ''' </summary>
    Private Sub Search_Dlg_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Common.Get_App_Icon(False)

        Me.PAtient.Text = ""
        Me.RxNo.Text = ""
        Me.Drug_Name.Text = ""
        Me.Userid.Text = ""
        Me.NDC_No.Text = ""
        Me.Modif_Source.Text = ""

        ' Called directly because assigning "" to an already empty box raises no TextChanged, and
        ' with every field empty all connectors end up hidden.
        Me.Set_Buttons()

    End Sub

    ''' <summary>
    ''' For each filled field, looks back to the nearest earlier filled field and shows the
    ''' connector after that one; e.g. Patient and NDC filled with RxNo and Drug_Name empty sets
    ''' Show_Rx, so AND_Patient joins the two clauses.
    ''' </summary>
    Public Sub Set_Buttons()

        ' Each flag drives the connector of the field just before its namesake: Show_Rx shows
        ' AND_Patient, Show_Drug AND_RxNo, Show_NDC AND_Drug_Name, Show_Userid AND_NDC,
        ' Show_Modif_Source AND_Userid.
        Dim Show_NDC As Boolean = False
        Dim Show_Drug As Boolean = False
        Dim Show_Rx As Boolean = False
        Dim Show_Userid As Boolean = False

        Dim Show_Modif_Source As Boolean = False

        If Me.RxNo.Text.Trim.Length > 0 AndAlso Me.PAtient.Text.Trim.Length > 0 Then Show_Rx = True

        If Me.Drug_Name.Text.Trim.Length > 0 Then
            If Me.RxNo.Text.Trim.Length > 0 Then
                Show_Drug = True
            ElseIf Me.PAtient.Text.Trim.Length > 0 Then
                Show_Rx = True
            End If
        End If

        If Me.NDC_No.Text.Trim.Length > 0 Then
            If Me.Drug_Name.Text.Trim.Length > 0 Then
                Show_NDC = True
            ElseIf Me.RxNo.Text.Trim.Length > 0 Then
                Show_Drug = True
            ElseIf Me.PAtient.Text.Trim.Length > 0 Then
                Show_Rx = True
            End If
        End If

        If Me.Userid.Text.Trim.Length > 0 Then
            If Me.NDC_No.Text.Trim.Length > 0 Then
                Show_Userid = True
            ElseIf Me.Drug_Name.Text.Trim.Length > 0 Then
                Show_NDC = True
            ElseIf Me.RxNo.Text.Trim.Length > 0 Then
                Show_Drug = True
            ElseIf Me.PAtient.Text.Trim.Length > 0 Then
                Show_Rx = True
            End If
        End If

        If Me.Modif_Source.Text.Trim.Length > 0 Then
            If Me.Userid.Text.Trim.Length > 0 Then
                Show_Modif_Source = True
            ElseIf Me.NDC_No.Text.Trim.Length > 0 Then
                Show_Userid = True
            ElseIf Me.Drug_Name.Text.Trim.Length > 0 Then
                Show_NDC = True
            ElseIf Me.RxNo.Text.Trim.Length > 0 Then
                Show_Drug = True
            ElseIf Me.PAtient.Text.Trim.Length > 0 Then
                Show_Rx = True
            End If
        End If

        If Show_NDC = True Then
            Me.AND_Drug_Name.Visible = True
        Else
            Me.AND_Drug_Name.Visible = False
        End If

        If Show_Drug = True Then
            Me.AND_RxNo.Visible = True
        Else
            Me.AND_RxNo.Visible = False
        End If

        If Show_Rx = True Then
            Me.AND_Patient.Visible = True
        Else
            Me.AND_Patient.Visible = False
        End If

        If Show_Userid Then
            Me.AND_NDC.Visible = True
        Else
            Me.AND_NDC.Visible = False
        End If

        If Show_Modif_Source Then
            Me.AND_Userid.Visible = True
        Else
            Me.AND_Userid.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' One handler serves all six text boxes, so connector visibility follows every edit.
    ''' </summary>
    Private Sub PAtient_TextChanged(sender As Object, e As EventArgs) Handles PAtient.TextChanged, RxNo.TextChanged, Drug_Name.TextChanged, NDC_No.TextChanged, Userid.TextChanged, Modif_Source.TextChanged
        Reset_Auto_Logoff_Timer()
        Me.Set_Buttons()
    End Sub

    ''' <summary>
    ''' Clicking only flips the word; any text other than "AND" becomes "AND", and the current text
    ''' is what OK inserts into the query.
    ''' </summary>
    Private Sub AND_Patient_Click(sender As Object, e As EventArgs) Handles AND_Patient.Click
        Reset_Auto_Logoff_Timer()
        If Me.AND_Patient.Text = "AND" Then
            Me.AND_Patient.Text = "OR"
        Else
            Me.AND_Patient.Text = "AND"
        End If
    End Sub

    ''' <summary>
    ''' Despite its name, this handler serves AND_RxNo.
    ''' </summary>
    Private Sub AND_Facility_Click(sender As Object, e As EventArgs) Handles AND_RxNo.Click
        Reset_Auto_Logoff_Timer()
        If Me.AND_RxNo.Text = "AND" Then
            Me.AND_RxNo.Text = "OR"
        Else
            Me.AND_RxNo.Text = "AND"
        End If
    End Sub

    Private Sub AND_Drug_Name_Click(sender As Object, e As EventArgs) Handles AND_Drug_Name.Click
        Reset_Auto_Logoff_Timer()
        If Me.AND_Drug_Name.Text = "AND" Then
            Me.AND_Drug_Name.Text = "OR"
        Else
            Me.AND_Drug_Name.Text = "AND"
        End If
    End Sub

    Private Sub AND_NDC_Click(sender As Object, e As EventArgs) Handles AND_NDC.Click
        Reset_Auto_Logoff_Timer()
        If Me.AND_NDC.Text = "AND" Then
            Me.AND_NDC.Text = "OR"
        Else
            Me.AND_NDC.Text = "AND"
        End If
    End Sub

    Private Sub AND_Userid_Click(sender As Object, e As EventArgs) Handles AND_Userid.Click
        Reset_Auto_Logoff_Timer()
        If Me.AND_Userid.Text = "AND" Then
            Me.AND_Userid.Text = "OR"
        Else
            Me.AND_Userid.Text = "AND"
        End If
    End Sub

End Class
