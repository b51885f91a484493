''' <summary>
''' Patient editor. Its jobs (load, save, meds) are in Patient_Info_Module; the form only keeps the
''' button states and the photo choice.
''' </summary>
Public Class PatientInfo_Form

    ''' <summary>
    ''' OK needs a first and last name; med buttons follow the edit right and the grid selection.
    ''' </summary>
    Public Sub Set_buttons()
        OK_Button.Enabled = Can_Edit AndAlso FirstNameTextBox.Text.Trim.Length > 0 AndAlso LastNameTextBox.Text.Trim.Length > 0 AndAlso Sex_CB.Text.Length > 0
        NewMEd_Button.Enabled = Can_Edit
        Edit_Med_Button.Enabled = Med_GridView.SelectedRows.Count > 0
        Del_Med_Button.Enabled = Can_Edit AndAlso Med_GridView.SelectedRows.Count > 0
        Med_Grouping_Btn.Enabled = Can_Edit AndAlso Med_GridView.Rows.Count > 0
        Printall_Btn.Enabled = Can_Print
        Suspend_Button.Text = If(Suspended, "Reactivate", "Suspend")
        Suspend_Button.Enabled = Can_Edit
        Facility_Clear.Visible = Fac_ID.SelectedIndex >= 0
    End Sub

    ''' <summary>
    ''' Picks an image file, shows it and stores it as hex text in PATIENT_PHOTOS.
    ''' </summary>
    Public Sub Picture_Choose(sender As Object, e As EventArgs)
        Using Dlg As New OpenFileDialog
            Dlg.Filter = "Images|*.jpg;*.jpeg;*.png;*.bmp;*.gif"
            If Dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
            Dim Img As Image = ResizeImage(Image.FromFile(Dlg.FileName), New Size(400, 400))
            Using ms As New IO.MemoryStream
                Img.Save(ms, Imaging.ImageFormat.Png)
                If Common.Save_Patient_Photo(BitConverter.ToString(ms.ToArray).Replace("-", ""), IDNO) Then
                    Patient_Picture.Image = Img
                Else
                    MsgBox("Error Saving Patient image")
                End If
            End Using
        End Using
    End Sub

End Class
