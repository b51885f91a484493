' Prepares the main form for use and resets its devices. Form1_Load sets the culture, icon, fonts
' and handlers, and reloads the config. It then fills the quantity-to-colour list, checks the port
' once, clears the 28-slot matrix view and builds the slot-to-day/column table. It arms
' auto-logoff when configured, starts the patient history load and lays out the form.
' Clear_Devices hides the photo and navigation controls and stops the camera; the colour menu
' calls it before opening its dialog.
Imports System.Math
Imports System.Globalization
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    Public Sub Clear_Devices()

        Prev_Btn.Visible = False
        Next_Btn.Visible = False

        Matrix_Function = ""

        View_Photo.Visible = False

        Stop_Camera()
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = Common.Get_App_Icon(False)
        Stats_Abbrev = "VFA"

        System.Windows.Forms.Application.CurrentCulture = New System.Globalization.CultureInfo("EN-US")

        AddHandler DGV_Med.SelectionChanged, AddressOf dgv_Med_SelectedIndexChanged


        Not_connected_Font = New Font("Arial", 10, Drawing.FontStyle.Bold)
        Connected_Font = New Font("Arial", 10, Drawing.FontStyle.Bold)

        Set_Handlers()
        Result.Text = ""


        start_print_date.Value = Today.AddDays(1)

        Reload_Config()

        ' Clearing before AddRange stops a repeat load from duplicating the colours.
        Qty_To_Color.Clear()
        Qty_To_Color.AddRange(Config.Common.Visual_Filler_Aid_Colors)

        Current_Camera = Config.Common.Camera_GUID

        Days_Text = Days_Text_28_1

        ' Called directly so the port status is set at once rather than after the first interval;
        ' the timer itself is only enabled further down.
        Port_Timer_Tick(Me, Nothing)
        Last_28_32 = "28"
        Clear_Matrix_View(Last_28_32)


        Patient_Sort = Config.Common.PTL_Sort
        Patient_Sort_Order = Config.Common.PTL_Sort_Order

        Port_Timer.Enabled = True

        Dim j As Integer = 0
        Dim c As Integer = 0

        Dim lTemp_Universal As Jour_Col_Struc

        ' Slots 1 to 32 fill four columns per day: slot 1 is day 0 column 0, slot 4 is day 0
        ' column 3, slot 5 is day 1 column 0, and slot 32 is day 7 column 3. Index 0 is never
        ' written here.
        For i = 1 To 32
            lTemp_Universal.Jour = j
            lTemp_Universal.Col = c
            Universal_Jour_Col(i) = lTemp_Universal
            c = c + 1
            If c = 4 Then
                c = 0
                j = j + 1
            End If
        Next
        If Config.Common.Security_Auto_Logoff > 0 Then
            ' Elapsed is raised on this window's thread, so Auto_Logoff is made and shown there.
            Auto_Logoff_Timer.SynchronizingObject = Me
            Auto_Logoff_Timer.Enabled = True
            ' Removing before adding keeps exactly one Elapsed subscription if the load runs
            ' again.
            RemoveHandler Auto_Logoff_Timer.Elapsed, AddressOf Auto_Logoff_Timer_Tick
            AddHandler Auto_Logoff_Timer.Elapsed, AddressOf Auto_Logoff_Timer_Tick
            pUserProfile = usrProfile.Validate_Authentification("LOGON")

            Set_All_change_Handlers(Me, AddressOf Main_Info_Changed, AddressOf Main_Info_Changed, AddressOf Main_Info_Changed, AddressOf Main_Info_Changed, AddressOf Main_Info_Changed)
        Else
            Auto_Logoff_Timer.Enabled = False
        End If
        ' The patient list is read in the background once the logon check above, which may ask with a
        ' message box, is done: the reader's end fills the list and hides Data_Loading on the shown window.
        Load_History_Patient()
        DGV_Med.Rows.Clear()
        DGV_Patient.ClearSelection()
        Form1_Resize(Me, Nothing)
        Clear_Matrix_View("28")

        Me.Text = "Zentaza Visual Fill Board  v" & My.Application.Info.Version.ToString & "." & CurPatch_No.ToString
    End Sub

    Private Sub QtyToColorConfigToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles QtyToColorConfigToolStripMenuItem.Click
        Clear_Devices()

        ' Only OK reloads the common config and rebuilds the colour list; cancel leaves the
        ' current colours in place.
        If Qty_Color_Cfg.ShowDialog = DialogResult.OK Then
            Common.Exec_Load_Common_Config(Config.Common, -1)
            Qty_To_Color.Clear()
            Qty_To_Color.AddRange(Config.Common.Visual_Filler_Aid_Colors)
        End If
    End Sub

End Class
