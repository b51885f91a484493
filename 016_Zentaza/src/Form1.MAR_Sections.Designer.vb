Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        '
        'MAR_NIBP_DF
        '
        Me.MAR_NIBP_DF.AutoSize = True
        Me.MAR_NIBP_DF.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.MAR_NIBP_DF.Location = New System.Drawing.Point(15, 24)
        Me.MAR_NIBP_DF.Name = "MAR_NIBP_DF"
        Me.MAR_NIBP_DF.Size = New System.Drawing.Size(129, 19)
        Me.MAR_NIBP_DF.TabIndex = 76
        Me.MAR_NIBP_DF.Text = "Invalid Drug Forms"
        Me.MAR_NIBP_DF.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MAR_NIBP_DF.UseVisualStyleBackColor = True
        '
        'MAR_No_Print
        '
        Me.MAR_No_Print.AutoSize = True
        Me.MAR_No_Print.Location = New System.Drawing.Point(9, 130)
        Me.MAR_No_Print.Name = "MAR_No_Print"
        Me.MAR_No_Print.Size = New System.Drawing.Size(252, 19)
        Me.MAR_No_Print.TabIndex = 75
        Me.MAR_No_Print.Text = "Include Meds set to ""Never print in Blister"""
        Me.MAR_No_Print.UseVisualStyleBackColor = True
        '
        'MAR_Treatments
        '
        Me.MAR_Treatments.AutoSize = True
        Me.MAR_Treatments.Location = New System.Drawing.Point(9, 108)
        Me.MAR_Treatments.Name = "MAR_Treatments"
        Me.MAR_Treatments.Size = New System.Drawing.Size(131, 19)
        Me.MAR_Treatments.TabIndex = 74
        Me.MAR_Treatments.Text = "Include Treatments"
        Me.MAR_Treatments.UseVisualStyleBackColor = True
        '
        'MAR_Profile
        '
        Me.MAR_Profile.AutoSize = True
        Me.MAR_Profile.Location = New System.Drawing.Point(9, 86)
        Me.MAR_Profile.Name = "MAR_Profile"
        Me.MAR_Profile.Size = New System.Drawing.Size(165, 19)
        Me.MAR_Profile.TabIndex = 73
        Me.MAR_Profile.Text = "Include Profile Only Meds"
        Me.MAR_Profile.UseVisualStyleBackColor = True
        '
        'MAR_On_Hold
        '
        Me.MAR_On_Hold.AutoSize = True
        Me.MAR_On_Hold.Location = New System.Drawing.Point(9, 64)
        Me.MAR_On_Hold.Name = "MAR_On_Hold"
        Me.MAR_On_Hold.Size = New System.Drawing.Size(146, 19)
        Me.MAR_On_Hold.TabIndex = 71
        Me.MAR_On_Hold.Text = "Include Meds on Hold"
        Me.MAR_On_Hold.UseVisualStyleBackColor = True
        '
        'MAR_0_Refills
        '
        Me.MAR_0_Refills.AutoSize = True
        Me.MAR_0_Refills.Location = New System.Drawing.Point(9, 152)
        Me.MAR_0_Refills.Name = "MAR_0_Refills"
        Me.MAR_0_Refills.Size = New System.Drawing.Size(210, 19)
        Me.MAR_0_Refills.TabIndex = 70
        Me.MAR_0_Refills.Text = "Include Meds on Hold for 0 Refills"
        Me.MAR_0_Refills.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(7, 225)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(32, 15)
        Me.Label25.TabIndex = 69
        Me.Label25.Text = "Print"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(7, 202)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(32, 15)
        Me.Label23.TabIndex = 68
        Me.Label23.Text = "Print"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(122, 226)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(86, 15)
        Me.Label22.TabIndex = 67
        Me.Label22.Text = "in Used Boxes"
        '
        'MAR_USed_No
        '
        Me.MAR_USed_No.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MAR_USed_No.FormattingEnabled = True
        Me.MAR_USed_No.Items.AddRange(New Object() {"Nothing", "Numbers", "Quantity"})
        Me.MAR_USed_No.Location = New System.Drawing.Point(39, 222)
        Me.MAR_USed_No.Name = "MAR_USed_No"
        Me.MAR_USed_No.Size = New System.Drawing.Size(81, 23)
        Me.MAR_USed_No.TabIndex = 66
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(79, 200)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(100, 15)
        Me.Label21.TabIndex = 65
        Me.Label21.Text = "in Unused Boxes"
        '
        'MAR_Refills
        '
        Me.MAR_Refills.AutoSize = True
        Me.MAR_Refills.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.MAR_Refills.Location = New System.Drawing.Point(533, 152)
        Me.MAR_Refills.Name = "MAR_Refills"
        Me.MAR_Refills.Size = New System.Drawing.Size(88, 19)
        Me.MAR_Refills.TabIndex = 64
        Me.MAR_Refills.Text = "Print Refills"
        Me.MAR_Refills.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MAR_Refills.UseVisualStyleBackColor = True
        '
        'MAR_Caution
        '
        Me.MAR_Caution.AutoSize = True
        Me.MAR_Caution.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.MAR_Caution.Location = New System.Drawing.Point(533, 108)
        Me.MAR_Caution.Name = "MAR_Caution"
        Me.MAR_Caution.Size = New System.Drawing.Size(205, 19)
        Me.MAR_Caution.TabIndex = 63
        Me.MAR_Caution.Text = "Print Meds Cautionary Statement"
        Me.MAR_Caution.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MAR_Caution.UseVisualStyleBackColor = True
        '
        'MAR_Med_Photos
        '
        Me.MAR_Med_Photos.AutoSize = True
        Me.MAR_Med_Photos.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.MAR_Med_Photos.Location = New System.Drawing.Point(533, 176)
        Me.MAR_Med_Photos.Name = "MAR_Med_Photos"
        Me.MAR_Med_Photos.Size = New System.Drawing.Size(135, 19)
        Me.MAR_Med_Photos.TabIndex = 62
        Me.MAR_Med_Photos.Text = "Include Med Photos"
        Me.MAR_Med_Photos.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MAR_Med_Photos.UseVisualStyleBackColor = True
        '
        'Label207
        '
        Me.Label207.AutoSize = True
        Me.Label207.Location = New System.Drawing.Point(334, 322)
        Me.Label207.Name = "Label207"
        Me.Label207.Size = New System.Drawing.Size(36, 15)
        Me.Label207.TabIndex = 61
        Me.Label207.Text = "Color"
        '
        'MAR_CSA_Color
        '
        Me.MAR_CSA_Color.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MAR_CSA_Color.FormattingEnabled = True
        Me.MAR_CSA_Color.Items.AddRange(New Object() {"White", "Yellow", "Orange", "Blue", "LightRed", "Magenta", "Green", "Gray"})
        Me.MAR_CSA_Color.Location = New System.Drawing.Point(371, 319)
        Me.MAR_CSA_Color.Name = "MAR_CSA_Color"
        Me.MAR_CSA_Color.Size = New System.Drawing.Size(124, 23)
        Me.MAR_CSA_Color.TabIndex = 60
        '
        'MAR_CSA_Text
        '
        Me.MAR_CSA_Text.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MAR_CSA_Text.Location = New System.Drawing.Point(356, 354)
        Me.MAR_CSA_Text.MaxLength = 25
        Me.MAR_CSA_Text.Name = "MAR_CSA_Text"
        Me.MAR_CSA_Text.Size = New System.Drawing.Size(133, 21)
        Me.MAR_CSA_Text.TabIndex = 59
        '
        'MAR_CSA_Text_CB
        '
        Me.MAR_CSA_Text_CB.AutoSize = True
        Me.MAR_CSA_Text_CB.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.MAR_CSA_Text_CB.Location = New System.Drawing.Point(8, 358)
        Me.MAR_CSA_Text_CB.Name = "MAR_CSA_Text_CB"
        Me.MAR_CSA_Text_CB.Size = New System.Drawing.Size(350, 19)
        Me.MAR_CSA_Text_CB.TabIndex = 58
        Me.MAR_CSA_Text_CB.Text = "Add Row of Boxes for Controlled Substances with this Text  :"
        Me.MAR_CSA_Text_CB.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MAR_CSA_Text_CB.UseVisualStyleBackColor = True
        '
        'MAR_Ctrl_Subst
        '
        Me.MAR_Ctrl_Subst.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MAR_Ctrl_Subst.FormattingEnabled = True
        Me.MAR_Ctrl_Subst.Items.AddRange(New Object() {"Do not Highlight", "Level 1 Only", "Level 1 and 2", "Level 1,2,3", "Level 1 to 4", "Level 1 to 5"})
        Me.MAR_Ctrl_Subst.Location = New System.Drawing.Point(193, 319)
        Me.MAR_Ctrl_Subst.Name = "MAR_Ctrl_Subst"
        Me.MAR_Ctrl_Subst.Size = New System.Drawing.Size(124, 23)
        Me.MAR_Ctrl_Subst.TabIndex = 56
        '
        'Label206
        '
        Me.Label206.AutoSize = True
        Me.Label206.Location = New System.Drawing.Point(7, 322)
        Me.Label206.Name = "Label206"
        Me.Label206.Size = New System.Drawing.Size(182, 15)
        Me.Label206.TabIndex = 57
        Me.Label206.Text = "Highlight Controlled Substances"
        '
        'MAR_No_PRN
        '
        Me.MAR_No_PRN.AutoSize = True
        Me.MAR_No_PRN.Location = New System.Drawing.Point(9, 42)
        Me.MAR_No_PRN.Name = "MAR_No_PRN"
        Me.MAR_No_PRN.Size = New System.Drawing.Size(151, 19)
        Me.MAR_No_PRN.TabIndex = 55
        Me.MAR_No_PRN.Text = "Do NOT Include PRN's"
        Me.MAR_No_PRN.UseVisualStyleBackColor = True
        '
        'MAR_Expiry
        '
        Me.MAR_Expiry.AutoSize = True
        Me.MAR_Expiry.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.MAR_Expiry.Location = New System.Drawing.Point(533, 86)
        Me.MAR_Expiry.Name = "MAR_Expiry"
        Me.MAR_Expiry.Size = New System.Drawing.Size(168, 19)
        Me.MAR_Expiry.TabIndex = 54
        Me.MAR_Expiry.Text = "Print Drug Expiration Date"
        Me.MAR_Expiry.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MAR_Expiry.UseVisualStyleBackColor = True
        '
        'MAR_NDC
        '
        Me.MAR_NDC.AutoSize = True
        Me.MAR_NDC.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.MAR_NDC.Location = New System.Drawing.Point(289, 42)
        Me.MAR_NDC.Name = "MAR_NDC"
        Me.MAR_NDC.Size = New System.Drawing.Size(110, 19)
        Me.MAR_NDC.TabIndex = 53
        Me.MAR_NDC.Text = "Print Drug NDC"
        Me.MAR_NDC.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MAR_NDC.UseVisualStyleBackColor = True
        '
        'MAR_Main_Ind
        '
        Me.MAR_Main_Ind.AutoSize = True
        Me.MAR_Main_Ind.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.MAR_Main_Ind.Location = New System.Drawing.Point(289, 152)
        Me.MAR_Main_Ind.Name = "MAR_Main_Ind"
        Me.MAR_Main_Ind.Size = New System.Drawing.Size(144, 19)
        Me.MAR_Main_Ind.TabIndex = 51
        Me.MAR_Main_Ind.Text = "Print Main Indications"
        Me.MAR_Main_Ind.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MAR_Main_Ind.UseVisualStyleBackColor = True
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.Location = New System.Drawing.Point(7, 290)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(132, 15)
        Me.Label124.TabIndex = 49
        Me.Label124.Text = "PRN Intake Times Text"
        '
        'MAR_PRN_Text
        '
        Me.MAR_PRN_Text.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MAR_PRN_Text.Location = New System.Drawing.Point(143, 288)
        Me.MAR_PRN_Text.MaxLength = 25
        Me.MAR_PRN_Text.Name = "MAR_PRN_Text"
        Me.MAR_PRN_Text.Size = New System.Drawing.Size(133, 21)
        Me.MAR_PRN_Text.TabIndex = 48
        '
        'MAR_RxNumber
        '
        Me.MAR_RxNumber.AutoSize = True
        Me.MAR_RxNumber.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.MAR_RxNumber.Location = New System.Drawing.Point(289, 130)
        Me.MAR_RxNumber.Name = "MAR_RxNumber"
        Me.MAR_RxNumber.Size = New System.Drawing.Size(114, 19)
        Me.MAR_RxNumber.TabIndex = 47
        Me.MAR_RxNumber.Text = "Print RxNumber"
        Me.MAR_RxNumber.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MAR_RxNumber.UseVisualStyleBackColor = True
        '
        'QM_MAR_Repeat_Date_Block
        '
        Me.QM_MAR_Repeat_Date_Block.BackColor = System.Drawing.Color.FloralWhite
        Me.QM_MAR_Repeat_Date_Block.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_MAR_Repeat_Date_Block.ErrorImage = Nothing
        Me.QM_MAR_Repeat_Date_Block.Image = My.Resources.Resources.info
        Me.QM_MAR_Repeat_Date_Block.InitialImage = Nothing
        Me.QM_MAR_Repeat_Date_Block.Location = New System.Drawing.Point(494, 22)
        Me.QM_MAR_Repeat_Date_Block.Name = "QM_MAR_Repeat_Date_Block"
        Me.QM_MAR_Repeat_Date_Block.Size = New System.Drawing.Size(16, 16)
        Me.QM_MAR_Repeat_Date_Block.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_MAR_Repeat_Date_Block.TabIndex = 44
        Me.QM_MAR_Repeat_Date_Block.TabStop = False
        '
        'MAR_Repeat_Date_Block
        '
        Me.MAR_Repeat_Date_Block.AutoSize = True
        Me.MAR_Repeat_Date_Block.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.MAR_Repeat_Date_Block.Location = New System.Drawing.Point(289, 20)
        Me.MAR_Repeat_Date_Block.Name = "MAR_Repeat_Date_Block"
        Me.MAR_Repeat_Date_Block.Size = New System.Drawing.Size(205, 19)
        Me.MAR_Repeat_Date_Block.TabIndex = 43
        Me.MAR_Repeat_Date_Block.Text = "Repeat Date Block for Every Med"
        Me.MAR_Repeat_Date_Block.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MAR_Repeat_Date_Block.UseVisualStyleBackColor = True
        '
        'QM_MAR_MEd_Qty
        '
        Me.QM_MAR_MEd_Qty.BackColor = System.Drawing.Color.FloralWhite
        Me.QM_MAR_MEd_Qty.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_MAR_MEd_Qty.ErrorImage = Nothing
        Me.QM_MAR_MEd_Qty.Image = My.Resources.Resources.info
        Me.QM_MAR_MEd_Qty.InitialImage = Nothing
        Me.QM_MAR_MEd_Qty.Location = New System.Drawing.Point(709, 65)
        Me.QM_MAR_MEd_Qty.Name = "QM_MAR_MEd_Qty"
        Me.QM_MAR_MEd_Qty.Size = New System.Drawing.Size(16, 16)
        Me.QM_MAR_MEd_Qty.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_MAR_MEd_Qty.TabIndex = 42
        Me.QM_MAR_MEd_Qty.TabStop = False
        '
        'MAR_Med_Qty
        '
        Me.MAR_Med_Qty.AutoSize = True
        Me.MAR_Med_Qty.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.MAR_Med_Qty.Location = New System.Drawing.Point(533, 64)
        Me.MAR_Med_Qty.Name = "MAR_Med_Qty"
        Me.MAR_Med_Qty.Size = New System.Drawing.Size(99, 19)
        Me.MAR_Med_Qty.TabIndex = 41
        Me.MAR_Med_Qty.Text = "Print Med Qty"
        Me.MAR_Med_Qty.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MAR_Med_Qty.UseVisualStyleBackColor = True
        '
        'QM_MAR_Brand
        '
        Me.QM_MAR_Brand.BackColor = System.Drawing.Color.FloralWhite
        Me.QM_MAR_Brand.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_MAR_Brand.ErrorImage = Nothing
        Me.QM_MAR_Brand.Image = My.Resources.Resources.info
        Me.QM_MAR_Brand.InitialImage = Nothing
        Me.QM_MAR_Brand.Location = New System.Drawing.Point(494, 114)
        Me.QM_MAR_Brand.Name = "QM_MAR_Brand"
        Me.QM_MAR_Brand.Size = New System.Drawing.Size(16, 16)
        Me.QM_MAR_Brand.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_MAR_Brand.TabIndex = 40
        Me.QM_MAR_Brand.TabStop = False
        '
        'MAR_Brand
        '
        Me.MAR_Brand.AutoSize = True
        Me.MAR_Brand.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.MAR_Brand.Location = New System.Drawing.Point(289, 108)
        Me.MAR_Brand.Name = "MAR_Brand"
        Me.MAR_Brand.Size = New System.Drawing.Size(124, 19)
        Me.MAR_Brand.TabIndex = 39
        Me.MAR_Brand.Text = "Print Brand Name"
        Me.MAR_Brand.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MAR_Brand.UseVisualStyleBackColor = True
        '
        'QM_MAR_Start_END_Dates
        '
        Me.QM_MAR_Start_END_Dates.BackColor = System.Drawing.Color.FloralWhite
        Me.QM_MAR_Start_END_Dates.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_MAR_Start_END_Dates.ErrorImage = Nothing
        Me.QM_MAR_Start_END_Dates.Image = My.Resources.Resources.info
        Me.QM_MAR_Start_END_Dates.InitialImage = Nothing
        Me.QM_MAR_Start_END_Dates.Location = New System.Drawing.Point(709, 45)
        Me.QM_MAR_Start_END_Dates.Name = "QM_MAR_Start_END_Dates"
        Me.QM_MAR_Start_END_Dates.Size = New System.Drawing.Size(16, 16)
        Me.QM_MAR_Start_END_Dates.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_MAR_Start_END_Dates.TabIndex = 38
        Me.QM_MAR_Start_END_Dates.TabStop = False
        '
        'MAR_Start_ENd_Dates
        '
        Me.MAR_Start_ENd_Dates.AutoSize = True
        Me.MAR_Start_ENd_Dates.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.MAR_Start_ENd_Dates.Location = New System.Drawing.Point(533, 42)
        Me.MAR_Start_ENd_Dates.Name = "MAR_Start_ENd_Dates"
        Me.MAR_Start_ENd_Dates.Size = New System.Drawing.Size(161, 19)
        Me.MAR_Start_ENd_Dates.TabIndex = 37
        Me.MAR_Start_ENd_Dates.Text = "Print Start and End dates"
        Me.MAR_Start_ENd_Dates.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MAR_Start_ENd_Dates.UseVisualStyleBackColor = True
        '
        'QM_MAR_Prescriber
        '
        Me.QM_MAR_Prescriber.BackColor = System.Drawing.Color.FloralWhite
        Me.QM_MAR_Prescriber.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_MAR_Prescriber.ErrorImage = Nothing
        Me.QM_MAR_Prescriber.Image = My.Resources.Resources.info
        Me.QM_MAR_Prescriber.InitialImage = Nothing
        Me.QM_MAR_Prescriber.Location = New System.Drawing.Point(709, 25)
        Me.QM_MAR_Prescriber.Name = "QM_MAR_Prescriber"
        Me.QM_MAR_Prescriber.Size = New System.Drawing.Size(16, 16)
        Me.QM_MAR_Prescriber.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_MAR_Prescriber.TabIndex = 36
        Me.QM_MAR_Prescriber.TabStop = False
        '
        'MAR_Prescriber
        '
        Me.MAR_Prescriber.AutoSize = True
        Me.MAR_Prescriber.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.MAR_Prescriber.Location = New System.Drawing.Point(533, 20)
        Me.MAR_Prescriber.Name = "MAR_Prescriber"
        Me.MAR_Prescriber.Size = New System.Drawing.Size(147, 19)
        Me.MAR_Prescriber.TabIndex = 35
        Me.MAR_Prescriber.Text = "Print Prescriber Name"
        Me.MAR_Prescriber.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MAR_Prescriber.UseVisualStyleBackColor = True
        '
        'Text_MAR_Unused
        '
        Me.Text_MAR_Unused.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text_MAR_Unused.Location = New System.Drawing.Point(40, 197)
        Me.Text_MAR_Unused.Margin = New System.Windows.Forms.Padding(1)
        Me.Text_MAR_Unused.MaxLength = 2
        Me.Text_MAR_Unused.Name = "Text_MAR_Unused"
        Me.Text_MAR_Unused.Size = New System.Drawing.Size(37, 21)
        Me.Text_MAR_Unused.TabIndex = 33
        '
        'QM_MAR_Side_Effects
        '
        Me.QM_MAR_Side_Effects.BackColor = System.Drawing.Color.FloralWhite
        Me.QM_MAR_Side_Effects.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_MAR_Side_Effects.ErrorImage = Nothing
        Me.QM_MAR_Side_Effects.Image = My.Resources.Resources.info
        Me.QM_MAR_Side_Effects.InitialImage = Nothing
        Me.QM_MAR_Side_Effects.Location = New System.Drawing.Point(710, 130)
        Me.QM_MAR_Side_Effects.Name = "QM_MAR_Side_Effects"
        Me.QM_MAR_Side_Effects.Size = New System.Drawing.Size(16, 16)
        Me.QM_MAR_Side_Effects.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_MAR_Side_Effects.TabIndex = 32
        Me.QM_MAR_Side_Effects.TabStop = False
        '
        'MAR_Side_effects
        '
        Me.MAR_Side_effects.AutoSize = True
        Me.MAR_Side_effects.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.MAR_Side_effects.Location = New System.Drawing.Point(533, 130)
        Me.MAR_Side_effects.Name = "MAR_Side_effects"
        Me.MAR_Side_effects.Size = New System.Drawing.Size(152, 19)
        Me.MAR_Side_effects.TabIndex = 31
        Me.MAR_Side_effects.Text = "Print Meds Side Effects"
        Me.MAR_Side_effects.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MAR_Side_effects.UseVisualStyleBackColor = True
        '
        'QM_MAR_Nb_USed_Boxes
        '
        Me.QM_MAR_Nb_USed_Boxes.BackColor = System.Drawing.Color.FloralWhite
        Me.QM_MAR_Nb_USed_Boxes.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_MAR_Nb_USed_Boxes.ErrorImage = Nothing
        Me.QM_MAR_Nb_USed_Boxes.Image = My.Resources.Resources.info
        Me.QM_MAR_Nb_USed_Boxes.InitialImage = Nothing
        Me.QM_MAR_Nb_USed_Boxes.Location = New System.Drawing.Point(239, 224)
        Me.QM_MAR_Nb_USed_Boxes.Name = "QM_MAR_Nb_USed_Boxes"
        Me.QM_MAR_Nb_USed_Boxes.Size = New System.Drawing.Size(16, 16)
        Me.QM_MAR_Nb_USed_Boxes.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_MAR_Nb_USed_Boxes.TabIndex = 28
        Me.QM_MAR_Nb_USed_Boxes.TabStop = False
        '
        'QM_MAR_Instr_ASIS
        '
        Me.QM_MAR_Instr_ASIS.BackColor = System.Drawing.Color.FloralWhite
        Me.QM_MAR_Instr_ASIS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_MAR_Instr_ASIS.ErrorImage = Nothing
        Me.QM_MAR_Instr_ASIS.Image = My.Resources.Resources.info
        Me.QM_MAR_Instr_ASIS.InitialImage = Nothing
        Me.QM_MAR_Instr_ASIS.Location = New System.Drawing.Point(494, 90)
        Me.QM_MAR_Instr_ASIS.Name = "QM_MAR_Instr_ASIS"
        Me.QM_MAR_Instr_ASIS.Size = New System.Drawing.Size(16, 16)
        Me.QM_MAR_Instr_ASIS.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_MAR_Instr_ASIS.TabIndex = 26
        Me.QM_MAR_Instr_ASIS.TabStop = False
        '
        'MAR_Instr_ASIS
        '
        Me.MAR_Instr_ASIS.AutoSize = True
        Me.MAR_Instr_ASIS.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.MAR_Instr_ASIS.Location = New System.Drawing.Point(289, 86)
        Me.MAR_Instr_ASIS.Name = "MAR_Instr_ASIS"
        Me.MAR_Instr_ASIS.Size = New System.Drawing.Size(189, 19)
        Me.MAR_Instr_ASIS.TabIndex = 25
        Me.MAR_Instr_ASIS.Text = "Leave Instructions as received"
        Me.MAR_Instr_ASIS.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MAR_Instr_ASIS.UseVisualStyleBackColor = True
        '
        'QM_MAR_Drug_Desc
        '
        Me.QM_MAR_Drug_Desc.BackColor = System.Drawing.Color.FloralWhite
        Me.QM_MAR_Drug_Desc.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_MAR_Drug_Desc.ErrorImage = Nothing
        Me.QM_MAR_Drug_Desc.Image = My.Resources.Resources.info
        Me.QM_MAR_Drug_Desc.InitialImage = Nothing
        Me.QM_MAR_Drug_Desc.Location = New System.Drawing.Point(494, 67)
        Me.QM_MAR_Drug_Desc.Name = "QM_MAR_Drug_Desc"
        Me.QM_MAR_Drug_Desc.Size = New System.Drawing.Size(16, 16)
        Me.QM_MAR_Drug_Desc.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_MAR_Drug_Desc.TabIndex = 24
        Me.QM_MAR_Drug_Desc.TabStop = False
        '
        'MAR_Drug_Desc
        '
        Me.MAR_Drug_Desc.AutoSize = True
        Me.MAR_Drug_Desc.Location = New System.Drawing.Point(289, 64)
        Me.MAR_Drug_Desc.Name = "MAR_Drug_Desc"
        Me.MAR_Drug_Desc.Size = New System.Drawing.Size(146, 19)
        Me.MAR_Drug_Desc.TabIndex = 23
        Me.MAR_Drug_Desc.Text = "Print Drug Description"
        Me.MAR_Drug_Desc.UseVisualStyleBackColor = True
        '
        'QM_MAR_Text_Unused_Box
        '
        Me.QM_MAR_Text_Unused_Box.BackColor = System.Drawing.Color.FloralWhite
        Me.QM_MAR_Text_Unused_Box.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_MAR_Text_Unused_Box.ErrorImage = Nothing
        Me.QM_MAR_Text_Unused_Box.Image = My.Resources.Resources.info
        Me.QM_MAR_Text_Unused_Box.InitialImage = Nothing
        Me.QM_MAR_Text_Unused_Box.Location = New System.Drawing.Point(239, 202)
        Me.QM_MAR_Text_Unused_Box.Name = "QM_MAR_Text_Unused_Box"
        Me.QM_MAR_Text_Unused_Box.Size = New System.Drawing.Size(16, 16)
        Me.QM_MAR_Text_Unused_Box.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_MAR_Text_Unused_Box.TabIndex = 17
        Me.QM_MAR_Text_Unused_Box.TabStop = False
        '
        'QM_MAR_Empty_Sections
        '
        Me.QM_MAR_Empty_Sections.BackColor = System.Drawing.Color.FloralWhite
        Me.QM_MAR_Empty_Sections.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_MAR_Empty_Sections.ErrorImage = Nothing
        Me.QM_MAR_Empty_Sections.Image = My.Resources.Resources.info
        Me.QM_MAR_Empty_Sections.InitialImage = Nothing
        Me.QM_MAR_Empty_Sections.Location = New System.Drawing.Point(239, 179)
        Me.QM_MAR_Empty_Sections.Name = "QM_MAR_Empty_Sections"
        Me.QM_MAR_Empty_Sections.Size = New System.Drawing.Size(16, 16)
        Me.QM_MAR_Empty_Sections.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_MAR_Empty_Sections.TabIndex = 16
        Me.QM_MAR_Empty_Sections.TabStop = False
        '
        'QM_MAR_All_Meds
        '
        Me.QM_MAR_All_Meds.BackColor = System.Drawing.Color.FloralWhite
        Me.QM_MAR_All_Meds.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_MAR_All_Meds.ErrorImage = Nothing
        Me.QM_MAR_All_Meds.Image = My.Resources.Resources.info
        Me.QM_MAR_All_Meds.InitialImage = Nothing
        Me.QM_MAR_All_Meds.Location = New System.Drawing.Point(239, 22)
        Me.QM_MAR_All_Meds.Name = "QM_MAR_All_Meds"
        Me.QM_MAR_All_Meds.Size = New System.Drawing.Size(16, 16)
        Me.QM_MAR_All_Meds.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_MAR_All_Meds.TabIndex = 14
        Me.QM_MAR_All_Meds.TabStop = False
        '
        'MAR_Invalid_Form
        '
        Me.MAR_Invalid_Form.AutoSize = True
        Me.MAR_Invalid_Form.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.MAR_Invalid_Form.Location = New System.Drawing.Point(9, 20)
        Me.MAR_Invalid_Form.Name = "MAR_Invalid_Form"
        Me.MAR_Invalid_Form.Size = New System.Drawing.Size(198, 19)
        Me.MAR_Invalid_Form.TabIndex = 13
        Me.MAR_Invalid_Form.Text = "Include Non-Blister Drug Forms"
        Me.MAR_Invalid_Form.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MAR_Invalid_Form.UseVisualStyleBackColor = True
        '
        'MAR_Empty_Section_ChkBox
        '
        Me.MAR_Empty_Section_ChkBox.AutoSize = True
        Me.MAR_Empty_Section_ChkBox.Location = New System.Drawing.Point(9, 174)
        Me.MAR_Empty_Section_ChkBox.Name = "MAR_Empty_Section_ChkBox"
        Me.MAR_Empty_Section_ChkBox.Size = New System.Drawing.Size(230, 19)
        Me.MAR_Empty_Section_ChkBox.TabIndex = 12
        Me.MAR_Empty_Section_ChkBox.Text = "Print Empty Sections for manual Input"
        Me.MAR_Empty_Section_ChkBox.UseVisualStyleBackColor = True
        '
        'TabPage96
        '
        Me.TabPage96.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage96.Controls.Add(Me.GroupBox30)
        Me.TabPage96.Location = New System.Drawing.Point(4, 24)
        Me.TabPage96.Name = "TabPage96"
        Me.TabPage96.Size = New System.Drawing.Size(762, 428)
        Me.TabPage96.TabIndex = 6
        Me.TabPage96.Text = "Print Seq"
        '
        'GroupBox30
        '
        Me.GroupBox30.BackColor = System.Drawing.Color.FloralWhite
        Me.GroupBox30.Controls.Add(Me.MAR_Split_Month)
        Me.GroupBox30.Controls.Add(Me.MAR_Sort_Sequence)
        Me.GroupBox30.Controls.Add(Me.Label247)
        Me.GroupBox30.Controls.Add(Me.Tab_MAR_Grouping)
        Me.GroupBox30.Controls.Add(Me.MAR_Seq_Oth)
        Me.GroupBox30.Controls.Add(Me.Label117)
        Me.GroupBox30.Controls.Add(Me.MAR_Seq_Trt)
        Me.GroupBox30.Controls.Add(Me.Label116)
        Me.GroupBox30.Controls.Add(Me.MAR_Seq_PRN)
        Me.GroupBox30.Controls.Add(Me.Label115)
        Me.GroupBox30.Controls.Add(Me.MAR_Seq_Meds)
        Me.GroupBox30.Controls.Add(Me.Label7)
        Me.GroupBox30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox30.Location = New System.Drawing.Point(4, 11)
        Me.GroupBox30.Name = "GroupBox30"
        Me.GroupBox30.Size = New System.Drawing.Size(755, 224)
        Me.GroupBox30.TabIndex = 61
        Me.GroupBox30.TabStop = False
        Me.GroupBox30.Text = "MAR Print Sequence"
        '
        'MAR_Split_Month
        '
        Me.MAR_Split_Month.AutoSize = True
        Me.MAR_Split_Month.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MAR_Split_Month.Location = New System.Drawing.Point(12, 201)
        Me.MAR_Split_Month.Name = "MAR_Split_Month"
        Me.MAR_Split_Month.Size = New System.Drawing.Size(225, 19)
        Me.MAR_Split_Month.TabIndex = 75
        Me.MAR_Split_Month.Text = "Split Each Month on a different Page"
        Me.MAR_Split_Month.UseVisualStyleBackColor = True
        '
        'MAR_Sort_Sequence
        '
        Me.MAR_Sort_Sequence.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MAR_Sort_Sequence.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MAR_Sort_Sequence.FormattingEnabled = True
        Me.MAR_Sort_Sequence.Items.AddRange(New Object() {"None (Default)", "Rx Number", "Drug Name", "NDC Number", "Intake Times"})
        Me.MAR_Sort_Sequence.Location = New System.Drawing.Point(252, 168)
        Me.MAR_Sort_Sequence.Name = "MAR_Sort_Sequence"
        Me.MAR_Sort_Sequence.Size = New System.Drawing.Size(124, 23)
        Me.MAR_Sort_Sequence.TabIndex = 73
        '
        'Label247
        '
        Me.Label247.AutoSize = True
        Me.Label247.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label247.Location = New System.Drawing.Point(6, 171)
        Me.Label247.Name = "Label247"
        Me.Label247.Size = New System.Drawing.Size(241, 15)
        Me.Label247.TabIndex = 74
        Me.Label247.Text = "Medication Sort Sequence within Grouping"
        '
        'Tab_MAR_Grouping
        '
        Me.Tab_MAR_Grouping.Controls.Add(Me.MAR_PRN_Grouping_Tab)
        Me.Tab_MAR_Grouping.Controls.Add(Me.TabPage24)
        Me.Tab_MAR_Grouping.Controls.Add(Me.NB_Grouping)
        Me.Tab_MAR_Grouping.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tab_MAR_Grouping.Location = New System.Drawing.Point(165, 19)
        Me.Tab_MAR_Grouping.Name = "Tab_MAR_Grouping"
        Me.Tab_MAR_Grouping.SelectedIndex = 0
        Me.Tab_MAR_Grouping.Size = New System.Drawing.Size(584, 141)
        Me.Tab_MAR_Grouping.TabIndex = 72
        '
        'MAR_PRN_Grouping_Tab
        '
        Me.MAR_PRN_Grouping_Tab.BackColor = System.Drawing.Color.FloralWhite
        Me.MAR_PRN_Grouping_Tab.Controls.Add(Me.PRN_Group_Title_Lbl)
        Me.MAR_PRN_Grouping_Tab.Controls.Add(Me.MAR_PRN_Group_Title)
        Me.MAR_PRN_Grouping_Tab.Controls.Add(Me.MAR_All_PRN_Separate_Page)
        Me.MAR_PRN_Grouping_Tab.Controls.Add(Me.MAR_Each_PRN_SeparatePage)
        Me.MAR_PRN_Grouping_Tab.Controls.Add(Me.MAR_PRN_With_Others)
        Me.MAR_PRN_Grouping_Tab.Location = New System.Drawing.Point(4, 24)
        Me.MAR_PRN_Grouping_Tab.Name = "MAR_PRN_Grouping_Tab"
        Me.MAR_PRN_Grouping_Tab.Padding = New System.Windows.Forms.Padding(3)
        Me.MAR_PRN_Grouping_Tab.Size = New System.Drawing.Size(576, 113)
        Me.MAR_PRN_Grouping_Tab.TabIndex = 0
        Me.MAR_PRN_Grouping_Tab.Text = "PRN Grouping"
        '
        'PRN_Group_Title_Lbl
        '
        Me.PRN_Group_Title_Lbl.AutoSize = True
        Me.PRN_Group_Title_Lbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PRN_Group_Title_Lbl.Location = New System.Drawing.Point(208, 22)
        Me.PRN_Group_Title_Lbl.Name = "PRN_Group_Title_Lbl"
        Me.PRN_Group_Title_Lbl.Size = New System.Drawing.Size(76, 15)
        Me.PRN_Group_Title_Lbl.TabIndex = 72
        Me.PRN_Group_Title_Lbl.Text = "Specific Title"
        '
        'MAR_PRN_Group_Title
        '
        Me.MAR_PRN_Group_Title.Location = New System.Drawing.Point(287, 20)
        Me.MAR_PRN_Group_Title.MaxLength = 60
        Me.MAR_PRN_Group_Title.Name = "MAR_PRN_Group_Title"
        Me.MAR_PRN_Group_Title.Size = New System.Drawing.Size(263, 21)
        Me.MAR_PRN_Group_Title.TabIndex = 71
        '
        'MAR_All_PRN_Separate_Page
        '
        Me.MAR_All_PRN_Separate_Page.AutoSize = True
        Me.MAR_All_PRN_Separate_Page.Checked = True
        Me.MAR_All_PRN_Separate_Page.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MAR_All_PRN_Separate_Page.Location = New System.Drawing.Point(6, 6)
        Me.MAR_All_PRN_Separate_Page.Name = "MAR_All_PRN_Separate_Page"
        Me.MAR_All_PRN_Separate_Page.Size = New System.Drawing.Size(179, 19)
        Me.MAR_All_PRN_Separate_Page.TabIndex = 68
        Me.MAR_All_PRN_Separate_Page.TabStop = True
        Me.MAR_All_PRN_Separate_Page.Text = "All PRN on a Separate Page"
        Me.MAR_All_PRN_Separate_Page.UseVisualStyleBackColor = True
        '
        'MAR_Each_PRN_SeparatePage
        '
        Me.MAR_Each_PRN_SeparatePage.AutoSize = True
        Me.MAR_Each_PRN_SeparatePage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MAR_Each_PRN_SeparatePage.Location = New System.Drawing.Point(6, 26)
        Me.MAR_Each_PRN_SeparatePage.Name = "MAR_Each_PRN_SeparatePage"
        Me.MAR_Each_PRN_SeparatePage.Size = New System.Drawing.Size(194, 19)
        Me.MAR_Each_PRN_SeparatePage.TabIndex = 69
        Me.MAR_Each_PRN_SeparatePage.Text = "Each PRN on a Separate Page"
        Me.MAR_Each_PRN_SeparatePage.UseVisualStyleBackColor = True
        '
        'MAR_PRN_With_Others
        '
        Me.MAR_PRN_With_Others.AutoSize = True
        Me.MAR_PRN_With_Others.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MAR_PRN_With_Others.Location = New System.Drawing.Point(6, 47)
        Me.MAR_PRN_With_Others.Name = "MAR_PRN_With_Others"
        Me.MAR_PRN_With_Others.Size = New System.Drawing.Size(150, 19)
        Me.MAR_PRN_With_Others.TabIndex = 70
        Me.MAR_PRN_With_Others.Text = "PRN's with other Meds"
        Me.MAR_PRN_With_Others.UseVisualStyleBackColor = True
        '
        'TabPage24
        '
        Me.TabPage24.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage24.Controls.Add(Me.MAR_Split_Packaging)
        Me.TabPage24.Controls.Add(Me.MAR_Med_Grouping)
        Me.TabPage24.Location = New System.Drawing.Point(4, 24)
        Me.TabPage24.Name = "TabPage24"
        Me.TabPage24.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage24.Size = New System.Drawing.Size(576, 113)
        Me.TabPage24.TabIndex = 1
        Me.TabPage24.Text = "Page Splitting"
        '
        'MAR_Split_Packaging
        '
        Me.MAR_Split_Packaging.AutoSize = True
        Me.MAR_Split_Packaging.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MAR_Split_Packaging.Location = New System.Drawing.Point(10, 46)
        Me.MAR_Split_Packaging.Name = "MAR_Split_Packaging"
        Me.MAR_Split_Packaging.Size = New System.Drawing.Size(279, 19)
        Me.MAR_Split_Packaging.TabIndex = 72
        Me.MAR_Split_Packaging.Text = "Use Split Packaging to Print on different Pages"
        Me.MAR_Split_Packaging.UseVisualStyleBackColor = True
        '
        'MAR_Med_Grouping
        '
        Me.MAR_Med_Grouping.AutoSize = True
        Me.MAR_Med_Grouping.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MAR_Med_Grouping.Location = New System.Drawing.Point(10, 18)
        Me.MAR_Med_Grouping.Name = "MAR_Med_Grouping"
        Me.MAR_Med_Grouping.Size = New System.Drawing.Size(273, 19)
        Me.MAR_Med_Grouping.TabIndex = 71
        Me.MAR_Med_Grouping.Text = "Use Med Grouping to Print on different Pages"
        Me.MAR_Med_Grouping.UseVisualStyleBackColor = True
        '
        'NB_Grouping
        '
        Me.NB_Grouping.BackColor = System.Drawing.Color.FloralWhite
        Me.NB_Grouping.Controls.Add(Me.NB_Group_title_Lbl)
        Me.NB_Grouping.Controls.Add(Me.MAR_NB_Group_Title)
        Me.NB_Grouping.Controls.Add(Me.MAR_non_Blister_Apply_PRN)
        Me.NB_Grouping.Controls.Add(Me.MAR_Non_Blister_Together)
        Me.NB_Grouping.Controls.Add(Me.MAR_Non_Blister_Each_Separate)
        Me.NB_Grouping.Controls.Add(Me.MAR_Non_Blister_ALL_Separate)
        Me.NB_Grouping.Location = New System.Drawing.Point(4, 24)
        Me.NB_Grouping.Name = "NB_Grouping"
        Me.NB_Grouping.Padding = New System.Windows.Forms.Padding(3)
        Me.NB_Grouping.Size = New System.Drawing.Size(576, 113)
        Me.NB_Grouping.TabIndex = 2
        Me.NB_Grouping.Text = "Non-Blister Meds Grouping"
        '
        'NB_Group_title_Lbl
        '
        Me.NB_Group_title_Lbl.AutoSize = True
        Me.NB_Group_title_Lbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NB_Group_title_Lbl.Location = New System.Drawing.Point(283, 23)
        Me.NB_Group_title_Lbl.Name = "NB_Group_title_Lbl"
        Me.NB_Group_title_Lbl.Size = New System.Drawing.Size(30, 15)
        Me.NB_Group_title_Lbl.TabIndex = 74
        Me.NB_Group_title_Lbl.Text = "Title"
        '
        'MAR_NB_Group_Title
        '
        Me.MAR_NB_Group_Title.Location = New System.Drawing.Point(317, 21)
        Me.MAR_NB_Group_Title.MaxLength = 60
        Me.MAR_NB_Group_Title.Name = "MAR_NB_Group_Title"
        Me.MAR_NB_Group_Title.Size = New System.Drawing.Size(253, 21)
        Me.MAR_NB_Group_Title.TabIndex = 73
        '
        'MAR_non_Blister_Apply_PRN
        '
        Me.MAR_non_Blister_Apply_PRN.AutoSize = True
        Me.MAR_non_Blister_Apply_PRN.Location = New System.Drawing.Point(7, 75)
        Me.MAR_non_Blister_Apply_PRN.Name = "MAR_non_Blister_Apply_PRN"
        Me.MAR_non_Blister_Apply_PRN.Size = New System.Drawing.Size(212, 19)
        Me.MAR_non_Blister_Apply_PRN.TabIndex = 72
        Me.MAR_non_Blister_Apply_PRN.Text = "Apply above settings to PRN Meds"
        Me.MAR_non_Blister_Apply_PRN.UseVisualStyleBackColor = True
        '
        'MAR_Non_Blister_Together
        '
        Me.MAR_Non_Blister_Together.AutoSize = True
        Me.MAR_Non_Blister_Together.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MAR_Non_Blister_Together.Location = New System.Drawing.Point(6, 48)
        Me.MAR_Non_Blister_Together.Name = "MAR_Non_Blister_Together"
        Me.MAR_Non_Blister_Together.Size = New System.Drawing.Size(242, 19)
        Me.MAR_Non_Blister_Together.TabIndex = 71
        Me.MAR_Non_Blister_Together.TabStop = True
        Me.MAR_Non_Blister_Together.Text = "Keep Non-Blister Meds with other Meds"
        Me.MAR_Non_Blister_Together.UseVisualStyleBackColor = True
        '
        'MAR_Non_Blister_Each_Separate
        '
        Me.MAR_Non_Blister_Each_Separate.AutoSize = True
        Me.MAR_Non_Blister_Each_Separate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MAR_Non_Blister_Each_Separate.Location = New System.Drawing.Point(6, 27)
        Me.MAR_Non_Blister_Each_Separate.Name = "MAR_Non_Blister_Each_Separate"
        Me.MAR_Non_Blister_Each_Separate.Size = New System.Drawing.Size(263, 19)
        Me.MAR_Non_Blister_Each_Separate.TabIndex = 70
        Me.MAR_Non_Blister_Each_Separate.TabStop = True
        Me.MAR_Non_Blister_Each_Separate.Text = "Each Non-Blister Meds on a Separate Page"
        Me.MAR_Non_Blister_Each_Separate.UseVisualStyleBackColor = True
        '
        'MAR_Non_Blister_ALL_Separate
        '
        Me.MAR_Non_Blister_ALL_Separate.AutoSize = True
        Me.MAR_Non_Blister_ALL_Separate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MAR_Non_Blister_ALL_Separate.Location = New System.Drawing.Point(6, 6)
        Me.MAR_Non_Blister_ALL_Separate.Name = "MAR_Non_Blister_ALL_Separate"
        Me.MAR_Non_Blister_ALL_Separate.Size = New System.Drawing.Size(248, 19)
        Me.MAR_Non_Blister_ALL_Separate.TabIndex = 69
        Me.MAR_Non_Blister_ALL_Separate.TabStop = True
        Me.MAR_Non_Blister_ALL_Separate.Text = "All Non-Blister Meds on a Separate Page"
        Me.MAR_Non_Blister_ALL_Separate.UseVisualStyleBackColor = True
        '
        'MAR_Seq_Oth
        '
        Me.MAR_Seq_Oth.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MAR_Seq_Oth.Location = New System.Drawing.Point(116, 116)
        Me.MAR_Seq_Oth.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.MAR_Seq_Oth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.MAR_Seq_Oth.Name = "MAR_Seq_Oth"
        Me.MAR_Seq_Oth.Size = New System.Drawing.Size(33, 21)
        Me.MAR_Seq_Oth.TabIndex = 66
        Me.MAR_Seq_Oth.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label117.Location = New System.Drawing.Point(8, 118)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(95, 15)
        Me.Label117.TabIndex = 65
        Me.Label117.Text = "MAR Only Meds"
        '
        'MAR_Seq_Trt
        '
        Me.MAR_Seq_Trt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MAR_Seq_Trt.Location = New System.Drawing.Point(116, 91)
        Me.MAR_Seq_Trt.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.MAR_Seq_Trt.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.MAR_Seq_Trt.Name = "MAR_Seq_Trt"
        Me.MAR_Seq_Trt.Size = New System.Drawing.Size(33, 21)
        Me.MAR_Seq_Trt.TabIndex = 64
        Me.MAR_Seq_Trt.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label116.Location = New System.Drawing.Point(8, 93)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(106, 15)
        Me.Label116.TabIndex = 63
        Me.Label116.Text = "Treatments / Diets"
        '
        'MAR_Seq_PRN
        '
        Me.MAR_Seq_PRN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MAR_Seq_PRN.Location = New System.Drawing.Point(116, 66)
        Me.MAR_Seq_PRN.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.MAR_Seq_PRN.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.MAR_Seq_PRN.Name = "MAR_Seq_PRN"
        Me.MAR_Seq_PRN.Size = New System.Drawing.Size(33, 21)
        Me.MAR_Seq_PRN.TabIndex = 62
        Me.MAR_Seq_PRN.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label115.Location = New System.Drawing.Point(8, 68)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(76, 15)
        Me.Label115.TabIndex = 61
        Me.Label115.Text = "PRN's Meds"
        '
        'MAR_Seq_Meds
        '
        Me.MAR_Seq_Meds.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MAR_Seq_Meds.Location = New System.Drawing.Point(116, 41)
        Me.MAR_Seq_Meds.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.MAR_Seq_Meds.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.MAR_Seq_Meds.Name = "MAR_Seq_Meds"
        Me.MAR_Seq_Meds.Size = New System.Drawing.Size(33, 21)
        Me.MAR_Seq_Meds.TabIndex = 60
        Me.MAR_Seq_Meds.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(8, 43)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(91, 15)
        Me.Label7.TabIndex = 59
        Me.Label7.Text = "Standard Meds"
        '
        'TabPage20
        '
        Me.TabPage20.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage20.Controls.Add(Me.MAR_Top2_Font)
        Me.TabPage20.Controls.Add(Me.MAR_Top2_Text)
        Me.TabPage20.Controls.Add(Me.MAR_Top2_Image_Clear)
        Me.TabPage20.Controls.Add(Me.Label127)
        Me.TabPage20.Controls.Add(Me.MAR_Top2_Image)
        Me.TabPage20.Controls.Add(Me.MAR_Top2_Image_Choose)
        Me.TabPage20.Controls.Add(Me.MAR_Top_Font)
        Me.TabPage20.Controls.Add(Me.MAR_Top_Text)
        Me.TabPage20.Controls.Add(Me.MAR_Top_Image_Clear)
        Me.TabPage20.Controls.Add(Me.Label114)
        Me.TabPage20.Controls.Add(Me.MAR_Top_Image)
        Me.TabPage20.Controls.Add(Me.MAr_Top_Image_Choose)
        Me.TabPage20.Location = New System.Drawing.Point(4, 24)
        Me.TabPage20.Name = "TabPage20"
        Me.TabPage20.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage20.Size = New System.Drawing.Size(762, 428)
        Me.TabPage20.TabIndex = 0
        Me.TabPage20.Text = "Top Section"
        '
        'MAR_Top2_Font
        '
        Me.MAR_Top2_Font.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MAR_Top2_Font.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MAR_Top2_Font.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MAR_Top2_Font.Location = New System.Drawing.Point(702, 243)
        Me.MAR_Top2_Font.Margin = New System.Windows.Forms.Padding(0)
        Me.MAR_Top2_Font.Name = "MAR_Top2_Font"
        Me.MAR_Top2_Font.Size = New System.Drawing.Size(40, 25)
        Me.MAR_Top2_Font.TabIndex = 93
        Me.MAR_Top2_Font.TabStop = False
        Me.MAR_Top2_Font.Text = "Aa"
        Me.MAR_Top2_Font.UseVisualStyleBackColor = False
        '
        'MAR_Top2_Text
        '
        Me.MAR_Top2_Text.AllowUserToResizeColumns = False
        Me.MAR_Top2_Text.AllowUserToResizeRows = False
        Me.MAR_Top2_Text.BackgroundColor = System.Drawing.Color.Silver
        Me.MAR_Top2_Text.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MAR_Top2_Text.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3})
        Me.MAR_Top2_Text.Location = New System.Drawing.Point(8, 231)
        Me.MAR_Top2_Text.Name = "MAR_Top2_Text"
        Me.MAR_Top2_Text.Size = New System.Drawing.Size(678, 115)
        Me.MAR_Top2_Text.TabIndex = 92
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn3.HeaderText = "Report Line"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'MAR_Top2_Image_Clear
        '
        Me.MAR_Top2_Image_Clear.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MAR_Top2_Image_Clear.Location = New System.Drawing.Point(621, 200)
        Me.MAR_Top2_Image_Clear.Name = "MAR_Top2_Image_Clear"
        Me.MAR_Top2_Image_Clear.Size = New System.Drawing.Size(66, 23)
        Me.MAR_Top2_Image_Clear.TabIndex = 88
        Me.MAR_Top2_Image_Clear.Text = "Clear"
        Me.MAR_Top2_Image_Clear.UseVisualStyleBackColor = False
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.Location = New System.Drawing.Point(6, 203)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(48, 15)
        Me.Label127.TabIndex = 90
        Me.Label127.Text = "Image :"
        '
        'MAR_Top2_Image
        '
        Me.MAR_Top2_Image.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.MAR_Top2_Image.Enabled = False
        Me.MAR_Top2_Image.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MAR_Top2_Image.ForeColor = System.Drawing.Color.BlanchedAlmond
        Me.MAR_Top2_Image.Location = New System.Drawing.Point(56, 200)
        Me.MAR_Top2_Image.Name = "MAR_Top2_Image"
        Me.MAR_Top2_Image.Size = New System.Drawing.Size(525, 21)
        Me.MAR_Top2_Image.TabIndex = 89
        '
        'MAR_Top2_Image_Choose
        '
        Me.MAR_Top2_Image_Choose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MAR_Top2_Image_Choose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MAR_Top2_Image_Choose.Location = New System.Drawing.Point(586, 200)
        Me.MAR_Top2_Image_Choose.Name = "MAR_Top2_Image_Choose"
        Me.MAR_Top2_Image_Choose.Size = New System.Drawing.Size(29, 23)
        Me.MAR_Top2_Image_Choose.TabIndex = 91
        Me.MAR_Top2_Image_Choose.TabStop = False
        Me.MAR_Top2_Image_Choose.Text = "..."
        Me.MAR_Top2_Image_Choose.UseVisualStyleBackColor = False
        '
        'MAR_Top_Font
        '
        Me.MAR_Top_Font.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MAR_Top_Font.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MAR_Top_Font.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.MAR_Top_Font.FlatAppearance.BorderSize = 2
        Me.MAR_Top_Font.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MAR_Top_Font.Location = New System.Drawing.Point(702, 65)
        Me.MAR_Top_Font.Margin = New System.Windows.Forms.Padding(0)
        Me.MAR_Top_Font.Name = "MAR_Top_Font"
        Me.MAR_Top_Font.Size = New System.Drawing.Size(40, 25)
        Me.MAR_Top_Font.TabIndex = 87
        Me.MAR_Top_Font.TabStop = False
        Me.MAR_Top_Font.Text = "Aa"
        Me.MAR_Top_Font.UseVisualStyleBackColor = False
        '
        'MAR_Top_Text
        '
        Me.MAR_Top_Text.AllowUserToResizeColumns = False
        Me.MAR_Top_Text.AllowUserToResizeRows = False
        Me.MAR_Top_Text.BackgroundColor = System.Drawing.Color.Silver
        Me.MAR_Top_Text.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MAR_Top_Text.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn4})
        Me.MAR_Top_Text.Location = New System.Drawing.Point(8, 53)
        Me.MAR_Top_Text.Name = "MAR_Top_Text"
        Me.MAR_Top_Text.Size = New System.Drawing.Size(678, 116)
        Me.MAR_Top_Text.TabIndex = 86
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn4.HeaderText = "Report Line"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'MAR_Top_Image_Clear
        '
        Me.MAR_Top_Image_Clear.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MAR_Top_Image_Clear.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.MAR_Top_Image_Clear.FlatAppearance.BorderSize = 2
        Me.MAR_Top_Image_Clear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MAR_Top_Image_Clear.Location = New System.Drawing.Point(621, 22)
        Me.MAR_Top_Image_Clear.Name = "MAR_Top_Image_Clear"
        Me.MAR_Top_Image_Clear.Size = New System.Drawing.Size(66, 23)
        Me.MAR_Top_Image_Clear.TabIndex = 25
        Me.MAR_Top_Image_Clear.Text = "Clear"
        Me.MAR_Top_Image_Clear.UseVisualStyleBackColor = False
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Location = New System.Drawing.Point(6, 25)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(48, 15)
        Me.Label114.TabIndex = 72
        Me.Label114.Text = "Image :"
        '
        'MAR_Top_Image
        '
        Me.MAR_Top_Image.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.MAR_Top_Image.Enabled = False
        Me.MAR_Top_Image.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MAR_Top_Image.ForeColor = System.Drawing.Color.BlanchedAlmond
        Me.MAR_Top_Image.Location = New System.Drawing.Point(56, 22)
        Me.MAR_Top_Image.Name = "MAR_Top_Image"
        Me.MAR_Top_Image.Size = New System.Drawing.Size(525, 21)
        Me.MAR_Top_Image.TabIndex = 71
        '
        'MAr_Top_Image_Choose
        '
        Me.MAr_Top_Image_Choose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MAr_Top_Image_Choose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MAr_Top_Image_Choose.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.MAr_Top_Image_Choose.FlatAppearance.BorderSize = 2
        Me.MAr_Top_Image_Choose.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MAr_Top_Image_Choose.Location = New System.Drawing.Point(586, 22)
        Me.MAr_Top_Image_Choose.Name = "MAr_Top_Image_Choose"
        Me.MAr_Top_Image_Choose.Size = New System.Drawing.Size(29, 23)
        Me.MAr_Top_Image_Choose.TabIndex = 73
        Me.MAr_Top_Image_Choose.TabStop = False
        Me.MAr_Top_Image_Choose.Text = "..."
        Me.MAr_Top_Image_Choose.UseVisualStyleBackColor = False
        '
        'TabPage21
        '
        Me.TabPage21.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage21.Controls.Add(Me.MAR_Sig_Font)
        Me.TabPage21.Controls.Add(Me.MAR_Sig_Text)
        Me.TabPage21.Controls.Add(Me.MAR_Sig_Image_Clear)
        Me.TabPage21.Controls.Add(Me.Label121)
        Me.TabPage21.Controls.Add(Me.MAR_Sig_Image)
        Me.TabPage21.Controls.Add(Me.MAR_Sig_Image_Choose)
        Me.TabPage21.Location = New System.Drawing.Point(4, 24)
        Me.TabPage21.Name = "TabPage21"
        Me.TabPage21.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage21.Size = New System.Drawing.Size(762, 428)
        Me.TabPage21.TabIndex = 1
        Me.TabPage21.Text = "Signatures"
        '
        'MAR_Sig_Font
        '
        Me.MAR_Sig_Font.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MAR_Sig_Font.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MAR_Sig_Font.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MAR_Sig_Font.Location = New System.Drawing.Point(702, 65)
        Me.MAR_Sig_Font.Margin = New System.Windows.Forms.Padding(0)
        Me.MAR_Sig_Font.Name = "MAR_Sig_Font"
        Me.MAR_Sig_Font.Size = New System.Drawing.Size(40, 25)
        Me.MAR_Sig_Font.TabIndex = 88
        Me.MAR_Sig_Font.TabStop = False
        Me.MAR_Sig_Font.Text = "Aa"
        Me.MAR_Sig_Font.UseVisualStyleBackColor = False
        '
        'MAR_Sig_Text
        '
        Me.MAR_Sig_Text.AllowUserToResizeColumns = False
        Me.MAR_Sig_Text.AllowUserToResizeRows = False
        Me.MAR_Sig_Text.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MAR_Sig_Text.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn5})
        Me.MAR_Sig_Text.Location = New System.Drawing.Point(8, 53)
        Me.MAR_Sig_Text.Name = "MAR_Sig_Text"
        Me.MAR_Sig_Text.Size = New System.Drawing.Size(678, 115)
        Me.MAR_Sig_Text.TabIndex = 87
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn5.HeaderText = "Report Line"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'MAR_Sig_Image_Clear
        '
        Me.MAR_Sig_Image_Clear.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MAR_Sig_Image_Clear.Location = New System.Drawing.Point(621, 22)
        Me.MAR_Sig_Image_Clear.Name = "MAR_Sig_Image_Clear"
        Me.MAR_Sig_Image_Clear.Size = New System.Drawing.Size(66, 23)
        Me.MAR_Sig_Image_Clear.TabIndex = 74
        Me.MAR_Sig_Image_Clear.Text = "Clear"
        Me.MAR_Sig_Image_Clear.UseVisualStyleBackColor = False
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.Location = New System.Drawing.Point(6, 25)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(48, 15)
        Me.Label121.TabIndex = 76
        Me.Label121.Text = "Image :"
        '
        'MAR_Sig_Image
        '
        Me.MAR_Sig_Image.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.MAR_Sig_Image.Enabled = False
        Me.MAR_Sig_Image.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MAR_Sig_Image.ForeColor = System.Drawing.Color.BlanchedAlmond
        Me.MAR_Sig_Image.Location = New System.Drawing.Point(56, 22)
        Me.MAR_Sig_Image.Name = "MAR_Sig_Image"
        Me.MAR_Sig_Image.Size = New System.Drawing.Size(525, 21)
        Me.MAR_Sig_Image.TabIndex = 75
        '
        'MAR_Sig_Image_Choose
        '
        Me.MAR_Sig_Image_Choose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MAR_Sig_Image_Choose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MAR_Sig_Image_Choose.Location = New System.Drawing.Point(586, 22)
        Me.MAR_Sig_Image_Choose.Name = "MAR_Sig_Image_Choose"
        Me.MAR_Sig_Image_Choose.Size = New System.Drawing.Size(29, 23)
        Me.MAR_Sig_Image_Choose.TabIndex = 77
        Me.MAR_Sig_Image_Choose.TabStop = False
        Me.MAR_Sig_Image_Choose.Text = "..."
        Me.MAR_Sig_Image_Choose.UseVisualStyleBackColor = False
        '
        'TabPage22
        '
        Me.TabPage22.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage22.Controls.Add(Me.Allergy_Section)
        Me.TabPage22.Controls.Add(Me.Label111)
        Me.TabPage22.Controls.Add(Me.Label112)
    End Sub

End Class
