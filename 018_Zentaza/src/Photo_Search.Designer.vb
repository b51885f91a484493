<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Photo_Search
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DGV_Patient = New System.Windows.Forms.DataGridView()
        Me.Close_Btn = New System.Windows.Forms.Button()
        Me.Rx_No = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Pack_ID = New System.Windows.Forms.TextBox()
        Me.Drug_Name = New System.Windows.Forms.TextBox()
        Me.PAtient_NAme = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Search_Btn = New System.Windows.Forms.Button()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Search_Archive = New System.Windows.Forms.Button()
        Me.LastName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DateRange = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prt_Date = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DrugName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nb_Packs = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DrugRxNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MED_GUID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PACK_GUID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DGV_Patient, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DGV_Patient
        '
        Me.DGV_Patient.AllowUserToAddRows = False
        Me.DGV_Patient.AllowUserToDeleteRows = False
        Me.DGV_Patient.AllowUserToResizeRows = False
        Me.DGV_Patient.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DGV_Patient.BackgroundColor = System.Drawing.Color.LightYellow
        Me.DGV_Patient.ColumnHeadersHeight = 27
        Me.DGV_Patient.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGV_Patient.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.LastName, Me.DateRange, Me.Prt_Date, Me.DrugName, Me.Nb_Packs, Me.DrugRxNo, Me.MED_GUID, Me.PACK_GUID})
        Me.DGV_Patient.Cursor = System.Windows.Forms.Cursors.Default
        Me.DGV_Patient.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGV_Patient.Location = New System.Drawing.Point(12, 175)
        Me.DGV_Patient.MultiSelect = False
        Me.DGV_Patient.Name = "DGV_Patient"
        Me.DGV_Patient.ReadOnly = True
        Me.DGV_Patient.RowHeadersWidth = 25
        Me.DGV_Patient.RowTemplate.ReadOnly = True
        Me.DGV_Patient.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Patient.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_Patient.Size = New System.Drawing.Size(982, 397)
        Me.DGV_Patient.TabIndex = 45
        '
        'Close_Btn
        '
        Me.Close_Btn.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Close_Btn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close_Btn.Location = New System.Drawing.Point(906, 586)
        Me.Close_Btn.Name = "Close_Btn"
        Me.Close_Btn.Size = New System.Drawing.Size(88, 23)
        Me.Close_Btn.TabIndex = 172
        Me.Close_Btn.TabStop = False
        Me.Close_Btn.Text = "Close"
        Me.Close_Btn.UseVisualStyleBackColor = False
        '
        'Rx_No
        '
        Me.Rx_No.Location = New System.Drawing.Point(183, 120)
        Me.Rx_No.Name = "Rx_No"
        Me.Rx_No.Size = New System.Drawing.Size(191, 20)
        Me.Rx_No.TabIndex = 185
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(21, 121)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(84, 16)
        Me.Label6.TabIndex = 186
        Me.Label6.Text = "Rx Number"
        '
        'Pack_ID
        '
        Me.Pack_ID.Location = New System.Drawing.Point(183, 83)
        Me.Pack_ID.Name = "Pack_ID"
        Me.Pack_ID.Size = New System.Drawing.Size(191, 20)
        Me.Pack_ID.TabIndex = 176
        '
        'Drug_Name
        '
        Me.Drug_Name.Location = New System.Drawing.Point(183, 48)
        Me.Drug_Name.Name = "Drug_Name"
        Me.Drug_Name.Size = New System.Drawing.Size(191, 20)
        Me.Drug_Name.TabIndex = 174
        '
        'PAtient_NAme
        '
        Me.PAtient_NAme.Location = New System.Drawing.Point(183, 13)
        Me.PAtient_NAme.Name = "PAtient_NAme"
        Me.PAtient_NAme.Size = New System.Drawing.Size(191, 20)
        Me.PAtient_NAme.TabIndex = 173
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(20, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(101, 16)
        Me.Label4.TabIndex = 179
        Me.Label4.Text = "Patient Name"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(21, 87)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 16)
        Me.Label3.TabIndex = 177
        Me.Label3.Text = "Pack ID / GUID"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(20, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 16)
        Me.Label2.TabIndex = 175
        Me.Label2.Text = "Drug Name"
        '
        'Search_Btn
        '
        Me.Search_Btn.Location = New System.Drawing.Point(473, 100)
        Me.Search_Btn.Name = "Search_Btn"
        Me.Search_Btn.Size = New System.Drawing.Size(99, 23)
        Me.Search_Btn.TabIndex = 187
        Me.Search_Btn.Text = "Search"
        Me.Search_Btn.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"Show Individual Med Photos", "Show Final Pack Photo"})
        Me.ComboBox1.Location = New System.Drawing.Point(473, 28)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(199, 24)
        Me.ComboBox1.TabIndex = 188
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(471, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(117, 16)
        Me.Label1.TabIndex = 189
        Me.Label1.Text = "Photo Selection"
        '
        'Search_Archive
        '
        Me.Search_Archive.Location = New System.Drawing.Point(658, 100)
        Me.Search_Archive.Name = "Search_Archive"
        Me.Search_Archive.Size = New System.Drawing.Size(99, 40)
        Me.Search_Archive.TabIndex = 190
        Me.Search_Archive.Text = "Not Recent ??  Search Archive"
        Me.Search_Archive.UseVisualStyleBackColor = True
        '
        'LastName
        '
        Me.LastName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LastName.DefaultCellStyle = DataGridViewCellStyle1
        Me.LastName.HeaderText = "Name"
        Me.LastName.Name = "LastName"
        Me.LastName.ReadOnly = True
        Me.LastName.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.LastName.Width = 60
        '
        'DateRange
        '
        Me.DateRange.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateRange.DefaultCellStyle = DataGridViewCellStyle2
        Me.DateRange.HeaderText = "Date Range"
        Me.DateRange.MinimumWidth = 150
        Me.DateRange.Name = "DateRange"
        Me.DateRange.ReadOnly = True
        Me.DateRange.Width = 150
        '
        'Prt_Date
        '
        Me.Prt_Date.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Prt_Date.DefaultCellStyle = DataGridViewCellStyle3
        Me.Prt_Date.HeaderText = "Print Date"
        Me.Prt_Date.MinimumWidth = 150
        Me.Prt_Date.Name = "Prt_Date"
        Me.Prt_Date.ReadOnly = True
        Me.Prt_Date.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Prt_Date.Width = 150
        '
        'DrugName
        '
        Me.DrugName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DrugName.HeaderText = "Drug Name"
        Me.DrugName.Name = "DrugName"
        Me.DrugName.ReadOnly = True
        Me.DrugName.Width = 86
        '
        'Nb_Packs
        '
        Me.Nb_Packs.HeaderText = "Nb_Packs"
        Me.Nb_Packs.Name = "Nb_Packs"
        Me.Nb_Packs.ReadOnly = True
        '
        'DrugRxNo
        '
        Me.DrugRxNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DrugRxNo.HeaderText = "Rx No"
        Me.DrugRxNo.Name = "DrugRxNo"
        Me.DrugRxNo.ReadOnly = True
        '
        'MED_GUID
        '
        Me.MED_GUID.HeaderText = "MED_GUID"
        Me.MED_GUID.Name = "MED_GUID"
        Me.MED_GUID.ReadOnly = True
        Me.MED_GUID.Visible = False
        '
        'PACK_GUID
        '
        Me.PACK_GUID.HeaderText = "PACK_GUID"
        Me.PACK_GUID.Name = "PACK_GUID"
        Me.PACK_GUID.ReadOnly = True
        Me.PACK_GUID.Visible = False
        '
        'Photo_Search
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1011, 623)
        Me.Controls.Add(Me.Search_Archive)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Search_Btn)
        Me.Controls.Add(Me.Rx_No)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Pack_ID)
        Me.Controls.Add(Me.Drug_Name)
        Me.Controls.Add(Me.PAtient_NAme)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DGV_Patient)
        Me.Controls.Add(Me.Close_Btn)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Photo_Search"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Photo Search"
        CType(Me.DGV_Patient, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DGV_Patient As System.Windows.Forms.DataGridView
    Friend WithEvents Close_Btn As System.Windows.Forms.Button
    Friend WithEvents Rx_No As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Pack_ID As TextBox
    Friend WithEvents Drug_Name As TextBox
    Friend WithEvents PAtient_NAme As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Search_Btn As Button
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Search_Archive As Button
    Friend WithEvents LastName As DataGridViewTextBoxColumn
    Friend WithEvents DateRange As DataGridViewTextBoxColumn
    Friend WithEvents Prt_Date As DataGridViewTextBoxColumn
    Friend WithEvents DrugName As DataGridViewTextBoxColumn
    Friend WithEvents Nb_Packs As DataGridViewTextBoxColumn
    Friend WithEvents DrugRxNo As DataGridViewTextBoxColumn
    Friend WithEvents MED_GUID As DataGridViewTextBoxColumn
    Friend WithEvents PACK_GUID As DataGridViewTextBoxColumn
End Class
