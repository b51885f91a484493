Imports Xunit
Public Class Tmp_Dbg
    <Fact>
    Public Sub Dbg()
        TestData.Start()
        TestData.Add_Patient(7, "SMITH", "JOHN")
        Main_Form.Main_Datagrid_Load()
        Dim Dlg As PrintAll_Dialog = Main_Module.PrintInfo
        Dlg.Tag = ""
        AddHandler Application.ThreadException, Sub(s, e) IO.File.AppendAllText("/tmp/013dbg2.txt", e.Exception.ToString & vbLf)
        Dlg.Show()
    End Sub
End Class
