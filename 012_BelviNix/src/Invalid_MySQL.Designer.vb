<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Invalid_MySQL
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
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Installer_Version = New System.Windows.Forms.Label()
        Me.Cur_Version = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Valid_Version_Txt = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(257, 266)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.Crimson
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(27, 195)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(541, 19)
        Me.Label3.TabIndex = 93
        Me.Label3.Text = "Please call Zentaza-usa with the Installation of this Client-Server Version"
        '
        'Installer_Version
        '
        Me.Installer_Version.AutoSize = True
        Me.Installer_Version.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Installer_Version.ForeColor = System.Drawing.Color.MediumBlue
        Me.Installer_Version.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Installer_Version.Location = New System.Drawing.Point(253, 119)
        Me.Installer_Version.Name = "Installer_Version"
        Me.Installer_Version.Size = New System.Drawing.Size(125, 19)
        Me.Installer_Version.TabIndex = 92
        Me.Installer_Version.Text = "5.7.28 or Above"
        '
        'Cur_Version
        '
        Me.Cur_Version.AutoSize = True
        Me.Cur_Version.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Cur_Version.ForeColor = System.Drawing.Color.MediumBlue
        Me.Cur_Version.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Cur_Version.Location = New System.Drawing.Point(396, 78)
        Me.Cur_Version.Name = "Cur_Version"
        Me.Cur_Version.Size = New System.Drawing.Size(107, 19)
        Me.Cur_Version.TabIndex = 91
        Me.Cur_Version.Text = "Client Server"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(27, 119)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(210, 19)
        Me.Label2.TabIndex = 90
        Me.Label2.Text = "Required MySQL Version :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(27, 78)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(354, 19)
        Me.Label1.TabIndex = 89
        Me.Label1.Text = "This Installation is currently running Version :"
        '
        'Valid_Version_Txt
        '
        Me.Valid_Version_Txt.AutoSize = True
        Me.Valid_Version_Txt.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Valid_Version_Txt.ForeColor = System.Drawing.Color.Red
        Me.Valid_Version_Txt.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Valid_Version_Txt.Location = New System.Drawing.Point(164, 22)
        Me.Valid_Version_Txt.Name = "Valid_Version_Txt"
        Me.Valid_Version_Txt.Size = New System.Drawing.Size(220, 22)
        Me.Valid_Version_Txt.TabIndex = 88
        Me.Valid_Version_Txt.Text = "Invalid MySQL Version"
        '
        'Invalid_MySQL
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(587, 301)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Installer_Version)
        Me.Controls.Add(Me.Cur_Version)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Valid_Version_Txt)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Invalid_MySQL"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Invalid MySQL"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Label3 As Label
    Friend WithEvents Installer_Version As Label
    Friend WithEvents Cur_Version As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Valid_Version_Txt As Label
End Class
