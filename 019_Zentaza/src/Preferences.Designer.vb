<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Preferences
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.LocationBox = New System.Windows.Forms.TextBox()
        Me.Yuy_In_Button = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.AckBox = New System.Windows.Forms.TextBox()
        Me.Yuy_Ack_Button = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(346, 160)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(168, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Show Packs Already Filled"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"With Other Packs", "At the Top of the List", "At the Bottom of the List", "Do not show at All"})
        Me.ComboBox1.Location = New System.Drawing.Point(186, 22)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(258, 28)
        Me.ComboBox1.TabIndex = 3
        '
        'LocationBox
        '
        Me.LocationBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LocationBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LocationBox.ForeColor = System.Drawing.Color.Black
        Me.LocationBox.Location = New System.Drawing.Point(186, 70)
        Me.LocationBox.Name = "LocationBox"
        Me.LocationBox.Size = New System.Drawing.Size(458, 24)
        Me.LocationBox.TabIndex = 99
        '
        'Yuy_In_Button
        '
        Me.Yuy_In_Button.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Yuy_In_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Yuy_In_Button.Location = New System.Drawing.Point(650, 73)
        Me.Yuy_In_Button.Name = "Yuy_In_Button"
        Me.Yuy_In_Button.Size = New System.Drawing.Size(75, 23)
        Me.Yuy_In_Button.TabIndex = 98
        Me.Yuy_In_Button.TabStop = False
        Me.Yuy_In_Button.Text = "Choose .."
        Me.Yuy_In_Button.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(18, 73)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(133, 16)
        Me.Label4.TabIndex = 97
        Me.Label4.Text = "Blient Location Files :"
        '
        'AckBox
        '
        Me.AckBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.AckBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AckBox.ForeColor = System.Drawing.Color.Black
        Me.AckBox.Location = New System.Drawing.Point(186, 115)
        Me.AckBox.Name = "AckBox"
        Me.AckBox.Size = New System.Drawing.Size(458, 24)
        Me.AckBox.TabIndex = 102
        '
        'Yuy_Ack_Button
        '
        Me.Yuy_Ack_Button.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Yuy_Ack_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Yuy_Ack_Button.Location = New System.Drawing.Point(650, 118)
        Me.Yuy_Ack_Button.Name = "Yuy_Ack_Button"
        Me.Yuy_Ack_Button.Size = New System.Drawing.Size(75, 23)
        Me.Yuy_Ack_Button.TabIndex = 101
        Me.Yuy_Ack_Button.TabStop = False
        Me.Yuy_Ack_Button.Text = "Choose .."
        Me.Yuy_Ack_Button.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(18, 118)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 16)
        Me.Label2.TabIndex = 100
        Me.Label2.Text = "Blient Ack Files :"
        '
        'Preferences
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(749, 195)
        Me.Controls.Add(Me.AckBox)
        Me.Controls.Add(Me.Yuy_Ack_Button)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LocationBox)
        Me.Controls.Add(Me.Yuy_In_Button)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.OK_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Preferences"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Preferences"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents OK_Button As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents LocationBox As TextBox
    Friend WithEvents Yuy_In_Button As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents AckBox As TextBox
    Friend WithEvents Yuy_Ack_Button As Button
    Friend WithEvents Label2 As Label
End Class
