''' <summary>
''' Sets up a print-range dialog that defaults to one year from today, shows the facility options
''' only when the configuration lists a facility, and closes with OK or Cancel.
''' </summary>
Public Class Calendar_Print

    Private Sub Calendar_Print_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Common.Get_App_Icon(False)

        Start_Date.Value = Today

        ' AddYears keeps the day of month, except 29 February, which becomes 28 February.
        End_Date.Value = Today.AddYears(1)

        If Config.Common.Facilities.Count >= 1 Then
            Cal_Facility.Visible = True
            Cal_Facility_Page.Visible = True
            Cal_Facility.Checked = True
            Cal_Facility_Page.Checked = True

            ComboBox1.Visible = True
            Label2.Visible = True
        Else
            Cal_Facility.Visible = False
            Cal_Facility_Page.Visible = False
            Cal_Facility.Checked = False
            Cal_Facility_Page.Checked = False

            ComboBox1.Visible = False
            Label2.Visible = False

        End If

        ' This runs even when the combo box is hidden, so the box must always hold at least one
        ' item.
        ComboBox1.SelectedIndex = 0

        Cal_Suspend.Checked = False
        Cal_Comments.Checked = False

    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
