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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Security_Txt = New System.Windows.Forms.Label()
        Me.Security_Icon = New System.Windows.Forms.PictureBox()
        Me.Config_DB_Icon = New System.Windows.Forms.PictureBox()
        Me.Config_DB_Txt = New System.Windows.Forms.Label()
        Me.Base_Config_Txt = New System.Windows.Forms.Label()
        Me.Base_Config_Icon = New System.Windows.Forms.PictureBox()
        Me.History_DB_txt = New System.Windows.Forms.Label()
        Me.History_DB_Icon = New System.Windows.Forms.PictureBox()
        Me.Manual_DB_Txt = New System.Windows.Forms.Label()
        Me.Manual_DB_Icon = New System.Windows.Forms.PictureBox()
        Me.Drug_DB_Text = New System.Windows.Forms.Label()
        Me.Drug_DB_Icon = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Error_Box = New System.Windows.Forms.ComboBox()
        Me.Backup_Copy_txt = New System.Windows.Forms.Label()
        Me.Backup_Copy_Icon = New System.Windows.Forms.PictureBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Perf_DB_Text = New System.Windows.Forms.Label()
        Me.Perf_DB_Icon = New System.Windows.Forms.PictureBox()
        Me.Copy_Master_Drug_DB_Txt = New System.Windows.Forms.Label()
        Me.Master_Drug_DB_Icon = New System.Windows.Forms.PictureBox()
        Me.Std_DB_Dates_Text = New System.Windows.Forms.Label()
        Me.Std_DB_Dates_Icon = New System.Windows.Forms.PictureBox()
        Me.Reformat_Label = New System.Windows.Forms.Label()
        Me.Archive_Text = New System.Windows.Forms.Label()
        Me.Archive_Icon = New System.Windows.Forms.PictureBox()
        Me.Auto_Backup_Txt = New System.Windows.Forms.Label()
        Me.Auto_Backup_Icon = New System.Windows.Forms.PictureBox()
        CType(Me.Security_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Config_DB_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Base_Config_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.History_DB_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Manual_DB_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Drug_DB_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Backup_Copy_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Perf_DB_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Master_Drug_DB_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Std_DB_Dates_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Archive_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Auto_Backup_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button1.Location = New System.Drawing.Point(307, 333)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Ok !"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Security_Txt
        '
        Me.Security_Txt.AutoSize = True
        Me.Security_Txt.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Security_Txt.Location = New System.Drawing.Point(58, 62)
        Me.Security_Txt.Name = "Security_Txt"
        Me.Security_Txt.Size = New System.Drawing.Size(221, 19)
        Me.Security_Txt.TabIndex = 5
        Me.Security_Txt.Text = "Granting Security Privileges"
        '
        'Security_Icon
        '
        Me.Security_Icon.ErrorImage = CType(resources.GetObject("Security_Icon.ErrorImage"), System.Drawing.Image)
        Me.Security_Icon.InitialImage = CType(resources.GetObject("Security_Icon.InitialImage"), System.Drawing.Image)
        Me.Security_Icon.Location = New System.Drawing.Point(24, 62)
        Me.Security_Icon.Name = "Security_Icon"
        Me.Security_Icon.Size = New System.Drawing.Size(22, 22)
        Me.Security_Icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Security_Icon.TabIndex = 6
        Me.Security_Icon.TabStop = False
        '
        'Config_DB_Icon
        '
        Me.Config_DB_Icon.ErrorImage = CType(resources.GetObject("Config_DB_Icon.ErrorImage"), System.Drawing.Image)
        Me.Config_DB_Icon.InitialImage = Nothing
        Me.Config_DB_Icon.Location = New System.Drawing.Point(24, 100)
        Me.Config_DB_Icon.Name = "Config_DB_Icon"
        Me.Config_DB_Icon.Size = New System.Drawing.Size(22, 22)
        Me.Config_DB_Icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Config_DB_Icon.TabIndex = 8
        Me.Config_DB_Icon.TabStop = False
        '
        'Config_DB_Txt
        '
        Me.Config_DB_Txt.AutoSize = True
        Me.Config_DB_Txt.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Config_DB_Txt.Location = New System.Drawing.Point(58, 100)
        Me.Config_DB_Txt.Name = "Config_DB_Txt"
        Me.Config_DB_Txt.Size = New System.Drawing.Size(256, 19)
        Me.Config_DB_Txt.TabIndex = 10
        Me.Config_DB_Txt.Text = "Validate Configuration DataBase"
        '
        'Base_Config_Txt
        '
        Me.Base_Config_Txt.AutoSize = True
        Me.Base_Config_Txt.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Base_Config_Txt.Location = New System.Drawing.Point(58, 135)
        Me.Base_Config_Txt.Name = "Base_Config_Txt"
        Me.Base_Config_Txt.Size = New System.Drawing.Size(208, 19)
        Me.Base_Config_Txt.TabIndex = 14
        Me.Base_Config_Txt.Text = "Verify Basic Configuration"
        '
        'Base_Config_Icon
        '
        Me.Base_Config_Icon.ErrorImage = CType(resources.GetObject("Base_Config_Icon.ErrorImage"), System.Drawing.Image)
        Me.Base_Config_Icon.InitialImage = Nothing
        Me.Base_Config_Icon.Location = New System.Drawing.Point(24, 135)
        Me.Base_Config_Icon.Name = "Base_Config_Icon"
        Me.Base_Config_Icon.Size = New System.Drawing.Size(22, 22)
        Me.Base_Config_Icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Base_Config_Icon.TabIndex = 13
        Me.Base_Config_Icon.TabStop = False
        '
        'History_DB_txt
        '
        Me.History_DB_txt.AutoSize = True
        Me.History_DB_txt.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.History_DB_txt.Location = New System.Drawing.Point(58, 206)
        Me.History_DB_txt.Name = "History_DB_txt"
        Me.History_DB_txt.Size = New System.Drawing.Size(204, 19)
        Me.History_DB_txt.TabIndex = 17
        Me.History_DB_txt.Text = "Validate History Database"
        '
        'History_DB_Icon
        '
        Me.History_DB_Icon.ErrorImage = CType(resources.GetObject("History_DB_Icon.ErrorImage"), System.Drawing.Image)
        Me.History_DB_Icon.InitialImage = Nothing
        Me.History_DB_Icon.Location = New System.Drawing.Point(24, 206)
        Me.History_DB_Icon.Name = "History_DB_Icon"
        Me.History_DB_Icon.Size = New System.Drawing.Size(22, 22)
        Me.History_DB_Icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.History_DB_Icon.TabIndex = 16
        Me.History_DB_Icon.TabStop = False
        '
        'Manual_DB_Txt
        '
        Me.Manual_DB_Txt.AutoSize = True
        Me.Manual_DB_Txt.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Manual_DB_Txt.Location = New System.Drawing.Point(394, 27)
        Me.Manual_DB_Txt.Name = "Manual_DB_Txt"
        Me.Manual_DB_Txt.Size = New System.Drawing.Size(204, 19)
        Me.Manual_DB_Txt.TabIndex = 23
        Me.Manual_DB_Txt.Text = "Validate Manual Database"
        '
        'Manual_DB_Icon
        '
        Me.Manual_DB_Icon.ErrorImage = CType(resources.GetObject("Manual_DB_Icon.ErrorImage"), System.Drawing.Image)
        Me.Manual_DB_Icon.InitialImage = Nothing
        Me.Manual_DB_Icon.Location = New System.Drawing.Point(360, 27)
        Me.Manual_DB_Icon.Name = "Manual_DB_Icon"
        Me.Manual_DB_Icon.Size = New System.Drawing.Size(22, 22)
        Me.Manual_DB_Icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Manual_DB_Icon.TabIndex = 22
        Me.Manual_DB_Icon.TabStop = False
        '
        'Drug_DB_Text
        '
        Me.Drug_DB_Text.AutoSize = True
        Me.Drug_DB_Text.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Drug_DB_Text.Location = New System.Drawing.Point(394, 62)
        Me.Drug_DB_Text.Name = "Drug_DB_Text"
        Me.Drug_DB_Text.Size = New System.Drawing.Size(187, 19)
        Me.Drug_DB_Text.TabIndex = 28
        Me.Drug_DB_Text.Text = "Validate Drug Database"
        '
        'Drug_DB_Icon
        '
        Me.Drug_DB_Icon.ErrorImage = CType(resources.GetObject("Drug_DB_Icon.ErrorImage"), System.Drawing.Image)
        Me.Drug_DB_Icon.InitialImage = Nothing
        Me.Drug_DB_Icon.Location = New System.Drawing.Point(360, 62)
        Me.Drug_DB_Icon.Name = "Drug_DB_Icon"
        Me.Drug_DB_Icon.Size = New System.Drawing.Size(22, 22)
        Me.Drug_DB_Icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Drug_DB_Icon.TabIndex = 27
        Me.Drug_DB_Icon.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(23, 268)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 19)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "Errors :"
        '
        'Error_Box
        '
        Me.Error_Box.FormattingEnabled = True
        Me.Error_Box.Location = New System.Drawing.Point(24, 290)
        Me.Error_Box.Name = "Error_Box"
        Me.Error_Box.Size = New System.Drawing.Size(574, 21)
        Me.Error_Box.TabIndex = 30
        '
        'Backup_Copy_txt
        '
        Me.Backup_Copy_txt.AutoSize = True
        Me.Backup_Copy_txt.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Backup_Copy_txt.Location = New System.Drawing.Point(58, 27)
        Me.Backup_Copy_txt.Name = "Backup_Copy_txt"
        Me.Backup_Copy_txt.Size = New System.Drawing.Size(168, 19)
        Me.Backup_Copy_txt.TabIndex = 34
        Me.Backup_Copy_txt.Text = "Taking Backup Copy"
        '
        'Backup_Copy_Icon
        '
        Me.Backup_Copy_Icon.ErrorImage = CType(resources.GetObject("Backup_Copy_Icon.ErrorImage"), System.Drawing.Image)
        Me.Backup_Copy_Icon.InitialImage = Nothing
        Me.Backup_Copy_Icon.Location = New System.Drawing.Point(24, 27)
        Me.Backup_Copy_Icon.Name = "Backup_Copy_Icon"
        Me.Backup_Copy_Icon.Size = New System.Drawing.Size(22, 22)
        Me.Backup_Copy_Icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Backup_Copy_Icon.TabIndex = 33
        Me.Backup_Copy_Icon.TabStop = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(24, 294)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(642, 23)
        Me.ProgressBar1.Step = 1
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar1.TabIndex = 35
        '
        'Perf_DB_Text
        '
        Me.Perf_DB_Text.AutoSize = True
        Me.Perf_DB_Text.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Perf_DB_Text.Location = New System.Drawing.Point(58, 172)
        Me.Perf_DB_Text.Name = "Perf_DB_Text"
        Me.Perf_DB_Text.Size = New System.Drawing.Size(247, 19)
        Me.Perf_DB_Text.TabIndex = 37
        Me.Perf_DB_Text.Text = "Validate Performance Database"
        '
        'Perf_DB_Icon
        '
        Me.Perf_DB_Icon.ErrorImage = CType(resources.GetObject("Perf_DB_Icon.ErrorImage"), System.Drawing.Image)
        Me.Perf_DB_Icon.InitialImage = Nothing
        Me.Perf_DB_Icon.Location = New System.Drawing.Point(24, 172)
        Me.Perf_DB_Icon.Name = "Perf_DB_Icon"
        Me.Perf_DB_Icon.Size = New System.Drawing.Size(22, 22)
        Me.Perf_DB_Icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Perf_DB_Icon.TabIndex = 36
        Me.Perf_DB_Icon.TabStop = False
        '
        'Copy_Master_Drug_DB_Txt
        '
        Me.Copy_Master_Drug_DB_Txt.AutoSize = True
        Me.Copy_Master_Drug_DB_Txt.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Copy_Master_Drug_DB_Txt.Location = New System.Drawing.Point(394, 206)
        Me.Copy_Master_Drug_DB_Txt.Name = "Copy_Master_Drug_DB_Txt"
        Me.Copy_Master_Drug_DB_Txt.Size = New System.Drawing.Size(256, 19)
        Me.Copy_Master_Drug_DB_Txt.TabIndex = 39
        Me.Copy_Master_Drug_DB_Txt.Text = "Replicating with Master Drug DB"
        '
        'Master_Drug_DB_Icon
        '
        Me.Master_Drug_DB_Icon.ErrorImage = CType(resources.GetObject("Master_Drug_DB_Icon.ErrorImage"), System.Drawing.Image)
        Me.Master_Drug_DB_Icon.InitialImage = Nothing
        Me.Master_Drug_DB_Icon.Location = New System.Drawing.Point(360, 206)
        Me.Master_Drug_DB_Icon.Name = "Master_Drug_DB_Icon"
        Me.Master_Drug_DB_Icon.Size = New System.Drawing.Size(22, 22)
        Me.Master_Drug_DB_Icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Master_Drug_DB_Icon.TabIndex = 38
        Me.Master_Drug_DB_Icon.TabStop = False
        '
        'Std_DB_Dates_Text
        '
        Me.Std_DB_Dates_Text.AutoSize = True
        Me.Std_DB_Dates_Text.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Std_DB_Dates_Text.Location = New System.Drawing.Point(394, 132)
        Me.Std_DB_Dates_Text.Name = "Std_DB_Dates_Text"
        Me.Std_DB_Dates_Text.Size = New System.Drawing.Size(240, 19)
        Me.Std_DB_Dates_Text.TabIndex = 41
        Me.Std_DB_Dates_Text.Text = "Standardizing Database Dates"
        '
        'Std_DB_Dates_Icon
        '
        Me.Std_DB_Dates_Icon.ErrorImage = CType(resources.GetObject("Std_DB_Dates_Icon.ErrorImage"), System.Drawing.Image)
        Me.Std_DB_Dates_Icon.InitialImage = Nothing
        Me.Std_DB_Dates_Icon.Location = New System.Drawing.Point(360, 132)
        Me.Std_DB_Dates_Icon.Name = "Std_DB_Dates_Icon"
        Me.Std_DB_Dates_Icon.Size = New System.Drawing.Size(22, 22)
        Me.Std_DB_Dates_Icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Std_DB_Dates_Icon.TabIndex = 40
        Me.Std_DB_Dates_Icon.TabStop = False
        '
        'Reformat_Label
        '
        Me.Reformat_Label.AutoSize = True
        Me.Reformat_Label.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Reformat_Label.Location = New System.Drawing.Point(159, 268)
        Me.Reformat_Label.Name = "Reformat_Label"
        Me.Reformat_Label.Size = New System.Drawing.Size(79, 19)
        Me.Reformat_Label.TabIndex = 42
        Me.Reformat_Label.Text = "Reformat"
        Me.Reformat_Label.Visible = False
        '
        'Archive_Text
        '
        Me.Archive_Text.AutoSize = True
        Me.Archive_Text.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Archive_Text.Location = New System.Drawing.Point(394, 97)
        Me.Archive_Text.Name = "Archive_Text"
        Me.Archive_Text.Size = New System.Drawing.Size(206, 19)
        Me.Archive_Text.TabIndex = 48
        Me.Archive_Text.Text = "Validate Archive Database"
        '
        'Archive_Icon
        '
        Me.Archive_Icon.ErrorImage = CType(resources.GetObject("Archive_Icon.ErrorImage"), System.Drawing.Image)
        Me.Archive_Icon.InitialImage = Nothing
        Me.Archive_Icon.Location = New System.Drawing.Point(360, 97)
        Me.Archive_Icon.Name = "Archive_Icon"
        Me.Archive_Icon.Size = New System.Drawing.Size(22, 22)
        Me.Archive_Icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Archive_Icon.TabIndex = 47
        Me.Archive_Icon.TabStop = False
        '
        'Auto_Backup_Txt
        '
        Me.Auto_Backup_Txt.AutoSize = True
        Me.Auto_Backup_Txt.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Auto_Backup_Txt.Location = New System.Drawing.Point(394, 170)
        Me.Auto_Backup_Txt.Name = "Auto_Backup_Txt"
        Me.Auto_Backup_Txt.Size = New System.Drawing.Size(188, 19)
        Me.Auto_Backup_Txt.TabIndex = 52
        Me.Auto_Backup_Txt.Text = "Configure Auto-Backup"
        '
        'Auto_Backup_Icon
        '
        Me.Auto_Backup_Icon.ErrorImage = CType(resources.GetObject("Auto_Backup_Icon.ErrorImage"), System.Drawing.Image)
        Me.Auto_Backup_Icon.InitialImage = Nothing
        Me.Auto_Backup_Icon.Location = New System.Drawing.Point(360, 170)
        Me.Auto_Backup_Icon.Name = "Auto_Backup_Icon"
        Me.Auto_Backup_Icon.Size = New System.Drawing.Size(22, 22)
        Me.Auto_Backup_Icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Auto_Backup_Icon.TabIndex = 51
        Me.Auto_Backup_Icon.TabStop = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.BackColor = System.Drawing.Color.Azure
        Me.ClientSize = New System.Drawing.Size(690, 371)
        Me.ControlBox = False
        Me.Controls.Add(Me.Auto_Backup_Txt)
        Me.Controls.Add(Me.Auto_Backup_Icon)
        Me.Controls.Add(Me.Archive_Text)
        Me.Controls.Add(Me.Archive_Icon)
        Me.Controls.Add(Me.Reformat_Label)
        Me.Controls.Add(Me.Std_DB_Dates_Text)
        Me.Controls.Add(Me.Std_DB_Dates_Icon)
        Me.Controls.Add(Me.Copy_Master_Drug_DB_Txt)
        Me.Controls.Add(Me.Master_Drug_DB_Icon)
        Me.Controls.Add(Me.Perf_DB_Text)
        Me.Controls.Add(Me.Perf_DB_Icon)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Backup_Copy_txt)
        Me.Controls.Add(Me.Backup_Copy_Icon)
        Me.Controls.Add(Me.Error_Box)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Drug_DB_Text)
        Me.Controls.Add(Me.Drug_DB_Icon)
        Me.Controls.Add(Me.Manual_DB_Txt)
        Me.Controls.Add(Me.Manual_DB_Icon)
        Me.Controls.Add(Me.History_DB_txt)
        Me.Controls.Add(Me.History_DB_Icon)
        Me.Controls.Add(Me.Base_Config_Txt)
        Me.Controls.Add(Me.Base_Config_Icon)
        Me.Controls.Add(Me.Config_DB_Txt)
        Me.Controls.Add(Me.Config_DB_Icon)
        Me.Controls.Add(Me.Security_Icon)
        Me.Controls.Add(Me.Security_Txt)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.ShowInTaskbar = False
        Me.Text = "Zentaza Installation Tasks"
        Me.TopMost = True
        CType(Me.Security_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Config_DB_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Base_Config_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.History_DB_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Manual_DB_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Drug_DB_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Backup_Copy_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Perf_DB_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Master_Drug_DB_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Std_DB_Dates_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Archive_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Auto_Backup_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Security_Txt As System.Windows.Forms.Label
    Friend WithEvents Security_Icon As System.Windows.Forms.PictureBox
    Friend WithEvents Config_DB_Icon As System.Windows.Forms.PictureBox
    Friend WithEvents Config_DB_Txt As System.Windows.Forms.Label
    Friend WithEvents Base_Config_Txt As System.Windows.Forms.Label
    Friend WithEvents Base_Config_Icon As System.Windows.Forms.PictureBox
    Friend WithEvents History_DB_txt As System.Windows.Forms.Label
    Friend WithEvents History_DB_Icon As System.Windows.Forms.PictureBox
    Friend WithEvents Manual_DB_Txt As System.Windows.Forms.Label
    Friend WithEvents Manual_DB_Icon As System.Windows.Forms.PictureBox
    Friend WithEvents Drug_DB_Text As System.Windows.Forms.Label
    Friend WithEvents Drug_DB_Icon As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Error_Box As System.Windows.Forms.ComboBox
    Friend WithEvents Backup_Copy_txt As System.Windows.Forms.Label
    Friend WithEvents Backup_Copy_Icon As System.Windows.Forms.PictureBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Perf_DB_Text As System.Windows.Forms.Label
    Friend WithEvents Perf_DB_Icon As System.Windows.Forms.PictureBox
    Friend WithEvents Copy_Master_Drug_DB_Txt As System.Windows.Forms.Label
    Friend WithEvents Master_Drug_DB_Icon As System.Windows.Forms.PictureBox
    Friend WithEvents Std_DB_Dates_Text As System.Windows.Forms.Label
    Friend WithEvents Std_DB_Dates_Icon As System.Windows.Forms.PictureBox
    Friend WithEvents Reformat_Label As System.Windows.Forms.Label
    Friend WithEvents Archive_Text As System.Windows.Forms.Label
    Friend WithEvents Archive_Icon As System.Windows.Forms.PictureBox
    Friend WithEvents Auto_Backup_Txt As Label
    Friend WithEvents Auto_Backup_Icon As PictureBox
End Class
