Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        Dim DataGridViewCellStyle449 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.MOR_Final_Cnt1.Size = New System.Drawing.Size(45, 21)
        Me.MOR_Final_Cnt1.TabIndex = 94
        Me.MOR_Final_Image_Clear.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MOR_Final_Image_Clear.Location = New System.Drawing.Point(659, 11)
        Me.MOR_Final_Image_Clear.Name = "MOR_Final_Image_Clear"
        Me.MOR_Final_Image_Clear.Size = New System.Drawing.Size(66, 23)
        Me.MOR_Final_Image_Clear.TabIndex = 84
        Me.MOR_Final_Image_Clear.Text = "Clear"
        Me.MOR_Final_Image_Clear.UseVisualStyleBackColor = False
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(1, 16)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(52, 16)
        Me.Label34.TabIndex = 92
        Me.Label34.Text = "Image :"
        Me.MOR_Final_Image.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.MOR_Final_Image.Enabled = False
        Me.MOR_Final_Image.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MOR_Final_Image.ForeColor = System.Drawing.Color.BlanchedAlmond
        Me.MOR_Final_Image.Location = New System.Drawing.Point(54, 11)
        Me.MOR_Final_Image.Name = "MOR_Final_Image"
        Me.MOR_Final_Image.Size = New System.Drawing.Size(561, 21)
        Me.MOR_Final_Image.TabIndex = 91
        Me.MOR_Final_Image_Choose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MOR_Final_Image_Choose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MOR_Final_Image_Choose.Location = New System.Drawing.Point(623, 11)
        Me.MOR_Final_Image_Choose.Name = "MOR_Final_Image_Choose"
        Me.MOR_Final_Image_Choose.Size = New System.Drawing.Size(29, 23)
        Me.MOR_Final_Image_Choose.TabIndex = 93
        Me.MOR_Final_Image_Choose.TabStop = False
        Me.MOR_Final_Image_Choose.Text = "..."
        Me.MOR_Final_Image_Choose.UseVisualStyleBackColor = False
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(3, 91)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(43, 16)
        Me.Label35.TabIndex = 90
        Me.Label35.Text = "Line 3"
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(3, 67)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(43, 16)
        Me.Label36.TabIndex = 89
        Me.Label36.Text = "Line 2"
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(3, 42)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(43, 16)
        Me.Label37.TabIndex = 88
        Me.Label37.Text = "Line 1"
        Me.MOR_Final_Text3.Location = New System.Drawing.Point(54, 89)
        Me.MOR_Final_Text3.MaxLength = 200
        Me.MOR_Final_Text3.Name = "MOR_Final_Text3"
        Me.MOR_Final_Text3.Size = New System.Drawing.Size(561, 21)
        Me.MOR_Final_Text3.TabIndex = 87
        Me.MOR_Final_Text2.Location = New System.Drawing.Point(54, 64)
        Me.MOR_Final_Text2.MaxLength = 200
        Me.MOR_Final_Text2.Name = "MOR_Final_Text2"
        Me.MOR_Final_Text2.Size = New System.Drawing.Size(561, 21)
        Me.MOR_Final_Text2.TabIndex = 86
        Me.MOR_Final_Text1.Location = New System.Drawing.Point(54, 40)
        Me.MOR_Final_Text1.MaxLength = 200
        Me.MOR_Final_Text1.Name = "MOR_Final_Text1"
        Me.MOR_Final_Text1.Size = New System.Drawing.Size(561, 21)
        Me.MOR_Final_Text1.TabIndex = 85
        Me.TabPage3.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage3.Controls.Add(Me.Label3)
        Me.TabPage3.Controls.Add(Me.TabControl11)
        Me.TabPage3.Controls.Add(Me.MDC_Preview)
        Me.TabPage3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage3.Location = New System.Drawing.Point(134, 4)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(783, 512)
        Me.TabPage3.TabIndex = 13
        Me.TabPage3.Text = "Delivery Checklist"
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(192, 20)
        Me.Label3.TabIndex = 83
        Me.Label3.Text = "Medication Delivery Checklist"
        Me.TabControl11.Controls.Add(Me.TabPage61)
        Me.TabControl11.Controls.Add(Me.TabPage62)
        Me.TabControl11.Controls.Add(Me.TabPage63)
        Me.TabControl11.Location = New System.Drawing.Point(5, 51)
        Me.TabControl11.Name = "TabControl11"
        Me.TabControl11.SelectedIndex = 0
        Me.TabControl11.Size = New System.Drawing.Size(770, 333)
        Me.TabControl11.TabIndex = 82
        Me.TabPage61.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage61.Controls.Add(Me.Label249)
        Me.TabPage61.Controls.Add(Me.MDC_Report_Width)
        Me.TabPage61.Controls.Add(Me.Label243)
        Me.TabPage61.Controls.Add(Me.MDC_In_Fields)
        Me.TabPage61.Controls.Add(Me.MDC_Avail_Fields)
        Me.TabPage61.Controls.Add(Me.Label244)
        Me.TabPage61.Controls.Add(Me.Label245)
        Me.TabPage61.Controls.Add(Me.MDC_Field_down)
        Me.TabPage61.Controls.Add(Me.MDC_Field_Up)
        Me.TabPage61.Controls.Add(Me.MDC_Field_Remove)
        Me.TabPage61.Controls.Add(Me.MDC_Field_Insert)
        Me.TabPage61.Controls.Add(Me.MDC_Patient_Address)
        Me.TabPage61.Controls.Add(Me.MDC_Split_Patient)
        Me.TabPage61.Controls.Add(Me.MDC_Automatic)
        Me.TabPage61.Location = New System.Drawing.Point(4, 24)
        Me.TabPage61.Name = "TabPage61"
        Me.TabPage61.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage61.Size = New System.Drawing.Size(762, 305)
        Me.TabPage61.TabIndex = 5
        Me.TabPage61.Text = "Report Options"
        Me.Label249.AutoSize = True
        Me.Label249.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label249.Location = New System.Drawing.Point(318, 71)
        Me.Label249.Name = "Label249"
        Me.Label249.Size = New System.Drawing.Size(171, 15)
        Me.Label249.TabIndex = 118
        Me.Label249.Text = "( Max Width Suggested : 800 )"
        Me.MDC_Report_Width.AutoSize = True
        Me.MDC_Report_Width.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MDC_Report_Width.Location = New System.Drawing.Point(408, 87)
        Me.MDC_Report_Width.Name = "MDC_Report_Width"
        Me.MDC_Report_Width.Size = New System.Drawing.Size(92, 16)
        Me.MDC_Report_Width.TabIndex = 117
        Me.MDC_Report_Width.Text = "Report Fields"
        Me.Label243.AutoSize = True
        Me.Label243.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label243.Location = New System.Drawing.Point(321, 87)
        Me.Label243.Name = "Label243"
        Me.Label243.Size = New System.Drawing.Size(87, 16)
        Me.Label243.TabIndex = 116
        Me.Label243.Text = "Total Width :"
        Me.MDC_In_Fields.AllowUserToAddRows = False
        Me.MDC_In_Fields.AllowUserToDeleteRows = False
        Me.MDC_In_Fields.AllowUserToResizeColumns = False
        Me.MDC_In_Fields.AllowUserToResizeRows = False
        Me.MDC_In_Fields.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.MDC_In_Fields.BackgroundColor = System.Drawing.Color.White
        Me.MDC_In_Fields.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.MDC_In_Fields.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MDC_In_Fields.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn26, Me.MDC_Field_Name, Me.DataGridViewTextBoxColumn28, Me.DataGridViewTextBoxColumn29, Me.DataGridViewTextBoxColumn30, Me.DataGridViewTextBoxColumn31})
        Me.MDC_In_Fields.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.MDC_In_Fields.Location = New System.Drawing.Point(65, 107)
        Me.MDC_In_Fields.MultiSelect = False
        Me.MDC_In_Fields.ReadOnly = True
        Me.MDC_In_Fields.Name = "MDC_In_Fields"
        Me.MDC_In_Fields.RowHeadersVisible = False
        Me.MDC_In_Fields.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.MDC_In_Fields.Size = New System.Drawing.Size(434, 189)
        Me.MDC_In_Fields.TabIndex = 115
        Me.DataGridViewTextBoxColumn26.HeaderText = "Ordre"
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        Me.DataGridViewTextBoxColumn26.Visible = False
        Me.MDC_Field_Name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.MDC_Field_Name.HeaderText = "Field Name"
        Me.MDC_Field_Name.Name = "MDC_Field_Name"
        Me.MDC_Field_Name.Width = 96
        Me.DataGridViewTextBoxColumn28.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn28.HeaderText = "Width"
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        Me.DataGridViewTextBoxColumn28.Width = 63
        Me.DataGridViewTextBoxColumn29.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn29.HeaderText = "Font"
        Me.DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        Me.DataGridViewTextBoxColumn29.Width = 56
        Me.DataGridViewTextBoxColumn30.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn30.HeaderText = "Size"
        Me.DataGridViewTextBoxColumn30.Name = "DataGridViewTextBoxColumn30"
        Me.DataGridViewTextBoxColumn30.Width = 56
        Me.DataGridViewTextBoxColumn31.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn31.HeaderText = "Style"
        Me.DataGridViewTextBoxColumn31.Name = "DataGridViewTextBoxColumn31"
        Me.MDC_Avail_Fields.AllowUserToAddRows = False
        Me.MDC_Avail_Fields.AllowUserToDeleteRows = False
        Me.MDC_Avail_Fields.AllowUserToResizeColumns = False
        Me.MDC_Avail_Fields.AllowUserToResizeRows = False
        Me.MDC_Avail_Fields.BackgroundColor = System.Drawing.Color.White
        Me.MDC_Avail_Fields.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.MDC_Avail_Fields.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.MDC_Avail_Fields.ColumnHeadersVisible = False
        Me.MDC_Avail_Fields.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn32})
        Me.MDC_Avail_Fields.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.MDC_Avail_Fields.GridColor = System.Drawing.Color.White
        Me.MDC_Avail_Fields.Location = New System.Drawing.Point(568, 107)
        Me.MDC_Avail_Fields.MultiSelect = False
        Me.MDC_Avail_Fields.Name = "MDC_Avail_Fields"
        Me.MDC_Avail_Fields.RowHeadersVisible = False
        Me.MDC_Avail_Fields.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.MDC_Avail_Fields.Size = New System.Drawing.Size(159, 189)
        Me.MDC_Avail_Fields.TabIndex = 114
        Me.DataGridViewTextBoxColumn32.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle449.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn32.DefaultCellStyle = DataGridViewCellStyle449
        Me.DataGridViewTextBoxColumn32.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn32.Name = "DataGridViewTextBoxColumn32"
        Me.DataGridViewTextBoxColumn32.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Label244.AutoSize = True
        Me.Label244.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label244.Location = New System.Drawing.Point(64, 88)
        Me.Label244.Name = "Label244"
        Me.Label244.Size = New System.Drawing.Size(123, 16)
        Me.Label244.TabIndex = 113
        Me.Label244.Text = "Medication Details"
        Me.Label245.AutoSize = True
        Me.Label245.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label245.Location = New System.Drawing.Point(565, 88)
        Me.Label245.Name = "Label245"
        Me.Label245.Size = New System.Drawing.Size(108, 16)
        Me.Label245.TabIndex = 112
        Me.Label245.Text = "Available Fields"
        Me.MDC_Field_down.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MDC_Field_down.Location = New System.Drawing.Point(6, 197)
        Me.MDC_Field_down.Name = "MDC_Field_down"
        Me.MDC_Field_down.Size = New System.Drawing.Size(51, 23)
        Me.MDC_Field_down.TabIndex = 111
        Me.MDC_Field_down.Text = "Down"
        Me.MDC_Field_down.UseVisualStyleBackColor = False
        Me.MDC_Field_Up.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MDC_Field_Up.Location = New System.Drawing.Point(6, 168)
        Me.MDC_Field_Up.Name = "MDC_Field_Up"
        Me.MDC_Field_Up.Size = New System.Drawing.Size(51, 23)
        Me.MDC_Field_Up.TabIndex = 110
        Me.MDC_Field_Up.Text = "Up"
        Me.MDC_Field_Up.UseVisualStyleBackColor = False
        Me.MDC_Field_Remove.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MDC_Field_Remove.Location = New System.Drawing.Point(505, 164)
        Me.MDC_Field_Remove.Name = "MDC_Field_Remove"
        Me.MDC_Field_Remove.Size = New System.Drawing.Size(54, 23)
        Me.MDC_Field_Remove.TabIndex = 109
        Me.MDC_Field_Remove.Text = "==>"
        Me.MDC_Field_Remove.UseVisualStyleBackColor = False
        Me.MDC_Field_Insert.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MDC_Field_Insert.Location = New System.Drawing.Point(505, 193)
        Me.MDC_Field_Insert.Name = "MDC_Field_Insert"
        Me.MDC_Field_Insert.Size = New System.Drawing.Size(54, 23)
        Me.MDC_Field_Insert.TabIndex = 108
        Me.MDC_Field_Insert.Text = "<=="
        Me.MDC_Field_Insert.UseVisualStyleBackColor = False
        Me.MDC_Patient_Address.AutoSize = True
        Me.MDC_Patient_Address.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.MDC_Patient_Address.Location = New System.Drawing.Point(254, 15)
        Me.MDC_Patient_Address.Name = "MDC_Patient_Address"
        Me.MDC_Patient_Address.Size = New System.Drawing.Size(132, 19)
        Me.MDC_Patient_Address.TabIndex = 80
        Me.MDC_Patient_Address.Text = "Print Patient Adress"
        Me.MDC_Patient_Address.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MDC_Patient_Address.UseVisualStyleBackColor = True
        Me.MDC_Split_Patient.AutoSize = True
        Me.MDC_Split_Patient.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.MDC_Split_Patient.Location = New System.Drawing.Point(6, 38)
        Me.MDC_Split_Patient.Name = "MDC_Split_Patient"
        Me.MDC_Split_Patient.Size = New System.Drawing.Size(171, 19)
        Me.MDC_Split_Patient.TabIndex = 79
        Me.MDC_Split_Patient.Text = "Split page for Every Patient"
        Me.MDC_Split_Patient.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MDC_Split_Patient.UseVisualStyleBackColor = True
        Me.MDC_Automatic.AutoSize = True
        Me.MDC_Automatic.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.MDC_Automatic.Location = New System.Drawing.Point(6, 15)
        Me.MDC_Automatic.Name = "MDC_Automatic"
        Me.MDC_Automatic.Size = New System.Drawing.Size(193, 19)
        Me.MDC_Automatic.TabIndex = 16
        Me.MDC_Automatic.Text = "Automatically Print after Labels"
        Me.MDC_Automatic.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MDC_Automatic.UseVisualStyleBackColor = True
        Me.TabPage62.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage62.Controls.Add(Me.MDC_Top_Font_Choose)
        Me.TabPage62.Controls.Add(Me.MDC_Top_Text)
        Me.TabPage62.Controls.Add(Me.MDC_Top_Image_Clear)
        Me.TabPage62.Controls.Add(Me.Label109)
        Me.TabPage62.Controls.Add(Me.MDC_Top_Image)
        Me.TabPage62.Controls.Add(Me.MDC_Top_Image_Choose)
        Me.TabPage62.Location = New System.Drawing.Point(4, 24)
        Me.TabPage62.Name = "TabPage62"
        Me.TabPage62.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage62.Size = New System.Drawing.Size(762, 305)
        Me.TabPage62.TabIndex = 0
        Me.TabPage62.Text = "Top Section"
        Me.MDC_Top_Font_Choose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MDC_Top_Font_Choose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MDC_Top_Font_Choose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MDC_Top_Font_Choose.Location = New System.Drawing.Point(702, 65)
        Me.MDC_Top_Font_Choose.Margin = New System.Windows.Forms.Padding(0)
        Me.MDC_Top_Font_Choose.Name = "MDC_Top_Font_Choose"
        Me.MDC_Top_Font_Choose.Size = New System.Drawing.Size(40, 25)
        Me.MDC_Top_Font_Choose.TabIndex = 92
        Me.MDC_Top_Font_Choose.TabStop = False
        Me.MDC_Top_Font_Choose.Text = "Aa"
        Me.MDC_Top_Font_Choose.UseVisualStyleBackColor = False
        Me.MDC_Top_Text.AllowUserToResizeColumns = False
        Me.MDC_Top_Text.AllowUserToResizeRows = False
        Me.MDC_Top_Text.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MDC_Top_Text.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn12})
        Me.MDC_Top_Text.Location = New System.Drawing.Point(8, 53)
        Me.MDC_Top_Text.Name = "MDC_Top_Text"
        Me.MDC_Top_Text.Size = New System.Drawing.Size(678, 223)
        Me.MDC_Top_Text.TabIndex = 75
        Me.DataGridViewTextBoxColumn12.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn12.HeaderText = "Report Line"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.MDC_Top_Image_Clear.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MDC_Top_Image_Clear.Location = New System.Drawing.Point(621, 22)
        Me.MDC_Top_Image_Clear.Name = "MDC_Top_Image_Clear"
        Me.MDC_Top_Image_Clear.Size = New System.Drawing.Size(66, 23)
        Me.MDC_Top_Image_Clear.TabIndex = 25
        Me.MDC_Top_Image_Clear.Text = "Clear"
        Me.MDC_Top_Image_Clear.UseVisualStyleBackColor = False
        Me.Label109.AutoSize = True
        Me.Label109.Location = New System.Drawing.Point(6, 25)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(48, 15)
        Me.Label109.TabIndex = 72
        Me.Label109.Text = "Image :"
        Me.MDC_Top_Image.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.MDC_Top_Image.Enabled = False
        Me.MDC_Top_Image.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MDC_Top_Image.ForeColor = System.Drawing.Color.BlanchedAlmond
        Me.MDC_Top_Image.Location = New System.Drawing.Point(56, 22)
        Me.MDC_Top_Image.Name = "MDC_Top_Image"
        Me.MDC_Top_Image.Size = New System.Drawing.Size(525, 21)
        Me.MDC_Top_Image.TabIndex = 71
        Me.MDC_Top_Image_Choose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MDC_Top_Image_Choose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MDC_Top_Image_Choose.Location = New System.Drawing.Point(586, 22)
        Me.MDC_Top_Image_Choose.Name = "MDC_Top_Image_Choose"
        Me.MDC_Top_Image_Choose.Size = New System.Drawing.Size(29, 23)
        Me.MDC_Top_Image_Choose.TabIndex = 73
        Me.MDC_Top_Image_Choose.TabStop = False
        Me.MDC_Top_Image_Choose.Text = "..."
        Me.MDC_Top_Image_Choose.UseVisualStyleBackColor = False
        Me.TabPage63.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage63.Controls.Add(Me.MDC_Bot_Font_Choose)
        Me.TabPage63.Controls.Add(Me.MDC_Bot_Text)
        Me.TabPage63.Controls.Add(Me.MDC_Bot_Image_Clear)
        Me.TabPage63.Controls.Add(Me.Label110)
        Me.TabPage63.Controls.Add(Me.MDC_Bot_Image)
        Me.TabPage63.Controls.Add(Me.MDC_Bot_Image_Choose)
        Me.TabPage63.Location = New System.Drawing.Point(4, 24)
        Me.TabPage63.Name = "TabPage63"
        Me.TabPage63.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage63.Size = New System.Drawing.Size(762, 305)
        Me.TabPage63.TabIndex = 4
        Me.TabPage63.Text = "Bottom Section"
        Me.MDC_Bot_Font_Choose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MDC_Bot_Font_Choose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MDC_Bot_Font_Choose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MDC_Bot_Font_Choose.Location = New System.Drawing.Point(702, 65)
        Me.MDC_Bot_Font_Choose.Margin = New System.Windows.Forms.Padding(0)
        Me.MDC_Bot_Font_Choose.Name = "MDC_Bot_Font_Choose"
        Me.MDC_Bot_Font_Choose.Size = New System.Drawing.Size(40, 25)
        Me.MDC_Bot_Font_Choose.TabIndex = 92
        Me.MDC_Bot_Font_Choose.TabStop = False
        Me.MDC_Bot_Font_Choose.Text = "Aa"
        Me.MDC_Bot_Font_Choose.UseVisualStyleBackColor = False
        Me.MDC_Bot_Text.AllowUserToResizeColumns = False
        Me.MDC_Bot_Text.AllowUserToResizeRows = False
        Me.MDC_Bot_Text.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MDC_Bot_Text.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn13})
        Me.MDC_Bot_Text.Location = New System.Drawing.Point(8, 53)
        Me.MDC_Bot_Text.Name = "MDC_Bot_Text"
        Me.MDC_Bot_Text.Size = New System.Drawing.Size(678, 223)
        Me.MDC_Bot_Text.TabIndex = 84
        Me.DataGridViewTextBoxColumn13.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn13.HeaderText = "Report Line"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.MDC_Bot_Image_Clear.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MDC_Bot_Image_Clear.Location = New System.Drawing.Point(621, 22)
        Me.MDC_Bot_Image_Clear.Name = "MDC_Bot_Image_Clear"
        Me.MDC_Bot_Image_Clear.Size = New System.Drawing.Size(66, 23)
        Me.MDC_Bot_Image_Clear.TabIndex = 74
        Me.MDC_Bot_Image_Clear.Text = "Clear"
        Me.MDC_Bot_Image_Clear.UseVisualStyleBackColor = False
        Me.Label110.AutoSize = True
        Me.Label110.Location = New System.Drawing.Point(6, 25)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(48, 15)
        Me.Label110.TabIndex = 82
        Me.Label110.Text = "Image :"
        Me.MDC_Bot_Image.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.MDC_Bot_Image.Enabled = False
        Me.MDC_Bot_Image.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MDC_Bot_Image.ForeColor = System.Drawing.Color.BlanchedAlmond
        Me.MDC_Bot_Image.Location = New System.Drawing.Point(56, 22)
        Me.MDC_Bot_Image.Name = "MDC_Bot_Image"
        Me.MDC_Bot_Image.Size = New System.Drawing.Size(525, 21)
        Me.MDC_Bot_Image.TabIndex = 81
        Me.MDC_Bot_Image_Choose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MDC_Bot_Image_Choose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MDC_Bot_Image_Choose.Location = New System.Drawing.Point(586, 22)
        Me.MDC_Bot_Image_Choose.Name = "MDC_Bot_Image_Choose"
        Me.MDC_Bot_Image_Choose.Size = New System.Drawing.Size(29, 23)
        Me.MDC_Bot_Image_Choose.TabIndex = 83
        Me.MDC_Bot_Image_Choose.TabStop = False
        Me.MDC_Bot_Image_Choose.Text = "..."
        Me.MDC_Bot_Image_Choose.UseVisualStyleBackColor = False
        Me.MDC_Preview.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.MDC_Preview.Location = New System.Drawing.Point(677, 20)
        Me.MDC_Preview.Name = "MDC_Preview"
        Me.MDC_Preview.Size = New System.Drawing.Size(94, 23)
        Me.MDC_Preview.TabIndex = 81
        Me.MDC_Preview.Text = "Show Preview"
        Me.MDC_Preview.UseVisualStyleBackColor = False
        Me.TabPage6.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage6.Controls.Add(Me.MFR_Treatment)
        Me.TabPage6.Controls.Add(Me.Label11)
        Me.TabPage6.Controls.Add(Me.MFR_Sections)
        Me.TabPage6.Controls.Add(Me.MFR_All_Meds)
        Me.TabPage6.Location = New System.Drawing.Point(134, 4)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(783, 512)
        Me.TabPage6.TabIndex = 16
        Me.TabPage6.Text = "Med. Forecast"
        Me.MFR_Treatment.AutoSize = True
        Me.MFR_Treatment.Location = New System.Drawing.Point(14, 96)
        Me.MFR_Treatment.Name = "MFR_Treatment"
        Me.MFR_Treatment.Size = New System.Drawing.Size(131, 19)
        Me.MFR_Treatment.TabIndex = 89
        Me.MFR_Treatment.Text = "Include Treatments"
        Me.MFR_Treatment.UseVisualStyleBackColor = True
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(12, 14)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(179, 20)
        Me.Label11.TabIndex = 88
        Me.Label11.Text = "Medication Forecast Report"
        Me.MFR_Sections.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MFR_Sections.FormattingEnabled = True
        Me.MFR_Sections.Items.AddRange(New Object() {"Print Detail Section Only", "Print Summary Section Only", "Print Both Detail and Summary Sections"})
        Me.MFR_Sections.Location = New System.Drawing.Point(14, 157)
        Me.MFR_Sections.Name = "MFR_Sections"
        Me.MFR_Sections.Size = New System.Drawing.Size(248, 23)
        Me.MFR_Sections.TabIndex = 23
        Me.MFR_All_Meds.AutoSize = True
        Me.MFR_All_Meds.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.MFR_All_Meds.Location = New System.Drawing.Point(14, 68)
        Me.MFR_All_Meds.Name = "MFR_All_Meds"
        Me.MFR_All_Meds.Size = New System.Drawing.Size(161, 19)
        Me.MFR_All_Meds.TabIndex = 22
        Me.MFR_All_Meds.Text = "Print ALL meds available"
        Me.MFR_All_Meds.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MFR_All_Meds.UseVisualStyleBackColor = True
        Me.TabPage2.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.TabControl4)
        Me.TabPage2.Location = New System.Drawing.Point(134, 4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(783, 512)
        Me.TabPage2.TabIndex = 12
        Me.TabPage2.Text = "Med. Verification"
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 14)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(197, 20)
        Me.Label4.TabIndex = 84
        Me.Label4.Text = "Medication Verification Report"
        Me.TabControl4.Controls.Add(Me.TabPage54)
        Me.TabControl4.Controls.Add(Me.TabPage52)
        Me.TabControl4.Controls.Add(Me.TabPage53)
        Me.TabControl4.Location = New System.Drawing.Point(5, 51)
        Me.TabControl4.Name = "TabControl4"
        Me.TabControl4.SelectedIndex = 0
        Me.TabControl4.Size = New System.Drawing.Size(770, 344)
        Me.TabControl4.TabIndex = 81
        Me.TabPage54.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage54.Controls.Add(Me.MVR_Sort)
        Me.TabPage54.Controls.Add(Me.Label225)
        Me.TabPage54.Controls.Add(Me.MVR_All_Meds)
        Me.TabPage54.Controls.Add(Me.MVR_Split_Patient)
        Me.TabPage54.Controls.Add(Me.QM_MVR_ALL_Meds)
        Me.TabPage54.Controls.Add(Me.MVR_Automatic)
        Me.TabPage54.Location = New System.Drawing.Point(4, 24)
        Me.TabPage54.Name = "TabPage54"
        Me.TabPage54.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage54.Size = New System.Drawing.Size(762, 316)
        Me.TabPage54.TabIndex = 5
        Me.TabPage54.Text = "Report Options"
        Me.MVR_Sort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MVR_Sort.FormattingEnabled = True
        Me.MVR_Sort.Items.AddRange(New Object() {"None (Default)", "Rx Number", "Drug Name", "NDC Number"})
        Me.MVR_Sort.Location = New System.Drawing.Point(449, 15)
        Me.MVR_Sort.Name = "MVR_Sort"
        Me.MVR_Sort.Size = New System.Drawing.Size(124, 23)
        Me.MVR_Sort.TabIndex = 98
        Me.Label225.AutoSize = True
        Me.Label225.Location = New System.Drawing.Point(285, 18)
        Me.Label225.Name = "Label225"
        Me.Label225.Size = New System.Drawing.Size(152, 15)
        Me.Label225.TabIndex = 99
        Me.Label225.Text = "Medication Sort Sequence"
        Me.MVR_All_Meds.AutoSize = True
        Me.MVR_All_Meds.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.MVR_All_Meds.Location = New System.Drawing.Point(6, 17)
        Me.MVR_All_Meds.Name = "MVR_All_Meds"
        Me.MVR_All_Meds.Size = New System.Drawing.Size(161, 19)
        Me.MVR_All_Meds.TabIndex = 13
        Me.MVR_All_Meds.Text = "Print ALL meds available"
        Me.MVR_All_Meds.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MVR_All_Meds.UseVisualStyleBackColor = True
        Me.MVR_Split_Patient.AutoSize = True
        Me.MVR_Split_Patient.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.MVR_Split_Patient.Location = New System.Drawing.Point(6, 63)
        Me.MVR_Split_Patient.Name = "MVR_Split_Patient"
        Me.MVR_Split_Patient.Size = New System.Drawing.Size(171, 19)
        Me.MVR_Split_Patient.TabIndex = 78
        Me.MVR_Split_Patient.Text = "Split page for Every Patient"
        Me.MVR_Split_Patient.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MVR_Split_Patient.UseVisualStyleBackColor = True
        Me.QM_MVR_ALL_Meds.BackColor = System.Drawing.Color.FloralWhite
        Me.QM_MVR_ALL_Meds.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_MVR_ALL_Meds.ErrorImage = Nothing
        Me.QM_MVR_ALL_Meds.Image = My.Resources.Resources.info
        Me.QM_MVR_ALL_Meds.InitialImage = Nothing
        Me.QM_MVR_ALL_Meds.Location = New System.Drawing.Point(219, 16)
        Me.QM_MVR_ALL_Meds.Name = "QM_MVR_ALL_Meds"
        Me.QM_MVR_ALL_Meds.Size = New System.Drawing.Size(16, 16)
        Me.QM_MVR_ALL_Meds.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_MVR_ALL_Meds.TabIndex = 14
        Me.QM_MVR_ALL_Meds.TabStop = False
        Me.MVR_Automatic.AutoSize = True
        Me.MVR_Automatic.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.MVR_Automatic.Location = New System.Drawing.Point(6, 40)
        Me.MVR_Automatic.Name = "MVR_Automatic"
        Me.MVR_Automatic.Size = New System.Drawing.Size(193, 19)
        Me.MVR_Automatic.TabIndex = 15
        Me.MVR_Automatic.Text = "Automatically Print after Labels"
        Me.MVR_Automatic.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MVR_Automatic.UseVisualStyleBackColor = True
        Me.TabPage52.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage52.Controls.Add(Me.MVR_top_Font_Choose)
        Me.TabPage52.Controls.Add(Me.MVR_TOP)
        Me.TabPage52.Controls.Add(Me.MVR_Top_Image_Clear)
        Me.TabPage52.Controls.Add(Me.Label139)
        Me.TabPage52.Controls.Add(Me.MVR_Top_Image)
        Me.TabPage52.Controls.Add(Me.MVR_Top_Image_Choose)
        Me.TabPage52.Location = New System.Drawing.Point(4, 24)
        Me.TabPage52.Name = "TabPage52"
        Me.TabPage52.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage52.Size = New System.Drawing.Size(762, 316)
        Me.TabPage52.TabIndex = 0
        Me.TabPage52.Text = "Top Section"
        Me.MVR_top_Font_Choose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MVR_top_Font_Choose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MVR_top_Font_Choose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MVR_top_Font_Choose.Location = New System.Drawing.Point(702, 65)
        Me.MVR_top_Font_Choose.Margin = New System.Windows.Forms.Padding(0)
        Me.MVR_top_Font_Choose.Name = "MVR_top_Font_Choose"
        Me.MVR_top_Font_Choose.Size = New System.Drawing.Size(40, 25)
        Me.MVR_top_Font_Choose.TabIndex = 93
        Me.MVR_top_Font_Choose.TabStop = False
        Me.MVR_top_Font_Choose.Text = "Aa"
        Me.MVR_top_Font_Choose.UseVisualStyleBackColor = False
        Me.MVR_TOP.AllowUserToResizeColumns = False
        Me.MVR_TOP.AllowUserToResizeRows = False
        Me.MVR_TOP.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MVR_TOP.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Line})
        Me.MVR_TOP.Location = New System.Drawing.Point(8, 53)
        Me.MVR_TOP.Name = "MVR_TOP"
        Me.MVR_TOP.Size = New System.Drawing.Size(678, 223)
        Me.MVR_TOP.TabIndex = 75
        Me.Line.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Line.HeaderText = "Report Line"
        Me.Line.Name = "Line"
        Me.Line.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Line.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.MVR_Top_Image_Clear.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MVR_Top_Image_Clear.Location = New System.Drawing.Point(621, 22)
        Me.MVR_Top_Image_Clear.Name = "MVR_Top_Image_Clear"
        Me.MVR_Top_Image_Clear.Size = New System.Drawing.Size(66, 23)
        Me.MVR_Top_Image_Clear.TabIndex = 25
        Me.MVR_Top_Image_Clear.Text = "Clear"
        Me.MVR_Top_Image_Clear.UseVisualStyleBackColor = False
        Me.Label139.AutoSize = True
        Me.Label139.Location = New System.Drawing.Point(6, 25)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(48, 15)
        Me.Label139.TabIndex = 72
        Me.Label139.Text = "Image :"
        Me.MVR_Top_Image.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.MVR_Top_Image.Enabled = False
        Me.MVR_Top_Image.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MVR_Top_Image.ForeColor = System.Drawing.Color.BlanchedAlmond
        Me.MVR_Top_Image.Location = New System.Drawing.Point(56, 22)
        Me.MVR_Top_Image.Name = "MVR_Top_Image"
        Me.MVR_Top_Image.Size = New System.Drawing.Size(524, 21)
        Me.MVR_Top_Image.TabIndex = 71
        Me.MVR_Top_Image_Choose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MVR_Top_Image_Choose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MVR_Top_Image_Choose.Location = New System.Drawing.Point(586, 22)
        Me.MVR_Top_Image_Choose.Name = "MVR_Top_Image_Choose"
        Me.MVR_Top_Image_Choose.Size = New System.Drawing.Size(29, 23)
        Me.MVR_Top_Image_Choose.TabIndex = 73
        Me.MVR_Top_Image_Choose.TabStop = False
        Me.MVR_Top_Image_Choose.Text = "..."
        Me.MVR_Top_Image_Choose.UseVisualStyleBackColor = False
        Me.TabPage53.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage53.Controls.Add(Me.MVR_Bot_Font_Choose)
        Me.TabPage53.Controls.Add(Me.MVR_BOT_Text)
        Me.TabPage53.Controls.Add(Me.MVR_Bot_Image_Clear)
        Me.TabPage53.Controls.Add(Me.Label197)
        Me.TabPage53.Controls.Add(Me.MVR_Bot_Image)
        Me.TabPage53.Controls.Add(Me.MVR_Bot_Image_Choose)
        Me.TabPage53.Location = New System.Drawing.Point(4, 24)
        Me.TabPage53.Name = "TabPage53"
        Me.TabPage53.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage53.Size = New System.Drawing.Size(762, 316)
        Me.TabPage53.TabIndex = 4
        Me.TabPage53.Text = "Bottom Section"
        Me.MVR_Bot_Font_Choose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MVR_Bot_Font_Choose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MVR_Bot_Font_Choose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MVR_Bot_Font_Choose.Location = New System.Drawing.Point(702, 65)
        Me.MVR_Bot_Font_Choose.Margin = New System.Windows.Forms.Padding(0)
        Me.MVR_Bot_Font_Choose.Name = "MVR_Bot_Font_Choose"
        Me.MVR_Bot_Font_Choose.Size = New System.Drawing.Size(40, 25)
        Me.MVR_Bot_Font_Choose.TabIndex = 93
        Me.MVR_Bot_Font_Choose.TabStop = False
        Me.MVR_Bot_Font_Choose.Text = "Aa"
        Me.MVR_Bot_Font_Choose.UseVisualStyleBackColor = False
        Me.MVR_BOT_Text.AllowUserToResizeColumns = False
        Me.MVR_BOT_Text.AllowUserToResizeRows = False
        Me.MVR_BOT_Text.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MVR_BOT_Text.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1})
        Me.MVR_BOT_Text.Location = New System.Drawing.Point(8, 53)
        Me.MVR_BOT_Text.Name = "MVR_BOT_Text"
        Me.MVR_BOT_Text.Size = New System.Drawing.Size(678, 223)
        Me.MVR_BOT_Text.TabIndex = 84
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn1.HeaderText = "Report Line"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.MVR_Bot_Image_Clear.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MVR_Bot_Image_Clear.Location = New System.Drawing.Point(621, 22)
        Me.MVR_Bot_Image_Clear.Name = "MVR_Bot_Image_Clear"
        Me.MVR_Bot_Image_Clear.Size = New System.Drawing.Size(66, 23)
        Me.MVR_Bot_Image_Clear.TabIndex = 74
        Me.MVR_Bot_Image_Clear.Text = "Clear"
        Me.MVR_Bot_Image_Clear.UseVisualStyleBackColor = False
        Me.Label197.AutoSize = True
        Me.Label197.Location = New System.Drawing.Point(6, 25)
        Me.Label197.Name = "Label197"
        Me.Label197.Size = New System.Drawing.Size(48, 15)
        Me.Label197.TabIndex = 82
        Me.Label197.Text = "Image :"
        Me.MVR_Bot_Image.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.MVR_Bot_Image.Enabled = False
        Me.MVR_Bot_Image.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MVR_Bot_Image.ForeColor = System.Drawing.Color.BlanchedAlmond
        Me.MVR_Bot_Image.Location = New System.Drawing.Point(56, 22)
        Me.MVR_Bot_Image.Name = "MVR_Bot_Image"
        Me.MVR_Bot_Image.Size = New System.Drawing.Size(524, 21)
        Me.MVR_Bot_Image.TabIndex = 81
        Me.MVR_Bot_Image_Choose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MVR_Bot_Image_Choose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MVR_Bot_Image_Choose.Location = New System.Drawing.Point(586, 22)
        Me.MVR_Bot_Image_Choose.Name = "MVR_Bot_Image_Choose"
        Me.MVR_Bot_Image_Choose.Size = New System.Drawing.Size(29, 23)
        Me.MVR_Bot_Image_Choose.TabIndex = 83
        Me.MVR_Bot_Image_Choose.TabStop = False
        Me.MVR_Bot_Image_Choose.Text = "..."
        Me.MVR_Bot_Image_Choose.UseVisualStyleBackColor = False
        Me.TabPage28.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage28.Controls.Add(Me.Label9)
        Me.TabPage28.Controls.Add(Me.TabControl6)
        Me.TabPage28.Controls.Add(Me.POS_Preview_Button)
        Me.TabPage28.Location = New System.Drawing.Point(134, 4)
        Me.TabPage28.Name = "TabPage28"
        Me.TabPage28.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage28.Size = New System.Drawing.Size(783, 512)
        Me.TabPage28.TabIndex = 9
        Me.TabPage28.Text = "Phys. Order Sheet"
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(12, 14)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(148, 20)
        Me.Label9.TabIndex = 86
        Me.Label9.Text = "Physician Order Sheet"
        Me.TabControl6.Controls.Add(Me.TabPage43)
        Me.TabControl6.Controls.Add(Me.TabPage47)
        Me.TabControl6.Controls.Add(Me.TabPage93)
        Me.TabControl6.Controls.Add(Me.TabPage1)
        Me.TabControl6.Location = New System.Drawing.Point(5, 51)
        Me.TabControl6.Name = "TabControl6"
        Me.TabControl6.SelectedIndex = 0
        Me.TabControl6.Size = New System.Drawing.Size(770, 379)
        Me.TabControl6.TabIndex = 77
        Me.TabPage43.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage43.Controls.Add(Me.Pos_Top_Font)
        Me.TabPage43.Controls.Add(Me.POS_Top)
        Me.TabPage43.Controls.Add(Me.POS_Top_Img_Clr)
        Me.TabPage43.Controls.Add(Me.Label185)
        Me.TabPage43.Controls.Add(Me.POS_Top_Image)
        Me.TabPage43.Controls.Add(Me.POS_Top_Img_Choose)
        Me.TabPage43.Location = New System.Drawing.Point(4, 24)
        Me.TabPage43.Name = "TabPage43"
        Me.TabPage43.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage43.Size = New System.Drawing.Size(762, 351)
        Me.TabPage43.TabIndex = 0
        Me.TabPage43.Text = "Top Section"
        Me.Pos_Top_Font.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Pos_Top_Font.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Pos_Top_Font.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pos_Top_Font.Location = New System.Drawing.Point(702, 62)
        Me.Pos_Top_Font.Margin = New System.Windows.Forms.Padding(0)
        Me.Pos_Top_Font.Name = "Pos_Top_Font"
        Me.Pos_Top_Font.Size = New System.Drawing.Size(40, 25)
        Me.Pos_Top_Font.TabIndex = 89
        Me.Pos_Top_Font.TabStop = False
        Me.Pos_Top_Font.Text = "Aa"
        Me.Pos_Top_Font.UseVisualStyleBackColor = False
        Me.POS_Top.AllowUserToResizeColumns = False
        Me.POS_Top.AllowUserToResizeRows = False
        Me.POS_Top.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.POS_Top.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn6})
        Me.POS_Top.Location = New System.Drawing.Point(8, 53)
        Me.POS_Top.Name = "POS_Top"
        Me.POS_Top.Size = New System.Drawing.Size(678, 223)
        Me.POS_Top.TabIndex = 87
        Me.DataGridViewTextBoxColumn6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn6.HeaderText = "Report Line"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.POS_Top_Img_Clr.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.POS_Top_Img_Clr.Location = New System.Drawing.Point(621, 22)
        Me.POS_Top_Img_Clr.Name = "POS_Top_Img_Clr"
        Me.POS_Top_Img_Clr.Size = New System.Drawing.Size(66, 23)
        Me.POS_Top_Img_Clr.TabIndex = 25
        Me.POS_Top_Img_Clr.Text = "Clear"
        Me.POS_Top_Img_Clr.UseVisualStyleBackColor = False
        Me.Label185.AutoSize = True
        Me.Label185.Location = New System.Drawing.Point(6, 25)
        Me.Label185.Name = "Label185"
        Me.Label185.Size = New System.Drawing.Size(48, 15)
        Me.Label185.TabIndex = 72
        Me.Label185.Text = "Image :"
        Me.POS_Top_Image.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.POS_Top_Image.Enabled = False
        Me.POS_Top_Image.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.POS_Top_Image.ForeColor = System.Drawing.Color.BlanchedAlmond
        Me.POS_Top_Image.Location = New System.Drawing.Point(56, 22)
        Me.POS_Top_Image.Name = "POS_Top_Image"
        Me.POS_Top_Image.Size = New System.Drawing.Size(525, 21)
        Me.POS_Top_Image.TabIndex = 71
        Me.POS_Top_Img_Choose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.POS_Top_Img_Choose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.POS_Top_Img_Choose.Location = New System.Drawing.Point(586, 22)
        Me.POS_Top_Img_Choose.Name = "POS_Top_Img_Choose"
        Me.POS_Top_Img_Choose.Size = New System.Drawing.Size(29, 23)
        Me.POS_Top_Img_Choose.TabIndex = 73
        Me.POS_Top_Img_Choose.TabStop = False
        Me.POS_Top_Img_Choose.Text = "..."
        Me.POS_Top_Img_Choose.UseVisualStyleBackColor = False
        Me.TabPage47.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage47.Controls.Add(Me.Pos_Bot_Font)
        Me.TabPage47.Controls.Add(Me.Pos_Bot_Text)
        Me.TabPage47.Controls.Add(Me.POS_bOT_Img_CleAR)
        Me.TabPage47.Controls.Add(Me.Label202)
        Me.TabPage47.Controls.Add(Me.POS_Bot_Image)
        Me.TabPage47.Controls.Add(Me.POS_Bot_Img_Choose)
        Me.TabPage47.Location = New System.Drawing.Point(4, 24)
        Me.TabPage47.Name = "TabPage47"
        Me.TabPage47.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage47.Size = New System.Drawing.Size(762, 351)
        Me.TabPage47.TabIndex = 4
        Me.TabPage47.Text = "Bottom Section"
        Me.Pos_Bot_Font.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Pos_Bot_Font.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Pos_Bot_Font.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pos_Bot_Font.Location = New System.Drawing.Point(702, 65)
        Me.Pos_Bot_Font.Margin = New System.Windows.Forms.Padding(0)
        Me.Pos_Bot_Font.Name = "Pos_Bot_Font"
        Me.Pos_Bot_Font.Size = New System.Drawing.Size(40, 25)
        Me.Pos_Bot_Font.TabIndex = 89
        Me.Pos_Bot_Font.TabStop = False
        Me.Pos_Bot_Font.Text = "Aa"
        Me.Pos_Bot_Font.UseVisualStyleBackColor = False
        Me.Pos_Bot_Text.AllowUserToResizeColumns = False
        Me.Pos_Bot_Text.AllowUserToResizeRows = False
        Me.Pos_Bot_Text.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Pos_Bot_Text.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn7})
        Me.Pos_Bot_Text.Location = New System.Drawing.Point(8, 53)
        Me.Pos_Bot_Text.Name = "Pos_Bot_Text"
        Me.Pos_Bot_Text.Size = New System.Drawing.Size(678, 223)
        Me.Pos_Bot_Text.TabIndex = 87
        Me.DataGridViewTextBoxColumn7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn7.HeaderText = "Report Line"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.POS_bOT_Img_CleAR.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.POS_bOT_Img_CleAR.Location = New System.Drawing.Point(621, 22)
        Me.POS_bOT_Img_CleAR.Name = "POS_bOT_Img_CleAR"
        Me.POS_bOT_Img_CleAR.Size = New System.Drawing.Size(66, 23)
        Me.POS_bOT_Img_CleAR.TabIndex = 74
        Me.POS_bOT_Img_CleAR.Text = "Clear"
        Me.POS_bOT_Img_CleAR.UseVisualStyleBackColor = False
        Me.Label202.AutoSize = True
        Me.Label202.Location = New System.Drawing.Point(6, 25)
        Me.Label202.Name = "Label202"
        Me.Label202.Size = New System.Drawing.Size(48, 15)
        Me.Label202.TabIndex = 82
        Me.Label202.Text = "Image :"
        Me.POS_Bot_Image.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.POS_Bot_Image.Enabled = False
        Me.POS_Bot_Image.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.POS_Bot_Image.ForeColor = System.Drawing.Color.BlanchedAlmond
        Me.POS_Bot_Image.Location = New System.Drawing.Point(56, 22)
        Me.POS_Bot_Image.Name = "POS_Bot_Image"
        Me.POS_Bot_Image.Size = New System.Drawing.Size(525, 21)
        Me.POS_Bot_Image.TabIndex = 81
        Me.POS_Bot_Img_Choose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.POS_Bot_Img_Choose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.POS_Bot_Img_Choose.Location = New System.Drawing.Point(586, 22)
        Me.POS_Bot_Img_Choose.Name = "POS_Bot_Img_Choose"
        Me.POS_Bot_Img_Choose.Size = New System.Drawing.Size(29, 23)
        Me.POS_Bot_Img_Choose.TabIndex = 83
        Me.POS_Bot_Img_Choose.TabStop = False
        Me.POS_Bot_Img_Choose.Text = "..."
        Me.POS_Bot_Img_Choose.UseVisualStyleBackColor = False
        Me.TabPage93.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage93.Controls.Add(Me.POS_logo)
        Me.TabPage93.Controls.Add(Me.POS_Fill_Date)
        Me.TabPage93.Controls.Add(Me.POS_Automatic)
        Me.TabPage93.Controls.Add(Me.QM_POS_Allergies)
        Me.TabPage93.Controls.Add(Me.POS_Title)
        Me.TabPage93.Controls.Add(Me.POS_Allergies)
        Me.TabPage93.Controls.Add(Me.POS_Photo)
        Me.TabPage93.Controls.Add(Me.Label119)
        Me.TabPage93.Controls.Add(Me.POS_Addr)
        Me.TabPage93.Controls.Add(Me.POS_Birth_Date)
        Me.TabPage93.Controls.Add(Me.QM_POS_Gender)
        Me.TabPage93.Controls.Add(Me.POS_Facility)
        Me.TabPage93.Controls.Add(Me.POS_Gender)
        Me.TabPage93.Controls.Add(Me.QM_POS_Patient_Photo)
        Me.TabPage93.Controls.Add(Me.QM_POS_Facility)
        Me.TabPage93.Controls.Add(Me.QM_POS_Birth_Date)
        Me.TabPage93.Controls.Add(Me.QM_POS_Patient_Adress)
        Me.TabPage93.Location = New System.Drawing.Point(4, 24)
        Me.TabPage93.Name = "TabPage93"
        Me.TabPage93.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage93.Size = New System.Drawing.Size(762, 351)
        Me.TabPage93.TabIndex = 5
        Me.TabPage93.Text = "Header"
        Me.POS_logo.AutoSize = True
        Me.POS_logo.Location = New System.Drawing.Point(25, 176)
        Me.POS_logo.Name = "POS_logo"
        Me.POS_logo.Size = New System.Drawing.Size(201, 19)
        Me.POS_logo.TabIndex = 89
        Me.POS_logo.Text = "Print Pharmacy Logo on Header"
        Me.POS_logo.UseVisualStyleBackColor = True
        Me.POS_Fill_Date.AutoSize = True
        Me.POS_Fill_Date.Location = New System.Drawing.Point(25, 151)
        Me.POS_Fill_Date.Name = "POS_Fill_Date"
        Me.POS_Fill_Date.Size = New System.Drawing.Size(99, 19)
        Me.POS_Fill_Date.TabIndex = 88
        Me.POS_Fill_Date.Text = "Print Fill Date"
        Me.POS_Fill_Date.UseVisualStyleBackColor = True
        Me.POS_Automatic.AutoSize = True
        Me.POS_Automatic.Location = New System.Drawing.Point(25, 54)
        Me.POS_Automatic.Name = "POS_Automatic"
        Me.POS_Automatic.Size = New System.Drawing.Size(193, 19)
        Me.POS_Automatic.TabIndex = 68
        Me.POS_Automatic.Text = "Automatically Print after Labels"
        Me.POS_Automatic.UseVisualStyleBackColor = True
        Me.QM_POS_Allergies.BackColor = System.Drawing.Color.FloralWhite
        Me.QM_POS_Allergies.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_POS_Allergies.ErrorImage = Nothing
        Me.QM_POS_Allergies.Image = My.Resources.Resources.info
        Me.QM_POS_Allergies.InitialImage = Nothing
        Me.QM_POS_Allergies.Location = New System.Drawing.Point(238, 106)
        Me.QM_POS_Allergies.Name = "QM_POS_Allergies"
        Me.QM_POS_Allergies.Size = New System.Drawing.Size(16, 16)
        Me.QM_POS_Allergies.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_POS_Allergies.TabIndex = 67
        Me.QM_POS_Allergies.TabStop = False
        Me.POS_Title.Location = New System.Drawing.Point(138, 19)
        Me.POS_Title.MaxLength = 60
        Me.POS_Title.Name = "POS_Title"
        Me.POS_Title.Size = New System.Drawing.Size(263, 21)
        Me.POS_Title.TabIndex = 56
        Me.POS_Allergies.AutoSize = True
        Me.POS_Allergies.Location = New System.Drawing.Point(25, 105)
        Me.POS_Allergies.Name = "POS_Allergies"
        Me.POS_Allergies.Size = New System.Drawing.Size(204, 19)
    End Sub

End Class
