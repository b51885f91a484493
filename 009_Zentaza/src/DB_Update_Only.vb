' Shows a startup window that checks each group of SQLite databases in turn, runs a fixed set of
' configuration maintenance steps, and then either closes itself or lists the problems it found.
' Loading reads the common configuration and hides every status row. The Shown handler then works
' through six groups, one after another. Each group appends its messages to the shared Error_List
' and shows a good or error image, depending on whether the list grew. Obsolete tables are dropped
' only when no messages remain, and the close button is enabled only when errors are being
' displayed.
Imports System.Threading.Thread
Imports Common_Non_SQL.Common_Tools

Public Class DB_Update_Only

    ''' <summary>
    ''' Collects messages from every validation call across all groups. Entries that are Nothing are
    ''' stripped before the list is checked for errors.
    ''' </summary>
    Private Error_List As New List(Of String)
    ''' <summary>
    ''' Holds the list size just before the current group's checks, so the group's result depends
    ''' only on the messages that group added.
    ''' </summary>
    Private Error_Count As Integer = 0

    Private Sub DB_Update_Load(sender As Object, e As EventArgs) Handles Me.Load

        Me.Icon = Common.Get_App_Icon(False)
        Me.ControlBox = True

        Me.TopMost = False

        ' Every icon and label starts hidden so that each row appears only when its group is
        ' reached.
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

        ' The close button stays disabled unless the error list is displayed.
        Button1.Enabled = False

        Me.Text = "Zentaza DB Update"

        ' Read the configuration File as everything to do is based on it ...
        Common.Exec_Load_Common_Config(Config.Common, -1)

        Application.EnableVisualStyles()

        Sleep(200)

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' This handler runs on Shown, which comes after Load, so the configuration read during Load is
    ''' already in place before any database is validated.
    ''' </summary>
    Private Sub Execute_Tasks(sender As Object, e As EventArgs) Handles Me.Shown

        Dim Mess_Count As Integer = 0

        ' First Validate the DB Before Start any Zentaza Apps
        Label1.Visible = False
        Error_Box.Visible = False
        ProgressBar1.Visible = False

        Config_DB_Txt.Visible = True
        Common.DoEvents()

        Mess_Count = Error_List.Count

        ' For example, if the list is empty here, Mess_Count is 0. If these two calls return two
        ' messages, the count becomes 2, which differs from 0, so the error image is shown.
        Error_List.AddRange(Common.Validate_SQlite_Config_DB())
        Error_List.AddRange(Common.Validate_SQlite_Database(Common.Image_DataBase))

        Error_Count = Error_List.Count

        If Error_List.Count = Mess_Count Then
            Config_DB_Icon.Image = Config_DB_Icon.InitialImage
            Config_DB_Icon.Visible = True
        Else
            Config_DB_Icon.Image = Config_DB_Icon.ErrorImage
            Config_DB_Icon.Visible = True
        End If

        Common.DoEvents()

        Sleep(300)

        Perf_DB_Text.Visible = True
        Common.DoEvents()

        Error_Count = Error_List.Count

        Error_List.AddRange(Common.Validate_SQlite_Database(Common.Stats_DataBase))
        Error_List.AddRange(Common.Validate_SQlite_Database(Common.Custom_DataBase))
        Error_List.AddRange(Common.Validate_SQlite_Database(Common.Error_DataBase))

        If Error_List.Count = Error_Count Then
            ' Every row reuses Config_DB_Icon's InitialImage and ErrorImage, so changing those two
            ' images changes the result images of all rows.
            Perf_DB_Icon.Image = Config_DB_Icon.InitialImage
        Else
            Perf_DB_Icon.Image = Config_DB_Icon.ErrorImage
        End If
        Perf_DB_Icon.Visible = True

        Common.DoEvents()

        Sleep(300)

        History_DB_txt.Visible = True
        Common.DoEvents()

        Error_Count = Error_List.Count

        ' This database is passed by the literal name rather than by a Common property.
        Error_List.AddRange(Common.Validate_SQlite_Database("ZENTAZAHIST"))

        If Error_List.Count = Error_Count Then
            History_DB_Icon.Image = Config_DB_Icon.InitialImage
        Else
            History_DB_Icon.Image = Config_DB_Icon.ErrorImage
        End If
        History_DB_Icon.Visible = True

        Common.DoEvents()

        Sleep(300)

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

        Sleep(300)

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

        Sleep(300)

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

        Common.DoEvents()

        Sleep(300)

        ' *****************************************************************************************
        ' The Program update only... even if we do not check for error, a void user's frustation !
        ' *****************************************************************************************

        Common.Migrate_PTL_FILLED(-1)
        ' These maintenance steps run whatever the validation found. Their return values are not
        ' added to Error_List.
        Common.Set_Data_Reminder_for_First_Use(Config.Common)
        Common.Apply_Translation(-1)
        Common.Remove_Config_Duplicates(-1)
        Common.Adjust_Expiry_Config(-1)

        ' Empty entries are removed from the error list
        Dim Removed As Boolean
        ' Each pass removes one Nothing and restarts, because RemoveAt shifts the later items and
        ' shortens the list that the For bounds were set from. For example, [Nothing, Nothing,
        ' "x"] takes three passes. Blank strings are kept here.
        Do

            Removed = False

            For X As Integer = 0 To Error_List.Count - 1

                If Error_List.Item(X) Is Nothing Then
                    Error_List.RemoveAt(X)
                    Removed = True
                    Exit For
                End If

            Next

        Loop While Removed


        ' If No Error... Drop the tables no longer required
        If Error_List.Count = 0 Then
            ' Any messages returned by the drop step go into the list and send the form into the
            ' display branch below.
            Error_List.AddRange(Common.Drop_Tables_No_Longer_Required())
        End If

        ' We have errors, so we will displayed them in a combo box.
        If Error_List.Count > 0 Then

            Label1.Visible = True
            Error_Box.Visible = True
            ProgressBar1.Visible = False

            ' Populated the dropdown list with the error messages
            For X As Integer = 0 To Error_List.Count - 1

                If Error_List.Item(X) IsNot Nothing Then
                    ' Blank or whitespace-only messages are skipped here. A list holding only such
                    ' strings still shows the box, but with no items.
                    If Error_List.Item(X).Trim.Length > 0 Then
                        Error_Box.Items.Add(Error_List.Item(X))
                    End If
                End If
            Next

            ' The guard avoids setting SelectedIndex on an empty box.
            If Error_Box.Items.Count > 0 Then Error_Box.SelectedIndex = 0
            Button1.Enabled = True

            Me.Show()
            Me.Focus()

            Common.DoEvents()

        Else
            ' Closing without showing anything happens only when the list is empty, which means
            ' validation produced no non-Nothing messages and the drop step reported nothing.
            Me.Close()
        End If

        ' No longer need as displayed 
        Error_List.Clear()

    End Sub

End Class
