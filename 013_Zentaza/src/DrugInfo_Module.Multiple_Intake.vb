' Manages the intakes of one drug record, where each intake is one index shared by the AM, PM, SP
' and HS quantity lists, the instruction and long instruction lists and SPC_Process_List, and
' Cur_Intake_No names the intake shown on the DrugInfo form. The new, previous, next, grid,
' keyboard and delete handlers follow one order: detach handlers, save the shown intake, move the
' index, show the intake, refresh the time buttons, then reattach handlers. Calendar handlers keep
' a selected-date list per time slot, toggle a date on click and paint selected days. Other
' handlers map SPC codes to text, trim name fields, look up prescriber IDs and pass field changes
' on to validation.
Imports Common.Non_SQL

Partial Module DrugInfo_Module

  ''' <summary>
  ''' Matching ignores case through ToUpper, so "gr3" gives "Print on a Separate Page in Group 3".
  ''' Any unknown code gives "Standard Processing", and so does the Catch, which is reached when
  ''' Abbrev is Nothing and ToUpper throws.
  ''' </summary>
  Public Function Return_SPC_Text(ByVal Abbrev As String) As String
    Try
      Select Case Abbrev.ToUpper
        Case "STD"
          Return "Standard Processing"
        Case "SEP"
          Return "Always Print alone on a Separate Page"
        Case "NOP"
          Return "Never Print in Blisters"

        Case "GR1"
          Return "Print on a Separate Page in Group 1"
        Case "GR2"
          Return "Print on a Separate Page in Group 2"
        Case "GR3"
          Return "Print on a Separate Page in Group 3"
        Case "GR4"
          Return "Print on a Separate Page in Group 4"
        Case "GR5"
          Return "Print on a Separate Page in Group 5"
        Case "GR6"
          Return "Print on a Separate Page in Group 6"
        Case "GR7"
          Return "Print on a Separate Page in Group 7"

        Case Else
          Return "Standard Processing"
      End Select
    Catch ex As Exception
      Return "Standard Processing"
    End Try
  End Function

#Region "Multiple Intake Processing"

#Region "New Time"

  ''' <summary>
  ''' Appends a new intake at the end of every per-intake list, so the lists grow together and stay
  ''' aligned by index. The intake being left is saved first, so its edits are stored before the
  ''' index moves.
  ''' </summary>
  Private Sub New_Time_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    Remove_Handlers()  '15Oct2021

    Save_Current_Intake_Data()

    AM_Intake_List.Add("0")
    PM_Intake_List.Add("0")
    SP_Intake_List.Add("0")
    HS_Intake_List.Add("0")

    ' The new intake copies the last instruction and long instruction, which needs at least one
    ' existing entry because index Count - 1 is read.
    Instruction_List.Add(Instruction_List(Instruction_List.Count - 1))
    Lng_Instruction_List.Add(Lng_Instruction_List(Lng_Instruction_List.Count - 1))
    SPC_Process_List.Add(NDC_Data.SPC_Process)

    ' The new intake starts with no selected dates, no list box selections and zero quantities in
    ' all four slots.
    Selected_Dates_SP.Clear()
    Selected_Dates_AM.Clear()
    Selected_Dates_HS.Clear()
    Selected_Dates_PM.Clear()

    DrugInfo.AM_ListBox.ClearSelected()
    DrugInfo.Noon_ListBox.ClearSelected()
    DrugInfo.Ev_ListBox.ClearSelected()
    DrugInfo.Bed_ListBox.ClearSelected()

    DrugInfo.AM_Qty.Value = 0
    DrugInfo.Noon_Qty.Value = 0
    DrugInfo.Ev_Qty.Value = 0
    DrugInfo.Bed_Qty.Value = 0

    ' The new intake is the last index; with three intakes before the click, Count becomes 4 and
    ' the index becomes 3.
    Cur_Intake_No = AM_Intake_List.Count - 1

    Show_Intake_Info(Cur_Intake_No)

    Set_Intake_Times_buttons()
  End Sub

#End Region

#Region "Promote / Demote"

#Region "Demote"

  ''' <summary>
  ''' Steps back one intake. Change handlers are detached for the switch and reattached at the end,
  ''' so control updates made while loading the intake do not reach them.
  ''' </summary>
  Private Sub Previous_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    Remove_Handlers()  '15Oct2021

    Remove_All_DrugInfo_Change_Handlers() '21Dec2021

    Save_Current_Intake_Data()

    Cur_Intake_No -= 1

    Show_Intake_Info(Cur_Intake_No)

    Establish_Intake_Times()

    Set_Intake_Times_buttons()

    Add_All_DrugInfo_Change_Handlers() '21Dec2021
  End Sub

#End Region

#Region "Promote"

  ''' <summary>
  ''' Steps forward one intake in the same order as Previous_Click.
  ''' </summary>
  Private Sub Next_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    Remove_Handlers()  '15Oct2021

    Remove_All_DrugInfo_Change_Handlers() '21Dec2021

    Save_Current_Intake_Data()

    Cur_Intake_No += 1

    Show_Intake_Info(Cur_Intake_No)

    Establish_Intake_Times()

    Set_Intake_Times_buttons()

    Add_All_DrugInfo_Change_Handlers() '21Dec2021
  End Sub

#End Region

#Region "Specific"

  ''' <summary>
  ''' Acts only when exactly one grid row is selected and the grid is visible, and uses that row's
  ''' index as the intake index.
  ''' </summary>
  Private Sub Specific_Intake_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    If DrugInfo.DataGrid1.SelectedRows.Count = 1 And DrugInfo.DataGrid1.Visible Then

      Remove_Handlers()  '15Oct2021

      Remove_All_DrugInfo_Change_Handlers() '21Dec2021

      Save_Current_Intake_Data()

      ' The scroll position is read before the intake loads, so it can be restored after the row
      ' is reselected.
      Last_Scrolling_Index = DrugInfo.DataGrid1.FirstDisplayedScrollingRowIndex

      Cur_Intake_No = DrugInfo.DataGrid1.SelectedRows(0).Index

      Show_Intake_Info(Cur_Intake_No)

      Reset_SPC_Process(Cur_Intake_No)

      Set_Intake_Times_buttons()

      ' Handlers are detached again so that the row selection and scroll below are made with them
      ' off.
      Remove_Handlers()

      DrugInfo.DataGrid1.Rows(Cur_Intake_No).Selected = True
      DrugInfo.DataGrid1.FirstDisplayedScrollingRowIndex = Last_Scrolling_Index

      Add_Handlers()

      ' Keeps keyboard navigation in step with the row picked by the mouse.
      Split_SIG_Index = Cur_Intake_No

      Add_All_DrugInfo_Change_Handlers() '21Dec2021


    End If

  End Sub

#End Region

  ''' <summary>
  ''' Up and Down move one row and PageDown (Keys.Next) and PageUp (Keys.Prior) move three, all kept
  ''' within the grid. Last_Scrolling_Index follows as the first visible row.
  ''' </summary>
  Private Sub Split_SIG_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    Dim Highlite_New_Row As Boolean = False

    If e.KeyCode = Keys.Up And Split_SIG_Index > 0 Then
      Split_SIG_Index -= 1
      Highlite_New_Row = True

      If Split_SIG_Index < Last_Scrolling_Index Then
        Last_Scrolling_Index -= 1
      End If

    ElseIf e.KeyCode = Keys.Down And Split_SIG_Index < DrugInfo.DataGrid1.RowCount - 1 Then
      Split_SIG_Index += 1
      Highlite_New_Row = True

      ' With the selection at row 3 or below, two rows stay visible above it; a Down from row 4
      ' gives index 5 and first visible row 3.
      If Split_SIG_Index >= 3 Then Last_Scrolling_Index = Split_SIG_Index - 2

    ElseIf e.KeyCode = Keys.Next Then
      ' With RowCount 10, index 5 is below 6 and moves to 8, while index 6 goes to the last row,
      ' 9.
      If Split_SIG_Index < DrugInfo.DataGrid1.RowCount - 4 Then
        Split_SIG_Index += 3
      Else
        Split_SIG_Index = DrugInfo.DataGrid1.RowCount - 1
      End If
      Highlite_New_Row = True

      ' The first visible row is two above the selection and never below 0.
      Last_Scrolling_Index = Split_SIG_Index - 2

      If Last_Scrolling_Index < 0 Then
        Last_Scrolling_Index = 0
      End If

    ElseIf e.KeyCode = Keys.Prior Then
      ' From index 2 this moves to 0, and that row becomes the first visible one.
      If Split_SIG_Index >= 3 Then
        Split_SIG_Index -= 3
      Else
        Split_SIG_Index = 0
      End If
      Highlite_New_Row = True
      Last_Scrolling_Index = Split_SIG_Index

    End If

    ' Change handlers are detached whatever key was pressed, and they are reattached at the end.
    Remove_All_DrugInfo_Change_Handlers() '21Dec2021

    If Highlite_New_Row Then
      Remove_Handlers()  '15Oct2021

      DrugInfo.DataGrid1.ClearSelection()
      DrugInfo.DataGrid1.Rows(Split_SIG_Index).Selected = True

      Save_Current_Intake_Data()

      Cur_Intake_No = Split_SIG_Index

      Show_Intake_Info(Cur_Intake_No)
      Establish_Intake_Times()

      Set_Intake_Times_buttons()
    End If

    ' The selection and scroll are applied on every key, so the grid shows Split_SIG_Index and
    ' Last_Scrolling_Index even when no row change was handled above.
    Remove_Handlers()  '15Oct2021

    DrugInfo.DataGrid1.Rows(Split_SIG_Index).Selected = True
    DrugInfo.DataGrid1.FirstDisplayedScrollingRowIndex = Last_Scrolling_Index

    Add_Handlers()  '15Oct2021

    Add_All_DrugInfo_Change_Handlers() '21Dec2021

  End Sub

#End Region

#Region "Del"

  ''' <summary>
  ''' Removes the current intake from all seven lists at the same index, which keeps them aligned.
  ''' Nothing is saved first because the shown intake is thrown away.
  ''' </summary>
  Private Sub Del_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    Remove_Handlers()  '15Oct2021

    AM_Intake_List.RemoveAt(Cur_Intake_No)
    PM_Intake_List.RemoveAt(Cur_Intake_No)
    SP_Intake_List.RemoveAt(Cur_Intake_No)
    HS_Intake_List.RemoveAt(Cur_Intake_No)

    Instruction_List.RemoveAt(Cur_Intake_No)
    Lng_Instruction_List.RemoveAt(Cur_Intake_No)
    SPC_Process_List.RemoveAt(Cur_Intake_No)

    ' Shows the intake before the deleted one; deleting index 0 gives -1, which is clamped to 0
    ' and so shows the intake that was at index 1.
    Cur_Intake_No -= 1
    If Cur_Intake_No < 0 Then Cur_Intake_No = 0

    Show_Intake_Info(Cur_Intake_No)

    Set_Intake_Times_buttons()
  End Sub

#End Region

#Region "Dates"

  ''' <summary>
  ''' Reports whether Dt is in the date list of slot iTime ("AM", "PM", "SP" or "HS"); any other
  ''' slot gives False. DateTime equality also compares the time of day.
  ''' </summary>
  Private Function Selected_Date(ByVal Dt As DateTime, ByVal iTime As String) As Boolean

    If iTime = "AM" Then
      For i = 0 To Selected_Dates_AM.Count - 1
        If Selected_Dates_AM.Item(i) = Dt Then Return True
      Next
    ElseIf iTime = "PM" Then
      For i = 0 To Selected_Dates_PM.Count - 1
        If Selected_Dates_PM.Item(i) = Dt Then Return True
      Next
    ElseIf iTime = "SP" Then
      For i = 0 To Selected_Dates_SP.Count - 1
        If Selected_Dates_SP.Item(i) = Dt Then Return True
      Next
    ElseIf iTime = "HS" Then
      For i = 0 To Selected_Dates_HS.Count - 1
        If Selected_Dates_HS.Item(i) = Dt Then Return True
      Next
    End If

    Return False
  End Function

#Region "DayRender"

  ''' <summary>
  ''' Draws each calendar day itself, using the slot named by the sender's Tag. Selected days get a
  ''' light blue background and bold 9 pt text; unselected past days of the shown month are struck
  ''' out; days outside the shown month are gray.
  ''' </summary>
  Private Sub MonthCalendar_DayRender(ByVal sender As Object, ByVal e As Pabo.Calendar.DayRenderEventArgs)


    Dim BackBrush As SolidBrush
    If Selected_Date(e.Date, sender.tag) Then
      BackBrush = New SolidBrush(Color.LightBlue)
    Else
      BackBrush = New SolidBrush(Color.White)
    End If

    Dim textBrush As SolidBrush
    Dim DrawFont As Font
    Dim sf = New StringFormat()


    If (e.Date.Month = sender.ActiveMonth.Month) And (e.Date.Year = sender.ActiveMonth.Year) Then
      textBrush = New SolidBrush(Color.Black)

      If Selected_Date(e.Date, sender.Tag) Then
        DrawFont = New Font("Arial", 9, FontStyle.Bold)
      ElseIf e.Date < Today Then
        DrawFont = New Font("Arial", 8, FontStyle.Strikeout)
      Else
        DrawFont = New Font("Arial", 8, FontStyle.Regular)
      End If
    Else
      DrawFont = New Font("Arial", 8, FontStyle.Regular)
      textBrush = New SolidBrush(Color.Gray)
    End If

    Dim iOffset As Integer
    ' Days from an earlier month that do not fall on Sunday (DayOfWeek 0) are drawn one pixel up
    ' and left.
    If e.Date.Month < sender.activemonth.month And e.Date.DayOfWeek > 0 Then
      iOffset = -1
    Else
      iOffset = 0
    End If

    Dim rect = New Rectangle(iOffset, iOffset, e.Width, e.Height)

    sf.Alignment = StringAlignment.Far
    sf.LineAlignment = StringAlignment.Near

    e.OwnerDraw = True
    e.Graphics.FillRectangle(BackBrush, rect)
    e.Graphics.DrawString(e.Date.Day.ToString(), DrawFont, textBrush, rect, sf)

    ' The brushes, format and font are created on every call, so they are disposed here after
    ' drawing.
    BackBrush.Dispose()
    textBrush.Dispose()
    sf.Dispose()
    DrawFont.Dispose()
  End Sub

#End Region

#Region "Date Clicks"

  ''' <summary>
  ''' Clicking a date from today on toggles it in the AM list; past dates are ignored.
  ''' </summary>
  Private Sub MonthCalendar_AM_DayClick(ByVal sender As Object, ByVal e As Pabo.Calendar.DayClickEventArgs)

    Dim Found As Boolean = False

    If e.Date >= Today Then

      Remove_Handlers()  '15Oct2021

      For i = 0 To Selected_Dates_AM.Count - 1
        If Selected_Dates_AM.Item(i) = e.Date Then
          Found = True
          ' Exit For is needed because RemoveAt shifts the items after i.
          Selected_Dates_AM.RemoveAt(i)
          Exit For
        End If
      Next

      If Found = False Then
        Selected_Dates_AM.Add(e.Date)
      End If

      Set_Intake_Times_buttons()

    End If


  End Sub

  ''' <summary>
  ''' Toggles the clicked date in the PM list, as the AM handler does.
  ''' </summary>
  Private Sub MonthCalendar_PM_DayClick(ByVal sender As Object, ByVal e As Pabo.Calendar.DayClickEventArgs)

    Dim Found As Boolean = False

    If e.Date >= Today Then

      Remove_Handlers()  '15Oct2021

      For i = 0 To Selected_Dates_PM.Count - 1
        If Selected_Dates_PM.Item(i) = e.Date Then
          Found = True
          Selected_Dates_PM.RemoveAt(i)
          Exit For
        End If
      Next

      If Found = False Then
        Selected_Dates_PM.Add(e.Date)
      End If

      Set_Intake_Times_buttons()

    End If

  End Sub

  ''' <summary>
  ''' Toggles the clicked date in the SP list, as the AM handler does.
  ''' </summary>
  Private Sub MonthCalendar_SP_DayClick(ByVal sender As Object, ByVal e As Pabo.Calendar.DayClickEventArgs)

    Dim Found As Boolean = False

    If e.Date >= Today Then

      Remove_Handlers()  '15Oct2021

      For i = 0 To Selected_Dates_SP.Count - 1
        If Selected_Dates_SP.Item(i) = e.Date Then
          Found = True
          Selected_Dates_SP.RemoveAt(i)
          Exit For
        End If
      Next

      If Found = False Then
        Selected_Dates_SP.Add(e.Date)
      End If

      Set_Intake_Times_buttons()

    End If

  End Sub

  ''' <summary>
  ''' Toggles the clicked date in the HS list, as the AM handler does.
  ''' </summary>
  Private Sub MonthCalendar_HS_DayClick(ByVal sender As Object, ByVal e As Pabo.Calendar.DayClickEventArgs)

    Dim Found As Boolean = False

    If e.Date >= Today Then

      Remove_Handlers()  '15Oct2021

      For i = 0 To Selected_Dates_HS.Count - 1
        If Selected_Dates_HS.Item(i) = e.Date Then
          Found = True
          Selected_Dates_HS.RemoveAt(i)
          Exit For
        End If
      Next

      If Found = False Then
        Selected_Dates_HS.Add(e.Date)
      End If

      Set_Intake_Times_buttons()

    End If

  End Sub

#End Region

#End Region

#End Region

  Private Sub Drug_Name_Leave(sender As Object, e As EventArgs)
    DrugInfo.Drug_Name.Text = DrugInfo.Drug_Name.Text.Trim
  End Sub

  Private Sub Drug_Desc_Leave(sender As Object, e As EventArgs)
    DrugInfo.Drug_Desc.Text = DrugInfo.Drug_Desc.Text.Trim
  End Sub

  Private Sub QM_Profile_Click(sender As Object, e As EventArgs)
    MsgBox("This prescription is NOT PROCESSED/DISPENSED by the pharmacy. The prescriptions are dispensed by other agency viz. HOSPICE/ VETERAN'S AFFAIR (VA)" + vbNewLine +
           "This Med will print on MAR (PROFILE ONLY) and other reports asking for 'ALL MEDS' in the configuration." + vbNewLine +
           "This way the facility also knows the prescriptions are either their stock bottle (or) supplied by another agency (not this pharmacy)." + vbNewLine +
           "Thus, the pharmacy knows NOT TO PACKAGE PROFILE ONLY prescriptions", vbOKOnly)
  End Sub

  Private Sub QM_Man_Inp_Click(sender As Object, e As EventArgs)
    MsgBox("The Meds marked as Manual Input will never be deleted during Imports, irregardless of which Import Option is chosen", vbOKOnly)
  End Sub

  ''' <summary>
  ''' Presc_ID stays "-1" unless the text equals a prescriber's "LastName, FirstName". The loop does
  ''' not stop at a match, so the last matching prescriber wins.
  ''' </summary>
  Private Sub Prescriber_TextChanged(sender As Object, e As EventArgs)
    DrugInfo.Presc_ID.Text = "-1"
    For i = 0 To Config.Common.Prescribers.Count - 1
      If (DrugInfo.Prescriber.Text = Config.Common.Prescribers(i).Prescriber_LastName + ", " + Config.Common.Prescribers(i).Prescriber_FirstName) Then
        DrugInfo.Presc_ID.Text = Config.Common.Prescribers(i).Presc_ID.ToString
      End If
    Next
  End Sub

  ''' <summary>
  ''' The logoff timer is reset on every change. Validation and button updates are skipped when the
  ''' sender's name starts with "QM_" or is in DrugInfo_Ignore_List, and the name is compared in
  ''' upper case.
  ''' </summary>
  Public Sub Druginfo_Changed(sender As Object, e As EventArgs)
    Reset_Auto_Logoff_Timer()

    If Not (Not sender.name.ToString.ToUpper.StartsWith("QM_") AndAlso Not In_Ignore_List(sender.name.ToUpper, DrugInfo_Ignore_List)) Then Exit Sub

    Validate_Changes()

    Apply_Button_Views()
  End Sub


#Region "Multiple Intake Processing"


#End Region

End Module
