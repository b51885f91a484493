<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Icon_Chooser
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
        Me.AM_Sel = New System.Windows.Forms.Button()
        Me.PM_Sel = New System.Windows.Forms.Button()
        Me.SP_Sel = New System.Windows.Forms.Button()
        Me.HS_Sel = New System.Windows.Forms.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.PRN_Sel = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(224, 138)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'AM_Sel
        '
        Me.AM_Sel.BackgroundImage = My.Resources.Resources.morning
        Me.AM_Sel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.AM_Sel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AM_Sel.Location = New System.Drawing.Point(13, 12)
        Me.AM_Sel.Name = "AM_Sel"
        Me.AM_Sel.Size = New System.Drawing.Size(90, 90)
        Me.AM_Sel.TabIndex = 5
        Me.AM_Sel.Text = "Morning"
        Me.AM_Sel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.AM_Sel.UseVisualStyleBackColor = True
        '
        'PM_Sel
        '
        Me.PM_Sel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PM_Sel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PM_Sel.Location = New System.Drawing.Point(113, 12)
        Me.PM_Sel.Name = "PM_Sel"
        Me.PM_Sel.Size = New System.Drawing.Size(90, 90)
        Me.PM_Sel.TabIndex = 6
        Me.PM_Sel.Text = "Noon"
        Me.PM_Sel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PM_Sel.UseVisualStyleBackColor = True
        '
        'SP_Sel
        '
        Me.SP_Sel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.SP_Sel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SP_Sel.Location = New System.Drawing.Point(213, 12)
        Me.SP_Sel.Name = "SP_Sel"
        Me.SP_Sel.Size = New System.Drawing.Size(90, 90)
        Me.SP_Sel.TabIndex = 7
        Me.SP_Sel.Text = "Evening"
        Me.SP_Sel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.SP_Sel.UseVisualStyleBackColor = True
        '
        'HS_Sel
        '
        Me.HS_Sel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.HS_Sel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HS_Sel.Location = New System.Drawing.Point(313, 12)
        Me.HS_Sel.Name = "HS_Sel"
        Me.HS_Sel.Size = New System.Drawing.Size(90, 90)
        Me.HS_Sel.TabIndex = 8
        Me.HS_Sel.Text = "BedTime"
        Me.HS_Sel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.HS_Sel.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(11, 121)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(92, 37)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "Reset Values"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'PRN_Sel
        '
        Me.PRN_Sel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PRN_Sel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PRN_Sel.Location = New System.Drawing.Point(413, 12)
        Me.PRN_Sel.Name = "PRN_Sel"
        Me.PRN_Sel.Size = New System.Drawing.Size(90, 90)
        Me.PRN_Sel.TabIndex = 11
        Me.PRN_Sel.Text = "PRN's"
        Me.PRN_Sel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PRN_Sel.UseVisualStyleBackColor = True
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.Location = New System.Drawing.Point(446, 138)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 12
        Me.Cancel_Button.Text = "Cancel"
        '
        'Icon_Chooser
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(525, 173)
        Me.ControlBox = False
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.PRN_Sel)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.HS_Sel)
        Me.Controls.Add(Me.SP_Sel)
        Me.Controls.Add(Me.PM_Sel)
        Me.Controls.Add(Me.AM_Sel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Icon_Chooser"
        Me.ShowIcon = True
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Icon Chooser"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents AM_Sel As System.Windows.Forms.Button
    Friend WithEvents PM_Sel As System.Windows.Forms.Button
    Friend WithEvents SP_Sel As System.Windows.Forms.Button
    Friend WithEvents HS_Sel As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents PRN_Sel As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button

End Class
