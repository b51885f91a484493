<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QR_Search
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(QR_Search))
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.MVR_Generate = New System.Windows.Forms.Button()
        Me.MDC_Generate = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Select_All = New System.Windows.Forms.Button()
        Me.Clear_Button = New System.Windows.Forms.Button()
        Me.Guid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FacID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Patient_Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prt_Date = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prt_Type = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Start_Date = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PackID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cancel_Button.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(783, 642)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 30)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.TabStop = False
        Me.Cancel_Button.Text = "Close"
        Me.Cancel_Button.UseVisualStyleBackColor = False
        '
        'MVR_Generate
        '
        Me.MVR_Generate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MVR_Generate.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MVR_Generate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MVR_Generate.Location = New System.Drawing.Point(729, 226)
        Me.MVR_Generate.Name = "MVR_Generate"
        Me.MVR_Generate.Size = New System.Drawing.Size(121, 69)
        Me.MVR_Generate.TabIndex = 21
        Me.MVR_Generate.TabStop = False
        Me.MVR_Generate.Text = "Generate Verification Report"
        Me.MVR_Generate.UseVisualStyleBackColor = False
        '
        'MDC_Generate
        '
        Me.MDC_Generate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MDC_Generate.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MDC_Generate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MDC_Generate.Location = New System.Drawing.Point(560, 226)
        Me.MDC_Generate.Name = "MDC_Generate"
        Me.MDC_Generate.Size = New System.Drawing.Size(133, 69)
        Me.MDC_Generate.TabIndex = 5
        Me.MDC_Generate.TabStop = False
        Me.MDC_Generate.Text = "Generate Delivery Checklist"
        Me.MDC_Generate.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(560, 129)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Pack Search"
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(560, 145)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(290, 22)
        Me.TextBox1.TabIndex = 0
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Guid, Me.FacID, Me.Patient_Name, Me.Prt_Date, Me.Prt_Type, Me.Start_Date, Me.PackID})
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersWidth = 25
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.ShowCellErrors = False
        Me.DataGridView1.ShowCellToolTips = False
        Me.DataGridView1.ShowEditingIcon = False
        Me.DataGridView1.ShowRowErrors = False
        Me.DataGridView1.Size = New System.Drawing.Size(536, 681)
        Me.DataGridView1.TabIndex = 1
        Me.DataGridView1.TabStop = False
        '
        'Select_All
        '
        Me.Select_All.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Select_All.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Select_All.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Select_All.Location = New System.Drawing.Point(560, 12)
        Me.Select_All.Name = "Select_All"
        Me.Select_All.Size = New System.Drawing.Size(95, 50)
        Me.Select_All.TabIndex = 3
        Me.Select_All.TabStop = False
        Me.Select_All.Text = "Remove Pack Selected"
        Me.Select_All.UseVisualStyleBackColor = False
        '
        'Clear_Button
        '
        Me.Clear_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Clear_Button.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Clear_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Clear_Button.Location = New System.Drawing.Point(729, 12)
        Me.Clear_Button.Name = "Clear_Button"
        Me.Clear_Button.Size = New System.Drawing.Size(95, 50)
        Me.Clear_Button.TabIndex = 22
        Me.Clear_Button.TabStop = False
        Me.Clear_Button.Text = "Clear All Packs"
        Me.Clear_Button.UseVisualStyleBackColor = False
        '
        'Guid
        '
        Me.Guid.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Guid.HeaderText = "Guid"
        Me.Guid.Name = "Guid"
        Me.Guid.ReadOnly = True
        Me.Guid.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Guid.Visible = False
        Me.Guid.Width = 35
        '
        'FacID
        '
        Me.FacID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.FacID.HeaderText = "Facility"
        Me.FacID.Name = "FacID"
        Me.FacID.ReadOnly = True
        Me.FacID.Width = 64
        '
        'Patient_Name
        '
        Me.Patient_Name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Patient_Name.FillWeight = 300.0!
        Me.Patient_Name.HeaderText = "Name"
        Me.Patient_Name.Name = "Patient_Name"
        Me.Patient_Name.ReadOnly = True
        Me.Patient_Name.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Patient_Name.Width = 60
        '
        'Prt_Date
        '
        Me.Prt_Date.HeaderText = "Print_Date"
        Me.Prt_Date.Name = "Prt_Date"
        Me.Prt_Date.ReadOnly = True
        Me.Prt_Date.Width = 82
        '
        'Prt_Type
        '
        Me.Prt_Type.HeaderText = "Type"
        Me.Prt_Type.Name = "Prt_Type"
        Me.Prt_Type.ReadOnly = True
        Me.Prt_Type.Width = 56
        '
        'Start_Date
        '
        Me.Start_Date.HeaderText = "Date Range"
        Me.Start_Date.Name = "Start_Date"
        Me.Start_Date.ReadOnly = True
        Me.Start_Date.Width = 90
        '
        'PackID
        '
        Me.PackID.HeaderText = "PackID"
        Me.PackID.Name = "PackID"
        Me.PackID.ReadOnly = True
        Me.PackID.Visible = False
        Me.PackID.Width = 68
        '
        'QR_Search
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(39, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(864, 684)
        Me.ControlBox = False
        Me.Controls.Add(Me.Clear_Button)
        Me.Controls.Add(Me.MVR_Generate)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.MDC_Generate)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Select_All)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(880, 542)
        Me.Name = "QR_Search"
        Me.ShowIcon = True
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Packs Process"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents MDC_Generate As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Select_All As System.Windows.Forms.Button
    Friend WithEvents MVR_Generate As System.Windows.Forms.Button
    Friend WithEvents Clear_Button As System.Windows.Forms.Button
    Friend WithEvents Guid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FacID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Patient_Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Prt_Date As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Prt_Type As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Start_Date As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PackID As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
