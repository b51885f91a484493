Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: THE FOLLOWING PROCEDURE IS REQUIRED BY THE WINDOWS FORM DESIGNER
    'IT CAN BE MODIFIED USING THE WINDOWS FORM DESIGNER.  
    'DO NOT MODIFY IT USING THE CODE EDITOR.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart10()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.DoctorAddressToolStripMenuItem.Text = "Doctor Address"
        '
        'DoctorAddress2ToolStripMenuItem
        '
        Me.DoctorAddress2ToolStripMenuItem.Name = "DoctorAddress2ToolStripMenuItem"
        Me.DoctorAddress2ToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.DoctorAddress2ToolStripMenuItem.Text = "Doctor Address #2"
        '
        'DoctorCityToolStripMenuItem
        '
        Me.DoctorCityToolStripMenuItem.Name = "DoctorCityToolStripMenuItem"
        Me.DoctorCityToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.DoctorCityToolStripMenuItem.Text = "Doctor City"
        '
        'DrStateToolStripMenuItem
        '
        Me.DrStateToolStripMenuItem.Name = "DrStateToolStripMenuItem"
        Me.DrStateToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.DrStateToolStripMenuItem.Text = "Dr State"
        '
        'DrZipToolStripMenuItem
        '
        Me.DrZipToolStripMenuItem.Name = "DrZipToolStripMenuItem"
        Me.DrZipToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.DrZipToolStripMenuItem.Text = "Dr Zip"
        '
        'DrPhoneToolStripMenuItem
        '
        Me.DrPhoneToolStripMenuItem.Name = "DrPhoneToolStripMenuItem"
        Me.DrPhoneToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.DrPhoneToolStripMenuItem.Text = "Dr Phone"
        '
        'OtherPatientInfoToolStripMenuItem
        '
        Me.OtherPatientInfoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StartDateToolStripMenuItem, Me.FillDateToolStripMenuItem, Me.NbDaysToolStripMenuItem, Me.AMHOAToolStripMenuItem, Me.NoonHOAToolStripMenuItem, Me.EveningHOAToolStripMenuItem, Me.BedTimeHOAToolStripMenuItem, Me.PackExpiryToolStripMenuItem})
        Me.OtherPatientInfoToolStripMenuItem.Name = "OtherPatientInfoToolStripMenuItem"
        Me.OtherPatientInfoToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.OtherPatientInfoToolStripMenuItem.Text = "Dispensing Info"
        '
        'StartDateToolStripMenuItem
        '
        Me.StartDateToolStripMenuItem.Name = "StartDateToolStripMenuItem"
        Me.StartDateToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.StartDateToolStripMenuItem.Text = "Start Date"
        '
        'FillDateToolStripMenuItem
        '
        Me.FillDateToolStripMenuItem.Name = "FillDateToolStripMenuItem"
        Me.FillDateToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.FillDateToolStripMenuItem.Text = "Fill Date"
        '
        'NbDaysToolStripMenuItem
        '
        Me.NbDaysToolStripMenuItem.Name = "NbDaysToolStripMenuItem"
        Me.NbDaysToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.NbDaysToolStripMenuItem.Text = "Nb Days"
        '
        'AMHOAToolStripMenuItem
        '
        Me.AMHOAToolStripMenuItem.Name = "AMHOAToolStripMenuItem"
        Me.AMHOAToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.AMHOAToolStripMenuItem.Text = "Morning HOA"
        '
        'NoonHOAToolStripMenuItem
        '
        Me.NoonHOAToolStripMenuItem.Name = "NoonHOAToolStripMenuItem"
        Me.NoonHOAToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.NoonHOAToolStripMenuItem.Text = "Noon HOA"
        '
        'EveningHOAToolStripMenuItem
        '
        Me.EveningHOAToolStripMenuItem.Name = "EveningHOAToolStripMenuItem"
        Me.EveningHOAToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.EveningHOAToolStripMenuItem.Text = "Evening HOA"
        '
        'BedTimeHOAToolStripMenuItem
        '
        Me.BedTimeHOAToolStripMenuItem.Name = "BedTimeHOAToolStripMenuItem"
        Me.BedTimeHOAToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.BedTimeHOAToolStripMenuItem.Text = "BedTime HOA"
        '
        'PackExpiryToolStripMenuItem
        '
        Me.PackExpiryToolStripMenuItem.Name = "PackExpiryToolStripMenuItem"
        Me.PackExpiryToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.PackExpiryToolStripMenuItem.Text = "Pack Expiry"
        '
        'PharmacyInfoToolStripMenuItem
        '
        Me.PharmacyInfoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PharmNameToolStripMenuItem, Me.AddressToolStripMenuItem1, Me.Adress2ToolStripMenuItem, Me.CityToolStripMenuItem1, Me.StateToolStripMenuItem1, Me.ZipToolStripMenuItem1, Me.PhoneToolStripMenuItem1, Me.FaxToolStripMenuItem, Me.PharmacistToolStripMenuItem, Me.PharmacyDEAToolStripMenuItem})
        Me.PharmacyInfoToolStripMenuItem.Name = "PharmacyInfoToolStripMenuItem"
        Me.PharmacyInfoToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.PharmacyInfoToolStripMenuItem.Text = "Pharmacy Info"
        '
        'PharmNameToolStripMenuItem
        '
        Me.PharmNameToolStripMenuItem.Name = "PharmNameToolStripMenuItem"
        Me.PharmNameToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.PharmNameToolStripMenuItem.Text = "Pharmacy Name"
        '
        'AddressToolStripMenuItem1
        '
        Me.AddressToolStripMenuItem1.Name = "AddressToolStripMenuItem1"
        Me.AddressToolStripMenuItem1.Size = New System.Drawing.Size(162, 22)
        Me.AddressToolStripMenuItem1.Text = "Address"
        '
        'Adress2ToolStripMenuItem
        '
        Me.Adress2ToolStripMenuItem.Name = "Adress2ToolStripMenuItem"
        Me.Adress2ToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.Adress2ToolStripMenuItem.Text = "Adress #2"
        '
        'CityToolStripMenuItem1
        '
        Me.CityToolStripMenuItem1.Name = "CityToolStripMenuItem1"
        Me.CityToolStripMenuItem1.Size = New System.Drawing.Size(162, 22)
        Me.CityToolStripMenuItem1.Text = "City"
        '
        'StateToolStripMenuItem1
        '
        Me.StateToolStripMenuItem1.Name = "StateToolStripMenuItem1"
        Me.StateToolStripMenuItem1.Size = New System.Drawing.Size(162, 22)
        Me.StateToolStripMenuItem1.Text = "State"
        '
        'ZipToolStripMenuItem1
        '
        Me.ZipToolStripMenuItem1.Name = "ZipToolStripMenuItem1"
        Me.ZipToolStripMenuItem1.Size = New System.Drawing.Size(162, 22)
        Me.ZipToolStripMenuItem1.Text = "Zip"
        '
        'PhoneToolStripMenuItem1
        '
        Me.PhoneToolStripMenuItem1.Name = "PhoneToolStripMenuItem1"
        Me.PhoneToolStripMenuItem1.Size = New System.Drawing.Size(162, 22)
        Me.PhoneToolStripMenuItem1.Text = "Phone"
        '
        'FaxToolStripMenuItem
        '
        Me.FaxToolStripMenuItem.Name = "FaxToolStripMenuItem"
        Me.FaxToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.FaxToolStripMenuItem.Text = "Fax"
        '
        'PharmacistToolStripMenuItem
        '
        Me.PharmacistToolStripMenuItem.Name = "PharmacistToolStripMenuItem"
        Me.PharmacistToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.PharmacistToolStripMenuItem.Text = "Pharmacist"
        '
        'PharmacyDEAToolStripMenuItem
        '
        Me.PharmacyDEAToolStripMenuItem.Name = "PharmacyDEAToolStripMenuItem"
        Me.PharmacyDEAToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.PharmacyDEAToolStripMenuItem.Text = "Pharmacy DEA #"
        '
        'RXList_Top_Image_Clear
        '
        Me.RXList_Top_Image_Clear.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.RXList_Top_Image_Clear.Location = New System.Drawing.Point(621, 22)
        Me.RXList_Top_Image_Clear.Name = "RXList_Top_Image_Clear"
        Me.RXList_Top_Image_Clear.Size = New System.Drawing.Size(66, 23)
        Me.RXList_Top_Image_Clear.TabIndex = 25
        Me.RXList_Top_Image_Clear.Text = "Clear"
        Me.RXList_Top_Image_Clear.UseVisualStyleBackColor = False
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Location = New System.Drawing.Point(6, 25)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(48, 15)
        Me.Label107.TabIndex = 72
        Me.Label107.Text = "Image :"
        '
        'RXList_Top_Image
        '
        Me.RXList_Top_Image.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.RXList_Top_Image.Enabled = False
        Me.RXList_Top_Image.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RXList_Top_Image.ForeColor = System.Drawing.Color.BlanchedAlmond
        Me.RXList_Top_Image.Location = New System.Drawing.Point(56, 22)
        Me.RXList_Top_Image.Name = "RXList_Top_Image"
        Me.RXList_Top_Image.Size = New System.Drawing.Size(525, 21)
        Me.RXList_Top_Image.TabIndex = 71
        '
        'RxList_Top_Image_Choose
        '
        Me.RxList_Top_Image_Choose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.RxList_Top_Image_Choose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RxList_Top_Image_Choose.Location = New System.Drawing.Point(586, 22)
        Me.RxList_Top_Image_Choose.Name = "RxList_Top_Image_Choose"
        Me.RxList_Top_Image_Choose.Size = New System.Drawing.Size(29, 23)
        Me.RxList_Top_Image_Choose.TabIndex = 73
        Me.RxList_Top_Image_Choose.TabStop = False
        Me.RxList_Top_Image_Choose.Text = "..."
        Me.RxList_Top_Image_Choose.UseVisualStyleBackColor = False
        '
        'TabPage60
        '
        Me.TabPage60.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage60.Controls.Add(Me.Rxlist_Bot_Font_Choose)
        Me.TabPage60.Controls.Add(Me.RxList_Bot_Text)
        Me.TabPage60.Controls.Add(Me.Rxlist_Bot_Image_Clear)
        Me.TabPage60.Controls.Add(Me.Label108)
        Me.TabPage60.Controls.Add(Me.Rxlist_Bot_Image)
        Me.TabPage60.Controls.Add(Me.Rxlist_Bot_Image_Choose)
        Me.TabPage60.Location = New System.Drawing.Point(4, 24)
        Me.TabPage60.Name = "TabPage60"
        Me.TabPage60.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage60.Size = New System.Drawing.Size(762, 313)
        Me.TabPage60.TabIndex = 4
        Me.TabPage60.Text = "Bottom Section"
        '
        'Rxlist_Bot_Font_Choose
        '
        Me.Rxlist_Bot_Font_Choose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Rxlist_Bot_Font_Choose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Rxlist_Bot_Font_Choose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rxlist_Bot_Font_Choose.Location = New System.Drawing.Point(702, 65)
        Me.Rxlist_Bot_Font_Choose.Margin = New System.Windows.Forms.Padding(0)
        Me.Rxlist_Bot_Font_Choose.Name = "Rxlist_Bot_Font_Choose"
        Me.Rxlist_Bot_Font_Choose.Size = New System.Drawing.Size(40, 25)
        Me.Rxlist_Bot_Font_Choose.TabIndex = 91
        Me.Rxlist_Bot_Font_Choose.TabStop = False
        Me.Rxlist_Bot_Font_Choose.Text = "Aa"
        Me.Rxlist_Bot_Font_Choose.UseVisualStyleBackColor = False
        '
        'RxList_Bot_Text
        '
        Me.RxList_Bot_Text.AllowUserToResizeColumns = False
        Me.RxList_Bot_Text.AllowUserToResizeRows = False
        Me.RxList_Bot_Text.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.RxList_Bot_Text.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn11})
        Me.RxList_Bot_Text.Location = New System.Drawing.Point(8, 53)
        Me.RxList_Bot_Text.Name = "RxList_Bot_Text"
        Me.RxList_Bot_Text.Size = New System.Drawing.Size(678, 223)
        Me.RxList_Bot_Text.TabIndex = 84
        Me.ToolTip1.SetToolTip(Me.RxList_Bot_Text, "Right-Click the mouse to get a list of Fields that will use Patient or Pharmacy i" & _
        "nformation in the Text")
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn11.HeaderText = "Report Line"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn11.ToolTipText = "Right-Click the mouse to get a list of Fields that will use Patient or Pharmacy i" & _
    "nformation in the Text"
        '
        'Rxlist_Bot_Image_Clear
        '
        Me.Rxlist_Bot_Image_Clear.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Rxlist_Bot_Image_Clear.Location = New System.Drawing.Point(621, 22)
        Me.Rxlist_Bot_Image_Clear.Name = "Rxlist_Bot_Image_Clear"
        Me.Rxlist_Bot_Image_Clear.Size = New System.Drawing.Size(66, 23)
        Me.Rxlist_Bot_Image_Clear.TabIndex = 74
        Me.Rxlist_Bot_Image_Clear.Text = "Clear"
        Me.Rxlist_Bot_Image_Clear.UseVisualStyleBackColor = False
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Location = New System.Drawing.Point(6, 25)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(48, 15)
        Me.Label108.TabIndex = 82
        Me.Label108.Text = "Image :"
        '
        'Rxlist_Bot_Image
        '
        Me.Rxlist_Bot_Image.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Rxlist_Bot_Image.Enabled = False
        Me.Rxlist_Bot_Image.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rxlist_Bot_Image.ForeColor = System.Drawing.Color.BlanchedAlmond
        Me.Rxlist_Bot_Image.Location = New System.Drawing.Point(56, 22)
        Me.Rxlist_Bot_Image.Name = "Rxlist_Bot_Image"
        Me.Rxlist_Bot_Image.Size = New System.Drawing.Size(525, 21)
        Me.Rxlist_Bot_Image.TabIndex = 81
        '
        'Rxlist_Bot_Image_Choose
        '
        Me.Rxlist_Bot_Image_Choose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Rxlist_Bot_Image_Choose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rxlist_Bot_Image_Choose.Location = New System.Drawing.Point(586, 22)
        Me.Rxlist_Bot_Image_Choose.Name = "Rxlist_Bot_Image_Choose"
        Me.Rxlist_Bot_Image_Choose.Size = New System.Drawing.Size(29, 23)
        Me.Rxlist_Bot_Image_Choose.TabIndex = 83
        Me.Rxlist_Bot_Image_Choose.TabStop = False
        Me.Rxlist_Bot_Image_Choose.Text = "..."
        Me.Rxlist_Bot_Image_Choose.UseVisualStyleBackColor = False
        '
        'RxLIst_Preview_Button
        '
        Me.RxLIst_Preview_Button.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.RxLIst_Preview_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RxLIst_Preview_Button.Location = New System.Drawing.Point(605, 22)
        Me.RxLIst_Preview_Button.Name = "RxLIst_Preview_Button"
        Me.RxLIst_Preview_Button.Size = New System.Drawing.Size(94, 23)
        Me.RxLIst_Preview_Button.TabIndex = 81
        Me.RxLIst_Preview_Button.Text = "Show Preview"
        Me.RxLIst_Preview_Button.UseVisualStyleBackColor = False
        '
        'TabPage18
        '
        Me.TabPage18.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage18.Controls.Add(Me.Label15)
        Me.TabPage18.Controls.Add(Me.SNList_Pack_Expiry)
        Me.TabPage18.Controls.Add(Me.SNList_Date_Filled)
        Me.TabPage18.Controls.Add(Me.SNList_Presc)
        Me.TabPage18.Controls.Add(Me.SN_List_Automatic)
        Me.TabPage18.Location = New System.Drawing.Point(134, 4)
        Me.TabPage18.Name = "TabPage18"
        Me.TabPage18.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage18.Size = New System.Drawing.Size(783, 512)
        Me.TabPage18.TabIndex = 20
        Me.TabPage18.Text = " Serial List"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(12, 14)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(117, 20)
        Me.Label15.TabIndex = 91
        Me.Label15.Text = "Serial List Report"
        '
        'SNList_Pack_Expiry
        '
        Me.SNList_Pack_Expiry.AutoSize = True
        Me.SNList_Pack_Expiry.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.SNList_Pack_Expiry.Location = New System.Drawing.Point(16, 145)
        Me.SNList_Pack_Expiry.Name = "SNList_Pack_Expiry"
        Me.SNList_Pack_Expiry.Size = New System.Drawing.Size(146, 19)
        Me.SNList_Pack_Expiry.TabIndex = 46
        Me.SNList_Pack_Expiry.Text = "Print Pack Expiry Date"
        Me.SNList_Pack_Expiry.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.SNList_Pack_Expiry.UseVisualStyleBackColor = True
        '
        'SNList_Date_Filled
        '
        Me.SNList_Date_Filled.AutoSize = True
        Me.SNList_Date_Filled.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.SNList_Date_Filled.Location = New System.Drawing.Point(17, 120)
        Me.SNList_Date_Filled.Name = "SNList_Date_Filled"
        Me.SNList_Date_Filled.Size = New System.Drawing.Size(99, 19)
        Me.SNList_Date_Filled.TabIndex = 45
        Me.SNList_Date_Filled.Text = "Print Fill Date"
        Me.SNList_Date_Filled.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.SNList_Date_Filled.UseVisualStyleBackColor = True
        '
        'SNList_Presc
        '
        Me.SNList_Presc.AutoSize = True
        Me.SNList_Presc.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.SNList_Presc.Location = New System.Drawing.Point(17, 95)
        Me.SNList_Presc.Name = "SNList_Presc"
        Me.SNList_Presc.Size = New System.Drawing.Size(131, 19)
        Me.SNList_Presc.TabIndex = 44
        Me.SNList_Presc.Text = "Print Patient Doctor"
        Me.SNList_Presc.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.SNList_Presc.UseVisualStyleBackColor = True
        '
        'SN_List_Automatic
        '
        Me.SN_List_Automatic.AutoSize = True
        Me.SN_List_Automatic.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.SN_List_Automatic.Location = New System.Drawing.Point(17, 68)
        Me.SN_List_Automatic.Name = "SN_List_Automatic"
        Me.SN_List_Automatic.Size = New System.Drawing.Size(193, 19)
        Me.SN_List_Automatic.TabIndex = 19
        Me.SN_List_Automatic.Text = "Automatically Print after Labels"
        Me.SN_List_Automatic.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.SN_List_Automatic.UseVisualStyleBackColor = True
        '
        'TabPage9
        '
        Me.TabPage9.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage9.Controls.Add(Me.Label14)
        Me.TabPage9.Controls.Add(Me.SCR_CA1)
        Me.TabPage9.Location = New System.Drawing.Point(134, 4)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(783, 512)
        Me.TabPage9.TabIndex = 19
        Me.TabPage9.Text = " State"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(12, 14)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(149, 20)
        Me.Label14.TabIndex = 90
        Me.Label14.Text = "California State Report"
        '
        'SCR_CA1
        '
        Me.SCR_CA1.AutoSize = True
        Me.SCR_CA1.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.SCR_CA1.Location = New System.Drawing.Point(17, 68)
        Me.SCR_CA1.Name = "SCR_CA1"
        Me.SCR_CA1.Size = New System.Drawing.Size(341, 19)
        Me.SCR_CA1.TabIndex = 18
        Me.SCR_CA1.Text = "CALIFORNIA : Automatically Print Drug Report after Labels"
        Me.SCR_CA1.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.SCR_CA1.UseVisualStyleBackColor = True
        '
        'TabPage8
        '
        Me.TabPage8.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage8.Controls.Add(Me.Label13)
        Me.TabPage8.Controls.Add(Me.TabControl17)
        Me.TabPage8.Location = New System.Drawing.Point(134, 4)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(783, 512)
        Me.TabPage8.TabIndex = 18
        Me.TabPage8.Text = " 2nd Header"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(12, 14)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(124, 20)
        Me.Label13.TabIndex = 90
        Me.Label13.Text = "2nd Header Report"
        '
        'TabControl17
        '
        Me.TabControl17.Controls.Add(Me.TabPage89)
        Me.TabControl17.Controls.Add(Me.TabPage90)
        Me.TabControl17.Controls.Add(Me.TabPage91)
        Me.TabControl17.Location = New System.Drawing.Point(5, 51)
        Me.TabControl17.Name = "TabControl17"
        Me.TabControl17.SelectedIndex = 0
        Me.TabControl17.Size = New System.Drawing.Size(770, 382)
        Me.TabControl17.TabIndex = 81
        '
        'TabPage89
        '
        Me.TabPage89.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage89.Controls.Add(Me.Hdr_2_Auomatic)
        Me.TabPage89.Controls.Add(Me.Hdr_2_Copies)
        Me.TabPage89.Controls.Add(Me.Label192)
        Me.TabPage89.Location = New System.Drawing.Point(4, 24)
        Me.TabPage89.Name = "TabPage89"
        Me.TabPage89.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage89.Size = New System.Drawing.Size(762, 354)
        Me.TabPage89.TabIndex = 5
        Me.TabPage89.Text = "Report Options"
        '
        'Hdr_2_Auomatic
        '
        Me.Hdr_2_Auomatic.AutoSize = True
        Me.Hdr_2_Auomatic.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.Hdr_2_Auomatic.Location = New System.Drawing.Point(17, 18)
        Me.Hdr_2_Auomatic.Name = "Hdr_2_Auomatic"
        Me.Hdr_2_Auomatic.Size = New System.Drawing.Size(193, 19)
        Me.Hdr_2_Auomatic.TabIndex = 75
        Me.Hdr_2_Auomatic.Text = "Automatically Print after Labels"
        Me.Hdr_2_Auomatic.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Hdr_2_Auomatic.UseVisualStyleBackColor = True
        '
        'Hdr_2_Copies
        '
        Me.Hdr_2_Copies.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Hdr_2_Copies.FormattingEnabled = True
        Me.Hdr_2_Copies.Items.AddRange(New Object() {"Exact Replica of Header", "Replica condensed on single page", "Replica on single page Split by Patient", "Single Page Split by Patient and STD/PRN"})
        Me.Hdr_2_Copies.Location = New System.Drawing.Point(167, 47)
        Me.Hdr_2_Copies.Name = "Hdr_2_Copies"
        Me.Hdr_2_Copies.Size = New System.Drawing.Size(315, 23)
        Me.Hdr_2_Copies.TabIndex = 13
        '
        'Label192
        '
        Me.Label192.AutoSize = True
        Me.Label192.Location = New System.Drawing.Point(17, 50)
        Me.Label192.Name = "Label192"
        Me.Label192.Size = New System.Drawing.Size(144, 15)
        Me.Label192.TabIndex = 14
        Me.Label192.Text = "Header 2nd Copy Format"
        '
        'TabPage90
        '
        Me.TabPage90.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage90.Controls.Add(Me.GroupBox1)
        Me.TabPage90.Controls.Add(Me.HDR2_Top_Font)
        Me.TabPage90.Controls.Add(Me.HDR2_Top_Text)
        Me.TabPage90.Controls.Add(Me.Hdr2_Top_Clear)
        Me.TabPage90.Controls.Add(Me.Label252)
        Me.TabPage90.Controls.Add(Me.HDR2_Top_Image)
        Me.TabPage90.Controls.Add(Me.HDR2_Top_Choose)
        Me.TabPage90.Location = New System.Drawing.Point(4, 24)
        Me.TabPage90.Name = "TabPage90"
        Me.TabPage90.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage90.Size = New System.Drawing.Size(762, 354)
        Me.TabPage90.TabIndex = 0
        Me.TabPage90.Text = "Top Section"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.HDR2_Top_Section)
        Me.GroupBox1.Controls.Add(Me.HDR2_Top_Page)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 291)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(336, 48)
        Me.GroupBox1.TabIndex = 96
        Me.GroupBox1.TabStop = False
        '
        'HDR2_Top_Section
        '
        Me.HDR2_Top_Section.AutoSize = True
        Me.HDR2_Top_Section.Location = New System.Drawing.Point(167, 19)
        Me.HDR2_Top_Section.Name = "HDR2_Top_Section"
        Me.HDR2_Top_Section.Size = New System.Drawing.Size(163, 19)
        Me.HDR2_Top_Section.TabIndex = 95
        Me.HDR2_Top_Section.TabStop = True
        Me.HDR2_Top_Section.Text = "Print before every Header"
        Me.HDR2_Top_Section.UseVisualStyleBackColor = True
        '
        'HDR2_Top_Page
        '
        Me.HDR2_Top_Page.AutoSize = True
        Me.HDR2_Top_Page.Location = New System.Drawing.Point(19, 19)
        Me.HDR2_Top_Page.Name = "HDR2_Top_Page"
        Me.HDR2_Top_Page.Size = New System.Drawing.Size(133, 19)
        Me.HDR2_Top_Page.TabIndex = 94
        Me.HDR2_Top_Page.TabStop = True
        Me.HDR2_Top_Page.Text = "Print once per Page"
        Me.HDR2_Top_Page.UseVisualStyleBackColor = True
        '
        'HDR2_Top_Font
        '
        Me.HDR2_Top_Font.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.HDR2_Top_Font.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.HDR2_Top_Font.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HDR2_Top_Font.Location = New System.Drawing.Point(702, 65)
        Me.HDR2_Top_Font.Margin = New System.Windows.Forms.Padding(0)
        Me.HDR2_Top_Font.Name = "HDR2_Top_Font"
        Me.HDR2_Top_Font.Size = New System.Drawing.Size(40, 25)
        Me.HDR2_Top_Font.TabIndex = 93
        Me.HDR2_Top_Font.TabStop = False
        Me.HDR2_Top_Font.Text = "Aa"
        Me.HDR2_Top_Font.UseVisualStyleBackColor = False
        '
        'HDR2_Top_Text
        '
        Me.HDR2_Top_Text.AllowUserToResizeColumns = False
        Me.HDR2_Top_Text.AllowUserToResizeRows = False
        Me.HDR2_Top_Text.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.HDR2_Top_Text.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn33})
        Me.HDR2_Top_Text.Location = New System.Drawing.Point(8, 53)
        Me.HDR2_Top_Text.Name = "HDR2_Top_Text"
        Me.HDR2_Top_Text.Size = New System.Drawing.Size(678, 223)
        Me.HDR2_Top_Text.TabIndex = 75
        '
        'DataGridViewTextBoxColumn33
        '
        Me.DataGridViewTextBoxColumn33.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn33.HeaderText = "Report Line"
        Me.DataGridViewTextBoxColumn33.Name = "DataGridViewTextBoxColumn33"
        Me.DataGridViewTextBoxColumn33.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn33.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Hdr2_Top_Clear
        '
        Me.Hdr2_Top_Clear.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Hdr2_Top_Clear.Location = New System.Drawing.Point(621, 22)
        Me.Hdr2_Top_Clear.Name = "Hdr2_Top_Clear"
        Me.Hdr2_Top_Clear.Size = New System.Drawing.Size(66, 23)
        Me.Hdr2_Top_Clear.TabIndex = 25
        Me.Hdr2_Top_Clear.Text = "Clear"
        Me.Hdr2_Top_Clear.UseVisualStyleBackColor = False
        '
        'Label252
        '
        Me.Label252.AutoSize = True
        Me.Label252.Location = New System.Drawing.Point(6, 25)
        Me.Label252.Name = "Label252"
        Me.Label252.Size = New System.Drawing.Size(48, 15)
        Me.Label252.TabIndex = 72
        Me.Label252.Text = "Image :"
        '
        'HDR2_Top_Image
        '
        Me.HDR2_Top_Image.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.HDR2_Top_Image.Enabled = False
        Me.HDR2_Top_Image.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HDR2_Top_Image.ForeColor = System.Drawing.Color.BlanchedAlmond
        Me.HDR2_Top_Image.Location = New System.Drawing.Point(56, 22)
        Me.HDR2_Top_Image.Name = "HDR2_Top_Image"
        Me.HDR2_Top_Image.Size = New System.Drawing.Size(525, 21)
        Me.HDR2_Top_Image.TabIndex = 71
        '
        'HDR2_Top_Choose
        '
        Me.HDR2_Top_Choose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.HDR2_Top_Choose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HDR2_Top_Choose.Location = New System.Drawing.Point(586, 22)
        Me.HDR2_Top_Choose.Name = "HDR2_Top_Choose"
        Me.HDR2_Top_Choose.Size = New System.Drawing.Size(29, 23)
        Me.HDR2_Top_Choose.TabIndex = 73
        Me.HDR2_Top_Choose.TabStop = False
        Me.HDR2_Top_Choose.Text = "..."
        Me.HDR2_Top_Choose.UseVisualStyleBackColor = False
        '
        'TabPage91
        '
        Me.TabPage91.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage91.Controls.Add(Me.GroupBox2)
        Me.TabPage91.Controls.Add(Me.HDR2_Bot_Font)
        Me.TabPage91.Controls.Add(Me.HDR2_Bot_Text)
        Me.TabPage91.Controls.Add(Me.HDR2_Bot_Clear)
        Me.TabPage91.Controls.Add(Me.Label253)
        Me.TabPage91.Controls.Add(Me.HDR2_Bot_Image)
        Me.TabPage91.Controls.Add(Me.HDR2_Bot_Choose)
        Me.TabPage91.Location = New System.Drawing.Point(4, 24)
        Me.TabPage91.Name = "TabPage91"
        Me.TabPage91.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage91.Size = New System.Drawing.Size(762, 354)
        Me.TabPage91.TabIndex = 4
        Me.TabPage91.Text = "Bottom Section"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.HDR2_Bot_Section)
        Me.GroupBox2.Controls.Add(Me.HDR2_Bot_Page)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 291)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(336, 48)
        Me.GroupBox2.TabIndex = 97
        Me.GroupBox2.TabStop = False
        '
        'HDR2_Bot_Section
        '
        Me.HDR2_Bot_Section.AutoSize = True
        Me.HDR2_Bot_Section.Location = New System.Drawing.Point(167, 19)
        Me.HDR2_Bot_Section.Name = "HDR2_Bot_Section"
        Me.HDR2_Bot_Section.Size = New System.Drawing.Size(152, 19)
        Me.HDR2_Bot_Section.TabIndex = 95
        Me.HDR2_Bot_Section.TabStop = True
        Me.HDR2_Bot_Section.Text = "Print after every Header"
        Me.HDR2_Bot_Section.UseVisualStyleBackColor = True
        '
        'HDR2_Bot_Page
        '
        Me.HDR2_Bot_Page.AutoSize = True
        Me.HDR2_Bot_Page.Location = New System.Drawing.Point(19, 19)
        Me.HDR2_Bot_Page.Name = "HDR2_Bot_Page"
        Me.HDR2_Bot_Page.Size = New System.Drawing.Size(133, 19)
        Me.HDR2_Bot_Page.TabIndex = 94
        Me.HDR2_Bot_Page.TabStop = True
        Me.HDR2_Bot_Page.Text = "Print once per Page"
        Me.HDR2_Bot_Page.UseVisualStyleBackColor = True
        '
        'HDR2_Bot_Font
        '
        Me.HDR2_Bot_Font.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.HDR2_Bot_Font.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.HDR2_Bot_Font.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HDR2_Bot_Font.Location = New System.Drawing.Point(702, 65)
        Me.HDR2_Bot_Font.Margin = New System.Windows.Forms.Padding(0)
        Me.HDR2_Bot_Font.Name = "HDR2_Bot_Font"
        Me.HDR2_Bot_Font.Size = New System.Drawing.Size(40, 25)
        Me.HDR2_Bot_Font.TabIndex = 93
        Me.HDR2_Bot_Font.TabStop = False
        Me.HDR2_Bot_Font.Text = "Aa"
        Me.HDR2_Bot_Font.UseVisualStyleBackColor = False
        '
        'HDR2_Bot_Text
        '
        Me.HDR2_Bot_Text.AllowUserToResizeColumns = False
        Me.HDR2_Bot_Text.AllowUserToResizeRows = False
        Me.HDR2_Bot_Text.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.HDR2_Bot_Text.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn34})
        Me.HDR2_Bot_Text.Location = New System.Drawing.Point(8, 53)
        Me.HDR2_Bot_Text.Name = "HDR2_Bot_Text"
        Me.HDR2_Bot_Text.Size = New System.Drawing.Size(678, 223)
        Me.HDR2_Bot_Text.TabIndex = 84
        '
        'DataGridViewTextBoxColumn34
        '
        Me.DataGridViewTextBoxColumn34.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn34.HeaderText = "Report Line"
        Me.DataGridViewTextBoxColumn34.Name = "DataGridViewTextBoxColumn34"
        Me.DataGridViewTextBoxColumn34.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn34.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'HDR2_Bot_Clear
        '
        Me.HDR2_Bot_Clear.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.HDR2_Bot_Clear.Location = New System.Drawing.Point(621, 22)
        Me.HDR2_Bot_Clear.Name = "HDR2_Bot_Clear"
        Me.HDR2_Bot_Clear.Size = New System.Drawing.Size(66, 23)
        Me.HDR2_Bot_Clear.TabIndex = 74
        Me.HDR2_Bot_Clear.Text = "Clear"
        Me.HDR2_Bot_Clear.UseVisualStyleBackColor = False
        '
        'Label253
        '
        Me.Label253.AutoSize = True
        Me.Label253.Location = New System.Drawing.Point(6, 25)
        Me.Label253.Name = "Label253"
        Me.Label253.Size = New System.Drawing.Size(48, 15)
        Me.Label253.TabIndex = 82
        Me.Label253.Text = "Image :"
        '
        'HDR2_Bot_Image
        '
        Me.HDR2_Bot_Image.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.HDR2_Bot_Image.Enabled = False
        Me.HDR2_Bot_Image.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HDR2_Bot_Image.ForeColor = System.Drawing.Color.BlanchedAlmond
        Me.HDR2_Bot_Image.Location = New System.Drawing.Point(56, 22)
        Me.HDR2_Bot_Image.Name = "HDR2_Bot_Image"
        Me.HDR2_Bot_Image.Size = New System.Drawing.Size(525, 21)
        Me.HDR2_Bot_Image.TabIndex = 81
        '
        'HDR2_Bot_Choose
        '
        Me.HDR2_Bot_Choose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.HDR2_Bot_Choose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HDR2_Bot_Choose.Location = New System.Drawing.Point(586, 22)
        Me.HDR2_Bot_Choose.Name = "HDR2_Bot_Choose"
        Me.HDR2_Bot_Choose.Size = New System.Drawing.Size(29, 23)
        Me.HDR2_Bot_Choose.TabIndex = 83
        Me.HDR2_Bot_Choose.TabStop = False
        Me.HDR2_Bot_Choose.Text = "..."
        Me.HDR2_Bot_Choose.UseVisualStyleBackColor = False
        '
        'TabPage34
        '
        Me.TabPage34.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage34.Controls.Add(Me.CSM_Treatment)
        Me.TabPage34.Controls.Add(Me.Label17)
        Me.TabPage34.Controls.Add(Me.CSM_Automatic)
        Me.TabPage34.Controls.Add(Me.CSM_All_Meds)
        Me.TabPage34.Location = New System.Drawing.Point(134, 4)
        Me.TabPage34.Name = "TabPage34"
        Me.TabPage34.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage34.Size = New System.Drawing.Size(783, 512)
        Me.TabPage34.TabIndex = 22
        Me.TabPage34.Text = "Stored Med"
        '
        'CSM_Treatment
        '
        Me.CSM_Treatment.AutoSize = True
        Me.CSM_Treatment.Location = New System.Drawing.Point(20, 133)
        Me.CSM_Treatment.Name = "CSM_Treatment"
        Me.CSM_Treatment.Size = New System.Drawing.Size(131, 19)
        Me.CSM_Treatment.TabIndex = 98
        Me.CSM_Treatment.Text = "Include Treatments"
        Me.CSM_Treatment.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(16, 17)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(226, 20)
        Me.Label17.TabIndex = 97
        Me.Label17.Text = "Centrally Stored Medication Report"
        '
        'CSM_Automatic
        '
        Me.CSM_Automatic.AutoSize = True
        Me.CSM_Automatic.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.CSM_Automatic.Location = New System.Drawing.Point(21, 71)
        Me.CSM_Automatic.Name = "CSM_Automatic"
        Me.CSM_Automatic.Size = New System.Drawing.Size(193, 19)
        Me.CSM_Automatic.TabIndex = 96
        Me.CSM_Automatic.Text = "Automatically Print after Labels"
        Me.CSM_Automatic.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.CSM_Automatic.UseVisualStyleBackColor = True
        '
        'CSM_All_Meds
        '
        Me.CSM_All_Meds.AutoSize = True
        Me.CSM_All_Meds.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.CSM_All_Meds.Location = New System.Drawing.Point(21, 104)
        Me.CSM_All_Meds.Name = "CSM_All_Meds"
        Me.CSM_All_Meds.Size = New System.Drawing.Size(161, 19)
        Me.CSM_All_Meds.TabIndex = 93
        Me.CSM_All_Meds.Text = "Print ALL meds available"
        Me.CSM_All_Meds.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.CSM_All_Meds.UseVisualStyleBackColor = True
        '
        'TabPage45
        '
        Me.TabPage45.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage45.Controls.Add(Me.Video_QOH)
        Me.TabPage45.Controls.Add(Me.Label99)
        Me.TabPage45.Controls.Add(Me.QOH_Preview)
        Me.TabPage45.Controls.Add(Me.TabControl5)
        Me.TabPage45.Location = New System.Drawing.Point(134, 4)
        Me.TabPage45.Name = "TabPage45"
        Me.TabPage45.Size = New System.Drawing.Size(783, 512)
        Me.TabPage45.TabIndex = 25
        Me.TabPage45.Text = "Qty On Hand"
        '
        'Video_QOH
        '
        Me.Video_QOH.BackColor = System.Drawing.Color.FloralWhite
        Me.Video_QOH.BackgroundImage = CType(resources.GetObject("Video_QOH.BackgroundImage"), System.Drawing.Image)
        Me.Video_QOH.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Video_QOH.ErrorImage = Nothing
        Me.Video_QOH.InitialImage = Nothing
        Me.Video_QOH.Location = New System.Drawing.Point(742, 6)
        Me.Video_QOH.Name = "Video_QOH"
        Me.Video_QOH.Size = New System.Drawing.Size(34, 32)
        Me.Video_QOH.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Video_QOH.TabIndex = 99
        Me.Video_QOH.TabStop = False
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.Location = New System.Drawing.Point(6, 15)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(143, 20)
        Me.Label99.TabIndex = 88
        Me.Label99.Text = "Qty-On-Hand Settings"
        '
        'QOH_Preview
        '
        Me.QOH_Preview.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.QOH_Preview.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QOH_Preview.Location = New System.Drawing.Point(606, 15)
        Me.QOH_Preview.Name = "QOH_Preview"
        Me.QOH_Preview.Size = New System.Drawing.Size(94, 23)
        Me.QOH_Preview.TabIndex = 87
        Me.QOH_Preview.Text = "Show Preview"
        Me.QOH_Preview.UseVisualStyleBackColor = False
        '
        'TabControl5
        '
        Me.TabControl5.Controls.Add(Me.TabPage100)
        Me.TabControl5.Controls.Add(Me.TabPage101)
        Me.TabControl5.Controls.Add(Me.TabPage46)
        Me.TabControl5.Controls.Add(Me.TabPage106)
        Me.TabControl5.Controls.Add(Me.TabPage109)
        Me.TabControl5.Location = New System.Drawing.Point(6, 51)
        Me.TabControl5.Name = "TabControl5"
        Me.TabControl5.SelectedIndex = 0
        Me.TabControl5.Size = New System.Drawing.Size(770, 428)
        Me.TabControl5.TabIndex = 86
        '
        'TabPage100
        '
        Me.TabPage100.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage100.Controls.Add(Me.Label100)
        Me.TabPage100.Controls.Add(Me.QOH_TITLE)
        Me.TabPage100.Controls.Add(Me.GroupBox12)
        Me.TabPage100.Location = New System.Drawing.Point(4, 24)
        Me.TabPage100.Name = "TabPage100"
        Me.TabPage100.Size = New System.Drawing.Size(762, 400)
        Me.TabPage100.TabIndex = 8
        Me.TabPage100.Text = "Header"
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.Location = New System.Drawing.Point(17, 17)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(70, 15)
        Me.Label100.TabIndex = 64
        Me.Label100.Text = "Report Title"
        '
        'QOH_TITLE
        '
        Me.QOH_TITLE.Location = New System.Drawing.Point(117, 16)
        Me.QOH_TITLE.MaxLength = 60
        Me.QOH_TITLE.Name = "QOH_TITLE"
        Me.QOH_TITLE.Size = New System.Drawing.Size(263, 21)
        Me.QOH_TITLE.TabIndex = 63
        '
        'GroupBox12
        '
        Me.GroupBox12.BackColor = System.Drawing.Color.FloralWhite
        Me.GroupBox12.Controls.Add(Me.QOH_PHARM_LOGO)
        Me.GroupBox12.Controls.Add(Me.QOH_COMMENTS)
        Me.GroupBox12.Controls.Add(Me.QOH_PHARM_ADRESS)
        Me.GroupBox12.Controls.Add(Me.QOH_GENDER)
        Me.GroupBox12.Controls.Add(Me.QOH_FACILITY)
        Me.GroupBox12.Controls.Add(Me.QOH_BIRTHDATE)
        Me.GroupBox12.Controls.Add(Me.QOH_PATIENT_ADRESS)
        Me.GroupBox12.Controls.Add(Me.QOH_PATIENT_PHOTO)
        Me.GroupBox12.Location = New System.Drawing.Point(8, 41)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(752, 174)
        Me.GroupBox12.TabIndex = 62
        Me.GroupBox12.TabStop = False
        '
        'QOH_PHARM_LOGO
        '
        Me.QOH_PHARM_LOGO.AutoSize = True
        Me.QOH_PHARM_LOGO.Location = New System.Drawing.Point(6, 42)
        Me.QOH_PHARM_LOGO.Name = "QOH_PHARM_LOGO"
        Me.QOH_PHARM_LOGO.Size = New System.Drawing.Size(201, 19)
        Me.QOH_PHARM_LOGO.TabIndex = 46
        Me.QOH_PHARM_LOGO.Text = "Print Pharmacy Logo on Header"
        Me.QOH_PHARM_LOGO.UseVisualStyleBackColor = True
        '
        'QOH_COMMENTS
        '
        Me.QOH_COMMENTS.AutoSize = True
        Me.QOH_COMMENTS.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.QOH_COMMENTS.Location = New System.Drawing.Point(304, 88)
        Me.QOH_COMMENTS.Name = "QOH_COMMENTS"
        Me.QOH_COMMENTS.Size = New System.Drawing.Size(155, 19)
        Me.QOH_COMMENTS.TabIndex = 45
        Me.QOH_COMMENTS.Text = "Print Patient Comments"
        Me.QOH_COMMENTS.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.QOH_COMMENTS.UseVisualStyleBackColor = True
        '
        'QOH_PHARM_ADRESS
        '
        Me.QOH_PHARM_ADRESS.AutoSize = True
        Me.QOH_PHARM_ADRESS.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.QOH_PHARM_ADRESS.Location = New System.Drawing.Point(7, 91)
        Me.QOH_PHARM_ADRESS.Name = "QOH_PHARM_ADRESS"
        Me.QOH_PHARM_ADRESS.Size = New System.Drawing.Size(156, 19)
        Me.QOH_PHARM_ADRESS.TabIndex = 41
        Me.QOH_PHARM_ADRESS.Text = "Print Pharmacy Address"
        Me.QOH_PHARM_ADRESS.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.QOH_PHARM_ADRESS.UseVisualStyleBackColor = True
        '
        'QOH_GENDER
        '
        Me.QOH_GENDER.AutoSize = True
        Me.QOH_GENDER.Location = New System.Drawing.Point(304, 66)
        Me.QOH_GENDER.Name = "QOH_GENDER"
        Me.QOH_GENDER.Size = New System.Drawing.Size(136, 19)
        Me.QOH_GENDER.TabIndex = 39
        Me.QOH_GENDER.Text = "Print Patient Gender"
        Me.QOH_GENDER.UseVisualStyleBackColor = True
        '
        'QOH_FACILITY
        '
        Me.QOH_FACILITY.AutoSize = True
        Me.QOH_FACILITY.Location = New System.Drawing.Point(7, 66)
        Me.QOH_FACILITY.Name = "QOH_FACILITY"
        Me.QOH_FACILITY.Size = New System.Drawing.Size(114, 19)
        Me.QOH_FACILITY.TabIndex = 33
        Me.QOH_FACILITY.Text = "Print Facility Info"
        Me.QOH_FACILITY.UseVisualStyleBackColor = True
        '
        'QOH_BIRTHDATE
        '
        Me.QOH_BIRTHDATE.AutoSize = True
        Me.QOH_BIRTHDATE.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.QOH_BIRTHDATE.Location = New System.Drawing.Point(304, 42)
        Me.QOH_BIRTHDATE.Name = "QOH_BIRTHDATE"
        Me.QOH_BIRTHDATE.Size = New System.Drawing.Size(149, 19)
        Me.QOH_BIRTHDATE.TabIndex = 34
        Me.QOH_BIRTHDATE.Text = "Print Patient Birth Date"
        Me.QOH_BIRTHDATE.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.QOH_BIRTHDATE.UseVisualStyleBackColor = True
        '
        'QOH_PATIENT_ADRESS
        '
        Me.QOH_PATIENT_ADRESS.AutoSize = True
        Me.QOH_PATIENT_ADRESS.Location = New System.Drawing.Point(304, 18)
        Me.QOH_PATIENT_ADRESS.Name = "QOH_PATIENT_ADRESS"
        Me.QOH_PATIENT_ADRESS.Size = New System.Drawing.Size(139, 19)
        Me.QOH_PATIENT_ADRESS.TabIndex = 31
        Me.QOH_PATIENT_ADRESS.Text = "Print Patient Address"
        Me.QOH_PATIENT_ADRESS.UseVisualStyleBackColor = True
        '
        'QOH_PATIENT_PHOTO
        '
        Me.QOH_PATIENT_PHOTO.AutoSize = True
        Me.QOH_PATIENT_PHOTO.Location = New System.Drawing.Point(6, 19)
        Me.QOH_PATIENT_PHOTO.Name = "QOH_PATIENT_PHOTO"
        Me.QOH_PATIENT_PHOTO.Size = New System.Drawing.Size(245, 19)
        Me.QOH_PATIENT_PHOTO.TabIndex = 32
        Me.QOH_PATIENT_PHOTO.Text = "Print Patient Photo in Header if available"
        Me.QOH_PATIENT_PHOTO.UseVisualStyleBackColor = True
        '
        'TabPage101
        '
        Me.TabPage101.Controls.Add(Me.GroupBox13)
        Me.TabPage101.Location = New System.Drawing.Point(4, 24)
        Me.TabPage101.Name = "TabPage101"
        Me.TabPage101.Size = New System.Drawing.Size(762, 400)
        Me.TabPage101.TabIndex = 9
        Me.TabPage101.Text = "Body"
        Me.TabPage101.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.BackColor = System.Drawing.Color.FloralWhite
        Me.GroupBox13.Controls.Add(Me.QOH_Presc)
        Me.GroupBox13.Controls.Add(Me.QOH_MED_PHOTO)
        Me.GroupBox13.Controls.Add(Me.QOH_CSA_Color_Txt)
        Me.GroupBox13.Controls.Add(Me.QOH_CSA_COLOR)
        Me.GroupBox13.Controls.Add(Me.QOH_CSA)
        Me.GroupBox13.Controls.Add(Me.Label134)
        Me.GroupBox13.Controls.Add(Me.QOH_NDC)
        Me.GroupBox13.Controls.Add(Me.QOH_RXNO)
        Me.GroupBox13.Controls.Add(Me.PictureBox19)
        Me.GroupBox13.Controls.Add(Me.PictureBox27)
        Me.GroupBox13.Controls.Add(Me.QOH_DRUG_DESC)
        Me.GroupBox13.Controls.Add(Me.PictureBox30)
        Me.GroupBox13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox13.Location = New System.Drawing.Point(4, 5)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(754, 388)
        Me.GroupBox13.TabIndex = 60
        Me.GroupBox13.TabStop = False
        '
        'QOH_Presc
        '
        Me.QOH_Presc.AutoSize = True
        Me.QOH_Presc.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.QOH_Presc.Location = New System.Drawing.Point(17, 93)
        Me.QOH_Presc.Name = "QOH_Presc"
        Me.QOH_Presc.Size = New System.Drawing.Size(147, 19)
        Me.QOH_Presc.TabIndex = 63
        Me.QOH_Presc.Text = "Print Prescriber Name"
        Me.QOH_Presc.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.QOH_Presc.UseVisualStyleBackColor = True
        '
        'QOH_MED_PHOTO
        '
        Me.QOH_MED_PHOTO.AutoSize = True
        Me.QOH_MED_PHOTO.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.QOH_MED_PHOTO.Location = New System.Drawing.Point(17, 117)
        Me.QOH_MED_PHOTO.Name = "QOH_MED_PHOTO"
        Me.QOH_MED_PHOTO.Size = New System.Drawing.Size(135, 19)
        Me.QOH_MED_PHOTO.TabIndex = 62
        Me.QOH_MED_PHOTO.Text = "Include Med Photos"
        Me.QOH_MED_PHOTO.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.QOH_MED_PHOTO.UseVisualStyleBackColor = True
        '
        'QOH_CSA_Color_Txt
        '
        Me.QOH_CSA_Color_Txt.AutoSize = True
        Me.QOH_CSA_Color_Txt.Location = New System.Drawing.Point(339, 160)
        Me.QOH_CSA_Color_Txt.Name = "QOH_CSA_Color_Txt"
        Me.QOH_CSA_Color_Txt.Size = New System.Drawing.Size(36, 15)
        Me.QOH_CSA_Color_Txt.TabIndex = 61
        Me.QOH_CSA_Color_Txt.Text = "Color"
        '
        'QOH_CSA_COLOR
        '
        Me.QOH_CSA_COLOR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.QOH_CSA_COLOR.FormattingEnabled = True
        Me.QOH_CSA_COLOR.Items.AddRange(New Object() {"White", "Yellow", "Orange", "Blue", "LightRed", "Magenta", "Green", "Gray"})
        Me.QOH_CSA_COLOR.Location = New System.Drawing.Point(376, 157)
        Me.QOH_CSA_COLOR.Name = "QOH_CSA_COLOR"
        Me.QOH_CSA_COLOR.Size = New System.Drawing.Size(124, 23)
        Me.QOH_CSA_COLOR.TabIndex = 60
        '
        'QOH_CSA
        '
        Me.QOH_CSA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.QOH_CSA.FormattingEnabled = True
        Me.QOH_CSA.Items.AddRange(New Object() {"Do not Highlight", "Level 1 Only", "Level 1 and 2", "Level 1,2,3", "Level 1 to 4", "Level 1 to 5"})
        Me.QOH_CSA.Location = New System.Drawing.Point(198, 157)
        Me.QOH_CSA.Name = "QOH_CSA"
        Me.QOH_CSA.Size = New System.Drawing.Size(124, 23)
        Me.QOH_CSA.TabIndex = 56
        '
        'Label134
        '
        Me.Label134.AutoSize = True
        Me.Label134.Location = New System.Drawing.Point(13, 160)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(182, 15)
        Me.Label134.TabIndex = 57
        Me.Label134.Text = "Highlight Controlled Substances"
        '
        'QOH_NDC
        '
        Me.QOH_NDC.AutoSize = True
        Me.QOH_NDC.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.QOH_NDC.Location = New System.Drawing.Point(17, 70)
        Me.QOH_NDC.Name = "QOH_NDC"
        Me.QOH_NDC.Size = New System.Drawing.Size(110, 19)
        Me.QOH_NDC.TabIndex = 53
        Me.QOH_NDC.Text = "Print Drug NDC"
        Me.QOH_NDC.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.QOH_NDC.UseVisualStyleBackColor = True
        '
        'QOH_RXNO
        '
        Me.QOH_RXNO.AutoSize = True
        Me.QOH_RXNO.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.QOH_RXNO.Location = New System.Drawing.Point(17, 45)
        Me.QOH_RXNO.Name = "QOH_RXNO"
        Me.QOH_RXNO.Size = New System.Drawing.Size(114, 19)
        Me.QOH_RXNO.TabIndex = 47
        Me.QOH_RXNO.Text = "Print RxNumber"
        Me.QOH_RXNO.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.QOH_RXNO.UseVisualStyleBackColor = True
        '
        'PictureBox19
        '
        Me.PictureBox19.BackColor = System.Drawing.Color.FloralWhite
        Me.PictureBox19.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox19.ErrorImage = Nothing
        Me.PictureBox19.Image = Global.Zentaza.My.Resources.Resources.info
        Me.PictureBox19.InitialImage = Nothing
        Me.PictureBox19.Location = New System.Drawing.Point(193, 72)
        Me.PictureBox19.Name = "PictureBox19"
        Me.PictureBox19.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox19.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox19.TabIndex = 44
        Me.PictureBox19.TabStop = False
        '
        'PictureBox27
        '
        Me.PictureBox27.BackColor = System.Drawing.Color.FloralWhite
        Me.PictureBox27.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox27.ErrorImage = Nothing
        Me.PictureBox27.Image = Global.Zentaza.My.Resources.Resources.info
        Me.PictureBox27.InitialImage = Nothing
        Me.PictureBox27.Location = New System.Drawing.Point(194, 23)
        Me.PictureBox27.Name = "PictureBox27"
        Me.PictureBox27.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox27.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox27.TabIndex = 24
        Me.PictureBox27.TabStop = False
        '
        'QOH_DRUG_DESC
        '
        Me.QOH_DRUG_DESC.AutoSize = True
        Me.QOH_DRUG_DESC.Location = New System.Drawing.Point(17, 21)
        Me.QOH_DRUG_DESC.Name = "QOH_DRUG_DESC"
        Me.QOH_DRUG_DESC.Size = New System.Drawing.Size(146, 19)
        Me.QOH_DRUG_DESC.TabIndex = 23
        Me.QOH_DRUG_DESC.Text = "Print Drug Description"
        Me.QOH_DRUG_DESC.UseVisualStyleBackColor = True
        '
        'PictureBox30
        '
        Me.PictureBox30.BackColor = System.Drawing.Color.FloralWhite
        Me.PictureBox30.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox30.ErrorImage = Nothing
        Me.PictureBox30.Image = Global.Zentaza.My.Resources.Resources.info
        Me.PictureBox30.InitialImage = Nothing
        Me.PictureBox30.Location = New System.Drawing.Point(194, 48)
        Me.PictureBox30.Name = "PictureBox30"
        Me.PictureBox30.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox30.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox30.TabIndex = 14
        Me.PictureBox30.TabStop = False
        '
        'TabPage46
        '
        Me.TabPage46.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage46.Controls.Add(Me.GroupBox9)
        Me.TabPage46.Location = New System.Drawing.Point(4, 24)
        Me.TabPage46.Name = "TabPage46"
        Me.TabPage46.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage46.Size = New System.Drawing.Size(762, 400)
        Me.TabPage46.TabIndex = 10
        Me.TabPage46.Text = "Print Seq"
        '
        'GroupBox9
        '
        Me.GroupBox9.BackColor = System.Drawing.Color.FloralWhite
        Me.GroupBox9.Controls.Add(Me.QOH_Split_Packaging)
        Me.GroupBox9.Controls.Add(Me.QOH_Med_Grouping)
        Me.GroupBox9.Controls.Add(Me.QOH_Split_Month)
        Me.GroupBox9.Controls.Add(Me.QOH_Sort_Sequence)
        Me.GroupBox9.Controls.Add(Me.Label102)
        Me.GroupBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox9.Location = New System.Drawing.Point(1, 10)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(755, 202)
        Me.GroupBox9.TabIndex = 62
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "QOH Print Sequence"
        '
        'QOH_Split_Packaging
        '
        Me.QOH_Split_Packaging.AutoSize = True
        Me.QOH_Split_Packaging.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QOH_Split_Packaging.Location = New System.Drawing.Point(13, 80)
        Me.QOH_Split_Packaging.Name = "QOH_Split_Packaging"
        Me.QOH_Split_Packaging.Size = New System.Drawing.Size(279, 19)
        Me.QOH_Split_Packaging.TabIndex = 76
        Me.QOH_Split_Packaging.Text = "Use Split Packaging to Print on different Pages"
        Me.QOH_Split_Packaging.UseVisualStyleBackColor = True
        '
        'QOH_Med_Grouping
        '
        Me.QOH_Med_Grouping.AutoSize = True
        Me.QOH_Med_Grouping.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QOH_Med_Grouping.Location = New System.Drawing.Point(13, 31)
        Me.QOH_Med_Grouping.Name = "QOH_Med_Grouping"
        Me.QOH_Med_Grouping.Size = New System.Drawing.Size(273, 19)
        Me.QOH_Med_Grouping.TabIndex = 71
        Me.QOH_Med_Grouping.Text = "Use Med Grouping to Print on different Pages"
        Me.QOH_Med_Grouping.UseVisualStyleBackColor = True
        '
        'QOH_Split_Month
        '
        Me.QOH_Split_Month.AutoSize = True
        Me.QOH_Split_Month.Location = New System.Drawing.Point(13, 55)
        Me.QOH_Split_Month.Name = "QOH_Split_Month"
        Me.QOH_Split_Month.Size = New System.Drawing.Size(225, 19)
        Me.QOH_Split_Month.TabIndex = 75
        Me.QOH_Split_Month.Text = "Split Each Month on a different Page"
        Me.QOH_Split_Month.UseVisualStyleBackColor = True
        '
        'QOH_Sort_Sequence
        '
        Me.QOH_Sort_Sequence.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.QOH_Sort_Sequence.FormattingEnabled = True
        Me.QOH_Sort_Sequence.Items.AddRange(New Object() {"None (Default)", "Rx Number", "Drug Name", "NDC Number", "Intake Times"})
        Me.QOH_Sort_Sequence.Location = New System.Drawing.Point(257, 151)
        Me.QOH_Sort_Sequence.Name = "QOH_Sort_Sequence"
        Me.QOH_Sort_Sequence.Size = New System.Drawing.Size(148, 23)
        Me.QOH_Sort_Sequence.TabIndex = 73
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(10, 151)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(241, 15)
        Me.Label102.TabIndex = 74
        Me.Label102.Text = "Medication Sort Sequence within Grouping"
        '
        'TabPage106
        '
        Me.TabPage106.BackColor = System.Drawing.Color.FloralWhite
        Me.TabPage106.Controls.Add(Me.QOH_TOP_TEXT)
        Me.TabPage106.Controls.Add(Me.Label101)
        Me.TabPage106.Controls.Add(Me.Label189)
        Me.TabPage106.Controls.Add(Me.QOH_TOP_FONT)
        Me.TabPage106.Controls.Add(Me.QOH_TOP_IMAGE_CLEAR)
        Me.TabPage106.Controls.Add(Me.Label190)
        Me.TabPage106.Controls.Add(Me.QOH_TOP_IMAGE)
        Me.TabPage106.Controls.Add(Me.QOH_TOP_IMAGE_CHOOSE)
        Me.TabPage106.Location = New System.Drawing.Point(4, 24)
        Me.TabPage106.Name = "TabPage106"
        Me.TabPage106.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage106.Size = New System.Drawing.Size(762, 400)
        Me.TabPage106.TabIndex = 0
        Me.TabPage106.Text = "Top Section"
        '
        'QOH_TOP_TEXT
        '
        Me.QOH_TOP_TEXT.AllowUserToResizeColumns = False
        Me.QOH_TOP_TEXT.AllowUserToResizeRows = False
        Me.QOH_TOP_TEXT.BackgroundColor = System.Drawing.Color.Silver
        Me.QOH_TOP_TEXT.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.QOH_TOP_TEXT.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn43})
        Me.QOH_TOP_TEXT.Location = New System.Drawing.Point(12, 57)
        Me.QOH_TOP_TEXT.Name = "QOH_TOP_TEXT"
        Me.QOH_TOP_TEXT.Size = New System.Drawing.Size(678, 116)
        Me.QOH_TOP_TEXT.TabIndex = 92
        '
        'DataGridViewTextBoxColumn43
        '
        Me.DataGridViewTextBoxColumn43.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn43.HeaderText = "Report Line"
        Me.DataGridViewTextBoxColumn43.Name = "DataGridViewTextBoxColumn43"
        Me.DataGridViewTextBoxColumn43.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn43.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Location = New System.Drawing.Point(5, 25)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(48, 15)
        Me.Label101.TabIndex = 91
        Me.Label101.Text = "Image :"
        '
        'Label189
        '
        Me.Label189.AutoSize = True
        Me.Label189.Location = New System.Drawing.Point(6, 203)
        Me.Label189.Name = "Label189"
    End Sub

End Class
