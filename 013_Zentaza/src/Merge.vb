' Lets the user pick an export file and start a merge import of it. Load fills the shared
' Import_Parms with merge defaults and disables OK. Picking a file through Select_Import_File
' fills the path box, and its change handler enables OK only for a matching name. OK copies the
' path into Import_Parms and then opens Import_Dialog modally, so the chosen file and flags reach
' it through that shared object. Most handlers reset the auto-logoff timer when the user acts.
Imports Microsoft.WindowsAPICodePack.Dialogs
Imports common

Public Class Merge

    Private Sub OK_Button_Click(ByVal sender As System.Object, _
                         ByVal e As System.EventArgs) Handles ok_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

        Me.Close()

        ' The path goes into the shared Import_Parms before ShowDialog, so it is already in place
        ' when Import_Dialog runs.
        Import_Parms.Import_File = Import_File.Text

        Import_Dialog.ShowDialog()

    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, _
                             ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Reset_Auto_Logoff_Timer()
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub PictureBox24_Click(sender As System.Object, e As System.EventArgs) Handles Incremental_QM.Click
        Reset_Auto_Logoff_Timer()
        MsgBox("This import will replace the existing information, both Patient and Meds and add any patient that is not in the current Database", MsgBoxStyle.Information)

    End Sub

    Private Sub Select_Import_File_Click(sender As System.Object, e As System.EventArgs) Handles Select_Import_File.Click
        Reset_Auto_Logoff_Timer()
        Using openDato As New CommonOpenFileDialog()
        openDato.Filters.Add(New CommonFileDialogFilter("EXPORT Files", "EXPORT ZENTAZA*.dat") With {.ShowExtensions = True})
        openDato.InitialDirectory = DataDir
        openDato.Title = "Select an Export File...."
        openDato.Multiselect = False
        If openDato.ShowDialog() = CommonFileDialogResult.Ok Then
            ' Setting the text raises TextChanged, which decides whether OK is enabled. A
            ' cancelled picker leaves the previous path and OK state unchanged.
            Import_File.Text = openDato.FileName.ToString()
        End If
        End Using
    End Sub

    Private Sub TextBox1_TextChanged(sender As System.Object, e As System.EventArgs) Handles Import_File.TextChanged
        Reset_Auto_Logoff_Timer()
        ' OK is enabled only for a non-blank path containing "EXPORT ZENTAZA", the name prefix
        ' the file filter uses. The box is read-only, so only the picker and Load set it.
        If Import_File.Text.Trim.Length > 0 Then
            If Import_File.Text.Contains("EXPORT ZENTAZA") Then
                ok_Button.Enabled = True
            Else
                ok_Button.Enabled = False
            End If
        Else
            ok_Button.Enabled = False
        End If
    End Sub

    Private Sub Merge_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Icon = Common.Get_App_Icon(False)
        Imp_Standard.Checked = True
        ok_Button.Enabled = False
        Import_File.Text = ""
        ' These defaults replace existing patient details, add new patients and insert new meds.
        ' Existing meds are kept and nothing is deleted.
        Import_Parms.Existing_Patient_Info_Replace = True
        Import_Parms.Lonely_Patient_Delete = False
        Import_Parms.New_Patient_Create = True
        Import_Parms.Existing_Meds_Replace = False
        Import_Parms.New_Meds_Insert = True
        Import_Parms.Lonely_Meds_Delete = False

        Import_Parms.Replace_All_Meds = False

        Import_Parms.Import_Type = "M"

        Common.DoEvents()
    End Sub
End Class
