' A dialog for choosing, adding, editing and removing named color sets kept in
' Common_Module.Color_Sets, showing each set's five stored ARGB integers as the BackColor of
' swatch controls. Picking a name in ColSet_NAme repaints the swatches through Color_Set_Change,
' which the other handlers also rely on to refresh the view after they alter the list or
' selection. Editing goes through the Color_Set_Edit dialog, and removal moves a set into
' Deleted_Color_Sets. OK passes everything to Save_Color_Sets before closing.
Imports Common
Imports Common.Non_SQL 

Public Class Color_Sel

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Common_Module.Save_Color_Sets()
        Me.Close()
    End Sub

    Private Sub Color_Sel_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Common_Module.Common.Get_App_Icon(False)
        Me.Error_Txt.Text = ""
        Me.New_Set_Btn.Enabled = False
        ' Setting index 0 raises SelectedIndexChanged, so the swatches are filled from the first
        ' entry on opening; an empty combo would throw here.
        ColSet_NAme.SelectedIndex = 0
    End Sub

    Private Sub Color_Set_Change(sender As Object, e As EventArgs) Handles ColSet_NAme.SelectedIndexChanged
        Dim bFound As Boolean = False
        ' Lookup is by name, and the first match wins.
        For i As Integer = 0 To Common_Module.Color_Sets.Count - 1
            If Common_Module.Color_Sets.Item(i).Color_Set_Name = Me.ColSet_NAme.Text Then
                Me.AM_Sel.BackColor = Color.FromArgb(Common_Module.Color_Sets.Item(i).Color_AM)
                Me.PM_Sel.BackColor = Color.FromArgb(Common_Module.Color_Sets.Item(i).Color_PM)
                Me.SP_Sel.BackColor = Color.FromArgb(Common_Module.Color_Sets.Item(i).Color_SP)
                Me.HS_Sel.BackColor = Color.FromArgb(Common_Module.Color_Sets.Item(i).Color_HS)
                Me.PRN_Sel.BackColor = Color.FromArgb(Common_Module.Color_Sets.Item(i).Color_PRN)
                bFound = True
                Exit For
            End If
        Next
        ' An unknown name falls back to the first entry, which repaints only if the index actually
        ' changes.
        If Not bFound Then ColSet_NAme.SelectedIndex = 0
        ' The set named "Zentaza" can never be deleted, and other sets only when Can_Edit is true.
        If Me.ColSet_NAme.Text = "Zentaza" Then
            Me.Delete_Set.Enabled = False
        Else
            Me.Delete_Set.Enabled = Common_Module.Can_Edit
        End If

    End Sub

    Private Sub Edit_Color_Set_Click(sender As Object, e As EventArgs) Handles Edit_Set.Click
        Color_Set_Edit.AM_Sel.BackColor = Me.AM_Sel.BackColor
        Color_Set_Edit.PM_Sel.BackColor = Me.PM_Sel.BackColor
        Color_Set_Edit.SP_Sel.BackColor = Me.SP_Sel.BackColor
        Color_Set_Edit.HS_Sel.BackColor = Me.HS_Sel.BackColor
        Color_Set_Edit.PRN_Sel.BackColor = Me.PRN_Sel.BackColor
        Color_Set_Edit.Set_Name.Text = Me.ColSet_NAme.Text
        Color_Set_Edit.ShowDialog()
        ' Rereading the set after the dialog closes shows whatever Color_Set_Edit stored, and e is
        ' unused, so Nothing is safe to pass.
        Color_Set_Change(Me, Nothing)

    End Sub

    Private Sub Color_Set_Remove_Btn_Click(sender As Object, e As EventArgs) Handles Delete_Set.Click
        ' Repeats the guard from Color_Set_Change in case the button is enabled some other way.
        If ColSet_NAme.Text = "Zentaza" Then
            MsgBox("Cannot Remove Default Configuration", MsgBoxStyle.Exclamation, "Error")
            Exit Sub
        Else
            For i As Integer = 0 To Common_Module.Color_Sets.Count - 1
                If Common_Module.Color_Sets.Item(i).Color_Set_Name = Me.ColSet_NAme.Text Then
                    Common_Module.Deleted_Color_Sets.Add(Common_Module.Color_Sets.Item(i))
                    Common_Module.Color_Sets.RemoveAt(i)
                    Exit For
                End If
            Next
            ' This assumes the combo items line up with the set names, and reselecting the last
            ' item repaints the swatches through Color_Set_Change.
            If Me.ColSet_NAme.Items.Count > 0 Then ColSet_NAme.Items.RemoveAt(ColSet_NAme.SelectedIndex)
            If Me.ColSet_NAme.Items.Count > 0 Then ColSet_NAme.SelectedIndex = Me.ColSet_NAme.Items.Count - 1
        End If
    End Sub

    Private Sub New_Set_Name_TextChanged(sender As Object, e As EventArgs) Handles New_Set_Name.TextChanged
        Me.Error_Txt.Text = ""
        ' After trimming, a one-character name is rejected, while an empty name shows no message
        ' but still disables the button below.
        If Me.New_Set_Name.Text.Trim.Length < 2 And Me.New_Set_Name.Text.Trim.Length > 0 Then
            Me.Error_Txt.Text = "Please enter a Valid Color Set Name"
        ElseIf Me.New_Set_Name.Text.Trim.Length >= 2 Then
            For i As Integer = 0 To Common_Module.Color_Sets.Count - 1
                If Common_Module.Color_Sets.Item(i).Color_Set_Name = Me.New_Set_Name.Text.Trim Then
                    Me.Error_Txt.Text = "Color Set Name Already exists"
                End If
            Next
        End If
        
        ' For example, "ab" with no clash enables the button only if Can_Edit is true, and "   "
        ' keeps it disabled.
        If Me.Error_Txt.Text.Trim.Length > 0 Or Me.New_Set_Name.Text.Trim.Length = 0 Then
            Me.New_Set_Btn.Enabled = False
        Else
            Me.New_Set_Btn.Enabled = Common_Module.Can_Edit
        End If

    End Sub

    Private Sub New_Set_Btn_Click(sender As Object, e As EventArgs) Handles New_Set_Btn.Click
        ColSet_NAme.Items.Add(New_Set_Name.Text.Trim)
        Dim tmpColSet As New Common.Non_SQL.Color_Set_Struc
        Dim cnt As Integer = 0
        For i As Integer = 0 To Common_Module.Color_Sets.Count - 1
            ' The new number is one above the highest existing number, so sets numbered 1, 2 and 5
            ' give 6, and an empty list gives 1.
            cnt = Math.Max(cnt, Common_Module.Color_Sets.Item(i).Color_Set_No)
        Next
        'Default BG Color Back!
        AM_Sel.BackColor = Color.Yellow : PM_Sel.BackColor = Color.White
        SP_Sel.BackColor = Color.FromArgb(-16846) : HS_Sel.BackColor = Color.LightBlue
        PRN_Sel.BackColor = Color.LightGray

        ' The new set stores the default colors just painted onto the swatches.
        tmpColSet.Color_Set_No = cnt + 1
        tmpColSet.Color_Set_Name = New_Set_Name.Text.Trim
        tmpColSet.Color_AM = AM_Sel.BackColor.ToArgb
        tmpColSet.Color_PM = PM_Sel.BackColor.ToArgb
        tmpColSet.Color_SP = SP_Sel.BackColor.ToArgb
        tmpColSet.Color_HS = HS_Sel.BackColor.ToArgb
        tmpColSet.Color_PRN = PRN_Sel.BackColor.ToArgb
        Common_Module.Color_Sets.Add(tmpColSet)
        ' The set must already be in Color_Sets so the SelectedIndexChanged this raises finds it,
        ' and clearing New_Set_Name then disables New_Set_Btn through its TextChanged handler.
        ColSet_NAme.Text = New_Set_Name.Text.Trim
        New_Set_Name.Text = ""
        MsgBox("New Set Created Successfully")
    End Sub
End Class
