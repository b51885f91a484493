' Edits one drug record in the NDC table of the drug database and loads its "family", meaning
' every row whose NDC shares the same first nine characters. OK_Button_Click first asks for
' confirmation based on NDC_Already_Exist and the code length. It then saves through
' Update_Drug_Desc_10digits for 10-character codes or Update_Drug_Desc otherwise, and clears the
' fields. Find_Family fills Med_Combo and a set of parallel lists, one entry per row, so that
' combo index i and list index i describe the same NDC. Menu and button handlers start the
' external updater, the import dialogs and the scan dialog.
Imports Common.SQL_Cls
Imports Common.Non_SQL

Partial Public Class MedInfo
    Inherits System.Windows.Forms.Form

    ' Parties de MedInfo.vb de Zentaza

    ' Cette partie de la classe inclue les infos des Medicaments:

    ' 1- Dim et Public

    ' 2- Verification et Update des Infos du Medicament (OK_Button, Cancel_Button, NewMed_Btn et les subs et fonctions appellees par ces dernier)

    ' 3- Populer la Grille du Medicament (Get_Pill_Image)

    ' 4- Recherches NDC (9 Digits, Autres NDC liees)

    ' 5- Launching des Forms par le Menu Principal (Master_Drug_Updater, Import)

    Dim Rx_Name As New List(Of String)
    ''' <summary>
    ''' Find_Family clears these lists together with Rx_Name and then appends exactly one value to
    ''' each per row read, keeping them the same length and aligned with the Med_Combo items.
    ''' </summary>
    Dim Rx_Description As New List(Of String)
    Dim Rx_NDC As New List(Of String)
    Dim Rx_Form As New List(Of String)
    Dim Rx_Batch As New List(Of String)
    Dim Rx_Expiry As New List(Of String)
    Dim Rx_Side_Effects As New List(Of String)
    Dim Rx_Caution As New List(Of String)
    Dim Rx_Mfg As New List(Of String)
    Dim Rx_Brand As New List(Of String)
    Dim Rx_Spc_Process As New List(Of String)
    Dim RX_Generic As New List(Of String)
    Dim Rx_CSA_Schedule As New List(Of String)
    Dim Rx_HD_Group As New List(Of String)
    Dim Rx_Imprint As New List(Of String)
    ''' <summary>
    ''' Despite its name, Find_Family fills this from the MATCH11 column, not from an OTC flag.
    ''' </summary>
    Dim Rx_OTC As New List(Of String)
    Dim Rx_Active As New List(Of String)
    ''' <summary>
    ''' Per-row PHOTO_ID values. The parameter of Get_Pill_Image has the same name and hides this
    ''' list inside that method.
    ''' </summary>
    Dim Photo_ID As New List(Of Integer)

    ''' <summary>
    ''' OK_Button_Click compares this with NDC_Code.Text. Only a code different from it triggers the
    ''' existence check outside new-entry mode.
    ''' </summary>
    Dim Lookup_NDCNo As String = ""

    ''' <summary>
    ''' Gates the save-before-exit prompt in Cancel_Button_Click.
    ''' </summary>
    Public Can_Edit As Boolean

    Dim Orig_Man_Status As String

    Dim Image As System.Drawing.Image

    Friend WithEvents Button_scan As System.Windows.Forms.Button

    ''' <summary>
    ''' Saves the form for a 10-character NDC. It reads the stored row with Read_NDC, and if that
    ''' row is this exact NDC, it writes only the columns whose text differs. Otherwise it inserts a
    ''' new row. If the connection does not open, nothing is written, no message appears and Sc is
    ''' still disposed.
    ''' </summary>
    Public Sub Update_Drug_Desc_10digits()

        Dim Sc As New SQL_Connectors(1)

        Dim Sqlstmt As String
        ' A 24-hour, year-first text timestamp written to LAST_UPDT by both the UPDATE and the
        ' INSERT.
        Dim New_time As String = Format(Now, "yyyy-MM-dd HH:mm:ss")

        Dim Updt As Boolean

        Sqlstmt = ""

        If Medinfo_Module.Common.OpenConnection2(Sc.Conn, Medinfo_Module.Common.Drug_DataBase, True, True) Then

            NDC_Data = Medinfo_Module.Common.Read_NDC(NDC_Code.Text)

            ' Both conditions are needed. If the search succeeds but returns a different NDC, this
            ' branch is skipped and a new row is inserted instead.
            If NDC_Data.Valid_Search And NDC_Data.Retrieved_NDC = NDC_Code.Text Then

                Sqlstmt = "UPDATE NDC SET "
                ' Each changed column adds "COL = 'value', " and LAST_UPDT closes the list without
                ' a comma, so any subset gives valid SQL. For example, if only the name changed:
                ' UPDATE NDC SET DRUG_NAME = 'X', LAST_UPDT = '…' WHERE NDC_NO = '…'.
                Updt = False
                ' Values are compared trimmed and upper-cased, so a change of letter case only,
                ' such as "aspirin" to "ASPIRIN", counts as no change and is not saved.
                If Drug_Name.Text.Trim.ToUpper <> NDC_Data.Name.Trim.ToUpper Then
                    ' Doubling single quotes keeps a value such as O'Neil inside the SQL string
                    ' literal.
                    Sqlstmt = Sqlstmt & " DRUG_NAME = '" & Drug_Name.Text.Trim.Replace("'", "''") & "', "
                    Updt = True
                End If

                If Drug_Desc.Text.Trim.ToUpper <> NDC_Data.Desc.Trim.ToUpper Then
                    Sqlstmt = Sqlstmt & " DRUG_DESC = '" & Drug_Desc.Text.Trim.Replace("'", "''") & "', "
                    Updt = True
                End If

                If Drug_Form.Text.Trim.ToUpper <> NDC_Data.Form.Trim.ToUpper Then
                    Sqlstmt = Sqlstmt & " DRUG_FORM = '" & Drug_Form.Text.Trim.Replace("'", "''") & "', "
                    Updt = True
                End If

                If Drug_Side_effects.Text.Trim.ToUpper <> NDC_Data.Side_Effects.Trim.ToUpper Then
                    Sqlstmt = Sqlstmt & " SIDE_EFFECTS = '" & Drug_Side_effects.Text.Trim.Replace("'", "''") & "', "
                    Updt = True
                End If

                If Caution_Statements.Text.Trim.ToUpper <> NDC_Data.Caution_Stmt.Trim.ToUpper Then
                    Sqlstmt = Sqlstmt & " CAUTION = '" & Caution_Statements.Text.Trim.Replace("'", "''") & "', "
                    Updt = True
                End If

                If Drug_Mfg.Text.Trim.ToUpper <> NDC_Data.Mfg.Trim.ToUpper Then
                    Sqlstmt = Sqlstmt & " DRUG_MFG = '" & Drug_Mfg.Text.Trim.Replace("'", "''") & "', "
                    Updt = True
                End If

                If Drug_Brand.Text.Trim.ToUpper <> NDC_Data.Brand.Trim.ToUpper Then
                    Sqlstmt = Sqlstmt & " BRAND_NAME = '" & Drug_Brand.Text.Trim.Replace("'", "''") & "', "
                    Updt = True
                End If

                If Drug_Generic.Text.Trim.ToUpper <> NDC_Data.Generic.Trim.ToUpper Then
                    Sqlstmt = Sqlstmt & " GENERIC_NAME = '" & Drug_Generic.Text.Trim.Replace("'", "''") & "', "
                    Updt = True
                End If

                ' Special_Process is a string member rather than a control, so it has no .Text.
                If Special_Process.Trim.ToUpper <> NDC_Data.SPC_Process.Trim.ToUpper Then
                    Sqlstmt = Sqlstmt & " SPC_PROCESS = '" & Special_Process.Trim.Replace("'", "''") & "', "
                    Updt = True
                End If

                ' Only the first character of the combo text is stored, which is the code
                ' Return_Schedule maps back to an index. Substring(0, 1) needs at least one
                ' character; empty text throws here, outside any Try.
                If CSA_Schedules.Text.Substring(0, 1) <> NDC_Data.CSA_Schedule Then
                    Sqlstmt = Sqlstmt & " CSA_SCHEDULE = '" & CSA_Schedules.Text.Substring(0, 1) & "', "
                    Updt = True
                End If

                ' Same one-character rule as the schedule, matching the codes Return_Hazard reads.
                If Hazard_Drug.Text.Substring(0, 1) <> NDC_Data.HD_Group Then
                    Sqlstmt = Sqlstmt & " HD_GROUP = '" & Hazard_Drug.Text.Substring(0, 1) & "', "
                    Updt = True
                End If

                If Drug_Batch.Text.Trim.ToUpper <> NDC_Data.Batch.Trim.ToUpper Then
                    Sqlstmt = Sqlstmt & " DRUG_BATCH = '" & Drug_Batch.Text.Trim.Replace("'", "''") & "', "
                    Updt = True
                End If

                If Drug_Expiry.Text.Trim.ToUpper <> NDC_Data.Expiry.Trim.ToUpper Then
                    Sqlstmt = Sqlstmt & " DRUG_EXPIRY = '" & Drug_Expiry.Text.Trim.Replace("'", "''") & "', "
                    Updt = True
                End If

                If Drug_Imprint.Text.Trim.ToUpper <> NDC_Data.Imprint.Trim.ToUpper Then
                    Sqlstmt = Sqlstmt & " IMPRINT = '" & Drug_Imprint.Text.Trim.Replace("'", "''") & "', "
                    Updt = True
                End If

                Sqlstmt = Sqlstmt & " LAST_UPDT = '" & New_time & "' "
                Sqlstmt = Sqlstmt & " WHERE NDC_NO = '" & NDC_Code.Text.Replace("'", "''") & "'"

                ' When no column differs, no statement runs and no message is shown, so LAST_UPDT
                ' keeps its old value.
                If Updt Then
                    Try
                        Sc.Cmd.CommandText = Sqlstmt
                        Sc.Cmd.ExecuteNonQuery()
                        MsgBox("Update Successfull !", MsgBoxStyle.Information)
                    Catch ex As Exception
                        MsgBox("Error Updating Database" & ex.Message)
                    End Try

                End If

            Else

                Updt = True
                ' The column list and the value order built below must stay in step. The
                ' thirteenth value is the literal 'M' for SOURCE, and the NDC itself is stored
                ' trimmed and upper-cased.
                Sqlstmt = "INSERT INTO NDC (NDC_NO, DRUG_NAME, DRUG_FORM, DRUG_DESC, DRUG_BATCH, DRUG_EXPIRY, SIDE_EFFECTS, LAST_UPDT, BRAND_NAME, GENERIC_NAME, DRUG_MFG, SPC_PROCESS, SOURCE, CSA_SCHEDULE, HD_GROUP, IMPRINT, CAUTION) VALUES('"
                Sqlstmt = Sqlstmt & NDC_Code.Text.Trim.ToUpper.Replace("'", "''") & "','" & Drug_Name.Text.Replace("'", "''") & "','"
                Sqlstmt = Sqlstmt & Drug_Form.Text.Replace("'", "''") & "','" & Drug_Desc.Text.Trim.Replace("'", "''") & "','"
                Sqlstmt = Sqlstmt & Drug_Batch.Text.Trim.Replace("'", "''") & "','" & Drug_Expiry.Text.Trim.Replace("'", "''") & "','"
                Sqlstmt = Sqlstmt & Drug_Side_effects.Text.Trim.Replace("'", "''") & "','" & New_time & "','"
                Sqlstmt = Sqlstmt & Drug_Brand.Text.Trim.Replace("'", "''") & "','" & Drug_Generic.Text.Trim.Replace("'", "''") & "','"
                Sqlstmt = Sqlstmt & Drug_Mfg.Text.Trim.Replace("'", "''") & "','" & Special_Process.Replace("'", "''") & "','M','"
                Sqlstmt = Sqlstmt & CSA_Schedules.Text.Substring(0, 1) & "','" & Hazard_Drug.Text.Substring(0, 1) & "','"
                Sqlstmt = Sqlstmt & Drug_Imprint.Text.Trim.Replace("'", "''") & "','"
                Sqlstmt = Sqlstmt & Caution_Statements.Text.Trim.Replace("'", "''") & "')"

                Sc.Cmd.CommandText = Sqlstmt

                Try
                    Sc.Cmd.ExecuteNonQuery()
                    MsgBox("New NDC created Successfully !", MsgBoxStyle.Information)
                Catch ex As Exception
                    MsgBox("Error Updating Database : " & ex.Message)
                End Try


            End If

            ' The connection is closed only on the path that opened it. Dispose below runs in
            ' every case.
            Sc.Conn.Close()

        End If

        Sc.Dispose()


    End Sub

    ''' <summary>
    ''' Help text for the MATCH11 option. Find_Family excludes rows flagged 'T' unless it is called
    ''' with Elargie = True.
    ''' </summary>
    Private Sub QM_Match11_Click(sender As Object, e As EventArgs) Handles QM_Match11.Click
        MsgBox("Checking this option will only change that exact NDC and not touch the matching 9-Digit NDC." _
               & vbCrLf & vbCrLf & "This is typical for OTC Meds that have their unique 11 Digits NDC, " _
               & "contrary to the standard FDA NDC's where all matching first 9-Digits NDC's share the same info", MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Decides whether to save and with which routine. res starts at Yes, and an OTC drug skips
    ''' every existence question. NDC_Already_Exist returns "E" (exists), "W" (exists with related
    ''' NDCs) or "F" (related 9-digit NDCs only); any other value means no prompt.
    ''' </summary>
    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click

        Dim res As MsgBoxResult
        res = MsgBoxResult.Yes

        Reset_Auto_Logoff_Timer()

        If OTC.Checked = False Then   ' if it is OTC, do not check and allow overwrite
            ' A code different from the one looked up is checked. "F" is not asked about here and
            ' falls to Yes.
            If Lookup_NDCNo <> NDC_Code.Text Then
                Select Case NDC_Already_Exist(NDC_Code.Text)
                    Case "E"
                        res = MsgBox("This NDC Already Exist, are you sure you want to Overwrite it ?", MsgBoxStyle.YesNo)
                    Case "W"
                        res = MsgBox("This NDC Already Exist and has corresponding NDC's also, are you sure you want to Overwrite it ?", MsgBoxStyle.YesNo)
                    Case Else
                        res = MsgBoxResult.Yes
                End Select
            ElseIf New_In_Progress Then
                Select Case NDC_Already_Exist(NDC_Code.Text)
                    Case "E"
                        res = MsgBox("This NDC Already Exist, are you sure you want to Overwrite it ?", MsgBoxStyle.YesNo)
                    Case "W"
                        res = MsgBox("This NDC Already Exist and has corresponding NDC's also, are you sure you want to Overwrite it ?", MsgBoxStyle.YesNo)
                    Case "F"
                        res = MsgBox("This NDC has corresponding 9-digits NDC's also, are you sure you want to Overwrite it ?", MsgBoxStyle.YesNo)
                    Case Else
                        res = MsgBoxResult.Yes
                End Select
            Else
                res = MsgBoxResult.Yes

            End If
        End If

        ' A 10-digit code ignores the earlier answer and asks its own question. Its answer, kept in
        ' res, also decides below whether the fields are cleared.
        If NDC_Code.Text.Length = 10 Then
            res = MsgBox("You are about to save a NDC with 10 Digits !! " & vbCrLf & vbCrLf _
                   & "Make sure there are no conflicts with other 9 or 11 digit NDC's" & vbCrLf & vbCrLf _
                   & "Are you sure you want ot continue ? ", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Unusual NDC Length")
            If res = MsgBoxResult.Yes Then
                Update_Drug_Desc_10digits()
            End If
        Else
            If res = MsgBoxResult.Yes Then
                ' This is the same routine Cancel_Button_Click first calls with True, using its
                ' Boolean result. Here False performs the save.
                Update_Drug_Desc(False)

            End If
        End If

        If res = MsgBoxResult.Yes Then
            Clear_Fields()
        End If

        ' Runs whatever the user answered, including No.
        Medinfo_Module.Common.Update_Config_Chg_Tstmp("D", -1)

    End Sub


    ''' <summary>
    ''' Clears the new-entry flag, then offers a save only when the NDC has at least 9 characters,
    ''' name and description are not blank, and Can_Edit is set. Update_Drug_Desc(True) must return
    ''' True for the question to appear. The form closes with Cancel in every case.
    ''' </summary>
    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click

        New_In_Progress = False

        If NDC_Code.Text.Length >= 9 And Drug_Name.Text.Trim.Length > 0 And Drug_Desc.Text.Trim.Length > 0 Then
            If Can_Edit Then
                If Update_Drug_Desc(True) Then
                    If MsgBox("Changes have been applied, do you want to Save before Exiting ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        Update_Drug_Desc(False)
                    End If
                End If
            End If
        End If

        Reset_Auto_Logoff_Timer()
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    ''' <summary>
    ''' Prepares a blank new entry: it shows the scan button and the placeholder picture, whose
    ''' "NO_IMAGE" tag is the same marker Get_Pill_Image uses, and enables the fields.
    ''' New_In_Progress makes OK_Button_Click run its existence check. Set_buttons is called last so
    ''' it sees the new flags.
    ''' </summary>
    Private Sub NewMEd_Btn_Click(sender As System.Object, e As System.EventArgs) Handles NewMEd_Btn.Click

        Reset_Buttons(True)
        Me.Button_scan.Visible = True
        Pill_Photo.Visible = True
        Pill_Photo.Tag = "NO_IMAGE"
        Pill_Photo.Image = My.Resources.no_image
        Set_Fiels_Enabled(True)

        New_In_Progress = True
        Manual_Image = False

        Orig_Man_Status = ""
        Set_buttons()

    End Sub

    ''' <summary>
    ''' Maps a CSA schedule code to a list position: "1" to "5" give 0 to 4, "M" gives 5, and "N" or
    ''' any other value, including empty, gives 6. For example, "3" returns 2.
    ''' </summary>
    Function Return_Schedule(ByVal CSA_Sched As String) As Integer

        Select Case CSA_Sched

            Case "1"
                Return 0
            Case "2"
                Return 1
            Case "3"
                Return 2
            Case "4"
                Return 3
            Case "5"
                Return 4
            Case "M"
                Return 5
            Case "N"
                Return 6
            Case Else
                Return 6

        End Select

    End Function

    ''' <summary>
    ''' Hazard codes "1" to "3" map to the same number, and anything else gives 0. For example, ""
    ''' returns 0 and "2" returns 2.
    ''' </summary>
    Function Return_Hazard(ByVal Hazard_Group As String) As Integer

        Select Case Hazard_Group

            Case "1"
                Return 1
            Case "2"
                Return 2
            Case "3"
                Return 3
            Case Else
                Return 0

        End Select

    End Function

    ''' <summary>
    ''' When pill photos are enabled, it looks up the image by ID and shows either a clone of it,
    ''' with the ID as the Tag, or the placeholder tagged "NO_IMAGE". When photos are disabled, the
    ''' picture is left unchanged but Set_buttons still runs.
    ''' </summary>
    Public Sub Get_Pill_Image(Photo_ID As Integer)

        ' by Default, Search by Photo_ID
        If Config.Common.Use_Pill_Photos Then
            Dim Pill_Image As Image
            Pill_Image = Medinfo_Module.Common.Find_Pill_Image(Photo_ID, "")

            Pill_Photo.Visible = True

            If Not Pill_Image Is Nothing Then
                Pill_Photo.Image = Pill_Image.Clone
                Pill_Photo.Tag = Photo_ID.ToString
            Else
                Pill_Photo.Image = My.Resources.no_image
                Pill_Photo.Tag = "NO_IMAGE"
            End If

        End If

        Set_buttons()

    End Sub

    ''' <summary>
    ''' Owner-draws Med_Combo items. Text ending in "*OTC" is drawn bold in dark goldenrod, and
    ''' everything else in the normal font in black.
    ''' </summary>
    Private Sub ComboBox1_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles Med_Combo.DrawItem
        e.DrawBackground()

        Dim brush As Brush
        Dim aFont As Font = e.Font

        If e.Index > -1 Then
            If Med_Combo.Items.Item(e.Index).ToString.EndsWith("*OTC") Then
                brush = Brushes.DarkGoldenrod
                aFont = New Font(e.Font, FontStyle.Bold)
            Else
                brush = Brushes.Black
            End If
            e.Graphics.DrawString(Med_Combo.Items.Item(e.Index).ToString, aFont, brush, e.Bounds)
            ' Only the bold font created above is disposed. e.Font belongs to the event and must
            ' stay alive.
            If aFont IsNot e.Font Then aFont.Dispose()
        Else

            brush = Brushes.Black

        End If

    End Sub

    ''' <summary>
    ''' Loads every row sharing the first nine NDC characters into the combo and the parallel lists.
    ''' With Elargie = False, rows whose MATCH11 is 'T' are left out. NDC_Code.Text must have at
    ''' least nine characters, or Substring(0, 9) throws before anything is read.
    ''' </summary>
    Public Sub Find_Family(Elargie As Boolean)

        Dim Sc As New SQL_Connectors(1)

        Dim Match_11 As String
        Dim Found_11 As Boolean

        Dim Match_STR As String

Repeat_Family_Search:

        ' Everything is emptied at the start of each pass, including Manual_Status, so that a
        ' repeated pass does not append duplicates.
        Med_Combo.Items.Clear()
        Med_Combo.SelectedText = ""

        Rx_Name.Clear()
        Rx_NDC.Clear()
        Rx_Description.Clear()
        Rx_Form.Clear()
        Rx_Batch.Clear()
        Rx_Expiry.Clear()
        Rx_Side_Effects.Clear()
        Rx_Mfg.Clear()
        Rx_Brand.Clear()
        Rx_Spc_Process.Clear()
        RX_Generic.Clear()
        Rx_CSA_Schedule.Clear()
        Rx_HD_Group.Clear()
        Rx_Imprint.Clear()
        Rx_Caution.Clear()
        Rx_OTC.Clear()
        Rx_Active.Clear()
        Photo_ID.Clear()
        Manual_Status.Clear()

        Match_11 = ""
        Found_11 = True
        Match_STR = ""

        If Medinfo_Module.Common.OpenConnection2(Sc.Conn, Medinfo_Module.Common.Drug_DataBase, True, True) Then


            Sc.Cmd.CommandText = " SELECT DRUG_NAME, DRUG_DESC, NDC_NO, DRUG_FORM, DRUG_BATCH, DRUG_EXPIRY, SIDE_EFFECTS, DRUG_MFG, BRAND_NAME, SPC_PROCESS, GENERIC_NAME, CSA_SCHEDULE, IMPRINT, PHOTO_ID, MANUAL_STATUS, CAUTION, MATCH11, ACTIVE, HD_GROUP "
            ' Prefix match on the first nine characters. For example, "12345678901" becomes LIKE
            ' '123456789%'.
            Sc.Cmd.CommandText = Sc.Cmd.CommandText & " FROM NDC WHERE NDC_NO like '" & NDC_Code.Text.Substring(0, 9).Replace("'", "''") & "%'"
            If Elargie = False Then
                Sc.Cmd.CommandText = Sc.Cmd.CommandText & " AND MATCH11 <> 'T' "
            End If
            Sc.Cmd.CommandText = Sc.Cmd.CommandText & " ORDER BY NDC_NO"

            Try
            Sc.Rdr = Sc.Cmd.ExecuteReader()
            While Sc.Rdr.Read()

                Rx_OTC.Add(Sc.Rdr(16).ToString)

                ' A 'T' row gets " *Orphan" in its combo text. The first such row's drug name is
                ' kept in Match_11, and any later 'T' row with a different name sets Found_11 to
                ' False.
                If Sc.Rdr(16).ToString = "T" Then
                    Match_STR = " *Orphan"
                    If Match_11 = "" Then
                        Match_11 = CStr(Sc.Rdr(0))
                    Else
                        If Sc.Rdr(0).ToString <> Match_11 Then
                            Found_11 = False
                        End If
                    End If
                Else
                    Match_STR = ""

                End If

                ' Each combo item reads "NDC - name - description", plus the orphan marker when it
                ' applies.
                Med_Combo.Items.Add(Sc.Rdr(2).ToString & " - " & Sc.Rdr(0).ToString & " - " & Sc.Rdr(1).ToString & Match_STR)

                Rx_Name.Add(Sc.Rdr(0).ToString)
                ' An empty description falls back to the drug name, so Rx_Description always has
                ' displayable text.
                If Sc.Rdr(1).ToString.Length > 0 Then
                    Rx_Description.Add(Sc.Rdr(1).ToString)
                Else
                    Rx_Description.Add(Sc.Rdr(0).ToString)
                End If

                Rx_NDC.Add(Sc.Rdr(2).ToString)
                Rx_Form.Add(Sc.Rdr(3).ToString)
                Rx_Batch.Add(Sc.Rdr(4).ToString)
                Rx_Expiry.Add(Sc.Rdr(5).ToString)
                Rx_Side_Effects.Add(Sc.Rdr(6).ToString)
                Rx_Mfg.Add(Sc.Rdr(7).ToString)
                Rx_Brand.Add(Sc.Rdr(8).ToString)
                Rx_Spc_Process.Add(Sc.Rdr(9).ToString)
                RX_Generic.Add(Sc.Rdr(10).ToString)
                Rx_CSA_Schedule.Add(Sc.Rdr(11).ToString)
                Rx_Imprint.Add(Sc.Rdr(12).ToString)
                ' PHOTO_ID must be a non-null integer. CType throws on DBNull.
                Photo_ID.Add(CType(Sc.Rdr(13), Integer))
                Manual_Status.Add(Sc.Rdr(14).ToString)
                Rx_Caution.Add(Sc.Rdr(15).ToString)
                Rx_Active.Add(Sc.Rdr(17).ToString)
                Rx_HD_Group.Add(Sc.Rdr(18).ToString)


            End While
            ' The reader is closed before the same command object runs the UPDATE below.
            Sc.Rdr.Close()

            ' Match_11 is set once any row is 'T'. When every 'T' row has the same drug name,
            ' the whole 9-digit family is reset to 'N'.
            If Match_11 <> "" And Found_11 Then
                ' Deaclare that corresponding 9 NDC are N and prepare to reload screen for display
                Sc.Cmd.CommandText = " UPDATE NDC SET MATCH11 = 'N' WHERE NDC_NO like '" & NDC_Code.Text.Substring(0, 9).Replace("'", "''") & "%'"
                Sc.Cmd.ExecuteNonQuery()
            End If

            Sc.Conn.Close()
            Catch
                ' On any failure Sc is disposed and the exception is rethrown to the caller, so
                ' the Close line above is skipped.
                Sc.Dispose()
                Throw
            End Try

        End If

        ' After the reset no row is 'T', so the second pass leaves Match_11 empty and the search
        ' repeats at most once.
        If Match_11 <> "" And Found_11 Then
            ' Restarts at the label, which clears everything and reads the family again with the
            ' reset flags.
            GoTo Repeat_Family_Search
        End If

        Sc.Dispose()

    End Sub

    ''' <summary>
    ''' Starts Master_Drug_Updater.exe from ProgramDir without waiting for it to finish. Backslashes
    ''' are swapped for the platform separator so the same path text works where the separator is
    ''' '/'. The config timestamp is updated only if the start succeeds; otherwise the error is
    ''' shown.
    ''' </summary>
    Private Sub DrugDatabaseToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DrugDatabaseToolStripMenuItem1.Click

        Dim oProcess As New Process
        Dim StartInfo_Drug_Updater As New ProcessStartInfo
        Dim WorkingDir As String
        Dim ExecName As String

        WorkingDir = ProgramDir

        'Set up the StartInfo class
        ExecName = "\Master_Drug_Updater.exe"


        With StartInfo_Drug_Updater
            .FileName = (WorkingDir & ExecName).Replace("\", IO.Path.DirectorySeparatorChar)
            .WorkingDirectory = WorkingDir
            .Arguments = ""
        End With

        oProcess.StartInfo = StartInfo_Drug_Updater

        Try
            'Start the Process
            oProcess.Start()
            Medinfo_Module.Common.Update_Config_Chg_Tstmp("D", -1)
        Catch ex As Exception
            MsgBox("Master_Drug Updater could not Start" & vbCrLf & "Error : " & ex.Message, MsgBoxStyle.OkOnly)
        End Try

    End Sub

    ''' <summary>
    ''' The import dialog opens only after Import_Warning returns OK. Any other result shows a
    ''' cancellation message.
    ''' </summary>
    Private Sub ImportMedsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportMedsToolStripMenuItem.Click

        Reset_Auto_Logoff_Timer()

        If Import_Warning.ShowDialog = Windows.Forms.DialogResult.OK Then
            Med_Import.ShowDialog()
        Else
            MsgBox("Action cancelled by User !", MsgBoxStyle.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' Opens the tutorial address with Process.Start, and any exception is swallowed without a
    ''' message.
    ''' </summary>
    Private Sub Video_Drug_DB_Click(sender As Object, e As EventArgs) Handles Video_Drug_DB.Click

        Dim oProcess As New Process

        Try
            'Start the Process
            Process.Start("https://videos.example/drug-database-tutorial")
            oProcess.Dispose()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Passes the current NDC to QR_Scan before showing it. On OK, the scanned batch and expiry
    ''' replace the form fields, which the update routines then compare with the stored values.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button_scan.Click

        QR_Scan.Drawer_NDC = Me.NDC_Code.Text
        If QR_Scan.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.Drug_Batch.Text = QR_Scan.Batch.Text
            Me.Drug_Expiry.Text = QR_Scan.Expiry.Text
        End If

    End Sub

End Class
