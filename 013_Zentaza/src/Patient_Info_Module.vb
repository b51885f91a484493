' Keeps the shared state of the patient information form and connects its controls to their event
' handlers. Patient_Info_Add_Handlers first detaches everything through
' Patient_Info_Release_Handlers, then attaches the named handlers. It then has
' Set_All_change_Handlers walk the form's control tree by type, so every edit also reaches
' Patient_Info_Changed. Facility and configuration changes both end in Load_Required_Config, which
' reads the current Config_List and Fac_ID text. Get_Button_Info queries the database for the
' patient in IDNO and returns one letter for each kind of extra data found.
Imports Pabo.Calendar
Imports System.Data.SQLite
Imports System.Net.Mime.MediaTypeNames
Imports System.Runtime.InteropServices.ComTypes
Imports system.Security.Cryptography
Imports Common.SQL_Cls
Imports Common.Non_SQL
Partial Module Patient_Info_Module

    ''' <summary>
    ''' Patient key used by Get_Button_Info; it is concatenated into each query's WHERE clause, so
    ''' it must be set before that call.
    ''' </summary>
    Public IDNO As Integer
    Public Old_Patient_Info As Common.Non_SQL.Patient_Info_Struc
    Public Orig_Facility As String
    Private Original_Patient_Info As Common.Non_SQL.Patient_Info_Struc
    ''' <summary>
    ''' Form that every handler in this module reads and attaches to; it must be assigned before
    ''' Patient_Info_Add_Handlers or Patient_Info_Release_Handlers runs.
    ''' </summary>
    Public PatientInfo As PatientInfo_Form
    Public Changes_Saved As Boolean = False
    Public Data_Updated As Boolean = False

    Public Context_Row As Integer = 0

    Public New_Pill_No As Integer = 0
    Public Cur_Pill_No As Integer = 0
    ''' <summary>
    ''' Facility ID to compare against in FACID_Changed; while it is empty, changing the facility
    ''' never clears the location.
    ''' </summary>
    Public Orig_FAC_ID As String = ""
    Public Old_Meds_Info As New List(Of Common.Non_SQL.Med_Info_Struc)
    Public Patient_Info_Config_Changed As Boolean = False
    Private Patient_Info_Ignore_List As New List(Of String)
    Public Med_Action As String
    Public Button_Colors As String = ""
    Public Suspended As Boolean
    Private Form_Loaded As Boolean = False
    ''' <summary>
    ''' Linear, case-insensitive match made by upper-casing both sides, so "Name_Box" matches
    ''' "NAME_BOX". An empty list returns False, and a Nothing Ctrl_Name throws when ToUpper is
    ''' called on it.
    ''' </summary>
    Public Function In_Ignore_List(Ctrl_Name As String, Ignore_List As List(Of String)) As Boolean

        For index As Integer = 0 To Ignore_List.Count - 1
            If Ctrl_Name.ToUpper = Ignore_List(index).ToUpper Then
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Routes every user-editable change on MyForm to the supplied delegates. Grid, calendar and
    ''' row events need their own delegate types, so they are passed separately from the plain
    ''' EventHandler. Calling this twice without removing first subscribes each handler twice, and
    ''' each change then fires it twice.
    ''' </summary>
    Public Sub Set_All_change_Handlers(ByVal MyForm As Form, ByVal MySub As EventHandler, ByVal MyCellHandler As DataGridViewCellEventHandler, ByVal MyRowAdd As DataGridViewRowsAddedEventHandler, ByVal MyRowDelete As DataGridViewRowsRemovedEventHandler, ByVal MyDayClick As DayClickEventHandler)

        ' Resizing or moving the form counts as a change as well, through the same MySub.
        AddHandler MyForm.SizeChanged, MySub
        AddHandler MyForm.LocationChanged, MySub

        Dim All_Controls As New List(Of Control)
        ' All_Controls is handed to the search and is emptied before each following search, so
        ' each control type starts from an empty list.
        For Each MyBox As TextBox In Cmn_NonSQL.FindControlRecursive(All_Controls, MyForm, GetType(TextBox))
            AddHandler MyBox.TextChanged, MySub
        Next
        All_Controls.Clear()
        For Each MyBox As MaskedTextBox In Cmn_NonSQL.FindControlRecursive(All_Controls, MyForm, GetType(MaskedTextBox))
            AddHandler MyBox.TextChanged, MySub
        Next
        All_Controls.Clear()
        For Each MyBox As NumericUpDown In Cmn_NonSQL.FindControlRecursive(All_Controls, MyForm, GetType(NumericUpDown))
            AddHandler MyBox.ValueChanged, MySub
        Next
        All_Controls.Clear()
        ' Combo boxes get both events, so picking an item from the list and typing free text each
        ' reach MySub.
        For Each MyBox As ComboBox In Cmn_NonSQL.FindControlRecursive(All_Controls, MyForm, GetType(ComboBox))
            AddHandler MyBox.SelectedIndexChanged, MySub
            AddHandler MyBox.TextChanged, MySub
        Next
        All_Controls.Clear()
        For Each MyBox As CheckBox In Cmn_NonSQL.FindControlRecursive(All_Controls, MyForm, GetType(CheckBox))
            AddHandler MyBox.CheckedChanged, MySub
        Next
        All_Controls.Clear()
        For Each MyBox As RadioButton In Cmn_NonSQL.FindControlRecursive(All_Controls, MyForm, GetType(RadioButton))
            AddHandler MyBox.CheckedChanged, MySub
        Next
        All_Controls.Clear()
        For Each MyBox As DataGridView In Cmn_NonSQL.FindControlRecursive(All_Controls, MyForm, GetType(DataGridView))
            AddHandler MyBox.RowsAdded, MyRowAdd
            AddHandler MyBox.RowsRemoved, MyRowDelete
            ' Single clicks and double clicks on a cell share one handler, which receives the same
            ' event args type for both.
            AddHandler MyBox.CellClick, MyCellHandler
            AddHandler MyBox.CellDoubleClick, MyCellHandler
        Next
        All_Controls.Clear()
        For Each MyBox As Button In Cmn_NonSQL.FindControlRecursive(All_Controls, MyForm, GetType(Button))
            AddHandler MyBox.Click, MySub
        Next
        All_Controls.Clear()
        For Each MyBox As DateTimePicker In Cmn_NonSQL.FindControlRecursive(All_Controls, MyForm, GetType(DateTimePicker))
            AddHandler MyBox.ValueChanged, MySub
        Next
        All_Controls.Clear()
        For Each MyBox As MonthCalendar In Cmn_NonSQL.FindControlRecursive(All_Controls, MyForm, GetType(MonthCalendar))
            AddHandler MyBox.DayClick, MyDayClick
        Next
        All_Controls.Clear()
        For Each MyBox As CheckedListBox In Cmn_NonSQL.FindControlRecursive(All_Controls, MyForm, GetType(CheckedListBox))
            AddHandler MyBox.SelectedIndexChanged, MySub
        Next

    End Sub
    Public Sub Remove_All_Patient_Change_Handlers()
        ' The same Patient_Info_Changed method is passed for all five delegate types, so grid, row
        ' and calendar events all land in one place.
        Remove_All_change_Handlers(PatientInfo, AddressOf Patient_Info_Changed,
                                AddressOf Patient_Info_Changed, AddressOf Patient_Info_Changed, AddressOf Patient_Info_Changed, AddressOf Patient_Info_Changed)
    End Sub
    Public Sub Set_All_Patient_Change_Handlers()
        Set_All_change_Handlers(PatientInfo, AddressOf Patient_Info_Changed,
                                AddressOf Patient_Info_Changed, AddressOf Patient_Info_Changed, AddressOf Patient_Info_Changed, AddressOf Patient_Info_Changed)
    End Sub

    ''' <summary>
    ''' Exact mirror of Set_All_change_Handlers, event for event. Any event added there must also be
    ''' removed here, or repeated attach cycles will stack subscriptions. Removing a delegate that
    ''' is not subscribed does nothing, so this is harmless on a form that was never wired.
    ''' </summary>
    Public Sub Remove_All_change_Handlers(ByVal MyForm As Form, ByVal MySub As EventHandler, ByVal MyCellHandler As DataGridViewCellEventHandler, ByVal MyRowAdd As DataGridViewRowsAddedEventHandler, ByVal MyRowDelete As DataGridViewRowsRemovedEventHandler, ByVal MyDayClick As DayClickEventHandler)

        RemoveHandler MyForm.SizeChanged, MySub
        RemoveHandler MyForm.LocationChanged, MySub

        Dim All_Controls As New List(Of Control)
        For Each MyBox As TextBox In Cmn_NonSQL.FindControlRecursive(All_Controls, MyForm, GetType(TextBox))
            RemoveHandler MyBox.TextChanged, MySub
        Next
        All_Controls.Clear()
        For Each MyBox As MaskedTextBox In Cmn_NonSQL.FindControlRecursive(All_Controls, MyForm, GetType(MaskedTextBox))
            RemoveHandler MyBox.TextChanged, MySub
        Next
        All_Controls.Clear()
        For Each MyBox As NumericUpDown In Cmn_NonSQL.FindControlRecursive(All_Controls, MyForm, GetType(NumericUpDown))
            RemoveHandler MyBox.ValueChanged, MySub
        Next
        All_Controls.Clear()
        For Each MyBox As ComboBox In Cmn_NonSQL.FindControlRecursive(All_Controls, MyForm, GetType(ComboBox))
            RemoveHandler MyBox.SelectedIndexChanged, MySub
            RemoveHandler MyBox.TextChanged, MySub
        Next
        All_Controls.Clear()
        For Each MyBox As CheckBox In Cmn_NonSQL.FindControlRecursive(All_Controls, MyForm, GetType(CheckBox))
            RemoveHandler MyBox.CheckedChanged, MySub
        Next
        All_Controls.Clear()
        For Each MyBox As RadioButton In Cmn_NonSQL.FindControlRecursive(All_Controls, MyForm, GetType(RadioButton))
            RemoveHandler MyBox.CheckedChanged, MySub
        Next
        All_Controls.Clear()
        For Each MyBox As DataGridView In Cmn_NonSQL.FindControlRecursive(All_Controls, MyForm, GetType(DataGridView))
            RemoveHandler MyBox.RowsAdded, MyRowAdd
            RemoveHandler MyBox.RowsRemoved, MyRowDelete
            RemoveHandler MyBox.CellClick, MyCellHandler
            RemoveHandler MyBox.CellDoubleClick, MyCellHandler

        Next
        All_Controls.Clear()
        For Each MyBox As Button In Cmn_NonSQL.FindControlRecursive(All_Controls, MyForm, GetType(Button))
            RemoveHandler MyBox.Click, MySub
        Next
        All_Controls.Clear()
        For Each MyBox As DateTimePicker In Cmn_NonSQL.FindControlRecursive(All_Controls, MyForm, GetType(DateTimePicker))
            RemoveHandler MyBox.ValueChanged, MySub
        Next
        All_Controls.Clear()
        For Each MyBox As MonthCalendar In Cmn_NonSQL.FindControlRecursive(All_Controls, MyForm, GetType(MonthCalendar))
            RemoveHandler MyBox.DayClick, MyDayClick
        Next
        All_Controls.Clear()
        For Each MyBox As CheckedListBox In Cmn_NonSQL.FindControlRecursive(All_Controls, MyForm, GetType(CheckedListBox))
            RemoveHandler MyBox.SelectedIndexChanged, MySub
        Next
    End Sub
    ''' <summary>
    ''' Custom sort for the medication grid. Setting Handled to True makes the grid use SortResult.
    ''' Columns that match neither test leave Handled False and keep the grid's default comparison.
    ''' </summary>
    Private Sub Med_GridView_SortCompare(sender As Object, e As DataGridViewSortCompareEventArgs)

        ' PILL_NO is compared as an integer, so 12 versus 9 gives 1 and 12 sorts after 9, whereas
        ' as text "12" would come first. An empty or non-numeric cell makes Integer.Parse throw.
        If e.Column.Name = "PILL_NO" Then
            If Integer.Parse(e.CellValue1.ToString) > Integer.Parse(e.CellValue2.ToString) Then
                e.SortResult = 1
            ElseIf Integer.Parse(e.CellValue1.ToString) < Integer.Parse(e.CellValue2.ToString) Then
                e.SortResult = -1
            Else
                e.SortResult = 0
            End If
            e.Handled = True
            Return
        End If

        ' Icon columns sort by the text of each cell value's Tag, read late-bound because
        ' CellValue is typed Object. A missing value or Tag on either side counts as equal.
        If e.Column.Name.StartsWith("ICON") Then
            If e.CellValue1 Is Nothing Or e.CellValue2 Is Nothing Then
                e.SortResult = 0
            ElseIf e.CellValue1.tag Is Nothing Or e.CellValue2.Tag Is Nothing Then
                e.SortResult = 0
            ElseIf e.CellValue1.Tag.ToString > e.CellValue2.Tag.ToString Then
                e.SortResult = 1
            ElseIf e.CellValue1.Tag.ToString < e.CellValue2.Tag.ToString Then
                e.SortResult = -1
            Else
                e.SortResult = 0
            End If
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Releasing first keeps a second call from subscribing each handler again, which would make
    ''' every click run twice.
    ''' </summary>
    Public Sub Patient_Info_Add_Handlers()

        Patient_Info_Release_Handlers()

        AddHandler PatientInfo.Med_Grouping_Btn.Click, AddressOf Customize_Intake_Times
        AddHandler PatientInfo.Extra_Info.Click, AddressOf Additional_Info_Click
        AddHandler PatientInfo.OK_Button.Click, AddressOf OK_Button_Click
        AddHandler PatientInfo.Med_GridView.CellDoubleClick, AddressOf datagridview1_CellDoubleClick
        AddHandler PatientInfo.Med_GridView.CellMouseDoubleClick, AddressOf datagridview1_CellMouseDoubleClick
        AddHandler PatientInfo.Printall_Btn.Click, AddressOf Printall_Btn_Click
        ' Size and location changes share one handler, just as the generic change wiring does for
        ' Patient_Info_Changed.
        AddHandler PatientInfo.SizeChanged, AddressOf PatientInfo_SizeChanged
        AddHandler PatientInfo.LocationChanged, AddressOf PatientInfo_SizeChanged
        AddHandler PatientInfo.Cancel_Button.Click, AddressOf Cancel_Button_Click
        AddHandler PatientInfo.FormClosing, AddressOf Form_Closing
        AddHandler PatientInfo.NewMEd_Button.Click, AddressOf NewMed_Button_Click
        AddHandler PatientInfo.Show_Meds_Grid.Click, AddressOf Show_Meds_Grid_Click
        AddHandler PatientInfo.DayCare_Btn.Click, AddressOf DayCare_Click
        AddHandler PatientInfo.Med_GridView.Sorted, AddressOf Datagridview1_Sorted
        AddHandler PatientInfo.Del_Med_Button.Click, AddressOf Del_Med_Button_Click
        AddHandler PatientInfo.Modify_CalDate.Click, AddressOf Modify_CalDate_Click
        AddHandler PatientInfo.Med_Status.SelectedIndexChanged, AddressOf Med_Status_Changed
        AddHandler PatientInfo.Med_No_CB.CheckedChanged, AddressOf Med_No_CB_Changed
        AddHandler PatientInfo.Picture.Click, AddressOf PatientInfo.Picture_Choose
        AddHandler PatientInfo.ClearPictureToolStripMenuItem.Click, AddressOf ClearPictureToolStripMenuItem_Click
        AddHandler PatientInfo.Patient_Doctor.TextChanged, AddressOf Patient_Doctor_TextChanged
        AddHandler PatientInfo.Med_GridView.MouseClick, AddressOf Med_GridView_MouseClick
        AddHandler PatientInfo.HoldMedToolStripMenuItem.Click, AddressOf HoldMedToolStripMenuItem_Click
        AddHandler PatientInfo.Facility_Clear.Click, AddressOf Facility_Clear_Click
        ' Fac_ID has two handlers: text edits go to Facility_Changed and list selections go to
        ' FACID_Changed.
        AddHandler PatientInfo.Fac_ID.TextChanged, AddressOf Facility_Changed
        AddHandler PatientInfo.Custom_Set.SelectedIndexChanged, AddressOf Custom_Set_changed
        AddHandler PatientInfo.Config_List.SelectedIndexChanged, AddressOf Change_Config_Index
        AddHandler PatientInfo.Fac_ID.SelectedIndexChanged, AddressOf FACID_Changed
        AddHandler PatientInfo.Only_Show_Zentaza_Meds.CheckedChanged, AddressOf Zentaza_Only_Checkchanged
        AddHandler PatientInfo.Language_Box.TextChanged, AddressOf Language_Change
        AddHandler PatientInfo.Med_GridView.SelectionChanged, AddressOf Med_Gridview1_SelectionChanged
        AddHandler PatientInfo.Edit_Med_Button.Click, AddressOf Edit_Med_Button_Click
        AddHandler PatientInfo.Suspend_Button.Click, AddressOf Suspend_Button_Click
        AddHandler PatientInfo.Font_Plus.Click, AddressOf Font_Plus_Click
        AddHandler PatientInfo.Font_Less.Click, AddressOf Font_Less_Click
        AddHandler PatientInfo.Deep_Blister_Icon.Click, AddressOf Deep_Blister_Icon_Click
        AddHandler PatientInfo.Med_GridView.SortCompare, AddressOf Med_GridView_SortCompare

        ' Wired last, so each control keeps its specific handler above and also reports to
        ' Patient_Info_Changed.
        Set_All_Patient_Change_Handlers()

    End Sub
    ''' <summary>
    ''' Each RemoveHandler drops only one subscription of a delegate. Running the whole set four
    ''' times therefore clears up to four stacked subscriptions left by repeated add calls. Extra
    ''' passes on an unwired handler do nothing.
    ''' </summary>
    Public Sub Patient_Info_Release_Handlers()

        For i As Integer = 0 To 3
            Remove_All_Patient_Change_Handlers()
            RemoveHandler PatientInfo.Med_Grouping_Btn.Click, AddressOf Customize_Intake_Times
            RemoveHandler PatientInfo.Extra_Info.Click, AddressOf Additional_Info_Click
            RemoveHandler PatientInfo.OK_Button.Click, AddressOf OK_Button_Click
            RemoveHandler PatientInfo.Med_GridView.CellDoubleClick, AddressOf datagridview1_CellDoubleClick
            RemoveHandler PatientInfo.Med_GridView.CellMouseDoubleClick, AddressOf datagridview1_CellMouseDoubleClick
            RemoveHandler PatientInfo.Printall_Btn.Click, AddressOf Printall_Btn_Click
            RemoveHandler PatientInfo.SizeChanged, AddressOf PatientInfo_SizeChanged
            RemoveHandler PatientInfo.LocationChanged, AddressOf PatientInfo_SizeChanged
            RemoveHandler PatientInfo.Cancel_Button.Click, AddressOf Cancel_Button_Click
            RemoveHandler PatientInfo.FormClosing, AddressOf Form_Closing
            RemoveHandler PatientInfo.NewMEd_Button.Click, AddressOf NewMed_Button_Click
            RemoveHandler PatientInfo.Show_Meds_Grid.Click, AddressOf Show_Meds_Grid_Click
            RemoveHandler PatientInfo.DayCare_Btn.Click, AddressOf DayCare_Click
            RemoveHandler PatientInfo.Med_GridView.Sorted, AddressOf Datagridview1_Sorted
            RemoveHandler PatientInfo.Del_Med_Button.Click, AddressOf Del_Med_Button_Click
            RemoveHandler PatientInfo.Modify_CalDate.Click, AddressOf Modify_CalDate_Click
            RemoveHandler PatientInfo.Med_Status.SelectedIndexChanged, AddressOf Med_Status_Changed
            RemoveHandler PatientInfo.Med_No_CB.CheckedChanged, AddressOf Med_No_CB_Changed
            RemoveHandler PatientInfo.Picture.Click, AddressOf PatientInfo.Picture_Choose
            RemoveHandler PatientInfo.ClearPictureToolStripMenuItem.Click, AddressOf ClearPictureToolStripMenuItem_Click
            RemoveHandler PatientInfo.Patient_Doctor.TextChanged, AddressOf Patient_Doctor_TextChanged
            RemoveHandler PatientInfo.Med_GridView.MouseClick, AddressOf Med_GridView_MouseClick
            RemoveHandler PatientInfo.HoldMedToolStripMenuItem.Click, AddressOf HoldMedToolStripMenuItem_Click
            RemoveHandler PatientInfo.Facility_Clear.Click, AddressOf Facility_Clear_Click
            RemoveHandler PatientInfo.Fac_ID.TextChanged, AddressOf Facility_Changed
            RemoveHandler PatientInfo.Custom_Set.SelectedIndexChanged, AddressOf Custom_Set_changed
            RemoveHandler PatientInfo.Config_List.SelectedIndexChanged, AddressOf Change_Config_Index
            RemoveHandler PatientInfo.Fac_ID.SelectedIndexChanged, AddressOf FACID_Changed
            RemoveHandler PatientInfo.Only_Show_Zentaza_Meds.CheckedChanged, AddressOf Zentaza_Only_Checkchanged
            RemoveHandler PatientInfo.Language_Box.TextChanged, AddressOf Language_Change
            RemoveHandler PatientInfo.Med_GridView.SelectionChanged, AddressOf Med_Gridview1_SelectionChanged
            RemoveHandler PatientInfo.Edit_Med_Button.Click, AddressOf Edit_Med_Button_Click
            RemoveHandler PatientInfo.Suspend_Button.Click, AddressOf Suspend_Button_Click
            RemoveHandler PatientInfo.Font_Plus.Click, AddressOf Font_Plus_Click
            RemoveHandler PatientInfo.Font_Less.Click, AddressOf Font_Less_Click
            RemoveHandler PatientInfo.Deep_Blister_Icon.Click, AddressOf Deep_Blister_Icon_Click
            RemoveHandler PatientInfo.Med_GridView.SortCompare, AddressOf Med_GridView_SortCompare
        Next

    End Sub


    ''' <summary>
    ''' Runs when a facility is picked from the Fac_ID list, and always reloads the required
    ''' configuration for the current config and facility.
    ''' </summary>
    Public Sub FACID_Changed(ByVal sender As Object, e As EventArgs)

        ' The location is cleared only when the new facility is non-blank, a non-blank original
        ' exists and the two differ. For example, "A1" to "B2" clears it, while "" to "B2" keeps
        ' it. The test is exact and untrimmed, so "A1 " counts as a change from "A1".
        If PatientInfo.Fac_ID.Text.Trim.Length > 0 AndAlso (Orig_FAC_ID.Trim.Length > 0 And Orig_FAC_ID <> PatientInfo.Fac_ID.Text) Then
            PatientInfo.Location_Txt.Text = ""
        End If

        Load_Required_Config(PatientInfo.Config_List.Text, PatientInfo.Fac_ID.Text)

    End Sub

    ''' <summary>
    ''' Any selection change also counts as activity for the auto logoff timer.
    ''' </summary>
    Private Sub Med_Gridview1_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Reset_Auto_Logoff_Timer()
        ' Edit needs only a selected row, but Delete also needs Can_Edit. With no selection, both
        ' are disabled whatever the permission.
        If PatientInfo.Med_GridView.SelectedRows.Count > 0 Then
            PatientInfo.Edit_Med_Button.Enabled = True
            PatientInfo.Del_Med_Button.Enabled = Can_Edit
        Else
            PatientInfo.Edit_Med_Button.Enabled = False
            PatientInfo.Del_Med_Button.Enabled = False
        End If

    End Sub
    Public Sub Reload_Required_Config(ByVal sender As Object, e As EventArgs)

        Load_Required_Config(PatientInfo.Config_List.Text, PatientInfo.Fac_ID.Text)

    End Sub
    ''' <summary>
    ''' Print option index 5 depends on pill photos. If they are off, the selection drops back to
    ''' index 4 and the user is told why.
    ''' </summary>
    Private Sub Custom_Set_changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If PatientInfo.Custom_Set.SelectedIndex = 5 And Config.Common.Use_Pill_Photos = False Then
            ' Setting SelectedIndex raises this event again, but with index 4 the test fails, so
            ' the second call does nothing.
            PatientInfo.Custom_Set.SelectedIndex = 4
            MsgBox("You need to enable Pill Photos before you can use this Print Option")
        End If

    End Sub
    ''' <summary>
    ''' Changing the configuration list reloads through the same path as a facility change.
    ''' </summary>
    Private Sub Change_Config_Index(ByVal sender As Object, e As EventArgs)
        Reload_Required_Config(sender, e)

    End Sub
    ''' <summary>
    ''' Builds a short code from three queries on the patient in IDNO, in the fixed order G, D, E. G
    ''' is added when MED_GROUPING has rows, D when DAYCARE has non-zero length, and E when
    ''' PATIENT_EXTRA has rows. For example, grouping and extra rows with an empty daycare give
    ''' "GE".
    ''' </summary>
    Public Function Get_Button_Info() As String
        Dim MyConnectors As New SQL_Connectors(1)
        ' The result stays empty when the connection cannot be opened.
        Get_Button_Info = ""
        Try
            If Common.OpenConnection2(MyConnectors.Conn, Common.Manual_Interface_DataBase, True, True) Then
                MyConnectors.Cmd.CommandText = " SELECT COUNT(*) FROM MED_GROUPING WHERE IDNO = " & IDNO.ToString
                If CInt(MyConnectors.Cmd.ExecuteScalar) > 0 Then Get_Button_Info = Get_Button_Info & "G"
                ' IFNULL turns a NULL DAYCARE into 0, so a missing value and an empty string both
                ' leave out "D".
                MyConnectors.Cmd.CommandText = " SELECT IFNULL(LENGTH(DAYCARE), 0) FROM PATIENT WHERE IDNO = " & IDNO.ToString
                If CInt(MyConnectors.Cmd.ExecuteScalar) > 0 Then Get_Button_Info = Get_Button_Info & "D"
                MyConnectors.Cmd.CommandText = " SELECT COUNT(*) FROM PATIENT_EXTRA WHERE IDNO = " & IDNO.ToString
                If CInt(MyConnectors.Cmd.ExecuteScalar) > 0 Then Get_Button_Info = Get_Button_Info & "E"
                MyConnectors.Conn.Close()
            End If
        Finally
            ' Dispose runs even if a query throws. The exception still propagates to the caller,
            ' and in that case the explicit Close above is skipped.
            MyConnectors.Dispose()
        End Try
    End Function
End Module
