Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart9()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.PRN_Sheet_Wdth.Location = New System.Drawing.Point(457, 71)
        Me.PRN_Sheet_Wdth.Name = "PRN_Sheet_Wdth"
        Me.PRN_Sheet_Wdth.Size = New System.Drawing.Size(126, 15)
        Me.PRN_Sheet_Wdth.TabIndex = 1
        Me.PRN_Sheet_Wdth.Text = "Total Report Width"
        '
        'PRN_Med_Sheet_Cols
        '
        Me.PRN_Med_Sheet_Cols.AllowUserToResizeColumns = False
        Me.PRN_Med_Sheet_Cols.AllowUserToResizeRows = False
        Me.PRN_Med_Sheet_Cols.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.PRN_Med_Sheet_Cols.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column_Name, Me.ColWidth})
        Me.PRN_Med_Sheet_Cols.Location = New System.Drawing.Point(6, 14)
        Me.PRN_Med_Sheet_Cols.Name = "PRN_Med_Sheet_Cols"
        Me.PRN_Med_Sheet_Cols.Size = New System.Drawing.Size(432, 287)
        Me.PRN_Med_Sheet_Cols.TabIndex = 0
        '
        'Column_Name
        '
        Me.Column_Name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column_Name.HeaderText = "Column Name"
        Me.Column_Name.MaxInputLength = 50
        Me.Column_Name.Name = "Column_Name"
        Me.Column_Name.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column_Name.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColWidth
        '
        Me.ColWidth.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColWidth.HeaderText = "Width"
        Me.ColWidth.MaxInputLength = 3
        Me.ColWidth.Name = "ColWidth"
        Me.ColWidth.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColWidth.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColWidth.Width = 44
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage5.Controls.Add(Me.Label10)
        Me.TabPage5.Controls.Add(Me.TabControl9)
        Me.TabPage5.Controls.Add(Me.Profile_Preview_Button)
        Me.TabPage5.Location = New System.Drawing.Point(134, 4)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(783, 512)
        Me.TabPage5.TabIndex = 15
        Me.TabPage5.Text = " Profile"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(12, 14)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(142, 20)
        Me.Label10.TabIndex = 87
        Me.Label10.Text = "Patient Profile Report"
        '
        'TabControl9
        '
        Me.TabControl9.Controls.Add(Me.TabPage55)
        Me.TabControl9.Controls.Add(Me.TabPage19)
        Me.TabControl9.Controls.Add(Me.TabPage56)
        Me.TabControl9.Controls.Add(Me.TabPage57)
        Me.TabControl9.Location = New System.Drawing.Point(5, 51)
        Me.TabControl9.Name = "TabControl9"
        Me.TabControl9.SelectedIndex = 0
        Me.TabControl9.Size = New System.Drawing.Size(770, 337)
        Me.TabControl9.TabIndex = 82
        '
        'TabPage55
        '
        Me.TabPage55.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage55.Controls.Add(Me.QM_Profile_Grouping)
        Me.TabPage55.Controls.Add(Me.Profile_Grouping)
        Me.TabPage55.Controls.Add(Me.Profile_Totals)
        Me.TabPage55.Controls.Add(Me.Profile_Med_Photos)
        Me.TabPage55.Controls.Add(Me.Profile_Signoff)
        Me.TabPage55.Controls.Add(Me.Profile_All_Meds)
        Me.TabPage55.Controls.Add(Me.Profile_Automatic)
        Me.TabPage55.Location = New System.Drawing.Point(4, 24)
        Me.TabPage55.Name = "TabPage55"
        Me.TabPage55.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage55.Size = New System.Drawing.Size(762, 309)
        Me.TabPage55.TabIndex = 5
        Me.TabPage55.Text = "Report Options"
        '
        'QM_Profile_Grouping
        '
        Me.QM_Profile_Grouping.BackColor = System.Drawing.Color.FloralWhite
        Me.QM_Profile_Grouping.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_Profile_Grouping.ErrorImage = Nothing
        Me.QM_Profile_Grouping.Image = My.Resources.Resources.info
        Me.QM_Profile_Grouping.InitialImage = Nothing
        Me.QM_Profile_Grouping.Location = New System.Drawing.Point(194, 118)
        Me.QM_Profile_Grouping.Name = "QM_Profile_Grouping"
        Me.QM_Profile_Grouping.Size = New System.Drawing.Size(16, 16)
        Me.QM_Profile_Grouping.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_Profile_Grouping.TabIndex = 75
        Me.QM_Profile_Grouping.TabStop = False
        '
        'Profile_Grouping
        '
        Me.Profile_Grouping.AutoSize = True
        Me.Profile_Grouping.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Profile_Grouping.Location = New System.Drawing.Point(17, 118)
        Me.Profile_Grouping.Name = "Profile_Grouping"
        Me.Profile_Grouping.Size = New System.Drawing.Size(137, 19)
        Me.Profile_Grouping.TabIndex = 74
        Me.Profile_Grouping.Text = "Apply Med Grouping"
        Me.Profile_Grouping.UseVisualStyleBackColor = True
        '
        'Profile_Totals
        '
        Me.Profile_Totals.AutoSize = True
        Me.Profile_Totals.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.Profile_Totals.Location = New System.Drawing.Point(17, 93)
        Me.Profile_Totals.Name = "Profile_Totals"
        Me.Profile_Totals.Size = New System.Drawing.Size(130, 19)
        Me.Profile_Totals.TabIndex = 20
        Me.Profile_Totals.Text = "Include Med Totals"
        Me.Profile_Totals.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Profile_Totals.UseVisualStyleBackColor = True
        '
        'Profile_Med_Photos
        '
        Me.Profile_Med_Photos.AutoSize = True
        Me.Profile_Med_Photos.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.Profile_Med_Photos.Location = New System.Drawing.Point(17, 68)
        Me.Profile_Med_Photos.Name = "Profile_Med_Photos"
        Me.Profile_Med_Photos.Size = New System.Drawing.Size(135, 19)
        Me.Profile_Med_Photos.TabIndex = 19
        Me.Profile_Med_Photos.Text = "Include Med Photos"
        Me.Profile_Med_Photos.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Profile_Med_Photos.UseVisualStyleBackColor = True
        '
        'Profile_Signoff
        '
        Me.Profile_Signoff.AutoSize = True
        Me.Profile_Signoff.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.Profile_Signoff.Location = New System.Drawing.Point(17, 45)
        Me.Profile_Signoff.Name = "Profile_Signoff"
        Me.Profile_Signoff.Size = New System.Drawing.Size(205, 19)
        Me.Profile_Signoff.TabIndex = 18
        Me.Profile_Signoff.Text = "Print Signoff Section on the Right"
        Me.Profile_Signoff.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Profile_Signoff.UseVisualStyleBackColor = True
        '
        'Profile_All_Meds
        '
        Me.Profile_All_Meds.AutoSize = True
        Me.Profile_All_Meds.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.Profile_All_Meds.Location = New System.Drawing.Point(17, 22)
        Me.Profile_All_Meds.Name = "Profile_All_Meds"
        Me.Profile_All_Meds.Size = New System.Drawing.Size(161, 19)
        Me.Profile_All_Meds.TabIndex = 17
        Me.Profile_All_Meds.Text = "Print ALL meds available"
        Me.Profile_All_Meds.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Profile_All_Meds.UseVisualStyleBackColor = True
        '
        'Profile_Automatic
        '
        Me.Profile_Automatic.AutoSize = True
        Me.Profile_Automatic.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.Profile_Automatic.Location = New System.Drawing.Point(255, 20)
        Me.Profile_Automatic.Name = "Profile_Automatic"
        Me.Profile_Automatic.Size = New System.Drawing.Size(193, 19)
        Me.Profile_Automatic.TabIndex = 16
        Me.Profile_Automatic.Text = "Automatically Print after Labels"
        Me.Profile_Automatic.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Profile_Automatic.UseVisualStyleBackColor = True
        '
        'TabPage19
        '
        Me.TabPage19.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage19.Controls.Add(Me.Profile_Logo)
        Me.TabPage19.Controls.Add(Me.Profile_Facility)
        Me.TabPage19.Controls.Add(Me.Profile_Patient_Photo)
        Me.TabPage19.Location = New System.Drawing.Point(4, 24)
        Me.TabPage19.Name = "TabPage19"
        Me.TabPage19.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage19.Size = New System.Drawing.Size(762, 309)
        Me.TabPage19.TabIndex = 6
        Me.TabPage19.Text = "Header Options"
        '
        'Profile_Logo
        '
        Me.Profile_Logo.AutoSize = True
        Me.Profile_Logo.Location = New System.Drawing.Point(17, 70)
        Me.Profile_Logo.Name = "Profile_Logo"
        Me.Profile_Logo.Size = New System.Drawing.Size(201, 19)
        Me.Profile_Logo.TabIndex = 47
        Me.Profile_Logo.Text = "Print Pharmacy Logo on Header"
        Me.Profile_Logo.UseVisualStyleBackColor = True
        '
        'Profile_Facility
        '
        Me.Profile_Facility.AutoSize = True
        Me.Profile_Facility.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.Profile_Facility.Location = New System.Drawing.Point(17, 45)
        Me.Profile_Facility.Name = "Profile_Facility"
        Me.Profile_Facility.Size = New System.Drawing.Size(129, 19)
        Me.Profile_Facility.TabIndex = 21
        Me.Profile_Facility.Text = "Include Facility Info"
        Me.Profile_Facility.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Profile_Facility.UseVisualStyleBackColor = True
        '
        'Profile_Patient_Photo
        '
        Me.Profile_Patient_Photo.AutoSize = True
        Me.Profile_Patient_Photo.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.Profile_Patient_Photo.Location = New System.Drawing.Point(17, 22)
        Me.Profile_Patient_Photo.Name = "Profile_Patient_Photo"
        Me.Profile_Patient_Photo.Size = New System.Drawing.Size(142, 19)
        Me.Profile_Patient_Photo.TabIndex = 20
        Me.Profile_Patient_Photo.Text = "Include Patient Photo"
        Me.Profile_Patient_Photo.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Profile_Patient_Photo.UseVisualStyleBackColor = True
        '
        'TabPage56
        '
        Me.TabPage56.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage56.Controls.Add(Me.Profile_Top_Font_Choose)
        Me.TabPage56.Controls.Add(Me.Profile_Top_Text)
        Me.TabPage56.Controls.Add(Me.Profile_Top_Image_Clear)
        Me.TabPage56.Controls.Add(Me.Label105)
        Me.TabPage56.Controls.Add(Me.Profile_Top_Image)
        Me.TabPage56.Controls.Add(Me.Profile_Top_Image_Choose)
        Me.TabPage56.Location = New System.Drawing.Point(4, 24)
        Me.TabPage56.Name = "TabPage56"
        Me.TabPage56.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage56.Size = New System.Drawing.Size(762, 309)
        Me.TabPage56.TabIndex = 0
        Me.TabPage56.Text = "Top Section"
        '
        'Profile_Top_Font_Choose
        '
        Me.Profile_Top_Font_Choose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Profile_Top_Font_Choose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Profile_Top_Font_Choose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Profile_Top_Font_Choose.Location = New System.Drawing.Point(702, 65)
        Me.Profile_Top_Font_Choose.Margin = New System.Windows.Forms.Padding(0)
        Me.Profile_Top_Font_Choose.Name = "Profile_Top_Font_Choose"
        Me.Profile_Top_Font_Choose.Size = New System.Drawing.Size(40, 25)
        Me.Profile_Top_Font_Choose.TabIndex = 90
        Me.Profile_Top_Font_Choose.TabStop = False
        Me.Profile_Top_Font_Choose.Text = "Aa"
        Me.Profile_Top_Font_Choose.UseVisualStyleBackColor = False
        '
        'Profile_Top_Text
        '
        Me.Profile_Top_Text.AllowUserToResizeColumns = False
        Me.Profile_Top_Text.AllowUserToResizeRows = False
        Me.Profile_Top_Text.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Profile_Top_Text.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn8})
        Me.Profile_Top_Text.Location = New System.Drawing.Point(8, 53)
        Me.Profile_Top_Text.Name = "Profile_Top_Text"
        Me.Profile_Top_Text.Size = New System.Drawing.Size(678, 223)
        Me.Profile_Top_Text.TabIndex = 75
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn8.HeaderText = "Report Line"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Profile_Top_Image_Clear
        '
        Me.Profile_Top_Image_Clear.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Profile_Top_Image_Clear.Location = New System.Drawing.Point(621, 22)
        Me.Profile_Top_Image_Clear.Name = "Profile_Top_Image_Clear"
        Me.Profile_Top_Image_Clear.Size = New System.Drawing.Size(66, 23)
        Me.Profile_Top_Image_Clear.TabIndex = 25
        Me.Profile_Top_Image_Clear.Text = "Clear"
        Me.Profile_Top_Image_Clear.UseVisualStyleBackColor = False
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Location = New System.Drawing.Point(6, 25)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(48, 15)
        Me.Label105.TabIndex = 72
        Me.Label105.Text = "Image :"
        '
        'Profile_Top_Image
        '
        Me.Profile_Top_Image.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Profile_Top_Image.Enabled = False
        Me.Profile_Top_Image.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Profile_Top_Image.ForeColor = System.Drawing.Color.BlanchedAlmond
        Me.Profile_Top_Image.Location = New System.Drawing.Point(56, 22)
        Me.Profile_Top_Image.Name = "Profile_Top_Image"
        Me.Profile_Top_Image.Size = New System.Drawing.Size(525, 21)
        Me.Profile_Top_Image.TabIndex = 71
        '
        'Profile_Top_Image_Choose
        '
        Me.Profile_Top_Image_Choose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Profile_Top_Image_Choose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Profile_Top_Image_Choose.Location = New System.Drawing.Point(586, 22)
        Me.Profile_Top_Image_Choose.Name = "Profile_Top_Image_Choose"
        Me.Profile_Top_Image_Choose.Size = New System.Drawing.Size(29, 23)
        Me.Profile_Top_Image_Choose.TabIndex = 73
        Me.Profile_Top_Image_Choose.TabStop = False
        Me.Profile_Top_Image_Choose.Text = "..."
        Me.Profile_Top_Image_Choose.UseVisualStyleBackColor = False
        '
        'TabPage57
        '
        Me.TabPage57.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage57.Controls.Add(Me.Profile_Bot_Font_Choose)
        Me.TabPage57.Controls.Add(Me.Profile_Bot_Text)
        Me.TabPage57.Controls.Add(Me.Profile_Bot_Image_Clear)
        Me.TabPage57.Controls.Add(Me.Label106)
        Me.TabPage57.Controls.Add(Me.Profile_Bot_Image)
        Me.TabPage57.Controls.Add(Me.PRofile_Bot_Image_Choose)
        Me.TabPage57.Location = New System.Drawing.Point(4, 24)
        Me.TabPage57.Name = "TabPage57"
        Me.TabPage57.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage57.Size = New System.Drawing.Size(762, 309)
        Me.TabPage57.TabIndex = 4
        Me.TabPage57.Text = "Bottom Section"
        '
        'Profile_Bot_Font_Choose
        '
        Me.Profile_Bot_Font_Choose.BackColor = System.Drawing.Color.LightGray
        Me.Profile_Bot_Font_Choose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Profile_Bot_Font_Choose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Profile_Bot_Font_Choose.Location = New System.Drawing.Point(702, 65)
        Me.Profile_Bot_Font_Choose.Margin = New System.Windows.Forms.Padding(0)
        Me.Profile_Bot_Font_Choose.Name = "Profile_Bot_Font_Choose"
        Me.Profile_Bot_Font_Choose.Size = New System.Drawing.Size(40, 25)
        Me.Profile_Bot_Font_Choose.TabIndex = 90
        Me.Profile_Bot_Font_Choose.TabStop = False
        Me.Profile_Bot_Font_Choose.Text = "Aa"
        Me.Profile_Bot_Font_Choose.UseVisualStyleBackColor = False
        '
        'Profile_Bot_Text
        '
        Me.Profile_Bot_Text.AllowUserToResizeColumns = False
        Me.Profile_Bot_Text.AllowUserToResizeRows = False
        Me.Profile_Bot_Text.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Profile_Bot_Text.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn9})
        Me.Profile_Bot_Text.Location = New System.Drawing.Point(8, 53)
        Me.Profile_Bot_Text.Name = "Profile_Bot_Text"
        Me.Profile_Bot_Text.Size = New System.Drawing.Size(678, 223)
        Me.Profile_Bot_Text.TabIndex = 84
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn9.HeaderText = "Report Line"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Profile_Bot_Image_Clear
        '
        Me.Profile_Bot_Image_Clear.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Profile_Bot_Image_Clear.Location = New System.Drawing.Point(621, 22)
        Me.Profile_Bot_Image_Clear.Name = "Profile_Bot_Image_Clear"
        Me.Profile_Bot_Image_Clear.Size = New System.Drawing.Size(66, 23)
        Me.Profile_Bot_Image_Clear.TabIndex = 74
        Me.Profile_Bot_Image_Clear.Text = "Clear"
        Me.Profile_Bot_Image_Clear.UseVisualStyleBackColor = False
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Location = New System.Drawing.Point(6, 25)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(48, 15)
        Me.Label106.TabIndex = 82
        Me.Label106.Text = "Image :"
        '
        'Profile_Bot_Image
        '
        Me.Profile_Bot_Image.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Profile_Bot_Image.Enabled = False
        Me.Profile_Bot_Image.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Profile_Bot_Image.ForeColor = System.Drawing.Color.BlanchedAlmond
        Me.Profile_Bot_Image.Location = New System.Drawing.Point(56, 22)
        Me.Profile_Bot_Image.Name = "Profile_Bot_Image"
        Me.Profile_Bot_Image.Size = New System.Drawing.Size(525, 21)
        Me.Profile_Bot_Image.TabIndex = 81
        '
        'PRofile_Bot_Image_Choose
        '
        Me.PRofile_Bot_Image_Choose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.PRofile_Bot_Image_Choose.Location = New System.Drawing.Point(586, 22)
        Me.PRofile_Bot_Image_Choose.Name = "PRofile_Bot_Image_Choose"
        Me.PRofile_Bot_Image_Choose.Size = New System.Drawing.Size(29, 23)
        Me.PRofile_Bot_Image_Choose.TabIndex = 83
        Me.PRofile_Bot_Image_Choose.TabStop = False
        Me.PRofile_Bot_Image_Choose.Text = "..."
        Me.PRofile_Bot_Image_Choose.UseVisualStyleBackColor = False
        '
        'Profile_Preview_Button
        '
        Me.Profile_Preview_Button.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Profile_Preview_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Profile_Preview_Button.Location = New System.Drawing.Point(677, 20)
        Me.Profile_Preview_Button.Name = "Profile_Preview_Button"
        Me.Profile_Preview_Button.Size = New System.Drawing.Size(94, 23)
        Me.Profile_Preview_Button.TabIndex = 81
        Me.Profile_Preview_Button.Text = "Show Preview"
        Me.Profile_Preview_Button.UseVisualStyleBackColor = False
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage4.Controls.Add(Me.Video_RxList)
        Me.TabPage4.Controls.Add(Me.Label8)
        Me.TabPage4.Controls.Add(Me.TabControl10)
        Me.TabPage4.Controls.Add(Me.RxLIst_Preview_Button)
        Me.TabPage4.Location = New System.Drawing.Point(134, 4)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(783, 512)
        Me.TabPage4.TabIndex = 14
        Me.TabPage4.Text = "RX List"
        '
        'Video_RxList
        '
        Me.Video_RxList.BackColor = System.Drawing.Color.FloralWhite
        Me.Video_RxList.BackgroundImage = CType(resources.GetObject("Video_RxList.BackgroundImage"), System.Drawing.Image)
        Me.Video_RxList.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Video_RxList.ErrorImage = Nothing
        Me.Video_RxList.InitialImage = Nothing
        Me.Video_RxList.Location = New System.Drawing.Point(743, 6)
        Me.Video_RxList.Name = "Video_RxList"
        Me.Video_RxList.Size = New System.Drawing.Size(34, 32)
        Me.Video_RxList.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Video_RxList.TabIndex = 86
        Me.Video_RxList.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(12, 14)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(112, 20)
        Me.Label8.TabIndex = 85
        Me.Label8.Text = "Prescription List"
        '
        'TabControl10
        '
        Me.TabControl10.Controls.Add(Me.TabPage58)
        Me.TabControl10.Controls.Add(Me.TabPage26)
        Me.TabControl10.Controls.Add(Me.TabPage59)
        Me.TabControl10.Controls.Add(Me.TabPage60)
        Me.TabControl10.Location = New System.Drawing.Point(5, 51)
        Me.TabControl10.Name = "TabControl10"
        Me.TabControl10.SelectedIndex = 0
        Me.TabControl10.Size = New System.Drawing.Size(770, 341)
        Me.TabControl10.TabIndex = 82
        '
        'TabPage58
        '
        Me.TabPage58.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage58.Controls.Add(Me.RxList_Logo)
        Me.TabPage58.Controls.Add(Me.QM_RxList_Grouping)
        Me.TabPage58.Controls.Add(Me.RxList_Grouping)
        Me.TabPage58.Controls.Add(Me.RXLIST_Comments)
        Me.TabPage58.Controls.Add(Me.RxList_Totals)
        Me.TabPage58.Controls.Add(Me.RXLIST_Location)
        Me.TabPage58.Controls.Add(Me.RXList_Patient_ID)
        Me.TabPage58.Controls.Add(Me.RXList_Allergies)
        Me.TabPage58.Controls.Add(Me.QM_RXlist_Pharm_Adress)
        Me.TabPage58.Controls.Add(Me.RXList_Pharm_Adr)
        Me.TabPage58.Controls.Add(Me.QM_Rxlist_Gender)
        Me.TabPage58.Controls.Add(Me.RXList_Gender)
        Me.TabPage58.Controls.Add(Me.QM_Rxlist_Facility)
        Me.TabPage58.Controls.Add(Me.QM_Rxlist_Patient_Adress)
        Me.TabPage58.Controls.Add(Me.QM_Rxlist_Birth_Date)
        Me.TabPage58.Controls.Add(Me.QM_RXList_Patient_Photo)
        Me.TabPage58.Controls.Add(Me.RXList_Facility_Info)
        Me.TabPage58.Controls.Add(Me.RxList_Birth)
        Me.TabPage58.Controls.Add(Me.RXList_Patient_Adr)
        Me.TabPage58.Controls.Add(Me.RxList_Patient_Photo)
        Me.TabPage58.Controls.Add(Me.RxList_Automatic)
        Me.TabPage58.Location = New System.Drawing.Point(4, 24)
        Me.TabPage58.Name = "TabPage58"
        Me.TabPage58.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage58.Size = New System.Drawing.Size(762, 313)
        Me.TabPage58.TabIndex = 5
        Me.TabPage58.Text = "Header Options"
        '
        'RxList_Logo
        '
        Me.RxList_Logo.AutoSize = True
        Me.RxList_Logo.Location = New System.Drawing.Point(6, 65)
        Me.RxList_Logo.Name = "RxList_Logo"
        Me.RxList_Logo.Size = New System.Drawing.Size(201, 19)
        Me.RxList_Logo.TabIndex = 74
        Me.RxList_Logo.Text = "Print Pharmacy Logo on Header"
        Me.RxList_Logo.UseVisualStyleBackColor = True
        '
        'QM_RxList_Grouping
        '
        Me.QM_RxList_Grouping.BackColor = System.Drawing.Color.FloralWhite
        Me.QM_RxList_Grouping.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_RxList_Grouping.ErrorImage = Nothing
        Me.QM_RxList_Grouping.Image = My.Resources.Resources.info
        Me.QM_RxList_Grouping.InitialImage = Nothing
        Me.QM_RxList_Grouping.Location = New System.Drawing.Point(491, 160)
        Me.QM_RxList_Grouping.Name = "QM_RxList_Grouping"
        Me.QM_RxList_Grouping.Size = New System.Drawing.Size(16, 16)
        Me.QM_RxList_Grouping.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_RxList_Grouping.TabIndex = 73
        Me.QM_RxList_Grouping.TabStop = False
        '
        'RxList_Grouping
        '
        Me.RxList_Grouping.AutoSize = True
        Me.RxList_Grouping.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RxList_Grouping.Location = New System.Drawing.Point(314, 160)
        Me.RxList_Grouping.Name = "RxList_Grouping"
        Me.RxList_Grouping.Size = New System.Drawing.Size(137, 19)
        Me.RxList_Grouping.TabIndex = 72
        Me.RxList_Grouping.Text = "Apply Med Grouping"
        Me.RxList_Grouping.UseVisualStyleBackColor = True
        '
        'RXLIST_Comments
        '
        Me.RXLIST_Comments.AutoSize = True
        Me.RXLIST_Comments.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.RXLIST_Comments.Location = New System.Drawing.Point(6, 185)
        Me.RXLIST_Comments.Name = "RXLIST_Comments"
        Me.RXLIST_Comments.Size = New System.Drawing.Size(155, 19)
        Me.RXLIST_Comments.TabIndex = 61
        Me.RXLIST_Comments.Text = "Print Patient Comments"
        Me.RXLIST_Comments.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.RXLIST_Comments.UseVisualStyleBackColor = True
        '
        'RxList_Totals
        '
        Me.RxList_Totals.AutoSize = True
        Me.RxList_Totals.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.RxList_Totals.Location = New System.Drawing.Point(314, 136)
        Me.RxList_Totals.Name = "RxList_Totals"
        Me.RxList_Totals.Size = New System.Drawing.Size(130, 19)
        Me.RxList_Totals.TabIndex = 60
        Me.RxList_Totals.Text = "Include Med Totals"
        Me.RxList_Totals.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.RxList_Totals.UseVisualStyleBackColor = True
        '
        'RXLIST_Location
        '
        Me.RXLIST_Location.AutoSize = True
        Me.RXLIST_Location.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.RXLIST_Location.Location = New System.Drawing.Point(6, 161)
        Me.RXLIST_Location.Name = "RXLIST_Location"
        Me.RXLIST_Location.Size = New System.Drawing.Size(142, 19)
        Me.RXLIST_Location.TabIndex = 59
        Me.RXLIST_Location.Text = "Print Patient Location"
        Me.RXLIST_Location.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.RXLIST_Location.UseVisualStyleBackColor = True
        '
        'RXList_Patient_ID
        '
        Me.RXList_Patient_ID.AutoSize = True
        Me.RXList_Patient_ID.Location = New System.Drawing.Point(314, 112)
        Me.RXList_Patient_ID.Name = "RXList_Patient_ID"
        Me.RXList_Patient_ID.Size = New System.Drawing.Size(117, 19)
        Me.RXList_Patient_ID.TabIndex = 58
        Me.RXList_Patient_ID.Text = "Print Patient ID #"
        Me.RXList_Patient_ID.UseVisualStyleBackColor = True
        '
        'RXList_Allergies
        '
        Me.RXList_Allergies.AutoSize = True
        Me.RXList_Allergies.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.RXList_Allergies.Location = New System.Drawing.Point(6, 138)
        Me.RXList_Allergies.Name = "RXList_Allergies"
        Me.RXList_Allergies.Size = New System.Drawing.Size(101, 19)
        Me.RXList_Allergies.TabIndex = 57
        Me.RXList_Allergies.Text = "Print Allergies"
        Me.RXList_Allergies.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.RXList_Allergies.UseVisualStyleBackColor = True
        '
        'QM_RXlist_Pharm_Adress
        '
        Me.QM_RXlist_Pharm_Adress.BackColor = System.Drawing.Color.FloralWhite
        Me.QM_RXlist_Pharm_Adress.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_RXlist_Pharm_Adress.ErrorImage = Nothing
        Me.QM_RXlist_Pharm_Adress.Image = My.Resources.Resources.info
        Me.QM_RXlist_Pharm_Adress.InitialImage = Nothing
        Me.QM_RXlist_Pharm_Adress.Location = New System.Drawing.Point(255, 115)
        Me.QM_RXlist_Pharm_Adress.Name = "QM_RXlist_Pharm_Adress"
        Me.QM_RXlist_Pharm_Adress.Size = New System.Drawing.Size(16, 16)
        Me.QM_RXlist_Pharm_Adress.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_RXlist_Pharm_Adress.TabIndex = 56
        Me.QM_RXlist_Pharm_Adress.TabStop = False
        '
        'RXList_Pharm_Adr
        '
        Me.RXList_Pharm_Adr.AutoSize = True
        Me.RXList_Pharm_Adr.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.RXList_Pharm_Adr.Location = New System.Drawing.Point(6, 115)
        Me.RXList_Pharm_Adr.Name = "RXList_Pharm_Adr"
        Me.RXList_Pharm_Adr.Size = New System.Drawing.Size(156, 19)
        Me.RXList_Pharm_Adr.TabIndex = 55
        Me.RXList_Pharm_Adr.Text = "Print Pharmacy Address"
        Me.RXList_Pharm_Adr.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.RXList_Pharm_Adr.UseVisualStyleBackColor = True
        '
        'QM_Rxlist_Gender
        '
        Me.QM_Rxlist_Gender.BackColor = System.Drawing.Color.FloralWhite
        Me.QM_Rxlist_Gender.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_Rxlist_Gender.ErrorImage = Nothing
        Me.QM_Rxlist_Gender.Image = My.Resources.Resources.info
        Me.QM_Rxlist_Gender.InitialImage = Nothing
        Me.QM_Rxlist_Gender.Location = New System.Drawing.Point(491, 90)
        Me.QM_Rxlist_Gender.Name = "QM_Rxlist_Gender"
        Me.QM_Rxlist_Gender.Size = New System.Drawing.Size(16, 16)
        Me.QM_Rxlist_Gender.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_Rxlist_Gender.TabIndex = 54
        Me.QM_Rxlist_Gender.TabStop = False
        '
        'RXList_Gender
        '
        Me.RXList_Gender.AutoSize = True
        Me.RXList_Gender.Location = New System.Drawing.Point(314, 89)
        Me.RXList_Gender.Name = "RXList_Gender"
        Me.RXList_Gender.Size = New System.Drawing.Size(136, 19)
        Me.RXList_Gender.TabIndex = 53
        Me.RXList_Gender.Text = "Print Patient Gender"
        Me.RXList_Gender.UseVisualStyleBackColor = True
        '
        'QM_Rxlist_Facility
        '
        Me.QM_Rxlist_Facility.BackColor = System.Drawing.Color.FloralWhite
        Me.QM_Rxlist_Facility.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_Rxlist_Facility.ErrorImage = Nothing
        Me.QM_Rxlist_Facility.Image = My.Resources.Resources.info
        Me.QM_Rxlist_Facility.InitialImage = Nothing
        Me.QM_Rxlist_Facility.Location = New System.Drawing.Point(255, 91)
        Me.QM_Rxlist_Facility.Name = "QM_Rxlist_Facility"
        Me.QM_Rxlist_Facility.Size = New System.Drawing.Size(16, 16)
        Me.QM_Rxlist_Facility.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_Rxlist_Facility.TabIndex = 50
        Me.QM_Rxlist_Facility.TabStop = False
        '
        'QM_Rxlist_Patient_Adress
        '
        Me.QM_Rxlist_Patient_Adress.BackColor = System.Drawing.Color.FloralWhite
        Me.QM_Rxlist_Patient_Adress.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_Rxlist_Patient_Adress.ErrorImage = Nothing
        Me.QM_Rxlist_Patient_Adress.Image = My.Resources.Resources.info
        Me.QM_Rxlist_Patient_Adress.InitialImage = Nothing
        Me.QM_Rxlist_Patient_Adress.Location = New System.Drawing.Point(491, 41)
        Me.QM_Rxlist_Patient_Adress.Name = "QM_Rxlist_Patient_Adress"
        Me.QM_Rxlist_Patient_Adress.Size = New System.Drawing.Size(16, 16)
        Me.QM_Rxlist_Patient_Adress.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_Rxlist_Patient_Adress.TabIndex = 52
        Me.QM_Rxlist_Patient_Adress.TabStop = False
        '
        'QM_Rxlist_Birth_Date
        '
        Me.QM_Rxlist_Birth_Date.BackColor = System.Drawing.Color.FloralWhite
        Me.QM_Rxlist_Birth_Date.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_Rxlist_Birth_Date.ErrorImage = Nothing
        Me.QM_Rxlist_Birth_Date.Image = My.Resources.Resources.info
        Me.QM_Rxlist_Birth_Date.InitialImage = Nothing
        Me.QM_Rxlist_Birth_Date.Location = New System.Drawing.Point(491, 64)
        Me.QM_Rxlist_Birth_Date.Name = "QM_Rxlist_Birth_Date"
        Me.QM_Rxlist_Birth_Date.Size = New System.Drawing.Size(16, 16)
        Me.QM_Rxlist_Birth_Date.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_Rxlist_Birth_Date.TabIndex = 49
        Me.QM_Rxlist_Birth_Date.TabStop = False
        '
        'QM_RXList_Patient_Photo
        '
        Me.QM_RXList_Patient_Photo.BackColor = System.Drawing.Color.FloralWhite
        Me.QM_RXList_Patient_Photo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_RXList_Patient_Photo.ErrorImage = Nothing
        Me.QM_RXList_Patient_Photo.Image = My.Resources.Resources.info
        Me.QM_RXList_Patient_Photo.InitialImage = Nothing
        Me.QM_RXList_Patient_Photo.Location = New System.Drawing.Point(255, 42)
        Me.QM_RXList_Patient_Photo.Name = "QM_RXList_Patient_Photo"
        Me.QM_RXList_Patient_Photo.Size = New System.Drawing.Size(16, 16)
        Me.QM_RXList_Patient_Photo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_RXList_Patient_Photo.TabIndex = 51
        Me.QM_RXList_Patient_Photo.TabStop = False
        '
        'RXList_Facility_Info
        '
        Me.RXList_Facility_Info.AutoSize = True
        Me.RXList_Facility_Info.Location = New System.Drawing.Point(6, 90)
        Me.RXList_Facility_Info.Name = "RXList_Facility_Info"
        Me.RXList_Facility_Info.Size = New System.Drawing.Size(114, 19)
        Me.RXList_Facility_Info.TabIndex = 47
        Me.RXList_Facility_Info.Text = "Print Facility Info"
        Me.RXList_Facility_Info.UseVisualStyleBackColor = True
        '
        'RxList_Birth
        '
        Me.RxList_Birth.AutoSize = True
        Me.RxList_Birth.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.RxList_Birth.Location = New System.Drawing.Point(314, 65)
        Me.RxList_Birth.Name = "RxList_Birth"
        Me.RxList_Birth.Size = New System.Drawing.Size(149, 19)
        Me.RxList_Birth.TabIndex = 48
        Me.RxList_Birth.Text = "Print Patient Birth Date"
        Me.RxList_Birth.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.RxList_Birth.UseVisualStyleBackColor = True
        '
        'RXList_Patient_Adr
        '
        Me.RXList_Patient_Adr.AutoSize = True
        Me.RXList_Patient_Adr.Location = New System.Drawing.Point(314, 41)
        Me.RXList_Patient_Adr.Name = "RXList_Patient_Adr"
        Me.RXList_Patient_Adr.Size = New System.Drawing.Size(139, 19)
        Me.RXList_Patient_Adr.TabIndex = 45
        Me.RXList_Patient_Adr.Text = "Print Patient Address"
        Me.RXList_Patient_Adr.UseVisualStyleBackColor = True
        '
        'RxList_Patient_Photo
        '
        Me.RxList_Patient_Photo.AutoSize = True
        Me.RxList_Patient_Photo.Location = New System.Drawing.Point(6, 42)
        Me.RxList_Patient_Photo.Name = "RxList_Patient_Photo"
        Me.RxList_Patient_Photo.Size = New System.Drawing.Size(245, 19)
        Me.RxList_Patient_Photo.TabIndex = 46
        Me.RxList_Patient_Photo.Text = "Print Patient Photo in Header if available"
        Me.RxList_Patient_Photo.UseVisualStyleBackColor = True
        '
        'RxList_Automatic
        '
        Me.RxList_Automatic.AutoSize = True
        Me.RxList_Automatic.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.RxList_Automatic.Location = New System.Drawing.Point(6, 19)
        Me.RxList_Automatic.Name = "RxList_Automatic"
        Me.RxList_Automatic.Size = New System.Drawing.Size(193, 19)
        Me.RxList_Automatic.TabIndex = 16
        Me.RxList_Automatic.Text = "Automatically Print after Labels"
        Me.RxList_Automatic.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.RxList_Automatic.UseVisualStyleBackColor = True
        '
        'TabPage26
        '
        Me.TabPage26.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage26.Controls.Add(Me.Label248)
        Me.TabPage26.Controls.Add(Me.RxList_Report_Width)
        Me.TabPage26.Controls.Add(Me.Label241)
        Me.TabPage26.Controls.Add(Me.RxList_In_Fields)
        Me.TabPage26.Controls.Add(Me.RxList_Avail_Fields)
        Me.TabPage26.Controls.Add(Me.Label226)
        Me.TabPage26.Controls.Add(Me.Label232)
        Me.TabPage26.Controls.Add(Me.downBtn)
        Me.TabPage26.Controls.Add(Me.upBtn)
        Me.TabPage26.Controls.Add(Me.deselectBtn)
        Me.TabPage26.Controls.Add(Me.selectbtn)
        Me.TabPage26.Controls.Add(Me.Rx_List_Med_Sort)
        Me.TabPage26.Controls.Add(Me.Label205)
        Me.TabPage26.Controls.Add(Me.RxList_Treatments)
        Me.TabPage26.Controls.Add(Me.RXList_All_Meds)
        Me.TabPage26.Location = New System.Drawing.Point(4, 24)
        Me.TabPage26.Name = "TabPage26"
        Me.TabPage26.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage26.Size = New System.Drawing.Size(762, 313)
        Me.TabPage26.TabIndex = 6
        Me.TabPage26.Text = "Body Options"
        '
        'Label248
        '
        Me.Label248.AutoSize = True
        Me.Label248.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label248.Location = New System.Drawing.Point(314, 54)
        Me.Label248.Name = "Label248"
        Me.Label248.Size = New System.Drawing.Size(178, 15)
        Me.Label248.TabIndex = 108
        Me.Label248.Text = "( Max Width Suggested : 1050 )"
        '
        'RxList_Report_Width
        '
        Me.RxList_Report_Width.AutoSize = True
        Me.RxList_Report_Width.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RxList_Report_Width.Location = New System.Drawing.Point(403, 74)
        Me.RxList_Report_Width.Name = "RxList_Report_Width"
        Me.RxList_Report_Width.Size = New System.Drawing.Size(92, 16)
        Me.RxList_Report_Width.TabIndex = 107
        Me.RxList_Report_Width.Text = "Report Fields"
        '
        'Label241
        '
        Me.Label241.AutoSize = True
        Me.Label241.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label241.Location = New System.Drawing.Point(316, 74)
        Me.Label241.Name = "Label241"
        Me.Label241.Size = New System.Drawing.Size(87, 16)
        Me.Label241.TabIndex = 106
        Me.Label241.Text = "Total Width :"
        '
        'RxList_In_Fields
        '
        Me.RxList_In_Fields.AllowUserToAddRows = False
        Me.RxList_In_Fields.AllowUserToDeleteRows = False
        Me.RxList_In_Fields.AllowUserToResizeColumns = False
        Me.RxList_In_Fields.AllowUserToResizeRows = False
        Me.RxList_In_Fields.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.RxList_In_Fields.BackgroundColor = System.Drawing.Color.White
        Me.RxList_In_Fields.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.RxList_In_Fields.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.RxList_In_Fields.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn24, Me.DataGridViewTextBoxColumn25, Me.Fld_Width, Me.Fld_Font, Me.Fld_Size, Me.Fld_Style})
        Me.RxList_In_Fields.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.RxList_In_Fields.Location = New System.Drawing.Point(75, 94)
        Me.RxList_In_Fields.MultiSelect = False
        Me.RxList_In_Fields.ReadOnly = True
        Me.RxList_In_Fields.Name = "RxList_In_Fields"
        Me.RxList_In_Fields.RowHeadersVisible = False
        Me.RxList_In_Fields.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.RxList_In_Fields.Size = New System.Drawing.Size(419, 215)
        Me.RxList_In_Fields.TabIndex = 105
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.HeaderText = "Ordre"
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewTextBoxColumn24.Visible = False
        '
        'DataGridViewTextBoxColumn25
        '
        Me.DataGridViewTextBoxColumn25.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn25.HeaderText = "Field Name"
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        Me.DataGridViewTextBoxColumn25.Width = 120
        '
        'Fld_Width
        '
        Me.Fld_Width.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Fld_Width.HeaderText = "Width"
        Me.Fld_Width.Name = "Fld_Width"
        Me.Fld_Width.Width = 63
        '
        'Fld_Font
        '
        Me.Fld_Font.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Fld_Font.HeaderText = "Font"
        Me.Fld_Font.Name = "Fld_Font"
        Me.Fld_Font.Width = 70
        '
        'Fld_Size
        '
        Me.Fld_Size.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Fld_Size.HeaderText = "Size"
        Me.Fld_Size.Name = "Fld_Size"
        Me.Fld_Size.Width = 56
        '
        'Fld_Style
        '
        Me.Fld_Style.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Fld_Style.HeaderText = "Style"
        Me.Fld_Style.Name = "Fld_Style"
        '
        'RxList_Avail_Fields
        '
        Me.RxList_Avail_Fields.AllowUserToAddRows = False
        Me.RxList_Avail_Fields.AllowUserToDeleteRows = False
        Me.RxList_Avail_Fields.AllowUserToResizeColumns = False
        Me.RxList_Avail_Fields.AllowUserToResizeRows = False
        Me.RxList_Avail_Fields.BackgroundColor = System.Drawing.Color.White
        Me.RxList_Avail_Fields.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.RxList_Avail_Fields.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.RxList_Avail_Fields.ColumnHeadersVisible = False
        Me.RxList_Avail_Fields.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Target_View})
        Me.RxList_Avail_Fields.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.RxList_Avail_Fields.GridColor = System.Drawing.Color.White
        Me.RxList_Avail_Fields.Location = New System.Drawing.Point(569, 94)
        Me.RxList_Avail_Fields.MultiSelect = False
        Me.RxList_Avail_Fields.Name = "RxList_Avail_Fields"
        Me.RxList_Avail_Fields.RowHeadersVisible = False
        Me.RxList_Avail_Fields.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.RxList_Avail_Fields.Size = New System.Drawing.Size(159, 215)
        Me.RxList_Avail_Fields.TabIndex = 104
        '
        'Target_View
        '
        Me.Target_View.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Target_View.DefaultCellStyle = DataGridViewCellStyle10
        Me.Target_View.HeaderText = "Column1"
        Me.Target_View.Name = "Target_View"
        Me.Target_View.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'Label226
        '
        Me.Label226.AutoSize = True
        Me.Label226.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label226.Location = New System.Drawing.Point(72, 74)
        Me.Label226.Name = "Label226"
        Me.Label226.Size = New System.Drawing.Size(92, 16)
        Me.Label226.TabIndex = 103
        Me.Label226.Text = "Report Fields"
        '
        'Label232
        '
        Me.Label232.AutoSize = True
        Me.Label232.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label232.Location = New System.Drawing.Point(568, 75)
        Me.Label232.Name = "Label232"
        Me.Label232.Size = New System.Drawing.Size(108, 16)
        Me.Label232.TabIndex = 102
        Me.Label232.Text = "Available Fields"
        '
        'downBtn
        '
        Me.downBtn.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.downBtn.Location = New System.Drawing.Point(10, 199)
        Me.downBtn.Name = "downBtn"
        Me.downBtn.Size = New System.Drawing.Size(51, 23)
        Me.downBtn.TabIndex = 101
        Me.downBtn.Text = "Down"
        Me.downBtn.UseVisualStyleBackColor = False
        '
        'upBtn
        '
        Me.upBtn.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.upBtn.Location = New System.Drawing.Point(10, 155)
        Me.upBtn.Name = "upBtn"
        Me.upBtn.Size = New System.Drawing.Size(51, 23)
        Me.upBtn.TabIndex = 100
        Me.upBtn.Text = "Up"
        Me.upBtn.UseVisualStyleBackColor = False
        '
        'deselectBtn
        '
        Me.deselectBtn.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.deselectBtn.Location = New System.Drawing.Point(500, 170)
        Me.deselectBtn.Name = "deselectBtn"
        Me.deselectBtn.Size = New System.Drawing.Size(54, 23)
        Me.deselectBtn.TabIndex = 99
        Me.deselectBtn.Text = "==>"
        Me.deselectBtn.UseVisualStyleBackColor = False
        '
        'selectbtn
        '
        Me.selectbtn.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.selectbtn.Location = New System.Drawing.Point(500, 199)
        Me.selectbtn.Name = "selectbtn"
        Me.selectbtn.Size = New System.Drawing.Size(54, 23)
        Me.selectbtn.TabIndex = 98
        Me.selectbtn.Text = "<=="
        Me.selectbtn.UseVisualStyleBackColor = False
        '
        'Rx_List_Med_Sort
        '
        Me.Rx_List_Med_Sort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Rx_List_Med_Sort.FormattingEnabled = True
        Me.Rx_List_Med_Sort.Items.AddRange(New Object() {"None (Default)", "Rx Number", "Drug Name", "NDC Number", "Intake Times"})
        Me.Rx_List_Med_Sort.Location = New System.Drawing.Point(480, 19)
        Me.Rx_List_Med_Sort.Name = "Rx_List_Med_Sort"
        Me.Rx_List_Med_Sort.Size = New System.Drawing.Size(124, 23)
        Me.Rx_List_Med_Sort.TabIndex = 96
        '
        'Label205
        '
        Me.Label205.AutoSize = True
        Me.Label205.Location = New System.Drawing.Point(316, 25)
        Me.Label205.Name = "Label205"
        Me.Label205.Size = New System.Drawing.Size(158, 15)
        Me.Label205.TabIndex = 97
        Me.Label205.Text = "Medication Sort Sequence :"
        '
        'RxList_Treatments
        '
        Me.RxList_Treatments.AutoSize = True
        Me.RxList_Treatments.Location = New System.Drawing.Point(8, 21)
        Me.RxList_Treatments.Name = "RxList_Treatments"
        Me.RxList_Treatments.Size = New System.Drawing.Size(131, 19)
        Me.RxList_Treatments.TabIndex = 95
        Me.RxList_Treatments.Text = "Include Treatments"
        Me.RxList_Treatments.UseVisualStyleBackColor = True
        '
        'RXList_All_Meds
        '
        Me.RXList_All_Meds.AutoSize = True
        Me.RXList_All_Meds.Location = New System.Drawing.Point(8, 42)
        Me.RXList_All_Meds.Name = "RXList_All_Meds"
        Me.RXList_All_Meds.Size = New System.Drawing.Size(109, 19)
        Me.RXList_All_Meds.TabIndex = 94
        Me.RXList_All_Meds.Text = "Print ALL Meds"
        Me.RXList_All_Meds.UseVisualStyleBackColor = True
        '
        'TabPage59
        '
        Me.TabPage59.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage59.Controls.Add(Me.RxList_Top_Font_Choose)
        Me.TabPage59.Controls.Add(Me.RXList_Top_Text)
        Me.TabPage59.Controls.Add(Me.RXList_Top_Image_Clear)
        Me.TabPage59.Controls.Add(Me.Label107)
        Me.TabPage59.Controls.Add(Me.RXList_Top_Image)
        Me.TabPage59.Controls.Add(Me.RxList_Top_Image_Choose)
        Me.TabPage59.Location = New System.Drawing.Point(4, 24)
        Me.TabPage59.Name = "TabPage59"
        Me.TabPage59.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage59.Size = New System.Drawing.Size(762, 313)
        Me.TabPage59.TabIndex = 0
        Me.TabPage59.Text = "Top Section"
        '
        'RxList_Top_Font_Choose
        '
        Me.RxList_Top_Font_Choose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.RxList_Top_Font_Choose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.RxList_Top_Font_Choose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RxList_Top_Font_Choose.Location = New System.Drawing.Point(702, 65)
        Me.RxList_Top_Font_Choose.Margin = New System.Windows.Forms.Padding(0)
        Me.RxList_Top_Font_Choose.Name = "RxList_Top_Font_Choose"
        Me.RxList_Top_Font_Choose.Size = New System.Drawing.Size(40, 25)
        Me.RxList_Top_Font_Choose.TabIndex = 91
        Me.RxList_Top_Font_Choose.TabStop = False
        Me.RxList_Top_Font_Choose.Text = "Aa"
        Me.RxList_Top_Font_Choose.UseVisualStyleBackColor = False
        '
        'RXList_Top_Text
        '
        Me.RXList_Top_Text.AllowUserToResizeColumns = False
        Me.RXList_Top_Text.AllowUserToResizeRows = False
        Me.RXList_Top_Text.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.RXList_Top_Text.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn10})
        Me.RXList_Top_Text.Location = New System.Drawing.Point(8, 53)
        Me.RXList_Top_Text.MultiSelect = False
        Me.RXList_Top_Text.Name = "RXList_Top_Text"
        Me.RXList_Top_Text.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.RXList_Top_Text.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.RXList_Top_Text.Size = New System.Drawing.Size(678, 223)
        Me.RXList_Top_Text.TabIndex = 75
        Me.ToolTip1.SetToolTip(Me.RXList_Top_Text, "Right-Click the mouse to get a list of Fields that will use Patient or Pharmacy i" &
        "nformation in the Text")
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn10.ContextMenuStrip = Me.ContextMenu_MetaData
        Me.DataGridViewTextBoxColumn10.HeaderText = "Report Line"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn10.ToolTipText = "Right-Click the mouse to get a list of Fields that will use Patient or Pharmacy i" &
    "nformation in the Text"
        '
        'ContextMenu_MetaData
        '
        Me.ContextMenu_MetaData.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PatientInformationToolStripMenuItem, Me.PatientDrInfoToolStripMenuItem, Me.OtherPatientInfoToolStripMenuItem, Me.PharmacyInfoToolStripMenuItem})
        Me.ContextMenu_MetaData.Name = "ContextMenu_MetaData"
        Me.ContextMenu_MetaData.Size = New System.Drawing.Size(178, 92)
        '
        'PatientInformationToolStripMenuItem
        '
        Me.PatientInformationToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FIRSTNAMEToolStripMenuItem, Me.FileNoToolStripMenuItem, Me.LastNameToolStripMenuItem, Me.BirthNameToolStripMenuItem, Me.BirthDateToolStripMenuItem, Me.AddressToolStripMenuItem, Me.Address2ToolStripMenuItem, Me.CityToolStripMenuItem, Me.StateToolStripMenuItem, Me.ZipToolStripMenuItem, Me.PhoneToolStripMenuItem, Me.LanguageToolStripMenuItem, Me.LocationToolStripMenuItem, Me.FacilityToolStripMenuItem, Me.AllergiesToolStripMenuItem, Me.DiagnosisToolStripMenuItem, Me.GenderToolStripMenuItem, Me.OtherInfoToolStripMenuItem, Me.CommentsToolStripMenuItem})
        Me.PatientInformationToolStripMenuItem.Name = "PatientInformationToolStripMenuItem"
        Me.PatientInformationToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.PatientInformationToolStripMenuItem.Text = "Patient Information"
        '
        'FIRSTNAMEToolStripMenuItem
        '
        Me.FIRSTNAMEToolStripMenuItem.Name = "FIRSTNAMEToolStripMenuItem"
        Me.FIRSTNAMEToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.FIRSTNAMEToolStripMenuItem.Text = "FIRSTNAME"
        '
        'FileNoToolStripMenuItem
        '
        Me.FileNoToolStripMenuItem.Name = "FileNoToolStripMenuItem"
        Me.FileNoToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.FileNoToolStripMenuItem.Text = "File No"
        '
        'LastNameToolStripMenuItem
        '
        Me.LastNameToolStripMenuItem.Name = "LastNameToolStripMenuItem"
        Me.LastNameToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.LastNameToolStripMenuItem.Text = "Last Name"
        '
        'BirthNameToolStripMenuItem
        '
        Me.BirthNameToolStripMenuItem.Name = "BirthNameToolStripMenuItem"
        Me.BirthNameToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.BirthNameToolStripMenuItem.Text = "Birth Name"
        '
        'BirthDateToolStripMenuItem
        '
        Me.BirthDateToolStripMenuItem.Name = "BirthDateToolStripMenuItem"
        Me.BirthDateToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.BirthDateToolStripMenuItem.Text = "Birth Date"
        '
        'AddressToolStripMenuItem
        '
        Me.AddressToolStripMenuItem.Name = "AddressToolStripMenuItem"
        Me.AddressToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.AddressToolStripMenuItem.Text = "Address"
        '
        'Address2ToolStripMenuItem
        '
        Me.Address2ToolStripMenuItem.Name = "Address2ToolStripMenuItem"
        Me.Address2ToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.Address2ToolStripMenuItem.Text = "Address #2"
        '
        'CityToolStripMenuItem
        '
        Me.CityToolStripMenuItem.Name = "CityToolStripMenuItem"
        Me.CityToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.CityToolStripMenuItem.Text = "City"
        '
        'StateToolStripMenuItem
        '
        Me.StateToolStripMenuItem.Name = "StateToolStripMenuItem"
        Me.StateToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.StateToolStripMenuItem.Text = "State"
        '
        'ZipToolStripMenuItem
        '
        Me.ZipToolStripMenuItem.Name = "ZipToolStripMenuItem"
        Me.ZipToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.ZipToolStripMenuItem.Text = "Zip"
        '
        'PhoneToolStripMenuItem
        '
        Me.PhoneToolStripMenuItem.Name = "PhoneToolStripMenuItem"
        Me.PhoneToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.PhoneToolStripMenuItem.Text = "Phone"
        '
        'LanguageToolStripMenuItem
        '
        Me.LanguageToolStripMenuItem.Name = "LanguageToolStripMenuItem"
        Me.LanguageToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.LanguageToolStripMenuItem.Text = "Language"
        '
        'LocationToolStripMenuItem
        '
        Me.LocationToolStripMenuItem.Name = "LocationToolStripMenuItem"
        Me.LocationToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.LocationToolStripMenuItem.Text = "Location"
        '
        'FacilityToolStripMenuItem
        '
        Me.FacilityToolStripMenuItem.Name = "FacilityToolStripMenuItem"
        Me.FacilityToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.FacilityToolStripMenuItem.Text = "Facility"
        '
        'AllergiesToolStripMenuItem
        '
        Me.AllergiesToolStripMenuItem.Name = "AllergiesToolStripMenuItem"
        Me.AllergiesToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.AllergiesToolStripMenuItem.Text = "Allergies"
        '
        'DiagnosisToolStripMenuItem
        '
        Me.DiagnosisToolStripMenuItem.Name = "DiagnosisToolStripMenuItem"
        Me.DiagnosisToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.DiagnosisToolStripMenuItem.Text = "Diagnosis"
        '
        'GenderToolStripMenuItem
        '
        Me.GenderToolStripMenuItem.Name = "GenderToolStripMenuItem"
        Me.GenderToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.GenderToolStripMenuItem.Text = "Gender"
        '
        'OtherInfoToolStripMenuItem
        '
        Me.OtherInfoToolStripMenuItem.Name = "OtherInfoToolStripMenuItem"
        Me.OtherInfoToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.OtherInfoToolStripMenuItem.Text = "Other Info"
        '
        'CommentsToolStripMenuItem
        '
        Me.CommentsToolStripMenuItem.Name = "CommentsToolStripMenuItem"
        Me.CommentsToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.CommentsToolStripMenuItem.Text = "Comments"
        '
        'PatientDrInfoToolStripMenuItem
        '
        Me.PatientDrInfoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DrFullNameToolStripMenuItem, Me.DoctorFirstNameToolStripMenuItem, Me.DoctorLastNameToolStripMenuItem, Me.DoctorAddressToolStripMenuItem, Me.DoctorAddress2ToolStripMenuItem, Me.DoctorCityToolStripMenuItem, Me.DrStateToolStripMenuItem, Me.DrZipToolStripMenuItem, Me.DrPhoneToolStripMenuItem})
        Me.PatientDrInfoToolStripMenuItem.Name = "PatientDrInfoToolStripMenuItem"
        Me.PatientDrInfoToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.PatientDrInfoToolStripMenuItem.Text = "Patient Dr Info"
        '
        'DrFullNameToolStripMenuItem
        '
        Me.DrFullNameToolStripMenuItem.Name = "DrFullNameToolStripMenuItem"
        Me.DrFullNameToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.DrFullNameToolStripMenuItem.Text = "Dr FullName"
        '
        'DoctorFirstNameToolStripMenuItem
        '
        Me.DoctorFirstNameToolStripMenuItem.Name = "DoctorFirstNameToolStripMenuItem"
        Me.DoctorFirstNameToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.DoctorFirstNameToolStripMenuItem.Text = "Dr FirstName"
        '
        'DoctorLastNameToolStripMenuItem
        '
        Me.DoctorLastNameToolStripMenuItem.Name = "DoctorLastNameToolStripMenuItem"
        Me.DoctorLastNameToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.DoctorLastNameToolStripMenuItem.Text = "Dr LastName"
        '
        'DoctorAddressToolStripMenuItem
        '
        Me.DoctorAddressToolStripMenuItem.Name = "DoctorAddressToolStripMenuItem"
        Me.DoctorAddressToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
    End Sub

End Class
