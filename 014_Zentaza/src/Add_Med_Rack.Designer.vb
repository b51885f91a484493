<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Add_Med_Rack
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Add_Med_Rack))
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Check = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.NDC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Med_Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DESC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Comment = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Clear = New System.Windows.Forms.Button()
        Me.Select_All = New System.Windows.Forms.Button()
        Me.Search_Button = New System.Windows.Forms.Button()
        Me.SPC_Apply = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.NDC_Srch = New System.Windows.Forms.Button()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.LightYellow
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Check, Me.NDC, Me.Med_Name, Me.DESC, Me.Comment})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Left
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.ShowCellErrors = False
        Me.DataGridView1.ShowCellToolTips = False
        Me.DataGridView1.ShowEditingIcon = False
        Me.DataGridView1.ShowRowErrors = False
        Me.DataGridView1.Size = New System.Drawing.Size(829, 514)
        Me.DataGridView1.TabIndex = 1
        '
        'Check
        '
        Me.Check.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Check.FillWeight = 200.0!
        Me.Check.Frozen = True
        Me.Check.HeaderText = ""
        Me.Check.Name = "Check"
        Me.Check.ReadOnly = True
        Me.Check.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Check.Width = 5
        '
        'NDC
        '
        Me.NDC.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.NDC.Frozen = True
        Me.NDC.HeaderText = "NDC"
        Me.NDC.Name = "NDC"
        Me.NDC.ReadOnly = True
        Me.NDC.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.NDC.Width = 55
        '
        'Med_Name
        '
        Me.Med_Name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Med_Name.FillWeight = 300.0!
        Me.Med_Name.HeaderText = "Med Name"
        Me.Med_Name.Name = "Med_Name"
        Me.Med_Name.ReadOnly = True
        Me.Med_Name.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Med_Name.Width = 84
        '
        'DESC
        '
        Me.DESC.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DESC.HeaderText = "Description"
        Me.DESC.Name = "DESC"
        Me.DESC.ReadOnly = True
        Me.DESC.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DESC.Width = 66
        '
        'Comment
        '
        Me.Comment.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Comment.HeaderText = "Comment"
        Me.Comment.Name = "Comment"
        Me.Comment.ReadOnly = True
        '
        'Clear
        '
        Me.Clear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Clear.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Clear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Clear.Location = New System.Drawing.Point(835, 11)
        Me.Clear.Name = "Clear"
        Me.Clear.Size = New System.Drawing.Size(75, 23)
        Me.Clear.TabIndex = 2
        Me.Clear.Text = "Clear"
        Me.Clear.UseVisualStyleBackColor = False
        '
        'Select_All
        '
        Me.Select_All.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Select_All.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Select_All.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Select_All.Location = New System.Drawing.Point(835, 50)
        Me.Select_All.Name = "Select_All"
        Me.Select_All.Size = New System.Drawing.Size(75, 23)
        Me.Select_All.TabIndex = 3
        Me.Select_All.Text = "Select All"
        Me.Select_All.UseVisualStyleBackColor = False
        '
        'Search_Button
        '
        Me.Search_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Search_Button.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Search_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Search_Button.Image = CType(resources.GetObject("Search_Button.Image"), System.Drawing.Image)
        Me.Search_Button.Location = New System.Drawing.Point(856, 243)
        Me.Search_Button.Name = "Search_Button"
        Me.Search_Button.Size = New System.Drawing.Size(133, 117)
        Me.Search_Button.TabIndex = 47
        Me.Search_Button.Text = "Drug Name Search"
        Me.Search_Button.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Search_Button.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Search_Button.UseVisualStyleBackColor = True
        '
        'SPC_Apply
        '
        Me.SPC_Apply.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SPC_Apply.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.SPC_Apply.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SPC_Apply.Location = New System.Drawing.Point(928, 453)
        Me.SPC_Apply.Name = "SPC_Apply"
        Me.SPC_Apply.Size = New System.Drawing.Size(77, 44)
        Me.SPC_Apply.TabIndex = 50
        Me.SPC_Apply.Text = "Confirm"
        Me.SPC_Apply.UseVisualStyleBackColor = False
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cancel_Button.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(840, 453)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(76, 44)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.UseVisualStyleBackColor = False
        '
        'NDC_Srch
        '
        Me.NDC_Srch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NDC_Srch.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.NDC_Srch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NDC_Srch.Image = CType(resources.GetObject("NDC_Srch.Image"), System.Drawing.Image)
        Me.NDC_Srch.Location = New System.Drawing.Point(856, 109)
        Me.NDC_Srch.Name = "NDC_Srch"
        Me.NDC_Srch.Size = New System.Drawing.Size(133, 117)
        Me.NDC_Srch.TabIndex = 52
        Me.NDC_Srch.Text = "NDC Search"
        Me.NDC_Srch.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.NDC_Srch.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.NDC_Srch.UseVisualStyleBackColor = True
        '
        'Add_Med_Rack
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(39, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(1011, 514)
        Me.Controls.Add(Me.NDC_Srch)
        Me.Controls.Add(Me.SPC_Apply)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.Search_Button)
        Me.Controls.Add(Me.Select_All)
        Me.Controls.Add(Me.Clear)
        Me.Controls.Add(Me.DataGridView1)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(880, 542)
        Me.Name = "Add_Med_Rack"
        Me.ShowIcon = True
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Med Special Process"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Clear As System.Windows.Forms.Button
    Friend WithEvents Select_All As System.Windows.Forms.Button
    Friend WithEvents Search_Button As System.Windows.Forms.Button
    Friend WithEvents SPC_Apply As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents NDC_Srch As System.Windows.Forms.Button
    Friend WithEvents Check As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents NDC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Med_Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DESC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Comment As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
