' A Windows Forms dialog shows patients and their medications in a two-level tree, with patient
' tags on top-level nodes and medication tags on child nodes, each split on "###". When OK is
' clicked it writes an encrypted reprint job file. The AfterCheck handler keeps parent and child
' check boxes in step and enables OK only when a child is checked. The bulk-selection buttons
' detach that handler while they set many boxes, then reattach it. Cancel closes with
' DialogResult.Cancel and writes nothing.
Imports System.IO
Imports Common


Public Class Med_Selection

    ''' <summary>
    ''' Writes the reprint job file (Non_SQL.DispReprint) in the data directory. The first line is the first patient's Guid.
    ''' Each patient group then has a rebuilt patient line, a "T" mode line and an "I" line,
    ''' followed by one line per checked medication.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' The file name is appended straight to DataDir with no separator added, so DataDir must
        ' already end with one.
        Dim Path As String = Global.Common.SQL_Cls.DataDir & Global.Common.Non_SQL.DispReprint
        Dim Patient_SElected_Tag_Str As String()
        Dim Wr As StreamWriter
        ' This holds the field-2 value of the last group written; an empty value means no group
        ' has been written yet.
        Dim Last_Patient_Guid As String = ""
        Dim Guid As String = ""
        Dim Patient_Line As String = ""
        Dim Med_TextLine As String = ""
        Dim Med_Line As String = ""
        Dim Patient_Struc As Global.Common.Non_SQL.F_Line_Struc
        Dim Med_Struc As Global.Common.Non_SQL.M_Line_Struc
        Dim Print_Option As String = ""
        Dim DoFullMar_Print_Choice As Boolean = False
        Dim DoPRN_Print_Choice As Boolean = False
        Dim ToAdd As String = ""


        For X = 0 To TreeView1.Nodes.Count - 1
            If TreeView1.Nodes(X).Checked Then
                ' The patient tag's fields are: 1 is the Guid for the job's first line, 2 is the
                ' stored patient line, and 3 is the print option for the "I" line.
                Patient_SElected_Tag_Str = Split(TreeView1.Nodes(X).Tag.ToString, "###")
                Guid = Patient_SElected_Tag_Str(1)
                Patient_Line = Patient_SElected_Tag_Str(2)
                Print_Option = Patient_SElected_Tag_Str(3)
                ' These are reset for each patient so that one patient's PRN/standard flags do not
                ' carry into the next patient's mode line.
                DoPRN_Print_Choice = False
                DoFullMar_Print_Choice = False
                ' In STD mode the mode line lists the kinds that are checked. With both PRN and
                ' regular children checked it becomes "T  PRN  STD " (double spaces included);
                ' with neither it stays "T ".
                If Print_Type.Text = "STD" Then
                    For Y = 0 To TreeView1.Nodes(X).Nodes.Count - 1
                        If TreeView1.Nodes(X).Nodes(Y).Checked Then
                            Patient_SElected_Tag_Str = Split(TreeView1.Nodes(X).Nodes(Y).Tag.ToString, "###")
                            ' A child whose tag field 0 contains "PRN" counts as PRN; every other
                            ' checked child counts as standard.
                            If Patient_SElected_Tag_Str(0).Contains("PRN") Then
                                DoPRN_Print_Choice = True
                            Else
                                DoFullMar_Print_Choice = True
                            End If
                        End If
                    Next
                    ToAdd = "T "
                    If DoPRN_Print_Choice Then ToAdd = ToAdd & " PRN "
                    If DoFullMar_Print_Choice Then ToAdd = ToAdd & " STD "
                Else
                    ToAdd = "T " & Print_Type.Text
                End If
                ' Only checked children produce output, so a checked patient with no checked
                ' children writes nothing.
                For Y = 0 To TreeView1.Nodes(X).Nodes.Count - 1
                    If TreeView1.Nodes(X).Nodes(Y).Checked Then
                        Patient_SElected_Tag_Str = Split(TreeView1.Nodes(X).Nodes(Y).Tag.ToString, "###")
                        ' The header block (patient line, mode line, "I" line) is written when
                        ' child field 2 differs from the previous group's value. This places it
                        ' before the first checked child of each group.
                        If Patient_SElected_Tag_Str(2) <> Last_Patient_Guid Then
                            ' The job's first line is written only once, before the first header.
                            If Last_Patient_Guid = "" Then
                                Med_Line = Med_Line & Guid & vbCrLf
                            End If
                            Last_Patient_Guid = Patient_SElected_Tag_Str(2)

                            ' The first character of the stored patient line is dropped before
                            ' parsing. The line must therefore be at least one character long.
                            Patient_Struc = Reprint_Module.Common.Read_F_Line(Patient_Line.Substring(1, Patient_Line.Length - 1), Reprint_Module.Config.Std.Monthly_Fill, Reprint_Module.Config.Std.NbDays_Default)
                            Dim Patient_Info_Struc As Global.Common.Non_SQL.Patient_Info_Struc = Reprint_Module.Cmn_Nonsql.Reset_PAtient_Info()
                            Reprint_Module.Common.Search_Patient_Info(Patient_Info_Struc, Patient_Struc, Reprint_Module.Config.Common.Interface_Name, Reprint_Module.Config.Common.Languages)
                            Patient_Struc.MI_IDNO = Patient_Info_Struc.IDNO
                            Patient_Struc.Custom_Intake_Times = "-- Standard --"
                            Patient_Struc.Custom_Print_Set = "-- Standard --"
                            Patient_Struc.Specific_Config = "-- Standard --"
                            ' The facility is replaced only when the lookup returned a
                            ' non-negative IDNO; otherwise the parsed facility is kept.
                            If Patient_Info_Struc.IDNO >= 0 Then
                                Patient_Struc.Facility = Patient_Info_Struc.FACILITY_ID
                            End If

                            ' The rebuilt patient line gets a new 32-hex-digit identifier (dashes
                            ' removed) rather than the parsed one.
                            Patient_Struc.Guid = System.Guid.NewGuid().ToString().Replace("-", "")

                            Patient_Line = Reprint_Module.Cmn_Nonsql.Build_TextLine_From_F_Line(Patient_Struc)
                            Med_Line = Med_Line & Patient_Line & vbCrLf
                            Med_Line = Med_Line & ToAdd & vbCrLf
                            ' Example: with print option "X" and field 2 "abc", this writes
                            ' "IX|abc".
                            Med_Line = Med_Line & "I" & Print_Option & "|" & Last_Patient_Guid & vbCrLf
                        End If
                        ' Lines starting with "M" are parsed and rebuilt with MI_MEDNO set to -1
                        ' and a new Guid. Any other line is copied unchanged.
                        If Patient_SElected_Tag_Str(1).StartsWith("M") Then
                            Med_Struc = Reprint_Module.Common.Read_M_Line(Patient_SElected_Tag_Str(1).Substring(1, Patient_SElected_Tag_Str(1).Length - 1), False)
                            Med_Struc.MI_MEDNO = -1
                            Med_Struc.Guid = System.Guid.NewGuid.ToString.Replace("-", "")
                            Med_TextLine = Reprint_Module.Cmn_Nonsql.Build_TextLine_From_M_Line(Med_Struc)
                            Med_Line = Med_Line & Med_TextLine & vbCrLf
                        Else
                            Med_Line = Med_Line & Patient_SElected_Tag_Str(1) & vbCrLf
                        End If
                    End If
                Next
            End If
        Next
        ' False means the file is overwritten, not appended to.
        Wr = New StreamWriter(Path, False)
        ' Trailing CR/LF characters are trimmed so the file does not end with an empty line. The
        ' whole text is encrypted as one block.
        Wr.Write(Reprint_Module.Cmn_Nonsql.AES_Encrypt(Med_Line.TrimEnd(vbCrLf.ToCharArray())))
        Wr.Close()
        Wr.Dispose()

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub


    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    ''' <summary>
    ''' Only children whose tag starts with "PRN" are checked, and all others are unchecked. A
    ''' patient is checked exactly when it has at least one PRN child. With the handler attached,
    ''' checking a parent would cascade and check all of its children, undoing this selection.
    ''' </summary>
    Private Sub Print_SElect_Btn_Click(sender As System.Object, e As System.EventArgs) Handles Print_SElect_Btn.Click
        RemoveHandler TreeView1.AfterCheck, AddressOf TreeView1_AfterCheck
        OK_Button.Enabled = False
        For X = 0 To TreeView1.Nodes.Count - 1
            Dim ToCheck As Boolean = False
            For Y = 0 To TreeView1.Nodes(X).Nodes.Count - 1
                If TreeView1.Nodes(X).Nodes(Y).Tag.ToString.StartsWith("PRN") Then
                    TreeView1.Nodes(X).Nodes(Y).Checked = True
                    ToCheck = True
                Else
                    TreeView1.Nodes(X).Nodes(Y).Checked = False
                End If
            Next
            If ToCheck Then
                TreeView1.Nodes(X).Checked = True
                OK_Button.Enabled = True
            Else
                TreeView1.Nodes(X).Checked = False
            End If
        Next
        AddHandler TreeView1.AfterCheck, AddressOf TreeView1_AfterCheck
    End Sub


    ''' <summary>
    ''' This mirrors the PRN selection but keeps children whose tag starts with "REG".
    ''' </summary>
    Private Sub Print_Non_PRN_Btn_Click(sender As System.Object, e As System.EventArgs) Handles Print_Non_PRN_Btn.Click
        RemoveHandler TreeView1.AfterCheck, AddressOf TreeView1_AfterCheck
        OK_Button.Enabled = False
        For X = 0 To TreeView1.Nodes.Count - 1
            Dim ToCheck As Boolean = False
            For Y = 0 To TreeView1.Nodes(X).Nodes.Count - 1
                If TreeView1.Nodes(X).Nodes(Y).Tag.ToString.StartsWith("REG") Then
                    TreeView1.Nodes(X).Nodes(Y).Checked = True
                    ToCheck = True
                Else
                    TreeView1.Nodes(X).Nodes(Y).Checked = False
                End If
            Next
            If ToCheck Then
                TreeView1.Nodes(X).Checked = True
                OK_Button.Enabled = True
            Else
                TreeView1.Nodes(X).Checked = False
            End If
        Next
        AddHandler TreeView1.AfterCheck, AddressOf TreeView1_AfterCheck
    End Sub

    ''' <summary>
    ''' The handler is detached so that checking each node does not re-run the cascade and rescan
    ''' for every box.
    ''' </summary>
    Private Sub All_Meds_Btn_Click(sender As System.Object, e As System.EventArgs) Handles All_Meds_Btn.Click
        RemoveHandler TreeView1.AfterCheck, AddressOf TreeView1_AfterCheck
        For X = 0 To TreeView1.Nodes.Count - 1
            For Y = 0 To TreeView1.Nodes(X).Nodes.Count - 1
                TreeView1.Nodes(X).Nodes(Y).Checked = True
            Next
            TreeView1.Nodes(X).Checked = True
        Next
        AddHandler TreeView1.AfterCheck, AddressOf TreeView1_AfterCheck
        OK_Button.Enabled = True
    End Sub

    ''' <summary>
    ''' Clearing every box leaves nothing to write, so OK is disabled.
    ''' </summary>
    Private Sub Clear_Meds_Btn_Click(sender As System.Object, e As System.EventArgs) Handles Clear_Meds_Btn.Click
        RemoveHandler TreeView1.AfterCheck, AddressOf TreeView1_AfterCheck
        For X = 0 To TreeView1.Nodes.Count - 1
            For Y = 0 To TreeView1.Nodes(X).Nodes.Count - 1
                TreeView1.Nodes(X).Nodes(Y).Checked = False
            Next
            TreeView1.Nodes(X).Checked = False
        Next
        AddHandler TreeView1.AfterCheck, AddressOf TreeView1_AfterCheck
        OK_Button.Enabled = False
    End Sub

    Private Sub TreeView1_AfterCheck(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterCheck
        Dim SomethinfChecked As Boolean = False
        ' The handler detaches itself so that the Checked changes it makes do not call it again
        ' recursively.
        RemoveHandler TreeView1.AfterCheck, AddressOf TreeView1_AfterCheck
        ' A patient node's state is copied to all of its children.
        If e.Node.Tag.ToString.StartsWith("PATIENT") Then
            For X = 0 To e.Node.Nodes.Count - 1
                If e.Node.Checked Then
                    e.Node.Nodes(X).Checked = True
                    SomethinfChecked = True
                Else
                    e.Node.Nodes(X).Checked = False
                End If
            Next
        Else
            ' Checking a child checks its parent. Unchecking a child clears the parent only when
            ' no sibling is still checked.
            If e.Node.Checked Then
                e.Node.Parent.Checked = True
                SomethinfChecked = True
            Else
                Dim ToCheck As Boolean = False
                For n = 0 To e.Node.Parent.Nodes.Count - 1
                    If e.Node.Parent.Nodes(n).Checked Then
                        ToCheck = True
                        SomethinfChecked = True
                        Exit For
                    End If
                Next
                If Not ToCheck Then
                    e.Node.Parent.Checked = False
                Else
                    e.Node.Parent.Checked = True
                End If
            End If
        End If
        AddHandler TreeView1.AfterCheck, AddressOf TreeView1_AfterCheck
        ' Children across the whole tree are rescanned because an uncheck here may leave checked
        ' medications under other patients. OK therefore depends on any child anywhere being
        ' checked.
        For X = 0 To TreeView1.Nodes.Count - 1
            For Y = 0 To TreeView1.Nodes(X).Nodes.Count - 1
                If TreeView1.Nodes(X).Nodes(Y).Checked Then SomethinfChecked = True
            Next
        Next
        If SomethinfChecked Then
            OK_Button.Enabled = True
        Else
            OK_Button.Enabled = False
        End If
    End Sub

    Private Sub Med_Selection_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Icon = Reprint_Module.Common.Get_App_Icon(False)
        ' OK stays disabled until a check event or a selection button checks something.
        OK_Button.Enabled = False
    End Sub
End Class
