<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Replenish_Validation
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
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Drawer_Barcode = New System.Windows.Forms.MaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Pill_Bottle = New System.Windows.Forms.TextBox()
        Me.MSg = New System.Windows.Forms.Label()
        Me.Msg2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(591, 118)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 2
        Me.Cancel_Button.TabStop = False
        Me.Cancel_Button.Text = "Cancel"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(24, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(128, 16)
        Me.Label5.TabIndex = 63
        Me.Label5.Text = "Drawer Barcode :"
        '
        'Drawer_Barcode
        '
        Me.Drawer_Barcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Drawer_Barcode.Location = New System.Drawing.Point(174, 20)
        Me.Drawer_Barcode.Mask = "000000000CCCCC"
        Me.Drawer_Barcode.Name = "Drawer_Barcode"
        Me.Drawer_Barcode.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Drawer_Barcode.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.Drawer_Barcode.ResetOnPrompt = False
        Me.Drawer_Barcode.ResetOnSpace = False
        Me.Drawer_Barcode.Size = New System.Drawing.Size(166, 22)
        Me.Drawer_Barcode.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(24, 62)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(145, 16)
        Me.Label1.TabIndex = 65
        Me.Label1.Text = "Pill Bottle Barcode :"
        '
        'Pill_Bottle
        '
        Me.Pill_Bottle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pill_Bottle.Location = New System.Drawing.Point(175, 56)
        Me.Pill_Bottle.MaxLength = 100
        Me.Pill_Bottle.Name = "Pill_Bottle"
        Me.Pill_Bottle.Size = New System.Drawing.Size(483, 22)
        Me.Pill_Bottle.TabIndex = 1
        '
        'MSg
        '
        Me.MSg.AutoSize = True
        Me.MSg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MSg.ForeColor = System.Drawing.Color.Red
        Me.MSg.Location = New System.Drawing.Point(24, 96)
        Me.MSg.Name = "MSg"
        Me.MSg.Size = New System.Drawing.Size(128, 16)
        Me.MSg.TabIndex = 66
        Me.MSg.Text = "Drawer Barcode :"
        '
        'Msg2
        '
        Me.Msg2.AutoSize = True
        Me.Msg2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Msg2.ForeColor = System.Drawing.Color.Red
        Me.Msg2.Location = New System.Drawing.Point(24, 118)
        Me.Msg2.Name = "Msg2"
        Me.Msg2.Size = New System.Drawing.Size(128, 16)
        Me.Msg2.TabIndex = 67
        Me.Msg2.Text = "Drawer Barcode :"
        '
        'Replenish_Validation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(680, 156)
        Me.ControlBox = False
        Me.Controls.Add(Me.Msg2)
        Me.Controls.Add(Me.MSg)
        Me.Controls.Add(Me.Pill_Bottle)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Drawer_Barcode)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.Label5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Replenish_Validation"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Barcode Validation"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Drawer_Barcode As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Pill_Bottle As System.Windows.Forms.TextBox
    Friend WithEvents MSg As System.Windows.Forms.Label
    Friend WithEvents Msg2 As System.Windows.Forms.Label
End Class
