' Builds the patient-and-medication tree for the print-selection step and lays out the
' per-facility report checkboxes. The print-selection button reads each ticked row of PrintAll_DGV
' and queries that patient's meds from the manual-interface SQLite database. It fills
' Med_Selection.TreeView1 with one node per patient, whose Tag packs the report flags, and one
' child per med, whose Tag and colour encode type, hold state and status. It then shows
' Med_Selection modally and closes this form on OK. The facility menu handler ticks or clears one
' facility's rows and PatientList entries, keeping the OK and select buttons enabled while any
' patient stays chosen. Set_CheckBox_Loc shows the grid columns and places the facility checkboxes
' to match the checked report menu items.
Imports Common
Imports Common.SQL_Cls
Imports System.Data.SQLite
Imports System.Windows.Forms

Partial Public Class PrintAll_Dialog
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nothing is built or shown unless OpenConnection2 returns True, but Conx3 is disposed at the
    ''' end either way. The one command object is reused for every patient, first for a count query
    ''' and then for that patient's med rows.
    ''' </summary>
    Private Sub Print_Select_Btn_Click(sender As Object, e As EventArgs) Handles Print_SElect_Btn.Click

        Dim Conx3 As New SQL_Connectors(1)

        If Main_Module.Common.OpenConnection2(Conx3.Conn, Main_Module.Common.Manual_Interface_DataBase, True, True) Then
            ' Clearing first makes each click rebuild the tree from the grid's current ticks
            ' instead of adding to an earlier selection.
            Med_Selection.TreeView1.Nodes.Clear()
            'Builds a Tree of all selected patients and their meds
            Dim S As Integer
            Dim nodex() As TreeNode
            Dim Medadmin As String
            Dim MedAdminmar As String
            Dim MedAdminLabelType As String
            Dim MedAdminpos As String
            Dim MedAdminmdc As String
            Dim MedAdminmvr As String
            Dim MedAdminRxList As String
            Dim MedAdminProfile As String
            Dim MedADminSheet As String
            Dim MedAdminMFR As String
            Dim MedAdminCDR As String
            Dim MedADminMOR As String
            Dim MedAdminPOC As String
            Dim MedADminText As String
            Dim MedAdminFill_Blank_MAR As String
            ' Rows are walked by position, so patient nodes appear in the grid's current row
            ' order.
            For i = 0 To PrintAll_DGV.RowCount - 1
                '+++display any patients with meds if selected
                If PrintAll_DGV.Rows(i).Cells(Type_Label).Value = 1 Or PrintAll_DGV.Rows(i).Cells("MAR").Value = 1 Or PrintAll_DGV.Rows(i).Cells("MDC").Value = 1 Or PrintAll_DGV.Rows(i).Cells("MVR").Value = 1 Or PrintAll_DGV.Rows(i).Cells("RXLIST").Value = 1 Or PrintAll_DGV.Rows(i).Cells("PROFILE").Value = 1 Or PrintAll_DGV.Rows(i).Cells("SHEET").Value = 1 Or PrintAll_DGV.Rows(i).Cells("MFR").Value = 1 Or PrintAll_DGV.Rows(i).Cells("CDR").Value = 1 Or PrintAll_DGV.Rows(i).Cells("MOR").Value = 1 Or PrintAll_DGV.Rows(i).Cells("POC").Value = 1 Or PrintAll_DGV.Rows(i).Cells("POS").Value = 1 Then
                    ' A row counts as selected if any one of its label or report cells equals 1,
                    ' and VB's Or evaluates every cell. The count is taken first because
                    ' TreeNode's constructor takes a finished child array, so nodex must be sized
                    ' before the med rows are read.
                    Conx3.Cmd.CommandText = "Select count(*)from meds where idno=@idno"
                    Conx3.Cmd.Parameters.Clear()
                    Conx3.Cmd.Parameters.AddWithValue("@idno", PrintAll_DGV.Rows(i).Cells("IDNO").Value.ToString)
                    S = CInt(Conx3.Cmd.ExecuteScalar)
                    ' A ticked patient with no meds gets no tree node at all, so nothing of theirs
                    ' reaches Med_Selection.
                    If S > 0 Then
                        ' ReDim to S - 1 gives exactly S slots; a count of 4 gives nodex(0) to
                        ' nodex(3), filled in reader order through J.
                        ReDim nodex(S - 1)
                        ' The reader is indexed by position below: 0 pill_no, 1 rxno, 2 ndc, 3
                        ' name, 4 description, 6 intake_time, 7 ON_HOLD, 8 HOLD_DATE, 9
                        ' PROFILE_ONLY, 10 END_DATE, 11 Manual_Input, 12 TREATMENT. Reordering
                        ' this select list shifts every one of them.
                        Conx3.Cmd.CommandText = "Select pill_no, rxno, ndc, upper(name), description, drug_form, intake_time, ON_HOLD, HOLD_DATE, PROFILE_ONLY, END_DATE, Manual_Input, TREATMENT from meds where idno=@idno"
                        'ADD SORT OPTIONS
                        If Med_Sort_Name.Trim.Length > 0 And Med_Sort_Name <> "BATCH" And Med_Sort_Name <> "EXPIRY" Then
                            ' The sort column is wrapped in lower() so ordering ignores case. A
                            ' blank sort name, BATCH or EXPIRY adds no order clause at all. Only
                            ' "D" reverses the order; any other value keeps it ascending.
                            Conx3.Cmd.CommandText &= " order by lower(" & Med_Sort_Name & ") "
                            If Med_Sort_Order = "D" Then
                                Conx3.Cmd.CommandText &= " DESC"
                            End If
                        End If
                        Conx3.Rdr = Conx3.Cmd.ExecuteReader
                        Dim J As Integer = 0
                        Dim medname As String
                        While Conx3.Rdr.Read
                            medname = Get_Med_Name(Conx3.Rdr(3).ToString) 'get name if needed
                            ' Child text is rxno, ndc, name and description joined by ", ".
                            nodex(J) = New TreeNode(Conx3.Rdr(1).ToString & ", " & Conx3.Rdr(2).ToString & ", " & medname & ", " & Conx3.Rdr(4).ToString)
                            ' The Tag starts as REG|pill_no, and the later tests replace only its
                            ' prefix. PRN therefore beats ZZT (treatment), which beats REG, and
                            ' every tag keeps the pill number after the first bar.
                            nodex(J).Tag = "REG|" & Conx3.Rdr(0).ToString
                            ' Each later colour test overwrites the earlier ones, so the last
                            ' matching rule in this order wins: treatment IndianRed, profile-only
                            ' DarkKhaki, PRN Yellow, on-hold Coral, ended LightPink, manual Wheat.
                            ' For example, a PRN med with Manual_Input Y ends up Wheat with tag
                            ' PRN|pill_no.
                            If Conx3.Rdr(12).ToString.ToUpper = "Y" Then
                                nodex(J).Tag = "ZZT|" & Conx3.Rdr(0).ToString
                                nodex(J).BackColor = Color.IndianRed
                            End If
                            If Conx3.Rdr(9).ToString.ToUpper = "Y" Then
                                nodex(J).BackColor = Color.DarkKhaki
                            End If
                            ' A med counts as PRN when its intake_time text starts with PRN, in
                            ' any case.
                            If Conx3.Rdr(6).ToString.ToUpper.StartsWith("PRN") Then
                                nodex(J).Tag = "PRN|" & Conx3.Rdr(0).ToString
                                nodex(J).BackColor = Color.Yellow
                            End If
                            ' ON_HOLD is read as text and only TRUE, in any case, counts. A hold
                            ' then appends a RELEASE or HOLD field to the tag, unless the
                            ' hold-date handling throws.
                            If Conx3.Rdr(7).ToString.ToUpper = "TRUE" Then
                                If Conx3.Rdr(8).ToString.Trim.Length > 0 Then
                                    ' Any exception while parsing or comparing the hold date is
                                    ' swallowed. The node then keeps its tag without a
                                    ' RELEASE/HOLD suffix and keeps its earlier colour.
                                    Try
                                        Dim Hold_Date As Date
                                        Hold_Date = Cmn_NonSQL.Return_Date(Conx3.Rdr(8).ToString, #12/31/2099#)
                                        ' Coral marks holds still in force today, whatever the
                                        ' print window is.
                                        If Hold_Date >= Today Then
                                            nodex(J).BackColor = Color.Coral
                                        End If
                                        ' The hold counts as ending inside the print window when
                                        ' Start_Date plus Num_Days is later than the hold date. A
                                        ' start on the 1st with 7 days gives the 8th, so a hold
                                        ' date of the 5th yields RELEASE and a hold date of the
                                        ' 10th yields HOLD.
                                        If Start_Date.Value.AddDays(Num_Days.Value) > Hold_Date Then
                                            nodex(J).Tag &= "|RELEASE"
                                        Else
                                            nodex(J).Tag &= "|HOLD"
                                        End If

                                    Catch ex As Exception
                                    End Try
                                Else
                                    ' An on-hold med with a blank hold date is treated as held for
                                    ' the whole window.
                                    nodex(J).Tag &= "|HOLD"
                                End If
                            End If
                            ' Meds whose END_DATE falls before the print start date are shaded
                            ' LightPink. A later manual-input match still overrides this colour.
                            If Cmn_NonSQL.Return_Date(Conx3.Rdr(10)) < Start_Date.Value Then
                                nodex(J).BackColor = Color.LightPink
                            End If
                            If Conx3.Rdr(11).ToString = "Y" Then
                                nodex(J).BackColor = Color.Wheat
                            End If
                            J += 1
                        End While
                        ' Closing the reader before the next patient lets Conx3.Cmd run the next
                        ' count query.
                        Conx3.Rdr.Close()
                        ' The patient node's text is "LASTNAME, FIRSTNAME", and it takes nodex as
                        ' its children.
                        Dim treex As New TreeNode(PrintAll_DGV.Rows(i).Cells("LASTNAME").Value.ToString & ", " & PrintAll_DGV.Rows(i).Cells("FIRSTNAME").Value.ToString, nodex)
                        '(Type_Label, MAR, MDC, MVR, RxList, Profile, Sheet)
                        If PrintAll_DGV.Rows(i).Cells(Type_Label).Value Is Nothing Then
                            ' Each report flag becomes a "0" or "1" string. An empty cell, or one
                            ' that compares equal to False (which includes 0), gives "0"; any
                            ' other value gives "1".
                            Medadmin = "0"
                        ElseIf PrintAll_DGV.Rows(i).Cells(Type_Label).Value = False Then
                            Medadmin = "0"
                        Else
                            Medadmin = "1"
                        End If
                        If PrintAll_DGV.Rows(i).Cells("MAR").Value Is Nothing Then
                            MedAdminmar = "0"
                        ElseIf PrintAll_DGV.Rows(i).Cells("MAR").Value = False Then
                            MedAdminmar = "0"
                        Else
                            MedAdminmar = "1"
                        End If
                        If PrintAll_DGV.Rows(i).Cells("POS").Value Is Nothing Then
                            MedAdminpos = "0"
                        ElseIf PrintAll_DGV.Rows(i).Cells("POS").Value = False Then
                            MedAdminpos = "0"
                        Else
                            MedAdminpos = "1"
                        End If
                        If PrintAll_DGV.Rows(i).Cells("MDC").Value Is Nothing Then
                            MedAdminmdc = "0"
                        ElseIf PrintAll_DGV.Rows(i).Cells("MDC").Value = False Then
                            MedAdminmdc = "0"
                        Else
                            MedAdminmdc = "1"
                        End If
                        If PrintAll_DGV.Rows(i).Cells("MVR").Value Is Nothing Then
                            MedAdminmvr = "0"
                        ElseIf PrintAll_DGV.Rows(i).Cells("MVR").Value = False Then
                            MedAdminmvr = "0"
                        Else
                            MedAdminmvr = "1"
                        End If
                        If PrintAll_DGV.Rows(i).Cells("RXLIST").Value Is Nothing Then
                            MedAdminRxList = "0"
                        ElseIf PrintAll_DGV.Rows(i).Cells("RXLIST").Value = False Then
                            MedAdminRxList = "0"
                        Else
                            MedAdminRxList = "1"
                        End If
                        If PrintAll_DGV.Rows(i).Cells("PROFILE").Value Is Nothing Then
                            MedAdminProfile = "0"
                        ElseIf PrintAll_DGV.Rows(i).Cells("PROFILE").Value = False Then
                            MedAdminProfile = "0"
                        Else
                            MedAdminProfile = "1"
                        End If
                        If PrintAll_DGV.Rows(i).Cells("SHEET").Value Is Nothing Then
                            MedADminSheet = "0"
                        ElseIf PrintAll_DGV.Rows(i).Cells("SHEET").Value = False Then
                            MedADminSheet = "0"
                        Else
                            MedADminSheet = "1"
                        End If

                        If PrintAll_DGV.Rows(i).Cells("MFR").Value Is Nothing Then
                            MedAdminMFR = "0"
                        ElseIf PrintAll_DGV.Rows(i).Cells("MFR").Value = False Then
                            MedAdminMFR = "0"
                        Else
                            MedAdminMFR = "1"
                        End If
                        If PrintAll_DGV.Rows(i).Cells("CDR").Value Is Nothing Then
                            MedAdminCDR = "0"
                        ElseIf PrintAll_DGV.Rows(i).Cells("CDR").Value = False Then
                            MedAdminCDR = "0"
                        Else
                            MedAdminCDR = "1"
                        End If
                        If PrintAll_DGV.Rows(i).Cells("MOR").Value Is Nothing Then
                            MedADminMOR = "0"
                        ElseIf PrintAll_DGV.Rows(i).Cells("MOR").Value = False Then
                            MedADminMOR = "0"
                        Else
                            MedADminMOR = "1"
                        End If
                        If PrintAll_DGV.Rows(i).Cells("POC").Value Is Nothing Then
                            MedAdminPOC = "0"
                        ElseIf PrintAll_DGV.Rows(i).Cells("POC").Value = False Then
                            MedAdminPOC = "0"
                        Else
                            MedAdminPOC = "1"
                        End If
                        ' The text flag is always "0" here, and the label type is fixed at
                        ' primary.
                        MedADminText = "0"
                        MedAdminLabelType = "0" '0 = primary label
                        ' The blank-MAR flag comes from the form's Gen_Empty_MAR checkbox, so
                        ' every patient in this run gets the same value.
                        If Gen_Empty_MAR.Checked = True Then
                            MedAdminFill_Blank_MAR = "1"
                        Else
                            MedAdminFill_Blank_MAR = "0"
                        End If
                        ' The patient Tag is a positional, bar-separated record. Split on "|" it
                        ' reads 0 PATIENT, 1 IDNO, 2 label, 3 MAR, 4 POS, 5 MDC, 6 MVR, 7 last
                        ' name, 8 first name, 9 PID, 10 RXLIST, 11 PROFILE, 12 SHEET, 13 MFR, 14
                        ' CDR, 15 text, 16 MOR, 17 POC, 18 label type, 19 blank MAR. Any reader of
                        ' this Tag depends on that exact order.
                        treex.Tag = "PATIENT|" & PrintAll_DGV.Rows(i).Cells("IDNO").Value.ToString & "|" & Medadmin & "|" & MedAdminmar & "|" & MedAdminpos & "|" & MedAdminmdc & "|" & MedAdminmvr & "|"
                        treex.Tag &= PrintAll_DGV.Rows(i).Cells("LASTNAME").Value.ToString & "|"
                        treex.Tag &= PrintAll_DGV.Rows(i).Cells("FIRSTNAME").Value.ToString & "|"
                        treex.Tag &= PrintAll_DGV.Rows(i).Cells("PID").Value.ToString & "|"
                        treex.Tag &= MedAdminRxList & "|" & MedAdminProfile & "|" & MedADminSheet & "|" & MedAdminMFR & "|" & MedAdminCDR & "|" & MedADminText & "|" & MedADminMOR & "|" & MedAdminPOC & "|" & MedAdminLabelType & "|" & MedAdminFill_Blank_MAR
                        Med_Selection.TreeView1.Nodes.Add(treex)
                    End If
                End If
            Next i
            ' The date range and fill date are copied into Med_Selection, so it works on the same
            ' window used above to decide RELEASE or HOLD.
            Med_Selection.Start_Date.Value = Start_Date.Value
            Med_Selection.Num_Days.Value = Num_Days.Value
            Med_Selection.Fill_Date.Value = Fill_Date.Value

            'While checking events change time reset
            If Main_Module.Config.Common.Security_Auto_Logoff > 0 Then Set_All_change_Handlers(Med_Selection, AddressOf Main_Info_Changed, AddressOf Main_Info_Changed, AddressOf Main_Info_Changed, AddressOf Main_Info_Changed, AddressOf Main_Info_Changed)
            ' When auto-logoff is on, Main_Info_Changed has just been hooked into Med_Selection so
            ' that activity there counts. The handlers are removed after the modal dialog returns,
            ' whatever the setting.
            Dim X As DialogResult = Med_Selection.ShowDialog
            Remove_All_change_Handlers(Med_Selection, AddressOf Main_Info_Changed, AddressOf Main_Info_Changed, AddressOf Main_Info_Changed, AddressOf Main_Info_Changed, AddressOf Main_Info_Changed)
            ' OK from Med_Selection closes this dialog too. Re-hooking PrintInfo afterwards hands
            ' the auto-logoff watch back to it.
            If X = Windows.Forms.DialogResult.OK Then Me.Close()
            If Main_Module.Config.Common.Security_Auto_Logoff > 0 Then Set_All_change_Handlers(PrintInfo, AddressOf Main_Info_Changed, AddressOf Main_Info_Changed, AddressOf Main_Info_Changed, AddressOf Main_Info_Changed, AddressOf Main_Info_Changed)
            ' The connection is closed only on this path; the Dispose below runs whether or not
            ' the connection opened.
            Conx3.Conn.Close()
        End If
        Conx3.Dispose()
    End Sub

    ''' <summary>
    ''' The menu item's Tag holds the facility id. Only the grid cell is normalised (upper-cased and
    ''' trimmed), so the Tag must already be in that form for rows to match.
    ''' </summary>
    Private Sub SelectFacility_Click(sender As ToolStripMenuItem, e As EventArgs)
        If sender.Checked Then
            ' PatientList is indexed by grid row position, so it needs an entry for every row and
            ' must stay aligned with the grid order.
            For i = 0 To PrintAll_DGV.RowCount - 1
                If PrintAll_DGV.Rows(i).Cells("FACILITY_ID").Value.ToString.ToUpper.Trim = sender.Tag Then
                    PrintAll_DGV.Rows(i).Selected = True
                    PrintAll_DGV.Rows(i).Cells(Type_Label).Value = 1
                    PatientList(i) = True
                End If
            Next
            OK_Button.Enabled = True
            Print_SElect_Btn.Enabled = True
        Else
            ' Unchecking clears only this facility's rows. Both buttons are then switched off and
            ' come back on if any PatientList entry, from any facility, is still True. For
            ' example, with facilities A and B both ticked, unticking A leaves B's patients
            ' selected, so the buttons stay enabled.
            For i = 0 To PrintAll_DGV.RowCount - 1
                If PrintAll_DGV.Rows(i).Cells("FACILITY_ID").Value.ToString.ToUpper.Trim = sender.Tag Then
                    PrintAll_DGV.Rows(i).Selected = False
                    PrintAll_DGV.Rows(i).Cells(Type_Label).Value = 0
                    PatientList(i) = False
                End If
            Next
            OK_Button.Enabled = False
            Print_SElect_Btn.Enabled = False
            For i = 0 To PrintAll_DGV.RowCount - 1
                If PatientList(i) = True Then
                    OK_Button.Enabled = True
                    Print_SElect_Btn.Enabled = True
                    Exit For
                End If
            Next
        End If
        ' Set_buttons runs after either branch, once PatientList and the button states are
        ' settled.
        Set_buttons()
    End Sub

    ''' <summary>
    ''' Chk_Fac_Label sits 5 px below FacilityCListBox at its left edge. Each checked report menu
    ''' item places its facility checkbox in the next free slot and shows its grid column. Each
    ''' unchecked item hides both and takes no slot.
    ''' </summary>
    Public Sub Set_CheckBox_Loc()
        Dim NxtLoc As Point
        Dim WW As Integer
        ' WW starts with the label column's width and adds the width of each report column made
        ' visible below.
        WW = PrintAll_DGV.Columns(Type_Label).Width
        Dim I As Integer
        For I = 0 To PrintAll_DGV.Columns.Count - 1
            If PrintAll_DGV.Columns(I).Visible = True Then
                If PrintAll_DGV.Columns(I).Name = Type_Label Then
                    Exit For
                End If
            End If
        Next I

        NxtLoc.X = FacilityCListBox.Location.X
        NxtLoc.Y = FacilityCListBox.Location.Y + FacilityCListBox.Height + 5
        Dim y As Integer = NxtLoc.Y
        Chk_Fac_Label.Location = NxtLoc
        ' The label column is always shown, whatever the menu state.
        PrintAll_DGV.Columns(Type_Label).Visible = True
        ' The slot order is fixed by the order of these blocks: MAR, MOR, POS, POC, MDC, MVR,
        ' RxList, Profile, MFR, PRN sheet, CDR.
        If MedAdminReportMARToolStripMenuItem.Checked Then
            ' Slots are 60 px apart. A step that would pass 150 px right of the list's left edge
            ' wraps back to that edge, 21 px lower. From left edge L the label sits at L and the
            ' next slots fall at L+60 and L+120, then the next one wraps to L on a new row, giving
            ' three slots per row.
            If (NxtLoc.X + 60) > (FacilityCListBox.Location.X + 150) Then
                NxtLoc.X = FacilityCListBox.Location.X
                NxtLoc.Y += 21
            Else
                NxtLoc.X += 60
            End If
            Chk_Fac_MAR.Location = NxtLoc
            Chk_Fac_MAR.Visible = True
            PrintAll_DGV.Columns("MAR").Visible = True
            WW += PrintAll_DGV.Columns("MAR").Width
        Else
            Chk_Fac_MAR.Visible = False
            PrintAll_DGV.Columns("MAR").Visible = False
        End If
        If MOR_ToolStripMenuItem.Checked Then
            If (NxtLoc.X + 60) > (FacilityCListBox.Location.X + 150) Then
                NxtLoc.X = FacilityCListBox.Location.X
                NxtLoc.Y += 21
            Else
                NxtLoc.X += 60
            End If
            Chk_Fac_MOR.Location = NxtLoc
            Chk_Fac_MOR.Visible = True
            PrintAll_DGV.Columns("MOR").Visible = True
            WW += PrintAll_DGV.Columns("MOR").Width
        Else
            Chk_Fac_MOR.Visible = False
            PrintAll_DGV.Columns("MOR").Visible = False
        End If
        If PhysORderSheetPOSToolStripMenuItem.Checked Then
            If (NxtLoc.X + 60) > (FacilityCListBox.Location.X + 150) Then
                NxtLoc.X = FacilityCListBox.Location.X
                NxtLoc.Y += 21
            Else
                NxtLoc.X += 60
            End If
            Chk_Fac_POS.Location = NxtLoc
            Chk_Fac_POS.Visible = True
            PrintAll_DGV.Columns("POS").Visible = True
            WW += PrintAll_DGV.Columns("POS").Width
        Else
            Chk_Fac_POS.Visible = False
            PrintAll_DGV.Columns("POS").Visible = False
        End If
        If POC_ToolStripMenuItem.Checked Then
            If (NxtLoc.X + 60) > (FacilityCListBox.Location.X + 150) Then
                NxtLoc.X = FacilityCListBox.Location.X
                NxtLoc.Y += 21
            Else
                NxtLoc.X += 60
            End If
            Chk_Fac_POC.Location = NxtLoc
            Chk_Fac_POC.Visible = True
            PrintAll_DGV.Columns("POC").Visible = True
            WW += PrintAll_DGV.Columns("POC").Width
        Else
            Chk_Fac_POC.Visible = False
            PrintAll_DGV.Columns("POC").Visible = False
        End If
        If MedDeliveryChecklistMDCToolStripMenuItem.Checked Then
            If (NxtLoc.X + 60) > (FacilityCListBox.Location.X + 150) Then
                NxtLoc.X = FacilityCListBox.Location.X
                NxtLoc.Y += 21
            Else
                NxtLoc.X += 60
            End If
            Chk_Fac_MDC.Visible = True
            Chk_Fac_MDC.Location = NxtLoc
            PrintAll_DGV.Columns("MDC").Visible = True
            WW += PrintAll_DGV.Columns("MDC").Width
        Else
            Chk_Fac_MDC.Visible = False
            PrintAll_DGV.Columns("MDC").Visible = False
        End If
        If MedVerifReportMVRToolStripMenuItem.Checked Then
            If (NxtLoc.X + 60) > (FacilityCListBox.Location.X + 150) Then
                NxtLoc.X = FacilityCListBox.Location.X
                NxtLoc.Y += 21
            Else
                NxtLoc.X += 60
            End If
            Chk_Fac_MVR.Location = NxtLoc
            Chk_Fac_MVR.Visible = True
            PrintAll_DGV.Columns("MVR").Visible = True
            WW += PrintAll_DGV.Columns("MVR").Width
        Else
            Chk_Fac_MVR.Visible = False
            PrintAll_DGV.Columns("MVR").Visible = False
        End If
        If RxListRxLstToolStripMenuItem.Checked Then
            If (NxtLoc.X + 60) > (FacilityCListBox.Location.X + 150) Then
                NxtLoc.X = FacilityCListBox.Location.X
                NxtLoc.Y += 21
            Else
                NxtLoc.X += 60
            End If
            Chk_Fac_RxList.Location = NxtLoc
            Chk_Fac_RxList.Visible = True
            PrintAll_DGV.Columns("RXLIST").Visible = True
            WW += PrintAll_DGV.Columns("RXLIST").Width
        Else
            Chk_Fac_RxList.Visible = False
            PrintAll_DGV.Columns("RXLIST").Visible = False
        End If
        If ProfileReportToolStripMenuItem.Checked Then
            If (NxtLoc.X + 60) > (FacilityCListBox.Location.X + 150) Then
                NxtLoc.X = FacilityCListBox.Location.X
                NxtLoc.Y += 21
            Else
                NxtLoc.X += 60
            End If
            Chk_Fac_Profile.Visible = True
            Chk_Fac_Profile.Location = NxtLoc
            PrintAll_DGV.Columns("PROFILE").Visible = True
            WW += PrintAll_DGV.Columns("PROFILE").Width
        Else
            Chk_Fac_Profile.Visible = False
            PrintAll_DGV.Columns("PROFILE").Visible = False
        End If
        If MedicationForecastToolStripMenuItem.Checked Then
            If (NxtLoc.X + 60) > (FacilityCListBox.Location.X + 150) Then
                NxtLoc.X = FacilityCListBox.Location.X
                NxtLoc.Y += 21
            Else
                NxtLoc.X += 60
            End If
            Chk_Fac_Med_ForeCast.Visible = True
            Chk_Fac_Med_ForeCast.Location = NxtLoc
            PrintAll_DGV.Columns("MFR").Visible = True
            WW += PrintAll_DGV.Columns("MFR").Width
        Else
            Chk_Fac_Med_ForeCast.Visible = False
            PrintAll_DGV.Columns("MFR").Visible = False
        End If
        If PRNSheetToolStripMenuItem.Checked Then
            If (NxtLoc.X + 60) > (FacilityCListBox.Location.X + 150) Then
                NxtLoc.X = FacilityCListBox.Location.X
                NxtLoc.Y += 21
            Else
                NxtLoc.X += 60
            End If
            Chk_Fac_PRN_Sheet.Visible = True
            Chk_Fac_PRN_Sheet.Location = NxtLoc
            PrintAll_DGV.Columns("SHEET").Visible = True
            WW += PrintAll_DGV.Columns("SHEET").Width
        Else
            Chk_Fac_PRN_Sheet.Visible = False
            PrintAll_DGV.Columns("SHEET").Visible = False
        End If
        If ControlledDrugReportCDRToolStripMenuItem.Checked Then
            If (NxtLoc.X + 60) > (FacilityCListBox.Location.X + 150) Then
                NxtLoc.X = FacilityCListBox.Location.X
                NxtLoc.Y += 21
            Else
                NxtLoc.X += 60
            End If
            Chk_Fac_Ctrl_Drug.Visible = True
            Chk_Fac_Ctrl_Drug.Location = NxtLoc
            PrintAll_DGV.Columns("CDR").Visible = True
            WW += PrintAll_DGV.Columns("CDR").Width
        Else
            Chk_Fac_Ctrl_Drug.Visible = False
            PrintAll_DGV.Columns("CDR").Visible = False
        End If
        ' With no facilities listed, the list and every facility checkbox, the label one included,
        ' are hidden, overriding the visibility set above. The grid columns keep the state set
        ' above.
        If FacilityCListBox.Items.Count = 0 Then
            FacilityCListBox.Visible = False
            Chk_Fac_MAR.Visible = False
            Chk_Fac_POS.Visible = False
            Chk_Fac_MDC.Visible = False
            Chk_Fac_MVR.Visible = False
            Chk_Fac_RxList.Visible = False
            Chk_Fac_Profile.Visible = False
            Chk_Fac_PRN_Sheet.Visible = False
            Chk_Fac_Med_ForeCast.Visible = False
            Chk_Fac_Ctrl_Drug.Visible = False
            Chk_Fac_MOR.Visible = False
            Chk_Fac_POC.Visible = False
            Chk_Fac_Label.Visible = False
        Else
            FacilityCListBox.Visible = True
            Chk_Fac_Label.Visible = True
        End If
        If FacilityCListBox.Items.Count = 0 Then
            FacilityCListBox.Visible = False
            Chk_Fac_MAR.Visible = False
            Chk_Fac_POS.Visible = False
            Chk_Fac_MDC.Visible = False
            Chk_Fac_MVR.Visible = False
            Chk_Fac_RxList.Visible = False
            Chk_Fac_Profile.Visible = False
            Chk_Fac_PRN_Sheet.Visible = False
            Chk_Fac_Med_ForeCast.Visible = False
            Chk_Fac_Ctrl_Drug.Visible = False
            Chk_Fac_MOR.Visible = False
            Chk_Fac_POC.Visible = False
            Chk_Fac_Label.Visible = False
        Else
            FacilityCListBox.Visible = True
            Chk_Fac_Label.Visible = True
        End If
    End Sub

End Class
