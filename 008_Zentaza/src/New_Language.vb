' Lets the user add one language entry, either by picking a language from Cmn_NonSQL.Language_List
' that Form1.CL_Language does not yet show, or by choosing "-- Other --" and typing a new name and
' abbreviation. Load fills the Lang combo and resets the fields. Choosing a listed language loads
' its texts into the shared LNG1 and the six text boxes. Every edit recolours blank fields and
' calls Set_Buttons, which gates OK and the day and month buttons. Those buttons edit LNG1's
' arrays through the Set_Days_of_Week and Set_Months dialogs, and OK gives LNG1 the next Lang_No
' and appends it to Languages and Form1.CL_Language.
Imports Common.Non_SQL

Public Class New_Language
    ''' <summary>
    ''' Working entry shared by all handlers: the selection handler loads or resets it, the day and
    ''' month dialogs edit its arrays, and OK fills in the text fields before adding it.
    ''' </summary>
    Dim LNG1 As Language_Struc = New Language_Struc

    ''' <summary>
    ''' Shows a notice when the chosen language's Abbrev starts with "--". Enables OK, Dow_btn and
    ''' Month_Btn only when all six fields hold non-blank text, a real item is selected, Err_Msg is
    ''' empty and, for "-- Other --", a name has been typed.
    ''' </summary>
    Private Sub Set_Buttons()

        ' Cleared first so the notice disappears when the selection moves to a language without
        ' the "--" prefix.
        AWS_Avail.Text = ""
        For j = 0 To Cmn_NonSQL.Language_List.Count - 1
            If Lang.Text.Trim.ToUpper = Cmn_NonSQL.Language_List(j).Full.Trim.ToUpper Then
                If Cmn_NonSQL.Language_List(j).Abbrev.StartsWith("--") Then
                    AWS_Avail.Text = "No Instructions Translation available"
                    Exit For
                End If
            End If
        Next j

        ' Index 0 is the "Choose one..." placeholder and the last index is "-- Other --". Any
        ' Err_Msg text left by Lng_Name_TextChanged, such as a duplicate name, keeps all three
        ' buttons disabled.
        If AM.Text.Trim.Length < 1 Or PM.Text.Trim.Length < 1 Or SP.Text.Trim.Length < 1 Or
            HS.Text.Trim.Length < 1 Or unused.Text.Trim.Length < 1 Or
            PRN.Text.Trim.Length < 1 Or Lang.SelectedIndex = 0 Or Err_Msg.Text.Trim.Length > 0 Or
            (Lang.SelectedIndex = Lang.Items.Count - 1 And Lng_Name.Text.Trim.Length < 1) Then
            OK_Button.Enabled = False
            Dow_btn.Enabled = False
            Month_Btn.Enabled = False
        Else
            OK_Button.Enabled = True
            Dow_btn.Enabled = True
            Month_Btn.Enabled = True
        End If
    End Sub


    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim Maxer As Integer = 0

        ' Each stored text has ":" replaced by the literal "&colon", the same encoding the day and
        ' month dialogs apply, so no saved value carries a raw colon.
        LNG1.AM_Long = AM.Text.Replace(":", "&colon")
        LNG1.PM_Long = PM.Text.Replace(":", "&colon")
        LNG1.SP_Long = SP.Text.Replace(":", "&colon")
        LNG1.HS_Long = HS.Text.Replace(":", "&colon")
        LNG1.PRN_Text = PRN.Text.Replace(":", "&colon")
        LNG1.Unused_Text = unused.Text.Replace(":", "&colon")
        ' Selecting the last item means the "-- Other --" path. Otherwise the abbreviation is
        ' whatever the selection handler left in LNG1.
        If Lang.SelectedIndex = Lang.Items.Count - 1 Then
            'new Language
            LNG1.Full = Lng_Name.Text.Replace(":", "&colon")
            ' The typed abbreviation is trimmed and upper-cased, while the typed name keeps its
            ' spacing and case.
            LNG1.Abbrev = Abbrev_Name.Text.Trim.ToUpper.Replace(":", "&colon")
        Else
            'From Data Base
            LNG1.Full = Lang.Text.Replace(":", "&colon")
        End If

        ' The new number is one above the highest existing Lang_No. Existing numbers 1, 2 and 5
        ' give 6, and an empty Languages list gives 1 because Maxer starts at 0.
        For Each x In Languages
            If x.Lang_No > Maxer Then Maxer = x.Lang_No
        Next

        LNG1.Lang_No = Maxer + 1
        Languages.Add(LNG1)
        ' Once the name is in Form1.CL_Language, the next Load leaves it out of the Lang combo.
        Form1.CL_Language.Items.Add(LNG1.Full)

        Me.DialogResult = System.Windows.Forms.DialogResult.OK

        Me.Close()
    End Sub


    ''' <summary>
    ''' Nothing is added to Languages or Form1.CL_Language, and edits made in LNG1 are not stored
    ''' anywhere.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub


    ''' <summary>
    ''' Resets the form on every load and rebuilds the combo as placeholder, then unlisted
    ''' languages, then "-- Other --".
    ''' </summary>
    Private Sub New_Language_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Found_ct As Boolean = False

        Icon = Common.Get_App_Icon(False)

        ' The name validator is detached while the boxes are cleared so that resetting them does
        ' not fill Err_Msg. Lng_Name_TextChanged has no Handles clause, so the AddHandler calls at
        ' the end are its only wiring.
        RemoveHandler Lng_Name.TextChanged, AddressOf Lng_Name_TextChanged
        RemoveHandler Abbrev_Name.TextChanged, AddressOf Lng_Name_TextChanged

        Lang.Items.Clear()
        Lang.Items.Add("Choose one...")
        Err_Msg.Text = ""
        AM.Text = "" : AM.BackColor = Color.White
        PM.Text = "" : PM.BackColor = Color.White
        SP.Text = "" : SP.BackColor = Color.White
        HS.Text = "" : HS.BackColor = Color.White
        unused.Text = "" : unused.BackColor = Color.White
        PRN.Text = "" : PRN.BackColor = Color.White


        ' Case-insensitive, trimmed match against every entry in Form1.CL_Language. Found_ct is
        ' reset for each language so that only languages not already present are offered.
        For j = 0 To Cmn_NonSQL.Language_List.Count - 1
            Found_ct = False
            For k = 0 To Form1.CL_Language.Items.Count - 1
                If Form1.CL_Language.Items(k).ToString.ToUpper.Trim = Cmn_NonSQL.Language_List(j).Full.Trim.ToUpper Then
                    Found_ct = True
                End If
            Next k
            If Found_ct = False Then
                Lang.Items.Add(Cmn_NonSQL.Language_List(j).Full)
            End If
        Next j
        ' "-- Other --" must stay last, because Set_Buttons, OK_Button_Click and
        ' Lang_SelectedIndexChanged all locate it as Items.Count - 1.
        Lang.Items.Add("-- Other --")
        ' After Clear the index is -1, so this raises Lang_SelectedIndexChanged. Index 0 falls
        ' into its else branch, which clears the fields, shows the name and abbreviation boxes and
        ' allocates empty day and month arrays.
        Lang.SelectedIndex = 0
        Lng_Name.Text = ""
        Abbrev_Name.Text = ""
        ' Called directly to paint all six empty fields red and run Set_Buttons, which leaves OK
        ' disabled.
        PRN_TextChanged(Me, Nothing)

        Dow_btn.Enabled = False
        Month_Btn.Enabled = False


        AddHandler Lng_Name.TextChanged, AddressOf Lng_Name_TextChanged
        AddHandler Abbrev_Name.TextChanged, AddressOf Lng_Name_TextChanged

    End Sub

    ''' <summary>
    ''' Draws the placeholder in dark grey, languages whose Abbrev starts with "--" in red and all
    ''' others in black.
    ''' </summary>
    Private Sub Lang_DrawItem(sender As Object, e As System.Windows.Forms.DrawItemEventArgs) Handles Lang.DrawItem
        Dim itx As New Integer
        Dim Txt_Brush As Brush = Brushes.Black

        ' A negative index, which occurs when no item is being drawn, is mapped to item 0 so that
        ' Items(itx) stays in range.
        itx = e.Index
        If e.Index < 0 Then itx = 0

        If e.Index = 0 Then
            Txt_Brush = Brushes.DarkGray
        Else
            For ix = 0 To Cmn_NonSQL.Language_List.Count - 1
                If Lang.Items(itx).ToString.Trim.ToUpper = Cmn_NonSQL.Language_List(ix).Full.Trim.ToUpper Then
                    If Cmn_NonSQL.Language_List(ix).Abbrev.StartsWith("--") Then
                        Txt_Brush = Brushes.Red
                        Exit For
                    End If
                End If
            Next
        End If

        e.DrawBackground()
        e.Graphics.DrawString(Lang.Items(itx).ToString, e.Font,
                              Txt_Brush, e.Bounds, StringFormat.GenericDefault)
        e.DrawFocusRectangle()

    End Sub

    ''' <summary>
    ''' The name and abbreviation inputs are hidden first and shown again only for the placeholder
    ''' or "-- Other --".
    ''' </summary>
    Private Sub Lang_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Lang.SelectedIndexChanged
        Lng_Name.Visible = False
        Lng_Text.Visible = False
        Abbrev_Name.Visible = False
        Abbrev_Txt.Visible = False

        ' True only for real list entries, strictly between the placeholder and "-- Other --".
        If Lang.SelectedIndex < (Lang.Items.Count - 1) And Lang.SelectedIndex > 0 Then
            Dow_btn.Enabled = True
            Month_Btn.Enabled = True

            For j = 0 To Cmn_NonSQL.Language_List.Count - 1
                ' Unlike the other lookups in this form, this comparison is exact and
                ' case-sensitive on Full.
                If Cmn_NonSQL.Language_List(j).Full = Lang.Text Then
                    LNG1.Abbrev = Cmn_NonSQL.Language_List(j).Abbrev
                    Exit For
                End If
            Next


            Dim Abbrev As String = Common.Translate2(LNG1.Abbrev)

            ' LNG1 is replaced by the returned value, so everything later read by OK and the day
            ' and month dialogs comes from this result.
            LNG1 = Common.Apply_Language(Abbrev, 0)

            ' vbProperCase capitalises the first letter of each word. Each assignment raises
            ' PRN_TextChanged, which recolours the box and reruns Set_Buttons.
            AM.Text = StrConv(LNG1.AM_Long, vbProperCase)
            PM.Text = StrConv(LNG1.PM_Long, vbProperCase)
            SP.Text = StrConv(LNG1.SP_Long, vbProperCase)
            HS.Text = StrConv(LNG1.HS_Long, vbProperCase)
            PRN.Text = StrConv(LNG1.PRN_Text, vbProperCase)
            unused.Text = StrConv(LNG1.Unused_Text, vbProperCase)
        Else
            AM.Text = "" : AM.BackColor = Color.White
            PM.Text = "" : PM.BackColor = Color.White
            SP.Text = "" : SP.BackColor = Color.White
            HS.Text = "" : HS.BackColor = Color.White
            unused.Text = "" : unused.BackColor = Color.White
            PRN.Text = "" : PRN.BackColor = Color.White
            Lng_Name.Visible = True
            Lng_Text.Visible = True
            Abbrev_Name.Visible = True
            Abbrev_Txt.Visible = True
            ' New String(7) {} has 8 elements, of which the day dialog uses indices 0 to 6. New
            ' String(12) {} has 13 elements, of which the month dialog uses indices 1 to 12. The
            ' elements start as Nothing, so the dialogs open with empty boxes.
            LNG1.Days_Short = New String(7) {}
            LNG1.Days_Long = New String(7) {}
            LNG1.Month_Short = New String(12) {}
            LNG1.Month_Long = New String(12) {}
        End If
    End Sub

    ''' <summary>
    ''' Shared handler for all six text boxes: a field whose trimmed text is empty turns red,
    ''' otherwise it turns white.
    ''' </summary>
    Private Sub PRN_TextChanged(sender As Object, e As EventArgs) Handles PRN.TextChanged, _
        PM.TextChanged, SP.TextChanged, HS.TextChanged, AM.TextChanged, unused.TextChanged

        If AM.Text.Trim.Length < 1 Then
            AM.BackColor = Color.Red
        Else
            AM.BackColor = Color.White
        End If

        If PM.Text.Trim.Length < 1 Then : PM.BackColor = Color.Red : Else : PM.BackColor = Color.White : End If

        If SP.Text.Trim.Length < 1 Then : SP.BackColor = Color.Red : Else : SP.BackColor = Color.White : End If

        If HS.Text.Trim.Length < 1 Then : HS.BackColor = Color.Red : Else : HS.BackColor = Color.White : End If

        If PRN.Text.Trim.Length < 1 Then : PRN.BackColor = Color.Red : Else : PRN.BackColor = Color.White : End If
        If unused.Text.Trim.Length < 1 Then : unused.BackColor = Color.Red : Else : unused.BackColor = Color.White : End If


        Set_Buttons()
    End Sub

    ''' <summary>
    ''' Validates the "-- Other --" inputs. Err_Msg keeps the last message written, so a later
    ''' duplicate message replaces a length message.
    ''' </summary>
    Private Sub Lng_Name_TextChanged(sender As Object, e As EventArgs)
        Dim Ok_flag As Boolean = OK_Button.Enabled

        Err_Msg.Text = ""

        ' The trimmed name needs at least 4 characters: "Tok" is rejected and "Thai" passes.
        If Lng_Name.Text.Trim.Length <= 3 Then
            Err_Msg.Text = "New Language name required"
            Lng_Name.BackColor = Color.Red
        Else
            Lng_Name.BackColor = Color.White
        End If

        ' The trimmed abbreviation needs at least 2 characters.
        If Abbrev_Name.Text.Trim.Length < 2 Then
            Err_Msg.Text = "Abbreviation must be 2 characters"
            Abbrev_Name.BackColor = Color.Red
        Else
            Abbrev_Name.BackColor = Color.White
        End If

        ' Duplicate checks run in order: name in the master list, name in Languages, abbreviation
        ' in the master list, abbreviation in Languages. Each runs only while no earlier check has
        ' matched.
        Dim Fnd_ct = False
        For j = 0 To Cmn_NonSQL.Language_List.Count - 1
            If Cmn_NonSQL.Language_List(j).Full.Trim.ToUpper = Lng_Name.Text.Trim.ToUpper Then
                Fnd_ct = True
                Err_Msg.Text = "Language available in the List"
                Exit For
            End If
        Next

        If Not Fnd_ct Then
            ' This loop has no Exit For, so it keeps scanning after a match, but the message it
            ' writes is the same for every match.
            For j = 0 To Languages.Count - 1
                If Languages(j).Full.ToUpper.Trim = Lng_Name.Text.Trim.ToUpper Then
                    Fnd_ct = True
                    Err_Msg.Text = "Language already defined"
                End If
            Next
        End If

        If Not Fnd_ct Then
            For j = 0 To Cmn_NonSQL.Language_List.Count - 1
                ' The abbreviation is compared case-insensitively, and the message names the
                ' language that already owns it.
                If Cmn_NonSQL.Language_List(j).Abbrev.Trim.ToUpper = Abbrev_Name.Text.Trim.ToUpper Then
                    Fnd_ct = True
                    Err_Msg.Text = "Abbreviation available in the List for Language : " & Cmn_NonSQL.Language_List(j).Full
                    Exit For
                End If
            Next
        End If

        If Not Fnd_ct Then
            For j = 0 To Languages.Count - 1
                If Languages(j).Abbrev.ToUpper.Trim = Abbrev_Name.Text.Trim.ToUpper Then
                    Fnd_ct = True
                    Err_Msg.Text = "Abbreviation already defined for language : " & Languages(j).Full
                End If
            Next
        End If

        ' A non-empty Err_Msg makes Set_Buttons disable OK and both dialog buttons.
        Set_Buttons()


    End Sub

    ''' <summary>
    ''' Copies LNG1's day names into the dialog, with index 0 as Sunday and 1 to 6 as Monday to
    ''' Saturday.
    ''' </summary>
    Private Sub Dow_btn_Click(sender As Object, e As EventArgs) Handles Dow_btn.Click
        Set_Days_of_Week.Mon_1.Text = LNG1.Days_Short(1)
        Set_Days_of_Week.Tue_1.Text = LNG1.Days_Short(2)
        Set_Days_of_Week.Wed_1.Text = LNG1.Days_Short(3)
        Set_Days_of_Week.Thu_1.Text = LNG1.Days_Short(4)
        Set_Days_of_Week.Fri_1.Text = LNG1.Days_Short(5)
        Set_Days_of_Week.Sat_1.Text = LNG1.Days_Short(6)
        Set_Days_of_Week.Sun_1.Text = LNG1.Days_Short(0)

        Set_Days_of_Week.Mon_2.Text = LNG1.Days_Long(1)
        Set_Days_of_Week.Tue_2.Text = LNG1.Days_Long(2)
        Set_Days_of_Week.Wed_2.Text = LNG1.Days_Long(3)
        Set_Days_of_Week.Thu_2.Text = LNG1.Days_Long(4)
        Set_Days_of_Week.Fri_2.Text = LNG1.Days_Long(5)
        Set_Days_of_Week.Sat_2.Text = LNG1.Days_Long(6)
        Set_Days_of_Week.Sun_2.Text = LNG1.Days_Long(0)

        ' Only an OK result writes the edited names back, colon-encoded like the other fields.
        ' Cancel leaves LNG1 unchanged.
        If Set_Days_of_Week.ShowDialog = Windows.Forms.DialogResult.OK Then
            LNG1.Days_Short(1) = Set_Days_of_Week.Mon_1.Text.Replace(":", "&colon")
            LNG1.Days_Short(2) = Set_Days_of_Week.Tue_1.Text.Replace(":", "&colon")
            LNG1.Days_Short(3) = Set_Days_of_Week.Wed_1.Text.Replace(":", "&colon")
            LNG1.Days_Short(4) = Set_Days_of_Week.Thu_1.Text.Replace(":", "&colon")
            LNG1.Days_Short(5) = Set_Days_of_Week.Fri_1.Text.Replace(":", "&colon")
            LNG1.Days_Short(6) = Set_Days_of_Week.Sat_1.Text.Replace(":", "&colon")
            LNG1.Days_Short(0) = Set_Days_of_Week.Sun_1.Text.Replace(":", "&colon")

            LNG1.Days_Long(0) = Set_Days_of_Week.Sun_2.Text.Replace(":", "&colon")
            LNG1.Days_Long(1) = Set_Days_of_Week.Mon_2.Text.Replace(":", "&colon")
            LNG1.Days_Long(2) = Set_Days_of_Week.Tue_2.Text.Replace(":", "&colon")
            LNG1.Days_Long(3) = Set_Days_of_Week.Wed_2.Text.Replace(":", "&colon")
            LNG1.Days_Long(4) = Set_Days_of_Week.Thu_2.Text.Replace(":", "&colon")
            LNG1.Days_Long(5) = Set_Days_of_Week.Fri_2.Text.Replace(":", "&colon")
            LNG1.Days_Long(6) = Set_Days_of_Week.Sat_2.Text.Replace(":", "&colon")

        End If

    End Sub

    ''' <summary>
    ''' Copies LNG1's month names into the dialog using indices 1 to 12, so element 0 is never shown
    ''' or written.
    ''' </summary>
    Private Sub Month_Btn_Click(sender As Object, e As EventArgs) Handles Month_Btn.Click
        Set_Months.Jan_1.Text = LNG1.Month_Short(1)
        Set_Months.Feb_1.Text = LNG1.Month_Short(2)
        Set_Months.Mar_1.Text = LNG1.Month_Short(3)
        Set_Months.Apr_1.Text = LNG1.Month_Short(4)
        Set_Months.May_1.Text = LNG1.Month_Short(5)
        Set_Months.Jun_1.Text = LNG1.Month_Short(6)
        Set_Months.Jul_1.Text = LNG1.Month_Short(7)
        Set_Months.Aug_1.Text = LNG1.Month_Short(8)
        Set_Months.Sep_1.Text = LNG1.Month_Short(9)
        Set_Months.Oct_1.Text = LNG1.Month_Short(10)
        Set_Months.Nov_1.Text = LNG1.Month_Short(11)
        Set_Months.Dec_1.Text = LNG1.Month_Short(12)

        Set_Months.Jan_2.Text = LNG1.Month_Long(1)
        Set_Months.Feb_2.Text = LNG1.Month_Long(2)
        Set_Months.Mar_2.Text = LNG1.Month_Long(3)
        Set_Months.Apr_2.Text = LNG1.Month_Long(4)
        Set_Months.May_2.Text = LNG1.Month_Long(5)
        Set_Months.Jun_2.Text = LNG1.Month_Long(6)
        Set_Months.Jul_2.Text = LNG1.Month_Long(7)
        Set_Months.Aug_2.Text = LNG1.Month_Long(8)
        Set_Months.Sep_2.Text = LNG1.Month_Long(9)
        Set_Months.Oct_2.Text = LNG1.Month_Long(10)
        Set_Months.Nov_2.Text = LNG1.Month_Long(11)
        Set_Months.Dec_2.Text = LNG1.Month_Long(12)

        ' Only an OK result writes the edited names back, colon-encoded. Cancel leaves LNG1's
        ' month arrays as they were.
        If Set_Months.ShowDialog = Windows.Forms.DialogResult.OK Then
            LNG1.Month_Short(1) = Set_Months.Jan_1.Text.Replace(":", "&colon")
            LNG1.Month_Short(2) = Set_Months.Feb_1.Text.Replace(":", "&colon")
            LNG1.Month_Short(3) = Set_Months.Mar_1.Text.Replace(":", "&colon")
            LNG1.Month_Short(4) = Set_Months.Apr_1.Text.Replace(":", "&colon")
            LNG1.Month_Short(5) = Set_Months.May_1.Text.Replace(":", "&colon")
            LNG1.Month_Short(6) = Set_Months.Jun_1.Text.Replace(":", "&colon")
            LNG1.Month_Short(7) = Set_Months.Jul_1.Text.Replace(":", "&colon")
            LNG1.Month_Short(8) = Set_Months.Aug_1.Text.Replace(":", "&colon")
            LNG1.Month_Short(9) = Set_Months.Sep_1.Text.Replace(":", "&colon")
            LNG1.Month_Short(10) = Set_Months.Oct_1.Text.Replace(":", "&colon")
            LNG1.Month_Short(11) = Set_Months.Nov_1.Text.Replace(":", "&colon")
            LNG1.Month_Short(12) = Set_Months.Dec_1.Text.Replace(":", "&colon")

            LNG1.Month_Long(1) = Set_Months.Jan_2.Text.Replace(":", "&colon")
            LNG1.Month_Long(2) = Set_Months.Feb_2.Text.Replace(":", "&colon")
            LNG1.Month_Long(3) = Set_Months.Mar_2.Text.Replace(":", "&colon")
            LNG1.Month_Long(4) = Set_Months.Apr_2.Text.Replace(":", "&colon")
            LNG1.Month_Long(5) = Set_Months.May_2.Text.Replace(":", "&colon")
            LNG1.Month_Long(6) = Set_Months.Jun_2.Text.Replace(":", "&colon")
            LNG1.Month_Long(7) = Set_Months.Jul_2.Text.Replace(":", "&colon")
            LNG1.Month_Long(8) = Set_Months.Aug_2.Text.Replace(":", "&colon")
            LNG1.Month_Long(9) = Set_Months.Sep_2.Text.Replace(":", "&colon")
            LNG1.Month_Long(10) = Set_Months.Oct_2.Text.Replace(":", "&colon")
            LNG1.Month_Long(11) = Set_Months.Nov_2.Text.Replace(":", "&colon")
            LNG1.Month_Long(12) = Set_Months.Dec_2.Text.Replace(":", "&colon")

        End If
    End Sub
End Class
