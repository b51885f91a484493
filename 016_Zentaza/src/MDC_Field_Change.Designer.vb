<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MDC_Field_Change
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
        Me.Field_Name = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Curr_Key = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Field_Font = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Field_Width = New System.Windows.Forms.NumericUpDown()
        Me.Field_Font_Delimited = New System.Windows.Forms.Label()
        CType(Me.Field_Width, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(223, 132)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Field Name :"
        '
        'Field_Name
        '
        Me.Field_Name.AutoSize = True
        Me.Field_Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Field_Name.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Field_Name.Location = New System.Drawing.Point(114, 21)
        Me.Field_Name.Name = "Field_Name"
        Me.Field_Name.Size = New System.Drawing.Size(119, 16)
        Me.Field_Name.TabIndex = 2
        Me.Field_Name.Text = "WorkStation ID :"
        '
        'Timer1
        '
        '
        'Curr_Key
        '
        Me.Curr_Key.AutoSize = True
        Me.Curr_Key.Location = New System.Drawing.Point(421, 70)
        Me.Curr_Key.Name = "Curr_Key"
        Me.Curr_Key.Size = New System.Drawing.Size(0, 13)
        Me.Curr_Key.TabIndex = 7
        Me.Curr_Key.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 16)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Font :"
        '
        'Field_Font
        '
        Me.Field_Font.AutoSize = True
        Me.Field_Font.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Field_Font.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Field_Font.Location = New System.Drawing.Point(114, 53)
        Me.Field_Font.Name = "Field_Font"
        Me.Field_Font.Size = New System.Drawing.Size(119, 16)
        Me.Field_Font.TabIndex = 10
        Me.Field_Font.Text = "WorkStation ID :"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(416, 50)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 11
        Me.Button1.Text = "Modify"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 86)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(94, 16)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Field Width :"
        '
        'Field_Width
        '
        Me.Field_Width.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Field_Width.Location = New System.Drawing.Point(117, 82)
        Me.Field_Width.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.Field_Width.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.Field_Width.Name = "Field_Width"
        Me.Field_Width.Size = New System.Drawing.Size(70, 22)
        Me.Field_Width.TabIndex = 13
        Me.Field_Width.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Field_Font_Delimited
        '
        Me.Field_Font_Delimited.AutoSize = True
        Me.Field_Font_Delimited.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Field_Font_Delimited.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Field_Font_Delimited.Location = New System.Drawing.Point(273, 21)
        Me.Field_Font_Delimited.Name = "Field_Font_Delimited"
        Me.Field_Font_Delimited.Size = New System.Drawing.Size(119, 16)
        Me.Field_Font_Delimited.TabIndex = 14
        Me.Field_Font_Delimited.Text = "WorkStation ID :"
        Me.Field_Font_Delimited.Visible = False
        '
        'MDC_Field_Change
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(517, 167)
        Me.Controls.Add(Me.Field_Font_Delimited)
        Me.Controls.Add(Me.Field_Width)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Field_Font)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Curr_Key)
        Me.Controls.Add(Me.Field_Name)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MDC_Field_Change"
        Me.ShowIcon = True
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "MDC Field Change"
        CType(Me.Field_Width, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Field_Name As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Curr_Key As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Field_Font As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Field_Width As System.Windows.Forms.NumericUpDown
    Friend WithEvents Field_Font_Delimited As System.Windows.Forms.Label
End Class
