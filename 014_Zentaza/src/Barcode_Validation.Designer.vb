<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Barcode_Validation
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Drawer_Barcode = New System.Windows.Forms.TextBox()
        Me.MSg = New System.Windows.Forms.Label()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 15)
        Me.Label5.Text = "Drawer Barcode :"
        Me.Drawer_Barcode.Location = New System.Drawing.Point(120, 12)
        Me.Drawer_Barcode.Name = "Drawer_Barcode"
        Me.Drawer_Barcode.Size = New System.Drawing.Size(385, 20)
        Me.MSg.ForeColor = System.Drawing.Color.Red
        Me.MSg.Location = New System.Drawing.Point(120, 40)
        Me.MSg.Name = "MSg"
        Me.MSg.Size = New System.Drawing.Size(385, 20)
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(430, 75)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.Text = "Cancel"
        Me.CancelButton = Me.Cancel_Button
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Drawer_Barcode)
        Me.Controls.Add(Me.MSg)
        Me.Controls.Add(Me.Cancel_Button)
        Me.ClientSize = New System.Drawing.Size(520, 110)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Barcode_Validation"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Barcode Validation"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Drawer_Barcode As System.Windows.Forms.TextBox
    Friend WithEvents MSg As System.Windows.Forms.Label
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
