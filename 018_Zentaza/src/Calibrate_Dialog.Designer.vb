<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Calibrate_Dialog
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
        Me.components = New System.ComponentModel.Container()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Ultra_HD = New System.Windows.Forms.RadioButton()
        Me.Full_HD = New System.Windows.Forms.RadioButton()
        Me.HD = New System.Windows.Forms.RadioButton()
        Me.Cameras_Avail = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Error_Lbl = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK_Button.Location = New System.Drawing.Point(472, 562)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(104, 46)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Confirm !"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox1.Location = New System.Drawing.Point(3, 47)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(584, 484)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(24, 621)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(487, 20)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Use your mouse to draw a rectangle around the LightBoard "
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Ultra_HD)
        Me.GroupBox1.Controls.Add(Me.Full_HD)
        Me.GroupBox1.Controls.Add(Me.HD)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 548)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(439, 60)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Photo Resolution / Approximate Photo Size ( each )"
        '
        'Ultra_HD
        '
        Me.Ultra_HD.AutoSize = True
        Me.Ultra_HD.Location = New System.Drawing.Point(305, 28)
        Me.Ultra_HD.Name = "Ultra_HD"
        Me.Ultra_HD.Size = New System.Drawing.Size(132, 20)
        Me.Ultra_HD.TabIndex = 2
        Me.Ultra_HD.TabStop = True
        Me.Ultra_HD.Text = "Ultra HD ( ~250K )"
        Me.Ultra_HD.UseVisualStyleBackColor = True
        '
        'Full_HD
        '
        Me.Full_HD.AutoSize = True
        Me.Full_HD.Location = New System.Drawing.Point(159, 28)
        Me.Full_HD.Name = "Full_HD"
        Me.Full_HD.Size = New System.Drawing.Size(125, 20)
        Me.Full_HD.TabIndex = 1
        Me.Full_HD.TabStop = True
        Me.Full_HD.Text = "Full HD ( ~150K )"
        Me.Full_HD.UseVisualStyleBackColor = True
        '
        'HD
        '
        Me.HD.AutoSize = True
        Me.HD.Location = New System.Drawing.Point(12, 28)
        Me.HD.Name = "HD"
        Me.HD.Size = New System.Drawing.Size(101, 20)
        Me.HD.TabIndex = 0
        Me.HD.TabStop = True
        Me.HD.Text = "HD ( ~100K )"
        Me.HD.UseVisualStyleBackColor = True
        '
        'Cameras_Avail
        '
        Me.Cameras_Avail.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cameras_Avail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cameras_Avail.FormattingEnabled = True
        Me.Cameras_Avail.Location = New System.Drawing.Point(154, 9)
        Me.Cameras_Avail.Name = "Cameras_Avail"
        Me.Cameras_Avail.Size = New System.Drawing.Size(206, 24)
        Me.Cameras_Avail.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(125, 16)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Camera To Use :"
        '
        'Error_Lbl
        '
        Me.Error_Lbl.AutoSize = True
        Me.Error_Lbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Error_Lbl.ForeColor = System.Drawing.Color.Red
        Me.Error_Lbl.Location = New System.Drawing.Point(24, 658)
        Me.Error_Lbl.Name = "Error_Lbl"
        Me.Error_Lbl.Size = New System.Drawing.Size(487, 20)
        Me.Error_Lbl.TabIndex = 7
        Me.Error_Lbl.Text = "Use your mouse to draw a rectangle around the LightBoard "
        '
        'Calibrate_Dialog
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(588, 687)
        Me.Controls.Add(Me.Error_Lbl)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Cameras_Avail)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Calibrate_Dialog"
        Me.ShowIcon = True
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Camera Calibration"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label1 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Ultra_HD As RadioButton
    Friend WithEvents Full_HD As RadioButton
    Friend WithEvents HD As RadioButton
    Friend WithEvents Cameras_Avail As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Timer1 As Timer
    Friend WithEvents Error_Lbl As Label
End Class
