<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Set_Months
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
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Jul_2 = New System.Windows.Forms.TextBox()
        Me.Jun_2 = New System.Windows.Forms.TextBox()
        Me.May_2 = New System.Windows.Forms.TextBox()
        Me.Apr_2 = New System.Windows.Forms.TextBox()
        Me.Mar_2 = New System.Windows.Forms.TextBox()
        Me.Feb_2 = New System.Windows.Forms.TextBox()
        Me.Jan_2 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Jul_1 = New System.Windows.Forms.TextBox()
        Me.Sat = New System.Windows.Forms.Label()
        Me.Jun_1 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.May_1 = New System.Windows.Forms.TextBox()
        Me.Apr_1 = New System.Windows.Forms.TextBox()
        Me.Mar_1 = New System.Windows.Forms.TextBox()
        Me.Feb_1 = New System.Windows.Forms.TextBox()
        Me.Jan_1 = New System.Windows.Forms.TextBox()
        Me.Dec_2 = New System.Windows.Forms.TextBox()
        Me.Nov_2 = New System.Windows.Forms.TextBox()
        Me.Oct_2 = New System.Windows.Forms.TextBox()
        Me.Sep_2 = New System.Windows.Forms.TextBox()
        Me.Aug_2 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Dec_1 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Nov_1 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Oct_1 = New System.Windows.Forms.TextBox()
        Me.Sep_1 = New System.Windows.Forms.TextBox()
        Me.Aug_1 = New System.Windows.Forms.TextBox()
        Me.Err_Txt = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(196, 586)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(411, 586)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(276, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(78, 16)
        Me.Label8.TabIndex = 60
        Me.Label8.Text = "Full Name"
        '
        'Jul_2
        '
        Me.Jul_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Jul_2.Location = New System.Drawing.Point(241, 276)
        Me.Jul_2.MaxLength = 15
        Me.Jul_2.Name = "Jul_2"
        Me.Jul_2.Size = New System.Drawing.Size(160, 22)
        Me.Jul_2.TabIndex = 59
        '
        'Jun_2
        '
        Me.Jun_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Jun_2.Location = New System.Drawing.Point(241, 237)
        Me.Jun_2.MaxLength = 15
        Me.Jun_2.Name = "Jun_2"
        Me.Jun_2.Size = New System.Drawing.Size(160, 22)
        Me.Jun_2.TabIndex = 58
        '
        'May_2
        '
        Me.May_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.May_2.Location = New System.Drawing.Point(241, 200)
        Me.May_2.MaxLength = 15
        Me.May_2.Name = "May_2"
        Me.May_2.Size = New System.Drawing.Size(160, 22)
        Me.May_2.TabIndex = 57
        '
        'Apr_2
        '
        Me.Apr_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Apr_2.Location = New System.Drawing.Point(241, 163)
        Me.Apr_2.MaxLength = 15
        Me.Apr_2.Name = "Apr_2"
        Me.Apr_2.Size = New System.Drawing.Size(160, 22)
        Me.Apr_2.TabIndex = 56
        '
        'Mar_2
        '
        Me.Mar_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mar_2.Location = New System.Drawing.Point(241, 125)
        Me.Mar_2.MaxLength = 15
        Me.Mar_2.Name = "Mar_2"
        Me.Mar_2.Size = New System.Drawing.Size(160, 22)
        Me.Mar_2.TabIndex = 55
        '
        'Feb_2
        '
        Me.Feb_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Feb_2.Location = New System.Drawing.Point(241, 89)
        Me.Feb_2.MaxLength = 15
        Me.Feb_2.Name = "Feb_2"
        Me.Feb_2.Size = New System.Drawing.Size(160, 22)
        Me.Feb_2.TabIndex = 54
        '
        'Jan_2
        '
        Me.Jan_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Jan_2.Location = New System.Drawing.Point(241, 52)
        Me.Jan_2.MaxLength = 15
        Me.Jan_2.Name = "Jan_2"
        Me.Jan_2.Size = New System.Drawing.Size(160, 22)
        Me.Jan_2.TabIndex = 53
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(97, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(96, 16)
        Me.Label7.TabIndex = 52
        Me.Label7.Text = "Abbreviation"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(51, 279)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 16)
        Me.Label6.TabIndex = 51
        Me.Label6.Text = "July"
        '
        'Jul_1
        '
        Me.Jul_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Jul_1.Location = New System.Drawing.Point(93, 276)
        Me.Jul_1.MaxLength = 5
        Me.Jul_1.Name = "Jul_1"
        Me.Jul_1.Size = New System.Drawing.Size(100, 22)
        Me.Jul_1.TabIndex = 50
        '
        'Sat
        '
        Me.Sat.AutoSize = True
        Me.Sat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sat.Location = New System.Drawing.Point(46, 240)
        Me.Sat.Name = "Sat"
        Me.Sat.Size = New System.Drawing.Size(37, 16)
        Me.Sat.TabIndex = 49
        Me.Sat.Text = "June"
        '
        'Jun_1
        '
        Me.Jun_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Jun_1.Location = New System.Drawing.Point(93, 237)
        Me.Jun_1.MaxLength = 5
        Me.Jun_1.Name = "Jun_1"
        Me.Jun_1.Size = New System.Drawing.Size(100, 22)
        Me.Jun_1.TabIndex = 48
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(49, 203)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(34, 16)
        Me.Label5.TabIndex = 47
        Me.Label5.Text = "May"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(48, 169)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 16)
        Me.Label4.TabIndex = 46
        Me.Label4.Text = "April"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(38, 128)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 16)
        Me.Label3.TabIndex = 45
        Me.Label3.Text = "March"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(26, 89)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 16)
        Me.Label2.TabIndex = 44
        Me.Label2.Text = "February"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(31, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 16)
        Me.Label1.TabIndex = 43
        Me.Label1.Text = "January"
        '
        'May_1
        '
        Me.May_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.May_1.Location = New System.Drawing.Point(93, 200)
        Me.May_1.MaxLength = 5
        Me.May_1.Name = "May_1"
        Me.May_1.Size = New System.Drawing.Size(100, 22)
        Me.May_1.TabIndex = 42
        '
        'Apr_1
        '
        Me.Apr_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Apr_1.Location = New System.Drawing.Point(93, 163)
        Me.Apr_1.MaxLength = 5
        Me.Apr_1.Name = "Apr_1"
        Me.Apr_1.Size = New System.Drawing.Size(100, 22)
        Me.Apr_1.TabIndex = 41
        '
        'Mar_1
        '
        Me.Mar_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mar_1.Location = New System.Drawing.Point(93, 125)
        Me.Mar_1.MaxLength = 5
        Me.Mar_1.Name = "Mar_1"
        Me.Mar_1.Size = New System.Drawing.Size(100, 22)
        Me.Mar_1.TabIndex = 40
        '
        'Feb_1
        '
        Me.Feb_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Feb_1.Location = New System.Drawing.Point(93, 89)
        Me.Feb_1.MaxLength = 5
        Me.Feb_1.Name = "Feb_1"
        Me.Feb_1.Size = New System.Drawing.Size(100, 22)
        Me.Feb_1.TabIndex = 39
        '
        'Jan_1
        '
        Me.Jan_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Jan_1.Location = New System.Drawing.Point(93, 52)
        Me.Jan_1.MaxLength = 5
        Me.Jan_1.Name = "Jan_1"
        Me.Jan_1.Size = New System.Drawing.Size(100, 22)
        Me.Jan_1.TabIndex = 38
        '
        'Dec_2
        '
        Me.Dec_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dec_2.Location = New System.Drawing.Point(241, 465)
        Me.Dec_2.MaxLength = 15
        Me.Dec_2.Name = "Dec_2"
        Me.Dec_2.Size = New System.Drawing.Size(160, 22)
        Me.Dec_2.TabIndex = 75
        '
        'Nov_2
        '
        Me.Nov_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nov_2.Location = New System.Drawing.Point(241, 426)
        Me.Nov_2.MaxLength = 15
        Me.Nov_2.Name = "Nov_2"
        Me.Nov_2.Size = New System.Drawing.Size(160, 22)
        Me.Nov_2.TabIndex = 74
        '
        'Oct_2
        '
        Me.Oct_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Oct_2.Location = New System.Drawing.Point(241, 389)
        Me.Oct_2.MaxLength = 15
        Me.Oct_2.Name = "Oct_2"
        Me.Oct_2.Size = New System.Drawing.Size(160, 22)
        Me.Oct_2.TabIndex = 73
        '
        'Sep_2
        '
        Me.Sep_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sep_2.Location = New System.Drawing.Point(241, 352)
        Me.Sep_2.MaxLength = 15
        Me.Sep_2.Name = "Sep_2"
        Me.Sep_2.Size = New System.Drawing.Size(160, 22)
        Me.Sep_2.TabIndex = 72
        '
        'Aug_2
        '
        Me.Aug_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Aug_2.Location = New System.Drawing.Point(241, 314)
        Me.Aug_2.MaxLength = 15
        Me.Aug_2.Name = "Aug_2"
        Me.Aug_2.Size = New System.Drawing.Size(160, 22)
        Me.Aug_2.TabIndex = 71
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(15, 468)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 16)
        Me.Label9.TabIndex = 70
        Me.Label9.Text = "December"
        '
        'Dec_1
        '
        Me.Dec_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dec_1.Location = New System.Drawing.Point(93, 465)
        Me.Dec_1.MaxLength = 5
        Me.Dec_1.Name = "Dec_1"
        Me.Dec_1.Size = New System.Drawing.Size(100, 22)
        Me.Dec_1.TabIndex = 69
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(11, 429)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(72, 16)
        Me.Label10.TabIndex = 68
        Me.Label10.Text = "November"
        '
        'Nov_1
        '
        Me.Nov_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nov_1.Location = New System.Drawing.Point(93, 426)
        Me.Nov_1.MaxLength = 5
        Me.Nov_1.Name = "Nov_1"
        Me.Nov_1.Size = New System.Drawing.Size(100, 22)
        Me.Nov_1.TabIndex = 67
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(27, 392)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(56, 16)
        Me.Label11.TabIndex = 66
        Me.Label11.Text = "October"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(8, 355)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(75, 16)
        Me.Label12.TabIndex = 65
        Me.Label12.Text = "September"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(34, 317)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(49, 16)
        Me.Label13.TabIndex = 64
        Me.Label13.Text = "August"
        '
        'Oct_1
        '
        Me.Oct_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Oct_1.Location = New System.Drawing.Point(93, 389)
        Me.Oct_1.MaxLength = 5
        Me.Oct_1.Name = "Oct_1"
        Me.Oct_1.Size = New System.Drawing.Size(100, 22)
        Me.Oct_1.TabIndex = 63
        '
        'Sep_1
        '
        Me.Sep_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sep_1.Location = New System.Drawing.Point(93, 352)
        Me.Sep_1.MaxLength = 5
        Me.Sep_1.Name = "Sep_1"
        Me.Sep_1.Size = New System.Drawing.Size(100, 22)
        Me.Sep_1.TabIndex = 62
        '
        'Aug_1
        '
        Me.Aug_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Aug_1.Location = New System.Drawing.Point(93, 314)
        Me.Aug_1.MaxLength = 5
        Me.Aug_1.Name = "Aug_1"
        Me.Aug_1.Size = New System.Drawing.Size(100, 22)
        Me.Aug_1.TabIndex = 61
        '
        'Err_Txt
        '
        Me.Err_Txt.AutoSize = True
        Me.Err_Txt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Err_Txt.ForeColor = System.Drawing.Color.Red
        Me.Err_Txt.Location = New System.Drawing.Point(15, 503)
        Me.Err_Txt.Name = "Err_Txt"
        Me.Err_Txt.Size = New System.Drawing.Size(55, 16)
        Me.Err_Txt.TabIndex = 76
        Me.Err_Txt.Text = "Label9"
        '
        'Set_Months
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(490, 612)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Err_Txt)
        Me.Controls.Add(Me.Dec_2)
        Me.Controls.Add(Me.Nov_2)
        Me.Controls.Add(Me.Oct_2)
        Me.Controls.Add(Me.Sep_2)
        Me.Controls.Add(Me.Aug_2)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Dec_1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Nov_1)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Oct_1)
        Me.Controls.Add(Me.Sep_1)
        Me.Controls.Add(Me.Aug_1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Jul_2)
        Me.Controls.Add(Me.Jun_2)
        Me.Controls.Add(Me.May_2)
        Me.Controls.Add(Me.Apr_2)
        Me.Controls.Add(Me.Mar_2)
        Me.Controls.Add(Me.Feb_2)
        Me.Controls.Add(Me.Jan_2)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Jul_1)
        Me.Controls.Add(Me.Sat)
        Me.Controls.Add(Me.Jun_1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.May_1)
        Me.Controls.Add(Me.Apr_1)
        Me.Controls.Add(Me.Mar_1)
        Me.Controls.Add(Me.Feb_1)
        Me.Controls.Add(Me.Jan_1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Set_Months"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Define Months"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Jul_2 As System.Windows.Forms.TextBox
    Friend WithEvents Jun_2 As System.Windows.Forms.TextBox
    Friend WithEvents May_2 As System.Windows.Forms.TextBox
    Friend WithEvents Apr_2 As System.Windows.Forms.TextBox
    Friend WithEvents Mar_2 As System.Windows.Forms.TextBox
    Friend WithEvents Feb_2 As System.Windows.Forms.TextBox
    Friend WithEvents Jan_2 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Jul_1 As System.Windows.Forms.TextBox
    Friend WithEvents Sat As System.Windows.Forms.Label
    Friend WithEvents Jun_1 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents May_1 As System.Windows.Forms.TextBox
    Friend WithEvents Apr_1 As System.Windows.Forms.TextBox
    Friend WithEvents Mar_1 As System.Windows.Forms.TextBox
    Friend WithEvents Feb_1 As System.Windows.Forms.TextBox
    Friend WithEvents Jan_1 As System.Windows.Forms.TextBox
    Friend WithEvents Dec_2 As System.Windows.Forms.TextBox
    Friend WithEvents Nov_2 As System.Windows.Forms.TextBox
    Friend WithEvents Oct_2 As System.Windows.Forms.TextBox
    Friend WithEvents Sep_2 As System.Windows.Forms.TextBox
    Friend WithEvents Aug_2 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Dec_1 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Nov_1 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Oct_1 As System.Windows.Forms.TextBox
    Friend WithEvents Sep_1 As System.Windows.Forms.TextBox
    Friend WithEvents Aug_1 As System.Windows.Forms.TextBox
    Friend WithEvents Err_Txt As Label
End Class
