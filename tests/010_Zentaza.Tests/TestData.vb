Imports System.IO
Imports System.Net
Imports System.Text
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Each test gets its own DataDir, its databases built through the code's own schema path from the
' shipped DISPDDL.DB3, and the Public user the program logs on with when security is off.
Public Module TestData
    Public Const Server_Port As Integer = 18010

    Public ReadOnly Property Form As MedInfo
        Get
            Return Global.Zentaza.My.MyProject.Forms.MedInfo
        End Get
    End Property

    Public Sub New_DataDir()
        Dim Dir As String = Path.Combine(Path.GetTempPath(), "zentaza010_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Dir)
        Global.Common.SQL_Cls.DataDir = Dir
        Dim Build As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Do Until File.Exists(Path.Combine(Build.FullName, "build", "DISPDDL.DB3"))
            Build = Build.Parent
        Loop
        File.Copy(Path.Combine(Build.FullName, "build", "DISPDDL.DB3"), Path.Combine(Dir, "DISPDDL.DB3"))
        Dim Cmn As New Global.Common.SQL_Cls(Nothing)
        Cmn.Validate_SQlite_Config_DB()
        Cmn.Validate_SQlite_Database(Cmn.Drug_DataBase)
        Cmn.Validate_SQlite_Database(Cmn.History_DataBase)
        Cmn.Validate_SQlite_Database(Cmn.Pill_Photo_DataBase)
        Exec(Global.Common.SQL_Cls.SECURITY_DB, "INSERT INTO USERS (USER_ID, LOGON_USER_ID, USER_NAME, PASSWORD) VALUES (3,'Public','Public','Public')")
    End Sub

    ' Data folder ready and the program's start form opened.
    Public Sub Start(Optional New_Data As Boolean = True)
        If New_Data Then New_DataDir()
        If Form.Visible Then Form.Close()
        Form.Show()
    End Sub

    Public Sub Add_NDC(NDC As String, Name As String, Desc As String, Optional Custom1 As String = "")
        Exec(Medinfo_Module.Common.Drug_DataBase, "INSERT INTO NDC (NDC_NO, DRUG_NAME, DRUG_FORM, DRUG_DESC, DRUG_BATCH, DRUG_EXPIRY, SIDE_EFFECTS, LAST_UPDT, BRAND_NAME, GENERIC_NAME, DRUG_MFG, SPC_PROCESS, SOURCE, CSA_SCHEDULE, HD_GROUP, IMPRINT, CAUTION, MATCH11, ACTIVE, PHOTO_ID, MANUAL_STATUS) " &
             "VALUES ('" & NDC & "', '" & Name & "', 'TAB', '" & Desc & "', 'B1', '12/2027', '', '2026-01-01 00:00:00', 'BRAND', 'GENERIC', 'MFG', 'STD', 'F', '2', 'N', 'IMP', '', 'N', 'T', 0, '')")
        If Custom1 <> "" Then Exec(Medinfo_Module.Common.Drug_DataBase, "INSERT INTO CUSTOM (NDC_NO, CUSTOM1, CUSTOM2, CUSTOM3) VALUES ('" & NDC & "', '" & Custom1 & "', '', '')")
    End Sub

    ' Message boxes the program shows while Answer_Boxes runs are read and answered with Answer; a
    ' WinForms timer ticks inside the box's own modal loop.
    Public Boxes As New List(Of String)
    Public Function Answer_Boxes(Optional Answer As DialogResult = DialogResult.OK) As Timer
        Boxes.Clear()
        Dim T As New Timer With {.Interval = 100}
        AddHandler T.Tick, Sub()
                               For Each F As Form In Application.OpenForms.Cast(Of Form).ToList
                                   If F.GetType.Name <> "MessageBoxForm" Then Continue For
                                   Dim Msg = F.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                   Boxes.Add(If(Msg Is Nothing, F.Text, CStr(Msg.GetValue(F))))
                                   F.DialogResult = Answer
                               Next
                           End Sub
        T.Start()
        Return T
    End Function

    ' Runs Act once on the first open form of type T (a dialog the program creates and shows
    ' modally); the timer ticks inside the dialog's modal loop.
    Public Function On_Form(Of T As Form)(Act As Action(Of T)) As Timer
        Dim Tmr As New Timer With {.Interval = 100}
        AddHandler Tmr.Tick, Sub()
                                 Dim F = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(X) X.Visible)
                                 If F Is Nothing Then Exit Sub
                                 Tmr.Stop()
                                 Act(F)
                             End Sub
        Tmr.Start()
        Return Tmr
    End Function

    Public Sub Exec(Db As String, Sql As String)
        Dim Cn As New Global.Common.SQL_Cls.SQL_Connectors(1)
        Assert.True(Medinfo_Module.Common.OpenConnection2(Cn.Conn, Db, True, True))
        Cn.Cmd.CommandText = Sql
        Cn.Cmd.ExecuteNonQuery()
        Cn.Conn.Close()
        Cn.Dispose()
    End Sub

    Public Function Query(Db As String, Sql As String) As List(Of String)
        Dim Cn As New Global.Common.SQL_Cls.SQL_Connectors(1)
        Dim Rows As New List(Of String)
        Assert.True(Medinfo_Module.Common.OpenConnection2(Cn.Conn, Db, True, True))
        Cn.Cmd.CommandText = Sql
        Cn.Rdr = Cn.Cmd.ExecuteReader
        While Cn.Rdr.Read
            Rows.Add(String.Join("|", Enumerable.Range(0, Cn.Rdr.FieldCount).Select(Function(I) Cn.Rdr(I).ToString)))
        End While
        Cn.Rdr.Close()
        Cn.Conn.Close()
        Cn.Dispose()
        Return Rows
    End Function

    ' Answers RxNav requests on this machine with the XML of Answers (keyed by path after the host
    ' name); any other path gets 404. Posts (the web service's messages) are kept in Posted. One
    ' listener serves the whole run.
    Public Posted As New List(Of String)
    Private Listener As HttpListener
    Private Current_Answers As New Dictionary(Of String, String)
    Public Sub RxNav_Answers(Answers As Dictionary(Of String, String))
        Current_Answers = Answers
        If Listener IsNot Nothing Then Exit Sub
        Listener = New HttpListener
        Listener.Prefixes.Add("http://127.0.0.1:" & Server_Port.ToString & "/")
        Listener.Start()
        Dim T As New Threading.Thread(Sub()
                                          Do
                                              Dim Ctx = Listener.GetContext()
                                              Dim Key As String = Ctx.Request.Url.AbsolutePath.Replace("/rxnav.nlm.nih.gov/REST/", "")
                                              If Ctx.Request.HttpMethod = "POST" Then
                                                  SyncLock Posted
                                                      Posted.Add(New IO.StreamReader(Ctx.Request.InputStream).ReadToEnd())
                                                  End SyncLock
                                              ElseIf Current_Answers.ContainsKey(Key) Then
                                                  Dim Body As Byte() = Encoding.UTF8.GetBytes(Current_Answers(Key))
                                                  Ctx.Response.ContentType = "application/xml"
                                                  Ctx.Response.OutputStream.Write(Body, 0, Body.Length)
                                              Else
                                                  Ctx.Response.StatusCode = 404
                                              End If
                                              Ctx.Response.Close()
                                          Loop
                                      End Sub) With {.IsBackground = True}
        T.Start()
    End Sub
End Module
