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
        Me.ok_Button = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Update_Result = New System.Windows.Forms.Label()
        Me.Timer_Close = New System.Windows.Forms.Timer(Me.components)
        Me.Install_Txt = New System.Windows.Forms.Label()
        Me.Install_Icon = New System.Windows.Forms.PictureBox()
        Me.Download_Icon = New System.Windows.Forms.PictureBox()
        Me.Download_Txt = New System.Windows.Forms.Label()
        Me.Show_Dtl_Btn = New System.Windows.Forms.Button()
        Me.Remove_Txt = New System.Windows.Forms.Label()
        Me.Remove_Icon = New System.Windows.Forms.PictureBox()
        CType(Me.Install_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Download_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Remove_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ProgressBar1
        '
        Me.ProgressBar1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 176)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(516, 23)
        Me.ProgressBar1.Step = 1
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar1.TabIndex = 73
        '
        'Error_Box
        '
        Me.Error_Box.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Error_Box.FormattingEnabled = True
        Me.Error_Box.Location = New System.Drawing.Point(12, 167)
        Me.Error_Box.Name = "Error_Box"
        Me.Error_Box.Size = New System.Drawing.Size(516, 21)
        Me.Error_Box.TabIndex = 68
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(11, 145)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 19)
        Me.Label2.TabIndex = 67
        Me.Label2.Text = "Errors :"
        '
        'ok_Button
        '
        Me.ok_Button.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ok_Button.Location = New System.Drawing.Point(237, 280)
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
        'Update_Result
        '
        Me.Update_Result.AutoSize = True
        Me.Update_Result.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Update_Result.ForeColor = System.Drawing.Color.Green
        Me.Update_Result.Location = New System.Drawing.Point(51, 220)
        Me.Update_Result.Name = "Update_Result"
        Me.Update_Result.Size = New System.Drawing.Size(454, 29)
        Me.Update_Result.TabIndex = 77
        Me.Update_Result.Text = "Drug Database updated Successfully !"
        '
        'Timer_Close
        '
        Me.Timer_Close.Interval = 1000
        '
        'Install_Txt
        '
        Me.Install_Txt.AutoSize = True
        Me.Install_Txt.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Install_Txt.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Install_Txt.Location = New System.Drawing.Point(52, 62)
        Me.Install_Txt.Name = "Install_Txt"
        Me.Install_Txt.Size = New System.Drawing.Size(289, 19)
        Me.Install_Txt.TabIndex = 85
        Me.Install_Txt.Text = "Replicate with Master Drug Database"
        '
        'Install_Icon
        '
        Me.Install_Icon.ErrorImage = CType(resources.GetObject("Install_Icon.ErrorImage"), System.Drawing.Image)
        Me.Install_Icon.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Install_Icon.InitialImage = CType(resources.GetObject("Install_Icon.InitialImage"), System.Drawing.Image)
        Me.Install_Icon.Location = New System.Drawing.Point(18, 62)
        Me.Install_Icon.Name = "Install_Icon"
        Me.Install_Icon.Size = New System.Drawing.Size(20, 20)
        Me.Install_Icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Install_Icon.TabIndex = 84
        Me.Install_Icon.TabStop = False
        '
        'Download_Icon
        '
        Me.Download_Icon.ErrorImage = CType(resources.GetObject("Download_Icon.ErrorImage"), System.Drawing.Image)
        Me.Download_Icon.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Download_Icon.InitialImage = CType(resources.GetObject("Download_Icon.InitialImage"), System.Drawing.Image)
        Me.Download_Icon.Location = New System.Drawing.Point(18, 24)
        Me.Download_Icon.Name = "Download_Icon"
        Me.Download_Icon.Size = New System.Drawing.Size(20, 20)
        Me.Download_Icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Download_Icon.TabIndex = 83
        Me.Download_Icon.TabStop = False
        '
        'Download_Txt
        '
        Me.Download_Txt.AutoSize = True
        Me.Download_Txt.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Download_Txt.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Download_Txt.Location = New System.Drawing.Point(52, 24)
        Me.Download_Txt.Name = "Download_Txt"
        Me.Download_Txt.Size = New System.Drawing.Size(284, 19)
        Me.Download_Txt.TabIndex = 82
        Me.Download_Txt.Text = "Downloading Master Drug Database"
        '
        'Show_Dtl_Btn
        '
        Me.Show_Dtl_Btn.BackColor = System.Drawing.Color.Peru
        Me.Show_Dtl_Btn.Location = New System.Drawing.Point(447, 294)
        Me.Show_Dtl_Btn.Name = "Show_Dtl_Btn"
        Me.Show_Dtl_Btn.Size = New System.Drawing.Size(90, 21)
        Me.Show_Dtl_Btn.TabIndex = 86
        Me.Show_Dtl_Btn.TabStop = False
        Me.Show_Dtl_Btn.Text = "Show Details"
        Me.Show_Dtl_Btn.UseVisualStyleBackColor = False
        '
        'Remove_Txt
        '
        Me.Remove_Txt.AutoSize = True
        Me.Remove_Txt.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Remove_Txt.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Remove_Txt.Location = New System.Drawing.Point(52, 99)
        Me.Remove_Txt.Name = "Remove_Txt"
        Me.Remove_Txt.Size = New System.Drawing.Size(194, 19)
        Me.Remove_Txt.TabIndex = 88
        Me.Remove_Txt.Text = "Removing Invalid NDC's"
        '
        'Remove_Icon
        '
        Me.Remove_Icon.ErrorImage = CType(resources.GetObject("Remove_Icon.ErrorImage"), System.Drawing.Image)
        Me.Remove_Icon.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Remove_Icon.InitialImage = CType(resources.GetObject("Remove_Icon.InitialImage"), System.Drawing.Image)
        Me.Remove_Icon.Location = New System.Drawing.Point(18, 99)
        Me.Remove_Icon.Name = "Remove_Icon"
        Me.Remove_Icon.Size = New System.Drawing.Size(20, 20)
        Me.Remove_Icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Remove_Icon.TabIndex = 87
        Me.Remove_Icon.TabStop = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(544, 322)
        Me.ControlBox = False
        Me.Controls.Add(Me.Remove_Txt)
        Me.Controls.Add(Me.Remove_Icon)
        Me.Controls.Add(Me.Show_Dtl_Btn)
        Me.Controls.Add(Me.Install_Txt)
        Me.Controls.Add(Me.Install_Icon)
        Me.Controls.Add(Me.Download_Icon)
        Me.Controls.Add(Me.Download_Txt)
        Me.Controls.Add(Me.Update_Result)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Error_Box)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ok_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.Text = "Master Drug Updater"
        CType(Me.Install_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Download_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Remove_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents Error_Box As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents ok_Button As Button
    Friend WithEvents Timer1 As Timer
    Friend WithEvents Update_Result As Label
    Friend WithEvents Timer_Close As Timer
    Friend WithEvents Install_Txt As Label
    Friend WithEvents Install_Icon As PictureBox
    Friend WithEvents Download_Icon As PictureBox
    Friend WithEvents Download_Txt As Label
    Friend WithEvents Show_Dtl_Btn As Button
    Friend WithEvents Remove_Txt As Label
    Friend WithEvents Remove_Icon As PictureBox
End Class
