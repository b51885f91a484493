<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Unhandled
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
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Wait_Label = New System.Windows.Forms.Label()
        Me.Timer_File = New System.Windows.Forms.Timer(Me.components)
        Me.Patch_Lbl1 = New System.Windows.Forms.Label()
        Me.Patch_Lbl2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Patch_Button = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Software_In_Error = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK_Button.Location = New System.Drawing.Point(217, 269)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(106, 30)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Close"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(16, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(390, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Zentaza has encountered a problem and cannot continue."
        '
        'Wait_Label
        '
        Me.Wait_Label.AutoSize = True
        Me.Wait_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Wait_Label.ForeColor = System.Drawing.Color.Black
        Me.Wait_Label.Location = New System.Drawing.Point(234, 234)
        Me.Wait_Label.Name = "Wait_Label"
        Me.Wait_Label.Size = New System.Drawing.Size(124, 20)
        Me.Wait_Label.TabIndex = 3
        Me.Wait_Label.Text = "Please Wait ..."
        '
        'Timer_File
        '
        Me.Timer_File.Enabled = True
        Me.Timer_File.Interval = 1000
        '
        'Patch_Lbl1
        '
        Me.Patch_Lbl1.AutoSize = True
        Me.Patch_Lbl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Patch_Lbl1.ForeColor = System.Drawing.Color.Red
        Me.Patch_Lbl1.Location = New System.Drawing.Point(16, 77)
        Me.Patch_Lbl1.Name = "Patch_Lbl1"
        Me.Patch_Lbl1.Size = New System.Drawing.Size(420, 16)
        Me.Patch_Lbl1.TabIndex = 4
        Me.Patch_Lbl1.Text = "A Patch is available for that software.  Click the button below"
        '
        'Patch_Lbl2
        '
        Me.Patch_Lbl2.AutoSize = True
        Me.Patch_Lbl2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Patch_Lbl2.ForeColor = System.Drawing.Color.Red
        Me.Patch_Lbl2.Location = New System.Drawing.Point(14, 100)
        Me.Patch_Lbl2.Name = "Patch_Lbl2"
        Me.Patch_Lbl2.Size = New System.Drawing.Size(386, 16)
        Me.Patch_Lbl2.TabIndex = 5
        Me.Patch_Lbl2.Text = "This will install the latest patches that coud fix the issue"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(16, 197)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(243, 16)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "or email support@vendor-help.example "
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(16, 173)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(509, 16)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "If the problem persists, please call Zentaza-USA support at 1-800-555-0100"
        '
        'Patch_Button
        '
        Me.Patch_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Patch_Button.Location = New System.Drawing.Point(197, 122)
        Me.Patch_Button.Name = "Patch_Button"
        Me.Patch_Button.Size = New System.Drawing.Size(193, 30)
        Me.Patch_Button.TabIndex = 15
        Me.Patch_Button.Text = "Yes, apply patches now !"
        Me.Patch_Button.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(15, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(153, 16)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Problem occured in : "
        '
        'Software_In_Error
        '
        Me.Software_In_Error.AutoSize = True
        Me.Software_In_Error.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Software_In_Error.ForeColor = System.Drawing.Color.Red
        Me.Software_In_Error.Location = New System.Drawing.Point(166, 35)
        Me.Software_In_Error.Name = "Software_In_Error"
        Me.Software_In_Error.Size = New System.Drawing.Size(153, 16)
        Me.Software_In_Error.TabIndex = 17
        Me.Software_In_Error.Text = "Problem occured in : "
        '
        'Unhandled
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(544, 308)
        Me.ControlBox = False
        Me.Controls.Add(Me.Software_In_Error)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Patch_Button)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Patch_Lbl2)
        Me.Controls.Add(Me.Patch_Lbl1)
        Me.Controls.Add(Me.Wait_Label)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.OK_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Unhandled"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Unhandled Exception"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Wait_Label As Label
    Friend WithEvents Timer_File As Timer
    Friend WithEvents Patch_Lbl1 As Label
    Friend WithEvents Patch_Lbl2 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Patch_Button As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents Software_In_Error As Label
End Class
