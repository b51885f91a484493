' Turns edited configuration values into queued SQL statements and readable change records. Each
' Compare_* method is called once per setting with its initial, new and default values. It bumps
' the shared Compare_Count and picks a delete, update or insert. It then appends a
' Save_Config_Struc holding the statement text to Save_Cfg_Cmds and a Config_Change_Struct to
' Config_Change_List. The language, drug form, abbreviation and color set methods only build
' change records, diffing fields by reflection or by pipe-delimited parts; color set records go to
' Color_Set_Change_List instead.
Imports System.Drawing.Printing
Imports System.Data.SQLite
Imports System.ComponentModel
Imports Common.Non_SQL

Partial Module Main_Module

    ''' <summary>
    ''' Receives only the records built by Compare_Color_Set_Change, kept apart from
    ''' Config_Change_List; nothing in this module clears it.
    ''' </summary>
    Public Color_Set_Change_List As New List(Of Config_Change_Struct)

    ''' <summary>
    ''' The new value comes first here, then the item, then the initial value, whereas the other
    ''' Compare_* methods take the initial value first; swapping them silently inverts the decision.
    ''' Store_Ix indexes Config.Common.Pharm_Info and selects the STORE_NO written into every
    ''' statement.
    ''' </summary>
    Public Sub Compare_Pharm_Info(New_Val_Str As Object, Item As String, Init_Val_Str As Object, Default_Val As Object, Store_Ix As Int32)
        ' Compare_Count counts calls, not changes; every Compare_* method bumps it on entry except
        ' Compare_Color_Set_Change.
        Compare_Count = Compare_Count + 1
        Dim Upd_Type As String = ""
        Dim Cfg_Save_Rec As New Save_Config_Struc
        Dim Config_Change_Rec As Config_Change_Struct
        Dim In_Item_List As Boolean = False
        Cfg_Save_Rec.ITEM = Item
        ' "S" tags the record for the consumer of Save_Cfg_Cmds; printer records use "P" and local
        ' ones use "L".
        Cfg_Save_Rec.Local_Or_Server = "S"
        Cfg_Save_Rec.Upd_Stmt = ""
        Cfg_Save_Rec.Insert_Stmt = ""
        Cfg_Save_Rec.Del_Stmt = ""

        Config_Change_Rec.Component = "PHARM INFO"
        Config_Change_Rec.Sub_Component = Config.Common.Pharm_Info(Store_Ix).Pharm_Name
        Config_Change_Rec.Field = Item
        Config_Change_Rec.Old_Value = Init_Val_Str
        Config_Change_Rec.New_Value = New_Val_Str

        ' Whether Item is in this store's Item_list decides between an UPDATE of an existing
        ' STORES row and an INSERT of a new one; the loop keeps scanning after a match, which
        ' costs only time.
        For I = 0 To (Config.Common.Pharm_Info(Store_Ix).Item_list.Count - 1)
            If Config.Common.Pharm_Info(Store_Ix).Item_list(I) = Item Then
                In_Item_List = True
            End If
        Next
        ' A new value whose text equals the default becomes "D" even when unchanged, a missing
        ' initial value forces "U", any other difference is "U", and equal values leave Upd_Type
        ' empty so nothing is queued. Example: default 0, initial 5, new 0 gives "D"; initial 5,
        ' new 7 gives "U". New_Val_Str and Default_Val must not be Nothing, since ToString is
        ' called on both.
        If New_Val_Str.ToString = Default_Val.ToString Then
            Upd_Type = "D"
        ElseIf Init_Val_Str Is Nothing Then
            Upd_Type = "U"
        ElseIf New_Val_Str <> Init_Val_Str Then
            Upd_Type = "U"
        End If
        If Upd_Type = "U" Then

            ' The type of the initial value, not the new one, picks the column: when Init_Val_Str
            ' is Nothing this test is False, so the new value goes to VALUECHAR even if it is
            ' numeric.
            If TypeOf Init_Val_Str Is Integer Then
                ' this saves the store item as common data
                If In_Item_List Then
                    Cfg_Save_Rec.Upd_Stmt = "UPDATE STORES Set VALUEINT = " & Sql_Int(New_Val_Str) & " WHERE ITEM = '" & Sql_Text(Item) & "' AND STORE_NO = " & Config.Common.Pharm_Info(Store_Ix).Pharm_No.ToString
                Else
                    ' Integer settings get an empty VALUECHAR alongside the number.
                    Cfg_Save_Rec.Insert_Stmt = "INSERT INTO STORES (ITEM, VALUECHAR, VALUEINT, STORE_NO) VALUES (" & "'" & Sql_Text(Item) & "','',"  &
                    Sql_Int(New_Val_Str) & "," & Config.Common.Pharm_Info(Store_Ix).Pharm_No.ToString & ")"

                End If
            Else

                If In_Item_List Then
                    ' Quotes inside the value are doubled inline, the same escaping Sql_Text
                    ' performs.
                    Cfg_Save_Rec.Upd_Stmt = "UPDATE STORES SET VALUECHAR = '" & New_Val_Str.ToString.Replace("'", "''") & "' WHERE ITEM = '" & Sql_Text(Item) & "' AND STORE_NO = " & Config.Common.Pharm_Info(Store_Ix).Pharm_No.ToString
                Else
                    ' this Item was added or deleted (added it back) so need to insert it into Store table
                    Cfg_Save_Rec.Insert_Stmt = "INSERT INTO STORES (ITEM, VALUECHAR, VALUEINT, STORE_NO) VALUES ('" & Sql_Text(Item) & "','" & New_Val_Str.ToString.Replace("'", "''") & "',0 ," &
                    Config.Common.Pharm_Info(Store_Ix).Pharm_No.ToString & ")"
                End If

            End If
            Save_Cfg_Cmds.Add(Cfg_Save_Rec)
            Config_Change_List.Add(Config_Change_Rec)
        ElseIf Upd_Type = "D" And In_Item_List Then
            Cfg_Save_Rec.Del_Stmt = "DELETE FROM STORES WHERE STORE_NO = " & Config.Common.Pharm_Info(Store_Ix).Pharm_No.ToString & " AND ITEM = '" & Sql_Text(Item) & "'"
            Save_Cfg_Cmds.Add(Cfg_Save_Rec)
            Config_Change_List.Add(Config_Change_Rec)
        End If
    End Sub

    ''' <summary>
    ''' Printer rows live in LCL_CONFIG, keyed by the Printer_No stored in VALUEINT. Only
    ''' non-default values have a row, so whether the initial value equals the default decides
    ''' between insert and update.
    ''' </summary>
    Public Sub Compare_Printer_Settings(Init_Val_Str As Object, Item As String, New_Val_Str As Object, Default_Val As Object, Offset_Ix As Int32)
        Compare_Count = Compare_Count + 1
        Dim Upd_Type As String = ""
        Dim Cfg_Save_Rec As New Save_Config_Struc

        Cfg_Save_Rec.ITEM = Item
        Cfg_Save_Rec.Local_Or_Server = "P"
        Cfg_Save_Rec.Upd_Stmt = ""
        Cfg_Save_Rec.Insert_Stmt = ""
        Cfg_Save_Rec.Del_Stmt = ""

        Dim Config_Change_Rec As Config_Change_Struct
        Config_Change_Rec.Component = "PRINTER SETTINGS"
        Config_Change_Rec.Sub_Component = Config.Common.Printer_List(Offset_Ix).PrinterName
        Config_Change_Rec.Field = Item
        Config_Change_Rec.Old_Value = Init_Val_Str
        Config_Change_Rec.New_Value = New_Val_Str

        ' Every branch requires a change. Example with default "A4": initial "A4", new "Letter"
        ' gives "I" because no row exists yet; initial "Letter", new "Legal" gives "U"; initial
        ' "Letter", new "A4" gives "D".
        If New_Val_Str.ToString <> Init_Val_Str And New_Val_Str = Default_Val.ToString Then
            Upd_Type = "D"
        ElseIf New_Val_Str <> Init_Val_Str And Init_Val_Str <> Default_Val.ToString Then
            Upd_Type = "U"
        ElseIf New_Val_Str <> Init_Val_Str And Init_Val_Str = Default_Val.ToString Then
            Upd_Type = "I"
        End If

        ' Returning here keeps unchanged printer settings out of both lists.
        If Upd_Type = "" Then Return
        If Upd_Type = "U" Then
            Cfg_Save_Rec.Upd_Stmt = "UPDATE LCL_CONFIG SET VALUECHAR = '" & New_Val_Str.ToString.Replace("'", "''") & "' WHERE ITEM = '" & Sql_Text(Item) &
                                    "' AND VALUEINT = " & Config.Common.Printer_List(Offset_Ix).Printer_No.ToString
        ElseIf Upd_Type = "I" Then
            ' CONFIG_NO -1 is the same value Compare_LCL_Config writes for common local rows.
            Cfg_Save_Rec.Insert_Stmt = "INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES ('" & Sql_Text(Item) & "','" & New_Val_Str.ToString.Replace("'", "''") & "'," &
                    Config.Common.Printer_List(Offset_Ix).Printer_No.ToString & ",'N',-1)"
        ElseIf Upd_Type = "D" Then
            Cfg_Save_Rec.Del_Stmt = "DELETE FROM LCL_CONFIG WHERE VALUEINT = " & Config.Common.Printer_List(Offset_Ix).Printer_No.ToString & " AND ITEM = '" & Sql_Text(Item) & "'"

        End If

        Save_Cfg_Cmds.Add(Cfg_Save_Rec)
        Config_Change_List.Add(Config_Change_Rec)
    End Sub

    ''' <summary>
    ''' An Index of -99 means no index was given. Search_Item_Arg lets the presence check in
    ''' Config.Common.Item_List use a different name from the ITEM written to the table; it defaults
    ''' to Item.
    ''' </summary>
    Public Sub Compare_Cmn_Config(Init_Val_Str As Object, Item As String, New_Val_Str As Object, Default_Val As Object, Optional Index As Integer = -99, Optional Search_Item_Arg As String = "")
        Compare_Count = Compare_Count + 1
        Dim Upd_Type As String = ""
        Dim Cfg_Save_Rec As New Save_Config_Struc
        Dim Config_Change_Rec As Config_Change_Struct
        Dim In_Item_List As Boolean = False
        Cfg_Save_Rec.ITEM = Item
        Cfg_Save_Rec.Local_Or_Server = "S"
        Cfg_Save_Rec.Upd_Stmt = ""
        Cfg_Save_Rec.Insert_Stmt = ""
        Cfg_Save_Rec.Del_Stmt = ""

        Config_Change_Rec.Component = "COMMON CONFIG"
        Config_Change_Rec.Sub_Component = ""
        Config_Change_Rec.Field = Item
        Config_Change_Rec.Old_Value = Init_Val_Str
        Config_Change_Rec.New_Value = New_Val_Str
        If Search_Item_Arg = "" Then Search_Item_Arg = Item
        ' The presence check affects only deletes; updates queue their statements whether or not
        ' the item is listed.
        For I = 0 To Config.Common.Item_List.Count - 1
            If Config.Common.Item_List(I) = Search_Item_Arg Then
                In_Item_List = True
                Exit For
            End If
        Next

        If New_Val_Str.ToString = Default_Val.ToString Then
            Upd_Type = "D"
        ElseIf Init_Val_Str Is Nothing Then
            Upd_Type = "U"
        ElseIf New_Val_Str <> Init_Val_Str Then
            Upd_Type = "U"
        End If

        If Upd_Type = "U" Then

            ' Both an UPDATE and an INSERT go into the same record here, while the store and local
            ' methods choose one by In_Item_List; which of the two runs is left to the consumer of
            ' Save_Cfg_Cmds.
            If TypeOf Init_Val_Str Is Integer Then
                Cfg_Save_Rec.Upd_Stmt = "UPDATE CMN_CONFIG SET VALUEINT = " & Sql_Int(New_Val_Str) & " WHERE ITEM = '" & Sql_Text(Item) & "'"
                Cfg_Save_Rec.Insert_Stmt = "INSERT INTO CMN_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP) VALUES (" & "'" & Sql_Text(Item) & "',''," &
                    Sql_Int(New_Val_Str) & ",'N')"
            Else ' is a string or an array
                Cfg_Save_Rec.Upd_Stmt = "UPDATE CMN_CONFIG SET VALUECHAR = '" & New_Val_Str.ToString.Replace("'", "''") & "' WHERE ITEM = '" & Sql_Text(Item) & "'"
                ' For string values, an Index above -99 narrows the update to the row whose
                ' VALUEINT holds it, and the insert stores that index in VALUEINT, or 0 when none
                ' was given. Example: Item "X" with Index 3 gives "... WHERE ITEM = 'X' AND
                ' VALUEINT = 3".
                If Index > -99 Then Cfg_Save_Rec.Upd_Stmt &= " AND VALUEINT = " & Index.ToString
                If Index = -99 Then Index = 0
                Cfg_Save_Rec.Insert_Stmt = "INSERT INTO CMN_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP) VALUES ('" & Sql_Text(Item) & "','" & New_Val_Str.ToString.Replace("'", "''") & "'," & Index.ToString & ",'N')"

            End If

            Save_Cfg_Cmds.Add(Cfg_Save_Rec)
            ' These four item names match the components reported field by field by the
            ' Compare_*_Change methods in this module, so no generic record is added for them; on
            ' delete only LANGUAGE and COLOR SET are left out.
            If Item <> "LANGUAGE" And Item <> "COLOR SET" And Item <> "DRUG FORM" And Item <> "ABBREVIATION" Then Config_Change_List.Add(Config_Change_Rec)

        ElseIf Upd_Type = "D" Then

            If In_Item_List Then
                ' Only rows with KEEP = 'N' are deleted. An integer setting is further narrowed by
                ' its old value in VALUEINT, and other settings by Index when one was given;
                ' otherwise every non-kept row for the item goes.
                Cfg_Save_Rec.Del_Stmt = "DELETE FROM CMN_CONFIG WHERE KEEP = 'N' AND ITEM = '" & Sql_Text(Item) & "'"
                If TypeOf Init_Val_Str Is Integer Then Cfg_Save_Rec.Del_Stmt = Cfg_Save_Rec.Del_Stmt & " AND VALUEINT = " & Init_Val_Str.ToString Else If Index > -99 Then Cfg_Save_Rec.Del_Stmt = Cfg_Save_Rec.Del_Stmt & " AND VALUEINT = " & Index.ToString
                Save_Cfg_Cmds.Add(Cfg_Save_Rec)
                If Item <> "LANGUAGE" And Item <> "COLOR SET" Then Config_Change_List.Add(Config_Change_Rec)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Makes the same decision and builds the same CMN_CONFIG statements as Compare_Cmn_Config, but
    ''' reports changes as "SECURITY CONFIG" and excludes no item names from the change list.
    ''' </summary>
    Public Sub Compare_Security_Config(Init_Val_Str As Object, Item As String, New_Val_Str As Object, Default_Val As Object, Optional Index As Integer = -99, Optional Search_Item_Arg As String = "")
        Compare_Count = Compare_Count + 1
        Dim Upd_Type As String = ""
        Dim Cfg_Save_Rec As New Save_Config_Struc
        Dim Config_Change_Rec As Config_Change_Struct
        Dim In_Item_List As Boolean = False
        Cfg_Save_Rec.ITEM = Item
        Cfg_Save_Rec.Local_Or_Server = "S"
        Cfg_Save_Rec.Upd_Stmt = ""
        Cfg_Save_Rec.Insert_Stmt = ""
        Cfg_Save_Rec.Del_Stmt = ""

        Config_Change_Rec.Component = "SECURITY CONFIG"
        Config_Change_Rec.Sub_Component = ""
        Config_Change_Rec.Field = Item
        Config_Change_Rec.Old_Value = Init_Val_Str
        Config_Change_Rec.New_Value = New_Val_Str
        If Search_Item_Arg = "" Then Search_Item_Arg = Item
        For I = 0 To Config.Common.Item_List.Count - 1
            If Config.Common.Item_List(I) = Search_Item_Arg Then
                In_Item_List = True
                Exit For
            End If
        Next

        If New_Val_Str.ToString = Default_Val.ToString Then
            Upd_Type = "D"
        ElseIf Init_Val_Str Is Nothing Then
            Upd_Type = "U"
        ElseIf New_Val_Str <> Init_Val_Str Then
            Upd_Type = "U"
        End If

        If Upd_Type = "U" Then

            If TypeOf Init_Val_Str Is Integer Then
                Cfg_Save_Rec.Upd_Stmt = "UPDATE CMN_CONFIG SET VALUEINT = " & Sql_Int(New_Val_Str) & " WHERE ITEM = '" & Sql_Text(Item) & "'"
                Cfg_Save_Rec.Insert_Stmt = "INSERT INTO CMN_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP) VALUES (" & "'" & Sql_Text(Item) & "',''," &
                    Sql_Int(New_Val_Str) & ",'N')"
            Else ' is a string or an array
                Cfg_Save_Rec.Upd_Stmt = "UPDATE CMN_CONFIG SET VALUECHAR = '" & New_Val_Str.ToString.Replace("'", "''") & "' WHERE ITEM = '" & Sql_Text(Item) & "'"
                If Index > -99 Then Cfg_Save_Rec.Upd_Stmt &= " AND VALUEINT = " & Index.ToString
                If Index = -99 Then Index = 0
                Cfg_Save_Rec.Insert_Stmt = "INSERT INTO CMN_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP) VALUES ('" & Sql_Text(Item) & "','" & New_Val_Str.ToString.Replace("'", "''") & "'," & Index.ToString & ",'N')"

            End If

            Save_Cfg_Cmds.Add(Cfg_Save_Rec)
            Config_Change_List.Add(Config_Change_Rec)

        ElseIf Upd_Type = "D" Then

            If In_Item_List Then
                ' Unlike the common-config delete, there is no KEEP = 'N' condition, so rows are
                ' removed whatever their KEEP value.
                Cfg_Save_Rec.Del_Stmt = "DELETE FROM CMN_CONFIG WHERE ITEM = '" & Sql_Text(Item) & "'"
                If TypeOf Init_Val_Str Is Integer Then Cfg_Save_Rec.Del_Stmt = Cfg_Save_Rec.Del_Stmt & " AND VALUEINT = " & Init_Val_Str.ToString Else If Index > -99 Then Cfg_Save_Rec.Del_Stmt = Cfg_Save_Rec.Del_Stmt & " AND VALUEINT = " & Index.ToString
                Save_Cfg_Cmds.Add(Cfg_Save_Rec)
                Config_Change_List.Add(Config_Change_Rec)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Walks the public fields of Language_Struc by reflection, so a field added to the structure
    ''' is compared without any change here. Sub_Component is taken from the old language's Full.
    ''' </summary>
    Public Sub Compare_Language_Change(Old_Lng As Language_Struc, New_Lng As Language_Struc)
        Compare_Count = Compare_Count + 1
        Dim Change_Rec As New Config_Change_Struct
        Dim Old_Val, New_Val
        Change_Rec.Component = "LANGUAGE"
        Change_Rec.Sub_Component = Old_Lng.Full
        For Each field As System.Reflection.FieldInfo In Old_Lng.GetType().GetFields()
            Old_Val = field.GetValue(Old_Lng)
            New_Val = field.GetValue(New_Lng)
            ' Arrays are compared element by element because Equals on an array tests identity.
            ' Non-array fields of the old language must not be Nothing, since GetType and Equals
            ' are called on them.
            If Not Old_Val.GetType().Name.Equals("String[]") Then
                If Not Old_Val.Equals(New_Val) Then
                    Change_Rec.Field = field.Name
                    Change_Rec.Old_Value = Old_Val.ToString
                    Change_Rec.New_Value = New_Val.ToString
                    Config_Change_List.Add(Change_Rec)
                End If
            Else ' Array - compare array values
                ' The old array's length drives the loop, so the new array needs at least as many
                ' elements; Nothing elements in the old array are skipped. A differing element is
                ' reported with its index, so a field "Labels" at index 2 becomes "Labels(2)".
                For I = 0 To Old_Val.length - 1
                    If Old_Val(I) IsNot Nothing AndAlso Not Old_Val(I).Equals(New_Val(I)) Then
                        Change_Rec.Field = field.Name & "(" & I.ToString & ")"
                        Change_Rec.Old_Value = Old_Val(I).ToString
                        Change_Rec.New_Value = New_Val(I).ToString
                        Config_Change_List.Add(Change_Rec)
                    End If
                Next
            End If

        Next
    End Sub

    ''' <summary>
    ''' Forms are pipe-delimited: part 0 is the form name, part 1 its description and part 2 the
    ''' in-pack value. The record is named after the new form's name.
    ''' </summary>
    Public Sub Compare_DrugForm_Change(Old_Form As String, New_Form As String)
        Compare_Count = Compare_Count + 1
        Dim Change_Rec As New Config_Change_Struct
        Dim Old_Form_Strs As String(), New_Form_Strs() As String
        Change_Rec.Component = "DRUG FORM"
        Old_Form_Strs = Split(Old_Form, "|")
        New_Form_Strs = Split(New_Form, "|")
        Change_Rec.Sub_Component = New_Form_Strs(0)
        ' An old string with no pipe, including an empty one (which Split turns into a single
        ' empty element), marks a newly added form and yields one record. Otherwise both strings
        ' need at least three parts, or the indexing below throws.
        If Old_Form_Strs.Length = 1 Then
            Change_Rec.Field = ""
            Change_Rec.Old_Value = ""
            Change_Rec.New_Value = "New Form !"
            Config_Change_List.Add(Change_Rec)
            Return
        End If
        ' Example: old "TAB|Tablet|30" and new "TAB|Tablets|30" add one "Desc" record, from
        ' "Tablet" to "Tablets".
        If Old_Form_Strs(1) <> New_Form_Strs(1) Then
            Change_Rec.Field = "Desc"
            Change_Rec.Old_Value = Old_Form_Strs(1)
            Change_Rec.New_Value = New_Form_Strs(1)
            Config_Change_List.Add(Change_Rec)
        End If
        If Old_Form_Strs(2) <> New_Form_Strs(2) Then
            Change_Rec.Field = "In Pack"
            Change_Rec.Old_Value = Old_Form_Strs(2)
            Change_Rec.New_Value = New_Form_Strs(2)
            Config_Change_List.Add(Change_Rec)
        End If
    End Sub

    ''' <summary>
    ''' Abbreviations are pipe-delimited as name, abbreviation, whole-words flag and first-word
    ''' flag. Unlike drug forms, the record is named from part 0 of the old string.
    ''' </summary>
    Public Sub Compare_Abbreviation_Change(Old As String, New1 As String)
        Compare_Count = Compare_Count + 1
        Dim Change_Rec As New Config_Change_Struct
        Dim Old_Strs As String(), New_Strs() As String
        Change_Rec.Component = "ABBREVIATION"
        Old_Strs = Split(Old, "|")
        New_Strs = Split(New1, "|")
        Change_Rec.Sub_Component = Old_Strs(0)
        ' Fewer than two old parts means a new entry, reported with the new abbreviation from part
        ' 1; otherwise both strings need four parts for the comparisons below.
        If Old_Strs.Length < 2 Then
            Change_Rec.Field = "New Abbreviation"
            Change_Rec.Old_Value = ""
            Change_Rec.New_Value = New_Strs(1)
            Config_Change_List.Add(Change_Rec)
            Return
        End If
        If Old_Strs(1) <> New_Strs(1) Then
            Change_Rec.Field = "Abbreviation"
            Change_Rec.Old_Value = Old_Strs(1)
            Change_Rec.New_Value = New_Strs(1)
            Config_Change_List.Add(Change_Rec)
        End If
        ' Example: old "X|Y|N|N" and new "X|Y|Y|N" produce only a "Whole Words" record.
        If Old_Strs(2) <> New_Strs(2) Then
            Change_Rec.Field = "Whole Words"
            Change_Rec.Old_Value = Old_Strs(2)
            Change_Rec.New_Value = New_Strs(2)
            Config_Change_List.Add(Change_Rec)
        End If
        If Old_Strs(3) <> New_Strs(3) Then
            Change_Rec.Field = "1st Word"
            Change_Rec.Old_Value = Old_Strs(3)
            Change_Rec.New_Value = New_Strs(3)
            Config_Change_List.Add(Change_Rec)
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the reflection walk in Compare_Language_Change without its array handling. It writes
    ''' to Color_Set_Change_List rather than Config_Change_List and does not bump Compare_Count.
    ''' </summary>
    Public Sub Compare_Color_Set_Change(Old_Colr As Color_Set_Struc, New_Colr As Color_Set_Struc)
        Dim Change_Rec As New Config_Change_Struct
        Dim Old_Val, New_Val
        Change_Rec.Component = "COLOR SET"
        Change_Rec.Sub_Component = Old_Colr.Color_Set_Name
        For Each field As System.Reflection.FieldInfo In Old_Colr.GetType().GetFields()
            Old_Val = field.GetValue(Old_Colr)
            New_Val = field.GetValue(New_Colr)
            ' Old field values must not be Nothing, as Equals is called on them.
            If Not Old_Val.Equals(New_Val) Then
                Change_Rec.Field = field.Name
                Change_Rec.Old_Value = Old_Val.ToString
                Change_Rec.New_Value = New_Val.ToString
                Color_Set_Change_List.Add(Change_Rec)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Std_Or_Common "S" targets rows of the current configuration (CONFIG_NO = Curr_Cfg_No) and
    ''' checks Config.Std.Item_List. "C" targets common rows, inserted with CONFIG_NO -1, and checks
    ''' Config.Common.Item_List.
    ''' </summary>
    Public Sub Compare_LCL_Config(Init_Val_Str As Object, Item As String, New_Val_Str As Object, Default_Val As Object, Std_Or_Common As String)
        Compare_Count = Compare_Count + 1
        Dim Upd_Type As String = ""
        Dim Cfg_Save_Rec As New Save_Config_Struc
        Dim Config_Change_Rec As Config_Change_Struct
        Dim In_Item_List As Boolean = False
        Cfg_Save_Rec.ITEM = Item
        Cfg_Save_Rec.Local_Or_Server = "L"
        Cfg_Save_Rec.Upd_Stmt = ""
        Cfg_Save_Rec.Insert_Stmt = ""
        Cfg_Save_Rec.Del_Stmt = ""

        Config_Change_Rec.Component = "LOCAL CONFIG"
        Config_Change_Rec.Sub_Component = ""
        Config_Change_Rec.Field = Item
        Config_Change_Rec.Old_Value = Init_Val_Str
        Config_Change_Rec.New_Value = New_Val_Str
        ' Any value other than "S" is checked against the common list here, but only "S" and "C"
        ' reach an update branch below; a "D" result still applies to any value.
        If Std_Or_Common = "S" Then
            For I = 0 To (Config.Std.Item_List.Count - 1)
                If Config.Std.Item_List(I) = Item Then
                    In_Item_List = True
                End If
            Next
        Else 'Common
            For I = 0 To (Config.Common.Item_List.Count - 1)
                If Config.Common.Item_List(I) = Item Then
                    In_Item_List = True
                End If
            Next
        End If
        ' Follows the same decision order as the store method: text equal to the default deletes,
        ' and a missing or different initial value updates.
        If New_Val_Str.ToString = Default_Val.ToString Then
            Upd_Type = "D"
        ElseIf Init_Val_Str Is Nothing Then
            Upd_Type = "U"
        ElseIf New_Val_Str <> Init_Val_Str Then
            Upd_Type = "U"
        End If

        If Upd_Type = "U" And Std_Or_Common = "S" Then

            If TypeOf Init_Val_Str Is Integer Then
                If In_Item_List Then
                    Cfg_Save_Rec.Upd_Stmt = "UPDATE LCL_CONFIG SET VALUEINT = " & Sql_Int(New_Val_Str) & " WHERE ITEM = '" & Sql_Text(Item) & "' AND CONFIG_NO = " & Curr_Cfg_No.ToString
                Else
                    Cfg_Save_Rec.Insert_Stmt = "INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES (" & "'" & Sql_Text(Item) & "',''," &
                        Sql_Int(New_Val_Str) & ",'N'," & Curr_Cfg_No.ToString & ")"
                End If
            Else

                If In_Item_List Then
                    Cfg_Save_Rec.Upd_Stmt = "UPDATE LCL_CONFIG SET VALUECHAR = '" & New_Val_Str.ToString.Replace("'", "''") & "' WHERE ITEM = '" & Sql_Text(Item) & "' AND CONFIG_NO = " & Curr_Cfg_No.ToString
                Else
                    Cfg_Save_Rec.Insert_Stmt = "INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES ('" & Sql_Text(Item) & "','" & New_Val_Str.ToString.Replace("'", "''") & "',0,'N'," & Curr_Cfg_No.ToString & ")"

                End If
            End If
            Save_Cfg_Cmds.Add(Cfg_Save_Rec)
            ' Sub_Component records which scope was written, "Standard" or "Common".
            Config_Change_Rec.Sub_Component = "Standard"
            Config_Change_List.Add(Config_Change_Rec)

        ElseIf Upd_Type = "U" And Std_Or_Common = "C" Then
            If TypeOf Init_Val_Str Is Integer Then
                If In_Item_List Then
                    ' Common updates filter only on ITEM, with no CONFIG_NO condition.
                    Cfg_Save_Rec.Upd_Stmt = "UPDATE LCL_CONFIG SET VALUEINT = " & Sql_Int(New_Val_Str) & " WHERE ITEM = '" & Sql_Text(Item) & "'"
                Else
                    Cfg_Save_Rec.Insert_Stmt = "INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES (" & "'" & Sql_Text(Item) & "',''," &
                        Sql_Int(New_Val_Str) & ",'N',-1)"
                End If
            Else

                If In_Item_List Then
                    Cfg_Save_Rec.Upd_Stmt = "UPDATE LCL_CONFIG SET VALUECHAR = '" & New_Val_Str.ToString.Replace("'", "''") & "' WHERE ITEM = '" & Sql_Text(Item) & "' "
                Else
                    Cfg_Save_Rec.Insert_Stmt = "INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES ('" & Sql_Text(Item) & "','" & New_Val_Str.ToString.Replace("'", "''") & "',0,'N',-1)"

                End If
            End If
            Save_Cfg_Cmds.Add(Cfg_Save_Rec)
            Config_Change_Rec.Sub_Component = "Common"
            Config_Change_List.Add(Config_Change_Rec)


        ElseIf Upd_Type = "D" Then
            If In_Item_List Then
                Cfg_Save_Rec.Del_Stmt = "DELETE FROM LCL_CONFIG WHERE ITEM = '" & Sql_Text(Item) & "'"
                ' Only the standard scope narrows the delete to the current configuration;
                ' otherwise every LCL_CONFIG row for the item is removed.
                If Std_Or_Common = "S" Then Cfg_Save_Rec.Del_Stmt = Cfg_Save_Rec.Del_Stmt & " AND CONFIG_NO = " & Curr_Cfg_No.ToString
                Config_Change_List.Add(Config_Change_Rec)
                Save_Cfg_Cmds.Add(Cfg_Save_Rec)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Doubles single quotes so the value can sit inside a quoted SQL literal, and turns Nothing
    ''' into an empty string. Example: it's becomes it''s.
    ''' </summary>
    Private Function Sql_Text(Value As Object) As String
        If Value Is Nothing Then Return ""
        Return Value.ToString.Replace("'", "''")
    End Function

    ''' <summary>
    ''' CLng accepts numbers or numeric text and throws on text that is not numeric. It rounds
    ''' fractions to the nearest whole number with ties to even, so 2.5 gives 2. Invariant
    ''' formatting keeps group separators out of the statement.
    ''' </summary>
    Private Function Sql_Int(Value As Object) As String
        Return CLng(Value).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

End Module
