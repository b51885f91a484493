''' <summary>
''' Dialog that on load sets its icon and fills three controls with the CUSTOM1 to CUSTOM3 titles
''' from the standard configuration, then closes with an OK result.
''' </summary>
Public Class RX_Custom_Fields

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Setting DialogResult before closing makes the caller's ShowDialog return OK.
        DialogResult = Windows.Forms.DialogResult.OK

        Me.Close()
    End Sub

    Private Sub RX_Custom_Fields_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Common.Get_App_Icon(False)

        Cust1.Text = Cmn_NonSQL.Get_Title(Config.Std.Field_Titles, "L"c, "CUSTOM1")
        Cust2.Text = Cmn_NonSQL.Get_Title(Config.Std.Field_Titles, "L"c, "CUSTOM2")
        Cust3.Text = Cmn_NonSQL.Get_Title(Config.Std.Field_Titles, "L"c, "CUSTOM3")
    End Sub
End Class
