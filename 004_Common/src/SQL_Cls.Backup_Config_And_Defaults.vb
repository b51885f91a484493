' Loads and saves shared settings in the CMN_CONFIG table and supplies default lists that callers
' merge into their own configuration. The database methods take an optional port, where -1 means
' MySQL_Auth.Port. They open a connection through OpenConnection_Port, report any exception
' through Send_Error, and always dispose their SQL_Connectors. Set_Default_Day_Month fills the day
' and month arrays that Save_Modified_Languages later reads by fixed index, so the two must agree
' on array layout. The remaining helpers work only in memory: they add missing default drug forms
' and languages, reorder abbreviations, split comma-separated lines and work out which intake
' times apply to a medication.
Partial Public Class SQL_Cls
    Implements IDisposable

    ''' <summary>
    ''' Fills the caller's Config in place from every CMN_CONFIG row whose ITEM starts with BACKUP.
    ''' Fields with no matching row keep whatever value Config already held.
    ''' </summary>
    Public Sub Exec_Load_Backup_Config(ByRef Config As Non_SQL.Common_Config_Struc, Optional PortNo As Integer = -1)

        Dim SQL_Conn As New SQL_Connectors(1)
        Dim Item As String
        Dim ValueChar As String
        Dim ValueInt As Integer

        ' -1 is the marker for "no port given"; any other value is used as is.
        If PortNo = -1 Then
            PortNo = MySQL_Auth.Port
        End If

        ' If the connection cannot be opened, nothing is read and Config is left untouched, but
        ' SQL_Conn is still disposed below.
        If OpenConnection_Port(SQL_Conn.Conn, Config_DataBase, PortNo) = True Then
            Try
                ' Rows come back ordered by item name and then by VALUEINT. If an item appears
                ' more than once, the later row's value overwrites the earlier one in the Select
                ' below.
                SQL_Conn.Cmd.CommandText = "SELECT ITEM, VALUECHAR, VALUEINT FROM CMN_CONFIG WHERE ITEM LIKE 'BACKUP%' ORDER BY 1, 3"
                SQL_Conn.Rdr = SQL_Conn.Cmd.ExecuteReader
                While SQL_Conn.Rdr.Read = True
                    Item = SQL_Conn.Rdr(0).ToString
                    ValueChar = SQL_Conn.Rdr(1).ToString
                    ' VALUEINT is read for every row, but only BACKUP COPIES uses it. Every other
                    ' setting is taken from VALUECHAR.
                    ValueInt = SQL_Conn.Rdr(2)
                    ' Every backup item name read is recorded, including names that match no Case
                    ' below and are otherwise ignored.
                    Config.Item_List.Add(Item)

                    Select Case Item
                        Case "BACKUP OTHER SOLUTION" : Config.Backup_Other_Solution = ValueChar
                        Case "BACKUP FOLDER" : Config.Backup_Folder = ValueChar
                        Case "BACKUP ALERT" : Config.Backup_Alert = ValueChar
                        Case "BACKUP TIME" : Config.Backup_Time = ValueChar
                        Case "BACKUP USERID" : Config.Backup_Userid = ValueChar
                        Case "BACKUP CORPORATE" : Config.Backup_Corporate = ValueChar
                        ' The stored password text is passed through Cmn_NonSQL.AES_Decrypt before
                        ' it is placed in Config.
                        Case "BACKUP PASSWORD" : Config.Backup_Password = Cmn_NonSQL.AES_Decrypt(ValueChar)
                        Case "BACKUP ARCHIVE" : Config.Backup_Archive = ValueChar
                        Case "BACKUP IN PROGRESS" : Config.Backup_In_Progress = ValueChar
                        Case "BACKUP CHECK" : Config.Backup_Check = ValueChar
                        Case "BACKUP FREQUENCY" : Config.Backup_Frequency = ValueChar
                        Case "BACKUP DAY" : Config.Backup_Day = ValueChar
                        Case "BACKUP COPIES" : Config.Backup_Copies = ValueInt
                        Case "BACKUP DRUG DB" : Config.Backup_Drug_DB = ValueChar
                        Case "BACKUP PILL PHOTOS" : Config.Backup_Pill_Photos = ValueChar
                    End Select
                End While
            Catch Ex As Exception
                Send_Error(Reflection.MethodInfo.GetCurrentMethod.Name, SQL_Conn.Cmd.CommandText, Ex.Message, New System.Diagnostics.StackTrace(Ex, True))
            End Try

            ' The reader is closed outside the Try, so it is released even after an error part way
            ' through the rows. It can be Nothing if ExecuteReader itself failed.
            If SQL_Conn.Rdr IsNot Nothing Then SQL_Conn.Rdr.Close()
            SQL_Conn.Conn.Close()

        End If
        SQL_Conn.Dispose()

    End Sub

    ''' <summary>
    ''' Sorts the list in place with the element type's default comparison. It then moves any entry
    ''' whose search term contains an earlier entry's term ahead of that entry. For example, with
    ''' sorted terms "BID" and "BIDX", "BIDX" contains "BID", so the two swap and "BIDX" ends up
    ''' first.
    ''' </summary>
    Public Sub Sort_Abbreviations(ByRef Abbrev As List(Of Non_SQL.Abbreviations_Struc))

        Dim I As Integer
        Dim J As Integer

        Abbrev.Sort()

        For I = 0 To Abbrev.Count - 2
            For J = I + 1 To Abbrev.Count - 1
                If Abbrev(J).Search_Term.ToUpper().Trim().Contains(Abbrev(I).Search_Term.ToUpper().Trim()) Then
                    Dim Temp As Non_SQL.Abbreviations_Struc
                    Temp = Abbrev(I)
                    Abbrev(I) = Abbrev(J)
                    Abbrev(J) = Temp
                End If
            Next
        Next

    End Sub
    ''' <summary>
    ''' Each default column is a pipe-delimited string: position, caption, width, font name, font
    ''' size and style. Callers that parse these need the six fields in exactly this order.
    ''' </summary>
    Public Function Add_Default_Rxlist_Fields() As List(Of String)
        Return New List(Of String)({"0|Drug Name|180|Arial Narrow|9|Regular",
                                    "1|Drug Description|170|Arial Narrow|9|Regular",
                                    "2|Qty|30|Arial Narrow|9|Regular",
                                    "3|Rx Form|40|Arial Narrow|9|Regular",
                                    "4|Instructions|195|Arial Narrow|9|Regular",
                                    "5|Main Indications|150|Arial Narrow|9|Regular",
                                    "6|Prescriber|145|Arial Narrow|9|Regular",
                                    "7|Intake Times|100|Arial Narrow|9|Regular"})
    End Function
    ''' <summary>
    ''' Builds the six default PRN sheet columns, whose widths add up to 695. TempItem is reused,
    ''' and each Add stores its values at the time of the call.
    ''' </summary>
    Public Function Add_Default_PRN_Sheet_Fields() As List(Of Non_SQL.PRN_Med_Sheet_Struc)

        Dim Item As New List(Of Non_SQL.PRN_Med_Sheet_Struc)
        Dim TempItem As Non_SQL.PRN_Med_Sheet_Struc
        TempItem.Field_Name = "Date" : TempItem.Field_Width = 70 : Item.Add(TempItem)
        TempItem.Field_Name = "Time" : TempItem.Field_Width = 95 : Item.Add(TempItem)
        TempItem.Field_Name = "Dose" : TempItem.Field_Width = 95 : Item.Add(TempItem)
        TempItem.Field_Name = "Site" : TempItem.Field_Width = 210 : Item.Add(TempItem)
        TempItem.Field_Name = "Reason" : TempItem.Field_Width = 200 : Item.Add(TempItem)
        TempItem.Field_Name = "Init." : TempItem.Field_Width = 25 : Item.Add(TempItem)
        Return Item

    End Function

    ''' <summary>
    ''' Replaces every LANGUAGE row in CMN_CONFIG with one row per entry of Lng_List. Each row packs
    ''' 46 values into VALUECHAR, joined by ':'. The entry's list index goes into VALUEINT and 'N'
    ''' into KEEP.
    ''' </summary>
    Public Sub Save_Modified_Languages(Lng_List As List(Of Non_SQL.Language_Struc), Optional PortNo As Integer = -1)

        Dim SQL_Line As String = ""
        Dim SQL_List As New List(Of String)
        Dim I As Integer
        Dim SQL_Conn As SQL_Connectors

        If PortNo = -1 Then
            PortNo = MySQL_Auth.Port
        End If
        ' All INSERT statements are built before the connection opens, so the transaction below
        ' holds only database work. Building them requires Days_Short and Days_Long with indexes 0
        ' to 6, and Month_Short and Month_Long with indexes 1 to 12, as Set_Default_Day_Month
        ' produces.
        For I = 0 To Lng_List.Count - 1
            SQL_Line = "INSERT INTO CMN_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP) VALUES ('LANGUAGE','"
            ' Single quotes are doubled in every value because each value is embedded inside a
            ' quoted SQL string literal.
            SQL_Line += Lng_List(I).Abbrev.Replace("'", "''") + ":"
            SQL_Line += Lng_List(I).AM_Long.Replace("'", "''") + ":"
            SQL_Line += Lng_List(I).PM_Long.Replace("'", "''") + ":"
            SQL_Line += Lng_List(I).SP_Long.Replace("'", "''") + ":"
            SQL_Line += Lng_List(I).HS_Long.Replace("'", "''") + ":"
            SQL_Line += Lng_List(I).PRN_Text.Replace("'", "''") + ":"
            SQL_Line += Lng_List(I).Unused_Text.Replace("'", "''") + ":"
            SQL_Line += Lng_List(I).Full.Replace("'", "''") + ":"
            SQL_Line += Lng_List(I).Days_Short(0).Replace("'", "''") + ":"
            SQL_Line += Lng_List(I).Days_Short(1).Replace("'", "''") + ":"
            SQL_Line += Lng_List(I).Days_Short(2).Replace("'", "''") + ":"
            SQL_Line += Lng_List(I).Days_Short(3).Replace("'", "''") + ":"
            SQL_Line += Lng_List(I).Days_Short(4).Replace("'", "''") + ":"
            SQL_Line += Lng_List(I).Days_Short(5).Replace("'", "''") + ":"
            SQL_Line += Lng_List(I).Days_Short(6).Replace("'", "''") + ":"
            SQL_Line += Lng_List(I).Days_Long(0).Replace("'", "''") + ":"
            SQL_Line += Lng_List(I).Days_Long(1).Replace("'", "''") + ":"
            SQL_Line += Lng_List(I).Days_Long(2).Replace("'", "''") + ":"
            SQL_Line += Lng_List(I).Days_Long(3).Replace("'", "''") + ":"
            SQL_Line += Lng_List(I).Days_Long(4).Replace("'", "''") + ":"
            SQL_Line += Lng_List(I).Days_Long(5).Replace("'", "''") + ":"
            SQL_Line += Lng_List(I).Days_Long(6).Replace("'", "''") + ":"
            SQL_Line += Lng_List(I).Month_Short(1).Replace("'", "''") + ":"
            SQL_Line += Lng_List(I).Month_Short(2).Replace("'", "''") + ":"
            SQL_Line += Lng_List(I).Month_Short(3).Replace("'", "''") + ":"
            SQL_Line += Lng_List(I).Month_Short(4).Replace("'", "''") + ":"
            SQL_Line += Lng_List(I).Month_Short(5).Replace("'", "''") + ":"
            SQL_Line += Lng_List(I).Month_Short(6).Replace("'", "''") + ":"
            SQL_Line += Lng_List(I).Month_Short(7).Replace("'", "''") + ":"
            SQL_Line += Lng_List(I).Month_Short(8).Replace("'", "''") + ":"
            SQL_Line += Lng_List(I).Month_Short(9).Replace("'", "''") + ":"
            SQL_Line += Lng_List(I).Month_Short(10).Replace("'", "''") + ":"
            SQL_Line += Lng_List(I).Month_Short(11).Replace("'", "''") + ":"
            SQL_Line += Lng_List(I).Month_Short(12).Replace("'", "''") + ":"
            SQL_Line += Lng_List(I).Month_Long(1).Replace("'", "''") + ":"
            SQL_Line += Lng_List(I).Month_Long(2).Replace("'", "''") + ":"
            SQL_Line += Lng_List(I).Month_Long(3).Replace("'", "''") + ":"
            SQL_Line += Lng_List(I).Month_Long(4).Replace("'", "''") + ":"
            SQL_Line += Lng_List(I).Month_Long(5).Replace("'", "''") + ":"
            SQL_Line += Lng_List(I).Month_Long(6).Replace("'", "''") + ":"
            SQL_Line += Lng_List(I).Month_Long(7).Replace("'", "''") + ":"
            SQL_Line += Lng_List(I).Month_Long(8).Replace("'", "''") + ":"
            SQL_Line += Lng_List(I).Month_Long(9).Replace("'", "''") + ":"
            SQL_Line += Lng_List(I).Month_Long(10).Replace("'", "''") + ":"
            SQL_Line += Lng_List(I).Month_Long(11).Replace("'", "''") + ":"
            SQL_Line += Lng_List(I).Month_Long(12).Replace("'", "''")
            ' The loop index becomes VALUEINT, so the saved order follows the order of Lng_List,
            ' starting at 0.
            SQL_Line += "'," + I.ToString + ",'N')"
            SQL_List.Add(SQL_Line)
        Next

        SQL_Conn = New SQL_Connectors(1)
        If OpenConnection_Port(SQL_Conn.Conn, Config_DataBase, PortNo) = True Then
            Try
                ' The delete and all inserts share one transaction. Either the whole language set
                ' is replaced, or, after a rollback, the old rows remain.
                SQL_Conn.Trx = SQL_Conn.Conn.BeginTransaction
                SQL_Conn.Cmd.Transaction = SQL_Conn.Trx
                ' If Lng_List is empty, the delete still runs, and the commit leaves no LANGUAGE
                ' rows at all.
                SQL_Conn.Cmd.CommandText = "DELETE FROM CMN_CONFIG WHERE ITEM = 'LANGUAGE'"
                SQL_Conn.Cmd.ExecuteNonQuery()

                For I = 0 To SQL_List.Count - 1
                    SQL_Conn.Cmd.CommandText = SQL_List(I)
                    SQL_Conn.Cmd.ExecuteNonQuery()
                Next
                SQL_Conn.Trx.Commit()
            Catch Ex As Exception
                If SQL_Conn.Trx IsNot Nothing Then
                    Try
                        ' A failure during rollback is swallowed so that the original exception is
                        ' the one reported by Send_Error.
                        SQL_Conn.Trx.Rollback()
                    Catch
                    End Try
                End If
                ' CommandText still holds the statement that was running when the error happened,
                ' so the report shows which insert or delete failed.
                Send_Error(Reflection.MethodInfo.GetCurrentMethod.Name, SQL_Conn.Cmd.CommandText, Ex.Message, New System.Diagnostics.StackTrace(Ex, True))
            End Try
            SQL_Conn.Conn.Close()
        End If
        SQL_Conn.Dispose()

    End Sub

    ''' <summary>
    ''' Rebuilds the day and month name arrays in the culture that matches Abbrev. Names are
    ''' lower-cased and then put in proper case, so every word starts with a capital letter. Any
    ''' array contents the caller passed in are discarded by the ReDim statements.
    ''' </summary>
    Public Function Set_Default_Day_Month(Lng1 As Non_SQL.Language_Struc) As Non_SQL.Language_Struc

        ' ReDim(7) creates indexes 0 to 7, but only 0 to 6 are filled. The month arrays get
        ' indexes 0 to 12, and index 0 is left empty so that months are numbered 1 to 12.
        ReDim Lng1.Days_Short(7)
        ReDim Lng1.Days_Long(7)
        ReDim Lng1.Month_Short(12)
        ReDim Lng1.Month_Long(12)

        ' Abbrev is stored lower-cased in the returned value. GetCulture matches
        ' case-insensitively, so lookups are unaffected.
        Lng1.Abbrev = Lng1.Abbrev.ToLower()
        Dim Culture As Globalization.CultureInfo = GetCulture(Lng1.Abbrev)

        ' The seven fixed dates run Sunday through Saturday, so index 0 is Sunday and index 6 is
        ' Saturday. The "ddd" format gives the culture's abbreviated day name.
        Lng1.Days_Short(0) = StrConv(#2021-06-13#.ToString("ddd", Culture).ToLower, VbStrConv.ProperCase)
        Lng1.Days_Short(1) = StrConv(#2021-06-14#.ToString("ddd", Culture).ToLower, VbStrConv.ProperCase)
        Lng1.Days_Short(2) = StrConv(#2021-06-15#.ToString("ddd", Culture).ToLower, VbStrConv.ProperCase)
        Lng1.Days_Short(3) = StrConv(#2021-06-16#.ToString("ddd", Culture).ToLower, VbStrConv.ProperCase)
        Lng1.Days_Short(4) = StrConv(#2021-06-17#.ToString("ddd", Culture).ToLower, VbStrConv.ProperCase)
        Lng1.Days_Short(5) = StrConv(#2021-06-18#.ToString("ddd", Culture).ToLower, VbStrConv.ProperCase)
        Lng1.Days_Short(6) = StrConv(#2021-06-19#.ToString("ddd", Culture).ToLower, VbStrConv.ProperCase)

        Lng1.Days_Long(0) = StrConv(#2021-06-13#.ToString("dddd", Culture).ToLower, VbStrConv.ProperCase)
        Lng1.Days_Long(1) = StrConv(#2021-06-14#.ToString("dddd", Culture).ToLower, VbStrConv.ProperCase)
        Lng1.Days_Long(2) = StrConv(#2021-06-15#.ToString("dddd", Culture).ToLower, VbStrConv.ProperCase)
        Lng1.Days_Long(3) = StrConv(#2021-06-16#.ToString("dddd", Culture).ToLower, VbStrConv.ProperCase)
        Lng1.Days_Long(4) = StrConv(#2021-06-17#.ToString("dddd", Culture).ToLower, VbStrConv.ProperCase)
        Lng1.Days_Long(5) = StrConv(#2021-06-18#.ToString("dddd", Culture).ToLower, VbStrConv.ProperCase)
        Lng1.Days_Long(6) = StrConv(#2021-06-19#.ToString("dddd", Culture).ToLower, VbStrConv.ProperCase)

        ' Any day within each month would work here, because only "MMM" or "MMMM" is formatted
        ' from it.
        Lng1.Month_Short(1) = StrConv(#2021-01-20#.ToString("MMM", Culture).ToLower, VbStrConv.ProperCase)
        Lng1.Month_Short(2) = StrConv(#2021-02-20#.ToString("MMM", Culture).ToLower, VbStrConv.ProperCase)
        Lng1.Month_Short(3) = StrConv(#2021-03-20#.ToString("MMM", Culture).ToLower, VbStrConv.ProperCase)
        Lng1.Month_Short(4) = StrConv(#2021-04-20#.ToString("MMM", Culture).ToLower, VbStrConv.ProperCase)
        Lng1.Month_Short(5) = StrConv(#2021-05-20#.ToString("MMM", Culture).ToLower, VbStrConv.ProperCase)
        Lng1.Month_Short(6) = StrConv(#2021-06-20#.ToString("MMM", Culture).ToLower, VbStrConv.ProperCase)
        Lng1.Month_Short(7) = StrConv(#2021-07-20#.ToString("MMM", Culture).ToLower, VbStrConv.ProperCase)
        Lng1.Month_Short(8) = StrConv(#2021-08-20#.ToString("MMM", Culture).ToLower, VbStrConv.ProperCase)
        Lng1.Month_Short(9) = StrConv(#2021-09-20#.ToString("MMM", Culture).ToLower, VbStrConv.ProperCase)
        Lng1.Month_Short(10) = StrConv(#2021-10-20#.ToString("MMM", Culture).ToLower, VbStrConv.ProperCase)
        Lng1.Month_Short(11) = StrConv(#2021-11-20#.ToString("MMM", Culture).ToLower, VbStrConv.ProperCase)
        Lng1.Month_Short(12) = StrConv(#2021-12-20#.ToString("MMM", Culture).ToLower, VbStrConv.ProperCase)

        Lng1.Month_Long(1) = StrConv(#2021-01-20#.ToString("MMMM", Culture).ToLower, VbStrConv.ProperCase)
        Lng1.Month_Long(2) = StrConv(#2021-02-20#.ToString("MMMM", Culture).ToLower, VbStrConv.ProperCase)
        Lng1.Month_Long(3) = StrConv(#2021-03-20#.ToString("MMMM", Culture).ToLower, VbStrConv.ProperCase)
        Lng1.Month_Long(4) = StrConv(#2021-04-20#.ToString("MMMM", Culture).ToLower, VbStrConv.ProperCase)
        Lng1.Month_Long(5) = StrConv(#2021-05-20#.ToString("MMMM", Culture).ToLower, VbStrConv.ProperCase)
        Lng1.Month_Long(6) = StrConv(#2021-06-20#.ToString("MMMM", Culture).ToLower, VbStrConv.ProperCase)
        Lng1.Month_Long(7) = StrConv(#2021-07-20#.ToString("MMMM", Culture).ToLower, VbStrConv.ProperCase)
        Lng1.Month_Long(8) = StrConv(#2021-08-20#.ToString("MMMM", Culture).ToLower, VbStrConv.ProperCase)
        Lng1.Month_Long(9) = StrConv(#2021-09-20#.ToString("MMMM", Culture).ToLower, VbStrConv.ProperCase)
        Lng1.Month_Long(10) = StrConv(#2021-10-20#.ToString("MMMM", Culture).ToLower, VbStrConv.ProperCase)
        Lng1.Month_Long(11) = StrConv(#2021-11-20#.ToString("MMMM", Culture).ToLower, VbStrConv.ProperCase)
        Lng1.Month_Long(12) = StrConv(#2021-12-20#.ToString("MMMM", Culture).ToLower, VbStrConv.ProperCase)

        Return Lng1

    End Function

    ''' <summary>
    ''' Returns only the standard forms that are missing from Drug_Forms; the passed list itself is
    ''' not changed. Matching compares Form exactly, so case and spaces count. New entries are
    ''' numbered consecutively from 100 in the order of Cmn_NonSQL.Std_Drug_Forms.
    ''' </summary>
    Public Function Add_Default_Drug_Forms(Drug_Forms As List(Of Common.Non_SQL.Drug_Forms_Struc)) As List(Of Common.Non_SQL.Drug_Forms_Struc)

        Dim Return_Drug_Forms As New List(Of Common.Non_SQL.Drug_Forms_Struc)
        Dim Drug_Form As New Common.Non_SQL.Drug_Forms_Struc
        Dim Found As Boolean = False
        Dim FormNo As Integer = 100
        Dim I As Integer
        Dim J As Integer

        ' Std_Drug_Forms and Std_Drug_Forms_Desc are read with the same index, so the description
        ' array needs at least as many items as the forms array.
        For I = 0 To Cmn_NonSQL.Std_Drug_Forms.Length - 1
            Found = False
            For J = 0 To Drug_Forms.Count - 1
                If Drug_Forms(J).Form = Cmn_NonSQL.Std_Drug_Forms(I) Then
                    Found = True
                End If
            Next
            If Not Found Then
                Drug_Form.Form = Cmn_NonSQL.Std_Drug_Forms(I)
                Drug_Form.Desc = Cmn_NonSQL.Std_Drug_Forms_Desc(I)
                Drug_Form.In_Pack = True
                ' Every added form is marked as in the pack except the one whose code is "???".
                If Drug_Form.Form = "???" Then
                    Drug_Form.In_Pack = False
                End If
                ' FormNo advances only when a form is added. For example, if only the second and
                ' fifth standard forms are missing, they receive numbers 100 and 101.
                Drug_Form.Form_No = FormNo
                FormNo += 1
                Return_Drug_Forms.Add(Drug_Form)
            End If
        Next
        Return Return_Drug_Forms

    End Function

    ''' <summary>
    ''' Appends English (EN) and Spanish (ES) entries when the list has no entry with that
    ''' abbreviation, after trimming and ignoring case. The list is changed in place and also
    ''' returned.
    ''' </summary>
    Public Function Add_Default_Languages(ByVal Languages As List(Of Common.Non_SQL.Language_Struc)) As List(Of Common.Non_SQL.Language_Struc)

        Dim English As Boolean = False
        Dim Spanish As Boolean = False
        Dim lmax As Integer = 0
        Dim I As Integer

        Dim Default_Lng As String

        For I = 0 To Languages.Count - 1
            If Languages(I).Abbrev.ToUpper.Trim = "EN" Then English = True
            If Languages(I).Abbrev.ToUpper.Trim = "ES" Then Spanish = True
            ' New numbers start one above the highest existing Lang_No. Because lmax starts at 0,
            ' an empty list or one with only negative numbers starts at 1.
            lmax = Math.Max(lmax, Languages(I).Lang_No)
        Next

        lmax += 1
        If English = False Then
            Default_Lng = Translate2("EN")

            If Default_Lng IsNot Nothing AndAlso Default_Lng.Trim.Length > 0 Then
                Languages.Add(Apply_Language(Default_Lng, lmax))
            End If
            ' The number is used up even when no English entry could be added. For example, with
            ' existing Lang_No values 0 and 3, English gets 4 and Spanish gets 5, whether or not
            ' English was added.
            lmax += 1
        End If

        If Spanish = False Then
            Default_Lng = Translate2("ES")

            ' A language is added only when Translate2 returns non-blank text. Otherwise that
            ' language is skipped without an error.
            If Default_Lng IsNot Nothing AndAlso Default_Lng.Trim.Length > 0 Then
                Languages.Add(Apply_Language(Default_Lng, lmax))
            End If
        End If
        Return Languages

    End Function

    ''' <summary>
    ''' Takes the next comma-separated field off the front of Line, because Line is ByRef and
    ''' shortened with each call. It returns whether the cleaned field is non-empty. For example,
    ''' Line "a, b" gives RetVal "a" and leaves " b" in Line. The next call then gives "b" and
    ''' leaves Line empty.
    ''' </summary>
    Public Function Get_Info(ByRef Line As String, ByRef RetVal As String, Optional Max_Length As Integer = -1) As Boolean

        Dim Pos As Integer

        ' An empty field and an exhausted line both return False. Callers tell them apart by
        ' checking whether Line still has text.
        If String.IsNullOrEmpty(Line) Then RetVal = "" : Return False

        Pos = Line.IndexOf(","c)
        If Pos >= 0 Then
            RetVal = Line.Substring(0, Pos)
            Line = Line.Substring(Pos + 1)
        Else
            RetVal = Line
            Line = ""
        End If
        RetVal = RetVal.Trim
        ' Escaped commas are turned back into commas only after the split, so they stay inside the
        ' field instead of ending it.
        RetVal = RetVal.Replace("&44;", ",")
        RetVal = RetVal.Replace("&comma", ",")
        If RetVal.IndexOf("�"c) >= 0 Then
            RetVal = RetVal.Replace("�", "  ")
        End If
        If RetVal.IndexOf(ChrW(149)) >= 0 Then
            RetVal = RetVal.Replace(ChrW(149), "  ")
        End If
        ' Truncation happens after trimming and unescaping, so Max_Length limits the final text.
        ' Zero or a negative value means no limit.
        If Max_Length > 0 Then
            If RetVal.Length > Max_Length Then
                RetVal = RetVal.Substring(0, Max_Length)
            End If
        End If
        Return RetVal.Length > 0

    End Function
    ''' <summary>
    ''' Looks up Abbrev in Cmn_NonSQL.Language_List, trimmed and ignoring case, and builds a
    ''' CultureInfo from that entry's Culture name. A blank or unknown abbreviation falls back to
    ''' en-US.
    ''' </summary>
    Public Function GetCulture(Abbrev As String) As Globalization.CultureInfo

        If Abbrev.Trim.Length > 0 Then
            For I = 0 To Cmn_NonSQL.Language_List.Count - 1
                If Cmn_NonSQL.Language_List(I).Abbrev.ToUpper().Trim() = Abbrev.ToUpper().Trim() Then
                    Return New Globalization.CultureInfo(Cmn_NonSQL.Language_List(I).Culture)
                End If
            Next
        End If
        Return New Globalization.CultureInfo("en-US")

    End Function
    ''' <summary>
    ''' Chooses the four intake start times for one prescription, with later steps overriding
    ''' earlier ones. Built-in times are used first. The facility's named schedule then replaces
    ''' them, and a default-flagged schedule is used if that name is not found. Finally, a
    ''' per-medication schedule for the patient replaces them when one is found.
    ''' </summary>
    Public Function Find_Intake_Time_To_Use(Facility As String, FirstName As String, LastName As String, BirthDate As String, config As Non_SQL.Common_Config_Struc, NDC As String, MedName As String, RxNo As String) As Non_SQL.HOA_Times

        Dim Intake_Time As String
        Dim Facility_Index As Integer = -1
        Dim Intake_Index As Integer = -1
        Dim Under_Control As Non_SQL.HOA_Times

        ' These 8:00, 11:30, 17:30 and 20:00 times are used only when no intake schedule matches
        ' and none is flagged as default.
        Under_Control.Morning_Time = #1/1/2018 8:00:00 AM#
        Under_Control.Noon_Time = #1/1/2018 11:30:00 AM#
        Under_Control.Evening_Time = #1/1/2018 5:30:00 PM#
        Under_Control.Bedtime_Time = #1/1/2018 8:00:00 PM#

        For I = 0 To config.Facilities.Count - 1
            If config.Facilities.Item(I).Facility_ID.ToUpper.Trim = Facility.ToUpper.Trim Then
                Facility_Index = I
                Exit For
            End If
        Next

        If Facility_Index >= 0 Then
            Intake_Time = config.Facilities.Item(Facility_Index).Facility_Intake
        Else
            ' An unknown facility is treated as asking for the schedule named "-- Standard --".
            ' That name is looked up below like any other.
            Intake_Time = "-- Standard --"
        End If

        Intake_Index = -1
        ' This loop has no Exit For, so if several schedules share the name, the last one's times
        ' are kept.
        For I = 0 To config.Intake_Times.Count - 1
            If config.Intake_Times.Item(I).Int_Name.ToUpper.Trim = Intake_Time.ToUpper.Trim Then
                Intake_Index = I
                Under_Control.Morning_Time = config.Intake_Times.Item(I).AM_Start_Time
                Under_Control.Noon_Time = config.Intake_Times.Item(I).PM_Start_Time
                Under_Control.Evening_Time = config.Intake_Times.Item(I).SP_Start_Time
                Under_Control.Bedtime_Time = config.Intake_Times.Item(I).HS_Start_Time
            End If
        Next
        If Intake_Index = -1 Then
            For I = 0 To config.Intake_Times.Count - 1
                ' Only the first schedule flagged as default is used.
                If config.Intake_Times.Item(I).Defaut = True Then
                    Under_Control.Morning_Time = config.Intake_Times.Item(I).AM_Start_Time
                    Under_Control.Noon_Time = config.Intake_Times.Item(I).PM_Start_Time
                    Under_Control.Evening_Time = config.Intake_Times.Item(I).SP_Start_Time
                    Under_Control.Bedtime_Time = config.Intake_Times.Item(I).HS_Start_Time
                    Exit For
                End If
            Next
        End If

        ' The per-medication lookup runs only when both names are non-blank. And evaluates both
        ' sides, so a Nothing name would still be trimmed.
        If FirstName.Trim.Length > 0 And LastName.Trim.Length > 0 Then
            Intake_Time = Search_Med_Intake_Times(FirstName, LastName, BirthDate, config.Interface_Name, NDC, MedName, RxNo)
            ' A "-- Standard --" result, or a name that matches no schedule, leaves the
            ' facility-based times in place.
            If Intake_Time <> "-- Standard --" Then
                For I = 0 To config.Intake_Times.Count - 1
                    If config.Intake_Times.Item(I).Int_Name.ToUpper.Trim = Intake_Time.ToUpper.Trim Then
                        Under_Control.Morning_Time = config.Intake_Times.Item(I).AM_Start_Time
                        Under_Control.Noon_Time = config.Intake_Times.Item(I).PM_Start_Time
                        Under_Control.Evening_Time = config.Intake_Times.Item(I).SP_Start_Time
                        Under_Control.Bedtime_Time = config.Intake_Times.Item(I).HS_Start_Time
                        Exit For
                    End If
                Next
            End If
        End If
        Return Under_Control

    End Function
End Class
