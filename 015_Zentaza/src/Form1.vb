' Downloads a zipped pill-photo database, unpacks it and merges its rows into the server's photo
' database over a chosen port, with a progress bar and an error list on the form. A timer tick
' starts the work: Do_Tasks loads config and calls Download_Package, and the downloader's events
' then drive the rest. On success, _Download_Success unzips the file, runs Install_New_package
' (config flag, replication, manual photo re-apply) and closes the form. On any failure, messages
' collect in Error_Box and Set_buttons shows either the error list with an OK button or the
' success label. The PortNo field, set in Form1_Load from a single command-line argument, is the
' port every database call uses.
Imports System.Data.SQLite
Imports System.Net.Http
Imports System.IO
Imports System.IO.Compression
Imports Microsoft.Win32

Public Class Form1

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below receive its progress, failure and
    ''' completion events.
    ''' </summary>
    Private WithEvents _Downloader As New WebFileDownloader

    ''' <summary>
    ''' Built from the command-line arguments; it supplies the data folder, connection helpers and
    ''' the MySQL auth settings that Form1_Load may change.
    ''' </summary>
    Dim Common As New Common.SQL_Cls(My.Application.CommandLineArgs)
    Dim Cmn_NonSQL As New Common.Non_SQL
    ''' <summary>
    ''' Filled by Exec_Load_Common_Config in Do_Tasks.
    ''' </summary>
    Dim Cmn_Config As Common.Non_SQL.Common_Config_Struc
    ''' <summary>
    ''' Starts as the port in the auth settings when the form is built; Form1_Load replaces it only
    ''' after a test connection on the new port succeeds.
    ''' </summary>
    Dim PortNo As Integer = Common.MySQL_Auth.Port

    ''' <summary>
    ''' Runs once per form, from the timer tick; after Download_Package starts the download, the
    ''' rest of the flow continues in the downloader's event handlers.
    ''' </summary>
    Sub Do_Tasks()
        Download_Txt.Visible = True
        Common.DoEvents()

        Common.Exec_Load_Common_Config(Cmn_Config, -1)

        Download_Package()

    End Sub

    ''' <summary>
    ''' Puts the form in its final state. A non-empty Error_Box means at least one step failed, so
    ''' the list, its label and the OK button are shown; otherwise only the success label appears.
    ''' </summary>
    Sub Set_buttons()
        ProgressBar1.Visible = False
        If Error_Box.Items.Count > 0 Then
            Error_Box.Visible = True
            Error_Box.SelectedIndex = 0
            Label2.Visible = True


            ok_Button.Visible = True
            My.Application.DoEvents()
        Else
            SuccessFul_Update.Visible = True
            My.Application.DoEvents()

        End If


    End Sub

    ''' <summary>
    ''' The progress value is assigned directly to the bar, so it must stay within the bar's range.
    ''' </summary>
    Private Sub _Downloader_AmountDownloadedChanged(ByVal iNewProgress As Long) Handles _Downloader.AmountDownloadedChanged
        ProgressBar1.Value = iNewProgress
        Common.DoEvents()
    End Sub

    ''' <summary>
    ''' Logs the failure and shows the error dialog modally, then shows the final error state; no
    ''' unzip or install is tried.
    ''' </summary>
    Private Sub _Downloader_Fail(ByVal EX As Exception, ByVal File_Name As String) Handles _Downloader.FileDownloadFailed
        Error_Box.Items.Add("Error Downloading the latest Med Photos : " + EX.Message)
        TopMost = False
        Update_Error.Label1.Text = "Error Downloading File from Zentaza-USA: " & EX.Message
        Update_Error.ShowDialog()
        Set_buttons()


    End Sub

    ''' <summary>
    ''' Called when the downloader reports completion; this handler then checks the file, unzips and
    ''' installs it.
    ''' </summary>
    Sub _Download_Success() Handles _Downloader.FileDownloadComplete
        Download_Icon.Image = Download_Icon.InitialImage
        Download_Icon.Visible = True
        ProgressBar1.Value = 0

        ' The zip must exist at the path Download_Package passed to the downloader.
        If My.Computer.FileSystem.FileExists(Common.DataDir & "\PILL_PHOTOS.zip") Then

            ' A file of 14,100,000 bytes or less is treated as a failed download and is not
            ' unzipped.
            If My.Computer.FileSystem.GetFileInfo(Common.DataDir & "\PILL_PHOTOS.zip").Length > 14100000 Then

                ' Unzip_It returns an empty string on success and the exception message otherwise.
                Dim RC As String = Unzip_It()
                If RC = "" Then
                    Install_Txt.Visible = True
                    Common.DoEvents()

                    System.Threading.Thread.Sleep(100)
                    If Install_New_package() = True Then
                        Install_Icon.Image = Download_Icon.InitialImage
                        Install_Icon.Visible = True
                        ' The "ALERT PILL PHOTOS" config element is removed only after a
                        ' successful install.
                        Common.Delete_Common_Config_Element("ALERT PILL PHOTOS", "", False, -1)
                        Common.DoEvents()
                        ' Keeps the install icon on screen for three seconds before the form
                        ' closes.
                        System.Threading.Thread.Sleep(3000)

                        ' No DoEvents after Close: under Mono it takes the quit message that ends the program.
                        Me.Close()
                        ' Leaves before Set_buttons, which runs only on the failure paths.
                        Exit Sub
                    Else
                        Install_Icon.Image = Download_Icon.ErrorImage
                        Install_Icon.Visible = True
                        Error_Box.Items.Add("Error Installing the latest Med Photos")
                    End If

                    Common.DoEvents()

                Else
                    Error_Box.Items.Add(RC)
                    TopMost = False
                    Update_Error.Label1.Text = "Error UnZipping File from Zentaza-USA : "
                    Update_Error.ShowDialog()
                End If
            Else
                Error_Box.Items.Add("Error Downloading the latest Med Photos")
                TopMost = False
                Update_Error.Label1.Text = "Error Downloading File from Zentaza-USA - Wrong file Size"
                Update_Error.ShowDialog()

            End If

        Else

            Error_Box.Items.Add("Error Downloading the latest Med Photos")
            TopMost = False
            Update_Error.Label1.Text = "Error Downloading File from Zentaza-USA"
            Update_Error.ShowDialog()


        End If


        Set_buttons()

    End Sub

    ''' <summary>
    ''' Always runs all three steps in order. The config flag is set before replication, and manual
    ''' photos are re-applied afterward whatever the replication result. Only Replicate_Master_DB's
    ''' result is returned.
    ''' </summary>
    Function Install_New_package() As Boolean

        Update_Config(PortNo)
        Install_New_package = Replicate_Master_DB(PortNo)

        Reapply_Manual_Photos(PortNo)

    End Function
    ''' <summary>
    ''' Removes any earlier zip and hands the download to _Downloader; the result is reported
    ''' through its events.
    ''' </summary>
    Sub Download_Package()

        ProgressBar1.Visible = True
        ProgressBar1.Value = 0
        Common.DoEvents()
        Try
            Me.Focus()
            Common.DoEvents()

            'download the zip file to the data folder

            If My.Computer.FileSystem.FileExists(Common.DataDir & "\PILL_PHOTOS.zip") Then
                ' A zip that cannot be deleted is ignored here; the download then writes to the
                ' same path.
                Try
                    My.Computer.FileSystem.DeleteFile(Common.DataDir & "\PILL_PHOTOS.zip")
                Catch ex As Exception

                End Try

            End If
            _Downloader.DownloadFile(Global.Common.Non_SQL.Server_URL("https://www.vendor-downloads.example/download/MASTER_DRUG_PHOTOS.zip"), Common.DataDir & "\PILL_PHOTOS.zip")
        Catch ex As Exception
            ' Covers exceptions thrown while starting the download; failures reported later go
            ' through _Downloader_Fail.
            Error_Box.Items.Add("Error Downloading the latest Zentaza Package")
            Set_buttons()
        End Try

    End Sub

    ''' <summary>
    ''' Returns "" on success or the exception message, which the caller adds to Error_Box.
    ''' </summary>
    Function Unzip_It() As String
        Unzip_It = ""

        Try
            ' Both database names are deleted first because ZipFile.ExtractToDirectory throws if a
            ' file it would write already exists.
            If My.Computer.FileSystem.FileExists(Common.DataDir & "\PILL_PHOTOS.DB3") Then My.Computer.FileSystem.DeleteFile(Common.DataDir & "\PILL_PHOTOS.DB3")

            If My.Computer.FileSystem.FileExists(Common.DataDir & "\MASTER_DRUG_PHOTOS.DB3") Then My.Computer.FileSystem.DeleteFile(Common.DataDir & "\MASTER_DRUG_PHOTOS.DB3")

            ZipFile.ExtractToDirectory(Common.DataDir & "\PILL_PHOTOS.zip", Common.DataDir)

            ' The extracted master database is renamed to the PILL_PHOTOS.DB3 name that
            ' Replicate_Master_DB looks for.
            If My.Computer.FileSystem.FileExists(Common.DataDir & "\MASTER_DRUG_PHOTOS.DB3") Then My.Computer.FileSystem.RenameFile(Common.DataDir & "\MASTER_DRUG_PHOTOS.DB3", "PILL_PHOTOS.DB3")

            Return ""
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function




    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = Common.Get_App_Icon(False)
        ' The port override applies only when the major version is at least 10 and exactly one
        ' argument is given.
        If My.Application.Info.Version.Major >= 10 Then
            If My.Application.CommandLineArgs.Count = 1 Then
                Try
                    ' A non-numeric argument throws here; the empty Catch then keeps the default
                    ' port.
                    Dim LocalPortNo As Integer = My.Application.CommandLineArgs.Item(0)
                    Common.MySQL_Auth.Port = LocalPortNo
                    ' The connection counts as good only when the test result splits on "|" into
                    ' exactly four parts; otherwise the program ends.
                    Dim Connected As Boolean = Split(Common.Test_DBMS_Connection(Common.MySQL_Auth), "|").Length = 4
                    If Connected = False Then
                        MsgBox("Unable to Connect to MySQL Port:" & LocalPortNo.ToString)
                        End
                    Else
                        PortNo = LocalPortNo
                        Common.MySQL_Auth.Port = LocalPortNo
                    End If
                Catch ex As Exception

                End Try
            End If
        End If

        ' All progress and result controls start hidden; the later steps show them as they finish.
        Download_Txt.Visible = False
        Download_Icon.Visible = False
        Install_Icon.Visible = False
        Install_Txt.Visible = False
        Install_Warning.Visible = False
        ok_Button.Visible = False
        Label2.Visible = False
        Error_Box.Visible = False
        ProgressBar1.Visible = False
        SuccessFul_Update.Visible = False

    End Sub

    Private Sub ok_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ok_Button.Click
        Me.Close()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        ' Disabled first so the tick starts Do_Tasks only once.
        Timer1.Enabled = False
        Do_Tasks()

    End Sub

    ''' <summary>
    ''' Merges PILL_PHOTOS.DB3 into the server's photo table in two passes. The first pass reads
    ''' every local row and queues SQL text: an insert for a missing id, an update when the photo
    ''' differs, and nothing when it matches. The second pass runs the queues. When the major
    ''' version is below 10, nothing is done and True is returned.
    ''' </summary>
    Function Replicate_Master_DB(ByVal PortNo As Integer) As Boolean
        Dim SQL As New Common.SQL_Cls.SQL_Connectors(1)
        Dim LIT As New Common.SQL_Cls.SQLite_Connectors(1)
        Dim Total_Records As Integer
        Dim Current_Record As Integer
        Dim Current_Percent As Integer
        Replicate_Master_DB = True

        Total_Records = 0
        If My.Application.Info.Version.Major >= 10 Then
            If My.Computer.FileSystem.FileExists(Common.DataDir & "\PILL_PHOTOS.DB3") Then

                ' Both connections must open; otherwise the method returns False without touching
                ' either database.
                If Common.OpenConnection_Local_UnEncrypted(LIT.Conn, Common.Pill_Photo_DataBase, Nothing) And Common.OpenConnection_Port(SQL.Conn, Common.Pill_Photo_DataBase, PortNo) Then

                    Try

                        LIT.Cmd.CommandText = " SELECT COUNT(*) FROM PILL_PHOTOS "
                        Total_Records = LIT.Cmd.ExecuteScalar

                        LIT.Cmd.CommandText = " SELECT PHOTO_ID, PHOTO, LAST_UPDT FROM PILL_PHOTOS "

                        LIT.Rdr = LIT.Cmd.ExecuteReader
                        Current_Record = 0
                        Current_Percent = 0

                        Dim InsertList As New List(Of String)
                        Dim UpdateList As New List(Of String)

                        While LIT.Rdr.Read()
                            Current_Record += 1
                            ' The bar moves toward 80 while the check compares against 100. With
                            ' 200 rows, row 100 gives 50 > 0 and sets the bar to 40.
                            If (Current_Record / Total_Records) * 100 > Current_Percent Then
                                Current_Percent = (Current_Record / Total_Records) * 80
                                ProgressBar1.Value = Current_Percent
                                Common.DoEvents()
                            End If
                            Dim Record_ID As String = Format_Photo_Id(LIT.Rdr(0))
                            SQL.Cmd.CommandText = " SELECT COUNT(*) FROM PILL_PHOTOS WHERE PHOTO_ID = " & Record_ID
                            ' With more than one server row for the id, every row for it is queued
                            ' for deletion and one fresh row for insertion. The deletes run in the
                            ' update batch before the insert batch, so the id ends with one row.
                            If SQL.Cmd.ExecuteScalar() > 1 Then
                                UpdateList.Add(" DELETE FROM PILL_PHOTOS WHERE PHOTO_ID = " & Record_ID)
                                Dim CMD As String = " INSERT INTO PILL_PHOTOS (PHOTO_ID, PHOTO, LAST_UPDT) VALUES ("
                                CMD &= Record_ID & ",'"
                                CMD &= LIT.Rdr(1).ToString.Replace("'", "''") & "','"
                                CMD &= Format(Cmn_NonSQL.Return_Date(LIT.Rdr(2)), "yyyy-MM-dd") & "')"
                                InsertList.Add(CMD)
                            Else

                                ' From here the server holds zero or one row: zero queues an
                                ' insert, one is compared photo to photo.
                                SQL.Cmd.CommandText = " SELECT PHOTO FROM PILL_PHOTOS WHERE PHOTO_ID = " & Record_ID
                                SQL.Rdr = SQL.Cmd.ExecuteReader
                                If SQL.Rdr.HasRows = False Then
                                    Dim CMD As String = " INSERT INTO PILL_PHOTOS (PHOTO_ID, PHOTO, LAST_UPDT) VALUES ("
                                    CMD &= Record_ID & ",'"
                                    CMD &= LIT.Rdr(1).ToString.Replace("'", "''") & "','"

                                    CMD &= Format(Cmn_NonSQL.Return_Date(LIT.Rdr(2)), "yyyy-MM-dd") & "')"
                                    InsertList.Add(CMD)
                                Else
                                    SQL.Rdr.Read()

                                    If SQL.Rdr(0) <> LIT.Rdr(1) Then
                                        SQL.Cmd.CommandText = " UPDATE PILL_PHOTOS "
                                        SQL.Cmd.CommandText &= " SET PHOTO = '" & LIT.Rdr(1).ToString.Replace("'", "''") & "',"
                                        SQL.Cmd.CommandText &= " LAST_UPDT = '" & Format(Cmn_NonSQL.Return_Date(LIT.Rdr(2)), "yyyy-MM-dd") & "'"
                                        SQL.Cmd.CommandText &= " WHERE PHOTO_ID = " & Record_ID
                                        UpdateList.Add(SQL.Cmd.CommandText)
                                    End If

                                End If
                                SQL.Rdr.Close()
                            End If
                        End While
                        LIT.Rdr.Close()
                        ' The queued statements are added to the total so the counter can go on
                        ' past the source rows. For example, 200 rows plus 50 queued statements
                        ' give a total of 250, and statement 201 sets the bar to 64.
                        Total_Records += InsertList.Count
                        Total_Records += UpdateList.Count
                        ' Updates and inserts commit in separate transactions. A failure during
                        ' inserts leaves the updates committed, and the Catch returns False.
                        If UpdateList.Count > 0 Then
                            SQL.Trx = SQL.Conn.BeginTransaction
                            SQL.Cmd.Transaction = SQL.Trx

                            For Each Entry In UpdateList
                                Current_Record += 1
                                If (Current_Record / Total_Records) * 100 > Current_Percent Then
                                    Current_Percent = (Current_Record / Total_Records) * 80
                                    ProgressBar1.Value = Current_Percent
                                    Common.DoEvents()
                                End If
                                SQL.Cmd.CommandText = Entry
                                SQL.Cmd.ExecuteNonQuery()
                            Next
                            SQL.Trx.Commit()
                        End If

                        If InsertList.Count > 0 Then
                            SQL.Trx = SQL.Conn.BeginTransaction
                            SQL.Cmd.Transaction = SQL.Trx

                            For Each Entry In InsertList
                                Current_Record += 1
                                If (Current_Record / Total_Records) * 100 > Current_Percent Then
                                    Current_Percent = (Current_Record / Total_Records) * 80
                                    ProgressBar1.Value = Current_Percent
                                    Common.DoEvents()
                                End If
                                SQL.Cmd.CommandText = Entry
                                SQL.Cmd.ExecuteNonQuery()
                            Next
                            SQL.Trx.Commit()
                        End If

                    Catch ex As Exception
                        Replicate_Master_DB = False
                    End Try
                    SQL.Conn.Close()
                    LIT.Conn.Close()
                Else
                    Replicate_Master_DB = False
                End If
            Else
                Replicate_Master_DB = False
            End If
        End If

        ' Set to 100 on every path, including failures and skipped runs.
        ProgressBar1.Value = 100
        Common.DoEvents()

        SQL.Dispose()
        LIT.Dispose()
    End Function

    ''' <summary>
    ''' Copies rows from the manual photo database into the server table, only when the major
    ''' version is below 10. Each insert is tried on its own, so a row that fails, such as an id
    ''' already present, is skipped and the rest go on.
    ''' </summary>
    Sub Reapply_Manual_Photos(ByVal PortNo As Integer)
        Dim SQL As New Common.SQL_Cls.SQL_Connectors(1)
        Dim LIT As New Common.SQL_Cls.SQLite_Connectors(1)
        Dim Total_Records As Integer = 0
        If My.Application.Info.Version.Major < 10 Then
            If Common.OpenConnection2(LIT.Conn, Common.Manual_Photo_DataBase, True, True) And Common.OpenConnection_Port(SQL.Conn, Common.Pill_Photo_DataBase, PortNo) Then
                Try
                    LIT.Cmd.CommandText = " SELECT COUNT(*) FROM PILL_PHOTOS "
                    Total_Records = LIT.Cmd.ExecuteScalar()

                    LIT.Cmd.CommandText = " SELECT PHOTO_ID, PHOTO, LAST_UPDT FROM PILL_PHOTOS "

                    LIT.Rdr = LIT.Cmd.ExecuteReader
                    Dim Current_Record As Integer = 0
                    Dim Current_Percent As Integer = 0
                    ' Every insert shares one transaction, committed after the loop. A non-numeric
                    ' id makes Format_Photo_Id throw outside the inner Try, which skips the
                    ' commit.
                    SQL.Trx = SQL.Conn.BeginTransaction
                    SQL.Cmd.Transaction = SQL.Trx
                    While LIT.Rdr.Read()
                        Current_Record += 1
                        If (Current_Record / Total_Records) * 100 > Current_Percent Then
                            ' Scaled to 100 here, unlike the 80 used in Replicate_Master_DB.
                            Current_Percent = (Current_Record / Total_Records) * 100
                            ProgressBar1.Value = Current_Percent
                            Common.DoEvents()
                        End If

                        SQL.Cmd.CommandText = " INSERT INTO PILL_PHOTOS (PHOTO_ID, PHOTO, LAST_UPDT) VALUES ("
                        SQL.Cmd.CommandText &= Format_Photo_Id(LIT.Rdr(0)) & ",'"
                        SQL.Cmd.CommandText &= LIT.Rdr(1).ToString.Replace("'", "''") & "','"
                        SQL.Cmd.CommandText &= Format(Cmn_NonSQL.Return_Date(LIT.Rdr(2)), "yyyy-MM-dd") & "')"
                        Try
                            SQL.Cmd.ExecuteNonQuery()
                        Catch ex As Exception
                        End Try

                    End While
                    LIT.Rdr.Close()
                    SQL.Trx.Commit()

                Catch ex As Exception

                End Try
                SQL.Conn.Close()
                LIT.Conn.Close()

            End If

        End If

        SQL.Dispose()
        LIT.Dispose()

    End Sub

    ''' <summary>
    ''' Converts the id to a 64-bit integer and writes it in invariant culture, so it goes into the
    ''' SQL text as a plain number. Non-numeric values throw.
    ''' </summary>
    Private Function Format_Photo_Id(ByVal Value As Object) As String
        Return Convert.ToInt64(Value).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Sets USE PILL PHOTOS to True as an upsert. The update runs first, and zero affected rows
    ''' means the item is missing, so it is inserted.
    ''' </summary>
    Sub Update_Config(ByVal PortNo As Integer)

        Dim SQL As New Common.SQL_Cls.SQL_Connectors(1)
        If Common.OpenConnection_Port(SQL.Conn, Common.Config_DataBase, PortNo) Then
            SQL.Cmd.CommandText = " UPDATE CMN_CONFIG SET VALUECHAR = 'True' WHERE ITEM = 'USE PILL PHOTOS'"
            If SQL.Cmd.ExecuteNonQuery() = 0 Then
                SQL.Cmd.CommandText = "INSERT INTO CMN_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP) VALUES ('USE PILL PHOTOS','True',0,'N')"
                SQL.Cmd.ExecuteNonQuery()
            End If
            SQL.Conn.Close()
        End If
        SQL.Dispose()




    End Sub

End Class
