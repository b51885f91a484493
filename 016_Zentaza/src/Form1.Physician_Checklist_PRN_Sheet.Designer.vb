Partial Class Form1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart8()
        Me.POS_Allergies.TabIndex = 64
        Me.POS_Allergies.Text = "Print Allergies / Diagnosis / Other"
        Me.POS_Allergies.UseVisualStyleBackColor = True
        '
        'POS_Photo
        '
        Me.POS_Photo.AutoSize = True
        Me.POS_Photo.Location = New System.Drawing.Point(25, 83)
        Me.POS_Photo.Name = "POS_Photo"
        Me.POS_Photo.Size = New System.Drawing.Size(245, 19)
        Me.POS_Photo.TabIndex = 11
        Me.POS_Photo.Text = "Print Patient Photo in Header if available"
        Me.POS_Photo.UseVisualStyleBackColor = True
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label119.Location = New System.Drawing.Point(25, 21)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(109, 16)
        Me.Label119.TabIndex = 57
        Me.Label119.Text = "POS Report Title"
        '
        'POS_Addr
        '
        Me.POS_Addr.AutoSize = True
        Me.POS_Addr.Location = New System.Drawing.Point(305, 82)
        Me.POS_Addr.Name = "POS_Addr"
        Me.POS_Addr.Size = New System.Drawing.Size(139, 19)
        Me.POS_Addr.TabIndex = 11
        Me.POS_Addr.Text = "Print Patient Address"
        Me.POS_Addr.UseVisualStyleBackColor = True
        '
        'POS_Birth_Date
        '
        Me.POS_Birth_Date.AutoSize = True
        Me.POS_Birth_Date.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.POS_Birth_Date.Location = New System.Drawing.Point(305, 107)
        Me.POS_Birth_Date.Name = "POS_Birth_Date"
        Me.POS_Birth_Date.Size = New System.Drawing.Size(149, 19)
        Me.POS_Birth_Date.TabIndex = 13
        Me.POS_Birth_Date.Text = "Print Patient Birth Date"
        Me.POS_Birth_Date.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.POS_Birth_Date.UseVisualStyleBackColor = True
        '
        'QM_POS_Gender
        '
        Me.QM_POS_Gender.BackColor = System.Drawing.Color.FloralWhite
        Me.QM_POS_Gender.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_POS_Gender.ErrorImage = Nothing
        Me.QM_POS_Gender.Image = My.Resources.Resources.info
        Me.QM_POS_Gender.InitialImage = Nothing
        Me.QM_POS_Gender.Location = New System.Drawing.Point(455, 132)
        Me.QM_POS_Gender.Name = "QM_POS_Gender"
        Me.QM_POS_Gender.Size = New System.Drawing.Size(16, 16)
        Me.QM_POS_Gender.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_POS_Gender.TabIndex = 20
        Me.QM_POS_Gender.TabStop = False
        '
        'POS_Facility
        '
        Me.POS_Facility.AutoSize = True
        Me.POS_Facility.Location = New System.Drawing.Point(25, 128)
        Me.POS_Facility.Name = "POS_Facility"
        Me.POS_Facility.Size = New System.Drawing.Size(114, 19)
        Me.POS_Facility.TabIndex = 12
        Me.POS_Facility.Text = "Print Facility Info"
        Me.POS_Facility.UseVisualStyleBackColor = True
        '
        'POS_Gender
        '
        Me.POS_Gender.AutoSize = True
        Me.POS_Gender.Location = New System.Drawing.Point(305, 131)
        Me.POS_Gender.Name = "POS_Gender"
        Me.POS_Gender.Size = New System.Drawing.Size(136, 19)
        Me.POS_Gender.TabIndex = 19
        Me.POS_Gender.Text = "Print Patient Gender"
        Me.POS_Gender.UseVisualStyleBackColor = True
        '
        'QM_POS_Patient_Photo
        '
        Me.QM_POS_Patient_Photo.BackColor = System.Drawing.Color.FloralWhite
        Me.QM_POS_Patient_Photo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_POS_Patient_Photo.ErrorImage = Nothing
        Me.QM_POS_Patient_Photo.Image = My.Resources.Resources.info
        Me.QM_POS_Patient_Photo.InitialImage = Nothing
        Me.QM_POS_Patient_Photo.Location = New System.Drawing.Point(238, 83)
        Me.QM_POS_Patient_Photo.Name = "QM_POS_Patient_Photo"
        Me.QM_POS_Patient_Photo.Size = New System.Drawing.Size(16, 16)
        Me.QM_POS_Patient_Photo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_POS_Patient_Photo.TabIndex = 18
        Me.QM_POS_Patient_Photo.TabStop = False
        '
        'QM_POS_Facility
        '
        Me.QM_POS_Facility.BackColor = System.Drawing.Color.FloralWhite
        Me.QM_POS_Facility.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_POS_Facility.ErrorImage = Nothing
        Me.QM_POS_Facility.Image = My.Resources.Resources.info
        Me.QM_POS_Facility.InitialImage = Nothing
        Me.QM_POS_Facility.Location = New System.Drawing.Point(238, 131)
        Me.QM_POS_Facility.Name = "QM_POS_Facility"
        Me.QM_POS_Facility.Size = New System.Drawing.Size(16, 16)
        Me.QM_POS_Facility.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_POS_Facility.TabIndex = 16
        Me.QM_POS_Facility.TabStop = False
        '
        'QM_POS_Birth_Date
        '
        Me.QM_POS_Birth_Date.BackColor = System.Drawing.Color.FloralWhite
        Me.QM_POS_Birth_Date.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_POS_Birth_Date.ErrorImage = Nothing
        Me.QM_POS_Birth_Date.Image = My.Resources.Resources.info
        Me.QM_POS_Birth_Date.InitialImage = Nothing
        Me.QM_POS_Birth_Date.Location = New System.Drawing.Point(455, 106)
        Me.QM_POS_Birth_Date.Name = "QM_POS_Birth_Date"
        Me.QM_POS_Birth_Date.Size = New System.Drawing.Size(16, 16)
        Me.QM_POS_Birth_Date.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_POS_Birth_Date.TabIndex = 14
        Me.QM_POS_Birth_Date.TabStop = False
        '
        'QM_POS_Patient_Adress
        '
        Me.QM_POS_Patient_Adress.BackColor = System.Drawing.Color.FloralWhite
        Me.QM_POS_Patient_Adress.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_POS_Patient_Adress.ErrorImage = Nothing
        Me.QM_POS_Patient_Adress.Image = My.Resources.Resources.info
        Me.QM_POS_Patient_Adress.InitialImage = Nothing
        Me.QM_POS_Patient_Adress.Location = New System.Drawing.Point(455, 83)
        Me.QM_POS_Patient_Adress.Name = "QM_POS_Patient_Adress"
        Me.QM_POS_Patient_Adress.Size = New System.Drawing.Size(16, 16)
        Me.QM_POS_Patient_Adress.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_POS_Patient_Adress.TabIndex = 18
        Me.QM_POS_Patient_Adress.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage1.Controls.Add(Me.QM_POS_Split_Presc)
        Me.TabPage1.Controls.Add(Me.POS_Split_By_Presc)
        Me.TabPage1.Controls.Add(Me.POS_Refills)
        Me.TabPage1.Controls.Add(Me.POS_Sort)
        Me.TabPage1.Controls.Add(Me.QM_POS_Instr_ASIS)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.POS_Instr_ASIS)
        Me.TabPage1.Controls.Add(Me.POS_Batch_EXp)
        Me.TabPage1.Controls.Add(Me.POS_RxType)
        Me.TabPage1.Controls.Add(Me.POS_Med_Photos)
        Me.TabPage1.Controls.Add(Me.POS_NDC)
        Me.TabPage1.Controls.Add(Me.POS_Main_Ind)
        Me.TabPage1.Controls.Add(Me.QM_POS_Refills)
        Me.TabPage1.Controls.Add(Me.POS_Start_ENd_DAtes)
        Me.TabPage1.Controls.Add(Me.QM_POS_Rx_TYpe)
        Me.TabPage1.Controls.Add(Me.GroupBox51)
        Me.TabPage1.Controls.Add(Me.QM_POS_NDC)
        Me.TabPage1.Controls.Add(Me.QM_POS_All_Meds)
        Me.TabPage1.Controls.Add(Me.POS_Side_Effects)
        Me.TabPage1.Controls.Add(Me.POS_All_Meds)
        Me.TabPage1.Controls.Add(Me.QM_POS_Side_Effects)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(762, 351)
        Me.TabPage1.TabIndex = 6
        Me.TabPage1.Text = "Body Options"
        '
        'QM_POS_Split_Presc
        '
        Me.QM_POS_Split_Presc.BackColor = System.Drawing.Color.FloralWhite
        Me.QM_POS_Split_Presc.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_POS_Split_Presc.ErrorImage = Nothing
        Me.QM_POS_Split_Presc.Image = My.Resources.Resources.info
        Me.QM_POS_Split_Presc.InitialImage = Nothing
        Me.QM_POS_Split_Presc.Location = New System.Drawing.Point(232, 247)
        Me.QM_POS_Split_Presc.Name = "QM_POS_Split_Presc"
        Me.QM_POS_Split_Presc.Size = New System.Drawing.Size(16, 16)
        Me.QM_POS_Split_Presc.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_POS_Split_Presc.TabIndex = 92
        Me.QM_POS_Split_Presc.TabStop = False
        '
        'POS_Split_By_Presc
        '
        Me.POS_Split_By_Presc.AutoSize = True
        Me.POS_Split_By_Presc.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.POS_Split_By_Presc.Location = New System.Drawing.Point(19, 246)
        Me.POS_Split_By_Presc.Name = "POS_Split_By_Presc"
        Me.POS_Split_By_Presc.Size = New System.Drawing.Size(152, 19)
        Me.POS_Split_By_Presc.TabIndex = 91
        Me.POS_Split_By_Presc.Text = "Split POS by Prescriber"
        Me.POS_Split_By_Presc.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.POS_Split_By_Presc.UseVisualStyleBackColor = True
        '
        'POS_Refills
        '
        Me.POS_Refills.AutoSize = True
        Me.POS_Refills.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.POS_Refills.Location = New System.Drawing.Point(21, 18)
        Me.POS_Refills.Name = "POS_Refills"
        Me.POS_Refills.Size = New System.Drawing.Size(149, 19)
        Me.POS_Refills.TabIndex = 67
        Me.POS_Refills.Text = "Print Refills if available"
        Me.POS_Refills.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.POS_Refills.UseVisualStyleBackColor = True
        '
        'POS_Sort
        '
        Me.POS_Sort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.POS_Sort.FormattingEnabled = True
        Me.POS_Sort.Items.AddRange(New Object() {"None (Default)", "Rx Number", "Drug Name", "NDC Number", "Intake Times"})
        Me.POS_Sort.Location = New System.Drawing.Point(172, 199)
        Me.POS_Sort.Name = "POS_Sort"
        Me.POS_Sort.Size = New System.Drawing.Size(166, 23)
        Me.POS_Sort.TabIndex = 89
        '
        'QM_POS_Instr_ASIS
        '
        Me.QM_POS_Instr_ASIS.BackColor = System.Drawing.Color.FloralWhite
        Me.QM_POS_Instr_ASIS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_POS_Instr_ASIS.ErrorImage = Nothing
        Me.QM_POS_Instr_ASIS.Image = My.Resources.Resources.info
        Me.QM_POS_Instr_ASIS.InitialImage = Nothing
        Me.QM_POS_Instr_ASIS.Location = New System.Drawing.Point(220, 68)
        Me.QM_POS_Instr_ASIS.Name = "QM_POS_Instr_ASIS"
        Me.QM_POS_Instr_ASIS.Size = New System.Drawing.Size(16, 16)
        Me.QM_POS_Instr_ASIS.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_POS_Instr_ASIS.TabIndex = 71
        Me.QM_POS_Instr_ASIS.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 202)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(155, 15)
        Me.Label1.TabIndex = 90
        Me.Label1.Text = "Medication Sort Sequence "
        '
        'POS_Instr_ASIS
        '
        Me.POS_Instr_ASIS.AutoSize = True
        Me.POS_Instr_ASIS.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.POS_Instr_ASIS.Location = New System.Drawing.Point(21, 65)
        Me.POS_Instr_ASIS.Name = "POS_Instr_ASIS"
        Me.POS_Instr_ASIS.Size = New System.Drawing.Size(189, 19)
        Me.POS_Instr_ASIS.TabIndex = 70
        Me.POS_Instr_ASIS.Text = "Leave Instructions as received"
        Me.POS_Instr_ASIS.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.POS_Instr_ASIS.UseVisualStyleBackColor = True
        '
        'POS_Batch_EXp
        '
        Me.POS_Batch_EXp.AutoSize = True
        Me.POS_Batch_EXp.Location = New System.Drawing.Point(277, 135)
        Me.POS_Batch_EXp.Name = "POS_Batch_EXp"
        Me.POS_Batch_EXp.Size = New System.Drawing.Size(155, 19)
        Me.POS_Batch_EXp.TabIndex = 88
        Me.POS_Batch_EXp.Text = "Print Batch # and Expiry"
        Me.POS_Batch_EXp.UseVisualStyleBackColor = True
        '
        'POS_RxType
        '
        Me.POS_RxType.AutoSize = True
        Me.POS_RxType.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.POS_RxType.Location = New System.Drawing.Point(21, 41)
        Me.POS_RxType.Name = "POS_RxType"
        Me.POS_RxType.Size = New System.Drawing.Size(95, 19)
        Me.POS_RxType.TabIndex = 75
        Me.POS_RxType.Text = "Print RxType"
        Me.POS_RxType.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.POS_RxType.UseVisualStyleBackColor = True
        '
        'POS_Med_Photos
        '
        Me.POS_Med_Photos.AutoSize = True
        Me.POS_Med_Photos.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.POS_Med_Photos.Location = New System.Drawing.Point(277, 159)
        Me.POS_Med_Photos.Name = "POS_Med_Photos"
        Me.POS_Med_Photos.Size = New System.Drawing.Size(135, 19)
        Me.POS_Med_Photos.TabIndex = 86
        Me.POS_Med_Photos.Text = "Include Med Photos"
        Me.POS_Med_Photos.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.POS_Med_Photos.UseVisualStyleBackColor = True
        '
        'POS_NDC
        '
        Me.POS_NDC.AutoSize = True
        Me.POS_NDC.Location = New System.Drawing.Point(277, 41)
        Me.POS_NDC.Name = "POS_NDC"
        Me.POS_NDC.Size = New System.Drawing.Size(128, 19)
        Me.POS_NDC.TabIndex = 72
        Me.POS_NDC.Text = "Print NDC Number"
        Me.POS_NDC.UseVisualStyleBackColor = True
        '
        'POS_Main_Ind
        '
        Me.POS_Main_Ind.AutoSize = True
        Me.POS_Main_Ind.Location = New System.Drawing.Point(277, 110)
        Me.POS_Main_Ind.Name = "POS_Main_Ind"
        Me.POS_Main_Ind.Size = New System.Drawing.Size(144, 19)
        Me.POS_Main_Ind.TabIndex = 85
        Me.POS_Main_Ind.Text = "Print Main Indications"
        Me.POS_Main_Ind.UseVisualStyleBackColor = True
        '
        'QM_POS_Refills
        '
        Me.QM_POS_Refills.BackColor = System.Drawing.Color.FloralWhite
        Me.QM_POS_Refills.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_POS_Refills.ErrorImage = Nothing
        Me.QM_POS_Refills.Image = My.Resources.Resources.info
        Me.QM_POS_Refills.InitialImage = Nothing
        Me.QM_POS_Refills.Location = New System.Drawing.Point(220, 19)
        Me.QM_POS_Refills.Name = "QM_POS_Refills"
        Me.QM_POS_Refills.Size = New System.Drawing.Size(16, 16)
        Me.QM_POS_Refills.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_POS_Refills.TabIndex = 68
        Me.QM_POS_Refills.TabStop = False
        '
        'POS_Start_ENd_DAtes
        '
        Me.POS_Start_ENd_DAtes.AutoSize = True
        Me.POS_Start_ENd_DAtes.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.POS_Start_ENd_DAtes.Location = New System.Drawing.Point(277, 87)
        Me.POS_Start_ENd_DAtes.Name = "POS_Start_ENd_DAtes"
        Me.POS_Start_ENd_DAtes.Size = New System.Drawing.Size(161, 19)
        Me.POS_Start_ENd_DAtes.TabIndex = 84
        Me.POS_Start_ENd_DAtes.Text = "Print Start and End dates"
        Me.POS_Start_ENd_DAtes.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.POS_Start_ENd_DAtes.UseVisualStyleBackColor = True
        '
        'QM_POS_Rx_TYpe
        '
        Me.QM_POS_Rx_TYpe.BackColor = System.Drawing.Color.FloralWhite
        Me.QM_POS_Rx_TYpe.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_POS_Rx_TYpe.ErrorImage = Nothing
        Me.QM_POS_Rx_TYpe.Image = My.Resources.Resources.info
        Me.QM_POS_Rx_TYpe.InitialImage = Nothing
        Me.QM_POS_Rx_TYpe.Location = New System.Drawing.Point(220, 44)
        Me.QM_POS_Rx_TYpe.Name = "QM_POS_Rx_TYpe"
        Me.QM_POS_Rx_TYpe.Size = New System.Drawing.Size(16, 16)
        Me.QM_POS_Rx_TYpe.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_POS_Rx_TYpe.TabIndex = 76
        Me.QM_POS_Rx_TYpe.TabStop = False
        '
        'GroupBox51
        '
        Me.GroupBox51.Controls.Add(Me.POS_No_Qty)
        Me.GroupBox51.Controls.Add(Me.POS_Prescribed_Qty)
        Me.GroupBox51.Controls.Add(Me.POS_Qty)
        Me.GroupBox51.Controls.Add(Me.QM_POS_Presc_Qty)
        Me.GroupBox51.Controls.Add(Me.QM_POS_Disp_Qty)
        Me.GroupBox51.Location = New System.Drawing.Point(14, 85)
        Me.GroupBox51.Name = "GroupBox51"
        Me.GroupBox51.Size = New System.Drawing.Size(233, 91)
        Me.GroupBox51.TabIndex = 83
        Me.GroupBox51.TabStop = False
        '
        'POS_No_Qty
        '
        Me.POS_No_Qty.AutoSize = True
        Me.POS_No_Qty.Location = New System.Drawing.Point(7, 56)
        Me.POS_No_Qty.Name = "POS_No_Qty"
        Me.POS_No_Qty.Size = New System.Drawing.Size(106, 19)
        Me.POS_No_Qty.TabIndex = 84
        Me.POS_No_Qty.TabStop = True
        Me.POS_No_Qty.Text = "No Qty on POS"
        Me.POS_No_Qty.UseVisualStyleBackColor = True
        '
        'POS_Prescribed_Qty
        '
        Me.POS_Prescribed_Qty.AutoSize = True
        Me.POS_Prescribed_Qty.Location = New System.Drawing.Point(6, 33)
        Me.POS_Prescribed_Qty.Name = "POS_Prescribed_Qty"
        Me.POS_Prescribed_Qty.Size = New System.Drawing.Size(132, 19)
        Me.POS_Prescribed_Qty.TabIndex = 83
        Me.POS_Prescribed_Qty.TabStop = True
        Me.POS_Prescribed_Qty.Text = "Print Prescribed Qty"
        Me.POS_Prescribed_Qty.UseVisualStyleBackColor = True
        '
        'POS_Qty
        '
        Me.POS_Qty.AutoSize = True
        Me.POS_Qty.Location = New System.Drawing.Point(6, 10)
        Me.POS_Qty.Name = "POS_Qty"
        Me.POS_Qty.Size = New System.Drawing.Size(132, 19)
        Me.POS_Qty.TabIndex = 82
        Me.POS_Qty.TabStop = True
        Me.POS_Qty.Text = "Print Dispensed Qty"
        Me.POS_Qty.UseVisualStyleBackColor = True
        '
        'QM_POS_Presc_Qty
        '
        Me.QM_POS_Presc_Qty.BackColor = System.Drawing.Color.FloralWhite
        Me.QM_POS_Presc_Qty.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_POS_Presc_Qty.ErrorImage = Nothing
        Me.QM_POS_Presc_Qty.Image = My.Resources.Resources.info
        Me.QM_POS_Presc_Qty.InitialImage = Nothing
        Me.QM_POS_Presc_Qty.Location = New System.Drawing.Point(206, 34)
        Me.QM_POS_Presc_Qty.Name = "QM_POS_Presc_Qty"
        Me.QM_POS_Presc_Qty.Size = New System.Drawing.Size(16, 16)
        Me.QM_POS_Presc_Qty.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_POS_Presc_Qty.TabIndex = 82
        Me.QM_POS_Presc_Qty.TabStop = False
        '
        'QM_POS_Disp_Qty
        '
        Me.QM_POS_Disp_Qty.BackColor = System.Drawing.Color.FloralWhite
        Me.QM_POS_Disp_Qty.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_POS_Disp_Qty.ErrorImage = Nothing
        Me.QM_POS_Disp_Qty.Image = My.Resources.Resources.info
        Me.QM_POS_Disp_Qty.InitialImage = Nothing
        Me.QM_POS_Disp_Qty.Location = New System.Drawing.Point(206, 11)
        Me.QM_POS_Disp_Qty.Name = "QM_POS_Disp_Qty"
        Me.QM_POS_Disp_Qty.Size = New System.Drawing.Size(16, 16)
        Me.QM_POS_Disp_Qty.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_POS_Disp_Qty.TabIndex = 73
        Me.QM_POS_Disp_Qty.TabStop = False
        '
        'QM_POS_NDC
        '
        Me.QM_POS_NDC.BackColor = System.Drawing.Color.FloralWhite
        Me.QM_POS_NDC.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_POS_NDC.ErrorImage = Nothing
        Me.QM_POS_NDC.Image = My.Resources.Resources.info
        Me.QM_POS_NDC.InitialImage = Nothing
        Me.QM_POS_NDC.Location = New System.Drawing.Point(451, 41)
        Me.QM_POS_NDC.Name = "QM_POS_NDC"
        Me.QM_POS_NDC.Size = New System.Drawing.Size(16, 16)
        Me.QM_POS_NDC.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_POS_NDC.TabIndex = 74
        Me.QM_POS_NDC.TabStop = False
        '
        'QM_POS_All_Meds
        '
        Me.QM_POS_All_Meds.BackColor = System.Drawing.Color.FloralWhite
        Me.QM_POS_All_Meds.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_POS_All_Meds.ErrorImage = Nothing
        Me.QM_POS_All_Meds.Image = My.Resources.Resources.info
        Me.QM_POS_All_Meds.InitialImage = Nothing
        Me.QM_POS_All_Meds.Location = New System.Drawing.Point(451, 18)
        Me.QM_POS_All_Meds.Name = "QM_POS_All_Meds"
        Me.QM_POS_All_Meds.Size = New System.Drawing.Size(16, 16)
        Me.QM_POS_All_Meds.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_POS_All_Meds.TabIndex = 80
        Me.QM_POS_All_Meds.TabStop = False
        '
        'POS_Side_Effects
        '
        Me.POS_Side_Effects.AutoSize = True
        Me.POS_Side_Effects.Location = New System.Drawing.Point(277, 64)
        Me.POS_Side_Effects.Name = "POS_Side_Effects"
        Me.POS_Side_Effects.Size = New System.Drawing.Size(118, 19)
        Me.POS_Side_Effects.TabIndex = 77
        Me.POS_Side_Effects.Text = "Print Side Effects"
        Me.POS_Side_Effects.UseVisualStyleBackColor = True
        '
        'POS_All_Meds
        '
        Me.POS_All_Meds.AutoSize = True
        Me.POS_All_Meds.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.POS_All_Meds.Location = New System.Drawing.Point(277, 19)
        Me.POS_All_Meds.Name = "POS_All_Meds"
        Me.POS_All_Meds.Size = New System.Drawing.Size(161, 19)
        Me.POS_All_Meds.TabIndex = 79
        Me.POS_All_Meds.Text = "Print ALL meds available"
        Me.POS_All_Meds.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.POS_All_Meds.UseVisualStyleBackColor = True
        '
        'QM_POS_Side_Effects
        '
        Me.QM_POS_Side_Effects.BackColor = System.Drawing.Color.FloralWhite
        Me.QM_POS_Side_Effects.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_POS_Side_Effects.ErrorImage = Nothing
        Me.QM_POS_Side_Effects.Image = My.Resources.Resources.info
        Me.QM_POS_Side_Effects.InitialImage = Nothing
        Me.QM_POS_Side_Effects.Location = New System.Drawing.Point(451, 64)
        Me.QM_POS_Side_Effects.Name = "QM_POS_Side_Effects"
        Me.QM_POS_Side_Effects.Size = New System.Drawing.Size(16, 16)
        Me.QM_POS_Side_Effects.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_POS_Side_Effects.TabIndex = 78
        Me.QM_POS_Side_Effects.TabStop = False
        '
        'POS_Preview_Button
        '
        Me.POS_Preview_Button.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.POS_Preview_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.POS_Preview_Button.Location = New System.Drawing.Point(677, 20)
        Me.POS_Preview_Button.Name = "POS_Preview_Button"
        Me.POS_Preview_Button.Size = New System.Drawing.Size(94, 23)
        Me.POS_Preview_Button.TabIndex = 76
        Me.POS_Preview_Button.Text = "Show Preview"
        Me.POS_Preview_Button.UseVisualStyleBackColor = False
        '
        'TabPage27
        '
        Me.TabPage27.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage27.Controls.Add(Me.Label96)
        Me.TabPage27.Controls.Add(Me.POC_Preview)
        Me.TabPage27.Controls.Add(Me.TabControl2)
        Me.TabPage27.Location = New System.Drawing.Point(134, 4)
        Me.TabPage27.Name = "TabPage27"
        Me.TabPage27.Size = New System.Drawing.Size(783, 512)
        Me.TabPage27.TabIndex = 24
        Me.TabPage27.Text = "Physician Checklist"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.Location = New System.Drawing.Point(14, 16)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(170, 20)
        Me.Label96.TabIndex = 88
        Me.Label96.Text = "Physician Order Checklist"
        '
        'POC_Preview
        '
        Me.POC_Preview.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.POC_Preview.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.POC_Preview.Location = New System.Drawing.Point(679, 22)
        Me.POC_Preview.Name = "POC_Preview"
        Me.POC_Preview.Size = New System.Drawing.Size(94, 23)
        Me.POC_Preview.TabIndex = 87
        Me.POC_Preview.Text = "Show Preview"
        Me.POC_Preview.UseVisualStyleBackColor = False
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage30)
        Me.TabControl2.Controls.Add(Me.TabPage42)
        Me.TabControl2.Controls.Add(Me.TabPage48)
        Me.TabControl2.Controls.Add(Me.TabPage99)
        Me.TabControl2.Location = New System.Drawing.Point(6, 85)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(770, 343)
        Me.TabControl2.TabIndex = 78
        '
        'TabPage30
        '
        Me.TabPage30.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage30.Controls.Add(Me.POC_Top_Font)
        Me.TabPage30.Controls.Add(Me.POC_Top)
        Me.TabPage30.Controls.Add(Me.POC_Top_Img_Clr)
        Me.TabPage30.Controls.Add(Me.Label39)
        Me.TabPage30.Controls.Add(Me.POC_Top_Image)
        Me.TabPage30.Controls.Add(Me.POC_Top_Img_Choose)
        Me.TabPage30.Location = New System.Drawing.Point(4, 24)
        Me.TabPage30.Name = "TabPage30"
        Me.TabPage30.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage30.Size = New System.Drawing.Size(762, 315)
        Me.TabPage30.TabIndex = 0
        Me.TabPage30.Text = "Top Section"
        '
        'POC_Top_Font
        '
        Me.POC_Top_Font.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.POC_Top_Font.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.POC_Top_Font.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.POC_Top_Font.Location = New System.Drawing.Point(702, 62)
        Me.POC_Top_Font.Margin = New System.Windows.Forms.Padding(0)
        Me.POC_Top_Font.Name = "POC_Top_Font"
        Me.POC_Top_Font.Size = New System.Drawing.Size(40, 25)
        Me.POC_Top_Font.TabIndex = 89
        Me.POC_Top_Font.TabStop = False
        Me.POC_Top_Font.Text = "Aa"
        Me.POC_Top_Font.UseVisualStyleBackColor = False
        '
        'POC_Top
        '
        Me.POC_Top.AllowUserToResizeColumns = False
        Me.POC_Top.AllowUserToResizeRows = False
        Me.POC_Top.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.POC_Top.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn39})
        Me.POC_Top.Location = New System.Drawing.Point(8, 53)
        Me.POC_Top.Name = "POC_Top"
        Me.POC_Top.Size = New System.Drawing.Size(678, 223)
        Me.POC_Top.TabIndex = 87
        '
        'DataGridViewTextBoxColumn39
        '
        Me.DataGridViewTextBoxColumn39.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn39.HeaderText = "Report Line"
        Me.DataGridViewTextBoxColumn39.Name = "DataGridViewTextBoxColumn39"
        Me.DataGridViewTextBoxColumn39.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn39.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'POC_Top_Img_Clr
        '
        Me.POC_Top_Img_Clr.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.POC_Top_Img_Clr.Location = New System.Drawing.Point(621, 22)
        Me.POC_Top_Img_Clr.Name = "POC_Top_Img_Clr"
        Me.POC_Top_Img_Clr.Size = New System.Drawing.Size(66, 23)
        Me.POC_Top_Img_Clr.TabIndex = 25
        Me.POC_Top_Img_Clr.Text = "Clear"
        Me.POC_Top_Img_Clr.UseVisualStyleBackColor = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(6, 25)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(48, 15)
        Me.Label39.TabIndex = 72
        Me.Label39.Text = "Image :"
        '
        'POC_Top_Image
        '
        Me.POC_Top_Image.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.POC_Top_Image.Enabled = False
        Me.POC_Top_Image.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.POC_Top_Image.ForeColor = System.Drawing.Color.BlanchedAlmond
        Me.POC_Top_Image.Location = New System.Drawing.Point(56, 22)
        Me.POC_Top_Image.Name = "POC_Top_Image"
        Me.POC_Top_Image.Size = New System.Drawing.Size(525, 21)
        Me.POC_Top_Image.TabIndex = 71
        '
        'POC_Top_Img_Choose
        '
        Me.POC_Top_Img_Choose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.POC_Top_Img_Choose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.POC_Top_Img_Choose.Location = New System.Drawing.Point(586, 22)
        Me.POC_Top_Img_Choose.Name = "POC_Top_Img_Choose"
        Me.POC_Top_Img_Choose.Size = New System.Drawing.Size(29, 23)
        Me.POC_Top_Img_Choose.TabIndex = 73
        Me.POC_Top_Img_Choose.TabStop = False
        Me.POC_Top_Img_Choose.Text = "..."
        Me.POC_Top_Img_Choose.UseVisualStyleBackColor = False
        '
        'TabPage42
        '
        Me.TabPage42.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage42.Controls.Add(Me.POC_Bot_Font)
        Me.TabPage42.Controls.Add(Me.POC_Bot)
        Me.TabPage42.Controls.Add(Me.POC_Bot_Img_Clear)
        Me.TabPage42.Controls.Add(Me.Label47)
        Me.TabPage42.Controls.Add(Me.POC_Bot_Image)
        Me.TabPage42.Controls.Add(Me.POC_Bot_Img_Choose)
        Me.TabPage42.Location = New System.Drawing.Point(4, 24)
        Me.TabPage42.Name = "TabPage42"
        Me.TabPage42.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage42.Size = New System.Drawing.Size(762, 315)
        Me.TabPage42.TabIndex = 4
        Me.TabPage42.Text = "Bottom Section"
        '
        'POC_Bot_Font
        '
        Me.POC_Bot_Font.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.POC_Bot_Font.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.POC_Bot_Font.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.POC_Bot_Font.Location = New System.Drawing.Point(702, 65)
        Me.POC_Bot_Font.Margin = New System.Windows.Forms.Padding(0)
        Me.POC_Bot_Font.Name = "POC_Bot_Font"
        Me.POC_Bot_Font.Size = New System.Drawing.Size(40, 25)
        Me.POC_Bot_Font.TabIndex = 89
        Me.POC_Bot_Font.TabStop = False
        Me.POC_Bot_Font.Text = "Aa"
        Me.POC_Bot_Font.UseVisualStyleBackColor = False
        '
        'POC_Bot
        '
        Me.POC_Bot.AllowUserToResizeColumns = False
        Me.POC_Bot.AllowUserToResizeRows = False
        Me.POC_Bot.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.POC_Bot.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn40})
        Me.POC_Bot.Location = New System.Drawing.Point(8, 53)
        Me.POC_Bot.Name = "POC_Bot"
        Me.POC_Bot.Size = New System.Drawing.Size(678, 223)
        Me.POC_Bot.TabIndex = 87
        '
        'DataGridViewTextBoxColumn40
        '
        Me.DataGridViewTextBoxColumn40.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn40.HeaderText = "Report Line"
        Me.DataGridViewTextBoxColumn40.Name = "DataGridViewTextBoxColumn40"
        Me.DataGridViewTextBoxColumn40.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn40.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'POC_Bot_Img_Clear
        '
        Me.POC_Bot_Img_Clear.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.POC_Bot_Img_Clear.Location = New System.Drawing.Point(621, 22)
        Me.POC_Bot_Img_Clear.Name = "POC_Bot_Img_Clear"
        Me.POC_Bot_Img_Clear.Size = New System.Drawing.Size(66, 23)
        Me.POC_Bot_Img_Clear.TabIndex = 74
        Me.POC_Bot_Img_Clear.Text = "Clear"
        Me.POC_Bot_Img_Clear.UseVisualStyleBackColor = False
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(6, 25)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(48, 15)
        Me.Label47.TabIndex = 82
        Me.Label47.Text = "Image :"
        '
        'POC_Bot_Image
        '
        Me.POC_Bot_Image.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.POC_Bot_Image.Enabled = False
        Me.POC_Bot_Image.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.POC_Bot_Image.ForeColor = System.Drawing.Color.BlanchedAlmond
        Me.POC_Bot_Image.Location = New System.Drawing.Point(56, 22)
        Me.POC_Bot_Image.Name = "POC_Bot_Image"
        Me.POC_Bot_Image.Size = New System.Drawing.Size(525, 21)
        Me.POC_Bot_Image.TabIndex = 81
        '
        'POC_Bot_Img_Choose
        '
        Me.POC_Bot_Img_Choose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.POC_Bot_Img_Choose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.POC_Bot_Img_Choose.Location = New System.Drawing.Point(586, 22)
        Me.POC_Bot_Img_Choose.Name = "POC_Bot_Img_Choose"
        Me.POC_Bot_Img_Choose.Size = New System.Drawing.Size(29, 23)
        Me.POC_Bot_Img_Choose.TabIndex = 83
        Me.POC_Bot_Img_Choose.TabStop = False
        Me.POC_Bot_Img_Choose.Text = "..."
        Me.POC_Bot_Img_Choose.UseVisualStyleBackColor = False
        '
        'TabPage48
        '
        Me.TabPage48.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage48.Controls.Add(Me.POC_Fill_Date)
        Me.TabPage48.Controls.Add(Me.POC_Allergies)
        Me.TabPage48.Controls.Add(Me.POC_Photo)
        Me.TabPage48.Controls.Add(Me.POC_Address)
        Me.TabPage48.Controls.Add(Me.POC_Birth)
        Me.TabPage48.Controls.Add(Me.POC_Facility)
        Me.TabPage48.Controls.Add(Me.POC_Gender)
        Me.TabPage48.Controls.Add(Me.PictureBox11)
        Me.TabPage48.Controls.Add(Me.POC_Automatic)
        Me.TabPage48.Controls.Add(Me.POC_Title)
        Me.TabPage48.Controls.Add(Me.Label48)
        Me.TabPage48.Location = New System.Drawing.Point(4, 24)
        Me.TabPage48.Name = "TabPage48"
        Me.TabPage48.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage48.Size = New System.Drawing.Size(762, 315)
        Me.TabPage48.TabIndex = 5
        Me.TabPage48.Text = "Header"
        '
        'POC_Fill_Date
        '
        Me.POC_Fill_Date.AutoSize = True
        Me.POC_Fill_Date.Location = New System.Drawing.Point(25, 177)
        Me.POC_Fill_Date.Name = "POC_Fill_Date"
        Me.POC_Fill_Date.Size = New System.Drawing.Size(99, 19)
        Me.POC_Fill_Date.TabIndex = 101
        Me.POC_Fill_Date.Text = "Print Fill Date"
        Me.POC_Fill_Date.UseVisualStyleBackColor = True
        '
        'POC_Allergies
        '
        Me.POC_Allergies.AutoSize = True
        Me.POC_Allergies.Location = New System.Drawing.Point(25, 131)
        Me.POC_Allergies.Name = "POC_Allergies"
        Me.POC_Allergies.Size = New System.Drawing.Size(204, 19)
        Me.POC_Allergies.TabIndex = 99
        Me.POC_Allergies.Text = "Print Allergies / Diagnosis / Other"
        Me.POC_Allergies.UseVisualStyleBackColor = True
        '
        'POC_Photo
        '
        Me.POC_Photo.AutoSize = True
        Me.POC_Photo.Location = New System.Drawing.Point(25, 109)
        Me.POC_Photo.Name = "POC_Photo"
        Me.POC_Photo.Size = New System.Drawing.Size(245, 19)
        Me.POC_Photo.TabIndex = 89
        Me.POC_Photo.Text = "Print Patient Photo in Header if available"
        Me.POC_Photo.UseVisualStyleBackColor = True
        '
        'POC_Address
        '
        Me.POC_Address.AutoSize = True
        Me.POC_Address.Location = New System.Drawing.Point(305, 108)
        Me.POC_Address.Name = "POC_Address"
        Me.POC_Address.Size = New System.Drawing.Size(139, 19)
        Me.POC_Address.TabIndex = 90
        Me.POC_Address.Text = "Print Patient Address"
        Me.POC_Address.UseVisualStyleBackColor = True
        '
        'POC_Birth
        '
        Me.POC_Birth.AutoSize = True
        Me.POC_Birth.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.POC_Birth.Location = New System.Drawing.Point(305, 133)
        Me.POC_Birth.Name = "POC_Birth"
        Me.POC_Birth.Size = New System.Drawing.Size(149, 19)
        Me.POC_Birth.TabIndex = 92
        Me.POC_Birth.Text = "Print Patient Birth Date"
        Me.POC_Birth.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.POC_Birth.UseVisualStyleBackColor = True
        '
        'POC_Facility
        '
        Me.POC_Facility.AutoSize = True
        Me.POC_Facility.Location = New System.Drawing.Point(25, 154)
        Me.POC_Facility.Name = "POC_Facility"
        Me.POC_Facility.Size = New System.Drawing.Size(114, 19)
        Me.POC_Facility.TabIndex = 91
        Me.POC_Facility.Text = "Print Facility Info"
        Me.POC_Facility.UseVisualStyleBackColor = True
        '
        'POC_Gender
        '
        Me.POC_Gender.AutoSize = True
        Me.POC_Gender.Location = New System.Drawing.Point(305, 157)
        Me.POC_Gender.Name = "POC_Gender"
        Me.POC_Gender.Size = New System.Drawing.Size(136, 19)
        Me.POC_Gender.TabIndex = 97
        Me.POC_Gender.Text = "Print Patient Gender"
        Me.POC_Gender.UseVisualStyleBackColor = True
        '
        'PictureBox11
        '
        Me.PictureBox11.BackColor = System.Drawing.Color.FloralWhite
        Me.PictureBox11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox11.ErrorImage = Nothing
        Me.PictureBox11.Image = My.Resources.Resources.info
        Me.PictureBox11.InitialImage = Nothing
        Me.PictureBox11.Location = New System.Drawing.Point(238, 109)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox11.TabIndex = 95
        Me.PictureBox11.TabStop = False
        '
        'POC_Automatic
        '
        Me.POC_Automatic.AutoSize = True
        Me.POC_Automatic.Location = New System.Drawing.Point(25, 54)
        Me.POC_Automatic.Name = "POC_Automatic"
        Me.POC_Automatic.Size = New System.Drawing.Size(193, 19)
        Me.POC_Automatic.TabIndex = 68
        Me.POC_Automatic.Text = "Automatically Print after Labels"
        Me.POC_Automatic.UseVisualStyleBackColor = True
        '
        'POC_Title
        '
        Me.POC_Title.Location = New System.Drawing.Point(227, 16)
        Me.POC_Title.MaxLength = 60
        Me.POC_Title.Name = "POC_Title"
        Me.POC_Title.Size = New System.Drawing.Size(378, 21)
        Me.POC_Title.TabIndex = 56
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(25, 21)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(196, 16)
        Me.Label48.TabIndex = 57
        Me.Label48.Text = "Physician Checklist Report Title"
        '
        'TabPage99
        '
        Me.TabPage99.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage99.Controls.Add(Me.POC_All_Meds)
        Me.TabPage99.Controls.Add(Me.QM_Poc_Split_Presc)
        Me.TabPage99.Controls.Add(Me.POC_Split_by_Presc)
        Me.TabPage99.Controls.Add(Me.Label54)
        Me.TabPage99.Controls.Add(Me.POC_Sort)
        Me.TabPage99.Location = New System.Drawing.Point(4, 24)
        Me.TabPage99.Name = "TabPage99"
        Me.TabPage99.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage99.Size = New System.Drawing.Size(762, 315)
        Me.TabPage99.TabIndex = 6
        Me.TabPage99.Text = "Body Options"
        '
        'POC_All_Meds
        '
        Me.POC_All_Meds.AutoSize = True
        Me.POC_All_Meds.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.POC_All_Meds.Location = New System.Drawing.Point(16, 47)
        Me.POC_All_Meds.Name = "POC_All_Meds"
        Me.POC_All_Meds.Size = New System.Drawing.Size(161, 19)
        Me.POC_All_Meds.TabIndex = 93
        Me.POC_All_Meds.Text = "Print ALL meds available"
        Me.POC_All_Meds.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.POC_All_Meds.UseVisualStyleBackColor = True
        '
        'QM_Poc_Split_Presc
        '
        Me.QM_Poc_Split_Presc.BackColor = System.Drawing.Color.FloralWhite
        Me.QM_Poc_Split_Presc.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_Poc_Split_Presc.ErrorImage = Nothing
        Me.QM_Poc_Split_Presc.Image = My.Resources.Resources.info
        Me.QM_Poc_Split_Presc.InitialImage = Nothing
        Me.QM_Poc_Split_Presc.Location = New System.Drawing.Point(174, 25)
        Me.QM_Poc_Split_Presc.Name = "QM_Poc_Split_Presc"
        Me.QM_Poc_Split_Presc.Size = New System.Drawing.Size(16, 16)
        Me.QM_Poc_Split_Presc.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_Poc_Split_Presc.TabIndex = 92
        Me.QM_Poc_Split_Presc.TabStop = False
        '
        'POC_Split_by_Presc
        '
        Me.POC_Split_by_Presc.AutoSize = True
        Me.POC_Split_by_Presc.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.POC_Split_by_Presc.Location = New System.Drawing.Point(16, 22)
        Me.POC_Split_by_Presc.Name = "POC_Split_by_Presc"
        Me.POC_Split_by_Presc.Size = New System.Drawing.Size(124, 19)
        Me.POC_Split_by_Presc.TabIndex = 91
        Me.POC_Split_by_Presc.Text = "Split by Prescriber"
        Me.POC_Split_by_Presc.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.POC_Split_by_Presc.UseVisualStyleBackColor = True
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(18, 87)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(155, 15)
        Me.Label54.TabIndex = 90
        Me.Label54.Text = "Medication Sort Sequence "
        '
        'POC_Sort
        '
        Me.POC_Sort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.POC_Sort.FormattingEnabled = True
        Me.POC_Sort.Items.AddRange(New Object() {"None (Default)", "Rx Number", "Drug Name", "NDC Number", "Intake Times"})
        Me.POC_Sort.Location = New System.Drawing.Point(174, 84)
        Me.POC_Sort.Name = "POC_Sort"
        Me.POC_Sort.Size = New System.Drawing.Size(166, 23)
        Me.POC_Sort.TabIndex = 89
        '
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage7.Controls.Add(Me.Label12)
        Me.TabPage7.Controls.Add(Me.Preview_PRN_Med_Sheet)
        Me.TabPage7.Controls.Add(Me.TabControl12)
        Me.TabPage7.Location = New System.Drawing.Point(134, 4)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(783, 512)
        Me.TabPage7.TabIndex = 17
        Me.TabPage7.Text = " PRN Sheet "
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(12, 14)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(75, 20)
        Me.Label12.TabIndex = 89
        Me.Label12.Text = "PRN Sheet"
        '
        'Preview_PRN_Med_Sheet
        '
        Me.Preview_PRN_Med_Sheet.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Preview_PRN_Med_Sheet.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Preview_PRN_Med_Sheet.Location = New System.Drawing.Point(677, 20)
        Me.Preview_PRN_Med_Sheet.Name = "Preview_PRN_Med_Sheet"
        Me.Preview_PRN_Med_Sheet.Size = New System.Drawing.Size(94, 23)
        Me.Preview_PRN_Med_Sheet.TabIndex = 83
        Me.Preview_PRN_Med_Sheet.Text = "Show Preview"
        Me.Preview_PRN_Med_Sheet.UseVisualStyleBackColor = False
        '
        'TabControl12
        '
        Me.TabControl12.Controls.Add(Me.TabPage84)
        Me.TabControl12.Controls.Add(Me.TabPage85)
        Me.TabControl12.Controls.Add(Me.TabPage86)
        Me.TabControl12.Controls.Add(Me.TabPage87)
        Me.TabControl12.Location = New System.Drawing.Point(5, 51)
        Me.TabControl12.Name = "TabControl12"
        Me.TabControl12.SelectedIndex = 0
        Me.TabControl12.Size = New System.Drawing.Size(770, 350)
        Me.TabControl12.TabIndex = 82
        '
        'TabPage84
        '
        Me.TabPage84.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage84.Controls.Add(Me.PRN_Sheet_All_Meds)
        Me.TabPage84.Controls.Add(Me.PRN_Sheet)
        Me.TabPage84.Location = New System.Drawing.Point(4, 24)
        Me.TabPage84.Name = "TabPage84"
        Me.TabPage84.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage84.Size = New System.Drawing.Size(762, 322)
        Me.TabPage84.TabIndex = 5
        Me.TabPage84.Text = "Report Options"
        '
        'PRN_Sheet_All_Meds
        '
        Me.PRN_Sheet_All_Meds.AutoSize = True
        Me.PRN_Sheet_All_Meds.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.PRN_Sheet_All_Meds.Location = New System.Drawing.Point(17, 42)
        Me.PRN_Sheet_All_Meds.Name = "PRN_Sheet_All_Meds"
        Me.PRN_Sheet_All_Meds.Size = New System.Drawing.Size(145, 19)
        Me.PRN_Sheet_All_Meds.TabIndex = 79
        Me.PRN_Sheet_All_Meds.Text = "Include All PRN Meds"
        Me.PRN_Sheet_All_Meds.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.PRN_Sheet_All_Meds.UseVisualStyleBackColor = True
        '
        'PRN_Sheet
        '
        Me.PRN_Sheet.AutoSize = True
        Me.PRN_Sheet.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.PRN_Sheet.Location = New System.Drawing.Point(17, 19)
        Me.PRN_Sheet.Name = "PRN_Sheet"
        Me.PRN_Sheet.Size = New System.Drawing.Size(193, 19)
        Me.PRN_Sheet.TabIndex = 16
        Me.PRN_Sheet.Text = "Automatically Print after Labels"
        Me.PRN_Sheet.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.PRN_Sheet.UseVisualStyleBackColor = True
        '
        'TabPage85
        '
        Me.TabPage85.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage85.Controls.Add(Me.PRN_Med_Sheet_Top_Font)
        Me.TabPage85.Controls.Add(Me.PRN_Med_Sheet_Top_Text)
        Me.TabPage85.Controls.Add(Me.PRN_Med_Sheet_Top_Image_Clear)
        Me.TabPage85.Controls.Add(Me.Label222)
        Me.TabPage85.Controls.Add(Me.PRN_Med_Sheet_Top_Image)
        Me.TabPage85.Controls.Add(Me.PRN_Med_Sheet_Top_Image_Choose)
        Me.TabPage85.Location = New System.Drawing.Point(4, 24)
        Me.TabPage85.Name = "TabPage85"
        Me.TabPage85.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage85.Size = New System.Drawing.Size(762, 322)
        Me.TabPage85.TabIndex = 0
        Me.TabPage85.Text = "Top Section"
        '
        'PRN_Med_Sheet_Top_Font
        '
        Me.PRN_Med_Sheet_Top_Font.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.PRN_Med_Sheet_Top_Font.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PRN_Med_Sheet_Top_Font.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PRN_Med_Sheet_Top_Font.Location = New System.Drawing.Point(702, 65)
        Me.PRN_Med_Sheet_Top_Font.Margin = New System.Windows.Forms.Padding(0)
        Me.PRN_Med_Sheet_Top_Font.Name = "PRN_Med_Sheet_Top_Font"
        Me.PRN_Med_Sheet_Top_Font.Size = New System.Drawing.Size(40, 25)
        Me.PRN_Med_Sheet_Top_Font.TabIndex = 92
        Me.PRN_Med_Sheet_Top_Font.TabStop = False
        Me.PRN_Med_Sheet_Top_Font.Text = "Aa"
        Me.PRN_Med_Sheet_Top_Font.UseVisualStyleBackColor = False
        '
        'PRN_Med_Sheet_Top_Text
        '
        Me.PRN_Med_Sheet_Top_Text.AllowUserToResizeColumns = False
        Me.PRN_Med_Sheet_Top_Text.AllowUserToResizeRows = False
        Me.PRN_Med_Sheet_Top_Text.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.PRN_Med_Sheet_Top_Text.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn22})
        Me.PRN_Med_Sheet_Top_Text.Location = New System.Drawing.Point(8, 53)
        Me.PRN_Med_Sheet_Top_Text.Name = "PRN_Med_Sheet_Top_Text"
        Me.PRN_Med_Sheet_Top_Text.Size = New System.Drawing.Size(678, 223)
        Me.PRN_Med_Sheet_Top_Text.TabIndex = 75
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn22.HeaderText = "Report Line"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn22.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'PRN_Med_Sheet_Top_Image_Clear
        '
        Me.PRN_Med_Sheet_Top_Image_Clear.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.PRN_Med_Sheet_Top_Image_Clear.Location = New System.Drawing.Point(621, 22)
        Me.PRN_Med_Sheet_Top_Image_Clear.Name = "PRN_Med_Sheet_Top_Image_Clear"
        Me.PRN_Med_Sheet_Top_Image_Clear.Size = New System.Drawing.Size(66, 23)
        Me.PRN_Med_Sheet_Top_Image_Clear.TabIndex = 25
        Me.PRN_Med_Sheet_Top_Image_Clear.Text = "Clear"
        Me.PRN_Med_Sheet_Top_Image_Clear.UseVisualStyleBackColor = False
        '
        'Label222
        '
        Me.Label222.AutoSize = True
        Me.Label222.Location = New System.Drawing.Point(6, 25)
        Me.Label222.Name = "Label222"
        Me.Label222.Size = New System.Drawing.Size(48, 15)
        Me.Label222.TabIndex = 72
        Me.Label222.Text = "Image :"
        '
        'PRN_Med_Sheet_Top_Image
        '
        Me.PRN_Med_Sheet_Top_Image.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.PRN_Med_Sheet_Top_Image.Enabled = False
        Me.PRN_Med_Sheet_Top_Image.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PRN_Med_Sheet_Top_Image.ForeColor = System.Drawing.Color.BlanchedAlmond
        Me.PRN_Med_Sheet_Top_Image.Location = New System.Drawing.Point(56, 22)
        Me.PRN_Med_Sheet_Top_Image.Name = "PRN_Med_Sheet_Top_Image"
        Me.PRN_Med_Sheet_Top_Image.Size = New System.Drawing.Size(525, 21)
        Me.PRN_Med_Sheet_Top_Image.TabIndex = 71
        '
        'PRN_Med_Sheet_Top_Image_Choose
        '
        Me.PRN_Med_Sheet_Top_Image_Choose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.PRN_Med_Sheet_Top_Image_Choose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PRN_Med_Sheet_Top_Image_Choose.Location = New System.Drawing.Point(586, 22)
        Me.PRN_Med_Sheet_Top_Image_Choose.Name = "PRN_Med_Sheet_Top_Image_Choose"
        Me.PRN_Med_Sheet_Top_Image_Choose.Size = New System.Drawing.Size(29, 23)
        Me.PRN_Med_Sheet_Top_Image_Choose.TabIndex = 73
        Me.PRN_Med_Sheet_Top_Image_Choose.TabStop = False
        Me.PRN_Med_Sheet_Top_Image_Choose.Text = "..."
        Me.PRN_Med_Sheet_Top_Image_Choose.UseVisualStyleBackColor = False
        '
        'TabPage86
        '
        Me.TabPage86.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage86.Controls.Add(Me.PRN_Med_Sheet_Bot_Font)
        Me.TabPage86.Controls.Add(Me.PRN_Med_Sheet_Bot_Text)
        Me.TabPage86.Controls.Add(Me.PRN_Med_Sheet_Bot_Image_Clear)
        Me.TabPage86.Controls.Add(Me.Label223)
        Me.TabPage86.Controls.Add(Me.PRN_Med_Sheet_Bot_Image)
        Me.TabPage86.Controls.Add(Me.PRN_Med_Sheet_Bot_Image_Choose)
        Me.TabPage86.Location = New System.Drawing.Point(4, 24)
        Me.TabPage86.Name = "TabPage86"
        Me.TabPage86.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage86.Size = New System.Drawing.Size(762, 322)
        Me.TabPage86.TabIndex = 4
        Me.TabPage86.Text = "Bottom Section"
        '
        'PRN_Med_Sheet_Bot_Font
        '
        Me.PRN_Med_Sheet_Bot_Font.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.PRN_Med_Sheet_Bot_Font.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PRN_Med_Sheet_Bot_Font.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PRN_Med_Sheet_Bot_Font.Location = New System.Drawing.Point(702, 65)
        Me.PRN_Med_Sheet_Bot_Font.Margin = New System.Windows.Forms.Padding(0)
        Me.PRN_Med_Sheet_Bot_Font.Name = "PRN_Med_Sheet_Bot_Font"
        Me.PRN_Med_Sheet_Bot_Font.Size = New System.Drawing.Size(40, 25)
        Me.PRN_Med_Sheet_Bot_Font.TabIndex = 92
        Me.PRN_Med_Sheet_Bot_Font.TabStop = False
        Me.PRN_Med_Sheet_Bot_Font.Text = "Aa"
        Me.PRN_Med_Sheet_Bot_Font.UseVisualStyleBackColor = False
        '
        'PRN_Med_Sheet_Bot_Text
        '
        Me.PRN_Med_Sheet_Bot_Text.AllowUserToResizeColumns = False
        Me.PRN_Med_Sheet_Bot_Text.AllowUserToResizeRows = False
        Me.PRN_Med_Sheet_Bot_Text.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.PRN_Med_Sheet_Bot_Text.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn23})
        Me.PRN_Med_Sheet_Bot_Text.Location = New System.Drawing.Point(8, 53)
        Me.PRN_Med_Sheet_Bot_Text.Name = "PRN_Med_Sheet_Bot_Text"
        Me.PRN_Med_Sheet_Bot_Text.Size = New System.Drawing.Size(678, 223)
        Me.PRN_Med_Sheet_Bot_Text.TabIndex = 84
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn23.HeaderText = "Report Line"
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn23.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'PRN_Med_Sheet_Bot_Image_Clear
        '
        Me.PRN_Med_Sheet_Bot_Image_Clear.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.PRN_Med_Sheet_Bot_Image_Clear.Location = New System.Drawing.Point(621, 22)
        Me.PRN_Med_Sheet_Bot_Image_Clear.Name = "PRN_Med_Sheet_Bot_Image_Clear"
        Me.PRN_Med_Sheet_Bot_Image_Clear.Size = New System.Drawing.Size(66, 23)
        Me.PRN_Med_Sheet_Bot_Image_Clear.TabIndex = 74
        Me.PRN_Med_Sheet_Bot_Image_Clear.Text = "Clear"
        Me.PRN_Med_Sheet_Bot_Image_Clear.UseVisualStyleBackColor = False
        '
        'Label223
        '
        Me.Label223.AutoSize = True
        Me.Label223.Location = New System.Drawing.Point(6, 25)
        Me.Label223.Name = "Label223"
        Me.Label223.Size = New System.Drawing.Size(48, 15)
        Me.Label223.TabIndex = 82
        Me.Label223.Text = "Image :"
        '
        'PRN_Med_Sheet_Bot_Image
        '
        Me.PRN_Med_Sheet_Bot_Image.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.PRN_Med_Sheet_Bot_Image.Enabled = False
        Me.PRN_Med_Sheet_Bot_Image.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PRN_Med_Sheet_Bot_Image.ForeColor = System.Drawing.Color.BlanchedAlmond
        Me.PRN_Med_Sheet_Bot_Image.Location = New System.Drawing.Point(56, 22)
        Me.PRN_Med_Sheet_Bot_Image.Name = "PRN_Med_Sheet_Bot_Image"
        Me.PRN_Med_Sheet_Bot_Image.Size = New System.Drawing.Size(525, 21)
        Me.PRN_Med_Sheet_Bot_Image.TabIndex = 81
        '
        'PRN_Med_Sheet_Bot_Image_Choose
        '
        Me.PRN_Med_Sheet_Bot_Image_Choose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.PRN_Med_Sheet_Bot_Image_Choose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PRN_Med_Sheet_Bot_Image_Choose.Location = New System.Drawing.Point(586, 22)
        Me.PRN_Med_Sheet_Bot_Image_Choose.Name = "PRN_Med_Sheet_Bot_Image_Choose"
        Me.PRN_Med_Sheet_Bot_Image_Choose.Size = New System.Drawing.Size(29, 23)
        Me.PRN_Med_Sheet_Bot_Image_Choose.TabIndex = 83
        Me.PRN_Med_Sheet_Bot_Image_Choose.TabStop = False
        Me.PRN_Med_Sheet_Bot_Image_Choose.Text = "..."
        Me.PRN_Med_Sheet_Bot_Image_Choose.UseVisualStyleBackColor = False
        '
        'TabPage87
        '
        Me.TabPage87.Controls.Add(Me.Label224)
        Me.TabPage87.Controls.Add(Me.PRN_Sheet_Wdth)
        Me.TabPage87.Controls.Add(Me.PRN_Med_Sheet_Cols)
        Me.TabPage87.Location = New System.Drawing.Point(4, 24)
        Me.TabPage87.Name = "TabPage87"
        Me.TabPage87.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage87.Size = New System.Drawing.Size(762, 322)
        Me.TabPage87.TabIndex = 6
        Me.TabPage87.Text = "Columns"
        Me.TabPage87.UseVisualStyleBackColor = True
        '
        'Label224
        '
        Me.Label224.AutoSize = True
        Me.Label224.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label224.Location = New System.Drawing.Point(457, 121)
        Me.Label224.Name = "Label224"
        Me.Label224.Size = New System.Drawing.Size(260, 15)
        Me.Label224.TabIndex = 2
        Me.Label224.Text = "** Report Width Should Not Exceed 800"
        '
        'PRN_Sheet_Wdth
        '
        Me.PRN_Sheet_Wdth.AutoSize = True
        Me.PRN_Sheet_Wdth.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub

End Class
