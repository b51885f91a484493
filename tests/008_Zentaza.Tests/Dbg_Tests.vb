Imports Xunit
Imports Zentaza
Imports Zentaza.My
Imports System.Windows.Forms

Public Class Dbg_Tests
    <Fact>
    Public Sub Dbg()
        Config_Tests.Start("INSERT INTO STORES (ITEM, VALUECHAR, VALUEINT, STORE_NO) VALUES ('PHARMNAME','Main Pharmacy',0,1)")
        Dim R As New List(Of String)
        Dim Forms() As Func(Of Form) = {Function() MyProject.Forms.Icon_Chooser, Function() MyProject.Forms.Color_Sel, Function() MyProject.Forms.Hdr_Titles,
            Function() MyProject.Forms.New_Language, Function() MyProject.Forms.Int_Time, Function() MyProject.Forms.CS_Maker, Function() MyProject.Forms.Comm_Method,
            Function() MyProject.Forms.HL7_Monitor, Function() MyProject.Forms.Static_WSID, Function() MyProject.Forms.ENCRYPTION, Function() MyProject.Forms.Paper_Adj,
            Function() MyProject.Forms.Choose_DB_Image, Function() MyProject.Forms.BAA_View, Function() MyProject.Forms.Restore_Patient, Function() MyProject.Forms.MultiUser,
            Function() MyProject.Forms.New_Creds, Function() MyProject.Forms.Port_List, Function() MyProject.Forms.Restore_Backup, Function() MyProject.Forms.Pharmacist_Dlg,
            Function() MyProject.Forms.View_Log_Search_Dlg, Function() MyProject.Forms.Chooser, Function() MyProject.Forms.eMAil_Selector, Function() MyProject.Forms.Edit_Language,
            Function() MyProject.Forms.Abbreviations, Function() MyProject.Forms.New_Drug_Form, Function() MyProject.Forms.Change_Store_Name, Function() MyProject.Forms.Backup_Setup,
            Function() MyProject.Forms.BAA_Reval, Function() MyProject.Forms.Terminal_Refresh, Function() MyProject.Forms.Set_Days_of_Week, Function() MyProject.Forms.Set_Months}
        For Each Mk In Forms
            Dim Name As String = "?"
            Try
                Dim Frm = Mk()
                Name = Frm.GetType.Name
                IO.File.AppendAllText("/tmp/008gen/mark.txt", Name & vbLf)
                Dim T As New Timer With {.Interval = 1500}
                AddHandler T.Tick, Sub()
                                       T.Stop()
                                       Frm.Close()
                                   End Sub
                T.Start()
                Config_Tests.Answering("", Sub() Frm.ShowDialog())
                R.Add(Name & ":ok")
            Catch ex As Exception
                R.Add(Name & ":" & ex.GetType.Name & " " & ex.Message & " @ " & ex.StackTrace.Split(CChar(vbLf)).FirstOrDefault)
            End Try
        Next
        Assert.True(False, String.Join(vbLf, R))
    End Sub
End Class
