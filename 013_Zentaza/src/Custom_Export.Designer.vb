<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Custom_Export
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
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Custom_Export))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Clear_Btn = New System.Windows.Forms.Button()
        Me.SelectAll_Btn = New System.Windows.Forms.Button()
        Me.PAtient_List = New System.Windows.Forms.DataGridView()
        Me.SELECTED = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.LastName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FirstName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BirthDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Facility = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDNO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Patient_Fields = New System.Windows.Forms.DataGridView()
        Me.CK = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Med_Fields = New System.Windows.Forms.DataGridView()
        Me.CK1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Clr_Patient_Fields = New System.Windows.Forms.Button()
        Me.Sel_All_Patient_Fields = New System.Windows.Forms.Button()
        Me.Clr_Med_Fields = New System.Windows.Forms.Button()
        Me.Sel_All_Med_Fields = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.CB_Delimiter = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Sort_Seq = New System.Windows.Forms.ComboBox()
        Me.Video_Import_Export = New System.Windows.Forms.PictureBox()
        CType(Me.PAtient_List, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Patient_Fields, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Med_Fields, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Video_Import_Export, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(999, 614)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(67, 23)
        Me.Button1.TabIndex = 67
        Me.Button1.Text = "Cancel"
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OK_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK_Button.Location = New System.Drawing.Point(462, 604)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(92, 33)
        Me.OK_Button.TabIndex = 66
        Me.OK_Button.Text = "Export"
        '
        'Clear_Btn
        '
        Me.Clear_Btn.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Clear_Btn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Clear_Btn.Location = New System.Drawing.Point(82, 542)
        Me.Clear_Btn.Name = "Clear_Btn"
        Me.Clear_Btn.Size = New System.Drawing.Size(75, 23)
        Me.Clear_Btn.TabIndex = 70
        Me.Clear_Btn.Text = "Clear"
        Me.Clear_Btn.UseVisualStyleBackColor = True
        '
        'SelectAll_Btn
        '
        Me.SelectAll_Btn.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.SelectAll_Btn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectAll_Btn.Location = New System.Drawing.Point(1, 542)
        Me.SelectAll_Btn.Name = "SelectAll_Btn"
        Me.SelectAll_Btn.Size = New System.Drawing.Size(75, 23)
        Me.SelectAll_Btn.TabIndex = 69
        Me.SelectAll_Btn.Text = "Select All"
        Me.SelectAll_Btn.UseVisualStyleBackColor = True
        '
        'PAtient_List
        '
        Me.PAtient_List.AllowUserToAddRows = False
        Me.PAtient_List.AllowUserToDeleteRows = False
        Me.PAtient_List.AllowUserToResizeColumns = False
        Me.PAtient_List.AllowUserToResizeRows = False
        Me.PAtient_List.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.PAtient_List.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.PAtient_List.BackgroundColor = System.Drawing.SystemColors.Info
        Me.PAtient_List.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SELECTED, Me.LastName, Me.FirstName, Me.BirthDate, Me.Facility, Me.IDNO})
        Me.PAtient_List.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle30.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle30.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle30.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle30.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle30.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle30.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.PAtient_List.DefaultCellStyle = DataGridViewCellStyle30
        Me.PAtient_List.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.PAtient_List.Location = New System.Drawing.Point(1, 0)
        Me.PAtient_List.Name = "PAtient_List"
        Me.PAtient_List.ReadOnly = True
        Me.PAtient_List.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.PAtient_List.RowHeadersVisible = False
        Me.PAtient_List.RowHeadersWidth = 40
        Me.PAtient_List.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.PAtient_List.RowTemplate.ReadOnly = True
        Me.PAtient_List.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.PAtient_List.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.PAtient_List.Size = New System.Drawing.Size(553, 534)
        Me.PAtient_List.TabIndex = 68
        '
        'SELECTED
        '
        Me.SELECTED.Frozen = True
        Me.SELECTED.HeaderText = ""
        Me.SELECTED.Name = "SELECTED"
        Me.SELECTED.ReadOnly = True
        Me.SELECTED.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SELECTED.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.SELECTED.Width = 19
        '
        'LastName
        '
        Me.LastName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.LastName.Frozen = True
        Me.LastName.HeaderText = "Last Name"
        Me.LastName.Name = "LastName"
        Me.LastName.ReadOnly = True
        Me.LastName.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.LastName.Width = 83
        '
        'FirstName
        '
        Me.FirstName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.FirstName.Frozen = True
        Me.FirstName.HeaderText = "First Name"
        Me.FirstName.Name = "FirstName"
        Me.FirstName.ReadOnly = True
        Me.FirstName.Width = 82
        '
        'BirthDate
        '
        Me.BirthDate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.BirthDate.Frozen = True
        Me.BirthDate.HeaderText = "Birth Dt"
        Me.BirthDate.Name = "BirthDate"
        Me.BirthDate.ReadOnly = True
        Me.BirthDate.Width = 67
        '
        'Facility
        '
        Me.Facility.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Facility.HeaderText = "Facility"
        Me.Facility.MaxInputLength = 20
        Me.Facility.Name = "Facility"
        Me.Facility.ReadOnly = True
        '
        'IDNO
        '
        Me.IDNO.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.IDNO.HeaderText = "IDNO"
        Me.IDNO.Name = "IDNO"
        Me.IDNO.ReadOnly = True
        Me.IDNO.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.IDNO.Visible = False
        '
        'Patient_Fields
        '
        Me.Patient_Fields.AllowUserToAddRows = False
        Me.Patient_Fields.AllowUserToDeleteRows = False
        Me.Patient_Fields.AllowUserToResizeColumns = False
        Me.Patient_Fields.AllowUserToResizeRows = False
        Me.Patient_Fields.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.Patient_Fields.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.Patient_Fields.BackgroundColor = System.Drawing.SystemColors.Info
        Me.Patient_Fields.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Patient_Fields.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CK, Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2})
        Me.Patient_Fields.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle31.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle31.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle31.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle31.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle31.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle31.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Patient_Fields.DefaultCellStyle = DataGridViewCellStyle31
        Me.Patient_Fields.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Patient_Fields.Location = New System.Drawing.Point(589, 0)
        Me.Patient_Fields.Name = "Patient_Fields"
        Me.Patient_Fields.ReadOnly = True
        Me.Patient_Fields.RowHeadersVisible = False
        Me.Patient_Fields.RowHeadersWidth = 40
        Me.Patient_Fields.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.Patient_Fields.RowTemplate.ReadOnly = True
        Me.Patient_Fields.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Patient_Fields.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Patient_Fields.Size = New System.Drawing.Size(213, 534)
        Me.Patient_Fields.TabIndex = 71
        '
        'CK
        '
        Me.CK.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.CK.Frozen = True
        Me.CK.HeaderText = ""
        Me.CK.Name = "CK"
        Me.CK.ReadOnly = True
        Me.CK.Width = 5
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn1.HeaderText = "Patient Field"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn2.HeaderText = "Field_Name"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.DataGridViewTextBoxColumn2.Visible = False
        '
        'Med_Fields
        '
        Me.Med_Fields.AllowUserToAddRows = False
        Me.Med_Fields.AllowUserToDeleteRows = False
        Me.Med_Fields.AllowUserToResizeColumns = False
        Me.Med_Fields.AllowUserToResizeRows = False
        Me.Med_Fields.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.Med_Fields.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.Med_Fields.BackgroundColor = System.Drawing.SystemColors.Info
        Me.Med_Fields.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Med_Fields.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CK1, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4})
        Me.Med_Fields.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle32.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle32.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle32.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle32.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle32.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle32.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Med_Fields.DefaultCellStyle = DataGridViewCellStyle32
        Me.Med_Fields.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Med_Fields.Location = New System.Drawing.Point(836, 0)
        Me.Med_Fields.Name = "Med_Fields"
        Me.Med_Fields.ReadOnly = True
        Me.Med_Fields.RowHeadersVisible = False
        Me.Med_Fields.RowHeadersWidth = 40
        Me.Med_Fields.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.Med_Fields.RowTemplate.ReadOnly = True
        Me.Med_Fields.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Med_Fields.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Med_Fields.Size = New System.Drawing.Size(216, 534)
        Me.Med_Fields.TabIndex = 72
        '
        'CK1
        '
        Me.CK1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.CK1.Frozen = True
        Me.CK1.HeaderText = ""
        Me.CK1.Name = "CK1"
        Me.CK1.ReadOnly = True
        Me.CK1.Width = 5
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn3.HeaderText = "Meds Field"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn4.HeaderText = "Field_Name"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.DataGridViewTextBoxColumn4.Visible = False
        '
        'Clr_Patient_Fields
        '
        Me.Clr_Patient_Fields.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Clr_Patient_Fields.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Clr_Patient_Fields.Location = New System.Drawing.Point(670, 542)
        Me.Clr_Patient_Fields.Name = "Clr_Patient_Fields"
        Me.Clr_Patient_Fields.Size = New System.Drawing.Size(75, 23)
        Me.Clr_Patient_Fields.TabIndex = 74
        Me.Clr_Patient_Fields.Text = "Clear"
        Me.Clr_Patient_Fields.UseVisualStyleBackColor = True
        '
        'Sel_All_Patient_Fields
        '
        Me.Sel_All_Patient_Fields.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Sel_All_Patient_Fields.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sel_All_Patient_Fields.Location = New System.Drawing.Point(589, 542)
        Me.Sel_All_Patient_Fields.Name = "Sel_All_Patient_Fields"
        Me.Sel_All_Patient_Fields.Size = New System.Drawing.Size(75, 23)
        Me.Sel_All_Patient_Fields.TabIndex = 73
        Me.Sel_All_Patient_Fields.Text = "Select All"
        Me.Sel_All_Patient_Fields.UseVisualStyleBackColor = True
        '
        'Clr_Med_Fields
        '
        Me.Clr_Med_Fields.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Clr_Med_Fields.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Clr_Med_Fields.Location = New System.Drawing.Point(917, 542)
        Me.Clr_Med_Fields.Name = "Clr_Med_Fields"
        Me.Clr_Med_Fields.Size = New System.Drawing.Size(75, 23)
        Me.Clr_Med_Fields.TabIndex = 76
        Me.Clr_Med_Fields.Text = "Clear"
        Me.Clr_Med_Fields.UseVisualStyleBackColor = True
        '
        'Sel_All_Med_Fields
        '
        Me.Sel_All_Med_Fields.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Sel_All_Med_Fields.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sel_All_Med_Fields.Location = New System.Drawing.Point(836, 542)
        Me.Sel_All_Med_Fields.Name = "Sel_All_Med_Fields"
        Me.Sel_All_Med_Fields.Size = New System.Drawing.Size(75, 23)
        Me.Sel_All_Med_Fields.TabIndex = 75
        Me.Sel_All_Med_Fields.Text = "Select All"
        Me.Sel_All_Med_Fields.UseVisualStyleBackColor = True
        '
        'CB_Delimiter
        '
        Me.CB_Delimiter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Delimiter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Delimiter.FormattingEnabled = True
        Me.CB_Delimiter.Items.AddRange(New Object() {"| ( Pipe )", ", ( Comma )", "^ ( Caret )", "~ ( Tilde )", "{TAB}"})
        Me.CB_Delimiter.Location = New System.Drawing.Point(275, 584)
        Me.CB_Delimiter.Name = "CB_Delimiter"
        Me.CB_Delimiter.Size = New System.Drawing.Size(121, 24)
        Me.CB_Delimiter.TabIndex = 77
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(209, 587)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 16)
        Me.Label1.TabIndex = 78
        Me.Label1.Text = "Delimiter"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(586, 590)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 16)
        Me.Label2.TabIndex = 80
        Me.Label2.Text = "Sort"
        '
        'Sort_Seq
        '
        Me.Sort_Seq.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Sort_Seq.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sort_Seq.FormattingEnabled = True
        Me.Sort_Seq.Items.AddRange(New Object() {"| ( Pipe )", ", ( Comma )", "^ ( Caret )", "~ ( Tilde )", "{TAB}"})
        Me.Sort_Seq.Location = New System.Drawing.Point(624, 587)
        Me.Sort_Seq.Name = "Sort_Seq"
        Me.Sort_Seq.Size = New System.Drawing.Size(178, 24)
        Me.Sort_Seq.TabIndex = 79
        '
        'Video_Import_Export
        '
        Me.Video_Import_Export.BackColor = System.Drawing.Color.LightYellow
        Me.Video_Import_Export.BackgroundImage = CType(resources.GetObject("Video_Import_Export.BackgroundImage"), System.Drawing.Image)
        Me.Video_Import_Export.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Video_Import_Export.ErrorImage = Nothing
        Me.Video_Import_Export.InitialImage = Nothing
        Me.Video_Import_Export.Location = New System.Drawing.Point(7, 618)
        Me.Video_Import_Export.Name = "Video_Import_Export"
        Me.Video_Import_Export.Size = New System.Drawing.Size(30, 23)
        Me.Video_Import_Export.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Video_Import_Export.TabIndex = 81
        Me.Video_Import_Export.TabStop = False
        '
        'Custom_Export
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1078, 649)
        Me.Controls.Add(Me.Video_Import_Export)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Sort_Seq)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CB_Delimiter)
        Me.Controls.Add(Me.Clr_Med_Fields)
        Me.Controls.Add(Me.Sel_All_Med_Fields)
        Me.Controls.Add(Me.Clr_Patient_Fields)
        Me.Controls.Add(Me.Sel_All_Patient_Fields)
        Me.Controls.Add(Me.Med_Fields)
        Me.Controls.Add(Me.Patient_Fields)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Clear_Btn)
        Me.Controls.Add(Me.SelectAll_Btn)
        Me.Controls.Add(Me.PAtient_List)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Custom_Export"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Custom Export Selection"
        CType(Me.PAtient_List, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Patient_Fields, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Med_Fields, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Video_Import_Export, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Clear_Btn As System.Windows.Forms.Button
    Friend WithEvents SelectAll_Btn As System.Windows.Forms.Button
    Friend WithEvents PAtient_List As System.Windows.Forms.DataGridView
    Friend WithEvents Patient_Fields As System.Windows.Forms.DataGridView
    Friend WithEvents Med_Fields As System.Windows.Forms.DataGridView
    Friend WithEvents Clr_Patient_Fields As System.Windows.Forms.Button
    Friend WithEvents Sel_All_Patient_Fields As System.Windows.Forms.Button
    Friend WithEvents Clr_Med_Fields As System.Windows.Forms.Button
    Friend WithEvents Sel_All_Med_Fields As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CK1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CK As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents CB_Delimiter As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Sort_Seq As System.Windows.Forms.ComboBox
    Friend WithEvents Video_Import_Export As System.Windows.Forms.PictureBox
    Friend WithEvents SELECTED As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents LastName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FirstName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BirthDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Facility As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDNO As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
