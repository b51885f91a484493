<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DB_Update_Only
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DB_Update_Only))
        Me.Archive_Text = New System.Windows.Forms.Label()
        Me.Archive_Icon = New System.Windows.Forms.PictureBox()
        Me.Reformat_Label = New System.Windows.Forms.Label()
        Me.Perf_DB_Text = New System.Windows.Forms.Label()
        Me.Perf_DB_Icon = New System.Windows.Forms.PictureBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Error_Box = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Drug_DB_Text = New System.Windows.Forms.Label()
        Me.Drug_DB_Icon = New System.Windows.Forms.PictureBox()
        Me.Manual_DB_Txt = New System.Windows.Forms.Label()
        Me.Manual_DB_Icon = New System.Windows.Forms.PictureBox()
        Me.History_DB_txt = New System.Windows.Forms.Label()
        Me.History_DB_Icon = New System.Windows.Forms.PictureBox()
        Me.Config_DB_Txt = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Config_DB_Icon = New System.Windows.Forms.PictureBox()
        CType(Me.Archive_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Perf_DB_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Drug_DB_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Manual_DB_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.History_DB_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Config_DB_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Archive_Text
        '
        Me.Archive_Text.AutoSize = True
        Me.Archive_Text.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Archive_Text.Location = New System.Drawing.Point(57, 197)
        Me.Archive_Text.Name = "Archive_Text"
        Me.Archive_Text.Size = New System.Drawing.Size(206, 19)
        Me.Archive_Text.TabIndex = 81
        Me.Archive_Text.Text = "Validate Archive Database"
        '
        'Archive_Icon
        '
        Me.Archive_Icon.ErrorImage = CType(resources.GetObject("Archive_Icon.ErrorImage"), System.Drawing.Image)
        Me.Archive_Icon.InitialImage = Nothing
        Me.Archive_Icon.Location = New System.Drawing.Point(23, 197)
        Me.Archive_Icon.Name = "Archive_Icon"
        Me.Archive_Icon.Size = New System.Drawing.Size(22, 22)
        Me.Archive_Icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Archive_Icon.TabIndex = 80
        Me.Archive_Icon.TabStop = False
        '
        'Reformat_Label
        '
        Me.Reformat_Label.AutoSize = True
        Me.Reformat_Label.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Reformat_Label.Location = New System.Drawing.Point(169, 245)
        Me.Reformat_Label.Name = "Reformat_Label"
        Me.Reformat_Label.Size = New System.Drawing.Size(79, 19)
        Me.Reformat_Label.TabIndex = 77
        Me.Reformat_Label.Text = "Reformat"
        Me.Reformat_Label.Visible = False
        '
        'Perf_DB_Text
        '
        Me.Perf_DB_Text.AutoSize = True
        Me.Perf_DB_Text.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Perf_DB_Text.Location = New System.Drawing.Point(57, 59)
        Me.Perf_DB_Text.Name = "Perf_DB_Text"
        Me.Perf_DB_Text.Size = New System.Drawing.Size(247, 19)
        Me.Perf_DB_Text.TabIndex = 72
        Me.Perf_DB_Text.Text = "Validate Performance Database"
        '
        'Perf_DB_Icon
        '
        Me.Perf_DB_Icon.ErrorImage = CType(resources.GetObject("Perf_DB_Icon.ErrorImage"), System.Drawing.Image)
        Me.Perf_DB_Icon.InitialImage = Nothing
        Me.Perf_DB_Icon.Location = New System.Drawing.Point(23, 59)
        Me.Perf_DB_Icon.Name = "Perf_DB_Icon"
        Me.Perf_DB_Icon.Size = New System.Drawing.Size(22, 22)
        Me.Perf_DB_Icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Perf_DB_Icon.TabIndex = 71
        Me.Perf_DB_Icon.TabStop = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(34, 271)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(574, 23)
        Me.ProgressBar1.Step = 1
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar1.TabIndex = 70
        '
        'Error_Box
        '
        Me.Error_Box.FormattingEnabled = True
        Me.Error_Box.Location = New System.Drawing.Point(34, 267)
        Me.Error_Box.Name = "Error_Box"
        Me.Error_Box.Size = New System.Drawing.Size(574, 21)
        Me.Error_Box.TabIndex = 67
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(33, 245)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 19)
        Me.Label1.TabIndex = 66
        Me.Label1.Text = "Errors :"
        '
        'Drug_DB_Text
        '
        Me.Drug_DB_Text.AutoSize = True
        Me.Drug_DB_Text.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Drug_DB_Text.Location = New System.Drawing.Point(57, 162)
        Me.Drug_DB_Text.Name = "Drug_DB_Text"
        Me.Drug_DB_Text.Size = New System.Drawing.Size(187, 19)
        Me.Drug_DB_Text.TabIndex = 65
        Me.Drug_DB_Text.Text = "Validate Drug Database"
        '
        'Drug_DB_Icon
        '
        Me.Drug_DB_Icon.ErrorImage = CType(resources.GetObject("Drug_DB_Icon.ErrorImage"), System.Drawing.Image)
        Me.Drug_DB_Icon.InitialImage = Nothing
        Me.Drug_DB_Icon.Location = New System.Drawing.Point(23, 162)
        Me.Drug_DB_Icon.Name = "Drug_DB_Icon"
        Me.Drug_DB_Icon.Size = New System.Drawing.Size(22, 22)
        Me.Drug_DB_Icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Drug_DB_Icon.TabIndex = 64
        Me.Drug_DB_Icon.TabStop = False
        '
        'Manual_DB_Txt
        '
        Me.Manual_DB_Txt.AutoSize = True
        Me.Manual_DB_Txt.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Manual_DB_Txt.Location = New System.Drawing.Point(57, 127)
        Me.Manual_DB_Txt.Name = "Manual_DB_Txt"
        Me.Manual_DB_Txt.Size = New System.Drawing.Size(204, 19)
        Me.Manual_DB_Txt.TabIndex = 63
        Me.Manual_DB_Txt.Text = "Validate Manual Database"
        '
        'Manual_DB_Icon
        '
        Me.Manual_DB_Icon.ErrorImage = CType(resources.GetObject("Manual_DB_Icon.ErrorImage"), System.Drawing.Image)
        Me.Manual_DB_Icon.InitialImage = Nothing
        Me.Manual_DB_Icon.Location = New System.Drawing.Point(23, 127)
        Me.Manual_DB_Icon.Name = "Manual_DB_Icon"
        Me.Manual_DB_Icon.Size = New System.Drawing.Size(22, 22)
        Me.Manual_DB_Icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Manual_DB_Icon.TabIndex = 62
        Me.Manual_DB_Icon.TabStop = False
        '
        'History_DB_txt
        '
        Me.History_DB_txt.AutoSize = True
        Me.History_DB_txt.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.History_DB_txt.Location = New System.Drawing.Point(57, 93)
        Me.History_DB_txt.Name = "History_DB_txt"
        Me.History_DB_txt.Size = New System.Drawing.Size(204, 19)
        Me.History_DB_txt.TabIndex = 61
        Me.History_DB_txt.Text = "Validate History Database"
        '
        'History_DB_Icon
        '
        Me.History_DB_Icon.ErrorImage = CType(resources.GetObject("History_DB_Icon.ErrorImage"), System.Drawing.Image)
        Me.History_DB_Icon.InitialImage = Nothing
        Me.History_DB_Icon.Location = New System.Drawing.Point(23, 93)
        Me.History_DB_Icon.Name = "History_DB_Icon"
        Me.History_DB_Icon.Size = New System.Drawing.Size(22, 22)
        Me.History_DB_Icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.History_DB_Icon.TabIndex = 60
        Me.History_DB_Icon.TabStop = False
        '
        'Config_DB_Txt
        '
        Me.Config_DB_Txt.AutoSize = True
        Me.Config_DB_Txt.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Config_DB_Txt.Location = New System.Drawing.Point(57, 26)
        Me.Config_DB_Txt.Name = "Config_DB_Txt"
        Me.Config_DB_Txt.Size = New System.Drawing.Size(256, 19)
        Me.Config_DB_Txt.TabIndex = 57
        Me.Config_DB_Txt.Text = "Validate Configuration DataBase"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button1.Location = New System.Drawing.Point(279, 317)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 53
        Me.Button1.Text = "Ok !"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Config_DB_Icon
        '
        Me.Config_DB_Icon.ErrorImage = CType(resources.GetObject("Config_DB_Icon.ErrorImage"), System.Drawing.Image)
        Me.Config_DB_Icon.InitialImage = CType(resources.GetObject("Config_DB_Icon.InitialImage"), System.Drawing.Image)
        Me.Config_DB_Icon.Location = New System.Drawing.Point(23, 23)
        Me.Config_DB_Icon.Name = "Config_DB_Icon"
        Me.Config_DB_Icon.Size = New System.Drawing.Size(22, 22)
        Me.Config_DB_Icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Config_DB_Icon.TabIndex = 82
        Me.Config_DB_Icon.TabStop = False
        '
        'DB_Update_Only
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(637, 357)
        Me.Controls.Add(Me.Config_DB_Icon)
        Me.Controls.Add(Me.Archive_Text)
        Me.Controls.Add(Me.Archive_Icon)
        Me.Controls.Add(Me.Reformat_Label)
        Me.Controls.Add(Me.Perf_DB_Text)
        Me.Controls.Add(Me.Perf_DB_Icon)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Error_Box)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Drug_DB_Text)
        Me.Controls.Add(Me.Drug_DB_Icon)
        Me.Controls.Add(Me.Manual_DB_Txt)
        Me.Controls.Add(Me.Manual_DB_Icon)
        Me.Controls.Add(Me.History_DB_txt)
        Me.Controls.Add(Me.History_DB_Icon)
        Me.Controls.Add(Me.Config_DB_Txt)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DB_Update_Only"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Database Update"
        CType(Me.Archive_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Perf_DB_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Drug_DB_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Manual_DB_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.History_DB_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Config_DB_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Archive_Text As System.Windows.Forms.Label
    Friend WithEvents Archive_Icon As System.Windows.Forms.PictureBox
    Friend WithEvents Reformat_Label As System.Windows.Forms.Label
    Friend WithEvents Perf_DB_Text As System.Windows.Forms.Label
    Friend WithEvents Perf_DB_Icon As System.Windows.Forms.PictureBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Error_Box As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Drug_DB_Text As System.Windows.Forms.Label
    Friend WithEvents Drug_DB_Icon As System.Windows.Forms.PictureBox
    Friend WithEvents Manual_DB_Txt As System.Windows.Forms.Label
    Friend WithEvents Manual_DB_Icon As System.Windows.Forms.PictureBox
    Friend WithEvents History_DB_txt As System.Windows.Forms.Label
    Friend WithEvents History_DB_Icon As System.Windows.Forms.PictureBox
    Friend WithEvents Config_DB_Txt As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Config_DB_Icon As System.Windows.Forms.PictureBox
End Class
