<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Color_Sel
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
        Me.AM_Sel = New System.Windows.Forms.Button()
        Me.PM_Sel = New System.Windows.Forms.Button()
        Me.SP_Sel = New System.Windows.Forms.Button()
        Me.HS_Sel = New System.Windows.Forms.Button()
        Me.PRN_Sel = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.New_Set_Btn = New System.Windows.Forms.Button()
        Me.Edit_Set = New System.Windows.Forms.Button()
        Me.ColSet_NAme = New System.Windows.Forms.ComboBox()
        Me.New_Set_Name = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Delete_Set = New System.Windows.Forms.Button()
        Me.Error_Txt = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(239, 307)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'AM_Sel
        '
        Me.AM_Sel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AM_Sel.Location = New System.Drawing.Point(20, 202)
        Me.AM_Sel.Name = "AM_Sel"
        Me.AM_Sel.Size = New System.Drawing.Size(90, 90)
        Me.AM_Sel.TabIndex = 5
        Me.AM_Sel.Text = "Morning"
        Me.AM_Sel.UseVisualStyleBackColor = True
        '
        'PM_Sel
        '
        Me.PM_Sel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PM_Sel.Location = New System.Drawing.Point(120, 202)
        Me.PM_Sel.Name = "PM_Sel"
        Me.PM_Sel.Size = New System.Drawing.Size(90, 90)
        Me.PM_Sel.TabIndex = 6
        Me.PM_Sel.Text = "Noon"
        Me.PM_Sel.UseVisualStyleBackColor = True
        '
        'SP_Sel
        '
        Me.SP_Sel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SP_Sel.Location = New System.Drawing.Point(220, 202)
        Me.SP_Sel.Name = "SP_Sel"
        Me.SP_Sel.Size = New System.Drawing.Size(90, 90)
        Me.SP_Sel.TabIndex = 7
        Me.SP_Sel.Text = "Evening"
        Me.SP_Sel.UseVisualStyleBackColor = True
        '
        'HS_Sel
        '
        Me.HS_Sel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HS_Sel.Location = New System.Drawing.Point(320, 202)
        Me.HS_Sel.Name = "HS_Sel"
        Me.HS_Sel.Size = New System.Drawing.Size(90, 90)
        Me.HS_Sel.TabIndex = 8
        Me.HS_Sel.Text = "BedTime"
        Me.HS_Sel.UseVisualStyleBackColor = True
        '
        'PRN_Sel
        '
        Me.PRN_Sel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PRN_Sel.Location = New System.Drawing.Point(420, 202)
        Me.PRN_Sel.Name = "PRN_Sel"
        Me.PRN_Sel.Size = New System.Drawing.Size(90, 90)
        Me.PRN_Sel.TabIndex = 11
        Me.PRN_Sel.Text = "PRN's"
        Me.PRN_Sel.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(103, 16)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Color Set Name"
        '
        'New_Set_Btn
        '
        Me.New_Set_Btn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.New_Set_Btn.Location = New System.Drawing.Point(397, 125)
        Me.New_Set_Btn.Name = "New_Set_Btn"
        Me.New_Set_Btn.Size = New System.Drawing.Size(113, 39)
        Me.New_Set_Btn.TabIndex = 13
        Me.New_Set_Btn.Text = "Create New Set"
        Me.New_Set_Btn.UseVisualStyleBackColor = True
        '
        'Edit_Set
        '
        Me.Edit_Set.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Edit_Set.Location = New System.Drawing.Point(270, 48)
        Me.Edit_Set.Name = "Edit_Set"
        Me.Edit_Set.Size = New System.Drawing.Size(101, 46)
        Me.Edit_Set.TabIndex = 16
        Me.Edit_Set.Text = "Edit Current Color Set"
        Me.Edit_Set.UseVisualStyleBackColor = True
        '
        'ColSet_NAme
        '
        Me.ColSet_NAme.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ColSet_NAme.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColSet_NAme.FormattingEnabled = True
        Me.ColSet_NAme.Location = New System.Drawing.Point(122, 12)
        Me.ColSet_NAme.Name = "ColSet_NAme"
        Me.ColSet_NAme.Size = New System.Drawing.Size(249, 24)
        Me.ColSet_NAme.TabIndex = 17
        '
        'New_Set_Name
        '
        Me.New_Set_Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.New_Set_Name.Location = New System.Drawing.Point(180, 133)
        Me.New_Set_Name.Name = "New_Set_Name"
        Me.New_Set_Name.Size = New System.Drawing.Size(211, 22)
        Me.New_Set_Name.TabIndex = 18
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(81, 134)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(93, 16)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "New Color Set"
        '
        'Delete_Set
        '
        Me.Delete_Set.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Delete_Set.Location = New System.Drawing.Point(118, 48)
        Me.Delete_Set.Name = "Delete_Set"
        Me.Delete_Set.Size = New System.Drawing.Size(101, 46)
        Me.Delete_Set.TabIndex = 20
        Me.Delete_Set.Text = "Delete Current Color Set"
        Me.Delete_Set.UseVisualStyleBackColor = True
        '
        'Error_Txt
        '
        Me.Error_Txt.AutoSize = True
        Me.Error_Txt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Error_Txt.ForeColor = System.Drawing.Color.Red
        Me.Error_Txt.Location = New System.Drawing.Point(177, 158)
        Me.Error_Txt.Name = "Error_Txt"
        Me.Error_Txt.Size = New System.Drawing.Size(117, 16)
        Me.Error_Txt.TabIndex = 29
        Me.Error_Txt.Text = "Color Set Name"
        '
        'Color_Sel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ClientSize = New System.Drawing.Size(549, 339)
        Me.ControlBox = False
        Me.Controls.Add(Me.Error_Txt)
        Me.Controls.Add(Me.Delete_Set)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.New_Set_Name)
        Me.Controls.Add(Me.ColSet_NAme)
        Me.Controls.Add(Me.Edit_Set)
        Me.Controls.Add(Me.New_Set_Btn)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PRN_Sel)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.HS_Sel)
        Me.Controls.Add(Me.SP_Sel)
        Me.Controls.Add(Me.PM_Sel)
        Me.Controls.Add(Me.AM_Sel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Color_Sel"
        Me.ShowIcon = True
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Color Selection"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents AM_Sel As System.Windows.Forms.Button
    Friend WithEvents PM_Sel As System.Windows.Forms.Button
    Friend WithEvents SP_Sel As System.Windows.Forms.Button
    Friend WithEvents HS_Sel As System.Windows.Forms.Button
    Friend WithEvents PRN_Sel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents New_Set_Btn As System.Windows.Forms.Button
    Friend WithEvents Edit_Set As System.Windows.Forms.Button
    Friend WithEvents ColSet_NAme As System.Windows.Forms.ComboBox
    Friend WithEvents New_Set_Name As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Delete_Set As System.Windows.Forms.Button
    Friend WithEvents Error_Txt As System.Windows.Forms.Label

End Class
