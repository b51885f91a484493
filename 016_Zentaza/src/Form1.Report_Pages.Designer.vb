Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart12()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Button23.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button23.Location = New System.Drawing.Point(601, 65)
        Me.Button23.Margin = New System.Windows.Forms.Padding(0)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(34, 23)
        Me.Button23.TabIndex = 93
        Me.Button23.TabStop = False
        Me.Button23.Text = "Aa"
        Me.Button23.UseVisualStyleBackColor = False
        '
        'DataGridView3
        '
        Me.DataGridView3.AllowUserToResizeColumns = False
        Me.DataGridView3.AllowUserToResizeRows = False
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn15})
        Me.DataGridView3.Location = New System.Drawing.Point(9, 44)
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.Size = New System.Drawing.Size(589, 149)
        Me.DataGridView3.TabIndex = 84
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn15.HeaderText = "Report Line"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Button24
        '
        Me.Button24.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button24.Location = New System.Drawing.Point(532, 15)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(66, 23)
        Me.Button24.TabIndex = 74
        Me.Button24.Text = "Clear"
        Me.Button24.UseVisualStyleBackColor = False
        '
        'Label209
        '
        Me.Label209.AutoSize = True
        Me.Label209.Location = New System.Drawing.Point(6, 20)
        Me.Label209.Name = "Label209"
        Me.Label209.Size = New System.Drawing.Size(42, 13)
        Me.Label209.TabIndex = 82
        Me.Label209.Text = "Image :"
        '
        'TextBox58
        '
        Me.TextBox58.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TextBox58.Enabled = False
        Me.TextBox58.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox58.ForeColor = System.Drawing.Color.BlanchedAlmond
        Me.TextBox58.Location = New System.Drawing.Point(49, 15)
        Me.TextBox58.Name = "TextBox58"
        Me.TextBox58.Size = New System.Drawing.Size(442, 21)
        Me.TextBox58.TabIndex = 81
        '
        'Button25
        '
        Me.Button25.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button25.Location = New System.Drawing.Point(497, 15)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(29, 23)
        Me.Button25.TabIndex = 83
        Me.Button25.TabStop = False
        Me.Button25.Text = "..."
        Me.Button25.UseVisualStyleBackColor = False
        '
        'Button26
        '
        Me.Button26.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button26.Location = New System.Drawing.Point(658, 10)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(94, 23)
        Me.Button26.TabIndex = 77
        Me.Button26.Text = "Show Preview"
        Me.Button26.UseVisualStyleBackColor = False
        '
        'TabPage68
        '
        Me.TabPage68.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage68.Controls.Add(Me.TabControl14)
        Me.TabPage68.Controls.Add(Me.Button33)
        Me.TabPage68.Location = New System.Drawing.Point(4, 22)
        Me.TabPage68.Name = "TabPage68"
        Me.TabPage68.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage68.Size = New System.Drawing.Size(758, 351)
        Me.TabPage68.TabIndex = 1
        Me.TabPage68.Text = "Profile Report"
        '
        'TabControl14
        '
        Me.TabControl14.Controls.Add(Me.TabPage69)
        Me.TabControl14.Controls.Add(Me.TabPage70)
        Me.TabControl14.Controls.Add(Me.TabPage71)
        Me.TabControl14.Location = New System.Drawing.Point(6, 6)
        Me.TabControl14.Name = "TabControl14"
        Me.TabControl14.SelectedIndex = 0
        Me.TabControl14.Size = New System.Drawing.Size(637, 242)
        Me.TabControl14.TabIndex = 80
        '
        'TabPage69
        '
        Me.TabPage69.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage69.Controls.Add(Me.CheckBox14)
        Me.TabPage69.Controls.Add(Me.CheckBox15)
        Me.TabPage69.Controls.Add(Me.CheckBox16)
        Me.TabPage69.Location = New System.Drawing.Point(4, 22)
        Me.TabPage69.Name = "TabPage69"
        Me.TabPage69.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage69.Size = New System.Drawing.Size(629, 216)
        Me.TabPage69.TabIndex = 5
        Me.TabPage69.Text = "Report Options"
        '
        'CheckBox14
        '
        Me.CheckBox14.AutoSize = True
        Me.CheckBox14.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.CheckBox14.Location = New System.Drawing.Point(6, 29)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.Size = New System.Drawing.Size(183, 17)
        Me.CheckBox14.TabIndex = 18
        Me.CheckBox14.Text = "Print Signoff Section on the Right"
        Me.CheckBox14.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.CheckBox14.UseVisualStyleBackColor = True
        '
        'CheckBox15
        '
        Me.CheckBox15.AutoSize = True
        Me.CheckBox15.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.CheckBox15.Location = New System.Drawing.Point(6, 6)
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.Size = New System.Drawing.Size(142, 17)
        Me.CheckBox15.TabIndex = 17
        Me.CheckBox15.Text = "Print ALL meds available"
        Me.CheckBox15.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.CheckBox15.UseVisualStyleBackColor = True
        '
        'CheckBox16
        '
        Me.CheckBox16.AutoSize = True
        Me.CheckBox16.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.CheckBox16.Location = New System.Drawing.Point(215, 6)
        Me.CheckBox16.Name = "CheckBox16"
        Me.CheckBox16.Size = New System.Drawing.Size(171, 17)
        Me.CheckBox16.TabIndex = 16
        Me.CheckBox16.Text = "Automatically Print After Labels"
        Me.CheckBox16.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.CheckBox16.UseVisualStyleBackColor = True
        '
        'TabPage70
        '
        Me.TabPage70.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage70.Controls.Add(Me.Button27)
        Me.TabPage70.Controls.Add(Me.DataGridView4)
        Me.TabPage70.Controls.Add(Me.Button28)
        Me.TabPage70.Controls.Add(Me.Label210)
        Me.TabPage70.Controls.Add(Me.TextBox59)
        Me.TabPage70.Controls.Add(Me.Button29)
        Me.TabPage70.Location = New System.Drawing.Point(4, 22)
        Me.TabPage70.Name = "TabPage70"
        Me.TabPage70.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage70.Size = New System.Drawing.Size(629, 216)
        Me.TabPage70.TabIndex = 0
        Me.TabPage70.Text = "Top Section"
        '
        'Button27
        '
        Me.Button27.BackColor = System.Drawing.Color.LightGray
        Me.Button27.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button27.Location = New System.Drawing.Point(585, 74)
        Me.Button27.Margin = New System.Windows.Forms.Padding(0)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(34, 23)
        Me.Button27.TabIndex = 90
        Me.Button27.TabStop = False
        Me.Button27.Text = "Aa"
        Me.Button27.UseVisualStyleBackColor = False
        '
        'DataGridView4
        '
        Me.DataGridView4.AllowUserToResizeColumns = False
        Me.DataGridView4.AllowUserToResizeRows = False
        Me.DataGridView4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView4.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn16})
        Me.DataGridView4.Location = New System.Drawing.Point(8, 51)
        Me.DataGridView4.Name = "DataGridView4"
        Me.DataGridView4.Size = New System.Drawing.Size(574, 149)
        Me.DataGridView4.TabIndex = 75
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn16.HeaderText = "Report Line"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Button28
        '
        Me.Button28.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button28.Location = New System.Drawing.Point(516, 14)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(66, 23)
        Me.Button28.TabIndex = 25
        Me.Button28.Text = "Clear"
        Me.Button28.UseVisualStyleBackColor = False
        '
        'Label210
        '
        Me.Label210.AutoSize = True
        Me.Label210.Location = New System.Drawing.Point(5, 19)
        Me.Label210.Name = "Label210"
        Me.Label210.Size = New System.Drawing.Size(42, 13)
        Me.Label210.TabIndex = 72
        Me.Label210.Text = "Image :"
        '
        'TextBox59
        '
        Me.TextBox59.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TextBox59.Enabled = False
        Me.TextBox59.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox59.ForeColor = System.Drawing.Color.BlanchedAlmond
        Me.TextBox59.Location = New System.Drawing.Point(48, 14)
        Me.TextBox59.Name = "TextBox59"
        Me.TextBox59.Size = New System.Drawing.Size(427, 21)
        Me.TextBox59.TabIndex = 71
        '
        'Button29
        '
        Me.Button29.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button29.Location = New System.Drawing.Point(481, 14)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(29, 23)
        Me.Button29.TabIndex = 73
        Me.Button29.TabStop = False
        Me.Button29.Text = "..."
        Me.Button29.UseVisualStyleBackColor = False
        '
        'TabPage71
        '
        Me.TabPage71.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage71.Controls.Add(Me.Button30)
        Me.TabPage71.Controls.Add(Me.DataGridView5)
        Me.TabPage71.Controls.Add(Me.Button31)
        Me.TabPage71.Controls.Add(Me.Label211)
        Me.TabPage71.Controls.Add(Me.TextBox60)
        Me.TabPage71.Controls.Add(Me.Button32)
        Me.TabPage71.Location = New System.Drawing.Point(4, 22)
        Me.TabPage71.Name = "TabPage71"
        Me.TabPage71.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage71.Size = New System.Drawing.Size(629, 216)
        Me.TabPage71.TabIndex = 4
        Me.TabPage71.Text = "Bottom Section"
        '
        'Button30
        '
        Me.Button30.BackColor = System.Drawing.Color.LightGray
        Me.Button30.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button30.Location = New System.Drawing.Point(592, 67)
        Me.Button30.Margin = New System.Windows.Forms.Padding(0)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(34, 23)
        Me.Button30.TabIndex = 90
        Me.Button30.TabStop = False
        Me.Button30.Text = "Aa"
        Me.Button30.UseVisualStyleBackColor = False
        '
        'DataGridView5
        '
        Me.DataGridView5.AllowUserToResizeColumns = False
        Me.DataGridView5.AllowUserToResizeRows = False
        Me.DataGridView5.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView5.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn17})
        Me.DataGridView5.Location = New System.Drawing.Point(9, 44)
        Me.DataGridView5.Name = "DataGridView5"
        Me.DataGridView5.Size = New System.Drawing.Size(580, 149)
        Me.DataGridView5.TabIndex = 84
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn17.HeaderText = "Report Line"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn17.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Button31
        '
        Me.Button31.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button31.Location = New System.Drawing.Point(523, 15)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(66, 23)
        Me.Button31.TabIndex = 74
        Me.Button31.Text = "Clear"
        Me.Button31.UseVisualStyleBackColor = False
        '
        'Label211
        '
        Me.Label211.AutoSize = True
        Me.Label211.Location = New System.Drawing.Point(5, 19)
        Me.Label211.Name = "Label211"
        Me.Label211.Size = New System.Drawing.Size(42, 13)
        Me.Label211.TabIndex = 82
        Me.Label211.Text = "Image :"
        '
        'TextBox60
        '
        Me.TextBox60.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TextBox60.Enabled = False
        Me.TextBox60.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox60.ForeColor = System.Drawing.Color.BlanchedAlmond
        Me.TextBox60.Location = New System.Drawing.Point(49, 15)
        Me.TextBox60.Name = "TextBox60"
        Me.TextBox60.Size = New System.Drawing.Size(433, 21)
        Me.TextBox60.TabIndex = 81
        '
        'Button32
        '
        Me.Button32.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button32.Location = New System.Drawing.Point(488, 15)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(29, 23)
        Me.Button32.TabIndex = 83
        Me.Button32.TabStop = False
        Me.Button32.Text = "..."
        Me.Button32.UseVisualStyleBackColor = False
        '
        'Button33
        '
        Me.Button33.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button33.Location = New System.Drawing.Point(658, 28)
        Me.Button33.Name = "Button33"
        Me.Button33.Size = New System.Drawing.Size(94, 23)
        Me.Button33.TabIndex = 78
        Me.Button33.Text = "Show Preview"
        Me.Button33.UseVisualStyleBackColor = False
        '
        'TabPage72
        '
        Me.TabPage72.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage72.Controls.Add(Me.TabControl15)
        Me.TabPage72.Controls.Add(Me.Button41)
        Me.TabPage72.Location = New System.Drawing.Point(4, 22)
        Me.TabPage72.Name = "TabPage72"
        Me.TabPage72.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage72.Size = New System.Drawing.Size(758, 351)
        Me.TabPage72.TabIndex = 2
        Me.TabPage72.Text = "RxList Report"
        '
        'TabControl15
        '
        Me.TabControl15.Controls.Add(Me.TabPage73)
        Me.TabControl15.Controls.Add(Me.TabPage74)
        Me.TabControl15.Controls.Add(Me.TabPage75)
        Me.TabControl15.Controls.Add(Me.TabPage76)
        Me.TabControl15.Location = New System.Drawing.Point(6, 6)
        Me.TabControl15.Name = "TabControl15"
        Me.TabControl15.SelectedIndex = 0
        Me.TabControl15.Size = New System.Drawing.Size(646, 242)
        Me.TabControl15.TabIndex = 80
        '
        'TabPage73
        '
        Me.TabPage73.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage73.Controls.Add(Me.CheckBox17)
        Me.TabPage73.Controls.Add(Me.CheckBox18)
        Me.TabPage73.Controls.Add(Me.CheckBox19)
        Me.TabPage73.Controls.Add(Me.PictureBox2)
        Me.TabPage73.Controls.Add(Me.CheckBox20)
        Me.TabPage73.Controls.Add(Me.PictureBox3)
        Me.TabPage73.Controls.Add(Me.CheckBox21)
        Me.TabPage73.Controls.Add(Me.PictureBox4)
        Me.TabPage73.Controls.Add(Me.PictureBox5)
        Me.TabPage73.Controls.Add(Me.PictureBox6)
        Me.TabPage73.Controls.Add(Me.PictureBox7)
        Me.TabPage73.Controls.Add(Me.CheckBox22)
        Me.TabPage73.Controls.Add(Me.CheckBox23)
        Me.TabPage73.Controls.Add(Me.CheckBox24)
        Me.TabPage73.Controls.Add(Me.CheckBox25)
        Me.TabPage73.Controls.Add(Me.CheckBox26)
        Me.TabPage73.Location = New System.Drawing.Point(4, 22)
        Me.TabPage73.Name = "TabPage73"
        Me.TabPage73.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage73.Size = New System.Drawing.Size(638, 216)
        Me.TabPage73.TabIndex = 5
        Me.TabPage73.Text = "Header Options"
        '
        'CheckBox17
        '
        Me.CheckBox17.AutoSize = True
        Me.CheckBox17.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.CheckBox17.Location = New System.Drawing.Point(6, 136)
        Me.CheckBox17.Name = "CheckBox17"
        Me.CheckBox17.Size = New System.Drawing.Size(127, 17)
        Me.CheckBox17.TabIndex = 59
        Me.CheckBox17.Text = "Print Patient Location"
        Me.CheckBox17.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.CheckBox17.UseVisualStyleBackColor = True
        '
        'CheckBox18
        '
        Me.CheckBox18.AutoSize = True
        Me.CheckBox18.Location = New System.Drawing.Point(293, 112)
        Me.CheckBox18.Name = "CheckBox18"
        Me.CheckBox18.Size = New System.Drawing.Size(107, 17)
        Me.CheckBox18.TabIndex = 58
        Me.CheckBox18.Text = "Print Patient ID #"
        Me.CheckBox18.UseVisualStyleBackColor = True
        '
        'CheckBox19
        '
        Me.CheckBox19.AutoSize = True
        Me.CheckBox19.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.CheckBox19.Location = New System.Drawing.Point(6, 113)
        Me.CheckBox19.Name = "CheckBox19"
        Me.CheckBox19.Size = New System.Drawing.Size(89, 17)
        Me.CheckBox19.TabIndex = 57
        Me.CheckBox19.Text = "Print Allergies"
        Me.CheckBox19.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.CheckBox19.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.FloralWhite
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox2.ErrorImage = Nothing
        Me.PictureBox2.Image = My.Resources.Resources.info
        Me.PictureBox2.InitialImage = Nothing
        Me.PictureBox2.Location = New System.Drawing.Point(231, 90)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 56
        Me.PictureBox2.TabStop = False
        '
        'CheckBox20
        '
        Me.CheckBox20.AutoSize = True
        Me.CheckBox20.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.CheckBox20.Location = New System.Drawing.Point(6, 90)
        Me.CheckBox20.Name = "CheckBox20"
        Me.CheckBox20.Size = New System.Drawing.Size(138, 17)
        Me.CheckBox20.TabIndex = 55
        Me.CheckBox20.Text = "Print Pharmacy Address"
        Me.CheckBox20.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.CheckBox20.UseVisualStyleBackColor = True
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.FloralWhite
        Me.PictureBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox3.ErrorImage = Nothing
        Me.PictureBox3.Image = My.Resources.Resources.info
        Me.PictureBox3.InitialImage = Nothing
        Me.PictureBox3.Location = New System.Drawing.Point(470, 90)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 54
        Me.PictureBox3.TabStop = False
        '
        'CheckBox21
        '
        Me.CheckBox21.AutoSize = True
        Me.CheckBox21.Location = New System.Drawing.Point(293, 89)
        Me.CheckBox21.Name = "CheckBox21"
        Me.CheckBox21.Size = New System.Drawing.Size(121, 17)
        Me.CheckBox21.TabIndex = 53
        Me.CheckBox21.Text = "Print Patient Gender"
        Me.CheckBox21.UseVisualStyleBackColor = True
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.FloralWhite
        Me.PictureBox4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox4.ErrorImage = Nothing
        Me.PictureBox4.Image = My.Resources.Resources.info
        Me.PictureBox4.InitialImage = Nothing
        Me.PictureBox4.Location = New System.Drawing.Point(231, 66)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 50
        Me.PictureBox4.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.FloralWhite
        Me.PictureBox5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox5.ErrorImage = Nothing
        Me.PictureBox5.Image = My.Resources.Resources.info
        Me.PictureBox5.InitialImage = Nothing
        Me.PictureBox5.Location = New System.Drawing.Point(470, 41)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox5.TabIndex = 52
        Me.PictureBox5.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.Color.FloralWhite
        Me.PictureBox6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox6.ErrorImage = Nothing
        Me.PictureBox6.Image = My.Resources.Resources.info
        Me.PictureBox6.InitialImage = Nothing
        Me.PictureBox6.Location = New System.Drawing.Point(470, 64)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox6.TabIndex = 49
        Me.PictureBox6.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.BackColor = System.Drawing.Color.FloralWhite
        Me.PictureBox7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox7.ErrorImage = Nothing
        Me.PictureBox7.Image = My.Resources.Resources.info
        Me.PictureBox7.InitialImage = Nothing
        Me.PictureBox7.Location = New System.Drawing.Point(231, 42)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox7.TabIndex = 51
        Me.PictureBox7.TabStop = False
        '
        'CheckBox22
        '
        Me.CheckBox22.AutoSize = True
        Me.CheckBox22.Location = New System.Drawing.Point(6, 65)
        Me.CheckBox22.Name = "CheckBox22"
        Me.CheckBox22.Size = New System.Drawing.Size(103, 17)
        Me.CheckBox22.TabIndex = 47
        Me.CheckBox22.Text = "Print Facility Info"
        Me.CheckBox22.UseVisualStyleBackColor = True
        '
        'CheckBox23
        '
        Me.CheckBox23.AutoSize = True
        Me.CheckBox23.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.CheckBox23.Location = New System.Drawing.Point(293, 65)
        Me.CheckBox23.Name = "CheckBox23"
        Me.CheckBox23.Size = New System.Drawing.Size(133, 17)
        Me.CheckBox23.TabIndex = 48
        Me.CheckBox23.Text = "Print Patient Birth Date"
        Me.CheckBox23.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.CheckBox23.UseVisualStyleBackColor = True
        '
        'CheckBox24
        '
        Me.CheckBox24.AutoSize = True
        Me.CheckBox24.Location = New System.Drawing.Point(293, 41)
        Me.CheckBox24.Name = "CheckBox24"
        Me.CheckBox24.Size = New System.Drawing.Size(124, 17)
        Me.CheckBox24.TabIndex = 45
        Me.CheckBox24.Text = "Print Patient Address"
        Me.CheckBox24.UseVisualStyleBackColor = True
        '
        'CheckBox25
        '
        Me.CheckBox25.AutoSize = True
        Me.CheckBox25.Location = New System.Drawing.Point(6, 42)
        Me.CheckBox25.Name = "CheckBox25"
        Me.CheckBox25.Size = New System.Drawing.Size(216, 17)
        Me.CheckBox25.TabIndex = 46
        Me.CheckBox25.Text = "Print Patient Photo in Header if available"
        Me.CheckBox25.UseVisualStyleBackColor = True
        '
        'CheckBox26
        '
        Me.CheckBox26.AutoSize = True
        Me.CheckBox26.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.CheckBox26.Location = New System.Drawing.Point(6, 19)
        Me.CheckBox26.Name = "CheckBox26"
        Me.CheckBox26.Size = New System.Drawing.Size(171, 17)
        Me.CheckBox26.TabIndex = 16
        Me.CheckBox26.Text = "Automatically Print After Labels"
        Me.CheckBox26.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.CheckBox26.UseVisualStyleBackColor = True
        '
        'TabPage74
        '
        Me.TabPage74.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage74.Controls.Add(Me.CheckBox27)
        Me.TabPage74.Controls.Add(Me.ComboBox6)
        Me.TabPage74.Controls.Add(Me.Label212)
        Me.TabPage74.Controls.Add(Me.CheckBox28)
        Me.TabPage74.Controls.Add(Me.CheckBox29)
        Me.TabPage74.Controls.Add(Me.CheckBox30)
        Me.TabPage74.Controls.Add(Me.CheckBox31)
        Me.TabPage74.Controls.Add(Me.Button34)
        Me.TabPage74.Controls.Add(Me.CheckBox32)
        Me.TabPage74.Location = New System.Drawing.Point(4, 22)
        Me.TabPage74.Name = "TabPage74"
        Me.TabPage74.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage74.Size = New System.Drawing.Size(638, 216)
        Me.TabPage74.TabIndex = 6
        Me.TabPage74.Text = "Body Options"
        '
        'CheckBox27
        '
        Me.CheckBox27.AutoSize = True
        Me.CheckBox27.Location = New System.Drawing.Point(32, 86)
        Me.CheckBox27.Name = "CheckBox27"
        Me.CheckBox27.Size = New System.Drawing.Size(154, 17)
        Me.CheckBox27.TabIndex = 98
        Me.CheckBox27.Text = "Print Med Batch and Expiry"
        Me.CheckBox27.UseVisualStyleBackColor = True
        '
        'ComboBox6
        '
        Me.ComboBox6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.Items.AddRange(New Object() {"None (Default)", "Rx Number", "Drug Name", "NDC Number", "Intake Times"})
        Me.ComboBox6.Location = New System.Drawing.Point(458, 22)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(124, 21)
        Me.ComboBox6.TabIndex = 96
        '
        'Label212
        '
        Me.Label212.AutoSize = True
        Me.Label212.Location = New System.Drawing.Point(316, 25)
        Me.Label212.Name = "Label212"
        Me.Label212.Size = New System.Drawing.Size(139, 13)
        Me.Label212.TabIndex = 97
        Me.Label212.Text = "Medication Sort Sequence :"
        '
        'CheckBox28
        '
        Me.CheckBox28.AutoSize = True
        Me.CheckBox28.Location = New System.Drawing.Point(170, 22)
        Me.CheckBox28.Name = "CheckBox28"
        Me.CheckBox28.Size = New System.Drawing.Size(117, 17)
        Me.CheckBox28.TabIndex = 95
        Me.CheckBox28.Text = "Include Treatments"
        Me.CheckBox28.UseVisualStyleBackColor = True
        '
        'CheckBox29
        '
        Me.CheckBox29.AutoSize = True
        Me.CheckBox29.Location = New System.Drawing.Point(32, 22)
        Me.CheckBox29.Name = "CheckBox29"
        Me.CheckBox29.Size = New System.Drawing.Size(98, 17)
        Me.CheckBox29.TabIndex = 94
        Me.CheckBox29.Text = "Print ALL Meds"
        Me.CheckBox29.UseVisualStyleBackColor = True
        '
        'CheckBox30
        '
        Me.CheckBox30.AutoSize = True
        Me.CheckBox30.Location = New System.Drawing.Point(32, 64)
        Me.CheckBox30.Name = "CheckBox30"
        Me.CheckBox30.Size = New System.Drawing.Size(73, 17)
        Me.CheckBox30.TabIndex = 93
        Me.CheckBox30.Text = "Print NDC"
        Me.CheckBox30.UseVisualStyleBackColor = True
        '
        'CheckBox31
        '
        Me.CheckBox31.AutoSize = True
        Me.CheckBox31.Location = New System.Drawing.Point(32, 43)
        Me.CheckBox31.Name = "CheckBox31"
        Me.CheckBox31.Size = New System.Drawing.Size(127, 17)
        Me.CheckBox31.TabIndex = 92
        Me.CheckBox31.Text = "Print Main Indications"
        Me.CheckBox31.UseVisualStyleBackColor = True
        '
        'Button34
        '
        Me.Button34.BackColor = System.Drawing.Color.LightGray
        Me.Button34.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button34.Location = New System.Drawing.Point(131, 105)
        Me.Button34.Margin = New System.Windows.Forms.Padding(0)
        Me.Button34.Name = "Button34"
        Me.Button34.Size = New System.Drawing.Size(94, 23)
        Me.Button34.TabIndex = 91
        Me.Button34.TabStop = False
        Me.Button34.Text = "Font"
        Me.Button34.UseVisualStyleBackColor = False
        '
        'CheckBox32
        '
        Me.CheckBox32.AutoSize = True
        Me.CheckBox32.Location = New System.Drawing.Point(32, 109)
        Me.CheckBox32.Name = "CheckBox32"
        Me.CheckBox32.Size = New System.Drawing.Size(80, 17)
        Me.CheckBox32.TabIndex = 90
        Me.CheckBox32.Text = "Print Rx No"
        Me.CheckBox32.UseVisualStyleBackColor = True
        '
        'TabPage75
        '
        Me.TabPage75.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage75.Controls.Add(Me.Button35)
        Me.TabPage75.Controls.Add(Me.DataGridView6)
        Me.TabPage75.Controls.Add(Me.Button36)
        Me.TabPage75.Controls.Add(Me.Label213)
        Me.TabPage75.Controls.Add(Me.TextBox61)
        Me.TabPage75.Controls.Add(Me.Button37)
        Me.TabPage75.Location = New System.Drawing.Point(4, 22)
        Me.TabPage75.Name = "TabPage75"
        Me.TabPage75.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage75.Size = New System.Drawing.Size(638, 216)
        Me.TabPage75.TabIndex = 0
        Me.TabPage75.Text = "Top Section"
        Me.TabPage75.UseVisualStyleBackColor = True
        '
        'Button35
        '
        Me.Button35.BackColor = System.Drawing.Color.LightGray
        Me.Button35.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button35.Location = New System.Drawing.Point(591, 76)
        Me.Button35.Margin = New System.Windows.Forms.Padding(0)
        Me.Button35.Name = "Button35"
        Me.Button35.Size = New System.Drawing.Size(38, 23)
        Me.Button35.TabIndex = 91
        Me.Button35.TabStop = False
        Me.Button35.Text = "Aa"
        Me.Button35.UseVisualStyleBackColor = False
        '
        'DataGridView6
        '
        Me.DataGridView6.AllowUserToResizeColumns = False
        Me.DataGridView6.AllowUserToResizeRows = False
        Me.DataGridView6.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView6.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn18})
        Me.DataGridView6.Location = New System.Drawing.Point(8, 53)
        Me.DataGridView6.MultiSelect = False
        Me.DataGridView6.Name = "DataGridView6"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView6.RowHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridView6.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView6.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView6.Size = New System.Drawing.Size(581, 149)
        Me.DataGridView6.TabIndex = 75
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn18.HeaderText = "Report Line"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn18.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Button36
        '
        Me.Button36.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button36.Location = New System.Drawing.Point(523, 14)
        Me.Button36.Name = "Button36"
        Me.Button36.Size = New System.Drawing.Size(66, 23)
        Me.Button36.TabIndex = 25
        Me.Button36.Text = "Clear"
        Me.Button36.UseVisualStyleBackColor = False
        '
        'Label213
        '
        Me.Label213.AutoSize = True
        Me.Label213.Location = New System.Drawing.Point(5, 19)
        Me.Label213.Name = "Label213"
        Me.Label213.Size = New System.Drawing.Size(42, 13)
        Me.Label213.TabIndex = 72
        Me.Label213.Text = "Image :"
        '
        'TextBox61
        '
        Me.TextBox61.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TextBox61.Enabled = False
        Me.TextBox61.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox61.ForeColor = System.Drawing.Color.BlanchedAlmond
        Me.TextBox61.Location = New System.Drawing.Point(48, 14)
        Me.TextBox61.Name = "TextBox61"
        Me.TextBox61.Size = New System.Drawing.Size(436, 21)
        Me.TextBox61.TabIndex = 71
        '
        'Button37
        '
        Me.Button37.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button37.Location = New System.Drawing.Point(490, 14)
        Me.Button37.Name = "Button37"
        Me.Button37.Size = New System.Drawing.Size(29, 23)
        Me.Button37.TabIndex = 73
        Me.Button37.TabStop = False
        Me.Button37.Text = "..."
        Me.Button37.UseVisualStyleBackColor = False
        '
        'TabPage76
        '
        Me.TabPage76.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage76.Controls.Add(Me.Button38)
        Me.TabPage76.Controls.Add(Me.DataGridView7)
        Me.TabPage76.Controls.Add(Me.Button39)
        Me.TabPage76.Controls.Add(Me.Label214)
        Me.TabPage76.Controls.Add(Me.TextBox62)
        Me.TabPage76.Controls.Add(Me.Button40)
        Me.TabPage76.Location = New System.Drawing.Point(4, 22)
        Me.TabPage76.Name = "TabPage76"
        Me.TabPage76.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage76.Size = New System.Drawing.Size(638, 216)
        Me.TabPage76.TabIndex = 4
        Me.TabPage76.Text = "Bottom Section"
        Me.TabPage76.UseVisualStyleBackColor = True
        '
        'Button38
        '
        Me.Button38.BackColor = System.Drawing.Color.LightGray
        Me.Button38.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button38.Location = New System.Drawing.Point(591, 66)
        Me.Button38.Margin = New System.Windows.Forms.Padding(0)
        Me.Button38.Name = "Button38"
        Me.Button38.Size = New System.Drawing.Size(34, 23)
        Me.Button38.TabIndex = 91
        Me.Button38.TabStop = False
        Me.Button38.Text = "Aa"
        Me.Button38.UseVisualStyleBackColor = False
        '
        'DataGridView7
        '
        Me.DataGridView7.AllowUserToResizeColumns = False
        Me.DataGridView7.AllowUserToResizeRows = False
        Me.DataGridView7.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView7.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn19})
        Me.DataGridView7.Location = New System.Drawing.Point(9, 44)
        Me.DataGridView7.Name = "DataGridView7"
        Me.DataGridView7.Size = New System.Drawing.Size(580, 166)
        Me.DataGridView7.TabIndex = 84
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn19.HeaderText = "Report Line"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn19.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Button39
        '
        Me.Button39.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button39.Location = New System.Drawing.Point(524, 13)
        Me.Button39.Name = "Button39"
        Me.Button39.Size = New System.Drawing.Size(66, 23)
        Me.Button39.TabIndex = 74
        Me.Button39.Text = "Clear"
        Me.Button39.UseVisualStyleBackColor = False
        '
        'Label214
        '
        Me.Label214.AutoSize = True
        Me.Label214.Location = New System.Drawing.Point(6, 20)
        Me.Label214.Name = "Label214"
        Me.Label214.Size = New System.Drawing.Size(42, 13)
        Me.Label214.TabIndex = 82
        Me.Label214.Text = "Image :"
        '
        'TextBox62
        '
        Me.TextBox62.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TextBox62.Enabled = False
        Me.TextBox62.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox62.ForeColor = System.Drawing.Color.BlanchedAlmond
        Me.TextBox62.Location = New System.Drawing.Point(49, 14)
        Me.TextBox62.Name = "TextBox62"
        Me.TextBox62.Size = New System.Drawing.Size(434, 21)
        Me.TextBox62.TabIndex = 81
        '
        'Button40
        '
        Me.Button40.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button40.Location = New System.Drawing.Point(489, 13)
        Me.Button40.Name = "Button40"
        Me.Button40.Size = New System.Drawing.Size(29, 23)
        Me.Button40.TabIndex = 83
        Me.Button40.TabStop = False
        Me.Button40.Text = "..."
        Me.Button40.UseVisualStyleBackColor = False
        '
        'Button41
        '
        Me.Button41.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button41.Location = New System.Drawing.Point(658, 28)
        Me.Button41.Name = "Button41"
        Me.Button41.Size = New System.Drawing.Size(94, 23)
        Me.Button41.TabIndex = 79
        Me.Button41.Text = "Show Preview"
        Me.Button41.UseVisualStyleBackColor = False
        '
        'TabPage77
        '
        Me.TabPage77.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage77.Controls.Add(Me.TabControl16)
        Me.TabPage77.Controls.Add(Me.Button48)
        Me.TabPage77.Location = New System.Drawing.Point(4, 22)
        Me.TabPage77.Name = "TabPage77"
        Me.TabPage77.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage77.Size = New System.Drawing.Size(758, 351)
        Me.TabPage77.TabIndex = 3
        Me.TabPage77.Text = "Med Delivery ChkList"
        '
        'TabControl16
        '
        Me.TabControl16.Controls.Add(Me.TabPage78)
        Me.TabControl16.Controls.Add(Me.TabPage79)
        Me.TabControl16.Controls.Add(Me.TabPage80)
        Me.TabControl16.Location = New System.Drawing.Point(6, 6)
        Me.TabControl16.Name = "TabControl16"
        Me.TabControl16.SelectedIndex = 0
        Me.TabControl16.Size = New System.Drawing.Size(637, 242)
        Me.TabControl16.TabIndex = 80
        '
        'TabPage78
        '
        Me.TabPage78.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage78.Controls.Add(Me.CheckBox33)
        Me.TabPage78.Controls.Add(Me.CheckBox34)
        Me.TabPage78.Controls.Add(Me.CheckBox35)
        Me.TabPage78.Location = New System.Drawing.Point(4, 22)
        Me.TabPage78.Name = "TabPage78"
        Me.TabPage78.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage78.Size = New System.Drawing.Size(629, 216)
        Me.TabPage78.TabIndex = 5
        Me.TabPage78.Text = "Report Options"
        '
        'CheckBox33
        '
        Me.CheckBox33.AutoSize = True
        Me.CheckBox33.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.CheckBox33.Location = New System.Drawing.Point(254, 15)
        Me.CheckBox33.Name = "CheckBox33"
        Me.CheckBox33.Size = New System.Drawing.Size(118, 17)
        Me.CheckBox33.TabIndex = 80
        Me.CheckBox33.Text = "Print Patient Adress"
        Me.CheckBox33.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.CheckBox33.UseVisualStyleBackColor = True
        '
        'CheckBox34
        '
        Me.CheckBox34.AutoSize = True
        Me.CheckBox34.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.CheckBox34.Location = New System.Drawing.Point(6, 38)
        Me.CheckBox34.Name = "CheckBox34"
        Me.CheckBox34.Size = New System.Drawing.Size(154, 17)
        Me.CheckBox34.TabIndex = 79
        Me.CheckBox34.Text = "Split page for Every Patient"
        Me.CheckBox34.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.CheckBox34.UseVisualStyleBackColor = True
        '
        'CheckBox35
        '
        Me.CheckBox35.AutoSize = True
        Me.CheckBox35.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.CheckBox35.Location = New System.Drawing.Point(6, 15)
        Me.CheckBox35.Name = "CheckBox35"
        Me.CheckBox35.Size = New System.Drawing.Size(171, 17)
        Me.CheckBox35.TabIndex = 16
        Me.CheckBox35.Text = "Automatically Print After Labels"
        Me.CheckBox35.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.CheckBox35.UseVisualStyleBackColor = True
        '
        'TabPage79
        '
        Me.TabPage79.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage79.Controls.Add(Me.Button42)
        Me.TabPage79.Controls.Add(Me.DataGridView8)
        Me.TabPage79.Controls.Add(Me.Button43)
        Me.TabPage79.Controls.Add(Me.Label215)
        Me.TabPage79.Controls.Add(Me.TextBox63)
        Me.TabPage79.Controls.Add(Me.Button44)
        Me.TabPage79.Location = New System.Drawing.Point(4, 22)
        Me.TabPage79.Name = "TabPage79"
        Me.TabPage79.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage79.Size = New System.Drawing.Size(629, 216)
        Me.TabPage79.TabIndex = 0
        Me.TabPage79.Text = "Top Section"
        '
        'Button42
        '
        Me.Button42.BackColor = System.Drawing.Color.LightGray
        Me.Button42.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button42.Location = New System.Drawing.Point(592, 76)
        Me.Button42.Margin = New System.Windows.Forms.Padding(0)
        Me.Button42.Name = "Button42"
        Me.Button42.Size = New System.Drawing.Size(34, 23)
        Me.Button42.TabIndex = 92
        Me.Button42.TabStop = False
        Me.Button42.Text = "Aa"
        Me.Button42.UseVisualStyleBackColor = False
        '
        'DataGridView8
        '
        Me.DataGridView8.AllowUserToResizeColumns = False
        Me.DataGridView8.AllowUserToResizeRows = False
        Me.DataGridView8.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView8.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn20})
        Me.DataGridView8.Location = New System.Drawing.Point(8, 53)
        Me.DataGridView8.Name = "DataGridView8"
        Me.DataGridView8.Size = New System.Drawing.Size(581, 149)
        Me.DataGridView8.TabIndex = 75
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn20.HeaderText = "Report Line"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn20.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Button43
        '
        Me.Button43.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button43.Location = New System.Drawing.Point(523, 19)
        Me.Button43.Name = "Button43"
        Me.Button43.Size = New System.Drawing.Size(66, 23)
        Me.Button43.TabIndex = 25
        Me.Button43.Text = "Clear"
        Me.Button43.UseVisualStyleBackColor = False
        '
        'Label215
        '
        Me.Label215.AutoSize = True
        Me.Label215.Location = New System.Drawing.Point(6, 23)
        Me.Label215.Name = "Label215"
        Me.Label215.Size = New System.Drawing.Size(42, 13)
        Me.Label215.TabIndex = 72
        Me.Label215.Text = "Image :"
        '
        'TextBox63
        '
        Me.TextBox63.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TextBox63.Enabled = False
        Me.TextBox63.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox63.ForeColor = System.Drawing.Color.BlanchedAlmond
        Me.TextBox63.Location = New System.Drawing.Point(53, 19)
        Me.TextBox63.Name = "TextBox63"
        Me.TextBox63.Size = New System.Drawing.Size(429, 21)
        Me.TextBox63.TabIndex = 71
        '
        'Button44
        '
        Me.Button44.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button44.Location = New System.Drawing.Point(488, 19)
        Me.Button44.Name = "Button44"
        Me.Button44.Size = New System.Drawing.Size(29, 23)
        Me.Button44.TabIndex = 73
        Me.Button44.TabStop = False
        Me.Button44.Text = "..."
        Me.Button44.UseVisualStyleBackColor = False
        '
        'TabPage80
        '
        Me.TabPage80.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage80.Controls.Add(Me.Button45)
        Me.TabPage80.Controls.Add(Me.DataGridView9)
        Me.TabPage80.Controls.Add(Me.Button46)
        Me.TabPage80.Controls.Add(Me.Label216)
        Me.TabPage80.Controls.Add(Me.TextBox64)
        Me.TabPage80.Controls.Add(Me.Button47)
        Me.TabPage80.Location = New System.Drawing.Point(4, 22)
        Me.TabPage80.Name = "TabPage80"
        Me.TabPage80.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage80.Size = New System.Drawing.Size(629, 216)
        Me.TabPage80.TabIndex = 4
        Me.TabPage80.Text = "Bottom Section"
        '
        'Button45
        '
        Me.Button45.BackColor = System.Drawing.Color.LightGray
        Me.Button45.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button45.Location = New System.Drawing.Point(591, 66)
        Me.Button45.Margin = New System.Windows.Forms.Padding(0)
        Me.Button45.Name = "Button45"
        Me.Button45.Size = New System.Drawing.Size(34, 23)
        Me.Button45.TabIndex = 92
        Me.Button45.TabStop = False
        Me.Button45.Text = "Aa"
        Me.Button45.UseVisualStyleBackColor = False
        '
        'DataGridView9
        '
        Me.DataGridView9.AllowUserToResizeColumns = False
        Me.DataGridView9.AllowUserToResizeRows = False
        Me.DataGridView9.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView9.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn21})
        Me.DataGridView9.Location = New System.Drawing.Point(9, 44)
        Me.DataGridView9.Name = "DataGridView9"
        Me.DataGridView9.Size = New System.Drawing.Size(580, 149)
        Me.DataGridView9.TabIndex = 84
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn21.HeaderText = "Report Line"
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn21.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Button46
        '
        Me.Button46.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button46.Location = New System.Drawing.Point(523, 13)
        Me.Button46.Name = "Button46"
        Me.Button46.Size = New System.Drawing.Size(66, 23)
        Me.Button46.TabIndex = 74
        Me.Button46.Text = "Clear"
        Me.Button46.UseVisualStyleBackColor = False
        '
        'Label216
        '
        Me.Label216.AutoSize = True
        Me.Label216.Location = New System.Drawing.Point(6, 20)
        Me.Label216.Name = "Label216"
        Me.Label216.Size = New System.Drawing.Size(42, 13)
        Me.Label216.TabIndex = 82
        Me.Label216.Text = "Image :"
        '
        'TextBox64
        '
        Me.TextBox64.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TextBox64.Enabled = False
        Me.TextBox64.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox64.ForeColor = System.Drawing.Color.BlanchedAlmond
        Me.TextBox64.Location = New System.Drawing.Point(49, 15)
        Me.TextBox64.Name = "TextBox64"
        Me.TextBox64.Size = New System.Drawing.Size(433, 21)
        Me.TextBox64.TabIndex = 81
        '
        'Button47
        '
        Me.Button47.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button47.Location = New System.Drawing.Point(488, 13)
        Me.Button47.Name = "Button47"
        Me.Button47.Size = New System.Drawing.Size(29, 23)
        Me.Button47.TabIndex = 83
        Me.Button47.TabStop = False
        Me.Button47.Text = "..."
        Me.Button47.UseVisualStyleBackColor = False
        '
        'Button48
        '
        Me.Button48.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button48.Location = New System.Drawing.Point(652, 37)
        Me.Button48.Name = "Button48"
        Me.Button48.Size = New System.Drawing.Size(94, 23)
        Me.Button48.TabIndex = 78
        Me.Button48.Text = "Show Preview"
        Me.Button48.UseVisualStyleBackColor = False
        '
        'TabPage81
        '
        Me.TabPage81.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage81.Controls.Add(Me.CheckBox36)
        Me.TabPage81.Location = New System.Drawing.Point(4, 22)
        Me.TabPage81.Name = "TabPage81"
        Me.TabPage81.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage81.Size = New System.Drawing.Size(758, 351)
        Me.TabPage81.TabIndex = 4
        Me.TabPage81.Text = "State Compliance Reports"
        '
        'CheckBox36
        '
        Me.CheckBox36.AutoSize = True
        Me.CheckBox36.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.CheckBox36.Location = New System.Drawing.Point(16, 19)
        Me.CheckBox36.Name = "CheckBox36"
        Me.CheckBox36.Size = New System.Drawing.Size(304, 17)
        Me.CheckBox36.TabIndex = 17
        Me.CheckBox36.Text = "CALIFORNIA : Automatically Print Drug Report After Labels"
        Me.CheckBox36.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.CheckBox36.UseVisualStyleBackColor = True
        '
        'TabPage82
        '
        Me.TabPage82.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage82.Controls.Add(Me.ComboBox7)
        Me.TabPage82.Controls.Add(Me.CheckBox37)
        Me.TabPage82.Location = New System.Drawing.Point(4, 22)
        Me.TabPage82.Name = "TabPage82"
        Me.TabPage82.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage82.Size = New System.Drawing.Size(758, 351)
        Me.TabPage82.TabIndex = 5
        Me.TabPage82.Text = "Med Forecast Report"
        '
        'ComboBox7
        '
        Me.ComboBox7.FormattingEnabled = True
        Me.ComboBox7.Items.AddRange(New Object() {"Print Detail Section Only", "Print Summary Section Only", "Print Both Detail and Summary Sections"})
        Me.ComboBox7.Location = New System.Drawing.Point(17, 47)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(198, 21)
        Me.ComboBox7.TabIndex = 21
        '
        'CheckBox37
        '
        Me.CheckBox37.AutoSize = True
        Me.CheckBox37.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.CheckBox37.Location = New System.Drawing.Point(17, 15)
        Me.CheckBox37.Name = "CheckBox37"
        Me.CheckBox37.Size = New System.Drawing.Size(142, 17)
        Me.CheckBox37.TabIndex = 20
        Me.CheckBox37.Text = "Print ALL meds available"
        Me.CheckBox37.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.CheckBox37.UseVisualStyleBackColor = True
        '
        'Save_Btn
        '
        Me.Save_Btn.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Save_Btn.Location = New System.Drawing.Point(1048, 477)
        Me.Save_Btn.Name = "Save_Btn"
        Me.Save_Btn.Size = New System.Drawing.Size(75, 30)
        Me.Save_Btn.TabIndex = 29
        Me.Save_Btn.Text = "&Save"
        Me.Save_Btn.UseVisualStyleBackColor = False
        '
        'Why_OK_Not_Enabled
        '
        Me.Why_OK_Not_Enabled.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Why_OK_Not_Enabled.Image = My.Resources.Resources.why
        Me.Why_OK_Not_Enabled.Location = New System.Drawing.Point(1061, 409)
        Me.Why_OK_Not_Enabled.Name = "Why_OK_Not_Enabled"
        Me.Why_OK_Not_Enabled.Size = New System.Drawing.Size(59, 50)
        Me.Why_OK_Not_Enabled.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Why_OK_Not_Enabled.TabIndex = 26
        Me.Why_OK_Not_Enabled.TabStop = False
        '
        'Config_List
        '
        Me.Config_List.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Config_List.FormattingEnabled = True
        Me.Config_List.Location = New System.Drawing.Point(954, 90)
        Me.Config_List.Name = "Config_List"
        Me.Config_List.Size = New System.Drawing.Size(154, 21)
        Me.Config_List.TabIndex = 30
        '
        'Dflt_Config_Lbl
        '
        Me.Dflt_Config_Lbl.AutoSize = True
        Me.Dflt_Config_Lbl.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dflt_Config_Lbl.ForeColor = System.Drawing.Color.White
        Me.Dflt_Config_Lbl.Location = New System.Drawing.Point(979, 116)
        Me.Dflt_Config_Lbl.Name = "Dflt_Config_Lbl"
        Me.Dflt_Config_Lbl.Size = New System.Drawing.Size(106, 20)
        Me.Dflt_Config_Lbl.TabIndex = 32
        Me.Dflt_Config_Lbl.Text = "(Standard Config)"
        '
        'Video_Reporting
        '
        Me.Video_Reporting.BackColor = System.Drawing.Color.FloralWhite
        Me.Video_Reporting.BackgroundImage = CType(resources.GetObject("Video_Reporting.BackgroundImage"), System.Drawing.Image)
        Me.Video_Reporting.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Video_Reporting.ErrorImage = Nothing
        Me.Video_Reporting.InitialImage = Nothing
        Me.Video_Reporting.Location = New System.Drawing.Point(1089, 4)
        Me.Video_Reporting.Name = "Video_Reporting"
        Me.Video_Reporting.Size = New System.Drawing.Size(34, 32)
        Me.Video_Reporting.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Video_Reporting.TabIndex = 99
        Me.Video_Reporting.TabStop = False
        '
        'DataGridViewTextBoxColumn42
        '
        Me.DataGridViewTextBoxColumn42.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn42.HeaderText = "Report Line"
        Me.DataGridViewTextBoxColumn42.Name = "DataGridViewTextBoxColumn42"
        Me.DataGridViewTextBoxColumn42.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn42.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn41
        '
        Me.DataGridViewTextBoxColumn41.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn41.HeaderText = "Report Line"
        Me.DataGridViewTextBoxColumn41.Name = "DataGridViewTextBoxColumn41"
        Me.DataGridViewTextBoxColumn41.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn41.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Label188
        '
        Me.Label188.AutoSize = True
        Me.Label188.Location = New System.Drawing.Point(8, 43)
        Me.Label188.Name = "Label188"
        Me.Label188.Size = New System.Drawing.Size(79, 13)
        Me.Label188.TabIndex = 59
        '
        'NumericUpDown8
        '
        Me.NumericUpDown8.Location = New System.Drawing.Point(107, 41)
        Me.NumericUpDown8.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NumericUpDown8.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown8.Name = "NumericUpDown8"
        Me.NumericUpDown8.Size = New System.Drawing.Size(33, 20)
        Me.NumericUpDown8.TabIndex = 60
        '
    End Sub

End Class
