' Shows a dialog after an unhandled exception, writes a plain-text report of the exception and
' pharmacy details to the data directory, and, for some communication methods, sends the same
' details on a background thread. On load the report is written first, then either the send starts
' or the close button is unlocked. While sending, a timer counts ticks and unlocks closing after
' 30 ticks even if the send has not finished. The completion handler unlocks it sooner. Closing
' kills certain processes and ends the program.
Imports Common

Public Class Unhandled
    ''' <summary>
    ''' Must be set before the form loads. Load passes its stack trace without any guard.
    ''' </summary>
    Public Ex As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs
    ''' <summary>
    ''' Timer ticks counted since sending began. The close button is unlocked at 30.
    ''' </summary>
    Dim Wait_Time As Integer = 0
    Public WithEvents Thr As New Thread_Unhandled
    ''' <summary>
    ''' Holds a pharmacy number at first. Load turns it into an index into Pharm_Info.
    ''' </summary>
    Dim Store_No As Integer = 0

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim Proc As Process() = System.Diagnostics.Process.GetProcesses()
        For i As Integer = 0 To Proc.Length - 1
            ' Matching is case-insensitive because the name is upper-cased first. So "Display" and
            ' "disp" both match.
            If Proc(i).ProcessName.ToUpper.StartsWith("DISP") Then
                ' Failures are ignored, for example when the process has already exited or cannot
                ' be closed, so that one failure cannot stop the rest of the loop.
                Try
                    Proc(i).CloseMainWindow()
                    Proc(i).Kill()
                Catch killEx As Exception
                End Try
            End If
        Next
        ' Close ends the program here. Left to the run time, its exit after this window closes every
        ' form while the dialogs and menus below it are still running under Mono; they then touch the
        ' disposed forms, which raises the error (and this window, and its report) again.
        End
    End Sub

    Sub Create_Error_File()

        Dim fileReader As System.IO.StreamWriter
        ' Opening by path without append replaces any earlier report.
        fileReader = New System.IO.StreamWriter(SQL_Cls.DataDir & "\UNHANDLED.TXT")
        ' Guards the index, since Pharm_Info is read by position below.
        If Store_No < 0 Then
            Store_No = 0
        End If
        ' One guard covers the whole pharmacy block. A bad index or missing field drops the
        ' remaining pharmacy lines, and the rest of the report is still written.
        Try
            fileReader.WriteLine("Zentaza Unhandled : " & Config.Common.Pharm_Info(Store_No).Pharm_Name)
            fileReader.WriteLine("Pharmacy Name :  " & Config.Common.Pharm_Info(Store_No).Pharm_Name & vbCrLf)
            fileReader.WriteLine("Pharmacy Address: " & Config.Common.Pharm_Info(Store_No).Pharm_Adr1 & vbCrLf)
            If Config.Common.Pharm_Info(Store_No).Pharm_Adr2.Trim.Length > 0 Then
                fileReader.WriteLine("                  " & Config.Common.Pharm_Info(Store_No).Pharm_Adr2 & vbCrLf)
            End If
            fileReader.WriteLine("                " & Config.Common.Pharm_Info(Store_No).Pharm_City & "," & Config.Common.Pharm_Info(Store_No).Pharm_State & "," & Config.Common.Pharm_Info(Store_No).Pharm_Zip & vbCrLf)
            fileReader.WriteLine("Pharmacy Phone : " & Config.Common.Pharm_Info(Store_No).Pharm_Phone & vbCrLf & vbCrLf)
        Catch
        End Try

        fileReader.WriteLine("Zentaza Version : " & My.Application.Info.Version.ToString & " Rev." & System.Diagnostics.FileVersionInfo.GetVersionInfo(System.Windows.Forms.Application.ExecutablePath).FileMajorPart.ToString & vbCrLf & vbCrLf)
        fileReader.WriteLine("Pharmacy Interface Used : " & Config.Common.Interface_Name & vbCrLf & vbCrLf)

        ' Each field has its own guard, so a missing part skips only its own line. A null
        ' InnerException or TargetSite is the usual case.
        Try
            fileReader.WriteLine("Exception : " & Ex.Exception.Message & vbCrLf)
        Catch
        End Try

        Try
            fileReader.WriteLine("Inner Exception : " & Ex.Exception.InnerException.Message & vbCrLf)
        Catch
        End Try

        Try
            fileReader.WriteLine("Base Exception : " & Ex.Exception.GetBaseException().Message & vbCrLf)
        Catch
        End Try

        Try
            fileReader.WriteLine("Method : " & Ex.Exception.TargetSite.Name & vbCrLf & vbCrLf)
        Catch
        End Try
        Try
            fileReader.WriteLine("Stack : " & Ex.Exception.StackTrace & vbCrLf)
        Catch
        End Try

        fileReader.Close()
        fileReader.Dispose()

    End Sub

    Private Sub Unhandled_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = Common.Get_App_Icon(False)
        Me.ControlBox = True
        ' The timer stays off until sending starts. With no send, the close button is unlocked
        ' at once.
        Timer_File.Enabled = False
        OK_Button.Enabled = False

        ' Maps the stored pharmacy number to its position in the list. If several entries match,
        ' the last one wins. If none matches, Store_No keeps its old value.
        Dim Pharm_No As Integer = Store_No
        For i As Integer = 0 To Config.Common.Pharm_Info.Count - 1
            If Config.Common.Pharm_Info(i).Pharm_No = Pharm_No Then
                Store_No = i
            End If
        Next


        ' The report is written before any send, so it exists even if sending never finishes.
        Call Create_Error_File()
        ' Only methods starting with "W" or "S" send the details. Any other method unlocks closing
        ' at once.
        If Config.Common.Comm_Method.StartsWith("W") Or Config.Common.Comm_Method.StartsWith("S") Then
            Timer_File.Start()
            ' The handler is added here, so Thread_Completed runs when the send finishes.
            AddHandler Thr.Thread_Completed, AddressOf Thread_Completed
            Dim Exc_Message As String
            Dim InExc_Message As String
            Dim BaseExc_Message As String
            Dim methodMessage As String
            Try
                If Ex.Exception.Message Is Nothing Then
                    Exc_Message = ""
                Else
                    Exc_Message = Ex.Exception.Message
                End If
            Catch
                Exc_Message = ""
            End Try

            Try
                If Ex.Exception.InnerException.Message Is Nothing Then
                    InExc_Message = ""
                Else
                    InExc_Message = Ex.Exception.InnerException.Message
                End If
            Catch
                InExc_Message = ""
            End Try

            Try
                If Ex.Exception.GetBaseException().Message Is Nothing Then
                    BaseExc_Message = ""
                Else
                    BaseExc_Message = Ex.Exception.GetBaseException().Message
                End If

            Catch
                BaseExc_Message = ""
            End Try
            Try
                If Ex.Exception.TargetSite.Name Is Nothing Then
                    methodMessage = ""
                Else
                    methodMessage = Ex.Exception.TargetSite.Name
                End If
            Catch
                methodMessage = ""
            End Try


            ' With no inner exception, GetBaseException returns the exception itself, so both
            ' messages are the same text. The base message is blanked so it is not sent twice.
            If Exc_Message = BaseExc_Message Then
                BaseExc_Message = ""
            End If
            Thr.Send_Unhandled("TelbeTo", Exc_Message, "", InExc_Message, BaseExc_Message, methodMessage, Ex.Exception.StackTrace)

        Else
            OK_Button.Enabled = True
        End If
    End Sub

#Region " Timer and Async Message"
    Private Sub Timer_File_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_File.Tick

        Wait_Time += 1
        ' Adds one dot per tick as a progress sign.
        Wait_Label.Text &= "."
        ' Unlocks closing after 30 ticks without waiting for the send to complete.
        If Wait_Time >= 30 Then
            OK_Button.Enabled = True
            Wait_Label.Text = ""
            Wait_Label.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Does the same as Thread_Completed, with the signature of an async-completed handler.
    ''' </summary>
    Sub Async_Message_Completed(ByVal Sender As Object, ByVal e As ComponentModel.AsyncCompletedEventArgs)
        Timer_File.Enabled = False
        Wait_Label.Visible = False
        OK_Button.Enabled = True
        Wait_Label.Text = ""
    End Sub

    Public Sub Thread_Completed()

        ' Stopping the timer first keeps a later tick from changing the label after the send has
        ' finished.
        Timer_File.Enabled = False
        Wait_Label.Visible = False
        OK_Button.Enabled = True
        Wait_Label.Text = ""

    End Sub
#End Region

End Class
