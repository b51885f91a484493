Imports Xunit
Imports Dev = Zentaza.SafeNativeMethods
' THROWAWAY checks (deleted before the end)
Public Class Zz_Check
    Const Rack_Setup As String = "INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP) VALUES ('PTL_RACK_NDC', '123456789|2|F|12345678901||12/2027|', 45, 'Y');" &
                                 "INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES ('PTL_NDC_LEVEL', '', 9, 'Y', -1)"
    Sub Log(S As String)
        IO.File.AppendAllText("/tmp/zz/log.txt", S & vbLf)
    End Sub

    <Fact> Public Sub Z1_Qty_Color_PTL()
        Dev.Make_Devices("B,C,R,P")
        Dim F = TestData.Start_With_Pack()
        Dim D = Zentaza.My.MyProject.Forms.Qty_Color_Cfg
        Dim Drive As EventHandler = Sub()
                                        If Not D.Visible Then Return
                                        D.RB_QC.Checked = True
                                        D.ComboBox1.SelectedIndex = 4
                                        D.OK_Button.PerformClick()
                                    End Sub
        AddHandler D.VisibleChanged, Drive
        F.QtyToColorConfigToolStripMenuItem.PerformClick()
        RemoveHandler D.VisibleChanged, Drive
        Log("Z1 PTL_Color_Use=" & Main_Module.Config.Common.PTL_Color_Use & " c0=" & Main_Module.Config.Common.Pick_to_Light_Colors(0).Color & " qtytocolor=" & Main_Module.Qty_To_Color.Count & " rows=" & TestData.Query(Main_Module.Common.Config_DataBase, "SELECT GROUP_CONCAT(ITEM || '=' || VALUECHAR) FROM LCL_CONFIG WHERE ITEM LIKE 'PTL_%COLOR%'") & " dialogs=" & String.Join(";", TestData.Dialogs))
    End Sub

    <Fact> Public Sub Z2_Mark_Filled()
        Dev.Make_Devices("B,C,R,P")
        Dim F = TestData.Start_With_Pack(Rack_Setup)
        Dim V = Zentaza.My.MyProject.Forms.Barcode_Validation
        Dim Scan As EventHandler = Sub() If V.Visible Then V.Drawer_Barcode.Text = "12345678901$-$"
        AddHandler V.VisibleChanged, Scan
        F.DGV_Med.Rows(0).Selected = True
        Application.DoEvents()
        RemoveHandler V.VisibleChanged, Scan
        Log("Z2 packed=" & CStr(F.DGV_Med.Rows(0).Cells("Packed").Value) & " visible=" & F.Pack_filled.Visible)
        F.Pack_filled.PerformClick()
        Application.DoEvents()
        Log("Z2 filled=" & TestData.Query(Main_Module.Common.History_DataBase, "SELECT FILLED FROM VFA_PAGES WHERE PACK_GUID = 'P1'") & " dialogs=" & String.Join(";", TestData.Dialogs) & " cb=" & F.Pack_Set_CB.Text)
    End Sub

    <Fact> Public Sub Z3_Testers_Brightness()
        Dev.Make_Devices("B,C,R,P")
        Dim F = TestData.Start_With_Pack(Rack_Setup)
        Log("Z3 status=" & F.Status_32.Text & "|" & F.Status_28.Text & "|" & F.Status_Rack.Text & "|" & F.Status_Pump.Text & " dev=" & F.PTL32.Device_No & F.PTL28.Device_No & F.PTL_Rack.Device_No & F.PTL_Pump.Device_No)
        Dim R = Zentaza.My.MyProject.Forms.Rack_Tester
        Dim Lit As Integer = -1
        Dim DriveR As EventHandler = Sub()
                                         If Not R.Visible Then Return
                                         R.Drawer_No.SelectedIndex = 45
                                         Lit = Dev.Devices(2).Lit_Drawer
                                         Log("Z3 rack row/col " & R.Rack_Row.SelectedIndex & "/" & R.Rack_Column.SelectedIndex)
                                         R.Rack_Row.SelectedIndex = 2 : R.Rack_Column.SelectedIndex = 3
                                         Log("Z3 rack lit after row2col3=" & Dev.Devices(2).Lit_Drawer)
                                         R.Button1.PerformClick()
                                     End Sub
        AddHandler R.VisibleChanged, DriveR
        F.TestPillRackToolStripMenuItem.PerformClick()
        RemoveHandler R.VisibleChanged, DriveR
        Log("Z3 rack lit=" & Lit & " after close=" & Dev.Devices(2).Lit_Drawer)
        Dim T7 = Zentaza.My.MyProject.Forms.Tester_7
        Dim DriveT As EventHandler = Sub()
                                         If Not T7.Visible Then Return
                                         Dim Before = Dev.Devices(1).Frames.Count
                                         T7.Button3.PerformClick()
                                         T7.Send_Matrix.PerformClick()
                                         Log("Z3 t7 frames " & Before & "->" & Dev.Devices(1).Frames.Count & " nz=" & If(Dev.Devices(1).Frames.Count > 0, Dev.Devices(1).Frames.Last.Take(48).Count(Function(X) X <> 0), -1))
                                         T7.Test_All_Colors.PerformClick()
                                         TestData.Wait_For(Function() False, 2)
                                         T7.Clear_Btn.PerformClick()
                                         Log("Z3 t7 after allcolors frames=" & Dev.Devices(1).Frames.Count)
                                         T7.Close()
                                     End Sub
        AddHandler T7.VisibleChanged, DriveT
        F.Test28CellsBoardToolStripMenuItem.PerformClick()
        RemoveHandler T7.VisibleChanged, DriveT
        Dim B = Zentaza.My.MyProject.Forms.Brightness
        Dim DriveB As EventHandler = Sub()
                                         If Not B.Visible Then Return
                                         B.Brightness_Level.Value = 60
                                         Dim Before = Dev.Devices(0).Frames.Count
                                         B.GetType.GetMethod("Brightness_Level_MouseUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(B, {Nothing, Nothing})
                                         Log("Z3 bright frames " & Before & "->" & Dev.Devices(0).Frames.Count & " last49=" & If(Dev.Devices(0).Frames.Count > 0, Dev.Devices(0).Frames(Dev.Devices(0).Frames.Count - 1)(48), -1))
                                         B.OK_Button.PerformClick()
                                     End Sub
        AddHandler B.VisibleChanged, DriveB
        F.AdjustBrightnessToolStripMenuItem.PerformClick()
        RemoveHandler B.VisibleChanged, DriveB
        Log("Z3 bright cfg=" & Main_Module.Config.Common.PTL_Brightness & " row=" & TestData.Query(Main_Module.Common.Config_DataBase, "SELECT VALUEINT FROM LCL_CONFIG WHERE ITEM='PTL_BRIGHT'") & " dialogs=" & String.Join(";", TestData.Dialogs))
        ' Port detect: unplug the 28 board and refresh
        Dev.Make_Devices("B,R,P")
        F.Refresh_Btn.PerformClick()
        Application.DoEvents()
        Log("Z3 after refresh status=" & F.Status_32.Text & "|" & F.Status_28.Text & "|" & F.Status_Rack.Text & "|" & F.Status_Pump.Text & " dev=" & F.PTL32.Device_No & "," & F.PTL28.Device_No & "," & F.PTL_Rack.Device_No & "," & F.PTL_Pump.Device_No & " 28menu=" & F.Test28CellsBoardToolStripMenuItem.Enabled)
    End Sub

    <Fact> Public Sub Z4_Add_Med_Rack_View_QR()
        Dev.Make_Devices("B,C,R,P")
        Dim F = TestData.Start_With_Pack()
        TestData.Exec(Main_Module.Common.Drug_DataBase, "INSERT INTO NDC (NDC_NO, DRUG_NAME, DRUG_DESC) VALUES ('12345678901','ASPIRIN 81 MG','81 MG TAB')")
        TestData.Close_Forms.Add("PrintDialog")
        Dim P = Zentaza.My.MyProject.Forms.Pill_Rack
        Dim A = Zentaza.My.MyProject.Forms.Add_Med_Rack
        Dim RV = Zentaza.My.MyProject.Forms.Rack_View
        Dim Q = Zentaza.My.MyProject.Forms.Ask_Barcode_Sub_Info
        Dim DriveA As EventHandler = Sub()
                                         If Not A.Visible Then Return
                                         A.Fill_Grid("ASPIRIN", "")
                                         Log("Z4 add grid rows=" & A.DataGridView1.RowCount)
                                         A.DataGridView1.Rows(0).Cells(0).Value = 1
                                         A.SPC_Apply.Enabled = True
                                         A.SPC_Apply.PerformClick()
                                     End Sub
        Dim Cell As String = ""
        Dim DriveV As EventHandler = Sub()
                                         If Not RV.Visible Then Return
                                         Cell = CStr(RV.Rack_Grid.Rows(2).Cells(4).Value)
                                         RV.Close()
                                     End Sub
        Dim DriveQ As EventHandler = Sub()
                                         If Not Q.Visible Then Return
                                         Log("Z4 ask name=" & Q.Drug_Name.Text & " str=" & Q.Drug_Strength.Text)
                                         Q.OK_Button.PerformClick()
                                     End Sub
        Dim DriveP As EventHandler = Sub()
                                         If Not P.Visible Then Return
                                         P.Drawer_No.SelectedIndex = 44
                                         P.Add_Med_Btn.PerformClick()
                                         P.Button1.PerformClick()
                                         P.Drawer_No.SelectedIndex = 44
                                         Log("Z4 barcode btn=" & P.Barcode_Btn.Text)
                                         ' skipped print
                                         Log("Z4 drawer barcode=" & P.Drawer_Barcode.Text)
                                         Dim Qr = CType(P.GetType.GetMethod("GenerateQRCode", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(P, {"123456789", 20}), Image)
                                         Log("Z4 qr " & Qr.Width & "x" & Qr.Height)
                                         P.OK_Button.PerformClick()
                                     End Sub
        AddHandler A.VisibleChanged, DriveA
        AddHandler RV.VisibleChanged, DriveV
        AddHandler Q.VisibleChanged, DriveQ
        AddHandler P.VisibleChanged, DriveP
        F.PillRackToolStripMenuItem.PerformClick()
        RemoveHandler P.VisibleChanged, DriveP
        Log("Z4 view cell=" & Cell.Replace(vbCrLf, "/") & " saved=" & TestData.Query(Main_Module.Common.Config_DataBase, "SELECT GROUP_CONCAT(VALUEINT || ':' || VALUECHAR) FROM LCL_CONFIG WHERE ITEM='PTL_RACK_NDC'") & " dialogs=" & String.Join(";", TestData.Dialogs))
        TestData.Close_Forms.Remove("PrintDialog")
    End Sub

    <Fact> Public Sub Z5_Reports()
        Dev.Make_Devices("B,C,R,P")
        Dim F = TestData.Start_With_Pack(Rack_Setup)
        TestData.Exec(Main_Module.Common.History_DataBase, "INSERT INTO HIST_PTL_RACK (DRAWER_NO, NDC, BATCH, EXPIRY, TSTAMP) VALUES (45,'123456789','LOT7','12/2027','" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "')")
        Dim R = Zentaza.My.MyProject.Forms.Reports_PTL
        Dim Out As New List(Of String)
        Dim Drive As EventHandler = Sub()
                                        If Not R.Visible Then Return
                                        For Each Rb In {R.Rpt_Rack_Setup, R.Rpt_Replenish_Hist, R.Rpt_NDC_Usage, R.Rpt_Batch_Usage, R.Rpt_About_To_Expire}
                                            Rb.Checked = True
                                            Dim Closer As New Timer With {.Interval = 1500}
                                            Dim Pages As String = ""
                                            AddHandler Closer.Tick, Sub()
                                                                        Closer.Stop()
                                                                        Dim L = CType(R.GetType.GetField("Report_Info_List", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(R), IList)
                                                                        Pages = L.Count.ToString
                                                                        R.PrintPreviewDialog1.Close()
                                                                    End Sub
                                            Closer.Start()
                                            Try
                                                R.Rpt_Show_Btn.PerformClick()
                                            Catch ex As Exception
                                                Pages = "EX " & ex.Message
                                            End Try
                                            Closer.Stop()
                                            Out.Add(Rb.Name & "=" & Pages & " dlg=" & String.Join(";", TestData.Dialogs))
                                            TestData.Dialogs.Clear()
                                        Next
                                        R.Close()
                                    End Sub
        AddHandler R.VisibleChanged, Drive
        F.ReportingToolStripMenuItem.PerformClick()
        RemoveHandler R.VisibleChanged, Drive
        Log("Z5 " & String.Join(" || ", Out))
    End Sub

    <Fact> Public Sub Z6_PTL_Error()
        Dev.Make_Devices("B,C,R,P")
        Dim F = TestData.Start_With_Pack(Rack_Setup)
        TestData.Close_Forms.Add("PTL_Error")
        Dim E = Zentaza.My.MyProject.Forms.PTL_Error
        Dim Seen As String = ""
        Dim Drive As EventHandler = Sub() If E.Visible Then Seen = E.Label1.Text & "|" & E.Error_Msg.Text & "|" & E.Status_Error.Text
        AddHandler E.VisibleChanged, Drive
        Dev.Make_Devices("")
        Dim V = Zentaza.My.MyProject.Forms.Barcode_Validation
        Dim Scan As EventHandler = Sub() If V.Visible Then V.Drawer_Barcode.Text = "12345678901$-$"
        AddHandler V.VisibleChanged, Scan
        F.DGV_Med.Rows(0).Selected = True
        Application.DoEvents()
        RemoveHandler V.VisibleChanged, Scan
        RemoveHandler E.VisibleChanged, Drive
        TestData.Close_Forms.Remove("PTL_Error")
        Log("Z6 seen=" & Seen & " status=" & F.Status_32.Text & "|" & F.Status_Rack.Text & " dialogs=" & String.Join(";", TestData.Dialogs))
    End Sub
End Class
