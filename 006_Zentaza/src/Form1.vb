' Drives one patch run for an installed suite of programs. A timer first checks write access, and
' then a finder object is started. When the finder reports success, the form lists and closes the
' suite's programs and services, downloads each listed file into DataDir\Patches, checks its
' length, saves the current copy as an RB_ file and copies the new file into place. Other files
' are applied before component patches, and both kinds share Rollback_List and Original_List, so a
' failure restores every file replaced so far. Progress is measured in bytes against
' Total_Qty_to_Download, and the downloader's events report each file's outcome through
' Download_Successful. Worker-side UI changes go through Me.Invoke with the delegate fields, and
' each step is appended to PATCH.LOG through Debug.
Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports System.Threading
Imports System.Windows.Forms.AxHost
Imports System.Media
Imports System.Security.AccessControl
Imports Microsoft.Win32
Imports System.ServiceProcess
Imports System.Collections.ObjectModel

Public Class Form1
    Dim Start_Count As Integer
    ''' <summary>
    ''' Declared WithEvents so that Launch_Find_Fail and Launch_Find_Success are wired to whichever
    ''' instance Launch_Find_Patch_Thread assigns here.
    ''' </summary>
    WithEvents Thread1 As Thread_Download_Patches
    ''' <summary>
    ''' Sum in bytes of every Download_Size in Patch_List and Other_File_List, built by
    ''' Install_Patches. It is the denominator of every progress percentage.
    ''' </summary>
    Dim Total_Qty_to_Download As Long = 0
    ''' <summary>
    ''' Expected bytes of the files already handled. Each file's Download_Size is added after its
    ''' copy step, whether the copy worked or not.
    ''' </summary>
    Dim Cum_Downloaded As Long = 0
    ''' <summary>
    ''' Last byte count reported for the file in flight. It is stored here, but the bar computes
    ''' from the event argument directly.
    ''' </summary>
    Dim Cur_File_Downloaded As Long = 0
    ''' <summary>
    ''' Counts Timer_Close ticks; the form closes on the tenth.
    ''' </summary>
    Dim Close_Count As Integer = 0
    ''' <summary>
    ''' Set only when Kill_zentaza killed every matched process; CloseMe then restarts the main
    ''' program.
    ''' </summary>
    Dim All_CLosed As Boolean = False
    ''' <summary>
    ''' Parallel with Original_List: entry i here is an RB_ backup in the Patches folder, and entry
    ''' i there is where that backup is copied back to. Both lists are filled together and cleared
    ''' together.
    ''' </summary>
    Dim Rollback_List As New List(Of String)
    Dim Original_List As New List(Of String)
    ''' <summary>
    ''' Set by Install_DDL after a new DDL file is copied in; Launch_Find_Success then runs the
    ''' upgrade program.
    ''' </summary>
    Dim Run_UAC_DB_UPd As Boolean = False
    ''' <summary>
    ''' Folder segment of every download URL. Form1_Load switches it to Internal_Patches when
    ''' Is_Zentaza_Employee returns True.
    ''' </summary>
    Dim Patch_Name As String = "Patches"
    ''' <summary>
    ''' Written by Download_Fail and Download_Good and read right after each DownloadFile call, so
    ''' it only reflects the most recent file.
    ''' </summary>
    Dim Download_Successful As Boolean = True 'simplify event handling Download_Good versus Download_Fail
    ''' <summary>
    ''' Shared lock so that Debug calls made from different threads append to PATCH.LOG one at a
    ''' time.
    ''' </summary>
    Public ReadOnly Debug_FileLock As New Object
    ''' <summary>
    ''' Extension appended to the DISPDDL file name, both in the Patches folder and in DataDir.
    ''' </summary>
    Dim Old_Sqlite_DB_Ext As String = ".DB3"

    ''' <summary>
    ''' Each delegate type here is paired with a field bound to a private method below. Code off the
    ''' UI thread passes that field to Me.Invoke, so the control change runs on the form's thread.
    ''' </summary>
    Public Delegate Sub SetMsgCallback(Text_Msg As String, Col As Color)
    Dim dm As New SetMsgCallback(AddressOf SetMsg)

    ''' <summary>
    ''' db sets a step icon's image and makes it visible, and it adds any non-blank text to
    ''' Error_Box.
    ''' </summary>
    Public Delegate Sub SetButtonCallback(ICON As System.Drawing.Image, Text_Msg As String, Object_Icon As PictureBox)
    Dim db As New SetButtonCallback(AddressOf SetButton)
    Public Delegate Sub SetVisibleCallback(Vis As Boolean, Obj As Object)
    Dim dv As New SetVisibleCallback(AddressOf SetVisible)
    ''' <summary>
    ''' dl sets a label's visibility and, when the text is not Nothing, its text.
    ''' </summary>
    Public Delegate Sub SetLabelCallback(Vis As Boolean, Lbl_Text As String, Obj As Object)
    Dim dl As New SetLabelCallback(AddressOf SetLabel)
    ''' <summary>
    ''' dp receives a whole percentage from 0 to 100, computed by the caller.
    ''' </summary>
    Public Delegate Sub SetProgressBarCallback(Qty As Single)
    Dim dp As New SetProgressBarCallback(AddressOf SetProgressBar)


    ''' <summary>
    ''' eb adds a line to Error_Box and sb adds one to Success_Box. Which box has entries decides at
    ''' the end whether the form closes by itself.
    ''' </summary>
    Public Delegate Sub SetErrorBoxCallback(Txt As String)
    Dim eb As New SetErrorBoxCallback(AddressOf SetErrorBox)
    Public Delegate Sub SetSuccessBoxCallback(Txt As String)
    Dim sb As New SetSuccessBoxCallback(AddressOf SetSuccessBox)
    ''' <summary>
    ''' dc runs CloseMe, which may restart the main program and then ends the process.
    ''' </summary>
    Public Delegate Sub CloseMeCallback()
    Dim dc As New CloseMeCallback(AddressOf CloseMe)

    ''' <summary>
    ''' Its three events are handled below. The download methods call DownloadFile once per file and
    ''' then read Download_Successful.
    ''' </summary>
    Public WithEvents _Downloader As New WebFileDownloader  'track the number of bytes downloaded and Report Progress

    ''' <summary>
    ''' Overall progress is (bytes of finished files + bytes of this file so far) / total. Example:
    ''' Cum_Downloaded 400000, Qty_Downloaded 100000 and a total of 1000000 give 50. Math.Min caps
    ''' an oversized report at 100.
    ''' </summary>
    Public Sub Download_Progress(Qty_Downloaded As Long) Handles _Downloader.AmountDownloadedChanged
        Cur_File_Downloaded = Qty_Downloaded

        ' Any failure while setting the bar is ignored, so progress reporting never stops a
        ' download.
        Try
            ' The event may arrive off the UI thread; in that case the same assignment is
            ' marshalled through Invoke.
            If Me.ProgressBar1.InvokeRequired Then 'from backgroundworker thread use invoke 
                Me.ProgressBar1.Invoke(Sub() 'Use sub because nothing being returned. If value returned Use Function and (....) instead of sub ...
                                           Me.ProgressBar1.Value = Math.Min(((Cum_Downloaded + Qty_Downloaded) / Total_Qty_to_Download) * 100, 100)
                                       End Sub)
            Else
                Me.ProgressBar1.Value = Math.Min(((Cum_Downloaded + Qty_Downloaded) / Total_Qty_to_Download) * 100, 100)
            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Adds the message to Error_Box on the UI thread and clears the flag that the caller checks
    ''' next.
    ''' </summary>
    Public Sub Download_Fail(ex As Exception, Download_File As String) Handles _Downloader.FileDownloadFailed
        Me.Invoke(eb, "Error Downloading " & Download_File & ": " & ex.Message)
        Download_Successful = False
    End Sub

    ''' <summary>
    ''' Sets the flag back to True after each completed file, so a later success clears an earlier
    ''' failure.
    ''' </summary>
    Public Sub Download_Good() Handles _Downloader.FileDownloadComplete
        Download_Successful = True
    End Sub

    ''' <summary>
    ''' Downloads one component into DataDir\Patches under a revision-tagged name. For example,
    ''' Component "Report", Extension "dll" and PatchNo 7 save Report_7.dll and then Report_7.pdb.
    ''' The server path is Patch_Name / application version / Component.Extension, passed through
    ''' Common.Non_SQL.Server_URL. Nothing is returned; Install_Patches reads Download_Successful
    ''' afterwards.
    ''' </summary>
    Sub Download_Patch(Component As String, Extension As String, PatchNo As Integer)
        Try
            Doevents()
            Debug("Try Downloading : " & Component & "." & Extension & "  Rev." & PatchNo.ToString)
            Try
                ' A copy left from an earlier run is removed first. If that delete fails, the
                ' download is still tried.
                If My.Computer.FileSystem.FileExists(DataDir & "\Patches\" & Component & "_" & PatchNo.ToString & "." & Extension) Then
                    My.Computer.FileSystem.DeleteFile(DataDir & "\Patches\" & Component & "_" & PatchNo.ToString & "." & Extension)
                End If
            Catch ex As Exception

            End Try
            ' The logged address is the one before it is passed to Server_URL.
            Debug("Downloading from : https://downloads.pharmapatch.example/download/" & Patch_Name & "/" & My.Application.Info.Version.ToString & "/" & Component & "." & Extension)
            Debug("Saving To : " & DataDir & "\Patches\" & Component & "_" & PatchNo.ToString & "." & Extension)
            _Downloader.DownloadFile(Common.Non_SQL.Server_URL("https://downloads.pharmapatch.example/download/" & Patch_Name & "/" & My.Application.Info.Version.ToString & "/" & Component & "." & Extension), DataDir & "\Patches\" & Component & "_" & PatchNo.ToString & "." & Extension)
            ' The .pdb is fetched only when the main file succeeded. If the .pdb download is
            ' reported failed, the flag stays False and the caller treats the whole patch as
            ' failed.
            If Download_Successful = True Then
                _Downloader.DownloadFile(Common.Non_SQL.Server_URL("https://downloads.pharmapatch.example/download/" & Patch_Name & "/" & My.Application.Info.Version.ToString & "/" & Component & ".pdb"), DataDir & "\Patches\" & Component & "_" & PatchNo.ToString & ".pdb")
            End If

            If Download_Successful = False Then Me.Invoke(eb, "Error downloading Patch for " & Component)
        Catch ex As Exception
            ' Exceptions are logged and shown; Download_Successful is not changed here.
            Debug("Error downloading : " & ex.Message)
            Me.Invoke(eb, ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Downloads a non-patch file under its own name into DataDir\Patches. It returns True only if
    ''' no exception occurred and the downloader did not report a failure.
    ''' </summary>
    Function Download_Other_Files(File_Name As String) As Boolean
        Try
            Doevents()
            Debug("Try Downloading : " & File_Name)

            Try
                If My.Computer.FileSystem.FileExists(DataDir & "\Patches\" & File_Name) Then
                    My.Computer.FileSystem.DeleteFile(DataDir & "\Patches\" & File_Name)
                End If
            Catch ex As Exception
            End Try
            Debug("Downloading from : https://downloads.pharmapatch.example/download/" & Patch_Name & "/" & My.Application.Info.Version.ToString & "/" & File_Name)
            _Downloader.DownloadFile(Common.Non_SQL.Server_URL("https://downloads.pharmapatch.example/download/" & Patch_Name & "/" & My.Application.Info.Version.ToString & "/" & File_Name), DataDir & "\Patches\" & File_Name)
            ' The statements joined by colons all belong to the single-line If, so the message,
            ' the log line and the False return happen only on a reported failure.
            If Download_Successful = False Then Me.Invoke(eb, "Error downloading File " & File_Name) : Debug("Error downloading File " & File_Name) : Return (False)
        Catch ex As Exception
            Debug("Error downloading " & File_Name & ": " & ex.Message)
            Me.Invoke(eb, ex.Message)
            Return (False)
        End Try
        Return (True) ' Successful Download
    End Function

    ''' <summary>
    ''' Fetches the newest DISPDDL file into the Patches folder, where Install_DDL later compares it
    ''' with the copy in DataDir.
    ''' </summary>
    Sub Download_DDL()
        Try
            Doevents()
            Debug("Try Downloading latest DDL")
            Try
                If My.Computer.FileSystem.FileExists(DataDir & "\Patches\DISPDDL" & Old_Sqlite_DB_Ext) Then
                    My.Computer.FileSystem.DeleteFile(DataDir & "\Patches\DISPDDL" & Old_Sqlite_DB_Ext)
                End If
            Catch ex As Exception
            End Try
            Debug("Downloading from : https://downloads.pharmapatch.example/download/" & Patch_Name & "/" & My.Application.Info.Version.ToString & "/DISPDDL" & Old_Sqlite_DB_Ext)
            Debug("Saving To : " & DataDir & "\Patches\DISPDDL" & Old_Sqlite_DB_Ext)
            _Downloader.DownloadFile(Common.Non_SQL.Server_URL("https://downloads.pharmapatch.example/download/" & Patch_Name & "/" & My.Application.Info.Version.ToString & "/DISPDDL" & Old_Sqlite_DB_Ext), DataDir & "\Patches\DISPDDL" & Old_Sqlite_DB_Ext)
            ' A failed download here only goes to the log. Install_DDL then treats a missing new
            ' file as empty and copies nothing.
            If Download_Successful = False Then Debug("Error downloading DISPDDL" & Old_Sqlite_DB_Ext)
        Catch ex As Exception
            Debug("Error downloading DISPDDL.DB3 " & ex.Message)
            Me.Invoke(eb, "Error downloading DISPDDL.DB3 " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Wraps My.Application.DoEvents so pending UI messages are processed during long loops. Any
    ''' exception is ignored.
    ''' </summary>
    Sub Doevents()
        Try
            My.Application.DoEvents()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Creates a fresh finder object on each run. Because the field is WithEvents, its Find_Fail
    ''' and Find_Good events reach the handlers below.
    ''' </summary>
    Sub Launch_Find_Patch_Thread()
        Thread1 = New Thread_Download_Patches
        Thread1.Find_Patches() 'Start the Downlaod Process
    End Sub

    ''' <summary>
    ''' Marks the search step with the error image and puts Msg in Error_Box through SetButton. The
    ''' OK button is then shown so the user can close.
    ''' </summary>
    Sub Launch_Find_Fail(Msg As String) Handles Thread1.Find_Fail
        ' Closing_Icon.ErrorImage and Closing_Icon.InitialImage are used as the error and done
        ' images for every step icon.
        Me.Invoke(db, Closing_Icon.ErrorImage, Msg, Look_Patch_Icon)
        Debug("Error looking for Paches : " & Msg)
        Me.Invoke(dv, True, ok_Button)
    End Sub

    ''' <summary>
    ''' Main flow after the search. When Patch_List or Other_File_List has entries, running programs
    ''' are shown to the user, then killed, then Install_Patches runs. Otherwise only the DDL is
    ''' fetched, the Patches folder is emptied and the form closes after three seconds.
    ''' </summary>
    Sub Launch_Find_Success() Handles Thread1.Find_Good
        Me.Invoke(db, Closing_Icon.InitialImage, "", Look_Patch_Icon)
        ' The finder is disposed once its result has been received.
        If Thread1 IsNot Nothing Then Thread1.Dispose()
        If (Patch_List.Count > 0) Or (Other_File_List.Count > 0) Then
            Make_Sure_All_Apps_Closed()
            ' Patches are installed only when every matching process was killed.
            If Kill_zentaza() Then
                Me.Invoke(db, Closing_Icon.InitialImage, "", Closing_Icon)
                Thread.Sleep(300)
                Install_Patches()
            Else
                ' The closing step is shown as failed, Close_Txt and Label2 stay visible, and no
                ' file is touched.
                Me.Invoke(db, Closing_Icon.ErrorImage, "", Closing_Icon)
                Me.Invoke(dv, True, Close_Txt)
                Me.Invoke(dv, True, Label2)
                Doevents()
            End If
        Else
            'No Patches to Apply to remove any DDL 
            Download_DDL()
            Me.Invoke(dm, "      No Patches to Apply !", Color.Green) ' no patches to apply
            ' Deletes the DDL just downloaded along with every other top-level file in Patches,
            ' since nothing will be installed.
            Empty_Folder(DataDir & "\Patches", "*.*")
            Debug("Patch Count = 0 , No Patches to Apply")
            System.Threading.Thread.Sleep(3000)
            ' dc ends the process, so the steps after this If are never reached on this path.
            Me.Invoke(dc) ' Closes Form1
        End If

        ' Reached only after Install_Patches returns and Install_DDL has copied a new DDL. The OK
        ' button stays hidden until the upgrade program exits.
        If Run_UAC_DB_UPd = True Then
            Me.Invoke(dv, False, ok_Button)
            Me.Invoke(dv, True, Upgrade_DB_Txt)
            Doevents()
            Run_UAC_DB_Update()
        End If

        ' Shown last so the user closes only after every step, including the database upgrade.
        Me.Invoke(dv, True, ok_Button)

    End Sub

    ''' <summary>
    ''' Appends one line to DataDir\PATCH.LOG, opening and closing the file on each call so the line
    ''' is written out before Debug returns.
    ''' </summary>
    Public Sub Debug(Msg)
        SyncLock Debug_FileLock ' handle multiple write attempts by threads
            Using sw As New IO.StreamWriter(DataDir & "\PATCH.LOG", True)
                sw.WriteLine(Msg)
            End Using
        End SyncLock
    End Sub

    ''' <summary>
    ''' Applies each entry of Other_File_List in order and stops at the first failure. For each
    ''' entry the name is checked against its folders, the file is downloaded and its length
    ''' compared with Download_Size. The current file is then saved as RB_&lt;name&gt; and the new
    ''' file copied over it. Entries whose Folder is DATA go to ProgramData, the rest to ProgramDir.
    ''' On failure the files replaced so far are restored and False is returned.
    ''' </summary>
    Function Download_Install_Other_Files() As Boolean
        'Copy Other Files First
        Dim Success As Boolean = True
        Dim Original_File As String
        ' Cleared here; Install_Patches appends patch backups afterwards, so one rollback covers
        ' both kinds of file.
        Rollback_List.Clear()
        Original_List.Clear()
        For i = 0 To Other_File_List.Count - 1
            ' Once Success is False the remaining entries are skipped, though the loop still runs
            ' to its end.
            If Success Then
                Dim Target_Folder As String = ProgramDir
                If Other_File_List(i).Folder = "DATA" Then Target_Folder = ProgramData
                ' Rejects names that leave their folder after path resolution; for example,
                ' "..\x.dll" resolves outside DataDir\Patches. All three places the name is used
                ' are checked: the download, the RB_ backup and the target.
                If Not (Is_Within_Folder(DataDir & "\Patches", DataDir & "\Patches\" & Other_File_List(i).Other_File_Name) AndAlso
                        Is_Within_Folder(DataDir & "\Patches", DataDir & "\Patches\RB_" & Other_File_List(i).Other_File_Name) AndAlso
                        Is_Within_Folder(Target_Folder, Target_Folder & "\" & Other_File_List(i).Other_File_Name)) Then
                    Me.Invoke(eb, "Invalid File Name : " & Other_File_List(i).Other_File_Name)
                    Debug("Invalid File Name : " & Other_File_List(i).Other_File_Name)
                    Success = False
                ElseIf Download_Other_Files(Other_File_List(i).Other_File_Name) Then ' try the download
                    Dim f_Info As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(DataDir & "\Patches\" & Other_File_List(i).Other_File_Name)
                    ' The length must match exactly. A file of any other length is deleted and the
                    ' entry fails.
                    If f_Info.Length <> Other_File_List(i).Download_Size Then
                        Me.Invoke(eb, "Download Failed - File wrong Size for " & Other_File_List(i).Other_File_Name) ' Too Small - Corrupted download ?
                        Debug(" FileSize : " & f_Info.Length.ToString & ", Expected File Size : " & Other_File_List(i).Download_Size.ToString)
                        Try
                            My.Computer.FileSystem.DeleteFile(DataDir & "\Patches\" & Other_File_List(i).Other_File_Name)
                        Catch ex As Exception
                        End Try
                        Success = False
                    Else
                        'copy file to Programs folder                        
                        Original_File = ProgramDir & "\" & Other_File_List(i).Other_File_Name
                        If Other_File_List(i).Folder = "DATA" Then
                            Original_File = ProgramData & "\" & Other_File_List(i).Other_File_Name
                        End If
                        ' Only files that already exist are backed up. A newly added file gets no
                        ' rollback entry, so a rollback leaves it in place.
                        If My.Computer.FileSystem.FileExists(Original_File) Then ' Save the original file for rollback if failure
                            Try
                                My.Computer.FileSystem.CopyFile(Original_File, DataDir & "\Patches\RB_" & Other_File_List(i).Other_File_Name, True)
                                Debug("Successful Capture of " & Other_File_List(i).Other_File_Name & "  for Rollback")
                                ' Both lists are appended only after the backup copy succeeds,
                                ' which keeps them index-aligned for Rollback_Changes.
                                Rollback_List.Add(DataDir & "\Patches\RB_" & Other_File_List(i).Other_File_Name)
                                Original_List.Add(Original_File)
                            Catch ex As Exception
                                Success = False
                                Me.Invoke(eb, "Error Taking Copy for Rollback of : " & Other_File_List(i).Other_File_Name & " : " & ex.Message)
                                Debug("Error capturing " & Other_File_List(i).Other_File_Name & "  for Rollback")
                            End Try
                        End If
                        ' Nothing is overwritten if taking the backup failed.
                        If Success Then
                        Try
                            My.Computer.FileSystem.CopyFile(DataDir & "\Patches\" & Other_File_List(i).Other_File_Name, Original_File, True)
                            Me.Invoke(sb, "Other File Applied : " & Other_File_List(i).Other_File_Name)
                            Debug("Successful Copy of " & Other_File_List(i).Other_File_Name)
                        Catch ex As Exception
                            Success = False
                            Debug("Error Copying " & Other_File_List(i).Other_File_Name)
                            Debug("     Message = " & ex.Message)
                            Me.Invoke(eb, "Error Copying Other File : " & ex.Message)
                        End Try
                        End If
                        ' Progress advances by the expected size. For example, 250000 bytes done
                        ' out of 1000000 sends 25 to SetProgressBar.
                        Cum_Downloaded += Other_File_List(i).Download_Size
                        Me.Invoke(dp, CInt(Math.Min((Cum_Downloaded / Total_Qty_to_Download * 100), 100)))
                    End If

                Else
                    ' A failed or thrown download leaves Success False; Download_Other_Files has
                    ' already shown the message.
                    Success = False
                End If
            End If

        Next

        ' Other files are rolled back here, and Install_Patches does not roll back again when this
        ' returns False.
        If Success = False Then 'Rollback Actions
            ' With no backups taken there is nothing to restore, so only the failure message is
            ' shown.
            If Rollback_List.Count > 0 Then
                If Rollback_Changes() Then
                    Me.Invoke(dm, "Error with Patching !  Original Files restored.", Color.Red)
                Else
                    Me.Invoke(dm, "Error with Patching, ROLLBACK NOT PERFORMED CORRECTLY  !", Color.Red)
                End If
            Else
                Me.Invoke(dm, "Error with Patching Other Files !", Color.Red)
            End If
            Return (False) ' Error Applying Files
        End If
        Return (True)
    End Function

    ''' <summary>
    ''' Runs the whole install. It totals the expected bytes, fetches the DDL, applies other files,
    ''' then downloads and copies each patch. Components whose name contains HL7 go to
    ''' ProgramDir_HL7 and the rest to ProgramDir, and every replaced file is saved first as
    ''' RB_Component.Extension. Afterwards it either installs the DDL and empties the Patches
    ''' folder, or rolls back every replaced file; finally it decides whether the form closes by
    ''' itself.
    ''' </summary>
    Sub Install_Patches() 'This Sub install both otrhe files and patches !
        ' The install and patch labels are shown before the totals and downloads start.
        Me.Invoke(dv, True, Install_Txt)
        Me.Invoke(dv, True, Patch_Txt)
        Doevents()

        ' Success gates every later step: once it is False, no more patches are copied and the DDL
        ' is not installed.
        Dim Success As Boolean = True
        Rollback_List.Clear()
        Original_List.Clear()
        ' Example: two patches of 300000 and 200000 bytes plus one other file of 500000 give a
        ' total of 1000000.
        For i = 0 To Patch_List.Count - 1
            Total_Qty_to_Download += Patch_List(i).Download_Size
        Next
        For i = 0 To Other_File_List.Count - 1
            Total_Qty_to_Download += Other_File_List(i).Download_Size
        Next

        ProgressBar1.Value = 0
        Me.Invoke(dv, True, ProgressBar1)

        Debug("Trying to Install Patches ....")

        'Download the latest DDL
        Download_DDL()

        'Copy Other Files First
        If Download_Install_Other_Files() Then
            'Copy Patches
            For i = 0 To Patch_List.Count - 1
                ' Entries after a failure are skipped; the loop continues but does nothing.
                If Success Then
                    ' The counter is 1-based; for example, the third entry of five reads "Patch 3
                    ' of 5".
                    Me.Invoke(dl, True, "Patch " & (i + 1).ToString & " of " & Patch_List.Count.ToString, Patch_Txt)
                    Debug("Patch " & (i + 1).ToString & " of " & Patch_List.Count.ToString)
                    ' The six paths derived from the entry must resolve inside their folders
                    ' before anything is downloaded.
                    If Not Is_Valid_Patch_Name(Patch_List(i).Component, Patch_List(i).Extension, Patch_List(i).Patch_Version) Then
                        Me.Invoke(eb, "Invalid Patch Name : " & Patch_List(i).Component & "." & Patch_List(i).Extension)
                        Debug("Invalid Patch Name : " & Patch_List(i).Component & "." & Patch_List(i).Extension)
                        Success = False
                    Else
                        Download_Patch(Patch_List(i).Component, Patch_List(i).Extension, Patch_List(i).Patch_Version)
                    End If
                    ' Download_Successful comes from the last downloader event. If it is False,
                    ' this entry fails and every later one is skipped.
                    If Success AndAlso Download_Successful Then  ' Download_Patch sets the flag if an error occurs
                        ' The saved file must exist even when no failure was reported.
                        If My.Computer.FileSystem.FileExists(DataDir & "\Patches\" & Patch_List(i).Component & "_" & Patch_List(i).Patch_Version.ToString & "." & Patch_List(i).Extension) Then ' download successful            
                            'Check if valid file  ' JIT filesystem. Could be not created yet.
                            Dim f_Info As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(DataDir & "\Patches\" & Patch_List(i).Component & "_" & Patch_List(i).Patch_Version.ToString & "." & Patch_List(i).Extension)
                            ' The length must equal Download_Size exactly. The zero-length branch
                            ' below is reached only when Download_Size is itself 0, so an expected
                            ' size of 0 with an empty file still fails.
                            If f_Info.Length <> Patch_List(i).Download_Size Then
                                Success = False
                                Me.Invoke(eb, "Download Failed - File wrong Size : " & Patch_List(i).Component & "_" & Patch_List(i).Patch_Version.ToString & "." & Patch_List(i).Extension) ' Too Small - Corrupted download ?
                                Debug("Patch not applied.  Wrong File Size : " & Patch_List(i).Component & "." & Patch_List(i).Extension & "  Rev." & Patch_List(i).Patch_Version.ToString)
                                Debug(" FileSize : " & f_Info.Length.ToString & ", Expected Patch Size : " & Patch_List(i).Download_Size.ToString)
                                Try
                                    My.Computer.FileSystem.DeleteFile(DataDir & "\Patches\" & Patch_List(i).Component & "_" & Patch_List(i).Patch_Version.ToString & "." & Patch_List(i).Extension)
                                Catch ex As Exception
                                End Try
                            ElseIf f_Info.Length = 0 Then
                                Success = False
                                Me.Invoke(eb, "Download Failed for : " & Patch_List(i).Component & "_" & Patch_List(i).Patch_Version.ToString & "." & Patch_List(i).Extension) ' Too Small - Corrupted download ?
                                Try
                                    My.Computer.FileSystem.DeleteFile(DataDir & "\Patches\" & Patch_List(i).Component & "_" & Patch_List(i).Patch_Version.ToString & "." & Patch_List(i).Extension)
                                Catch ex As Exception
                                End Try

                            Else ' copy the file to the destination folder.   
                                ' Selvae original FIle
                                If My.Computer.FileSystem.FileExists(ProgramDir & "\" & Patch_List(i).Component & "." & Patch_List(i).Extension) Then ' Save the original file for rollback if failure
                                    ' The installed copy in ProgramDir is backed up even for HL7
                                    ' components, whose new file goes to ProgramDir_HL7; the
                                    ' rollback restores it to ProgramDir.
                                    Try
                                        My.Computer.FileSystem.CopyFile(ProgramDir & "\" & Patch_List(i).Component & "." & Patch_List(i).Extension, DataDir & "\Patches\RB_" & Patch_List(i).Component & "." & Patch_List(i).Extension, True)
                                        Debug("Successful Capture of " & Patch_List(i).Component & "." & Patch_List(i).Extension & "  for Rollback")
                                        Rollback_List.Add(DataDir & "\Patches\RB_" & Patch_List(i).Component & "." & Patch_List(i).Extension)
                                        Original_List.Add(ProgramDir & "\" & Patch_List(i).Component & "." & Patch_List(i).Extension)
                                    Catch ex As Exception
                                        Success = False
                                        Me.Invoke(eb, "Error Taking Copy for Rollback of : " & Patch_List(i).Component & "." & Patch_List(i).Extension & " : " & ex.Message)
                                        Debug("Error capturing " & Patch_List(i).Component & "." & Patch_List(i).Extension & "  for Rollback")
                                    End Try
                                End If
                                'copy file to Programs HL7 folder
                                If Success AndAlso Patch_List(i).Component.Contains("HL7") Then
                                    Try
                                        My.Computer.FileSystem.CopyFile(DataDir & "\Patches\" & Patch_List(i).Component & "_" & Patch_List(i).Patch_Version.ToString & "." & Patch_List(i).Extension, ProgramDir_HL7 & "\" & Patch_List(i).Component & "." & Patch_List(i).Extension, True)
                                        Me.Invoke(sb, "Patch Applied : " & Patch_List(i).Component & "." & Patch_List(i).Extension & " Rev." & Patch_List(i).Patch_Version.ToString)
                                        Debug("Successful Copy of " & Patch_List(i).Component & "." & Patch_List(i).Extension & "  Rev." & Patch_List(i).Patch_Version.ToString)
                                    Catch ex As Exception
                                        Success = False
                                        Debug("Error Copying " & Patch_List(i).Component & "." & Patch_List(i).Extension & "  Rev." & Patch_List(i).Patch_Version.ToString)
                                        Debug("     Message = " & ex.Message)
                                        Me.Invoke(eb, "Error Copying Patch in Program Files HL7 : " & ex.Message)
                                    End Try
                                    If Success = True Then 'copy file to Programs HL7 folder - pdb file
                                        Try
                                            If My.Computer.FileSystem.FileExists(DataDir & "\Patches\" & Patch_List(i).Component & "_" & Patch_List(i).Patch_Version.ToString & ".pdb") Then
                                                ' The .pdb is optional. It is copied only when
                                                ' present and longer than 10 bytes, and otherwise
                                                ' skipped without failing the patch.
                                                If (My.Computer.FileSystem.GetFileInfo(DataDir & "\Patches\" & Patch_List(i).Component & "_" & Patch_List(i).Patch_Version.ToString & ".pdb").Length > 10) Then
                                                    My.Computer.FileSystem.CopyFile(DataDir & "\Patches\" & Patch_List(i).Component & "_" & Patch_List(i).Patch_Version.ToString & ".pdb", ProgramDir_HL7 & "\" & Patch_List(i).Component & ".pdb", True)
                                                    Debug("Successful Copy of " & Patch_List(i).Component & ".pdb  Rev." & Patch_List(i).Patch_Version.ToString)
                                                End If
                                            End If
                                        Catch ex As Exception
                                            Success = False
                                            Debug("Error Copying " & Patch_List(i).Component & "." & Patch_List(i).Extension & "  Rev." & Patch_List(i).Patch_Version.ToString)
                                            Debug("     Message = " & ex.Message)
                                            Me.Invoke(eb, "Error Copying Patch in Program Files HL7 : " & ex.Message)
                                        End Try
                                    End If
                                ElseIf Success Then ' file should go to regular program files folder
                                    Try
                                        My.Computer.FileSystem.CopyFile(DataDir & "\Patches\" & Patch_List(i).Component & "_" & Patch_List(i).Patch_Version.ToString & "." & Patch_List(i).Extension, ProgramDir & "\" & Patch_List(i).Component & "." & Patch_List(i).Extension, True)
                                        Me.Invoke(sb, "Patch Applied : " & Patch_List(i).Component & "." & Patch_List(i).Extension & " Rev." & Patch_List(i).Patch_Version.ToString)
                                        Debug("Successful Copy of " & Patch_List(i).Component & "." & Patch_List(i).Extension & "  Rev." & Patch_List(i).Patch_Version.ToString)
                                    Catch ex As Exception
                                        Success = False
                                        Debug("Error Copying " & Patch_List(i).Component & "." & Patch_List(i).Extension & "  Rev." & Patch_List(i).Patch_Version.ToString)
                                        Debug("     Message = " & ex.Message)
                                        Me.Invoke(eb, "Error Copying Patch in Program Files : " & ex.Message)
                                    End Try
                                    If Success = True Then 'copy pdb file to Programs folder
                                        Try
                                            If My.Computer.FileSystem.FileExists(DataDir & "\Patches\" & Patch_List(i).Component & "_" & Patch_List(i).Patch_Version.ToString & ".pdb") Then
                                                If (My.Computer.FileSystem.GetFileInfo(DataDir & "\Patches\" & Patch_List(i).Component & "_" & Patch_List(i).Patch_Version.ToString & ".pdb").Length > 10) Then
                                                    My.Computer.FileSystem.CopyFile(DataDir & "\Patches\" & Patch_List(i).Component & "_" & Patch_List(i).Patch_Version.ToString & ".pdb", ProgramDir & "\" & Patch_List(i).Component & ".pdb", True)
                                                    Debug("Successful Copy of " & Patch_List(i).Component & ".pdb  Rev." & Patch_List(i).Patch_Version.ToString)
                                                End If
                                            End If
                                        Catch ex As Exception
                                            Success = False
                                            Debug("Error Copying " & Patch_List(i).Component & "." & Patch_List(i).Extension & "  Rev." & Patch_List(i).Patch_Version.ToString)
                                            Debug("     Message = " & ex.Message)
                                            Me.Invoke(eb, "Error Copying Patch in Program Files : " & ex.Message)
                                        End Try
                                    End If
                                End If
                            End If
                        Else
                            Success = False
                            ' A missing file fails the patch even when the downloader reported
                            ' success.
                            Me.Invoke(eb, "Download Failed - File Not found :  " & Patch_List(i).Component & "_" & Patch_List(i).Patch_Version.ToString & "." & Patch_List(i).Extension)
                            Debug("Error Download of " & Patch_List(i).Component & "." & Patch_List(i).Extension & "  Rev." & Patch_List(i).Patch_Version.ToString)

                        End If

                        ' Counted after the checks and the copy, whatever their result, so the bar
                        ' moves forward for every entry handled.
                        Cum_Downloaded += Patch_List(i).Download_Size
                        Me.Invoke(dp, CInt(Math.Min((Cum_Downloaded / Total_Qty_to_Download * 100), 100)))
                        Doevents()

                    Else
                        Success = False ' Do not continue to apply files
                    End If
                End If
            Next

            ' Summary step: the patch counter label is hidden and the install icon shows success
            ' or error.
            Me.Invoke(dv, False, Patch_Txt)
            If Success Then
                Me.Invoke(db, Closing_Icon.InitialImage, "", Install_Icon)
            Else
                Me.Invoke(db, Closing_Icon.ErrorImage, "", Install_Icon)
            End If
            'Upgrade Database if DDL was installed and Patches downloaded.
            If Success Then Install_DDL()

            ' On success the Patches folder is emptied, which also deletes the RB_ backups. On
            ' failure Rollback_Changes copies every backup back.
            If Success Then
                Me.Invoke(dm, "All Patches Applied Successfully !", Color.Green)
                Empty_Folder(DataDir & "\Patches", "*.*")
            Else
                ' This also covers the other files applied earlier, since their backups share the
                ' same lists.
                If Rollback_Changes() Then
                    Me.Invoke(dm, "Error with Patching !  Original Files restored.", Color.Red)
                Else
                    Me.Invoke(dm, "Error with Patching, ROLLBACK NOT PERFORMED CORRECTLY  !", Color.Red)
                End If
            End If
        Else
            ' The other files failed; they were already rolled back inside
            ' Download_Install_Other_Files, and no patch was touched.
            Me.Invoke(dv, False, Patch_Txt)
            Me.Invoke(db, Closing_Icon.ErrorImage, "", Install_Icon)
            Me.Invoke(eb, "Error Installing Required Components")
            Debug("Error Installing Required Components")
        End If

        Me.Invoke(dv, True, ok_Button)
        ' Closing rule: with both boxes empty, the form closes after three seconds. With successes
        ' listed, Timer_Close counts down and hovering over the form stops it. With only errors,
        ' the form stays open for the OK button.
        If Error_Box.Items.Count = 0 And Success_Box.Items.Count = 0 Then
            System.Threading.Thread.Sleep(3000)
            Me.Invoke(dc) ' Closes Form1
        Else
            If Success_Box.Items.Count > 0 Then
                ' The handler is added at run time, so hovering cancels the countdown only once it
                ' has started.
                AddHandler Me.MouseHover, AddressOf Form1_MouseHover
                Me.Invoke(Sub() Timer_Close.Start())
            End If
        End If
    End Sub

    ''' <summary>
    ''' Installs the new DDL file only when it differs from the current one. Both files are read as
    ''' text, a missing file counts as empty, and a blank new file is never copied. A successful
    ''' copy sets Run_UAC_DB_UPd so that the upgrade program runs afterwards.
    ''' </summary>
    Sub Install_DDL()
        Dim Current_DDL As String = ""
        Dim New_DDL As String = ""

        Try
            Current_DDL = My.Computer.FileSystem.ReadAllText(DataDir & "\DISPDDL" & Old_Sqlite_DB_Ext)
        Catch ex As Exception
            Debug("Info - DISPDDL.DB3 not found in ProgramData\Zentaza.  Assuming Blank")
        End Try
        Try
            New_DDL = My.Computer.FileSystem.ReadAllText(DataDir & "\Patches\DISPDDL" & Old_Sqlite_DB_Ext)
        Catch ex As Exception
            Debug("Info - DISPDDL.DB3 not found in ProgramData\Zentaza\Patches.  Assuming Blank")
        End Try
        ' Example: if the current file is missing (empty) and the new one is non-blank, it is
        ' copied; if the two texts are identical, nothing happens.
        If Current_DDL <> New_DDL AndAlso New_DDL.Trim.Length > 0 Then ' apply changes
            Try
                ' Overwrites DataDir's copy. If this throws, Run_UAC_DB_UPd stays False and no
                ' upgrade runs.
                My.Computer.FileSystem.CopyFile(DataDir & "\Patches\DISPDDL" & Old_Sqlite_DB_Ext, DataDir & "\DISPDDL" & Old_Sqlite_DB_Ext, True)
                Debug("Successful Copy of DISPDDL" & Old_Sqlite_DB_Ext)
                Run_UAC_DB_UPd = True
            Catch ex As Exception
                Debug("Error Copying DDL")
                Debug("     Message = " & ex.Message)
                Me.Invoke(eb, "Error Copying DDL in ProgramData : " & ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs the upgrade program from ProgramDir with the argument DB_UPGRADE and polls once a
    ''' second until it exits, then marks the upgrade step done.
    ''' </summary>
    Sub Run_UAC_DB_Update()
        Dim p As System.Diagnostics.Process = New System.Diagnostics.Process
        ' The Replace keeps the path valid where the directory separator is not a backslash.
        p.StartInfo.FileName = (ProgramDir & "\UAC_Zentaza.exe").Replace("\", IO.Path.DirectorySeparatorChar)
        p.StartInfo.Arguments = "DB_UPGRADE"
        ' Shell execution is off and no window is created, so the upgrade runs hidden.
        p.StartInfo.RedirectStandardOutput = True
        p.StartInfo.UseShellExecute = False
        p.StartInfo.CreateNoWindow = True

        Try
            If My.Computer.FileSystem.FileExists(p.StartInfo.FileName) Then
                Debug("Starting DB Upgrade after patching")
                p.Start()
                ' Polling makes this call blocking, so Launch_Find_Success shows the OK button
                ' only after the upgrade has finished.
                Do While p.HasExited = False ' wait for the pross to end, then continute (synchronize)
                    Thread.Sleep(1000)
                Loop
                Me.Invoke(db, Closing_Icon.InitialImage, "", Upgrade_DB_Icon)
            Else
                ' A missing program or a failed start is reported in a message box rather than in
                ' Error_Box.
                MsgBox("Could not find the Program, please call Zentaza-USA Support")
            End If
        Catch ex As Exception
            MsgBox("Error Starting DB_Upgrade, please Start from the Zentaza-usa WebSite")
        End Try
    End Sub

    ''' <summary>
    ''' True only if File_Path resolves to something strictly inside Base_Folder. GetFullPath
    ''' collapses .. segments, and the base gets a trailing separator so a sibling folder sharing
    ''' the prefix does not match: C:\A\Patches does not contain C:\A\PatchesOld\x. The base folder
    ''' itself fails the length test, and any path that GetFullPath rejects returns False.
    ''' </summary>
    Private Function Is_Within_Folder(Base_Folder As String, File_Path As String) As Boolean
        Try
            Dim Base_Full As String = Path.GetFullPath(Base_Folder & "\")
            If Not Base_Full.EndsWith(Path.DirectorySeparatorChar.ToString) Then Base_Full &= Path.DirectorySeparatorChar
            Dim File_Full As String = Path.GetFullPath(File_Path)
            Return File_Full.StartsWith(Base_Full, StringComparison.OrdinalIgnoreCase) AndAlso File_Full.Length > Base_Full.Length
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Checks every path a patch entry will touch: the download, its .pdb, the RB_ backup, the
    ''' ProgramDir target, and the destination file and its .pdb. A Component or Extension
    ''' containing separators or .. therefore cannot point outside those folders.
    ''' </summary>
    Private Function Is_Valid_Patch_Name(Component As String, Extension As String, PatchNo As Integer) As Boolean
        Dim Patch_Folder As String = DataDir & "\Patches"
        Dim Dest_Folder As String = ProgramDir
        If Component.Contains("HL7") Then Dest_Folder = ProgramDir_HL7
        Return Is_Within_Folder(Patch_Folder, Patch_Folder & "\" & Component & "_" & PatchNo.ToString & "." & Extension) AndAlso
            Is_Within_Folder(Patch_Folder, Patch_Folder & "\" & Component & "_" & PatchNo.ToString & ".pdb") AndAlso
            Is_Within_Folder(Patch_Folder, Patch_Folder & "\RB_" & Component & "." & Extension) AndAlso
            Is_Within_Folder(ProgramDir, ProgramDir & "\" & Component & "." & Extension) AndAlso
            Is_Within_Folder(Dest_Folder, Dest_Folder & "\" & Component & "." & Extension) AndAlso
            Is_Within_Folder(Dest_Folder, Dest_Folder & "\" & Component & ".pdb")
    End Function

    ''' <summary>
    ''' Copies each RB_ backup over the file it came from, matched by index across Rollback_List and
    ''' Original_List. A failed restore is reported and makes the result False, but the remaining
    ''' entries are still tried.
    ''' </summary>
    Function Rollback_Changes() As Boolean
        Dim Success As Boolean = True

        For i = 0 To Rollback_List.Count - 1
            'move files from one folder to program destination.            
            Try
                ' Overwrite is True, so the backup replaces whatever the failed install left in
                ' place.
                My.Computer.FileSystem.CopyFile(Rollback_List(i), Original_List(i), True)
                Debug("Successful Rollback of " & Original_List(i))
                Me.Invoke(sb, "Rollback performed for : " & Original_List(i))
            Catch ex As Exception
                Me.Invoke(eb, "Rollback Failed for " & Original_List(i) & " : " & ex.Message)
                Debug("Error Rolling Back " & Original_List(i))
                Success = False
            End Try
        Next

        Return (Success)
    End Function

    ''' <summary>
    ''' Starts the main program minimized if it exists in ProgramDir; CloseMe calls this only after
    ''' a full process shutdown.
    ''' </summary>
    Sub ReLaunch()
        If My.Computer.FileSystem.FileExists(ProgramDir & "\DispBatch.exe") Then Shell((ProgramDir & "\DispBatch.exe").Replace("\", IO.Path.DirectorySeparatorChar), AppWinStyle.MinimizedFocus)
        Thread.Sleep(100)
    End Sub

    ''' <summary>
    ''' Deletes the files directly in Folder that match FileSearch. Each failed delete is skipped
    ''' and makes the result False.
    ''' </summary>
    Function Empty_Folder(Folder As String, Optional FileSearch As String = "*.*") As Boolean
        Dim Success As Boolean = True
        Dim f_List As ReadOnlyCollection(Of String)
        ' SearchTopLevelOnly leaves subfolders and their files untouched.
        f_List = My.Computer.FileSystem.GetFiles(Folder, FileIO.SearchOption.SearchTopLevelOnly, FileSearch)
        For i = 0 To f_List.Count - 1
            Try
                My.Computer.FileSystem.DeleteFile(f_List(i))
            Catch ex As Exception
                Success = False
            End Try
        Next
        Return (Success)
    End Function

    ''' <summary>
    ''' Kills every process whose name from Common.Non_SQL.Program_Name matches a rule of the suite,
    ''' then stops the suite's services. Only process kills affect the result; service errors are
    ''' swallowed. A True result also sets All_CLosed, which makes CloseMe restart the main program.
    ''' </summary>
    Function Kill_zentaza() As Boolean
        Me.Invoke(dv, True, Close_Txt)
        Dim AllProcess() As Process
        Dim Kill_Success As Boolean = True

        AllProcess = Process.GetProcesses()  'refresh the process collection
        For i = 0 To AllProcess.Length - 1
            ' Contains rules match a fragment anywhere in the upper-cased name; equality rules
            ' need the trimmed name to match exactly. The first matching rule wins.
            If Common.Non_SQL.Program_Name(AllProcess(i)).ToUpper.Contains("DISPBATCH") Then
                Try
                    AllProcess(i).Kill()
                Catch ex As Exception
                    Error_Box.Items.Add("Error Stopping Zentaza Process")
                    Kill_Success = False
                End Try
            ElseIf Common.Non_SQL.Program_Name(AllProcess(i)).ToUpper.Contains("ZENTAZACONFIG") Then
                Try
                    AllProcess(i).Kill()
                Catch ex As Exception
                    Error_Box.Items.Add("Error Stopping Zentaza Configuration Process")
                    Kill_Success = False
                End Try
            ElseIf Common.Non_SQL.Program_Name(AllProcess(i)).ToUpper.Contains("PATIENT PROFILE") Then
                Try
                    AllProcess(i).Kill()
                Catch ex As Exception
                    Error_Box.Items.Add("Error Stopping Zentaza Patient Profile Process")
                    Kill_Success = False
                End Try
            ElseIf Common.Non_SQL.Program_Name(AllProcess(i)).Trim.ToUpper = "ZENTAZA REPRINT" Then
                Try
                    AllProcess(i).Kill()
                Catch ex As Exception
                    Error_Box.Items.Add("Error Stopping Zentaza Reprint Process")
                    Kill_Success = False
                End Try
            ElseIf Common.Non_SQL.Program_Name(AllProcess(i)).Trim.ToUpper = "DRUG DATABASE" Then
                Try
                    AllProcess(i).Kill()
                Catch ex As Exception
                    Error_Box.Items.Add("Error Stopping Zentaza Drug Database Process")
                    Kill_Success = False
                End Try
            ElseIf Common.Non_SQL.Program_Name(AllProcess(i)).Trim.ToUpper = "RPTCONFIG" Then
                Try
                    AllProcess(i).Kill()
                Catch ex As Exception
                    Error_Box.Items.Add("Error Stopping Reporting Config Process")
                    Kill_Success = False
                End Try
            ElseIf Common.Non_SQL.Program_Name(AllProcess(i)).Trim.ToUpper = "VISUAL FILL BOARD" Then
                Try
                    AllProcess(i).Kill()
                Catch ex As Exception
                    Error_Box.Items.Add("Error Stopping Visual Fill Board Process")
                    Kill_Success = False
                End Try
            ElseIf Common.Non_SQL.Program_Name(AllProcess(i)).Trim.ToUpper = "PICK_TO_LIGHT" Then
                Try
                    AllProcess(i).Kill()
                Catch ex As Exception
                    Error_Box.Items.Add("Error Stopping Pick-To-Light Process")
                    Kill_Success = False
                End Try
            ElseIf Common.Non_SQL.Program_Name(AllProcess(i)).Trim.ToUpper = "SQL_EDITOR" Then
                Try
                    AllProcess(i).Kill()
                Catch ex As Exception
                    Error_Box.Items.Add("Error Stopping SQL Editor")
                    Kill_Success = False
                End Try
            ElseIf Common.Non_SQL.Program_Name(AllProcess(i)).Trim.ToUpper.Contains("ZENTAZA") And (Not Common.Non_SQL.Program_Name(AllProcess(i)).Trim.ToUpper.Contains("PATCHER")) And (Not Common.Non_SQL.Program_Name(AllProcess(i)).Trim.ToUpper.Contains("MANAGER")) Then
                Try
                    AllProcess(i).Kill()
                Catch ex As Exception
                    Error_Box.Items.Add("Error Stopping Zentaza Process")
                    Kill_Success = False
                End Try
            End If

        Next
        'Stop the main Zentaza Service
        Try
            ' If opening or stopping this service name throws, for example because the service is
            ' not installed, the alternative name is tried.
            Using srvController As New ServiceController("Zentaza_Service")
                ' Only running or starting services are stopped, and WaitForStatus without a
                ' timeout blocks until the service reports Stopped.
                If (srvController.Status.Equals(ServiceProcess.ServiceControllerStatus.Running) Or srvController.Status.Equals(ServiceProcess.ServiceControllerStatus.StartPending)) Then
                    srvController.Stop()
                    srvController.WaitForStatus(ServiceProcess.ServiceControllerStatus.Stopped)
                End If
            End Using

        Catch ex As Exception
            Try
                Using srvController As New ServiceController("ZentazaService")
                    If (srvController.Status.Equals(ServiceProcess.ServiceControllerStatus.Running) Or srvController.Status.Equals(ServiceProcess.ServiceControllerStatus.StartPending)) Then
                        srvController.Stop()
                        srvController.WaitForStatus(ServiceProcess.ServiceControllerStatus.Stopped)
                    End If
                End Using

            Catch ex3 As Exception
            End Try
        End Try

        'Stop Zentaza HL7 Service
        Try
            ' The HL7 service is stopped the same way; its absence or any failure is ignored.
            Using srvController As New ServiceController("Zentaza_HL7_Service")
                If (srvController.Status.Equals(ServiceProcess.ServiceControllerStatus.Running) Or srvController.Status.Equals(ServiceProcess.ServiceControllerStatus.StartPending)) Then
                    srvController.Stop()
                    srvController.WaitForStatus(ServiceProcess.ServiceControllerStatus.Stopped)
                End If
            End Using

        Catch ex2 As Exception
        End Try

        'Stop Zentaza HL7 socket Listener Service
        Try
            ' The socket listener service follows the same pattern.
            Using srvController As New ServiceController("Zentaza_HL7_Socket_Listener")
                If (srvController.Status.Equals(ServiceProcess.ServiceControllerStatus.Running) Or srvController.Status.Equals(ServiceProcess.ServiceControllerStatus.StartPending)) Then
                    srvController.Stop()
                    srvController.WaitForStatus(ServiceProcess.ServiceControllerStatus.Stopped)
                End If
            End Using

        Catch ex2 As Exception
        End Try


        If Kill_Success Then All_CLosed = True
        Return (Kill_Success)
    End Function

    ''' <summary>
    ''' True when a specific folder exists in the current user's profile under C:\Users; the result
    ''' is returned as an Object.
    ''' </summary>
    Function Is_Zentaza_Employee()
        'Test if the Zentaza Dropbox exists


        If My.Computer.FileSystem.DirectoryExists("C:\Users\" & System.Environment.UserName & "\Zentaza-usa DropBox") Then
            Return (True)
        Else
            Return (False)
        End If
    End Function

    ''' <summary>
    ''' Prepares the form: forces TLS 1.2 for web requests, hides every status control so steps
    ''' appear as they run, picks the download channel, makes sure DataDir\Patches exists and reads
    ''' the command-line arguments.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12


        Priv_Txt.Visible = True
        Priv_Icon.Visible = False
        Look_Patch_Icon.Visible = False
        Look_Patch_Txt.Visible = False
        Patch_Txt.Visible = False
        Closing_Icon.Visible = False
        Close_Txt.Visible = False
        Install_Icon.Visible = False
        Install_Txt.Visible = False
        Upgrade_DB_Icon.Visible = False
        Upgrade_DB_Txt.Visible = False
        ok_Button.Visible = False
        Label2.Visible = False
        Error_Box.Visible = False
        ProgressBar1.Visible = False
        SuccessFul_Update.Visible = False

        ' Switching the channel here means every URL built later uses Internal_Patches.
        If Is_Zentaza_Employee() = True Then
            Patch_Name = "Internal_Patches"
        End If

        'test if the subfolder for patches exists
        Try
            ' A failure to create the folder is ignored here; Can_Copy_To_Program_Folder then
            ' fails its write test.
            If My.Computer.FileSystem.DirectoryExists(DataDir & "\Patches") = False Then
                My.Computer.FileSystem.CreateDirectory(DataDir & "\Patches")
            End If

        Catch ex As Exception

        End Try

        ' Argument mapping: none gives WG1 and an empty disabled value; one argument sets only
        ' Comm_Method; two or more set both. A third argument also sets Zentaza_Interface.
        If My.Application.CommandLineArgs.Count >= 2 Then  'last parameter is for Zentaza - Direct to Patient 
            Comm_Method = My.Application.CommandLineArgs(0)
            Comm_Method_Disabled = My.Application.CommandLineArgs(1)
        ElseIf My.Application.CommandLineArgs.Count = 1 Then
            Comm_Method = My.Application.CommandLineArgs(0)
            Comm_Method_Disabled = ""
        Else
            Comm_Method = "WG1"
            Comm_Method_Disabled = ""
        End If
        If My.Application.CommandLineArgs.Count >= 3 Then
            Zentaza_Interface = My.Application.CommandLineArgs(2)
        End If

    End Sub

    ''' <summary>
    ''' Closes through CloseMe, so the main program is restarted when All_CLosed is set.
    ''' </summary>
    Private Sub ok_Button_Click(sender As Object, e As EventArgs) Handles ok_Button.Click
        Me.Invoke(dc)
    End Sub

    ''' <summary>
    ''' Lists the suite's processes in Running_Apps and, if any are found, shows the RunningApp
    ''' dialog modally before Kill_zentaza runs. Names containing VSHOST are skipped. Unlike
    ''' Kill_zentaza, the last rule does not exclude names containing MANAGER, so such processes are
    ''' listed but not killed.
    ''' </summary>
    Function Make_Sure_All_Apps_Closed() As Boolean
        'function to close all opened zentaza apps before downloading a patch.
        Dim AllProcess() As Process

        ' One variable is reused for every match; its fields are overwritten before each Add.
        Dim Running_Var As New Running_Process_Struc

        Running_Var.Running = True

        AllProcess = Process.GetProcesses()  'refresh the process collection
        For i = 0 To AllProcess.Length - 1
            If Not Common.Non_SQL.Program_Name(AllProcess(i)).ToUpper.Contains("VSHOST") Then
                If Common.Non_SQL.Program_Name(AllProcess(i)).ToUpper.Contains("DISPBATCH") Then
                    Running_Var.ProcessID = AllProcess(i).Id
                    Running_Var.Process_Name = "Zentaza Main Application"
                    Running_Apps.Add(Running_Var)
                ElseIf Common.Non_SQL.Program_Name(AllProcess(i)).ToUpper.Contains("ZENTAZACONFIG") Then
                    Running_Var.ProcessID = AllProcess(i).Id
                    Running_Var.Process_Name = "Zentaza Config"
                    Running_Apps.Add(Running_Var)
                ElseIf Common.Non_SQL.Program_Name(AllProcess(i)).ToUpper.Contains("PATIENT PROFILE") Then
                    Running_Var.ProcessID = AllProcess(i).Id
                    Running_Var.Process_Name = "Patient Profile"
                    Running_Apps.Add(Running_Var)
                ElseIf Common.Non_SQL.Program_Name(AllProcess(i)).Trim.ToUpper = "ZENTAZA REPRINT" Then
                    Running_Var.ProcessID = AllProcess(i).Id
                    Running_Var.Process_Name = "Zentaza Reprint"
                    Running_Apps.Add(Running_Var)
                ElseIf Common.Non_SQL.Program_Name(AllProcess(i)).Trim.ToUpper = "DRUG DATABASE" Then
                    Running_Var.ProcessID = AllProcess(i).Id
                    Running_Var.Process_Name = "Drug Database & Med Photos"
                    Running_Apps.Add(Running_Var)
                ElseIf Common.Non_SQL.Program_Name(AllProcess(i)).Trim.ToUpper = "RPTCONFIG" Then
                    Running_Var.ProcessID = AllProcess(i).Id
                    Running_Var.Process_Name = "Reporting Config"
                    Running_Apps.Add(Running_Var)
                ElseIf Common.Non_SQL.Program_Name(AllProcess(i)).Trim.ToUpper = "VISUAL FILL BOARD" Then
                    Running_Var.ProcessID = AllProcess(i).Id
                    Running_Var.Process_Name = "Visual Fill Board"
                    Running_Apps.Add(Running_Var)
                ElseIf Common.Non_SQL.Program_Name(AllProcess(i)).Trim.ToUpper = "PICK_TO_LIGHT" Then
                    Running_Var.ProcessID = AllProcess(i).Id
                    Running_Var.Process_Name = "Pick-To-Light"
                    Running_Apps.Add(Running_Var)
                ElseIf Common.Non_SQL.Program_Name(AllProcess(i)).Trim.ToUpper = "SQL_EDITOR" Then
                    Running_Var.ProcessID = AllProcess(i).Id
                    Running_Var.Process_Name = Common.Non_SQL.Program_Name(AllProcess(i))
                    Running_Apps.Add(Running_Var)
                ElseIf Common.Non_SQL.Program_Name(AllProcess(i)).Trim.ToUpper.Contains("ZENTAZA") And (Not Common.Non_SQL.Program_Name(AllProcess(i)).Trim.ToUpper.Contains("PATCHER")) Then
                    Running_Var.ProcessID = AllProcess(i).Id
                    Running_Var.Process_Name = Common.Non_SQL.Program_Name(AllProcess(i))
                    Running_Apps.Add(Running_Var)
                End If

            End If
        Next
        If Running_Apps.Count > 0 Then
            RunningApp.ShowDialog()
        End If

    End Function

    ''' <summary>
    ''' Checks write access before anything is downloaded. It removes leftover TEST.TXT files,
    ''' writes one in DataDir\Patches, copies it into ProgramDir and deletes that copy. Each step
    ''' runs only if the earlier ones worked; the privilege icon shows the result, and False also
    ''' shows "Missing Privileges".
    ''' </summary>
    Public Function Can_Copy_To_Program_Folder() As Boolean
        Dim Success As Boolean = True
        Dim path As String = DataDir & "\Patches\TEST.TXT"

        ' try deleting the file if it exists before we test our access
        If My.Computer.FileSystem.FileExists(path) Then
            Try
                My.Computer.FileSystem.DeleteFile(path)
                Debug("Success trying to copy file in Program Files Folder")
            Catch ex As Exception
                Success = False
                Debug("Failure trying to copy file in Program Files Folder")
            End Try
        End If
        ' test if we can DELETE a file in the Destination Folder.
        If Success AndAlso My.Computer.FileSystem.FileExists(ProgramDir & "\TEST.TXT") Then
            Try
                My.Computer.FileSystem.DeleteFile(ProgramDir & "\TEST.TXT")
            Catch ex As Exception
                Success = False
            End Try
        End If

        'test if we can create a file in the source folder.
        If Success Then
            Try
                ' False opens the file in overwrite mode, so a leftover file that could not be
                ' deleted does not block the write.
                Dim sw As StreamWriter = New StreamWriter(path, False)
                sw.WriteLine("Test")
                sw.Close() 'change to release memory asusall if disposable.. Clsote will dispose
                sw.Dispose()
                Debug("Success - Access to Patch Directory Valid !")
            Catch ex As Exception
                Debug("Access to Patch Directory NOT Valid")
                Success = False
            End Try
        End If

        'if we've gotten this far then we can copy the file.
        'test if we can copy to the desination folder
        If Success Then
            Try
                ' CopyFile without overwrite throws if the target exists, which is why the old
                ' ProgramDir test file is deleted first.
                My.Computer.FileSystem.CopyFile(path, ProgramDir & "\TEST.TXT")
                Debug("Success - Access to Program Files Directory Valid !")
            Catch ex As Exception
                Debug("Access to Program Files Directory NOT Valid")
                Success = False
            End Try
        End If

        'test if we can delete the destination file alerady created
        If Success Then
            Try
                My.Computer.FileSystem.DeleteFile(ProgramDir & "\TEST.TXT")
            Catch ex As Exception
                Success = False
            End Try
        End If
        If Success Then
            Me.Invoke(db, Closing_Icon.InitialImage, "", Priv_Icon)
        Else
            Me.Invoke(db, Closing_Icon.ErrorImage, "", Priv_Icon)
            Me.Invoke(dm, "Missing Privileges !", Color.Red)
        End If

        Return (Success)
    End Function

    ''' <summary>
    ''' Runs once: the timer disables itself, and the search starts only if the access check passed.
    ''' Otherwise the form stays open with the error shown.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        If Can_Copy_To_Program_Folder() = True Then
            Me.Invoke(dv, True, Look_Patch_Txt)
            Launch_Find_Patch_Thread()
        End If
    End Sub

    ''' <summary>
    ''' Runs on the UI thread through db. The progress bar is hidden whenever a step icon changes,
    ''' and the first error is selected so the list shows its top.
    ''' </summary>
    Private Sub SetButton(ICON As System.Drawing.Image, Text_Msg As String, Object_Icon As PictureBox)
        Object_Icon.Image = ICON
        Object_Icon.Visible = True
        ' Blank text only changes the icon, as in the success calls that pass an empty string.
        If Text_Msg.Trim.Length > 0 Then Error_Box.Items.Add(Text_Msg)
        If Error_Box.Items.Count > 0 Then
            Error_Box.Visible = True
            Error_Box.SelectedIndex = 0
        End If
        ProgressBar1.Visible = False
    End Sub

    ''' <summary>
    ''' Shows the final status line in the given colour, and shows Error_Box only when it has
    ''' entries.
    ''' </summary>
    Private Sub SetMsg(Text_Msg As String, Col As Color)
        SuccessFul_Update.Text = Text_Msg
        SuccessFul_Update.ForeColor = Col
        SuccessFul_Update.Visible = True
        If Error_Box.Items.Count > 0 Then
            Error_Box.Visible = True
            Error_Box.SelectedIndex = 0
        Else
            Error_Box.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Qty arrives as a whole percentage. An out-of-range value throws inside the Try and is
    ''' ignored.
    ''' </summary>
    Private Sub SetProgressBar(Qty As Integer)
        Try
            ProgressBar1.Value = Qty
            Doevents()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Obj is declared as Object, so VISIBLE is resolved at run time and works for any control
    ''' passed in.
    ''' </summary>
    Private Sub SetVisible(Vis As Boolean, Obj As Object)
        Obj.VISIBLE = Vis
        Doevents()
    End Sub

    ''' <summary>
    ''' Passing Nothing for the text changes only the visibility.
    ''' </summary>
    Private Sub SetLabel(Vis As Boolean, Lbl_Txt As String, Obj As Label)
        Obj.Visible = Vis
        If Lbl_Txt IsNot Nothing Then Obj.Text = Lbl_Txt
        Doevents()
    End Sub

    Private Sub SetErrorBox(Txt As String)
        Error_Box.Items.Add(Txt)
    End Sub

    ''' <summary>
    ''' Closes the form on the tenth tick after Timer_Close starts, unless a mouse hover stops it
    ''' first.
    ''' </summary>
    Private Sub Timer_Close_Tick(sender As Object, e As EventArgs) Handles Timer_Close.Tick
        Close_Count += 1
        If Close_Count = 10 Then
            Timer_Close.Stop()
            Me.Invoke(dc)
        End If
    End Sub

    ''' <summary>
    ''' Stops the countdown and shows OK so the user can read the results and close manually.
    ''' </summary>
    Private Sub Form1_MouseHover(sender As Object, e As EventArgs)
        Timer_Close.Stop()
        Me.Invoke(dv, True, ok_Button)


    End Sub

    ''' <summary>
    ''' Selecting index 0 keeps the first success line in view.
    ''' </summary>
    Private Sub SetSuccessBox(Txt As String)
        Success_Box.Items.Add(Txt)
        Success_Box.Visible = True
        Success_Box.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Restarts the main program only when Kill_zentaza closed everything, then closes the form.
    ''' End terminates the whole process, so no code after a dc call runs.
    ''' </summary>
    Private Sub CloseMe()
        If All_CLosed = True Then ReLaunch()
        Me.Close()
        End
    End Sub

End Class
