<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Invalid_Version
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
        Me.Valid_Version_Txt = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Cur_Version = New System.Windows.Forms.Label()
        Me.Installer_Version = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(95, 262)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(124, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Continue Anyway"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(351, 262)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Close"
        '
        'Valid_Version_Txt
        '
        Me.Valid_Version_Txt.AutoSize = True
        Me.Valid_Version_Txt.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Valid_Version_Txt.ForeColor = System.Drawing.Color.Red
        Me.Valid_Version_Txt.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Valid_Version_Txt.Location = New System.Drawing.Point(163, 19)
        Me.Valid_Version_Txt.Name = "Valid_Version_Txt"
        Me.Valid_Version_Txt.Size = New System.Drawing.Size(226, 22)
        Me.Valid_Version_Txt.TabIndex = 80
        Me.Valid_Version_Txt.Text = "Invalid Installer Version"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(26, 75)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(363, 19)
        Me.Label1.TabIndex = 81
        Me.Label1.Text = "This Workstation is currently running Version :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(26, 116)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(220, 19)
        Me.Label2.TabIndex = 82
        Me.Label2.Text = "This Installer is for Version :"
        '
        'Cur_Version
        '
        Me.Cur_Version.AutoSize = True
        Me.Cur_Version.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Cur_Version.ForeColor = System.Drawing.Color.MediumBlue
        Me.Cur_Version.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Cur_Version.Location = New System.Drawing.Point(395, 75)
        Me.Cur_Version.Name = "Cur_Version"
        Me.Cur_Version.Size = New System.Drawing.Size(107, 19)
        Me.Cur_Version.TabIndex = 83
        Me.Cur_Version.Text = "Client Server"
        '
        'Installer_Version
        '
        Me.Installer_Version.AutoSize = True
        Me.Installer_Version.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Installer_Version.ForeColor = System.Drawing.Color.MediumBlue
        Me.Installer_Version.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Installer_Version.Location = New System.Drawing.Point(252, 116)
        Me.Installer_Version.Name = "Installer_Version"
        Me.Installer_Version.Size = New System.Drawing.Size(107, 19)
        Me.Installer_Version.TabIndex = 84
        Me.Installer_Version.Text = "Client Server"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.Crimson
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(26, 159)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(492, 19)
        Me.Label3.TabIndex = 85
        Me.Label3.Text = "If this installation is a Migration to Client-Server or a Revert back"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.ForeColor = System.Drawing.Color.Crimson
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(26, 182)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(464, 19)
        Me.Label4.TabIndex = 86
        Me.Label4.Text = "to the Standalone Version then click on ""Continue Anyway""."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.ForeColor = System.Drawing.Color.Crimson
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(26, 207)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(476, 19)
        Me.Label5.TabIndex = 87
        Me.Label5.Text = "Otherwise, click Close and download the appropriate Version."
        '
        'Invalid_Version
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(548, 297)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Installer_Version)
        Me.Controls.Add(Me.Cur_Version)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Valid_Version_Txt)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Invalid_Version"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Invalid Version"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Valid_Version_Txt As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Cur_Version As System.Windows.Forms.Label
    Friend WithEvents Installer_Version As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label

End Class
