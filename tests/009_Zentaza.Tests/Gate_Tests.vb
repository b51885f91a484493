Imports System.Windows.Forms
Imports Xunit

Public Class Gate_Tests

    ' With security on and nobody logged on here, the restore tool asks for a logon and closes
    ' itself before any restore can start.
    <Fact>
    Public Sub Restore_Refuses_Without_Logon_When_Security_Is_On()
        TestData.New_DataDir(True)
        Call New Common.SQL_Cls(Nothing).Save_Common_Config_Element("SECURITY USE", "True", 0, "Y", "", False)
        Dim Answered As Integer = 0
        Dim T As New Timer With {.Interval = 100}
        AddHandler T.Tick, Sub()
                               For Each Frm As Form In Application.OpenForms.Cast(Of Form).Where(Function(F) F.Modal).ToList
                                   Dim Ok = Frm.Controls.OfType(Of Button).FirstOrDefault(Function(B) B.Text = "OK")
                                   If Ok Is Nothing Then Continue For
                                   Answered += 1
                                   Ok.PerformClick()
                               Next
                           End Sub
        T.Start()
        Dim Dlg = Zentaza.My.MyProject.Forms.Restore_Dialog
        Dlg.Show()
        Application.DoEvents()
        T.Stop()
        Assert.Equal(1, Answered)
        Assert.False(Dlg.Visible)
    End Sub

End Class
