<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Calendar_Print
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Start_Date = New System.Windows.Forms.DateTimePicker()
        Me.Cal_Comments = New System.Windows.Forms.CheckBox()
        Me.Cal_Facility = New System.Windows.Forms.CheckBox()
        Me.End_Date = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Cal_Facility_Page = New System.Windows.Forms.CheckBox()
        Me.Cal_Suspend = New System.Windows.Forms.CheckBox()
        Me.Other_Info_CB = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK_Button.Location = New System.Drawing.Point(226, 258)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(96, 36)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Print !"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(456, 273)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 21)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Start Date :"
        '
        'Start_Date
        '
        Me.Start_Date.CustomFormat = "ddd, MMM dd yyyy"
        Me.Start_Date.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Start_Date.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Start_Date.Location = New System.Drawing.Point(103, 15)
        Me.Start_Date.Name = "Start_Date"
        Me.Start_Date.Size = New System.Drawing.Size(200, 22)
        Me.Start_Date.TabIndex = 3
        '
        'Cal_Comments
        '
        Me.Cal_Comments.AutoSize = True
        Me.Cal_Comments.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cal_Comments.Location = New System.Drawing.Point(15, 128)
        Me.Cal_Comments.Name = "Cal_Comments"
        Me.Cal_Comments.Size = New System.Drawing.Size(180, 20)
        Me.Cal_Comments.TabIndex = 60
        Me.Cal_Comments.Text = "Include Patient Comments"
        Me.Cal_Comments.UseVisualStyleBackColor = True
        '
        'Cal_Facility
        '
        Me.Cal_Facility.AutoSize = True
        Me.Cal_Facility.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cal_Facility.Location = New System.Drawing.Point(15, 102)
        Me.Cal_Facility.Name = "Cal_Facility"
        Me.Cal_Facility.Size = New System.Drawing.Size(138, 20)
        Me.Cal_Facility.TabIndex = 61
        Me.Cal_Facility.Text = "Include Facility Info"
        Me.Cal_Facility.UseVisualStyleBackColor = True
        '
        'End_Date
        '
        Me.End_Date.CustomFormat = "ddd, MMM dd yyyy"
        Me.End_Date.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.End_Date.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.End_Date.Location = New System.Drawing.Point(103, 43)
        Me.End_Date.Name = "End_Date"
        Me.End_Date.Size = New System.Drawing.Size(200, 22)
        Me.End_Date.TabIndex = 63
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 16)
        Me.Label3.TabIndex = 62
        Me.Label3.Text = "End Date :"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"By Date, Patient Name", "By Date, Facility, Patient"})
        Me.ComboBox1.Location = New System.Drawing.Point(262, 158)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(244, 21)
        Me.ComboBox1.TabIndex = 64
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(259, 141)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(155, 16)
        Me.Label2.TabIndex = 65
        Me.Label2.Text = "Calendar Sort Sequence"
        '
        'Cal_Facility_Page
        '
        Me.Cal_Facility_Page.AutoSize = True
        Me.Cal_Facility_Page.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cal_Facility_Page.Location = New System.Drawing.Point(262, 102)
        Me.Cal_Facility_Page.Name = "Cal_Facility_Page"
        Me.Cal_Facility_Page.Size = New System.Drawing.Size(182, 20)
        Me.Cal_Facility_Page.TabIndex = 66
        Me.Cal_Facility_Page.Text = "New Page for each Facility"
        Me.Cal_Facility_Page.UseVisualStyleBackColor = True
        '
        'Cal_Suspend
        '
        Me.Cal_Suspend.AutoSize = True
        Me.Cal_Suspend.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cal_Suspend.Location = New System.Drawing.Point(15, 180)
        Me.Cal_Suspend.Name = "Cal_Suspend"
        Me.Cal_Suspend.Size = New System.Drawing.Size(189, 20)
        Me.Cal_Suspend.TabIndex = 67
        Me.Cal_Suspend.Text = "Include Suspended Patients"
        Me.Cal_Suspend.UseVisualStyleBackColor = True
        '
        'Other_Info_CB
        '
        Me.Other_Info_CB.AutoSize = True
        Me.Other_Info_CB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Other_Info_CB.Location = New System.Drawing.Point(15, 154)
        Me.Other_Info_CB.Name = "Other_Info_CB"
        Me.Other_Info_CB.Size = New System.Drawing.Size(138, 20)
        Me.Other_Info_CB.TabIndex = 68
        Me.Other_Info_CB.Text = "Include ""Other Info"""
        Me.Other_Info_CB.UseVisualStyleBackColor = True
        '
        'Calendar_Print
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(535, 305)
        Me.Controls.Add(Me.Other_Info_CB)
        Me.Controls.Add(Me.Cal_Suspend)
        Me.Controls.Add(Me.Cal_Facility_Page)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.End_Date)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Cal_Facility)
        Me.Controls.Add(Me.Cal_Comments)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Start_Date)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Calendar_Print"
        Me.ShowIcon = True
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Print Selection"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Start_Date As System.Windows.Forms.DateTimePicker
    Friend WithEvents Cal_Comments As System.Windows.Forms.CheckBox
    Friend WithEvents Cal_Facility As System.Windows.Forms.CheckBox
    Friend WithEvents End_Date As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Cal_Facility_Page As System.Windows.Forms.CheckBox
    Friend WithEvents Cal_Suspend As System.Windows.Forms.CheckBox
    Friend WithEvents Other_Info_CB As System.Windows.Forms.CheckBox
End Class
