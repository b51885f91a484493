Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.TabPage22.Controls.Add(Me.Label113)
        Me.TabPage22.Controls.Add(Me.Allergies_3)
        Me.TabPage22.Controls.Add(Me.Allergies_2)
        Me.TabPage22.Controls.Add(Me.Allergies_1)
        Me.TabPage22.Controls.Add(Me.QM_MAR_Allergies_Usage)
        Me.TabPage22.Location = New System.Drawing.Point(4, 24)
        Me.TabPage22.Name = "TabPage22"
        Me.TabPage22.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage22.Size = New System.Drawing.Size(762, 428)
        Me.TabPage22.TabIndex = 2
        Me.TabPage22.Text = "Allergies / Diag / Other"
        '
        'Allergy_Section
        '
        Me.Allergy_Section.AutoSize = True
        Me.Allergy_Section.Location = New System.Drawing.Point(80, 16)
        Me.Allergy_Section.Name = "Allergy_Section"
        Me.Allergy_Section.Size = New System.Drawing.Size(493, 19)
        Me.Allergy_Section.TabIndex = 71
        Me.Allergy_Section.Text = "Include Allergy Section with Patient Data if available or Default Values below o" & _
    "therwise"
        Me.Allergy_Section.UseVisualStyleBackColor = True
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label111.Location = New System.Drawing.Point(13, 101)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(68, 15)
        Me.Label111.TabIndex = 69
        Me.Label111.Text = "Diet / Other"
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label112.Location = New System.Drawing.Point(13, 75)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(62, 15)
        Me.Label112.TabIndex = 68
        Me.Label112.Text = "Diagnosis"
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label113.Location = New System.Drawing.Point(13, 49)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(60, 15)
        Me.Label113.TabIndex = 67
        Me.Label113.Text = "Allergies :"
        '
        'Allergies_3
        '
        Me.Allergies_3.Location = New System.Drawing.Point(86, 100)
        Me.Allergies_3.MaxLength = 200
        Me.Allergies_3.Name = "Allergies_3"
        Me.Allergies_3.Size = New System.Drawing.Size(664, 21)
        Me.Allergies_3.TabIndex = 66
        '
        'Allergies_2
        '
        Me.Allergies_2.Location = New System.Drawing.Point(86, 74)
        Me.Allergies_2.MaxLength = 200
        Me.Allergies_2.Name = "Allergies_2"
        Me.Allergies_2.Size = New System.Drawing.Size(664, 21)
        Me.Allergies_2.TabIndex = 65
        '
        'Allergies_1
        '
        Me.Allergies_1.Location = New System.Drawing.Point(86, 48)
        Me.Allergies_1.MaxLength = 200
        Me.Allergies_1.Name = "Allergies_1"
        Me.Allergies_1.Size = New System.Drawing.Size(664, 21)
        Me.Allergies_1.TabIndex = 64
        '
        'QM_MAR_Allergies_Usage
        '
        Me.QM_MAR_Allergies_Usage.BackColor = System.Drawing.Color.FloralWhite
        Me.QM_MAR_Allergies_Usage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_MAR_Allergies_Usage.ErrorImage = Nothing
        Me.QM_MAR_Allergies_Usage.Image = My.Resources.Resources.info
        Me.QM_MAR_Allergies_Usage.InitialImage = Nothing
        Me.QM_MAR_Allergies_Usage.Location = New System.Drawing.Point(519, 16)
        Me.QM_MAR_Allergies_Usage.Name = "QM_MAR_Allergies_Usage"
        Me.QM_MAR_Allergies_Usage.Size = New System.Drawing.Size(16, 16)
        Me.QM_MAR_Allergies_Usage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_MAR_Allergies_Usage.TabIndex = 15
        Me.QM_MAR_Allergies_Usage.TabStop = False
        '
        'MAR_Tabpage
        '
        Me.MAR_Tabpage.BackColor = System.Drawing.Color.FloralWhite
        Me.MAR_Tabpage.Controls.Add(Me.MAR_Bot_Font)
        Me.MAR_Tabpage.Controls.Add(Me.MAR_Bot_Text)
        Me.MAR_Tabpage.Controls.Add(Me.MAR_Bot_Image_Clear)
        Me.MAR_Tabpage.Controls.Add(Me.Label123)
        Me.MAR_Tabpage.Controls.Add(Me.MAR_Bot_Image)
        Me.MAR_Tabpage.Controls.Add(Me.MAR_Bot_Image_Choose)
        Me.MAR_Tabpage.Location = New System.Drawing.Point(4, 24)
        Me.MAR_Tabpage.Name = "MAR_Tabpage"
        Me.MAR_Tabpage.Padding = New System.Windows.Forms.Padding(3)
        Me.MAR_Tabpage.Size = New System.Drawing.Size(762, 428)
        Me.MAR_Tabpage.TabIndex = 4
        Me.MAR_Tabpage.Text = "Bottom Section"
        '
        'MAR_Bot_Font
        '
        Me.MAR_Bot_Font.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MAR_Bot_Font.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MAR_Bot_Font.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MAR_Bot_Font.Location = New System.Drawing.Point(702, 65)
        Me.MAR_Bot_Font.Margin = New System.Windows.Forms.Padding(0)
        Me.MAR_Bot_Font.Name = "MAR_Bot_Font"
        Me.MAR_Bot_Font.Size = New System.Drawing.Size(40, 25)
        Me.MAR_Bot_Font.TabIndex = 86
        Me.MAR_Bot_Font.TabStop = False
        Me.MAR_Bot_Font.Text = "Aa"
        Me.MAR_Bot_Font.UseVisualStyleBackColor = False
        '
        'MAR_Bot_Text
        '
        Me.MAR_Bot_Text.AllowUserToResizeColumns = False
        Me.MAR_Bot_Text.AllowUserToResizeRows = False
        Me.MAR_Bot_Text.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MAR_Bot_Text.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2})
        Me.MAR_Bot_Text.Location = New System.Drawing.Point(8, 53)
        Me.MAR_Bot_Text.Name = "MAR_Bot_Text"
        Me.MAR_Bot_Text.Size = New System.Drawing.Size(678, 115)
        Me.MAR_Bot_Text.TabIndex = 85
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn2.HeaderText = "Report Line"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'MAR_Bot_Image_Clear
        '
        Me.MAR_Bot_Image_Clear.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MAR_Bot_Image_Clear.Location = New System.Drawing.Point(621, 22)
        Me.MAR_Bot_Image_Clear.Name = "MAR_Bot_Image_Clear"
        Me.MAR_Bot_Image_Clear.Size = New System.Drawing.Size(66, 23)
        Me.MAR_Bot_Image_Clear.TabIndex = 74
        Me.MAR_Bot_Image_Clear.Text = "Clear"
        Me.MAR_Bot_Image_Clear.UseVisualStyleBackColor = False
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.Location = New System.Drawing.Point(6, 25)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(48, 15)
        Me.Label123.TabIndex = 82
        Me.Label123.Text = "Image :"
        '
        'MAR_Bot_Image
        '
        Me.MAR_Bot_Image.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.MAR_Bot_Image.Enabled = False
        Me.MAR_Bot_Image.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MAR_Bot_Image.ForeColor = System.Drawing.Color.BlanchedAlmond
        Me.MAR_Bot_Image.Location = New System.Drawing.Point(56, 22)
        Me.MAR_Bot_Image.Name = "MAR_Bot_Image"
        Me.MAR_Bot_Image.Size = New System.Drawing.Size(525, 21)
        Me.MAR_Bot_Image.TabIndex = 81
        '
        'MAR_Bot_Image_Choose
        '
        Me.MAR_Bot_Image_Choose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MAR_Bot_Image_Choose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MAR_Bot_Image_Choose.Location = New System.Drawing.Point(586, 22)
        Me.MAR_Bot_Image_Choose.Name = "MAR_Bot_Image_Choose"
        Me.MAR_Bot_Image_Choose.Size = New System.Drawing.Size(29, 23)
        Me.MAR_Bot_Image_Choose.TabIndex = 83
        Me.MAR_Bot_Image_Choose.TabStop = False
        Me.MAR_Bot_Image_Choose.Text = "..."
        Me.MAR_Bot_Image_Choose.UseVisualStyleBackColor = False
        '
        'TabPage41
        '
        Me.TabPage41.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage41.Controls.Add(Me.Final_Image_Height_Lbl)
        Me.TabPage41.Controls.Add(Me.MAR_Final_ImageHeight)
        Me.TabPage41.Controls.Add(Me.MAR_Final_PRN_Only)
        Me.TabPage41.Controls.Add(Me.Final_Next_Page)
        Me.TabPage41.Controls.Add(Me.Final_Txt_Cnt3)
        Me.TabPage41.Controls.Add(Me.Final_Txt_Cnt2)
        Me.TabPage41.Controls.Add(Me.Final_Txt_Cnt1)
        Me.TabPage41.Controls.Add(Me.Final_Image_Clear)
        Me.TabPage41.Controls.Add(Me.Label181)
        Me.TabPage41.Controls.Add(Me.Final_Image)
        Me.TabPage41.Controls.Add(Me.Final_Image_select)
        Me.TabPage41.Controls.Add(Me.Label182)
        Me.TabPage41.Controls.Add(Me.Label183)
        Me.TabPage41.Controls.Add(Me.Label184)
        Me.TabPage41.Controls.Add(Me.Final_Text3)
        Me.TabPage41.Controls.Add(Me.Final_Text2)
        Me.TabPage41.Controls.Add(Me.Final_Text1)
        Me.TabPage41.Location = New System.Drawing.Point(4, 24)
        Me.TabPage41.Name = "TabPage41"
        Me.TabPage41.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage41.Size = New System.Drawing.Size(762, 428)
        Me.TabPage41.TabIndex = 5
        Me.TabPage41.Text = "Final Page"
        '
        'Final_Image_Height_Lbl
        '
        Me.Final_Image_Height_Lbl.AutoSize = True
        Me.Final_Image_Height_Lbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Final_Image_Height_Lbl.Location = New System.Drawing.Point(263, 120)
        Me.Final_Image_Height_Lbl.Name = "Final_Image_Height_Lbl"
        Me.Final_Image_Height_Lbl.Size = New System.Drawing.Size(183, 15)
        Me.Final_Image_Height_Lbl.TabIndex = 100
        Me.Final_Image_Height_Lbl.Text = "Image Height ( 100ths if inches )"
        '
        'MAR_Final_ImageHeight
        '
        Me.MAR_Final_ImageHeight.Location = New System.Drawing.Point(452, 120)
        Me.MAR_Final_ImageHeight.Maximum = New Decimal(New Integer() {800, 0, 0, 0})
        Me.MAR_Final_ImageHeight.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.MAR_Final_ImageHeight.Name = "MAR_Final_ImageHeight"
        Me.MAR_Final_ImageHeight.Size = New System.Drawing.Size(45, 21)
        Me.MAR_Final_ImageHeight.TabIndex = 99
        Me.MAR_Final_ImageHeight.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'MAR_Final_PRN_Only
        '
        Me.MAR_Final_PRN_Only.AutoSize = True
        Me.MAR_Final_PRN_Only.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MAR_Final_PRN_Only.Location = New System.Drawing.Point(6, 141)
        Me.MAR_Final_PRN_Only.Name = "MAR_Final_PRN_Only"
        Me.MAR_Final_PRN_Only.Size = New System.Drawing.Size(190, 19)
        Me.MAR_Final_PRN_Only.TabIndex = 98
        Me.MAR_Final_PRN_Only.Text = "Print Only if PRN's are present"
        Me.MAR_Final_PRN_Only.UseVisualStyleBackColor = True
        '
        'Final_Next_Page
        '
        Me.Final_Next_Page.AutoSize = True
        Me.Final_Next_Page.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Final_Next_Page.Location = New System.Drawing.Point(6, 120)
        Me.Final_Next_Page.Name = "Final_Next_Page"
        Me.Final_Next_Page.Size = New System.Drawing.Size(174, 19)
        Me.Final_Next_Page.TabIndex = 97
        Me.Final_Next_Page.Text = "Always Print on Blank Page"
        Me.Final_Next_Page.UseVisualStyleBackColor = True
        '
        'Final_Txt_Cnt3
        '
        Me.Final_Txt_Cnt3.Location = New System.Drawing.Point(622, 89)
        Me.Final_Txt_Cnt3.Name = "Final_Txt_Cnt3"
        Me.Final_Txt_Cnt3.Size = New System.Drawing.Size(45, 21)
        Me.Final_Txt_Cnt3.TabIndex = 96
        '
        'Final_Txt_Cnt2
        '
        Me.Final_Txt_Cnt2.Location = New System.Drawing.Point(622, 64)
        Me.Final_Txt_Cnt2.Name = "Final_Txt_Cnt2"
        Me.Final_Txt_Cnt2.Size = New System.Drawing.Size(45, 21)
        Me.Final_Txt_Cnt2.TabIndex = 95
        '
        'Final_Txt_Cnt1
        '
        Me.Final_Txt_Cnt1.Location = New System.Drawing.Point(623, 40)
        Me.Final_Txt_Cnt1.Name = "Final_Txt_Cnt1"
        Me.Final_Txt_Cnt1.Size = New System.Drawing.Size(45, 21)
        Me.Final_Txt_Cnt1.TabIndex = 94
        '
        'Final_Image_Clear
        '
        Me.Final_Image_Clear.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Final_Image_Clear.Location = New System.Drawing.Point(659, 11)
        Me.Final_Image_Clear.Name = "Final_Image_Clear"
        Me.Final_Image_Clear.Size = New System.Drawing.Size(66, 23)
        Me.Final_Image_Clear.TabIndex = 84
        Me.Final_Image_Clear.Text = "Clear"
        Me.Final_Image_Clear.UseVisualStyleBackColor = False
        '
        'Label181
        '
        Me.Label181.AutoSize = True
        Me.Label181.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label181.Location = New System.Drawing.Point(1, 16)
        Me.Label181.Name = "Label181"
        Me.Label181.Size = New System.Drawing.Size(52, 16)
        Me.Label181.TabIndex = 92
        Me.Label181.Text = "Image :"
        '
        'Final_Image
        '
        Me.Final_Image.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Final_Image.Enabled = False
        Me.Final_Image.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Final_Image.ForeColor = System.Drawing.Color.BlanchedAlmond
        Me.Final_Image.Location = New System.Drawing.Point(54, 11)
        Me.Final_Image.Name = "Final_Image"
        Me.Final_Image.Size = New System.Drawing.Size(561, 21)
        Me.Final_Image.TabIndex = 91
        '
        'Final_Image_select
        '
        Me.Final_Image_select.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Final_Image_select.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Final_Image_select.Location = New System.Drawing.Point(623, 11)
        Me.Final_Image_select.Name = "Final_Image_select"
        Me.Final_Image_select.Size = New System.Drawing.Size(29, 23)
        Me.Final_Image_select.TabIndex = 93
        Me.Final_Image_select.TabStop = False
        Me.Final_Image_select.Text = "..."
        Me.Final_Image_select.UseVisualStyleBackColor = False
        '
        'Label182
        '
        Me.Label182.AutoSize = True
        Me.Label182.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label182.Location = New System.Drawing.Point(3, 91)
        Me.Label182.Name = "Label182"
        Me.Label182.Size = New System.Drawing.Size(43, 16)
        Me.Label182.TabIndex = 90
        Me.Label182.Text = "Line 3"
        '
        'Label183
        '
        Me.Label183.AutoSize = True
        Me.Label183.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label183.Location = New System.Drawing.Point(3, 67)
        Me.Label183.Name = "Label183"
        Me.Label183.Size = New System.Drawing.Size(43, 16)
        Me.Label183.TabIndex = 89
        Me.Label183.Text = "Line 2"
        '
        'Label184
        '
        Me.Label184.AutoSize = True
        Me.Label184.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label184.Location = New System.Drawing.Point(3, 42)
        Me.Label184.Name = "Label184"
        Me.Label184.Size = New System.Drawing.Size(43, 16)
        Me.Label184.TabIndex = 88
        Me.Label184.Text = "Line 1"
        '
        'Final_Text3
        '
        Me.Final_Text3.Location = New System.Drawing.Point(54, 89)
        Me.Final_Text3.MaxLength = 200
        Me.Final_Text3.Name = "Final_Text3"
        Me.Final_Text3.Size = New System.Drawing.Size(561, 21)
        Me.Final_Text3.TabIndex = 87
        '
        'Final_Text2
        '
        Me.Final_Text2.Location = New System.Drawing.Point(54, 64)
        Me.Final_Text2.MaxLength = 200
        Me.Final_Text2.Name = "Final_Text2"
        Me.Final_Text2.Size = New System.Drawing.Size(561, 21)
        Me.Final_Text2.TabIndex = 86
        '
        'Final_Text1
        '
        Me.Final_Text1.Location = New System.Drawing.Point(54, 40)
        Me.Final_Text1.MaxLength = 200
        Me.Final_Text1.Name = "Final_Text1"
        Me.Final_Text1.Size = New System.Drawing.Size(561, 21)
        Me.Final_Text1.TabIndex = 85
        '
        'TabControl1
        '
        Me.TabControl1.Alignment = System.Windows.Forms.TabAlignment.Left
        Me.TabControl1.Controls.Add(Me.TabPage31)
        Me.TabControl1.Controls.Add(Me.TabPage10)
        Me.TabControl1.Controls.Add(Me.TabPage39)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage28)
        Me.TabControl1.Controls.Add(Me.TabPage27)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage18)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage34)
        Me.TabControl1.Controls.Add(Me.TabPage45)
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TabControl1.ItemSize = New System.Drawing.Size(30, 130)
        Me.TabControl1.Location = New System.Drawing.Point(20, 25)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(921, 520)
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControl1.TabIndex = 20
        Me.TabControl1.TabStop = False
        '
        'TabPage31
        '
        Me.TabPage31.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage31.Controls.Add(Me.CDR_Treatment)
        Me.TabPage31.Controls.Add(Me.Video_CDR)
        Me.TabPage31.Controls.Add(Me.CDR_Labels_Doses)
        Me.TabPage31.Controls.Add(Me.CDR_Box_Height)
        Me.TabPage31.Controls.Add(Me.Label98)
        Me.TabPage31.Controls.Add(Me.CDR_Nb_Box)
        Me.TabPage31.Controls.Add(Me.Label97)
        Me.TabPage31.Controls.Add(Me.Label16)
        Me.TabPage31.Controls.Add(Me.CtrlDrug_Automatic)
        Me.TabPage31.Controls.Add(Me.CtrlDrug_CSA_Level)
        Me.TabPage31.Controls.Add(Me.Label204)
        Me.TabPage31.Controls.Add(Me.CtrlDrug_All_Meds)
        Me.TabPage31.Location = New System.Drawing.Point(134, 4)
        Me.TabPage31.Name = "TabPage31"
        Me.TabPage31.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage31.Size = New System.Drawing.Size(783, 512)
        Me.TabPage31.TabIndex = 21
        Me.TabPage31.Text = "Controlled Drug"
        '
        'CDR_Treatment
        '
        Me.CDR_Treatment.AutoSize = True
        Me.CDR_Treatment.Location = New System.Drawing.Point(16, 118)
        Me.CDR_Treatment.Name = "CDR_Treatment"
        Me.CDR_Treatment.Size = New System.Drawing.Size(131, 19)
        Me.CDR_Treatment.TabIndex = 99
        Me.CDR_Treatment.Text = "Include Treatments"
        Me.CDR_Treatment.UseVisualStyleBackColor = True
        '
        'Video_CDR
        '
        Me.Video_CDR.BackColor = System.Drawing.Color.FloralWhite
        Me.Video_CDR.BackgroundImage = CType(resources.GetObject("Video_CDR.BackgroundImage"), System.Drawing.Image)
        Me.Video_CDR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Video_CDR.ErrorImage = Nothing
        Me.Video_CDR.InitialImage = Nothing
        Me.Video_CDR.Location = New System.Drawing.Point(743, 9)
        Me.Video_CDR.Name = "Video_CDR"
        Me.Video_CDR.Size = New System.Drawing.Size(34, 32)
        Me.Video_CDR.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Video_CDR.TabIndex = 98
        Me.Video_CDR.TabStop = False
        '
        'CDR_Labels_Doses
        '
        Me.CDR_Labels_Doses.AutoSize = True
        Me.CDR_Labels_Doses.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.CDR_Labels_Doses.Location = New System.Drawing.Point(279, 233)
        Me.CDR_Labels_Doses.Name = "CDR_Labels_Doses"
        Me.CDR_Labels_Doses.Size = New System.Drawing.Size(247, 19)
        Me.CDR_Labels_Doses.TabIndex = 97
        Me.CDR_Labels_Doses.Text = "Print the Number of Doses on the Labels"
        Me.CDR_Labels_Doses.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.CDR_Labels_Doses.UseVisualStyleBackColor = True
        '
        'CDR_Box_Height
        '
        Me.CDR_Box_Height.Location = New System.Drawing.Point(175, 279)
        Me.CDR_Box_Height.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.CDR_Box_Height.Name = "CDR_Box_Height"
        Me.CDR_Box_Height.Size = New System.Drawing.Size(68, 21)
        Me.CDR_Box_Height.TabIndex = 96
        Me.CDR_Box_Height.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(73, 281)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(89, 15)
        Me.Label98.TabIndex = 95
        Me.Label98.Text = "Boxes Height : "
        '
        'CDR_Nb_Box
        '
        Me.CDR_Nb_Box.Location = New System.Drawing.Point(175, 229)
        Me.CDR_Nb_Box.Maximum = New Decimal(New Integer() {365, 0, 0, 0})
        Me.CDR_Nb_Box.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.CDR_Nb_Box.Name = "CDR_Nb_Box"
        Me.CDR_Nb_Box.Size = New System.Drawing.Size(68, 21)
        Me.CDR_Nb_Box.TabIndex = 94
        Me.CDR_Nb_Box.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Location = New System.Drawing.Point(13, 232)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(149, 15)
        Me.Label97.TabIndex = 93
        Me.Label97.Text = "Number of Boxes to Print :"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(12, 14)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(153, 20)
        Me.Label16.TabIndex = 92
        Me.Label16.Text = "Controlled Drug Report"
        '
        'CtrlDrug_Automatic
        '
        Me.CtrlDrug_Automatic.AutoSize = True
        Me.CtrlDrug_Automatic.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.CtrlDrug_Automatic.Location = New System.Drawing.Point(17, 68)
        Me.CtrlDrug_Automatic.Name = "CtrlDrug_Automatic"
        Me.CtrlDrug_Automatic.Size = New System.Drawing.Size(193, 19)
        Me.CtrlDrug_Automatic.TabIndex = 26
        Me.CtrlDrug_Automatic.Text = "Automatically Print after Labels"
        Me.CtrlDrug_Automatic.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.CtrlDrug_Automatic.UseVisualStyleBackColor = True
        '
        'CtrlDrug_CSA_Level
        '
        Me.CtrlDrug_CSA_Level.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CtrlDrug_CSA_Level.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrlDrug_CSA_Level.FormattingEnabled = True
        Me.CtrlDrug_CSA_Level.Items.AddRange(New Object() {"Level 1 Only", "Level 1 and 2", "Level 1,2,3", "Level 1 to 4", "Level 1 to 5"})
        Me.CtrlDrug_CSA_Level.Location = New System.Drawing.Point(148, 172)
        Me.CtrlDrug_CSA_Level.Name = "CtrlDrug_CSA_Level"
        Me.CtrlDrug_CSA_Level.Size = New System.Drawing.Size(155, 24)
        Me.CtrlDrug_CSA_Level.TabIndex = 24
        '
        'Label204
        '
        Me.Label204.AutoSize = True
        Me.Label204.Location = New System.Drawing.Point(17, 174)
        Me.Label204.Name = "Label204"
        Me.Label204.Size = New System.Drawing.Size(127, 15)
        Me.Label204.TabIndex = 25
        Me.Label204.Text = "CSA Level to include : "
        '
        'CtrlDrug_All_Meds
        '
        Me.CtrlDrug_All_Meds.AutoSize = True
        Me.CtrlDrug_All_Meds.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.CtrlDrug_All_Meds.Location = New System.Drawing.Point(17, 93)
        Me.CtrlDrug_All_Meds.Name = "CtrlDrug_All_Meds"
        Me.CtrlDrug_All_Meds.Size = New System.Drawing.Size(161, 19)
        Me.CtrlDrug_All_Meds.TabIndex = 23
        Me.CtrlDrug_All_Meds.Text = "Print ALL meds available"
        Me.CtrlDrug_All_Meds.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.CtrlDrug_All_Meds.UseVisualStyleBackColor = True
        '
        'TabPage39
        '
        Me.TabPage39.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage39.Controls.Add(Me.Label33)
        Me.TabPage39.Controls.Add(Me.MOR_Preview)
        Me.TabPage39.Controls.Add(Me.TabControl8)
        Me.TabPage39.Location = New System.Drawing.Point(134, 4)
        Me.TabPage39.Name = "TabPage39"
        Me.TabPage39.Size = New System.Drawing.Size(783, 512)
        Me.TabPage39.TabIndex = 23
        Me.TabPage39.Text = "MOR - Observ. Rcd"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(11, 8)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(94, 20)
        Me.Label33.TabIndex = 86
        Me.Label33.Text = "MOR Settings"
        '
        'MOR_Preview
        '
        Me.MOR_Preview.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.MOR_Preview.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MOR_Preview.Location = New System.Drawing.Point(683, 10)
        Me.MOR_Preview.Name = "MOR_Preview"
        Me.MOR_Preview.Size = New System.Drawing.Size(94, 23)
        Me.MOR_Preview.TabIndex = 85
        Me.MOR_Preview.Text = "Show Preview"
        Me.MOR_Preview.UseVisualStyleBackColor = False
        '
        'TabControl8
        '
        Me.TabControl8.Controls.Add(Me.TabPage50)
        Me.TabControl8.Controls.Add(Me.TabPage94)
        Me.TabControl8.Controls.Add(Me.TabPage95)
        Me.TabControl8.Controls.Add(Me.TabPage92)
        Me.TabControl8.Controls.Add(Me.TabPage49)
        Me.TabControl8.Controls.Add(Me.TabPage51)
        Me.TabControl8.Controls.Add(Me.TabPage64)
        Me.TabControl8.Controls.Add(Me.TabPage83)
        Me.TabControl8.Controls.Add(Me.TabPage88)
        Me.TabControl8.Location = New System.Drawing.Point(7, 43)
        Me.TabControl8.Name = "TabControl8"
        Me.TabControl8.SelectedIndex = 0
        Me.TabControl8.Size = New System.Drawing.Size(770, 463)
        Me.TabControl8.TabIndex = 62
        '
        'TabPage50
        '
        Me.TabPage50.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage50.Controls.Add(Me.GroupBox5)
        Me.TabPage50.Controls.Add(Me.GroupBox7)
        Me.TabPage50.Location = New System.Drawing.Point(4, 24)
        Me.TabPage50.Name = "TabPage50"
        Me.TabPage50.Size = New System.Drawing.Size(762, 435)
        Me.TabPage50.TabIndex = 7
        Me.TabPage50.Text = "Basic info"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.FloralWhite
        Me.GroupBox5.Controls.Add(Me.MOR_Small_Font)
        Me.GroupBox5.Controls.Add(Me.MOR_Orientation)
        Me.GroupBox5.Controls.Add(Me.MOR_Automatic)
        Me.GroupBox5.Controls.Add(Me.Label38)
        Me.GroupBox5.Location = New System.Drawing.Point(4, 24)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(754, 91)
        Me.GroupBox5.TabIndex = 61
        Me.GroupBox5.TabStop = False
        '
        'MOR_Small_Font
        '
        Me.MOR_Small_Font.AutoSize = True
        Me.MOR_Small_Font.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.MOR_Small_Font.Location = New System.Drawing.Point(9, 64)
        Me.MOR_Small_Font.Name = "MOR_Small_Font"
        Me.MOR_Small_Font.Size = New System.Drawing.Size(277, 19)
        Me.MOR_Small_Font.TabIndex = 76
        Me.MOR_Small_Font.Text = "Use Small Font to allow more Meds per Sheet"
        Me.MOR_Small_Font.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MOR_Small_Font.UseVisualStyleBackColor = True
        '
        'MOR_Orientation
        '
        Me.MOR_Orientation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MOR_Orientation.FormattingEnabled = True
        Me.MOR_Orientation.Items.AddRange(New Object() {"Portrait", "Landscape"})
        Me.MOR_Orientation.Location = New System.Drawing.Point(88, 13)
        Me.MOR_Orientation.Name = "MOR_Orientation"
        Me.MOR_Orientation.Size = New System.Drawing.Size(121, 23)
        Me.MOR_Orientation.TabIndex = 75
        '
        'MOR_Automatic
        '
        Me.MOR_Automatic.AutoSize = True
        Me.MOR_Automatic.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.MOR_Automatic.Location = New System.Drawing.Point(9, 41)
        Me.MOR_Automatic.Name = "MOR_Automatic"
        Me.MOR_Automatic.Size = New System.Drawing.Size(193, 19)
        Me.MOR_Automatic.TabIndex = 74
        Me.MOR_Automatic.Text = "Automatically Print after Labels"
        Me.MOR_Automatic.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MOR_Automatic.UseVisualStyleBackColor = True
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(9, 16)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(73, 15)
        Me.Label38.TabIndex = 52
        Me.Label38.Text = "Orientation :"
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.Color.FloralWhite
        Me.GroupBox7.Controls.Add(Me.GroupBox8)
        Me.GroupBox7.Controls.Add(Me.Label40)
        Me.GroupBox7.Controls.Add(Me.Label41)
        Me.GroupBox7.Controls.Add(Me.MOR_Title)
        Me.GroupBox7.Controls.Add(Me.MOR_Bedtime)
        Me.GroupBox7.Controls.Add(Me.Label42)
        Me.GroupBox7.Controls.Add(Me.Label43)
        Me.GroupBox7.Controls.Add(Me.Label44)
        Me.GroupBox7.Controls.Add(Me.Label45)
        Me.GroupBox7.Controls.Add(Me.MOR_Morning)
        Me.GroupBox7.Controls.Add(Me.MOR_Noon)
        Me.GroupBox7.Controls.Add(Me.MOR_Evening)
        Me.GroupBox7.Location = New System.Drawing.Point(4, 121)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(754, 219)
        Me.GroupBox7.TabIndex = 60
        Me.GroupBox7.TabStop = False
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.MOR_Time_Format_Txt)
        Me.GroupBox8.Controls.Add(Me.MOR_Time_Format)
        Me.GroupBox8.Controls.Add(Me.MOR_Intake_Other)
        Me.GroupBox8.Controls.Add(Me.MOR_Intake_Desc)
        Me.GroupBox8.Controls.Add(Me.MOR_Intake_Hour_Desc)
        Me.GroupBox8.Controls.Add(Me.MOR_Intake_Hour)
        Me.GroupBox8.Location = New System.Drawing.Point(11, 67)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(737, 38)
        Me.GroupBox8.TabIndex = 71
        Me.GroupBox8.TabStop = False
        '
        'MOR_Time_Format_Txt
        '
        Me.MOR_Time_Format_Txt.AutoSize = True
        Me.MOR_Time_Format_Txt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MOR_Time_Format_Txt.Location = New System.Drawing.Point(508, 14)
        Me.MOR_Time_Format_Txt.Name = "MOR_Time_Format_Txt"
        Me.MOR_Time_Format_Txt.Size = New System.Drawing.Size(83, 15)
        Me.MOR_Time_Format_Txt.TabIndex = 78
        Me.MOR_Time_Format_Txt.Text = "Time Format :"
        '
        'MOR_Time_Format
        '
        Me.MOR_Time_Format.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MOR_Time_Format.FormattingEnabled = True
        Me.MOR_Time_Format.Items.AddRange(New Object() {"1:00 PM", "1 PM", "1300", "13:00", "13"})
        Me.MOR_Time_Format.Location = New System.Drawing.Point(594, 10)
        Me.MOR_Time_Format.Name = "MOR_Time_Format"
        Me.MOR_Time_Format.Size = New System.Drawing.Size(121, 23)
        Me.MOR_Time_Format.TabIndex = 77
        '
        'MOR_Intake_Other
        '
        Me.MOR_Intake_Other.AutoSize = True
        Me.MOR_Intake_Other.Location = New System.Drawing.Point(312, 14)
        Me.MOR_Intake_Other.Name = "MOR_Intake_Other"
        Me.MOR_Intake_Other.Size = New System.Drawing.Size(55, 19)
        Me.MOR_Intake_Other.TabIndex = 73
        Me.MOR_Intake_Other.TabStop = True
        Me.MOR_Intake_Other.Text = "Other"
        Me.MOR_Intake_Other.UseVisualStyleBackColor = True
        '
        'MOR_Intake_Desc
        '
        Me.MOR_Intake_Desc.AutoSize = True
        Me.MOR_Intake_Desc.Location = New System.Drawing.Point(211, 13)
        Me.MOR_Intake_Desc.Name = "MOR_Intake_Desc"
        Me.MOR_Intake_Desc.Size = New System.Drawing.Size(84, 19)
        Me.MOR_Intake_Desc.TabIndex = 72
        Me.MOR_Intake_Desc.TabStop = True
        Me.MOR_Intake_Desc.Text = "Long Desc"
        Me.MOR_Intake_Desc.UseVisualStyleBackColor = True
        '
        'MOR_Intake_Hour_Desc
        '
        Me.MOR_Intake_Hour_Desc.AutoSize = True
        Me.MOR_Intake_Hour_Desc.Location = New System.Drawing.Point(82, 13)
        Me.MOR_Intake_Hour_Desc.Name = "MOR_Intake_Hour_Desc"
        Me.MOR_Intake_Hour_Desc.Size = New System.Drawing.Size(124, 19)
        Me.MOR_Intake_Hour_Desc.TabIndex = 71
        Me.MOR_Intake_Hour_Desc.TabStop = True
        Me.MOR_Intake_Hour_Desc.Text = "Hour + Long Desc"
        Me.MOR_Intake_Hour_Desc.UseVisualStyleBackColor = True
        '
        'MOR_Intake_Hour
        '
        Me.MOR_Intake_Hour.AutoSize = True
        Me.MOR_Intake_Hour.Location = New System.Drawing.Point(15, 13)
        Me.MOR_Intake_Hour.Name = "MOR_Intake_Hour"
        Me.MOR_Intake_Hour.Size = New System.Drawing.Size(52, 19)
        Me.MOR_Intake_Hour.TabIndex = 70
        Me.MOR_Intake_Hour.TabStop = True
        Me.MOR_Intake_Hour.Text = "Hour"
        Me.MOR_Intake_Hour.UseVisualStyleBackColor = True
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(7, 46)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(180, 16)
        Me.Label40.TabIndex = 58
        Me.Label40.Text = "Intake Time Descriptions"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(6, 13)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(102, 15)
        Me.Label41.TabIndex = 57
        Me.Label41.Text = "MOR Report Title"
        '
        'MOR_Title
        '
        Me.MOR_Title.Location = New System.Drawing.Point(113, 12)
        Me.MOR_Title.MaxLength = 60
        Me.MOR_Title.Name = "MOR_Title"
        Me.MOR_Title.Size = New System.Drawing.Size(263, 21)
        Me.MOR_Title.TabIndex = 56
        '
        'MOR_Bedtime
        '
        Me.MOR_Bedtime.Location = New System.Drawing.Point(323, 138)
        Me.MOR_Bedtime.MaxLength = 15
        Me.MOR_Bedtime.Name = "MOR_Bedtime"
        Me.MOR_Bedtime.Size = New System.Drawing.Size(144, 21)
        Me.MOR_Bedtime.TabIndex = 55
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(259, 141)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(57, 15)
        Me.Label42.TabIndex = 54
        Me.Label42.Text = "BedTime"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(6, 141)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(51, 15)
        Me.Label43.TabIndex = 53
        Me.Label43.Text = "Evening"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(275, 112)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(37, 15)
        Me.Label44.TabIndex = 52
        Me.Label44.Text = "Noon"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(7, 113)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(53, 15)
        Me.Label45.TabIndex = 51
        Me.Label45.Text = "Morning"
        '
        'MOR_Morning
        '
        Me.MOR_Morning.Location = New System.Drawing.Point(60, 111)
        Me.MOR_Morning.MaxLength = 15
        Me.MOR_Morning.Name = "MOR_Morning"
        Me.MOR_Morning.Size = New System.Drawing.Size(144, 21)
        Me.MOR_Morning.TabIndex = 47
        '
        'MOR_Noon
        '
        Me.MOR_Noon.Location = New System.Drawing.Point(323, 108)
        Me.MOR_Noon.MaxLength = 15
        Me.MOR_Noon.Name = "MOR_Noon"
        Me.MOR_Noon.Size = New System.Drawing.Size(144, 21)
        Me.MOR_Noon.TabIndex = 49
        '
        'MOR_Evening
        '
        Me.MOR_Evening.Location = New System.Drawing.Point(60, 140)
        Me.MOR_Evening.MaxLength = 15
        Me.MOR_Evening.Name = "MOR_Evening"
        Me.MOR_Evening.Size = New System.Drawing.Size(144, 21)
        Me.MOR_Evening.TabIndex = 50
        '
        'TabPage94
        '
        Me.TabPage94.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage94.Controls.Add(Me.GroupBox53)
        Me.TabPage94.Location = New System.Drawing.Point(4, 24)
        Me.TabPage94.Name = "TabPage94"
        Me.TabPage94.Size = New System.Drawing.Size(762, 435)
        Me.TabPage94.TabIndex = 8
        Me.TabPage94.Text = "Header"
        '
        'GroupBox53
        '
        Me.GroupBox53.BackColor = System.Drawing.Color.FloralWhite
        Me.GroupBox53.Controls.Add(Me.MOR_Logo)
        Me.GroupBox53.Controls.Add(Me.MOR_Patient_Adress)
        Me.GroupBox53.Controls.Add(Me.MOR_Gender)
        Me.GroupBox53.Controls.Add(Me.MOR_Comments)
        Me.GroupBox53.Controls.Add(Me.MOR_Initials)
        Me.GroupBox53.Controls.Add(Me.QM_MOR_Treating_Doctor)
        Me.GroupBox53.Controls.Add(Me.MOR_Doctor)
        Me.GroupBox53.Controls.Add(Me.QM_MOR_Pharmacy_Adress)
        Me.GroupBox53.Controls.Add(Me.MOR_Pharm_Adress)
        Me.GroupBox53.Controls.Add(Me.QM_MOR_Facility)
        Me.GroupBox53.Controls.Add(Me.QM_MOR_PAtient_Birth)
        Me.GroupBox53.Controls.Add(Me.QM_MOR_Patient_Photo)
        Me.GroupBox53.Controls.Add(Me.MOR_Facility)
        Me.GroupBox53.Controls.Add(Me.MOR_Birth)
        Me.GroupBox53.Controls.Add(Me.MOR_photo)
        Me.GroupBox53.Location = New System.Drawing.Point(10, 13)
        Me.GroupBox53.Name = "GroupBox53"
        Me.GroupBox53.Size = New System.Drawing.Size(749, 214)
        Me.GroupBox53.TabIndex = 63
        Me.GroupBox53.TabStop = False
        '
        'MOR_Logo
        '
        Me.MOR_Logo.AutoSize = True
        Me.MOR_Logo.Location = New System.Drawing.Point(6, 42)
        Me.MOR_Logo.Name = "MOR_Logo"
        Me.MOR_Logo.Size = New System.Drawing.Size(201, 19)
        Me.MOR_Logo.TabIndex = 49
        Me.MOR_Logo.Text = "Print Pharmacy Logo on Header"
        Me.MOR_Logo.UseVisualStyleBackColor = True
        '
        'MOR_Patient_Adress
        '
        Me.MOR_Patient_Adress.AutoSize = True
        Me.MOR_Patient_Adress.Location = New System.Drawing.Point(6, 115)
        Me.MOR_Patient_Adress.Name = "MOR_Patient_Adress"
        Me.MOR_Patient_Adress.Size = New System.Drawing.Size(139, 19)
        Me.MOR_Patient_Adress.TabIndex = 48
        Me.MOR_Patient_Adress.Text = "Print Patient Address"
        Me.MOR_Patient_Adress.UseVisualStyleBackColor = True
        '
        'MOR_Gender
        '
        Me.MOR_Gender.AutoSize = True
        Me.MOR_Gender.Location = New System.Drawing.Point(303, 92)
        Me.MOR_Gender.Name = "MOR_Gender"
        Me.MOR_Gender.Size = New System.Drawing.Size(136, 19)
        Me.MOR_Gender.TabIndex = 47
        Me.MOR_Gender.Text = "Print Patient Gender"
        Me.MOR_Gender.UseVisualStyleBackColor = True
        '
        'MOR_Comments
        '
        Me.MOR_Comments.AutoSize = True
        Me.MOR_Comments.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.MOR_Comments.Location = New System.Drawing.Point(303, 67)
        Me.MOR_Comments.Name = "MOR_Comments"
        Me.MOR_Comments.Size = New System.Drawing.Size(155, 19)
        Me.MOR_Comments.TabIndex = 46
        Me.MOR_Comments.Text = "Print Patient Comments"
        Me.MOR_Comments.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MOR_Comments.UseVisualStyleBackColor = True
        '
        'MOR_Initials
        '
        Me.MOR_Initials.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MOR_Initials.FormattingEnabled = True
        Me.MOR_Initials.Items.AddRange(New Object() {"Always Print Initials Lines", "Print Initials Line on 1st Page only", "Do NOT Print Initials Lines"})
        Me.MOR_Initials.Location = New System.Drawing.Point(6, 185)
        Me.MOR_Initials.Name = "MOR_Initials"
        Me.MOR_Initials.Size = New System.Drawing.Size(223, 23)
        Me.MOR_Initials.TabIndex = 45
        '
        'QM_MOR_Treating_Doctor
        '
        Me.QM_MOR_Treating_Doctor.BackColor = System.Drawing.Color.FloralWhite
        Me.QM_MOR_Treating_Doctor.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_MOR_Treating_Doctor.ErrorImage = Nothing
        Me.QM_MOR_Treating_Doctor.Image = My.Resources.Resources.info
        Me.QM_MOR_Treating_Doctor.InitialImage = Nothing
        Me.QM_MOR_Treating_Doctor.Location = New System.Drawing.Point(253, 90)
        Me.QM_MOR_Treating_Doctor.Name = "QM_MOR_Treating_Doctor"
        Me.QM_MOR_Treating_Doctor.Size = New System.Drawing.Size(16, 16)
        Me.QM_MOR_Treating_Doctor.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_MOR_Treating_Doctor.TabIndex = 44
        Me.QM_MOR_Treating_Doctor.TabStop = False
        '
        'MOR_Doctor
        '
        Me.MOR_Doctor.AutoSize = True
        Me.MOR_Doctor.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.MOR_Doctor.Location = New System.Drawing.Point(6, 91)
        Me.MOR_Doctor.Name = "MOR_Doctor"
        Me.MOR_Doctor.Size = New System.Drawing.Size(199, 19)
        Me.MOR_Doctor.TabIndex = 43
        Me.MOR_Doctor.Text = "Print Treating Doctor if available"
        Me.MOR_Doctor.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MOR_Doctor.UseVisualStyleBackColor = True
        '
        'QM_MOR_Pharmacy_Adress
        '
        Me.QM_MOR_Pharmacy_Adress.BackColor = System.Drawing.Color.FloralWhite
        Me.QM_MOR_Pharmacy_Adress.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_MOR_Pharmacy_Adress.ErrorImage = Nothing
        Me.QM_MOR_Pharmacy_Adress.Image = My.Resources.Resources.info
        Me.QM_MOR_Pharmacy_Adress.InitialImage = Nothing
        Me.QM_MOR_Pharmacy_Adress.Location = New System.Drawing.Point(253, 67)
        Me.QM_MOR_Pharmacy_Adress.Name = "QM_MOR_Pharmacy_Adress"
        Me.QM_MOR_Pharmacy_Adress.Size = New System.Drawing.Size(16, 16)
        Me.QM_MOR_Pharmacy_Adress.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_MOR_Pharmacy_Adress.TabIndex = 42
        Me.QM_MOR_Pharmacy_Adress.TabStop = False
        '
        'MOR_Pharm_Adress
        '
        Me.MOR_Pharm_Adress.AutoSize = True
        Me.MOR_Pharm_Adress.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.MOR_Pharm_Adress.Location = New System.Drawing.Point(6, 67)
        Me.MOR_Pharm_Adress.Name = "MOR_Pharm_Adress"
        Me.MOR_Pharm_Adress.Size = New System.Drawing.Size(156, 19)
        Me.MOR_Pharm_Adress.TabIndex = 41
        Me.MOR_Pharm_Adress.Text = "Print Pharmacy Address"
        Me.MOR_Pharm_Adress.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MOR_Pharm_Adress.UseVisualStyleBackColor = True
        '
        'QM_MOR_Facility
        '
        Me.QM_MOR_Facility.BackColor = System.Drawing.Color.FloralWhite
        Me.QM_MOR_Facility.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_MOR_Facility.ErrorImage = Nothing
        Me.QM_MOR_Facility.Image = My.Resources.Resources.info
        Me.QM_MOR_Facility.InitialImage = Nothing
        Me.QM_MOR_Facility.Location = New System.Drawing.Point(480, 19)
        Me.QM_MOR_Facility.Name = "QM_MOR_Facility"
        Me.QM_MOR_Facility.Size = New System.Drawing.Size(16, 16)
        Me.QM_MOR_Facility.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_MOR_Facility.TabIndex = 36
        Me.QM_MOR_Facility.TabStop = False
        '
        'QM_MOR_PAtient_Birth
        '
        Me.QM_MOR_PAtient_Birth.BackColor = System.Drawing.Color.FloralWhite
        Me.QM_MOR_PAtient_Birth.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_MOR_PAtient_Birth.ErrorImage = Nothing
        Me.QM_MOR_PAtient_Birth.Image = My.Resources.Resources.info
        Me.QM_MOR_PAtient_Birth.InitialImage = Nothing
        Me.QM_MOR_PAtient_Birth.Location = New System.Drawing.Point(480, 41)
        Me.QM_MOR_PAtient_Birth.Name = "QM_MOR_PAtient_Birth"
        Me.QM_MOR_PAtient_Birth.Size = New System.Drawing.Size(16, 16)
        Me.QM_MOR_PAtient_Birth.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_MOR_PAtient_Birth.TabIndex = 35
        Me.QM_MOR_PAtient_Birth.TabStop = False
        '
        'QM_MOR_Patient_Photo
        '
        Me.QM_MOR_Patient_Photo.BackColor = System.Drawing.Color.FloralWhite
        Me.QM_MOR_Patient_Photo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_MOR_Patient_Photo.ErrorImage = Nothing
        Me.QM_MOR_Patient_Photo.Image = My.Resources.Resources.info
        Me.QM_MOR_Patient_Photo.InitialImage = Nothing
        Me.QM_MOR_Patient_Photo.Location = New System.Drawing.Point(253, 19)
        Me.QM_MOR_Patient_Photo.Name = "QM_MOR_Patient_Photo"
        Me.QM_MOR_Patient_Photo.Size = New System.Drawing.Size(16, 16)
        Me.QM_MOR_Patient_Photo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_MOR_Patient_Photo.TabIndex = 37
        Me.QM_MOR_Patient_Photo.TabStop = False
        '
        'MOR_Facility
        '
        Me.MOR_Facility.AutoSize = True
        Me.MOR_Facility.Location = New System.Drawing.Point(303, 18)
        Me.MOR_Facility.Name = "MOR_Facility"
        Me.MOR_Facility.Size = New System.Drawing.Size(114, 19)
        Me.MOR_Facility.TabIndex = 33
        Me.MOR_Facility.Text = "Print Facility Info"
        Me.MOR_Facility.UseVisualStyleBackColor = True
        '
        'MOR_Birth
        '
        Me.MOR_Birth.AutoSize = True
        Me.MOR_Birth.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.MOR_Birth.Location = New System.Drawing.Point(303, 42)
        Me.MOR_Birth.Name = "MOR_Birth"
        Me.MOR_Birth.Size = New System.Drawing.Size(149, 19)
        Me.MOR_Birth.TabIndex = 34
        Me.MOR_Birth.Text = "Print Patient Birth Date"
        Me.MOR_Birth.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MOR_Birth.UseVisualStyleBackColor = True
        '
        'MOR_photo
        '
        Me.MOR_photo.AutoSize = True
        Me.MOR_photo.Location = New System.Drawing.Point(6, 19)
        Me.MOR_photo.Name = "MOR_photo"
        Me.MOR_photo.Size = New System.Drawing.Size(245, 19)
        Me.MOR_photo.TabIndex = 32
        Me.MOR_photo.Text = "Print Patient Photo in Header if available"
        Me.MOR_photo.UseVisualStyleBackColor = True
        '
        'TabPage95
        '
        Me.TabPage95.Controls.Add(Me.GroupBox54)
        Me.TabPage95.Location = New System.Drawing.Point(4, 24)
        Me.TabPage95.Name = "TabPage95"
        Me.TabPage95.Size = New System.Drawing.Size(762, 435)
        Me.TabPage95.TabIndex = 9
        Me.TabPage95.Text = "Body"
        Me.TabPage95.UseVisualStyleBackColor = True
        '
        'GroupBox54
        '
        Me.GroupBox54.BackColor = System.Drawing.Color.FloralWhite
        Me.GroupBox54.Controls.Add(Me.GroupBox_MOR_NIBP)
        Me.GroupBox54.Controls.Add(Me.MOR_Unused_Text_Lbl)
        Me.GroupBox54.Controls.Add(Me.MOR_Unused_Text)
        Me.GroupBox54.Controls.Add(Me.MOR_CSA_Color_Lbl)
        Me.GroupBox54.Controls.Add(Me.MOR_CSA_Color)
        Me.GroupBox54.Controls.Add(Me.MOR_Ctrl_Subst)
        Me.GroupBox54.Controls.Add(Me.Label46)
        Me.GroupBox54.Controls.Add(Me.MOR_Expiry)
        Me.GroupBox54.Controls.Add(Me.MOR_NDC)
        Me.GroupBox54.Controls.Add(Me.MOR_Main_Ind)
        Me.GroupBox54.Controls.Add(Me.GroupBox3)
        Me.GroupBox54.Controls.Add(Me.MOR_Caution)
        Me.GroupBox54.Controls.Add(Me.MOR_Med_Photos)
        Me.GroupBox54.Controls.Add(Me.MOR_No_PRN)
        Me.GroupBox54.Controls.Add(Me.MOR_RxNo)
        Me.GroupBox54.Controls.Add(Me.MOR_Split_By_Time)
        Me.GroupBox54.Controls.Add(Me.MOR_X_Date_Block)
        Me.GroupBox54.Controls.Add(Me.MOR_Clock)
        Me.GroupBox54.Controls.Add(Me.QM_MOR_Start_END_Dates)
        Me.GroupBox54.Controls.Add(Me.MOR_Start_End_Dates)
        Me.GroupBox54.Controls.Add(Me.QM_MOR_Prescriber)
        Me.GroupBox54.Controls.Add(Me.MOR_Prescriber)
        Me.GroupBox54.Controls.Add(Me.QM_MOR_Side_Effects)
        Me.GroupBox54.Controls.Add(Me.MOR_Side_Effects)
        Me.GroupBox54.Controls.Add(Me.QM_MOR_Instr_ASIS)
        Me.GroupBox54.Controls.Add(Me.MOR_Instr_As_Received)
        Me.GroupBox54.Controls.Add(Me.QM_MOR_Drug_Desc)
        Me.GroupBox54.Controls.Add(Me.MOR_Drug_Desc)
        Me.GroupBox54.Controls.Add(Me.QM_MOR_ALL_Meds)
        Me.GroupBox54.Controls.Add(Me.MOR_All_Meds)
        Me.GroupBox54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox54.Location = New System.Drawing.Point(3, 6)
        Me.GroupBox54.Name = "GroupBox54"
        Me.GroupBox54.Size = New System.Drawing.Size(751, 431)
        Me.GroupBox54.TabIndex = 61
        Me.GroupBox54.TabStop = False
        '
        'GroupBox_MOR_NIBP
        '
        Me.GroupBox_MOR_NIBP.Controls.Add(Me.MOR_NIBP_NOP)
        Me.GroupBox_MOR_NIBP.Controls.Add(Me.MOR_NIBP_TRT)
        Me.GroupBox_MOR_NIBP.Controls.Add(Me.MOR_NIBP_PROFILE)
        Me.GroupBox_MOR_NIBP.Controls.Add(Me.MOR_NIBP_HOLD)
        Me.GroupBox_MOR_NIBP.Controls.Add(Me.MOR_NIBP_DF)
        Me.GroupBox_MOR_NIBP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_MOR_NIBP.Location = New System.Drawing.Point(321, 182)
        Me.GroupBox_MOR_NIBP.Name = "GroupBox_MOR_NIBP"
        Me.GroupBox_MOR_NIBP.Size = New System.Drawing.Size(391, 83)
        Me.GroupBox_MOR_NIBP.TabIndex = 79
        Me.GroupBox_MOR_NIBP.TabStop = False
        Me.GroupBox_MOR_NIBP.Text = "Print ""Not In Zentaza Blister Pack"" mention for...."
        '
        'MOR_NIBP_NOP
        '
        Me.MOR_NIBP_NOP.AutoSize = True
        Me.MOR_NIBP_NOP.Location = New System.Drawing.Point(173, 41)
        Me.MOR_NIBP_NOP.Name = "MOR_NIBP_NOP"
        Me.MOR_NIBP_NOP.Size = New System.Drawing.Size(209, 19)
        Me.MOR_NIBP_NOP.TabIndex = 82
        Me.MOR_NIBP_NOP.Text = "Meds set to ""Never print in Blister"""
        Me.MOR_NIBP_NOP.UseVisualStyleBackColor = True
        '
        'MOR_NIBP_TRT
        '
        Me.MOR_NIBP_TRT.AutoSize = True
        Me.MOR_NIBP_TRT.Location = New System.Drawing.Point(173, 24)
        Me.MOR_NIBP_TRT.Name = "MOR_NIBP_TRT"
        Me.MOR_NIBP_TRT.Size = New System.Drawing.Size(88, 19)
        Me.MOR_NIBP_TRT.TabIndex = 81
        Me.MOR_NIBP_TRT.Text = "Treatments"
        Me.MOR_NIBP_TRT.UseVisualStyleBackColor = True
        '
        'MOR_NIBP_PROFILE
        '
        Me.MOR_NIBP_PROFILE.AutoSize = True
        Me.MOR_NIBP_PROFILE.Location = New System.Drawing.Point(15, 58)
        Me.MOR_NIBP_PROFILE.Name = "MOR_NIBP_PROFILE"
        Me.MOR_NIBP_PROFILE.Size = New System.Drawing.Size(122, 19)
        Me.MOR_NIBP_PROFILE.TabIndex = 80
        Me.MOR_NIBP_PROFILE.Text = "Profile Only Meds"
        Me.MOR_NIBP_PROFILE.UseVisualStyleBackColor = True
        '
        'MOR_NIBP_HOLD
        '
        Me.MOR_NIBP_HOLD.AutoSize = True
        Me.MOR_NIBP_HOLD.Location = New System.Drawing.Point(15, 41)
        Me.MOR_NIBP_HOLD.Name = "MOR_NIBP_HOLD"
        Me.MOR_NIBP_HOLD.Size = New System.Drawing.Size(103, 19)
        Me.MOR_NIBP_HOLD.TabIndex = 79
        Me.MOR_NIBP_HOLD.Text = "Meds on Hold"
        Me.MOR_NIBP_HOLD.UseVisualStyleBackColor = True
        '
        'MOR_NIBP_DF
        '
        Me.MOR_NIBP_DF.AutoSize = True
        Me.MOR_NIBP_DF.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.MOR_NIBP_DF.Location = New System.Drawing.Point(15, 24)
        Me.MOR_NIBP_DF.Name = "MOR_NIBP_DF"
        Me.MOR_NIBP_DF.Size = New System.Drawing.Size(129, 19)
        Me.MOR_NIBP_DF.TabIndex = 76
        Me.MOR_NIBP_DF.Text = "Invalid Drug Forms"
        Me.MOR_NIBP_DF.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MOR_NIBP_DF.UseVisualStyleBackColor = True
        '
        'MOR_Unused_Text_Lbl
        '
        Me.MOR_Unused_Text_Lbl.AutoSize = True
        Me.MOR_Unused_Text_Lbl.Location = New System.Drawing.Point(26, 151)
        Me.MOR_Unused_Text_Lbl.Name = "MOR_Unused_Text_Lbl"
        Me.MOR_Unused_Text_Lbl.Size = New System.Drawing.Size(36, 15)
        Me.MOR_Unused_Text_Lbl.TabIndex = 78
        Me.MOR_Unused_Text_Lbl.Text = "Text :"
        '
        'MOR_Unused_Text
        '
        Me.MOR_Unused_Text.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MOR_Unused_Text.Location = New System.Drawing.Point(66, 149)
        Me.MOR_Unused_Text.MaxLength = 2
        Me.MOR_Unused_Text.Name = "MOR_Unused_Text"
        Me.MOR_Unused_Text.Size = New System.Drawing.Size(43, 21)
        Me.MOR_Unused_Text.TabIndex = 77
        '
        'MOR_CSA_Color_Lbl
        '
        Me.MOR_CSA_Color_Lbl.AutoSize = True
        Me.MOR_CSA_Color_Lbl.Location = New System.Drawing.Point(564, 392)
        Me.MOR_CSA_Color_Lbl.Name = "MOR_CSA_Color_Lbl"
        Me.MOR_CSA_Color_Lbl.Size = New System.Drawing.Size(36, 15)
        Me.MOR_CSA_Color_Lbl.TabIndex = 75
        Me.MOR_CSA_Color_Lbl.Text = "Color"
        '
        'MOR_CSA_Color
        '
        Me.MOR_CSA_Color.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MOR_CSA_Color.FormattingEnabled = True
        Me.MOR_CSA_Color.Items.AddRange(New Object() {"White", "Yellow", "Orange", "Blue", "LightRed", "Magenta", "Green", "Gray"})
        Me.MOR_CSA_Color.Location = New System.Drawing.Point(601, 389)
        Me.MOR_CSA_Color.Name = "MOR_CSA_Color"
        Me.MOR_CSA_Color.Size = New System.Drawing.Size(124, 23)
        Me.MOR_CSA_Color.TabIndex = 74
        '
        'MOR_Ctrl_Subst
        '
        Me.MOR_Ctrl_Subst.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MOR_Ctrl_Subst.FormattingEnabled = True
        Me.MOR_Ctrl_Subst.Items.AddRange(New Object() {"Do not Highlight", "Level 1 Only", "Level 1 and 2", "Level 1,2,3", "Level 1 to 4", "Level 1 to 5"})
        Me.MOR_Ctrl_Subst.Location = New System.Drawing.Point(601, 360)
        Me.MOR_Ctrl_Subst.Name = "MOR_Ctrl_Subst"
        Me.MOR_Ctrl_Subst.Size = New System.Drawing.Size(124, 23)
        Me.MOR_Ctrl_Subst.TabIndex = 72
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(416, 363)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(182, 15)
        Me.Label46.TabIndex = 73
        Me.Label46.Text = "Highlight Controlled Substances"
        '
        'MOR_Expiry
        '
        Me.MOR_Expiry.AutoSize = True
    End Sub

End Class
