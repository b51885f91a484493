' Builds the manual-interface display settings from a SQLite table. Hard-coded defaults are set
' first, then each stored MAN_CONFIG row either overrides one setting or adds a grid column, and
' finally default column lists fill in any columns the table did not supply. Refresh_Man_Config is
' the shared merge step: it adds a column only when no entry of that name exists, or replaces that
' entry in place when asked, so stored rows take precedence over the defaults merged after them.
' Once merged, the main and medication column lists are sorted and their non-negative positions
' are renumbered to match list order. Adjust_Expiry_Config works on a separate configuration
' database reached by port, deleting four expiry rows for each configuration whose four expiry
' settings hold one exact combination.
Imports System.Data.SQLite
Imports System.Linq
Imports Non_SQL
Partial Public Class SQL_Cls
    Implements IDisposable

    ''' <summary>
    ''' Returns the settings through the function's implicit return variable; if anything throws,
    ''' the outer handler logs it and the caller gets whatever defaults and rows had been applied up
    ''' to that point.
    ''' </summary>
    Public Function Load_Manual_Config() As Manual_Cfg_Struc

        Dim Cfg_Dtl As New SQLite_Connectors(1)
        Dim Item As String
        Dim Item_Value As String
        Dim Place As Integer
        Dim Remainder() As String
        ' Row1 is reused for every column entry; its fields are set without New, so it is a value
        ' type, each Add or Refresh call stores a copy, and fields not reassigned carry over to
        ' the next entry.
        Dim Row1 As GridView_Struc
        Dim P1 As Point
        Dim S1 As Size

        Try
            ' Defaults are set before the database is read so that a failed open, a failed query
            ' or an absent item still leaves every setting with a value.
            Load_Manual_Config.Man_Int_Med_Sort = "NDC"
            Load_Manual_Config.Man_Int_Med_Grid_Sort = "NDC"
            Load_Manual_Config.Man_Int_Med_Sort_Order = "A"
            Load_Manual_Config.Man_Int_Patient_Sort = "LASTNAME"
            Load_Manual_Config.Man_Int_Patient_Sort_Order = "A"
            Load_Manual_Config.Man_Int_Print_Sort = "LASTNAME"
            Load_Manual_Config.Man_Int_Print_Sort_Order = "A"
            Load_Manual_Config.MI_PRTSEL_MAR = True
            Load_Manual_Config.MI_PRTSEL_POS = True
            Load_Manual_Config.MI_PRTSEL_MOR = False
            Load_Manual_Config.MI_PRTSEL_POC = False
            Load_Manual_Config.MI_PRTSEL_MDC = True
            Load_Manual_Config.MI_PRTSEL_MVR = True
            Load_Manual_Config.MI_PRTSEL_RxList = False
            Load_Manual_Config.MI_PRTSEL_Profile = False
            Load_Manual_Config.MI_PRTSEL_Prn_Sheet = False
            Load_Manual_Config.MI_PRTSEL_MFR = False
            Load_Manual_Config.MI_PRTSEL_Ctrl_Drug = False
            Load_Manual_Config.Manual_Int_Log = False
            ' The three column lists must exist before the read loop, which adds to them directly.
            Load_Manual_Config.Man_Int_Main = New List(Of GridView_Struc)
            Load_Manual_Config.Man_Int_Meds = New List(Of GridView_Struc)
            Load_Manual_Config.Man_Int_Prt_Sel = New List(Of GridView_Struc)

            S1.Width = 872
            S1.Height = 677
            Load_Manual_Config.PatientInfo_Size = S1
            ' Centres the window on the screen: on 1920x1080, X = (1920-872)/2 = 524 and Y =
            ' (1080-677)/2 = 201.5, which the Integer conversion rounds to the even 202.
            Load_Manual_Config.PatientInfo_Loc = New Point((My.Computer.Screen.Bounds.Width - S1.Width) / 2, (My.Computer.Screen.Bounds.Height - S1.Height) / 2)

            S1.Width = 880
            S1.Height = 511
            Load_Manual_Config.Main_Size = S1
            ' Same centring for the main window; on a 1080-pixel-high screen, (1080-511)/2 = 284.5
            ' rounds to the even 284.
            Load_Manual_Config.Main_Loc = New Point((My.Computer.Screen.Bounds.Width - S1.Width) / 2, (My.Computer.Screen.Bounds.Height - S1.Height) / 2)

            Load_Manual_Config.Med_Status = 3
            Load_Manual_Config.Med_No = False
            Load_Manual_Config.Show_Active_Only = False
            Load_Manual_Config.Show_Only_Zentaza_Meds = False

            Load_Manual_Config.Main_Font_Size = 10
            Load_Manual_Config.Med_Grid_Font_Size = 9

            If OpenConnection2(Cfg_Dtl.Conn, Manual_Interface_DataBase, True, True) = True Then
                ' Ordering by ITEM and then VALUEINT makes the rows of one grid view arrive in
                ' ascending column position, so columns appended directly below end up in that
                ' order.
                Cfg_Dtl.Cmd.CommandText = "SELECT ITEM, VALUECHAR, VALUEINT FROM MAN_CONFIG ORDER BY 1,3"
                Try
                    Cfg_Dtl.Rdr = Cfg_Dtl.Cmd.ExecuteReader
                Catch ex As Exception
                    Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, Cfg_Dtl.Cmd.CommandText, ex.Message)
                    ' A failed query skips the whole read loop but still goes through the reader
                    ' and connection cleanup at the label.
                    GoTo Close_Table1
                End Try
                While Cfg_Dtl.Rdr.Read
                    Item = Cfg_Dtl.Rdr.Item(0).ToString
                    Item_Value = Cfg_Dtl.Rdr.Item(1).ToString
                    ' VALUEINT is a column position for grid rows and a plain number for the
                    ' status and font-size items.
                    Place = Cfg_Dtl.Rdr.Item(2)
                    ' Grid rows hold "##"-separated fields. With three or four fields, field 0 is
                    ' the column name, field 2 a TRUE flag and the optional field 3 the width;
                    ' field 1 is not read. For example, "PID##x##TRUE##120" with VALUEINT 4 gives
                    ' PID at position 4 with width 120. With exactly two fields (name and width,
                    ' e.g. "PID##90"), the column is merged through Refresh_Man_Config instead.
                    If Item = "MAN INT VIEW MAIN" Then
                        Remainder = Split(Item_Value, "##")
                        If Remainder.Length >= 3 Then
                            Row1.Col_loc = Place
                            Row1.Colname = Remainder(0)
                            Row1.Size = -1
                            If Remainder.Length = 4 Then
                                Row1.Size = CInt(Remainder(3))
                            End If
                            ' Only rows flagged TRUE (in any letter case) are added, and they are
                            ' added without a duplicate check. A row with any other flag is left
                            ' out here, so a default call further down can add that column with
                            ' its default position.
                            If Remainder(2).ToString.ToUpper = "TRUE" Then
                                Load_Manual_Config.Man_Int_Main.Add(Row1)
                            End If
                        ElseIf Remainder.Length = 2 Then
                            Row1.Col_loc = Place
                            Row1.Colname = Remainder(0)
                            Row1.Size = CInt(Remainder(1))
                            Refresh_Man_Config(Load_Manual_Config.Man_Int_Main, Row1)
                        End If
                    ElseIf Item = "MAN INT VIEW MEDS" Then
                        Remainder = Split(Item_Value, "##")
                        If Remainder.Length >= 3 Then
                            Row1.Col_loc = Place
                            Row1.Colname = Remainder(0)
                            Row1.Size = -1
                            If Remainder.Length = 4 Then
                                Row1.Size = CInt(Remainder(3))
                            End If
                            If Remainder(2).ToString.ToUpper = "TRUE" Then
                                Load_Manual_Config.Man_Int_Meds.Add(Row1)
                            End If
                        ElseIf Remainder.Length = 2 Then
                            Row1.Col_loc = Place
                            Row1.Colname = Remainder(0)
                            Row1.Size = CInt(Remainder(1))
                            Refresh_Man_Config(Load_Manual_Config.Man_Int_Meds, Row1)
                        End If
                    ElseIf Item = "MAN INT VIEW PRTSEL" Then
                        Remainder = Split(Item_Value, "##")
                        If Remainder.Length >= 3 Then
                            Row1.Col_loc = Place
                            Row1.Colname = Remainder(0)
                            Row1.Size = -1
                            If Remainder.Length = 4 Then
                                Row1.Size = CInt(Remainder(3))
                            End If
                            If Remainder(2).ToString.ToUpper = "TRUE" Then
                                Load_Manual_Config.Man_Int_Prt_Sel.Add(Row1)
                            End If
                        ElseIf Remainder.Length = 2 Then
                            Row1.Col_loc = Place
                            Row1.Colname = Remainder(0)
                            Row1.Size = CInt(Remainder(1))
                            Refresh_Man_Config(Load_Manual_Config.Man_Int_Prt_Sel, Row1)
                        End If

                    ElseIf Item = "PATIENT SORT" Then
                        ' Sort names and sort orders are stored as read, without being checked
                        ' against any set of known values.
                        Load_Manual_Config.Man_Int_Patient_Sort = Item_Value
                    ElseIf Item = "PRINT SORT" Then
                        Load_Manual_Config.Man_Int_Print_Sort = Item_Value
                    ElseIf Item = "MED SORT" Then
                        Load_Manual_Config.Man_Int_Med_Sort = Item_Value
                    ElseIf Item = "MED GRID SORT" Then
                        Load_Manual_Config.Man_Int_Med_Grid_Sort = Item_Value
                    ElseIf Item = "PATIENT SORT ORDER" Then
                        Load_Manual_Config.Man_Int_Patient_Sort_Order = Item_Value
                    ElseIf Item = "PRINT SORT ORDER" Then
                        Load_Manual_Config.Man_Int_Print_Sort_Order = Item_Value
                    ElseIf Item = "MED SORT ORDER" Then
                        Load_Manual_Config.Man_Int_Med_Sort_Order = Item_Value
                    ElseIf Item = "MAN INT PRTSEL MAR" Then
                        ' Boolean settings rely on implicit string-to-Boolean conversion: "True"
                        ' or "False" in any letter case converts, while text that does not convert
                        ' throws into the outer handler, which stops the read.
                        Load_Manual_Config.MI_PRTSEL_MAR = Item_Value
                    ElseIf Item = "MAN INT PRTSEL POS" Then
                        Load_Manual_Config.MI_PRTSEL_POS = Item_Value
                    ElseIf Item = "MAN INT PRTSEL MOR" Then
                        Load_Manual_Config.MI_PRTSEL_MOR = Item_Value
                    ElseIf Item = "MAN INT PRTSEL POC" Then
                        Load_Manual_Config.MI_PRTSEL_POC = Item_Value
                    ElseIf Item = "MAN INT PRTSEL MDC" Then
                        Load_Manual_Config.MI_PRTSEL_MDC = Item_Value
                    ElseIf Item = "MAN INT PRTSEL MVR" Then
                        Load_Manual_Config.MI_PRTSEL_MVR = Item_Value
                    ElseIf Item = "MAN INT PRTSEL RXLIST" Then
                        Load_Manual_Config.MI_PRTSEL_RxList = Item_Value
                    ElseIf Item = "MAN INT PRTSEL PROFILE" Then
                        Load_Manual_Config.MI_PRTSEL_Profile = Item_Value
                    ElseIf Item = "MAN INT PRTSEL PRN_SHEET" Then
                        Load_Manual_Config.MI_PRTSEL_Prn_Sheet = Item_Value
                    ElseIf Item = "MAN INT PRTSEL MFR" Then
                        Load_Manual_Config.MI_PRTSEL_MFR = Item_Value
                    ElseIf Item = "MAN INT PRTSEL CTRL DRUG" Then
                        Load_Manual_Config.MI_PRTSEL_Ctrl_Drug = Item_Value
                    ElseIf Item = "MED NO" Then
                        Load_Manual_Config.Med_No = Item_Value
                    ElseIf Item = "SHOW_ACTIVE" Then
                        Load_Manual_Config.Show_Active_Only = Item_Value
                    ElseIf Item = "SHOW_ZENTAZA" Then
                        Load_Manual_Config.Show_Only_Zentaza_Meds = Item_Value
                    ElseIf Item = "MED STATUS" Then
                        ' These three items take their number from VALUEINT rather than VALUECHAR.
                        Load_Manual_Config.Med_Status = Place
                    ElseIf Item = "MED FONT SIZE" Then
                        Load_Manual_Config.Med_Grid_Font_Size = Place
                    ElseIf Item = "MAIN FONT SIZE" Then
                        Load_Manual_Config.Main_Font_Size = Place
                    ElseIf Item = "PATIENTINFO" Then
                        Remainder = Split(Item_Value, "##")
                        If Remainder.Length >= 4 Then
                            S1.Width = CInt(Remainder(0))
                            S1.Height = CInt(Remainder(1))
                            Load_Manual_Config.PatientInfo_Size = S1
                            P1.X = CInt(Remainder(2))
                            P1.Y = CInt(Remainder(3))
                            Load_Manual_Config.PatientInfo_Loc = P1
                        ElseIf Remainder.Length >= 2 Then
                            S1.Width = CInt(Remainder(0))
                            S1.Height = CInt(Remainder(1))
                            Load_Manual_Config.PatientInfo_Size = S1

                        End If
                    ElseIf Item = "MAIN" Then
                        Remainder = Split(Item_Value, "##")
                        If Remainder.Length >= 4 Then
                            S1.Width = CInt(Remainder(0))
                            S1.Height = CInt(Remainder(1))
                            Load_Manual_Config.Main_Size = S1
                            P1.X = CInt(Remainder(2))
                            P1.Y = CInt(Remainder(3))
                            Load_Manual_Config.Main_Loc = P1
                        ElseIf Remainder.Length >= 2 Then
                            S1.Width = CInt(Remainder(0))
                            S1.Height = CInt(Remainder(1))
                            Load_Manual_Config.Main_Size = S1

                        End If
                    End If
                End While
' Reached after the loop or from a failed query; an error while closing the reader is ignored so
' the connection close below still runs.
Close_Table1:
                Try
                    If Cfg_Dtl.Rdr Is Nothing = False Then
                        Cfg_Dtl.Rdr.Close()
                    End If
                Catch

                End Try
                Cfg_Dtl.Conn.Close()
            End If
            ' Runs whether or not the connection opened.
            Cfg_Dtl.Dispose()

            ' Row1 still holds the last column read from the table, so Size is reset to -1 before
            ' Row1 is reused for the default entries.
            Row1.Size = -1
            ' The LOCKED column is supplied only for application major version 10 or later; its
            ' position 0 is non-negative, so the renumbering loop after sorting rewrites it.
            If My.Application.Info.Version.Major >= 10 Then
                Dim Locked_Found As Boolean = False
                For Z = 0 To Load_Manual_Config.Man_Int_Main.Count - 1
                    If Load_Manual_Config.Man_Int_Main.Item(Z).Colname = "LOCKED" Then
                        Locked_Found = True
                    End If
                Next
                If Locked_Found = False Then
                    Row1.Colname = "LOCKED"
                    Row1.Col_loc = 0
                    Refresh_Man_Config(Load_Manual_Config.Man_Int_Main, Row1)
                End If
            End If
            ' Each default call adds the column only if no entry of that name is already in the
            ' list, so positions and widths stored in the table are kept.
            Row1.Colname = "LASTNAME"
            Row1.Col_loc = 2
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Main, Row1)
            Row1.Colname = "FIRSTNAME"
            Row1.Col_loc = 3
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Main, Row1)
            Row1.Colname = "PID"
            Row1.Col_loc = 4
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Main, Row1)
            Row1.Colname = "BIRTHDATE"
            Row1.Col_loc = 5
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Main, Row1)
            Row1.Colname = "FACILITY_ID"
            Row1.Col_loc = 6
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Main, Row1)
            Row1.Colname = "ADRESS1"
            ' From here on, Col_loc stays -1 for every later main-grid default, because only
            ' Colname changes between calls.
            Row1.Col_loc = -1
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Main, Row1)
            Row1.Colname = "ADRESS2"
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Main, Row1)
            Row1.Colname = "CITY"
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Main, Row1)
            Row1.Colname = "STATE"
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Main, Row1)
            Row1.Colname = "ZIP"
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Main, Row1)
            Row1.Colname = "PHONE"
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Main, Row1)
            Row1.Colname = "BIRTHNAME"
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Main, Row1)
            Row1.Colname = "LOC"
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Main, Row1)
            Row1.Colname = "LANGUAGE"
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Main, Row1)
            Row1.Colname = "COMMENT"
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Main, Row1)
            Row1.Colname = "OTHER_INFO"
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Main, Row1)
            Row1.Colname = "ALLERGIES"
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Main, Row1)
            Row1.Colname = "SEX"
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Main, Row1)
            Row1.Colname = "DIAGNOSIS"
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Main, Row1)
            Row1.Colname = "PATIENT_DOCTOR"
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Main, Row1)
            Row1.Colname = "LAST_DISP_DATE"
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Main, Row1)
            Row1.Colname = "INTAKE_TIMES"
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Main, Row1)
            Row1.Colname = "CUSTOM_SET"
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Main, Row1)
            Row1.Colname = "SUSPEND"
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Main, Row1)
            Row1.Colname = "LAST_IMPORT_DATE"
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Main, Row1)
            Row1.Colname = "CONFIG_NAME"
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Main, Row1)
            Row1.Colname = "CONFIG_NAME"
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Main, Row1)
            Row1.Colname = "ADDINFO"
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Main, Row1)
            ' The sort uses the comparison that GridView_Struc itself defines.
            Load_Manual_Config.Man_Int_Main.Sort()

            ' Renumbers positions to match list order: an entry at index 2 carrying position 7 is
            ' rewritten as 3, while entries with negative positions are left alone. Passing True
            ' makes Refresh_Man_Config overwrite the matching entry in place instead of skipping
            ' it.
            For Z = 0 To Load_Manual_Config.Man_Int_Main.Count - 1
                If Load_Manual_Config.Man_Int_Main.Item(Z).Col_loc >= 0 And Load_Manual_Config.Man_Int_Main.Item(Z).Col_loc <> Z + 1 Then
                    Row1 = Load_Manual_Config.Man_Int_Main.Item(Z)
                    Row1.Col_loc = Z + 1
                    Refresh_Man_Config(Load_Manual_Config.Man_Int_Main, Row1, True)
                End If
            Next

            ' Medication grid defaults: the first seven columns get positions 1 to 7, and from
            ' ON_HOLD on every column carries position -1 because only the name changes.
            Row1.Colname = "NDC"
            Row1.Size = -1
            Row1.Col_loc = 1
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Meds, Row1)
            Row1.Colname = "RXNAME"
            Row1.Col_loc = 2
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Meds, Row1)
            Row1.Colname = "DRUG_FORM"
            Row1.Col_loc = 3
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Meds, Row1)
            Row1.Colname = "DESCRIPTION"
            Row1.Col_loc = 4
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Meds, Row1)
            Row1.Colname = "RXNO"
            Row1.Col_loc = 5
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Meds, Row1)
            Row1.Colname = "PRESCRIBER"
            Row1.Col_loc = 6
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Meds, Row1)
            Row1.Colname = "INSTRUCTIONS"
            Row1.Col_loc = 7
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Meds, Row1)
            Row1.Colname = "ON_HOLD"
            Row1.Col_loc = -1
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Meds, Row1)
            Row1.Colname = "MANUFACTURER"
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Meds, Row1)
            Row1.Colname = "REPEATABILITY"
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Meds, Row1)
            Row1.Colname = "INTAKE_TIME"
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Meds, Row1)
            Row1.Colname = "BRAND_NAME"
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Meds, Row1)
            Row1.Colname = "PRN_QTY"
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Meds, Row1)
            Row1.Colname = "HOLD_DATE"
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Meds, Row1)
            Row1.Colname = "IMPRINT"
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Meds, Row1)
            Row1.Colname = "GENERIC_NAME"
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Meds, Row1)
            Row1.Colname = "MAIN_INDICATION"
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Meds, Row1)
            Row1.Colname = "PILL_NO"
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Meds, Row1)
            Row1.Colname = "RX_BATCH"
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Meds, Row1)
            Row1.Colname = "RX_EXPIRY"
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Meds, Row1)
            ' Sorted and renumbered the same way as the main grid.
            Load_Manual_Config.Man_Int_Meds.Sort()

            For Z = 0 To Load_Manual_Config.Man_Int_Meds.Count - 1
                If Load_Manual_Config.Man_Int_Meds.Item(Z).Col_loc >= 0 And Load_Manual_Config.Man_Int_Meds.Item(Z).Col_loc <> Z + 1 Then
                    Row1 = Load_Manual_Config.Man_Int_Meds.Item(Z)
                    Row1.Col_loc = Z + 1
                    Refresh_Man_Config(Load_Manual_Config.Man_Int_Meds, Row1, True)
                End If
            Next

            ' Print-selection defaults use width 0. The first five get position -1 and the last
            ' five get positions 1 to 5; this list is not sorted or renumbered.
            Row1.Col_loc = -1
            Row1.Size = 0

            Row1.Colname = "LOC"
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Prt_Sel, Row1)
            Row1.Colname = "SEX"
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Prt_Sel, Row1)
            Row1.Colname = "PATIENT_DOCTOR"
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Prt_Sel, Row1)
            Row1.Colname = "BIRTHNAME"
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Prt_Sel, Row1)
            Row1.Colname = "LAST_DISP_DATE"
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Prt_Sel, Row1)
            Row1.Colname = "LASTNAME"
            Row1.Col_loc = 1
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Prt_Sel, Row1)
            Row1.Colname = "FIRSTNAME"
            Row1.Col_loc = 2
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Prt_Sel, Row1)
            Row1.Colname = "PID"
            Row1.Col_loc = 3
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Prt_Sel, Row1)
            Row1.Colname = "BIRTHDATE"
            Row1.Col_loc = 4
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Prt_Sel, Row1)
            Row1.Colname = "FACILITY_ID"
            Row1.Col_loc = 5
            Refresh_Man_Config(Load_Manual_Config.Man_Int_Prt_Sel, Row1)


        Catch ex As Exception
            ' The stack trace is built with file information, so Send_Error receives source
            ' locations along with the message and the last command text.
            Dim st2 As New StackTrace(ex, True)
            Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, Cfg_Dtl.Cmd.CommandText, ex.Message, st2)
            ' Dispose closes the reader and the connection too.
            Cfg_Dtl.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Merges one column entry into a list by exact, case-sensitive column name. The first matching
    ''' entry ends the search and is swapped for Man1 only when Replace is True; otherwise the list
    ''' is left unchanged. With no match, Man1 is appended at the end.
    ''' </summary>
    Public Sub Refresh_Man_Config(ByRef Man_Cfg As List(Of GridView_Struc), ByVal Man1 As GridView_Struc, Optional ByVal Replace As Boolean = False)

        For I = 0 To Man_Cfg.Count - 1
            If Man_Cfg.Item(I).Colname = Man1.Colname Then
                If Replace = True Then
                    ' Removing and inserting at the same index keeps the entry's place in the
                    ' list, which the renumbering loops depend on.
                    Man_Cfg.RemoveAt(I)
                    Man_Cfg.Insert(I, Man1)
                End If
                Exit Sub

            End If

        Next

        Man_Cfg.Add(Man1)

    End Sub

    ''' <summary>
    ''' A port of -1 selects the port from MySQL_Auth, so callers can target another server's
    ''' configuration by passing a port.
    ''' </summary>
    Public Sub Adjust_Expiry_Config(Optional ByVal PortNo As Integer = -1)
        If PortNo = -1 Then
            PortNo = MySQL_Auth.Port
        End If

        Dim Del_Cmds As New List(Of String)
        Dim FullCfg As Full_Config_Struc
        ' Exec_Load_Config fills FullCfg for the chosen port; the loop below reads its Std list.
        Call Exec_Load_Config(FullCfg, True, False, False, False, PortNo)

        Dim CfgNos As New List(Of Cfg_Mgr_Struc)
        ' The config list supplies the number for each configuration name, which is needed because
        ' the CONFIG rows are keyed by CONFIG_NO.
        CfgNos.AddRange(Get_Config_List(PortNo))
        Dim CfgNo As Integer
        For I = 0 To FullCfg.Std.Count - 1
            ' Names are compared trimmed and upper-cased. If several entries match, the last one's
            ' number is kept; if none matches, CfgNo stays 0.
            CfgNo = 0
            For G = 0 To CfgNos.Count - 1
                If CfgNos.Item(G).Cfg_Name.ToUpper.Trim = FullCfg.Std.Item(I).Config_Name.ToUpper.Trim Then
                    CfgNo = CfgNos.Item(G).Cfg_No
                End If
            Next
            ' All four conditions must hold. For example, a configuration numbered 3 with header
            ' and cell expiry both "BOTH" and both periods 0 queues four deletes, such as "DELETE
            ' FROM CONFIG WHERE ITEM = 'EXPIRYPERIOD' AND CONFIG_NO = 3".
            If FullCfg.Std.Item(I).Expiry_On_HDR = "BOTH" And FullCfg.Std.Item(I).Expiry_Period = 0 And FullCfg.Std.Item(I).Expiry_Within_cell = "BOTH" And FullCfg.Std.Item(I).Expiry_Period_PRN = 0 Then
                Del_Cmds.Add("DELETE FROM CONFIG WHERE ITEM = 'EXPIRY ON HDR' AND CONFIG_NO = " & CfgNo.ToString)
                Del_Cmds.Add("DELETE FROM CONFIG WHERE ITEM = 'EXPIRYPERIOD' AND CONFIG_NO = " & CfgNo.ToString)
                Del_Cmds.Add("DELETE FROM CONFIG WHERE ITEM = 'EXPIRYINCELLS' AND CONFIG_NO = " & CfgNo.ToString)
                Del_Cmds.Add("DELETE FROM CONFIG WHERE ITEM = 'EXPIRY PERIOD PRN' AND CONFIG_NO = " & CfgNo.ToString)
            End If
        Next

        ' No connection is opened when no configuration qualified.
        If Del_Cmds.Count > 0 Then
            Dim DelModByeBye As New SQL_Connectors(1)
            ' One connection runs all queued deletes; each failure is logged and the loop goes on
            ' to the next command.
            If OpenConnection_Port(DelModByeBye.Conn, Config_DataBase, PortNo) = True Then
                For I = 0 To Del_Cmds.Count - 1
                    DelModByeBye.Cmd.CommandText = Del_Cmds.Item(I)
                    Try
                        DelModByeBye.Cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, DelModByeBye.Cmd.CommandText, ex.Message)
                    End Try
                Next
                DelModByeBye.Conn.Close()
            End If
            ' Runs whether or not the port connection opened.
            DelModByeBye.Dispose()
        End If

    End Sub

End Class
