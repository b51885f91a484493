<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Med_Selection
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Print_SElect_Btn = New System.Windows.Forms.Button()
        Me.Print_Non_PRN_Btn = New System.Windows.Forms.Button()
        Me.All_Meds_Btn = New System.Windows.Forms.Button()
        Me.Clear_Meds_Btn = New System.Windows.Forms.Button()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.Print_Type = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(751, 255)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Print !"
        Me.OK_Button.UseVisualStyleBackColor = False
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.UseVisualStyleBackColor = False
        '
        'Print_SElect_Btn
        '
        Me.Print_SElect_Btn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Print_SElect_Btn.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Print_SElect_Btn.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Print_SElect_Btn.ImageKey = "(none)"
        Me.Print_SElect_Btn.Location = New System.Drawing.Point(651, 7)
        Me.Print_SElect_Btn.Name = "Print_SElect_Btn"
        Me.Print_SElect_Btn.Size = New System.Drawing.Size(126, 35)
        Me.Print_SElect_Btn.TabIndex = 66
        Me.Print_SElect_Btn.Text = "Select PRN Only"
        Me.Print_SElect_Btn.UseVisualStyleBackColor = False
        '
        'Print_Non_PRN_Btn
        '
        Me.Print_Non_PRN_Btn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Print_Non_PRN_Btn.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Print_Non_PRN_Btn.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Print_Non_PRN_Btn.ImageKey = "(none)"
        Me.Print_Non_PRN_Btn.Location = New System.Drawing.Point(651, 59)
        Me.Print_Non_PRN_Btn.Name = "Print_Non_PRN_Btn"
        Me.Print_Non_PRN_Btn.Size = New System.Drawing.Size(126, 36)
        Me.Print_Non_PRN_Btn.TabIndex = 55
        Me.Print_Non_PRN_Btn.Text = "Select All Non-PRN"
        Me.Print_Non_PRN_Btn.UseVisualStyleBackColor = False
        '
        'All_Meds_Btn
        '
        Me.All_Meds_Btn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.All_Meds_Btn.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.All_Meds_Btn.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.All_Meds_Btn.ImageKey = "(none)"
        Me.All_Meds_Btn.Location = New System.Drawing.Point(651, 113)
        Me.All_Meds_Btn.Name = "All_Meds_Btn"
        Me.All_Meds_Btn.Size = New System.Drawing.Size(126, 35)
        Me.All_Meds_Btn.TabIndex = 67
        Me.All_Meds_Btn.Text = "Select All Meds"
        Me.All_Meds_Btn.UseVisualStyleBackColor = False
        '
        'Clear_Meds_Btn
        '
        Me.Clear_Meds_Btn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Clear_Meds_Btn.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Clear_Meds_Btn.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Clear_Meds_Btn.ImageKey = "(none)"
        Me.Clear_Meds_Btn.Location = New System.Drawing.Point(651, 164)
        Me.Clear_Meds_Btn.Name = "Clear_Meds_Btn"
        Me.Clear_Meds_Btn.Size = New System.Drawing.Size(126, 35)
        Me.Clear_Meds_Btn.TabIndex = 68
        Me.Clear_Meds_Btn.Text = "Clear All Meds"
        Me.Clear_Meds_Btn.UseVisualStyleBackColor = False
        '
        'TreeView1
        '
        Me.TreeView1.CheckBoxes = True
        Me.TreeView1.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView1.FullRowSelect = True
        Me.TreeView1.Location = New System.Drawing.Point(5, 6)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(632, 278)
        Me.TreeView1.TabIndex = 69
        '
        'Print_Type
        '
        Me.Print_Type.AutoSize = True
        Me.Print_Type.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Print_Type.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.Print_Type.Location = New System.Drawing.Point(814, 14)
        Me.Print_Type.Name = "Print_Type"
        Me.Print_Type.Size = New System.Drawing.Size(34, 15)
        Me.Print_Type.TabIndex = 70
        Me.Print_Type.Text = "MAR"
        Me.Print_Type.Visible = False
        '
        'Med_Selection
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(909, 294)
        Me.Controls.Add(Me.Print_Type)
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.Clear_Meds_Btn)
        Me.Controls.Add(Me.All_Meds_Btn)
        Me.Controls.Add(Me.Print_SElect_Btn)
        Me.Controls.Add(Me.Print_Non_PRN_Btn)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Med_Selection"
        Me.ShowIcon = True
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Med Selection"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Print_SElect_Btn As System.Windows.Forms.Button
    Friend WithEvents Print_Non_PRN_Btn As System.Windows.Forms.Button
    Friend WithEvents All_Meds_Btn As System.Windows.Forms.Button
    Friend WithEvents Clear_Meds_Btn As System.Windows.Forms.Button
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents Print_Type As System.Windows.Forms.Label

End Class
