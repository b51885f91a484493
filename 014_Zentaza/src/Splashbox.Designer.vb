<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Splashbox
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
        Me.Clr_1 = New System.Windows.Forms.Button()
        Me.Clr_2 = New System.Windows.Forms.Button()
        Me.Clr_3 = New System.Windows.Forms.Button()
        Me.Clr_4 = New System.Windows.Forms.Button()
        Me.Clr_7 = New System.Windows.Forms.Button()
        Me.Qty6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button_Blink = New System.Windows.Forms.Button()
        Me.Qty1 = New System.Windows.Forms.Label()
        Me.Qty2 = New System.Windows.Forms.Label()
        Me.Qty3 = New System.Windows.Forms.Label()
        Me.Qty4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Qty5 = New System.Windows.Forms.Label()
        Me.Clr_5 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.OK_Button.Location = New System.Drawing.Point(104, 329)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        Me.OK_Button.UseVisualStyleBackColor = False
        '
        'Clr_1
        '
        Me.Clr_1.BackColor = System.Drawing.Color.Red
        Me.Clr_1.Enabled = False
        Me.Clr_1.Location = New System.Drawing.Point(86, 81)
        Me.Clr_1.Name = "Clr_1"
        Me.Clr_1.Size = New System.Drawing.Size(101, 26)
        Me.Clr_1.TabIndex = 1
        Me.Clr_1.UseVisualStyleBackColor = False
        '
        'Clr_2
        '
        Me.Clr_2.BackColor = System.Drawing.Color.Chartreuse
        Me.Clr_2.Enabled = False
        Me.Clr_2.Location = New System.Drawing.Point(86, 113)
        Me.Clr_2.Name = "Clr_2"
        Me.Clr_2.Size = New System.Drawing.Size(101, 26)
        Me.Clr_2.TabIndex = 3
        Me.Clr_2.UseVisualStyleBackColor = False
        '
        'Clr_3
        '
        Me.Clr_3.BackColor = System.Drawing.Color.Blue
        Me.Clr_3.Enabled = False
        Me.Clr_3.Location = New System.Drawing.Point(86, 146)
        Me.Clr_3.Name = "Clr_3"
        Me.Clr_3.Size = New System.Drawing.Size(101, 26)
        Me.Clr_3.TabIndex = 5
        Me.Clr_3.UseVisualStyleBackColor = False
        '
        'Clr_4
        '
        Me.Clr_4.BackColor = System.Drawing.Color.Yellow
        Me.Clr_4.Enabled = False
        Me.Clr_4.Location = New System.Drawing.Point(86, 177)
        Me.Clr_4.Name = "Clr_4"
        Me.Clr_4.Size = New System.Drawing.Size(101, 26)
        Me.Clr_4.TabIndex = 7
        Me.Clr_4.UseVisualStyleBackColor = False
        '
        'Clr_7
        '
        Me.Clr_7.BackColor = System.Drawing.Color.White
        Me.Clr_7.Enabled = False
        Me.Clr_7.Location = New System.Drawing.Point(86, 243)
        Me.Clr_7.Name = "Clr_7"
        Me.Clr_7.Size = New System.Drawing.Size(101, 26)
        Me.Clr_7.TabIndex = 13
        Me.Clr_7.UseVisualStyleBackColor = False
        '
        'Qty6
        '
        Me.Qty6.AutoSize = True
        Me.Qty6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Qty6.Location = New System.Drawing.Point(12, 245)
        Me.Qty6.Name = "Qty6"
        Me.Qty6.Size = New System.Drawing.Size(49, 20)
        Me.Qty6.TabIndex = 18
        Me.Qty6.Text = "Other"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 286)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(199, 20)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "Special Instructions = Blink"
        '
        'Button_Blink
        '
        Me.Button_Blink.BackColor = System.Drawing.Color.Transparent
        Me.Button_Blink.BackgroundImage = My.Resources.Resources.Black_X2
        Me.Button_Blink.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Blink.Enabled = False
        Me.Button_Blink.Location = New System.Drawing.Point(218, 285)
        Me.Button_Blink.Name = "Button_Blink"
        Me.Button_Blink.Size = New System.Drawing.Size(29, 26)
        Me.Button_Blink.TabIndex = 25
        Me.Button_Blink.UseVisualStyleBackColor = False
        '
        'Qty1
        '
        Me.Qty1.AutoSize = True
        Me.Qty1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Qty1.Location = New System.Drawing.Point(12, 83)
        Me.Qty1.Name = "Qty1"
        Me.Qty1.Size = New System.Drawing.Size(49, 20)
        Me.Qty1.TabIndex = 27
        Me.Qty1.Text = "Other"
        '
        'Qty2
        '
        Me.Qty2.AutoSize = True
        Me.Qty2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Qty2.Location = New System.Drawing.Point(12, 115)
        Me.Qty2.Name = "Qty2"
        Me.Qty2.Size = New System.Drawing.Size(49, 20)
        Me.Qty2.TabIndex = 28
        Me.Qty2.Text = "Other"
        '
        'Qty3
        '
        Me.Qty3.AutoSize = True
        Me.Qty3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Qty3.Location = New System.Drawing.Point(12, 148)
        Me.Qty3.Name = "Qty3"
        Me.Qty3.Size = New System.Drawing.Size(49, 20)
        Me.Qty3.TabIndex = 29
        Me.Qty3.Text = "Other"
        '
        'Qty4
        '
        Me.Qty4.AutoSize = True
        Me.Qty4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Qty4.Location = New System.Drawing.Point(12, 179)
        Me.Qty4.Name = "Qty4"
        Me.Qty4.Size = New System.Drawing.Size(49, 20)
        Me.Qty4.TabIndex = 30
        Me.Qty4.Text = "Other"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(40, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(201, 24)
        Me.Label7.TabIndex = 31
        Me.Label7.Text = "Current Color Setup "
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 51)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(68, 20)
        Me.Label8.TabIndex = 32
        Me.Label8.Text = "Quantity"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(100, 51)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(46, 20)
        Me.Label9.TabIndex = 33
        Me.Label9.Text = "Color"
        '
        'Qty5
        '
        Me.Qty5.AutoSize = True
        Me.Qty5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Qty5.Location = New System.Drawing.Point(12, 213)
        Me.Qty5.Name = "Qty5"
        Me.Qty5.Size = New System.Drawing.Size(49, 20)
        Me.Qty5.TabIndex = 35
        Me.Qty5.Text = "Other"
        '
        'Clr_5
        '
        Me.Clr_5.BackColor = System.Drawing.Color.Yellow
        Me.Clr_5.Enabled = False
        Me.Clr_5.Location = New System.Drawing.Point(86, 211)
        Me.Clr_5.Name = "Clr_5"
        Me.Clr_5.Size = New System.Drawing.Size(101, 26)
        Me.Clr_5.TabIndex = 34
        Me.Clr_5.UseVisualStyleBackColor = False
        '
        'Splashbox
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(259, 387)
        Me.Controls.Add(Me.Qty5)
        Me.Controls.Add(Me.Clr_5)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Qty4)
        Me.Controls.Add(Me.Qty3)
        Me.Controls.Add(Me.Qty2)
        Me.Controls.Add(Me.Qty1)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button_Blink)
        Me.Controls.Add(Me.Qty6)
        Me.Controls.Add(Me.Clr_7)
        Me.Controls.Add(Me.Clr_4)
        Me.Controls.Add(Me.Clr_3)
        Me.Controls.Add(Me.Clr_2)
        Me.Controls.Add(Me.Clr_1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Splashbox"
        Me.ShowIcon = True
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Colors"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Clr_1 As System.Windows.Forms.Button
    Friend WithEvents Clr_2 As System.Windows.Forms.Button
    Friend WithEvents Clr_3 As System.Windows.Forms.Button
    Friend WithEvents Clr_4 As System.Windows.Forms.Button
    Friend WithEvents Clr_7 As System.Windows.Forms.Button
    Friend WithEvents Qty6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button_Blink As System.Windows.Forms.Button
    Friend WithEvents Qty1 As System.Windows.Forms.Label
    Friend WithEvents Qty2 As System.Windows.Forms.Label
    Friend WithEvents Qty3 As System.Windows.Forms.Label
    Friend WithEvents Qty4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Qty5 As System.Windows.Forms.Label
    Friend WithEvents Clr_5 As System.Windows.Forms.Button

End Class
