<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Import_A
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Import_A))
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Imp_Standard = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.imp_replace = New System.Windows.Forms.RadioButton()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Imp_CSV = New System.Windows.Forms.RadioButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Imp_Refresh_Meds = New System.Windows.Forms.RadioButton()
        Me.Synchro_QM = New System.Windows.Forms.PictureBox()
        Me.Refresh_Only_QM = New System.Windows.Forms.PictureBox()
        Me.Incremental_QM = New System.Windows.Forms.PictureBox()
        Me.Imp_Synchro = New System.Windows.Forms.RadioButton()
        Me.Imp_Std_wo_Patient_Refresh = New System.Windows.Forms.RadioButton()
        Me.Select_Import_File = New System.Windows.Forms.Button()
        Me.Import_File = New System.Windows.Forms.TextBox()
        Me.Import_Rules = New System.Windows.Forms.Button()
        Me.Picture_Rules = New System.Windows.Forms.PictureBox()
        Me.Video_Import_Export = New System.Windows.Forms.PictureBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Synchro_QM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Refresh_Only_QM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Incremental_QM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture_Rules, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Video_Import_Export, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.OK_Button.Location = New System.Drawing.Point(14, 342)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(119, 24)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Start Import !"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(421, 343)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'Imp_Standard
        '
        Me.Imp_Standard.AutoSize = True
        Me.Imp_Standard.Checked = True
        Me.Imp_Standard.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Imp_Standard.Location = New System.Drawing.Point(6, 25)
        Me.Imp_Standard.Name = "Imp_Standard"
        Me.Imp_Standard.Size = New System.Drawing.Size(89, 20)
        Me.Imp_Standard.TabIndex = 5
        Me.Imp_Standard.TabStop = True
        Me.Imp_Standard.Text = "Standard"
        Me.Imp_Standard.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.PictureBox2)
        Me.GroupBox1.Controls.Add(Me.imp_replace)
        Me.GroupBox1.Controls.Add(Me.PictureBox3)
        Me.GroupBox1.Controls.Add(Me.Imp_CSV)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.Imp_Refresh_Meds)
        Me.GroupBox1.Controls.Add(Me.Synchro_QM)
        Me.GroupBox1.Controls.Add(Me.Refresh_Only_QM)
        Me.GroupBox1.Controls.Add(Me.Incremental_QM)
        Me.GroupBox1.Controls.Add(Me.Imp_Synchro)
        Me.GroupBox1.Controls.Add(Me.Imp_Std_wo_Patient_Refresh)
        Me.GroupBox1.Controls.Add(Me.Imp_Standard)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(13, 62)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(284, 185)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Import Type"
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.LightYellow
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox2.ErrorImage = Nothing
        Me.PictureBox2.Image = My.Resources.Resources.info
        Me.PictureBox2.InitialImage = Nothing
        Me.PictureBox2.Location = New System.Drawing.Point(247, 124)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 28
        Me.PictureBox2.TabStop = False
        '
        'imp_replace
        '
        Me.imp_replace.AutoSize = True
        Me.imp_replace.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.imp_replace.Location = New System.Drawing.Point(6, 124)
        Me.imp_replace.Name = "imp_replace"
        Me.imp_replace.Size = New System.Drawing.Size(107, 20)
        Me.imp_replace.TabIndex = 27
        Me.imp_replace.Text = "Replace All"
        Me.imp_replace.UseVisualStyleBackColor = True
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.LightYellow
        Me.PictureBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox3.ErrorImage = Nothing
        Me.PictureBox3.Image = My.Resources.Resources.info
        Me.PictureBox3.InitialImage = Nothing
        Me.PictureBox3.Location = New System.Drawing.Point(247, 148)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 26
        Me.PictureBox3.TabStop = False
        '
        'Imp_CSV
        '
        Me.Imp_CSV.AutoSize = True
        Me.Imp_CSV.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Imp_CSV.Location = New System.Drawing.Point(6, 148)
        Me.Imp_CSV.Name = "Imp_CSV"
        Me.Imp_CSV.Size = New System.Drawing.Size(101, 20)
        Me.Imp_CSV.TabIndex = 25
        Me.Imp_CSV.Text = "CSV-Type "
        Me.Imp_CSV.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.LightYellow
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.ErrorImage = Nothing
        Me.PictureBox1.Image = My.Resources.Resources.info
        Me.PictureBox1.InitialImage = Nothing
        Me.PictureBox1.Location = New System.Drawing.Point(247, 75)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 24
        Me.PictureBox1.TabStop = False
        '
        'Imp_Refresh_Meds
        '
        Me.Imp_Refresh_Meds.AutoSize = True
        Me.Imp_Refresh_Meds.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Imp_Refresh_Meds.Location = New System.Drawing.Point(6, 75)
        Me.Imp_Refresh_Meds.Name = "Imp_Refresh_Meds"
        Me.Imp_Refresh_Meds.Size = New System.Drawing.Size(157, 20)
        Me.Imp_Refresh_Meds.TabIndex = 23
        Me.Imp_Refresh_Meds.Text = "Refresh Meds Only"
        Me.Imp_Refresh_Meds.UseVisualStyleBackColor = True
        '
        'Synchro_QM
        '
        Me.Synchro_QM.BackColor = System.Drawing.Color.LightYellow
        Me.Synchro_QM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Synchro_QM.ErrorImage = Nothing
        Me.Synchro_QM.Image = My.Resources.Resources.info
        Me.Synchro_QM.InitialImage = Nothing
        Me.Synchro_QM.Location = New System.Drawing.Point(247, 100)
        Me.Synchro_QM.Name = "Synchro_QM"
        Me.Synchro_QM.Size = New System.Drawing.Size(16, 16)
        Me.Synchro_QM.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Synchro_QM.TabIndex = 22
        Me.Synchro_QM.TabStop = False
        '
        'Refresh_Only_QM
        '
        Me.Refresh_Only_QM.BackColor = System.Drawing.Color.LightYellow
        Me.Refresh_Only_QM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Refresh_Only_QM.ErrorImage = Nothing
        Me.Refresh_Only_QM.Image = My.Resources.Resources.info
        Me.Refresh_Only_QM.InitialImage = Nothing
        Me.Refresh_Only_QM.Location = New System.Drawing.Point(247, 50)
        Me.Refresh_Only_QM.Name = "Refresh_Only_QM"
        Me.Refresh_Only_QM.Size = New System.Drawing.Size(16, 16)
        Me.Refresh_Only_QM.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Refresh_Only_QM.TabIndex = 21
        Me.Refresh_Only_QM.TabStop = False
        '
        'Incremental_QM
        '
        Me.Incremental_QM.BackColor = System.Drawing.Color.LightYellow
        Me.Incremental_QM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Incremental_QM.ErrorImage = Nothing
        Me.Incremental_QM.Image = My.Resources.Resources.info
        Me.Incremental_QM.InitialImage = Nothing
        Me.Incremental_QM.Location = New System.Drawing.Point(247, 25)
        Me.Incremental_QM.Name = "Incremental_QM"
        Me.Incremental_QM.Size = New System.Drawing.Size(16, 16)
        Me.Incremental_QM.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Incremental_QM.TabIndex = 20
        Me.Incremental_QM.TabStop = False
        '
        'Imp_Synchro
        '
        Me.Imp_Synchro.AutoSize = True
        Me.Imp_Synchro.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Imp_Synchro.Location = New System.Drawing.Point(6, 100)
        Me.Imp_Synchro.Name = "Imp_Synchro"
        Me.Imp_Synchro.Size = New System.Drawing.Size(164, 20)
        Me.Imp_Synchro.TabIndex = 7
        Me.Imp_Synchro.Text = "Full Synchronization"
        Me.Imp_Synchro.UseVisualStyleBackColor = True
        '
        'Imp_Std_wo_Patient_Refresh
        '
        Me.Imp_Std_wo_Patient_Refresh.AutoSize = True
        Me.Imp_Std_wo_Patient_Refresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Imp_Std_wo_Patient_Refresh.Location = New System.Drawing.Point(6, 50)
        Me.Imp_Std_wo_Patient_Refresh.Name = "Imp_Std_wo_Patient_Refresh"
        Me.Imp_Std_wo_Patient_Refresh.Size = New System.Drawing.Size(227, 20)
        Me.Imp_Std_wo_Patient_Refresh.TabIndex = 6
        Me.Imp_Std_wo_Patient_Refresh.Text = "Standard w/o Patient Refresh"
        Me.Imp_Std_wo_Patient_Refresh.UseVisualStyleBackColor = True
        '
        'Select_Import_File
        '
        Me.Select_Import_File.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Select_Import_File.Location = New System.Drawing.Point(14, 272)
        Me.Select_Import_File.Name = "Select_Import_File"
        Me.Select_Import_File.Size = New System.Drawing.Size(106, 23)
        Me.Select_Import_File.TabIndex = 7
        Me.Select_Import_File.Text = "Select Import File ..."
        '
        'Import_File
        '
        Me.Import_File.Location = New System.Drawing.Point(126, 272)
        Me.Import_File.Name = "Import_File"
        Me.Import_File.ReadOnly = True
        Me.Import_File.Size = New System.Drawing.Size(252, 20)
        Me.Import_File.TabIndex = 8
        '
        'Import_Rules
        '
        Me.Import_Rules.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Import_Rules.Location = New System.Drawing.Point(12, 20)
        Me.Import_Rules.Name = "Import_Rules"
        Me.Import_Rules.Size = New System.Drawing.Size(119, 23)
        Me.Import_Rules.TabIndex = 9
        Me.Import_Rules.Text = "Show Import Rules"
        '
        'Picture_Rules
        '
        Me.Picture_Rules.Image = My.Resources.Resources._01_Sep__11_11_25
        Me.Picture_Rules.Location = New System.Drawing.Point(332, 12)
        Me.Picture_Rules.Name = "Picture_Rules"
        Me.Picture_Rules.Size = New System.Drawing.Size(580, 142)
        Me.Picture_Rules.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture_Rules.TabIndex = 10
        Me.Picture_Rules.TabStop = False
        Me.Picture_Rules.Visible = False
        '
        'Video_Import_Export
        '
        Me.Video_Import_Export.BackColor = System.Drawing.Color.LightYellow
        Me.Video_Import_Export.BackgroundImage = CType(resources.GetObject("Video_Import_Export.BackgroundImage"), System.Drawing.Image)
        Me.Video_Import_Export.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Video_Import_Export.ErrorImage = Nothing
        Me.Video_Import_Export.InitialImage = Nothing
        Me.Video_Import_Export.Location = New System.Drawing.Point(285, 20)
        Me.Video_Import_Export.Name = "Video_Import_Export"
        Me.Video_Import_Export.Size = New System.Drawing.Size(30, 23)
        Me.Video_Import_Export.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Video_Import_Export.TabIndex = 40
        Me.Video_Import_Export.TabStop = False
        '
        'Import_A
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(500, 378)
        Me.Controls.Add(Me.Video_Import_Export)
        Me.Controls.Add(Me.Picture_Rules)
        Me.Controls.Add(Me.Import_Rules)
        Me.Controls.Add(Me.Import_File)
        Me.Controls.Add(Me.Select_Import_File)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Import_A"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Import"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Synchro_QM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Refresh_Only_QM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Incremental_QM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture_Rules, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Video_Import_Export, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents OK_Button As Button
    Friend WithEvents Cancel_Button As Button
    Friend WithEvents Imp_Standard As RadioButton
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Imp_Synchro As RadioButton
    Friend WithEvents Imp_Std_wo_Patient_Refresh As RadioButton
    Friend WithEvents Incremental_QM As PictureBox
    Friend WithEvents Synchro_QM As PictureBox
    Friend WithEvents Refresh_Only_QM As PictureBox
    Friend WithEvents Select_Import_File As Button
    Friend WithEvents Import_File As TextBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Imp_Refresh_Meds As RadioButton
    Friend WithEvents Import_Rules As Button
    Friend WithEvents Picture_Rules As PictureBox
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents Imp_CSV As RadioButton
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents imp_replace As RadioButton
    Friend WithEvents Video_Import_Export As PictureBox
End Class
