<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class New_Language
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
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Lang = New System.Windows.Forms.ComboBox()
        Me.AM = New System.Windows.Forms.TextBox()
        Me.PM = New System.Windows.Forms.TextBox()
        Me.SP = New System.Windows.Forms.TextBox()
        Me.HS = New System.Windows.Forms.TextBox()
        Me.PRN = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.unused = New System.Windows.Forms.TextBox()
        Me.Abbrev_Txt = New System.Windows.Forms.Label()
        Me.Lng_Text = New System.Windows.Forms.Label()
        Me.Abbrev_Name = New System.Windows.Forms.TextBox()
        Me.Lng_Name = New System.Windows.Forms.TextBox()
        Me.Err_Msg = New System.Windows.Forms.Label()
        Me.Dow_btn = New System.Windows.Forms.Button()
        Me.Month_Btn = New System.Windows.Forms.Button()
        Me.AWS_Avail = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK_Button.Location = New System.Drawing.Point(337, 296)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(72, 30)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Confirm"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(643, 303)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'Lang
        '
        Me.Lang.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.Lang.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Lang.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lang.FormattingEnabled = True
        Me.Lang.Location = New System.Drawing.Point(15, 36)
        Me.Lang.Name = "Lang"
        Me.Lang.Size = New System.Drawing.Size(216, 23)
        Me.Lang.TabIndex = 1
        '
        'AM
        '
        Me.AM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AM.Location = New System.Drawing.Point(320, 32)
        Me.AM.MaxLength = 21
        Me.AM.Name = "AM"
        Me.AM.Size = New System.Drawing.Size(168, 22)
        Me.AM.TabIndex = 2
        '
        'PM
        '
        Me.PM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PM.Location = New System.Drawing.Point(320, 69)
        Me.PM.MaxLength = 21
        Me.PM.Name = "PM"
        Me.PM.Size = New System.Drawing.Size(168, 22)
        Me.PM.TabIndex = 3
        '
        'SP
        '
        Me.SP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SP.Location = New System.Drawing.Point(320, 105)
        Me.SP.MaxLength = 21
        Me.SP.Name = "SP"
        Me.SP.Size = New System.Drawing.Size(168, 22)
        Me.SP.TabIndex = 4
        '
        'HS
        '
        Me.HS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HS.Location = New System.Drawing.Point(320, 143)
        Me.HS.MaxLength = 21
        Me.HS.Name = "HS"
        Me.HS.Size = New System.Drawing.Size(168, 22)
        Me.HS.TabIndex = 5
        '
        'PRN
        '
        Me.PRN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PRN.Location = New System.Drawing.Point(320, 180)
        Me.PRN.MaxLength = 21
        Me.PRN.Name = "PRN"
        Me.PRN.Size = New System.Drawing.Size(168, 22)
        Me.PRN.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(258, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 16)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Morning"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(273, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 16)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Noon"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(257, 109)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 16)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Evening"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(256, 149)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 16)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Bedtime"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(240, 183)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(74, 16)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "As needed"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(12, 17)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(69, 16)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Language"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(256, 220)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 16)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Unused"
        '
        'unused
        '
        Me.unused.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.unused.Location = New System.Drawing.Point(320, 217)
        Me.unused.MaxLength = 21
        Me.unused.Name = "unused"
        Me.unused.Size = New System.Drawing.Size(168, 22)
        Me.unused.TabIndex = 13
        '
        'Abbrev_Txt
        '
        Me.Abbrev_Txt.AutoSize = True
        Me.Abbrev_Txt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Abbrev_Txt.Location = New System.Drawing.Point(14, 120)
        Me.Abbrev_Txt.Name = "Abbrev_Txt"
        Me.Abbrev_Txt.Size = New System.Drawing.Size(126, 16)
        Me.Abbrev_Txt.TabIndex = 18
        Me.Abbrev_Txt.Text = "2-Char Abbreviation"
        '
        'Lng_Text
        '
        Me.Lng_Text.AutoSize = True
        Me.Lng_Text.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lng_Text.Location = New System.Drawing.Point(14, 83)
        Me.Lng_Text.Name = "Lng_Text"
        Me.Lng_Text.Size = New System.Drawing.Size(69, 16)
        Me.Lng_Text.TabIndex = 17
        Me.Lng_Text.Text = "Language"
        '
        'Abbrev_Name
        '
        Me.Abbrev_Name.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.Abbrev_Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Abbrev_Name.Location = New System.Drawing.Point(146, 114)
        Me.Abbrev_Name.MaxLength = 2
        Me.Abbrev_Name.Name = "Abbrev_Name"
        Me.Abbrev_Name.Size = New System.Drawing.Size(43, 22)
        Me.Abbrev_Name.TabIndex = 16
        '
        'Lng_Name
        '
        Me.Lng_Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lng_Name.Location = New System.Drawing.Point(89, 80)
        Me.Lng_Name.MaxLength = 20
        Me.Lng_Name.Name = "Lng_Name"
        Me.Lng_Name.Size = New System.Drawing.Size(142, 22)
        Me.Lng_Name.TabIndex = 15
        '
        'Err_Msg
        '
        Me.Err_Msg.AutoSize = True
        Me.Err_Msg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Err_Msg.ForeColor = System.Drawing.Color.Red
        Me.Err_Msg.Location = New System.Drawing.Point(14, 284)
        Me.Err_Msg.Name = "Err_Msg"
        Me.Err_Msg.Size = New System.Drawing.Size(42, 16)
        Me.Err_Msg.TabIndex = 19
        Me.Err_Msg.Text = "Error"
        '
        'Dow_btn
        '
        Me.Dow_btn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Dow_btn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dow_btn.Location = New System.Drawing.Point(568, 49)
        Me.Dow_btn.Name = "Dow_btn"
        Me.Dow_btn.Size = New System.Drawing.Size(128, 53)
        Me.Dow_btn.TabIndex = 20
        Me.Dow_btn.Text = "Define Days of Week Names"
        '
        'Month_Btn
        '
        Me.Month_Btn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Month_Btn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Month_Btn.Location = New System.Drawing.Point(568, 133)
        Me.Month_Btn.Name = "Month_Btn"
        Me.Month_Btn.Size = New System.Drawing.Size(128, 53)
        Me.Month_Btn.TabIndex = 21
        Me.Month_Btn.Text = "Define Month Names"
        '
        'AWS_Avail
        '
        Me.AWS_Avail.AutoSize = True
        Me.AWS_Avail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AWS_Avail.ForeColor = System.Drawing.Color.Red
        Me.AWS_Avail.Location = New System.Drawing.Point(12, 255)
        Me.AWS_Avail.Name = "AWS_Avail"
        Me.AWS_Avail.Size = New System.Drawing.Size(148, 16)
        Me.AWS_Avail.TabIndex = 22
        Me.AWS_Avail.Text = "No AWS Translation"
        '
        'New_Language
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(732, 338)
        Me.Controls.Add(Me.AWS_Avail)
        Me.Controls.Add(Me.Month_Btn)
        Me.Controls.Add(Me.Dow_btn)
        Me.Controls.Add(Me.Err_Msg)
        Me.Controls.Add(Me.Abbrev_Txt)
        Me.Controls.Add(Me.Lng_Text)
        Me.Controls.Add(Me.Abbrev_Name)
        Me.Controls.Add(Me.Lng_Name)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.unused)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PRN)
        Me.Controls.Add(Me.HS)
        Me.Controls.Add(Me.SP)
        Me.Controls.Add(Me.PM)
        Me.Controls.Add(Me.AM)
        Me.Controls.Add(Me.Lang)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "New_Language"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "New Language"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Lang As System.Windows.Forms.ComboBox
    Friend WithEvents AM As System.Windows.Forms.TextBox
    Friend WithEvents PM As System.Windows.Forms.TextBox
    Friend WithEvents SP As System.Windows.Forms.TextBox
    Friend WithEvents HS As System.Windows.Forms.TextBox
    Friend WithEvents PRN As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents unused As System.Windows.Forms.TextBox
    Friend WithEvents Abbrev_Txt As System.Windows.Forms.Label
    Friend WithEvents Lng_Text As System.Windows.Forms.Label
    Friend WithEvents Abbrev_Name As System.Windows.Forms.TextBox
    Friend WithEvents Lng_Name As System.Windows.Forms.TextBox
    Friend WithEvents Err_Msg As System.Windows.Forms.Label
    Friend WithEvents Dow_btn As System.Windows.Forms.Button
    Friend WithEvents Month_Btn As System.Windows.Forms.Button
    Friend WithEvents AWS_Avail As System.Windows.Forms.Label
End Class
