<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QR_Scan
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(QR_Scan))
		Me.Cancel_Button = New System.Windows.Forms.Button()
		Me.OK_Button = New System.Windows.Forms.Button()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Batch = New System.Windows.Forms.TextBox()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.Pill_Bottle = New System.Windows.Forms.TextBox()
		Me.Expiry = New System.Windows.Forms.TextBox()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Match_Icon = New System.Windows.Forms.PictureBox()
		CType(Me.Match_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Cancel_Button
		'
		Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.Cancel_Button.Location = New System.Drawing.Point(518, 212)
		Me.Cancel_Button.Name = "Cancel_Button"
		Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
		Me.Cancel_Button.TabIndex = 1
		Me.Cancel_Button.TabStop = False
		Me.Cancel_Button.Text = "Cancel"
		'
		'OK_Button
		'
		Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.OK_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OK_Button.Location = New System.Drawing.Point(242, 209)
		Me.OK_Button.Name = "OK_Button"
		Me.OK_Button.Size = New System.Drawing.Size(89, 29)
		Me.OK_Button.TabIndex = 3
		Me.OK_Button.Text = "Save"
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.Location = New System.Drawing.Point(12, 111)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(96, 16)
		Me.Label5.TabIndex = 65
		Me.Label5.Text = "Expiry Date :"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.Location = New System.Drawing.Point(13, 66)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(61, 16)
		Me.Label1.TabIndex = 67
		Me.Label1.Text = "Lot No :"
		'
		'Batch
		'
		Me.Batch.Enabled = False
		Me.Batch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Batch.Location = New System.Drawing.Point(138, 66)
		Me.Batch.Name = "Batch"
		Me.Batch.Size = New System.Drawing.Size(184, 22)
		Me.Batch.TabIndex = 1
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.Location = New System.Drawing.Point(13, 23)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(121, 16)
		Me.Label6.TabIndex = 75
		Me.Label6.Text = "Pill Bottle Scan :"
		'
		'Pill_Bottle
		'
		Me.Pill_Bottle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Pill_Bottle.Location = New System.Drawing.Point(138, 21)
		Me.Pill_Bottle.Name = "Pill_Bottle"
		Me.Pill_Bottle.Size = New System.Drawing.Size(412, 22)
		Me.Pill_Bottle.TabIndex = 0
		'
		'Expiry
		'
		Me.Expiry.Enabled = False
		Me.Expiry.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Expiry.Location = New System.Drawing.Point(138, 105)
		Me.Expiry.Name = "Expiry"
		Me.Expiry.Size = New System.Drawing.Size(184, 22)
		Me.Expiry.TabIndex = 76
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.Location = New System.Drawing.Point(13, 155)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(93, 16)
		Me.Label2.TabIndex = 77
		Me.Label2.Text = "NDC Match :"
		'
		'Match_Icon
		'
		Me.Match_Icon.ErrorImage = CType(resources.GetObject("Match_Icon.ErrorImage"), System.Drawing.Image)
		Me.Match_Icon.InitialImage = CType(resources.GetObject("Match_Icon.InitialImage"), System.Drawing.Image)
		Me.Match_Icon.Location = New System.Drawing.Point(138, 149)
		Me.Match_Icon.Name = "Match_Icon"
		Me.Match_Icon.Size = New System.Drawing.Size(22, 22)
		Me.Match_Icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.Match_Icon.TabIndex = 78
		Me.Match_Icon.TabStop = False
		'
		'QR_Scan
		'
		Me.AcceptButton = Me.OK_Button
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.CancelButton = Me.Cancel_Button
		Me.ClientSize = New System.Drawing.Size(597, 247)
		Me.Controls.Add(Me.Match_Icon)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Expiry)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.Pill_Bottle)
		Me.Controls.Add(Me.Cancel_Button)
		Me.Controls.Add(Me.OK_Button)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.Batch)
		Me.Controls.Add(Me.Label5)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "QR_Scan"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Replenish"
		CType(Me.Match_Icon, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub

	Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Batch As System.Windows.Forms.TextBox
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents Pill_Bottle As System.Windows.Forms.TextBox
	Friend WithEvents Expiry As System.Windows.Forms.TextBox
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Match_Icon As System.Windows.Forms.PictureBox
End Class
