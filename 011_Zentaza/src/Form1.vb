' Downloads a drug database archive, extracts it into the data directory and installs it, showing
' progress and the outcome on this form. A designer timer starts the work once through Do_Tasks,
' which loads the common configuration, reads an optional "FULL" argument and calls
' Download_Package to clear old files and start the download. Downloader events wired in
' Form1_Load drive the rest: progress moves the bar, failure records an error, and completion runs
' the size check, unzip and install. Set_buttons ends both paths, either showing the errors or
' starting a five-second timer that closes the form unless the mouse moves over it.
Imports System.Threading
Imports Common
Imports Common.Non_SQL
Imports Common.SQL_Cls

Public Class Form1
    Private WithEvents Common As New SQL_Cls(My.Application.CommandLineArgs)
    Dim Cmn_NonSQL As New Non_SQL
    ''' <summary>
    ''' Five-second auto-close timer, started by Set_buttons only when no errors were recorded.
    ''' </summary>
    Private WithEvents Close_Timer As New System.Timers.Timer(5000)
    Dim Cmn_Config As Non_SQL.Common_Config_Struc
    ''' <summary>
    ''' Set in Do_Tasks and passed to Replicate_Master_Drug_DB; stays False when no argument is
    ''' given.
    ''' </summary>
    Dim Full_Refresh As Boolean = False


    Sub Do_Tasks()
        Download_Txt.Visible = True
        Common.DoEvents
        Common.Exec_Load_Common_Config(Cmn_Config, -1)

        If My.Application.CommandLineArgs.Count > 0 Then
            ' The match is exact after trimming, so " FULL " selects a full refresh while "full"
            ' does not.
            Full_Refresh = (My.Application.CommandLineArgs(0).Trim = "FULL")
        End If
        Download_Package()
    End Sub
    ''' <summary>
    ''' Called at the end of both the failure and completion paths; a non-empty Error_Box keeps the
    ''' form open with the first error selected, otherwise the close timer is started.
    ''' </summary>
    Sub Set_buttons()
        ProgressBar1.Visible = False
        If Error_Box.Items.Count > 0 Then
            Error_Box.Visible = True
            Error_Box.SelectedIndex = 0

            Label2.Visible = True
            My.Application.DoEvents
        Else
            Update_Result.Visible = True
            My.Application.DoEvents
            Close_Timer.Start

        End If
    End Sub

    Private Sub _Downloader_AmountDownloadedChanged(ByVal iNewProgress As Long)
        ' CInt narrows the Long from the downloader, and the value must stay within the bar's
        ' range or assigning Value throws.
        ProgressBar1.Value = CInt(iNewProgress)
        Common.DoEvents
    End Sub

    Private Sub _Downloader_Fail(ByVal EX As Exception, ByVal File_Name As String)

        Error_Box.Items.Add("Error Downloading the latest Drug Database : " & EX.Message)
        Me.TopMost = False
        Update_Result.Text = "Error Downloading File from Zentaza-USA"
        Update_Result.ForeColor = Color.Red
        ok_Button.Visible = True

        Set_buttons()
    End Sub
    Sub _Download_Success()
        Download_Icon.Image = Download_Icon.InitialImage
        Download_Icon.Visible = True
        Install_Txt.Visible = True
        ProgressBar1.Value = 0
        ' An absent archive, or one of 7,000,000 bytes or less, is reported as a download error
        ' and nothing is extracted; for example a 6,500,000-byte file takes the inner Else branch.
        If My.Computer.FileSystem.FileExists(DataDir & "\MASTER_DRUG.zip") Then
            If My.Computer.FileSystem.GetFileInfo(DataDir & "\MASTER_DRUG.zip").Length > 7000000 Then
                Unzip_It()
                Thread.Sleep(300)
                Common.DoEvents
                If Install_New_package() Then

                    Install_Icon.Image = Download_Icon.InitialImage
                    Remove_Icon.Image = Download_Icon.InitialImage
                    Install_Icon.Visible = True
                    Show_Dtl_Btn.Visible = True
                    ' Stores "Y" under "ALERT DRUG DB" only after a successful install.
                    Common.Save_Common_Config_Element("ALERT DRUG DB", "", 0, "Y", "", False, -1)
                Else
                    ' A failed install puts the download icon's error image on both the install
                    ' and remove icons.
                    Install_Icon.Image = Download_Icon.ErrorImage
                    Remove_Icon.Image = Download_Icon.ErrorImage
                    Install_Icon.Visible = True
                End If

            Else
                Error_Box.Items.Add("Error Downloading the latest Drug Database")
                Me.TopMost = False
                Update_Result.Text = "Error Downloading File from Zentaza-USA"
                Update_Result.ForeColor = Color.Red
            End If
        Else
            Error_Box.Items.Add("Error Downloading the latest Drug Database")
            Me.TopMost = False
            Update_Result.Text = "Error Downloading File from Zentaza-USA"
            Update_Result.ForeColor = Color.Red

        End If
        ' Reached on every outcome, so the OK button is always offered before Set_buttons decides
        ' whether the form closes by itself.
        ok_Button.Visible = True

        Set_buttons()
        Common.DoEvents

    End Sub
    Sub Master_Drug_Progress_Change(ByVal Pct As Long) Handles Common.Master_Drug_DB_Progress

        ' -1 is a separate signal that reveals Remove_Txt and resets the bar; values from 0 to 100
        ' set the bar, and anything above 100 is ignored.
        If Pct = -1 Then

            Remove_Txt.Visible = True
            ProgressBar1.Value = 0
        ElseIf Pct <= 100 Then
            ProgressBar1.Visible = True
            ProgressBar1.Value = CInt(Pct)

        End If
        Common.DoEvents
    End Sub
    Function Install_New_package() As Boolean

        ' Full_Refresh comes from the command line; the returned Result both fills the detail
        ' dialog and chooses the icons in _Download_Success.
        Dim REsults = Common.Replicate_Master_Drug_DB(Full_Refresh, -1)

        If REsults.Result Then
            Update_Detail.New_NDC.Text = REsults.New_NDC.ToString
            Update_Detail.Upd_NDC.Text = REsults.Updates.ToString
            Update_Detail.No_Touch.Text = REsults.No_Touch.ToString
            Update_Detail.Del_NDC.Text = REsults.Deleted.ToString
        Else
            ' On failure every count shows "N/A" instead of a number.
            Update_Detail.New_NDC.Text = "N/A"
            Update_Detail.Upd_NDC.Text = "N/A"
            Update_Detail.No_Touch.Text = "N/A"
            Update_Detail.Del_NDC.Text = "N/A"

        End If
        Return REsults.Result
    End Function

    Sub Download_Package()

        ProgressBar1.Visible = True
        ProgressBar1.Value = 0
        Common.DoEvents

        Try

            ' Removing the previous archive, database and image first means the size check after
            ' download sees only the new archive.
            If My.Computer.FileSystem.FileExists(DataDir & "\MASTER_DRUG.zip") Then
                My.Computer.FileSystem.DeleteFile(DataDir & "\MASTER_DRUG.zip")
            End If

            If My.Computer.FileSystem.FileExists(DataDir & "\MASTER_DRUG.DB3") Then
                My.Computer.FileSystem.DeleteFile(DataDir & "\MASTER_DRUG.DB3")
            End If

            If My.Computer.FileSystem.FileExists(DataDir & "\zentaza1.jpg") Then
                My.Computer.FileSystem.DeleteFile(DataDir & "\zentaza1.jpg")
            End If

            ' The inner Try sends errors raised while starting the download to the same failure
            ' handler the downloader uses; the outer Try only reports file deletion errors in a
            ' message box.
            Try
                Me.Focus
                Common.DoEvents
                _Downloader.DownloadFile(Non_SQL.Server_URL("https://www.zentaza-usa.example/download/MASTER_DRUG.zip"), DataDir & "\MASTER_DRUG.zip")

            Catch ex As Exception
                _Downloader_Fail(ex, "MASTER_DRUG.ZIP")

            End Try

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Sub Unzip_It()

        If My.Computer.FileSystem.FileExists(DataDir & "\MASTER_DRUG.DB3") Then
            My.Computer.FileSystem.DeleteFile(DataDir & "\MASTER_DRUG.DB3")
        End If

        Dim MyFile() As String  ' Array that holds the file names.
        MyFile = IO.Directory.GetFiles(DataDir, "zentaza_*.jpg", System.IO.SearchOption.TopDirectoryOnly) '   Returns the names of the matching files in the data directory into the MyFile string array.
        For Each File_Name As String In MyFile
            ' A file that cannot be deleted is skipped without any report.
            Try
                My.Computer.FileSystem.DeleteFile(File_Name)
            Catch ex As Exception

            End Try
        Next


        ' ExtractToDirectory throws if a file it would write already exists, so the database file
        ' and the zentaza_*.jpg files are deleted first.
        System.IO.Compression.ZipFile.ExtractToDirectory(DataDir & "\MASTER_DRUG.zip", DataDir)

    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Common.Get_App_Icon(False)
        ' Handlers are attached once here, before Timer1 can start the download.
        AddHandler _Downloader.AmountDownloadedChanged, AddressOf _Downloader_AmountDownloadedChanged
        AddHandler _Downloader.FileDownloadFailed, AddressOf _Downloader_Fail
        AddHandler _Downloader.FileDownloadComplete, AddressOf _Download_Success
        ' Keeps the close timer idle until Set_buttons starts it after a run with no errors.
        Close_Timer.Stop

        Download_Txt.Visible = False
        Download_Icon.Visible = False
        Install_Icon.Visible = False
        Install_Txt.Visible = False
        Remove_Icon.Visible = False
        Remove_Txt.Visible = False
        ok_Button.Visible = False
        Label2.Visible = False
        Error_Box.Visible = False
        ProgressBar1.Visible = False
        Update_Result.Visible = False

        Show_Dtl_Btn.Visible = False

    End Sub

    Private Sub ok_Button_Click(sender As Object, e As EventArgs) Handles ok_Button.Click
        Me.Close
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Disabling the timer first makes the tick run Do_Tasks only once.
        Timer1.Enabled = False
        Do_Tasks()
    End Sub

    Private Sub Close_Timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Close_Timer.Elapsed
        Close_Timer.Stop()
        ' Elapsed is raised on a thread-pool thread, so BeginInvoke queues Close_Form onto the UI
        ' thread instead of closing the form directly.
        Me.BeginInvoke(New Action(AddressOf Close_Form))
    End Sub

    Sub Close_Form()
        Me.Close()
    End Sub

    Private Sub Show_Dtl_Btn_Click(sender As Object, e As EventArgs) Handles Show_Dtl_Btn.Click
        ' Shows the counts that Install_New_package wrote into the dialog's labels.
        Update_Detail.ShowDialog
    End Sub

    Private Sub Form1_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        ' Any mouse movement over the form cancels the pending auto-close, leaving the result on
        ' screen until OK is pressed.
        Close_Timer.Stop
    End Sub
End Class
