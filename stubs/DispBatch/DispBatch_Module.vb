' STAND-IN for DispBatch.exe, the suite's printing program (not in these files).
' It takes the job files that Reprint, TelbeTo, Drug Database, Patient Profile and RptConfig write into DataDir
' (DISPMANUAL, DSPREPRINT, DSPORIG, CFGPREVIEW, ZENTAZA_MVR, ZENTAZA_MDC, DSPCALENDAR, DISP_SNLIST, HDR2FILE),
' records each one in DataDir\DISPBATCH_PRINTED.LOG instead of printing it, and deletes it so the next job may go.
' A configuration preview (CFGPREVIEW) gets the hand-off the callers wait for: PREVIEW_ON appears while the
' "preview" is open and goes away when it is done. Runs until stopped; "--once" handles what is there and ends.
' An argument that is not an option names the data folder (default: SQL_Cls.DataDir).
Imports System.IO
Imports System.Threading

Module DispBatch_Module

    ReadOnly Job_Prefixes As String() = {"DISPMANUAL", "DSPREPRINT", "DSPORIG", "CFGPREVIEW", "ZENTAZA_MVR", "ZENTAZA_MDC", "DSPCALENDAR", "DISP_SNLIST", "HDR2FILE"}

    Sub Main(ByVal Args As String())
        Dim Data_Dir As String = If(Args.FirstOrDefault(Function(A) Not A.StartsWith("--")), Common.SQL_Cls.DataDir).Replace("\", "/")
        Dim Preview_Seconds As Integer = 2
        Do
            If Directory.Exists(Data_Dir) Then
                For Each Job_File As String In Directory.GetFiles(Data_Dir)
                    Dim Name As String = Path.GetFileName(Job_File).ToUpper
                    If Name.EndsWith(".TXT") AndAlso Job_Prefixes.Any(Function(P) Name.StartsWith(P)) Then Print_Job(Data_Dir, Job_File, Name, Preview_Seconds)
                Next
            End If
            If Args.Contains("--once") Then Exit Do
            Thread.Sleep(500)
        Loop
    End Sub

    Sub Print_Job(ByVal Data_Dir As String, ByVal Job_File As String, ByVal Name As String, ByVal Preview_Seconds As Integer)
        Dim Content As String
        Try
            ' A job is read once it is complete: the writer makes the file empty and then fills it,
            ' so an empty file or one whose size still changes is left for the next pass.
            Dim Size As Long = New FileInfo(Job_File).Length
            Thread.Sleep(300)
            If Size = 0 OrElse New FileInfo(Job_File).Length <> Size Then Return
            Content = File.ReadAllText(Job_File)
        Catch ex As IOException
            Return ' still being written: next pass
        End Try
        File.AppendAllText(Path.Combine(Data_Dir, "DISPBATCH_PRINTED.LOG"), "=== " & Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & Name & vbLf & Content & vbLf)
        If Name.StartsWith("CFGPREVIEW") Then
            Dim Preview_On As String = Path.Combine(Data_Dir, "PREVIEW_ON" & Path.GetFileName(Job_File).Substring("CFGPREVIEW".Length))
            File.WriteAllText(Preview_On, "")
            File.Delete(Job_File)
            Thread.Sleep(Preview_Seconds * 1000)
            File.Delete(Preview_On)
        Else
            File.Delete(Job_File)
        End If
        Console.WriteLine("Printed " & Name)
    End Sub

End Module
