<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Med_Selection
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Print_SElect_Btn = New System.Windows.Forms.Button()
        Me.Print_Non_PRN_Btn = New System.Windows.Forms.Button()
        Me.All_Meds_Btn = New System.Windows.Forms.Button()
        Me.Clear_Meds_Btn = New System.Windows.Forms.Button()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.Num_Days = New System.Windows.Forms.NumericUpDown()
        Me.Start_Date = New System.Windows.Forms.DateTimePicker()
        Me.Collapse_Tree = New System.Windows.Forms.Button()
        Me.Expand_Tree = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Fill_Date = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.Num_Days, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(801, 425)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Print !"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'Print_SElect_Btn
        '
        Me.Print_SElect_Btn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Print_SElect_Btn.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Print_SElect_Btn.ImageKey = "(none)"
        Me.Print_SElect_Btn.Location = New System.Drawing.Point(701, 21)
        Me.Print_SElect_Btn.Name = "Print_SElect_Btn"
        Me.Print_SElect_Btn.Size = New System.Drawing.Size(126, 35)
        Me.Print_SElect_Btn.TabIndex = 66
        Me.Print_SElect_Btn.Text = "Select PRN Only"
        '
        'Print_Non_PRN_Btn
        '
        Me.Print_Non_PRN_Btn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Print_Non_PRN_Btn.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Print_Non_PRN_Btn.ImageKey = "(none)"
        Me.Print_Non_PRN_Btn.Location = New System.Drawing.Point(701, 73)
        Me.Print_Non_PRN_Btn.Name = "Print_Non_PRN_Btn"
        Me.Print_Non_PRN_Btn.Size = New System.Drawing.Size(126, 36)
        Me.Print_Non_PRN_Btn.TabIndex = 55
        Me.Print_Non_PRN_Btn.Text = "Select All Non-PRN"
        '
        'All_Meds_Btn
        '
        Me.All_Meds_Btn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.All_Meds_Btn.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.All_Meds_Btn.ImageKey = "(none)"
        Me.All_Meds_Btn.Location = New System.Drawing.Point(701, 127)
        Me.All_Meds_Btn.Name = "All_Meds_Btn"
        Me.All_Meds_Btn.Size = New System.Drawing.Size(126, 35)
        Me.All_Meds_Btn.TabIndex = 67
        Me.All_Meds_Btn.Text = "Select All Meds"
        '
        'Clear_Meds_Btn
        '
        Me.Clear_Meds_Btn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Clear_Meds_Btn.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Clear_Meds_Btn.ImageKey = "(none)"
        Me.Clear_Meds_Btn.Location = New System.Drawing.Point(701, 178)
        Me.Clear_Meds_Btn.Name = "Clear_Meds_Btn"
        Me.Clear_Meds_Btn.Size = New System.Drawing.Size(126, 35)
        Me.Clear_Meds_Btn.TabIndex = 68
        Me.Clear_Meds_Btn.Text = "Clear All Meds"
        '
        'TreeView1
        '
        Me.TreeView1.CheckBoxes = True
        Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Left
        Me.TreeView1.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView1.FullRowSelect = True
        Me.TreeView1.Location = New System.Drawing.Point(0, 0)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(666, 466)
        Me.TreeView1.TabIndex = 69
        '
        'Num_Days
        '
        Me.Num_Days.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Num_Days.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Num_Days.Location = New System.Drawing.Point(816, 364)
        Me.Num_Days.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.Num_Days.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Num_Days.Name = "Num_Days"
        Me.Num_Days.Size = New System.Drawing.Size(56, 22)
        Me.Num_Days.TabIndex = 71
        Me.Num_Days.Value = New Decimal(New Integer() {7, 0, 0, 0})
        '
        'Start_Date
        '
        Me.Start_Date.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Start_Date.CustomFormat = "ddd, MMM dd yyyy"
        Me.Start_Date.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Start_Date.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Start_Date.Location = New System.Drawing.Point(701, 269)
        Me.Start_Date.Name = "Start_Date"
        Me.Start_Date.Size = New System.Drawing.Size(200, 22)
        Me.Start_Date.TabIndex = 70
        '
        'Collapse_Tree
        '
        Me.Collapse_Tree.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Collapse_Tree.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Collapse_Tree.ImageKey = "(none)"
        Me.Collapse_Tree.Location = New System.Drawing.Point(852, 21)
        Me.Collapse_Tree.Name = "Collapse_Tree"
        Me.Collapse_Tree.Size = New System.Drawing.Size(66, 35)
        Me.Collapse_Tree.TabIndex = 72
        Me.Collapse_Tree.Text = "Collapse"
        '
        'Expand_Tree
        '
        Me.Expand_Tree.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Expand_Tree.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Expand_Tree.ImageKey = "(none)"
        Me.Expand_Tree.Location = New System.Drawing.Point(852, 73)
        Me.Expand_Tree.Name = "Expand_Tree"
        Me.Expand_Tree.Size = New System.Drawing.Size(66, 35)
        Me.Expand_Tree.TabIndex = 73
        Me.Expand_Tree.Text = "Expand"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(699, 250)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 16)
        Me.Label1.TabIndex = 74
        Me.Label1.Text = "Start Date :"
        '
        'Fill_Date
        '
        Me.Fill_Date.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Fill_Date.CustomFormat = "ddd, MMM dd yyyy"
        Me.Fill_Date.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Fill_Date.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Fill_Date.Location = New System.Drawing.Point(701, 323)
        Me.Fill_Date.Name = "Fill_Date"
        Me.Fill_Date.Size = New System.Drawing.Size(200, 22)
        Me.Fill_Date.TabIndex = 77
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(699, 304)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 16)
        Me.Label4.TabIndex = 76
        Me.Label4.Text = "Fill Date :"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(703, 369)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(109, 16)
        Me.Label2.TabIndex = 75
        Me.Label2.Text = "Number of Days :"
        '
        'Med_Selection
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(959, 466)
        Me.Controls.Add(Me.Fill_Date)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Expand_Tree)
        Me.Controls.Add(Me.Collapse_Tree)
        Me.Controls.Add(Me.Num_Days)
        Me.Controls.Add(Me.Start_Date)
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.Clear_Meds_Btn)
        Me.Controls.Add(Me.All_Meds_Btn)
        Me.Controls.Add(Me.Print_SElect_Btn)
        Me.Controls.Add(Me.Print_Non_PRN_Btn)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(925, 500)
        Me.Name = "Med_Selection"
        Me.ShowIcon = True
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Med Selection"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.Num_Days, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents OK_Button As Button
    Friend WithEvents Cancel_Button As Button
    Friend WithEvents Print_SElect_Btn As Button
    Friend WithEvents Print_Non_PRN_Btn As Button
    Friend WithEvents All_Meds_Btn As Button
    Friend WithEvents Clear_Meds_Btn As Button
    Friend WithEvents TreeView1 As TreeView
    Friend WithEvents Num_Days As NumericUpDown
    Friend WithEvents Start_Date As DateTimePicker
    Friend WithEvents Collapse_Tree As Button
    Friend WithEvents Expand_Tree As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Fill_Date As DateTimePicker
    Friend WithEvents Label4 As Label
    Friend WithEvents Label2 As Label
End Class
