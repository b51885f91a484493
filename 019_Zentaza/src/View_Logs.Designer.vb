<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class View_Logs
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Font_Less = New System.Windows.Forms.Button()
        Me.Font_Plus = New System.Windows.Forms.Button()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.DATETIME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.USERID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.STATUS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OK_Button.Location = New System.Drawing.Point(615, 570)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Close"
        '
        'Font_Less
        '
        Me.Font_Less.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Font_Less.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Font_Less.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Font_Less.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Font_Less.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Font_Less.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Font_Less.Location = New System.Drawing.Point(659, 1)
        Me.Font_Less.Name = "Font_Less"
        Me.Font_Less.Size = New System.Drawing.Size(23, 39)
        Me.Font_Less.TabIndex = 109
        Me.Font_Less.Text = "A"
        Me.Font_Less.UseVisualStyleBackColor = False
        '
        'Font_Plus
        '
        Me.Font_Plus.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Font_Plus.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Font_Plus.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Font_Plus.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Font_Plus.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Font_Plus.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Font_Plus.Location = New System.Drawing.Point(624, 1)
        Me.Font_Plus.Name = "Font_Plus"
        Me.Font_Plus.Size = New System.Drawing.Size(29, 39)
        Me.Font_Plus.TabIndex = 108
        Me.Font_Plus.Text = "A"
        Me.Font_Plus.UseVisualStyleBackColor = False
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToResizeRows = False
        Me.DataGridView2.BackgroundColor = System.Drawing.Color.LightYellow
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DATETIME, Me.USERID, Me.ID1, Me.ID2, Me.STATUS})
        Me.DataGridView2.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView2.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DataGridView2.Location = New System.Drawing.Point(3, 40)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridView2.RowsDefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridView2.RowTemplate.ReadOnly = True
        Me.DataGridView2.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView2.Size = New System.Drawing.Size(681, 514)
        Me.DataGridView2.TabIndex = 103
        Me.DataGridView2.Tag = ""
        '
        'DATETIME
        '
        Me.DATETIME.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DATETIME.DataPropertyName = "LASTNAME"
        Me.DATETIME.FillWeight = 150.0!
        Me.DATETIME.HeaderText = "Date / Time"
        Me.DATETIME.Name = "DATETIME"
        Me.DATETIME.ReadOnly = True
        Me.DATETIME.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DATETIME.Width = 89
        '
        'USERID
        '
        Me.USERID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.USERID.DataPropertyName = "PID"
        Me.USERID.HeaderText = "User ID"
        Me.USERID.Name = "USERID"
        Me.USERID.ReadOnly = True
        Me.USERID.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.USERID.Width = 68
        '
        'ID1
        '
        Me.ID1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ID1.DataPropertyName = "BIRTHDATE"
        Me.ID1.HeaderText = "Zentaza Pack ID"
        Me.ID1.Name = "ID1"
        Me.ID1.ReadOnly = True
        Me.ID1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ID1.Width = 101
        '
        'ID2
        '
        Me.ID2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ID2.DataPropertyName = "IDNO"
        Me.ID2.HeaderText = "Talvoria Pack ID"
        Me.ID2.Name = "ID2"
        Me.ID2.ReadOnly = True
        Me.ID2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ID2.Width = 93
        '
        'STATUS
        '
        Me.STATUS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.STATUS.DataPropertyName = "FACILITY_ID"
        Me.STATUS.HeaderText = "Status"
        Me.STATUS.Name = "STATUS"
        Me.STATUS.ReadOnly = True
        Me.STATUS.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.STATUS.Width = 62
        '
        'View_Logs
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(694, 605)
        Me.Controls.Add(Me.Font_Less)
        Me.Controls.Add(Me.Font_Plus)
        Me.Controls.Add(Me.DataGridView2)
        Me.Controls.Add(Me.OK_Button)
        Me.MinimizeBox = False
        Me.Name = "View_Logs"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "View Logs"
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Font_Less As Windows.Forms.Button
    Friend WithEvents Font_Plus As Windows.Forms.Button
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents DATETIME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents USERID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents STATUS As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
