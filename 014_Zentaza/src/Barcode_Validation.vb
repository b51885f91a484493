''' <summary>
''' Asks for the drawer's label to be scanned before the drawer is used. The label's QR code is the
''' drawer barcode followed by "$-$"; the scan is accepted when it matches Lookup_Barcode1 or
''' Lookup_Barcode2 (model: Replenish_Validation). Both lookups must be set before ShowDialog.
''' </summary>
Public Class Barcode_Validation
    Public Lookup_Barcode1 As String
    Public Lookup_Barcode2 As String

    Private Sub Barcode_Validation_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Drawer_Barcode.Text = ""
        MSg.Text = ""
        Drawer_Barcode.Focus()
    End Sub

    Private Sub Drawer_Barcode_TextChanged(sender As Object, e As EventArgs) Handles Drawer_Barcode.TextChanged
        MSg.Text = ""
        If Drawer_Barcode.Text.EndsWith("$-$") Then
            Dim Scanned As String = Drawer_Barcode.Text.Substring(0, Drawer_Barcode.Text.Length - 3).Trim
            If Scanned.Length > 0 And (Scanned = Lookup_Barcode1.Trim Or Scanned = Lookup_Barcode2.Trim) Then
                DialogResult = DialogResult.OK
                Me.Close()
            Else
                MSg.Text = "Invalid Drawer Barcode Scanned !"
                SendKeys.Flush()
            End If
        End If
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
End Class
