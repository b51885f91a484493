' Lays out Form1's medication pattern matrix and handles two matrix actions.
' Set_Pattern_Loc_And_Size shows or hides the check boxes whose names end in _8. It then tiles
' sixteen day group boxes into four rows of four and sets the AM, PM, SP and HS group boxes side
' by side, with a details panel above each. It skips all of this when neither the label mode nor
' CB_Size.Width has changed since the last call; Last_28_32 and Last_Size track those two values.
' Clear_Button_Click resets the matrix, the devices and the selection, and View_Med_Click opens
' DrugInfo for the single selected medication row.
Imports System.Data.SQLite
Imports System.Net.Mail
Imports System.Reflection
Imports MonthCalendar

Partial Module Main_Module



#Region "Matrix"

    ''' <summary>
    ''' Rebuilds the matrix geometry for a label mode of "28" or "32". Any other string behaves like
    ''' "32", because only "28" hides the _8 boxes.
    ''' </summary>
    Sub Set_Pattern_Loc_And_Size(ByVal Labels_28_or_32 As String)


        Call Establish_Basic_Size(Labels_28_or_32)


        Dim PT_Loc As Point

        ' This check runs after Establish_Basic_Size, so it reads CB_Size.Width as it stands after
        ' that call. When both the mode and the width equal the stored values, nothing is moved or
        ' toggled.
        If Last_28_32 = Labels_28_or_32 And Last_Size = CB_Size.Width Then
            Exit Sub
        End If

        ' The new values are stored before any layout work, so a repeated call with the same
        ' inputs exits at the check above.
        Last_28_32 = Labels_28_or_32
        Last_Size = CB_Size.Width


        Call Common.DoEvents()

        ' Only the exact string "28" hides the sixteen CB_r_c_8 boxes; any other value shows them.
        If Labels_28_or_32 = "28" Then
            Form1.CB_1_1_8.Visible = False
            Form1.CB_1_2_8.Visible = False
            Form1.CB_1_3_8.Visible = False
            Form1.CB_1_4_8.Visible = False

            Form1.CB_2_1_8.Visible = False
            Form1.CB_2_2_8.Visible = False
            Form1.CB_2_3_8.Visible = False
            Form1.CB_2_4_8.Visible = False

            Form1.CB_3_1_8.Visible = False
            Form1.CB_3_2_8.Visible = False
            Form1.CB_3_3_8.Visible = False
            Form1.CB_3_4_8.Visible = False

            Form1.CB_4_1_8.Visible = False
            Form1.CB_4_2_8.Visible = False
            Form1.CB_4_3_8.Visible = False
            Form1.CB_4_4_8.Visible = False
        Else
            Form1.CB_1_1_8.Visible = True
            Form1.CB_1_2_8.Visible = True
            Form1.CB_1_3_8.Visible = True
            Form1.CB_1_4_8.Visible = True

            Form1.CB_2_1_8.Visible = True
            Form1.CB_2_2_8.Visible = True
            Form1.CB_2_3_8.Visible = True
            Form1.CB_2_4_8.Visible = True

            Form1.CB_3_1_8.Visible = True
            Form1.CB_3_2_8.Visible = True
            Form1.CB_3_3_8.Visible = True
            Form1.CB_3_4_8.Visible = True

            Form1.CB_4_1_8.Visible = True
            Form1.CB_4_2_8.Visible = True
            Form1.CB_4_3_8.Visible = True
            Form1.CB_4_4_8.Visible = True
        End If

        ' Each row starts at X = 1, Y = GB_Top_Space, and each next box sits one Days_Size.Width
        ' to the right of the previous one. With a width of 50, the boxes land at X = 1, 51, 101
        ' and 151.
        Form1.GB_1_1.Size = Days_Size
        PT_Loc.X = 1
        PT_Loc.Y = Form1.GB_Top_Space
        Form1.GB_1_1.Location = PT_Loc

        Form1.GB_1_2.Size = Days_Size
        PT_Loc = Form1.GB_1_1.Location
        PT_Loc.X = PT_Loc.X + Days_Size.Width
        Form1.GB_1_2.Location = PT_Loc

        Form1.GB_1_3.Size = Days_Size
        PT_Loc = Form1.GB_1_2.Location
        PT_Loc.X = PT_Loc.X + Days_Size.Width
        Form1.GB_1_3.Location = PT_Loc

        Form1.GB_1_4.Size = Days_Size
        PT_Loc = Form1.GB_1_3.Location
        PT_Loc.X = PT_Loc.X + Days_Size.Width
        Form1.GB_1_4.Location = PT_Loc

        ' The second row restarts at the same origin as the first rather than below it, and rows
        ' three and four do the same.
        Form1.GB_2_1.Size = Days_Size
        PT_Loc.X = 1
        PT_Loc.Y = Form1.GB_Top_Space
        Form1.GB_2_1.Location = PT_Loc

        Form1.GB_2_2.Size = Days_Size
        PT_Loc = Form1.GB_2_1.Location
        PT_Loc.X = PT_Loc.X + Days_Size.Width
        Form1.GB_2_2.Location = PT_Loc

        Form1.GB_2_3.Size = Days_Size
        PT_Loc = Form1.GB_2_2.Location
        PT_Loc.X = PT_Loc.X + Days_Size.Width
        Form1.GB_2_3.Location = PT_Loc

        Form1.GB_2_4.Size = Days_Size
        PT_Loc = Form1.GB_2_3.Location
        PT_Loc.X = PT_Loc.X + Days_Size.Width
        Form1.GB_2_4.Location = PT_Loc

        Form1.GB_3_1.Size = Days_Size
        PT_Loc.X = 1
        PT_Loc.Y = Form1.GB_Top_Space
        Form1.GB_3_1.Location = PT_Loc

        Form1.GB_3_2.Size = Days_Size
        PT_Loc = Form1.GB_3_1.Location
        PT_Loc.X = PT_Loc.X + Days_Size.Width
        Form1.GB_3_2.Location = PT_Loc

        Form1.GB_3_3.Size = Days_Size
        PT_Loc = Form1.GB_3_2.Location
        PT_Loc.X = PT_Loc.X + Days_Size.Width
        Form1.GB_3_3.Location = PT_Loc

        Form1.GB_3_4.Size = Days_Size
        PT_Loc = Form1.GB_3_3.Location
        PT_Loc.X = PT_Loc.X + Days_Size.Width
        Form1.GB_3_4.Location = PT_Loc

        Form1.GB_4_1.Size = Days_Size
        PT_Loc.X = 1
        PT_Loc.Y = Form1.GB_Top_Space
        Form1.GB_4_1.Location = PT_Loc

        Form1.GB_4_2.Size = Days_Size
        PT_Loc = Form1.GB_4_1.Location
        PT_Loc.X = PT_Loc.X + Days_Size.Width
        Form1.GB_4_2.Location = PT_Loc

        Form1.GB_4_3.Size = Days_Size
        PT_Loc = Form1.GB_4_2.Location
        PT_Loc.X = PT_Loc.X + Days_Size.Width
        Form1.GB_4_3.Location = PT_Loc

        Form1.GB_4_4.Size = Days_Size
        PT_Loc = Form1.GB_4_3.Location
        PT_Loc.X = PT_Loc.X + Days_Size.Width
        Form1.GB_4_4.Location = PT_Loc


        ' Each session box is four day boxes wide, taken from GB_1_1 after it was sized above.
        Form1.GroupBox_AM_8.Width = Form1.GB_1_1.Width * 4
        Form1.GroupBox_PM_8.Width = Form1.GB_1_1.Width * 4
        Form1.GroupBox_SP_8.Width = Form1.GB_1_1.Width * 4
        Form1.GroupBox_HS.Width = Form1.GB_1_1.Width * 4

        ' GroupBox_AM_8 keeps its current location, and the others follow it with a 6 pixel gap.
        ' If AM sits at X = 10 with width 200, PM goes to 216, SP to 422 and HS to 628.
        PT_Loc = Form1.GroupBox_AM_8.Location

        PT_Loc.X = PT_Loc.X + Form1.GroupBox_AM_8.Width + 6
        Form1.GroupBox_PM_8.Location = PT_Loc
        PT_Loc = Form1.GroupBox_PM_8.Location
        PT_Loc.X = PT_Loc.X + Form1.GroupBox_PM_8.Width + 6
        Form1.GroupBox_SP_8.Location = PT_Loc
        PT_Loc = Form1.GroupBox_SP_8.Location
        PT_Loc.X = PT_Loc.X + Form1.GroupBox_SP_8.Width + 6
        Form1.GroupBox_HS.Location = PT_Loc

        Form1.GroupBox_AM_8.Visible = True


        Call Common.DoEvents()

        Form1.AM_details.Visible = True
        ' Every details panel uses AM's top minus AM_details' height, so all four sit in one line
        ' directly above the session boxes, each as wide as its box.
        Form1.AM_details.Location = New Point(Form1.GroupBox_AM_8.Location.X, Form1.GroupBox_AM_8.Location.Y - Form1.AM_details.Height)
        Form1.AM_details.Width = Form1.GroupBox_AM_8.Width
        Form1.PM_details.Location = New Point(Form1.GroupBox_PM_8.Location.X, Form1.GroupBox_AM_8.Location.Y - Form1.AM_details.Height)
        Form1.PM_details.Width = Form1.GroupBox_PM_8.Width
        Form1.SP_details.Location = New Point(Form1.GroupBox_SP_8.Location.X, Form1.GroupBox_AM_8.Location.Y - Form1.AM_details.Height)
        Form1.SP_details.Width = Form1.GroupBox_SP_8.Width
        Form1.HS_Details.Location = New Point(Form1.GroupBox_HS.Location.X, Form1.GroupBox_AM_8.Location.Y - Form1.AM_details.Height)
        Form1.HS_Details.Width = Form1.GroupBox_HS.Width

        Call Common.DoEvents()


    End Sub

    Private Sub Clear_Button_Click(sender As Object, e As EventArgs)

        ' Passes "32", the same mode string that shows the _8 boxes in Set_Pattern_Loc_And_Size.
        Call Clear_Matrix_View("32")

        Call Form1.Clear_Devices()

        Matrix_Function = ""
        Form1.Result.Text = ""

        Form1.DGV_Med.ClearSelection()
        Form1.View_Photo.Visible = False
        Form1.Take_Photo_Btn.Visible = False
        Form1.Photo2_1.Visible = False

    End Sub

    Private Sub View_Med_Click(sender As Object, e As EventArgs)


        ' Works only with exactly one selected row; with none or several, Hist_View_Med is hidden
        ' and no dialog opens.
        If Form1.DGV_Med.SelectedRows.Count <> 1 Then
            Form1.Hist_View_Med.Visible = False
            Exit Sub
        End If

        ' DrugInfo's patient info is reset and its medication list emptied, so the dialog shows
        ' only the entry added below.
        DrugInfo.PatientInfo = Cmn_NonSQL.Reset_PAtient_Info()
        DrugInfo.MedInfo.Clear()

        M_Line = Common.Read_M_Line(CStr(Form1.DGV_Med.SelectedRows(0).Cells(1).Value), False)
        ' The four receive times from TP_Text indices 0 to 3 are copied into M_Line before
        ' conversion, so the record handed to DrugInfo carries them.
        M_Line.AM_Receive_Time = TP_Text(0)
        M_Line.PM_Receive_Time = TP_Text(1)
        M_Line.SP_Receive_Time = TP_Text(2)
        M_Line.HS_Receive_Time = TP_Text(3)

        DrugInfo.MedInfo.Add(Xfer_Medinfo_From_M_Line(M_Line))
        DrugInfo.ShowDialog()

    End Sub


#End Region


End Module
