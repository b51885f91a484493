<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ENCRYPTION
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ENCRYPTION))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Step2_Res = New System.Windows.Forms.Label()
        Me.Step2_Txt = New System.Windows.Forms.Label()
        Me.Step1_Txt = New System.Windows.Forms.Label()
        Me.Step2_Icon = New System.Windows.Forms.PictureBox()
        Me.Step1_Icon = New System.Windows.Forms.PictureBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Encrypt_Button = New System.Windows.Forms.Button()
        Me.Err_Msg = New System.Windows.Forms.Label()
        Me.Err_Msg2 = New System.Windows.Forms.Label()
        CType(Me.Step2_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Step1_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(262, 332)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 115
        Me.Button1.Text = "OK !"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(204, 237)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(184, 19)
        Me.Label2.TabIndex = 114
        Me.Label2.Text = "Currently working on : "
        Me.Label2.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(14, 237)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(184, 19)
        Me.Label1.TabIndex = 113
        Me.Label1.Text = "Currently working on : "
        Me.Label1.Visible = False
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(12, 305)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(569, 21)
        Me.ComboBox1.TabIndex = 112
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label9.Location = New System.Drawing.Point(138, 9)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(338, 19)
        Me.Label9.TabIndex = 111
        Me.Label9.Text = "Zentaza MySQL Table Encryption-at-rest Tool"
        '
        'Step2_Res
        '
        Me.Step2_Res.AutoSize = True
        Me.Step2_Res.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Step2_Res.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Step2_Res.Location = New System.Drawing.Point(373, 173)
        Me.Step2_Res.Name = "Step2_Res"
        Me.Step2_Res.Size = New System.Drawing.Size(39, 19)
        Me.Step2_Res.TabIndex = 109
        Me.Step2_Res.Text = "0 / 1"
        Me.Step2_Res.Visible = False
        '
        'Step2_Txt
        '
        Me.Step2_Txt.AutoSize = True
        Me.Step2_Txt.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Step2_Txt.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Step2_Txt.Location = New System.Drawing.Point(52, 172)
        Me.Step2_Txt.Name = "Step2_Txt"
        Me.Step2_Txt.Size = New System.Drawing.Size(214, 19)
        Me.Step2_Txt.TabIndex = 105
        Me.Step2_Txt.Text = "Modifying Database Tables"
        Me.Step2_Txt.Visible = False
        '
        'Step1_Txt
        '
        Me.Step1_Txt.AutoSize = True
        Me.Step1_Txt.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Step1_Txt.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Step1_Txt.Location = New System.Drawing.Point(52, 129)
        Me.Step1_Txt.Name = "Step1_Txt"
        Me.Step1_Txt.Size = New System.Drawing.Size(245, 19)
        Me.Step1_Txt.TabIndex = 102
        Me.Step1_Txt.Text = "Connecting to MySQL Instance"
        Me.Step1_Txt.Visible = False
        '
        'Step2_Icon
        '
        Me.Step2_Icon.ErrorImage = CType(resources.GetObject("Step2_Icon.ErrorImage"), System.Drawing.Image)
        Me.Step2_Icon.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Step2_Icon.InitialImage = CType(resources.GetObject("Step2_Icon.InitialImage"), System.Drawing.Image)
        Me.Step2_Icon.Location = New System.Drawing.Point(18, 169)
        Me.Step2_Icon.Name = "Step2_Icon"
        Me.Step2_Icon.Size = New System.Drawing.Size(20, 20)
        Me.Step2_Icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Step2_Icon.TabIndex = 117
        Me.Step2_Icon.TabStop = False
        Me.Step2_Icon.Visible = False
        '
        'Step1_Icon
        '
        Me.Step1_Icon.ErrorImage = CType(resources.GetObject("Step1_Icon.ErrorImage"), System.Drawing.Image)
        Me.Step1_Icon.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Step1_Icon.InitialImage = CType(resources.GetObject("Step1_Icon.InitialImage"), System.Drawing.Image)
        Me.Step1_Icon.Location = New System.Drawing.Point(18, 129)
        Me.Step1_Icon.Name = "Step1_Icon"
        Me.Step1_Icon.Size = New System.Drawing.Size(20, 20)
        Me.Step1_Icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Step1_Icon.TabIndex = 116
        Me.Step1_Icon.TabStop = False
        Me.Step1_Icon.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 265)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(574, 23)
        Me.ProgressBar1.Step = 1
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar1.TabIndex = 118
        Me.ProgressBar1.Value = 10
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(18, 57)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(250, 24)
        Me.CheckBox1.TabIndex = 119
        Me.CheckBox1.Text = "Encryption At Rest Enabled"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Encrypt_Button
        '
        Me.Encrypt_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Encrypt_Button.Location = New System.Drawing.Point(418, 44)
        Me.Encrypt_Button.Name = "Encrypt_Button"
        Me.Encrypt_Button.Size = New System.Drawing.Size(100, 51)
        Me.Encrypt_Button.TabIndex = 120
        Me.Encrypt_Button.Text = "Encrypt Data Now !"
        Me.Encrypt_Button.UseVisualStyleBackColor = True
        '
        'Err_Msg
        '
        Me.Err_Msg.AutoSize = True
        Me.Err_Msg.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Err_Msg.ForeColor = System.Drawing.Color.Red
        Me.Err_Msg.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Err_Msg.Location = New System.Drawing.Point(14, 126)
        Me.Err_Msg.Name = "Err_Msg"
        Me.Err_Msg.Size = New System.Drawing.Size(184, 19)
        Me.Err_Msg.TabIndex = 121
        Me.Err_Msg.Text = "Currently working on : "
        Me.Err_Msg.Visible = False
        '
        'Err_Msg2
        '
        Me.Err_Msg2.AutoSize = True
        Me.Err_Msg2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Err_Msg2.ForeColor = System.Drawing.Color.Red
        Me.Err_Msg2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Err_Msg2.Location = New System.Drawing.Point(14, 191)
        Me.Err_Msg2.Name = "Err_Msg2"
        Me.Err_Msg2.Size = New System.Drawing.Size(184, 19)
        Me.Err_Msg2.TabIndex = 122
        Me.Err_Msg2.Text = "Currently working on : "
        Me.Err_Msg2.Visible = False
        '
        'ENCRYPTION
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(617, 372)
        Me.Controls.Add(Me.Err_Msg2)
        Me.Controls.Add(Me.Err_Msg)
        Me.Controls.Add(Me.Encrypt_Button)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Step2_Icon)
        Me.Controls.Add(Me.Step1_Icon)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Step2_Res)
        Me.Controls.Add(Me.Step2_Txt)
        Me.Controls.Add(Me.Step1_Txt)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ENCRYPTION"
        Me.ShowIcon = True
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ENCRYPTION"
        CType(Me.Step2_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Step1_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Step2_Res As System.Windows.Forms.Label
    Friend WithEvents Step2_Txt As System.Windows.Forms.Label
    Friend WithEvents Step1_Txt As System.Windows.Forms.Label
    Friend WithEvents Step2_Icon As System.Windows.Forms.PictureBox
    Friend WithEvents Step1_Icon As System.Windows.Forms.PictureBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Encrypt_Button As System.Windows.Forms.Button
    Friend WithEvents Err_Msg As System.Windows.Forms.Label
    Friend WithEvents Err_Msg2 As System.Windows.Forms.Label
End Class
