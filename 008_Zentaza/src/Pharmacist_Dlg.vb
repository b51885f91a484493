''' <summary>
''' Adds and removes the pharmacists of the store shown in Form1 (Curr_Store_Ix). The changes go
''' to Config and the Pharmacist list of Form1; removed ones are queued in Deleted_Pharmacist, and
''' the save writes both.
''' </summary>
Public Class Pharmacist_Dlg
    Inherits System.Windows.Forms.Form

    Friend WithEvents Pharmacist_List As New ListBox With {.Location = New Point(12, 12), .Size = New Size(260, 160)}
    Friend WithEvents New_Pharmacist As New TextBox With {.Location = New Point(12, 180), .Width = 260}
    Friend WithEvents Add_Btn As New Button With {.Text = "Add", .Location = New Point(285, 178)}
    Friend WithEvents Remove_Btn As New Button With {.Text = "Remove", .Location = New Point(285, 12)}
    ''' <summary>
    ''' Close is also the CancelButton, so Escape returns OK as well. Each Add or Remove has already
    ''' changed Config and Form1.
    ''' </summary>
    Friend WithEvents Close_Btn As New Button With {.Text = "Close", .Location = New Point(285, 215), .DialogResult = DialogResult.OK}

    Public Sub New()
        Controls.AddRange(New Control() {Pharmacist_List, New_Pharmacist, Add_Btn, Remove_Btn, Close_Btn})
        Text = "Pharmacists"
        ClientSize = New Size(375, 250)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        CancelButton = Close_Btn
    End Sub

    ''' <summary>
    ''' The store is looked up again on every call, so it follows Curr_Store_Ix as it is at that
    ''' moment.
    ''' </summary>
    Private Function Store() As Non_SQL.Pharmacy_Struc
        Return Config.Common.Pharm_Info(Curr_Store_Ix)
    End Function

    Private Sub Pharmacist_Dlg_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Pharmacist_List.Items.Clear()
        ' Remove_Btn_Click uses one index for Store().Pharmacist, this list and Form1.Pharmacist,
        ' so all three must keep the same order.
        For Each Ph As Non_SQL.Pharmacist_Struc In Store().Pharmacist
            Pharmacist_List.Items.Add(Ph.Pharmacist)
        Next
        Set_Buttons()
    End Sub

    Private Sub Set_Buttons() Handles New_Pharmacist.TextChanged, Pharmacist_List.SelectedIndexChanged
        ' The name needs at least four characters after trimming. For example, " Ann " trims to 3
        ' and leaves Add disabled.
        Add_Btn.Enabled = New_Pharmacist.Text.Trim.Length >= 4
        Remove_Btn.Enabled = Pharmacist_List.SelectedIndex >= 0
    End Sub

    Private Sub Add_Btn_Click(sender As Object, e As EventArgs) Handles Add_Btn.Click
        Dim Ph As Non_SQL.Pharmacist_Struc
        ' The new number is one more than the highest existing number, or 1 for an empty list. For
        ' example, numbers 1, 2 and 5 give 6. Removing the highest number lets it be given out
        ' again.
        Ph.Pharmacist_No = 1
        For Each P As Non_SQL.Pharmacist_Struc In Store().Pharmacist
            Ph.Pharmacist_No = Math.Max(Ph.Pharmacist_No, P.Pharmacist_No + 1)
        Next
        Ph.Pharmacist = New_Pharmacist.Text.Trim
        Store().Pharmacist.Add(Ph)
        Pharmacist_List.Items.Add(Ph.Pharmacist)
        Form1.Pharmacist.Items.Add(Ph.Pharmacist)
        ' The new name becomes the selection in Form1.
        Form1.Pharmacist.SelectedIndex = Form1.Pharmacist.Items.Count - 1
        New_Pharmacist.Text = ""
        PharmacyInfo_Changed = True
    End Sub

    Private Sub Remove_Btn_Click(sender As Object, e As EventArgs) Handles Remove_Btn.Click
        Dim Ix As Integer = Pharmacist_List.SelectedIndex
        Dim Del As Store_Info_Del_Struc
        ' The number, name and store are captured before RemoveAt, because the entry is gone
        ' afterwards and the save needs them to find the stored row.
        Del.Item_No = Store().Pharmacist(Ix).Pharmacist_No
        Del.Item_Name = Store().Pharmacist(Ix).Pharmacist
        Del.Store_No = Store().Pharm_No
        Deleted_Pharmacist.Add(Del)
        Store().Pharmacist.RemoveAt(Ix)
        Pharmacist_List.Items.RemoveAt(Ix)
        Form1.Pharmacist.Items.RemoveAt(Ix)
        PharmacyInfo_Changed = True
        ' Removal changes the selection, so Remove's enabled state is refreshed.
        Set_Buttons()
    End Sub
End Class
