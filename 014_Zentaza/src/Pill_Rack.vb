' Keeps an in-memory list of drawer assignments (PTL_Rack) and lets the user edit it. Each entry
' ties a drawer number from 1 to 240 to an NDC, a full or half unit, a vacuum strength, a barcode,
' a batch, an expiry and a bottle code. Load reads these entries from LCL_CONFIG in the config
' database. The handlers then change them in memory, and OK writes the whole list back in one
' transaction. Pill_Rack_Scan can rebuild the list from the meds table: it ranks NDCs by the dose
' counts that Find_Qty_In_Intake_Code parses from their intake codes, then hands out drawers in
' Preferred_Location order. Most handlers find the current drawer's entries by comparing
' Drawer_No.ToString with the combo text, and they store an edited entry by RemoveAt followed by
' Insert at the same index.
Option Explicit On

Imports Common
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports ZXing

Public Class Pill_Rack
    ''' <summary>
    ''' Print_Barcode replaces this with a new PrintDocument on each call, so its PrintPage handler
    ''' is attached only once.
    ''' </summary>
    Dim printdoc As New PrintDocument
    ''' <summary>
    ''' GenerateQRCode reuses this writer and resets its format, size and margin on every call.
    ''' </summary>
    Dim Encoder As New BarcodeWriter
    ''' <summary>
    ''' Barcode_Btn_Click sets this before it calls Print_Barcode, and Print_Drawer_Barcode encodes
    ''' it in the QR image.
    ''' </summary>
    Dim Last_Barcode As String = ""
    ''' <summary>
    ''' Load overwrites this for each config row to look up the medication name.
    ''' </summary>
    Dim NDC_Info As Non_SQL.NDCData_Struc

    ''' <summary>
    ''' This is a zero-based index into Drawer_No, which holds drawers 1 to 240 in order. The
    ''' default 0 selects drawer 1, and a value outside 0 to 239 makes the SelectedIndex setter
    ''' throw at the end of Load.
    ''' </summary>
    Public Pre_Select_Drawer As Integer = 0
    ''' <summary>
    ''' Replenishment_Click fills this with the updated entry before it calls Save_Replenish, which
    ''' reads it to build the history row.
    ''' </summary>
    Dim Rack_Info As PTL_Rack_Struc
    ''' <summary>
    ''' These are drawer numbers in the order Pill_Rack_Scan fills them. The NDC with the highest
    ''' Max_Qty goes to Preferred_Location(0), which is drawer 110, and the next to drawer 130, and
    ''' so on. The scan reads indexes 0 to 239 at most.
    ''' </summary>
    Public Preferred_Location() As Integer = {110, 130, 131, 111, 90, 89, 109, 129, 149, 150, 151, 152, 132, 112, 92, 91, 70, 69, 68, 88,
                                              108, 128, 148, 168, 169, 170, 171, 172, 173, 153, 133, 113, 93, 73, 72, 71, 50, 49, 48, 47,
                                              67, 87, 107, 127, 147, 167, 187, 188, 189, 190, 191, 192, 193, 194, 174, 154, 134, 114, 94, 74,
                                              54, 53, 52, 51, 30, 29, 28, 27, 26, 46, 66, 86, 106, 126, 146, 166, 186, 206, 207, 208,
                                              209, 210, 211, 212, 213, 214, 215, 195, 175, 155, 135, 115, 95, 75, 55, 35, 34, 33, 32, 31,
                                              105, 85, 65, 45, 25, 116, 96, 76, 56, 36, 125, 145, 165, 185, 205, 136, 156, 176, 196, 216,
                                              104, 84, 64, 44, 24, 117, 97, 77, 57, 37, 124, 144, 164, 184, 204, 137, 157, 177, 197, 217,
                                              103, 83, 63, 43, 23, 118, 98, 78, 58, 38, 123, 143, 163, 183, 203, 138, 158, 178, 198, 218,
                                              102, 82, 62, 42, 22, 119, 99, 79, 59, 39, 122, 142, 162, 182, 202, 139, 159, 179, 199, 219,
                                              10, 9, 8, 7, 6, 5, 4, 3, 2, 1, 21, 41, 61, 81, 101, 121, 141, 161, 181, 201,
                                              221, 222, 223, 224, 225, 226, 227, 228, 229, 230, 231, 232, 233, 234, 235, 236, 237, 238, 239, 240,
                                              220, 200, 180, 160, 140, 120, 100, 80, 60, 40, 20, 19, 18, 17, 16, 15, 14, 13, 12, 11}

    ''' <summary>
    ''' This is the scan's running tally for one NDC. Max_Qty is the larger of the full and half
    ''' counts, and it is the only field that sorting uses.
    ''' </summary>
    Public Structure Val_Struc
        Implements IComparable

        Public NDC As String
        Public Intake_Code As String
        Public Nb_Full As Integer
        Public Nb_Half As Integer
        Public Max_Qty As Integer

        ''' <summary>
        ''' obj is late-bound and VB names ignore case, so obj.max_Qty resolves to the other value's
        ''' Max_Qty. List.Sort therefore orders tallies by ascending Max_Qty.
        ''' </summary>
        Public Function CompareTo(obj As Object) As Integer Implements IComparable.CompareTo
            Return Me.max_Qty.CompareTo(obj.max_Qty)
        End Function

    End Structure
    ''' <summary>
    ''' Find_Qty_In_Intake_Code returns one of these: Full counts whole units and Half counts
    ''' half-unit doses.
    ''' </summary>
    Public Structure Intake_Codes_Rack_Struc
        Public Full As Integer
        Public Half As Integer
    End Structure


    ''' <summary>
    ''' Replaces every PTL_RACK_NDC row and the PTL_NDC_LEVEL row with the current list and level,
    ''' then closes the form. If the connection does not open, nothing is written but the form still
    ''' closes.
    ''' </summary>
    Public Sub Save_Config()
        Dim PTL_Conn As New SQL_Cls.SQLite_Connectors(1)

        If Common.OpenConnection2(PTL_Conn.Conn, Common.Config_DataBase, True, True) Then
            PTL_Conn.Trx = PTL_Conn.Conn.BeginTransaction
            ' The old rows are deleted in the same transaction as the inserts below.
            PTL_Conn.Cmd.CommandText = "DELETE FROM LCL_CONFIG WHERE ITEM = 'PTL_RACK_NDC'"
            PTL_Conn.Cmd.ExecuteNonQuery()

            ' The level row is deleted here and re-inserted below, so exactly one level row exists
            ' after the commit.
            PTL_Conn.Cmd.CommandText = "DELETE FROM LCL_CONFIG WHERE ITEM = 'PTL_NDC_LEVEL'"
            PTL_Conn.Cmd.ExecuteNonQuery()


            ' Each entry becomes one row: VALUEINT holds the drawer, and VALUECHAR holds
            ' NDC|Vacuum|Unit|Barcode|Batch|MM/yyyy|Pill_Bottle in the order Load splits it. For
            ' example, NDC 123456789, vacuum 5, unit F, no barcode or batch, expiry 12/31/2099 and
            ' no bottle gives "123456789|5|F|||12/2099|".
            For j As Integer = 0 To PTL_Rack.Count - 1
                ' Doubling single quotes keeps them inside the SQL string literal. Expiry keeps
                ' only month and year, so Load reads it back as the first of that month.
                PTL_Conn.Cmd.CommandText = "INSERT INTO LCL_CONFIG " & _
                            "(ITEM, VALUECHAR, VALUEINT, KEEP) " & _
                            "VALUES ('PTL_RACK_NDC','" & _
                            PTL_Rack.Item(j).NDC.Replace("'", "''") & "|" & _
                            PTL_Rack.Item(j).Vacuum_Strength.ToString & "|" & _
                            PTL_Rack.Item(j).Unit & "|" & _
                            PTL_Rack.Item(j).Barcode.Replace("'", "''") & "|" & _
                            PTL_Rack.Item(j).Batch.Replace("'", "''") & "|" & _
                            Format(PTL_Rack.Item(j).Expiry, "MM/yyyy") & "|" & _
                            PTL_Rack.Item(j).Pill_Bottle.Replace("'", "''") & "" & _
                            "'," & _
                             PTL_Rack.Item(j).Drawer_No.ToString & ",'Y')"
                PTL_Conn.Cmd.ExecuteNonQuery()
            Next
            ' The checkbox picks the NDC width the rest of the program compares with: 11 when
            ' checked, otherwise 9.
            If PTL_Rack_11.Checked Then
                PTL_Conn.Cmd.CommandText = "INSERT INTO LCL_CONFIG " & _
                "(ITEM, VALUECHAR, VALUEINT, KEEP) " & _
                "VALUES ('PTL_NDC_LEVEL','',11,'Y')"
            Else
                PTL_Conn.Cmd.CommandText = "INSERT INTO LCL_CONFIG " & _
                "(ITEM, VALUECHAR, VALUEINT, KEEP) " & _
                "VALUES ('PTL_NDC_LEVEL','',9,'Y')"
            End If
            PTL_Conn.Cmd.ExecuteNonQuery()
            ' The deletes and inserts only take effect here, together.
            PTL_Conn.Trx.Commit()
            PTL_Conn.Conn.Close()
        End If
        PTL_Conn.Dispose()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Appends one history row to HIST_PTL_RACK describing Rack_Info, with a local timestamp in
    ''' yyyy-MM-dd HH:mm:ss form and the fixed user text 'Public'. If the history database does not
    ''' open, nothing is written.
    ''' </summary>
    Public Sub Save_Replenish()

        Dim Conn As New SQL_Cls.SQL_Connectors(1)

        If Common.OpenConnection2(Conn.Conn, Common.History_DataBase, True, True) Then
            Conn.Cmd.CommandText = "INSERT INTO HIST_PTL_RACK (TSTAMP, USERID, DRAWER_NO, NDC, NAME, BATCH, EXPIRY ) VALUES ("
            Conn.Cmd.CommandText &= "'" & Format(Now(), "yyyy-MM-dd HH:mm:ss") & "',"
            Conn.Cmd.CommandText &= "'Public',"
            Conn.Cmd.CommandText &= Rack_Info.Drawer_No.ToString & ","
            Conn.Cmd.CommandText &= "'" & Rack_Info.NDC.Replace("'", "''") & "',"
            Conn.Cmd.CommandText &= "'" & Rack_Info.Name.Replace("'", "''") & "',"
            Conn.Cmd.CommandText &= "'" & Rack_Info.Batch.Replace("'", "''") & "',"
            ' Like the config row, the history row stores the expiry as MM/yyyy only.
            Conn.Cmd.CommandText &= "'" & Format(Rack_Info.Expiry, "MM/yyyy") & "')"
            Conn.Cmd.ExecuteNonQuery()
            Conn.Conn.Close()
        End If
        Conn.Dispose()

    End Sub

    ''' <summary>
    ''' Persists the list through Save_Config, then clears the rack device before the form closes.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Save_Config()

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Form1.PTL_Rack.Clear_PTL_Rack_Device()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Closes without saving, so in-memory edits are dropped when Load next rebuilds the list from
    ''' the config table. The device is still cleared.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Form1.PTL_Rack.Clear_PTL_Rack_Device()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills the drawer list, rebuilds PTL_Rack from the config table and selects the start drawer.
    ''' That selection refreshes the grid and lights the drawer on the device.
    ''' </summary>
    Private Sub Pill_Rack_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Icon = Common.Get_App_Icon(False)

        Me.Drawer_No.Items.Clear()
        ' This adds items "1" to "240", so item index equals drawer number minus 1. NDC_Srch_Click
        ' and the device write in Drawer_No_SelectedIndexChanged depend on that.
        For i As Integer = 1 To 130 + 110
            Me.Drawer_No.Items.Add(i.ToString)
        Next

        Dim Cfg_Conn As New SQL_Cls.SQLite_Connectors(1)
        ' The list is emptied before reading, so a failed open leaves an empty rack rather than
        ' stale entries.
        PTL_Rack.Clear()

        If Common.OpenConnection2(Cfg_Conn.Conn, Common.Config_DataBase, True, True) Then
            Cfg_Conn.Cmd.CommandText = "SELECT VALUECHAR, VALUEINT FROM LCL_CONFIG WHERE ITEM = 'PTL_RACK_NDC'"

            ' One value is reused for every row, but each branch below assigns all of its fields,
            ' so nothing carries over from the previous row.
            Dim Pill_Rack1 As New PTL_Rack_Struc
            Try
                Cfg_Conn.Rdr = Cfg_Conn.Cmd.ExecuteReader
            Catch ex As Exception
            End Try

            Do While Cfg_Conn.Rdr.Read
                Pill_Rack1.Drawer_No = Cfg_Conn.Rdr.Item(1)
                ' A row without "|" holds only an NDC and gets the defaults: vacuum 5, unit F, no
                ' barcode, batch or bottle, and expiry 12/31/2099.
                If Cfg_Conn.Rdr.Item(0).Contains("|") Then
                    Dim str() As String = Cfg_Conn.Rdr.Item(0).Split("|")
                    Pill_Rack1.NDC = str(0)
                    Pill_Rack1.Vacuum_Strength = str(1)
                    ' Trailing fields are optional, so rows saved with fewer fields still load; a
                    ' missing unit becomes F.
                    If str.Length >= 3 Then
                        Pill_Rack1.Unit = str(2)
                    Else
                        Pill_Rack1.Unit = "F"
                    End If

                    If str.Length >= 4 Then
                        Pill_Rack1.Barcode = str(3)
                    Else
                        Pill_Rack1.Barcode = ""
                    End If
                    ' With exactly five fields, str(5) does not exist and the Catch sets the
                    ' 12/31/2099 expiry. The same happens for text that is not in MM/yyyy form.
                    If str.Length >= 5 Then
                        Pill_Rack1.Batch = str(4)
                        Try
                            Pill_Rack1.Expiry = Date.ParseExact(str(5), "MM/yyyy", Nothing)
                        Catch ex As Exception
                            ' 12/31/2099 works as the "no expiry" value; Replenishment_Click shows
                            ' today's date instead of it.
                            Pill_Rack1.Expiry = #12/31/2099#
                        End Try
                    Else
                        Pill_Rack1.Batch = ""
                        Pill_Rack1.Expiry = #12/31/2099#
                    End If
                    If str.Length >= 7 Then
                        Pill_Rack1.Pill_Bottle = str(6)
                    Else
                        Pill_Rack1.Pill_Bottle = ""
                    End If
                Else
                    Pill_Rack1.NDC = Cfg_Conn.Rdr.Item(0)
                    Pill_Rack1.Vacuum_Strength = 5
                    Pill_Rack1.Unit = "F"
                    Pill_Rack1.Batch = ""
                    Pill_Rack1.Expiry = #12/31/2099#
                    Pill_Rack1.Barcode = ""
                    Pill_Rack1.Pill_Bottle = ""
                End If

                ' The name comes from the NDC lookup rather than the config row, so it is not
                ' saved by Save_Config.
                NDC_Info = Common.Read_NDC(Pill_Rack1.NDC)
                If NDC_Info.Name.Trim.Length > 0 Then
                    Pill_Rack1.Name = NDC_Info.Name.Trim
                Else
                    Pill_Rack1.Name = ""
                End If
                PTL_Rack.Add(Pill_Rack1)
            Loop
            Cfg_Conn.Rdr.Close()
            Cfg_Conn.Conn.Close()
        End If
        Cfg_Conn.Dispose()

        ' The checkbox shows the level already loaded into Config.Common, not the PTL_NDC_LEVEL
        ' row read here.
        PTL_Rack_11.Checked = Config.Common.PTL_NDC_Level = 11

        ' Changing the selection raises Drawer_No_SelectedIndexChanged, which fills the grid and
        ' writes the drawer number to the device.
        Drawer_No.SelectedIndex = Pre_Select_Drawer

    End Sub
    ''' <summary>
    ''' Lists every entry of the selected drawer, since several NDCs can share one drawer. It then
    ''' shows or hides the drawer controls depending on whether any row was added.
    ''' </summary>
    Public Sub Fill_Grid()
        Dim NDC_Info1 As Non_SQL.NDCData_Struc
        DataGridView1.Rows.Clear()
        Drawer_Barcode.Text = ""
        For i As Integer = 0 To PTL_Rack.Count - 1
            If PTL_Rack.Item(i).Drawer_No.ToString = Drawer_No.Text Then
                ' Entries whose NDC is Nothing are skipped and add no row.
                If PTL_Rack.Item(i).NDC Is Nothing Then
                Else
                    ' A stored name is reused; only an empty name causes an NDC lookup.
                    If PTL_Rack.Item(i).Name.Trim.Length = 0 Then
                        NDC_Info1 = Common.Read_NDC(PTL_Rack.Item(i).NDC)
                    Else
                        NDC_Info1.Name = PTL_Rack.Item(i).Name
                    End If
                    ' Only "H" shows as Half; any other unit value shows as Each.
                    If PTL_Rack.Item(i).Unit = "H" Then
                        DataGridView1.Rows.Add(PTL_Rack.Item(i).NDC, "Half", NDC_Info1.Name)
                    Else
                        DataGridView1.Rows.Add(PTL_Rack.Item(i).NDC, "Each", NDC_Info1.Name)
                    End If
                    ' When several entries share the drawer, the text box ends up with the last
                    ' one's barcode.
                    Drawer_Barcode.Text = PTL_Rack.Item(i).Barcode
                End If
            End If
        Next
        If DataGridView1.RowCount = 0 Then
            Barcode_Btn.Visible = False
            Del_Med_Btn.Visible = False
            Swtich_Unit.Visible = False
            Vacuum.Visible = False
            Label3.Visible = False
            Label4.Visible = False
            Label5.Visible = False
            Drawer_Barcode.Visible = False
            Replenish_Button.Visible = False
            Pill_Barcode_Btn.Visible = False
        Else
            Barcode_Btn.Visible = True
            Del_Med_Btn.Visible = True
            Swtich_Unit.Visible = True
            Vacuum.Visible = True
            Label3.Visible = True
            Label4.Visible = True
            Label5.Visible = True
            Drawer_Barcode.Visible = True
            Replenish_Button.Visible = True
            Pill_Barcode_Btn.Visible = True
            ' Barcode_Btn_Click reads this caption to choose between associating and removing, so
            ' the caption must match the drawer's barcode state.
            If Drawer_Barcode.Text.Trim.Length = 0 Then
                Barcode_Btn.Text = "Associate Barcode"
            Else
                Barcode_Btn.Text = "Remove Barcode"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Refreshes the grid for the new drawer, shows the selected NDC's photo if one is found, and
    ''' sends the drawer number to the rack device.
    ''' </summary>
    Private Sub Drawer_No_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Drawer_No.SelectedIndexChanged
        Fill_Grid()

        Med_Photo.Visible = False
        If DataGridView1.SelectedRows.Count = 1 Then
            ' The photo is only looked up when the NDC text converts to a number of at least 9.
            If CType(DataGridView1.SelectedRows(0).Cells(0).Value.ToString, Double) >= 9 Then
                Dim bitMe As Image
                bitMe = Common.Find_Pill_Image(-1, Me.DataGridView1.SelectedRows(0).Cells(0).Value.ToString)
                If bitMe Is Nothing Then
                Else
                    Med_Photo.Image = bitMe
                    Med_Photo.Visible = True
                End If
            End If
        End If

        ' The device is opened and closed around each write. SelectedIndex + 1 is the drawer
        ' number from 1 to 240, which fits in a Byte.
        If Form1.PTL_Rack.Initialize_Device(Form1.PTL_Rack.Device_No) Then
            Form1.PTL_Rack.Write_Byte_to_Device(CType(Drawer_No.SelectedIndex + 1, Byte), 1, False)
            Form1.PTL_Rack.Close_Device()
        End If
    End Sub

    ''' <summary>
    ''' The grid is redrawn only when the add dialog returns OK.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Add_Med_Btn.Click
        If Add_Med_Rack.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Fill_Grid()
        End If

    End Sub

    ''' <summary>
    ''' Removes, for each selected row, one entry in the current drawer with that NDC.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Del_Med_Btn.Click
        Dim Selected_NDC As New List(Of String)
        For i As Integer = 0 To Me.DataGridView1.SelectedRows.Count - 1
            Selected_NDC.Add(Me.DataGridView1.SelectedRows(i).Cells(0).Value.ToString)
        Next

        ' Each removal shifts list indexes, so Continue Do restarts both scans from the start. The
        ' loop ends on the first pass that finds no match. For example, with A and B selected, the
        ' first pass removes A, the second removes B, and the third runs over an empty list and
        ' exits.
        Do
            For j As Integer = 0 To Selected_NDC.Count - 1
                For i As Integer = 0 To PTL_Rack.Count - 1
                    ' This compares an Integer drawer number with the combo text, so the text is
                    ' converted to a number.
                    If PTL_Rack.Item(i).NDC = Selected_NDC(j) And PTL_Rack.Item(i).Drawer_No = Me.Drawer_No.Text Then
                        PTL_Rack.RemoveAt(i)
                        Selected_NDC.RemoveAt(j)
                        Continue Do
                    End If
                Next
            Next
            Exit Do
        Loop

        Call Fill_Grid()
    End Sub
    ''' <summary>
    ''' Counts whole and half units across the four dose fields of an intake code. A code without
    ''' ";", or with other than four fields, returns Full 0 and Half 0.
    ''' </summary>
    Public Function Find_Qty_In_Intake_Code(ByVal Intake_Code As String) As Intake_Codes_Rack_Struc

        Dim Pos As Integer
        Dim Str1 As String
        Dim Str() As String, Str2() As String
        Dim Intake_Code1 As String = Intake_Code
        Dim Result As Intake_Codes_Rack_Struc
        Result.Full = 0
        Result.Half = 0

        ' A code without ";", including a PRN code, leaves Result at 0/0; the PRN quantity
        ' computed below is not added to it.
        If Intake_Code1.IndexOf(";") = -1 Then

            'Special case PRN
            If Intake_Code1.ToUpper.Trim.StartsWith("PRN") Then
                Str1 = Get_PRN_Qty_Int(Intake_Code1).ToString
            End If
        Else
            Str = Split(Intake_Code1, ";")
            If Str.Length = 4 Then
                For i As Integer = 0 To 3
                    ' A field can hold several dose parts joined by "##"; each part is counted
                    ' separately.
                    Str2 = Split(Str(i), "##")
                    For k As Integer = 0 To Str2.Length - 1
                        Str1 = ""
                        Str(i) = Str2(k)
                        ' The quantity is the text before the first marker found. Each test uses
                        ' IndexOf > 0, so a marker at position 0 does not count as found and the
                        ' checks move on.
                        If Str(i).IndexOf("SPC") > 0 Then
                            'SPC between the 2 numbers
                            Str1 = Str(i).Substring(0, Str(i).IndexOf("SPC"))
                        ElseIf Str(i).IndexOf("ODDS") > 0 Then
                            Pos = Str(i).IndexOf("ODDS")
                            Str1 = Str(i).Substring(0, Pos)
                        ElseIf Str(i).IndexOf("EVEN") > 0 Then
                            Pos = Str(i).IndexOf("EVEN")
                            Str1 = Str(i).Substring(0, Pos)
                        ElseIf Str(i).IndexOf("MTH") > 0 Then
                            Pos = Str(i).IndexOf("MTH")
                            Str1 = Str(i).Substring(0, Pos)
                        ElseIf Str(i).IndexOf("^") > 0 Then
                            'Cases where we enter FULL UNIT^HALF in intake Code
                            Str1 = Str(i).Substring(0, Str(i).IndexOf("^"))
                        ElseIf Str(i).IndexOf("~") > 0 Then
                            'Cases where we enter FULL UNIT~HALF in intake Code
                            Str1 = Str(i).Substring(0, Str(i).IndexOf("~"))
                        ElseIf Str(i).IndexOf(")") > 0 And Str(i).IndexOf("MTH") <= 0 Then
                            ' A part containing ")" takes its quantity from the text before "(".
                            Str1 = Str(i).Substring(0, Str(i).IndexOf("("))
                        Else
                            'Special Case PRN
                            Str1 = Str(i)
                        End If

                        ' A part starting with PRN counts as one full unit. A numeric part adds
                        ' its whole-number part to Full when it is at least 1, and one to Half
                        ' when it ends in ".5". For example, "1;0.5;2~1;" gives Full 1+2 = 3 and
                        ' Half 1, and "1.5" alone adds 1 to both.
                        If Str1.Trim.Length > 0 Then
                            If Str1.StartsWith("PRN") Then
                                Result.Full += 1
                            ElseIf IsNumeric(Str1) Then
                                If CType(Str1, Double) >= 1 Then Result.Full += Fix(CType(Str1, Single))
                                If Str1.EndsWith(".5") Then Result.Half += 1
                            End If
                        End If
                    Next
                Next
            End If
        End If

        Return Result
    End Function

    ''' <summary>
    ''' After a confirmation prompt, this discards the current setup and assigns drawers to NDCs
    ''' from the meds table. The most-used NDCs get the first drawers in Preferred_Location.
    ''' </summary>
    Private Sub Pill_Rack_Scan(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        Dim Conn As New SQL_Cls.SQL_Connectors(1)
        Dim Best_Value, Next_Value As Val_Struc
        Dim Best_List As New List(Of Val_Struc)
        Dim Best_List1 As New List(Of Val_Struc)
        Dim Result As Intake_Codes_Rack_Struc
        Dim Found As Boolean
        Dim Forms As String
        Dim j, k As Integer
        Dim Rack As New PTL_Rack_Struc
        Dim NDC_Info1 As Non_SQL.NDCData_Struc



        Dim response As MsgBoxResult = MsgBox("This action will completely ERASE and REMOVE any existing setup.  All current Meds will change Drawer Number" & vbCrLf & _
                                              "Barcodes, Batches and Expiry will also be Reset...." & vbCrLf & vbCrLf & _
                                              "Are you sure you want to continue ?", MsgBoxStyle.YesNo)
        If response = MsgBoxResult.Yes Then

            If Common.OpenConnection2(Conn.Conn, Common.Manual_Interface_DataBase, True, True) Then
                ' This builds an SQL list such as ('TAB','CAP') from the configured drug forms,
                ' upper-cased and trimmed to match the UPPER(LTRIM(RTRIM())) comparison.
                Forms = "("
                For i As Integer = 0 To Config.Common.Drug_Forms.Count - 1
                    Forms &= "'" & Config.Common.Drug_Forms.Item(i).Form.ToUpper.Trim.Replace("'", "''") & "',"
                Next
                Forms = Forms.TrimEnd(",") & ")"


                ' At level 9, only the first 9 characters of the NDC are kept, so package variants
                ' of the same product are tallied as one NDC.
                If Config.Common.PTL_NDC_Level = 9 Then
                    Conn.Cmd.CommandText = " select Substr(ndc,1,9),intake_time from meds"
                Else
                    Conn.Cmd.CommandText = " select ndc,intake_time from meds"

                End If
                Conn.Cmd.CommandText &= " where length(ndc) >= 9 and ndc <> ''"
                Conn.Cmd.CommandText &= " and UPPER(LTRIM(RTRIM(DRUG_FORM))) IN " & Forms
                Conn.Cmd.CommandText &= " ORDER BY 1"

                Conn.Rdr = Conn.Cmd.ExecuteReader

                ' Each med row is kept with zero counts; the counts are filled in during the
                ' analysis below.
                Do While Conn.Rdr.Read
                    Best_Value.NDC = Conn.Rdr.Item(0)
                    Best_Value.Intake_Code = Conn.Rdr.Item(1)
                    Best_Value.Nb_Full = 0
                    Best_Value.Nb_Half = 0
                    Best_Value.Max_Qty = 0
                    Best_List.Add(Best_Value)
                Loop
                Conn.Rdr.Close()
                Conn.Conn.Close()
            End If

            'Analysis
            Found = False
            Best_List1.Clear()
            ' This merges rows into one tally per NDC, summing each row's Full and Half. For
            ' example, NDC X with intake codes "1;0;1;0" and "0.5;0;0;0" ends with Nb_Full 2,
            ' Nb_Half 1 and Max_Qty 2.
            For i As Integer = 0 To Best_List.Count - 1

                Found = False

                Result = Find_Qty_In_Intake_Code(Best_List.Item(i).Intake_Code)
                Next_Value = Best_List.Item(i)

                'Copy Content of list1 to Next_value
                For j = 0 To Best_List1.Count - 1

                    ' The merged entry is replaced at the same index with RemoveAt and Insert.
                    If Best_List.Item(i).NDC = Best_List1.Item(j).NDC Then
                        Next_Value = Best_List1.Item(j)
                        Next_Value.Nb_Full += Result.Full
                        Next_Value.Nb_Half += Result.Half


                        Next_Value.Max_Qty = Math.Max(Next_Value.Nb_Full, Next_Value.Nb_Half)
                        Best_List1.RemoveAt(j)
                        Best_List1.Insert(j, Next_Value)
                        Found = True
                    End If
                Next

                If Not Found Then
                    Next_Value = Best_List.Item(i)
                    Next_Value.Nb_Full = Result.Full
                    Next_Value.Nb_Half = Result.Half
                    Next_Value.Max_Qty = Math.Max(Next_Value.Nb_Full, Next_Value.Nb_Half)
                    Best_List1.Add(Next_Value)
                End If

            Next
            Best_List.Clear()
            ' The sort is ascending by Max_Qty through Val_Struc.CompareTo, so the loop below
            ' walks from the end to take the highest counts first.
            Best_List1.Sort()


            ' With fewer than 5 distinct NDCs, the existing setup is left as it was.
            If Best_List1.Count < 5 Then
                MsgBox("Not Enough Data to Set Default Values")
            Else

                ' Every placed entry starts with vacuum 5, no barcode, bottle or batch, and expiry
                ' 12/31/2099. The k limit places at most 240 NDCs, and any others get no drawer.
                PTL_Rack.Clear()
                k = 0
                For i As Integer = Best_List1.Count - 1 To 0 Step -1
                    If k <= (130 + 110 - 1) Then
                        Rack.Drawer_No = Preferred_Location(k)
                        Rack.NDC = Best_List1.Item(i).NDC
                        NDC_Info1 = Common.Read_NDC(Rack.NDC)
                        Rack.Name = NDC_Info1.Name
                        Rack.Vacuum_Strength = 5
                        Rack.Barcode = ""
                        Rack.Pill_Bottle = ""
                        Rack.Batch = ""
                        Rack.Expiry = #12/31/2099#
                        ' Ties go to the full unit: H is chosen only when the half count is
                        ' strictly larger than the full count.
                        If Best_List1.Item(i).Max_Qty = Best_List1.Item(i).Nb_Full Then
                            Rack.Unit = "F"
                        Else
                            Rack.Unit = "H"
                        End If
                        PTL_Rack.Add(Rack)
                        k += 1
                    End If
                Next
                Fill_Grid()

                ' Coverage is placed NDCs over distinct NDCs. The text is cut to 5 characters, so
                ' 7 of 9 shows "77.77" and 240 of 300 shows "80".
                Dim str As String = (k / Best_List1.Count * 100).ToString
                If str.Length > 5 Then str = str.Substring(0, 5)
                MsgBox("NDC's set in " & k.ToString & " drawers" & vbCrLf & vbCrLf & _
                                "Coverage of NDC's in Blister Pack supported : " & k.ToString & _
                                " / " & Best_List1.Count.ToString & "   = " & str & "%")
            End If
        End If
        Conn.Dispose()

    End Sub
    ''' <summary>
    ''' Looks up an NDC chosen in MedInfo and jumps to every drawer that holds it, trimming the
    ''' entered code to 9 characters when the rack uses 9-character NDCs.
    ''' </summary>
    Private Sub NDC_Srch_Click(sender As System.Object, e As System.EventArgs) Handles NDC_Srch.Click
        If MedInfo.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim found As Boolean = False
            For i As Integer = 0 To PTL_Rack.Count - 1
                ' At width 9 a code shorter than 9 characters matches no drawer.
                ' Every match shows its own message, and the last match stays selected.
                If (Config.Common.PTL_NDC_Level = 9 AndAlso MedInfo.NDC_Code.Text.Trim.Length >= 9 AndAlso PTL_Rack.Item(i).NDC = MedInfo.NDC_Code.Text.Trim.Substring(0, 9)) OrElse _
                   (Config.Common.PTL_NDC_Level = 11 AndAlso PTL_Rack.Item(i).NDC = MedInfo.NDC_Code.Text.Trim) Then
                    ' The index is the drawer number minus 1, following Load's item order. Each
                    ' match also raises Drawer_No_SelectedIndexChanged.
                    Drawer_No.SelectedIndex = PTL_Rack.Item(i).Drawer_No - 1
                    found = True
                    MsgBox("NDC Found in Drawer #" & PTL_Rack.Item(i).Drawer_No.ToString)
                End If
            Next
            If Not found Then MsgBox("NDC Not found in any Drawer", MsgBoxStyle.Critical)
        End If

    End Sub

    ''' <summary>
    ''' Shows the selected NDC's photo and moves the vacuum slider to that entry's stored strength.
    ''' </summary>
    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
        Med_Photo.Visible = False
        ' Under Mono, Rows.Add selects the new row before its values are set (Fill_Grid).
        If Me.DataGridView1.SelectedRows.Count = 1 AndAlso Me.DataGridView1.SelectedRows(0).Cells(0).Value IsNot Nothing Then
            If CType(Me.DataGridView1.SelectedRows(0).Cells(0).Value.ToString, Double) >= 9 Then
                Dim bitMe As Image
                bitMe = Common.Find_Pill_Image(-1, Me.DataGridView1.SelectedRows(0).Cells(0).Value.ToString)
                If bitMe Is Nothing Then
                Else
                    Me.Med_Photo.Image = bitMe
                    Med_Photo.Visible = True
                End If
            End If

            For i As Integer = 0 To PTL_Rack.Count - 1
                If PTL_Rack.Item(i).Drawer_No.ToString = Me.Drawer_No.Text Then
                    If PTL_Rack.Item(i).NDC = Me.DataGridView1.SelectedRows(0).Cells(0).Value Then
                        Try
                            ' Setting the slider raises Vacuum_ValueChanged, which writes the same
                            ' value back. A stored value outside the slider's range throws, and
                            ' the slider shows 5 instead.
                            Me.Vacuum.Value = PTL_Rack.Item(i).Vacuum_Strength
                        Catch ex As Exception
                            Me.Vacuum.Value = 5
                        End Try
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Stores the slider value on every entry in the current drawer whose NDC matches the selected
    ''' grid row. This runs for user changes and for programmatic ones alike.
    ''' </summary>
    Private Sub Vacuum_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Vacuum.ValueChanged
        Dim Rack As PTL_Rack_Struc
        For i As Integer = 0 To PTL_Rack.Count - 1
            If PTL_Rack.Item(i).Drawer_No.ToString = Me.Drawer_No.Text Then
                If PTL_Rack.Item(i).NDC = Me.DataGridView1.SelectedRows(0).Cells(0).Value Then
                    Rack = PTL_Rack.Item(i)
                    Rack.Vacuum_Strength = Vacuum.Value
                    PTL_Rack.RemoveAt(i)
                    PTL_Rack.Insert(i, Rack)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Opens the rack view as a modal dialog.
    ''' </summary>
    Private Sub Button1_Click_1(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Rack_View.ShowDialog()
    End Sub
    ''' <summary>
    ''' Flips the unit of every entry in the current drawer: H becomes F, and any other value
    ''' becomes H. The grid is then redrawn.
    ''' </summary>
    Private Sub Swtich_Unit_Click(sender As System.Object, e As System.EventArgs) Handles Swtich_Unit.Click
        Dim Rack As PTL_Rack_Struc
        For i As Integer = 0 To PTL_Rack.Count - 1
            If PTL_Rack.Item(i).Drawer_No.ToString = Me.Drawer_No.Text Then
                Rack = PTL_Rack.Item(i)
                If PTL_Rack.Item(i).Unit = "H" Then
                    Rack.Unit = "F"
                Else
                    Rack.Unit = "H"
                End If
                PTL_Rack.RemoveAt(i)
                PTL_Rack.Insert(i, Rack)

            End If
        Next
        Fill_Grid()

    End Sub
    ''' <summary>
    ''' The caption set by Fill_Grid picks the action. Associate uses the drawer's NDC as its
    ''' barcode, fills the label text and prints a QR label; Remove clears the barcode on every
    ''' entry in the drawer.
    ''' </summary>
    Private Sub Barcode_Btn_Click(sender As System.Object, e As System.EventArgs) Handles Barcode_Btn.Click
        Dim NDC As String
        Dim NDC_Info1 As Non_SQL.NDCData_Struc
        Dim Rack1 As PTL_Rack_Struc
        If Me.Barcode_Btn.Text.Trim.ToUpper.Contains("ASSOCIATE") Then
            NDC = ""
            ' With several entries in the drawer, the NDC of the last one becomes the barcode.
            For i As Integer = 0 To PTL_Rack.Count - 1
                Rack1 = PTL_Rack.Item(i)
                If Rack1.Drawer_No.ToString = Me.Drawer_No.Text Then
                    NDC = PTL_Rack.Item(i).NDC
                End If
            Next
            If NDC.Trim.Length >= 9 Then
                Drawer_Barcode.Text = NDC
                Barcode_Btn.Text = "Remove Barcode"
                For i As Integer = 0 To PTL_Rack.Count - 1
                    Rack1 = PTL_Rack.Item(i)
                    If Rack1.Drawer_No.ToString = Me.Drawer_No.Text Then
                        Dim Rack As PTL_Rack_Struc
                        Rack = PTL_Rack.Item(i)
                        Rack.Barcode = Drawer_Barcode.Text
                        PTL_Rack.RemoveAt(i)
                        PTL_Rack.Insert(i, Rack)
                        Last_Barcode = Drawer_Barcode.Text
                        ' A name ending in MG is split into name and strength. "ASPIRIN 81 MG"
                        ' gives strength "81MG" and name "ASPIRIN", and "ASPIRIN 81MG" gives the
                        ' same result.
                        Dim Str As String = Rack.Name
                        If Str.Trim.ToUpper.EndsWith("MG") Then
                            Dim str1() As String = Str.Split(" ")
                            If str1(str1.Length - 1).ToUpper = "MG" Then
                                Ask_Barcode_Sub_Info.Drug_Strength.Text = str1(str1.Length - 2) & str1(str1.Length - 1)
                                Str = ""
                                For j As Integer = 0 To str1.Length - 3
                                    Str &= str1(j) & " "
                                Next
                                Ask_Barcode_Sub_Info.Drug_Name.Text = Str.Trim
                            Else
                                Ask_Barcode_Sub_Info.Drug_Strength.Text = str1(str1.Length - 1)
                                Str = ""
                                For j As Integer = 0 To str1.Length - 2
                                    Str &= str1(j) & " "
                                Next
                                Ask_Barcode_Sub_Info.Drug_Name.Text = Str.Trim

                            End If
                        Else
                            ' Otherwise the name is cut to 20 characters, and the strength is the
                            ' first 20 characters of the NDC description, or empty when the lookup
                            ' is not valid.
                            If Rack.Name.Length > 20 Then
                                Ask_Barcode_Sub_Info.Drug_Name.Text = Rack.Name.Substring(0, 20)
                            Else
                                Ask_Barcode_Sub_Info.Drug_Name.Text = Rack.Name
                            End If
                            NDC_Info1 = Common.Read_NDC(Drawer_Barcode.Text)
                            If NDC_Info1.Valid_Search Then
                                If NDC_Info1.Desc.Length > 20 Then
                                    Ask_Barcode_Sub_Info.Drug_Strength.Text = NDC_Info1.Desc.Substring(0, 20)
                                Else
                                    Ask_Barcode_Sub_Info.Drug_Strength.Text = NDC_Info1.Desc
                                End If
                            Else
                                Ask_Barcode_Sub_Info.Drug_Strength.Text = ""
                            End If
                        End If
                        ' This is called once per matching entry, so a drawer holding two entries
                        ' goes through the label dialog and printing twice.
                        Print_Barcode()
                    End If
                Next
            Else
                MsgBox("Barcode needs to be an NDC of at least 9 characters")
            End If
        Else
            ' Clearing the text and caption here keeps them in step with the emptied Barcode
            ' fields.
            Drawer_Barcode.Text = ""
            Barcode_Btn.Text = "Associate Barcode"
            For i As Integer = 0 To PTL_Rack.Count - 1
                Rack1 = PTL_Rack.Item(i)
                If Rack1.Drawer_No.ToString = Me.Drawer_No.Text Then
                    Dim Rack As PTL_Rack_Struc
                    Rack = PTL_Rack.Item(i)
                    Rack.Barcode = ""
                    PTL_Rack.RemoveAt(i)
                    PTL_Rack.Insert(i, Rack)
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' PrintPage handler that draws a single-page label. The QR image of Last_Barcode is scaled to
    ''' 45 by 45 at (17, 0), and the name and strength lines are centred on x = 40 at y = 46 and 58.
    ''' </summary>
    Public Sub Print_Drawer_Barcode(sender As Object, ByVal ev As PrintPageEventArgs)
        Dim sf As New StringFormat
        Dim Label_Font As Drawing.Font

        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Near

        Label_Font = New Drawing.Font("Arial Narrow", 7, FontStyle.Regular)
        ev.HasMorePages = False

        Using QR_Image As Image = GenerateQRCode(Last_Barcode, 20)
            ev.Graphics.DrawImage(QR_Image, 17, 0, 45, 45)
        End Using

        ev.Graphics.DrawString(Ask_Barcode_Sub_Info.Drug_Name.Text, Label_Font, Brushes.Black, 40, 46, sf)
        ev.Graphics.DrawString(Ask_Barcode_Sub_Info.Drug_Strength.Text, Label_Font, Brushes.Black, 40, 58, sf)
        Label_Font.Dispose()

    End Sub
    ''' <summary>
    ''' Looks for an installed printer whose name matches the fixed name exactly; if one is found,
    ''' it becomes printdoc's printer and the function returns True.
    ''' </summary>
    Private Function Find_Barcode_Printer() As Boolean
        Dim i As Integer
        Dim str As String
        For i = 0 To PrinterSettings.InstalledPrinters.Count - 1
            str = PrinterSettings.InstalledPrinters.Item(i)
            If str = "Brother QL-700" Then
                printdoc.PrinterSettings.PrinterName = str
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Prints the label after Ask_Barcode_Sub_Info confirms it. The code uses the fixed-name
    ''' printer if it is installed, and otherwise a print dialog. Cancelling the label dialog undoes
    ''' the barcode association for the whole drawer.
    ''' </summary>
    Private Sub Print_Barcode()
        Dim dlg As New PrintDialog

        printdoc.Dispose()
        printdoc = New PrintDocument
        AddHandler printdoc.PrintPage, AddressOf Print_Drawer_Barcode
        printdoc.DocumentName = "Barcode Printer"
        printdoc.DefaultPageSettings.Landscape = False

        If Ask_Barcode_Sub_Info.ShowDialog = DialogResult.OK Then
            ' Without the named printer, the user picks one; printing only happens if that dialog
            ' returns OK. Any print error is shown in a message box.
            If Not Find_Barcode_Printer() Then          'If no Thermal Printer found...
                Try
                    dlg.UseEXDialog = True
                    dlg.AllowPrintToFile = False
                    If dlg.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                        printdoc.PrinterSettings = dlg.PrinterSettings
                        Call Set_Paper_Size()
                        printdoc.Print()
                    End If
                Catch ex As Exception
                    MsgBox("Printing Error : " + ex.Message.ToString)
                End Try
            Else                                                        'If Thermal Printer
                Try
                    Call Set_Paper_Size()
                    printdoc.Print()
                Catch ex As Exception
                    MsgBox("Unable to Print Barcode : " & ex.Message)
                End Try
            End If
        Else
            Drawer_Barcode.Text = ""
            Barcode_Btn.Text = "Associate Barcode"
            For i As Integer = 0 To PTL_Rack.Count - 1
                Dim Rack1 As PTL_Rack_Struc
                Rack1 = PTL_Rack.Item(i)
                If Rack1.Drawer_No.ToString = Me.Drawer_No.Text Then
                    Dim Rack As PTL_Rack_Struc
                    Rack = PTL_Rack.Item(i)
                    Rack.Barcode = ""
                    PTL_Rack.RemoveAt(i)
                    PTL_Rack.Insert(i, Rack)
                End If
            Next
            MsgBox("Action Cancelled by User!")
        End If
    End Sub
    ''' <summary>
    ''' Picks the first paper size that is neither Letter nor Legal and measures 91 by 91 in
    ''' hundredths of an inch. If none matches, the printer's default size is kept.
    ''' </summary>
    Sub Set_Paper_Size()
        Dim p As PaperSize
        For Each p In printdoc.PrinterSettings.PaperSizes
            If p.Kind <> PaperKind.Letter And p.Kind <> PaperKind.Legal Then
                If p.Width = 91 And p.Height = 91 Then
                    printdoc.PrinterSettings.DefaultPageSettings.PaperSize = p
                    printdoc.DefaultPageSettings.PaperSize = p
                    Exit For
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Encodes the text as a QR code of size by size with no margin. The text gets "$-$" appended,
    ''' so "123456789" is encoded as "123456789$-$".
    ''' </summary>
    Private Function GenerateQRCode(ByVal Text As String, ByVal size As Integer) As Image
        Encoder.Format = BarcodeFormat.QR_CODE
        Encoder.Options.Height = size
        Encoder.Options.Margin = 0
        Encoder.Options.Width = size
        Text &= "$-$"
        Return Encoder.Write(Text)
    End Function

    ''' <summary>
    ''' Runs the replenish dialog for each entry in the current drawer. When the entry has a barcode
    ''' or bottle code, that code must first pass Replenish_Validation. An accepted replenish
    ''' updates the entry and adds a history row; the config table changes only when OK saves.
    ''' </summary>
    Private Sub Replenishment_Click(sender As System.Object, e As System.EventArgs) Handles Replenish_Button.Click
        For i As Integer = 0 To PTL_Rack.Count - 1
            If PTL_Rack.Item(i).Drawer_No.ToString = Me.Drawer_No.Text Then
                Replenish.NDC_NO.Text = PTL_Rack.Item(i).NDC
                Replenish.Med_Name.Text = PTL_Rack.Item(i).Name

                Replenish.Drawer_No.Text = PTL_Rack.Item(i).Drawer_No.ToString
                Replenish.Batch.Text = PTL_Rack.Item(i).Batch
                Replenish.Drawer_NDC = PTL_Rack.Item(i).NDC

                Try
                    ' The 12/31/2099 "no expiry" value is shown as today's date. If the picker
                    ' rejects the stored date, today is used as well.
                    If PTL_Rack.Item(i).Expiry.Date = #12/31/2099#.Date Then
                        Replenish.Expiry.Value = Today
                    Else
                        Replenish.Expiry.Value = PTL_Rack.Item(i).Expiry
                    End If
                Catch ex As Exception
                    Replenish.Expiry.Value = Today
                End Try

                Replenish.Pill_Bottle.Text = PTL_Rack.Item(i).Pill_Bottle
                Dim Proceed_Replenish As Boolean = True

                If PTL_Rack.Item(i).Barcode.Trim.Length > 0 Or PTL_Rack.Item(i).Pill_Bottle.Trim.Length > 0 Then
                    Replenish_Validation.Lookup_Barcode = PTL_Rack.Item(i).Barcode.Trim
                    Replenish_Validation.Lookup_Pill_Bottle = PTL_Rack.Item(i).Pill_Bottle.Trim
                    If Replenish_Validation.ShowDialog <> DialogResult.OK Then
                        Proceed_Replenish = False
                    End If
                End If

                If Proceed_Replenish Then
                    Replenish.Batch.Enabled = True
                    Replenish.Expiry.Enabled = True
                    ' This replaces the Drawer_NDC value set above with the drawer's barcode
                    ' before the dialog opens.
                    Replenish.Drawer_NDC = PTL_Rack.Item(i).Barcode.Trim
                    If Replenish.ShowDialog = DialogResult.OK Then
                        Rack_Info = PTL_Rack.Item(i)
                        Rack_Info.Batch = Replenish.Batch.Text
                        ' The picker's date (its Text is empty under Mono once the dialog has
                        ' closed). Save_Config then keeps only month and year.
                        Rack_Info.Expiry = Replenish.Expiry.Value
                        Rack_Info.Pill_Bottle = Replenish.Pill_Bottle.Text
                        PTL_Rack.RemoveAt(i)
                        PTL_Rack.Insert(i, Rack_Info)
                        Call Save_Replenish()
                    Else
                        MsgBox("Action cancelled by User !")
                    End If
                Else
                    ' SendKeys.Flush processes queued window messages before the error box opens.
                    SendKeys.Flush()
                    MsgBox("Invalid Barcode Scanning for Drawer / NDC !" & vbCrLf & _
                           "Please make sure you use the correct Med / Drawer!", MsgBoxStyle.Critical)
                End If
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Uses the replenish dialog with batch and expiry locked, so in practice only the bottle code
    ''' changes. Only the drawer barcode is validated, and no history row is written.
    ''' </summary>
    Private Sub Pill_Barcode_Associate_Click(sender As System.Object, e As System.EventArgs) Handles Pill_Barcode_Btn.Click
        For i As Integer = 0 To PTL_Rack.Count - 1
            If PTL_Rack.Item(i).Drawer_No.ToString = Me.Drawer_No.Text Then
                Replenish.NDC_NO.Text = PTL_Rack.Item(i).NDC
                Replenish.Med_Name.Text = PTL_Rack.Item(i).Name

                Replenish.Drawer_No.Text = PTL_Rack.Item(i).Drawer_No.ToString
                Replenish.Batch.Text = PTL_Rack.Item(i).Batch
                ' Unlike Replenishment_Click, the 12/31/2099 value is passed to the picker as it
                ' is.
                Replenish.Expiry.Value = PTL_Rack.Item(i).Expiry

                Dim Proceed_Replenish As Boolean = True

                ' An entry without a barcode skips validation and goes straight to the dialog.
                If PTL_Rack.Item(i).Barcode.Trim.Length > 0 Then
                    Barcode_Validation.Lookup_Barcode1 = PTL_Rack.Item(i).Barcode.Trim
                    Barcode_Validation.Lookup_Barcode2 = ""
                    If Barcode_Validation.ShowDialog <> DialogResult.OK Then
                        Proceed_Replenish = False
                    End If
                End If

                If Proceed_Replenish Then
                    Replenish.Batch.Enabled = False
                    Replenish.Expiry.Enabled = False
                    Replenish.Drawer_NDC = PTL_Rack.Item(i).Barcode.Trim
                    If Replenish.ShowDialog = DialogResult.OK Then
                        Rack_Info = PTL_Rack.Item(i)
                        Rack_Info.Batch = Replenish.Batch.Text
                        Rack_Info.Expiry = Replenish.Expiry.Value
                        Rack_Info.Pill_Bottle = Replenish.Pill_Bottle.Text
                        PTL_Rack.RemoveAt(i)
                        PTL_Rack.Insert(i, Rack_Info)
                    Else
                        MsgBox("Action cancelled by User !")
                    End If
                Else
                    SendKeys.Flush()
                    MsgBox("Invalid Barcode Scanning for Drawer / NDC !" & vbCrLf & _
                           "Please make sure you use the correct Med / Drawer!", MsgBoxStyle.Critical)
                End If
            End If

        Next
    End Sub
End Class
