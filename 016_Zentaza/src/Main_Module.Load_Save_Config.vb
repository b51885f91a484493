' Keeps the reporting part of the configuration in step with the settings form. Load_Config reads
' a configuration into Config and Initial_Config and refills the form. Compare_Config, Manage_Text
' and Rebuild_Field_Lists turn differences between stored and on-form values into queued SQL
' statements and change-log records. Save_Config runs that queue against the REPORTING table.
' Save_Cfg_Cmds and Config_Change_List are the shared queues: loading clears them, a successful
' save empties them, and Change_Of_Config offers to save pending changes before another
' configuration is loaded.
Imports Common.Non_SQL

Partial Module Main_Module


    ''' <summary>
    ''' Enables the four med-photo options only when pill photos are on in the common config, and
    ''' then only as far as Can_Edit allows.
    ''' </summary>
    Public Sub Set_Photo_Visibility()

        If Config.Common.Use_Pill_Photos Then
            Form1.MAR_Med_Photos.Enabled = Can_Edit
            Form1.MOR_Med_Photos.Enabled = Can_Edit
            Form1.POS_Med_Photos.Enabled = Can_Edit
            Form1.Profile_Med_Photos.Enabled = Can_Edit
        Else
            ' With pill photos off, any ticked option is unticked, with a single message, before
            ' all four are disabled whatever Can_Edit says.
            If Form1.MAR_Med_Photos.Checked Or Form1.MOR_Med_Photos.Checked Or Form1.POS_Med_Photos.Checked Or Form1.Profile_Med_Photos.Checked Then
                MsgBox("Med Photos have all been disabled.  Please make sure you enable Pill Photos In Main config before you use this Function", vbInformation)
                Form1.MAR_Med_Photos.Checked = False
                Form1.MOR_Med_Photos.Checked = False
                Form1.POS_Med_Photos.Checked = False
                Form1.Profile_Med_Photos.Checked = False
            End If

            Form1.MAR_Med_Photos.Enabled = False
            Form1.MOR_Med_Photos.Enabled = False
            Form1.POS_Med_Photos.Enabled = False
            Form1.Profile_Med_Photos.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Handles a pick in Config_List; nothing happens unless the picked name maps to a
    ''' configuration number other than Curr_Cfg_No.
    ''' </summary>
    Public Sub Change_Of_Config(sender As Object, e As System.EventArgs)

        Dim RV As MsgBoxResult
        Dim Config_Mgr As Cfg_Mgr_Struc

        If Common.Get_Config_No_From_Config_Name(Form1.Config_List.Text, -1) <> Curr_Cfg_No Then
            Validate_Change_In_Config()

            ' Pending commands trigger a Yes/No/Cancel prompt. Yes saves first, No drops them
            ' because Load_Config clears the queues, and Cancel keeps the current configuration.
            If Save_Cfg_Cmds.Count > 0 Then
                RV = MsgBox("Configuration has changed.  Do you want to Save before switching to a different configuration ?", vbYesNoCancel)
                If RV = MsgBoxResult.Yes Then
                    Save_Config()
                ElseIf RV = MsgBoxResult.Cancel Then
                    ' Cancel puts the current configuration's name back in the list. If that
                    ' re-enters this handler, the name maps to Curr_Cfg_No again, so the outer If
                    ' does nothing.
                    Config_Mgr = Common.Get_Config_Mgr(Curr_Cfg_No, -1)
                    Form1.Config_List.Text = Config_Mgr.Cfg_Name
                    Exit Sub
                End If
            End If
            Curr_Cfg_No = Common.Get_Config_No_From_Config_Name(Form1.Config_List.Text, -1)
            Load_Config(Curr_Cfg_No)
        End If

    End Sub

    ''' <summary>
    ''' Reloads Full_Cfg, selects the matching list entry and report config by trimmed,
    ''' case-insensitive name, then refills the form with an empty change queue.
    ''' </summary>
    Public Sub Load_Config(ByVal Config_No As Integer)

        Dim Found As Boolean

        Dim Cfg_Mgr As Cfg_Mgr_Struc = Common.Get_Config_Mgr(Config_No, -1)

        Common.Exec_Load_Config(Full_Cfg, False, True, True, True, -1)

        ' When several list entries match, the last one is selected; with no match the selection
        ' is left as it was.
        For ix = 0 To Form1.Config_List.Items.Count - 1
            If Form1.Config_List.Items(ix).ToString.ToUpper.Trim = Cfg_Mgr.Cfg_Name.ToUpper.ToUpper.Trim Then
                Form1.Config_List.SelectedIndex = ix
            End If
        Next

        Found = False
        ' Config.Rpt and Initial_Config.Rpt start out equal, so later comparisons see only edits
        ' made after this load.
        For ix = 0 To Full_Cfg.Rpt.Count - 1
            If Full_Cfg.Rpt(ix).Config_Name.Trim.ToUpper = Cfg_Mgr.Cfg_Name.ToUpper.Trim Then
                Config.Rpt = Full_Cfg.Rpt(ix)
                Initial_Config.Rpt = Full_Cfg.Rpt(ix)
                Config.Common = Full_Cfg.Common
                Found = True
            End If
        Next
        If Not Found Then
            MsgBox("Reporting Config Not Found. Default will be used")
            Config.Rpt = Common.Reset_Report_Config(Config.Rpt)
        End If

        If Cfg_Mgr.Cfg_Default Then
            Form1.Dflt_Config_Lbl.Visible = True
        Else
            Form1.Dflt_Config_Lbl.Visible = False
        End If

        ' The queues are cleared both before and after Load_Form, so anything queued while the
        ' controls are refilled is dropped and does not count as a user change.
        Save_Cfg_Cmds.Clear()

        Load_Form()

        Save_Cfg_Cmds.Clear()
        Config_Change_List.Clear()

    End Sub

    ''' <summary>
    ''' Turns one setting's old and new values into a queued update, insert or delete plus a
    ''' change-log record. Index, when given, becomes VALUEINT so list entries sharing one ITEM stay
    ''' apart.
    ''' </summary>
    Public Sub Compare_Config(ByVal Init_Val_Str As Object, ByVal Item As String, ByVal New_Val_Str As Object,
                              ByVal Default_Val As Object, ByVal Sub_Component As String,
                              Optional ByVal Index As Integer = -99, Optional ByVal Search_Term As String = "")

        Dim Action As String = ""
        Dim Found As Boolean
        Dim Save_Cfg_Cmd As Save_Config_Struc
        Dim Cfg_Change As Config_Change_Struct

        Found = False
        Save_Cfg_Cmd.ITEM = Item
        Save_Cfg_Cmd.Upd_Stmt = ""
        Save_Cfg_Cmd.Insert_Stmt = ""
        Save_Cfg_Cmd.Del_Stmt = ""

        Cfg_Change.Component = "REPORTING"
        Cfg_Change.Sub_Component = Sub_Component
        Cfg_Change.Field = Item
        Cfg_Change.Old_Value = CStr(Init_Val_Str)
        Cfg_Change.New_Value = CStr(New_Val_Str)

        If Search_Term = "" Then
            Search_Term = Item
        End If

        ' Found means the item already has a stored row, matched exactly on Search_Term against
        ' Item_List; it decides update versus insert.
        For ix = 0 To Config.Rpt.Item_List.Count - 1
            If Config.Rpt.Item_List(ix) = Search_Term Then Found = True
        Next

        ' Returning to the default means delete, since the default is used when no row exists.
        ' Equal old and new values queue nothing.
        If New_Val_Str.ToString = Default_Val.ToString Then
            Action = "D"
        Else
            If Init_Val_Str Is Nothing Then
                Action = "U"
            Else
                If New_Val_Str <> Init_Val_Str Then Action = "U"
            End If
        End If

        If Action = "U" Then
            ' An Integer old value is stored in VALUEINT. A Nothing old value fails this test and
            ' is written as text.
            If TypeOf Init_Val_Str Is Integer Then

                If Found Then
                    Save_Cfg_Cmd.Upd_Stmt = "UPDATE REPORTING SET VALUEINT = " + New_Val_Str.ToString.Replace("'", "''") + " WHERE ITEM = '" + Replace(Item, "'", "''") +
                        "' AND CONFIG_NO = " & Curr_Cfg_No.ToString

                Else
                    Save_Cfg_Cmd.Insert_Stmt = "INSERT INTO REPORTING (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES ('" + Replace(Item, "'", "''") + "',''," +
                        New_Val_Str.ToString.Replace("'", "''") + ",'N'," + Curr_Cfg_No.ToString + ")"

                End If
            Else
                If Found Then
                    Save_Cfg_Cmd.Upd_Stmt = "UPDATE REPORTING SET VALUECHAR = '" + New_Val_Str.ToString.Replace("'", "''") + "' WHERE ITEM = '" + Replace(Item, "'", "''") +
                        "' AND CONFIG_NO = " & Curr_Cfg_No.ToString

                    ' Example: ITEM "X", row 2 gives an update ending "AND VALUEINT = 2", so only
                    ' that entry changes.
                    If Index > -99 Then
                        Save_Cfg_Cmd.Upd_Stmt += " AND VALUEINT = " & Index.ToString
                    End If

                Else
                    ' A new text row with no index is stored with VALUEINT 0.
                    If Index = -99 Then Index = 0

                    Save_Cfg_Cmd.Insert_Stmt = "INSERT INTO REPORTING (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES ('" + Replace(Item, "'", "''") + "','" +
                            New_Val_Str.ToString.Replace("'", "''") + "'," + Index.ToString + ",'N'," & Curr_Cfg_No.ToString + ")"

                End If
            End If
            Save_Cfg_Cmds.Add(Save_Cfg_Cmd)
            Config_Change_List.Add(Cfg_Change)

        ElseIf Action = "D" Then

            ' A delete is queued only for an existing row; an unstored item already reads as its
            ' default.
            If Found Then
                Save_Cfg_Cmd.Del_Stmt = "DELETE FROM REPORTING WHERE ITEM = '" + Replace(Item, "'", "''") + "' AND CONFIG_NO = " & Curr_Cfg_No.ToString
                ' For an Integer setting, the old value narrows the delete to the row holding it;
                ' for text, the index does.
                If TypeOf Init_Val_Str Is Integer Then

                    If Init_Val_Str.ToString <> Default_Val.ToString Then
                        Save_Cfg_Cmd.Del_Stmt += " AND VALUEINT = " + Init_Val_Str.ToString
                    End If
                ElseIf Index > -99 Then
                    Save_Cfg_Cmd.Del_Stmt += " AND VALUEINT = " & Index.ToString
                End If

                Save_Cfg_Cmds.Add(Save_Cfg_Cmd)

                Config_Change_List.Add(Cfg_Change)

            End If
        Else
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Always queues an insert of a text value at the given index, with no update, delete or
    ''' change-log record.
    ''' </summary>
    Public Sub Rebuild_Field_Lists(ByVal New_Val_Str As Object, ByVal Item As String, ByVal Index As Integer)

        Dim Save_Cfg_Cmd As Save_Config_Struc

        Save_Cfg_Cmd.ITEM = Item
        Save_Cfg_Cmd.Upd_Stmt = ""
        Save_Cfg_Cmd.Del_Stmt = ""

        Save_Cfg_Cmd.Insert_Stmt = "INSERT INTO REPORTING (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES ('" + Replace(Item, "'", "''") + "','" +
                            New_Val_Str.ToString.Replace("'", "''") + "'," + Index.ToString + ",'N'," + Curr_Cfg_No.ToString + ")"


        Save_Cfg_Cmds.Add(Save_Cfg_Cmd)

    End Sub

    ''' <summary>
    ''' Runs the queued statements against the configuration database. Deletes go first in one
    ''' transaction, then update-or-insert pairs in a second. After that a change-log entry is
    ''' written.
    ''' </summary>
    Public Sub Save_Config()

        Dim Config_Mgr As Common.Non_SQL.Cfg_Mgr_Struc
        Dim Del_Cmds As New List(Of String)

        Dim Condition_Clause As String

        Dim Upd_Lst As New List(Of String)

        Dim RowsAffected As Integer

        Dim Parts() As String
        Dim Log_No As Integer
        Dim Save_Ok As Boolean = True

        ' Save and OK are disabled here and are not re-enabled in this method.
        Form1.Save_Btn.Enabled = False
        Form1.OK_Button.Enabled = False

        Condition_Clause = "("

        Dim Rpt_Cntrl As New Common.SQL_Cls.SQL_Connectors(1)

        If Save_Cfg_Cmds.Count > 0 Then

            For ix = 0 To Save_Cfg_Cmds.Count - 1

                ' Deletes limited by VALUEINT run one by one. Plain item deletes are gathered into
                ' one IN list, such as ('A','B').
                If Save_Cfg_Cmds(ix).Del_Stmt.Trim.Length > 0 Then

                    If Save_Cfg_Cmds(ix).Del_Stmt.Contains("VALUEINT") Then
                        Del_Cmds.Add(Save_Cfg_Cmds(ix).Del_Stmt)
                    Else
                        Condition_Clause += "'" & Replace(Save_Cfg_Cmds(ix).ITEM, "'", "''") & "',"
                    End If

                Else
                    ' The update and insert travel as one string split on "|%|". Since the
                    ' separator is always added, Parts(1) always exists.
                    Upd_Lst.Add(Save_Cfg_Cmds(ix).Upd_Stmt + "|%|" + Save_Cfg_Cmds(ix).Insert_Stmt)
                End If
            Next

            For ix = 0 To Config.Rpt.NotFound_Item_List.Count - 1
                Del_Cmds.Add("DELETE FROM REPORTING WHERE ITEM = '" & Replace(Config.Rpt.NotFound_Item_List(ix), "'", "''") & "'")
            Next

            ' A length above 1 means at least one item follows the opening parenthesis; the
            ' trailing comma is trimmed before closing it.
            If Condition_Clause.Trim.Length > 1 Then
                Condition_Clause = Condition_Clause.TrimEnd(CChar(",")) & ")"

                Del_Cmds.Add("DELETE FROM REPORTING WHERE ITEM IN " & Condition_Clause & " AND CONFIG_NO = " & Curr_Cfg_No.ToString
                             )
            End If

            If Del_Cmds.Count > 0 Or Upd_Lst.Count > 0 Then
                ' If the connection cannot be opened, Save_Ok becomes False and the queues are
                ' kept for another try.
                If Common.OpenConnection2(Rpt_Cntrl.Conn, Common.Config_DataBase, True, True) Then
                    If Del_Cmds.Count > 0 Then
                        ' The first failing delete stops the loop and rolls back all deletes, and
                        ' the update transaction is then skipped.
                        Rpt_Cntrl.Trx = Rpt_Cntrl.Conn.BeginTransaction
                        Rpt_Cntrl.Cmd.Transaction = Rpt_Cntrl.Trx
                        For ix = 0 To Del_Cmds.Count - 1
                            Rpt_Cntrl.Cmd.CommandText = Del_Cmds(ix)
                            Try
                                Rpt_Cntrl.Cmd.ExecuteNonQuery()
                            Catch ex As Exception
                                MsgBox("Error Saving Config : " & ex.Message & Rpt_Cntrl.Cmd.CommandText)
                                Save_Ok = False
                                Exit For
                            End Try
                        Next
                        If Save_Ok Then
                            Rpt_Cntrl.Trx.Commit()
                        Else
                            Rpt_Cntrl.Trx.Rollback()
                        End If
                    End If

                    ' Deletes are already committed here, so a failure below rolls back only the
                    ' updates and inserts.
                    If Upd_Lst.Count > 0 And Save_Ok Then
                        Rpt_Cntrl.Trx = Rpt_Cntrl.Conn.BeginTransaction
                        Rpt_Cntrl.Cmd.Transaction = Rpt_Cntrl.Trx
                        RowsAffected = 0
                        For ix = 0 To Upd_Lst.Count - 1
                            Parts = Split(Upd_Lst(ix), "|%|")

                            Rpt_Cntrl.Cmd.CommandText = Parts(0)
                            Try

                                If Parts(0).Trim.Length > 0 Then
                                    RowsAffected = Rpt_Cntrl.Cmd.ExecuteNonQuery
                                Else
                                    RowsAffected = 0
                                End If

                                ' An empty update, or one matching no row, falls back to the
                                ' insert. An item marked Found whose row has gone is therefore
                                ' recreated.
                                If RowsAffected = 0 Then
                                    If Parts(1).Trim.Length > 0 Then
                                        Rpt_Cntrl.Cmd.CommandText = Parts(1)
                                        RowsAffected = Rpt_Cntrl.Cmd.ExecuteNonQuery
                                    End If
                                End If
                            Catch ex As Exception
                                MsgBox("Error Saving Config : " & ex.Message & Rpt_Cntrl.Cmd.CommandText)
                                Save_Ok = False
                                Exit For
                            End Try
                        Next
                        If Save_Ok Then
                            Rpt_Cntrl.Trx.Commit()
                        Else
                            Rpt_Cntrl.Trx.Rollback()
                        End If
                    End If
                    Rpt_Cntrl.Conn.Close()
                Else
                    Save_Ok = False
                End If
            End If

            ' Only a fully successful save updates the change timestamp and writes a log entry
            ' with the accumulated change records.
            If Save_Ok Then
                Common.Update_Config_Chg_Tstmp("A", -1)
                Config_Mgr = Common.Get_Config_Mgr(Curr_Cfg_No, -1)

                Log_No = Common.Insert_Config_Log(Config_Mgr.Cfg_Name, "", -1)

                Common.Insert_Config_Log_Details(Log_No, Config_Change_List, -1)
            End If

        End If
        ' The queues are cleared unless the save failed, even when nothing was queued.
        If Save_Ok Then
            Save_Cfg_Cmds.Clear()
            Config_Change_List.Clear()
        End If
        Rpt_Cntrl.Dispose()


    End Sub

    ''' <summary>
    ''' Compares a grid of text entries with the stored list by position, using ITEM plus the row
    ''' number as the search term.
    ''' </summary>
    Public Sub Manage_Text(Form_Text As DataGridView, Cfg_Text As List(Of String), ITEM As String, Sub_Component As String)

        For dgv_Rows = 0 To Form_Text.Rows.Count - 1
            If Not Form_Text.Rows(dgv_Rows).Cells(0).Value Is Nothing Then
                If Cfg_Text.Count > dgv_Rows Then
                    ' Rows past the end of the stored list are compared with "", so they become
                    ' inserts or updates. An emptied cell matches the default "" and becomes a
                    ' delete.
                    Compare_Config(Cfg_Text(dgv_Rows), ITEM, Form_Text.Rows(dgv_Rows).Cells(0).Value.ToString, "", Sub_Component, dgv_Rows, ITEM & dgv_Rows.ToString)
                Else
                    Compare_Config("", ITEM, Form_Text.Rows(dgv_Rows).Cells(0).Value.ToString, "", Sub_Component, dgv_Rows, ITEM & dgv_Rows.ToString)
                End If
            End If
        Next

        ' With no grid rows, every stored entry is compared with "" and so is deleted.
        If Form_Text.Rows.Count = 0 Then
            For x = 0 To Cfg_Text.Count - 1
                Compare_Config(Cfg_Text(x), ITEM, "", "", Sub_Component, x, ITEM & x.ToString)
            Next
        Else

            ' Starts at the last grid row's index. With 3 rows and 5 stored entries, x runs 2 to
            ' 4; with fewer stored entries the loop does not run.
            For x = Form_Text.Rows.Count - 1 To Cfg_Text.Count - 1
                Compare_Config(Cfg_Text(x), ITEM, "", "", Sub_Component, x, ITEM & x.ToString)
            Next
        End If

    End Sub

End Module
