Imports Xunit
Imports Dev = Zentaza.SafeNativeMethods

Public Class PTL_Tests
    ' Drawer 45 of the rack holds the pack's NDC (full pills), its label barcode is the NDC.
    Const Rack_Setup As String = "INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP) VALUES ('PTL_RACK_NDC', '123456789|2|F|12345678901||12/2027|', 45, 'Y');" &
                                 "INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES ('PTL_NDC_LEVEL', '', 9, 'Y', -1)"

    ' The devices the stand-in driver shows: 32- and 28-cell boards, rack, pump.
    Shared Function Board() As Dev.Sim_Device
        Return Dev.Devices.First(Function(D) D.Frames.Count > 0 AndAlso D.Frames.Last.Take(48).Any(Function(B) B <> 0))
    End Function

    ' Jobs 1 and 2: picking the med lights its drawer once the drawer label is scanned, and sends
    ' the board a frame lighting day 1, cells 1 and 2 (the pack's blisters), with the brightness.
    <Fact>
    Public Sub Pack_Lights_Its_Cells_And_Drawer()
        Dev.Make_Devices("B,C,R,P")
        Dim F = TestData.Start_With_Pack(Rack_Setup)
        Dim V = Zentaza.My.MyProject.Forms.Barcode_Validation
        Dim Scan As EventHandler = Sub() If V.Visible Then V.Drawer_Barcode.Text = "12345678901$-$"
        AddHandler V.VisibleChanged, Scan
        F.DGV_Med.Rows(0).Selected = True
        Application.DoEvents()
        RemoveHandler V.VisibleChanged, Scan
        Assert.Equal(45, Dev.Devices(2).Lit_Drawer)
        Dim Frame = Board().Frames.Last
        Assert.Equal(49, Frame.Length)
        ' Three bytes (red, green, blue) per cell column; the cells of day 1 are the lowest lit row.
        Assert.True(Frame.Take(6).Any(Function(B) B <> 0))
        Assert.All(Frame.Skip(6).Take(42), Sub(B) Assert.Equal(0, CInt(B)))
        Assert.Equal(Main_Module.Config.Common.PTL_Brightness, Frame(48))
    End Sub

    ' Job 2, refused: a label of another drawer is not accepted; cancelling clears the rack and
    ' nothing is lit on the board.
    <Fact>
    Public Sub Wrong_Drawer_Label_Is_Refused()
        Dev.Make_Devices("B,C,R,P")
        Dim F = TestData.Start_With_Pack(Rack_Setup)
        Dim V = Zentaza.My.MyProject.Forms.Barcode_Validation
        Dim Refused As String = ""
        Dim Scan As EventHandler = Sub()
                                       If Not V.Visible Then Return
                                       V.Drawer_Barcode.Text = "99999999999$-$"
                                       Refused = V.MSg.Text
                                       V.Cancel_Button.PerformClick()
                                   End Sub
        AddHandler V.VisibleChanged, Scan
        F.DGV_Med.Rows(0).Selected = True
        Application.DoEvents()
        RemoveHandler V.VisibleChanged, Scan
        Assert.Contains("Invalid", Refused)
        Assert.Contains(TestData.Dialogs, Function(D) D.StartsWith("Invalid Barcode Scanning"))
        Assert.Equal(0, Dev.Devices(2).Lit_Drawer)
        Assert.DoesNotContain(Dev.Devices, Function(D) D.Frames.Any(Function(Fr) Fr.Take(48).Any(Function(B) B <> 0)))
    End Sub

    ' Job 4: the pump status dialog shows the fields the pump answers (on, temperature, vacuum,
    ' hours left before maintenance).
    <Fact>
    Public Sub Pump_Status_Is_Shown()
        Dev.Make_Devices("B,C,R,P")
        Dim F = TestData.Start_With_Pack()
        F.PTL_Pump.Initialize_Device(F.PTL_Pump.Device_No)
        F.PTL_Pump.Write_Byte_to_Device(1, 1, True)
        F.PTL_Pump.Write_Byte_to_Device(5 + 2, 1, True)
        F.PTL_Pump.Close_Device()
        Dim D = Zentaza.My.MyProject.Forms.Pump_Status_Dlg
        D.Show()
        Assert.Equal("ON", D.Pump_On_Off.Text)
        Assert.Equal("-6", D.Pressure_Txt.Text)
        Assert.Equal("3000 hrs", D.Maintenance_Text.Text)
        Assert.Equal("72°F", D.Temperature_Lbl.Text)
        D.Close()
    End Sub
    ' Job 5: the 32-cell board tester's "one by one" lights one cell per frame, moving on each
    ' frame, until it is stopped.
    <Fact>
    Public Sub Tester_Lights_Cells_One_By_One()
        Dev.Make_Devices("B,C,R,P")
        TestData.Start_With_Pack()
        Dim T = Zentaza.My.MyProject.Forms.Tester_8
        T.Show()
        Dim Before = Dev.Devices(0).Frames.Count
        T.Button1.PerformClick()
        Assert.True(TestData.Wait_For(Function() Dev.Devices(0).Frames.Count >= Before + 3, 10))
        T.Clear_Btn.PerformClick()
        Dim Sent = Dev.Devices(0).Frames.Skip(Before).Take(3).ToList
        Assert.All(Sent, Sub(Fr) Assert.Equal(3, Fr.Take(48).Count(Function(B) B <> 0)))
        Assert.NotEqual(Sent(0).Take(48), Sent(1).Take(48))
        T.Close()
    End Sub

    ' Job 3: replenishing drawer 45 asks for its drawer label; the scanned label lets the refill
    ' be recorded in HIST_PTL_RACK with its batch.
    <Fact>
    Public Sub Replenish_Records_The_Refill()
        Dev.Make_Devices("B,C,R,P")
        Dim F = TestData.Start_With_Pack(Rack_Setup)
        Dim P = Zentaza.My.MyProject.Forms.Pill_Rack
        Dim V = Zentaza.My.MyProject.Forms.Replenish_Validation
        Dim R = Zentaza.My.MyProject.Forms.Replenish
        Dim Scan As EventHandler = Sub()
                                       If Not V.Visible Then Return
                                       V.Drawer_Barcode.Text = "12345678901$-$"
                                       If V.Visible Then V.Cancel_Button.PerformClick()
                                   End Sub
        Dim Refill As EventHandler = Sub()
                                         If Not R.Visible Then Return
                                         R.Batch.Text = "LOT7"
                                         R.OK_Button.PerformClick()
                                     End Sub
        Dim Open As EventHandler = Sub()
                                       If Not P.Visible Then Return
                                       P.Drawer_No.SelectedIndex = 44
                                       P.Replenish_Button.PerformClick()
                                       P.Cancel_Button.PerformClick()
                                   End Sub
        AddHandler V.VisibleChanged, Scan
        AddHandler R.VisibleChanged, Refill
        AddHandler P.VisibleChanged, Open
        F.PillRackToolStripMenuItem.PerformClick()
        RemoveHandler P.VisibleChanged, Open
        RemoveHandler R.VisibleChanged, Refill
        RemoveHandler V.VisibleChanged, Scan
        Assert.Equal("45|123456789|LOT7|12/2027", TestData.Query(Main_Module.Common.History_DataBase, "SELECT DRAWER_NO || '|' || NDC || '|' || BATCH || '|' || EXPIRY FROM HIST_PTL_RACK"))
    End Sub
End Class
