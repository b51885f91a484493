<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Search_Dlg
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Drug_Name = New System.Windows.Forms.TextBox()
        Me.AND_Drug_Name = New System.Windows.Forms.Button()
        Me.AND_CSA = New System.Windows.Forms.Button()
        Me.CSA_Level = New System.Windows.Forms.ComboBox()
        Me.Spc_Process = New System.Windows.Forms.ComboBox()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(182, 140)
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
        Me.OK_Button.TabIndex = 99
        Me.OK_Button.TabStop = False
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 99
        Me.Cancel_Button.TabStop = False
        Me.Cancel_Button.Text = "Cancel"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(132, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Drug Name Contains"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(17, 52)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 16)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "CSA Level"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(17, 87)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(125, 16)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Special Processing"
        '
        'Drug_Name
        '
        Me.Drug_Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Drug_Name.Location = New System.Drawing.Point(160, 12)
        Me.Drug_Name.Name = "Drug_Name"
        Me.Drug_Name.Size = New System.Drawing.Size(191, 22)
        Me.Drug_Name.TabIndex = 2
        '
        'AND_Drug_Name
        '
        Me.AND_Drug_Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AND_Drug_Name.Location = New System.Drawing.Point(371, 12)
        Me.AND_Drug_Name.Name = "AND_Drug_Name"
        Me.AND_Drug_Name.Size = New System.Drawing.Size(41, 23)
        Me.AND_Drug_Name.TabIndex = 10
        Me.AND_Drug_Name.TabStop = False
        Me.AND_Drug_Name.Text = "AND"
        Me.AND_Drug_Name.UseVisualStyleBackColor = True
        '
        'AND_CSA
        '
        Me.AND_CSA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AND_CSA.Location = New System.Drawing.Point(371, 47)
        Me.AND_CSA.Name = "AND_CSA"
        Me.AND_CSA.Size = New System.Drawing.Size(41, 23)
        Me.AND_CSA.TabIndex = 12
        Me.AND_CSA.TabStop = False
        Me.AND_CSA.Text = "AND"
        Me.AND_CSA.UseVisualStyleBackColor = True
        '
        'CSA_Level
        '
        Me.CSA_Level.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CSA_Level.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CSA_Level.FormattingEnabled = True
        Me.CSA_Level.Items.AddRange(New Object() {"Choose ....", "Not Controlled", "CSA Level 1", "CSA Level 2", "CSA Level 3", "CSA Level 4", "CSA Level 5", "Unknown"})
        Me.CSA_Level.Location = New System.Drawing.Point(160, 45)
        Me.CSA_Level.Name = "CSA_Level"
        Me.CSA_Level.Size = New System.Drawing.Size(191, 24)
        Me.CSA_Level.TabIndex = 13
        '
        'Spc_Process
        '
        Me.Spc_Process.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Spc_Process.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Spc_Process.FormattingEnabled = True
        Me.Spc_Process.Items.AddRange(New Object() {"Choose ...", "Standard Processing", "Never Print in Blisters", "Always Print alone on a Separate Page", "Print on a Separate Page in Group 1", "Print on a Separate Page in Group 2", "Print on a Separate Page in Group 3", "Print on a Separate Page in Group 4", "Print on a Separate Page in Group 5", "Print on a Separate Page in Group 6", "Print on a Separate Page in Group 7", "Print on a Separate Page in Group 8", "Print on a Separate Page in Group 9 "})
        Me.Spc_Process.Location = New System.Drawing.Point(160, 84)
        Me.Spc_Process.Name = "Spc_Process"
        Me.Spc_Process.Size = New System.Drawing.Size(283, 24)
        Me.Spc_Process.TabIndex = 14
        '
        'Search_Dlg
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(473, 179)
        Me.ControlBox = False
        Me.Controls.Add(Me.Spc_Process)
        Me.Controls.Add(Me.CSA_Level)
        Me.Controls.Add(Me.AND_CSA)
        Me.Controls.Add(Me.Drug_Name)
        Me.Controls.Add(Me.AND_Drug_Name)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Search_Dlg"
        Me.ShowIcon = True
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Search ..."
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Drug_Name As System.Windows.Forms.TextBox
    Friend WithEvents AND_Drug_Name As System.Windows.Forms.Button
    Friend WithEvents AND_CSA As System.Windows.Forms.Button
    Friend WithEvents CSA_Level As ComboBox
    Friend WithEvents Spc_Process As ComboBox
End Class
