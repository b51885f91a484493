Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' This cause the DGV to save any change as soon as they happen, otherwise the variable datasets are not updated
    ''' by the change in the DGV values
    ''' </summary>
    Sub Drug_Forms_DGV_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Drug_Forms_DGV.CurrentCellDirtyStateChanged
        If Me.Drug_Forms_DGV.IsCurrentCellDirty Then
            Me.Drug_Forms_DGV.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.ControlBox = True

        ' Set Protocol to TLS1.2
        System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12


        ' With OwnerDrawFixed the tab controls raise DrawItem and show no caption text unless a
        ' handler paints it.
        TabControl1.DrawMode = TabDrawMode.OwnerDrawFixed
        TabControl2.DrawMode = TabDrawMode.OwnerDrawFixed
        Tray_TabControl.DrawMode = TabDrawMode.OwnerDrawFixed

        Call Initialize_Form()
        ' Errors that Common kept (ERROR.LOG marks them) are sent to the service once the configuration is read.
        If IO.File.Exists(SQL_Cls.DataDir & "\ERROR.LOG") Then Call New Thread_Error().Send_Error_Messages(Config.Common)
        ' The connection counts as valid only when the test result splits into exactly four
        ' pipe-separated fields; a reply with no pipe gives one field and fails.
        Valid_Connection = Split(Common.Test_DBMS_Connection(), "|").Length = 4

        ' Handler wiring runs after Initialize_Form has filled the controls. Moving these calls
        ' above it would expose that initial load to whatever they attach.
        Call Remove_Handlers()
        Call Set_All_change_Handlers()
        Call Set_Handlers()
        Call Add_eMAR_Handlers()
        Call Add_Expiry_Handlers()
        Call Add_Facility_Handlers()
        Call Add_Prescribers_Handlers()

        Me.Text = "Zentaza Configuration v" & My.Application.Info.Version.ToString & " Rev." & CurPatch_No.ToString
        Me.Text = Me.Text & "     User : " & pUserProfile.Logon_User_Id

        Call Set_Buttons()

    End Sub

    Sub Save_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Call Validate_Change_In_Config(False)
        Call Save_Config()
        ' Detaching the cancel handler stops Me.Close() from also running the cancel path after a
        ' successful save. If it was never attached, this does nothing.
        RemoveHandler Me.FormClosing, AddressOf Cancel_Button_Click
        Me.Close()
    End Sub

    Sub Save_it(sender As Object, e As EventArgs) Handles Save_Btn.Click
        Call Validate_Change_In_Config(False)
        Call Save_Config()
        ' Setting TopMost on and then off again brings the form to the front after saving without
        ' leaving it above other windows.
        Me.TopMost = True
        Me.Focus()
        Me.TopMost = False

        ToolStripStatusLabel1.Text = "Config Saved !"
        ToolStripStatusLabel1.ForeColor = Color.Green


        ' Reload Config after Save
        Call ReLoad_Config(Curr_Cfg_No)

    End Sub

    ''' <summary>
    ''' Event Triggered when the Add Language Button is Clicked. This Event will launch a dialogbox to add a new language
    ''' to the configuration. It will call the Common_Module function Language_SelectionChange to set all language common properties
    ''' allowing new Data to be entered.
    '''  NOTE : The configuration is not saved when those changes are made, only when the Okay button is hit
    ''' </summary>
    Private Sub Add_Language_Click(sender As Object, e As EventArgs) Handles Add_Language.Click
        New_Language.ShowDialog()
    End Sub

    ''' <summary>
    ''' Events Triggered when the Edit Language button is clicked. It will call the Edit_Language Modal Dialogbox
    ''' and save the changes locally in case they are to be cancelled
    '''  NOTE : The configuration is not saved when those changes are made, only when the Okay button is hit
    ''' </summary>
    Private Sub Edit_Language_Click(sender As Object, e As EventArgs) Handles Edit_Lang.Click
        Dim I_Lang As Integer

        ' If several entries share the same Full name, the last match is the one handed to the
        ' dialog. If none match, LNG1 keeps whatever it held before.
        For I_Lang = 0 To Languages.Count - 1
            If Languages(I_Lang).Full = CL_Language.Text Then
                Edit_Language.LNG1 = Languages(I_Lang)
            End If
        Next

        If Edit_Language.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' RemoveAt followed by Insert at the same index keeps the edited language in its
            ' position and the list count unchanged, so the fixed loop bound stays valid.
            For I_Lang = 0 To Languages.Count - 1
                If Languages(I_Lang).Full = CL_Language.Text Then
                    Languages.RemoveAt(I_Lang)
                    Languages.Insert(I_Lang, Edit_Language.LNG1)
                End If

            Next
            Call Language_SelectionChange(Me, Nothing)

            Call Validate_Change_In_Config(True)
            Call Set_Buttons()
        End If

    End Sub


    ''' <summary>
    ''' Event Triggered when the Delete Language button is Clicked
    ''' This will remove the currently selected language from the combo list. It will also delete it in the language table
    '''  NOTE : The configuration is not saved when those changes are made, only when the Okay button is hit
    ''' </summary>
    Private Sub Remove_Language_Click(sender As Object, e As EventArgs) Handles Del_Lang.Click
        Dim I_Lang As Integer

        If MsgBox("Are you sure you want to remove that Language ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            ' Remove Language from list
            For I_Lang = 0 To Languages.Count - 1
                ' Exit For is required here. RemoveAt shrinks the list while the loop bound was
                ' fixed at entry, so continuing would index past the end.
                If Languages(I_Lang).Full = CL_Language.Text Then
                    Dim Language As Language_Del_Struc
                    Language.Language_No = Languages(I_Lang).Lang_No
                    Language.Language_Name = Languages(I_Lang).Full

                    ' The number and name are captured before RemoveAt, because Save_Config needs
                    ' them after the entry has left Languages.
                    Deleted_Language.Add(Language) ' Keep track of any deleted Language for later processing
                    Languages.RemoveAt(I_Lang)
                    Exit For

                End If

            Next

            ' Remove from selection list
            CL_Language.Items.RemoveAt(CL_Language.SelectedIndex)
            ' This assumes at least one language remains in the combo after the removal.
            CL_Language.SelectedIndex = 0

            Call Validate_Change_In_Config(True)
            Call Set_Buttons()
        End If

    End Sub

    ''' <summary>
    ''' This event is triggered when the Change Pharmacist Button is clicked. It calls the Pharm_Dlg.ShowDialog Modal
    ''' from which the user can Change Pharmacist. The dialog will perform all the Update to the selection list and 
    ''' the System Config File.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Pharmacist_Dlg.ShowDialog()
        ' Falls back to the first pharmacist when the dialog leaves nothing selected. This assumes
        ' the list is not empty.
        If Pharmacist.SelectedIndex = -1 Then Pharmacist.SelectedIndex = 0
        Call Validate_Change_In_Config(True)
        Call Set_Buttons()

    End Sub

    ''' <summary>
    ''' This event is triggered when the "Create a New Store" button is clicked. It will start the Modal form "Basic_Config"
    ''' for the User to fill in the new Store information.
    ''' If at the time of the request, some items have changed on the Config Screen. It will ask the User if he want to save
    ''' these change. If YES ALL THE CHANGES ARE SAVED, INCLUDING THE OTHER UNCOMPLETED STORES CONFIGURATION. This is 
    ''' unavoidable because the config weight is the same for all stores.
    ''' At the end of the process, the Save_Config_struc is cleared and all changes are reset.
    ''' Once the New Store has been saved to the SQL database and to the SystemConfig file, the config will be reload
    ''' and the Change_Store event function is called to reset all items and collections of the newly created Store
    ''' </summary>
    Private Sub New_Store_Btn_Click(sender As Object, e As EventArgs) Handles New_Store_Btn.Click
        Call Validate_Change_In_Config(False)
        ' The user is prompted only when Validate_Change_In_Config has queued save commands.
        If Save_Cfg_Cmds.Count > 0 Then
            If MsgBox("Configuration has changed.  Do you want to Save before adding a New Store ?", MsgBoxStyle.YesNoCancel) = MsgBoxResult.Yes Then
                Call Save_Config()
            End If
        End If

        If Basic_Config.ShowDialog = Windows.Forms.DialogResult.OK Then
            ToolStripStatusLabel1.Text = "New Store Saved in Database"
            ToolStripStatusLabel1.ForeColor = Color.Green
        Else
            ToolStripStatusLabel1.Text = "Action Cancelled.  New Store not Created"
            ToolStripStatusLabel1.ForeColor = Color.Red
        End If

        ' Both the OK and the cancel paths reload, so the form always reflects the stored
        ' configuration after the dialog.
        Call ReLoad_Config(Curr_Cfg_No)
        Call Load_Store_Info(Curr_Store_Ix)
    End Sub

    ''' <summary>
    ''' Handles the Remove Store Event
    ''' After asking if the User is sure as it will remove ALL associated Pharmacists as well as the Store
    ''' all selected item settings are saved and forwarded to the Save_Config function in which a full DELETE QUERY is performed
    ''' before re-inserting the data back in the SQL database.
    ''' Upon completion, the config will be reload and the Load_Store function triggerred to set the last Store
    ''' On file control set.
    ''' </summary>
    Private Sub Rm_Store_Btn_Click(sender As Object, e As EventArgs) Handles Rm_Store_Btn.Click
        If MsgBox("This action will remove the store completely and all the Pharmacists associated to it" & vbCrLf & vbCrLf & "Are you sure you want to continue", vbYesNo + MsgBoxStyle.Critical, "Remove Store") = MsgBoxResult.Yes Then

            Dim StoreDelete As Store_Info_Del_Struc
            ' The store number and name are read before the reload below, while Curr_Store_Ix
            ' still points at the store being removed.
            StoreDelete.Store_No = Config.Common.Pharm_Info(Curr_Store_Ix).Pharm_No
            StoreDelete.Item_Name = Config.Common.Pharm_Info(Curr_Store_Ix).Pharm_Name
            StoreDelete.Item_No = 0
            ' The store is queued in Deleted_Stores before Save_Config runs, so that save
            ' processes the deletion.
            Deleted_Stores.Add(StoreDelete)
            Call Validate_Change_In_Config(False)
            Call Save_Config()
            Call ReLoad_Config(Curr_Cfg_No)
            ' After the reload the removed store's index is no longer meaningful, so the form
            ' returns to the first store.
            Curr_Store_Ix = 0
            Call Load_Store_Info(Curr_Store_Ix)

            ' Item_Name was captured before the reload, so the deleted store's name is still
            ' available for this message.
            ToolStripStatusLabel1.Text = "Store " & StoreDelete.Item_Name & " Deleted in Database"
            ToolStripStatusLabel1.ForeColor = Color.Green

        Else
            ToolStripStatusLabel1.Text = "Action Cancelled. Store not Deleted"
            ToolStripStatusLabel1.ForeColor = Color.Red
        End If

    End Sub

    ''' <summary>
    ''' Event triggered by changing the line selection in the Abbreviation SQL DGV
    ''' </summary>
    Private Sub Abbreviation_DGV_SelectionChanged(sender As Object, e As EventArgs) Handles Abbreviation_DGV.SelectionChanged
        Call Set_Abbrev_buttons()
    End Sub


    ''' <summary>
    ''' Handle the drawing of all Fonts graphic
    ''' </summary>
    Private Sub BlisterFont_DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs) Handles BlisterFont.DrawItem, Grid_Font.DrawItem
        ' The index variable returned in the e variable is used to retrieve the specific
        ' font name from the combo box, and this name is used to retrieve the 
        ' font from the GetInstance property of the CustomFont class.

        Dim ButtonClicked As ComboBox = CType(sender, ComboBox)

        ' With e.DrawBackGround, the background will be drawn using the
        ' BackColor property (white, by default). See how easy it is to change
        ' the BackColor and ForeColor properties in the ListBox control.
        e.DrawBackground()

        ' With e.Graphics.DrawString, the text is drawn in black (ForeColor). 
        ' The font used is obtained from the GetInstace method (CustomFont class), using the index to obtain the corresponding name from the Combo Box.

        Select Case e.Index

            ' Each of the five list positions is drawn in its own embedded font at size 10
            ' regular. Any other index, including -1, gets only the background.
            Case 0
                e.Graphics.DrawString(ButtonClicked.Items(e.Index), CustomFont.GetInstance(My.Resources.Font1, "BF1", 10, FontStyle.Regular), Brushes.Black, e.Bounds.X, e.Bounds.Y)
            Case 1
                e.Graphics.DrawString(ButtonClicked.Items(e.Index), CustomFont.GetInstance(My.Resources.Font2, "BF2", 10, FontStyle.Regular), Brushes.Black, e.Bounds.X, e.Bounds.Y)
            Case 2

                e.Graphics.DrawString(ButtonClicked.Items(e.Index), CustomFont.GetInstance(My.Resources.Font3, "BF3", 10, FontStyle.Regular), Brushes.Black, e.Bounds.X, e.Bounds.Y)
            Case 3
                e.Graphics.DrawString(ButtonClicked.Items(e.Index), CustomFont.GetInstance(My.Resources.Font4, "BF4", 10, FontStyle.Regular), Brushes.Black, e.Bounds.X, e.Bounds.Y)
            Case 4
                e.Graphics.DrawString(ButtonClicked.Items(e.Index), CustomFont.GetInstance(My.Resources.Font5, "BF5", 10, FontStyle.Regular), Brushes.Black, e.Bounds.X, e.Bounds.Y)
        End Select

    End Sub

    ''' <summary>
    ''' Selecting , from the Menu bar, this function bring up the Encryption dialogbox. It will Encrypt/Decrypt all *.xml 
    ''' found in the Zentaza folder off the Pharmacy folder depending on the Security_Encrypt_At_Rest value in Config.Common
    ''' </summary>
    Private Sub EncryptionAtRestToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EncryptionAtRestToolStripMenuItem.Click
        ' The encryption dialog opens only after Secure_Access returns OK.
        If Secure_Access.ShowDialog = Windows.Forms.DialogResult.OK Then
            ENCRYPTION.ShowDialog()     'Show dialogbox informing output of Encrypted XML Files
        End If
    End Sub

    ''' <summary>
    ''' Presents and information Message about Adding Additional Header to Labels par sheet on Printer Tray
    ''' </summary>
    Private Sub QM_Add_Hdr_Click(sender As Object, e As EventArgs)
        MsgBox("Allows you to save Labels by printing the Additional Headers on Plain Paper. You need separate Printer Trays to use this option so that Zentaza can choose which Tray to print from", vbInformation)
    End Sub

    ''' <summary>
    ''' Load a SQL TextBox into which the user can type the new Store name.
    ''' The Store Name will be changed at the next opening of the Helper Application "Zentaza" (Form1.vb) 
    ''' </summary>
    Private Sub Button49_Click(sender As Object, e As EventArgs) Handles Button49.Click
        ' The dialog is pre-filled from the store selected right now.
        Change_Store_Name.Dflt_ph_name.Text = Config.Common.Pharm_Info(Curr_Store_Ix).Pharm_Name
        Change_Store_Name.Store_No.Text = Config.Common.Pharm_Info(Curr_Store_Ix).Pharm_No

        If Change_Store_Name.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Reload Config
            Call ReLoad_Config(Curr_Cfg_No)

            Call Load_Store_Info(Curr_Store_Ix)
            ToolStripStatusLabel1.Text = "Store Name Changed !"
            ToolStripStatusLabel1.ForeColor = Color.Green

        Else
            ToolStripStatusLabel1.Text = "Action Cancelled."
            ToolStripStatusLabel1.ForeColor = Color.Red
        End If
    End Sub

    ''' <summary>
    ''' YouTube Web Link for Abbreviations
    ''' </summary>
    Private Sub Video_Abbreviations_Click(sender As Object, e As EventArgs) Handles Video_Abbreviations.Click
        Dim HowToGuide As New Process

        Try

            ' Process.Start with a URL opens it in the default browser. Any failure, such as no
            ' registered browser, is swallowed so the form keeps running.
            Process.Start("https://youtu.be/XvSP-z3x_DU")
            HowToGuide.Dispose()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' YouTube Web Link for Stores and Pharmacists Configuration Sub-Menu
    ''' </summary>
    Private Sub Video_Stores_Click(sender As Object, e As EventArgs) Handles Video_Stores.Click
        Dim HowToGuide As New Process

        Try

            Process.Start("https://youtu.be/rgFCQbs6Wko")
            HowToGuide.Dispose()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' YouTube Web Link for Font Width Configuration Sub-Menu
    ''' </summary>
    Private Sub Video_Font_Width_Click(sender As Object, e As EventArgs) Handles Video_Font_Width.Click
        Dim HowToGuide As New Process

        Try

            Process.Start("https://youtu.be/o6y4mA3nxFA")
            HowToGuide.Dispose()

        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' YouTube Web Link for HL7 Configuration
    ''' </summary>
    Private Sub Video_Font_Width2_Click(sender As Object, e As EventArgs) Handles Video_Font_Width2.Click
        Dim HowToGuide As New Process

        Try

            Process.Start("https://youtu.be/o6y4mA3nxFA")
            HowToGuide.Dispose()

        Catch ex As Exception
        End Try
    End Sub

    Private Sub HL7_New_Fac_Click(sender As Object, e As EventArgs) Handles HL7_New_Fac.Click
        Dim Max_index As Integer = 0

        ' Max_index ends up one more than the largest value in column 4 or in Deleted_HL7_Facilities
        ' (indexes removed since the last save), or 0 when both are empty.
        ' For example, values 0, 3 and 1 give 4.
        For I_fac = 0 To HL7_Fac_DG.RowCount - 1
            Max_index = Math.Max(Max_index, CInt(HL7_Fac_DG.Rows(I_fac).Cells(4).Value) + 1)
        Next
        Max_index = Math.Max(Max_index, Deleted_HL7_Facilities.DefaultIfEmpty(-1).Max() + 1)

        HL7_Facility.Label1.Text = "Facility ID"
        HL7_Facility.Component = "F"
        HL7_Facility.Facility_ID.Text = ""
        If HL7_Facility.ShowDialog() = Windows.Forms.DialogResult.OK Then
            HL7_Fac_DG.Rows.Add(HL7_Facility.Facility_ID.Text, HL7_Facility.Server_Name.Text, HL7_Facility.Port_No.Text,
                                   HL7_Facility.HL7_All_Meds.Checked.ToString, Max_index)
        End If

        Call Set_HL7_Buttons()
    End Sub

    Private Sub HL7_New_Pharm_Click(sender As Object, e As EventArgs) Handles HL7_New_Pharm.Click
        Dim Max_index As Integer = 0

        For I_fac = 0 To HL7_Pharm_DG.RowCount - 1
            Max_index = Math.Max(Max_index, CInt(HL7_Pharm_DG.Rows(I_fac).Cells(4).Value) + 1)
        Next
        Max_index = Math.Max(Max_index, Deleted_HL7_Stores.DefaultIfEmpty(-1).Max() + 1)
        ' This test is case-insensitive and matches "QS" anywhere in the name. Set_HL7_Buttons
        ' tests for "QS/1" case-sensitively.
        If interface_name.Text.ToUpper.Contains("QS") Then
            HL7_Facility.Label1.Text = "Pharm ID"
        Else
            HL7_Facility.Label1.Text = "Pharm NPI"
        End If
        HL7_Facility.Component = "S"
        HL7_Facility.Facility_ID.Text = ""
        If HL7_Facility.ShowDialog() = Windows.Forms.DialogResult.OK Then
            HL7_Pharm_DG.Rows.Add(HL7_Facility.Facility_ID.Text, HL7_Facility.Server_Name.Text, HL7_Facility.Port_No.Text,
                                  HL7_Facility.HL7_All_Meds.Checked.ToString, Max_index)
        End If

        Call Set_HL7_Buttons()
    End Sub

    Private Sub New_Files_Btn_Click(sender As Object, e As EventArgs) Handles New_Files_Btn.Click
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            HL7_NewFiles.Text = Cmn_NonSQL.ResolveToUNC(FolderBrowserDialog1.SelectedPath)
        End If
    End Sub

    Private Sub Processed_Files_Btn_Click(sender As Object, e As EventArgs) Handles Processed_Files_Btn.Click
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            HL7_Processed.Text = Cmn_NonSQL.ResolveToUNC(FolderBrowserDialog1.SelectedPath)
        End If
    End Sub


    ''' <summary>
    ''' This runs on a double-click of a cell. It needs a selected row, because
    ''' SelectedRows(0) is read first.
    ''' </summary>
    Private Sub HL7_Fac_DG_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles HL7_Fac_DG.CellDoubleClick
        Dim Max_index As Integer = 0

        ' The row's existing column-4 value is kept, so the edited entry retains its index.
        Max_index = HL7_Fac_DG.SelectedRows(0).Cells(4).Value

        HL7_Facility.Label1.Text = "Facility ID"

        HL7_Facility.Facility_ID.Text = HL7_Fac_DG.SelectedRows(0).Cells(0).Value
        HL7_Facility.Server_Name.Text = HL7_Fac_DG.SelectedRows(0).Cells(1).Value
        HL7_Facility.Port_No.Text = HL7_Fac_DG.SelectedRows(0).Cells(2).Value
        ' Column 3 holds the "True"/"False" text written by Checked.ToString when the row was
        ' added. It is converted back to Boolean here.
        HL7_Facility.HL7_All_Meds.Checked = HL7_Fac_DG.SelectedRows(0).Cells(3).Value
        If HL7_Facility.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' An edit is a remove followed by an add, so the edited row moves to the bottom of the
            ' grid.
            HL7_Fac_DG.Rows.RemoveAt(HL7_Fac_DG.SelectedRows(0).Index)
            HL7_Fac_DG.Rows.Add(HL7_Facility.Facility_ID.Text, HL7_Facility.Server_Name.Text, HL7_Facility.Port_No.Text,
                                   HL7_Facility.HL7_All_Meds.Checked.ToString, Max_index)
        End If

        Call Set_HL7_Buttons()
    End Sub

    ''' <summary>
    ''' This runs on a single click of cell content. It needs a selected row.
    ''' </summary>
    Private Sub HL7_Pharm_DG_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles HL7_Pharm_DG.CellContentClick
        Dim Max_index As Integer = 0

        Max_index = HL7_Pharm_DG.SelectedRows(0).Cells(4).Value
        If interface_name.Text.ToUpper.Contains("QS") Then
            HL7_Facility.Label1.Text = "Pharm ID"
        Else
            HL7_Facility.Label1.Text = "Pharm NPI"
        End If

        HL7_Facility.Facility_ID.Text = HL7_Pharm_DG.SelectedRows(0).Cells(0).Value
        HL7_Facility.Server_Name.Text = HL7_Pharm_DG.SelectedRows(0).Cells(1).Value
        HL7_Facility.Port_No.Text = HL7_Pharm_DG.SelectedRows(0).Cells(2).Value
        HL7_Facility.HL7_All_Meds.Checked = HL7_Pharm_DG.SelectedRows(0).Cells(3).Value
        ' As with facilities, the edited pharmacy row is re-added at the bottom and keeps its
        ' original column-4 value.
        If HL7_Facility.ShowDialog() = Windows.Forms.DialogResult.OK Then
            HL7_Pharm_DG.Rows.RemoveAt(HL7_Pharm_DG.SelectedRows(0).Index)
            HL7_Pharm_DG.Rows.Add(HL7_Facility.Facility_ID.Text, HL7_Facility.Server_Name.Text, HL7_Facility.Port_No.Text,
                                  HL7_Facility.HL7_All_Meds.Checked.ToString, Max_index)
        End If

        Call Set_HL7_Buttons()
    End Sub

    Sub Set_HL7_Buttons()
        ' Each remove button is shown only while its grid has a selected row.
        If HL7_Fac_DG.SelectedRows.Count = 0 Then
            HL7_Remove_Fac.Visible = False
        Else
            HL7_Remove_Fac.Visible = True
        End If

        If HL7_Pharm_DG.SelectedRows.Count = 0 Then
            HL7_Remove_Pharm.Visible = False
        Else
            HL7_Remove_Pharm.Visible = True
        End If

        ' In the QS/1 branch HL7_Remove_Fac again follows the selection check above. The match is
        ' case-sensitive.
        If interface_name.Text.Contains("QS/1") = False Then
            ' Disabling QS/1 specific Parameters if the interface Name is not QS/1
            HL7_Fill_List.Visible = False
            Freq_Code_Txt.Visible = False
            HL7_Freq_Code.Visible = False
            HL7_Refill_Hold.Visible = False
            HL7_Fac_DG.Visible = False
            HL7_Remove_Fac.Visible = False
            HL7_New_Fac.Visible = False
            Label184.Visible = False
        Else
            ' Re-Enabling QS/1 specific Parameters if the interface Name is QS/1
            HL7_Fill_List.Visible = True
            Freq_Code_Txt.Visible = True
            HL7_Freq_Code.Visible = True
            HL7_Refill_Hold.Visible = True
            HL7_Fac_DG.Visible = True
            HL7_Remove_Fac.Visible = HL7_Fac_DG.SelectedRows.Count > 0
            HL7_New_Fac.Visible = True
            Label184.Visible = True 'Facility Label
        End If
    End Sub

    Private Sub HL7_Remove_Fac_Click(sender As Object, e As EventArgs) Handles HL7_Remove_Fac.Click
        ' The row's column-4 value (its stored VALUEINT) is recorded before the row is removed.
        Deleted_HL7_Facilities.Add(HL7_Fac_DG.SelectedRows(0).Cells(4).Value)
        HL7_Fac_DG.Rows.RemoveAt(HL7_Fac_DG.SelectedRows(0).Index)
    End Sub

    Private Sub HL7_Remove_Pharm_Click(sender As Object, e As EventArgs) Handles HL7_Remove_Pharm.Click
        ' The pharmacy row's column-4 value is recorded before the row is removed, as with facilities.
        Deleted_HL7_Stores.Add(HL7_Pharm_DG.SelectedRows(0).Cells(4).Value)
        HL7_Pharm_DG.Rows.RemoveAt(HL7_Pharm_DG.SelectedRows(0).Index)
    End Sub

    Private Sub HL7_Fac_DG_SelectionChanged(sender As Object, e As EventArgs) Handles HL7_Fac_DG.SelectionChanged, HL7_Pharm_DG.SelectionChanged
        Call Set_HL7_Buttons()
    End Sub

    Private Sub HL7_DashBoard_Click(sender As Object, e As EventArgs) Handles HL7_DashBoard.Click
        HL7_Monitor.ShowDialog()

    End Sub

    Private Sub Button50_Click(sender As Object, e As EventArgs) Handles Button50.Click
        Paper_Adj.ShowDialog()
        ' Change validation runs whatever way the paper adjustment dialog was closed.
        Call Validate_Change_In_Config(True)
    End Sub

    Private Sub Paper_Adj_Video_Click(sender As Object, e As EventArgs) Handles Paper_Adj_Video.Click
        Dim HowToGuide As New Process

        Try

            Process.Start("https://www.youtube.com/watch?v=z3bWrBJaUzw")
            HowToGuide.Dispose()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub ToolStripMenuItem1_DropDownOpened(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.DropDownOpened
        'Disable Encryption State menu option is MySQL is not installed otherwse, reflect the state of the setting in Zentaza.xml
        'This setting in updated only when the Change States is activated.
        If Check_Encryption_MySQL_PreReq() = "" Then
            EncryptionAtRestToolStripMenuItem.Checked = Config.Common.Security_Encrypt_At_Rest
        Else
            EncryptionAtRestToolStripMenuItem.Checked = False
        End If

    End Sub

    Private Sub ViewListOfMySQLInstancesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewListOfMySQLInstancesToolStripMenuItem.Click
        ' With And, both sides are evaluated, so Secure_Access is shown even when the major
        ' version is below 10. The port list opens only when both conditions hold.
        If Secure_Access.ShowDialog = Windows.Forms.DialogResult.OK And My.Application.Info.Version.Major >= 10 Then
            Call Port_List.ShowDialog()      'PORT_LIST
        End If
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
