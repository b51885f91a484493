' Runs two maintenance jobs against the MEDS table of the manual interface database on a
' background worker. Do_It runs once Run_Startup_Tasks starts the worker; it synchronizes stored
' medication fields with the data Get_NDC returns for each NDC code, but only when
' Config.Common.Man_Int_Main_Synchro is set. It then always caps refill values and finally
' disposes the instance. Synchronization has two phases: it first collects one UPDATE per
' differing prescription row, then sorts those updates by patient IDNO and runs them in one
' transaction, writing audit log rows as it goes. Each job opens and closes its own connection.
Imports Common
Imports Common.Non_SQL

Public Class Thread_Startup
    Implements IDisposable

    ''' <summary>
    ''' Worker whose DoWork event is handled by Do_It; Cleanup disposes it.
    ''' </summary>
    Friend WithEvents BGW As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Set by Cleanup so that a second Dispose call does nothing.
    ''' </summary>
    Private disposed As Boolean = False
    ''' <summary>
    ''' Runs on the worker thread. The synchronization runs before the refill reset, and Dispose
    ''' comes last.
    ''' </summary>
    Public Sub Do_It() Handles BGW.DoWork
        If Config.Common.Man_Int_Main_Synchro Then Apply_Med_Changes()
        Reset_Refills_Value()
        Dispose()
    End Sub


    ''' <summary>
    ''' One pending row update: SortSeq holds the patient IDNO, Ref the patient's "Last, First"
    ''' name, CmdText the UPDATE statement, Old_Info the values stored in MEDS and New_Info the
    ''' values from the NDC data.
    ''' </summary>
    Structure DB_Updt_Struc
        Implements IComparable


        Public SortSeq As Integer
        Public Ref As String
        Public CmdText As String
        Public Old_Info As Med_Info_Struc
        Public New_Info As Med_Info_Struc

        ''' <summary>
        ''' Orders by SortSeq so that List.Sort places a patient's updates next to each other. For
        ''' example, SortSeq 7, 3, 7 sorts to 3, 7, 7.
        ''' </summary>
        Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
            Return Me.SortSeq.CompareTo(obj.SortSeq)
        End Function
    End Structure


    Sub Apply_Med_Changes()
        Dim lSQL As New SQL_Cls.SQL_Connectors(1)

        ' If the connection fails to open, nothing is read or written, and the object is still
        ' disposed.
        If Common.OpenConnection2(lSQL.Conn, Common.Manual_Interface_DataBase, True, True) Then
            Dim lNDC As New List(Of String)

            ' Collects every distinct non-empty NDC. Each value is trimmed before it is stored in
            ' lNDC and used in the queries below.
            lSQL.Cmd.CommandText = "SELECT DISTINCT NDC FROM MEDS WHERE NDC <> ''"
            lSQL.Rdr = lSQL.Cmd.ExecuteReader
            While lSQL.Rdr.Read
                lNDC.Add(lSQL.Rdr(0).ToString.Trim)
            End While
            lSQL.Rdr.Close()
            Dim DB_Updt As New List(Of DB_Updt_Struc)
            ' A single structure is reused for every row. Because it is a value type, List.Add
            ' stores a copy, so later changes do not alter entries already in the list.
            Dim Updt_Rec As DB_Updt_Struc

            Dim NDC_Data As NDCData_Struc
            For Ndx = 0 To lNDC.Count - 1
                ' An NDC whose lookup returns an empty Name is skipped entirely.
                NDC_Data = Get_NDC(lNDC(Ndx))
                If NDC_Data.Name.Trim.Length > 0 Then
                    ' Reader column indexes used below: 0 PILL_NO, 1 IDNO, 2 NAME, 3 RXNO, 5
                    ' SIDE_EFFECTS, 6 DRUG_FORM, 7 IMPRINT, 8 BRAND_NAME, 9 MANUFACTURER, 10
                    ' DESCRIPTION, 11 CAUTION, 12 GENERIC_NAME, 13 FIRSTNAME, 14 LASTNAME.
                    lSQL.Cmd.CommandText = "  SELECT PILL_NO, T1.IDNO, NAME, RXNO, LASTNAME || ', ' || FIRSTNAME, SIDE_EFFECTS, DRUG_FORM, IMPRINT, BRAND_NAME, MANUFACTURER, DESCRIPTION, CAUTION, GENERIC_NAME, T2.FIRSTNAME, T2.LASTNAME"
                    lSQL.Cmd.CommandText &= " FROM MEDS T1, PATIENT T2 "
                    lSQL.Cmd.CommandText &= " WHERE T1.IDNO = T2.IDNO "
                    lSQL.Cmd.CommandText &= "   AND NDC = '" & lNDC(Ndx).Replace("'", "''") & "'"
                    ' The OR group always tests NAME. Each other field is added only when its NDC
                    ' value is non-empty, so an empty lookup field never selects a row.
                    lSQL.Cmd.CommandText &= "   AND ( NAME <> '" & NDC_Data.Name.Trim.Replace("'", "''") & "' "
                    If NDC_Data.Brand.Trim.Length > 0 Then lSQL.Cmd.CommandText &= " OR BRAND_NAME <> '" & NDC_Data.Brand.Trim.Replace("'", "''") & "' "
                    If NDC_Data.Mfg.Trim.Length > 0 Then lSQL.Cmd.CommandText &= " OR MANUFACTURER <> '" & NDC_Data.Mfg.Trim.Replace("'", "''") & "' "
                    If NDC_Data.Desc.Trim.Length > 0 Then lSQL.Cmd.CommandText &= " OR DESCRIPTION <> '" & NDC_Data.Desc.Trim.Replace("'", "''") & "' "
                    If NDC_Data.Imprint.Trim.Length > 0 Then lSQL.Cmd.CommandText &= " OR IMPRINT <> '" & NDC_Data.Imprint.Trim.Replace("'", "''") & "' "
                    If NDC_Data.Form.Trim.Length > 0 Then lSQL.Cmd.CommandText &= " OR DRUG_FORM <> '" & NDC_Data.Form.Trim.Replace("'", "''") & "' "
                    If NDC_Data.Side_Effects.Trim.Length > 0 Then lSQL.Cmd.CommandText &= " OR SIDE_EFFECTS <> '" & NDC_Data.Side_Effects.Trim.Replace("'", "''") & "'"
                    If NDC_Data.Caution_Stmt.Trim.Length > 0 Then lSQL.Cmd.CommandText &= " OR CAUTION <> '" & NDC_Data.Caution_Stmt.Trim.Replace("'", "''") & "'"
                    If NDC_Data.Generic.Trim.Length > 0 Then lSQL.Cmd.CommandText &= " OR GENERIC_NAME <> '" & NDC_Data.Generic.Trim.Replace("'", "''") & "'"
                    lSQL.Cmd.CommandText &= " )"
                    ' If an exception occurs while reading, the remaining rows for this NDC are
                    ' abandoned and the loop moves on to the next code.
                    Try
                        lSQL.Rdr = lSQL.Cmd.ExecuteReader
                        While lSQL.Rdr.Read
                            Dim Cntr As Integer = 0
                            Dim Diffs As String = ""
                            ' Both records start from Reset_Med_Info for each row. Only the fields
                            ' found to differ are filled in; the rest keep their reset values.
                            Dim Cur_Med As Med_Info_Struc = Cmn_NonSQL.Reset_Med_Info
                            Dim Prev_Med As Med_Info_Struc = Cmn_NonSQL.Reset_Med_Info


                            Cur_Med.RXNO = lSQL.Rdr(3).ToString
                            Cur_Med.IDNO = CInt(lSQL.Rdr(1).ToString)
                            ' Patient name, built from columns 14 and 13, that groups log entries
                            ' later.
                            Updt_Rec.Ref = lSQL.Rdr(14).ToString.Trim & ", " & lSQL.Rdr(13).ToString.Trim
                            ' Each block below follows the same pattern. A non-empty NDC field
                            ' whose upper-cased text differs from the stored text adds "COLUMN =
                            ' 'value'" to Diffs, copies the stored value into Cur_Med and the NDC
                            ' value into Prev_Med, and increments Cntr. For example, NDC name
                            ' "Aspirin" against stored "ASPIRIN" counts as no difference.
                            If NDC_Data.Name.Trim.Length > 0 And NDC_Data.Name.Trim.ToUpper <> lSQL.Rdr(2).ToString.ToUpper Then
                                Diffs &= " NAME = '" & NDC_Data.Name.Trim.Replace("'", "''") & "' "
                                Cur_Med.NAME = lSQL.Rdr(2).ToString.ToUpper
                                Prev_Med.NAME = NDC_Data.Name.ToUpper
                                Cntr += 1
                            End If
                            If NDC_Data.Brand.Trim.Length > 0 And NDC_Data.Brand.Trim.ToUpper <> lSQL.Rdr(8).ToString.ToUpper Then
                                ' Cntr tells whether an earlier assignment exists, so the
                                ' separator is added only between terms. Two differences give "
                                ' NAME = 'A' , BRAND_NAME = 'B' ".
                                If Cntr > 0 Then Diffs &= ","
                                Diffs &= " BRAND_NAME = '" & NDC_Data.Brand.Trim.Replace("'", "''") & "' "
                                Cur_Med.BRAND_NAME = lSQL.Rdr(8).ToString.ToUpper
                                Prev_Med.BRAND_NAME = NDC_Data.Brand.ToUpper
                                Cntr += 1
                            End If
                            If NDC_Data.Generic.Trim.Length > 0 And NDC_Data.Generic.Trim.ToUpper <> lSQL.Rdr(12).ToString.ToUpper Then
                                If Cntr > 0 Then Diffs &= ","
                                Diffs &= " GENERIC_NAME = '" & NDC_Data.Generic.Trim.Replace("'", "''") & "' "
                                Cur_Med.GENERIC = lSQL.Rdr(12).ToString.ToUpper
                                Prev_Med.GENERIC = NDC_Data.Generic.ToUpper
                                Cntr += 1
                            End If
                            If NDC_Data.Mfg.Trim.Length > 0 And NDC_Data.Mfg.Trim.ToUpper <> lSQL.Rdr(9).ToString.ToUpper Then
                                If Cntr > 0 Then Diffs &= ","
                                Diffs &= " MANUFACTURER = '" & NDC_Data.Mfg.Trim.Replace("'", "''") & "' "
                                Cur_Med.MANUFACTURER = lSQL.Rdr(9).ToString.ToUpper
                                Prev_Med.MANUFACTURER = NDC_Data.Mfg.ToUpper
                                Cntr += 1
                            End If
                            If NDC_Data.Desc.Trim.Length > 0 And NDC_Data.Desc.Trim.ToUpper <> lSQL.Rdr(10).ToString.ToUpper Then
                                If Cntr > 0 Then Diffs &= ","
                                Diffs &= " DESCRIPTION = '" & NDC_Data.Desc.Trim.Replace("'", "''") & "' "
                                Cur_Med.DESCRIPTION = lSQL.Rdr(10).ToString.ToUpper
                                Prev_Med.DESCRIPTION = NDC_Data.Desc.ToUpper
                                Cntr += 1
                            End If
                            If NDC_Data.Form.Trim.Length > 0 And NDC_Data.Form.Trim.ToUpper <> lSQL.Rdr(6).ToString.ToUpper Then
                                If Cntr > 0 Then Diffs &= ","
                                Diffs &= " DRUG_FORM = '" & NDC_Data.Form.Trim.Replace("'", "''") & "' "
                                Cur_Med.DRUG_FORM = lSQL.Rdr(6).ToString.ToUpper
                                Prev_Med.DRUG_FORM = NDC_Data.Form.ToUpper
                                Cntr += 1
                            End If
                            If NDC_Data.Imprint.Trim.Length > 0 And NDC_Data.Imprint.Trim.ToUpper <> lSQL.Rdr(7).ToString.ToUpper Then
                                If Cntr > 0 Then Diffs &= ","
                                Diffs &= " IMPRINT = '" & NDC_Data.Imprint.Trim.Replace("'", "''") & "' "
                                Cur_Med.IMPRINT = lSQL.Rdr(7).ToString.ToUpper
                                Prev_Med.IMPRINT = NDC_Data.Imprint.ToUpper
                                Cntr += 1
                            End If
                            If NDC_Data.Side_Effects.Trim.Length > 0 And NDC_Data.Side_Effects.Trim.ToUpper <> lSQL.Rdr(5).ToString.ToUpper Then
                                If Cntr > 0 Then Diffs &= ","
                                Diffs &= " SIDE_EFFECTS = '" & NDC_Data.Side_Effects.Trim.Replace("'", "''") & "' "
                                Cur_Med.Side_Effects = lSQL.Rdr(5).ToString.ToUpper
                                Prev_Med.Side_Effects = NDC_Data.Side_Effects.ToUpper
                                Cntr += 1
                            End If
                            If NDC_Data.Caution_Stmt.Trim.Length > 0 And NDC_Data.Caution_Stmt.Trim.ToUpper <> lSQL.Rdr(11).ToString.ToUpper Then
                                If Cntr > 0 Then Diffs &= ","
                                Diffs &= " CAUTION = '" & NDC_Data.Caution_Stmt.Trim.Replace("'", "''") & "' "
                                Cur_Med.Cautionary_Statement = lSQL.Rdr(11).ToString.ToUpper
                                Prev_Med.Cautionary_Statement = NDC_Data.Caution_Stmt.ToUpper
                                Cntr += 1
                            End If


                            ' The SQL filter compares raw text, but these checks ignore letter
                            ' case, so a selected row that differs only in case reaches this point
                            ' with Cntr 0 and gets no update.
                            If Cntr > 0 Then
                                Updt_Rec.SortSeq = CInt(lSQL.Rdr(1).ToString)
                                ' Each term ends with a space, so the result reads, for example,
                                ' "UPDATE MEDS SET NAME = 'A' WHERE NDC = 'n' AND IDNO = 12 AND
                                ' PILL_NO = 3", which targets a single pill row.
                                Diffs = "UPDATE MEDS SET " & Diffs
                                Diffs &= "WHERE NDC = '" & lNDC(Ndx).Replace("'", "''") & "' AND "
                                Diffs &= "      IDNO = " & lSQL.Rdr(1).ToString
                                Diffs &= "  AND PILL_NO = " & lSQL.Rdr(0).ToString
                                Updt_Rec.CmdText = Diffs
                                ' Cur_Med holds the database values and becomes Old_Info; Prev_Med
                                ' holds the NDC values and becomes New_Info.
                                Updt_Rec.Old_Info = Cur_Med
                                Updt_Rec.New_Info = Prev_Med
                                DB_Updt.Add(Updt_Rec)
                            End If

                        End While

                        lSQL.Rdr.Close()

                    Catch ex As Exception

                    End Try

                End If

            Next

            ' These track the log header of the current patient group; -1 means no header has been
            ' created yet.
            Dim LastPxRef As String = ""
            Dim Updt_LogID As Integer = -1

            If DB_Updt.Count > 0 Then
                ' Sorting by IDNO groups each patient's updates so that the Ref check below
                ' creates one log header per group.
                DB_Updt.Sort()

                ' All updates share one transaction: every update commits together, or the whole
                ' batch rolls back.
                lSQL.Trx = lSQL.Conn.BeginTransaction
                lSQL.Cmd.Transaction = lSQL.Trx
                Try

                For idx = 0 To DB_Updt.Count - 1
                    lSQL.Cmd.CommandText = DB_Updt(idx).CmdText
                    lSQL.Cmd.ExecuteNonQuery()

                    ' A change in Ref starts a new patient group, and Insert_Log returns the id
                    ' that the detail rows below reference.
                    If LastPxRef <> DB_Updt(idx).Ref Then
                        Updt_LogID = Common.Insert_Log(DB_Updt(idx).Old_Info.IDNO, DB_Updt(idx).Ref, pUserProfile.Logon_User_Id, "MED SYNCHRO")

                        LastPxRef = DB_Updt(idx).Ref
                    End If
                    ' Details are written only when Updt_LogID is not -1. All nine fields are
                    ' logged for each update, including fields that did not change, which carry
                    ' their reset values in both Old and New.
                    If Updt_LogID <> -1 Then
                        Dim RX_Ref = "Rx:" & DB_Updt(idx).Old_Info.RXNO & "  Med:" & DB_Updt(idx).Old_Info.NAME
                        Common.Insert_Log_Details(Updt_LogID, "RX NAME", DB_Updt(idx).Old_Info.NAME, DB_Updt(idx).New_Info.NAME, RX_Ref)
                        Common.Insert_Log_Details(Updt_LogID, "RX DESC", DB_Updt(idx).Old_Info.DESCRIPTION, DB_Updt(idx).New_Info.DESCRIPTION, RX_Ref)
                        Common.Insert_Log_Details(Updt_LogID, "RX MFG", DB_Updt(idx).Old_Info.MANUFACTURER, DB_Updt(idx).New_Info.MANUFACTURER, RX_Ref)
                        Common.Insert_Log_Details(Updt_LogID, "RX FORM", DB_Updt(idx).Old_Info.DRUG_FORM, DB_Updt(idx).New_Info.DRUG_FORM, RX_Ref)
                        Common.Insert_Log_Details(Updt_LogID, "RX SIDE EFF", DB_Updt(idx).Old_Info.Side_Effects, DB_Updt(idx).New_Info.Side_Effects, RX_Ref)
                        Common.Insert_Log_Details(Updt_LogID, "RX BRAND", DB_Updt(idx).Old_Info.BRAND_NAME, DB_Updt(idx).New_Info.BRAND_NAME, RX_Ref)
                        Common.Insert_Log_Details(Updt_LogID, "RX IMPRINT", DB_Updt(idx).Old_Info.IMPRINT, DB_Updt(idx).New_Info.IMPRINT, RX_Ref)
                        Common.Insert_Log_Details(Updt_LogID, "RX GENERIC", DB_Updt(idx).Old_Info.GENERIC, DB_Updt(idx).New_Info.GENERIC, RX_Ref)
                        Common.Insert_Log_Details(Updt_LogID, "RX CAUTION", DB_Updt(idx).Old_Info.Cautionary_Statement, DB_Updt(idx).New_Info.Cautionary_Statement, RX_Ref)
                    End If
                Next
                ' The commit runs only after every update and log call has succeeded.
                lSQL.Trx.Commit()
                Catch ex As Exception
                    ' Any exception in the loop undoes every update made in this batch.
                    lSQL.Trx.Rollback()
                End Try
            End If
            ' The connection is closed only when it was opened, but lSQL is disposed in either
            ' case.
            lSQL.Conn.Close()
        End If
        lSQL.Dispose()
    End Sub

    Private Sub Reset_Refills_Value()
        Dim lSQL As New SQL_Cls.SQL_Connectors(1)

        If Common.OpenConnection2(lSQL.Conn, Common.Manual_Interface_DataBase, True, True) Then
            ' Caps refill values at 99. A stored 150 becomes 99, while 99 or less is left
            ' unchanged.
            lSQL.Cmd.CommandText = "UPDATE MEDS SET REPEATABILITY = 99 WHERE REPEATABILITY >= 100"
            Try
                ' A failure here is ignored, and the connection is still closed afterwards.
                lSQL.Cmd.ExecuteNonQuery()
            Catch ex As Exception

            End Try

            lSQL.Conn.Close()
        End If
        lSQL.Dispose()
    End Sub


    Sub Run_Startup_Tasks()
        ' Starts Do_It on a thread-pool thread. BackgroundWorker throws InvalidOperationException
        ' if the worker is already busy.
        BGW.RunWorkerAsync()

    End Sub


    ''' <summary>
    ''' When disposing is True, the worker is disposed. The disposed flag makes any later call a
    ''' no-op.
    ''' </summary>
    Protected Sub Cleanup(ByVal disposing As Boolean)
        If Not Me.disposed Then
            If disposing Then
                BGW.Dispose()
            End If

            ' Note disposing has been done.
            disposed = True
        End If
    End Sub

    ''' <summary>
    ''' Called at the end of Do_It as well as by owners of this object. It cleans up and skips
    ''' finalization.
    ''' </summary>
    Public Overridable Overloads Sub Dispose() Implements IDisposable.Dispose
        ' Call the Cleanup() sub
        Cleanup(True)

        ' Prevent finalizer from running, as it's not needed
        GC.SuppressFinalize(Me)
    End Sub


End Class
