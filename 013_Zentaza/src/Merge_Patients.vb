''' <summary>
''' A form that finds patients who share last name, first name and birthdate, shows each such group
''' as a checkable node, and merges the checked groups into the lowest IDNO of each group. It moves
''' or deletes the medication rows of the patient being removed as it goes. Load_TreeView builds the
''' list from a grouped query and runs again after every merge or cleanup. The AfterCheck handler is
''' attached by code rather than by a Handles clause, so bulk check changes can detach it and then
''' call Set_Delete_Button once. Button1 runs a cleanup chain: blank meds first, then expired meds,
''' then duplicate expired meds, then patients left with no meds.
''' </summary>
Public Class Merge_Patients

    ''' <summary>
    ''' Each checked group is merged one step at a time, always folding the highest IDNO into the
    ''' next highest. For example, IDNOs 5, 9 and 12 are merged as 12 into 9 and then 9 into 5, so
    ''' only patient 5 remains. Each step builds all of its SQL in Cmd_List first, then resolves
    ''' pill-number placeholders, and only then executes the commands.
    ''' </summary>
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Dim Cmn_SQL As New SQL_Cls.SQL_Connectors(1)

        Dim RtrnStr() As String
        Dim Cur_Pos As Integer
        Dim Node_Pos As Integer
        Dim Cmd_Pos As Integer
        Dim Total_Records As Integer
        Dim Cur_Name As String = ""
        Dim IDNO_List As List(Of Integer) = New List(Of Integer)
        Dim Med_Info1 As Med_Info_Struc
        Dim Med_Info2 As Med_Info_Struc
        Dim Cmd_List As List(Of String) = New List(Of String)

        ProgressBar1.Visible = True
        'Calculate total number of records
        Cur_Pos = 0
        ' Field 3 of each checked Tag is the group's row count from Load_TreeView. Those counts
        ' are summed to scale the progress bar.
        Total_Records = 0
        For Node_Pos = 0 To TreeView1.Nodes.Count - 1
            If TreeView1.Nodes(Node_Pos).Checked Then
                ' The Tag layout is last|first|birthdate|count, so indexes 0 to 3 are read
                ' throughout.
                RtrnStr = Split(TreeView1.Nodes(Node_Pos).Tag, "|")
                Total_Records = Total_Records + CInt(RtrnStr(3))
            End If
        Next

        ProgressBar1.Value = 0
        ProgressBar1.Visible = True


        If Common.OpenConnection2(Cmn_SQL.Conn, Common.Manual_Interface_DataBase, True, True) Then
            For Node_Pos = 0 To TreeView1.Nodes.Count - 1
                If TreeView1.Nodes(Node_Pos).Checked Then
                    RtrnStr = Split(TreeView1.Nodes(Node_Pos).Tag, "|")

                    Cmn_SQL.Cmd.CommandText = " SELECT IDNO FROM PATIENT"
                    ' Single quotes are doubled so that a name containing an apostrophe stays
                    ' inside the SQL literal.
                    Cmn_SQL.Cmd.CommandText &= " WHERE LASTNAME = '" & RtrnStr(0).ToString.Replace("'", "''") & "'"
                    Cmn_SQL.Cmd.CommandText &= " AND FIRSTNAME = '" & RtrnStr(1).ToString.Replace("'", "''") & "'"
                    Cmn_SQL.Cmd.CommandText &= " AND BIRTHDATE = '" & RtrnStr(2).ToString.Replace("'", "''") & "'"

                    Cur_Name = "("
                    IDNO_List.Clear()

                    Cmn_SQL.Rdr = Cmn_SQL.Cmd.ExecuteReader
                    While Cmn_SQL.Rdr.Read
                        Cur_Name &= Cmn_SQL.Rdr(0).ToString & ","
                        IDNO_List.Add(Cmn_SQL.Rdr(0))
                    End While
                    Cmn_SQL.Rdr.Close()
                    Cur_Name = Cur_Name.TrimEnd(",") & ")"
                    ' After an ascending sort the lowest IDNO sits at index 0 and is never the
                    ' source of a merge, so it is the patient that survives.
                    IDNO_List.Sort()

                    ' The loop ends when one IDNO is left, so a group whose lookup returns zero or
                    ' one rows changes nothing.
                    Do While IDNO_List.Count > 1
                        Cmd_List.Clear()

                        ' The source is always the last list entry and the target the entry just
                        ' before it.
                        Cmn_SQL.Cmd.CommandText = " SELECT PILL_NO FROM MEDS WHERE IDNO = " & IDNO_List.Item(IDNO_List.Count - 1).ToString
                        Cmn_SQL.Rdr = Cmn_SQL.Cmd.ExecuteReader
                        While Cmn_SQL.Rdr.Read
                            Med_Info1 = Common.Read_Current_Med(IDNO_List.Item(IDNO_List.Count - 1), Cmn_SQL.Rdr(0))
                            ' Med_Info2 starts as a reset record pointed at the target patient and
                            ' carries only NAME and NDC. Search_Med therefore looks for the same
                            ' medicine on the target, and a Med_No of -1 means no match was found.
                            Med_Info2 = Cmn_NonSQL.Reset_Med_Info
                            Med_Info2.IDNO = IDNO_List.Item(IDNO_List.Count - 2)
                            Med_Info2.NAME = Med_Info1.NAME
                            Med_Info2.NDC = Med_Info1.NDC

                            Med_Info2 = Common.Search_Med(Med_Info2, Config.Common.Interface_Name)

                            If Med_Info2.Med_No = -1 Then
                                ' With no match on the target, the source row is re-keyed to the
                                ' target. Its pill number is the placeholder |NEXT_PILL|target|,
                                ' which is resolved later.
                                Cmd_List.Add("UPDATE MEDS SET IDNO = " & IDNO_List.Item(IDNO_List.Count - 2).ToString & ", PILL_NO = |NEXT_PILL|" & IDNO_List.Item(IDNO_List.Count - 2).ToString & "| WHERE IDNO = " & IDNO_List.Item(IDNO_List.Count - 1).ToString & " And PILL_NO = " & Cmn_SQL.Rdr(0).ToString)
                            ElseIf Med_Info1.RXNO = Med_Info2.RXNO And Med_Info1.NDC = Med_Info2.NDC And (Med_Info1.NDC.Trim.Length > 0 Or Med_Info1.RXNO.Trim.Length > 0) Then
                                ' A matching RXNO and NDC, with at least one of them non-blank,
                                ' makes the source row a plain duplicate, so it is dropped.
                                Cmd_List.Add("DELETE FROM MEDS WHERE IDNO = " & IDNO_List.Item(IDNO_List.Count - 1).ToString & " And PILL_NO = " & Cmn_SQL.Rdr(0).ToString)
                            ElseIf Med_Info1.NDC = Med_Info2.NDC And Med_Info1.INTAKE_Code = Med_Info2.INTAKE_Code And Med_Info1.NDC.Trim.Length > 0 Then
                                ' The higher RXNO wins. When both values are numeric they compare
                                ' by value, otherwise as strings. For example, "100" against "99"
                                ' counts as higher numerically, but would lose as text.
                                If If(IsNumeric(Med_Info1.RXNO) And IsNumeric(Med_Info2.RXNO), Val(Med_Info1.RXNO) > Val(Med_Info2.RXNO), Med_Info1.RXNO > Med_Info2.RXNO) Then
                                    Cmd_List.Add("UPDATE MEDS Set IDNO = " & IDNO_List.Item(IDNO_List.Count - 2).ToString & ", PILL_NO = |NEXT_PILL|" & IDNO_List.Item(IDNO_List.Count - 2).ToString & "| WHERE IDNO = " & IDNO_List.Item(IDNO_List.Count - 1).ToString & " And PILL_NO = " & Cmn_SQL.Rdr(0).ToString)
                                    ' The source row moves over, and the target's older copy,
                                    ' found by Search_Med as Med_No, is removed.
                                    Cmd_List.Add("DELETE FROM MEDS WHERE IDNO = " & IDNO_List.Item(IDNO_List.Count - 2).ToString & " And PILL_NO = " & Med_Info2.Med_No.ToString)
                                Else
                                    Cmd_List.Add("DELETE FROM MEDS WHERE IDNO = " & IDNO_List.Item(IDNO_List.Count - 1).ToString & " And PILL_NO = " & Cmn_SQL.Rdr(0).ToString)
                                End If
                            ElseIf Med_Info1.NDC.Trim.Length = 0 And Med_Info1.NAME = Med_Info2.NAME And Med_Info1.INTAKE_Code = Med_Info2.INTAKE_Code Then
                                If If(IsNumeric(Med_Info1.RXNO) And IsNumeric(Med_Info2.RXNO), Val(Med_Info1.RXNO) > Val(Med_Info2.RXNO), Med_Info1.RXNO > Med_Info2.RXNO) Then
                                    Cmd_List.Add("UPDATE MEDS Set IDNO = " & IDNO_List.Item(IDNO_List.Count - 2).ToString & ", PILL_NO = |NEXT_PILL|" & IDNO_List.Item(IDNO_List.Count - 2).ToString & "| WHERE IDNO = " & IDNO_List.Item(IDNO_List.Count - 1).ToString & " And PILL_NO = " & Cmn_SQL.Rdr(0).ToString)
                                    Cmd_List.Add("DELETE FROM MEDS WHERE IDNO = " & IDNO_List.Item(IDNO_List.Count - 2).ToString & " And PILL_NO = " & Med_Info2.Med_No.ToString)
                                Else
                                    Cmd_List.Add("DELETE FROM MEDS WHERE IDNO = " & IDNO_List.Item(IDNO_List.Count - 1).ToString & " And PILL_NO = " & Cmn_SQL.Rdr(0).ToString)
                                End If
                            Else
                                ' A found match that fits none of the duplicate rules is still
                                ' moved, so both rows end up under the target.
                                Cmd_List.Add("UPDATE MEDS Set IDNO = " & IDNO_List.Item(IDNO_List.Count - 2).ToString & ", PILL_NO = |NEXT_PILL|" & IDNO_List.Item(IDNO_List.Count - 2).ToString & "| WHERE IDNO = " & IDNO_List.Item(IDNO_List.Count - 1).ToString & " And PILL_NO = " & Cmn_SQL.Rdr(0).ToString)
                            End If
                        End While
                        Cmn_SQL.Rdr.Close()

                        ' The patient delete is queued last so that it runs after every move or
                        ' delete of that IDNO's meds.
                        Cmd_List.Add("DELETE FROM PATIENT WHERE IDNO = " & IDNO_List.Item(IDNO_List.Count - 1).ToString)

                        For Cmd_Pos = 0 To Cmd_List.Count - 1
                            ' A move command splits on "|" into exactly four parts, for example
                            ' "...PILL_NO = ", "NEXT_PILL", "9", " WHERE ...". Part 2 is the
                            ' target IDNO. Commands without a placeholder split into one part and
                            ' are left as they are.
                            RtrnStr = Split(Cmd_List(Cmd_Pos), "|")
                            If RtrnStr.Length = 4 Then
                                Cmd_List(Cmd_Pos) = Cmd_List(Cmd_Pos).Replace("|NEXT_PILL", "")
                                ' Once "|NEXT_PILL" is removed, "|9|" remains and is replaced by
                                ' the number from Get_Next_Pill_No for that IDNO. Every
                                ' placeholder in the step is resolved in this pass, before any
                                ' command in the list runs.
                                Cmd_List(Cmd_Pos) = Cmd_List(Cmd_Pos).Replace("|" & RtrnStr(2) & "|", Common.Get_Next_Pill_No(RtrnStr(2)).ToString)
                            End If
                        Next

                        ' Commands run in the order they were queued on the connection opened
                        ' above.
                        For Cmd_Pos = 0 To Cmd_List.Count - 1
                            Cmn_SQL.Cmd.CommandText = Cmd_List(Cmd_Pos)
                            Cmn_SQL.Cmd.ExecuteNonQuery()
                        Next

                        ' Dropping the source makes the current target the source for the next
                        ' pass.
                        IDNO_List.RemoveAt(IDNO_List.Count - 1)

                        Cur_Pos += 1

                        ' The floating division is converted to the Integer Value. For example, 1
                        ' of 3 gives 33.33, which becomes 33.
                        ProgressBar1.Value = Cur_Pos / Total_Records * 100
                        ' Pumping messages keeps the dialog repainting during long merges.
                        Common.DoEvents()
                    Loop

                End If
            Next

            ProgressBar1.Visible = False
            ProgressBar1.Value = 0
            Cmn_SQL.Conn.Close()
        End If
        Cmn_SQL.Dispose()
        ' Reloading drops the groups that were just merged from the list.
        Call Load_TreeView()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' The loop stops at the first checked node, so tmp_cnt is only ever 0 or 1. It only decides
    ''' whether OK can be pressed.
    ''' </summary>
    Sub Set_Delete_Button()
        Dim cur_pos As Integer
        Dim tmp_cnt As Integer

        tmp_cnt = 0
        For cur_pos = 0 To TreeView1.Nodes.Count - 1
            If TreeView1.Nodes(cur_pos).Checked = True Then
                tmp_cnt += 1
                Exit For
            End If
        Next

        If tmp_cnt > 0 Then
            OK_Button.Enabled = True
        Else
            OK_Button.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' AfterCheck is detached while nodes are cleared and re-added, and reattached at the end.
    ''' Fld_Pos counts rows read. It stays 0 both when there are no duplicate groups and when the
    ''' connection fails, and either way the "no duplicates" text is shown and the tree and
    ''' selection buttons are disabled.
    ''' </summary>
    Public Sub Load_TreeView()
        Dim Cmn_SQL As New SQL_Cls.SQL_Connectors(1)
        Dim Submitter_IDs As List(Of String) = New List(Of String)
        Dim Fld_Pos As Integer
        Dim New_Node As TreeNode

        RemoveHandler TreeView1.AfterCheck, AddressOf Me.TreeView1_AfterCheck

        ProgressBar1.Visible = False
        No_Dup_Txt.Visible = False
        TreeView1.Visible = True

        Submitter_IDs.Clear()

        Fld_Pos = 0

        If Common.OpenConnection2(Cmn_SQL.Conn, Common.Manual_Interface_DataBase, True, True) Then
            TreeView1.Nodes.Clear()

            Cmn_SQL.Cmd.CommandText = " Select DISTINCT LASTNAME, FIRSTNAME, BIRTHDATE, Count(*)"
            Cmn_SQL.Cmd.CommandText &= " FROM patient "
            Cmn_SQL.Cmd.CommandText &= " group by LASTNAME, FIRSTNAME, BIRTHDATE"
            ' Only name and birthdate combinations held by two or more patients are listed.
            Cmn_SQL.Cmd.CommandText &= " having count(*) >= 2 "
            Cmn_SQL.Cmd.CommandText &= " order by lastname, firstname"

            Cmn_SQL.Rdr = Cmn_SQL.Cmd.ExecuteReader

            While Cmn_SQL.Rdr.Read

                Fld_Pos += 1
                Try

                    ' The node text reads like "LAST, FIRST ( 3)", where the number is the group
                    ' size.
                    New_Node = New TreeNode(Cmn_SQL.Rdr(0) & ", " & Cmn_SQL.Rdr(1) & " ( " & Cmn_SQL.Rdr(3).ToString & ")")
                    ' The Tag carries the raw key fields that OK_Button_Click splits on "|".
                    New_Node.Tag = Cmn_SQL.Rdr(0) & "|" & Cmn_SQL.Rdr(1) & "|" & Cmn_SQL.Rdr(2) & "|" & Cmn_SQL.Rdr(3).ToString

                    ' A row that throws while its node is built is skipped silently, but it has
                    ' already been counted in Fld_Pos.
                    TreeView1.Nodes.Add(New_Node)
                Catch ex As Exception

                End Try
            End While

            Cmn_SQL.Rdr.Close()
            Cmn_SQL.Conn.Close()
        End If
        Cmn_SQL.Dispose()

        If Fld_Pos = 0 Then
            No_Dup_Txt.Visible = True
            TreeView1.Visible = False
            All_Meds_Btn.Enabled = False
            Clr_Selection.Enabled = False
        End If

        ' OK stays off until the user checks a node.
        OK_Button.Enabled = False
        Me.Refresh()
        Common.DoEvents()

        AddHandler TreeView1.AfterCheck, AddressOf Me.TreeView1_AfterCheck
    End Sub
    Private Sub Dialog5_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call Load_TreeView()
    End Sub

    ''' <summary>
    ''' Detaching the handler stops Set_Delete_Button from running once per node. It then runs once
    ''' after all nodes are checked.
    ''' </summary>
    Private Sub Select_All_Btn_Click(sender As Object, e As EventArgs) Handles All_Meds_Btn.Click
        Dim Cur_Pos As Integer

        RemoveHandler TreeView1.AfterCheck, AddressOf Me.TreeView1_AfterCheck

        OK_Button.Enabled = False
        For Cur_Pos = 0 To TreeView1.Nodes.Count - 1
            TreeView1.Nodes(Cur_Pos).Checked = True
        Next

        Call Set_Delete_Button()

        AddHandler TreeView1.AfterCheck, AddressOf Me.TreeView1_AfterCheck

    End Sub
    ''' <summary>
    ''' Unchecking everything can only disable OK, so the button is set directly and
    ''' Set_Delete_Button is not called.
    ''' </summary>
    Private Sub Clr_Selecetion_Click(sender As Object, e As EventArgs) Handles Clr_Selection.Click
        Dim Cur_Pos As Integer

        RemoveHandler TreeView1.AfterCheck, AddressOf Me.TreeView1_AfterCheck

        For Cur_Pos = 0 To TreeView1.Nodes.Count - 1
            TreeView1.Nodes(Cur_Pos).Checked = False
        Next

        OK_Button.Enabled = False

        AddHandler TreeView1.AfterCheck, AddressOf Me.TreeView1_AfterCheck

    End Sub


    ''' <summary>
    ''' Only top-level nodes are scanned, and only those whose Tag text is exactly "PATIENT" are
    ''' acted on.
    ''' </summary>
    Private Sub Collapse_Tree_Click(sender As Object, e As EventArgs)
        Dim Cur_Pos As Integer

        For Cur_Pos = 0 To TreeView1.Nodes.Count - 1
            If TreeView1.Nodes(Cur_Pos).Tag.ToString = "PATIENT" Then
                TreeView1.Nodes(Cur_Pos).Collapse()
            End If
        Next
    End Sub

    ''' <summary>
    ''' This uses the same top-level "PATIENT" tag filter as the collapse routine.
    ''' </summary>
    Private Sub Expand_Tree_Click(sender As Object, e As EventArgs)
        Dim Cur_Pos As Integer

        For Cur_Pos = 0 To TreeView1.Nodes.Count - 1
            If TreeView1.Nodes(Cur_Pos).Tag.ToString = "PATIENT" Then
                TreeView1.Nodes(Cur_Pos).Expand()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Every single check change recomputes whether OK is enabled.
    ''' </summary>
    Private Sub TreeView1_AfterCheck(sender As Object, e As TreeViewEventArgs)
        Call Set_Delete_Button()
    End Sub


    ''' <summary>
    ''' Deletes non-manual meds whose END_DATE falls more than Retention days before now. For
    ''' example, a Retention of 30 keeps meds that ended within the last 30 days. The rows are read
    ''' into four parallel lists, where the same index means the same row. The connection is closed
    ''' before the per-row deletes run through Delete_Med_By_ID_And_No.
    ''' </summary>
    Sub Cleanup_Expired_Meds(Retention As Integer)
        Dim Cmn_SQL As New SQL_Cls.SQL_Connectors(1)
        Dim IDNO As List(Of Integer) = New List(Of Integer)
        Dim PILL As List(Of Integer) = New List(Of Integer)
        Dim NAME As List(Of String) = New List(Of String)
        Dim MEDS As List(Of String) = New List(Of String)
        Dim Log_No As Integer
        Dim Last_IDNO As Integer
        Dim Rtn_Struc As Import_Return_Struc

        If Common.OpenConnection2(Cmn_SQL.Conn, Common.Manual_Interface_DataBase, True, True) Then
            Cmn_SQL.Cmd = Cmn_SQL.Conn.CreateCommand
            Try
                Cmn_SQL.Cmd.CommandText = "Select T1.IDNO, PILL_NO, RXNO, NAME, LASTNAME, FIRSTNAME FROM MEDS T1, PATIENT T2 "
                ' END_DATE is compared against a 'yyyy-MM-dd' text literal.
                Cmn_SQL.Cmd.CommandText &= " WHERE MANUAL_INPUT = 'N' AND END_DATE < '" & Format(Now.AddDays(Retention * -1), "yyyy-MM-dd") & "'"
                Cmn_SQL.Cmd.CommandText &= " AND T1.IDNO = T2.IDNO "
                ' Ordering by IDNO keeps each patient's rows together, so the log header logic
                ' below opens one header per patient run.
                Cmn_SQL.Cmd.CommandText &= " ORDER BY 1"
                Cmn_SQL.Rdr = Cmn_SQL.Cmd.ExecuteReader
                While Cmn_SQL.Rdr.Read
                    IDNO.Add(Cmn_SQL.Rdr(0))
                    PILL.Add(Cmn_SQL.Rdr(1))
                    MEDS.Add("Rx:" & Cmn_SQL.Rdr(2).ToString.Trim & "  Med:" & Cmn_SQL.Rdr(3).ToString.Trim)
                    NAME.Add(Cmn_SQL.Rdr(4).ToString.Trim & ", " & Cmn_SQL.Rdr(5).ToString.Trim)
                End While
                Cmn_SQL.Rdr.Close()
            Catch ex As Exception

            End Try
            Cmn_SQL.Conn.Close()
        End If
        Cmn_SQL.Dispose()

        Last_IDNO = -1

        ProgressBar1.Visible = True
        ProgressBar1.Value = 0

        For Cur_Pos As Integer = 0 To IDNO.Count - 1
            Rtn_Struc = Common.Delete_Med_By_ID_And_No(IDNO(Cur_Pos), PILL(Cur_Pos))
            ' A row is logged only when exactly one med was deleted.
            If Rtn_Struc.Success And Rtn_Struc.Meds_Affected = 1 Then
                ' Last_IDNO starts at -1 so the first successful row always opens a log header.
                If Last_IDNO <> IDNO(Cur_Pos) Then
                    Log_No = Common.Insert_Log_Reuse(IDNO(Cur_Pos), NAME(Cur_Pos), "Zentaza", "QS1 HL7")
                    Last_IDNO = IDNO(Cur_Pos)
                End If
                Call Common.Insert_Log_Details(Log_No, "DELETE EXPIRED MED", "", MEDS(Cur_Pos), "")
            End If
            ' The value is computed before the loop advances, so the last row shows (n-1)/n of the
            ' bar.
            ProgressBar1.Value = Cur_Pos / IDNO.Count * 100
            Common.DoEvents()

        Next

        IDNO.Clear()
        PILL.Clear()
        NAME.Clear()
        MEDS.Clear()

        ProgressBar1.Visible = False
    End Sub

    ''' <summary>
    ''' Finds non-manual meds that ended before yesterday and appear at least twice for the same
    ''' patient, RXNO, name and NDC. For each group it re-reads every row with that key, chooses one
    ''' row to keep (RetPos) and deletes the rest. The lookup in the second query has no END_DATE or
    ''' MANUAL_INPUT filter, so it also sees the group's other rows.
    ''' </summary>
    Sub Cleanup_Duplicate_Expired_Meds(Retention As Integer)
        Dim Cmn_SQL As New SQL_Cls.SQL_Connectors(1)
        Dim IDNO As List(Of Integer) = New List(Of Integer)
        Dim MEDS As List(Of String) = New List(Of String)
        Dim NAME As List(Of String) = New List(Of String)
        Dim Fld_Pos As Integer

        If Common.OpenConnection2(Cmn_SQL.Conn, Common.Manual_Interface_DataBase, True, True) Then
            Cmn_SQL.Cmd = Cmn_SQL.Conn.CreateCommand
            Try
                Cmn_SQL.Cmd.CommandText = "SELECT T1.IDNO, RXNO, NAME, NDC, LASTNAME, FIRSTNAME, MIN(END_DATE), COUNT(*) FROM MEDS T1, PATIENT T2 "
                Cmn_SQL.Cmd.CommandText &= " WHERE MANUAL_INPUT = 'N' AND END_DATE < '" & Format(Now.AddDays(-1), "yyyy-MM-dd") & "'"
                Cmn_SQL.Cmd.CommandText &= " AND T1.IDNO = T2.IDNO "
                Cmn_SQL.Cmd.CommandText &= " GROUP BY T1.IDNO, RXNO, NAME, NDC"
                Cmn_SQL.Cmd.CommandText &= " HAVING COUNT(*) >= 2"
                Cmn_SQL.Rdr = Cmn_SQL.Cmd.ExecuteReader
                While Cmn_SQL.Rdr.Read
                    IDNO.Add(Cmn_SQL.Rdr(0))
                    ' Only fields 0 to 2 (RXNO, NAME, NDC) are read back from this pipe-joined
                    ' string.
                    MEDS.Add(Cmn_SQL.Rdr(1) & "|" & Cmn_SQL.Rdr(2) & "|" & Cmn_SQL.Rdr(3) & "|" & Cmn_SQL.Rdr(6))
                    NAME.Add(Cmn_SQL.Rdr(4).ToString & ", " & Cmn_SQL.Rdr(5).ToString)
                End While
                Cmn_SQL.Rdr.Close()
            Catch ex As Exception

            End Try

            Dim NewList As List(Of Integer) = New List(Of Integer)

            Dim PriorODate As Date = #1/1/2013#
            Dim PriorEDate As Date = #12/31/2099#
            Dim RetPos As Integer

            Dim RtrnStr() As String
            Dim Fld_Pos1 As Integer
            Dim Log_No As Integer
            Dim Rtn_Struc As Import_Return_Struc
            Dim Rtn_Str As String

            ProgressBar1.Visible = True
            ProgressBar1.Value = 0

            For Fld_Pos = 0 To IDNO.Count - 1

                RtrnStr = Split(MEDS.Item(Fld_Pos), "|")

                PriorODate = #1/1/2013#
                PriorEDate = #12/31/2099#
                ' RetPos of -1 means no keeper has been chosen yet. If the lookup returns no rows,
                ' nothing is removed from NewList and nothing is deleted.
                RetPos = -1

                NewList.Clear()

                Cmn_SQL.Cmd.CommandText = "SELECT PILL_NO, END_DATE, ORIG_RX_DATE, AM_RECEIVED,  PRESCRIBER"
                Cmn_SQL.Cmd.CommandText &= " FROM MEDS WHERE IDNO = " & IDNO.Item(Fld_Pos).ToString
                Cmn_SQL.Cmd.CommandText &= " AND RXNO = '" & RtrnStr(0).Replace("'", "''") & "'"
                Cmn_SQL.Cmd.CommandText &= " AND NAME = '" & RtrnStr(1).Replace("'", "''") & "'"
                Cmn_SQL.Cmd.CommandText &= " AND NDC = '" & RtrnStr(2).Replace("'", "''") & "'"
                ' The first row read, which has the newest ORIG_RX_DATE, becomes the starting
                ' keeper.
                Cmn_SQL.Cmd.CommandText &= " ORDER BY ORIG_RX_DATE DESC"

                Cmn_SQL.Rdr = Cmn_SQL.Cmd.ExecuteReader
                While Cmn_SQL.Rdr.Read
                    NewList.Add(Cmn_SQL.Rdr(0))

                    If RetPos = -1 Then
                        RetPos = Cmn_SQL.Rdr(0)
                        PriorODate = Cmn_NonSQL.Return_Date(Cmn_SQL.Rdr(2))
                        PriorEDate = Cmn_NonSQL.Return_Date(Cmn_SQL.Rdr(1))
                    Else
                        ' A later row with the same end and original dates replaces the keeper
                        ' only if it has AM_RECEIVED or PRESCRIBER filled in. That keeps the more
                        ' complete of two otherwise identical copies.
                        If Cmn_NonSQL.Return_Date(Cmn_SQL.Rdr(1)) = PriorEDate And Cmn_NonSQL.Return_Date(Cmn_SQL.Rdr(2)) = PriorODate Then
                            If Cmn_SQL.Rdr(3).ToString.Trim.Length > 0 Or Cmn_SQL.Rdr(4).ToString.Trim.Length > 0 Then
                                RetPos = Cmn_SQL.Rdr(0)
                            End If
                        ElseIf Cmn_NonSQL.Return_Date(Cmn_SQL.Rdr(1)) < PriorEDate And Cmn_NonSQL.Return_Date(Cmn_SQL.Rdr(2)) > PriorODate Then
                            RetPos = Cmn_SQL.Rdr(0)
                            PriorODate = Cmn_NonSQL.Return_Date(Cmn_SQL.Rdr(2))
                            PriorEDate = Cmn_NonSQL.Return_Date(Cmn_SQL.Rdr(1))
                        End If
                    End If
                End While
                Cmn_SQL.Rdr.Close()

                ' The keeper is removed once, so every remaining pill number in NewList is
                ' deleted.
                For Fld_Pos1 = 0 To NewList.Count - 1
                    If NewList(Fld_Pos1) = RetPos Then
                        NewList.RemoveAt(Fld_Pos1)
                        Exit For
                    End If
                Next

                For Fld_Pos1 = 0 To NewList.Count - 1

                    Rtn_Struc = Common.Delete_Med_By_ID_And_No(IDNO(Fld_Pos), NewList(Fld_Pos1))
                    Rtn_Str = "Rx:" & RtrnStr(0) & "  Med:" & RtrnStr(1)
                    If Rtn_Struc.Success And Rtn_Struc.Meds_Affected = 1 Then
                        ' Each deleted row asks for a header; within two minutes the patient's last one is reused.
                        Log_No = Common.Insert_Log_Reuse(IDNO(Fld_Pos), NAME(Fld_Pos), "Zentaza", "Merge Cleanup")
                        Call Common.Insert_Log_Details(Log_No, "DELETE DUPLICATE MED", "", Rtn_Str, "")
                    End If

                Next

                ' Progress advances once per group, not once per deleted row.
                ProgressBar1.Value = Fld_Pos / IDNO.Count * 100
                Common.DoEvents()

            Next
            Cmn_SQL.Conn.Close()
        End If
        Cmn_SQL.Dispose()
        IDNO.Clear()
        MEDS.Clear()
        ProgressBar1.Visible = False
    End Sub

    ''' <summary>
    ''' Deletes meds with RXNO -1 and an empty NAME, then loads the configuration to get the
    ''' expired-retention days. It then runs both cleanups, each on its own connection. Patients
    ''' without meds are removed last so that those emptied by the cleanups are included.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim Cmn_SQL As New SQL_Cls.SQL_Connectors(1)
        Dim App_Config As Full_Config_Struc
        Dim IDNO As List(Of Integer) = New List(Of Integer)

        If Common.OpenConnection2(Cmn_SQL.Conn, Common.Manual_Interface_DataBase, True, True) Then
            Cmn_SQL.Cmd.CommandText = " DELETE FROM MEDS WHERE RXNO = -1 AND NAME = ''"
            Cmn_SQL.Cmd.ExecuteNonQuery()

            Common.Exec_Load_Config(App_Config, True, False, False, False, -1)
            Call Cleanup_Expired_Meds(App_Config.HL7.Expired_Retention)
            Call Cleanup_Duplicate_Expired_Meds(App_Config.HL7.Expired_Retention)
            Cmn_SQL.Cmd.CommandText = " SELECT IDNO FROM PATIENT WHERE IDNO NOT IN ( SELECT IDNO FROM  MEDS)"
            Cmn_SQL.Rdr = Cmn_SQL.Cmd.ExecuteReader
            ' The IDNOs are collected first, and the reader is closed before the deletes reuse the
            ' same command.
            While Cmn_SQL.Rdr.Read
                IDNO.Add(Cmn_SQL.Rdr(0))
            End While
            Cmn_SQL.Rdr.Close()

            For Cur_Pos As Integer = 0 To IDNO.Count - 1
                Cmn_SQL.Cmd.CommandText = "DELETE FROM PATIENT WHERE IDNO = " & IDNO(Cur_Pos).ToString
                Cmn_SQL.Cmd.ExecuteNonQuery()
            Next
            IDNO.Clear()
            Cmn_SQL.Conn.Close()
        End If

        ' The tree is reloaded even when the connection failed, so the form always reflects the
        ' current table.
        Call Load_TreeView()

        Cmn_SQL.Dispose()
    End Sub
End Class
