<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Basic_Config
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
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

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Dflt_Pharm_Fax = New System.Windows.Forms.TextBox()
        Me.Label140 = New System.Windows.Forms.Label()
        Me.Dflt_ph_DEA = New System.Windows.Forms.TextBox()
        Me.Label132 = New System.Windows.Forms.Label()
        Me.Pharmacist = New System.Windows.Forms.TextBox()
        Me.Label131 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Dflt_ph_Zip = New System.Windows.Forms.TextBox()
        Me.Dflt_ph_City = New System.Windows.Forms.TextBox()
        Me.Dflt_ph_Adr2 = New System.Windows.Forms.TextBox()
        Me.Dflt_Ph_Adr1 = New System.Windows.Forms.TextBox()
        Me.Dflt_ph_name = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Dflt_Ph_State = New System.Windows.Forms.ComboBox()
        Me.Dflt_Ph_Email = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Dflt_Ph_Phone = New System.Windows.Forms.MaskedTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Pharm_NPI = New System.Windows.Forms.MaskedTextBox()
        Me.Cancel_Btn = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Dflt_Pharm_Fax
        '
        Me.Dflt_Pharm_Fax.Location = New System.Drawing.Point(116, 217)
        Me.Dflt_Pharm_Fax.Name = "Dflt_Pharm_Fax"
        Me.Dflt_Pharm_Fax.Size = New System.Drawing.Size(168, 20)
        Me.Dflt_Pharm_Fax.TabIndex = 7
        '
        'Label140
        '
        Me.Label140.AutoSize = True
        Me.Label140.Location = New System.Drawing.Point(10, 224)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(41, 13)
        Me.Label140.TabIndex = 72
        Me.Label140.Text = "Fax No"
        '
        'Dflt_ph_DEA
        '
        Me.Dflt_ph_DEA.Location = New System.Drawing.Point(116, 295)
        Me.Dflt_ph_DEA.Name = "Dflt_ph_DEA"
        Me.Dflt_ph_DEA.Size = New System.Drawing.Size(168, 20)
        Me.Dflt_ph_DEA.TabIndex = 10
        '
        'Label132
        '
        Me.Label132.AutoSize = True
        Me.Label132.Location = New System.Drawing.Point(10, 302)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(86, 13)
        Me.Label132.TabIndex = 70
        Me.Label132.Text = "Pharmacy DEA#"
        '
        'Pharmacist
        '
        Me.Pharmacist.Location = New System.Drawing.Point(116, 269)
        Me.Pharmacist.Name = "Pharmacist"
        Me.Pharmacist.Size = New System.Drawing.Size(168, 20)
        Me.Pharmacist.TabIndex = 9
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.Location = New System.Drawing.Point(10, 276)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(65, 13)
        Me.Label131.TabIndex = 68
        Me.Label131.Text = "Pharmacist :"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(210, 357)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(98, 13)
        Me.Label46.TabIndex = 67
        Me.Label46.Text = "* = Mandatory Field"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(290, 49)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(11, 13)
        Me.Label45.TabIndex = 66
        Me.Label45.Text = "*"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(290, 161)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(11, 13)
        Me.Label44.TabIndex = 65
        Me.Label44.Text = "*"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(290, 132)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(11, 13)
        Me.Label43.TabIndex = 64
        Me.Label43.Text = "*"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(290, 103)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(11, 13)
        Me.Label42.TabIndex = 63
        Me.Label42.Text = "*"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(290, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(11, 13)
        Me.Label5.TabIndex = 62
        Me.Label5.Text = "*"
        '
        'Dflt_ph_Zip
        '
        Me.Dflt_ph_Zip.Location = New System.Drawing.Point(116, 161)
        Me.Dflt_ph_Zip.Name = "Dflt_ph_Zip"
        Me.Dflt_ph_Zip.Size = New System.Drawing.Size(168, 20)
        Me.Dflt_ph_Zip.TabIndex = 5
        '
        'Dflt_ph_City
        '
        Me.Dflt_ph_City.Location = New System.Drawing.Point(116, 103)
        Me.Dflt_ph_City.Name = "Dflt_ph_City"
        Me.Dflt_ph_City.Size = New System.Drawing.Size(168, 20)
        Me.Dflt_ph_City.TabIndex = 3
        '
        'Dflt_ph_Adr2
        '
        Me.Dflt_ph_Adr2.Location = New System.Drawing.Point(116, 77)
        Me.Dflt_ph_Adr2.Name = "Dflt_ph_Adr2"
        Me.Dflt_ph_Adr2.Size = New System.Drawing.Size(168, 20)
        Me.Dflt_ph_Adr2.TabIndex = 2
        '
        'Dflt_Ph_Adr1
        '
        Me.Dflt_Ph_Adr1.Location = New System.Drawing.Point(116, 49)
        Me.Dflt_Ph_Adr1.Name = "Dflt_Ph_Adr1"
        Me.Dflt_Ph_Adr1.Size = New System.Drawing.Size(168, 20)
        Me.Dflt_Ph_Adr1.TabIndex = 1
        '
        'Dflt_ph_name
        '
        Me.Dflt_ph_name.Location = New System.Drawing.Point(116, 22)
        Me.Dflt_ph_name.Name = "Dflt_ph_name"
        Me.Dflt_ph_name.Size = New System.Drawing.Size(168, 20)
        Me.Dflt_ph_name.TabIndex = 0
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(10, 198)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(75, 13)
        Me.Label16.TabIndex = 60
        Me.Label16.Text = "Telephone No"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(12, 168)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(49, 13)
        Me.Label15.TabIndex = 54
        Me.Label15.Text = "Zip code"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(12, 139)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(32, 13)
        Me.Label14.TabIndex = 53
        Me.Label14.Text = "State"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(12, 110)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(24, 13)
        Me.Label13.TabIndex = 52
        Me.Label13.Text = "City"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 84)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(61, 13)
        Me.Label12.TabIndex = 51
        Me.Label12.Text = "Address #2"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 56)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(61, 13)
        Me.Label11.TabIndex = 50
        Me.Label11.Text = "Address #1"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 29)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(85, 13)
        Me.Label10.TabIndex = 49
        Me.Label10.Text = "Pharmacy Name"
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Location = New System.Drawing.Point(116, 375)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 74
        Me.Button1.Text = "OK"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(290, 198)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(11, 13)
        Me.Label1.TabIndex = 75
        Me.Label1.Text = "*"
        '
        'Dflt_Ph_State
        '
        Me.Dflt_Ph_State.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Dflt_Ph_State.FormattingEnabled = True
        Me.Dflt_Ph_State.Items.AddRange(New Object() {"Choose one ....", "AK - Alaska", "AL - Alabama", "AR - Arkansas", "AS - American Samoa", "AZ - Arizona", "BA - Bermuda", "BB - Barbados", "CA - California", "CO - Colorado", "CT - Connecticut", "DC - District of Columbia", "DE - Delaware", "FL - Florida", "GA - Georgia", "GU - Guam", "HI - Hawaii", "IA - Iowa", "ID - Idaho", "IL - Illinois", "IN - Indiana", "KS - Kansas", "KY - Kentucky", "LA - Louisiana", "MA - Massachusetts", "MD - Maryland", "ME - Maine", "MI - Michigan", "MN - Minnesota", "MO - Missouri", "MP - Northern Mariana Islands", "MS - Mississippi", "MT - Montana", "NC - North Carolina", "ND - North Dakota", "NE - Nebraska", "NH - New Hampshire", "NJ - New Jersey", "NM - New Mexico", "NV - Nevada", "NY - New York", "OH - Ohio", "OK - Oklahoma", "OR - Oregon", "PA - Pennsylvania", "PR - Puerto Rico", "RI - Rhode Island", "SC - South Carolina", "SD - South Dakota", "TN - Tennessee", "TX - Texas", "UT - Utah", "VA - Virginia", "VI - US Virgin Islands", "VT - Vermont", "WA - Washington", "WI - Wisconsin", "WV - West Virginia", "WY - Wyoming", "ZZ - Other"})
        Me.Dflt_Ph_State.Location = New System.Drawing.Point(116, 130)
        Me.Dflt_Ph_State.Name = "Dflt_Ph_State"
        Me.Dflt_Ph_State.Size = New System.Drawing.Size(168, 21)
        Me.Dflt_Ph_State.TabIndex = 4
        '
        'Dflt_Ph_Email
        '
        Me.Dflt_Ph_Email.Location = New System.Drawing.Point(116, 243)
        Me.Dflt_Ph_Email.Name = "Dflt_Ph_Email"
        Me.Dflt_Ph_Email.Size = New System.Drawing.Size(168, 20)
        Me.Dflt_Ph_Email.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 250)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 13)
        Me.Label2.TabIndex = 77
        Me.Label2.Text = "email"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(290, 246)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(11, 13)
        Me.Label3.TabIndex = 79
        Me.Label3.Text = "*"
        '
        'Dflt_Ph_Phone
        '
        Me.Dflt_Ph_Phone.AsciiOnly = True
        Me.Dflt_Ph_Phone.BeepOnError = True
        Me.Dflt_Ph_Phone.Location = New System.Drawing.Point(116, 188)
        Me.Dflt_Ph_Phone.Mask = "( 000 ) 000-0000"
        Me.Dflt_Ph_Phone.Name = "Dflt_Ph_Phone"
        Me.Dflt_Ph_Phone.Size = New System.Drawing.Size(168, 20)
        Me.Dflt_Ph_Phone.TabIndex = 6
        Me.Dflt_Ph_Phone.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(290, 272)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(11, 13)
        Me.Label4.TabIndex = 80
        Me.Label4.Text = "*"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(290, 328)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(11, 13)
        Me.Label6.TabIndex = 83
        Me.Label6.Text = "*"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 330)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(82, 13)
        Me.Label7.TabIndex = 82
        Me.Label7.Text = "Pharmacy NPI#"
        '
        'Pharm_NPI
        '
        Me.Pharm_NPI.AsciiOnly = True
        Me.Pharm_NPI.BeepOnError = True
        Me.Pharm_NPI.Location = New System.Drawing.Point(116, 324)
        Me.Pharm_NPI.Mask = "0000000000"
        Me.Pharm_NPI.Name = "Pharm_NPI"
        Me.Pharm_NPI.Size = New System.Drawing.Size(168, 20)
        Me.Pharm_NPI.TabIndex = 11
        Me.Pharm_NPI.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Cancel_Btn
        '
        Me.Cancel_Btn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Btn.Location = New System.Drawing.Point(243, 410)
        Me.Cancel_Btn.Name = "Cancel_Btn"
        Me.Cancel_Btn.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Btn.TabIndex = 85
        Me.Cancel_Btn.Text = "Cancel"
        Me.Cancel_Btn.UseVisualStyleBackColor = True
        '
        'Basic_Config
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(319, 435)
        Me.ControlBox = False
        Me.Controls.Add(Me.Cancel_Btn)
        Me.Controls.Add(Me.Pharm_NPI)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Dflt_Ph_Phone)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Dflt_Ph_Email)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Dflt_Ph_State)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Dflt_Pharm_Fax)
        Me.Controls.Add(Me.Label140)
        Me.Controls.Add(Me.Dflt_ph_DEA)
        Me.Controls.Add(Me.Label132)
        Me.Controls.Add(Me.Pharmacist)
        Me.Controls.Add(Me.Label131)
        Me.Controls.Add(Me.Label46)
        Me.Controls.Add(Me.Label45)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.Label42)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Dflt_ph_Zip)
        Me.Controls.Add(Me.Dflt_ph_City)
        Me.Controls.Add(Me.Dflt_ph_Adr2)
        Me.Controls.Add(Me.Dflt_Ph_Adr1)
        Me.Controls.Add(Me.Dflt_ph_name)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Basic_Config"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Basic Configuration"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Dflt_Pharm_Fax As System.Windows.Forms.TextBox
    Friend Label140 As System.Windows.Forms.Label
    Friend WithEvents Dflt_ph_DEA As System.Windows.Forms.TextBox
    Friend WithEvents Label132 As System.Windows.Forms.Label
    Friend WithEvents Pharmacist As System.Windows.Forms.TextBox
    Friend Label131 As System.Windows.Forms.Label
    Friend Label46 As System.Windows.Forms.Label
    Friend Label45 As System.Windows.Forms.Label
    Friend Label44 As System.Windows.Forms.Label
    Friend Label43 As System.Windows.Forms.Label
    Friend Label42 As System.Windows.Forms.Label
    Friend Label5 As System.Windows.Forms.Label
    Friend WithEvents Dflt_ph_Zip As System.Windows.Forms.TextBox
    Friend WithEvents Dflt_ph_City As System.Windows.Forms.TextBox
    Friend WithEvents Dflt_ph_Adr2 As System.Windows.Forms.TextBox
    Friend WithEvents Dflt_Ph_Adr1 As System.Windows.Forms.TextBox
    Friend WithEvents Dflt_ph_name As System.Windows.Forms.TextBox
    Friend Label16 As System.Windows.Forms.Label
    Friend Label15 As System.Windows.Forms.Label
    Friend Label14 As System.Windows.Forms.Label
    Friend Label13 As System.Windows.Forms.Label
    Friend Label12 As System.Windows.Forms.Label
    Friend Label11 As System.Windows.Forms.Label
    Friend Label10 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Dflt_Ph_State As System.Windows.Forms.ComboBox
    Friend WithEvents Dflt_Ph_Email As System.Windows.Forms.TextBox
    Friend Label2 As System.Windows.Forms.Label
    Friend Label3 As System.Windows.Forms.Label
    Friend WithEvents Dflt_Ph_Phone As System.Windows.Forms.MaskedTextBox
    Friend Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Pharm_NPI As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Cancel_Btn As System.Windows.Forms.Button
End Class
