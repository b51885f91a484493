' Drives the main form through clicks to check three behaviours: each facility keeps its own date
' format, icon choice survives a missing picture and a Cancel, and a refused mail connection is
' reported as not sent. Each test starts with Config_Tests.Start, sometimes with CMN_CONFIG rows
' added first. It then works on the form returned by F and checks the saved configuration,
' database rows or shown messages. Click_Save asserts that Save is enabled before clicking it, so
' a test with nothing pending to save fails at that point.
Imports System.IO
Imports Xunit
Imports Zentaza
Imports Zentaza.My
Imports System.Windows.Forms

' Facility settings, intake icons and the report mail of TelbeTo, each on its own job, started as
' Config_Tests starts it.
Public Class Settings_Tests

    ''' <summary>
    ''' Returns the project's default Form1 instance, so every test and Click_Save work on that one
    ''' window and not on separate copies.
    ''' </summary>
    Private Shared ReadOnly Property F As Form1
        Get
            Return MyProject.Forms.Form1
        End Get
    End Property

    ' Switching between two facilities shows each with its own settings: the fields of the one shown
    ' before are not saved into the one being loaded.
    <Fact>
    Public Sub Switching_Facilities_Keeps_Each_Ones_Settings()
        Config_Tests.Start()
        ' Index of the last date format. The assert below needs at least two entries so that this
        ' index differs from 0.
        Dim Last_Format As Integer = F.Fac_Date_Format.Items.Count - 1
        Assert.True(Last_Format > 0)
        Config_Tests.Answering("NORTH", Sub() Config_Tests.Click(F.New_Facility_Btn))
        F.Fac_Date_Format_Std.Checked = False
        ' NORTH gets a non-standard format and SOUTH the standard one. The switches below show
        ' whether loading either facility overwrote the other's fields.
        F.Fac_Date_Format.SelectedIndex = Last_Format
        Config_Tests.Answering("SOUTH", Sub() Config_Tests.Click(F.New_Facility_Btn))
        F.Fac_Date_Format_Std.Checked = True
        F.Fac_ID.SelectedItem = "NORTH"
        Assert.False(F.Fac_Date_Format_Std.Checked)
        Assert.Equal(Last_Format, F.Fac_Date_Format.SelectedIndex)
        F.Fac_ID.SelectedItem = "SOUTH"
        Assert.True(F.Fac_Date_Format_Std.Checked)
        Click_Save()
        Assert.Contains(Config.Common.Facilities, Function(Fac) Fac.Facility_ID = "NORTH" And Fac.Facility_Date_Format = Last_Format)
        ' A facility marked standard is expected to be stored with Facility_Date_Format = -1.
        Assert.Contains(Config.Common.Facilities, Function(Fac) Fac.Facility_ID = "SOUTH" And Fac.Facility_Date_Format = -1)
    End Sub

    Private Shared Sub Click_Save()
        Assert.True(F.Save_Btn.Enabled)
        Config_Tests.Click(F.Save_Btn)
    End Sub

    ' Intake-time icons: a saved icon whose picture is gone no longer costs the other icons their rows
    ' when OK is pressed, and Cancel leaves the saved icons in force without dropping the main
    ' window's unsaved changes.
    <Fact>
    Public Sub Intake_Icons_Survive_A_Missing_Picture_And_Cancel()
        ' The "N" Guid format adds 32 hex digits without hyphens, so repeated runs never reuse a
        ' file name.
        Dim Noon As String = Path.Combine(Path.GetTempPath(), "g7_noon_" & Guid.NewGuid.ToString("N") & ".bmp")
        Using B As New Drawing.Bitmap(32, 32)
            B.Save(Noon, Drawing.Imaging.ImageFormat.Bmp)
        End Using
        ' ICON AM names a file that is never created, while ICON PM names the bitmap just saved.
        Config_Tests.Start("INSERT INTO CMN_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP) VALUES ('ICON AM','" & Path.Combine(Path.GetTempPath(), "g7_gone.bmp") & "',0,'Y')",
                           "INSERT INTO CMN_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP) VALUES ('ICON PM','" & Noon & "',0,'Y')")
        Dim Dlg = MyProject.Forms.Icon_Chooser
        Config_Tests.On_Shown(Dlg, Sub() Dlg.OK_Button.PerformClick())
        Config_Tests.Click(F.Choose_Icons)
        ' After OK, the PM row must still hold its path even though the AM picture is missing.
        Assert.Equal(Noon, Config_Tests.Query("DISPCFG", "SELECT VALUECHAR FROM CMN_CONFIG WHERE ITEM = 'ICON PM'"))

        Config_Tests.Answering("NORTH", Sub() Config_Tests.Click(F.New_Facility_Btn))
        Dim Picked As String = Path.Combine(Path.GetTempPath(), "g7_sunrise_" & Guid.NewGuid.ToString("N") & ".bmp")
        Using B As New Drawing.Bitmap(32, 32)
            B.Save(Picked, Drawing.Imaging.ImageFormat.Bmp)
        End Using
        ' Clearing the default instance makes the next access build a new dialog for the second
        ' Choose_Icons.
        MyProject.Forms.Icon_Chooser = Nothing
        Dlg = MyProject.Forms.Icon_Chooser
        Config_Tests.On_Shown(Dlg, Sub()
                                       ' Pick_File is private and shared on More_Tests, so it is
                                       ' reached through reflection with NonPublic Or Static.
                                       GetType(More_Tests).GetMethod("Pick_File", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).Invoke(Nothing, {F.OpenFileDialog1, Picked})
                                       Config_Tests.Click(Dlg.AM_Sel)
                                       Dlg.Cancel_Button.PerformClick()
                                   End Sub)
        Config_Tests.Click(F.Choose_Icons)
        Assert.Equal(Noon, Config.Common.Icon_PM)
        Assert.NotEqual(Picked, Config.Common.Icon_AM)
        ' Save must still be enabled, which shows the unsaved NORTH facility outlived the
        ' cancelled dialog.
        Click_Save()
        Assert.Contains(Config.Common.Facilities, Function(Fac) Fac.Facility_ID = "NORTH")
    End Sub

    ' A security log report mailed while the mail server refuses the connection is told as not sent.
    <Fact>
    Public Sub Report_Mail_Refused_Is_Told_As_Not_Sent()
        ' Port 0 lets the system choose a free port. Stopping the listener at once leaves nothing
        ' listening there, so a connection attempt is refused.
        Dim L As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        L.Start()
        Dim Port As Integer = CType(L.LocalEndpoint, Net.IPEndPoint).Port
        L.Stop()
        Config_Tests.Start("INSERT INTO CMN_CONFIG (ITEM, VALUECHAR, VALUEINT) VALUES ('MAIL_USERID','zentaza@pharmacy.example',0)",
                           "INSERT INTO CMN_CONFIG (ITEM, VALUECHAR, VALUEINT) VALUES ('MAIL_PASSWORD','secret',0)")
        ' Points mail at the closed port. The Finally block clears the variable so later tests do
        ' not inherit it.
        Environment.SetEnvironmentVariable("ZENTAZA_SMTP", "127.0.0.1:" & Port)
        Try
            Dim Rpt = MyProject.Forms.Chooser
            ' The grid needs one column before Rows.Add can take a single value.
            Rpt.dgv_List.ColumnCount = 1
            Rpt.dgv_List.Rows.Add("Access revoked")
            Rpt.Show()
            Dim Sel = MyProject.Forms.eMAil_Selector
            Config_Tests.On_Shown(Sel, Sub()
                                           Sel.email.Text = "ops@pharmacy.example"
                                           Sel.OK_Button.PerformClick()
                                       End Sub)
            ' The lambda checks the seen messages for one starting with "Report not sent". The
            ' asserts below also rule out "Report Sent".
            Dim Told = More_Tests.Messages(Sub() Config_Tests.Click(Rpt.Btn_Email), Function(Seen) Seen.Any(Function(M) M.StartsWith("Report not sent")))
            Rpt.Close()
            Assert.Contains(Told, Function(M) M.StartsWith("Report not sent"))
            Assert.DoesNotContain("Report Sent", Told)
        Finally
            Environment.SetEnvironmentVariable("ZENTAZA_SMTP", Nothing)
        End Try
    End Sub

End Class
