' Builds default configuration values and field titles, parses delimited report field strings,
' seeds default report footer rows in the database, checks the health of the last backup,
' registers the daily backup task with the Windows Task Scheduler, and looks up translations.
' Reset_Std_Config fills a config with fixed defaults and then calls STD_Config_Add_Defaults,
' which builds the field-title list through repeated AddTitle calls that append to the config's
' Field_Titles list. Validate_Last_Backup merges backup history rows, the scheduled task's last
' result and the backup folder state into one alert text, which it then saves or deletes as a
' common config element. Each database method opens its own connection through SQL_Connectors and
' closes it before returning, and a port of -1 means the port held in MySQL_Auth.
Imports Microsoft.Win32.TaskScheduler

Partial Public Class SQL_Cls

    Implements IDisposable

#Region "Definitions"
#End Region
#Region "Config"
    ''' <summary>
    ''' Returns the passed config with every listed setting overwritten by a fixed default and the
    ''' field titles rebuilt from scratch, so nothing from the incoming values survives in these
    ''' members.
    ''' </summary>
    Public Function Reset_Std_Config(ByVal Cfg As Non_SQL.Detailed_Config_Struc) As Non_SQL.Detailed_Config_Struc

        Cfg.Item_List = New List(Of String)
        Cfg.NotFound_Item_List = New List(Of String)
        ' Report printing starts off, so selecting patients produces no report until a user turns
        ' it on.
        Cfg.Print_Rpt = False   '' Always new startups default to NO REPORT when selecting patients
        Cfg.Cell_LogoType = "TEXT"
        Cfg.Logo_Header = True
        Cfg.Int_Time_Type = "TEXT"
        Cfg.FilterName = "#4 - Titanium"
        Cfg.Error_View_Mode = 0
        Cfg.Compressed = False
        Cfg.Label_32_Days = False
        Cfg.Weekly_32 = False
        Cfg.Int_Times_Separate_Label = False
        Cfg.Allow_Non_Continuous_Label = False
        Cfg.Unused_Bottom = False
        Cfg.Pack_2D = False
        Cfg.Pack_Pharmacist = False
        Cfg.Compress_Mode = "COLUMN"
        Cfg.Use_Color_Compress = False
        Cfg.Use_Color_PRN = True
        Cfg.Use_Color_Reports = True
        Cfg.Use_Color_Std = False
        Cfg.Color_Reduce = False
        Cfg.Print_Brand = False
        Cfg.Page_Count = False
        Cfg.Patient_Bot_Label = False
        Cfg.Gen_Text = ",Gen for:"
        ' Both expiry periods start at zero and Expiry_Within_cell starts at NONE, so the PRN
        ' fallback in STD_Config_Add_Defaults does not fire during a reset.
        Cfg.Expiry_Period = 0
        Cfg.Expiry_Period_PRN = 0
        Cfg.Expiry_CalcDate = 0
        Cfg.Date_Format = 30
        Cfg.Expiry_Within_cell = "NONE"
        Cfg.Expiry_On_HDR = "NONE"
        Cfg.Med_Batch_Cell = False
        Cfg.MEd_Expiry_Cell = False
        Cfg.MEd_Imprint_Cell = False
        Cfg.Med_Mfg_Cell = False
        Cfg.Med_Presc_Cell = False
        Cfg.RxNo_Cell = False
        Cfg.Photo_Cell = False
        Cfg.Numbers_Cell = False
        Cfg.Instructions_Cell = False
        Cfg.Total_Pill_Qty = False
        Cfg.Hdr_Format = "Opt"
        Cfg.HDR_Grid_Caution = False
        Cfg.Top_Hdr_Caps = "Optimized ( Default )"
        Cfg.Header_Shading = 2
        Cfg.Grid_Hdr_Caps = "Optimized ( Default )"
        Cfg.Grid_Font_Size = 8
        Cfg.Blister_Caps = "Optimized ( Default )"
        Cfg.Blister_Font = 1
        Cfg.Grid_Font = 1
        Cfg.Instr_Language = 0
        Cfg.CSA_Highlight = 0
        Cfg.Show_HD_Icon = 1
        Cfg.CSA_Color = "Yellow"
        Cfg.Med_Prefix = "QTY"
        Cfg.Serial_No = False
        Cfg.Serial_Length = "LONG"
        Cfg.Serial_Numbering = "RANDOM"
        Cfg.Photo_Hdr = False
        Cfg.PRN_28_Days = True
        Cfg.PRN_Asis_Desc = False
        Cfg.PRN_Std_Hdr = False
        Cfg.PRN_Numbers = True
        Cfg.PRN_Numbering = "STATIC"
        Cfg.PRN_Number_Order = "RLT"
        Cfg.NbDays_Default = 7
        Cfg.Monthly_Fill = False
        Cfg.Sort_Seq = 0
        Cfg.Force_Db_Desc = False
        Cfg.Smallest_Font_Size = 3
        Cfg.Blister_Limit_Meds = 21
        Cfg.Blister_Meds_Format = "Optimized ( Default )"
        Cfg.Man_Int_Allow_Profile = False
        Cfg.Man_Int_Allow_Treatment = False
        Cfg.User_Defined_Set_Name = "NA"

        ' The list has to be created before STD_Config_Add_Defaults runs, because AddTitle appends
        ' to it; without it the defaults would be added to the old titles or to a missing list.
        Cfg.Field_Titles = New List(Of Non_SQL.Field_Titles_Struc)

        '' Add Field Titles for Standard Config. This is the DEFAULT for Instances installed BUT NOT CONFIGURED
        Cfg = STD_Config_Add_Defaults(Cfg)

        Return Cfg

    End Function
'' Add Titles for Field based on Zentaza Standard for NON SQL Installs
    Private Sub AddTitle(ByVal cfg As Non_SQL.Detailed_Config_Struc, ByVal section As String, ByVal avail As Boolean, ByVal showName As String, ByVal fieldName As String,
                         Optional ByVal labelTitle As String = Nothing,
                         Optional ByVal MAR_MOR_Title As String = Nothing,
                         Optional ByVal MDC_MVR_Title As String = Nothing,
                         Optional ByVal POS_Title As String = Nothing,
                         Optional ByVal RXLIST_Profile_Title As String = Nothing,
                         Optional ByVal SNList_Title As String = Nothing)

        ' Any title left as Nothing takes its value from showName: the label and Rx list titles
        ' use it as is, and the MAR/MOR, MDC/MVR, POS and SN list titles add a colon. For example,
        ' showName "Brand" with no titles given yields label "Brand" and MAR/MOR "Brand:".
        labelTitle = If(labelTitle, showName)
        MAR_MOR_Title = If(MAR_MOR_Title, showName & ":")
        MDC_MVR_Title = If(MDC_MVR_Title, showName & ":")
        POS_Title = If(POS_Title, showName & ":")
        RXLIST_Profile_Title = If(RXLIST_Profile_Title, showName)
        SNList_Title = If(SNList_Title, showName & ":")

        Dim e As New Non_SQL.Field_Titles_Struc
        ' Resets every field of the entry to its default, so any field not set below stays at its
        ' default value.
        e = Nothing
        e.Section = section
        e.Avail = avail
        e.Show_Name = showName
        e.Field_Name = fieldName
        e.Label_Title = labelTitle
        e.MAR_MOR_Title = MAR_MOR_Title
        e.MDC_MVR_Title = MDC_MVR_Title
        e.POS_Title = POS_Title
        e.RXLIST_Profile_Title = RXLIST_Profile_Title
        e.SNList_Title = SNList_Title

        ' Field_Titles is a List, which is a reference type, so this Add lands in the list the
        ' caller's config holds even though cfg is passed ByVal.
        cfg.Field_Titles.Add(e)

    End Sub
'' Add Field Titles for Standard Config. This is the DEFAULT for Instances installed BUT NOT CONFIGURED
    Public Function STD_Config_Add_Defaults(ByRef Cfg As Non_SQL.Detailed_Config_Struc) As Non_SQL.Detailed_Config_Struc
        With Cfg
            ' PRN expiry falls back to the standard period when it is unset and the expiry is
            ' shown in PRN cells; for example Expiry_Period 6, Expiry_Period_PRN 0 and
            ' Expiry_Within_cell "BOTH" give Expiry_Period_PRN 6.
            If .Expiry_Period_PRN = 0 And (.Expiry_Within_cell = "PRN" Or .Expiry_Within_cell = "BOTH") Then
                .Expiry_Period_PRN = .Expiry_Period
            End If
            ' Sections used below are M, P and O. The optional arguments are positional in the
            ' order label, MAR/MOR, MDC/MVR, POS, Rx list and SN list, so the empty commas skip to
            ' a later title.
            AddTitle(Cfg, "M", True, "Tg", "TAG")
            AddTitle(Cfg, "M", True, "Form", "DRUG_FORM")
            AddTitle(Cfg, "M", True, "Drug Name", "DRUG_NAME", , , "Med Name:", "Drug Name")
            AddTitle(Cfg, "M", True, "Description", "DRUG_DESC", "Drug Description", , , , "Drug Description")
            ' Traced: label defaults to "NDC Code", MAR/MOR is "NDC:", MDC/MVR is " NDC No:", POS
            ' is "NDC:", the Rx list title is "NDC", and the SN list title defaults to "NDC
            ' Code:".
            AddTitle(Cfg, "M", True, "NDC Code", "NDC_CODE", , "NDC:", " NDC No:", "NDC:", "NDC")
            AddTitle(Cfg, "M", True, "Ref", "REFILLS")
            AddTitle(Cfg, "M", True, "Prescriber", "PRESCRIBER")
            AddTitle(Cfg, "M", True, "Instructions", "INSTRUCTIONS")
            AddTitle(Cfg, "M", True, "Lot#", "LOT#")
            AddTitle(Cfg, "M", True, "Expiry", "EXPIRY", , "Expiry :")
            AddTitle(Cfg, "M", True, "Side Effects", "SIDE_EFFECTS", , "Side_Effects : ", , "Side Effects : ")
            AddTitle(Cfg, "M", True, "Cautionary Statement", "RX_CAUTION")
            AddTitle(Cfg, "M", True, "Qty", "RX_QTY", , "Qty : ", , "Qty:")
            AddTitle(Cfg, "M", True, "Tot Qty", "TOT_QTY", "Tot Qty:")
            AddTitle(Cfg, "M", True, "Sched", "CSA_SCHED")
            AddTitle(Cfg, "M", True, "Rx", "RX_NO", , "Rx #:")
            AddTitle(Cfg, "M", True, "Brand", "BRAND")
            AddTitle(Cfg, "M", True, "Generic", "GENERIC")
            AddTitle(Cfg, "M", True, "Main Indication", "MAIN_IND", , "Mn Ind:")
            AddTitle(Cfg, "M", True, "Mf", "MANUFACTURER", , , , , "Mfg")
            AddTitle(Cfg, "M", True, "Imprint", "IMPRINT")
            AddTitle(Cfg, "M", True, "Start Date", "RX_START", , "From : ", "Rx Start Date:")
            AddTitle(Cfg, "M", True, "End Date", "RX_END", , "to : ", "Rx End Date:")
            ' HOA is the only entry here added with Avail False.
            AddTitle(Cfg, "M", False, "HOA", "HOA")
            AddTitle(Cfg, "M", True, "Med No", "MED_NO")
            AddTitle(Cfg, "M", True, "Orig Drug Name", "ORIG_DRUG_NAME", "Drug Name", , "Med Name:")
            ' Show names such as Description and Instructions repeat for different field names;
            ' the list accepts duplicates, so entries are told apart by Field_Name.
            AddTitle(Cfg, "M", True, "Description", "ORIG_DRUG_DESC", "Drug Description", , , , "Drug Description")
            AddTitle(Cfg, "M", True, "Instructions", "ORIG_INSTR")
            AddTitle(Cfg, "M", True, "Orig Rx Date", "ORIG_RX_DATE")
            AddTitle(Cfg, "M", True, "Morn", "INTAKE_CODE")
            AddTitle(Cfg, "M", True, "Profile Only", "PROFILE_ONLY")
            AddTitle(Cfg, "M", True, "AM HOA", "AM_HOA")
            AddTitle(Cfg, "M", True, "PM HOA", "PM_HOA")
            AddTitle(Cfg, "M", True, "SP HOA", "SP_HOA")
            AddTitle(Cfg, "M", True, "HS HOA", "HS_HOA")
            AddTitle(Cfg, "P", True, "Patient Doctor", "PATIENT_DOCTOR", , "Treating Doctor : ")
            AddTitle(Cfg, "P", True, "Allergies", "ALLERGIES", , "Allergies : ", , , "Allergies :")
            AddTitle(Cfg, "P", True, "Diagnosis", "DIAGNOSIS", , "Diagnosis : ", , , "Diagnosis :")
            AddTitle(Cfg, "P", True, "Other Info", "PATIENT_OTHER", , "Other Info : ", , , "Other Info :")
            AddTitle(Cfg, "P", True, "Comments", "PATIENT_COMMENTS")
            AddTitle(Cfg, "O", True, "Serial Number", "SERIAL_NUMBER", "Serial:")
            AddTitle(Cfg, "M", True, "First Date", "FIRST_DATE")
            AddTitle(Cfg, "M", True, "Instructions", "LNG_INSTR")
            AddTitle(Cfg, "M", True, "Custom1", "CUSTOM1")
            AddTitle(Cfg, "M", True, "Custom2", "CUSTOM2")
            AddTitle(Cfg, "M", True, "Custom3", "CUSTOM3")
            AddTitle(Cfg, "O", True, "NDC Custom1", "NDC_CUSTOM1")
            AddTitle(Cfg, "O", True, "NDC Custom2", "NDC_CUSTOM2")
            AddTitle(Cfg, "O", True, "NDC Custom3", "NDC_CUSTOM3")
            AddTitle(Cfg, "O", True, "HD_Group", "HD_GROUP")
            AddTitle(Cfg, "O", True, "Hazardous", "HD_YESNO")
            AddTitle(Cfg, "O", True, "Use By", "USE_BY", "Use By:", , , , "Use By:")
        End With

        ' The config is updated through ByRef and also returned, so callers can use either form,
        ' as Reset_Std_Config does by assigning the result.
        Return Cfg

    End Function
    ''' <summary>
    ''' Each string is split on "|", and index 0 is never read. With seven or more parts, name,
    ''' width, font, size and style come from indexes 1, 3, 4, 5 and 6, so index 2 is skipped. With
    ''' exactly six parts they come from indexes 1 to 5. Strings with fewer than six parts are
    ''' dropped. For example, "A|NAME|X|120|Arial|9|B" gives NAME, width 120, Arial, size 9, style
    ''' B. A non-numeric width or size makes CInt throw.
    ''' </summary>
    Public Function Config_Create_Report_Fields(ByVal FieldList As List(Of String)) As List(Of Non_SQL.Report_Fields_Struc)
        Dim o As New List(Of Non_SQL.Report_Fields_Struc)
        ' A single record is reused for every line; each branch sets all five members before
        ' adding it, so no value carries over from an earlier line.
        Dim f As New Non_SQL.Report_Fields_Struc
        For x = 0 To FieldList.Count - 1
            Dim res() As String = Split(FieldList(x), "|")
            If res.Length >= 7 Then
                With f
                    .Field_Name = res(1)
                    .Field_Width = CInt(res(3))
                    .Field_Font = res(4)
                    .Font_Size = CInt(res(5))
                    .Font_Style = res(6)
                End With
                o.Add(f)
            Else
                If res.Length >= 6 Then
                    With f
                        .Field_Name = res(1)
                        .Field_Width = CInt(res(2))
                        .Field_Font = res(3)
                        .Font_Size = CInt(res(4))
                        .Font_Style = CStr(res(5))
                    End With
                    o.Add(f)
                End If
            End If

        Next

        Return o

    End Function

    ''' <summary>
    ''' Adds a signature and date footer line for the MVR, MDC and POS reports of each report config
    ''' that has none. The row's CONFIG_NO is the config's index in Cfg.Rpt.
    ''' </summary>
    Public Sub Rpt_Config_Add_Defaults(ByRef Cfg As Non_SQL.Full_Config_Struc, Optional ByVal PortNo As Int32 = -1)
        If PortNo = -1 Then
            PortNo = MySQL_Auth.Port
        End If
        '' if not added for Profile , Treatment and POS , add defaults
        If Cfg.Common.Report_Defaults_Added = False Then
            Dim cnx As New SQL_Connectors(1)
            Dim sl As New List(Of String)
            Dim sqllin As String = "INSERT INTO REPORTING (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES ('"
            For idx = 0 To Cfg.Rpt.Count - 1
                If Cfg.Rpt(idx).MVR_BOT.Count = 0 Then
                    sl.Add(sqllin & "MVR BOT','Signature : _______________________________________________________        Date: ___________________________________ ',0,'N'," & idx.ToString & ")")
                End If
            Next
            For idx = 0 To Cfg.Rpt.Count - 1
                If Cfg.Rpt(idx).MDC_BOT.Count = 0 Then
                    sl.Add(sqllin & "MDC BOT','Signature : _______________________________________________________        Date: ___________________________________ ',0,'N'," & idx.ToString & ")")
                End If
            Next
            For idx = 0 To Cfg.Rpt.Count - 1
                If Cfg.Rpt(idx).POS_Bot.Count = 0 Then
                    sl.Add(sqllin & "POS BOT 1','Signature : _______________________________________________________        Date: ___________________________________ ',0,'N'," & idx.ToString & ")")
                End If
            Next
            ' The marker row is only queued when at least one footer is missing, so a config with
            ' all footers present writes nothing and repeats this check on the next call.
            If sl.Count > 0 Then
                ' The marker goes into the same transaction as the footer rows, so it is committed
                ' only if every insert succeeds.
                sl.Add("INSERT INTO CMN_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP) VALUES ('REPORT DEFAULTS ADDED','',0,'Y')")
                Try
                    ' If the connection cannot be opened, nothing is written and no error is
                    ' raised.
                    If OpenConnection_Port(cnx.Conn, Config_DataBase, PortNo) Then
                        Try
                            cnx.Trx = cnx.Conn.BeginTransaction
                            cnx.Cmd.Transaction = cnx.Trx
                            For idn = 0 To sl.Count - 1
                                cnx.Cmd.CommandText = sl(idn)
                                cnx.Cmd.ExecuteNonQuery()
                            Next
                            cnx.Trx.Commit()
                        Catch
                            If cnx.Trx IsNot Nothing Then
                                cnx.Trx.Rollback()
                            End If
                            Throw
                        Finally
                            cnx.Conn.Close()
                        End Try
                    End If
                Finally
                    cnx.Dispose()
                End Try
                sl.Clear()
            End If
        End If

    End Sub
#End Region
#Region "Backup"
    ''' <summary>
    ''' The alert text collects one line per problem found. If it ends up empty, any stored BACKUP
    ''' ALERT is deleted; if it differs from Config.Backup_Alert, it is saved; if it matches,
    ''' nothing is written. All checks are skipped when another backup solution is configured.
    ''' </summary>
    Public Sub Validate_Last_Backup(ByVal Config As Non_SQL.Common_Config_Struc, Optional ByVal PortNo As Int32 = -1)
        Dim Msg As String = ""
        If PortNo = -1 Then
            PortNo = MySQL_Auth.Port
        End If
        If Not Config.Backup_Other_Solution Then
            Dim cnx As New SQL_Connectors(1)
            Dim HasErrors As Boolean = False
            Dim LastMsg As String = ""
            ' The far-future date stands for "no backup found" and is kept when the history has no
            ' row.
            Dim LastDate As Date = #12/31/2099#
            Dim LastResult As Int32
            If DBMS_Table_Exists(History_DataBase, "HIST_BACKUP", PortNo) AndAlso OpenConnection_Port(cnx.Conn, History_DataBase, PortNo) Then
                ' Rows stamped on or after 2098-12-31 are excluded, so only real backups count,
                ' and the newest one is read first.
                cnx.Cmd.CommandText = "SELECT MSG, TSTAMP from HIST_BACKUP WHERE TSTAMP < '2098-12-31' order by TSTAMP DESC"
                cnx.Rdr = cnx.Cmd.ExecuteReader
                If cnx.Rdr.Read Then
                    LastMsg = cnx.Rdr(0)
                    LastDate = Return_Date_TimeStamp(cnx.Rdr, 1)
                    ' The match on "SUCCES" accepts any message containing that text in any case;
                    ' anything else counts as a failed backup.
                    If Not LastMsg.ToUpper.Contains("SUCCES") Then
                        Msg &= "- Last Backup had Errors" & vbCrLf
                        HasErrors = True
                    End If
                End If
                If cnx.Rdr IsNot Nothing Then
                    cnx.Rdr.Close()
                End If
                ' The detail rows of the failed run are found by its exact timestamp. Messages
                ' reporting success, no configuration, no manual update or files in main are
                ' filtered out, and each remaining message is added as an indented line.
                If HasErrors Then
                    cnx.Cmd.CommandText = "SELECT MSG FROM HIST_BACKUP_DETAIL WHERE TSTAMP = @TStamp "
                    cnx.Cmd.CommandText &= " AND UPPER(MSG) NOT LIKE '%SUCCESS%'"
                    cnx.Cmd.CommandText &= " AND UPPER(MSG) NOT LIKE '%NOT CONFIGURED%'"
                    cnx.Cmd.CommandText &= " AND UPPER(MSG) NOT LIKE '%NO MANUAL UPDATE%'"
                    cnx.Cmd.CommandText &= " AND UPPER(MSG) NOT LIKE '%FILES IN MAIN%'"
                    cnx.Cmd.Parameters.AddWithValue("@TStamp", Format(LastDate, "yyyy-MM-dd HH:mm:ss").Replace("/", "-"))
                    cnx.Rdr = cnx.Cmd.ExecuteReader
                    While cnx.Rdr.Read
                        Msg &= "      - " & cnx.Rdr(0) & vbCrLf
                    End While
                    If cnx.Rdr IsNot Nothing Then
                        cnx.Rdr.Close()
                    End If
                End If
                cnx.Conn.Close()
            End If
            cnx.Dispose()
            ' The task check is reset to zero before it runs, so a missing task or a non-Windows
            ' system reports no task error.
            LastResult = 0
            Try
                ' Off Windows there is no Task Scheduler; a TaskService made there kills the process
                ' from its finalizer, so none is made.
                If Environment.OSVersion.Platform <> PlatformID.Win32NT Then Throw New PlatformNotSupportedException("No Windows Task Scheduler")
                Using ts As New TaskService
                    If ts.RootFolder.Tasks.Exists("Zentaza Backup") Then
                        LastResult = TaskService.Instance.GetTask("Zentaza Backup").LastTaskResult
                        ' A result of zero and two other codes are accepted; any other last result
                        ' adds a scheduler error line.
                        If LastResult <> 0 And LastResult <> 267011 And LastResult <> 267009 Then
                            Msg &= "- Windows Task Scheduler Last Run had errors" & vbCrLf
                        End If
                    End If
                End Using
            Catch ex As Exception
                ' Any failure here, including the platform check on non-Windows systems, appends
                ' "F". That makes the message non-empty, so an alert is saved.
                Msg &= "F"
            End Try
            ' And binds tighter than Or, so the folder is created when it is on C:, does not
            ' exist, and either the major version is below 10 or the server is the local host. A
            ' failure to create it is ignored.
            If (Config.Backup_Folder.StartsWith("C:") AndAlso Not My.Computer.FileSystem.DirectoryExists(Config.Backup_Folder)) And (MySQL_Auth.Server.Trim.ToUpper = Cmn_NonSQL.LocalHost And My.Application.Info.Version.Major >= 10 Or My.Application.Info.Version.Major < 10) Then
                Try
                    My.Computer.FileSystem.CreateDirectory(Config.Backup_Folder)
                Catch ex As Exception
                End Try
            End If
            ' Only a successful last backup is checked for age; for example, a backup logged
            ' yesterday at 02:00 and checked today at 09:00 is 31 hours old and gets flagged. With
            ' no history row, LastMsg is empty and no age line is added.
            If Cmn_NonSQL.Return_Date(LastDate, #12/31/2099#) < Now.AddDays(-1) And LastMsg.ToUpper.Contains("SUCCESS") Then
                Msg &= "- Last Backup is more than 1 day old" & vbCrLf
            End If
        End If
        ' The comparison uses the trimmed text, but the untrimmed text is what gets saved.
        If Msg.Trim.Length > 0 AndAlso Msg.Trim <> Config.Backup_Alert Then
            Save_Common_Config_Element("BACKUP ALERT", Msg, 0, "Y", "Public", False, PortNo)
        ElseIf Msg.Trim.Length = 0 Then
            Delete_Common_Config_Element("BACKUP ALERT", "Public", False, PortNo)
        End If

    End Sub

    ''' <summary>
    ''' Returns True when the task was registered or when this install is not meant to have one.
    ''' Registration runs only when the major version is at most 6, or when it is 11 or more and the
    ''' server is the local host; otherwise any existing task is deleted. Any exception, including
    ''' on non-Windows systems, leaves NewTask as Nothing, so the result is False.
    ''' </summary>
    Public Function Schedule_Task(ByVal Backup_Info As Non_SQL.Common_Config_Struc, Optional ByVal Admin_User As String = "", Optional ByVal Admin_PW As String = "") As Boolean
        Dim NewTask As Microsoft.Win32.TaskScheduler.Task = Nothing
        Try
            If Environment.OSVersion.Platform <> PlatformID.Win32NT Then Throw New PlatformNotSupportedException("No Windows Task Scheduler")
            Using ts As New TaskService
                If My.Application.Info.Version.Major <= 6 Or My.Application.Info.Version.Major >= 11 And MySQL_Auth.Server.ToUpper.Trim = Cmn_NonSQL.LocalHost Then
                    Dim td As TaskDefinition = ts.NewTask
                    td.RegistrationInfo.Description = "Launch Zentaza Backup"
                    td.Principal.RunLevel = TaskRunLevel.Highest
                    Dim dt As New DailyTrigger(1)
                    ' The start time is today's date joined with the configured backup time. If
                    ' that text does not parse, the far-future fallback date is used.
                    dt.StartBoundary = Cmn_NonSQL.Return_Date(Format(Today, "yyyy-MM-dd") & " " & Backup_Info.Backup_Time, #12/31/2099#)
                    dt.DaysInterval = 1
                    dt.Enabled = True
                    dt.EndBoundary = #12/31/2099#
                    ' For a UNC folder with no backup password, the start is moved 30 seconds
                    ' later.
                    If Backup_Info.Backup_Folder.StartsWith("\\") And Backup_Info.Backup_Password.Trim.Length = 0 Then
                        dt.StartBoundary = dt.StartBoundary.AddSeconds(30)
                    End If
                    td.Triggers.Add(dt)
                    Dim AppPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\Zentaza"
                    ' The action runs the backup program from the Program Files subfolder with the
                    ' argument "T", using that folder as its working directory.
                    td.Actions.Add(New ExecAction(AppPath & "\DispBackup.exe", "T", AppPath))
                    td.Settings.DisallowStartIfOnBatteries = False
                    td.Settings.StopIfGoingOnBatteries = False
                    td.Settings.AllowDemandStart = True
                    td.Settings.AllowHardTerminate = True
                    ' IgnoreNew keeps a run that starts while an earlier one is still going from
                    ' overlapping it, and each run is capped at six hours.
                    td.Settings.MultipleInstances = TaskInstancesPolicy.IgnoreNew
                    td.Settings.RunOnlyIfNetworkAvailable = False
                    td.Settings.WakeToRun = True
                    td.Settings.ExecutionTimeLimit = TimeSpan.FromHours(6)
                    td.Settings.RunOnlyIfIdle = False
                    ' For a UNC folder, the task runs as the supplied admin account when both a
                    ' user name and a password are given, otherwise as SYSTEM with an interactive
                    ' token. Local folders run as SYSTEM under the service account logon.
                    If Backup_Info.Backup_Folder.StartsWith("\\") And Admin_PW.Trim.Length > 0 And Admin_User.Trim.Length > 0 Then
                        NewTask = ts.RootFolder.RegisterTaskDefinition("Zentaza Backup", td, TaskCreation.CreateOrUpdate, Admin_User, Admin_PW, TaskLogonType.InteractiveTokenOrPassword, Nothing)
                    ElseIf Backup_Info.Backup_Folder.StartsWith("\\") Then
                        NewTask = ts.RootFolder.RegisterTaskDefinition("Zentaza Backup", td, TaskCreation.CreateOrUpdate, "SYSTEM", Nothing, TaskLogonType.InteractiveToken, Nothing)
                    Else
                        NewTask = ts.RootFolder.RegisterTaskDefinition("Zentaza Backup", td, TaskCreation.CreateOrUpdate, "SYSTEM", Nothing, TaskLogonType.ServiceAccount, Nothing)
                    End If
                Else
                    If ts.RootFolder.Tasks.Exists("Zentaza Backup") Then
                        ts.RootFolder.DeleteTask("Zentaza Backup", True)
                    End If
                    Return True
                End If
            End Using
        Catch ex As Exception
        End Try
        Return NewTask IsNot Nothing

    End Function
#End Region
#Region "Translations"
    ''' <summary>
    ''' Looks up the translation whose ABBREV matches the language code, with both sides compared in
    ''' upper case and the code trimmed first. The function name holds the result, so a failed open
    ''' or a failed query returns the empty string set below.
    ''' </summary>
    Public Function Translate2(ByVal Language As String) As String
        Dim V_Connect As New SQL_Connectors(1)
        Translate2 = ""
        If OpenConnection2(V_Connect.Conn, Stats_DataBase, False, True) Then
            V_Connect.Cmd.CommandText = "Select TRANSLATION FROM TRANSLATE2 WHERE UPPER(ABBREV) = @Abbrev"
            V_Connect.Cmd.Parameters.AddWithValue("@Abbrev", Language.ToUpper.Trim)
            Try
                Translate2 = V_Connect.Cmd.ExecuteScalar
            Catch ex As Exception
            End Try
            V_Connect.Conn.Close()
        End If
        V_Connect.Dispose()

    End Function

#End Region

End Class
