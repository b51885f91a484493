' Drives the installation and upkeep forms against a fresh data folder from Stub_Server. A shared
' 300 ms timer answers whatever dialog the code under test opens, as a user would. Tests cover a
' full install on a folder without DISPCFG.DB3, saving pharmacy details, the database-only update,
' backup settings, moving old history to the archive, and birth-date resets. Query reads single
' values back to check what was stored. Each test owns its server and timer, and Dispose releases
' both.
Imports System.IO
Imports Xunit

Public Class UAC_Tests
    Implements IDisposable
    Private ReadOnly Srv As New Stub_Server
    ''' <summary>
    ''' A Windows Forms timer ticks only while this thread handles messages, so answers come only
    ''' during waits and modal loops.
    ''' </summary>
    Private ReadOnly Answer As New Timer With {.Interval = 300}
    ''' <summary>
    ''' Counts the message boxes answered; the full install expects exactly one.
    ''' </summary>
    Private Boxes As Integer = 0

    Public Sub New()
        AddHandler Answer.Tick, AddressOf Answer_Dialogs
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Answer.Dispose()
        Srv.Dispose()
    End Sub

    ' Answers the dialogs that the installation opens, as a user would.
    Private Sub Answer_Dialogs(sender As Object, e As EventArgs)
        ' The list is copied first because pressing buttons closes forms and changes OpenForms
        ' during the loop.
        For Each Dlg As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible).ToList
            If TypeOf Dlg Is Basic_Config Then
                With DirectCast(Dlg, Basic_Config)
                    .Dflt_ph_name.Text = "Main Street Pharmacy"
                    .Dflt_Ph_Adr1.Text = "12 Main Street"
                    .Dflt_ph_City.Text = "Springfield"
                    .Dflt_Ph_State.SelectedIndex = 5
                    .Dflt_ph_Zip.Text = "12345"
                    .Dflt_Ph_Phone.Text = "5551234567"
                    .Dflt_Ph_Email.Text = "rx@mainstreet.example"
                    .Pharmacist.Text = "Jane Doe"
                    .Pharm_NPI.Text = "1234567890"
                    ' Pressing Button1 after filling every field is what stores them; the pharmacy
                    ' test checks the stored values.
                    .Button1.PerformClick()
                End With
            ElseIf TypeOf Dlg Is Backup_Setup AndAlso DirectCast(Dlg, Backup_Setup).Backup_Folder.Text <> Path.Combine(Srv.Root, "backups") Then
                DirectCast(Dlg, Backup_Setup).Backup_Folder.Text = Path.Combine(Srv.Root, "backups")
                ' The click is posted so a later tick can find that box by its class name and
                ' count it.
                Dlg.BeginInvoke(New Action(AddressOf DirectCast(Dlg, Backup_Setup).OK_Button.PerformClick))  ' its message box opens outside this tick
            ElseIf Dlg.GetType.Name = "MessageBoxForm" Then                      ' "Task Scheduler Not Updated ..."
                Boxes += 1
                Dlg.Controls.OfType(Of Button).First(Function(B) B.Text = "OK").PerformClick()
            ElseIf TypeOf Dlg Is Refresh_DB Then
                ' Cancel is pressed here, so the install goes on without this form's work.
                DirectCast(Dlg, Refresh_DB).Cancel_Button.PerformClick()
            ElseIf TypeOf Dlg Is Reset_BirthDate Then
                ' Every listed patient is ticked before OK, so the reset applies to all of them.
                DirectCast(Dlg, Reset_BirthDate).SelectAll_Btn.PerformClick()
                DirectCast(Dlg, Reset_BirthDate).OK_Button.PerformClick()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same reading helper as the program's, through UAC_Module.Common, returning the first column
    ''' of the first row.
    ''' </summary>
    Private Function Query(DB As String, Sql As String) As Object
        Dim Cn As New Global.Common.SQL_Cls.SQL_Connectors(1)
        Assert.True(UAC_Module.Common.OpenConnection2(Cn.Conn, DB, True, True))
        Cn.Cmd.CommandText = Sql
        Query = Cn.Cmd.ExecuteScalar()
        Cn.Conn.Close()
    End Function

    <Fact>
    Public Sub Installation_Tasks_Run_On_An_Empty_Data_Folder()
        Srv.New_DataDir()
        ' With DISPCFG.DB3 removed, the install must create it again; the file loop checks that it
        ' does.
        File.Delete(Path.Combine(Global.Common.SQL_Cls.DataDir, "DISPCFG.DB3"))
        UAC_Module.Cmn_NonSQL = New Global.Common.Non_SQL                         ' relay addresses of this test's stand-in, as at a start
        Answer.Start()
        Dim F As New Form1
        F.Show()
        ' The form counts as finished when it has closed itself or its Button1 is enabled again.
        Assert.True(Stub_Server.Wait_For(Function() F.IsDisposed OrElse F.Button1.Enabled, 180))
        Answer.Stop()
        For Each DB As String In {"DISPCFG", "DISPSECU", "DISPSTATS", "ZENTAZA", "ZENTAZAHIST", "ZENTAZASA", "ZENTAZAARCH", "PILL_PHOTOS", "MAN_PHOTOS"}
            Assert.True(File.Exists(Path.Combine(Global.Common.SQL_Cls.DataDir, DB & ".DB3")), DB)
        Next
        Assert.Equal("Main Street Pharmacy", Query("DISPCFG", "SELECT VALUECHAR FROM STORES WHERE ITEM = 'PHARMNAME'"))
        Assert.Equal(3L, Query("DISPSECU", "SELECT COUNT(*) FROM USERS WHERE USER_ID <= 3"))
        Assert.Contains("Can't add Full Control to Data Dir", F.Error_Box.Items.Cast(Of String))   ' Windows ACLs fail into the list
        Assert.Equal(1, Boxes)                                                    ' Backup Setup saved; no Task Scheduler here
        Assert.Equal(Path.Combine(Srv.Root, "backups"), Query("DISPCFG", "SELECT VALUECHAR FROM CMN_CONFIG WHERE ITEM = 'BACKUP FOLDER'"))
        ' This checks that the very same image object is shown, not just an equal one.
        Assert.Same(F.Security_Icon.InitialImage, F.Auto_Backup_Icon.Image)
        Dim Log As String = Path.Combine(Srv.Root, "received.log")               ' the comm-method probe posts POKE to the stand-in
        ' The probe runs on after the form is done, so the test waits for both the POKE in the
        ' server log and the stored COMM METHOD.
        Assert.True(Stub_Server.Wait_For(Function() File.Exists(Log) AndAlso File.ReadAllText(Log).Contains("POKE") AndAlso Query("DISPCFG", "SELECT VALUECHAR FROM LCL_CONFIG WHERE ITEM = 'COMM METHOD'") IsNot Nothing, 30))
        Assert.Contains(Query("DISPCFG", "SELECT VALUECHAR FROM LCL_CONFIG WHERE ITEM = 'COMM METHOD'"), {"WG1", "WG2", "WP1"})
        F.Dispose()
    End Sub

    ' No pharmacist held yet (an empty list, which the screen's Load allows): Continue stores the pharmacist with the rest.
    <Fact>
    Public Sub Pharmacy_Info_Is_Saved_When_No_Pharmacist_Is_Held()
        Srv.New_DataDir()
        ' The held pharmacy list has one entry, made by Reset_Pharmacy, so the screen starts with
        ' no pharmacist.
        UAC_Module.Config.Common.Pharm_Info = New List(Of Global.Common.Non_SQL.Pharmacy_Struc) From {UAC_Module.Common.Reset_Pharmacy(New Global.Common.Non_SQL.Pharmacy_Struc)}
        Dim F As New Basic_Config
        F.Show()
        ' Called directly rather than by the timer, so it runs now and any exception reaches the
        ' test.
        Answer_Dialogs(Nothing, Nothing)
        Assert.Equal("Jane Doe", Query("DISPCFG", "SELECT VALUECHAR FROM STORES WHERE ITEM = 'PHARMACIST'"))
        Assert.Equal("Main Street Pharmacy", Query("DISPCFG", "SELECT VALUECHAR FROM STORES WHERE ITEM = 'PHARMNAME'"))
        Assert.True(F.IsDisposed)
        ' A write that fails during a second Continue leaves the stored information in place.
        Query("DISPCFG", "CREATE TRIGGER NO_EMAIL BEFORE INSERT ON STORES WHEN NEW.ITEM = 'PHARM_EMAIL' BEGIN SELECT RAISE(ABORT, 'write failed'); END")
        Dim Again As New Basic_Config
        Again.Show()
        Assert.ThrowsAny(Of Exception)(Sub() Answer_Dialogs(Nothing, Nothing))
        Assert.Equal("Main Street Pharmacy", Query("DISPCFG", "SELECT VALUECHAR FROM STORES WHERE ITEM = 'PHARMNAME'"))
        Again.Dispose()
    End Sub

    <Fact>
    Public Sub Database_Update_Creates_The_Databases()
        Srv.New_DataDir()
        File.Delete(Path.Combine(Global.Common.SQL_Cls.DataDir, "DISPCFG.DB3"))
        Dim F As New DB_Update_Only
        F.Show()
        Assert.True(Stub_Server.Wait_For(Function() F.IsDisposed OrElse F.Button1.Enabled))
        Assert.True(F.IsDisposed, "errors listed")                     ' no errors: it closes by itself
        For Each DB As String In {"DISPCFG", "DISPIMG", "DISPSTATS", "DISPCUST", "DISPERR", "ZENTAZAHIST", "ZENTAZASA", "ZENTAZA", "PILL_PHOTOS", "MAN_PHOTOS", "ZENTAZAARCH"}
            Assert.True(File.Exists(Path.Combine(Global.Common.SQL_Cls.DataDir, DB & ".DB3")), DB)
        Next
    End Sub

    <Fact>
    Public Sub Backup_Settings_Are_Saved_And_Read_Back()
        Srv.New_DataDir()
        Dim F As New Backup_Setup
        F.Show()
        F.Backup_Folder.Text = "/backups/pharmacy"
        ' Only the time of day is compared on reading back, so the date in this literal doesn't
        ' matter.
        F.Backup_Time.Value = #1/1/2001 11:30:00 PM#
        F.Archive_Backup.Checked = True
        F.Save_Config_Single_Instance(F.Config)                      ' what OK saves before scheduling the task
        F.Dispose()
        Dim Again As New Backup_Setup
        Again.Show()
        Assert.Equal("/backups/pharmacy", Again.Backup_Folder.Text)
        Assert.Equal(#1/1/2001 11:30:00 PM#.TimeOfDay, Again.Backup_Time.Value.TimeOfDay)
        Assert.True(Again.Archive_Backup.Checked)
        Again.Dispose()
    End Sub

    <Fact>
    Public Sub Archive_Retention_Moves_Old_History_To_The_Archive()
        Dim Cmn As Global.Common.SQL_Cls = Srv.New_DataDir("ZENTAZAHIST", "ZENTAZAARCH", "ZENTAZASA")
        ' One row is 40 days old and one is 1 day old; with a 30-day retention, only the first
        ' should move, leaving one row in each database.
        For Each Stamp As String In {Format(Now.AddDays(-40), "yyyy-MM-dd HH:mm:ss.ff"), Format(Now.AddDays(-1), "yyyy-MM-dd HH:mm:ss.ff")}
            Query("ZENTAZAHIST", "INSERT INTO HISTORY (NAME, FILENAME, LABEL_TYPE, CALL_TSTMP, SEQ) VALUES ('DOE, JOHN', 'F" & Stamp.Substring(0, 10) & "', 'STD', '" & Stamp & "', 1)")
        Next
        Dim F As New UAC_Archive
        F.Show()
        F.Reprint_Retention.Value = 30
        F.Archive_Period.SelectedIndex = 2
        F.OK_Button.PerformClick()
        Dim Cfg As Global.Common.Non_SQL.Common_Config_Struc
        ' Reloading the configuration from the database shows that OK stored the retention of 30.
        Cmn.Exec_Load_Common_Config(Cfg, -1)
        Assert.Equal(30, Cfg.Retention_Period)
        Cmn.Move_History_To_Archive(Cfg.Retention_Period, 0, -1)
        Assert.Equal(1L, Query("ZENTAZAHIST", "SELECT COUNT(*) FROM HISTORY"))
        Assert.Equal(1L, Query("ZENTAZAARCH", "SELECT COUNT(*) FROM HISTORY WHERE CALL_TSTMP < '" & Format(Now.AddDays(-30), "yyyy-MM-dd") & "'"))
    End Sub

    ' The ticked patient is reset, not the row selected afterwards.
    <Fact>
    Public Sub Birth_Date_Reset_Follows_The_Ticks()
        Srv.New_DataDir("ZENTAZASA")
        Query("ZENTAZASA", "INSERT INTO PATIENT (IDNO, FIRSTNAME, LASTNAME, BIRTHDATE) VALUES (7, 'JOHN', 'DOE', '1950-01-01')")
        Query("ZENTAZASA", "INSERT INTO PATIENT (IDNO, FIRSTNAME, LASTNAME, BIRTHDATE) VALUES (8, 'JANE', 'ROE', '1950-01-01')")
        Dim F As New Reset_BirthDate
        F.Show()
        ' Finds a grid row by the IDNO in its second column; column 0 holds the tick.
        Dim Row = Function(Id As String) F.DataGridView2.Rows.Cast(Of DataGridViewRow).First(Function(R) R.Cells(1).Value.ToString = Id)
        Row("7").Cells(0).Value = 1
        Row("8").Selected = True
        F.OK_Button.PerformClick()
        Assert.Equal("1900-01-01", Query("ZENTAZASA", "SELECT BIRTHDATE FROM PATIENT WHERE IDNO = 7"))
        Assert.Equal("1950-01-01", Query("ZENTAZASA", "SELECT BIRTHDATE FROM PATIENT WHERE IDNO = 8"))
    End Sub

    <Fact>
    Public Sub Birth_Dates_Of_1950_Are_Reset()
        Srv.New_DataDir("ZENTAZASA")
        Query("ZENTAZASA", "INSERT INTO PATIENT (IDNO, FIRSTNAME, LASTNAME, BIRTHDATE) VALUES (7, 'JOHN', 'DOE', '1950-01-01')")
        ' UAC_Module.Config.Common is loaded from this folder first, so the reset runs with the
        ' test's own settings.
        UAC_Module.Common.Exec_Load_Common_Config(UAC_Module.Config.Common, -1)
        ' The timer answers the Reset_BirthDate dialog that the reset opens, ticking every patient
        ' and pressing OK.
        Answer.Start()
        UAC_Module.Reset_BirthDates_1950()
        Answer.Stop()
        Assert.Equal("1900-01-01", Query("ZENTAZASA", "SELECT BIRTHDATE FROM PATIENT WHERE IDNO = 7"))
        ' The reset also records that it has run, as BIRTHDATE RESET set to True.
        Assert.Equal("True", Query("DISPCFG", "SELECT VALUECHAR FROM CMN_CONFIG WHERE ITEM = 'BIRTHDATE RESET'"))
    End Sub
End Class
