' Loads, edits, exports and stores layout sets for this form, whose rows live in five grids that
' map to the sections TOPHD, HDR1, HDR2, BLIST and PRNBL. Choosing an entry in FilterName refills
' all five grids, either from the local STD_SETS table for the first seven entries or from the
' CUSTOMSET table of the custom database, and then redraws everything. Removing a row re-selects
' the first remaining row and redraws the section it belongs to. The public functions give out set
' numbers, check whether a name is taken, write every grid row plus the set name in one
' transaction, and delete a set by name. The export and preview handlers write text files under
' Common.DataDir.
Imports Common
Imports Common.SQL_Cls
Imports System.Data.SQLite
Imports System.IO

Partial Public Class CS_Maker
    Inherits System.Windows.Forms.Form

    ' Connector kind passed to SQL_Connectors / SQLite_Connectors for the custom-set database.
    Private Enum SQL_1 As Int32
        TA_Primary_Connection = 1
    End Enum

#Region " Events"


    ''' <summary>
    ''' Removes the selected row from the grid on the active tab, indexed 0 to 4 in the order TOPHD,
    ''' HDR1, HDR2, BLIST, PRN. Afterwards the first row becomes current and selected so the grid
    ''' always has a selection while it holds rows, and the section is redrawn.
    ''' </summary>
    Private Sub but_Remove_Click(sender As System.Object, e As System.EventArgs) Handles but_Remove.Click

        Select Case TabControl1.SelectedIndex

            Case 0
                If dgvTopHD.SelectedRows.Count = 0 Then Exit Sub
                ' Only the first selected row is removed, even when several rows are selected.
                dgvTopHD.Rows.RemoveAt(dgvTopHD.SelectedRows(0).Index)
                If dgvTopHD.RowCount > 0 Then
                    dgvTopHD.CurrentCell = dgvTopHD.Rows(0).Cells(0)
                    dgvTopHD.Rows(0).Selected = True
                Else
                    dgvTopHD.ClearSelection()
                End If
                Redraw_Top_Hdr(sender, e)

            Case 1
                If dgvHdr1.SelectedRows.Count = 0 Then Exit Sub
                dgvHdr1.Rows.RemoveAt(dgvHdr1.SelectedRows(0).Index)
                If dgvHdr1.RowCount > 0 Then
                    dgvHdr1.CurrentCell = dgvHdr1.Rows(0).Cells(0)
                    dgvHdr1.Rows(0).Selected = True
                Else
                    dgvHdr1.ClearSelection()
                End If

                ' With -1, Reposition_Grid lays out the remaining header fields again after the
                ' deletion has left a gap.
                Reposition_Grid(dgvHdr1, -1)

                ' Adjust_810 runs only if the right edge of the last row, LocX plus MaxWidth, is
                ' under 805, or if the first row starts beyond x = 5. For example, LocX 600 with
                ' MaxWidth 150 ends at 750, which triggers it. AndAlso ensures neither row is read
                ' when the grid is empty.
                If dgvHdr1.RowCount > 0 AndAlso ((CInt(dgvHdr1.Rows(dgvHdr1.RowCount - 1).Cells(C_LocX).Value + dgvHdr1.Rows(dgvHdr1.RowCount - 1).Cells(C_MaxWidth).Value) < 805) _
                Or (dgvHdr1.Rows(0).Cells(C_LocX).Value > 5)) Then
                    Adjust_810(dgvHdr1, False, "")
                End If

                Redraw_Top_Grid(sender, e)

            Case 2
                If dgvHDR2.SelectedRows.Count = 0 Then Exit Sub
                dgvHDR2.Rows.RemoveAt(dgvHDR2.SelectedRows(0).Index)
                If dgvHDR2.RowCount > 0 Then
                    dgvHDR2.CurrentCell = dgvHDR2.Rows(0).Cells(0)
                    dgvHDR2.Rows(0).Selected = True
                Else
                    dgvHDR2.ClearSelection()
                End If

                ' dgv_hdr2_1 is refreshed so that it shows the HDR2 grid after the removal.
                dgv_hdr2_1.Refresh()

                Reposition_Grid(dgvHDR2, -1)

                ' Unlike HDR1, only the right-edge test (LocX plus MaxWidth under 805) applies
                ' here. The first row's LocX is not checked.
                If dgvHDR2.RowCount > 0 AndAlso CInt(dgvHDR2.Rows(dgvHDR2.RowCount - 1).Cells(C_LocX).Value + dgvHDR2.Rows(dgvHDR2.RowCount - 1).Cells(C_MaxWidth).Value) < 805 Then
                    Adjust_810(dgvHDR2, False, "")
                End If

                Redraw_Top_Grid(sender, e)

            Case 3
                If dgvBlist.SelectedRows.Count = 0 Then Exit Sub
                dgvBlist.Rows.RemoveAt(dgvBlist.SelectedRows(0).Index)
                If dgvBlist.RowCount > 0 Then
                    dgvBlist.CurrentCell = dgvBlist.Rows(0).Cells(0)
                    dgvBlist.Rows(0).Selected = True
                Else
                    dgvBlist.ClearSelection()
                End If
                Redraw_Blisters(sender, e)

            Case 4
                ' This branch needs exactly one selected row, where the other tabs accept any
                ' non-zero count.
                If dgvPRN.SelectedRows.Count = 1 Then
                    dgvPRN.Rows.RemoveAt(dgvPRN.SelectedRows(0).Index)
                    If dgvPRN.RowCount > 0 Then
                        dgvPRN.CurrentCell = dgvPRN.Rows(0).Cells(0)
                        dgvPRN.Rows(0).Selected = True
                    Else
                        dgvPRN.ClearSelection()
                    End If
                    Redraw_Blisters(sender, e)
                    ' PRN_Gen_Default is shown only while the PRN grid is empty, so the default
                    ' control returns once the last PRN row is gone.
                    If dgvPRN.RowCount > 0 Then
                        PRN_Gen_Default.Visible = False
                    Else
                        PRN_Gen_Default.Visible = True
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Writes each row of the five grids as one parenthesised tuple per line to DataDir\&lt;set
    ''' name&gt;.txt, with spaces in the name turned into underscores. The file is overwritten if it
    ''' exists.
    ''' </summary>
    Private Sub ButExport_Click(sender As System.Object, e As System.EventArgs) Handles ButExport.Click
        Dim sw As New StreamWriter(Common.DataDir & "\" & FilterName.Text.Replace(" ", "_") & ".txt")
        ' Dgv starts on dgvTopHD only so that it is assigned before the loop. The Select Case sets
        ' the real grid on every pass.
        Dim Dgv As DataGridView = dgvTopHD, Sr As String, Table As String = ""

        ' Passes 1 to 5 pick the grids in a fixed order, so the file always lists TOPHD, HDR1,
        ' HDR2, BLIST and then PRNBL rows.
        For I As Integer = 1 To 5
            Select Case I

                Case 1
                    Dgv = dgvTopHD
                    Table = "TOPHD"

                Case 2
                    Dgv = dgvHdr1
                    Table = "HDR1"

                Case 3
                    Dgv = dgvHDR2
                    Table = "HDR2"

                Case 4
                    Dgv = dgvBlist
                    Table = "BLIST"

                Case 5
                    Dgv = dgvPRN
                    Table = "PRNBL"

            End Select

            For J As Integer = 0 To Dgv.RowCount - 1
                'SECTION, SET_NO, INFO, LOC_X, LOC_Y, MAX_WIDTH, FONTNAME, FONTSIZE, FONTSTYLE, JUSTIFY, TEXT
                Sr = "(1,"
                ' The order actually written is 1, section, info, format, font name, font style,
                ' font size, LocX, LocY, MaxWidth, justify, text. Text fields are wrapped in
                ' double quotes and numeric fields are bare.
                Sr = Sr & """" & Table.ToString & ""","
                ' Each single quote is doubled, so a value such as O'Neil is written as O''Neil.
                Sr = Sr & """" & Dgv.Rows(J).Cells(C_Info).Value.ToString.Replace("'", "''") & ""","
                Sr = Sr & """" & Dgv.Rows(J).Cells(C_Format).Value.ToString.Replace("'", "''") & ""","
                Sr = Sr & """" & Dgv.Rows(J).Cells(C_Font_Nm).Value.ToString.Replace("'", "''") & ""","
                Sr = Sr & """" & Dgv.Rows(J).Cells(C_Font_St).Value.ToString.Replace("'", "''") & ""","
                Sr = Sr & Dgv.Rows(J).Cells(C_Font_Sz).Value.ToString.Replace("'", "''") & ","
                Sr = Sr & Dgv.Rows(J).Cells(C_LocX).Value.ToString.Replace("'", "''") & ","
                Sr = Sr & Dgv.Rows(J).Cells(C_LocY).Value.ToString.Replace("'", "''") & ","
                Sr = Sr & Dgv.Rows(J).Cells(C_MaxWidth).Value.ToString.Replace("'", "''") & ","
                Sr = Sr & """" & Dgv.Rows(J).Cells(C_Justify).Value.ToString.Replace("'", "''") & ""","
                Sr = Sr & """" & Dgv.Rows(J).Cells(C_Texte).Value.ToString.Replace("'", "''") & """)"
                sw.WriteLine(Sr)
            Next

        Next

        ' The writer is closed before the message box appears, so the file is complete by the time
        ' the user sees its path.
        sw.Close()
        sw.Dispose()

        MsgBox("Custom Set Save in file : " & Common.DataDir & "\" & FilterName.Text.Replace(" ", "_") & ".txt")

    End Sub

    ''' <summary>
    ''' Builds a sample prescription file and writes it encrypted to the preview configuration path.
    ''' The current set name and Config_List selection are placed in the header record.
    ''' </summary>
    Private Sub but_Print_Click(sender As System.Object, e As System.EventArgs) Handles but_Print.Click
        Dim Out_String As String, Write_Fl As StreamWriter

        ' The first line is a record-type marker. The next line is a comma-separated header
        ' record, followed by a "T" line and one "M" line per sample medication.
        Out_String = "P" & vbCrLf
        ' Commas in the set name are replaced with &comma so they cannot split the comma-separated
        ' header record. The sample lines use the same token for the same reason.
        Out_String = Out_String & "FID_12345,BLOW,JOE,,1990/11/16,111 STREET RD.,,THATCITY,CA,12345,,2013-05-08,7,EN,,Preview Facility,,,,M,,," & FilterName.Text.Replace(",", "&comma") & ", Morning, Noon, Evening, BedTime,, " & Config_List.Text & ", " & vbCrLf
        Out_String = Out_String & "T STD PRN" & vbCrLf
        Out_String = Out_String & "M123123, MINOCYCLINE 100MG, CAP, WHITE / GREEN CAP, 14, Take 1 capsule by mouth twice a day. , DR.ALDER, 1.5;0;0;1.0, 00115701813, 0, 1, Global,,,,,,,,,,,,,, 28,,,, Not SET, Not SET,,,,,, " & vbCrLf
        Out_String = Out_String & "M123123, HYDROXYZINE HCL 25MG, TAB, BLUE ROUND M/H25, 70, Take 2 tablets by mouth 3 times a day And 4 tablets by mouth at bedTime. , DR.BRENT, 2.0;2.0;2.0;4.0, 00378258701, 0, 1, Mylan,,,,,,,,,,,,,, 28,,,, Not SET, Not SET,,,,,, " & vbCrLf
        Out_String = Out_String & "M345098, TYLENOL W/CODEINE TABS NO 3MG, TAB, RED&comma ROUND, 28, Take As Needed,, PRN1, 551541908, 0, 1,,, 214798237 - 2, 2012 / 04,,,,,,,,,,, 28,,,, Not SET, Not SET, Morning, Noon, Evening, Bedtime, Acetaminophen & Codeine, " & vbCrLf
        Out_String = Out_String & "M872384, PROPRANOLOL 20MG, TAB, BLUE ROUND P/20, 14, Take 1 tablet by mouth twice a day., DR.BRENT, 1.0;0;0;1.0, 23155011110, 0, 1, Heritage,,,,,,,,,,,,,, 28,,,, Not SET, Not SET,,,,,, " & vbCrLf
        Out_String = Out_String & "M235423, PRILOSEC OTC 20MG, TAB, SALMON OBLONG, 7, Take 1 tablet by mouth daily. , DR.CORWIN, 1.0;0;0;0, 37000035906, 0, 1,,,,,,,,,,,,,,, 28,,,, Not SET, Not SET,,,,, omeprazole, " & vbCrLf
        Out_String = Out_String & "M600832, Auro - Dri, ML, clear drops, 7, Instill 1 drop in each ear after bedtime shower (8: 00pm).,DOE&comma JANE,0;0;0;1.0,63736327002,0,1,,,,,,,,,,,,,,,28,,,,NOT SET,NOT SET,,,,,," & vbCrLf
        Out_String = Out_String & "M,FLUVOXAMINE 50MG,TAB,TAN FOOTBALL 12 25,7,Take 1 Tablet by mouth at bedTime.,DR. BRENT,0;0;0;1.0,62559015901,0,1,,,,,,,,,,,,,,,28,,,,NOT SET,NOT SET,,,,,," & vbCrLf

        Write_Fl = New StreamWriter(Common.DataDir & Non_SQL.CfgPreview)
        ' The whole string goes through Cmn_Nonsql.AES_Encrypt and is written in one call, so the
        ' preview file holds only ciphertext.
        Write_Fl.Write(Cmn_Nonsql.AES_Encrypt(Out_String.TrimEnd(Chr(13))))
        Write_Fl.Close()
        Write_Fl.Dispose()

    End Sub

    ''' <summary>
    ''' Clears all five grids and refills them with the rows of the selected set. Redraw handlers
    ''' are detached during the load and reattached at the end, so that each added row does not
    ''' trigger its own redraw.
    ''' </summary>
    Private Sub FilterName_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles FilterName.SelectedIndexChanged
        Dim Custom_SQL As New SQL_Connectors(SQL_1.TA_Primary_Connection),
            Custom_SQLite As New SQLite_Connectors(SQL_1.TA_Primary_Connection),
            Index As Integer = -1, Std_Index As Integer = -1

        Remove_Redraw_Handlers()
        dgvTopHD.Rows.Clear() : dgvHdr1.Rows.Clear() : dgvHDR2.Rows.Clear() : dgvBlist.Rows.Clear() : dgvPRN.Rows.Clear()
        ' Entries 0 to 6 are the standard sets, and the list position itself is used as SET_NO in
        ' STD_SETS. Standard sets cannot be copied or deleted, so those buttons are hidden.
        If FilterName.SelectedIndex <= 6 Then
            'Looking in STDSETS DataBase
            Std_Index = FilterName.SelectedIndex
            Del_Set_Btn.Visible = False
            Copy_Btn.Visible = False
        Else
            Copy_Btn.Visible = True
            Del_Set_Btn.Visible = True
            ' Every entry is scanned with no early exit, so if two custom sets share a name, the
            ' last match supplies the set number. If no name matches, Index stays -1 and nothing
            ' is loaded.
            For I As Integer = 0 To Custom_Sets.Count - 1

                If Custom_Sets(I).Set_Name = FilterName.Text Then
                    Index = Custom_Sets(I).Set_No
                End If

            Next
        End If

        If Index >= 0 Then

            If Common.OpenConnection2(Custom_SQL.Conn, Common.Custom_DataBase, True, True) Then

                Custom_SQL.Cmd.CommandText = "SELECT section, set_no, info, loc_x, loc_y, max_width, fontname, fontsize, fontstyle, justify, format, text "
                Custom_SQL.Cmd.CommandText &= "FROM customset Where SET_NO = " & Index.ToString
                Custom_SQL.Rdr = Custom_SQL.Cmd.ExecuteReader

                While Custom_SQL.Rdr.Read

                    ' Each row is routed to a grid by its section string, and rows whose section
                    ' is not one of the five names are skipped. The values are passed in grid
                    ' column order: info, LocX, LocY, MaxWidth, font name, font size, font style,
                    ' justify, format, text.
                    If Custom_SQL.Rdr.GetString(0).Equals("TOPHD") Then
                        dgvTopHD.Rows.Add(Custom_SQL.Rdr(2).ToString, CInt(Custom_SQL.Rdr(3)), CInt(Custom_SQL.Rdr(4)), CInt(Custom_SQL.Rdr(5)), Custom_SQL.Rdr(6).ToString, Custom_SQL.Rdr(7).ToString, Custom_SQL.Rdr(8).ToString, Custom_SQL.Rdr(9).ToString, Custom_SQL.Rdr(10).ToString, Custom_SQL.Rdr(11).ToString)

                    ElseIf Custom_SQL.Rdr.GetString(0).Equals("BLIST") Then
                        dgvBlist.Rows.Add(Custom_SQL.Rdr(2).ToString, CInt(Custom_SQL.Rdr(3)), CInt(Custom_SQL.Rdr(4)), CInt(Custom_SQL.Rdr(5)), Custom_SQL.Rdr(6).ToString, Custom_SQL.Rdr(7).ToString, Custom_SQL.Rdr(8).ToString, Custom_SQL.Rdr(9).ToString, Custom_SQL.Rdr(10).ToString, Custom_SQL.Rdr(11).ToString)

                    ElseIf Custom_SQL.Rdr.GetString(0).Equals("HDR1") Then
                        ' Header rows get LocY 0 whatever the database holds, so HDR1 and HDR2
                        ' fields always start at the top of their band.
                        dgvHdr1.Rows.Add(Custom_SQL.Rdr(2).ToString, CInt(Custom_SQL.Rdr(3)), 0, CInt(Custom_SQL.Rdr(5)), Custom_SQL.Rdr(6).ToString, Custom_SQL.Rdr(7).ToString, Custom_SQL.Rdr(8).ToString, Custom_SQL.Rdr(9).ToString, Custom_SQL.Rdr(10).ToString, Custom_SQL.Rdr(11).ToString)

                    ElseIf Custom_SQL.Rdr.GetString(0).Equals("HDR2") Then
                        dgvHDR2.Rows.Add(Custom_SQL.Rdr(2).ToString, CInt(Custom_SQL.Rdr(3)), 0, CInt(Custom_SQL.Rdr(5)), Custom_SQL.Rdr(6).ToString, Custom_SQL.Rdr(7).ToString, Custom_SQL.Rdr(8).ToString, Custom_SQL.Rdr(9).ToString, Custom_SQL.Rdr(10).ToString, Custom_SQL.Rdr(11).ToString)

                    ElseIf Custom_SQL.Rdr.GetString(0).Equals("PRNBL") Then
                        dgvPRN.Rows.Add(Custom_SQL.Rdr(2).ToString, CInt(Custom_SQL.Rdr(3)), CInt(Custom_SQL.Rdr(4)), CInt(Custom_SQL.Rdr(5)), Custom_SQL.Rdr(6).ToString, Custom_SQL.Rdr(7).ToString, Custom_SQL.Rdr(8).ToString, Custom_SQL.Rdr(9).ToString, Custom_SQL.Rdr(10).ToString, Custom_SQL.Rdr(11).ToString)

                    End If

                End While

                Custom_SQL.Rdr.Close()
                Custom_SQL.Conn.Close()

            End If

        ElseIf Std_Index >= 0 Then

            ' Standard sets are read from the local STDSETS SQLite file, using the same column
            ' list and the same section routing as the custom branch above.
            If Common.OpenConnection_Local_UnEncrypted(Custom_SQLite.Conn, "STDSETS", Nothing) Then

                Custom_SQLite.Cmd.CommandText = "SELECT section, set_no, info, loc_x, loc_y, max_width, fontname, fontsize, fontstyle, justify, format, text "
                Custom_SQLite.Cmd.CommandText &= "FROM STD_SETS Where SET_NO = " & Std_Index.ToString
                Custom_SQLite.Rdr = Custom_SQLite.Cmd.ExecuteReader

                While Custom_SQLite.Rdr.Read

                    If Custom_SQLite.Rdr.GetString(0).Equals("TOPHD") Then
                        dgvTopHD.Rows.Add(Custom_SQLite.Rdr(2).ToString, CInt(Custom_SQLite.Rdr(3)), CInt(Custom_SQLite.Rdr(4)), CInt(Custom_SQLite.Rdr(5)), Custom_SQLite.Rdr(6).ToString, Custom_SQLite.Rdr(7).ToString, Custom_SQLite.Rdr(8).ToString, Custom_SQLite.Rdr(9).ToString, Custom_SQLite.Rdr(10).ToString, Custom_SQLite.Rdr(11).ToString)

                    ElseIf Custom_SQLite.Rdr.GetString(0).Equals("BLIST") Then
                        dgvBlist.Rows.Add(Custom_SQLite.Rdr(2).ToString, CInt(Custom_SQLite.Rdr(3)), CInt(Custom_SQLite.Rdr(4)), CInt(Custom_SQLite.Rdr(5)), Custom_SQLite.Rdr(6).ToString, Custom_SQLite.Rdr(7).ToString, Custom_SQLite.Rdr(8).ToString, Custom_SQLite.Rdr(9).ToString, Custom_SQLite.Rdr(10).ToString, Custom_SQLite.Rdr(11).ToString)

                    ElseIf Custom_SQLite.Rdr.GetString(0).Equals("HDR1") Then
                        dgvHdr1.Rows.Add(Custom_SQLite.Rdr(2).ToString, CInt(Custom_SQLite.Rdr(3)), 0, CInt(Custom_SQLite.Rdr(5)), Custom_SQLite.Rdr(6).ToString, Custom_SQLite.Rdr(7).ToString, Custom_SQLite.Rdr(8).ToString, Custom_SQLite.Rdr(9).ToString, Custom_SQLite.Rdr(10).ToString, Custom_SQLite.Rdr(11).ToString)

                    ElseIf Custom_SQLite.Rdr.GetString(0).Equals("HDR2") Then
                        dgvHDR2.Rows.Add(Custom_SQLite.Rdr(2).ToString, CInt(Custom_SQLite.Rdr(3)), 0, CInt(Custom_SQLite.Rdr(5)), Custom_SQLite.Rdr(6).ToString, Custom_SQLite.Rdr(7).ToString, Custom_SQLite.Rdr(8).ToString, Custom_SQLite.Rdr(9).ToString, Custom_SQLite.Rdr(10).ToString, Custom_SQLite.Rdr(11).ToString)

                    ElseIf Custom_SQLite.Rdr.GetString(0).Equals("PRNBL") Then
                        dgvPRN.Rows.Add(Custom_SQLite.Rdr(2).ToString, CInt(Custom_SQLite.Rdr(3)), CInt(Custom_SQLite.Rdr(4)), CInt(Custom_SQLite.Rdr(5)), Custom_SQLite.Rdr(6).ToString, Custom_SQLite.Rdr(7).ToString, Custom_SQLite.Rdr(8).ToString, Custom_SQLite.Rdr(9).ToString, Custom_SQLite.Rdr(10).ToString, Custom_SQLite.Rdr(11).ToString)

                    End If

                End While

                Custom_SQLite.Rdr.Close()
                Custom_SQLite.Conn.Close()

            End If

        End If

        ' The redraw runs while the handlers are still detached, once all grids are filled, so the
        ' canvas is painted from the complete set.
        redrawAll(sender, e)

        Custom_SQL.Dispose() : Custom_SQLite.Dispose()

        Add_Redraw_Handlers()

    End Sub

    Private Sub chk_ShowZones_CheckedChanged(sender As Object, e As EventArgs) Handles chk_ShowZones.CheckedChanged
        redrawAll(sender, e)
    End Sub

#End Region

    'Returns -1 if error OTHERWISE return Set_No (index to Custom Sets table)
    Public Function Delete_Set(Set_Name As String) As Integer
        Dim Custom_SQL As New SQL_Connectors(SQL_1.TA_Primary_Connection), Set_No As Integer = -1
        If Common.OpenConnection2(Custom_SQL.Conn, Common.Custom_DataBase, True, True) Then
            'first find the set number
            Custom_SQL.Cmd.CommandText = "SELECT SET_NO FROM SETS WHERE UPPER(LTRIM(RTRIM(SET_NAME))) = @SET_NAME"
            ' The parameter is normalised the same way the SQL normalises SET_NAME, so " My Set "
            ' matches a stored "my set".
            Custom_SQL.Cmd.Parameters.AddWithValue("@SET_NAME", Set_Name.ToUpper.Trim)
            Try
                Dim Found As Object = Custom_SQL.Cmd.ExecuteScalar
                ' Parameters are cleared before the DELETE statements so that the name parameter
                ' does not stay attached to them.
                Custom_SQL.Cmd.Parameters.Clear()

                ' ExecuteScalar returns Nothing when no row matches, and DBNull for a NULL value.
                ' Both cases leave Set_No at -1 and delete nothing.
                If Found IsNot Nothing AndAlso Not IsDBNull(Found) Then
                    Set_No = CInt(Found)

                    Custom_SQL.Cmd.CommandText = "DELETE FROM CUSTOMSET WHERE SET_NO = " & Set_No.ToString
                    Custom_SQL.Cmd.ExecuteNonQuery()

                    Custom_SQL.Cmd.CommandText = "DELETE FROM SETS WHERE SET_NO = " & Set_No.ToString
                    Custom_SQL.Cmd.ExecuteNonQuery()
                End If

            Catch ex As Exception
                Set_No = -1
            End Try

            Custom_SQL.Conn.Close()
        End If

        Custom_SQL.Dispose()

        Return Set_No

    End Function

    'Inserts using Set Sent to function
    Public Function Insert_Set(Set_No As Integer, Set_Name As String) As Boolean
        Dim Custom_SQL As New SQL_Connectors(SQL_1.TA_Primary_Connection), Table As String = "", Images As New List(Of String)

        Insert_Set = True
        'Insert Custom Set
        If Common.OpenConnection2(Custom_SQL.Conn, Common.Custom_DataBase, True, True) Then

            Try
                Dim Dgv As DataGridView = dgvTopHD
                Custom_SQL.Trx = Custom_SQL.Conn.BeginTransaction()
                Custom_SQL.Cmd.Transaction = Custom_SQL.Trx

                For I As Integer = 1 To 5

                    Select Case I
                        Case 1 : Dgv = dgvTopHD : Table = "TOPHD"
                        Case 2 : Dgv = dgvHdr1 : Table = "HDR1"
                        Case 3 : Dgv = dgvHDR2 : Table = "HDR2"
                        Case 4 : Dgv = dgvBlist : Table = "BLIST"
                        Case 5 : Dgv = dgvPRN : Table = "PRNBL"
                    End Select

                    ' SET_NO and SECTION are put straight into the SQL text. All values taken from
                    ' cells are passed as parameters, and each is converted to a string first.
                    For J As Integer = 0 To Dgv.RowCount - 1
                        'SECTION, SET_NO, INFO, LOC_X, LOC_Y, MAX_WIDTH, FONTNAME, FONTSIZE, FONTSTYLE, JUSTIFY, TEXT
                        Custom_SQL.Cmd.Parameters.Clear()
                        Custom_SQL.Cmd.CommandText = "INSERT INTO CUSTOMSET (SET_NO, SECTION, INFO, LOC_X, LOC_Y, JUSTIFY, " &
                                    "FORMAT, FONTSTYLE, FONTNAME, FONTSIZE, MAX_WIDTH, TEXT) VALUES ("
                        Custom_SQL.Cmd.CommandText &= Set_No.ToString & ","
                        Custom_SQL.Cmd.CommandText &= "'" & Table.ToString & "',"
                        Custom_SQL.Cmd.CommandText &= "@INFO,@LOC_X,@LOC_Y,@JUSTIFY,@FORMAT,@FONTSTYLE,@FONTNAME,@FONTSIZE,@MAX_WIDTH,@TEXT)"
                        Custom_SQL.Cmd.Parameters.AddWithValue("@INFO", Dgv.Rows(J).Cells(C_Info).Value.ToString)
                        Custom_SQL.Cmd.Parameters.AddWithValue("@LOC_X", Dgv.Rows(J).Cells(C_LocX).Value.ToString)
                        Custom_SQL.Cmd.Parameters.AddWithValue("@LOC_Y", Dgv.Rows(J).Cells(C_LocY).Value.ToString)
                        Custom_SQL.Cmd.Parameters.AddWithValue("@JUSTIFY", Dgv.Rows(J).Cells(C_Justify).Value.ToString)
                        Custom_SQL.Cmd.Parameters.AddWithValue("@FORMAT", Dgv.Rows(J).Cells(C_Format).Value.ToString)
                        Custom_SQL.Cmd.Parameters.AddWithValue("@FONTSTYLE", Dgv.Rows(J).Cells(C_Font_St).Value.ToString)
                        Custom_SQL.Cmd.Parameters.AddWithValue("@FONTNAME", Dgv.Rows(J).Cells(C_Font_Nm).Value.ToString)
                        Custom_SQL.Cmd.Parameters.AddWithValue("@FONTSIZE", Dgv.Rows(J).Cells(C_Font_Sz).Value.ToString)
                        Custom_SQL.Cmd.Parameters.AddWithValue("@MAX_WIDTH", Dgv.Rows(J).Cells(C_MaxWidth).Value.ToString)
                        Custom_SQL.Cmd.Parameters.AddWithValue("@TEXT", Dgv.Rows(J).Cells(C_Texte).Value.ToString)
                        Custom_SQL.Cmd.ExecuteNonQuery()

                        ' A row counts as an image only if its info is "IMAGE" and the file named
                        ' in its text exists. Those paths are collected so they can be loaded
                        ' after the commit.
                        If (Dgv.Rows(J).Cells(C_Info).Value.ToString = "IMAGE") AndAlso _
                        Cmn_Nonsql.File_Exists(Dgv.Rows(J).Cells(C_Texte).Value.ToString, Config.Common.No_Ping) Then
                            Images.Add(Dgv.Rows(J).Cells(C_Texte).Value.ToString)
                        End If
                    Next

                Next


            Catch ex As Exception
                ' A failure on any row rolls back every row inserted so far and jumps to Fini. The
                ' second rollback attempted there is wrapped in a Try, because the transaction is
                ' already finished.
                Custom_SQL.Trx.Rollback()
                Insert_Set = False
                GoTo Fini
            End Try

            Custom_SQL.Cmd.Parameters.Clear()
            ' The SETS row uses the same transaction as the CUSTOMSET rows, so a set name never
            ' commits without its layout rows, and layout rows never commit without their name.
            Custom_SQL.Cmd.CommandText = "INSERT INTO SETS (SET_NO, SET_NAME) VALUES (" & Set_No.ToString & ",@SET_NAME)"
            Custom_SQL.Cmd.Parameters.AddWithValue("@SET_NAME", Set_Name.ToString)

            Try
                Custom_SQL.Cmd.ExecuteNonQuery()

            Catch ex As Exception
                Insert_Set = False
                GoTo Fini
            End Try

            Custom_SQL.Trx.Commit()

            'If Saved Load Images
            For I As Integer = 0 To Images.Count - 1
                Common.Insert_Config_Image_in_DB(Images(I), 500, False, -1)
            Next

Fini:
            ' Rollback is attempted whenever the result is False. Any exception from rolling back
            ' an already finished transaction is ignored.
            If Not Insert_Set Then
                Try
                    Custom_SQL.Trx.Rollback()
                Catch ex As Exception
                End Try
            End If

            Custom_SQL.Conn.Close()

        Else
            Insert_Set = False

        End If

        ' On major version 10 and above, a TEMP local config element is saved and then deleted
        ' straight away. This runs whether or not the insert succeeded.
        If My.Application.Info.Version.Major >= 10 Then
            Common.Save_Local_Config_Element("TEMP", "", 0, "N", "Public", False)
            Common.Delete_Local_Config_Element("TEMP")
        End If
        ' The config change timestamp for "S" is updated even when the insert failed or the
        ' connection could not be opened.
        Common.Update_Config_Chg_Tstmp("S", -1)
        Custom_SQL.Dispose()

    End Function

    ''' <summary>
    ''' Counts the SETS rows whose trimmed, upper-cased name equals the trimmed, upper-cased
    ''' argument, so the comparison ignores case and surrounding spaces. A failed connection or
    ''' query counts as zero, which returns False.
    ''' </summary>
    Public Function Set_Already_Exists(Set_Name As String) As Boolean

        Dim Custom_SQL As New SQL_Connectors(SQL_1.TA_Primary_Connection), Found As Integer = 0

        If Common.OpenConnection2(Custom_SQL.Conn, Common.Custom_DataBase, True, True) Then
            Custom_SQL.Cmd.CommandText = "SELECT COUNT(*) FROM SETS WHERE UPPER(LTRIM(RTRIM(SET_NAME))) = @SET_NAME"
            Custom_SQL.Cmd.Parameters.AddWithValue("@SET_NAME", Set_Name.Trim.ToUpper)

            Try
                Found = CInt(Custom_SQL.Cmd.ExecuteScalar)
            Catch ex As Exception
                Found = 0
            End Try

            Custom_SQL.Conn.Close()
        End If

        Custom_SQL.Dispose()

        Return Found >= 1

    End Function
    'Returns next Set Number to be used to insert into Custom Set Table
    Public Function Get_Next_Set() As Integer
        ' Returns one more than the highest SET_NO in SETS; for example, if the maximum is 7, the
        ' result is 8. If the connection fails, or the query or conversion throws, the result
        ' stays 1.
        Dim Next_Set_Temp As Integer = 1, Custom_SQL As New SQL_Connectors(SQL_1.TA_Primary_Connection)

        If Common.OpenConnection2(Custom_SQL.Conn, Common.Custom_DataBase, True, True) Then
            Custom_SQL.Cmd.CommandText = "SELECT MAX(SET_NO) FROM SETS "
            Try
                Next_Set_Temp = CInt(Custom_SQL.Cmd.ExecuteScalar + 1)
            Catch ex As Exception
                Next_Set_Temp = 1
            End Try

            Custom_SQL.Conn.Close()
        End If

        Custom_SQL.Dispose()

        Return Next_Set_Temp
    End Function


End Class
