<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelectColumnView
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.selectbtn = New System.Windows.Forms.Button()
        Me.deselectBtn = New System.Windows.Forms.Button()
        Me.saveBtn = New System.Windows.Forms.Button()
        Me.CancelBtn = New System.Windows.Forms.Button()
        Me.upBtn = New System.Windows.Forms.Button()
        Me.downBtn = New System.Windows.Forms.Button()
        Me.errorMsg = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.targetlst = New System.Windows.Forms.DataGridView()
        Me.Ordre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Target_View = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sourcelst = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.targetlst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sourcelst, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'selectbtn
        '
        Me.selectbtn.Location = New System.Drawing.Point(197, 93)
        Me.selectbtn.Name = "selectbtn"
        Me.selectbtn.Size = New System.Drawing.Size(54, 23)
        Me.selectbtn.TabIndex = 3
        Me.selectbtn.Text = "==>>"
        Me.selectbtn.UseVisualStyleBackColor = True
        '
        'deselectBtn
        '
        Me.deselectBtn.Location = New System.Drawing.Point(197, 137)
        Me.deselectBtn.Name = "deselectBtn"
        Me.deselectBtn.Size = New System.Drawing.Size(54, 23)
        Me.deselectBtn.TabIndex = 5
        Me.deselectBtn.Text = "<<=="
        Me.deselectBtn.UseVisualStyleBackColor = True
        '
        'saveBtn
        '
        Me.saveBtn.Location = New System.Drawing.Point(152, 288)
        Me.saveBtn.Name = "saveBtn"
        Me.saveBtn.Size = New System.Drawing.Size(75, 23)
        Me.saveBtn.TabIndex = 6
        Me.saveBtn.Text = "Save"
        Me.saveBtn.UseVisualStyleBackColor = True
        '
        'CancelBtn
        '
        Me.CancelBtn.Location = New System.Drawing.Point(233, 288)
        Me.CancelBtn.Name = "CancelBtn"
        Me.CancelBtn.Size = New System.Drawing.Size(75, 23)
        Me.CancelBtn.TabIndex = 7
        Me.CancelBtn.Text = "Cancel"
        Me.CancelBtn.UseVisualStyleBackColor = True
        AddHandler Me.CancelBtn.Click, AddressOf Me.CancelBtn_Click
        '
        'upBtn
        '
        Me.upBtn.Location = New System.Drawing.Point(446, 93)
        Me.upBtn.Name = "upBtn"
        Me.upBtn.Size = New System.Drawing.Size(51, 23)
        Me.upBtn.TabIndex = 8
        Me.upBtn.Text = "Up"
        Me.upBtn.UseVisualStyleBackColor = True
        '
        'downBtn
        '
        Me.downBtn.Location = New System.Drawing.Point(446, 137)
        Me.downBtn.Name = "downBtn"
        Me.downBtn.Size = New System.Drawing.Size(51, 23)
        Me.downBtn.TabIndex = 9
        Me.downBtn.Text = "Down"
        Me.downBtn.UseVisualStyleBackColor = True
        '
        'errorMsg
        '
        Me.errorMsg.AutoSize = True
        Me.errorMsg.Location = New System.Drawing.Point(67, 325)
        Me.errorMsg.Name = "errorMsg"
        Me.errorMsg.Size = New System.Drawing.Size(0, 13)
        Me.errorMsg.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 16)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Available Fields"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(266, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 16)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Target View"
        '
        'targetlst
        '
        Me.targetlst.AllowUserToAddRows = False
        Me.targetlst.AllowUserToDeleteRows = False
        Me.targetlst.AllowUserToResizeColumns = False
        Me.targetlst.AllowUserToResizeRows = False
        Me.targetlst.BackgroundColor = System.Drawing.Color.White
        Me.targetlst.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.targetlst.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.targetlst.ColumnHeadersVisible = False
        Me.targetlst.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ordre, Me.Target_View})
        Me.targetlst.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.targetlst.GridColor = System.Drawing.Color.White
        Me.targetlst.Location = New System.Drawing.Point(269, 32)
        Me.targetlst.MultiSelect = False
        Me.targetlst.Name = "targetlst"
        Me.targetlst.RowHeadersVisible = False
        Me.targetlst.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.targetlst.Size = New System.Drawing.Size(159, 227)
        Me.targetlst.TabIndex = 13
        '
        'Ordre
        '
        Me.Ordre.HeaderText = "Ordre"
        Me.Ordre.Name = "Ordre"
        Me.Ordre.Visible = False
        '
        'Target_View
        '
        Me.Target_View.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Target_View.HeaderText = "Column1"
        Me.Target_View.Name = "Target_View"
        Me.Target_View.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Target_View.Width = 157
        '
        'sourcelst
        '
        Me.sourcelst.AllowUserToAddRows = False
        Me.sourcelst.AllowUserToDeleteRows = False
        Me.sourcelst.AllowUserToResizeColumns = False
        Me.sourcelst.AllowUserToResizeRows = False
        Me.sourcelst.BackgroundColor = System.Drawing.Color.White
        Me.sourcelst.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.sourcelst.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.sourcelst.ColumnHeadersVisible = False
        Me.sourcelst.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2})
        Me.sourcelst.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.sourcelst.Location = New System.Drawing.Point(16, 32)
        Me.sourcelst.MultiSelect = False
        Me.sourcelst.Name = "sourcelst"
        Me.sourcelst.RowHeadersVisible = False
        Me.sourcelst.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.sourcelst.Size = New System.Drawing.Size(159, 227)
        Me.sourcelst.TabIndex = 14
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Ordre"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn1.Visible = False
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn2.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'SelectColumnView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(532, 336)
        Me.Controls.Add(Me.sourcelst)
        Me.Controls.Add(Me.targetlst)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.errorMsg)
        Me.Controls.Add(Me.downBtn)
        Me.Controls.Add(Me.upBtn)
        Me.Controls.Add(Me.CancelBtn)
        Me.Controls.Add(Me.saveBtn)
        Me.Controls.Add(Me.deselectBtn)
        Me.Controls.Add(Me.selectbtn)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SelectColumnView"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Column Selection Dialog"
        AddHandler Me.FormClosing, AddressOf Me.SelectColumnView_FormClosing
        CType(Me.targetlst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sourcelst, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents selectbtn As Button
    Friend WithEvents deselectBtn As Button
    Friend WithEvents saveBtn As Button
    Friend WithEvents CancelBtn As Button
    Friend WithEvents upBtn As Button
    Friend WithEvents downBtn As Button
    Friend WithEvents errorMsg As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents targetlst As DataGridView
    Friend WithEvents sourcelst As DataGridView
    Friend WithEvents Ordre As DataGridViewTextBoxColumn
    Friend WithEvents Target_View As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
End Class
