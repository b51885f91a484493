<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RxNav_Changes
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
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Drug_Imprint = New System.Windows.Forms.TextBox()
        Me.Drug_Generic = New System.Windows.Forms.TextBox()
        Me.Drug_Mfg = New System.Windows.Forms.TextBox()
        Me.Drug_Brand = New System.Windows.Forms.TextBox()
        Me.Drug_Desc = New System.Windows.Forms.TextBox()
        Me.Drug_Name = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.New_Imprimt = New System.Windows.Forms.TextBox()
        Me.New_CSA = New System.Windows.Forms.ComboBox()
        Me.New_Generic = New System.Windows.Forms.TextBox()
        Me.New_Mfg = New System.Windows.Forms.TextBox()
        Me.New_Brand = New System.Windows.Forms.TextBox()
        Me.New_Drug_Form = New System.Windows.Forms.ComboBox()
        Me.New_Drug_Desc = New System.Windows.Forms.TextBox()
        Me.New_Drug_Name = New System.Windows.Forms.TextBox()
        Me.Apply_Name = New System.Windows.Forms.Button()
        Me.Apply_Desc = New System.Windows.Forms.Button()
        Me.Apply_Form = New System.Windows.Forms.Button()
        Me.Apply_Brand = New System.Windows.Forms.Button()
        Me.Apply_Generic = New System.Windows.Forms.Button()
        Me.Apply_Mfg = New System.Windows.Forms.Button()
        Me.Apply_Imprint = New System.Windows.Forms.Button()
        Me.Apply_CSA = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.NDC_No = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Drug_Form = New System.Windows.Forms.TextBox()
        Me.csa_schedule = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.OK_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK_Button.Location = New System.Drawing.Point(447, 354)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(136, 43)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Apply Selected Changes"
        Me.OK_Button.UseVisualStyleBackColor = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.FloralWhite
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label12.Location = New System.Drawing.Point(12, 277)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(95, 16)
        Me.Label12.TabIndex = 140
        Me.Label12.Text = "CSA Schedule"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.FloralWhite
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(12, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 16)
        Me.Label2.TabIndex = 115
        Me.Label2.Text = "Drug Name"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FloralWhite
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(12, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 116
        Me.Label1.Text = "NDC Number"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.FloralWhite
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label13.Location = New System.Drawing.Point(12, 241)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(47, 16)
        Me.Label13.TabIndex = 141
        Me.Label13.Text = "Imprint"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.FloralWhite
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label6.Location = New System.Drawing.Point(12, 79)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(76, 16)
        Me.Label6.TabIndex = 117
        Me.Label6.Text = "Drug Descr"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.FloralWhite
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(12, 146)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(84, 16)
        Me.Label8.TabIndex = 136
        Me.Label8.Text = "Brand Name"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.FloralWhite
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label11.Location = New System.Drawing.Point(12, 178)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(95, 16)
        Me.Label11.TabIndex = 139
        Me.Label11.Text = "Generic Name"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.FloralWhite
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label9.Location = New System.Drawing.Point(12, 209)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(85, 16)
        Me.Label9.TabIndex = 137
        Me.Label9.Text = "Manufacturer"
        '
        'Drug_Imprint
        '
        Me.Drug_Imprint.Enabled = False
        Me.Drug_Imprint.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Drug_Imprint.Location = New System.Drawing.Point(115, 243)
        Me.Drug_Imprint.MaxLength = 60
        Me.Drug_Imprint.Name = "Drug_Imprint"
        Me.Drug_Imprint.Size = New System.Drawing.Size(358, 22)
        Me.Drug_Imprint.TabIndex = 128
        '
        'Drug_Generic
        '
        Me.Drug_Generic.Enabled = False
        Me.Drug_Generic.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Drug_Generic.Location = New System.Drawing.Point(115, 180)
        Me.Drug_Generic.MaxLength = 60
        Me.Drug_Generic.Name = "Drug_Generic"
        Me.Drug_Generic.Size = New System.Drawing.Size(358, 22)
        Me.Drug_Generic.TabIndex = 126
        '
        'Drug_Mfg
        '
        Me.Drug_Mfg.Enabled = False
        Me.Drug_Mfg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Drug_Mfg.Location = New System.Drawing.Point(115, 211)
        Me.Drug_Mfg.MaxLength = 60
        Me.Drug_Mfg.Name = "Drug_Mfg"
        Me.Drug_Mfg.Size = New System.Drawing.Size(358, 22)
        Me.Drug_Mfg.TabIndex = 127
        '
        'Drug_Brand
        '
        Me.Drug_Brand.Enabled = False
        Me.Drug_Brand.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Drug_Brand.Location = New System.Drawing.Point(116, 149)
        Me.Drug_Brand.MaxLength = 60
        Me.Drug_Brand.Name = "Drug_Brand"
        Me.Drug_Brand.Size = New System.Drawing.Size(358, 22)
        Me.Drug_Brand.TabIndex = 125
        '
        'Drug_Desc
        '
        Me.Drug_Desc.Enabled = False
        Me.Drug_Desc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Drug_Desc.Location = New System.Drawing.Point(115, 82)
        Me.Drug_Desc.MaxLength = 60
        Me.Drug_Desc.Name = "Drug_Desc"
        Me.Drug_Desc.Size = New System.Drawing.Size(358, 22)
        Me.Drug_Desc.TabIndex = 119
        '
        'Drug_Name
        '
        Me.Drug_Name.Enabled = False
        Me.Drug_Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Drug_Name.Location = New System.Drawing.Point(115, 51)
        Me.Drug_Name.MaxLength = 50
        Me.Drug_Name.Name = "Drug_Name"
        Me.Drug_Name.Size = New System.Drawing.Size(358, 22)
        Me.Drug_Name.TabIndex = 118
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.FloralWhite
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(12, 110)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 16)
        Me.Label4.TabIndex = 132
        Me.Label4.Text = "Drug Form"
        '
        'New_Imprimt
        '
        Me.New_Imprimt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.New_Imprimt.Location = New System.Drawing.Point(557, 243)
        Me.New_Imprimt.MaxLength = 60
        Me.New_Imprimt.Name = "New_Imprimt"
        Me.New_Imprimt.Size = New System.Drawing.Size(358, 22)
        Me.New_Imprimt.TabIndex = 158
        '
        'New_CSA
        '
        Me.New_CSA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.New_CSA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.New_CSA.FormattingEnabled = True
        Me.New_CSA.Items.AddRange(New Object() {"1 - Very High potential for abuse", "2 - High potential for abuse", "3 - Moderate abuse potential", "4 - Some potential for abuse", "5 - Some potential for abuse", "M - Multiple", "N - Not a controlled Drug"})
        Me.New_CSA.Location = New System.Drawing.Point(557, 274)
        Me.New_CSA.Name = "New_CSA"
        Me.New_CSA.Size = New System.Drawing.Size(208, 24)
        Me.New_CSA.TabIndex = 159
        '
        'New_Generic
        '
        Me.New_Generic.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.New_Generic.Location = New System.Drawing.Point(555, 180)
        Me.New_Generic.MaxLength = 60
        Me.New_Generic.Name = "New_Generic"
        Me.New_Generic.Size = New System.Drawing.Size(358, 22)
        Me.New_Generic.TabIndex = 156
        '
        'New_Mfg
        '
        Me.New_Mfg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.New_Mfg.Location = New System.Drawing.Point(556, 211)
        Me.New_Mfg.MaxLength = 60
        Me.New_Mfg.Name = "New_Mfg"
        Me.New_Mfg.Size = New System.Drawing.Size(358, 22)
        Me.New_Mfg.TabIndex = 157
        '
        'New_Brand
        '
        Me.New_Brand.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.New_Brand.Location = New System.Drawing.Point(556, 149)
        Me.New_Brand.MaxLength = 60
        Me.New_Brand.Name = "New_Brand"
        Me.New_Brand.Size = New System.Drawing.Size(358, 22)
        Me.New_Brand.TabIndex = 155
        '
        'New_Drug_Form
        '
        Me.New_Drug_Form.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.New_Drug_Form.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.New_Drug_Form.FormattingEnabled = True
        Me.New_Drug_Form.Items.AddRange(New Object() {"CAP", "CHW", "OTH", "TAB"})
        Me.New_Drug_Form.Location = New System.Drawing.Point(555, 112)
        Me.New_Drug_Form.Name = "New_Drug_Form"
        Me.New_Drug_Form.Size = New System.Drawing.Size(93, 24)
        Me.New_Drug_Form.Sorted = True
        Me.New_Drug_Form.TabIndex = 154
        '
        'New_Drug_Desc
        '
        Me.New_Drug_Desc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.New_Drug_Desc.Location = New System.Drawing.Point(555, 82)
        Me.New_Drug_Desc.MaxLength = 60
        Me.New_Drug_Desc.Name = "New_Drug_Desc"
        Me.New_Drug_Desc.Size = New System.Drawing.Size(358, 22)
        Me.New_Drug_Desc.TabIndex = 153
        '
        'New_Drug_Name
        '
        Me.New_Drug_Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.New_Drug_Name.Location = New System.Drawing.Point(555, 51)
        Me.New_Drug_Name.MaxLength = 50
        Me.New_Drug_Name.Name = "New_Drug_Name"
        Me.New_Drug_Name.Size = New System.Drawing.Size(358, 22)
        Me.New_Drug_Name.TabIndex = 152
        '
        'Apply_Name
        '
        Me.Apply_Name.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Apply_Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Apply_Name.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Apply_Name.Location = New System.Drawing.Point(935, 49)
        Me.Apply_Name.Name = "Apply_Name"
        Me.Apply_Name.Size = New System.Drawing.Size(75, 25)
        Me.Apply_Name.TabIndex = 161
        Me.Apply_Name.TabStop = False
        Me.Apply_Name.Text = "Apply"
        Me.Apply_Name.UseVisualStyleBackColor = False
        '
        'Apply_Desc
        '
        Me.Apply_Desc.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Apply_Desc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Apply_Desc.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Apply_Desc.Location = New System.Drawing.Point(935, 80)
        Me.Apply_Desc.Name = "Apply_Desc"
        Me.Apply_Desc.Size = New System.Drawing.Size(75, 25)
        Me.Apply_Desc.TabIndex = 162
        Me.Apply_Desc.TabStop = False
        Me.Apply_Desc.Text = "Apply"
        Me.Apply_Desc.UseVisualStyleBackColor = False
        '
        'Apply_Form
        '
        Me.Apply_Form.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Apply_Form.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Apply_Form.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Apply_Form.Location = New System.Drawing.Point(935, 112)
        Me.Apply_Form.Name = "Apply_Form"
        Me.Apply_Form.Size = New System.Drawing.Size(75, 25)
        Me.Apply_Form.TabIndex = 163
        Me.Apply_Form.TabStop = False
        Me.Apply_Form.Text = "Apply"
        Me.Apply_Form.UseVisualStyleBackColor = False
        '
        'Apply_Brand
        '
        Me.Apply_Brand.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Apply_Brand.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Apply_Brand.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Apply_Brand.Location = New System.Drawing.Point(935, 146)
        Me.Apply_Brand.Name = "Apply_Brand"
        Me.Apply_Brand.Size = New System.Drawing.Size(75, 25)
        Me.Apply_Brand.TabIndex = 164
        Me.Apply_Brand.TabStop = False
        Me.Apply_Brand.Text = "Apply"
        Me.Apply_Brand.UseVisualStyleBackColor = False
        '
        'Apply_Generic
        '
        Me.Apply_Generic.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Apply_Generic.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Apply_Generic.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Apply_Generic.Location = New System.Drawing.Point(935, 177)
        Me.Apply_Generic.Name = "Apply_Generic"
        Me.Apply_Generic.Size = New System.Drawing.Size(75, 25)
        Me.Apply_Generic.TabIndex = 165
        Me.Apply_Generic.TabStop = False
        Me.Apply_Generic.Text = "Apply"
        Me.Apply_Generic.UseVisualStyleBackColor = False
        '
        'Apply_Mfg
        '
        Me.Apply_Mfg.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Apply_Mfg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Apply_Mfg.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Apply_Mfg.Location = New System.Drawing.Point(935, 209)
        Me.Apply_Mfg.Name = "Apply_Mfg"
        Me.Apply_Mfg.Size = New System.Drawing.Size(75, 25)
        Me.Apply_Mfg.TabIndex = 166
        Me.Apply_Mfg.TabStop = False
        Me.Apply_Mfg.Text = "Apply"
        Me.Apply_Mfg.UseVisualStyleBackColor = False
        '
        'Apply_Imprint
        '
        Me.Apply_Imprint.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Apply_Imprint.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Apply_Imprint.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Apply_Imprint.Location = New System.Drawing.Point(935, 243)
        Me.Apply_Imprint.Name = "Apply_Imprint"
        Me.Apply_Imprint.Size = New System.Drawing.Size(75, 25)
        Me.Apply_Imprint.TabIndex = 167
        Me.Apply_Imprint.TabStop = False
        Me.Apply_Imprint.Text = "Apply"
        Me.Apply_Imprint.UseVisualStyleBackColor = False
        '
        'Apply_CSA
        '
        Me.Apply_CSA.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Apply_CSA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Apply_CSA.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Apply_CSA.Location = New System.Drawing.Point(935, 277)
        Me.Apply_CSA.Name = "Apply_CSA"
        Me.Apply_CSA.Size = New System.Drawing.Size(75, 25)
        Me.Apply_CSA.TabIndex = 168
        Me.Apply_CSA.TabStop = False
        Me.Apply_CSA.Text = "Apply"
        Me.Apply_CSA.UseVisualStyleBackColor = False
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(943, 369)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.UseVisualStyleBackColor = False
        '
        'NDC_No
        '
        Me.NDC_No.AutoSize = True
        Me.NDC_No.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NDC_No.Location = New System.Drawing.Point(111, 18)
        Me.NDC_No.Name = "NDC_No"
        Me.NDC_No.Size = New System.Drawing.Size(63, 20)
        Me.NDC_No.TabIndex = 169
        Me.NDC_No.Text = "Label3"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(553, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(140, 20)
        Me.Label3.TabIndex = 170
        Me.Label3.Text = "New Information"
        '
        'Drug_Form
        '
        Me.Drug_Form.Enabled = False
        Me.Drug_Form.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Drug_Form.Location = New System.Drawing.Point(115, 114)
        Me.Drug_Form.MaxLength = 60
        Me.Drug_Form.Name = "Drug_Form"
        Me.Drug_Form.Size = New System.Drawing.Size(358, 22)
        Me.Drug_Form.TabIndex = 171
        '
        'csa_schedule
        '
        Me.csa_schedule.Enabled = False
        Me.csa_schedule.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.csa_schedule.Location = New System.Drawing.Point(115, 273)
        Me.csa_schedule.MaxLength = 60
        Me.csa_schedule.Name = "csa_schedule"
        Me.csa_schedule.Size = New System.Drawing.Size(358, 22)
        Me.csa_schedule.TabIndex = 172
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DarkRed
        Me.Label5.Location = New System.Drawing.Point(12, 315)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(538, 18)
        Me.Label5.TabIndex = 173
        Me.Label5.Text = "**  Keep New Information as small as possible to save on Label Space"
        '
        'RxNav_Changes
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FloralWhite
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(1023, 409)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.csa_schedule)
        Me.Controls.Add(Me.Drug_Form)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.NDC_No)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Apply_CSA)
        Me.Controls.Add(Me.Apply_Imprint)
        Me.Controls.Add(Me.Apply_Mfg)
        Me.Controls.Add(Me.Apply_Generic)
        Me.Controls.Add(Me.Apply_Brand)
        Me.Controls.Add(Me.Apply_Form)
        Me.Controls.Add(Me.Apply_Desc)
        Me.Controls.Add(Me.Apply_Name)
        Me.Controls.Add(Me.New_Imprimt)
        Me.Controls.Add(Me.New_CSA)
        Me.Controls.Add(Me.New_Generic)
        Me.Controls.Add(Me.New_Mfg)
        Me.Controls.Add(Me.New_Brand)
        Me.Controls.Add(Me.New_Drug_Form)
        Me.Controls.Add(Me.New_Drug_Desc)
        Me.Controls.Add(Me.New_Drug_Name)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Drug_Imprint)
        Me.Controls.Add(Me.Drug_Generic)
        Me.Controls.Add(Me.Drug_Mfg)
        Me.Controls.Add(Me.Drug_Brand)
        Me.Controls.Add(Me.Drug_Desc)
        Me.Controls.Add(Me.Drug_Name)
        Me.Controls.Add(Me.Label4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RxNav_Changes"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "RxNav_Changes"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Drug_Imprint As System.Windows.Forms.TextBox
    Friend WithEvents Drug_Generic As System.Windows.Forms.TextBox
    Friend WithEvents Drug_Mfg As System.Windows.Forms.TextBox
    Friend WithEvents Drug_Brand As System.Windows.Forms.TextBox
    Friend WithEvents Drug_Desc As System.Windows.Forms.TextBox
    Friend WithEvents Drug_Name As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents New_Imprimt As System.Windows.Forms.TextBox
    Friend WithEvents New_CSA As System.Windows.Forms.ComboBox
    Friend WithEvents New_Generic As System.Windows.Forms.TextBox
    Friend WithEvents New_Mfg As System.Windows.Forms.TextBox
    Friend WithEvents New_Brand As System.Windows.Forms.TextBox
    Friend WithEvents New_Drug_Form As System.Windows.Forms.ComboBox
    Friend WithEvents New_Drug_Desc As System.Windows.Forms.TextBox
    Friend WithEvents New_Drug_Name As System.Windows.Forms.TextBox
    Friend WithEvents Apply_Name As System.Windows.Forms.Button
    Friend WithEvents Apply_Desc As System.Windows.Forms.Button
    Friend WithEvents Apply_Form As System.Windows.Forms.Button
    Friend WithEvents Apply_Brand As System.Windows.Forms.Button
    Friend WithEvents Apply_Generic As System.Windows.Forms.Button
    Friend WithEvents Apply_Mfg As System.Windows.Forms.Button
    Friend WithEvents Apply_Imprint As System.Windows.Forms.Button
    Friend WithEvents Apply_CSA As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents NDC_No As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Drug_Form As System.Windows.Forms.TextBox
    Friend WithEvents csa_schedule As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As Label
End Class
