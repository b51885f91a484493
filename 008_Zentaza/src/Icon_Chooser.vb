' Lets the user pick the images for the AM, PM, SP, HS and PRN slots and stores their paths as
' rows in the CMN_CONFIG table. On load, each picture box shows the configured image, or a
' built-in default whose image Tag is blank. A click handler picks a new path, shows it, keeps the
' path in the image Tag and updates Config.Common at once. OK rewrites all ICON rows in one
' transaction from the Tags, then reloads the configuration and closes. Cancel reads the saved
' icon settings back into Config.Common, so picks made in the dialog are dropped.
Imports Common.SQL_Cls
Imports System.Data.SQLite


Public Class Icon_Chooser

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Holds the connection, command and transaction used for the save; it is disposed near the
        ' end whether or not the connection opened.
        Dim Cons_List = New SQL_Connectors(1)


        ' When the connection cannot be opened nothing is written, but the configuration is still
        ' reloaded and the dialog still closes with OK.
        If Common.OpenConnection2(Cons_List.Conn, Common.Config_DataBase, True, True) Then


            Try

                ' The command is bound to the transaction so every statement below runs inside it;
                ' a failure to start it skips straight to closing the connection.
                Cons_List.Trx = Cons_List.Conn.BeginTransaction
                Cons_List.Cmd.Transaction = Cons_List.Trx

            Catch ex As Exception
                MsgBox("Error :" & ex.Message)
                GoTo Exit_Handler

            End Try

            Try

                ' The LIKE pattern removes every row whose ITEM begins with 'ICON ', so the
                ' inserts below never meet an earlier row for the same slot.
                Cons_List.Cmd.CommandText = "DELETE FROM CMN_CONFIG WHERE ITEM LIKE 'ICON %'"
                Cons_List.Cmd.ExecuteNonQuery()

                ' The transaction stays open so the delete and the inserts below are committed
                ' together.

            Catch ex As Exception
                ' Rolling back here leaves the previous icon rows untouched.
                Cons_List.Trx.Rollback()
                Form1.ToolStripStatusLabel1.Text = "Error Saving Icons !"
                Form1.ToolStripStatusLabel1.ForeColor = Color.Red
                GoTo Exit_Handler

            End Try

            Try

                ' Each path comes from the image Tag, with single quotes doubled so it stays
                ' inside the SQL literal: a path O'Brien.png is written as 'O''Brien.png'. A
                ' default icon has a blank Tag, so its row is saved with an empty VALUECHAR.
                Cons_List.Cmd.CommandText = "INSERT INTO CMN_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP) " & _
                                                "VALUES ('ICON AM','" & AM_Sel.BackgroundImage.Tag.ToString.Replace("'", "''") & "',0,'Y')"
                Cons_List.Cmd.ExecuteNonQuery()
                Cons_List.Cmd.CommandText = "INSERT INTO CMN_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP) " & _
                                                "VALUES ('ICON PM','" & PM_Sel.BackgroundImage.Tag.ToString.Replace("'", "''") & "',0,'Y')"
                Cons_List.Cmd.ExecuteNonQuery()
                Cons_List.Cmd.CommandText = "INSERT INTO CMN_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP) " & _
                                                "VALUES ('ICON SP','" & SP_Sel.BackgroundImage.Tag.ToString.Replace("'", "''") & "',0,'Y')"
                Cons_List.Cmd.ExecuteNonQuery()
                Cons_List.Cmd.CommandText = "INSERT INTO CMN_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP) " & _
                                                "VALUES ('ICON HS','" & HS_Sel.BackgroundImage.Tag.ToString.Replace("'", "''") & "',0,'Y')"
                Cons_List.Cmd.ExecuteNonQuery()
                ' Only the PRN slot may have no image; then an empty row with KEEP set to 'N' is
                ' written instead of reading a Tag from a missing image.
                If PRN_Sel.BackgroundImage IsNot Nothing Then
                    Cons_List.Cmd.CommandText = "INSERT INTO CMN_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP) " & _
                                                    "VALUES ('ICON PRN','" & PRN_Sel.BackgroundImage.Tag.ToString.Replace("'", "''") & "',0,'Y')"
                Else
                    Cons_List.Cmd.CommandText = "INSERT INTO CMN_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP) " & _
                                                    "VALUES ('ICON PRN','',0,'N')"
                End If
                Cons_List.Cmd.ExecuteNonQuery()
                ' Commit happens only after all five inserts succeed; any failure rolls back the
                ' delete as well, so the table keeps its old icon rows.
                Cons_List.Trx.Commit()
            Catch ex As Exception
                Cons_List.Trx.Rollback()
                Form1.ToolStripStatusLabel1.Text = "Error Saving Icons !"
                Form1.ToolStripStatusLabel1.ForeColor = Color.Red
                GoTo Exit_Handler
            End Try

            Form1.ToolStripStatusLabel1.Text = "Icons Saved !"
            Form1.ToolStripStatusLabel1.ForeColor = Color.Green

' Reached on success and through every GoTo on failure, so an opened connection is closed on each
' path.
Exit_Handler:

            Cons_List.Conn.Close()
        End If

        ReLoad_Config(Common_Module.Curr_Cfg_No)

        Cons_List.Dispose()

        ' DialogResult is OK even after a failed save; the outcome is shown only in Form1's status
        ' label.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub


    Private Sub Icon_Chooser_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        ' The default is shown first so the box has an image even when the setting is blank.
        AM_Sel.BackgroundImage = My.Resources.morning
        ' A blank Tag marks the built-in default; OK saves it as an empty path.
        AM_Sel.BackgroundImage.Tag = ""
        If Config.Common.Icon_AM.Trim.Length > 0 Then

            ' A blank setting keeps the default; a path whose image cannot be found falls back
            ' to the default icon.
            AM_Sel.BackgroundImage = Common.Get_DB_Image(Config.Common.Icon_AM)

            If AM_Sel.BackgroundImage IsNot Nothing Then AM_Sel.BackgroundImage.Tag = Config.Common.Icon_AM Else AM_Sel.BackgroundImage = My.Resources.morning : AM_Sel.BackgroundImage.Tag = ""

        End If


        PM_Sel.BackgroundImage = My.Resources.Noon
        PM_Sel.BackgroundImage.Tag = ""
        If Config.Common.Icon_PM.Trim.Length > 0 Then

            PM_Sel.BackgroundImage = Common.Get_DB_Image(Config.Common.Icon_PM)

            If PM_Sel.BackgroundImage IsNot Nothing Then PM_Sel.BackgroundImage.Tag = Config.Common.Icon_PM Else PM_Sel.BackgroundImage = My.Resources.Noon : PM_Sel.BackgroundImage.Tag = ""

        End If

        SP_Sel.BackgroundImage = My.Resources.Evening
        SP_Sel.BackgroundImage.Tag = ""
        If Config.Common.Icon_SP.Trim.Length > 0 Then

            SP_Sel.BackgroundImage = Common.Get_DB_Image(Config.Common.Icon_SP)

            If SP_Sel.BackgroundImage IsNot Nothing Then SP_Sel.BackgroundImage.Tag = Config.Common.Icon_SP Else SP_Sel.BackgroundImage = My.Resources.Evening : SP_Sel.BackgroundImage.Tag = ""

        End If


        HS_Sel.BackgroundImage = My.Resources.BedTime
        HS_Sel.BackgroundImage.Tag = ""
        If Config.Common.Icon_HS.Trim.Length > 0 Then

            HS_Sel.BackgroundImage = Common.Get_DB_Image(Config.Common.Icon_HS)

            If HS_Sel.BackgroundImage IsNot Nothing Then HS_Sel.BackgroundImage.Tag = Config.Common.Icon_HS Else HS_Sel.BackgroundImage = My.Resources.BedTime : HS_Sel.BackgroundImage.Tag = ""

        End If


        ' PRN has no built-in default: with a blank setting or an image that cannot be found, the
        ' box stays empty and OK saves the KEEP 'N' row.
        PRN_Sel.BackgroundImage = Nothing
        If Config.Common.Icon_PRN.Trim.Length > 0 Then

            PRN_Sel.BackgroundImage = Common.Get_DB_Image(Config.Common.Icon_PRN)

            If PRN_Sel.BackgroundImage IsNot Nothing Then PRN_Sel.BackgroundImage.Tag = Config.Common.Icon_PRN

        End If

    End Sub

    Private Sub AM_Sel_Click(sender As Object, e As EventArgs) Handles AM_Sel.Click
        Dim img_path As String = ""

        ' The current setting is passed to Choose_Image; a blank result resets the slot to its
        ' default image without changing Config.Common.Icon_AM.
        img_path = Choose_Image(Config.Common.Icon_AM)

        If img_path.Trim.Length > 0 Then
            Try
                ' If Get_DB_Image returns Nothing, setting the Tag throws, so the catch shows the
                ' default and the setting line below is never reached.
                AM_Sel.BackgroundImage = Common.Get_DB_Image(img_path)
                AM_Sel.BackgroundImage.Tag = img_path
                ' The in-memory setting changes as soon as an icon is picked, before OK; Cancel
                ' puts back the saved settings.
                Config.Common.Icon_AM = img_path

            Catch ex As Exception
                AM_Sel.BackgroundImage = My.Resources.morning
                AM_Sel.BackgroundImage.Tag = ""

            End Try
        Else
            AM_Sel.BackgroundImage = My.Resources.morning
            AM_Sel.BackgroundImage.Tag = ""

        End If

    End Sub

    ''' <summary>
    ''' Works like AM_Sel_Click for the PM slot, with Noon as the default image.
    ''' </summary>
    Private Sub PM_Sel_Click(sender As Object, e As EventArgs) Handles PM_Sel.Click
        Dim img_path As String = ""

        img_path = Choose_Image(Config.Common.Icon_PM)

        If img_path.Trim.Length > 0 Then
            Try
                PM_Sel.BackgroundImage = Common.Get_DB_Image(img_path)
                PM_Sel.BackgroundImage.Tag = img_path
                Config.Common.Icon_PM = img_path

            Catch ex As Exception
                PM_Sel.BackgroundImage = My.Resources.Noon
                PM_Sel.BackgroundImage.Tag = ""

            End Try
        Else
            PM_Sel.BackgroundImage = My.Resources.Noon
            PM_Sel.BackgroundImage.Tag = ""

        End If

    End Sub

    ''' <summary>
    ''' Works like AM_Sel_Click for the SP slot, with Evening as the default image.
    ''' </summary>
    Private Sub SP_Sel_Click(sender As Object, e As EventArgs) Handles SP_Sel.Click
        Dim img_path As String = ""

        img_path = Choose_Image(Config.Common.Icon_SP)

        If img_path.Trim.Length > 0 Then
            Try
                SP_Sel.BackgroundImage = Common.Get_DB_Image(img_path)
                SP_Sel.BackgroundImage.Tag = img_path
                Config.Common.Icon_SP = img_path

            Catch ex As Exception
                SP_Sel.BackgroundImage = My.Resources.Evening
                SP_Sel.BackgroundImage.Tag = ""

            End Try
        Else
            SP_Sel.BackgroundImage = My.Resources.Evening
            SP_Sel.BackgroundImage.Tag = ""

        End If

    End Sub

    ''' <summary>
    ''' Works like AM_Sel_Click for the HS slot, with BedTime as the default image.
    ''' </summary>
    Private Sub HS_Sel_Click(sender As Object, e As EventArgs) Handles HS_Sel.Click
        Dim img_path As String = ""

        img_path = Choose_Image(Config.Common.Icon_HS)

        If img_path.Trim.Length > 0 Then
            Try
                HS_Sel.BackgroundImage = Common.Get_DB_Image(img_path)
                HS_Sel.BackgroundImage.Tag = img_path
                Config.Common.Icon_HS = img_path

            Catch ex As Exception
                HS_Sel.BackgroundImage = My.Resources.BedTime
                HS_Sel.BackgroundImage.Tag = ""

            End Try
        Else
            HS_Sel.BackgroundImage = My.Resources.BedTime
            HS_Sel.BackgroundImage.Tag = ""

        End If

    End Sub

    ''' <summary>
    ''' Resets only the pictures and their Tags; Config.Common keeps any picks, but OK saves from
    ''' the Tags, so the four slots are saved blank and PRN is saved with KEEP 'N'.
    ''' </summary>
    Private Sub Reset_Click(sender As Object, e As EventArgs) Handles Button1.Click

        AM_Sel.BackgroundImage = My.Resources.morning
        AM_Sel.BackgroundImage.Tag = ""

        PM_Sel.BackgroundImage = My.Resources.Noon
        PM_Sel.BackgroundImage.Tag = ""

        SP_Sel.BackgroundImage = My.Resources.Evening
        SP_Sel.BackgroundImage.Tag = ""

        HS_Sel.BackgroundImage = My.Resources.BedTime
        HS_Sel.BackgroundImage.Tag = ""

        PRN_Sel.BackgroundImage = Nothing
        PRN_Sel.Tag = ""
        If PRN_Sel.BackgroundImage IsNot Nothing Then PRN_Sel.BackgroundImage.Tag = ""

    End Sub

    ''' <summary>
    ''' Unlike the other slots, a blank choice or an image that cannot be loaded leaves the box
    ''' empty, and Config.Common.Icon_PRN is not changed.
    ''' </summary>
    Private Sub PRN_Click(sender As Object, e As EventArgs) Handles PRN_Sel.Click
        Dim img_path As String = ""

        img_path = Choose_Image(Config.Common.Icon_PRN)

        If img_path.Trim.Length > 0 Then
            Try
                PRN_Sel.BackgroundImage = Common.Get_DB_Image(img_path)
                PRN_Sel.BackgroundImage.Tag = img_path
                Config.Common.Icon_PRN = img_path

            Catch ex As Exception
                PRN_Sel.BackgroundImage = Nothing

            End Try
        Else
            PRN_Sel.BackgroundImage = Nothing

        End If

    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        ' Only the icon settings are read back; the rest of the configuration keeps the main
        ' window's unsaved changes.
        Dim Saved As Common.Non_SQL.Common_Config_Struc
        Common.Exec_Load_Common_Config(Saved, -1)
        ' Copying the five saved paths back undoes the in-memory changes made by the click
        ' handlers.
        Config.Common.Icon_AM = Saved.Icon_AM : Config.Common.Icon_PM = Saved.Icon_PM : Config.Common.Icon_SP = Saved.Icon_SP
        Config.Common.Icon_HS = Saved.Icon_HS : Config.Common.Icon_PRN = Saved.Icon_PRN
        Me.Close()
    End Sub


End Class
