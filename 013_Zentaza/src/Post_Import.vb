' Finds patients with duplicate medication rows in MEDS, lets the user tick which rows to delete,
' and deletes them in one transaction. A row counts as a duplicate when its name or its non-empty
' NDC appears at least twice for the same patient. Load_TreeView builds a two-level tree: patient
' nodes tagged "PATIENT", with medication child nodes whose Tag holds pill_no##idno##name##ndc. It
' also fills Med_Exclude with the distinct "ndc, name" pairs. Every routine that changes checks in
' code first detaches TreeView1_AfterCheck and then reattaches it, so those changes do not
' re-enter the handler. Rows coloured OrangeRed are excluded from deletion, and OK_Button_Click
' reloads the tree after deleting.
Imports Common.SQL_Cls
Imports Common
Imports Main_Module.Common


Public Class Post_Import
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click

        Dim Del_SQL_Cmd As New SQL_Connectors(1)
        Dim Processed_Count As Integer
        Dim Records_Found As Integer
        Dim Key_Fields() As String


        ' Shrinks the tree by 50 pixels so the progress bar shown next has room; the height is
        ' restored after the deletes.
        TreeView1.Size = New Size(TreeView1.Size.Width, TreeView1.Size.Height - 50)
        ProgressBar1.Visible = True
        ' Disables the form because Common.DoEvents is called inside the loop, and the user must
        ' not change checks or press buttons while rows are being deleted.
        Me.Enabled = False

        ' A first pass counts the rows to delete so the progress bar can show a percentage. Only
        ' checked children under checked patients are counted, the same rule the delete pass uses.
        Records_Found = 0
        For I = 0 To TreeView1.Nodes.Count - 1
            If TreeView1.Nodes(I).Checked Then
                For K = 0 To TreeView1.Nodes(I).Nodes.Count - 1
                    If TreeView1.Nodes(I).Nodes(K).Checked Then
                        Records_Found = Records_Found + 1
                    End If
                Next
            End If
        Next

        Processed_Count = 0
        If Common.OpenConnection2(Del_SQL_Cmd.Conn, Common.Manual_Interface_DataBase, True, True) Then

            Del_SQL_Cmd.Trx = Del_SQL_Cmd.Conn.BeginTransaction()
            For I = 0 To TreeView1.Nodes.Count - 1
                If TreeView1.Nodes(I).Checked Then
                    For K = 0 To TreeView1.Nodes(I).Nodes.Count - 1
                        If TreeView1.Nodes(I).Nodes(K).Checked Then
                            Processed_Count = Processed_Count + 1
                            ' The Tag was built by Load_TreeView as pill_no##idno##name##ndc, so
                            ' index 0 and index 1 are the key of the MEDS row.
                            Key_Fields = Split(TreeView1.Nodes(I).Nodes(K).Tag.ToString, "##")
                            Del_SQL_Cmd.Cmd.CommandText = " DELETE FROM MEDS"
                            Del_SQL_Cmd.Cmd.CommandText += " WHERE PILL_NO = @PILL_NO"
                            Del_SQL_Cmd.Cmd.CommandText += " AND IDNO = @IDNO"
                            Del_SQL_Cmd.Cmd.Parameters.Clear()
                            Del_SQL_Cmd.Cmd.Parameters.AddWithValue("@PILL_NO", Key_Fields(0).ToString)
                            Del_SQL_Cmd.Cmd.Parameters.AddWithValue("@IDNO", Key_Fields(1).ToString)
                            ' If one delete fails, the exception is swallowed and the loop goes
                            ' on. The remaining deletes still run and are committed together.
                            Try
                                Del_SQL_Cmd.Cmd.ExecuteNonQuery()
                            Catch ex As Exception
                            End Try
                            ' The division gives a Double, which is rounded when assigned to
                            ' Value. For example, with 3 rows the bar goes 33, 67, 100.
                            ' Records_Found cannot be zero here, because this line only runs for a
                            ' counted row.
                            ProgressBar1.Value = (Processed_Count / Records_Found) * 100
                            Common.DoEvents()
                        End If
                    Next
                End If
            Next

            ' All deletes are committed together after the loop.
            Del_SQL_Cmd.Trx.Commit()
            Del_SQL_Cmd.Conn.Close()
        End If
        Del_SQL_Cmd.Dispose()
        Me.Enabled = True
        ' Restores the height rule also used by Dialog5_SizeChanged.
        TreeView1.Height = Me.Height - 40

        ' Rebuilding drops the deleted rows, and any patient who no longer has duplicates, from
        ' the tree.
        Load_TreeView()

    End Sub


    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub


    ''' <summary>
    ''' Enables OK when at least one checked patient has a checked child. Exit For stops at the
    ''' first checked child, so Count counts patients rather than rows.
    ''' </summary>
    Sub Set_Delete_Button()

        Dim Count As Integer

        Count = 0
        For I = 0 To TreeView1.Nodes.Count - 1
            If TreeView1.Nodes(I).Checked Then
                For K = 0 To TreeView1.Nodes(I).Nodes.Count - 1
                    If TreeView1.Nodes(I).Nodes(K).Checked Then
                        Count = Count + 1
                        Exit For
                    End If
                Next
            End If
        Next

        If Count > 0 Then
            OK_Button.Enabled = True
        Else
            OK_Button.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the whole tree and the Med_Exclude list from the database. Three connections are
    ''' used because the patient reader stays open while the per-patient readers run.
    ''' </summary>
    Public Sub Load_TreeView()

        Dim Patient_Cmd As New SQL_Connectors(1)
        Dim Med_Cmd As New SQL_Connectors(1)
        Dim Med_Cmd2 As New SQL_Connectors(1)
        Dim Dup_Count As Integer
        Dim Meds As TreeNode()
        Dim T1 As TreeNode
        Dim Sort_Meds As New List(Of String)
        Dim Med_Cnt As Integer

        ' Detached so that clearing and adding nodes cannot trigger check handling; it is
        ' reattached at the end.
        RemoveHandler TreeView1.AfterCheck, AddressOf TreeView1_AfterCheck

        ProgressBar1.Visible = False
        No_Dup_Txt.Visible = False
        TreeView1.Visible = True
        Med_Exclude.Items.Clear()
        Sort_Meds.Clear()
        Dup_Count = 0
        ' Uses And, not AndAlso, so all three connections are always attempted even when an
        ' earlier one fails.
        If (Common.OpenConnection2(Patient_Cmd.Conn, Common.Manual_Interface_DataBase, True, True) _
                    And Common.OpenConnection2(Med_Cmd.Conn, Common.Manual_Interface_DataBase, True, True) _
                    And Common.OpenConnection2(Med_Cmd2.Conn, Common.Manual_Interface_DataBase, True, True)) Then
            Me.TreeView1.Nodes.Clear()
            ' Finds the patients who have at least two rows with the same name, or at least two
            ' rows with the same non-empty NDC. The condition ndc > '' leaves out both null and
            ' empty NDC. UNION merges patients found by both rules.
            Patient_Cmd.Cmd.CommandText = " select DISTINCT LASTNAME, FIRSTNAME, idno from"
            Patient_Cmd.Cmd.CommandText += " (select name, t1.idno AS IDNO, firstname, lastname,  count(*) as nb"
            Patient_Cmd.Cmd.CommandText += " from meds t1, patient t2"
            Patient_Cmd.Cmd.CommandText += "             where(t1.idno = t2.idno)"
            Patient_Cmd.Cmd.CommandText += " group by name, t1.idno, firstname, lastname"
            Patient_Cmd.Cmd.CommandText += " having count(*) >= 2 ) AS DOUBLES"
            Patient_Cmd.Cmd.CommandText += " uNION"  ' NDC Dups
            Patient_Cmd.Cmd.CommandText += "  select DISTINCT LASTNAME, FIRSTNAME, idno from"
            Patient_Cmd.Cmd.CommandText += " (select NDC, t1.idno AS IDNO, firstname, lastname,  count(*) as nb"
            Patient_Cmd.Cmd.CommandText += " from meds t1, patient t2"
            Patient_Cmd.Cmd.CommandText += " where t1.idno = t2.idno"
            Patient_Cmd.Cmd.CommandText += " and ndc > ''"
            Patient_Cmd.Cmd.CommandText += " group by NDC, t1.idno, firstname, lastname"
            Patient_Cmd.Cmd.CommandText += " having count(*) >= 2 ) AS DOUBLES"
            Patient_Cmd.Cmd.CommandText += " order by lastname, firstname"
            Patient_Cmd.Rdr = Patient_Cmd.Cmd.ExecuteReader
            Do While Patient_Cmd.Rdr.Read
                Dup_Count = Dup_Count + 1
                ' Sums the row counts of all duplicate groups for this patient to size the Meds
                ' array. A name group only counts rows whose NDC is null or not itself duplicated.
                ' For example, rows A/ndc 5, A/ndc 5, B/null and B/null give one NDC group of 2
                ' plus one name group (B) of 2. That sums to 4, so Meds gets bounds 0 to 3.
                Med_Cmd.Cmd.CommandText = "select sum(nb) from ("
                Med_Cmd.Cmd.CommandText += " select name AS DUP, count(*) as nb "
                Med_Cmd.Cmd.CommandText += " from meds"
                Med_Cmd.Cmd.CommandText += " where idno = @IDNO and"
                Med_Cmd.Cmd.CommandText += "       (ndc is null or ndc not in ( select nDC AS DUP from meds"
                Med_Cmd.Cmd.CommandText += "                    where idno = @IDNO and ndc > ''"
                Med_Cmd.Cmd.CommandText += "                    group by nDC"
                Med_Cmd.Cmd.CommandText += "                    having count(*) >= 2)) "
                Med_Cmd.Cmd.CommandText += "      group by name"
                Med_Cmd.Cmd.CommandText += "      having count(*) >= 2"
                Med_Cmd.Cmd.CommandText += " UNION"
                Med_Cmd.Cmd.CommandText += "  select nDC AS DUP, count(*) as nb "
                Med_Cmd.Cmd.CommandText += "  from meds"
                Med_Cmd.Cmd.CommandText += "  where idno = @IDNO"
                Med_Cmd.Cmd.CommandText += "  and ndc > '' "
                Med_Cmd.Cmd.CommandText += "  group by nDC"
                Med_Cmd.Cmd.CommandText += "  having count(*) >= 2) t2"
                Med_Cmd.Cmd.Parameters.Clear()
                Med_Cmd.Cmd.Parameters.AddWithValue("@IDNO", Patient_Cmd.Rdr(2))

                Try
                    ' Anything that throws inside this Try, including an index past the array
                    ' sized here, goes to the Catch. The Catch closes the open readers, sets Meds
                    ' to Nothing and reports the error, so the patient is left out of the tree.
                    ReDim Meds(CInt(Med_Cmd.Cmd.ExecuteScalar() - 1))
                    ' Uses the same grouping as the count query, but returns each duplicate key (a
                    ' name or an NDC) so its rows can be fetched.
                    Med_Cmd.Cmd.CommandText = " select name AS DUP, count(*) as nb from meds"
                    Med_Cmd.Cmd.CommandText += " where idno = @IDNO And "
                    Med_Cmd.Cmd.CommandText += "       (ndc is null or ndc not in ( select nDC AS DUP from meds"
                    Med_Cmd.Cmd.CommandText += "                    where idno = @IDNO and ndc > ''"
                    Med_Cmd.Cmd.CommandText += "                    group by nDC"
                    Med_Cmd.Cmd.CommandText += "                    having count(*) >= 2))"
                    Med_Cmd.Cmd.CommandText += "       group by name"
                    Med_Cmd.Cmd.CommandText += "       having count(*) >= 2"
                    Med_Cmd.Cmd.CommandText += " UNION"
                    Med_Cmd.Cmd.CommandText += " select nDC AS DUP, count(*) as nb from meds"
                    Med_Cmd.Cmd.CommandText += " where idno = @IDNO"
                    Med_Cmd.Cmd.CommandText += "  and ndc > '' "
                    Med_Cmd.Cmd.CommandText += " group by nDC"
                    Med_Cmd.Cmd.CommandText += " having count(*) >= 2"
                    Med_Cmd.Rdr = Med_Cmd.Cmd.ExecuteReader
                    Med_Cnt = 0
                    Do While Med_Cmd.Rdr.Read()
                        ' Fetches the rows for one key: rows with that NDC, or rows with that name
                        ' whose NDC is not a duplicated one. This is the same split used when
                        ' counting. Ordering by rxno descending puts the highest rxno first within
                        ' a group, and Flag_Meds_To_Delete keeps the patient's first child
                        ' unchecked.
                        Med_Cmd2.Cmd.CommandText = " select name, ndc, rxno, instructions,pill_no, idno"
                        Med_Cmd2.Cmd.CommandText += " from meds"
                        Med_Cmd2.Cmd.CommandText += " where (ndc = @DUP or name = @DUP and (ndc is null or ndc not in ( select nDC from meds"
                        Med_Cmd2.Cmd.CommandText += "      where idno = @IDNO and ndc > '' group by nDC having count(*) >= 2)))"
                        Med_Cmd2.Cmd.CommandText += " and idno = @IDNO"
                        Med_Cmd2.Cmd.CommandText += " order by ndc, name, rxno desc"
                        Med_Cmd2.Cmd.Parameters.Clear()
                        Med_Cmd2.Cmd.Parameters.AddWithValue("@DUP", CType(Med_Cmd.Rdr(0), Object).ToString)
                        Med_Cmd2.Cmd.Parameters.AddWithValue("@IDNO", Patient_Cmd.Rdr(2))
                        Med_Cmd2.Rdr = Med_Cmd2.Cmd.ExecuteReader
                        Do While Med_Cmd2.Rdr.Read()
                            ' Collects "ndc, name" pairs for Med_Exclude. The node text starts
                            ' with the same two fields, which is what the StartsWith matching
                            ' against excluded items relies on.
                            Sort_Meds.Add(CType(Med_Cmd2.Rdr(1), Object) & ", " & CType(Med_Cmd2.Rdr(0), Object))
                            ' Node text is ndc, name, rxno, instructions, pill_no, idno, joined
                            ' with ", ".
                            Meds(Med_Cnt) = New TreeNode(CType(Med_Cmd2.Rdr(1), Object).ToString & ", " & _
                                                         CType(Med_Cmd2.Rdr(0), Object).ToString & ", " & _
                                                         CType(Med_Cmd2.Rdr(2), Object).ToString & ", " & _
                                                         CType(Med_Cmd2.Rdr(3), Object).ToString & ", " & _
                                                         CType(Med_Cmd2.Rdr(4), Object).ToString & ", " & _
                                                         CType(Med_Cmd2.Rdr(5), Object).ToString)
                            ' Tag layout pill_no##idno##name##ndc: OK_Button_Click reads fields 0
                            ' and 1, and Flag_Meds_To_Delete reads fields 2 and 3.
                            Meds(Med_Cnt).Tag = CType(Med_Cmd2.Rdr(4), Object).ToString & "##" & CType(Med_Cmd2.Rdr(5), Object).ToString & "##" & _
                                                    CType(Med_Cmd2.Rdr(0), Object).ToString & "##" & CType(Med_Cmd2.Rdr(1), Object).ToString
                            Med_Cnt = Med_Cnt + 1
                        Loop
                        Med_Cmd2.Rdr.Close()
                    Loop
                    Med_Cmd.Rdr.Close()
                Catch ex As Exception
                    If Not IsNothing(Med_Cmd2.Rdr) AndAlso Not Med_Cmd2.Rdr.IsClosed Then Med_Cmd2.Rdr.Close()
                    If Not IsNothing(Med_Cmd.Rdr) AndAlso Not Med_Cmd.Rdr.IsClosed Then Med_Cmd.Rdr.Close()
                    Meds = Nothing
                    MsgBox(Patient_Cmd.Rdr(0) & ", " & Patient_Cmd.Rdr(1) & ": " & ex.Message)
                End Try

                If Not IsNothing(Meds) Then
                    Try
                        ' The patient node is created with all its medication nodes as children at
                        ' once.
                        T1 = New TreeNode(Patient_Cmd.Rdr(0) & ", " & Patient_Cmd.Rdr(1), Meds)
                        ' The "PATIENT" tag marks top-level nodes for TreeView1_AfterCheck and the
                        ' expand and collapse buttons.
                        T1.Tag = "PATIENT"
                        Me.TreeView1.Nodes.Add(T1)
                    Catch ex As Exception
                        MsgBox(Patient_Cmd.Rdr(0) & ", " & Patient_Cmd.Rdr(1) & ": " & ex.Message)
                    End Try
                End If

            Loop

            Patient_Cmd.Conn.Close()
            Med_Cmd.Conn.Close()
            Med_Cmd2.Conn.Close()
        End If

        Patient_Cmd.Dispose()
        Med_Cmd.Dispose()
        Med_Cmd2.Dispose()

        ' Dup_Count counts the patient rows read, so it is zero only when the patient query
        ' returned nothing.
        If Dup_Count = 0 Then
            No_Dup_Txt.Visible = True
            TreeView1.Visible = False
            Expand_Tree.Enabled = False
            Collapse_Tree.Enabled = False
            All_Meds_Btn.Enabled = False
            Clr_Selection.Enabled = False
        Else
            ' Sorting and then skipping strings equal to the previous one leaves each "ndc, name"
            ' pair once in Med_Exclude.
            Sort_Meds.Sort()
            Dim Sort_Meds2 As New List(Of String)
            Dim Hold_Str As String
            Hold_Str = ""
            For I = 0 To Sort_Meds.Count - 1
                If Hold_Str <> Sort_Meds(I) Then
                    Sort_Meds2.Add(Sort_Meds(I))
                End If
                Hold_Str = Sort_Meds(I)
            Next
            Med_Exclude.Items.Clear()
            For I = 0 To Sort_Meds2.Count - 1
                Med_Exclude.Items.Add(Sort_Meds2(I))
            Next
        End If

        ' The new tree has nothing checked, so delete starts disabled.
        OK_Button.Enabled = False
        Me.Refresh()
        Common.DoEvents()
        AddHandler TreeView1.AfterCheck, AddressOf TreeView1_AfterCheck

    End Sub

    Private Sub Dialog5_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Load_TreeView()

    End Sub

    ''' <summary>
    ''' Walks the children in order and leaves the first one unchecked. Each later child is checked
    ''' and coloured green when its name (Tag field 2) or NDC (field 3) equals that of the child
    ''' just before it, unless the child is excluded (OrangeRed). Last_Name and First_Name actually
    ''' hold that previous name and NDC, and they are only read from the second child on.
    ''' </summary>
    Private Sub Flag_Meds_To_Delete(Node As TreeNode)

        Dim Last_Name, First_Name As String
        Dim Meds As Object()
        Dim Med_Checked As Boolean

        For I = 0 To Node.Nodes.Count - 1
            Meds = Split(Node.Nodes(I).Tag, "##")
            If I = 0 Then
                Node.Nodes(I).Checked = False
            Else
                ' For example, tags x##7##ASPIRIN##123, y##7##ASPIRIN##123, z##7##IBUPROFEN##
                ' check only y. IBUPROFEN with NDC "" matches neither the name nor "123" of the
                ' row before it. Children that do not match keep whatever check they already had.
                If (Meds(2) = Last_Name Or Meds(3) = First_Name) _
                    And Node.Nodes(I).BackColor <> Color.OrangeRed Then
                    Node.Nodes(I).Checked = True
                    Node.Nodes(I).BackColor = Color.LightGreen
                End If
            End If
            Last_Name = Meds(2)
            First_Name = Meds(3)
        Next
        ' The patient's check is then made to follow whether any child ended up checked.
        Med_Checked = False
        For I = 0 To Node.Nodes.Count - 1
            If Node.Nodes(I).Checked Then
                Med_Checked = True
                Exit For
            End If
        Next
        If Not Med_Checked Then
            Node.Checked = False
        Else
            Node.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' Runs the automatic flagging on every patient with the check handler detached, because
    ''' Flag_Meds_To_Delete sets Checked directly.
    ''' </summary>
    Private Sub All_Meds_Btn_Click(sender As Object, e As EventArgs) Handles All_Meds_Btn.Click

        RemoveHandler TreeView1.AfterCheck, AddressOf TreeView1_AfterCheck

        OK_Button.Enabled = False
        For I = 0 To TreeView1.Nodes.Count - 1
            Flag_Meds_To_Delete(TreeView1.Nodes(I))
        Next

        Set_Delete_Button()

        AddHandler TreeView1.AfterCheck, AddressOf TreeView1_AfterCheck

    End Sub

    ''' <summary>
    ''' Clears every child's check and colour, then re-colours the rows matching items checked in
    ''' Med_Exclude, so exclusions survive unchecking a patient.
    ''' </summary>
    Public Sub Uncheck_Patient_Node(Node As TreeNode)

        For M = 0 To Node.Nodes.Count - 1
            Node.Nodes(M).Checked = False
            Node.Nodes(M).BackColor = Color.Transparent
        Next

        For K = 0 To Med_Exclude.CheckedItems.Count - 1
            For M = 0 To Node.Nodes.Count - 1
                If Node.Nodes(M).Text.StartsWith(Med_Exclude.CheckedItems(K).ToString & ", ") Then
                    Node.Nodes(M).BackColor = Color.OrangeRed
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Clears every patient and child and reapplies exclusion colours. The handler is detached so
    ''' these changes do not cascade.
    ''' </summary>
    Private Sub Clr_Selecetion_Click(sender As Object, e As EventArgs) Handles Clr_Selection.Click

        RemoveHandler TreeView1.AfterCheck, AddressOf TreeView1_AfterCheck

        For I = 0 To TreeView1.Nodes.Count - 1
            Uncheck_Patient_Node(TreeView1.Nodes(I))
            TreeView1.Nodes(I).Checked = False
        Next

        OK_Button.Enabled = False

        AddHandler TreeView1.AfterCheck, AddressOf TreeView1_AfterCheck

    End Sub

    ''' <summary>
    ''' Only top-level nodes carry the "PATIENT" tag, so only patients are collapsed.
    ''' </summary>
    Private Sub Collapse_Tree_Click(sender As Object, e As EventArgs) Handles Collapse_Tree.Click

        For I = 0 To TreeView1.Nodes.Count - 1
            If TreeView1.Nodes(I).Tag.ToString = "PATIENT" Then
                TreeView1.Nodes(I).Collapse()
            End If
        Next

    End Sub

    Private Sub Expand_Tree_Click(sender As Object, e As EventArgs) Handles Expand_Tree.Click

        For I = 0 To TreeView1.Nodes.Count - 1
            If TreeView1.Nodes(I).Tag.ToString = "PATIENT" Then
                TreeView1.Nodes(I).Expand()
            End If
        Next

    End Sub

    ''' <summary>
    ''' Keeps the tree and the exclusion list sized with fixed margins against the form.
    ''' </summary>
    Private Sub Dialog5_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged

        TreeView1.Width = Me.Width - 370
        TreeView1.Height = Me.Height - 40
        Med_Exclude.Height = Me.Height - 310
        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Attached with AddHandler rather than Handles so it can be detached. It detaches itself
    ''' first, because it sets Checked on the parent or the children, and that would otherwise raise
    ''' AfterCheck again.
    ''' </summary>
    Private Sub TreeView1_AfterCheck(sender As Object, e As TreeViewEventArgs)

        Dim Patients_Checked As Boolean

        RemoveHandler TreeView1.AfterCheck, AddressOf TreeView1_AfterCheck

        ' Checking a patient auto-flags its duplicates; unchecking it clears its children.
        ' Medication tags start with pill_no, not "PATIENT".
        If e.Node.Tag.ToString.StartsWith("PATIENT") Then
            If e.Node.Checked Then
                Flag_Meds_To_Delete(e.Node)
            Else
                Uncheck_Patient_Node(e.Node)
            End If
        Else
            ' An excluded row cannot stay checked: the check is undone at once.
            If e.Node.BackColor = Color.OrangeRed Then
                e.Node.Checked = False
            ElseIf e.Node.Checked Then
                e.Node.Parent.Checked = True
            Else
                ' An unchecked child unchecks its parent only when no sibling is still checked.
                Patients_Checked = False
                For I = 0 To e.Node.Parent.Nodes.Count - 1
                    If e.Node.Parent.Nodes(I).Checked Then
                        Patients_Checked = True
                        Exit For
                    End If
                Next
                If Not Patients_Checked Then
                    e.Node.Parent.Checked = False
                Else
                    e.Node.Parent.Checked = True
                End If
            End If
        End If

        Set_Delete_Button()
        AddHandler TreeView1.AfterCheck, AddressOf TreeView1_AfterCheck

    End Sub

    ''' <summary>
    ''' Recomputes every exclusion from the items checked in Med_Exclude. It first clears all
    ''' OrangeRed, then colours and unchecks each matching row. The trailing ", " keeps item "123,
    ''' ASPIRIN" from matching the text "123, ASPIRIN EC, ...".
    ''' </summary>
    Private Sub Med_Exclude_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Med_Exclude.SelectedIndexChanged

        Dim Patient_Chk As Boolean
        RemoveHandler TreeView1.AfterCheck, AddressOf TreeView1_AfterCheck

        For I = 0 To TreeView1.Nodes.Count - 1
            For K = 0 To TreeView1.Nodes(I).Nodes.Count - 1
                If TreeView1.Nodes(I).Nodes(K).BackColor = Color.OrangeRed Then
                    TreeView1.Nodes(I).Nodes(K).BackColor = Color.Transparent
                End If
            Next
        Next

        For L = 0 To Med_Exclude.CheckedItems.Count - 1
            For N = 0 To TreeView1.Nodes.Count - 1
                For M = 0 To TreeView1.Nodes(N).Nodes.Count - 1
                    If TreeView1.Nodes(N).Nodes(M).Text.StartsWith(Med_Exclude.CheckedItems(L).ToString & ", ") Then
                        TreeView1.Nodes(N).Nodes(M).BackColor = Color.OrangeRed
                        TreeView1.Nodes(N).Nodes(M).Checked = False
                    End If
                Next
                ' Resyncs each patient's check after the exclusions. This runs inside the loop
                ' over checked items, so when no item is checked, patient checks are left as they
                ' were.
                Patient_Chk = False
                For M = 0 To TreeView1.Nodes(N).Nodes.Count - 1
                    If TreeView1.Nodes(N).Nodes(M).Checked Then
                        Patient_Chk = True
                        Exit For
                    End If
                Next
                If Not Patient_Chk Then
                    TreeView1.Nodes(N).Checked = False
                Else
                    TreeView1.Nodes(N).Checked = True
                End If
            Next
        Next

        Set_Delete_Button()
        AddHandler TreeView1.AfterCheck, AddressOf TreeView1_AfterCheck

    End Sub
End Class
