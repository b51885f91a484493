' Lets the user search the drug database's NDC table by drug name or by NDC, shows the hits in a
' grid, and appends the ticked rows to the shared PTL_Rack list. Either search button calls
' Fill_Grid. Fill_Grid uses Config.Common.PTL_NDC_Level to merge hits that share an NDC prefix,
' and flags any NDC already in PTL_Rack with its drawer number. Column 0 holds a 0/1 tick. The row
' click handler, Select_All and Clear set that tick and keep SPC_Apply enabled only when at least
' one row is ticked. SPC_Apply reads the drawer number and vacuum from the Pill_Rack form, adds
' the entries, and closes the dialog with OK.
Imports System.Data.SQLite
Imports Common
Public Class Add_Med_Rack
    Dim Special_Process As String
    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' A non-blank name searches DRUG_NAME; otherwise the NDC text searches NDC_NO. Either value is
    ''' trimmed, uppercased and wrapped in % wildcards, so "asp" becomes "%ASP%" and matches any
    ''' position.
    ''' </summary>
    Public Sub Fill_Grid(ByVal Srch_Name As String, ByVal Srch_NDC As String)
        Dim SQL As New SQL_Cls.SQL_Connectors(1)
        ' The grid is emptied first, so each search replaces the previous results instead of
        ' adding to them.
        DataGridView1.Rows.Clear()
        If Common.OpenConnection2(SQL.Conn, Common.Drug_DataBase, True, True) = True Then
            SQL.Cmd.CommandText = "SELECT NDC_NO, DRUG_NAME,  DRUG_DESC "
            SQL.Cmd.CommandText += "FROM NDC "
            If Srch_Name.Trim.Length > 0 Then
                SQL.Cmd.CommandText += "WHERE DRUG_NAME LIKE @Srch "
                SQL.Cmd.Parameters.AddWithValue("@Srch", "%" & Srch_Name.Trim.ToUpper & "%")
            Else
                SQL.Cmd.CommandText += "WHERE NDC_NO LIKE @Srch "
                SQL.Cmd.Parameters.AddWithValue("@Srch", "%" & Srch_NDC.Trim.ToUpper & "%")
            End If
            SQL.Cmd.CommandText += "ORDER BY NDC_NO"
            Try
                Dim Already_In As Boolean = False
                Dim Found_Any As Boolean = False
                Dim What_Flag As Integer = -1
                SQL.Rdr = SQL.Cmd.ExecuteReader()
                While SQL.Rdr.Read
                    Found_Any = True
                    Already_In = False
                    ' At NDC level 9, a record whose first nine characters match a row already in
                    ' the grid is skipped. For example, 12345678901 and 12345678902 collapse into
                    ' one row, the lower one, because results are ordered by NDC_NO.
                    For i As Integer = 0 To DataGridView1.Rows.Count - 1 Step 1
                        If DataGridView1.Rows(i).Cells(1).Value.ToString.Trim.Length >= 9 Then
                            If Config.Common.PTL_NDC_Level = 9 AndAlso SQL.Rdr(0).ToString.Length >= 9 Then
                                If DataGridView1.Rows(i).Cells(1).Value.ToString.Substring(0, 9) = SQL.Rdr(0).ToString.Substring(0, 9) Then
                                    Already_In = True
                                    Exit For
                                End If
                            End If
                        End If
                    Next i

                    If Already_In = False Then
                        What_Flag = -1
                        ' What_Flag stays -1 unless a rack entry matches. At level 9 only the
                        ' first nine characters are compared; at other levels the whole NDC is
                        ' compared. The first matching entry's drawer number is kept.
                        For i As Integer = 0 To PTL_Rack.Count - 1 Step 1
                            If Config.Common.PTL_NDC_Level = 9 AndAlso SQL.Rdr(0).ToString.Length >= 9 Then
                                If PTL_Rack(i).NDC = SQL.Rdr(0).ToString.Substring(0, 9) Then
                                    What_Flag = PTL_Rack(i).Drawer_No
                                    Exit For
                                End If
                            Else
                                If PTL_Rack(i).NDC = SQL.Rdr(0).ToString Then
                                    What_Flag = PTL_Rack(i).Drawer_No
                                    Exit For
                                End If
                            End If
                        Next i
                        ' Rows with no rack match get an empty status cell. Matched rows get the
                        ' drawer note and a coral background on all five cells.
                        If What_Flag = -1 Then
                            DataGridView1.Rows.Add(0, SQL.Rdr(0).ToString.Trim, SQL.Rdr(1).ToString.Trim, SQL.Rdr(2).ToString.Trim, "")
                        Else
                            DataGridView1.Rows.Add(0, SQL.Rdr(0).ToString.Trim, SQL.Rdr(1).ToString.Trim, SQL.Rdr(2).ToString.Trim, "Already in Drawer #" & What_Flag.ToString)
                            DataGridView1.Rows(DataGridView1.RowCount - 1).Cells(0).Style.BackColor = Color.Coral
                            DataGridView1.Rows(DataGridView1.RowCount - 1).Cells(1).Style.BackColor = Color.Coral
                            DataGridView1.Rows(DataGridView1.RowCount - 1).Cells(2).Style.BackColor = Color.Coral
                            DataGridView1.Rows(DataGridView1.RowCount - 1).Cells(3).Style.BackColor = Color.Coral
                            DataGridView1.Rows(DataGridView1.RowCount - 1).Cells(4).Style.BackColor = Color.Coral
                        End If
                    End If
                End While
                SQL.Rdr.Close()
                ' Found_Any is set by every record read, including skipped duplicates, so the
                ' message appears only when the query returned nothing.
                If Found_Any = False Then
                    MsgBox("No Information found in Drug DB", MsgBoxStyle.Exclamation)
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            SQL.Conn.Close()
        End If
        SQL.Dispose()
        ' New rows start unticked (0), so Apply is disabled until something is ticked again.
        SPC_Apply.Enabled = False
    End Sub

    Private Sub Search_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Search_Button.Click
        Dim Srch_Name As String = InputBox("Search :  ", "Search Box")
        ' InputBox returns an empty string on Cancel, so a cancelled or empty prompt leaves the
        ' grid untouched.
        If Srch_Name.Length > 0 Then
            Fill_Grid(Srch_Name, "")
            Select_All.Visible = True
        End If
    End Sub

    Private Sub Select_All_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Select_All.Click
        ' Ticks every row, including coral ones already assigned to a drawer.
        For i As Integer = 0 To DataGridView1.RowCount - 1 Step 1
            DataGridView1.Rows(i).Cells(0).Value = 1
        Next i
        SPC_Apply.Enabled = True
    End Sub

    Private Sub SPC_Apply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SPC_Apply.Click
        Dim Tmp_Med_Rack_LCL As PTL_Rack_Struc
        For i As Integer = 0 To DataGridView1.RowCount - 1 Step 1
            If CInt(DataGridView1.Rows(i).Cells(0).Value) = 1 Then
                ' The NDC is cut to nine characters only when it is longer than nine and the level
                ' is 9. For example, 12345678901 is stored as 123456789, which matches what
                ' Fill_Grid compares against.
                If DataGridView1.Rows(i).Cells(1).Value.ToString.Trim.Length > 9 Then
                    If Config.Common.PTL_NDC_Level = 9 Then
                        Tmp_Med_Rack_LCL.NDC = DataGridView1.Rows(i).Cells(1).Value.ToString.Substring(0, 9)
                    Else
                        Tmp_Med_Rack_LCL.NDC = DataGridView1.Rows(i).Cells(1).Value.ToString
                    End If
                Else
                    Tmp_Med_Rack_LCL.NDC = DataGridView1.Rows(i).Cells(1).Value.ToString
                End If
                ' Every ticked row goes to the same drawer and vacuum strength, taken from the
                ' Pill_Rack form. CInt throws if the drawer text is not numeric.
                Tmp_Med_Rack_LCL.Drawer_No = CInt(Pill_Rack.Drawer_No.Text)
                Tmp_Med_Rack_LCL.Name = DataGridView1.Rows(i).Cells(2).Value.ToString
                Tmp_Med_Rack_LCL.Vacuum_Strength = Pill_Rack.Vacuum.Value
                ' The remaining fields get fixed defaults, and the expiry is set far in the
                ' future.
                Tmp_Med_Rack_LCL.Unit = "F"c
                Tmp_Med_Rack_LCL.Barcode = ""
                Tmp_Med_Rack_LCL.Batch = ""
                Tmp_Med_Rack_LCL.Expiry = New System.DateTime(2099, 12, 31)
                Tmp_Med_Rack_LCL.Pill_Bottle = ""
                PTL_Rack.Add(Tmp_Med_Rack_LCL)
            End If
        Next i

        ' OK tells the caller that PTL_Rack may have grown.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' The grid starts empty and Apply starts disabled until a search is run and a row is ticked.
    ''' </summary>
    Private Sub Med_Spc_Process_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = Common.Get_App_Icon(False)
        DataGridView1.Rows.Clear()
        SPC_Apply.Enabled = False
    End Sub

    ''' <summary>
    ''' The grid is kept 200 pixels narrower and 100 pixels shorter than the form, leaving room for
    ''' the buttons.
    ''' </summary>
    Private Sub Med_Spc_Process_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Dim NSIZE As Size = Me.Size
        NSIZE.Height -= 100
        NSIZE.Width -= 200
        DataGridView1.Size = NSIZE
        NSIZE = DataGridView1.Size
    End Sub

    ''' <summary>
    ''' Unticks every row; with nothing selected, Apply is disabled.
    ''' </summary>
    Private Sub Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clear.Click
        For i As Integer = 0 To DataGridView1.RowCount - 1 Step 1
            DataGridView1.Rows(i).Cells(0).Value = 0
        Next i
        SPC_Apply.Enabled = False
    End Sub

    Private Sub NDC_Srch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NDC_Srch.Click
        Dim Srch_NDC As String = InputBox("Search : ", "Search Box")
        If Srch_NDC.Length > 0 Then
            Fill_Grid("", Srch_NDC)
            Select_All.Visible = True
        End If
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        ' Clicks on the header row (index -1) or outside the tick column are ignored.
        If e.RowIndex < 0 OrElse e.ColumnIndex <> 0 Then
            Exit Sub
        End If
        ' Flips the tick between 0 and 1.
        If DataGridView1.Rows(e.RowIndex).Cells(0).Value = 0 Then
            DataGridView1.Rows(e.RowIndex).Cells(0).Value = 1
        Else
            DataGridView1.Rows(e.RowIndex).Cells(0).Value = 0
        End If
        ' Counts the ticked rows after the flip, so Apply is enabled only while at least one row
        ' is ticked.
        Dim Line_Sel As Integer = 0
        For i As Integer = 0 To DataGridView1.RowCount - 1 Step 1
            If DataGridView1.Rows(i).Cells(0).Value = 1 Then
                Line_Sel += 1
            End If
        Next i
        If Line_Sel > 0 Then
            SPC_Apply.Enabled = True
        Else
            SPC_Apply.Enabled = False
        End If
    End Sub
End Class
