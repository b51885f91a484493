<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class DrugInfo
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
        Me.Drug_Name = New System.Windows.Forms.Label()
        Me.Details = New System.Windows.Forms.TextBox()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.Drug_Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Drug_Name.Location = New System.Drawing.Point(12, 9)
        Me.Drug_Name.Name = "Drug_Name"
        Me.Drug_Name.Size = New System.Drawing.Size(460, 24)
        Me.Details.Location = New System.Drawing.Point(12, 38)
        Me.Details.Multiline = True
        Me.Details.Name = "Details"
        Me.Details.ReadOnly = True
        Me.Details.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Details.Size = New System.Drawing.Size(460, 300)
        Me.OK_Button.Location = New System.Drawing.Point(397, 346)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(75, 23)
        Me.OK_Button.Text = "OK"
        Me.AcceptButton = Me.OK_Button
        Me.ClientSize = New System.Drawing.Size(484, 381)
        Me.Controls.Add(Me.Drug_Name)
        Me.Controls.Add(Me.Details)
        Me.Controls.Add(Me.OK_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DrugInfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Drug Info"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Drug_Name As System.Windows.Forms.Label
    Friend WithEvents Details As System.Windows.Forms.TextBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
End Class
