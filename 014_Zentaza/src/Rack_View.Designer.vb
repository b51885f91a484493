<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Rack_View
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
        Me.Rack_Grid = New System.Windows.Forms.DataGridView()
        Me.Close_Button = New System.Windows.Forms.Button()
        CType(Me.Rack_Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.Rack_Grid.AllowUserToAddRows = False
        Me.Rack_Grid.AllowUserToDeleteRows = False
        Me.Rack_Grid.AllowUserToResizeRows = False
        Me.Rack_Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Rack_Grid.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.True
        Me.Rack_Grid.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
        Me.Rack_Grid.Location = New System.Drawing.Point(12, 12)
        Me.Rack_Grid.Name = "Rack_Grid"
        Me.Rack_Grid.ReadOnly = True
        Me.Rack_Grid.RowHeadersWidth = 50
        Me.Rack_Grid.Size = New System.Drawing.Size(1156, 505)
        Me.Close_Button.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close_Button.Location = New System.Drawing.Point(1093, 525)
        Me.Close_Button.Name = "Close_Button"
        Me.Close_Button.Size = New System.Drawing.Size(75, 23)
        Me.Close_Button.Text = "Close"
        Me.AcceptButton = Me.Close_Button
        Me.Controls.Add(Me.Rack_Grid)
        Me.Controls.Add(Me.Close_Button)
        CType(Me.Rack_Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientSize = New System.Drawing.Size(1180, 560)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Rack_View"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pill Rack"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Rack_Grid As System.Windows.Forms.DataGridView
    Friend WithEvents Close_Button As System.Windows.Forms.Button
End Class
