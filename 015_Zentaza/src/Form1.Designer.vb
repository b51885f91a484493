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
        Me.Error_Box = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Install_Txt = New System.Windows.Forms.Label()
        Me.Install_Icon = New System.Windows.Forms.PictureBox()
        Me.Download_Icon = New System.Windows.Forms.PictureBox()
        Me.Download_Txt = New System.Windows.Forms.Label()
        Me.ok_Button = New System.Windows.Forms.Button()
        Me.Install_Warning = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuccessFul_Update = New System.Windows.Forms.Label()
        CType(Me.Install_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Download_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ProgressBar1
        '
        Me.ProgressBar1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ProgressBar1.Location = New System.Drawing.Point(16, 170)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(506, 23)
        Me.ProgressBar1.Step = 1
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar1.TabIndex = 73
        '
        'Error_Box
        '
        Me.Error_Box.FormattingEnabled = True
        Me.Error_Box.Location = New System.Drawing.Point(16, 166)
        Me.Error_Box.Name = "Error_Box"
        Me.Error_Box.Size = New System.Drawing.Size(506, 21)
        Me.Error_Box.TabIndex = 68
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(15, 144)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 19)
        Me.Label2.TabIndex = 67
        Me.Label2.Text = "Errors :"
        '
        'Install_Txt
        '
        Me.Install_Txt.AutoSize = True
        Me.Install_Txt.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Install_Txt.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Install_Txt.Location = New System.Drawing.Point(50, 65)
        Me.Install_Txt.Name = "Install_Txt"
        Me.Install_Txt.Size = New System.Drawing.Size(289, 19)
        Me.Install_Txt.TabIndex = 66
        Me.Install_Txt.Text = "Replicate with Master Drug Database"
        '
        'Install_Icon
        '
        Me.Install_Icon.ErrorImage = CType(resources.GetObject("Install_Icon.ErrorImage"), System.Drawing.Image)
        Me.Install_Icon.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Install_Icon.InitialImage = CType(resources.GetObject("Install_Icon.InitialImage"), System.Drawing.Image)
        Me.Install_Icon.Location = New System.Drawing.Point(16, 65)
        Me.Install_Icon.Name = "Install_Icon"
        Me.Install_Icon.Size = New System.Drawing.Size(20, 20)
        Me.Install_Icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Install_Icon.TabIndex = 65
        Me.Install_Icon.TabStop = False
        '
        'Download_Icon
        '
        Me.Download_Icon.ErrorImage = CType(resources.GetObject("Download_Icon.ErrorImage"), System.Drawing.Image)
        Me.Download_Icon.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Download_Icon.InitialImage = CType(resources.GetObject("Download_Icon.InitialImage"), System.Drawing.Image)
        Me.Download_Icon.Location = New System.Drawing.Point(16, 27)
        Me.Download_Icon.Name = "Download_Icon"
        Me.Download_Icon.Size = New System.Drawing.Size(20, 20)
        Me.Download_Icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Download_Icon.TabIndex = 64
        Me.Download_Icon.TabStop = False
        '
        'Download_Txt
        '
        Me.Download_Txt.AutoSize = True
        Me.Download_Txt.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Download_Txt.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Download_Txt.Location = New System.Drawing.Point(50, 27)
        Me.Download_Txt.Name = "Download_Txt"
        Me.Download_Txt.Size = New System.Drawing.Size(246, 19)
        Me.Download_Txt.TabIndex = 63
        Me.Download_Txt.Text = "Downloading Photos Database"
        '
        'ok_Button
        '
        Me.ok_Button.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ok_Button.Location = New System.Drawing.Point(234, 231)
        Me.ok_Button.Name = "ok_Button"
        Me.ok_Button.Size = New System.Drawing.Size(75, 23)
        Me.ok_Button.TabIndex = 62
        Me.ok_Button.Text = "Ok !"
        Me.ok_Button.UseVisualStyleBackColor = True
        '
        'Install_Warning
        '
        Me.Install_Warning.AutoSize = True
        Me.Install_Warning.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Install_Warning.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Install_Warning.Location = New System.Drawing.Point(16, 207)
        Me.Install_Warning.Name = "Install_Warning"
        Me.Install_Warning.Size = New System.Drawing.Size(55, 16)
        Me.Install_Warning.TabIndex = 76
        Me.Install_Warning.Text = "Label1"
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
        Me.SuccessFul_Update.Location = New System.Drawing.Point(142, 114)
        Me.SuccessFul_Update.Name = "SuccessFul_Update"
        Me.SuccessFul_Update.Size = New System.Drawing.Size(244, 29)
        Me.SuccessFul_Update.TabIndex = 77
        Me.SuccessFul_Update.Text = "Update Successful !"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(534, 263)
        Me.ControlBox = False
        Me.Controls.Add(Me.SuccessFul_Update)
        Me.Controls.Add(Me.Install_Warning)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Error_Box)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Install_Txt)
        Me.Controls.Add(Me.Install_Icon)
        Me.Controls.Add(Me.Download_Icon)
        Me.Controls.Add(Me.Download_Txt)
        Me.Controls.Add(Me.ok_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(550, 346)
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.Text = "Pill Photos Updater"
        Me.TopMost = True
        CType(Me.Install_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Download_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Error_Box As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Install_Txt As System.Windows.Forms.Label
    Friend WithEvents Install_Icon As System.Windows.Forms.PictureBox
    Friend WithEvents Download_Icon As System.Windows.Forms.PictureBox
    Friend WithEvents Download_Txt As System.Windows.Forms.Label
    Friend WithEvents ok_Button As System.Windows.Forms.Button
    Friend WithEvents Install_Warning As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents SuccessFul_Update As System.Windows.Forms.Label

End Class
