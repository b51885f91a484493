' Edits one medication entry for a patient, filling the form while its handlers are detached and
' then tracking later edits. Lot and expiry show as editable boxes when both are blank. Once
' either holds text they show as label text, with a button that starts an external drug database
' program and a timer that polls configuration change stamps to pull in new lot and expiry values.
' Typed SIG codes expand into the instructions text. The grouping button writes the entry into the
' patient's medication grid before opening the grouping dialog.
Imports Common.Non_SQL

Public Class DrugInfo


    ''' <summary>
    ''' Handlers come off before Load_Form fills the controls, and the change handlers go back on
    ''' only afterwards. The counter is zeroed last, so filling the form is not counted as an edit.
    ''' </summary>
    Private Sub Dialog4_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Common.Get_App_Icon(False)
        Druginfo_StartForm_Release_Handlers()
        Remove_Handlers()   'remove handlers to avoid multiple firing
        Remove_All_DrugInfo_Change_Handlers()
        '
        Intake_Error = ""
        Other_Text_Error = ""
        '
        Load_Form()
        Druginfo_StartForm_Handlers()
        Row_Added = False
        Set_Text_buttons()
        ' OK starts disabled whatever Load_Form put in the controls.
        OK_Button.Enabled = False
        ' test All change handlers
        Add_All_DrugInfo_Change_Handlers()
        DrugInfo_Changes_Made = 0
    End Sub
    ''' <summary>
    ''' If either box has text, both boxes are hidden and their values move into the labels.
    ''' Med_Edit is shown only when Can_Edit is set. If both boxes are blank, they are shown again
    ''' for typing and the button is hidden.
    ''' </summary>
    Public Sub Set_Batch_Expiry_Vis()
        Dim See_Batch As Boolean
        Dim See_Expiry As Boolean
        Dim BatchLen As Integer
        Dim ExpLen As Integer

        If Rx_Batch.Text.Trim.Length = 0 Then
            See_Batch = False
        Else
            See_Batch = True
        End If
        If Rx_Expiry.Text.Trim.Length = 0 Then
            See_Expiry = False
        Else
            See_Expiry = True
        End If

        If See_Batch = True Or See_Expiry = True Then
            Rx_Batch.Visible = False
            Batch_Label.Text = "Lot#             " & Rx_Batch.Text
            Rx_Expiry.Visible = False
            Expiry_Label.Text = "Expiry            " & Rx_Expiry.Text
            'Cal Max Len
            Med_Edit.Visible = Can_Edit
            Med_Edit.Enabled = Can_Edit
            ' Widths are measured in a fixed 10-point Arial, not in the boxes' own font.
            Using Measure_Font As New Font("Arial", 10, FontStyle.Regular)
                BatchLen = TextRenderer.MeasureText(Rx_Batch.Text, Measure_Font).Width
                ExpLen = TextRenderer.MeasureText(Rx_Expiry.Text, Measure_Font).Width
            End Using


            Dim l As Point = Med_Edit.Location
            ' Med_Edit goes 10 pixels past the wider of the two measured texts. For example, with
            ' Rx_Batch at X=100, a batch width of 60 and an expiry width of 80, the button lands
            ' at X=190.
            If BatchLen > ExpLen Then
                l.X = Rx_Batch.Location.X + BatchLen + 10
            Else
                l.X = Rx_Batch.Location.X + ExpLen + 10
            End If
            Med_Edit.Location = l

        Else
            Rx_Expiry.Visible = True
            Expiry_Label.Text = "Expiry  "

            Rx_Batch.Visible = True
            Batch_Label.Text = "Lot#  "

            Med_Edit.Visible = False
        End If


    End Sub

    Private Sub Med_Edit_Click(sender As Object, e As EventArgs) Handles Med_Edit.Click
        Dim autho_OK As Boolean = False

        ' Backslashes in the built path are swapped for the platform's separator character.
        Dim PgmLocation As String = (Global.Common.SQL_Cls.ProgramDir & "\Drug Database.exe").Replace("\", IO.Path.DirectorySeparatorChar)

        ' Authorization is checked only when security is configured; otherwise the launch is
        ' always allowed.
        If Config.Common.Security Then
            pUserProfile = usrProfile.Validate_Authentification("MED_INFO")
            If pUserProfile.Function_Authorized Then
                autho_OK = True
            End If
        Else
            autho_OK = True
        End If

        If autho_OK Then
            Try
                Dim P As Process = New Process()

                P.StartInfo.FileName = PgmLocation
                ' The NDC code is passed as one quoted argument with its own quote marks removed,
                ' so ab"c becomes "abc".
                P.StartInfo.Arguments = """" & NDC_COde.Text.Replace("""", "") & """"
                P.StartInfo.RedirectStandardOutput = True
                P.StartInfo.RedirectStandardError = True
                P.StartInfo.RedirectStandardInput = True
                P.StartInfo.UseShellExecute = False

                P.Start()

                ' The program is not waited on. The timer takes over and watches for its save, and
                ' the button stays disabled until the timer sees that save.
                Timer1.Enabled = True
                Med_Edit.Enabled = False
                ' Disposing the Process object only frees this form's handle; the started program
                ' keeps running.
                P.Dispose()
            Catch ex As Exception
                MsgBox("Could Not find the Update Med Info Program")
            End Try
        Else
            MsgBox("You are not authorized to this function. Please Logon with a valid userid.")
        End If

    End Sub

    ''' <summary>
    ''' Polls only while an NDC code is present, and acts only on config changes whose component is
    ''' "D".
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Dim Cfg_Change As List(Of Config_Change_Info_Struc)

        Dim NDC_Info As NDCData_Struc


        ' Test if something changed in the Config
        If NDC_COde.Text.Trim.Length > 0 Then
            Dim Read_Time As Date = Now
            Cfg_Change = Common.Get_Last_Config_Chg_Tstmp(Last_Tstamp_Config_Read, -1).ToList()
            ' The read time is taken before the query, so the next tick asks for changes newer
            ' than the start of this one.
            Last_Tstamp_Config_Read = Read_Time
            If Cfg_Change.Any(Function(xx) xx.Component = "D") Then
                ' Database has been Updated by Drug Database Program, may need to re-read
                NDC_List.Clear()
                NDC_Info = Get_NDC(NDC_COde.Text)
                ' New values are applied only when the lookup is valid and returns exactly the
                ' code in the box.
                If NDC_Info.Valid_Search And NDC_Info.Retrieved_NDC = NDC_COde.Text Then
                    If (NDC_Info.Batch <> Rx_Batch.Text) Or (NDC_Info.Expiry <> Rx_Expiry.Text) Then
                        ' Update with New Batch & Expiry
                        Rx_Batch.Text = NDC_Info.Batch
                        Rx_Expiry.Text = NDC_Info.Expiry

                        ' The refreshed values also become the originals, not just the box
                        ' contents.
                        Orig_Batch = NDC_Info.Batch
                        Orig_Expiry = NDC_Info.Expiry

                        Set_Batch_Expiry_Vis()
                    End If
                End If
                ' Any save by the editor ends the polling, also one that leaves lot and expiry
                ' as they were.
                Timer1.Enabled = False
                Med_Edit.Enabled = Can_Edit
            End If
        End If


    End Sub

    Private Sub Orig_Rx_Date_MouseDown(sender As Object, e As MouseEventArgs) Handles Orig_Rx_Date.MouseDown
        Reset_Auto_Logoff_Timer()
        ' While the picker still holds the literal date tested here, a mouse-down replaces it with
        ' today.
        If Orig_Rx_Date.Value = #1/1/2013# Then
            Orig_Rx_Date.Value = Today() ' default to todays date
        End If
    End Sub

    ''' <summary>
    ''' Enter or Space expands the typed code into Instructions, always leaving a trailing space.
    ''' Text with a pipe, such as "ABC|take one", adds only the part after the pipe. If there is
    ''' more than one pipe, the whole text is added.
    ''' </summary>
    Private Sub sig_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles instruc_SIG.KeyDown
        Dim Sig_found As Boolean
        Reset_Auto_Logoff_Timer()
        If e.KeyCode = Keys.Enter Then
            ' find Sig if exists
            If instruc_SIG.Text.Contains("|") Then
                If Not Instructions.Text.EndsWith(" ") Then
                    Instructions.Text += " "
                End If
                Dim aSig() As String = Split(instruc_SIG.Text, "|")
                If aSig.Length = 2 Then
                    Instructions.Text += aSig(1) & " "
                Else
                    Instructions.Text += instruc_SIG.Text & " "
                End If
                instruc_SIG.Text = ""
                instruc_SIG.Focus()
                Exit Sub
            End If
            ' SIG in Zentaza.Ini ?
            Sig_found = False
            ' After a match the box is cleared, so a later entry with the same code no longer
            ' compares equal. Each non-empty code therefore expands at most once.
            For i = 0 To Config.Common.SIGS.Count - 1
                If instruc_SIG.Text.Trim.ToUpper = Config.Common.SIGS(i).SIG.Trim.ToUpper Then
                    Sig_found = True
                    If Not Instructions.Text.EndsWith(" ") Then
                        Instructions.Text += " "
                    End If
                    Instructions.Text += Config.Common.SIGS(i).Texte & " "
                    instruc_SIG.Text = ""
                    instruc_SIG.Focus()
                End If
            Next
            If Not Sig_found Then
                Instructions.Text += instruc_SIG.Text & " "
            End If

        ElseIf e.KeyCode = Keys.Space Then
            ' Space follows the same lookup as Enter, without the pipe case; sig_KeyUp then
            ' empties the box.
            Sig_found = False
            ' SIG in Zentaza.Ini ?
            For i = 0 To Config.Common.SIGS.Count - 1
                If instruc_SIG.Text.Trim.ToUpper = Config.Common.SIGS(i).SIG.Trim.ToUpper Then
                    Sig_found = True
                    If Not Instructions.Text.EndsWith(" ") Then
                        Instructions.Text += " "
                    End If
                    Instructions.Text += Config.Common.SIGS(i).Texte & " "
                    instruc_SIG.Text = ""
                    instruc_SIG.Focus()
                End If
            Next
            If Not Sig_found Then
                Instructions.Text += instruc_SIG.Text & " "
            End If
        End If

    End Sub

    ''' <summary>
    ''' Clearing on key-up removes the space that the key press typed into the box.
    ''' </summary>
    Private Sub sig_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles instruc_SIG.KeyUp
        Reset_Auto_Logoff_Timer()
        If e.KeyCode = Keys.Space Then
            instruc_SIG.Text = ""
            instruc_SIG.Focus()
        End If
    End Sub

    ''' <summary>
    ''' In edit mode the first selected grid row is updated in place, so a row must be selected.
    ''' </summary>
    Private Sub Modify_Grouping_Click(sender As Object, e As EventArgs) Handles Modify_Grouping.Click
        Return_Intake_Time()    ' Return time picked by user
        If Med_Action = "Edit" Then
            PatientInfo.Med_GridView.SelectedRows(0).Cells("INTAKE_TIME").Value = Intake_Time
            PatientInfo.Med_GridView.SelectedRows(0).Cells("RXNAME").Value = Drug_Name.Text
        Else
            ' Add Med 
            If Not Row_Added Then
                ' Row Not Added Yet
                SPC_Process_Full = Return_SPC_Process_Final()
                ' Row_Added, reset on load, limits the add to a single row per form session. Later
                ' clicks only rename the last row, which is taken to be the one added here.
                PatientInfo.Med_GridView.Rows.Add(Return_Row_From_DrugInfo(New_Pill_No))
                PatientInfo.Med_GridView.Rows(PatientInfo.Med_GridView.RowCount - 1).Cells("STATUS").Value = "NEW"
                Row_Added = True
            End If
            PatientInfo.Med_GridView.Rows(PatientInfo.Med_GridView.RowCount - 1).Cells("RXNAME").Value = Drug_Name.Text
        End If
        ' Show Patient Meds to Allow Grouping 
        Meds_Grouping.ShowDialog()
        ' The intake's SPC process and the button views are refreshed after the modal grouping
        ' dialog closes.
        Reset_SPC_Process(Cur_Intake_No)
        Apply_Button_Views()

    End Sub

    ''' <summary>
    ''' All cancel handling is done in Cancel_Form.
    ''' </summary>
    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Cancel_Form()
    End Sub
End Class
