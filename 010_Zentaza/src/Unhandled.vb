' Shows an error dialog after an unhandled exception. On Load it reloads common configuration,
' picks the active store's record and writes an UNHANDLED.TXT report to the data directory. On
' Shown it starts a wait timer and, for communication methods starting with W or S, passes the
' exception details to the worker object Thr under a 15-second cancellation token. The first of
' these events reveals and enables OK through ShowOkAndStopTimer on the UI thread: the worker's
' completion event, the fifteenth timer tick, cancellation, or a failure. OK tries to kill
' processes whose main module lies under the program directory, then closes the dialog.
Imports System.IO
Imports System.Threading

Public Class Unhandled
    ''' <summary>
    ''' May be Nothing. The report then omits its exception section, and the send uses empty strings
    ''' for every detail.
    ''' </summary>
    Public Ex As Exception

    ''' <summary>
    ''' Counts timer ticks since Shown. At 15, OK is shown even if the send has not finished.
    ''' </summary>
    Private Wait_Time As Integer = 0

    Private WithEvents Thr As New Thread_Unhandled

    ''' <summary>
    ''' Index into Pharm_Info of the active store, chosen in Load. It stays 0 when no entry matches.
    ''' </summary>
    Dim Store_No As Integer = 0

    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click

        Dim procs() As System.Diagnostics.Process = System.Diagnostics.Process.GetProcesses
        Dim i As Integer
        For i = 0 To procs.Length - 1
            Try
                ' Reading MainModule can throw for processes that deny access or have exited. The
                ' outer Try skips those, and the inner Try ignores failures to close or kill.
                If procs(i).MainModule.FileName.StartsWith(Global.Common.SQL_Cls.ProgramDir) Then
                    Try
                        procs(i).CloseMainWindow()
                        procs(i).Kill()
                    Catch ex As Exception

                    End Try
                End If
            Catch ex As Exception
            End Try
        Next i


        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Create_Error_File()

        ' The file is opened with append False, so each load overwrites the previous report.
        Dim Out_File_Path As String = IO.Path.Combine(Global.Common.SQL_Cls.DataDir, "UNHANDLED.TXT")

        ' Any failure while writing the report is swallowed, so the dialog still loads.
        Try

            Using ErrLog As StreamWriter = New StreamWriter(Out_File_Path, False)

                ' Relies on Store_No, which Load sets before calling this method.
                Dim Local_Pharm As Global.Common.Non_SQL.Pharmacy_Struc = Medinfo_Module.Config.Common.Pharm_Info(Store_No)

                ErrLog.WriteLine("Zentaza Unhandled : " + Local_Pharm.Pharm_Name)
                ErrLog.WriteLine("Pharmacy Name :  " + Local_Pharm.Pharm_Name + vbCrLf)
                ErrLog.WriteLine("Pharmacy Address: " + Local_Pharm.Pharm_Adr1 + vbCrLf)
                ' A Nothing second address line makes the comparison Nothing, which If treats as
                ' false, so the line is skipped.
                If Local_Pharm.Pharm_Adr2?.Trim.Length > 0 Then
                    ErrLog.WriteLine("                  " + Local_Pharm.Pharm_Adr2 + vbCrLf)
                End If


                ErrLog.WriteLine("                " + Local_Pharm.Pharm_City + "," + Local_Pharm.Pharm_State + "," + Local_Pharm.Pharm_Zip + vbCrLf)

                ErrLog.WriteLine("Pharmacy Phone : " + Local_Pharm.Pharm_Phone + vbCrLf + vbCrLf)

                ErrLog.WriteLine("Zentaza Version : " + My.Application.Info.Version.ToString + " Rev." + FileVersionInfo.GetVersionInfo(Application.ExecutablePath).FileMajorPart.ToString + vbCrLf + vbCrLf)
                ErrLog.WriteLine("Pharmacy Interface Used : " + Medinfo_Module.Config.Common.Interface_Name + vbCrLf + vbCrLf)

                If Not Ex Is Nothing Then

                    ErrLog.WriteLine("Exception : " + Ex.Message + vbCrLf)
                    If Not Ex.InnerException Is Nothing Then
                        ErrLog.WriteLine("Inner Exception : " + Ex.InnerException.Message + vbCrLf)
                    End If

                    Dim RootEx As Exception

                    ' GetBaseException returns the innermost exception, or Ex itself when there is
                    ' no inner exception.
                    RootEx = Ex.GetBaseException()

                    If Not RootEx Is Nothing Then

                        ErrLog.WriteLine("Base Exception : " + RootEx.Message + vbCrLf)

                    End If


                    If Not Ex.TargetSite Is Nothing Then
                        ErrLog.WriteLine("Method : " + Ex.TargetSite.Name + vbCrLf + vbCrLf)

                    End If

                    If Not Ex.StackTrace Is Nothing Then
                        ErrLog.WriteLine("Stack : " + Ex.StackTrace + vbCrLf)
                    End If

                End If

            End Using

        Catch ex As Exception

        End Try

    End Sub

    Private Sub Unhandled_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Icon = Medinfo_Module.Common.Get_App_Icon(False)
        Me.TopMost = True
        Timer_File.Enabled = False
        OK_Button.Enabled = False
        ' Fills Config.Common before the patch list, store list and communication method are read.
        Medinfo_Module.Common.Exec_Load_Common_Config(Medinfo_Module.Config.Common, -1)

        ' Case-insensitive check for this assembly's name anywhere in the patch list.
        If Medinfo_Module.Config.Common.Patches_Info.ToUpper.Contains(My.Application.Info.AssemblyName.ToUpper) Then
            Patch_Lbl1.Visible = True
            Patch_Lbl2.Visible = True
            Patch_Button.Visible = True
        Else
            Patch_Lbl1.Visible = False
            Patch_Lbl2.Text = "No Patches are available for this Software currently"
            Patch_Lbl2.Visible = True
            Patch_Button.Visible = False
        End If

        Dim i As Integer

        Store_No = 0
        ' When several entries match, the last one wins. For example, matches at 1 and 3 leave
        ' Store_No = 3.
        For i = 0 To Medinfo_Module.Config.Common.Pharm_Info.Count - 1
            If Medinfo_Module.Config.Common.Pharm_Info(i).Pharm_No = Medinfo_Module.Config.Common.Active_Store Then
                Store_No = i
            End If
        Next i


        Create_Error_File()


    End Sub

    Private Sub OnUI(action As System.Action)
        ' Before the handle exists, or when already on the UI thread, the action runs
        ' synchronously on the caller.
        If Me.IsHandleCreated AndAlso Me.InvokeRequired Then
            Me.BeginInvoke(action)  ' always async on UI thread
        Else
            action.Invoke()         ' already on UI (disposal)
        End If
    End Sub

    Private Function SendUnhandledAsync(dispBatch As String,
    m1 As String, mX As String, m2 As String, m3 As String,
    m4 As String, m5 As String,
    ct As System.Threading.CancellationToken) As System.Threading.Tasks.Task

        ' The task is completed only by the cancellation callback or the synchronous-failure
        ' catch. Interlocked.Exchange on completed lets only the first of these remove the handler
        ' and settle the task.
        Dim tcs As New System.Threading.Tasks.TaskCompletionSource(Of Object)()
        Dim completed As Integer = 0

        ' Subscribe with a NAMED handler we can remove later
        AddHandler Thr.Thread_Completed, AddressOf Thread_Completed_Sub

        ' Cancellation -> make task finish and unsubscribe
        Dim reg As CancellationTokenRegistration =
        ct.Register(Sub()
                        If System.Threading.Interlocked.Exchange(completed, 1) = 0 Then
                            RemoveHandler Thr.Thread_Completed, AddressOf Thread_Completed_Sub
                            tcs.TrySetCanceled()
                        End If
                    End Sub)

        Try
            ' The third detail argument is passed as a literal empty string.
            Thr.Send_Unhandled(dispBatch, m1, "", m2, m3, m4, m5)
        Catch ex As Exception
            ' Ensure no dangling subscription if sync path fails
            If System.Threading.Interlocked.Exchange(completed, 1) = 0 Then
                RemoveHandler Thr.Thread_Completed, AddressOf Thread_Completed_Sub
                reg.Dispose()
                tcs.TrySetException(ex)
            End If
        End Try

        ' When completion or cancellation happens, cleanup
        tcs.Task.ContinueWith(
        Sub(t)
            reg.Dispose()
        End Sub, System.Threading.Tasks.TaskScheduler.Default)

        Return tcs.Task
    End Function


    ''' <summary>
    ''' Attached to Thr.Thread_Completed by AddHandler during a send. It may run on the worker
    ''' thread, so it goes through OnUI.
    ''' </summary>
    Public Sub Thread_Completed_Sub()
        ShowOkAndStopTimer()
    End Sub

    Private Sub ShowOkAndStopTimer()
        ' ensure UI-thread (BeginInvoke semantics)
        OnUI(Sub()
                 ' Repeated calls leave the same state, so several completion paths firing
                 ' together is harmless.
                 Timer_File.Stop()
                 Wait_Label.Visible = False
                 OK_Button.Visible = True
                 OK_Button.Enabled = True
             End Sub)
    End Sub

    Private Sub Timer_File_Tick(sender As Object, e As EventArgs) Handles Timer_File.Tick
        Wait_Time += 1
        ' Each tick adds a dot. On the 15th tick Wait_Time reaches 15 and OK is revealed.
        Wait_Label.Text &= "."

        If Wait_Time >= 15 Then
            ShowOkAndStopTimer()

        End If
    End Sub
    ''' <summary>
    ''' Same effect as Thread_Completed_Sub, for callers that use this name.
    ''' </summary>
    Public Sub Thread_Completed()


        ShowOkAndStopTimer()

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Patch_Button.Click

        Dim procInfo As New ProcessStartInfo
        procInfo.UseShellExecute = True
        ' Built with a backslash, which is then replaced by the platform separator.
        procInfo.FileName = (Global.Common.SQL_Cls.ProgramDir + "\PriveRel.exe").Replace("\", IO.Path.DirectorySeparatorChar)

        procInfo.WindowStyle = ProcessWindowStyle.Normal
        ' The runas verb requests elevation through the shell, which requires UseShellExecute
        ' True.
        procInfo.Verb = "runas"
        procInfo.Arguments = ""
        Dim myProcess As New Process

        Try
            System.Diagnostics.Process.Start(procInfo)
        Catch ex As Exception
            MsgBox("Could Not find the Patcher Program")
        End Try


        myProcess.Dispose()


        ' After launching the patcher, reuses the OK handler to kill program processes and close
        ' the dialog.
        OK_Button_Click(sender, e)

    End Sub

    ''' <summary>
    ''' Async Sub: every exception from the await is caught below, so none escapes to the message
    ''' loop.
    ''' </summary>
    Private Async Sub Unhandled_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Wait_Time = 0
        Timer_File.Start()


        ' nothing to send for other communication methods
        If Not (Medinfo_Module.Config.Common.Comm_Method.StartsWith("W") _
            OrElse Medinfo_Module.Config.Common.Comm_Method.StartsWith("S")) Then
            ShowOkAndStopTimer()
            Exit Sub
        End If

        Dim m1 = If(Ex?.Message, "")
        Dim m2 = If(Ex?.InnerException?.Message, "")
        Dim m3 = If(Ex?.GetBaseException()?.Message, "")
        Dim m4 = If(Ex?.TargetSite?.Name, "")
        Dim m5 = If(Ex?.StackTrace?.ToString(), "")

        ' Without an inner exception the base message duplicates the outer one, so it is blanked.
        ' For example, a lone exception gives m1 = m3.
        If m1 = m3 Then
            m3 = ""
        End If

        ' This 15-second limit matches the timer's 15-tick cutoff when ticks are one second apart.
        Using cts As New System.Threading.CancellationTokenSource(TimeSpan.FromSeconds(15))
            Try
                ' Success, cancellation and any other failure all end by revealing OK.
                Await SendUnhandledAsync("DispBatch", m1, "", m2, m3, m4, m5, cts.Token)
                ShowOkAndStopTimer()
            Catch __ As TaskCanceledException
                ShowOkAndStopTimer()
            Catch __ As Exception
                ShowOkAndStopTimer()
            End Try
        End Using
    End Sub

End Class
