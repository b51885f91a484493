<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Backup_Setup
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
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Archive_Backup = New System.Windows.Forms.CheckBox()
        Me.Backup_GroupBox = New System.Windows.Forms.GroupBox()
        Me.Backup_Folder_Clear = New System.Windows.Forms.Button()
        Me.Backup_Folder = New System.Windows.Forms.TextBox()
        Me.Backup_Folder_Select = New System.Windows.Forms.Button()
        Me.Label188 = New System.Windows.Forms.Label()
        Me.Backup_Time = New System.Windows.Forms.DateTimePicker()
        Me.Label186 = New System.Windows.Forms.Label()
        Me.No_Backup = New System.Windows.Forms.CheckBox()
        Me.Corp_Setting = New System.Windows.Forms.Label()
        Me.Backup_GroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.OK_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK_Button.Location = New System.Drawing.Point(264, 267)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(146, 44)
        Me.OK_Button.TabIndex = 8
        Me.OK_Button.Text = "Save Auto_Backup Settings"
        Me.OK_Button.UseVisualStyleBackColor = False
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(605, 288)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.TabStop = False
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.UseVisualStyleBackColor = False
        '
        'Archive_Backup
        '
        Me.Archive_Backup.AutoSize = True
        Me.Archive_Backup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Archive_Backup.Location = New System.Drawing.Point(13, 118)
        Me.Archive_Backup.Name = "Archive_Backup"
        Me.Archive_Backup.Size = New System.Drawing.Size(118, 20)
        Me.Archive_Backup.TabIndex = 7
        Me.Archive_Backup.Text = "Include Archive"
        Me.Archive_Backup.UseVisualStyleBackColor = True
        '
        'Backup_GroupBox
        '
        Me.Backup_GroupBox.BackColor = System.Drawing.Color.AliceBlue
        Me.Backup_GroupBox.Controls.Add(Me.Archive_Backup)
        Me.Backup_GroupBox.Controls.Add(Me.Backup_Folder_Clear)
        Me.Backup_GroupBox.Controls.Add(Me.Backup_Folder)
        Me.Backup_GroupBox.Controls.Add(Me.Backup_Folder_Select)
        Me.Backup_GroupBox.Controls.Add(Me.Label188)
        Me.Backup_GroupBox.Controls.Add(Me.Backup_Time)
        Me.Backup_GroupBox.Controls.Add(Me.Label186)
        Me.Backup_GroupBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Backup_GroupBox.Location = New System.Drawing.Point(9, 78)
        Me.Backup_GroupBox.Name = "Backup_GroupBox"
        Me.Backup_GroupBox.Size = New System.Drawing.Size(656, 176)
        Me.Backup_GroupBox.TabIndex = 87
        Me.Backup_GroupBox.TabStop = False
        Me.Backup_GroupBox.Text = "Backup Details"
        '
        'Backup_Folder_Clear
        '
        Me.Backup_Folder_Clear.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Backup_Folder_Clear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Backup_Folder_Clear.Location = New System.Drawing.Point(522, 73)
        Me.Backup_Folder_Clear.Name = "Backup_Folder_Clear"
        Me.Backup_Folder_Clear.Size = New System.Drawing.Size(66, 23)
        Me.Backup_Folder_Clear.TabIndex = 78
        Me.Backup_Folder_Clear.TabStop = False
        Me.Backup_Folder_Clear.Text = "Clear"
        Me.Backup_Folder_Clear.UseVisualStyleBackColor = False
        '
        'Backup_Folder
        '
        Me.Backup_Folder.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Backup_Folder.Enabled = False
        Me.Backup_Folder.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Backup_Folder.ForeColor = System.Drawing.Color.Black
        Me.Backup_Folder.Location = New System.Drawing.Point(111, 74)
        Me.Backup_Folder.Name = "Backup_Folder"
        Me.Backup_Folder.Size = New System.Drawing.Size(369, 22)
        Me.Backup_Folder.TabIndex = 4
        '
        'Backup_Folder_Select
        '
        Me.Backup_Folder_Select.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Backup_Folder_Select.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Backup_Folder_Select.Location = New System.Drawing.Point(486, 73)
        Me.Backup_Folder_Select.Name = "Backup_Folder_Select"
        Me.Backup_Folder_Select.Size = New System.Drawing.Size(30, 23)
        Me.Backup_Folder_Select.TabIndex = 77
        Me.Backup_Folder_Select.TabStop = False
        Me.Backup_Folder_Select.Text = "..."
        Me.Backup_Folder_Select.UseVisualStyleBackColor = False
        '
        'Label188
        '
        Me.Label188.AutoSize = True
        Me.Label188.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label188.Location = New System.Drawing.Point(10, 79)
        Me.Label188.Name = "Label188"
        Me.Label188.Size = New System.Drawing.Size(96, 16)
        Me.Label188.TabIndex = 76
        Me.Label188.Text = "Backup Folder"
        '
        'Backup_Time
        '
        Me.Backup_Time.CustomFormat = "HH:mm"
        Me.Backup_Time.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Backup_Time.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Backup_Time.Location = New System.Drawing.Point(111, 36)
        Me.Backup_Time.Name = "Backup_Time"
        Me.Backup_Time.ShowUpDown = True
        Me.Backup_Time.Size = New System.Drawing.Size(68, 22)
        Me.Backup_Time.TabIndex = 2
        Me.Backup_Time.Value = New Date(2009, 11, 15, 4, 0, 0, 0)
        '
        'Label186
        '
        Me.Label186.AutoSize = True
        Me.Label186.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label186.Location = New System.Drawing.Point(10, 40)
        Me.Label186.Name = "Label186"
        Me.Label186.Size = New System.Drawing.Size(42, 16)
        Me.Label186.TabIndex = 4
        Me.Label186.Text = "Time "
        '
        'No_Backup
        '
        Me.No_Backup.AutoSize = True
        Me.No_Backup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.No_Backup.Location = New System.Drawing.Point(16, 42)
        Me.No_Backup.Name = "No_Backup"
        Me.No_Backup.Size = New System.Drawing.Size(230, 20)
        Me.No_Backup.TabIndex = 88
        Me.No_Backup.Text = "We have our own Backup Solution"
        Me.No_Backup.UseVisualStyleBackColor = True
        '
        'Corp_Setting
        '
        Me.Corp_Setting.AutoSize = True
        Me.Corp_Setting.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Corp_Setting.ForeColor = System.Drawing.Color.Firebrick
        Me.Corp_Setting.Location = New System.Drawing.Point(12, 9)
        Me.Corp_Setting.Name = "Corp_Setting"
        Me.Corp_Setting.Size = New System.Drawing.Size(538, 20)
        Me.Corp_Setting.TabIndex = 91
        Me.Corp_Setting.Text = "This setup is valid for all Database Instances ( Corporate Setting )"
        '
        'Backup_Setup
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(684, 323)
        Me.ControlBox = False
        Me.Controls.Add(Me.Corp_Setting)
        Me.Controls.Add(Me.No_Backup)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Backup_GroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Backup_Setup"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Backup Setup"
        Me.Backup_GroupBox.ResumeLayout(False)
        Me.Backup_GroupBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Archive_Backup As CheckBox

    Friend WithEvents Backup_GroupBox As GroupBox
    Friend WithEvents Backup_Folder_Clear As Button
    Friend WithEvents Backup_Folder As TextBox
    Friend WithEvents Backup_Folder_Select As Button
    Friend WithEvents Label188 As Label
    Friend WithEvents Backup_Time As DateTimePicker
    Friend WithEvents Label186 As Label
    Friend WithEvents No_Backup As System.Windows.Forms.CheckBox
    Friend WithEvents Corp_Setting As System.Windows.Forms.Label
End Class
