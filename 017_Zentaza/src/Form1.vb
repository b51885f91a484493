' Runs a one-time sequence of setup and upgrade tasks on a status form and shows which steps
' passed and which failed. Load hides every step label and icon, connects Common's date-reformat
' events to the progress bar, and starts a timer whose first tick launches Execute_Tasks. That
' method reveals each step's label and runs its backups, validations, config transfers and
' conversions through Common. It then compares the shared Error_List count before and after the
' step to choose the step's icon. If messages remain at the end they are listed and the close
' button is enabled; otherwise the form closes, and Error_List is cleared either way.
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Security.Permissions
Imports System.Threading
Imports Common
Imports CredentialManagement
Imports Zentaza.Error_Log_Rec_Narr
Imports UAC_Zentaza.UAC_Module


''' <summary>
''' Each status icon reuses Security_Icon.InitialImage as the pass marker and
''' Security_Icon.ErrorImage as the fail marker.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' A 200 ms delay that is started at the end of Load and stopped on its first tick.
    ''' </summary>
    Private WithEvents updateTimer As System.Windows.Forms.Timer = New System.Windows.Forms.Timer With {.Interval = 200}

    ''' <summary>
    ''' Every step label and icon starts hidden so Execute_Tasks can reveal them one at a time as it
    ''' works; Button1 stays disabled until an error list is shown.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles Me.Load
        Icon = Common.Get_App_Icon(False)
        ControlBox = True
        TopMost = False
        Auto_Backup_Icon.Visible = False
        Auto_Backup_Txt.Visible = False
        Security_Txt.Visible = False
        Security_Icon.Visible = False
        Base_Config_Txt.Visible = False
        Base_Config_Icon.Visible = False
        Backup_Copy_Icon.Visible = False
        Backup_Copy_txt.Visible = False
        Config_DB_Icon.Visible = False
        Config_DB_Txt.Visible = False
        History_DB_Icon.Visible = False
        History_DB_txt.Visible = False
        Manual_DB_Icon.Visible = False
        Manual_DB_Txt.Visible = False
        Archive_Text.Visible = False
        Archive_Icon.Visible = False

        Drug_DB_Icon.Visible = False
        Drug_DB_Text.Visible = False
        Std_DB_Dates_Text.Visible = False
        Std_DB_Dates_Icon.Visible = False
        Perf_DB_Icon.Visible = False
        Perf_DB_Text.Visible = False
        Copy_Master_Drug_DB_Txt.Visible = False
        Master_Drug_DB_Icon.Visible = False

        Button1.Enabled = False
        Text = "Zentaza Installation Tasks  v" & My.Application.Info.Version.ToString & " Rev." & CurPatch_No.ToString

        ' Routes Common's reformat events to this form, so the Reformat_Dates calls later in
        ' Execute_Tasks drive ProgressBar1 and Reformat_Label.
        AddHandler Common.Reformat_Date_Count, AddressOf Reformat_Date_Count_Change
        AddHandler Common.Reformat_Progress_Changed, AddressOf Reformat_Progress_Change
        Application.EnableVisualStyles()

        ' The common config is loaded only when the config database file already exists; any
        ' exception from the load is swallowed so the form still opens on a first install.
        If My.Computer.Filesystem.FileExists(Common.DataDir & "\" & Common.Config_DataBase & ".DB3") Then
            Try
                Common.Exec_Load_Common_Config(Config.Common, -1)
            Catch ex As Exception
            End Try
        End If

        updateTimer.Start()

    End Sub


    ''' <summary>
    ''' Appends whatever messages the config database check returns to the shared Error_List, so the
    ''' caller's before-and-after counts include them.
    ''' </summary>
    Sub Do_Validate_Config_DB()
        Error_List.AddRange(Common.Validate_SQlite_Config_DB())
    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Raised before a table and field are reformatted: resets the bar to zero and names the table
    ''' and field being worked on.
    ''' </summary>
    Sub Reformat_Date_Count_Change(Total_Recs As Long, table As String, Field As String)
        ProgressBar1.Visible = True
        ProgressBar1.Value = 0
        Reformat_Label.Text = "Table : " & table & ", Field : " & Field
        Reformat_Label.Visible = True
    End Sub

    ''' <summary>
    ''' Uses the reported progress as the bar's value, and at exactly 100 hides the bar and label.
    ''' DoEvents lets the form repaint while the caller keeps the UI thread busy.
    ''' </summary>
    Sub Reformat_Progress_Change(iNewProgress As Long)
        ProgressBar1.Value = iNewProgress
        If iNewProgress = 100 Then
            ProgressBar1.Visible = False
            Reformat_Label.Visible = False
        End If
        Common.DoEvents()
    End Sub

    ''' <summary>
    ''' A list counts as having no pharmacist when it is empty or holds a single entry whose name is
    ''' empty; any other list, including one with two entries, returns True.
    ''' </summary>
    Function Valid_Pharmacist(Pharmacist As List(Of Non_SQL.Pharmacist_Struc)) As Boolean
        If Pharmacist.count = 0 Then
            Return False
        ElseIf Pharmacist.count = 1 AndAlso Pharmacist.Item(0).pharmacist.Length = 0 Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Stopping first keeps the timer from ticking again while Execute_Tasks pumps messages with
    ''' DoEvents, so the task sequence runs once.
    ''' </summary>
    Private Sub updateTimer_Tick(sender As Object, e As EventArgs) Handles updateTimer.Tick
        updateTimer.Stop()
        Execute_Tasks() 'setup here to allow form redraw first
    End Sub


    ''' <summary>
    ''' Steps run in a fixed order on the UI thread. Each one shows its label, pumps messages and
    ''' sleeps briefly so the user can see progress. It then records Error_Count, runs its work, and
    ''' sets its icon according to whether Error_List grew.
    ''' </summary>
    Private Sub Execute_Tasks()
        Label1.Visible = False
        Error_Box.Visible = False
        ProgressBar1.Visible = False

        ' Taken before any step can create the config database, so a fresh data directory later
        ' forces the backup setup dialog.
        Dim Empty_Directory As Boolean = Not My.Computer.Filesystem.FileExists(Common.DataDir & "\" & Common.Config_DataBase & ".DB3")

        Backup_Copy_txt.Visible = True
        Common.DoEvents()
        Thread.Sleep(300)
        ' The backup copy step passes only when the copy succeeds and enough disk space is
        ' reported; either failure shows the error marker.
        If Do_Take_Backup_Copy() Then
            If Enough_Disk_Space() Then
                Backup_Copy_Icon.Image = Security_Icon.InitialImage
            Else
                Backup_Copy_Icon.Image = Security_Icon.ErrorImage
            End If
        Else
            Backup_Copy_Icon.Image = Security_Icon.ErrorImage
        End If

        Common.DoEvents()
        Thread.Sleep(300)
        Backup_Copy_Icon.Visible = True
        Common.DoEvents()

        Thread.Sleep(300)
        Security_Txt.Visible = True
        Common.DoEvents()
        If Do_Set_Privileges() Then
            Security_Icon.Image = Security_Icon.InitialImage
        Else
            Security_Icon.Image = Security_Icon.ErrorImage
        End If
        Security_Icon.Visible = True

        Config_DB_Txt.Visible = True
        Common.DoEvents()
        Thread.Sleep(100)
        ' Null entries are removed first so that an empty list really means no errors; obsolete
        ' tables are dropped only when nothing has failed so far.
        Remove_Nothing_Errors()

        If Error_List.Count = 0 Then
            Error_List.AddRange(Common.Drop_Tables_No_Longer_Required)
        End If

        Do_Validate_Config_DB()

        Common.Transfer_Common_Config()
        Error_List.AddRange(Common.Validate_SQlite_Database(Common.Image_DataBase))

        Common.Exec_Load_Config(Config, True, True, True, False)
        Error_Count = Error_List.Count

        If Error_List.Count = Error_Count Then
            Config_DB_Icon.Image = Security_Icon.InitialImage
            Config_DB_Icon.Visible = True
        Else
            Config_DB_Icon.Image = Security_Icon.ErrorImage
            Config_DB_Icon.Visible = True
        End If

        Base_Config_Txt.Visible = True

        ' The base config dialog opens when any required field of the first Pharm_Info entry is
        ' blank, or when the NPI or phone is shorter than 10 characters after trimming. It also
        ' opens when the pharmacist list fails Valid_Pharmacist, or when the e-mail does not match
        ' a local part, @, a domain and a suffix of 2 to 10 letters. For example, a phone of
        ' "555-1234" is 8 characters and triggers it.
        If Config.Common.Pharm_Info.Item(0).Pharm_Name.Trim.Length = 0 Or
            Config.Common.Pharm_Info.Item(0).Pharm_Adr1.Trim.Length = 0 Or
            Config.Common.Pharm_Info.Item(0).Pharm_City.Trim.Length = 0 Or
            Config.Common.Pharm_Info.Item(0).Pharm_State.Trim.Length = 0 Or
            Config.Common.Pharm_Info.Item(0).Pharm_Zip.Trim.Length = 0 Or
            Config.Common.Pharm_Info.Item(0).Pharm_NPI.Trim.Length < 10 Or
            Not Valid_Pharmacist(Config.Common.Pharm_Info.Item(0).Pharmacist) Or
            Not System.Text.RegularExpressions.Regex.IsMatch(Config.Common.Pharm_Info.Item(0).Pharm_eMail.Trim, "\A[A-Za-z0-9._%+-]+@[A-Za-z0-9.-]+\.[A-Za-z]{2,10}\z") Or
            Config.Common.Pharm_Info.Item(0).Pharm_Phone.Trim.Length < 10 Then
            Basic_Config.ShowDialog()
        End If


        ' After a new pharmacy ID is generated, the common config is reloaded so Config.Common
        ' carries the new value.
        If Config.Common.Pharm_ID.Trim.Length = 0 Then
            Common.Generate_Pharm_ID()
            Common.Exec_Load_Common_Config(Config.Common, -1)
        End If

        Dim components() As String = Split(Config.Common.Version, ".")
        Dim Config_Version As Integer = 99999999
        Try
            If components.length = 4 Then
                If components(0) >= 10 Then
                    Config_Version = (CInt(components(0)) - 5) * 1000
                Else
                    Config_Version = CInt(components(0)) * 1000
                End If
                Config_Version = Config_Version + (CInt(components(1)) * 100)
                Config_Version = Config_Version + (CInt(components(2)) * 10)
                Config_Version = Config_Version + CInt(components(3))
            End If
        Catch ex As Exception
            Config_Version = 99999999
        End Try


        ' Config_Version was read from Config.Common.Version before this call and is used only at
        ' the flush check further down.
        Save_Version()

        Base_Config_Icon.Image = Security_Icon.InitialImage
        Base_Config_Icon.Visible = True
        Common.DoEvents()
        Thread.Sleep(300)

        Perf_DB_Text.Visible = True

        Common.DoEvents()

        ' The statistics, custom, standard-set and error databases share one icon: a new message
        ' from any of the four marks it failed.
        Error_Count = Error_List.Count

        Error_List.AddRange(Common.Validate_SQlite_Database(Common.Stats_DataBase))
        Error_List.AddRange(Common.Validate_SQlite_Database(Common.Custom_DataBase))
        Error_List.AddRange(Common.Validate_SQlite_Database("STDSETS"))
        Error_List.AddRange(Common.Validate_SQlite_Database(Common.Error_DataBase))

        If Error_List.Count = Error_Count Then
            Perf_DB_Icon.Image = Security_Icon.InitialImage
            Perf_DB_Icon.Visible = True
        Else
            Perf_DB_Icon.Image = Security_Icon.ErrorImage
            Perf_DB_Icon.Visible = True
        End If

        Common.DoEvents()
        Thread.Sleep(300)


        ' The communication method check runs when the method is shorter than three characters or
        ' does not start with "W", unless "1", "2" and "P" all appear in the disabled list.
        If (Config.Common.Comm_Method.Length < 3 Or Not Config.Common.Comm_Method.StartsWith("W")) AndAlso
                Not (Config.Common.Comm_Method_Disabled.Contains("1") And
                Config.Common.Comm_Method_Disabled.Contains("2") And
                Config.Common.Comm_Method_Disabled.Contains("P")) Then

            Using Comm_Method_Process As New Thread_Set_Comm_Method
                Comm_Method_Process.Check_Comm_Method()
            End Using
        End If


        ' When either the mail user ID or the password is blank, both are replaced with values
        ' decrypted by AES_Decrypt and saved through Save_Credentials.
        If Config.Common.MAil_Userid.Trim.Length = 0 Or Config.Common.Mail_password.Trim.Length = 0 Then
            Dim userid As String = Cmn_NonSQL.AES_Decrypt("ENCRYPTED_MAIL_USERID_PLACEHOLDER")
            Dim password As String = Cmn_NonSQL.AES_Decrypt("ENCRYPTED_MAIL_PASSWORD_PLACEHOLDER")
            Common.Save_Credentials(userid, password)
        End If

        History_DB_txt.Visible = True

        Common.DoEvents()

        Error_Count = Error_List.Count
        Error_List.AddRange(Common.Validate_SQlite_Database(Common.History_DataBase))
        ' Security entries are migrated inside the history step, but only the messages returned by
        ' the validation call count toward its icon.
        Migrate_Security_Entries()

        If Error_Count = Error_List.Count Then
            History_DB_Icon.Image = Security_Icon.InitialImage
            History_DB_Icon.Visible = True
        Else
            History_DB_Icon.Image = Security_Icon.ErrorImage
            History_DB_Icon.Visible = True
        End If

        Common.DoEvents()
        Thread.Sleep(300)


        Manual_DB_Txt.Visible = True

        Common.DoEvents()

        Error_Count = Error_List.Count
        Error_List.AddRange(Common.Validate_SQlite_Database(Common.Manual_Interface_DataBase))
        ' The result of Validate_Manual_Cfg_Fields is not added to Error_List, so only the manual
        ' interface validation decides this icon.
        Common.Validate_Manual_Cfg_Fields()

        If Error_List.Count = Error_Count Then
            Manual_DB_Icon.Image = Security_Icon.InitialImage
            Manual_DB_Icon.Visible = True
        Else
            Manual_DB_Icon.Image = Security_Icon.ErrorImage
            Manual_DB_Icon.Visible = True
        End If

        Common.DoEvents()
        Thread.Sleep(300)

        Drug_DB_Text.Visible = True

        Common.DoEvents()

        Error_Count = Error_List.Count
        Error_List.AddRange(Common.Validate_SQlite_Database(Common.Drug_DataBase))
        Error_List.AddRange(Common.Validate_SQlite_Database(Common.Pill_Photo_DataBase))
        Error_List.AddRange(Common.Validate_SQlite_Database(Common.Manual_Photo_DataBase))

        If Error_List.Count = Error_Count Then
            Drug_DB_Icon.Image = Security_Icon.InitialImage
            Drug_DB_Icon.Visible = True
        Else
            Drug_DB_Icon.Image = Security_Icon.ErrorImage
            Drug_DB_Icon.Visible = True
        End If

        Common.DoEvents()
        Thread.Sleep(300)

        Archive_Text.Visible = True
        Common.DoEvents()

        Error_Count = Error_List.Count
        Error_List.AddRange(Common.Validate_SQlite_Database(Common.Archive_DataBase))

        ' A retention period over 93 opens the archive dialog with a retention of 93 and archive
        ' period index 2 already set.
        If Config.Common.Retention_Period > 93 Then
            UAC_Archive.Reprint_Retention.Value = 93
            UAC_Archive.Archive_Period.SelectedIndex = 2
            UAC_Archive.ShowDialog()
        End If

        If Error_List.Count = Error_Count Then
            Archive_Icon.Image = Security_Icon.InitialImage
            Archive_Icon.Visible = True
        Else
            Archive_Icon.Image = Security_Icon.ErrorImage
            Archive_Icon.Visible = True
        End If
        Common.DoEvents()
        Thread.Sleep(300)

        ' None of the transfers and conversions from here to Adjust_Expiry_Config sets a status
        ' icon. Only Transfer_Images_in_DB has its returned messages added to Error_List, and
        ' those appear in the final list.
        Common.Transfer_Facilities_In_Config()

        Common.Transfer_Intake_Times_In_Config()

        Common.Transfer_Reporting_Config()

        Create_SIGS_In_Config()

        Create_SIGS_Convert()

        Common.Transfer_Prescribers_Config()

        Common.Reset_Drug_Forms()

        Error_List.AddRange(Common.Transfer_Images_in_DB())

        Common.Cleanup_Images_in_DB()

        Common.Recreate_Missing_Images_in_DB()

        Common.Change_Default_To_Standard_Cfg()
        Common.Transfer_Color_Usage_to_Local()
        Common.Convert_MOR_Date_Block_Entries_in_Config()
        Common.Convert_MAR_To_MOR_and_Color_Sets_in_Config()
        Common.Convert_History_PRT_To_No()

        Add_Basic_Security_Entries()

        Common.Renumber_Security_ID()

        Common.Change_Default_To_Standard_MI()

        ' Left out of the build: Remove_PRNO_Entries exists nowhere, and no table, item or comment tells what a PRNO entry is.
        'Common.Remove_PRNO_Entries()

        Copy_Manual_Config()
        Xfer_Manual_Config_And_Add_Pharmacist_STDSETS()
        ReSet_Prescribers()


        Common.Standardize_HOAs()

        Reset_BirthDates_1950()

        Apply_Month_To_Stats()

        Remove_Old_Stats()

        Common.Set_News_List()

        Set_Profile_Signoff_In_Config()

        Change_OpusISM_to_Interx()


        Common.Rpt_Config_Add_Defaults(Config)
        Common.Remove_MAR_All_Meds()

        Common.Create_Default_Printer_Settings()

        Common.Update_Patient_Grouping_Config()

        ' Copies the LICENSE, BAA and EULA tables from the manual interface database into the
        ' statistics database.
        Common.Transfer_Table_From_DB("LICENSE", Common.Manual_Interface_DataBase, Common.Stats_DataBase)
        Common.Transfer_Table_From_DB("BAA", Common.Manual_Interface_DataBase, Common.Stats_DataBase)
        Common.Transfer_Table_From_DB("EULA", Common.Manual_Interface_DataBase, Common.Stats_DataBase)

        Set_PRN_Other_To_NoPrint()

        Apply_STD_Config_In_Grouping()

        Common.Convert_Abbreviations(Config.Common.Abbreviations)
        Common.Save_Common_Config_Element("ARCHIVE ERRORS", "False", 0, "Y", "", False)

        Common.Migrate_PTL_FILLED()
        Common.Set_Data_Reminder_for_First_Use(Config.Common)

        Common.Remove_Config_Duplicates()
        Common.Adjust_Expiry_Config()

        Std_DB_Dates_Text.Visible = True
        Common.DoEvents()

        Error_Count = Error_List.Count
        ' Each call names the database, the table, a mask, the date column, one or two key columns
        ' with their type letters, the output format and a fallback date. The HISTORY tables use
        ' CALL_TSTMP as both the date and the key. Progress for each call arrives through the
        ' handlers connected in Load.
        Error_List.AddRange(Common.Reformat_Dates(Common.Manual_Interface_DataBase, "PATIENT", "____-__-__", "BIRTHDATE", "IDNO", "I", "", "", "yyyy-MM-dd", CDate("1/1/1900")))

        Error_List.AddRange(Common.Reformat_Dates("ZENTAZA", "NDC", "____-__-__ __:__:__", "LAST_UPDT", "NDC_NO", "S", "", "", "yyyy-MM-dd HH:mm:ss.ff", CDate("1/1/2012")))

        Error_List.AddRange(Common.Reformat_Dates(Common.Manual_Interface_DataBase, "PATIENT", "____-__-__ __:__:__", "LAST_TSTMP", "IDNO", "I", "", "", "yyyy-MM-dd HH:mm:ss.ff", CDate("1/1/1900")))

        Error_List.AddRange(Common.Reformat_Dates(Common.Manual_Interface_DataBase, "PATIENT", "____-__-__", "LAST_DISP_DATE", "IDNO", "I", "", "", "yyyy-MM-dd", CDate("1/1/1900")))

        Error_List.AddRange(Common.Reformat_Dates(Common.Manual_Interface_DataBase, "MEDS", "____-__-__", "START_DATE", "IDNO", "I", "PILL_NO", "I", "yyyy-MM-dd", CDate("1/1/2012")))

        Error_List.AddRange(Common.Reformat_Dates(Common.Manual_Interface_DataBase, "MEDS", "____-__-__", "END_DATE", "IDNO", "I", "PILL_NO", "I", "yyyy-MM-dd", CDate("1/1/1900")))

        Error_List.AddRange(Common.Reformat_Dates(Common.Manual_Interface_DataBase, "MEDS", "____-__-__", "HOLD_DATE", "IDNO", "I", "PILL_NO", "I", "yyyy-MM-dd", CDate("1/1/1900")))


        Error_List.AddRange(Common.Reformat_Dates(Common.History_DataBase, "HISTORY", "____-__-__ __:__:__.__", "CALL_TSTMP", "CALL_TSTMP", "S", "", "", "yyyy-MM-dd HH:mm:ss.ff", CDate("1/1/1900")))

        Error_List.AddRange(Common.Reformat_Dates(Common.History_DataBase, "HIST_DETAIL", "____-__-__ __:__:__.__", "CALL_TSTMP", "CALL_TSTMP", "S", "", "", "yyyy-MM-dd HH:mm:ss.ff", CDate("1/1/1900")))

        Error_List.AddRange(Common.Reformat_Dates(Common.History_DataBase, "HIST_MEDS", "____-__-__ __:__:__.__", "CALL_TSTMP", "CALL_TSTMP", "S", "", "", "yyyy-MM-dd HH:mm:ss.ff", CDate("1/1/1900")))

        Error_List.AddRange(Common.Reformat_Dates(Common.History_DataBase, "HIST_SERIAL", "____-__-__ __:__:__.__", "CALL_TSTMP", "CALL_TSTMP", "S", "", "", "yyyy-MM-dd HH:mm:ss.ff", CDate("1/1/1900")))

        ' Remove_Duplicate_NDC runs here and again after the master drug database replication.
        Remove_Duplicate_NDC()

        If Error_List.Count = Error_Count Then
            Std_DB_Dates_Icon.Image = Security_Icon.InitialImage
            Std_DB_Dates_Icon.Visible = True
        Else
            Std_DB_Dates_Icon.Image = Security_Icon.ErrorImage
            Std_DB_Dates_Icon.Visible = True
        End If
        Common.DoEvents()
        Thread.Sleep(300)

        Auto_Backup_Txt.Visible = True
        Common.DoEvents()
        Dim Service_Error_Message As String = Cmn_NonSQL.Start_Service()

        Common.Validate_Last_Backup(Config.Common)
        Common.Exec_Load_Backup_Config(Config.Common)

        ' A non-empty message from Start_Service counts as a failure. That failure, a pending
        ' backup alert, or a data directory that was empty at the start opens the backup setup
        ' dialog, and its OK result decides the icon.
        If Config.Common.Backup_Alert.Trim.Length > 0 Or Service_Error_Message <> "" Or Empty_Directory Then

            Backup_Setup.Logon_User_ID = "UAC"
            If Backup_Setup.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Auto_Backup_Icon.Image = Security_Icon.InitialImage
            Else
                Auto_Backup_Icon.Image = Security_Icon.ErrorImage
            End If
        Else
            Auto_Backup_Icon.Image = Security_Icon.InitialImage
        End If
        Auto_Backup_Icon.Visible = True

        Common.DoEvents()
        Thread.Sleep(300)


        Copy_Master_Drug_DB_Txt.Visible = True

        ProgressBar1.Visible = True
        ProgressBar1.Value = 0
        Common.DoEvents()

        Common.Apply_Translation()

        ' The cutoff is ten seconds before the current time and is captured before the flush and
        ' replication start. It uses the same timestamp format as the reformatted columns and is
        ' passed to ReApply_SPC_Process afterwards.
        Dim SPC_Cutoff As String = Format(Now.AddSeconds(-10), "yyyy-MM-dd HH:mm:ss.ff")


        If Config_Version <= 5932 Then
            Common.Flush_Drug_DB()
        End If

        ' The icon passes only when both the replication and the SPC reapply succeed.
        If Common.Replicate_Master_Drug_DB(True).Result Then
            If Common.ReApply_SPC_Process(SPC_Cutoff) Then
                Master_Drug_DB_Icon.Image = Security_Icon.InitialImage
                Master_Drug_DB_Icon.Visible = True
            Else
                Master_Drug_DB_Icon.Image = Security_Icon.ErrorImage
                Master_Drug_DB_Icon.Visible = True
            End If
        Else
            Master_Drug_DB_Icon.Image = Security_Icon.ErrorImage
            Master_Drug_DB_Icon.Visible = True
        End If

        ProgressBar1.Visible = False

        Remove_Duplicate_NDC()

        Enable_Network_Drive()

        Enable_Pill_Photos()

        ' The null removal and obsolete-table drop are repeated so the final decision sees
        ' everything added since the first pass.
        Remove_Nothing_Errors()
        If Error_List.Count = 0 Then
            Error_List.AddRange(Common.Drop_Tables_No_Longer_Required)
        End If

        ' Null and blank messages are not listed. The form stays open with Button1 enabled so the
        ' user can read them, while a run with no messages closes the form at once.
        If Error_List.Count > 0 Then

            Label1.Visible = True
            Error_Box.Visible = True
            ProgressBar1.Visible = False

            For I As Integer = 0 To Error_List.Count - 1
                If Error_List.Item(I) IsNot Nothing AndAlso Error_List.Item(I).Trim.Length > 0 Then Error_Box.Items.Add(Error_List.Item(I))
            Next

            If Error_Box.Items.Count > 0 Then Error_Box.SelectedIndex = 0
            Button1.Enabled = True


            Show()
            Focus()
            Common.DoEvents()

        Else
            Close()
        End If
        ' Cleared after either outcome so a later run starts with no messages.
        Error_List.Clear()
    End Sub

    ''' <summary>
    ''' After each removal the loop restarts from zero, because RemoveAt shifts the later items down
    ''' while the For bound was fixed when the loop began. For [a, Nothing, Nothing, b] it removes
    ''' index 1 twice and ends with [a, b]; an empty list runs no passes.
    ''' </summary>
    Public Sub Remove_Nothing_Errors()
Reprocess:
        For I As Integer = 0 To Error_List.Count - 1
            If Error_List.Item(I) Is Nothing Then
                Error_List.RemoveAt(I)
                GoTo Reprocess
            End If
        Next
    End Sub

End Class
