<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RunningApp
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RunningApp))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Icon4 = New System.Windows.Forms.PictureBox()
        Me.Txt4 = New System.Windows.Forms.Label()
        Me.Txt2 = New System.Windows.Forms.Label()
        Me.Icon2 = New System.Windows.Forms.PictureBox()
        Me.Icon1 = New System.Windows.Forms.PictureBox()
        Me.Txt1 = New System.Windows.Forms.Label()
        Me.Txt8 = New System.Windows.Forms.Label()
        Me.Icon8 = New System.Windows.Forms.PictureBox()
        Me.Txt7 = New System.Windows.Forms.Label()
        Me.Icon7 = New System.Windows.Forms.PictureBox()
        Me.Txt6 = New System.Windows.Forms.Label()
        Me.Icon6 = New System.Windows.Forms.PictureBox()
        Me.Txt5 = New System.Windows.Forms.Label()
        Me.Icon5 = New System.Windows.Forms.PictureBox()
        Me.Icon3 = New System.Windows.Forms.PictureBox()
        Me.Txt3 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Icon9 = New System.Windows.Forms.PictureBox()
        Me.Txt9 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        CType(Me.Icon4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Icon2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Icon1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Icon8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Icon7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Icon6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Icon5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Icon3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Icon9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(361, 24)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "All Zentaza applications must be closed"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(20, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(290, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Please close the following applications..."
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(12, 404)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(389, 16)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Once these applications are closed, Setup will continue"
        '
        'Icon4
        '
        Me.Icon4.ErrorImage = CType(resources.GetObject("Icon4.ErrorImage"), System.Drawing.Image)
        Me.Icon4.InitialImage = CType(resources.GetObject("Icon4.InitialImage"), System.Drawing.Image)
        Me.Icon4.Location = New System.Drawing.Point(47, 192)
        Me.Icon4.Name = "Icon4"
        Me.Icon4.Size = New System.Drawing.Size(22, 22)
        Me.Icon4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Icon4.TabIndex = 62
        Me.Icon4.TabStop = False
        '
        'Txt4
        '
        Me.Txt4.AutoSize = True
        Me.Txt4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt4.Location = New System.Drawing.Point(81, 192)
        Me.Txt4.Name = "Txt4"
        Me.Txt4.Size = New System.Drawing.Size(65, 19)
        Me.Txt4.TabIndex = 61
        Me.Txt4.Text = "Reprint"
        '
        'Txt2
        '
        Me.Txt2.AutoSize = True
        Me.Txt2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt2.Location = New System.Drawing.Point(81, 120)
        Me.Txt2.Name = "Txt2"
        Me.Txt2.Size = New System.Drawing.Size(115, 19)
        Me.Txt2.TabIndex = 60
        Me.Txt2.Text = "Patient Profile"
        '
        'Icon2
        '
        Me.Icon2.ErrorImage = CType(resources.GetObject("Icon2.ErrorImage"), System.Drawing.Image)
        Me.Icon2.InitialImage = Nothing
        Me.Icon2.Location = New System.Drawing.Point(47, 120)
        Me.Icon2.Name = "Icon2"
        Me.Icon2.Size = New System.Drawing.Size(22, 22)
        Me.Icon2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Icon2.TabIndex = 59
        Me.Icon2.TabStop = False
        '
        'Icon1
        '
        Me.Icon1.ErrorImage = CType(resources.GetObject("Icon1.ErrorImage"), System.Drawing.Image)
        Me.Icon1.InitialImage = CType(resources.GetObject("Icon1.InitialImage"), System.Drawing.Image)
        Me.Icon1.Location = New System.Drawing.Point(47, 85)
        Me.Icon1.Name = "Icon1"
        Me.Icon1.Size = New System.Drawing.Size(22, 22)
        Me.Icon1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Icon1.TabIndex = 58
        Me.Icon1.TabStop = False
        '
        'Txt1
        '
        Me.Txt1.AutoSize = True
        Me.Txt1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt1.Location = New System.Drawing.Point(81, 85)
        Me.Txt1.Name = "Txt1"
        Me.Txt1.Size = New System.Drawing.Size(114, 19)
        Me.Txt1.TabIndex = 57
        Me.Txt1.Text = "Configuration"
        '
        'Txt8
        '
        Me.Txt8.AutoSize = True
        Me.Txt8.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt8.Location = New System.Drawing.Point(81, 333)
        Me.Txt8.Name = "Txt8"
        Me.Txt8.Size = New System.Drawing.Size(92, 19)
        Me.Txt8.TabIndex = 56
        Me.Txt8.Text = "SQL Editor"
        '
        'Icon8
        '
        Me.Icon8.ErrorImage = CType(resources.GetObject("Icon8.ErrorImage"), System.Drawing.Image)
        Me.Icon8.InitialImage = Nothing
        Me.Icon8.Location = New System.Drawing.Point(47, 333)
        Me.Icon8.Name = "Icon8"
        Me.Icon8.Size = New System.Drawing.Size(22, 22)
        Me.Icon8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Icon8.TabIndex = 55
        Me.Icon8.TabStop = False
        '
        'Txt7
        '
        Me.Txt7.AutoSize = True
        Me.Txt7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt7.Location = New System.Drawing.Point(81, 297)
        Me.Txt7.Name = "Txt7"
        Me.Txt7.Size = New System.Drawing.Size(114, 19)
        Me.Txt7.TabIndex = 54
        Me.Txt7.Text = "Pick_to_Light"
        '
        'Icon7
        '
        Me.Icon7.ErrorImage = CType(resources.GetObject("Icon7.ErrorImage"), System.Drawing.Image)
        Me.Icon7.InitialImage = Nothing
        Me.Icon7.Location = New System.Drawing.Point(47, 297)
        Me.Icon7.Name = "Icon7"
        Me.Icon7.Size = New System.Drawing.Size(22, 22)
        Me.Icon7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Icon7.TabIndex = 53
        Me.Icon7.TabStop = False
        '
        'Txt6
        '
        Me.Txt6.AutoSize = True
        Me.Txt6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt6.Location = New System.Drawing.Point(81, 262)
        Me.Txt6.Name = "Txt6"
        Me.Txt6.Size = New System.Drawing.Size(133, 19)
        Me.Txt6.TabIndex = 52
        Me.Txt6.Text = "Visual Fill Board"
        '
        'Icon6
        '
        Me.Icon6.ErrorImage = CType(resources.GetObject("Icon6.ErrorImage"), System.Drawing.Image)
        Me.Icon6.InitialImage = Nothing
        Me.Icon6.Location = New System.Drawing.Point(47, 262)
        Me.Icon6.Name = "Icon6"
        Me.Icon6.Size = New System.Drawing.Size(22, 22)
        Me.Icon6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Icon6.TabIndex = 51
        Me.Icon6.TabStop = False
        '
        'Txt5
        '
        Me.Txt5.AutoSize = True
        Me.Txt5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt5.Location = New System.Drawing.Point(81, 227)
        Me.Txt5.Name = "Txt5"
        Me.Txt5.Size = New System.Drawing.Size(123, 19)
        Me.Txt5.TabIndex = 50
        Me.Txt5.Text = "Drug Database"
        '
        'Icon5
        '
        Me.Icon5.ErrorImage = CType(resources.GetObject("Icon5.ErrorImage"), System.Drawing.Image)
        Me.Icon5.InitialImage = Nothing
        Me.Icon5.Location = New System.Drawing.Point(47, 227)
        Me.Icon5.Name = "Icon5"
        Me.Icon5.Size = New System.Drawing.Size(22, 22)
        Me.Icon5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Icon5.TabIndex = 49
        Me.Icon5.TabStop = False
        '
        'Icon3
        '
        Me.Icon3.ErrorImage = CType(resources.GetObject("Icon3.ErrorImage"), System.Drawing.Image)
        Me.Icon3.InitialImage = CType(resources.GetObject("Icon3.InitialImage"), System.Drawing.Image)
        Me.Icon3.Location = New System.Drawing.Point(47, 157)
        Me.Icon3.Name = "Icon3"
        Me.Icon3.Size = New System.Drawing.Size(22, 22)
        Me.Icon3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Icon3.TabIndex = 48
        Me.Icon3.TabStop = False
        '
        'Txt3
        '
        Me.Txt3.AutoSize = True
        Me.Txt3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt3.Location = New System.Drawing.Point(81, 157)
        Me.Txt3.Name = "Txt3"
        Me.Txt3.Size = New System.Drawing.Size(194, 19)
        Me.Txt3.TabIndex = 47
        Me.Txt3.Text = "Reporting Configuration"
        '
        'Timer1
        '
        Me.Timer1.Interval = 3000
        '
        'Icon9
        '
        Me.Icon9.ErrorImage = CType(resources.GetObject("Icon9.ErrorImage"), System.Drawing.Image)
        Me.Icon9.InitialImage = CType(resources.GetObject("Icon9.InitialImage"), System.Drawing.Image)
        Me.Icon9.Location = New System.Drawing.Point(47, 368)
        Me.Icon9.Name = "Icon9"
        Me.Icon9.Size = New System.Drawing.Size(22, 22)
        Me.Icon9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Icon9.TabIndex = 64
        Me.Icon9.TabStop = False
        '
        'Txt9
        '
        Me.Txt9.AutoSize = True
        Me.Txt9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt9.Location = New System.Drawing.Point(81, 368)
        Me.Txt9.Name = "Txt9"
        Me.Txt9.Size = New System.Drawing.Size(184, 19)
        Me.Txt9.TabIndex = 63
        Me.Txt9.Text = "Main Zentaza application"
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Button1.Location = New System.Drawing.Point(254, 446)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(131, 23)
        Me.Button1.TabIndex = 65
        Me.Button1.Text = "End Running Processes"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'RunningApp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(410, 481)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Icon9)
        Me.Controls.Add(Me.Txt9)
        Me.Controls.Add(Me.Icon4)
        Me.Controls.Add(Me.Txt4)
        Me.Controls.Add(Me.Txt2)
        Me.Controls.Add(Me.Icon2)
        Me.Controls.Add(Me.Icon1)
        Me.Controls.Add(Me.Txt1)
        Me.Controls.Add(Me.Txt8)
        Me.Controls.Add(Me.Icon8)
        Me.Controls.Add(Me.Txt7)
        Me.Controls.Add(Me.Icon7)
        Me.Controls.Add(Me.Txt6)
        Me.Controls.Add(Me.Icon6)
        Me.Controls.Add(Me.Txt5)
        Me.Controls.Add(Me.Icon5)
        Me.Controls.Add(Me.Icon3)
        Me.Controls.Add(Me.Txt3)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RunningApp"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Running Processes"
        Me.TopMost = True
        CType(Me.Icon4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Icon2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Icon1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Icon8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Icon7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Icon6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Icon5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Icon3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Icon9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Icon4 As System.Windows.Forms.PictureBox
    Friend WithEvents Txt4 As System.Windows.Forms.Label
    Friend WithEvents Txt2 As System.Windows.Forms.Label
    Friend WithEvents Icon2 As System.Windows.Forms.PictureBox
    Friend WithEvents Icon1 As System.Windows.Forms.PictureBox
    Friend WithEvents Txt1 As System.Windows.Forms.Label
    Friend WithEvents Txt8 As System.Windows.Forms.Label
    Friend WithEvents Icon8 As System.Windows.Forms.PictureBox
    Friend WithEvents Txt7 As System.Windows.Forms.Label
    Friend WithEvents Icon7 As System.Windows.Forms.PictureBox
    Friend WithEvents Txt6 As System.Windows.Forms.Label
    Friend WithEvents Icon6 As System.Windows.Forms.PictureBox
    Friend WithEvents Txt5 As System.Windows.Forms.Label
    Friend WithEvents Icon5 As System.Windows.Forms.PictureBox
    Friend WithEvents Icon3 As System.Windows.Forms.PictureBox
    Friend WithEvents Txt3 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Icon9 As System.Windows.Forms.PictureBox
    Friend WithEvents Txt9 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
