Imports Xunit

Public Class VFA_Tests

    ' Jobs 1, 2 and 5: at start the printed patient is listed; picking it loads its pack and med,
    ' picking the med shows the day grid; "Mark Packs as filled" writes VFA_PAGES.
    <Fact>
    Public Sub Pack_Shows_Its_Grid_And_Is_Marked_Filled()
        Dim F = TestData.Start_With_Pack()
        Assert.Equal("ASPIRIN", F.DGV_Med.Rows(0).Cells(0).Value)
        F.DGV_Med.Rows(0).Selected = True
        Application.DoEvents()
        Assert.True(Main_Module.PTL_Matrix.Cast(Of Boolean).Count(Function(B) B) > 0)
        F.Pack_filled.PerformClick()
        Assert.Equal("Y", TestData.Query(Main_Module.Common.History_DataBase, "SELECT FILLED FROM VFA_PAGES WHERE PACK_GUID = 'P1'"))
        Assert.Contains(TestData.Dialogs, Function(D) D.Contains("Packs Marked Complete"))
    End Sub

    ' Job 3: with the NDC check on, a bottle of another NDC is refused and the right one lets the
    ' med be filled (row packed).
    <Fact>
    Public Sub Bottle_NDC_Is_Checked()
        Dim F = TestData.Start_With_Pack("INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES ('VFA_NDC_CHK', 'True', 0, 'Y', -1)")
        Dim Refused As String = ""
        Dim V = Zentaza.My.MyProject.Forms.NDC_Validation
        Dim Scan As EventHandler = Sub()
                                       V.Pill_Bottle.Text = "0100399999999996" & "10AB1" & "17271231"
                                       Refused = V.Msg2.Text
                                       V.Pill_Bottle.Text = "0100312345678906" & "10AB1" & "17271231"
                                   End Sub
        AddHandler V.Shown, Scan
        F.DGV_Med.Rows(0).Selected = True
        Application.DoEvents()
        RemoveHandler V.Shown, Scan
        Assert.Contains("Invalid", Refused)
        Assert.Equal("Y", F.DGV_Med.Rows(0).Cells("Packed").Value)
    End Sub
End Class
