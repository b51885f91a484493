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
        Pick_Med(F)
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

    ' Job 4: the pump switched on and its speed slider moved to 2, the pump status dialog shows the
    ' fields the pump answers (on, temperature, the vacuum of speed 2, hours left before maintenance).
    <Fact>
    Public Sub Pump_Status_Is_Shown()
        Dev.Make_Devices("B,C,R,P")
        Dim F = TestData.Start_With_Pack()
        F.Pump_On_Off.Value = 1
        F.Fan_Speed.Value = 2
        Dim D = Zentaza.My.MyProject.Forms.Pump_Status_Dlg
        D.Show()
        Assert.Equal("ON", D.Pump_On_Off.Text)
        Assert.Equal("-6", D.Pressure_Txt.Text)
        Assert.Equal("3000 hrs", D.Maintenance_Text.Text)
        Assert.Equal("72°F", D.Temperature_Lbl.Text)
        D.Close()
    End Sub
    ' Job 4: with the pump on, picking the med sets its pump speed (drawer 45's vacuum 2);
    ' switching the pump off leaves that speed as stored.
    <Fact>
    Public Sub Pump_Off_Keeps_The_Med_Pump_Speed()
        Dev.Make_Devices("B,C,R,P")
        Dim F = TestData.Start_With_Pack(Rack_Setup)
        F.Pump_On_Off.Value = 1
        Pick_Med(F)
        Assert.Equal(2, F.Fan_Speed.Value)
        F.Pump_On_Off.Value = 0
        Assert.Equal("123456789|2|F|12345678901||12/2027|", Test_DB.Query(Main_Module.Common.Config_DataBase, "SELECT VALUECHAR FROM LCL_CONFIG WHERE ITEM = 'PTL_RACK_NDC'").Single)
    End Sub
    ' Job 5: the 32-cell board tester's "one by one" lights one cell per frame, moving on each
    ' frame, until it is stopped.
    <Fact>
    Public Sub Tester_Lights_Cells_One_By_One()
        Dev.Make_Devices("B,C,R,P")
        Dim F = TestData.Start_With_Pack()
        Assert.True(F.TestDeviceToolStripMenuItem.Enabled And F.Test32CellsBoardToolStripMenuItem.Enabled)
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

    ' Job 3: replenishing drawer 45 asks for its drawer label; the scanned label (as the program
    ' prints it for a 9-digit NDC) lets the refill be recorded in HIST_PTL_RACK with its batch.
    ' Twice in one run: the label is typed (as a scanner does) into the reopened window's field, and
    ' the second refill's bottle into the reopened Replenish dialog's focused field.
    <Fact>
    Public Sub Replenish_Records_The_Refill()
        Dev.Make_Devices("B,C,R,P")
        Dim F = TestData.Start_With_Pack(Rack_Setup.Replace("|12345678901|", "|123456789|"))
        Dim P = Zentaza.My.MyProject.Forms.Pill_Rack
        Dim V = Zentaza.My.MyProject.Forms.Replenish_Validation
        Dim R = Zentaza.My.MyProject.Forms.Replenish
        Dim Refills = 0
        Dim WndProc = GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' Each character reaches the focused field as a key (WM_CHAR) does.
        Dim Type As Action(Of Form, String) = Sub(D, Keys)
                                                  For Each C In Keys
                                                      WndProc.Invoke(D.ActiveControl, {Message.Create(D.ActiveControl.Handle, &H102, New IntPtr(AscW(C)), IntPtr.Zero)})
                                                  Next
                                              End Sub
        Dim Scan As EventHandler = Sub()
                                       If Not V.Visible Then Return
                                       Type(V, "123456789$-$")
                                       If V.Visible Then V.Cancel_Button.PerformClick()
                                   End Sub
        ' The first refill's lot is typed in and OK clicked (button down and up); the second's bottle (lot 0LOT8) is scanned.
        Dim Refill As EventHandler = Sub()
                                         If Not R.Visible Then Return
                                         Refills += 1
                                         If Refills = 1 Then
                                             R.Batch.Text = "LOT7"
                                             WndProc.Invoke(R.OK_Button, {Message.Create(R.OK_Button.Handle, &H201, New IntPtr(1), New IntPtr(&H50005))})
                                             WndProc.Invoke(R.OK_Button, {Message.Create(R.OK_Button.Handle, &H202, IntPtr.Zero, New IntPtr(&H50005))})
                                         Else
                                             Type(R, "0100312345678913" & "100LOT8" & "17290131")
                                             R.OK_Button.PerformClick()
                                         End If
                                     End Sub
        Dim Open As EventHandler = Sub()
                                       If Not P.Visible Then Return
                                       P.Drawer_No.SelectedIndex = 44
                                       P.Replenish_Button.PerformClick()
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
        Assert.Equal({"45|123456789|0LOT8|01/2029", "45|123456789|LOT7|12/2027"}, Test_DB.Query(Main_Module.Common.History_DataBase, "SELECT DRAWER_NO || '|' || NDC || '|' || BATCH || '|' || EXPIRY FROM HIST_PTL_RACK ORDER BY BATCH"))
    End Sub

    ' Job 3: a drawer with a pill bottle but no drawer label is replenished on the scan of its
    ' bottle alone.
    <Fact>
    Public Sub Replenish_Takes_The_Bottle_Scan_Of_A_Drawer_Without_Label()
        Dev.Make_Devices("B,C,R,P")
        Const Bottle As String = "0100312345678906" & "10CD2" & "17271231"
        Dim F = TestData.Start_With_Pack(Rack_Setup.Replace("|12345678901||12/2027|'", "|||12/2027|" & Bottle & "'"))
        Dim P = Zentaza.My.MyProject.Forms.Pill_Rack
        Dim V = Zentaza.My.MyProject.Forms.Replenish_Validation
        Dim R = Zentaza.My.MyProject.Forms.Replenish
        Dim Scanned As Exception = Nothing
        Dim Scan As EventHandler = Sub()
                                       If Not V.Visible Then Return
                                       Scanned = Record.Exception(Sub() V.Pill_Bottle.Text = Bottle)
                                       If V.Visible Then V.Cancel_Button.PerformClick()
                                   End Sub
        Dim Refill As EventHandler = Sub() If R.Visible Then R.OK_Button.PerformClick()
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
        Assert.Null(Scanned)
        Assert.Equal({"45|123456789"}, Test_DB.Query(Main_Module.Common.History_DataBase, "SELECT DRAWER_NO || '|' || NDC FROM HIST_PTL_RACK"))
    End Sub

    ' Picks the pack's med as a user does, scanning drawer 45's label when asked.
    Shared Sub Pick_Med(F As Form1)
        Dim V = Zentaza.My.MyProject.Forms.Barcode_Validation
        Dim Scan As EventHandler = Sub() If V.Visible Then V.Drawer_Barcode.Text = "12345678901$-$"
        AddHandler V.VisibleChanged, Scan
        F.DGV_Med.Rows(0).Selected = True
        Application.DoEvents()
        RemoveHandler V.VisibleChanged, Scan
    End Sub

    ' Job 6: swapping the colours of quantities 1 and 2 in the quantity colour dialog (menu) lights
    ' the pack's cells in the new colours: quantity 1 (cell column 0) red, quantity 2 blue.
    <Fact>
    Public Sub Qty_Colours_Light_The_Board()
        Dev.Make_Devices("B,C,R,P")
        Dim F = TestData.Start_With_Pack()
        Dim D = Zentaza.My.MyProject.Forms.Qty_Color_Cfg
        Dim Swap As EventHandler = Sub()
                                       If Not D.Visible Then Return
                                       Dim One = D.ComboBox1.SelectedIndex
                                       D.ComboBox1.SelectedIndex = D.ComboBox2.SelectedIndex
                                       D.ComboBox2.SelectedIndex = One
                                       D.OK_Button.PerformClick()
                                   End Sub
        AddHandler D.VisibleChanged, Swap
        F.QtyToColorConfigToolStripMenuItem.PerformClick()
        RemoveHandler D.VisibleChanged, Swap
        F.DGV_Med.Rows(0).Selected = True
        Application.DoEvents()
        Assert.Equal({1, 0, 0, 0, 0, 1}, Board().Frames.Last.Take(6).Select(Function(B) CInt(B)))
    End Sub

    ' Jobs 9 and 7: marking the picked pack filled sets its pages filled and counts its 3 pills
    ' against drawer 45, which the NDC usage report (Reporting menu) lists.
    <Fact>
    Public Sub Filled_Pack_Is_Counted_In_The_NDC_Usage_Report()
        Dev.Make_Devices("B,C,R,P")
        Dim F = TestData.Start_With_Pack(Rack_Setup)
        Pick_Med(F)
        F.Pack_filled.PerformClick()
        Assert.Equal("Y", Test_DB.Query(Main_Module.Common.History_DataBase, "SELECT FILLED FROM VFA_PAGES WHERE PACK_GUID = 'P1'").Single)
        Dim R = Zentaza.My.MyProject.Forms.Reports_PTL
        Dim Lines As New List(Of String)
        ' The page the preview shows, drawn without a printer.
        Dim Report As EventHandler = Sub()
                                         If Not R.Visible Then Return
                                         R.Rpt_NDC_Usage.Checked = True
                                         Try
                                             If R.Check_NDC_Usage() Then
                                                 Using Bmp As New Bitmap(850, 1100), G = Graphics.FromImage(Bmp)
                                                     R.pd_PrintPage(Nothing, New Drawing.Printing.PrintPageEventArgs(G, New Rectangle(0, 0, 850, 1100), New Rectangle(0, 0, 850, 1100), New Drawing.Printing.PageSettings))
                                                 End Using
                                                 For Each I In CType(GetType(Reports_PTL).GetField("Report_Info_List", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(R), IList)
                                                     Lines.Add(CStr(I.GetType.GetField("Line_Info").GetValue(I)))
                                                 Next
                                             End If
                                         Finally
                                             R.Close()
                                         End Try
                                     End Sub
        AddHandler R.VisibleChanged, Report
        F.ReportingToolStripMenuItem.PerformClick()
        RemoveHandler R.VisibleChanged, Report
        Assert.Contains("45|12345678901|ASPIRIN|3", String.Join("|", Lines))
    End Sub

    ' Job 3: associating a barcode with drawer 45 asks for the label text (from the drug's name),
    ' prints a label whose QR code is the drawer's NDC with "$-$" (what scanning it gives), and
    ' saves the barcode with the drawer.
    <Fact>
    Public Sub Drawer_Label_Carries_Its_QR_Code()
        Dev.Make_Devices("B,C,R,P")
        Dim F = TestData.Start_With_Pack(Rack_Setup.Replace("|12345678901|", "||"))
        Test_DB.Exec(Main_Module.Common.Drug_DataBase, "INSERT INTO NDC (NDC_NO, DRUG_NAME, DRUG_DESC) VALUES ('123456789', 'ASPIRIN 81 MG', '81 MG TAB')")
        Dim P = Zentaza.My.MyProject.Forms.Pill_Rack
        Dim Q = Zentaza.My.MyProject.Forms.Ask_Barcode_Sub_Info
        Dim Label_Text As String = "", QR As ZXing.Result = Nothing
        Dim Ask As EventHandler = Sub()
                                      If Not Q.Visible Then Return
                                      Label_Text = Q.Drug_Name.Text & "|" & Q.Drug_Strength.Text
                                      Q.OK_Button.PerformClick()
                                  End Sub
        Dim Associate As EventHandler = Sub()
                                            If Not P.Visible Then Return
                                            P.Drawer_No.SelectedIndex = 44
                                            P.Barcode_Btn.PerformClick()
                                            Using Bmp As New Bitmap(100, 100), G = Graphics.FromImage(Bmp)
                                                G.Clear(Color.White)
                                                P.Print_Drawer_Barcode(Nothing, New Drawing.Printing.PrintPageEventArgs(G, New Rectangle(0, 0, 100, 100), New Rectangle(0, 0, 100, 100), New Drawing.Printing.PageSettings))
                                                QR = New ZXing.BarcodeReader().Decode(Bmp)
                                            End Using
                                            P.OK_Button.PerformClick()
                                        End Sub
        ' The printer choice is closed unanswered.
        TestData.Close_Forms.Add("DialogForm")
        AddHandler Q.VisibleChanged, Ask
        AddHandler P.VisibleChanged, Associate
        Try
            F.PillRackToolStripMenuItem.PerformClick()
        Finally
            RemoveHandler P.VisibleChanged, Associate
            RemoveHandler Q.VisibleChanged, Ask
            TestData.Close_Forms.Remove("DialogForm")
        End Try
        Assert.Equal("ASPIRIN|81MG", Label_Text)
        Assert.Equal("123456789$-$", QR?.Text)
        Assert.Equal("123456789|2|F|123456789||12/2027|", Test_DB.Query(Main_Module.Common.Config_DataBase, "SELECT VALUECHAR FROM LCL_CONFIG WHERE ITEM = 'PTL_RACK_NDC' AND VALUEINT = 45").Single)
    End Sub

    ' Job 10: the rack unplugged, picking the med opens the device error dialog naming the rack and
    ' the failure; with the rack back, Retry reconnects and OK goes on with the pick.
    <Fact>
    Public Sub Device_Error_Names_The_Device_And_Retry_Reconnects()
        Dev.Make_Devices("B,C,R,P")
        Dim F = TestData.Start_With_Pack(Rack_Setup)
        Dim E = Zentaza.My.MyProject.Forms.PTL_Error
        Dim Shown As String = "", Retried As String = ""
        Dim Retry As EventHandler = Sub()
                                        If Not E.Visible Then Return
                                        Shown = E.Label1.Text & "|" & E.Error_Msg.Text & "|" & E.Status_Error.Text
                                        Dev.Make_Devices("B,C,R,P")
                                        E.Retry.PerformClick()
                                        Retried = E.Error_Msg.Text
                                        E.OK_Button.PerformClick()
                                    End Sub
        AddHandler E.VisibleChanged, Retry
        Dev.Make_Devices("B,C")
        Pick_Med(F)
        RemoveHandler E.VisibleChanged, Retry
        Assert.Equal("Pick-To-Light Rack Device Error|Cannot Open Device|DEVICE_NOT_FOUND", Shown)
        Assert.Equal("Device Working Properly", Retried)
        Assert.Equal(2, F.PTL_Rack.Device_No)
        Assert.NotEmpty(Board().Frames)
    End Sub

    ' Job 3: associating a pill bottle with drawer 45 (Pill Rack menu) asks for the drawer label, takes
    ' the bottle's scan and saves it with the drawer.
    <Fact>
    Public Sub Bottle_Associates_To_Drawer()
        Dev.Make_Devices("B,C,R,P")
        Dim F = TestData.Start_With_Pack(Rack_Setup)
        Dim P = Zentaza.My.MyProject.Forms.Pill_Rack
        Dim V = Zentaza.My.MyProject.Forms.Barcode_Validation
        Dim R = Zentaza.My.MyProject.Forms.Replenish
        Const Bottle As String = "0100312345678906" & "10AB1" & "17271231"
        Dim Scanned As Exception = Nothing, Read As String = ""
        Dim Scan As EventHandler = Sub() If V.Visible Then V.Drawer_Barcode.Text = "12345678901$-$"
        Dim Associate As EventHandler = Sub()
                                            If Not R.Visible Then Return
                                            Scanned = Record.Exception(Sub() R.Pill_Bottle.Text = Bottle)
                                            Read = R.Batch.Text & "|" & R.Expiry.Value.ToString("yyyy-MM-dd")
                                            R.OK_Button.PerformClick()
                                        End Sub
        Dim Open As EventHandler = Sub()
                                       If Not P.Visible Then Return
                                       P.Drawer_No.SelectedIndex = 44
                                       P.Pill_Barcode_Btn.PerformClick()
                                       P.OK_Button.PerformClick()
                                   End Sub
        AddHandler V.VisibleChanged, Scan
        AddHandler R.VisibleChanged, Associate
        AddHandler P.VisibleChanged, Open
        F.PillRackToolStripMenuItem.PerformClick()
        RemoveHandler P.VisibleChanged, Open
        RemoveHandler R.VisibleChanged, Associate
        RemoveHandler V.VisibleChanged, Scan
        Assert.Null(Scanned)
        Assert.Equal("AB1|2027-12-31", Read)
        Assert.Equal(Bottle, Test_DB.Query(Main_Module.Common.Config_DataBase, "SELECT VALUECHAR FROM LCL_CONFIG WHERE ITEM = 'PTL_RACK_NDC' AND VALUEINT = 45").Single.Split("|"c)(6))
    End Sub

    ' Job 7: the print button of Mono's own preview (a ToolBar button) prints the report through
    ' Print_From_Memory, which closes the preview. Under Mono a report needs a printer (the README's
    ' CUPS PDF printer) to lay out its page at all, so with none installed there is nothing to try.
    <Fact>
    Public Sub Report_Prints_From_The_Preview()
        If Drawing.Printing.PrinterSettings.InstalledPrinters.Count = 0 Then Return
        Dev.Make_Devices("B,C,R,P")
        Dim F = TestData.Start_With_Pack(Rack_Setup)
        Dim R = Zentaza.My.MyProject.Forms.Reports_PTL
        Dim Printed As Exception = Nothing
        Dim Print As EventHandler = Sub()
                                        Dim Bar = R.PrintPreviewDialog1.Controls.OfType(Of ToolBar).Single
                                        Printed = Record.Exception(Sub() GetType(ToolBar).GetMethod("OnButtonClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Bar, {New ToolBarButtonClickEventArgs(Bar.Buttons(0))}))
                                        If R.PrintPreviewDialog1.Visible Then R.PrintPreviewDialog1.Close()
                                    End Sub
        Dim Report As EventHandler = Sub()
                                         If Not R.Visible Then Return
                                         R.Rpt_Rack_Setup.Checked = True
                                         R.Rpt_Show_Btn.PerformClick()
                                         R.Close()
                                     End Sub
        AddHandler R.PrintPreviewDialog1.Shown, Print
        AddHandler R.VisibleChanged, Report
        F.ReportingToolStripMenuItem.PerformClick()
        RemoveHandler R.VisibleChanged, Report
        RemoveHandler R.PrintPreviewDialog1.Shown, Print
        Assert.Null(Printed)
        Assert.Equal("Print Preview", R.PrintPreviewDialog1.Name)
    End Sub

    ' Jobs 1 and 2: photos are for Visual Fill Board; with photo mode on, Pick_to_Light shows no photo
    ' buttons, at start or once a med is picked.
    <Fact>
    Public Sub No_Photo_Buttons_In_Pick_To_Light()
        Dev.Make_Devices("B,C,R,P")
        Dim F = TestData.Start_With_Pack(Rack_Setup & ";INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT) VALUES ('PTL_PHOTO', '', 1)")
        Assert.False(F.Take_Photo_Btn.Visible Or F.View_Photo.Visible Or F.Photo2_1.Visible)
        Pick_Med(F)
        Assert.False(F.Take_Photo_Btn.Visible Or F.View_Photo.Visible Or F.Photo2_1.Visible)
    End Sub

    ' Job 3: a double-click on the picked med (CellDoubleClick, which Mono raises) opens the pill
    ' rack once, on the med's drawer.
    <Fact>
    Public Sub Med_Double_Click_Opens_Its_Drawer()
        Dev.Make_Devices("B,C,R,P")
        Dim F = TestData.Start_With_Pack(Rack_Setup)
        Pick_Med(F)
        Dim P = Zentaza.My.MyProject.Forms.Pill_Rack
        Dim Opened As New List(Of String)
        Dim Look As EventHandler = Sub()
                                       If Not P.Visible Then Return
                                       Opened.Add(P.Drawer_No.Text)
                                       P.Cancel_Button.PerformClick()
                                   End Sub
        AddHandler P.VisibleChanged, Look
        GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F.DGV_Med, {New DataGridViewCellEventArgs(1, 0)})
        RemoveHandler P.VisibleChanged, Look
        Assert.Equal({"45"}, Opened)
    End Sub
End Class
