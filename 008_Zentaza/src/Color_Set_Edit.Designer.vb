<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Color_Set_Edit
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
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PRN_Sel = New System.Windows.Forms.Button()
        Me.Reset = New System.Windows.Forms.Button()
        Me.HS_Sel = New System.Windows.Forms.Button()
        Me.SP_Sel = New System.Windows.Forms.Button()
        Me.PM_Sel = New System.Windows.Forms.Button()
        Me.AM_Sel = New System.Windows.Forms.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Set_Name = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(239, 238)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(460, 246)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(109, 16)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Color Set Name :"
        '
        'PRN_Sel
        '
        Me.PRN_Sel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PRN_Sel.Location = New System.Drawing.Point(416, 98)
        Me.PRN_Sel.Name = "PRN_Sel"
        Me.PRN_Sel.Size = New System.Drawing.Size(90, 90)
        Me.PRN_Sel.TabIndex = 24
        Me.PRN_Sel.Text = "PRN's"
        Me.PRN_Sel.UseVisualStyleBackColor = True
        '
        'Reset
        '
        Me.Reset.Location = New System.Drawing.Point(416, 23)
        Me.Reset.Name = "Reset"
        Me.Reset.Size = New System.Drawing.Size(92, 37)
        Me.Reset.TabIndex = 23
        Me.Reset.Text = "Reset Values"
        Me.Reset.UseVisualStyleBackColor = True
        '
        'HS_Sel
        '
        Me.HS_Sel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HS_Sel.Location = New System.Drawing.Point(316, 98)
        Me.HS_Sel.Name = "HS_Sel"
        Me.HS_Sel.Size = New System.Drawing.Size(90, 90)
        Me.HS_Sel.TabIndex = 22
        Me.HS_Sel.Text = "BedTime"
        Me.HS_Sel.UseVisualStyleBackColor = True
        '
        'SP_Sel
        '
        Me.SP_Sel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SP_Sel.Location = New System.Drawing.Point(216, 98)
        Me.SP_Sel.Name = "SP_Sel"
        Me.SP_Sel.Size = New System.Drawing.Size(90, 90)
        Me.SP_Sel.TabIndex = 21
        Me.SP_Sel.Text = "Evening"
        Me.SP_Sel.UseVisualStyleBackColor = True
        '
        'PM_Sel
        '
        Me.PM_Sel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PM_Sel.Location = New System.Drawing.Point(116, 98)
        Me.PM_Sel.Name = "PM_Sel"
        Me.PM_Sel.Size = New System.Drawing.Size(90, 90)
        Me.PM_Sel.TabIndex = 20
        Me.PM_Sel.Text = "Noon"
        Me.PM_Sel.UseVisualStyleBackColor = True
        '
        'AM_Sel
        '
        Me.AM_Sel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AM_Sel.Location = New System.Drawing.Point(16, 98)
        Me.AM_Sel.Name = "AM_Sel"
        Me.AM_Sel.Size = New System.Drawing.Size(90, 90)
        Me.AM_Sel.TabIndex = 19
        Me.AM_Sel.Text = "Morning"
        Me.AM_Sel.UseVisualStyleBackColor = True
        '
        'Set_Name
        '
        Me.Set_Name.AutoSize = True
        Me.Set_Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Set_Name.Location = New System.Drawing.Point(136, 23)
        Me.Set_Name.Name = "Set_Name"
        Me.Set_Name.Size = New System.Drawing.Size(103, 16)
        Me.Set_Name.TabIndex = 29
        Me.Set_Name.Text = "Color Set Name"
        '
        'Color_Set_Edit
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(537, 279)
        Me.Controls.Add(Me.Set_Name)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PRN_Sel)
        Me.Controls.Add(Me.Reset)
        Me.Controls.Add(Me.HS_Sel)
        Me.Controls.Add(Me.SP_Sel)
        Me.Controls.Add(Me.PM_Sel)
        Me.Controls.Add(Me.AM_Sel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Color_Set_Edit"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "New Color Set"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PRN_Sel As System.Windows.Forms.Button
    Friend WithEvents Reset As System.Windows.Forms.Button
    Friend WithEvents HS_Sel As System.Windows.Forms.Button
    Friend WithEvents SP_Sel As System.Windows.Forms.Button
    Friend WithEvents PM_Sel As System.Windows.Forms.Button
    Friend WithEvents AM_Sel As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents Set_Name As System.Windows.Forms.Label

End Class
