Partial Class Form1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart13()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        NumericUpDown8.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Label187.AutoSize = True
        Label187.Location = New System.Drawing.Point(8, 68)
        Label187.Name = "Label187"
        Label187.Size = New System.Drawing.Size(66, 13)
        Label187.TabIndex = 61
        NumericUpDown7.Location = New System.Drawing.Point(107, 66)
        NumericUpDown7.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        NumericUpDown7.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        NumericUpDown7.Name = "NumericUpDown7"
        NumericUpDown7.Size = New System.Drawing.Size(33, 20)
        NumericUpDown7.TabIndex = 62
        NumericUpDown7.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Label186.AutoSize = True
        Label186.Location = New System.Drawing.Point(8, 93)
        Label186.Name = "Label186"
        Label186.Size = New System.Drawing.Size(95, 13)
        Label186.TabIndex = 63
        NumericUpDown6.Location = New System.Drawing.Point(107, 91)
        NumericUpDown6.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        NumericUpDown6.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        NumericUpDown6.Name = "NumericUpDown6"
        NumericUpDown6.Size = New System.Drawing.Size(33, 20)
        NumericUpDown6.TabIndex = 64
        NumericUpDown6.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Label140.AutoSize = True
        Label140.Location = New System.Drawing.Point(8, 118)
        Label140.Name = "Label140"
        Label140.Size = New System.Drawing.Size(84, 13)
        Label140.TabIndex = 65
        NumericUpDown5.Location = New System.Drawing.Point(107, 116)
        NumericUpDown5.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        NumericUpDown5.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        NumericUpDown5.Name = "NumericUpDown5"
        NumericUpDown5.Size = New System.Drawing.Size(33, 20)
        NumericUpDown5.TabIndex = 66
        NumericUpDown5.Value = New Decimal(New Integer() {1, 0, 0, 0})
        TabControl7.Location = New System.Drawing.Point(165, 19)
        TabControl7.Name = "TabControl7"
        TabControl7.SelectedIndex = 0
        TabControl7.Size = New System.Drawing.Size(584, 141)
        TabControl7.TabIndex = 72
        TabPage105.BackColor = System.Drawing.Color.FloralWhite
        TabPage105.Location = New System.Drawing.Point(4, 22)
        TabPage105.Name = "TabPage105"
        TabPage105.Padding = New System.Windows.Forms.Padding(3)
        TabPage105.Size = New System.Drawing.Size(576, 115)
        TabPage105.TabIndex = 2
        TabPage105.Text = "Non-Blister Meds Grouping"
        RadioButton28.AutoSize = True
        RadioButton28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        RadioButton28.Location = New System.Drawing.Point(6, 6)
        RadioButton28.Name = "RadioButton28"
        RadioButton28.Size = New System.Drawing.Size(219, 20)
        RadioButton28.TabIndex = 69
        RadioButton28.TabStop = True
        RadioButton28.Text = "All Non-Blister Meds on a Separate Page"
        RadioButton28.UseVisualStyleBackColor = True
        RadioButton27.AutoSize = True
        RadioButton27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        RadioButton27.Location = New System.Drawing.Point(6, 27)
        RadioButton27.Name = "RadioButton27"
        RadioButton27.Size = New System.Drawing.Size(232, 20)
        RadioButton27.TabIndex = 70
        RadioButton27.TabStop = True
        RadioButton27.Text = "Each Non-Blister Meds on a Separate Page"
        RadioButton27.UseVisualStyleBackColor = True
        RadioButton26.AutoSize = True
        RadioButton26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        RadioButton26.Location = New System.Drawing.Point(6, 48)
        RadioButton26.Name = "RadioButton26"
        RadioButton26.Size = New System.Drawing.Size(212, 20)
        RadioButton26.TabIndex = 71
        RadioButton26.TabStop = True
        RadioButton26.Text = "Keep Non-Blister Meds with other Meds"
        RadioButton26.UseVisualStyleBackColor = True
        CheckBox72.AutoSize = True
        CheckBox72.Location = New System.Drawing.Point(7, 75)
        CheckBox72.Name = "CheckBox72"
        CheckBox72.Size = New System.Drawing.Size(191, 17)
        CheckBox72.TabIndex = 72
        CheckBox72.Text = "Apply above settings to PRN Meds"
        CheckBox72.UseVisualStyleBackColor = True
        TextBox74.Location = New System.Drawing.Point(317, 21)
        TextBox74.MaxLength = 60
        TextBox74.Name = "TextBox74"
        TextBox74.Size = New System.Drawing.Size(253, 20)
        TextBox74.TabIndex = 73
        Label138.AutoSize = True
        Label138.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label138.Location = New System.Drawing.Point(250, 23)
        Label138.Name = "Label138"
        Label138.Size = New System.Drawing.Size(65, 16)
        Label138.TabIndex = 74
        TabPage104.BackColor = System.Drawing.Color.FloralWhite
        TabPage104.Location = New System.Drawing.Point(4, 22)
        TabPage104.Name = "TabPage104"
        TabPage104.Padding = New System.Windows.Forms.Padding(3)
        TabPage104.Size = New System.Drawing.Size(576, 115)
        TabPage104.TabIndex = 1
        TabPage104.Text = "SPC Process"
        CheckBox71.AutoSize = True
        CheckBox71.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CheckBox71.Location = New System.Drawing.Point(10, 18)
        CheckBox71.Name = "CheckBox71"
        CheckBox71.Size = New System.Drawing.Size(273, 19)
        CheckBox71.TabIndex = 71
        CheckBox71.Text = "Use Med Grouping to Print on different Pages"
        CheckBox71.UseVisualStyleBackColor = True
        TabPage103.BackColor = System.Drawing.Color.FloralWhite
        TabPage103.Location = New System.Drawing.Point(4, 22)
        TabPage103.Name = "TabPage103"
        TabPage103.Padding = New System.Windows.Forms.Padding(3)
        TabPage103.Size = New System.Drawing.Size(576, 115)
        TabPage103.TabIndex = 0
        TabPage103.Text = "PRN Grouping"
        RadioButton25.AutoSize = True
        RadioButton25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        RadioButton25.Location = New System.Drawing.Point(6, 47)
        RadioButton25.Name = "RadioButton25"
        RadioButton25.Size = New System.Drawing.Size(133, 20)
        RadioButton25.TabIndex = 70
        RadioButton25.TabStop = True
        RadioButton25.Text = "PRN's with other Meds"
        RadioButton25.UseVisualStyleBackColor = True
        RadioButton24.AutoSize = True
        RadioButton24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        RadioButton24.Location = New System.Drawing.Point(6, 26)
        RadioButton24.Name = "RadioButton24"
        RadioButton24.Size = New System.Drawing.Size(174, 20)
        RadioButton24.TabIndex = 69
        RadioButton24.TabStop = True
        RadioButton24.Text = "Each PRN on a Separate Page"
        RadioButton24.UseVisualStyleBackColor = True
        RadioButton23.AutoSize = True
        RadioButton23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        RadioButton23.Location = New System.Drawing.Point(6, 6)
        RadioButton23.Name = "RadioButton23"
        RadioButton23.Size = New System.Drawing.Size(161, 20)
        RadioButton23.TabIndex = 68
        RadioButton23.TabStop = True
        RadioButton23.Text = "All PRN on a Separate Page"
        RadioButton23.UseVisualStyleBackColor = True
        TextBox73.Location = New System.Drawing.Point(275, 20)
        TextBox73.MaxLength = 60
        TextBox73.Name = "TextBox73"
        TextBox73.Size = New System.Drawing.Size(263, 20)
        TextBox73.TabIndex = 71
        Label137.AutoSize = True
        Label137.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label137.Location = New System.Drawing.Point(208, 22)
        Label137.Name = "Label137"
        Label137.Size = New System.Drawing.Size(65, 16)
        Label137.TabIndex = 72
        Label136.AutoSize = True
        Label136.Location = New System.Drawing.Point(6, 171)
        Label136.Name = "Label136"
        Label136.Size = New System.Drawing.Size(209, 13)
        Label136.TabIndex = 74
        ComboBox13.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboBox13.FormattingEnabled = True
        ComboBox13.Items.AddRange(New Object() {"None (Default)", "Rx Number", "Drug Name", "NDC Number", "Intake Times"})
        ComboBox13.Location = New System.Drawing.Point(221, 168)
        ComboBox13.Name = "ComboBox13"
        ComboBox13.Size = New System.Drawing.Size(124, 21)
        ComboBox13.TabIndex = 73
        CheckBox70.AutoSize = True
        CheckBox70.Location = New System.Drawing.Point(12, 201)
        CheckBox70.Name = "CheckBox70"
        CheckBox70.Size = New System.Drawing.Size(200, 17)
        CheckBox70.TabIndex = 75
        CheckBox70.Text = "Split Each Month on a different Page"
        CheckBox70.UseVisualStyleBackColor = True
        Med_Formatting.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Med_Formatting.FormattingEnabled = True
        Med_Formatting.Items.AddRange(New Object() {"Default", "Optimized", "As Received", "All UpperCase", "All LowerCase"})
        Med_Formatting.Location = New System.Drawing.Point(954, 231)
        Med_Formatting.Name = "Med_Formatting"
        Med_Formatting.Size = New System.Drawing.Size(154, 21)
        Med_Formatting.TabIndex = 101
        Label104.AutoSize = True
        Label104.BackColor = System.Drawing.Color.Transparent
        Label104.Font = New System.Drawing.Font("Arial Narrow", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label104.ForeColor = System.Drawing.SystemColors.Window
        Label104.Location = New System.Drawing.Point(961, 205)
        Label104.Name = "Label104"
        Label104.Size = New System.Drawing.Size(105, 20)
        Label104.TabIndex = 102
        Label104.Text = "Reporting Caps"
        MOR_Block_Size_Lbl.AutoSize = True
        MOR_Block_Size_Lbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        MOR_Block_Size_Lbl.Location = New System.Drawing.Point(52, 159)
        MOR_Block_Size_Lbl.Name = "MOR_Block_Size_Lbl"
        MOR_Block_Size_Lbl.Size = New System.Drawing.Size(99, 15)
        MOR_Block_Size_Lbl.TabIndex = 70
        MOR_Block_Size_Lbl.Text = "Date Blocks Size"
        MOR_Block_Size.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        MOR_Block_Size.ForeColor = System.Drawing.Color.Black
        MOR_Block_Size.Location = New System.Drawing.Point(12, 155)
        MOR_Block_Size.Maximum = New Decimal(New Integer() {35, 0, 0, 0})
        MOR_Block_Size.Minimum = New Decimal(New Integer() {15, 0, 0, 0})
        MOR_Block_Size.Name = "MOR_Block_Size"
        MOR_Block_Size.Size = New System.Drawing.Size(38, 21)
        MOR_Block_Size.TabIndex = 69
        MOR_Block_Size.Value = New Decimal(New Integer() {20, 0, 0, 0})
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(39, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1147, 575)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label104)
        Me.Controls.Add(Me.Med_Formatting)
        Me.Controls.Add(Me.Video_Reporting)
        Me.Controls.Add(Me.Dflt_Config_Lbl)
        Me.Controls.Add(Me.Config_List)
        Me.Controls.Add(Me.Save_Btn)
        Me.Controls.Add(Me.Label126)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Why_OK_Not_Enabled)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Zentaza-USA Reporting Configuration"
        Me.TabPage11.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.TabPage12.ResumeLayout(False)
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        Me.TabPage13.ResumeLayout(False)
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox25.PerformLayout()
        Me.TabPage14.ResumeLayout(False)
        Me.TabPage14.PerformLayout()
        Me.TabPage15.ResumeLayout(False)
        Me.TabPage15.PerformLayout()
        Me.TabPage16.ResumeLayout(False)
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox26.PerformLayout()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox27.ResumeLayout(False)
        Me.GroupBox27.PerformLayout()
        Me.TabPage17.ResumeLayout(False)
        Me.GroupBox28.ResumeLayout(False)
        Me.GroupBox28.PerformLayout()
        Me.TabPage10.ResumeLayout(False)
        Me.TabPage10.PerformLayout()
        CType(Me.Video_MAR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl3.ResumeLayout(False)
        Me.TabPage25.ResumeLayout(False)
        Me.GroupBox37.ResumeLayout(False)
        Me.GroupBox37.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.QM_MAR_Intake_times_Empty, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox41.ResumeLayout(False)
        Me.GroupBox41.PerformLayout()
        Me.TabPage97.ResumeLayout(False)
        Me.GroupBox45.ResumeLayout(False)
        Me.GroupBox45.PerformLayout()
        CType(Me.QM_MAR_Treating_Doctor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QM_MAR_Pharm_Adress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QM_MAR_Patient_Gender, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QM_MAR_Facility_Info, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QM_MAr_PAtient_Adress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QM_MAR_Patient_birth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QM_MAR_Patient_Photo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage98.ResumeLayout(False)
        Me.GroupBox32.ResumeLayout(False)
        Me.GroupBox32.PerformLayout()
        Me.GroupBox_MAR_NIBP.ResumeLayout(False)
        Me.GroupBox_MAR_NIBP.PerformLayout()
        CType(Me.QM_MAR_Repeat_Date_Block, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QM_MAR_MEd_Qty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QM_MAR_Brand, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QM_MAR_Start_END_Dates, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QM_MAR_Prescriber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QM_MAR_Side_Effects, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QM_MAR_Nb_USed_Boxes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QM_MAR_Instr_ASIS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QM_MAR_Drug_Desc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QM_MAR_Text_Unused_Box, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QM_MAR_Empty_Sections, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QM_MAR_All_Meds, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage96.ResumeLayout(False)
        Me.GroupBox30.ResumeLayout(False)
        Me.GroupBox30.PerformLayout()
        Me.Tab_MAR_Grouping.ResumeLayout(False)
        Me.MAR_PRN_Grouping_Tab.ResumeLayout(False)
        Me.MAR_PRN_Grouping_Tab.PerformLayout()
        Me.TabPage24.ResumeLayout(False)
        Me.TabPage24.PerformLayout()
        Me.NB_Grouping.ResumeLayout(False)
        Me.NB_Grouping.PerformLayout()
        CType(Me.MAR_Seq_Oth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MAR_Seq_Trt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MAR_Seq_PRN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MAR_Seq_Meds, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage20.ResumeLayout(False)
        Me.TabPage20.PerformLayout()
        CType(Me.MAR_Top2_Text, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MAR_Top_Text, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage21.ResumeLayout(False)
        Me.TabPage21.PerformLayout()
        CType(Me.MAR_Sig_Text, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage22.ResumeLayout(False)
        Me.TabPage22.PerformLayout()
        CType(Me.QM_MAR_Allergies_Usage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MAR_Tabpage.ResumeLayout(False)
        Me.MAR_Tabpage.PerformLayout()
        CType(Me.MAR_Bot_Text, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage41.ResumeLayout(False)
        Me.TabPage41.PerformLayout()
        CType(Me.MAR_Final_ImageHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Final_Txt_Cnt3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Final_Txt_Cnt2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Final_Txt_Cnt1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage31.ResumeLayout(False)
        Me.TabPage31.PerformLayout()
        CType(Me.Video_CDR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CDR_Box_Height, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CDR_Nb_Box, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage39.ResumeLayout(False)
        Me.TabPage39.PerformLayout()
        Me.TabControl8.ResumeLayout(False)
        Me.TabPage50.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.TabPage94.ResumeLayout(False)
        Me.GroupBox53.ResumeLayout(False)
        Me.GroupBox53.PerformLayout()
        CType(Me.QM_MOR_Treating_Doctor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QM_MOR_Pharmacy_Adress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QM_MOR_Facility, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QM_MOR_PAtient_Birth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QM_MOR_Patient_Photo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage95.ResumeLayout(False)
        Me.GroupBox54.ResumeLayout(False)
        Me.GroupBox54.PerformLayout()
        Me.GroupBox_MOR_NIBP.ResumeLayout(False)
        Me.GroupBox_MOR_NIBP.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.MOR_Med_Date_Block_Qty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MOR_Int_Time_Date_Block_Qty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QM_MOR_Start_END_Dates, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QM_MOR_Prescriber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QM_MOR_Side_Effects, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QM_MOR_Instr_ASIS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QM_MOR_Drug_Desc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QM_MOR_ALL_Meds, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage92.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.Tab_MOR_Grouping.ResumeLayout(False)
        Me.MOR_PRN_Grouping_Tab.ResumeLayout(False)
        Me.MOR_PRN_Grouping_Tab.PerformLayout()
        Me.TabPage44.ResumeLayout(False)
        Me.TabPage44.PerformLayout()
        Me.MOR_Nb_Grouping.ResumeLayout(False)
        Me.MOR_Nb_Grouping.PerformLayout()
        Me.TabPage49.ResumeLayout(False)
        Me.TabPage49.PerformLayout()
        CType(Me.MOR_Top2_Text, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MOR_Top_Text, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage51.ResumeLayout(False)
        Me.TabPage51.PerformLayout()
        CType(Me.MOR_Sig_Text, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage64.ResumeLayout(False)
        Me.TabPage64.PerformLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage83.ResumeLayout(False)
        Me.TabPage83.PerformLayout()
        CType(Me.MOR_Bot_Text, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage88.ResumeLayout(False)
        Me.TabPage88.PerformLayout()
        CType(Me.MOR_Final_ImageHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MOR_Final_Cnt3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MOR_Final_Cnt2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MOR_Final_Cnt1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabControl11.ResumeLayout(False)
        Me.TabPage61.ResumeLayout(False)
        Me.TabPage61.PerformLayout()
        CType(Me.MDC_In_Fields, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MDC_Avail_Fields, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage62.ResumeLayout(False)
        Me.TabPage62.PerformLayout()
        CType(Me.MDC_Top_Text, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage63.ResumeLayout(False)
        Me.TabPage63.PerformLayout()
        CType(Me.MDC_Bot_Text, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabControl4.ResumeLayout(False)
        Me.TabPage54.ResumeLayout(False)
        Me.TabPage54.PerformLayout()
        CType(Me.QM_MVR_ALL_Meds, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage52.ResumeLayout(False)
        Me.TabPage52.PerformLayout()
        CType(Me.MVR_TOP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage53.ResumeLayout(False)
        Me.TabPage53.PerformLayout()
        CType(Me.MVR_BOT_Text, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage28.ResumeLayout(False)
        Me.TabPage28.PerformLayout()
        Me.TabControl6.ResumeLayout(False)
        Me.TabPage43.ResumeLayout(False)
        Me.TabPage43.PerformLayout()
        CType(Me.POS_Top, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage47.ResumeLayout(False)
        Me.TabPage47.PerformLayout()
        CType(Me.Pos_Bot_Text, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage93.ResumeLayout(False)
        Me.TabPage93.PerformLayout()
        CType(Me.QM_POS_Allergies, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QM_POS_Gender, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QM_POS_Patient_Photo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QM_POS_Facility, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QM_POS_Birth_Date, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QM_POS_Patient_Adress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.QM_POS_Split_Presc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QM_POS_Instr_ASIS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QM_POS_Refills, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QM_POS_Rx_TYpe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox51.ResumeLayout(False)
        Me.GroupBox51.PerformLayout()
        CType(Me.QM_POS_Presc_Qty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QM_POS_Disp_Qty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QM_POS_NDC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QM_POS_All_Meds, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QM_POS_Side_Effects, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage27.ResumeLayout(False)
        Me.TabPage27.PerformLayout()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage30.ResumeLayout(False)
        Me.TabPage30.PerformLayout()
        CType(Me.POC_Top, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage42.ResumeLayout(False)
        Me.TabPage42.PerformLayout()
        CType(Me.POC_Bot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage48.ResumeLayout(False)
        Me.TabPage48.PerformLayout()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage99.ResumeLayout(False)
        Me.TabPage99.PerformLayout()
        CType(Me.QM_Poc_Split_Presc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.TabControl12.ResumeLayout(False)
        Me.TabPage84.ResumeLayout(False)
        Me.TabPage84.PerformLayout()
        Me.TabPage85.ResumeLayout(False)
        Me.TabPage85.PerformLayout()
        CType(Me.PRN_Med_Sheet_Top_Text, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage86.ResumeLayout(False)
        Me.TabPage86.PerformLayout()
        CType(Me.PRN_Med_Sheet_Bot_Text, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage87.ResumeLayout(False)
        Me.TabPage87.PerformLayout()
        CType(Me.PRN_Med_Sheet_Cols, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabControl9.ResumeLayout(False)
        Me.TabPage55.ResumeLayout(False)
        Me.TabPage55.PerformLayout()
        CType(Me.QM_Profile_Grouping, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage19.ResumeLayout(False)
        Me.TabPage19.PerformLayout()
        Me.TabPage56.ResumeLayout(False)
        Me.TabPage56.PerformLayout()
        CType(Me.Profile_Top_Text, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage57.ResumeLayout(False)
        Me.TabPage57.PerformLayout()
        CType(Me.Profile_Bot_Text, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.Video_RxList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl10.ResumeLayout(False)
        Me.TabPage58.ResumeLayout(False)
        Me.TabPage58.PerformLayout()
        CType(Me.QM_RxList_Grouping, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QM_RXlist_Pharm_Adress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QM_Rxlist_Gender, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QM_Rxlist_Facility, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QM_Rxlist_Patient_Adress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QM_Rxlist_Birth_Date, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QM_RXList_Patient_Photo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage26.ResumeLayout(False)
        Me.TabPage26.PerformLayout()
        CType(Me.RxList_In_Fields, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RxList_Avail_Fields, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage59.ResumeLayout(False)
        Me.TabPage59.PerformLayout()
        CType(Me.RXList_Top_Text, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenu_MetaData.ResumeLayout(False)
        Me.TabPage60.ResumeLayout(False)
        Me.TabPage60.PerformLayout()
        CType(Me.RxList_Bot_Text, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage18.ResumeLayout(False)
        Me.TabPage18.PerformLayout()
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage9.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        Me.TabControl17.ResumeLayout(False)
        Me.TabPage89.ResumeLayout(False)
        Me.TabPage89.PerformLayout()
        Me.TabPage90.ResumeLayout(False)
        Me.TabPage90.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.HDR2_Top_Text, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage91.ResumeLayout(False)
        Me.TabPage91.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.HDR2_Bot_Text, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage34.ResumeLayout(False)
        Me.TabPage34.PerformLayout()
        Me.TabPage45.ResumeLayout(False)
        Me.TabPage45.PerformLayout()
        CType(Me.Video_QOH, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl5.ResumeLayout(False)
        Me.TabPage100.ResumeLayout(False)
        Me.TabPage100.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.TabPage101.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox30, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage46.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.TabPage106.ResumeLayout(False)
        Me.TabPage106.PerformLayout()
        CType(Me.QOH_TOP_TEXT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage109.ResumeLayout(False)
        Me.TabPage109.PerformLayout()
        CType(Me.QOH_BOT_TEXT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage29.ResumeLayout(False)
        Me.TabPage29.PerformLayout()
        Me.TabPage32.ResumeLayout(False)
        Me.TabPage32.PerformLayout()
        Me.TabPage33.ResumeLayout(False)
        Me.TabPage33.PerformLayout()
        Me.TabPage35.ResumeLayout(False)
        Me.TabPage35.PerformLayout()
        Me.TabPage36.ResumeLayout(False)
        Me.TabPage36.PerformLayout()
        Me.TabPage37.ResumeLayout(False)
        Me.TabPage37.PerformLayout()
        Me.TabPage38.ResumeLayout(False)
        Me.TabPage38.PerformLayout()
        Me.TabPage40.ResumeLayout(False)
        Me.TabPage40.PerformLayout()
        Me.TabPage23.ResumeLayout(False)
        Me.TabControl13.ResumeLayout(False)
        Me.TabPage65.ResumeLayout(False)
        Me.TabPage65.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage66.ResumeLayout(False)
        Me.TabPage66.PerformLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage67.ResumeLayout(False)
        Me.TabPage67.PerformLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage68.ResumeLayout(False)
        Me.TabControl14.ResumeLayout(False)
        Me.TabPage69.ResumeLayout(False)
        Me.TabPage69.PerformLayout()
        Me.TabPage70.ResumeLayout(False)
        Me.TabPage70.PerformLayout()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage71.ResumeLayout(False)
        Me.TabPage71.PerformLayout()
        CType(Me.DataGridView5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage72.ResumeLayout(False)
        Me.TabControl15.ResumeLayout(False)
        Me.TabPage73.ResumeLayout(False)
        Me.TabPage73.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage74.ResumeLayout(False)
        Me.TabPage74.PerformLayout()
        Me.TabPage75.ResumeLayout(False)
        Me.TabPage75.PerformLayout()
        CType(Me.DataGridView6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage76.ResumeLayout(False)
        Me.TabPage76.PerformLayout()
        CType(Me.DataGridView7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage77.ResumeLayout(False)
        Me.TabControl16.ResumeLayout(False)
        Me.TabPage78.ResumeLayout(False)
        Me.TabPage78.PerformLayout()
        Me.TabPage79.ResumeLayout(False)
        Me.TabPage79.PerformLayout()
        CType(Me.DataGridView8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage80.ResumeLayout(False)
        Me.TabPage80.PerformLayout()
        CType(Me.DataGridView9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage81.ResumeLayout(False)
        Me.TabPage81.PerformLayout()
        Me.TabPage82.ResumeLayout(False)
        Me.TabPage82.PerformLayout()
        CType(Me.Why_OK_Not_Enabled, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Video_Reporting, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MOR_Block_Size, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
