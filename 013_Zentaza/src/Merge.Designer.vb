<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Merge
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
        Me.Import_File = New System.Windows.Forms.TextBox()
        Me.Select_Import_File = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Incremental_QM = New System.Windows.Forms.PictureBox()
        Me.Imp_Standard = New System.Windows.Forms.RadioButton()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.ok_Button = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Incremental_QM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Import_File
        '
        Me.Import_File.Location = New System.Drawing.Point(123, 114)
        Me.Import_File.Name = "Import_File"
        Me.Import_File.ReadOnly = True
        Me.Import_File.Size = New System.Drawing.Size(252, 20)
        Me.Import_File.TabIndex = 45
        '
        'Select_Import_File
        '
        Me.Select_Import_File.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Select_Import_File.Location = New System.Drawing.Point(11, 114)
        Me.Select_Import_File.Name = "Select_Import_File"
        Me.Select_Import_File.Size = New System.Drawing.Size(106, 23)
        Me.Select_Import_File.TabIndex = 44
        Me.Select_Import_File.Text = "Select Import File ..."
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Incremental_QM)
        Me.GroupBox1.Controls.Add(Me.Imp_Standard)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 24)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(284, 71)
        Me.GroupBox1.TabIndex = 43
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Import Type"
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
        'Imp_Standard
        '
        Me.Imp_Standard.AutoSize = True
        Me.Imp_Standard.Checked = True
        Me.Imp_Standard.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Imp_Standard.Location = New System.Drawing.Point(6, 25)
        Me.Imp_Standard.Name = "Imp_Standard"
        Me.Imp_Standard.Size = New System.Drawing.Size(70, 20)
        Me.Imp_Standard.TabIndex = 5
        Me.Imp_Standard.TabStop = True
        Me.Imp_Standard.Text = "Merge"
        Me.Imp_Standard.UseVisualStyleBackColor = True
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(415, 163)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 42
        Me.Cancel_Button.Text = "Cancel"
        '
        'ok_Button
        '
        Me.ok_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ok_Button.Location = New System.Drawing.Point(12, 162)
        Me.ok_Button.Name = "ok_Button"
        Me.ok_Button.Size = New System.Drawing.Size(119, 24)
        Me.ok_Button.TabIndex = 41
        Me.ok_Button.Text = "Start Import !"
        '
        'Merge
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(494, 192)
        Me.Controls.Add(Me.Import_File)
        Me.Controls.Add(Me.Select_Import_File)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.ok_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Merge"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Merge"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.Incremental_QM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Import_File As TextBox
    Friend WithEvents Select_Import_File As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Incremental_QM As PictureBox
    Friend WithEvents Imp_Standard As RadioButton
    Friend WithEvents Cancel_Button As Button
    Friend WithEvents ok_Button As Button
End Class
