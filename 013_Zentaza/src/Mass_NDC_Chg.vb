''' <summary>
''' Provides a dialog that finds every patient prescription with a given NDC and replaces that
''' drug's details on the ticked ones. A search stores the NDC and fills the grid through Fill_Grid,
''' one row per prescription. Ticking rows makes Lookup available, and confirming a drug in MedInfo
''' makes Apply available. Apply then updates each ticked row, reading the new values from MedInfo's
''' text boxes at that moment, and writes an audit log for every row it changed. Srch_NDC and
''' New_Med_Chosen are shared across these handlers, and Set_Buttons re-reads them after every
''' action to decide which buttons to show.
''' </summary>
Public Class Mass_NDC_Chg
    ''' <summary>
    ''' Becomes True only when the MedInfo lookup returns OK, and a new search sets it back to
    ''' False, so Apply can never use drug details chosen for an earlier NDC.
    ''' </summary>
    Private New_Med_Chosen As Boolean = False
    ''' <summary>
    ''' Holds the NDC that was last entered. Queries use it trimmed and upper-cased, so " abc1 "
    ''' matches NDC ABC1.
    ''' </summary>
    Private Srch_NDC As String = ""

    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs)
        Reset_Auto_Logoff_Timer()

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click
        Reset_Auto_Logoff_Timer()

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' Column 0 of the grid is a tick flag holding 0 or 1, and this method works out the button
    ''' states from the ticks and the two fields above.
    ''' </summary>
    Public Sub Set_Buttons()
        Clear.Enabled = False
        ' Clear becomes enabled as soon as one row is ticked, and the loop stops at the first tick
        ' it finds.
        For I As Integer = 0 To DataGridView1.Rows.Count - 1
            If DataGridView1.Rows(I).Cells(0).Value = 1 Then
                Clear.Enabled = True
                Exit For
            End If
        Next

        If DataGridView1.RowCount > 0 Then
            Select_All.Visible = True
            Clear.Visible = True
            Clr_Search.Visible = True
        Else
            Select_All.Visible = False
            Clear.Visible = False
            Clr_Search.Visible = False
        End If

        ' Lookup appears only when a row is ticked, and Apply also needs a confirmed drug, so
        ' Apply always has at least one row to work on.
        If Clear.Enabled And Clear.Visible = True Then
            Lookup.Visible = True
        Else
            Lookup.Visible = False
        End If

        If New_Med_Chosen And Clear.Enabled And Clear.Visible = True Then
            Apply.Visible = True
        Else
            Apply.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the grid for Srch_NDC. If the connection cannot be opened, the grid is left empty.
    ''' </summary>
    Public Sub Fill_Grid()
        Dim sc As New Common.SQL_Cls.SQL_Connectors(1)
        ' The grid is cleared before the connection is tried, so rows from an earlier search never
        ' mix with the new result.
        DataGridView1.Rows.Clear()
        If Common.OpenConnection2(sc.Conn, Common.Manual_Interface_DataBase, True, True) Then
            ' Populate
            sc.Cmd.CommandText = "SELECT LASTNAME, FIRSTNAME, NDC, NAME, RXNO, DESCRIPTION, T1.IDNO "
            sc.Cmd.CommandText &= "FROM PATIENT T1, MEDS T2 "
            sc.Cmd.CommandText &= "WHERE T1.IDNO = T2.IDNO AND NDC = @NDC "
            sc.Cmd.CommandText &= "ORDER BY LASTNAME, FIRSTNAME, RXNO"
            sc.Cmd.Parameters.Clear()
            sc.Cmd.Parameters.AddWithValue("@NDC", Srch_NDC.Trim.ToUpper)
            Try
                sc.Rdr = sc.Cmd.ExecuteReader
                Do While sc.Rdr.Read
                    ' Grid columns are: tick (starts unticked), IDNO, "LAST,FIRST", RXNO, NAME,
                    ' DESCRIPTION. Apply depends on this order and uses cells 1, 3, 4 and 5.
                    DataGridView1.Rows.Add(0,
                                           sc.Rdr.Item(6).ToString,
                                          sc.Rdr.Item(0).ToString.Trim & "," & sc.Rdr.Item(1).ToString.Trim,
                                          sc.Rdr.Item(4).ToString.Trim,
                                          sc.Rdr.Item(3).ToString.Trim,
                                          sc.Rdr.Item(5).ToString.Trim)
                Loop
                sc.Rdr.Close()

            Catch ex As Exception
                ' If reading fails, the message is shown and any rows already added stay in the
                ' grid.
                MsgBox(ex.Message)
            End Try
            sc.Conn.Close()
        End If
        sc.Dispose()
        ' Button states are refreshed here because the row count may have changed.
        Set_Buttons()
    End Sub
    Private Sub Search_Button_Click(sender As System.Object, e As System.EventArgs) Handles Search_Button.Click
        Reset_Auto_Logoff_Timer()

        ' InputBox returns an empty string on Cancel, so in that case the current grid and the
        ' chosen drug stay as they are.
        Srch_NDC = InputBox("Search NDC Number : ", "Search Box")
        If Srch_NDC.Length > 0 Then
            ' A new NDC makes the drug chosen earlier invalid, so Lookup has to be run again
            ' before Apply shows.
            New_Med_Chosen = False
            Fill_Grid()
        End If
        Set_Buttons()
    End Sub
    Private Sub Select_All_Click(sender As System.Object, e As System.EventArgs) Handles Select_All.Click
        For I As Integer = 0 To DataGridView1.RowCount - 1
            DataGridView1.Rows(I).Cells(0).Value = 1
        Next
        Set_Buttons()
    End Sub
    Private Sub Apply_Click(sender As Object, e As EventArgs) Handles Apply.Click
        Dim Rec_Cnt As Integer
        Reset_Auto_Logoff_Timer()

        ' Apply is only visible when at least one row is ticked, so row 0 exists here. The drug
        ' name in the prompt comes from that first row.
        If MsgBox("This action will change all Med attributes in Patient Profiles from" & vbCrLf & vbCrLf &
                  DataGridView1.Rows(0).Cells(4).Value.ToString & " ==> " & MedInfo.Drug_Name.Text & vbCrLf &
                  "NDC :" + Srch_NDC.Trim & " ==> " & MedInfo.NDC_Code.Text & vbCrLf & vbCrLf &
                  "Are you sure you want to continue ?", MsgBoxStyle.YesNo, "Confirm NDC Change") = vbYes Then

            Dim sc As New Common.SQL_Cls.SQL_Connectors(1)
            If Common.OpenConnection2(sc.Conn, Common.Manual_Interface_DataBase, True, True) Then
                ProgressBar1.Visible = True
                ProgressBar1.Value = 0

                ' Every row is visited, but only ticked rows are read, updated and logged.
                For I As Integer = 0 To DataGridView1.RowCount - 1

                    ' Only Process qualifying Prescriptions
                    If CInt(DataGridView1.Rows(I).Cells(0).Value) = 1 Then
                        ' Save Old Med Values For Log
                        sc.Cmd.CommandText = "  SELECT NDC, NAME, DESCRIPTION, MANUFACTURER, DRUG_FORM, SIDE_EFFECTS, BRAND_NAME, GENERIC_NAME, IMPRINT, LASTNAME,FIRSTNAME, RXNO "
                        sc.Cmd.CommandText &= " FROM MEDS T1, PATIENT T2"
                        sc.Cmd.CommandText &= " WHERE T1.IDNO = T2.IDNO"
                        sc.Cmd.CommandText &= "  AND T1.IDNO = @IDNO"
                        sc.Cmd.CommandText &= "  AND  NDC = @NDC"
                        sc.Cmd.CommandText &= "  AND  TRIM(RXNO) = @RXNO"
                        sc.Cmd.Parameters.Clear()
                        sc.Cmd.Parameters.AddWithValue("@IDNO", DataGridView1.Rows(I).Cells(1).Value.ToString)
                        sc.Cmd.Parameters.AddWithValue("@NDC", Srch_NDC.Trim.ToUpper)
                        sc.Cmd.Parameters.AddWithValue("@RXNO", DataGridView1.Rows(I).Cells(3).Value.ToString)
                        sc.Rdr = sc.Cmd.ExecuteReader
                        Dim Old As Common.Non_SQL.NDCData_Struc
                        If sc.Rdr.Read Then
                            Old.NDC_No = sc.Rdr.Item(0)
                            Old.Name = sc.Rdr.Item(1)
                            Old.Desc = sc.Rdr.Item(2)
                            Old.Mfg = sc.Rdr.Item(3)
                            Old.Form = sc.Rdr.Item(4)
                            Old.Side_Effects = sc.Rdr.Item(5)
                            Old.Brand = sc.Rdr.Item(6)
                            Old.Generic = sc.Rdr.Item(7)
                            Old.Imprint = sc.Rdr.Item(8)
                            ' In this structure, Batch holds the patient's "LAST, FIRST" and
                            ' Expiry holds the RXNO, and the log below uses them in those roles.
                            Old.Batch = sc.Rdr.Item(9).ToString.Trim & ", " & sc.Rdr.Item(10).ToString.Trim
                            Old.Expiry = sc.Rdr.Item(11)
                        Else
                            ' When no row matches, the old values are blank; the update below then
                            ' changes no row and writes no log.
                            Old.NDC_No = ""
                            Old.Name = ""
                            Old.Desc = ""
                            Old.Mfg = ""
                            Old.Form = ""
                            Old.Side_Effects = ""
                            Old.Brand = ""
                            Old.Generic = ""
                            Old.Imprint = ""
                            Old.Batch = ""
                            Old.Expiry = ""
                        End If


                        ' The reader must be closed before the same command object can run the
                        ' UPDATE.
                        sc.Rdr.Close()

                        ' Process Change
                        sc.Cmd.CommandText = "  UPDATE MEDS SET "
                        sc.Cmd.CommandText &= " NDC = @NEW_NDC,"
                        sc.Cmd.CommandText &= " NAME = @NAME,"
                        sc.Cmd.CommandText &= " DESCRIPTION = @DESCRIPTION,"
                        sc.Cmd.CommandText &= " MANUFACTURER = @MANUFACTURER,"
                        sc.Cmd.CommandText &= " DRUG_FORM = @DRUG_FORM,"
                        sc.Cmd.CommandText &= " SIDE_EFFECTS = @SIDE_EFFECTS,"
                        sc.Cmd.CommandText &= " BRAND_NAME = @BRAND_NAME,"
                        sc.Cmd.CommandText &= " GENERIC_NAME = @GENERIC_NAME,"
                        sc.Cmd.CommandText &= " IMPRINT = @IMPRINT"
                        sc.Cmd.CommandText &= " WHERE IDNO = @IDNO"
                        ' The NDC and Rx conditions limit the change to the ticked prescription;
                        ' the patient's other meds keep their values.
                        sc.Cmd.CommandText &= "  AND  NDC        = @NDC"
                        sc.Cmd.CommandText &= "  AND  TRIM(RXNO) = @RXNO"
                        sc.Cmd.Parameters.Clear()
                        ' The new values come from MedInfo's text boxes as they are now, so
                        ' MedInfo must still hold the drug the user confirmed.
                        sc.Cmd.Parameters.AddWithValue("@NEW_NDC", MedInfo.NDC_Code.Text)
                        sc.Cmd.Parameters.AddWithValue("@NAME", MedInfo.Drug_Name.Text)
                        sc.Cmd.Parameters.AddWithValue("@DESCRIPTION", MedInfo.Drug_Desc.Text)
                        sc.Cmd.Parameters.AddWithValue("@MANUFACTURER", MedInfo.Drug_Mfg.Text)
                        sc.Cmd.Parameters.AddWithValue("@DRUG_FORM", MedInfo.Drug_Form.Text)
                        sc.Cmd.Parameters.AddWithValue("@SIDE_EFFECTS", MedInfo.Drug_Side_effects.Text)
                        sc.Cmd.Parameters.AddWithValue("@BRAND_NAME", MedInfo.Drug_Brand.Text)
                        sc.Cmd.Parameters.AddWithValue("@GENERIC_NAME", MedInfo.Drug_Generic.Text)
                        sc.Cmd.Parameters.AddWithValue("@IMPRINT", MedInfo.Drug_Imprint.Text)
                        sc.Cmd.Parameters.AddWithValue("@IDNO", DataGridView1.Rows(I).Cells(1).Value.ToString)
                        sc.Cmd.Parameters.AddWithValue("@NDC", Srch_NDC.Trim.ToUpper)
                        sc.Cmd.Parameters.AddWithValue("@RXNO", DataGridView1.Rows(I).Cells(3).Value.ToString)

                        Try
                            ' The number of rows changed decides two things: whether the cells
                            ' turn green and whether a log is written.
                            Rec_Cnt = sc.Cmd.ExecuteNonQuery
                            If Rec_Cnt > 0 Then
                                DataGridView1.Rows(I).Cells(4).Value = MedInfo.Drug_Name.Text
                                DataGridView1.Rows(I).Cells(4).Style.BackColor = Color.Green
                            End If
                            ' The tick is cleared whether or not a row changed, so running Apply
                            ' again will not touch this prescription a second time.
                            DataGridView1.Rows(I).Cells(0).Value = 0

                            If Rec_Cnt > 0 Then
                                DataGridView1.Rows(I).Cells(5).Value = MedInfo.Drug_Desc.Text
                                DataGridView1.Rows(I).Cells(5).Style.BackColor = Color.Green
                            End If
                            DataGridView1.Rows(I).Cells(0).Value = 0
                        Catch ex As Exception
                            ' If the update fails, the Rx cell turns red, the tick is cleared, and
                            ' Rec_Cnt is forced to 0 so no log is written.
                            Rec_Cnt = 0
                            DataGridView1.Rows(I).Cells(3).Style.BackColor = Color.Red
                            DataGridView1.Rows(I).Cells(0).Value = 0
                        End Try

                        ' Insert Log
                        If Rec_Cnt > 0 Then
                            ' The message is built only from parts that are not empty. For NDC
                            ' 12345, name X and Rx 77 it becomes "NDC:12345  Med:X  Rx:77".
                            Dim Mess As String = ""
                            If Srch_NDC.Trim.Length > 0 Then
                                Mess &= "NDC:" & Srch_NDC.Trim.ToUpper
                            End If
                            If Old.Name.Trim.Length > 0 Then
                                Mess &= "  Med:" & Old.Name.Trim
                            End If
                            If Old.Expiry.Trim.Length > 0 Then
                                Mess &= "  Rx:" & Old.Expiry.Trim
                            End If
                            Mess = Mess.Trim

                            ' Writes one log header for the patient ID in cell 1, and the nine
                            ' detail rows below attach to the index it returns. Each detail row
                            ' holds one field's old and new value and the same message.
                            Dim Log_Index As Integer = Common.Insert_Log(CInt(DataGridView1.Rows(I).Cells(1).Value),
                                                                         Old.Batch,
                                                                         pUserProfile.Logon_User_Id,
                                                                         "MANUAL MASS NDC")
                            Common.Insert_Log_Details(Log_Index, "RX NDC", Old.NDC_No.Trim, MedInfo.NDC_Code.Text.Trim, Mess)
                            Common.Insert_Log_Details(Log_Index, "RX NAME", Old.Name.Trim, MedInfo.Drug_Name.Text.Trim, Mess)
                            Common.Insert_Log_Details(Log_Index, "RX DESC", Old.Desc.Trim, MedInfo.Drug_Desc.Text.Trim, Mess)
                            Common.Insert_Log_Details(Log_Index, "RX MFG", Old.Mfg.Trim, MedInfo.Drug_Mfg.Text.Trim, Mess)
                            Common.Insert_Log_Details(Log_Index, "RX BRAND", Old.Brand.Trim, MedInfo.Drug_Brand.Text.Trim, Mess)
                            Common.Insert_Log_Details(Log_Index, "RX IMPRINT", Old.Imprint.Trim, MedInfo.Drug_Imprint.Text.Trim, Mess)
                            Common.Insert_Log_Details(Log_Index, "RX SIDE EFF", Old.Side_Effects.Trim, MedInfo.Drug_Side_effects.Text.Trim, Mess)
                            Common.Insert_Log_Details(Log_Index, "RX GENERIC", Old.Generic.Trim, MedInfo.Drug_Generic.Text.Trim, Mess)
                            Common.Insert_Log_Details(Log_Index, "RX FORM", Old.Form.Trim, MedInfo.Drug_Form.Text.Trim, Mess)
                        End If

                        ' Shows the share of rows passed so far. For example, the row at index 2
                        ' of 4 gives CInt(0.5 * 100) = 50. The bar only moves on ticked rows, and
                        ' the line after the loop sets it to 100.
                        ProgressBar1.Value = CInt((I / DataGridView1.RowCount) * 100)
                        ' Lets the form repaint the bar and the coloured cells while the loop is
                        ' still running.
                        Common.DoEvents()
                    End If
                Next
                ProgressBar1.Value = 100
                sc.Conn.Close()
            End If
            sc.Dispose()
            ProgressBar1.Visible = False
            ' Removes the selection so the green and red cell colours are not hidden behind the
            ' highlight.
            DataGridView1.ClearSelection()
        Else
            MsgBox("Action cancelled")
        End If
        Set_Buttons()
    End Sub

    Private Sub DataGridView1_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        Reset_Auto_Logoff_Timer()
        ' Clicking any cell switches its row's tick between 0 and 1. Header clicks have an index
        ' of -1 and are ignored.
        If e.RowIndex >= 0 And e.ColumnIndex >= 0 Then
            If DataGridView1.Rows(e.RowIndex).Cells(0).Value = 0 Then
                DataGridView1.Rows(e.RowIndex).Cells(0).Value = 1
            Else
                DataGridView1.Rows(e.RowIndex).Cells(0).Value = 0
            End If
        End If
        Set_Buttons()
    End Sub

    Private Sub Clear_Click(sender As System.Object, e As System.EventArgs) Handles Clear.Click
        Reset_Auto_Logoff_Timer()

        ' Only the ticks are cleared. The rows stay, and so do any green or red cells from an
        ' earlier Apply.
        For I As Integer = 0 To DataGridView1.RowCount - 1
            DataGridView1.Rows(I).Cells(0).Value = 0
        Next

        Set_Buttons()
    End Sub

    Private Sub Lookup_Click(sender As Object, e As EventArgs) Handles Lookup.Click
        Reset_Auto_Logoff_Timer()

        ' Only an OK result marks a drug as chosen. Cancelling leaves New_Med_Chosen as it was.
        If MedInfo.ShowDialog = Windows.Forms.DialogResult.OK Then
            New_Med_Chosen = True
        End If
        Set_Buttons()
    End Sub

    Private Sub Mass_NDC_Chg_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Common.Get_App_Icon(False)
        ' The grid is empty when the form opens, so this hides every grid button until a search
        ' returns rows.
        Set_Buttons()
    End Sub

    Private Sub Clr_Search_Click(sender As Object, e As EventArgs) Handles Clr_Search.Click
        Reset_Auto_Logoff_Timer()

        ' With no rows left, Set_Buttons hides Select All, Clear, Clear Search, Lookup and Apply.
        DataGridView1.Rows.Clear()
        Set_Buttons()
    End Sub

    Private Sub Video_NDC_Mass_Chg_Click(sender As Object, e As EventArgs) Handles Video_NDC_Mass_Chg.Click
        Dim PH3 As New System.Diagnostics.Process
        Try
            ' Any error raised while opening the link is caught and ignored, so a failure here
            ' never interrupts the dialog.
            System.Diagnostics.Process.Start("https://youtu.be/fvWKzVLJ9ts")
            PH3.Dispose()
        Catch ex As Exception
        End Try
    End Sub
End Class
