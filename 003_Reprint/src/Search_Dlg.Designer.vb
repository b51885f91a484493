<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Search_Dlg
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.AND_Patient = New System.Windows.Forms.Button()
        Me.PAtient = New System.Windows.Forms.TextBox()
        Me.Facility = New System.Windows.Forms.TextBox()
        Me.AND_Facility = New System.Windows.Forms.Button()
        Me.To_Lbl = New System.Windows.Forms.Label()
        Me.End_Date = New System.Windows.Forms.DateTimePicker()
        Me.St_Date = New System.Windows.Forms.DateTimePicker()
        Me.SerNo = New System.Windows.Forms.TextBox()
        Me.And_Serno = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Err_Label = New System.Windows.Forms.Label()
        Me.Validate_Button = New System.Windows.Forms.Button()
        Me.DateRange_Incl = New System.Windows.Forms.CheckBox()
        Me.PrintDate_Incl = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PRint_End = New System.Windows.Forms.DateTimePicker()
        Me.Print_Start = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(185, 308)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 99
        Me.OK_Button.TabStop = False
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 99
        Me.Cancel_Button.TabStop = False
        Me.Cancel_Button.Text = "Cancel"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(144, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Patient Name Contains"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 129)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(118, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Label Date Range"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(105, 16)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Facility Contains"
        '
        'AND_Patient
        '
        Me.AND_Patient.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AND_Patient.Location = New System.Drawing.Point(372, 20)
        Me.AND_Patient.Name = "AND_Patient"
        Me.AND_Patient.Size = New System.Drawing.Size(41, 23)
        Me.AND_Patient.TabIndex = 5
        Me.AND_Patient.TabStop = False
        Me.AND_Patient.Text = "AND"
        Me.AND_Patient.UseVisualStyleBackColor = True
        '
        'PAtient
        '
        Me.PAtient.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PAtient.Location = New System.Drawing.Point(161, 20)
        Me.PAtient.Name = "PAtient"
        Me.PAtient.Size = New System.Drawing.Size(191, 22)
        Me.PAtient.TabIndex = 0
        '
        'Facility
        '
        Me.Facility.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Facility.Location = New System.Drawing.Point(161, 55)
        Me.Facility.Name = "Facility"
        Me.Facility.Size = New System.Drawing.Size(191, 22)
        Me.Facility.TabIndex = 1
        '
        'AND_Facility
        '
        Me.AND_Facility.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AND_Facility.Location = New System.Drawing.Point(372, 55)
        Me.AND_Facility.Name = "AND_Facility"
        Me.AND_Facility.Size = New System.Drawing.Size(41, 23)
        Me.AND_Facility.TabIndex = 8
        Me.AND_Facility.TabStop = False
        Me.AND_Facility.Text = "AND"
        Me.AND_Facility.UseVisualStyleBackColor = True
        '
        'To_Lbl
        '
        Me.To_Lbl.AutoSize = True
        Me.To_Lbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.To_Lbl.Location = New System.Drawing.Point(296, 156)
        Me.To_Lbl.Name = "To_Lbl"
        Me.To_Lbl.Size = New System.Drawing.Size(19, 16)
        Me.To_Lbl.TabIndex = 15
        Me.To_Lbl.Text = "to"
        '
        'End_Date
        '
        Me.End_Date.CustomFormat = "dd MMM yyyy"
        Me.End_Date.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.End_Date.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.End_Date.Location = New System.Drawing.Point(318, 154)
        Me.End_Date.MaxDate = New Date(2100, 12, 31, 0, 0, 0, 0)
        Me.End_Date.MinDate = New Date(2010, 1, 1, 0, 0, 0, 0)
        Me.End_Date.Name = "End_Date"
        Me.End_Date.Size = New System.Drawing.Size(127, 22)
        Me.End_Date.TabIndex = 14
        '
        'St_Date
        '
        Me.St_Date.CustomFormat = "dd MMM yyyy"
        Me.St_Date.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.St_Date.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.St_Date.Location = New System.Drawing.Point(161, 154)
        Me.St_Date.MaxDate = New Date(2100, 12, 31, 0, 0, 0, 0)
        Me.St_Date.MinDate = New Date(1950, 1, 1, 0, 0, 0, 0)
        Me.St_Date.Name = "St_Date"
        Me.St_Date.Size = New System.Drawing.Size(127, 22)
        Me.St_Date.TabIndex = 13
        '
        'SerNo
        '
        Me.SerNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SerNo.Location = New System.Drawing.Point(161, 91)
        Me.SerNo.Name = "SerNo"
        Me.SerNo.Size = New System.Drawing.Size(191, 22)
        Me.SerNo.TabIndex = 16
        '
        'And_Serno
        '
        Me.And_Serno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.And_Serno.Location = New System.Drawing.Point(372, 91)
        Me.And_Serno.Name = "And_Serno"
        Me.And_Serno.Size = New System.Drawing.Size(41, 23)
        Me.And_Serno.TabIndex = 18
        Me.And_Serno.TabStop = False
        Me.And_Serno.Text = "AND"
        Me.And_Serno.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 94)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(149, 16)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Serial Number Contains"
        '
        'Err_Label
        '
        Me.Err_Label.AutoSize = True
        Me.Err_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Err_Label.ForeColor = System.Drawing.Color.Red
        Me.Err_Label.Location = New System.Drawing.Point(10, 261)
        Me.Err_Label.Name = "Err_Label"
        Me.Err_Label.Size = New System.Drawing.Size(55, 16)
        Me.Err_Label.TabIndex = 19
        Me.Err_Label.Text = "Label5"
        '
        'Validate_Button
        '
        Me.Validate_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Validate_Button.Location = New System.Drawing.Point(12, 292)
        Me.Validate_Button.Name = "Validate_Button"
        Me.Validate_Button.Size = New System.Drawing.Size(100, 40)
        Me.Validate_Button.TabIndex = 20
        Me.Validate_Button.Text = "Validate Criterias"
        Me.Validate_Button.UseVisualStyleBackColor = True
        '
        'DateRange_Incl
        '
        Me.DateRange_Incl.AutoSize = True
        Me.DateRange_Incl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateRange_Incl.Location = New System.Drawing.Point(161, 127)
        Me.DateRange_Incl.Name = "DateRange_Incl"
        Me.DateRange_Incl.Size = New System.Drawing.Size(263, 20)
        Me.DateRange_Incl.TabIndex = 21
        Me.DateRange_Incl.Text = "Include Date Range in Selection Criteria"
        Me.DateRange_Incl.UseVisualStyleBackColor = True
        '
        'PrintDate_Incl
        '
        Me.PrintDate_Incl.AutoSize = True
        Me.PrintDate_Incl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrintDate_Incl.Location = New System.Drawing.Point(161, 194)
        Me.PrintDate_Incl.Name = "PrintDate_Incl"
        Me.PrintDate_Incl.Size = New System.Drawing.Size(248, 20)
        Me.PrintDate_Incl.TabIndex = 26
        Me.PrintDate_Incl.Text = "Include Print Date in Selection Criteria"
        Me.PrintDate_Incl.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(296, 223)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(19, 16)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "to"
        '
        'PRint_End
        '
        Me.PRint_End.CustomFormat = "dd MMM yyyy"
        Me.PRint_End.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PRint_End.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.PRint_End.Location = New System.Drawing.Point(318, 221)
        Me.PRint_End.MaxDate = New Date(2100, 12, 31, 0, 0, 0, 0)
        Me.PRint_End.MinDate = New Date(2010, 1, 1, 0, 0, 0, 0)
        Me.PRint_End.Name = "PRint_End"
        Me.PRint_End.Size = New System.Drawing.Size(127, 22)
        Me.PRint_End.TabIndex = 24
        '
        'Print_Start
        '
        Me.Print_Start.CustomFormat = "dd MMM yyyy"
        Me.Print_Start.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Print_Start.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Print_Start.Location = New System.Drawing.Point(161, 221)
        Me.Print_Start.MaxDate = New Date(2100, 12, 31, 0, 0, 0, 0)
        Me.Print_Start.MinDate = New Date(1950, 1, 1, 0, 0, 0, 0)
        Me.Print_Start.Name = "Print_Start"
        Me.Print_Start.Size = New System.Drawing.Size(127, 22)
        Me.Print_Start.TabIndex = 23
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(12, 196)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(103, 16)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "Label Print Date"
        '
        'Search_Dlg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(521, 349)
        Me.Controls.Add(Me.PrintDate_Incl)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.PRint_End)
        Me.Controls.Add(Me.Print_Start)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.DateRange_Incl)
        Me.Controls.Add(Me.Validate_Button)
        Me.Controls.Add(Me.Err_Label)
        Me.Controls.Add(Me.SerNo)
        Me.Controls.Add(Me.And_Serno)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.To_Lbl)
        Me.Controls.Add(Me.End_Date)
        Me.Controls.Add(Me.St_Date)
        Me.Controls.Add(Me.Facility)
        Me.Controls.Add(Me.AND_Facility)
        Me.Controls.Add(Me.PAtient)
        Me.Controls.Add(Me.AND_Patient)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Search_Dlg"
        Me.ShowIcon = True
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Search Archive ..."
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents OK_Button As Button
    Friend WithEvents Cancel_Button As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents AND_Patient As Button
    Friend WithEvents PAtient As TextBox
    Friend WithEvents Facility As TextBox
    Friend WithEvents AND_Facility As Button
    Friend WithEvents To_Lbl As Label
    Friend WithEvents End_Date As DateTimePicker
    Friend WithEvents St_Date As DateTimePicker
    Friend WithEvents SerNo As TextBox
    Friend WithEvents And_Serno As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents Err_Label As Label
    Friend WithEvents Validate_Button As Button
    Friend WithEvents DateRange_Incl As CheckBox
    Friend WithEvents PrintDate_Incl As CheckBox
    Friend WithEvents Label5 As Label
    Friend WithEvents PRint_End As DateTimePicker
    Friend WithEvents Print_Start As DateTimePicker
    Friend WithEvents Label6 As Label
End Class
