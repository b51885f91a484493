' Dialog showing the medication tree built by Do_Original_Med_Selection. The Vend button returns
' OK and Exit returns Cancel, and the tree shows checkboxes only when the Select_Checkboxes option
' is on.
Imports Common_Non_SQL
Imports Common.SQL_Cls

Public Class Med_Selection

    Private Sub Vend_Button_Click(sender As Object, e As EventArgs) Handles Vend_Button.Click

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Exit_Button_Click(sender As Object, e As EventArgs) Handles Exit_button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub Med_Selection_Load_Checkboxes(sender As Object, e As EventArgs) Handles MyBase.Load
        TreeView1.CheckBoxes = Config.Common.Options.Select_Checkboxes
    End Sub

    Private Sub Collapse_Button_Click(sender As Object, e As EventArgs) Handles collapse_button.Click
        TreeView1.CollapseAll()
    End Sub

  
End Class
