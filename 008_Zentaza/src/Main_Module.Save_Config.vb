' Save_Config writes the pending configuration edits queued in Save_Cfg_Cmds, logs them and resets
' the module's change tracking. Each queued command is routed by its Local_Or_Server code and by
' the table names in its delete statement. Deletes for the same table are merged into one IN
' clause. Update entries hold an update and an insert statement joined by "|%|", and the insert
' runs only when the update changes no rows. Two connector objects, scn and my_scn, each run their
' own delete batch and then their own update batch. On major version 10 or later the save ends by
' sending a refresh to every address returned by Get_Connected_IPS.
Imports Common.SQL_Cls
Imports Common.Non_SQL
Imports System.ComponentModel

Partial Module Main_Module




    ''' <summary>
    ''' Default_Config supplies the fallback Last_Drug_Refresh value in the LAST_SAVE comparison
    ''' below.
    ''' </summary>
    Public Default_Config As Config_Struc
    Public License As Zentaza_Key

    Public Language_Changed As Boolean

    ''' <summary>
    ''' Per-section change flags; Save_Config sets every one of them back to False after each call,
    ''' whether or not anything was written.
    ''' </summary>
    Public Drug_Form_Changed As Boolean
    Public Backup_Changed As Boolean
    Public SIGS_Changed As Boolean
    Public Abbrevs_Changed As Boolean
    Public Blisters_Changed As Boolean
    Public Dosette_Changed As Boolean
    Public FileXfer_Changed As Boolean
    Public PRN_Changed As Boolean
    Public PharmacyInfo_Changed As Boolean
    Public Prescribers_Changed As Boolean
    Public Facilities_Changes As Boolean
    Public Print_Options_Changed As Boolean
    Public Others_Changed As Boolean

    Public HL7_Changed As Boolean
    Public Hdr_Titles_Changed As Boolean


    ''' <summary>
    ''' Save_Config takes no arguments and works only on module and form state, so Save_Cfg_Cmds and
    ''' Config_Change_List must be filled before it is called.
    ''' </summary>
    Public Sub Save_Config()

        ' Both buttons stay disabled when this method returns; it never turns them back on.
        Form1.Save_Btn.Enabled = False
        Form1.OK_Button.Enabled = False

        Dim Del_Lcl_List As New List(Of String)
        Dim Del_Cfg_List As New List(Of String)
        ' The IN-list builders start as "(" so that a length above 1 later means at least one item
        ' was appended.
        Dim Del_Lcl_Items As String = "("
        Dim Del_Cfg_Items As String = "("
        Dim Del_Lcl_New_Items As String = "("
        Dim Del_Cfg_New_Items As String = "("

        Dim Upd_Cfg_List As New List(Of String)
        Dim Upd_Cmn_List As New List(Of String)
        Dim x() As String

        ' scn runs Del_Lcl_List and Upd_Cfg_List, and my_scn runs Del_Cfg_List and Upd_Cmn_List;
        ' both open Common.Config_DataBase.
        Dim scn As SQLite_Connectors = New SQLite_Connectors(1)
        Dim my_scn As SQL_Connectors = New SQL_Connectors(1)

        ' Writing, logging and the pharmacy check run only when commands are queued; the cleanup
        ' after this block always runs.
        If Save_Cfg_Cmds.Count > 0 Then
            ' Passes the current time as a "yyyy-MM-dd HH:mm:ss" string under the LAST_SAVE item,
            ' with -99 as its numeric argument.
            Compare_Cmn_Config(Config.Common.Last_Drug_Refresh, "LAST_SAVE",
                               Format(Now(), "yyyy-MM-dd HH:mm:ss"),
                               Default_Config.Common.Last_Drug_Refresh, -99, "")

            For ix = 0 To Save_Cfg_Cmds.Count - 1
                If Save_Cfg_Cmds(ix).Del_Stmt.Trim.Length > 0 Then
                    ' For "L" deletes only the ITEM is kept, and both lists become LCL_CONFIG
                    ' deletes. Items from statements mentioning CONFIG_NO are restricted to
                    ' Curr_Cfg_No. Doubling single quotes keeps an apostrophe in ITEM from ending
                    ' the SQL literal.
                    If Save_Cfg_Cmds(ix).Local_Or_Server = "L" Then
                        If Save_Cfg_Cmds(ix).Del_Stmt.Contains("CONFIG_NO") Then
                            Del_Cfg_New_Items = Del_Cfg_New_Items & "'" & Replace(Save_Cfg_Cmds(ix).ITEM, "'", "''") & "',"
                        Else
                            Del_Lcl_New_Items = Del_Lcl_New_Items & "'" & Replace(Save_Cfg_Cmds(ix).ITEM, "'", "''") & "',"
                        End If

                    ElseIf Save_Cfg_Cmds(ix).Local_Or_Server = "P" Then
                        If Save_Cfg_Cmds(ix).Del_Stmt.Trim.Length > 0 Then
                            ' "P" delete statements run verbatim on the scn connection.
                            Del_Lcl_List.Add(Save_Cfg_Cmds(ix).Del_Stmt)
                        Else
                            Upd_Cfg_List.Add(Save_Cfg_Cmds(ix).Upd_Stmt & "|%|" & Save_Cfg_Cmds(ix).Insert_Stmt)
                        End If
                    Else
                        ' The order of these checks matters: a statement containing VALUEINT or
                        ' STORES runs verbatim, even if it also names CMN_CONFIG. CMN_CONFIG items
                        ' merge into one delete, and any other item goes into a CONFIG delete for
                        ' the current config number.
                        If Save_Cfg_Cmds(ix).Del_Stmt.Contains("VALUEINT") Then
                            Del_Cfg_List.Add(Save_Cfg_Cmds(ix).Del_Stmt)
                        ElseIf Save_Cfg_Cmds(ix).Del_Stmt.Contains("CMN_CONFIG") Then
                            Del_Cfg_Items = Del_Cfg_Items & "'" & Replace(Save_Cfg_Cmds(ix).ITEM, "'", "''") & "',"
                        ElseIf Save_Cfg_Cmds(ix).Del_Stmt.Contains("STORES") Then
                            Del_Cfg_List.Add(Save_Cfg_Cmds(ix).Del_Stmt)
                        Else
                            Del_Lcl_Items = Del_Lcl_Items & "'" & Replace(Save_Cfg_Cmds(ix).ITEM, "'", "''") & "',"

                        End If

                    End If
                Else
                    ' Entries without a delete go to scn for "L" and "P" and to my_scn otherwise.
                    ' The update and insert pair is joined with "|%|" and split apart again when
                    ' executed.
                    If Save_Cfg_Cmds(ix).Local_Or_Server = "L" Or Save_Cfg_Cmds(ix).Local_Or_Server = "P" Then
                        Upd_Cfg_List.Add(Save_Cfg_Cmds(ix).Upd_Stmt & "|%|" & Save_Cfg_Cmds(ix).Insert_Stmt)

                    Else
                        Upd_Cmn_List.Add(Save_Cfg_Cmds(ix).Upd_Stmt & "|%|" & Save_Cfg_Cmds(ix).Insert_Stmt)

                    End If

                End If
            Next

            ' Example: items A and B build "('A','B',". Trimming the comma and closing it gives
            ' "('A','B')".
            If Del_Lcl_Items.Trim.Length > 1 Then
                Del_Lcl_Items = Del_Lcl_Items.TrimEnd(",")
                Del_Lcl_Items = Del_Lcl_Items & ")"

                ' This statement is queued in Del_Cfg_List, so it runs on my_scn even though it
                ' was built from Del_Lcl_Items.
                Del_Cfg_List.Add("DELETE FROM CONFIG WHERE ITEM IN " & Del_Lcl_Items & " AND CONFIG_NO = " & Curr_Cfg_No.ToString)
            End If

            If Del_Cfg_Items.Trim.Length > 1 Then
                Del_Cfg_Items = Del_Cfg_Items.TrimEnd(",")
                Del_Cfg_Items = Del_Cfg_Items & ")"

                Del_Cfg_List.Add("DELETE FROM CMN_CONFIG WHERE ITEM IN " & Del_Cfg_Items)
            End If

            If Del_Lcl_New_Items.Trim.Length > 1 Then
                Del_Lcl_New_Items = Del_Lcl_New_Items.TrimEnd(",")
                Del_Lcl_New_Items = Del_Lcl_New_Items & ")"
                Del_Lcl_List.Add("DELETE FROM LCL_CONFIG WHERE ITEM IN " & Del_Lcl_New_Items)
            End If

            If Del_Cfg_New_Items.Trim.Length > 1 Then
                Del_Cfg_New_Items = Del_Cfg_New_Items.TrimEnd(",")
                Del_Cfg_New_Items = Del_Cfg_New_Items & ")"

                ' These items came from "L" statements mentioning CONFIG_NO, so the delete is
                ' limited to the current config number.
                Del_Lcl_List.Add("DELETE FROM LCL_CONFIG WHERE ITEM IN " & Del_Cfg_New_Items & " AND CONFIG_NO = " & Curr_Cfg_No.ToString())
            End If

            If Del_Lcl_List.Count > 0 Or Upd_Cfg_List.Count > 0 Then
                ' If the connection fails to open, the queued statements are dropped without a
                ' message, because every list is cleared further down.
                If Common.OpenConnection2(scn.Conn, Common.Config_DataBase, True, True) Then
                    If Del_Lcl_List.Count > 0 Then
                        ' Deletes commit in their own transaction before the updates begin. A
                        ' failing statement only shows a message: the loop goes on and Commit
                        ' still runs, so the other statements keep their effect.
                        scn.Trx = scn.Conn.BeginTransaction()
                        scn.Cmd.Transaction = scn.Trx
                        For ix = 0 To Del_Lcl_List.Count - 1
                            scn.Cmd.CommandText = Del_Lcl_List(ix)

                            Try
                                scn.Cmd.ExecuteNonQuery()

                            Catch ex As Exception
                                MsgBox("Error Saving Config : " & ex.Message & scn.Cmd.CommandText)
                            End Try
                        Next
                        scn.Trx.Commit()
                    End If

                    If Upd_Cfg_List.Count > 0 Then
                        scn.Trx = scn.Conn.BeginTransaction()
                        scn.Cmd.Transaction = scn.Trx
                        Dim Cmd_cnt As Integer = 0
                        For ix = 0 To Upd_Cfg_List.Count - 1
                            ' x(0) is the update and x(1) the insert. If the update matches 0
                            ' rows, or is blank, the insert runs; if it matches 1 row, the insert
                            ' is skipped.
                            x = Split(Upd_Cfg_List(ix), "|%|")
                            scn.Cmd.CommandText = x(0)
                            Try
                                If x(0).Trim.Length > 0 Then
                                    Cmd_cnt = scn.Cmd.ExecuteNonQuery
                                Else
                                    Cmd_cnt = 0
                                End If
                                If Cmd_cnt = 0 AndAlso x(1).Trim.Length > 0 Then
                                    scn.Cmd.CommandText = x(1)
                                    Cmd_cnt = scn.Cmd.ExecuteNonQuery
                                End If

                            Catch ex As Exception
                                MsgBox("Error Saving Config : " & ex.Message & scn.Cmd.CommandText)
                            End Try

                        Next
                        scn.Trx.Commit()
                    End If

                    scn.Conn.Close()
                End If

            End If
            ' Same two-phase pattern as above, run on my_scn for the server-side lists.
            If Del_Cfg_List.Count > 0 Or Upd_Cmn_List.Count > 0 Then
                If Common.OpenConnection2(my_scn.Conn, Common.Config_DataBase, True, True) Then
                    If Del_Cfg_List.Count > 0 Then
                        my_scn.Trx = my_scn.Conn.BeginTransaction()
                        my_scn.Cmd.Transaction = my_scn.Trx
                        For ix = 0 To Del_Cfg_List.Count - 1
                            my_scn.Cmd.CommandText = Del_Cfg_List(ix)
                            Try
                                my_scn.Cmd.ExecuteNonQuery()

                            Catch ex As Exception
                                MsgBox("Error Saving Config : " & ex.Message & my_scn.Cmd.CommandText)
                            End Try
                        Next

                        my_scn.Trx.Commit()
                    End If


                    If Upd_Cmn_List.Count > 0 Then
                        my_scn.Trx = my_scn.Conn.BeginTransaction()
                        my_scn.Cmd.Transaction = my_scn.Trx
                        Dim Cmd_cnt As Integer = 0

                        For ix = 0 To Upd_Cmn_List.Count - 1
                            x = Split(Upd_Cmn_List(ix), "|%|")
                            my_scn.Cmd.CommandText = x(0)

                            Try
                                If x(0).Trim.Length > 0 Then
                                    Cmd_cnt = my_scn.Cmd.ExecuteNonQuery()
                                Else
                                    Cmd_cnt = 0
                                End If
                                If Cmd_cnt = 0 AndAlso x(1).Trim.Length > 0 Then
                                    my_scn.Cmd.CommandText = x(1)
                                    Cmd_cnt = my_scn.Cmd.ExecuteNonQuery
                                End If

                            Catch ex As Exception
                                MsgBox("Error Saving Config : " & ex.Message & my_scn.Cmd.CommandText)
                            End Try
                        Next
                        my_scn.Trx.Commit()
                    End If

                    my_scn.Conn.Close()
                End If

            End If
            ' Logging order: the change timestamp is updated, a log header is created with the
            ' config name and user, and then Config_Change_List is written under the returned log
            ' id. That list is cleared below, so the details must be written here first.
            Common.Update_Config_Chg_Tstmp("A", -1)
            Dim cfg_mgr As Cfg_Mgr_Struc = Common.Get_Config_Mgr(Curr_Cfg_No, -1)

            Dim log_id As Integer = Common.Insert_Config_Log(cfg_mgr.Cfg_Name, pUserProfile.Logon_User_Id, -1)
            Call Common.Insert_Config_Log_Details(log_id, Config_Change_List, -1)
            ' Runs only for store index 0 when the form's name, e-mail, phone or NPI differs from
            ' Init_Config.Pharm_Info(0).
            If Curr_Store_Ix = 0 AndAlso (Form1.Dflt_Ph_Name.Text <> Init_Config.Pharm_Info(0).Pharm_Name Or
                                          Form1.Dflt_Ph_Email.Text <> Init_Config.Pharm_Info(0).Pharm_eMail Or
                                          Form1.Dflt_Ph_Phone.Text <> Init_Config.Pharm_Info(0).Pharm_Phone Or
                                          Form1.Pharm_NPI.Text <> Init_Config.Pharm_Info(0).Pharm_NPI) Then
                License = Common.Get_Current_License(Config.Common.Machine_GUID)
                ' Because And does not short-circuit, Is_Zentaza_Employee is called even when the
                ' first tests fail. The dialog opens only when BAA_Accepted_By is non-empty and
                ' lacks "Fax", after the common config has been reloaded.
                If Not License.BAA_Accepted_By.Contains("Fax") And License.BAA_Accepted_By.Trim.Length > 0 _
                            And Cmn_NonSQL.Is_Zentaza_Employee() = False Then
                    BAA_Reval.Label8.Text = "Pharmacy Information has changed"
                    Common.Exec_Load_Common_Config(Config.Common, -1)
                    BAA_Reval.ShowDialog()
                End If
            End If
        End If

        If Form1.interface_name.Text = "Pharmaserv" Or Form1.interface_name.Text = "NewLeaf" Or
                    Form1.interface_name.Text = "PharmacyRx" Or Form1.interface_name.Text = "PioneerRx" Or
                    Form1.interface_name.Text = "PacMed Generic with NDC" Or Form1.interface_name.Text = "SpeedScript" Or
                    Form1.interface_name.Text = "Win-Rx" Then

            Dim Trm_Path As String = Form1.ExtractFileName.Text
            ' Drops trailing characters up to the last backslash, so "C:\In\rx.txt" becomes
            ' "C:\In\". A path with no backslash shrinks to "".
            Do Until Trm_Path.EndsWith("\") Or Trm_Path.Length < 1
                Trm_Path = Trm_Path.Substring(0, Trm_Path.Length - 1)
            Loop

        End If

        ' Clears the queues and the deleted-item lists so the next Save_Config starts empty, even
        ' when nothing was saved.
        Config_Change_List.Clear()
        Save_Cfg_Cmds.Clear()

        Deleted_Forms.Clear()
        Deleted_Abbrev.Clear()
        Deleted_Color_Sets.Clear()
        Deleted_Facilities.Clear()
        Deleted_Int_Times.Clear()
        Deleted_Pharmacist.Clear()
        Deleted_Stores.Clear()
        Deleted_Prescribers.Clear()
        Deleted_SIGS.Clear()
        Deleted_Language.Clear()

        Deleted_Printers.Clear()
        Deleted_HL7_Facilities.Clear()
        Deleted_HL7_Stores.Clear()

        Language_Changed = False

        Drug_Form_Changed = False
        Backup_Changed = False
        SIGS_Changed = False
        Abbrevs_Changed = False
        Blisters_Changed = False
        Dosette_Changed = False
        FileXfer_Changed = False
        PRN_Changed = False
        PharmacyInfo_Changed = False
        Prescribers_Changed = False
        Facilities_Changes = False
        Print_Options_Changed = False
        Others_Changed = False
        HL7_Changed = False
        Hdr_Titles_Changed = False

        ' Compare_Count is reset with the flags, so counting restarts at zero after each save.
        Compare_Count = 0

        my_scn.Dispose()

        scn.Dispose()

        ' Each address gets its own Thread_Cfg_Change. A failure is swallowed, so one unreachable
        ' address does not stop the rest.
        If My.Application.Info.Version.Major >= 10 Then
            Dim Ip_Addresses As New List(Of String)
            Ip_Addresses.AddRange(Get_Connected_IPS())
            For ix = 0 To Ip_Addresses.Count - 1
                Try
                    Dim Thread_Cfg As New Thread_Cfg_Change
                    Call Thread_Cfg.Xmit_Refresh(Ip_Addresses(ix))
                Catch ex As Exception

                End Try
            Next


            Ip_Addresses.Clear()
            Terminal_Refresh.Show()
            ' DoEvents lets Terminal_Refresh paint before the sleep loop blocks this thread. It
            ' holds for 49 × 75 ms = 3675 ms, about 3.7 seconds.
            Common.DoEvents()
            For iy = 1 To 49
                Threading.Thread.Sleep(75)
            Next
            Terminal_Refresh.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Get_Connected_IPS returns the distinct IPADR values in IP_LIST, read over the "CFGUPDT"
    ''' connection. It returns an empty list if the connection does not open. A query error is
    ''' reported through Send_Error, and the addresses read before the error are still returned.
    ''' </summary>
    Public Function Get_Connected_IPS() As List(Of String)
        Dim Return_List As New List(Of String)
        Dim my_scn As SQL_Connectors = New SQL_Connectors(1)

        If Common.OpenConnection2(my_scn.Conn, "CFGUPDT", True, True) Then
            Try
                my_scn.Cmd.CommandText = "SELECT DISTINCT IPADR FROM IP_LIST"
                my_scn.Rdr = my_scn.Cmd.ExecuteReader()
                Do While my_scn.Rdr.Read
                    Return_List.Add(CStr(my_scn.Rdr.Item(0)))
                Loop
                my_scn.Rdr.Close()
                my_scn.Conn.Close()
            Catch ex As Exception
                Common.Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, my_scn.Cmd.CommandText, ex.Message)
            End Try
        End If

        ' Dispose runs on both the success and the error path. The reader and connection are
        ' closed explicitly only on success.
        my_scn.Dispose()

        Return Return_List

    End Function

End Module
