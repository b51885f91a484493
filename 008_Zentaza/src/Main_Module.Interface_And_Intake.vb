' Handles the form events for choosing the pharmacy export file and for managing intake-time
' configurations. The browse button turns the current path into a folder and a file name, then
' either opens a folder browser or a file picker, depending on the selected interface. It writes
' the result back into ExtractFileName, passed through ResolveToUNC, often as a wildcard pattern
' rather than one file. The Leave and TextChanged handlers then check that value, reset Workfile
' and refresh tabs and buttons. The intake buttons open the Int_Time dialog in "New" or "Edit"
' mode, or remove an entry, and save through Save_Intake_Times. They share Curr_intake_Index,
' Deleted_Int_Times, Facilities and Common_Module.Config.Common.Intake_Times.
Partial Module Main_Module

    ''' <summary>
    ''' Starts the dialogs from the text already in ExtractFileName, so a second browse opens where
    ''' the last one ended. Cancelling either dialog leaves ExtractFileName unchanged.
    ''' </summary>
    Public Sub ExtractFileDialog_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Form1.OpenFileDialog1.Filter = "Zentaza Data Files | *.csv;*.txt;*.dat;*.drg"
        Form1.OpenFileDialog1.CheckFileExists = True
        Form1.OpenFileDialog1.CheckPathExists = True
        Form1.OpenFileDialog1.Title = "Choose Interface File..."
        Form1.OpenFileDialog1.AddExtension = True
        Dim wk_file As String = ""
        Dim wk_str As String = Form1.ExtractFileName.Text
        ' Moves characters from the end of the text into wk_file until a backslash is reached. For
        ' example, "D:\exp\in.csv" leaves wk_file = "in.csv" and wk_str = "D:\exp\". Text with no
        ' backslash moves entirely into wk_file and leaves wk_str empty.
        Do While Not wk_str.EndsWith("\") And wk_str.Length > 0
            wk_file = wk_str.Substring(wk_str.Length - 1, 1) + wk_file
            wk_str = wk_str.Substring(0, wk_str.Length - 1)
        Loop
        ' Drops the trailing backslash, so "D:\exp\" becomes "D:\exp". The folder check then gets
        ' a plain directory, and later joins such as wk_str & "\*" do not produce a double
        ' backslash.
        wk_str = wk_str.TrimEnd("\"c)
        ' An empty or missing folder falls back to the drive root "C:". The check below then
        ' decides whether even that can be used.
        If Not Common_Module.Cmn_NonSQL.Directory_Exists(wk_str, Common_Module.Config.Common.No_Ping) Then
            wk_str = "C:"
        End If

        If Common_Module.Cmn_NonSQL.Directory_Exists(wk_str, Common_Module.Config.Common.No_Ping) Then
            Form1.OpenFileDialog1.InitialDirectory = wk_str
            Form1.OpenFileDialog1.RestoreDirectory = True

            ' The existence check uses the full path, but only the bare file name is preselected,
            ' because InitialDirectory already points at the folder.
            If Common_Module.Cmn_NonSQL.File_Exists(Form1.ExtractFileName.Text, Common_Module.Config.Common.No_Ping) Then
                Form1.OpenFileDialog1.FileName = wk_file
            Else
                Form1.OpenFileDialog1.FileName = ""
            End If
        Else
            Form1.OpenFileDialog1.InitialDirectory = "C:"

        End If

        ' Each named interface below follows the same steps: show a hint, open
        ' FolderBrowserDialog1, then append that interface's fixed name or wildcard to the chosen
        ' folder. For example, choosing folder F here stores the ResolveToUNC form of F followed
        ' by "\pacmed_order*.dat".
        If Form1.interface_name.Text = "Pharmaserv" Then
            Form1.OpenFileDialog1.InitialDirectory = wk_str
            Form1.OpenFileDialog1.FileName = wk_str & "\pacmed_order_*"
            MsgBox("Pharmaserv interface always uses same filename.  Browse through proper Directory And click OK!")
            If Form1.FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Form1.ExtractFileName.Text = Common_Module.Cmn_NonSQL.ResolveToUNC(Form1.FolderBrowserDialog1.SelectedPath) & "\pacmed_order*.dat"
            End If
        ElseIf (Form1.interface_name.Text = "Liberty") Then
            Form1.OpenFileDialog1.InitialDirectory = wk_str
            Form1.OpenFileDialog1.FileName = wk_str & "\Zentaza.txt"
            MsgBox("Liberty interface always uses same filename.  Browse through proper Directory And click OK!")
            If Form1.FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Form1.ExtractFileName.Text = Common_Module.Cmn_NonSQL.ResolveToUNC(Form1.FolderBrowserDialog1.SelectedPath) & "\Zentaza.txt"
            End If
        ElseIf (Form1.interface_name.Text = "SharpRx") Then
            Form1.OpenFileDialog1.InitialDirectory = wk_str
            Form1.OpenFileDialog1.FileName = wk_str & "\*.txt"
            MsgBox("SharpRx filenames change for every run.  Browse through proper Directory And click OK!")
            If Form1.FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' Both "*.txt" interfaces store a pattern instead of a file, because the export
                ' name differs on every run.
                Form1.ExtractFileName.Text = Common_Module.Cmn_NonSQL.ResolveToUNC(Form1.FolderBrowserDialog1.SelectedPath) & "\*.txt"
            End If
        ElseIf (Form1.interface_name.Text = "ScriptPro") Then
            Form1.OpenFileDialog1.InitialDirectory = wk_str
            Form1.OpenFileDialog1.FileName = wk_str & "\*.txt"
            MsgBox("ScriptPro filenames change for every run.  Browse through proper Directory And click OK!")
            If Form1.FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Form1.ExtractFileName.Text = Common_Module.Cmn_NonSQL.ResolveToUNC(Form1.FolderBrowserDialog1.SelectedPath) & "\*.txt"
            End If
        ElseIf (Form1.interface_name.Text = "PharmNet") Then
            Form1.OpenFileDialog1.FileName = wk_str & "\*"
            MsgBox("PharmNet filenames change for every Patient.  Browse through proper Directory And click OK!")
            If Form1.FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' The hint says names change per patient, so the pattern takes every ".dat" file
                ' in the folder.
                Form1.ExtractFileName.Text = Common_Module.Cmn_NonSQL.ResolveToUNC(Form1.FolderBrowserDialog1.SelectedPath) & "\*.dat"
            End If
        ElseIf (Form1.interface_name.Text = "PacMed Generic with NDC") Then
            Form1.OpenFileDialog1.FileName = wk_str & "\*"
            MsgBox("PacMed Generic always uses same filename.  Browse through proper Directory And click OK!")
            If Form1.FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Form1.ExtractFileName.Text = Common_Module.Cmn_NonSQL.ResolveToUNC(Form1.FolderBrowserDialog1.SelectedPath) & "\*.drg"
            End If
        ElseIf (Form1.interface_name.Text = "PharmacyRx") Then
            Form1.OpenFileDialog1.FileName = wk_str & "\*"
            MsgBox("PharmacyRX filenames change based on Time And Facility.  Browse through proper Directory And click OK!")
            If Form1.FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' "*.20*" matches any file whose extension begins with "20", such as "a.2024" or
                ' "b.20x".
                Form1.ExtractFileName.Text = Common_Module.Cmn_NonSQL.ResolveToUNC(Form1.FolderBrowserDialog1.SelectedPath) & "\*.20*"
            End If
        ElseIf (Form1.interface_name.Text = "RNA") Then
            Form1.OpenFileDialog1.FileName = wk_str & "\*"
            MsgBox("RNA filenames change based on Time.  Browse through proper Directory And click OK!")
            If Form1.FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' The trailing "*" also matches extensions longer than "txt", such as ".txt1" or
                ' ".txt_old".
                Form1.ExtractFileName.Text = Common_Module.Cmn_NonSQL.ResolveToUNC(Form1.FolderBrowserDialog1.SelectedPath) & "\*.txt*"
            End If
        ElseIf (Form1.interface_name.Text = "NewLeaf") Then
            Form1.OpenFileDialog1.FileName = wk_str & "\*"
            MsgBox("NewLeaf filenames change based on Time.  Browse through proper Directory And click OK!")
            If Form1.FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Form1.ExtractFileName.Text = Common_Module.Cmn_NonSQL.ResolveToUNC(Form1.FolderBrowserDialog1.SelectedPath) & "\NewLeafRx_Zentaza*.dat"
            End If
        ElseIf (Form1.interface_name.Text = "Win-Rx") Then
            Form1.OpenFileDialog1.FileName = wk_str & "\*"
            MsgBox("Win-RX filenames change based on Time.  Browse through proper Directory And click OK!")
            If Form1.FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Form1.ExtractFileName.Text = Common_Module.Cmn_NonSQL.ResolveToUNC(Form1.FolderBrowserDialog1.SelectedPath) & "\ZENTAZA*.DAT"
            End If
        ElseIf (Form1.interface_name.Text = "PioneerRx") Then
            Form1.OpenFileDialog1.InitialDirectory = wk_str
            Form1.OpenFileDialog1.FileName = wk_str & "\*"
            MsgBox("PioneerRX filenames change based on Time.  Browse through proper Directory And click OK!")
            If Form1.FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Form1.ExtractFileName.Text = Common_Module.Cmn_NonSQL.ResolveToUNC(Form1.FolderBrowserDialog1.SelectedPath) & "\*.DAT"
            End If
        ElseIf (Form1.interface_name.Text = "QS/1") Then
            Form1.OpenFileDialog1.FileName = wk_str & "\*"
            MsgBox("QS1 filenames are Not static.  Simply choose proper Directory And click OK!")
            If Form1.FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' This pattern keeps only files whose names begin with "ZENTAZA", with any
                ' extension. The same pattern is used for two more interfaces further down.
                Form1.ExtractFileName.Text = Common_Module.Cmn_NonSQL.ResolveToUNC(Form1.FolderBrowserDialog1.SelectedPath) & "\ZENTAZA*.*"
            End If
        ElseIf (Form1.interface_name.Text = "Axys") Then
            Form1.OpenFileDialog1.FileName = wk_str & "\*"
            MsgBox("Axys filenames are Not static.  Simply choose proper Directory And click OK!")
            If Form1.FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Form1.ExtractFileName.Text = Common_Module.Cmn_NonSQL.ResolveToUNC(Form1.FolderBrowserDialog1.SelectedPath) & "\*.txt"
            End If
        ElseIf (Form1.interface_name.Text = "Tag Software") Then
            Form1.OpenFileDialog1.FileName = wk_str & "\*"
            MsgBox("Tag filenames are Not static.  Simply choose proper Directory And click OK!")
            If Form1.FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Form1.ExtractFileName.Text = Common_Module.Cmn_NonSQL.ResolveToUNC(Form1.FolderBrowserDialog1.SelectedPath) & "\*.csv"
            End If
        ElseIf (Form1.interface_name.Text = "PDX") Then
            Form1.OpenFileDialog1.FileName = wk_str & "\*"
            MsgBox("PDX filenames are Not static.  Simply choose proper Directory And click OK!")
            If Form1.FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Form1.ExtractFileName.Text = Common_Module.Cmn_NonSQL.ResolveToUNC(Form1.FolderBrowserDialog1.SelectedPath) & "\ZENTAZA*.*"
            End If
        ElseIf (Form1.interface_name.Text = "RxGenesys") Then
            Form1.OpenFileDialog1.FileName = wk_str & "\*.*"
            MsgBox("RxGenesys filenames are Not static.  Simply choose proper Directory And click OK!")
            If Form1.FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Form1.ExtractFileName.Text = Common_Module.Cmn_NonSQL.ResolveToUNC(Form1.FolderBrowserDialog1.SelectedPath) & "\ZENTAZA*.*"
            End If
        ElseIf (Form1.interface_name.Text = "OpusRx") Then
            Form1.OpenFileDialog1.FileName = wk_str & "\*"
            MsgBox("Opus Rx filenames are Not static.  Simply choose proper Directory And click OK!")
            If Form1.FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Form1.ExtractFileName.Text = Common_Module.Cmn_NonSQL.ResolveToUNC(Form1.FolderBrowserDialog1.SelectedPath) & "\*.txt"
            End If
        Else
            Form1.OpenFileDialog1.FileName = ""
            If Form1.OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Form1.ExtractFileName.Text = Common_Module.Cmn_NonSQL.ResolveToUNC(Form1.OpenFileDialog1.FileName)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs when focus leaves the path box. Any text containing "*" is taken as a pattern and is
    ''' not checked. A plain path that File_Exists rejects shows a message and calls Load_Config for
    ''' Curr_Cfg_No.
    ''' </summary>
    Public Sub ExtractFileName_Leave(sender As Object, e As EventArgs)

        If (Form1.ExtractFileName.Text.Contains("*")) Then
            ' OK, a wildcarded name
        ElseIf Not Common_Module.Cmn_NonSQL.File_Exists(Form1.ExtractFileName.Text, Common_Module.Config.Common.No_Ping) Then

            MsgBox("File does Not exist.  Action cancelled")
            Load_Config(Curr_Cfg_No)
        End If

    End Sub

    ''' <summary>
    ''' The QS1_HL7 tab is visible only for the two HL7 interface names. The refreshes and button
    ''' updates run on every call, whichever branch was taken. ExtractFileName_TextChanged also
    ''' calls this routine.
    ''' </summary>
    Private Sub interface_name_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        If (Form1.interface_name.Text = "QS/1 HL7") Or (Form1.interface_name.Text = "Epic HL7") Then
            Common_Module.ShowTabPage(Form1.QS1_HL7, Form1.TabControl1)
        Else
            Common_Module.HideTabPage(Form1.QS1_HL7, Form1.TabControl1)
        End If
        Form1.TabControl1.Refresh()
        Form1.TabControl2.Refresh()
        Set_Buttons()
        Form1.Set_HL7_Buttons()
    End Sub

    ''' <summary>
    ''' Removes the selected intake configuration. It first checks whether any facility or patient
    ''' still uses it and asks for confirmation, then saves. It always reloads the intake data and
    ''' turns the change handlers back on, even when removal is refused or cancelled.
    ''' </summary>
    Public Sub Intake_Remove_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim changes_OK As Boolean = True
        Dim in_use As Boolean = False
        Dim Remove_Int_No As Integer = -1
        Dim Remove_Int_Name As String = ""
        Dim i As Integer
        Dim cnt As Integer = 0
        Dim X As Integer

        ' Handlers are detached so the list edits below do not fire change events halfway through.
        ' They are reattached at the end on every path.
        Common_Module.Remove_All_change_Handlers()
        ' The basic "Zentaza" intake can never be removed.
        If (Form1.Intake_Name.SelectedItem = "Zentaza") Then
            MsgBox("Cannot Remove Zentaza Basic Intake Name", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error")
        Else
            ' Stops at the first facility whose Facility_Intake equals the selected name. The
            ' patient table is queried only when no facility matched.
            For X = 0 To Facilities.Count - 1
                If Facilities.Item(X).Facility_Intake = Form1.Intake_Name.SelectedItem Then
                    in_use = True
                    Exit For
                End If
            Next
            If (Not in_use) Then
                ' Counts PATIENT rows whose INTAKE_TIMES equals the selected name, passing the
                ' name as a parameter. A failed connection or a failed query gives a count of 0,
                ' which is treated as "not in use".
                Using lcl_cn As New Common.SQL_Cls.SQL_Connectors(1)
                    If (Common_Module.Common.OpenConnection2(lcl_cn.Conn, Common_Module.Common.Manual_Interface_DataBase, True, True)) Then
                        lcl_cn.Cmd.CommandText = "SELECT COUNT(*) FROM PATIENT WHERE INTAKE_TIMES = @intake"
                        Dim intake_prm = lcl_cn.Cmd.CreateParameter()
                        intake_prm.ParameterName = "@intake"
                        intake_prm.Value = Convert.ToString(Form1.Intake_Name.SelectedItem)
                        lcl_cn.Cmd.Parameters.Add(intake_prm)
                        Try
                            cnt = CInt(lcl_cn.Cmd.ExecuteScalar)
                        Catch ex As Exception
                            cnt = 0
                        End Try
                        lcl_cn.Conn.Close()
                    Else
                        cnt = 0
                    End If
                End Using
                If (cnt > 0) Then
                    in_use = True
                End If
            End If
            If (in_use) Then
                ' Both prompts differ only in wording. A "No" sets changes_OK to False and skips
                ' all changes below.
                Select Case MsgBox("That Intake Configuration is used in Facilities and/or for some patients in the Patient Profile.  Removing this Intake Configuration will reset them to the Default Intake Times.  Do you want to continue ?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton1, "Intake Used somewhere else")
                    Case MsgBoxResult.Cancel, MsgBoxResult.No, MsgBoxResult.Abort
                        changes_OK = False
                        MsgBox("Action cancelled by User", MsgBoxStyle.ApplicationModal + MsgBoxStyle.Information)
                    Case Else
                        changes_OK = True
                End Select
            Else
                Select Case MsgBox("This action will permanently Remove that Intake Time.  Do you want to continue ?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton1, "Remove Intake")
                    Case MsgBoxResult.Cancel, MsgBoxResult.No, MsgBoxResult.Abort
                        changes_OK = False
                        MsgBox("Action cancelled by User", MsgBoxStyle.ApplicationModal + MsgBoxStyle.Information)
                    Case Else
                        changes_OK = True
                End Select
            End If
            If (changes_OK) Then
                ' Finds the Int_No whose name matches the combo text. If several entries match,
                ' the last one wins. If none match, -1 is what gets added to Deleted_Int_Times.
                For i = 0 To Common_Module.Config.Common.Intake_Times.Count - 1
                    If Common_Module.Config.Common.Intake_Times.Item(i).Int_Name = Form1.Intake_Name.Text Then
                        Remove_Int_No = Common_Module.Config.Common.Intake_Times.Item(i).Int_No
                    End If
                Next
                ' The item is removed from the combo first, then the first entry is selected so
                ' the combo never points at the removed index.
                Form1.Intake_Name.Items.RemoveAt(Form1.Intake_Name.SelectedIndex)
                Form1.Intake_Name.SelectedIndex = 0
                ' The number is queued in Deleted_Int_Times before Save_Intake_Times runs. A
                ' second save runs only when Int_Time.Reset_Default_Intake returns True.
                Deleted_Int_Times.Add(Remove_Int_No)
                Save_Intake_Times()
                If (Int_Time.Reset_Default_Intake()) Then
                    Save_Intake_Times()
                End If
            End If
        End If
        Common_Module.Load_current_Intake_Data()
        Common_Module.Set_All_change_Handlers()
    End Sub

    ''' <summary>
    ''' Setting Curr_intake_Index to the current Count points the "New" dialog at the next free
    ''' slot. After OK, the saved list must already hold an entry at that index, or the Item lookup
    ''' below fails. Cancelling restores the earlier index.
    ''' </summary>
    Public Sub New_Intake_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Prev_Index As Integer = Curr_intake_Index
        Curr_intake_Index = Common_Module.Config.Common.Intake_Times.Count
        Int_Time.Action = "New"
        If Int_Time.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Save_Intake_Times()
            ' Selects the combo item whose text equals the new entry's Int_Name, so the new intake
            ' becomes the active one.
            For i As Integer = 0 To Form1.Intake_Name.Items.Count - 1
                If Form1.Intake_Name.Items(i) = Common_Module.Config.Common.Intake_Times.Item(Curr_intake_Index).Int_Name Then
                    Form1.Intake_Name.SelectedIndex = i
                End If
            Next
        Else
            Curr_intake_Index = Prev_Index
        End If
    End Sub

    ''' <summary>
    ''' "Edit" works on whatever entry Curr_intake_Index points at. The intake data is reloaded only
    ''' after a confirmed save, so a cancelled edit leaves the form as it was.
    ''' </summary>
    Public Sub Update_Intake_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Int_Time.Action = "Edit"
        If Int_Time.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Save_Intake_Times()
            Common_Module.Load_current_Intake_Data()
        End If
    End Sub

    Private Sub Extact_CLear_Click(sender As Object, e As EventArgs)
        ' Clearing the text also raises ExtractFileName_TextChanged, which resets Workfile.
        Form1.ExtractFileName.Text = ""
        Set_Buttons()
    End Sub

    ''' <summary>
    ''' Clears the eMAR ACC path of every facility whose Facility_ID equals the text in Fac_ID.
    ''' Facility handlers are detached while the item and the text box change, then reattached.
    ''' </summary>
    Private Sub ACC_CLear_Click(sender As Object, e As EventArgs)
        Dim X As Integer

        Remove_Facility_Handlers()
        For X = 0 To Facilities.Count - 1
            If Facilities.Item(X).Facility_ID = Form1.Fac_ID.Text Then
                ' The item is copied, changed, and then put back with RemoveAt and Insert at the
                ' same index X. The list order is kept and the loop index stays valid.
                Dim Temp_Facility As Common.Non_SQL.Facility_Struc = Facilities.Item(X)

                Temp_Facility.Facility_eMAR_ACC_Path = ""
                Facilities.RemoveAt(X)
                Facilities.Insert(X, Temp_Facility)
            End If
        Next
        Form1.ACC_Path.Text = ""
        Add_Facility_Handlers()
        Set_Buttons()
    End Sub

    Private Sub Extract_Manual_Pick_CheckedChanged(sender As Object, e As EventArgs)
        ' In on-demand mode no fixed file is stored, so the path is cleared and both buttons are
        ' disabled.
        If Form1.File_On_Demand.Checked Then
            Form1.ExtractFileName.Enabled = False
            Form1.ExtractFileName.Text = ""
            Form1.ExtractFileDialog_Button.Enabled = False
            Form1.Extract_CLear.Enabled = False
        Else
            ' The text box stays disabled in both branches, so the path can only be set through
            ' the browse button. Browse and clear are enabled only when Can_Edit is True.
            Form1.ExtractFileName.Enabled = False
            Form1.ExtractFileDialog_Button.Enabled = Can_Edit
            Form1.Extract_CLear.Enabled = Can_Edit
        End If
    End Sub

    ''' <summary>
    ''' A new extract path reruns the interface handler to refresh tabs and buttons. It then sets
    ''' Workfile to Nothing, so no earlier value stays tied to the new file.
    ''' </summary>
    Private Sub ExtractFileName_TextChanged(sender As Object, e As EventArgs)
        interface_name_SelectedIndexChanged(sender, e)
        Workfile = Nothing
    End Sub


    ''' <summary>
    ''' The three routines below only show help text for the eMAR options. They change no settings.
    ''' </summary>
    Private Sub QM_Zentaza_eMAR_Clicked(sender As Object, e As EventArgs)
        MsgBox("This option allows you to transfer Patient and Med Data from the Pharmacy Patient Profile to the Facilities." & vbCrLf & vbCrLf &
               "It does not print 2D Barcodes in Blisters for eMAR Dispensing unless you also click the option for 2D Barcodes in the configuration ")
    End Sub
    ''' <summary>
    ''' Describes the mode where printing a seal label confirms the pack at once. The next routine
    ''' describes the mode where each pack is confirmed when it ships.
    ''' </summary>
    Private Sub QM_eMAR_Dlv_Neg(sender As Object, e As EventArgs)
        MsgBox("Each Label that is printed to seal a Blister Pack will be automatically confirmed and Data will be sent to the Facility" & vbCrLf &
               "In this mode, you need only Cancel or Delete the Packs that are not physically Shipped to the Facility")
    End Sub
    Private Sub QM_eMAR_Dlv_Pos(sender As Object, e As EventArgs)
        MsgBox("Each Label that is printed to seal a Blister Pack will need to be Confirmed as they are physically shipped to the Facility.")
    End Sub

End Module
