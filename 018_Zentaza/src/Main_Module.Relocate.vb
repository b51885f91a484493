Partial Module Main_Module
    Public Sub Relocate(ByRef CB As PictureBox, ByVal Labels_28_or_32 As String, ByVal Num As Integer)

        Dim Old_Loc As Point = CB.Location
        Dim New_Loc As Point = CB.Location 'copy to keep compare them later
        CB.Size = CB_Size  'if you let the size be then it will not adjust when the paper is rotated
        ' Example: group width 400 and box width 60 give (400-240)/8 = 20.
        New_Loc.X = CInt((Form1.GroupBox_AM_8.Width - 4 * CB_Size.Width) / 8)  ' always this way

        If Labels_28_or_32 = "28" Then  'new way to plot location works for any present number of boxes (people) each one for panel boxes only
            'we know which box we want to move but what caused the shift? we must move down in increments of all boxes up to that point for each handle (only )
            New_Loc.Y = 10 + (CB.Size.Height + 8) * (Num - 1)   ' 8 pixel for panel in between

        Else
            ' Other layouts put the same Num one box lower. With height 50 and Num 2, Y is
            ' 10+58*2=126 instead of 68.
            New_Loc.Y = 10 + (CB.Size.Height + 8) * Num

        End If


        If Old_Loc.X <> New_Loc.X Or Old_Loc.Y <> New_Loc.Y Then CB.Location = New_Loc

    End Sub

End Module
