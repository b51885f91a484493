<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Merge_Patients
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
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.All_Meds_Btn = New System.Windows.Forms.Button()
        Me.Clr_Selection = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.No_Dup_Txt = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OK_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK_Button.Location = New System.Drawing.Point(477, 158)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(120, 62)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Merge !"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(530, 503)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Exit"
        '
        'TreeView1
        '
        Me.TreeView1.CheckBoxes = True
        Me.TreeView1.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView1.FullRowSelect = True
        Me.TreeView1.Location = New System.Drawing.Point(1, 2)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(418, 479)
        Me.TreeView1.TabIndex = 79
        '
        'All_Meds_Btn
        '
        Me.All_Meds_Btn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.All_Meds_Btn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.All_Meds_Btn.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.All_Meds_Btn.ImageKey = "(none)"
        Me.All_Meds_Btn.Location = New System.Drawing.Point(477, 12)
        Me.All_Meds_Btn.Name = "All_Meds_Btn"
        Me.All_Meds_Btn.Size = New System.Drawing.Size(126, 35)
        Me.All_Meds_Btn.TabIndex = 77
        Me.All_Meds_Btn.Text = "Select All"
        '
        'Clr_Selection
        '
        Me.Clr_Selection.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Clr_Selection.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Clr_Selection.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Clr_Selection.ImageKey = "(none)"
        Me.Clr_Selection.Location = New System.Drawing.Point(477, 64)
        Me.Clr_Selection.Name = "Clr_Selection"
        Me.Clr_Selection.Size = New System.Drawing.Size(126, 35)
        Me.Clr_Selection.TabIndex = 84
        Me.Clr_Selection.Text = "Clear Selection"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(1, 497)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(418, 23)
        Me.ProgressBar1.TabIndex = 85
        '
        'No_Dup_Txt
        '
        Me.No_Dup_Txt.AutoSize = True
        Me.No_Dup_Txt.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.No_Dup_Txt.Location = New System.Drawing.Point(129, 145)
        Me.No_Dup_Txt.Name = "No_Dup_Txt"
        Me.No_Dup_Txt.Size = New System.Drawing.Size(219, 24)
        Me.No_Dup_Txt.TabIndex = 86
        Me.No_Dup_Txt.Text = "No Duplicates Found !"
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(477, 251)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(120, 62)
        Me.Button1.TabIndex = 87
        Me.Button1.Text = "Cleanup Profiles"
        '
        'Merge_Patients
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(616, 538)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Clr_Selection)
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.All_Meds_Btn)
        Me.Controls.Add(Me.No_Dup_Txt)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(600, 525)
        Me.Name = "Merge_Patients"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Merge Tool"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents TreeView1 As TreeView
    Friend WithEvents All_Meds_Btn As Button
    Friend WithEvents Clr_Selection As Button
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents No_Dup_Txt As Label
    Friend WithEvents Button1 As Button
End Class
