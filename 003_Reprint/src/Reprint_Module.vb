' Runs the reprint screen. Load_Form loads configuration, authenticates the user, fills the
' facility list, attaches this module's handlers to the Reprint form's controls and starts the
' timers; Timer1's first tick then calls DataGrid_Load to list one row per resident, file and
' birth date from the history or archive database. Print actions read the selected grid rows,
' either through the medication tree in Med_Selection or directly, and either write an
' AES-encrypted request file (DispReprint or DispOrig) to the data directory or pass lists to
' Common's generators. Most actions refuse to start while Common reports a print in progress.
' Config holds the active per-resident configuration, which Load_Required_Config swaps out of
' Full_Config, and nearly every handler resets Auto_Timer_Count, which the auto-logoff tick counts
' up.
Imports Common
Imports System.ComponentModel
Imports Common_Non_SQL
Imports System.IO
Module Reprint_Module


    ''' <summary>
    ''' Single SQL_Cls instance, built from the command-line arguments. It provides connections,
    ''' configuration loading, timestamp formatting and report generation here and in the other
    ''' forms.
    ''' </summary>
    Public Common As New SQL_Cls(My.Application.CommandLineArgs)
    Public Cmn_Nonsql As New Non_SQL
    Public usrProfile As New UserProfile
    ''' <summary>
    ''' Starts as the default profile. Load_Form replaces it with either the validated user or the
    ''' public profile.
    ''' </summary>
    Public pUserProfile As UserProfile.Users_Profile_Struc = usrProfile.Init_User_Profile()
    Public Full_Config As Non_SQL.Full_Config_Struc
    Public Config As Non_SQL.Config_Struc
    ''' <summary>
    ''' Counted up by Auto_Logoff_Timer_Tick and reset to 0 by user activity; the logoff dialog
    ''' reads it to fill its progress bar.
    ''' </summary>
    Public Auto_Timer_Count As Int32 = 0
    Public ColAutoSize As New List(Of DataGridViewAutoSizeColumnMode)
    Public Action As String
    ''' <summary>
    ''' DataGrid_Load switches this between the history and archive databases. Every later query on
    ''' the selected rows and every generated request uses it, so actions taken after an archive
    ''' search read the archive.
    ''' </summary>
    Public DB_To_Use As String = Common.History_DataBase
    ''' <summary>
    ''' Pos_LblType and Pos_Dates index comma-split M lines in the activity report; POS_Name is the
    ''' NAME column index of the grid query reader.
    ''' </summary>
    Public Const Pos_FileIndex = 6
    Public Const Pos_LblType = 4
    Public Const POS_Tstmp = 5
    Public Const Pos_Dates = 3
    Public Const Pos_Facility = 2
    Public Const Pos_FLine = 7
    Public Const POS_Name = 0
    ''' <summary>
    ''' Major part of the executable's file version, converted to text.
    ''' </summary>
    Public CurPatch_No As String = FileVersionInfo.GetVersionInfo(System.Windows.Forms.Application.ExecutablePath).FileMajorPart
    Public Active_Socket_Thread As String = ""
    Public Socket_Thread_In_Progress As Boolean = False
    ''' <summary>
    ''' Start of the window passed to Get_Last_Config_Chg_Tstmp; it moves forward each time a reload
    ''' happens.
    ''' </summary>
    Private Last_Tstamp_Config_Read As DateTime = Now
    ''' <summary>
    ''' Set by the Stop button and polled inside DataGrid_Load's read loop. The DoEvents calls in
    ''' that loop are what let the click get through.
    ''' </summary>
    Public Stop_Load As Boolean
    ''' <summary>
    ''' Written by Set_Facility_Info and read right afterwards by Load_Required_Config; it holds
    ''' only the most recently looked-up facility.
    ''' </summary>
    Dim Facility_Info As Non_SQL.Facility_Struc
    '
    '--------------- Set the Auto_Logoff Count to 0.
    '
    Public Sub Reset_Auto_Logoff_Timer()
        Auto_Timer_Count = 0
    End Sub

    '
    '--------------- Checks if the Config file has been updated and if yes Reloads the Global Configuration
    '
    Public Sub Reload_Config_If_Needed()
        Dim Act As String

        ' Joins the Component letter of every change since the last read into one string; for
        ' example, records with "B" and "C" give "BC", which triggers a reload. The timestamp is
        ' moved forward before Load_Config runs.
        Act = String.Concat(Common.Get_Last_Config_Chg_Tstmp(Last_Tstamp_Config_Read, -1).Select(Function(c) c.Component))
        If Act.Contains("A") Or Act.Contains("C") Then
            Last_Tstamp_Config_Read = Now
            Load_Config()
        End If
    End Sub

    '
    '-------------- Count to see if th Auto_Logoff has elapsed
    '
    Public Sub Auto_Logoff_Timer_Tick()

        ' The threshold is (minutes − 1) × 60 + 30 ticks, e.g. 270 for 5 minutes. The timer stops
        ' while the dialog is up. Only an Abort result logs the event and ends the program with
        ' End; any other result resets the count and restarts the timer.
        If Config.Common.Security_Auto_Logoff > 0 Then    ' First Check if Auto-Logoff is turned ON
            Auto_Timer_Count += 1
            If Auto_Timer_Count >= (Config.Common.Security_Auto_Logoff - 1) * 60 + 30 Then
                Reprint.Auto_Logoff_Timer.Stop()
                If Auto_Logoff.ShowDialog = System.Windows.Forms.DialogResult.Abort Then
                    usrProfile.Log_Security_Event(usrProfile.Log_Auto_Logoff, pUserProfile.User_Id, "REPRINTS", "")
                    End
                End If
                Reset_Auto_Logoff_Timer()
                Reprint.Auto_Logoff_Timer.Start()
            End If
        End If
    End Sub
    '
    '-------------------- Load the configuration for the CorrectionType
    '
    Public Sub Load_Config()

        ' Fills Full_Config, then makes entry 0 of the Std and Rpt lists the active one.
        ' Load_Required_Config later switches to a resident's or facility's named entry.
        Common.Exec_Load_Config(Full_Config, True, True, True, False, -1)
        Config.Common = Full_Config.Common
        Config.Std = Full_Config.Std(0)
        Config.Rpt = Full_Config.Rpt(0)

    End Sub
    '
    '--------------- Initial Screen Load and Entry Point Fur the customer
    '
    Public Sub Load_Form()

        Load_Config()

        ' The tick handler is attached only when auto-logoff is on. With 0 minutes, the timer
        ' started at the end of Load_Form fires with no handler from here attached.
        If Config.Common.Security_Auto_Logoff > 0 Then
            Reprint.Auto_Logoff_Timer.Enabled = True
            AddHandler Reprint.Auto_Logoff_Timer.Tick, AddressOf Auto_Logoff_Timer_Tick

        Else
            Reprint.Auto_Logoff_Timer.Enabled = False

        End If

        ' With security on, a user lacking the REPRINTS function gets a message, and the form
        ' closes before any handler below is attached. With security off, a fixed public profile
        ' is used.
        If Config.Common.Security Then

            pUserProfile = usrProfile.Validate_Authentification("REPRINTS", Config.Common.Machine_GUID)

            If Not pUserProfile.Function_Authorized Then
                MsgBox("You are not authorized to this function. " &
                           "Please Logon with a valid userid.")

                Reprint.Close()
                Exit Sub
            End If
        Else
            pUserProfile = usrProfile.Authenticate_User("Public", "Public", "", Config.Common)
        End If

        Reprint.Facility.Items.Clear()
        ' Index 0 is the "Any Facility" entry, which Select_Btn_Click recognises by its text; the
        ' configured facility IDs follow it.
        Reprint.Facility.Items.Add("Any Facility")
        For i As Integer = 0 To Config.Common.Facilities.Count - 1
            Reprint.Facility.Items.Add(Config.Common.Facilities(i).Facility_ID)

        Next
        ' The default selection window runs from today to seven days ahead; Select_Btn_Click reads
        ' it.
        Reprint.St_Date.Value = Today
        Reprint.End_Date.Value = Today.AddDays(7)
        Reprint.Facility.SelectedIndex = 0
        Reprint.Showall_button.Visible = False

        '''''' New Menu Controls ''''''''''''
        AddHandler Reprint.Serial_Srch.Click, AddressOf Serial_Search_Click
        ' These handlers are attached with AddHandler rather than Handles clauses. Each call adds
        ' one subscription, so the controls go live only once Load_Form reaches this point.
        AddHandler Reprint.Clr_Btn.Click, AddressOf Clr_Btn_Click
        AddHandler Reprint.Select_Btn.Click, AddressOf Select_Btn_Click
        AddHandler Reprint.MDC_Button.Click, AddressOf MDC_Button_Click
        AddHandler Reprint.POS_Button.Click, AddressOf POS_Button_Click
        AddHandler Reprint.QOH.Click, AddressOf QOH_Button_Click
        AddHandler Reprint.P_Profile_Btn.Click, AddressOf Profile_Button_Click
        AddHandler Reprint.GenerateEMPTYMARToolStripMenuItem.Click, AddressOf GenerateEmptyMARToolStripMenuItem_Click

        AddHandler Reprint.DataGridView2.KeyPress, AddressOf DataGridView2_KeyPress
        AddHandler Reprint.Showall_button.Click, AddressOf Showall_button_Click
        AddHandler Reprint.Search_Button.Click, AddressOf Search_Button_Click
        AddHandler Reprint.DataGridView2.SelectionChanged, AddressOf DataGridView2_SelectionChanged
        AddHandler Reprint.Exit_Button.Click, AddressOf Exit_Button_Click
        AddHandler Reprint.Printall_Btn.Click, AddressOf Printall_Btn_Click
        AddHandler Reprint.Refresh_Button.Click, AddressOf Refresh_Button_Click

        AddHandler Reprint.MVR_Button.Click, AddressOf MVR_Button_Click
        AddHandler Reprint.MAR_Button.Click, AddressOf MAR_Button_Click
        AddHandler Reprint.MOR_Button.Click, AddressOf MOR_Button_Click
        AddHandler Reprint.Activity_Rpt_Btn.Click, AddressOf Act_Rpt_Click
        AddHandler Reprint.SN_List_Btn.Click, AddressOf SerialNumberListToolStripMenuItem_Click

        AddHandler Reprint.TabControl1.MouseHover, AddressOf PrintPanel_Open
        AddHandler Reprint.TabControl1.Click, AddressOf PrintPanel_Click
        AddHandler Reprint.RXList_Button.Click, AddressOf RXList_Button_Click
        AddHandler Reprint.CSMDR_Button.Click, AddressOf CSMDR_Button_Click
        AddHandler Reprint.Ctrl_Drug_Button.Click, AddressOf Ctrl_Drug_Report_Click
        AddHandler Reprint.Hdr_Button.Click, AddressOf Header_Button_Click

        '
        '----------------- The Checkboxes that appear as images have their indicator checkbox hidden behind the image.
        '----------------- Since the image allows us to see if sellectedd or not
        AddHandler Reprint.STD_Select.CheckedChanged, AddressOf STD_CheckedChanged
        AddHandler Reprint.MAR_Select.CheckedChanged, AddressOf MAR_Select_CheckedChanged
        AddHandler Reprint.MOR_Select.CheckedChanged, AddressOf MOR_Select_CheckedChanged
        AddHandler Reprint.Pos_Select.CheckedChanged, AddressOf POS_Select_CheckedChanged
        AddHandler Reprint.QOH_Select.CheckedChanged, AddressOf QOH_Select_CheckedChanged
        AddHandler Reprint.P_Profile_Select.CheckedChanged, AddressOf P_PRof_Select_CheckedChanged
        AddHandler Reprint.RxList_Select.CheckedChanged, AddressOf Rxlist_Select_CheckedChanged

        '----------------- The Check Boxes that don't have images are the text are changed on click
        AddHandler Reprint.MDC_Select.Click, AddressOf MDC_Select_Click
        AddHandler Reprint.MVR_Select.Click, AddressOf MVR_Select_Click
        AddHandler Reprint.CtrlDrug_Select.Click, AddressOf CtrlDrug_Select_Click
        AddHandler Reprint.CSMDR_Select.Click, AddressOf CSMDR_Select_Click
        ' Timer1's tick performs the first grid load once the form is on screen.
        AddHandler Reprint.Timer1.Tick, AddressOf Timer1_Tick
        AddHandler Reprint.Stop_Btn.Click, AddressOf Stop_Btn_Click
        AddHandler Reprint.ReprintListToolStripMenuItem.Click, AddressOf ReprintListToolStripMenuItem_Click


        '
        '--------------- Add the Reprint Size Trigger
        '
        AddHandler Reprint.SizeChanged, AddressOf Reprint_SizeChanged

        AddHandler Reprint.RemoveEntryToolStripMenuItem.Click, AddressOf RemoveEntryToolStripMenuItem_Click
        AddHandler Reprint.ConsultArchiveToolStripMenuItem.Click, AddressOf ConsultArchiveToolStripMenuItem_Click

        Reprint.Timer1.Enabled = True
        Dim Tmpsize As Size = Reprint.Size
        ' Widening the form by one pixel raises SizeChanged, so Reprint_SizeChanged lays out the
        ' grid, panel and progress controls for the starting size.
        Tmpsize.Width += 1

        Reprint.Size = Tmpsize

        ' Start enables the timer in either branch above. When auto-logoff is off, no Tick handler
        ' from this module is attached to it.
        Reprint.Auto_Logoff_Timer.Start()

    End Sub

    Private Sub ConsultArchiveToolStripMenuItem_Click(sender As Object, e As EventArgs)

        ' The menu item stays disabled while the dialogs are open so it cannot be re-entered. On
        ' OK, null VERSION values in the archive are blanked first, then the archive clause in
        ' Search_Dlg.Res drives DataGrid_Load.
        Reprint.ConsultArchiveToolStripMenuItem.Enabled = False
        If Search_Dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            Reset_Version_Null()
            DataGrid_Load(, , , Search_Dlg.Res)
        End If

        Reprint.ConsultArchiveToolStripMenuItem.Enabled = True

    End Sub
    ''' <summary>
    ''' Refills DataGridView2 using the first criterion that applies, in this order: Archive_Search
    ''' (a FROM/WHERE clause run on the archive), no criteria at all, Srch (name or facility
    ''' substring), Serno (serial-number substring), then PC_Name (exact CALLER). Two connections
    ''' are needed because the second runs the total count and a per-row HIST_PRINTOUT check while
    ''' the first still has its reader open.
    ''' </summary>
    Public Sub DataGrid_Load(Optional ByVal Srch As String = "", Optional Serno As String = "", Optional ByVal PC_Name As String = "", Optional Archive_Search As String = "")
        Dim DB_conn_1 As New SQL_Cls.SQL_Connectors(1)
        Dim DB_conn_2 As New SQL_Cls.SQL_Connectors(1)
        Dim ltstr As String
        Dim What As String = ""
        Dim Test As String
        Dim j As Int32
        Test = ""
        '
        '------------ If we are loading an Archive File (Bottom DataGrid will inticate count with Archive2 extension
        '------------ this will indicate this is to be loaded from archive instead
        '
        Reload_Config_If_Needed()
        '
        '
        Reprint.DataGridView2.Rows.Clear()
        '
        Common.DoEvents()

        ' Cleared so that a Stop press from an earlier load does not end this one.
        Stop_Load = False
        ' DB_To_Use is fixed here for every later action on the listed rows.
        If Archive_Search.Length > 0 Then
            DB_To_Use = Common.Archive_DataBase
        Else
            DB_To_Use = Common.History_DataBase
        End If

        ' If either connection fails nothing is queried, but the progress controls and selection
        ' boxes are still reset below.
        If Common.OpenConnection2(DB_conn_1.Conn, DB_To_Use, True, True) And Common.OpenConnection2(DB_conn_2.Conn, DB_To_Use, True, True) Then

            ' Search_Button_Click and Serial_Search_Click pass Nothing for the criterion they do
            ' not use. Normalising it to an empty string keeps the Length tests below valid.
            If Srch Is Nothing Then
                Srch = ""
            End If
            If Serno Is Nothing Then
                Serno = ""
            End If

            If Archive_Search.Trim.Length > 0 Then
                ' Archive_Search is spliced between the column list and GROUP BY. It must
                ' therefore supply FROM and WHERE, alias the history table as T1 (the select names
                ' T1.CALL_TSTMP) and end with a space.
                DB_conn_1.Cmd.CommandText = "SELECT NAME, DATERANGE, LABEL_TYPE, T1.CALL_TSTMP, FILENAME, F_LINE, FACILITY, COUNT(DISTINCT LABEL_TYPE), BIRTHDATE, VERSION "
                DB_conn_1.Cmd.CommandText &= Archive_Search
                DB_conn_1.Cmd.CommandText &= "GROUP BY NAME, FILENAME, BIRTHDATE "
                DB_conn_1.Cmd.CommandText &= " ORDER BY FILENAME DESC, NAME"

                DB_conn_2.Cmd.CommandText = "SELECT COUNT(*) "
                DB_conn_2.Cmd.CommandText &= Archive_Search
            Else

                ' With no criteria only STD and PRN records are listed. The name/facility and
                ' serial searches apply no label-type filter.
                If Srch.Length = 0 And Serno.Length = 0 And PC_Name.Length = 0 Then
                    DB_conn_1.Cmd.CommandText = "SELECT NAME, DATERANGE, LABEL_TYPE, CALL_TSTMP, FILENAME, F_LINE, FACILITY , COUNT(DISTINCT LABEL_TYPE), BIRTHDATE, VERSION "
                    DB_conn_1.Cmd.CommandText &= "FROM HISTORY "

                    DB_conn_1.Cmd.CommandText &= "WHERE LABEL_TYPE IN ('STD','PRN') "
                    DB_conn_1.Cmd.CommandText &= "GROUP BY NAME, FILENAME, BIRTHDATE"
                    DB_conn_1.Cmd.CommandText &= " ORDER BY FILENAME DESC, NAME"


                    DB_conn_2.Cmd.CommandText = "SELECT COUNT(*) "
                    DB_conn_2.Cmd.CommandText &= "FROM HISTORY "
                    DB_conn_2.Cmd.CommandText &= "WHERE LABEL_TYPE IN ('STD','PRN') "
                ElseIf Srch.Length > 0 Then
                    DB_conn_1.Cmd.CommandText = "SELECT NAME, DATERANGE,LABEL_TYPE, CALL_TSTMP, FILENAME, F_LINE, FACILITY, COUNT(DISTINCT LABEL_TYPE), BIRTHDATE, VERSION "
                    DB_conn_1.Cmd.CommandText &= "FROM HISTORY "
                    ' The search text is trimmed and upper-cased, and its quotes are doubled so a
                    ' quote cannot end the literal. It matches anywhere in NAME or FACILITY.
                    DB_conn_1.Cmd.CommandText &= " WHERE( NAME LIKE '%" & Srch.Trim.ToUpper.Replace("'", "''") & "%' or "
                    DB_conn_1.Cmd.CommandText &= "       FACILITY LIKE '%" & Srch.Trim.ToUpper.Replace("'", "''") & "%')"
                    DB_conn_1.Cmd.CommandText &= "GROUP BY NAME,  FILENAME, BIRTHDATE "
                    DB_conn_1.Cmd.CommandText &= " ORDER BY FILENAME DESC, NAME"

                    DB_conn_2.Cmd.CommandText = "SELECT COUNT(*) "
                    DB_conn_2.Cmd.CommandText &= "FROM HISTORY "
                    DB_conn_2.Cmd.CommandText &= " WHERE( NAME LIKE '%" & Srch.Trim.ToUpper.Replace("'", "''") & "%' or "
                    DB_conn_2.Cmd.CommandText &= "       FACILITY LIKE '%" & Srch.Trim.ToUpper.Replace("'", "''") & "%')"

                ElseIf Serno.Length > 0 Then
                    ' Serial searches join HIST_SERIAL on CALL_TSTMP, so a record is listed when
                    ' any of its serials contains the text.
                    DB_conn_1.Cmd.CommandText = "SELECT DISTINCT NAME, DATERANGE, LABEL_TYPE, T1.CALL_TSTMP, FILENAME, F_LINE, FACILITY, COUNT(DISTINCT LABEL_TYPE), BIRTHDATE, VERSION "
                    DB_conn_1.Cmd.CommandText &= " FROM HISTORY T1, HIST_SERIAL T2"
                    DB_conn_1.Cmd.CommandText &= " WHERE T1.CALL_TSTMP = T2.CALL_TSTMP AND "
                    DB_conn_1.Cmd.CommandText &= " T2.SERIAL LIKE '%" & Serno.Trim.ToUpper.Replace("'", "''") & "%'"
                    DB_conn_1.Cmd.CommandText &= "GROUP BY NAME, FILENAME, BIRTHDATE "
                    DB_conn_1.Cmd.CommandText &= " ORDER BY FILENAME DESC, NAME"

                    DB_conn_2.Cmd.CommandText = "SELECT COUNT(*) "
                    DB_conn_2.Cmd.CommandText &= " FROM HISTORY T1, HIST_SERIAL T2"
                    DB_conn_2.Cmd.CommandText &= " WHERE T1.CALL_TSTMP = T2.CALL_TSTMP AND "
                    DB_conn_2.Cmd.CommandText &= " T2.SERIAL LIKE '%" & Serno.Trim.ToUpper.Replace("'", "''") & "%'"
                ElseIf PC_Name.Length > 0 Then
                    DB_conn_1.Cmd.CommandText = "SELECT NAME, DATERANGE, LABEL_TYPE, CALL_TSTMP, FILENAME, F_LINE, FACILITY, COUNT(DISTINCT LABEL_TYPE), BIRTHDATE, VERSION "
                    DB_conn_1.Cmd.CommandText &= "FROM HISTORY "
                    DB_conn_1.Cmd.CommandText &= "WHERE LABEL_TYPE IN ('STD','PRN') AND CALLER = '" & PC_Name.Replace("'", "''") & "'"
                    DB_conn_1.Cmd.CommandText &= "GROUP BY NAME, FILENAME, BIRTHDATE "
                    DB_conn_1.Cmd.CommandText &= " ORDER BY FILENAME DESC, NAME"

                    DB_conn_2.Cmd.CommandText = "SELECT COUNT(*) "
                    DB_conn_2.Cmd.CommandText &= "FROM HISTORY "
                    DB_conn_2.Cmd.CommandText &= "WHERE LABEL_TYPE IN ('STD','PRN') AND CALLER = '" & PC_Name.Replace("'", "''") & "'"
                End If
            End If

            Dim ttl As Int32 = 0

            Try
                ' The count only feeds the progress bar. If it fails, 1 is used and the bar
                ' reaches 100 on the first row.
                ttl = DB_conn_2.Cmd.ExecuteScalar()
            Catch ex As Exception
                ttl = 1
            End Try

            j = 0
            Reprint.ProgressBar1.Value = 0
            Reprint.ProgressBar1.Visible = True
            ' GroupBox1 is hidden and the Stop button shown for the duration of the load; both are
            ' restored after the connections close.
            Reprint.GroupBox1.Visible = False
            Reprint.Stop_Btn.Visible = True
            Reprint.Progress_Date.Visible = True 'We add date to indicate progress
            Try
                Common.DoEvents()
                DB_conn_1.Rdr = DB_conn_1.Cmd.ExecuteReader

                While DB_conn_1.Rdr.Read 'Load our data in a list
                    j += 1
                    ' The bar is updated only when the rounded percentage rises, which also limits
                    ' the DoEvents calls. With ttl at 400, rows 1 and 2 round to 0 (0.25, and 0.5
                    ' under banker's rounding) and row 3 gives 1, the first update.
                    If CInt(j / ttl * 100) > Reprint.ProgressBar1.Value Then
                        Reprint.ProgressBar1.Value = System.Math.Min(CInt(j / ttl * 100), 100)
                        Reprint.Progress_Date.Text = "Loaded until : " & Common.Return_TimeStamp(DB_conn_1.Rdr, 3).Substring(0, 10)
                        Common.DoEvents()
                    End If

                    ' Stop_Load is checked after the DoEvents above, which is where a Stop click
                    ' gets processed. Rows already added stay in the grid.
                    If Stop_Load Then
                        Exit While
                    End If

                    ' The key combines name, date range, F line and birth date. What holds only
                    ' the previous key, so only consecutive rows with the same key collapse into
                    ' one grid row.
                    Test = (DB_conn_1.Rdr.Item(POS_Name).ToString & DB_conn_1.Rdr.Item(1).ToString & DB_conn_1.Rdr.Item(5).ToString) + DB_conn_1.Rdr.Item(8)

                    If Test <> What Then
                        '
                        '--------------------- We load the 1st elements which are special Strings
                        '---------------------- Then we load a String array we use for our DataGrid.  We will not list the Records that don't contain a PDFName
                        '----------------------- When ALL LAbels are printed there will be a record in the PRinted Records Datatable indicating all labels printed was OK
                        ltstr = Common.Return_TimeStamp(DB_conn_1.Rdr, 3)
                        Dim Ty As String
                        ' A COUNT(DISTINCT LABEL_TYPE) of 1 shows that single type; a group
                        ' holding both STD and PRN shows "STD + PRN".
                        If CInt(DB_conn_1.Rdr.Item(7)) = 1 Then
                            Ty = DB_conn_1.Rdr.Item(2).ToString
                        Else
                            Ty = "STD + PRN"
                        End If

                        ' Grid column order: 0 name, 1 birth date, 2 facility, 3 date range, 4
                        ' type, 5 call timestamp, 6 file name, 7 F line, 8 version. Other routines
                        ' read cells by these indexes, so the order must not change.
                        Reprint.DataGridView2.Rows.Add(New Object() {DB_conn_1.Rdr.Item(POS_Name).ToString, DB_conn_1.Rdr.Item(8), DB_conn_1.Rdr.Item(6).ToString, DB_conn_1.Rdr.Item(1).ToString, Ty, ltstr, DB_conn_1.Rdr.Item(4).ToString, DB_conn_1.Rdr.Item(5).ToString, DB_conn_1.Rdr.Item(9)})
                        '
                        '----------- We check if label was printed. then change color fo that line
                        '
                        DB_conn_2.Cmd.CommandText = "SELECT COUNT(*) FROM HIST_PRINTOUT WHERE CALL_TSTMP = '" & ltstr & "' "
                        ' This check runs on the second connection while the first reader is open.
                        ' A timestamp with no HIST_PRINTOUT row gets LightGoldenrodYellow, the
                        ' marker that STD_CheckedChanged and Set_Buttons test for.
                        If CInt(DB_conn_2.Cmd.ExecuteScalar) = 0 Then
                            Reprint.DataGridView2.Rows(Reprint.DataGridView2.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightGoldenrodYellow
                        End If
                        What = Test 'This is used to avoid adding duplicate names
                    End If

                End While

                DB_conn_1.Rdr.Close()
            Catch ex As Exception
                ' On any read error the message is shown, and the grid keeps whatever rows were
                ' already added.
                MsgBox("Error Reading History.  call Zentaza-USA" & vbNewLine & "Msg:" & ex.Message)

            End Try

            '
            DB_conn_1.Conn.Close()
            DB_conn_2.Conn.Close()
        End If

        DB_conn_1.Dispose()
        DB_conn_2.Dispose()

        Reprint.ProgressBar1.Visible = False
        Reprint.Progress_Date.Visible = False
        Reprint.Stop_Btn.Visible = False
        Reprint.GroupBox1.Visible = True

        '
        '
        '------------- At startup, we uncheck the name given to select all line selection mode for med select
        '-------------- If No line is selected then set them all to Checked.  we do that
        Reprint.STD_Select.Checked = False
        ' Unchecking a box raises its CheckedChanged handler only when it was checked; the handler
        ' then restores the "ALL" text look.
        Reprint.MAR_Select.Checked = False
        Reprint.MOR_Select.Checked = False
        Reprint.Pos_Select.Checked = False
        Reprint.P_Profile_Select.Checked = False
        Reprint.RxList_Select.Checked = False
        Reprint.QOH_Select.Checked = False
        ' Reopens the side print panel after every load.
        PrintPanel_Open(Reprint, e:=Nothing)

        ' The final order is by the Prt_Date column, descending, whatever order the query
        ' returned.
        Reprint.DataGridView2.Sort(Reprint.Prt_Date, System.ComponentModel.ListSortDirection.Descending)

    End Sub

    Public Function Version_Supports_BirthDate(Version As String) As Boolean
        Dim VersionCode As Int32

        If Version IsNot Nothing Then
            VersionCode = 0
            Dim VersionItems As String() = Split(Version, ".")
            If VersionItems.Length = 4 Then
                If CInt(VersionItems(0)) >= 10 Then
                    VersionCode = CInt(CDbl(VersionItems(0)) - 5) * 1000
                Else
                    VersionCode = CInt(VersionItems(0)) * 1000
                End If
                VersionCode += CInt(VersionItems(1)) * 100
                VersionCode += CInt(VersionItems(2)) * 10
                VersionCode += CInt(VersionItems(3))
            End If
            If VersionCode >= 6300 Then
                Return True
            End If
        End If
        Return False

    End Function
    ''' <summary>
    ''' For each selected row, reads that file's stored lines in SEQ order. For the F line belonging
    ''' to the row's resident, it emits three entries (the row's F line, "T " + What, and "I" +
    ''' file|timestamp|database) followed by that resident's M lines. The result is written
    ''' encrypted to DispReprint, or a message is shown when nothing qualified.
    ''' </summary>
    Public Sub Generate_Original_File(What As String)
        Dim MrgLine As String
        Dim NStruc As List(Of String)
        Dim NPrnStruc As New List(Of String)
        Dim MLine As String
        Dim PStruc As Non_SQL.F_Line_Struc
        Dim FStruc As List(Of String) = New List(Of String)
        Dim Connection As New SQL_Cls.SQL_Connectors(1)
        Dim OutFile As String
        Dim RecFound As Boolean = False
        Dim MLStruc As Non_SQL.M_Line_Struc
        Dim F_Line_Found As Boolean = False
        Dim Data_Line As String

        If Common.OpenConnection2(Connection.Conn, DB_To_Use, True, True) Then
            For J = 0 To Reprint.DataGridView2.SelectedRows.Count - 1

                Connection.Cmd.CommandText = "SELECT DATA FROM HIST_FILEDATA_ROOT T1, HIST_FILEDATA T2 "
                Connection.Cmd.CommandText &= " WHERE T1.FILE_SEQ = T2.FILE_SEQ  AND DATA <> ''"
                Connection.Cmd.CommandText &= "  AND  T1.FILENAME = '" + Reprint.DataGridView2.SelectedRows.Item(J).Cells(6).Value.ToString.Replace("'", "''") & "'"
                Connection.Cmd.CommandText &= " ORDER BY SEQ"

                Connection.Rdr = Connection.Cmd.ExecuteReader
                While Connection.Rdr.Read
                    Data_Line = Connection.Rdr.Item(0)
                    ' F lines are recognised case-insensitively. Each one ends the previous
                    ' resident's block, so RecFound is cleared first.
                    If Data_Line.Substring(0, 1).ToUpper = "F" Then
                        RecFound = False
                        ' When the previous matched block received no M line, its three entries
                        ' are removed from the end (I, then T, then the F line), so [F, "T MAR",
                        ' "I…"] becomes empty.
                        If Not F_Line_Found And NPrnStruc.Count > 0 AndAlso NPrnStruc.Item(NPrnStruc.Count - 1).StartsWith("I") Then

                            NPrnStruc.RemoveAt(NPrnStruc.Count - 1)
                            NPrnStruc.RemoveAt(NPrnStruc.Count - 1)
                            NPrnStruc.RemoveAt(NPrnStruc.Count - 1)

                        End If
                        F_Line_Found = False
                        ' The leading record letter is dropped before parsing.
                        PStruc = Common.Read_F_Line(Data_Line.Substring(1, Data_Line.Length - 1), False, 0)
                        ' The parsed name must equal the grid's "LAST, FIRST" text. The birth date
                        ' is compared too, but only when the row's version passes
                        ' Version_Supports_BirthDate.
                        If (PStruc.LastName.ToUpper & ", " & PStruc.FirstName.ToUpper = Reprint.DataGridView2.SelectedRows.Item(J).Cells(0).Value.ToString AndAlso (Not Version_Supports_BirthDate(Reprint.DataGridView2.SelectedRows.Item(J).Cells("Version").Value) Or (Version_Supports_BirthDate(Reprint.DataGridView2.SelectedRows.Item(J).Cells("Version").Value) And PStruc.BirthDate = Reprint.DataGridView2.SelectedRows.Item(J).Cells("BirthDate").Value.ToString))) Then
                            ' Switches Config to this resident's configuration, so the
                            ' Force_Db_Desc and controlled-drug level used on its M lines come
                            ' from it.
                            Load_Required_Config(PStruc)
                            NPrnStruc.Add(Reprint.DataGridView2.SelectedRows.Item(J).Cells(7).Value.ToString)
                            NPrnStruc.Add("T " & What)
                            NPrnStruc.Add("I" & Reprint.DataGridView2.SelectedRows.Item(J).Cells(6).Value.ToString & "|" & Common.Return_TimeStamp(Reprint.DataGridView2.SelectedRows.Item(J).Cells(5).Value.ToString) & "|" & DB_To_Use)
                            RecFound = True
                        End If
                    ElseIf Data_Line.Substring(0, 1) = "M" And RecFound Then ' Append Med Lines if we are pulling all Lines --- We Check the Serial Number to only send back the serial number
                        MLStruc = Common.Read_M_Line(Data_Line, Config.Std.Force_Db_Desc)
                        ' For CDR, a med is kept only when its CSA schedule passes
                        ' CDR_Valid_Controlled_Med at the configured level. Every other request
                        ' type keeps all meds.
                        If (What = "CDR" And Cmn_Nonsql.CDR_Valid_Controlled_Med(Config.Rpt.CtrlDrug_CSA_Level, MLStruc.CSA_Schedule)) Or (What <> "CDR") Then
                            NPrnStruc.Add(Data_Line)
                            F_Line_Found = True
                        End If

                    End If
                End While
                Connection.Rdr.Close()

                ' Applies the same cleanup to the file's last block once the reader has finished.
                If Not F_Line_Found And NPrnStruc.Count > 0 AndAlso NPrnStruc.Item(NPrnStruc.Count - 1).StartsWith("I") Then

                    NPrnStruc.RemoveAt(NPrnStruc.Count - 1)
                    NPrnStruc.RemoveAt(NPrnStruc.Count - 1)
                    NPrnStruc.RemoveAt(NPrnStruc.Count - 1)

                End If
            Next
            Connection.Conn.Close()
        End If
        '
        '-------- Now we Save the File
        '
        If NPrnStruc.Count > 0 Then
            ' Overwrites the request file. The lines are joined with newlines, the trailing
            ' newline is trimmed and the whole text is encrypted in one call.
            OutFile = SQL_Cls.DataDir & Non_SQL.DispReprint
            Dim PrtStream As New StreamWriter(OutFile, False)

            Dim OutLine As String = ""
            For I = 0 To NPrnStruc.Count - 1 'Now Output all our New Labels
                OutLine &= NPrnStruc(I) & vbNewLine
            Next
            PrtStream.Write(Cmn_Nonsql.AES_Encrypt(OutLine.TrimEnd(vbNewLine.ToCharArray())))
            PrtStream.Close()
            PrtStream.Dispose()
            NPrnStruc.Clear()

        Else
            ' An empty result writes no file, so any earlier request file is left unchanged.
            If What = "CDR" Then
                MsgBox("No Controlled Meds in the Selection")
            Else
                MsgBox("No Records found")
            End If
        End If
        '
        Connection.Dispose()
    End Sub

    Public Sub Reset_Version_Null()
        Dim Connection As New SQL_Cls.SQL_Connectors(1)

        ' Only the archive database is updated. Null VERSION values become empty strings, which
        ' Version_Supports_BirthDate treats as not supporting birth dates.
        If Common.OpenConnection2(Connection.Conn, Common.Archive_DataBase, True, True) Then
            Connection.Cmd.CommandText = "UPDATE HISTORY SET VERSION = '' WHERE VERSION IS NULL"
            Connection.Cmd.ExecuteNonQuery()
            Connection.Conn.Close()
        End If

        Connection.Dispose()

    End Sub
    '
    '-------------- Generate MDC File
    '
    Public Sub MDC_Button_Click(sender As Object, e As EventArgs)
        Dim MDC_File As List(Of Non_SQL.MDC_Gen_Struc)
        Dim fargs As Non_SQL.MDC_Gen_Struc

        Reset_Auto_Logoff_Timer()
        If Not Common.Print_In_Progress() Then
            MDC_File = New List(Of Non_SQL.MDC_Gen_Struc)

            ' Builds one entry per selected row: file name from column 6, F line from column 7,
            ' and MDC_Select's ALL/STD/PRN text as label type. Common writes the result to
            ' DispReprint using DB_To_Use.
            For J = 0 To Reprint.DataGridView2.SelectedRows.Count - 1
                fargs.File = Reprint.DataGridView2.SelectedRows.Item(J).Cells(6).Value.ToString
                fargs.Fline = Reprint.DataGridView2.SelectedRows.Item(J).Cells(7).Value.ToString
                fargs.Label_Type = Reprint.MDC_Select.Text
                MDC_File.Add(fargs)

            Next
            Common.MDC_File_Generate(MDC_File, Config, DB_To_Use, SQL_Cls.DataDir & Non_SQL.DispReprint)
        End If

    End Sub

    '
    '-------------- Returns True if the GUID is Populated in the F_Line
    '
    Public Function F_Line_Has_Guid(RText As String) As Boolean
        Dim FStruc As Non_SQL.F_Line_Struc
        Dim Now_Time As DateTime = Now
        ' True when the parsed Guid has at least 10 characters after trimming. MVR_Button_Click
        ' refuses the whole selection if any row fails this test.
        FStruc = Common.Read_F_Line(RText, False, 7)
        If FStruc.Guid.Trim.Length >= 10 Then
            Return True
        End If
        Return False

    End Function
    '
    '------- Find if M_Line has PRN in it
    '
    Public Function Contient_PRN(L As String) As Boolean
        ' Case-insensitive test for ",PRN" anywhere in the line, so any field beginning with PRN
        ' after a comma counts; "M1,x,prn" is True.
        If L.ToUpper.Contains(",PRN") Then
            Return True
        Else
            Return False
        End If

    End Function
    '
    '------------- We populate the Treeview with TStamp all label we print and select which ones to print
    '
    Public Sub Do_Original_Med_Selection(What As String)

        ' Builds the Med_Selection tree: one patient node per selected row whose matching F line
        ' has at least one kept M line, with one child per med. The patient tag is "PATIENT###" +
        ' "P###" F line + "###" + file name. Each med tag is "PRN###" or "REG###" + M line + "###"
        ' + call timestamp.
        Dim PrtStruc As String
        Dim Meds As TreeNode()
        Dim results As Boolean
        Dim MLine As String()
        Dim k As Int32
        Dim Pat_Node As TreeNode
        Dim Header As String = ""
        Dim connection As New SQL_Cls.SQL_Connectors(1)
        Dim Morecount As Int32 = 0
        Dim Tstamp As String = ""
        Dim PStruc As Non_SQL.F_Line_Struc

        Reset_Auto_Logoff_Timer()
        Med_Selection.TreeView1.Nodes.Clear()

        results = False
        Med_Selection.Print_Type.Text = What
        If Common.OpenConnection2(connection.Conn, DB_To_Use, True, True) Then

            For J = 0 To Reprint.DataGridView2.SelectedRows.Count - 1
                Morecount = 0
                connection.Cmd.CommandText = "SELECT COUNT(*) FROM HIST_FILEDATA_ROOT T1, HIST_FILEDATA T2 "
                connection.Cmd.CommandText &= " WHERE T1.FILE_SEQ = T2.FILE_SEQ "
                connection.Cmd.CommandText &= "  AND  T1.FILENAME = '" + Reprint.DataGridView2.SelectedRows.Item(J).Cells(6).Value.ToString.Replace("'", "''") & "'"
                ' This count includes empty DATA rows, which the read below skips, so the array is
                ' an upper bound that is trimmed to k afterwards.
                Morecount = CInt(connection.Cmd.ExecuteScalar)
                If Morecount > 0 Then

                    ReDim Meds(Morecount - 1)
                    k = 0

                    connection.Cmd.CommandText = "SELECT DATA FROM HIST_FILEDATA_ROOT T1, HIST_FILEDATA T2 "
                    connection.Cmd.CommandText &= " WHERE T1.FILE_SEQ = T2.FILE_SEQ  AND DATA <> ''"
                    connection.Cmd.CommandText &= "  AND  T1.FILENAME = '" + Reprint.DataGridView2.SelectedRows.Item(J).Cells(6).Value.ToString.Replace("'", "''") & "'"
                    connection.Cmd.CommandText &= " ORDER BY SEQ"
                    connection.Rdr = connection.Cmd.ExecuteReader
                    While connection.Rdr.Read
                        Tstamp = Common.Return_TimeStamp(Reprint.DataGridView2.SelectedRows.Item(J).Cells(5).Value.ToString)
                        PrtStruc = connection.Rdr.Item(0)
                        If PrtStruc.Substring(0, 1).ToUpper = "F" Then
                            results = False
                            PStruc = Common.Read_F_Line(PrtStruc, False, 0)

                            If (PStruc.LastName.ToUpper & ", " & PStruc.FirstName.ToUpper = Reprint.DataGridView2.SelectedRows.Item(J).Cells(0).Value.ToString AndAlso (Not Version_Supports_BirthDate(Reprint.DataGridView2.SelectedRows.Item(J).Cells("Version").Value) Or (Version_Supports_BirthDate(Reprint.DataGridView2.SelectedRows.Item(J).Cells("Version").Value) And PStruc.BirthDate = Reprint.DataGridView2.SelectedRows.Item(J).Cells("BirthDate").Value.ToString))) Then
                                Load_Required_Config(PStruc)
                                ' Header is not cleared by later non-matching F lines, so the
                                ' patient tag holds the last matching F line of the file.
                                Header = "P###"
                                Header &= PrtStruc
                                Load_Required_Config(PStruc)
                                results = True
                            End If
                        ElseIf PrtStruc.Substring(0, 1) = "M" And results Then ' Append Med Lines if we are pulling all Lines --- We Check the Serial Number to only send back the serial number
                            MLine = Split(PrtStruc, ",")
                            Dim AddMedToList As Boolean = True
                            ' When the name (field 1) or description (field 3) is blank, or the
                            ' request is CDR, the NDC in field 8 is looked up. Non-blank NDC name
                            ' and description values replace fields 1 and 3.
                            If MLine(1).Trim.Length = 0 Or MLine(3).Trim.Length = 0 Or What = "CDR" Then
                                Dim NDCData As Non_SQL.NDCData_Struc = Common.Read_NDC(MLine(8).Trim)
                                If NDCData.Name.Trim.Length > 0 Then
                                    MLine(1) = NDCData.Name
                                End If
                                If NDCData.Desc.Trim.Length > 0 Then
                                    MLine(3) = NDCData.Desc
                                End If

                                '
                                '-------------- For the CTLR Drug Report, we need to Apply filter for 2,3,4,5 schedules
                                '
                                If What = "CDR" AndAlso Not Cmn_Nonsql.CDR_Valid_Controlled_Med(Config.Rpt.CtrlDrug_CSA_Level, NDCData.CSA_Schedule) Then
                                    AddMedToList = False
                                End If
                            End If

                            If AddMedToList Then
                                ' The node text is fields 1, 2 and 3 joined with ", ".
                                Meds(k) = New TreeNode(String.Concat(MLine(1).ToString, ", ", MLine(2).ToString, ", ", MLine(3).ToString))
                                ' PRN meds are tinted Bisque; the others are white.
                                If Contient_PRN(PrtStruc) Then
                                    Meds(k).Tag = "PRN###" + PrtStruc + "###" & Tstamp
                                    Meds(k).BackColor = Color.Bisque
                                Else
                                    Meds(k).Tag = "REG###" + PrtStruc + "###" & Tstamp
                                    Meds(k).BackColor = Color.White
                                End If
                                k += 1
                            End If
                        End If
                    End While
                    connection.Rdr.Close()
                    ' Trims the array to the kept count. When k is 0 this leaves an empty array,
                    ' so no patient node is added.
                    ReDim Preserve Meds(k - 1)
                    If Meds.Count > 0 Then
                        Pat_Node = New TreeNode(Reprint.DataGridView2.SelectedRows.Item(J).Cells(0).Value.ToString, Meds)
                        Pat_Node.Tag = "PATIENT###" & Header & "###" & Reprint.DataGridView2.SelectedRows.Item(J).Cells(6).Value.ToString

                        Med_Selection.TreeView1.Nodes.Add(Pat_Node)

                    End If
                    ' The children already belong to the patient node's collection, so clearing
                    ' the array does not affect the tree.
                    Array.Clear(Meds, 0, Meds.Length)
                End If
            Next
            connection.Conn.Close()
        End If
        '
        '------------- Then Present them to user for selection
        '
        If Med_Selection.TreeView1.Nodes.Count > 0 Then
            ' The dialog appears only when some row produced nodes; otherwise nothing happens and
            ' no message is shown.
            Med_Selection.TreeView1.ExpandAll()
            Med_Selection.ShowDialog()

        End If
        connection.Dispose()
    End Sub

    '
    '-------------- Open up a dialog to select which meds to print
    '
    Public Sub POS_Button_Click(sender As Object, e As EventArgs)
        Reset_Auto_Logoff_Timer()
        If Not Common.Print_In_Progress() Then

            ' With the mode box checked, meds are picked through the tree; otherwise the whole
            ' resident record goes out through Generate_Original_File. The MAR, MOR, QOH, RXLIST,
            ' CSMDR, CDR and PROFILE buttons follow the same pattern.
            If Reprint.Pos_Select.Checked Then
                Do_Original_Med_Selection("POS")
                Exit Sub
            End If

            Generate_Original_File("POS")
        End If

    End Sub
    '
    '---------------- Generate a Qty on Hand Label
    '
    Public Sub QOH_Button_Click(sender As Object, e As EventArgs)

        Reset_Auto_Logoff_Timer()
        If Not Common.Print_In_Progress() Then

            If Reprint.QOH_Select.Checked Then
                Do_Original_Med_Selection("QOH")
                Exit Sub
            End If

            Generate_Original_File("QOH")
        End If

    End Sub

    ''' <summary>
    ''' Builds a blank-MAR request. It collects every "P" line of each selected file, each matching
    ''' F line followed by "T BLANK_M7", and the M lines under that F line. The file is written even
    ''' when nothing matched or the connection failed.
    ''' </summary>
    Sub GenerateEmptyMARToolStripMenuItem_Click(sender As Object, e As EventArgs)

        Dim com As New SQL_Cls.SQL_Connectors(1)
        Dim HasRX As Boolean
        Dim FStruc As Non_SQL.F_Line_Struc
        Dim LineType As String
        Dim rawdata As String = ""
        Reset_Auto_Logoff_Timer()
        If Common.Print_In_Progress() Then
            Exit Sub
        End If

        If Common.OpenConnection2(com.Conn, DB_To_Use, True, True) Then
            For J = 0 To Reprint.DataGridView2.SelectedRows.Count - 1

                HasRX = False
                com.Cmd.CommandText = "SELECT DATA FROM HIST_FILEDATA_ROOT T1, HIST_FILEDATA T2 "
                com.Cmd.CommandText &= " WHERE T1.FILE_SEQ = T2.FILE_SEQ "
                com.Cmd.CommandText &= "  AND  T1.FILENAME = '" + Reprint.DataGridView2.SelectedRows.Item(J).Cells(6).Value.ToString.Replace("'", "''") & "'"
                com.Cmd.CommandText &= " ORDER BY SEQ"

                com.Rdr = com.Cmd.ExecuteReader
                While com.Rdr.Read
                    LineType = com.Rdr.Item(0).ToString
                    If LineType.Trim.Length > 0 Then
                        ' "P" lines are copied whichever resident they follow; only M lines depend
                        ' on HasRX.
                        If LineType.Substring(0, 1) = "P" Then
                            rawdata &= LineType & vbNewLine
                        ElseIf LineType.Substring(0, 1).ToUpper = "F" Then
                            FStruc = Common.Read_F_Line(LineType.Substring(1, LineType.Length - 1), False, 0)

                            If (FStruc.LastName.ToUpper & ", " & FStruc.FirstName.ToUpper = Reprint.DataGridView2.SelectedRows.Item(J).Cells(0).Value.ToString) Then
                                If Not Version_Supports_BirthDate(Reprint.DataGridView2.SelectedRows.Item(J).Cells("Version").Value) Or (Version_Supports_BirthDate(Reprint.DataGridView2.SelectedRows.Item(J).Cells("Version").Value) And FStruc.BirthDate = Reprint.DataGridView2.SelectedRows.Item(J).Cells("BirthDate").Value.ToString) Then
                                    ' Replaces a lowercase f with "F" and keeps the rest of the
                                    ' line.
                                    LineType = "F" & LineType.Substring(1, LineType.Length - 1)
                                    rawdata &= LineType & vbNewLine
                                    rawdata &= "T BLANK_M7" & vbNewLine
                                    HasRX = True
                                Else
                                    HasRX = False
                                End If
                            Else
                                HasRX = False
                            End If
                        ElseIf LineType.Substring(0, 1) = "M" Then
                            If HasRX Then
                                rawdata &= LineType & vbNewLine
                            End If
                        End If
                    End If
                End While
                com.Rdr.Close()

            Next
            com.Conn.Close()
        End If
        '
        '-------- Now we Save the File
        '
        Dim PrtStream As New StreamWriter(SQL_Cls.DataDir & Non_SQL.DispReprint, False)
        ' Overwrites DispReprint with the encrypted text, trailing newline trimmed.
        PrtStream.Write(Cmn_Nonsql.AES_Encrypt(rawdata.TrimEnd(vbNewLine.ToCharArray())))
        PrtStream.Close()
        PrtStream.Dispose()

        com.Dispose()
    End Sub


    '
    '--------------- A key press in the list opens the search box
    '
    Public Sub DataGridView2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Reset_Auto_Logoff_Timer()
        ' Any key typed in the grid opens the search prompt.
        Search_Button_Click(sender, e)

    End Sub

    '
    '-------------- Search on Serial Number in the Whole Database
    '
    Public Sub Serial_Search_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Srch_Str As String
        Reset_Auto_Logoff_Timer()
        Srch_Str = InputBox("Enter all or Part of a Serial Number : ", "Search Box", _
           DefaultResponse:="")
        ' Cancelling the InputBox returns an empty string, which skips the search.
        If Srch_Str.Length > 0 Then
            DataGrid_Load(Nothing, Srch_Str)
            ' Show all is offered as the way back from the filtered list.
            Reprint.Showall_button.Visible = True
        End If

    End Sub

    Public Sub Clr_Btn_Click(sender As Object, e As EventArgs)
        Reset_Auto_Logoff_Timer()
        For I = 0 To Reprint.DataGridView2.Rows.Count - 1
            If Reprint.DataGridView2.Rows(I).Selected Then
                Reprint.DataGridView2.Rows(I).Selected = False
            End If
        Next
    End Sub
    '
    '------------- Select Next Button
    '
    Public Structure Sel_Struc
        ''' <summary>
        ''' name holds type + resident name and serves as the duplicate key.
        ''' </summary>
        Public name As String
        Public Date1 As String
    End Structure
    ''' <summary>
    ''' Replaces the selection with every row that meets three tests: its date range lies inside
    ''' St_Date..End_Date, its facility matches the combo (or "Any Facility" is chosen), and its
    ''' background is not Bisque. Only the first row per type-and-name pair, in current grid order,
    ''' is kept.
    ''' </summary>
    Public Sub Select_Btn_Click(sender As Object, e As EventArgs)

        Dim Sel_Line As New List(Of Sel_Struc)
        Reset_Auto_Logoff_Timer()
        Dim Sel_Entry As Sel_Struc
        Dim Tmp_start, Tmp_Srch, Tmp_end, Tmp_end_Srch As String
        Dim Skip_Select As Boolean

        '
        '-------------- 1st We deselect ALL Entries
        '

        For I = 0 To Reprint.DataGridView2.Rows.Count - 1
            If Reprint.DataGridView2.Rows(I).Selected Then
                Reprint.DataGridView2.Rows(I).Selected = False
            End If
        Next

        Sel_Line.Clear()

        For I = 0 To Reprint.DataGridView2.Rows.Count - 1 'Select all Rows that fit in the dates and facility
            ' Column 3 is read by position. Characters 0–3, 5–6 and 8–9 give the start's year,
            ' month and day, and 13–16, 18–19 and 21–22 give the end's; each is rebuilt as
            ' yyyyMMdd text. Because the digits are fixed-width, string comparison matches date
            ' order.
            Tmp_Srch = Reprint.DataGridView2.Rows(I).Cells(3).Value.ToString.Substring(0, 4) & _
                              Reprint.DataGridView2.Rows(I).Cells(3).Value.ToString.Substring(5, 2) & _
                              Reprint.DataGridView2.Rows(I).Cells(3).Value.ToString.Substring(8, 2)
            Tmp_start = Format(Reprint.St_Date.Value.Date, "yyyyMMdd").ToString

            Tmp_end_Srch = Reprint.DataGridView2.Rows(I).Cells(3).Value.ToString.Substring(13, 4) & _
                              Reprint.DataGridView2.Rows(I).Cells(3).Value.ToString.Substring(18, 2) & _
                              Reprint.DataGridView2.Rows(I).Cells(3).Value.ToString.Substring(21, 2)
            Tmp_end = Format(Reprint.End_Date.Value.Date, "yyyyMMdd").ToString
            If (Tmp_Srch >= Tmp_start And Tmp_end_Srch <= Tmp_end) AndAlso (Reprint.DataGridView2.Rows(I).Cells(2).Value.ToString.ToUpper = Reprint.Facility.Text.Trim.ToUpper Or Reprint.Facility.Text = "Any Facility") AndAlso Reprint.DataGridView2.Rows(I).DefaultCellStyle.BackColor <> Color.Bisque Then
                Skip_Select = False
                ' Scans the keys chosen so far, so the first row met for a key wins.
                For J = 0 To Sel_Line.Count - 1
                    If Sel_Line(J).name = Reprint.DataGridView2.Rows(I).Cells(4).Value.ToString & Reprint.DataGridView2.Rows(I).Cells(0).Value.ToString Then
                        Skip_Select = True
                    End If
                Next
                If Not Skip_Select Then
                    Reprint.DataGridView2.Rows(I).Selected = True
                    Sel_Entry.name = Reprint.DataGridView2.Rows(I).Cells(4).Value.ToString & Reprint.DataGridView2.Rows(I).Cells(0).Value.ToString
                    Sel_Entry.Date1 = Tmp_Srch
                    Sel_Line.Add(Sel_Entry)
                End If

            End If
        Next

    End Sub
    '
    '-------------- Show all Labels
    '
    Public Sub Showall_button_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Reset_Auto_Logoff_Timer()
        ' Reloads without criteria, which also switches DB_To_Use back to the history database.
        DataGrid_Load()
        Reprint.Showall_button.Visible = False

    End Sub
    '
    '-------------- Search on Name OR Facility anywhere in Database
    '
    Public Sub Search_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim srchstr As String

        Reset_Auto_Logoff_Timer()
        srchstr = InputBox("Search : ", "Search Box", _
           DefaultResponse:="")
        If srchstr.Length > 0 Then
            ' The search text goes in as the name/facility criterion, and the serial criterion is
            ' Nothing.
            DataGrid_Load(srchstr, Nothing)
            Reprint.Showall_button.Visible = True

        End If
    End Sub


    Public Sub DataGridView2_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Reset_Auto_Logoff_Timer()
        ' Button visibility depends on what is selected, so it is recomputed on every selection
        ' change.
        Set_Buttons()

    End Sub
    '
    '------------- Quit Resident Screen
    '
    Public Sub Exit_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Reset_Auto_Logoff_Timer()

        Reprint.Close()

    End Sub


    Public Sub Printall_Btn_Click(sender As Object, e As EventArgs)

        Reset_Auto_Logoff_Timer()
        If Not Common.Print_In_Progress() Then

            ' With STD_Select checked, labels are chosen through the tree; otherwise a full
            ' timestamp list is written with Hdr_Only False.
            If Reprint.STD_Select.Checked Then
                Do_Original_Med_Selection("STD")
                Exit Sub
            End If
            Generate_Tstamp_List(False)
        End If

    End Sub
    '
    '---------------- Refresh List
    '
    Public Sub Refresh_Button_Click(sender As Object, e As EventArgs)
        Reset_Auto_Logoff_Timer()
        DataGrid_Load()
    End Sub

    Public Sub MVR_Button_Click(sender As Object, e As EventArgs)
        Dim MVR_File As New List(Of Non_SQL.MVR_Gen_Struc)
        Dim TStampList As New List(Of String)
        Dim OKCDR As Boolean
        Dim fargs As Non_SQL.MVR_Gen_Struc

        ' Here the print check comes before the logoff reset, so a refused click does not reset
        ' the logoff count.
        If Common.Print_In_Progress() Then
            Exit Sub
        End If

        Reset_Auto_Logoff_Timer()


        For J = 0 To Reprint.DataGridView2.SelectedRows.Count - 1
            fargs.Facility = Reprint.DataGridView2.SelectedRows.Item(J).Cells(2).Value.ToString
            fargs.File = Reprint.DataGridView2.SelectedRows.Item(J).Cells(6).Value.ToString
            fargs.Fline = Reprint.DataGridView2.SelectedRows.Item(J).Cells(7).Value.ToString
            fargs.Label_Type = Reprint.MVR_Select.Text
            MVR_File.Add(fargs)
        Next


        ' Every selected row's F line must carry a GUID. With no rows selected the check passes
        ' and an empty list reaches the generator.
        OKCDR = True
        For I = 0 To MVR_File.Count - 1
            If Not F_Line_Has_Guid(MVR_File(I).Fline) Then
                OKCDR = False
                Exit For
            End If
        Next

        If OKCDR Then
            Dim com As New SQL_Cls.SQL_Connectors(1)
            If Common.OpenConnection2(com.Conn, DB_To_Use, True, True) Then
                ' Collects each distinct CALL_TSTMP for the row's file and name, adding the birth
                ' date when the version cell is not DBNull and supports it.
                For J = 0 To Reprint.DataGridView2.SelectedRows.Count - 1
                    com.Cmd.CommandText = "SELECT DISTINCT CALL_TSTMP FROM HISTORY "
                    com.Cmd.CommandText &= " WHERE FILENAME = '" + Reprint.DataGridView2.SelectedRows.Item(J).Cells(6).Value.ToString.Replace("'", "''") & "'"
                    com.Cmd.CommandText &= " AND NAME = '" + Reprint.DataGridView2.SelectedRows.Item(J).Cells(0).Value.ToString.Replace("'", "''") & "'"
                    If Not Reprint.DataGridView2.SelectedRows.Item(J).Cells("Version").Value.Equals(DBNull.Value) AndAlso Version_Supports_BirthDate(Reprint.DataGridView2.SelectedRows.Item(J).Cells("Version").Value) Then
                        com.Cmd.CommandText &= " AND BIRTHDATE = '" + Reprint.DataGridView2.SelectedRows.Item(J).Cells("BirthDate").Value.ToString.Replace("'", "''") & "'"
                    End If

                    com.Rdr = com.Cmd.ExecuteReader
                    While com.Rdr.Read
                        TStampList.Add(Common.Return_TimeStamp(com.Rdr, 0))
                    End While
                    com.Rdr.Close()
                Next
                com.Conn.Close()
            End If
            com.Dispose()

            ' MVR_Select's ALL/STD/PRN text tells the generator which labels to include.
            Common.MVR_File_Generate_New(TStampList, Config, DB_To_Use, SQL_Cls.DataDir & Non_SQL.DispReprint, Reprint.MVR_Select.Text)
        Else
            MsgBox("Cannot Produce MVR for this Printout.")
        End If

    End Sub


    '
    '------------- Generate the original MAR Report
    '
    Public Sub MAR_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Reset_Auto_Logoff_Timer()
        If Not Common.Print_In_Progress() Then

            If Reprint.MAR_Select.Checked Then
                Do_Original_Med_Selection("MAR")
                Exit Sub
            End If
            Generate_Original_File("MAR")

        End If
    End Sub

    '
    '--------------- Generate the original MOR Report
    '
    Public Sub MOR_Button_Click(sender As Object, e As EventArgs)
        Reset_Auto_Logoff_Timer()
        If Not Common.Print_In_Progress() Then
            If Reprint.MOR_Select.Checked Then
                Do_Original_Med_Selection("MOR")
                Exit Sub
            End If
            Generate_Original_File("MOR")
        End If
    End Sub


    Private Sub Act_Rpt_Click(sender As Object, e As EventArgs)

        ' Opens modally; the activity report does its own database work.
        Activity_Rpt.ShowDialog()

    End Sub

    '
    '-------------- Record the Previous Size to New Size to create the effect of an opening/Shutting Panel
    '
    Public Sub PrintPanel_Open(sender As Object, e As EventArgs)
        Reset_Auto_Logoff_Timer()
        ' Grows the panel 25 pixels per step, from its current width + 1 up to 233, painting each
        ' step with DoEvents. Starting from 28, the widths go 29, 54, … 229, and then the width is
        ' set to exactly 233. A panel already 233 or wider skips the animation.
        For Prevsize = Reprint.TabControl1.Size.Width + 1 To 191 + 42 Step 25
            Reprint.TabControl1.Size = New Point(Prevsize, Reprint.DataGridView2.Size.Height - 103)
            Reprint.TabControl1.Location = New Point(Reprint.Width - (Prevsize + 15), 130)
            Common.DoEvents()
        Next
        ' The height follows the grid minus 103, and the panel is pinned to the form's right edge.
        Reprint.TabControl1.Size = New Point(191 + 42, Reprint.DataGridView2.Size.Height - 103)

        Reprint.TabControl1.Location = New Point(Reprint.Width - (191 + 65), Reprint.DataGridView2.Location.Y + 103)

    End Sub

    Public Sub PrintPanel_Click(sender As Object, e As EventArgs)
        Reset_Auto_Logoff_Timer()
        ' A width of exactly 28 is the closed state left by PrintPanel_Close; any other width is
        ' treated as open.
        If Reprint.TabControl1.Size.Width = 28 Then
            PrintPanel_Open(Reprint, Nothing)
        Else
            PrintPanel_Close()
        End If
    End Sub

    Public Sub PrintPanel_Close()
        Reset_Auto_Logoff_Timer()
        ' Shrinks in 25-pixel steps without DoEvents, then settles at width 28 against the right
        ' edge.
        For Prevsize = Reprint.TabControl1.Size.Width To 28 Step -25
            Reprint.TabControl1.Size = New Point(Prevsize, Reprint.DataGridView2.Size.Height - 103)
            Reprint.TabControl1.Location = New Point(Reprint.Width - (Prevsize + 15), 130)
        Next
        Reprint.TabControl1.Size = New Point(28, Reprint.DataGridView2.Size.Height - 103)
        Reprint.TabControl1.Location = New Point(Reprint.Width - (21 + 28), Reprint.DataGridView2.Location.Y + 103)
    End Sub
    Public Sub RXList_Button_Click(sender As Object, e As EventArgs)

        Reset_Auto_Logoff_Timer()
        If Common.Print_In_Progress() Then
            Exit Sub
        End If

        If Reprint.RxList_Select.Checked Then
            Do_Original_Med_Selection("RXLIST")
            Exit Sub
        End If

        Generate_Original_File("RXLIST")

    End Sub

    Public Sub CSMDR_Button_Click(sender As Object, e As EventArgs)

        Reset_Auto_Logoff_Timer()
        If Common.Print_In_Progress() Then
            Exit Sub
        End If

        If Reprint.CSMDR_Select.Checked Then
            Do_Original_Med_Selection("CSMDR")
            Exit Sub
        End If

        Generate_Original_File("CSMDR")

    End Sub

    '
    '-------------- The FAcility Info we get from the Label and only the Name is sent to client.  
    '-------------- We need to know what specific Config we have for this Facility
    '
    Public Sub Set_Facility_Info(Facility As String)
        Dim Now_Time As DateTime = Now

        ' Facility IDs are matched case-insensitively after trimming. Fac_No becomes the matching
        ' index or −1, and an unknown facility gets the "-- Standard --" config name.
        Facility_Info.Fac_No = -1
        For I = 0 To Config.Common.Facilities.Count - 1
            If Config.Common.Facilities(I).Facility_ID.ToUpper.Trim = Facility.ToUpper.Trim Then
                Facility_Info.Fac_No = I
                Exit For
            End If
        Next
        If Facility_Info.Fac_No >= 0 Then
            Facility_Info.Facility_Config = Config.Common.Facilities(Facility_Info.Fac_No).Facility_Config
        Else
            Facility_Info.Facility_Config = "-- Standard --"
        End If

    End Sub

    ''' <summary>
    ''' Picks the active Std/Rpt pair for a resident, in this order: the resident's own non-standard
    ''' Specific_Config, then its facility's non-standard config, else entry 0. A named config is
    ''' searched only when it differs from the one already active. The matching index selects both
    ''' Std and Rpt, and if no entry matches, Config stays as it was. With names [-- Standard --, A]
    ''' and config A, entry 1 becomes active.
    ''' </summary>
    Public Sub Load_Required_Config(F_Line As Non_SQL.F_Line_Struc)
        Dim Now_Time As DateTime = Now
        Dim CFile As String
        Dim ConfigFound As Boolean
        '
        '-------- the 1st priority of configurationn is Specific residentn config
        '-------- 2nd Facility Config
        '-------- 3rd Standard Config  --- Defaults to 1st entry if Can't Find in Specific Config
        '

        CFile = "-- Standard --"
        ConfigFound = False
        If F_Line.Specific_Config IsNot Nothing AndAlso F_Line.Specific_Config.ToUpper <> "-- Standard --".ToUpper Then
            CFile = F_Line.Specific_Config.Trim
            ConfigFound = True
        End If
        Set_Facility_Info(F_Line.Facility)
        If Facility_Info.Fac_No >= 0 And Not ConfigFound Then
            If Facility_Info.Facility_Config IsNot Nothing AndAlso Facility_Info.Facility_Config.ToUpper <> "-- Standard --".ToUpper Then
                CFile = Facility_Info.Facility_Config.Trim
                ConfigFound = True
            End If
        End If

        If Not ConfigFound Then
            CFile = "-- Standard --"
        End If
        If CFile.ToUpper = "-- Standard --".ToUpper Then
            Config.Std = Full_Config.Std(0)
            Config.Rpt = Full_Config.Rpt(0)
        Else

            If CFile.ToUpper.Trim <> Config.Std.Config_Name.Trim.ToUpper Then
                ' A list with a single entry falls back to entry 0, whatever name was asked for.
                If Full_Config.Std.Count > 1 Then
                    ' There is no Exit For, so when several entries share a name the last one
                    ' wins. Std and Rpt are indexed together, so both lists must stay in step.
                    For I = 0 To Full_Config.Std.Count - 1
                        If CFile.ToUpper.Trim = Full_Config.Std(I).Config_Name.Trim.ToUpper Then
                            Config.Std = Full_Config.Std(I)
                            Config.Rpt = Full_Config.Rpt(I)
                        End If
                    Next
                Else
                    Config.Std = Full_Config.Std(0)
                    Config.Rpt = Full_Config.Rpt(0)
                End If
            End If
        End If

    End Sub

    '
    '------------- Prints CTRL DRUG REPORT file
    '
    Public Sub Ctrl_Drug_Report_Click(sender As Object, e As EventArgs)

        Reset_Auto_Logoff_Timer()
        If Common.Print_In_Progress() Then
            Exit Sub
        End If
        '
        '
        If Reprint.DataGridView2.SelectedRows.Count = 0 Then
            ' With nothing selected, the routine stops with a message instead of writing an empty
            ' request.
            MsgBox("No Records include Controlled Meds")
            Exit Sub
        End If

        If Reprint.CtrlDrug_Select.Checked Then
            ' Do_Original_Med_Selection sets Print_Type again to the same value.
            Med_Selection.Print_Type.Text = "CDR"
            Do_Original_Med_Selection("CDR")
            Exit Sub
        End If

        Generate_Original_File("CDR")

    End Sub

    '
    '--------------- Profile Report
    '
    Public Sub Profile_Button_Click(sender As Object, e As EventArgs)

        Reset_Auto_Logoff_Timer()
        If Common.Print_In_Progress() Then
            Exit Sub
        End If
        If Reprint.P_Profile_Select.Checked Then
            Med_Selection.Print_Type.Text = "PROFILE"
            Do_Original_Med_Selection("PROFILE")
            Exit Sub
        End If

        Generate_Original_File("PROFILE")

    End Sub
    '
    '------------- Load the CallTstamp and printout Original print Routine should select with the value selected on loading
    '
    Public Sub Generate_Tstamp_List(Hdr_Only As Boolean)
        ' Writes the request used by the Print All and Header buttons to DispOrig. The first line
        ' is "True" or "False" from Hdr_Only. Each following line covers one distinct call
        ' timestamp of a selected row, as timestamp|paper type|paper size|label
        ' type|config|name|database. Rows are matched by name and file name, plus birth date when
        ' the row's version supports it.
        Dim TstampStruc, MLine As String
        Dim PStruc As Non_SQL.F_Line_Struc
        Dim OutFile As String
        Dim Connection As New SQL_Cls.SQL_Connectors(1)

        Reset_Auto_Logoff_Timer()
        TstampStruc = ""
        If Common.Print_In_Progress() Then Exit Sub

        Try

            If Common.OpenConnection2(Connection.Conn, DB_To_Use, True, True) Then
                ' Boolean.ToString supplies "True" or "False" as the first line.
                TstampStruc &= Hdr_Only.ToString & vbNewLine
                For J = 0 To Reprint.DataGridView2.SelectedRows.Count - 1

                    Connection.Cmd.CommandText = "SELECT DISTINCT T1.CALL_TSTMP, PAPERTYPE, PAPERSIZE, LABEL_TYPE, CONFIG, NAME FROM HISTORY T1 "
                    Connection.Cmd.CommandText &= " WHERE T1.NAME = '" + Reprint.DataGridView2.SelectedRows.Item(J).Cells(0).Value.ToString.Replace("'", "''") & "'"
                    If Version_Supports_BirthDate(Reprint.DataGridView2.SelectedRows.Item(J).Cells("Version").Value) Then
                        Connection.Cmd.CommandText &= " AND BIRTHDATE = '" + Reprint.DataGridView2.SelectedRows.Item(J).Cells("BirthDate").Value.ToString.Replace("'", "''") & "'"
                    End If
                    Connection.Cmd.CommandText &= " And T1.FILENAME = '" + Reprint.DataGridView2.SelectedRows.Item(J).Cells(6).Value.ToString.Replace("'", "''") & "'"
                    Connection.Cmd.CommandText &= " ORDER BY T1.CALL_TSTMP"
                    Connection.Rdr = Connection.Cmd.ExecuteReader
                    While Connection.Rdr.Read
                        TstampStruc &= Common.Return_TimeStamp(Connection.Rdr, 0) & "|" & Connection.Rdr.Item(1).ToString & "|" & Connection.Rdr.Item(2).ToString & "|" & Connection.Rdr.Item(3).ToString & "|" & Connection.Rdr.Item(4).ToString & "|" & Connection.Rdr.Item(5).ToString & "|" & DB_To_Use & vbNewLine
                    End While
                    Connection.Rdr.Close()

                Next
                Connection.Conn.Close()
            End If

        Catch ex As Exception
            ' After an error, the file is still written with whatever lines were collected before
            ' it.
            MsgBox("Error Generating Original Reprint Request", MsgBoxStyle.Critical)
        End Try

        '
        '-------- Now we Save the File
        '
        OutFile = SQL_Cls.DataDir & Non_SQL.DispOrig
        ' StreamWriter(path) overwrites any earlier request.
        Dim PrtStream As New StreamWriter(OutFile)
        PrtStream.Write(Cmn_Nonsql.AES_Encrypt(TstampStruc.TrimEnd(vbNewLine.ToCharArray())))
        PrtStream.Close()
        PrtStream.Dispose()

    End Sub


    '
    '------------- BUilts the label Selection and generates the file with our selection
    '
    Public Sub Header_Button_Click(sender As Object, e As EventArgs)

        Reset_Auto_Logoff_Timer()
        If Common.Print_In_Progress() Then
            Exit Sub
        End If
        ' Writes the same list as Print All, but flagged header-only.
        Generate_Tstamp_List(True)

    End Sub

    Public Sub STD_CheckedChanged(sender As Object, e As EventArgs)

        ' overridden turns False as soon as any selected row is LightGoldenrodYellow (it has no
        ' HIST_PRINTOUT record). The box then shows the image look even while unchecked.
        Dim overridden As Boolean = True
        Reset_Auto_Logoff_Timer()
        For I = 0 To Reprint.DataGridView2.SelectedRows.Count - 1
            Dim idx As Int32 = Reprint.DataGridView2.SelectedRows.Item(I).Index
            If Reprint.DataGridView2.Rows(idx).DefaultCellStyle.BackColor = Color.LightGoldenrodYellow Then
                overridden = False
            End If
        Next
        If Reprint.STD_Select.Checked Or Not overridden Then
            Reprint.STD_Select.BackgroundImage = Reprint.PictureBox1.Image
            Reprint.STD_Select.Text = ""
        Else
            Reprint.STD_Select.BackgroundImage = Nothing
            Reprint.STD_Select.Text = "ALL"
        End If

    End Sub

    ''' <summary>
    ''' The image look means the box is checked and meds will be picked through the tree; unchecked
    ''' shows "ALL". The MOR, POS, QOH, profile and RX list handlers follow the same rule.
    ''' </summary>
    Public Sub MAR_Select_CheckedChanged(sender As Object, e As EventArgs)
        Reset_Auto_Logoff_Timer()
        If Reprint.MAR_Select.Checked Then
            Reprint.MAR_Select.BackgroundImage = Reprint.PictureBox1.Image
            Reprint.MAR_Select.Text = ""
        Else
            Reprint.MAR_Select.BackgroundImage = Nothing
            Reprint.MAR_Select.Text = "ALL"

        End If

    End Sub

    Public Sub MOR_Select_CheckedChanged(sender As Object, e As EventArgs)
        Reset_Auto_Logoff_Timer()
        If Reprint.MOR_Select.Checked Then
            Reprint.MOR_Select.BackgroundImage = Reprint.PictureBox1.Image
            Reprint.MOR_Select.Text = ""
        Else
            Reprint.MOR_Select.BackgroundImage = Nothing
            Reprint.MOR_Select.Text = "ALL"

        End If

    End Sub
    Public Sub POS_Select_CheckedChanged(sender As Object, e As EventArgs)
        Reset_Auto_Logoff_Timer()
        If Reprint.Pos_Select.Checked Then
            Reprint.Pos_Select.BackgroundImage = Reprint.PictureBox1.Image
            Reprint.Pos_Select.Text = ""
        Else
            Reprint.Pos_Select.BackgroundImage = Nothing
            Reprint.Pos_Select.Text = "ALL"

        End If

    End Sub

    Public Sub QOH_Select_CheckedChanged(sender As Object, e As EventArgs)
        Reset_Auto_Logoff_Timer()
        If Reprint.QOH_Select.Checked Then
            Reprint.QOH_Select.BackgroundImage = Reprint.PictureBox1.Image
            Reprint.QOH_Select.Text = ""
        Else
            Reprint.QOH_Select.BackgroundImage = Nothing
            Reprint.QOH_Select.Text = "ALL"

        End If

    End Sub

    Public Sub P_PRof_Select_CheckedChanged(sender As Object, e As EventArgs)
        Reset_Auto_Logoff_Timer()
        If Reprint.P_Profile_Select.Checked Then
            Reprint.P_Profile_Select.BackgroundImage = Reprint.PictureBox1.Image
            Reprint.P_Profile_Select.Text = ""
        Else
            Reprint.P_Profile_Select.BackgroundImage = Nothing
            Reprint.P_Profile_Select.Text = "ALL"

        End If

    End Sub

    Public Sub Rxlist_Select_CheckedChanged(sender As Object, e As EventArgs)
        Reset_Auto_Logoff_Timer()
        If Reprint.RxList_Select.Checked Then
            Reprint.RxList_Select.BackgroundImage = Reprint.PictureBox1.Image
            Reprint.RxList_Select.Text = ""
        Else
            Reprint.RxList_Select.BackgroundImage = Nothing
            Reprint.RxList_Select.Text = "ALL"

        End If

    End Sub
    Public Sub CSMDR_Select_CheckedChanged(sender As Object, e As EventArgs)
        Reset_Auto_Logoff_Timer()
        If Reprint.CSMDR_Select.Checked Then
            Reprint.CSMDR_Select.BackgroundImage = Reprint.PictureBox1.Image
            Reprint.CSMDR_Select.Text = ""
        Else
            Reprint.CSMDR_Select.BackgroundImage = Nothing
            Reprint.CSMDR_Select.Text = "ALL"

        End If

    End Sub

    Public Sub MVR_Select_Click(sender As Object, e As EventArgs)
        Reset_Auto_Logoff_Timer()
        ' Cycles ALL → STD → PRN → ALL, and any other text returns to ALL. MVR_Button_Click passes
        ' this text on as the label type.
        If Reprint.MVR_Select.Text = "ALL" Then
            Reprint.MVR_Select.Text = "STD"
        ElseIf Reprint.MVR_Select.Text = "STD" Then
            Reprint.MVR_Select.Text = "PRN"
        Else
            Reprint.MVR_Select.Text = "ALL"
        End If

    End Sub

    Public Sub MDC_Select_Click(sender As Object, e As EventArgs)
        Reset_Auto_Logoff_Timer()
        ' Runs the same cycle for MDC_Select, whose text MDC_Button_Click passes on.
        If Reprint.MDC_Select.Text = "ALL" Then
            Reprint.MDC_Select.Text = "STD"
        ElseIf Reprint.MDC_Select.Text = "STD" Then
            Reprint.MDC_Select.Text = "PRN"
        Else
            Reprint.MDC_Select.Text = "ALL"
        End If

    End Sub

    Public Sub CtrlDrug_Select_Click(sender As Object, e As EventArgs)
        Reset_Auto_Logoff_Timer()
        ' Reads Checked after the click has toggled it, so the look follows the new state.
        If Reprint.CtrlDrug_Select.Checked Then
            Reprint.CtrlDrug_Select.BackgroundImage = Reprint.PictureBox1.Image
            Reprint.CtrlDrug_Select.Text = ""
        Else
            Reprint.CtrlDrug_Select.BackgroundImage = Nothing
            Reprint.CtrlDrug_Select.Text = "ALL"

        End If

    End Sub

    Public Sub CSMDR_Select_Click(sender As Object, e As EventArgs)
        Reset_Auto_Logoff_Timer()
        If Reprint.CSMDR_Select.Checked Then
            Reprint.CSMDR_Select.BackgroundImage = Reprint.PictureBox1.Image
            Reprint.CSMDR_Select.Text = ""
        Else
            Reprint.CSMDR_Select.BackgroundImage = Nothing
            Reprint.CSMDR_Select.Text = "ALL"

        End If

    End Sub

    '
    '--------------- At 1st load, we will load Labels since Screen has already been loaded and painted.
    '---------------- We wait 1/4 sec and this event closes the initial screen, Loads the Dataview and shows the Screen
    Public Sub Timer1_Tick(sender As Object, e As EventArgs)
        ' Disabled first so this runs once, and so that no further tick can start a second load
        ' during the DoEvents calls inside DataGrid_Load.
        Reprint.Timer1.Enabled = False
        DataGrid_Load()
        Set_Buttons()


    End Sub


    Public Sub Stop_Btn_Click(sender As Object, e As EventArgs)
        Reset_Auto_Logoff_Timer()
        ' Takes effect at DataGrid_Load's next stop check.
        Stop_Load = True

    End Sub

    Public Sub ReprintListToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Dim OutFile As String = SQL_Cls.DataDir & Non_SQL.DispReprint
        Dim PrtStream As StreamWriter
        Dim i As Integer
        Dim rowstr As String
        Dim DatLine As String

        Reset_Auto_Logoff_Timer()

        If Common.Print_In_Progress() Then
            Exit Sub
        End If

        ' Lists every grid row, not just the selection, with each visible cell followed by "## ".
        DatLine = "T REPRINT_LIST" & vbNewLine
        For I = 0 To Reprint.DataGridView2.Rows.Count - 1

            rowstr = ""
            For J = 0 To Reprint.DataGridView2.ColumnCount - 1
                If Reprint.DataGridView2.Rows(I).Cells(J).Visible Then
                    rowstr &= Reprint.DataGridView2.Rows(I).Cells(J).Value.ToString & "## "
                End If
            Next
            DatLine &= rowstr & vbNewLine

        Next
        ' Opening without append empties the file. The second writer then appends the encrypted
        ' text to that empty file, so the net effect is an overwrite.
        PrtStream = New StreamWriter(OutFile, False)
        PrtStream.Close()
        PrtStream.Dispose()
        PrtStream = New StreamWriter(OutFile, True)
        PrtStream.Write(Cmn_Nonsql.AES_Encrypt(DatLine.TrimEnd(vbNewLine.ToCharArray())))
        PrtStream.Close()
        PrtStream.Dispose()
    End Sub

    ''' <summary>
    ''' Derives button visibility from the selection using three flags that start True.
    ''' All_Sel_Box_Disabled (False on a MAR or POS row, or with no selection) controls the
    ''' per-report buttons. Not_Post_Labels (False on a MAR/POS row, a LightYellow row, or no
    ''' selection) controls MDC and MVR. All_Sel_Is_Disabled (False on an unprinted
    ''' LightGoldenrodYellow row, or no selection) controls Print All, Header and the STD box.
    ''' </summary>
    Public Sub Set_Buttons()
        Dim idx As Int32
        Dim All_Sel_Box_Disabled As Boolean = True
        Dim Not_Post_Labels As Boolean = True
        Dim All_Sel_Is_Disabled As Boolean = True
        '
        '------------- We disable Next Button if we have a Label Selected
        '
        '
        '----------- We also disable selection mode if we have a Label Overridden
        '
        '
        '--------------------- Disable all the Reprint Buttons if Tstamp is from Post printing
        '
        If Reprint.DataGridView2.SelectedRows.Count = 0 Then
            Not_Post_Labels = False
            All_Sel_Box_Disabled = False
        End If
        For J = 0 To Reprint.DataGridView2.SelectedRows.Count - 1
            ' Once Not_Post_Labels is False the remaining rows are not examined, so an unprinted
            ' row after a MAR row leaves the flags unchanged.
            If Not_Post_Labels Then
                idx = Reprint.DataGridView2.SelectedRows.Item(J).Index

                ' Convert.ToString: Mono adds a row before its values, and SelectionChanged comes between.
                If Convert.ToString(Reprint.DataGridView2.Rows(idx).Cells(4).Value) = "MAR" Or Convert.ToString(Reprint.DataGridView2.Rows(idx).Cells(4).Value) = "POS" Then
                    All_Sel_Box_Disabled = False
                    Not_Post_Labels = False
                End If
                If Reprint.DataGridView2.Rows(idx).DefaultCellStyle.BackColor = Color.LightYellow Then
                    Not_Post_Labels = False
                End If

                If Reprint.DataGridView2.Rows(idx).DefaultCellStyle.BackColor = Color.LightGoldenrodYellow Then
                    All_Sel_Is_Disabled = False
                End If
            End If

        Next

        If Reprint.DataGridView2.SelectedRows.Count = 0 Then
            All_Sel_Is_Disabled = False
        End If


        If Not All_Sel_Box_Disabled Then
            Reprint.MAR_Button.Visible = False

            Reprint.MOR_Button.Visible = False

            Reprint.MAR_Select.Visible = False
            Reprint.MOR_Select.Visible = False

            Reprint.POS_Button.Visible = False
            Reprint.Pos_Select.Visible = False

            Reprint.SN_List_Btn.Visible = False
            Reprint.GenerateEMPTYMARToolStripMenuItem.Enabled = False

            Reprint.P_Profile_Btn.Visible = False
            Reprint.P_Profile_Select.Visible = False

            Reprint.RXList_Button.Visible = False
            Reprint.RxList_Select.Visible = False

            Reprint.Ctrl_Drug_Button.Visible = False
            Reprint.CtrlDrug_Select.Visible = False

            Reprint.CSMDR_Button.Visible = False
            Reprint.CSMDR_Select.Visible = False

            Reprint.QOH.Visible = False
            Reprint.QOH_Select.Visible = False


        Else

            Reprint.SN_List_Btn.Visible = True
            Reprint.MAR_Button.Visible = True
            Reprint.MAR_Select.Visible = True
            Reprint.MOR_Button.Visible = True
            Reprint.MOR_Select.Visible = True

            Reprint.POS_Button.Visible = True
            Reprint.Pos_Select.Visible = True

            Reprint.GenerateEMPTYMARToolStripMenuItem.Enabled = True
            Reprint.P_Profile_Btn.Visible = True
            Reprint.P_Profile_Select.Visible = True

            Reprint.RXList_Button.Visible = True
            Reprint.RxList_Select.Visible = True

            Reprint.Ctrl_Drug_Button.Visible = True
            Reprint.CtrlDrug_Select.Visible = True

            Reprint.CSMDR_Button.Visible = True
            Reprint.CSMDR_Select.Visible = True

            Reprint.QOH.Visible = True
            Reprint.QOH_Select.Visible = True

        End If

        If Not_Post_Labels Then
            Reprint.MDC_Button.Visible = True

            Reprint.MVR_Button.Visible = True
            Reprint.MVR_Select.Visible = True

            Reprint.MDC_Select.Visible = True

        Else
            Reprint.MDC_Button.Visible = False
            Reprint.MDC_Select.Visible = False

            Reprint.MVR_Button.Visible = False
            Reprint.MVR_Select.Visible = False

        End If
        ' There are four outcomes. With no selection, or a MAR/POS row that is unprinted or
        ' follows an unprinted row, Print All, Header, the STD box, CDR and CSMDR are hidden. With
        ' a MAR/POS row and nothing unprinted before it, everything is shown and the box is
        ' unchecked. With an unprinted row but no MAR/POS row, Header is hidden and the box is
        ' forced on, so Print All goes through the tree; selecting one unprinted STD row lands
        ' here. Otherwise everything is shown and the box is unchecked.
        If Not All_Sel_Is_Disabled And Not All_Sel_Box_Disabled Then
            Reprint.Hdr_Button.Visible = False
            Reprint.Printall_Btn.Visible = False
            Reprint.STD_Select.Visible = False
            Reprint.STD_Select.Checked = True
            Reprint.CSMDR_Button.Visible = False
            Reprint.Ctrl_Drug_Button.Visible = False
        ElseIf All_Sel_Is_Disabled And All_Sel_Box_Disabled = False Then
            Reprint.Hdr_Button.Visible = True
            Reprint.Printall_Btn.Visible = True
            Reprint.STD_Select.Visible = True
            Reprint.STD_Select.Checked = False
        ElseIf Not All_Sel_Is_Disabled And All_Sel_Box_Disabled = True Then
            Reprint.Hdr_Button.Visible = False
            Reprint.Printall_Btn.Visible = True
            Reprint.STD_Select.Visible = True
            Reprint.STD_Select.Checked = True
        Else
            Reprint.Hdr_Button.Visible = True
            Reprint.Printall_Btn.Visible = True
            Reprint.STD_Select.Visible = True
            Reprint.STD_Select.Checked = False
        End If
        ' Called directly because setting Checked to its current value raises no CheckedChanged,
        ' yet the box's look also depends on the selection.
        STD_CheckedChanged(Reprint, e:=Nothing)

        ' Removal is offered only when something is selected.
        If Reprint.DataGridView2.SelectedRows.Count = 0 Then
            Reprint.RemoveEntryToolStripMenuItem.Enabled = False
        Else
            Reprint.RemoveEntryToolStripMenuItem.Enabled = True
        End If


    End Sub

    Public Sub Reprint_SizeChanged(sender As Object, e As EventArgs)

        Reset_Auto_Logoff_Timer()
        ' The grid takes the form size less 268 in width and 167 in height. For example, a 1200 ×
        ' 800 form gives a 932 × 633 grid, a 530-high panel with its left edge at 1200 − 256 =
        ' 944, and progress controls placed from the bottom.
        Dim ScrNewSize As Size = Reprint.Size
        ScrNewSize.Height -= 167
        ScrNewSize.Width -= 268
        Reprint.DataGridView2.Size = ScrNewSize

        ' Resizing always leaves the panel open at width 233.
        Reprint.TabControl1.Size = New Point(191 + 42, Reprint.DataGridView2.Size.Height - 103)

        Reprint.TabControl1.Location = New Point(Reprint.Width - (191 + 65), Reprint.DataGridView2.Location.Y + 103)
        Reprint.Stop_Btn.Location = New Point(Reprint.Stop_Btn.Location.X, Reprint.Size.Height - 80)
        Reprint.Progress_Date.Location = New Point(Reprint.Progress_Date.Location.X, Reprint.Size.Height - 80)
        Reprint.ProgressBar1.Location = New Point(Reprint.ProgressBar1.Location.X, Reprint.Size.Height - 120)
        Reprint.ProgressBar1.Size = New Point(Reprint.DataGridView2.Width, 23)

    End Sub


    Public Sub RemoveEntryToolStripMenuItem_Click(sender As Object, e As EventArgs)

        Dim Connection As New SQL_Cls.SQL_Connectors(1)
        Dim FullOK As Boolean
        Dim StructTab As New List(Of String)

        Reset_Auto_Logoff_Timer()

        ' Nothing is deleted unless the user answers Yes.
        If MsgBox("This will Remove the entries selected FOREVER.  you wsill not be able to recover these entries after" & vbNewLine & vbNewLine & _
                  "Are you sure you want to Continue ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            If Common.OpenConnection2(Connection.Conn, DB_To_Use, True, True) Then
                '
                '-------------- Collect the time stamps of the selected entries
                '
                For J = 0 To Reprint.DataGridView2.SelectedRows.Count - 1
                    ' First collects every distinct call timestamp for the selected rows (by file,
                    ' name and, when supported, birth date), so the deletions below work timestamp
                    ' by timestamp.
                    Connection.Cmd.CommandText = "SELECT DISTINCT CALL_TSTMP FROM HISTORY "
                    Connection.Cmd.CommandText &= " WHERE FILENAME = '" + Reprint.DataGridView2.SelectedRows.Item(J).Cells(6).Value.ToString.Replace("'", "''") & "'"
                    Connection.Cmd.CommandText &= " AND NAME = '" + Reprint.DataGridView2.SelectedRows.Item(J).Cells(0).Value.ToString.Replace("'", "''") & "'"
                    If Version_Supports_BirthDate(Reprint.DataGridView2.SelectedRows.Item(J).Cells("Version").Value) Then
                        Connection.Cmd.CommandText &= " AND BIRTHDATE = '" + Reprint.DataGridView2.SelectedRows.Item(J).Cells("BirthDate").Value.ToString.Replace("'", "''") & "'"
                    End If
                    Connection.Rdr = Connection.Cmd.ExecuteReader
                    While Connection.Rdr.Read
                        StructTab.Add(Format(Common.Return_TimeStamp(Connection.Rdr, 0), ""))
                    End While
                    Connection.Rdr.Close()
                Next
                '
                '------------- Then Erase the Selection Made by User
                '
                For I = 0 To StructTab.Count - 1
                    ' Each timestamp gets its own transaction. HISTORY, HIST_SERIAL, HIST_DETAIL,
                    ' HIST_MEDS, HIST_SOFTFILE, HIST_PRINTOUT, HIST_SOFTFILE_DETAIL, VFA_BLISTER
                    ' and VFA_PAGES are cleared in turn. Any exception skips the remaining steps
                    ' and rolls back, and only a clean run commits. Earlier timestamps stay
                    ' committed when a later one fails.
                    FullOK = True
                    Connection.Trx = Connection.Conn.BeginTransaction
                    ' The command must be bound to the transaction for the deletes to run inside
                    ' it.
                    Connection.Cmd.Transaction = Connection.Trx

                    Connection.Cmd.CommandText = "DELETE FROM HISTORY "
                    Connection.Cmd.CommandText &= " WHERE CALL_TSTMP = '" + StructTab(I) & "'"
                    Try
                        ' A delete that removes nothing is retried once with every "-" in the
                        ' statement turned into "/", covering the same timestamp written with
                        ' slashes; '1-2' becomes '1/2'.
                        If Connection.Cmd.ExecuteNonQuery() = 0 Then
                            Connection.Cmd.CommandText = Connection.Cmd.CommandText.Replace("-", "/")
                            Connection.Cmd.ExecuteNonQuery()

                        End If
                    Catch ex As Exception
                        FullOK = False
                    End Try

                    If FullOK Then
                        Connection.Cmd.CommandText = "DELETE FROM HIST_SERIAL "
                        Connection.Cmd.CommandText &= " WHERE CALL_TSTMP = '" + StructTab(I) & "'"
                        Try
                            If Connection.Cmd.ExecuteNonQuery() = 0 Then
                                Connection.Cmd.CommandText = Connection.Cmd.CommandText.Replace("-", "/")
                                Connection.Cmd.ExecuteNonQuery()

                            End If
                        Catch ex As Exception
                            FullOK = False
                        End Try
                    End If
                    If FullOK Then
                        Connection.Cmd.CommandText = "DELETE FROM HIST_DETAIL "
                        Connection.Cmd.CommandText &= " WHERE CALL_TSTMP = '" + StructTab(I) & "'"
                        Try
                            If Connection.Cmd.ExecuteNonQuery() = 0 Then
                                Connection.Cmd.CommandText = Connection.Cmd.CommandText.Replace("-", "/")
                                Connection.Cmd.ExecuteNonQuery()

                            End If
                        Catch ex As Exception
                            FullOK = False
                        End Try
                    End If
                    If FullOK Then
                        Connection.Cmd.CommandText = "DELETE FROM HIST_MEDS "
                        Connection.Cmd.CommandText &= " WHERE CALL_TSTMP = '" + StructTab(I) & "'"
                        Try
                            If Connection.Cmd.ExecuteNonQuery() = 0 Then
                                Connection.Cmd.CommandText = Connection.Cmd.CommandText.Replace("-", "/")
                                Connection.Cmd.ExecuteNonQuery()

                            End If
                        Catch ex As Exception
                            FullOK = False
                        End Try
                    End If
                    If FullOK Then
                        Connection.Cmd.CommandText = "DELETE FROM HIST_SOFTFILE "
                        ' HIST_SOFTFILE and HIST_SOFTFILE_DETAIL are keyed on CALL_TSTAMP rather
                        ' than CALL_TSTMP.
                        Connection.Cmd.CommandText &= " WHERE CALL_TSTAMP = '" + StructTab(I) & "'"
                        Try
                            If Connection.Cmd.ExecuteNonQuery() = 0 Then
                                Connection.Cmd.CommandText = Connection.Cmd.CommandText.Replace("-", "/")
                                Connection.Cmd.ExecuteNonQuery()

                            End If
                        Catch ex As Exception
                            FullOK = False
                        End Try
                    End If
                    If FullOK Then
                        Connection.Cmd.CommandText = "DELETE FROM HIST_PRINTOUT "
                        Connection.Cmd.CommandText &= " WHERE CALL_TSTMP = '" + StructTab(I) & "'"
                        Try
                            If Connection.Cmd.ExecuteNonQuery() = 0 Then
                                Connection.Cmd.CommandText = Connection.Cmd.CommandText.Replace("-", "/")
                                Connection.Cmd.ExecuteNonQuery()

                            End If
                        Catch ex As Exception
                            FullOK = False
                        End Try
                    End If
                    If FullOK Then
                        Connection.Cmd.CommandText = "DELETE FROM HIST_SOFTFILE_DETAIL "
                        Connection.Cmd.CommandText &= " WHERE CALL_TSTAMP = '" + StructTab(I) & "'"
                        Try
                            If Connection.Cmd.ExecuteNonQuery() = 0 Then
                                Connection.Cmd.CommandText = Connection.Cmd.CommandText.Replace("-", "/")
                                Connection.Cmd.ExecuteNonQuery()

                            End If
                        Catch ex As Exception
                            FullOK = False
                        End Try
                    End If
                    If FullOK Then
                        ' Blisters are found through a subquery on VFA_PAGES, so they must be
                        ' deleted before the pages are.
                        Connection.Cmd.CommandText = "DELETE FROM VFA_BLISTER WHERE PACK_GUID IN ( SELECT PACK_GUID FROM VFA_PAGES "
                        Connection.Cmd.CommandText &= " WHERE TSTAMP = '" + StructTab(I) & "')"
                        Try
                            If Connection.Cmd.ExecuteNonQuery() = 0 Then
                                Connection.Cmd.CommandText = Connection.Cmd.CommandText.Replace("-", "/")
                                Connection.Cmd.ExecuteNonQuery()

                            End If
                        Catch ex As Exception
                            FullOK = False
                        End Try
                    End If
                    If FullOK Then
                        Connection.Cmd.CommandText = "DELETE FROM VFA_PAGES "
                        Connection.Cmd.CommandText &= " WHERE TSTAMP = '" + StructTab(I) & "'"
                        Try
                            If Connection.Cmd.ExecuteNonQuery() = 0 Then
                                Connection.Cmd.CommandText = Connection.Cmd.CommandText.Replace("-", "/")
                                Connection.Cmd.ExecuteNonQuery()

                            End If
                        Catch ex As Exception
                            FullOK = False
                        End Try
                    End If

                    ' Errors from Commit or Rollback are swallowed, and the loop moves on to the
                    ' next timestamp.
                    If FullOK Then
                        Try
                            Connection.Trx.Commit()
                        Catch ex As Exception
                        End Try
                    Else
                        Try
                            Connection.Trx.Rollback()
                        Catch ex As Exception
                        End Try
                    End If
                Next

            End If
            Connection.Conn.Close()

            ' The grid is reloaded so the removed entries disappear.
            DataGrid_Load()

        End If

        Connection.Dispose()

    End Sub


    ''' <summary>
    ''' Writes a serial-number list request to DispReprint using DB_To_Use. When none of the
    ''' selected files has VFA_PAGES rows, the older generator receives patient, file and F line
    ''' (first character dropped) for each row. Otherwise each file's history is scanned, and the
    ''' call timestamps whose F line names the row's resident go to the newer generator.
    ''' </summary>
    Private Sub SerialNumberListToolStripMenuItem_Click(sender As Object, e As EventArgs)

        Reset_Auto_Logoff_Timer()
        '
        '------------- See if we have serial Numbers in our list
        '
        Dim count As Int32 = 0
        Dim Connection As New SQL_Cls.SQL_Connectors(1)

        If Common.Print_In_Progress() Then
            Exit Sub
        End If

        If Common.OpenConnection2(Connection.Conn, DB_To_Use, True, True) Then

            For J = 0 To Reprint.DataGridView2.SelectedRows.Count - 1
                Connection.Cmd.CommandText = "SELECT COUNT(*) FROM VFA_PAGES "
                Connection.Cmd.CommandText &= " WHERE FILENO = '" + Reprint.DataGridView2.SelectedRows.Item(J).Cells(6).Value.ToString.Replace("'", "''") & "'"
                ' Sums the page counts of all selected files, so a single page anywhere sends the
                ' whole selection to the newer generator.
                count += Connection.Cmd.ExecuteScalar
            Next

            Connection.Conn.Close()

        End If

        If count = 0 Then
            Dim FileChoice As New List(Of SQL_Cls.SNList_Data_Struc)
            Dim fargs As SQL_Cls.SNList_Data_Struc

            For J = 0 To Reprint.DataGridView2.SelectedRows.Count - 1
                fargs.Patient = Reprint.DataGridView2.SelectedRows.Item(J).Cells(0).Value.ToString
                fargs.PRTFile = Reprint.DataGridView2.SelectedRows.Item(J).Cells(6).Value.ToString
                fargs.FLine = Reprint.DataGridView2.SelectedRows.Item(J).Cells(7).Value.ToString.Substring(1, Reprint.DataGridView2.SelectedRows.Item(J).Cells(7).Value.ToString.Length - 1)
                FileChoice.Add(fargs)

            Next

            Common.SNList_File_Generate_Old(FileChoice, SQL_Cls.DataDir & Non_SQL.DispReprint, DB_To_Use)
        Else

            Dim TStamp_List As New List(Of String)
            Dim FStruc As Non_SQL.F_Line_Struc

            If Common.OpenConnection2(Connection.Conn, DB_To_Use, True, True) Then


                For J = 0 To Reprint.DataGridView2.SelectedRows.Count - 1
                    FStruc = Common.Read_F_Line(Reprint.DataGridView2.SelectedRows.Item(J).Cells(7).Value.ToString, False, 7)
                    Connection.Cmd.CommandText = "SELECT F_LINE, CALL_TSTMP FROM HISTORY "
                    Connection.Cmd.CommandText &= " WHERE FILENAME = '" + Reprint.DataGridView2.SelectedRows.Item(J).Cells(6).Value.ToString.Replace("'", "''") & "'"
                    Connection.Cmd.CommandText &= " ORDER BY CALL_TSTMP"
                    Connection.Rdr = Connection.Cmd.ExecuteReader
                    While Connection.Rdr.Read
                        FStruc = Common.Read_F_Line(Connection.Rdr.Item(0).ToString, False, 30)
                        ' Matching here is by name only, without the birth-date check used
                        ' elsewhere.
                        If FStruc.LastName.Trim.ToUpper & ", " & FStruc.FirstName.Trim.ToUpper = Reprint.DataGridView2.SelectedRows.Item(J).Cells(0).Value.ToString Then
                            TStamp_List.Add(Common.Return_TimeStamp(Connection.Rdr, 1))
                        End If

                    End While
                    Connection.Rdr.Close()
                Next


                Connection.Conn.Close()

            End If

            Common.SNList_File_Generate_New(TStamp_List, SQL_Cls.DataDir & Non_SQL.DispReprint, DB_To_Use)
        End If

        Connection.Dispose()

    End Sub


End Module
