<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Close_Txt = New System.Windows.Forms.Label()
        Me.Install_Txt = New System.Windows.Forms.Label()
        Me.ok_Button = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuccessFul_Update = New System.Windows.Forms.Label()
        Me.Closing_Icon = New System.Windows.Forms.PictureBox()
        Me.Install_Icon = New System.Windows.Forms.PictureBox()
        Me.Look_Patch_Icon = New System.Windows.Forms.PictureBox()
        Me.Look_Patch_Txt = New System.Windows.Forms.Label()
        Me.Patch_Txt = New System.Windows.Forms.Label()
        Me.Success_Box = New System.Windows.Forms.ComboBox()
        Me.Timer_Close = New System.Windows.Forms.Timer(Me.components)
        Me.Priv_Icon = New System.Windows.Forms.PictureBox()
        Me.Priv_Txt = New System.Windows.Forms.Label()
        Me.Upgrade_DB_Txt = New System.Windows.Forms.Label()
        Me.Upgrade_DB_Icon = New System.Windows.Forms.PictureBox()
        Me.Error_Box = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        CType(Me.Closing_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Install_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Look_Patch_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Priv_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Upgrade_DB_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ProgressBar1
        '
        Me.ProgressBar1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ProgressBar1.Location = New System.Drawing.Point(16, 276)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(516, 23)
        Me.ProgressBar1.Step = 1
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar1.TabIndex = 73
        '
        'Close_Txt
        '
        Me.Close_Txt.AutoSize = True
        Me.Close_Txt.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Close_Txt.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Close_Txt.Location = New System.Drawing.Point(50, 90)
        Me.Close_Txt.Name = "Close_Txt"
        Me.Close_Txt.Size = New System.Drawing.Size(119, 19)
        Me.Close_Txt.TabIndex = 69
        Me.Close_Txt.Text = "Closing Zentaza"
        '
        'Install_Txt
        '
        Me.Install_Txt.AutoSize = True
        Me.Install_Txt.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Install_Txt.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Install_Txt.Location = New System.Drawing.Point(50, 123)
        Me.Install_Txt.Name = "Install_Txt"
        Me.Install_Txt.Size = New System.Drawing.Size(245, 19)
        Me.Install_Txt.TabIndex = 66
        Me.Install_Txt.Text = "Downloading && Installing Fixes"
        '
        'ok_Button
        '
        Me.ok_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ok_Button.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ok_Button.Location = New System.Drawing.Point(241, 385)
        Me.ok_Button.Name = "ok_Button"
        Me.ok_Button.Size = New System.Drawing.Size(75, 23)
        Me.ok_Button.TabIndex = 62
        Me.ok_Button.Text = "Ok !"
        Me.ok_Button.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'SuccessFul_Update
        '
        Me.SuccessFul_Update.AutoSize = True
        Me.SuccessFul_Update.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SuccessFul_Update.ForeColor = System.Drawing.Color.Green
        Me.SuccessFul_Update.Location = New System.Drawing.Point(15, 309)
        Me.SuccessFul_Update.Name = "SuccessFul_Update"
        Me.SuccessFul_Update.Size = New System.Drawing.Size(367, 29)
        Me.SuccessFul_Update.TabIndex = 77
        Me.SuccessFul_Update.Text = "Patches applied Successfully !"
        '
        'Closing_Icon
        '
        Me.Closing_Icon.ErrorImage = CType(resources.GetObject("Closing_Icon.ErrorImage"), System.Drawing.Image)
        Me.Closing_Icon.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Closing_Icon.InitialImage = CType(resources.GetObject("Closing_Icon.InitialImage"), System.Drawing.Image)
        Me.Closing_Icon.Location = New System.Drawing.Point(16, 90)
        Me.Closing_Icon.Name = "Closing_Icon"
        Me.Closing_Icon.Size = New System.Drawing.Size(20, 20)
        Me.Closing_Icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Closing_Icon.TabIndex = 70
        Me.Closing_Icon.TabStop = False
        '
        'Install_Icon
        '
        Me.Install_Icon.ErrorImage = CType(resources.GetObject("Install_Icon.ErrorImage"), System.Drawing.Image)
        Me.Install_Icon.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Install_Icon.InitialImage = CType(resources.GetObject("Install_Icon.InitialImage"), System.Drawing.Image)
        Me.Install_Icon.Location = New System.Drawing.Point(16, 123)
        Me.Install_Icon.Name = "Install_Icon"
        Me.Install_Icon.Size = New System.Drawing.Size(20, 20)
        Me.Install_Icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Install_Icon.TabIndex = 65
        Me.Install_Icon.TabStop = False
        '
        'Look_Patch_Icon
        '
        Me.Look_Patch_Icon.ErrorImage = CType(resources.GetObject("Look_Patch_Icon.ErrorImage"), System.Drawing.Image)
        Me.Look_Patch_Icon.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Look_Patch_Icon.InitialImage = CType(resources.GetObject("Look_Patch_Icon.InitialImage"), System.Drawing.Image)
        Me.Look_Patch_Icon.Location = New System.Drawing.Point(16, 58)
        Me.Look_Patch_Icon.Name = "Look_Patch_Icon"
        Me.Look_Patch_Icon.Size = New System.Drawing.Size(20, 20)
        Me.Look_Patch_Icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Look_Patch_Icon.TabIndex = 79
        Me.Look_Patch_Icon.TabStop = False
        '
        'Look_Patch_Txt
        '
        Me.Look_Patch_Txt.AutoSize = True
        Me.Look_Patch_Txt.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Look_Patch_Txt.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Look_Patch_Txt.Location = New System.Drawing.Point(50, 58)
        Me.Look_Patch_Txt.Name = "Look_Patch_Txt"
        Me.Look_Patch_Txt.Size = New System.Drawing.Size(214, 19)
        Me.Look_Patch_Txt.TabIndex = 78
        Me.Look_Patch_Txt.Text = "Looking for Software Fixes"
        '
        'Patch_Txt
        '
        Me.Patch_Txt.AutoSize = True
        Me.Patch_Txt.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Patch_Txt.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Patch_Txt.Location = New System.Drawing.Point(355, 123)
        Me.Patch_Txt.Name = "Patch_Txt"
        Me.Patch_Txt.Size = New System.Drawing.Size(102, 19)
        Me.Patch_Txt.TabIndex = 80
        Me.Patch_Txt.Text = " Patch 1 of 1"
        '
        'Success_Box
        '
        Me.Success_Box.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Success_Box.FormattingEnabled = True
        Me.Success_Box.Location = New System.Drawing.Point(19, 345)
        Me.Success_Box.Name = "Success_Box"
        Me.Success_Box.Size = New System.Drawing.Size(516, 21)
        Me.Success_Box.TabIndex = 81
        Me.Success_Box.Visible = False
        '
        'Timer_Close
        '
        Me.Timer_Close.Interval = 1000
        '
        'Priv_Icon
        '
        Me.Priv_Icon.ErrorImage = CType(resources.GetObject("Priv_Icon.ErrorImage"), System.Drawing.Image)
        Me.Priv_Icon.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Priv_Icon.InitialImage = CType(resources.GetObject("Priv_Icon.InitialImage"), System.Drawing.Image)
        Me.Priv_Icon.Location = New System.Drawing.Point(16, 24)
        Me.Priv_Icon.Name = "Priv_Icon"
        Me.Priv_Icon.Size = New System.Drawing.Size(20, 20)
        Me.Priv_Icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Priv_Icon.TabIndex = 83
        Me.Priv_Icon.TabStop = False
        '
        'Priv_Txt
        '
        Me.Priv_Txt.AutoSize = True
        Me.Priv_Txt.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Priv_Txt.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Priv_Txt.Location = New System.Drawing.Point(50, 24)
        Me.Priv_Txt.Name = "Priv_Txt"
        Me.Priv_Txt.Size = New System.Drawing.Size(163, 19)
        Me.Priv_Txt.TabIndex = 82
        Me.Priv_Txt.Text = "Validating Privileges"
        '
        'Upgrade_DB_Txt
        '
        Me.Upgrade_DB_Txt.AutoSize = True
        Me.Upgrade_DB_Txt.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Upgrade_DB_Txt.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Upgrade_DB_Txt.Location = New System.Drawing.Point(50, 158)
        Me.Upgrade_DB_Txt.Name = "Upgrade_DB_Txt"
        Me.Upgrade_DB_Txt.Size = New System.Drawing.Size(166, 19)
        Me.Upgrade_DB_Txt.TabIndex = 85
        Me.Upgrade_DB_Txt.Text = "Upgrading Database"
        '
        'Upgrade_DB_Icon
        '
        Me.Upgrade_DB_Icon.ErrorImage = CType(resources.GetObject("Upgrade_DB_Icon.ErrorImage"), System.Drawing.Image)
        Me.Upgrade_DB_Icon.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Upgrade_DB_Icon.InitialImage = CType(resources.GetObject("Upgrade_DB_Icon.InitialImage"), System.Drawing.Image)
        Me.Upgrade_DB_Icon.Location = New System.Drawing.Point(16, 158)
        Me.Upgrade_DB_Icon.Name = "Upgrade_DB_Icon"
        Me.Upgrade_DB_Icon.Size = New System.Drawing.Size(20, 20)
        Me.Upgrade_DB_Icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Upgrade_DB_Icon.TabIndex = 84
        Me.Upgrade_DB_Icon.TabStop = False
        '
        'Error_Box
        '
        Me.Error_Box.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Error_Box.FormattingEnabled = True
        Me.Error_Box.Location = New System.Drawing.Point(16, 272)
        Me.Error_Box.Name = "Error_Box"
        Me.Error_Box.Size = New System.Drawing.Size(516, 21)
        Me.Error_Box.TabIndex = 68
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(15, 250)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 19)
        Me.Label2.TabIndex = 67
        Me.Label2.Text = "Errors :"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(544, 425)
        Me.ControlBox = False
        Me.Controls.Add(Me.Upgrade_DB_Txt)
        Me.Controls.Add(Me.Upgrade_DB_Icon)
        Me.Controls.Add(Me.Priv_Icon)
        Me.Controls.Add(Me.Priv_Txt)
        Me.Controls.Add(Me.Success_Box)
        Me.Controls.Add(Me.Patch_Txt)
        Me.Controls.Add(Me.Look_Patch_Icon)
        Me.Controls.Add(Me.Look_Patch_Txt)
        Me.Controls.Add(Me.SuccessFul_Update)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Closing_Icon)
        Me.Controls.Add(Me.Close_Txt)
        Me.Controls.Add(Me.Error_Box)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Install_Txt)
        Me.Controls.Add(Me.Install_Icon)
        Me.Controls.Add(Me.ok_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.Text = "Zentaza Auto Updater"
        Me.TopMost = True
        CType(Me.Closing_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Install_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Look_Patch_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Priv_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Upgrade_DB_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents Closing_Icon As PictureBox
    Friend WithEvents Close_Txt As Label
    Friend WithEvents Install_Txt As Label
    Friend WithEvents Install_Icon As PictureBox
    Friend WithEvents ok_Button As Button
    Friend WithEvents Timer1 As Timer
    Friend WithEvents SuccessFul_Update As Label
    Friend WithEvents Look_Patch_Icon As PictureBox
    Friend WithEvents Look_Patch_Txt As Label
    Friend WithEvents Patch_Txt As Label
    Friend WithEvents Success_Box As ComboBox
    Friend WithEvents Timer_Close As Timer
    Friend WithEvents Priv_Icon As PictureBox
    Friend WithEvents Priv_Txt As Label
    Friend WithEvents Upgrade_DB_Txt As Label
    Friend WithEvents Upgrade_DB_Icon As PictureBox
    Friend WithEvents Error_Box As ComboBox
    Friend WithEvents Label2 As Label
End Class
