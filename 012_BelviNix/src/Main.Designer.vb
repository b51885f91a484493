<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.UnInstall_txt = New System.Windows.Forms.Label()
        Me.Button_Ok = New System.Windows.Forms.Button()
        Me.Button_Cancel = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Installed_Version = New System.Windows.Forms.Label()
        Me.Features = New System.Windows.Forms.Label()
        Me.MySQL_No = New System.Windows.Forms.Label()
        Me.msql_txt = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Timer1
        '
        '
        'UnInstall_txt
        '
        Me.UnInstall_txt.AutoSize = True
        Me.UnInstall_txt.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.UnInstall_txt.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.UnInstall_txt.Location = New System.Drawing.Point(19, 30)
        Me.UnInstall_txt.Name = "UnInstall_txt"
        Me.UnInstall_txt.Size = New System.Drawing.Size(429, 19)
        Me.UnInstall_txt.TabIndex = 76
        Me.UnInstall_txt.Text = "A Version of Zentaza is already Installed on this machine. "
        Me.UnInstall_txt.Visible = False
        '
        'Button_Ok
        '
        Me.Button_Ok.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Ok.Location = New System.Drawing.Point(62, 198)
        Me.Button_Ok.Name = "Button_Ok"
        Me.Button_Ok.Size = New System.Drawing.Size(149, 31)
        Me.Button_Ok.TabIndex = 80
        Me.Button_Ok.Text = "Update Now !"
        Me.Button_Ok.UseVisualStyleBackColor = True
        Me.Button_Ok.Visible = False
        '
        'Button_Cancel
        '
        Me.Button_Cancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Cancel.Location = New System.Drawing.Point(253, 198)
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.Size = New System.Drawing.Size(116, 31)
        Me.Button_Cancel.TabIndex = 81
        Me.Button_Cancel.Text = "Cancel"
        Me.Button_Cancel.UseVisualStyleBackColor = True
        Me.Button_Cancel.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(19, 65)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(207, 19)
        Me.Label1.TabIndex = 82
        Me.Label1.Text = "Current Installed Version :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(19, 103)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(187, 19)
        Me.Label2.TabIndex = 83
        Me.Label2.Text = "This Installer Features :"
        '
        'Installed_Version
        '
        Me.Installed_Version.AutoSize = True
        Me.Installed_Version.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Installed_Version.ForeColor = System.Drawing.Color.Blue
        Me.Installed_Version.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Installed_Version.Location = New System.Drawing.Point(232, 65)
        Me.Installed_Version.Name = "Installed_Version"
        Me.Installed_Version.Size = New System.Drawing.Size(145, 19)
        Me.Installed_Version.TabIndex = 84
        Me.Installed_Version.Text = "Installed Version :"
        '
        'Features
        '
        Me.Features.AutoSize = True
        Me.Features.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Features.ForeColor = System.Drawing.Color.Blue
        Me.Features.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Features.Location = New System.Drawing.Point(232, 103)
        Me.Features.Name = "Features"
        Me.Features.Size = New System.Drawing.Size(96, 19)
        Me.Features.TabIndex = 85
        Me.Features.Text = "Standalone"
        '
        'MySQL_No
        '
        Me.MySQL_No.AutoSize = True
        Me.MySQL_No.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.MySQL_No.ForeColor = System.Drawing.Color.Blue
        Me.MySQL_No.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MySQL_No.Location = New System.Drawing.Point(232, 139)
        Me.MySQL_No.Name = "MySQL_No"
        Me.MySQL_No.Size = New System.Drawing.Size(96, 19)
        Me.MySQL_No.TabIndex = 89
        Me.MySQL_No.Text = "Standalone"
        '
        'msql_txt
        '
        Me.msql_txt.AutoSize = True
        Me.msql_txt.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.msql_txt.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.msql_txt.Location = New System.Drawing.Point(22, 139)
        Me.msql_txt.Name = "msql_txt"
        Me.msql_txt.Size = New System.Drawing.Size(204, 19)
        Me.msql_txt.TabIndex = 88
        Me.msql_txt.Text = "MySQL Version Installed :"
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 252)
        Me.Controls.Add(Me.MySQL_No)
        Me.Controls.Add(Me.msql_txt)
        Me.Controls.Add(Me.Features)
        Me.Controls.Add(Me.Installed_Version)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button_Cancel)
        Me.Controls.Add(Me.Button_Ok)
        Me.Controls.Add(Me.UnInstall_txt)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "BelviNix"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents UnInstall_txt As System.Windows.Forms.Label
    Friend WithEvents Button_Ok As System.Windows.Forms.Button
    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Installed_Version As System.Windows.Forms.Label
    Friend WithEvents Features As System.Windows.Forms.Label
    Friend WithEvents MySQL_No As System.Windows.Forms.Label
    Friend WithEvents msql_txt As System.Windows.Forms.Label
End Class
