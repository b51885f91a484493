Imports Xunit
Public Class Check_Photo
    Sub L(s As String)
        System.IO.File.AppendAllText("/tmp/018_check.log", s & vbLf)
    End Sub
    <Fact>
    Public Sub Check_All()
        Dim F = TestData.Start_With_Pack("INSERT INTO LCL_CONFIG (ITEM, VALUECHAR, VALUEINT) VALUES ('PTL_PHOTO', '', 1), ('CAMERA_GUID', '@device:stand-in#camera0', 0), ('CAMERA_CALIBRATION', '10|10|200|100', 0)")
        F.DGV_Med.Rows(0).Selected = True
        Application.DoEvents()
        Dim Log As New List(Of String)
        L("status=" & F.Status_Camera.Text & "/" & F.Status_Camera.ForeColor.Name & " res=" & Photo_Module.Camera_Resolution & " list=" & String.Join(",", Main_Module.Camera_List.Select(Function(cm) cm.Camera_Name & cm.Frame_Width & "x" & cm.Frame_Height)))
        Dim P = Zentaza.My.MyProject.Forms.Show_Photo
        Dim S = Zentaza.My.MyProject.Forms.Photo_Search
        Dim D = Zentaza.My.MyProject.Forms.Photo_Display
        Dim C = Zentaza.My.MyProject.Forms.Calibrate_Dialog
        Dim PC = Zentaza.My.MyProject.Forms.Photo_Config
        Dim Archive As Boolean = False
        Dim Driver As New Timer With {.Interval = 300}
        AddHandler Driver.Tick, Sub()
                                    Try
                                        If P.Visible AndAlso P.Validate_Btn.Visible Then L("showphoto label=" & P.Label1.Text & " drug=" & P.Drug_Name.Text) : P.Validate_Btn.PerformClick()
                                        If False Then
                                            L("display tag=" & D.PictureBox1.Tag & " img=" & If(D.PictureBox1.BackgroundImage Is Nothing, "none", D.PictureBox1.BackgroundImage.Width & "x" & D.PictureBox1.BackgroundImage.Height) & " drug=" & D.Drug_Name.Text & " n=" & D.Nb_Photos & " lbl=" & D.Photo1_Lbl.Text)
                                            D.Close()
                                        ElseIf S.Visible Then
                                            S.PAtient_NAme.Text = "SMITH"
                                            If Archive Then S.Search_Archive.PerformClick() Else S.Search_Btn.PerformClick()
                                            L("search arch=" & Archive & " rows=" & String.Join(";", S.DGV_Patient.Rows.Cast(Of DataGridViewRow).Select(Function(R) String.Join("|", R.Cells.Cast(Of DataGridViewCell).Select(Function(x) x.Value)))))
                                            If S.DGV_Patient.RowCount > 0 Then
                                                S.DGV_Patient.Rows(0).Selected = True
                                                Dim m = GetType(DataGridView).GetMethod("OnCellContentDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                                m.Invoke(S.DGV_Patient, {New DataGridViewCellEventArgs(0, 0)})
                                            End If
                                            S.Close()
                                        End If
                                        If PC.Visible Then
                                            PC.ComboBox1.SelectedIndex = 2 : PC.CheckBox1.Checked = True : PC.OK_Button.PerformClick()
                                        End If
                                        If C.Visible Then
                                            L("calib img=" & If(C.PictureBox1.Image Is Nothing, "none", C.PictureBox1.Image.Width & "x" & C.PictureBox1.Image.Height) & " cams=" & C.Cameras_Avail.Items.Count & " HD=" & C.HD.Checked & " FHD=" & C.Full_HD.Checked & " UHD=" & C.Ultra_HD.Checked & "/" & C.Ultra_HD.Enabled & " ok=" & C.OK_Button.Enabled & " err=" & C.Error_Lbl.Text)
                                            Dim t = GetType(Calibrate_Dialog)
                                            Dim bf = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                                            t.GetMethod("pictureBox1_MouseDown", bf).Invoke(C, {C.PictureBox1, New MouseEventArgs(MouseButtons.Left, 1, 20, 20, 0)})
                                            t.GetMethod("pictureBox1_MouseMove", bf).Invoke(C, {C.PictureBox1, New MouseEventArgs(MouseButtons.Left, 1, 120, 80, 0)})
                                            t.GetMethod("pictureBox1_MouseUp", bf).Invoke(C, {C.PictureBox1, New MouseEventArgs(MouseButtons.Left, 1, 120, 80, 0)})
                                            C.Full_HD.Checked = True
                                            L("calib after ok=" & C.OK_Button.Enabled & " err=" & C.Error_Lbl.Text & " pb=" & C.PictureBox1.Width & "x" & C.PictureBox1.Height)
                                            C.OK_Button.PerformClick()
                                        End If
                                    Catch ex As Exception
                                        L("EX " & ex.ToString)
                                    End Try
                                End Sub
        Driver.Start()
        Dim T2 As New Timer With {.Interval = 300}
        AddHandler T2.Tick, Sub()
                                If D.Visible Then
                                    L("display tag=" & D.PictureBox1.Tag & " img=" & If(D.PictureBox1.BackgroundImage Is Nothing, "none", D.PictureBox1.BackgroundImage.Width & "x" & D.PictureBox1.BackgroundImage.Height) & " drug=" & D.Drug_Name.Text & " n=" & D.Nb_Photos & " lbl=" & D.Photo1_Lbl.Text & " db=" & D.Photo_DB_to_Use)
                                    D.Close()
                                End If
                            End Sub
        T2.Start()
        L("btn vis=" & F.Take_Photo_Btn.Visible & " en=" & F.Take_Photo_Btn.Enabled & " txt=" & F.Take_Photo_Btn.Text & " p21=" & F.Photo2_1.Text)
        F.Take_Photo_Btn.PerformClick()
        L("after photo: viewvis=" & F.View_Photo.Visible & " tag=" & F.DGV_Med.Rows(0).Cells(3).Tag & " rows=" & TestData.Query(Main_Module.Common.History_DataBase, "SELECT COUNT(*) || '/' || PHOTO1_RES || '/' || PACK_ID || '/' || CALL_TSTAMP || '/' || BOARD_SEQ FROM HIST_PTL_PHOTO"))
        F.View_Photo.PerformClick()
        F.PhotoSearchToolStripMenuItem.PerformClick()
        ' archive
        Dim Arch = Main_Module.Common.Archive_DataBase
        For Each tb In {"HISTORY", "HIST_MEDS", "HIST_PTL_PHOTO", "VFA_PAGES", "VFA_BLISTER"}
            Dim cnt = TestData.Query(Main_Module.Common.History_DataBase, "SELECT COUNT(*) FROM " & tb)
            L(tb & "=" & cnt)
        Next
        Dim Hist = System.IO.Path.Combine(Global.Common.SQL_Cls.DataDir, "ZENTAZAHIST.DB3")
        L("arch db=" & Arch & " hist=" & Main_Module.Common.History_DataBase)
        Try
            TestData.Exec(Arch, "ATTACH DATABASE '" & Hist & "' AS H; INSERT INTO HISTORY SELECT * FROM H.HISTORY; INSERT INTO HIST_MEDS SELECT * FROM H.HIST_MEDS; INSERT INTO HIST_PTL_PHOTO SELECT * FROM H.HIST_PTL_PHOTO; INSERT INTO VFA_PAGES SELECT * FROM H.VFA_PAGES; INSERT INTO VFA_BLISTER SELECT * FROM H.VFA_BLISTER;")
            TestData.Exec(Main_Module.Common.History_DataBase, "DELETE FROM HIST_PTL_PHOTO")
        Catch ex As Exception
            L("arch copy EX " & ex.Message)
        End Try
        Archive = True
        F.PhotoSearchToolStripMenuItem.PerformClick()
        F.PhotoRetentionToolStripMenuItem.PerformClick()
        L("cfg photo=" & Main_Module.Config.Common.PTL_Photo & " pack=" & Main_Module.Config.Common.PTL_Photo_Pack)
        F.CameraCalibrationToolStripMenuItem.PerformClick()
        L("cfg after calib: " & TestData.Query(Main_Module.Common.Config_DataBase, "SELECT group_concat(ITEM || '=' || VALUECHAR || '/' || VALUEINT || '/' || CONFIG_NO, '; ') FROM LCL_CONFIG WHERE ITEM LIKE 'CAMERA%' OR ITEM LIKE 'PTL_PHOTO%'") & " cal=" & Main_Module.Config.Common.Camera_Calibration.ToString & " res=" & Main_Module.Config.Common.Camera_Resolution)
        Driver.Dispose()
        L("dialogs=" & String.Join(";", TestData.Dialogs))
        
    End Sub
End Class
