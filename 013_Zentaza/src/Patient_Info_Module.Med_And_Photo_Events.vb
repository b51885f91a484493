Imports Common

Partial Module Patient_Info_Module
#Region "Med_Tab"
    Public Sub Del_Med_Button_Click(sender As Object, e As System.EventArgs)
        '  Purpose : Remove Medication from table 
        Dim row_1 As Integer

        For row_1 = 1 To PatientInfo.Med_GridView.Rows.Count
            ' GetRowState returns DataGridViewElementStates flags (Selected = 32, Visible = 64).
            ' Subtracting 64 leaves 32 or more only when a row is both visible and selected. Only
            ' the first such row is marked.
            If PatientInfo.Med_GridView.Rows.GetRowState(row_1 - 1) - 64 >= 32 Then
                PatientInfo.Med_GridView.Rows(row_1 - 1).Cells("STATUS").Value = "DELETE"

                Validate_Patient_Changes()
                PatientInfo.Set_buttons()
                Exit For
            End If
        Next
        Set_Grid_Color()
    End Sub

    Public Sub Med_Status_Changed(sender As Object, e As System.EventArgs)
        ' PURPOSE : If this patient is suspended disable some buttons
        Manual_Config.Med_Status = PatientInfo.Med_Status.SelectedIndex
        ' the Patient edit is checking for changes in the STATUS directly in the edit changed.
        Set_Grid_Color()
        ' Marks the medication settings as changed.
        Patient_Info_Config_Changed = True
    End Sub
    Public Sub Med_No_CB_Changed(sender As Object, e As System.EventArgs)
        Remove_All_Patient_Change_Handlers()
        Manual_Config.Med_No = PatientInfo.Med_No_CB.Checked
        Set_Grid_Color()
        Set_All_Patient_Change_Handlers()
        Patient_Info_Config_Changed = True
    End Sub

#End Region
#Region "  Photo ContextMenu Action"

    Private Sub ClearPictureToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        'Remove the image from the database
        If Common.Save_Patient_Photo("NOTHING", IDNO) = False Then
            MsgBox("Error Removing Patient image")
        Else
            'Set the image blank ( using an image with NO or NONE on it, or empty really)
            PatientInfo.Patient_Picture.Image = My.Resources.no_image
        End If
    End Sub

    'this function determines the ratio of width and height different to the boundary size
    'and resize the image to use the most of the available space based on the largest dimension respecting the aspect ratio
    Public Function ResizeImage(ByVal image As Image, ByVal size As Size) As Image
        Dim newWidth As Integer
        Dim newHeight As Integer
        Dim originalWidth = image.Width
        Dim originalHeight = image.Height
        Dim percentWidth = size.Width / CSng(originalWidth)
        Dim percentHeight = size.Height / CSng(originalHeight)
        ' Uses the smaller ratio so both sides fit. Example: an 800x600 image in a 200x200 box
        ' gives ratios 0.25 and 0.333, so 0.25 and 200x150.
        Dim percent = If(percentHeight < percentWidth, percentHeight, percentWidth)
        ' Single to Integer rounds to the nearest whole number rather than truncating.
        newWidth = originalWidth * percent
        newHeight = originalHeight * percent
        Dim newImage As Image = New Bitmap(newWidth, newHeight)
        Using graphicsHandle = Graphics.FromImage(newImage)
            graphicsHandle.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            graphicsHandle.DrawImage(image, 0, 0, newWidth, newHeight)
        End Using
        ' The original is returned unless the result is narrower, so images are never enlarged.
        If newImage.Size.Width < image.Size.Width Then Return newImage
        newImage.Dispose()
        Return image
    End Function

#End Region ' Photo committed

#Region "     Set Doctor ID From the list"
    Private Sub Patient_Doctor_TextChanged(sender As Object, e As EventArgs)

        ' "-1" stays when no prescriber matches the exact "Last, First" proper-case text.
        PatientInfo.Patient_Dr_ID.Text = "-1"
        ' The loop does not stop at a match, so with duplicate names the last match wins.
        For row_1 = 0 To Config.Common.Prescribers.Count - 1
            If PatientInfo.Patient_Doctor.Text = StrConv(Config.Common.Prescribers(row_1).Prescriber_LastName.Trim, VbStrConv.ProperCase) _
                               & ", " _
                               & StrConv(Config.Common.Prescribers(row_1).Prescriber_FirstName.Trim, VbStrConv.ProperCase) Then
                PatientInfo.Patient_Dr_ID.Text = Config.Common.Prescribers(row_1).Presc_ID.ToString
            End If
        Next
    End Sub
#End Region

End Module
