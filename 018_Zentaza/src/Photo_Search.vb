' A dialog that searches a history database, or an archive copy of it, for stored photos and lists
' the matches in DGV_Patient. The search button and the archive button each set DB_To_Use and then
' call Search_Photo. Search_Photo builds a parameterised SQL query from whichever filter boxes are
' filled in and loads the result rows into the grid. ComboBox1 chooses between photos tied to
' individual medications (index 0) and full-pack photos (any other index). Double-clicking a row
' passes its GUIDs and the same database to Photo_Display.
Imports Main_Module

Public Class Photo_Search
    ''' <summary>
    ''' DialogResult is set before Close so that a caller of ShowDialog can tell which button ended
    ''' the dialog.
    ''' </summary>
    Private Sub OK_Button_Click(sender As Object, e As EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' Holds the database that was last searched; the row double-click hands it to Photo_Display,
    ''' so photos are read from that same database.
    ''' </summary>
    Private DB_To_Use As String
    Public Sub New()
        DB_To_Use = Common.History_DataBase
        InitializeComponent()
    End Sub
    Private Sub Search_Photo()
        Dim SQL As New Common.SQL_Cls.SQL_Connectors(1)
        ' The grid is cleared before connecting, so a failed connection leaves it empty and
        ' triggers the not-found message at the end.
        DGV_Patient.Rows.Clear()
        If Common.OpenConnection2(SQL.Conn, DB_To_Use, True, True) = True Then
            If ComboBox1.SelectedIndex = 0 Then
                ' With a pack filter, each row carries its pack GUID. Without one, an empty PGUID
                ' collapses every pack for a medication into a single group, and the COUNT column
                ' then gives the number of distinct packs.
                If Me.Pack_ID.Text.Trim.Length > 0 = True Then
                    SQL.Cmd.CommandText = " SELECT DISTINCT NAME, DATERANGE, MIN(T1.CALL_TSTMP), DRUG_NAME, RX_NO, T3.MED_GUID, T3.PACK_GUID  AS PGUID, COUNT(DISTINCT PACK_GUID) "
                Else
                    SQL.Cmd.CommandText = " SELECT DISTINCT NAME, DATERANGE, MIN(T1.CALL_TSTMP), DRUG_NAME, RX_NO, T3.MED_GUID, '' AS PGUID, COUNT(DISTINCT PACK_GUID)"
                End If
                SQL.Cmd.CommandText = SQL.Cmd.CommandText & " FROM HISTORY T1, HIST_MEDS T2, HIST_PTL_PHOTO T3"
                SQL.Cmd.CommandText = SQL.Cmd.CommandText & " WHERE T1.CALL_TSTMP = T2.CALL_TSTMP"
                SQL.Cmd.CommandText = SQL.Cmd.CommandText & " And t3.med_guid = t2.guid"
                If PAtient_NAme.Text.Trim.Length > 0 = True Then
                    ' Each filter is appended only when its box is non-blank. The '%' on both
                    ' sides makes it a substring match, and upper-casing both sides makes it
                    ' ignore case.
                    SQL.Cmd.CommandText = SQL.Cmd.CommandText & " AND UPPER(NAME) LIKE '%' || @PatientName || '%'"
                    SQL.Cmd.Parameters.AddWithValue("@PatientName", PAtient_NAme.Text.Trim.ToUpper())
                End If
                If Drug_Name.Text.Trim.Length > 0 = True Then
                    SQL.Cmd.CommandText = SQL.Cmd.CommandText & " AND UPPER(DRUG_NAME) LIKE '%' || @DrugName || '%'"
                    SQL.Cmd.Parameters.AddWithValue("@DrugName", Drug_Name.Text.Trim.ToUpper())
                End If
                If Rx_No.Text.Trim.Length > 0 = True Then
                    SQL.Cmd.CommandText = SQL.Cmd.CommandText & " AND UPPER(RX_NO) LIKE '%' || @RxNo || '%'"
                    SQL.Cmd.Parameters.AddWithValue("@RxNo", Rx_No.Text.Trim.ToUpper())
                End If
                If Me.Pack_ID.Text.Trim.Length > 0 = True Then
                    ' Text of 6 characters or fewer is matched exactly against PACK_ID after
                    ' upper-casing, so "a12" becomes 'A12'. Anything longer is treated as a pack
                    ' GUID and compared with its case unchanged.
                    If Me.Pack_ID.Text.Trim.Length <= 6 Then
                        SQL.Cmd.CommandText = SQL.Cmd.CommandText & " AND PACK_ID = @PackId"
                        SQL.Cmd.Parameters.AddWithValue("@PackId", Pack_ID.Text.Trim.ToUpper())
                    Else
                        SQL.Cmd.CommandText = SQL.Cmd.CommandText & " AND PACK_GUID = @PackGuid"
                        SQL.Cmd.Parameters.AddWithValue("@PackGuid", Me.Pack_ID.Text.Trim())
                    End If
                End If

                SQL.Cmd.CommandText = SQL.Cmd.CommandText & " GROUP BY NAME, DATERANGE, DRUG_NAME, RX_NO, T3.MED_GUID, PGUID"

                SQL.Cmd.CommandText = SQL.Cmd.CommandText & " ORDER BY NAME, DRUG_NAME, T1.CALL_TSTMP"

                Try
                    SQL.Rdr = SQL.Cmd.ExecuteReader
                    While SQL.Rdr.Read()
                        Try
                            ' Grid columns follow a different order from the query: the count
                            ' (reader column 7) goes fifth, ahead of the Rx number. The med GUID
                            ' is wrapped, so abc becomes ('abc'). A row that fails to add is
                            ' skipped silently.
                            DGV_Patient.Rows.Add(SQL.Rdr(0).ToString(), SQL.Rdr(1).ToString(), SQL.Rdr(2).ToString(), SQL.Rdr(3).ToString(), SQL.Rdr(7).ToString(), SQL.Rdr(4).ToString(), "('" & SQL.Rdr(5).ToString() & "')", SQL.Rdr(6).ToString())
                        Catch ex As Exception
                        End Try
                    End While
                    SQL.Rdr.Close()
                Catch ex As Exception
                    ' A read failure is reported here, and execution continues to the connection
                    ' close below.
                    MsgBox("Cannot Read History : " & ex.Message)
                End Try
            Else
                ' HIST_MEDS is joined only when a drug or Rx filter needs it. An empty MED_GUID
                ' together with BOARD_SEQ 99 picks full-pack photos instead of per-medication
                ' ones.
                If Drug_Name.Text.Trim.Length > 0 Or Rx_No.Text.Trim.Length > 0 Then
                    SQL.Cmd.CommandText = " SELECT DISTINCT NAME, DATERANGE, T1.CALL_TSTMP, T3.PACK_GUID, COUNT(DISTINCT PHOTO1)  " '99 represents full pack photo
                    SQL.Cmd.CommandText = SQL.Cmd.CommandText & " FROM HISTORY T1, HIST_MEDS T2, HIST_PTL_PHOTO T3"
                    SQL.Cmd.CommandText = SQL.Cmd.CommandText & " WHERE T1.CALL_TSTMP = T2.CALL_TSTMP"
                    SQL.Cmd.CommandText = SQL.Cmd.CommandText & " AND T2.CALL_TSTMP = T3.CALL_TSTAMP"
                    SQL.Cmd.CommandText = SQL.Cmd.CommandText & " And t3.med_guid = '' AND T3.BOARD_SEQ = 99 "
                Else
                    SQL.Cmd.CommandText = " SELECT DISTINCT NAME, DATERANGE, T1.CALL_TSTMP, T3.PACK_GUID , COUNT(DISTINCT PHOTO1)  " '99 represents full pack photo
                    SQL.Cmd.CommandText = SQL.Cmd.CommandText & " FROM HISTORY T1, HIST_PTL_PHOTO T3"
                    SQL.Cmd.CommandText = SQL.Cmd.CommandText & " WHERE T1.CALL_TSTMP = T3.CALL_TSTAMP"
                    SQL.Cmd.CommandText = SQL.Cmd.CommandText & " AND T3.MED_GUID = '' AND T3.BOARD_SEQ = 99 "
                End If

                If PAtient_NAme.Text.Trim.Length > 0 = True Then
                    SQL.Cmd.CommandText = SQL.Cmd.CommandText & " AND UPPER(NAME) LIKE '%' || @PatientName || '%'"
                    SQL.Cmd.Parameters.AddWithValue("@PatientName", PAtient_NAme.Text.Trim.ToUpper())
                End If
                If Drug_Name.Text.Trim.Length > 0 = True Then
                    SQL.Cmd.CommandText = SQL.Cmd.CommandText & " AND UPPER(DRUG_NAME) LIKE '%' || @DrugName || '%'"
                    SQL.Cmd.Parameters.AddWithValue("@DrugName", Drug_Name.Text.Trim.ToUpper())
                End If
                If Rx_No.Text.Trim.Length > 0 = True Then
                    SQL.Cmd.CommandText = SQL.Cmd.CommandText & " AND UPPER(RX_NO) LIKE '%' || @RxNo || '%'"
                    SQL.Cmd.Parameters.AddWithValue("@RxNo", Rx_No.Text.Trim.ToUpper())
                End If
                If Me.Pack_ID.Text.Trim.Length > 0 = True Then
                    If Me.Pack_ID.Text.Trim.Length <= 6 Then
                        SQL.Cmd.CommandText = SQL.Cmd.CommandText & " AND PACK_ID = @PackId"
                        SQL.Cmd.Parameters.AddWithValue("@PackId", Pack_ID.Text.Trim.ToUpper())
                    Else
                        SQL.Cmd.CommandText = SQL.Cmd.CommandText & " AND PACK_GUID = @PackGuid"
                        SQL.Cmd.Parameters.AddWithValue("@PackGuid", Me.Pack_ID.Text.Trim())
                    End If
                End If
                ' Grouping on the call timestamp yields one row per history call, and the selected
                ' count is the number of distinct PHOTO1 values in it.
                SQL.Cmd.CommandText = SQL.Cmd.CommandText & " GROUP BY NAME, DATERANGE, T1.CALL_TSTMP, T3.PACK_ID"
                ' Drug name is added to the sort only when the branch above joined HIST_MEDS.
                If Drug_Name.Text.Trim.Length > 0 Or Rx_No.Text.Trim.Length > 0 Then
                    SQL.Cmd.CommandText = SQL.Cmd.CommandText & " ORDER BY NAME, DRUG_NAME, T1.CALL_TSTMP"
                Else
                    SQL.Cmd.CommandText = SQL.Cmd.CommandText & " ORDER BY NAME, T1.CALL_TSTMP"
                End If

                Try
                    SQL.Rdr = SQL.Cmd.ExecuteReader
                    While SQL.Rdr.Read()
                        Try
                            ' Full-pack rows have no drug or Rx number, so those cells stay empty
                            ' and the med GUID cell is (''). The photo count fills the fifth
                            ' column and the pack GUID goes last.
                            DGV_Patient.Rows.Add(SQL.Rdr(0).ToString(), SQL.Rdr(1).ToString(), SQL.Rdr(2).ToString(), "", SQL.Rdr(4).ToString(), "", "('')", SQL.Rdr(3).ToString())
                        Catch ex As Exception
                        End Try
                    End While
                    SQL.Rdr.Close()
                Catch ex As Exception
                    MsgBox("Cannot Read History : " & ex.Message)
                End Try
            End If
            SQL.Conn.Close()
        End If
        ' This check also runs when the connection failed, so the user always gets feedback on an
        ' empty result.
        If DGV_Patient.RowCount = 0 Then
            MsgBox("No photos found for this search")
        End If
        SQL.Dispose()

    End Sub

    Private Sub Search_Btn_Click(sender As Object, e As EventArgs) Handles Search_Btn.Click

        ' The history database is selected again here, since an earlier archive search may have
        ' left DB_To_Use pointing at the archive.
        DB_To_Use = Common.History_DataBase
        Search_Photo()
    End Sub

    Private Sub DGV_Patient_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_Patient.CellDoubleClick
        ' The values come from the first selected row and are set before ShowDialog, so they are
        ' in place when the display dialog opens; Can_Delete is passed as False.
        Photo_Display.Med_GUIDS = DGV_Patient.SelectedRows(0).Cells("MED_GUID").Value
        Photo_Display.Pack_GUID = DGV_Patient.SelectedRows(0).Cells("PACK_GUID").Value
        Photo_Display.Can_Delete = False
        Photo_Display.Photo_DB_to_Use = DB_To_Use
        Photo_Display.ShowDialog()

    End Sub

    Private Sub Photo_Search_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Starts in per-medication mode, the first branch of Search_Photo.
        Me.ComboBox1.SelectedIndex = 0
    End Sub

    Private Sub Search_Archive_Click(sender As Object, e As EventArgs) Handles Search_Archive.Click
        ' Same search as the main button, but run against the archive database; a later
        ' double-click then shows photos from the archive.
        DB_To_Use = Common.Archive_DataBase
        Search_Photo()

    End Sub
End Class
