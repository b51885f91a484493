' Prepares the main window at startup and keeps the fill-aid colour list in step with the
' configuration. Form1_Load sets culture and fonts, starts the robot port timer, and reloads the
' configuration before anything reads Config.Common paths. It then watches the acknowledgement
' folder for fill acknowledgements and cassette lists, and asks for a cassette list when the robot
' shows as connected. It also loads patient history, builds the slot-to-day/column table, and
' hooks change handlers and auto-logoff. The colour menu item reopens the colour dialog and
' rebuilds the same colour list.
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Threading
Imports System.Globalization
Imports System.Net.Mail
Imports Microsoft.VisualBasic.FileIO
Imports Common.Non_SQL
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the executable's file major version number as a string, and the window title shows it
    ''' as "Rev." unless it is 0.
    ''' </summary>
    Public CurPatch_No As String = FileVersionInfo.GetVersionInfo(Application.ExecutablePath).FileMajorPart

    Friend WithEvents CB_1_1_1 As PictureBox
    Friend WithEvents Clr_Button As Button
    Friend WithEvents DGV_Patient As DataGridView
    Friend WithEvents Refresh_List As Button
    Friend WithEvents Format_Lbl As Label
    Friend WithEvents Hist_Nb_Cells As Label
    Friend WithEvents Tot_Meds_Lbl As Label
    Friend WithEvents Hist_Nb_MEds As Label
    Friend WithEvents DGV_Med As DataGridView
    Friend WithEvents tabcontrol1 As GroupBox
    Friend WithEvents Pill_Image As PictureBox
    Friend WithEvents CElls_Lbl As Label
    Friend WithEvents Days_Lbl As Label
    Friend WithEvents Close_btn As Button
    Friend WithEvents Printed_For_Lbl As Label
    Friend WithEvents Imprint As Label
    Friend WithEvents Imprint_Txt As Label
    Friend WithEvents Pack_filled As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents PreferencesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Video_FB As PictureBox
    Friend WithEvents Hist_Print_Detail As Label
    Friend WithEvents Print_Info_Lbl As Label
    Friend WithEvents AM_details As TextBox
    Friend WithEvents Pack_Set_Lbl As Label
    Friend WithEvents Pack_Set_CB As ComboBox
    Friend WithEvents FullName As DataGridViewTextBoxColumn
    Friend WithEvents DateRange As DataGridViewTextBoxColumn
    Friend WithEvents Prt_Date As DataGridViewTextBoxColumn
    Friend WithEvents Print_Date_Show As DataGridViewTextBoxColumn
    Friend WithEvents FileName As DataGridViewTextBoxColumn
    Friend WithEvents F_LINE_Val As DataGridViewTextBoxColumn
    Friend WithEvents Lbl_Type As DataGridViewTextBoxColumn
    Friend WithEvents Nb_Packs As DataGridViewTextBoxColumn
    Friend WithEvents BirthDate As DataGridViewTextBoxColumn
    Friend WithEvents Log_Status As Button
    Friend WithEvents Send_All_Packs As Button
    Friend WithEvents Refresh_Btn As Button
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStripStatusLabel2 As ToolStripStatusLabel
    Friend WithEvents Status_Robot As ToolStripStatusLabel
    Friend WithEvents Port_Timer As System.Windows.Forms.Timer
    Friend WithEvents Deep_Blister As Button
    Friend WithEvents Medication As DataGridViewTextBoxColumn
    Friend WithEvents MLine As DataGridViewTextBoxColumn
    Friend WithEvents TotQty As DataGridViewTextBoxColumn
    Friend WithEvents FLineMed As DataGridViewTextBoxColumn
    Friend WithEvents Cassette As DataGridViewTextBoxColumn

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Icon = Common.Get_App_Icon(False)
        Dim new_cult As New CultureInfo("EN-US")
        ' Forces US culture on the UI thread so that number and date formatting and parsing do not
        ' depend on the machine's regional settings.
        Application.CurrentCulture = new_cult

        AddHandler DGV_Med.SelectionChanged, AddressOf dgv_Med_SelectedIndexChanged

        Not_connected_Font = New Font("Segoe UI", 10, FontStyle.Bold Or FontStyle.Strikeout)
        Connected_Font = New Font("Segoe UI", 10, FontStyle.Bold)
        ' Init Robot Port
        AddHandler Port_Timer.Tick, AddressOf Port_Timer_Tick
        Port_Timer.Enabled = True

        ' Set Time range for printing
        Set_Handlers()
        Result.Text = ""
        ' The default print start date is tomorrow.
        start_print_date.Value = Today.AddDays(1)

        ' Reload Configurations if needed
        Reload_Config()
        ' The robot status reads Yuy_In_Loc, so it is set once the configuration is loaded.
        Set_PTL_Status()
        ' The list is cleared before it is refilled so the configured colours are not appended
        ' twice; the menu handler below rebuilds it the same way.
        Qty_To_Color.Clear()
        Qty_To_Color.AddRange(Config.Common.Visual_Filler_Aid_Colors)

        Try
            ' Only Changed events for files matching this pattern are handled. If Yuy_Ack_Loc is
            ' empty or points to a folder that does not exist, setting Path throws, and the catch
            ' turns the watcher off so the form still loads.
            Filled_Watcher.Filter = "BLIENT_ACK*.txt"
            Filled_Watcher.Path = Config.Common.Yuy_Ack_Loc
            Filled_Watcher.EnableRaisingEvents = True
            AddHandler Filled_Watcher.Changed, AddressOf Filled_File_Trigger
            ReProcess_Acknowledgements()
        Catch ex As Exception
            Filled_Watcher.EnableRaisingEvents = False
        End Try

        Try
            ' The cassette list watcher shares the acknowledgement folder and fails in the same
            ' way, independently of the acknowledgement watcher.
            Inventory_Watcher.Filter = "CassetteList*.CSV"
            Inventory_Watcher.Path = Config.Common.Yuy_Ack_Loc
            Inventory_Watcher.EnableRaisingEvents = True
            AddHandler Inventory_Watcher.Changed, AddressOf CassetteList_Trigger
            ReProcess_Inventory()
        Catch ex As Exception
            Inventory_Watcher.EnableRaisingEvents = False
        End Try

        ' A dark green robot status is read as the connected state. The request file name carries
        ' a timestamp to the second, so two requests in the same second target the same file.
        ' Write failures are ignored.
        If (Status_Robot.ForeColor = Color.DarkGreen) Then
            Try
                Dim writer As New System.IO.StreamWriter(Config.Common.Yuy_In_Loc & "\CassetteReq_" & Format(Now, "yyyyMMddHHmmss") & ".txt")
                writer.WriteLine("Request")
                writer.Close()
                writer.Dispose()
            Catch ex As Exception

            End Try
        End If

        Clear_Matrix_View()

        Patient_Sort = Config.Common.Yuy_Sort
        Patient_Sort_Order = Config.Common.Yuy_Sort_Order

        ' When no history labels load, the dependent fields are hidden rather than left showing
        ' empty data.
        If (Load_History_Patient()) Then
            Set_Fields_Visible(True)
        Else
            MsgBox("No Labels Found in History !")
            Set_Fields_Visible(False)
        End If

        DGV_Med.Rows.Clear()
        DGV_Patient.ClearSelection()

        Dim i As Integer = 0, j As Integer = 0
        Dim Color_Jour_Col As Jour_Col_Struc
        ' Maps slots 1 to 32 onto days of four columns each. For example, slot 1 becomes day 0,
        ' column 0; slot 4 becomes day 0, column 3; slot 5 becomes day 1, column 0; and slot 32
        ' becomes day 7, column 3. Index 0 of Universal_Jour_Col is left unset.
        For Rangee As Integer = 1 To 32
            Color_Jour_Col.Jour = i
            Color_Jour_Col.Col = j
            Universal_Jour_Col(Rangee) = Color_Jour_Col
            j += 1
            If j = 4 Then
                i += 1
                j = 0
            End If
        Next

        ' The same Main_Info_Changed handler is attached for all five kinds of change event on the
        ' form's controls.
        Set_All_change_Handlers(Me, AddressOf Main_Info_Changed, AddressOf Main_Info_Changed, AddressOf Main_Info_Changed, AddressOf Main_Info_Changed, AddressOf Main_Info_Changed)
        ' Auto-logoff runs only for a positive setting, and then the user profile is validated
        ' immediately with "LOGON".
        If Config.Common.Security_Auto_Logoff > 0 Then
            Auto_Logoff_Timer.Enabled = True
            AddHandler Auto_Logoff_Timer.Elapsed, AddressOf Auto_Logoff_Timer_Tick
            pUserProfile = usrProfile.Validate_Authentification("LOGON")
        Else
            Auto_Logoff_Timer.Enabled = False
        End If

        Clear_Matrix_View()
        ' The title uses the assembly version, while the revision suffix comes from the file
        ' version's major part.
        Text = "Zentaza DorreVik Interface  v" + My.Application.Info.Version().ToString
        If CurPatch_No <> 0 Then
            Text &= " Rev." & CurPatch_No.ToString
        End If
    End Sub

    Private Sub QtyToColorConfigToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles QtyToColorConfigToolStripMenuItem.Click
        ' Config is reloaded and the colour list rebuilt only when the dialog returns OK; a
        ' cancelled dialog leaves the current colours in place.
        If Qty_Color_Cfg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Common.Exec_Load_Common_Config(Config.Common, -1)
            Qty_To_Color.Clear()
            Qty_To_Color.AddRange(Config.Common.Visual_Filler_Aid_Colors)
        End If
    End Sub
End Class
