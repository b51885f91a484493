' Lets the user find NDC rows by name or by NDC, tick some or all of them in a grid, and write one
' special processing code to every ticked row. Each search refills the grid through Fill_Grid,
' which drops the ticks and disables Apply; ticking through Select All or a cell click enables it
' again. Apply runs Apply_Processing, which maps the chosen list entry to its code through Codes,
' then stamps the change and closes the form with OK. Each database call opens and disposes its
' own connection.
Imports Common
''' <summary>
''' Massive update of special processing: NDC's found by name or by NDC are ticked in the grid and all
''' get the processing chosen in Spc_Process (the same list and codes as MedInfo's).
''' </summary>
Public Class Med_Spc_Process
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The index matches the Spc_Process list: entry 0 "Standard Processing" maps to "STD", entry 2
    ''' to "SEP", and entries 3 to 11 to "GR1" through "GR9". Both lists must keep 12 items in the
    ''' same order.
    ''' </summary>
    Private ReadOnly Codes As String() = {"STD", "NOP", "SEP", "GR1", "GR2", "GR3", "GR4", "GR5", "GR6", "GR7", "GR8", "GR9"}
    Friend WithEvents DataGridView1 As New DataGridView With {.Location = New Point(12, 12), .Size = New Size(600, 400), .AllowUserToAddRows = False, .ReadOnly = True, .RowHeadersVisible = False}
    Friend WithEvents Search_Button As New Button With {.Location = New Point(625, 12), .Size = New Size(150, 28), .Text = "Search by Name"}
    Friend WithEvents NDC_Srch As New Button With {.Location = New Point(625, 46), .Size = New Size(150, 28), .Text = "Search by NDC"}
    Friend WithEvents Select_All As New Button With {.Location = New Point(625, 80), .Size = New Size(150, 28), .Text = "Select All", .Visible = False}
    Friend WithEvents Clear As New Button With {.Location = New Point(625, 114), .Size = New Size(150, 28), .Text = "Clear"}
    Friend WithEvents Spc_Process As New ComboBox With {.Location = New Point(625, 160), .Size = New Size(150, 23), .DropDownStyle = ComboBoxStyle.DropDownList}
    Friend WithEvents SPC_Apply As New Button With {.Location = New Point(625, 190), .Size = New Size(150, 28), .Text = "Apply", .Enabled = False}
    Friend WithEvents Cancel_Button As New Button With {.Location = New Point(625, 384), .Size = New Size(150, 28), .Text = "Close", .DialogResult = DialogResult.Cancel}

    Public Sub New()
        ClientSize = New Size(790, 425)
        StartPosition = FormStartPosition.CenterParent
        Text = "Massive Update of Special Processing"
        CancelButton = Cancel_Button
        DataGridView1.Columns.Add(New DataGridViewCheckBoxColumn With {.Name = "Sel", .HeaderText = "", .Width = 30})
        DataGridView1.Columns.Add("NDC_NO", "NDC")
        DataGridView1.Columns.Add("DRUG_NAME", "Name")
        DataGridView1.Columns.Add("DRUG_DESC", "Description")
        DataGridView1.Columns.Add("SPC_PROCESS", "Processing")
        Spc_Process.Items.AddRange(New Object() {"Standard Processing", "Never Print in Blisters", "Always Print alone on a Separate Page", "Print on a Separate Page in Group 1", "Print on a Separate Page in Group 2", "Print on a Separate Page in Group 3", "Print on a Separate Page in Group 4", "Print on a Separate Page in Group 5", "Print on a Separate Page in Group 6", "Print on a Separate Page in Group 7", "Print on a Separate Page in Group 8", "Print on a Separate Page in Group 9"})
        Spc_Process.SelectedIndex = 0
        Controls.AddRange(New Control() {DataGridView1, Search_Button, NDC_Srch, Select_All, Clear, Spc_Process, SPC_Apply, Cancel_Button})
    End Sub

    Public Sub Fill_Grid(ByVal Srch_Name As String, ByVal Srch_NDC As String)
        Dim SQL As New SQL_Cls.SQL_Connectors(1)
        DataGridView1.Rows.Clear()
        If Medinfo_Module.Common.OpenConnection2(SQL.Conn, Medinfo_Module.Common.Drug_DataBase, True, True) Then
            ' A non-empty name selects DRUG_NAME; otherwise NDC_NO is searched. Callers fill only
            ' one of the two arguments, so joining them gives the single search text. For example,
            ' Fill_Grid("asp", "") matches DRUG_NAME LIKE "%ASP%".
            SQL.Cmd.CommandText = "SELECT NDC_NO, DRUG_NAME, DRUG_DESC, SPC_PROCESS FROM NDC WHERE " & If(Srch_Name.Trim.Length > 0, "DRUG_NAME", "NDC_NO") & " LIKE @Srch ORDER BY NDC_NO"
            SQL.Cmd.Parameters.AddWithValue("@Srch", "%" & (Srch_Name & Srch_NDC).Trim.ToUpper & "%")
            SQL.Rdr = SQL.Cmd.ExecuteReader()
            While SQL.Rdr.Read
                ' The first cell is the tick column and starts at 0, unticked.
                DataGridView1.Rows.Add(0, SQL.Rdr(0).ToString.Trim, SQL.Rdr(1).ToString.Trim, SQL.Rdr(2).ToString.Trim, SQL.Rdr(3).ToString.Trim)
            End While
            SQL.Rdr.Close()
            SQL.Conn.Close()
        End If
        SQL.Dispose()
        ' Refilling drops every tick, so Apply waits for a new selection.
        SPC_Apply.Enabled = False
    End Sub

    Private Sub Search_Button_Click(sender As Object, e As EventArgs) Handles Search_Button.Click, NDC_Srch.Click
        Reset_Auto_Logoff_Timer()
        ' InputBox returns an empty string on Cancel, which skips the search and leaves the grid
        ' as it was.
        Dim Srch As String = InputBox("Search : ", "Search Box")
        If Srch.Length > 0 Then
            ' Both search buttons share this handler, and the sender decides which argument of
            ' Fill_Grid gets the text.
            If sender Is Search_Button Then Fill_Grid(Srch, "") Else Fill_Grid("", Srch)
            Select_All.Visible = True
        End If
    End Sub

    Private Sub Select_All_Click(sender As Object, e As EventArgs) Handles Select_All.Click, Clear.Click
        For i As Integer = 0 To DataGridView1.RowCount - 1
            ' One handler serves Select All, which writes 1, and Clear, which writes 0.
            DataGridView1.Rows(i).Cells(0).Value = If(sender Is Select_All, 1, 0)
        Next
        ' Apply is enabled only after Select All on a non-empty grid; Clear always disables it.
        SPC_Apply.Enabled = (sender Is Select_All) And DataGridView1.RowCount > 0
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If e.RowIndex < 0 Then Exit Sub
        ' The grid is read-only, so the tick is toggled here: a content click in any cell of the
        ' row flips column 0. Header clicks have RowIndex -1 and are ignored.
        DataGridView1.Rows(e.RowIndex).Cells(0).Value = If(CInt(DataGridView1.Rows(e.RowIndex).Cells(0).Value) = 0, 1, 0)
        SPC_Apply.Enabled = DataGridView1.Rows.Cast(Of DataGridViewRow).Any(Function(R) CInt(R.Cells(0).Value) = 1)
    End Sub

    ''' <summary>
    ''' Writes the chosen processing to every ticked NDC and returns how many were changed.
    ''' </summary>
    Public Function Apply_Processing() As Integer
        Dim Count As Integer = 0
        Dim SQL As New SQL_Cls.SQL_Connectors(1)
        If Medinfo_Module.Common.OpenConnection2(SQL.Conn, Medinfo_Module.Common.Drug_DataBase, True, True) Then
            SQL.Cmd.CommandText = "UPDATE NDC SET SPC_PROCESS = @SPC, LAST_UPDT = @UPDT WHERE NDC_NO = @NDC"
            For Each Row As DataGridViewRow In DataGridView1.Rows
                If CInt(Row.Cells(0).Value) <> 1 Then Continue For
                SQL.Cmd.Parameters.Clear()
                SQL.Cmd.Parameters.AddWithValue("@SPC", Codes(Spc_Process.SelectedIndex))
                SQL.Cmd.Parameters.AddWithValue("@UPDT", Format(Now, "yyyy-MM-dd HH:mm:ss"))
                SQL.Cmd.Parameters.AddWithValue("@NDC", Row.Cells(1).Value.ToString)
                ' Adds the rows affected, so an NDC no longer in the table adds 0. The Processing
                ' cell in the grid is set to the new code either way.
                Count += SQL.Cmd.ExecuteNonQuery()
                Row.Cells(4).Value = Codes(Spc_Process.SelectedIndex)
            Next
            SQL.Conn.Close()
        End If
        SQL.Dispose()
        Return Count
    End Function

    Private Sub SPC_Apply_Click(sender As Object, e As EventArgs) Handles SPC_Apply.Click
        Reset_Auto_Logoff_Timer()
        ' The count from Apply_Processing is not shown; the form closes with OK right after the
        ' write.
        Apply_Processing()
        Medinfo_Module.Common.Update_Config_Chg_Tstmp("D", -1)
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub Med_Spc_Process_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Icon = Medinfo_Module.Common.Get_App_Icon(False)
        ' Each opening starts with an empty grid and Apply disabled until a search and a tick.
        DataGridView1.Rows.Clear()
        SPC_Apply.Enabled = False
    End Sub
End Class
