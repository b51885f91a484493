<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Reports_PTL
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Reports_PTL))
        Me.GroupBox_Period = New System.Windows.Forms.GroupBox()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.Rpt_From_TimePicker = New System.Windows.Forms.DateTimePicker()
        Me.Rpt_To_TimePicker = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox_Rpt = New System.Windows.Forms.GroupBox()
        Me.Rpt_About_To_Expire = New System.Windows.Forms.RadioButton()
        Me.Rpt_Replenish_Hist = New System.Windows.Forms.RadioButton()
        Me.Rpt_Rack_Setup = New System.Windows.Forms.RadioButton()
        Me.Rpt_Batch_Usage = New System.Windows.Forms.RadioButton()
        Me.Rpt_NDC_Usage = New System.Windows.Forms.RadioButton()
        Me.Rpt_Show_Btn = New System.Windows.Forms.Button()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox_Period.SuspendLayout()
        Me.GroupBox_Rpt.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox_Period
        '
        Me.GroupBox_Period.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox_Period.Controls.Add(Me.Label103)
        Me.GroupBox_Period.Controls.Add(Me.Label102)
        Me.GroupBox_Period.Controls.Add(Me.Rpt_From_TimePicker)
        Me.GroupBox_Period.Controls.Add(Me.Rpt_To_TimePicker)
        Me.GroupBox_Period.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_Period.Location = New System.Drawing.Point(233, 18)
        Me.GroupBox_Period.Name = "GroupBox_Period"
        Me.GroupBox_Period.Size = New System.Drawing.Size(200, 141)
        Me.GroupBox_Period.TabIndex = 128
        Me.GroupBox_Period.TabStop = False
        Me.GroupBox_Period.Text = "Period"
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label103.Location = New System.Drawing.Point(6, 31)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(43, 15)
        Me.Label103.TabIndex = 103
        Me.Label103.Text = "From :"
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.Location = New System.Drawing.Point(23, 69)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(26, 15)
        Me.Label102.TabIndex = 104
        Me.Label102.Text = "To :"
        '
        'Rpt_From_TimePicker
        '
        Me.Rpt_From_TimePicker.CustomFormat = "MM/dd/yyyy"
        Me.Rpt_From_TimePicker.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rpt_From_TimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Rpt_From_TimePicker.Location = New System.Drawing.Point(60, 27)
        Me.Rpt_From_TimePicker.Margin = New System.Windows.Forms.Padding(2)
        Me.Rpt_From_TimePicker.MaxDate = New Date(2999, 12, 31, 0, 0, 0, 0)
        Me.Rpt_From_TimePicker.MinDate = New Date(2015, 1, 1, 0, 0, 0, 0)
        Me.Rpt_From_TimePicker.Name = "Rpt_From_TimePicker"
        Me.Rpt_From_TimePicker.Size = New System.Drawing.Size(91, 23)
        Me.Rpt_From_TimePicker.TabIndex = 105
        Me.Rpt_From_TimePicker.TabStop = False
        '
        'Rpt_To_TimePicker
        '
        Me.Rpt_To_TimePicker.CustomFormat = "MM/dd/yyyy"
        Me.Rpt_To_TimePicker.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rpt_To_TimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Rpt_To_TimePicker.Location = New System.Drawing.Point(60, 65)
        Me.Rpt_To_TimePicker.Margin = New System.Windows.Forms.Padding(2)
        Me.Rpt_To_TimePicker.MaxDate = New Date(2999, 12, 31, 0, 0, 0, 0)
        Me.Rpt_To_TimePicker.MinDate = New Date(2015, 1, 1, 0, 0, 0, 0)
        Me.Rpt_To_TimePicker.Name = "Rpt_To_TimePicker"
        Me.Rpt_To_TimePicker.Size = New System.Drawing.Size(91, 23)
        Me.Rpt_To_TimePicker.TabIndex = 106
        Me.Rpt_To_TimePicker.TabStop = False
        '
        'GroupBox_Rpt
        '
        Me.GroupBox_Rpt.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox_Rpt.Controls.Add(Me.Rpt_About_To_Expire)
        Me.GroupBox_Rpt.Controls.Add(Me.Rpt_Replenish_Hist)
        Me.GroupBox_Rpt.Controls.Add(Me.Rpt_Rack_Setup)
        Me.GroupBox_Rpt.Controls.Add(Me.Rpt_Batch_Usage)
        Me.GroupBox_Rpt.Controls.Add(Me.Rpt_NDC_Usage)
        Me.GroupBox_Rpt.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_Rpt.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox_Rpt.Name = "GroupBox_Rpt"
        Me.GroupBox_Rpt.Size = New System.Drawing.Size(199, 147)
        Me.GroupBox_Rpt.TabIndex = 127
        Me.GroupBox_Rpt.TabStop = False
        Me.GroupBox_Rpt.Text = "Reports"
        '
        'Rpt_About_To_Expire
        '
        Me.Rpt_About_To_Expire.AutoSize = True
        Me.Rpt_About_To_Expire.Location = New System.Drawing.Point(9, 114)
        Me.Rpt_About_To_Expire.Name = "Rpt_About_To_Expire"
        Me.Rpt_About_To_Expire.Size = New System.Drawing.Size(144, 19)
        Me.Rpt_About_To_Expire.TabIndex = 127
        Me.Rpt_About_To_Expire.TabStop = True
        Me.Rpt_About_To_Expire.Text = "Meds About to Expire"
        Me.Rpt_About_To_Expire.UseVisualStyleBackColor = True
        '
        'Rpt_Replenish_Hist
        '
        Me.Rpt_Replenish_Hist.AutoSize = True
        Me.Rpt_Replenish_Hist.Location = New System.Drawing.Point(9, 90)
        Me.Rpt_Replenish_Hist.Name = "Rpt_Replenish_Hist"
        Me.Rpt_Replenish_Hist.Size = New System.Drawing.Size(150, 19)
        Me.Rpt_Replenish_Hist.TabIndex = 126
        Me.Rpt_Replenish_Hist.TabStop = True
        Me.Rpt_Replenish_Hist.Text = "Replenishment History"
        Me.Rpt_Replenish_Hist.UseVisualStyleBackColor = True
        '
        'Rpt_Rack_Setup
        '
        Me.Rpt_Rack_Setup.AutoSize = True
        Me.Rpt_Rack_Setup.Location = New System.Drawing.Point(9, 67)
        Me.Rpt_Rack_Setup.Name = "Rpt_Rack_Setup"
        Me.Rpt_Rack_Setup.Size = New System.Drawing.Size(130, 19)
        Me.Rpt_Rack_Setup.TabIndex = 125
        Me.Rpt_Rack_Setup.TabStop = True
        Me.Rpt_Rack_Setup.Text = "Current Rack Setup"
        Me.Rpt_Rack_Setup.UseVisualStyleBackColor = True
        '
        'Rpt_Batch_Usage
        '
        Me.Rpt_Batch_Usage.AutoSize = True
        Me.Rpt_Batch_Usage.Location = New System.Drawing.Point(9, 44)
        Me.Rpt_Batch_Usage.Name = "Rpt_Batch_Usage"
        Me.Rpt_Batch_Usage.Size = New System.Drawing.Size(127, 19)
        Me.Rpt_Batch_Usage.TabIndex = 124
        Me.Rpt_Batch_Usage.TabStop = True
        Me.Rpt_Batch_Usage.Text = "Lot Number Usage"
        Me.Rpt_Batch_Usage.UseVisualStyleBackColor = True
        '
        'Rpt_NDC_Usage
        '
        Me.Rpt_NDC_Usage.AutoSize = True
        Me.Rpt_NDC_Usage.Location = New System.Drawing.Point(9, 21)
        Me.Rpt_NDC_Usage.Name = "Rpt_NDC_Usage"
        Me.Rpt_NDC_Usage.Size = New System.Drawing.Size(144, 19)
        Me.Rpt_NDC_Usage.TabIndex = 123
        Me.Rpt_NDC_Usage.TabStop = True
        Me.Rpt_NDC_Usage.Text = "NDC Usage by Drawer"
        Me.Rpt_NDC_Usage.UseVisualStyleBackColor = True
        '
        'Rpt_Show_Btn
        '
        Me.Rpt_Show_Btn.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Rpt_Show_Btn.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rpt_Show_Btn.Location = New System.Drawing.Point(173, 201)
        Me.Rpt_Show_Btn.Name = "Rpt_Show_Btn"
        Me.Rpt_Show_Btn.Size = New System.Drawing.Size(91, 34)
        Me.Rpt_Show_Btn.TabIndex = 125
        Me.Rpt_Show_Btn.Text = "Show Report"
        Me.Rpt_Show_Btn.UseVisualStyleBackColor = False
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Button1.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(369, 212)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 129
        Me.Button1.Text = "Close"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Reports_PTL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(456, 247)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox_Period)
        Me.Controls.Add(Me.GroupBox_Rpt)
        Me.Controls.Add(Me.Rpt_Show_Btn)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Reports_PTL"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Reports"
        Me.GroupBox_Period.ResumeLayout(False)
        Me.GroupBox_Period.PerformLayout()
        Me.GroupBox_Rpt.ResumeLayout(False)
        Me.GroupBox_Rpt.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox_Period As System.Windows.Forms.GroupBox
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents Rpt_From_TimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents Rpt_To_TimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox_Rpt As System.Windows.Forms.GroupBox
    Friend WithEvents Rpt_Rack_Setup As System.Windows.Forms.RadioButton
    Friend WithEvents Rpt_Batch_Usage As System.Windows.Forms.RadioButton
    Friend WithEvents Rpt_NDC_Usage As System.Windows.Forms.RadioButton
    Friend WithEvents Rpt_Show_Btn As System.Windows.Forms.Button
    Friend WithEvents Rpt_Replenish_Hist As System.Windows.Forms.RadioButton
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Rpt_About_To_Expire As System.Windows.Forms.RadioButton
End Class
