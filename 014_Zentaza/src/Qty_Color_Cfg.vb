' Edits a set of quantity-to-colour pairs and a colour-use mode for the current prefix, and can
' propose those pairs from intake data. On load, five quantity/colour slots and a catch-all colour
' are filled from defaults, and then any saved values from the common config override them.
' Button7 parses every INTAKE_TIME in MEDS through Get_Intake_Qties and Get_PRN_Qty_Int and ranks
' the quantities by how often they occur. Every quantity or colour change reruns Set_Buttons,
' which keeps OK disabled until the slots are valid; a quantity change also hides the percentage
' labels left by the last proposal. OK writes the slots to LCL_CONFIG through Save_Config, while
' Cancel closes without writing.
Imports System.Data.SqlClient
Imports System.Data.SQLite
Public Class Qty_Color_Cfg
    ''' <summary>
    ''' Counts plain sub-parts other than "0" seen by Get_Intake_Qties; it accumulates across calls
    ''' because nothing in this class resets it.
    ''' </summary>
    Private Ev_Day As Integer = 0
    ''' <summary>
    ''' Pick_to_Light keeps its colours in the PTL_ items; Visual Fill Board and the DorreVik
    ''' Interface read the VFA_ items.
    ''' </summary>
    Private ReadOnly Item_Prefix As String = If(Stats_Abbrev = "PTL", "PTL", "VFA")
    ''' <summary>
    ''' Counts intake codes or sub-parts that Get_Intake_Qties handled through a special form
    ''' (four-digit code, PRN, XXXX, or an SPC, MTH, ^, ~ or parenthesis marker); like Ev_Day, it is
    ''' never reset here.
    ''' </summary>
    Private Not_Ev_Day As Integer = 0

    ''' <summary>
    ''' Replaces the PTL_ (or VFA_) COLOR_USE and QTY_COLOR rows in LCL_CONFIG with what the dialog shows,
    ''' then closes the form.
    ''' </summary>
    Public Sub Save_Config()

        ' The config store is SQLite, unlike the SqlClient connector that Button7 uses to read
        ' MEDS.
        Dim Hand_Cn As New Common.SQL_Cls.SQLite_Connectors(1)


        ' If the config database does not open, nothing is written, but the connector is still
        ' disposed and the form still closes.
        If Common.OpenConnection2(Hand_Cn.Conn, Common.Config_DataBase, True, True) Then

            ' The delete and the inserts below commit together, so a failing insert keeps the old rows.
            Hand_Cn.Trx = Hand_Cn.Conn.BeginTransaction()

            ' Both item names are deleted in one statement, so every row from an earlier save is
            ' gone before the fresh set is inserted, however many rows there were.
            Hand_Cn.Cmd.CommandText = "DELETE FROM LCL_CONFIG WHERE ITEM IN (@QTY_ITEM,@USE_ITEM)"
            Hand_Cn.Cmd.Parameters.AddWithValue("@QTY_ITEM", Item_Prefix & "_QTY_COLOR")
            Hand_Cn.Cmd.Parameters.AddWithValue("@USE_ITEM", Item_Prefix & "_COLOR_USE")
            Hand_Cn.Cmd.ExecuteNonQuery()

            ' Stays empty when no radio button is checked, and that empty string is then stored as
            ' the COLOR_USE value.
            Dim Tmp_str As String = ""
            If RB_C.Checked Then
                Tmp_str = "C"

            ElseIf RB_Nothing.Checked Then
                Tmp_str = "N"
            ElseIf RB_Q.Checked Then
                Tmp_str = "Q"
            ElseIf RB_QC.Checked Then
                Tmp_str = "QC"
            End If
            ' VALUEINT 0 marks the mode row; KEEP 'Y' and CONFIG_NO -1 are written the same way on
            ' every row of this save.
            Hand_Cn.Cmd.CommandText = "INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES (@USE_ITEM,@VALUECHAR,0,'Y',-1)"
            ' The command object is reused, so its earlier parameters must be cleared; otherwise
            ' AddWithValue would add a second @USE_ITEM next to the leftover @QTY_ITEM.
            Hand_Cn.Cmd.Parameters.Clear()
            Hand_Cn.Cmd.Parameters.AddWithValue("@VALUECHAR", Tmp_str)
            Hand_Cn.Cmd.Parameters.AddWithValue("@USE_ITEM", Item_Prefix & "_COLOR_USE")
            Hand_Cn.Cmd.ExecuteNonQuery()

            ' Each slot becomes one QTY_COLOR row whose VALUECHAR joins the quantity and the
            ' colour text with "^^" and whose VALUEINT is the slot number. For example, slot 1 at
            ' 0.5 with Red gives "0.5^^Red" and VALUEINT 1. Decimal.ToString formats with the
            ' current culture's separator.
            Hand_Cn.Cmd.CommandText = "INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES (@QTY_ITEM,@VALUECHAR,1,'Y',-1)"
            Hand_Cn.Cmd.Parameters.Clear()
            Hand_Cn.Cmd.Parameters.AddWithValue("@VALUECHAR", NumericUpDown1.Value.ToString & "^^" & ComboBox1.Text)
            Hand_Cn.Cmd.Parameters.AddWithValue("@QTY_ITEM", Item_Prefix & "_QTY_COLOR")
            Hand_Cn.Cmd.ExecuteNonQuery()
            Hand_Cn.Cmd.CommandText = "INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES (@QTY_ITEM,@VALUECHAR,2,'Y',-1)"
            Hand_Cn.Cmd.Parameters.Clear()
            Hand_Cn.Cmd.Parameters.AddWithValue("@VALUECHAR", NumericUpDown2.Value.ToString & "^^" & ComboBox2.Text)
            Hand_Cn.Cmd.Parameters.AddWithValue("@QTY_ITEM", Item_Prefix & "_QTY_COLOR")
            Hand_Cn.Cmd.ExecuteNonQuery()
            Hand_Cn.Cmd.CommandText = "INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES (@QTY_ITEM,@VALUECHAR,3,'Y',-1)"
            Hand_Cn.Cmd.Parameters.Clear()
            Hand_Cn.Cmd.Parameters.AddWithValue("@VALUECHAR", NumericUpDown3.Value.ToString & "^^" & ComboBox3.Text)
            Hand_Cn.Cmd.Parameters.AddWithValue("@QTY_ITEM", Item_Prefix & "_QTY_COLOR")
            Hand_Cn.Cmd.ExecuteNonQuery()
            Hand_Cn.Cmd.CommandText = "INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES (@QTY_ITEM,@VALUECHAR,4,'Y',-1)"
            Hand_Cn.Cmd.Parameters.Clear()
            Hand_Cn.Cmd.Parameters.AddWithValue("@VALUECHAR", NumericUpDown4.Value.ToString & "^^" & ComboBox4.Text)
            Hand_Cn.Cmd.Parameters.AddWithValue("@QTY_ITEM", Item_Prefix & "_QTY_COLOR")
            Hand_Cn.Cmd.ExecuteNonQuery()
            Hand_Cn.Cmd.CommandText = "INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES (@QTY_ITEM,@VALUECHAR,4,'Y',-1)"
            Hand_Cn.Cmd.Parameters.Clear()
            Hand_Cn.Cmd.Parameters.AddWithValue("@VALUECHAR", NumericUpDown5.Value.ToString & "^^" & ComboBox5.Text)
            Hand_Cn.Cmd.Parameters.AddWithValue("@QTY_ITEM", Item_Prefix & "_QTY_COLOR")
            Hand_Cn.Cmd.ExecuteNonQuery()
            ' The catch-all colour is saved with the fixed quantity 99. Qty_Color_Cfg_Load applies
            ' the sixth loaded entry only when its Qty is 99, so this marker and that check must
            ' stay in step.
            Hand_Cn.Cmd.CommandText = "INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES (@QTY_ITEM,@VALUECHAR,7,'Y',-1)"
            Hand_Cn.Cmd.Parameters.Clear()
            Hand_Cn.Cmd.Parameters.AddWithValue("@VALUECHAR", "99^^" & ComboBox7.Text)
            Hand_Cn.Cmd.Parameters.AddWithValue("@QTY_ITEM", Item_Prefix & "_QTY_COLOR")
            Hand_Cn.Cmd.ExecuteNonQuery()
            ' The commit makes the delete and all of the inserts visible together, and it must
            ' come before Close.
            Hand_Cn.Trx.Commit()

            Hand_Cn.Conn.Close()
        End If

        ' Dispose runs whether or not the open succeeded.
        Hand_Cn.Dispose()
        Me.Close()


    End Sub
    ''' <summary>
    ''' Save_Config returns no status and closes the form itself, so DialogResult becomes OK whether
    ''' or not the database opened.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Save_Config()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    ''' <summary>
    ''' Nothing is written to LCL_CONFIG on cancel; any edits made in the dialog are dropped.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Turns a PRN intake code into a quantity. A bare "PRN" or "PRN0" (any case) gives 1. "PRN"
    ''' followed by a number gives the part before the first ".", "," or "&amp;COMMA". A value of
    ''' zero or below gives 0, and a code without the PRN prefix gives -1. Examples: "PRN3" gives 3,
    ''' "prn2.5" gives 2, and "PRN0.5" gives 0.
    ''' </summary>
    Function Get_PRN_Qty_Int(ByVal Code As String) As Single
        Dim now1 As DateTime = Now
        Dim Tmp_Code As Single

        If Code.ToUpper = "PRN0" Or Code.ToUpper = "PRN" Then
            Tmp_Code = 1
        ElseIf Code.ToUpper.StartsWith("PRN") Then
            Dim Tmp_Val As Single = -1
            ' Any conversion failure is swallowed and leaves Tmp_Code at its default of 0, which
            ' is the same result as a zero quantity.
            Try

                ' Drops the three-letter prefix; only the remainder is converted.
                Dim Tmp_Str As String = Code.Substring(3, Len(Code) - 3)

                ' The separators are tested in this order, so the text is cut at a "." even when a
                ' "," or "&COMMA" also appears.
                If Tmp_Str.IndexOf(".") >= 0 Then
                    Tmp_Val = CSng(Tmp_Str.Substring(0, Tmp_Str.IndexOf(".")))
                ElseIf Tmp_Str.IndexOf(",") >= 0 Then
                    Tmp_Val = CSng(Tmp_Str.Substring(0, Tmp_Str.IndexOf(",")))
                ElseIf Tmp_Str.ToUpper.IndexOf("&COMMA") >= 0 Then
                    Tmp_Val = CSng(Tmp_Str.Substring(0, Tmp_Str.ToUpper.IndexOf("&COMMA")))
                Else
                    ' CSng parses with the current culture; a string it cannot read throws into
                    ' the Catch.
                    Tmp_Val = CSng(Tmp_Str)
                End If

                ' Negative and zero values both fold into 0, so a positive result is always a
                ' usable quantity.
                If Tmp_Val < 0 Then
                    Tmp_Code = 0
                ElseIf Tmp_Val = 0 Then
                    Tmp_Code = 0
                Else
                    Tmp_Code = Tmp_Val
                End If
            Catch ex As Exception

            End Try

        Else
            ' Codes that are not PRN return -1, so callers can tell them apart from a PRN with
            ' quantity 0.
            Tmp_Code = -1
        End If

        Return Tmp_Code

    End Function
    ''' <summary>
    ''' Reduces an intake code to four quantities, one per slot. A code without ";" can be four
    ''' characters ("1020" gives 1, 0, 2, 0), a PRN code whose quantity goes to slot 0, or a code
    ''' starting "XXXX" that puts -1 in slot 0; any other such code returns four zeros. A code with
    ''' ";" must have exactly four parts, otherwise all zeros come back.
    ''' </summary>
    Function Get_Intake_Qties(ByVal Intake_Code As String) As Single()
        Dim Result(3) As Single
        Dim now1 As DateTime = Now
        Result(0) = 0
        Result(1) = 0
        Result(2) = 0
        Result(3) = 0
        Dim Tmp_Qties_Out(8) As Single

        Dim I As Integer
        Dim Intake_In As String = Intake_Code
        Dim Tmp_Meds As String = ""
        Dim J As Integer

        J = Intake_In.IndexOf(";")
        If J = -1 Then


            ' CSng throws on a non-digit character, and that exception is not caught here, so it
            ' reaches the caller.
            If Intake_In.Length = 4 And Intake_In.StartsWith("PRN") = False And Intake_In.StartsWith("XXXX") = False Then
                Result(0) = CSng(Intake_In.Chars(0).ToString)
                Result(1) = CSng(Intake_In.Chars(1).ToString)
                Result(2) = CSng(Intake_In.Chars(2).ToString)
                Result(3) = CSng(Intake_In.Chars(3).ToString)
                Not_Ev_Day += 1

            ElseIf Intake_In.StartsWith("PRN") Then

                Result(0) = Get_PRN_Qty_Int(Intake_In)
                Not_Ev_Day += 1

            ElseIf Intake_In.StartsWith("XXXX") Then
                Result(0) = -1
                Not_Ev_Day += 1
            End If

        ElseIf J > 0 Then

            ' This branch runs only when J > 0, so a code starting with ";" returns all zeros.
            Dim Meds_In() As String = Split(Intake_In, ";")
            Dim S As String
            S = ""

            If Meds_In.Length = 4 Then

                For I = 0 To 3
                    ' Each part may hold several sub-parts joined by "##". Their cleaned texts are
                    ' appended one after another into the same slot before the ";" that closes it,
                    ' so "1##2" in a slot becomes "12".
                    Dim MDS() As String = Split(Meds_In(I), "##")
                    Dim K As Integer
                    Dim Tmp_Sub As String
                    For K = 0 To MDS.Length - 1
                        Meds_In(I) = MDS(K)
                        ' Each marker must sit at index 1 or later, and the kept number is the
                        ' text before it: "2SPC" keeps "2", "1^x" keeps "1" and "3~y" keeps "3".
                        ' The markers are tested in this order, and the first match wins.
                        If Meds_In(I).IndexOf("SPC") > 0 Then
                            J = Meds_In(I).IndexOf("SPC")
                            Tmp_Sub = Meds_In(I).Substring(0, J)
                            S += Tmp_Sub
                            Not_Ev_Day += 1

                        ElseIf Meds_In(I).IndexOf("MTH") > 0 Then
                            J = Meds_In(I).IndexOf("MTH")
                            Tmp_Sub = Meds_In(I).Substring(0, J)
                            S += Tmp_Sub
                            Not_Ev_Day += 1

                        ElseIf Meds_In(I).IndexOf("^") > 0 Then
                            J = Meds_In(I).IndexOf("^")
                            Tmp_Sub = Meds_In(I).Substring(J + 1, Len(Meds_In(I)) - J - 1)
                            J = Meds_In(I).IndexOf("^")
                            Tmp_Sub = Meds_In(I).Substring(0, J)
                            S += Tmp_Sub
                            Not_Ev_Day += 1

                        ElseIf Meds_In(I).IndexOf("~") > 0 Then
                            Tmp_Sub = Meds_In(I).Substring(0, Meds_In(I).IndexOf("~"))
                            S += Tmp_Sub
                            Not_Ev_Day += 1

                        ElseIf Meds_In(I).IndexOf(")") > 0 And Meds_In(I).IndexOf("MTH") <= 0 Then

                            ' For a closing parenthesis, the text is cut at the opening one, so
                            ' "2(AM)" keeps "2".
                            Tmp_Sub = Meds_In(I).Substring(0, Meds_In(I).IndexOf("("))
                            S += Tmp_Sub
                            Not_Ev_Day += 1
                        Else
                            ' Text with no marker is kept whole; only values other than "0" add to
                            ' Ev_Day.
                            S += Meds_In(I)
                            If Meds_In(I) <> "0" Then
                                Ev_Day += 1
                            End If
                        End If
                    Next
                    S += ";"
                Next
            End If
            ' TrimEnd removes every trailing ";", so empty trailing parts disappear and fewer than
            ' four values may come back. Example: "1^x;0;2SPC;1~y" becomes "1;0;2;1", which
            ' returns 1, 0, 2, 1.
            S = S.TrimEnd(";")
            Intake_In = S
            Dim Meds_In_Buf() As String
            Meds_In_Buf = Intake_In.Split(";")
            For J = 0 To Meds_In_Buf.Count - 1
                ' Val reads the leading number with "." as the decimal point and gives 0 for text
                ' it cannot read, so leftover text ends as 0 rather than throwing.
                Result(J) = Val(Meds_In_Buf(J).ToString)
            Next
        End If

        Return Result
    End Function

    ''' <summary>
    ''' Proposes the five slots from real data. Every usable quantity in MEDS.INTAKE_TIME is
    ''' counted, and distinct quantities are ranked by how often they occur. The top five fill the
    ''' slots with their percentages, and the rest fall to the catch-all colour.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim Hand_Cn As New Common.SQL_Cls.SQL_Connectors(1)

        Dim Pat_Qty As Integer = 0
        Dim TP_Qty As Single
        Dim TP_Qties() As Single
        ReDim TP_Qties(5)
        Dim SNG_LIST As New List(Of Single)
        Dim Val As Val_Struc
        Dim It As Integer
        Dim Qty_List As New List(Of Val_Struc)

        ' MEDS is read from the manual interface database over SqlClient, not from the SQLite
        ' config store.
        If Common.OpenConnection2(Hand_Cn.Conn, Common.Manual_Interface_DataBase, True, True) Then
            Hand_Cn.Cmd.CommandText = "SELECT INTAKE_TIME FROM MEDS"
            Hand_Cn.Rdr = Hand_Cn.Cmd.ExecuteReader
            Do While Hand_Cn.Rdr.Read
                TP_Qty = 0
                TP_Qties = Get_Intake_Qties(Hand_Cn.Rdr(0))
                For It = 0 To TP_Qties.Count - 1
                    ' Zeros mean no dose, and values of 10 or more are left out. Negatives, such
                    ' as the -1 from XXXX codes, pass this test and are stripped after sorting.
                    If TP_Qties(It) <> 0 And TP_Qties(It) < 10 Then
                        SNG_LIST.Add(TP_Qties(It))
                    End If
                Next
            Loop
            Hand_Cn.Rdr.Close()
            Hand_Cn.Conn.Close()
        End If

        Hand_Cn.Dispose()
        ' The ascending sort puts every negative at the front, which lets the loop below strip
        ' them by removing index 0 until the first value is non-negative or the list is empty.
        SNG_LIST.Sort()

        If SNG_LIST.Count > 0 Then
            While SNG_LIST(0) < 0
                SNG_LIST.RemoveAt(0)
                If SNG_LIST.Count = 0 Then
                    Exit While
                End If
            End While
        End If


        ' The threshold counts individual doses, not distinct quantities, so four doses of one
        ' value pass and yield a single slot.
        If SNG_LIST.Count < 4 Then
            MsgBox("Not Enough Data to establish Colors. Default will be used")
        Else


            Dim Last_Val As Single

            ' Run-length counting over the sorted list: each change of value closes the previous
            ' Val_Struc, and the last one is added after the loop. For example, [0.5,1,1,1,2,2]
            ' gives (0.5,1), (1,3) and (2,2).
            Last_Val = SNG_LIST(0)

            Val.Qty = SNG_LIST(0)
            Val.Nb = 1
            For It = 1 To SNG_LIST.Count - 1
                If Last_Val <> SNG_LIST(It) Then
                    Qty_List.Add(Val)
                    Val.Qty = SNG_LIST(It)
                    Val.Nb = 1
                    Last_Val = SNG_LIST(It)
                Else
                    Val.Qty = SNG_LIST(It)
                    Val.Nb += 1
                End If
            Next
            Qty_List.Add(Val)


            ' Tot_Qty equals SNG_LIST.Count and is the denominator of every percentage.
            Dim Tot_Qty As Integer = 0

            For It = 0 To Qty_List.Count - 1
                Tot_Qty += Qty_List(It).Nb
            Next

            ' Sorts by Nb alone through Val_Struc.CompareTo. List.Sort is not stable, so
            ' quantities with equal counts may come out in any order.
            Qty_List.Sort()

            Dim Struc_List As New List(Of Color_Proposal)
            Dim Chars() As Char = {"B", "R", "G", "Y", "W", "M", "C"}
            Dim Chars_X As Integer = 0
            ' Walking from the end takes the most frequent quantity first. With the counts above,
            ' 1 (3 of 6) gets 50% and B, 2 about 33.3% and R, and 0.5 about 16.7% and G. From the
            ' sixth quantity on, the colour is "O".
            For It = Qty_List.Count - 1 To 0 Step -1
                Dim Color_P As New Color_Proposal
                Color_P.Qty = Qty_List(It).Qty
                ' Dividing two Integers with / gives a fraction between 0 and 1, which is stored
                ' as Single.
                Color_P.Pct = Qty_List(It).Nb / Tot_Qty
                If Chars_X < 5 Then
                    Color_P.Color = Chars(Chars_X)
                    Chars_X += 1
                Else
                    Color_P.Color = "O"
                End If
                Struc_List.Add(Color_P)

            Next

            Dim TP_Result As Single = 0
            If Struc_List.Count >= 1 Then
                ' Setting the value converts the Single to Decimal and raises ValueChanged, which
                ' reruns Set_Buttons and hides the labels; this is why the labels are made visible
                ' only at the end. A value outside the control's Minimum and Maximum throws.
                NumericUpDown1.Value = Struc_List(0).Qty
                Pct_1.Text = (Struc_List(0).Pct * 100).ToString
                ' The percentage text is cut to five characters, so 33.33333 shows as 33.33 before
                ' "%" is added.
                If Pct_1.Text.Trim.Length > 5 Then
                    Pct_1.Text = Pct_1.Text.Substring(0, 5)
                End If
                Pct_1.Text += "%"
                TP_Result += Struc_List(0).Pct
                For I = 0 To ComboBox1.Items.Count - 1
                    ' Selects the first combo item whose text starts with the proposal's letter,
                    ' upper-casing only the item side.
                    If ComboBox1.Items(I).ToString.Substring(0, 1).ToUpper = Struc_List(0).Color Then
                        ComboBox1.SelectedIndex = I
                        Exit For
                    End If
                Next
            End If

            If Struc_List.Count >= 2 Then
                ' Same fill as slot 1: quantity, truncated percentage, running total, then the
                ' combo item for the second colour.
                NumericUpDown2.Value = Struc_List(1).Qty
                Pct_2.Text = (Struc_List(1).Pct * 100).ToString
                If Pct_2.Text.Trim.Length > 5 Then
                    Pct_2.Text = Pct_2.Text.Substring(0, 5)
                End If
                Pct_2.Text += "%"
                TP_Result += Struc_List(1).Pct
                For I = 0 To ComboBox2.Items.Count - 1
                    If ComboBox2.Items(I).ToString.Substring(0, 1).ToUpper = Struc_List(1).Color Then
                        ComboBox2.SelectedIndex = I
                        Exit For
                    End If
                Next
            End If

            If Struc_List.Count >= 3 Then
                NumericUpDown3.Value = Struc_List(2).Qty
                Pct_3.Text = (Struc_List(2).Pct * 100).ToString
                If Pct_3.Text.Trim.Length > 5 Then
                    Pct_3.Text = Pct_3.Text.Substring(0, 5)
                End If
                Pct_3.Text += "%"
                TP_Result += Struc_List(2).Pct
                For I = 0 To ComboBox3.Items.Count - 1
                    If ComboBox3.Items(I).ToString.Substring(0, 1).ToUpper = Struc_List(2).Color Then
                        ComboBox3.SelectedIndex = I
                        Exit For
                    End If
                Next
            End If


            If Struc_List.Count >= 4 Then
                NumericUpDown4.Value = Struc_List(3).Qty
                Pct_4.Text = (Struc_List(3).Pct * 100).ToString
                If Pct_4.Text.Trim.Length > 5 Then
                    Pct_4.Text = Pct_4.Text.Substring(0, 5)
                End If

                Pct_4.Text += "%"
                TP_Result += Struc_List(3).Pct
                For I = 0 To ComboBox4.Items.Count - 1
                    If ComboBox4.Items(I).ToString.Substring(0, 1).ToUpper = Struc_List(3).Color Then
                        ComboBox4.SelectedIndex = I
                        Exit For
                    End If
                Next
            End If

            ' Slot 5 also makes pct_5 visible here, so it stays hidden when fewer than five
            ' quantities were proposed.
            If Struc_List.Count >= 5 Then
                NumericUpDown5.Value = Struc_List(4).Qty
                pct_5.Text = (Struc_List(4).Pct * 100).ToString
                If pct_5.Text.Trim.Length > 5 Then
                    pct_5.Text = pct_5.Text.Substring(0, 5)
                End If

                pct_5.Text += "%"
                pct_5.Visible = True
                TP_Result += Struc_List(4).Pct
                For I = 0 To ComboBox5.Items.Count - 1
                    If ComboBox5.Items(I).ToString.Substring(0, 1).ToUpper = Struc_List(4).Color Then
                        ComboBox5.SelectedIndex = I
                        Exit For
                    End If
                Next
            End If

            ' The catch-all share is whatever the five slots leave over; with five or fewer
            ' distinct quantities it is about zero.
            Pct_7.Text = ((1.0F - TP_Result) * 100).ToString
            If Pct_7.Text.Trim.Length > 5 Then
                Pct_7.Text = Pct_7.Text.Substring(0, 5)
            End If


            Pct_7.Text += "%"

            ' The catch-all slot gets the first combo item starting with "M".
            For I = 0 To ComboBox7.Items.Count - 1
                If ComboBox7.Items(I).ToString.Substring(0, 1).ToUpper = "M" Then
                    ComboBox7.SelectedIndex = I
                    Exit For
                End If
            Next
            ' Total_Coverage is the sum of the filled slots' shares, the complement of Pct_7.
            Total_Coverage.Text = (TP_Result * 100).ToString
            If Total_Coverage.Text.Trim.Length > 5 Then
                Total_Coverage.Text = Total_Coverage.Text.Substring(0, 5)
            End If

            Total_Coverage.Text = "Total Coverage = " & Total_Coverage.Text & "%"
            Pct_1.Visible = True
            Pct_2.Visible = True
            Pct_3.Visible = True
            Pct_4.Visible = True
            Pct_7.Visible = True
            Total_Coverage.Visible = True
        End If
        ' Set_Buttons runs on both branches, so OK reflects the final slot values.
        Set_Buttons()

    End Sub

    ''' <summary>
    ''' One distinct quantity and how many doses had it; CompareTo orders by that count alone, which
    ''' Qty_List.Sort relies on.
    ''' </summary>
    Public Structure Val_Struc
        Implements IComparable

        Public Qty As Single
        Public Nb As Integer

        Public Function CompareTo(obj As Object) As Integer Implements IComparable.CompareTo
            ' obj.Nb is resolved late-bound on the Object, so any value compared here must have an
            ' Nb member.
            Return Nb.CompareTo(obj.Nb)
        End Function

    End Structure

    ''' <summary>
    ''' A ranked proposal: the quantity, its share of all counted doses as a fraction from 0 to 1,
    ''' and the letter used to pick a combo item.
    ''' </summary>
    Public Structure Color_Proposal
        Dim Color As Char
        Dim Pct As Single
        Dim Qty As Single

    End Structure
    Private Const Chapeau = "^"

    ''' <summary>
    ''' Paints slot 1's swatch by combo index: 1 Red, 2 Chartreuse, 3 Blue, 4 Yellow, 5 White, 6
    ''' Magenta. Index 0 and any higher index leave the previous colour in place.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Select Case ComboBox1.SelectedIndex
            Case 1
                Clr_1.BackColor = Color.Red
            Case 2
                Clr_1.BackColor = Color.Chartreuse
            Case 3
                Clr_1.BackColor = Color.Blue
            Case 4
                Clr_1.BackColor = Color.Yellow
            Case 5
                Clr_1.BackColor = Color.White
            Case 6
                Clr_1.BackColor = Color.Magenta
        End Select
        Set_Buttons()
    End Sub

    ''' <summary>
    ''' Same index-to-colour mapping as ComboBox1, applied to slot 2's swatch.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        Select Case ComboBox2.SelectedIndex
            Case 1
                Clr_2.BackColor = Color.Red
            Case 2
                Clr_2.BackColor = Color.Chartreuse
            Case 3
                Clr_2.BackColor = Color.Blue
            Case 4
                Clr_2.BackColor = Color.Yellow
            Case 5
                Clr_2.BackColor = Color.White
            Case 6
                Clr_2.BackColor = Color.Magenta
        End Select
        Set_Buttons()

    End Sub

    ''' <summary>
    ''' Same mapping, applied to slot 3's swatch.
    ''' </summary>
    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
        Select Case ComboBox3.SelectedIndex
            Case 1
                Clr_3.BackColor = Color.Red
            Case 2
                Clr_3.BackColor = Color.Chartreuse
            Case 3
                Clr_3.BackColor = Color.Blue
            Case 4
                Clr_3.BackColor = Color.Yellow
            Case 5
                Clr_3.BackColor = Color.White
            Case 6
                Clr_3.BackColor = Color.Magenta
        End Select

        Set_Buttons()
    End Sub

    ''' <summary>
    ''' Same mapping, applied to slot 4's swatch.
    ''' </summary>
    Private Sub ComboBox4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox4.SelectedIndexChanged
        Select Case ComboBox4.SelectedIndex
            Case 1
                Clr_4.BackColor = Color.Red
            Case 2
                Clr_4.BackColor = Color.Chartreuse
            Case 3
                Clr_4.BackColor = Color.Blue
            Case 4
                Clr_4.BackColor = Color.Yellow
            Case 5
                Clr_4.BackColor = Color.White
            Case 6
                Clr_4.BackColor = Color.Magenta
        End Select

        Set_Buttons()

    End Sub

    ''' <summary>
    ''' Same mapping, applied to slot 5's swatch.
    ''' </summary>
    Private Sub ComboBox5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox5.SelectedIndexChanged
        Select Case ComboBox5.SelectedIndex
            Case 1
                clr_5.BackColor = Color.Red
            Case 2
                clr_5.BackColor = Color.Chartreuse
            Case 3
                clr_5.BackColor = Color.Blue
            Case 4
                clr_5.BackColor = Color.Yellow
            Case 5
                clr_5.BackColor = Color.White
            Case 6
                clr_5.BackColor = Color.Magenta
        End Select
        Set_Buttons()
    End Sub

    ''' <summary>
    ''' Same mapping, applied to the catch-all swatch.
    ''' </summary>
    Private Sub ComboBox7_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox7.SelectedIndexChanged
        Select Case ComboBox7.SelectedIndex
            Case 1
                Clr_7.BackColor = Color.Red
            Case 2
                Clr_7.BackColor = Color.Chartreuse
            Case 3
                Clr_7.BackColor = Color.Blue
            Case 4
                Clr_7.BackColor = Color.Yellow
            Case 5
                Clr_7.BackColor = Color.White
            Case 6
                Clr_7.BackColor = Color.Magenta
        End Select
        Set_Buttons()
    End Sub

    ''' <summary>
    ''' Fills the dialog in three layers: fixed defaults, then the saved colour-use mode, then any
    ''' saved colours from the common config; each later layer overrides the earlier ones.
    ''' </summary>
    Private Sub Qty_Color_Cfg_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Common.Get_App_Icon(False)

        Dim Common_Config As Common.Non_SQL.Common_Config_Struc
        Reset_Labels()
        ' The defaults pass Set_Buttons: the quantities 0.5 to 3 are distinct, combo indexes 1 to
        ' 6 differ, and slot 2 holds quantity 1 on index 2 rather than the index 5 painted white.
        NumericUpDown1.Value = 0.5
        NumericUpDown2.Value = 1
        NumericUpDown3.Value = 1.5
        NumericUpDown4.Value = 2
        NumericUpDown5.Value = 3

        ComboBox1.SelectedIndex = 1
        ComboBox2.SelectedIndex = 2
        ComboBox3.SelectedIndex = 3
        ComboBox4.SelectedIndex = 4
        ComboBox5.SelectedIndex = 5
        ComboBox7.SelectedIndex = 6

        ' The mode comes from Config.Common for the current prefix. A value other than C, QC, Q or
        ' N leaves the radio buttons as they were.
        Select Case If(Item_Prefix = "PTL", Config.Common.PTL_Color_Use, Config.Common.Visual_Filler_Color_Use)

            Case "C"
                RB_C.Checked = True
            Case "QC"
                RB_QC.Checked = True
            Case "Q"
                RB_Q.Checked = True
            Case "N"
                RB_Nothing.Checked = True
        End Select
        ' Saved entries override only the slots they cover, so a shorter list leaves the later
        ' slots at their defaults.
        Common.Exec_Load_Common_Config(Common_Config, -1)
        ' For VFA, the VFA list is copied into the PTL field so that the code below serves both
        ' prefixes.
        If Item_Prefix <> "PTL" Then Common_Config.Pick_to_Light_Colors = Common_Config.Visual_Filler_Aid_Colors
        If Common_Config.Pick_to_Light_Colors.Count >= 1 Then
            NumericUpDown1.Value = Common_Config.Pick_to_Light_Colors(0).Qty

            For I = 0 To ComboBox1.Items.Count - 1
                ' Matches the whole item text case-insensitively. The loop does not stop at a
                ' match, and a saved colour with no matching item leaves the default index.
                If ComboBox1.Items(I).ToString.ToUpper = Common_Config.Pick_to_Light_Colors(0).Color.ToUpper Then
                    ComboBox1.SelectedIndex = I

                End If
            Next
        End If

        If Common_Config.Pick_to_Light_Colors.Count >= 2 Then
            NumericUpDown2.Value = Common_Config.Pick_to_Light_Colors(1).Qty

            For I = 0 To ComboBox2.Items.Count - 1
                If ComboBox2.Items(I).ToString.ToUpper = Common_Config.Pick_to_Light_Colors(1).Color.ToUpper Then
                    ComboBox2.SelectedIndex = I

                End If
            Next
        End If

        If Common_Config.Pick_to_Light_Colors.Count >= 3 Then
            NumericUpDown3.Value = Common_Config.Pick_to_Light_Colors(2).Qty

            For I = 0 To ComboBox3.Items.Count - 1
                If ComboBox3.Items(I).ToString.ToUpper = Common_Config.Pick_to_Light_Colors(2).Color.ToUpper Then
                    ComboBox3.SelectedIndex = I

                End If
            Next
        End If

        If Common_Config.Pick_to_Light_Colors.Count >= 4 Then
            NumericUpDown4.Value = Common_Config.Pick_to_Light_Colors(3).Qty

            For I = 0 To ComboBox4.Items.Count - 1
                If ComboBox4.Items(I).ToString.ToUpper = Common_Config.Pick_to_Light_Colors(3).Color.ToUpper Then
                    ComboBox4.SelectedIndex = I

                End If
            Next
        End If

        If Common_Config.Pick_to_Light_Colors.Count >= 5 Then
            NumericUpDown5.Value = Common_Config.Pick_to_Light_Colors(4).Qty

            For I = 0 To ComboBox5.Items.Count - 1
                If ComboBox5.Items(I).ToString.ToUpper = Common_Config.Pick_to_Light_Colors(4).Color.ToString.ToUpper Then
                    ComboBox5.SelectedIndex = I

                End If
            Next
        End If

        If Common_Config.Pick_to_Light_Colors.Count >= 6 Then
            ' Only an entry with quantity 99, as Save_Config writes for the catch-all, sets
            ' ComboBox7.
            If Common_Config.Pick_to_Light_Colors(5).Qty = 99 Then



                For I = 0 To ComboBox7.Items.Count - 1
                    If ComboBox7.Items(I).ToString.ToUpper = Common_Config.Pick_to_Light_Colors(5).Color.ToString.ToUpper Then
                        ComboBox7.SelectedIndex = I

                    End If
                Next
            End If
        End If
        ' DoEvents lets pending messages from the changes above run before the final Set_Buttons.
        Application.DoEvents()
        ' The change handlers already ran Set_Buttons during loading; this call reflects the final
        ' combined state.
        Set_Buttons()
    End Sub


    ''' <summary>
    ''' A quantity edit makes the shown percentages stale, so the labels are hidden; colour changes
    ''' keep them.
    ''' </summary>
    Private Sub NumericUpDown_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown1.ValueChanged, NumericUpDown2.ValueChanged, NumericUpDown3.ValueChanged, NumericUpDown4.ValueChanged, NumericUpDown5.ValueChanged
        Set_Buttons()
        Reset_Labels()
    End Sub

    ''' <summary>
    ''' Hides every percentage label and the coverage total; only Button7_Click shows them again.
    ''' </summary>
    Sub Reset_Labels()
        Pct_1.Visible = False
        Pct_2.Visible = False
        Pct_3.Visible = False
        Pct_4.Visible = False
        pct_5.Visible = False
        Pct_7.Visible = False
        Total_Coverage.Visible = False


    End Sub

    ''' <summary>
    ''' Re-enables OK, then runs the checks in a fixed order and stops at the first failure to show
    ''' its message and disable OK; OK stays enabled only if all five checks pass.
    ''' </summary>
    Sub Set_Buttons()

        OK_Button.Enabled = True

        Error_Text.Visible = False
        ' All ten pairs of the five quantities are compared; the catch-all has no quantity
        ' control.
        If NumericUpDown1.Value = NumericUpDown2.Value Or NumericUpDown1.Value = NumericUpDown3.Value Or NumericUpDown1.Value = NumericUpDown4.Value Or NumericUpDown1.Value = NumericUpDown5.Value _
        Or NumericUpDown2.Value = NumericUpDown3.Value Or NumericUpDown2.Value = NumericUpDown4.Value Or NumericUpDown2.Value = NumericUpDown5.Value _
        Or NumericUpDown3.Value = NumericUpDown4.Value Or NumericUpDown3.Value = NumericUpDown5.Value _
        Or NumericUpDown4.Value = NumericUpDown5.Value _
        Then
            Error_Text.Text = "Qties can not repeat"
            Error_Text.Visible = True
            OK_Button.Enabled = False
            Exit Sub
        End If
        ' Index 0 counts as no choice for any of the six combos.
        If ComboBox1.SelectedIndex = 0 Or ComboBox2.SelectedIndex = 0 _
        Or ComboBox3.SelectedIndex = 0 Or ComboBox4.SelectedIndex = 0 Or ComboBox5.SelectedIndex = 0 Or ComboBox7.SelectedIndex = 0 Then
            Error_Text.Text = "A Selection is required on each color"
            Error_Text.Visible = True
            OK_Button.Enabled = False
            Exit Sub
        End If

        ' All fifteen pairs of the six combo texts must differ, including the catch-all.
        If ComboBox1.Text = ComboBox2.Text Or ComboBox1.Text = ComboBox3.Text Or ComboBox1.Text = ComboBox4.Text Or ComboBox1.Text = ComboBox5.Text Or ComboBox1.Text = ComboBox7.Text _
        Or ComboBox2.Text = ComboBox3.Text Or ComboBox2.Text = ComboBox4.Text Or ComboBox2.Text = ComboBox5.Text _
        Or ComboBox2.Text = ComboBox7.Text _
        Or ComboBox3.Text = ComboBox4.Text Or ComboBox3.Text = ComboBox5.Text Or ComboBox3.Text = ComboBox7.Text _
        Or ComboBox4.Text = ComboBox5.Text Or ComboBox4.Text = ComboBox7.Text _
        Or ComboBox5.Text = ComboBox7.Text Then
            Error_Text.Text = "Colors can only be used once"
            Error_Text.Visible = True
            OK_Button.Enabled = False
            Exit Sub
        End If



        ' Compares against the literal text "White", so the combo item must keep that spelling for
        ' this rule to work.
        If (NumericUpDown1.Value = 1 And ComboBox1.Text = "White") Or (NumericUpDown2.Value = 1 And ComboBox2.Text = "White") _
        Or (NumericUpDown3.Value = 1 And ComboBox3.Text = "White") Or (NumericUpDown4.Value = 1 And ComboBox4.Text = "White") _
        Or (NumericUpDown5.Value = 1 And ComboBox5.Text = "White") Then
            Error_Text.Text = "White can not be used with Quantity of 1"
            Error_Text.Visible = True
            OK_Button.Enabled = False
            Exit Sub
        End If
        ' At least one of the five slots must have a quantity of exactly 1.
        If NumericUpDown1.Value <> 1 And NumericUpDown2.Value <> 1 _
        And NumericUpDown3.Value <> 1 And NumericUpDown4.Value <> 1 And NumericUpDown5.Value <> 1 Then
            Error_Text.Text = "At least one color needs setup with Quantity of 1"
            Error_Text.Visible = True
            OK_Button.Enabled = False
            Exit Sub
        End If

    End Sub


End Class
