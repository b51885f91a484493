' Backup controls and a single backup engine instance are held here, along with the code that
' exports one table at a time. MySQL_Backup reads the table, database and engine from
' Tbl_List(Tbl_No), sets the export options on mb and clears any earlier file with the same name.
' It then hands the job to the SQLite or MySQL exporter. Each log event that mb raises comes back
' through Backup_Logs and is appended to Debug_File with a timestamp.
Imports System.Threading
Imports Zentaza.SQLBackup
Imports Common.Non_SQL.Cmn_NonSQL
Imports Common.SQL_Cls
Imports Common.Non_SQL.Non_SQL_Cls
Imports System.IO
Imports System.Data.SqlClient
Imports System.Data.SQLite
Imports System.IO.Compression
Imports Common.Classes.Drug_Cls

Module Form1
    ''' <summary>
    ''' Declared WithEvents so that its Export_Logs event is routed to Backup_Logs through the
    ''' Handles clause.
    ''' </summary>
    Public WithEvents mb As New SQLBackup.Main
    Public ProgressBar1 As New System.Windows.Forms.ProgressBar
    Public Backup_Table_Progress As New System.Windows.Forms.ProgressBar
    Public Table_Progress_Lbl As New System.Windows.Forms.Label
    Public DB_Backup_Progressbar As New System.Windows.Forms.ProgressBar
    Public DB_Backup_Lbl As New System.Windows.Forms.Label
    Public Backup_Error As New System.Windows.Forms.Label
    Public OK_Button As New System.Windows.Forms.Button
    Public Backup_Success As New System.Windows.Forms.Label
    Public Backup_Dtl As New System.Windows.Forms.Label
    Public Label1 As New System.Windows.Forms.Label
    Public FolderBrowserDialog1 As New System.Windows.Forms.FolderBrowserDialog
    Public Backup_Speed_Lbl As New System.Windows.Forms.Label
    Public Backup_Estimate_Lbl As New System.Windows.Forms.Label
    Public Timer1 As New System.Windows.Forms.Timer
    Public Kicker As String = "S"
    Public Sub Refresh()
    End Sub

    Public Sub Close()
    End Sub

    Public Sub Backup_Logs(S As String) Handles mb.Export_Logs
        ' The file is opened in append mode for each message, so it is closed between writes and
        ' earlier lines are kept.
        Using Logfile As New StreamWriter(Debug_File, True)
            Logfile.WriteLine(Format(Now(), "yyyy-MM-dd HH:mm:ss") & " : " & S)
        End Using
    End Sub

    ''' <summary>
    ''' Exports exactly one table, the entry at Tbl_No in Tbl_List, so the caller must set Tbl_No
    ''' first; Port is passed only on the MySQL path.
    ''' </summary>
    Public Function MySQL_Backup(Optional Port As Integer = 3306) As SQLBackup.Main.Backup_Return_Struc
        Dim Tbls As New List(Of String)
        Tbls.Add(Tbl_List(Tbl_No).Tb_Name)
        mb.ExportInfo.TablesToBeExportedList = Tbls
        mb.ExportInfo.EncryptionPassword = "<BACKUP_ENCRYPTION_PASSWORD>"
        ' Row totals are requested before the export starts, and progress is reported at an
        ' interval of 1000.
        mb.ExportInfo.GetTotalRowsBeforeExport = True
        mb.ExportInfo.IntervalForProgressReport = 1000
        ' For example, folder C:\T, database pharm, table drugs and engine SQLITE give
        ' C:\T\pharm-drugs.SQLITEBKP.
        Dim Backup_File As String = Temp_Backup_Folder & "\" & Tbl_List(Tbl_No).DB_Name & "-" & Tbls(0) & "." & Tbl_List(Tbl_No).Engine & "BKP"
        If My.Computer.FileSystem.FileExists(Backup_File) Then
            Try
                ' A failed delete is ignored and the export still goes ahead against the same
                ' path.
                My.Computer.FileSystem.DeleteFile(Backup_File)
            Catch ex As Exception
            End Try
        End If
        ' The comparison is case-sensitive, so any engine value other than exactly "SQLITE" takes
        ' the MySQL path.
        If Tbl_List(Tbl_No).Engine = "SQLITE" Then
            Return mb.Export_Sqlite(Backup_File, Tbl_List(Tbl_No).DB_Name)
        Else
            Return mb.Export_MySQL(Backup_File, Tbl_List(Tbl_No).DB_Name, Port)
        End If

    End Function


End Module
