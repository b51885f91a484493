<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NDC_Validation
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Pill_Bottle = New System.Windows.Forms.TextBox()
        Me.Msg2 = New System.Windows.Forms.Label()
        Me.Manual_NDC_Btn = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(601, 84)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 2
        Me.Cancel_Button.TabStop = False
        Me.Cancel_Button.Text = "Cancel"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(24, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(145, 16)
        Me.Label1.TabIndex = 65
        Me.Label1.Text = "Pill Bottle Barcode :"
        '
        'Pill_Bottle
        '
        Me.Pill_Bottle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pill_Bottle.Location = New System.Drawing.Point(175, 13)
        Me.Pill_Bottle.MaxLength = 100
        Me.Pill_Bottle.Name = "Pill_Bottle"
        Me.Pill_Bottle.Size = New System.Drawing.Size(483, 22)
        Me.Pill_Bottle.TabIndex = 1
        '
        'Msg2
        '
        Me.Msg2.AutoSize = True
        Me.Msg2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Msg2.ForeColor = System.Drawing.Color.Red
        Me.Msg2.Location = New System.Drawing.Point(12, 52)
        Me.Msg2.Name = "Msg2"
        Me.Msg2.Size = New System.Drawing.Size(128, 16)
        Me.Msg2.TabIndex = 67
        Me.Msg2.Text = "Drawer Barcode :"
        '
        'Manual_NDC_Btn
        '
        Me.Manual_NDC_Btn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Manual_NDC_Btn.Location = New System.Drawing.Point(259, 73)
        Me.Manual_NDC_Btn.Name = "Manual_NDC_Btn"
        Me.Manual_NDC_Btn.Size = New System.Drawing.Size(165, 34)
        Me.Manual_NDC_Btn.TabIndex = 68
        Me.Manual_NDC_Btn.Text = "Manually enter the NDC"
        Me.Manual_NDC_Btn.UseVisualStyleBackColor = True
        '
        'NDC_Validation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(680, 119)
        Me.ControlBox = False
        Me.Controls.Add(Me.Manual_NDC_Btn)
        Me.Controls.Add(Me.Msg2)
        Me.Controls.Add(Me.Pill_Bottle)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Cancel_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "NDC_Validation"
        Me.ShowIcon = True
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Barcode_Validation"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Pill_Bottle As System.Windows.Forms.TextBox
    Friend WithEvents Msg2 As System.Windows.Forms.Label
    Friend WithEvents Manual_NDC_Btn As System.Windows.Forms.Button
End Class
