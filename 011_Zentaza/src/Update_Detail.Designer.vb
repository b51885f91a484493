<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Update_Detail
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
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SuccessFul_Update = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.New_NDC = New System.Windows.Forms.Label()
        Me.Upd_NDC = New System.Windows.Forms.Label()
        Me.No_Touch = New System.Windows.Forms.Label()
        Me.Del_NDC = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(331, 260)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'SuccessFul_Update
        '
        Me.SuccessFul_Update.AutoSize = True
        Me.SuccessFul_Update.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SuccessFul_Update.ForeColor = System.Drawing.Color.Green
        Me.SuccessFul_Update.Location = New System.Drawing.Point(137, 30)
        Me.SuccessFul_Update.Name = "SuccessFul_Update"
        Me.SuccessFul_Update.Size = New System.Drawing.Size(241, 29)
        Me.SuccessFul_Update.TabIndex = 78
        Me.SuccessFul_Update.Text = "New NDC's created"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Green
        Me.Label1.Location = New System.Drawing.Point(137, 84)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(449, 29)
        Me.Label1.TabIndex = 79
        Me.Label1.Text = "NDC's updated with latest information"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Green
        Me.Label2.Location = New System.Drawing.Point(137, 188)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(591, 29)
        Me.Label2.TabIndex = 80
        Me.Label2.Text = "Manually maintained NDC's have not been altered"
        '
        'New_NDC
        '
        Me.New_NDC.AutoSize = True
        Me.New_NDC.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.New_NDC.ForeColor = System.Drawing.Color.Green
        Me.New_NDC.Location = New System.Drawing.Point(34, 30)
        Me.New_NDC.Name = "New_NDC"
        Me.New_NDC.Size = New System.Drawing.Size(97, 29)
        Me.New_NDC.TabIndex = 81
        Me.New_NDC.Text = "999999"
        '
        'Upd_NDC
        '
        Me.Upd_NDC.AutoSize = True
        Me.Upd_NDC.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Upd_NDC.ForeColor = System.Drawing.Color.Green
        Me.Upd_NDC.Location = New System.Drawing.Point(34, 84)
        Me.Upd_NDC.Name = "Upd_NDC"
        Me.Upd_NDC.Size = New System.Drawing.Size(97, 29)
        Me.Upd_NDC.TabIndex = 82
        Me.Upd_NDC.Text = "999999"
        '
        'No_Touch
        '
        Me.No_Touch.AutoSize = True
        Me.No_Touch.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.No_Touch.ForeColor = System.Drawing.Color.Green
        Me.No_Touch.Location = New System.Drawing.Point(34, 188)
        Me.No_Touch.Name = "No_Touch"
        Me.No_Touch.Size = New System.Drawing.Size(97, 29)
        Me.No_Touch.TabIndex = 83
        Me.No_Touch.Text = "999999"
        '
        'Del_NDC
        '
        Me.Del_NDC.AutoSize = True
        Me.Del_NDC.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Del_NDC.ForeColor = System.Drawing.Color.Green
        Me.Del_NDC.Location = New System.Drawing.Point(34, 136)
        Me.Del_NDC.Name = "Del_NDC"
        Me.Del_NDC.Size = New System.Drawing.Size(97, 29)
        Me.Del_NDC.TabIndex = 85
        Me.Del_NDC.Text = "999999"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(137, 136)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(410, 29)
        Me.Label4.TabIndex = 84
        Me.Label4.Text = "Invalid NDC'S have been removed"
        '
        'Update_Detail
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(730, 295)
        Me.Controls.Add(Me.Del_NDC)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.No_Touch)
        Me.Controls.Add(Me.Upd_NDC)
        Me.Controls.Add(Me.New_NDC)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.SuccessFul_Update)
        Me.Controls.Add(Me.OK_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Update_Detail"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Master Drug Update Details"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SuccessFul_Update As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents New_NDC As Label
    Friend WithEvents Upd_NDC As Label
    Friend WithEvents No_Touch As Label
    Friend WithEvents Del_NDC As Label
    Friend WithEvents Label4 As Label
End Class
