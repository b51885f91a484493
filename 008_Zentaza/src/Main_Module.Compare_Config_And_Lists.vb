' Each Compare_ routine takes one setting's initial value, new value and usually its default, and
' decides whether the setting needs no action, an UPDATE/INSERT, or a DELETE. The decision is
' written as SQL text into a Save_Config_Struc, which is appended to the shared Save_Cfg_Cmds
' list; most routines also append a Config_Change_Struct with old and new values to
' Config_Change_List. UPDATE or INSERT is chosen by whether the item already appears in in-memory
' lists such as Config.Std.Item_List, Facilities, Full_Cfg.HL7, Config.Common.SIGS or Prescribers.
' Every call bumps the shared Compare_Count, and none of the statements is executed here.
Imports System.Data.SqlClient
Imports System.Data.SQLite
Imports Microsoft.VisualBasic.FileIO.FileSystem

Imports Common.DAL
Imports Common.Non_SQL
Imports Common.My_General_Functions
Imports Common.DatabaseIO

Partial Module Main_Module

    ''' <summary>
    ''' Index -99 means no index was given. Search_Param, when non-empty, is the key checked against
    ''' Config.Std.Item_List, while Item is still what is written to the ITEM column. Example: Init
    ''' 5, New 7, Default 0, integer item present, gives "UPDATE CONFIG SET VALUEINT = 7 WHERE ITEM
    ''' = '...' AND CONFIG_NO = " followed by Curr_Cfg_No.
    ''' </summary>
    Public Sub Compare_Config(ByVal Init_Val_Str As Object, ByVal Item As String, ByVal New_Val_Str As Object, ByVal Default_Val As Object, Optional ByVal Index As Integer = -99, Optional ByVal Search_Param As String = "")

        ' Counted on every call, including calls that end up recording nothing.
        Compare_Count += 1

        ' Compares the config values to see if anything changed so that we can then save/delete them, if needed

        Dim Save_Action As String = ""
        Dim Config_Struc As Save_Config_Struc
        Dim Change_Struct As Config_Change_Struct
        Dim Item_Found As Boolean = False

        Config_Struc.ITEM = Item

        Config_Struc.Local_Or_Server = "S"c

        ' All three statements start empty, so only the one chosen below carries text.
        Config_Struc.Upd_Stmt = ""
        Config_Struc.Insert_Stmt = ""
        Config_Struc.Del_Stmt = ""

        Change_Struct.Component = "CONFIG"
        Change_Struct.Sub_Component = ""
        Change_Struct.Field = Item
        Change_Struct.Old_Value = CStr(Init_Val_Str)
        Change_Struct.New_Value = CStr(New_Val_Str)

        If Search_Param = "" Then
            Search_Param = Item
        End If
        For item_index = 0 To Config.Std.Item_List.Count - 1
            If Config.Std.Item_List(item_index) = Search_Param Then
                Item_Found = True
                Exit For
            End If
        Next

        ' The default check runs first and compares ToString forms, so Integer 0 and String "0"
        ' match. A new value equal to the default always takes the delete path, and nothing is
        ' recorded if the item is not stored.
        If New_Val_Str.ToString = Default_Val.ToString Then
            Save_Action = "D"
        ElseIf Init_Val_Str Is Nothing Then
            Save_Action = "U"
        Else
            ' Late-bound comparison of two Objects; when they are equal, Save_Action stays empty
            ' and nothing is added to either list.
            If New_Val_Str <> Init_Val_Str Then
                Save_Action = "U"
            End If
        End If

        If Save_Action = "U" Then
            ' The runtime type of the initial value picks the column. A Nothing initial value is
            ' never TypeOf Integer, so a first-time setting always goes to the VALUECHAR branch.
            If TypeOf Init_Val_Str Is Integer Then
                If Item_Found Then
                    ' CInt requires the new value to be convertible to Integer; a non-numeric
                    ' value raises a cast exception before anything is queued.
                    Config_Struc.Upd_Stmt = "UPDATE CONFIG SET VALUEINT = " & CInt(New_Val_Str).ToString & " WHERE ITEM = '" & Replace(Item, "'", "''") & "' AND CONFIG_NO = " & Curr_Cfg_No.ToString
                Else
                    Config_Struc.Insert_Stmt = "INSERT INTO CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES ('" & Replace(Item, "'", "''") & "',''," _
                                                    & CInt(New_Val_Str).ToString & ",'N'," & Curr_Cfg_No.ToString & ")"
                End If
            Else
                If Item_Found Then
                    Config_Struc.Upd_Stmt = "UPDATE CONFIG SET VALUECHAR = '" & New_Val_Str.ToString.Replace("'", "''") & "' WHERE ITEM = '" & Replace(Item, "'", "''") & "' AND CONFIG_NO = " & Curr_Cfg_No.ToString
                    ' A real index narrows the update to the single row whose VALUEINT holds it,
                    ' for items stored as several rows.
                    If Index > -99 Then
                        Config_Struc.Upd_Stmt &= " AND VALUEINT = " & Index.ToString
                    End If

                Else
                    ' An inserted text item with no index gets 0 in VALUEINT.
                    If Index = -99 Then
                        Index = 0
                    End If
                    Config_Struc.Insert_Stmt = "INSERT INTO CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES ('" & Replace(Item, "'", "''") & "','" _
                                                    & New_Val_Str.ToString.Replace("'", "''") & "'," & Index.ToString & ",'N'," & Curr_Cfg_No.ToString & ")"
                End If
            End If
            Save_Cfg_Cmds.Add(Config_Struc)
            Config_Change_List.Add(Change_Struct)
        ElseIf Save_Action = "D" Then
            ' Deleting is only meaningful for a stored item, so an unknown item at its default
            ' produces no command and no change entry.
            If Item_Found Then
                Config_Struc.Del_Stmt = "DELETE FROM CONFIG WHERE ITEM = '" & Replace(Item, "'", "''") & "' AND CONFIG_NO = " & Curr_Cfg_No.ToString
                If TypeOf Init_Val_Str Is Integer Then
                    ' The VALUEINT filter is added only when the old value differs from the
                    ' default. Example: Init 3, Default 0 appends " AND VALUEINT = 3"; Init 0
                    ' deletes every row of the item for this config number.
                    If Init_Val_Str.ToString <> Default_Val.ToString Then
                        Config_Struc.Del_Stmt &= " AND VALUEINT = " & Init_Val_Str.ToString
                    End If
                Else
                    If Index > -99 Then
                        Config_Struc.Del_Stmt &= " AND VALUEINT = " & Index.ToString
                    End If
                End If
                Save_Cfg_Cmds.Add(Config_Struc)
                Config_Change_List.Add(Change_Struct)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The new value comes first here, unlike Compare_Config. FAC_ID is matched to Facility_ID to
    ''' get Fac_No, which becomes VALUEINT; with no matching facility, Fac stays 0 and Item_Found
    ''' stays False, so an INSERT with VALUEINT 0 results.
    ''' </summary>
    Public Sub Compare_Facilities(ByVal New_Val_Str As Object, ByVal Item As String, ByVal Init_Val_Str As Object, ByVal Default_Value As Object, ByVal FAC_ID As String)

        Compare_Count += 1

        ' Compares the config values to see if anything changed so that we can then save/edit/delete them, if needed

        Dim Save_Action As String = ""
        Dim Config_Struc As Save_Config_Struc
        Dim Change_Struct As Config_Change_Struct
        Dim Item_Found As Boolean = False

        Config_Struc.ITEM = Item

        Config_Struc.Local_Or_Server = "S"c

        Config_Struc.Upd_Stmt = ""
        Config_Struc.Insert_Stmt = ""
        Config_Struc.Del_Stmt = ""

        Dim Fac As Integer = 0

        Change_Struct.Component = "FACILITIES"
        Change_Struct.Sub_Component = FAC_ID
        Change_Struct.Field = Item
        Change_Struct.Old_Value = CStr(Init_Val_Str)
        Change_Struct.New_Value = CStr(New_Val_Str)

        ' The outer loop does not stop at the first match. Exit For leaves only the item loop, so
        ' if IDs repeat, the last matching facility's Fac_No is used.
        For index = 0 To Facilities.Count - 1
            If Facilities(index).Facility_ID = FAC_ID Then
                Fac = Facilities(index).Fac_No
                For item_index = 0 To Facilities(index).Item_List.Count - 1
                    If Facilities(index).Item_List(item_index) = Item Then
                        Item_Found = True
                        Exit For
                    End If
                Next
            End If
        Next

        ' Same three-way decision as Compare_Config: default means delete, no initial value means
        ' write, otherwise write only on change.
        If New_Val_Str.ToString = Default_Value.ToString Then
            Save_Action = "D"
        ElseIf Init_Val_Str Is Nothing Then
            Save_Action = "U"
        Else
            If New_Val_Str <> Init_Val_Str Then
                Save_Action = "U"
            End If
        End If

        If Save_Action = "U" Then
            If Item_Found Then
                ' Facility values are always stored as text in VALUECHAR, with the facility number
                ' in VALUEINT as the row key.
                Config_Struc.Upd_Stmt = "UPDATE FACILITIES SET VALUECHAR = '" & New_Val_Str.ToString.Replace("'", "''") & "' WHERE ITEM = '" & Replace(Item, "'", "''") & "' AND VALUEINT = " & Fac.ToString
            Else
                Config_Struc.Insert_Stmt = "INSERT INTO FACILITIES (ITEM, VALUECHAR, VALUEINT) VALUES ('" & Replace(Item, "'", "''") & "','" _
                    & New_Val_Str.ToString.Replace("'", "''") & "'," & Fac.ToString & ")"
            End If
            Save_Cfg_Cmds.Add(Config_Struc)
            Config_Change_List.Add(Change_Struct)
        ElseIf Save_Action = "D" Then
            If Item_Found Then
                Config_Struc.Del_Stmt = "DELETE FROM FACILITIES WHERE ITEM = '" & Replace(Item, "'", "''") & "' AND VALUEINT = " & Fac.ToString
                Save_Cfg_Cmds.Add(Config_Struc)
                Config_Change_List.Add(Change_Struct)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Item_Found here only says that an HL7 facility with this index exists, not that this item is
    ''' stored. There is no delete branch, so a new value equal to the default records nothing.
    ''' </summary>
    Public Sub Compare_HL7_Facility(ByVal New_Val_Str As Object, ByVal Item As String, ByVal Init_Val_Str As Object, ByVal Default_Value As Object, ByVal FAC_No As Integer)

        Compare_Count += 1

        Dim Save_Action As String = ""
        Dim Config_Struc As Save_Config_Struc
        Dim Change_Struct As Config_Change_Struct
        Dim Item_Found As Boolean = False

        Config_Struc.ITEM = Item

        Config_Struc.Local_Or_Server = "S"c

        Config_Struc.Upd_Stmt = ""
        Config_Struc.Insert_Stmt = ""
        Config_Struc.Del_Stmt = ""

        ' The text before the first "|" in the new value labels the change entry.
        Dim HL7_Facility() As String = Split(CStr(New_Val_Str), "|")

        Change_Struct.Component = "HL7 FACILITIES"
        Change_Struct.Sub_Component = HL7_Facility(0)
        Change_Struct.Field = Item
        Change_Struct.Old_Value = CStr(Init_Val_Str)
        Change_Struct.New_Value = CStr(New_Val_Str)

        For index = 0 To Full_Cfg.HL7.Facilities.Count - 1
            If Full_Cfg.HL7.Facilities(index).Facility_Index = FAC_No Then
                Item_Found = True
            End If
        Next

        ' A "D" result falls through the If below without any action.
        If New_Val_Str.ToString = Default_Value.ToString Then
            Save_Action = "D"
        ElseIf Init_Val_Str Is Nothing Then
            Save_Action = "U"
        Else
            If New_Val_Str <> Init_Val_Str Then
                Save_Action = "U"
            End If
        End If

        If Save_Action = "U" Then
            If Item_Found Then
                ' HL7 facility settings live in CMN_CONFIG, keyed by ITEM plus the facility number
                ' in VALUEINT.
                Config_Struc.Upd_Stmt = "UPDATE CMN_CONFIG SET VALUECHAR = '" & New_Val_Str.ToString.Replace("'", "''") & "' WHERE ITEM = '" & Replace(Item, "'", "''") & "' AND VALUEINT = " & FAC_No.ToString
            Else
                Config_Struc.Insert_Stmt = "INSERT INTO CMN_CONFIG (ITEM, VALUECHAR, VALUEINT) VALUES ('" & Replace(Item, "'", "''") & "','" _
                                                & New_Val_Str.ToString.Replace("'", "''") & "'," & FAC_No.ToString & ")"
            End If
            Save_Cfg_Cmds.Add(Config_Struc)
            Config_Change_List.Add(Change_Struct)
        End If

    End Sub

    ''' <summary>
    ''' Same shape as Compare_HL7_Facility, but existence is checked against Full_Cfg.HL7.Stores,
    ''' matching each store's Facility_Index with Store_No.
    ''' </summary>
    Public Sub Compare_HL7_Stores(ByVal New_Val_Str As Object, ByVal Item As String, ByVal Init_Val_Str As Object, ByVal Default_Value As Object, ByVal Store_No As Integer)
        Compare_Count += 1

        Dim Save_Action As String = ""
        Dim Config_Struc As Save_Config_Struc
        Dim Change_Struct As Config_Change_Struct
        Dim Item_Found As Boolean = False

        Config_Struc.ITEM = Item

        Config_Struc.Local_Or_Server = "S"c

        Config_Struc.Upd_Stmt = ""
        Config_Struc.Insert_Stmt = ""
        Config_Struc.Del_Stmt = ""

        ' The first "|" field of the new value becomes the change entry's Sub_Component.
        Dim HL7_Store() As String = Split(CStr(New_Val_Str), "|")

        Change_Struct.Component = "HL7 STORES"
        Change_Struct.Sub_Component = HL7_Store(0)
        Change_Struct.Field = Item
        Change_Struct.Old_Value = CStr(Init_Val_Str)
        Change_Struct.New_Value = CStr(New_Val_Str)

        For index = 0 To Full_Cfg.HL7.Stores.Count - 1
            If Full_Cfg.HL7.Stores(index).Facility_Index = Store_No Then
                Item_Found = True
            End If
        Next
        ' As in the facility variant, a value equal to the default sets "D", which nothing below
        ' acts on.
        If New_Val_Str.ToString = Default_Value.ToString Then
            Save_Action = "D"
        ElseIf Init_Val_Str Is Nothing Then
            Save_Action = "U"
        Else
            If New_Val_Str <> Init_Val_Str Then
                Save_Action = "U"
            End If
        End If

        If Save_Action = "U" Then
            If Item_Found Then
                Config_Struc.Upd_Stmt = "UPDATE CMN_CONFIG SET VALUECHAR = '" & New_Val_Str.ToString.Replace("'", "''") & "' WHERE ITEM = '" & Replace(Item, "'", "''") & "' AND VALUEINT = " & Store_No.ToString
            Else
                Config_Struc.Insert_Stmt = "INSERT INTO CMN_CONFIG (ITEM, VALUECHAR, VALUEINT) VALUES ('" & Replace(Item, "'", "''") & "','" _
                                                & New_Val_Str.ToString.Replace("'", "''") & "'," & Store_No.ToString & ")"
            End If
            Save_Cfg_Cmds.Add(Config_Struc)
            Config_Change_List.Add(Change_Struct)
        End If
    End Sub

    ''' <summary>
    ''' SIGS have no default, no delete and no change-list entry; only a changed value queues a
    ''' command.
    ''' </summary>
    Public Sub Compare_SIGS(ByVal Init_Val_Str As String, ByVal Item As String, ByVal New_Val_Str As String, ByVal Index As Integer)

        Compare_Count += 1

        Dim Config_Struc As Save_Config_Struc
        Dim Item_Found As Boolean = False

        Config_Struc.ITEM = Item

        Config_Struc.Local_Or_Server = "S"c

        Config_Struc.Upd_Stmt = ""
        Config_Struc.Insert_Stmt = ""
        Config_Struc.Del_Stmt = ""


        For SIGS_Index = 0 To Config.Common.SIGS.Count - 1
            Dim Temp_SIGS As SIGS_Struc = Config.Common.SIGS(SIGS_Index)
            ' Existence is decided by comparing SIG_No and Index as text, and the loop keeps
            ' scanning after a match.
            If Temp_SIGS.SIG_No.ToString = Index.ToString Then
                Item_Found = True
            End If
        Next

        If New_Val_Str <> Init_Val_Str Then
            If Item_Found Then
                ' The row is found by SIG name and its previous VALUE rather than by number, so
                ' the old value must still be the stored text for the update to hit it.
                Config_Struc.Upd_Stmt = "UPDATE SIGS SET VALUE = '" & New_Val_Str.ToString.Replace("'", "''") & "' WHERE UPPER(SIG) = '" & Replace(Item, "'", "''") & "' AND VALUE = '" & Replace(Init_Val_Str, "'", "''") & "'"
            Else
                ' Inserted SIG names are upper-cased, matching the UPPER(SIG) comparison used by
                ' updates.
                Config_Struc.Insert_Stmt = "INSERT INTO SIGS (SIG, VALUE) VALUES ('" & Item.ToUpper().Replace("'", "''") & "','" _
                                                & New_Val_Str.ToString.Replace("'", "''") & "')"
            End If
            Save_Cfg_Cmds.Add(Config_Struc)
        End If

    End Sub

    ''' <summary>
    ''' Index is the prescriber ID, used both to find the prescriber and as VALUEINT. The change
    ''' entry's Sub_Component starts as the ID text and becomes "LastName, FirstName" when a
    ''' matching prescriber is found.
    ''' </summary>
    Public Sub Compare_Prescribers(ByVal Init_Val_Str As String, ByVal Item As String, ByVal New_Val_Str As String, ByVal Index As Integer, ByVal Default_Value As String)
        Compare_Count += 1

        Dim Save_Action As String = ""
        Dim Config_Struc As Save_Config_Struc
        Dim Change_Struct As Config_Change_Struct
        Dim Item_Found As Boolean = False

        Config_Struc.ITEM = Item

        Config_Struc.Local_Or_Server = "S"c

        Config_Struc.Upd_Stmt = ""
        Config_Struc.Insert_Stmt = ""
        Config_Struc.Del_Stmt = ""

        Change_Struct.Component = "PRESCRIBERS"
        Change_Struct.Sub_Component = Index.ToString
        Change_Struct.Field = Item
        Change_Struct.Old_Value = Init_Val_Str
        Change_Struct.New_Value = New_Val_Str

        For presc_index = 0 To Prescribers.Count - 1
            If Prescribers(presc_index).Presc_ID = Index Then
                Change_Struct.Sub_Component = Prescribers(presc_index).Prescriber_LastName & ", " & Prescribers(presc_index).Prescriber_FirstName
                ' No Exit For, so every entry is scanned; Item_Found just ends True if any entry
                ' equals Item.
                For item_index = 0 To Prescribers(presc_index).Item_List.Count - 1
                    If Prescribers(presc_index).Item_List(item_index) = Item Then
                        Item_Found = True
                    End If
                Next
            End If
        Next

        ' Parameters are Strings here, so the default check is a plain text comparison.
        If New_Val_Str.ToString = Default_Value.ToString Then
            Save_Action = "D"
        ElseIf Init_Val_Str Is Nothing Then
            Save_Action = "U"
        Else
            If New_Val_Str <> Init_Val_Str Then
                Save_Action = "U"
            End If
        End If

        If Save_Action = "U" Then
            If Item_Found Then
                Config_Struc.Upd_Stmt = "UPDATE PRESCRIBERS SET VALUECHAR = '" & New_Val_Str.ToString.Replace("'", "''") & "' WHERE ITEM = '" & Replace(Item, "'", "''") & "' AND VALUEINT = " & Index.ToString
            Else
                Config_Struc.Insert_Stmt = "INSERT INTO PRESCRIBERS (ITEM, VALUECHAR, VALUEINT) VALUES ('" & Replace(Item, "'", "''") & "','" _
                    & New_Val_Str.ToString.Replace("'", "''") & "'," & Index.ToString & ")"
            End If
            Save_Cfg_Cmds.Add(Config_Struc)
            Config_Change_List.Add(Change_Struct)
        ElseIf Save_Action = "D" Then
            If Item_Found Then
                ' As with facilities, only a stored item produces a delete, removing the row for
                ' this prescriber's ID.
                Config_Struc.Del_Stmt = "DELETE FROM PRESCRIBERS WHERE ITEM = '" & Replace(Item, "'", "''") & "' AND VALUEINT = " & Index.ToString
                Save_Cfg_Cmds.Add(Config_Struc)
                Config_Change_List.Add(Change_Struct)
            End If
        End If

    End Sub

End Module
