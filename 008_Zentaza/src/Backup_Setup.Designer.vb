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
        Me.Backup_DrugDB = New System.Windows.Forms.CheckBox()
        Me.Backup_GroupBox = New System.Windows.Forms.GroupBox()
        Me.Backup_Copies = New System.Windows.Forms.NumericUpDown()
        Me.Label194 = New System.Windows.Forms.Label()
        Me.Pill_Photo_Backup = New System.Windows.Forms.CheckBox()
        Me.Backup_Folder_Clear = New System.Windows.Forms.Button()
        Me.Backup_Folder = New System.Windows.Forms.TextBox()
        Me.Backup_Folder_Select = New System.Windows.Forms.Button()
        Me.Label188 = New System.Windows.Forms.Label()
        Me.Backup_Time = New System.Windows.Forms.DateTimePicker()
        Me.Label186 = New System.Windows.Forms.Label()
        Me.Backup_Day = New System.Windows.Forms.ComboBox()
        Me.Label130 = New System.Windows.Forms.Label()
        Me.Backup_Frequency = New System.Windows.Forms.ComboBox()
        Me.Backup_Check = New System.Windows.Forms.CheckBox()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.No_Backup = New System.Windows.Forms.CheckBox()
        Me.Corp_Setting = New System.Windows.Forms.Label()
        Me.Backup_GroupBox.SuspendLayout()
        CType(Me.Backup_Copies, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.OK_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK_Button.Location = New System.Drawing.Point(264, 307)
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
        Me.Cancel_Button.Location = New System.Drawing.Point(598, 328)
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
        Me.Archive_Backup.Location = New System.Drawing.Point(13, 186)
        Me.Archive_Backup.Name = "Archive_Backup"
        Me.Archive_Backup.Size = New System.Drawing.Size(118, 20)
        Me.Archive_Backup.TabIndex = 7
        Me.Archive_Backup.Text = "Include Archive"
        Me.Archive_Backup.UseVisualStyleBackColor = True
        '
        'Backup_DrugDB
        '
        Me.Backup_DrugDB.AutoSize = True
        Me.Backup_DrugDB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Backup_DrugDB.Location = New System.Drawing.Point(13, 134)
        Me.Backup_DrugDB.Name = "Backup_DrugDB"
        Me.Backup_DrugDB.Size = New System.Drawing.Size(165, 20)
        Me.Backup_DrugDB.TabIndex = 5
        Me.Backup_DrugDB.Text = "Include Drug Database"
        Me.Backup_DrugDB.UseVisualStyleBackColor = True
        '
        'Backup_GroupBox
        '
        Me.Backup_GroupBox.BackColor = System.Drawing.Color.AliceBlue
        Me.Backup_GroupBox.Controls.Add(Me.Archive_Backup)
        Me.Backup_GroupBox.Controls.Add(Me.Backup_Copies)
        Me.Backup_GroupBox.Controls.Add(Me.Backup_DrugDB)
        Me.Backup_GroupBox.Controls.Add(Me.Label194)
        Me.Backup_GroupBox.Controls.Add(Me.Pill_Photo_Backup)
        Me.Backup_GroupBox.Controls.Add(Me.Backup_Folder_Clear)
        Me.Backup_GroupBox.Controls.Add(Me.Backup_Folder)
        Me.Backup_GroupBox.Controls.Add(Me.Backup_Folder_Select)
        Me.Backup_GroupBox.Controls.Add(Me.Label188)
        Me.Backup_GroupBox.Controls.Add(Me.Backup_Time)
        Me.Backup_GroupBox.Controls.Add(Me.Label186)
        Me.Backup_GroupBox.Controls.Add(Me.Backup_Day)
        Me.Backup_GroupBox.Controls.Add(Me.Label130)
        Me.Backup_GroupBox.Controls.Add(Me.Backup_Frequency)
        Me.Backup_GroupBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Backup_GroupBox.Location = New System.Drawing.Point(9, 78)
        Me.Backup_GroupBox.Name = "Backup_GroupBox"
        Me.Backup_GroupBox.Size = New System.Drawing.Size(656, 223)
        Me.Backup_GroupBox.TabIndex = 87
        Me.Backup_GroupBox.TabStop = False
        Me.Backup_GroupBox.Text = "Backup Details"
        '
        'Backup_Copies
        '
        Me.Backup_Copies.Location = New System.Drawing.Point(448, 59)
        Me.Backup_Copies.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.Backup_Copies.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Backup_Copies.Name = "Backup_Copies"
        Me.Backup_Copies.Size = New System.Drawing.Size(52, 22)
        Me.Backup_Copies.TabIndex = 3
        Me.Backup_Copies.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label194
        '
        Me.Label194.AutoSize = True
        Me.Label194.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label194.Location = New System.Drawing.Point(252, 61)
        Me.Label194.Name = "Label194"
        Me.Label194.Size = New System.Drawing.Size(187, 16)
        Me.Label194.TabIndex = 80
        Me.Label194.Text = "Nb of Backup Copies to Keep "
        '
        'Pill_Photo_Backup
        '
        Me.Pill_Photo_Backup.AutoSize = True
        Me.Pill_Photo_Backup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pill_Photo_Backup.Location = New System.Drawing.Point(13, 160)
        Me.Pill_Photo_Backup.Name = "Pill_Photo_Backup"
        Me.Pill_Photo_Backup.Size = New System.Drawing.Size(140, 20)
        Me.Pill_Photo_Backup.TabIndex = 6
        Me.Pill_Photo_Backup.Text = "Include Pill_Photos"
        Me.Pill_Photo_Backup.UseVisualStyleBackColor = True
        '
        'Backup_Folder_Clear
        '
        Me.Backup_Folder_Clear.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Backup_Folder_Clear.Location = New System.Drawing.Point(522, 86)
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
        Me.Backup_Folder.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Backup_Folder.ForeColor = System.Drawing.Color.Black
        Me.Backup_Folder.Location = New System.Drawing.Point(111, 87)
        Me.Backup_Folder.Name = "Backup_Folder"
        Me.Backup_Folder.Size = New System.Drawing.Size(369, 21)
        Me.Backup_Folder.TabIndex = 4
        '
        'Backup_Folder_Select
        '
        Me.Backup_Folder_Select.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Backup_Folder_Select.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Backup_Folder_Select.Location = New System.Drawing.Point(486, 86)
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
        Me.Label188.Location = New System.Drawing.Point(10, 92)
        Me.Label188.Name = "Label188"
        Me.Label188.Size = New System.Drawing.Size(96, 16)
        Me.Label188.TabIndex = 76
        Me.Label188.Text = "Backup Folder"
        '
        'Backup_Time
        '
        Me.Backup_Time.CustomFormat = "HH:mm"
        Me.Backup_Time.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Backup_Time.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Backup_Time.Location = New System.Drawing.Point(111, 57)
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
        Me.Label186.Location = New System.Drawing.Point(10, 54)
        Me.Label186.Name = "Label186"
        Me.Label186.Size = New System.Drawing.Size(42, 16)
        Me.Label186.TabIndex = 4
        Me.Label186.Text = "Time "
        '
        'Backup_Day
        '
        Me.Backup_Day.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Backup_Day.FormattingEnabled = True
        Me.Backup_Day.Items.AddRange(New Object() {"Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday"})
        Me.Backup_Day.Location = New System.Drawing.Point(304, 25)
        Me.Backup_Day.Name = "Backup_Day"
        Me.Backup_Day.Size = New System.Drawing.Size(194, 24)
        Me.Backup_Day.TabIndex = 1
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label130.Location = New System.Drawing.Point(10, 28)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(72, 16)
        Me.Label130.TabIndex = 1
        Me.Label130.Text = "Frequency"
        '
        'Backup_Frequency
        '
        Me.Backup_Frequency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Backup_Frequency.FormattingEnabled = True
        Me.Backup_Frequency.Items.AddRange(New Object() {"Every Day", "Every Week"})
        Me.Backup_Frequency.Location = New System.Drawing.Point(111, 25)
        Me.Backup_Frequency.Name = "Backup_Frequency"
        Me.Backup_Frequency.Size = New System.Drawing.Size(163, 24)
        Me.Backup_Frequency.TabIndex = 0
        '
        'Backup_Check
        '
        Me.Backup_Check.AutoSize = True
        Me.Backup_Check.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Backup_Check.Location = New System.Drawing.Point(12, 41)
        Me.Backup_Check.Name = "Backup_Check"
        Me.Backup_Check.Size = New System.Drawing.Size(245, 20)
        Me.Backup_Check.TabIndex = 86
        Me.Backup_Check.Text = "Enable / Disable Automatic Backups"
        Me.Backup_Check.UseVisualStyleBackColor = True
        '
        'No_Backup
        '
        Me.No_Backup.AutoSize = True
        Me.No_Backup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.No_Backup.Location = New System.Drawing.Point(420, 41)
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
        Me.ClientSize = New System.Drawing.Size(684, 363)
        Me.ControlBox = False
        Me.Controls.Add(Me.Corp_Setting)
        Me.Controls.Add(Me.No_Backup)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Backup_GroupBox)
        Me.Controls.Add(Me.Backup_Check)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Backup_Setup"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Backup Setup"
        Me.Backup_GroupBox.ResumeLayout(False)
        Me.Backup_GroupBox.PerformLayout()
        CType(Me.Backup_Copies, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Archive_Backup As System.Windows.Forms.CheckBox
    Friend WithEvents Backup_DrugDB As System.Windows.Forms.CheckBox
    Friend WithEvents Backup_GroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents Backup_Copies As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label194 As System.Windows.Forms.Label
    Friend WithEvents Pill_Photo_Backup As System.Windows.Forms.CheckBox
    Friend WithEvents Backup_Folder_Clear As System.Windows.Forms.Button
    Friend WithEvents Backup_Folder As System.Windows.Forms.TextBox
    Friend WithEvents Backup_Folder_Select As System.Windows.Forms.Button
    Friend WithEvents Label188 As System.Windows.Forms.Label
    Friend WithEvents Backup_Time As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label186 As System.Windows.Forms.Label
    Friend WithEvents Backup_Day As System.Windows.Forms.ComboBox
    Friend WithEvents Label130 As System.Windows.Forms.Label
    Friend WithEvents Backup_Frequency As System.Windows.Forms.ComboBox
    Friend WithEvents Backup_Check As System.Windows.Forms.CheckBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents No_Backup As System.Windows.Forms.CheckBox
    Friend WithEvents Corp_Setting As System.Windows.Forms.Label
End Class
