<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HL7_Errors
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
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.DateTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Process = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Rxno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Med_Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DESC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.File = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Apply_Btn = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OK_Button.Location = New System.Drawing.Point(826, 570)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Close"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DateTime, Me.Process, Me.Rxno, Me.Med_Name, Me.DESC, Me.File})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Top
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.ShowCellErrors = False
        Me.DataGridView1.ShowCellToolTips = False
        Me.DataGridView1.ShowEditingIcon = False
        Me.DataGridView1.ShowRowErrors = False
        Me.DataGridView1.Size = New System.Drawing.Size(905, 526)
        Me.DataGridView1.TabIndex = 2
        '
        'DateTime
        '
        Me.DateTime.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DateTime.HeaderText = "Date"
        Me.DateTime.Name = "DateTime"
        Me.DateTime.ReadOnly = True
        Me.DateTime.Width = 55
        '
        'Process
        '
        Me.Process.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Process.HeaderText = "Patient"
        Me.Process.Name = "Process"
        Me.Process.ReadOnly = True
        Me.Process.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Process.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Process.Width = 46
        '
        'Rxno
        '
        Me.Rxno.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Rxno.HeaderText = "Rx No"
        Me.Rxno.MinimumWidth = 15
        Me.Rxno.Name = "Rxno"
        Me.Rxno.ReadOnly = True
        Me.Rxno.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Rxno.Width = 62
        '
        'Med_Name
        '
        Me.Med_Name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Med_Name.FillWeight = 300.0!
        Me.Med_Name.HeaderText = "Med Name"
        Me.Med_Name.Name = "Med_Name"
        Me.Med_Name.ReadOnly = True
        Me.Med_Name.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Med_Name.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Med_Name.Width = 65
        '
        'DESC
        '
        Me.DESC.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DESC.HeaderText = "Error"
        Me.DESC.Name = "DESC"
        Me.DESC.ReadOnly = True
        Me.DESC.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'File
        '
        Me.File.HeaderText = "File"
        Me.File.Name = "File"
        Me.File.ReadOnly = True
        Me.File.Visible = False
        Me.File.Width = 48
        '
        'Apply_Btn
        '
        Me.Apply_Btn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Apply_Btn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Apply_Btn.Location = New System.Drawing.Point(12, 532)
        Me.Apply_Btn.Name = "Apply_Btn"
        Me.Apply_Btn.Size = New System.Drawing.Size(141, 61)
        Me.Apply_Btn.TabIndex = 3
        Me.Apply_Btn.Text = "Apply Actions to HL7 Error Messages"
        '
        'Button1
        '
        Me.Button1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(600, 541)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(126, 42)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Clear All Errors !"
        '
        'HL7_Errors
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(905, 601)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Apply_Btn)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.DataGridView1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "HL7_Errors"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "HL7 Errors"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Apply_Btn As System.Windows.Forms.Button
    Friend WithEvents Button1 As Button
    Friend WithEvents DateTime As DataGridViewTextBoxColumn
    Friend WithEvents Process As DataGridViewTextBoxColumn
    Friend WithEvents Rxno As DataGridViewTextBoxColumn
    Friend WithEvents Med_Name As DataGridViewTextBoxColumn
    Friend WithEvents DESC As DataGridViewTextBoxColumn
    Friend WithEvents File As DataGridViewTextBoxColumn
End Class
