<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Pill_Rack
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Pill_Rack))
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Drawer_No = New System.Windows.Forms.ComboBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.NDC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Unit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Drug_Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Add_Med_Btn = New System.Windows.Forms.Button()
        Me.Del_Med_Btn = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Vacuum = New System.Windows.Forms.TrackBar()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Swtich_Unit = New System.Windows.Forms.Button()
        Me.Drawer_Barcode = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Barcode_Btn = New System.Windows.Forms.Button()
        Me.Replenish_Button = New System.Windows.Forms.Button()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.Pill_Barcode_Btn = New System.Windows.Forms.Button()
        Me.Med_Photo = New System.Windows.Forms.PictureBox()
        Me.NDC_Srch = New System.Windows.Forms.Button()
        Me.PTL_Rack_11 = New System.Windows.Forms.CheckBox()
        Me.QM_Rack_11 = New System.Windows.Forms.PictureBox()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Vacuum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Med_Photo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QM_Rack_11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancel_Button.Location = New System.Drawing.Point(851, 358)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(73, 28)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.TabStop = False
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.UseVisualStyleBackColor = False
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.OK_Button.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OK_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK_Button.Location = New System.Drawing.Point(420, 347)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(115, 39)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.TabStop = False
        Me.OK_Button.Text = "Save && Exit"
        Me.OK_Button.UseVisualStyleBackColor = False
        '
        'Drawer_No
        '
        Me.Drawer_No.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Drawer_No.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Drawer_No.FormattingEnabled = True
        Me.Drawer_No.Location = New System.Drawing.Point(15, 33)
        Me.Drawer_No.Name = "Drawer_No"
        Me.Drawer_No.Size = New System.Drawing.Size(134, 24)
        Me.Drawer_No.TabIndex = 17
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 800
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(108, 16)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Drawer Number :"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NDC, Me.Unit, Me.Drug_Name})
        Me.DataGridView1.Location = New System.Drawing.Point(170, 33)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(545, 108)
        Me.DataGridView1.TabIndex = 19
        Me.DataGridView1.TabStop = False
        '
        'NDC
        '
        Me.NDC.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.NDC.HeaderText = "NDC"
        Me.NDC.Name = "NDC"
        Me.NDC.ReadOnly = True
        Me.NDC.Width = 55
        '
        'Unit
        '
        Me.Unit.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Unit.HeaderText = "Unit"
        Me.Unit.Name = "Unit"
        Me.Unit.ReadOnly = True
        Me.Unit.Width = 51
        '
        'Drug_Name
        '
        Me.Drug_Name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Drug_Name.HeaderText = "Med Name"
        Me.Drug_Name.Name = "Drug_Name"
        Me.Drug_Name.ReadOnly = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(167, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 16)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "Med in Drawer"
        '
        'Add_Med_Btn
        '
        Me.Add_Med_Btn.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Add_Med_Btn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Add_Med_Btn.Location = New System.Drawing.Point(169, 147)
        Me.Add_Med_Btn.Name = "Add_Med_Btn"
        Me.Add_Med_Btn.Size = New System.Drawing.Size(75, 27)
        Me.Add_Med_Btn.TabIndex = 21
        Me.Add_Med_Btn.TabStop = False
        Me.Add_Med_Btn.Text = "Add Med"
        Me.Add_Med_Btn.UseVisualStyleBackColor = False
        '
        'Del_Med_Btn
        '
        Me.Del_Med_Btn.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Del_Med_Btn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Del_Med_Btn.Location = New System.Drawing.Point(250, 147)
        Me.Del_Med_Btn.Name = "Del_Med_Btn"
        Me.Del_Med_Btn.Size = New System.Drawing.Size(107, 27)
        Me.Del_Med_Btn.TabIndex = 22
        Me.Del_Med_Btn.TabStop = False
        Me.Del_Med_Btn.Text = "Remove Med"
        Me.Del_Med_Btn.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(15, 74)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(134, 78)
        Me.Button3.TabIndex = 23
        Me.Button3.TabStop = False
        Me.Button3.Text = "Scan Database and Auto Select Most Frequently Used NDC's"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Vacuum
        '
        Me.Vacuum.AutoSize = False
        Me.Vacuum.BackColor = System.Drawing.Color.White
        Me.Vacuum.Cursor = System.Windows.Forms.Cursors.Default
        Me.Vacuum.LargeChange = 1
        Me.Vacuum.Location = New System.Drawing.Point(725, 158)
        Me.Vacuum.Maximum = 5
        Me.Vacuum.Name = "Vacuum"
        Me.Vacuum.Size = New System.Drawing.Size(201, 44)
        Me.Vacuum.TabIndex = 55
        Me.Vacuum.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(769, 136)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(109, 16)
        Me.Label3.TabIndex = 56
        Me.Label3.Text = "Vacuum Strength"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(730, 203)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(126, 16)
        Me.Label4.TabIndex = 57
        Me.Label4.Text = "Min . . . . . . . . . . .  Max"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(779, 240)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(93, 28)
        Me.Button1.TabIndex = 58
        Me.Button1.TabStop = False
        Me.Button1.Text = "Show Rack"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Swtich_Unit
        '
        Me.Swtich_Unit.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Swtich_Unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Swtich_Unit.Location = New System.Drawing.Point(593, 147)
        Me.Swtich_Unit.Name = "Swtich_Unit"
        Me.Swtich_Unit.Size = New System.Drawing.Size(122, 27)
        Me.Swtich_Unit.TabIndex = 59
        Me.Swtich_Unit.TabStop = False
        Me.Swtich_Unit.Text = "Switch Units"
        Me.Swtich_Unit.UseVisualStyleBackColor = False
        '
        'Drawer_Barcode
        '
        Me.Drawer_Barcode.Enabled = False
        Me.Drawer_Barcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Drawer_Barcode.Location = New System.Drawing.Point(301, 228)
        Me.Drawer_Barcode.Name = "Drawer_Barcode"
        Me.Drawer_Barcode.Size = New System.Drawing.Size(184, 22)
        Me.Drawer_Barcode.TabIndex = 60
        Me.Drawer_Barcode.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(170, 230)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(128, 16)
        Me.Label5.TabIndex = 61
        Me.Label5.Text = "Drawer Barcode :"
        '
        'Barcode_Btn
        '
        Me.Barcode_Btn.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Barcode_Btn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Barcode_Btn.Location = New System.Drawing.Point(491, 224)
        Me.Barcode_Btn.Name = "Barcode_Btn"
        Me.Barcode_Btn.Size = New System.Drawing.Size(147, 30)
        Me.Barcode_Btn.TabIndex = 62
        Me.Barcode_Btn.TabStop = False
        Me.Barcode_Btn.Text = "Associate Barcode"
        Me.Barcode_Btn.UseVisualStyleBackColor = False
        '
        'Replenish_Button
        '
        Me.Replenish_Button.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Replenish_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Replenish_Button.Location = New System.Drawing.Point(173, 282)
        Me.Replenish_Button.Name = "Replenish_Button"
        Me.Replenish_Button.Size = New System.Drawing.Size(147, 30)
        Me.Replenish_Button.TabIndex = 63
        Me.Replenish_Button.TabStop = False
        Me.Replenish_Button.Text = "Replenish Drawer"
        Me.Replenish_Button.UseVisualStyleBackColor = False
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
        'Pill_Barcode_Btn
        '
        Me.Pill_Barcode_Btn.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Pill_Barcode_Btn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pill_Barcode_Btn.Location = New System.Drawing.Point(363, 147)
        Me.Pill_Barcode_Btn.Name = "Pill_Barcode_Btn"
        Me.Pill_Barcode_Btn.Size = New System.Drawing.Size(197, 27)
        Me.Pill_Barcode_Btn.TabIndex = 64
        Me.Pill_Barcode_Btn.TabStop = False
        Me.Pill_Barcode_Btn.Text = "Associate Pill Botlle Barcode"
        Me.Pill_Barcode_Btn.UseVisualStyleBackColor = False
        '
        'Med_Photo
        '
        Me.Med_Photo.Location = New System.Drawing.Point(772, 33)
        Me.Med_Photo.Name = "Med_Photo"
        Me.Med_Photo.Size = New System.Drawing.Size(100, 81)
        Me.Med_Photo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Med_Photo.TabIndex = 54
        Me.Med_Photo.TabStop = False
        '
        'NDC_Srch
        '
        Me.NDC_Srch.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.NDC_Srch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NDC_Srch.Image = CType(resources.GetObject("NDC_Srch.Image"), System.Drawing.Image)
        Me.NDC_Srch.Location = New System.Drawing.Point(15, 171)
        Me.NDC_Srch.Name = "NDC_Srch"
        Me.NDC_Srch.Size = New System.Drawing.Size(134, 112)
        Me.NDC_Srch.TabIndex = 53
        Me.NDC_Srch.TabStop = False
        Me.NDC_Srch.Text = "NDC Search"
        Me.NDC_Srch.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.NDC_Srch.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.NDC_Srch.UseVisualStyleBackColor = True
        '
        'PTL_Rack_11
        '
        Me.PTL_Rack_11.AutoSize = True
        Me.PTL_Rack_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PTL_Rack_11.Location = New System.Drawing.Point(15, 368)
        Me.PTL_Rack_11.Name = "PTL_Rack_11"
        Me.PTL_Rack_11.Size = New System.Drawing.Size(219, 17)
        Me.PTL_Rack_11.TabIndex = 65
        Me.PTL_Rack_11.Text = "Use Full 11-Digit NDC for Drawers"
        Me.PTL_Rack_11.UseVisualStyleBackColor = True
        '
        'QM_Rack_11
        '
        Me.QM_Rack_11.BackColor = System.Drawing.Color.LightYellow
        Me.QM_Rack_11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_Rack_11.ErrorImage = Nothing
        Me.QM_Rack_11.InitialImage = Nothing
        Me.QM_Rack_11.Location = New System.Drawing.Point(250, 368)
        Me.QM_Rack_11.Name = "QM_Rack_11"
        Me.QM_Rack_11.Size = New System.Drawing.Size(16, 16)
        Me.QM_Rack_11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_Rack_11.TabIndex = 66
        Me.QM_Rack_11.TabStop = False
        '
        'Pill_Rack
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(934, 398)
        Me.Controls.Add(Me.QM_Rack_11)
        Me.Controls.Add(Me.PTL_Rack_11)
        Me.Controls.Add(Me.Pill_Barcode_Btn)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.Replenish_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Barcode_Btn)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Drawer_Barcode)
        Me.Controls.Add(Me.Swtich_Unit)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Vacuum)
        Me.Controls.Add(Me.Med_Photo)
        Me.Controls.Add(Me.NDC_Srch)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Del_Med_Btn)
        Me.Controls.Add(Me.Add_Med_Btn)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Drawer_No)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Pill_Rack"
        Me.ShowIcon = True
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Pill Rack Config"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Vacuum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Med_Photo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QM_Rack_11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Drawer_No As System.Windows.Forms.ComboBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Add_Med_Btn As System.Windows.Forms.Button
    Friend WithEvents Del_Med_Btn As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents NDC_Srch As System.Windows.Forms.Button
    Friend WithEvents Med_Photo As System.Windows.Forms.PictureBox
    Friend WithEvents Vacuum As System.Windows.Forms.TrackBar
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Drug_Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Unit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NDC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Swtich_Unit As System.Windows.Forms.Button
    Friend WithEvents Drawer_Barcode As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Barcode_Btn As System.Windows.Forms.Button
    Friend WithEvents Replenish_Button As System.Windows.Forms.Button
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents Pill_Barcode_Btn As System.Windows.Forms.Button
    Friend WithEvents PTL_Rack_11 As System.Windows.Forms.CheckBox
    Friend WithEvents QM_Rack_11 As System.Windows.Forms.PictureBox
End Class
