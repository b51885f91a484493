''' <summary>
''' Lets the user pick which patients and medications to print from a two-level tree, then hands the
''' selection to PrintInfo.File_Creation. Top-level nodes are patients tagged "PATIENT"; each child
''' is a medication whose tag starts with "PRN" or "REG" and may contain "HOLD". The bulk buttons
''' and the AfterCheck handler keep parent checks and the OK button in step with the child checks.
''' On OK, each checked patient's pipe-separated tag is parsed into a Prt_List entry in the shared
''' Print_Liste, which File_Creation consumes before the list is cleared again.
''' </summary>
Public Class Med_Selection
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim Mrx_List As Prt_List


        ' One Prt_List instance is created here and filled again for every checked patient in the
        ' loop below.
        Mrx_List = New Prt_List


        ' Print_Liste is shared with PrintInfo, so it is emptied first to hold only this dialog's
        ' selection when File_Creation runs.
        Print_Liste.Clear()
        For I = 0 To TreeView1.Nodes.Count - 1
            If TreeView1.Nodes.Item(I).Checked = True Then
                Dim Param() As String
                ' Tag fields are pipe-separated, with the node kind at index 0 and data from index
                ' 1 up. Flags at 2–9 and 13–19 are True only for the exact text "1". Fields 10–12
                ' go through CBool, which also accepts "True"/"False" or numeric text and throws
                ' on anything else.
                Param = Split(TreeView1.Nodes.Item(I).Tag.ToString, "|")
                Mrx_List.ID = Param(1)
                Mrx_List.Label = If(Param(2) = "1", True, False)
                Mrx_List.MAR = If(Param(3) = "1", True, False)
                Mrx_List.POS = If(Param(4) = "1", True, False)
                Mrx_List.MDC = If(Param(5) = "1", True, False)
                Mrx_List.MVR = If(Param(6) = "1", True, False)
                Mrx_List.LASTNAME = Param(7)
                Mrx_List.FIRSTNAME = Param(8)
                Mrx_List.PID = Param(9)

                Mrx_List.RxList = CBool(Param(10))
                Mrx_List.Profile = CBool(Param(11))
                Mrx_List.PRN_Sheet = CBool(Param(12))

                Mrx_List.MFR = If(Param(13) = "1", True, False)
                Mrx_List.CDR = If(Param(14) = "1", True, False)
                Mrx_List.CSMDR = If(Param(15) = "1", True, False)
                Mrx_List.MOR = If(Param(16) = "1", True, False)

                Mrx_List.POC = If(Param(17) = "1", True, False)
                Mrx_List.QOH = If(Param(18) = "1", True, False)
                Mrx_List.Empty_MAR = If(Param(19) = "1", True, False)

                ' ReDim without Preserve makes a fresh array of 101 default-valued slots for each
                ' patient. Slots are indexed by the child's position J, so unchecked medications
                ' leave a gap, e.g. children 0 and 2 checked fill Pills(0) and Pills(2) and leave
                ' Pills(1) at its default.
                ReDim Mrx_List.Pills(100)
                For J = 0 To TreeView1.Nodes.Item(I).Nodes.Count - 1
                    If TreeView1.Nodes.Item(I).Nodes.Item(J).Checked = True Then
                        Dim Params() As String
                        Params = Split(TreeView1.Nodes.Item(I).Nodes.Item(J).Tag.ToString, "|")
                        ' Index 1 of the medication tag must be numeric for CInt to succeed.
                        Mrx_List.Pills(J) = CInt(Params(1))
                    End If
                Next
                Print_Liste.Add(Mrx_List)
            End If
        Next

        ' File_Creation reads Print_Liste, so it must be called after the loop has filled the list
        ' and before the Clear on the next line.
        PrintInfo.File_Creation(Start_Date.Value, Num_Days.Value.ToString, Fill_Date.Value, PrintInfo.Out_Of_Cycle.Checked)
        Print_Liste.Clear()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
        Exit Sub
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub Print_SElect_Btn_Click(sender As Object, e As EventArgs) Handles Print_SElect_Btn.Click
        ' Setting Checked in code raises AfterCheck, so the handler is detached while checks are
        ' set in bulk. The OK button state is then set here directly.
        RemoveHandler TreeView1.AfterCheck, AddressOf TreeView1_AfterCheck
        OK_Button.Enabled = False
        For I = 0 To TreeView1.Nodes.Count - 1
            Dim Selected As Boolean = False
            For J = 0 To TreeView1.Nodes(I).Nodes.Count - 1
                ' Only active PRN medications are checked; every other child is explicitly
                ' unchecked, which replaces any earlier selection.
                If TreeView1.Nodes(I).Nodes(J).Tag.ToString.StartsWith("PRN") And Not TreeView1.Nodes(I).Nodes(J).Tag.ToString.Contains("HOLD") Then
                    TreeView1.Nodes(I).Nodes(J).Checked = True
                    Selected = True
                Else
                    TreeView1.Nodes(I).Nodes(J).Checked = False
                End If
            Next
            ' The patient is checked only if at least one child was checked. OK is enabled as soon
            ' as any patient qualifies.
            If Selected Then
                TreeView1.Nodes(I).Checked = True
                OK_Button.Enabled = True
            Else
                TreeView1.Nodes(I).Checked = False
            End If
        Next
        AddHandler TreeView1.AfterCheck, AddressOf TreeView1_AfterCheck

    End Sub

    Private Sub Collapse_Btn_Click(sender As Object, e As EventArgs) Handles Collapse_Tree.Click
        RemoveHandler TreeView1.AfterCheck, AddressOf TreeView1_AfterCheck
        For I = 0 To TreeView1.Nodes.Count - 1
            ' Only top-level nodes whose tag starts with "PATIENT" are collapsed; others keep
            ' their state.
            If TreeView1.Nodes(I).Tag.ToString.StartsWith("PATIENT") Then TreeView1.Nodes(I).Collapse()
        Next
        AddHandler TreeView1.AfterCheck, AddressOf TreeView1_AfterCheck
    End Sub

    Private Sub Expand_Btn_Click(sender As Object, e As EventArgs) Handles Expand_Tree.Click
        RemoveHandler TreeView1.AfterCheck, AddressOf TreeView1_AfterCheck
        For I = 0 To TreeView1.Nodes.Count - 1
            If TreeView1.Nodes(I).Tag.ToString.StartsWith("PATIENT") Then TreeView1.Nodes(I).Expand()
        Next
        AddHandler TreeView1.AfterCheck, AddressOf TreeView1_AfterCheck
    End Sub

    Private Sub Print_Non_PRN_Btn_Click(sender As Object, e As EventArgs) Handles Print_Non_PRN_Btn.Click
        RemoveHandler TreeView1.AfterCheck, AddressOf TreeView1_AfterCheck
        OK_Button.Enabled = False
        For I = 0 To TreeView1.Nodes.Count - 1
            Dim Selected As Boolean = False
            For J = 0 To TreeView1.Nodes(I).Nodes.Count - 1
                ' Mirror of the PRN selection, but it picks medications tagged "REG" that are not
                ' on hold.
                If TreeView1.Nodes(I).Nodes(J).Tag.ToString.StartsWith("REG") And Not TreeView1.Nodes(I).Nodes(J).Tag.ToString.Contains("HOLD") Then
                    TreeView1.Nodes(I).Nodes(J).Checked = True
                    Selected = True
                Else
                    TreeView1.Nodes(I).Nodes(J).Checked = False
                End If
            Next
            If Selected Then
                TreeView1.Nodes(I).Checked = True
                OK_Button.Enabled = True
            Else
                TreeView1.Nodes(I).Checked = False
            End If
        Next
        AddHandler TreeView1.AfterCheck, AddressOf TreeView1_AfterCheck

    End Sub

    Private Sub All_Meds_Btn_Click(sender As Object, e As EventArgs) Handles All_Meds_Btn.Click
        RemoveHandler TreeView1.AfterCheck, AddressOf TreeView1_AfterCheck
        For I = 0 To TreeView1.Nodes.Count - 1
            For J = 0 To TreeView1.Nodes(I).Nodes.Count - 1
                ' HOLD medications are skipped, so they keep whatever check state they had. The
                ' patient node is checked regardless.
                If Not TreeView1.Nodes(I).Nodes(J).Tag.ToString.Contains("HOLD") Then TreeView1.Nodes(I).Nodes(J).Checked = True
            Next
            TreeView1.Nodes(I).Checked = True
        Next
        AddHandler TreeView1.AfterCheck, AddressOf TreeView1_AfterCheck
        OK_Button.Enabled = True

    End Sub

    Private Sub Clear_Meds_Btn_Click(sender As Object, e As EventArgs) Handles Clear_Meds_Btn.Click
        RemoveHandler TreeView1.AfterCheck, AddressOf TreeView1_AfterCheck
        For I = 0 To TreeView1.Nodes.Count - 1
            For J = 0 To TreeView1.Nodes(I).Nodes.Count - 1
                TreeView1.Nodes(I).Nodes(J).Checked = False
            Next
            TreeView1.Nodes(I).Checked = False
        Next
        AddHandler TreeView1.AfterCheck, AddressOf TreeView1_AfterCheck
        OK_Button.Enabled = False

    End Sub

    ''' <summary>
    ''' Runs for user clicks. The handler detaches itself so its own Checked changes do not re-enter
    ''' it.
    ''' </summary>
    Private Sub TreeView1_AfterCheck(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterCheck
        Dim NoCheck As Boolean = False
        RemoveHandler TreeView1.AfterCheck, AddressOf TreeView1_AfterCheck
        ' Checking a patient checks all of its children except HOLD ones; unchecking a patient
        ' unchecks all of them.
        If e.Node.Tag.ToString.StartsWith("PATIENT") Then
            For I = 0 To e.Node.Nodes.Count - 1
                If e.Node.Checked And e.Node.Nodes(I).Tag.ToString.Contains("HOLD") Then
                    e.Node.Nodes(I).Checked = False
                ElseIf e.Node.Checked Then
                    e.Node.Nodes(I).Checked = True
                Else
                    e.Node.Nodes(I).Checked = False
                End If
            Next
        Else
            ' A HOLD medication cannot stay checked: it is unchecked at once, which leaves the
            ' parent unchanged.
            If e.Node.Checked And e.Node.Tag.ToString.Contains("HOLD") Then
                e.Node.Checked = False
            ElseIf e.Node.Checked Then
                e.Node.Parent.Checked = True
            Else
                ' After a child is unchecked, the parent stays checked only if some sibling is
                ' still checked.
                Dim Checked As Boolean = False
                For I = 0 To e.Node.Parent.Nodes.Count - 1
                    If e.Node.Parent.Nodes(I).Checked Then
                        Checked = True
                        Exit For
                    End If
                Next
                If Not Checked Then
                    e.Node.Parent.Checked = False
                Else
                    e.Node.Parent.Checked = True
                End If
            End If
        End If
        ' NoCheck becomes True when any medication anywhere in the tree is checked. Example:
        ' clearing patient A's last child while patient B still has one checked leaves OK enabled.
        NoCheck = False
        For J = 0 To TreeView1.Nodes.Count - 1
            If NoCheck Then Exit For
            For I = 0 To TreeView1.Nodes(J).Nodes.Count - 1
                If TreeView1.Nodes(J).Nodes(I).Checked Then
                    NoCheck = True
                    Exit For
                End If
            Next
        Next
        AddHandler TreeView1.AfterCheck, AddressOf TreeView1_AfterCheck
        If NoCheck Then
            OK_Button.Enabled = True
        Else
            OK_Button.Enabled = False
        End If
    End Sub


    Private Sub Med_Selection_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        OK_Button.Enabled = False
        Me.Icon = Common.Get_App_Icon(False)
        ' Both date pickers accept dates from 91 days back to 366 days ahead of the moment the
        ' form loads.
        Start_Date.MinDate = Now.AddDays(-91)
        Fill_Date.MinDate = Now.AddDays(-91)
        Start_Date.MaxDate = Now.AddDays(366)
        Fill_Date.MaxDate = Now.AddDays(366)
        Me.WindowState = FormWindowState.Normal
        Me.Refresh()
        ' The tree is made visible only after the form has been refreshed and pending messages
        ' processed.
        Common.DoEvents()
        TreeView1.Visible = True

    End Sub

    Private Sub Med_Selection_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' The tree takes the form width minus the two button columns and a 100-pixel margin. For
        ' example, a 900-pixel form with 120-pixel buttons gives 900-120-120-100 = 560.
        TreeView1.Width = Me.Width - Print_SElect_Btn.Width - Collapse_Tree.Width - 100
        TreeView1.Height = Me.Height - 50
        Me.Refresh()

    End Sub


End Class
