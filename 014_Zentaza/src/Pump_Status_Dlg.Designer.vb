<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Pump_Status_Dlg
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Pump_Status_Dlg))
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.SleepMode_StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel12 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Sleep_Mode = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Pressure_StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel11 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Pressure_Txt = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Service_StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel10 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Maintenance_Text = New System.Windows.Forms.ToolStripStatusLabel()
        Me.OverHeat_Image = New System.Windows.Forms.PictureBox()
        Me.Temperature_Lbl = New System.Windows.Forms.Label()
        Me.PumpOnOff_StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Pump_On_Off = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Refresh_Btn = New System.Windows.Forms.Button()
        Me.OverHeat_Temp_Lbl = New System.Windows.Forms.Label()
        Me.SleepMode_StatusStrip.SuspendLayout()
        Me.Pressure_StatusStrip.SuspendLayout()
        Me.Service_StatusStrip.SuspendLayout()
        CType(Me.OverHeat_Image, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PumpOnOff_StatusStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(294, 361)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Close"
        '
        'SleepMode_StatusStrip
        '
        Me.SleepMode_StatusStrip.Dock = System.Windows.Forms.DockStyle.Top
        Me.SleepMode_StatusStrip.Font = New System.Drawing.Font("Segoe UI Semibold", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SleepMode_StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel12, Me.Sleep_Mode})
        Me.SleepMode_StatusStrip.Location = New System.Drawing.Point(0, 105)
        Me.SleepMode_StatusStrip.Name = "SleepMode_StatusStrip"
        Me.SleepMode_StatusStrip.Size = New System.Drawing.Size(373, 35)
        Me.SleepMode_StatusStrip.TabIndex = 16
        Me.SleepMode_StatusStrip.Text = "StatusStrip5"
        '
        'ToolStripStatusLabel12
        '
        Me.ToolStripStatusLabel12.Name = "ToolStripStatusLabel12"
        Me.ToolStripStatusLabel12.Size = New System.Drawing.Size(149, 30)
        Me.ToolStripStatusLabel12.Text = "Sleep Mode :  "
        '
        'Sleep_Mode
        '
        Me.Sleep_Mode.Name = "Sleep_Mode"
        Me.Sleep_Mode.Size = New System.Drawing.Size(51, 30)
        Me.Sleep_Mode.Text = "OFF"
        '
        'Pressure_StatusStrip
        '
        Me.Pressure_StatusStrip.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pressure_StatusStrip.Font = New System.Drawing.Font("Segoe UI Semibold", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pressure_StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel11, Me.Pressure_Txt})
        Me.Pressure_StatusStrip.Location = New System.Drawing.Point(0, 35)
        Me.Pressure_StatusStrip.Name = "Pressure_StatusStrip"
        Me.Pressure_StatusStrip.Size = New System.Drawing.Size(373, 35)
        Me.Pressure_StatusStrip.TabIndex = 15
        Me.Pressure_StatusStrip.Text = "StatusStrip3"
        '
        'ToolStripStatusLabel11
        '
        Me.ToolStripStatusLabel11.Name = "ToolStripStatusLabel11"
        Me.ToolStripStatusLabel11.Size = New System.Drawing.Size(152, 30)
        Me.ToolStripStatusLabel11.Text = "Pressure :        "
        '
        'Pressure_Txt
        '
        Me.Pressure_Txt.Name = "Pressure_Txt"
        Me.Pressure_Txt.Size = New System.Drawing.Size(25, 30)
        Me.Pressure_Txt.Text = "0"
        '
        'Service_StatusStrip
        '
        Me.Service_StatusStrip.Dock = System.Windows.Forms.DockStyle.Top
        Me.Service_StatusStrip.Font = New System.Drawing.Font("Segoe UI Semibold", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Service_StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel10, Me.Maintenance_Text})
        Me.Service_StatusStrip.Location = New System.Drawing.Point(0, 70)
        Me.Service_StatusStrip.Name = "Service_StatusStrip"
        Me.Service_StatusStrip.Size = New System.Drawing.Size(373, 35)
        Me.Service_StatusStrip.TabIndex = 14
        Me.Service_StatusStrip.Text = "StatusStrip2"
        '
        'ToolStripStatusLabel10
        '
        Me.ToolStripStatusLabel10.Name = "ToolStripStatusLabel10"
        Me.ToolStripStatusLabel10.Size = New System.Drawing.Size(150, 30)
        Me.ToolStripStatusLabel10.Text = "Next Service : "
        '
        'Maintenance_Text
        '
        Me.Maintenance_Text.Name = "Maintenance_Text"
        Me.Maintenance_Text.Size = New System.Drawing.Size(96, 30)
        Me.Maintenance_Text.Text = "3000 hrs"
        '
        'OverHeat_Image
        '
        Me.OverHeat_Image.Image = CType(resources.GetObject("OverHeat_Image.Image"), System.Drawing.Image)
        Me.OverHeat_Image.Location = New System.Drawing.Point(83, 150)
        Me.OverHeat_Image.Name = "OverHeat_Image"
        Me.OverHeat_Image.Size = New System.Drawing.Size(202, 141)
        Me.OverHeat_Image.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.OverHeat_Image.TabIndex = 17
        Me.OverHeat_Image.TabStop = False
        '
        'Temperature_Lbl
        '
        Me.Temperature_Lbl.AutoSize = True
        Me.Temperature_Lbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 80.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Temperature_Lbl.Location = New System.Drawing.Point(31, 164)
        Me.Temperature_Lbl.Name = "Temperature_Lbl"
        Me.Temperature_Lbl.Size = New System.Drawing.Size(311, 120)
        Me.Temperature_Lbl.TabIndex = 18
        Me.Temperature_Lbl.Text = "80 °F"
        '
        'PumpOnOff_StatusStrip
        '
        Me.PumpOnOff_StatusStrip.Dock = System.Windows.Forms.DockStyle.Top
        Me.PumpOnOff_StatusStrip.Font = New System.Drawing.Font("Segoe UI Semibold", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PumpOnOff_StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.Pump_On_Off})
        Me.PumpOnOff_StatusStrip.Location = New System.Drawing.Point(0, 0)
        Me.PumpOnOff_StatusStrip.Name = "PumpOnOff_StatusStrip"
        Me.PumpOnOff_StatusStrip.Size = New System.Drawing.Size(373, 35)
        Me.PumpOnOff_StatusStrip.TabIndex = 19
        Me.PumpOnOff_StatusStrip.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(153, 30)
        Me.ToolStripStatusLabel1.Text = "Pump Motor : "
        '
        'Pump_On_Off
        '
        Me.Pump_On_Off.Name = "Pump_On_Off"
        Me.Pump_On_Off.Size = New System.Drawing.Size(51, 30)
        Me.Pump_On_Off.Text = "OFF"
        '
        'Refresh_Btn
        '
        Me.Refresh_Btn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Refresh_Btn.Location = New System.Drawing.Point(12, 346)
        Me.Refresh_Btn.Name = "Refresh_Btn"
        Me.Refresh_Btn.Size = New System.Drawing.Size(93, 38)
        Me.Refresh_Btn.TabIndex = 20
        Me.Refresh_Btn.Text = "Refresh"
        Me.Refresh_Btn.UseVisualStyleBackColor = True
        '
        'OverHeat_Temp_Lbl
        '
        Me.OverHeat_Temp_Lbl.AutoSize = True
        Me.OverHeat_Temp_Lbl.Font = New System.Drawing.Font("Arial Narrow", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OverHeat_Temp_Lbl.ForeColor = System.Drawing.Color.Red
        Me.OverHeat_Temp_Lbl.Location = New System.Drawing.Point(116, 294)
        Me.OverHeat_Temp_Lbl.Name = "OverHeat_Temp_Lbl"
        Me.OverHeat_Temp_Lbl.Size = New System.Drawing.Size(145, 57)
        Me.OverHeat_Temp_Lbl.TabIndex = 21
        Me.OverHeat_Temp_Lbl.Text = "150 °F"
        '
        'Pump_Status_Dlg
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(373, 396)
        Me.Controls.Add(Me.OverHeat_Temp_Lbl)
        Me.Controls.Add(Me.Refresh_Btn)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Temperature_Lbl)
        Me.Controls.Add(Me.OverHeat_Image)
        Me.Controls.Add(Me.SleepMode_StatusStrip)
        Me.Controls.Add(Me.Service_StatusStrip)
        Me.Controls.Add(Me.Pressure_StatusStrip)
        Me.Controls.Add(Me.PumpOnOff_StatusStrip)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Pump_Status_Dlg"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Pump Status"
        Me.SleepMode_StatusStrip.ResumeLayout(False)
        Me.SleepMode_StatusStrip.PerformLayout()
        Me.Pressure_StatusStrip.ResumeLayout(False)
        Me.Pressure_StatusStrip.PerformLayout()
        Me.Service_StatusStrip.ResumeLayout(False)
        Me.Service_StatusStrip.PerformLayout()
        CType(Me.OverHeat_Image, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PumpOnOff_StatusStrip.ResumeLayout(False)
        Me.PumpOnOff_StatusStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents SleepMode_StatusStrip As StatusStrip
    Friend WithEvents ToolStripStatusLabel12 As ToolStripStatusLabel
    Friend WithEvents Sleep_Mode As ToolStripStatusLabel
    Friend WithEvents Pressure_StatusStrip As StatusStrip
    Friend WithEvents ToolStripStatusLabel11 As ToolStripStatusLabel
    Friend WithEvents Pressure_Txt As ToolStripStatusLabel
    Friend WithEvents Service_StatusStrip As StatusStrip
    Friend WithEvents ToolStripStatusLabel10 As ToolStripStatusLabel
    Friend WithEvents Maintenance_Text As ToolStripStatusLabel
    Friend WithEvents OverHeat_Image As PictureBox
    Friend WithEvents Temperature_Lbl As Label
    Friend WithEvents PumpOnOff_StatusStrip As StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents Pump_On_Off As ToolStripStatusLabel
    Friend WithEvents Refresh_Btn As Button
    Friend WithEvents OverHeat_Temp_Lbl As Label
End Class
