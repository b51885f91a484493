' Holds Form1's handlers for the report-configuration screen: option help boxes, image path
' pickers, line-count defaults, and the report preview cycle. A preview click goes through
' Set_Preview_Initial_Tasks, which snapshots the REPORTING table into PREVIEW, saves pending
' edits, applies the view settings and disables every preview button. The click then writes a
' sample patient record, encrypted, to the preview data file. Wait_For_Preview_to_Appear keeps
' Timer2 on until the preview flag file exists, then switches to Timer1.
' Wait_For_Preview_to_Be_Closed stops Timer1 once that file is gone, then re-enables the buttons
' and calls Restore_Original_Config.
Imports Common

Partial Module Main_Module

    ''' <summary>
    ''' Keeps each of the three final text lines paired with a count of at least 1 once it has any
    ''' text. For example, typing "x" into Text2 while Cnt2 is 0 sets Cnt2 to 1, and lines whose box
    ''' is empty are left alone. The length test does not trim, so a single space is enough to raise
    ''' the count.
    ''' </summary>
    Private Sub MOR_Final_TextChanged(sender As Object, e As EventArgs)
        If Form1.MOR_Final_Text1.Text.Length > 0 And Form1.MOR_Final_Cnt1.Value <= 0 Then
            Form1.MOR_Final_Cnt1.Value = 1
        End If
        If Form1.MOR_Final_Text2.Text.Length > 0 And Form1.MOR_Final_Cnt2.Value <= 0 Then
            Form1.MOR_Final_Cnt2.Value = 1
        End If
        If Form1.MOR_Final_Text3.Text.Length > 0 And Form1.MOR_Final_Cnt3.Value <= 0 Then
            Form1.MOR_Final_Cnt3.Value = 1
        End If
    End Sub

    ''' <summary>
    ''' Checks all three lines, not just the first, and zeroes the count of any box that is empty or
    ''' only whitespace. This undoes a count of 1 that TextChanged set for a box holding only
    ''' spaces.
    ''' </summary>
    Private Sub MOR_Final_Text1_Leave(sender As Object, e As EventArgs)
        If Form1.MOR_Final_Text1.Text.Trim.Length = 0 Then Form1.MOR_Final_Cnt1.Value = 0
        If Form1.MOR_Final_Text2.Text.Trim.Length = 0 Then Form1.MOR_Final_Cnt2.Value = 0
        If Form1.MOR_Final_Text3.Text.Trim.Length = 0 Then Form1.MOR_Final_Cnt3.Value = 0
    End Sub

    ''' <summary>
    ''' These QM_ handlers only show a fixed explanation of the matching option and change no
    ''' settings.
    ''' </summary>
    Private Sub QM_MAR_Presc_Click(sender As Object, e As EventArgs)
        MsgBox("This option checked will Print the Medication Prescriber in the body of the Report")
    End Sub

    Private Sub QM_MAR_start_End_Dates_Click(sender As Object, e As EventArgs)
        MsgBox("This option checked will allow the possibility to Enter Start and End Dates of Prescriptions in the Patient Profile and possibility to print it in the Report")
    End Sub
    ''' <summary>
    ''' Choose_Image receives the current path and its return value replaces the field. Whatever it
    ''' returns for a cancelled pick is what the field keeps.
    ''' </summary>
    Private Sub POS_Top_Img_Choose_Click(sender As Object, e As EventArgs)
        Form1.POS_Top_Image.Text = Choose_Image(Form1.POS_Top_Image.Text)
    End Sub
    ''' <summary>
    ''' Clearing sets the path to an empty string, which the field holds when no image is chosen.
    ''' </summary>
    Private Sub POS_Top_Image_Clr_Click(sender As Object, e As EventArgs)
        Form1.POS_Top_Image.Text = ""
    End Sub
    Private Sub POS_Bot_Img_Choose_Click(sender As Object, e As EventArgs)
        Form1.POS_Bot_Image.Text = Choose_Image(Form1.POS_Bot_Image.Text)
    End Sub
    Private Sub POS_bOT_Img_Clear_Click(sender As Object, e As EventArgs)
        Form1.POS_Bot_Image.Text = ""
    End Sub
    Private Sub POC_Top_Img_Choose_Click(sender As Object, e As EventArgs)
        Form1.POC_Top_Image.Text = Choose_Image(Form1.POC_Top_Image.Text)
    End Sub
    Private Sub POC_Top_Image_Clr_Click(sender As Object, e As EventArgs)
        Form1.POC_Top_Image.Text = ""
    End Sub
    Private Sub POC_Bot_Img_Choose_Click(sender As Object, e As EventArgs)
        Form1.POC_Bot_Image.Text = Choose_Image(Form1.POC_Bot_Image.Text)
    End Sub
    Private Sub POC_bOT_Img_Clear_Click(sender As Object, e As EventArgs)
        Form1.POC_Bot_Image.Text = ""
    End Sub


    Private Sub QM_MAR_Brand_Click(sender As Object, e As EventArgs)
        MsgBox("This option checked will Print the Medication Brand Name on the Report if available")
    End Sub
    Private Sub QM_POS_RxType_Click_1(sender As Object, e As EventArgs)
        MsgBox("This option checked will Print the Prescription type on the POS")
    End Sub
    Private Sub QM_POS_Disp_Qty_Click(sender As Object, e As EventArgs)
        MsgBox("This option checked will Print the Dispensed Qty on the POS")
    End Sub
    Private Sub QM_POS_NDC_Click(sender As Object, e As EventArgs)
        MsgBox("This option checked will Print the Medication NDC Number on the POS")
    End Sub
    Private Sub QM_POS_Allergies_Click(sender As Object, e As EventArgs)
        MsgBox("This option checked will Print the Patient Allergies for that Med on the POS")
    End Sub
    Private Sub QM_POS_Presc_Qty_Click(sender As Object, e As EventArgs)
        MsgBox("This option checked will Print the Prescribed Qty for that Med on the POS")
    End Sub
    ''' <summary>
    ''' Not_Ok_Msg is built elsewhere. This only shows it as an information box.
    ''' </summary>
    Private Sub Why_Not_Ok_Click(sender As Object, e As EventArgs)
        MsgBox(Not_Ok_Msg, MsgBoxStyle.Information)
    End Sub
    Private Sub QM_MAR_Qty_Click(sender As Object, e As EventArgs)
        MsgBox("This option checked will Print the Dispensing and Total Qty of the Med on the Report")
    End Sub
    Private Sub QM_MVR_ALL_Meds_Click(sender As Object, e As EventArgs)
        MsgBox("This option checked will Print All Meds in the Medication Verification Report, even if it does not appear in any blister pack")
    End Sub
    Private Sub QM_MAR_Date_Block_Repeat_Click(sender As Object, e As EventArgs)
        MsgBox("This option will print a Date Block after each MED on the Report")
    End Sub

#Region "Preview"
    ''' <summary>
    ''' Timer-style poll: it enables Timer2 on every call, so polling continues until the preview
    ''' flag file shows up. Set_Preview_Initial_Tasks also calls it once directly, before the click
    ''' handler has written the preview data file.
    ''' </summary>
    Private Sub Wait_For_Preview_to_Appear(sender As Object, e As EventArgs)

        Form1.Timer2.Enabled = True
        ' The flag file's path is SQL_Cls.DataDir joined with Non_SQL.Preview_On. It existing
        ' means the preview is up, so the progress window is hidden.
        If My.Computer.FileSystem.FileExists(SQL_Cls.DataDir & Non_SQL.Preview_On) Then
            If Generate_Preview.Visible = True Then
                Generate_Preview.Hide()
            End If
            ' Timer2 must be off before Timer1 starts, so the appear check and the close check
            ' never run together.
            Form1.Timer2.Enabled = False
            Form1.Timer1.Enabled = True 'Call the Other Timer to Repeatedly check for when the preview file is deleted
        End If
    End Sub
    ''' <summary>
    ''' Copies REPORTING into PREVIEW only when PREVIEW is empty. A snapshot left from an earlier
    ''' preview is therefore kept and never overwritten by settings changed since. If the connection
    ''' fails to open, nothing is copied and only Dispose runs.
    ''' </summary>
    Sub Copy_Config()
        Dim Cn1 As New SQL_Cls.SQL_Connectors(1)

        If Common.OpenConnection2(Cn1.Conn, Common.Config_DataBase) Then
            Cn1.Cmd.CommandText = "SELECT COUNT(*) FROM PREVIEW"

            ' ExecuteScalar returns the row count as an object, so CInt is needed before
            ' comparing.
            If CInt(Cn1.Cmd.ExecuteScalar) = 0 Then
                Cn1.Cmd.CommandText = "INSERT INTO PREVIEW (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) " &
                                       "SELECT ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO FROM REPORTING"
                Cn1.Cmd.ExecuteNonQuery()
            End If

            Cn1.Conn.Close()
        End If

        Cn1.Dispose()
    End Sub
    ''' <summary>
    ''' Puts the snapshot back: REPORTING is replaced by PREVIEW's rows, but only when PREVIEW holds
    ''' at least one row, so an empty snapshot never wipes REPORTING.
    ''' </summary>
    Sub Restore_Copied_Config()
        Dim Cn1 As New SQL_Cls.SQL_Connectors(1)

        If Common.OpenConnection2(Cn1.Conn, Common.Config_DataBase) Then
            Cn1.Cmd.CommandText = "SELECT COUNT(*) FROM PREVIEW"

            If CInt(Cn1.Cmd.ExecuteScalar) > 0 Then
                ' The delete runs in its own transaction and is committed before the insert
                ' starts.
                Cn1.Trx = Cn1.Conn.BeginTransaction()
                Cn1.Cmd.Transaction = Cn1.Trx
                Cn1.Cmd.CommandText = "DELETE FROM REPORTING"
                Cn1.Cmd.ExecuteNonQuery()
                Cn1.Trx.Commit()

                ' The columns match Copy_Config exactly, so a copy followed by a restore gives
                ' back the same ITEM, VALUECHAR, VALUEINT, KEEP and CONFIG_NO rows.
                Cn1.Cmd.CommandText = "INSERT INTO REPORTING (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) " &
                                       "SELECT ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO FROM PREVIEW"
                Cn1.Cmd.ExecuteNonQuery()
            End If

            Cn1.Conn.Close()
        End If

        Cn1.Dispose()
    End Sub
    ''' <summary>
    ''' Empties PREVIEW, so the next Copy_Config takes a fresh snapshot instead of keeping the old
    ''' one.
    ''' </summary>
    Sub Delete_Copy_Config()
        Dim Cn1 As New SQL_Cls.SQL_Connectors(1)

        If Common.OpenConnection2(Cn1.Conn, Common.Config_DataBase) Then
            Cn1.Cmd.CommandText = "DELETE FROM PREVIEW"
            Cn1.Cmd.ExecuteNonQuery()
            Cn1.Conn.Close()
        End If

        Cn1.Dispose()
    End Sub
    ''' <summary>
    ''' Copy_Config runs first, so the snapshot holds REPORTING as it was before Save_Config writes
    ''' the pending changes.
    ''' </summary>
    Sub Set_Preview_Config()

        Copy_Config()
        Validate_Change_In_Config()

        ' Save_Cfg_Cmds must already exist here; Save_Config runs only when it has entries after
        ' validation. The configuration is then reloaded, as Save does, so later edits compare
        ' with what is now stored.
        If Save_Cfg_Cmds.Count > 0 Then
            Save_Config()
            Remove_All_change_Handlers()
            Load_Config(Curr_Cfg_No)
            Set_All_change_Handlers()
        End If

        ' The list from Change_Config_For_View takes the place of the earlier one. It is what
        ' stays in Original_Preview_Values until the next preview.
        Original_Preview_Values.Clear()
        Original_Preview_Values = Change_Config_For_View()

    End Sub
    ''' <summary>
    ''' The order matters. The progress window is shown and painted, Timer1 is stopped so a close
    ''' check from an earlier preview cannot fire, and the buttons are disabled so no second preview
    ''' starts. Only then do the configuration changes and the first appear check run.
    ''' </summary>
    Sub Set_Preview_Initial_Tasks()

        Generate_Preview.Show()
        ' Lets the message loop process pending events so Generate_Preview is drawn before the
        ' database work blocks the UI thread.
        Common.DoEvents()
        Form1.Timer1.Enabled = False
        Disable_Previews()
        Set_Preview_Config()
        ' Passing Form1 as sender and Nothing as e calls the poll routine directly, outside any
        ' timer tick.
        Wait_For_Preview_to_Appear(Form1, Nothing)

    End Sub
    ''' <summary>
    ''' Covers the six preview buttons on Form1. The POC and MOR previews have handlers here, but no
    ''' button of theirs is in this list.
    ''' </summary>
    Sub Disable_Previews()
        Form1.MAR_Preview.Enabled = False
        Form1.POS_Preview_Button.Enabled = False
        Form1.RxLIst_Preview_Button.Enabled = False
        Form1.Profile_Preview_Button.Enabled = False
        Form1.MDC_Preview.Enabled = False
        Form1.QOH_Preview.Enabled = False
    End Sub
    ''' <summary>
    ''' Mirrors Disable_Previews exactly, control for control.
    ''' </summary>
    Sub Enable_Previews()
        Form1.MAR_Preview.Enabled = True
        Form1.POS_Preview_Button.Enabled = True
        Form1.RxLIst_Preview_Button.Enabled = True
        Form1.Profile_Preview_Button.Enabled = True
        Form1.MDC_Preview.Enabled = True
        Form1.QOH_Preview.Enabled = True
    End Sub
    ''' <summary>
    ''' Runs the close side of the cycle only once the flag file is gone. Until then each call does
    ''' nothing, and Timer1 stays on.
    ''' </summary>
    Private Sub Wait_For_Preview_to_Be_Closed(sender As Object, e As EventArgs)
        If My.Computer.FileSystem.FileExists(SQL_Cls.DataDir & Non_SQL.Preview_On) = False Then
            Enable_Previews()
            Form1.Timer1.Enabled = False
            ' Restore_Original_Config runs after Timer1 is switched off, so a later tick cannot
            ' start it again while it is still running.
            Restore_Original_Config()
            Form1.Save_Btn.Enabled = True
            Form1.OK_Button.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The sample data follows a fixed layout: a "P" line, one header record, a "T" line naming the
    ''' report type, then one "M" record per medication. Each record's fields are comma separated.
    ''' </summary>
    Private Sub MAR_Preview_Click(sender As Object, e As EventArgs)

        Set_Preview_Initial_Tasks()
        ' The line ending is vbNewLine, while the trailing strip later uses the characters of
        ' vbCrLf. With CR+LF line endings, every line ending is removed from the end of the text.
        Dim MAR_Data As String = "P" & vbNewLine

        ' Form1.Config_List.Text goes in as a single comma-separated field. A comma in the
        ' configuration name is written as "&comma" so it stays one field.
        MAR_Data += "FID_12345,BLOW,JOE,,1990/11/16,111 STREET RD.,,THATCITY,CA,12345,,2018-05-08,7,EN,,Preview Facility,,,,M,,,," &
                    "Morning,Noon,Evening,BedTime,," & Form1.Config_List.Text.Replace(",", "&comma") & "," & vbNewLine
        MAR_Data += "T MAR" & vbNewLine
        ' Field values that contain commas, such as the colour text "RED&comma ROUND", use the
        ' same "&comma" marker as the configuration name, so every record keeps its field count.
        MAR_Data += "M,LITHIUM CARB 300MG,CAP,PINK CAP,28,Take 2 capsules by mouth twice a day.,DR. PRESTON,PRN1,00054252731,0,1,Roxane,,,,,,,,,,,,,,28,,,54 463/54 463,,,Morning,Noon,Evening,Bedtime,," & vbNewLine
        MAR_Data += "M,MINOCYCLINE 100MG,CAP,WHITE/GREEN CAP,14,Take 1 capsule by mouth twice a day. ,DR. ALDEN,1.0;0;0;1.0,00115701813,0,1,Global,,,,,,,,,,,,,,28,,,,,,,,,,," & vbNewLine
        MAR_Data += "M,HYDROXYZINE HCL 25MG,TAB,BLUE ROUND M/H25,70,Take 2 tablets by mouth 3 times a day And 4 tablets by mouth at bedTime. ,DR. PRESTON,2.0;2.0;2.0;4.0,00378258701,0,1,Mylan,,,,,,,,,,,,,,28,,,,,,,,,,," & vbNewLine
        MAR_Data += "M,PROPRANOLOL 20MG,TAB,BLUE ROUND P/20,14,Take 1 tablet by mouth twice a day.,DR. PRESTON,1.0;0;0;1.0,23155011110,0,1,Heritage,,,,,,,,,,,,,,28,,,,,,,,,,," & vbNewLine
        MAR_Data += "M600832,Auro-Dri ,ML,clear drops,7,Instill 1 drop In Each ear after bedtime shower (8:00pm).,BRANDT&comma ELLEN,0;0;0;1.0,63736327002,0,1,,,,,,,,,,,,,,,28,,,,,,,,,,," & vbNewLine
        MAR_Data += "M,PRILOSEC OTC 20MG,TAB,SALMON OBLONG,7,Take 1 tablet by mouth daily. ,DR. WINSLOW,1.0;0;0;0,37000035906,0,1,,,,,,,,,,,,,,,28,,,,,,,,,,omeprazole," & vbNewLine
        MAR_Data += "M,TYLENOL W/CODEINE TABS NO 3MG,TAB,RED&comma ROUND,28,Take as Needed,,PRN1,551541908,0,1,,,214798237-2,2012/04,,,,,,,,,,,28,,,,,,Morning,Noon,Evening,Bedtime,Acetaminophen & Codeine," & vbNewLine
        MAR_Data += "M,FLUVOXAMINE 50MG,TAB,TAN FOOTBALL 12 25,7,Take 1 Tablet by mouth at bedTime.,DR. PRESTON,0;0;0;1.0,62559015901,0,1,,,,,,,,,,,,,,,28,,,,,,,,,,," & vbNewLine

        ' StreamWriter with only a path replaces any earlier preview data file instead of
        ' appending to it.
        Dim S As New IO.StreamWriter(SQL_Cls.DataDir & Non_SQL.CfgPreview)

        ' TrimEnd strips every trailing CR and LF character, so the last "M" record is not
        ' followed by a line break. The whole text is then encrypted with Cmn_NonSQL.AES_Encrypt
        ' before it is written.
        S.Write(Cmn_NonSQL.AES_Encrypt(MAR_Data.TrimEnd(vbCrLf.ToCharArray())))
        S.Close()
        S.Dispose()

    End Sub
    ''' <summary>
    ''' Uses the same header and medication records as the MAR preview. Only the "T QOH" line
    ''' differs.
    ''' </summary>
    Private Sub QOH_Preview_Click(sender As Object, e As EventArgs)

        Set_Preview_Initial_Tasks()
        Dim QOH_Data As String = "P" & vbNewLine

        QOH_Data += "FID_12345,BLOW,JOE,,1990/11/16,111 STREET RD.,,THATCITY,CA,12345,,2018-05-08,7,EN,,Preview Facility,,,,M,,,," &
                    "Morning,Noon,Evening,BedTime,," & Form1.Config_List.Text.Replace(",", "&comma") & "," & vbNewLine
        QOH_Data += "T QOH" & vbNewLine
        QOH_Data += "M,LITHIUM CARB 300MG,CAP,PINK CAP,28,Take 2 capsules by mouth twice a day.,DR. PRESTON,PRN1,00054252731,0,1,Roxane,,,,,,,,,,,,,,28,,,54 463/54 463,,,Morning,Noon,Evening,Bedtime,," & vbNewLine
        QOH_Data += "M,MINOCYCLINE 100MG,CAP,WHITE/GREEN CAP,14,Take 1 capsule by mouth twice a day. ,DR. ALDEN,1.0;0;0;1.0,00115701813,0,1,Global,,,,,,,,,,,,,,28,,,,,,,,,,," & vbNewLine
        QOH_Data += "M,HYDROXYZINE HCL 25MG,TAB,BLUE ROUND M/H25,70,Take 2 tablets by mouth 3 times a day And 4 tablets by mouth at bedTime. ,DR. PRESTON,2.0;2.0;2.0;4.0,00378258701,0,1,Mylan,,,,,,,,,,,,,,28,,,,,,,,,,," & vbNewLine
        QOH_Data += "M,PROPRANOLOL 20MG,TAB,BLUE ROUND P/20,14,Take 1 tablet by mouth twice a day.,DR. PRESTON,1.0;0;0;1.0,23155011110,0,1,Heritage,,,,,,,,,,,,,,28,,,,,,,,,,," & vbNewLine
        QOH_Data += "M600832,Auro-Dri ,ML,clear drops,7,Instill 1 drop In Each ear after bedtime shower (8:00pm).,BRANDT&comma ELLEN,0;0;0;1.0,63736327002,0,1,,,,,,,,,,,,,,,28,,,,,,,,,,," & vbNewLine
        QOH_Data += "M,PRILOSEC OTC 20MG,TAB,SALMON OBLONG,7,Take 1 tablet by mouth daily. ,DR. WINSLOW,1.0;0;0;0,37000035906,0,1,,,,,,,,,,,,,,,28,,,,,,,,,,omeprazole," & vbNewLine
        QOH_Data += "M,TYLENOL W/CODEINE TABS NO 3MG,TAB,RED&comma ROUND,28,Take as Needed,,PRN1,551541908,0,1,,,214798237-2,2012/04,,,,,,,,,,,28,,,,,,Morning,Noon,Evening,Bedtime,Acetaminophen & Codeine," & vbNewLine
        QOH_Data += "M,FLUVOXAMINE 50MG,TAB,TAN FOOTBALL 12 25,7,Take 1 Tablet by mouth at bedTime.,DR. PRESTON,0;0;0;1.0,62559015901,0,1,,,,,,,,,,,,,,,28,,,,,,,,,,," & vbNewLine

        Dim S As New IO.StreamWriter(SQL_Cls.DataDir & Non_SQL.CfgPreview)

        S.Write(Cmn_NonSQL.AES_Encrypt(QOH_Data.TrimEnd(vbCrLf.ToCharArray())))

        S.Close()
        S.Dispose()
    End Sub
    ''' <summary>
    ''' Same records as the MAR preview under "T MOR". Only the capitalisation of some instruction
    ''' text differs.
    ''' </summary>
    Private Sub MOR_Preview_Click(sender As Object, e As EventArgs)

        Set_Preview_Initial_Tasks()
        Dim MOR_Data As String = "P" & vbNewLine

        MOR_Data += "FID_12345,BLOW,JOE,,1990/11/16,111 STREET RD.,,THATCITY,CA,12345,,2018-05-08,7,EN,,Preview Facility,,,,M,,,," &
                    "Morning,Noon,Evening,BedTime,," & Form1.Config_List.Text.Replace(",", "&comma") & "," & vbNewLine
        MOR_Data += "T MOR" & vbNewLine
        MOR_Data += "M,LITHIUM CARB 300MG,CAP,PINK CAP,28,Take 2 capsules by mouth twice a day.,DR. PRESTON,PRN1,00054252731,0,1,Roxane,,,,,,,,,,,,,,28,,,54 463/54 463,,,Morning,Noon,Evening,Bedtime,," & vbNewLine
        MOR_Data += "M,MINOCYCLINE 100MG,CAP,WHITE/GREEN CAP,14,Take 1 capsule by mouth twice a day. ,DR. ALDEN,1.0;0;0;1.0,00115701813,0,1,Global,,,,,,,,,,,,,,28,,,,,,,,,,," & vbNewLine
        MOR_Data += "M,HYDROXYZINE HCL 25MG,TAB,BLUE ROUND M/H25,70,Take 2 tablets by mouth 3 times a day and 4 tablets by mouth at bedTime. ,DR. PRESTON,2.0;2.0;2.0;4.0,00378258701,0,1,Mylan,,,,,,,,,,,,,,28,,,,,,,,,,," & vbNewLine
        MOR_Data += "M,PROPRANOLOL 20MG,TAB,BLUE ROUND P/20,14,Take 1 tablet by mouth twice a day.,DR. PRESTON,1.0;0;0;1.0,23155011110,0,1,Heritage,,,,,,,,,,,,,,28,,,,,,,,,,," & vbNewLine
        MOR_Data += "M600832,Auro-Dri ,ML,clear drops,7,Instill 1 drop in each ear after bedtime shower (8:00pm).,BRANDT&comma ELLEN,0;0;0;1.0,63736327002,0,1,,,,,,,,,,,,,,,28,,,,,,,,,,," & vbNewLine
        MOR_Data += "M,PRILOSEC OTC 20MG,TAB,SALMON OBLONG,7,Take 1 tablet by mouth daily. ,DR. WINSLOW,1.0;0;0;0,37000035906,0,1,,,,,,,,,,,,,,,28,,,,,,,,,,omeprazole," & vbNewLine
        MOR_Data += "M,TYLENOL W/CODEINE TABS NO 3MG,TAB,RED&comma ROUND,28,Take as Needed,,PRN1,551541908,0,1,,,214798237-2,2012/04,,,,,,,,,,,28,,,,,,Morning,Noon,Evening,Bedtime,Acetaminophen & Codeine," & vbNewLine
        MOR_Data += "M,FLUVOXAMINE 50MG,TAB,TAN FOOTBALL 12 25,7,Take 1 Tablet by mouth at bedTime.,DR. PRESTON,0;0;0;1.0,62559015901,0,1,,,,,,,,,,,,,,,28,,,,,,,,,,," & vbNewLine

        Dim S As New IO.StreamWriter(SQL_Cls.DataDir & Non_SQL.CfgPreview)

        S.Write(Cmn_NonSQL.AES_Encrypt(MOR_Data.TrimEnd(vbCrLf.ToCharArray())))

        S.Close()
        S.Dispose()
    End Sub

    ''' <summary>
    ''' This set leaves out the first medication used by the MAR, QOH and MOR previews and orders
    ''' the rest differently. The first record's dose field begins with 1.5 instead of 1.0.
    ''' </summary>
    Private Sub POS_Preview_Click(sender As Object, e As EventArgs)

        Set_Preview_Initial_Tasks()
        Dim POS_Data As String = "P" & vbNewLine

        POS_Data += "FID_12345,BLOW,JOE,,1990/11/16,111 STREET RD.,,THATCITY,CA,12345,,2018-05-08,7,EN,,Preview Facility,,,,M,,,," &
                    "Morning,Noon,Evening,BedTime,," & Form1.Config_List.Text.Replace(",", "&comma") & "," & vbNewLine
        POS_Data += "T POS" & vbNewLine
        POS_Data += "M,MINOCYCLINE 100MG,CAP,WHITE/GREEN CAP,14,Take 1 capsule by mouth twice a day. ,DR. ALDEN,1.5;0;0;1.0,00115701813,0,1,Global,,,,,,,,,,,,,,28,,,,,,,,,,," & vbNewLine
        POS_Data += "M,HYDROXYZINE HCL 25MG,TAB,BLUE ROUND M/H25,70,Take 2 tablets by mouth 3 times a day and 4 tablets by mouth at bedTime. ,DR. PRESTON,2.0;2.0;2.0;4.0,00378258701,0,1,Mylan,,,,,,,,,,,,,,28,,,,,,,,,,," & vbNewLine
        POS_Data += "M,TYLENOL W/CODEINE TABS NO 3MG,TAB,RED&comma ROUND,28,Take as Needed,,PRN1,551541908,0,1,,,214798237-2,2012/04,,,,,,,,,,,28,,,,,,Morning,Noon,Evening,Bedtime,Acetaminophen & Codeine," & vbNewLine
        POS_Data += "M,PROPRANOLOL 20MG,TAB,BLUE ROUND P/20,14,Take 1 tablet by mouth twice a day.,DR. PRESTON,1.0;0;0;1.0,23155011110,0,1,Heritage,,,,,,,,,,,,,,28,,,,,,,,,,," & vbNewLine
        POS_Data += "M600832,Auro-Dri ,ML,clear drops,7,Instill 1 drop in each ear after bedtime shower (8:00pm).,BRANDT&comma ELLEN,0;0;0;1.0,63736327002,0,1,,,,,,,,,,,,,,,28,,,,,,,,,,," & vbNewLine
        POS_Data += "M,PRILOSEC OTC 20MG,TAB,SALMON OBLONG,7,Take 1 tablet by mouth daily. ,DR. WINSLOW,1.0;0;0;0,37000035906,0,1,,,,,,,,,,,,,,,28,,,,,,,,,,omeprazole," & vbNewLine
        POS_Data += "M,FLUVOXAMINE 50MG,TAB,TAN FOOTBALL 12 25,7,Take 1 Tablet by mouth at bedTime.,DR. PRESTON,0;0;0;1.0,62559015901,0,1,,,,,,,,,,,,,,,28,,,,,,,,,,," & vbNewLine

        Dim S As New IO.StreamWriter(SQL_Cls.DataDir & Non_SQL.CfgPreview)

        S.Write(Cmn_NonSQL.AES_Encrypt(POS_Data.TrimEnd(vbCrLf.ToCharArray())))

        S.Close()
        S.Dispose()
    End Sub
    ''' <summary>
    ''' Same medication records as the POS preview under "T POC". The header record differs from the
    ''' other previews in one field only.
    ''' </summary>
    Private Sub POC_Preview_Click(sender As Object, e As EventArgs)

        Set_Preview_Initial_Tasks()
        Dim POC_Data As String = "P" & vbNewLine

        POC_Data += "FID_12345,BLOW,JOE,,1990/11/16,111 STREET RD.,,THATCITY,CA,12345,,2013-05-08,7,EN,,Preview Facility,,,,M,,,," &
                    "Morning,Noon,Evening,BedTime,," & Form1.Config_List.Text.Replace(",", "&comma") & "," & vbNewLine
        POC_Data += "T POC" & vbNewLine
        POC_Data += "M,MINOCYCLINE 100MG,CAP,WHITE/GREEN CAP,14,Take 1 capsule by mouth twice a day. ,DR. ALDEN,1.5;0;0;1.0,00115701813,0,1,Global,,,,,,,,,,,,,,28,,,,,,,,,,," & vbNewLine
        POC_Data += "M,HYDROXYZINE HCL 25MG,TAB,BLUE ROUND M/H25,70,Take 2 tablets by mouth 3 times a day and 4 tablets by mouth at bedTime. ,DR. PRESTON,2.0;2.0;2.0;4.0,00378258701,0,1,Mylan,,,,,,,,,,,,,,28,,,,,,,,,,," & vbNewLine
        POC_Data += "M,TYLENOL W/CODEINE TABS NO 3MG,TAB,RED&comma ROUND,28,Take as Needed,,PRN1,551541908,0,1,,,214798237-2,2012/04,,,,,,,,,,,28,,,,,,Morning,Noon,Evening,Bedtime,Acetaminophen & Codeine," & vbNewLine
        POC_Data += "M,PROPRANOLOL 20MG,TAB,BLUE ROUND P/20,14,Take 1 tablet by mouth twice a day.,DR. PRESTON,1.0;0;0;1.0,23155011110,0,1,Heritage,,,,,,,,,,,,,,28,,,,,,,,,,," & vbNewLine
        POC_Data += "M600832,Auro-Dri ,ML,clear drops,7,Instill 1 drop in each ear after bedtime shower (8:00pm).,BRANDT&comma ELLEN,0;0;0;1.0,63736327002,0,1,,,,,,,,,,,,,,,28,,,,,,,,,,," & vbNewLine
        POC_Data += "M,PRILOSEC OTC 20MG,TAB,SALMON OBLONG,7,Take 1 tablet by mouth daily. ,DR. WINSLOW,1.0;0;0;0,37000035906,0,1,,,,,,,,,,,,,,,28,,,,,,,,,,omeprazole," & vbNewLine
        POC_Data += "M,FLUVOXAMINE 50MG,TAB,TAN FOOTBALL 12 25,7,Take 1 Tablet by mouth at bedTime.,DR. PRESTON,0;0;0;1.0,62559015901,0,1,,,,,,,,,,,,,,,28,,,,,,,,,,," & vbNewLine

        Dim S As New IO.StreamWriter(SQL_Cls.DataDir & Non_SQL.CfgPreview)

        S.Write(Cmn_NonSQL.AES_Encrypt(POC_Data.TrimEnd(vbCrLf.ToCharArray())))

        S.Close()
        S.Dispose()
    End Sub

    ''' <summary>
    ''' Same medication records as the POS and POC previews, under the "T PROFILE" type line.
    ''' </summary>
    Private Sub Profile_Preview_Button_Click(sender As Object, e As EventArgs)

        Set_Preview_Initial_Tasks()
        Dim Profile_Data As String = "P" & vbNewLine

        Profile_Data += "FID_12345,BLOW,JOE,,1990/11/16,111 STREET RD.,,THATCITY,CA,12345,,2018-05-08,7,EN,,Preview Facility,,,,M,,,," &
                    "Morning,Noon,Evening,BedTime,," & Form1.Config_List.Text.Replace(",", "&comma") & "," & vbNewLine
        Profile_Data += "T PROFILE" & vbNewLine
        Profile_Data += "M,MINOCYCLINE 100MG,CAP,WHITE/GREEN CAP,14,Take 1 capsule by mouth twice a day. ,DR. ALDEN,1.5;0;0;1.0,00115701813,0,1,Global,,,,,,,,,,,,,,28,,,,,,,,,,," & vbNewLine
        Profile_Data += "M,HYDROXYZINE HCL 25MG,TAB,BLUE ROUND M/H25,70,Take 2 tablets by mouth 3 times a day and 4 tablets by mouth at bedTime. ,DR. PRESTON,2.0;2.0;2.0;4.0,00378258701,0,1,Mylan,,,,,,,,,,,,,,28,,,,,,,,,,," & vbNewLine
        Profile_Data += "M,TYLENOL W/CODEINE TABS NO 3MG,TAB,RED&comma ROUND,28,Take as Needed,,PRN1,551541908,0,1,,,214798237-2,2012/04,,,,,,,,,,,28,,,,,,Morning,Noon,Evening,Bedtime,Acetaminophen & Codeine," & vbNewLine
        Profile_Data += "M,PROPRANOLOL 20MG,TAB,BLUE ROUND P/20,14,Take 1 tablet by mouth twice a day.,DR. PRESTON,1.0;0;0;1.0,23155011110,0,1,Heritage,,,,,,,,,,,,,,28,,,,,,,,,,," & vbNewLine
        Profile_Data += "M600832,Auro-Dri ,ML,clear drops,7,Instill 1 drop in each ear after bedtime shower (8:00pm).,BRANDT&comma ELLEN,0;0;0;1.0,63736327002,0,1,,,,,,,,,,,,,,,28,,,,,,,,,,," & vbNewLine
        Profile_Data += "M,PRILOSEC OTC 20MG,TAB,SALMON OBLONG,7,Take 1 tablet by mouth daily. ,DR. WINSLOW,1.0;0;0;0,37000035906,0,1,,,,,,,,,,,,,,,28,,,,,,,,,,omeprazole," & vbNewLine
        Profile_Data += "M,FLUVOXAMINE 50MG,TAB,TAN FOOTBALL 12 25,7,Take 1 Tablet by mouth at bedTime.,DR. PRESTON,0;0;0;1.0,62559015901,0,1,,,,,,,,,,,,,,,28,,,,,,,,,,," & vbNewLine

        Dim S As New IO.StreamWriter(SQL_Cls.DataDir & Non_SQL.CfgPreview)

        ' Written to the same CfgPreview path as every other preview, so only the most recent
        ' click's data remains in the file.
        S.Write(Cmn_NonSQL.AES_Encrypt(Profile_Data.TrimEnd(vbCrLf.ToCharArray())))

        S.Close()
        S.Dispose()
    End Sub

#End Region

End Module
