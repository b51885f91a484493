<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Edit_Language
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
        Me.Month_Btn = New System.Windows.Forms.Button()
        Me.Dow_btn = New System.Windows.Forms.Button()
        Me.Err_Msg = New System.Windows.Forms.Label()
        Me.Lng_Text = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.unused = New System.Windows.Forms.TextBox()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.ok_Button = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PRN = New System.Windows.Forms.TextBox()
        Me.HS = New System.Windows.Forms.TextBox()
        Me.SP = New System.Windows.Forms.TextBox()
        Me.PM = New System.Windows.Forms.TextBox()
        Me.AM = New System.Windows.Forms.TextBox()
        Me.Lng_Name = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Month_Btn
        '
        Me.Month_Btn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Month_Btn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Month_Btn.Location = New System.Drawing.Point(572, 129)
        Me.Month_Btn.Name = "Month_Btn"
        Me.Month_Btn.Size = New System.Drawing.Size(128, 53)
        Me.Month_Btn.TabIndex = 44
        Me.Month_Btn.Text = "Define Month Names"
        '
        'Dow_btn
        '
        Me.Dow_btn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Dow_btn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dow_btn.Location = New System.Drawing.Point(572, 45)
        Me.Dow_btn.Name = "Dow_btn"
        Me.Dow_btn.Size = New System.Drawing.Size(128, 53)
        Me.Dow_btn.TabIndex = 43
        Me.Dow_btn.Text = "Define Days of Week Names"
        '
        'Err_Msg
        '
        Me.Err_Msg.AutoSize = True
        Me.Err_Msg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Err_Msg.ForeColor = System.Drawing.Color.Red
        Me.Err_Msg.Location = New System.Drawing.Point(11, 248)
        Me.Err_Msg.Name = "Err_Msg"
        Me.Err_Msg.Size = New System.Drawing.Size(42, 16)
        Me.Err_Msg.TabIndex = 42
        Me.Err_Msg.Text = "Error"
        '
        'Lng_Text
        '
        Me.Lng_Text.AutoSize = True
        Me.Lng_Text.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lng_Text.Location = New System.Drawing.Point(48, 26)
        Me.Lng_Text.Name = "Lng_Text"
        Me.Lng_Text.Size = New System.Drawing.Size(69, 16)
        Me.Lng_Text.TabIndex = 40
        Me.Lng_Text.Text = "Language"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(253, 208)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 16)
        Me.Label7.TabIndex = 37
        Me.Label7.Text = "Unused"
        '
        'unused
        '
        Me.unused.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.unused.Location = New System.Drawing.Point(317, 205)
        Me.unused.MaxLength = 21
        Me.unused.Name = "unused"
        Me.unused.Size = New System.Drawing.Size(168, 22)
        Me.unused.TabIndex = 36
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(673, 302)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 23
        Me.Cancel_Button.Text = "Cancel"
        '
        'ok_Button
        '
        Me.ok_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ok_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ok_Button.Location = New System.Drawing.Point(342, 295)
        Me.ok_Button.Name = "ok_Button"
        Me.ok_Button.Size = New System.Drawing.Size(72, 30)
        Me.ok_Button.TabIndex = 22
        Me.ok_Button.Text = "Confirm"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(237, 171)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(74, 16)
        Me.Label5.TabIndex = 34
        Me.Label5.Text = "As needed"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(253, 137)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 16)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "Bedtime"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(254, 97)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 16)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = "Evening"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(270, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 16)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Noon"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(255, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 16)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "Morning"
        '
        'PRN
        '
        Me.PRN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PRN.Location = New System.Drawing.Point(317, 168)
        Me.PRN.MaxLength = 21
        Me.PRN.Name = "PRN"
        Me.PRN.Size = New System.Drawing.Size(168, 22)
        Me.PRN.TabIndex = 29
        '
        'HS
        '
        Me.HS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HS.Location = New System.Drawing.Point(317, 131)
        Me.HS.MaxLength = 21
        Me.HS.Name = "HS"
        Me.HS.Size = New System.Drawing.Size(168, 22)
        Me.HS.TabIndex = 28
        '
        'SP
        '
        Me.SP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SP.Location = New System.Drawing.Point(317, 93)
        Me.SP.MaxLength = 21
        Me.SP.Name = "SP"
        Me.SP.Size = New System.Drawing.Size(168, 22)
        Me.SP.TabIndex = 27
        '
        'PM
        '
        Me.PM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PM.Location = New System.Drawing.Point(317, 57)
        Me.PM.MaxLength = 21
        Me.PM.Name = "PM"
        Me.PM.Size = New System.Drawing.Size(168, 22)
        Me.PM.TabIndex = 26
        '
        'AM
        '
        Me.AM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AM.Location = New System.Drawing.Point(317, 20)
        Me.AM.MaxLength = 21
        Me.AM.Name = "AM"
        Me.AM.Size = New System.Drawing.Size(168, 22)
        Me.AM.TabIndex = 25
        '
        'Lng_Name
        '
        Me.Lng_Name.AutoSize = True
        Me.Lng_Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lng_Name.Location = New System.Drawing.Point(37, 54)
        Me.Lng_Name.Name = "Lng_Name"
        Me.Lng_Name.Size = New System.Drawing.Size(89, 20)
        Me.Lng_Name.TabIndex = 45
        Me.Lng_Name.Text = "Language"
        '
        'Edit_Language
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(752, 336)
        Me.Controls.Add(Me.Lng_Name)
        Me.Controls.Add(Me.Month_Btn)
        Me.Controls.Add(Me.Dow_btn)
        Me.Controls.Add(Me.Err_Msg)
        Me.Controls.Add(Me.Lng_Text)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.unused)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.ok_Button)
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
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Edit_Language"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit Language"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Month_Btn As System.Windows.Forms.Button
    Friend WithEvents Dow_btn As System.Windows.Forms.Button
    Friend WithEvents Err_Msg As System.Windows.Forms.Label
    Friend WithEvents Lng_Text As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents unused As System.Windows.Forms.TextBox
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents ok_Button As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PRN As System.Windows.Forms.TextBox
    Friend WithEvents HS As System.Windows.Forms.TextBox
    Friend WithEvents SP As System.Windows.Forms.TextBox
    Friend WithEvents PM As System.Windows.Forms.TextBox
    Friend WithEvents AM As System.Windows.Forms.TextBox
    Friend WithEvents Lng_Name As System.Windows.Forms.Label
End Class
