''' <summary>
''' A dialog for editing the five colors of a named color set, each shown as the back color of a
''' swatch button. Clicking a swatch opens the shared ColorDialog1, seeded with that swatch's
''' current color, and the new color is kept only if the picker returns OK. Reset puts fixed default
''' colors back on the swatches. On OK, the swatch colors are written as ARGB integers into every
''' Color_Sets entry whose name equals Set_Name.Text, and the dialog closes with OK. Cancel closes
''' without touching Color_Sets.
''' </summary>
Public Class Color_Set_Edit
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim M As Common.Non_SQL.Color_Set_Struc

        ' The result is OK even when no entry matches the name, in which case Color_Sets is left
        ' unchanged.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

        '###########################################################################
        'Modify Structure with the changes to be saved to the config file
        '###########################################################################
        For I As Integer = 0 To Color_Sets.Count - 1

            If Color_Sets.Item(I).Color_Set_Name = Set_Name.Text Then
                ' The entry is copied into M, edited, then put back at the same index, so the list
                ' keeps its order and count.
                M = Color_Sets(I)
                Color_Sets.RemoveAt(I)
                ' ToArgb packs alpha and RGB into one Integer, e.g. Color.Yellow gives &HFFFFFF00.
                M.Color_AM = AM_Sel.BackColor.ToArgb
                M.Color_PM = PM_Sel.BackColor.ToArgb
                M.Color_SP = SP_Sel.BackColor.ToArgb
                M.Color_HS = HS_Sel.BackColor.ToArgb
                M.Color_PRN = PRN_Sel.BackColor.ToArgb
                Color_Sets.Insert(I, M)

            End If
        Next

        Me.Close()
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub New_Color_Set_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' FullOpen shows the custom color area at once, and SolidColorOnly = False lets dithered
        ' colors be chosen.
        ColorDialog1.AllowFullOpen = True
        ColorDialog1.AnyColor = True
        ColorDialog1.SolidColorOnly = False
        ColorDialog1.FullOpen = True
        Set_Buttons()
    End Sub

    Private Sub AM_Sel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AM_Sel.Click
        ' Seeding the picker means that cancelling it leaves the swatch as it was.
        ColorDialog1.Color = AM_Sel.BackColor
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            AM_Sel.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub PM_Sel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PM_Sel.Click
        ColorDialog1.Color = PM_Sel.BackColor
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            PM_Sel.BackColor = ColorDialog1.Color
        End If
    End Sub
    Private Sub SP_Sel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SP_Sel.Click
        ColorDialog1.Color = SP_Sel.BackColor
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            SP_Sel.BackColor = ColorDialog1.Color
        End If
    End Sub
    Private Sub HS_Sel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HS_Sel.Click
        ColorDialog1.Color = HS_Sel.BackColor
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            HS_Sel.BackColor = ColorDialog1.Color
        End If
    End Sub
    Private Sub PRN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PRN_Sel.Click
        ColorDialog1.Color = PRN_Sel.BackColor
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            PRN_Sel.BackColor = ColorDialog1.Color
        End If
    End Sub
    Private Sub Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Reset.Click
        ' Reset changes only the swatches, and nothing is stored until OK is clicked.
        AM_Sel.BackColor = Color.Yellow
        PM_Sel.BackColor = Color.White
        ' Alpha 255 makes the color fully opaque, with red 255, green 190 and blue 50.
        SP_Sel.BackColor = Color.FromArgb(255, 255, 190, 50)
        HS_Sel.BackColor = Color.LightBlue
        PRN_Sel.BackColor = Color.LightGray
    End Sub
End Class
