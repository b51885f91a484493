<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Restore_Dialog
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
        Me.components = New System.ComponentModel.Container()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Restore_Success = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Restore_Error = New System.Windows.Forms.DataGridView()
        Me.Msg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.File_ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.File_PRogress = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Restore_Speed_Lbl = New System.Windows.Forms.Label()
        Me.Restore_Estimate_Lbl = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Button2 = New System.Windows.Forms.Button()
        CType(Me.Restore_Error, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(13, 48)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(831, 23)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar1.TabIndex = 11
        '
        'Button1
        '
        Me.Button1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button1.Location = New System.Drawing.Point(396, 343)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(67, 23)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "OK"
        '
        'Restore_Success
        '
        Me.Restore_Success.AutoSize = True
        Me.Restore_Success.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Restore_Success.ForeColor = System.Drawing.Color.Green
        Me.Restore_Success.Location = New System.Drawing.Point(334, 112)
        Me.Restore_Success.Name = "Restore_Success"
        Me.Restore_Success.Size = New System.Drawing.Size(176, 20)
        Me.Restore_Success.TabIndex = 9
        Me.Restore_Success.Text = "Restore Successful !"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(291, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(282, 20)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Restore in progress... please wait."
        '
        'Restore_Error
        '
        Me.Restore_Error.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Restore_Error.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Msg})
        Me.Restore_Error.Location = New System.Drawing.Point(13, 164)
        Me.Restore_Error.Name = "Restore_Error"
        Me.Restore_Error.Size = New System.Drawing.Size(831, 129)
        Me.Restore_Error.TabIndex = 12
        '
        'Msg
        '
        Me.Msg.HeaderText = "Message"
        Me.Msg.Name = "Msg"
        Me.Msg.ReadOnly = True
        '
        'File_ProgressBar
        '
        Me.File_ProgressBar.Location = New System.Drawing.Point(12, 135)
        Me.File_ProgressBar.Name = "File_ProgressBar"
        Me.File_ProgressBar.Size = New System.Drawing.Size(831, 23)
        Me.File_ProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.File_ProgressBar.TabIndex = 13
        '
        'File_PRogress
        '
        Me.File_PRogress.AutoSize = True
        Me.File_PRogress.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.File_PRogress.Location = New System.Drawing.Point(12, 103)
        Me.File_PRogress.Name = "File_PRogress"
        Me.File_PRogress.Size = New System.Drawing.Size(282, 20)
        Me.File_PRogress.TabIndex = 14
        Me.File_PRogress.Text = "Restore in progress... please wait."
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Restore_Speed_Lbl
        '
        Me.Restore_Speed_Lbl.AutoSize = True
        Me.Restore_Speed_Lbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Restore_Speed_Lbl.Location = New System.Drawing.Point(12, 306)
        Me.Restore_Speed_Lbl.Name = "Restore_Speed_Lbl"
        Me.Restore_Speed_Lbl.Size = New System.Drawing.Size(282, 20)
        Me.Restore_Speed_Lbl.TabIndex = 15
        Me.Restore_Speed_Lbl.Text = "Restore in progress... please wait."
        '
        'Restore_Estimate_Lbl
        '
        Me.Restore_Estimate_Lbl.AutoSize = True
        Me.Restore_Estimate_Lbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Restore_Estimate_Lbl.Location = New System.Drawing.Point(12, 326)
        Me.Restore_Estimate_Lbl.Name = "Restore_Estimate_Lbl"
        Me.Restore_Estimate_Lbl.Size = New System.Drawing.Size(282, 20)
        Me.Restore_Estimate_Lbl.TabIndex = 16
        Me.Restore_Estimate_Lbl.Text = "Restore in progress... please wait."
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'Button2
        '
        Me.Button2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button2.Location = New System.Drawing.Point(763, 349)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(86, 23)
        Me.Button2.TabIndex = 17
        Me.Button2.Text = "Show Details"
        Me.Button2.Visible = False
        '
        'Restore_Dialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(856, 378)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Restore_Estimate_Lbl)
        Me.Controls.Add(Me.Restore_Speed_Lbl)
        Me.Controls.Add(Me.File_PRogress)
        Me.Controls.Add(Me.File_ProgressBar)
        Me.Controls.Add(Me.Restore_Error)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Restore_Success)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Restore_Dialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Zentaza Restore Tool"
        CType(Me.Restore_Error, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Restore_Success As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Restore_Error As System.Windows.Forms.DataGridView
    Friend WithEvents Msg As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents File_ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents File_PRogress As Label
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents Restore_Speed_Lbl As Label
    Friend WithEvents Restore_Estimate_Lbl As Label
    Friend WithEvents Timer1 As Timer
    Friend WithEvents Button2 As Button
End Class
