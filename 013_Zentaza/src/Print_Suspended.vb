''' <summary>
''' Dialog that collects print options for suspended patients: the caller reads DialogResult, which
''' is OK only when Print is clicked and Cancel when Cancel is clicked. Loading the form selects the
''' first scope option, which fires Set_Facility_Info to fill the checked list. That list is built
''' from Main.DataGridView2's facility IDs, with names taken from the configured facilities.
''' Select_All and Button1 check or clear every entry.
''' </summary>
Public Class Print_Suspended
    ' Dialog box for LIst of the day


#Region "Form_Controls"
    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles Print.Click

        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()                              ' reeturn DialogResult.OK
    End Sub

    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()                              ' reeturn DialogResult.Cancel
    End Sub

    Private Sub Print_Suspended_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.Icon = Common.Get_App_Icon(False)             ' Use Active Icon
        ' Changing the index from its initial -1 raises SelectedIndexChanged, so the facility list
        ' is filled here on first display.
        ComboBox1.SelectedIndex = 0
    End Sub

    Private Sub Set_Facility_Info(sender As System.Object, e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' load all distinct facilities in this list
        Dim Facilities As New List(Of String)
        FacilityCListBox.Items.Clear()
        ' The first entry is always the "Empty Facilities" option, ahead of the sorted IDs.
        FacilityCListBox.Items.Add("-- Empty Facilities --")
        For Row_1 = 0 To Main.DataGridView2.RowCount - 1
            ' Index 0 uses only visible rows; index 1 also includes hidden rows.
            If Main.DataGridView2.Rows(Row_1).Visible Or (Not Main.DataGridView2.Rows(Row_1).Visible And ComboBox1.SelectedIndex = 1) Then
                If Main.DataGridView2.Rows(Row_1).Cells("FACILITY_ID").Value.ToString.Trim.Length > 0 Then
                    If Not Facilities.Contains(Main.DataGridView2.Rows(Row_1).Cells("FACILITY_ID").Value) Then
                        Facilities.Add(Main.DataGridView2.Rows(Row_1).Cells("FACILITY_ID").Value)
                    End If
                End If
            End If
        Next
        ' IDs are sorted as strings, so "10" comes before "9".
        Facilities.Sort()
        For Row_1 = 0 To Facilities.Count - 1
            Dim FacilityFound As Boolean = False
            For ROW_2 = 0 To Config.Common.Facilities.Count - 1
                ' Each configured facility with a matching ID adds its own entry, so a duplicated
                ' ID in the configuration produces two entries.
                If Config.Common.Facilities(ROW_2).Facility_ID = Facilities(Row_1) Then
                    FacilityCListBox.Items.Add("ID:" & Config.Common.Facilities(ROW_2).Facility_ID & " - Name:" & Config.Common.Facilities(ROW_2).Facility_name)
                    FacilityFound = True
                End If
            Next
            ' An ID with no configured facility is still listed, without a name.
            If Not FacilityFound Then
                FacilityCListBox.Items.Add("ID:" & Facilities(Row_1))
            End If
        Next Row_1
        ' Every entry, including the empty-facilities one, starts checked.
        Select_All_Click(Me, Nothing)
    End Sub

    Private Sub Select_All_Click(sender As System.Object, e As System.EventArgs) Handles Select_All.Click
        'simply set all items checked
        For Row_1 = 0 To FacilityCListBox.Items.Count - 1
            FacilityCListBox.SetItemChecked(Row_1, True)
        Next
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        'simply set all items cleared
        For Row_1 = 0 To FacilityCListBox.Items.Count - 1
            FacilityCListBox.SetItemChecked(Row_1, False)
        Next
    End Sub

    Private Sub Video_Patient_List_Click(sender As Object, e As EventArgs) Handles Video_Patient_List.Click
        Dim call_webpage As New Process
        Try
            ' The default system handler opens the address, and any failure is silently ignored.
            System.Diagnostics.Process.Start("https://youtu.be/ZfconXWU_Fw")
            call_webpage.Dispose()
        Catch ex As Exception

        End Try
    End Sub

#End Region

End Class
