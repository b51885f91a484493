' Form1's layout is Visual Fill Board's (018_Zentaza/src/Form1.Designer.vb, built here as one copy);
' this part adds the pick-to-light device controls: test and rack menus, device status labels, refresh
' button and the vacuum pump panel.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form1

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Camera As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents FLineMed As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Video_FB As System.Windows.Forms.PictureBox
    Public GB_Top_Space As Integer

    Public Sub New()
        InitializeComponent()
        InitializeDeviceComponent()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeDeviceComponent()
        Me.TestDeviceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Test28CellsBoardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Test32CellsBoardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestPillRackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PillRackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdjustBrightnessToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Status_32 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Status_28 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel7 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Status_Rack = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel9 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Status_Pump = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Refresh_Btn = New System.Windows.Forms.Button()
        Me.QM_Debug = New System.Windows.Forms.PictureBox()
        Me.Pump_On_Off = New System.Windows.Forms.HScrollBar()
        Me.Pump_On_Off_Text = New System.Windows.Forms.Label()
        Me.Fan_Speed = New XComponent.SliderBar.MACTrackBar()
        Me.Show_Pump_Status_Btn = New System.Windows.Forms.Button()
        Me.Pump_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'Menus
        '
        Me.Test28CellsBoardToolStripMenuItem.Text = "Test 28 Cells Board"
        Me.Test32CellsBoardToolStripMenuItem.Text = "Test 32 Cells Board"
        Me.TestPillRackToolStripMenuItem.Text = "Test Pill Rack"
        Me.TestDeviceToolStripMenuItem.Name = "TestDeviceToolStripMenuItem"
        Me.TestDeviceToolStripMenuItem.Text = "Test Devices"
        Me.TestDeviceToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TestDeviceToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Test28CellsBoardToolStripMenuItem, Me.Test32CellsBoardToolStripMenuItem, Me.TestPillRackToolStripMenuItem})
        Me.PillRackToolStripMenuItem.Name = "PillRackToolStripMenuItem"
        Me.PillRackToolStripMenuItem.Text = "Pill Rack"
        Me.AdjustBrightnessToolStripMenuItem.Name = "AdjustBrightnessToolStripMenuItem"
        Me.AdjustBrightnessToolStripMenuItem.Text = "Adjust Brightness"
        Me.ReportingToolStripMenuItem.Name = "ReportingToolStripMenuItem"
        Me.ReportingToolStripMenuItem.Text = "Reporting"
        Me.ReportingToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ConfigurationToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PillRackToolStripMenuItem, Me.AdjustBrightnessToolStripMenuItem})
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TestDeviceToolStripMenuItem, Me.ReportingToolStripMenuItem})
        '
        'Device status labels
        '
        Me.ToolStripStatusLabel2.Text = "|"
        Me.Status_32.Name = "Status_32"
        Me.Status_32.Text = "32 Cells"
        Me.ToolStripStatusLabel3.Text = "|"
        Me.Status_28.Name = "Status_28"
        Me.Status_28.Text = "28 Cells"
        Me.ToolStripStatusLabel7.Text = "|"
        Me.Status_Rack.Name = "Status_Rack"
        Me.Status_Rack.Text = "Pill Rack"
        Me.ToolStripStatusLabel9.Text = "|"
        Me.Status_Pump.Name = "Status_Pump"
        Me.Status_Pump.Text = "Pump"
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel2, Me.Status_32, Me.ToolStripStatusLabel3, Me.Status_28, Me.ToolStripStatusLabel7, Me.Status_Rack, Me.ToolStripStatusLabel9, Me.Status_Pump})
        Me.StatusStrip1.AutoSize = True
        Me.StatusStrip1.Location = New System.Drawing.Point(560, 790)
        '
        'Refresh_Btn
        '
        Me.Refresh_Btn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Refresh_Btn.Location = New System.Drawing.Point(470, 790)
        Me.Refresh_Btn.Name = "Refresh_Btn"
        Me.Refresh_Btn.Size = New System.Drawing.Size(80, 23)
        Me.Refresh_Btn.Text = "Refresh"
        Me.ToolTip1.SetToolTip(Me.Refresh_Btn, "Detect the pick-to-light devices again")
        '
        'QM_Debug
        '
        Me.QM_Debug.Location = New System.Drawing.Point(440, 790)
        Me.QM_Debug.Name = "QM_Debug"
        Me.QM_Debug.Size = New System.Drawing.Size(22, 22)
        Me.QM_Debug.Visible = False
        '
        'Pump panel
        '
        Me.Pump_GroupBox.Location = New System.Drawing.Point(900, 640)
        Me.Pump_GroupBox.Size = New System.Drawing.Size(190, 140)
        Me.Pump_GroupBox.Text = "Vacuum Pump"
        Me.Pump_On_Off.Location = New System.Drawing.Point(10, 20)
        Me.Pump_On_Off.Maximum = 1
        Me.Pump_On_Off.LargeChange = 1
        Me.Pump_On_Off.Name = "Pump_On_Off"
        Me.Pump_On_Off.Size = New System.Drawing.Size(60, 20)
        Me.Pump_On_Off_Text.Location = New System.Drawing.Point(80, 22)
        Me.Pump_On_Off_Text.Name = "Pump_On_Off_Text"
        Me.Pump_On_Off_Text.Size = New System.Drawing.Size(100, 18)
        Me.Pump_On_Off_Text.Text = "OFF"
        Me.Fan_Speed.Location = New System.Drawing.Point(10, 48)
        Me.Fan_Speed.Minimum = 0
        Me.Fan_Speed.Maximum = 5
        Me.Fan_Speed.Name = "Fan_Speed"
        Me.Fan_Speed.Size = New System.Drawing.Size(170, 45)
        Me.Show_Pump_Status_Btn.Location = New System.Drawing.Point(10, 100)
        Me.Show_Pump_Status_Btn.Name = "Show_Pump_Status_Btn"
        Me.Show_Pump_Status_Btn.Size = New System.Drawing.Size(170, 28)
        Me.Show_Pump_Status_Btn.Text = "Pump Status"
        Me.Pump_GroupBox.Controls.Add(Me.Pump_On_Off)
        Me.Pump_GroupBox.Controls.Add(Me.Pump_On_Off_Text)
        Me.Pump_GroupBox.Controls.Add(Me.Fan_Speed)
        Me.Pump_GroupBox.Controls.Add(Me.Show_Pump_Status_Btn)
        Me.Pump_Timer.Interval = 1000
        '
        'Form1
        '
        Me.Controls.Add(Me.Refresh_Btn)
        Me.Controls.Add(Me.QM_Debug)
        Me.Text = "Zentaza Pick-To-Light"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
