<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Set_Days_of_Week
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
        Me.Sat = New System.Windows.Forms.Label()
        Me.Sat_1 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Fri_1 = New System.Windows.Forms.TextBox()
        Me.Thu_1 = New System.Windows.Forms.TextBox()
        Me.Wed_1 = New System.Windows.Forms.TextBox()
        Me.Tue_1 = New System.Windows.Forms.TextBox()
        Me.Mon_1 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Sun_1 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Sun_2 = New System.Windows.Forms.TextBox()
        Me.Sat_2 = New System.Windows.Forms.TextBox()
        Me.Fri_2 = New System.Windows.Forms.TextBox()
        Me.Thu_2 = New System.Windows.Forms.TextBox()
        Me.Wed_2 = New System.Windows.Forms.TextBox()
        Me.Tue_2 = New System.Windows.Forms.TextBox()
        Me.Mon_2 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Err_Txt = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(219, 373)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(436, 373)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'Sat
        '
        Me.Sat.AutoSize = True
        Me.Sat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sat.Location = New System.Drawing.Point(36, 248)
        Me.Sat.Name = "Sat"
        Me.Sat.Size = New System.Drawing.Size(62, 16)
        Me.Sat.TabIndex = 26
        Me.Sat.Text = "Saturday"
        '
        'Sat_1
        '
        Me.Sat_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sat_1.Location = New System.Drawing.Point(100, 245)
        Me.Sat_1.MaxLength = 5
        Me.Sat_1.Name = "Sat_1"
        Me.Sat_1.Size = New System.Drawing.Size(100, 22)
        Me.Sat_1.TabIndex = 25
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(45, 211)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 16)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "Friday"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(26, 174)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 16)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Thursday"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(9, 136)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 16)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Wednesday"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(33, 97)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 16)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Tuesday"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(38, 63)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 16)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Monday"
        '
        'Fri_1
        '
        Me.Fri_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Fri_1.Location = New System.Drawing.Point(100, 208)
        Me.Fri_1.MaxLength = 5
        Me.Fri_1.Name = "Fri_1"
        Me.Fri_1.Size = New System.Drawing.Size(100, 22)
        Me.Fri_1.TabIndex = 19
        '
        'Thu_1
        '
        Me.Thu_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Thu_1.Location = New System.Drawing.Point(100, 171)
        Me.Thu_1.MaxLength = 5
        Me.Thu_1.Name = "Thu_1"
        Me.Thu_1.Size = New System.Drawing.Size(100, 22)
        Me.Thu_1.TabIndex = 18
        '
        'Wed_1
        '
        Me.Wed_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Wed_1.Location = New System.Drawing.Point(100, 133)
        Me.Wed_1.MaxLength = 5
        Me.Wed_1.Name = "Wed_1"
        Me.Wed_1.Size = New System.Drawing.Size(100, 22)
        Me.Wed_1.TabIndex = 17
        '
        'Tue_1
        '
        Me.Tue_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tue_1.Location = New System.Drawing.Point(100, 97)
        Me.Tue_1.MaxLength = 5
        Me.Tue_1.Name = "Tue_1"
        Me.Tue_1.Size = New System.Drawing.Size(100, 22)
        Me.Tue_1.TabIndex = 16
        '
        'Mon_1
        '
        Me.Mon_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mon_1.Location = New System.Drawing.Point(100, 60)
        Me.Mon_1.MaxLength = 5
        Me.Mon_1.Name = "Mon_1"
        Me.Mon_1.Size = New System.Drawing.Size(100, 22)
        Me.Mon_1.TabIndex = 15
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(36, 287)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(54, 16)
        Me.Label6.TabIndex = 28
        Me.Label6.Text = "Sunday"
        '
        'Sun_1
        '
        Me.Sun_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sun_1.Location = New System.Drawing.Point(100, 284)
        Me.Sun_1.MaxLength = 5
        Me.Sun_1.Name = "Sun_1"
        Me.Sun_1.Size = New System.Drawing.Size(100, 22)
        Me.Sun_1.TabIndex = 27
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(104, 30)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(96, 16)
        Me.Label7.TabIndex = 29
        Me.Label7.Text = "Abbreviation"
        '
        'Sun_2
        '
        Me.Sun_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sun_2.Location = New System.Drawing.Point(248, 284)
        Me.Sun_2.MaxLength = 15
        Me.Sun_2.Name = "Sun_2"
        Me.Sun_2.Size = New System.Drawing.Size(160, 22)
        Me.Sun_2.TabIndex = 36
        '
        'Sat_2
        '
        Me.Sat_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sat_2.Location = New System.Drawing.Point(248, 245)
        Me.Sat_2.MaxLength = 15
        Me.Sat_2.Name = "Sat_2"
        Me.Sat_2.Size = New System.Drawing.Size(160, 22)
        Me.Sat_2.TabIndex = 35
        '
        'Fri_2
        '
        Me.Fri_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Fri_2.Location = New System.Drawing.Point(248, 208)
        Me.Fri_2.MaxLength = 15
        Me.Fri_2.Name = "Fri_2"
        Me.Fri_2.Size = New System.Drawing.Size(160, 22)
        Me.Fri_2.TabIndex = 34
        '
        'Thu_2
        '
        Me.Thu_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Thu_2.Location = New System.Drawing.Point(248, 171)
        Me.Thu_2.MaxLength = 15
        Me.Thu_2.Name = "Thu_2"
        Me.Thu_2.Size = New System.Drawing.Size(160, 22)
        Me.Thu_2.TabIndex = 33
        '
        'Wed_2
        '
        Me.Wed_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Wed_2.Location = New System.Drawing.Point(248, 133)
        Me.Wed_2.MaxLength = 15
        Me.Wed_2.Name = "Wed_2"
        Me.Wed_2.Size = New System.Drawing.Size(160, 22)
        Me.Wed_2.TabIndex = 32
        '
        'Tue_2
        '
        Me.Tue_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tue_2.Location = New System.Drawing.Point(248, 97)
        Me.Tue_2.MaxLength = 15
        Me.Tue_2.Name = "Tue_2"
        Me.Tue_2.Size = New System.Drawing.Size(160, 22)
        Me.Tue_2.TabIndex = 31
        '
        'Mon_2
        '
        Me.Mon_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mon_2.Location = New System.Drawing.Point(248, 60)
        Me.Mon_2.MaxLength = 15
        Me.Mon_2.Name = "Mon_2"
        Me.Mon_2.Size = New System.Drawing.Size(160, 22)
        Me.Mon_2.TabIndex = 30
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(283, 30)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(78, 16)
        Me.Label8.TabIndex = 37
        Me.Label8.Text = "Full Name"
        '
        'Err_Txt
        '
        Me.Err_Txt.AutoSize = True
        Me.Err_Txt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Err_Txt.ForeColor = System.Drawing.Color.Red
        Me.Err_Txt.Location = New System.Drawing.Point(13, 345)
        Me.Err_Txt.Name = "Err_Txt"
        Me.Err_Txt.Size = New System.Drawing.Size(55, 16)
        Me.Err_Txt.TabIndex = 38
        Me.Err_Txt.Text = "Label9"
        '
        'Set_Days_of_Week
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(515, 408)
        Me.Controls.Add(Me.Err_Txt)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Sun_2)
        Me.Controls.Add(Me.Sat_2)
        Me.Controls.Add(Me.Fri_2)
        Me.Controls.Add(Me.Thu_2)
        Me.Controls.Add(Me.Wed_2)
        Me.Controls.Add(Me.Tue_2)
        Me.Controls.Add(Me.Mon_2)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Sun_1)
        Me.Controls.Add(Me.Sat)
        Me.Controls.Add(Me.Sat_1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Fri_1)
        Me.Controls.Add(Me.Thu_1)
        Me.Controls.Add(Me.Wed_1)
        Me.Controls.Add(Me.Tue_1)
        Me.Controls.Add(Me.Mon_1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Set_Days_of_Week"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Define Days of Week"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Sat As System.Windows.Forms.Label
    Friend WithEvents Sat_1 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Fri_1 As System.Windows.Forms.TextBox
    Friend WithEvents Thu_1 As System.Windows.Forms.TextBox
    Friend WithEvents Wed_1 As System.Windows.Forms.TextBox
    Friend WithEvents Tue_1 As System.Windows.Forms.TextBox
    Friend WithEvents Mon_1 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Sun_1 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Sun_2 As System.Windows.Forms.TextBox
    Friend WithEvents Sat_2 As System.Windows.Forms.TextBox
    Friend WithEvents Fri_2 As System.Windows.Forms.TextBox
    Friend WithEvents Thu_2 As System.Windows.Forms.TextBox
    Friend WithEvents Wed_2 As System.Windows.Forms.TextBox
    Friend WithEvents Tue_2 As System.Windows.Forms.TextBox
    Friend WithEvents Mon_2 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Err_Txt As System.Windows.Forms.Label
End Class
