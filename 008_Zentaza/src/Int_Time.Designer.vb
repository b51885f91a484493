<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Int_Time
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
        Me.Time_Use = New System.Windows.Forms.Label()
        Me.Cust_Shrt_HS = New System.Windows.Forms.TextBox()
        Me.Cust_Shrt_SP = New System.Windows.Forms.TextBox()
        Me.Cust_Shrt_PM = New System.Windows.Forms.TextBox()
        Me.Cust_Shrt_AM = New System.Windows.Forms.TextBox()
        Me.Custom_HS = New System.Windows.Forms.TextBox()
        Me.Custom_SP = New System.Windows.Forms.TextBox()
        Me.custom_PM = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Custom_AM = New System.Windows.Forms.TextBox()
        Me.Err_Label = New System.Windows.Forms.Label()
        Me.Bed_Start = New System.Windows.Forms.DateTimePicker()
        Me.Ev_Start = New System.Windows.Forms.DateTimePicker()
        Me.Noon_Start = New System.Windows.Forms.DateTimePicker()
        Me.AM_Start = New System.Windows.Forms.DateTimePicker()
        Me.HS_LD = New System.Windows.Forms.ComboBox()
        Me.SP_LD = New System.Windows.Forms.ComboBox()
        Me.PM_LD = New System.Windows.Forms.ComboBox()
        Me.AM_LD = New System.Windows.Forms.ComboBox()
        Me.HS_SD = New System.Windows.Forms.ComboBox()
        Me.SP_SD = New System.Windows.Forms.ComboBox()
        Me.PM_SD = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.AM_SD = New System.Windows.Forms.ComboBox()
        Me.HS_lbl = New System.Windows.Forms.Label()
        Me.SP_lbl = New System.Windows.Forms.Label()
        Me.PM_lbl = New System.Windows.Forms.Label()
        Me.AM_lbl = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.New_Intake_Name = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Intake_color_Set = New System.Windows.Forms.ComboBox()
        Me.Default_Intake = New System.Windows.Forms.CheckBox()
        Me.Int_No = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.BackColor = System.Drawing.Color.Transparent
        Me.OK_Button.Location = New System.Drawing.Point(451, 357)
        Me.OK_Button.Margin = New System.Windows.Forms.Padding(4)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(89, 28)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Save !"
        Me.OK_Button.UseVisualStyleBackColor = False
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.BackColor = System.Drawing.Color.Transparent
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(870, 357)
        Me.Cancel_Button.Margin = New System.Windows.Forms.Padding(4)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(89, 28)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.UseVisualStyleBackColor = False
        '
        'Time_Use
        '
        Me.Time_Use.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Time_Use.ForeColor = System.Drawing.Color.Blue
        Me.Time_Use.Location = New System.Drawing.Point(25, 100)
        Me.Time_Use.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Time_Use.Name = "Time_Use"
        Me.Time_Use.Size = New System.Drawing.Size(177, 65)
        Me.Time_Use.TabIndex = 92
        Me.Time_Use.Text = "Times used for : MOR only"
        '
        'Cust_Shrt_HS
        '
        Me.Cust_Shrt_HS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cust_Shrt_HS.Location = New System.Drawing.Point(825, 171)
        Me.Cust_Shrt_HS.Margin = New System.Windows.Forms.Padding(4)
        Me.Cust_Shrt_HS.MaxLength = 2
        Me.Cust_Shrt_HS.Name = "Cust_Shrt_HS"
        Me.Cust_Shrt_HS.Size = New System.Drawing.Size(45, 22)
        Me.Cust_Shrt_HS.TabIndex = 91
        '
        'Cust_Shrt_SP
        '
        Me.Cust_Shrt_SP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cust_Shrt_SP.Location = New System.Drawing.Point(645, 172)
        Me.Cust_Shrt_SP.Margin = New System.Windows.Forms.Padding(4)
        Me.Cust_Shrt_SP.MaxLength = 2
        Me.Cust_Shrt_SP.Name = "Cust_Shrt_SP"
        Me.Cust_Shrt_SP.Size = New System.Drawing.Size(45, 22)
        Me.Cust_Shrt_SP.TabIndex = 90
        '
        'Cust_Shrt_PM
        '
        Me.Cust_Shrt_PM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cust_Shrt_PM.Location = New System.Drawing.Point(468, 171)
        Me.Cust_Shrt_PM.Margin = New System.Windows.Forms.Padding(4)
        Me.Cust_Shrt_PM.MaxLength = 2
        Me.Cust_Shrt_PM.Name = "Cust_Shrt_PM"
        Me.Cust_Shrt_PM.Size = New System.Drawing.Size(45, 22)
        Me.Cust_Shrt_PM.TabIndex = 89
        '
        'Cust_Shrt_AM
        '
        Me.Cust_Shrt_AM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cust_Shrt_AM.Location = New System.Drawing.Point(275, 170)
        Me.Cust_Shrt_AM.Margin = New System.Windows.Forms.Padding(4)
        Me.Cust_Shrt_AM.MaxLength = 2
        Me.Cust_Shrt_AM.Name = "Cust_Shrt_AM"
        Me.Cust_Shrt_AM.Size = New System.Drawing.Size(45, 22)
        Me.Cust_Shrt_AM.TabIndex = 88
        '
        'Custom_HS
        '
        Me.Custom_HS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Custom_HS.Location = New System.Drawing.Point(740, 249)
        Me.Custom_HS.Margin = New System.Windows.Forms.Padding(4)
        Me.Custom_HS.MaxLength = 21
        Me.Custom_HS.Name = "Custom_HS"
        Me.Custom_HS.Size = New System.Drawing.Size(153, 22)
        Me.Custom_HS.TabIndex = 87
        '
        'Custom_SP
        '
        Me.Custom_SP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Custom_SP.Location = New System.Drawing.Point(563, 249)
        Me.Custom_SP.Margin = New System.Windows.Forms.Padding(4)
        Me.Custom_SP.MaxLength = 21
        Me.Custom_SP.Name = "Custom_SP"
        Me.Custom_SP.Size = New System.Drawing.Size(144, 22)
        Me.Custom_SP.TabIndex = 86
        '
        'custom_PM
        '
        Me.custom_PM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.custom_PM.Location = New System.Drawing.Point(384, 249)
        Me.custom_PM.Margin = New System.Windows.Forms.Padding(4)
        Me.custom_PM.MaxLength = 21
        Me.custom_PM.Name = "custom_PM"
        Me.custom_PM.Size = New System.Drawing.Size(140, 22)
        Me.custom_PM.TabIndex = 85
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(33, 250)
        Me.Label48.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(121, 16)
        Me.Label48.TabIndex = 84
        Me.Label48.Text = "Long Desc Custom"
        '
        'Custom_AM
        '
        Me.Custom_AM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Custom_AM.Location = New System.Drawing.Point(193, 249)
        Me.Custom_AM.Margin = New System.Windows.Forms.Padding(4)
        Me.Custom_AM.MaxLength = 21
        Me.Custom_AM.Name = "Custom_AM"
        Me.Custom_AM.Size = New System.Drawing.Size(152, 22)
        Me.Custom_AM.TabIndex = 83
        '
        'Err_Label
        '
        Me.Err_Label.AutoSize = True
        Me.Err_Label.BackColor = System.Drawing.Color.Azure
        Me.Err_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Err_Label.ForeColor = System.Drawing.Color.Red
        Me.Err_Label.Location = New System.Drawing.Point(33, 314)
        Me.Err_Label.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Err_Label.Name = "Err_Label"
        Me.Err_Label.Size = New System.Drawing.Size(422, 16)
        Me.Err_Label.TabIndex = 82
        Me.Err_Label.Text = "Start Times must be Ascending. AM < Noon < Evening < Bedime."
        '
        'Bed_Start
        '
        Me.Bed_Start.CustomFormat = "HH:mm"
        Me.Bed_Start.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bed_Start.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Bed_Start.Location = New System.Drawing.Point(772, 113)
        Me.Bed_Start.Margin = New System.Windows.Forms.Padding(4)
        Me.Bed_Start.Name = "Bed_Start"
        Me.Bed_Start.ShowUpDown = True
        Me.Bed_Start.Size = New System.Drawing.Size(65, 22)
        Me.Bed_Start.TabIndex = 81
        '
        'Ev_Start
        '
        Me.Ev_Start.CustomFormat = "HH:mm"
        Me.Ev_Start.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ev_Start.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Ev_Start.Location = New System.Drawing.Point(598, 113)
        Me.Ev_Start.Margin = New System.Windows.Forms.Padding(4)
        Me.Ev_Start.Name = "Ev_Start"
        Me.Ev_Start.ShowUpDown = True
        Me.Ev_Start.Size = New System.Drawing.Size(65, 22)
        Me.Ev_Start.TabIndex = 80
        '
        'Noon_Start
        '
        Me.Noon_Start.CustomFormat = "HH:mm"
        Me.Noon_Start.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Noon_Start.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Noon_Start.Location = New System.Drawing.Point(415, 113)
        Me.Noon_Start.Margin = New System.Windows.Forms.Padding(4)
        Me.Noon_Start.Name = "Noon_Start"
        Me.Noon_Start.ShowUpDown = True
        Me.Noon_Start.Size = New System.Drawing.Size(65, 22)
        Me.Noon_Start.TabIndex = 79
        Me.Noon_Start.Value = New Date(2009, 11, 15, 12, 0, 0, 0)
        '
        'AM_Start
        '
        Me.AM_Start.CustomFormat = "HH:mm"
        Me.AM_Start.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AM_Start.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.AM_Start.Location = New System.Drawing.Point(229, 113)
        Me.AM_Start.Margin = New System.Windows.Forms.Padding(4)
        Me.AM_Start.Name = "AM_Start"
        Me.AM_Start.ShowUpDown = True
        Me.AM_Start.Size = New System.Drawing.Size(65, 22)
        Me.AM_Start.TabIndex = 78
        Me.AM_Start.Value = New Date(2009, 11, 15, 4, 0, 0, 0)
        '
        'HS_LD
        '
        Me.HS_LD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.HS_LD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HS_LD.FormattingEnabled = True
        Me.HS_LD.Items.AddRange(New Object() {"HS", "Bed", "Bedtime", "Sleep", "Custom...", """As Received""", "Morning", "Noon", "Evening"})
        Me.HS_LD.Location = New System.Drawing.Point(740, 208)
        Me.HS_LD.Margin = New System.Windows.Forms.Padding(4)
        Me.HS_LD.Name = "HS_LD"
        Me.HS_LD.Size = New System.Drawing.Size(153, 24)
        Me.HS_LD.TabIndex = 77
        '
        'SP_LD
        '
        Me.SP_LD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SP_LD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SP_LD.FormattingEnabled = True
        Me.SP_LD.Items.AddRange(New Object() {"SP", "Evening", "Supper", "PM/Eve", "Custom...", """As Received""", "Morning", "Noon", "Bedtime"})
        Me.SP_LD.Location = New System.Drawing.Point(563, 209)
        Me.SP_LD.Margin = New System.Windows.Forms.Padding(4)
        Me.SP_LD.Name = "SP_LD"
        Me.SP_LD.Size = New System.Drawing.Size(144, 24)
        Me.SP_LD.TabIndex = 76
        '
        'PM_LD
        '
        Me.PM_LD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PM_LD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PM_LD.FormattingEnabled = True
        Me.PM_LD.Items.AddRange(New Object() {"PM", "Noon", "AftNoon", "Custom...", """As Received""", "Morning", "Evening", "Bedtime"})
        Me.PM_LD.Location = New System.Drawing.Point(384, 209)
        Me.PM_LD.Margin = New System.Windows.Forms.Padding(4)
        Me.PM_LD.Name = "PM_LD"
        Me.PM_LD.Size = New System.Drawing.Size(140, 24)
        Me.PM_LD.TabIndex = 75
        '
        'AM_LD
        '
        Me.AM_LD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AM_LD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AM_LD.FormattingEnabled = True
        Me.AM_LD.Items.AddRange(New Object() {"AM", "Morning", "Morn", "Custom...", """As Received""", "Noon", "Evening", "Bedtime"})
        Me.AM_LD.Location = New System.Drawing.Point(193, 208)
        Me.AM_LD.Margin = New System.Windows.Forms.Padding(4)
        Me.AM_LD.Name = "AM_LD"
        Me.AM_LD.Size = New System.Drawing.Size(152, 24)
        Me.AM_LD.TabIndex = 74
        '
        'HS_SD
        '
        Me.HS_SD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.HS_SD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HS_SD.FormattingEnabled = True
        Me.HS_SD.Items.AddRange(New Object() {"HS", "Sl", "Bd", "Custom..."})
        Me.HS_SD.Location = New System.Drawing.Point(741, 171)
        Me.HS_SD.Margin = New System.Windows.Forms.Padding(4)
        Me.HS_SD.Name = "HS_SD"
        Me.HS_SD.Size = New System.Drawing.Size(79, 24)
        Me.HS_SD.TabIndex = 73
        '
        'SP_SD
        '
        Me.SP_SD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SP_SD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SP_SD.FormattingEnabled = True
        Me.SP_SD.Items.AddRange(New Object() {"SP", "Ev", "Su", "Custom..."})
        Me.SP_SD.Location = New System.Drawing.Point(564, 172)
        Me.SP_SD.Margin = New System.Windows.Forms.Padding(4)
        Me.SP_SD.Name = "SP_SD"
        Me.SP_SD.Size = New System.Drawing.Size(79, 24)
        Me.SP_SD.TabIndex = 72
        '
        'PM_SD
        '
        Me.PM_SD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PM_SD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PM_SD.FormattingEnabled = True
        Me.PM_SD.Items.AddRange(New Object() {"PM", "Nn", "Af", "Custom..."})
        Me.PM_SD.Location = New System.Drawing.Point(387, 171)
        Me.PM_SD.Margin = New System.Windows.Forms.Padding(4)
        Me.PM_SD.Name = "PM_SD"
        Me.PM_SD.Size = New System.Drawing.Size(79, 24)
        Me.PM_SD.TabIndex = 71
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(84, 208)
        Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(73, 16)
        Me.Label36.TabIndex = 70
        Me.Label36.Text = "Long Desc"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(83, 170)
        Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(74, 16)
        Me.Label35.TabIndex = 69
        Me.Label35.Text = "Short Desc"
        '
        'AM_SD
        '
        Me.AM_SD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AM_SD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AM_SD.FormattingEnabled = True
        Me.AM_SD.Items.AddRange(New Object() {"AM", "Mo", "Custom..."})
        Me.AM_SD.Location = New System.Drawing.Point(193, 169)
        Me.AM_SD.Margin = New System.Windows.Forms.Padding(4)
        Me.AM_SD.Name = "AM_SD"
        Me.AM_SD.Size = New System.Drawing.Size(79, 24)
        Me.AM_SD.TabIndex = 68
        '
        'HS_lbl
        '
        Me.HS_lbl.AutoSize = True
        Me.HS_lbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HS_lbl.Location = New System.Drawing.Point(772, 91)
        Me.HS_lbl.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.HS_lbl.Name = "HS_lbl"
        Me.HS_lbl.Size = New System.Drawing.Size(71, 16)
        Me.HS_lbl.TabIndex = 67
        Me.HS_lbl.Text = "BedTime"
        '
        'SP_lbl
        '
        Me.SP_lbl.AutoSize = True
        Me.SP_lbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SP_lbl.Location = New System.Drawing.Point(597, 91)
        Me.SP_lbl.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.SP_lbl.Name = "SP_lbl"
        Me.SP_lbl.Size = New System.Drawing.Size(64, 16)
        Me.SP_lbl.TabIndex = 66
        Me.SP_lbl.Text = "Evening"
        '
        'PM_lbl
        '
        Me.PM_lbl.AutoSize = True
        Me.PM_lbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PM_lbl.Location = New System.Drawing.Point(428, 91)
        Me.PM_lbl.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.PM_lbl.Name = "PM_lbl"
        Me.PM_lbl.Size = New System.Drawing.Size(45, 16)
        Me.PM_lbl.TabIndex = 65
        Me.PM_lbl.Text = "Noon"
        '
        'AM_lbl
        '
        Me.AM_lbl.AutoSize = True
        Me.AM_lbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AM_lbl.Location = New System.Drawing.Point(235, 90)
        Me.AM_lbl.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.AM_lbl.Name = "AM_lbl"
        Me.AM_lbl.Size = New System.Drawing.Size(63, 16)
        Me.AM_lbl.TabIndex = 64
        Me.AM_lbl.Text = "Morning"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(23, 16)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 16)
        Me.Label1.TabIndex = 93
        Me.Label1.Text = "Intake Name :"
        '
        'New_Intake_Name
        '
        Me.New_Intake_Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.New_Intake_Name.Location = New System.Drawing.Point(121, 12)
        Me.New_Intake_Name.Margin = New System.Windows.Forms.Padding(4)
        Me.New_Intake_Name.MaxLength = 50
        Me.New_Intake_Name.Name = "New_Intake_Name"
        Me.New_Intake_Name.Size = New System.Drawing.Size(345, 26)
        Me.New_Intake_Name.TabIndex = 94
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(754, 12)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(69, 16)
        Me.Label21.TabIndex = 96
        Me.Label21.Text = "Color Set :"
        '
        'Intake_color_Set
        '
        Me.Intake_color_Set.Cursor = System.Windows.Forms.Cursors.Default
        Me.Intake_color_Set.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Intake_color_Set.Location = New System.Drawing.Point(757, 30)
        Me.Intake_color_Set.Name = "Intake_color_Set"
        Me.Intake_color_Set.Size = New System.Drawing.Size(165, 24)
        Me.Intake_color_Set.Sorted = True
        Me.Intake_color_Set.TabIndex = 95
        '
        'Default_Intake
        '
        Me.Default_Intake.AutoSize = True
        Me.Default_Intake.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Default_Intake.Location = New System.Drawing.Point(479, 18)
        Me.Default_Intake.Name = "Default_Intake"
        Me.Default_Intake.Size = New System.Drawing.Size(142, 20)
        Me.Default_Intake.TabIndex = 97
        Me.Default_Intake.Text = "Default Intake Time"
        Me.Default_Intake.UseVisualStyleBackColor = True
        '
        'Int_No
        '
        Me.Int_No.AutoSize = True
        Me.Int_No.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Int_No.Location = New System.Drawing.Point(23, 57)
        Me.Int_No.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Int_No.Name = "Int_No"
        Me.Int_No.Size = New System.Drawing.Size(65, 16)
        Me.Int_No.TabIndex = 98
        Me.Int_No.Text = "Intake No"
        Me.Int_No.Visible = False
        '
        'Int_Time
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(972, 396)
        Me.Controls.Add(Me.Int_No)
        Me.Controls.Add(Me.Default_Intake)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Intake_color_Set)
        Me.Controls.Add(Me.New_Intake_Name)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Time_Use)
        Me.Controls.Add(Me.Cust_Shrt_HS)
        Me.Controls.Add(Me.Cust_Shrt_SP)
        Me.Controls.Add(Me.Cust_Shrt_PM)
        Me.Controls.Add(Me.Cust_Shrt_AM)
        Me.Controls.Add(Me.Custom_HS)
        Me.Controls.Add(Me.Custom_SP)
        Me.Controls.Add(Me.custom_PM)
        Me.Controls.Add(Me.Label48)
        Me.Controls.Add(Me.Custom_AM)
        Me.Controls.Add(Me.Err_Label)
        Me.Controls.Add(Me.Bed_Start)
        Me.Controls.Add(Me.Ev_Start)
        Me.Controls.Add(Me.Noon_Start)
        Me.Controls.Add(Me.AM_Start)
        Me.Controls.Add(Me.HS_LD)
        Me.Controls.Add(Me.SP_LD)
        Me.Controls.Add(Me.PM_LD)
        Me.Controls.Add(Me.AM_LD)
        Me.Controls.Add(Me.HS_SD)
        Me.Controls.Add(Me.SP_SD)
        Me.Controls.Add(Me.PM_SD)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.AM_SD)
        Me.Controls.Add(Me.HS_lbl)
        Me.Controls.Add(Me.SP_lbl)
        Me.Controls.Add(Me.PM_lbl)
        Me.Controls.Add(Me.AM_lbl)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Int_Time"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Intake Times"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Time_Use As System.Windows.Forms.Label
    Friend WithEvents Cust_Shrt_HS As System.Windows.Forms.TextBox
    Friend WithEvents Cust_Shrt_SP As System.Windows.Forms.TextBox
    Friend WithEvents Cust_Shrt_PM As System.Windows.Forms.TextBox
    Friend WithEvents Cust_Shrt_AM As System.Windows.Forms.TextBox
    Friend WithEvents Custom_HS As System.Windows.Forms.TextBox
    Friend WithEvents Custom_SP As System.Windows.Forms.TextBox
    Friend WithEvents custom_PM As System.Windows.Forms.TextBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Custom_AM As System.Windows.Forms.TextBox
    Friend WithEvents Err_Label As System.Windows.Forms.Label
    Friend WithEvents Bed_Start As System.Windows.Forms.DateTimePicker
    Friend WithEvents Ev_Start As System.Windows.Forms.DateTimePicker
    Friend WithEvents Noon_Start As System.Windows.Forms.DateTimePicker
    Friend WithEvents AM_Start As System.Windows.Forms.DateTimePicker
    Friend WithEvents HS_LD As System.Windows.Forms.ComboBox
    Friend WithEvents SP_LD As System.Windows.Forms.ComboBox
    Friend WithEvents PM_LD As System.Windows.Forms.ComboBox
    Friend WithEvents AM_LD As System.Windows.Forms.ComboBox
    Friend WithEvents HS_SD As System.Windows.Forms.ComboBox
    Friend WithEvents SP_SD As System.Windows.Forms.ComboBox
    Friend WithEvents PM_SD As System.Windows.Forms.ComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents AM_SD As System.Windows.Forms.ComboBox
    Friend WithEvents HS_lbl As System.Windows.Forms.Label
    Friend WithEvents SP_lbl As System.Windows.Forms.Label
    Friend WithEvents PM_lbl As System.Windows.Forms.Label
    Friend WithEvents AM_lbl As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents New_Intake_Name As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Intake_color_Set As System.Windows.Forms.ComboBox
    Friend WithEvents Default_Intake As System.Windows.Forms.CheckBox
    Friend WithEvents Int_No As System.Windows.Forms.Label

End Class
