Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()
        Me.MOR_Expiry.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.MOR_Expiry.Location = New System.Drawing.Point(544, 83)
        Me.MOR_Expiry.Name = "MOR_Expiry"
        Me.MOR_Expiry.Size = New System.Drawing.Size(168, 19)
        Me.MOR_Expiry.TabIndex = 71
        Me.MOR_Expiry.Text = "Print Drug Expiration Date"
        Me.MOR_Expiry.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MOR_Expiry.UseVisualStyleBackColor = True
        '
        'MOR_NDC
        '
        Me.MOR_NDC.AutoSize = True
        Me.MOR_NDC.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.MOR_NDC.Location = New System.Drawing.Point(9, 105)
        Me.MOR_NDC.Name = "MOR_NDC"
        Me.MOR_NDC.Size = New System.Drawing.Size(110, 19)
        Me.MOR_NDC.TabIndex = 70
        Me.MOR_NDC.Text = "Print Drug NDC"
        Me.MOR_NDC.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MOR_NDC.UseVisualStyleBackColor = True
        '
        'MOR_Main_Ind
        '
        Me.MOR_Main_Ind.AutoSize = True
        Me.MOR_Main_Ind.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.MOR_Main_Ind.Location = New System.Drawing.Point(544, 61)
        Me.MOR_Main_Ind.Name = "MOR_Main_Ind"
        Me.MOR_Main_Ind.Size = New System.Drawing.Size(144, 19)
        Me.MOR_Main_Ind.TabIndex = 69
        Me.MOR_Main_Ind.Text = "Print Main Indications"
        Me.MOR_Main_Ind.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MOR_Main_Ind.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.MOR_Block_Size_Lbl)
        Me.GroupBox3.Controls.Add(Me.MOR_Block_Size)
        Me.GroupBox3.Controls.Add(Me.MOR_Med_Qty)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.MOR_Date_Outside)
        Me.GroupBox3.Controls.Add(Me.MOR_Med_Date_Block_Qty)
        Me.GroupBox3.Controls.Add(Me.Label24)
        Me.GroupBox3.Controls.Add(Me.MOR_Int_Time_Date_Block_Qty)
        Me.GroupBox3.Controls.Add(Me.MOR_PRN_Date_Block)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(17, 183)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(272, 195)
        Me.GroupBox3.TabIndex = 68
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Date Blocks"
        '
        'MOR_Med_Qty
        '
        Me.MOR_Med_Qty.AutoSize = True
        Me.MOR_Med_Qty.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MOR_Med_Qty.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.MOR_Med_Qty.Location = New System.Drawing.Point(55, 96)
        Me.MOR_Med_Qty.Name = "MOR_Med_Qty"
        Me.MOR_Med_Qty.Size = New System.Drawing.Size(149, 19)
        Me.MOR_Med_Qty.TabIndex = 68
        Me.MOR_Med_Qty.Text = "Print Med Qty in Boxes"
        Me.MOR_Med_Qty.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MOR_Med_Qty.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(52, 127)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(188, 15)
        Me.Label2.TabIndex = 66
        Me.Label2.Text = "Date Blocks for Every Intake Time"
        '
        'MOR_Date_Outside
        '
        Me.MOR_Date_Outside.AutoSize = True
        Me.MOR_Date_Outside.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MOR_Date_Outside.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.MOR_Date_Outside.Location = New System.Drawing.Point(9, 48)
        Me.MOR_Date_Outside.Name = "MOR_Date_Outside"
        Me.MOR_Date_Outside.Size = New System.Drawing.Size(186, 19)
        Me.MOR_Date_Outside.TabIndex = 67
        Me.MOR_Date_Outside.Text = "Print Dates outside the Boxes"
        Me.MOR_Date_Outside.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MOR_Date_Outside.UseVisualStyleBackColor = True
        '
        'MOR_Med_Date_Block_Qty
        '
        Me.MOR_Med_Date_Block_Qty.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MOR_Med_Date_Block_Qty.ForeColor = System.Drawing.Color.Black
        Me.MOR_Med_Date_Block_Qty.Location = New System.Drawing.Point(11, 75)
        Me.MOR_Med_Date_Block_Qty.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.MOR_Med_Date_Block_Qty.Name = "MOR_Med_Date_Block_Qty"
        Me.MOR_Med_Date_Block_Qty.Size = New System.Drawing.Size(33, 21)
        Me.MOR_Med_Date_Block_Qty.TabIndex = 43
        Me.MOR_Med_Date_Block_Qty.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(50, 77)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(185, 15)
        Me.Label24.TabIndex = 44
        Me.Label24.Text = "Date Blocks for Every Medication"
        '
        'MOR_Int_Time_Date_Block_Qty
        '
        Me.MOR_Int_Time_Date_Block_Qty.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MOR_Int_Time_Date_Block_Qty.ForeColor = System.Drawing.Color.Black
        Me.MOR_Int_Time_Date_Block_Qty.Location = New System.Drawing.Point(12, 123)
        Me.MOR_Int_Time_Date_Block_Qty.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.MOR_Int_Time_Date_Block_Qty.Name = "MOR_Int_Time_Date_Block_Qty"
        Me.MOR_Int_Time_Date_Block_Qty.Size = New System.Drawing.Size(33, 21)
        Me.MOR_Int_Time_Date_Block_Qty.TabIndex = 65
        Me.MOR_Int_Time_Date_Block_Qty.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'MOR_PRN_Date_Block
        '
        Me.MOR_PRN_Date_Block.AutoSize = True
        Me.MOR_PRN_Date_Block.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MOR_PRN_Date_Block.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.MOR_PRN_Date_Block.Location = New System.Drawing.Point(10, 27)
        Me.MOR_PRN_Date_Block.Name = "MOR_PRN_Date_Block"
        Me.MOR_PRN_Date_Block.Size = New System.Drawing.Size(170, 19)
        Me.MOR_PRN_Date_Block.TabIndex = 40
        Me.MOR_PRN_Date_Block.Text = "Print Date Block for PRN'S"
        Me.MOR_PRN_Date_Block.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MOR_PRN_Date_Block.UseVisualStyleBackColor = True
        '
        'MOR_Caution
        '
        Me.MOR_Caution.AutoSize = True
        Me.MOR_Caution.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.MOR_Caution.Location = New System.Drawing.Point(544, 17)
        Me.MOR_Caution.Name = "MOR_Caution"
        Me.MOR_Caution.Size = New System.Drawing.Size(205, 19)
        Me.MOR_Caution.TabIndex = 64
        Me.MOR_Caution.Text = "Print Meds Cautionary Statement"
        Me.MOR_Caution.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MOR_Caution.UseVisualStyleBackColor = True
        '
        'MOR_Med_Photos
        '
        Me.MOR_Med_Photos.AutoSize = True
        Me.MOR_Med_Photos.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.MOR_Med_Photos.Location = New System.Drawing.Point(544, 105)
        Me.MOR_Med_Photos.Name = "MOR_Med_Photos"
        Me.MOR_Med_Photos.Size = New System.Drawing.Size(135, 19)
        Me.MOR_Med_Photos.TabIndex = 57
        Me.MOR_Med_Photos.Text = "Include Med Photos"
        Me.MOR_Med_Photos.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MOR_Med_Photos.UseVisualStyleBackColor = True
        '
        'MOR_No_PRN
        '
        Me.MOR_No_PRN.AutoSize = True
        Me.MOR_No_PRN.Location = New System.Drawing.Point(9, 39)
        Me.MOR_No_PRN.Name = "MOR_No_PRN"
        Me.MOR_No_PRN.Size = New System.Drawing.Size(182, 19)
        Me.MOR_No_PRN.TabIndex = 56
        Me.MOR_No_PRN.Text = "Do NOT Print PRNs on MOR"
        Me.MOR_No_PRN.UseVisualStyleBackColor = True
        '
        'MOR_RxNo
        '
        Me.MOR_RxNo.AutoSize = True
        Me.MOR_RxNo.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.MOR_RxNo.Location = New System.Drawing.Point(544, 39)
        Me.MOR_RxNo.Name = "MOR_RxNo"
        Me.MOR_RxNo.Size = New System.Drawing.Size(114, 19)
        Me.MOR_RxNo.TabIndex = 46
        Me.MOR_RxNo.Text = "Print RxNumber"
        Me.MOR_RxNo.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MOR_RxNo.UseVisualStyleBackColor = True
        '
        'MOR_Split_By_Time
        '
        Me.MOR_Split_By_Time.AutoSize = True
        Me.MOR_Split_By_Time.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.MOR_Split_By_Time.Location = New System.Drawing.Point(9, 393)
        Me.MOR_Split_By_Time.Name = "MOR_Split_By_Time"
        Me.MOR_Split_By_Time.Size = New System.Drawing.Size(170, 19)
        Me.MOR_Split_By_Time.TabIndex = 45
        Me.MOR_Split_By_Time.Text = "Split Pages by Intake Time"
        Me.MOR_Split_By_Time.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MOR_Split_By_Time.UseVisualStyleBackColor = True
        '
        'MOR_X_Date_Block
        '
        Me.MOR_X_Date_Block.AutoSize = True
        Me.MOR_X_Date_Block.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.MOR_X_Date_Block.Location = New System.Drawing.Point(9, 127)
        Me.MOR_X_Date_Block.Name = "MOR_X_Date_Block"
        Me.MOR_X_Date_Block.Size = New System.Drawing.Size(238, 19)
        Me.MOR_X_Date_Block.TabIndex = 41
        Me.MOR_X_Date_Block.Text = "Mark Unused Dates in Med Date Block"
        Me.MOR_X_Date_Block.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MOR_X_Date_Block.UseVisualStyleBackColor = True
        '
        'MOR_Clock
        '
        Me.MOR_Clock.AutoSize = True
        Me.MOR_Clock.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.MOR_Clock.Location = New System.Drawing.Point(297, 85)
        Me.MOR_Clock.Name = "MOR_Clock"
        Me.MOR_Clock.Size = New System.Drawing.Size(84, 19)
        Me.MOR_Clock.TabIndex = 39
        Me.MOR_Clock.Text = "Print Clock"
        Me.MOR_Clock.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MOR_Clock.UseVisualStyleBackColor = True
        '
        'QM_MOR_Start_END_Dates
        '
        Me.QM_MOR_Start_END_Dates.BackColor = System.Drawing.Color.FloralWhite
        Me.QM_MOR_Start_END_Dates.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_MOR_Start_END_Dates.ErrorImage = Nothing
        Me.QM_MOR_Start_END_Dates.Image = My.Resources.Resources.info
        Me.QM_MOR_Start_END_Dates.InitialImage = Nothing
        Me.QM_MOR_Start_END_Dates.Location = New System.Drawing.Point(222, 86)
        Me.QM_MOR_Start_END_Dates.Name = "QM_MOR_Start_END_Dates"
        Me.QM_MOR_Start_END_Dates.Size = New System.Drawing.Size(16, 16)
        Me.QM_MOR_Start_END_Dates.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_MOR_Start_END_Dates.TabIndex = 38
        Me.QM_MOR_Start_END_Dates.TabStop = False
        '
        'MOR_Start_End_Dates
        '
        Me.MOR_Start_End_Dates.AutoSize = True
        Me.MOR_Start_End_Dates.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.MOR_Start_End_Dates.Location = New System.Drawing.Point(9, 83)
        Me.MOR_Start_End_Dates.Name = "MOR_Start_End_Dates"
        Me.MOR_Start_End_Dates.Size = New System.Drawing.Size(161, 19)
        Me.MOR_Start_End_Dates.TabIndex = 37
        Me.MOR_Start_End_Dates.Text = "Print Start and End dates"
        Me.MOR_Start_End_Dates.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MOR_Start_End_Dates.UseVisualStyleBackColor = True
        '
        'QM_MOR_Prescriber
        '
        Me.QM_MOR_Prescriber.BackColor = System.Drawing.Color.FloralWhite
        Me.QM_MOR_Prescriber.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_MOR_Prescriber.ErrorImage = Nothing
        Me.QM_MOR_Prescriber.Image = My.Resources.Resources.info
        Me.QM_MOR_Prescriber.InitialImage = Nothing
        Me.QM_MOR_Prescriber.Location = New System.Drawing.Point(222, 63)
        Me.QM_MOR_Prescriber.Name = "QM_MOR_Prescriber"
        Me.QM_MOR_Prescriber.Size = New System.Drawing.Size(16, 16)
        Me.QM_MOR_Prescriber.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_MOR_Prescriber.TabIndex = 36
        Me.QM_MOR_Prescriber.TabStop = False
        '
        'MOR_Prescriber
        '
        Me.MOR_Prescriber.AutoSize = True
        Me.MOR_Prescriber.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.MOR_Prescriber.Location = New System.Drawing.Point(9, 61)
        Me.MOR_Prescriber.Name = "MOR_Prescriber"
        Me.MOR_Prescriber.Size = New System.Drawing.Size(110, 19)
        Me.MOR_Prescriber.TabIndex = 35
        Me.MOR_Prescriber.Text = "Print Prescriber"
        Me.MOR_Prescriber.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MOR_Prescriber.UseVisualStyleBackColor = True
        '
        'QM_MOR_Side_Effects
        '
        Me.QM_MOR_Side_Effects.BackColor = System.Drawing.Color.FloralWhite
        Me.QM_MOR_Side_Effects.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_MOR_Side_Effects.ErrorImage = Nothing
        Me.QM_MOR_Side_Effects.Image = My.Resources.Resources.info
        Me.QM_MOR_Side_Effects.InitialImage = Nothing
        Me.QM_MOR_Side_Effects.Location = New System.Drawing.Point(488, 63)
        Me.QM_MOR_Side_Effects.Name = "QM_MOR_Side_Effects"
        Me.QM_MOR_Side_Effects.Size = New System.Drawing.Size(16, 16)
        Me.QM_MOR_Side_Effects.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_MOR_Side_Effects.TabIndex = 32
        Me.QM_MOR_Side_Effects.TabStop = False
        '
        'MOR_Side_Effects
        '
        Me.MOR_Side_Effects.AutoSize = True
        Me.MOR_Side_Effects.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.MOR_Side_Effects.Location = New System.Drawing.Point(297, 63)
        Me.MOR_Side_Effects.Name = "MOR_Side_Effects"
        Me.MOR_Side_Effects.Size = New System.Drawing.Size(152, 19)
        Me.MOR_Side_Effects.TabIndex = 31
        Me.MOR_Side_Effects.Text = "Print Meds Side Effects"
        Me.MOR_Side_Effects.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MOR_Side_Effects.UseVisualStyleBackColor = True
        '
        'QM_MOR_Instr_ASIS
        '
        Me.QM_MOR_Instr_ASIS.BackColor = System.Drawing.Color.FloralWhite
        Me.QM_MOR_Instr_ASIS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_MOR_Instr_ASIS.ErrorImage = Nothing
        Me.QM_MOR_Instr_ASIS.Image = My.Resources.Resources.info
        Me.QM_MOR_Instr_ASIS.InitialImage = Nothing
        Me.QM_MOR_Instr_ASIS.Location = New System.Drawing.Point(488, 40)
        Me.QM_MOR_Instr_ASIS.Name = "QM_MOR_Instr_ASIS"
        Me.QM_MOR_Instr_ASIS.Size = New System.Drawing.Size(16, 16)
        Me.QM_MOR_Instr_ASIS.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_MOR_Instr_ASIS.TabIndex = 26
        Me.QM_MOR_Instr_ASIS.TabStop = False
        '
        'MOR_Instr_As_Received
        '
        Me.MOR_Instr_As_Received.AutoSize = True
        Me.MOR_Instr_As_Received.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.MOR_Instr_As_Received.Location = New System.Drawing.Point(297, 39)
        Me.MOR_Instr_As_Received.Name = "MOR_Instr_As_Received"
        Me.MOR_Instr_As_Received.Size = New System.Drawing.Size(189, 19)
        Me.MOR_Instr_As_Received.TabIndex = 25
        Me.MOR_Instr_As_Received.Text = "Leave Instructions as received"
        Me.MOR_Instr_As_Received.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MOR_Instr_As_Received.UseVisualStyleBackColor = True
        '
        'QM_MOR_Drug_Desc
        '
        Me.QM_MOR_Drug_Desc.BackColor = System.Drawing.Color.FloralWhite
        Me.QM_MOR_Drug_Desc.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_MOR_Drug_Desc.ErrorImage = Nothing
        Me.QM_MOR_Drug_Desc.Image = My.Resources.Resources.info
        Me.QM_MOR_Drug_Desc.InitialImage = Nothing
        Me.QM_MOR_Drug_Desc.Location = New System.Drawing.Point(488, 17)
        Me.QM_MOR_Drug_Desc.Name = "QM_MOR_Drug_Desc"
        Me.QM_MOR_Drug_Desc.Size = New System.Drawing.Size(16, 16)
        Me.QM_MOR_Drug_Desc.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_MOR_Drug_Desc.TabIndex = 24
        Me.QM_MOR_Drug_Desc.TabStop = False
        '
        'MOR_Drug_Desc
        '
        Me.MOR_Drug_Desc.AutoSize = True
        Me.MOR_Drug_Desc.Location = New System.Drawing.Point(297, 17)
        Me.MOR_Drug_Desc.Name = "MOR_Drug_Desc"
        Me.MOR_Drug_Desc.Size = New System.Drawing.Size(146, 19)
        Me.MOR_Drug_Desc.TabIndex = 23
        Me.MOR_Drug_Desc.Text = "Print Drug Description"
        Me.MOR_Drug_Desc.UseVisualStyleBackColor = True
        '
        'QM_MOR_ALL_Meds
        '
        Me.QM_MOR_ALL_Meds.BackColor = System.Drawing.Color.FloralWhite
        Me.QM_MOR_ALL_Meds.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_MOR_ALL_Meds.ErrorImage = Nothing
        Me.QM_MOR_ALL_Meds.Image = My.Resources.Resources.info
        Me.QM_MOR_ALL_Meds.InitialImage = Nothing
        Me.QM_MOR_ALL_Meds.Location = New System.Drawing.Point(222, 17)
        Me.QM_MOR_ALL_Meds.Name = "QM_MOR_ALL_Meds"
        Me.QM_MOR_ALL_Meds.Size = New System.Drawing.Size(16, 16)
        Me.QM_MOR_ALL_Meds.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_MOR_ALL_Meds.TabIndex = 14
        Me.QM_MOR_ALL_Meds.TabStop = False
        '
        'MOR_All_Meds
        '
        Me.MOR_All_Meds.AutoSize = True
        Me.MOR_All_Meds.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.MOR_All_Meds.Location = New System.Drawing.Point(9, 17)
        Me.MOR_All_Meds.Name = "MOR_All_Meds"
        Me.MOR_All_Meds.Size = New System.Drawing.Size(161, 19)
        Me.MOR_All_Meds.TabIndex = 13
        Me.MOR_All_Meds.Text = "Print ALL meds available"
        Me.MOR_All_Meds.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.MOR_All_Meds.UseVisualStyleBackColor = True
        '
        'TabPage92
        '
        Me.TabPage92.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage92.Controls.Add(Me.GroupBox4)
        Me.TabPage92.Location = New System.Drawing.Point(4, 24)
        Me.TabPage92.Name = "TabPage92"
        Me.TabPage92.Size = New System.Drawing.Size(762, 435)
        Me.TabPage92.TabIndex = 6
        Me.TabPage92.Text = "Print Seq"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.FloralWhite
        Me.GroupBox4.Controls.Add(Me.MOR_Sort_Sequence)
        Me.GroupBox4.Controls.Add(Me.Label18)
        Me.GroupBox4.Controls.Add(Me.Tab_MOR_Grouping)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(7, 12)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(752, 202)
        Me.GroupBox4.TabIndex = 63
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "MOR Print Sequence"
        '
        'MOR_Sort_Sequence
        '
        Me.MOR_Sort_Sequence.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MOR_Sort_Sequence.FormattingEnabled = True
        Me.MOR_Sort_Sequence.Items.AddRange(New Object() {"None (Default)", "Rx Number", "Drug Name", "NDC Number"})
        Me.MOR_Sort_Sequence.Location = New System.Drawing.Point(265, 167)
        Me.MOR_Sort_Sequence.Name = "MOR_Sort_Sequence"
        Me.MOR_Sort_Sequence.Size = New System.Drawing.Size(130, 23)
        Me.MOR_Sort_Sequence.TabIndex = 73
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(6, 171)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(254, 15)
        Me.Label18.TabIndex = 74
        Me.Label18.Text = "Medication Sort Sequence within Intake Time"
        '
        'Tab_MOR_Grouping
        '
        Me.Tab_MOR_Grouping.Controls.Add(Me.MOR_PRN_Grouping_Tab)
        Me.Tab_MOR_Grouping.Controls.Add(Me.TabPage44)
        Me.Tab_MOR_Grouping.Controls.Add(Me.MOR_Nb_Grouping)
        Me.Tab_MOR_Grouping.Location = New System.Drawing.Point(167, 18)
        Me.Tab_MOR_Grouping.Name = "Tab_MOR_Grouping"
        Me.Tab_MOR_Grouping.SelectedIndex = 0
        Me.Tab_MOR_Grouping.Size = New System.Drawing.Size(579, 141)
        Me.Tab_MOR_Grouping.TabIndex = 72
        '
        'MOR_PRN_Grouping_Tab
        '
        Me.MOR_PRN_Grouping_Tab.BackColor = System.Drawing.Color.FloralWhite
        Me.MOR_PRN_Grouping_Tab.Controls.Add(Me.Label6)
        Me.MOR_PRN_Grouping_Tab.Controls.Add(Me.MOR_PRN_Text)
        Me.MOR_PRN_Grouping_Tab.Controls.Add(Me.Label19)
        Me.MOR_PRN_Grouping_Tab.Controls.Add(Me.MOR_PRN_Group_Title)
        Me.MOR_PRN_Grouping_Tab.Controls.Add(Me.MOR_All_PRN_Separate)
        Me.MOR_PRN_Grouping_Tab.Controls.Add(Me.MOR_Each_PRN_Separate)
        Me.MOR_PRN_Grouping_Tab.Controls.Add(Me.MOR_PRN_With_Others)
        Me.MOR_PRN_Grouping_Tab.Location = New System.Drawing.Point(4, 24)
        Me.MOR_PRN_Grouping_Tab.Name = "MOR_PRN_Grouping_Tab"
        Me.MOR_PRN_Grouping_Tab.Padding = New System.Windows.Forms.Padding(3)
        Me.MOR_PRN_Grouping_Tab.Size = New System.Drawing.Size(571, 113)
        Me.MOR_PRN_Grouping_Tab.TabIndex = 0
        Me.MOR_PRN_Grouping_Tab.Text = "PRN Grouping"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 90)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(132, 15)
        Me.Label6.TabIndex = 74
        Me.Label6.Text = "PRN Intake Times Text"
        '
        'MOR_PRN_Text
        '
        Me.MOR_PRN_Text.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MOR_PRN_Text.Location = New System.Drawing.Point(145, 88)
        Me.MOR_PRN_Text.MaxLength = 25
        Me.MOR_PRN_Text.Name = "MOR_PRN_Text"
        Me.MOR_PRN_Text.Size = New System.Drawing.Size(133, 21)
        Me.MOR_PRN_Text.TabIndex = 73
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(221, 22)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(76, 15)
        Me.Label19.TabIndex = 72
        Me.Label19.Text = "Specific Title"
        '
        'MOR_PRN_Group_Title
        '
        Me.MOR_PRN_Group_Title.Location = New System.Drawing.Point(299, 20)
        Me.MOR_PRN_Group_Title.MaxLength = 60
        Me.MOR_PRN_Group_Title.Name = "MOR_PRN_Group_Title"
        Me.MOR_PRN_Group_Title.Size = New System.Drawing.Size(263, 21)
        Me.MOR_PRN_Group_Title.TabIndex = 71
        '
        'MOR_All_PRN_Separate
        '
        Me.MOR_All_PRN_Separate.AutoSize = True
        Me.MOR_All_PRN_Separate.Checked = True
        Me.MOR_All_PRN_Separate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MOR_All_PRN_Separate.Location = New System.Drawing.Point(6, 6)
        Me.MOR_All_PRN_Separate.Name = "MOR_All_PRN_Separate"
        Me.MOR_All_PRN_Separate.Size = New System.Drawing.Size(179, 19)
        Me.MOR_All_PRN_Separate.TabIndex = 68
        Me.MOR_All_PRN_Separate.TabStop = True
        Me.MOR_All_PRN_Separate.Text = "All PRN on a Separate Page"
        Me.MOR_All_PRN_Separate.UseVisualStyleBackColor = True
        '
        'MOR_Each_PRN_Separate
        '
        Me.MOR_Each_PRN_Separate.AutoSize = True
        Me.MOR_Each_PRN_Separate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MOR_Each_PRN_Separate.Location = New System.Drawing.Point(6, 26)
        Me.MOR_Each_PRN_Separate.Name = "MOR_Each_PRN_Separate"
        Me.MOR_Each_PRN_Separate.Size = New System.Drawing.Size(194, 19)
        Me.MOR_Each_PRN_Separate.TabIndex = 69
        Me.MOR_Each_PRN_Separate.Text = "Each PRN on a Separate Page"
        Me.MOR_Each_PRN_Separate.UseVisualStyleBackColor = True
        '
        'MOR_PRN_With_Others
        '
        Me.MOR_PRN_With_Others.AutoSize = True
        Me.MOR_PRN_With_Others.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MOR_PRN_With_Others.Location = New System.Drawing.Point(6, 47)
        Me.MOR_PRN_With_Others.Name = "MOR_PRN_With_Others"
        Me.MOR_PRN_With_Others.Size = New System.Drawing.Size(150, 19)
        Me.MOR_PRN_With_Others.TabIndex = 70
        Me.MOR_PRN_With_Others.Text = "PRN's with other Meds"
        Me.MOR_PRN_With_Others.UseVisualStyleBackColor = True
        '
        'TabPage44
        '
        Me.TabPage44.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage44.Controls.Add(Me.MOR_Split_Packaging)
        Me.TabPage44.Controls.Add(Me.MOR_Med_Grouping)
        Me.TabPage44.Location = New System.Drawing.Point(4, 24)
        Me.TabPage44.Name = "TabPage44"
        Me.TabPage44.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage44.Size = New System.Drawing.Size(571, 113)
        Me.TabPage44.TabIndex = 1
        Me.TabPage44.Text = "Page Splitting"
        '
        'MOR_Split_Packaging
        '
        Me.MOR_Split_Packaging.AutoSize = True
        Me.MOR_Split_Packaging.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MOR_Split_Packaging.Location = New System.Drawing.Point(10, 43)
        Me.MOR_Split_Packaging.Name = "MOR_Split_Packaging"
        Me.MOR_Split_Packaging.Size = New System.Drawing.Size(279, 19)
        Me.MOR_Split_Packaging.TabIndex = 73
        Me.MOR_Split_Packaging.Text = "Use Split Packaging to Print on different Pages"
        Me.MOR_Split_Packaging.UseVisualStyleBackColor = True
        '
        'MOR_Med_Grouping
        '
        Me.MOR_Med_Grouping.AutoSize = True
        Me.MOR_Med_Grouping.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MOR_Med_Grouping.Location = New System.Drawing.Point(10, 18)
        Me.MOR_Med_Grouping.Name = "MOR_Med_Grouping"
        Me.MOR_Med_Grouping.Size = New System.Drawing.Size(273, 19)
        Me.MOR_Med_Grouping.TabIndex = 71
        Me.MOR_Med_Grouping.Text = "Use Med Grouping to Print on different Pages"
        Me.MOR_Med_Grouping.UseVisualStyleBackColor = True
        '
        'MOR_Nb_Grouping
        '
        Me.MOR_Nb_Grouping.BackColor = System.Drawing.Color.FloralWhite
        Me.MOR_Nb_Grouping.Controls.Add(Me.Label20)
        Me.MOR_Nb_Grouping.Controls.Add(Me.MOR_Nb_Group_Title)
        Me.MOR_Nb_Grouping.Controls.Add(Me.MOR_Non_Blister_Apply_PRN)
        Me.MOR_Nb_Grouping.Controls.Add(Me.MOR_Non_Blister_Together)
        Me.MOR_Nb_Grouping.Controls.Add(Me.MOR_Non_Blister_Each_Separate)
        Me.MOR_Nb_Grouping.Controls.Add(Me.MOR_Non_Blister_All_Separate)
        Me.MOR_Nb_Grouping.Location = New System.Drawing.Point(4, 24)
        Me.MOR_Nb_Grouping.Name = "MOR_Nb_Grouping"
        Me.MOR_Nb_Grouping.Padding = New System.Windows.Forms.Padding(3)
        Me.MOR_Nb_Grouping.Size = New System.Drawing.Size(571, 113)
        Me.MOR_Nb_Grouping.TabIndex = 2
        Me.MOR_Nb_Grouping.Text = "Non-Blister Meds Grouping"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(250, 28)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(76, 15)
        Me.Label20.TabIndex = 74
        Me.Label20.Text = "Specific Title"
        '
        'MOR_Nb_Group_Title
        '
        Me.MOR_Nb_Group_Title.Location = New System.Drawing.Point(317, 26)
        Me.MOR_Nb_Group_Title.MaxLength = 60
        Me.MOR_Nb_Group_Title.Name = "MOR_Nb_Group_Title"
        Me.MOR_Nb_Group_Title.Size = New System.Drawing.Size(248, 21)
        Me.MOR_Nb_Group_Title.TabIndex = 73
        '
        'MOR_Non_Blister_Apply_PRN
        '
        Me.MOR_Non_Blister_Apply_PRN.AutoSize = True
        Me.MOR_Non_Blister_Apply_PRN.Location = New System.Drawing.Point(7, 75)
        Me.MOR_Non_Blister_Apply_PRN.Name = "MOR_Non_Blister_Apply_PRN"
        Me.MOR_Non_Blister_Apply_PRN.Size = New System.Drawing.Size(212, 19)
        Me.MOR_Non_Blister_Apply_PRN.TabIndex = 72
        Me.MOR_Non_Blister_Apply_PRN.Text = "Apply above settings to PRN Meds"
        Me.MOR_Non_Blister_Apply_PRN.UseVisualStyleBackColor = True
        '
        'MOR_Non_Blister_Together
        '
        Me.MOR_Non_Blister_Together.AutoSize = True
        Me.MOR_Non_Blister_Together.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MOR_Non_Blister_Together.Location = New System.Drawing.Point(6, 48)
        Me.MOR_Non_Blister_Together.Name = "MOR_Non_Blister_Together"
        Me.MOR_Non_Blister_Together.Size = New System.Drawing.Size(242, 19)
        Me.MOR_Non_Blister_Together.TabIndex = 71
        Me.MOR_Non_Blister_Together.TabStop = True
        Me.MOR_Non_Blister_Together.Text = "Keep Non-Blister Meds with other Meds"
        Me.MOR_Non_Blister_Together.UseVisualStyleBackColor = True
        '
        'MOR_Non_Blister_Each_Separate
        '
        Me.MOR_Non_Blister_Each_Separate.AutoSize = True
        Me.MOR_Non_Blister_Each_Separate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MOR_Non_Blister_Each_Separate.Location = New System.Drawing.Point(6, 27)
        Me.MOR_Non_Blister_Each_Separate.Name = "MOR_Non_Blister_Each_Separate"
        Me.MOR_Non_Blister_Each_Separate.Size = New System.Drawing.Size(263, 19)
        Me.MOR_Non_Blister_Each_Separate.TabIndex = 70
        Me.MOR_Non_Blister_Each_Separate.TabStop = True
        Me.MOR_Non_Blister_Each_Separate.Text = "Each Non-Blister Meds on a Separate Page"
        Me.MOR_Non_Blister_Each_Separate.UseVisualStyleBackColor = True
        '
        'MOR_Non_Blister_All_Separate
        '
        Me.MOR_Non_Blister_All_Separate.AutoSize = True
        Me.MOR_Non_Blister_All_Separate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MOR_Non_Blister_All_Separate.Location = New System.Drawing.Point(6, 6)
        Me.MOR_Non_Blister_All_Separate.Name = "MOR_Non_Blister_All_Separate"
        Me.MOR_Non_Blister_All_Separate.Size = New System.Drawing.Size(248, 19)
        Me.MOR_Non_Blister_All_Separate.TabIndex = 69
        Me.MOR_Non_Blister_All_Separate.TabStop = True
        Me.MOR_Non_Blister_All_Separate.Text = "All Non-Blister Meds on a Separate Page"
        Me.MOR_Non_Blister_All_Separate.UseVisualStyleBackColor = True
        '
        'TabPage49
        '
        Me.TabPage49.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage49.Controls.Add(Me.MOR_Top2_Font)
        Me.TabPage49.Controls.Add(Me.MOR_Top2_Text)
        Me.TabPage49.Controls.Add(Me.MOR_Top2_Image_Clear)
        Me.TabPage49.Controls.Add(Me.Label27)
        Me.TabPage49.Controls.Add(Me.MOR_Top2_Image)
        Me.TabPage49.Controls.Add(Me.MOR_Top2_Image_Choose)
        Me.TabPage49.Controls.Add(Me.MOR_Top_Font)
        Me.TabPage49.Controls.Add(Me.MOR_Top_Text)
        Me.TabPage49.Controls.Add(Me.MOR_Top_Image_Clear)
        Me.TabPage49.Controls.Add(Me.Label26)
        Me.TabPage49.Controls.Add(Me.MOR_Top_Image)
        Me.TabPage49.Controls.Add(Me.MOR_Top_Image_Choose)
        Me.TabPage49.Location = New System.Drawing.Point(4, 24)
        Me.TabPage49.Name = "TabPage49"
        Me.TabPage49.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage49.Size = New System.Drawing.Size(762, 435)
        Me.TabPage49.TabIndex = 0
        Me.TabPage49.Text = "Top Section"
        '
        'MOR_Top2_Font
        '
        Me.MOR_Top2_Font.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MOR_Top2_Font.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MOR_Top2_Font.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MOR_Top2_Font.Location = New System.Drawing.Point(709, 233)
        Me.MOR_Top2_Font.Margin = New System.Windows.Forms.Padding(0)
        Me.MOR_Top2_Font.Name = "MOR_Top2_Font"
        Me.MOR_Top2_Font.Size = New System.Drawing.Size(40, 25)
        Me.MOR_Top2_Font.TabIndex = 93
        Me.MOR_Top2_Font.TabStop = False
        Me.MOR_Top2_Font.Text = "Aa"
        Me.MOR_Top2_Font.UseVisualStyleBackColor = False
        '
        'MOR_Top2_Text
        '
        Me.MOR_Top2_Text.AllowUserToResizeColumns = False
        Me.MOR_Top2_Text.AllowUserToResizeRows = False
        Me.MOR_Top2_Text.BackgroundColor = System.Drawing.Color.Silver
        Me.MOR_Top2_Text.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MOR_Top2_Text.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn36})
        Me.MOR_Top2_Text.Location = New System.Drawing.Point(15, 221)
        Me.MOR_Top2_Text.Name = "MOR_Top2_Text"
        Me.MOR_Top2_Text.Size = New System.Drawing.Size(678, 115)
        Me.MOR_Top2_Text.TabIndex = 92
        '
        'DataGridViewTextBoxColumn36
        '
        Me.DataGridViewTextBoxColumn36.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn36.HeaderText = "Report Line"
        Me.DataGridViewTextBoxColumn36.Name = "DataGridViewTextBoxColumn36"
        Me.DataGridViewTextBoxColumn36.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn36.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'MOR_Top2_Image_Clear
        '
        Me.MOR_Top2_Image_Clear.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MOR_Top2_Image_Clear.Location = New System.Drawing.Point(628, 190)
        Me.MOR_Top2_Image_Clear.Name = "MOR_Top2_Image_Clear"
        Me.MOR_Top2_Image_Clear.Size = New System.Drawing.Size(66, 23)
        Me.MOR_Top2_Image_Clear.TabIndex = 88
        Me.MOR_Top2_Image_Clear.Text = "Clear"
        Me.MOR_Top2_Image_Clear.UseVisualStyleBackColor = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(13, 193)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(48, 15)
        Me.Label27.TabIndex = 90
        Me.Label27.Text = "Image :"
        '
        'MOR_Top2_Image
        '
        Me.MOR_Top2_Image.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.MOR_Top2_Image.Enabled = False
        Me.MOR_Top2_Image.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MOR_Top2_Image.ForeColor = System.Drawing.Color.BlanchedAlmond
        Me.MOR_Top2_Image.Location = New System.Drawing.Point(63, 190)
        Me.MOR_Top2_Image.Name = "MOR_Top2_Image"
        Me.MOR_Top2_Image.Size = New System.Drawing.Size(525, 21)
        Me.MOR_Top2_Image.TabIndex = 89
        '
        'MOR_Top2_Image_Choose
        '
        Me.MOR_Top2_Image_Choose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MOR_Top2_Image_Choose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MOR_Top2_Image_Choose.Location = New System.Drawing.Point(593, 190)
        Me.MOR_Top2_Image_Choose.Name = "MOR_Top2_Image_Choose"
        Me.MOR_Top2_Image_Choose.Size = New System.Drawing.Size(29, 23)
        Me.MOR_Top2_Image_Choose.TabIndex = 91
        Me.MOR_Top2_Image_Choose.TabStop = False
        Me.MOR_Top2_Image_Choose.Text = "..."
        Me.MOR_Top2_Image_Choose.UseVisualStyleBackColor = False
        '
        'MOR_Top_Font
        '
        Me.MOR_Top_Font.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MOR_Top_Font.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MOR_Top_Font.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.MOR_Top_Font.FlatAppearance.BorderSize = 2
        Me.MOR_Top_Font.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MOR_Top_Font.Location = New System.Drawing.Point(702, 65)
        Me.MOR_Top_Font.Margin = New System.Windows.Forms.Padding(0)
        Me.MOR_Top_Font.Name = "MOR_Top_Font"
        Me.MOR_Top_Font.Size = New System.Drawing.Size(40, 25)
        Me.MOR_Top_Font.TabIndex = 87
        Me.MOR_Top_Font.TabStop = False
        Me.MOR_Top_Font.Text = "Aa"
        Me.MOR_Top_Font.UseVisualStyleBackColor = False
        '
        'MOR_Top_Text
        '
        Me.MOR_Top_Text.AllowUserToResizeColumns = False
        Me.MOR_Top_Text.AllowUserToResizeRows = False
        Me.MOR_Top_Text.BackgroundColor = System.Drawing.Color.Silver
        Me.MOR_Top_Text.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MOR_Top_Text.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn35})
        Me.MOR_Top_Text.Location = New System.Drawing.Point(8, 53)
        Me.MOR_Top_Text.Name = "MOR_Top_Text"
        Me.MOR_Top_Text.Size = New System.Drawing.Size(678, 116)
        Me.MOR_Top_Text.TabIndex = 86
        '
        'DataGridViewTextBoxColumn35
        '
        Me.DataGridViewTextBoxColumn35.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn35.HeaderText = "Report Line"
        Me.DataGridViewTextBoxColumn35.Name = "DataGridViewTextBoxColumn35"
        Me.DataGridViewTextBoxColumn35.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn35.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'MOR_Top_Image_Clear
        '
        Me.MOR_Top_Image_Clear.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MOR_Top_Image_Clear.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.MOR_Top_Image_Clear.FlatAppearance.BorderSize = 2
        Me.MOR_Top_Image_Clear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MOR_Top_Image_Clear.Location = New System.Drawing.Point(621, 22)
        Me.MOR_Top_Image_Clear.Name = "MOR_Top_Image_Clear"
        Me.MOR_Top_Image_Clear.Size = New System.Drawing.Size(66, 23)
        Me.MOR_Top_Image_Clear.TabIndex = 25
        Me.MOR_Top_Image_Clear.Text = "Clear"
        Me.MOR_Top_Image_Clear.UseVisualStyleBackColor = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(6, 25)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(48, 15)
        Me.Label26.TabIndex = 72
        Me.Label26.Text = "Image :"
        '
        'MOR_Top_Image
        '
        Me.MOR_Top_Image.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.MOR_Top_Image.Enabled = False
        Me.MOR_Top_Image.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MOR_Top_Image.ForeColor = System.Drawing.Color.BlanchedAlmond
        Me.MOR_Top_Image.Location = New System.Drawing.Point(56, 22)
        Me.MOR_Top_Image.Name = "MOR_Top_Image"
        Me.MOR_Top_Image.Size = New System.Drawing.Size(525, 21)
        Me.MOR_Top_Image.TabIndex = 71
        '
        'MOR_Top_Image_Choose
        '
        Me.MOR_Top_Image_Choose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MOR_Top_Image_Choose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MOR_Top_Image_Choose.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.MOR_Top_Image_Choose.FlatAppearance.BorderSize = 2
        Me.MOR_Top_Image_Choose.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MOR_Top_Image_Choose.Location = New System.Drawing.Point(586, 22)
        Me.MOR_Top_Image_Choose.Name = "MOR_Top_Image_Choose"
        Me.MOR_Top_Image_Choose.Size = New System.Drawing.Size(29, 23)
        Me.MOR_Top_Image_Choose.TabIndex = 73
        Me.MOR_Top_Image_Choose.TabStop = False
        Me.MOR_Top_Image_Choose.Text = "..."
        Me.MOR_Top_Image_Choose.UseVisualStyleBackColor = False
        '
        'TabPage51
        '
        Me.TabPage51.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage51.Controls.Add(Me.MOR_Sig_Font)
        Me.TabPage51.Controls.Add(Me.MOR_Sig_Text)
        Me.TabPage51.Controls.Add(Me.MOR_Sig_Image_Clear)
        Me.TabPage51.Controls.Add(Me.Label28)
        Me.TabPage51.Controls.Add(Me.MOR_Sig_Image)
        Me.TabPage51.Controls.Add(Me.MOR_Sig_Image_Choose)
        Me.TabPage51.Location = New System.Drawing.Point(4, 24)
        Me.TabPage51.Name = "TabPage51"
        Me.TabPage51.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage51.Size = New System.Drawing.Size(762, 435)
        Me.TabPage51.TabIndex = 1
        Me.TabPage51.Text = "Signatures"
        '
        'MOR_Sig_Font
        '
        Me.MOR_Sig_Font.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MOR_Sig_Font.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MOR_Sig_Font.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MOR_Sig_Font.Location = New System.Drawing.Point(702, 65)
        Me.MOR_Sig_Font.Margin = New System.Windows.Forms.Padding(0)
        Me.MOR_Sig_Font.Name = "MOR_Sig_Font"
        Me.MOR_Sig_Font.Size = New System.Drawing.Size(40, 25)
        Me.MOR_Sig_Font.TabIndex = 88
        Me.MOR_Sig_Font.TabStop = False
        Me.MOR_Sig_Font.Text = "Aa"
        Me.MOR_Sig_Font.UseVisualStyleBackColor = False
        '
        'MOR_Sig_Text
        '
        Me.MOR_Sig_Text.AllowUserToResizeColumns = False
        Me.MOR_Sig_Text.AllowUserToResizeRows = False
        Me.MOR_Sig_Text.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MOR_Sig_Text.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn37})
        Me.MOR_Sig_Text.Location = New System.Drawing.Point(8, 53)
        Me.MOR_Sig_Text.Name = "MOR_Sig_Text"
        Me.MOR_Sig_Text.Size = New System.Drawing.Size(678, 115)
        Me.MOR_Sig_Text.TabIndex = 87
        '
        'DataGridViewTextBoxColumn37
        '
        Me.DataGridViewTextBoxColumn37.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn37.HeaderText = "Report Line"
        Me.DataGridViewTextBoxColumn37.Name = "DataGridViewTextBoxColumn37"
        Me.DataGridViewTextBoxColumn37.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn37.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'MOR_Sig_Image_Clear
        '
        Me.MOR_Sig_Image_Clear.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MOR_Sig_Image_Clear.Location = New System.Drawing.Point(621, 22)
        Me.MOR_Sig_Image_Clear.Name = "MOR_Sig_Image_Clear"
        Me.MOR_Sig_Image_Clear.Size = New System.Drawing.Size(66, 23)
        Me.MOR_Sig_Image_Clear.TabIndex = 74
        Me.MOR_Sig_Image_Clear.Text = "Clear"
        Me.MOR_Sig_Image_Clear.UseVisualStyleBackColor = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(6, 25)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(48, 15)
        Me.Label28.TabIndex = 76
        Me.Label28.Text = "Image :"
        '
        'MOR_Sig_Image
        '
        Me.MOR_Sig_Image.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.MOR_Sig_Image.Enabled = False
        Me.MOR_Sig_Image.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MOR_Sig_Image.ForeColor = System.Drawing.Color.BlanchedAlmond
        Me.MOR_Sig_Image.Location = New System.Drawing.Point(56, 22)
        Me.MOR_Sig_Image.Name = "MOR_Sig_Image"
        Me.MOR_Sig_Image.Size = New System.Drawing.Size(525, 21)
        Me.MOR_Sig_Image.TabIndex = 75
        '
        'MOR_Sig_Image_Choose
        '
        Me.MOR_Sig_Image_Choose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MOR_Sig_Image_Choose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MOR_Sig_Image_Choose.Location = New System.Drawing.Point(586, 22)
        Me.MOR_Sig_Image_Choose.Name = "MOR_Sig_Image_Choose"
        Me.MOR_Sig_Image_Choose.Size = New System.Drawing.Size(29, 23)
        Me.MOR_Sig_Image_Choose.TabIndex = 77
        Me.MOR_Sig_Image_Choose.TabStop = False
        Me.MOR_Sig_Image_Choose.Text = "..."
        Me.MOR_Sig_Image_Choose.UseVisualStyleBackColor = False
        '
        'TabPage64
        '
        Me.TabPage64.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage64.Controls.Add(Me.MOR_Allergy_Section)
        Me.TabPage64.Controls.Add(Me.Label29)
        Me.TabPage64.Controls.Add(Me.Label30)
        Me.TabPage64.Controls.Add(Me.Label31)
        Me.TabPage64.Controls.Add(Me.MOR_Allergies_3)
        Me.TabPage64.Controls.Add(Me.MOR_Allergies_2)
        Me.TabPage64.Controls.Add(Me.MOR_Allergies_1)
        Me.TabPage64.Controls.Add(Me.PictureBox8)
        Me.TabPage64.Location = New System.Drawing.Point(4, 24)
        Me.TabPage64.Name = "TabPage64"
        Me.TabPage64.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage64.Size = New System.Drawing.Size(762, 435)
        Me.TabPage64.TabIndex = 2
        Me.TabPage64.Text = "Allergies / Diag / Other"
        '
        'MOR_Allergy_Section
        '
        Me.MOR_Allergy_Section.AutoSize = True
        Me.MOR_Allergy_Section.Location = New System.Drawing.Point(80, 16)
        Me.MOR_Allergy_Section.Name = "MOR_Allergy_Section"
        Me.MOR_Allergy_Section.Size = New System.Drawing.Size(493, 19)
        Me.MOR_Allergy_Section.TabIndex = 71
        Me.MOR_Allergy_Section.Text = "Include Allergy Section with Patient Data if available or Default Values below ot" &
    "herwise"
        Me.MOR_Allergy_Section.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(10, 101)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(68, 15)
        Me.Label29.TabIndex = 69
        Me.Label29.Text = "Diet / Other"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(10, 75)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(62, 15)
        Me.Label30.TabIndex = 68
        Me.Label30.Text = "Diagnosis"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(10, 49)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(60, 15)
        Me.Label31.TabIndex = 67
        Me.Label31.Text = "Allergies :"
        '
        'MOR_Allergies_3
        '
        Me.MOR_Allergies_3.Location = New System.Drawing.Point(80, 100)
        Me.MOR_Allergies_3.MaxLength = 200
        Me.MOR_Allergies_3.Name = "MOR_Allergies_3"
        Me.MOR_Allergies_3.Size = New System.Drawing.Size(664, 21)
        Me.MOR_Allergies_3.TabIndex = 66
        '
        'MOR_Allergies_2
        '
        Me.MOR_Allergies_2.Location = New System.Drawing.Point(80, 74)
        Me.MOR_Allergies_2.MaxLength = 200
        Me.MOR_Allergies_2.Name = "MOR_Allergies_2"
        Me.MOR_Allergies_2.Size = New System.Drawing.Size(664, 21)
        Me.MOR_Allergies_2.TabIndex = 65
        '
        'MOR_Allergies_1
        '
        Me.MOR_Allergies_1.Location = New System.Drawing.Point(80, 48)
        Me.MOR_Allergies_1.MaxLength = 200
        Me.MOR_Allergies_1.Name = "MOR_Allergies_1"
        Me.MOR_Allergies_1.Size = New System.Drawing.Size(664, 21)
        Me.MOR_Allergies_1.TabIndex = 64
        '
        'PictureBox8
        '
        Me.PictureBox8.BackColor = System.Drawing.Color.FloralWhite
        Me.PictureBox8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox8.ErrorImage = Nothing
        Me.PictureBox8.Image = My.Resources.Resources.info
        Me.PictureBox8.InitialImage = Nothing
        Me.PictureBox8.Location = New System.Drawing.Point(519, 16)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox8.TabIndex = 15
        Me.PictureBox8.TabStop = False
        '
        'TabPage83
        '
        Me.TabPage83.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage83.Controls.Add(Me.MOR_Bot_Font)
        Me.TabPage83.Controls.Add(Me.MOR_Bot_Text)
        Me.TabPage83.Controls.Add(Me.MOR_Bot_Image_Clear)
        Me.TabPage83.Controls.Add(Me.Label32)
        Me.TabPage83.Controls.Add(Me.MOR_Bot_Image)
        Me.TabPage83.Controls.Add(Me.MOR_Bot_Image_Choose)
        Me.TabPage83.Location = New System.Drawing.Point(4, 24)
        Me.TabPage83.Name = "TabPage83"
        Me.TabPage83.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage83.Size = New System.Drawing.Size(762, 435)
        Me.TabPage83.TabIndex = 4
        Me.TabPage83.Text = "Bottom Section"
        '
        'MOR_Bot_Font
        '
        Me.MOR_Bot_Font.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MOR_Bot_Font.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MOR_Bot_Font.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MOR_Bot_Font.Location = New System.Drawing.Point(702, 65)
        Me.MOR_Bot_Font.Margin = New System.Windows.Forms.Padding(0)
        Me.MOR_Bot_Font.Name = "MOR_Bot_Font"
        Me.MOR_Bot_Font.Size = New System.Drawing.Size(40, 25)
        Me.MOR_Bot_Font.TabIndex = 86
        Me.MOR_Bot_Font.TabStop = False
        Me.MOR_Bot_Font.Text = "Aa"
        Me.MOR_Bot_Font.UseVisualStyleBackColor = False
        '
        'MOR_Bot_Text
        '
        Me.MOR_Bot_Text.AllowUserToResizeColumns = False
        Me.MOR_Bot_Text.AllowUserToResizeRows = False
        Me.MOR_Bot_Text.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MOR_Bot_Text.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn38})
        Me.MOR_Bot_Text.Location = New System.Drawing.Point(8, 53)
        Me.MOR_Bot_Text.Name = "MOR_Bot_Text"
        Me.MOR_Bot_Text.Size = New System.Drawing.Size(678, 115)
        Me.MOR_Bot_Text.TabIndex = 85
        '
        'DataGridViewTextBoxColumn38
        '
        Me.DataGridViewTextBoxColumn38.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn38.HeaderText = "Report Line"
        Me.DataGridViewTextBoxColumn38.Name = "DataGridViewTextBoxColumn38"
        Me.DataGridViewTextBoxColumn38.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn38.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'MOR_Bot_Image_Clear
        '
        Me.MOR_Bot_Image_Clear.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MOR_Bot_Image_Clear.Location = New System.Drawing.Point(621, 22)
        Me.MOR_Bot_Image_Clear.Name = "MOR_Bot_Image_Clear"
        Me.MOR_Bot_Image_Clear.Size = New System.Drawing.Size(66, 23)
        Me.MOR_Bot_Image_Clear.TabIndex = 74
        Me.MOR_Bot_Image_Clear.Text = "Clear"
        Me.MOR_Bot_Image_Clear.UseVisualStyleBackColor = False
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(6, 25)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(48, 15)
        Me.Label32.TabIndex = 82
        Me.Label32.Text = "Image :"
        '
        'MOR_Bot_Image
        '
        Me.MOR_Bot_Image.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.MOR_Bot_Image.Enabled = False
        Me.MOR_Bot_Image.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MOR_Bot_Image.ForeColor = System.Drawing.Color.BlanchedAlmond
        Me.MOR_Bot_Image.Location = New System.Drawing.Point(56, 22)
        Me.MOR_Bot_Image.Name = "MOR_Bot_Image"
        Me.MOR_Bot_Image.Size = New System.Drawing.Size(525, 21)
        Me.MOR_Bot_Image.TabIndex = 81
        '
        'MOR_Bot_Image_Choose
        '
        Me.MOR_Bot_Image_Choose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MOR_Bot_Image_Choose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MOR_Bot_Image_Choose.Location = New System.Drawing.Point(586, 22)
        Me.MOR_Bot_Image_Choose.Name = "MOR_Bot_Image_Choose"
        Me.MOR_Bot_Image_Choose.Size = New System.Drawing.Size(29, 23)
        Me.MOR_Bot_Image_Choose.TabIndex = 83
        Me.MOR_Bot_Image_Choose.TabStop = False
        Me.MOR_Bot_Image_Choose.Text = "..."
        Me.MOR_Bot_Image_Choose.UseVisualStyleBackColor = False
        '
        'TabPage88
        '
        Me.TabPage88.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage88.Controls.Add(Me.MOR_Final_ImageHeight_Lbl)
        Me.TabPage88.Controls.Add(Me.MOR_Final_ImageHeight)
        Me.TabPage88.Controls.Add(Me.MOR_Final_PRN_Only)
        Me.TabPage88.Controls.Add(Me.MOR_Final_Next_Page)
        Me.TabPage88.Controls.Add(Me.MOR_Final_Cnt3)
        Me.TabPage88.Controls.Add(Me.MOR_Final_Cnt2)
        Me.TabPage88.Controls.Add(Me.MOR_Final_Cnt1)
        Me.TabPage88.Controls.Add(Me.MOR_Final_Image_Clear)
        Me.TabPage88.Controls.Add(Me.Label34)
        Me.TabPage88.Controls.Add(Me.MOR_Final_Image)
        Me.TabPage88.Controls.Add(Me.MOR_Final_Image_Choose)
        Me.TabPage88.Controls.Add(Me.Label35)
        Me.TabPage88.Controls.Add(Me.Label36)
        Me.TabPage88.Controls.Add(Me.Label37)
        Me.TabPage88.Controls.Add(Me.MOR_Final_Text3)
        Me.TabPage88.Controls.Add(Me.MOR_Final_Text2)
        Me.TabPage88.Controls.Add(Me.MOR_Final_Text1)
        Me.TabPage88.Location = New System.Drawing.Point(4, 24)
        Me.TabPage88.Name = "TabPage88"
        Me.TabPage88.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage88.Size = New System.Drawing.Size(762, 435)
        Me.TabPage88.TabIndex = 5
        Me.TabPage88.Text = "Final Page"
        '
        'MOR_Final_ImageHeight_Lbl
        '
        Me.MOR_Final_ImageHeight_Lbl.AutoSize = True
        Me.MOR_Final_ImageHeight_Lbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MOR_Final_ImageHeight_Lbl.Location = New System.Drawing.Point(263, 120)
        Me.MOR_Final_ImageHeight_Lbl.Name = "MOR_Final_ImageHeight_Lbl"
        Me.MOR_Final_ImageHeight_Lbl.Size = New System.Drawing.Size(183, 15)
        Me.MOR_Final_ImageHeight_Lbl.TabIndex = 100
        Me.MOR_Final_ImageHeight_Lbl.Text = "Image Height ( 100ths if inches )"
        '
        'MOR_Final_ImageHeight
        '
        Me.MOR_Final_ImageHeight.Location = New System.Drawing.Point(452, 120)
        Me.MOR_Final_ImageHeight.Maximum = New Decimal(New Integer() {800, 0, 0, 0})
        Me.MOR_Final_ImageHeight.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.MOR_Final_ImageHeight.Name = "MOR_Final_ImageHeight"
        Me.MOR_Final_ImageHeight.Size = New System.Drawing.Size(45, 21)
        Me.MOR_Final_ImageHeight.TabIndex = 99
        Me.MOR_Final_ImageHeight.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'MOR_Final_PRN_Only
        '
        Me.MOR_Final_PRN_Only.AutoSize = True
        Me.MOR_Final_PRN_Only.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MOR_Final_PRN_Only.Location = New System.Drawing.Point(6, 141)
        Me.MOR_Final_PRN_Only.Name = "MOR_Final_PRN_Only"
        Me.MOR_Final_PRN_Only.Size = New System.Drawing.Size(190, 19)
        Me.MOR_Final_PRN_Only.TabIndex = 98
        Me.MOR_Final_PRN_Only.Text = "Print Only if PRN's are present"
        Me.MOR_Final_PRN_Only.UseVisualStyleBackColor = True
        '
        'MOR_Final_Next_Page
        '
        Me.MOR_Final_Next_Page.AutoSize = True
        Me.MOR_Final_Next_Page.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MOR_Final_Next_Page.Location = New System.Drawing.Point(6, 120)
        Me.MOR_Final_Next_Page.Name = "MOR_Final_Next_Page"
        Me.MOR_Final_Next_Page.Size = New System.Drawing.Size(174, 19)
        Me.MOR_Final_Next_Page.TabIndex = 97
        Me.MOR_Final_Next_Page.Text = "Always Print on Blank Page"
        Me.MOR_Final_Next_Page.UseVisualStyleBackColor = True
        '
        'MOR_Final_Cnt3
        '
        Me.MOR_Final_Cnt3.Location = New System.Drawing.Point(622, 89)
        Me.MOR_Final_Cnt3.Name = "MOR_Final_Cnt3"
        Me.MOR_Final_Cnt3.Size = New System.Drawing.Size(45, 21)
        Me.MOR_Final_Cnt3.TabIndex = 96
        '
        'MOR_Final_Cnt2
        '
        Me.MOR_Final_Cnt2.Location = New System.Drawing.Point(622, 64)
        Me.MOR_Final_Cnt2.Name = "MOR_Final_Cnt2"
        Me.MOR_Final_Cnt2.Size = New System.Drawing.Size(45, 21)
        Me.MOR_Final_Cnt2.TabIndex = 95
        '
        'MOR_Final_Cnt1
        '
        Me.MOR_Final_Cnt1.Location = New System.Drawing.Point(623, 40)
        Me.MOR_Final_Cnt1.Name = "MOR_Final_Cnt1"
    End Sub

End Class
