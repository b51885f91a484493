' Runs a single-table database backup from a form, guarded by a shared "BACKUP IN PROGRESS" config
' marker. On load it reads the common config and ends the process if the marker is under 60
' minutes old. Otherwise it writes a fresh marker and runs the startup tasks and the backup.
' Closing the form deletes the marker. Events from mb store export progress in Backup_Module.Args
' and append timestamped log lines to Backup_Module.Debug_File.
Imports SQLBackup
Imports Common
Public Class Form1
    Public WithEvents mb As New Main

    Sub Backup_Sqlite_Progress(Args1 As ExportProgressArgs) Handles mb.SQLite_ExportProgressChanged
        Backup_Module.Args = Args1
    End Sub

    Sub Backup_MySQL_Progress(Args1 As ExportProgressArgs) Handles mb.MYSQL_ExportProgressChanged
        Backup_Module.Args = Args1
    End Sub

    Sub Backup_Logs(S As String) Handles mb.Export_Logs
        ' Append mode keeps earlier lines, and the file is opened and closed for each message.
        Using writer As System.IO.StreamWriter = New System.IO.StreamWriter(Backup_Module.Debug_File, True)
            writer.WriteLine(Format(Now, "yyyy-MM-dd HH:mm:ss") & " : " & S)
        End Using
    End Sub


    Function MySQL_Backup(Optional Port As Integer = 0) As Main.Backup_Return_Struc
        Dim lst As New List(Of String)
        ' Only the table at Tbl_No is listed, so each call exports one table.
        lst.Add(Tbl_List(Tbl_No).Tb_Name)
        mb.ExportInfo.TablesToBeExportedList = lst
        ' The restorer reads every backup with ImportInfo.EncryptionPassword, so the export uses that one.
        mb.ExportInfo.EncryptionPassword = mb.ImportInfo.EncryptionPassword
        mb.ExportInfo.GetTotalRowsBeforeExport = True
        mb.ExportInfo.IntervalForProgressReport = 1000
        ' For example, DB_Name "shop", table "orders" and Engine "MYSQL" give
        ' Temp_Backup_Folder\shop-orders.MYSQLBKP.
        Dim Backup_File As String = Backup_Module.Temp_Backup_Folder & "\" & Tbl_List(Tbl_No).DB_Name & "-" & lst(0) & "." & Tbl_List(Tbl_No).Engine & "BKP"
        ' A file left from an earlier run is removed first; if the delete fails, the export still
        ' goes ahead.
        If My.Computer.FileSystem.FileExists(Backup_File) Then
            Try
                My.Computer.FileSystem.DeleteFile(Backup_File)
            Catch ex As Exception

            End Try
        End If

        ' Only the exact text "SQLITE" picks the SQLite exporter, and Port is used only on the
        ' MySQL path.
        If Tbl_List(Tbl_No).Engine = "SQLITE" Then
            Backup_Module.BRS = mb.Export_Sqlite(Backup_File, Tbl_List(Tbl_No).DB_Name)
        Else
            Backup_Module.BRS = mb.Export_MySQL(Backup_File, Tbl_List(Tbl_No).DB_Name, Port)
        End If
        Return BRS
    End Function

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Icon = Common.Get_App_Icon(False)

        Dim Config As Non_SQL.Full_Config_Struc
        Common.Exec_Load_Common_Config(Config.Common, -1)
        ' In debug mode the 60-minute check is skipped, so runs can repeat.
        If Not Config.Common.Debug_Active Then
            '-->Check if another backup is running
            If Config.Common.Backup_In_Progress.Trim.Length > 0 Then
                ' If the stored marker date lies in the future, Minutes_Since_Run comes out negative and so also
                ' counts as a recent run.
                Dim LastRun As DateTime = Cmn_NonSQL.Return_Date(Config.Common.Backup_In_Progress, #12/31/2099#)
                ' A marker at 10:00 read at 10:45 gives 45, which ends this run.
                Dim Minutes_Since_Run As Long = DateDiff(DateInterval.Minute, LastRun, Now, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                If Minutes_Since_Run < 60 Then
                    ' End stops the process at once, so FormClosing never runs and the other run's
                    ' marker stays.
                    DoLog_Debug("Backup ran in last 60 minutes.  Ending Task")
                    End
                End If
            End If
        End If

        ' The marker is written before the backup starts, so a second launch within the hour sees
        ' it.
        Common.Save_Common_Config_Element("BACKUP IN PROGRESS", Format(Now, "yyyy-MM-dd HH:mm:ss"), 0, "Y", "", False, -1)

        Startup_Tasks()
        Take_Backup(Config.Common.Backup_Folder)

        Dim Rev As String = FileVersionInfo.GetVersionInfo(Application.ExecutablePath).FileMajorPart
        Me.Text = "Zentaza Backup  v" & My.Application.Info.Version.ToString & " Rev." & Rev & " ( " & Kicker & " )"
        OK_Button.Enabled = True
        ' A Task Scheduler run (argument T) ends by itself once the backup is done.
        If My.Application.CommandLineArgs.Contains("T") Then BeginInvoke(New MethodInvoker(AddressOf Close))
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Close()
    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Common.Delete_Common_Config_Element("BACKUP IN PROGRESS", "Public", False, -1)
    End Sub


End Class
