''' <summary>
''' Runs a dialog that creates or edits one entry in the shared Intake_Times list: four daily start
''' times, their long and short descriptions with optional custom text, a colour set, a default flag
''' and a number. Loading fills the controls with handlers detached, then attaches one change
''' handler to every input. That handler hides and clears the unused custom boxes, then revalidates,
''' and any error message disables OK. OK writes the controls back into the list, replacing the
''' entry at Curr_intake_Index for "Edit" or appending otherwise, and then enforces a single default
''' entry. Action must be set before the form loads.
''' </summary>
Public Class Int_Time
    ''' <summary>
    ''' Holds "New" or "Edit" and must be set before the form is shown. Load and save treat any
    ''' value other than "Edit" as a new entry, and the duplicate-name check runs only for exactly
    ''' "New".
    ''' </summary>
    Public Action As String = ""
    ''' <summary>
    ''' Attaches the same handler to all nineteen inputs, so any change revalidates the whole form.
    ''' Load calls this only after it has filled the controls, so filling them does not trigger
    ''' validation or clearing part way through.
    ''' </summary>
    Public Sub Add_Intake_Times_Handlers()
        AddHandler Intake_color_Set.SelectedIndexChanged, AddressOf Intake_Data_Changed
        AddHandler AM_Start.ValueChanged, AddressOf Intake_Data_Changed
        AddHandler Noon_Start.ValueChanged, AddressOf Intake_Data_Changed
        AddHandler Ev_Start.ValueChanged, AddressOf Intake_Data_Changed
        AddHandler Bed_Start.ValueChanged, AddressOf Intake_Data_Changed

        AddHandler Custom_AM.TextChanged, AddressOf Intake_Data_Changed
        AddHandler custom_PM.TextChanged, AddressOf Intake_Data_Changed
        AddHandler Custom_SP.TextChanged, AddressOf Intake_Data_Changed
        AddHandler Custom_HS.TextChanged, AddressOf Intake_Data_Changed

        AddHandler AM_SD.SelectedIndexChanged, AddressOf Intake_Data_Changed
        AddHandler PM_SD.SelectedIndexChanged, AddressOf Intake_Data_Changed
        AddHandler SP_SD.SelectedIndexChanged, AddressOf Intake_Data_Changed
        AddHandler HS_SD.SelectedIndexChanged, AddressOf Intake_Data_Changed

        AddHandler AM_LD.SelectedIndexChanged, AddressOf Intake_Data_Changed
        AddHandler PM_LD.SelectedIndexChanged, AddressOf Intake_Data_Changed
        AddHandler SP_LD.SelectedIndexChanged, AddressOf Intake_Data_Changed
        AddHandler HS_LD.SelectedIndexChanged, AddressOf Intake_Data_Changed

        AddHandler Cust_Shrt_AM.TextChanged, AddressOf Intake_Data_Changed
        AddHandler Cust_Shrt_PM.TextChanged, AddressOf Intake_Data_Changed
        AddHandler Cust_Shrt_SP.TextChanged, AddressOf Intake_Data_Changed
        AddHandler Cust_Shrt_HS.TextChanged, AddressOf Intake_Data_Changed


    End Sub
    ''' <summary>
    ''' Detaches every handler attached above. Load calls this first so that a second load does not
    ''' attach each handler twice, which would run validation twice per change.
    ''' </summary>
    Public Sub Remove_Intake_Times_Handlers()
        RemoveHandler Intake_color_Set.SelectedIndexChanged, AddressOf Intake_Data_Changed
        RemoveHandler AM_Start.ValueChanged, AddressOf Intake_Data_Changed
        RemoveHandler Noon_Start.ValueChanged, AddressOf Intake_Data_Changed
        RemoveHandler Ev_Start.ValueChanged, AddressOf Intake_Data_Changed
        RemoveHandler Bed_Start.ValueChanged, AddressOf Intake_Data_Changed

        RemoveHandler Custom_AM.TextChanged, AddressOf Intake_Data_Changed
        RemoveHandler custom_PM.TextChanged, AddressOf Intake_Data_Changed
        RemoveHandler Custom_SP.TextChanged, AddressOf Intake_Data_Changed
        RemoveHandler Custom_HS.TextChanged, AddressOf Intake_Data_Changed

        RemoveHandler AM_SD.SelectedIndexChanged, AddressOf Intake_Data_Changed
        RemoveHandler PM_SD.SelectedIndexChanged, AddressOf Intake_Data_Changed
        RemoveHandler SP_SD.SelectedIndexChanged, AddressOf Intake_Data_Changed
        RemoveHandler HS_SD.SelectedIndexChanged, AddressOf Intake_Data_Changed

        RemoveHandler AM_LD.SelectedIndexChanged, AddressOf Intake_Data_Changed
        RemoveHandler PM_LD.SelectedIndexChanged, AddressOf Intake_Data_Changed
        RemoveHandler SP_LD.SelectedIndexChanged, AddressOf Intake_Data_Changed
        RemoveHandler HS_LD.SelectedIndexChanged, AddressOf Intake_Data_Changed

        RemoveHandler Cust_Shrt_AM.TextChanged, AddressOf Intake_Data_Changed
        RemoveHandler Cust_Shrt_PM.TextChanged, AddressOf Intake_Data_Changed
        RemoveHandler Cust_Shrt_SP.TextChanged, AddressOf Intake_Data_Changed
        RemoveHandler Cust_Shrt_HS.TextChanged, AddressOf Intake_Data_Changed

    End Sub
    ''' <summary>
    ''' The custom boxes are hidden and cleared before validation runs. A box left holding text
    ''' beside a non-custom dropdown would otherwise raise the "used with Custom ... only" error.
    ''' </summary>
    Public Sub Intake_Data_Changed(sender As Object, e As System.EventArgs)
        Set_Custom_Fields()
        Check_Times_Validation()
    End Sub
    Public Sub Check_Times_Validation()
        ' The label is cleared first and reused as the error flag: any text left in it at the end
        ' disables OK. A later check can overwrite an earlier message, so only the last one found
        ' is shown.
        Err_Label.Text = ""
        ' The caption depends only on whether the main form's interface name is one of eleven
        ' exact strings. It does not affect validation.
        If Form1.interface_name.Text = "PrimeRx Enterprise" Or
            Form1.interface_name.Text = "PrimeRx Cloud" Or
            Form1.interface_name.Text = "PharmacyRx" Or
            Form1.interface_name.Text = "Pharmaserv" Or
            Form1.interface_name.Text = "PioneerRx" Or
            Form1.interface_name.Text = "PacMed Generic with NDC" Or
            Form1.interface_name.Text = "QS/1" Or
            Form1.interface_name.Text = "SharpRx" Or
            Form1.interface_name.Text = "QS/1 HL7" Or
            Form1.interface_name.Text = "NewLeaf" Or
            Form1.interface_name.Text = "Win-Rx" Then
            Time_Use.Text = "Times used for Reports And Interface HOA"
        Else
            Time_Use.Text = "Times used for Reports only"
        End If
        ' All four hours at zero means the pickers were never set, so they are filled with the
        ' default times. While handlers are attached, each assignment re-enters validation through
        ' the value-changed event. AM is already at 4 after the first assignment, so the reset
        ' does not repeat.
        If AM_Start.Value.Hour = 0 And
               Noon_Start.Value.Hour = 0 And
               Ev_Start.Value.Hour = 0 And
               Bed_Start.Value.Hour = 0 Then
            AM_Start.Value = #1/1/2011 4:00:00 AM#
            Noon_Start.Value = #1/1/2011 12:00:00 PM#
            Ev_Start.Value = #1/1/2011 4:00:00 PM#
            Bed_Start.Value = #1/1/2011 8:00:00 PM#
        End If
        ' When every time is before noon, the four must strictly ascend. For example, 4:00, 6:00,
        ' 8:00, 10:00 passes and 4:00, 8:00, 6:00, 10:00 fails.
        If AM_Start.Value.Hour < 12 And
            Noon_Start.Value.Hour < 12 And
            Ev_Start.Value.Hour < 12 And
            Bed_Start.Value.Hour < 12 Then
            If Not (AM_Start.Value.TimeOfDay < Noon_Start.Value.TimeOfDay And
                Noon_Start.Value.TimeOfDay < Ev_Start.Value.TimeOfDay And
                Ev_Start.Value.TimeOfDay < Bed_Start.Value.TimeOfDay) Then
                Err_Label.Text = "Start Times must be Ascending. Use Military format"
            End If
        Else
            ' Otherwise morning < noon < evening is still required. Bedtime may either follow
            ' evening on the same day (hour 12 to 23) or wrap past midnight (hour 0 to 11), in
            ' which case it must be earlier than morning. With AM 4:00 and evening 16:00, bedtime
            ' 20:00 passes, 1:00 passes as a wrap, and 5:00 fails because 5:00 is not before 4:00.
            If Not (AM_Start.Value.TimeOfDay < Noon_Start.Value.TimeOfDay And
                Noon_Start.Value.TimeOfDay < Ev_Start.Value.TimeOfDay And
                   ((Bed_Start.Value.Hour >= 12 And Bed_Start.Value.Hour <= 23 And
                Ev_Start.Value.TimeOfDay < Bed_Start.Value.TimeOfDay) Or
                (Bed_Start.Value.Hour >= 0 And Bed_Start.Value.Hour <= 11 And
                Bed_Start.Value.TimeOfDay < AM_Start.Value.TimeOfDay))) Then
                Err_Label.Text = "Start Times must be Ascending. Use Military format"
            End If
        End If
        ' This ElseIf chain reports only the first rule broken. Custom text must be present
        ' exactly when its dropdown reads "Custom...", checked long descriptions first and then
        ' short ones, followed by the name rules.
        If Custom_AM.Text.Length > 0 And
            AM_LD.Text <> "Custom..." Then
            Err_Label.Text = "Custom Morning Text used with Custom Long Desc only"
        ElseIf custom_PM.Text.Length > 0 And
         PM_LD.Text <> "Custom..." Then
            Err_Label.Text = "Custom Noon Text used with Custom Long Desc only"
        ElseIf Custom_SP.Text.Length > 0 And
         SP_LD.Text <> "Custom..." Then
            Err_Label.Text = "Custom Evening Text used with Custom Long Desc only"
        ElseIf Custom_HS.Text.Length > 0 And
         HS_LD.Text <> "Custom..." Then
            Err_Label.Text = "Custom BedTime Text used with Custom Long Desc only"
        ElseIf Custom_AM.Text.Length = 0 And
         AM_LD.Text = "Custom..." Then
            Err_Label.Text = "Custom Morning REQUIRES Long Desc"
        ElseIf custom_PM.Text.Length = 0 And
         PM_LD.Text = "Custom..." Then
            Err_Label.Text = "Custom Noon REQUIRES Custom Long Desc"
        ElseIf Custom_SP.Text.Length = 0 And
         SP_LD.Text = "Custom..." Then
            Err_Label.Text = "Custom Evening REQUIRES Custom Long Desc"
        ElseIf Custom_HS.Text.Length = 0 And
         HS_LD.Text = "Custom..." Then
            Err_Label.Text = "Custom BedTime REQUIRES Custom Long Desc"
        ElseIf Cust_Shrt_AM.Text.Length > 0 And
         AM_SD.Text <> "Custom..." Then
            Err_Label.Text = "Custom Short Morning Text used with Custom Short Desc only"
        ElseIf Cust_Shrt_PM.Text.Length > 0 And
         PM_SD.Text <> "Custom..." Then
            Err_Label.Text = "Custom Short Noon Text used with Custom Short Desc only"
        ElseIf Cust_Shrt_SP.Text.Length > 0 And
         SP_SD.Text <> "Custom..." Then
            Err_Label.Text = "Custom Short Evening Text used with Custom Short Desc only"
        ElseIf Cust_Shrt_HS.Text.Length > 0 And
         HS_SD.Text <> "Custom..." Then
            Err_Label.Text = "Custom Short Bedtime Text used with Custom Short Desc only"
        ElseIf Cust_Shrt_AM.Text.Length = 0 And
         AM_SD.Text = "Custom..." Then
            Err_Label.Text = "Custom Morning REQUIRES Short Desc"
        ElseIf Cust_Shrt_PM.Text.Length = 0 And
         PM_SD.Text = "Custom..." Then
            Err_Label.Text = "Custom Noon REQUIRES Short Desc"
        ElseIf Cust_Shrt_SP.Text.Length = 0 And
         SP_SD.Text = "Custom..." Then
            Err_Label.Text = "Custom Evening REQUIRES Short Desc"
        ElseIf Cust_Shrt_HS.Text.Length = 0 And
         HS_SD.Text = "Custom..." Then
            Err_Label.Text = "Custom Bedtime REQUIRES Short Desc"
        ElseIf New_Intake_Name.Text.Trim.Length = 0 Then
            Err_Label.Text = "Intake Name is REQUIRED"
        ElseIf New_Intake_Name.Text.Trim.Length > 0 And Action = "New" Then
            For i As Integer = 0 To Intake_Times.Count - 1
                If Intake_Times.Item(i).Int_Name.Trim.ToUpper = New_Intake_Name.Text.Trim.ToUpper Then
                    Err_Label.Text = "Intake Name already Exists"
                End If
            Next
        End If
        ' Whitespace-only text counts as no error here, though the messages set above are never
        ' blank.
        If Err_Label.Text.Trim.Length > 0 Then
            OK_Button.Enabled = False
        Else
            OK_Button.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' Each custom box is shown only while its dropdown reads "Custom...", and is emptied when
    ''' hidden so stale text is neither saved nor flagged. While handlers are attached, clearing a
    ''' box raises its text-changed event and re-enters Intake_Data_Changed.
    ''' </summary>
    Public Sub Set_Custom_Fields()
        If AM_LD.Text = "Custom..." Then
            Custom_AM.Visible = True
        Else
            Custom_AM.Text = ""
            Custom_AM.Visible = False
        End If
        If PM_LD.Text = "Custom..." Then
            custom_PM.Visible = True
        Else
            custom_PM.Text = ""
            custom_PM.Visible = False
        End If
        If SP_LD.Text = "Custom..." Then
            Custom_SP.Visible = True
        Else
            Custom_SP.Text = ""
            Custom_SP.Visible = False
        End If
        If HS_LD.Text = "Custom..." Then
            Custom_HS.Visible = True
        Else
            Custom_HS.Text = ""
            Custom_HS.Visible = False
        End If
        If AM_SD.Text = "Custom..." Then
            Cust_Shrt_AM.Visible = True
        Else
            Cust_Shrt_AM.Text = ""
            Cust_Shrt_AM.Visible = False
        End If
        If PM_SD.Text = "Custom..." Then
            Cust_Shrt_PM.Visible = True
        Else
            Cust_Shrt_PM.Text = ""
            Cust_Shrt_PM.Visible = False
        End If
        If SP_SD.Text = "Custom..." Then
            Cust_Shrt_SP.Visible = True
        Else
            Cust_Shrt_SP.Text = ""
            Cust_Shrt_SP.Visible = False
        End If
        If HS_SD.Text = "Custom..." Then
            Cust_Shrt_HS.Visible = True
        Else
            Cust_Shrt_HS.Text = ""
            Cust_Shrt_HS.Visible = False
        End If
    End Sub
    Public Sub Save_Current_Intake_Times()
        Dim Current_Time As New Common.Non_SQL.Int_Times_Struc

        ' Starts from the default field values returned by Reset_Intake_Times. In edit mode it
        ' starts from the existing entry instead, so any field not copied from the controls below
        ' keeps its stored value.
        Current_Time = Cmn_NonSQL.Reset_Intake_Times()
        If Action = "Edit" Then
            Current_Time = Intake_Times(Curr_intake_Index)
        End If
        Current_Time.Int_Name = New_Intake_Name.Text
        Current_Time.Int_Color_Set = Intake_color_Set.Text
        Current_Time.Defaut = Default_Intake.Checked

        Current_Time.AM_Start_Time = AM_Start.Value
        Current_Time.PM_Start_Time = Noon_Start.Value
        Current_Time.SP_Start_Time = Ev_Start.Value
        Current_Time.HS_Start_Time = Bed_Start.Value

        Current_Time.AM_Long_Desc = AM_LD.Text
        Current_Time.AM_Short_Desc = AM_SD.Text
        Current_Time.AM_Custom_Desc = Custom_AM.Text
        Current_Time.PM_Long_Desc = PM_LD.Text
        Current_Time.PM_Short_Desc = PM_SD.Text
        Current_Time.PM_Custom_Desc = custom_PM.Text
        Current_Time.SP_Long_Desc = SP_LD.Text
        Current_Time.SP_Short_Desc = SP_SD.Text
        Current_Time.SP_Custom_Desc = Custom_SP.Text
        Current_Time.HS_Long_Desc = HS_LD.Text
        Current_Time.HS_Short_Desc = HS_SD.Text
        Current_Time.HS_Custom_Desc = Custom_HS.Text

        Current_Time.AM_Custom_Shrt_Desc = Cust_Shrt_AM.Text
        Current_Time.PM_Custom_Shrt_Desc = Cust_Shrt_PM.Text
        Current_Time.SP_Custom_Shrt_Desc = Cust_Shrt_SP.Text
        Current_Time.HS_Custom_Shrt_Desc = Cust_Shrt_HS.Text

        ' CInt converts the number shown in the read-only-style label filled at load, which is
        ' either the stored number or the next free one.
        Current_Time.Int_No = CInt(Int_No.Text)

        ' The entry is edited by removing it and inserting the new value at the same index, so its
        ' position in the list does not change. A new entry goes to the end.
        If Action = "Edit" Then
            Intake_Times.RemoveAt(Curr_intake_Index)
            Intake_Times.Insert(Curr_intake_Index, Current_Time)
        Else
            Intake_Times.Add(Current_Time)
        End If
    End Sub
    ''' <summary>
    ''' Must run after Save_Current_Intake_Times, so the entry just saved is already in the list
    ''' and, sharing the dialog's name, keeps its flag.
    ''' </summary>
    Public Sub Validate_Default_Intake()
        ' Set all other Default intakes to FALSE
        Dim Current_Time As New Common.Non_SQL.Int_Times_Struc
        If Default_Intake.Checked = True Then
            For i As Integer = 0 To Intake_Times.Count - 1
                ' The name comparison is exact and untrimmed. Every other entry flagged as default
                ' is unflagged and written back at the same index, which leaves at most this
                ' dialog's entry as default.
                If Intake_Times.Item(i).Defaut = True And Not Intake_Times.Item(i).Int_Name = New_Intake_Name.Text Then
                    Current_Time = Intake_Times.Item(i)
                    Current_Time.Defaut = False
                    Intake_Times.RemoveAt(i)
                    Intake_Times.Insert(i, Current_Time)
                End If
            Next
        Else
            ' When the box is unchecked this branch only warns if no entry in the list is still
            ' default; it changes nothing itself.
            Dim Default_Found As Boolean = False
            For i As Integer = 0 To Intake_Times.Count - 1
                If Intake_Times.Item(i).Defaut = True Then
                    Default_Found = True
                End If
            Next
            If Default_Found = False Then
                MsgBox("Need at least 1 Default Intake Times." + vbNewLine +
                       "Set Back to Standard 'Zentaza' Intake Time", MsgBoxStyle.Information)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns True only when no entry was default and an entry named exactly "Zentaza" was set as
    ''' default. Returns False when a default already exists or no such entry is found.
    ''' </summary>
    Public Function Reset_Default_Intake() As Boolean
        ' If any error checks get here. Then no default found. May happen if they deleted intake and it was default.
        ' Set standard intake 'Zentaza' to default
        Dim Current_Time As New Common.Non_SQL.Int_Times_Struc
        ' Scans the whole list; one flagged entry anywhere is enough to return False without
        ' changes.
        Dim Default_Found As Boolean = False
        For i As Integer = 0 To Intake_Times.Count - 1
            If Intake_Times.Item(i).Defaut = True Then
                Default_Found = True
            End If
        Next
        If Default_Found = False Then
            MsgBox("Need at least 1 Default Intake Times." + vbNewLine +
                   "Set Back to Standard 'Zentaza' Intake Time", MsgBoxStyle.Information)
            ' Only the first entry whose name equals the literal exactly, case included, is
            ' flagged. It is written back at the same index and the function returns at once.
            For i As Integer = 0 To Intake_Times.Count - 1
                If Intake_Times.Item(i).Int_Name = "Zentaza" Then
                    Current_Time = Intake_Times.Item(i)
                    Current_Time.Defaut = True
                    Intake_Times.RemoveAt(i)
                    Intake_Times.Insert(i, Current_Time)
                    Return True
                End If
            Next
        End If
        Return False
    End Function

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        ' DialogResult is set before saving, so the caller sees OK once Close returns. Saving runs
        ' before the default check, which relies on the saved entry being in the list.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Save_Current_Intake_Times()
        Validate_Default_Intake()
        If Action = "New" Then
            ' Only new entries add their trimmed name to the main form's list; an edited entry
            ' keeps its name, so the list needs no change.
            Form1.Intake_Name.Items.Add(New_Intake_Name.Text.Trim)
        End If
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        ' Cancel leaves Intake_Times untouched, because the list is written only by the OK path.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' The name box is wired here rather than in the handler lists, so renaming revalidates without
    ''' triggering Set_Custom_Fields.
    ''' </summary>
    Public Sub New_Intake_Name_TextChanged(sender As Object, e As System.EventArgs) Handles New_Intake_Name.TextChanged
        Check_Times_Validation()
    End Sub

    Private Sub Int_Time_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Handlers are detached while the controls are filled. Otherwise each assignment would
        ' revalidate, and a custom box set before its dropdown would be cleared by
        ' Set_Custom_Fields.
        Remove_Intake_Times_Handlers()
        ' The colour list is rebuilt from the configured colour sets on every load, so selection
        ' indexes refer to the current configuration order.
        Intake_color_Set.Items.Clear()
        For i As Integer = 0 To Config.Common.Color_Sets.Count - 1
            Intake_color_Set.Items.Add(Config.Common.Color_Sets.Item(i).Color_Set_Name)
        Next
        If Action = "Edit" Then
            Load_current_Intake_Data()
        Else
            AM_Start.Value = #1/1/2011 4:00:00 AM#
            Noon_Start.Value = #1/1/2011 12:00:00 PM#
            Ev_Start.Value = #1/1/2011 4:00:00 PM#
            Bed_Start.Value = #1/1/2011 8:00:00 PM#
            Custom_AM.Text = ""

            ' New entries start with fixed preset dropdown indexes, the bedtime ones differing
            ' from the other three periods.
            AM_LD.SelectedIndex = 1
            AM_SD.SelectedIndex = 1
            custom_PM.Text = ""

            PM_LD.SelectedIndex = 1
            PM_SD.SelectedIndex = 1

            Custom_SP.Text = ""
            SP_LD.SelectedIndex = 1
            SP_SD.SelectedIndex = 1
            Custom_HS.Text = ""
            HS_LD.SelectedIndex = 2
            HS_SD.SelectedIndex = 2

            Cust_Shrt_AM.Text = ""
            Cust_Shrt_PM.Text = ""
            Cust_Shrt_SP.Text = ""
            Cust_Shrt_HS.Text = ""
            Default_Intake.Checked = False
            ' At least one colour set is required here. The search starts at index 1 because index
            ' 0 is already selected. If "Zentaza" is not found, index 0 stays selected.
            Intake_color_Set.SelectedIndex = 0
            For i As Integer = 1 To Intake_color_Set.Items.Count - 1
                If Intake_color_Set.Items.Item(i) = "Zentaza" Then
                    Intake_color_Set.SelectedIndex = i
                End If
            Next
            New_Intake_Name.Text = ""
            New_Intake_Name.Enabled = True
            ' The new number is one past the highest existing number, not the count. Entries
            ' numbered 1, 3 and 2 give 4, and an empty list gives 1.
            Dim Max_Int_No As Integer = 0
            For i As Integer = 0 To Intake_Times.Count - 1
                Max_Int_No = Math.Max(Max_Int_No, Intake_Times.Item(i).Int_No)
            Next
            Int_No.Text = (Max_Int_No + 1).ToString
            ' Runs directly because the handlers that would normally call it are still detached at
            ' this point.
            Set_Custom_Fields()
        End If
        ' Handlers are attached only after all controls hold their final values. One explicit
        ' validation then sets the error label and the OK button's state.
        Add_Intake_Times_Handlers()
        Check_Times_Validation()

    End Sub
    Public Sub Load_current_Intake_Data()
        ' Curr_intake_Index must point at an existing entry before an edit load; every read below
        ' uses it.
        Int_No.Text = CStr(Intake_Times.Item(Curr_intake_Index).Int_No)
        ' If the control rejects a stored time, a fixed default time of day is used instead, so
        ' loading continues. The same applies to each of the four times.
        Try
            AM_Start.Value = Intake_Times.Item(Curr_intake_Index).AM_Start_Time
        Catch ex As Exception
            AM_Start.Value = #1/1/2011 4:00:00 AM#
        End Try
        Try
            Noon_Start.Value = Intake_Times.Item(Curr_intake_Index).PM_Start_Time
        Catch
            Noon_Start.Value = #1/1/2011 12:00:00 PM#
        End Try
        Try
            Ev_Start.Value = Intake_Times.Item(Curr_intake_Index).SP_Start_Time
        Catch
            Ev_Start.Value = #1/1/2011 4:00:00 PM#
        End Try
        Try
            Bed_Start.Value = Intake_Times.Item(Curr_intake_Index).HS_Start_Time
        Catch
            Bed_Start.Value = #1/1/2011 8:00:00 PM#
        End Try

        ' Custom text is set before its dropdown. This order is only safe because handlers are
        ' detached while Load runs this method.
        Custom_AM.Text = Intake_Times.Item(Curr_intake_Index).AM_Custom_Desc
        AM_LD.Text = Intake_Times.Item(Curr_intake_Index).AM_Long_Desc
        AM_SD.Text = Intake_Times.Item(Curr_intake_Index).AM_Short_Desc
        custom_PM.Text = Intake_Times.Item(Curr_intake_Index).PM_Custom_Desc
        PM_LD.Text = Intake_Times.Item(Curr_intake_Index).PM_Long_Desc
        PM_SD.Text = Intake_Times.Item(Curr_intake_Index).PM_Short_Desc
        Custom_SP.Text = Intake_Times.Item(Curr_intake_Index).SP_Custom_Desc
        SP_LD.Text = Intake_Times.Item(Curr_intake_Index).SP_Long_Desc
        SP_SD.Text = Intake_Times.Item(Curr_intake_Index).SP_Short_Desc
        Custom_HS.Text = Intake_Times.Item(Curr_intake_Index).HS_Custom_Desc
        HS_LD.Text = Intake_Times.Item(Curr_intake_Index).HS_Long_Desc
        HS_SD.Text = Intake_Times.Item(Curr_intake_Index).HS_Short_Desc

        Cust_Shrt_AM.Text = Intake_Times.Item(Curr_intake_Index).AM_Custom_Shrt_Desc
        Cust_Shrt_PM.Text = Intake_Times.Item(Curr_intake_Index).PM_Custom_Shrt_Desc
        Cust_Shrt_SP.Text = Intake_Times.Item(Curr_intake_Index).SP_Custom_Shrt_Desc
        Cust_Shrt_HS.Text = Intake_Times.Item(Curr_intake_Index).HS_Custom_Shrt_Desc
        Default_Intake.Checked = Intake_Times.Item(Curr_intake_Index).Defaut
        New_Intake_Name.Text = Intake_Times.Item(Curr_intake_Index).Int_Name
        ' The name is locked in edit mode because Validate_Default_Intake and the duplicate check
        ' both identify the entry by name.
        New_Intake_Name.Enabled = False
        ' The stored colour set is matched trimmed and case-insensitive. If several items match,
        ' the last one wins.
        For i As Integer = 0 To Intake_color_Set.Items.Count - 1
            If Intake_color_Set.Items.Item(i).ToString.Trim.ToUpper = Intake_Times.Item(Curr_intake_Index).Int_Color_Set.Trim.ToUpper Then
                Intake_color_Set.SelectedIndex = i
            End If
        Next
        ' If no item matched, the first colour set is selected. The list was rebuilt at load, so
        ' nothing was selected before this loop.
        If Intake_color_Set.SelectedIndex = -1 Then
            Intake_color_Set.SelectedIndex = 0
        End If
        Set_Custom_Fields()

    End Sub

End Class
