' Checks each group of SQLite databases in turn when the form is first shown, revealing a label
' before each group and a success or error icon after it, while gathering all returned messages in
' the shared Error_List. After the checks it reloads the configuration and runs a fixed series of
' migration and cleanup steps. It then either closes itself when no messages remain or lists them
' and enables Button1 so the user can close the form.
Imports Common.Non_SQL
Public Class DB_Update_Only

    ''' <summary>
    ''' Every status label and icon starts hidden so Execute_Tasks can reveal them one group at a
    ''' time, and Button1 stays disabled until errors are listed.
    ''' </summary>
    Private Sub DB_Update_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Icon = Common.Get_App_Icon(False)
        ControlBox = True
        TopMost = False
        Config_DB_Icon.Visible = False
        Config_DB_Txt.Visible = False
        History_DB_Icon.Visible = False
        History_DB_txt.Visible = False
        Manual_DB_Icon.Visible = False
        Manual_DB_Txt.Visible = False
        Archive_Text.Visible = False
        Archive_Icon.Visible = False
        Drug_DB_Icon.Visible = False
        Drug_DB_Text.Visible = False
        Perf_DB_Icon.Visible = False
        Perf_DB_Text.Visible = False
        Button1.Enabled = False

        Text = "Zentaza DB Update v" & My.Application.Info.Version.ToString & "." & CurPatch_No.ToString

        Common.Exec_Load_Common_Config(Config.Common, -1)
        Application.EnableVisualStyles()
        Threading.Thread.Sleep(200)
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Close()
    End Sub
    ''' <summary>
    ''' Runs on Shown rather than Load so the window is already visible during the checks; each
    ''' DoEvents plus short sleep lets a label or icon paint before the next group starts.
    ''' </summary>
    Private Sub Execute_Tasks(sender As Object, e As EventArgs) Handles Me.Shown
        Dim Cur_Error_Count As Integer
        Dim Tmp_Config As Full_Config_Struc
        Label1.Visible = False
        Error_Box.Visible = False
        ProgressBar1.Visible = False

        Config_DB_Txt.Visible = True
        Common.DoEvents()

        ' A group passes only if its validations add nothing to Error_List: with 2 entries before
        ' and 2 after, the icon gets InitialImage, while 3 after gives ErrorImage.
        Cur_Error_Count = Error_List.Count
        Error_List.AddRange(Common.Validate_SQlite_Config_DB())
        Error_List.AddRange(Common.Validate_SQlite_Database(Common.Image_DataBase))

        ' Error_Count is reassigned before each later group, so it always holds that group's
        ' starting count.
        Error_Count = Error_List.Count
        If Error_List.Count = Cur_Error_Count Then
            Config_DB_Icon.Image = Config_DB_Icon.InitialImage
            Config_DB_Icon.Visible = True
        Else
            Config_DB_Icon.Image = Config_DB_Icon.ErrorImage
            Config_DB_Icon.Visible = True
        End If
        Common.DoEvents()
        Threading.Thread.Sleep(300)


        Perf_DB_Text.Visible = True
        Common.DoEvents()
        Error_Count = Error_List.Count
        Error_List.AddRange(Common.Validate_SQlite_Database(Common.Stats_DataBase))
        Error_List.AddRange(Common.Validate_SQlite_Database(Common.Custom_DataBase))
        Error_List.AddRange(Common.Validate_SQlite_Database("STDSETS"))
        Error_List.AddRange(Common.Validate_SQlite_Database(Common.Error_DataBase))

        If Error_List.Count = Error_Count Then
            ' Every group borrows InitialImage and ErrorImage from Config_DB_Icon, so those two
            ' images decide how all indicators look.
            Perf_DB_Icon.Image = Config_DB_Icon.InitialImage
        Else
            Perf_DB_Icon.Image = Config_DB_Icon.ErrorImage
        End If
        Perf_DB_Icon.Visible = True
        Common.DoEvents()
        Threading.Thread.Sleep(300)


        History_DB_txt.Visible = True
        Common.DoEvents()
        Error_Count = Error_List.Count
        Error_List.AddRange(Common.Validate_SQlite_Database(Common.History_DataBase))
        If Error_List.Count = Error_Count Then
            History_DB_Icon.Image = Config_DB_Icon.InitialImage
        Else
            History_DB_Icon.Image = Config_DB_Icon.ErrorImage
        End If
        History_DB_Icon.Visible = True

        Common.DoEvents()
        Threading.Thread.Sleep(300)
        Manual_DB_Txt.Visible = True
        Common.DoEvents()
        Error_Count = Error_List.Count
        Error_List.AddRange(Common.Validate_SQlite_Database(Common.Manual_Interface_DataBase))
        If Error_List.Count = Error_Count Then
            Manual_DB_Icon.Image = Config_DB_Icon.InitialImage
        Else
            Manual_DB_Icon.Image = Config_DB_Icon.ErrorImage
        End If
        Manual_DB_Icon.Visible = True

        Common.DoEvents()
        Threading.Thread.Sleep(300)
        Drug_DB_Text.Visible = True
        Common.DoEvents()
        Error_Count = Error_List.Count
        Error_List.AddRange(Common.Validate_SQlite_Database(Common.Drug_DataBase))
        Error_List.AddRange(Common.Validate_SQlite_Database(Common.Pill_Photo_DataBase))
        Error_List.AddRange(Common.Validate_SQlite_Database(Common.Manual_Photo_DataBase))
        If Error_List.Count = Error_Count Then
            Drug_DB_Icon.Image = Config_DB_Icon.InitialImage
        Else
            Drug_DB_Icon.Image = Config_DB_Icon.ErrorImage
        End If
        Drug_DB_Icon.Visible = True

        Common.DoEvents()
        Threading.Thread.Sleep(300)
        Archive_Text.Visible = True
        Common.DoEvents()
        Error_Count = Error_List.Count
        Error_List.AddRange(Common.Validate_SQlite_Database(Common.Archive_DataBase))
        If Error_List.Count = Error_Count Then
            Archive_Icon.Image = Config_DB_Icon.InitialImage
        Else
            Archive_Icon.Image = Config_DB_Icon.ErrorImage
        End If
        Archive_Icon.Visible = True
        ' The configuration is loaded into a temporary structure and only its Common part is
        ' copied into Config before the migration and cleanup calls that follow.
        Common.Exec_Load_Config(Tmp_Config, True, True, True, False, -1)
        Config.Common = Tmp_Config.Common
        Common.Migrate_PTL_FILLED(-1)
        Common.Set_Data_Reminder_for_First_Use(Config.Common)
        Common.Apply_Translation(-1)
        Common.Remove_Config_Duplicates(-1)
        Common.Adjust_Expiry_Config(-1)

        Common.DoEvents()
        Threading.Thread.Sleep(300)
' Nothing entries are removed one at a time, restarting the scan after each removal, because
' RemoveAt shifts later items while the For bound was fixed when the loop began.
Not_Yet_Finished:
        For i As Integer = 0 To Error_List.Count - 1
            If Error_List(i) Is Nothing Then
                Error_List.RemoveAt(i)
                GoTo Not_Yet_Finished
            End If
        Next

        ' Obsolete tables are dropped only when no validation reported anything, and any messages
        ' from the drop join the same list.
        If Error_List.Count = 0 Then
            Error_List.AddRange(Common.Drop_Tables_No_Longer_Required())
        End If
        If Error_List.Count > 0 Then
            Label1.Visible = True
            Error_Box.Visible = True
            ProgressBar1.Visible = False
            ' Blank or whitespace-only messages are skipped, so Error_Box can stay empty while the
            ' form still remains open with Button1 enabled.
            For i As Integer = 0 To Error_List.Count - 1
                If Error_List(i) IsNot Nothing Then
                    If Error_List(i).Trim.Length > 0 Then
                        Error_Box.Items.Add(Error_List(i))
                    End If
                End If
            Next
            If Error_Box.Items.Count > 0 Then
                Error_Box.SelectedIndex = 0
            End If
            Button1.Enabled = True
            Show()
            Focus()
            Common.DoEvents()
        Else
            Close()
        End If
        ' The shared list is emptied once its messages are in Error_Box or the form has been told
        ' to close.
        Error_List.Clear()
    End Sub
End Class
