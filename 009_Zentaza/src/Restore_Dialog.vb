' Restores a database from a backup file through an SQLBackup.Main instance, using the SQLite
' import when Engine is "SQLITE" and the MySQL import otherwise. Progress events from that
' instance are copied into Args, and its log messages are appended with a timestamp to
' RestoreErr.Txt in the data directory.
Imports System.IO
Imports System.IO.Compression
Imports Common

Public Class Restore_Dialog
    Public WithEvents mb As New SQLBackup.Main
    Public Debug_File As String = SQL_Cls.DataDir + "\RestoreErr.Txt"

    Public Sub Import_Progress(Args1 As SQLBackup.ImportProgressArgs) Handles mb.ImportProgressChanged
        Args = Args1
    End Sub

    Public Sub Backup_Logs(S As String) Handles mb.Export_Logs
        Using TextStream = New System.IO.StreamWriter(Debug_File, True)
            TextStream.WriteLine(Format(Now(), "yyyy-MM-dd HH:mm:ss") & " : " & S)
        End Using
    End Sub

    ''' <summary>
    ''' The file read is Restore_Dir\DB-Tbl.EngineBKP, so DB "Sales", Tbl "Orders", Engine "SQLITE"
    ''' gives Sales-Orders.SQLITEBKP.
    ''' </summary>
    Public Function MySQL_Restore(DB As String, Tbl As String, Engine As String, PortNo As Integer, Restore_Dir As String) As SQLBackup.Main.Import_Return_Struc
        mb.ImportInfo.IntervalForProgressReport = 900

        If Restore_Dir Is Nothing Then
            Restore_Dir = SQL_Cls.DataDir
        End If

        If Engine = "SQLITE" Then
            Try
                ' A blank table name means the whole SQLite database, read from Sales.SQLITEBKP.
                If Tbl.Trim.Length = 0 Then
                    MySQL_Restore = mb.Import_SqliteFile(Backup_Version, Restore_Dir + "\" + DB + "." + Engine + "BKP", DB)
                Else
                    MySQL_Restore = mb.Import_SqliteFile(Backup_Version, Restore_Dir + "\" + DB + "-" + Tbl + "." + Engine + "BKP", DB)
                End If
                Exit Function
            Catch ex As Exception
                ' An import exception becomes a failed result with Rows_Imported of -1 instead of
                ' being thrown.
                MySQL_Restore.Return_Msg = ex.Message
                MySQL_Restore.Import_Successful = False
                MySQL_Restore.Rows_Imported = -1
                Exit Function
            End Try
        End If

        ' Only the port reaches the import call; server, user and password come from the shared
        ' Common.MySQL_Auth.
        Dim MySQL_Auth As SQL_Cls.DBMS_Auth_Struc
        MySQL_Auth.Password = Common.MySQL_Auth.Password
        MySQL_Auth.Port = PortNo
        MySQL_Auth.Server = Common.MySQL_Auth.Server
        MySQL_Auth.User = Common.MySQL_Auth.User
        ' This path always has the hyphen, even when Tbl is blank, and exceptions here are not
        ' caught.
        MySQL_Restore = mb.Import_MySQLFile(Backup_Version, Restore_Dir + "\" + DB + "-" + Tbl + "." + Engine + "BKP", DB, MySQL_Auth.Port)
    End Function

    Private Sub Restore_Dialog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Common.Get_App_Icon(False)
        If Not Startup_Tasks() Then
            Me.Close()
        End If

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Restore_Detail.ShowDialog()
    End Sub
End Class
