' Handles two parts of the configuration screen: showing the selected printer's settings, and
' saving intake-time edits to the database. When a printer is picked, its offsets, start positions
' and trays are copied from Config.Common.Printer_List into Form1's controls. The change handlers
' are detached while this happens and reattached afterwards. Saving intake times starts in
' Save_Intake_Times, which compares each edited intake in Intake_Times with its saved copy by
' calling Compare_Int_Times once per field. That builds the SQL commands in Int_Time_Cmds and the
' change records in Int_Times_Change_List, which are then run, logged and cleared.
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports Common.SQL_Cls
Imports Common.Non_SQL
Imports System.ServiceProcess


Partial Module Main_Module



    ''' <summary>
    ''' General configuration commands; Compare_Pharmacist adds to this list and Save_Intake_Times
    ''' never reads it.
    ''' </summary>
    Public Save_Cfg_Cmds As New List(Of Common.Non_SQL.Save_Config_Struc)
    ''' <summary>
    ''' Change records that go with Save_Cfg_Cmds. Compare_Pharmacist adds one entry for each
    ''' command it queues.
    ''' </summary>
    Public Config_Change_List As New List(Of Common.Non_SQL.Config_Change_Struct)
    ''' <summary>
    ''' Change records for intake times, later written as log details. It is cleared at the start of
    ''' Save_Intake_Times and again after a successful log.
    ''' </summary>
    Public Int_Times_Change_List As New List(Of Common.Non_SQL.Config_Change_Struct)
    ''' <summary>
    ''' Pending intake-time commands, filled by Compare_Int_Times and the deleted-intake loop.
    ''' Save_Intake_Times clears it at the end whether or not the save worked.
    ''' </summary>
    Public Int_Time_Cmds As New List(Of Common.Non_SQL.Save_Config_Struc)
    ''' <summary>
    ''' Counts calls to the two compare methods. Nothing here resets it.
    ''' </summary>
    Public Compare_Count As Integer


    ''' <summary>
    ''' Copies the chosen printer's settings into the form's controls.
    ''' </summary>
    Public Sub Printer_List_SelectedIndexChanged(sender As Object, e As EventArgs)

        Dim ix As Integer
        Dim i As Integer

        ' For an Integer this is 0, so if no printer name matches the list text, the printer at
        ' index 0 is shown.
        ix = Nothing
        Remove_Printer_Handlers()
        Remove_All_change_Handlers()
        ' Every entry is checked with no early exit, so if two printers share a name the later one
        ' wins.
        For i = 0 To Config.Common.Printer_List.Count - 1
            If Config.Common.Printer_List(i).PrinterName = Form1.Printer_List.Text Then
                ix = i
            End If
        Next
        ' If the control rejects the stored value, the catch below uses the stored value's sign to
        ' pick a limit. For example, -3 gives 0, and any other rejected value gives 25. Each time,
        ' a message tells the user.
        Try
            Form1.Offset_Right.Value = Config.Common.Printer_List(ix).Offset_Right

        Catch ex As Exception

            If Config.Common.Printer_List(ix).Offset_Right < 0 Then
                Form1.Offset_Right.Value = 0
                MsgBox("Offset out of Range, value set at 0")
            Else
                Form1.Offset_Right.Value = 25
                MsgBox("Offset out of Range, value set at 25")
            End If


        End Try
        Try
            Form1.Offset_Down.Value = Config.Common.Printer_List(ix).Offset_Down
        Catch ex As Exception
            If Config.Common.Printer_List(ix).Offset_Down < 0 Then
                Form1.Offset_Down.Value = 0
                MsgBox("Offset out of Range, value set at 0")
            Else
                Form1.Offset_Down.Value = 25
                MsgBox("Offset out of Range, value set at 25")
            End If

        End Try

        Try
            Form1.OffSet_Right32.Value = Config.Common.Printer_List(ix).Offset_Right32
        Catch ex As Exception
            If Config.Common.Printer_List(ix).Offset_Right32 < 0 Then
                Form1.OffSet_Right32.Value = 0
                MsgBox("Offset out of Range, value set at 0")
            Else
                Form1.OffSet_Right32.Value = 25
                MsgBox("Offset out of Range, value set at 25")
            End If

        End Try
        Try
            Form1.OffSet_Down32.Value = Config.Common.Printer_List(ix).Offset_Down32
        Catch ex As Exception
            If Config.Common.Printer_List(ix).Offset_Down32 < 0 Then
                Form1.OffSet_Down32.Value = 0
                MsgBox("Offset out of Range, value set at 0")
            Else
                Form1.OffSet_Down32.Value = 25
                MsgBox("Offset out of Range, value set at 25")
            End If

        End Try
        Try
            Form1.Rpt_Offset_Down.Value = Config.Common.Printer_List(ix).Rpt_Offset_Down
        Catch ex As Exception
            If Config.Common.Printer_List(ix).Rpt_Offset_Down < 0 Then
                Form1.Rpt_Offset_Down.Value = 0
                MsgBox("Offset out of Range, value set at 0")
            Else
                Form1.Rpt_Offset_Down.Value = 25
                MsgBox("Offset out of Range, value set at 25")
            End If

        End Try
        Try
            Form1.Rpt_Offset_Right.Value = Config.Common.Printer_List(ix).Rpt_Offset_Right
        Catch ex As Exception
            If Config.Common.Printer_List(ix).Rpt_Offset_Right < 0 Then
                Form1.Rpt_Offset_Right.Value = 0
                MsgBox("Offset out of Range, value set at 0")
            Else
                Form1.Rpt_Offset_Right.Value = 25
                MsgBox("Offset out of Range, value set at 25")
            End If

        End Try

        ' A start position the control rejects falls back to 1, and no message is shown.
        Try
            Form1.Startpos28.Value = Config.Common.Printer_List(ix).StartPos28
        Catch ex As Exception
            Form1.Startpos28.Value = 1
        End Try
        Try
            Form1.Startpos32.Value = Config.Common.Printer_List(ix).Startpos32
        Catch ex As Exception
            Form1.Startpos32.Value = 1
        End Try

        ' Each tray text is turned into a list position by Return_Tray_Index, so these lists must
        ' have at least ten items for index 9 to be valid.
        Form1.Plain_Tray1.SelectedIndex = Return_Tray_Index(Config.Common.Printer_List(ix).Plain_Tray)
        Form1.Color_Tray1.SelectedIndex = Return_Tray_Index(Config.Common.Printer_List(ix).Color_Tray)
        Form1.Prn_Tray1.SelectedIndex = Return_Tray_Index(Config.Common.Printer_List(ix).Prn_Tray)
        Form1.Compress_Yellow_Blue_Tray.SelectedIndex = Return_Tray_Index(Config.Common.Printer_List(ix).Yellow_Blue_Tray)
        Form1.Days8_White_Tray.SelectedIndex = Return_Tray_Index(Config.Common.Printer_List(ix).Days_8_White_Tray)
        Form1.Days8_Blue_Tray.SelectedIndex = Return_Tray_Index(Config.Common.Printer_List(ix).Days_8_Blue_Tray)
        Form1.Days8_Color_Tray.SelectedIndex = Return_Tray_Index(Config.Common.Printer_List(ix).Days_8_Color_Tray)
        Form1.Days8_YB_tray.SelectedIndex = Return_Tray_Index(Config.Common.Printer_List(ix).Days_8_YB_Tray)
        Form1.Days8_Orange_Tray.SelectedIndex = Return_Tray_Index(Config.Common.Printer_List(ix).Days_8_Orange_Tray)
        Form1.Days8_Yellow_Tray.SelectedIndex = Return_Tray_Index(Config.Common.Printer_List(ix).Days_8_Yellow_Tray)

        ' The Remove_Printer button is hidden for the entry at index 0, so that entry cannot be
        ' removed from this screen.
        If ix = 0 Then
            Form1.Remove_Printer.Visible = False
        Else
            Form1.Remove_Printer.Visible = True
        End If

        ' Removing the handlers again right before adding them keeps any handler from being
        ' attached twice.
        Remove_Printer_Handlers()
        Add_Printer_Handlers()
        Set_All_change_Handlers()
    End Sub

    ''' <summary>
    ''' Maps a stored tray value to a list position. "1" to "6" map to 0 to 5. Words are then
    ''' checked in a fixed order: "NOT US" (or "9") gives 9, "MULTI" gives 8, "AUTOMA" gives 7 and
    ''' "MANUAL" gives 6. Anything else, including "7" or "8", gives 0. For example, "Multi-Purpose"
    ''' gives 8. Tray must not be Nothing, because ToUpper is called on it.
    ''' </summary>
    Public Function Return_Tray_Index(ByVal Tray As String) As Integer

        If Tray = "1" Or Tray = "2" Or Tray = "3" Or Tray = "4" Or Tray = "5" Or Tray = "6" Then
            Return CInt(Tray) - 1
        ElseIf Tray.ToUpper.Contains("NOT US") Or Tray = "9" Then
            Return 9
        ElseIf Tray.ToUpper.Contains("MULTI") Then
            Return 8
        ElseIf Tray.ToUpper.Contains("AUTOMA") Then
            Return 7
        ElseIf Tray.ToUpper.Contains("MANUAL") Then
            Return 6
        Else
            Return 0
        End If

    End Function



    ''' <summary>
    ''' Finds what changed in the intake times, builds and runs the SQL, then logs the change and
    ''' reloads the configuration.
    ''' </summary>
    Public Sub Save_Intake_Times()

        Dim Tmp_Cmd As Common.Non_SQL.Save_Config_Struc
        Dim Del_Cmds As List(Of String)
        Dim Upd_Cmds As List(Of String)
        Dim Upd_Ins_Stmts() As String
        Dim pSQLio As Common.SQL_Cls.SQL_Connectors
        Dim n As Integer
        Dim k As Integer
        Dim Upd_Cnt As Integer
        Dim Int_Times_Struct As Common.Non_SQL.Int_Times_Struc
        Dim Tmp_Int_Times_Struct As Common.Non_SQL.Int_Times_Struc
        Dim LogId As Integer
        Dim Tmp_Struct As Common.Non_SQL.Config_Change_Struct
        Dim Saved_Ok As Boolean


        Int_Times_Change_List.Clear()

        ' These default values are what each field is compared against. A field whose new value
        ' equals its default is deleted rather than stored.
        Int_Times_Struct = Cmn_NonSQL.Reset_Intake_Times

        For n = 0 To Intake_Times.Count - 1
            ' An intake with no saved match keeps these defaults as its old values. The match is
            ' made by Int_Name, so a renamed intake is compared against defaults.
            Tmp_Int_Times_Struct = Cmn_NonSQL.Reset_Intake_Times
            For k = 0 To Config.Common.Intake_Times.Count - 1
                If Config.Common.Intake_Times(k).Int_Name = Intake_Times(n).Int_Name Then
                    Tmp_Int_Times_Struct = Config.Common.Intake_Times(k)
                End If
            Next

            ' Each call below adds at most one command and one change record for one field of the
            ' intake, using Int_No as the row key.
            Compare_Int_Times(Tmp_Int_Times_Struct.Int_Color_Set, _
                             "INT COLOR SET", _
                             Intake_Times(n).Int_Color_Set, _
                             Int_Times_Struct.Int_Color_Set, _
                             Intake_Times(n).Int_No)

            Compare_Int_Times(Tmp_Int_Times_Struct.Int_Name, _
                             "INTAKE NAME", _
                             Intake_Times(n).Int_Name, _
                             Int_Times_Struct.Int_Name, _
                             Intake_Times(n).Int_No)

            Compare_Int_Times(Tmp_Int_Times_Struct.Defaut, _
                             "INT DEFAULT", _
                             Intake_Times(n).Defaut.ToString, _
                             Int_Times_Struct.Defaut, _
                             Intake_Times(n).Int_No)

            Compare_Int_Times(Tmp_Int_Times_Struct.AM_Short_Desc, _
                             "AM SHORT", _
                             Intake_Times(n).AM_Short_Desc, _
                             Int_Times_Struct.AM_Short_Desc, _
                             Intake_Times(n).Int_No)

            Compare_Int_Times(Tmp_Int_Times_Struct.AM_Long_Desc, _
                              "AM LONG", _
                              Intake_Times(n).AM_Long_Desc, _
                              Int_Times_Struct.AM_Long_Desc, _
                              Intake_Times(n).Int_No)
            Compare_Int_Times(Tmp_Int_Times_Struct.AM_Custom_Desc, _
                              "AM CUSTOM", _
                              Intake_Times(n).AM_Custom_Desc, _
                              Int_Times_Struct.AM_Custom_Desc, _
                              Intake_Times(n).Int_No)
            Compare_Int_Times(Tmp_Int_Times_Struct.AM_Custom_Shrt_Desc, _
                              "AM CUSTOM SHORT", _
                              Intake_Times(n).AM_Custom_Shrt_Desc, _
                              Int_Times_Struct.AM_Custom_Shrt_Desc, _
                              Intake_Times(n).Int_No)
            ' Only the new value and the default are formatted as text. The old value is passed
            ' unformatted.
            Compare_Int_Times(Tmp_Int_Times_Struct.AM_Start_Time, _
                              "AM START", _
                              Format(Intake_Times(n).AM_Start_Time, "M/d/yyyy HH:mm").ToString, _
                              Format(Int_Times_Struct.AM_Start_Time, "M/d/yyyy HH:mm").ToString, _
                              Intake_Times(n).Int_No)


            Compare_Int_Times(Tmp_Int_Times_Struct.PM_Short_Desc, _
                             "PM SHORT", _
                             Intake_Times(n).PM_Short_Desc, _
                             Int_Times_Struct.PM_Short_Desc, _
                             Intake_Times(n).Int_No)

            Compare_Int_Times(Tmp_Int_Times_Struct.PM_Long_Desc, _
                              "PM LONG", _
                              Intake_Times(n).PM_Long_Desc, _
                              Int_Times_Struct.PM_Long_Desc, _
                              Intake_Times(n).Int_No)

            Compare_Int_Times(Tmp_Int_Times_Struct.PM_Custom_Desc, _
                              "PM CUSTOM", _
                              Intake_Times(n).PM_Custom_Desc, _
                              Int_Times_Struct.PM_Custom_Desc, _
                              Intake_Times(n).Int_No)
            Compare_Int_Times(Tmp_Int_Times_Struct.PM_Custom_Shrt_Desc, _
                              "PM CUSTOM SHORT", _
                              Intake_Times(n).PM_Custom_Shrt_Desc, _
                              Int_Times_Struct.PM_Custom_Shrt_Desc, _
                              Intake_Times(n).Int_No)
            Compare_Int_Times(Tmp_Int_Times_Struct.PM_Start_Time, _
                              "NOON START", _
                              Format(Intake_Times(n).PM_Start_Time, "M/d/yyyy HH:mm").ToString, _
                              Format(Int_Times_Struct.PM_Start_Time, "M/d/yyyy HH:mm").ToString, _
                              Intake_Times(n).Int_No)

            Compare_Int_Times(Tmp_Int_Times_Struct.SP_Short_Desc, _
                             "SP SHORT", _
                             Intake_Times(n).SP_Short_Desc, _
                             Int_Times_Struct.SP_Short_Desc, _
                             Intake_Times(n).Int_No)

            Compare_Int_Times(Tmp_Int_Times_Struct.SP_Long_Desc, _
                              "SP LONG", _
                              Intake_Times(n).SP_Long_Desc, _
                              Int_Times_Struct.SP_Long_Desc, _
                              Intake_Times(n).Int_No)

            Compare_Int_Times(Tmp_Int_Times_Struct.SP_Custom_Desc, _
                              "SP CUSTOM", _
                              Intake_Times(n).SP_Custom_Desc, _
                              Int_Times_Struct.SP_Custom_Desc, _
                              Intake_Times(n).Int_No)
            Compare_Int_Times(Tmp_Int_Times_Struct.SP_Custom_Shrt_Desc, _
                              "SP CUSTOM SHORT", _
                              Intake_Times(n).SP_Custom_Shrt_Desc, _
                              Int_Times_Struct.SP_Custom_Shrt_Desc, _
                              Intake_Times(n).Int_No)
            Compare_Int_Times(Tmp_Int_Times_Struct.SP_Start_Time, _
                              "EV START", _
                              Format(Intake_Times(n).SP_Start_Time, "M/d/yyyy HH:mm").ToString, _
                              Format(Int_Times_Struct.SP_Start_Time, "M/d/yyyy HH:mm").ToString, _
                              Intake_Times(n).Int_No)

            Compare_Int_Times(Tmp_Int_Times_Struct.HS_Short_Desc, _
                             "HS SHORT", _
                             Intake_Times(n).HS_Short_Desc, _
                             Int_Times_Struct.HS_Short_Desc, _
                             Intake_Times(n).Int_No)

            Compare_Int_Times(Tmp_Int_Times_Struct.HS_Long_Desc, _
                              "HS LONG", _
                              Intake_Times(n).HS_Long_Desc, _
                              Int_Times_Struct.HS_Long_Desc, _
                              Intake_Times(n).Int_No)

            Compare_Int_Times(Tmp_Int_Times_Struct.HS_Custom_Desc, _
                              "HS CUSTOM", _
                              Intake_Times(n).HS_Custom_Desc, _
                              Int_Times_Struct.HS_Custom_Desc, _
                              Intake_Times(n).Int_No)
            Compare_Int_Times(Tmp_Int_Times_Struct.HS_Custom_Shrt_Desc, _
                              "HS CUSTOM SHORT", _
                              Intake_Times(n).HS_Custom_Shrt_Desc, _
                              Int_Times_Struct.HS_Custom_Shrt_Desc, _
                              Intake_Times(n).Int_No)
            Compare_Int_Times(Tmp_Int_Times_Struct.HS_Start_Time, _
                              "BED START", _
                              Format(Intake_Times(n).HS_Start_Time, "M/d/yyyy HH:mm").ToString, _
                              Format(Int_Times_Struct.HS_Start_Time, "M/d/yyyy HH:mm").ToString, _
                              Intake_Times(n).Int_No)

        Next

        ' Each deleted intake gets one statement that removes every item row with its number, plus
        ' a change record marked as deleted.
        Del_Cmds = New List(Of String)
        For n = 0 To Deleted_Int_Times.Count - 1
            ' Tmp_Cmd is only given Del_Stmt here, and that is enough to send it down the delete
            ' branch below.
            Tmp_Cmd.Del_Stmt = "DELETE FROM INT_TIMES WHERE VALUEINT = " & Deleted_Int_Times(n).ToString
            Int_Time_Cmds.Add(Tmp_Cmd)
            Tmp_Struct.Component = "INTAKE TIMES"
            Tmp_Struct.Field = ""
            Tmp_Struct.Old_Value = ""
            Tmp_Struct.New_Value = "DELETED !"
            For k = 0 To Intake_Times.Count - 1
                If Intake_Times(k).Int_No = Deleted_Int_Times(n) Then
                    Tmp_Struct.Sub_Component = Intake_Times(k).Int_Name
                End If

            Next
            Int_Times_Change_List.Add(Tmp_Struct)
        Next

        ' Update and insert statements travel together as one string, joined by a "|%|" marker,
        ' and are split apart again when executed.
        Upd_Cmds = New List(Of String)
        pSQLio = New SQL_Connectors(1)

        If Int_Time_Cmds.Count > 0 Then


            For n = 0 To Int_Time_Cmds.Count - 1
                ' Commands from Compare_Int_Times always have an empty Del_Stmt unless they are
                ' deletes, so every entry lands in exactly one of the two lists.
                If Int_Time_Cmds(n).Del_Stmt.Trim.Length > 0 Then
                    Del_Cmds.Add(Int_Time_Cmds(n).Del_Stmt)
                Else
                    Upd_Cmds.Add(Int_Time_Cmds(n).Upd_Stmt & "|%|" & Int_Time_Cmds(n).Insert_Stmt)

                End If
            Next

            If Del_Cmds.Count > 0 Or Upd_Cmds.Count > 0 Then
                Saved_Ok = False
                ' Saved_Ok becomes True only if the connection opens. A failed open skips both the
                ' SQL and the logging.
                If Common.OpenConnection2(pSQLio.Conn, Common.Config_DataBase, True, True) = True Then
                    Saved_Ok = True
                    If Del_Cmds.Count > 0 Then

                        ' Deletes run in their own transaction, which is committed even if single
                        ' statements failed. A later rollback of the updates therefore does not
                        ' undo them.
                        pSQLio.Trx = pSQLio.Conn.BeginTransaction
                        pSQLio.Cmd.Transaction = pSQLio.Trx

                        For k = 0 To Del_Cmds.Count - 1
                            pSQLio.Cmd.CommandText = Del_Cmds(k)

                            Try
                                pSQLio.Cmd.ExecuteNonQuery()

                            Catch ex As Exception
                                MsgBox("Error Saving Config : " & ex.Message & pSQLio.Cmd.CommandText)

                            End Try

                        Next
                        pSQLio.Trx.Commit()

                    End If

                    If Upd_Cmds.Count > 0 Then
                        ' All update and insert pairs share one transaction. The first error stops
                        ' the loop and rolls them all back.
                        pSQLio.Trx = pSQLio.Conn.BeginTransaction
                        pSQLio.Cmd.Transaction = pSQLio.Trx
                        Upd_Cnt = 0
                        For k = 0 To Upd_Cmds.Count - 1
                            ' Split always returns two parts here, because the marker is always
                            ' present, even when one side is empty.
                            Upd_Ins_Stmts = Split(Upd_Cmds(k), "|%|")

                            pSQLio.Cmd.CommandText = Upd_Ins_Stmts(0)
                            Try
                                If Upd_Ins_Stmts(0).Trim.Length > 0 Then
                                    Upd_Cnt = pSQLio.Cmd.ExecuteNonQuery()
                                Else
                                    Upd_Cnt = 0
                                End If

                                ' Compare_Int_Times sets either the update or the insert, never
                                ' both. So this insert only runs for items that had no row, where
                                ' the update was empty and the count stayed 0.
                                If Upd_Cnt = 0 Then
                                    If Upd_Ins_Stmts(1).Trim.Length > 0 Then
                                        pSQLio.Cmd.CommandText = Upd_Ins_Stmts(1)
                                        Upd_Cnt = pSQLio.Cmd.ExecuteNonQuery()
                                    End If
                                End If


                            Catch ex As Exception
                                MsgBox("Error Saving Config : " & ex.Message & pSQLio.Cmd.CommandText)
                                Saved_Ok = False
                                Exit For
                            End Try

                        Next
                        If Saved_Ok = True Then
                            pSQLio.Trx.Commit()
                        Else
                            pSQLio.Trx.Rollback()
                        End If

                    End If
                    pSQLio.Conn.Close()
                End If

                ' The log and reload happen only when at least one command was built and the save
                ' succeeded.
                If Saved_Ok = True Then
                    ' The log header is written first, because its id links the detail rows to it.
                    LogId = Common.Insert_Config_Log(Cfg_Mgr.Cfg_Name, pUserProfile.Logon_User_Id, -1)
                    Common.Insert_Config_Log_Details(LogId, Int_Times_Change_List, -1)
                    Common.Update_Config_Chg_Tstmp("C", -1)
                    Form1.ToolStripStatusLabel1.Text = "Intake Times Saved successfully in Database...."

                    ReLoad_Config(Curr_Cfg_No)
                    Int_Times_Change_List.Clear()
                End If

            End If


        End If


        ' Pending commands and deletions are dropped even after a failed save. Field changes come
        ' back on the next call because they are recomputed from the lists, but the deleted
        ' intakes do not.
        Int_Time_Cmds.Clear()

        Deleted_Int_Times.Clear()

        Validate_Change_In_Config(True)

        pSQLio.Dispose()


    End Sub
    ''' <summary>
    ''' Decides whether one intake-time field needs an insert, update or delete, and queues it.
    ''' Index is the intake's Int_No, and Flag records whether that intake's Item_List already holds
    ''' this item, meaning a row exists. New_Val_Str and Default_Val must not be Nothing, since
    ''' ToString is called on both.
    ''' </summary>
    Public Sub Compare_Int_Times(ByVal Init_Val_Str As Object, ByVal Item As String, ByVal New_Val_Str As Object, _
                                 ByVal Default_Val As Object, ByVal Index As Integer)


        Dim Output_Flag As String
        Dim n As Integer
        Dim k As Integer
        Dim Cmd As Common.Non_SQL.Save_Config_Struc
        Dim ChgStrct As Common.Non_SQL.Config_Change_Struct
        Dim Flag As Boolean

        Compare_Count += 1
        Output_Flag = ""
        Flag = False

        Cmd.ITEM = Item
        Cmd.Local_Or_Server = "S"c
        Cmd.Upd_Stmt = ""
        Cmd.Insert_Stmt = ""
        Cmd.Del_Stmt = ""

        ChgStrct.Component = "INTAKE TIMES"
        ChgStrct.Field = Item
        ChgStrct.Old_Value = CStr(Init_Val_Str)
        ChgStrct.New_Value = CStr(New_Val_Str)
        For n = 0 To Intake_Times.Count - 1
            If Intake_Times(n).Int_No = Index Then
                ChgStrct.Sub_Component = Intake_Times(n).Int_Name
                For k = 0 To Intake_Times(n).Item_List.Count - 1
                    If Intake_Times(n).Item_List(k) = Item Then
                        Flag = True

                    End If

                Next
            End If
        Next
        ' The default check comes first. A field reset to its default, for example AM SHORT set
        ' back to the default text, becomes a delete even if the saved value was the same.
        If New_Val_Str.ToString = Default_Val.ToString Then
            Output_Flag = "D"
        ElseIf Init_Val_Str Is Nothing Then
            Output_Flag = "U"

        ElseIf New_Val_Str <> Init_Val_Str Then
            Output_Flag = "U"
        End If


        If Output_Flag = "U" Then
            ' An existing row is updated in place, and a missing one is inserted. For example,
            ' changing "Brk" to "Breakfast" for intake 3 gives an UPDATE if item "AM SHORT" is
            ' already stored for 3, and an INSERT otherwise.
            If Flag = True Then
                ' Single quotes in the value are doubled to keep the SQL literal intact. Item and
                ' Index are inserted as they are.
                Cmd.Upd_Stmt = "UPDATE INT_TIMES SET VALUECHAR = '" & New_Val_Str.ToString.Replace("'", "''") & _
                    "' WHERE ITEM = '" & Item & "' AND VALUEINT = " & Index.ToString

            Else
                Cmd.Insert_Stmt = "INSERT INTO INT_TIMES (ITEM, VALUECHAR, VALUEINT) VALUES ('" & Item & "','" & _
                    New_Val_Str.ToString.Replace("'", "''") & "'," & Index.ToString & ")"

            End If

            Int_Time_Cmds.Add(Cmd)
            Int_Times_Change_List.Add(ChgStrct)
        ElseIf Output_Flag = "D" Then
            ' A default value with no stored row needs no command, because there is nothing to
            ' delete.
            If Flag = True Then
                Cmd.Del_Stmt = "DELETE FROM INT_TIMES WHERE ITEM = '" & Item & "' AND VALUEINT = " & Index.ToString
                Int_Time_Cmds.Add(Cmd)
                Int_Times_Change_List.Add(ChgStrct)
            End If

        End If


    End Sub

    ''' <summary>
    ''' Queues an insert of a pharmacist name for the store at Store_Ix, with no comparison against
    ''' any earlier value.
    ''' </summary>
    Public Sub Compare_Pharmacist(ByVal New_Val_Str As String, ByVal Store_Ix As Integer, _
                                  ByVal Pharmacist_No As Integer)


        Dim Tmp_Cmd As Common.Non_SQL.Save_Config_Struc
        Dim ChgStrct As Common.Non_SQL.Config_Change_Struct

        Compare_Count += 1


        Tmp_Cmd.ITEM = "PHARMACIST"
        Tmp_Cmd.Local_Or_Server = "S"c
        Tmp_Cmd.Upd_Stmt = ""
        Tmp_Cmd.Insert_Stmt = ""
        Tmp_Cmd.Del_Stmt = ""

        ChgStrct.Component = "PHARMACIST"
        ChgStrct.Sub_Component = ""
        ChgStrct.Field = "PHARMACIST"
        ChgStrct.Old_Value = ""
        ChgStrct.New_Value = New_Val_Str

        ' VALUEINT holds the pharmacist's number and STORE_NO is taken from Pharm_Info. Store_Ix
        ' must therefore be a valid index into that list.
        Tmp_Cmd.Insert_Stmt = "INSERT INTO STORES (ITEM, VALUECHAR, VALUEINT, STORE_NO) VALUES ('PHARMACIST','" & _
            New_Val_Str.ToString.Replace("'", "''") & "'," & Pharmacist_No.ToString & "," & _
            Config.Common.Pharm_Info(Store_Ix).Pharm_No.ToString & ")"


        ' These go to the general configuration lists, not the intake-time lists, so
        ' Save_Intake_Times does not run them.
        Save_Cfg_Cmds.Add(Tmp_Cmd)
        Config_Change_List.Add(ChgStrct)

    End Sub

End Module
